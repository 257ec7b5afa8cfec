''' <summary>
''' Drives the Migration Centre's Monitor tab. The tests cover queuing a mailbox through its dialog,
''' filtering the queue list by state, cancelling operations, opening a mailbox's activity log, and
''' seeing changes saved by another queue. Each test starts from reset storage, stores the
''' operations it needs, opens the centre, and reads the queue list through Rows. Each row joins
''' postoffice, mailbox, state, and progress or failure text with '|'. Dialogs and message boxes
''' that a click opens are handled by the callbacks given to Answer. Storage is checked by reading
''' it back through a new MigrationQueue.
''' </summary>
Public Class MonitorTabTests

    Public Sub New()
        ResetStorage()
    End Sub

    <Fact>
    Public Sub QueueMailboxDialogCancelsOrShowsWhatIsMissingOrQueuesTheMailbox()
        Using Centre As MigrationCentreForm = OpenMigrationCentre("Monitor")
            Dim List As ListView = Find(Of ListView)(Centre, "MigrationQueueList")
            Dim QueueMailbox As Button = Find(Of Button)(Centre, "QueueMailboxButton")

            Answer(AddressOf QueueMailbox.PerformClick, _
                Sub(Dialog)
                    Find(Of TextBox)(Dialog, "UsernameTextBox").Text = "carol@example.org"
                    Find(Of TextBox)(Dialog, "PasswordTextBox").Text = "secret"
                    ' Details were entered, but Cancel closes the dialog without queuing anything.
                    ClickButton(Dialog, "Cancel")
                End Sub)
            Assert.Empty(List.Items)

            Answer(AddressOf QueueMailbox.PerformClick, _
                Sub(Dialog)
                    Find(Of TextBox)(Dialog, "UsernameTextBox").Text = "carol@example.org"
                    ' Typing a username fills the mailbox and postoffice boxes from the parts
                    ' before and after the '@'.
                    Assert.Equal("carol", Find(Of TextBox)(Dialog, "MailboxTextBox").Text)
                    Assert.Equal("example.org", Find(Of TextBox)(Dialog, "PostofficeTextBox").Text)
                    ' Pressing OK without a password shows a message box, keeps the dialog open
                    ' and queues nothing. The later OK, made after the password is entered,
                    ' succeeds.
                    Answer(Sub() ClickButton(Dialog, "OK"), _
                        Sub(Box)
                            Assert.Equal("You must enter the password associated with the mailbox you wish to migrate.", MessageText(Box).Trim())
                            ClickButton(Box, "OK")
                        End Sub)
                    Assert.True(Dialog.Visible)
                    Assert.Empty(List.Items)
                    Find(Of TextBox)(Dialog, "PasswordTextBox").Text = "secret"
                    ClickButton(Dialog, "OK")
                End Sub)

            ' A queued row has an empty fourth column. The stored operation keeps the full
            ' username and the password.
            Assert.Equal({"example.org|carol|Queued|"}, Rows(List))
            Dim Stored As MailboxMigrationOperation = Assert.Single(New MigrationQueue().ReadStoredOperations())
            Assert.Equal({"carol@example.org", "secret"}, {Stored.Username, Stored.Password})
        End Using
    End Sub

    ''' <summary>
    ''' Stores one queued, one running, one running with a failure message, and one complete
    ''' operation. The failure message leaves the status as In Progress.
    ''' </summary>
    Private Shared Sub StoreOneOperationOfEachState()
        StoreOperation("queued", MigrationStatus.Queued)
        StoreOperation("running", MigrationStatus.InProgress)
        StoreOperation("failed", MigrationStatus.InProgress, "Wrong password")
        StoreOperation("done", MigrationStatus.Complete)
    End Sub

    <Fact>
    Public Sub FilterShowsActiveAndQueuedOrCompletedOrAll()
        StoreOneOperationOfEachState()
        Using Centre As MigrationCentreForm = OpenMigrationCentre("Monitor")
            Dim List As ListView = Find(Of ListView)(Centre, "MigrationQueueList")
            Dim Filter As ComboBox = Find(Of ComboBox)(Centre, "FilterControl")
            Assert.Equal("Active and Queued", Filter.Text)
            ' The default filter shows the three operations that are not complete, in-progress
            ' ones first. The running row shows its progress as a whole percentage. The failed row
            ' shows its message in that column instead.
            Assert.Equal({"example.org|running|In Progress|" & String.Format("{0:p0}", 0), "example.org|failed|In Progress|Wrong password", "example.org|queued|Queued|"}, Rows(List))
            ' Index 1 shows only completed operations, and index 2 shows all four.
            Filter.SelectedIndex = 1
            Assert.Equal({"example.org|done|Complete|"}, Rows(List))
            Filter.SelectedIndex = 2
            Assert.Equal(4, List.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub CancelTakesOnlyQueuedOrFailedOperationsOutOfTheListAndStorage()
        StoreOneOperationOfEachState()
        Using Centre As MigrationCentreForm = OpenMigrationCentre("Monitor")
            Dim List As ListView = Find(Of ListView)(Centre, "MigrationQueueList")
            Dim CancelMailbox As Button = Find(Of Button)(Centre, "CancelMailboxButton")
            Find(Of ComboBox)(Centre, "FilterControl").SelectedIndex = 2
            ' Cancel stays disabled while the selection holds only running or complete operations.
            ' Adding the queued and failed ones enables it.
            SelectRows(List, "running", "done")
            Assert.False(CancelMailbox.Enabled)
            SelectRows(List, "running", "done", "queued", "failed")
            Assert.True(CancelMailbox.Enabled)

            ' Answering No keeps all four operations. Answering Yes removes the queued and failed
            ' ones from both the list and storage, leaving the complete and running ones.
            Answer(AddressOf CancelMailbox.PerformClick, Sub(Box) ClickButton(Box, "No"))
            Assert.Equal(4, List.Items.Count)
            Answer(AddressOf CancelMailbox.PerformClick, Sub(Box) ClickButton(Box, "Yes"))
            Assert.Equal({"done", "running"}, List.Items.Cast(Of ListViewItem)().Select(Function(Item) Item.SubItems(1).Text))
            Assert.Equal({"running", "done"}, New MigrationQueue().ReadStoredOperations().Select(Function(Operation) Operation.Mailbox))

            ' A cancel made on another thread reaches the list on the UI thread.
            Dim Done As MailboxMigrationOperation = Centre.MigrationQueue.CompletedMigrations.Single()
            ' With the cross-thread check on, a list update made directly from the task's thread
            ' would throw and show up in Cancel.Exception. The wait needs the task to have
            ' finished and the list to be down to one row.
            Control.CheckForIllegalCrossThreadCalls = True
            Dim Cancel As Threading.Tasks.Task = Threading.Tasks.Task.Run(Sub() Centre.MigrationQueue.CancelMigration(Done))
            WaitFor(Function() Cancel.IsCompleted AndAlso List.Items.Count = 1)
            ' The shared switch is set back so it does not carry into other tests.
            Control.CheckForIllegalCrossThreadCalls = False
            Assert.Null(Cancel.Exception)
            Assert.Equal("running", List.Items(0).SubItems(1).Text)
        End Using
    End Sub

    <Fact>
    Public Sub ActivityOpensTheMigrationLogWithNotepadOrSaysItIsNotFound()
        StoreOperation("carol", MigrationStatus.InProgress)
        ' The activity log a mailbox's Activity button opens is its migration flag file.
        Dim LogFileName As String = MigrationStrategyWorker.GetMigrationFlagFileName("example.org", "carol")
        Dim Notepad As String = Path.Combine(ProductDirectory, "bin", "notepad.exe")
        Directory.CreateDirectory(Path.GetDirectoryName(Notepad))
        ' The file named notepad.exe is a shell script that writes the argument it was started
        ' with into a ".opened" file next to itself. chmod makes the script executable, and the
        ' PATH change puts its folder first, using the ':' separator.
        File.WriteAllText(Notepad, "#!/bin/sh" & vbLf & "echo ""$1"" > """ & Notepad & ".opened""" & vbLf)
        Process.Start("chmod", "+x " & Notepad).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", Path.GetDirectoryName(Notepad) & ":" & Environment.GetEnvironmentVariable("PATH"))
        Using Centre As MigrationCentreForm = OpenMigrationCentre("Monitor")
            Dim Activity As Button = Find(Of Button)(Centre, "MailboxActivityButton")
            SelectRows(Find(Of ListView)(Centre, "MigrationQueueList"), "carol")
            ' With no log file yet, Activity shows a "not found" message instead of starting the
            ' program.
            Answer(AddressOf Activity.PerformClick, _
                Sub(Box)
                    Assert.Equal("Migration Activity File Not Found", MessageText(Box))
                    ClickButton(Box, "OK")
                End Sub)

            File.WriteAllText(LogFileName, "Logging in")
            Activity.PerformClick()
            ' The test polls until the script has written its marker, then checks that the log
            ' file's path was passed.
            WaitFor(Function() File.Exists(Notepad & ".opened"))
            Assert.Equal(LogFileName, File.ReadAllText(Notepad & ".opened").Trim())
        End Using
    End Sub

    <Fact>
    Public Sub StoredQueueIsSeenByANewQueueAndByTheAutomaticRefresh()
        Dim Queue As New MigrationQueue()
        ' Queuing an operation saves it to storage, so a second queue that loads from storage sees
        ' it.
        Queue.QueueMailboxForMigration(New MailboxMigrationOperation With {.Postoffice = "example.org", .Mailbox = "carol", .Password = "secret"})
        Dim Reloaded As New MigrationQueue()
        Reloaded.LoadFromStorage()
        Assert.Equal("carol", Assert.Single(Reloaded.QueuedMigrations).Mailbox)

        Using Centre As MigrationCentreForm = OpenMigrationCentre("Monitor")
            Dim List As ListView = Find(Of ListView)(Centre, "MigrationQueueList")
            Assert.True(Find(Of CheckBox)(Centre, "RefreshAutomaticallyCheckbox").Checked)
            Dim Operation As MailboxMigrationOperation = Reloaded.QueuedMigrations.Single()
            Operation.Status = MigrationStatus.InProgress
            Operation.Progress = 0.5
            ' The change is saved through the other queue, not the centre's own. Only the centre's
            ' automatic refresh, which is checked by default, can bring it into the list within
            ' the wait given here.
            Reloaded.SaveOperation(Operation)
            WaitFor(Function() Rows(List).Length = 1 AndAlso Rows(List)(0).Contains("In Progress"), 8)
            ' Progress 0.5 is shown in the current culture's whole-percent format, the same format
            ' the test builds.
            Assert.Equal({"example.org|carol|In Progress|" & String.Format("{0:p0}", 0.5)}, Rows(List))
        End Using
    End Sub

End Class
