''' <summary>Drives the served screen as a browser does without script: signs in, opens the page,
''' posts its form back with the changed fields and the event target, and reads what came back.</summary>
Public Class PageClient

    Public Const Root As String = "http://127.0.0.1:8080/"
    Public Const Screen As String = "LabResult/TestStatus.aspx"
    Public ReadOnly Http As New HttpClient(New HttpClientHandler With {.CookieContainer = New Net.CookieContainer})
    Public Html As String
    Public Url As String

    Public Shared Function SignedIn(Optional ByVal hoCode As String = "H1") As PageClient
        Dim client As New PageClient
        client.Send(New HttpRequestMessage(HttpMethod.Post, Root & "Login.aspx") With {.Content = New FormUrlEncodedContent(New Dictionary(Of String, String) From {
            {"UserCode", "U1"}, {"UserName", "Admin"}, {"HoCode", hoCode}, {"LbCode", "L1"}, {"CounterCode", "C1"}})})
        Return client
    End Function

    Public Function Open(Optional ByVal path As String = Screen) As PageClient
        Return Send(New HttpRequestMessage(HttpMethod.Get, Root & path))
    End Function

    Public Function Send(ByVal request As HttpRequestMessage) As PageClient
        Dim response As HttpResponseMessage = Http.SendAsync(request).Result
        Html = response.Content.ReadAsStringAsync().Result
        Url = response.RequestMessage.RequestUri.ToString
        Return Me
    End Function

    ''' <summary>The form's fields as the browser would post them: inputs, ticked boxes and the selected options.</summary>
    Public Function Fields() As Dictionary(Of String, String)
        Dim result As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(Html, "<input ([^>]*)>")
            Dim attrs As Dictionary(Of String, String) = Regex.Matches(input.Groups(1).Value, "(\w+)=""([^""]*)""").Cast(Of Match).ToDictionary(Function(m) m.Groups(1).Value, Function(m) Web.HttpUtility.HtmlDecode(m.Groups(2).Value))
            If Not attrs.ContainsKey("name") Then Continue For
            Select Case If(attrs.ContainsKey("type"), attrs("type"), "text")
                Case "checkbox", "radio"
                    If attrs.ContainsKey("checked") AndAlso Not attrs.ContainsKey("disabled") Then result(attrs("name")) = If(attrs.ContainsKey("value"), attrs("value"), "on")
                Case "submit", "button"
                Case Else
                    result(attrs("name")) = If(attrs.ContainsKey("value"), attrs("value"), "")
            End Select
        Next
        For Each sel As Match In Regex.Matches(Html, "<select name=""([^""]+)""[^>]*>(.*?)</select>", RegexOptions.Singleline)
            Dim selected As Match = Regex.Match(sel.Groups(2).Value, "<option selected=""selected"" value=""([^""]*)""")
            result(sel.Groups(1).Value) = If(selected.Success, selected.Groups(1).Value, Regex.Match(sel.Groups(2).Value, "value=""([^""]*)""").Groups(1).Value)
        Next
        Return result
    End Function

    ''' <summary>Posts the form back: pairs of field name and value (Nothing leaves the field out), then the event target.</summary>
    Public Function Post(ByVal target As String, ParamArray changes() As String) As PageClient
        Dim form As Dictionary(Of String, String) = Fields()
        form("__EVENTTARGET") = target
        For i As Integer = 0 To changes.Length - 1 Step 2
            If changes(i + 1) Is Nothing Then form.Remove(changes(i)) Else form(changes(i)) = changes(i + 1)
        Next
        Return Send(New HttpRequestMessage(HttpMethod.Post, Url) With {.Content = New FormUrlEncodedContent(form)})
    End Function

    ''' <summary>Searches with Include Date off and the given fields.</summary>
    Public Function Search(ParamArray changes() As String) As PageClient
        Return Post("btnSearch", {"chbIncludedate", Nothing}.Concat(changes).ToArray)
    End Function

    ''' <summary>Clicks the hidden FILL button of the bill row.</summary>
    Public Function SelectBill(ByVal billNo As String) As PageClient
        Dim row As Match = Regex.Match(Html, "data-bmno=""" & billNo & """.*?<input type=""submit"" name=""([^""]+)""", RegexOptions.Singleline)
        Return Post("", row.Groups(1).Value, "")
    End Function

    Public Function Bills() As String()
        Return Regex.Matches(Html, "data-bmno=""([^""]*)""").Cast(Of Match).Select(Function(m) m.Groups(1).Value).ToArray
    End Function

    ''' <summary>The listed tests as bill#/test code.</summary>
    Public Function Tests() As String()
        Return Regex.Matches(Html, "_hidBmno_\d+"" type=""hidden"" value=""(\w+)"" />\s*<input name=""rptDetails\$ctl\d+\$hidPdCode"" id=""[^""]+"" type=""hidden"" value=""(\w+)""").Cast(Of Match).Select(Function(m) m.Groups(1).Value & "/" & m.Groups(2).Value).ToArray
    End Function

    ''' <summary>The scripts the server asked the page to run on this load.</summary>
    Public Function Scripts() As String
        Return String.Join(vbLf, Regex.Matches(Html, "<script type=""text/javascript"">//<!\[CDATA\[(.*?)//\]\]>", RegexOptions.Singleline).Cast(Of Match).Select(Function(m) m.Groups(1).Value))
    End Function

    Public Function Value(ByVal id As String) As String
        Return Regex.Match(Html, "id=""" & id & """[^>]*value=""([^""]*)""").Groups(1).Value
    End Function

End Class
