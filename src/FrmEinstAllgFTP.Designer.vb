<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEinstAllgFTP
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
        Dim CheckBoxStyle1 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle1 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle1 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim CheckBoxStyle2 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle2 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle2 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim MarkStyle11 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle12 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip6 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel6 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle6 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle6 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim LabelStyle8 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim ButtonStyle1 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim ButtonStyle2 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim LabelStyle9 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim MarkStyle13 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle14 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip7 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel7 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle7 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle7 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim LabelStyle10 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim Mark1 As PureComponents.EntrySet.Mark = New PureComponents.EntrySet.Mark()
        Dim MarkStyle15 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim Mark2 As PureComponents.EntrySet.Mark = New PureComponents.EntrySet.Mark()
        Dim MarkStyle16 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip8 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel8 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim ComboBoxStyle1 As PureComponents.EntrySet.Controls.ComboBoxStyle = New PureComponents.EntrySet.Controls.ComboBoxStyle()
        Dim ComboBoxStyleList1 As PureComponents.EntrySet.Controls.ComboBoxStyleList = New PureComponents.EntrySet.Controls.ComboBoxStyleList()
        Dim ComboBoxStyleListItem1 As PureComponents.EntrySet.Controls.ComboBoxStyleListItem = New PureComponents.EntrySet.Controls.ComboBoxStyleListItem()
        Dim ControlProgressStyle8 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim LabelStyle11 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim Mark3 As PureComponents.EntrySet.Mark = New PureComponents.EntrySet.Mark()
        Dim MarkStyle17 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim Mark4 As PureComponents.EntrySet.Mark = New PureComponents.EntrySet.Mark()
        Dim MarkStyle18 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip9 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel9 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim ComboBoxStyle2 As PureComponents.EntrySet.Controls.ComboBoxStyle = New PureComponents.EntrySet.Controls.ComboBoxStyle()
        Dim ComboBoxStyleList2 As PureComponents.EntrySet.Controls.ComboBoxStyleList = New PureComponents.EntrySet.Controls.ComboBoxStyleList()
        Dim ComboBoxStyleListItem2 As PureComponents.EntrySet.Controls.ComboBoxStyleListItem = New PureComponents.EntrySet.Controls.ComboBoxStyleListItem()
        Dim ControlProgressStyle9 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim CheckBoxStyle3 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle3 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle3 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim ButtonStyle3 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim ButtonStyle4 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim ButtonStyle5 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim ButtonStyle6 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Me.lblFTPHostname = New PureComponents.EntrySet.Controls.Label()
        Me.txtFTPHostname = New PureComponents.EntrySet.Controls.EditBox()
        Me.lblHinweis = New PureComponents.EntrySet.Controls.Label()
        Me.txtFTPRootfolder = New PureComponents.EntrySet.Controls.EditBox()
        Me.lblFTPRootfolder = New PureComponents.EntrySet.Controls.Label()
        Me.txtFTPUserID = New PureComponents.EntrySet.Controls.EditBox()
        Me.lblFTPUserID = New PureComponents.EntrySet.Controls.Label()
        Me.txtFTPPassword = New PureComponents.EntrySet.Controls.EditBox()
        Me.lblFTPPassword = New PureComponents.EntrySet.Controls.Label()
        Me.txtFTPPort = New PureComponents.EntrySet.Controls.EditBox()
        Me.lblFTPPort = New PureComponents.EntrySet.Controls.Label()
        Me.LblFTPVerbindungMeldung = New PureComponents.EntrySet.Controls.Label()
        Me.chkFTPPassiv = New PureComponents.EntrySet.Controls.CheckBox()
        Me.chkFTPShowStatus = New PureComponents.EntrySet.Controls.CheckBox()
        Me.txtFTPCryptoFolder = New PureComponents.EntrySet.Controls.EditBox()
        Me.lblFTPCryptoFolder = New PureComponents.EntrySet.Controls.Label()
        Me.cmdFTPCryptoFolderGenerieren = New PureComponents.EntrySet.Controls.Button()
        Me.cmdPHPScriptUpload = New PureComponents.EntrySet.Controls.Button()
        Me.Label1 = New PureComponents.EntrySet.Controls.Label()
        Me.txtshopadresse = New PureComponents.EntrySet.Controls.EditBox()
        Me.lblFTPProtocol = New PureComponents.EntrySet.Controls.Label()
        Me.ComboFTPProtocol = New PureComponents.EntrySet.Controls.ComboBox()
        Me.lblftpssl = New PureComponents.EntrySet.Controls.Label()
        Me.comboftpssl = New PureComponents.EntrySet.Controls.ComboBox()
        Me.chkFTPDiagnoseprotokoll = New PureComponents.EntrySet.Controls.CheckBox()
        Me.cmdFTPBrowser = New PureComponents.EntrySet.Controls.Button()
        Me.cmdShopAdresseFreigeben = New PureComponents.EntrySet.Controls.Button()
        Me.cmdInternetShopoeffnen = New PureComponents.EntrySet.Controls.Button()
        Me.cmdFTPTest = New PureComponents.EntrySet.Controls.Button()
        Me.ControlHighlight = New PureComponents.EntrySet.Controls.ControlHighlight()
        Me.ChkUseDigestAuth = New System.Windows.Forms.CheckBox()
        Me.TxtAPIPassword = New System.Windows.Forms.TextBox()
        Me.GrpBoxAPIZugang = New System.Windows.Forms.GroupBox()
        Me.CmdGetSWVersion = New System.Windows.Forms.Button()
        CType(Me.lblFTPHostname, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFTPHostname, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblHinweis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFTPRootfolder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblFTPRootfolder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFTPUserID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblFTPUserID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFTPPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblFTPPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFTPPort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblFTPPort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LblFTPVerbindungMeldung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFTPCryptoFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblFTPCryptoFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdFTPCryptoFolderGenerieren, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdPHPScriptUpload, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtshopadresse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblFTPProtocol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboFTPProtocol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblftpssl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.comboftpssl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdFTPBrowser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdShopAdresseFreigeben, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdInternetShopoeffnen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdFTPTest, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ControlHighlight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpBoxAPIZugang.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblFTPHostname
        '
        Me.lblFTPHostname.BackColor = System.Drawing.Color.Transparent
        Me.lblFTPHostname.ForeColor = System.Drawing.Color.Black
        Me.lblFTPHostname.Location = New System.Drawing.Point(12, 88)
        Me.lblFTPHostname.Name = "lblFTPHostname"
        Me.lblFTPHostname.Size = New System.Drawing.Size(160, 18)
        LabelStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFTPHostname.Style = LabelStyle1
        Me.lblFTPHostname.TabIndex = 0
        Me.lblFTPHostname.TabStop = False
        Me.lblFTPHostname.Text = "Hostname (IP oder Name)"
        Me.lblFTPHostname.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFTPHostname
        '
        Me.txtFTPHostname.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtFTPHostname.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtFTPHostname.Description = Nothing
        Me.txtFTPHostname.HintText = ""
        Me.txtFTPHostname.LeftMark.Style = MarkStyle1
        Me.txtFTPHostname.Location = New System.Drawing.Point(178, 88)
        Me.txtFTPHostname.Name = "txtFTPHostname"
        Me.txtFTPHostname.RightMark.Style = MarkStyle2
        ScreenTip1.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip1.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip1.FadeColor = System.Drawing.Color.White
        ScreenTip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip1.ForeColor = System.Drawing.Color.Black
        Me.txtFTPHostname.ScreenTip = ScreenTip1
        Me.txtFTPHostname.Size = New System.Drawing.Size(213, 20)
        Me.txtFTPHostname.StickyLabel = StickyLabel1
        EditBoxStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle1.FadeColor = System.Drawing.Color.White
        EditBoxStyle1.ProgressStyle = ControlProgressStyle1
        Me.txtFTPHostname.Style = EditBoxStyle1
        Me.txtFTPHostname.TabIndex = 3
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
        Me.lblHinweis.Text = "Hier sind die Einstellungen für die FTP Verbindung zum Shopware-Shop zu hinterleg" & _
            "en."
        '
        'txtFTPRootfolder
        '
        Me.txtFTPRootfolder.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtFTPRootfolder.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtFTPRootfolder.Description = Nothing
        Me.txtFTPRootfolder.HintText = ""
        Me.txtFTPRootfolder.LeftMark.Style = MarkStyle3
        Me.txtFTPRootfolder.Location = New System.Drawing.Point(178, 114)
        Me.txtFTPRootfolder.Name = "txtFTPRootfolder"
        Me.txtFTPRootfolder.RightMark.Style = MarkStyle4
        ScreenTip2.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip2.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip2.FadeColor = System.Drawing.Color.White
        ScreenTip2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip2.ForeColor = System.Drawing.Color.Black
        Me.txtFTPRootfolder.ScreenTip = ScreenTip2
        Me.txtFTPRootfolder.Size = New System.Drawing.Size(213, 20)
        Me.txtFTPRootfolder.StickyLabel = StickyLabel2
        EditBoxStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle2.FadeColor = System.Drawing.Color.White
        EditBoxStyle2.ProgressStyle = ControlProgressStyle2
        Me.txtFTPRootfolder.Style = EditBoxStyle2
        Me.txtFTPRootfolder.TabIndex = 4
        '
        'lblFTPRootfolder
        '
        Me.lblFTPRootfolder.BackColor = System.Drawing.Color.Transparent
        Me.lblFTPRootfolder.ForeColor = System.Drawing.Color.Black
        Me.lblFTPRootfolder.Location = New System.Drawing.Point(12, 114)
        Me.lblFTPRootfolder.Name = "lblFTPRootfolder"
        Me.lblFTPRootfolder.Size = New System.Drawing.Size(160, 18)
        LabelStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFTPRootfolder.Style = LabelStyle3
        Me.lblFTPRootfolder.TabIndex = 3
        Me.lblFTPRootfolder.TabStop = False
        Me.lblFTPRootfolder.Text = "Rootfolder"
        Me.lblFTPRootfolder.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFTPUserID
        '
        Me.txtFTPUserID.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtFTPUserID.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtFTPUserID.Description = Nothing
        Me.txtFTPUserID.HintText = ""
        Me.txtFTPUserID.LeftMark.Style = MarkStyle5
        Me.txtFTPUserID.Location = New System.Drawing.Point(178, 140)
        Me.txtFTPUserID.Name = "txtFTPUserID"
        Me.txtFTPUserID.RightMark.Style = MarkStyle6
        ScreenTip3.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip3.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip3.FadeColor = System.Drawing.Color.White
        ScreenTip3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip3.ForeColor = System.Drawing.Color.Black
        Me.txtFTPUserID.ScreenTip = ScreenTip3
        Me.txtFTPUserID.Size = New System.Drawing.Size(213, 20)
        Me.txtFTPUserID.StickyLabel = StickyLabel3
        EditBoxStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle3.FadeColor = System.Drawing.Color.White
        EditBoxStyle3.ProgressStyle = ControlProgressStyle3
        Me.txtFTPUserID.Style = EditBoxStyle3
        Me.txtFTPUserID.TabIndex = 5
        '
        'lblFTPUserID
        '
        Me.lblFTPUserID.BackColor = System.Drawing.Color.Transparent
        Me.lblFTPUserID.ForeColor = System.Drawing.Color.Black
        Me.lblFTPUserID.Location = New System.Drawing.Point(12, 140)
        Me.lblFTPUserID.Name = "lblFTPUserID"
        Me.lblFTPUserID.Size = New System.Drawing.Size(160, 18)
        LabelStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFTPUserID.Style = LabelStyle4
        Me.lblFTPUserID.TabIndex = 5
        Me.lblFTPUserID.TabStop = False
        Me.lblFTPUserID.Text = "Benutzername"
        Me.lblFTPUserID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFTPPassword
        '
        Me.txtFTPPassword.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtFTPPassword.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtFTPPassword.Description = Nothing
        Me.txtFTPPassword.HintText = ""
        Me.txtFTPPassword.LeftMark.Style = MarkStyle7
        Me.txtFTPPassword.Location = New System.Drawing.Point(178, 166)
        Me.txtFTPPassword.Name = "txtFTPPassword"
        Me.txtFTPPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtFTPPassword.RightMark.Style = MarkStyle8
        ScreenTip4.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip4.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip4.FadeColor = System.Drawing.Color.White
        ScreenTip4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip4.ForeColor = System.Drawing.Color.Black
        Me.txtFTPPassword.ScreenTip = ScreenTip4
        Me.txtFTPPassword.Size = New System.Drawing.Size(213, 20)
        Me.txtFTPPassword.StickyLabel = StickyLabel4
        EditBoxStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle4.FadeColor = System.Drawing.Color.White
        EditBoxStyle4.ProgressStyle = ControlProgressStyle4
        Me.txtFTPPassword.Style = EditBoxStyle4
        Me.txtFTPPassword.TabIndex = 6
        '
        'lblFTPPassword
        '
        Me.lblFTPPassword.BackColor = System.Drawing.Color.Transparent
        Me.lblFTPPassword.ForeColor = System.Drawing.Color.Black
        Me.lblFTPPassword.Location = New System.Drawing.Point(12, 166)
        Me.lblFTPPassword.Name = "lblFTPPassword"
        Me.lblFTPPassword.Size = New System.Drawing.Size(160, 18)
        LabelStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFTPPassword.Style = LabelStyle5
        Me.lblFTPPassword.TabIndex = 7
        Me.lblFTPPassword.TabStop = False
        Me.lblFTPPassword.Text = "Kennwort"
        Me.lblFTPPassword.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFTPPort
        '
        Me.txtFTPPort.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtFTPPort.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtFTPPort.Description = Nothing
        Me.txtFTPPort.HintText = ""
        Me.txtFTPPort.LeftMark.Style = MarkStyle9
        Me.txtFTPPort.Location = New System.Drawing.Point(178, 192)
        Me.txtFTPPort.Name = "txtFTPPort"
        Me.txtFTPPort.RightMark.Style = MarkStyle10
        ScreenTip5.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip5.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip5.FadeColor = System.Drawing.Color.White
        ScreenTip5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip5.ForeColor = System.Drawing.Color.Black
        Me.txtFTPPort.ScreenTip = ScreenTip5
        Me.txtFTPPort.Size = New System.Drawing.Size(62, 20)
        Me.txtFTPPort.StickyLabel = StickyLabel5
        EditBoxStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle5.FadeColor = System.Drawing.Color.White
        EditBoxStyle5.ProgressStyle = ControlProgressStyle5
        Me.txtFTPPort.Style = EditBoxStyle5
        Me.txtFTPPort.TabIndex = 7
        '
        'lblFTPPort
        '
        Me.lblFTPPort.BackColor = System.Drawing.Color.Transparent
        Me.lblFTPPort.ForeColor = System.Drawing.Color.Black
        Me.lblFTPPort.Location = New System.Drawing.Point(12, 192)
        Me.lblFTPPort.Name = "lblFTPPort"
        Me.lblFTPPort.Size = New System.Drawing.Size(160, 18)
        LabelStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFTPPort.Style = LabelStyle6
        Me.lblFTPPort.TabIndex = 9
        Me.lblFTPPort.TabStop = False
        Me.lblFTPPort.Text = "Port"
        Me.lblFTPPort.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblFTPVerbindungMeldung
        '
        Me.LblFTPVerbindungMeldung.BackColor = System.Drawing.Color.Transparent
        Me.LblFTPVerbindungMeldung.ForeColor = System.Drawing.Color.Black
        Me.LblFTPVerbindungMeldung.Location = New System.Drawing.Point(12, 406)
        Me.LblFTPVerbindungMeldung.Name = "LblFTPVerbindungMeldung"
        Me.LblFTPVerbindungMeldung.Size = New System.Drawing.Size(582, 137)
        LabelStyle7.BorderStyle = PureComponents.EntrySet.BorderStyle.[Sunken]
        LabelStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFTPVerbindungMeldung.Style = LabelStyle7
        Me.LblFTPVerbindungMeldung.TabIndex = 12
        Me.LblFTPVerbindungMeldung.TabStop = False
        Me.LblFTPVerbindungMeldung.Text = "FTP Verbindung"
        Me.LblFTPVerbindungMeldung.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblFTPVerbindungMeldung.Visible = False
        '
        'chkFTPPassiv
        '
        Me.chkFTPPassiv.Description = Nothing
        Me.chkFTPPassiv.Location = New System.Drawing.Point(180, 218)
        Me.chkFTPPassiv.Name = "chkFTPPassiv"
        Me.chkFTPPassiv.Size = New System.Drawing.Size(101, 20)
        CheckBoxStyle1.CheckStyle = CheckSignStyle1
        CheckBoxStyle1.LabelStyle = CheckBoxLabelStyle1
        Me.chkFTPPassiv.Style = CheckBoxStyle1
        Me.chkFTPPassiv.TabIndex = 8
        Me.chkFTPPassiv.Text = "passiver Zugriff"
        '
        'chkFTPShowStatus
        '
        Me.chkFTPShowStatus.Description = Nothing
        Me.chkFTPShowStatus.Location = New System.Drawing.Point(287, 218)
        Me.chkFTPShowStatus.Name = "chkFTPShowStatus"
        Me.chkFTPShowStatus.Size = New System.Drawing.Size(104, 20)
        CheckBoxStyle2.CheckStyle = CheckSignStyle2
        CheckBoxStyle2.LabelStyle = CheckBoxLabelStyle2
        Me.chkFTPShowStatus.Style = CheckBoxStyle2
        Me.chkFTPShowStatus.TabIndex = 9
        Me.chkFTPShowStatus.Text = "Status anzeigen"
        '
        'txtFTPCryptoFolder
        '
        Me.txtFTPCryptoFolder.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtFTPCryptoFolder.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtFTPCryptoFolder.Description = Nothing
        Me.txtFTPCryptoFolder.HintText = ""
        Me.txtFTPCryptoFolder.LeftMark.Style = MarkStyle11
        Me.txtFTPCryptoFolder.Location = New System.Drawing.Point(180, 292)
        Me.txtFTPCryptoFolder.Name = "txtFTPCryptoFolder"
        Me.txtFTPCryptoFolder.RightMark.Style = MarkStyle12
        ScreenTip6.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip6.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip6.FadeColor = System.Drawing.Color.White
        ScreenTip6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip6.ForeColor = System.Drawing.Color.Black
        Me.txtFTPCryptoFolder.ScreenTip = ScreenTip6
        Me.txtFTPCryptoFolder.Size = New System.Drawing.Size(211, 20)
        Me.txtFTPCryptoFolder.StickyLabel = StickyLabel6
        EditBoxStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle6.FadeColor = System.Drawing.Color.White
        EditBoxStyle6.ProgressStyle = ControlProgressStyle6
        Me.txtFTPCryptoFolder.Style = EditBoxStyle6
        Me.txtFTPCryptoFolder.TabIndex = 12
        '
        'lblFTPCryptoFolder
        '
        Me.lblFTPCryptoFolder.BackColor = System.Drawing.Color.Transparent
        Me.lblFTPCryptoFolder.ForeColor = System.Drawing.Color.Black
        Me.lblFTPCryptoFolder.Location = New System.Drawing.Point(14, 293)
        Me.lblFTPCryptoFolder.Name = "lblFTPCryptoFolder"
        Me.lblFTPCryptoFolder.Size = New System.Drawing.Size(160, 18)
        LabelStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFTPCryptoFolder.Style = LabelStyle8
        Me.lblFTPCryptoFolder.TabIndex = 15
        Me.lblFTPCryptoFolder.TabStop = False
        Me.lblFTPCryptoFolder.Text = "Krypto-Ordner"
        Me.lblFTPCryptoFolder.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdFTPCryptoFolderGenerieren
        '
        Me.cmdFTPCryptoFolderGenerieren.Description = Nothing
        Me.cmdFTPCryptoFolderGenerieren.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdFTPCryptoFolderGenerieren.Location = New System.Drawing.Point(397, 292)
        Me.cmdFTPCryptoFolderGenerieren.Name = "cmdFTPCryptoFolderGenerieren"
        Me.cmdFTPCryptoFolderGenerieren.Size = New System.Drawing.Size(86, 20)
        ButtonStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFTPCryptoFolderGenerieren.Style = ButtonStyle1
        Me.cmdFTPCryptoFolderGenerieren.TabIndex = 13
        Me.cmdFTPCryptoFolderGenerieren.Text = "generieren"
        '
        'cmdPHPScriptUpload
        '
        Me.cmdPHPScriptUpload.Description = Nothing
        Me.cmdPHPScriptUpload.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdPHPScriptUpload.Location = New System.Drawing.Point(359, 244)
        Me.cmdPHPScriptUpload.Name = "cmdPHPScriptUpload"
        Me.cmdPHPScriptUpload.Size = New System.Drawing.Size(141, 31)
        ButtonStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPHPScriptUpload.Style = ButtonStyle2
        Me.cmdPHPScriptUpload.TabIndex = 11
        Me.cmdPHPScriptUpload.Text = "php Dateien hochladen"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(12, 62)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 17)
        LabelStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Style = LabelStyle9
        Me.Label1.TabIndex = 32
        Me.Label1.TabStop = False
        Me.Label1.Text = "Shopadresse"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtshopadresse
        '
        Me.txtshopadresse.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtshopadresse.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtshopadresse.Description = Nothing
        Me.txtshopadresse.HintText = ""
        Me.txtshopadresse.LeftMark.Style = MarkStyle13
        Me.txtshopadresse.Location = New System.Drawing.Point(178, 62)
        Me.txtshopadresse.Name = "txtshopadresse"
        Me.txtshopadresse.RightMark.Style = MarkStyle14
        ScreenTip7.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip7.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip7.FadeColor = System.Drawing.Color.White
        ScreenTip7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip7.ForeColor = System.Drawing.Color.Black
        Me.txtshopadresse.ScreenTip = ScreenTip7
        Me.txtshopadresse.Size = New System.Drawing.Size(296, 20)
        Me.txtshopadresse.StickyLabel = StickyLabel7
        EditBoxStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle7.FadeColor = System.Drawing.Color.White
        EditBoxStyle7.ProgressStyle = ControlProgressStyle7
        Me.txtshopadresse.Style = EditBoxStyle7
        Me.txtshopadresse.TabIndex = 0
        '
        'lblFTPProtocol
        '
        Me.lblFTPProtocol.BackColor = System.Drawing.Color.Transparent
        Me.lblFTPProtocol.ForeColor = System.Drawing.Color.Black
        Me.lblFTPProtocol.Location = New System.Drawing.Point(246, 192)
        Me.lblFTPProtocol.Name = "lblFTPProtocol"
        Me.lblFTPProtocol.Size = New System.Drawing.Size(56, 20)
        LabelStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFTPProtocol.Style = LabelStyle10
        Me.lblFTPProtocol.TabIndex = 95
        Me.lblFTPProtocol.TabStop = False
        Me.lblFTPProtocol.Text = "Protokoll"
        Me.lblFTPProtocol.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboFTPProtocol
        '
        Me.ComboFTPProtocol.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.ComboFTPProtocol.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboFTPProtocol.Description = Nothing
        Me.ComboFTPProtocol.Items.Add("FTP")
        Mark1.Style = MarkStyle15
        Me.ComboFTPProtocol.LeftMark = Mark1
        Me.ComboFTPProtocol.Location = New System.Drawing.Point(308, 192)
        Me.ComboFTPProtocol.Name = "ComboFTPProtocol"
        Me.ComboFTPProtocol.ReadOnly = True
        Mark2.Style = MarkStyle16
        Me.ComboFTPProtocol.RightMark = Mark2
        ScreenTip8.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip8.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip8.FadeColor = System.Drawing.Color.White
        ScreenTip8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip8.ForeColor = System.Drawing.Color.Black
        Me.ComboFTPProtocol.ScreenTip = ScreenTip8
        Me.ComboFTPProtocol.Size = New System.Drawing.Size(69, 20)
        Me.ComboFTPProtocol.StickyLabel = StickyLabel8
        ComboBoxStyleList1.ItemStyle = ComboBoxStyleListItem1
        ComboBoxStyle1.ListStyle = ComboBoxStyleList1
        ControlProgressStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle8.FadeColor = System.Drawing.Color.White
        ComboBoxStyle1.ProgressStyle = ControlProgressStyle8
        Me.ComboFTPProtocol.Style = ComboBoxStyle1
        Me.ComboFTPProtocol.TabIndex = 92
        '
        'lblftpssl
        '
        Me.lblftpssl.BackColor = System.Drawing.Color.Transparent
        Me.lblftpssl.ForeColor = System.Drawing.Color.Black
        Me.lblftpssl.Location = New System.Drawing.Point(383, 193)
        Me.lblftpssl.Name = "lblftpssl"
        Me.lblftpssl.Size = New System.Drawing.Size(40, 20)
        LabelStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblftpssl.Style = LabelStyle11
        Me.lblftpssl.TabIndex = 94
        Me.lblftpssl.TabStop = False
        Me.lblftpssl.Text = "SSL"
        Me.lblftpssl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'comboftpssl
        '
        Me.comboftpssl.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.comboftpssl.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.comboftpssl.Description = Nothing
        Me.comboftpssl.Items.Add("ohne")
        Me.comboftpssl.Items.Add("implizit")
        Me.comboftpssl.Items.Add("auth ssl")
        Mark3.Style = MarkStyle17
        Me.comboftpssl.LeftMark = Mark3
        Me.comboftpssl.Location = New System.Drawing.Point(429, 193)
        Me.comboftpssl.Name = "comboftpssl"
        Me.comboftpssl.ReadOnly = True
        Mark4.Style = MarkStyle18
        Me.comboftpssl.RightMark = Mark4
        ScreenTip9.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip9.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip9.FadeColor = System.Drawing.Color.White
        ScreenTip9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip9.ForeColor = System.Drawing.Color.Black
        Me.comboftpssl.ScreenTip = ScreenTip9
        Me.comboftpssl.Size = New System.Drawing.Size(140, 20)
        Me.comboftpssl.StickyLabel = StickyLabel9
        ComboBoxStyleList2.ItemStyle = ComboBoxStyleListItem2
        ComboBoxStyle2.ListStyle = ComboBoxStyleList2
        ControlProgressStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle9.FadeColor = System.Drawing.Color.White
        ComboBoxStyle2.ProgressStyle = ControlProgressStyle9
        Me.comboftpssl.Style = ComboBoxStyle2
        Me.comboftpssl.TabIndex = 93
        '
        'chkFTPDiagnoseprotokoll
        '
        Me.chkFTPDiagnoseprotokoll.Description = Nothing
        Me.chkFTPDiagnoseprotokoll.Location = New System.Drawing.Point(397, 219)
        Me.chkFTPDiagnoseprotokoll.Name = "chkFTPDiagnoseprotokoll"
        Me.chkFTPDiagnoseprotokoll.Size = New System.Drawing.Size(155, 20)
        CheckBoxStyle3.CheckStyle = CheckSignStyle3
        CheckBoxStyle3.LabelStyle = CheckBoxLabelStyle3
        Me.chkFTPDiagnoseprotokoll.Style = CheckBoxStyle3
        Me.chkFTPDiagnoseprotokoll.TabIndex = 96
        Me.chkFTPDiagnoseprotokoll.Text = "Diagnoseprotokollierung"
        '
        'cmdFTPBrowser
        '
        Me.cmdFTPBrowser.Description = Nothing
        Me.cmdFTPBrowser.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdFTPBrowser.Image = My.Resources.Resources.magifier_zoom_out
        Me.cmdFTPBrowser.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdFTPBrowser.Location = New System.Drawing.Point(285, 244)
        Me.cmdFTPBrowser.Name = "cmdFTPBrowser"
        Me.cmdFTPBrowser.Size = New System.Drawing.Size(36, 31)
        ButtonStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFTPBrowser.Style = ButtonStyle3
        Me.cmdFTPBrowser.TabIndex = 97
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
        ButtonStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdShopAdresseFreigeben.Style = ButtonStyle4
        Me.cmdShopAdresseFreigeben.TabIndex = 1
        Me.cmdShopAdresseFreigeben.Visible = False
        '
        'cmdInternetShopoeffnen
        '
        Me.cmdInternetShopoeffnen.Description = Nothing
        Me.cmdInternetShopoeffnen.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdInternetShopoeffnen.Image = My.Resources.Resources.world
        Me.cmdInternetShopoeffnen.Location = New System.Drawing.Point(480, 62)
        Me.cmdInternetShopoeffnen.Name = "cmdInternetShopoeffnen"
        Me.cmdInternetShopoeffnen.Size = New System.Drawing.Size(20, 20)
        ButtonStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInternetShopoeffnen.Style = ButtonStyle5
        Me.cmdInternetShopoeffnen.TabIndex = 2
        '
        'cmdFTPTest
        '
        Me.cmdFTPTest.Description = Nothing
        Me.cmdFTPTest.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdFTPTest.Image = My.Resources.Resources.wand
        Me.cmdFTPTest.Location = New System.Drawing.Point(180, 244)
        Me.cmdFTPTest.Name = "cmdFTPTest"
        Me.cmdFTPTest.Size = New System.Drawing.Size(99, 31)
        ButtonStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFTPTest.Style = ButtonStyle6
        Me.cmdFTPTest.TabIndex = 10
        Me.cmdFTPTest.Text = "testen"
        '
        'ControlHighlight
        '
        Me.ControlHighlight.DescriptionControl = Nothing
        Me.ControlHighlight.FocusBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ControlHighlight.HostingForm = Me
        '
        'ChkUseDigestAuth
        '
        Me.ChkUseDigestAuth.AutoSize = True
        Me.ChkUseDigestAuth.Location = New System.Drawing.Point(6, 19)
        Me.ChkUseDigestAuth.Name = "ChkUseDigestAuth"
        Me.ChkUseDigestAuth.Size = New System.Drawing.Size(277, 17)
        Me.ChkUseDigestAuth.TabIndex = 98
        Me.ChkUseDigestAuth.Text = "altes DiGEST Authentifizierungsverfahren verwenden"
        Me.ChkUseDigestAuth.UseVisualStyleBackColor = True
        '
        'TxtAPIPassword
        '
        Me.TxtAPIPassword.Location = New System.Drawing.Point(52, 42)
        Me.TxtAPIPassword.Name = "TxtAPIPassword"
        Me.TxtAPIPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtAPIPassword.Size = New System.Drawing.Size(236, 20)
        Me.TxtAPIPassword.TabIndex = 99
        '
        'GrpBoxAPIZugang
        '
        Me.GrpBoxAPIZugang.Controls.Add(Me.CmdGetSWVersion)
        Me.GrpBoxAPIZugang.Controls.Add(Me.TxtAPIPassword)
        Me.GrpBoxAPIZugang.Controls.Add(Me.ChkUseDigestAuth)
        Me.GrpBoxAPIZugang.Location = New System.Drawing.Point(14, 331)
        Me.GrpBoxAPIZugang.Name = "GrpBoxAPIZugang"
        Me.GrpBoxAPIZugang.Size = New System.Drawing.Size(580, 69)
        Me.GrpBoxAPIZugang.TabIndex = 100
        Me.GrpBoxAPIZugang.TabStop = False
        Me.GrpBoxAPIZugang.Text = "API Zugang"
        '
        'CmdGetSWVersion
        '
        Me.CmdGetSWVersion.Location = New System.Drawing.Point(333, 19)
        Me.CmdGetSWVersion.Name = "CmdGetSWVersion"
        Me.CmdGetSWVersion.Size = New System.Drawing.Size(179, 32)
        Me.CmdGetSWVersion.TabIndex = 100
        Me.CmdGetSWVersion.Text = "SW Version über API auslesen"
        Me.CmdGetSWVersion.UseVisualStyleBackColor = True
        '
        'FrmEinstAllgFTP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(621, 555)
        Me.Controls.Add(Me.GrpBoxAPIZugang)
        Me.Controls.Add(Me.cmdFTPBrowser)
        Me.Controls.Add(Me.chkFTPDiagnoseprotokoll)
        Me.Controls.Add(Me.lblFTPProtocol)
        Me.Controls.Add(Me.ComboFTPProtocol)
        Me.Controls.Add(Me.lblftpssl)
        Me.Controls.Add(Me.comboftpssl)
        Me.Controls.Add(Me.cmdShopAdresseFreigeben)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdInternetShopoeffnen)
        Me.Controls.Add(Me.txtshopadresse)
        Me.Controls.Add(Me.cmdPHPScriptUpload)
        Me.Controls.Add(Me.cmdFTPCryptoFolderGenerieren)
        Me.Controls.Add(Me.txtFTPCryptoFolder)
        Me.Controls.Add(Me.lblFTPCryptoFolder)
        Me.Controls.Add(Me.chkFTPShowStatus)
        Me.Controls.Add(Me.chkFTPPassiv)
        Me.Controls.Add(Me.LblFTPVerbindungMeldung)
        Me.Controls.Add(Me.cmdFTPTest)
        Me.Controls.Add(Me.txtFTPPort)
        Me.Controls.Add(Me.lblFTPPort)
        Me.Controls.Add(Me.txtFTPPassword)
        Me.Controls.Add(Me.lblFTPPassword)
        Me.Controls.Add(Me.txtFTPUserID)
        Me.Controls.Add(Me.lblFTPUserID)
        Me.Controls.Add(Me.txtFTPRootfolder)
        Me.Controls.Add(Me.lblFTPRootfolder)
        Me.Controls.Add(Me.lblHinweis)
        Me.Controls.Add(Me.txtFTPHostname)
        Me.Controls.Add(Me.lblFTPHostname)
        Me.Name = "FrmEinstAllgFTP"
        Me.Text = "FTP Einstellungen"
        CType(Me.lblFTPHostname, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFTPHostname, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblHinweis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFTPRootfolder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblFTPRootfolder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFTPUserID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblFTPUserID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFTPPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblFTPPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFTPPort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblFTPPort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LblFTPVerbindungMeldung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFTPCryptoFolder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblFTPCryptoFolder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdFTPCryptoFolderGenerieren, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdPHPScriptUpload, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtshopadresse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblFTPProtocol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboFTPProtocol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblftpssl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.comboftpssl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdFTPBrowser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdShopAdresseFreigeben, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdInternetShopoeffnen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdFTPTest, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ControlHighlight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpBoxAPIZugang.ResumeLayout(False)
        Me.GrpBoxAPIZugang.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblHinweis As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtFTPHostname As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents lblFTPHostname As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtFTPRootfolder As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents lblFTPRootfolder As PureComponents.EntrySet.Controls.Label
    Friend WithEvents ControlHighlight As PureComponents.EntrySet.Controls.ControlHighlight
    Friend WithEvents txtFTPPassword As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents lblFTPPassword As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtFTPUserID As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents lblFTPUserID As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtFTPPort As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents lblFTPPort As PureComponents.EntrySet.Controls.Label
    Friend WithEvents cmdFTPTest As PureComponents.EntrySet.Controls.Button
    Friend WithEvents LblFTPVerbindungMeldung As PureComponents.EntrySet.Controls.Label
    Friend WithEvents chkFTPShowStatus As PureComponents.EntrySet.Controls.CheckBox
    Friend WithEvents chkFTPPassiv As PureComponents.EntrySet.Controls.CheckBox
    Friend WithEvents cmdPHPScriptUpload As PureComponents.EntrySet.Controls.Button
    Friend WithEvents cmdFTPCryptoFolderGenerieren As PureComponents.EntrySet.Controls.Button
    Friend WithEvents txtFTPCryptoFolder As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents lblFTPCryptoFolder As PureComponents.EntrySet.Controls.Label
    Friend WithEvents Label1 As PureComponents.EntrySet.Controls.Label
    Friend WithEvents cmdInternetShopoeffnen As PureComponents.EntrySet.Controls.Button
    Friend WithEvents txtshopadresse As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents cmdShopAdresseFreigeben As PureComponents.EntrySet.Controls.Button
    Friend WithEvents chkFTPDiagnoseprotokoll As PureComponents.EntrySet.Controls.CheckBox
    Friend WithEvents lblFTPProtocol As PureComponents.EntrySet.Controls.Label
    Friend WithEvents ComboFTPProtocol As PureComponents.EntrySet.Controls.ComboBox
    Friend WithEvents lblftpssl As PureComponents.EntrySet.Controls.Label
    Friend WithEvents comboftpssl As PureComponents.EntrySet.Controls.ComboBox
    Friend WithEvents cmdFTPBrowser As PureComponents.EntrySet.Controls.Button
    Friend WithEvents TxtAPIPassword As System.Windows.Forms.TextBox
    Friend WithEvents ChkUseDigestAuth As System.Windows.Forms.CheckBox
    Friend WithEvents GrpBoxAPIZugang As System.Windows.Forms.GroupBox
    Friend WithEvents CmdGetSWVersion As System.Windows.Forms.Button
End Class
