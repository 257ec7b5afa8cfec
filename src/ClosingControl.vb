Public Class ClosingControl
    Public Property QueueProcessor() As MigrationQueueProcessor = Nothing

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)

        Me.UncancellableOperationsMessage.Visible = Me.QueueProcessor.ProcessingOperationsWhichDoNotSupportCancellation

        ' Started on its own thread so OnLoad returns and the message can be shown while
        ' StopProcessing runs.
        Dim StopThread As New Threading.Thread(AddressOf StopProcessing)
        StopThread.Start()

    End Sub

    ''' <summary>
    ''' Runs on its own thread: waits for the processor to stop, then has the UI thread close the
    ''' host form.
    ''' </summary>
    Private Sub StopProcessing()
        Me.QueueProcessor.StopProcessing()
        Me.Invoke(New MethodInvoker(AddressOf Me.ParentForm.Close))
    End Sub

    Public Sub New(ByVal QueueProcessor As MigrationQueueProcessor)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me._QueueProcessor = QueueProcessor

    End Sub

End Class
