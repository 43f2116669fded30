Imports System.Web.UI.WebControls

Namespace RPMS

    Partial Public Class _Default
        Inherits System.Web.UI.Page

        ''' <summary>
        ''' Set on every request by Page_Load, and every query and command on this page filters by
        ''' it, so one user never sees or changes another user's revenue rows.
        ''' </summary>
        Private userId As Long

        Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
            userId = RequireUser(Me, Labeluseran)
            ' The grid is bound only on the first GET. Postbacks rebuild it from view state, and
            ' each handler that changes data rebinds it itself.
            If Not IsPostBack Then BindGrid()
        End Sub

        Private Sub BindGrid()
            ' The aliases become the grid's Vietnamese headers. Rows sort newest first by year,
            ' then month, then ID, so two rows of the same month show the later-inserted one
            ' first.
            GridView1.DataSource = Db.Query("SELECT ID, Phong AS [Phòng], Thang AS [Tháng], Nam AS [Năm], TongTien AS [Tổng tiền], " &
                                            "CASE DaThanhToan WHEN 1 THEN 'Đã thanh toán' ELSE 'Chưa thanh toán' END AS [Tình trạng] " &
                                            "FROM Revenue WHERE UserID = @p0 ORDER BY Nam DESC, Thang DESC, ID DESC", userId)
            GridView1.DataBind()
        End Sub

        Protected Sub GridView1_RowDataBound(sender As Object, e As GridViewRowEventArgs) Handles GridView1.RowDataBound
            If e.Row.RowType = DataControlRowType.DataRow Then
                ' Cell index 5 is assumed to hold the total, so adding or reordering grid columns
                ' shifts it. The value comes from the raw DataItem and is formatted with thousands
                ' grouping, e.g. 3372000 becomes 3,372,000 in a culture that groups with commas.
                e.Row.Cells(5).Text = String.Format("{0:N0}", CType(e.Row.DataItem, DataRowView)("Tổng tiền"))
                ' Clicking anywhere on a data row calls the client-side SelectRow function with
                ' that row.
                e.Row.Attributes("onclick") = "SelectRow(this)"
            End If
        End Sub

        Protected Sub GridView1_PageIndexChanging(sender As Object, e As GridViewPageEventArgs) Handles GridView1.PageIndexChanging
            GridView1.PageIndex = e.NewPageIndex
            ' SelectedIndex is a position within the current page, so keeping it across a page
            ' change would select a different row.
            GridView1.SelectedIndex = -1
            BindGrid()
        End Sub

        ''' <summary>The selected revenue row of the user, or Nothing after an alert.</summary>
        Private Function SelectedRow() As DataRow
            ' A negative index means no row is selected. Only this case raises the alert.
            If GridView1.SelectedIndex < 0 Then
                Alert(Me, "Vui lòng chọn một dòng.")
                Return Nothing
            End If
            ' The selected row's data key is used as the revenue ID and is read again together
            ' with userId, so the row is fetched fresh and must belong to this user.
            Dim found = Db.Query("SELECT * FROM Revenue WHERE ID = @p0 AND UserID = @p1", GridView1.SelectedDataKey.Value, userId)
            ' If the row no longer exists, Nothing is returned without an alert, and every caller
            ' then simply returns.
            Return If(found.Rows.Count = 0, Nothing, found.Rows(0))
        End Function

        Protected Sub lnkAdd_Click(sender As Object, e As EventArgs)
            Response.Redirect("~/Them.aspx", False)
        End Sub

        Protected Sub lnkDelete_Click(sender As Object, e As EventArgs)
            Dim row = SelectedRow()
            If row Is Nothing Then Return
            Db.Execute("DELETE FROM Revenue WHERE ID = @p0 AND UserID = @p1", row("ID"), userId)
            ' The selection is cleared because, after the delete, the same index would point at
            ' the row that moved into its place.
            GridView1.SelectedIndex = -1
            BindGrid()
        End Sub

        Protected Sub lnkPayment_Click(sender As Object, e As EventArgs)
            Dim row = SelectedRow()
            If row Is Nothing Then Return
            ' The flag is flipped in SQL, so a stored 0 becomes 1 and a stored 1 becomes 0. The
            ' selection stays, because the sort order does not depend on this flag.
            Db.Execute("UPDATE Revenue SET DaThanhToan = 1 - DaThanhToan WHERE ID = @p0 AND UserID = @p1", row("ID"), userId)
            BindGrid()
        End Sub

        ''' <summary>Fills the receipt from the selected row and the user's bank details, and opens it.</summary>
        Protected Sub lnkPrint_Click(sender As Object, e As EventArgs)
            Dim row = SelectedRow()
            If row Is Nothing Then Return
            Label1.Text = CStr(row("Thang"))
            Label2.Text = CStr(row("Nam"))
            ' Text from the database is HTML-encoded before it goes into labels. Month, year and
            ' the numeric amounts are written directly.
            Label3.Text = Server.HtmlEncode(CStr(row("Phong")))
            Label4.Text = String.Format("{0:N0}", row("TienThue"))
            ' This shows the electricity working, e.g. new 20, old 0 and unit price 3600 give "(20
            ' - 0) × 3,600".
            Label7.Text = String.Format("({0} - {1}) × {2:N0}", row("DienMoi"), row("DienCu"), row("Dgiadien"))
            Label5.Text = String.Format("{0:N0}", row("TienDien"))
            Labelphuongthuc.Text = CStr(row("phuongthuc"))
            ' A water method of 1 bills per person, e.g. "3 người × 100,000 đồng/người". Any other
            ' value shows a meter-reading difference times the price per m3.
            If CLng(row("phuongthuc")) = 1 Then
                Label11.Text = String.Format("{0} người × {1:N0} đồng/người", row("Soluong"), row("Dgianuoc"))
            Else
                Label11.Text = String.Format("({0} - {1}) m3 × {2:N0} đồng/m3", row("NuocMoi"), row("NuocCu"), row("Dgianuoc"))
            End If
            Label6.Text = String.Format("{0:N0}", row("TienNuoc"))
            ' The other-charges amount fills two labels, which is why the receipt shows it twice,
            ' e.g. "Tiền khác 15,000 15,000".
            Label15.Text = String.Format("{0:N0}", row("TienKhac"))
            Label14.Text = String.Format("{0:N0}", row("TienKhac"))
            Label19.Text = String.Format("{0:N0}", row("TongTien"))
            ' Rows(0) expects the signed-in user's row to exist; an empty result throws here.
            Dim user = Db.Query("SELECT AccountHolder, BankAccount, BankName, QrImage FROM Users WHERE ID = @p0", userId).Rows(0)
            Label8.Text = Server.HtmlEncode(CStr(user("AccountHolder")))
            Label9.Text = Server.HtmlEncode(CStr(user("BankAccount")))
            Label10.Text = Server.HtmlEncode(CStr(user("BankName")))
            ' The QR value is stored in a label and also used directly as the image URL.
            Labelurlqr.Text = CStr(user("QrImage"))
            Image1.ImageUrl = Labelurlqr.Text
            ' The receipt is opened by this hidden field reading "true". In an async postback it
            ' travels back in the UpdatePanel delta, which is what RevenueTests checks.
            HiddenShowModal.Value = "true"
        End Sub

        Protected Sub LinkButton1_Click(sender As Object, e As EventArgs) Handles LinkButton1.Click
            Response.Redirect("~/Home.aspx", False)
        End Sub

    End Class
End Namespace
