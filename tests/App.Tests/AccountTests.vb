Imports System.IO
Imports Xunit

''' <summary>
''' Every test class in the "site" collection receives the same SiteFixture through its constructor,
''' and xUnit does not run classes of one collection in parallel with each other.
''' </summary>
<Collection("site")>
Public Class AccountTests
    Private ReadOnly site As SiteFixture

    Public Sub New(site As SiteFixture)
        Me.site = site
    End Sub

    <Fact>
    Public Sub RegisterThenSignInShowsTheUserOnHome()
        Dim browser = site.SignedIn()
        ' The landing page after sign-in must show, in Labeluseran, the same name the fixture
        ' signed in with.
        Assert.Equal(browser.UserName, browser.TextOf("Labeluseran"))
    End Sub

    <Fact>
    Public Sub RegisterRefusesAnEmptyOrTakenUserName()
        Dim empty = site.Register("", "pw")
        ' A refused registration stays on dangky.aspx. The message is expected inside an
        ' alert("...") script, not in a label.
        Assert.EndsWith("/dangky.aspx", empty.Path)
        Assert.Contains("alert(""Vui lòng nhập tên đăng nhập và mật khẩu."")", empty.Html)

        Dim name = site.NewUserName()
        ' A fresh name succeeds and redirects to Login.aspx, which makes the second attempt with
        ' the same name the duplicate case.
        Assert.EndsWith("/Login.aspx", site.Register(name, "first").Path)
        Dim taken = site.Register(name, "second")
        Assert.EndsWith("/dangky.aspx", taken.Path)
        Assert.Contains("Tên đăng nhập đã tồn tại.", taken.Html)
        ' Only the first registration was stored: its password reaches Home, while the second
        ' password is refused.
        Assert.EndsWith("/Home.aspx", site.SignIn(name, "first").Path)
        Assert.EndsWith("/Login.aspx", site.SignIn(name, "second").Path)
    End Sub

    <Fact>
    Public Sub SignInRefusesEmptyBoxesAndAWrongPassword()
        Dim browser = site.SignedIn()
        Dim wrong = site.SignIn(browser.UserName, "wrong")
        Assert.EndsWith("/Login.aspx", wrong.Path)
        Assert.Equal("Tên đăng nhập hoặc mật khẩu không đúng.", wrong.TextOf("Label1"))
        ' An empty password is caught before any lookup and gives its own message in Label1.
        Assert.Equal("Vui lòng nhập tên đăng nhập và mật khẩu.", site.SignIn(browser.UserName, "").TextOf("Label1"))
    End Sub

    <Fact>
    Public Sub LinksGoBetweenSignInAndRegister()
        ' LinkButton3 on Login.aspx leads to registration, and LinkButton1 on dangky.aspx leads
        ' back.
        Dim browser = New Browser(site.BaseUrl).Open("/Login.aspx").PostBack("LinkButton3")
        Assert.EndsWith("/dangky.aspx", browser.Path)
        Assert.EndsWith("/Login.aspx", browser.PostBack("LinkButton1").Path)
    End Sub

    <Fact>
    Public Sub ForgotPasswordMailsANewPasswordThatReplacesTheOld()
        Dim name = site.SignedIn("old123").UserName
        Dim mailDir = Path.Combine(site.SiteDir, "App_Data", "mail")
        ' Taking a snapshot of existing mail files lets the test find exactly one new file; Single
        ' throws if there are none or more than one.
        Dim before = If(Directory.Exists(mailDir), Directory.GetFiles(mailDir), {})

        Dim browser = New Browser(site.BaseUrl).Open("/Login.aspx").PostBack("LinkButton2", fields:=New Dictionary(Of String, String) From {{"TextBox3", name}})
        Assert.Equal("Mật khẩu mới đã được gửi tới email của bạn.", browser.TextOf("Label1"))
        Dim mailFile = Directory.GetFiles(mailDir).Except(before).Single()
        Dim mail = File.ReadAllText(mailFile)
        ' Neither the mail file nor the database under App_Data may be served over HTTP; both must
        ' answer 404.
        For Each served In {"/App_Data/mail/" & Path.GetFileName(mailFile), "/App_Data/rpms.db"}
            Assert.Equal(Net.HttpStatusCode.NotFound, New Browser(site.BaseUrl).Open(served).Status)
        Next
        Assert.Contains(name & "@example.com", mail)
        ' The body is everything after the first blank line, trimmed. It is read as one base64
        ' block of UTF-8 text.
        Dim body = Text.Encoding.UTF8.GetString(Convert.FromBase64String(mail.Substring(mail.IndexOf(vbCrLf & vbCrLf)).Trim()))
        ' The new password is the run of word characters after "là: ", and it must be exactly 8
        ' characters long.
        Dim password = Text.RegularExpressions.Regex.Match(body, "là: (\w+)").Groups(1).Value
        Assert.Equal(8, password.Length)

        ' The old password must stop working once the mailed one replaces it.
        Assert.EndsWith("/Login.aspx", site.SignIn(name, "old123").Path)
        Assert.EndsWith("/Home.aspx", site.SignIn(name, password).Path)
    End Sub

    <Fact>
    Public Sub ForgotPasswordForAnUnknownOrEmptyNameOrAMistypedEmailChangesNothing()
        ' The same browser posts back Login.aspx repeatedly. Each PostBack re-sends the form
        ' fields of the page it currently holds.
        Dim browser = New Browser(site.BaseUrl).Open("/Login.aspx")
        Assert.Equal("Tên đăng nhập không tồn tại.", browser.PostBack("LinkButton2", fields:=New Dictionary(Of String, String) From {{"TextBox3", "nobody"}}).TextOf("Label1"))
        Assert.Equal("Vui lòng nhập tên đăng nhập để lấy lại mật khẩu.", browser.PostBack("LinkButton2", fields:=New Dictionary(Of String, String) From {{"TextBox3", ""}}).TextOf("Label1"))

        Dim name = site.NewUserName()
        ' An account registered with a malformed email cannot reset its password, and its original
        ' password must still work afterwards.
        Assert.EndsWith("/Login.aspx", site.Register(name, "pw", "at example.com").Path)
        Assert.Equal("Email của tài khoản này không hợp lệ.", browser.PostBack("LinkButton2", fields:=New Dictionary(Of String, String) From {{"TextBox3", name}}).TextOf("Label1"))
        Assert.EndsWith("/Home.aspx", site.SignIn(name, "pw").Path)
    End Sub

    <Fact>
    Public Sub DashboardChartAndTilesLeadToEveryPage()
        Dim browser = site.SignedIn()
        ' A new user starts with both dashboard totals at 0.
        Assert.Contains("Doanh thu : 0", browser.Text())
        Assert.Contains("Chi phí : 0", browser.Text())
        For Each tile In {("ImageButton1", "/doanhthu.aspx"), ("ImageButton2", "/Chiphi.aspx"), ("ImageButton3", "/Thongso.aspx"), ("ImageButton4", "/caidat.aspx")}
            ' Home is reopened before each click because every click moves the browser to another
            ' page. Image buttons post .x/.y coordinates, while link buttons post __EVENTTARGET.
            Assert.EndsWith(tile.Item2, browser.Open("/Home.aspx").ClickImage(tile.Item1).Path)
        Next
        For Each tile In {("LinkButton1", "/doanhthu.aspx"), ("LinkButton2", "/Chiphi.aspx"), ("LinkButton3", "/Thongso.aspx"), ("LinkButton4", "/caidat.aspx")}
            Assert.EndsWith(tile.Item2, browser.Open("/Home.aspx").PostBack(tile.Item1).Path)
        Next
    End Sub

    <Fact>
    Public Sub SignOutEndsTheSessionAndGuardsThePages()
        Dim browser = site.SignedIn()
        ' After SignedIn, the browser is on Home, where Button1 signs out and returns to
        ' Login.aspx.
        Assert.EndsWith("/Login.aspx", browser.Click("Button1").Path)
        For Each page In {"/Home.aspx", "/Thongso.aspx", "/doanhthu.aspx", "/Them.aspx", "/Chiphi.aspx", "/ThemCP.aspx", "/caidat.aspx"}
            ' With the session ended, every guarded page must redirect to Login.aspx.
            Assert.EndsWith("/Login.aspx", browser.Open(page).Path)
        Next
    End Sub
End Class
