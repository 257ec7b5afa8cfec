<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MailboxCreationOptionsControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MailboxCreationOptionsControl))
        Me.RootContainer = New System.Windows.Forms.GroupBox()
        Me.RootLayout = New System.Windows.Forms.FlowLayoutPanel()
        Me.ExplanationLabel = New System.Windows.Forms.Label()
        Me.MigrationDisabledRadioButton = New System.Windows.Forms.RadioButton()
        Me.CaptureRadioButton = New System.Windows.Forms.RadioButton()
        Me.CreateRadioButton = New System.Windows.Forms.RadioButton()
        Me.CreateIfValidRadioButton = New System.Windows.Forms.RadioButton()
        Me.CaptureAndCreateIfValidRadioButton = New System.Windows.Forms.RadioButton()
        Me.RootContainer.SuspendLayout()
        Me.RootLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'RootContainer
        '
        Me.RootContainer.Controls.Add(Me.RootLayout)
        Me.RootContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RootContainer.Location = New System.Drawing.Point(0, 0)
        Me.RootContainer.Name = "RootContainer"
        Me.RootContainer.Size = New System.Drawing.Size(670, 414)
        Me.RootContainer.TabIndex = 0
        Me.RootContainer.TabStop = False
        Me.RootContainer.Text = "Global Mailbox Credential Capturing Options"
        '
        'RootLayout
        '
        Me.RootLayout.Controls.Add(Me.ExplanationLabel)
        Me.RootLayout.Controls.Add(Me.MigrationDisabledRadioButton)
        Me.RootLayout.Controls.Add(Me.CaptureRadioButton)
        Me.RootLayout.Controls.Add(Me.CreateRadioButton)
        Me.RootLayout.Controls.Add(Me.CreateIfValidRadioButton)
        Me.RootLayout.Controls.Add(Me.CaptureAndCreateIfValidRadioButton)
        Me.RootLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RootLayout.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.RootLayout.Location = New System.Drawing.Point(3, 16)
        Me.RootLayout.Name = "RootLayout"
        Me.RootLayout.Size = New System.Drawing.Size(664, 395)
        Me.RootLayout.TabIndex = 0
        '
        'ExplanationLabel
        '
        Me.ExplanationLabel.AutoSize = True
        Me.ExplanationLabel.Location = New System.Drawing.Point(3, 0)
        Me.ExplanationLabel.Name = "ExplanationLabel"
        Me.ExplanationLabel.Size = New System.Drawing.Size(630, 65)
        Me.ExplanationLabel.TabIndex = 0
        Me.ExplanationLabel.Text = resources.GetString("ExplanationLabel.Text")
        '
        'MigrationDisabledRadioButton
        '
        Me.MigrationDisabledRadioButton.AutoSize = True
        Me.MigrationDisabledRadioButton.Location = New System.Drawing.Point(3, 68)
        Me.MigrationDisabledRadioButton.Name = "MigrationDisabledRadioButton"
        Me.MigrationDisabledRadioButton.Size = New System.Drawing.Size(290, 17)
        Me.MigrationDisabledRadioButton.TabIndex = 5
        Me.MigrationDisabledRadioButton.TabStop = True
        Me.MigrationDisabledRadioButton.Text = "Capturing and queuing of new login attempts is disabled."
        Me.MigrationDisabledRadioButton.UseVisualStyleBackColor = True
        '
        'CaptureRadioButton
        '
        Me.CaptureRadioButton.AutoSize = True
        Me.CaptureRadioButton.Location = New System.Drawing.Point(3, 91)
        Me.CaptureRadioButton.Name = "CaptureRadioButton"
        Me.CaptureRadioButton.Size = New System.Drawing.Size(600, 17)
        Me.CaptureRadioButton.TabIndex = 1
        Me.CaptureRadioButton.TabStop = True
        Me.CaptureRadioButton.Text = "Capture username/passwords that are attempted and do not exist locally. No mailbo" & _
            "x creation or migration of email is done."
        Me.CaptureRadioButton.UseVisualStyleBackColor = True
        '
        'CreateRadioButton
        '
        Me.CreateRadioButton.AutoSize = True
        Me.CreateRadioButton.Location = New System.Drawing.Point(3, 114)
        Me.CreateRadioButton.Name = "CreateRadioButton"
        Me.CreateRadioButton.Size = New System.Drawing.Size(518, 17)
        Me.CreateRadioButton.TabIndex = 2
        Me.CreateRadioButton.TabStop = True
        Me.CreateRadioButton.Text = "Create new mailbox for all failed local authentication attempts. No capture and n" & _
            "o email migration is done."
        Me.CreateRadioButton.UseVisualStyleBackColor = True
        '
        'CreateIfValidRadioButton
        '
        Me.CreateIfValidRadioButton.AutoSize = True
        Me.CreateIfValidRadioButton.Location = New System.Drawing.Point(3, 137)
        Me.CreateIfValidRadioButton.Name = "CreateIfValidRadioButton"
        Me.CreateIfValidRadioButton.Size = New System.Drawing.Size(601, 17)
        Me.CreateIfValidRadioButton.TabIndex = 3
        Me.CreateIfValidRadioButton.TabStop = True
        Me.CreateIfValidRadioButton.Text = "Create new mailbox where login is valid on remote server and not locally. Migrati" & _
            "on is attempted. This is the default method."
        Me.CreateIfValidRadioButton.UseVisualStyleBackColor = True
        '
        'CaptureAndCreateIfValidRadioButton
        '
        Me.CaptureAndCreateIfValidRadioButton.AutoSize = True
        Me.CaptureAndCreateIfValidRadioButton.Location = New System.Drawing.Point(3, 160)
        Me.CaptureAndCreateIfValidRadioButton.Name = "CaptureAndCreateIfValidRadioButton"
        Me.CaptureAndCreateIfValidRadioButton.Size = New System.Drawing.Size(558, 17)
        Me.CaptureAndCreateIfValidRadioButton.TabIndex = 4
        Me.CaptureAndCreateIfValidRadioButton.TabStop = True
        Me.CaptureAndCreateIfValidRadioButton.Text = "Both capture and create new mailbox where login is valid on remote server and not " & _
            "locally. Migration is attempted."
        Me.CaptureAndCreateIfValidRadioButton.UseVisualStyleBackColor = True
        '
        'MailboxCreationOptionsControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.RootContainer)
        Me.Name = "MailboxCreationOptionsControl"
        Me.Size = New System.Drawing.Size(670, 414)
        Me.RootContainer.ResumeLayout(False)
        Me.RootLayout.ResumeLayout(False)
        Me.RootLayout.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RootContainer As System.Windows.Forms.GroupBox
    Friend WithEvents RootLayout As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents ExplanationLabel As System.Windows.Forms.Label
    Friend WithEvents CaptureRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents CreateRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents CreateIfValidRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents CaptureAndCreateIfValidRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents MigrationDisabledRadioButton As System.Windows.Forms.RadioButton

End Class
