<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEinstLiefPreise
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
        Dim LabelStyle9 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle10 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim ButtonStyle2 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim MarkStyle30 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle31 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip26 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel26 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle26 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle26 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim LabelStyle11 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim Mark38 As PureComponents.EntrySet.Mark = New PureComponents.EntrySet.Mark()
        Dim MarkStyle32 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim Mark39 As PureComponents.EntrySet.Mark = New PureComponents.EntrySet.Mark()
        Dim MarkStyle33 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip27 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel27 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim ComboBoxStyle13 As PureComponents.EntrySet.Controls.ComboBoxStyle = New PureComponents.EntrySet.Controls.ComboBoxStyle()
        Dim ComboBoxStyleList13 As PureComponents.EntrySet.Controls.ComboBoxStyleList = New PureComponents.EntrySet.Controls.ComboBoxStyleList()
        Dim ComboBoxStyleListItem13 As PureComponents.EntrySet.Controls.ComboBoxStyleListItem = New PureComponents.EntrySet.Controls.ComboBoxStyleListItem()
        Dim ControlProgressStyle27 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim LabelStyle12 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim MarkStyle34 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle35 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip28 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel28 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle27 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle28 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim LabelStyle13 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim Mark40 As PureComponents.EntrySet.Mark = New PureComponents.EntrySet.Mark()
        Dim MarkStyle36 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim Mark41 As PureComponents.EntrySet.Mark = New PureComponents.EntrySet.Mark()
        Dim MarkStyle37 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip29 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel29 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim ComboBoxStyle14 As PureComponents.EntrySet.Controls.ComboBoxStyle = New PureComponents.EntrySet.Controls.ComboBoxStyle()
        Dim ComboBoxStyleList14 As PureComponents.EntrySet.Controls.ComboBoxStyleList = New PureComponents.EntrySet.Controls.ComboBoxStyleList()
        Dim ComboBoxStyleListItem14 As PureComponents.EntrySet.Controls.ComboBoxStyleListItem = New PureComponents.EntrySet.Controls.ComboBoxStyleListItem()
        Dim ControlProgressStyle29 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim LabelStyle14 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle15 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim CheckBoxStyle8 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle8 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle8 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim MarkStyle38 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle39 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip30 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel30 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle28 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle30 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim Mark42 As PureComponents.EntrySet.Mark = New PureComponents.EntrySet.Mark()
        Dim MarkStyle40 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim Mark43 As PureComponents.EntrySet.Mark = New PureComponents.EntrySet.Mark()
        Dim MarkStyle41 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip31 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel31 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim ComboBoxStyle15 As PureComponents.EntrySet.Controls.ComboBoxStyle = New PureComponents.EntrySet.Controls.ComboBoxStyle()
        Dim ComboBoxStyleList15 As PureComponents.EntrySet.Controls.ComboBoxStyleList = New PureComponents.EntrySet.Controls.ComboBoxStyleList()
        Dim ComboBoxStyleListItem15 As PureComponents.EntrySet.Controls.ComboBoxStyleListItem = New PureComponents.EntrySet.Controls.ComboBoxStyleListItem()
        Dim ControlProgressStyle31 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim DividerStyle8 As PureComponents.EntrySet.Controls.DividerStyle = New PureComponents.EntrySet.Controls.DividerStyle()
        Dim Mark44 As PureComponents.EntrySet.Mark = New PureComponents.EntrySet.Mark()
        Dim MarkStyle42 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim Mark45 As PureComponents.EntrySet.Mark = New PureComponents.EntrySet.Mark()
        Dim MarkStyle43 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip32 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel32 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim ComboBoxStyle16 As PureComponents.EntrySet.Controls.ComboBoxStyle = New PureComponents.EntrySet.Controls.ComboBoxStyle()
        Dim ComboBoxStyleList16 As PureComponents.EntrySet.Controls.ComboBoxStyleList = New PureComponents.EntrySet.Controls.ComboBoxStyleList()
        Dim ComboBoxStyleListItem16 As PureComponents.EntrySet.Controls.ComboBoxStyleListItem = New PureComponents.EntrySet.Controls.ComboBoxStyleListItem()
        Dim ControlProgressStyle32 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim LabelStyle16 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle17 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle18 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim DividerStyle9 As PureComponents.EntrySet.Controls.DividerStyle = New PureComponents.EntrySet.Controls.DividerStyle()
        Dim LabelStyle19 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle20 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle21 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle22 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim CheckBoxStyle9 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle9 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle9 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim LabelStyle23 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim CheckBoxStyle10 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle10 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle10 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim CheckBoxStyle11 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle11 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle11 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim ButtonStyle3 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim ButtonStyle4 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Me.lblHinweis = New PureComponents.EntrySet.Controls.Label()
        Me.lblLokaldateiPreise = New PureComponents.EntrySet.Controls.Label()
        Me.cmdLokaldateiPreise = New PureComponents.EntrySet.Controls.Button()
        Me.txtLokaldateiPreise = New PureComponents.EntrySet.Controls.EditBox()
        Me.lblLOKALDATEIPREISEVar = New PureComponents.EntrySet.Controls.Label()
        Me.ComboLOKALDATEIPREISEVAR = New PureComponents.EntrySet.Controls.ComboBox()
        Me.lblLOKALDATEIPREISEQUOTE = New PureComponents.EntrySet.Controls.Label()
        Me.txtLOKALDATEIPREISEQUOTE = New PureComponents.EntrySet.Controls.EditBox()
        Me.lblLOKALDATEIPREISECode = New PureComponents.EntrySet.Controls.Label()
        Me.ComboLOKALDATEIPREISECode = New PureComponents.EntrySet.Controls.ComboBox()
        Me.lblLOKALDATEIPREISETRENNER = New PureComponents.EntrySet.Controls.Label()
        Me.lblLokaldateiPreiseTyp = New PureComponents.EntrySet.Controls.Label()
        Me.chkLokaldateiPreiseHasHeader = New PureComponents.EntrySet.Controls.CheckBox()
        Me.txtLOKALDATEIPREISETRENNER = New PureComponents.EntrySet.Controls.EditBox()
        Me.ComboLokaldateiPreiseTyp = New PureComponents.EntrySet.Controls.ComboBox()
        Me.Divider1 = New PureComponents.EntrySet.Controls.Divider()
        Me.ComboKundengruppe = New PureComponents.EntrySet.Controls.ComboBox()
        Me.lblKundengruppe = New PureComponents.EntrySet.Controls.Label()
        Me.lblPreisab = New PureComponents.EntrySet.Controls.Label()
        Me.lblLokaldateiPreiseOrdernumber = New PureComponents.EntrySet.Controls.Label()
        Me.Divider2 = New PureComponents.EntrySet.Controls.Divider()
        Me.lblPreis = New PureComponents.EntrySet.Controls.Label()
        Me.lblPseudopreis = New PureComponents.EntrySet.Controls.Label()
        Me.txtswpricefrom0 = New System.Windows.Forms.TextBox()
        Me.txtswprice0 = New System.Windows.Forms.TextBox()
        Me.txtswpricepseudo0 = New System.Windows.Forms.TextBox()
        Me.txtswprice1 = New System.Windows.Forms.TextBox()
        Me.txtswpricefrom1 = New System.Windows.Forms.TextBox()
        Me.txtswprice3 = New System.Windows.Forms.TextBox()
        Me.txtswpricefrom3 = New System.Windows.Forms.TextBox()
        Me.txtswprice2 = New System.Windows.Forms.TextBox()
        Me.txtswpricefrom2 = New System.Windows.Forms.TextBox()
        Me.txtswprice5 = New System.Windows.Forms.TextBox()
        Me.txtswpricefrom5 = New System.Windows.Forms.TextBox()
        Me.txtswprice4 = New System.Windows.Forms.TextBox()
        Me.txtswpricefrom4 = New System.Windows.Forms.TextBox()
        Me.txtswprice7 = New System.Windows.Forms.TextBox()
        Me.txtswpricefrom7 = New System.Windows.Forms.TextBox()
        Me.txtswprice6 = New System.Windows.Forms.TextBox()
        Me.txtswpricefrom6 = New System.Windows.Forms.TextBox()
        Me.txtswprice8 = New System.Windows.Forms.TextBox()
        Me.txtswpricefrom8 = New System.Windows.Forms.TextBox()
        Me.lblVorschau = New System.Windows.Forms.Label()
        Me.lblHilfe = New PureComponents.EntrySet.Controls.Label()
        Me.lblVorschauLabel = New PureComponents.EntrySet.Controls.Label()
        Me.txtswpriceordernumber = New System.Windows.Forms.TextBox()
        Me.chkNoAbgleichPreise = New PureComponents.EntrySet.Controls.CheckBox()
        Me.txtswpricepseudo1 = New System.Windows.Forms.TextBox()
        Me.txtswpricepseudo4 = New System.Windows.Forms.TextBox()
        Me.txtswpricepseudo3 = New System.Windows.Forms.TextBox()
        Me.txtswpricepseudo2 = New System.Windows.Forms.TextBox()
        Me.txtswpricepseudo7 = New System.Windows.Forms.TextBox()
        Me.txtswpricepseudo6 = New System.Windows.Forms.TextBox()
        Me.txtswpricepseudo5 = New System.Windows.Forms.TextBox()
        Me.txtswpricepseudo8 = New System.Windows.Forms.TextBox()
        Me.txtswpricebase0 = New System.Windows.Forms.TextBox()
        Me.txtswpricebase2 = New System.Windows.Forms.TextBox()
        Me.txtswpricebase1 = New System.Windows.Forms.TextBox()
        Me.txtswpricebase4 = New System.Windows.Forms.TextBox()
        Me.txtswpricebase3 = New System.Windows.Forms.TextBox()
        Me.txtswpricebase6 = New System.Windows.Forms.TextBox()
        Me.txtswpricebase5 = New System.Windows.Forms.TextBox()
        Me.txtswpricebase8 = New System.Windows.Forms.TextBox()
        Me.txtswpricebase7 = New System.Windows.Forms.TextBox()
        Me.lblPreisEK = New PureComponents.EntrySet.Controls.Label()
        Me.chkPreisNoUpdate = New PureComponents.EntrySet.Controls.CheckBox()
        Me.chkLokalDateiPreiseWieFeldliste = New PureComponents.EntrySet.Controls.CheckBox()
        Me.txtswpricebase9 = New System.Windows.Forms.TextBox()
        Me.txtswpricepseudo9 = New System.Windows.Forms.TextBox()
        Me.txtswprice9 = New System.Windows.Forms.TextBox()
        Me.txtswpricefrom9 = New System.Windows.Forms.TextBox()
        Me.cmdFX_LL = New PureComponents.EntrySet.Controls.Button()
        Me.cmdPreislisteVorschau = New PureComponents.EntrySet.Controls.Button()
        Me.ControlHighlight = New PureComponents.EntrySet.Controls.ControlHighlight()
        CType(Me.lblHinweis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLokaldateiPreise, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdLokaldateiPreise, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLokaldateiPreise, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLOKALDATEIPREISEVar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboLOKALDATEIPREISEVAR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLOKALDATEIPREISEQUOTE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLOKALDATEIPREISEQUOTE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLOKALDATEIPREISECode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboLOKALDATEIPREISECode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLOKALDATEIPREISETRENNER, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLokaldateiPreiseTyp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLOKALDATEIPREISETRENNER, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboLokaldateiPreiseTyp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboKundengruppe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblKundengruppe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblPreisab, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLokaldateiPreiseOrdernumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblPreis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblPseudopreis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblHilfe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblVorschauLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblPreisEK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdFX_LL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdPreislisteVorschau, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.lblHinweis.Size = New System.Drawing.Size(886, 44)
        LabelStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        LabelStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHinweis.Style = LabelStyle9
        Me.lblHinweis.TabIndex = 2
        Me.lblHinweis.TabStop = False
        Me.lblHinweis.Tag = "indirekt"
        Me.lblHinweis.Text = "Einstellungen für die lokale Preisdatei dieses Lieferanten"
        '
        'lblLokaldateiPreise
        '
        Me.lblLokaldateiPreise.BackColor = System.Drawing.Color.Transparent
        Me.lblLokaldateiPreise.ForeColor = System.Drawing.Color.Black
        Me.lblLokaldateiPreise.Location = New System.Drawing.Point(12, 91)
        Me.lblLokaldateiPreise.Name = "lblLokaldateiPreise"
        Me.lblLokaldateiPreise.Size = New System.Drawing.Size(121, 17)
        LabelStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLokaldateiPreise.Style = LabelStyle10
        Me.lblLokaldateiPreise.TabIndex = 18
        Me.lblLokaldateiPreise.TabStop = False
        Me.lblLokaldateiPreise.Text = "lokale Preislistendatei"
        '
        'cmdLokaldateiPreise
        '
        Me.cmdLokaldateiPreise.Description = Nothing
        Me.cmdLokaldateiPreise.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdLokaldateiPreise.Location = New System.Drawing.Point(629, 90)
        Me.cmdLokaldateiPreise.Name = "cmdLokaldateiPreise"
        Me.cmdLokaldateiPreise.Size = New System.Drawing.Size(20, 20)
        ButtonStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLokaldateiPreise.Style = ButtonStyle2
        Me.cmdLokaldateiPreise.TabIndex = 3
        Me.cmdLokaldateiPreise.Text = "..."
        '
        'txtLokaldateiPreise
        '
        Me.txtLokaldateiPreise.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtLokaldateiPreise.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtLokaldateiPreise.Description = Nothing
        Me.txtLokaldateiPreise.HintText = ""
        Me.txtLokaldateiPreise.LeftMark.Style = MarkStyle30
        Me.txtLokaldateiPreise.Location = New System.Drawing.Point(139, 90)
        Me.txtLokaldateiPreise.Name = "txtLokaldateiPreise"
        Me.txtLokaldateiPreise.RightMark.Style = MarkStyle31
        ScreenTip26.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip26.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip26.FadeColor = System.Drawing.Color.White
        ScreenTip26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip26.ForeColor = System.Drawing.Color.Black
        Me.txtLokaldateiPreise.ScreenTip = ScreenTip26
        Me.txtLokaldateiPreise.Size = New System.Drawing.Size(484, 20)
        Me.txtLokaldateiPreise.StickyLabel = StickyLabel26
        EditBoxStyle26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle26.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle26.FadeColor = System.Drawing.Color.White
        EditBoxStyle26.ProgressStyle = ControlProgressStyle26
        Me.txtLokaldateiPreise.Style = EditBoxStyle26
        Me.txtLokaldateiPreise.TabIndex = 2
        '
        'lblLOKALDATEIPREISEVar
        '
        Me.lblLOKALDATEIPREISEVar.BackColor = System.Drawing.Color.Transparent
        Me.lblLOKALDATEIPREISEVar.ForeColor = System.Drawing.Color.Black
        Me.lblLOKALDATEIPREISEVar.Location = New System.Drawing.Point(470, 116)
        Me.lblLOKALDATEIPREISEVar.Name = "lblLOKALDATEIPREISEVar"
        Me.lblLOKALDATEIPREISEVar.Size = New System.Drawing.Size(54, 18)
        LabelStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLOKALDATEIPREISEVar.Style = LabelStyle11
        Me.lblLOKALDATEIPREISEVar.TabIndex = 60
        Me.lblLOKALDATEIPREISEVar.TabStop = False
        Me.lblLOKALDATEIPREISEVar.Text = "Variante"
        '
        'ComboLOKALDATEIPREISEVAR
        '
        Me.ComboLOKALDATEIPREISEVAR.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.ComboLOKALDATEIPREISEVAR.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.ComboLOKALDATEIPREISEVAR.Description = Nothing
        Me.ComboLOKALDATEIPREISEVAR.DropDownVisibleItems = 3
        Me.ComboLOKALDATEIPREISEVAR.Items.Add("Var 1")
        Me.ComboLOKALDATEIPREISEVAR.Items.Add("Var 2")
        Mark38.Style = MarkStyle32
        Me.ComboLOKALDATEIPREISEVAR.LeftMark = Mark38
        Me.ComboLOKALDATEIPREISEVAR.Location = New System.Drawing.Point(470, 138)
        Me.ComboLOKALDATEIPREISEVAR.Name = "ComboLOKALDATEIPREISEVAR"
        Mark39.Style = MarkStyle33
        Me.ComboLOKALDATEIPREISEVAR.RightMark = Mark39
        ScreenTip27.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip27.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip27.FadeColor = System.Drawing.Color.White
        ScreenTip27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip27.ForeColor = System.Drawing.Color.Black
        Me.ComboLOKALDATEIPREISEVAR.ScreenTip = ScreenTip27
        Me.ComboLOKALDATEIPREISEVAR.Size = New System.Drawing.Size(72, 20)
        Me.ComboLOKALDATEIPREISEVAR.StickyLabel = StickyLabel27
        ComboBoxStyleList13.ItemStyle = ComboBoxStyleListItem13
        ComboBoxStyle13.ListStyle = ComboBoxStyleList13
        ControlProgressStyle27.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle27.FadeColor = System.Drawing.Color.White
        ComboBoxStyle13.ProgressStyle = ControlProgressStyle27
        Me.ComboLOKALDATEIPREISEVAR.Style = ComboBoxStyle13
        Me.ComboLOKALDATEIPREISEVAR.TabIndex = 9
        '
        'lblLOKALDATEIPREISEQUOTE
        '
        Me.lblLOKALDATEIPREISEQUOTE.BackColor = System.Drawing.Color.Transparent
        Me.lblLOKALDATEIPREISEQUOTE.ForeColor = System.Drawing.Color.Black
        Me.lblLOKALDATEIPREISEQUOTE.Location = New System.Drawing.Point(266, 112)
        Me.lblLOKALDATEIPREISEQUOTE.Name = "lblLOKALDATEIPREISEQUOTE"
        Me.lblLOKALDATEIPREISEQUOTE.Size = New System.Drawing.Size(90, 18)
        LabelStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLOKALDATEIPREISEQUOTE.Style = LabelStyle12
        Me.lblLOKALDATEIPREISEQUOTE.TabIndex = 58
        Me.lblLOKALDATEIPREISEQUOTE.TabStop = False
        Me.lblLOKALDATEIPREISEQUOTE.Text = "Feldbegrenzung"
        '
        'txtLOKALDATEIPREISEQUOTE
        '
        Me.txtLOKALDATEIPREISEQUOTE.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtLOKALDATEIPREISEQUOTE.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtLOKALDATEIPREISEQUOTE.Description = Nothing
        Me.txtLOKALDATEIPREISEQUOTE.HintText = ""
        Me.txtLOKALDATEIPREISEQUOTE.LeftMark.Style = MarkStyle34
        Me.txtLOKALDATEIPREISEQUOTE.Location = New System.Drawing.Point(266, 138)
        Me.txtLOKALDATEIPREISEQUOTE.Name = "txtLOKALDATEIPREISEQUOTE"
        Me.txtLOKALDATEIPREISEQUOTE.RightMark.Style = MarkStyle35
        ScreenTip28.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip28.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip28.FadeColor = System.Drawing.Color.White
        ScreenTip28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip28.ForeColor = System.Drawing.Color.Black
        Me.txtLOKALDATEIPREISEQUOTE.ScreenTip = ScreenTip28
        Me.txtLOKALDATEIPREISEQUOTE.Size = New System.Drawing.Size(90, 20)
        Me.txtLOKALDATEIPREISEQUOTE.StickyLabel = StickyLabel28
        EditBoxStyle27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle28.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle28.FadeColor = System.Drawing.Color.White
        EditBoxStyle27.ProgressStyle = ControlProgressStyle28
        Me.txtLOKALDATEIPREISEQUOTE.Style = EditBoxStyle27
        Me.txtLOKALDATEIPREISEQUOTE.TabIndex = 7
        '
        'lblLOKALDATEIPREISECode
        '
        Me.lblLOKALDATEIPREISECode.BackColor = System.Drawing.Color.Transparent
        Me.lblLOKALDATEIPREISECode.ForeColor = System.Drawing.Color.Black
        Me.lblLOKALDATEIPREISECode.Location = New System.Drawing.Point(362, 114)
        Me.lblLOKALDATEIPREISECode.Name = "lblLOKALDATEIPREISECode"
        Me.lblLOKALDATEIPREISECode.Size = New System.Drawing.Size(102, 18)
        LabelStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLOKALDATEIPREISECode.Style = LabelStyle13
        Me.lblLOKALDATEIPREISECode.TabIndex = 56
        Me.lblLOKALDATEIPREISECode.TabStop = False
        Me.lblLOKALDATEIPREISECode.Text = "Codierung"
        Me.lblLOKALDATEIPREISECode.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ComboLOKALDATEIPREISECode
        '
        Me.ComboLOKALDATEIPREISECode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.ComboLOKALDATEIPREISECode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.ComboLOKALDATEIPREISECode.Description = Nothing
        Mark40.Style = MarkStyle36
        Me.ComboLOKALDATEIPREISECode.LeftMark = Mark40
        Me.ComboLOKALDATEIPREISECode.Location = New System.Drawing.Point(362, 138)
        Me.ComboLOKALDATEIPREISECode.Name = "ComboLOKALDATEIPREISECode"
        Mark41.Style = MarkStyle37
        Me.ComboLOKALDATEIPREISECode.RightMark = Mark41
        ScreenTip29.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip29.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip29.FadeColor = System.Drawing.Color.White
        ScreenTip29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip29.ForeColor = System.Drawing.Color.Black
        Me.ComboLOKALDATEIPREISECode.ScreenTip = ScreenTip29
        Me.ComboLOKALDATEIPREISECode.Size = New System.Drawing.Size(102, 20)
        Me.ComboLOKALDATEIPREISECode.StickyLabel = StickyLabel29
        ComboBoxStyleList14.ItemStyle = ComboBoxStyleListItem14
        ComboBoxStyle14.ListStyle = ComboBoxStyleList14
        ControlProgressStyle29.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle29.FadeColor = System.Drawing.Color.White
        ComboBoxStyle14.ProgressStyle = ControlProgressStyle29
        Me.ComboLOKALDATEIPREISECode.Style = ComboBoxStyle14
        Me.ComboLOKALDATEIPREISECode.TabIndex = 8
        '
        'lblLOKALDATEIPREISETRENNER
        '
        Me.lblLOKALDATEIPREISETRENNER.BackColor = System.Drawing.Color.Transparent
        Me.lblLOKALDATEIPREISETRENNER.ForeColor = System.Drawing.Color.Black
        Me.lblLOKALDATEIPREISETRENNER.Location = New System.Drawing.Point(92, 116)
        Me.lblLOKALDATEIPREISETRENNER.Name = "lblLOKALDATEIPREISETRENNER"
        Me.lblLOKALDATEIPREISETRENNER.Size = New System.Drawing.Size(81, 16)
        LabelStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLOKALDATEIPREISETRENNER.Style = LabelStyle14
        Me.lblLOKALDATEIPREISETRENNER.TabIndex = 54
        Me.lblLOKALDATEIPREISETRENNER.TabStop = False
        Me.lblLOKALDATEIPREISETRENNER.Text = "Spaltentrenner"
        '
        'lblLokaldateiPreiseTyp
        '
        Me.lblLokaldateiPreiseTyp.BackColor = System.Drawing.Color.Transparent
        Me.lblLokaldateiPreiseTyp.ForeColor = System.Drawing.Color.Black
        Me.lblLokaldateiPreiseTyp.Location = New System.Drawing.Point(12, 114)
        Me.lblLokaldateiPreiseTyp.Name = "lblLokaldateiPreiseTyp"
        Me.lblLokaldateiPreiseTyp.Size = New System.Drawing.Size(53, 18)
        LabelStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLokaldateiPreiseTyp.Style = LabelStyle15
        Me.lblLokaldateiPreiseTyp.TabIndex = 53
        Me.lblLokaldateiPreiseTyp.TabStop = False
        Me.lblLokaldateiPreiseTyp.Text = "Dateityp"
        '
        'chkLokaldateiPreiseHasHeader
        '
        Me.chkLokaldateiPreiseHasHeader.Description = Nothing
        Me.chkLokaldateiPreiseHasHeader.Location = New System.Drawing.Point(178, 138)
        Me.chkLokaldateiPreiseHasHeader.Name = "chkLokaldateiPreiseHasHeader"
        Me.chkLokaldateiPreiseHasHeader.Size = New System.Drawing.Size(82, 20)
        CheckBoxStyle8.CheckStyle = CheckSignStyle8
        CheckBoxStyle8.LabelStyle = CheckBoxLabelStyle8
        Me.chkLokaldateiPreiseHasHeader.Style = CheckBoxStyle8
        Me.chkLokaldateiPreiseHasHeader.TabIndex = 6
        Me.chkLokaldateiPreiseHasHeader.Text = "Kopfzeile?"
        '
        'txtLOKALDATEIPREISETRENNER
        '
        Me.txtLOKALDATEIPREISETRENNER.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtLOKALDATEIPREISETRENNER.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtLOKALDATEIPREISETRENNER.Description = Nothing
        Me.txtLOKALDATEIPREISETRENNER.HintText = ""
        Me.txtLOKALDATEIPREISETRENNER.LeftMark.Style = MarkStyle38
        Me.txtLOKALDATEIPREISETRENNER.Location = New System.Drawing.Point(92, 138)
        Me.txtLOKALDATEIPREISETRENNER.Name = "txtLOKALDATEIPREISETRENNER"
        Me.txtLOKALDATEIPREISETRENNER.RightMark.Style = MarkStyle39
        ScreenTip30.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip30.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip30.FadeColor = System.Drawing.Color.White
        ScreenTip30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip30.ForeColor = System.Drawing.Color.Black
        Me.txtLOKALDATEIPREISETRENNER.ScreenTip = ScreenTip30
        Me.txtLOKALDATEIPREISETRENNER.Size = New System.Drawing.Size(80, 20)
        Me.txtLOKALDATEIPREISETRENNER.StickyLabel = StickyLabel30
        EditBoxStyle28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle30.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle30.FadeColor = System.Drawing.Color.White
        EditBoxStyle28.ProgressStyle = ControlProgressStyle30
        Me.txtLOKALDATEIPREISETRENNER.Style = EditBoxStyle28
        Me.txtLOKALDATEIPREISETRENNER.TabIndex = 5
        '
        'ComboLokaldateiPreiseTyp
        '
        Me.ComboLokaldateiPreiseTyp.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.ComboLokaldateiPreiseTyp.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.ComboLokaldateiPreiseTyp.Description = Nothing
        Mark42.Style = MarkStyle40
        Me.ComboLokaldateiPreiseTyp.LeftMark = Mark42
        Me.ComboLokaldateiPreiseTyp.Location = New System.Drawing.Point(12, 138)
        Me.ComboLokaldateiPreiseTyp.Name = "ComboLokaldateiPreiseTyp"
        Mark43.Style = MarkStyle41
        Me.ComboLokaldateiPreiseTyp.RightMark = Mark43
        ScreenTip31.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip31.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip31.FadeColor = System.Drawing.Color.White
        ScreenTip31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip31.ForeColor = System.Drawing.Color.Black
        Me.ComboLokaldateiPreiseTyp.ScreenTip = ScreenTip31
        Me.ComboLokaldateiPreiseTyp.Size = New System.Drawing.Size(74, 20)
        Me.ComboLokaldateiPreiseTyp.StickyLabel = StickyLabel31
        ComboBoxStyleList15.ItemStyle = ComboBoxStyleListItem15
        ComboBoxStyle15.ListStyle = ComboBoxStyleList15
        ControlProgressStyle31.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle31.FadeColor = System.Drawing.Color.White
        ComboBoxStyle15.ProgressStyle = ControlProgressStyle31
        Me.ComboLokaldateiPreiseTyp.Style = ComboBoxStyle15
        Me.ComboLokaldateiPreiseTyp.TabIndex = 4
        '
        'Divider1
        '
        Me.Divider1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Divider1.Location = New System.Drawing.Point(12, 164)
        Me.Divider1.Name = "Divider1"
        Me.Divider1.Size = New System.Drawing.Size(886, 18)
        Me.Divider1.Style = DividerStyle8
        Me.Divider1.TabIndex = 61
        Me.Divider1.TabStop = False
        '
        'ComboKundengruppe
        '
        Me.ComboKundengruppe.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.ComboKundengruppe.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.ComboKundengruppe.Description = Nothing
        Mark44.Style = MarkStyle42
        Me.ComboKundengruppe.LeftMark = Mark44
        Me.ComboKundengruppe.Location = New System.Drawing.Point(109, 260)
        Me.ComboKundengruppe.Name = "ComboKundengruppe"
        Mark45.Style = MarkStyle43
        Me.ComboKundengruppe.RightMark = Mark45
        ScreenTip32.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip32.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip32.FadeColor = System.Drawing.Color.White
        ScreenTip32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip32.ForeColor = System.Drawing.Color.Black
        Me.ComboKundengruppe.ScreenTip = ScreenTip32
        Me.ComboKundengruppe.Size = New System.Drawing.Size(198, 20)
        Me.ComboKundengruppe.StickyLabel = StickyLabel32
        ComboBoxStyleList16.ItemStyle = ComboBoxStyleListItem16
        ComboBoxStyle16.ListStyle = ComboBoxStyleList16
        ControlProgressStyle32.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle32.FadeColor = System.Drawing.Color.White
        ComboBoxStyle16.ProgressStyle = ControlProgressStyle32
        Me.ComboKundengruppe.Style = ComboBoxStyle16
        Me.ComboKundengruppe.TabIndex = 13
        Me.ComboKundengruppe.Tag = "indirekt"
        '
        'lblKundengruppe
        '
        Me.lblKundengruppe.BackColor = System.Drawing.Color.Transparent
        Me.lblKundengruppe.ForeColor = System.Drawing.Color.Black
        Me.lblKundengruppe.Location = New System.Drawing.Point(12, 261)
        Me.lblKundengruppe.Name = "lblKundengruppe"
        Me.lblKundengruppe.Size = New System.Drawing.Size(91, 20)
        LabelStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKundengruppe.Style = LabelStyle16
        Me.lblKundengruppe.TabIndex = 64
        Me.lblKundengruppe.TabStop = False
        Me.lblKundengruppe.Text = "Kundengruppe"
        '
        'lblPreisab
        '
        Me.lblPreisab.BackColor = System.Drawing.Color.Transparent
        Me.lblPreisab.ForeColor = System.Drawing.Color.Black
        Me.lblPreisab.Location = New System.Drawing.Point(12, 297)
        Me.lblPreisab.Name = "lblPreisab"
        Me.lblPreisab.Size = New System.Drawing.Size(210, 18)
        LabelStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPreisab.Style = LabelStyle17
        Me.lblPreisab.TabIndex = 65
        Me.lblPreisab.TabStop = False
        Me.lblPreisab.Text = "Preis ab Stückzahl"
        Me.lblPreisab.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblLokaldateiPreiseOrdernumber
        '
        Me.lblLokaldateiPreiseOrdernumber.BackColor = System.Drawing.Color.Transparent
        Me.lblLokaldateiPreiseOrdernumber.ForeColor = System.Drawing.Color.Black
        Me.lblLokaldateiPreiseOrdernumber.Location = New System.Drawing.Point(12, 211)
        Me.lblLokaldateiPreiseOrdernumber.Name = "lblLokaldateiPreiseOrdernumber"
        Me.lblLokaldateiPreiseOrdernumber.Size = New System.Drawing.Size(248, 18)
        LabelStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLokaldateiPreiseOrdernumber.Style = LabelStyle18
        Me.lblLokaldateiPreiseOrdernumber.TabIndex = 67
        Me.lblLokaldateiPreiseOrdernumber.TabStop = False
        Me.lblLokaldateiPreiseOrdernumber.Text = "Referenzfeld für Ordernumber (Bestellnummer)"
        '
        'Divider2
        '
        Me.Divider2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Divider2.Location = New System.Drawing.Point(12, 237)
        Me.Divider2.Name = "Divider2"
        Me.Divider2.Size = New System.Drawing.Size(886, 18)
        Me.Divider2.Style = DividerStyle9
        Me.Divider2.TabIndex = 68
        Me.Divider2.TabStop = False
        '
        'lblPreis
        '
        Me.lblPreis.BackColor = System.Drawing.Color.Transparent
        Me.lblPreis.ForeColor = System.Drawing.Color.Black
        Me.lblPreis.Location = New System.Drawing.Point(228, 297)
        Me.lblPreis.Name = "lblPreis"
        Me.lblPreis.Size = New System.Drawing.Size(210, 18)
        LabelStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPreis.Style = LabelStyle19
        Me.lblPreis.TabIndex = 69
        Me.lblPreis.TabStop = False
        Me.lblPreis.Text = "VK Preis netto"
        Me.lblPreis.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblPseudopreis
        '
        Me.lblPseudopreis.BackColor = System.Drawing.Color.Transparent
        Me.lblPseudopreis.ForeColor = System.Drawing.Color.Black
        Me.lblPseudopreis.Location = New System.Drawing.Point(444, 297)
        Me.lblPseudopreis.Name = "lblPseudopreis"
        Me.lblPseudopreis.Size = New System.Drawing.Size(210, 18)
        LabelStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPseudopreis.Style = LabelStyle20
        Me.lblPseudopreis.TabIndex = 91
        Me.lblPseudopreis.TabStop = False
        Me.lblPseudopreis.Text = "Pseudopreis netto"
        Me.lblPseudopreis.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtswpricefrom0
        '
        Me.txtswpricefrom0.AcceptsReturn = True
        Me.txtswpricefrom0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtswpricefrom0.Enabled = False
        Me.txtswpricefrom0.Location = New System.Drawing.Point(12, 321)
        Me.txtswpricefrom0.Name = "txtswpricefrom0"
        Me.txtswpricefrom0.Size = New System.Drawing.Size(210, 20)
        Me.txtswpricefrom0.TabIndex = 16
        Me.txtswpricefrom0.Tag = "indirekt"
        Me.txtswpricefrom0.Text = "1"
        Me.txtswpricefrom0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtswprice0
        '
        Me.txtswprice0.AllowDrop = True
        Me.txtswprice0.BackColor = System.Drawing.Color.LightGreen
        Me.txtswprice0.Location = New System.Drawing.Point(228, 321)
        Me.txtswprice0.Name = "txtswprice0"
        Me.txtswprice0.Size = New System.Drawing.Size(210, 20)
        Me.txtswprice0.TabIndex = 17
        Me.txtswprice0.Tag = "indirekt"
        '
        'txtswpricepseudo0
        '
        Me.txtswpricepseudo0.AllowDrop = True
        Me.txtswpricepseudo0.Location = New System.Drawing.Point(444, 321)
        Me.txtswpricepseudo0.Name = "txtswpricepseudo0"
        Me.txtswpricepseudo0.Size = New System.Drawing.Size(210, 20)
        Me.txtswpricepseudo0.TabIndex = 18
        Me.txtswpricepseudo0.Tag = "indirekt"
        '
        'txtswprice1
        '
        Me.txtswprice1.AllowDrop = True
        Me.txtswprice1.Location = New System.Drawing.Point(228, 347)
        Me.txtswprice1.Name = "txtswprice1"
        Me.txtswprice1.Size = New System.Drawing.Size(210, 20)
        Me.txtswprice1.TabIndex = 21
        Me.txtswprice1.Tag = "indirekt"
        '
        'txtswpricefrom1
        '
        Me.txtswpricefrom1.AllowDrop = True
        Me.txtswpricefrom1.Location = New System.Drawing.Point(12, 347)
        Me.txtswpricefrom1.Name = "txtswpricefrom1"
        Me.txtswpricefrom1.Size = New System.Drawing.Size(210, 20)
        Me.txtswpricefrom1.TabIndex = 20
        Me.txtswpricefrom1.Tag = "indirekt"
        '
        'txtswprice3
        '
        Me.txtswprice3.AllowDrop = True
        Me.txtswprice3.Location = New System.Drawing.Point(228, 399)
        Me.txtswprice3.Name = "txtswprice3"
        Me.txtswprice3.Size = New System.Drawing.Size(210, 20)
        Me.txtswprice3.TabIndex = 29
        Me.txtswprice3.Tag = "indirekt"
        '
        'txtswpricefrom3
        '
        Me.txtswpricefrom3.AllowDrop = True
        Me.txtswpricefrom3.Location = New System.Drawing.Point(12, 399)
        Me.txtswpricefrom3.Name = "txtswpricefrom3"
        Me.txtswpricefrom3.Size = New System.Drawing.Size(210, 20)
        Me.txtswpricefrom3.TabIndex = 28
        Me.txtswpricefrom3.Tag = "indirekt"
        '
        'txtswprice2
        '
        Me.txtswprice2.AllowDrop = True
        Me.txtswprice2.Location = New System.Drawing.Point(228, 373)
        Me.txtswprice2.Name = "txtswprice2"
        Me.txtswprice2.Size = New System.Drawing.Size(210, 20)
        Me.txtswprice2.TabIndex = 25
        Me.txtswprice2.Tag = "indirekt"
        '
        'txtswpricefrom2
        '
        Me.txtswpricefrom2.AllowDrop = True
        Me.txtswpricefrom2.Location = New System.Drawing.Point(12, 373)
        Me.txtswpricefrom2.Name = "txtswpricefrom2"
        Me.txtswpricefrom2.Size = New System.Drawing.Size(210, 20)
        Me.txtswpricefrom2.TabIndex = 24
        Me.txtswpricefrom2.Tag = "indirekt"
        '
        'txtswprice5
        '
        Me.txtswprice5.AllowDrop = True
        Me.txtswprice5.Location = New System.Drawing.Point(228, 451)
        Me.txtswprice5.Name = "txtswprice5"
        Me.txtswprice5.Size = New System.Drawing.Size(210, 20)
        Me.txtswprice5.TabIndex = 37
        Me.txtswprice5.Tag = "indirekt"
        '
        'txtswpricefrom5
        '
        Me.txtswpricefrom5.AllowDrop = True
        Me.txtswpricefrom5.Location = New System.Drawing.Point(12, 451)
        Me.txtswpricefrom5.Name = "txtswpricefrom5"
        Me.txtswpricefrom5.Size = New System.Drawing.Size(210, 20)
        Me.txtswpricefrom5.TabIndex = 36
        Me.txtswpricefrom5.Tag = "indirekt"
        '
        'txtswprice4
        '
        Me.txtswprice4.AllowDrop = True
        Me.txtswprice4.Location = New System.Drawing.Point(228, 425)
        Me.txtswprice4.Name = "txtswprice4"
        Me.txtswprice4.Size = New System.Drawing.Size(210, 20)
        Me.txtswprice4.TabIndex = 33
        Me.txtswprice4.Tag = "indirekt"
        '
        'txtswpricefrom4
        '
        Me.txtswpricefrom4.AllowDrop = True
        Me.txtswpricefrom4.Location = New System.Drawing.Point(12, 425)
        Me.txtswpricefrom4.Name = "txtswpricefrom4"
        Me.txtswpricefrom4.Size = New System.Drawing.Size(210, 20)
        Me.txtswpricefrom4.TabIndex = 32
        Me.txtswpricefrom4.Tag = "indirekt"
        '
        'txtswprice7
        '
        Me.txtswprice7.AllowDrop = True
        Me.txtswprice7.Location = New System.Drawing.Point(228, 503)
        Me.txtswprice7.Name = "txtswprice7"
        Me.txtswprice7.Size = New System.Drawing.Size(210, 20)
        Me.txtswprice7.TabIndex = 45
        Me.txtswprice7.Tag = "indirekt"
        '
        'txtswpricefrom7
        '
        Me.txtswpricefrom7.AllowDrop = True
        Me.txtswpricefrom7.Location = New System.Drawing.Point(12, 503)
        Me.txtswpricefrom7.Name = "txtswpricefrom7"
        Me.txtswpricefrom7.Size = New System.Drawing.Size(210, 20)
        Me.txtswpricefrom7.TabIndex = 44
        Me.txtswpricefrom7.Tag = "indirekt"
        '
        'txtswprice6
        '
        Me.txtswprice6.AllowDrop = True
        Me.txtswprice6.Location = New System.Drawing.Point(228, 477)
        Me.txtswprice6.Name = "txtswprice6"
        Me.txtswprice6.Size = New System.Drawing.Size(210, 20)
        Me.txtswprice6.TabIndex = 41
        Me.txtswprice6.Tag = "indirekt"
        '
        'txtswpricefrom6
        '
        Me.txtswpricefrom6.AllowDrop = True
        Me.txtswpricefrom6.Location = New System.Drawing.Point(12, 477)
        Me.txtswpricefrom6.Name = "txtswpricefrom6"
        Me.txtswpricefrom6.Size = New System.Drawing.Size(210, 20)
        Me.txtswpricefrom6.TabIndex = 40
        Me.txtswpricefrom6.Tag = "indirekt"
        '
        'txtswprice8
        '
        Me.txtswprice8.AllowDrop = True
        Me.txtswprice8.Location = New System.Drawing.Point(228, 531)
        Me.txtswprice8.Name = "txtswprice8"
        Me.txtswprice8.Size = New System.Drawing.Size(210, 20)
        Me.txtswprice8.TabIndex = 49
        Me.txtswprice8.Tag = "indirekt"
        '
        'txtswpricefrom8
        '
        Me.txtswpricefrom8.AllowDrop = True
        Me.txtswpricefrom8.Location = New System.Drawing.Point(12, 531)
        Me.txtswpricefrom8.Name = "txtswpricefrom8"
        Me.txtswpricefrom8.Size = New System.Drawing.Size(210, 20)
        Me.txtswpricefrom8.TabIndex = 48
        Me.txtswpricefrom8.Tag = "indirekt"
        '
        'lblVorschau
        '
        Me.lblVorschau.BackColor = System.Drawing.Color.Pink
        Me.lblVorschau.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblVorschau.Location = New System.Drawing.Point(377, 258)
        Me.lblVorschau.Name = "lblVorschau"
        Me.lblVorschau.Size = New System.Drawing.Size(218, 22)
        Me.lblVorschau.TabIndex = 14
        Me.lblVorschau.Text = "<KEINE PREISTABELLE GEÖFFNET!>"
        Me.lblVorschau.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHilfe
        '
        Me.lblHilfe.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHilfe.BackColor = System.Drawing.Color.Transparent
        Me.lblHilfe.ForeColor = System.Drawing.Color.Black
        Me.lblHilfe.Location = New System.Drawing.Point(671, 92)
        Me.lblHilfe.Name = "lblHilfe"
        Me.lblHilfe.Size = New System.Drawing.Size(227, 189)
        LabelStyle21.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        LabelStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHilfe.Style = LabelStyle21
        Me.lblHilfe.TabIndex = 117
        Me.lblHilfe.TabStop = False
        Me.lblHilfe.Text = "Hilfe..."
        '
        'lblVorschauLabel
        '
        Me.lblVorschauLabel.BackColor = System.Drawing.Color.Transparent
        Me.lblVorschauLabel.ForeColor = System.Drawing.Color.Black
        Me.lblVorschauLabel.Location = New System.Drawing.Point(313, 261)
        Me.lblVorschauLabel.Name = "lblVorschauLabel"
        Me.lblVorschauLabel.Size = New System.Drawing.Size(58, 16)
        LabelStyle22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVorschauLabel.Style = LabelStyle22
        Me.lblVorschauLabel.TabIndex = 118
        Me.lblVorschauLabel.TabStop = False
        Me.lblVorschauLabel.Text = "Vorschau"
        '
        'txtswpriceordernumber
        '
        Me.txtswpriceordernumber.AllowDrop = True
        Me.txtswpriceordernumber.Location = New System.Drawing.Point(266, 209)
        Me.txtswpriceordernumber.Name = "txtswpriceordernumber"
        Me.txtswpriceordernumber.Size = New System.Drawing.Size(198, 20)
        Me.txtswpriceordernumber.TabIndex = 12
        Me.txtswpriceordernumber.Tag = "indirekt"
        '
        'chkNoAbgleichPreise
        '
        Me.chkNoAbgleichPreise.Description = Nothing
        Me.chkNoAbgleichPreise.Location = New System.Drawing.Point(12, 67)
        Me.chkNoAbgleichPreise.Name = "chkNoAbgleichPreise"
        Me.chkNoAbgleichPreise.Size = New System.Drawing.Size(237, 17)
        CheckBoxStyle9.CheckStyle = CheckSignStyle9
        CheckBoxLabelStyle9.BackColor = System.Drawing.Color.Empty
        CheckBoxLabelStyle9.BorderStyle = PureComponents.EntrySet.BorderStyle.FixedSingle
        CheckBoxStyle9.LabelStyle = CheckBoxLabelStyle9
        Me.chkNoAbgleichPreise.Style = CheckBoxStyle9
        Me.chkNoAbgleichPreise.TabIndex = 0
        Me.chkNoAbgleichPreise.Text = "Grundsätzlich KEINE Preise abgleichen"
        '
        'txtswpricepseudo1
        '
        Me.txtswpricepseudo1.AllowDrop = True
        Me.txtswpricepseudo1.Location = New System.Drawing.Point(444, 347)
        Me.txtswpricepseudo1.Name = "txtswpricepseudo1"
        Me.txtswpricepseudo1.Size = New System.Drawing.Size(210, 20)
        Me.txtswpricepseudo1.TabIndex = 22
        Me.txtswpricepseudo1.Tag = "indirekt"
        '
        'txtswpricepseudo4
        '
        Me.txtswpricepseudo4.AllowDrop = True
        Me.txtswpricepseudo4.Location = New System.Drawing.Point(444, 425)
        Me.txtswpricepseudo4.Name = "txtswpricepseudo4"
        Me.txtswpricepseudo4.Size = New System.Drawing.Size(210, 20)
        Me.txtswpricepseudo4.TabIndex = 34
        Me.txtswpricepseudo4.Tag = "indirekt"
        '
        'txtswpricepseudo3
        '
        Me.txtswpricepseudo3.AllowDrop = True
        Me.txtswpricepseudo3.Location = New System.Drawing.Point(444, 399)
        Me.txtswpricepseudo3.Name = "txtswpricepseudo3"
        Me.txtswpricepseudo3.Size = New System.Drawing.Size(210, 20)
        Me.txtswpricepseudo3.TabIndex = 30
        Me.txtswpricepseudo3.Tag = "indirekt"
        '
        'txtswpricepseudo2
        '
        Me.txtswpricepseudo2.AllowDrop = True
        Me.txtswpricepseudo2.Location = New System.Drawing.Point(444, 373)
        Me.txtswpricepseudo2.Name = "txtswpricepseudo2"
        Me.txtswpricepseudo2.Size = New System.Drawing.Size(210, 20)
        Me.txtswpricepseudo2.TabIndex = 26
        Me.txtswpricepseudo2.Tag = "indirekt"
        '
        'txtswpricepseudo7
        '
        Me.txtswpricepseudo7.AllowDrop = True
        Me.txtswpricepseudo7.Location = New System.Drawing.Point(444, 503)
        Me.txtswpricepseudo7.Name = "txtswpricepseudo7"
        Me.txtswpricepseudo7.Size = New System.Drawing.Size(210, 20)
        Me.txtswpricepseudo7.TabIndex = 46
        Me.txtswpricepseudo7.Tag = "indirekt"
        '
        'txtswpricepseudo6
        '
        Me.txtswpricepseudo6.AllowDrop = True
        Me.txtswpricepseudo6.Location = New System.Drawing.Point(444, 477)
        Me.txtswpricepseudo6.Name = "txtswpricepseudo6"
        Me.txtswpricepseudo6.Size = New System.Drawing.Size(210, 20)
        Me.txtswpricepseudo6.TabIndex = 42
        Me.txtswpricepseudo6.Tag = "indirekt"
        '
        'txtswpricepseudo5
        '
        Me.txtswpricepseudo5.AllowDrop = True
        Me.txtswpricepseudo5.Location = New System.Drawing.Point(444, 451)
        Me.txtswpricepseudo5.Name = "txtswpricepseudo5"
        Me.txtswpricepseudo5.Size = New System.Drawing.Size(210, 20)
        Me.txtswpricepseudo5.TabIndex = 38
        Me.txtswpricepseudo5.Tag = "indirekt"
        '
        'txtswpricepseudo8
        '
        Me.txtswpricepseudo8.AllowDrop = True
        Me.txtswpricepseudo8.Location = New System.Drawing.Point(444, 531)
        Me.txtswpricepseudo8.Name = "txtswpricepseudo8"
        Me.txtswpricepseudo8.Size = New System.Drawing.Size(210, 20)
        Me.txtswpricepseudo8.TabIndex = 50
        Me.txtswpricepseudo8.Tag = "indirekt"
        '
        'txtswpricebase0
        '
        Me.txtswpricebase0.AllowDrop = True
        Me.txtswpricebase0.Location = New System.Drawing.Point(660, 321)
        Me.txtswpricebase0.Name = "txtswpricebase0"
        Me.txtswpricebase0.Size = New System.Drawing.Size(210, 20)
        Me.txtswpricebase0.TabIndex = 19
        Me.txtswpricebase0.Tag = "indirekt"
        '
        'txtswpricebase2
        '
        Me.txtswpricebase2.AllowDrop = True
        Me.txtswpricebase2.Location = New System.Drawing.Point(660, 373)
        Me.txtswpricebase2.Name = "txtswpricebase2"
        Me.txtswpricebase2.Size = New System.Drawing.Size(210, 20)
        Me.txtswpricebase2.TabIndex = 27
        Me.txtswpricebase2.Tag = "indirekt"
        '
        'txtswpricebase1
        '
        Me.txtswpricebase1.AllowDrop = True
        Me.txtswpricebase1.Location = New System.Drawing.Point(660, 347)
        Me.txtswpricebase1.Name = "txtswpricebase1"
        Me.txtswpricebase1.Size = New System.Drawing.Size(210, 20)
        Me.txtswpricebase1.TabIndex = 23
        Me.txtswpricebase1.Tag = "indirekt"
        '
        'txtswpricebase4
        '
        Me.txtswpricebase4.AllowDrop = True
        Me.txtswpricebase4.Location = New System.Drawing.Point(660, 425)
        Me.txtswpricebase4.Name = "txtswpricebase4"
        Me.txtswpricebase4.Size = New System.Drawing.Size(210, 20)
        Me.txtswpricebase4.TabIndex = 35
        Me.txtswpricebase4.Tag = "indirekt"
        '
        'txtswpricebase3
        '
        Me.txtswpricebase3.AllowDrop = True
        Me.txtswpricebase3.Location = New System.Drawing.Point(660, 399)
        Me.txtswpricebase3.Name = "txtswpricebase3"
        Me.txtswpricebase3.Size = New System.Drawing.Size(210, 20)
        Me.txtswpricebase3.TabIndex = 31
        Me.txtswpricebase3.Tag = "indirekt"
        '
        'txtswpricebase6
        '
        Me.txtswpricebase6.AllowDrop = True
        Me.txtswpricebase6.Location = New System.Drawing.Point(660, 477)
        Me.txtswpricebase6.Name = "txtswpricebase6"
        Me.txtswpricebase6.Size = New System.Drawing.Size(210, 20)
        Me.txtswpricebase6.TabIndex = 43
        Me.txtswpricebase6.Tag = "indirekt"
        '
        'txtswpricebase5
        '
        Me.txtswpricebase5.AllowDrop = True
        Me.txtswpricebase5.Location = New System.Drawing.Point(660, 451)
        Me.txtswpricebase5.Name = "txtswpricebase5"
        Me.txtswpricebase5.Size = New System.Drawing.Size(210, 20)
        Me.txtswpricebase5.TabIndex = 39
        Me.txtswpricebase5.Tag = "indirekt"
        '
        'txtswpricebase8
        '
        Me.txtswpricebase8.AllowDrop = True
        Me.txtswpricebase8.Location = New System.Drawing.Point(660, 531)
        Me.txtswpricebase8.Name = "txtswpricebase8"
        Me.txtswpricebase8.Size = New System.Drawing.Size(210, 20)
        Me.txtswpricebase8.TabIndex = 51
        Me.txtswpricebase8.Tag = "indirekt"
        '
        'txtswpricebase7
        '
        Me.txtswpricebase7.AllowDrop = True
        Me.txtswpricebase7.Location = New System.Drawing.Point(660, 505)
        Me.txtswpricebase7.Name = "txtswpricebase7"
        Me.txtswpricebase7.Size = New System.Drawing.Size(210, 20)
        Me.txtswpricebase7.TabIndex = 47
        Me.txtswpricebase7.Tag = "indirekt"
        '
        'lblPreisEK
        '
        Me.lblPreisEK.BackColor = System.Drawing.Color.Transparent
        Me.lblPreisEK.ForeColor = System.Drawing.Color.Black
        Me.lblPreisEK.Location = New System.Drawing.Point(660, 299)
        Me.lblPreisEK.Name = "lblPreisEK"
        Me.lblPreisEK.Size = New System.Drawing.Size(210, 18)
        LabelStyle23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPreisEK.Style = LabelStyle23
        Me.lblPreisEK.TabIndex = 189
        Me.lblPreisEK.TabStop = False
        Me.lblPreisEK.Text = "EK Preis netto"
        Me.lblPreisEK.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'chkPreisNoUpdate
        '
        Me.chkPreisNoUpdate.Description = Nothing
        Me.chkPreisNoUpdate.Location = New System.Drawing.Point(12, 183)
        Me.chkPreisNoUpdate.Name = "chkPreisNoUpdate"
        Me.chkPreisNoUpdate.Size = New System.Drawing.Size(344, 20)
        CheckBoxStyle10.CheckStyle = CheckSignStyle10
        CheckBoxStyle10.LabelStyle = CheckBoxLabelStyle10
        Me.chkPreisNoUpdate.Style = CheckBoxStyle10
        Me.chkPreisNoUpdate.TabIndex = 11
        Me.chkPreisNoUpdate.Text = "Preise bei Artikeländerungen niemals aktualisieren"
        '
        'chkLokalDateiPreiseWieFeldliste
        '
        Me.chkLokalDateiPreiseWieFeldliste.Description = Nothing
        Me.chkLokalDateiPreiseWieFeldliste.Location = New System.Drawing.Point(339, 67)
        Me.chkLokalDateiPreiseWieFeldliste.Name = "chkLokalDateiPreiseWieFeldliste"
        Me.chkLokalDateiPreiseWieFeldliste.Size = New System.Drawing.Size(284, 15)
        CheckBoxStyle11.CheckStyle = CheckSignStyle11
        CheckBoxStyle11.LabelStyle = CheckBoxLabelStyle11
        Me.chkLokalDateiPreiseWieFeldliste.Style = CheckBoxStyle11
        Me.chkLokalDateiPreiseWieFeldliste.TabIndex = 1
        Me.chkLokalDateiPreiseWieFeldliste.Text = "Quelldateieinstellung identisch wie bei Feldliste"
        '
        'txtswpricebase9
        '
        Me.txtswpricebase9.AllowDrop = True
        Me.txtswpricebase9.Location = New System.Drawing.Point(660, 557)
        Me.txtswpricebase9.Name = "txtswpricebase9"
        Me.txtswpricebase9.Size = New System.Drawing.Size(210, 20)
        Me.txtswpricebase9.TabIndex = 55
        Me.txtswpricebase9.Tag = "indirekt"
        '
        'txtswpricepseudo9
        '
        Me.txtswpricepseudo9.AllowDrop = True
        Me.txtswpricepseudo9.Location = New System.Drawing.Point(444, 557)
        Me.txtswpricepseudo9.Name = "txtswpricepseudo9"
        Me.txtswpricepseudo9.Size = New System.Drawing.Size(210, 20)
        Me.txtswpricepseudo9.TabIndex = 54
        Me.txtswpricepseudo9.Tag = "indirekt"
        '
        'txtswprice9
        '
        Me.txtswprice9.AllowDrop = True
        Me.txtswprice9.Location = New System.Drawing.Point(228, 557)
        Me.txtswprice9.Name = "txtswprice9"
        Me.txtswprice9.Size = New System.Drawing.Size(210, 20)
        Me.txtswprice9.TabIndex = 53
        Me.txtswprice9.Tag = "indirekt"
        '
        'txtswpricefrom9
        '
        Me.txtswpricefrom9.AllowDrop = True
        Me.txtswpricefrom9.Location = New System.Drawing.Point(12, 557)
        Me.txtswpricefrom9.Name = "txtswpricefrom9"
        Me.txtswpricefrom9.Size = New System.Drawing.Size(210, 20)
        Me.txtswpricefrom9.TabIndex = 52
        Me.txtswpricefrom9.Tag = "indirekt"
        '
        'cmdFX_LL
        '
        Me.cmdFX_LL.Description = Nothing
        Me.cmdFX_LL.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdFX_LL.Image = My.Resources.Resources.FunctionHS
        Me.cmdFX_LL.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdFX_LL.Location = New System.Drawing.Point(601, 254)
        Me.cmdFX_LL.Name = "cmdFX_LL"
        Me.cmdFX_LL.Size = New System.Drawing.Size(53, 29)
        ButtonStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFX_LL.Style = ButtonStyle3
        Me.cmdFX_LL.TabIndex = 15
        '
        'cmdPreislisteVorschau
        '
        Me.cmdPreislisteVorschau.Description = Nothing
        Me.cmdPreislisteVorschau.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdPreislisteVorschau.Image = My.Resources.Resources.monitor
        Me.cmdPreislisteVorschau.Location = New System.Drawing.Point(560, 138)
        Me.cmdPreislisteVorschau.Name = "cmdPreislisteVorschau"
        Me.cmdPreislisteVorschau.Size = New System.Drawing.Size(89, 20)
        ButtonStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPreislisteVorschau.Style = ButtonStyle4
        Me.cmdPreislisteVorschau.TabIndex = 10
        Me.cmdPreislisteVorschau.Text = "Vorschau"
        Me.cmdPreislisteVorschau.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ControlHighlight
        '
        Me.ControlHighlight.DescriptionControl = Nothing
        Me.ControlHighlight.FocusBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ControlHighlight.HostingForm = Me
        '
        'frmEinstLiefPreise
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(934, 612)
        Me.Controls.Add(Me.txtswpricebase9)
        Me.Controls.Add(Me.txtswpricepseudo9)
        Me.Controls.Add(Me.txtswprice9)
        Me.Controls.Add(Me.txtswpricefrom9)
        Me.Controls.Add(Me.chkLokalDateiPreiseWieFeldliste)
        Me.Controls.Add(Me.cmdFX_LL)
        Me.Controls.Add(Me.chkPreisNoUpdate)
        Me.Controls.Add(Me.lblPreisEK)
        Me.Controls.Add(Me.txtswpricebase8)
        Me.Controls.Add(Me.txtswpricebase7)
        Me.Controls.Add(Me.txtswpricebase6)
        Me.Controls.Add(Me.txtswpricebase5)
        Me.Controls.Add(Me.txtswpricebase4)
        Me.Controls.Add(Me.txtswpricebase3)
        Me.Controls.Add(Me.txtswpricebase2)
        Me.Controls.Add(Me.txtswpricebase1)
        Me.Controls.Add(Me.txtswpricebase0)
        Me.Controls.Add(Me.txtswpricepseudo8)
        Me.Controls.Add(Me.txtswpricepseudo7)
        Me.Controls.Add(Me.txtswpricepseudo6)
        Me.Controls.Add(Me.txtswpricepseudo5)
        Me.Controls.Add(Me.txtswpricepseudo4)
        Me.Controls.Add(Me.txtswpricepseudo3)
        Me.Controls.Add(Me.txtswpricepseudo2)
        Me.Controls.Add(Me.txtswpricepseudo1)
        Me.Controls.Add(Me.chkNoAbgleichPreise)
        Me.Controls.Add(Me.txtswpriceordernumber)
        Me.Controls.Add(Me.lblVorschauLabel)
        Me.Controls.Add(Me.lblHilfe)
        Me.Controls.Add(Me.lblVorschau)
        Me.Controls.Add(Me.txtswprice8)
        Me.Controls.Add(Me.txtswpricefrom8)
        Me.Controls.Add(Me.txtswprice7)
        Me.Controls.Add(Me.txtswpricefrom7)
        Me.Controls.Add(Me.txtswprice6)
        Me.Controls.Add(Me.txtswpricefrom6)
        Me.Controls.Add(Me.txtswprice5)
        Me.Controls.Add(Me.txtswpricefrom5)
        Me.Controls.Add(Me.txtswprice4)
        Me.Controls.Add(Me.txtswpricefrom4)
        Me.Controls.Add(Me.txtswprice3)
        Me.Controls.Add(Me.txtswpricefrom3)
        Me.Controls.Add(Me.txtswprice2)
        Me.Controls.Add(Me.txtswpricefrom2)
        Me.Controls.Add(Me.txtswprice1)
        Me.Controls.Add(Me.txtswpricefrom1)
        Me.Controls.Add(Me.txtswpricepseudo0)
        Me.Controls.Add(Me.txtswprice0)
        Me.Controls.Add(Me.txtswpricefrom0)
        Me.Controls.Add(Me.lblPseudopreis)
        Me.Controls.Add(Me.lblPreis)
        Me.Controls.Add(Me.Divider2)
        Me.Controls.Add(Me.lblLokaldateiPreiseOrdernumber)
        Me.Controls.Add(Me.lblPreisab)
        Me.Controls.Add(Me.lblKundengruppe)
        Me.Controls.Add(Me.ComboKundengruppe)
        Me.Controls.Add(Me.Divider1)
        Me.Controls.Add(Me.lblLOKALDATEIPREISEVar)
        Me.Controls.Add(Me.ComboLOKALDATEIPREISEVAR)
        Me.Controls.Add(Me.lblLOKALDATEIPREISEQUOTE)
        Me.Controls.Add(Me.txtLOKALDATEIPREISEQUOTE)
        Me.Controls.Add(Me.lblLOKALDATEIPREISECode)
        Me.Controls.Add(Me.ComboLOKALDATEIPREISECode)
        Me.Controls.Add(Me.lblLOKALDATEIPREISETRENNER)
        Me.Controls.Add(Me.lblLokaldateiPreiseTyp)
        Me.Controls.Add(Me.chkLokaldateiPreiseHasHeader)
        Me.Controls.Add(Me.cmdPreislisteVorschau)
        Me.Controls.Add(Me.txtLOKALDATEIPREISETRENNER)
        Me.Controls.Add(Me.ComboLokaldateiPreiseTyp)
        Me.Controls.Add(Me.lblLokaldateiPreise)
        Me.Controls.Add(Me.cmdLokaldateiPreise)
        Me.Controls.Add(Me.txtLokaldateiPreise)
        Me.Controls.Add(Me.lblHinweis)
        Me.Name = "frmEinstLiefPreise"
        Me.Text = "Lieferant - Preise"
        CType(Me.lblHinweis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLokaldateiPreise, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdLokaldateiPreise, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLokaldateiPreise, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLOKALDATEIPREISEVar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboLOKALDATEIPREISEVAR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLOKALDATEIPREISEQUOTE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLOKALDATEIPREISEQUOTE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLOKALDATEIPREISECode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboLOKALDATEIPREISECode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLOKALDATEIPREISETRENNER, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLokaldateiPreiseTyp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLOKALDATEIPREISETRENNER, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboLokaldateiPreiseTyp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboKundengruppe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblKundengruppe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblPreisab, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLokaldateiPreiseOrdernumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblPreis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblPseudopreis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblHilfe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblVorschauLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblPreisEK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdFX_LL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdPreislisteVorschau, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ControlHighlight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblHinweis As PureComponents.EntrySet.Controls.Label
    Friend WithEvents ControlHighlight As PureComponents.EntrySet.Controls.ControlHighlight
    Friend WithEvents lblLokaldateiPreise As PureComponents.EntrySet.Controls.Label
    Friend WithEvents cmdLokaldateiPreise As PureComponents.EntrySet.Controls.Button
    Friend WithEvents txtLokaldateiPreise As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents lblLOKALDATEIPREISEVar As PureComponents.EntrySet.Controls.Label
    Friend WithEvents ComboLOKALDATEIPREISEVAR As PureComponents.EntrySet.Controls.ComboBox
    Friend WithEvents lblLOKALDATEIPREISEQUOTE As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtLOKALDATEIPREISEQUOTE As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents lblLOKALDATEIPREISECode As PureComponents.EntrySet.Controls.Label
    Friend WithEvents ComboLOKALDATEIPREISECode As PureComponents.EntrySet.Controls.ComboBox
    Friend WithEvents lblLOKALDATEIPREISETRENNER As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblLokaldateiPreiseTyp As PureComponents.EntrySet.Controls.Label
    Friend WithEvents chkLokaldateiPreiseHasHeader As PureComponents.EntrySet.Controls.CheckBox
    Friend WithEvents cmdPreislisteVorschau As PureComponents.EntrySet.Controls.Button
    Friend WithEvents txtLOKALDATEIPREISETRENNER As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents ComboLokaldateiPreiseTyp As PureComponents.EntrySet.Controls.ComboBox
    Friend WithEvents Divider1 As PureComponents.EntrySet.Controls.Divider
    Friend WithEvents lblKundengruppe As PureComponents.EntrySet.Controls.Label
    Friend WithEvents ComboKundengruppe As PureComponents.EntrySet.Controls.ComboBox
    Friend WithEvents lblLokaldateiPreiseOrdernumber As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblPreisab As PureComponents.EntrySet.Controls.Label
    Friend WithEvents Divider2 As PureComponents.EntrySet.Controls.Divider
    Friend WithEvents lblPreis As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblPseudopreis As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtswprice0 As System.Windows.Forms.TextBox
    Friend WithEvents txtswpricepseudo0 As System.Windows.Forms.TextBox
    Friend WithEvents txtswprice8 As System.Windows.Forms.TextBox
    Friend WithEvents txtswpricefrom8 As System.Windows.Forms.TextBox
    Friend WithEvents txtswprice7 As System.Windows.Forms.TextBox
    Friend WithEvents txtswpricefrom7 As System.Windows.Forms.TextBox
    Friend WithEvents txtswprice6 As System.Windows.Forms.TextBox
    Friend WithEvents txtswpricefrom6 As System.Windows.Forms.TextBox
    Friend WithEvents txtswprice5 As System.Windows.Forms.TextBox
    Friend WithEvents txtswpricefrom5 As System.Windows.Forms.TextBox
    Friend WithEvents txtswprice4 As System.Windows.Forms.TextBox
    Friend WithEvents txtswpricefrom4 As System.Windows.Forms.TextBox
    Friend WithEvents txtswprice3 As System.Windows.Forms.TextBox
    Friend WithEvents txtswpricefrom3 As System.Windows.Forms.TextBox
    Friend WithEvents txtswprice2 As System.Windows.Forms.TextBox
    Friend WithEvents txtswpricefrom2 As System.Windows.Forms.TextBox
    Friend WithEvents txtswprice1 As System.Windows.Forms.TextBox
    Friend WithEvents txtswpricefrom1 As System.Windows.Forms.TextBox
    Friend WithEvents txtswpricefrom0 As System.Windows.Forms.TextBox
    Friend WithEvents lblVorschau As System.Windows.Forms.Label
    Friend WithEvents lblHilfe As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblVorschauLabel As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtswpriceordernumber As System.Windows.Forms.TextBox
    Friend WithEvents chkNoAbgleichPreise As PureComponents.EntrySet.Controls.CheckBox
    Friend WithEvents txtswpricepseudo8 As System.Windows.Forms.TextBox
    Friend WithEvents txtswpricepseudo7 As System.Windows.Forms.TextBox
    Friend WithEvents txtswpricepseudo6 As System.Windows.Forms.TextBox
    Friend WithEvents txtswpricepseudo5 As System.Windows.Forms.TextBox
    Friend WithEvents txtswpricepseudo4 As System.Windows.Forms.TextBox
    Friend WithEvents txtswpricepseudo3 As System.Windows.Forms.TextBox
    Friend WithEvents txtswpricepseudo2 As System.Windows.Forms.TextBox
    Friend WithEvents txtswpricepseudo1 As System.Windows.Forms.TextBox
    Friend WithEvents lblPreisEK As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtswpricebase8 As System.Windows.Forms.TextBox
    Friend WithEvents txtswpricebase7 As System.Windows.Forms.TextBox
    Friend WithEvents txtswpricebase6 As System.Windows.Forms.TextBox
    Friend WithEvents txtswpricebase5 As System.Windows.Forms.TextBox
    Friend WithEvents txtswpricebase4 As System.Windows.Forms.TextBox
    Friend WithEvents txtswpricebase3 As System.Windows.Forms.TextBox
    Friend WithEvents txtswpricebase2 As System.Windows.Forms.TextBox
    Friend WithEvents txtswpricebase1 As System.Windows.Forms.TextBox
    Friend WithEvents txtswpricebase0 As System.Windows.Forms.TextBox
    Friend WithEvents chkPreisNoUpdate As PureComponents.EntrySet.Controls.CheckBox
    Friend WithEvents cmdFX_LL As PureComponents.EntrySet.Controls.Button
    Friend WithEvents chkLokalDateiPreiseWieFeldliste As PureComponents.EntrySet.Controls.CheckBox
    Friend WithEvents txtswpricebase9 As System.Windows.Forms.TextBox
    Friend WithEvents txtswpricepseudo9 As System.Windows.Forms.TextBox
    Friend WithEvents txtswprice9 As System.Windows.Forms.TextBox
    Friend WithEvents txtswpricefrom9 As System.Windows.Forms.TextBox
End Class
