' Stand-in for the Telerik.Web.UI upload control, which no registry serves: a file input with
' only the members that the page uses.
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

        Protected Overrides Sub Render(writer As HtmlTextWriter)
            writer.AddAttribute(HtmlTextWriterAttribute.Type, "file")
            writer.AddAttribute(HtmlTextWriterAttribute.Id, ClientID)
            writer.AddAttribute(HtmlTextWriterAttribute.Name, UniqueID)
            writer.RenderBeginTag(HtmlTextWriterTag.Input)
            writer.RenderEndTag()
        End Sub
    End Class

End Namespace
