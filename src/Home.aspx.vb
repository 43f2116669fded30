Namespace RPMS

    Partial Public Class Home
        Inherits System.Web.UI.Page

        Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
            Dim userId = RequireUser(Me, Labeluseran)
            Dim points = Chart1.Series("Series1").Points
            ' COALESCE turns the SUM of no rows into 0, so a user with no revenue still gets a
            ' numeric point on the chart.
            points.AddXY("Doanh thu", Db.Scalar("SELECT COALESCE(SUM(TongTien), 0) FROM Revenue WHERE UserID = @p0", userId))
            ' Adds the five cost columns of each row, the same total that Chiphi shows per row,
            ' summed over all of the user's cost rows.
            points.AddXY("Chi phí", Db.Scalar("SELECT COALESCE(SUM(TienDien + TienNuoc + TienRac + TienMang + Khac), 0) FROM Costs WHERE UserID = @p0", userId))
        End Sub

        Protected Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
            ' Clearing the session removes userid and username, so RequireUser sends any later
            ' page request back to Login.
            Session.Abandon()
            Response.Redirect("~/Login.aspx", False)
        End Sub

        Protected Sub Revenue_Click(sender As Object, e As EventArgs) Handles ImageButton1.Click, LinkButton1.Click
            Response.Redirect("~/doanhthu.aspx", False)
        End Sub

        Protected Sub Costs_Click(sender As Object, e As EventArgs) Handles ImageButton2.Click, LinkButton2.Click
            Response.Redirect("~/Chiphi.aspx", False)
        End Sub

        Protected Sub Rooms_Click(sender As Object, e As EventArgs) Handles ImageButton3.Click, LinkButton3.Click
            Response.Redirect("~/Thongso.aspx", False)
        End Sub

        Protected Sub Settings_Click(sender As Object, e As EventArgs) Handles ImageButton4.Click, LinkButton4.Click
            Response.Redirect("~/caidat.aspx", False)
        End Sub

    End Class
End Namespace
