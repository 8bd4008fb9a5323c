' Stand-in for the Telerik.Web.UI upload control, which no registry serves: a file input with
' only the members that the page uses. Choosing a file, or dropping one on a drop zone, calls the
' client function OnClientFileUploaded with the control; on the postback that it makes, the file is
' saved under TargetFolder with its own name and FileUploaded is raised.
Imports System.Web
Imports System.Web.UI

Namespace Telerik.Web.UI

    Public Enum RenderMode
        Lightweight
    End Enum

    Namespace AsyncUpload
        Public Enum MultipleFileSelection
            Disabled
        End Enum
    End Namespace

    Public Class UploadedFile
        Public Property FileName As String
    End Class

    Public Class FileUploadedEventArgs
        Inherits EventArgs

        Public Property File As UploadedFile
    End Class

    Public Class RadAsyncUpload
        Inherits Control

        Public Property RenderMode As RenderMode
        Public Property Skin As String
        Public Property InputSize As Integer
        Public Property DropZones As String()
        Public Property MultipleFileSelection As AsyncUpload.MultipleFileSelection
        Public Property EnableHandlerDetection As Boolean
        Public Property EnableInlineProgress As Boolean
        Public Property OnClientFileUploaded As String
        Public Property TargetFolder As String

        Public Event FileUploaded(sender As Object, e As FileUploadedEventArgs)

        Protected Overrides Sub OnLoad(e As EventArgs)
            MyBase.OnLoad(e)
            Dim posted As HttpPostedFile = Page.Request.Files(UniqueID)
            If Page.IsPostBack AndAlso posted IsNot Nothing AndAlso posted.FileName <> "" Then
                Dim name As String = IO.Path.GetFileName(posted.FileName)
                posted.SaveAs(IO.Path.Combine(Page.MapPath(TargetFolder), name))
                RaiseEvent FileUploaded(Me, New FileUploadedEventArgs With {.File = New UploadedFile With {.FileName = name}})
            End If
        End Sub

        ' The form carries the file, and the client class is there before the page's own scripts use it.
        Protected Overrides Sub OnPreRender(e As EventArgs)
            MyBase.OnPreRender(e)
            Page.Form.Enctype = "multipart/form-data"
            Page.Header.Controls.AddAt(0, New LiteralControl(
                "<script type=""text/javascript"">var Telerik = { Web: { UI: { RadAsyncUpload: function (element) { this.element = element; } } } };</script>"))
        End Sub

        Protected Overrides Sub Render(writer As HtmlTextWriter)
            writer.AddAttribute(HtmlTextWriterAttribute.Type, "file")
            writer.AddAttribute(HtmlTextWriterAttribute.Id, ClientID)
            writer.AddAttribute(HtmlTextWriterAttribute.Name, UniqueID)
            writer.RenderBeginTag(HtmlTextWriterTag.Input)
            writer.RenderEndTag()
            writer.Write("<script type=""text/javascript"">
(function () {
    var input = document.getElementById(" & HttpUtility.JavaScriptStringEncode(ClientID, True) & ");
    var upload = new Telerik.Web.UI.RadAsyncUpload(input);
    input.onchange = function () {
        if (input.files.length) window[" & HttpUtility.JavaScriptStringEncode(OnClientFileUploaded, True) & "](upload);
    };
    var zones = " & HttpUtility.JavaScriptStringEncode(String.Join(",", DropZones), True) & ";
    document.addEventListener('dragover', function (e) {
        if (e.target.closest(zones)) e.preventDefault();
    });
    document.addEventListener('drop', function (e) {
        if (!e.target.closest(zones)) return;
        e.preventDefault();
        input.files = e.dataTransfer.files;
        input.onchange();
    });
})();
</script>")
        End Sub
    End Class

End Namespace
