Imports System.Text.RegularExpressions
Imports Xunit

<Collection("site")>
Public Class CostTests
    Private ReadOnly site As SiteFixture

    Public Sub New(site As SiteFixture)
        Me.site = site
    End Sub

    Private Shared Function Field(browser As Browser, ending As String, Optional row As Integer = 0) As String
        ' This uses the same name matching as the revenue tests, where the row is the nth match in
        ' page order.
        Return RevenueTests.Field(browser, ending, row)
    End Function

    ''' <summary>The footer's "Thêm" link (a link button posts back by its name).</summary>
    Private Shared Function AddRow(browser As Browser, Optional fields As Dictionary(Of String, String) = Nothing) As Browser
        ' The link's full UniqueID is read from its HTML-encoded __doPostBack('…') call, where
        ' &#39; is the encoded apostrophe. [^&]* stops the match at the closing quote.
        Return browser.PostBack(Regex.Match(browser.Html, "__doPostBack\(&#39;([^&]*\$LinkButton1)&#39;").Groups(1).Value, fields:=fields)
    End Function

    ''' <summary>
    ''' Each row array holds the month value first, then the five amounts in the box order below.
    ''' All rows are posted together in a single Button1 click.
    ''' </summary>
    Private Shared Function SaveCosts(browser As Browser, ParamArray rows As String()()) As Browser
        browser.Open("/ThemCP.aspx")
        ' ThemCP.aspx opens with one row, so only rows.Length - 1 rows are added; for a single row
        ' the loop does not run.
        For i = 1 To rows.Length - 1
            AddRow(browser)
        Next
        Dim values As New Dictionary(Of String, String)
        For i = 0 To rows.Length - 1
            values(Field(browser, "DropDownList1", i)) = rows(i)(0)
            ' Select with an index pairs each box name with its position k, and k + 1 skips the
            ' month at element 0.
            For Each box In {"tiendientxt", "tiennuoctxt", "tienractxt", "tienmangtxt", "khactxt"}.Select(Function(name, k) (name, k))
                values(Field(browser, box.name, i)) = rows(i)(box.k + 1)
            Next
        Next
        Return browser.Click("Button1", values)
    End Function

    <Fact>
    Public Sub EnteredCostsAreListedNewestFirstWithTheirTotal()
        Dim browser = site.SignedIn().Open("/ThemCP.aspx")
        ' A new entry row defaults to today's month and year.
        Assert.Equal(Date.Today.Month.ToString(), browser.FormFields()(Field(browser, "DropDownList1")))
        Assert.Equal(Date.Today.Year.ToString(), browser.FormFields()(Field(browser, "DropDownList2")))
        SaveCosts(browser, {"1", "100000", "50000", "20000", "200000", "0"}, {"2", "1", "2", "3", "4", "5"})
        Assert.EndsWith("/Chiphi.aspx", browser.Path)
        ' The month-2 row is listed before the month-1 row. Its total is 1+2+3+4+5 = 15, and the
        ' other row totals 100,000+50,000+20,000+200,000+0 = 370,000.
        Assert.Matches("2 \d+ 1 2 3 4 5 15 .* 1 \d+ 100,000 50,000 20,000 200,000 0 370,000", browser.Text())
        Assert.Equal(2, Regex.Matches(browser.Html, "<tr[^>]*onclick=""SelectRow\(this\)""").Count)
        ' The dashboard sums both rows: 370,000 + 15 = 370,015.
        Assert.Contains("Chi phí : 370,015", browser.Open("/Home.aspx").Text())
        ' A different new user must not see these costs.
        Assert.DoesNotContain("370,000", site.SignedIn().Open("/Chiphi.aspx").Html)
    End Sub

    <Fact>
    Public Sub RowsAreAddedAndRemovedKeepingWhatWasTyped()
        Dim browser = site.SignedIn().Open("/ThemCP.aspx")
        ' Each add posts the typed value as well, so after two adds the first row must still hold
        ' 7.
        AddRow(browser, New Dictionary(Of String, String) From {{Field(browser, "khactxt"), "7"}})
        AddRow(browser, New Dictionary(Of String, String) From {{Field(browser, "khactxt", 1), "8"}})
        Assert.Equal("7", browser.FormFields()(Field(browser, "khactxt", 0)))
        browser.ClickImage(Field(browser, "ImageButton1", 0))
        ' Three rows minus the removed first row leaves two. Only name attributes end in
        ' $khactxt", so each row is counted once.
        Assert.Equal(2, Regex.Matches(browser.Html, "\$khactxt""").Count)
        Assert.Equal("8", browser.FormFields()(Field(browser, "khactxt", 0)))
    End Sub

    <Fact>
    Public Sub ABoxThatIsNotANumberSavesNothing()
        Dim browser = site.SignedIn()
        ' A non-number in row 2 refuses the whole save, row 1 included. The message numbers rows
        ' from 1, and the list then has no Select$0 link, meaning no rows exist.
        SaveCosts(browser, {"1", "5", "5", "5", "5", "5"}, {"1", "5", "x", "5", "5", "5"})
        Assert.EndsWith("/ThemCP.aspx", browser.Path)
        Assert.Contains("Dòng 2: các khoản chi phí phải là số.", browser.Html)
        Assert.DoesNotContain("Select$0", browser.Open("/Chiphi.aspx").Html)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheSelectedCostOnly()
        Dim browser = site.SignedIn()
        SaveCosts(browser, {"1", "1", "1", "1", "1", "1"}, {"2", "2", "2", "2", "2", "2"})
        ' Deleting with no selection only raises the alert.
        Assert.Contains("Vui lòng chọn một dòng.", browser.ClickImage("ImageButton2").Html)
        ' Newest first, row 0 is the month-2 row of 2s, which totals 10. Deleting it must leave
        ' the month-1 row, which totals 5.
        browser.PostBack("GridView1", "Select$0")
        browser.ClickImage("ImageButton2")
        Assert.DoesNotContain(" 10 ", browser.Open("/Chiphi.aspx").Text())
        Assert.Contains(" 5 ", browser.Text())
        Assert.DoesNotContain("ImageButton4", browser.Html)
    End Sub

    <Fact>
    Public Sub LinksLeadToTheirPages()
        Dim browser = site.SignedIn()
        Assert.EndsWith("/ThemCP.aspx", browser.Open("/Chiphi.aspx").ClickImage("ImageButton1").Path)
        Assert.EndsWith("/Chiphi.aspx", browser.PostBack("LinkButton3").Path)
        Assert.EndsWith("/Home.aspx", browser.PostBack("LinkButton1").Path)
        Assert.EndsWith("/Home.aspx", browser.Open("/ThemCP.aspx").PostBack("LinkButton2").Path)
    End Sub
End Class
