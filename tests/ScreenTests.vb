' Opening the screen by its three entries: the menu, billing (PB) and result entry (RE).
Public Class ScreenTests

    <Fact>
    Public Sub MenuEntryAsksForSignInThenOpensTheScreen()
        ' Opened without a sign-in, the screen sends the browser to the login page, carrying its
        ' own path in ReturnUrl.
        Dim page As PageClient = New PageClient().Open()
        Assert.StartsWith(PageClient.Root & "Login.aspx?ReturnUrl=%2fLabResult%2fTestStatus.aspx", page.Url)
        ' Posting the sign-in fields with no button name returns to the screen that was first
        ' asked for.
        page.Post("", "UserCode", "U1", "UserName", "Admin", "HoCode", "H1", "LbCode", "L1", "CounterCode", "C1")

        Assert.EndsWith(PageClient.Screen, page.Url)
        ' The From date defaults to seven days before today and the To date to today, both as
        ' dd/MM/yyyy.
        Assert.Equal(DateTime.Now.AddDays(-7).ToString("dd/MM/yyyy"), page.Value("txtFromDate"))
        Assert.Equal(DateTime.Now.ToString("dd/MM/yyyy"), page.Value("txtToDate"))
        ' The hospital list begins with an empty-valued placeholder, then H1 and H2 in that order.
        Assert.Matches("<option value="""">--Hospital--</option>\s*<option value=""H1"">Main Hospital</option>\s*<option value=""H2"">Branch Clinic</option>", page.Html)
        Assert.Contains("id=""txtserviceno""", page.Html)
        Assert.Equal("1", page.Value("hidHideResultRight"))
        Assert.DoesNotContain("Something wrong", page.Scripts)
    End Sub

    <Fact>
    Public Sub ServiceNumberIsHiddenWhenTheLabSettingIsOff()
        ' The service-number box depends on this lab setting. The Finally block sets it back to Y
        ' because the other tests expect the box.
        Database.Execute("UPDATE labsettings SET LBC_SRVCENOSEARCH = 'N'")
        Try
            Dim page As PageClient = PageClient.SignedIn().Open()
            Assert.DoesNotContain("id=""txtserviceno""", page.Html)
            Assert.DoesNotContain("id=""lblserviceno""", page.Html)
        Finally
            Database.Execute("UPDATE labsettings SET LBC_SRVCENOSEARCH = 'Y'")
        End Try
    End Sub

    <Theory>
    <InlineData("", "B0001 B0002")>
    <InlineData("&HoCode=H1", "B0001 B0002")>
    <InlineData("&HoCode=H2", "B0001 B0002")>
    Public Sub FromBillingFillsThePatientAndSearchesAtOnce(ByVal hoCode As String, ByVal bills As String)
        ' Whether HoCode is absent, H1 or H2, the same two bills come back, so the hospital in the
        ' query does not narrow this search.
        Dim page As PageClient = PageClient.SignedIn().Open(PageClient.Screen & "?CallFrom=PB&DateFrom=01/12/2026&DateTo=15/12/2026&Pt_No=P0001&labcode=L1" & hoCode)

        Assert.Equal("01/12/2026", page.Value("txtFromDate"))
        Assert.Equal("15/12/2026", page.Value("txtToDate"))
        Assert.Equal("P0001", page.Value("txtPtNo"))
        ' Entered from billing, the right-hand close button is not rendered.
        Assert.DoesNotContain("id=""DivRightCloseButton11""", page.Html)
        Assert.Equal(bills, String.Join(" ", page.Bills))
        Assert.DoesNotContain("Something wrong", page.Scripts)
    End Sub

    <Theory>
    <InlineData("?CallFrom=PB&DateFrom=01/12/2026&DateTo=15/12/2026&Pt_No=P0001&labcode=L1&HoCode=H1")>
    <InlineData("?CallFrom=RE&pt_no=P0001&testname=GLUCOSE&testcode=T01")>
    Public Sub BillingAndResultEntryAlsoAskForSignInAndListNothing(ByVal query As String)
        ' Redirects are turned off and no sign-in cookie is sent, so the raw answer itself is
        ' checked: a redirect to login whose body holds no bill rows.
        Dim response As HttpResponseMessage = New HttpClient(New HttpClientHandler With {.AllowAutoRedirect = False}).GetAsync(PageClient.Root & PageClient.Screen & query).Result
        Assert.Equal(Net.HttpStatusCode.Redirect, response.StatusCode)
        Assert.StartsWith("/Login.aspx?ReturnUrl=", response.Headers.Location.OriginalString)
        Assert.DoesNotContain("data-bmno", response.Content.ReadAsStringAsync().Result)
    End Sub

    <Fact>
    Public Sub FromResultEntryFillsPatientAndTestAndSearchesAtOnce()
        Dim page As PageClient = PageClient.SignedIn().Open(PageClient.Screen & "?CallFrom=RE&pt_no=P0001&testname=GLUCOSE&testcode=T01")

        ' From result entry the include-date box is left unchecked, so the bills are found by
        ' patient and test alone.
        Assert.DoesNotMatch("id=""chbIncludedate""[^>]*checked", page.Html)
        Assert.DoesNotContain("id=""TitleDisplay""", page.Html)
        Assert.DoesNotContain("id=""DivRightCloseButton11""", page.Html)
        Assert.Equal("P0001", page.Value("txtPtNo"))
        Assert.Equal("GLUCOSE", page.Value("txtTestName"))
        ' The visible box holds the test name, while the hidden field keeps its code.
        Assert.Equal("T01", page.Value("HidTestname"))
        Assert.Equal({"B0001", "B0002"}, page.Bills)
    End Sub

End Class
