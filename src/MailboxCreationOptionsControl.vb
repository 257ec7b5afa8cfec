' Shows the stored authentication capture mode as one of five radio buttons and writes the choice
' back to the CylaTiaRegistry setting. OnLoad reads the setting into CaptureMode, which maps the
' integers 0 to 4 onto the buttons. CanApply compares the current choice with the stored value,
' and Apply saves it. Button changes and Apply raise CanApplyChanged so a host can query CanApply
' again.
Imports CylaTia.Forms

Public Class MailboxCreationOptionsControl
    Implements IAppliable

    Private Property CaptureMode() As Integer
        Get
            ' If no button is checked, the getter reports 3, which matches the setter's fallback.
            Dim mode As Integer = 3 'default to CreateIfValid
            If MigrationDisabledRadioButton.Checked Then
                mode = 0
            ElseIf CaptureRadioButton.Checked Then
                mode = 1
            ElseIf CreateRadioButton.Checked Then
                mode = 2
            ElseIf CreateIfValidRadioButton.Checked Then
                mode = 3
            ElseIf CaptureAndCreateIfValidRadioButton.Checked Then
                mode = 4
            End If
            Return mode
        End Get
        Set(ByVal value As Integer)
            Select Case value
                Case 0
                    MigrationDisabledRadioButton.Checked = True
                Case 1
                    CaptureRadioButton.Checked = True
                Case 2
                    CreateRadioButton.Checked = True
                Case 3
                    CreateIfValidRadioButton.Checked = True
                Case 4
                    CaptureAndCreateIfValidRadioButton.Checked = True
                ' Any value outside 0 to 4, for example a stored 7, checks CreateIfValid.
                ' CaptureMode then reads back as 3, so CanApply reports True (3 <> 7) until Apply
                ' stores 3.
                Case Else
                    CreateIfValidRadioButton.Checked = True
            End Select
        End Set
    End Property

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        ' An absent setting reads as 0, which checks MigrationDisabledRadioButton rather than the
        ' getter's default of 3.
        Me.CaptureMode = CInt(CylaTiaRegistry.GetValue("Providers\Authentication", "Capture Mode", 0))
    End Sub

    ''' <summary>
    ''' Apply the values onto the machine
    ''' </summary>
    Public Sub Apply() Implements CylaTia.Forms.IAppliable.Apply
        CylaTiaRegistry.SetValue("Providers\Authentication", "Capture Mode", Me.CaptureMode)
        ' Raised after the write so listeners query CanApply again, which now compares equal and
        ' returns False.
        Me.RaiseCanApplyChanged()
    End Sub

    ''' <summary>
    ''' Check to see if there is anything that the user can apply
    ''' </summary>
    Public ReadOnly Property CanApply() As Boolean Implements CylaTia.Forms.IAppliable.CanApply
        Get
            ' An absent setting is compared as 0, so any mode other than 0 counts as applicable.
            Return Me.CaptureMode <> CylaTiaRegistry.GetValue("Providers\Authentication", "Capture Mode", 0)
        End Get
    End Property

    ''' <summary>
    ''' Occurs when the apply state changes
    ''' </summary>
    Public Event CanApplyChanged() Implements CylaTia.Forms.IAppliable.CanApplyChanged

    ''' <summary>
    ''' Raise the CanApplyChanged() event
    ''' </summary>
    Private Sub RaiseCanApplyChanged()
        RaiseEvent CanApplyChanged()
    End Sub

    ''' <summary>
    ''' Each change signals listeners so the host can enable or disable applying based on CanApply.
    ''' </summary>
    Private Sub CaptureRadioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CaptureRadioButton.CheckedChanged
        Me.RaiseCanApplyChanged()
    End Sub

    Private Sub CreateRadioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CreateRadioButton.CheckedChanged
        Me.RaiseCanApplyChanged()
    End Sub

    Private Sub CreateIfValidRadioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CreateIfValidRadioButton.CheckedChanged
        Me.RaiseCanApplyChanged()
    End Sub

    Private Sub CaptureAndCreateIfValidRadioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CaptureAndCreateIfValidRadioButton.CheckedChanged
        Me.RaiseCanApplyChanged()
    End Sub
End Class
