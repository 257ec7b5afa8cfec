<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MigrationWizardList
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
        Me.WizardsList = New System.Windows.Forms.ListView()
        Me.WizardColumn = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SuspendLayout()
        '
        'WizardsList
        '
        Me.WizardsList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.WizardColumn})
        Me.WizardsList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WizardsList.FullRowSelect = True
        Me.WizardsList.HideSelection = False
        Me.WizardsList.Location = New System.Drawing.Point(0, 0)
        Me.WizardsList.MultiSelect = False
        Me.WizardsList.Name = "WizardsList"
        Me.WizardsList.Size = New System.Drawing.Size(559, 279)
        Me.WizardsList.TabIndex = 0
        Me.WizardsList.UseCompatibleStateImageBehavior = False
        Me.WizardsList.View = System.Windows.Forms.View.Details
        '
        'WizardColumn
        '
        Me.WizardColumn.Text = "Migration Wizard"
        Me.WizardColumn.Width = 400
        '
        'MigrationWizardList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.WizardsList)
        Me.Name = "MigrationWizardList"
        Me.Size = New System.Drawing.Size(559, 279)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents WizardsList As System.Windows.Forms.ListView
    Friend WithEvents WizardColumn As System.Windows.Forms.ColumnHeader

End Class
