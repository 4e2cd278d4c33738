Imports System.Web
Imports System.Web.Security
Imports System.Data.OleDb
Imports System.Configuration

Namespace Passwordstate

    Public Enum convTo
        Megabytes
    End Enum

    Public Class Common

        ''' <summary>
        ''' A new session (expired, or never signed in) is sent to the sign-in page, which returns
        ''' to Path afterwards. The request ends there.
        ''' </summary>
        Public Shared Sub QuerySessionStatus(ByVal Path As String)
            If HttpContext.Current.Session.IsNewSession Then
                HttpContext.Current.Response.Redirect(FormsAuthentication.LoginUrl & "?ReturnUrl=" & HttpUtility.UrlEncode(Path), True)
            End If
        End Sub

        ''' <summary>
        ''' The site's own CSS from the system settings, as a style element for the page's head.
        ''' </summary>
        Public Shared Function ReturnCSSStyling() As String
            Dim CSSStyling As String = ""

            Dim objConnection As OleDbConnection = New OleDbConnection("Provider=SQLNCLI11;" + ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
            objConnection.Open()

            Dim objCommand As OleDbCommand = New OleDbCommand("SELECT [CSSStyling] FROM [SystemSettings]", objConnection)
            Dim objDataReader As OleDbDataReader = objCommand.ExecuteReader

            If objDataReader.Read Then
                CSSStyling = objDataReader("CSSStyling").ToString
            End If

            objDataReader.Dispose()
            objCommand.Dispose()
            objConnection.Dispose()

            Return "<style type=""text/css"">" & CSSStyling & "</style>"
        End Function

        Public Shared Function ConvertBytes(ByVal Bytes As Double, ByVal ConvertTo As convTo) As Double
            Return Bytes / 1024 / 1024
        End Function

    End Class

End Namespace
