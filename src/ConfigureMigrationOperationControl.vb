''' <summary>
''' Edits a migration model that holds one postoffice with one mailbox. Setting MigrationOperation
''' copies the model's first postoffice and mailbox into the text boxes. Apply writes the boxes
''' back, creating the model, postoffice or mailbox when absent. Validate reports every empty
''' required box at once. Typing a username splits it at "@" to fill the mailbox and postoffice
''' boxes, until the user edits either of those boxes directly.
''' </summary>
Public Class ConfigureMigrationOperationControl
    Implements CylaTia.Forms.IValidatable, CylaTia.Forms.IAppliable

    Public Property MigrationOperation() As Model.MigrationModel
        Get
            Return Me._MigrationOperation
        End Get
        Set(ByVal value As Model.MigrationModel)
            Me._MigrationOperation = value
            Me.UpdateControls()
        End Set
    End Property

    Private _MigrationOperation As Model.MigrationModel

#Region "IValidatable Members"

    ''' <summary>
    ''' Checks all three boxes before returning, so one message can list every missing field; the
    ''' username box is not checked, and ErrorMessage comes back empty when everything passes.
    ''' </summary>
    Public Function Validate(ByRef ErrorMessage As String) As Boolean Implements CylaTia.Forms.IValidatable.Validate
        Dim Validated As Boolean = True
        Dim ErrorText As New System.Text.StringBuilder

        If String.IsNullOrEmpty(Me.MailboxTextBox.Text) Then
            Validated = False
            ErrorText.AppendLine("You must enter the name of the mailbox you wish to migrate.")
        End If

        If String.IsNullOrEmpty(Me.PostofficeTextBox.Text) Then
            Validated = False
            ErrorText.AppendLine("You must enter the name of the postoffice to which the mailbox you wish to migrate belongs.")
        End If

        If String.IsNullOrEmpty(Me.PasswordTextBox.Text) Then
            Validated = False
            ErrorText.AppendLine("You must enter the password associated with the mailbox you wish to migrate.")
        End If

        ErrorMessage = ErrorText.ToString

        Return Validated
    End Function

#End Region

#Region "Change the underlying migration model"

    Private ReadOnly Property Postoffice() As Model.Postoffice
        Get
            Dim FoundPostoffice As Model.Postoffice = Nothing
            ' Only the first postoffice is used. An empty list yields Nothing, which Mailbox and
            ' the name properties turn into Nothing or an empty string.
            If MigrationOperation.Postoffices.Count > 0 Then
                FoundPostoffice = MigrationOperation.Postoffices.Item(0)
            End If
            Return FoundPostoffice
        End Get
    End Property

    Private ReadOnly Property Mailbox() As Model.Mailbox
        Get
            Dim FoundMailbox As Model.Mailbox = Nothing
            If Postoffice IsNot Nothing AndAlso Postoffice.Mailboxes.Count > 0 Then
                FoundMailbox = Postoffice.Mailboxes.Item(0)
            End If
            Return FoundMailbox
        End Get
    End Property

    Private Property PostofficeName() As String
        Get
            Return If(Postoffice Is Nothing, String.Empty, Postoffice.Name)
        End Get
        Set(ByVal value As String)
            ' With no postoffice yet, one is added under the new name. Apply runs this setter
            ' before SetMailbox, which reads Postoffice.
            If Postoffice Is Nothing Then
                MigrationOperation.AddPostoffice(value)
            Else
                Postoffice.Name = value
            End If
        End Set
    End Property

    Private ReadOnly Property MailboxName() As String
        Get
            Return If(Mailbox Is Nothing, String.Empty, Mailbox.Name)
        End Get
    End Property

    Private ReadOnly Property Password() As String
        Get
            Return If(Mailbox Is Nothing, String.Empty, Mailbox.Password)
        End Get
    End Property

    Private ReadOnly Property Username() As String
        Get
            Dim Result As String = String.Empty

            ' Falls back to a name built from the model. For example, with no stored username,
            ' mailbox "box" and postoffice "office" give "box@office"; with no postoffice name,
            ' the result is just "box".
            If Mailbox IsNot Nothing Then
                If Not String.IsNullOrEmpty(Mailbox.Username) Then
                    Result = Mailbox.Username
                ElseIf Not String.IsNullOrEmpty(MailboxName) Then
                    Result = MailboxName
                    If Not String.IsNullOrEmpty(PostofficeName) Then Result &= ("@" & PostofficeName)
                End If
            End If

            Return Result
        End Get
    End Property

    Private Sub SetMailbox(ByVal Name As String, ByVal Password As String, ByVal Username As String)
        If Me.Mailbox Is Nothing Then
            Me.Postoffice.AddMailbox(Name, Password)
        Else
            Me.Mailbox.Name = Name
            Me.Mailbox.Password = Password
        End If
        ' Runs in both branches, so after AddMailbox the Mailbox property must resolve to the
        ' mailbox just added.
        Me.Mailbox.Username = Username
    End Sub

#End Region

#Region "Manage UI state and data"

    Private Sub UpdateControls()
        ' Username is set first because its TextChanged handler may overwrite the mailbox and
        ' postoffice boxes. The next two lines then restore the model's values; if that changes
        ' their text, autofill is switched off.
        Me.UsernameTextBox.Text = Me.Username
        Me.MailboxTextBox.Text = Me.MailboxName
        Me.PostofficeTextBox.Text = Me.PostofficeName
        Me.PasswordTextBox.Text = Me.Password
    End Sub

#End Region

#Region "IAppliable Members"

    Public Event CanApplyChanged() Implements CylaTia.Forms.IAppliable.CanApplyChanged

    Public Sub Apply() Implements CylaTia.Forms.IAppliable.Apply

        ' Assigns the field rather than the property, so UpdateControls does not run and overwrite
        ' the boxes before they are read below.
        If MigrationOperation Is Nothing Then _MigrationOperation = New Model.MigrationModel

        Me.PostofficeName = Me.PostofficeTextBox.Text

        SetMailbox(Me.MailboxTextBox.Text, Me.PasswordTextBox.Text, Me.UsernameTextBox.Text)

    End Sub

    ReadOnly Property CanApply() As Boolean Implements CylaTia.Forms.IAppliable.CanApply
        Get
            Return True
        End Get
    End Property

    Private Sub RaiseCanApplyChanged()
        RaiseEvent CanApplyChanged()
    End Sub

#End Region

#Region "Fill mailbox and postoffice from Username@Postoffice"

    ''' <summary>
    ''' Starts true and is only ever set to false. Once the user edits the mailbox or postoffice box
    ''' directly, later username edits stop overwriting them.
    ''' </summary>
    Private AutoFillFromUsername As Boolean = True
    ''' <summary>
    ''' Marks text changes made by the username handler, so the other handler does not take them for
    ''' user edits.
    ''' </summary>
    Private AutoFillInProgress As Boolean = False

    Private Sub UsernameTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UsernameTextBox.TextChanged
        If AutoFillFromUsername Then
            AutoFillInProgress = True

            ' Split always returns at least one element, even for empty text. For example, "a@b@c"
            ' fills mailbox "a" and postoffice "b"; text without "@" leaves the postoffice empty.
            Dim UsernameParts As String() = Me.UsernameTextBox.Text.Split("@"c)
            Dim MailboxName As String = UsernameParts(0)
            Dim PostofficeName As String = If(UsernameParts.Length > 1, UsernameParts(1), String.Empty)

            Me.MailboxTextBox.Text = MailboxName
            Me.PostofficeTextBox.Text = PostofficeName

            AutoFillInProgress = False
        End If
    End Sub

    Private Sub MailboxOrPostofficeTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PostofficeTextBox.TextChanged, MailboxTextBox.TextChanged
        If Not AutoFillInProgress Then
            AutoFillFromUsername = False
        End If
    End Sub

#End Region

End Class
