<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmEinstAllgemein
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DividerStyle1 As PureComponents.EntrySet.Controls.DividerStyle = New PureComponents.EntrySet.Controls.DividerStyle()
        Dim DividerStyle2 As PureComponents.EntrySet.Controls.DividerStyle = New PureComponents.EntrySet.Controls.DividerStyle()
        Dim DividerStyle3 As PureComponents.EntrySet.Controls.DividerStyle = New PureComponents.EntrySet.Controls.DividerStyle()
        Dim DividerStyle4 As PureComponents.EntrySet.Controls.DividerStyle = New PureComponents.EntrySet.Controls.DividerStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEinstAllgemein))
        Dim LabelStyle1 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle2 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Me.Panellinks = New System.Windows.Forms.Panel()
        Me.cmdMySQLSpeedtest = New System.Windows.Forms.Button()
        Me.cmdPrüfungen = New System.Windows.Forms.Button()
        Me.Divider4 = New PureComponents.EntrySet.Controls.Divider()
        Me.Divider3 = New PureComponents.EntrySet.Controls.Divider()
        Me.cmdMYSQLDBView = New System.Windows.Forms.Button()
        Me.cmdFBDBView = New System.Windows.Forms.Button()
        Me.Divider2 = New PureComponents.EntrySet.Controls.Divider()
        Me.Divider1 = New PureComponents.EntrySet.Controls.Divider()
        Me.cmdFTP = New System.Windows.Forms.Button()
        Me.cmdLieferanten = New System.Windows.Forms.Button()
        Me.cmdNorsaRel = New System.Windows.Forms.Button()
        Me.cmdMail = New System.Windows.Forms.Button()
        Me.cmdMySQL = New System.Windows.Forms.Button()
        Me.cmdBenutzer = New System.Windows.Forms.Button()
        Me.Paneloben = New System.Windows.Forms.Panel()
        Me.PBoxCS = New System.Windows.Forms.PictureBox()
        Me.lblDEMO = New PureComponents.EntrySet.Controls.Label()
        Me.Label1 = New PureComponents.EntrySet.Controls.Label()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.Panellinks.SuspendLayout()
        Me.Paneloben.SuspendLayout()
        CType(Me.PBoxCS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDEMO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panellinks
        '
        Me.Panellinks.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panellinks.Controls.Add(Me.cmdMySQLSpeedtest)
        Me.Panellinks.Controls.Add(Me.cmdPrüfungen)
        Me.Panellinks.Controls.Add(Me.Divider4)
        Me.Panellinks.Controls.Add(Me.Divider3)
        Me.Panellinks.Controls.Add(Me.cmdMYSQLDBView)
        Me.Panellinks.Controls.Add(Me.cmdFBDBView)
        Me.Panellinks.Controls.Add(Me.Divider2)
        Me.Panellinks.Controls.Add(Me.Divider1)
        Me.Panellinks.Controls.Add(Me.cmdFTP)
        Me.Panellinks.Controls.Add(Me.cmdLieferanten)
        Me.Panellinks.Controls.Add(Me.cmdNorsaRel)
        Me.Panellinks.Controls.Add(Me.cmdMail)
        Me.Panellinks.Controls.Add(Me.cmdMySQL)
        Me.Panellinks.Controls.Add(Me.cmdBenutzer)
        Me.Panellinks.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panellinks.Location = New System.Drawing.Point(0, 50)
        Me.Panellinks.Name = "Panellinks"
        Me.Panellinks.Size = New System.Drawing.Size(192, 511)
        Me.Panellinks.TabIndex = 0
        '
        'cmdMySQLSpeedtest
        '
        Me.cmdMySQLSpeedtest.Image = My.Resources.Resources.Run
        Me.cmdMySQLSpeedtest.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdMySQLSpeedtest.Location = New System.Drawing.Point(11, 433)
        Me.cmdMySQLSpeedtest.Name = "cmdMySQLSpeedtest"
        Me.cmdMySQLSpeedtest.Size = New System.Drawing.Size(172, 32)
        Me.cmdMySQLSpeedtest.TabIndex = 24
        Me.cmdMySQLSpeedtest.Text = "MySQL Speedtest"
        Me.cmdMySQLSpeedtest.UseVisualStyleBackColor = True
        '
        'cmdPrüfungen
        '
        Me.cmdPrüfungen.Image = My.Resources.Resources.wrench
        Me.cmdPrüfungen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdPrüfungen.Location = New System.Drawing.Point(11, 305)
        Me.cmdPrüfungen.Name = "cmdPrüfungen"
        Me.cmdPrüfungen.Size = New System.Drawing.Size(172, 32)
        Me.cmdPrüfungen.TabIndex = 23
        Me.cmdPrüfungen.Text = "Prüfungen"
        Me.cmdPrüfungen.UseVisualStyleBackColor = True
        '
        'Divider4
        '
        Me.Divider4.Location = New System.Drawing.Point(11, 291)
        Me.Divider4.Name = "Divider4"
        Me.Divider4.Size = New System.Drawing.Size(172, 8)
        Me.Divider4.Style = DividerStyle1
        Me.Divider4.TabIndex = 22
        Me.Divider4.TabStop = False
        '
        'Divider3
        '
        Me.Divider3.Location = New System.Drawing.Point(11, 343)
        Me.Divider3.Name = "Divider3"
        Me.Divider3.Size = New System.Drawing.Size(172, 8)
        Me.Divider3.Style = DividerStyle2
        Me.Divider3.TabIndex = 21
        Me.Divider3.TabStop = False
        '
        'cmdMYSQLDBView
        '
        Me.cmdMYSQLDBView.Image = My.Resources.Resources.database_add
        Me.cmdMYSQLDBView.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdMYSQLDBView.Location = New System.Drawing.Point(11, 395)
        Me.cmdMYSQLDBView.Name = "cmdMYSQLDBView"
        Me.cmdMYSQLDBView.Size = New System.Drawing.Size(172, 32)
        Me.cmdMYSQLDBView.TabIndex = 20
        Me.cmdMYSQLDBView.Text = "MySQL DBView"
        Me.cmdMYSQLDBView.UseVisualStyleBackColor = True
        '
        'cmdFBDBView
        '
        Me.cmdFBDBView.Image = My.Resources.Resources.database_add
        Me.cmdFBDBView.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdFBDBView.Location = New System.Drawing.Point(11, 357)
        Me.cmdFBDBView.Name = "cmdFBDBView"
        Me.cmdFBDBView.Size = New System.Drawing.Size(172, 32)
        Me.cmdFBDBView.TabIndex = 19
        Me.cmdFBDBView.Text = "FB DBView"
        Me.cmdFBDBView.UseVisualStyleBackColor = True
        '
        'Divider2
        '
        Me.Divider2.Location = New System.Drawing.Point(11, 216)
        Me.Divider2.Name = "Divider2"
        Me.Divider2.Size = New System.Drawing.Size(172, 8)
        Me.Divider2.Style = DividerStyle3
        Me.Divider2.TabIndex = 9
        Me.Divider2.TabStop = False
        '
        'Divider1
        '
        Me.Divider1.Location = New System.Drawing.Point(11, 88)
        Me.Divider1.Name = "Divider1"
        Me.Divider1.Size = New System.Drawing.Size(172, 8)
        Me.Divider1.Style = DividerStyle4
        Me.Divider1.TabIndex = 8
        Me.Divider1.TabStop = False
        '
        'cmdFTP
        '
        Me.cmdFTP.Image = My.Resources.Resources.world
        Me.cmdFTP.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdFTP.Location = New System.Drawing.Point(11, 50)
        Me.cmdFTP.Name = "cmdFTP"
        Me.cmdFTP.Size = New System.Drawing.Size(172, 32)
        Me.cmdFTP.TabIndex = 1
        Me.cmdFTP.Text = "FTP"
        Me.cmdFTP.UseVisualStyleBackColor = True
        '
        'cmdLieferanten
        '
        Me.cmdLieferanten.Image = My.Resources.Resources.shellscript
        Me.cmdLieferanten.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdLieferanten.Location = New System.Drawing.Point(11, 230)
        Me.cmdLieferanten.Name = "cmdLieferanten"
        Me.cmdLieferanten.Size = New System.Drawing.Size(172, 32)
        Me.cmdLieferanten.TabIndex = 5
        Me.cmdLieferanten.Text = "Lieferanten"
        Me.cmdLieferanten.UseVisualStyleBackColor = True
        '
        'cmdNorsaRel
        '
        Me.cmdNorsaRel.Image = My.Resources.Resources.SynoNor32x32
        Me.cmdNorsaRel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdNorsaRel.Location = New System.Drawing.Point(11, 178)
        Me.cmdNorsaRel.Name = "cmdNorsaRel"
        Me.cmdNorsaRel.Size = New System.Drawing.Size(172, 32)
        Me.cmdNorsaRel.TabIndex = 4
        Me.cmdNorsaRel.Text = "SynoNor"
        Me.cmdNorsaRel.UseVisualStyleBackColor = True
        '
        'cmdMail
        '
        Me.cmdMail.Image = My.Resources.Resources.email
        Me.cmdMail.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdMail.Location = New System.Drawing.Point(11, 140)
        Me.cmdMail.Name = "cmdMail"
        Me.cmdMail.Size = New System.Drawing.Size(172, 32)
        Me.cmdMail.TabIndex = 3
        Me.cmdMail.Text = "Mail"
        Me.cmdMail.UseVisualStyleBackColor = True
        '
        'cmdMySQL
        '
        Me.cmdMySQL.Image = My.Resources.Resources.Shopwarelogo
        Me.cmdMySQL.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdMySQL.Location = New System.Drawing.Point(11, 12)
        Me.cmdMySQL.Name = "cmdMySQL"
        Me.cmdMySQL.Size = New System.Drawing.Size(172, 32)
        Me.cmdMySQL.TabIndex = 0
        Me.cmdMySQL.Text = "Shop MySQL Datenbank"
        Me.cmdMySQL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdMySQL.UseVisualStyleBackColor = True
        '
        'cmdBenutzer
        '
        Me.cmdBenutzer.Image = My.Resources.Resources.kuser
        Me.cmdBenutzer.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBenutzer.Location = New System.Drawing.Point(11, 102)
        Me.cmdBenutzer.Name = "cmdBenutzer"
        Me.cmdBenutzer.Size = New System.Drawing.Size(172, 32)
        Me.cmdBenutzer.TabIndex = 2
        Me.cmdBenutzer.Text = "Benutzer"
        Me.cmdBenutzer.UseVisualStyleBackColor = True
        '
        'Paneloben
        '
        Me.Paneloben.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Paneloben.Controls.Add(Me.PBoxCS)
        Me.Paneloben.Controls.Add(Me.lblDEMO)
        Me.Paneloben.Controls.Add(Me.Label1)
        Me.Paneloben.Controls.Add(Me.cmdExit)
        Me.Paneloben.Dock = System.Windows.Forms.DockStyle.Top
        Me.Paneloben.Location = New System.Drawing.Point(0, 0)
        Me.Paneloben.Name = "Paneloben"
        Me.Paneloben.Size = New System.Drawing.Size(784, 50)
        Me.Paneloben.TabIndex = 2
        '
        'PBoxCS
        '
        Me.PBoxCS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PBoxCS.Image = CType(resources.GetObject("PBoxCS.Image"), System.Drawing.Image)
        Me.PBoxCS.Location = New System.Drawing.Point(689, 4)
        Me.PBoxCS.Name = "PBoxCS"
        Me.PBoxCS.Size = New System.Drawing.Size(48, 41)
        Me.PBoxCS.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PBoxCS.TabIndex = 22
        Me.PBoxCS.TabStop = False
        '
        'lblDEMO
        '
        Me.lblDEMO.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDEMO.BackColor = System.Drawing.Color.Transparent
        Me.lblDEMO.ForeColor = System.Drawing.Color.Black
        Me.lblDEMO.Location = New System.Drawing.Point(514, 7)
        Me.lblDEMO.Name = "lblDEMO"
        Me.lblDEMO.Size = New System.Drawing.Size(96, 35)
        LabelStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        LabelStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDEMO.Style = LabelStyle1
        Me.lblDEMO.TabIndex = 3
        Me.lblDEMO.TabStop = False
        Me.lblDEMO.Text = "DEMO"
        Me.lblDEMO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(63, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(328, 28)
        LabelStyle2.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Style = LabelStyle2
        Me.Label1.TabIndex = 2
        Me.Label1.TabStop = False
        Me.Label1.Text = "Allgemeine Programmeinstellungen"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdExit
        '
        Me.cmdExit.Image = My.Resources.Resources.door_out
        Me.cmdExit.Location = New System.Drawing.Point(3, 3)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(41, 41)
        Me.cmdExit.TabIndex = 0
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'FrmEinstAllgemein
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.Controls.Add(Me.Panellinks)
        Me.Controls.Add(Me.Paneloben)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "FrmEinstAllgemein"
        Me.Text = "allgemeine Programmeinstellungen SynoNor"
        Me.Panellinks.ResumeLayout(False)
        Me.Paneloben.ResumeLayout(False)
        CType(Me.PBoxCS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDEMO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panellinks As Panel
    Friend WithEvents Paneloben As Panel
    Friend WithEvents cmdBenutzer As Button
    Friend WithEvents cmdExit As Button
    Friend WithEvents cmdMySQL As Button
    Friend WithEvents cmdNorsaRel As Button
    Friend WithEvents cmdMail As Button
    Friend WithEvents cmdLieferanten As Button
    Friend WithEvents cmdFTP As Button
    Friend WithEvents Divider2 As PureComponents.EntrySet.Controls.Divider
    Friend WithEvents Divider1 As PureComponents.EntrySet.Controls.Divider
    Friend WithEvents Label1 As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblDEMO As PureComponents.EntrySet.Controls.Label
    Friend WithEvents cmdFBDBView As Button
    Friend WithEvents cmdMYSQLDBView As Button
    Friend WithEvents PBoxCS As PictureBox
    Friend WithEvents Divider3 As PureComponents.EntrySet.Controls.Divider
    Friend WithEvents cmdPrüfungen As Button
    Friend WithEvents Divider4 As PureComponents.EntrySet.Controls.Divider
    Friend WithEvents cmdMySQLSpeedtest As Button
End Class
