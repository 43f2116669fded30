Imports Xunit

''' <summary>
''' Joins the "site" collection, so these tests share one SiteFixture with the other classes in it
''' and do not run in parallel with them.
''' </summary>
<Collection("site")>
Public Class RoomTests
    Private ReadOnly site As SiteFixture

    Public Sub New(site As SiteFixture)
        Me.site = site
    End Sub

    ''' <summary>Adds a room through the modal, with the boxes as the page's scripts leave them.</summary>
    Public Shared Function AddRoom(browser As Browser, name As String, Optional rent As String = "5.000.000 VND", Optional water As String = "20.000 VND / kW",
                                   Optional waterMethod As String = "2", Optional people As String = "2") As Browser
        ' Only the name varies by default. Building "A", electricity "3.600 VND / kW" and payment
        ' day "5" are fixed. Returns the browser after the save.
        Return browser.Open("/Thongso.aspx").Click("SaveNewButton", New Dictionary(Of String, String) From {
            {"NewPhongTextBox", name}, {"NewToanhaTextBox", "A"}, {"NewGiathueTextBox", rent}, {"NewDgiadienTextBox", "3.600 VND / kW"},
            {"NewDgianuocTextBox", water}, {"NewDgianuocUnitDropDown", waterMethod}, {"NewSoluongTextBox", people}, {"NewNgayTTTextBox", "5"}})
    End Function

    ''' <summary>
    ''' Counts the "Sửa" (edit) buttons, which the tests read as one per room card. After two saves
    ''' it gives 2.
    ''' </summary>
    Private Shared Function Cards(browser As Browser) As Integer
        Return Text.RegularExpressions.Regex.Matches(browser.Html, "value=""Sửa""").Count
    End Function

    <Fact>
    Public Sub AddedRoomsShowAsCardsToTheirOwnerOnly()
        Dim owner = site.SignedIn()
        AddRoom(owner, "P101")
        ' P102 uses water method "1", so 100.000 shows as "100,000 đồng/người", while P101's
        ' default "2" shows 20.000 as "20,000 đồng/m3". Dotted inputs come back with commas.
        Dim page = AddRoom(owner, "P102", water:="100.000 VND / kW", waterMethod:="1")
        Assert.Equal(2, Cards(page))
        Assert.Contains("Phòng P101", page.Text())
        Assert.Contains("Giá thuê: 5,000,000 đồng", page.Text())
        Assert.Contains("Đơn giá điện: 3,600 đồng", page.Text())
        Assert.Contains("Đơn giá nước: 20,000 đồng/m3", page.Text())
        Assert.Contains("Đơn giá nước: 100,000 đồng/người", page.Text())

        ' A second new user opening the same page sees no cards and no trace of P101, so the list
        ' holds only the signed-in owner's rooms.
        Dim other = site.SignedIn().Open("/Thongso.aspx")
        Assert.Equal(0, Cards(other))
        Assert.DoesNotContain("P101", other.Html)
    End Sub

    <Fact>
    Public Sub AnEmptyBoxSavesNothing()
        Dim browser = site.SignedIn()
        ' Rent is blank and the water unit box is not sent at all. The page must answer with its
        ' rent message and store no room.
        Dim page = browser.Open("/Thongso.aspx").Click("SaveNewButton", New Dictionary(Of String, String) From {
            {"NewPhongTextBox", "P9"}, {"NewToanhaTextBox", "A"}, {"NewGiathueTextBox", ""}, {"NewDgiadienTextBox", "3600"},
            {"NewDgianuocTextBox", "20000"}, {"NewSoluongTextBox", "1"}, {"NewNgayTTTextBox", "5"}})
        Assert.Equal(0, Cards(page))
        Assert.Contains("Vui lòng nhập giá thuê!", page.Html)
    End Sub

    <Fact>
    Public Sub EditUpdatesThePricesAndCancelLeavesThemAlone()
        Dim browser = site.SignedIn()
        AddRoom(browser, "P201")
        Dim card = browser.Click(RevenueTests.Field(browser, "EditButton"))
        Assert.Contains("Chỉnh sửa phòng", card.Html)
        ' The edit form's room name box must carry readonly.
        Assert.Contains("readonly", Text.RegularExpressions.Regex.Match(card.Html, "<input[^>]*PhongTextBox[^>]*>").Value)

        ' "X" is posted into that readonly box, yet the card still reads "Phòng P201". So the
        ' update changes the prices, count, water unit and day but keeps the name.
        browser.Click(RevenueTests.Field(browser, "UpdateButton"), New Dictionary(Of String, String) From {
            {RevenueTests.Field(browser, "GiathueTextBox"), "6000000"}, {RevenueTests.Field(browser, "DgiadienTextBox"), "4000"}, {RevenueTests.Field(browser, "SoluongTextBox"), "3"},
            {RevenueTests.Field(browser, "DgianuocTextBox"), "15000"}, {RevenueTests.Field(browser, "DgianuocUnitDropDown"), "1"}, {RevenueTests.Field(browser, "NgayTTTextBox"), "10"},
            {RevenueTests.Field(browser, "PhongTextBox"), "X"}})
        Assert.DoesNotContain("Chỉnh sửa phòng", browser.Html)
        Assert.Equal(1, Cards(browser))
        Assert.Contains("Phòng P201", browser.Text())
        Assert.Contains("Giá thuê: 6,000,000 đồng", browser.Text())
        Assert.Contains("Đơn giá điện: 4,000 đồng", browser.Text())
        Assert.Contains("Số lượng: 3", browser.Text())
        Assert.Contains("Đơn giá nước: 15,000 đồng/người", browser.Text())
        Assert.Contains("Ngày Thanh toán: 10", browser.Text())

        browser.Click(RevenueTests.Field(browser, "EditButton"))
        ' Cancel is posted with a rent of 1. Reopening the page still shows 6,000,000, so the
        ' changed box is discarded.
        browser.Click(RevenueTests.Field(browser, "CancelButton"), New Dictionary(Of String, String) From {{RevenueTests.Field(browser, "GiathueTextBox"), "1"}})
        Assert.DoesNotContain("Chỉnh sửa phòng", browser.Html)
        Assert.Contains("Giá thuê: 6,000,000 đồng", browser.Open("/Thongso.aspx").Text())
    End Sub

    <Fact>
    Public Sub DeleteRemovesThatRoomOnly()
        Dim browser = site.SignedIn()
        AddRoom(browser, "P301")
        AddRoom(browser, "P302")
        ' Takes the first DeleteButton in page order, which belongs to the earlier room P301.
        browser.ClickImage(Text.RegularExpressions.Regex.Matches(browser.Html, "name=""([^""]*DeleteButton)""")(0).Groups(1).Value)
        Assert.Equal(1, Cards(browser))
        Assert.DoesNotContain("P301", browser.Open("/Thongso.aspx").Html)
        Assert.Contains("P302", browser.Html)
    End Sub

    <Fact>
    Public Sub HomeLinkGoesHome()
        Assert.EndsWith("/Home.aspx", site.SignedIn().Open("/Thongso.aspx").PostBack("LinkButton1").Path)
    End Sub
End Class
