<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AdvancedTabControl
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
        Me.RootLayout = New System.Windows.Forms.TableLayoutPanel
        Me.ButtonsLayout = New System.Windows.Forms.FlowLayoutPanel
        Me.ApplyChangesButton = New System.Windows.Forms.Button
        Me.AdvancedAutomaticMigrationConfigurationControl = New CylaTia.Migration.[Interface].AdvancedAutomaticMigrationConfigurationControl
        Me.RootLayout.SuspendLayout()
        Me.ButtonsLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'RootLayout
        '
        Me.RootLayout.ColumnCount = 1
        Me.RootLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.RootLayout.Controls.Add(Me.AdvancedAutomaticMigrationConfigurationControl, 0, 0)
        Me.RootLayout.Controls.Add(Me.ButtonsLayout, 0, 1)
        Me.RootLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RootLayout.Location = New System.Drawing.Point(0, 0)
        Me.RootLayout.Name = "RootLayout"
        Me.RootLayout.RowCount = 2
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.RootLayout.Size = New System.Drawing.Size(625, 419)
        Me.RootLayout.TabIndex = 0
        '
        'ButtonsLayout
        '
        Me.ButtonsLayout.AutoSize = True
        Me.ButtonsLayout.Controls.Add(Me.ApplyChangesButton)
        Me.ButtonsLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonsLayout.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.ButtonsLayout.Location = New System.Drawing.Point(3, 387)
        Me.ButtonsLayout.Name = "ButtonsLayout"
        Me.ButtonsLayout.Size = New System.Drawing.Size(619, 29)
        Me.ButtonsLayout.TabIndex = 1
        '
        'ApplyChangesButton
        '
        Me.ApplyChangesButton.Location = New System.Drawing.Point(541, 3)
        Me.ApplyChangesButton.Name = "ApplyChangesButton"
        Me.ApplyChangesButton.Size = New System.Drawing.Size(75, 23)
        Me.ApplyChangesButton.TabIndex = 0
        Me.ApplyChangesButton.Text = "Apply"
        Me.ApplyChangesButton.UseVisualStyleBackColor = True
        '
        'AdvancedAutomaticMigrationConfigurationControl
        '
        Me.AdvancedAutomaticMigrationConfigurationControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AdvancedAutomaticMigrationConfigurationControl.Location = New System.Drawing.Point(3, 3)
        Me.AdvancedAutomaticMigrationConfigurationControl.Name = "AdvancedAutomaticMigrationConfigurationControl"
        Me.AdvancedAutomaticMigrationConfigurationControl.Size = New System.Drawing.Size(619, 378)
        Me.AdvancedAutomaticMigrationConfigurationControl.TabIndex = 0
        '
        'AdvancedTabControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.RootLayout)
        Me.Name = "AdvancedTabControl"
        Me.Size = New System.Drawing.Size(625, 419)
        Me.RootLayout.ResumeLayout(False)
        Me.RootLayout.PerformLayout()
        Me.ButtonsLayout.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RootLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents AdvancedAutomaticMigrationConfigurationControl As CylaTia.Migration.[Interface].AdvancedAutomaticMigrationConfigurationControl
    Friend WithEvents ButtonsLayout As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents ApplyChangesButton As System.Windows.Forms.Button

End Class
