Namespace BasePages

    ''' <summary>Base of the site's pages: calls the page's Page_Load when it loads (the pages turn AutoEventWireup off).</summary>
    Public Class SecurePage
        Inherits Page

        Protected Overridable Sub Page_Load(ByVal e As EventArgs)
        End Sub

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            MyBase.OnLoad(e)
            Page_Load(e)
        End Sub
    End Class

End Namespace
