Imports System.Net
Imports Xunit

<Collection("site")>
Public Class FoundationTests
    Private ReadOnly site As SiteFixture

    Public Sub New(site As SiteFixture)
        Me.site = site
    End Sub

    <Fact>
    Public Sub UserGuideIsServedFromTheStringResource()
        ' The user guide opens without signing in, and the page must include its title, its .guide
        ' section style rule and a closing form tag.
        Dim browser = New Browser(site.BaseUrl).Open("/HDSD.aspx")
        Assert.Equal(HttpStatusCode.OK, browser.Status)
        Assert.Contains("Hướng dẫn sử dụng RPMS", browser.Html)
        Assert.Contains(".guide section", browser.Html)
        Assert.Contains("</form>", browser.Html)
    End Sub

    <Fact>
    Public Sub StaticTestPageIsServed()
        ' The code-behind for test.aspx is empty, so the expected text comes from the page markup
        ' alone.
        Dim browser = New Browser(site.BaseUrl).Open("/test.aspx")
        Assert.Equal(HttpStatusCode.OK, browser.Status)
        Assert.Contains("Quản lý hệ thống cho thuê: phòng", browser.Html)
    End Sub

    <Fact>
    Public Sub LoginRendersItsSignInForm()
        ' The sign-in form renders without a session: the name box, a password input and the
        ' submit button's value.
        Dim browser = New Browser(site.BaseUrl).Open("/Login.aspx")
        Assert.Equal(HttpStatusCode.OK, browser.Status)
        Assert.Contains("name=""TextBox3""", browser.Html)
        Assert.Contains("type=""password""", browser.Html)
        Assert.Contains("value=""Đăng nhập""", browser.Html)
    End Sub
End Class
