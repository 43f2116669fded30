Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace RPMS

    Partial Public Class Thongso
        Inherits System.Web.UI.Page

        Private userId As Long

        Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
            userId = RequireUser(Me, Labeluseran, Labeluseridan)
            If Not IsPostBack Then BindRooms()
        End Sub

        Protected Sub Page_Init(sender As Object, e As EventArgs) Handles Me.Init
            ' The add-room validators check the modal's Save button alone: in the group that they
            ' have by default, they also stopped the cards' buttons in the browser.
            For Each validator In {rfvPhong, rfvToanha, rfvGiathue, rfvDgiadien, rfvDgianuoc, rfvSoluong, rfvNgayTT}
                validator.ValidationGroup = "NewRoom"
            Next
            SaveNewButton.ValidationGroup = "NewRoom"
        End Sub

        Private Sub BindRooms()
            ' Mono's ListView does not remove the groups that it rebuilt from view state when it
            ' is bound again, so that every room would show twice: they are taken out first.
            If ListView1.Controls.Count > 0 Then
                Dim layout = ListView1.Controls(0)
                For Each group In layout.Controls.Cast(Of Control)().Where(Function(c) TypeOf c IsNot LiteralControl).ToList()
                    layout.Controls.Remove(group)
                Next
            End If
            ListView1.DataSource = Db.Query("SELECT ID, Phong, Toanha, Giathue, Dgiadien, Soluong, Dgianuoc, phuongthuc, NgayTT FROM Rooms WHERE UserID = @p0 ORDER BY ID", userId)
            ListView1.DataBind()
        End Sub

        ''' <summary>
        ''' The page's scripts turn what is typed into text such as "5.000.000 VND" or
        ''' "3.600 VND / kW"; the number is its digits.
        ''' </summary>
        Private Shared Function Digits(text As Object) As Long
            Dim kept = New String(CStr(text).Where(AddressOf Char.IsDigit).ToArray())
            Return If(kept = "", 0, Long.Parse(kept))
        End Function

        Protected Sub LinkButton1_Click(sender As Object, e As EventArgs) Handles LinkButton1.Click
            Response.Redirect("~/Home.aspx", False)
        End Sub

        Protected Sub SaveNewButton_Click(sender As Object, e As EventArgs) Handles SaveNewButton.Click
            If Not IsValid Then Return
            Db.Execute("INSERT INTO Rooms (Phong, Toanha, Giathue, Dgiadien, Soluong, Dgianuoc, phuongthuc, NgayTT, UserID) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8)",
                       NewPhongTextBox.Text.Trim(), NewToanhaTextBox.Text.Trim(), Digits(NewGiathueTextBox.Text), Digits(NewDgiadienTextBox.Text),
                       Digits(NewSoluongTextBox.Text), Digits(NewDgianuocTextBox.Text), NewDgianuocUnitDropDown.SelectedValue, Digits(NewNgayTTTextBox.Text), userId)
            For Each box In {NewPhongTextBox, NewToanhaTextBox, NewGiathueTextBox, NewDgiadienTextBox, NewDgianuocTextBox, NewSoluongTextBox, NewNgayTTTextBox}
                box.Text = ""
            Next
            BindRooms()
        End Sub

        Protected Sub ListView1_ItemCommand(sender As Object, e As ListViewCommandEventArgs) Handles ListView1.ItemCommand
            If e.CommandName = "xoa" Then
                Db.Execute("DELETE FROM Rooms WHERE ID = @p0 AND UserID = @p1", ListView1.DataKeys(CType(e.Item, ListViewDataItem).DisplayIndex).Value, userId)
                BindRooms()
            End If
        End Sub

        Protected Sub ListView1_ItemEditing(sender As Object, e As ListViewEditEventArgs) Handles ListView1.ItemEditing
            ListView1.EditIndex = e.NewEditIndex
            BindRooms()
        End Sub

        Protected Sub ListView1_ItemCanceling(sender As Object, e As ListViewCancelEventArgs) Handles ListView1.ItemCanceling
            ListView1.EditIndex = -1
            BindRooms()
        End Sub

        Protected Sub ListView1_ItemUpdating(sender As Object, e As ListViewUpdateEventArgs) Handles ListView1.ItemUpdating
            Dim values = e.NewValues
            ' Without a data source control, Mono's ListView leaves NewValues empty: they come from
            ' the edit template's two-way bindings.
            If values.Count = 0 Then
                For Each entry As DictionaryEntry In CType(ListView1.EditItemTemplate, IBindableTemplate).ExtractValues(ListView1.EditItem)
                    values(entry.Key) = entry.Value
                Next
            End If
            Db.Execute("UPDATE Rooms SET Giathue = @p0, Dgiadien = @p1, Soluong = @p2, Dgianuoc = @p3, phuongthuc = @p4, NgayTT = @p5 WHERE ID = @p6 AND UserID = @p7",
                       Digits(values("Giathue")), Digits(values("Dgiadien")), Digits(values("Soluong")), Digits(values("Dgianuoc")), values("phuongthuc"), Digits(values("NgayTT")),
                       ListView1.DataKeys(e.ItemIndex).Value, userId)
            ListView1.EditIndex = -1
            BindRooms()
        End Sub

    End Class
End Namespace
