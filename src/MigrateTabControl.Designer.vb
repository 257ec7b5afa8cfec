<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MigrateTabControl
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MigrateTabControl))
        Me.RootLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.ExplanationLabel = New System.Windows.Forms.Label()
        Me.MigrationWizardList = New MigrationWizardList()
        Me.ButtonsLayout = New System.Windows.Forms.FlowLayoutPanel()
        Me.LaunchMigrationWizardButton = New System.Windows.Forms.Button()
        Me.RootLayout.SuspendLayout()
        Me.ButtonsLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'RootLayout
        '
        Me.RootLayout.ColumnCount = 1
        Me.RootLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.RootLayout.Controls.Add(Me.ExplanationLabel, 0, 0)
        Me.RootLayout.Controls.Add(Me.MigrationWizardList, 0, 1)
        Me.RootLayout.Controls.Add(Me.ButtonsLayout, 0, 2)
        Me.RootLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RootLayout.Location = New System.Drawing.Point(0, 0)
        Me.RootLayout.Name = "RootLayout"
        Me.RootLayout.RowCount = 3
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.RootLayout.Size = New System.Drawing.Size(565, 375)
        Me.RootLayout.TabIndex = 0
        '
        'ExplanationLabel
        '
        Me.ExplanationLabel.AutoSize = True
        Me.ExplanationLabel.Location = New System.Drawing.Point(3, 5)
        Me.ExplanationLabel.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.ExplanationLabel.Name = "ExplanationLabel"
        Me.ExplanationLabel.Size = New System.Drawing.Size(505, 52)
        Me.ExplanationLabel.TabIndex = 0
        Me.ExplanationLabel.Text = resources.GetString("ExplanationLabel.Text")
        '
        'MigrationWizardList
        '
        Me.MigrationWizardList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MigrationWizardList.Location = New System.Drawing.Point(3, 65)
        Me.MigrationWizardList.Name = "MigrationWizardList"
        Me.MigrationWizardList.SelectedWizard = Nothing
        Me.MigrationWizardList.Size = New System.Drawing.Size(559, 279)
        Me.MigrationWizardList.TabIndex = 1
        '
        'ButtonsLayout
        '
        Me.ButtonsLayout.Controls.Add(Me.LaunchMigrationWizardButton)
        Me.ButtonsLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonsLayout.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.ButtonsLayout.Location = New System.Drawing.Point(0, 347)
        Me.ButtonsLayout.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonsLayout.Name = "ButtonsLayout"
        Me.ButtonsLayout.Size = New System.Drawing.Size(565, 28)
        Me.ButtonsLayout.TabIndex = 3
        '
        'LaunchMigrationWizardButton
        '
        Me.LaunchMigrationWizardButton.AutoSize = True
        Me.LaunchMigrationWizardButton.Enabled = False
        Me.LaunchMigrationWizardButton.Location = New System.Drawing.Point(418, 3)
        Me.LaunchMigrationWizardButton.Name = "LaunchMigrationWizardButton"
        Me.LaunchMigrationWizardButton.Size = New System.Drawing.Size(144, 23)
        Me.LaunchMigrationWizardButton.TabIndex = 2
        Me.LaunchMigrationWizardButton.Text = "Launch Migration Wizard..."
        Me.LaunchMigrationWizardButton.UseVisualStyleBackColor = True
        '
        'MigrateTabControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.RootLayout)
        Me.Name = "MigrateTabControl"
        Me.Size = New System.Drawing.Size(565, 375)
        Me.RootLayout.ResumeLayout(False)
        Me.RootLayout.PerformLayout()
        Me.ButtonsLayout.ResumeLayout(False)
        Me.ButtonsLayout.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RootLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ExplanationLabel As System.Windows.Forms.Label
    Friend WithEvents MigrationWizardList As CylaTia.Migration.[Interface].MigrationWizardList
    Friend WithEvents LaunchMigrationWizardButton As System.Windows.Forms.Button
    Friend WithEvents ButtonsLayout As System.Windows.Forms.FlowLayoutPanel

End Class
