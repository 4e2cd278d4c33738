Option Strict On
Option Explicit On

Imports System.Reflection
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class passwords_documents_adddocument_aspx
    Inherits Global.passwords_documents_adddocument

    Private Shared __initialized As Boolean

    Private Shared __fileDependencies As Object

    Private Shared __PageInspector_SetTraceDataMethod As MethodInfo = __PageInspector_LoadHelper("SetTraceData")

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/passwords/documents/adddocument.aspx"
        If Not __initialized Then
            Dim dependencies(1) As String
            dependencies(0) = "~/passwords/documents/adddocument.aspx"
            dependencies(1) = "~/passwords/documents/adddocument.aspx.vb"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
        Me.Server.ScriptTimeout = 30000000
    End Sub

    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control2() As LiteralControl
        Dim ctrl As New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf)
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 215, 68, True})
        Return ctrl
    End Function

    Private Shared Function __PageInspector_LoadHelper(ByVal helperName As String) As MethodInfo
        Dim helperType As Type = Type.GetType("Microsoft.VisualStudio.Web.PageInspector.Runtime.WebForms.TraceHelpers, Microsoft.VisualStudio.Web.PageInspector.Tracing, Version=15.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a", False, False)
        If helperType IsNot Nothing Then
            Return helperType.GetMethod(helperName)
        Else
            Return Nothing
        End If
    End Function

    Private Sub __PageInspector_SetTraceData(ByVal parameters As Object())
        If __PageInspector_SetTraceDataMethod IsNot Nothing Then
            __PageInspector_SetTraceDataMethod.Invoke(Nothing, parameters)
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control3() As HtmlLink
        Dim ctrl As New HtmlLink()
        ctrl.Href = "~/App_Themes/stylesheet-8000.css"
        CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 317, 81, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control4() As LiteralControl
        Dim ctrl As New LiteralControl(vbCrLf &
            "<script type=""text/javascript"" src=""/App_JScript/jquery-3.3.1.min.js""></script>" & vbCrLf &
            "<script type=""text/javascript"" src=""/App_JScript/cs_library-8397.min.js""></script>" & vbCrLf &
            "    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 398, 171, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As HtmlTitle
        Dim ctrl As New HtmlTitle()
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 569, 15, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllitHead() As Literal
        Dim ctrl As New Literal()
        Me.litHead = ctrl
        ctrl.ID = "litHead"
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 586, 43, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control6() As LiteralControl
        Dim ctrl As New LiteralControl(vbCrLf &
            "    <style type=""text/css"">" & vbCrLf &
            "    html,body,form " & vbCrLf &
            "    { " & vbCrLf &
            "    /* We need to change the autoflow here compare to stylesheet-7000.css as we are using a table to wrap all content so the Password Strength image will scroll with the page. " & vbCrLf &
            "        To ensure the image scrolls we need 'position: absolute' on the wrapping table */" & vbCrLf &
            "    overflow: auto; " & vbCrLf &
            "    padding: 0;" & vbCrLf &
            "    margin: 0;" & vbCrLf &
            "    height: 100%; " & vbCrLf &
            "    }" & vbCrLf &
            "    " & vbCrLf &
            "    .RadUpload .ruFakeInput" & vbCrLf &
            "    {" & vbCrLf &
            "      width: 305px !important;" & vbCrLf &
            "    }" & vbCrLf &
            "</style>" & vbCrLf)
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 629, 502, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control7() As LiteralControl
        Dim ctrl As New LiteralControl(vbCrLf &
            "<script type=""text/javascript"">" & vbCrLf &
            vbCrLf &
            "    function pageLoad() {" & vbCrLf &
            vbCrLf &
            "        ResizeWindow();" & vbCrLf &
            "    }" & vbCrLf &
            vbCrLf &
            "    //Automatically resize the window based on the different browser types" & vbCrLf &
            "    function ResizeWindow() {" & vbCrLf &
            "        //Get the Rad Window" & vbCrLf &
            "        var oWindow = GetRadWindow();" & vbCrLf &
            "        var BrowserHeight = $(window.top).height();" & vbCrLf &
            vbTab & "    var x = $('#innerPageContainer').outerHeight();" & vbCrLf &
            vbTab & "    var requiredHeight = x + 95; //Add extra height for the footer" & vbCrLf &
            vbCrLf &
            vbTab & "    if (requiredHeight > BrowserHeight) {" & vbCrLf &
            vbTab & "        //Since the RadWindow is higher than the browser window, we need to allow overflow to occur" & vbCrLf &
            vbTab & "        changecss('html', 'overflow', 'auto')" & vbCrLf &
            vbTab & "        changecss('body', 'overflow', 'auto')" & vbCrLf &
            vbTab & "        changecss('form', 'overflow', 'auto')" & vbCrLf &
            vbTab & "        $('#innerPageContainer').height(requiredHeight); //Give the innerpage a little more height so we can see the entire page when scrolling occurs" & vbCrLf &
            vbTab & "        oWindow.set_height(BrowserHeight - 20);" & vbCrLf &
            vbTab & "    }" & vbCrLf &
            vbTab & "    else {" & vbCrLf &
            vbTab & "        oWindow.set_height(requiredHeight);" & vbCrLf &
            vbTab & "    }" & vbCrLf &
            vbCrLf &
            vbTab & "    oWindow.center();" & vbCrLf &
            "    }" & vbCrLf &
            vbCrLf &
            "    //This code is used to provide a reference to the radwindow ""wrapper""" & vbCrLf &
            "    function GetRadWindow() {" & vbCrLf &
            "        var oWindow = null;" & vbCrLf &
            "        if (window.radWindow) oWindow = window.radWindow; //Will work in Moz in all cases, including clasic dialog" & vbCrLf &
            "        else if (window.frameElement.radWindow) oWindow = window.frameElement.radWindow; //IE (and Moz as well)" & vbCrLf &
            "        return oWindow;" & vbCrLf &
            "    }" & vbCrLf &
            vbCrLf &
            "    function Cancel_Clicked() {" & vbCrLf &
            "        var oWindow = GetRadWindow();" & vbCrLf &
            "        oWindow.close(""Confirmed"");" & vbCrLf &
            "    }" & vbCrLf &
            vbCrLf &
            vbCrLf &
            "    function CloseAndRebind(popupMessage) {" & vbCrLf &
            vbCrLf &
            "        top.frames['shell_frame'].refreshPasswordsGrid(popupMessage);" & vbCrLf &
            vbCrLf &
            "        var oWindow = GetRadWindow();" & vbCrLf &
            "        oWindow.close(""Confirmed"");" & vbCrLf &
            "    } " & vbCrLf &
            "</script>" & vbCrLf)
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 1187, 1790, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRadCodeBlock1() As Telerik.Web.UI.RadCodeBlock
        Dim ctrl As New Telerik.Web.UI.RadCodeBlock()
        Me.RadCodeBlock1 = ctrl
        ctrl.ID = "RadCodeBlock1"
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(Me.__BuildControl__control7())
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 1131, 1869, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlHead1() As HtmlHead
        Dim ctrl As New HtmlHead("head")
        Me.Head1 = ctrl
        ctrl.ID = "Head1"
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(Me.__BuildControl__control3())
        parser.AddParsedSubObject(Me.__BuildControl__control4())
        parser.AddParsedSubObject(Me.__BuildControl__control5())
        parser.AddParsedSubObject(Me.__BuildControllitHead())
        parser.AddParsedSubObject(Me.__BuildControl__control6())
        parser.AddParsedSubObject(Me.__BuildControlRadCodeBlock1())
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 283, 2726, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control8() As LiteralControl
        Dim ctrl As New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 3009, 14, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control9() As LiteralControl
        Dim ctrl As New LiteralControl(vbCrLf)
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 3055, 2, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRadScriptManager1() As Telerik.Web.UI.RadScriptManager
        Dim ctrl As New Telerik.Web.UI.RadScriptManager()
        Me.RadScriptManager1 = ctrl
        ctrl.ID = "RadScriptManager1"
        ctrl.AsyncPostBackTimeout = 3600
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 3057, 119, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control10() As LiteralControl
        Dim ctrl As New LiteralControl(vbCrLf & "    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 3176, 6, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRadAjaxManager1() As Telerik.Web.UI.RadAjaxManager
        Dim ctrl As New Telerik.Web.UI.RadAjaxManager()
        Me.RadAjaxManager1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "RadAjaxManager1"
        CType(ctrl, IAttributeAccessor).SetAttribute("AsyncPostBackTimeout", "3600")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 3182, 172, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control11() As LiteralControl
        Dim ctrl As New LiteralControl(vbCrLf & "    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 3354, 6, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control12() As LiteralControl
        Dim ctrl As New LiteralControl(vbCrLf &
            vbCrLf &
            "        <script type=""text/javascript"">" & vbCrLf &
            "            var $ = $telerik.$;" & vbCrLf &
            "            var uploadsInProgress = 0;" & vbCrLf &
            vbCrLf &
            "            function onFileSelected(sender, args) {" & vbCrLf &
            "                if (!uploadsInProgress)" & vbCrLf &
            "                    $(""#SaveButton"").attr(""disabled"", ""disabled"");" & vbCrLf &
            vbCrLf &
            "                uploadsInProgress++;" & vbCrLf &
            "            }" & vbCrLf &
            vbCrLf &
            "            function onFileUploaded(sender, args) {" & vbCrLf &
            "                decrementUploadsInProgress();" & vbCrLf &
            "                document.getElementById(""DocumentName"").value = args.get_fileName();" & vbCrLf &
            "            }" & vbCrLf &
            vbCrLf &
            "            function onUploadFailed(sender, args) {" & vbCrLf &
            "                decrementUploadsInProgress();" & vbCrLf &
            "            }" & vbCrLf &
            vbCrLf &
            "            function decrementUploadsInProgress() {" & vbCrLf &
            "                uploadsInProgress--;" & vbCrLf &
            vbCrLf &
            "                if (!uploadsInProgress)" & vbCrLf &
            "                    $(""#SaveButton"").removeAttr(""disabled"");" & vbCrLf &
            "            }" & vbCrLf &
            vbCrLf &
            "            function OnClientValidationFailed(sender, args)" & vbCrLf &
            "             {" & vbCrLf &
            "              var fileExtention = args.get_fileName().substring(args.get_fileName().lastIndexOf('.') + 1, args.get_fileName().length);" & vbCrLf &
            "              if (args.get_fileName().lastIndexOf('.') != -1) {//this checks if the extension is correct" & vbCrLf &
            "                  if (sender.get_allowedFileExtensions().indexOf(fileExtention)) {" & vbCrLf &
            "                      alert(""Your Security Administrators of Passwordstate have prevented uploading these file types."");" & vbCrLf &
            "                  }" & vbCrLf &
            "              }" & vbCrLf &
            "            }" & vbCrLf &
            "        </script>    " & vbCrLf &
            "    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 3420, 1477, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRadScriptBlock1() As Telerik.Web.UI.RadScriptBlock
        Dim ctrl As New Telerik.Web.UI.RadScriptBlock()
        Me.RadScriptBlock1 = ctrl
        ctrl.ID = "RadScriptBlock1"
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(Me.__BuildControl__control12())
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 3360, 1562, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control13() As LiteralControl
        Dim ctrl As New LiteralControl(vbCrLf & vbCrLf & "<div id=""outerPageContainer"" class=""outerPageContainer"" style=""overflow: auto !important;"">" & vbCrLf & "        ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 4922, 105, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control14() As LiteralControl
        Dim ctrl As New LiteralControl(vbCrLf &
            "        <div id=""innerPageContainer"" class=""innerPageContainer"">" & vbCrLf &
            "     <div id=""paddingContainer"" class=""paddingContainer"">" & vbCrLf &
            "    <div class=""title"">")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 5127, 150, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlImage2() As Image
        Dim ctrl As New Image()
        Me.Image2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Image2"
        ctrl.ImageUrl = "~/images/black-document-16.png"
        ctrl.ImageAlign = ImageAlign.Baseline
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 5277, 104, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As LiteralControl
        Dim ctrl As New LiteralControl("&nbsp;Add New Document</div> " & vbCrLf &
            "    <div class=""line"" style=""width: 210px;""></div>  " & vbCrLf &
            "        <div style=""padding-left: 4px; padding-right: 4px;"">" & vbCrLf &
            "                        ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 5381, 171, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control16() As LiteralControl
        Dim ctrl As New LiteralControl(vbCrLf &
            "                        Please upload a new document by using the 'Select' button below, and specifying document properties as appropriate (documents are stored in the database)." & vbCrLf &
            "                        <br /><br />" & vbCrLf &
            "                        ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 5608, 244, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRadCodeBlock3() As Telerik.Web.UI.RadCodeBlock
        Dim ctrl As New Telerik.Web.UI.RadCodeBlock()
        Me.RadCodeBlock3 = ctrl
        ctrl.ID = "RadCodeBlock3"
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(Me.__BuildControl__control16())
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 5552, 323, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control17() As LiteralControl
        Dim ctrl As New LiteralControl(vbCrLf & vbTab & vbTab & "                 ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 5875, 21, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control18() As LiteralControl
        Dim ctrl As New LiteralControl(vbCrLf &
            "                            <legend>Document Properties : </legend>" & vbCrLf &
            vbCrLf &
            "                            <div style=""padding: 15px;"">" & vbCrLf &
            "                            " & vbCrLf &
            "                                ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 5974, 193, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control19() As LiteralControl
        Dim ctrl As New LiteralControl(vbCrLf & "                                    <div style=""float: left; width: 80px;"">")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 6226, 77, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlLabel1() As Label
        Dim ctrl As New Label()
        Me.Label1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label1"
        ctrl.Text = "File Name:"
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 6303, 68, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control20() As LiteralControl
        Dim ctrl As New LiteralControl("</div>" & vbCrLf & "                                    <div style=""float: left; width: 275px;"">")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 6371, 84, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDocumentName() As TextBox
        Dim ctrl As New TextBox()
        Me.DocumentName = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "DocumentName"
        ctrl.Width = New Unit(380, UnitType.Pixel)
        ctrl.MaxLength = 100
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 6455, 90, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control21() As LiteralControl
        Dim ctrl As New LiteralControl("</div>" & vbCrLf & "                                ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 6545, 40, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlFileNameDIV() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        Me.FileNameDIV = ctrl
        ctrl.ID = "FileNameDIV"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "height: 15px;")
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(Me.__BuildControl__control19())
        parser.AddParsedSubObject(Me.__BuildControlLabel1())
        parser.AddParsedSubObject(Me.__BuildControl__control20())
        parser.AddParsedSubObject(Me.__BuildControlDocumentName())
        parser.AddParsedSubObject(Me.__BuildControl__control21())
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 6167, 424, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control22() As LiteralControl
        Dim ctrl As New LiteralControl(vbCrLf &
            "                                <br />" & vbCrLf &
            "                                <div style=""float: left; width: 80px;"">")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 6591, 113, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlLabel7() As Label
        Dim ctrl As New Label()
        Me.Label7 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label7"
        ctrl.Text = "Description:"
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 6704, 70, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control23() As LiteralControl
        Dim ctrl As New LiteralControl("</div>" & vbCrLf & "                                <div style=""float: left; width: 275px;"">")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 6774, 80, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDescription() As TextBox
        Dim ctrl As New TextBox()
        Me.Description = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Description"
        ctrl.Width = New Unit(380, UnitType.Pixel)
        ctrl.MaxLength = 100
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 6854, 89, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control24() As LiteralControl
        Dim ctrl As New LiteralControl("</div>" & vbCrLf &
            "                                <br /><br />" & vbCrLf &
            "                                ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 6943, 86, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control25() As LiteralControl
        Dim ctrl As New LiteralControl(vbCrLf & "                                    <div style=""float: left; width: 80px;"">")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 7090, 77, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlLabel3() As Label
        Dim ctrl As New Label()
        Me.Label3 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label3"
        ctrl.Text = "Document:"
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 7167, 67, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control26() As LiteralControl
        Dim ctrl As New LiteralControl("</div>" & vbCrLf &
            "                                    <div style=""float: left; width: 275px;"">" & vbCrLf &
            vbTab & vbTab & vbTab & vbTab & vbTab & "                    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 7234, 111, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlAsyncUpload1() As Telerik.Web.UI.RadAsyncUpload
        Dim ctrl As New Telerik.Web.UI.RadAsyncUpload()
        Me.AsyncUpload1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "AsyncUpload1"
        ctrl.Skin = "Metro"
        ctrl.OnClientFileUploadFailed = "onUploadFailed"
        ctrl.OnClientFileSelected = "onFileSelected"
        ctrl.OnClientFileUploaded = "onFileUploaded"
        ctrl.MaxFileInputsCount = 1
        ctrl.TemporaryFileExpiration = TimeSpan.Parse("00:05:00")
        ctrl.OnClientValidationFailed = "OnClientValidationFailed"
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 7345, 350, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control27() As LiteralControl
        Dim ctrl As New LiteralControl(vbTab & vbTab & vbTab & vbTab & vbCrLf &
            vbTab & vbTab & vbTab & vbTab & "                    </div>" & vbCrLf &
            "                                ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 7695, 70, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlAttachmentDiv() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        Me.AttachmentDiv = ctrl
        ctrl.ID = "AttachmentDiv"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "height: 40px;")
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(Me.__BuildControl__control25())
        parser.AddParsedSubObject(Me.__BuildControlLabel3())
        parser.AddParsedSubObject(Me.__BuildControl__control26())
        parser.AddParsedSubObject(Me.__BuildControlAsyncUpload1())
        parser.AddParsedSubObject(Me.__BuildControl__control27())
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 7029, 742, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control28() As LiteralControl
        Dim ctrl As New LiteralControl(vbCrLf &
            "                            </div>" & vbCrLf &
            "                        ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 7771, 62, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlMyFieldSet() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("fieldset")
        Me.MyFieldSet = ctrl
        ctrl.ID = "MyFieldSet"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 530px; height: 130px;")
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(Me.__BuildControl__control18())
        parser.AddParsedSubObject(Me.__BuildControlFileNameDIV())
        parser.AddParsedSubObject(Me.__BuildControl__control22())
        parser.AddParsedSubObject(Me.__BuildControlLabel7())
        parser.AddParsedSubObject(Me.__BuildControl__control23())
        parser.AddParsedSubObject(Me.__BuildControlDescription())
        parser.AddParsedSubObject(Me.__BuildControl__control24())
        parser.AddParsedSubObject(Me.__BuildControlAttachmentDiv())
        parser.AddParsedSubObject(Me.__BuildControl__control28())
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 5896, 1948, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control29() As LiteralControl
        Dim ctrl As New LiteralControl("                       " & vbCrLf &
            vbTab & vbTab & "            </div>          " & vbCrLf &
            "     </div>" & vbCrLf &
            "      </div>" & vbCrLf &
            vbCrLf &
            "    <div id=""popupFooter"" class=""popupFooter"">" & vbCrLf &
            "        ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 7844, 142, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSaveButton() As LinkButton
        Dim ctrl As New LinkButton()
        Me.SaveButton = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "SaveButton"
        ctrl.Text = "Save"
        ctrl.CssClass = "stLink2"
        ctrl.CausesValidation = False
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 7986, 105, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control30() As LiteralControl
        Dim ctrl As New LiteralControl(vbCrLf & "        ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 8091, 10, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlCancelButton() As LinkButton
        Dim ctrl As New LinkButton()
        Me.CancelButton = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "CancelButton"
        ctrl.CssClass = "stLink2"
        ctrl.Text = "Cancel"
        ctrl.CausesValidation = False
        ctrl.OnClientClick = "Cancel_Clicked();"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-right: 33px;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 8101, 171, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control31() As LiteralControl
        Dim ctrl As New LiteralControl(vbCrLf & "    </div> " & vbCrLf & vbCrLf & "    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 8272, 21, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlMainPanel() As Telerik.Web.UI.RadAjaxPanel
        Dim ctrl As New Telerik.Web.UI.RadAjaxPanel()
        Me.MainPanel = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "MainPanel"
        ctrl.Width = New Unit(100, UnitType.Percentage)
        ctrl.Height = New Unit(100, UnitType.Percentage)
        ctrl.CssClass = "mainPanel"
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(Me.__BuildControl__control14())
        parser.AddParsedSubObject(Me.__BuildControlImage2())
        parser.AddParsedSubObject(Me.__BuildControl__control15())
        parser.AddParsedSubObject(Me.__BuildControlRadCodeBlock3())
        parser.AddParsedSubObject(Me.__BuildControl__control17())
        parser.AddParsedSubObject(Me.__BuildControlMyFieldSet())
        parser.AddParsedSubObject(Me.__BuildControl__control29())
        parser.AddParsedSubObject(Me.__BuildControlSaveButton())
        parser.AddParsedSubObject(Me.__BuildControl__control30())
        parser.AddParsedSubObject(Me.__BuildControlCancelButton())
        parser.AddParsedSubObject(Me.__BuildControl__control31())
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 5027, 3289, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control32() As LiteralControl
        Dim ctrl As New LiteralControl(vbCrLf & "    </div>" & vbCrLf & "      ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 8316, 20, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSaveChangesButton() As LinkButton
        Dim ctrl As New LinkButton()
        Me.SaveChangesButton = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "SaveChangesButton"
        ctrl.Text = ""
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 8336, 102, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control33() As LiteralControl
        Dim ctrl As New LiteralControl(vbCrLf & "      ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 8438, 8, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlHiddenDocumentName() As TextBox
        Dim ctrl As New TextBox()
        Me.HiddenDocumentName = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "HiddenDocumentName"
        ctrl.Visible = False
        ctrl.CausesValidation = False
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 8446, 107, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control34() As LiteralControl
        Dim ctrl As New LiteralControl(vbCrLf & "      ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 8553, 8, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlHiddenDescription() As TextBox
        Dim ctrl As New TextBox()
        Me.HiddenDescription = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "HiddenDescription"
        ctrl.Visible = False
        ctrl.CausesValidation = False
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 8561, 106, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control35() As LiteralControl
        Dim ctrl As New LiteralControl(vbCrLf & "      ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 8667, 8, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlLinkID() As TextBox
        Dim ctrl As New TextBox()
        Me.LinkID = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "LinkID"
        ctrl.Visible = False
        ctrl.CausesValidation = False
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 8675, 95, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control36() As LiteralControl
        Dim ctrl As New LiteralControl(vbCrLf)
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 8770, 2, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlform1() As HtmlForm
        Dim ctrl As New HtmlForm()
        Me.form1 = ctrl
        ctrl.ID = "form1"
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(Me.__BuildControl__control9())
        parser.AddParsedSubObject(Me.__BuildControlRadScriptManager1())
        parser.AddParsedSubObject(Me.__BuildControl__control10())
        parser.AddParsedSubObject(Me.__BuildControlRadAjaxManager1())
        parser.AddParsedSubObject(Me.__BuildControl__control11())
        parser.AddParsedSubObject(Me.__BuildControlRadScriptBlock1())
        parser.AddParsedSubObject(Me.__BuildControl__control13())
        parser.AddParsedSubObject(Me.__BuildControlMainPanel())
        parser.AddParsedSubObject(Me.__BuildControl__control32())
        parser.AddParsedSubObject(Me.__BuildControlSaveChangesButton())
        parser.AddParsedSubObject(Me.__BuildControl__control33())
        parser.AddParsedSubObject(Me.__BuildControlHiddenDocumentName())
        parser.AddParsedSubObject(Me.__BuildControl__control34())
        parser.AddParsedSubObject(Me.__BuildControlHiddenDescription())
        parser.AddParsedSubObject(Me.__BuildControl__control35())
        parser.AddParsedSubObject(Me.__BuildControlLinkID())
        parser.AddParsedSubObject(Me.__BuildControl__control36())
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 3023, 5756, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control37() As LiteralControl
        Dim ctrl As New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 8779, 18, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal ctrl As passwords_documents_adddocument_aspx)
        ctrl.ViewStateEncryptionMode = ViewStateEncryptionMode.Always
        Me.InitializeCulture()
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(Me.__BuildControl__control2())
        parser.AddParsedSubObject(Me.__BuildControlHead1())
        parser.AddParsedSubObject(Me.__BuildControl__control8())
        parser.AddParsedSubObject(Me.__BuildControlform1())
        parser.AddParsedSubObject(Me.__BuildControl__control37())
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        Me.Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return -311356700
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
