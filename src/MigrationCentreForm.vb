''' <summary>
''' Hosts the migration centre: a single MigrationQueue is created with the form, loaded from
''' storage on load and shared with the three child controls, and a processor over that queue is
''' created on first use. Processing starts on load when the registry mode is 1. While operations
''' are active, closing asks the user to confirm suspension, and after the close a ClosingControl
''' dialog is shown with the processor.
''' </summary>
Public Class MigrationCentreForm

    Public Sub New()
        InitializeComponent()
    End Sub

    Private _MigrationQueue As New MigrationQueue()
    Public ReadOnly Property MigrationQueue() As MigrationQueue
        Get
            Return _MigrationQueue
        End Get
    End Property

    Private _QueueProcessor As MigrationQueueProcessor = Nothing
    Public ReadOnly Property QueueProcessor() As MigrationQueueProcessor
        Get
            ' The queue field is set where it is declared and the property is read-only, so the
            ' first read builds the processor and later reads reuse it.
            If _QueueProcessor Is Nothing AndAlso Not Me.MigrationQueue Is Nothing Then
                _QueueProcessor = New MigrationQueueProcessor(Me.MigrationQueue)
            End If
            Return _QueueProcessor
        End Get
    End Property


    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        ' Load the queue.
        MyBase.OnLoad(e)
        ' The queue is loaded from storage before it is handed on, and all three controls receive
        ' this same instance.
        Me.MigrationQueue.LoadFromStorage()
        Me.MigrationQueueManagementControl.Queue = Me.MigrationQueue
        Me.MigrateTabControl.Queue = Me.MigrationQueue
        Me.MigrationStrategiesManagementControl.Queue = Me.MigrationQueue

        ' The value defaults to 0 when absent, so processing starts only when it is explicitly 1.
        If Administration.RegistryAccess.GetRegistryLong("SOFTWARE\CylaTia\CylaTia\Services\Migration", "Processing Mode", 0L, "") _
            = 1 Then
            ' Processing mode.
            QueueProcessor.StartProcessing(True)
        End If
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        MyBase.OnClosing(e)
        If QueueProcessor.ProcessingOperations Then
            ' Closing is cancelled only when the user answers No; answering Yes lets it go ahead
            ' with operations still active.
            e.Cancel = System.Windows.Forms.MessageBox.Show( _
                "You have active migration operations currently being processed. Closing this " & _
                "Migration Centre will suspend these operations. To resume them, relaunch the " & _
                "Migration Centre." & vbCrLf & _
                vbCrLf & _
                "Do you wish to close this Migration Centre and suspend your active migrations?", _
                "Active Migrations Will Be Suspended", _
                MessageBoxButtons.YesNo, _
                MessageBoxIcon.Question _
                    ) = System.Windows.Forms.DialogResult.No
        End If
    End Sub

    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        MyBase.OnClosed(e)
        ' If operations are still running once the form has closed, a modal host form owned by
        ' this form shows them.
        If QueueProcessor.ProcessingOperations Then
            Dim Closing As New ClosingControl(QueueProcessor)
            Dim Host As New Forms.UserControlHostForm(Closing, "Migration Centre Closing")
            Host.ShowDialog(Me)
        End If

    End Sub
End Class
