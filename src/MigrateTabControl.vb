''' <summary>
''' Lets the user pick a migration wizard type from a list and runs that wizard modally against the
''' shared queue. Pressing the launch button and activating a list item both go through
''' LaunchMigrationWizard, which builds the wizard's source from the chosen type and disposes the
''' dialog once it closes. The launch button is enabled only while a wizard is selected. Queue must
''' be set before launching, because the wizard is given whatever Queue currently holds.
''' </summary>
Public Class MigrateTabControl
    Private _Queue As MigrationQueue

    Private Sub LaunchMigrationWizard(ByVal WizardType As Type)
        ' Launch the migration wizard.
        Dim Source As MigrationWizardSource = WizardType.Assembly.CreateInstance(WizardType.FullName)
        Dim Wizard As New MigrationWizard(Queue, Source)
        Wizard.ShowDialog(Me)
        ' ShowDialog does not dispose the form when it closes, so it is disposed here.
        Wizard.Dispose()
    End Sub

    Private Sub UpdateControlStatuses()
        LaunchMigrationWizardButton.Enabled = _
            Not Me.MigrationWizardList.SelectedWizard Is Nothing
    End Sub

    Private Sub MigrationWizardList_SelectedWizardChanged(ByVal Sender As Object) Handles MigrationWizardList.SelectedWizardChanged
        UpdateControlStatuses()
    End Sub

    Private Sub LaunchMigrationWizardButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LaunchMigrationWizardButton.Click
        LaunchMigrationWizard(Me.MigrationWizardList.SelectedWizard)
    End Sub

    Private Sub MigrationWizardList_WizardActivated(ByVal Sender As Object, ByVal WizardType As Type) Handles MigrationWizardList.WizardActivated
        LaunchMigrationWizard(WizardType)
    End Sub

    Property Queue() As MigrationQueue
        Get
            Return _Queue
        End Get

        Set(ByVal value As MigrationQueue)
            _Queue = value
        End Set
    End Property

    Private Sub MigrationWizardList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MigrationWizardList.Load

    End Sub
End Class
