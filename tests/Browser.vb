Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome
Imports OpenQA.Selenium.Support.UI

''' <summary>Headless Chromium on the site that ./run.sh test started (SITE_URL), with the steps a user takes.</summary>
Public Class Browser
    Implements IDisposable

    Public ReadOnly Driver As ChromeDriver
    Public ReadOnly Site As String = If(Environment.GetEnvironmentVariable("SITE_URL"), "http://127.0.0.1:8080/")

    Public Sub New()
        Dim options As New ChromeOptions With {.BinaryLocation = "/usr/bin/chromium"}
        options.AddArguments("--headless", "--no-sandbox", "--disable-gpu", "--disable-quic", "--no-first-run", "--disable-background-networking",
                             "--disable-component-update", "--disable-sync", "--window-size=1280,1100")
        Driver = New ChromeDriver(ChromeDriverService.CreateDefaultService("/usr/bin", "chromedriver"), options)
    End Sub

    ''' <summary>Opens the screen for test code of bill bmcSlno; it sends to the sign-in, where userCode signs in and comes back.</summary>
    Public Sub Open(ByVal userCode As String, ByVal bmcSlno As String, ByVal code As String, Optional ByVal extra As String = "")
        Driver.Manage().Cookies.DeleteAllCookies()
        Driver.Navigate().GoToUrl(Site & "LabResult/MicroscopyResultEntry.aspx?BmcSlno=" & bmcSlno & "&bmcCnt=1&Pdsubcode=" & code & extra)
        Driver.FindElement(By.CssSelector("input[value='" & userCode & "']")).Click()
        Driver.FindElement(By.Id("btnSignIn")).Click()
        WaitFor(Function() CBool(Driver.ExecuteScript("return !!window.jQuery && jQuery.isReady && !!document.getElementById('txtlabno')")))
    End Sub

    Public Function Find(ByVal id As String) As IWebElement
        Return Driver.FindElement(By.CssSelector("[id$='" & id & "']"))
    End Function

    Public Function Value(ByVal id As String) As String
        Return Find(id).GetDomProperty("value")
    End Function

    Public Sub TypeInto(ByVal id As String, ByVal text As String)
        Find(id).Clear()
        Find(id).SendKeys(text)
    End Sub

    Public Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim wait As New WebDriverWait(Driver, TimeSpan.FromSeconds(15))
        wait.IgnoreExceptionTypes(GetType(StaleElementReferenceException), GetType(InvalidOperationException))
        wait.Until(Function(d) condition())
    End Sub

    ''' <summary>Clicks the element and waits until the partial postback it starts has been answered.</summary>
    Public Sub Postback(ByVal id As String)
        Driver.ExecuteScript("document.getElementById('txtlabno').setAttribute('data-old', '1')")
        Find(id).Click()
        WaitFor(Function() CBool(Driver.ExecuteScript("return !document.querySelector('#txtlabno[data-old]') && " &
                                                      "!Sys.WebForms.PageRequestManager.getInstance().get_isInAsyncPostBack()")))
    End Sub

    ''' <summary>The message that the server had the page show.</summary>
    Public Function Message() As String
        WaitFor(Function() Driver.FindElements(By.CssSelector("#divMessage")).Any(Function(e) e.Displayed))
        Return Driver.FindElement(By.Id("divMessage")).Text
    End Function

    ''' <summary>Types into a lookup and chooses the entry shown as label.</summary>
    Public Sub Pick(ByVal id As String, ByVal typed As String, ByVal label As String)
        TypeInto(id, typed)
        Dim item As By = By.XPath("//li[contains(@class,'ui-menu-item')]/div[normalize-space()='" & label & "']")
        WaitFor(Function() Driver.FindElements(item).Any(Function(e) e.Displayed))
        Driver.FindElement(item).Click()
    End Sub

    ''' <summary>The antibiotics listed in the table, each as "name|doze|duration".</summary>
    Public Function Antibiotics() As List(Of String)
        Return Driver.FindElements(By.XPath("//table[@id='tblAntibiotics']//tr[.//input[contains(@id,'hidantibioticsnames')]]")).
            Select(Function(row) String.Join("|", row.FindElements(By.TagName("td")).Take(3).Select(Function(td) td.Text.Trim))).ToList
    End Function

    ''' <summary>Clicks the button, which opens a window, and returns that window's text, back on the screen.</summary>
    Public Function OpenedWindow(ByVal id As String) As String
        Dim before As Integer = Driver.WindowHandles.Count
        Dim screen As String = Driver.CurrentWindowHandle
        Find(id).Click()
        WaitFor(Function() Driver.WindowHandles.Count > before)
        Driver.SwitchTo().Window(Driver.WindowHandles.Last)
        WaitFor(Function() Driver.FindElements(By.TagName("h1")).Count > 0)
        Dim text As String = Driver.Url & vbLf & Driver.FindElement(By.TagName("body")).Text
        Driver.Close()
        Driver.SwitchTo().Window(screen)
        Return text
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Driver.Quit()
    End Sub
End Class
