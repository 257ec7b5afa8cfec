<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MigrationQueueControl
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
        Me.components = New System.ComponentModel.Container()
        Me.RootLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.FilterControl = New System.Windows.Forms.ComboBox()
        Me.FilterLabel = New System.Windows.Forms.Label()
        Me.MigrationQueueList = New System.Windows.Forms.ListView()
        Me.PostofficeColumn = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.MailboxColumn = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.StatusColumn = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ProgressColumn = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.RefreshAutomaticallyCheckbox = New System.Windows.Forms.CheckBox()
        Me.RefreshTimer = New System.Windows.Forms.Timer(Me.components)
        Me.RootLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'RootLayout
        '
        Me.RootLayout.ColumnCount = 3
        Me.RootLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.RootLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.RootLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 250.0!))
        Me.RootLayout.Controls.Add(Me.FilterControl, 2, 0)
        Me.RootLayout.Controls.Add(Me.FilterLabel, 1, 0)
        Me.RootLayout.Controls.Add(Me.MigrationQueueList, 0, 1)
        Me.RootLayout.Controls.Add(Me.RefreshAutomaticallyCheckbox, 0, 0)
        Me.RootLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RootLayout.Location = New System.Drawing.Point(0, 0)
        Me.RootLayout.Name = "RootLayout"
        Me.RootLayout.RowCount = 2
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.RootLayout.Size = New System.Drawing.Size(684, 426)
        Me.RootLayout.TabIndex = 0
        '
        'FilterControl
        '
        Me.FilterControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FilterControl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FilterControl.FormattingEnabled = True
        Me.FilterControl.Items.AddRange(New Object() {"Active and Queued", "Completed", "All"})
        Me.FilterControl.Location = New System.Drawing.Point(437, 3)
        Me.FilterControl.Name = "FilterControl"
        Me.FilterControl.Size = New System.Drawing.Size(244, 21)
        Me.FilterControl.TabIndex = 1
        '
        'FilterLabel
        '
        Me.FilterLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FilterLabel.Location = New System.Drawing.Point(387, 0)
        Me.FilterLabel.Name = "FilterLabel"
        Me.FilterLabel.Size = New System.Drawing.Size(44, 26)
        Me.FilterLabel.TabIndex = 2
        Me.FilterLabel.Text = "Show:"
        Me.FilterLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MigrationQueueList
        '
        Me.MigrationQueueList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.PostofficeColumn, Me.MailboxColumn, Me.StatusColumn, Me.ProgressColumn})
        Me.RootLayout.SetColumnSpan(Me.MigrationQueueList, 3)
        Me.MigrationQueueList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MigrationQueueList.FullRowSelect = True
        Me.MigrationQueueList.HideSelection = False
        Me.MigrationQueueList.Location = New System.Drawing.Point(3, 29)
        Me.MigrationQueueList.Name = "MigrationQueueList"
        Me.MigrationQueueList.ShowItemToolTips = True
        Me.MigrationQueueList.Size = New System.Drawing.Size(678, 394)
        Me.MigrationQueueList.TabIndex = 3
        Me.MigrationQueueList.UseCompatibleStateImageBehavior = False
        Me.MigrationQueueList.View = System.Windows.Forms.View.Details
        '
        'PostofficeColumn
        '
        Me.PostofficeColumn.Text = "Postoffice"
        Me.PostofficeColumn.Width = 160
        '
        'MailboxColumn
        '
        Me.MailboxColumn.Text = "Mailbox"
        Me.MailboxColumn.Width = 160
        '
        'StatusColumn
        '
        Me.StatusColumn.Text = "Status"
        Me.StatusColumn.Width = 100
        '
        'ProgressColumn
        '
        Me.ProgressColumn.Text = "Progress"
        Me.ProgressColumn.Width = 200
        '
        'RefreshAutomaticallyCheckbox
        '
        Me.RefreshAutomaticallyCheckbox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RefreshAutomaticallyCheckbox.Location = New System.Drawing.Point(3, 3)
        Me.RefreshAutomaticallyCheckbox.Name = "RefreshAutomaticallyCheckbox"
        Me.RefreshAutomaticallyCheckbox.Size = New System.Drawing.Size(378, 20)
        Me.RefreshAutomaticallyCheckbox.TabIndex = 4
        Me.RefreshAutomaticallyCheckbox.Text = "Refresh Automatically"
        Me.RefreshAutomaticallyCheckbox.UseVisualStyleBackColor = True
        '
        'RefreshTimer
        '
        Me.RefreshTimer.Interval = 5000
        '
        'MigrationQueueControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.RootLayout)
        Me.Name = "MigrationQueueControl"
        Me.Size = New System.Drawing.Size(684, 426)
        Me.RootLayout.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RootLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents FilterControl As System.Windows.Forms.ComboBox
    Friend WithEvents FilterLabel As System.Windows.Forms.Label
    Friend WithEvents MigrationQueueList As System.Windows.Forms.ListView
    Friend WithEvents PostofficeColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents MailboxColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents StatusColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents ProgressColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents RefreshAutomaticallyCheckbox As System.Windows.Forms.CheckBox
    Friend WithEvents RefreshTimer As System.Windows.Forms.Timer

End Class
