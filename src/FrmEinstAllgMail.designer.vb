<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEinstAllgMail
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim LabelStyle1 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim CheckBoxStyle1 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle1 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle1 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim CheckBoxStyle2 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle2 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle2 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEinstAllgMail))
        Me.lblHinweis = New PureComponents.EntrySet.Controls.Label()
        Me.chkEmailNotice_Hard_Error = New PureComponents.EntrySet.Controls.CheckBox()
        Me.ControlHighlight = New PureComponents.EntrySet.Controls.ControlHighlight()
        Me.TxtSMTPServer = New System.Windows.Forms.TextBox()
        Me.lblSMTPServer = New System.Windows.Forms.Label()
        Me.TxtSMTPAuthUserName = New System.Windows.Forms.TextBox()
        Me.lblSMTPAuthUserName = New System.Windows.Forms.Label()
        Me.TxtSMTPAuthPassword = New System.Windows.Forms.TextBox()
        Me.CmdFTPPasswordView = New System.Windows.Forms.Button()
        Me.lblSMTPAuthPassword = New System.Windows.Forms.Label()
        Me.TxtSMTPPort = New System.Windows.Forms.TextBox()
        Me.lblSMTPPort = New System.Windows.Forms.Label()
        Me.chkSMTPEnableSSL = New PureComponents.EntrySet.Controls.CheckBox()
        Me.TxtSMTPEmpfaenger = New System.Windows.Forms.TextBox()
        Me.TxtSMTPAbsender = New System.Windows.Forms.TextBox()
        Me.lblSMTPEmpfaenger = New System.Windows.Forms.Label()
        Me.lblSMTPAbsender = New System.Windows.Forms.Label()
        Me.CmdMailTest = New System.Windows.Forms.Button()
        Me.lblSMTPVerbindungMeldung = New System.Windows.Forms.Label()
        CType(Me.lblHinweis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ControlHighlight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblHinweis
        '
        Me.lblHinweis.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHinweis.BackColor = System.Drawing.Color.Transparent
        Me.lblHinweis.ForeColor = System.Drawing.Color.Black
        Me.lblHinweis.Location = New System.Drawing.Point(12, 12)
        Me.lblHinweis.Name = "lblHinweis"
        Me.lblHinweis.Size = New System.Drawing.Size(504, 44)
        LabelStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        LabelStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHinweis.Style = LabelStyle1
        Me.lblHinweis.TabIndex = 2
        Me.lblHinweis.TabStop = False
        Me.lblHinweis.Text = "Hier sind die Einstellungen für den Versand von Mails aus SynoNor zu hinter" & _
            "legen."
        '
        'chkEmailNotice_Hard_Error
        '
        Me.chkEmailNotice_Hard_Error.Description = Nothing
        Me.chkEmailNotice_Hard_Error.Location = New System.Drawing.Point(178, 254)
        Me.chkEmailNotice_Hard_Error.Name = "chkEmailNotice_Hard_Error"
        Me.chkEmailNotice_Hard_Error.Size = New System.Drawing.Size(220, 14)
        CheckBoxStyle1.CheckStyle = CheckSignStyle1
        CheckBoxStyle1.LabelStyle = CheckBoxLabelStyle1
        Me.chkEmailNotice_Hard_Error.Style = CheckBoxStyle1
        Me.chkEmailNotice_Hard_Error.TabIndex = 6
        Me.chkEmailNotice_Hard_Error.Text = "Mail bei Ausnahmefehler schicken"
        '
        'ControlHighlight
        '
        Me.ControlHighlight.DescriptionControl = Nothing
        Me.ControlHighlight.FocusBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ControlHighlight.HostingForm = Me
        '
        'TxtSMTPServer
        '
        Me.TxtSMTPServer.Location = New System.Drawing.Point(178, 62)
        Me.TxtSMTPServer.Name = "TxtSMTPServer"
        Me.TxtSMTPServer.Size = New System.Drawing.Size(255, 20)
        Me.TxtSMTPServer.TabIndex = 89
        '
        'lblSMTPServer
        '
        Me.lblSMTPServer.AutoSize = True
        Me.lblSMTPServer.Location = New System.Drawing.Point(27, 65)
        Me.lblSMTPServer.Name = "lblSMTPServer"
        Me.lblSMTPServer.Size = New System.Drawing.Size(145, 13)
        Me.lblSMTPServer.TabIndex = 90
        Me.lblSMTPServer.Text = "SMTP Server (IP oder Name)"
        '
        'TxtSMTPAuthUserName
        '
        Me.TxtSMTPAuthUserName.Location = New System.Drawing.Point(178, 88)
        Me.TxtSMTPAuthUserName.Name = "TxtSMTPAuthUserName"
        Me.TxtSMTPAuthUserName.Size = New System.Drawing.Size(255, 20)
        Me.TxtSMTPAuthUserName.TabIndex = 91
        '
        'lblSMTPAuthUserName
        '
        Me.lblSMTPAuthUserName.AutoSize = True
        Me.lblSMTPAuthUserName.Location = New System.Drawing.Point(69, 92)
        Me.lblSMTPAuthUserName.Name = "lblSMTPAuthUserName"
        Me.lblSMTPAuthUserName.Size = New System.Drawing.Size(103, 13)
        Me.lblSMTPAuthUserName.TabIndex = 92
        Me.lblSMTPAuthUserName.Text = "Auth. Benutzername"
        '
        'TxtSMTPAuthPassword
        '
        Me.TxtSMTPAuthPassword.Location = New System.Drawing.Point(178, 114)
        Me.TxtSMTPAuthPassword.Name = "TxtSMTPAuthPassword"
        Me.TxtSMTPAuthPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtSMTPAuthPassword.Size = New System.Drawing.Size(220, 20)
        Me.TxtSMTPAuthPassword.TabIndex = 93
        '
        'CmdFTPPasswordView
        '
        Me.CmdFTPPasswordView.Location = New System.Drawing.Point(405, 113)
        Me.CmdFTPPasswordView.Name = "CmdFTPPasswordView"
        Me.CmdFTPPasswordView.Size = New System.Drawing.Size(28, 21)
        Me.CmdFTPPasswordView.TabIndex = 94
        Me.CmdFTPPasswordView.Text = "*"
        Me.CmdFTPPasswordView.UseVisualStyleBackColor = True
        '
        'lblSMTPAuthPassword
        '
        Me.lblSMTPAuthPassword.AutoSize = True
        Me.lblSMTPAuthPassword.Location = New System.Drawing.Point(92, 117)
        Me.lblSMTPAuthPassword.Name = "lblSMTPAuthPassword"
        Me.lblSMTPAuthPassword.Size = New System.Drawing.Size(80, 13)
        Me.lblSMTPAuthPassword.TabIndex = 95
        Me.lblSMTPAuthPassword.Text = "Auth. Kennwort"
        '
        'TxtSMTPPort
        '
        Me.TxtSMTPPort.Location = New System.Drawing.Point(178, 140)
        Me.TxtSMTPPort.Name = "TxtSMTPPort"
        Me.TxtSMTPPort.Size = New System.Drawing.Size(56, 20)
        Me.TxtSMTPPort.TabIndex = 96
        '
        'lblSMTPPort
        '
        Me.lblSMTPPort.AutoSize = True
        Me.lblSMTPPort.Location = New System.Drawing.Point(146, 144)
        Me.lblSMTPPort.Name = "lblSMTPPort"
        Me.lblSMTPPort.Size = New System.Drawing.Size(26, 13)
        Me.lblSMTPPort.TabIndex = 97
        Me.lblSMTPPort.Text = "Port"
        '
        'chkSMTPEnableSSL
        '
        Me.chkSMTPEnableSSL.Description = Nothing
        Me.chkSMTPEnableSSL.Location = New System.Drawing.Point(178, 166)
        Me.chkSMTPEnableSSL.Name = "chkSMTPEnableSSL"
        Me.chkSMTPEnableSSL.Size = New System.Drawing.Size(350, 20)
        CheckBoxStyle2.CheckStyle = CheckSignStyle2
        CheckBoxStyle2.LabelStyle = CheckBoxLabelStyle2
        Me.chkSMTPEnableSSL.Style = CheckBoxStyle2
        Me.chkSMTPEnableSSL.TabIndex = 98
        Me.chkSMTPEnableSSL.Text = "SSL (STARTTLS) ? - Für Office 365 beispielsweise ntowendig"
        '
        'TxtSMTPEmpfaenger
        '
        Me.TxtSMTPEmpfaenger.Location = New System.Drawing.Point(178, 218)
        Me.TxtSMTPEmpfaenger.Name = "TxtSMTPEmpfaenger"
        Me.TxtSMTPEmpfaenger.Size = New System.Drawing.Size(255, 20)
        Me.TxtSMTPEmpfaenger.TabIndex = 100
        '
        'TxtSMTPAbsender
        '
        Me.TxtSMTPAbsender.Location = New System.Drawing.Point(178, 192)
        Me.TxtSMTPAbsender.Name = "TxtSMTPAbsender"
        Me.TxtSMTPAbsender.Size = New System.Drawing.Size(255, 20)
        Me.TxtSMTPAbsender.TabIndex = 99
        '
        'lblSMTPEmpfaenger
        '
        Me.lblSMTPEmpfaenger.AutoSize = True
        Me.lblSMTPEmpfaenger.Location = New System.Drawing.Point(45, 225)
        Me.lblSMTPEmpfaenger.Name = "lblSMTPEmpfaenger"
        Me.lblSMTPEmpfaenger.Size = New System.Drawing.Size(127, 13)
        Me.lblSMTPEmpfaenger.TabIndex = 102
        Me.lblSMTPEmpfaenger.Text = "Empfänger Email Adresse"
        '
        'lblSMTPAbsender
        '
        Me.lblSMTPAbsender.AutoSize = True
        Me.lblSMTPAbsender.Location = New System.Drawing.Point(51, 199)
        Me.lblSMTPAbsender.Name = "lblSMTPAbsender"
        Me.lblSMTPAbsender.Size = New System.Drawing.Size(121, 13)
        Me.lblSMTPAbsender.TabIndex = 101
        Me.lblSMTPAbsender.Text = "Absender Email Adresse"
        '
        'CmdMailTest
        '
        Me.CmdMailTest.Image = CType(resources.GetObject("CmdMailTest.Image"), System.Drawing.Image)
        Me.CmdMailTest.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdMailTest.Location = New System.Drawing.Point(178, 274)
        Me.CmdMailTest.Name = "CmdMailTest"
        Me.CmdMailTest.Size = New System.Drawing.Size(141, 31)
        Me.CmdMailTest.TabIndex = 103
        Me.CmdMailTest.Text = "testen"
        Me.CmdMailTest.UseVisualStyleBackColor = True
        '
        'lblSMTPVerbindungMeldung
        '
        Me.lblSMTPVerbindungMeldung.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSMTPVerbindungMeldung.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSMTPVerbindungMeldung.Location = New System.Drawing.Point(30, 325)
        Me.lblSMTPVerbindungMeldung.Name = "lblSMTPVerbindungMeldung"
        Me.lblSMTPVerbindungMeldung.Size = New System.Drawing.Size(486, 70)
        Me.lblSMTPVerbindungMeldung.TabIndex = 104
        Me.lblSMTPVerbindungMeldung.Text = "SMTP Verbindung"
        Me.lblSMTPVerbindungMeldung.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FrmEinstAllgMail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(543, 421)
        Me.Controls.Add(Me.lblSMTPVerbindungMeldung)
        Me.Controls.Add(Me.CmdMailTest)
        Me.Controls.Add(Me.TxtSMTPEmpfaenger)
        Me.Controls.Add(Me.TxtSMTPAbsender)
        Me.Controls.Add(Me.lblSMTPEmpfaenger)
        Me.Controls.Add(Me.lblSMTPAbsender)
        Me.Controls.Add(Me.chkSMTPEnableSSL)
        Me.Controls.Add(Me.TxtSMTPPort)
        Me.Controls.Add(Me.lblSMTPPort)
        Me.Controls.Add(Me.TxtSMTPAuthPassword)
        Me.Controls.Add(Me.CmdFTPPasswordView)
        Me.Controls.Add(Me.lblSMTPAuthPassword)
        Me.Controls.Add(Me.TxtSMTPAuthUserName)
        Me.Controls.Add(Me.lblSMTPAuthUserName)
        Me.Controls.Add(Me.TxtSMTPServer)
        Me.Controls.Add(Me.lblSMTPServer)
        Me.Controls.Add(Me.chkEmailNotice_Hard_Error)
        Me.Controls.Add(Me.lblHinweis)
        Me.Name = "FrmEinstAllgMail"
        Me.Text = "Maileinstellungen"
        CType(Me.lblHinweis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ControlHighlight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblHinweis As PureComponents.EntrySet.Controls.Label
    Friend WithEvents ControlHighlight As PureComponents.EntrySet.Controls.ControlHighlight
    Friend WithEvents chkEmailNotice_Hard_Error As PureComponents.EntrySet.Controls.CheckBox
    Friend WithEvents TxtSMTPAuthPassword As System.Windows.Forms.TextBox
    Friend WithEvents CmdFTPPasswordView As System.Windows.Forms.Button
    Friend WithEvents lblSMTPAuthPassword As System.Windows.Forms.Label
    Friend WithEvents TxtSMTPAuthUserName As System.Windows.Forms.TextBox
    Friend WithEvents lblSMTPAuthUserName As System.Windows.Forms.Label
    Friend WithEvents TxtSMTPServer As System.Windows.Forms.TextBox
    Friend WithEvents lblSMTPServer As System.Windows.Forms.Label
    Friend WithEvents lblSMTPVerbindungMeldung As System.Windows.Forms.Label
    Friend WithEvents CmdMailTest As System.Windows.Forms.Button
    Friend WithEvents TxtSMTPEmpfaenger As System.Windows.Forms.TextBox
    Friend WithEvents TxtSMTPAbsender As System.Windows.Forms.TextBox
    Friend WithEvents lblSMTPEmpfaenger As System.Windows.Forms.Label
    Friend WithEvents lblSMTPAbsender As System.Windows.Forms.Label
    Friend WithEvents chkSMTPEnableSSL As PureComponents.EntrySet.Controls.CheckBox
    Friend WithEvents TxtSMTPPort As System.Windows.Forms.TextBox
    Friend WithEvents lblSMTPPort As System.Windows.Forms.Label
End Class
