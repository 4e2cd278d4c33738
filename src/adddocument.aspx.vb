' Uploads one or more files from AsyncUpload1 and stores them as documents, either against
' passwords or against a password list. The first load reads LinkID and the allowed extensions
' from the session. Clicking Save runs one of two save routines, chosen by the query string. Each
' routine reads every file into memory, checks its size against the session's MaxDocumentSize, and
' passes the bytes to Passwordstate.Document. If at least one document is stored and no check
' failed, the page registers a CloseAndRebind client script.
Imports System.Web.UI
Imports System.Data.OleDb
Imports System.Configuration
Imports System.Web.Configuration
Imports System.IO
Imports System.Web.HttpContext
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.Web.Mail
Imports System.Resources
Imports Telerik.Web.UI
Imports System.Web.UI.WebControls
Imports System.Security.Cryptography

Partial Class passwords_documents_adddocument
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Runs only on the first request, so a postback does not overwrite LinkID.Text or the
        ' upload control's extension list.
        If Page.IsPostBack = False Then
            Passwordstate.Common.QuerySessionStatus(Page.Request.Url.AbsolutePath)

            litHead.Text = Environment.NewLine & Passwordstate.Common.ReturnCSSStyling()

            ' A non-empty LinkID later makes the password path store the file against every
            ' password that shares this LinkID.
            LinkID.Text = Session("LinkID")

            ' An empty setting leaves the upload control's extensions unrestricted; otherwise a
            ' comma-separated value such as "pdf,docx" becomes two allowed extensions.
            If Session("AllowedDocumentTypes").ToString <> "" Then
                Dim AllowedTypes As String() = Session("AllowedDocumentTypes").Split(New Char() {","c})
                AsyncUpload1.AllowedFileExtensions = AllowedTypes
            End If

            Description.Focus()

        End If
    End Sub

    Protected Sub SaveButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        ' When the query value converts to True, the file goes to the password list; otherwise it
        ' goes to one or more passwords.
        If Request.QueryString("PasswordListDocument") = True Then
            SavePasswordListDocument()
        Else
            SavePasswordDocument()
        End If
    End Sub

    Sub SavePasswordDocument()
        Dim DocumentsAdded As Integer
        Dim FileSize As String = ""
        Dim DocumentTypeAllowed As Boolean = True

        DocumentsAdded = 0

        ' DocumentTypeAllowed is never reset inside the loop, so once a file fails the size check,
        ' the files after it in the same save are skipped as well.
        For Each File As UploadedFile In AsyncUpload1.UploadedFiles

            ' Get File Contents of File and place into a byte array
            Dim objData(File.ContentLength - 1) As Byte
            File.InputStream.Read(objData, 0, File.InputStream.Length)
            FileSize = File.ContentLength.ToString

            Dim FileSizeMB As Double = 0
            ' The byte count is converted to megabytes so it can be compared with the session
            ' limit, which is also in megabytes.
            FileSizeMB = Passwordstate.Common.ConvertBytes(FileSize, Passwordstate.convTo.Megabytes)

            ' Check if their administration allows for a max upload file size; -> 0 = no max file size
            If Session("MaxDocumentSize") <> "0" Then
                ' The session value is converted to a number for this comparison; with a limit of
                ' "10", a 12.5 MB file is rejected.
                If FileSizeMB > Session("MaxDocumentSize") Then
                    DocumentTypeAllowed = False
                    RadAjaxManager1.Alert("Maximum Allowed File Size of " & Session("MaxDocumentSize") & "MB Exceeded, preventing uploading of this document.")
                End If
            End If

            If DocumentTypeAllowed = True Then
                ' FileSize holds ContentLength as text, so "0" means a zero-byte file.
                If FileSize <> "0" Then ' Better double check after the allowed content lengths have been sorted out in IIS etc

                    If LinkID.Text <> "" Then

                        Dim PasswordList As String = ""
                        Dim Query As String = ""
                        Dim AffectedRecords As Integer = 0

                        Dim objConnection As OleDbConnection = New OleDbConnection("Provider=SQLNCLI11;" + ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
                        Dim objCommand As OleDbCommand = New OleDbCommand(Query, objConnection)
                        objConnection.Open()

                        Query = "SELECT Passwords.PasswordID, Passwords.Title, PasswordLists.PasswordList, Passwords.PasswordListID "
                        Query = Query + "FROM [Passwords] "
                        Query = Query + "INNER JOIN [PasswordLists] ON PasswordLists.PasswordListID = Passwords.PasswordListID "
                        ' Selects every password with the given LinkID, together with its list
                        ' name and list ID, so linked copies each receive the document.
                        Query = Query + "WHERE (Passwords.LinkID = ?)"

                        objCommand = New OleDbCommand(Query, objConnection)
                        objCommand.Parameters.AddWithValue("LinkID", LinkID.Text)

                        Dim objDataReader As OleDbDataReader = objCommand.ExecuteReader

                        If objDataReader.HasRows Then
                            While objDataReader.Read
                                ' The count grows once per matching password, not once per file,
                                ' so if no password matches, the count stays 0 and the "not
                                ' selected" alert is shown.
                                DocumentsAdded = DocumentsAdded + 1
                                ' The same byte array and the same description and name are
                                ' uploaded for each linked password.
                                Passwordstate.Document.UploadDocument(objDataReader("PasswordID"), objDataReader("PasswordListID"), objDataReader("Title"), objDataReader("PasswordList"), Description.Text, DocumentName.Text, objData, File.ContentLength)
                            End While
                        End If

                        objDataReader.Dispose()
                        objCommand.Dispose()
                        objConnection.Dispose()

                    Else
                        DocumentsAdded = DocumentsAdded + 1
                        ' Without a LinkID, the target password comes from session values
                        ' describing the current password.
                        Passwordstate.Document.UploadDocument(Session("PasswordID"), Session("PasswordListID"), Session("Title"), Session("PasswordList"), Description.Text, DocumentName.Text, objData, File.ContentLength)
                    End If

                Else
                    RadAjaxManager1.Alert("You cannot upload an empty document")
                End If
            End If

        Next

        ' DocumentTypeAllowed and FileSize reflect all files checked so far and the last file
        ' only, so a rejected file suppresses the close script even when other documents were
        ' stored.
        If DocumentsAdded > 0 Then

            If DocumentTypeAllowed = True Then
                If FileSize <> "0" Then
                    Dim strScript As String = "CloseAndRebind('Document successfully added.');"
                    ScriptManager.RegisterStartupScript(Me, Me.GetType(), "CloseWindow", strScript, True)
                End If
            End If

        Else
            RadAjaxManager1.Alert("You have not selected any documents to upload.")
        End If
    End Sub

    Sub SavePasswordListDocument()

        Dim DocumentsAdded As Integer
        Dim FileSize As String = ""
        Dim DocumentTypeAllowed As Boolean = True

        DocumentsAdded = 0

        For Each File As UploadedFile In AsyncUpload1.UploadedFiles

            ' Get File Contents of File and place into a byte array
            Dim objData(File.ContentLength - 1) As Byte
            File.InputStream.Read(objData, 0, File.InputStream.Length)
            FileSize = File.ContentLength.ToString

            Dim FileSizeMB As Double = 0
            FileSizeMB = Passwordstate.Common.ConvertBytes(FileSize, Passwordstate.convTo.Megabytes)

            ' Check if their administration allows for a max upload file size; -> 0 = no max file size
            If Session("MaxDocumentSize") <> "0" Then
                If FileSizeMB > Session("MaxDocumentSize") Then
                    DocumentTypeAllowed = False
                    RadAjaxManager1.Alert("Maximum Allowed File Size of " & Session("MaxDocumentSize") & "MB Exceeded, preventing uploading of this document.")
                End If
            End If

            If DocumentTypeAllowed = True Then
                If FileSize <> "0" Then
                    DocumentsAdded = DocumentsAdded + 1
                    ' The Folder query value is passed through unchanged to the list upload.
                    Passwordstate.Document.UploadPasswordListDocument(Session("PasswordListID"), Session("PasswordList"), Description.Text, DocumentName.Text, objData, File.ContentLength, Request.QueryString("Folder"))
                Else
                    ' Clearing the flag here means an empty file also stops later files and blocks
                    ' the close script.
                    DocumentTypeAllowed = False
                    RadAjaxManager1.Alert("You cannot upload an empty document")
                End If
            End If

        Next

        If DocumentsAdded > 0 Then

            ' No FileSize check is needed here, because an empty file has already cleared
            ' DocumentTypeAllowed.
            If DocumentTypeAllowed = True Then
                Dim strScript As String = "CloseAndRebind('Document successfully added.');"
                ScriptManager.RegisterStartupScript(Me, Me.GetType(), "CloseWindow", strScript, True)
            End If

        Else
            RadAjaxManager1.Alert("You have not selected any documents to upload.")
        End If
    End Sub

End Class
