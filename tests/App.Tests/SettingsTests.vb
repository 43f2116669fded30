Imports System.Text.RegularExpressions
Imports Xunit

<Collection("site")>
Public Class SettingsTests
    Private ReadOnly site As SiteFixture

    Public Sub New(site As SiteFixture)
        Me.site = site
    End Sub

    ''' <summary>
    ''' Reads the src of the img whose id is Image1, with id written before src. With no match, the
    ''' group's value is an empty string.
    ''' </summary>
    Private Shared Function QrSource(browser As Browser) As String
        Return Regex.Match(browser.Html, "<img[^>]*id=""Image1""[^>]*src=""([^""]*)""").Groups(1).Value
    End Function

    <Fact>
    Public Sub AccountDetailsAreShownReadOnly()
        Dim browser = site.SignedIn().Open("/caidat.aspx")
        Dim fields = browser.FormFields()
        Assert.Equal(browser.UserName, fields("TextBox4"))
        Assert.Equal(browser.UserName & "@example.com", fields("TextBox5"))
        Assert.Equal("0900000000", fields("TextBox6"))
        Assert.Matches("<input[^>]*value=""" & browser.UserName & """[^>]*readonly", browser.Html)
        Assert.EndsWith("/Home.aspx", browser.PostBack("LinkButton2").Path)
    End Sub

    <Fact>
    Public Sub ChangePasswordNeedsTheCurrentOneAndANewOne()
        Dim browser = site.SignedIn("old1").Open("/caidat.aspx")
        ' Posts LinkButton4 with both password fields and returns the HTML. The failing calls must
        ' come first, because after the success "old1" is no longer current.
        Dim change = Function(current As String, newPassword As String) browser.PostBack("LinkButton4", fields:=New Dictionary(Of String, String) From {
            {"currentPassword", current}, {"newPassword", newPassword}}).Html
        Assert.Contains("Mật khẩu hiện tại không đúng.", change("wrong", "new1"))
        Assert.Contains("Vui lòng nhập mật khẩu mới.", change("old1", ""))
        Assert.Contains("Đổi mật khẩu thành công.", change("old1", "new1"))

        ' After the change, the old password stays on Login.aspx and the new one reaches
        ' Home.aspx.
        Assert.EndsWith("/Login.aspx", site.SignIn(browser.UserName, "old1").Path)
        Assert.EndsWith("/Home.aspx", site.SignIn(browser.UserName, "new1").Path)
    End Sub

    <Fact>
    Public Sub BankDetailsAndQrImageAreSavedAndShownOnTheReceipt()
        Dim browser = site.SignedIn().Open("/caidat.aspx")
        ' The save button only appears once LinkButton5 has posted back.
        Assert.DoesNotContain("ButtonSave", browser.Html)
        ' A file named qr.aspx is refused, so only the qr.png upload sets the image.
        Assert.Contains("Vui lòng chọn ảnh", browser.PostBackWithFile("LinkButton5", "FileUpload1", "qr.aspx", {1}).Html)
        Dim image = Text.Encoding.ASCII.GetBytes("PNG image")
        browser.PostBackWithFile("LinkButton5", "FileUpload1", "qr.png", image)
        Dim source = QrSource(browser)
        Assert.Matches("^Upload/qr-\d+-\w+\.png$", source)
        browser.Click("ButtonSave", New Dictionary(Of String, String) From {{"TextBox1", "0123456789"}, {"TextBox2", "Vietcombank"}, {"TextBox3", "NGUYEN VAN A"}})
        Assert.Contains("Đã lưu thay đổi.", browser.Html)

        ' Without a file, the current image stays.
        browser.Open("/caidat.aspx").PostBack("LinkButton5")
        browser.Click("ButtonSave")
        Assert.Equal(source, QrSource(browser.Open("/caidat.aspx")))
        Assert.Equal("0123456789", browser.FormFields()("TextBox1"))
        ' Fetching the stored path from the site must return exactly the uploaded bytes.
        Assert.Equal(image, New Net.Http.HttpClient().GetByteArrayAsync(site.BaseUrl & "/" & source).Result)

        RoomTests.AddRoom(browser, "P1")
        ' Adds a room and a revenue row, selects the first grid row and prints. The receipt shows
        ' the saved holder, account and bank, and the same QR source.
        RevenueTests.SaveRevenue(browser, "P1", "1", "1").PostBack("GridView1", "Select$0").PostBack("lnkPrint")
        Assert.Contains("Chủ tài khoản: NGUYEN VAN A Số tài khoản: 0123456789 Vietcombank", browser.Text())
        Assert.Equal(source, QrSource(browser))
    End Sub
End Class
