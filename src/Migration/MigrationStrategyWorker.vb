Imports System.IO
Imports MailKit.Net.Pop3
Imports MailKit.Security

Namespace Global.CylaTia.Migration

    ''' <summary>
    ''' Migrates one queued mailbox through the strategy that covers it: copies each message from the
    ''' remote POP3 server into the mailbox's folder under the product's Mail folder, and writes each
    ''' step into the mailbox's migration log file.
    ''' </summary>
    Public Class MigrationStrategyWorker

        ''' <summary>
        ''' Log writes "&lt;time&gt; Copied message &lt;uid&gt;", and CopyMessages reads the uid
        ''' back from the text after this prefix.
        ''' </summary>
        Private Const CopiedMessageEntry As String = "Copied message "

        Private ReadOnly _Queue As MigrationQueue
        Private ReadOnly _Operation As MailboxMigrationOperation
        Private ReadOnly _Strategy As MailboxMigrationStrategy

        Public Sub New(ByVal Queue As MigrationQueue, ByVal Operation As MailboxMigrationOperation)
            Me._Queue = Queue
            Me._Operation = Operation
            ' The strategy is resolved once, when the worker is built. Later changes to the
            ' configuration do not reach this worker.
            Me._Strategy = MigrationConfiguration.Instance.GetMailboxMigrationStrategy(Operation.Postoffice, Operation.Mailbox)
        End Sub

        Public Shared Function GetMigrationFlagFileName(ByVal Postoffice As String, ByVal Mailbox As String) As String
            Return Path.Combine(MigrationConfiguration.MigrateDirectory, Mailbox & "@" & Postoffice & ".log")
        End Function

        ''' <summary>
        ''' Only an incremental migration can stop between messages and resume later without copying
        ''' a message twice.
        ''' </summary>
        Public ReadOnly Property SupportsCancellation() As Boolean
            Get
                ' Gives False when no strategy covers the mailbox or the strategy is not a remote
                ' one. ProcessingOperationsWhichDoNotSupportCancellation reads this.
                Dim Remote As RemoteServerMigrationStrategy = If(Me._Strategy Is Nothing, Nothing, TryCast(Me._Strategy.MigrationStrategy, RemoteServerMigrationStrategy))
                Return Remote IsNot Nothing AndAlso Remote.Incremental
            End Get
        End Property

        Private ReadOnly Property LogFileName() As String
            Get
                Return GetMigrationFlagFileName(Me._Operation.Postoffice, Me._Operation.Mailbox)
            End Get
        End Property

        Private Sub Log(ByVal Entry As String)
            ' AppendAllText creates the file if it is missing, so the first entry creates the
            ' flag. The space after the timestamp is what the " Copied message " search in
            ' CopyMessages relies on.
            File.AppendAllText(Me.LogFileName, DateTime.Now.ToString("s") & " " & Entry & Environment.NewLine)
        End Sub

        ''' <summary>
        ''' A failed operation stays In Progress with its failure message: the processor does not take
        ''' it again, and the Monitor tab can cancel it.
        ''' </summary>
        Private Sub Fail(ByVal Message As String)
            ' A Queued operation is also moved to InProgress. Process only takes InProgress
            ' operations without a failure, so this one is not retried until it is cancelled.
            Me._Operation.Status = MigrationStatus.InProgress
            Me._Operation.FailureMessage = Message
            Me._Queue.SaveOperation(Me._Operation)
        End Sub

        ''' <summary>
        ''' An incremental migration returns before its next message once StopRequested gives True,
        ''' and stays In Progress to be resumed.
        ''' </summary>
        Public Sub Migrate(ByVal StopRequested As Func(Of Boolean))
            ' These three checks fail without writing to the log, so they never create the flag
            ' file. A resumed InProgress operation passes the third check even though its log
            ' exists.
            If Me._Strategy Is Nothing Then
                Me.Fail("No migration strategy covers this mailbox's postoffice.")
            ElseIf Not Me._Strategy.Enabled Then
                Me.Fail("The migration strategy for this mailbox's postoffice is disabled.")
            ElseIf Me._Operation.Status = MigrationStatus.Queued AndAlso File.Exists(Me.LogFileName) Then
                Me.Fail("This mailbox has been migrated before. Delete " & Me.LogFileName & " to migrate it again.")
            Else
                ' Any exception is logged and stored as the failure. This includes a strategy that
                ' is not a RemoteServerMigrationStrategy, which fails the DirectCast.
                Try
                    Me.CopyMessages(StopRequested)
                Catch Ex As Exception
                    Me.Log("Failed: " & Ex.Message)
                    Me.Fail(Ex.Message)
                End Try
            End If
        End Sub

        Private Sub CopyMessages(ByVal StopRequested As Func(Of Boolean))
            Dim Remote As RemoteServerMigrationStrategy = DirectCast(Me._Strategy.MigrationStrategy, RemoteServerMigrationStrategy)
            Me._Operation.Status = MigrationStatus.InProgress
            Me._Operation.StrategyName = Remote.Name
            Me._Operation.OperationMigrationStrategy = Remote
            ' InProgress is saved before connecting. If the process dies, the next run takes the
            ' operation again as InProgress without a failure, and the flag check is skipped.
            Me._Queue.SaveOperation(Me._Operation)

            Dim CopiedIds As New HashSet(Of String)
            ' Only incremental runs skip messages already logged. A non-incremental run copies
            ' every message, and FileMode.Create overwrites the existing files.
            If Remote.Incremental AndAlso File.Exists(Me.LogFileName) Then
                For Each Entry As String In File.ReadAllLines(Me.LogFileName).Where(Function(Line) Line.Contains(" " & CopiedMessageEntry))
                    ' For the entry "<time> Copied message abc", this takes the text after the
                    ' first prefix, "abc".
                    CopiedIds.Add(Entry.Substring(Entry.IndexOf(CopiedMessageEntry) + CopiedMessageEntry.Length))
                Next
            End If

            ' An empty Username falls back to mailbox@postoffice, for example info@sales.
            Dim Username As String = If(String.IsNullOrEmpty(Me._Operation.Username), Me._Operation.Mailbox & "@" & Me._Operation.Postoffice, Me._Operation.Username)
            Dim MailDirectory As String = Directory.CreateDirectory(Path.Combine(MigrationConfiguration.ProductDirectory, "Mail", Me._Operation.Postoffice, Me._Operation.Mailbox)).FullName
            Me.Log("Logging in to " & Remote.Name & " as " & Username)
            Using Client As New Pop3Client()
                ' SecureSocketOptions.None connects without TLS.
                Client.Connect(Remote.Server, Remote.Port, SecureSocketOptions.None)
                Client.Authenticate(Username, Me._Operation.Password)
                ' The uids come in message index order, so Index can be passed to GetStream for
                ' the matching message.
                Dim MessageIds As IList(Of String) = Client.GetMessageUids()
                Me.Log(MessageIds.Count & " messages on the remote server")
                For Index As Integer = 0 To MessageIds.Count - 1
                    ' Only incremental runs check for a stop, once before each message. A
                    ' non-incremental run goes to its end, as StopProcessing's comment states.
                    If Remote.Incremental AndAlso StopRequested() Then
                        Me.Log("Stopped; the migration resumes at the next start of processing")
                        Exit Sub
                    End If
                    If Not CopiedIds.Contains(MessageIds(Index)) Then
                        ' Each character that is invalid in a file name becomes an underscore, so
                        ' "a/b" gives "a_b.eml".
                        Dim MessageFileName As String = String.Join("_", MessageIds(Index).Split(Path.GetInvalidFileNameChars())) & ".eml"
                        Using Message As Stream = Client.GetStream(Index), Copy As New FileStream(Path.Combine(MailDirectory, MessageFileName), FileMode.Create)
                            Message.CopyTo(Copy)
                        End Using
                        ' The message is logged only after its copy has closed. A run that dies
                        ' mid-copy leaves the message unlogged, and an incremental resume copies
                        ' it again.
                        Me.Log(CopiedMessageEntry & MessageIds(Index))
                    End If
                    ' Skipped messages count toward progress too: after the 3rd of 4 messages,
                    ' Progress is 0.75. With no messages the loop does not run, so nothing is
                    ' divided by zero, and Progress is set to 1 below.
                    Me._Operation.Progress = (Index + 1) / MessageIds.Count
                    Me._Queue.SaveOperation(Me._Operation)
                Next
                ' No message is marked for deletion, so the messages stay on the remote server.
                Client.Disconnect(True)
            End Using
            ' This is reached only after the last message. A stop exits earlier and leaves the
            ' operation InProgress, so it resumes later.
            Me._Operation.Status = MigrationStatus.Complete
            Me._Operation.Progress = 1
            Me._Queue.SaveOperation(Me._Operation)
            Me.Log("Migration complete")
        End Sub

    End Class

End Namespace
