<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmEinstReorgFBSql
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
        Me.PanelSQLFreischaltung = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'PanelSQLFreischaltung
        '
        Me.PanelSQLFreischaltung.Location = New System.Drawing.Point(10, 10)
        Me.PanelSQLFreischaltung.Name = "PanelSQLFreischaltung"
        Me.PanelSQLFreischaltung.Size = New System.Drawing.Size(24, 24)
        Me.PanelSQLFreischaltung.TabIndex = 0
        Me.PanelSQLFreischaltung.BackColor = System.Drawing.Color.LightPink
        '
        'FrmEinstReorgFBSql
        '
        Me.ClientSize = New System.Drawing.Size(900, 600)
        Me.Controls.Add(Me.PanelSQLFreischaltung)
        Me.Name = "FrmEinstReorgFBSql"
        Me.Text = "Firebird Datenbank"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents PanelSQLFreischaltung As System.Windows.Forms.Panel
End Class
