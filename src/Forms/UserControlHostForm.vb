Namespace Global.CylaTia.Forms

    ''' <summary>
    ''' A dialog that hosts one user control under the given title.
    ''' </summary>
    Public Class UserControlHostForm

        Private _HostedControl As Control

        ''' <summary>
        ''' Without buttons the dialog closes only when its control closes it.
        ''' </summary>
        Public Sub New(ByVal HostedControl As Control, ByVal Title As String)
            InitializeComponent()
            Me._HostedControl = HostedControl
            Me.Text = Title
            Me.ButtonsLayout.Visible = False
            Me.ControlBox = False
            Me.ClientSize = HostedControl.Size
            HostedControl.Dock = DockStyle.Fill
            Me.Controls.Add(HostedControl)
            HostedControl.BringToFront()
        End Sub

        ''' <summary>
        ''' OK is shown for every choice of buttons, Cancel only for OKCancel.
        ''' </summary>
        Public Sub New(ByVal HostedControl As Control, ByVal Title As String, ByVal Buttons As MessageBoxButtons)
            Me.New(HostedControl, Title)
            Me.ButtonsLayout.Visible = True
            Me.ControlBox = True
            Me.AcceptButton = Me.OKButton
            Me.CancelButton = Me.CancelFormButton
            Me.CancelFormButton.Visible = (Buttons = MessageBoxButtons.OKCancel)
            Me.ClientSize = New Size(Me.ClientSize.Width, Me.ClientSize.Height + Me.ButtonsLayout.Height)
        End Sub

        ''' <summary>
        ''' A control that fails to validate keeps the dialog open with its message shown. Otherwise
        ''' the control is applied and the dialog closes with OK.
        ''' </summary>
        Private Sub OKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OKButton.Click
            Dim ErrorMessage As String = String.Empty
            Dim Validatable As IValidatable = TryCast(Me._HostedControl, IValidatable)
            If Validatable IsNot Nothing AndAlso Not Validatable.Validate(ErrorMessage) Then
                MessageBox.Show(Me, ErrorMessage, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            Dim Appliable As IAppliable = TryCast(Me._HostedControl, IAppliable)
            If Appliable IsNot Nothing Then
                Appliable.Apply()
            End If
            Me.DialogResult = DialogResult.OK
        End Sub

    End Class

End Namespace
