Imports System.IO
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome
Imports OpenQA.Selenium.Support.UI
Imports Xunit

' The dialog in headless Chromium, opened by the sign-in in its window, as a user sees it.
<Collection("Server")>
Public Class BrowserTests
    Implements IDisposable

    Private ReadOnly Driver As ChromeDriver
    Private ReadOnly Wait As WebDriverWait
    ''' <summary>
    ''' This one temporary folder holds both the browser profile and the files that Choose writes,
    ''' so Dispose can remove all of them together.
    ''' </summary>
    Private ReadOnly Folder As String = Directory.CreateTempSubdirectory().FullName

    Public Sub New(ByVal Server As Server)
        ' Only txt files are allowed, and a MaxDocumentSize of 0 means no size limit.
        Server.Sql("UPDATE SystemSettings SET AllowedDocumentTypes = 'txt', MaxDocumentSize = 0;")
        Dim Options As New ChromeOptions() With {.BinaryLocation = "/usr/bin/chromium"}
        Options.AddArguments("--headless", "--no-sandbox", "--disable-gpu", "--disable-quic", "--no-first-run", "--disable-background-networking", "--disable-component-update", "--disable-sync", "--user-data-dir=" & Path.Combine(Folder, "profile"))
        Driver = New ChromeDriver(ChromeDriverService.CreateDefaultService("/usr/bin", "chromedriver"), Options)
        Wait = New WebDriverWait(Driver, TimeSpan.FromSeconds(30))

        ' The dialog's pageLoad sizes its window once its scripts have run without error.
        Driver.Navigate().GoToUrl(Server.Address & "/signin.ashx?PasswordID=1")
        ' The sign-in page gives the dialog's iframe a height of 400px, so any other height shows
        ' that set_height has run.
        Wait.Until(Function(d) Dialog("style.height") <> "400px")
        ' The tests start inside the dialog's frame, which is where its elements can be found.
        Driver.SwitchTo().Frame("dialog")
    End Sub

    ' A property of the dialog's window (its iframe) on the password screen.
    Private Function Dialog(ByVal Expression As String) As String
        ' This leaves the driver on the top page. A caller that needs the dialog's elements again
        ' must switch back to its frame.
        Driver.SwitchTo().DefaultContent()
        Return Driver.ExecuteScript("return String(document.getElementById('dialog')." & Expression & ");")
    End Function

    Private Sub Choose(ByVal Name As String)
        ' The file gets five bytes of content, so it is never refused as empty.
        File.WriteAllText(Path.Combine(Folder, Name), "hello")
        ' Sending a path to the file input sets its value and fires its change handler, just as a
        ' user's choice would.
        Driver.FindElement(By.Id("AsyncUpload1")).SendKeys(Path.Combine(Folder, Name))
    End Sub

    <Fact>
    Public Sub ChoosingAFileFillsFileNameAndATypeNotAllowedIsRefused()
        Assert.Equal("Description", Driver.SwitchTo().ActiveElement().GetAttribute("id"))

        Choose("notes.txt")
        Assert.Equal("notes.txt", Driver.FindElement(By.Id("DocumentName")).GetDomProperty("value"))
        ' With no disabled attribute, Save can be clicked.
        Assert.Null(Driver.FindElement(By.Id("SaveButton")).GetAttribute("disabled"))

        Choose("tool.exe")
        ' Wait.Until keeps polling until ExpectedAlert gives something other than Nothing.
        Dim Alert As IAlert = Wait.Until(Function(d) ExpectedAlert())
        Assert.StartsWith("Your Security Administrators", Alert.Text)
        Alert.Accept()
        ' A refused choice also clears the input, so that file is not posted.
        Assert.Equal("", Driver.FindElement(By.Id("AsyncUpload1")).GetDomProperty("value"))
    End Sub

    <Fact>
    Public Sub SaveClosesTheDialogAndTheGridShowsTheMessage()
        Choose("notes.txt")
        Driver.FindElement(By.Id("SaveButton")).Click()

        Wait.Until(Function(d) Dialog("style.display") = "none")
        Driver.SwitchTo().Frame("shell_frame")
        ' The grid's refresh function writes its message into the body of shell_frame.
        Assert.Equal("Document successfully added.", Driver.FindElement(By.TagName("body")).Text)
    End Sub

    <Fact>
    Public Sub CancelClosesTheDialog()
        Driver.FindElement(By.Id("CancelButton")).Click()

        Wait.Until(Function(d) Dialog("style.display") = "none")
    End Sub

    Private Function ExpectedAlert() As IAlert
        Try
            Return Driver.SwitchTo().Alert()
        Catch ex As NoAlertPresentException
            ' Returning Nothing rather than throwing lets the wait try again.
            Return Nothing
        End Try
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The browser is shut down first because it still holds the profile inside Folder.
        Driver.Quit()
        Directory.Delete(Folder, True)
    End Sub
End Class
