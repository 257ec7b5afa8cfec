''' <summary>
''' Lists the migration wizard sources found in MigrationWizardSource.ExtensionsDirectory by display
''' name. A double click or Enter activates the selected one.
''' </summary>
Public Class MigrationWizardList

    Public Event SelectedWizardChanged(ByVal Sender As Object)
    Public Event WizardActivated(ByVal Sender As Object, ByVal WizardType As Type)

    ''' <summary>
    ''' The selected wizard source's type, or Nothing.
    ''' </summary>
    Public Property SelectedWizard() As Type
        Get
            If Me.WizardsList.SelectedItems.Count = 0 Then Return Nothing
            Return DirectCast(Me.WizardsList.SelectedItems(0).Tag, Type)
        End Get
        Set(ByVal value As Type)
            For Each Item As ListViewItem In Me.WizardsList.Items
                Item.Selected = Item.Tag Is value
            Next
        End Set
    End Property

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        For Each WizardType As Type In PriraTo.TypeExtensions.FindImplementingTypes(GetType(MigrationWizardSource), MigrationWizardSource.ExtensionsDirectory, True)
            Me.WizardsList.Items.Add(New ListViewItem(MigrationWizardSource.GetDisplayName(WizardType)) With {.Tag = WizardType})
        Next
    End Sub

    Private Sub WizardsList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WizardsList.SelectedIndexChanged
        RaiseEvent SelectedWizardChanged(Me)
    End Sub

    Private Sub WizardsList_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles WizardsList.ItemActivate
        RaiseEvent WizardActivated(Me, Me.SelectedWizard)
    End Sub

End Class
