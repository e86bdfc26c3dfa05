' Stand-in for the program's result print, preview and mail screen (a report renderer that is not part of
' this project): a plain page that shows what it was handed, its query and the rows of Session("PrintData"),
' and for the mail hand-off to whom and which bills it would mail.
Public Class ResultPrintStandIn
    Implements IHttpHandler, System.Web.SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim req As HttpRequest = context.Request
        Dim sb As New StringBuilder("<!DOCTYPE html><html><head><title>Result print (stand-in)</title></head><body><h3>Result print (stand-in)</h3>")
        sb.Append("<p id=""query"">Page=" & HttpUtility.HtmlEncode(req("Page")) & " PrintStat=" & HttpUtility.HtmlEncode(req("PrintStat")) & " Mode=" & HttpUtility.HtmlEncode(req("Mode")) & "</p>")
        Dim dt As DataTable = TryCast(context.Session("PrintData"), DataTable)
        If dt IsNot Nothing Then
            sb.Append("<table border=""1"" id=""PrintData""><tr>")
            For Each col As DataColumn In dt.Columns
                sb.Append("<th>" & col.ColumnName & "</th>")
            Next
            sb.Append("</tr>")
            For Each row As DataRow In dt.Rows
                sb.Append("<tr>")
                For Each col As DataColumn In dt.Columns
                    sb.Append("<td>" & HttpUtility.HtmlEncode(row(col).ToString) & "</td>")
                Next
                sb.Append("</tr>")
            Next
            sb.Append("</table>")
            If req("Page") = "ResultMail" Then
                Dim bills As String = String.Join(",", dt.AsEnumerable().Select(Function(r) r("BmNo").ToString).Distinct())
                sb.Append("<p id=""mail"">Would mail the results of bills " & HttpUtility.HtmlEncode(bills) & " to " & HttpUtility.HtmlEncode(req("MailTo")) & "</p>")
            End If
        End If
        context.Response.Write(sb.Append("</body></html>").ToString)
    End Sub

End Class
