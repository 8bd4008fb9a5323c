' Stand-in for the Telerik.Web.UI script and ajax controls, which no registry serves: each is the
' Web Forms class it stands in for, with only the members that the page uses. No partial updates:
' the panel posts back as a plain Panel does.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace Telerik.Web.UI

    ' A block of script in the page that is rendered as it stands.
    Public Class RadScriptBlock
        Inherits Control
    End Class

    Public Class RadScriptManager
        Inherits ScriptManager
    End Class

    Public Class RadAjaxPanel
        Inherits Panel
    End Class

    Public Class AjaxClientEvents
    End Class

    Public Class RadAjaxManager
        Inherits Control
        Implements IAttributeAccessor

        Public ReadOnly Property ClientEvents As New AjaxClientEvents

        ' Shows the message in the browser once the page has loaded.
        Public Sub Alert(message As String)
            ScriptManager.RegisterStartupScript(Me, GetType(RadAjaxManager), "Alert", "alert(" & HttpUtility.JavaScriptStringEncode(message, True) & ");", True)
        End Sub

        Public Function GetAttribute(key As String) As String Implements IAttributeAccessor.GetAttribute
            Return CStr(ViewState(key))
        End Function

        Public Sub SetAttribute(key As String, value As String) Implements IAttributeAccessor.SetAttribute
            ViewState(key) = value
        End Sub
    End Class

End Namespace
