<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MigrationCentreForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MigrationCentreForm))
        Me.MigrationCentreTabControl = New System.Windows.Forms.TabControl()
        Me.MigrateTab = New System.Windows.Forms.TabPage()
        Me.MigrationStrategiesManagementTab = New System.Windows.Forms.TabPage()
        Me.MonitorTab = New System.Windows.Forms.TabPage()
        Me.AdvancedTab = New System.Windows.Forms.TabPage()
        Me.MigrateTabControl = New CylaTia.Migration.[Interface].MigrateTabControl()
        Me.MigrationStrategiesManagementControl = New CylaTia.Migration.[Interface].MigrationStrategiesManagementControl()
        Me.MigrationQueueManagementControl = New CylaTia.Migration.[Interface].MigrationQueueManagementControl()
        Me.AdvancedTabControl = New CylaTia.Migration.[Interface].AdvancedTabControl()
        Me.MigrationCentreTabControl.SuspendLayout()
        Me.MigrateTab.SuspendLayout()
        Me.MigrationStrategiesManagementTab.SuspendLayout()
        Me.MonitorTab.SuspendLayout()
        Me.AdvancedTab.SuspendLayout()
        Me.SuspendLayout()
        '
        'MigrationCentreTabControl
        '
        Me.MigrationCentreTabControl.Controls.Add(Me.MigrateTab)
        Me.MigrationCentreTabControl.Controls.Add(Me.MigrationStrategiesManagementTab)
        Me.MigrationCentreTabControl.Controls.Add(Me.MonitorTab)
        Me.MigrationCentreTabControl.Controls.Add(Me.AdvancedTab)
        Me.MigrationCentreTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MigrationCentreTabControl.Location = New System.Drawing.Point(3, 3)
        Me.MigrationCentreTabControl.Name = "MigrationCentreTabControl"
        Me.MigrationCentreTabControl.SelectedIndex = 0
        Me.MigrationCentreTabControl.Size = New System.Drawing.Size(675, 548)
        Me.MigrationCentreTabControl.TabIndex = 2
        '
        'MigrateTab
        '
        Me.MigrateTab.Controls.Add(Me.MigrateTabControl)
        Me.MigrateTab.Location = New System.Drawing.Point(4, 22)
        Me.MigrateTab.Name = "MigrateTab"
        Me.MigrateTab.Padding = New System.Windows.Forms.Padding(3)
        Me.MigrateTab.Size = New System.Drawing.Size(667, 522)
        Me.MigrateTab.TabIndex = 0
        Me.MigrateTab.Text = "Migrate"
        Me.MigrateTab.UseVisualStyleBackColor = True
        '
        'MigrationStrategiesManagementTab
        '
        Me.MigrationStrategiesManagementTab.Controls.Add(Me.MigrationStrategiesManagementControl)
        Me.MigrationStrategiesManagementTab.Location = New System.Drawing.Point(4, 22)
        Me.MigrationStrategiesManagementTab.Name = "MigrationStrategiesManagementTab"
        Me.MigrationStrategiesManagementTab.Size = New System.Drawing.Size(667, 522)
        Me.MigrationStrategiesManagementTab.TabIndex = 2
        Me.MigrationStrategiesManagementTab.Text = "Manage Migration Strategies"
        Me.MigrationStrategiesManagementTab.UseVisualStyleBackColor = True
        '
        'MonitorTab
        '
        Me.MonitorTab.Controls.Add(Me.MigrationQueueManagementControl)
        Me.MonitorTab.Location = New System.Drawing.Point(4, 22)
        Me.MonitorTab.Name = "MonitorTab"
        Me.MonitorTab.Padding = New System.Windows.Forms.Padding(3)
        Me.MonitorTab.Size = New System.Drawing.Size(667, 522)
        Me.MonitorTab.TabIndex = 1
        Me.MonitorTab.Text = "Monitor"
        Me.MonitorTab.UseVisualStyleBackColor = True
        '
        'AdvancedTab
        '
        Me.AdvancedTab.Controls.Add(Me.AdvancedTabControl)
        Me.AdvancedTab.Location = New System.Drawing.Point(4, 22)
        Me.AdvancedTab.Name = "AdvancedTab"
        Me.AdvancedTab.Padding = New System.Windows.Forms.Padding(3)
        Me.AdvancedTab.Size = New System.Drawing.Size(667, 522)
        Me.AdvancedTab.TabIndex = 3
        Me.AdvancedTab.Text = "Advanced"
        Me.AdvancedTab.UseVisualStyleBackColor = True
        '
        'MigrateTabControl
        '
        Me.MigrateTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MigrateTabControl.Location = New System.Drawing.Point(3, 3)
        Me.MigrateTabControl.Name = "MigrateTabControl"
        Me.MigrateTabControl.Queue = Nothing
        Me.MigrateTabControl.Size = New System.Drawing.Size(661, 516)
        Me.MigrateTabControl.TabIndex = 0
        '
        'MigrationStrategiesManagementControl
        '
        Me.MigrationStrategiesManagementControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MigrationStrategiesManagementControl.Location = New System.Drawing.Point(0, 0)
        Me.MigrationStrategiesManagementControl.Name = "MigrationStrategiesManagementControl"
        Me.MigrationStrategiesManagementControl.Queue = Nothing
        Me.MigrationStrategiesManagementControl.Size = New System.Drawing.Size(667, 522)
        Me.MigrationStrategiesManagementControl.TabIndex = 0
        '
        'MigrationQueueManagementControl
        '
        Me.MigrationQueueManagementControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MigrationQueueManagementControl.Location = New System.Drawing.Point(3, 3)
        Me.MigrationQueueManagementControl.Name = "MigrationQueueManagementControl"
        Me.MigrationQueueManagementControl.Queue = Nothing
        Me.MigrationQueueManagementControl.Size = New System.Drawing.Size(661, 516)
        Me.MigrationQueueManagementControl.TabIndex = 0
        '
        'AdvancedTabControl
        '
        Me.AdvancedTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AdvancedTabControl.Location = New System.Drawing.Point(3, 3)
        Me.AdvancedTabControl.Name = "AdvancedTabControl"
        Me.AdvancedTabControl.Size = New System.Drawing.Size(661, 516)
        Me.AdvancedTabControl.TabIndex = 0
        '
        'MigrationCentreForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(681, 554)
        Me.Controls.Add(Me.MigrationCentreTabControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MigrationCentreForm"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Text = "CylaTia Migration Centre"
        Me.MigrationCentreTabControl.ResumeLayout(False)
        Me.MigrateTab.ResumeLayout(False)
        Me.MigrationStrategiesManagementTab.ResumeLayout(False)
        Me.MonitorTab.ResumeLayout(False)
        Me.AdvancedTab.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MigrationQueueManagementControl As MigrationQueueManagementControl
    Friend WithEvents MigrationCentreTabControl As System.Windows.Forms.TabControl
    Friend WithEvents MigrateTab As System.Windows.Forms.TabPage
    Friend WithEvents MonitorTab As System.Windows.Forms.TabPage
    Friend WithEvents MigrateTabControl As MigrateTabControl
    Friend WithEvents MigrationStrategiesManagementTab As System.Windows.Forms.TabPage
    Friend WithEvents MigrationStrategiesManagementControl As MigrationStrategiesManagementControl
    Friend WithEvents AdvancedTab As System.Windows.Forms.TabPage
    Friend WithEvents AdvancedTabControl As CylaTia.Migration.[Interface].AdvancedTabControl

End Class
