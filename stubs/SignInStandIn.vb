' Stand-in for the program's sign-in service, which is not part of this project: a plain page that asks
' for the user and where they work, keeps them in the session and returns to the page that sent the user.
Public Class SignInStandIn
    Implements IHttpHandler, System.Web.SessionState.IRequiresSessionState

    Private Shared ReadOnly Fields() As String = {"UserCode", "UserName", "HoCode", "LbCode", "CounterCode"}

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim returnUrl As String = If(context.Request("ReturnUrl"), "LabResult/TestStatus.aspx")
        If context.Request.HttpMethod = "POST" Then
            For Each name As String In Fields
                context.Session(name) = context.Request.Form(name)
            Next
            context.Response.Redirect(returnUrl, False)
            Return
        End If
        Dim sb As New StringBuilder("<!DOCTYPE html><html><head><title>Sign in (stand-in)</title></head><body><h3>Sign in (stand-in)</h3><form method=""post"">")
        For Each name As String In Fields
            sb.Append("<p><label>" & name & " <input name=""" & name & """ /></label></p>")
        Next
        sb.Append("<input type=""hidden"" name=""ReturnUrl"" value=""" & HttpUtility.HtmlAttributeEncode(returnUrl) & """ /><input type=""submit"" value=""Sign in"" /></form></body></html>")
        context.Response.Write(sb.ToString)
    End Sub

End Class
