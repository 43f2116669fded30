Imports System.Web.UI.WebControls

Namespace RPMS

    Partial Public Class Chiphi
        Inherits System.Web.UI.Page

        ''' <summary>
        ''' Set at the start of every request by Page_Load, before any event handler runs, and used
        ''' to limit both the listing and the delete to the signed-in user's rows.
        ''' </summary>
        Private userId As Long

        Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
            ' RequireUser redirects and ends the request when the session has no user, so the code
            ' after it runs only for a signed-in visitor.
            userId = RequireUser(Me, Labeluseran)
            ' Only the first load queries the database; on postbacks the grid comes back from view
            ' state, and each handler that changes the data or the page binds again itself.
            If Not IsPostBack Then BindGrid()
        End Sub

        Private Sub BindGrid()
            GridView1.DataSource = Db.Query("SELECT ID, Thang AS [Tháng], Nam AS [Năm], TienDien AS [Tiền điện], TienNuoc AS [Tiền nước], TienRac AS [Tiền rác], " &
                                            "TienMang AS [Tiền mạng], Khac AS [Khác], TienDien + TienNuoc + TienRac + TienMang + Khac AS [Tổng] " &
                                            "FROM Costs WHERE UserID = @p0 ORDER BY Nam DESC, Thang DESC, ID DESC", userId)
            GridView1.DataBind()
        End Sub

        Protected Sub GridView1_RowDataBound(sender As Object, e As GridViewRowEventArgs) Handles GridView1.RowDataBound
            If e.Row.RowType = DataControlRowType.DataRow Then
                e.Row.Attributes("onclick") = "SelectRow(this)"
                ' Each cell from index 4 to the last is parsed as a whole number and shown with
                ' the current culture's digit grouping, e.g. 1500000 becomes 1,500,000 with comma
                ' grouping. CLng throws if a cell's text is not numeric.
                For i = 4 To e.Row.Cells.Count - 1
                    e.Row.Cells(i).Text = String.Format("{0:N0}", CLng(e.Row.Cells(i).Text))
                Next
            End If
        End Sub

        Protected Sub GridView1_PageIndexChanging(sender As Object, e As GridViewPageEventArgs) Handles GridView1.PageIndexChanging
            GridView1.PageIndex = e.NewPageIndex
            ' SelectedIndex is a position within the page, so a selection kept across the page
            ' change would mark an unrelated row on the new page.
            GridView1.SelectedIndex = -1
            BindGrid()
        End Sub

        Protected Sub ImageButton1_Click(sender As Object, e As EventArgs) Handles ImageButton1.Click
            Response.Redirect("~/ThemCP.aspx", False)
        End Sub

        Protected Sub ImageButton2_Click(sender As Object, e As EventArgs) Handles ImageButton2.Click
            If GridView1.SelectedIndex < 0 Then
                Alert(Me, "Vui lòng chọn một dòng.")
                Return
            End If
            ' UserID in the condition makes a key from another user's row delete nothing.
            Db.Execute("DELETE FROM Costs WHERE ID = @p0 AND UserID = @p1", GridView1.SelectedDataKey.Value, userId)
            ' After the delete the rows shift up, so the old index would select the row that moved
            ' into that place.
            GridView1.SelectedIndex = -1
            BindGrid()
        End Sub

        Protected Sub LinkButton1_Click(sender As Object, e As EventArgs) Handles LinkButton1.Click
            Response.Redirect("~/Home.aspx", False)
        End Sub

    End Class
End Namespace
