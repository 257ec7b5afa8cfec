Namespace Global.CylaTia.Forms

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class UserControlHostForm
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
            Me.ButtonsLayout = New System.Windows.Forms.FlowLayoutPanel()
            Me.CancelFormButton = New System.Windows.Forms.Button()
            Me.OKButton = New System.Windows.Forms.Button()
            Me.ButtonsLayout.SuspendLayout()
            Me.SuspendLayout()
            '
            'ButtonsLayout
            '
            Me.ButtonsLayout.Controls.Add(Me.CancelFormButton)
            Me.ButtonsLayout.Controls.Add(Me.OKButton)
            Me.ButtonsLayout.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.ButtonsLayout.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
            Me.ButtonsLayout.Location = New System.Drawing.Point(0, 233)
            Me.ButtonsLayout.Name = "ButtonsLayout"
            Me.ButtonsLayout.Size = New System.Drawing.Size(384, 29)
            Me.ButtonsLayout.TabIndex = 1
            '
            'CancelFormButton
            '
            Me.CancelFormButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.CancelFormButton.Location = New System.Drawing.Point(306, 3)
            Me.CancelFormButton.Name = "CancelFormButton"
            Me.CancelFormButton.Size = New System.Drawing.Size(75, 23)
            Me.CancelFormButton.TabIndex = 1
            Me.CancelFormButton.Text = "Cancel"
            Me.CancelFormButton.UseVisualStyleBackColor = True
            '
            'OKButton
            '
            Me.OKButton.Location = New System.Drawing.Point(225, 3)
            Me.OKButton.Name = "OKButton"
            Me.OKButton.Size = New System.Drawing.Size(75, 23)
            Me.OKButton.TabIndex = 0
            Me.OKButton.Text = "OK"
            Me.OKButton.UseVisualStyleBackColor = True
            '
            'UserControlHostForm
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(384, 262)
            Me.Controls.Add(Me.ButtonsLayout)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "UserControlHostForm"
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.ButtonsLayout.ResumeLayout(False)
            Me.ResumeLayout(False)

        End Sub
        Friend WithEvents ButtonsLayout As System.Windows.Forms.FlowLayoutPanel
        Friend WithEvents CancelFormButton As System.Windows.Forms.Button
        Friend WithEvents OKButton As System.Windows.Forms.Button

    End Class

End Namespace
