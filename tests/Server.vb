Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Net.Sockets
Imports System.Text.RegularExpressions
Imports Xunit

' Starts the dialog with the start script on a free port and a fresh database (the tests replace
' src/App_Data/passwords.db), with one list and three passwords, two of them sharing a LinkID.
Public Class Server
    Implements IDisposable

    Public ReadOnly Address As String
    Private ReadOnly Database As String
    Private ReadOnly Start As Process

    Public Sub New()
        Dim Root As String = AppContext.BaseDirectory
        Do Until File.Exists(Path.Combine(Root, "start"))
            Root = Path.GetDirectoryName(Root)
        Loop
        Database = Path.Combine(Root, "src", "App_Data", "passwords.db")
        For Each Name As String In Directory.GetFiles(Path.GetDirectoryName(Database), "passwords.db*")
            File.Delete(Name)
        Next

        Dim Listener As New TcpListener(IPAddress.Loopback, 0)
        Listener.Start()
        Dim Port As Integer = CType(Listener.LocalEndpoint, IPEndPoint).Port
        Listener.Stop()
        Address = "http://127.0.0.1:" & Port

        Dim Info As New ProcessStartInfo("bash", "start") With {.WorkingDirectory = Root}
        Info.Environment("PORT") = Port.ToString()
        Start = Process.Start(Info)

        Using Client As New HttpClient()
            Dim Deadline As DateTime = DateTime.Now.AddMinutes(3)
            Do
                Try
                    Client.GetAsync(Address & "/signin.ashx").Wait()
                    Exit Do
                Catch ex As AggregateException When DateTime.Now < Deadline AndAlso Not Start.HasExited
                    Threading.Thread.Sleep(500)
                End Try
            Loop
        End Using
        Sql("INSERT INTO PasswordLists VALUES (1, 'Servers'); INSERT INTO Passwords VALUES (1, 1, 'Web server', NULL), (2, 1, 'Database server', 'L1'), (3, 1, 'Mail server', 'L1');")
    End Sub

    ' Runs SQL with the sqlite3 shell on the program's database; the rows come back a line each.
    Public Function Sql(ByVal Query As String) As String
        Dim Info As New ProcessStartInfo("sqlite3") With {.RedirectStandardOutput = True}
        Info.ArgumentList.Add(Database)
        Info.ArgumentList.Add(Query)
        Using Shell As Process = Process.Start(Info)
            Dim Output As String = Shell.StandardOutput.ReadToEnd()
            Shell.WaitForExit()
            Assert.Equal(0, Shell.ExitCode)
            Return Output.Trim()
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Process.Start("kill", Start.Id.ToString()).WaitForExit()
        Start.WaitForExit()
    End Sub
End Class

<CollectionDefinition("Server")>
Public Class ServerCollection
    Implements ICollectionFixture(Of Server)
End Class

' One user's session over HTTP, as a browser sends it: the sign-in, the dialog, and Save.
Public Class Dialog
    Private ReadOnly Client As HttpClient
    Private ReadOnly Url As String
    Public Html As String

    Public Sub New(ByVal Server As Server, ByVal SignIn As String, ByVal Query As String)
        Client = New HttpClient() With {.BaseAddress = New Uri(Server.Address)}
        Client.DefaultRequestHeaders.UserAgent.ParseAdd("Mozilla/5.0 (X11; Linux x86_64) AppleWebKit/537.36 (KHTML, like Gecko) Chrome/156.0 Safari/537.36")
        Client.GetStringAsync("/signin.ashx?" & SignIn).Wait()
        Url = "/passwords/documents/adddocument.aspx?" & Query
        Html = Client.GetStringAsync(Url).Result
    End Sub

    ' Posts Save with these files in the upload control; the first one's name is the File Name.
    Public Function Save(ParamArray Files As (Name As String, Data As Byte())()) As String
        Dim Form As New MultipartFormDataContent()
        For Each Field As String In {"__VIEWSTATE", "__EVENTVALIDATION"}
            Form.Add(New StringContent(Regex.Match(Html, "id=""" & Field & """ value=""([^""]*)""").Groups(1).Value), Field)
        Next
        Form.Add(New StringContent("SaveButton"), "__EVENTTARGET")
        Form.Add(New StringContent(If(Files.Length > 0, Files(0).Name, "")), "DocumentName")
        Form.Add(New StringContent("Notes"), "Description")
        For Each File In Files
            Form.Add(New ByteArrayContent(File.Data), "AsyncUpload1", File.Name)
        Next
        Html = Client.PostAsync(Url, Form).Result.EnsureSuccessStatusCode().Content.ReadAsStringAsync().Result
        Return Html
    End Function

    ' The alerts that the last response shows, in order (the page's own scripts come before the form's fields).
    Public Function Alerts() As String()
        Return Regex.Matches(Html.Substring(Html.IndexOf("__EVENTVALIDATION")), "alert\(""([^""]*)""\);").Select(Function(m) m.Groups(1).Value).ToArray()
    End Function

    Public Function Closed() As Boolean
        Return Html.Contains("CloseAndRebind('Document successfully added.');")
    End Function
End Class
