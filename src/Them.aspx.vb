Imports System.Web.UI.WebControls

Namespace RPMS

    Partial Public Class Them
        Inherits System.Web.UI.Page

        ''' <summary>The boxes of a row: old and new electricity, old and new water, other charges.</summary>
        Private Shared ReadOnly Boxes As String() = {"sodiencutxt", "sodienmoitxt", "sonuoccutxt", "sonuocmoitxt", "sotienpstxt"}
        ''' <summary>The room, month and year of a row.</summary>
        Private Shared ReadOnly Lists As String() = {"DropDownList1", "DropDownListthang", "DropDownListnam"}
        ''' <summary>
        ''' Set by Page_Load on every request before any event handler runs, so it is current in all
        ''' of them.
        ''' </summary>
        Private userId As Long
        ''' <summary>
        ''' The user's rooms, loaded on every request including postbacks, because RowDataBound,
        ''' ShowRoom, FindRoom and the save all need each room's prices and names.
        ''' </summary>
        Private rooms As DataTable

        Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
            userId = RequireUser(Me, Labeluseran, Labeluseridan)
            rooms = Db.Query("SELECT ID, Phong, Toanha, Giathue, Soluong, NgayTT, Dgiadien, Dgianuoc, phuongthuc FROM Rooms WHERE UserID = @p0 ORDER BY ID", userId)
            If Not IsPostBack Then
                Dim table = GridRows.NewTable(Lists, Boxes)
                ' The first visit starts with one empty row.
                AddRow(table)
                GridRows.Show(GridView1, table)
            End If
        End Sub

        ''' <summary>A new row: the first room with its latest readings, this month and year.</summary>
        Private Sub AddRow(table As DataTable)
            ' With no rooms the room id is empty; LastReadings then finds no revenue row and the
            ' new row starts with zero readings.
            Dim room = If(rooms.Rows.Count = 0, "", CStr(rooms.Rows(0)("ID")))
            Dim last = LastReadings(room)
            ' The values follow NewTable's column order: ID, room, month, year, then the five
            ' boxes. The old readings come from the room's last new readings, and the new readings
            ' and other charges start at 0.
            table.Rows.Add(table.Rows.Count + 1, room, Date.Today.Month, Date.Today.Year, last(0), 0, last(1), 0, 0)
        End Sub

        ''' <summary>The new electricity and water readings of the room's latest revenue row.</summary>
        Private Function LastReadings(roomId As String) As Object()
            ' The latest row is the one with the highest year, then month, then ID.
            Dim last = Db.Query("SELECT DienMoi, NuocMoi FROM Revenue WHERE RoomID = @p0 AND UserID = @p1 ORDER BY Nam DESC, Thang DESC, ID DESC LIMIT 1", roomId, userId)
            ' ItemArray is {DienMoi, NuocMoi}, the old electricity and water values of the next
            ' row; with no earlier revenue both are 0.
            Return If(last.Rows.Count = 0, New Object() {0, 0}, last.Rows(0).ItemArray)
        End Function

        Private Function FindRoom(roomId As String) As DataRow
            ' IDs are compared as strings because list values and Read's table hold text.
            Return rooms.Rows.Cast(Of DataRow)().FirstOrDefault(Function(r) CStr(r("ID")) = roomId)
        End Function

        Protected Sub GridView1_RowDataBound(sender As Object, e As GridViewRowEventArgs) Handles GridView1.RowDataBound
            If e.Row.RowType <> DataControlRowType.DataRow Then Return
            Dim roomList = CType(e.Row.FindControl("DropDownList1"), DropDownList)
            roomList.DataSource = rooms
            roomList.DataTextField = "Phong"
            roomList.DataValueField = "ID"
            ' The room list must be bound before Restore, because Restore selects the saved room
            ' only if the list already contains it.
            roomList.DataBind()
            GridRows.Restore(e.Row, "DropDownListnam", Lists, Boxes)
            ' SelectedValue is the restored room, or the first room when the saved one was not
            ' found.
            ShowRoom(e.Row, roomList.SelectedValue)
        End Sub

        ''' <summary>Fills the row's cells of its room: building, rent, people, payment day, prices.</summary>
        Private Sub ShowRoom(row As GridViewRow, roomId As String)
            Dim room = FindRoom(roomId)
            ' An empty or unknown room leaves the cells unchanged.
            If room Is Nothing Then Return
            ' Cell text is rendered as HTML, so the building name is encoded; the numeric cells
            ' need no encoding.
            row.Cells(2).Text = Server.HtmlEncode(CStr(room("Toanha")))
            ' Cell indexes 2 and 10 to 15 are tied to the grid's column layout and must move with
            ' it.
            row.Cells(10).Text = String.Format("{0:N0}", room("Giathue"))
            row.Cells(11).Text = CStr(room("Soluong"))
            row.Cells(12).Text = CStr(room("NgayTT"))
            row.Cells(13).Text = String.Format("{0:N0}", room("Dgiadien"))
            row.Cells(14).Text = String.Format("{0:N0}", room("Dgianuoc"))
            ' A value of 1 means water is charged per person, as the water amount in Button1_Click
            ' does; any other value means by metered volume.
            row.Cells(15).Text = If(CLng(room("phuongthuc")) = 1, "đồng/người", "đồng/m3")
        End Sub

        ''' <summary>
        ''' Runs when another room is picked in a row. It refreshes that row's room cells and fills
        ''' in the old readings from the room's latest revenue, leaving the new readings as typed.
        ''' </summary>
        Protected Sub DropDownList1_SelectedIndexChanged(sender As Object, e As EventArgs)
            Dim roomList = CType(sender, DropDownList)
            Dim row = CType(roomList.NamingContainer, GridViewRow)
            ShowRoom(row, roomList.SelectedValue)
            Dim last = LastReadings(roomList.SelectedValue)
            CType(row.FindControl("sodiencutxt"), TextBox).Text = CStr(last(0))
            CType(row.FindControl("sonuoccutxt"), TextBox).Text = CStr(last(1))
        End Sub

        Protected Sub LinkButton1_Click(sender As Object, e As EventArgs)
            ' The rows are read back first so that what was typed survives the rebind.
            Dim table = GridRows.Read(GridView1, Lists, Boxes)
            AddRow(table)
            GridRows.Show(GridView1, table)
        End Sub

        Protected Sub GridView1_RowDeleting(sender As Object, e As GridViewDeleteEventArgs) Handles GridView1.RowDeleting
            Dim table = GridRows.Read(GridView1, Lists, Boxes)
            ' e.RowIndex matches the table position because Read adds rows in grid order; Show
            ' then renumbers the IDs from 1.
            table.Rows.RemoveAt(e.RowIndex)
            GridRows.Show(GridView1, table)
        End Sub

        ''' <summary>Saves every row, unpaid, with its amounts; nothing when one row is wrong.</summary>
        Protected Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
            Dim table = GridRows.Read(GridView1, Lists, Boxes)
            Dim readings As New List(Of Long())
            ' First pass checks every row, so nothing is inserted unless all rows are valid.
            For Each row As DataRow In table.Rows
                Dim values = GridRows.Numbers(row, Boxes)
                If values Is Nothing Then
                    Alert(Me, $"Dòng {row("ID")}: số điện, số nước và tiền khác phải là số.")
                    Return
                End If
                ' values is {old electricity, new electricity, old water, new water, other}, in
                ' the order of Boxes.
                If values(1) < values(0) OrElse values(3) < values(2) Then
                    Alert(Me, $"Dòng {row("ID")}: số mới không được nhỏ hơn số cũ.")
                    Return
                End If
                If FindRoom(CStr(row("DropDownList1"))) Is Nothing Then
                    Alert(Me, $"Dòng {row("ID")}: vui lòng chọn phòng.")
                    Return
                End If
                ' readings(i) stays aligned with table.Rows(i) for the insert loop.
                readings.Add(values)
            Next
            For i = 0 To table.Rows.Count - 1
                Dim row = table.Rows(i)
                Dim room = FindRoom(CStr(row("DropDownList1")))
                Dim values = readings(i)
                Dim rent = CLng(room("Giathue"))
                ' For example, readings 120 to 170 at a price of 3,500 give 50 × 3,500 = 175,000.
                Dim electricity = (values(1) - values(0)) * CLng(room("Dgiadien"))
                ' Per person, 3 people at 100,000 give 300,000 whatever the meter shows; otherwise
                ' the new reading minus the old one is multiplied by the price.
                Dim water = If(CLng(room("phuongthuc")) = 1, CLng(room("Soluong")), values(3) - values(2)) * CLng(room("Dgianuoc"))
                ' The room's prices and mode are copied into the row, and DaThanhToan is 0
                ' (unpaid). Following the examples above, rent 2,000,000 + 175,000 + 300,000 +
                ' other 50,000 = TongTien 2,525,000.
                Db.Execute("INSERT INTO Revenue (RoomID, Phong, Thang, Nam, DienCu, DienMoi, NuocCu, NuocMoi, TienKhac, Dgiadien, Dgianuoc, Soluong, phuongthuc, TienThue, TienDien, TienNuoc, TongTien, DaThanhToan, UserID) " &
                           "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13, @p14, @p15, @p16, 0, @p17)",
                           room("ID"), room("Phong"), row("DropDownListthang"), row("DropDownListnam"), values(0), values(1), values(2), values(3), values(4), room("Dgiadien"), room("Dgianuoc"),
                           room("Soluong"), room("phuongthuc"), rent, electricity, water, rent + electricity + water + values(4), userId)
            Next
            ' Redirects only after every row has been inserted.
            Response.Redirect("~/doanhthu.aspx", False)
        End Sub

        Protected Sub LinkButton2_Click(sender As Object, e As EventArgs) Handles LinkButton2.Click
            Response.Redirect("~/Home.aspx", False)
        End Sub

        Protected Sub LinkButton3_Click(sender As Object, e As EventArgs) Handles LinkButton3.Click
            Response.Redirect("~/doanhthu.aspx", False)
        End Sub

    End Class
End Namespace
