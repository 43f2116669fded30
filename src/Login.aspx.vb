Imports System.Configuration
Imports System.IO
Imports System.Net.Configuration
Imports System.Net.Mail
Imports System.Security.Cryptography

Namespace RPMS

    Partial Public Class Login
        Inherits System.Web.UI.Page

        Protected Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
            Dim name = TextBox3.Text.Trim()
            ' The name is trimmed but the password is compared exactly as typed.
            If name = "" OrElse TextBox2.Text = "" Then
                ShowMessage("Vui lòng nhập tên đăng nhập và mật khẩu.")
                Return
            End If
            ' Both the name and the password must match in one row; when more than one row
            ' matches, the first one is used below.
            Dim user = Db.Query("SELECT ID, Username FROM Users WHERE Username = @p0 AND Password = @p1", name, TextBox2.Text)
            If user.Rows.Count = 0 Then
                ShowMessage("Tên đăng nhập hoặc mật khẩu không đúng.")
                Return
            End If
            ' These two session keys are what RequireUser checks on every signed-in page.
            Session("userid") = user.Rows(0)("ID")
            Session("username") = user.Rows(0)("Username")
            Response.Redirect("~/Home.aspx", False)
        End Sub

        ''' <summary>Forgot password: mails a new random password to the account's email.</summary>
        Protected Sub LinkButton2_Click(sender As Object, e As EventArgs) Handles LinkButton2.Click
            Dim name = TextBox3.Text.Trim()
            If name = "" Then
                ShowMessage("Vui lòng nhập tên đăng nhập để lấy lại mật khẩu.")
                Return
            End If
            Dim user = Db.Query("SELECT ID, Email FROM Users WHERE Username = @p0", name)
            If user.Rows.Count = 0 Then
                ShowMessage("Tên đăng nhập không tồn tại.")
                Return
            End If
            Dim email = CStr(user.Rows(0)("Email"))
            If email = "" Then
                ShowMessage("Tài khoản này chưa có email.")
                Return
            End If
            Dim password = NewPassword()
            Dim settings = CType(ConfigurationManager.GetSection("system.net/mailSettings/smtp"), SmtpSection)
            ' The new password is generated before sending, but stored only after the mail has
            ' gone out.
            Using client As New SmtpClient()
                ' Mono's SmtpClient does not take the delivery method from web.config. A relative
                ' pickup folder is taken from the site's root.
                client.DeliveryMethod = settings.DeliveryMethod
                If settings.DeliveryMethod = SmtpDeliveryMethod.SpecifiedPickupDirectory Then
                    client.PickupDirectoryLocation = Path.Combine(Server.MapPath("~/"), settings.SpecifiedPickupDirectory.PickupDirectoryLocation)
                    ' The pickup folder must exist for the message file to be written;
                    ' CreateDirectory does nothing when it is already there.
                    Directory.CreateDirectory(client.PickupDirectoryLocation)
                End If
                Using message As New MailMessage()
                    Try
                        ' A malformed address throws FormatException while it is being added, so
                        ' the method returns before anything is sent or the password is changed.
                        message.To.Add(email)
                    Catch ex As FormatException
                        ShowMessage("Email của tài khoản này không hợp lệ.")
                        Return
                    End Try
                    message.Subject = "RPMS - Mật khẩu mới"
                    message.Body = "Mật khẩu mới của tài khoản " & name & " là: " & password
                    ' If sending throws, the UPDATE below never runs and the account keeps its old
                    ' password.
                    client.Send(message)
                End Using
            End Using
            ' Runs only once the mail was handed to the client without an error, so the stored
            ' password is the one just sent.
            Db.Execute("UPDATE Users SET Password = @p0 WHERE ID = @p1", password, user.Rows(0)("ID"))
            ShowMessage("Mật khẩu mới đã được gửi tới email của bạn.")
        End Sub

        Protected Sub LinkButton3_Click(sender As Object, e As EventArgs)
            Response.Redirect("~/dangky.aspx", False)
        End Sub

        Private Sub ShowMessage(text As String)
            Label1.Text = text
            Label1.Visible = True
        End Sub

        Private Shared Function NewPassword() As String
            Const Letters = "abcdefghijkmnpqrstuvwxyzABCDEFGHJKLMNPQRSTUVWXYZ23456789"
            Dim bytes(7) As Byte
            Using random = RandomNumberGenerator.Create()
                random.GetBytes(bytes)
            End Using
            ' Each of the 8 random bytes picks Letters(b Mod 56). For example, byte 200 gives 200
            ' Mod 56 = 32, the ninth uppercase letter in the list, "J", so the password is always
            ' 8 characters long.
            Return New String(bytes.Select(Function(b) Letters(b Mod Letters.Length)).ToArray())
        End Function

    End Class
End Namespace
