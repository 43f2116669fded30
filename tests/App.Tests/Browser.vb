Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions

''' <summary>
''' Opens the site's pages and posts them back as a browser does: every field of the form
''' (hidden ones, boxes, the selected option of each list) with the values given on top, keeping
''' the session cookie and following redirects.
''' </summary>
Public Class Browser
    Private ReadOnly client As HttpClient
    Public Property Html As String
    Public Property Path As String
    Public Property Status As HttpStatusCode
    Public Property UserName As String

    Public Sub New(baseUrl As String)
        client = New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer()}) With {.BaseAddress = New Uri(baseUrl)}
    End Sub

    Public Function Open(pagePath As String) As Browser
        Return Send(New HttpRequestMessage(HttpMethod.Get, pagePath))
    End Function

    ''' <summary>Clicks a submit button (an input of type submit).</summary>
    Public Function Click(button As String, Optional fields As IDictionary(Of String, String) = Nothing) As Browser
        Dim values = Merge(fields)
        values(button) = WebUtility.HtmlDecode(Regex.Match(Html, "<input[^>]*name=""" & Regex.Escape(button) & """[^>]*>").Groups(0).Value.Split("value=""").Last().Split(""""c)(0))
        Return Post(values)
    End Function

    ''' <summary>Clicks an image button.</summary>
    Public Function ClickImage(button As String, Optional fields As IDictionary(Of String, String) = Nothing) As Browser
        Dim values = Merge(fields)
        values(button & ".x") = "5"
        values(button & ".y") = "5"
        Return Post(values)
    End Function

    ''' <summary>Raises a postback event, as a link button or a grid's command link does.</summary>
    Public Function PostBack(target As String, Optional argument As String = "", Optional fields As IDictionary(Of String, String) = Nothing) As Browser
        Dim values = Merge(fields)
        values("__EVENTTARGET") = target
        values("__EVENTARGUMENT") = argument
        Return Post(values)
    End Function

    ''' <summary>Raises a postback event with a file chosen in a file input (a multipart post).</summary>
    Public Function PostBackWithFile(target As String, fileInput As String, fileName As String, bytes As Byte(), Optional fields As IDictionary(Of String, String) = Nothing) As Browser
        Dim content As New MultipartFormDataContent()
        Dim values = Merge(fields)
        values("__EVENTTARGET") = target
        For Each pair In values
            content.Add(New StringContent(pair.Value), pair.Key)
        Next
        content.Add(New ByteArrayContent(bytes), fileInput, fileName)
        Return Post(Nothing, content)
    End Function

    ''' <summary>The form's fields as the page stands, with the given values on top.</summary>
    Public Function FormFields() As Dictionary(Of String, String)
        Dim values As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(Html, "<input\b[^>]*>")
            Dim type = Attribute(input.Value, "type")
            Dim name = Attribute(input.Value, "name")
            If name Is Nothing OrElse {"submit", "image", "button", "file"}.Contains(type) Then Continue For
            If type = "checkbox" AndAlso Not input.Value.Contains("checked") Then Continue For
            values(name) = If(Attribute(input.Value, "value"), "")
        Next
        For Each list As Match In Regex.Matches(Html, "<select\b[^>]*>(.*?)</select>", RegexOptions.Singleline)
            Dim options = Regex.Matches(list.Groups(1).Value, "<option\b[^>]*>")
            Dim chosen = options.FirstOrDefault(Function(o) o.Value.Contains("selected"))
            If chosen Is Nothing Then chosen = options.FirstOrDefault()
            values(Attribute(list.Value, "name")) = If(chosen Is Nothing, "", Attribute(chosen.Value, "value"))
        Next
        Return values
    End Function

    Private Function Merge(fields As IDictionary(Of String, String)) As Dictionary(Of String, String)
        Dim values = FormFields()
        values("__EVENTTARGET") = ""
        values("__EVENTARGUMENT") = ""
        If fields IsNot Nothing Then
            For Each pair In fields
                values(pair.Key) = pair.Value
            Next
        End If
        Return values
    End Function

    ''' <summary>Posts the form; async, as the UpdatePanel's script does (the answer is its delta).</summary>
    Public Function Post(values As Dictionary(Of String, String), Optional content As HttpContent = Nothing, Optional async As Boolean = False) As Browser
        Dim request As New HttpRequestMessage(HttpMethod.Post, Path) With {.Content = If(content, New FormUrlEncodedContent(values))}
        If async Then request.Headers.Add("X-MicrosoftAjax", "Delta=true")
        Return Send(request)
    End Function

    Private Function Send(request As HttpRequestMessage) As Browser
        Using response = client.SendAsync(request).Result
            Status = response.StatusCode
            Path = response.RequestMessage.RequestUri.AbsolutePath
            Html = response.Content.ReadAsStringAsync().Result
        End Using
        Return Me
    End Function

    Private Shared Function Attribute(tag As String, name As String) As String
        Dim found = Regex.Match(tag, "\s" & name & "=""([^""]*)""")
        Return If(found.Success, WebUtility.HtmlDecode(found.Groups(1).Value), Nothing)
    End Function

    ''' <summary>The page's text: tags stripped, white space folded.</summary>
    Public Function Text() As String
        Return Regex.Replace(WebUtility.HtmlDecode(Regex.Replace(Html, "<[^>]+>", " ")), "\s+", " ")
    End Function

    ''' <summary>The text of the element with this id, tags stripped.</summary>
    Public Function TextOf(id As String) As String
        Dim found = Regex.Match(Html, "<(\w+)[^>]*\sid=""" & Regex.Escape(id) & """[^>]*>(.*?)</\1>", RegexOptions.Singleline)
        Return If(found.Success, WebUtility.HtmlDecode(Regex.Replace(found.Groups(2).Value, "<[^>]+>", "")).Trim(), Nothing)
    End Function
End Class
