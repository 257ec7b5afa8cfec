<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ClosingControl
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
        Me.ClosingMessage = New System.Windows.Forms.Label
        Me.RootLayout = New System.Windows.Forms.TableLayoutPanel
        Me.UncancellableOperationsMessage = New System.Windows.Forms.Label
        Me.RootLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'ClosingMessage
        '
        Me.ClosingMessage.AutoSize = True
        Me.ClosingMessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ClosingMessage.Location = New System.Drawing.Point(3, 0)
        Me.ClosingMessage.Name = "ClosingMessage"
        Me.ClosingMessage.Size = New System.Drawing.Size(356, 50)
        Me.ClosingMessage.TabIndex = 0
        Me.ClosingMessage.Text = "Cancelling active migration operations. This Migration Centre will close when th" & _
            "ey terminate. Please wait..."
        Me.ClosingMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RootLayout
        '
        Me.RootLayout.ColumnCount = 1
        Me.RootLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.RootLayout.Controls.Add(Me.ClosingMessage, 0, 0)
        Me.RootLayout.Controls.Add(Me.UncancellableOperationsMessage, 0, 1)
        Me.RootLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RootLayout.Location = New System.Drawing.Point(0, 0)
        Me.RootLayout.Name = "RootLayout"
        Me.RootLayout.RowCount = 2
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.RootLayout.Size = New System.Drawing.Size(362, 101)
        Me.RootLayout.TabIndex = 1
        '
        'UncancellableOperationsMessage
        '
        Me.UncancellableOperationsMessage.AutoSize = True
        Me.UncancellableOperationsMessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UncancellableOperationsMessage.Location = New System.Drawing.Point(3, 50)
        Me.UncancellableOperationsMessage.Name = "UncancellableOperationsMessage"
        Me.UncancellableOperationsMessage.Size = New System.Drawing.Size(356, 51)
        Me.UncancellableOperationsMessage.TabIndex = 1
        Me.UncancellableOperationsMessage.Text = "Note that some of the active migration operations cannot be cancelled. Please wai" & _
            "t for them to finish. This may take a long time."
        Me.UncancellableOperationsMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ClosingControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.RootLayout)
        Me.Name = "ClosingControl"
        Me.Size = New System.Drawing.Size(362, 101)
        Me.RootLayout.ResumeLayout(False)
        Me.RootLayout.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ClosingMessage As System.Windows.Forms.Label
    Friend WithEvents RootLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents UncancellableOperationsMessage As System.Windows.Forms.Label

End Class
