Imports System.Net
Imports System.Net.Http
Imports Xunit

' Asks the site that site.sh started (its address in SITE_URL) for NewsDetail.aspx.
Public Class NewsDetailTests
    ''' <summary>
    ''' Redirects are not followed, so a test can read the 302 status and its Location header
    ''' itself; SITE_URL must be set or the Uri constructor throws.
    ''' </summary>
    Private ReadOnly client As New HttpClient(New HttpClientHandler With {.AllowAutoRedirect = False}) With {
        .BaseAddress = New Uri(Environment.GetEnvironmentVariable("SITE_URL"))}

    ''' <summary>
    ''' Fails the test unless the page answers 200, then returns the body; blocking on Result keeps
    ''' each test synchronous.
    ''' </summary>
    Private Function GetPage(ByVal nid As String) As String
        Dim response As HttpResponseMessage = client.GetAsync("NewsDetail.aspx?NID=" & nid).Result
        Assert.Equal(HttpStatusCode.OK, response.StatusCode)
        Return response.Content.ReadAsStringAsync().Result
    End Function

    <Fact>
    Public Sub ShowsTheItem()
        Dim html As String = GetPage("1")
        Assert.Matches("<title>\s*Admin Panel \| Parks & Gardens open for spring\s*</title>", html)
        Assert.Contains("<span id=""ctl01_lblDate"">Tuesday, March 3, 2026</span>", html)
        Assert.Contains("<span id=""ctl01_lblTitle"">Parks &amp; Gardens open for spring</span>", html)
        Assert.Contains("<p> <b>All parks</b> open from 8 a.m.</p>", html)
        ' Requires the image to sit inside the link that calls hs.expand, with only closing tags
        ' after it up to the body end.
        Assert.Matches("onclick=""return hs.expand\(this\)"">\s*<img id=""ctl01_imgImage""[^>]*/>\s*</a>\s*</div>\s*</td>\s*</tr>\s*</table>\s*</td>\s*</tr>\s*</table>\s*</body>", html)
    End Sub

    ''' <summary>
    ''' Each query (a zero id, a non-numeric id or none at all) must answer 302, with Location equal
    ''' to the Referer the request sends.
    ''' </summary>
    <Theory>
    <InlineData("?NID=0")>
    <InlineData("?NID=abc")>
    <InlineData("")>
    Public Sub ZeroMissingOrNonNumericIdGoesBackToTheReferringPage(ByVal query As String)
        Dim request As New HttpRequestMessage(HttpMethod.Get, "NewsDetail.aspx" & query)
        request.Headers.Referrer = New Uri(client.BaseAddress, "List.aspx")
        Dim response As HttpResponseMessage = client.SendAsync(request).Result
        Assert.Equal(HttpStatusCode.Found, response.StatusCode)
        Assert.Equal(request.Headers.Referrer, response.Headers.Location)
    End Sub

    <Fact>
    Public Sub UnknownIdShowsEmptyFields()
        Dim html As String = GetPage("99")
        Assert.Contains("<span id=""ctl01_lblDate""></span>", html)
        Assert.Contains("<span id=""ctl01_lblTitle""></span>", html)
        ' The page title is expected to carry the heading only when an item is found.
        Assert.DoesNotContain("Admin Panel", html)
    End Sub

    <Fact>
    Public Sub QuotesAndSpacesAroundTheIdAreStripped()
        ' The id goes out URL-encoded as "' 2 '", yet item 2's heading must still appear.
        Assert.Contains(">Library hours change</span>", GetPage(WebUtility.UrlEncode("' 2 '")))
    End Sub

    <Fact>
    Public Sub ItemWithNoImageIsShown()
        ' The heading must still render when the item has no image.
        Assert.Contains(">Winter market opens</span>", GetPage("3"))
    End Sub
End Class
