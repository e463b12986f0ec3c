Partial Class upgrades_cancelupgrade
    Inherits BasePages.SecurePage

    ' Sends the user back where the upgrade page was opened from, or to the site root.
    Protected Overrides Sub Page_Load(ByVal e As System.EventArgs)
        MyBase.Page_Load(e)
        Dim navFrom As String = Request.QueryString("NavFrom")
        Response.Redirect(If(String.IsNullOrEmpty(navFrom), "~/", navFrom))
    End Sub

End Class
