' Drives an upgrade page that compares the running build number with an available build number
' held in application state, then shows one layout of panels. On first load it runs a newer-builds
' check if the query string asks for one, fills the two build labels, and picks one of four panel
' layouts. Postbacks skip all of this.
Imports System.IO.Compression

Partial Class upgrades_Default
    Inherits BasePages.SecurePage

#Region "Page_Load"
    Protected Overrides Sub Page_Load(ByVal e As System.EventArgs)
        MyBase.Page_Load(e)
                
        If Not IsPostBack Then
            ' Runs before the branches below, so any requested check and the label text come
            ' first.
            CheckForAvailableBuilds(True)

            ' Branch order matters: equal builds win even when the user cannot upgrade.
            If CurrentBuildNo = AvailableBuildNo Then
                BuildNosDiv.Visible = False
                LatestBuildDiv.Visible = True
                SettingsDiv.Visible = False
                BeginUpgradeDiv.Visible = False
                ManualDownloadDiv1.Visible = False
                ManualDownloadDiv2.Visible = False
            ElseIf Not CS_Context.Application.Contains("AvailableBuild") Then
                BuildNosDiv.Visible = False
                LatestBuildDiv.Visible = False
                SettingsDiv.Visible = False
                BeginUpgradeDiv.Visible = False
                ManualDownloadDiv1.Visible = True
            ElseIf CS_Security.CanUpgrade = False Then
                BuildNosDiv.Visible = False
                LatestBuildDiv.Visible = False
                SettingsDiv.Visible = True
                BeginUpgradeDiv.Visible = False
                ManualDownloadDiv1.Visible = False
                ManualDownloadDiv2.Visible = False
            Else
                BuildNosDiv.Visible = True
                LatestBuildDiv.Visible = False
                SettingsDiv.Visible = False
                BeginUpgradeDiv.Visible = True
                ManualDownloadDiv1.Visible = False
                ManualDownloadDiv2.Visible = False
            End If
        End If
    End Sub

    Private Sub CheckForAvailableBuilds(ByVal performChecks As Boolean)
        If performChecks Then
            ' The missing-key test comes first; only the value "true" runs the check.
            If Page.Request.QueryString("CheckForNewerBuilds") IsNot Nothing AndAlso Page.Request.QueryString("CheckForNewerBuilds") = "true" Then
                CS_General.CheckForNewerBuilds()
            End If
        End If

        CurrentBuildLabel.Text = CurrentBuildNo.ToString()
        ' When no build is cached, the available label keeps its markup text.
        If CS_Context.Application.Contains("AvailableBuild") Then
            AvailableBuildLabel.Text = CS_Context.Application.Item("AvailableBuild").ToString()
        End If
    End Sub

    Private Sub InsertIntoJavascriptQueue(ByVal someJS As String)
        RadAjaxManager1.ResponseScripts.Add(someJS)
    End Sub
#End Region

End Class
