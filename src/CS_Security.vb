Public Module CS_Security

    ''' <summary>True when the upgrade user name, its password and the backup path are all set.</summary>
    Public ReadOnly Property CanUpgrade As Boolean
        Get
            For Each key As String In {"UpgradeUserName", "UpgradePassword", "UpgradeBackupPath"}
                If String.IsNullOrEmpty(ConfigurationManager.AppSettings(key)) Then Return False
            Next
            Return True
        End Get
    End Property

End Module
