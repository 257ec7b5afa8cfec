<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Points the product's folder at a new temporary folder for the whole run, and drives the
''' program's windows as a user would.
''' </summary>
Friend Module TestEnvironment

    Public ReadOnly ProductDirectory As String = CreateProductDirectory()

    Private Function CreateProductDirectory() As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "cylatia-tests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        CylaTia.CylaTiaRegistry.SetValue("", "Install Path", Folder)
        Return Folder
    End Function

    ''' <summary>
    ''' Empties the product's folder, the strategies and the processing mode before each test.
    ''' </summary>
    Public Sub ResetStorage()
        For Each Strategy As MailboxMigrationStrategy In MigrationConfiguration.Instance.MigrationStrategies.ToList()
            MigrationConfiguration.Instance.RemoveMigrationStrategy(Strategy)
        Next
        Directory.Delete(ProductDirectory, True)
        Directory.CreateDirectory(ProductDirectory)
        CylaTia.CylaTiaRegistry.SetValue("Services\Migration", "Processing Mode", 0)
    End Sub

    ''' <summary>
    ''' Stores an operation as the queue processor leaves it.
    ''' </summary>
    Public Function StoreOperation(ByVal Mailbox As String, ByVal Status As MigrationStatus, Optional ByVal FailureMessage As String = Nothing) As MailboxMigrationOperation
        Dim Operation As New MailboxMigrationOperation With {.Postoffice = "example.org", .Mailbox = Mailbox, .Password = "secret", .Status = Status, .FailureMessage = FailureMessage}
        Call New MigrationQueue().SaveOperation(Operation)
        Return Operation
    End Function

    ''' <summary>
    ''' Adds and saves a strategy as the remote server migration wizard makes it.
    ''' </summary>
    Public Function StoreStrategy(ByVal Postoffice As String, Optional ByVal Incremental As Boolean = False) As MailboxMigrationStrategy
        Dim Strategy As New MailboxMigrationStrategy With {.Postoffice = Postoffice, .SourceDescription = "Remote Server Migration Wizard", _
            .MigrationStrategy = New RemoteServerMigrationStrategy With {.Server = "127.0.0.1", .Port = 1110, .Incremental = Incremental}}
        MigrationConfiguration.Instance.AddMigrationStrategy(Strategy)
        Strategy.Serialise()
        Return Strategy
    End Function

    ''' <summary>
    ''' The remote POP3 server's folder, as stubs/dovecot.conf names it.
    ''' </summary>
    Public Const RemoteServerDirectory As String = "/tmp/cylatia-pop3"

    ''' <summary>
    ''' Makes a new mailbox of example.org on the remote POP3 server, with Count messages.
    ''' </summary>
    Public Sub CreateRemoteMailbox(ByVal Mailbox As String, ByVal Password As String, ByVal Count As Integer)
        Dim Users As String = Path.Combine(RemoteServerDirectory, "users")
        File.AppendAllText(Users, Mailbox & "@example.org:{PLAIN}" & Password & vbLf)
        Dim Maildir As String = Path.Combine(RemoteServerDirectory, "mail", "example.org", Mailbox)
        If Directory.Exists(Maildir) Then Directory.Delete(Maildir, True)
        Directory.CreateDirectory(Path.Combine(Maildir, "new"))
        For Index As Integer = 1 To Count
            File.WriteAllText(Path.Combine(Maildir, "new", Index & ".eml"), "Subject: Message " & Index & vbCrLf & vbCrLf & "Body " & Index & vbCrLf)
        Next
        Process.Start("chown", "-R dovecot:dovecot " & Path.Combine(RemoteServerDirectory, "mail")).WaitForExit()
    End Sub

    Public Function Rows(ByVal List As ListView) As String()
        Return List.Items.Cast(Of ListViewItem)().Select(Function(Item) String.Join("|", Item.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(SubItem) SubItem.Text))).ToArray()
    End Function

    Public Sub SelectRows(ByVal List As ListView, ByVal ParamArray Texts As String())
        For Each Item As ListViewItem In List.Items
            Item.Selected = Texts.Contains(Item.SubItems(1).Text)
        Next
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Opens the Migration Centre as the program does, on the given tab.
    ''' </summary>
    Public Function OpenMigrationCentre(ByVal TabText As String) As MigrationCentreForm
        Dim Centre As New MigrationCentreForm()
        Centre.Show()
        ShowTab(Centre, TabText)
        Return Centre
    End Function

    Public Sub ShowTab(ByVal Centre As MigrationCentreForm, ByVal TabText As String)
        Dim Tabs As TabControl = Find(Of TabControl)(Centre, "MigrationCentreTabControl")
        Tabs.SelectedTab = Tabs.TabPages.Cast(Of TabPage)().Single(Function(Page) Page.Text = TabText)
        Application.DoEvents()
    End Sub

    Public Function Find(Of T As Control)(ByVal Parent As Control, ByVal Name As String) As T
        Return DirectCast(Parent.Controls.Find(Name, True).Single(), T)
    End Function

    ''' <summary>
    ''' Runs Trigger, which shows modal dialogs on this thread, and hands each new dialog to the next
    ''' of the Handlers.
    ''' </summary>
    Public Sub Answer(ByVal Trigger As Action, ByVal ParamArray Handlers As Action(Of Form)())
        Dim Seen As List(Of Form) = Application.OpenForms.Cast(Of Form)().ToList()
        Dim Handled As Integer = 0
        Using Poll As New Timer With {.Interval = 50}
            AddHandler Poll.Tick, _
                Sub()
                    Dim Dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(Open) Open.Visible AndAlso Not Seen.Contains(Open))
                    If Dialog IsNot Nothing AndAlso Handled < Handlers.Length Then
                        Seen.Add(Dialog)
                        Handled += 1
                        Handlers(Handled - 1)(Dialog)
                    End If
                End Sub
            Poll.Start()
            Trigger()
        End Using
        Assert.True(Handled = Handlers.Length, "A dialog was not shown.")
    End Sub

    ''' <summary>
    ''' Waits, with the windows kept working, until Condition holds.
    ''' </summary>
    Public Sub WaitFor(ByVal Condition As Func(Of Boolean), Optional ByVal Seconds As Integer = 30)
        Dim Deadline As DateTime = DateTime.Now.AddSeconds(Seconds)
        Do Until Condition()
            Assert.True(DateTime.Now < Deadline, "Timed out.")
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>
    ''' The text of a message box.
    ''' </summary>
    Public Function MessageText(ByVal Box As Form) As String
        Return CStr(Box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Box))
    End Function

    Public Sub ClickButton(ByVal Dialog As Form, ByVal Text As String)
        AllControls(Dialog).OfType(Of Button)().First(Function(Candidate) Candidate.Text.Replace("&", "") = Text).PerformClick()
    End Sub

    Private Function AllControls(ByVal Parent As Control) As IEnumerable(Of Control)
        Return Parent.Controls.Cast(Of Control)().SelectMany(Function(Child) {Child}.Concat(AllControls(Child)))
    End Function

End Module
