Public Class CancelUpgradeTests

    <Fact>
    Public Sub CancelUpgrade_SendsTheUserBackToNavFrom()
        Using host As New SiteHost("8100")
            Assert.Contains("var NavFrom = '/some\u0027where';", host.GetPage("?NavFrom=/some'where"))
            Dim response As HttpResponseMessage = host.Client.GetAsync("/upgrades/cancelupgrade.aspx?NavFrom=/somewhere&IsCommencingUpgrade=undefined").Result
            Assert.Equal(HttpStatusCode.Found, response.StatusCode)
            Assert.Equal("/somewhere", response.Headers.Location.OriginalString)
        End Using
    End Sub

    <Fact>
    Public Sub CancelUpgrade_WithoutNavFrom_SendsTheUserToTheSiteRoot()
        Using host As New SiteHost("8100")
            ' An empty NavFrom takes the "~/" branch, which the response reports as "/".
            Dim response As HttpResponseMessage = host.Client.GetAsync("/upgrades/cancelupgrade.aspx?NavFrom=&IsCommencingUpgrade=undefined").Result
            Assert.Equal(HttpStatusCode.Found, response.StatusCode)
            Assert.Equal("/", response.Headers.Location.OriginalString)
        End Using
    End Sub

End Class
