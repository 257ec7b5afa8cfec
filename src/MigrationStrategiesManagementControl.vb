' Shows the migration configuration's mailbox migration strategies in a ListView. There is one row
' per strategy that has a serialisation file and a scope other than None, and the strategy object
' is kept in the row's Tag. Each row shows post office, enabled flag, strategy name, source
' description and a completed/total count taken from the assigned Queue. Queue events and each
' strategy's Serialised event keep rows current, and code that may run off the UI thread goes
' through Invoke. The selection decides which of the enable, disable, delete and edit buttons are
' available, and OnLoad subscribes to StrategyAdded before filling the list.
Imports PriraTo.Core
Imports ReflectionExtensions = PriraTo.TypeExtensions

Public Class MigrationStrategiesManagementControl

    Sub New()
        InitializeComponent()
    End Sub

    Private _Queue As CylaTia.Migration.MigrationQueue
    <System.ComponentModel.Browsable(False)> _
    Public Property Queue() As CylaTia.Migration.MigrationQueue
        Get
            Queue = _Queue
        End Get
        Set(ByVal Value As CylaTia.Migration.MigrationQueue)
            ' The old queue is unhooked so it stops refreshing this control. Assigning a queue
            ' does not recompute progress; rows keep their old text until a queue event arrives.
            If _Queue Is Value Then Exit Property
            If _Queue IsNot Nothing Then
                RemoveHandler _Queue.MailboxQueuedForMigration, AddressOf HandleQueueAdditionOrRemoval
                RemoveHandler _Queue.MailboxRemovedFromQueue, AddressOf HandleQueueAdditionOrRemoval
                RemoveHandler _Queue.LoadedFromStorage, AddressOf HandleQueueReloaded
            End If
            _Queue = Value
            If _Queue IsNot Nothing Then
                AddHandler _Queue.MailboxQueuedForMigration, AddressOf HandleQueueAdditionOrRemoval
                AddHandler _Queue.MailboxRemovedFromQueue, AddressOf HandleQueueAdditionOrRemoval
                AddHandler _Queue.LoadedFromStorage, AddressOf HandleQueueReloaded
            End If
        End Set
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    <System.ComponentModel.Browsable(False)> _
    Public Property SelectedStrategies() As List(Of CylaTia.Migration.MailboxMigrationStrategy)
        Get
            ' A new list is built from the selected rows' Tags on every read, and an empty
            ' selection gives an empty list, so callers may change the ListView while walking the
            ' result.
            Dim GetSelected As New List(Of CylaTia.Migration.MailboxMigrationStrategy)
            For Each Item As ListViewItem In MigrationStrategiesList.SelectedItems
                GetSelected.Add(Item.Tag)
            Next
            Return GetSelected
        End Get
        Set(ByVal value As List(Of CylaTia.Migration.MailboxMigrationStrategy))
            ' Selects exactly the rows whose Tag the given list contains, and clears the selection
            ' on all others. The list must not be Nothing.
            For Each Item As ListViewItem In MigrationStrategiesList.Items
                Item.Selected = value.Contains(Item.Tag)
            Next
        End Set
    End Property

    Private Sub LoadStrategies()
        MigrationStrategiesList.Items.Clear()
        For Each Strategy As CylaTia.Migration.MailboxMigrationStrategy In CylaTia.Migration.MigrationConfiguration.Instance.MigrationStrategies
            AddStrategyToList(Strategy)
        Next

    End Sub

    ''' <summary>
    ''' A strategy that is not yet saved gets no row. It waits for its first Serialised event, when
    ''' AddNewStrategyToList runs this method again and the file then exists.
    ''' </summary>
    Private Sub AddStrategyToList(ByVal Strategy As CylaTia.Migration.MailboxMigrationStrategy)
        If Strategy.SerialisationFile.Exists Then
            ' Saved strategies with scope None get neither a row nor a Serialised handler, so
            ' later saves never bring them into the list.
            If Strategy.Scope = CylaTia.Migration.MigrationScope.None Then
                Exit Sub
            End If
            Dim li As New ListViewItem
            SetStrategyItemDetails(Strategy, li)
            MigrationStrategiesList.Items.Add(li)
            AddHandler Strategy.Serialised, AddressOf SetStrategyItemDetails
        Else
            AddHandler Strategy.Serialised, AddressOf AddNewStrategyToList
        End If
    End Sub

    ''' <summary>
    ''' Handler for Serialised on listed strategies. It redraws the row matched by reference and
    ''' does nothing if the row has gone.
    ''' </summary>
    Private Sub SetStrategyItemDetails(ByVal Strategy As CylaTia.Migration.MailboxMigrationStrategy)
        Dim LI As ListViewItem = GetStrategyListItem(Strategy)
        If LI Is Nothing Then Exit Sub
        SetStrategyItemDetails(Strategy, LI)
    End Sub

    Private Sub SetStrategyItemDetails(ByVal Strategy As CylaTia.Migration.MailboxMigrationStrategy, ByVal StrategyListItem As ListViewItem)
        StrategyListItem.Tag = Strategy
        ' The cells are rebuilt in the order post office, enabled, strategy name, source
        ' description. Setting Text after Clear recreates the first cell, so four cells exist
        ' before progress adds the fifth.
        StrategyListItem.SubItems.Clear()
        StrategyListItem.Text = IIf(Strategy.Postoffice = "$any", _
                                   "<Server Scope>", Strategy.Postoffice)
        StrategyListItem.SubItems.Add(IIf(Strategy.Enabled, "Yes", String.Empty))
        ' An empty name still adds a blank cell so that later columns keep their positions.
        If Not String.IsNullOrEmpty(Strategy.MigrationStrategy.Name) Then
            StrategyListItem.SubItems.Add(Strategy.MigrationStrategy.Name)
        Else
            StrategyListItem.SubItems.Add("")
        End If

        StrategyListItem.SubItems.Add(Strategy.SourceDescription)
        ' With no Queue this adds nothing and the row keeps four cells.
        SetStrategyProgress(Strategy, StrategyListItem)

    End Sub

    Private Sub SetStrategyProgress(ByVal Strategy As CylaTia.Migration.MailboxMigrationStrategy)
        Dim LI As ListViewItem = GetStrategyListItem(Strategy)
        If LI Is Nothing Then Exit Sub
        SetStrategyProgress(Strategy, LI)
    End Sub

    Private Sub SetStrategyProgress(ByVal Strategy As CylaTia.Migration.MailboxMigrationStrategy, _
            ByVal StrategyListItem As ListViewItem)

        If Not Queue Is Nothing Then
            ' An operation counts for a strategy when its post office matches, or for every
            ' operation when the strategy is server scope. Example: 3 completed for post office A,
            ' 1 in progress for B and 2 queued for A gives "3/5" for A and "3/6" for a
            ' server-scope strategy.
            Dim StrategyFilter As Func(Of CylaTia.Migration.MailboxMigrationOperation, Boolean) = _
                Function(MailboxOp) (MailboxOp.Postoffice = Strategy.Postoffice) Or (Strategy.Scope = MigrationScope.Server)
            Dim CompletedMigrations As Integer = Queue.CompletedMigrations.Where(StrategyFilter).Count
            Dim InProgressMigrations As Integer = Queue.InProgressMigrations.Where(StrategyFilter).Count
            Dim QueuedMigrations As Integer = Queue.QueuedMigrations.Where(StrategyFilter).Count
            Dim Total As Integer = CompletedMigrations + InProgressMigrations + QueuedMigrations
            Dim ProgressDisplay As String = String.Format("{0}/{1}", CompletedMigrations, Total)
            UpdateStrategyProgress(StrategyListItem, ProgressDisplay)
        End If

    End Sub

    ''' <summary>
    ''' Invoke is synchronous, so the worker thread waits until the cell is written. Index 4 is
    ''' overwritten when present; otherwise the cell is appended.
    ''' </summary>
    Private Sub UpdateStrategyProgress(ByVal StrategyListItem As ListViewItem, ByVal ProgressDisplay As String)
        If Me.InvokeRequired Then
            Me.Invoke(New Action(Of ListViewItem, String)(AddressOf UpdateStrategyProgress), StrategyListItem, ProgressDisplay)
        Else
            If StrategyListItem.SubItems.Count >= 5 Then
                StrategyListItem.SubItems.Item(4).Text = ProgressDisplay
            Else
                StrategyListItem.SubItems.Add(ProgressDisplay)
            End If
        End If
    End Sub

    Private Sub HandleQueueAdditionOrRemoval(ByVal Sender As Object, ByVal Operation As CylaTia.Migration.MailboxMigrationOperation)
        ' Only the row of the strategy the configuration returns for this operation's post office
        ' and mailbox is refreshed.
        Dim Strategy As CylaTia.Migration.MailboxMigrationStrategy = _
            CylaTia.Migration.MigrationConfiguration.Instance.GetMailboxMigrationStrategy(Operation.Postoffice, Operation.Mailbox)
        SetStrategyProgress(Strategy)
    End Sub

    Private Sub HandleQueueReloaded(ByVal Sender As Object)
        ' The rows are walked on the UI thread, as the queue can reload on another thread.
        If Me.InvokeRequired Then
            Me.Invoke(New Action(Of Object)(AddressOf HandleQueueReloaded), Sender)
            Exit Sub
        End If
        ' Every row is recomputed because a reload can change counts for all strategies.
        For Each LI As ListViewItem In MigrationStrategiesList.Items
            Dim Strategy As CylaTia.Migration.MailboxMigrationStrategy = LI.Tag
            SetStrategyProgress(Strategy, LI)
        Next
    End Sub

    ''' <summary>
    ''' Rows are matched by reference on Tag and the first match is returned, or Nothing when no row
    ''' holds the strategy. Off the UI thread the search runs through Invoke and its result is
    ''' passed back.
    ''' </summary>
    Private Function GetStrategyListItem(ByVal Strategy As CylaTia.Migration.MailboxMigrationStrategy) As ListViewItem
        Dim MatchedListItem As ListViewItem = Nothing
        If Me.InvokeRequired Then
            MatchedListItem = Me.Invoke(New Func(Of CylaTia.Migration.MailboxMigrationStrategy, ListViewItem)(AddressOf GetStrategyListItem), Strategy)
        Else
            For Each Item As ListViewItem In MigrationStrategiesList.Items
                If Item.Tag Is Strategy Then
                    MatchedListItem = Item
                    Exit For
                End If
            Next
        End If
        Return MatchedListItem
    End Function

    Private Sub SetSelectedStrategiesEnabledStatus(ByVal Enabled As Boolean)
        ' Rows are not redrawn here. That is left to the Serialised handler attached in
        ' AddStrategyToList.
        For Each Strategy As CylaTia.Migration.MailboxMigrationStrategy In Me.SelectedStrategies
            Strategy.Enabled = Enabled
            Strategy.Serialise()
        Next
        ' The selection is unchanged, so SetControlsState does not run. The buttons are set
        ' directly to match a selection that is now all enabled or all disabled.
        Me.DisableSelectedStrategiesButton.Enabled = Enabled
        Me.EnableSelectedStrategiesButton.Enabled = Not Enabled
    End Sub

    ''' <summary>
    ''' List.ForEach ignores the Boolean result; only the single operation parameter matters. The
    ''' result is always True.
    ''' </summary>
    Private Function CancelAssociatedMigrationOperations_VisualStudio2008WorkAround(ByVal Op As CylaTia.Migration.MailboxMigrationOperation) As Boolean
        Me.Queue.CancelMigration(Op)
        Return True
    End Function

    Private Sub DeleteSelectedStrategiesStatus()

        ' Yes cancels the matching operations and then deletes, No deletes only, and Cancel leaves
        ' everything unchanged.
        Dim res As DialogResult = MessageBox.Show("Do you wish to cancel any queued mailboxes associated with these strategies?", _
                                            "Migration Strategy Deletion", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If res = DialogResult.Cancel Then Exit Sub

        Dim CancelMigrations As Boolean = (res = DialogResult.Yes)

        ' SelectedStrategies is read once into its own list, so removing rows inside the loop does
        ' not disturb it.
        For Each Strategy As CylaTia.Migration.MailboxMigrationStrategy In SelectedStrategies
            If CancelMigrations Then
                ' This uses the same match as the progress count, over queued and in-progress
                ' operations. ToList finishes reading the queue before any cancellation changes
                ' it. Queue must be set when the user answers Yes.
                Call (From MailboxOp In Queue.QueuedMigrations.Union(Queue.InProgressMigrations) _
                      Where MailboxOp.Postoffice = Strategy.Postoffice Or Strategy.Scope = MigrationScope.Server).ToList _
                      .ForEach(AddressOf CancelAssociatedMigrationOperations_VisualStudio2008WorkAround)
            End If
            MigrationConfiguration.Instance.RemoveMigrationStrategy(Strategy)

            MigrationStrategiesList.Items.Remove(Me.GetStrategyListItem(Strategy))
        Next
    End Sub

    Private Sub SetControlsState()
        Me.DisableSelectedStrategiesButton.Enabled = False
        Me.EnableSelectedStrategiesButton.Enabled = False
        ' Disable is offered if any selected strategy is enabled, and Enable if any is disabled.
        ' The loop stops once both are on, as with one enabled and one disabled selection.
        For Each Strategy As CylaTia.Migration.MailboxMigrationStrategy In SelectedStrategies
            If Strategy.Enabled Then
                Me.DisableSelectedStrategiesButton.Enabled = True
            Else
                Me.EnableSelectedStrategiesButton.Enabled = True
            End If
            If Me.DisableSelectedStrategiesButton.Enabled And Me.EnableSelectedStrategiesButton.Enabled Then
                Exit For
            End If
        Next
        ' Delete needs at least one selected row, and Edit needs exactly one.
        Me.DeleteSelectedStrategiesButton.Enabled = SelectedStrategies.Count > 0
        Me.EditSelectedStrategiesButton.Enabled = SelectedStrategies.Count = 1
    End Sub

    Private Sub AddNewStrategyToList(ByVal Strategy As CylaTia.Migration.MailboxMigrationStrategy)
        ' Unhooking first makes this a one-shot handler, so later saves do not add duplicate rows.
        ' From then on, AddStrategyToList hooks SetStrategyItemDetails instead.
        RemoveHandler Strategy.Serialised, AddressOf AddNewStrategyToList
        AddStrategyToList(Strategy)
    End Sub

    ''' <summary>
    ''' A newly added strategy is only listed after its first save, through AddNewStrategyToList.
    ''' </summary>
    Private Sub StrategyAddedHandler(ByVal Configuration As CylaTia.Migration.MigrationConfiguration, _
                                     ByVal Strategy As CylaTia.Migration.MailboxMigrationStrategy)
        AddHandler Strategy.Serialised, AddressOf AddNewStrategyToList
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        ' Subscribing before LoadStrategies means a strategy added while the list is being filled
        ' still gets its handler.
        AddHandler CylaTia.Migration.MigrationConfiguration.Instance.StrategyAdded, AddressOf StrategyAddedHandler
        Me.LoadStrategies()
        SetControlsState()

    End Sub

#Region " Button and Control Event Handlers "
    Private Sub MigrationStrategiesList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MigrationStrategiesList.SelectedIndexChanged
        Me.SetControlsState()
    End Sub


    Private Sub DisableSelectedStrategiesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisableSelectedStrategiesButton.Click
        Me.SetSelectedStrategiesEnabledStatus(False)
    End Sub

    Private Sub EnableSelectedStrategiesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnableSelectedStrategiesButton.Click
        Me.SetSelectedStrategiesEnabledStatus(True)
    End Sub

    Private Sub DeleteSelectedStrategiesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteSelectedStrategiesButton.Click
        Me.DeleteSelectedStrategiesStatus()
    End Sub
#End Region

    ''' <summary>
    ''' Finds the MigrationWizardSource implementation in the extensions directory whose display
    ''' name equals the given text. It returns the first match, or Nothing if none matches. The
    ''' directory is scanned again on every call.
    ''' </summary>
    Private Function GetWizardByDisplayName(ByVal sTargetDisplayName As String) As Type

        Dim WizardSourceTemplate As Type = GetType(MigrationWizardSource)
        Dim Extensions As List(Of Type) = ReflectionExtensions.FindImplementingTypes(WizardSourceTemplate, _
            MigrationWizardSource.ExtensionsDirectory, True)

        For Each MigratorType As Type In Extensions
            Dim sDisplayName As String = MigrationWizardSource.GetDisplayName(MigratorType)

            If sTargetDisplayName = sDisplayName Then
                Return MigratorType
            End If
        Next

        Return Nothing

    End Function

    Private Sub EditSelectedStrategiesButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditSelectedStrategiesButton.Click
        ' This repeats the Edit button's enabled rule, in case the handler runs with a different
        ' selection.
        If SelectedStrategies.Count <> 1 Then
            MsgBox("Please select a strategy")
            Exit Sub
        End If
        Dim Strategy As CylaTia.Migration.MailboxMigrationStrategy = _
                SelectedStrategies.First
        ' The strategy's SourceDescription is the key used to find its wizard source type.
        Dim Extension As Type = GetWizardByDisplayName(Strategy.SourceDescription)
        If Extension IsNot Nothing Then
            ' The found type is created by its full name from its own assembly. The wizard gets
            ' the queue and this new source, and the selected strategy serves only to choose the
            ' type.
            Dim Wiz As MigrationWizardSource = Extension.Assembly.CreateInstance(Extension.FullName)
            Dim Migration As New MigrationWizard(Me.Queue, Wiz)
            Migration.ShowDialog(Me)
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
            Migration.Dispose()
        Else
            MsgBox("Unable to determine strategy wizard")

        End If

    End Sub
End Class
