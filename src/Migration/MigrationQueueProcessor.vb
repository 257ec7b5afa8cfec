Imports System.Threading

Namespace Global.CylaTia.Migration

    ''' <summary>
    ''' Migrates the queue's operations one at a time on a background thread: each queued operation,
    ''' and each one that an earlier run left in progress without a failure, in the order queued.
    ''' </summary>
    Public Class MigrationQueueProcessor

        Private ReadOnly _Queue As MigrationQueue
        Private ReadOnly _StopSignal As New ManualResetEvent(False)
        Private _ProcessingThread As Thread
        Private _CurrentWorker As MigrationStrategyWorker

        Public Sub New(ByVal Queue As MigrationQueue)
            Me._Queue = Queue
        End Sub

        ''' <summary>
        ''' True while an operation is being worked on.
        ''' </summary>
        Public ReadOnly Property ProcessingOperations() As Boolean
            Get
                Return Me._CurrentWorker IsNot Nothing
            End Get
        End Property

        Public ReadOnly Property ProcessingOperationsWhichDoNotSupportCancellation() As Boolean
            Get
                Dim Worker As MigrationStrategyWorker = Me._CurrentWorker
                Return Worker IsNot Nothing AndAlso Not Worker.SupportsCancellation
            End Get
        End Property

        ''' <summary>
        ''' Continuous processing waits for new operations until StopProcessing; otherwise processing
        ''' ends once no operation is left to take.
        ''' </summary>
        Public Sub StartProcessing(ByVal Continuous As Boolean)
            Me._StopSignal.Reset()
            Me._ProcessingThread = New Thread(Sub() Me.Process(Continuous)) With {.IsBackground = True}
            Me._ProcessingThread.Start()
        End Sub

        ''' <summary>
        ''' Returns once processing has stopped: an incremental operation stops after its current
        ''' message, any other runs to its end.
        ''' </summary>
        Public Sub StopProcessing()
            Me._StopSignal.Set()
            If Me._ProcessingThread IsNot Nothing Then Me._ProcessingThread.Join()
        End Sub

        Private Function StopRequested() As Boolean
            Return Me._StopSignal.WaitOne(0)
        End Function

        Private Sub Process(ByVal Continuous As Boolean)
            Do Until Me.StopRequested()
                Dim Operation As MailboxMigrationOperation = Me._Queue.ReadStoredOperations().FirstOrDefault( _
                    Function(Stored) Stored.Status = MigrationStatus.Queued OrElse (Stored.Status = MigrationStatus.InProgress AndAlso Not Stored.HasFailure))
                If Operation IsNot Nothing Then
                    Me._CurrentWorker = New MigrationStrategyWorker(Me._Queue, Operation)
                    Me._CurrentWorker.Migrate(AddressOf Me.StopRequested)
                    Me._CurrentWorker = Nothing
                ElseIf Not Continuous OrElse Me._StopSignal.WaitOne(1000) Then
                    Exit Do
                End If
            Loop
        End Sub

    End Class

End Namespace
