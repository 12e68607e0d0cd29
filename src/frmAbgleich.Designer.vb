Partial Class FrmAbgleich
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim LabelStyle19 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle20 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle21 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle12 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle15 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim CheckBoxStyle11 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle11 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle11 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim CheckBoxStyle12 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle12 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle12 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim LabelStyle16 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle17 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim ButtonStyle3 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim ButtonStyle4 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim ButtonStyle5 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAbgleich))
        Me.Paneloben = New System.Windows.Forms.Panel()
        Me.lblDEMO = New PureComponents.EntrySet.Controls.Label()
        Me.lblAktuellerLieferantKuerzel = New PureComponents.EntrySet.Controls.Label()
        Me.lblLiefID = New PureComponents.EntrySet.Controls.Label()
        Me.lblUeberschrift = New PureComponents.EntrySet.Controls.Label()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.lblStartparameter = New PureComponents.EntrySet.Controls.Label()
        Me.chkSyncDownload = New PureComponents.EntrySet.Controls.CheckBox()
        Me.chkSyncArtikel = New PureComponents.EntrySet.Controls.CheckBox()
        Me.DGVStatus = New System.Windows.Forms.DataGridView()
        Me.lblPBar1 = New System.Windows.Forms.Label()
        Me.PBar1 = New PureComponents.EntrySet.Controls.SystemProgressBar()
        Me.lblAbgleichStart = New PureComponents.EntrySet.Controls.Label()
        Me.lblStatistik = New PureComponents.EntrySet.Controls.Label()
        Me.txtStatistik = New System.Windows.Forms.TextBox()
        Me.cmdStartAbgleich = New PureComponents.EntrySet.Controls.Button()
        Me.cmdAbbruch = New PureComponents.EntrySet.Controls.Button()
        Me.cmdZwischenablage = New PureComponents.EntrySet.Controls.Button()
        Me.ControlHighlight = New PureComponents.EntrySet.Controls.ControlHighlight()
        Me.TimerStartAbgleich = New System.Windows.Forms.Timer(Me.components)
        Me.BGWDownload = New System.ComponentModel.BackgroundWorker()
        Me.BGWSyncPreise = New System.ComponentModel.BackgroundWorker()
        Me.BGWShopCache_Leeren = New System.ComponentModel.BackgroundWorker()
        Me.ImageListLetter = New System.Windows.Forms.ImageList(Me.components)
        Me.Paneloben.SuspendLayout()
        CType(Me.lblDEMO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblAktuellerLieferantKuerzel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLiefID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblUeberschrift, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblStartparameter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGVStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblAbgleichStart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblStatistik, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdStartAbgleich, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdAbbruch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdZwischenablage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ControlHighlight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Paneloben
        '
        Me.Paneloben.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Paneloben.Controls.Add(Me.lblDEMO)
        Me.Paneloben.Controls.Add(Me.lblAktuellerLieferantKuerzel)
        Me.Paneloben.Controls.Add(Me.lblLiefID)
        Me.Paneloben.Controls.Add(Me.lblUeberschrift)
        Me.Paneloben.Controls.Add(Me.cmdExit)
        Me.Paneloben.Dock = System.Windows.Forms.DockStyle.Top
        Me.Paneloben.Location = New System.Drawing.Point(0, 0)
        Me.Paneloben.Name = "Paneloben"
        Me.Paneloben.Size = New System.Drawing.Size(814, 50)
        Me.Paneloben.TabIndex = 3
        '
        'lblDEMO
        '
        Me.lblDEMO.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDEMO.BackColor = System.Drawing.Color.Transparent
        Me.lblDEMO.ForeColor = System.Drawing.Color.Black
        Me.lblDEMO.Location = New System.Drawing.Point(597, 13)
        Me.lblDEMO.Name = "lblDEMO"
        Me.lblDEMO.Size = New System.Drawing.Size(68, 28)
        LabelStyle19.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        LabelStyle19.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDEMO.Style = LabelStyle19
        Me.lblDEMO.TabIndex = 5
        Me.lblDEMO.TabStop = False
        Me.lblDEMO.Text = "DEMO"
        Me.lblDEMO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblDEMO.Visible = False
        '
        'lblAktuellerLieferantKuerzel
        '
        Me.lblAktuellerLieferantKuerzel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAktuellerLieferantKuerzel.BackColor = System.Drawing.Color.Transparent
        Me.lblAktuellerLieferantKuerzel.ForeColor = System.Drawing.Color.Black
        Me.lblAktuellerLieferantKuerzel.Location = New System.Drawing.Point(671, 13)
        Me.lblAktuellerLieferantKuerzel.Name = "lblAktuellerLieferantKuerzel"
        Me.lblAktuellerLieferantKuerzel.Size = New System.Drawing.Size(68, 28)
        LabelStyle20.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        LabelStyle20.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAktuellerLieferantKuerzel.Style = LabelStyle20
        Me.lblAktuellerLieferantKuerzel.TabIndex = 4
        Me.lblAktuellerLieferantKuerzel.TabStop = False
        Me.lblAktuellerLieferantKuerzel.Text = "Kürzel"
        Me.lblAktuellerLieferantKuerzel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLiefID
        '
        Me.lblLiefID.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLiefID.BackColor = System.Drawing.Color.Transparent
        Me.lblLiefID.ForeColor = System.Drawing.Color.Black
        Me.lblLiefID.Location = New System.Drawing.Point(745, 13)
        Me.lblLiefID.Name = "lblLiefID"
        Me.lblLiefID.Size = New System.Drawing.Size(33, 28)
        LabelStyle21.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        LabelStyle21.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLiefID.Style = LabelStyle21
        Me.lblLiefID.TabIndex = 3
        Me.lblLiefID.TabStop = False
        Me.lblLiefID.Text = "ID"
        Me.lblLiefID.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblUeberschrift
        '
        Me.lblUeberschrift.BackColor = System.Drawing.Color.Transparent
        Me.lblUeberschrift.ForeColor = System.Drawing.Color.Black
        Me.lblUeberschrift.Location = New System.Drawing.Point(50, 16)
        Me.lblUeberschrift.Name = "lblUeberschrift"
        Me.lblUeberschrift.Size = New System.Drawing.Size(443, 28)
        LabelStyle12.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUeberschrift.Style = LabelStyle12
        Me.lblUeberschrift.TabIndex = 2
        Me.lblUeberschrift.TabStop = False
        Me.lblUeberschrift.Text = "Lieferant Abgleich:"
        Me.lblUeberschrift.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'lblStartparameter
        '
        Me.lblStartparameter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStartparameter.BackColor = System.Drawing.Color.Transparent
        Me.lblStartparameter.ForeColor = System.Drawing.Color.Black
        Me.lblStartparameter.Location = New System.Drawing.Point(12, 56)
        Me.lblStartparameter.Name = "lblStartparameter"
        Me.lblStartparameter.Size = New System.Drawing.Size(720, 39)
        LabelStyle15.BorderStyle = PureComponents.EntrySet.BorderStyle.Single
        LabelStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartparameter.Style = LabelStyle15
        Me.lblStartparameter.TabIndex = 19
        Me.lblStartparameter.TabStop = False
        Me.lblStartparameter.Text = "lblStartparameter"
        '
        'chkSyncDownload
        '
        Me.chkSyncDownload.Description = Nothing
        Me.chkSyncDownload.Location = New System.Drawing.Point(12, 101)
        Me.chkSyncDownload.Name = "chkSyncDownload"
        Me.chkSyncDownload.Size = New System.Drawing.Size(258, 18)
        CheckBoxStyle11.CheckStyle = CheckSignStyle11
        CheckBoxStyle11.LabelStyle = CheckBoxLabelStyle11
        Me.chkSyncDownload.Style = CheckBoxStyle11
        Me.chkSyncDownload.TabIndex = 1
        Me.chkSyncDownload.Text = "Download der Dateien (Startparameter: /D)"
        '
        'chkSyncArtikel
        '
        Me.chkSyncArtikel.Description = Nothing
        Me.chkSyncArtikel.Location = New System.Drawing.Point(12, 125)
        Me.chkSyncArtikel.Name = "chkSyncArtikel"
        Me.chkSyncArtikel.Size = New System.Drawing.Size(258, 18)
        CheckBoxStyle12.CheckStyle = CheckSignStyle12
        CheckBoxStyle12.LabelStyle = CheckBoxLabelStyle12
        Me.chkSyncArtikel.Style = CheckBoxStyle12
        Me.chkSyncArtikel.TabIndex = 2
        Me.chkSyncArtikel.Text = "Artikeldaten abgleichen (Startparameter: /A)"
        '
        'DGVStatus
        '
        Me.DGVStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DGVStatus.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVStatus.Location = New System.Drawing.Point(307, 101)
        Me.DGVStatus.Name = "DGVStatus"
        Me.DGVStatus.Size = New System.Drawing.Size(425, 231)
        Me.DGVStatus.TabIndex = 30
        '
        'lblPBar1
        '
        Me.lblPBar1.BackColor = System.Drawing.Color.Transparent
        Me.lblPBar1.Location = New System.Drawing.Point(15, 295)
        Me.lblPBar1.Name = "lblPBar1"
        Me.lblPBar1.Size = New System.Drawing.Size(255, 16)
        Me.lblPBar1.TabIndex = 34
        Me.lblPBar1.Text = "-----"
        Me.lblPBar1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblPBar1.Visible = False
        '
        'PBar1
        '
        Me.PBar1.BackColor = System.Drawing.Color.Transparent
        Me.PBar1.Location = New System.Drawing.Point(15, 314)
        Me.PBar1.Name = "PBar1"
        Me.PBar1.Size = New System.Drawing.Size(256, 18)
        Me.PBar1.TabIndex = 32
        Me.PBar1.Text = "SystemProgressBar1"
        Me.PBar1.Visible = False
        '
        'lblAbgleichStart
        '
        Me.lblAbgleichStart.BackColor = System.Drawing.Color.Transparent
        Me.lblAbgleichStart.ForeColor = System.Drawing.Color.Black
        Me.lblAbgleichStart.Location = New System.Drawing.Point(15, 367)
        Me.lblAbgleichStart.Name = "lblAbgleichStart"
        Me.lblAbgleichStart.Size = New System.Drawing.Size(256, 20)
        LabelStyle16.BorderStyle = PureComponents.EntrySet.BorderStyle.Single
        LabelStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAbgleichStart.Style = LabelStyle16
        Me.lblAbgleichStart.TabIndex = 38
        Me.lblAbgleichStart.TabStop = False
        Me.lblAbgleichStart.Text = "Abgleich startet in 20 Sekunden automatisch"
        Me.lblAbgleichStart.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStatistik
        '
        Me.lblStatistik.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStatistik.BackColor = System.Drawing.Color.Transparent
        Me.lblStatistik.ForeColor = System.Drawing.Color.Black
        Me.lblStatistik.Location = New System.Drawing.Point(738, 101)
        Me.lblStatistik.Name = "lblStatistik"
        Me.lblStatistik.Size = New System.Drawing.Size(54, 18)
        LabelStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatistik.Style = LabelStyle17
        Me.lblStatistik.TabIndex = 39
        Me.lblStatistik.TabStop = False
        Me.lblStatistik.Text = "Statistik"
        Me.lblStatistik.Visible = False
        '
        'txtStatistik
        '
        Me.txtStatistik.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtStatistik.Location = New System.Drawing.Point(738, 125)
        Me.txtStatistik.Multiline = True
        Me.txtStatistik.Name = "txtStatistik"
        Me.txtStatistik.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtStatistik.Size = New System.Drawing.Size(54, 207)
        Me.txtStatistik.TabIndex = 40
        Me.txtStatistik.Tag = "indirekt"
        Me.txtStatistik.Visible = False
        '
        'cmdStartAbgleich
        '
        Me.cmdStartAbgleich.Description = Nothing
        Me.cmdStartAbgleich.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdStartAbgleich.Image = My.Resources.Resources.OK
        Me.cmdStartAbgleich.Location = New System.Drawing.Point(15, 393)
        Me.cmdStartAbgleich.Name = "cmdStartAbgleich"
        Me.cmdStartAbgleich.Size = New System.Drawing.Size(119, 32)
        ButtonStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStartAbgleich.Style = ButtonStyle3
        Me.cmdStartAbgleich.TabIndex = 3
        Me.cmdStartAbgleich.Text = "Abgleich &starten ."
        Me.cmdStartAbgleich.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdAbbruch
        '
        Me.cmdAbbruch.Description = Nothing
        Me.cmdAbbruch.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdAbbruch.Image = My.Resources.Resources.Abbruch
        Me.cmdAbbruch.Location = New System.Drawing.Point(151, 393)
        Me.cmdAbbruch.Name = "cmdAbbruch"
        Me.cmdAbbruch.Size = New System.Drawing.Size(119, 32)
        ButtonStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAbbruch.Style = ButtonStyle4
        Me.cmdAbbruch.TabIndex = 4
        Me.cmdAbbruch.Text = "&Abbruch"
        '
        'cmdZwischenablage
        '
        Me.cmdZwischenablage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdZwischenablage.Description = Nothing
        Me.cmdZwischenablage.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdZwischenablage.Image = My.Resources.Resources.page_copy
        Me.cmdZwischenablage.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdZwischenablage.Location = New System.Drawing.Point(738, 56)
        Me.cmdZwischenablage.Name = "cmdZwischenablage"
        Me.cmdZwischenablage.Size = New System.Drawing.Size(41, 38)
        ButtonStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdZwischenablage.Style = ButtonStyle5
        Me.cmdZwischenablage.TabIndex = 0
        '
        'ControlHighlight
        '
        Me.ControlHighlight.DescriptionControl = Nothing
        Me.ControlHighlight.FocusBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ControlHighlight.HostingForm = Me
        '
        'TimerStartAbgleich
        '
        Me.TimerStartAbgleich.Interval = 1000
        '
        'BGWDownload
        '
        Me.BGWDownload.WorkerReportsProgress = True
        Me.BGWDownload.WorkerSupportsCancellation = True
        '
        'BGWSyncPreise
        '
        Me.BGWSyncPreise.WorkerReportsProgress = True
        Me.BGWSyncPreise.WorkerSupportsCancellation = True
        '
        'BGWShopCache_Leeren
        '
        Me.BGWShopCache_Leeren.WorkerReportsProgress = True
        Me.BGWShopCache_Leeren.WorkerSupportsCancellation = True
        '
        'ImageListLetter
        '
        Me.ImageListLetter.ImageStream = CType(resources.GetObject("ImageListLetter.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListLetter.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListLetter.Images.SetKeyName(0, "agreen.ico")
        Me.ImageListLetter.Images.SetKeyName(1, "ared.ico")
        Me.ImageListLetter.Images.SetKeyName(2, "bgreen.ico")
        Me.ImageListLetter.Images.SetKeyName(3, "bred.ico")
        Me.ImageListLetter.Images.SetKeyName(4, "cgreen.ico")
        Me.ImageListLetter.Images.SetKeyName(5, "cred.ico")
        Me.ImageListLetter.Images.SetKeyName(6, "dgreen.ico")
        Me.ImageListLetter.Images.SetKeyName(7, "dred.ico")
        Me.ImageListLetter.Images.SetKeyName(8, "egreen.ico")
        Me.ImageListLetter.Images.SetKeyName(9, "ered.ico")
        Me.ImageListLetter.Images.SetKeyName(10, "fgreen.ico")
        Me.ImageListLetter.Images.SetKeyName(11, "fred.ico")
        Me.ImageListLetter.Images.SetKeyName(12, "ggreen.ico")
        Me.ImageListLetter.Images.SetKeyName(13, "gred.ico")
        Me.ImageListLetter.Images.SetKeyName(14, "hgreen.ico")
        Me.ImageListLetter.Images.SetKeyName(15, "hred.ico")
        Me.ImageListLetter.Images.SetKeyName(16, "igreen.ico")
        Me.ImageListLetter.Images.SetKeyName(17, "ired.ico")
        Me.ImageListLetter.Images.SetKeyName(18, "jgreen.ico")
        Me.ImageListLetter.Images.SetKeyName(19, "jred.ico")
        Me.ImageListLetter.Images.SetKeyName(20, "kgreen.ico")
        Me.ImageListLetter.Images.SetKeyName(21, "kred.ico")
        Me.ImageListLetter.Images.SetKeyName(22, "lgreen.ico")
        Me.ImageListLetter.Images.SetKeyName(23, "lred.ico")
        Me.ImageListLetter.Images.SetKeyName(24, "Mgreen.ico")
        Me.ImageListLetter.Images.SetKeyName(25, "mred.ico")
        Me.ImageListLetter.Images.SetKeyName(26, "ngreen.ico")
        Me.ImageListLetter.Images.SetKeyName(27, "nred.ico")
        Me.ImageListLetter.Images.SetKeyName(28, "ogreen.ico")
        Me.ImageListLetter.Images.SetKeyName(29, "ored.ico")
        Me.ImageListLetter.Images.SetKeyName(30, "pgreen.ico")
        Me.ImageListLetter.Images.SetKeyName(31, "pred.ico")
        Me.ImageListLetter.Images.SetKeyName(32, "qgreen.ico")
        Me.ImageListLetter.Images.SetKeyName(33, "qred.ico")
        Me.ImageListLetter.Images.SetKeyName(34, "rgreen.ico")
        Me.ImageListLetter.Images.SetKeyName(35, "rred.ico")
        Me.ImageListLetter.Images.SetKeyName(36, "sgreen.ico")
        Me.ImageListLetter.Images.SetKeyName(37, "sred.ico")
        Me.ImageListLetter.Images.SetKeyName(38, "tgreen.ico")
        Me.ImageListLetter.Images.SetKeyName(39, "tred.ico")
        Me.ImageListLetter.Images.SetKeyName(40, "ugreen.ico")
        Me.ImageListLetter.Images.SetKeyName(41, "ured.ico")
        Me.ImageListLetter.Images.SetKeyName(42, "vgreen.ico")
        Me.ImageListLetter.Images.SetKeyName(43, "vred.ico")
        Me.ImageListLetter.Images.SetKeyName(44, "wgreen.ico")
        Me.ImageListLetter.Images.SetKeyName(45, "wred.ico")
        Me.ImageListLetter.Images.SetKeyName(46, "xgreen.ico")
        Me.ImageListLetter.Images.SetKeyName(47, "xred.ico")
        Me.ImageListLetter.Images.SetKeyName(48, "ygreen.ico")
        Me.ImageListLetter.Images.SetKeyName(49, "yred.ico")
        Me.ImageListLetter.Images.SetKeyName(50, "zgreen.ico")
        Me.ImageListLetter.Images.SetKeyName(51, "zred.ico")
        '
        'FrmAbgleich
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(814, 492)
        Me.Controls.Add(Me.txtStatistik)
        Me.Controls.Add(Me.lblStatistik)
        Me.Controls.Add(Me.lblAbgleichStart)
        Me.Controls.Add(Me.cmdStartAbgleich)
        Me.Controls.Add(Me.cmdAbbruch)
        Me.Controls.Add(Me.lblPBar1)
        Me.Controls.Add(Me.PBar1)
        Me.Controls.Add(Me.DGVStatus)
        Me.Controls.Add(Me.chkSyncDownload)
        Me.Controls.Add(Me.chkSyncArtikel)
        Me.Controls.Add(Me.cmdZwischenablage)
        Me.Controls.Add(Me.lblStartparameter)
        Me.Controls.Add(Me.Paneloben)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAbgleich"
        Me.Text = "frmAbgleich"
        Me.Paneloben.ResumeLayout(False)
        CType(Me.lblDEMO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblAktuellerLieferantKuerzel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLiefID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblUeberschrift, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblStartparameter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGVStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblAbgleichStart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblStatistik, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdStartAbgleich, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdAbbruch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdZwischenablage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ControlHighlight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ControlHighlight As PureComponents.EntrySet.Controls.ControlHighlight
    Friend WithEvents Paneloben As System.Windows.Forms.Panel
    Friend WithEvents lblAktuellerLieferantKuerzel As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblLiefID As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblUeberschrift As PureComponents.EntrySet.Controls.Label
    Friend WithEvents cmdExit As Button
End Class
