' A user control for managing a migration queue: it queues new mailbox migrations through a
' configuration dialog, cancels selected operations, and opens the activity log of a single
' selected operation. Setting Queue passes the same queue to the embedded MigrationQueueControl,
' which displays it and reports selection changes back here. Each selection change re-evaluates
' which buttons are enabled. Queue should be assigned before the queue and cancel buttons are
' used, since both act on it.
Imports CylaTia.Migration
Imports CylaTia.Forms

Public Class MigrationQueueManagementControl

    Private _Queue As MigrationQueue
    Public Property Queue() As MigrationQueue
        Get
            Return _Queue
        End Get
        Set(ByVal value As MigrationQueue)
            _Queue = value
            ' The inner list must be kept on the same queue, or it would keep showing the previous
            ' queue or none.
            MigrationQueueControl.Queue = _Queue
        End Set
    End Property

    Private Sub OpenMigrateMailboxWindow()
        Dim ConfigureMigrationOperationInterface As New ConfigureMigrationOperationControl
        Dim HostForm As New UserControlHostForm(ConfigureMigrationOperationInterface, "Queue Mailbox For Migration", Windows.Forms.MessageBoxButtons.OKCancel)

        If HostForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The configured operation is applied to this control's queue only when the user
            ' confirms with OK; cancelling the dialog discards it.
            Dim Worker As New ApplyMigrationModelWorker(ConfigureMigrationOperationInterface.MigrationOperation, Me.Queue)
            Worker.ApplyMigrationModel()
        End If
        ' A form shown with ShowDialog is not disposed on close, so it is released here
        ' explicitly.
        HostForm.Dispose()
    End Sub

    ''' <summary>
    ''' Called on load and on every selection change, so the buttons always reflect the current
    ''' selection.
    ''' </summary>
    Private Sub SetControlsStatus()
        ' Can only cancel an operation if it's either queued (not yet started)
        ' or has failed, and is not currently in progress
        CancelMailboxButton.Enabled = MigrationQueueControl.SelectedMigrationOperations.Any(Function(MigrationOperation) (MigrationOperation.Status = MigrationStatus.Queued) OrElse (MigrationOperation.Status = MigrationStatus.InProgress AndAlso MigrationOperation.HasFailure))

        ' Get activity is only available for one selected item
        MailboxActivityButton.Enabled = MigrationQueueControl.SelectedMigrationOperations.Count = 1
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        SetControlsStatus()
    End Sub

    Private Sub QueueMailboxButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QueueMailboxButton.Click
        OpenMigrateMailboxWindow()
    End Sub

    Private Sub CancelMailboxButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelMailboxButton.Click
        If (MessageBox.Show("Removing a mailbox from the migration queue is not reversible. Do you wish to continue?", "Confirm Migration Cancellation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)) = DialogResult.Yes Then
            ' The eligibility test is repeated for each item, so in a mixed selection only
            ' eligible items are cancelled. For example, one Queued item and one InProgress item
            ' without failure leads to cancelling just the first.
            For Each MigrationOperation As MailboxMigrationOperation In MigrationQueueControl.SelectedMigrationOperations

                ' If the migration task is current 
                If (MigrationOperation.Status = MigrationStatus.Queued) OrElse (MigrationOperation.Status = MigrationStatus.InProgress AndAlso MigrationOperation.HasFailure) Then
                    Queue.CancelMigration(MigrationOperation)
                End If
            Next
        End If
    End Sub

    Private Sub HandleQueueControlSelectionChanged(ByVal Sender As Object) Handles MigrationQueueControl.SelectedMigrationOperationsChanged
        SetControlsStatus()
    End Sub


    Private Sub MailboxActivityButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MailboxActivityButton.Click
        ' There must only be one item selected
        If MigrationQueueControl.SelectedMigrationOperations.Count = 1 Then
            Dim MigrationOperation As MailboxMigrationOperation = MigrationQueueControl.SelectedMigrationOperations.First()
            If MigrationOperation IsNot Nothing Then
                ' The activity log is the flag file the migration worker derives from the
                ' postoffice and mailbox.
                Dim LogFileName As String = MigrationStrategyWorker.GetMigrationFlagFileName(MigrationOperation.Postoffice, MigrationOperation.Mailbox)
                If System.IO.File.Exists(LogFileName) Then
                    ' Notepad runs as a separate process, and this call does not wait for it to
                    ' exit.
                    Process.Start("notepad.exe", LogFileName)
                Else
                    MsgBox("Migration Activity File Not Found")
                End If
            End If
        End If

    End Sub
End Class
