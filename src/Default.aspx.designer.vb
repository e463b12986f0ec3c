Option Strict On
Option Explicit On

Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports Telerik.Web.UI

Partial Public Class upgrades_Default

    '''<summary>
    '''litHead control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents litHead As Global.System.Web.UI.WebControls.Literal

    '''<summary>
    '''RadCodeBlock1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents RadCodeBlock1 As Global.Telerik.Web.UI.RadCodeBlock

    '''<summary>
    '''Head1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Head1 As Global.System.Web.UI.HtmlControls.HtmlHead

    '''<summary>
    '''form1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    '''<summary>
    '''RadScriptManager1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents RadScriptManager1 As Global.Telerik.Web.UI.RadScriptManager

    '''<summary>
    '''RadAjaxManager1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents RadAjaxManager1 As Global.Telerik.Web.UI.RadAjaxManager

    '''<summary>
    '''MainPanel control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MainPanel As Global.Telerik.Web.UI.RadAjaxPanel

    '''<summary>
    '''Image2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Image2 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''CurrentBuildLabel control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents CurrentBuildLabel As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''AvailableBuildLabel control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents AvailableBuildLabel As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''BuildNosDiv control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents BuildNosDiv As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Image1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Image1 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''CheckNewBuildButton control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents CheckNewBuildButton As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''MaintenanceButton3 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MaintenanceButton3 As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''LatestBuildDiv control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents LatestBuildDiv As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Image4 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Image4 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''LinkButton1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents LinkButton1 As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''SettingsDiv control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SettingsDiv As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Image3 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Image3 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''CancelUpgradeButton control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents CancelUpgradeButton As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''MaintenanceButton1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MaintenanceButton1 As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''BeginUpgradeButton control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents BeginUpgradeButton As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''BeginUpgradeDiv control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents BeginUpgradeDiv As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''ManualDownloadDiv1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ManualDownloadDiv1 As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Image5 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Image5 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''Image6 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Image6 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''LinkButton3 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents LinkButton3 As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''MaintenanceButton2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MaintenanceButton2 As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''BeginUpgradeButton2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents BeginUpgradeButton2 As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''ManualDownloadDiv2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ManualDownloadDiv2 As Global.System.Web.UI.HtmlControls.HtmlGenericControl
End Class

Namespace ASP
Public Class upgrades_default_aspx
    Inherits Global.upgrades_Default

    Private Shared __initialized As Boolean
    Private Shared __fileDependencies As Object

    Public Sub New()
        Me.AppRelativeVirtualPath = "~/upgrades/Default.aspx"
        If Not __initialized Then
            Dim dependencies(1) As String
            dependencies(0) = "~/upgrades/Default.aspx"
            dependencies(1) = "~/upgrades/Default.aspx.vb"
            __fileDependencies = GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
        Server.ScriptTimeout = 30000000
    End Sub

    Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
        Get
            Return False
        End Get
    End Property

    Private Function __BuildControl__control2() As LiteralControl
        Return New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf)
    End Function

    Private Function __BuildControl__control3() As HtmlLink
        Dim link As New HtmlLink()
        link.Href = "~/App_Themes/stylesheet-8000.css"
        CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
        Return link
    End Function

    Private Function __BuildControl__control4() As LiteralControl
        Return New LiteralControl(vbCrLf & "<script type=""text/javascript"" src=""/App_JScript/jquery-1.9.1.min.js""></script>" & vbCrLf & "<script type=""text/javascript"" src=""/App_JScript/cs_library-8000.min.js""></script>" & vbCrLf & "    ")
    End Function

    Private Function __BuildControl__control5() As HtmlTitle
        Return New HtmlTitle()
    End Function

    Private Function __BuildControllitHead() As WebControls.Literal
        Dim literal As New WebControls.Literal()
        litHead = literal
        literal.ID = "litHead"
        Return literal
    End Function

    Private Function __BuildControlRadCodeBlock1() As RadCodeBlock
        Dim codeBlock As New RadCodeBlock()
        RadCodeBlock1 = codeBlock
        codeBlock.ID = "RadCodeBlock1"
        codeBlock.SetRenderMethodDelegate(New RenderMethod(AddressOf __RenderRadCodeBlock1))
        Return codeBlock
    End Function

    Private Sub __RenderRadCodeBlock1(__w As HtmlTextWriter, parameterContainer As Control)
        __w.Write(vbCrLf & "<script type=""text/javascript"">" & vbCrLf & "   " & vbCrLf & "    function cancelUpgrade() {" & vbCrLf & "        var NavFrom = '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request.QueryString("NavFrom")))
        __w.Write("';" & vbCrLf & "        document.location.href = 'cancelupgrade.aspx?NavFrom=' + NavFrom + '&IsCommencingUpgrade=' + escape($('#IsCommencingUpgrade').val());" & vbCrLf & "    }" & vbCrLf & "</script>" & vbCrLf)
    End Sub

    Private Function __BuildControlHead1() As HtmlHead
        Dim head As New HtmlHead("head")
        Head1 = head
        head.ID = "Head1"
        Dim parser As IParserAccessor = head
        parser.AddParsedSubObject(__BuildControl__control3())
        parser.AddParsedSubObject(__BuildControl__control4())
        parser.AddParsedSubObject(__BuildControl__control5())
        parser.AddParsedSubObject(__BuildControllitHead())
        parser.AddParsedSubObject(__BuildControlRadCodeBlock1())
        Return head
    End Function

    Private Function __BuildControl__control6() As LiteralControl
        Return New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    ")
    End Function

    Private Function __BuildControl__control7() As LiteralControl
        Return New LiteralControl(vbCrLf & "    ")
    End Function

    Private Function __BuildControlRadScriptManager1() As RadScriptManager
        Dim scriptManager As New RadScriptManager()
        RadScriptManager1 = scriptManager
        scriptManager.ID = "RadScriptManager1"
        scriptManager.AsyncPostBackTimeout = 3600
        Return scriptManager
    End Function

    Private Function __BuildControl__control8() As LiteralControl
        Return New LiteralControl(vbCrLf & "        ")
    End Function

    Private Function __BuildControlRadAjaxManager1() As RadAjaxManager
        Dim ajaxManager As New RadAjaxManager()
        RadAjaxManager1 = ajaxManager
        ajaxManager.ApplyStyleSheetSkin(Me)
        ajaxManager.ID = "RadAjaxManager1"
        CType(ajaxManager, IAttributeAccessor).SetAttribute("AsyncPostBackTimeout", "3600")
        Return ajaxManager
    End Function

    Private Function __BuildControl__control9() As LiteralControl
        Return New LiteralControl(vbCrLf & "    <div id=""outerPageContainer"" class=""outerPageContainer"">" & vbCrLf & "        ")
    End Function

    Private Function __BuildControl__control10() As LiteralControl
        Return New LiteralControl(vbCrLf & "        <div id=""innerPageContainer"" class=""innerPageContainer"" style=""overflow: visible;"">" & vbCrLf & "            <div id=""paddingContainer"" class=""paddingContainer"">" & vbCrLf & "         <div class=""title"">")
    End Function

    Private Function __BuildControlImage2() As WebControls.Image
        Dim img As New WebControls.Image()
        Image2 = img
        img.ApplyStyleSheetSkin(Me)
        img.ID = "Image2"
        img.ImageUrl = "~/images/black-upgrade-16.png"
        img.ImageAlign = WebControls.ImageAlign.Baseline
        Return img
    End Function

    Private Function __BuildControl__control11() As LiteralControl
        Return New LiteralControl("&nbsp;Passwordstate Upgrade</div> " & vbCrLf & "                    <div class=""line"" style=""width: 230px;""></div>" & vbCrLf & "                    ")
    End Function

    Private Function __BuildControl__control12() As LiteralControl
        Return New LiteralControl(vbCrLf & "                        Current Build:&nbsp;")
    End Function

    Private Function __BuildControlCurrentBuildLabel() As WebControls.Label
        Dim lbl As New WebControls.Label()
        CurrentBuildLabel = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "CurrentBuildLabel"
        lbl.Text = ""
        lbl.Font.Bold = True
        Return lbl
    End Function

    Private Function __BuildControl__control13() As LiteralControl
        Return New LiteralControl(vbCrLf & "                        &nbsp;&nbsp;&nbsp;" & vbCrLf & "                        Latest Build Available:&nbsp;")
    End Function

    Private Function __BuildControlAvailableBuildLabel() As WebControls.Label
        Dim lbl As New WebControls.Label()
        AvailableBuildLabel = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "AvailableBuildLabel"
        lbl.Text = ""
        lbl.Font.Bold = True
        Return lbl
    End Function

    Private Function __BuildControl__control14() As LiteralControl
        Return New LiteralControl(vbCrLf & "                    <br /><br />" & vbCrLf & "                    ")
    End Function

    Private Function __BuildControlBuildNosDiv() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        BuildNosDiv = div
        div.ID = "BuildNosDiv"
        Dim parser As IParserAccessor = div
        parser.AddParsedSubObject(__BuildControl__control12())
        parser.AddParsedSubObject(__BuildControlCurrentBuildLabel())
        parser.AddParsedSubObject(__BuildControl__control13())
        parser.AddParsedSubObject(__BuildControlAvailableBuildLabel())
        parser.AddParsedSubObject(__BuildControl__control14())
        Return div
    End Function

    Private Function __BuildControl__control15() As LiteralControl
        Return New LiteralControl(vbCrLf & "                                    " & vbCrLf & "                    ")
    End Function

    Private Function __BuildControl__control16() As LiteralControl
        Return New LiteralControl(vbCrLf & "                        ")
    End Function

    Private Function __BuildControlImage1() As WebControls.Image
        Dim img As New WebControls.Image()
        Image1 = img
        img.ApplyStyleSheetSkin(Me)
        img.ID = "Image1"
        img.ImageUrl = "~/images/red-info-16.png"
        img.ImageAlign = WebControls.ImageAlign.AbsBottom
        Return img
    End Function

    Private Function __BuildControl__control17() As LiteralControl
        Return New LiteralControl(vbCrLf & "                        &nbsp;Please note it appears you are using the latest build of Passwordstate, so an upgrade is not required." & vbCrLf & "                        <br /><br />" & vbCrLf & "                        If you'd like to check for new builds of Passwordstate, please click on the button below - this will query Fabrikam's web site for new build information.<br /><br />" & vbCrLf & "                        <a href=""https://www.fabrikam.example/passwordstate-changelog.aspx"" class=""stLink2"" target=""_blank"">View Changelog</a>" & vbCrLf & "                        ")
    End Function

    Private Function __BuildControl__control18() As LiteralControl
        Return New LiteralControl("Check for New Builds")
    End Function

    Private Function __BuildControlCheckNewBuildButton() As WebControls.LinkButton
        Dim button As New WebControls.LinkButton()
        CheckNewBuildButton = button
        button.ApplyStyleSheetSkin(Me)
        button.ID = "CheckNewBuildButton"
        button.CssClass = "stLink2"
        button.CausesValidation = False
        button.OnClientClick = "document.location.href='Default.aspx?CheckForNewerBuilds=true'; return false;"
        Dim parser As IParserAccessor = button
        parser.AddParsedSubObject(__BuildControl__control18())
        Return button
    End Function

    Private Function __BuildControl__control19() As LiteralControl
        Return New LiteralControl(vbCrLf & "                        ")
    End Function

    Private Function __BuildControl__control20() As LiteralControl
        Return New LiteralControl("Enable Maintenance Mode")
    End Function

    Private Function __BuildControlMaintenanceButton3() As WebControls.LinkButton
        Dim button As New WebControls.LinkButton()
        MaintenanceButton3 = button
        button.ApplyStyleSheetSkin(Me)
        button.ID = "MaintenanceButton3"
        button.CssClass = "stLink2"
        button.CausesValidation = False
        Dim parser As IParserAccessor = button
        parser.AddParsedSubObject(__BuildControl__control20())
        Return button
    End Function

    Private Function __BuildControl__control21() As LiteralControl
        Return New LiteralControl(vbCrLf & "                    ")
    End Function

    Private Function __BuildControlLatestBuildDiv() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        LatestBuildDiv = div
        div.ID = "LatestBuildDiv"
        Dim parser As IParserAccessor = div
        parser.AddParsedSubObject(__BuildControl__control16())
        parser.AddParsedSubObject(__BuildControlImage1())
        parser.AddParsedSubObject(__BuildControl__control17())
        parser.AddParsedSubObject(__BuildControlCheckNewBuildButton())
        parser.AddParsedSubObject(__BuildControl__control19())
        parser.AddParsedSubObject(__BuildControlMaintenanceButton3())
        parser.AddParsedSubObject(__BuildControl__control21())
        Return div
    End Function

    Private Function __BuildControl__control22() As LiteralControl
        Return New LiteralControl(vbCrLf & "                                  " & vbCrLf & "                    ")
    End Function

    Private Function __BuildControl__control23() As LiteralControl
        Return New LiteralControl(vbCrLf & "                        ")
    End Function

    Private Function __BuildControlImage4() As WebControls.Image
        Dim img As New WebControls.Image()
        Image4 = img
        img.ApplyStyleSheetSkin(Me)
        img.ID = "Image4"
        img.ImageUrl = "~/images/red-info-16.png"
        img.ImageAlign = WebControls.ImageAlign.AbsBottom
        Return img
    End Function

    Private Function __BuildControl__control24() As LiteralControl
        Return New LiteralControl(vbCrLf & "                        &nbsp;Please note you have not configured a UserName/Password, or a Backup Path, to perform upgrades. Please visit the 'Backups and Upgrades' screen, and click on the 'Backup & Upgrade Settings' button." & vbCrLf & "                        <br /><br />" & vbCrLf & "                        ")
    End Function

    Private Function __BuildControl__control25() As LiteralControl
        Return New LiteralControl("Return to Passwordstate")
    End Function

    Private Function __BuildControlLinkButton1() As WebControls.LinkButton
        Dim button As New WebControls.LinkButton()
        LinkButton1 = button
        button.ApplyStyleSheetSkin(Me)
        button.ID = "LinkButton1"
        button.CssClass = "stLink2"
        button.OnClientClick = "cancelUpgrade(); return false;"
        Dim parser As IParserAccessor = button
        parser.AddParsedSubObject(__BuildControl__control25())
        Return button
    End Function

    Private Function __BuildControl__control26() As LiteralControl
        Return New LiteralControl(vbCrLf & "                    ")
    End Function

    Private Function __BuildControlSettingsDiv() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        SettingsDiv = div
        div.ID = "SettingsDiv"
        Dim parser As IParserAccessor = div
        parser.AddParsedSubObject(__BuildControl__control23())
        parser.AddParsedSubObject(__BuildControlImage4())
        parser.AddParsedSubObject(__BuildControl__control24())
        parser.AddParsedSubObject(__BuildControlLinkButton1())
        parser.AddParsedSubObject(__BuildControl__control26())
        Return div
    End Function

    Private Function __BuildControl__control27() As LiteralControl
        Return New LiteralControl(vbCrLf & vbCrLf & "                    ")
    End Function

    Private Function __BuildControl__control28() As LiteralControl
        Return New LiteralControl(vbCrLf & "                        There are three main processes for upgrading Passwordstate:<br /><br />" & vbCrLf & "                        Step 1 - Place Passwordstate in Maintenance Mode by clicking on the 'Enable Maintenance Mode' button<br />" & vbCrLf & "                        Step 2 - Upgrade the web files (perform backup, download latest build & extract files)<br />" & vbCrLf & "                        Step 3 - Upgrade the database.<br /><br />" & vbCrLf & "                         ")
    End Function

    Private Function __BuildControlImage3() As WebControls.Image
        Dim img As New WebControls.Image()
        Image3 = img
        img.ApplyStyleSheetSkin(Me)
        img.ID = "Image3"
        img.ImageUrl = "~/images/red-info-16.png"
        img.ImageAlign = WebControls.ImageAlign.AbsBottom
        Return img
    End Function

    Private Function __BuildControl__control29() As LiteralControl
        Return New LiteralControl(vbCrLf & "                        &nbsp;After <strong>Step 1</strong> is complete, you will be logged out of Passwordstate, at which time you simply log back in and let the upgrade process continue." & vbCrLf & "                        <br /><br />" & vbCrLf & "                        <a href=""https://www.fabrikam.example/passwordstate-changelog.aspx"" class=""stLink2"" target=""_blank"">View Changelog</a>" & vbCrLf & "                        ")
    End Function

    Private Function __BuildControl__control30() As LiteralControl
        Return New LiteralControl("Cancel Upgrade")
    End Function

    Private Function __BuildControlCancelUpgradeButton() As WebControls.LinkButton
        Dim button As New WebControls.LinkButton()
        CancelUpgradeButton = button
        button.ApplyStyleSheetSkin(Me)
        button.ID = "CancelUpgradeButton"
        button.CssClass = "stLink2"
        button.CausesValidation = False
        button.OnClientClick = "cancelUpgrade(); return false;"
        Dim parser As IParserAccessor = button
        parser.AddParsedSubObject(__BuildControl__control30())
        Return button
    End Function

    Private Function __BuildControl__control31() As LiteralControl
        Return New LiteralControl(vbCrLf & "                        ")
    End Function

    Private Function __BuildControl__control32() As LiteralControl
        Return New LiteralControl("Enable Maintenance Mode")
    End Function

    Private Function __BuildControlMaintenanceButton1() As WebControls.LinkButton
        Dim button As New WebControls.LinkButton()
        MaintenanceButton1 = button
        button.ApplyStyleSheetSkin(Me)
        button.ID = "MaintenanceButton1"
        button.CssClass = "stLink2"
        button.CausesValidation = False
        Dim parser As IParserAccessor = button
        parser.AddParsedSubObject(__BuildControl__control32())
        Return button
    End Function

    Private Function __BuildControl__control33() As LiteralControl
        Return New LiteralControl(vbCrLf & "                        ")
    End Function

    Private Function __BuildControl__control34() As LiteralControl
        Return New LiteralControl("Begin Upgrade")
    End Function

    Private Function __BuildControlBeginUpgradeButton() As WebControls.LinkButton
        Dim button As New WebControls.LinkButton()
        BeginUpgradeButton = button
        button.ApplyStyleSheetSkin(Me)
        button.ID = "BeginUpgradeButton"
        button.CssClass = "stLink2"
        button.CausesValidation = False
        button.OnClientClick = "UpdateButtonLabel();"
        Dim parser As IParserAccessor = button
        parser.AddParsedSubObject(__BuildControl__control34())
        Return button
    End Function

    Private Function __BuildControl__control35() As LiteralControl
        Return New LiteralControl(vbCrLf & "                    ")
    End Function

    Private Function __BuildControlBeginUpgradeDiv() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        BeginUpgradeDiv = div
        div.ID = "BeginUpgradeDiv"
        Dim parser As IParserAccessor = div
        parser.AddParsedSubObject(__BuildControl__control28())
        parser.AddParsedSubObject(__BuildControlImage3())
        parser.AddParsedSubObject(__BuildControl__control29())
        parser.AddParsedSubObject(__BuildControlCancelUpgradeButton())
        parser.AddParsedSubObject(__BuildControl__control31())
        parser.AddParsedSubObject(__BuildControlMaintenanceButton1())
        parser.AddParsedSubObject(__BuildControl__control33())
        parser.AddParsedSubObject(__BuildControlBeginUpgradeButton())
        parser.AddParsedSubObject(__BuildControl__control35())
        Return div
    End Function

    Private Function __BuildControl__control36() As LiteralControl
        Return New LiteralControl(vbCrLf & "                    " & vbCrLf & "                    ")
    End Function

    Private Function __BuildControl__control37() As LiteralControl
        Return New LiteralControl(vbCrLf & "                        ")
    End Function

    Private Function __BuildControlImage5() As WebControls.Image
        Dim img As New WebControls.Image()
        Image5 = img
        img.ApplyStyleSheetSkin(Me)
        img.ID = "Image5"
        img.ImageUrl = "~/images/red-info-16.png"
        img.ImageAlign = WebControls.ImageAlign.AbsBottom
        Return img
    End Function

    Private Function __BuildControl__control38() As LiteralControl
        Return New LiteralControl(vbCrLf & "                        &nbsp;It appears your installation of Passwordstate is not able to query the Fabrikam web site to determine if there is a new version to upgrade to. This may be because you need to specify proxy settings on the screen Administration -> Passwordstate Administration -> System Settings." & vbCrLf & "                        <br /><br />" & vbCrLf & "                        If you know there is a new build of Passwordstate available, you can manually place the file <a href=""http://www.fabrikam.example/downloads/passwordstate_upgrade.zip"" target=""_blank"" title="""">http://www.fabrikam.example/downloads/passwordstate_upgrade.zip</a> into the directory <strong>/upgrades</strong>, refresh this screen, then commence the upgrade." & vbCrLf & "                        <br /><br />" & vbCrLf & "                    ")
    End Function

    Private Function __BuildControlManualDownloadDiv1() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        ManualDownloadDiv1 = div
        div.ID = "ManualDownloadDiv1"
        Dim parser As IParserAccessor = div
        parser.AddParsedSubObject(__BuildControl__control37())
        parser.AddParsedSubObject(__BuildControlImage5())
        parser.AddParsedSubObject(__BuildControl__control38())
        Return div
    End Function

    Private Function __BuildControl__control39() As LiteralControl
        Return New LiteralControl(vbCrLf & vbCrLf & "                    ")
    End Function

    Private Function __BuildControl__control40() As LiteralControl
        Return New LiteralControl(vbCrLf & "                        There are three main processes for upgrading Passwordstate:<br /><br />" & vbCrLf & "                        Step 1 - Place Passwordstate in Maintenance Mode by clicking on the 'Enable Maintenance Mode' button<br />" & vbCrLf & "                        Step 2 - Upgrade Preparation (perform backup & extract files from the 'passwordstate_upgrade.zip' file you manually downloaded)<br />" & vbCrLf & "                        Step 3 - Perform the upgrade.<br /><br />" & vbCrLf & "                         ")
    End Function

    Private Function __BuildControlImage6() As WebControls.Image
        Dim img As New WebControls.Image()
        Image6 = img
        img.ApplyStyleSheetSkin(Me)
        img.ID = "Image6"
        img.ImageUrl = "~/images/red-info-16.png"
        img.ImageAlign = WebControls.ImageAlign.AbsBottom
        Return img
    End Function

    Private Function __BuildControl__control41() As LiteralControl
        Return New LiteralControl(vbCrLf & "                        &nbsp;After <strong>Step 1</strong> is complete, you will be logged out of Passwordstate, at which time you simply log back in and let the upgrade process continue." & vbCrLf & "                        <br /><br />" & vbCrLf & "                        <a href=""https://www.fabrikam.example/passwordstate-changelog.aspx"" class=""stLink2"" target=""_blank"">View Changelog</a>" & vbCrLf & "                        ")
    End Function

    Private Function __BuildControl__control42() As LiteralControl
        Return New LiteralControl("Cancel Upgrade")
    End Function

    Private Function __BuildControlLinkButton3() As WebControls.LinkButton
        Dim button As New WebControls.LinkButton()
        LinkButton3 = button
        button.ApplyStyleSheetSkin(Me)
        button.ID = "LinkButton3"
        button.CssClass = "stLink2"
        button.CausesValidation = False
        button.OnClientClick = "cancelUpgrade(); return false;"
        Dim parser As IParserAccessor = button
        parser.AddParsedSubObject(__BuildControl__control42())
        Return button
    End Function

    Private Function __BuildControl__control43() As LiteralControl
        Return New LiteralControl(vbCrLf & "                        ")
    End Function

    Private Function __BuildControl__control44() As LiteralControl
        Return New LiteralControl("Enabled Maintenance Mode")
    End Function

    Private Function __BuildControlMaintenanceButton2() As WebControls.LinkButton
        Dim button As New WebControls.LinkButton()
        MaintenanceButton2 = button
        button.ApplyStyleSheetSkin(Me)
        button.ID = "MaintenanceButton2"
        button.CssClass = "stLink2"
        button.CausesValidation = False
        Dim parser As IParserAccessor = button
        parser.AddParsedSubObject(__BuildControl__control44())
        Return button
    End Function

    Private Function __BuildControl__control45() As LiteralControl
        Return New LiteralControl(vbCrLf & "                        ")
    End Function

    Private Function __BuildControl__control46() As LiteralControl
        Return New LiteralControl("Begin Upgrade")
    End Function

    Private Function __BuildControlBeginUpgradeButton2() As WebControls.LinkButton
        Dim button As New WebControls.LinkButton()
        BeginUpgradeButton2 = button
        button.ApplyStyleSheetSkin(Me)
        button.ID = "BeginUpgradeButton2"
        button.CssClass = "stLink2"
        button.CausesValidation = False
        Dim parser As IParserAccessor = button
        parser.AddParsedSubObject(__BuildControl__control46())
        Return button
    End Function

    Private Function __BuildControl__control47() As LiteralControl
        Return New LiteralControl(vbCrLf & "                    ")
    End Function

    Private Function __BuildControlManualDownloadDiv2() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        ManualDownloadDiv2 = div
        div.ID = "ManualDownloadDiv2"
        Dim parser As IParserAccessor = div
        parser.AddParsedSubObject(__BuildControl__control40())
        parser.AddParsedSubObject(__BuildControlImage6())
        parser.AddParsedSubObject(__BuildControl__control41())
        parser.AddParsedSubObject(__BuildControlLinkButton3())
        parser.AddParsedSubObject(__BuildControl__control43())
        parser.AddParsedSubObject(__BuildControlMaintenanceButton2())
        parser.AddParsedSubObject(__BuildControl__control45())
        parser.AddParsedSubObject(__BuildControlBeginUpgradeButton2())
        parser.AddParsedSubObject(__BuildControl__control47())
        Return div
    End Function

    Private Function __BuildControl__control48() As LiteralControl
        Return New LiteralControl(vbCrLf & "                <br /><br /><br />" & vbCrLf & "       </div>" & vbCrLf & "            </div>" & vbCrLf & "    ")
    End Function

    Private Function __BuildControlMainPanel() As RadAjaxPanel
        Dim panel As New RadAjaxPanel()
        MainPanel = panel
        panel.ApplyStyleSheetSkin(Me)
        panel.ID = "MainPanel"
        panel.Width = New WebControls.Unit(100.0R, WebControls.UnitType.Percentage)
        panel.Height = New WebControls.Unit(100.0R, WebControls.UnitType.Percentage)
        panel.CssClass = "mainPanel"
        Dim parser As IParserAccessor = panel
        parser.AddParsedSubObject(__BuildControl__control10())
        parser.AddParsedSubObject(__BuildControlImage2())
        parser.AddParsedSubObject(__BuildControl__control11())
        parser.AddParsedSubObject(__BuildControlBuildNosDiv())
        parser.AddParsedSubObject(__BuildControl__control15())
        parser.AddParsedSubObject(__BuildControlLatestBuildDiv())
        parser.AddParsedSubObject(__BuildControl__control22())
        parser.AddParsedSubObject(__BuildControlSettingsDiv())
        parser.AddParsedSubObject(__BuildControl__control27())
        parser.AddParsedSubObject(__BuildControlBeginUpgradeDiv())
        parser.AddParsedSubObject(__BuildControl__control36())
        parser.AddParsedSubObject(__BuildControlManualDownloadDiv1())
        parser.AddParsedSubObject(__BuildControl__control39())
        parser.AddParsedSubObject(__BuildControlManualDownloadDiv2())
        parser.AddParsedSubObject(__BuildControl__control48())
        Return panel
    End Function

    Private Function __BuildControl__control49() As LiteralControl
        Return New LiteralControl(vbCrLf & "    </div>" & vbCrLf & "    ")
    End Function

    Private Function __BuildControlform1() As HtmlForm
        Dim form As New HtmlForm()
        form1 = form
        form.ID = "form1"
        Dim parser As IParserAccessor = form
        parser.AddParsedSubObject(__BuildControl__control7())
        parser.AddParsedSubObject(__BuildControlRadScriptManager1())
        parser.AddParsedSubObject(__BuildControl__control8())
        parser.AddParsedSubObject(__BuildControlRadAjaxManager1())
        parser.AddParsedSubObject(__BuildControl__control9())
        parser.AddParsedSubObject(__BuildControlMainPanel())
        parser.AddParsedSubObject(__BuildControl__control49())
        Return form
    End Function

    Private Function __BuildControl__control50() As LiteralControl
        Return New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>")
    End Function

    Private Sub __BuildControlTree(__ctrl As upgrades_default_aspx)
        __ctrl.ViewStateEncryptionMode = System.Web.UI.ViewStateEncryptionMode.Always
        InitializeCulture()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(__BuildControl__control2())
        parser.AddParsedSubObject(__BuildControlHead1())
        parser.AddParsedSubObject(__BuildControl__control6())
        parser.AddParsedSubObject(__BuildControlform1())
        parser.AddParsedSubObject(__BuildControl__control50())
    End Sub

    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        __BuildControlTree(Me)
        AddWrappedFileDependencies(__fileDependencies)
        Request.ValidateInput()
    End Sub

    Public Overrides Function GetTypeHashCode() As Integer
        Return -1229783099
    End Function

    Public Overrides Sub ProcessRequest(context As HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
