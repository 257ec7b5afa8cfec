<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MigrationStrategiesManagementControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides Dispose to clean up the component list.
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
        Me.MigrationStrategiesContainer = New System.Windows.Forms.GroupBox
        Me.RootLayout = New System.Windows.Forms.TableLayoutPanel
        Me.ButtonsLayout = New System.Windows.Forms.FlowLayoutPanel
        Me.DisableSelectedStrategiesButton = New System.Windows.Forms.Button
        Me.EnableSelectedStrategiesButton = New System.Windows.Forms.Button
        Me.DeleteSelectedStrategiesButton = New System.Windows.Forms.Button
        Me.EditSelectedStrategiesButton = New System.Windows.Forms.Button
        Me.MigrationStrategiesList = New System.Windows.Forms.ListView
        Me.ScopeColumn = New System.Windows.Forms.ColumnHeader
        Me.EnabledColumn = New System.Windows.Forms.ColumnHeader
        Me.StrategyColumn = New System.Windows.Forms.ColumnHeader
        Me.SourceColumn = New System.Windows.Forms.ColumnHeader
        Me.ProgressColumn = New System.Windows.Forms.ColumnHeader
        Me.MigrationStrategiesContainer.SuspendLayout()
        Me.RootLayout.SuspendLayout()
        Me.ButtonsLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'MigrationStrategiesContainer
        '
        Me.MigrationStrategiesContainer.Controls.Add(Me.RootLayout)
        Me.MigrationStrategiesContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MigrationStrategiesContainer.Location = New System.Drawing.Point(0, 0)
        Me.MigrationStrategiesContainer.Name = "MigrationStrategiesContainer"
        Me.MigrationStrategiesContainer.Size = New System.Drawing.Size(757, 558)
        Me.MigrationStrategiesContainer.TabIndex = 0
        Me.MigrationStrategiesContainer.TabStop = False
        Me.MigrationStrategiesContainer.Text = "Configured Migration Strategies"
        '
        'RootLayout
        '
        Me.RootLayout.ColumnCount = 1
        Me.RootLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.RootLayout.Controls.Add(Me.ButtonsLayout, 0, 1)
        Me.RootLayout.Controls.Add(Me.MigrationStrategiesList, 0, 0)
        Me.RootLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RootLayout.Location = New System.Drawing.Point(3, 16)
        Me.RootLayout.Name = "RootLayout"
        Me.RootLayout.RowCount = 2
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.RootLayout.Size = New System.Drawing.Size(751, 539)
        Me.RootLayout.TabIndex = 0
        '
        'ButtonsLayout
        '
        Me.ButtonsLayout.AutoSize = True
        Me.ButtonsLayout.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonsLayout.Controls.Add(Me.DisableSelectedStrategiesButton)
        Me.ButtonsLayout.Controls.Add(Me.EnableSelectedStrategiesButton)
        Me.ButtonsLayout.Controls.Add(Me.DeleteSelectedStrategiesButton)
        Me.ButtonsLayout.Controls.Add(Me.EditSelectedStrategiesButton)
        Me.ButtonsLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonsLayout.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.ButtonsLayout.Location = New System.Drawing.Point(3, 507)
        Me.ButtonsLayout.Name = "ButtonsLayout"
        Me.ButtonsLayout.Size = New System.Drawing.Size(745, 29)
        Me.ButtonsLayout.TabIndex = 0
        '
        'DisableSelectedStrategiesButton
        '
        Me.DisableSelectedStrategiesButton.Location = New System.Drawing.Point(667, 3)
        Me.DisableSelectedStrategiesButton.Name = "DisableSelectedStrategiesButton"
        Me.DisableSelectedStrategiesButton.Size = New System.Drawing.Size(75, 23)
        Me.DisableSelectedStrategiesButton.TabIndex = 0
        Me.DisableSelectedStrategiesButton.Text = "Disable"
        Me.DisableSelectedStrategiesButton.UseVisualStyleBackColor = True
        '
        'EnableSelectedStrategiesButton
        '
        Me.EnableSelectedStrategiesButton.Location = New System.Drawing.Point(586, 3)
        Me.EnableSelectedStrategiesButton.Name = "EnableSelectedStrategiesButton"
        Me.EnableSelectedStrategiesButton.Size = New System.Drawing.Size(75, 23)
        Me.EnableSelectedStrategiesButton.TabIndex = 1
        Me.EnableSelectedStrategiesButton.Text = "Enable"
        Me.EnableSelectedStrategiesButton.UseVisualStyleBackColor = True
        '
        'DeleteSelectedStrategiesButton
        '
        Me.DeleteSelectedStrategiesButton.Location = New System.Drawing.Point(505, 3)
        Me.DeleteSelectedStrategiesButton.Name = "DeleteSelectedStrategiesButton"
        Me.DeleteSelectedStrategiesButton.Size = New System.Drawing.Size(75, 23)
        Me.DeleteSelectedStrategiesButton.TabIndex = 2
        Me.DeleteSelectedStrategiesButton.Text = "Delete"
        Me.DeleteSelectedStrategiesButton.UseVisualStyleBackColor = True
        '
        'EditSelectedStrategiesButton
        '
        Me.EditSelectedStrategiesButton.Location = New System.Drawing.Point(424, 3)
        Me.EditSelectedStrategiesButton.Name = "EditSelectedStrategiesButton"
        Me.EditSelectedStrategiesButton.Size = New System.Drawing.Size(75, 23)
        Me.EditSelectedStrategiesButton.TabIndex = 3
        Me.EditSelectedStrategiesButton.Text = "Properties"
        Me.EditSelectedStrategiesButton.UseVisualStyleBackColor = True
        Me.EditSelectedStrategiesButton.Visible = False
        '
        'MigrationStrategiesList
        '
        Me.MigrationStrategiesList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ScopeColumn, Me.EnabledColumn, Me.StrategyColumn, Me.SourceColumn, Me.ProgressColumn})
        Me.MigrationStrategiesList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MigrationStrategiesList.FullRowSelect = True
        Me.MigrationStrategiesList.HideSelection = False
        Me.MigrationStrategiesList.Location = New System.Drawing.Point(3, 3)
        Me.MigrationStrategiesList.Name = "MigrationStrategiesList"
        Me.MigrationStrategiesList.Size = New System.Drawing.Size(745, 498)
        Me.MigrationStrategiesList.TabIndex = 1
        Me.MigrationStrategiesList.UseCompatibleStateImageBehavior = False
        Me.MigrationStrategiesList.View = System.Windows.Forms.View.Details
        '
        'ScopeColumn
        '
        Me.ScopeColumn.Text = "Scope"
        Me.ScopeColumn.Width = 180
        '
        'EnabledColumn
        '
        Me.EnabledColumn.Text = "Enabled"
        Me.EnabledColumn.Width = 80
        '
        'StrategyColumn
        '
        Me.StrategyColumn.Text = "Strategy"
        Me.StrategyColumn.Width = 80
        '
        'SourceColumn
        '
        Me.SourceColumn.Text = "Source"
        Me.SourceColumn.Width = 180
        '
        'ProgressColumn
        '
        Me.ProgressColumn.Text = "Progress"
        Me.ProgressColumn.Width = 80
        '
        'MigrationStrategiesManagementControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.MigrationStrategiesContainer)
        Me.Name = "MigrationStrategiesManagementControl"
        Me.Size = New System.Drawing.Size(757, 558)
        Me.MigrationStrategiesContainer.ResumeLayout(False)
        Me.RootLayout.ResumeLayout(False)
        Me.RootLayout.PerformLayout()
        Me.ButtonsLayout.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MigrationStrategiesContainer As System.Windows.Forms.GroupBox
    Friend WithEvents RootLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonsLayout As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents DisableSelectedStrategiesButton As System.Windows.Forms.Button
    Friend WithEvents MigrationStrategiesList As System.Windows.Forms.ListView
    Friend WithEvents ScopeColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents EnabledColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents EnableSelectedStrategiesButton As System.Windows.Forms.Button
    Friend WithEvents StrategyColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents SourceColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents ProgressColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents DeleteSelectedStrategiesButton As System.Windows.Forms.Button
    Friend WithEvents EditSelectedStrategiesButton As System.Windows.Forms.Button

End Class
