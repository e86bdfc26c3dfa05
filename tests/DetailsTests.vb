' A bill's tests: selecting one or several bills, the stage filters, and the View, Print and Mail hand-offs.
Public Class DetailsTests

    ''' <summary>
    ''' Searches for patient P0001, then posts btnclicktbl with both bill serials and both bill
    ''' numbers in the hidden fields, as ticking both bills does.
    ''' </summary>
    Private Shared Function JohnsBills() As PageClient
        Return PageClient.SignedIn().Open().Search("txtPtNo", "P0001").Post("btnclicktbl", "hdnbmcslno", "1,2", "hdnbmnumber", "B0001,B0002")
    End Function

    <Fact>
    Public Sub SelectingABillListsItsTestsWithTheirStatuses()
        Dim page As PageClient = PageClient.SignedIn().Open().Search("txtPtNo", "P0001").SelectBill("B0001")

        Assert.Equal({"B0001/T01", "B0001/T02", "B0001/T03"}, page.Tests)
        ' Each test row starts with "<tr data-remark=". Collapsing runs of whitespace to one space
        ' lets the texts below match whatever the markup's layout.
        Dim rows() As String = Regex.Matches(page.Html, "<tr data-remark=.*?</tr>", RegexOptions.Singleline).Cast(Of Match).Select(Function(m) Regex.Replace(m.Value, "\s+", " ")).ToArray
        ' The first row shows the lab outlet, the full test name as a title with the name cut to
        ' ten characters plus "...", the sample number, 12-hour times, the accepting user and a
        ' View button.
        For Each text As String In {"> Main Lab</span>", "title='GLUCOSE FASTING'", "GLUCOSE FA...", "> S0001 <", "> 05/12/2026 10:30:00 AM <", "> Tech Tom</>", "> 05/12/2026 01:00:00 PM <", "value=""View"""}
            Assert.Contains(text, rows(0))
        Next
        ' The second row has a partial refund and an outside-test remark. The third row shows its
        ' cancel reason in red and has no View button.
        Assert.Contains("PartialRefund.png", rows(1))
        Assert.Contains("<tr data-remark='Sent to the reference lab'>", rows(1))
        Assert.Contains("id=""outSideTest"" style='float: right;'", rows(1))
        Assert.Contains(">P</b>", rows(1))
        Assert.Contains("<span style=' color: #cc0505;'><br/>Patient left</span>", rows(2))
        Assert.DoesNotContain("value=""View""", rows(2))
        Assert.Contains("$('#DivMailBtn').show();", page.Scripts)
        Assert.Contains("$('#DivNoDetailData').hide();", page.Scripts)
    End Sub

    <Fact>
    Public Sub FullRefundAndAPatientWithoutMailAreMarked()
        ' "P000" lists bills of both P0001 and P0002, so B0002 and B0003 can be selected from the
        ' same results.
        Dim page As PageClient = PageClient.SignedIn().Open().Search("txtPtNo", "P000").SelectBill("B0002")
        Assert.Contains("FullRefund.png", page.Html)
        Assert.Contains("$('#DivMailBtn').show();", page.Scripts)
        ' B0003's patient has no email, so selecting that bill hides the mail button.
        Assert.Contains("$('#DivMailBtn').hide();", page.SelectBill("B0003").Scripts)
    End Sub

    <Fact>
    Public Sub TickingTwoBillsListsTheTestsOfBoth()
        Assert.Equal({"B0001/T01", "B0001/T02", "B0001/T03", "B0002/T01", "B0002/T02"}, JohnsBills().Tests)
    End Sub

    <Fact>
    Public Sub ABillWithoutTestsShowsNoDetails()
        ' Bill 5 has no test rows, so the no-data panel is shown.
        Dim page As PageClient = PageClient.SignedIn().Open().Search("txtPtNo", "P0004").Post("btnclicktbl", "hdnbmcslno", "5", "hdnbmnumber", "B0005")
        Assert.Empty(page.Tests)
        Assert.Contains("$('#DivNoDetailData').show();", page.Scripts)
    End Sub

    <Theory>
    <InlineData("radAll", "B0001/T01 B0001/T02 B0001/T03 B0002/T01 B0002/T02")>
    <InlineData("radSamplePending", "B0001/T03")>
    <InlineData("radresultPending", "B0001/T03 B0002/T02")>
    <InlineData("radVerPending", "B0001/T02 B0001/T03 B0002/T02")>
    <InlineData("radPriPending", "B0001/T01 B0001/T02 B0001/T03 B0002/T02")>
    <InlineData("radProResult", "B0001/T02")>
    Public Sub EachStageFilterListsOnlyItsTests(ByVal filter As String, ByVal tests As String)
        Dim page As PageClient = JohnsBills()
        ' Switches to another filter first, so that posting All is a change of selection rather
        ' than a repeat of the current one.
        If filter = "radAll" Then page.Post("radProResult", "Bottom", "radProResult")
        ' The filter's id is both the event target and the value of the "Bottom" radio group.
        page.Post(filter, "Bottom", filter)
        ' Sorted before comparing, so the check does not depend on the order the server lists the
        ' tests in.
        Assert.Equal(tests, String.Join(" ", page.Tests.OrderBy(Function(test) test)))
        Assert.Contains("$('#DivNoDetailData').hide();", page.Scripts)
    End Sub

    <Fact>
    Public Sub AStageFilterWithNoTestsShowsNoDetails()
        ' No test of B0004 is waiting for its sample, so the filter leaves nothing.
        Dim page As PageClient = PageClient.SignedIn().Open().Search("txtPtNo", "P0003").SelectBill("B0004").Post("radSamplePending", "Bottom", "radSamplePending")
        Assert.Empty(page.Tests)
        Assert.Contains("$('#DivNoDetailData').show();", page.Scripts)
    End Sub

    <Fact>
    Public Sub ViewHandsTheTestToThePrintScreen()
        Dim page As PageClient = JohnsBills()
        ' A submit click arrives as the button's generated name posted with its value. Here that
        ' name is read from the rendered View button and the event target is left empty.
        Dim view As Match = Regex.Match(page.Html, "<input type=""submit"" name=""([^""]+)"" value=""View""")
        page.Post("", view.Groups(1).Value, "View")
        Assert.Contains("PrintPreview('../LabResult/ResultPrintPreview.aspx?Page=ResultPrint');", page.Scripts)
        Dim print As String = page.Open("LabResult/ResultPrintPreview.aspx?Page=ResultPrint").Html
        Assert.Contains("Page=ResultPrint", print)
        ' The print screen's first row holds the columns of the first test that View handed on.
        Assert.Contains("<tr><td>1</td><td>1</td><td>B0001</td><td>T01</td><td>T01</td><td>N</td><td>BIOCHEMISTRY</td><td>S0001</td></tr>", print)
    End Sub

    <Fact>
    Public Sub PrintHandsTheTickedTestsToThePrintScreen()
        ' The form as rendered ticks ctl01 and ctl04, since dropping both of them leaves none in
        ' the next test. Here ctl04 is dropped and ctl02 is ticked, so two rows reach the print
        ' screen.
        Dim page As PageClient = JohnsBills().Post("btnTemtPrint", "rptDetails$ctl02$chkMail", "on", "rptDetails$ctl04$chkMail", Nothing)
        Assert.Contains("PrintPreview('ResultPrintPreview.aspx?Page=ResultPreview&PrintStat=N&Mode=P');", page.Scripts)
        Dim print As String = page.Open("LabResult/ResultPrintPreview.aspx?Page=ResultPreview&PrintStat=N&Mode=P").Html
        Assert.Contains("Page=ResultPreview PrintStat=N Mode=P", print)
        Assert.Equal(2, Regex.Matches(print, "<tr><td>").Count)
    End Sub

    <Fact>
    Public Sub PrintWithNothingTickedSaysNoResult()
        Dim page As PageClient = JohnsBills().Post("btnTemtPrint", "rptDetails$ctl01$chkMail", Nothing, "rptDetails$ctl04$chkMail", Nothing)
        Assert.Contains("ShowError('Warning','No result found ');", page.Scripts)
        Assert.DoesNotContain("PrintPreview(", page.Scripts)
    End Sub

    <Fact>
    Public Sub MailOpensTheConfirmDialogAndHandsTheBillsOn()
        Dim page As PageClient = JohnsBills().Post("btnMailSend")
        Assert.Contains("OpenMailDialog();", page.Scripts)
        ' Tags become "|", so each label and its value match as "label|||value" whatever markup
        ' sits between them. The patient name arrives HTML-encoded.
        Dim dialog As String = Regex.Replace(Regex.Match(page.Html, "<div id=""DivMailConfirm"".*?</table>", RegexOptions.Singleline).Value, "<[^>]+>", "|")
        For Each text As String In {"Patient Name:|||JOHN DOE &lt;JR&gt;", "Patient ID:|||P0001", "Email:|||john@example.com", "Bill#:|||B0001,B0002"}
            Assert.Contains(text, dialog)
        Next
        Dim mail As String = page.Open("LabResult/ResultPrintPreview.aspx?Page=ResultMail&MailTo=john@example.com").Html
        Assert.Contains("Would mail the results of bills B0001,B0002 to john@example.com", mail)
    End Sub

    ''' <summary>
    ''' B0001 with its box unticked has nothing to mail. P0002 has no address, and P0003 has one
    ''' that is not valid. The double space in the last message is matched exactly.
    ''' </summary>
    <Theory>
    <InlineData("P0001", "B0001", True, "ShowError('Warning','Please select a result ');")>
    <InlineData("P0002", "B0003", False, "ShowError('Warning','No email address is given against patient ');")>
    <InlineData("P0003", "B0004", False, "ShowError('Warning','Not a valid  email address is given against patient ');")>
    Public Sub MailWarnsWhenItCannotBeSent(ByVal patient As String, ByVal bill As String, ByVal untick As Boolean, ByVal warning As String)
        Dim page As PageClient = PageClient.SignedIn().Open().Search("txtPtNo", patient).SelectBill(bill)
        ' Nothing drops the box from the post; "on" ticks it, so only the email check is left to
        ' fail.
        page.Post("btnMailSend", "rptDetails$ctl01$chkMail", If(untick, Nothing, "on"))
        Assert.Contains(warning, page.Scripts)
        Assert.DoesNotContain("OpenMailDialog();", page.Scripts)
    End Sub

End Class
