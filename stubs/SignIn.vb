' Stand-in for the rest of the password manager that the dialog lives in: its sign-in, and the
' password screen that opens the dialog in a pop-up window and refreshes its grid afterwards.
' /signin.ashx?PasswordID=N signs in for a password, ?PasswordListID=N&Folder=True|False for a list.
Imports System.Configuration
Imports System.Data.OleDb
Imports System.Web
Imports System.Web.SessionState

Public Class SignIn
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return False
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim Request As HttpRequest = context.Request
        Dim Session As HttpSessionState = context.Session
        Dim DialogUrl As String = ""

        Dim objConnection As OleDbConnection = New OleDbConnection("Provider=SQLNCLI11;" + ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
        objConnection.Open()
        Session.Clear()

        Dim Found As Boolean
        If Request("PasswordID") <> "" Then
            Found = FillSession(Session, objConnection, "SELECT Passwords.PasswordID, Passwords.Title, Passwords.LinkID, PasswordLists.PasswordListID, PasswordLists.PasswordList FROM [Passwords] INNER JOIN [PasswordLists] ON PasswordLists.PasswordListID = Passwords.PasswordListID WHERE (Passwords.PasswordID = ?)", Request("PasswordID"), "PasswordID", "Title", "LinkID", "PasswordListID", "PasswordList")
            DialogUrl = "/passwords/documents/adddocument.aspx?PasswordListDocument=False"
        ElseIf Request("PasswordListID") <> "" Then
            Found = FillSession(Session, objConnection, "SELECT PasswordListID, PasswordList FROM [PasswordLists] WHERE (PasswordListID = ?)", Request("PasswordListID"), "PasswordListID", "PasswordList")
            DialogUrl = "/passwords/documents/adddocument.aspx?PasswordListDocument=True&Folder=" & HttpUtility.UrlEncode(Request("Folder"))
        End If
        FillSession(Session, objConnection, "SELECT AllowedDocumentTypes, MaxDocumentSize FROM [SystemSettings]", Nothing, "AllowedDocumentTypes", "MaxDocumentSize")
        objConnection.Dispose()

        If Not Found Then
            context.Response.StatusCode = 404
            context.Response.Write("Open /signin.ashx?PasswordID=N for a password, or /signin.ashx?PasswordListID=N&amp;Folder=True|False for a password list.")
            Return
        End If

        context.Response.Write("<!DOCTYPE html>" & vbCrLf &
            "<html><head><title>Passwords</title></head><body>" & vbCrLf &
            "<iframe name=""shell_frame"" id=""shell_frame"" style=""width: 100%; height: 60px; border: 0;"" srcdoc=""<body><script>function refreshPasswordsGrid(message) { document.body.textContent = message; }</script></body>""></iframe>" & vbCrLf &
            "<iframe id=""dialog"" style=""display: block; width: 640px; height: 400px;""></iframe>" & vbCrLf &
            "<script type=""text/javascript"">" & vbCrLf &
            "var dialog = document.getElementById('dialog');" & vbCrLf &
            "dialog.radWindow = { set_height: function (height) { dialog.style.height = height + 'px'; }, center: function () { dialog.style.margin = '0 auto'; }, close: function () { dialog.style.display = 'none'; } };" & vbCrLf &
            "dialog.src = " & HttpUtility.JavaScriptStringEncode(DialogUrl, True) & ";" & vbCrLf &
            "</script></body></html>")
    End Sub

    ' Copies the named columns of the row that the query finds (for ID, when there is one) into the
    ' session, DBNull as "".
    Private Function FillSession(ByVal Session As HttpSessionState, ByVal objConnection As OleDbConnection, ByVal Query As String, ByVal ID As Object, ByVal ParamArray Names As String()) As Boolean
        Dim objCommand As OleDbCommand = New OleDbCommand(Query, objConnection)
        If ID IsNot Nothing Then objCommand.Parameters.AddWithValue("ID", ID)
        Dim objDataReader As OleDbDataReader = objCommand.ExecuteReader
        Dim Found As Boolean = objDataReader.Read
        If Found Then
            For Each Name As String In Names
                Session(Name) = If(IsDBNull(objDataReader(Name)), "", objDataReader(Name))
            Next
        End If
        objDataReader.Dispose()
        objCommand.Dispose()
        Return Found
    End Function

End Class
