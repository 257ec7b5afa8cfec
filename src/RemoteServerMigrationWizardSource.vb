''' <summary>
''' Makes a RemoteServerMigrationStrategy: mailboxes are migrated from a remote POP3 server.
''' </summary>
<System.ComponentModel.DisplayName("Remote Server Migration Wizard")> _
Public Class RemoteServerMigrationWizardSource
    Inherits MigrationWizardSource

    Public Overrides Function CreatePage(ByVal Queue As MigrationQueue) As Control
        Return New RemoteServerMigrationWizardPage(Queue)
    End Function

End Class
