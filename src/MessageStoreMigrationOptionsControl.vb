Imports CylaTia.Forms

Public Class MessageStoreMigrationOptionsControl
    Implements IAppliable

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        Me.MigrateExistingCheckBox.Checked = CylaTiaRegistry.GetBooleanValue("Providers\Authentication", "Migrate Existing", False)
    End Sub

    Public Sub Apply() Implements CylaTia.Forms.IAppliable.Apply
        CylaTiaRegistry.SetValue("Providers\Authentication", "Migrate Existing", Me.MigrateExistingCheckBox.Checked)
        ' Raised after saving so listeners see CanApply turn false.
        Me.RaiseCanApplyChanged()
    End Sub

    Public ReadOnly Property CanApply() As Boolean Implements CylaTia.Forms.IAppliable.CanApply
        Get
            ' True only when the box differs from the stored value; an absent value reads as False.
            Return Me.MigrateExistingCheckBox.Checked <> CylaTiaRegistry.GetBooleanValue("Providers\Authentication", "Migrate Existing", False)
        End Get
    End Property

    ''' <summary>
    ''' Occurs when the apply state changes
    ''' </summary>
    Public Event CanApplyChanged() Implements CylaTia.Forms.IAppliable.CanApplyChanged

    ''' <summary>
    ''' Raise the CanApplyChanged() event
    ''' </summary>
    Private Sub RaiseCanApplyChanged()
        RaiseEvent CanApplyChanged()
    End Sub

    Private Sub MigrateExistingCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MigrateExistingCheckBox.CheckedChanged
        Me.RaiseCanApplyChanged()
    End Sub
End Class
