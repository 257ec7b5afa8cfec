<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MigrationQueueManagementControl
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
        Me.MigrationQueueContainer = New System.Windows.Forms.GroupBox
        Me.RootLayout = New System.Windows.Forms.TableLayoutPanel
        Me.ManagementButtonsLayout = New System.Windows.Forms.FlowLayoutPanel
        Me.QueueMailboxButton = New System.Windows.Forms.Button
        Me.CancelMailboxButton = New System.Windows.Forms.Button
        Me.MigrationQueueControl = New MigrationQueueControl
        Me.MailboxActivityButton = New System.Windows.Forms.Button
        Me.MigrationQueueContainer.SuspendLayout()
        Me.RootLayout.SuspendLayout()
        Me.ManagementButtonsLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'MigrationQueueContainer
        '
        Me.MigrationQueueContainer.Controls.Add(Me.RootLayout)
        Me.MigrationQueueContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MigrationQueueContainer.Location = New System.Drawing.Point(0, 0)
        Me.MigrationQueueContainer.Name = "MigrationQueueContainer"
        Me.MigrationQueueContainer.Size = New System.Drawing.Size(716, 434)
        Me.MigrationQueueContainer.TabIndex = 0
        Me.MigrationQueueContainer.TabStop = False
        Me.MigrationQueueContainer.Text = "Migration Queue"
        '
        'RootLayout
        '
        Me.RootLayout.ColumnCount = 1
        Me.RootLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.RootLayout.Controls.Add(Me.ManagementButtonsLayout, 0, 1)
        Me.RootLayout.Controls.Add(Me.MigrationQueueControl, 0, 0)
        Me.RootLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RootLayout.Location = New System.Drawing.Point(3, 16)
        Me.RootLayout.Name = "RootLayout"
        Me.RootLayout.RowCount = 2
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.RootLayout.Size = New System.Drawing.Size(710, 415)
        Me.RootLayout.TabIndex = 0
        '
        'ManagementButtonsLayout
        '
        Me.ManagementButtonsLayout.Controls.Add(Me.QueueMailboxButton)
        Me.ManagementButtonsLayout.Controls.Add(Me.CancelMailboxButton)
        Me.ManagementButtonsLayout.Controls.Add(Me.MailboxActivityButton)
        Me.ManagementButtonsLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ManagementButtonsLayout.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.ManagementButtonsLayout.Location = New System.Drawing.Point(3, 382)
        Me.ManagementButtonsLayout.Name = "ManagementButtonsLayout"
        Me.ManagementButtonsLayout.Size = New System.Drawing.Size(704, 30)
        Me.ManagementButtonsLayout.TabIndex = 0
        '
        'QueueMailboxButton
        '
        Me.QueueMailboxButton.Location = New System.Drawing.Point(601, 3)
        Me.QueueMailboxButton.Name = "QueueMailboxButton"
        Me.QueueMailboxButton.Size = New System.Drawing.Size(100, 23)
        Me.QueueMailboxButton.TabIndex = 0
        Me.QueueMailboxButton.Text = "Queue Mailbox..."
        Me.QueueMailboxButton.UseVisualStyleBackColor = True
        '
        'CancelMailboxButton
        '
        Me.CancelMailboxButton.Location = New System.Drawing.Point(495, 3)
        Me.CancelMailboxButton.Name = "CancelMailboxButton"
        Me.CancelMailboxButton.Size = New System.Drawing.Size(100, 23)
        Me.CancelMailboxButton.TabIndex = 1
        Me.CancelMailboxButton.Text = "Cancel Mailbox"
        Me.CancelMailboxButton.UseVisualStyleBackColor = True
        '
        'MigrationQueueControl
        '
        Me.MigrationQueueControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MigrationQueueControl.Filter = Global.CylaTia.Migration.[Interface].MigrationQueueControl.FilterSetting.InProgressAndQueued
        Me.MigrationQueueControl.Location = New System.Drawing.Point(3, 3)
        Me.MigrationQueueControl.Name = "MigrationQueueControl"
        Me.MigrationQueueControl.Queue = Nothing
        Me.MigrationQueueControl.Size = New System.Drawing.Size(704, 373)
        Me.MigrationQueueControl.TabIndex = 1
        '
        'MailboxActivityButton
        '
        Me.MailboxActivityButton.Location = New System.Drawing.Point(389, 3)
        Me.MailboxActivityButton.Name = "MailboxActivityButton"
        Me.MailboxActivityButton.Size = New System.Drawing.Size(100, 23)
        Me.MailboxActivityButton.TabIndex = 2
        Me.MailboxActivityButton.Text = "Activity"
        Me.MailboxActivityButton.UseVisualStyleBackColor = True
        '
        'MigrationQueueManagementControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.MigrationQueueContainer)
        Me.Name = "MigrationQueueManagementControl"
        Me.Size = New System.Drawing.Size(716, 434)
        Me.MigrationQueueContainer.ResumeLayout(False)
        Me.RootLayout.ResumeLayout(False)
        Me.ManagementButtonsLayout.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MigrationQueueContainer As System.Windows.Forms.GroupBox
    Friend WithEvents RootLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ManagementButtonsLayout As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents QueueMailboxButton As System.Windows.Forms.Button
    Friend WithEvents CancelMailboxButton As System.Windows.Forms.Button
    Friend WithEvents MigrationQueueControl As MigrationQueueControl
    Friend WithEvents MailboxActivityButton As System.Windows.Forms.Button

End Class
