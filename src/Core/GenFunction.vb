Namespace Cylaza.Sysatro.CAS.Core

    Public Class GenFunction

        ''' <summary>Runs the script in the browser once the page has loaded, after a full or a partial (UpdatePanel) postback.</summary>
        Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal blnAsync As Boolean)
            ScriptManager.RegisterStartupScript(page, page.GetType(), Guid.NewGuid().ToString(), script, True)
        End Sub

        ''' <summary>Appends the message and the exception to App_Data/Error.log.</summary>
        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal strModule As String, ByVal strUser As String)
            File.AppendAllText(HttpContext.Current.Server.MapPath("~/App_Data/Error.log"), DateTime.Now.ToString("dd/MM/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & " " & message & vbCrLf & Convert.ToString(ex) & vbCrLf)
        End Sub

        Public Function ConvertToDate(ByVal value As String, ByRef result As DateTime, ByVal format As String) As Boolean
            Return DateTime.TryParseExact(value, format, CultureInfo.InvariantCulture, DateTimeStyles.None, result)
        End Function

        ''' <summary>Sends a request without a signed-in user to the sign-in page that web.config names.</summary>
        Public Sub CheckSession()
            Dim context As HttpContext = HttpContext.Current
            If context.Session("UserCode") Is Nothing Then
                context.Response.Redirect(FormsAuthentication.LoginUrl & "?ReturnUrl=" & HttpUtility.UrlEncode(context.Request.RawUrl), True)
            End If
        End Sub

    End Class

End Namespace
