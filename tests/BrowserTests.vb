' The screen's script in Chromium: look-up list, date boxes, search, Enter in a search box, a bill's tests, the outside-test remark, a stage filter,
' the select-all box, the mail dialog and the print preview.
Public Class BrowserTests

    <Fact>
    Public Sub SearchOpenABillFilterItsTestsAndMailThem()
        Dim options As New OpenQA.Selenium.Chrome.ChromeOptions With {.BinaryLocation = "/usr/bin/chromium"}
        options.AddArguments("--headless", "--no-sandbox", "--disable-gpu", "--disable-quic", "--no-first-run", "--disable-background-networking",
                             "--disable-component-update", "--disable-sync", "--window-size=1400,900")
        ' Captures browser console entries of every level, so the last assertion can fail on any
        ' severe one.
        options.SetLoggingPreference(OpenQA.Selenium.LogType.Browser, OpenQA.Selenium.LogLevel.All)
        Dim service = OpenQA.Selenium.Chrome.ChromeDriverService.CreateDefaultService("/usr/bin", "chromedriver")
        Using driver As New OpenQA.Selenium.Chrome.ChromeDriver(service, options)
            Dim wait As New OpenQA.Selenium.Support.UI.WebDriverWait(driver, TimeSpan.FromSeconds(15))
            ' A stale element from a re-rendered grid, or an index past the end of an empty list,
            ' counts as not ready yet, so the wait keeps polling instead of failing.
            wait.IgnoreExceptionTypes(GetType(OpenQA.Selenium.StaleElementReferenceException), GetType(ArgumentOutOfRangeException))
            Dim find = Function(css As String) driver.FindElements(OpenQA.Selenium.By.CssSelector(css))
            ' The session has no UserCode yet, so the screen redirects to sign-in with ReturnUrl.
            ' Submitting the form below leads back to the screen.
            driver.Navigate().GoToUrl(PageClient.Root & PageClient.Screen)
            ' Each pair is split at "=" into the input name and the text to type.
            For Each field As String In {"UserCode=U1", "UserName=Admin", "HoCode=H1", "LbCode=L1", "CounterCode=C1"}
                find("input[name=" & field.Split("="c)(0) & "]")(0).SendKeys(field.Split("="c)(1))
            Next
            find("input[type=submit]")(0).Click()
            wait.Until(Function(d) find("#txtPtNo").Count = 1)

            ' Answers for shorter texts are held back to come last, as they may over a network: the list keeps to the box's text.
            driver.ExecuteScript("window.send = $.ajax; window.held = 0; $.ajax = function (o) { var late = $.Deferred(); held++; send(o).done(function (r) { setTimeout(function () { late.resolve(r); held--; }, 1000 - 100 * JSON.parse(o.data).paramData.sFilter.length); }); return late; };")
            ' Each keystroke sends its own look-up. With a delay of 1000 - 100 × the filter
            ' length, the answer for "d" waits 900 ms and the answer for "dr anna" waits 300 ms,
            ' so the older answers land last.
            find("#txtDoctor")(0).SendKeys("dr anna")
            ' The count reaches 0 only after every delayed answer has been applied, so the list is
            ' checked in its final state.
            wait.Until(Function(d) CLng(driver.ExecuteScript("return held;")) = 0)
            ' Restores the real $.ajax so later requests run without delay.
            driver.ExecuteScript("$.ajax = send;")
            Assert.Equal(1, find(".divList a").Count)
            find(".divList a")(0).Click()
            ' Choosing the entry fills the box with the doctor's name in upper case and fills the
            ' hidden field with the code D2.
            wait.Until(Function(d) find("#txtDoctor")(0).GetAttribute("value") = "DR ANNA LEE" AndAlso find("#HidDoctor")(0).GetAttribute("value") = "D2")
            ' Emptying the box also empties the hidden code.
            find("#txtDoctor")(0).SendKeys(OpenQA.Selenium.Keys.Control & "a" & OpenQA.Selenium.Keys.Backspace)
            Assert.Equal("", find("#HidDoctor")(0).GetAttribute("value"))
            find("#txtPtNo")(0).SendKeys("P0003")
            ' The click turns Include Date off, which disables the date boxes, so the search is
            ' not limited by date.
            find("#chbIncludedate")(0).Click()
            Assert.False(find("#txtFromDate")(0).Enabled)
            find("#btnSearch")(0).Click()
            wait.Until(Function(d) find("#tblBillList tr.trRow").Count = 1)
            ' Enter runs the refresh for the typed patient, not the listed bill's hidden button.
            find("#txtPtNo")(0).Clear()
            ' The number is typed in lower case. The wait below requires the box to come back
            ' upper-cased and two bills to be listed.
            find("#txtPtNo")(0).SendKeys("p0001" & OpenQA.Selenium.Keys.Enter)
            wait.Until(Function(d) find("#tblBillList tr.trRow").Count = 2 AndAlso find("#txtPtNo")(0).GetAttribute("value") = "P0001")

            ' Clicking a cell of the first bill row loads its three tests and bolds that row.
            find("#tblBillList tr.trRow td")(2).Click()
            wait.Until(Function(d) find("#tblDetails tbody tr").Count = 3)
            Assert.Contains("font-weight: bold", find("#tblBillList tr.trRow")(0).GetAttribute("style"))
            ' The second test's outside-test icon shows its remark from the row's data.
            find("#tblDetails tbody tr")(1).FindElement(OpenQA.Selenium.By.Id("outSideTest")).Click()
            Assert.Equal("Sent to the reference lab", find("#tblDetails tbody tr")(1).FindElement(OpenQA.Selenium.By.Id("Dialogdiv")).Text)
            ' Only one of the bill's tests is still waiting for its sample; choosing All brings
            ' back all three.
            find("#radSamplePending")(0).Click()
            wait.Until(Function(d) find("#tblDetails tbody tr").Count = 1)
            find("#radAll")(0).Click()
            wait.Until(Function(d) find("#tblDetails tbody tr").Count = 3)
            ' Select-all ticks both bills, which lists their five tests and shows the mail button.
            find(".SelAll input")(0).Click()
            wait.Until(Function(d) find("#tblDetails tbody tr").Count = 5 AndAlso find("#btnMail")(0).Displayed)

            find("#btnMail")(0).Click()
            wait.Until(Function(d) find(".ui-dialog #DivMailConfirm")(0).Displayed)
            ' The confirm dialog names both bill numbers, joined by a comma.
            Assert.Contains("B0001,B0002", find("#DivMailConfirm")(0).Text)
            find("#btnSend")(0).Click()
            wait.Until(Function(d) find("#DivSendingCompleted")(0).Displayed)
            find("#btnCancel")(0).Click()
            ' View on the first test opens the print frame on the ResultPrint preview.
            find("#tblDetails input[value=View]")(0).Click()
            wait.Until(Function(d) find("#PrintFrameForTestStatus")(0).Displayed)
            Assert.EndsWith("ResultPrintPreview.aspx?Page=ResultPrint", find("#PrintFrameForTestStatus")(0).GetAttribute("src"))
            ' Fails on any severe console entry except the favicon request.
            Assert.Empty(driver.Manage().Logs.GetLog(OpenQA.Selenium.LogType.Browser).Where(Function(entry) entry.Level = OpenQA.Selenium.LogLevel.Severe AndAlso Not entry.Message.Contains("/favicon.ico")))
        End Using
    End Sub

End Class
