<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmFeedback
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
        Me.lblBetreff = New System.Windows.Forms.Label()
        Me.txtBetreff = New System.Windows.Forms.TextBox()
        Me.lblText = New System.Windows.Forms.Label()
        Me.txtText = New System.Windows.Forms.TextBox()
        Me.lblErgebnis = New System.Windows.Forms.Label()
        Me.cmdSenden = New System.Windows.Forms.Button()
        Me.cmdSchliessen = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblBetreff
        '
        Me.lblBetreff.Location = New System.Drawing.Point(12, 14)
        Me.lblBetreff.Name = "lblBetreff"
        Me.lblBetreff.Size = New System.Drawing.Size(70, 18)
        Me.lblBetreff.TabIndex = 0
        Me.lblBetreff.Text = "Betreff:"
        '
        'txtBetreff
        '
        Me.txtBetreff.Location = New System.Drawing.Point(85, 12)
        Me.txtBetreff.Name = "txtBetreff"
        Me.txtBetreff.Size = New System.Drawing.Size(420, 20)
        Me.txtBetreff.TabIndex = 1
        '
        'lblText
        '
        Me.lblText.Location = New System.Drawing.Point(12, 42)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(70, 18)
        Me.lblText.TabIndex = 2
        Me.lblText.Text = "Nachricht:"
        '
        'txtText
        '
        Me.txtText.Location = New System.Drawing.Point(85, 40)
        Me.txtText.Name = "txtText"
        Me.txtText.Size = New System.Drawing.Size(420, 260)
        Me.txtText.TabIndex = 3
        Me.txtText.Multiline = True
        Me.txtText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'lblErgebnis
        '
        Me.lblErgebnis.Location = New System.Drawing.Point(12, 310)
        Me.lblErgebnis.Name = "lblErgebnis"
        Me.lblErgebnis.Size = New System.Drawing.Size(493, 30)
        Me.lblErgebnis.TabIndex = 4
        '
        'cmdSenden
        '
        Me.cmdSenden.Location = New System.Drawing.Point(325, 344)
        Me.cmdSenden.Name = "cmdSenden"
        Me.cmdSenden.Size = New System.Drawing.Size(85, 27)
        Me.cmdSenden.TabIndex = 5
        Me.cmdSenden.Text = "&Senden"
        '
        'cmdSchliessen
        '
        Me.cmdSchliessen.Location = New System.Drawing.Point(420, 344)
        Me.cmdSchliessen.Name = "cmdSchliessen"
        Me.cmdSchliessen.Size = New System.Drawing.Size(85, 27)
        Me.cmdSchliessen.TabIndex = 6
        Me.cmdSchliessen.Text = "Schließen"
        '
        'FrmFeedback
        '
        Me.ClientSize = New System.Drawing.Size(520, 380)
        Me.Controls.Add(Me.lblBetreff)
        Me.Controls.Add(Me.txtBetreff)
        Me.Controls.Add(Me.lblText)
        Me.Controls.Add(Me.txtText)
        Me.Controls.Add(Me.lblErgebnis)
        Me.Controls.Add(Me.cmdSenden)
        Me.Controls.Add(Me.cmdSchliessen)
        Me.Name = "FrmFeedback"
        Me.Text = "Anregungen / Probleme melden"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblBetreff As System.Windows.Forms.Label
    Friend WithEvents txtBetreff As System.Windows.Forms.TextBox
    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents txtText As System.Windows.Forms.TextBox
    Friend WithEvents lblErgebnis As System.Windows.Forms.Label
    Friend WithEvents cmdSenden As System.Windows.Forms.Button
    Friend WithEvents cmdSchliessen As System.Windows.Forms.Button
End Class
