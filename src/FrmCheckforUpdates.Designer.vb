<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmCheckforUpdates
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
        Me.lblAktuelleVersion = New System.Windows.Forms.Label()
        Me.lblNeuesteVersion = New System.Windows.Forms.Label()
        Me.lblErgebnis = New System.Windows.Forms.Label()
        Me.cmdChangelog = New System.Windows.Forms.Button()
        Me.cmdSchliessen = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblAktuelleVersion
        '
        Me.lblAktuelleVersion.Location = New System.Drawing.Point(15, 15)
        Me.lblAktuelleVersion.Name = "lblAktuelleVersion"
        Me.lblAktuelleVersion.Size = New System.Drawing.Size(390, 18)
        Me.lblAktuelleVersion.TabIndex = 0
        '
        'lblNeuesteVersion
        '
        Me.lblNeuesteVersion.Location = New System.Drawing.Point(15, 38)
        Me.lblNeuesteVersion.Name = "lblNeuesteVersion"
        Me.lblNeuesteVersion.Size = New System.Drawing.Size(390, 18)
        Me.lblNeuesteVersion.TabIndex = 1
        '
        'lblErgebnis
        '
        Me.lblErgebnis.Location = New System.Drawing.Point(15, 64)
        Me.lblErgebnis.Name = "lblErgebnis"
        Me.lblErgebnis.Size = New System.Drawing.Size(390, 36)
        Me.lblErgebnis.TabIndex = 2
        '
        'cmdChangelog
        '
        Me.cmdChangelog.Location = New System.Drawing.Point(140, 112)
        Me.cmdChangelog.Name = "cmdChangelog"
        Me.cmdChangelog.Size = New System.Drawing.Size(170, 27)
        Me.cmdChangelog.TabIndex = 3
        Me.cmdChangelog.Text = "&Änderungen ansehen"
        '
        'cmdSchliessen
        '
        Me.cmdSchliessen.Location = New System.Drawing.Point(320, 112)
        Me.cmdSchliessen.Name = "cmdSchliessen"
        Me.cmdSchliessen.Size = New System.Drawing.Size(85, 27)
        Me.cmdSchliessen.TabIndex = 4
        Me.cmdSchliessen.Text = "Schließen"
        Me.cmdSchliessen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'FrmCheckforUpdates
        '
        Me.ClientSize = New System.Drawing.Size(420, 150)
        Me.Controls.Add(Me.lblAktuelleVersion)
        Me.Controls.Add(Me.lblNeuesteVersion)
        Me.Controls.Add(Me.lblErgebnis)
        Me.Controls.Add(Me.cmdChangelog)
        Me.Controls.Add(Me.cmdSchliessen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "FrmCheckforUpdates"
        Me.Text = "Neue Programmversion"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblAktuelleVersion As System.Windows.Forms.Label
    Friend WithEvents lblNeuesteVersion As System.Windows.Forms.Label
    Friend WithEvents lblErgebnis As System.Windows.Forms.Label
    Friend WithEvents cmdChangelog As System.Windows.Forms.Button
    Friend WithEvents cmdSchliessen As System.Windows.Forms.Button
End Class
