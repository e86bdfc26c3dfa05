' The screen's script in Chromium: look-up list, search, a bill's tests, a stage filter and the mail dialog.
Public Class BrowserTests

    <Fact>
    Public Sub SearchOpenABillFilterItsTestsAndMailThem()
        Dim options As New OpenQA.Selenium.Chrome.ChromeOptions With {.BinaryLocation = "/usr/bin/chromium"}
        options.AddArguments("--headless", "--no-sandbox", "--disable-gpu", "--disable-quic", "--no-first-run", "--disable-background-networking",
                             "--disable-component-update", "--disable-sync", "--window-size=1400,900")
        options.SetLoggingPreference(OpenQA.Selenium.LogType.Browser, OpenQA.Selenium.LogLevel.All)
        Dim service = OpenQA.Selenium.Chrome.ChromeDriverService.CreateDefaultService("/usr/bin", "chromedriver")
        Using driver As New OpenQA.Selenium.Chrome.ChromeDriver(service, options)
            Dim wait As New OpenQA.Selenium.Support.UI.WebDriverWait(driver, TimeSpan.FromSeconds(15))
            wait.IgnoreExceptionTypes(GetType(OpenQA.Selenium.StaleElementReferenceException))
            Try
            Dim find = Function(css As String) driver.FindElements(OpenQA.Selenium.By.CssSelector(css))
            driver.Navigate().GoToUrl(PageClient.Root & PageClient.Screen)
            For Each field As String In {"UserCode=U1", "UserName=Admin", "HoCode=H1", "LbCode=L1", "CounterCode=C1"}
                find("input[name=" & field.Split("="c)(0) & "]")(0).SendKeys(field.Split("="c)(1))
            Next
            find("input[type=submit]")(0).Click()
            wait.Until(Function(d) find("#txtPtNo").Count = 1)

            find("#txtDoctor")(0).SendKeys("anna")
            wait.Until(Function(d) find(".divList a").Count = 1)
            find(".divList a")(0).Click()
            Assert.Equal("DR ANNA LEE", find("#txtDoctor")(0).GetAttribute("value"))
            Assert.Equal("D2", find("#HidDoctor")(0).GetAttribute("value"))
            find("#txtPtNo")(0).SendKeys("P0001")
            find("#chbIncludedate")(0).Click()
            find("#btnSearch")(0).Click()
            wait.Until(Function(d) find("#tblBillList tr.trRow").Count = 1)

            find("#tblBillList tr.trRow td")(2).Click()
            wait.Until(Function(d) find("#tblDetails tbody tr").Count = 2)
            Assert.Contains("font-weight: bold", find("#tblBillList tr.trRow")(0).GetAttribute("style"))
            find("#radSamplePending")(0).Click()
            wait.Until(Function(d) find("#DivNoDetailData")(0).Displayed)
            find("#radresultPending")(0).Click()
            wait.Until(Function(d) find("#tblDetails tbody tr").Count = 1 AndAlso Not find("#DivNoDetailData")(0).Displayed)
            find("#radAll")(0).Click()
            wait.Until(Function(d) find("#tblDetails tbody tr").Count = 2 AndAlso find("#btnMail")(0).Displayed)

            find("#btnMail")(0).Click()
            wait.Until(Function(d) find(".ui-dialog #DivMailConfirm").Count = 1 AndAlso find(".ui-dialog #DivMailConfirm")(0).Displayed)
            Assert.Contains("JOHN DOE", find("#DivMailConfirm")(0).Text)
            find("#btnSend")(0).Click()
            wait.Until(Function(d) find("#DivSendingCompleted")(0).Displayed)
            Assert.Empty(driver.Manage().Logs.GetLog(OpenQA.Selenium.LogType.Browser).Where(Function(entry) entry.Level = OpenQA.Selenium.LogLevel.Severe AndAlso Not entry.Message.Contains("Failed to load resource")))
            Catch
                driver.GetScreenshot().SaveAsFile("/tmp/fail.png")
                IO.File.WriteAllText("/tmp/fail.html", driver.PageSource & String.Join(vbLf, driver.Manage().Logs.GetLog(OpenQA.Selenium.LogType.Browser).Select(Function(x) x.Message)))
                Throw
            End Try
        End Using
    End Sub

End Class
