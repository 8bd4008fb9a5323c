<%@ Page Language="VB" AutoEventWireup="false" CodeFile="scanqrcode.aspx.vb" Inherits="passwords_shared_scanqrcode" ViewStateEncryptionMode="Always" %>

<!DOCTYPE html>

<html xmlns="http://www.w3.org/1999/xhtml">
<head id="Head1" runat="server"><link href="~/App_Themes/stylesheet-8000.css" rel="stylesheet" type="text/css" />
<script type="text/javascript" src="/App_JScript/jquery-3.4.1.min.js"></script>
<script type="text/javascript" src="/App_JScript/cs_library-8806.min.js"></script>
    <title></title><asp:Literal ID="litHead" runat="server"></asp:Literal>
    <style type="text/css">
        html, body, form {
            /* We need to change the autoflow here compare to stylesheet-7000.css as we are using a table to wrap all content so the Password Strength image will scroll with the page. 
        To ensure the image scrolls we need 'position: absolute' on the wrapping table */
            overflow: auto;
            padding: 0;
            margin: 0;
            height: 100%;
        }


         .DropZone1 {
            width: 511px;
            height: 200px;
            background-color: #f9f9f9;
            border:1px solid #e0e0e0;
            text-align: center;
            font-size: 16px;
            color: black;
            margin-left: 82px !important;
        }


        .demo-container .RadAsyncUpload {
            text-align: center;
            margin-left: 0;
            margin-bottom: 28px;
        }

            .demo-container .RadAsyncUpload .ruFileWrap {
                text-align: left;
            }

        .demo-container .RadUpload .ruUploadProgress {
            width: 210px;
            display: inline-block;
            overflow: hidden;
            text-overflow: ellipsis;
            white-space: nowrap;
            vertical-align: top;
        }

        html .demo-container .ruFakeInput {
            width: 430px;
        }

        html .RadUpload .ruFileWrap {
            position: relative;
        }
    </style>
    <script type="text/javascript" src="/App_JScript/dragdrop.js"></script>

    <telerik:RadScriptBlock runat="server" ID="RadScriptBlock1">
        <script language="javascript" type="text/javascript">

            Telerik.Web.UI.RadAsyncUpload.prototype.toJson = function (obj) {
                var isArray = function(obj){ return Object.prototype.toString.call( obj ) === '[object Array]' ;};  
                    
                var json = [];

                for (p in obj) {
                    var prop = p;
                    var value = obj[p];
        
                    if (typeof (value) == "object") {
                        json.push("\"" + prop + "\":" + this.toJson(value));
                    }
                    else if (typeof (value) == "function") {
                        json.push("\"" + prop + "\":\"" + "\"");
                    }
                    else if(isArray(value)){
                        json.push("\"" + prop + "\":\"" + Sys.Serialization.JavaScriptSerializer.serialize(value) + "\"");
                    }
                    else if(value == "False" || value == "True"){
                        json.push("\"" + prop + "\":" + value);
                    }
                    else {
                        json.push("\"" + prop + "\":\"" + value + "\"");
                    }
                }

                return "{ " + json.join() + " }";
            }


            function fileUploaded(sender, args) {
                document.getElementById("<%= RadButton1.ClientID %>").click();
            }


            function SetWindowSize() {
                var width = parseInt($("#MainPanel").css('min-width')) + 60;

                var height = $("#form1")[0].scrollHeight;
                parent.SetWindowSize(width + "px", height + "px");
            }

    
            function Cancel_Window() {
                var window = parent.GetRadWindow();
                window.close();
            }


            function Close_Window() {
                var window = parent.GetRadWindow();
                window.close();
            }

        </script>
    </telerik:RadScriptBlock></head>
<body>
    <form id="form1" runat="server">
    <telerik:RadScriptManager ID="RadScriptManager1" runat="server" AsyncPostBackTimeout="3600">
    </telerik:RadScriptManager>
    <telerik:RadAjaxManager ID="RadAjaxManager1" runat="server" AsyncPostBackTimeout="3600">
        <ClientEvents />
    </telerik:RadAjaxManager>
        <div id="outerPageContainer" class="outerPageContainer">
            <telerik:RadAjaxPanel runat="server" Width="100%" CssClass="mainPanel" ID="MainPanel" Style="overflow: auto;">
                <div id="innerPageContainer" class="innerPageContainer" style="overflow: visible;">
                    <div id="paddingContainer" class="paddingContainer">
                        <!-- Beginning of Content Area -->
                        <div class="title">
                            <asp:Image runat="server" ID="Image2" ImageUrl="~/images/black-qrcode-16.png" ImageAlign="Baseline" />&nbsp;Scan QR Code</div>
                        <div class="line" style="width: 200px;"></div>

                        To scan a QR Code and read the OTP settings, please drag and drop the QR Code below, or browse to your file system where you have saved the image.
                        <br />
                        <br />
                        <br />
                        <div class="demo-container size-wide">
                            <telerik:RadAsyncUpload runat="server" ID="RadAsyncUpload1" Skin="Metro" RenderMode="Lightweight" InputSize="800" 
                                DropZones=".DropZone1" MultipleFileSelection="Disabled" EnableHandlerDetection="true" EnableInlineProgress="true" OnClientFileUploaded="fileUploaded" TargetFolder="~/upload" />

                            <div class="DropZone1">
                                <div style="padding-top: 65px !important;">
                                    <p>Drop Image Here</p>
                                </div>
                            </div>

                        </div>

                        <asp:Button runat="server" ID="RadButton1" Text="" CausesValidation="false" Style="display: none;" />

                        <!-- End of Content Area -->
                    </div>
                </div>
            </telerik:RadAjaxPanel>
        </div>

        <div class="popupFooter">
            <div style="float: left; padding-left: 10px;"><img src="/images/red-info-16.png" /> Please delete the image off of your file system once the scan is complete.</div>            
            <asp:LinkButton ID="CloseButton" runat="server" CssClass="stLink2" Text="Cancel" OnClientClick="Cancel_Window()" style="margin-right: 25px;"></asp:LinkButton>
        </div>
    </form>
</body>
</html>
