Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports Xunit

' Uploads QR images to the running page as a browser does: a multipart postback with the view
' state of the page before, the hidden button's name and the image in the upload field.
<Collection("page")>
Public Class ScanTests

    ''' <summary>
    ''' This is the script that RadAjaxManager.Alert registers, with the message quoted by
    ''' JavaScriptStringEncode.
    ''' </summary>
    Const Alert As String = "alert(""The uploaded image does not appear to be a valid QR Code. Please try again."");"
    Const Close As String = "Close_Window();"

    Private ReadOnly Page As PageFixture

    Public Sub New(page As PageFixture)
        Me.Page = page
    End Sub

    <Fact>
    Public Sub ValidTotpLinkClosesTheWindowAndLeavesNoUpload()
        Using client As New HttpClient()
            Dim html As String = Post(client, Open(client), "qr.bmp", QRImage("otpauth://totp/Example:alice@example.com?secret=JBFHX9CSUMMI2IFV&issuer=Example"))
            Assert.Contains(Close, html)
            Assert.DoesNotContain(Alert, html)
            ' The upload control saves the posted file into the upload folder, so an empty folder
            ' means the page removed it after reading it.
            Assert.Empty(Directory.GetFiles(Path.Combine(PageFixture.Root, "src/upload")))
        End Using
    End Sub

    ''' <summary>
    ''' Only the first case is accepted: it is a totp link with a secret and no issuer; hotp, a totp
    ''' link without a secret, and an https link are each refused.
    ''' </summary>
    <Theory>
    <InlineData("otpauth://totp/Example:alice@example.com?secret=JBFHX9CSUMMI2IFV", True)>
    <InlineData("otpauth://hotp/Example:alice@example.com?secret=JBFHX9CSUMMI2IFV&counter=1", False)>
    <InlineData("otpauth://totp/Example:alice@example.com?issuer=Example", False)>
    <InlineData("https://example.com/?secret=JBFHX9CSUMMI2IFV&issuer=Example", False)>
    Public Sub QRCodeRules(text As String, valid As Boolean)
        Using client As New HttpClient()
            Dim html As String = Post(client, Open(client), "qr.bmp", QRImage(text))
            ' Each result must give exactly one of the two answers, never both and never neither.
            Assert.Equal(valid, html.Contains(Close))
            Assert.Equal(Not valid, html.Contains(Alert))
        End Using
    End Sub

    <Fact>
    Public Sub FileThatIsNoImageAndClickWithNoUploadGiveTheAlert()
        Using client As New HttpClient()
            ' The text file is saved like any upload but cannot be read as an image, so it gets
            ' the same alert as a bad code.
            Dim html As String = Post(client, Open(client), "notes.txt", Text.Encoding.UTF8.GetBytes("not an image"))
            Assert.Contains(Alert, html)
            ' Posting the alert page's own fields back with a click but no file must also give the
            ' alert.
            Assert.Contains(Alert, Post(client, html, Nothing, Nothing))
        End Using
    End Sub

    <Fact>
    Public Sub TwoUploadsInOneSessionEachGetTheirOwnAnswer()
        Using client As New HttpClient()
            ' The same client keeps the session cookie, so the second post runs in the same
            ' session as the first.
            Dim first As String = Post(client, Open(client), "qr.bmp", QRImage("otpauth://totp/Example:bob?secret=JBFHX9CSUMMI2IFV&issuer=Example"))
            Assert.Contains(Close, first)
            Dim second As String = Post(client, first, "qr.bmp", QRImage("otpauth://hotp/Example:bob?secret=JBFHX9CSUMMI2IFV"))
            Assert.Contains(Alert, second)
            ' The accepted first scan must not carry its Close_Window over into the answer for the
            ' refused second one.
            Assert.DoesNotContain(Close, second)
        End Using
    End Sub

    Private Function Open(client As HttpClient) As String
        Return client.GetStringAsync(Page.Url).Result
    End Function

    ' Posts the page's hidden fields back with a click of the hidden button and, when given, a file.
    Private Function Post(client As HttpClient, html As String, fileName As String, file As Byte()) As String
        Dim form As New MultipartFormDataContent()
        ' The pattern needs the attributes in name, id, value order; values are HTML-decoded
        ' because the page renders them encoded, such as the view state.
        For Each field As Match In Regex.Matches(html, "<input type=""hidden"" name=""([^""]*)"" id=""[^""]*"" value=""([^""]*)""")
            form.Add(New StringContent(WebUtility.HtmlDecode(field.Groups(2).Value)), field.Groups(1).Value)
        Next
        ' An empty field under the button's name is what the page reads as a click of the hidden
        ' button.
        form.Add(New StringContent(""), "RadButton1")
        ' The field name matches the upload control's UniqueID, which is the key it looks up in
        ' Request.Files.
        If file IsNot Nothing Then form.Add(New ByteArrayContent(file), "RadAsyncUpload1", fileName)
        Return client.PostAsync(Page.Url, form).Result.Content.ReadAsStringAsync().Result
    End Function

    ' The QR code of the text as a 32-bit BMP, rows bottom-up.
    Private Shared Function QRImage(text As String) As Byte()
        Dim writer As New ZXing.BarcodeWriterPixelData With {
            .Format = ZXing.BarcodeFormat.QR_CODE,
            .Options = New ZXing.Common.EncodingOptions With {.Width = 240, .Height = 240}}
        Dim image As ZXing.Rendering.PixelData = writer.Write(text)
        ' Each ZXing pixel is four bytes, so a row of 240 pixels is 960 bytes.
        Dim stride As Integer = image.Width * 4
        Using stream As New MemoryStream(), bmp As New BinaryWriter(stream)
            bmp.Write(New Byte() {AscW("B"c), AscW("M"c)})
            ' The file size is 54 header bytes plus the pixels, e.g. 54 + 240 × 960 = 230454, and
            ' the pixels start at byte 54 (a 14-byte file header plus a 40-byte info header).
            bmp.Write(54 + image.Pixels.Length) : bmp.Write(0) : bmp.Write(54)
            bmp.Write(40) : bmp.Write(image.Width) : bmp.Write(image.Height)
            ' There is one plane at 32 bits per pixel, compression 0 (none), and then the pixel
            ' byte count.
            bmp.Write(1S) : bmp.Write(32S) : bmp.Write(0) : bmp.Write(image.Pixels.Length)
            ' 2835 pixels per metre is roughly 72 dpi, and the two zeros mean no palette.
            bmp.Write(2835) : bmp.Write(2835) : bmp.Write(0) : bmp.Write(0)
            ' A positive height in the header means the rows are stored bottom-up, so ZXing's
            ' top-down rows are written last to first.
            For row As Integer = image.Height - 1 To 0 Step -1
                bmp.Write(image.Pixels, row * stride, stride)
            Next
            bmp.Flush()
            Return stream.ToArray()
        End Using
    End Function

End Class
