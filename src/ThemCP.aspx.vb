Imports System.Web.UI.WebControls

Namespace RPMS

    Partial Public Class ThemCP
        Inherits System.Web.UI.Page

        ''' <summary>The boxes of a row: electricity, water, rubbish, internet, other.</summary>
        Private Shared ReadOnly Boxes As String() = {"tiendientxt", "tiennuoctxt", "tienractxt", "tienmangtxt", "khactxt"}
        ''' <summary>The month and year of a row.</summary>
        Private Shared ReadOnly Lists As String() = {"DropDownList1", "DropDownList2"}
        ''' <summary>
        ''' Set by Page_Load on every request, and stored with each inserted cost row.
        ''' </summary>
        Private userId As Long

        Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
            userId = RequireUser(Me, Labeluseran, Labeluseridan)
            If Not IsPostBack Then
                Dim table = GridRows.NewTable(Lists, Boxes)
                ' The first visit starts with one row.
                AddRow(table)
                GridRows.Show(GridView1, table)
            End If
        End Sub

        Private Shared Sub AddRow(table As DataTable)
            ' Values in NewTable order: ID, month (DropDownList1), year (DropDownList2), and 0 for
            ' the five amounts.
            table.Rows.Add(table.Rows.Count + 1, Date.Today.Month, Date.Today.Year, 0, 0, 0, 0, 0)
        End Sub

        Protected Sub GridView1_RowDataBound(sender As Object, e As GridViewRowEventArgs) Handles GridView1.RowDataBound
            ' Restore fills the year list and then selects the row's saved month and year and
            ' types its amounts back into the boxes.
            If e.Row.RowType = DataControlRowType.DataRow Then GridRows.Restore(e.Row, "DropDownList2", Lists, Boxes)
        End Sub

        Protected Sub LinkButton1_Click(sender As Object, e As EventArgs)
            ' The rows are read back before adding, so typed amounts survive the rebind.
            Dim table = GridRows.Read(GridView1, Lists, Boxes)
            AddRow(table)
            GridRows.Show(GridView1, table)
        End Sub

        Protected Sub GridView1_RowDeleting(sender As Object, e As GridViewDeleteEventArgs) Handles GridView1.RowDeleting
            Dim table = GridRows.Read(GridView1, Lists, Boxes)
            ' e.RowIndex matches the table position because Read keeps grid order; Show renumbers
            ' the IDs afterwards.
            table.Rows.RemoveAt(e.RowIndex)
            GridRows.Show(GridView1, table)
        End Sub

        ''' <summary>Saves every row; nothing when a box is not a number.</summary>
        Protected Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
            Dim table = GridRows.Read(GridView1, Lists, Boxes)
            Dim amounts As New List(Of Long())
            ' Every row is validated before any insert, so one bad box means no rows are saved.
            For Each row As DataRow In table.Rows
                ' Numbers parses with NumberStyles.None: only digits pass, so "1,000", "-5", " 5"
                ' and an empty box are all rejected.
                Dim values = GridRows.Numbers(row, Boxes)
                If values Is Nothing Then
                    Alert(Me, $"Dòng {row("ID")}: các khoản chi phí phải là số.")
                    Return
                End If
                ' amounts(i) stays aligned with table.Rows(i) for the insert loop.
                amounts.Add(values)
            Next
            For i = 0 To table.Rows.Count - 1
                Dim values = amounts(i)
                ' Month and year are stored as the selected list values.
                Db.Execute("INSERT INTO Costs (Thang, Nam, TienDien, TienNuoc, TienRac, TienMang, Khac, UserID) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7)",
                           table.Rows(i)("DropDownList1"), table.Rows(i)("DropDownList2"), values(0), values(1), values(2), values(3), values(4), userId)
            Next
            ' Returns to the list only after every row has been inserted.
            Response.Redirect("~/Chiphi.aspx", False)
        End Sub

        Protected Sub LinkButton2_Click(sender As Object, e As EventArgs) Handles LinkButton2.Click
            Response.Redirect("~/Home.aspx", False)
        End Sub

        Protected Sub LinkButton3_Click(sender As Object, e As EventArgs) Handles LinkButton3.Click
            Response.Redirect("~/Chiphi.aspx", False)
        End Sub

    End Class
End Namespace
