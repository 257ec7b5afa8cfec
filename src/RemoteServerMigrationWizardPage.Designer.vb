<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RemoteServerMigrationWizardPage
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
        Me.RootLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.ScopeLabel = New System.Windows.Forms.Label()
        Me.ScopeLayout = New System.Windows.Forms.FlowLayoutPanel()
        Me.ServerScopeRadioButton = New System.Windows.Forms.RadioButton()
        Me.PostofficeScopeRadioButton = New System.Windows.Forms.RadioButton()
        Me.PostofficeTextBox = New System.Windows.Forms.TextBox()
        Me.ServerLabel = New System.Windows.Forms.Label()
        Me.ServerTextBox = New System.Windows.Forms.TextBox()
        Me.PortLabel = New System.Windows.Forms.Label()
        Me.PortTextBox = New System.Windows.Forms.TextBox()
        Me.IncrementalCheckBox = New System.Windows.Forms.CheckBox()
        Me.MailboxesLabel = New System.Windows.Forms.Label()
        Me.MailboxesTextBox = New System.Windows.Forms.TextBox()
        Me.RootLayout.SuspendLayout()
        Me.ScopeLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'RootLayout
        '
        Me.RootLayout.ColumnCount = 2
        Me.RootLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.RootLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.RootLayout.Controls.Add(Me.ScopeLabel, 0, 0)
        Me.RootLayout.Controls.Add(Me.ScopeLayout, 1, 0)
        Me.RootLayout.Controls.Add(Me.ServerLabel, 0, 1)
        Me.RootLayout.Controls.Add(Me.ServerTextBox, 1, 1)
        Me.RootLayout.Controls.Add(Me.PortLabel, 0, 2)
        Me.RootLayout.Controls.Add(Me.PortTextBox, 1, 2)
        Me.RootLayout.Controls.Add(Me.IncrementalCheckBox, 1, 3)
        Me.RootLayout.Controls.Add(Me.MailboxesLabel, 0, 4)
        Me.RootLayout.Controls.Add(Me.MailboxesTextBox, 0, 5)
        Me.RootLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RootLayout.Location = New System.Drawing.Point(0, 0)
        Me.RootLayout.Name = "RootLayout"
        Me.RootLayout.RowCount = 6
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.RootLayout.Size = New System.Drawing.Size(500, 300)
        Me.RootLayout.TabIndex = 0
        '
        'ScopeLabel
        '
        Me.ScopeLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ScopeLabel.AutoSize = True
        Me.ScopeLabel.Name = "ScopeLabel"
        Me.ScopeLabel.TabIndex = 0
        Me.ScopeLabel.Text = "Scope:"
        '
        'ScopeLayout
        '
        Me.ScopeLayout.AutoSize = True
        Me.ScopeLayout.Controls.Add(Me.ServerScopeRadioButton)
        Me.ScopeLayout.Controls.Add(Me.PostofficeScopeRadioButton)
        Me.ScopeLayout.Controls.Add(Me.PostofficeTextBox)
        Me.ScopeLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ScopeLayout.Margin = New System.Windows.Forms.Padding(0)
        Me.ScopeLayout.Name = "ScopeLayout"
        Me.ScopeLayout.TabIndex = 1
        '
        'ServerScopeRadioButton
        '
        Me.ServerScopeRadioButton.AutoSize = True
        Me.ServerScopeRadioButton.Checked = True
        Me.ServerScopeRadioButton.Name = "ServerScopeRadioButton"
        Me.ServerScopeRadioButton.TabIndex = 0
        Me.ServerScopeRadioButton.TabStop = True
        Me.ServerScopeRadioButton.Text = "Whole server"
        Me.ServerScopeRadioButton.UseVisualStyleBackColor = True
        '
        'PostofficeScopeRadioButton
        '
        Me.PostofficeScopeRadioButton.AutoSize = True
        Me.PostofficeScopeRadioButton.Name = "PostofficeScopeRadioButton"
        Me.PostofficeScopeRadioButton.TabIndex = 1
        Me.PostofficeScopeRadioButton.Text = "Postoffice:"
        Me.PostofficeScopeRadioButton.UseVisualStyleBackColor = True
        '
        'PostofficeTextBox
        '
        Me.PostofficeTextBox.Name = "PostofficeTextBox"
        Me.PostofficeTextBox.Size = New System.Drawing.Size(180, 20)
        Me.PostofficeTextBox.TabIndex = 2
        '
        'ServerLabel
        '
        Me.ServerLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ServerLabel.AutoSize = True
        Me.ServerLabel.Name = "ServerLabel"
        Me.ServerLabel.TabIndex = 2
        Me.ServerLabel.Text = "Remote POP3 Server:"
        '
        'ServerTextBox
        '
        Me.ServerTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ServerTextBox.Name = "ServerTextBox"
        Me.ServerTextBox.TabIndex = 3
        '
        'PortLabel
        '
        Me.PortLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.PortLabel.AutoSize = True
        Me.PortLabel.Name = "PortLabel"
        Me.PortLabel.TabIndex = 4
        Me.PortLabel.Text = "Port:"
        '
        'PortTextBox
        '
        Me.PortTextBox.Name = "PortTextBox"
        Me.PortTextBox.Size = New System.Drawing.Size(60, 20)
        Me.PortTextBox.TabIndex = 5
        Me.PortTextBox.Text = "110"
        '
        'IncrementalCheckBox
        '
        Me.IncrementalCheckBox.AutoSize = True
        Me.IncrementalCheckBox.Name = "IncrementalCheckBox"
        Me.IncrementalCheckBox.TabIndex = 6
        Me.IncrementalCheckBox.Text = "Incremental: a stopped migration resumes without copying twice"
        Me.IncrementalCheckBox.UseVisualStyleBackColor = True
        '
        'MailboxesLabel
        '
        Me.MailboxesLabel.AutoSize = True
        Me.RootLayout.SetColumnSpan(Me.MailboxesLabel, 2)
        Me.MailboxesLabel.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me.MailboxesLabel.Name = "MailboxesLabel"
        Me.MailboxesLabel.TabIndex = 7
        Me.MailboxesLabel.Text = "Mailboxes to queue now (optional), one a line as ""mailbox@postoffice password"":"
        '
        'MailboxesTextBox
        '
        Me.MailboxesTextBox.AcceptsReturn = True
        Me.RootLayout.SetColumnSpan(Me.MailboxesTextBox, 2)
        Me.MailboxesTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MailboxesTextBox.Multiline = True
        Me.MailboxesTextBox.Name = "MailboxesTextBox"
        Me.MailboxesTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.MailboxesTextBox.TabIndex = 8
        '
        'RemoteServerMigrationWizardPage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.RootLayout)
        Me.Name = "RemoteServerMigrationWizardPage"
        Me.Size = New System.Drawing.Size(500, 300)
        Me.RootLayout.ResumeLayout(False)
        Me.RootLayout.PerformLayout()
        Me.ScopeLayout.ResumeLayout(False)
        Me.ScopeLayout.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RootLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ScopeLabel As System.Windows.Forms.Label
    Friend WithEvents ScopeLayout As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents ServerScopeRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents PostofficeScopeRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents PostofficeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ServerLabel As System.Windows.Forms.Label
    Friend WithEvents ServerTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PortLabel As System.Windows.Forms.Label
    Friend WithEvents PortTextBox As System.Windows.Forms.TextBox
    Friend WithEvents IncrementalCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents MailboxesLabel As System.Windows.Forms.Label
    Friend WithEvents MailboxesTextBox As System.Windows.Forms.TextBox

End Class
