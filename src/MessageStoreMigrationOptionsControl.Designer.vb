<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MessageStoreMigrationOptionsControl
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
        Me.RootContainer = New System.Windows.Forms.GroupBox()
        Me.RootLayout = New System.Windows.Forms.FlowLayoutPanel()
        Me.ExplanationLabel = New System.Windows.Forms.Label()
        Me.MigrateExistingCheckBox = New System.Windows.Forms.CheckBox()
        Me.SupplementalExplanationLabel = New System.Windows.Forms.Label()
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
        Me.RootContainer.Size = New System.Drawing.Size(575, 423)
        Me.RootContainer.TabIndex = 0
        Me.RootContainer.TabStop = False
        Me.RootContainer.Text = "Message Store Migration Options"
        '
        'RootLayout
        '
        Me.RootLayout.Controls.Add(Me.ExplanationLabel)
        Me.RootLayout.Controls.Add(Me.MigrateExistingCheckBox)
        Me.RootLayout.Controls.Add(Me.SupplementalExplanationLabel)
        Me.RootLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RootLayout.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.RootLayout.Location = New System.Drawing.Point(3, 16)
        Me.RootLayout.Name = "RootLayout"
        Me.RootLayout.Size = New System.Drawing.Size(569, 404)
        Me.RootLayout.TabIndex = 0
        '
        'ExplanationLabel
        '
        Me.ExplanationLabel.AutoSize = True
        Me.ExplanationLabel.Location = New System.Drawing.Point(3, 0)
        Me.ExplanationLabel.Name = "ExplanationLabel"
        Me.ExplanationLabel.Size = New System.Drawing.Size(561, 26)
        Me.ExplanationLabel.TabIndex = 0
        Me.ExplanationLabel.Text = "CylaTia allows you to migrate legacy inboxes automatically or to archive user " & _
            "passwords so that you may use a tool to migrate messages at a later date."
        '
        'MigrateExistingCheckBox
        '
        Me.MigrateExistingCheckBox.AutoSize = True
        Me.MigrateExistingCheckBox.Location = New System.Drawing.Point(3, 29)
        Me.MigrateExistingCheckBox.Name = "MigrateExistingCheckBox"
        Me.MigrateExistingCheckBox.Size = New System.Drawing.Size(277, 17)
        Me.MigrateExistingCheckBox.TabIndex = 1
        Me.MigrateExistingCheckBox.Text = "Migrate mailboxes that already exist under CylaTia"
        Me.MigrateExistingCheckBox.UseVisualStyleBackColor = True
        '
        'SupplementalExplanationLabel
        '
        Me.SupplementalExplanationLabel.AutoSize = True
        Me.SupplementalExplanationLabel.Location = New System.Drawing.Point(3, 49)
        Me.SupplementalExplanationLabel.Name = "SupplementalExplanationLabel"
        Me.SupplementalExplanationLabel.Size = New System.Drawing.Size(561, 26)
        Me.SupplementalExplanationLabel.TabIndex = 2
        Me.SupplementalExplanationLabel.Text = "Any mailbox migration that has been attempted before will not be performed again." & _
            " You must delete the users migration log file from the Config\Migrate directory i" & _
            "f you wish to migrate the user again."
        '
        'MessageStoreMigrationOptionsControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.RootContainer)
        Me.Name = "MessageStoreMigrationOptionsControl"
        Me.Size = New System.Drawing.Size(575, 423)
        Me.RootContainer.ResumeLayout(False)
        Me.RootLayout.ResumeLayout(False)
        Me.RootLayout.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RootContainer As System.Windows.Forms.GroupBox
    Friend WithEvents RootLayout As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents ExplanationLabel As System.Windows.Forms.Label
    Friend WithEvents MigrateExistingCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SupplementalExplanationLabel As System.Windows.Forms.Label

End Class
