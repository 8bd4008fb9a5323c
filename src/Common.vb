Imports System.Web

Namespace Passwordstate

    Public Class Common

        ''' <summary>
        ''' The text between the first startText and the next endText after it; "" when either is missing.
        ''' </summary>
        Public Shared Function GetStringBetween(text As String, startText As String, endText As String) As String
            Dim start As Integer = text.IndexOf(startText)
            If start < 0 Then Return ""
            start += startText.Length
            Dim finish As Integer = text.IndexOf(endText, start)
            If finish < 0 Then Return ""
            Return text.Substring(start, finish - start)
        End Function

        ''' <summary>
        ''' Ends the response with 401 when the request carries a session cookie but the server had to
        ''' start a new session, that is the session has expired.
        ''' </summary>
        Public Shared Sub QuerySessionStatus(path As String)
            Dim context As HttpContext = HttpContext.Current
            Dim cookie As String = context.Request.Headers("Cookie")
            If context.Session.IsNewSession AndAlso cookie IsNot Nothing AndAlso cookie.Contains("ASP.NET_SessionId=") Then
                context.Response.StatusCode = 401
                context.Response.Write("The session for " & HttpUtility.HtmlEncode(path) & " has expired.")
                context.Response.End()
            End If
        End Sub

        ''' <summary>
        ''' The site's own styling for a page head: appSettings' CSSStyling in a style element, "" when it is absent.
        ''' </summary>
        Public Shared Function ReturnCSSStyling() As String
            Dim css As String = Configuration.WebConfigurationManager.AppSettings("CSSStyling")
            If css Is Nothing Then Return ""
            Return "<style type=""text/css"">" & css & "</style>"
        End Function

    End Class

End Namespace
