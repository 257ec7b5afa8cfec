Imports System.IO

Namespace Global.CylaTia.Migration

    ''' <summary>
    ''' The mailboxes queued for migration. Each operation is a file under the product's
    ''' Config\Migrate\Queue folder, so the queue survives a restart and shows, at its next load, what
    ''' the queue processor wrote.
    ''' </summary>
    Public Class MigrationQueue

        Public Event MailboxQueuedForMigration(ByVal Sender As Object, ByVal Operation As MailboxMigrationOperation)
        Public Event MailboxRemovedFromQueue(ByVal Sender As Object, ByVal Operation As MailboxMigrationOperation)
        Public Event LoadedFromStorage(ByVal Sender As Object)

        ''' <summary>
        ''' These three lists are snapshots sorted by status. LoadFromStorage replaces them with new
        ''' lists, so a reference held from before goes stale. What the queue processor saves
        ''' reaches them only at the next load.
        ''' </summary>
        Public Property CompletedMigrations As New List(Of MailboxMigrationOperation)
        Public Property InProgressMigrations As New List(Of MailboxMigrationOperation)
        Public Property QueuedMigrations As New List(Of MailboxMigrationOperation)

        ''' <summary>
        ''' Counts only the three lists in memory, not the files on disk.
        ''' </summary>
        Public ReadOnly Property TotalMigrations() As Integer
            Get
                Return Me.CompletedMigrations.Count + Me.InProgressMigrations.Count + Me.QueuedMigrations.Count
            End Get
        End Property

        Private Shared ReadOnly Property StorageDirectory() As String
            Get
                Return Path.Combine(MigrationConfiguration.MigrateDirectory, "Queue")
            End Get
        End Property

        ''' <summary>
        ''' The file name comes from Id alone, so saving the same operation again overwrites its
        ''' file instead of adding one.
        ''' </summary>
        Private Shared Function GetOperationFileName(ByVal Operation As MailboxMigrationOperation) As String
            Return Path.Combine(StorageDirectory, Operation.Id & ".xml")
        End Function

        ''' <summary>
        ''' The stored operations in the order they were queued.
        ''' </summary>
        Public Function ReadStoredOperations() As List(Of MailboxMigrationOperation)
            Dim Operations As New List(Of MailboxMigrationOperation)
            If Not Directory.Exists(StorageDirectory) Then Return Operations
            ' All paths share one folder, so an ordinal sort orders them by Id. The Id begins with
            ' a fixed-width 21-digit UTC timestamp, so its string order is its time order.
            For Each FileName As String In Directory.GetFiles(StorageDirectory, "*.xml").OrderBy(Function(Name) Name, StringComparer.Ordinal)
                Try
                    Operations.Add(XmlStorage.Load(Of MailboxMigrationOperation)(FileName))
                Catch Ex As FileNotFoundException
                    ' Cancelled while the queue was read.
                End Try
            Next
            Return Operations
        End Function

        Public Sub SaveOperation(ByVal Operation As MailboxMigrationOperation)
            XmlStorage.Save(Operation, GetOperationFileName(Operation))
        End Sub

        Public Sub LoadFromStorage()
            Dim Operations As List(Of MailboxMigrationOperation) = Me.ReadStoredOperations()
            ' Every status falls into one of the three lists, since Ready equals Queued. A failed
            ' operation is stored as InProgress with a FailureMessage, so it lands in
            ' InProgressMigrations.
            Me.CompletedMigrations = Operations.Where(Function(Operation) Operation.Status = MigrationStatus.Complete).ToList()
            Me.InProgressMigrations = Operations.Where(Function(Operation) Operation.Status = MigrationStatus.InProgress).ToList()
            Me.QueuedMigrations = Operations.Where(Function(Operation) Operation.Status = MigrationStatus.Queued).ToList()
            RaiseEvent LoadedFromStorage(Me)
        End Sub

        Public Sub QueueMailboxForMigration(ByVal Operation As MailboxMigrationOperation)
            ' The file is written first. If Save throws, the operation is neither listed nor
            ' announced.
            Me.SaveOperation(Operation)
            Me.QueuedMigrations.Add(Operation)
            RaiseEvent MailboxQueuedForMigration(Me, Operation)
        End Sub

        ''' <summary>
        ''' Removes the operation from the queue and from its storage.
        ''' </summary>
        Public Sub CancelMigration(ByVal Operation As MailboxMigrationOperation)
            ' File.Delete does nothing when the file is already gone. Removal goes by Id rather
            ' than by reference, because operations loaded from files are new instances.
            File.Delete(GetOperationFileName(Operation))
            For Each Operations As List(Of MailboxMigrationOperation) In {Me.CompletedMigrations, Me.InProgressMigrations, Me.QueuedMigrations}
                Operations.RemoveAll(Function(Queued) Queued.Id = Operation.Id)
            Next
            RaiseEvent MailboxRemovedFromQueue(Me, Operation)
        End Sub

    End Class

End Namespace
