<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmDownload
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
        Me.lblQuelle = New System.Windows.Forms.Label()
        Me.lblQuelldatei = New System.Windows.Forms.Label()
        Me.lblZiel = New System.Windows.Forms.Label()
        Me.lblZieldatei = New System.Windows.Forms.Label()
        Me.lblBenutzer = New System.Windows.Forms.Label()
        Me.lblBenutzername = New System.Windows.Forms.Label()
        Me.lblKennwort = New System.Windows.Forms.Label()
        Me.chkDownload_ist_Bilddatei = New System.Windows.Forms.CheckBox()
        Me.chkAutostartDownload = New System.Windows.Forms.CheckBox()
        Me.PBarDownload = New System.Windows.Forms.ProgressBar()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.cmdDownload = New System.Windows.Forms.Button()
        Me.cmdAbbrechen = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblQuelle
        '
        Me.lblQuelle.Location = New System.Drawing.Point(12, 14)
        Me.lblQuelle.Name = "lblQuelle"
        Me.lblQuelle.Size = New System.Drawing.Size(80, 18)
        Me.lblQuelle.TabIndex = 0
        Me.lblQuelle.Text = "Quelle:"
        '
        'lblQuelldatei
        '
        Me.lblQuelldatei.Location = New System.Drawing.Point(95, 14)
        Me.lblQuelldatei.Name = "lblQuelldatei"
        Me.lblQuelldatei.Size = New System.Drawing.Size(410, 18)
        Me.lblQuelldatei.TabIndex = 1
        '
        'lblZiel
        '
        Me.lblZiel.Location = New System.Drawing.Point(12, 38)
        Me.lblZiel.Name = "lblZiel"
        Me.lblZiel.Size = New System.Drawing.Size(80, 18)
        Me.lblZiel.TabIndex = 2
        Me.lblZiel.Text = "Ziel:"
        '
        'lblZieldatei
        '
        Me.lblZieldatei.Location = New System.Drawing.Point(95, 38)
        Me.lblZieldatei.Name = "lblZieldatei"
        Me.lblZieldatei.Size = New System.Drawing.Size(410, 18)
        Me.lblZieldatei.TabIndex = 3
        '
        'lblBenutzer
        '
        Me.lblBenutzer.Location = New System.Drawing.Point(12, 62)
        Me.lblBenutzer.Name = "lblBenutzer"
        Me.lblBenutzer.Size = New System.Drawing.Size(80, 18)
        Me.lblBenutzer.TabIndex = 4
        Me.lblBenutzer.Text = "Benutzer:"
        '
        'lblBenutzername
        '
        Me.lblBenutzername.Location = New System.Drawing.Point(95, 62)
        Me.lblBenutzername.Name = "lblBenutzername"
        Me.lblBenutzername.Size = New System.Drawing.Size(160, 18)
        Me.lblBenutzername.TabIndex = 5
        '
        'lblKennwort
        '
        Me.lblKennwort.Location = New System.Drawing.Point(260, 62)
        Me.lblKennwort.Name = "lblKennwort"
        Me.lblKennwort.Size = New System.Drawing.Size(10, 18)
        Me.lblKennwort.TabIndex = 6
        Me.lblKennwort.Visible = False
        '
        'chkDownload_ist_Bilddatei
        '
        Me.chkDownload_ist_Bilddatei.Location = New System.Drawing.Point(95, 86)
        Me.chkDownload_ist_Bilddatei.Name = "chkDownload_ist_Bilddatei"
        Me.chkDownload_ist_Bilddatei.Size = New System.Drawing.Size(120, 20)
        Me.chkDownload_ist_Bilddatei.TabIndex = 7
        Me.chkDownload_ist_Bilddatei.Text = "Bilddatei"
        '
        'chkAutostartDownload
        '
        Me.chkAutostartDownload.Location = New System.Drawing.Point(220, 86)
        Me.chkAutostartDownload.Name = "chkAutostartDownload"
        Me.chkAutostartDownload.Size = New System.Drawing.Size(160, 20)
        Me.chkAutostartDownload.TabIndex = 8
        Me.chkAutostartDownload.Text = "automatisch starten"
        '
        'PBarDownload
        '
        Me.PBarDownload.Location = New System.Drawing.Point(12, 114)
        Me.PBarDownload.Name = "PBarDownload"
        Me.PBarDownload.Size = New System.Drawing.Size(493, 14)
        Me.PBarDownload.TabIndex = 9
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(12, 134)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(493, 18)
        Me.lblStatus.TabIndex = 10
        '
        'cmdDownload
        '
        Me.cmdDownload.Location = New System.Drawing.Point(330, 155)
        Me.cmdDownload.Name = "cmdDownload"
        Me.cmdDownload.Size = New System.Drawing.Size(85, 27)
        Me.cmdDownload.TabIndex = 11
        Me.cmdDownload.Text = "&Laden"
        '
        'cmdAbbrechen
        '
        Me.cmdAbbrechen.Location = New System.Drawing.Point(420, 155)
        Me.cmdAbbrechen.Name = "cmdAbbrechen"
        Me.cmdAbbrechen.Size = New System.Drawing.Size(85, 27)
        Me.cmdAbbrechen.TabIndex = 12
        Me.cmdAbbrechen.Text = "Abbrechen"
        '
        'FrmDownload
        '
        Me.ClientSize = New System.Drawing.Size(520, 190)
        Me.Controls.Add(Me.lblQuelle)
        Me.Controls.Add(Me.lblQuelldatei)
        Me.Controls.Add(Me.lblZiel)
        Me.Controls.Add(Me.lblZieldatei)
        Me.Controls.Add(Me.lblBenutzer)
        Me.Controls.Add(Me.lblBenutzername)
        Me.Controls.Add(Me.lblKennwort)
        Me.Controls.Add(Me.chkDownload_ist_Bilddatei)
        Me.Controls.Add(Me.chkAutostartDownload)
        Me.Controls.Add(Me.PBarDownload)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.cmdDownload)
        Me.Controls.Add(Me.cmdAbbrechen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "FrmDownload"
        Me.Text = "Download"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblQuelle As System.Windows.Forms.Label
    Friend WithEvents lblQuelldatei As System.Windows.Forms.Label
    Friend WithEvents lblZiel As System.Windows.Forms.Label
    Friend WithEvents lblZieldatei As System.Windows.Forms.Label
    Friend WithEvents lblBenutzer As System.Windows.Forms.Label
    Friend WithEvents lblBenutzername As System.Windows.Forms.Label
    Friend WithEvents lblKennwort As System.Windows.Forms.Label
    Friend WithEvents chkDownload_ist_Bilddatei As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutostartDownload As System.Windows.Forms.CheckBox
    Friend WithEvents PBarDownload As System.Windows.Forms.ProgressBar
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents cmdDownload As System.Windows.Forms.Button
    Friend WithEvents cmdAbbrechen As System.Windows.Forms.Button
End Class
