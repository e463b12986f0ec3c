Imports System.Text.RegularExpressions

Public Class UpgradePageTests

    ''' <summary>
    ''' ShownNotices keeps this order, and Assert.Equal compares arrays in order, so expected arrays
    ''' must list ids in this order.
    ''' </summary>
    Private Shared ReadOnly Notices As String() = {"BuildNosDiv", "LatestBuildDiv", "SettingsDiv", "BeginUpgradeDiv", "ManualDownloadDiv1", "ManualDownloadDiv2"}
    ''' <summary>
    ''' The two notices shown when no available build is known.
    ''' </summary>
    Private Shared ReadOnly CannotQuery As String() = {"ManualDownloadDiv1", "ManualDownloadDiv2"}

    Private Shared ReadOnly AllSettings As New Dictionary(Of String, String) From {
        {"UpgradeUserName", "admin"}, {"UpgradePassword", "secret"}, {"UpgradeBackupPath", "/var/backups/site"}}

    ''' <summary>The notices the page rendered (a hidden one is not rendered at all).</summary>
    Private Shared Function ShownNotices(page As String) As String()
        ' Looks only for the opening div tag with that id, so a notice counts as shown only when
        ' it is rendered.
        Return Notices.Where(Function(id) page.Contains("<div id=""" & id & """")).ToArray()
    End Function

    Private Shared Function LabelText(page As String, id As String) As String
        ' Returns an empty string when no span matches, since a failed match's group value is
        ' empty.
        Return Regex.Match(page, "<span id=""" & id & """[^>]*>([^<]*)</span>").Groups(1).Value
    End Function

    <Fact>
    Public Sub Status_WithNoCheckYet_ShowsCannotQueryNotice()
        ' A new host starts with empty application state, so with no check run AvailableBuildNo is
        ' 0.
        Using host As New SiteHost("8100", AllSettings)
            Assert.Equal(CannotQuery, ShownNotices(host.GetPage("")))
        End Using
    End Sub

    <Fact>
    Public Sub CheckForNewerBuilds_NewerBuild_ShowsBeginUpgradeWithBothBuilds_AndKeepsItAfterwards()
        Using host As New SiteHost("8100", AllSettings)
            ' The plain request still shows 8100 because the stored build stays in Application
            ' until a failed check removes it.
            For Each page As String In {host.GetPage("?CheckForNewerBuilds=true"), host.GetPage("")}
                Assert.Equal({"BuildNosDiv", "BeginUpgradeDiv"}, ShownNotices(page))
                Assert.Equal("8000", LabelText(page, "CurrentBuildLabel"))
                Assert.Equal("8100", LabelText(page, "AvailableBuildLabel"))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub PostBack_OfAButton_ComesBackWithTheSameNotice()
        Using host As New SiteHost("8100", AllSettings)
            Dim page As String = host.GetPage("?CheckForNewerBuilds=true")
            ' Posts back as MaintenanceButton1 would; the notices and available build must match
            ' the page it came from.
            Dim postedBack As String = host.PostBack(page, "MaintenanceButton1")
            Assert.Equal(ShownNotices(page), ShownNotices(postedBack))
            Assert.Equal("8100", LabelText(postedBack, "AvailableBuildLabel"))
        End Using
    End Sub

    ''' <summary>
    ''' Nothing deletes the file so the query gets a 404 and a WebException; "not a build" fails
    ''' Integer.TryParse; both paths remove the build.
    ''' </summary>
    <Theory>
    <InlineData(Nothing)>
    <InlineData("not a build")>
    Public Sub CheckForNewerBuilds_FailedQuery_ForgetsTheBuild_AndShowsCannotQueryNotice(answer As String)
        Using host As New SiteHost("8100", AllSettings)
            ' The first check stores 8100, so the second proves that a failed check forgets it.
            host.GetPage("?CheckForNewerBuilds=true")
            host.SetBuildInfo(answer)
            Assert.Equal(CannotQuery, ShownNotices(host.GetPage("?CheckForNewerBuilds=true")))
        End Using
    End Sub

    <Fact>
    Public Sub CheckForNewerBuilds_OtherThanLowercaseTrue_RunsNoQuery()
        Using host As New SiteHost("8100", AllSettings)
            ' "True" with a capital T must not start the check, so the page still shows the
            ' cannot-query notices.
            Assert.Equal(CannotQuery, ShownNotices(host.GetPage("?CheckForNewerBuilds=True")))
        End Using
    End Sub

    <Fact>
    Public Sub CheckForNewerBuilds_WithASettingMissing_ShowsSettingsNotice()
        Dim settings As New Dictionary(Of String, String)(AllSettings)
        ' An empty backup path makes CanUpgrade false, so only the settings notice shows.
        settings("UpgradeBackupPath") = ""
        Using host As New SiteHost("8100", settings)
            Assert.Equal({"SettingsDiv"}, ShownNotices(host.GetPage("?CheckForNewerBuilds=true")))
        End Using
    End Sub

    <Fact>
    Public Sub CheckForNewerBuilds_SameBuild_ShowsLatestBuildNotice_WhoseCheckLinkRunsTheCheck()
        ' The vendor answers 8000, which equals CurrentBuildNo, so no newer build is offered.
        Using host As New SiteHost("8000", AllSettings)
            Dim page As String = host.GetPage("?CheckForNewerBuilds=true")
            Assert.Equal({"LatestBuildDiv"}, ShownNotices(page))
            ' The quotes in the link's onclick script are rendered HTML-encoded as &#39;.
            Assert.Matches("<a id=""CheckNewBuildButton""[^>]*onclick=""document.location.href=&#39;Default.aspx\?CheckForNewerBuilds=true&#39;", page)
        End Using
    End Sub

End Class
