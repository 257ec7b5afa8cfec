' Groups two option controls into one appliable unit. Apply forwards to the mailbox creation
' options first, then the message store options. Either child's CanApplyChanged is re-raised as
' this control's own event, so a container subscribes to a single source; the forwarding is wired
' in OnLoad.
Imports CylaTia.Forms

Public Class AdvancedAutomaticMigrationConfigurationControl
    Implements IAppliable

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)

        MyBase.OnLoad(e)

        AddHandler Me.MailboxCreationOptionsControl.CanApplyChanged, AddressOf Me.RaiseCanApplyChanged
        AddHandler Me.MessageStoreMigrationOptionsControl.CanApplyChanged, AddressOf Me.RaiseCanApplyChanged

    End Sub

    Public Sub Apply() Implements Forms.IAppliable.Apply

        Me.MailboxCreationOptionsControl.Apply()
        Me.MessageStoreMigrationOptionsControl.Apply()

    End Sub

    Public ReadOnly Property CanApply() As Boolean Implements Forms.IAppliable.CanApply

        Get

            ' Or does not short-circuit, so both children are always queried; the result is true
            ' when either one reports it can apply.
            Return Me.MailboxCreationOptionsControl.CanApply Or Me.MessageStoreMigrationOptionsControl.CanApply

        End Get

    End Property

    Public Event CanApplyChanged() Implements Forms.IAppliable.CanApplyChanged

    Private Sub RaiseCanApplyChanged()

        RaiseEvent CanApplyChanged()

    End Sub

End Class
