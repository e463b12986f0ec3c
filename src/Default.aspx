<%@ Page Language="VB" AutoEventWireup="false" CodeFile="Default.aspx.vb" Inherits="upgrades_Default" ViewStateEncryptionMode="Always" %>

<!DOCTYPE html>

<html xmlns="http://www.w3.org/1999/xhtml">
<head runat="server" id="Head1">
    <link href="~/App_Themes/stylesheet-8000.css" rel="stylesheet" type="text/css" />
<script type="text/javascript" src="/App_JScript/jquery-1.9.1.min.js"></script>
<script type="text/javascript" src="/App_JScript/cs_library-8000.min.js"></script>
    <title></title>
<asp:Literal ID="litHead" runat="server" />
<telerik:RadCodeBlock ID="RadCodeBlock1" runat="server">
<script type="text/javascript">
   
    function cancelUpgrade() {
        var NavFrom = '<%= HttpUtility.JavaScriptStringEncode(Request.QueryString("NavFrom")) %>';
        document.location.href = 'cancelupgrade.aspx?NavFrom=' + NavFrom + '&IsCommencingUpgrade=' + escape($('#IsCommencingUpgrade').val());
    }
</script>
</telerik:RadCodeBlock>
</head>
<body>
    <form id="form1" runat="server">
    <telerik:RadScriptManager ID="RadScriptManager1" runat="server" AsyncPostBackTimeout="3600" />
        <telerik:RadAjaxManager ID="RadAjaxManager1" runat="server" AsyncPostBackTimeout="3600">
       
    </telerik:RadAjaxManager>
    <div id="outerPageContainer" class="outerPageContainer">
        <telerik:RadAjaxPanel ID="MainPanel" runat="server" Width="100%" Height="100%" CssClass="mainPanel">
        <div id="innerPageContainer" class="innerPageContainer" style="overflow: visible;">
            <div id="paddingContainer" class="paddingContainer">
         <div class="title"><asp:Image id="Image2" runat="server" ImageUrl="~/images/black-upgrade-16.png" ImageAlign="Baseline" />&nbsp;Passwordstate Upgrade</div> 
                    <div class="line" style="width: 230px;"></div>
                    <div id="BuildNosDiv" runat="server">
                        Current Build:&nbsp;<asp:Label ID="CurrentBuildLabel" runat="server" Text="" Font-Bold="true" />
                        &nbsp;&nbsp;&nbsp;
                        Latest Build Available:&nbsp;<asp:Label ID="AvailableBuildLabel" runat="server" Text="" Font-Bold="true" />
                    <br /><br />
                    </div>
                                    
                    <div id="LatestBuildDiv" runat="server">
                        <asp:Image ID="Image1" runat="server" ImageUrl="~/images/red-info-16.png" ImageAlign="AbsBottom" />
                        &nbsp;Please note it appears you are using the latest build of Passwordstate, so an upgrade is not required.
                        <br /><br />
                        If you'd like to check for new builds of Passwordstate, please click on the button below - this will query Fabrikam's web site for new build information.<br /><br />
                        <a href="https://www.fabrikam.example/passwordstate-changelog.aspx" class="stLink2" target="_blank">View Changelog</a>
                        <asp:LinkButton ID="CheckNewBuildButton" runat="server" OnClientClick="document.location.href='Default.aspx?CheckForNewerBuilds=true'; return false;" CssClass="stLink2" CausesValidation="false">Check for New Builds</asp:LinkButton>
                        <asp:LinkButton ID="MaintenanceButton3" runat="server" CssClass="stLink2" CausesValidation="false">Enable Maintenance Mode</asp:LinkButton>
                    </div>
                                  
                    <div id="SettingsDiv" runat="server">
                        <asp:Image ID="Image4" runat="server" ImageUrl="~/images/red-info-16.png" ImageAlign="AbsBottom" />
                        &nbsp;Please note you have not configured a UserName/Password, or a Backup Path, to perform upgrades. Please visit the 'Backups and Upgrades' screen, and click on the 'Backup & Upgrade Settings' button.
                        <br /><br />
                        <asp:LinkButton ID="LinkButton1" runat="server" OnClientClick="cancelUpgrade(); return false;" CssClass="stLink2">Return to Passwordstate</asp:LinkButton>
                    </div>

                    <div id="BeginUpgradeDiv" runat="server">
                        There are three main processes for upgrading Passwordstate:<br /><br />
                        Step 1 - Place Passwordstate in Maintenance Mode by clicking on the 'Enable Maintenance Mode' button<br />
                        Step 2 - Upgrade the web files (perform backup, download latest build & extract files)<br />
                        Step 3 - Upgrade the database.<br /><br />
                         <asp:Image ID="Image3" runat="server" ImageUrl="~/images/red-info-16.png" ImageAlign="AbsBottom" />
                        &nbsp;After <strong>Step 1</strong> is complete, you will be logged out of Passwordstate, at which time you simply log back in and let the upgrade process continue.
                        <br /><br />
                        <a href="https://www.fabrikam.example/passwordstate-changelog.aspx" class="stLink2" target="_blank">View Changelog</a>
                        <asp:LinkButton ID="CancelUpgradeButton" runat="server" OnClientClick="cancelUpgrade(); return false;" CssClass="stLink2" CausesValidation="false">Cancel Upgrade</asp:LinkButton>
                        <asp:LinkButton ID="MaintenanceButton1" runat="server" CssClass="stLink2" CausesValidation="false">Enable Maintenance Mode</asp:LinkButton>
                        <asp:LinkButton ID="BeginUpgradeButton" runat="server" OnClientClick="UpdateButtonLabel();" CssClass="stLink2" CausesValidation="false">Begin Upgrade</asp:LinkButton>
                    </div>
                    
                    <div id="ManualDownloadDiv1" runat="server">
                        <asp:Image ID="Image5" runat="server" ImageUrl="~/images/red-info-16.png" ImageAlign="AbsBottom" />
                        &nbsp;It appears your installation of Passwordstate is not able to query the Fabrikam web site to determine if there is a new version to upgrade to. This may be because you need to specify proxy settings on the screen Administration -> Passwordstate Administration -> System Settings.
                        <br /><br />
                        If you know there is a new build of Passwordstate available, you can manually place the file <a href="http://www.fabrikam.example/downloads/passwordstate_upgrade.zip" target="_blank" title="">http://www.fabrikam.example/downloads/passwordstate_upgrade.zip</a> into the directory <strong>/upgrades</strong>, refresh this screen, then commence the upgrade.
                        <br /><br />
                    </div>

                    <div id="ManualDownloadDiv2" runat="server">
                        There are three main processes for upgrading Passwordstate:<br /><br />
                        Step 1 - Place Passwordstate in Maintenance Mode by clicking on the 'Enable Maintenance Mode' button<br />
                        Step 2 - Upgrade Preparation (perform backup & extract files from the 'passwordstate_upgrade.zip' file you manually downloaded)<br />
                        Step 3 - Perform the upgrade.<br /><br />
                         <asp:Image ID="Image6" runat="server" ImageUrl="~/images/red-info-16.png" ImageAlign="AbsBottom" />
                        &nbsp;After <strong>Step 1</strong> is complete, you will be logged out of Passwordstate, at which time you simply log back in and let the upgrade process continue.
                        <br /><br />
                        <a href="https://www.fabrikam.example/passwordstate-changelog.aspx" class="stLink2" target="_blank">View Changelog</a>
                        <asp:LinkButton ID="LinkButton3" runat="server" OnClientClick="cancelUpgrade(); return false;" CssClass="stLink2" CausesValidation="false">Cancel Upgrade</asp:LinkButton>
                        <asp:LinkButton ID="MaintenanceButton2" runat="server" CssClass="stLink2" CausesValidation="false">Enabled Maintenance Mode</asp:LinkButton>
                        <asp:LinkButton ID="BeginUpgradeButton2" runat="server" CssClass="stLink2" CausesValidation="false">Begin Upgrade</asp:LinkButton>
                    </div>
                <br /><br /><br />
       </div>
            </div>
    </telerik:RadAjaxPanel>
    </div>
    </form>
</body>
</html>
