''' <summary>
''' Runs the migration queue processor against remote mailboxes made by CreateRemoteMailbox. The
''' tests check that queued operations are migrated, that failures become the operation's message,
''' and that stopping or closing leaves the stored operation consistent. Processing is started
''' either by the Migration Centre, after "Processing Mode" is set to 1 under Services\Migration, or
''' by a MigrationQueueProcessor the test makes itself. Progress is followed by polling the stored
''' operations. Copied messages are read from the Mail folder under the product directory, one file
''' per message, and each mailbox's log is read from its migration flag file.
''' </summary>
Public Class ProcessingTests

    Public Sub New()
        ResetStorage()
    End Sub

    ''' <summary>
    ''' A fresh queue is read from storage on each call, so changes saved by the processor are seen.
    ''' Single throws when the mailbox is absent or stored twice.
    ''' </summary>
    Private Shared Function Stored(ByVal Mailbox As String) As MailboxMigrationOperation
        Return New MigrationQueue().ReadStoredOperations().Single(Function(Operation) Operation.Mailbox = Mailbox)
    End Function

    ''' <summary>
    ''' Each copied message is a file under Mail, then the postoffice, then the mailbox. The
    ''' postoffice is fixed to the one the tests store operations under.
    ''' </summary>
    Private Shared Function CopiedMessages(ByVal Mailbox As String) As String()
        Return Directory.GetFiles(Path.Combine(ProductDirectory, "Mail", "example.org", Mailbox))
    End Function

    <Fact>
    Public Sub ProcessingModeMigratesAQueuedMailboxFromTheRemoteServer()
        CreateRemoteMailbox("alice", "secret", 3)
        StoreStrategy(MailboxMigrationStrategy.ServerScopePostoffice)
        StoreOperation("alice", MigrationStatus.Queued)
        ' With this value set, opening the centre starts processing the queue without a click.
        CylaTia.CylaTiaRegistry.SetValue("Services\Migration", "Processing Mode", 1)
        Using Centre As MigrationCentreForm = OpenMigrationCentre("Monitor")
            WaitFor(Function() Stored("alice").Status = MigrationStatus.Complete)
            Find(Of ComboBox)(Centre, "FilterControl").SelectedIndex = 1
            ' A completed row names its strategy's server in parentheses after the state, and its
            ' fourth column is empty.
            Assert.Equal({"example.org|alice|Complete (POP3 server 127.0.0.1:1110)|"}, Rows(Find(Of ListView)(Centre, "MigrationQueueList")))
            Centre.QueueProcessor.StopProcessing()
        End Using
        ' Each copied message ends with its body line, "Body 1" to "Body 3". Sorting makes the
        ' comparison independent of the order in which messages were copied.
        Assert.Equal(Enumerable.Range(1, 3).Select(Function(Index) "Body " & Index), _
                     CopiedMessages("alice").Select(Function(Message) File.ReadAllLines(Message).Last()).OrderBy(Function(Body) Body))
        Dim Log As String() = File.ReadAllLines(MigrationStrategyWorker.GetMigrationFlagFileName("example.org", "alice"))
        ' The log holds one "Copied message" entry per message and ends with "Migration complete".
        Assert.Equal(3, Log.Count(Function(Entry) Entry.Contains("Copied message")))
        Assert.EndsWith("Migration complete", Log.Last())
    End Sub

    <Fact>
    Public Sub FailuresBecomeTheOperationsFailureMessage()
        CreateRemoteMailbox("bob", "secret", 1)
        CreateRemoteMailbox("carol", "secret", 1)
        ' Only postoffice strategies are stored, so a postoffice without its own strategy is
        ' covered by none. The second strategy is disabled as soon as it is stored.
        StoreStrategy("example.org")
        StoreStrategy("example.com").Enabled = False
        Dim Queue As New MigrationQueue()
        Queue.SaveOperation(New MailboxMigrationOperation With {.Postoffice = "example.org", .Mailbox = "bob", .Password = "wrong"})
        StoreOperation("carol", MigrationStatus.Queued)
        ' An existing flag file, even an empty one, marks this mailbox as migrated before.
        File.WriteAllText(MigrationStrategyWorker.GetMigrationFlagFileName("example.org", "carol"), "")
        Queue.SaveOperation(New MailboxMigrationOperation With {.Postoffice = "example.net", .Mailbox = "dave"})
        Queue.SaveOperation(New MailboxMigrationOperation With {.Postoffice = "example.com", .Mailbox = "erin"})

        Dim Processor As New MigrationQueueProcessor(Queue)
        Processor.StartProcessing(False)
        ' Four failure cases are set up: a wrong password, a mailbox migrated before, a postoffice
        ' no strategy covers, and a disabled strategy. The wait ends once every stored operation
        ' has a failure.
        WaitFor(Function() Queue.ReadStoredOperations().All(Function(Operation) Operation.HasFailure))
        Processor.StopProcessing()

        Assert.Contains("Authentication failed", Stored("bob").FailureMessage)
        Assert.Equal("This mailbox has been migrated before. Delete " & MigrationStrategyWorker.GetMigrationFlagFileName("example.org", "carol") & " to migrate it again.", Stored("carol").FailureMessage)
        Assert.Equal("No migration strategy covers this mailbox's postoffice.", Stored("dave").FailureMessage)
        Assert.Equal("The migration strategy for this mailbox's postoffice is disabled.", Stored("erin").FailureMessage)
        ' A failed operation keeps the In Progress status, with its message set.
        Assert.True(Queue.ReadStoredOperations().All(Function(Operation) Operation.Status = MigrationStatus.InProgress))
        ' The mailbox refused because of its flag file gets no mail folder, so that check comes
        ' before any copying.
        Assert.False(Directory.Exists(Path.Combine(ProductDirectory, "Mail", "example.org", "carol")))
    End Sub

    <Fact>
    Public Sub StoppingEndsAnIncrementalMigrationBetweenMessagesWhichResumesWithoutCopyingTwice()
        ' 300 messages on an incremental strategy give the processor enough to do that it can be
        ' stopped part way.
        CreateRemoteMailbox("frank", "secret", 300)
        StoreStrategy("example.org", Incremental:=True)
        StoreOperation("frank", MigrationStatus.Queued)
        Dim Processor As New MigrationQueueProcessor(New MigrationQueue())
        Processor.StartProcessing(True)
        WaitFor(Function() Stored("frank").Progress > 0)
        Assert.True(Processor.ProcessingOperations)
        ' An incremental migration counts as cancellable, so stopping does not wait for it to
        ' finish.
        Assert.False(Processor.ProcessingOperationsWhichDoNotSupportCancellation)
        Processor.StopProcessing()
        Assert.False(Processor.ProcessingOperations)
        Dim Stopped As MailboxMigrationOperation = Stored("frank")
        ' Stopping is not a failure: the status stays In Progress with no message, and between 1
        ' and 299 messages have been copied.
        Assert.Equal({MigrationStatus.InProgress, Nothing}, {Stopped.Status, Stopped.FailureMessage})
        Assert.InRange(CopiedMessages("frank").Length, 1, 299)

        ' The restart copies only the rest. The log counts 300 copies across both runs and the
        ' folder holds 300 files, so no message was copied twice.
        Processor.StartProcessing(False)
        WaitFor(Function() Stored("frank").Status = MigrationStatus.Complete)
        Processor.StopProcessing()
        Dim Copied As String() = File.ReadAllLines(MigrationStrategyWorker.GetMigrationFlagFileName("example.org", "frank")).Where(Function(Entry) Entry.Contains("Copied message")).ToArray()
        Assert.Equal(300, Copied.Length)
        Assert.Equal(300, CopiedMessages("frank").Length)
    End Sub

    <Fact>
    Public Sub ClosingAsksAndThenWaitsForANonIncrementalMigrationToFinish()
        ' 2000 messages on a non-incremental strategy keep a migration running that cannot be
        ' cancelled while the centre is closed.
        CreateRemoteMailbox("grace", "secret", 2000)
        StoreStrategy("example.org")
        StoreOperation("grace", MigrationStatus.Queued)
        CylaTia.CylaTiaRegistry.SetValue("Services\Migration", "Processing Mode", 1)
        Dim Centre As MigrationCentreForm = OpenMigrationCentre("Monitor")
        WaitFor(Function() Centre.QueueProcessor.ProcessingOperations)
        Assert.True(Centre.QueueProcessor.ProcessingOperationsWhichDoNotSupportCancellation)

        ' Answering No to the close warning keeps the centre open.
        Answer(AddressOf Centre.Close, Sub(Box) ClickButton(Box, "No"))
        Assert.True(Centre.Visible)
        ' Answering Yes closes the centre. Meanwhile a closing dialog appears, showing its message
        ' about operations that cannot be cancelled, and the second callback checks it.
        Answer(AddressOf Centre.Close, _
            Sub(Box)
                Assert.Equal("Active Migrations Will Be Suspended", Box.Text)
                ClickButton(Box, "Yes")
            End Sub, _
            Sub(Closing)
                Assert.Equal("Migration Centre Closing", Closing.Text)
                Assert.True(Find(Of Label)(Closing, "UncancellableOperationsMessage").Visible)
            End Sub)

        ' Close has returned only after the migration finished, with all 2000 messages copied.
        Assert.False(Centre.QueueProcessor.ProcessingOperations)
        Assert.Equal(MigrationStatus.Complete, Stored("grace").Status)
        Assert.Equal(2000, CopiedMessages("grace").Length)
    End Sub

End Class
