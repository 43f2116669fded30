Namespace RPMS

    Partial Public Class dangky
        Inherits System.Web.UI.Page

        ''' <summary>
        ''' Registration must pass both checks below before anything is written; on success it goes
        ''' to the sign-in page rather than signing the new user in.
        ''' </summary>
        Protected Sub Button1_Click(sender As Object, e As EventArgs)
            Dim name = TextBox1.Text.Trim()
            ' The name is trimmed, so a name of only spaces counts as empty, but the password is
            ' checked and later stored exactly as typed, spaces included.
            If name = "" OrElse TextBox2.Text = "" Then
                Alert(Me, "Vui lòng nhập tên đăng nhập và mật khẩu.")
                Return
            End If
            ' The duplicate check and the insert use the same trimmed name.
            If CLng(Db.Scalar("SELECT COUNT(*) FROM Users WHERE Username = @p0", name)) > 0 Then
                Alert(Me, "Tên đăng nhập đã tồn tại.")
                Return
            End If
            Db.Execute("INSERT INTO Users (Username, Password, Email, Phone) VALUES (@p0, @p1, @p2, @p3)",
                       name, TextBox2.Text, TextBox3.Text.Trim(), TextBox4.Text.Trim())
            ' Passing False skips Response.End, so the request finishes normally instead of being
            ' aborted after the redirect header is set.
            Response.Redirect("~/Login.aspx", False)
        End Sub

        Protected Sub LinkButton1_Click(sender As Object, e As EventArgs)
            Response.Redirect("~/Login.aspx", False)
        End Sub

    End Class
End Namespace
