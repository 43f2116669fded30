Imports System.Text.RegularExpressions
Imports Xunit

<Collection("site")>
Public Class RevenueTests
    Private ReadOnly site As SiteFixture

    Public Sub New(site As SiteFixture)
        Me.site = site
    End Sub

    ''' <summary>The full name of row's field whose name ends so (the grid's naming containers).</summary>
    Public Shared Function Field(browser As Browser, ending As String, Optional row As Integer = 0) As String
        ' ending is inserted into the pattern unescaped, and row picks the nth matching name in
        ' page order. With fewer matches than the row index, the indexer throws.
        Return Regex.Matches(browser.Html, "name=""([^""]*\$" & ending & ")""")(row).Groups(1).Value
    End Function

    ''' <summary>Picks the room of this name in a row of Them.aspx, as the list's auto postback does.</summary>
    Public Shared Function PickRoom(browser As Browser, row As Integer, room As String) As Browser
        Dim list = Field(browser, "DropDownList1", row)
        ' The option is matched by its exact visible text, and its value must be all digits.
        Dim value = Regex.Match(browser.Html, "<option[^>]*value=""(\d+)"">" & room & "</option>").Groups(1).Value
        ' Making the list the event target with its new value in the form imitates what
        ' AutoPostBack sends when the choice changes.
        Return browser.PostBack(list, fields:=New Dictionary(Of String, String) From {{list, value}})
    End Function

    ''' <summary>Enters one revenue row on Them.aspx for the room and saves it.</summary>
    Public Shared Function SaveRevenue(browser As Browser, room As String, electricity As String, water As String, Optional other As String = "0") As Browser
        ' Them.aspx is opened fresh so that the room is picked in its single row, 0. The field
        ' names below are read after the pick, from the page it returned.
        PickRoom(browser.Open("/Them.aspx"), 0, room)
        Return browser.Click("Button1", New Dictionary(Of String, String) From {
            {Field(browser, "sodienmoitxt"), electricity}, {Field(browser, "sonuocmoitxt"), water}, {Field(browser, "sotienpstxt"), other}})
    End Function

    Private Function WithTwoRooms() As Browser
        Dim browser = site.SignedIn()
        ' P1 bills water by meter at 20,000 per m3. P2 bills 100,000 per person for 3 people,
        ' which the receipt shows as a water method of 1.
        RoomTests.AddRoom(browser, "P1", rent:="5000000", water:="20000", waterMethod:="2")
        RoomTests.AddRoom(browser, "P2", rent:="3000000", water:="100000", waterMethod:="1", people:="3")
        Return browser
    End Function

    <Fact>
    Public Sub EnteredRowsAreSavedWithTheirAmountsNewestFirst()
        Dim browser = WithTwoRooms()
        browser.Open("/Them.aspx")
        Assert.Equal(Date.Today.Month.ToString(), browser.FormFields()(Field(browser, "DropDownListthang")))
        Assert.Equal(Date.Today.Year.ToString(), browser.FormFields()(Field(browser, "DropDownListnam")))
        ' Adding a row posts 50000 into row 0's other charges. Picking P2 in row 1 must then keep
        ' that value.
        browser.PostBack("LinkButton1", fields:=New Dictionary(Of String, String) From {{Field(browser, "sotienpstxt"), "50000"}})
        PickRoom(browser, 1, "P2")
        Assert.Equal("50000", browser.FormFields()(Field(browser, "sotienpstxt", 0)))
        ' Row 1 now shows P2's rent, people count, the electricity price of 3,600 and its
        ' per-person water price.
        Assert.Contains("3,000,000 3 5 3,600 100,000 đồng/người", browser.Text())

        ' Row 0 is moved to month 1, while row 1 keeps the current month. Row 1's other charges
        ' are set to 0 so that only P1 carries the 50,000.
        browser.Click("Button1", New Dictionary(Of String, String) From {
            {Field(browser, "DropDownListthang", 0), "1"}, {Field(browser, "sodienmoitxt", 0), "100"}, {Field(browser, "sonuocmoitxt", 0), "10"},
            {Field(browser, "sodienmoitxt", 1), "20"}, {Field(browser, "sonuocmoitxt", 1), "5"}, {Field(browser, "sotienpstxt", 1), "0"}})
        Assert.EndsWith("/doanhthu.aspx", browser.Path)
        ' P1: 5,000,000 + 100 × 3,600 + 10 m3 × 20,000 + 50,000; P2: 3,000,000 + 20 × 3,600 + 3 people × 100,000.
        Assert.Matches("P2 " & Date.Today.Month & " \d+ 3,372,000 Chưa thanh toán .* P1 1 \d+ 5,610,000 Chưa thanh toán", browser.Text())
        ' The dashboard revenue is 5,610,000 for P1 plus 3,372,000 for P2, which makes 8,982,000.
        Assert.Contains("Doanh thu : 8,982,000", browser.Open("/Home.aspx").Text())

        ' A new row of P1 starts from the readings that it saved last.
        PickRoom(browser.Open("/Them.aspx"), 0, "P1")
        ' P1's new row starts from the readings it saved last, 100 for electricity and 10 for
        ' water.
        Assert.Equal("100", browser.FormFields()(Field(browser, "sodiencutxt")))
        Assert.Equal("10", browser.FormFields()(Field(browser, "sonuoccutxt")))
    End Sub

    <Fact>
    Public Sub ARowOfTheGridIsRemovedAndTheOthersKept()
        Dim browser = WithTwoRooms().Open("/Them.aspx")
        browser.PostBack("LinkButton1", fields:=New Dictionary(Of String, String) From {{Field(browser, "sotienpstxt"), "111"}})
        ' There are now three rows, holding 111 in row 0 and 222 in row 1.
        browser.PostBack("LinkButton1", fields:=New Dictionary(Of String, String) From {{Field(browser, "sotienpstxt", 1), "222"}})
        browser.ClickImage(Field(browser, "ImageButton1", 0))
        Assert.Equal(2, Regex.Matches(browser.Html, "\$sotienpstxt""").Count)
        Assert.Equal("222", browser.FormFields()(Field(browser, "sotienpstxt", 0)))
        ' After row 0 is removed, the former row 1 becomes first with its 222 kept, and its
        ' TextBox1 must read 1.
        Assert.Equal("1", browser.FormFields()(Field(browser, "TextBox1", 0)))
    End Sub

    <Fact>
    Public Sub SaveRefusesAReadingBelowTheOldOneOrNotANumber()
        Dim browser = WithTwoRooms().Open("/Them.aspx")
        ' An old reading of 50 with a new reading of 40 is refused. The message names the row from
        ' 1, and the browser stays on Them.aspx.
        browser.Click("Button1", New Dictionary(Of String, String) From {{Field(browser, "sodiencutxt"), "50"}, {Field(browser, "sodienmoitxt"), "40"}})
        Assert.EndsWith("/Them.aspx", browser.Path)
        Assert.Contains("Dòng 1: số mới không được nhỏ hơn số cũ.", browser.Html)
        browser.Click("Button1", New Dictionary(Of String, String) From {{Field(browser, "sodiencutxt"), "0"}, {Field(browser, "sotienpstxt"), "abc"}})
        Assert.Contains("Dòng 1: số điện, số nước và tiền khác phải là số.", browser.Html)
        ' Neither refused save stored anything, so the list shows no unpaid status at all.
        Assert.DoesNotContain("Chưa thanh toán", browser.Open("/doanhthu.aspx").Html)
    End Sub

    <Fact>
    Public Sub ReceiptIsFilledFromTheSelectedRowAndOpened()
        Dim browser = WithTwoRooms()
        ' P2 has electricity 20, water 5 (unused, since water is per person) and other charges of
        ' 15,000. This gives 3,000,000 + 72,000 + 300,000 + 15,000 = 3,387,000.
        SaveRevenue(browser, "P2", "20", "5", "15000")
        Assert.Contains("Vui lòng chọn một dòng.", browser.PostBack("lnkPrint").Html)
        browser.PostBack("GridView1", "Select$0")
        Dim fields = browser.FormFields()
        ' This builds the async postback by hand: the ScriptManager field names the panel and its
        ' trigger, and __ASYNCPOST together with the X-MicrosoftAjax header makes the answer a
        ' pipe-delimited delta instead of a full page.
        fields("ScriptManager1") = "UpdatePanel1|lnkPrint"
        fields("__EVENTTARGET") = "lnkPrint"
        fields("__EVENTARGUMENT") = ""
        fields("__ASYNCPOST") = "true"
        Dim delta = browser.Post(fields, async:=True).Html
        Assert.Contains("|updatePanel|UpdatePanel1|", delta)
        Assert.Matches("id=""HiddenShowModal""[^>]*value=""true""", delta)
        Dim text = browser.Text()
        Assert.Contains("Tháng: " & Date.Today.Month & " Năm: " & Date.Today.Year & " Phòng: P2", text)
        Assert.Contains("Giá thuê phòng 3,000,000", text)
        ' The old electricity reading is 0 because this is P2's first saved row.
        Assert.Contains("(20 - 0) × 3,600 72,000", text)
        Assert.Contains("3 người × 100,000 đồng/người 300,000", text)
        Assert.Contains("Tiền khác 15,000 15,000", text)
        Assert.Contains("Tổng cộng: 3,387,000 đồng", text)
    End Sub

    <Fact>
    Public Sub PaidStatusTogglesAndDeleteRemovesTheSelectedRow()
        Dim browser = WithTwoRooms()
        SaveRevenue(browser, "P1", "10", "1")
        SaveRevenue(browser, "P2", "10", "1")
        Assert.Contains("Vui lòng chọn một dòng.", browser.PostBack("lnkPayment").Html)
        Assert.Contains("Vui lòng chọn một dòng.", browser.PostBack("lnkDelete").Html)
        ' Both rows have the current month, and ID DESC puts the later-saved P2 at index 0, so
        ' Select$1 selects P1.
        browser.PostBack("GridView1", "Select$1")
        Assert.Matches("P1 .* Đã thanh toán", browser.PostBack("lnkPayment").Text())
        Assert.Matches("P2 .* Chưa thanh toán .* P1 .* Đã thanh toán", browser.Open("/doanhthu.aspx").Text())
        ' Reopening the page cleared the selection, so P1 is selected again. The selection then
        ' stays through the toggle for the delete that follows.
        browser.PostBack("GridView1", "Select$1")
        Assert.Matches("P1 .* Chưa thanh toán", browser.PostBack("lnkPayment").Text())
        browser.PostBack("lnkDelete")
        Assert.Contains("P2", browser.Open("/doanhthu.aspx").Text())
        ' Only the text after the "Tình trạng" header is checked, so just the grid rows are
        ' searched.
        Assert.DoesNotContain("P1 ", browser.Text().Substring(browser.Text().IndexOf("Tình trạng")))
    End Sub

    <Fact>
    Public Sub ListPagesTenRowsAtATime()
        Dim browser = WithTwoRooms().Open("/Them.aspx")
        ' Ten adds on top of the starting row give 11 rows.
        For i = 1 To 10
            browser.PostBack("LinkButton1")
        Next
        ' Only the 11th row is moved to month 1, so it sorts last and alone onto page 2.
        browser.Click("Button1", New Dictionary(Of String, String) From {{Field(browser, "DropDownListthang", 10), "1"}})
        ' Each data row has one Select$n link, so page 1 shows ten of them.
        Assert.Equal(10, Regex.Matches(browser.Html, "Select\$\d").Count)
        Assert.Equal(1, Regex.Matches(browser.PostBack("GridView1", "Page$2").Html, "Select\$\d").Count)
        Assert.Equal(1, Regex.Matches(browser.Html, "<tr[^>]*onclick=""SelectRow\(this\)""").Count)
        Assert.Matches("P1 1 ", browser.Text())
    End Sub

    <Fact>
    Public Sub LinksLeadToTheirPages()
        Dim browser = site.SignedIn()
        ' lnkAdd leads to Them.aspx, and from there LinkButton3 leads back to the list.
        ' LinkButton1 on the list and LinkButton2 on Them.aspx lead Home.
        Assert.EndsWith("/Them.aspx", browser.Open("/doanhthu.aspx").PostBack("lnkAdd").Path)
        Assert.EndsWith("/doanhthu.aspx", browser.PostBack("LinkButton3").Path)
        Assert.EndsWith("/Home.aspx", browser.PostBack("LinkButton1").Path)
        Assert.EndsWith("/Home.aspx", browser.Open("/Them.aspx").PostBack("LinkButton2").Path)
    End Sub
End Class
