''' <summary>
''' Drives the Migration Centre's Manage Migration Strategies tab. The tests cover launching the
''' migration wizard from the Migrate tab, enabling, disabling, deleting and editing strategies, and
''' each strategy's progress column. FillWizard sets the wizard page's scope, server, port and
''' mailbox lines, and Answer hands each wizard or message box that opens to a callback. A strategy
''' row joins postoffice, enabled, server, source and completed/total operations with '|'. Results
''' are checked through the strategy files under the migration directory, a new MigrationQueue, and
''' MigrationConfiguration.Instance.
''' </summary>
Public Class StrategiesTabTests

    Public Sub New()
        ResetStorage()
    End Sub

    Private Shared Sub FillWizard(ByVal Wizard As Form, ByVal Postoffice As String, ByVal Server As String, ByVal Port As String, Optional ByVal Mailboxes As String = "")
        ' Passing Nothing as the postoffice picks the server scope. The postoffice box is still
        ' set, so it shows empty text.
        Find(Of RadioButton)(Wizard, If(Postoffice Is Nothing, "ServerScopeRadioButton", "PostofficeScopeRadioButton")).Checked = True
        Find(Of TextBox)(Wizard, "PostofficeTextBox").Text = Postoffice
        Find(Of TextBox)(Wizard, "ServerTextBox").Text = Server
        Find(Of TextBox)(Wizard, "PortTextBox").Text = Port
        Find(Of TextBox)(Wizard, "MailboxesTextBox").Text = Mailboxes
    End Sub

    <Fact>
    Public Sub MigrateTabLaunchesTheWizardWhoseStrategyIsListedOrUpdatedAndWhoseMailboxesAreQueued()
        Using Centre As MigrationCentreForm = OpenMigrationCentre("Manage Migration Strategies")
            ShowTab(Centre, "Migrate")
            Dim Wizards As ListView = Find(Of ListView)(Centre, "WizardsList")
            Dim Launch As Button = Find(Of Button)(Centre, "LaunchMigrationWizardButton")
            ' Only the remote server wizard is listed, and Launch is enabled only once a row is
            ' selected.
            Assert.Equal({"Remote Server Migration Wizard"}, Rows(Wizards))
            Assert.False(Launch.Enabled)
            Wizards.Items(0).Selected = True
            Assert.True(Launch.Enabled)

            Answer(AddressOf Launch.PerformClick, _
                Sub(Wizard)
                    Assert.Equal("Remote Server Migration Wizard", Wizard.Text)
                    ' The second mailbox line keeps "pass word" as its password, because the page
                    ' splits each line into at most three parts.
                    FillWizard(Wizard, "example.org", "127.0.0.1", "1110", "dave@example.org secret" & vbCrLf & "erin@example.org pass word")
                    ClickButton(Wizard, "OK")
                End Sub)
            ' Invoking OnItemActivate by reflection acts like activating the selected row, which
            ' also opens the wizard.
            Answer(Sub() Wizards.GetType().GetMethod("OnItemActivate", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Wizards, {EventArgs.Empty}), _
                Sub(Wizard)
                    ' Server scope with an empty server and port 0 fails two checks, giving one
                    ' message line each, and the wizard stays open. Server scope asks for no
                    ' postoffice, so no postoffice line appears.
                    FillWizard(Wizard, Nothing, "", "0")
                    Answer(Sub() ClickButton(Wizard, "OK"), _
                        Sub(Box)
                            Assert.Equal({"You must enter the name of the remote POP3 server.", "You must enter the port of the remote POP3 server, a number from 1 to 65535."}, _
                                         MessageText(Box).Trim().Split({vbCrLf, vbLf}, StringSplitOptions.None))
                            ClickButton(Box, "OK")
                        End Sub)
                    FillWizard(Wizard, Nothing, "127.0.0.1", "1110")
                    ClickButton(Wizard, "OK")
                End Sub)
            Answer(AddressOf Launch.PerformClick, _
                Sub(Wizard)
                    ' A third wizard run for the same postoffice updates that postoffice's
                    ' strategy in place rather than adding another one.
                    FillWizard(Wizard, "example.org", "localhost", "110")
                    ClickButton(Wizard, "OK")
                End Sub)

            ' The postoffice strategy shows the later server, localhost:110. Both strategies count
            ' 0/2, because the two queued mailboxes fall in both the postoffice scope and the
            ' server scope.
            Assert.Equal({"example.org|Yes|POP3 server localhost:110|Remote Server Migration Wizard|0/2", _
                          "<Server Scope>|Yes|POP3 server 127.0.0.1:1110|Remote Server Migration Wizard|0/2"}, _
                         Rows(Find(Of ListView)(Centre, "MigrationStrategiesList")))
            ' Only the first wizard run had mailbox lines, so only those two mailboxes are queued.
            Assert.Equal({"example.org|dave|Queued (POP3 server 127.0.0.1:1110)|", "example.org|erin|Queued (POP3 server 127.0.0.1:1110)|"}, _
                         Rows(Find(Of ListView)(Centre, "MigrationQueueList")))
            Assert.Equal("pass word", New MigrationQueue().ReadStoredOperations().Last().Password)
            ' Two strategies after three wizard runs means the update rewrote the existing
            ' strategy's file rather than adding a file.
            Assert.Equal(2, Directory.GetFiles(Path.Combine(MigrationConfiguration.MigrateDirectory, "Strategies")).Length)
        End Using
    End Sub

    <Fact>
    Public Sub EnableAndDisableSaveTheSelectedStrategies()
        Dim Strategy As MailboxMigrationStrategy = StoreStrategy("example.org")
        Using Centre As MigrationCentreForm = OpenMigrationCentre("Manage Migration Strategies")
            Dim List As ListView = Find(Of ListView)(Centre, "MigrationStrategiesList")
            Dim Enable As Button = Find(Of Button)(Centre, "EnableSelectedStrategiesButton")
            Dim Disable As Button = Find(Of Button)(Centre, "DisableSelectedStrategiesButton")
            List.Items(0).Selected = True
            ' DoEvents lets the selection change reach the buttons before they are checked. An
            ' enabled strategy leaves Enable disabled.
            Application.DoEvents()
            Assert.False(Enable.Enabled)
            Disable.PerformClick()
            ' Disabling empties the enabled column and writes false into the strategy's file at
            ' once. Enable writes true back.
            Assert.Equal("example.org||POP3 server 127.0.0.1:1110|Remote Server Migration Wizard|0/0", Rows(List).Single())
            Assert.Contains("<Enabled>false</Enabled>", File.ReadAllText(Strategy.SerialisationFile.FullName))
            Enable.PerformClick()
            Assert.Contains("<Enabled>true</Enabled>", File.ReadAllText(Strategy.SerialisationFile.FullName))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteCancelsTheStrategysOperationsOnlyWhenAskedTo()
        Dim Kept As MailboxMigrationStrategy = StoreStrategy("example.org")
        Dim Cancelled As MailboxMigrationStrategy = StoreStrategy("example.net")
        Dim Queue As New MigrationQueue()
        Queue.QueueMailboxForMigration(New MailboxMigrationOperation With {.Postoffice = "example.org", .Mailbox = "dave"})
        Queue.QueueMailboxForMigration(New MailboxMigrationOperation With {.Postoffice = "example.net", .Mailbox = "erin"})
        Using Centre As MigrationCentreForm = OpenMigrationCentre("Manage Migration Strategies")
            Dim List As ListView = Find(Of ListView)(Centre, "MigrationStrategiesList")
            Dim Delete As Button = Find(Of Button)(Centre, "DeleteSelectedStrategiesButton")
            List.Items(0).Selected = True
            ' Cancel on the confirmation keeps both strategies.
            Answer(AddressOf Delete.PerformClick, Sub(Box) ClickButton(Box, "Cancel"))
            Assert.Equal(2, List.Items.Count)
            ' No deletes the selected strategy but keeps its operations.
            Answer(AddressOf Delete.PerformClick, Sub(Box) ClickButton(Box, "No"))
            List.Items(0).Selected = True
            ' Yes deletes the remaining strategy and cancels its operations.
            Answer(AddressOf Delete.PerformClick, Sub(Box) ClickButton(Box, "Yes"))

            Assert.Empty(List.Items)
            Assert.Empty(MigrationConfiguration.Instance.MigrationStrategies)
            Assert.False(Kept.SerialisationFile.Exists OrElse Cancelled.SerialisationFile.Exists)
            ' Only the operation of the strategy deleted with Yes is gone from storage.
            Assert.Equal({"dave"}, New MigrationQueue().ReadStoredOperations().Select(Function(Operation) Operation.Mailbox))
        End Using
    End Sub

    <Fact>
    Public Sub PropertiesOpensTheWizardNamedByTheStrategysSourceOrSaysItIsUnknown()
        ' This source description names no wizard that the centre knows.
        StoreStrategy("example.org").SourceDescription = "Retired Wizard"
        StoreStrategy("example.net")
        Using Centre As MigrationCentreForm = OpenMigrationCentre("Manage Migration Strategies")
            Dim List As ListView = Find(Of ListView)(Centre, "MigrationStrategiesList")
            Dim Properties As Button = Find(Of Button)(Centre, "EditSelectedStrategiesButton")
            ' The shipped layout hides this button.
            Properties.Visible = True
            List.Items(0).Selected = True
            Answer(AddressOf Properties.PerformClick, _
                Sub(Box)
                    ' With an unknown source, Properties shows a message instead of a wizard.
                    Assert.Equal("Unable to determine strategy wizard", MessageText(Box))
                    ClickButton(Box, "OK")
                End Sub)
            List.Items(0).Selected = False
            List.Items(1).Selected = True
            ' A strategy with a known source opens its wizard, which Cancel closes.
            Answer(AddressOf Properties.PerformClick, _
                Sub(Wizard)
                    Assert.Equal("Remote Server Migration Wizard", Wizard.Text)
                    ClickButton(Wizard, "Cancel")
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub MailboxStrategyIsThePostofficesOwnElseTheServerWideOne()
        ' With no strategies stored, no strategy is found.
        Assert.Null(MigrationConfiguration.Instance.GetMailboxMigrationStrategy("example.org", "dave"))
        Dim ServerWide As MailboxMigrationStrategy = StoreStrategy(MailboxMigrationStrategy.ServerScopePostoffice)
        Dim Own As MailboxMigrationStrategy = StoreStrategy("example.org")
        ' The postoffice's own strategy is chosen over the server-wide one. A postoffice without
        ' its own strategy falls back to the server-wide one.
        Assert.Same(Own, MigrationConfiguration.Instance.GetMailboxMigrationStrategy("example.org", "dave"))
        Assert.Same(ServerWide, MigrationConfiguration.Instance.GetMailboxMigrationStrategy("example.net", "erin"))
    End Sub

    <Fact>
    Public Sub ProgressCountsCompletedOfAllQueuedOperationsInTheStrategysScope()
        StoreStrategy("example.org")
        StoreStrategy(MailboxMigrationStrategy.ServerScopePostoffice)
        StoreOperation("dave", MigrationStatus.Complete)
        Dim Running As MailboxMigrationOperation = StoreOperation("erin", MigrationStatus.InProgress)
        Dim Queue As New MigrationQueue()
        Queue.SaveOperation(New MailboxMigrationOperation With {.Postoffice = "example.net", .Mailbox = "frank"})
        Using Centre As MigrationCentreForm = OpenMigrationCentre("Manage Migration Strategies")
            Dim List As ListView = Find(Of ListView)(Centre, "MigrationStrategiesList")
            ' Stored operations are one complete and one running operation in the postoffice, plus
            ' one queued operation elsewhere. So the postoffice strategy counts 1 of 2, and the
            ' server scope counts all three, 1 of 3.
            Assert.Equal({"1/2", "1/3"}, List.Items.Cast(Of ListViewItem)().Select(Function(Item) Item.SubItems(4).Text))
            Running.Status = MigrationStatus.Complete
            ' The running operation is saved as complete through another queue.
            Queue.SaveOperation(Running)
            Centre.MigrationQueue.LoadFromStorage()
            ' After the centre's queue reloads from storage, both counts rise by one.
            Assert.Equal({"2/2", "2/3"}, List.Items.Cast(Of ListViewItem)().Select(Function(Item) Item.SubItems(4).Text))
        End Using
    End Sub

End Class
