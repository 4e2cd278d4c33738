Imports System.Net
Imports System.Net.Http
Imports System.Text
Imports Xunit

''' <summary>
''' Every test in the Server collection shares one running server and database, and xUnit runs
''' classes of one collection one at a time.
''' </summary>
<Collection("Server")>
Public Class DialogTests
    Private ReadOnly Server As Server
    Private Shared ReadOnly Text As Byte() = Encoding.ASCII.GetBytes("hello")
    ''' <summary>
    ''' The array holds 1572864 bytes, which is 1572864 / 1024 / 1024 = 1.5 MB.
    ''' </summary>
    Private Shared ReadOnly OneAndAHalfMB As Byte() = New Byte(1572863) {}
    Private Const NoDocuments As String = "You have not selected any documents to upload."

    Public Sub New(ByVal Server As Server)
        Me.Server = Server
        ' xUnit creates a new instance for each test, so every test starts with no documents or
        ' audit rows, no type or size limit, and no CSS.
        Server.Sql("DELETE FROM PasswordDocuments; DELETE FROM PasswordListDocuments; DELETE FROM Auditing; UPDATE SystemSettings SET AllowedDocumentTypes = '', MaxDocumentSize = 0, CSSStyling = '';")
    End Sub

    <Fact>
    Public Sub OpeningTheDialogStylesItLimitsTheTypesAndFocusesDescription()
        Server.Sql("UPDATE SystemSettings SET AllowedDocumentTypes = 'txt, pdf', CSSStyling = '.title { color: #123456; }';")
        Dim Html As String = New Dialog(Server, "PasswordID=1", "PasswordListDocument=False").Html

        ' The index of the style element must lie between 0 and the position of </head>, which
        ' proves the style is present and sits in the head.
        Assert.InRange(Html.IndexOf("<style type=""text/css"">.title { color: #123456; }</style>"), 0, Html.IndexOf("</head>"))
        ' The setting is split on commas as stored, so " pdf" keeps its leading space.
        Assert.Contains("allowed = [""txt"","" pdf""]", Html)
        Assert.Contains("WebForm_AutoFocus('Description')", Html)
    End Sub

    <Fact>
    Public Sub ANewSessionIsSentToTheSignInPage()
        Using Client As New HttpClient(New HttpClientHandler() With {.AllowAutoRedirect = False})
            Dim Response As HttpResponseMessage = Client.GetAsync(Server.Address & "/passwords/documents/adddocument.aspx?PasswordListDocument=False").Result
            Assert.Equal(HttpStatusCode.Found, Response.StatusCode)
            ' The ReturnUrl holds only the encoded path. The query string is not part of it.
            Assert.Equal("/signin.ashx?ReturnUrl=%2fpasswords%2fdocuments%2fadddocument.aspx", Response.Headers.Location.OriginalString)
        End Using
    End Sub

    <Fact>
    Public Sub SaveStoresTheDocumentForThePasswordWithAnAuditRow()
        Dim Dialog As New Dialog(Server, "PasswordID=1", "PasswordListDocument=False")
        Dialog.Save(("notes.txt", Text))

        Assert.True(Dialog.Closed())
        ' Casting the blob to text reads back "hello", and its size of 5 matches the Text bytes.
        Assert.Equal("1|notes.txt|Notes|5|hello", Server.Sql("SELECT PasswordID, DocumentName, Description, DocumentSize, CAST(DocumentData AS TEXT) FROM PasswordDocuments;"))
        Assert.Equal("1|1|Document 'notes.txt' added to the password 'Web server' in the password list 'Servers'.", Server.Sql("SELECT PasswordListID, PasswordID, Description FROM Auditing;"))
    End Sub

    <Fact>
    Public Sub SaveForALinkedPasswordStoresOneCopyForEachPasswordSharingTheLinkID()
        ' Passwords 2 and 3 share LinkID 'L1' in the seeded data.
        Dim Dialog As New Dialog(Server, "PasswordID=2", "PasswordListDocument=False")
        Dialog.Save(("notes.txt", Text))

        Assert.True(Dialog.Closed())
        Assert.Equal("2" & vbLf & "3", Server.Sql("SELECT PasswordID FROM PasswordDocuments ORDER BY PasswordID;"))
        Assert.Equal("2" & vbLf & "3", Server.Sql("SELECT PasswordID FROM Auditing ORDER BY PasswordID;"))
    End Sub

    <Fact>
    Public Sub SaveToThePasswordListStoresItWithTheFolderFlag()
        Dim Dialog As New Dialog(Server, "PasswordListID=1&Folder=True", "PasswordListDocument=True&Folder=True")
        Dialog.Save(("plan.txt", Text))

        Assert.True(Dialog.Closed())
        Assert.Equal("1|plan.txt|Notes|5|1", Server.Sql("SELECT PasswordListID, DocumentName, Description, DocumentSize, Folder FROM PasswordListDocuments;"))
        ' The empty field between the pipes is the NULL PasswordID of a list-level audit row.
        Assert.Equal("1||Document 'plan.txt' added to the password list 'Servers'.", Server.Sql("SELECT PasswordListID, PasswordID, Description FROM Auditing;"))
    End Sub

    <Fact>
    Public Sub TheFolderFlagIsFalseWhenFalseOrMissing()
        Call New Dialog(Server, "PasswordListID=1&Folder=False", "PasswordListDocument=True&Folder=False").Save(("plan.txt", Text))
        Call New Dialog(Server, "PasswordListID=1", "PasswordListDocument=True").Save(("plan.txt", Text))

        ' Both "False" and a missing Folder value store 0.
        Assert.Equal("0" & vbLf & "0", Server.Sql("SELECT Folder FROM PasswordListDocuments;"))
    End Sub

    <Fact>
    Public Sub OversizedEmptyOrMissingFilesAreRefusedWithAnAlertAndTheDialogStaysOpen()
        ' With a limit of 1 MB, the 1.5 MB file goes over it.
        Server.Sql("UPDATE SystemSettings SET MaxDocumentSize = 1;")
        Dim Dialog As New Dialog(Server, "PasswordID=1", "PasswordListDocument=False")

        Dialog.Save(("big.txt", OneAndAHalfMB))
        ' The refused file is also dropped from the upload, so the check for no documents raises
        ' its alert as well.
        Assert.Equal({"Maximum Allowed File Size of 1MB Exceeded, preventing uploading of this document.", NoDocuments}, Dialog.Alerts())
        Assert.False(Dialog.Closed())

        Dialog.Save(("empty.txt", New Byte() {}))
        Assert.Equal({"You cannot upload an empty document", NoDocuments}, Dialog.Alerts())
        Assert.False(Dialog.Closed())

        ' Posting with no files gives only the alert for no documents.
        Dialog.Save()
        Assert.Equal({NoDocuments}, Dialog.Alerts())
        Assert.False(Dialog.Closed())

        Assert.Equal("0", Server.Sql("SELECT COUNT(*) FROM PasswordDocuments;"))
    End Sub

    <Fact>
    Public Sub MaxDocumentSizeIsInMegabytesAndZeroSetsNoLimit()
        Server.Sql("UPDATE SystemSettings SET MaxDocumentSize = 2;")
        ' Here 1.5 MB is under the 2 MB limit, so the page closes and rebinds the grid.
        Assert.True(New Dialog(Server, "PasswordID=1", "PasswordListDocument=False").Save(("big.txt", OneAndAHalfMB)).Contains("CloseAndRebind("))
        Server.Sql("UPDATE SystemSettings SET MaxDocumentSize = 0;")
        Assert.True(New Dialog(Server, "PasswordID=1", "PasswordListDocument=False").Save(("big.txt", OneAndAHalfMB)).Contains("CloseAndRebind("))

        ' Both saves stored the full 1572864 bytes.
        Assert.Equal("1572864" & vbLf & "1572864", Server.Sql("SELECT DocumentSize FROM PasswordDocuments;"))
    End Sub

    ' The setting is split on commas exactly as stored, so " doc" keeps its space and matches no
    ' file; an entry matches with or without its dot, case aside.
    <Fact>
    Public Sub AllowedTypesAreSplitAsStoredAndMatchedWithOrWithoutTheDot()
        ' The setting gives the entries ".TXT", "pdf" and " doc".
        Server.Sql("UPDATE SystemSettings SET AllowedDocumentTypes = '.TXT,pdf, doc';")
        Dim Dialog As New Dialog(Server, "PasswordID=1", "PasswordListDocument=False")

        ' The extension ".txt" equals ".TXT" once case is ignored.
        Dialog.Save(("notes.txt", Text))
        Assert.True(Dialog.Closed())
        ' The extension ".PDF" equals "." followed by "pdf" once case is ignored.
        Dialog.Save(("plan.PDF", Text))
        Assert.True(Dialog.Closed())
        ' The extension ".doc" matches neither " doc" nor ". doc", so the file is dropped and
        ' nothing is saved.
        Dialog.Save(("letter.doc", Text))
        Assert.Equal({NoDocuments}, Dialog.Alerts())

        ' Ordering by DocumentID lists the two stored documents in the order they were saved.
        Assert.Equal("notes.txt" & vbLf & "plan.PDF", Server.Sql("SELECT DocumentName FROM PasswordDocuments ORDER BY DocumentID;"))
    End Sub
End Class
