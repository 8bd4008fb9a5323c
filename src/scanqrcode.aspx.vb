' Lets a user upload a picture of a QR code, decodes it and, if it holds a usable
' one-time-password URI, keeps that URI in session. The upload event stores the file name in
' session because the button click that uses it arrives in a later request. ReadQRCode then
' confines the path to the upload folder, loads a bitmap copy, decodes it with ZXing and checks
' the text with IsValidQRCode. On success the URI goes into Session("OTPUri") and the window is
' closed by client script; otherwise an alert is shown. The stored name is cleared on every
' outcome, and the file is deleted once decoding has been tried.
Imports Telerik.Web.UI
Imports System.Text.RegularExpressions
Imports System.Web.UI


Partial Class passwords_shared_scanqrcode
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        If Not Page.IsPostBack Then
            ' The session check and the styling are only needed on the first load, not on the
            ' postbacks from the upload or the button.
            Passwordstate.Common.QuerySessionStatus(Page.Request.Url.AbsolutePath)

            litHead.Text = System.Environment.NewLine & Passwordstate.Common.ReturnCSSStyling()
        End If
    End Sub

    Public Sub RadAsyncUpload1_FileUploaded(sender As Object, e As FileUploadedEventArgs) Handles RadAsyncUpload1.FileUploaded
        'Process e.file
        ' The button click arrives in a later request, so the name is kept in session until then.
        Session("MyFileName") = e.File.FileName
    End Sub

    Private Sub RadButton1_Click(sender As Object, e As EventArgs) Handles RadButton1.Click
        ReadQRCode(CStr(Session("MyFileName")))
    End Sub


    Public Sub ReadQRCode(FileName As String)
        ' Read file then to GetImageCopy
        Dim baseDirectory As String = System.Web.HttpContext.Current.Server.MapPath("~/") & "\"

        ' A name that climbs out of the folder is rejected; for example "..\web.config" resolves
        ' to the site root, which fails the prefix test and returns Nothing.
        Dim CompleteFileName As String = ResolveUploadPath(baseDirectory & "upload\", FileName)

        If CompleteFileName Is Nothing Then
            Session("MyFileName") = ""
            RadAjaxManager1.Alert("The uploaded image does not appear to be a valid QR Code. Please try again.")
            Exit Sub
        End If

        Dim myReader As ZXing.IBarcodeReader = New ZXing.BarcodeReader()
        Dim QRImage As System.Drawing.Bitmap = GetImageCopy(CompleteFileName)
        ' GetImageCopy returns Nothing for a missing or unreadable image, so Decode is skipped and
        ' the no-result branch shows the alert.
        Dim loBarCode As ZXing.Result = If(QRImage Is Nothing, Nothing, myReader.Decode(QRImage))

        Dim OTPUri As String
        Dim ValidQRCode As Boolean

        If IsNothing(loBarCode) = False Then
            OTPUri = loBarCode.Text
            ValidQRCode = IsValidQRCode(OTPUri)

            ' The file is deleted before validation, so it is removed whether or not the URI
            ' passes.
            If System.IO.File.Exists(CompleteFileName) Then
                System.IO.File.Delete(CompleteFileName)
            End If
            Session("MyFileName") = ""

            If ValidQRCode Then
                Session("OTPUri") = OTPUri

                ScriptManager.RegisterStartupScript(Page, [GetType](), "CloseMyWindow", "Close_Window();", True)
            Else
                RadAjaxManager1.Alert("The uploaded image does not appear to be a valid QR Code. Please try again.")
            End If
        Else
            ' delete the file in the temp upload directory
            If System.IO.File.Exists(CompleteFileName) Then
                System.IO.File.Delete(CompleteFileName)
            End If
            Session("MyFileName") = ""

            RadAjaxManager1.Alert("The uploaded image does not appear to be a valid QR Code. Please try again.")
        End If
    End Sub


    Private Function ResolveUploadPath(uploadDirectory As String, FileName As String) As String
        Try
            Dim root As String = System.IO.Path.GetFullPath(uploadDirectory)
            Dim full As String = System.IO.Path.GetFullPath(uploadDirectory & FileName)
            ' The root keeps its trailing backslash, so a sibling folder such as "upload2" fails
            ' the test; case is ignored, as Windows paths are.
            If full.StartsWith(root, StringComparison.OrdinalIgnoreCase) Then
                Return full
            End If
        Catch ex As Exception
        End Try
        ' Exceptions from GetFullPath, such as illegal characters, also end here and count as a
        ' rejected path.
        Return Nothing
    End Function

    Public Function GetImageCopy(FileName As String) As System.Drawing.Bitmap
        ' Load image from file into a copy in Bitmap var then close any open handles to the FileName
        Dim BitMapImage As System.Drawing.Bitmap = Nothing
        Try
            ' Copying into a new Bitmap and disposing the loaded image releases the file lock, so
            ' ReadQRCode can then delete the file.
            Using ImageFromFile As System.Drawing.Image = System.Drawing.Image.FromFile(FileName)
                BitMapImage = New System.Drawing.Bitmap(ImageFromFile)
            End Using
        Catch ex As Exception
        End Try

        Return BitMapImage

    End Function

    Public Function IsValidQRCode(QROutput As String) As Boolean
        Dim otpMatch As Match
        Dim ValidQRCode As Boolean = True
        Dim HasSecret As Boolean = False
        Dim HasIssuer As Boolean = False

        ' Do some validation to determine if it's a valid QR code
        otpMatch = Regex.Match(QROutput, "otpauth://([^/]+)/([^?]+)\?(.*)", RegexOptions.IgnoreCase)

        If otpMatch.Success Then
            Dim parameters As System.Collections.Specialized.NameValueCollection = System.Web.HttpUtility.ParseQueryString(otpMatch.Groups(3).Value)

            ' Use the request query string parser and its escaping handling.
            Dim secret As String = parameters.Item("secret")
            If Not String.IsNullOrEmpty(secret) Then
                HasSecret = True
            End If

            Dim issuer As String = parameters.Item("issuer")
            If Not String.IsNullOrEmpty(issuer) Then
                HasIssuer = True
            Else
                issuer = Passwordstate.Common.GetStringBetween(QROutput, "otpauth://totp/", "?")
                If issuer <> "" Then
                    HasIssuer = True
                End If
            End If

            ' Both a secret and an issuer are required; missing either one makes the code invalid.
            If Not HasSecret = True Or Not HasIssuer = True Then
                ValidQRCode = False
            Else
                ValidQRCode = True
            End If
        Else
            ValidQRCode = False
        End If

        Return ValidQRCode

    End Function

End Class
