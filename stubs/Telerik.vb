' Stand-in for the Telerik.Web.UI controls that the dialog uses (commercial, served by no
' registry): only the members that the page sets or calls, rendered as plain ASP.NET controls.
Imports System.IO
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.Script.Serialization

Namespace Telerik.Web.UI

    Public Class RadCodeBlock
        Inherits Control
    End Class

    Public Class RadScriptBlock
        Inherits Control
    End Class

    Public Class RadAjaxPanel
        Inherits Panel
    End Class

    ' A ScriptManager, so that the page's pageLoad runs; $telerik.$ is the page's jQuery.
    Public Class RadScriptManager
        Inherits ScriptManager

        Protected Overrides Sub OnPreRender(ByVal e As EventArgs)
            MyBase.OnPreRender(e)
            Page.ClientScript.RegisterClientScriptBlock(GetType(RadScriptManager), "telerik", "var $telerik = { $: jQuery };", True)
        End Sub
    End Class

    Public Class RadAjaxManager
        Inherits WebControl

        Private Alerts As Integer

        ' Each call is its own alert, shown in order when the response loads.
        Public Sub Alert(ByVal Text As String)
            Alerts = Alerts + 1
            Page.ClientScript.RegisterStartupScript(GetType(RadAjaxManager), "Alert" & Alerts, "alert(" & HttpUtility.JavaScriptStringEncode(Text, True) & ");", True)
        End Sub
    End Class

    Public Class UploadedFile
        Private ReadOnly File As HttpPostedFile

        Friend Sub New(ByVal File As HttpPostedFile)
            Me.File = File
        End Sub

        Public ReadOnly Property ContentLength As Integer
            Get
                Return File.ContentLength
            End Get
        End Property

        Public ReadOnly Property InputStream As Stream
            Get
                Return File.InputStream
            End Get
        End Property
    End Class

    ' A file input. Choosing a file calls OnClientFileSelected and OnClientFileUploaded, or
    ' OnClientValidationFailed when its extension is not allowed; the posted files come back
    ' in UploadedFiles.
    Public Class RadAsyncUpload
        Inherits WebControl

        Public Property Skin As String
        Public Property MaxFileInputsCount As Integer
        Public Property TemporaryFileExpiration As TimeSpan
        Public Property OnClientFileSelected As String
        Public Property OnClientFileUploaded As String
        Public Property OnClientFileUploadFailed As String
        Public Property OnClientValidationFailed As String

        ' Kept in view state, since the page sets it on the first request only. Nothing allows
        ' every type.
        Public Property AllowedFileExtensions As String()
            Get
                Return ViewState("AllowedFileExtensions")
            End Get
            Set(ByVal Value As String())
                ViewState("AllowedFileExtensions") = Value
            End Set
        End Property

        ' An entry matches the extension with or without its dot, case aside.
        Private Function IsAllowed(ByVal FileName As String) As Boolean
            If AllowedFileExtensions Is Nothing Then Return True
            Dim Extension As String = Path.GetExtension(FileName)
            For Each Allowed As String In AllowedFileExtensions
                If String.Equals(Extension, Allowed, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(Extension, "." & Allowed, StringComparison.OrdinalIgnoreCase) Then Return True
            Next
            Return False
        End Function

        Public ReadOnly Property UploadedFiles As List(Of UploadedFile)
            Get
                Dim Files As New List(Of UploadedFile)
                For i As Integer = 0 To Page.Request.Files.Count - 1
                    Dim File As HttpPostedFile = Page.Request.Files(i)
                    If Page.Request.Files.AllKeys(i) = UniqueID AndAlso File.FileName <> "" AndAlso IsAllowed(File.FileName) Then Files.Add(New UploadedFile(File))
                Next
                Return Files
            End Get
        End Property

        Protected Overrides Sub OnPreRender(ByVal e As EventArgs)
            MyBase.OnPreRender(e)
            Page.Form.Enctype = "multipart/form-data"
        End Sub

        Protected Overrides Sub Render(ByVal writer As HtmlTextWriter)
            Dim Json As New JavaScriptSerializer()
            writer.Write("<input type=""file"" id=""" & ClientID & """ name=""" & UniqueID & """ />")
            writer.Write("<script type=""text/javascript"">document.getElementById(" & Json.Serialize(ClientID) & ").onchange = function () {" &
                " var input = this, allowed = " & Json.Serialize(AllowedFileExtensions) & ", name = input.value.replace(/^.*[\\\/]/, '');" &
                " var extension = name.lastIndexOf('.') < 0 ? '' : name.substring(name.lastIndexOf('.')).toLowerCase();" &
                " var sender = { get_allowedFileExtensions: function () { return allowed; } }, args = { get_fileName: function () { return name; } };" &
                " var call = function (handler) { if (window[handler]) window[handler](sender, args); };" &
                " if (!name) return;" &
                " if (allowed && !allowed.some(function (a) { a = a.toLowerCase(); return extension == a || extension == '.' + a; })) { input.value = ''; call(" & Json.Serialize(OnClientValidationFailed) & "); return; }" &
                " call(" & Json.Serialize(OnClientFileSelected) & "); call(" & Json.Serialize(OnClientFileUploaded) & "); };</script>")
        End Sub
    End Class

End Namespace
