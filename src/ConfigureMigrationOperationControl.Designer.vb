<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConfigureMigrationOperationControl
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

    'Windows Form Designer requires it
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.RootLayout = New System.Windows.Forms.TableLayoutPanel
        Me.PostofficeLabel = New System.Windows.Forms.Label
        Me.MailboxLabel = New System.Windows.Forms.Label
        Me.PasswordTextBox = New System.Windows.Forms.TextBox
        Me.PostofficeTextBox = New System.Windows.Forms.TextBox
        Me.MailboxTextBox = New System.Windows.Forms.TextBox
        Me.PasswordLabel = New System.Windows.Forms.Label
        Me.UsernameLabel = New System.Windows.Forms.Label
        Me.UsernameTextBox = New System.Windows.Forms.TextBox
        Me.RootLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'RootLayout
        '
        Me.RootLayout.ColumnCount = 2
        Me.RootLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.RootLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.RootLayout.Controls.Add(Me.PostofficeLabel, 0, 2)
        Me.RootLayout.Controls.Add(Me.MailboxLabel, 0, 3)
        Me.RootLayout.Controls.Add(Me.PasswordTextBox, 1, 1)
        Me.RootLayout.Controls.Add(Me.PostofficeTextBox, 1, 2)
        Me.RootLayout.Controls.Add(Me.MailboxTextBox, 1, 3)
        Me.RootLayout.Controls.Add(Me.PasswordLabel, 0, 1)
        Me.RootLayout.Controls.Add(Me.UsernameLabel, 0, 0)
        Me.RootLayout.Controls.Add(Me.UsernameTextBox, 1, 0)
        Me.RootLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RootLayout.Location = New System.Drawing.Point(0, 0)
        Me.RootLayout.Name = "RootLayout"
        Me.RootLayout.RowCount = 5
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.RootLayout.Size = New System.Drawing.Size(299, 108)
        Me.RootLayout.TabIndex = 0
        '
        'PostofficeLabel
        '
        Me.PostofficeLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PostofficeLabel.Location = New System.Drawing.Point(3, 52)
        Me.PostofficeLabel.Name = "PostofficeLabel"
        Me.PostofficeLabel.Size = New System.Drawing.Size(100, 26)
        Me.PostofficeLabel.TabIndex = 4
        Me.PostofficeLabel.Text = "Postoffice:"
        Me.PostofficeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MailboxLabel
        '
        Me.MailboxLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MailboxLabel.Location = New System.Drawing.Point(3, 78)
        Me.MailboxLabel.Name = "MailboxLabel"
        Me.MailboxLabel.Size = New System.Drawing.Size(100, 28)
        Me.MailboxLabel.TabIndex = 6
        Me.MailboxLabel.Text = "Mailbox:"
        Me.MailboxLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PasswordTextBox
        '
        Me.PasswordTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PasswordTextBox.Location = New System.Drawing.Point(109, 29)
        Me.PasswordTextBox.Name = "PasswordTextBox"
        Me.PasswordTextBox.Size = New System.Drawing.Size(187, 20)
        Me.PasswordTextBox.TabIndex = 3
        Me.PasswordTextBox.UseSystemPasswordChar = True
        '
        'PostofficeTextBox
        '
        Me.PostofficeTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PostofficeTextBox.Location = New System.Drawing.Point(109, 55)
        Me.PostofficeTextBox.Name = "PostofficeTextBox"
        Me.PostofficeTextBox.Size = New System.Drawing.Size(187, 20)
        Me.PostofficeTextBox.TabIndex = 5
        '
        'MailboxTextBox
        '
        Me.MailboxTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MailboxTextBox.Location = New System.Drawing.Point(109, 81)
        Me.MailboxTextBox.Name = "MailboxTextBox"
        Me.MailboxTextBox.Size = New System.Drawing.Size(187, 20)
        Me.MailboxTextBox.TabIndex = 7
        '
        'PasswordLabel
        '
        Me.PasswordLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PasswordLabel.Location = New System.Drawing.Point(3, 26)
        Me.PasswordLabel.Name = "PasswordLabel"
        Me.PasswordLabel.Size = New System.Drawing.Size(100, 26)
        Me.PasswordLabel.TabIndex = 2
        Me.PasswordLabel.Text = "Remote Password:"
        Me.PasswordLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UsernameLabel
        '
        Me.UsernameLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UsernameLabel.Location = New System.Drawing.Point(3, 0)
        Me.UsernameLabel.Name = "UsernameLabel"
        Me.UsernameLabel.Size = New System.Drawing.Size(100, 26)
        Me.UsernameLabel.TabIndex = 0
        Me.UsernameLabel.Text = "Remote Username:"
        Me.UsernameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UsernameTextBox
        '
        Me.UsernameTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UsernameTextBox.Location = New System.Drawing.Point(109, 3)
        Me.UsernameTextBox.Name = "UsernameTextBox"
        Me.UsernameTextBox.Size = New System.Drawing.Size(187, 20)
        Me.UsernameTextBox.TabIndex = 1
        '
        'ConfigureMigrationOperationControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.RootLayout)
        Me.Name = "ConfigureMigrationOperationControl"
        Me.Size = New System.Drawing.Size(299, 108)
        Me.RootLayout.ResumeLayout(False)
        Me.RootLayout.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RootLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PasswordLabel As System.Windows.Forms.Label
    Friend WithEvents PostofficeLabel As System.Windows.Forms.Label
    Friend WithEvents MailboxLabel As System.Windows.Forms.Label
    Friend WithEvents PasswordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PostofficeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MailboxTextBox As System.Windows.Forms.TextBox
    Friend WithEvents UsernameLabel As System.Windows.Forms.Label
    Friend WithEvents UsernameTextBox As System.Windows.Forms.TextBox

End Class
