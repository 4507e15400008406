' STAND-IN for the larger program's sign-in, which this project does not rebuild. At
' ~/SignIn.aspx (registered in web.config) it asks for a user code; a user that exists in the
' database is signed in with Session HoCode, UserCode, UserName and OutletCode, and sent back to
' the page in ReturnUrl. There is no password.
Imports System.Web
Imports System.Web.SessionState
Imports Cylaza.Sysatro.CAS.SqlDataLayer

Public Class SignInStandIn
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim returnUrl As String = If(context.Request("ReturnUrl"), "")
        Dim message As String = ""
        If context.Request.HttpMethod = "POST" Then
            Dim user As DataTable = Db.Query("SELECT US_CODE, US_NAME, MH_CODE, OU_CODE FROM USERS WHERE US_CODE = @p0", context.Request.Form("UserCode"))
            If user.Rows.Count > 0 Then
                context.Session("UserCode") = user.Rows(0)("US_CODE")
                context.Session("UserName") = user.Rows(0)("US_NAME")
                context.Session("HoCode") = user.Rows(0)("MH_CODE")
                context.Session("OutletCode") = user.Rows(0)("OU_CODE")
                context.Response.Redirect(If(returnUrl.StartsWith("/"), returnUrl, "~/NS/ServiceEntry.aspx"), False)
                Return
            End If
            message = "<p>No such user.</p>"
        End If
        context.Response.ContentType = "text/html"
        context.Response.Write("<!DOCTYPE html><html><head><title>Sign in</title></head><body>" & message &
            "<form method=""post""><label>User code <input name=""UserCode"" /></label>" &
            "<input type=""hidden"" name=""ReturnUrl"" value=""" & HttpUtility.HtmlAttributeEncode(returnUrl) & """ />" &
            "<input type=""submit"" value=""Sign in"" /></form></body></html>")
    End Sub

End Class
