Imports CylaTia.Forms

''' <summary>
''' The remote server migration wizard's page: the scope, the remote POP3 server, and mailboxes to
''' queue now.
''' </summary>
Public Class RemoteServerMigrationWizardPage
    Implements IValidatable, IAppliable

    ''' <summary>
    ''' The queue that Apply hands the typed mailboxes to. It may be Nothing, in which case Apply
    ''' saves the strategy and queues no mailboxes.
    ''' </summary>
    Private ReadOnly _Queue As MigrationQueue

    Public Sub New(ByVal Queue As MigrationQueue)
        InitializeComponent()
        Me._Queue = Queue
    End Sub

    ''' <summary>
    ''' Each mailbox line, split into mailbox, postoffice and password.
    ''' </summary>
    Private ReadOnly Property MailboxEntries() As IEnumerable(Of String())
        Get
            ' Blank lines are dropped. Each remaining line is trimmed and split at no more than
            ' its first two '@' or space characters, so "a@b pass word" gives {"a", "b", "pass
            ' word"} and the password keeps its inner spaces. The query runs anew on each read, so
            ' Validate and Apply both see the text box as it is at that moment.
            Return Me.MailboxesTextBox.Lines.Where(Function(Line) Line.Trim().Length > 0) _
                .Select(Function(Line) Line.Trim().Split(New Char() {"@"c, " "c}, 3))
        End Get
    End Property

    ''' <summary>
    ''' Every failing check adds one line, so the user sees all problems at once. The result is True
    ''' only when no line was added, and ErrorMessage is then empty.
    ''' </summary>
    Public Overloads Function Validate(ByRef ErrorMessage As String) As Boolean Implements IValidatable.Validate
        Dim ErrorText As New System.Text.StringBuilder
        Dim Port As Integer

        If Me.PostofficeScopeRadioButton.Checked AndAlso String.IsNullOrEmpty(Me.PostofficeTextBox.Text) Then
            ErrorText.AppendLine("You must enter the postoffice whose mailboxes this strategy migrates.")
        End If

        If String.IsNullOrEmpty(Me.ServerTextBox.Text) Then
            ErrorText.AppendLine("You must enter the name of the remote POP3 server.")
        End If

        ' When TryParse fails, OrElse skips the range tests, so both "x" and "0" give the single
        ' port message.
        If Not Integer.TryParse(Me.PortTextBox.Text, Port) OrElse Port < 1 OrElse Port > 65535 Then
            ErrorText.AppendLine("You must enter the port of the remote POP3 server, a number from 1 to 65535.")
        End If

        ' A line with fewer than three parts, which means no password, fails the whole list. So
        ' does a line with an empty part, such as "a@@b c", whose postoffice part is empty.
        If Me.MailboxEntries.Any(Function(Entry) Entry.Length < 3 OrElse Entry.Any(Function(Part) Part.Length = 0)) Then
            ErrorText.AppendLine("Each mailbox line must read ""mailbox@postoffice password"".")
        End If

        ErrorMessage = ErrorText.ToString
        Return ErrorText.Length = 0
    End Function

    ''' <summary>
    ''' Updates the strategy of the chosen scope, or adds one where there is none, and saves it. The
    ''' mailboxes given are queued where the wizard has a queue.
    ''' </summary>
    Public Sub Apply() Implements IAppliable.Apply
        ' The server scope is stored under the strategy's reserved postoffice value. The lookup
        ' matches the postoffice exactly, so applying again for the same scope finds the same
        ' strategy.
        Dim Postoffice As String = If(Me.ServerScopeRadioButton.Checked, MailboxMigrationStrategy.ServerScopePostoffice, Me.PostofficeTextBox.Text)
        Dim Strategy As MailboxMigrationStrategy = MigrationConfiguration.Instance.MigrationStrategies.FirstOrDefault(Function(Existing) Existing.Postoffice = Postoffice)
        If Strategy Is Nothing Then
            Strategy = New MailboxMigrationStrategy With {.Postoffice = Postoffice}
            MigrationConfiguration.Instance.AddMigrationStrategy(Strategy)
        End If
        ' An existing strategy is overwritten in place: its source and its remote server settings
        ' are replaced, and then it is saved.
        Strategy.SourceDescription = MigrationWizardSource.GetDisplayName(GetType(RemoteServerMigrationWizardSource))
        ' CInt depends on Validate having accepted the port text, because CInt throws on text that
        ' is not a number.
        Strategy.MigrationStrategy = New RemoteServerMigrationStrategy With { _
            .Server = Me.ServerTextBox.Text, _
            .Port = CInt(Me.PortTextBox.Text), _
            .Incremental = Me.IncrementalCheckBox.Checked}
        Strategy.Serialise()

        If Me._Queue IsNot Nothing Then
            Dim Mailboxes As New Model.MigrationModel
            For Each Entry As String() In Me.MailboxEntries
                ' Entry(1) is the postoffice, Entry(0) the mailbox and Entry(2) the password, all
                ' from MailboxEntries' split.
                Mailboxes.AddPostoffice(Entry(1)).AddMailbox(Entry(0), Entry(2))
            Next
            Call New ApplyMigrationModelWorker(Mailboxes, Me._Queue).ApplyMigrationModel()
        End If
    End Sub

    ''' <summary>
    ''' Always True, so Apply is available as soon as the page is shown.
    ''' </summary>
    Public ReadOnly Property CanApply() As Boolean Implements IAppliable.CanApply
        Get
            Return True
        End Get
    End Property

    Public Event CanApplyChanged() Implements IAppliable.CanApplyChanged

End Class
