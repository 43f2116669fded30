Imports System.IO

Namespace RPMS

    Partial Public Class caidat
        Inherits System.Web.UI.Page

        Private userId As Long

        Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
            ' No name label is passed, so RequireUser fills only the id label.
            userId = RequireUser(Me, Nothing, Labeluseridan)
            ' On postbacks the fields keep what the user typed, so they are filled from the
            ' database only on the first load.
            If IsPostBack Then Return
            Dim user = Db.Query("SELECT * FROM Users WHERE ID = @p0", userId).Rows(0)
            TextBox4.Text = CStr(user("Username"))
            TextBox5.Text = CStr(user("Email"))
            TextBox6.Text = CStr(user("Phone"))
            TextBox1.Text = CStr(user("BankAccount"))
            TextBox2.Text = CStr(user("BankName"))
            TextBox3.Text = CStr(user("AccountHolder"))
            ' Label1 carries the QR image path across postbacks, and ButtonSave stores exactly
            ' this value, so it holds the data as well as showing it.
            Label1.Text = CStr(user("QrImage"))
            Image1.ImageUrl = Label1.Text
        End Sub

        ''' <summary>Takes the current and the new password from the page's two password inputs.</summary>
        Protected Sub LinkButton4_Click(sender As Object, e As EventArgs) Handles LinkButton4.Click
            ' The two passwords are read by their posted input names, not from server controls.
            Dim current = Request.Form("currentPassword")
            Dim newPassword = Request.Form("newPassword")
            ' A count of 0 means the ID and password did not match a row; a missing input is bound
            ' as NULL, which matches no row.
            If CLng(Db.Scalar("SELECT COUNT(*) FROM Users WHERE ID = @p0 AND Password = @p1", userId, current)) = 0 Then
                Alert(Me, "Mật khẩu hiện tại không đúng.")
            ElseIf String.IsNullOrEmpty(newPassword) Then
                Alert(Me, "Vui lòng nhập mật khẩu mới.")
            Else
                Db.Execute("UPDATE Users SET Password = @p0 WHERE ID = @p1", newPassword, userId)
                Alert(Me, "Đổi mật khẩu thành công.")
            End If
        End Sub

        ''' <summary>Keeps an uploaded QR image under ~/Upload and shows it; ButtonSave stores it.</summary>
        Protected Sub LinkButton5_Click(sender As Object, e As EventArgs)
            If FileUpload1.HasFile Then
                ' Lowercased so that ".PNG" or ".JPG" also pass the check.
                Dim extension = Path.GetExtension(FileUpload1.FileName).ToLowerInvariant()
                If Not {".png", ".jpg", ".jpeg", ".gif"}.Contains(extension) Then
                    Alert(Me, "Vui lòng chọn ảnh (png, jpg, gif).")
                    Return
                End If
                ' For example, user 7 and a .png file give "~/Upload/qr-7-" followed by 32 hex
                ' digits and ".png", so each upload gets its own file.
                Dim url = $"~/Upload/qr-{userId}-{Guid.NewGuid():N}{extension}"
                ' Creates the folder the first time; it does nothing when the folder already
                ' exists.
                Directory.CreateDirectory(Server.MapPath("~/Upload"))
                FileUpload1.SaveAs(Server.MapPath(url))
                ' Only the page changes here; the path is written to the database when ButtonSave
                ' is clicked.
                Label1.Text = url
                Image1.ImageUrl = url
            End If
            ' Shown even when no file was chosen, so the bank details alone can be saved.
            ButtonSave.Visible = True
        End Sub

        Protected Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
            ' Label1.Text is either the new upload path or the path loaded on the first visit, so
            ' saving without an upload keeps the current image.
            Db.Execute("UPDATE Users SET BankAccount = @p0, BankName = @p1, AccountHolder = @p2, QrImage = @p3 WHERE ID = @p4",
                       TextBox1.Text.Trim(), TextBox2.Text.Trim(), TextBox3.Text.Trim(), Label1.Text, userId)
            ButtonSave.Visible = False
            Alert(Me, "Đã lưu thay đổi.")
        End Sub

        Protected Sub LinkButton2_Click(sender As Object, e As EventArgs) Handles LinkButton2.Click
            Response.Redirect("~/Home.aspx", False)
        End Sub

    End Class
End Namespace
