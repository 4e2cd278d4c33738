Imports System.Data.OleDb
Imports System.Configuration

Namespace Passwordstate

    ''' <summary>
    ''' Each upload writes two rows on one connection, the document first and then its audit row, so
    ''' the audit row is only written once the document insert has succeeded.
    ''' </summary>
    Public Class Document

        ''' <summary>
        ''' Stores one document for one password, with an audit row naming the document, the
        ''' password's title and its password list.
        ''' </summary>
        Public Shared Sub UploadDocument(ByVal PasswordID As Integer, ByVal PasswordListID As Integer, ByVal Title As String, ByVal PasswordList As String, ByVal Description As String, ByVal DocumentName As String, ByVal Data As Byte(), ByVal Length As Integer)
            ' The provider prefix is joined to the configured connection string.
            Dim objConnection As OleDbConnection = New OleDbConnection("Provider=SQLNCLI11;" + ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
            objConnection.Open()

            ' The placeholders are positional, so the values must be added below in exactly the
            ' column order named here.
            Dim Query As String = "INSERT INTO [PasswordDocuments] ([PasswordID], [DocumentName], [Description], [DocumentData], [DocumentSize]) VALUES (?, ?, ?, ?, ?)"
            Dim objCommand As OleDbCommand = New OleDbCommand(Query, objConnection)
            ' The parameter names are labels only. Swapping two AddWithValue lines would store
            ' each value in the other's column.
            objCommand.Parameters.AddWithValue("PasswordID", PasswordID)
            objCommand.Parameters.AddWithValue("DocumentName", DocumentName)
            objCommand.Parameters.AddWithValue("Description", Description)
            objCommand.Parameters.AddWithValue("DocumentData", Data)
            ' DocumentSize is stored as the caller's Length, not worked out from Data, so the two
            ' can differ if a caller passes them that way.
            objCommand.Parameters.AddWithValue("DocumentSize", Length)
            objCommand.ExecuteNonQuery()
            objCommand.Dispose()

            ' The audit row reuses the connection that is still open, and the connection is
            ' disposed only after it. For example, notes.txt on 'Web server' in 'Servers' gives
            ' "Document 'notes.txt' added to the password 'Web server' in the password list
            ' 'Servers'."
            AddAuditRecord(objConnection, PasswordListID, PasswordID, "Document '" & DocumentName & "' added to the password '" & Title & "' in the password list '" & PasswordList & "'.")
            objConnection.Dispose()
        End Sub

        ''' <summary>
        ''' Stores one document for a password list; Folder is "True" when the list is a folder, and
        ''' anything else, missing included, is False.
        ''' </summary>
        Public Shared Sub UploadPasswordListDocument(ByVal PasswordListID As Integer, ByVal PasswordList As String, ByVal Description As String, ByVal DocumentName As String, ByVal Data As Byte(), ByVal Length As Integer, ByVal Folder As String)
            ' Boolean.TryParse ignores case and surrounding spaces, so "true" also gives True. On
            ' Nothing or any other text it returns False and sets IsFolder to False.
            Dim IsFolder As Boolean = False
            Boolean.TryParse(Folder, IsFolder)

            Dim objConnection As OleDbConnection = New OleDbConnection("Provider=SQLNCLI11;" + ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
            objConnection.Open()

            Dim Query As String = "INSERT INTO [PasswordListDocuments] ([PasswordListID], [DocumentName], [Description], [DocumentData], [DocumentSize], [Folder]) VALUES (?, ?, ?, ?, ?, ?)"
            Dim objCommand As OleDbCommand = New OleDbCommand(Query, objConnection)
            objCommand.Parameters.AddWithValue("PasswordListID", PasswordListID)
            objCommand.Parameters.AddWithValue("DocumentName", DocumentName)
            objCommand.Parameters.AddWithValue("Description", Description)
            objCommand.Parameters.AddWithValue("DocumentData", Data)
            objCommand.Parameters.AddWithValue("DocumentSize", Length)
            objCommand.Parameters.AddWithValue("Folder", IsFolder)
            objCommand.ExecuteNonQuery()
            objCommand.Dispose()

            ' DBNull.Value stores a NULL PasswordID, which marks the audit row as belonging to the
            ' list rather than to one password.
            AddAuditRecord(objConnection, PasswordListID, DBNull.Value, "Document '" & DocumentName & "' added to the password list '" & PasswordList & "'.")
            objConnection.Dispose()
        End Sub

        ''' <summary>
        ''' The caller owns objConnection and must have opened it, and the caller disposes it
        ''' afterwards. PasswordID is an Object so that it can carry either an Integer or
        ''' DBNull.Value.
        ''' </summary>
        Private Shared Sub AddAuditRecord(ByVal objConnection As OleDbConnection, ByVal PasswordListID As Integer, ByVal PasswordID As Object, ByVal Description As String)
            Dim objCommand As OleDbCommand = New OleDbCommand("INSERT INTO [Auditing] ([PasswordListID], [PasswordID], [Description]) VALUES (?, ?, ?)", objConnection)
            objCommand.Parameters.AddWithValue("PasswordListID", PasswordListID)
            objCommand.Parameters.AddWithValue("PasswordID", PasswordID)
            objCommand.Parameters.AddWithValue("Description", Description)
            objCommand.ExecuteNonQuery()
            objCommand.Dispose()
        End Sub

    End Class

End Namespace
