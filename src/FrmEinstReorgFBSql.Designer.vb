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
        Me.PanelOben = New System.Windows.Forms.Panel()
        Me.LblHeadline = New System.Windows.Forms.Label()
        Me.PanelSQLFreischaltung = New System.Windows.Forms.Panel()
        Me.LBoxFBTabellen = New System.Windows.Forms.ListBox()
        Me.PanelRechts = New System.Windows.Forms.Panel()
        Me.DGVFB = New System.Windows.Forms.DataGridView()
        Me.PanelAbfrage = New System.Windows.Forms.Panel()
        Me.LblFBQuery = New System.Windows.Forms.Label()
        Me.txtFBQuery = New System.Windows.Forms.TextBox()
        Me.CmdVorschau = New System.Windows.Forms.Button()
        Me.LblVorschau = New System.Windows.Forms.Label()
        Me.PanelStatement = New System.Windows.Forms.Panel()
        Me.LblSQLStatement = New System.Windows.Forms.Label()
        Me.txtFBStatement = New System.Windows.Forms.TextBox()
        Me.CmdSQLStatement = New System.Windows.Forms.Button()
        Me.PanelOben.SuspendLayout()
        Me.PanelRechts.SuspendLayout()
        CType(Me.DGVFB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelAbfrage.SuspendLayout()
        Me.PanelStatement.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelOben
        '
        Me.PanelOben.BackColor = System.Drawing.Color.SteelBlue
        Me.PanelOben.Controls.Add(Me.PanelSQLFreischaltung)
        Me.PanelOben.Controls.Add(Me.LblHeadline)
        Me.PanelOben.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelOben.Name = "PanelOben"
        Me.PanelOben.Size = New System.Drawing.Size(900, 41)
        Me.PanelOben.TabIndex = 0
        '
        'LblHeadline
        '
        Me.LblHeadline.AutoSize = True
        Me.LblHeadline.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!)
        Me.LblHeadline.ForeColor = System.Drawing.Color.White
        Me.LblHeadline.Location = New System.Drawing.Point(12, 9)
        Me.LblHeadline.Name = "LblHeadline"
        Me.LblHeadline.TabIndex = 0
        Me.LblHeadline.Text = "Firebird Datenbank"
        '
        'PanelSQLFreischaltung
        '
        Me.PanelSQLFreischaltung.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelSQLFreischaltung.BackColor = System.Drawing.Color.LightPink
        Me.PanelSQLFreischaltung.Location = New System.Drawing.Point(860, 8)
        Me.PanelSQLFreischaltung.Name = "PanelSQLFreischaltung"
        Me.PanelSQLFreischaltung.Size = New System.Drawing.Size(30, 25)
        Me.PanelSQLFreischaltung.TabIndex = 1
        '
        'LBoxFBTabellen
        '
        Me.LBoxFBTabellen.Dock = System.Windows.Forms.DockStyle.Left
        Me.LBoxFBTabellen.Name = "LBoxFBTabellen"
        Me.LBoxFBTabellen.Size = New System.Drawing.Size(200, 559)
        Me.LBoxFBTabellen.TabIndex = 1
        '
        'PanelRechts
        '
        Me.PanelRechts.Controls.Add(Me.DGVFB)
        Me.PanelRechts.Controls.Add(Me.PanelAbfrage)
        Me.PanelRechts.Controls.Add(Me.PanelStatement)
        Me.PanelRechts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelRechts.Name = "PanelRechts"
        Me.PanelRechts.TabIndex = 2
        '
        'DGVFB
        '
        Me.DGVFB.AllowUserToAddRows = False
        Me.DGVFB.AllowUserToDeleteRows = False
        Me.DGVFB.BackgroundColor = System.Drawing.Color.White
        Me.DGVFB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVFB.Name = "DGVFB"
        Me.DGVFB.ReadOnly = True
        Me.DGVFB.TabIndex = 1
        '
        'PanelAbfrage
        '
        Me.PanelAbfrage.Controls.Add(Me.LblFBQuery)
        Me.PanelAbfrage.Controls.Add(Me.txtFBQuery)
        Me.PanelAbfrage.Controls.Add(Me.CmdVorschau)
        Me.PanelAbfrage.Controls.Add(Me.LblVorschau)
        Me.PanelAbfrage.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelAbfrage.Name = "PanelAbfrage"
        Me.PanelAbfrage.Size = New System.Drawing.Size(700, 95)
        Me.PanelAbfrage.TabIndex = 0
        '
        'LblFBQuery
        '
        Me.LblFBQuery.AutoSize = True
        Me.LblFBQuery.Location = New System.Drawing.Point(8, 6)
        Me.LblFBQuery.Name = "LblFBQuery"
        Me.LblFBQuery.TabIndex = 0
        Me.LblFBQuery.Text = "SQL Abfrage:"
        '
        'txtFBQuery
        '
        Me.txtFBQuery.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFBQuery.Location = New System.Drawing.Point(8, 24)
        Me.txtFBQuery.Multiline = True
        Me.txtFBQuery.Name = "txtFBQuery"
        Me.txtFBQuery.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtFBQuery.Size = New System.Drawing.Size(560, 45)
        Me.txtFBQuery.TabIndex = 1
        '
        'CmdVorschau
        '
        Me.CmdVorschau.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdVorschau.Location = New System.Drawing.Point(578, 24)
        Me.CmdVorschau.Name = "CmdVorschau"
        Me.CmdVorschau.Size = New System.Drawing.Size(110, 28)
        Me.CmdVorschau.TabIndex = 2
        Me.CmdVorschau.Text = "Vorschau"
        Me.CmdVorschau.UseVisualStyleBackColor = True
        '
        'LblVorschau
        '
        Me.LblVorschau.AutoSize = True
        Me.LblVorschau.Location = New System.Drawing.Point(8, 74)
        Me.LblVorschau.Name = "LblVorschau"
        Me.LblVorschau.TabIndex = 3
        '
        'PanelStatement
        '
        Me.PanelStatement.Controls.Add(Me.LblSQLStatement)
        Me.PanelStatement.Controls.Add(Me.txtFBStatement)
        Me.PanelStatement.Controls.Add(Me.CmdSQLStatement)
        Me.PanelStatement.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelStatement.Name = "PanelStatement"
        Me.PanelStatement.Size = New System.Drawing.Size(700, 140)
        Me.PanelStatement.TabIndex = 2
        '
        'LblSQLStatement
        '
        Me.LblSQLStatement.AutoSize = True
        Me.LblSQLStatement.Location = New System.Drawing.Point(8, 6)
        Me.LblSQLStatement.Name = "LblSQLStatement"
        Me.LblSQLStatement.TabIndex = 0
        Me.LblSQLStatement.Text = "SQL Befehle - ein Befehl je Zeile, '#' am Zeilenanfang überspringt die Zeile (nur nach Freischaltung):"
        '
        'txtFBStatement
        '
        Me.txtFBStatement.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFBStatement.Location = New System.Drawing.Point(8, 24)
        Me.txtFBStatement.Multiline = True
        Me.txtFBStatement.Name = "txtFBStatement"
        Me.txtFBStatement.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtFBStatement.Size = New System.Drawing.Size(560, 108)
        Me.txtFBStatement.TabIndex = 1
        Me.txtFBStatement.WordWrap = False
        '
        'CmdSQLStatement
        '
        Me.CmdSQLStatement.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdSQLStatement.Location = New System.Drawing.Point(578, 24)
        Me.CmdSQLStatement.Name = "CmdSQLStatement"
        Me.CmdSQLStatement.Size = New System.Drawing.Size(110, 45)
        Me.CmdSQLStatement.TabIndex = 2
        Me.CmdSQLStatement.Text = "SQL Befehle ausführen"
        Me.CmdSQLStatement.UseVisualStyleBackColor = True
        '
        'FrmEinstReorgFBSql
        '
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(900, 600)
        Me.Controls.Add(Me.PanelRechts)
        Me.Controls.Add(Me.LBoxFBTabellen)
        Me.Controls.Add(Me.PanelOben)
        Me.Name = "FrmEinstReorgFBSql"
        Me.Text = "Firebird Datenbank"
        Me.PanelOben.ResumeLayout(False)
        Me.PanelOben.PerformLayout()
        Me.PanelRechts.ResumeLayout(False)
        CType(Me.DGVFB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelAbfrage.ResumeLayout(False)
        Me.PanelAbfrage.PerformLayout()
        Me.PanelStatement.ResumeLayout(False)
        Me.PanelStatement.PerformLayout()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents PanelOben As System.Windows.Forms.Panel
    Friend WithEvents LblHeadline As System.Windows.Forms.Label
    Friend WithEvents PanelSQLFreischaltung As System.Windows.Forms.Panel
    Friend WithEvents LBoxFBTabellen As System.Windows.Forms.ListBox
    Friend WithEvents PanelRechts As System.Windows.Forms.Panel
    Friend WithEvents DGVFB As System.Windows.Forms.DataGridView
    Friend WithEvents PanelAbfrage As System.Windows.Forms.Panel
    Friend WithEvents LblFBQuery As System.Windows.Forms.Label
    Friend WithEvents txtFBQuery As System.Windows.Forms.TextBox
    Friend WithEvents CmdVorschau As System.Windows.Forms.Button
    Friend WithEvents LblVorschau As System.Windows.Forms.Label
    Friend WithEvents PanelStatement As System.Windows.Forms.Panel
    Friend WithEvents LblSQLStatement As System.Windows.Forms.Label
    Friend WithEvents txtFBStatement As System.Windows.Forms.TextBox
    Friend WithEvents CmdSQLStatement As System.Windows.Forms.Button
End Class
