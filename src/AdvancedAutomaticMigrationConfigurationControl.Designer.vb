<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AdvancedAutomaticMigrationConfigurationControl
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
        Me.DelayedEffectNotice = New System.Windows.Forms.Label
        Me.MailboxCreationOptionsControl = New CylaTia.Migration.[Interface].MailboxCreationOptionsControl
        Me.MessageStoreMigrationOptionsControl = New CylaTia.Migration.[Interface].MessageStoreMigrationOptionsControl
        Me.RootLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'RootLayout
        '
        Me.RootLayout.ColumnCount = 1
        Me.RootLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.RootLayout.Controls.Add(Me.MailboxCreationOptionsControl, 0, 0)
        Me.RootLayout.Controls.Add(Me.MessageStoreMigrationOptionsControl, 0, 1)
        Me.RootLayout.Controls.Add(Me.DelayedEffectNotice, 0, 2)
        Me.RootLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RootLayout.Location = New System.Drawing.Point(0, 0)
        Me.RootLayout.Name = "RootLayout"
        Me.RootLayout.RowCount = 3
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.RootLayout.Size = New System.Drawing.Size(540, 296)
        Me.RootLayout.TabIndex = 0
        '
        'DelayedEffectNotice
        '
        Me.DelayedEffectNotice.AutoSize = True
        Me.DelayedEffectNotice.ForeColor = System.Drawing.Color.DarkRed
        Me.DelayedEffectNotice.Location = New System.Drawing.Point(3, 282)
        Me.DelayedEffectNotice.Name = "DelayedEffectNotice"
        Me.DelayedEffectNotice.Size = New System.Drawing.Size(426, 13)
        Me.DelayedEffectNotice.TabIndex = 2
        Me.DelayedEffectNotice.Text = "NOTE: Any changes you make to this configuration will not take effect for up to a" & _
            " minute."
        '
        'MailboxCreationOptionsControl
        '
        Me.MailboxCreationOptionsControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MailboxCreationOptionsControl.Location = New System.Drawing.Point(3, 3)
        Me.MailboxCreationOptionsControl.Name = "MailboxCreationOptionsControl"
        Me.MailboxCreationOptionsControl.Size = New System.Drawing.Size(534, 163)
        Me.MailboxCreationOptionsControl.TabIndex = 0
        '
        'MessageStoreMigrationOptionsControl
        '
        Me.MessageStoreMigrationOptionsControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MessageStoreMigrationOptionsControl.Location = New System.Drawing.Point(3, 172)
        Me.MessageStoreMigrationOptionsControl.Name = "MessageStoreMigrationOptionsControl"
        Me.MessageStoreMigrationOptionsControl.Size = New System.Drawing.Size(534, 107)
        Me.MessageStoreMigrationOptionsControl.TabIndex = 1
        '
        'AdvancedAutomaticMigrationConfigurationControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.RootLayout)
        Me.Name = "AdvancedAutomaticMigrationConfigurationControl"
        Me.Size = New System.Drawing.Size(540, 296)
        Me.RootLayout.ResumeLayout(False)
        Me.RootLayout.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RootLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents MailboxCreationOptionsControl As CylaTia.Migration.[Interface].MailboxCreationOptionsControl
    Friend WithEvents MessageStoreMigrationOptionsControl As CylaTia.Migration.[Interface].MessageStoreMigrationOptionsControl
    Friend WithEvents DelayedEffectNotice As System.Windows.Forms.Label

End Class
