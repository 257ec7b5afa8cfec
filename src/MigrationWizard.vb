''' <summary>
''' Shows a migration wizard source's page in a dialog titled with the source's display name.
''' </summary>
Public Class MigrationWizard
    Inherits CylaTia.Forms.UserControlHostForm

    Public Sub New(ByVal Queue As MigrationQueue, ByVal Source As MigrationWizardSource)
        MyBase.New(Source.CreatePage(Queue), MigrationWizardSource.GetDisplayName(Source.GetType()), MessageBoxButtons.OKCancel)
    End Sub

End Class
