''' <summary>
''' Enables the apply button only while the advanced migration configuration reports it can apply.
''' The state is set once at load and refreshed on each CanApplyChanged, and clicking the button
''' applies that configuration.
''' </summary>
Public Class AdvancedTabControl

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)

        MyBase.OnLoad(e)

        Me.UpdateControlState()
        AddHandler Me.AdvancedAutomaticMigrationConfigurationControl.CanApplyChanged, AddressOf Me.UpdateControlState

    End Sub

    Private Sub ApplyChangesButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ApplyChangesButton.Click

        Me.AdvancedAutomaticMigrationConfigurationControl.Apply()

    End Sub

    Private Sub UpdateControlState()

        Me.ApplyChangesButton.Enabled = Me.AdvancedAutomaticMigrationConfigurationControl.CanApply

    End Sub

End Class
