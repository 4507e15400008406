Imports System.Globalization
Imports System.IO
Imports System.Web
Imports System.Web.UI

''' <summary>Helpers the page's code shares: client scripts, the log, the session check and dates.</summary>
Public Class GenFunction

    ''' <summary>Registers a script block on the page, run when the document is ready if asked.</summary>
    Public Sub RunScript(page As Page, script As String, Optional wrapInReady As Boolean = False)
        If wrapInReady Then script = "$(document).ready(function() {   " & script & "});"
        ScriptManager.RegisterClientScriptBlock(page, page.GetType(), Guid.NewGuid().ToString("N"), script, True)
    End Sub

    ''' <summary>Appends a message and its exception to App_Data/ServiceEntry.log.</summary>
    Public Sub AddToLogFile(message As String, ex As Exception, userCode As String, extra As String)
        Dim path As String = HttpRuntime.AppDomainAppPath & "App_Data/ServiceEntry.log"
        File.AppendAllText(path, Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & message & Environment.NewLine &
            If(ex Is Nothing, "", ex.ToString() & Environment.NewLine))
    End Sub

    ''' <summary>Sends a request without a signed-in user to the sign-in, to come back after it.</summary>
    Public Sub CheckSession()
        Dim context As HttpContext = HttpContext.Current
        If context.Session("UserCode") Is Nothing Then
            context.Response.Redirect("~/SignIn.aspx?ReturnUrl=" & HttpUtility.UrlEncode(context.Request.RawUrl), True)
        End If
    End Sub

    ''' <summary>Reads text in the given format into value; value stays as it was when the text does not fit.</summary>
    Public Function ConvertToDate(text As String, ByRef value As Date, format As String) As Boolean
        Return Date.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, value)
    End Function

    Public Function GetDateString(value As Object, format As String) As String
        If IsDBNull(value) OrElse value Is Nothing Then Return ""
        Return CDate(value).ToString(format, CultureInfo.InvariantCulture)
    End Function

End Class
