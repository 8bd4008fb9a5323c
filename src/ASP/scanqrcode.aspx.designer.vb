Namespace ASP

    <Global.System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class passwords_shared_scanqrcode_aspx
        Inherits Global.passwords_shared_scanqrcode
        Implements Global.System.Web.SessionState.IRequiresSessionState

        Private Shared __initialized As Boolean

        Private Shared __stringResource As Object

        Private Shared __fileDependencies As Object

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/passwords/shared/scanqrcode.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(1) As String
                dependencies(0) = "~/passwords/shared/scanqrcode.aspx"
                dependencies(1) = "~/passwords/shared/scanqrcode.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As Global.System.Web.UI.LiteralControl
            Dim literal As New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf)
            Return literal
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As Global.System.Web.UI.HtmlControls.HtmlLink
            Dim link As New Global.System.Web.UI.HtmlControls.HtmlLink()
            link.Href = "~/App_Themes/stylesheet-8000.css"
            CType(link, Global.System.Web.UI.IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As Global.System.Web.UI.LiteralControl
            Dim literal As New Global.System.Web.UI.LiteralControl(vbCrLf &
                "<script type=""text/javascript"" src=""/App_JScript/jquery-3.4.1.min.js""></script>" & vbCrLf &
                "<script type=""text/javascript"" src=""/App_JScript/cs_library-8806.min.js""></script>" & vbCrLf &
                "    ")
            Return literal
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As Global.System.Web.UI.HtmlControls.HtmlTitle
            Dim title As New Global.System.Web.UI.HtmlControls.HtmlTitle()
            Return title
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllitHead() As Global.System.Web.UI.WebControls.Literal
            Dim literal As New Global.System.Web.UI.WebControls.Literal()
            litHead = literal
            literal.ID = "litHead"
            Return literal
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As Global.System.Web.UI.LiteralControl
            Dim literal As New Global.System.Web.UI.LiteralControl(vbCrLf &
                "    <style type=""text/css"">" & vbCrLf &
                "        html, body, form {" & vbCrLf &
                "            /* We need to change the autoflow here compare to stylesheet-7000.css as we are using a table to wrap all content so the Password Strength image will scroll with the page. " & vbCrLf &
                "        To ensure the image scrolls we need 'position: absolute' on the wrapping table */" & vbCrLf &
                "            overflow: auto;" & vbCrLf &
                "            padding: 0;" & vbCrLf &
                "            margin: 0;" & vbCrLf &
                "            height: 100%;" & vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                vbCrLf &
                "         .DropZone1 {" & vbCrLf &
                "            width: 511px;" & vbCrLf &
                "            height: 200px;" & vbCrLf &
                "            background-color: #f9f9f9;" & vbCrLf &
                "            border:1px solid #e0e0e0;" & vbCrLf &
                "            text-align: center;" & vbCrLf &
                "            font-size: 16px;" & vbCrLf &
                "            color: black;" & vbCrLf &
                "            margin-left: 82px !important;" & vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                vbCrLf &
                "        .demo-container .RadAsyncUpload {" & vbCrLf &
                "            text-align: center;" & vbCrLf &
                "            margin-left: 0;" & vbCrLf &
                "            margin-bottom: 28px;" & vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "            .demo-container .RadAsyncUpload .ruFileWrap {" & vbCrLf &
                "                text-align: left;" & vbCrLf &
                "            }" & vbCrLf &
                vbCrLf &
                "        .demo-container .RadUpload .ruUploadProgress {" & vbCrLf &
                "            width: 210px;" & vbCrLf &
                "            display: inline-block;" & vbCrLf &
                "            overflow: hidden;" & vbCrLf &
                "            text-overflow: ellipsis;" & vbCrLf &
                "            white-space: nowrap;" & vbCrLf &
                "            vertical-align: top;" & vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "        html .demo-container .ruFakeInput {" & vbCrLf &
                "            width: 430px;" & vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "        html .RadUpload .ruFileWrap {" & vbCrLf &
                "            position: relative;" & vbCrLf &
                "        }" & vbCrLf &
                "    </style>" & vbCrLf &
                "    <script type=""text/javascript"" src=""/App_JScript/dragdrop.js""></script>" & vbCrLf &
                vbCrLf &
                "    ")
            Return literal
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRadScriptBlock1() As Global.Telerik.Web.UI.RadScriptBlock
            Dim block As New Global.Telerik.Web.UI.RadScriptBlock()
            RadScriptBlock1 = block
            block.ID = "RadScriptBlock1"
            block.SetRenderMethodDelegate(New Global.System.Web.UI.RenderMethod(AddressOf Me.__RenderRadScriptBlock1))
            Return block
        End Function

        Private Sub __RenderRadScriptBlock1(ByVal __w As Global.System.Web.UI.HtmlTextWriter, ByVal parameterContainer As Global.System.Web.UI.Control)
            Me.WriteUTF8ResourceString(__w, 0, 1369, True)
            __w.Write(RadButton1.ClientID)
            Me.WriteUTF8ResourceString(__w, 1369, 588, True)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlHead1() As Global.System.Web.UI.HtmlControls.HtmlHead
            Dim head As New Global.System.Web.UI.HtmlControls.HtmlHead("head")
            Head1 = head
            head.ID = "Head1"
            Dim link As Global.System.Web.UI.HtmlControls.HtmlLink = Me.__BuildControl__control3()
            Dim scripts As Global.System.Web.UI.LiteralControl
            Dim title As Global.System.Web.UI.HtmlControls.HtmlTitle
            Dim headLiteral As Global.System.Web.UI.WebControls.Literal
            Dim style As Global.System.Web.UI.LiteralControl
            Dim scriptBlock As Global.Telerik.Web.UI.RadScriptBlock
            Dim parser As Global.System.Web.UI.IParserAccessor = head
            parser.AddParsedSubObject(link)
            scripts = Me.__BuildControl__control4()
            parser.AddParsedSubObject(scripts)
            title = Me.__BuildControl__control5()
            parser.AddParsedSubObject(title)
            headLiteral = Me.__BuildControllitHead()
            parser.AddParsedSubObject(headLiteral)
            style = Me.__BuildControl__control6()
            parser.AddParsedSubObject(style)
            scriptBlock = Me.__BuildControlRadScriptBlock1()
            parser.AddParsedSubObject(scriptBlock)
            Return head
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As Global.System.Web.UI.LiteralControl
            Dim literal As New Global.System.Web.UI.LiteralControl(vbCrLf & "<body>" & vbCrLf & "    ")
            Return literal
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As Global.System.Web.UI.LiteralControl
            Dim literal As New Global.System.Web.UI.LiteralControl(vbCrLf & "    ")
            Return literal
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRadScriptManager1() As Global.Telerik.Web.UI.RadScriptManager
            Dim manager As New Global.Telerik.Web.UI.RadScriptManager()
            RadScriptManager1 = manager
            manager.ID = "RadScriptManager1"
            manager.AsyncPostBackTimeout = 3600
            Return manager
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As Global.System.Web.UI.LiteralControl
            Dim literal As New Global.System.Web.UI.LiteralControl(vbCrLf & "    ")
            Return literal
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(ByVal __ctrl As Global.Telerik.Web.UI.AjaxClientEvents)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRadAjaxManager1() As Global.Telerik.Web.UI.RadAjaxManager
            Dim manager As New Global.Telerik.Web.UI.RadAjaxManager()
            RadAjaxManager1 = manager
            manager.ApplyStyleSheetSkin(Me)
            manager.ID = "RadAjaxManager1"
            CType(manager, Global.System.Web.UI.IAttributeAccessor).SetAttribute("AsyncPostBackTimeout", "3600")
            Me.__BuildControl__control10(manager.ClientEvents)
            Return manager
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As Global.System.Web.UI.LiteralControl
            Dim literal As New Global.System.Web.UI.LiteralControl(vbCrLf &
                "        <div id=""outerPageContainer"" class=""outerPageContainer"">" & vbCrLf &
                "            ")
            Return literal
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As Global.System.Web.UI.LiteralControl
            Dim literal As New Global.System.Web.UI.LiteralControl(vbCrLf &
                "                <div id=""innerPageContainer"" class=""innerPageContainer"" style=""overflow: visible;"">" & vbCrLf &
                "                    <div id=""paddingContainer"" class=""paddingContainer"">" & vbCrLf &
                "                        <!-- Beginning of Content Area -->" & vbCrLf &
                "                        <div class=""title"">" & vbCrLf &
                "                            ")
            Return literal
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlImage2() As Global.System.Web.UI.WebControls.Image
            Dim image As New Global.System.Web.UI.WebControls.Image()
            Image2 = image
            image.ApplyStyleSheetSkin(Me)
            image.ID = "Image2"
            image.ImageUrl = "~/images/black-qrcode-16.png"
            image.ImageAlign = Global.System.Web.UI.WebControls.ImageAlign.Baseline
            Return image
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As Global.System.Web.UI.LiteralControl
            Dim literal As New Global.System.Web.UI.LiteralControl("&nbsp;Scan QR Code</div>" & vbCrLf &
                "                        <div class=""line"" style=""width: 200px;""></div>" & vbCrLf &
                vbCrLf &
                "                        To scan a QR Code and read the OTP settings, please drag and drop the QR Code below, or browse to your file system where you have saved the image." & vbCrLf &
                "                        <br />" & vbCrLf &
                "                        <br />" & vbCrLf &
                "                        <br />" & vbCrLf &
                "                        <div class=""demo-container size-wide"">" & vbCrLf &
                "                            ")
            Return literal
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRadAsyncUpload1() As Global.Telerik.Web.UI.RadAsyncUpload
            Dim upload As New Global.Telerik.Web.UI.RadAsyncUpload()
            RadAsyncUpload1 = upload
            upload.ApplyStyleSheetSkin(Me)
            upload.RenderMode = Global.Telerik.Web.UI.RenderMode.Lightweight
            upload.Skin = "Metro"
            upload.InputSize = 800
            upload.ID = "RadAsyncUpload1"
            Dim dropZones(0) As String
            dropZones(0) = ".DropZone1"
            upload.DropZones = dropZones
            upload.MultipleFileSelection = Global.Telerik.Web.UI.AsyncUpload.MultipleFileSelection.Disabled
            upload.EnableHandlerDetection = True
            upload.EnableInlineProgress = True
            upload.OnClientFileUploaded = "fileUploaded"
            upload.TargetFolder = "~/upload"
            Return upload
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As Global.System.Web.UI.LiteralControl
            Dim literal As New Global.System.Web.UI.LiteralControl(vbCrLf &
                vbCrLf &
                "                            <div class=""DropZone1"">" & vbCrLf &
                "                                <div style=""padding-top: 65px !important;"">" & vbCrLf &
                "                                    <p>Drop Image Here</p>" & vbCrLf &
                "                                </div>" & vbCrLf &
                "                            </div>" & vbCrLf &
                vbCrLf &
                "                        </div>" & vbCrLf &
                vbCrLf &
                "                        ")
            Return literal
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRadButton1() As Global.System.Web.UI.WebControls.Button
            Dim button As New Global.System.Web.UI.WebControls.Button()
            RadButton1 = button
            button.ApplyStyleSheetSkin(Me)
            button.ID = "RadButton1"
            button.Text = ""
            button.CausesValidation = False
            CType(button, Global.System.Web.UI.IAttributeAccessor).SetAttribute("Style", "display: none;")
            Return button
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As Global.System.Web.UI.LiteralControl
            Dim literal As New Global.System.Web.UI.LiteralControl(vbCrLf &
                vbCrLf &
                "                        <!-- End of Content Area -->" & vbCrLf &
                "                    </div>" & vbCrLf &
                "                </div>" & vbCrLf &
                "            ")
            Return literal
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlMainPanel() As Global.Telerik.Web.UI.RadAjaxPanel
            Dim panel As New Global.Telerik.Web.UI.RadAjaxPanel()
            MainPanel = panel
            panel.ApplyStyleSheetSkin(Me)
            panel.ID = "MainPanel"
            Dim openingLiteral As Global.System.Web.UI.LiteralControl
            Dim image As Global.System.Web.UI.WebControls.Image
            Dim textLiteral As Global.System.Web.UI.LiteralControl
            Dim upload As Global.Telerik.Web.UI.RadAsyncUpload
            Dim dropZoneLiteral As Global.System.Web.UI.LiteralControl
            Dim button As Global.System.Web.UI.WebControls.Button
            Dim closingLiteral As Global.System.Web.UI.LiteralControl
            Dim parser As Global.System.Web.UI.IParserAccessor
            panel.Width = New Global.System.Web.UI.WebControls.Unit(100.0R, Global.System.Web.UI.WebControls.UnitType.Percentage)
            panel.CssClass = "mainPanel"
            CType(panel, Global.System.Web.UI.IAttributeAccessor).SetAttribute("Style", "overflow: auto;")
            openingLiteral = Me.__BuildControl__control12()
            parser = panel
            parser.AddParsedSubObject(openingLiteral)
            image = Me.__BuildControlImage2()
            parser.AddParsedSubObject(image)
            textLiteral = Me.__BuildControl__control13()
            parser.AddParsedSubObject(textLiteral)
            upload = Me.__BuildControlRadAsyncUpload1()
            parser.AddParsedSubObject(upload)
            dropZoneLiteral = Me.__BuildControl__control14()
            parser.AddParsedSubObject(dropZoneLiteral)
            button = Me.__BuildControlRadButton1()
            parser.AddParsedSubObject(button)
            closingLiteral = Me.__BuildControl__control15()
            parser.AddParsedSubObject(closingLiteral)
            Return panel
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As Global.System.Web.UI.LiteralControl
            Dim literal As New Global.System.Web.UI.LiteralControl(vbCrLf &
                "        </div>" & vbCrLf &
                vbCrLf &
                "        <div class=""popupFooter"">" & vbCrLf &
                "            <div style=""float: left; padding-left: 10px;""><img src=""/images/red-info-16.png"" /> Please delete the image off of your file system once the scan is complete.</div>            " & vbCrLf &
                "            ")
            Return literal
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlCloseButton() As Global.System.Web.UI.WebControls.LinkButton
            Dim button As New Global.System.Web.UI.WebControls.LinkButton()
            CloseButton = button
            button.ApplyStyleSheetSkin(Me)
            button.ID = "CloseButton"
            button.CssClass = "stLink2"
            button.Text = "Cancel"
            button.OnClientClick = "Cancel_Window()"
            CType(button, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "margin-right: 25px;")
            Return button
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As Global.System.Web.UI.LiteralControl
            Dim literal As New Global.System.Web.UI.LiteralControl(vbCrLf & "        </div>" & vbCrLf & "    ")
            Return literal
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlform1() As Global.System.Web.UI.HtmlControls.HtmlForm
            Dim form As New Global.System.Web.UI.HtmlControls.HtmlForm()
            form1 = form
            form.ID = "form1"
            Dim firstLiteral As Global.System.Web.UI.LiteralControl = Me.__BuildControl__control8()
            Dim scriptManager As Global.Telerik.Web.UI.RadScriptManager
            Dim secondLiteral As Global.System.Web.UI.LiteralControl
            Dim ajaxManager As Global.Telerik.Web.UI.RadAjaxManager
            Dim containerLiteral As Global.System.Web.UI.LiteralControl
            Dim panel As Global.Telerik.Web.UI.RadAjaxPanel
            Dim footerLiteral As Global.System.Web.UI.LiteralControl
            Dim closeLink As Global.System.Web.UI.WebControls.LinkButton
            Dim closingLiteral As Global.System.Web.UI.LiteralControl
            Dim parser As Global.System.Web.UI.IParserAccessor = form
            parser.AddParsedSubObject(firstLiteral)
            scriptManager = Me.__BuildControlRadScriptManager1()
            parser.AddParsedSubObject(scriptManager)
            secondLiteral = Me.__BuildControl__control9()
            parser.AddParsedSubObject(secondLiteral)
            ajaxManager = Me.__BuildControlRadAjaxManager1()
            parser.AddParsedSubObject(ajaxManager)
            containerLiteral = Me.__BuildControl__control11()
            parser.AddParsedSubObject(containerLiteral)
            panel = Me.__BuildControlMainPanel()
            parser.AddParsedSubObject(panel)
            footerLiteral = Me.__BuildControl__control16()
            parser.AddParsedSubObject(footerLiteral)
            closeLink = Me.__BuildControlCloseButton()
            parser.AddParsedSubObject(closeLink)
            closingLiteral = Me.__BuildControl__control17()
            parser.AddParsedSubObject(closingLiteral)
            Return form
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As Global.System.Web.UI.LiteralControl
            Dim literal As New Global.System.Web.UI.LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf)
            Return literal
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As passwords_shared_scanqrcode_aspx)
            __ctrl.ViewStateEncryptionMode = Global.System.Web.UI.ViewStateEncryptionMode.Always
            Me.InitializeCulture()
            Dim openingLiteral As Global.System.Web.UI.LiteralControl = Me.__BuildControl__control2()
            Dim head As Global.System.Web.UI.HtmlControls.HtmlHead
            Dim bodyLiteral As Global.System.Web.UI.LiteralControl
            Dim form As Global.System.Web.UI.HtmlControls.HtmlForm
            Dim closingLiteral As Global.System.Web.UI.LiteralControl
            Dim parser As Global.System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(openingLiteral)
            head = Me.__BuildControlHead1()
            parser.AddParsedSubObject(head)
            bodyLiteral = Me.__BuildControl__control7()
            parser.AddParsedSubObject(bodyLiteral)
            form = Me.__BuildControlform1()
            parser.AddParsedSubObject(form)
            closingLiteral = Me.__BuildControl__control18()
            parser.AddParsedSubObject(closingLiteral)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -19184986
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As Global.System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
