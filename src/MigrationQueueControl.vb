' A WinForms user control that lists the mailbox migration operations of a queue in a list view,
' one row per operation Id. Setting Queue moves the event subscriptions to the new queue and does
' a full refresh, while the queue's queued and removed events add or drop single rows and are
' marshalled to the UI thread. RefreshQueue reloads the queue from storage, merges the completed,
' in-progress and queued collections into place, then trims the rows left over. The filter
' dropdown and an optional timer trigger refreshes, and auto-refresh is guarded by a warning once
' the queue holds more than 1000 operations.
Imports CylaTia.Migration
Imports ARPDev

Public Class MigrationQueueControl

    ''' <summary>
    ''' Only changed through the Queue setter, which keeps the event subscriptions paired with the
    ''' instance held here.
    ''' </summary>
    Private _Queue As MigrationQueue

    Public Event SelectedMigrationOperationsChanged(ByVal Sender As Object)
    ''' <summary>
    ''' Lets AddOperation post a call to itself onto the UI thread.
    ''' </summary>
    Private Delegate Sub AddOperationSignature(ByVal Operation As MailboxMigrationOperation)
    ''' <summary>
    ''' Maps each operation Id to its row and must match MigrationQueueList.Items; every place that
    ''' adds or removes a row updates this dictionary too.
    ''' </summary>
    Private _ListViewItemsCache As New Dictionary(Of String, ListViewItem)

    ''' <summary>
    ''' Set when the user accepts the overload warning, which stops RefreshQueue from unchecking
    ''' auto-refresh; cleared when auto-refresh is turned off.
    ''' </summary>
    Private _OverloadWarningDismissed As Boolean = False

    ''' <summary>
    ''' The values must match the item order of FilterControl, because Filter reads and writes its
    ''' SelectedIndex directly.
    ''' </summary>
    Public Enum FilterSetting As Integer
        InProgressAndQueued = 0
        Completed = 1
        All = 2
    End Enum

    Public Property Queue As MigrationQueue
        Get
            Return _Queue
        End Get
        Set(value As MigrationQueue)
            ' Assigning the same instance is ignored, so handlers are never added twice and no
            ' extra refresh happens.
            If _Queue IsNot value Then
                If _Queue IsNot Nothing Then
                    RemoveHandler _Queue.MailboxQueuedForMigration, AddressOf HandleMailboxQueuedForMigration
                    RemoveHandler _Queue.MailboxRemovedFromQueue, AddressOf HandleMailboxRemovedFromQueue
                End If

                _Queue = value

                If _Queue IsNot Nothing Then
                    AddHandler _Queue.MailboxQueuedForMigration, AddressOf HandleMailboxQueuedForMigration
                    AddHandler _Queue.MailboxRemovedFromQueue, AddressOf HandleMailboxRemovedFromQueue
                End If

                RefreshQueue()
            End If
        End Set
    End Property

    Public Property Filter As FilterSetting
        Get
            ' With no selection the index is -1, which matches no value, so ApplyFilterToOperation
            ' rejects every operation.
            Return FilterControl.SelectedIndex
        End Get
        Set(value As FilterSetting)
            FilterControl.SelectedIndex = value
        End Set
    End Property

    Public ReadOnly Property SelectedMigrationOperations As List(Of MailboxMigrationOperation)
        Get
            Dim Operations As New List(Of MailboxMigrationOperation)
            For Each Item As ListViewItem In MigrationQueueList.SelectedItems()
                ' The Tag is the operation stored by ApplyOperationToListViewItem.
                Operations.Add(DirectCast(Item.Tag, MailboxMigrationOperation))
            Next

            Return Operations
        End Get
    End Property

    Private Sub RaiseSelectedMigrationOperationsChanged()
        RaiseEvent SelectedMigrationOperationsChanged(Me)
    End Sub

    Public Sub AddOperation(ByVal Operation As MailboxMigrationOperation)
        ' BeginInvoke posts the call and returns at once; the UI thread then runs the Else branch
        ' with the same operation.
        If Me.InvokeRequired Then
            Me.BeginInvoke(New AddOperationSignature(AddressOf Me.AddOperation), Operation)
        Else
            ' Skips operations hidden by the current filter and Ids that already have a row, so a
            ' repeated event adds no second row.
            If ApplyFilterToOperation(Operation) And Not ListViewItemsCache.ContainsKey(Operation.Id) Then
                ' The new row is appended at the end; the next RefreshQueue moves it into order.
                Dim NewItem As ListViewItem = MigrationQueueList.Items.Add(Operation.Postoffice)
                ListViewItemsCache.Add(Operation.Id, NewItem)
                ApplyOperationToListViewItem(NewItem, Operation)
            End If
        End If
    End Sub

    Private Sub ApplyOperationToListViewItem(ByVal ListItem As ListViewItem, ByVal Operation As MailboxMigrationOperation)
        ' The whole row is rebuilt on every call, so a reused row picks up status, strategy and
        ' progress changes. The columns are Postoffice, Mailbox, status and progress.
        ListItem.SubItems.Clear()
        ListItem.Tag = Operation
        ListItem.Text = Operation.Postoffice
        ListItem.SubItems.Add(Operation.Mailbox)

        Dim StatusText As String = EnumExtensions.GetDescription(Operation.Status)

        If Not String.IsNullOrEmpty(Operation.StrategyName) Then
            ' With a strategy name the status reads as the description followed by the name in
            ' brackets, such as "D (S)".
            StatusText &= " (" & Operation.StrategyName & ")"
        End If

        ListItem.SubItems.Add(StatusText)

        Dim ProgressText As String = String.Empty

        ' A failure message takes priority over progress; any other status that is not InProgress
        ' leaves the progress column empty.
        If Not String.IsNullOrEmpty(Operation.FailureMessage) Then
            ProgressText = Operation.FailureMessage
        ElseIf Operation.Status = MigrationStatus.InProgress Then
            ProgressText = ""
            If Operation.OperationMigrationStrategy IsNot Nothing AndAlso DirectCast(Operation.OperationMigrationStrategy, RemoteServerMigrationStrategy).Incremental Then
                ProgressText = "Incremental "
            End If

            ' "p0" shows the fraction as a whole percentage in the current culture's format, so a
            ' Progress of 0.456 shows as 46 percent.
            ProgressText &= String.Format("{0:p0}", Operation.Progress)
        End If

        ListItem.SubItems.Add(ProgressText)
    End Sub

    Public Sub RemoveOperation(ByVal Operation As MailboxMigrationOperation)
        ' Like AddOperation, a call off the UI thread is queued to the UI thread.
        If Me.InvokeRequired Then
            Me.BeginInvoke(New Action(Of MailboxMigrationOperation)(AddressOf Me.RemoveOperation), Operation)
            Exit Sub
        End If
        ' The lookup goes by Id, so the operation passed in may be a different instance that has
        ' the same Id.
        Dim Item As ListViewItem = FindListViewItemForOperation(Operation)

        If Item IsNot Nothing Then
            MigrationQueueList.Items.Remove(Item)
            ListViewItemsCache.Remove(Operation.Id)
        End If
    End Sub

    Private Sub HandleMailboxQueuedForMigration(ByVal Sender As Object, ByVal Operation As MailboxMigrationOperation)
        AddOperation(Operation)
    End Sub

    Private Sub HandleMailboxRemovedFromQueue(ByVal Sender As Object, ByVal Operation As MailboxMigrationOperation)
        RemoveOperation(Operation)
    End Sub

    Public Sub RefreshQueue()
        If Me.Queue IsNot Nothing Then
            Me.Queue.LoadFromStorage()
            Dim Previous As ListViewItem = Nothing

            MergeQueueCollection(Me.Queue.CompletedMigrations, Previous)
            MergeQueueCollection(Me.Queue.InProgressMigrations, Previous)
            MergeQueueCollection(Me.Queue.QueuedMigrations, Previous)

            ' Previous is still Nothing only when no operation passed the filter, so every row
            ' goes.
            If Previous Is Nothing Then
                MigrationQueueList.Items.Clear()
                ListViewItemsCache.Clear()
            Else
                ' Rows after the last placed row were not touched in this pass, which makes them
                ' stale or filtered out. Each one is also removed from the cache.
                While MigrationQueueList.Items.Count > Previous.Index + 1
                    ' Remove any items past the last of our added items
                    Dim ItemToRemove As ListViewItem = MigrationQueueList.Items.Item(Previous.Index + 1)

                    Dim op As MailboxMigrationOperation = DirectCast(ItemToRemove.Tag, MailboxMigrationOperation)
                    ListViewItemsCache.Remove(op.Id)

                    MigrationQueueList.Items.Remove(ItemToRemove)
                End While
            End If

            ' Turning the checkbox off fires CheckedChanged, which stops the timer and clears the
            ' dismissal flag.
            If RefreshAutomaticallyCheckbox.Checked AndAlso Not Me.OverloadWarningDismissed AndAlso Me.QueueTooLargeForAutoRefresh Then
                RefreshAutomaticallyCheckbox.Checked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' InsertAfter is ByRef so each collection continues right after the last row the previous
    ''' collection placed. This gives the order completed, then in progress, then queued, each in
    ''' its collection's order.
    ''' </summary>
    Private Sub MergeQueueCollection(ByVal Collection As List(Of MailboxMigrationOperation), ByRef InsertAfter As ListViewItem)
        For Each Operation As MailboxMigrationOperation In Collection
            If ApplyFilterToOperation(Operation) Then
                ' Try and find the existing item for this operation
                Dim LVI As ListViewItem = FindListViewItemForOperation(Operation)

                If LVI Is Nothing Then
                    LVI = MigrationQueueList.Items.Add(Operation.Postoffice)
                    ListViewItemsCache.Add(Operation.Id, LVI)
                End If

                ApplyOperationToListViewItem(LVI, Operation)

                ' The target is the slot just after the last placed row, or 0 for the first row.
                Dim InsertIndex As Integer = 0
                If InsertAfter IsNot Nothing Then
                    InsertIndex = InsertAfter.Index + 1
                End If

                If LVI.Index <> InsertIndex Then
                    ' When the row sits above the target, removing it shifts the later rows up by
                    ' one. For example, with the row at 1 and a target of 4, the previous row
                    ' moves to 3, so inserting at 3 lands directly after it.
                    If LVI.Index <= InsertIndex Then
                        InsertIndex -= 1
                    End If

                    MigrationQueueList.Items.Remove(LVI)
                    MigrationQueueList.Items.Insert(InsertIndex, LVI)
                End If

                ' The next matching operation is placed directly after this row.
                InsertAfter = LVI
            End If
        Next
    End Sub

    Private Function FindListViewItemForOperation(ByVal Operation As MailboxMigrationOperation) As ListViewItem
        Dim LVI As ListViewItem = Nothing
        ListViewItemsCache.TryGetValue(Operation.Id, LVI)
        Return LVI
    End Function

    Private Function ApplyFilterToOperation(ByVal Operation As MailboxMigrationOperation) As Boolean
        ' InProgressAndQueued keeps InProgress and Ready operations, Completed keeps Complete, and
        ' All keeps every status.
        Return (Filter = FilterSetting.InProgressAndQueued And Operation.Status = MigrationStatus.InProgress) = True Or _
            (Filter = FilterSetting.InProgressAndQueued And Operation.Status = MigrationStatus.Ready) = True Or _
            (Filter = FilterSetting.Completed And Operation.Status = MigrationStatus.Complete) = True Or _
            Filter = FilterSetting.All
    End Function

    Private Sub ApplyFilter()
        ' The merge places the rows that now match, and the trailing trim drops the rest.
        RefreshQueue()
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        ' When the index changes, FilterControl raises SelectedIndexChanged, which refreshes the
        ' list.
        Me.Filter = FilterSetting.InProgressAndQueued
        ' Large queues start with auto-refresh off, and because the box starts unchecked for them,
        ' no warning dialog appears on load.
        Me.RefreshAutomaticallyCheckbox.Checked = Not QueueTooLargeForAutoRefresh
    End Sub

    Private Sub MigrationQueueList_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles MigrationQueueList.SelectedIndexChanged
        RaiseSelectedMigrationOperationsChanged()
    End Sub

    Private Sub FilterControl_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles FilterControl.SelectedIndexChanged
        ApplyFilter()
    End Sub

    Private Sub RefreshTimer_Tick(sender As System.Object, e As System.EventArgs) Handles RefreshTimer.Tick
        RefreshQueue()
    End Sub

    Private Sub RefreshAutomaticallyCheckbox_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RefreshAutomaticallyCheckbox.CheckedChanged
        ' The warning appears only when auto-refresh is switched on with more than 1000
        ' operations.
        If Me.Queue IsNot Nothing AndAlso RefreshAutomaticallyCheckbox.Checked AndAlso Me.QueueTooLargeForAutoRefresh Then
            Dim Result As DialogResult = MessageBox.Show("The migration system contains a lot of mailbox migration operations. " & _
                                                         "Enabling automatic refreshing of this display may cause high CPU usage." & ControlChars.NewLine & ControlChars.NewLine & _
                                                         "Do you wish to automatically refresh this display anyway?", "Warning: System Overload Risk", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)

            If (Result <> Windows.Forms.DialogResult.Yes) Then
                RefreshAutomaticallyCheckbox.Checked = False
            Else
                OverloadWarningDismissed = True
            End If
        End If

        ' The timer follows the final checkbox state, including after a "No" answer has unchecked
        ' it.
        RefreshTimer.Enabled = RefreshAutomaticallyCheckbox.Checked

        If RefreshAutomaticallyCheckbox.Checked Then
            RefreshQueue()
        Else
            ' Clearing the flag makes the warning show again the next time auto-refresh is enabled
            ' on a large queue.
            OverloadWarningDismissed = False
        End If
    End Sub

    Private ReadOnly Property ListViewItemsCache As Dictionary(Of String, ListViewItem)
        Get
            Return _ListViewItemsCache
        End Get
    End Property

    Private ReadOnly Property QueueTooLargeForAutoRefresh As Boolean
        Get
            ' The threshold is exclusive: 1001 operations count as too large, but 1000 do not.
            Return Me.Queue IsNot Nothing AndAlso Me.Queue.TotalMigrations > 1000
        End Get
    End Property

    Private Property OverloadWarningDismissed As Boolean
        Get
            Return _OverloadWarningDismissed
        End Get
        Set(value As Boolean)
            _OverloadWarningDismissed = value
        End Set
    End Property
End Class
