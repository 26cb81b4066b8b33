''' <summary>The job that needs the page's browser scripts, in Debian's headless Chromium.</summary>
Public Class BrowserTests

    <Fact>
    Public Sub EditThenSaveWithThePasswordsTheScriptFilledUpdatesTheUser()
        Dim rh = Db.NewReferenceHospital()
        Dim admin = Db.NewUser("SUP", rh), name = Db.NewUser("NRU", rh), password = "it's"
        ' The apostrophe lands inside the single-quoted val('...') script that fills the password
        ' fields on edit, so the later wait passes only if that script carries it intact.
        Db.Scalar("UPDATE LABPORTALUSER SET LPC_PASSWORD = $1 WHERE LPC_NAME = $2", password, name)
        Dim options As New ChromeOptions With {.BinaryLocation = "/usr/bin/chromium"}
        options.AddArguments("--headless", "--no-sandbox", "--disable-gpu", "--disable-quic", "--no-first-run", "--disable-background-networking",
                             "--disable-component-update", "--disable-sync", "--window-size=1280,1000")
        Using service = ChromeDriverService.CreateDefaultService("/usr/bin", "chromedriver"), browser As New ChromeDriver(service, options)
            Dim wait As New WebDriverWait(browser, TimeSpan.FromSeconds(60))
            Dim find = Function(css As String) browser.FindElement(By.CssSelector(css))
            browser.Navigate().GoToUrl(LPSite.BaseUrl & LPSite.Page)
            find("input[name=name]").SendKeys(admin)
            find("input[name=password]").SendKeys("pw")
            find("input[type=submit]").Click()
            ' The search box exists only once the list's table script has run in the browser.
            ' Typing the name then filters the table down to the target row.
            wait.Until(Function(d) d.FindElements(By.CssSelector(".dt-search input")).Count > 0)
            find(".dt-search input").SendKeys(name)
            ' Matches the row that has a cell whose trimmed text is the name, then the edit image
            ' button inside that row.
            Dim edit = By.XPath("//tr[td[normalize-space()='" & name & "']]//input[contains(@id,'btnedit')]")
            wait.Until(Function(d) d.FindElements(edit).Count > 0)
            browser.FindElement(edit).Click()
            ' Both password fields must hold the password before Save, and the page fills them by
            ' script, so the wait polls their values.
            wait.Until(Function(d) find("[id$=txtRePassword]").GetAttribute("value") = password AndAlso find("[id$=txtPassword]").GetAttribute("value") = password)
            find("[id$=txtDisplayName]").SendKeys("Edited")
            find("[id$=btSave]").Click()
            wait.Until(Function(d) find("#divErrorMessage").Text <> "")
            Assert.Equal("Data Saved Successfully", find("#divErrorMessage").Text)
        End Using
        ' The expected text is 1|Edited|it's: one row, so the save updated rather than inserted;
        ' the typed display name; and the password unchanged.
        Assert.Equal("1|Edited|" & password, Db.Text("SELECT concat_ws('|', count(*), max(LPC_DISPLAYNAME), max(LPC_PASSWORD)) FROM LABPORTALUSER WHERE LPC_NAME = $1", name))
    End Sub
End Class
