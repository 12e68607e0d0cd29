<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEinstAllgMySQL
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
        Dim MarkStyle1 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle2 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip1 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel1 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle1 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle1 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim LabelStyle2 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim MarkStyle3 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle4 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip2 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel2 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle2 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle2 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim LabelStyle3 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim MarkStyle5 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle6 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip3 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel3 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle3 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle3 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim LabelStyle4 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim MarkStyle7 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle8 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip4 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel4 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle4 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle4 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim LabelStyle5 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim MarkStyle9 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle10 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip5 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel5 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle5 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle5 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim LabelStyle6 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle7 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim ButtonStyle1 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim CheckBoxStyle1 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle1 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle1 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim MarkStyle11 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle12 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip6 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel6 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle6 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle6 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim LabelStyle8 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim MarkStyle13 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle14 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip7 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel7 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle7 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle7 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim LabelStyle9 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim MarkStyle15 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle16 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip8 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel8 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle8 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle8 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim LabelStyle10 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim MarkStyle17 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle18 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip9 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel9 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle9 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle9 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim LabelStyle11 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim CheckBoxStyle2 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle2 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle2 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim LabelStyle12 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle13 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle14 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle15 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle16 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle17 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim MarkStyle19 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle20 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip10 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel10 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle10 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle10 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim LabelStyle18 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim MarkStyle21 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle22 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip11 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel11 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle11 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle11 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim LabelStyle19 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim ButtonStyle2 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim ButtonStyle3 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim LabelStyle20 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim ButtonStyle4 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim MarkStyle23 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle24 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip12 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel12 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle12 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle12 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Me.lblMySQLServerIP = New PureComponents.EntrySet.Controls.Label()
        Me.txtMySQLServerIP = New PureComponents.EntrySet.Controls.EditBox()
        Me.lblHinweis = New PureComponents.EntrySet.Controls.Label()
        Me.txtMySQLDataBase = New PureComponents.EntrySet.Controls.EditBox()
        Me.lblMySQLDataBase = New PureComponents.EntrySet.Controls.Label()
        Me.txtMySQLUserID = New PureComponents.EntrySet.Controls.EditBox()
        Me.lblMySQLUserID = New PureComponents.EntrySet.Controls.Label()
        Me.txtMySQLPassword = New PureComponents.EntrySet.Controls.EditBox()
        Me.lblMySQLPassword = New PureComponents.EntrySet.Controls.Label()
        Me.txtMySQLPort = New PureComponents.EntrySet.Controls.EditBox()
        Me.lblMySQLPort = New PureComponents.EntrySet.Controls.Label()
        Me.lblMySQLVerbindung = New PureComponents.EntrySet.Controls.Label()
        Me.cmdMySQLTest = New PureComponents.EntrySet.Controls.Button()
        Me.chkSSHDiagnoseprotokoll = New PureComponents.EntrySet.Controls.CheckBox()
        Me.txtSSHUSERID = New PureComponents.EntrySet.Controls.EditBox()
        Me.lblSSHUserId = New PureComponents.EntrySet.Controls.Label()
        Me.txtSSHPassword = New PureComponents.EntrySet.Controls.EditBox()
        Me.lblSSHPassword = New PureComponents.EntrySet.Controls.Label()
        Me.txtSSHHostname = New PureComponents.EntrySet.Controls.EditBox()
        Me.lblSSHHostname = New PureComponents.EntrySet.Controls.Label()
        Me.txtSSHPort = New PureComponents.EntrySet.Controls.EditBox()
        Me.lblSSHPort = New PureComponents.EntrySet.Controls.Label()
        Me.chkSSHUse = New PureComponents.EntrySet.Controls.CheckBox()
        Me.lblRestUser = New PureComponents.EntrySet.Controls.Label()
        Me.lblBemSSHPort = New PureComponents.EntrySet.Controls.Label()
        Me.lblBemSSHHostname = New PureComponents.EntrySet.Controls.Label()
        Me.lblBemMySQLPort = New PureComponents.EntrySet.Controls.Label()
        Me.lblBemMySQLServerIP = New PureComponents.EntrySet.Controls.Label()
        Me.lblBemSSHHostPort = New PureComponents.EntrySet.Controls.Label()
        Me.txtSSHHostPort = New PureComponents.EntrySet.Controls.EditBox()
        Me.lblSSHHostPort = New PureComponents.EntrySet.Controls.Label()
        Me.txtSSHListenIP = New PureComponents.EntrySet.Controls.EditBox()
        Me.lblSSHListenIP = New PureComponents.EntrySet.Controls.Label()
        Me.cmdCSAPiUserAnlegen = New PureComponents.EntrySet.Controls.Button()
        Me.ControlHighlight = New PureComponents.EntrySet.Controls.ControlHighlight()
        Me.cmdShopAdresseFreigeben = New PureComponents.EntrySet.Controls.Button()
        Me.Label1 = New PureComponents.EntrySet.Controls.Label()
        Me.cmdInternetShopoeffnen = New PureComponents.EntrySet.Controls.Button()
        Me.txtshopadresse = New PureComponents.EntrySet.Controls.EditBox()
        CType(Me.lblMySQLServerIP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMySQLServerIP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblHinweis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMySQLDataBase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblMySQLDataBase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMySQLUserID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblMySQLUserID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMySQLPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblMySQLPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMySQLPort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblMySQLPort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblMySQLVerbindung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdMySQLTest, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSSHUSERID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblSSHUserId, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSSHPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblSSHPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSSHHostname, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblSSHHostname, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSSHPort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblSSHPort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblRestUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblBemSSHPort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblBemSSHHostname, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblBemMySQLPort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblBemMySQLServerIP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblBemSSHHostPort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSSHHostPort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblSSHHostPort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSSHListenIP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblSSHListenIP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdCSAPiUserAnlegen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ControlHighlight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdShopAdresseFreigeben, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdInternetShopoeffnen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtshopadresse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblMySQLServerIP
        '
        Me.lblMySQLServerIP.BackColor = System.Drawing.Color.Transparent
        Me.lblMySQLServerIP.ForeColor = System.Drawing.Color.Black
        Me.lblMySQLServerIP.Location = New System.Drawing.Point(12, 88)
        Me.lblMySQLServerIP.Name = "lblMySQLServerIP"
        Me.lblMySQLServerIP.Size = New System.Drawing.Size(160, 18)
        LabelStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMySQLServerIP.Style = LabelStyle1
        Me.lblMySQLServerIP.TabIndex = 0
        Me.lblMySQLServerIP.TabStop = False
        Me.lblMySQLServerIP.Text = "Serveradresse (IP oder Name)"
        Me.lblMySQLServerIP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMySQLServerIP
        '
        Me.txtMySQLServerIP.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtMySQLServerIP.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtMySQLServerIP.Description = Nothing
        Me.txtMySQLServerIP.HintText = ""
        Me.txtMySQLServerIP.LeftMark.Style = MarkStyle1
        Me.txtMySQLServerIP.Location = New System.Drawing.Point(178, 88)
        Me.txtMySQLServerIP.Name = "txtMySQLServerIP"
        Me.txtMySQLServerIP.RightMark.Style = MarkStyle2
        ScreenTip1.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip1.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip1.FadeColor = System.Drawing.Color.White
        ScreenTip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip1.ForeColor = System.Drawing.Color.Black
        Me.txtMySQLServerIP.ScreenTip = ScreenTip1
        Me.txtMySQLServerIP.Size = New System.Drawing.Size(200, 20)
        Me.txtMySQLServerIP.StickyLabel = StickyLabel1
        EditBoxStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle1.FadeColor = System.Drawing.Color.White
        EditBoxStyle1.ProgressStyle = ControlProgressStyle1
        Me.txtMySQLServerIP.Style = EditBoxStyle1
        Me.txtMySQLServerIP.TabIndex = 0
        '
        'lblHinweis
        '
        Me.lblHinweis.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHinweis.BackColor = System.Drawing.Color.Transparent
        Me.lblHinweis.ForeColor = System.Drawing.Color.Black
        Me.lblHinweis.Location = New System.Drawing.Point(12, 12)
        Me.lblHinweis.Name = "lblHinweis"
        Me.lblHinweis.Size = New System.Drawing.Size(582, 44)
        LabelStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        LabelStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHinweis.Style = LabelStyle2
        Me.lblHinweis.TabIndex = 2
        Me.lblHinweis.TabStop = False
        Me.lblHinweis.Text = "Hier sind die Einstellungen für den Datenbankzugriff auf die MySQL Datenbank von " &
    "Shopware zu hinterlegen."
        '
        'txtMySQLDataBase
        '
        Me.txtMySQLDataBase.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtMySQLDataBase.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtMySQLDataBase.Description = Nothing
        Me.txtMySQLDataBase.HintText = ""
        Me.txtMySQLDataBase.LeftMark.Style = MarkStyle3
        Me.txtMySQLDataBase.Location = New System.Drawing.Point(178, 114)
        Me.txtMySQLDataBase.Name = "txtMySQLDataBase"
        Me.txtMySQLDataBase.RightMark.Style = MarkStyle4
        ScreenTip2.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip2.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip2.FadeColor = System.Drawing.Color.White
        ScreenTip2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip2.ForeColor = System.Drawing.Color.Black
        Me.txtMySQLDataBase.ScreenTip = ScreenTip2
        Me.txtMySQLDataBase.Size = New System.Drawing.Size(200, 20)
        Me.txtMySQLDataBase.StickyLabel = StickyLabel2
        EditBoxStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle2.FadeColor = System.Drawing.Color.White
        EditBoxStyle2.ProgressStyle = ControlProgressStyle2
        Me.txtMySQLDataBase.Style = EditBoxStyle2
        Me.txtMySQLDataBase.TabIndex = 1
        '
        'lblMySQLDataBase
        '
        Me.lblMySQLDataBase.BackColor = System.Drawing.Color.Transparent
        Me.lblMySQLDataBase.ForeColor = System.Drawing.Color.Black
        Me.lblMySQLDataBase.Location = New System.Drawing.Point(12, 114)
        Me.lblMySQLDataBase.Name = "lblMySQLDataBase"
        Me.lblMySQLDataBase.Size = New System.Drawing.Size(160, 18)
        LabelStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMySQLDataBase.Style = LabelStyle3
        Me.lblMySQLDataBase.TabIndex = 3
        Me.lblMySQLDataBase.TabStop = False
        Me.lblMySQLDataBase.Text = "Datenbankname"
        Me.lblMySQLDataBase.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMySQLUserID
        '
        Me.txtMySQLUserID.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtMySQLUserID.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtMySQLUserID.Description = Nothing
        Me.txtMySQLUserID.HintText = ""
        Me.txtMySQLUserID.LeftMark.Style = MarkStyle5
        Me.txtMySQLUserID.Location = New System.Drawing.Point(178, 140)
        Me.txtMySQLUserID.Name = "txtMySQLUserID"
        Me.txtMySQLUserID.RightMark.Style = MarkStyle6
        ScreenTip3.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip3.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip3.FadeColor = System.Drawing.Color.White
        ScreenTip3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip3.ForeColor = System.Drawing.Color.Black
        Me.txtMySQLUserID.ScreenTip = ScreenTip3
        Me.txtMySQLUserID.Size = New System.Drawing.Size(200, 20)
        Me.txtMySQLUserID.StickyLabel = StickyLabel3
        EditBoxStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle3.FadeColor = System.Drawing.Color.White
        EditBoxStyle3.ProgressStyle = ControlProgressStyle3
        Me.txtMySQLUserID.Style = EditBoxStyle3
        Me.txtMySQLUserID.TabIndex = 2
        '
        'lblMySQLUserID
        '
        Me.lblMySQLUserID.BackColor = System.Drawing.Color.Transparent
        Me.lblMySQLUserID.ForeColor = System.Drawing.Color.Black
        Me.lblMySQLUserID.Location = New System.Drawing.Point(12, 140)
        Me.lblMySQLUserID.Name = "lblMySQLUserID"
        Me.lblMySQLUserID.Size = New System.Drawing.Size(160, 18)
        LabelStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMySQLUserID.Style = LabelStyle4
        Me.lblMySQLUserID.TabIndex = 5
        Me.lblMySQLUserID.TabStop = False
        Me.lblMySQLUserID.Text = "Benutzername"
        Me.lblMySQLUserID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMySQLPassword
        '
        Me.txtMySQLPassword.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtMySQLPassword.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtMySQLPassword.Description = Nothing
        Me.txtMySQLPassword.HintText = ""
        Me.txtMySQLPassword.LeftMark.Style = MarkStyle7
        Me.txtMySQLPassword.Location = New System.Drawing.Point(178, 166)
        Me.txtMySQLPassword.Name = "txtMySQLPassword"
        Me.txtMySQLPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtMySQLPassword.RightMark.Style = MarkStyle8
        ScreenTip4.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip4.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip4.FadeColor = System.Drawing.Color.White
        ScreenTip4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip4.ForeColor = System.Drawing.Color.Black
        Me.txtMySQLPassword.ScreenTip = ScreenTip4
        Me.txtMySQLPassword.Size = New System.Drawing.Size(200, 20)
        Me.txtMySQLPassword.StickyLabel = StickyLabel4
        EditBoxStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle4.FadeColor = System.Drawing.Color.White
        EditBoxStyle4.ProgressStyle = ControlProgressStyle4
        Me.txtMySQLPassword.Style = EditBoxStyle4
        Me.txtMySQLPassword.TabIndex = 3
        '
        'lblMySQLPassword
        '
        Me.lblMySQLPassword.BackColor = System.Drawing.Color.Transparent
        Me.lblMySQLPassword.ForeColor = System.Drawing.Color.Black
        Me.lblMySQLPassword.Location = New System.Drawing.Point(12, 166)
        Me.lblMySQLPassword.Name = "lblMySQLPassword"
        Me.lblMySQLPassword.Size = New System.Drawing.Size(160, 18)
        LabelStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMySQLPassword.Style = LabelStyle5
        Me.lblMySQLPassword.TabIndex = 7
        Me.lblMySQLPassword.TabStop = False
        Me.lblMySQLPassword.Text = "Kennwort"
        Me.lblMySQLPassword.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMySQLPort
        '
        Me.txtMySQLPort.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtMySQLPort.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtMySQLPort.Description = Nothing
        Me.txtMySQLPort.HintText = ""
        Me.txtMySQLPort.LeftMark.Style = MarkStyle9
        Me.txtMySQLPort.Location = New System.Drawing.Point(178, 192)
        Me.txtMySQLPort.Name = "txtMySQLPort"
        Me.txtMySQLPort.RightMark.Style = MarkStyle10
        ScreenTip5.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip5.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip5.FadeColor = System.Drawing.Color.White
        ScreenTip5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip5.ForeColor = System.Drawing.Color.Black
        Me.txtMySQLPort.ScreenTip = ScreenTip5
        Me.txtMySQLPort.Size = New System.Drawing.Size(62, 20)
        Me.txtMySQLPort.StickyLabel = StickyLabel5
        EditBoxStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle5.FadeColor = System.Drawing.Color.White
        EditBoxStyle5.ProgressStyle = ControlProgressStyle5
        Me.txtMySQLPort.Style = EditBoxStyle5
        Me.txtMySQLPort.TabIndex = 4
        '
        'lblMySQLPort
        '
        Me.lblMySQLPort.BackColor = System.Drawing.Color.Transparent
        Me.lblMySQLPort.ForeColor = System.Drawing.Color.Black
        Me.lblMySQLPort.Location = New System.Drawing.Point(12, 192)
        Me.lblMySQLPort.Name = "lblMySQLPort"
        Me.lblMySQLPort.Size = New System.Drawing.Size(160, 18)
        LabelStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMySQLPort.Style = LabelStyle6
        Me.lblMySQLPort.TabIndex = 9
        Me.lblMySQLPort.TabStop = False
        Me.lblMySQLPort.Text = "Port"
        Me.lblMySQLPort.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMySQLVerbindung
        '
        Me.lblMySQLVerbindung.BackColor = System.Drawing.Color.Transparent
        Me.lblMySQLVerbindung.ForeColor = System.Drawing.Color.Black
        Me.lblMySQLVerbindung.Location = New System.Drawing.Point(12, 469)
        Me.lblMySQLVerbindung.Name = "lblMySQLVerbindung"
        Me.lblMySQLVerbindung.Size = New System.Drawing.Size(582, 41)
        LabelStyle7.BorderStyle = PureComponents.EntrySet.BorderStyle.FlatFixed
        LabelStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMySQLVerbindung.Style = LabelStyle7
        Me.lblMySQLVerbindung.TabIndex = 12
        Me.lblMySQLVerbindung.TabStop = False
        Me.lblMySQLVerbindung.Text = "MySQL Verbindung"
        Me.lblMySQLVerbindung.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblMySQLVerbindung.Visible = False
        '
        'cmdMySQLTest
        '
        Me.cmdMySQLTest.Description = Nothing
        Me.cmdMySQLTest.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdMySQLTest.Image = My.Resources.Resources.wand
        Me.cmdMySQLTest.Location = New System.Drawing.Point(12, 432)
        Me.cmdMySQLTest.Name = "cmdMySQLTest"
        Me.cmdMySQLTest.Size = New System.Drawing.Size(141, 31)
        ButtonStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMySQLTest.Style = ButtonStyle1
        Me.cmdMySQLTest.TabIndex = 16
        Me.cmdMySQLTest.Text = "testen"
        '
        'chkSSHDiagnoseprotokoll
        '
        Me.chkSSHDiagnoseprotokoll.Description = Nothing
        Me.chkSSHDiagnoseprotokoll.Location = New System.Drawing.Point(178, 406)
        Me.chkSSHDiagnoseprotokoll.Name = "chkSSHDiagnoseprotokoll"
        Me.chkSSHDiagnoseprotokoll.Size = New System.Drawing.Size(155, 20)
        CheckBoxStyle1.CheckStyle = CheckSignStyle1
        CheckBoxStyle1.LabelStyle = CheckBoxLabelStyle1
        Me.chkSSHDiagnoseprotokoll.Style = CheckBoxStyle1
        Me.chkSSHDiagnoseprotokoll.TabIndex = 14
        Me.chkSSHDiagnoseprotokoll.Text = "Diagnoseprotokollierung"
        '
        'txtSSHUSERID
        '
        Me.txtSSHUSERID.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtSSHUSERID.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtSSHUSERID.Description = Nothing
        Me.txtSSHUSERID.HintText = ""
        Me.txtSSHUSERID.LeftMark.Style = MarkStyle11
        Me.txtSSHUSERID.Location = New System.Drawing.Point(178, 278)
        Me.txtSSHUSERID.Name = "txtSSHUSERID"
        Me.txtSSHUSERID.RightMark.Style = MarkStyle12
        ScreenTip6.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip6.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip6.FadeColor = System.Drawing.Color.White
        ScreenTip6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip6.ForeColor = System.Drawing.Color.Black
        Me.txtSSHUSERID.ScreenTip = ScreenTip6
        Me.txtSSHUSERID.Size = New System.Drawing.Size(185, 20)
        Me.txtSSHUSERID.StickyLabel = StickyLabel6
        EditBoxStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle6.FadeColor = System.Drawing.Color.White
        EditBoxStyle6.ProgressStyle = ControlProgressStyle6
        Me.txtSSHUSERID.Style = EditBoxStyle6
        Me.txtSSHUSERID.TabIndex = 9
        '
        'lblSSHUserId
        '
        Me.lblSSHUserId.BackColor = System.Drawing.Color.Transparent
        Me.lblSSHUserId.ForeColor = System.Drawing.Color.Black
        Me.lblSSHUserId.Location = New System.Drawing.Point(12, 278)
        Me.lblSSHUserId.Name = "lblSSHUserId"
        Me.lblSSHUserId.Size = New System.Drawing.Size(160, 18)
        LabelStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSSHUserId.Style = LabelStyle8
        Me.lblSSHUserId.TabIndex = 111
        Me.lblSSHUserId.TabStop = False
        Me.lblSSHUserId.Text = "SSH Benutzername"
        Me.lblSSHUserId.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSSHPassword
        '
        Me.txtSSHPassword.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtSSHPassword.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtSSHPassword.Description = Nothing
        Me.txtSSHPassword.HintText = ""
        Me.txtSSHPassword.LeftMark.Style = MarkStyle13
        Me.txtSSHPassword.Location = New System.Drawing.Point(178, 303)
        Me.txtSSHPassword.Name = "txtSSHPassword"
        Me.txtSSHPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSSHPassword.RightMark.Style = MarkStyle14
        ScreenTip7.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip7.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip7.FadeColor = System.Drawing.Color.White
        ScreenTip7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip7.ForeColor = System.Drawing.Color.Black
        Me.txtSSHPassword.ScreenTip = ScreenTip7
        Me.txtSSHPassword.Size = New System.Drawing.Size(185, 20)
        Me.txtSSHPassword.StickyLabel = StickyLabel7
        EditBoxStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle7.FadeColor = System.Drawing.Color.White
        EditBoxStyle7.ProgressStyle = ControlProgressStyle7
        Me.txtSSHPassword.Style = EditBoxStyle7
        Me.txtSSHPassword.TabIndex = 10
        '
        'lblSSHPassword
        '
        Me.lblSSHPassword.BackColor = System.Drawing.Color.Transparent
        Me.lblSSHPassword.ForeColor = System.Drawing.Color.Black
        Me.lblSSHPassword.Location = New System.Drawing.Point(84, 301)
        Me.lblSSHPassword.Name = "lblSSHPassword"
        Me.lblSSHPassword.Size = New System.Drawing.Size(88, 18)
        LabelStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSSHPassword.Style = LabelStyle9
        Me.lblSSHPassword.TabIndex = 110
        Me.lblSSHPassword.TabStop = False
        Me.lblSSHPassword.Text = "SSH Kennwort"
        Me.lblSSHPassword.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSSHHostname
        '
        Me.txtSSHHostname.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtSSHHostname.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtSSHHostname.Description = Nothing
        Me.txtSSHHostname.HintText = ""
        Me.txtSSHHostname.LeftMark.Style = MarkStyle15
        Me.txtSSHHostname.Location = New System.Drawing.Point(178, 252)
        Me.txtSSHHostname.Name = "txtSSHHostname"
        Me.txtSSHHostname.RightMark.Style = MarkStyle16
        ScreenTip8.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip8.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip8.FadeColor = System.Drawing.Color.White
        ScreenTip8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip8.ForeColor = System.Drawing.Color.Black
        Me.txtSSHHostname.ScreenTip = ScreenTip8
        Me.txtSSHHostname.Size = New System.Drawing.Size(185, 20)
        Me.txtSSHHostname.StickyLabel = StickyLabel8
        EditBoxStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle8.FadeColor = System.Drawing.Color.White
        EditBoxStyle8.ProgressStyle = ControlProgressStyle8
        Me.txtSSHHostname.Style = EditBoxStyle8
        Me.txtSSHHostname.TabIndex = 8
        '
        'lblSSHHostname
        '
        Me.lblSSHHostname.BackColor = System.Drawing.Color.Transparent
        Me.lblSSHHostname.ForeColor = System.Drawing.Color.Black
        Me.lblSSHHostname.Location = New System.Drawing.Point(63, 252)
        Me.lblSSHHostname.Name = "lblSSHHostname"
        Me.lblSSHHostname.Size = New System.Drawing.Size(109, 20)
        LabelStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSSHHostname.Style = LabelStyle10
        Me.lblSSHHostname.TabIndex = 109
        Me.lblSSHHostname.TabStop = False
        Me.lblSSHHostname.Text = "SSH Serveradresse"
        Me.lblSSHHostname.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSSHPort
        '
        Me.txtSSHPort.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtSSHPort.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtSSHPort.Description = Nothing
        Me.txtSSHPort.HintText = ""
        Me.txtSSHPort.LeftMark.Style = MarkStyle17
        Me.txtSSHPort.Location = New System.Drawing.Point(178, 380)
        Me.txtSSHPort.Name = "txtSSHPort"
        Me.txtSSHPort.RightMark.Style = MarkStyle18
        ScreenTip9.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip9.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip9.FadeColor = System.Drawing.Color.White
        ScreenTip9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip9.ForeColor = System.Drawing.Color.Black
        Me.txtSSHPort.ScreenTip = ScreenTip9
        Me.txtSSHPort.Size = New System.Drawing.Size(49, 20)
        Me.txtSSHPort.StickyLabel = StickyLabel9
        EditBoxStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle9.FadeColor = System.Drawing.Color.White
        EditBoxStyle9.ProgressStyle = ControlProgressStyle9
        Me.txtSSHPort.Style = EditBoxStyle9
        Me.txtSSHPort.TabIndex = 13
        '
        'lblSSHPort
        '
        Me.lblSSHPort.BackColor = System.Drawing.Color.Transparent
        Me.lblSSHPort.ForeColor = System.Drawing.Color.Black
        Me.lblSSHPort.Location = New System.Drawing.Point(105, 380)
        Me.lblSSHPort.Name = "lblSSHPort"
        Me.lblSSHPort.Size = New System.Drawing.Size(67, 20)
        LabelStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSSHPort.Style = LabelStyle11
        Me.lblSSHPort.TabIndex = 108
        Me.lblSSHPort.TabStop = False
        Me.lblSSHPort.Text = "SSH Port"
        Me.lblSSHPort.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkSSHUse
        '
        Me.chkSSHUse.Description = Nothing
        Me.chkSSHUse.Location = New System.Drawing.Point(12, 228)
        Me.chkSSHUse.Name = "chkSSHUse"
        Me.chkSSHUse.Size = New System.Drawing.Size(146, 17)
        CheckBoxStyle2.CheckStyle = CheckSignStyle2
        CheckBoxStyle2.LabelStyle = CheckBoxLabelStyle2
        Me.chkSSHUse.Style = CheckBoxStyle2
        Me.chkSSHUse.TabIndex = 5
        Me.chkSSHUse.Text = "SSH Tunnel verwenden"
        '
        'lblRestUser
        '
        Me.lblRestUser.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRestUser.BackColor = System.Drawing.Color.Transparent
        Me.lblRestUser.ForeColor = System.Drawing.Color.Black
        Me.lblRestUser.Location = New System.Drawing.Point(159, 432)
        Me.lblRestUser.Name = "lblRestUser"
        Me.lblRestUser.Size = New System.Drawing.Size(435, 31)
        LabelStyle12.BackColor = System.Drawing.Color.LightGreen
        LabelStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRestUser.Style = LabelStyle12
        Me.lblRestUser.TabIndex = 114
        Me.lblRestUser.TabStop = False
        Me.lblRestUser.Text = "REST-User"
        Me.lblRestUser.Visible = False
        '
        'lblBemSSHPort
        '
        Me.lblBemSSHPort.BackColor = System.Drawing.Color.Transparent
        Me.lblBemSSHPort.ForeColor = System.Drawing.Color.Black
        Me.lblBemSSHPort.Location = New System.Drawing.Point(236, 381)
        Me.lblBemSSHPort.Name = "lblBemSSHPort"
        Me.lblBemSSHPort.Size = New System.Drawing.Size(82, 17)
        LabelStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBemSSHPort.Style = LabelStyle13
        Me.lblBemSSHPort.TabIndex = 122
        Me.lblBemSSHPort.TabStop = False
        Me.lblBemSSHPort.Text = "meistens 22"
        '
        'lblBemSSHHostname
        '
        Me.lblBemSSHHostname.BackColor = System.Drawing.Color.Transparent
        Me.lblBemSSHHostname.ForeColor = System.Drawing.Color.Black
        Me.lblBemSSHHostname.Location = New System.Drawing.Point(369, 254)
        Me.lblBemSSHHostname.Name = "lblBemSSHHostname"
        Me.lblBemSSHHostname.Size = New System.Drawing.Size(243, 15)
        LabelStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBemSSHHostname.Style = LabelStyle14
        Me.lblBemSSHHostname.TabIndex = 121
        Me.lblBemSSHHostname.TabStop = False
        Me.lblBemSSHHostname.Text = "IP Adresse um den SSH Server zu erreichen"
        '
        'lblBemMySQLPort
        '
        Me.lblBemMySQLPort.BackColor = System.Drawing.Color.Transparent
        Me.lblBemMySQLPort.ForeColor = System.Drawing.Color.Black
        Me.lblBemMySQLPort.Location = New System.Drawing.Point(246, 194)
        Me.lblBemMySQLPort.Name = "lblBemMySQLPort"
        Me.lblBemMySQLPort.Size = New System.Drawing.Size(94, 16)
        LabelStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBemMySQLPort.Style = LabelStyle15
        Me.lblBemMySQLPort.TabIndex = 120
        Me.lblBemMySQLPort.TabStop = False
        Me.lblBemMySQLPort.Text = "meistens 3306"
        '
        'lblBemMySQLServerIP
        '
        Me.lblBemMySQLServerIP.BackColor = System.Drawing.Color.Transparent
        Me.lblBemMySQLServerIP.ForeColor = System.Drawing.Color.Black
        Me.lblBemMySQLServerIP.Location = New System.Drawing.Point(384, 92)
        Me.lblBemMySQLServerIP.Name = "lblBemMySQLServerIP"
        Me.lblBemMySQLServerIP.Size = New System.Drawing.Size(228, 15)
        LabelStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBemMySQLServerIP.Style = LabelStyle16
        Me.lblBemMySQLServerIP.TabIndex = 119
        Me.lblBemMySQLServerIP.TabStop = False
        Me.lblBemMySQLServerIP.Text = "bei SSH Verbindungen meistens 127.0.0.1"
        '
        'lblBemSSHHostPort
        '
        Me.lblBemSSHHostPort.BackColor = System.Drawing.Color.Transparent
        Me.lblBemSSHHostPort.ForeColor = System.Drawing.Color.Black
        Me.lblBemSSHHostPort.Location = New System.Drawing.Point(236, 357)
        Me.lblBemSSHHostPort.Name = "lblBemSSHHostPort"
        Me.lblBemSSHHostPort.Size = New System.Drawing.Size(127, 18)
        LabelStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBemSSHHostPort.Style = LabelStyle17
        Me.lblBemSSHHostPort.TabIndex = 128
        Me.lblBemSSHHostPort.TabStop = False
        Me.lblBemSSHHostPort.Text = "meistens 3306"
        Me.lblBemSSHHostPort.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSSHHostPort
        '
        Me.txtSSHHostPort.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtSSHHostPort.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtSSHHostPort.Description = Nothing
        Me.txtSSHHostPort.HintText = ""
        Me.txtSSHHostPort.LeftMark.Style = MarkStyle19
        Me.txtSSHHostPort.Location = New System.Drawing.Point(178, 355)
        Me.txtSSHHostPort.Name = "txtSSHHostPort"
        Me.txtSSHHostPort.RightMark.Style = MarkStyle20
        ScreenTip10.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip10.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip10.FadeColor = System.Drawing.Color.White
        ScreenTip10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip10.ForeColor = System.Drawing.Color.Black
        Me.txtSSHHostPort.ScreenTip = ScreenTip10
        Me.txtSSHHostPort.Size = New System.Drawing.Size(51, 20)
        Me.txtSSHHostPort.StickyLabel = StickyLabel10
        EditBoxStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle10.FadeColor = System.Drawing.Color.White
        EditBoxStyle10.ProgressStyle = ControlProgressStyle10
        Me.txtSSHHostPort.Style = EditBoxStyle10
        Me.txtSSHHostPort.TabIndex = 12
        '
        'lblSSHHostPort
        '
        Me.lblSSHHostPort.BackColor = System.Drawing.Color.Transparent
        Me.lblSSHHostPort.ForeColor = System.Drawing.Color.Black
        Me.lblSSHHostPort.Location = New System.Drawing.Point(56, 357)
        Me.lblSSHHostPort.Name = "lblSSHHostPort"
        Me.lblSSHHostPort.Size = New System.Drawing.Size(116, 18)
        LabelStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSSHHostPort.Style = LabelStyle18
        Me.lblSSHHostPort.TabIndex = 127
        Me.lblSSHHostPort.TabStop = False
        Me.lblSSHHostPort.Text = "SSH Remote Port"
        Me.lblSSHHostPort.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSSHListenIP
        '
        Me.txtSSHListenIP.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtSSHListenIP.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtSSHListenIP.Description = Nothing
        Me.txtSSHListenIP.HintText = ""
        Me.txtSSHListenIP.LeftMark.Style = MarkStyle21
        Me.txtSSHListenIP.Location = New System.Drawing.Point(178, 329)
        Me.txtSSHListenIP.Name = "txtSSHListenIP"
        Me.txtSSHListenIP.RightMark.Style = MarkStyle22
        ScreenTip11.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip11.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip11.FadeColor = System.Drawing.Color.White
        ScreenTip11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip11.ForeColor = System.Drawing.Color.Black
        Me.txtSSHListenIP.ScreenTip = ScreenTip11
        Me.txtSSHListenIP.Size = New System.Drawing.Size(185, 20)
        Me.txtSSHListenIP.StickyLabel = StickyLabel11
        EditBoxStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle11.FadeColor = System.Drawing.Color.White
        EditBoxStyle11.ProgressStyle = ControlProgressStyle11
        Me.txtSSHListenIP.Style = EditBoxStyle11
        Me.txtSSHListenIP.TabIndex = 11
        '
        'lblSSHListenIP
        '
        Me.lblSSHListenIP.BackColor = System.Drawing.Color.Transparent
        Me.lblSSHListenIP.ForeColor = System.Drawing.Color.Black
        Me.lblSSHListenIP.Location = New System.Drawing.Point(84, 327)
        Me.lblSSHListenIP.Name = "lblSSHListenIP"
        Me.lblSSHListenIP.Size = New System.Drawing.Size(88, 18)
        LabelStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSSHListenIP.Style = LabelStyle19
        Me.lblSSHListenIP.TabIndex = 126
        Me.lblSSHListenIP.TabStop = False
        Me.lblSSHListenIP.Text = "SSH Listen IP"
        Me.lblSSHListenIP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdCSAPiUserAnlegen
        '
        Me.cmdCSAPiUserAnlegen.Description = Nothing
        Me.cmdCSAPiUserAnlegen.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdCSAPiUserAnlegen.Location = New System.Drawing.Point(12, 406)
        Me.cmdCSAPiUserAnlegen.Name = "cmdCSAPiUserAnlegen"
        Me.cmdCSAPiUserAnlegen.Size = New System.Drawing.Size(141, 20)
        ButtonStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCSAPiUserAnlegen.Style = ButtonStyle2
        Me.cmdCSAPiUserAnlegen.TabIndex = 129
        Me.cmdCSAPiUserAnlegen.Text = "CSAPI User anlegen"
        Me.cmdCSAPiUserAnlegen.Visible = False
        '
        'ControlHighlight
        '
        Me.ControlHighlight.DescriptionControl = Nothing
        Me.ControlHighlight.FocusBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ControlHighlight.HostingForm = Me
        '
        'cmdShopAdresseFreigeben
        '
        Me.cmdShopAdresseFreigeben.Description = Nothing
        Me.cmdShopAdresseFreigeben.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdShopAdresseFreigeben.Image = My.Resources.Resources.key
        Me.cmdShopAdresseFreigeben.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdShopAdresseFreigeben.Location = New System.Drawing.Point(506, 62)
        Me.cmdShopAdresseFreigeben.Name = "cmdShopAdresseFreigeben"
        Me.cmdShopAdresseFreigeben.Size = New System.Drawing.Size(20, 20)
        ButtonStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdShopAdresseFreigeben.Style = ButtonStyle3
        Me.cmdShopAdresseFreigeben.TabIndex = 131
        Me.cmdShopAdresseFreigeben.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(12, 62)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 17)
        LabelStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Style = LabelStyle20
        Me.Label1.TabIndex = 133
        Me.Label1.TabStop = False
        Me.Label1.Text = "Shopadresse"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdInternetShopoeffnen
        '
        Me.cmdInternetShopoeffnen.Description = Nothing
        Me.cmdInternetShopoeffnen.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdInternetShopoeffnen.Image = My.Resources.Resources.world
        Me.cmdInternetShopoeffnen.Location = New System.Drawing.Point(480, 62)
        Me.cmdInternetShopoeffnen.Name = "cmdInternetShopoeffnen"
        Me.cmdInternetShopoeffnen.Size = New System.Drawing.Size(20, 20)
        ButtonStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInternetShopoeffnen.Style = ButtonStyle4
        Me.cmdInternetShopoeffnen.TabIndex = 132
        '
        'txtshopadresse
        '
        Me.txtshopadresse.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtshopadresse.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtshopadresse.Description = Nothing
        Me.txtshopadresse.HintText = ""
        Me.txtshopadresse.LeftMark.Style = MarkStyle23
        Me.txtshopadresse.Location = New System.Drawing.Point(178, 62)
        Me.txtshopadresse.Name = "txtshopadresse"
        Me.txtshopadresse.RightMark.Style = MarkStyle24
        ScreenTip12.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip12.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip12.FadeColor = System.Drawing.Color.White
        ScreenTip12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip12.ForeColor = System.Drawing.Color.Black
        Me.txtshopadresse.ScreenTip = ScreenTip12
        Me.txtshopadresse.Size = New System.Drawing.Size(296, 20)
        Me.txtshopadresse.StickyLabel = StickyLabel12
        EditBoxStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle12.FadeColor = System.Drawing.Color.White
        EditBoxStyle12.ProgressStyle = ControlProgressStyle12
        Me.txtshopadresse.Style = EditBoxStyle12
        Me.txtshopadresse.TabIndex = 130
        '
        'FrmEinstAllgMySQL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(621, 588)
        Me.Controls.Add(Me.cmdShopAdresseFreigeben)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdInternetShopoeffnen)
        Me.Controls.Add(Me.txtshopadresse)
        Me.Controls.Add(Me.cmdCSAPiUserAnlegen)
        Me.Controls.Add(Me.lblBemSSHHostPort)
        Me.Controls.Add(Me.txtSSHHostPort)
        Me.Controls.Add(Me.lblSSHHostPort)
        Me.Controls.Add(Me.txtSSHListenIP)
        Me.Controls.Add(Me.lblSSHListenIP)
        Me.Controls.Add(Me.lblBemSSHPort)
        Me.Controls.Add(Me.lblBemSSHHostname)
        Me.Controls.Add(Me.lblBemMySQLPort)
        Me.Controls.Add(Me.lblBemMySQLServerIP)
        Me.Controls.Add(Me.lblRestUser)
        Me.Controls.Add(Me.chkSSHDiagnoseprotokoll)
        Me.Controls.Add(Me.txtSSHUSERID)
        Me.Controls.Add(Me.lblSSHUserId)
        Me.Controls.Add(Me.txtSSHPassword)
        Me.Controls.Add(Me.lblSSHPassword)
        Me.Controls.Add(Me.txtSSHHostname)
        Me.Controls.Add(Me.lblSSHHostname)
        Me.Controls.Add(Me.txtSSHPort)
        Me.Controls.Add(Me.lblSSHPort)
        Me.Controls.Add(Me.chkSSHUse)
        Me.Controls.Add(Me.lblMySQLVerbindung)
        Me.Controls.Add(Me.cmdMySQLTest)
        Me.Controls.Add(Me.txtMySQLPort)
        Me.Controls.Add(Me.lblMySQLPort)
        Me.Controls.Add(Me.txtMySQLPassword)
        Me.Controls.Add(Me.lblMySQLPassword)
        Me.Controls.Add(Me.txtMySQLUserID)
        Me.Controls.Add(Me.lblMySQLUserID)
        Me.Controls.Add(Me.txtMySQLDataBase)
        Me.Controls.Add(Me.lblMySQLDataBase)
        Me.Controls.Add(Me.lblHinweis)
        Me.Controls.Add(Me.txtMySQLServerIP)
        Me.Controls.Add(Me.lblMySQLServerIP)
        Me.Name = "FrmEinstAllgMySQL"
        Me.Text = "MySQL Einstellungen"
        CType(Me.lblMySQLServerIP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMySQLServerIP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblHinweis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMySQLDataBase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblMySQLDataBase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMySQLUserID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblMySQLUserID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMySQLPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblMySQLPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMySQLPort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblMySQLPort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblMySQLVerbindung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdMySQLTest, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSSHUSERID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblSSHUserId, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSSHPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblSSHPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSSHHostname, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblSSHHostname, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSSHPort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblSSHPort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblRestUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblBemSSHPort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblBemSSHHostname, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblBemMySQLPort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblBemMySQLServerIP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblBemSSHHostPort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSSHHostPort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblSSHHostPort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSSHListenIP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblSSHListenIP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdCSAPiUserAnlegen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ControlHighlight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdShopAdresseFreigeben, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdInternetShopoeffnen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtshopadresse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblHinweis As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtMySQLServerIP As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents lblMySQLServerIP As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtMySQLDataBase As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents lblMySQLDataBase As PureComponents.EntrySet.Controls.Label
    Friend WithEvents ControlHighlight As PureComponents.EntrySet.Controls.ControlHighlight
    Friend WithEvents txtMySQLPassword As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents lblMySQLPassword As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtMySQLUserID As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents lblMySQLUserID As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtMySQLPort As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents lblMySQLPort As PureComponents.EntrySet.Controls.Label
    Friend WithEvents cmdMySQLTest As PureComponents.EntrySet.Controls.Button
    Friend WithEvents lblMySQLVerbindung As PureComponents.EntrySet.Controls.Label
    Friend WithEvents chkSSHDiagnoseprotokoll As PureComponents.EntrySet.Controls.CheckBox
    Friend WithEvents txtSSHUSERID As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents lblSSHUserId As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtSSHPassword As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents lblSSHPassword As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtSSHHostname As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents lblSSHHostname As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtSSHPort As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents lblSSHPort As PureComponents.EntrySet.Controls.Label
    Friend WithEvents chkSSHUse As PureComponents.EntrySet.Controls.CheckBox
    Friend WithEvents lblRestUser As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblBemSSHHostPort As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtSSHHostPort As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents lblSSHHostPort As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtSSHListenIP As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents lblSSHListenIP As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblBemSSHPort As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblBemSSHHostname As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblBemMySQLPort As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblBemMySQLServerIP As PureComponents.EntrySet.Controls.Label
    Friend WithEvents cmdCSAPiUserAnlegen As PureComponents.EntrySet.Controls.Button
    Friend WithEvents cmdShopAdresseFreigeben As PureComponents.EntrySet.Controls.Button
    Friend WithEvents Label1 As PureComponents.EntrySet.Controls.Label
    Friend WithEvents cmdInternetShopoeffnen As PureComponents.EntrySet.Controls.Button
    Friend WithEvents txtshopadresse As PureComponents.EntrySet.Controls.EditBox
End Class
