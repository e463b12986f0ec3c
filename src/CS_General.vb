Imports System.Net

Public Module CS_General

    ''' <summary>The build that is running.</summary>
    Public Const CurrentBuildNo As Integer = 8000

    ''' <summary>The newest build the vendor's site named at the last check, 0 when there is none.</summary>
    Public ReadOnly Property AvailableBuildNo As Integer
        Get
            If CS_Context.Application.Contains("AvailableBuild") Then Return CInt(CS_Context.Application("AvailableBuild"))
            Return 0
        End Get
    End Property

    ''' <summary>Reads the newest build number from the vendor's build information (appSetting BuildInfoUrl)
    ''' into Application("AvailableBuild"); removes it when the query fails or the answer is no number.</summary>
    Public Sub CheckForNewerBuilds()
        Dim build As Integer
        Try
            Using client As New WebClient()
                If Integer.TryParse(client.DownloadString(ConfigurationManager.AppSettings("BuildInfoUrl")).Trim(), build) Then
                    CS_Context.Application("AvailableBuild") = build
                    Return
                End If
            End Using
        Catch ex As WebException
        End Try
        CS_Context.Application.Remove("AvailableBuild")
    End Sub

End Module
