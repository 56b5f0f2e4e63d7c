<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HelpShowForm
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GridHelp = New System.Windows.Forms.DataGridView()
        CType(Me.GridHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridHelp
        '
        Me.GridHelp.AllowUserToAddRows = False
        Me.GridHelp.AllowUserToDeleteRows = False
        Me.GridHelp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridHelp.MultiSelect = False
        Me.GridHelp.Name = "GridHelp"
        Me.GridHelp.ReadOnly = True
        Me.GridHelp.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GridHelp.TabIndex = 0
        '
        'HelpShowForm
        '
        Me.ClientSize = New System.Drawing.Size(420, 300)
        Me.Controls.Add(Me.GridHelp)
        Me.KeyPreview = True
        Me.Name = "HelpShowForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Help"
        CType(Me.GridHelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GridHelp As System.Windows.Forms.DataGridView
End Class
