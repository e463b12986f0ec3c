' Stand-in for the Telerik.Web.UI control library, which no package registry serves.
' It holds only the controls and members the upgrade page uses, built on the framework's own controls.

Namespace Telerik.Web.UI

    ''' <summary>The page's script manager: the framework's ScriptManager does the work.</summary>
    Public Class RadScriptManager
        Inherits ScriptManager
    End Class

    ''' <summary>Takes attributes as a WebControl does and renders only its queued response scripts.</summary>
    Public Class RadAjaxManager
        Inherits WebControl

        Public ReadOnly Property ResponseScripts As New List(Of String)

        Protected Overrides Sub Render(ByVal writer As HtmlTextWriter)
            For Each script As String In ResponseScripts
                writer.Write("<script type=""text/javascript"">" & script & "</script>")
            Next
        End Sub
    End Class

    ''' <summary>A panel (div) around the page's content.</summary>
    Public Class RadAjaxPanel
        Inherits Panel
    End Class

    ''' <summary>A control that renders through its render delegate.</summary>
    Public Class RadCodeBlock
        Inherits Control
    End Class

End Namespace
