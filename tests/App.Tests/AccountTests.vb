Imports System.IO
Imports Xunit

<Collection("site")>
Public Class AccountTests
    Private ReadOnly site As SiteFixture

    Public Sub New(site As SiteFixture)
        Me.site = site
    End Sub

    Private Function SignIn(name As String, password As String) As Browser
        Return New Browser(site.BaseUrl).Open("/Login.aspx").Click("Button1", New Dictionary(Of String, String) From {{"TextBox3", name}, {"TextBox2", password}})
    End Function

    <Fact>
    Public Sub RegisterThenSignInShowsTheUserOnHome()
        Dim browser = site.SignedIn()
        Assert.Equal(browser.UserName, browser.TextOf("Labeluseran"))
    End Sub

    <Fact>
    Public Sub SignInRefusesAWrongPassword()
        Dim browser = site.SignedIn()
        Dim other = SignIn(browser.UserName, "wrong")
        Assert.EndsWith("/Login.aspx", other.Path)
        Assert.Contains("không đúng", other.TextOf("Label1"))
    End Sub
End Class
