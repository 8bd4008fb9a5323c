Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports Xunit

''' <summary>
''' All classes in the "page" collection share one PageFixture, so these tests run against the
''' single server that the fixture starts and stops once.
''' </summary>
<Collection("page")>
Public Class PageTests

    Private ReadOnly Page As PageFixture

    ''' <summary>
    ''' xUnit passes the shared fixture in; its Url is the first line the start script printed.
    ''' </summary>
    Public Sub New(page As PageFixture)
        Me.Page = page
    End Sub

    <Fact>
    Public Sub OpensWithStylingScriptBlockAndFileInput()
        Using client As New HttpClient()
            Dim response As HttpResponseMessage = client.GetAsync(Page.Url).Result
            Dim html As String = response.Content.ReadAsStringAsync().Result
            Assert.Equal(HttpStatusCode.OK, response.StatusCode)

            ' Only the head is searched, so the styling and the script block must be rendered
            ' before "</head>", not just somewhere in the page.
            Dim head As String = html.Substring(0, html.IndexOf("</head>"))
            Assert.Contains("<style type=""text/css"">.mainPanel { min-width: 600px;", head)

            ' The script block from the markup, whole, with the hidden button's client ID in place.
            Dim markup As String = File.ReadAllText(Path.Combine(PageFixture.Root, "src/passwords/shared/scanqrcode.aspx"))
            Dim openTag As String = "<telerik:RadScriptBlock runat=""server"" ID=""RadScriptBlock1"">"
            ' The block is cut out exactly as the resource program cuts it, so the test compares
            ' against the literal text the page holds.
            Dim start As Integer = markup.IndexOf(openTag) + openTag.Length
            Dim block As String = markup.Substring(start, markup.IndexOf("</telerik:RadScriptBlock>") - start)
            ' With the server expression replaced by the button's client ID "RadButton1", the
            ' whole block must appear unchanged in the head.
            Assert.Contains(block.Replace("<%= RadButton1.ClientID %>", "RadButton1"), head)
            Assert.Contains("document.getElementById(""RadButton1"").click();", head)

            ' The upload control renders a file input named by its UniqueID, which is the field
            ' name the scan tests post the image under.
            Assert.Matches("<input type=""file""[^>]* name=""RadAsyncUpload1""", html)
        End Using
    End Sub

    <Fact>
    Public Sub SessionCookieTheServerDoesNotKnowGives401()
        ' With UseCookies off, the handler adds no cookies of its own, so the hand-written Cookie
        ' header is sent as it stands.
        Using client As New HttpClient(New HttpClientHandler With {.UseCookies = False})
            Dim request As New HttpRequestMessage(HttpMethod.Get, Page.Url)
            ' The server knows no such session, so it starts a new one while the request still
            ' names ASP.NET_SessionId, the case Common.QuerySessionStatus ends with 401.
            request.Headers.Add("Cookie", "ASP.NET_SessionId=AAAAAAAAAAAAAAAAAAAAAAAA")
            Dim response As HttpResponseMessage = client.SendAsync(request).Result
            Assert.Equal(HttpStatusCode.Unauthorized, response.StatusCode)
            Assert.Contains("has expired", response.Content.ReadAsStringAsync().Result)
        End Using
    End Sub

    ' Headless Chromium loads the example opener; the page's SetWindowSize sizes its frame to the
    ' panel's min-width from the site's styling, plus 60, and to the form's height.
    <Fact>
    Public Sub OpenerFrameGetsTheSizeThePageMeasured()
        ' A fresh profile folder keeps runs independent and is deleted once the browser has
        ' exited.
        Dim profile As String = Directory.CreateTempSubdirectory().FullName
        ' The virtual time budget lets the opener's scripts and the frame's load finish before
        ' --dump-dom prints the resulting DOM.
        Dim args As String = "--headless --no-sandbox --disable-gpu --disable-quic --no-first-run --disable-background-networking " &
            "--disable-component-update --disable-sync --user-data-dir=" & profile &
            " --virtual-time-budget=10000 --dump-dom " & Page.Url.Replace("passwords/shared/scanqrcode.aspx", "opener.html")
        Dim browser As Process = Process.Start(New ProcessStartInfo("chromium", args) With {.RedirectStandardOutput = True})
        Dim dom As String = browser.StandardOutput.ReadToEnd()
        browser.WaitForExit()
        Directory.Delete(profile, True)
        ' For example, a min-width of 600 plus 60 gives 660px; the height only has to be a
        ' positive whole number.
        Assert.Matches("<iframe id=""ScanQRCode""[^>]* style=""width: 660px; height: [1-9][0-9]*px;""", dom)
    End Sub

End Class
