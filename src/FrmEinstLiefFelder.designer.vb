Partial Class FrmEinstLiefFelder
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim LabelStyle1 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
		Dim LabelStyle2 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
		Dim Mark1 As PureComponents.EntrySet.Mark = New PureComponents.EntrySet.Mark()
		Dim MarkStyle1 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
		Dim Mark2 As PureComponents.EntrySet.Mark = New PureComponents.EntrySet.Mark()
		Dim MarkStyle2 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
		Dim ScreenTip1 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
		Dim StickyLabel1 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
		Dim ComboBoxStyle1 As PureComponents.EntrySet.Controls.ComboBoxStyle = New PureComponents.EntrySet.Controls.ComboBoxStyle()
		Dim ComboBoxStyleList1 As PureComponents.EntrySet.Controls.ComboBoxStyleList = New PureComponents.EntrySet.Controls.ComboBoxStyleList()
		Dim ComboBoxStyleListItem1 As PureComponents.EntrySet.Controls.ComboBoxStyleListItem = New PureComponents.EntrySet.Controls.ComboBoxStyleListItem()
		Dim ControlProgressStyle1 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
		Dim LabelStyle3 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
		Dim MarkStyle3 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
		Dim MarkStyle4 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
		Dim ScreenTip2 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
		Dim StickyLabel2 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
		Dim EditBoxStyle1 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
		Dim ControlProgressStyle2 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
		Dim LabelStyle4 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
		Dim Mark3 As PureComponents.EntrySet.Mark = New PureComponents.EntrySet.Mark()
		Dim MarkStyle5 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
		Dim Mark4 As PureComponents.EntrySet.Mark = New PureComponents.EntrySet.Mark()
		Dim MarkStyle6 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
		Dim ScreenTip3 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
		Dim StickyLabel3 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
		Dim ComboBoxStyle2 As PureComponents.EntrySet.Controls.ComboBoxStyle = New PureComponents.EntrySet.Controls.ComboBoxStyle()
		Dim ComboBoxStyleList2 As PureComponents.EntrySet.Controls.ComboBoxStyleList = New PureComponents.EntrySet.Controls.ComboBoxStyleList()
		Dim ComboBoxStyleListItem2 As PureComponents.EntrySet.Controls.ComboBoxStyleListItem = New PureComponents.EntrySet.Controls.ComboBoxStyleListItem()
		Dim ControlProgressStyle3 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
		Dim LabelStyle5 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
		Dim LabelStyle6 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
		Dim LabelStyle7 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
		Dim CheckBoxStyle1 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
		Dim CheckSignStyle1 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
		Dim CheckBoxLabelStyle1 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
		Dim MarkStyle7 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
		Dim MarkStyle8 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
		Dim ScreenTip4 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
		Dim StickyLabel4 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
		Dim EditBoxStyle2 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
		Dim ControlProgressStyle4 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
		Dim Mark5 As PureComponents.EntrySet.Mark = New PureComponents.EntrySet.Mark()
		Dim MarkStyle9 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
		Dim Mark6 As PureComponents.EntrySet.Mark = New PureComponents.EntrySet.Mark()
		Dim MarkStyle10 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
		Dim ScreenTip5 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
		Dim StickyLabel5 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
		Dim ComboBoxStyle3 As PureComponents.EntrySet.Controls.ComboBoxStyle = New PureComponents.EntrySet.Controls.ComboBoxStyle()
		Dim ComboBoxStyleList3 As PureComponents.EntrySet.Controls.ComboBoxStyleList = New PureComponents.EntrySet.Controls.ComboBoxStyleList()
		Dim ComboBoxStyleListItem3 As PureComponents.EntrySet.Controls.ComboBoxStyleListItem = New PureComponents.EntrySet.Controls.ComboBoxStyleListItem()
		Dim ControlProgressStyle5 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
		Dim ButtonStyle1 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
		Dim MarkStyle11 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
		Dim MarkStyle12 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
		Dim ScreenTip6 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
		Dim StickyLabel6 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
		Dim EditBoxStyle3 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
		Dim ControlProgressStyle6 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
		Dim CheckBoxStyle2 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
		Dim CheckSignStyle2 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
		Dim CheckBoxLabelStyle2 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
		Dim LabelStyle8 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
		Dim LightGridImageResources1 As PureComponents.EntrySet.Lists.LightGridImageResources = New PureComponents.EntrySet.Lists.LightGridImageResources()
		Dim LightGridLocalization1 As PureComponents.EntrySet.Lists.LightGridLocalization = New PureComponents.EntrySet.Lists.LightGridLocalization()
		Dim LightGridLocalizationEditorValidation1 As PureComponents.EntrySet.Lists.LightGridLocalizationEditorValidation = New PureComponents.EntrySet.Lists.LightGridLocalizationEditorValidation()
		Dim LightGridLocalizationFilterMenu1 As PureComponents.EntrySet.Lists.LightGridLocalizationFilterMenu = New PureComponents.EntrySet.Lists.LightGridLocalizationFilterMenu()
		Dim LightGridLocalizationFilterRow1 As PureComponents.EntrySet.Lists.LightGridLocalizationFilterRow = New PureComponents.EntrySet.Lists.LightGridLocalizationFilterRow()
		Dim LightGridLocalizationListNavigatorRow1 As PureComponents.EntrySet.Lists.LightGridLocalizationListNavigatorRow = New PureComponents.EntrySet.Lists.LightGridLocalizationListNavigatorRow()
		Dim LightGridLocalizationTotalRow1 As PureComponents.EntrySet.Lists.LightGridLocalizationTotalRow = New PureComponents.EntrySet.Lists.LightGridLocalizationTotalRow()
		Dim LightGridStyle1 As PureComponents.EntrySet.Lists.LightGridStyle = New PureComponents.EntrySet.Lists.LightGridStyle()
		Dim LightGridBackgroundStyle1 As PureComponents.EntrySet.Lists.LightGridBackgroundStyle = New PureComponents.EntrySet.Lists.LightGridBackgroundStyle()
		Dim LightGridBandStyle1 As PureComponents.EntrySet.Lists.LightGridBandStyle = New PureComponents.EntrySet.Lists.LightGridBandStyle()
		Dim LightGridColumnHeaderStyle1 As PureComponents.EntrySet.Lists.LightGridColumnHeaderStyle = New PureComponents.EntrySet.Lists.LightGridColumnHeaderStyle()
		Dim LightGridFilterStyle1 As PureComponents.EntrySet.Lists.LightGridFilterStyle = New PureComponents.EntrySet.Lists.LightGridFilterStyle()
		Dim LightGridFxRowStyle1 As PureComponents.EntrySet.Lists.LightGridFxRowStyle = New PureComponents.EntrySet.Lists.LightGridFxRowStyle()
		Dim LightGridHeaderStyle1 As PureComponents.EntrySet.Lists.LightGridHeaderStyle = New PureComponents.EntrySet.Lists.LightGridHeaderStyle()
		Dim LightGridInsertStyle1 As PureComponents.EntrySet.Lists.LightGridInsertStyle = New PureComponents.EntrySet.Lists.LightGridInsertStyle()
		Dim LightGridListNavigatorStyle1 As PureComponents.EntrySet.Lists.LightGridListNavigatorStyle = New PureComponents.EntrySet.Lists.LightGridListNavigatorStyle()
		Dim LightGridListStyle1 As PureComponents.EntrySet.Lists.LightGridListStyle = New PureComponents.EntrySet.Lists.LightGridListStyle()
		Dim LightGridRowHeaderStyle1 As PureComponents.EntrySet.Lists.LightGridRowHeaderStyle = New PureComponents.EntrySet.Lists.LightGridRowHeaderStyle()
		Dim LightGridStatusRowStyle1 As PureComponents.EntrySet.Lists.LightGridStatusRowStyle = New PureComponents.EntrySet.Lists.LightGridStatusRowStyle()
		Dim LightGridTotalRowStyle1 As PureComponents.EntrySet.Lists.LightGridTotalRowStyle = New PureComponents.EntrySet.Lists.LightGridTotalRowStyle()
		Dim LabelStyle9 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
		Dim CheckBoxStyle3 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
		Dim CheckSignStyle3 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
		Dim CheckBoxLabelStyle3 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
		Dim LabelStyle10 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
		Dim LabelStyle11 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
		Dim ButtonStyle2 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
		Dim LabelStyle12 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
		Dim LabelStyle13 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
		Dim LabelStyle14 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
		Dim LabelStyle15 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
		Dim LabelStyle16 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
		Dim CheckBoxStyle4 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
		Dim CheckSignStyle4 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
		Dim CheckBoxLabelStyle4 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
		Dim LabelStyle17 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
		Dim MarkStyle13 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
		Dim MarkStyle14 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
		Dim ScreenTip7 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
		Dim StickyLabel7 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
		Dim EditBoxStyle4 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
		Dim ControlProgressStyle7 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
		Dim CheckBoxStyle5 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
		Dim CheckSignStyle5 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
		Dim CheckBoxLabelStyle5 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
		Dim MarkStyle15 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
		Dim MarkStyle16 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
		Dim ScreenTip8 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
		Dim StickyLabel8 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
		Dim EditBoxStyle5 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
		Dim ControlProgressStyle8 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
		Dim LabelStyle18 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
		Dim ButtonStyle3 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
		Dim ButtonStyle4 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
		Dim ButtonStyle5 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
		Dim ButtonStyle6 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
		Dim ButtonStyle7 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
		Dim ButtonStyle8 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
		Dim ButtonStyle9 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
		Dim ButtonStyle10 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
		Me.lblHinweis = New PureComponents.EntrySet.Controls.Label()
		Me.lblLOKALDATEIFelderVar = New PureComponents.EntrySet.Controls.Label()
		Me.ComboLOKALDATEIFelderVAR = New PureComponents.EntrySet.Controls.ComboBox()
		Me.lblLOKALDATEIFelderQUOTE = New PureComponents.EntrySet.Controls.Label()
		Me.txtLOKALDATEIFelderQUOTE = New PureComponents.EntrySet.Controls.EditBox()
		Me.lblLOKALDATEIFelderCode = New PureComponents.EntrySet.Controls.Label()
		Me.ComboLOKALDATEIFelderCode = New PureComponents.EntrySet.Controls.ComboBox()
		Me.lblLOKALDATEIFelderTRENNER = New PureComponents.EntrySet.Controls.Label()
		Me.lblLokaldateiFelderTyp = New PureComponents.EntrySet.Controls.Label()
		Me.lblLokaldateiFelder = New PureComponents.EntrySet.Controls.Label()
		Me.chkLokaldateiFelderHasHeader = New PureComponents.EntrySet.Controls.CheckBox()
		Me.txtLOKALDATEIFelderTRENNER = New PureComponents.EntrySet.Controls.EditBox()
		Me.ComboLokaldateiFelderTyp = New PureComponents.EntrySet.Controls.ComboBox()
		Me.cmdLokaldateiFelder = New PureComponents.EntrySet.Controls.Button()
		Me.txtLokaldateiFelder = New PureComponents.EntrySet.Controls.EditBox()
		Me.txtFeldzuweisung = New System.Windows.Forms.TextBox()
		Me.chkFeldNoUpdate = New PureComponents.EntrySet.Controls.CheckBox()
		Me.lblVorschau = New PureComponents.EntrySet.Controls.Label()
		Me.DGVFelder = New PureComponents.EntrySet.Lists.LightGrid()
		Me.lblID = New PureComponents.EntrySet.Controls.Label()
		Me.chkInaktiv = New PureComponents.EntrySet.Controls.CheckBox()
		Me.lblVorschau_Hinweis = New PureComponents.EntrySet.Controls.Label()
		Me.PanelOben = New System.Windows.Forms.Panel()
		Me.lblOnlyUpdate = New PureComponents.EntrySet.Controls.Label()
		Me.cmdCheckAllForErrors = New System.Windows.Forms.Button()
		Me.cmdFeldlisteAktualisieren = New PureComponents.EntrySet.Controls.Button()
		Me.lblFeldname = New PureComponents.EntrySet.Controls.Label()
		Me.lblFeldtyp = New PureComponents.EntrySet.Controls.Label()
		Me.lblFeldbeschreibung = New PureComponents.EntrySet.Controls.Label()
		Me.lblZieltabelle = New PureComponents.EntrySet.Controls.Label()
		Me.lblFeldlaenge = New PureComponents.EntrySet.Controls.Label()
		Me.chkGesperrt = New PureComponents.EntrySet.Controls.CheckBox()
		Me.lblArtikUebernehmen = New PureComponents.EntrySet.Controls.Label()
		Me.txtArtikUebernehmen = New PureComponents.EntrySet.Controls.EditBox()
		Me.chkUnterschied = New PureComponents.EntrySet.Controls.CheckBox()
		Me.txtHilfe = New PureComponents.EntrySet.Controls.EditBox()
		Me.lblArtikUebernehmenVorschau = New PureComponents.EntrySet.Controls.Label()
		Me.cmdRelations = New PureComponents.EntrySet.Controls.Button()
		Me.cmdHilfe = New PureComponents.EntrySet.Controls.Button()
		Me.cmdHilfeAbbruch = New PureComponents.EntrySet.Controls.Button()
		Me.cmdinaktivsetzen = New PureComponents.EntrySet.Controls.Button()
		Me.cmdArtikUebernehmen = New PureComponents.EntrySet.Controls.Button()
		Me.cmdMagicButton = New PureComponents.EntrySet.Controls.Button()
		Me.cmdLL_FX = New PureComponents.EntrySet.Controls.Button()
		Me.cmdPreislisteVorschau = New PureComponents.EntrySet.Controls.Button()
		Me.ControlHighlight = New PureComponents.EntrySet.Controls.ControlHighlight()
		CType(Me.lblHinweis, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblLOKALDATEIFelderVar, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ComboLOKALDATEIFelderVAR, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblLOKALDATEIFelderQUOTE, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtLOKALDATEIFelderQUOTE, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblLOKALDATEIFelderCode, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ComboLOKALDATEIFelderCode, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblLOKALDATEIFelderTRENNER, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblLokaldateiFelderTyp, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblLokaldateiFelder, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtLOKALDATEIFelderTRENNER, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ComboLokaldateiFelderTyp, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cmdLokaldateiFelder, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtLokaldateiFelder, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblVorschau, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.DGVFelder, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblID, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblVorschau_Hinweis, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PanelOben.SuspendLayout()
		CType(Me.lblOnlyUpdate, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cmdFeldlisteAktualisieren, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblFeldname, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblFeldtyp, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblFeldbeschreibung, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblZieltabelle, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblFeldlaenge, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblArtikUebernehmen, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtArtikUebernehmen, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtHilfe, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblArtikUebernehmenVorschau, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cmdRelations, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cmdHilfe, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cmdHilfeAbbruch, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cmdinaktivsetzen, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cmdArtikUebernehmen, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cmdMagicButton, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cmdLL_FX, System.ComponentModel.ISupportInitialize).BeginInit()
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
		Me.lblHinweis.Location = New System.Drawing.Point(70, 10)
		Me.lblHinweis.Name = "lblHinweis"
		Me.lblHinweis.Size = New System.Drawing.Size(635, 35)
		LabelStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		LabelStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblHinweis.Style = LabelStyle1
		Me.lblHinweis.TabIndex = 5
		Me.lblHinweis.TabStop = False
		Me.lblHinweis.Text = "Einstellungen für die Feldzuweisung"
		'
		'lblLOKALDATEIFelderVar
		'
		Me.lblLOKALDATEIFelderVar.BackColor = System.Drawing.Color.Transparent
		Me.lblLOKALDATEIFelderVar.ForeColor = System.Drawing.Color.Black
		Me.lblLOKALDATEIFelderVar.Location = New System.Drawing.Point(460, 89)
		Me.lblLOKALDATEIFelderVar.Name = "lblLOKALDATEIFelderVar"
		Me.lblLOKALDATEIFelderVar.Size = New System.Drawing.Size(69, 18)
		LabelStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLOKALDATEIFelderVar.Style = LabelStyle2
		Me.lblLOKALDATEIFelderVar.TabIndex = 63
		Me.lblLOKALDATEIFelderVar.TabStop = False
		Me.lblLOKALDATEIFelderVar.Text = "Variante"
		Me.lblLOKALDATEIFelderVar.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'ComboLOKALDATEIFelderVAR
		'
		Me.ComboLOKALDATEIFelderVAR.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
		Me.ComboLOKALDATEIFelderVAR.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
		Me.ComboLOKALDATEIFelderVAR.Description = Nothing
		Me.ComboLOKALDATEIFelderVAR.DropDownVisibleItems = 3
		Me.ComboLOKALDATEIFelderVAR.Items.Add("Var 1")
		Me.ComboLOKALDATEIFelderVAR.Items.Add("Var 2")
		Mark1.Style = MarkStyle1
		Me.ComboLOKALDATEIFelderVAR.LeftMark = Mark1
		Me.ComboLOKALDATEIFelderVAR.Location = New System.Drawing.Point(460, 110)
		Me.ComboLOKALDATEIFelderVAR.Name = "ComboLOKALDATEIFelderVAR"
		Mark2.Style = MarkStyle2
		Me.ComboLOKALDATEIFelderVAR.RightMark = Mark2
		ScreenTip1.BackColor = System.Drawing.Color.WhiteSmoke
		ScreenTip1.BorderColor = System.Drawing.Color.DarkGray
		ScreenTip1.FadeColor = System.Drawing.Color.White
		ScreenTip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		ScreenTip1.ForeColor = System.Drawing.Color.Black
		Me.ComboLOKALDATEIFelderVAR.ScreenTip = ScreenTip1
		Me.ComboLOKALDATEIFelderVAR.Size = New System.Drawing.Size(72, 20)
		Me.ComboLOKALDATEIFelderVAR.StickyLabel = StickyLabel1
		ComboBoxStyleList1.ItemStyle = ComboBoxStyleListItem1
		ComboBoxStyle1.ListStyle = ComboBoxStyleList1
		ControlProgressStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
		ControlProgressStyle1.FadeColor = System.Drawing.Color.White
		ComboBoxStyle1.ProgressStyle = ControlProgressStyle1
		Me.ComboLOKALDATEIFelderVAR.Style = ComboBoxStyle1
		Me.ComboLOKALDATEIFelderVAR.TabIndex = 7
		'
		'lblLOKALDATEIFelderQUOTE
		'
		Me.lblLOKALDATEIFelderQUOTE.BackColor = System.Drawing.Color.Transparent
		Me.lblLOKALDATEIFelderQUOTE.ForeColor = System.Drawing.Color.Black
		Me.lblLOKALDATEIFelderQUOTE.Location = New System.Drawing.Point(266, 88)
		Me.lblLOKALDATEIFelderQUOTE.Name = "lblLOKALDATEIFelderQUOTE"
		Me.lblLOKALDATEIFelderQUOTE.Size = New System.Drawing.Size(90, 18)
		LabelStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLOKALDATEIFelderQUOTE.Style = LabelStyle3
		Me.lblLOKALDATEIFelderQUOTE.TabIndex = 61
		Me.lblLOKALDATEIFelderQUOTE.TabStop = False
		Me.lblLOKALDATEIFelderQUOTE.Text = "Feldbegrenzung"
		Me.lblLOKALDATEIFelderQUOTE.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'txtLOKALDATEIFelderQUOTE
		'
		Me.txtLOKALDATEIFelderQUOTE.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
		Me.txtLOKALDATEIFelderQUOTE.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
		Me.txtLOKALDATEIFelderQUOTE.Description = Nothing
		Me.txtLOKALDATEIFelderQUOTE.HintText = ""
		Me.txtLOKALDATEIFelderQUOTE.LeftMark.Style = MarkStyle3
		Me.txtLOKALDATEIFelderQUOTE.Location = New System.Drawing.Point(266, 110)
		Me.txtLOKALDATEIFelderQUOTE.Name = "txtLOKALDATEIFelderQUOTE"
		Me.txtLOKALDATEIFelderQUOTE.RightMark.Style = MarkStyle4
		ScreenTip2.BackColor = System.Drawing.Color.WhiteSmoke
		ScreenTip2.BorderColor = System.Drawing.Color.DarkGray
		ScreenTip2.FadeColor = System.Drawing.Color.White
		ScreenTip2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		ScreenTip2.ForeColor = System.Drawing.Color.Black
		Me.txtLOKALDATEIFelderQUOTE.ScreenTip = ScreenTip2
		Me.txtLOKALDATEIFelderQUOTE.Size = New System.Drawing.Size(80, 20)
		Me.txtLOKALDATEIFelderQUOTE.StickyLabel = StickyLabel2
		EditBoxStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		ControlProgressStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
		ControlProgressStyle2.FadeColor = System.Drawing.Color.White
		EditBoxStyle1.ProgressStyle = ControlProgressStyle2
		Me.txtLOKALDATEIFelderQUOTE.Style = EditBoxStyle1
		Me.txtLOKALDATEIFelderQUOTE.TabIndex = 5
		'
		'lblLOKALDATEIFelderCode
		'
		Me.lblLOKALDATEIFelderCode.BackColor = System.Drawing.Color.Transparent
		Me.lblLOKALDATEIFelderCode.ForeColor = System.Drawing.Color.Black
		Me.lblLOKALDATEIFelderCode.Location = New System.Drawing.Point(352, 88)
		Me.lblLOKALDATEIFelderCode.Name = "lblLOKALDATEIFelderCode"
		Me.lblLOKALDATEIFelderCode.Size = New System.Drawing.Size(102, 18)
		LabelStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLOKALDATEIFelderCode.Style = LabelStyle4
		Me.lblLOKALDATEIFelderCode.TabIndex = 59
		Me.lblLOKALDATEIFelderCode.TabStop = False
		Me.lblLOKALDATEIFelderCode.Text = "Codierung"
		Me.lblLOKALDATEIFelderCode.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'ComboLOKALDATEIFelderCode
		'
		Me.ComboLOKALDATEIFelderCode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
		Me.ComboLOKALDATEIFelderCode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
		Me.ComboLOKALDATEIFelderCode.Description = Nothing
		Mark3.Style = MarkStyle5
		Me.ComboLOKALDATEIFelderCode.LeftMark = Mark3
		Me.ComboLOKALDATEIFelderCode.Location = New System.Drawing.Point(352, 110)
		Me.ComboLOKALDATEIFelderCode.Name = "ComboLOKALDATEIFelderCode"
		Mark4.Style = MarkStyle6
		Me.ComboLOKALDATEIFelderCode.RightMark = Mark4
		ScreenTip3.BackColor = System.Drawing.Color.WhiteSmoke
		ScreenTip3.BorderColor = System.Drawing.Color.DarkGray
		ScreenTip3.FadeColor = System.Drawing.Color.White
		ScreenTip3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		ScreenTip3.ForeColor = System.Drawing.Color.Black
		Me.ComboLOKALDATEIFelderCode.ScreenTip = ScreenTip3
		Me.ComboLOKALDATEIFelderCode.Size = New System.Drawing.Size(102, 20)
		Me.ComboLOKALDATEIFelderCode.StickyLabel = StickyLabel3
		ComboBoxStyleList2.ItemStyle = ComboBoxStyleListItem2
		ComboBoxStyle2.ListStyle = ComboBoxStyleList2
		ControlProgressStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
		ControlProgressStyle3.FadeColor = System.Drawing.Color.White
		ComboBoxStyle2.ProgressStyle = ControlProgressStyle3
		Me.ComboLOKALDATEIFelderCode.Style = ComboBoxStyle2
		Me.ComboLOKALDATEIFelderCode.TabIndex = 6
		'
		'lblLOKALDATEIFelderTRENNER
		'
		Me.lblLOKALDATEIFelderTRENNER.BackColor = System.Drawing.Color.Transparent
		Me.lblLOKALDATEIFelderTRENNER.ForeColor = System.Drawing.Color.Black
		Me.lblLOKALDATEIFelderTRENNER.Location = New System.Drawing.Point(91, 88)
		Me.lblLOKALDATEIFelderTRENNER.Name = "lblLOKALDATEIFelderTRENNER"
		Me.lblLOKALDATEIFelderTRENNER.Size = New System.Drawing.Size(81, 16)
		LabelStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLOKALDATEIFelderTRENNER.Style = LabelStyle5
		Me.lblLOKALDATEIFelderTRENNER.TabIndex = 57
		Me.lblLOKALDATEIFelderTRENNER.TabStop = False
		Me.lblLOKALDATEIFelderTRENNER.Text = "Spaltentrenner"
		Me.lblLOKALDATEIFelderTRENNER.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblLokaldateiFelderTyp
		'
		Me.lblLokaldateiFelderTyp.BackColor = System.Drawing.Color.Transparent
		Me.lblLokaldateiFelderTyp.ForeColor = System.Drawing.Color.Black
		Me.lblLokaldateiFelderTyp.Location = New System.Drawing.Point(12, 86)
		Me.lblLokaldateiFelderTyp.Name = "lblLokaldateiFelderTyp"
		Me.lblLokaldateiFelderTyp.Size = New System.Drawing.Size(73, 18)
		LabelStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLokaldateiFelderTyp.Style = LabelStyle6
		Me.lblLokaldateiFelderTyp.TabIndex = 56
		Me.lblLokaldateiFelderTyp.TabStop = False
		Me.lblLokaldateiFelderTyp.Text = "Dateityp"
		Me.lblLokaldateiFelderTyp.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblLokaldateiFelder
		'
		Me.lblLokaldateiFelder.BackColor = System.Drawing.Color.Transparent
		Me.lblLokaldateiFelder.ForeColor = System.Drawing.Color.Black
		Me.lblLokaldateiFelder.Location = New System.Drawing.Point(12, 63)
		Me.lblLokaldateiFelder.Name = "lblLokaldateiFelder"
		Me.lblLokaldateiFelder.Size = New System.Drawing.Size(121, 17)
		LabelStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLokaldateiFelder.Style = LabelStyle7
		Me.lblLokaldateiFelder.TabIndex = 55
		Me.lblLokaldateiFelder.TabStop = False
		Me.lblLokaldateiFelder.Text = "lokale Preislistendatei"
		'
		'chkLokaldateiFelderHasHeader
		'
		Me.chkLokaldateiFelderHasHeader.Description = Nothing
		Me.chkLokaldateiFelderHasHeader.Location = New System.Drawing.Point(178, 110)
		Me.chkLokaldateiFelderHasHeader.Name = "chkLokaldateiFelderHasHeader"
		Me.chkLokaldateiFelderHasHeader.Size = New System.Drawing.Size(82, 20)
		CheckBoxStyle1.CheckStyle = CheckSignStyle1
		CheckBoxStyle1.LabelStyle = CheckBoxLabelStyle1
		Me.chkLokaldateiFelderHasHeader.Style = CheckBoxStyle1
		Me.chkLokaldateiFelderHasHeader.TabIndex = 4
		Me.chkLokaldateiFelderHasHeader.Text = "Kopfzeile?"
		'
		'txtLOKALDATEIFelderTRENNER
		'
		Me.txtLOKALDATEIFelderTRENNER.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
		Me.txtLOKALDATEIFelderTRENNER.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
		Me.txtLOKALDATEIFelderTRENNER.Description = Nothing
		Me.txtLOKALDATEIFelderTRENNER.HintText = ""
		Me.txtLOKALDATEIFelderTRENNER.LeftMark.Style = MarkStyle7
		Me.txtLOKALDATEIFelderTRENNER.Location = New System.Drawing.Point(92, 110)
		Me.txtLOKALDATEIFelderTRENNER.Name = "txtLOKALDATEIFelderTRENNER"
		Me.txtLOKALDATEIFelderTRENNER.RightMark.Style = MarkStyle8
		ScreenTip4.BackColor = System.Drawing.Color.WhiteSmoke
		ScreenTip4.BorderColor = System.Drawing.Color.DarkGray
		ScreenTip4.FadeColor = System.Drawing.Color.White
		ScreenTip4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		ScreenTip4.ForeColor = System.Drawing.Color.Black
		Me.txtLOKALDATEIFelderTRENNER.ScreenTip = ScreenTip4
		Me.txtLOKALDATEIFelderTRENNER.Size = New System.Drawing.Size(80, 20)
		Me.txtLOKALDATEIFelderTRENNER.StickyLabel = StickyLabel4
		EditBoxStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		ControlProgressStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
		ControlProgressStyle4.FadeColor = System.Drawing.Color.White
		EditBoxStyle2.ProgressStyle = ControlProgressStyle4
		Me.txtLOKALDATEIFelderTRENNER.Style = EditBoxStyle2
		Me.txtLOKALDATEIFelderTRENNER.TabIndex = 3
		'
		'ComboLokaldateiFelderTyp
		'
		Me.ComboLokaldateiFelderTyp.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
		Me.ComboLokaldateiFelderTyp.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
		Me.ComboLokaldateiFelderTyp.Description = Nothing
		Mark5.Style = MarkStyle9
		Me.ComboLokaldateiFelderTyp.LeftMark = Mark5
		Me.ComboLokaldateiFelderTyp.Location = New System.Drawing.Point(12, 110)
		Me.ComboLokaldateiFelderTyp.Name = "ComboLokaldateiFelderTyp"
		Mark6.Style = MarkStyle10
		Me.ComboLokaldateiFelderTyp.RightMark = Mark6
		ScreenTip5.BackColor = System.Drawing.Color.WhiteSmoke
		ScreenTip5.BorderColor = System.Drawing.Color.DarkGray
		ScreenTip5.FadeColor = System.Drawing.Color.White
		ScreenTip5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		ScreenTip5.ForeColor = System.Drawing.Color.Black
		Me.ComboLokaldateiFelderTyp.ScreenTip = ScreenTip5
		Me.ComboLokaldateiFelderTyp.Size = New System.Drawing.Size(74, 20)
		Me.ComboLokaldateiFelderTyp.StickyLabel = StickyLabel5
		ComboBoxStyleList3.ItemStyle = ComboBoxStyleListItem3
		ComboBoxStyle3.ListStyle = ComboBoxStyleList3
		ControlProgressStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
		ControlProgressStyle5.FadeColor = System.Drawing.Color.White
		ComboBoxStyle3.ProgressStyle = ControlProgressStyle5
		Me.ComboLokaldateiFelderTyp.Style = ComboBoxStyle3
		Me.ComboLokaldateiFelderTyp.TabIndex = 2
		'
		'cmdLokaldateiFelder
		'
		Me.cmdLokaldateiFelder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdLokaldateiFelder.Description = Nothing
		Me.cmdLokaldateiFelder.DialogResult = System.Windows.Forms.DialogResult.None
		Me.cmdLokaldateiFelder.Location = New System.Drawing.Point(711, 63)
		Me.cmdLokaldateiFelder.Name = "cmdLokaldateiFelder"
		Me.cmdLokaldateiFelder.Size = New System.Drawing.Size(20, 20)
		ButtonStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdLokaldateiFelder.Style = ButtonStyle1
		Me.cmdLokaldateiFelder.TabIndex = 1
		Me.cmdLokaldateiFelder.Text = "..."
		'
		'txtLokaldateiFelder
		'
		Me.txtLokaldateiFelder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtLokaldateiFelder.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
		Me.txtLokaldateiFelder.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
		Me.txtLokaldateiFelder.Description = Nothing
		Me.txtLokaldateiFelder.HintText = ""
		Me.txtLokaldateiFelder.LeftMark.Style = MarkStyle11
		Me.txtLokaldateiFelder.Location = New System.Drawing.Point(139, 63)
		Me.txtLokaldateiFelder.Name = "txtLokaldateiFelder"
		Me.txtLokaldateiFelder.RightMark.Style = MarkStyle12
		ScreenTip6.BackColor = System.Drawing.Color.WhiteSmoke
		ScreenTip6.BorderColor = System.Drawing.Color.DarkGray
		ScreenTip6.FadeColor = System.Drawing.Color.White
		ScreenTip6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		ScreenTip6.ForeColor = System.Drawing.Color.Black
		Me.txtLokaldateiFelder.ScreenTip = ScreenTip6
		Me.txtLokaldateiFelder.Size = New System.Drawing.Size(566, 20)
		Me.txtLokaldateiFelder.StickyLabel = StickyLabel6
		EditBoxStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		ControlProgressStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
		ControlProgressStyle6.FadeColor = System.Drawing.Color.White
		EditBoxStyle3.ProgressStyle = ControlProgressStyle6
		Me.txtLokaldateiFelder.Style = EditBoxStyle3
		Me.txtLokaldateiFelder.TabIndex = 0
		'
		'txtFeldzuweisung
		'
		Me.txtFeldzuweisung.AllowDrop = True
		Me.txtFeldzuweisung.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.txtFeldzuweisung.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.txtFeldzuweisung.Location = New System.Drawing.Point(17, 498)
		Me.txtFeldzuweisung.Multiline = True
		Me.txtFeldzuweisung.Name = "txtFeldzuweisung"
		Me.txtFeldzuweisung.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtFeldzuweisung.Size = New System.Drawing.Size(820, 32)
		Me.txtFeldzuweisung.TabIndex = 13
		Me.txtFeldzuweisung.Tag = "indirekt"
		'
		'chkFeldNoUpdate
		'
		Me.chkFeldNoUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.chkFeldNoUpdate.Description = Nothing
		Me.chkFeldNoUpdate.Location = New System.Drawing.Point(17, 562)
		Me.chkFeldNoUpdate.Name = "chkFeldNoUpdate"
		Me.chkFeldNoUpdate.Size = New System.Drawing.Size(124, 15)
		CheckBoxStyle2.CheckStyle = CheckSignStyle2
		CheckBoxStyle2.LabelStyle = CheckBoxLabelStyle2
		Me.chkFeldNoUpdate.Style = CheckBoxStyle2
		Me.chkFeldNoUpdate.TabIndex = 21
		Me.chkFeldNoUpdate.Tag = "indirekt"
		Me.chkFeldNoUpdate.Text = "nicht aktualisieren"
		'
		'lblVorschau
		'
		Me.lblVorschau.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.lblVorschau.BackColor = System.Drawing.Color.Transparent
		Me.lblVorschau.ForeColor = System.Drawing.Color.Black
		Me.lblVorschau.Location = New System.Drawing.Point(163, 583)
		Me.lblVorschau.Name = "lblVorschau"
		Me.lblVorschau.Size = New System.Drawing.Size(670, 31)
		LabelStyle8.BorderStyle = PureComponents.EntrySet.BorderStyle.[Single]
		LabelStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblVorschau.Style = LabelStyle8
		Me.lblVorschau.TabIndex = 69
		Me.lblVorschau.TabStop = False
		Me.lblVorschau.Text = "lblTabellenfeld_Import_Vorschau"
		Me.lblVorschau.Visible = False
		'
		'DGVFelder
		'
		Me.DGVFelder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
		Me.DGVFelder.HeaderText = "Felder werden geladen..."
		Me.DGVFelder.ImageResources = LightGridImageResources1
		LightGridLocalization1.EditorValidation = LightGridLocalizationEditorValidation1
		LightGridLocalizationFilterMenu1.FxRow = "Fx Row"
		LightGridLocalization1.FilterMenu = LightGridLocalizationFilterMenu1
		LightGridLocalization1.FilterRow = LightGridLocalizationFilterRow1
		LightGridLocalization1.ListNavigatorRow = LightGridLocalizationListNavigatorRow1
		LightGridLocalization1.TotalRow = LightGridLocalizationTotalRow1
		Me.DGVFelder.Localization = LightGridLocalization1
		Me.DGVFelder.Location = New System.Drawing.Point(12, 165)
		Me.DGVFelder.Name = "DGVFelder"
		Me.DGVFelder.ShowTotalRow = False
		Me.DGVFelder.Size = New System.Drawing.Size(855, 301)
		Me.DGVFelder.StatusRowText = "Felder werden geladen..."
		LightGridStyle1.BackgroundStyle = LightGridBackgroundStyle1
		LightGridStyle1.BandStyle = LightGridBandStyle1
		LightGridStyle1.ColumnHeaderStyle = LightGridColumnHeaderStyle1
		LightGridStyle1.FilterStyle = LightGridFilterStyle1
		LightGridFxRowStyle1.FxForeColor = System.Drawing.Color.LightSlateGray
		LightGridStyle1.FxRowStyle = LightGridFxRowStyle1
		LightGridStyle1.GridHeaderStyle = LightGridHeaderStyle1
		LightGridInsertStyle1.LineColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		LightGridStyle1.InsertStyle = LightGridInsertStyle1
		LightGridStyle1.ListNavigatorStyle = LightGridListNavigatorStyle1
		LightGridStyle1.ListStyle = LightGridListStyle1
		LightGridStyle1.RowHeaderStyle = LightGridRowHeaderStyle1
		LightGridStyle1.StatusRowStyle = LightGridStatusRowStyle1
		LightGridTotalRowStyle1.Width = 90
		LightGridStyle1.TotalRowStyle = LightGridTotalRowStyle1
		Me.DGVFelder.Style = LightGridStyle1
		Me.DGVFelder.TabIndex = 11
		'
		'lblID
		'
		Me.lblID.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.lblID.BackColor = System.Drawing.Color.Transparent
		Me.lblID.ForeColor = System.Drawing.Color.Black
		Me.lblID.Location = New System.Drawing.Point(733, 562)
		Me.lblID.Name = "lblID"
		Me.lblID.Size = New System.Drawing.Size(36, 19)
		LabelStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblID.Style = LabelStyle9
		Me.lblID.TabIndex = 82
		Me.lblID.TabStop = False
		Me.lblID.Text = "lblID"
		'
		'chkInaktiv
		'
		Me.chkInaktiv.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.chkInaktiv.Description = Nothing
		Me.chkInaktiv.Location = New System.Drawing.Point(17, 538)
		Me.chkInaktiv.Name = "chkInaktiv"
		Me.chkInaktiv.Size = New System.Drawing.Size(84, 18)
		CheckBoxStyle3.CheckStyle = CheckSignStyle3
		CheckBoxStyle3.LabelStyle = CheckBoxLabelStyle3
		Me.chkInaktiv.Style = CheckBoxStyle3
		Me.chkInaktiv.TabIndex = 20
		Me.chkInaktiv.Tag = "INDIREKT"
		Me.chkInaktiv.Text = "Inaktiv"
		'
		'lblVorschau_Hinweis
		'
		Me.lblVorschau_Hinweis.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.lblVorschau_Hinweis.BackColor = System.Drawing.Color.Transparent
		Me.lblVorschau_Hinweis.ForeColor = System.Drawing.Color.Black
		Me.lblVorschau_Hinweis.Location = New System.Drawing.Point(17, 583)
		Me.lblVorschau_Hinweis.Name = "lblVorschau_Hinweis"
		Me.lblVorschau_Hinweis.Size = New System.Drawing.Size(144, 16)
		LabelStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblVorschau_Hinweis.Style = LabelStyle10
		Me.lblVorschau_Hinweis.TabIndex = 87
		Me.lblVorschau_Hinweis.TabStop = False
		Me.lblVorschau_Hinweis.Text = "Wert, der übertragen wird:"
		'
		'PanelOben
		'
		Me.PanelOben.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.PanelOben.Controls.Add(Me.lblOnlyUpdate)
		Me.PanelOben.Controls.Add(Me.cmdCheckAllForErrors)
		Me.PanelOben.Controls.Add(Me.lblHinweis)
		Me.PanelOben.Controls.Add(Me.cmdFeldlisteAktualisieren)
		Me.PanelOben.Dock = System.Windows.Forms.DockStyle.Top
		Me.PanelOben.Location = New System.Drawing.Point(0, 0)
		Me.PanelOben.Name = "PanelOben"
		Me.PanelOben.Size = New System.Drawing.Size(867, 57)
		Me.PanelOben.TabIndex = 88
		'
		'lblOnlyUpdate
		'
		Me.lblOnlyUpdate.BackColor = System.Drawing.Color.Transparent
		Me.lblOnlyUpdate.ForeColor = System.Drawing.Color.Black
		Me.lblOnlyUpdate.Location = New System.Drawing.Point(728, 10)
		Me.lblOnlyUpdate.Name = "lblOnlyUpdate"
		Me.lblOnlyUpdate.Size = New System.Drawing.Size(104, 35)
		LabelStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		LabelStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblOnlyUpdate.Style = LabelStyle11
		Me.lblOnlyUpdate.TabIndex = 6
		Me.lblOnlyUpdate.TabStop = False
		Me.lblOnlyUpdate.Text = "nur aktualisieren"
		Me.lblOnlyUpdate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'cmdCheckAllForErrors
		'
		Me.cmdCheckAllForErrors.Image = My.Resources.Resources.magnifier
		Me.cmdCheckAllForErrors.Location = New System.Drawing.Point(41, 12)
		Me.cmdCheckAllForErrors.Name = "cmdCheckAllForErrors"
		Me.cmdCheckAllForErrors.Size = New System.Drawing.Size(23, 23)
		Me.cmdCheckAllForErrors.TabIndex = 1
		Me.cmdCheckAllForErrors.UseVisualStyleBackColor = True
		'
		'cmdFeldlisteAktualisieren
		'
		Me.cmdFeldlisteAktualisieren.Description = Nothing
		Me.cmdFeldlisteAktualisieren.DialogResult = System.Windows.Forms.DialogResult.None
		Me.cmdFeldlisteAktualisieren.Image = My.Resources.Resources.arrow_refresh
		Me.cmdFeldlisteAktualisieren.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdFeldlisteAktualisieren.Location = New System.Drawing.Point(12, 12)
		Me.cmdFeldlisteAktualisieren.Name = "cmdFeldlisteAktualisieren"
		Me.cmdFeldlisteAktualisieren.Size = New System.Drawing.Size(23, 23)
		ButtonStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdFeldlisteAktualisieren.Style = ButtonStyle2
		Me.cmdFeldlisteAktualisieren.TabIndex = 0
		'
		'lblFeldname
		'
		Me.lblFeldname.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.lblFeldname.BackColor = System.Drawing.Color.Transparent
		Me.lblFeldname.ForeColor = System.Drawing.Color.Black
		Me.lblFeldname.Location = New System.Drawing.Point(366, 476)
		Me.lblFeldname.Name = "lblFeldname"
		Me.lblFeldname.Size = New System.Drawing.Size(144, 19)
		LabelStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblFeldname.Style = LabelStyle12
		Me.lblFeldname.TabIndex = 83
		Me.lblFeldname.TabStop = False
		Me.lblFeldname.Text = "Feldname"
		'
		'lblFeldtyp
		'
		Me.lblFeldtyp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.lblFeldtyp.BackColor = System.Drawing.Color.Transparent
		Me.lblFeldtyp.ForeColor = System.Drawing.Color.Black
		Me.lblFeldtyp.Location = New System.Drawing.Point(774, 561)
		Me.lblFeldtyp.Name = "lblFeldtyp"
		Me.lblFeldtyp.Size = New System.Drawing.Size(59, 17)
		LabelStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblFeldtyp.Style = LabelStyle13
		Me.lblFeldtyp.TabIndex = 84
		Me.lblFeldtyp.TabStop = False
		Me.lblFeldtyp.Text = "Feldtyp"
		'
		'lblFeldbeschreibung
		'
		Me.lblFeldbeschreibung.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblFeldbeschreibung.BackColor = System.Drawing.Color.Transparent
		Me.lblFeldbeschreibung.ForeColor = System.Drawing.Color.Black
		Me.lblFeldbeschreibung.Location = New System.Drawing.Point(766, 113)
		Me.lblFeldbeschreibung.Name = "lblFeldbeschreibung"
		Me.lblFeldbeschreibung.Size = New System.Drawing.Size(46, 19)
		LabelStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblFeldbeschreibung.Style = LabelStyle14
		Me.lblFeldbeschreibung.TabIndex = 86
		Me.lblFeldbeschreibung.TabStop = False
		Me.lblFeldbeschreibung.Text = "Feldbeschreibung"
		'
		'lblZieltabelle
		'
		Me.lblZieltabelle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblZieltabelle.BackColor = System.Drawing.Color.Transparent
		Me.lblZieltabelle.ForeColor = System.Drawing.Color.Black
		Me.lblZieltabelle.Location = New System.Drawing.Point(766, 91)
		Me.lblZieltabelle.Name = "lblZieltabelle"
		Me.lblZieltabelle.Size = New System.Drawing.Size(62, 16)
		LabelStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblZieltabelle.Style = LabelStyle15
		Me.lblZieltabelle.TabIndex = 89
		Me.lblZieltabelle.TabStop = False
		Me.lblZieltabelle.Text = "Zieltabelle"
		'
		'lblFeldlaenge
		'
		Me.lblFeldlaenge.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.lblFeldlaenge.BackColor = System.Drawing.Color.Transparent
		Me.lblFeldlaenge.ForeColor = System.Drawing.Color.Black
		Me.lblFeldlaenge.Location = New System.Drawing.Point(681, 562)
		Me.lblFeldlaenge.Name = "lblFeldlaenge"
		Me.lblFeldlaenge.Size = New System.Drawing.Size(46, 15)
		LabelStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblFeldlaenge.Style = LabelStyle16
		Me.lblFeldlaenge.TabIndex = 90
		Me.lblFeldlaenge.TabStop = False
		Me.lblFeldlaenge.Text = "Feldlaenge"
		'
		'chkGesperrt
		'
		Me.chkGesperrt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.chkGesperrt.Description = Nothing
		Me.chkGesperrt.Location = New System.Drawing.Point(163, 557)
		Me.chkGesperrt.Name = "chkGesperrt"
		Me.chkGesperrt.Size = New System.Drawing.Size(466, 20)
		CheckBoxStyle4.CheckStyle = CheckSignStyle4
		CheckBoxLabelStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		CheckBoxStyle4.LabelStyle = CheckBoxLabelStyle4
		Me.chkGesperrt.Style = CheckBoxStyle4
		Me.chkGesperrt.TabIndex = 15
		Me.chkGesperrt.Tag = "INDIREKT"
		Me.chkGesperrt.Text = "Gesperrt - Die Eingabe einer anderen Zuweisung ist bei diesem Feld nicht möglich"
		Me.chkGesperrt.Visible = False
		'
		'lblArtikUebernehmen
		'
		Me.lblArtikUebernehmen.BackColor = System.Drawing.Color.Transparent
		Me.lblArtikUebernehmen.ForeColor = System.Drawing.Color.Black
		Me.lblArtikUebernehmen.Location = New System.Drawing.Point(12, 141)
		Me.lblArtikUebernehmen.Name = "lblArtikUebernehmen"
		Me.lblArtikUebernehmen.Size = New System.Drawing.Size(291, 15)
		LabelStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblArtikUebernehmen.Style = LabelStyle17
		Me.lblArtikUebernehmen.TabIndex = 93
		Me.lblArtikUebernehmen.TabStop = False
		Me.lblArtikUebernehmen.Text = "Artikel übernehmen, wenn folgende Bedingung 'true' ist:"
		'
		'txtArtikUebernehmen
		'
		Me.txtArtikUebernehmen.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
		Me.txtArtikUebernehmen.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
		Me.txtArtikUebernehmen.Description = Nothing
		Me.txtArtikUebernehmen.Enabled = False
		Me.txtArtikUebernehmen.HintText = ""
		Me.txtArtikUebernehmen.LeftMark.Style = MarkStyle13
		Me.txtArtikUebernehmen.Location = New System.Drawing.Point(309, 139)
		Me.txtArtikUebernehmen.Name = "txtArtikUebernehmen"
		Me.txtArtikUebernehmen.RightMark.Style = MarkStyle14
		ScreenTip7.BackColor = System.Drawing.Color.WhiteSmoke
		ScreenTip7.BorderColor = System.Drawing.Color.DarkGray
		ScreenTip7.FadeColor = System.Drawing.Color.White
		ScreenTip7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		ScreenTip7.ForeColor = System.Drawing.Color.Black
		Me.txtArtikUebernehmen.ScreenTip = ScreenTip7
		Me.txtArtikUebernehmen.Size = New System.Drawing.Size(289, 20)
		Me.txtArtikUebernehmen.StickyLabel = StickyLabel7
		EditBoxStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		ControlProgressStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
		ControlProgressStyle7.FadeColor = System.Drawing.Color.White
		EditBoxStyle4.ProgressStyle = ControlProgressStyle7
		Me.txtArtikUebernehmen.Style = EditBoxStyle4
		Me.txtArtikUebernehmen.TabIndex = 9
		'
		'chkUnterschied
		'
		Me.chkUnterschied.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.chkUnterschied.Description = Nothing
		Me.chkUnterschied.Location = New System.Drawing.Point(163, 536)
		Me.chkUnterschied.Name = "chkUnterschied"
		Me.chkUnterschied.Size = New System.Drawing.Size(670, 20)
		CheckBoxStyle5.CheckStyle = CheckSignStyle5
		CheckBoxStyle5.LabelStyle = CheckBoxLabelStyle5
		Me.chkUnterschied.Style = CheckBoxStyle5
		Me.chkUnterschied.TabIndex = 14
		Me.chkUnterschied.Tag = "INDIREKT"
		Me.chkUnterschied.Text = "Unterschied bei diesem Feld bedeutet Änderung des Artikels, mehrere Unterschiedfel" & "der werden mit 'oder' verknüpft"
		'
		'txtHilfe
		'
		Me.txtHilfe.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
		Me.txtHilfe.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
		Me.txtHilfe.Description = Nothing
		Me.txtHilfe.HintText = ""
		Me.txtHilfe.LeftMark.Style = MarkStyle15
		Me.txtHilfe.Location = New System.Drawing.Point(121, 227)
		Me.txtHilfe.Multiline = True
		Me.txtHilfe.Name = "txtHilfe"
		Me.txtHilfe.RightMark.Style = MarkStyle16
		ScreenTip8.BackColor = System.Drawing.Color.WhiteSmoke
		ScreenTip8.BorderColor = System.Drawing.Color.DarkGray
		ScreenTip8.FadeColor = System.Drawing.Color.White
		ScreenTip8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		ScreenTip8.ForeColor = System.Drawing.Color.Black
		Me.txtHilfe.ScreenTip = ScreenTip8
		Me.txtHilfe.Size = New System.Drawing.Size(163, 88)
		Me.txtHilfe.StickyLabel = StickyLabel8
		EditBoxStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		EditBoxStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		ControlProgressStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
		ControlProgressStyle8.FadeColor = System.Drawing.Color.White
		EditBoxStyle5.ProgressStyle = ControlProgressStyle8
		Me.txtHilfe.Style = EditBoxStyle5
		Me.txtHilfe.TabIndex = 98
		Me.txtHilfe.Tag = "indirekt"
		Me.txtHilfe.Visible = False
		'
		'lblArtikUebernehmenVorschau
		'
		Me.lblArtikUebernehmenVorschau.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblArtikUebernehmenVorschau.BackColor = System.Drawing.Color.Transparent
		Me.lblArtikUebernehmenVorschau.ForeColor = System.Drawing.Color.Black
		Me.lblArtikUebernehmenVorschau.Location = New System.Drawing.Point(630, 139)
		Me.lblArtikUebernehmenVorschau.Name = "lblArtikUebernehmenVorschau"
		Me.lblArtikUebernehmenVorschau.Size = New System.Drawing.Size(202, 20)
		LabelStyle18.BorderStyle = PureComponents.EntrySet.BorderStyle.[Single]
		LabelStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblArtikUebernehmenVorschau.Style = LabelStyle18
		Me.lblArtikUebernehmenVorschau.TabIndex = 101
		Me.lblArtikUebernehmenVorschau.TabStop = False
		'
		'cmdRelations
		'
		Me.cmdRelations.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdRelations.Description = Nothing
		Me.cmdRelations.DialogResult = System.Windows.Forms.DialogResult.None
		Me.cmdRelations.Location = New System.Drawing.Point(550, 472)
		Me.cmdRelations.Name = "cmdRelations"
		Me.cmdRelations.Size = New System.Drawing.Size(287, 23)
		ButtonStyle3.BackColor = System.Drawing.Color.Red
		ButtonStyle3.FillStyle = PureComponents.EntrySet.FillStyle.Style
		ButtonStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		ButtonStyle3.ForeColor = System.Drawing.Color.White
		ButtonStyle3.Theme = PureComponents.EntrySet.Controls.ButtonTheme.Office_2007_Black
		Me.cmdRelations.Style = ButtonStyle3
		Me.cmdRelations.TabIndex = 16
		Me.cmdRelations.Text = "Relationen"
		'
		'cmdHilfe
		'
		Me.cmdHilfe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdHilfe.Description = Nothing
		Me.cmdHilfe.DialogResult = System.Windows.Forms.DialogResult.None
		Me.cmdHilfe.Image = My.Resources.Resources.help
		Me.cmdHilfe.Location = New System.Drawing.Point(101, 474)
		Me.cmdHilfe.Name = "cmdHilfe"
		Me.cmdHilfe.Size = New System.Drawing.Size(62, 18)
		ButtonStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdHilfe.Style = ButtonStyle4
		Me.cmdHilfe.TabIndex = 12
		Me.cmdHilfe.Text = "Hilfe"
		'
		'cmdHilfeAbbruch
		'
		Me.cmdHilfeAbbruch.Description = Nothing
		Me.cmdHilfeAbbruch.DialogResult = System.Windows.Forms.DialogResult.None
		Me.cmdHilfeAbbruch.Image = My.Resources.Resources.Abbruch
		Me.cmdHilfeAbbruch.Location = New System.Drawing.Point(91, 254)
		Me.cmdHilfeAbbruch.Name = "cmdHilfeAbbruch"
		Me.cmdHilfeAbbruch.Size = New System.Drawing.Size(20, 20)
		ButtonStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdHilfeAbbruch.Style = ButtonStyle5
		Me.cmdHilfeAbbruch.TabIndex = 99
		Me.cmdHilfeAbbruch.Visible = False
		'
		'cmdinaktivsetzen
		'
		Me.cmdinaktivsetzen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdinaktivsetzen.Description = Nothing
		Me.cmdinaktivsetzen.DialogResult = System.Windows.Forms.DialogResult.None
		Me.cmdinaktivsetzen.Image = My.Resources.Resources.newspaper
		Me.cmdinaktivsetzen.Location = New System.Drawing.Point(75, 473)
		Me.cmdinaktivsetzen.Name = "cmdinaktivsetzen"
		Me.cmdinaktivsetzen.Size = New System.Drawing.Size(20, 20)
		ButtonStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdinaktivsetzen.Style = ButtonStyle6
		Me.cmdinaktivsetzen.TabIndex = 18
		'
		'cmdArtikUebernehmen
		'
		Me.cmdArtikUebernehmen.Description = Nothing
		Me.cmdArtikUebernehmen.DialogResult = System.Windows.Forms.DialogResult.None
		Me.cmdArtikUebernehmen.Enabled = False
		Me.cmdArtikUebernehmen.Image = My.Resources.Resources.FunctionHS
		Me.cmdArtikUebernehmen.Location = New System.Drawing.Point(604, 139)
		Me.cmdArtikUebernehmen.Name = "cmdArtikUebernehmen"
		Me.cmdArtikUebernehmen.Size = New System.Drawing.Size(20, 20)
		ButtonStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdArtikUebernehmen.Style = ButtonStyle7
		Me.cmdArtikUebernehmen.TabIndex = 10
		'
		'cmdMagicButton
		'
		Me.cmdMagicButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdMagicButton.Description = Nothing
		Me.cmdMagicButton.DialogResult = System.Windows.Forms.DialogResult.None
		Me.cmdMagicButton.Image = My.Resources.Resources.wand
		Me.cmdMagicButton.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdMagicButton.Location = New System.Drawing.Point(49, 473)
		Me.cmdMagicButton.Name = "cmdMagicButton"
		Me.cmdMagicButton.Size = New System.Drawing.Size(20, 20)
		ButtonStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdMagicButton.Style = ButtonStyle8
		Me.cmdMagicButton.TabIndex = 19
		'
		'cmdLL_FX
		'
		Me.cmdLL_FX.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdLL_FX.Description = Nothing
		Me.cmdLL_FX.DialogResult = System.Windows.Forms.DialogResult.None
		Me.cmdLL_FX.Enabled = False
		Me.cmdLL_FX.Image = My.Resources.Resources.FunctionHS
		Me.cmdLL_FX.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdLL_FX.Location = New System.Drawing.Point(17, 473)
		Me.cmdLL_FX.Name = "cmdLL_FX"
		Me.cmdLL_FX.Size = New System.Drawing.Size(27, 20)
		ButtonStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdLL_FX.Style = ButtonStyle9
		Me.cmdLL_FX.TabIndex = 17
		'
		'cmdPreislisteVorschau
		'
		Me.cmdPreislisteVorschau.Description = Nothing
		Me.cmdPreislisteVorschau.DialogResult = System.Windows.Forms.DialogResult.None
		Me.cmdPreislisteVorschau.Image = My.Resources.Resources.monitor
		Me.cmdPreislisteVorschau.Location = New System.Drawing.Point(538, 110)
		Me.cmdPreislisteVorschau.Name = "cmdPreislisteVorschau"
		Me.cmdPreislisteVorschau.Size = New System.Drawing.Size(86, 20)
		ButtonStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPreislisteVorschau.Style = ButtonStyle10
		Me.cmdPreislisteVorschau.TabIndex = 8
		Me.cmdPreislisteVorschau.Text = "Vorschau"
		Me.cmdPreislisteVorschau.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'ControlHighlight
		'
		Me.ControlHighlight.DescriptionControl = Nothing
		Me.ControlHighlight.FocusBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.ControlHighlight.HostingForm = Me
		'
		'FrmEinstLiefFelder
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.LightSteelBlue
		Me.ClientSize = New System.Drawing.Size(867, 621)
		Me.Controls.Add(Me.cmdRelations)
		Me.Controls.Add(Me.lblArtikUebernehmenVorschau)
		Me.Controls.Add(Me.cmdHilfe)
		Me.Controls.Add(Me.cmdHilfeAbbruch)
		Me.Controls.Add(Me.txtHilfe)
		Me.Controls.Add(Me.cmdinaktivsetzen)
		Me.Controls.Add(Me.chkUnterschied)
		Me.Controls.Add(Me.cmdArtikUebernehmen)
		Me.Controls.Add(Me.txtArtikUebernehmen)
		Me.Controls.Add(Me.lblArtikUebernehmen)
		Me.Controls.Add(Me.chkGesperrt)
		Me.Controls.Add(Me.cmdMagicButton)
		Me.Controls.Add(Me.lblFeldlaenge)
		Me.Controls.Add(Me.lblZieltabelle)
		Me.Controls.Add(Me.lblVorschau_Hinweis)
		Me.Controls.Add(Me.lblFeldbeschreibung)
		Me.Controls.Add(Me.chkInaktiv)
		Me.Controls.Add(Me.lblFeldtyp)
		Me.Controls.Add(Me.lblFeldname)
		Me.Controls.Add(Me.lblID)
		Me.Controls.Add(Me.DGVFelder)
		Me.Controls.Add(Me.cmdLL_FX)
		Me.Controls.Add(Me.txtFeldzuweisung)
		Me.Controls.Add(Me.chkFeldNoUpdate)
		Me.Controls.Add(Me.lblVorschau)
		Me.Controls.Add(Me.lblLOKALDATEIFelderVar)
		Me.Controls.Add(Me.ComboLOKALDATEIFelderVAR)
		Me.Controls.Add(Me.lblLOKALDATEIFelderQUOTE)
		Me.Controls.Add(Me.txtLOKALDATEIFelderQUOTE)
		Me.Controls.Add(Me.lblLOKALDATEIFelderCode)
		Me.Controls.Add(Me.ComboLOKALDATEIFelderCode)
		Me.Controls.Add(Me.lblLOKALDATEIFelderTRENNER)
		Me.Controls.Add(Me.lblLokaldateiFelderTyp)
		Me.Controls.Add(Me.lblLokaldateiFelder)
		Me.Controls.Add(Me.chkLokaldateiFelderHasHeader)
		Me.Controls.Add(Me.cmdPreislisteVorschau)
		Me.Controls.Add(Me.txtLOKALDATEIFelderTRENNER)
		Me.Controls.Add(Me.ComboLokaldateiFelderTyp)
		Me.Controls.Add(Me.cmdLokaldateiFelder)
		Me.Controls.Add(Me.txtLokaldateiFelder)
		Me.Controls.Add(Me.PanelOben)
		Me.Name = "FrmEinstLiefFelder"
		Me.Text = "Lieferant - Felder"
		CType(Me.lblHinweis, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblLOKALDATEIFelderVar, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ComboLOKALDATEIFelderVAR, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblLOKALDATEIFelderQUOTE, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtLOKALDATEIFelderQUOTE, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblLOKALDATEIFelderCode, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ComboLOKALDATEIFelderCode, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblLOKALDATEIFelderTRENNER, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblLokaldateiFelderTyp, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblLokaldateiFelder, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtLOKALDATEIFelderTRENNER, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ComboLokaldateiFelderTyp, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cmdLokaldateiFelder, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtLokaldateiFelder, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblVorschau, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.DGVFelder, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblID, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblVorschau_Hinweis, System.ComponentModel.ISupportInitialize).EndInit()
		Me.PanelOben.ResumeLayout(False)
		CType(Me.lblOnlyUpdate, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cmdFeldlisteAktualisieren, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblFeldname, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblFeldtyp, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblFeldbeschreibung, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblZieltabelle, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblFeldlaenge, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblArtikUebernehmen, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtArtikUebernehmen, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtHilfe, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblArtikUebernehmenVorschau, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cmdRelations, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cmdHilfe, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cmdHilfeAbbruch, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cmdinaktivsetzen, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cmdArtikUebernehmen, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cmdMagicButton, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cmdLL_FX, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cmdPreislisteVorschau, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ControlHighlight, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
End Class
