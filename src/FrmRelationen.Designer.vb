<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmRelationen
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.DGVRelationen = New System.Windows.Forms.DataGridView()
        Me.SuspendLayout()
        '
        'DGVRelationen
        '
        Me.DGVRelationen.Name = "DGVRelationen"
        Me.DGVRelationen.TabIndex = 0
        Me.DGVRelationen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVRelationen.ReadOnly = True
        Me.DGVRelationen.AllowUserToAddRows = False
        Me.DGVRelationen.AllowUserToDeleteRows = False
        Me.DGVRelationen.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        '
        'FrmRelationen
        '
        Me.ClientSize = New System.Drawing.Size(420, 400)
        Me.Controls.Add(Me.DGVRelationen)
        Me.TopMost = True
        Me.Name = "FrmRelationen"
        Me.Text = "Relationen"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents DGVRelationen As System.Windows.Forms.DataGridView
End Class
