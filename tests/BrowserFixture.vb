Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome
Imports OpenQA.Selenium.Support.UI

''' <summary>Debian's headless Chromium, driven through its chromedriver, shared by the browser tests of a class.</summary>
Public Class BrowserFixture
    Implements IDisposable

    Public ReadOnly Driver As ChromeDriver

    Public Sub New()
        Dim service = ChromeDriverService.CreateDefaultService("/usr/bin", "chromedriver")
        service.SuppressInitialDiagnosticInformation = True
        Dim options As New ChromeOptions With {.BinaryLocation = "/usr/bin/chromium"}
        options.AddArguments("--headless", "--no-sandbox", "--disable-gpu", "--disable-background-networking", "--disable-component-update",
            "--disable-sync", "--no-first-run", "--window-size=1400,1100")
        Driver = New ChromeDriver(service, options)
    End Sub

    ''' <summary>Opens the page and waits until its script has drawn the date pickers.</summary>
    Public Sub Open(ipNo As String)
        Driver.Navigate().GoToUrl(PageForm.PageUrl(ipNo, "PT1001"))
        WaitReady()
    End Sub

    Private Sub WaitReady()
        WaitUntil(Function() CBool(Js("return typeof $ !== 'undefined' && $('#txtdeliverydatetime').data('xdsoft_datetimepicker') !== undefined;")))
    End Sub

    ''' <summary>Acknowledges an Info message and waits until the page has loaded itself again.</summary>
    Public Sub AcknowledgeAndReload(message As String)
        Dim oldBody = Find("body")
        Acknowledge("Info", message)
        WaitUntil(Function() IsStale(oldBody))
        WaitReady()
    End Sub

    Private Shared Function IsStale(element As IWebElement) As Boolean
        Try
            Return element.TagName Is Nothing
        Catch ex As StaleElementReferenceException
            Return True
        End Try
    End Function

    Public Function Js(script As String, ParamArray args() As Object) As Object
        Return Driver.ExecuteScript(script, args)
    End Function

    Public Function Find(css As String) As IWebElement
        Return Driver.FindElement(By.CssSelector(css))
    End Function

    Public Sub WaitUntil(condition As Func(Of Boolean))
        Call New WebDriverWait(Driver, TimeSpan.FromSeconds(10)).Until(Function(d) condition())
    End Sub

    ''' <summary>Waits for the message box, checks its title and text, and acknowledges it.</summary>
    Public Sub Acknowledge(title As String, message As String)
        WaitUntil(Function() Driver.FindElements(By.CssSelector(".ui-dialog .MsgBox")).Count > 0)
        Xunit.Assert.Equal(title, Find(".ui-dialog-title").Text)
        Xunit.Assert.Equal(message, Find(".ui-dialog .MsgBox").Text)
        Find("#btnMsgOk").Click()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Driver.Quit()
    End Sub
End Class
