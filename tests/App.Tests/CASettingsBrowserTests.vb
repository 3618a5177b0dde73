''' <summary>The page's client scripts, in headless Chromium (Debian's chromium and chromium-driver).</summary>
<Collection("Site")>
Public Class CASettingsBrowserTests

    ''' <summary>
    ''' The one site shared by every class of the Site collection.
    ''' </summary>
    Private ReadOnly site As SiteFixture

    Public Sub New(ByVal site As SiteFixture)
        Me.site = site
        ' xUnit builds a new instance for each test, so each test starts from a fresh database and
        ' an empty log.
        site.Reset()
    End Sub

    <Fact>
    Public Sub TabsAndSaveButtonsShowTheServersMessages()
        Dim options As New ChromeOptions With {.BinaryLocation = "/usr/bin/chromium"}
        ' The profile folder lies inside the site copy, so it is removed when the fixture deletes
        ' that folder.
        options.AddArguments("--headless", "--no-sandbox", "--disable-gpu", "--disable-quic", "--no-first-run", "--disable-background-networking",
                             "--disable-component-update", "--disable-sync", "--user-data-dir=" & Path.Combine(site.SiteFolder, "chromium"))
        ' Keeps every console message so ScriptErrors can read them at the end.
        options.SetLoggingPreference(LogType.Browser, LogLevel.All)
        Using driver As New ChromeDriver(ChromeDriverService.CreateDefaultService("/usr/bin", "chromedriver"), options)
            ' The sign-in handler stores the user and counter in the session and redirects, which
            ' the browser follows to the settings page.
            driver.Navigate().GoToUrl(site.BaseUrl & "/SignIn.axd?UserName=SYSADMIN&CACounterCode=CA01")
            ' On the general tab only its own save button shows.
            Assert.Equal({True, False}, {"btSave", "btnSaveDefaultPharm"}.Select(Function(id) driver.FindElement(By.Id(id)).Displayed))
            driver.FindElement(By.Id("btSave")).Click()
            Assert.Equal("Data updated successfully", Message(driver))
            driver.FindElement(By.Id("txtpgm")).Clear()
            ' With 1a2 typed, the page's script is expected to keep only the digits, 12, as
            ' checked further down.
            driver.FindElement(By.Id("txtpgm")).SendKeys("1a2")
            driver.FindElement(By.Id("txtNS")).Clear()
            ' Enter in the emptied nursing station box should move focus to txtAO. The box stays
            ' empty, so the next save is refused.
            driver.FindElement(By.Id("txtNS")).SendKeys(Keys.Enter)
            Assert.Equal("txtAO", driver.SwitchTo().ActiveElement().GetAttribute("id"))
            driver.FindElement(By.Id("btSave")).Click()
            Assert.Equal("Nursing station should be entered", Message(driver))
            Assert.Equal("12", driver.FindElement(By.Id("txtpgm")).GetAttribute("value"))

            driver.FindElement(By.CssSelector("#tabDefaultPharmacy a")).Click()
            Assert.Equal({False, True}, {"btSave", "btnSaveDefaultPharm"}.Select(Function(id) driver.FindElement(By.Id(id)).Displayed))
            ' Unticks every ticked pharmacy so that none is selected.
            For Each box In driver.FindElements(By.CssSelector("#tab5 input[type=checkbox]:checked"))
                box.Click()
            Next
            driver.FindElement(By.Id("btnSaveDefaultPharm")).Click()
            Assert.Equal("Please Select atleast one pharmacy", Message(driver))
            Assert.True(driver.FindElement(By.Id("btnSaveDefaultPharm")).Displayed)
            ' Ticks the first pharmacy so the second save has one selection.
            driver.FindElement(By.CssSelector("#tab5 input[type=checkbox]")).Click()
            driver.FindElement(By.Id("btnSaveDefaultPharm")).Click()
            Assert.Equal("Data updated successfully", Message(driver))
            driver.FindElement(By.CssSelector("#tabGeneral a")).Click()
            ' jQuery's click on the pharmacy tab brings its close button back into view.
            ' window.close is replaced so that a call is recorded rather than closing the browser
            ' window.
            driver.ExecuteScript("$('#tabDefaultPharmacy').click(); window.close = function () { window.closeCalled = true; };")
            driver.FindElement(By.Id("btnCloseDefaultpharm")).Click()
            Assert.Equal(True, driver.ExecuteScript("return window.closeCalled;"))
            Assert.Empty(ScriptErrors(driver))

            ' A user other than SYSADMIN gets no general tab and no script errors.
            driver.Navigate().GoToUrl(site.BaseUrl & "/SignIn.axd?UserName=NURSE&CACounterCode=CA01")
            Assert.Empty(driver.FindElements(By.Id("tab1")))
            Assert.Empty(ScriptErrors(driver))
        End Using
    End Sub

    ''' <summary>The text of the message dialog once it shows; closes it with its OK button.</summary>
    Private Shared Function Message(ByVal driver As ChromeDriver) As String
        ' Polls every 100 ms for up to ten seconds; on timeout it returns Nothing, which fails the
        ' caller's Assert.Equal.
        Dim deadline = Date.Now.AddSeconds(10)
        Do
            Dim dialog = driver.FindElements(By.CssSelector(".messageDialog")).FirstOrDefault(Function(d) d.Displayed)
            If dialog IsNot Nothing Then
                Message = dialog.Text
                ' Clicks the first button in the dialog's button pane so the next message is read
                ' from a fresh dialog.
                driver.FindElement(By.CssSelector(".ui-dialog-buttonpane button")).Click()
                Return Message
            End If
            Threading.Thread.Sleep(100)
        Loop While Date.Now < deadline
        Return Nothing
    End Function

    ''' <summary>The browser's error messages, but for the files the page links and this code doesn't hold.</summary>
    Private Shared Function ScriptErrors(ByVal driver As ChromeDriver) As String()
        ' Keeps only Severe entries and drops resource load failures, so what remains are script
        ' errors.
        Return driver.Manage().Logs.GetLog(LogType.Browser).Where(Function(entry) entry.Level = LogLevel.Severe AndAlso
            Not entry.Message.Contains("Failed to load resource")).Select(Function(entry) entry.Message).ToArray()
    End Function

End Class
