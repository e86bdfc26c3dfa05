' Searching the bill list, refreshing it and the look-up lists under Company, Insurance, Doctor and Test name.
Public Class SearchTests

    <Fact>
    Public Sub SearchListsTheBillsWithTheirColumns()
        ' The patient number is typed in lower case yet still finds P0001's bills, and hdnptno
        ' below holds it in upper case.
        Dim page As PageClient = PageClient.SignedIn().Open().Post("btnSearch", "txtPtNo", "p0001", "txtFromDate", "01/12/2026", "txtToDate", "15/12/2026")

        Assert.Equal({"B0001", "B0002"}, page.Bills)
        ' The row is cut from its data-bmno mark to the next </tr>, and runs of whitespace become
        ' single spaces, so cell text can be matched as "> B0001 <".
        Dim row As String = Regex.Replace(Regex.Match(page.Html, "data-bmno=""B0001"".*?</tr>", RegexOptions.Singleline).Value, "\s+", " ")
        ' The address cell is cut to "MAIN STREET 1,N..." while its title holds the full "MAIN
        ' STREET 1,NORTH CITY".
        For Each text As String In {"value=""MAIN""", "> B0001 <", "> 05/12/2026 10:00:00 AM <", "> OP <", "> P0001 <", "> 46Y/M <", "JOHN DOE", "MAIN STREET 1,N...", "title=""MAIN STREET 1,NORTH CITY""", "> 5550001 <", "WARD A/12", "> DR JOHN SMITH <", "BASIC CHECK", "value=""john@example.com"""}
            Assert.Contains(text, row)
        Next
        Dim second As String = Regex.Match(page.Html, "data-bmno=""B0002"".*?</tr>", RegexOptions.Singleline).Value
        ' B0002's row has an address title of a lone comma and an empty patient-name span.
        Assert.Matches("title="","">\s*<span class=""spnPatientName"">  <span>", second)
        Assert.Equal("P0001", page.Value("hdnptno"))
        ' When rows are found, the no-data panel is hidden by script.
        Assert.Contains("$('#divNoData').hide();", page.Scripts)
    End Sub

    <Theory>
    <InlineData("txtPtNo", "0003", "B0004")>
    <InlineData("txtBillNo", "0004", "B0004")>
    <InlineData("txtCustomer|HidCustCode", "GLOBEX|C2", "B0003 B0002")>
    <InlineData("txtSampleNo", "S0007", "B0004")>
    <InlineData("txtPtName", "mary", "B0003")>
    <InlineData("txtAdd2", "lake", "B0004")>
    <InlineData("txtMobile", "7770002", "B0003")>
    <InlineData("txtTestName|HidTestname", "CBC|T03", "B0001")>
    <InlineData("txtDoctor|HidDoctor", "DR ANNA LEE|D2", "B0002 B0004")>
    <InlineData("txtInsurance|HidInsurance", "SAFE INSURANCE|I1", "B0001 B0004")>
    <InlineData("txtpolicyNo", "POL5", "B0003")>
    <InlineData("txtserviceno", "srv2", "B0003")>
    Public Sub EachSearchBoxFindsItsBills(ByVal boxes As String, ByVal values As String, ByVal bills As String)
        ' Box names and values, split on "|", are zipped into one flat name/value list. For
        ' example, "txtCustomer|HidCustCode" with "GLOBEX|C2" gives txtCustomer, GLOBEX,
        ' HidCustCode, C2, so a look-up box sends both its shown name and its hidden code.
        Dim changes As IEnumerable(Of String) = boxes.Split("|"c).Zip(values.Split("|"c), Function(box, value) {box, value}).SelectMany(Function(pair) pair)
        Assert.Equal(bills, String.Join(" ", PageClient.SignedIn().Open().Search(changes.ToArray).Bills))
    End Sub

    <Theory>
    <InlineData("AW", "000", "B0003 B0001 B0002 B0004")>
    <InlineData("ED", "0002", "B0002")>
    <InlineData("ED", "B000", "")>
    <InlineData("EX", "B0003", "B0003")>
    <InlineData("EX", "0003", "")>
    <InlineData("ST", "B0001", "B0001")>
    <InlineData("ST", "0001", "")>
    Public Sub EachMatchModeMatchesItsPart(ByVal mode As String, ByVal billNo As String, ByVal bills As String)
        ' Each mode is checked with a value that matches and one that does not. AW finds all four
        ' with "000". ED finds "0002" but not "B000", so the end must match. EX needs the whole
        ' number, and ST needs the start.
        Assert.Equal(bills, String.Join(" ", PageClient.SignedIn().Open().Search("cmbSearch", mode, "txtBillNo", billNo).Bills))
    End Sub

    <Theory>
    <InlineData("01/12/2026", "15/12/2026", "B0001 B0002 B0004")>
    <InlineData("06/12/2026", "11/12/2026", "B0002")>
    <InlineData("01/11/2026", "01/11/2026", "B0003")>
    Public Sub IncludeDateKeepsTheBillsInTheRange(ByVal dateFrom As String, ByVal dateTo As String, ByVal bills As String)
        ' Only the dates are posted. A range whose two ends are the same day, 01/11/2026, still
        ' finds B0003.
        Dim page As PageClient = PageClient.SignedIn().Open().Post("btnSearch", "txtFromDate", dateFrom, "txtToDate", dateTo)
        Assert.Equal(bills, String.Join(" ", page.Bills))
    End Sub

    <Theory>
    <InlineData("", "", "B0003 B0001 B0002 B0004")>
    <InlineData("on", "", "B0001 B0002")>
    <InlineData("", "H1", "B0003 B0001 B0002 B0004")>
    <InlineData("", "H2", "B0003")>
    <InlineData("on", "H1", "B0001 B0002")>
    Public Sub PendingResultAndHospitalNarrowTheBills(ByVal pending As String, ByVal hospital As String, ByVal bills As String)
        ' The patient number "P" matches all four bills as a base. An empty pending value becomes
        ' Nothing, so the checkbox field is left out as for an unchecked box. Here H1 lists all
        ' four bills, while H2 lists only B0003.
        Dim page As PageClient = PageClient.SignedIn().Open().Search("txtPtNo", "P", "chkpendingResult", If(pending = "", Nothing, pending), "cmbClinic", hospital)
        Assert.Equal(bills, String.Join(" ", page.Bills))
    End Sub

    <Fact>
    Public Sub ADateInAnotherFormatIsRefused()
        ' A year-first date is not read as dd/MM/yyyy, so the page shows its repeater error and
        ' lists no bills.
        Dim page As PageClient = PageClient.SignedIn().Open().Post("btnSearch", "txtFromDate", "2026-12-01", "txtToDate", "15/12/2026")
        Assert.Contains("ShowError('Error','Error on load repeater');", page.Scripts)
        Assert.Empty(page.Bills)
    End Sub

    <Fact>
    Public Sub EmptySearchWithoutDatesAsksForAValue()
        ' A search with no values gets a warning instead of a list.
        Dim page As PageClient = PageClient.SignedIn().Open().Search()
        Assert.Contains("ShowError('Warning','Please enter any search value');", page.Scripts)
        Assert.Empty(page.Bills)
    End Sub

    <Fact>
    Public Sub SearchWithNoBillsShowsNoResult()
        ' When nothing matches, the no-data panel is shown.
        Dim page As PageClient = PageClient.SignedIn().Open().Search("txtPtName", "NOBODY")
        Assert.Empty(page.Bills)
        Assert.Contains("$('#divNoData').show();", page.Scripts)
    End Sub

    <Fact>
    Public Sub RefreshRunsTheSearchAgain()
        Dim page As PageClient = PageClient.SignedIn().Open().Search("txtDoctor", "DR ANNA LEE", "HidDoctor", "D2")
        ' Bill 1 is moved to doctor D2 after the first search, so the refresh must pick it up. The
        ' Finally block puts D1 back because the doctor search case expects only B0002 B0004.
        Database.Execute("UPDATE billmast SET DO_CODE = 'D2' WHERE bmc_slno = 1")
        Try
            Assert.Equal({"B0001", "B0002", "B0004"}, page.Post("btnrefresh").Bills)
        Finally
            Database.Execute("UPDATE billmast SET DO_CODE = 'D1' WHERE bmc_slno = 1")
        End Try
    End Sub

    <Theory>
    <InlineData("Company", "acm", "InsertCompany('ACME CORP','C1');", "<span style='color:red'>acm</span>E CORP")>
    <InlineData("Insurence", "care", "InsertInsurance('CARE MUTUAL','I2');", "<span style='color:red'>care</span> MUTUAL")>
    <InlineData("Doctor", "anna", "InsertDoctor('DR ANNA LEE','D2');", "DR <span style='color:red'>anna</span> LEE")>
    <InlineData("TestName", "gluc", "InsertTestName('GLUCOSE FASTING','T01');", "<span style='color:red'>gluc</span>OSE FASTING")>
    <InlineData("Company", "(nor", "InsertCompany('ST. MARY\u0027S (NORTH)','C3');", "ST. MARY&#39;S <span style='color:red'>(nor</span>TH)")>
    <InlineData("TestName", "zzz", "<a><span style='color:red'>No Data Found</span></a>", "No Data Found")>
    Public Sub LookUpListsTheMatchingNamesWithTheTypedPartMarked(ByVal type As String, ByVal typed As String, ByVal entry As String, ByVal marked As String)
        Dim page As PageClient = PageClient.SignedIn().Open()
        ' The look-up is a JSON post to the page's LoadAjax method, with Type and sFilter inside
        ' paramData. Type values are sent as spelt, including Insurence.
        Dim body As New StringContent("{""paramData"":{""Type"":""" & type & """,""sFilter"":""" & typed & """}}", Text.Encoding.UTF8, "application/json")
        ' The reply is a JSON object whose "d" member holds the list as HTML.
        Dim list As String = New Web.Script.Serialization.JavaScriptSerializer().Deserialize(Of Dictionary(Of String, String))(
            page.Http.PostAsync(PageClient.Root & PageClient.Screen & "/LoadAjax", body).Result.Content.ReadAsStringAsync().Result)("d")
        Assert.Contains(entry, list)
        ' The matched letters are wrapped in a red span showing the text as typed, so "acm" stays
        ' lower case inside "ACME CORP".
        Assert.Contains(marked, list)
        ' Every case expects exactly one link, whether one name matched or "No Data Found" is
        ' shown.
        Assert.Equal(1, Regex.Matches(list, "<a").Count)
    End Sub

End Class
