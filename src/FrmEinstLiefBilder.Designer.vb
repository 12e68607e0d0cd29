Partial Class FrmEinstLiefBilder
    Inherits System.Windows.Forms.Form

    'WICHTIG: Der Designer benötigt die folgende Prozedur.
    'Das Bearbeiten ist mit dem Windows Form Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim LabelStyle1 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle2 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim ButtonStyle1 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim MarkStyle1 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle2 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip1 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel1 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle1 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle1 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim LabelStyle3 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim Mark1 As PureComponents.EntrySet.Mark = New PureComponents.EntrySet.Mark()
        Dim MarkStyle3 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim Mark2 As PureComponents.EntrySet.Mark = New PureComponents.EntrySet.Mark()
        Dim MarkStyle4 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip2 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel2 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim ComboBoxStyle1 As PureComponents.EntrySet.Controls.ComboBoxStyle = New PureComponents.EntrySet.Controls.ComboBoxStyle()
        Dim ComboBoxStyleList1 As PureComponents.EntrySet.Controls.ComboBoxStyleList = New PureComponents.EntrySet.Controls.ComboBoxStyleList()
        Dim ComboBoxStyleListItem1 As PureComponents.EntrySet.Controls.ComboBoxStyleListItem = New PureComponents.EntrySet.Controls.ComboBoxStyleListItem()
        Dim ControlProgressStyle2 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim LabelStyle4 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim MarkStyle5 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle6 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip3 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel3 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle2 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle3 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim LabelStyle5 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim Mark3 As PureComponents.EntrySet.Mark = New PureComponents.EntrySet.Mark()
        Dim MarkStyle7 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim Mark4 As PureComponents.EntrySet.Mark = New PureComponents.EntrySet.Mark()
        Dim MarkStyle8 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip4 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel4 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim ComboBoxStyle2 As PureComponents.EntrySet.Controls.ComboBoxStyle = New PureComponents.EntrySet.Controls.ComboBoxStyle()
        Dim ComboBoxStyleList2 As PureComponents.EntrySet.Controls.ComboBoxStyleList = New PureComponents.EntrySet.Controls.ComboBoxStyleList()
        Dim ComboBoxStyleListItem2 As PureComponents.EntrySet.Controls.ComboBoxStyleListItem = New PureComponents.EntrySet.Controls.ComboBoxStyleListItem()
        Dim ControlProgressStyle4 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim LabelStyle6 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle7 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim CheckBoxStyle1 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle1 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle1 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim MarkStyle9 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle10 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip5 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel5 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle3 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle5 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim Mark5 As PureComponents.EntrySet.Mark = New PureComponents.EntrySet.Mark()
        Dim MarkStyle11 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim Mark6 As PureComponents.EntrySet.Mark = New PureComponents.EntrySet.Mark()
        Dim MarkStyle12 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip6 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel6 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim ComboBoxStyle3 As PureComponents.EntrySet.Controls.ComboBoxStyle = New PureComponents.EntrySet.Controls.ComboBoxStyle()
        Dim ComboBoxStyleList3 As PureComponents.EntrySet.Controls.ComboBoxStyleList = New PureComponents.EntrySet.Controls.ComboBoxStyleList()
        Dim ComboBoxStyleListItem3 As PureComponents.EntrySet.Controls.ComboBoxStyleListItem = New PureComponents.EntrySet.Controls.ComboBoxStyleListItem()
        Dim ControlProgressStyle6 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim DividerStyle1 As PureComponents.EntrySet.Controls.DividerStyle = New PureComponents.EntrySet.Controls.DividerStyle()
        Dim LabelStyle8 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim DividerStyle2 As PureComponents.EntrySet.Controls.DividerStyle = New PureComponents.EntrySet.Controls.DividerStyle()
        Dim LabelStyle9 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle10 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle11 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle12 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim DividerStyle3 As PureComponents.EntrySet.Controls.DividerStyle = New PureComponents.EntrySet.Controls.DividerStyle()
        Dim LabelStyle13 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle14 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim DividerStyle4 As PureComponents.EntrySet.Controls.DividerStyle = New PureComponents.EntrySet.Controls.DividerStyle()
        Dim LabelStyle15 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle16 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim CheckBoxStyle2 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle2 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle2 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim CheckBoxStyle3 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle3 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle3 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim CheckBoxStyle4 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle4 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle4 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim LabelStyle17 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle18 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim CheckBoxStyle5 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle5 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle5 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim TabControlStyle1 As PureComponents.EntrySet.Controls.TabControlStyle = New PureComponents.EntrySet.Controls.TabControlStyle()
        Dim TabButtonStyle1 As PureComponents.EntrySet.Controls.TabButtonStyle = New PureComponents.EntrySet.Controls.TabButtonStyle()
        Dim TabControlStyle2 As PureComponents.EntrySet.Controls.TabControlStyle = New PureComponents.EntrySet.Controls.TabControlStyle()
        Dim TabButtonStyle2 As PureComponents.EntrySet.Controls.TabButtonStyle = New PureComponents.EntrySet.Controls.TabButtonStyle()
        Dim LabelStyle19 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle20 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle21 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle22 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim TabControlStyle3 As PureComponents.EntrySet.Controls.TabControlStyle = New PureComponents.EntrySet.Controls.TabControlStyle()
        Dim TabButtonStyle3 As PureComponents.EntrySet.Controls.TabButtonStyle = New PureComponents.EntrySet.Controls.TabButtonStyle()
        Dim LabelStyle23 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle24 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle25 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle26 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle27 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle28 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle29 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle30 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle31 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle32 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle33 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle34 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim DividerStyle5 As PureComponents.EntrySet.Controls.DividerStyle = New PureComponents.EntrySet.Controls.DividerStyle()
        Dim DividerStyle6 As PureComponents.EntrySet.Controls.DividerStyle = New PureComponents.EntrySet.Controls.DividerStyle()
        Dim LabelStyle35 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim CheckBoxStyle6 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle6 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle6 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim ButtonStyle2 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim ButtonStyle3 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim ButtonStyle4 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Me.lblHinweis = New PureComponents.EntrySet.Controls.Label()
        Me.lblLokaldateiPreise = New PureComponents.EntrySet.Controls.Label()
        Me.cmdLokaldateiBilder = New PureComponents.EntrySet.Controls.Button()
        Me.txtLokaldateiBilder = New PureComponents.EntrySet.Controls.EditBox()
        Me.lblLOKALDATEIPREISEVar = New PureComponents.EntrySet.Controls.Label()
        Me.ComboLOKALDATEIBilderVAR = New PureComponents.EntrySet.Controls.ComboBox()
        Me.lblLOKALDATEIPREISEQUOTE = New PureComponents.EntrySet.Controls.Label()
        Me.txtLOKALDATEIBilderQUOTE = New PureComponents.EntrySet.Controls.EditBox()
        Me.lblLOKALDATEIPREISECode = New PureComponents.EntrySet.Controls.Label()
        Me.ComboLOKALDATEIBilderCode = New PureComponents.EntrySet.Controls.ComboBox()
        Me.lblLOKALDATEIPREISETRENNER = New PureComponents.EntrySet.Controls.Label()
        Me.lblLokaldateiPreiseTyp = New PureComponents.EntrySet.Controls.Label()
        Me.chkLokaldateiBilderHasHeader = New PureComponents.EntrySet.Controls.CheckBox()
        Me.txtLOKALDATEIBilderTRENNER = New PureComponents.EntrySet.Controls.EditBox()
        Me.ComboLokaldateiBilderTyp = New PureComponents.EntrySet.Controls.ComboBox()
        Me.Divider1 = New PureComponents.EntrySet.Controls.Divider()
        Me.lblLokaldateiPreiseOrdernumber = New PureComponents.EntrySet.Controls.Label()
        Me.Divider2 = New PureComponents.EntrySet.Controls.Divider()
        Me.lblVorschau = New System.Windows.Forms.Label()
        Me.lblHilfe = New PureComponents.EntrySet.Controls.Label()
        Me.lblVorschauLabel = New PureComponents.EntrySet.Controls.Label()
        Me.txtswimageordernumber = New System.Windows.Forms.TextBox()
        Me.lblBild1 = New PureComponents.EntrySet.Controls.Label()
        Me.lblBildDateiname1 = New PureComponents.EntrySet.Controls.Label()
        Me.txtswimagelocalfilename1 = New System.Windows.Forms.TextBox()
        Me.Divider4 = New PureComponents.EntrySet.Controls.Divider()
        Me.txtswimagelocalfilename2 = New System.Windows.Forms.TextBox()
        Me.lblBildDateiname2 = New PureComponents.EntrySet.Controls.Label()
        Me.lblBild2 = New PureComponents.EntrySet.Controls.Label()
        Me.Divider5 = New PureComponents.EntrySet.Controls.Divider()
        Me.txtswimagelocalfilename3 = New System.Windows.Forms.TextBox()
        Me.lblBildDateiname3 = New PureComponents.EntrySet.Controls.Label()
        Me.lblBild3 = New PureComponents.EntrySet.Controls.Label()
        Me.chkNoAbgleichBilder = New PureComponents.EntrySet.Controls.CheckBox()
        Me.chkBildCheckFTPSize = New PureComponents.EntrySet.Controls.CheckBox()
        Me.chkBildThumbnailImmerGenerieren = New PureComponents.EntrySet.Controls.CheckBox()
        Me.txtswimagename1 = New System.Windows.Forms.TextBox()
        Me.lblBildname1 = New PureComponents.EntrySet.Controls.Label()
        Me.txtswimagename2 = New System.Windows.Forms.TextBox()
        Me.txtswimagename3 = New System.Windows.Forms.TextBox()
        Me.lblBildname3 = New PureComponents.EntrySet.Controls.Label()
        Me.chkBilderNoUpdate = New PureComponents.EntrySet.Controls.CheckBox()
        Me.TC_Bilder = New PureComponents.EntrySet.Controls.TabControl()
        Me.TP_Bild1_3 = New PureComponents.EntrySet.Controls.TabPage()
        Me.lblBildWebDateiname3 = New PureComponents.EntrySet.Controls.Label()
        Me.txtswimagewebfilename3 = New System.Windows.Forms.TextBox()
        Me.lblBildWebDateiname2 = New PureComponents.EntrySet.Controls.Label()
        Me.txtswimagewebfilename2 = New System.Windows.Forms.TextBox()
        Me.lblBildWebDateiname1 = New PureComponents.EntrySet.Controls.Label()
        Me.txtswimagewebfilename1 = New System.Windows.Forms.TextBox()
        Me.lblBildname2 = New PureComponents.EntrySet.Controls.Label()
        Me.TP_Bild4_6 = New PureComponents.EntrySet.Controls.TabPage()
        Me.lblBildWebDateiname6 = New PureComponents.EntrySet.Controls.Label()
        Me.txtswimagewebfilename6 = New System.Windows.Forms.TextBox()
        Me.lblBildWebDateiname5 = New PureComponents.EntrySet.Controls.Label()
        Me.txtswimagewebfilename5 = New System.Windows.Forms.TextBox()
        Me.lblBildWebDateiname4 = New PureComponents.EntrySet.Controls.Label()
        Me.txtswimagewebfilename4 = New System.Windows.Forms.TextBox()
        Me.txtswimagename6 = New System.Windows.Forms.TextBox()
        Me.lblBild6 = New PureComponents.EntrySet.Controls.Label()
        Me.txtswimagename5 = New System.Windows.Forms.TextBox()
        Me.lblBildDateiname6 = New PureComponents.EntrySet.Controls.Label()
        Me.lblBildname5 = New PureComponents.EntrySet.Controls.Label()
        Me.lblBildname6 = New PureComponents.EntrySet.Controls.Label()
        Me.txtswimagename4 = New System.Windows.Forms.TextBox()
        Me.txtswimagelocalfilename6 = New System.Windows.Forms.TextBox()
        Me.lblBildname4 = New PureComponents.EntrySet.Controls.Label()
        Me.txtswimagelocalfilename4 = New System.Windows.Forms.TextBox()
        Me.lblBild4 = New PureComponents.EntrySet.Controls.Label()
        Me.lblBildDateiname4 = New PureComponents.EntrySet.Controls.Label()
        Me.lblBild5 = New PureComponents.EntrySet.Controls.Label()
        Me.lblBildDateiname5 = New PureComponents.EntrySet.Controls.Label()
        Me.txtswimagelocalfilename5 = New System.Windows.Forms.TextBox()
        Me.Divider3 = New PureComponents.EntrySet.Controls.Divider()
        Me.Divider6 = New PureComponents.EntrySet.Controls.Divider()
        Me.WebBrowser = New System.Windows.Forms.WebBrowser()
        Me.lblWebbrowser = New PureComponents.EntrySet.Controls.Label()
        Me.chkLokalDateiBilderWieFeldliste = New PureComponents.EntrySet.Controls.CheckBox()
        Me.cmdFX_LL = New PureComponents.EntrySet.Controls.Button()
        Me.cmdWebBildVorschau = New PureComponents.EntrySet.Controls.Button()
        Me.PBoxVorschau = New System.Windows.Forms.PictureBox()
        Me.cmdPreislisteVorschau = New PureComponents.EntrySet.Controls.Button()
        Me.ControlHighlight = New PureComponents.EntrySet.Controls.ControlHighlight()
        CType(Me.lblHinweis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLokaldateiPreise, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdLokaldateiBilder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLokaldateiBilder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLOKALDATEIPREISEVar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboLOKALDATEIBilderVAR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLOKALDATEIPREISEQUOTE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLOKALDATEIBilderQUOTE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLOKALDATEIPREISECode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboLOKALDATEIBilderCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLOKALDATEIPREISETRENNER, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLokaldateiPreiseTyp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLOKALDATEIBilderTRENNER, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboLokaldateiBilderTyp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLokaldateiPreiseOrdernumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblHilfe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblVorschauLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblBild1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblBildDateiname1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblBildDateiname2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblBild2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblBildDateiname3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblBild3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblBildname1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblBildname3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TC_Bilder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TC_Bilder.SuspendLayout()
        Me.TP_Bild1_3.SuspendLayout()
        CType(Me.lblBildWebDateiname3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblBildWebDateiname2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblBildWebDateiname1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblBildname2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TP_Bild4_6.SuspendLayout()
        CType(Me.lblBildWebDateiname6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblBildWebDateiname5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblBildWebDateiname4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblBild6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblBildDateiname6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblBildname5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblBildname6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblBildname4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblBild4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblBildDateiname4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblBild5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblBildDateiname5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblWebbrowser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdFX_LL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdWebBildVorschau, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBoxVorschau, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.lblHinweis.Size = New System.Drawing.Size(842, 44)
        LabelStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        LabelStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHinweis.Style = LabelStyle1
        Me.lblHinweis.TabIndex = 2
        Me.lblHinweis.TabStop = False
        Me.lblHinweis.Text = "Einstellungen für die lokale Preisdatei für Bilder dieses Lieferanten"
        '
        'lblLokaldateiPreise
        '
        Me.lblLokaldateiPreise.BackColor = System.Drawing.Color.Transparent
        Me.lblLokaldateiPreise.ForeColor = System.Drawing.Color.Black
        Me.lblLokaldateiPreise.Location = New System.Drawing.Point(12, 90)
        Me.lblLokaldateiPreise.Name = "lblLokaldateiPreise"
        Me.lblLokaldateiPreise.Size = New System.Drawing.Size(175, 17)
        LabelStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLokaldateiPreise.Style = LabelStyle2
        Me.lblLokaldateiPreise.TabIndex = 18
        Me.lblLokaldateiPreise.TabStop = False
        Me.lblLokaldateiPreise.Text = "lokale Preislistendatei für Bilder"
        '
        'cmdLokaldateiBilder
        '
        Me.cmdLokaldateiBilder.Description = Nothing
        Me.cmdLokaldateiBilder.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdLokaldateiBilder.Location = New System.Drawing.Point(629, 90)
        Me.cmdLokaldateiBilder.Name = "cmdLokaldateiBilder"
        Me.cmdLokaldateiBilder.Size = New System.Drawing.Size(20, 20)
        ButtonStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLokaldateiBilder.Style = ButtonStyle1
        Me.cmdLokaldateiBilder.TabIndex = 3
        Me.cmdLokaldateiBilder.Text = "..."
        '
        'txtLokaldateiBilder
        '
        Me.txtLokaldateiBilder.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtLokaldateiBilder.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtLokaldateiBilder.Description = Nothing
        Me.txtLokaldateiBilder.HintText = ""
        Me.txtLokaldateiBilder.LeftMark.Style = MarkStyle1
        Me.txtLokaldateiBilder.Location = New System.Drawing.Point(193, 91)
        Me.txtLokaldateiBilder.Name = "txtLokaldateiBilder"
        Me.txtLokaldateiBilder.RightMark.Style = MarkStyle2
        ScreenTip1.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip1.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip1.FadeColor = System.Drawing.Color.White
        ScreenTip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip1.ForeColor = System.Drawing.Color.Black
        Me.txtLokaldateiBilder.ScreenTip = ScreenTip1
        Me.txtLokaldateiBilder.Size = New System.Drawing.Size(430, 20)
        Me.txtLokaldateiBilder.StickyLabel = StickyLabel1
        EditBoxStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle1.FadeColor = System.Drawing.Color.White
        EditBoxStyle1.ProgressStyle = ControlProgressStyle1
        Me.txtLokaldateiBilder.Style = EditBoxStyle1
        Me.txtLokaldateiBilder.TabIndex = 2
        '
        'lblLOKALDATEIPREISEVar
        '
        Me.lblLOKALDATEIPREISEVar.BackColor = System.Drawing.Color.Transparent
        Me.lblLOKALDATEIPREISEVar.ForeColor = System.Drawing.Color.Black
        Me.lblLOKALDATEIPREISEVar.Location = New System.Drawing.Point(470, 116)
        Me.lblLOKALDATEIPREISEVar.Name = "lblLOKALDATEIPREISEVar"
        Me.lblLOKALDATEIPREISEVar.Size = New System.Drawing.Size(54, 18)
        LabelStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLOKALDATEIPREISEVar.Style = LabelStyle3
        Me.lblLOKALDATEIPREISEVar.TabIndex = 60
        Me.lblLOKALDATEIPREISEVar.TabStop = False
        Me.lblLOKALDATEIPREISEVar.Text = "Variante"
        '
        'ComboLOKALDATEIBilderVAR
        '
        Me.ComboLOKALDATEIBilderVAR.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.ComboLOKALDATEIBilderVAR.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.ComboLOKALDATEIBilderVAR.Description = Nothing
        Me.ComboLOKALDATEIBilderVAR.DropDownVisibleItems = 3
        Me.ComboLOKALDATEIBilderVAR.Items.Add("Var 1")
        Me.ComboLOKALDATEIBilderVAR.Items.Add("Var 2")
        Mark1.Style = MarkStyle3
        Me.ComboLOKALDATEIBilderVAR.LeftMark = Mark1
        Me.ComboLOKALDATEIBilderVAR.Location = New System.Drawing.Point(470, 138)
        Me.ComboLOKALDATEIBilderVAR.Name = "ComboLOKALDATEIBilderVAR"
        Mark2.Style = MarkStyle4
        Me.ComboLOKALDATEIBilderVAR.RightMark = Mark2
        ScreenTip2.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip2.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip2.FadeColor = System.Drawing.Color.White
        ScreenTip2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip2.ForeColor = System.Drawing.Color.Black
        Me.ComboLOKALDATEIBilderVAR.ScreenTip = ScreenTip2
        Me.ComboLOKALDATEIBilderVAR.Size = New System.Drawing.Size(72, 20)
        Me.ComboLOKALDATEIBilderVAR.StickyLabel = StickyLabel2
        ComboBoxStyleList1.ItemStyle = ComboBoxStyleListItem1
        ComboBoxStyle1.ListStyle = ComboBoxStyleList1
        ControlProgressStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle2.FadeColor = System.Drawing.Color.White
        ComboBoxStyle1.ProgressStyle = ControlProgressStyle2
        Me.ComboLOKALDATEIBilderVAR.Style = ComboBoxStyle1
        Me.ComboLOKALDATEIBilderVAR.TabIndex = 9
        '
        'lblLOKALDATEIPREISEQUOTE
        '
        Me.lblLOKALDATEIPREISEQUOTE.BackColor = System.Drawing.Color.Transparent
        Me.lblLOKALDATEIPREISEQUOTE.ForeColor = System.Drawing.Color.Black
        Me.lblLOKALDATEIPREISEQUOTE.Location = New System.Drawing.Point(266, 112)
        Me.lblLOKALDATEIPREISEQUOTE.Name = "lblLOKALDATEIPREISEQUOTE"
        Me.lblLOKALDATEIPREISEQUOTE.Size = New System.Drawing.Size(90, 18)
        LabelStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLOKALDATEIPREISEQUOTE.Style = LabelStyle4
        Me.lblLOKALDATEIPREISEQUOTE.TabIndex = 58
        Me.lblLOKALDATEIPREISEQUOTE.TabStop = False
        Me.lblLOKALDATEIPREISEQUOTE.Text = "Feldbegrenzung"
        '
        'txtLOKALDATEIBilderQUOTE
        '
        Me.txtLOKALDATEIBilderQUOTE.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtLOKALDATEIBilderQUOTE.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtLOKALDATEIBilderQUOTE.Description = Nothing
        Me.txtLOKALDATEIBilderQUOTE.HintText = ""
        Me.txtLOKALDATEIBilderQUOTE.LeftMark.Style = MarkStyle5
        Me.txtLOKALDATEIBilderQUOTE.Location = New System.Drawing.Point(266, 138)
        Me.txtLOKALDATEIBilderQUOTE.Name = "txtLOKALDATEIBilderQUOTE"
        Me.txtLOKALDATEIBilderQUOTE.RightMark.Style = MarkStyle6
        ScreenTip3.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip3.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip3.FadeColor = System.Drawing.Color.White
        ScreenTip3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip3.ForeColor = System.Drawing.Color.Black
        Me.txtLOKALDATEIBilderQUOTE.ScreenTip = ScreenTip3
        Me.txtLOKALDATEIBilderQUOTE.Size = New System.Drawing.Size(90, 20)
        Me.txtLOKALDATEIBilderQUOTE.StickyLabel = StickyLabel3
        EditBoxStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle3.FadeColor = System.Drawing.Color.White
        EditBoxStyle2.ProgressStyle = ControlProgressStyle3
        Me.txtLOKALDATEIBilderQUOTE.Style = EditBoxStyle2
        Me.txtLOKALDATEIBilderQUOTE.TabIndex = 7
        '
        'lblLOKALDATEIPREISECode
        '
        Me.lblLOKALDATEIPREISECode.BackColor = System.Drawing.Color.Transparent
        Me.lblLOKALDATEIPREISECode.ForeColor = System.Drawing.Color.Black
        Me.lblLOKALDATEIPREISECode.Location = New System.Drawing.Point(362, 114)
        Me.lblLOKALDATEIPREISECode.Name = "lblLOKALDATEIPREISECode"
        Me.lblLOKALDATEIPREISECode.Size = New System.Drawing.Size(102, 18)
        LabelStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLOKALDATEIPREISECode.Style = LabelStyle5
        Me.lblLOKALDATEIPREISECode.TabIndex = 56
        Me.lblLOKALDATEIPREISECode.TabStop = False
        Me.lblLOKALDATEIPREISECode.Text = "Codierung"
        Me.lblLOKALDATEIPREISECode.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ComboLOKALDATEIBilderCode
        '
        Me.ComboLOKALDATEIBilderCode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.ComboLOKALDATEIBilderCode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.ComboLOKALDATEIBilderCode.Description = Nothing
        Mark3.Style = MarkStyle7
        Me.ComboLOKALDATEIBilderCode.LeftMark = Mark3
        Me.ComboLOKALDATEIBilderCode.Location = New System.Drawing.Point(362, 138)
        Me.ComboLOKALDATEIBilderCode.Name = "ComboLOKALDATEIBilderCode"
        Mark4.Style = MarkStyle8
        Me.ComboLOKALDATEIBilderCode.RightMark = Mark4
        ScreenTip4.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip4.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip4.FadeColor = System.Drawing.Color.White
        ScreenTip4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip4.ForeColor = System.Drawing.Color.Black
        Me.ComboLOKALDATEIBilderCode.ScreenTip = ScreenTip4
        Me.ComboLOKALDATEIBilderCode.Size = New System.Drawing.Size(102, 20)
        Me.ComboLOKALDATEIBilderCode.StickyLabel = StickyLabel4
        ComboBoxStyleList2.ItemStyle = ComboBoxStyleListItem2
        ComboBoxStyle2.ListStyle = ComboBoxStyleList2
        ControlProgressStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle4.FadeColor = System.Drawing.Color.White
        ComboBoxStyle2.ProgressStyle = ControlProgressStyle4
        Me.ComboLOKALDATEIBilderCode.Style = ComboBoxStyle2
        Me.ComboLOKALDATEIBilderCode.TabIndex = 8
        '
        'lblLOKALDATEIPREISETRENNER
        '
        Me.lblLOKALDATEIPREISETRENNER.BackColor = System.Drawing.Color.Transparent
        Me.lblLOKALDATEIPREISETRENNER.ForeColor = System.Drawing.Color.Black
        Me.lblLOKALDATEIPREISETRENNER.Location = New System.Drawing.Point(92, 116)
        Me.lblLOKALDATEIPREISETRENNER.Name = "lblLOKALDATEIPREISETRENNER"
        Me.lblLOKALDATEIPREISETRENNER.Size = New System.Drawing.Size(81, 16)
        LabelStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLOKALDATEIPREISETRENNER.Style = LabelStyle6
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
        LabelStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLokaldateiPreiseTyp.Style = LabelStyle7
        Me.lblLokaldateiPreiseTyp.TabIndex = 53
        Me.lblLokaldateiPreiseTyp.TabStop = False
        Me.lblLokaldateiPreiseTyp.Text = "Dateityp"
        '
        'chkLokaldateiBilderHasHeader
        '
        Me.chkLokaldateiBilderHasHeader.Description = Nothing
        Me.chkLokaldateiBilderHasHeader.Location = New System.Drawing.Point(178, 138)
        Me.chkLokaldateiBilderHasHeader.Name = "chkLokaldateiBilderHasHeader"
        Me.chkLokaldateiBilderHasHeader.Size = New System.Drawing.Size(82, 20)
        CheckBoxStyle1.CheckStyle = CheckSignStyle1
        CheckBoxStyle1.LabelStyle = CheckBoxLabelStyle1
        Me.chkLokaldateiBilderHasHeader.Style = CheckBoxStyle1
        Me.chkLokaldateiBilderHasHeader.TabIndex = 6
        Me.chkLokaldateiBilderHasHeader.Text = "Kopfzeile?"
        '
        'txtLOKALDATEIBilderTRENNER
        '
        Me.txtLOKALDATEIBilderTRENNER.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtLOKALDATEIBilderTRENNER.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtLOKALDATEIBilderTRENNER.Description = Nothing
        Me.txtLOKALDATEIBilderTRENNER.HintText = ""
        Me.txtLOKALDATEIBilderTRENNER.LeftMark.Style = MarkStyle9
        Me.txtLOKALDATEIBilderTRENNER.Location = New System.Drawing.Point(92, 138)
        Me.txtLOKALDATEIBilderTRENNER.Name = "txtLOKALDATEIBilderTRENNER"
        Me.txtLOKALDATEIBilderTRENNER.RightMark.Style = MarkStyle10
        ScreenTip5.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip5.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip5.FadeColor = System.Drawing.Color.White
        ScreenTip5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip5.ForeColor = System.Drawing.Color.Black
        Me.txtLOKALDATEIBilderTRENNER.ScreenTip = ScreenTip5
        Me.txtLOKALDATEIBilderTRENNER.Size = New System.Drawing.Size(80, 20)
        Me.txtLOKALDATEIBilderTRENNER.StickyLabel = StickyLabel5
        EditBoxStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle5.FadeColor = System.Drawing.Color.White
        EditBoxStyle3.ProgressStyle = ControlProgressStyle5
        Me.txtLOKALDATEIBilderTRENNER.Style = EditBoxStyle3
        Me.txtLOKALDATEIBilderTRENNER.TabIndex = 5
        '
        'ComboLokaldateiBilderTyp
        '
        Me.ComboLokaldateiBilderTyp.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.ComboLokaldateiBilderTyp.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.ComboLokaldateiBilderTyp.Description = Nothing
        Mark5.Style = MarkStyle11
        Me.ComboLokaldateiBilderTyp.LeftMark = Mark5
        Me.ComboLokaldateiBilderTyp.Location = New System.Drawing.Point(12, 138)
        Me.ComboLokaldateiBilderTyp.Name = "ComboLokaldateiBilderTyp"
        Mark6.Style = MarkStyle12
        Me.ComboLokaldateiBilderTyp.RightMark = Mark6
        ScreenTip6.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip6.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip6.FadeColor = System.Drawing.Color.White
        ScreenTip6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip6.ForeColor = System.Drawing.Color.Black
        Me.ComboLokaldateiBilderTyp.ScreenTip = ScreenTip6
        Me.ComboLokaldateiBilderTyp.Size = New System.Drawing.Size(74, 20)
        Me.ComboLokaldateiBilderTyp.StickyLabel = StickyLabel6
        ComboBoxStyleList3.ItemStyle = ComboBoxStyleListItem3
        ComboBoxStyle3.ListStyle = ComboBoxStyleList3
        ControlProgressStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle6.FadeColor = System.Drawing.Color.White
        ComboBoxStyle3.ProgressStyle = ControlProgressStyle6
        Me.ComboLokaldateiBilderTyp.Style = ComboBoxStyle3
        Me.ComboLokaldateiBilderTyp.TabIndex = 4
        '
        'Divider1
        '
        Me.Divider1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Divider1.Location = New System.Drawing.Point(12, 164)
        Me.Divider1.Name = "Divider1"
        Me.Divider1.Size = New System.Drawing.Size(673, 14)
        Me.Divider1.Style = DividerStyle1
        Me.Divider1.TabIndex = 61
        Me.Divider1.TabStop = False
        '
        'lblLokaldateiPreiseOrdernumber
        '
        Me.lblLokaldateiPreiseOrdernumber.BackColor = System.Drawing.Color.Transparent
        Me.lblLokaldateiPreiseOrdernumber.ForeColor = System.Drawing.Color.Black
        Me.lblLokaldateiPreiseOrdernumber.Location = New System.Drawing.Point(12, 182)
        Me.lblLokaldateiPreiseOrdernumber.Name = "lblLokaldateiPreiseOrdernumber"
        Me.lblLokaldateiPreiseOrdernumber.Size = New System.Drawing.Size(248, 18)
        LabelStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLokaldateiPreiseOrdernumber.Style = LabelStyle8
        Me.lblLokaldateiPreiseOrdernumber.TabIndex = 67
        Me.lblLokaldateiPreiseOrdernumber.TabStop = False
        Me.lblLokaldateiPreiseOrdernumber.Text = "Referenzfeld für Ordernumber (Bestellnummer)"
        '
        'Divider2
        '
        Me.Divider2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Divider2.Location = New System.Drawing.Point(12, 206)
        Me.Divider2.Name = "Divider2"
        Me.Divider2.Size = New System.Drawing.Size(673, 16)
        Me.Divider2.Style = DividerStyle2
        Me.Divider2.TabIndex = 68
        Me.Divider2.TabStop = False
        '
        'lblVorschau
        '
        Me.lblVorschau.BackColor = System.Drawing.Color.Pink
        Me.lblVorschau.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblVorschau.Location = New System.Drawing.Point(80, 292)
        Me.lblVorschau.Name = "lblVorschau"
        Me.lblVorschau.Size = New System.Drawing.Size(543, 40)
        Me.lblVorschau.TabIndex = 16
        Me.lblVorschau.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblVorschau.Visible = False
        '
        'lblHilfe
        '
        Me.lblHilfe.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHilfe.BackColor = System.Drawing.Color.Transparent
        Me.lblHilfe.ForeColor = System.Drawing.Color.Black
        Me.lblHilfe.Location = New System.Drawing.Point(656, 252)
        Me.lblHilfe.Name = "lblHilfe"
        Me.lblHilfe.Size = New System.Drawing.Size(198, 178)
        LabelStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        LabelStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHilfe.Style = LabelStyle9
        Me.lblHilfe.TabIndex = 117
        Me.lblHilfe.TabStop = False
        Me.lblHilfe.Text = "Hilfe..."
        '
        'lblVorschauLabel
        '
        Me.lblVorschauLabel.BackColor = System.Drawing.Color.Transparent
        Me.lblVorschauLabel.ForeColor = System.Drawing.Color.Black
        Me.lblVorschauLabel.Location = New System.Drawing.Point(12, 291)
        Me.lblVorschauLabel.Name = "lblVorschauLabel"
        Me.lblVorschauLabel.Size = New System.Drawing.Size(62, 20)
        LabelStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVorschauLabel.Style = LabelStyle10
        Me.lblVorschauLabel.TabIndex = 118
        Me.lblVorschauLabel.TabStop = False
        Me.lblVorschauLabel.Text = "Vorschau"
        Me.lblVorschauLabel.Visible = False
        '
        'txtswimageordernumber
        '
        Me.txtswimageordernumber.AllowDrop = True
        Me.txtswimageordernumber.Location = New System.Drawing.Point(266, 180)
        Me.txtswimageordernumber.Name = "txtswimageordernumber"
        Me.txtswimageordernumber.Size = New System.Drawing.Size(198, 20)
        Me.txtswimageordernumber.TabIndex = 11
        Me.txtswimageordernumber.Tag = "indirekt"
        '
        'lblBild1
        '
        Me.lblBild1.BackColor = System.Drawing.Color.Transparent
        Me.lblBild1.ForeColor = System.Drawing.Color.Black
        Me.lblBild1.Location = New System.Drawing.Point(10, 13)
        Me.lblBild1.Name = "lblBild1"
        Me.lblBild1.Size = New System.Drawing.Size(52, 20)
        LabelStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBild1.Style = LabelStyle11
        Me.lblBild1.TabIndex = 123
        Me.lblBild1.TabStop = False
        Me.lblBild1.Text = "Bild 1"
        '
        'lblBildDateiname1
        '
        Me.lblBildDateiname1.BackColor = System.Drawing.Color.Transparent
        Me.lblBildDateiname1.ForeColor = System.Drawing.Color.Black
        Me.lblBildDateiname1.Location = New System.Drawing.Point(68, 13)
        Me.lblBildDateiname1.Name = "lblBildDateiname1"
        Me.lblBildDateiname1.Size = New System.Drawing.Size(105, 20)
        LabelStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBildDateiname1.Style = LabelStyle12
        Me.lblBildDateiname1.TabIndex = 126
        Me.lblBildDateiname1.TabStop = False
        Me.lblBildDateiname1.Text = "Dateiname (lokal)"
        '
        'txtswimagelocalfilename1
        '
        Me.txtswimagelocalfilename1.AllowDrop = True
        Me.txtswimagelocalfilename1.BackColor = System.Drawing.Color.LightGreen
        Me.txtswimagelocalfilename1.Location = New System.Drawing.Point(185, 13)
        Me.txtswimagelocalfilename1.Name = "txtswimagelocalfilename1"
        Me.txtswimagelocalfilename1.Size = New System.Drawing.Size(429, 20)
        Me.txtswimagelocalfilename1.TabIndex = 0
        Me.txtswimagelocalfilename1.Tag = "indirekt"
        '
        'Divider4
        '
        Me.Divider4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Divider4.Location = New System.Drawing.Point(20, 91)
        Me.Divider4.Name = "Divider4"
        Me.Divider4.Size = New System.Drawing.Size(295, 5)
        Me.Divider4.Style = DividerStyle3
        Me.Divider4.TabIndex = 135
        Me.Divider4.TabStop = False
        '
        'txtswimagelocalfilename2
        '
        Me.txtswimagelocalfilename2.AllowDrop = True
        Me.txtswimagelocalfilename2.Location = New System.Drawing.Point(185, 102)
        Me.txtswimagelocalfilename2.Name = "txtswimagelocalfilename2"
        Me.txtswimagelocalfilename2.Size = New System.Drawing.Size(429, 20)
        Me.txtswimagelocalfilename2.TabIndex = 3
        Me.txtswimagelocalfilename2.Tag = "indirekt"
        '
        'lblBildDateiname2
        '
        Me.lblBildDateiname2.BackColor = System.Drawing.Color.Transparent
        Me.lblBildDateiname2.ForeColor = System.Drawing.Color.Black
        Me.lblBildDateiname2.Location = New System.Drawing.Point(68, 102)
        Me.lblBildDateiname2.Name = "lblBildDateiname2"
        Me.lblBildDateiname2.Size = New System.Drawing.Size(105, 20)
        LabelStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBildDateiname2.Style = LabelStyle13
        Me.lblBildDateiname2.TabIndex = 133
        Me.lblBildDateiname2.TabStop = False
        Me.lblBildDateiname2.Text = "Dateiname (lokal)"
        '
        'lblBild2
        '
        Me.lblBild2.BackColor = System.Drawing.Color.Transparent
        Me.lblBild2.ForeColor = System.Drawing.Color.Black
        Me.lblBild2.Location = New System.Drawing.Point(10, 102)
        Me.lblBild2.Name = "lblBild2"
        Me.lblBild2.Size = New System.Drawing.Size(52, 20)
        LabelStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBild2.Style = LabelStyle14
        Me.lblBild2.TabIndex = 130
        Me.lblBild2.TabStop = False
        Me.lblBild2.Text = "Bild 2"
        '
        'Divider5
        '
        Me.Divider5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Divider5.Location = New System.Drawing.Point(20, 182)
        Me.Divider5.Name = "Divider5"
        Me.Divider5.Size = New System.Drawing.Size(295, 5)
        Me.Divider5.Style = DividerStyle4
        Me.Divider5.TabIndex = 142
        Me.Divider5.TabStop = False
        '
        'txtswimagelocalfilename3
        '
        Me.txtswimagelocalfilename3.AllowDrop = True
        Me.txtswimagelocalfilename3.Location = New System.Drawing.Point(185, 193)
        Me.txtswimagelocalfilename3.Name = "txtswimagelocalfilename3"
        Me.txtswimagelocalfilename3.Size = New System.Drawing.Size(429, 20)
        Me.txtswimagelocalfilename3.TabIndex = 6
        Me.txtswimagelocalfilename3.Tag = "indirekt"
        '
        'lblBildDateiname3
        '
        Me.lblBildDateiname3.BackColor = System.Drawing.Color.Transparent
        Me.lblBildDateiname3.ForeColor = System.Drawing.Color.Black
        Me.lblBildDateiname3.Location = New System.Drawing.Point(68, 193)
        Me.lblBildDateiname3.Name = "lblBildDateiname3"
        Me.lblBildDateiname3.Size = New System.Drawing.Size(105, 20)
        LabelStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBildDateiname3.Style = LabelStyle15
        Me.lblBildDateiname3.TabIndex = 140
        Me.lblBildDateiname3.TabStop = False
        Me.lblBildDateiname3.Text = "Dateiname (lokal)"
        '
        'lblBild3
        '
        Me.lblBild3.BackColor = System.Drawing.Color.Transparent
        Me.lblBild3.ForeColor = System.Drawing.Color.Black
        Me.lblBild3.Location = New System.Drawing.Point(10, 193)
        Me.lblBild3.Name = "lblBild3"
        Me.lblBild3.Size = New System.Drawing.Size(52, 20)
        LabelStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBild3.Style = LabelStyle16
        Me.lblBild3.TabIndex = 137
        Me.lblBild3.TabStop = False
        Me.lblBild3.Text = "Bild 3"
        '
        'chkNoAbgleichBilder
        '
        Me.chkNoAbgleichBilder.Description = Nothing
        Me.chkNoAbgleichBilder.Location = New System.Drawing.Point(12, 67)
        Me.chkNoAbgleichBilder.Name = "chkNoAbgleichBilder"
        Me.chkNoAbgleichBilder.Size = New System.Drawing.Size(336, 17)
        CheckBoxStyle2.CheckStyle = CheckSignStyle2
        CheckBoxLabelStyle2.BackColor = System.Drawing.Color.Empty
        CheckBoxLabelStyle2.BorderStyle = CType(1, PureComponents.EntrySet.BorderStyle)
        CheckBoxStyle2.LabelStyle = CheckBoxLabelStyle2
        Me.chkNoAbgleichBilder.Style = CheckBoxStyle2
        Me.chkNoAbgleichBilder.TabIndex = 0
        Me.chkNoAbgleichBilder.Text = "Grundsätzlich KEINE Bilder von diesem Lieferant abgleichen"
        '
        'chkBildCheckFTPSize
        '
        Me.chkBildCheckFTPSize.Description = Nothing
        Me.chkBildCheckFTPSize.Location = New System.Drawing.Point(12, 222)
        Me.chkBildCheckFTPSize.Name = "chkBildCheckFTPSize"
        Me.chkBildCheckFTPSize.Size = New System.Drawing.Size(611, 20)
        CheckBoxStyle3.CheckStyle = CheckSignStyle3
        CheckBoxStyle3.LabelStyle = CheckBoxLabelStyle3
        Me.chkBildCheckFTPSize.Style = CheckBoxStyle3
        Me.chkBildCheckFTPSize.TabIndex = 12
        Me.chkBildCheckFTPSize.Text = "Bildergröße nicht nur über Datenbank gegenprüfen sondern auch FTP-Dateigröße abfr" & _
    "agen (dauert wesentlich länger)"
        '
        'chkBildThumbnailImmerGenerieren
        '
        Me.chkBildThumbnailImmerGenerieren.Description = Nothing
        Me.chkBildThumbnailImmerGenerieren.Location = New System.Drawing.Point(12, 248)
        Me.chkBildThumbnailImmerGenerieren.Name = "chkBildThumbnailImmerGenerieren"
        Me.chkBildThumbnailImmerGenerieren.Size = New System.Drawing.Size(611, 15)
        CheckBoxStyle4.CheckStyle = CheckSignStyle4
        CheckBoxStyle4.LabelStyle = CheckBoxLabelStyle4
        Me.chkBildThumbnailImmerGenerieren.Style = CheckBoxStyle4
        Me.chkBildThumbnailImmerGenerieren.TabIndex = 13
        Me.chkBildThumbnailImmerGenerieren.Text = "Thumbnail Bilder immer generieren (auch wenn das Bild nicht neu hochgeladen wurde" & _
    ")"
        '
        'txtswimagename1
        '
        Me.txtswimagename1.AllowDrop = True
        Me.txtswimagename1.Location = New System.Drawing.Point(185, 65)
        Me.txtswimagename1.Name = "txtswimagename1"
        Me.txtswimagename1.Size = New System.Drawing.Size(429, 20)
        Me.txtswimagename1.TabIndex = 2
        Me.txtswimagename1.Tag = "indirekt"
        '
        'lblBildname1
        '
        Me.lblBildname1.BackColor = System.Drawing.Color.Transparent
        Me.lblBildname1.ForeColor = System.Drawing.Color.Black
        Me.lblBildname1.Location = New System.Drawing.Point(68, 65)
        Me.lblBildname1.Name = "lblBildname1"
        Me.lblBildname1.Size = New System.Drawing.Size(89, 20)
        LabelStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBildname1.Style = LabelStyle17
        Me.lblBildname1.TabIndex = 168
        Me.lblBildname1.TabStop = False
        Me.lblBildname1.Text = "Bildname"
        '
        'txtswimagename2
        '
        Me.txtswimagename2.AllowDrop = True
        Me.txtswimagename2.Location = New System.Drawing.Point(185, 156)
        Me.txtswimagename2.Name = "txtswimagename2"
        Me.txtswimagename2.Size = New System.Drawing.Size(429, 20)
        Me.txtswimagename2.TabIndex = 5
        Me.txtswimagename2.Tag = "indirekt"
        '
        'txtswimagename3
        '
        Me.txtswimagename3.AllowDrop = True
        Me.txtswimagename3.Location = New System.Drawing.Point(185, 245)
        Me.txtswimagename3.Name = "txtswimagename3"
        Me.txtswimagename3.Size = New System.Drawing.Size(429, 20)
        Me.txtswimagename3.TabIndex = 8
        Me.txtswimagename3.Tag = "indirekt"
        '
        'lblBildname3
        '
        Me.lblBildname3.BackColor = System.Drawing.Color.Transparent
        Me.lblBildname3.ForeColor = System.Drawing.Color.Black
        Me.lblBildname3.Location = New System.Drawing.Point(68, 245)
        Me.lblBildname3.Name = "lblBildname3"
        Me.lblBildname3.Size = New System.Drawing.Size(89, 20)
        LabelStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBildname3.Style = LabelStyle18
        Me.lblBildname3.TabIndex = 172
        Me.lblBildname3.TabStop = False
        Me.lblBildname3.Text = "Bildname"
        '
        'chkBilderNoUpdate
        '
        Me.chkBilderNoUpdate.Description = Nothing
        Me.chkBilderNoUpdate.Location = New System.Drawing.Point(12, 269)
        Me.chkBilderNoUpdate.Name = "chkBilderNoUpdate"
        Me.chkBilderNoUpdate.Size = New System.Drawing.Size(344, 20)
        CheckBoxStyle5.CheckStyle = CheckSignStyle5
        CheckBoxStyle5.LabelStyle = CheckBoxLabelStyle5
        Me.chkBilderNoUpdate.Style = CheckBoxStyle5
        Me.chkBilderNoUpdate.TabIndex = 14
        Me.chkBilderNoUpdate.Text = "Bilder bei Artikeländerungen niemals aktualisieren"
        '
        'TC_Bilder
        '
        Me.TC_Bilder.Controls.Add(Me.TP_Bild1_3)
        Me.TC_Bilder.Location = New System.Drawing.Point(13, 349)
        Me.TC_Bilder.Name = "TC_Bilder"
        Me.TC_Bilder.Pages.AddRange(New PureComponents.EntrySet.Controls.TabPage() {Me.TP_Bild1_3, Me.TP_Bild4_6})
        Me.TC_Bilder.Size = New System.Drawing.Size(637, 304)
        TabControlStyle1.TabButtonStyle = TabButtonStyle1
        Me.TC_Bilder.Style = TabControlStyle1
        Me.TC_Bilder.TabIndex = 175
        '
        'TP_Bild1_3
        '
        Me.TP_Bild1_3.Controls.Add(Me.lblBildWebDateiname3)
        Me.TP_Bild1_3.Controls.Add(Me.txtswimagewebfilename3)
        Me.TP_Bild1_3.Controls.Add(Me.lblBildWebDateiname2)
        Me.TP_Bild1_3.Controls.Add(Me.txtswimagewebfilename2)
        Me.TP_Bild1_3.Controls.Add(Me.lblBildWebDateiname1)
        Me.TP_Bild1_3.Controls.Add(Me.txtswimagewebfilename1)
        Me.TP_Bild1_3.Controls.Add(Me.txtswimagename3)
        Me.TP_Bild1_3.Controls.Add(Me.lblBild3)
        Me.TP_Bild1_3.Controls.Add(Me.txtswimagename2)
        Me.TP_Bild1_3.Controls.Add(Me.lblBildDateiname3)
        Me.TP_Bild1_3.Controls.Add(Me.lblBildname2)
        Me.TP_Bild1_3.Controls.Add(Me.lblBildname3)
        Me.TP_Bild1_3.Controls.Add(Me.txtswimagename1)
        Me.TP_Bild1_3.Controls.Add(Me.txtswimagelocalfilename3)
        Me.TP_Bild1_3.Controls.Add(Me.lblBildname1)
        Me.TP_Bild1_3.Controls.Add(Me.txtswimagelocalfilename1)
        Me.TP_Bild1_3.Controls.Add(Me.lblBild1)
        Me.TP_Bild1_3.Controls.Add(Me.lblBildDateiname1)
        Me.TP_Bild1_3.Controls.Add(Me.lblBild2)
        Me.TP_Bild1_3.Controls.Add(Me.lblBildDateiname2)
        Me.TP_Bild1_3.Controls.Add(Me.txtswimagelocalfilename2)
        Me.TP_Bild1_3.Controls.Add(Me.Divider5)
        Me.TP_Bild1_3.Controls.Add(Me.Divider4)
        Me.TP_Bild1_3.Location = New System.Drawing.Point(1, 22)
        Me.TP_Bild1_3.Name = "TP_Bild1_3"
        Me.TP_Bild1_3.Size = New System.Drawing.Size(635, 281)
        TabControlStyle2.TabButtonStyle = TabButtonStyle2
        Me.TP_Bild1_3.Style = TabControlStyle2
        Me.TP_Bild1_3.TabIndex = 0
        Me.TP_Bild1_3.Text = "Bild 1-3"
        '
        'lblBildWebDateiname3
        '
        Me.lblBildWebDateiname3.BackColor = System.Drawing.Color.Transparent
        Me.lblBildWebDateiname3.ForeColor = System.Drawing.Color.Black
        Me.lblBildWebDateiname3.Location = New System.Drawing.Point(68, 219)
        Me.lblBildWebDateiname3.Name = "lblBildWebDateiname3"
        Me.lblBildWebDateiname3.Size = New System.Drawing.Size(105, 20)
        LabelStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBildWebDateiname3.Style = LabelStyle19
        Me.lblBildWebDateiname3.TabIndex = 178
        Me.lblBildWebDateiname3.TabStop = False
        Me.lblBildWebDateiname3.Text = "Dateiname (web)"
        '
        'txtswimagewebfilename3
        '
        Me.txtswimagewebfilename3.AllowDrop = True
        Me.txtswimagewebfilename3.BackColor = System.Drawing.SystemColors.Window
        Me.txtswimagewebfilename3.Location = New System.Drawing.Point(185, 219)
        Me.txtswimagewebfilename3.Name = "txtswimagewebfilename3"
        Me.txtswimagewebfilename3.Size = New System.Drawing.Size(429, 20)
        Me.txtswimagewebfilename3.TabIndex = 7
        Me.txtswimagewebfilename3.Tag = "indirekt"
        '
        'lblBildWebDateiname2
        '
        Me.lblBildWebDateiname2.BackColor = System.Drawing.Color.Transparent
        Me.lblBildWebDateiname2.ForeColor = System.Drawing.Color.Black
        Me.lblBildWebDateiname2.Location = New System.Drawing.Point(68, 128)
        Me.lblBildWebDateiname2.Name = "lblBildWebDateiname2"
        Me.lblBildWebDateiname2.Size = New System.Drawing.Size(105, 20)
        LabelStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBildWebDateiname2.Style = LabelStyle20
        Me.lblBildWebDateiname2.TabIndex = 176
        Me.lblBildWebDateiname2.TabStop = False
        Me.lblBildWebDateiname2.Text = "Dateiname (web)"
        '
        'txtswimagewebfilename2
        '
        Me.txtswimagewebfilename2.AllowDrop = True
        Me.txtswimagewebfilename2.BackColor = System.Drawing.SystemColors.Window
        Me.txtswimagewebfilename2.Location = New System.Drawing.Point(185, 128)
        Me.txtswimagewebfilename2.Name = "txtswimagewebfilename2"
        Me.txtswimagewebfilename2.Size = New System.Drawing.Size(429, 20)
        Me.txtswimagewebfilename2.TabIndex = 4
        Me.txtswimagewebfilename2.Tag = "indirekt"
        '
        'lblBildWebDateiname1
        '
        Me.lblBildWebDateiname1.BackColor = System.Drawing.Color.Transparent
        Me.lblBildWebDateiname1.ForeColor = System.Drawing.Color.Black
        Me.lblBildWebDateiname1.Location = New System.Drawing.Point(68, 39)
        Me.lblBildWebDateiname1.Name = "lblBildWebDateiname1"
        Me.lblBildWebDateiname1.Size = New System.Drawing.Size(105, 20)
        LabelStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBildWebDateiname1.Style = LabelStyle21
        Me.lblBildWebDateiname1.TabIndex = 174
        Me.lblBildWebDateiname1.TabStop = False
        Me.lblBildWebDateiname1.Text = "Dateiname (web)"
        '
        'txtswimagewebfilename1
        '
        Me.txtswimagewebfilename1.AllowDrop = True
        Me.txtswimagewebfilename1.BackColor = System.Drawing.SystemColors.Window
        Me.txtswimagewebfilename1.Location = New System.Drawing.Point(185, 39)
        Me.txtswimagewebfilename1.Name = "txtswimagewebfilename1"
        Me.txtswimagewebfilename1.Size = New System.Drawing.Size(429, 20)
        Me.txtswimagewebfilename1.TabIndex = 1
        Me.txtswimagewebfilename1.Tag = "indirekt"
        '
        'lblBildname2
        '
        Me.lblBildname2.BackColor = System.Drawing.Color.Transparent
        Me.lblBildname2.ForeColor = System.Drawing.Color.Black
        Me.lblBildname2.Location = New System.Drawing.Point(68, 154)
        Me.lblBildname2.Name = "lblBildname2"
        Me.lblBildname2.Size = New System.Drawing.Size(89, 20)
        LabelStyle22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBildname2.Style = LabelStyle22
        Me.lblBildname2.TabIndex = 170
        Me.lblBildname2.TabStop = False
        Me.lblBildname2.Text = "Bildname"
        '
        'TP_Bild4_6
        '
        Me.TP_Bild4_6.Controls.Add(Me.lblBildWebDateiname6)
        Me.TP_Bild4_6.Controls.Add(Me.txtswimagewebfilename6)
        Me.TP_Bild4_6.Controls.Add(Me.lblBildWebDateiname5)
        Me.TP_Bild4_6.Controls.Add(Me.txtswimagewebfilename5)
        Me.TP_Bild4_6.Controls.Add(Me.lblBildWebDateiname4)
        Me.TP_Bild4_6.Controls.Add(Me.txtswimagewebfilename4)
        Me.TP_Bild4_6.Controls.Add(Me.txtswimagename6)
        Me.TP_Bild4_6.Controls.Add(Me.lblBild6)
        Me.TP_Bild4_6.Controls.Add(Me.txtswimagename5)
        Me.TP_Bild4_6.Controls.Add(Me.lblBildDateiname6)
        Me.TP_Bild4_6.Controls.Add(Me.lblBildname5)
        Me.TP_Bild4_6.Controls.Add(Me.lblBildname6)
        Me.TP_Bild4_6.Controls.Add(Me.txtswimagename4)
        Me.TP_Bild4_6.Controls.Add(Me.txtswimagelocalfilename6)
        Me.TP_Bild4_6.Controls.Add(Me.lblBildname4)
        Me.TP_Bild4_6.Controls.Add(Me.txtswimagelocalfilename4)
        Me.TP_Bild4_6.Controls.Add(Me.lblBild4)
        Me.TP_Bild4_6.Controls.Add(Me.lblBildDateiname4)
        Me.TP_Bild4_6.Controls.Add(Me.lblBild5)
        Me.TP_Bild4_6.Controls.Add(Me.lblBildDateiname5)
        Me.TP_Bild4_6.Controls.Add(Me.txtswimagelocalfilename5)
        Me.TP_Bild4_6.Controls.Add(Me.Divider3)
        Me.TP_Bild4_6.Controls.Add(Me.Divider6)
        Me.TP_Bild4_6.Location = New System.Drawing.Point(1, 22)
        Me.TP_Bild4_6.Name = "TP_Bild4_6"
        Me.TP_Bild4_6.Size = New System.Drawing.Size(635, 281)
        TabControlStyle3.TabButtonStyle = TabButtonStyle3
        Me.TP_Bild4_6.Style = TabControlStyle3
        Me.TP_Bild4_6.TabIndex = 1
        Me.TP_Bild4_6.Text = "Bild 4-6"
        '
        'lblBildWebDateiname6
        '
        Me.lblBildWebDateiname6.BackColor = System.Drawing.Color.Transparent
        Me.lblBildWebDateiname6.ForeColor = System.Drawing.Color.Black
        Me.lblBildWebDateiname6.Location = New System.Drawing.Point(68, 219)
        Me.lblBildWebDateiname6.Name = "lblBildWebDateiname6"
        Me.lblBildWebDateiname6.Size = New System.Drawing.Size(105, 20)
        LabelStyle23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBildWebDateiname6.Style = LabelStyle23
        Me.lblBildWebDateiname6.TabIndex = 201
        Me.lblBildWebDateiname6.TabStop = False
        Me.lblBildWebDateiname6.Text = "Dateiname (web)"
        '
        'txtswimagewebfilename6
        '
        Me.txtswimagewebfilename6.AllowDrop = True
        Me.txtswimagewebfilename6.BackColor = System.Drawing.SystemColors.Window
        Me.txtswimagewebfilename6.Location = New System.Drawing.Point(185, 219)
        Me.txtswimagewebfilename6.Name = "txtswimagewebfilename6"
        Me.txtswimagewebfilename6.Size = New System.Drawing.Size(429, 20)
        Me.txtswimagewebfilename6.TabIndex = 6
        Me.txtswimagewebfilename6.Tag = "indirekt"
        '
        'lblBildWebDateiname5
        '
        Me.lblBildWebDateiname5.BackColor = System.Drawing.Color.Transparent
        Me.lblBildWebDateiname5.ForeColor = System.Drawing.Color.Black
        Me.lblBildWebDateiname5.Location = New System.Drawing.Point(68, 128)
        Me.lblBildWebDateiname5.Name = "lblBildWebDateiname5"
        Me.lblBildWebDateiname5.Size = New System.Drawing.Size(105, 20)
        LabelStyle24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBildWebDateiname5.Style = LabelStyle24
        Me.lblBildWebDateiname5.TabIndex = 199
        Me.lblBildWebDateiname5.TabStop = False
        Me.lblBildWebDateiname5.Text = "Dateiname (web)"
        '
        'txtswimagewebfilename5
        '
        Me.txtswimagewebfilename5.AllowDrop = True
        Me.txtswimagewebfilename5.BackColor = System.Drawing.SystemColors.Window
        Me.txtswimagewebfilename5.Location = New System.Drawing.Point(185, 128)
        Me.txtswimagewebfilename5.Name = "txtswimagewebfilename5"
        Me.txtswimagewebfilename5.Size = New System.Drawing.Size(429, 20)
        Me.txtswimagewebfilename5.TabIndex = 3
        Me.txtswimagewebfilename5.Tag = "indirekt"
        '
        'lblBildWebDateiname4
        '
        Me.lblBildWebDateiname4.BackColor = System.Drawing.Color.Transparent
        Me.lblBildWebDateiname4.ForeColor = System.Drawing.Color.Black
        Me.lblBildWebDateiname4.Location = New System.Drawing.Point(68, 39)
        Me.lblBildWebDateiname4.Name = "lblBildWebDateiname4"
        Me.lblBildWebDateiname4.Size = New System.Drawing.Size(105, 20)
        LabelStyle25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBildWebDateiname4.Style = LabelStyle25
        Me.lblBildWebDateiname4.TabIndex = 197
        Me.lblBildWebDateiname4.TabStop = False
        Me.lblBildWebDateiname4.Text = "Dateiname (web)"
        '
        'txtswimagewebfilename4
        '
        Me.txtswimagewebfilename4.AllowDrop = True
        Me.txtswimagewebfilename4.BackColor = System.Drawing.SystemColors.Window
        Me.txtswimagewebfilename4.Location = New System.Drawing.Point(185, 39)
        Me.txtswimagewebfilename4.Name = "txtswimagewebfilename4"
        Me.txtswimagewebfilename4.Size = New System.Drawing.Size(429, 20)
        Me.txtswimagewebfilename4.TabIndex = 0
        Me.txtswimagewebfilename4.Tag = "indirekt"
        '
        'txtswimagename6
        '
        Me.txtswimagename6.AllowDrop = True
        Me.txtswimagename6.Location = New System.Drawing.Point(185, 245)
        Me.txtswimagename6.Name = "txtswimagename6"
        Me.txtswimagename6.Size = New System.Drawing.Size(429, 20)
        Me.txtswimagename6.TabIndex = 7
        Me.txtswimagename6.Tag = "indirekt"
        '
        'lblBild6
        '
        Me.lblBild6.BackColor = System.Drawing.Color.Transparent
        Me.lblBild6.ForeColor = System.Drawing.Color.Black
        Me.lblBild6.Location = New System.Drawing.Point(10, 193)
        Me.lblBild6.Name = "lblBild6"
        Me.lblBild6.Size = New System.Drawing.Size(52, 20)
        LabelStyle26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBild6.Style = LabelStyle26
        Me.lblBild6.TabIndex = 190
        Me.lblBild6.TabStop = False
        Me.lblBild6.Text = "Bild 6"
        '
        'txtswimagename5
        '
        Me.txtswimagename5.AllowDrop = True
        Me.txtswimagename5.Location = New System.Drawing.Point(185, 156)
        Me.txtswimagename5.Name = "txtswimagename5"
        Me.txtswimagename5.Size = New System.Drawing.Size(429, 20)
        Me.txtswimagename5.TabIndex = 4
        Me.txtswimagename5.Tag = "indirekt"
        '
        'lblBildDateiname6
        '
        Me.lblBildDateiname6.BackColor = System.Drawing.Color.Transparent
        Me.lblBildDateiname6.ForeColor = System.Drawing.Color.Black
        Me.lblBildDateiname6.Location = New System.Drawing.Point(68, 193)
        Me.lblBildDateiname6.Name = "lblBildDateiname6"
        Me.lblBildDateiname6.Size = New System.Drawing.Size(105, 20)
        LabelStyle27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBildDateiname6.Style = LabelStyle27
        Me.lblBildDateiname6.TabIndex = 191
        Me.lblBildDateiname6.TabStop = False
        Me.lblBildDateiname6.Text = "Dateiname (lokal)"
        '
        'lblBildname5
        '
        Me.lblBildname5.BackColor = System.Drawing.Color.Transparent
        Me.lblBildname5.ForeColor = System.Drawing.Color.Black
        Me.lblBildname5.Location = New System.Drawing.Point(20, 156)
        Me.lblBildname5.Name = "lblBildname5"
        Me.lblBildname5.Size = New System.Drawing.Size(89, 20)
        LabelStyle28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBildname5.Style = LabelStyle28
        Me.lblBildname5.TabIndex = 194
        Me.lblBildname5.TabStop = False
        Me.lblBildname5.Text = "Bildname"
        '
        'lblBildname6
        '
        Me.lblBildname6.BackColor = System.Drawing.Color.Transparent
        Me.lblBildname6.ForeColor = System.Drawing.Color.Black
        Me.lblBildname6.Location = New System.Drawing.Point(68, 245)
        Me.lblBildname6.Name = "lblBildname6"
        Me.lblBildname6.Size = New System.Drawing.Size(89, 20)
        LabelStyle29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBildname6.Style = LabelStyle29
        Me.lblBildname6.TabIndex = 195
        Me.lblBildname6.TabStop = False
        Me.lblBildname6.Text = "Bildname"
        '
        'txtswimagename4
        '
        Me.txtswimagename4.AllowDrop = True
        Me.txtswimagename4.Location = New System.Drawing.Point(185, 65)
        Me.txtswimagename4.Name = "txtswimagename4"
        Me.txtswimagename4.Size = New System.Drawing.Size(429, 20)
        Me.txtswimagename4.TabIndex = 1
        Me.txtswimagename4.Tag = "indirekt"
        '
        'txtswimagelocalfilename6
        '
        Me.txtswimagelocalfilename6.AllowDrop = True
        Me.txtswimagelocalfilename6.Location = New System.Drawing.Point(185, 193)
        Me.txtswimagelocalfilename6.Name = "txtswimagelocalfilename6"
        Me.txtswimagelocalfilename6.Size = New System.Drawing.Size(429, 20)
        Me.txtswimagelocalfilename6.TabIndex = 5
        Me.txtswimagelocalfilename6.Tag = "indirekt"
        '
        'lblBildname4
        '
        Me.lblBildname4.BackColor = System.Drawing.Color.Transparent
        Me.lblBildname4.ForeColor = System.Drawing.Color.Black
        Me.lblBildname4.Location = New System.Drawing.Point(68, 65)
        Me.lblBildname4.Name = "lblBildname4"
        Me.lblBildname4.Size = New System.Drawing.Size(89, 20)
        LabelStyle30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBildname4.Style = LabelStyle30
        Me.lblBildname4.TabIndex = 193
        Me.lblBildname4.TabStop = False
        Me.lblBildname4.Text = "Bildname"
        '
        'txtswimagelocalfilename4
        '
        Me.txtswimagelocalfilename4.AllowDrop = True
        Me.txtswimagelocalfilename4.BackColor = System.Drawing.SystemColors.Window
        Me.txtswimagelocalfilename4.Location = New System.Drawing.Point(185, 13)
        Me.txtswimagelocalfilename4.Name = "txtswimagelocalfilename4"
        Me.txtswimagelocalfilename4.Size = New System.Drawing.Size(429, 20)
        Me.txtswimagelocalfilename4.TabIndex = 8
        Me.txtswimagelocalfilename4.Tag = "indirekt"
        '
        'lblBild4
        '
        Me.lblBild4.BackColor = System.Drawing.Color.Transparent
        Me.lblBild4.ForeColor = System.Drawing.Color.Black
        Me.lblBild4.Location = New System.Drawing.Point(10, 13)
        Me.lblBild4.Name = "lblBild4"
        Me.lblBild4.Size = New System.Drawing.Size(52, 20)
        LabelStyle31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBild4.Style = LabelStyle31
        Me.lblBild4.TabIndex = 185
        Me.lblBild4.TabStop = False
        Me.lblBild4.Text = "Bild 4"
        '
        'lblBildDateiname4
        '
        Me.lblBildDateiname4.BackColor = System.Drawing.Color.Transparent
        Me.lblBildDateiname4.ForeColor = System.Drawing.Color.Black
        Me.lblBildDateiname4.Location = New System.Drawing.Point(68, 13)
        Me.lblBildDateiname4.Name = "lblBildDateiname4"
        Me.lblBildDateiname4.Size = New System.Drawing.Size(105, 20)
        LabelStyle32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBildDateiname4.Style = LabelStyle32
        Me.lblBildDateiname4.TabIndex = 186
        Me.lblBildDateiname4.TabStop = False
        Me.lblBildDateiname4.Text = "Dateiname (lokal)"
        '
        'lblBild5
        '
        Me.lblBild5.BackColor = System.Drawing.Color.Transparent
        Me.lblBild5.ForeColor = System.Drawing.Color.Black
        Me.lblBild5.Location = New System.Drawing.Point(10, 102)
        Me.lblBild5.Name = "lblBild5"
        Me.lblBild5.Size = New System.Drawing.Size(52, 20)
        LabelStyle33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBild5.Style = LabelStyle33
        Me.lblBild5.TabIndex = 187
        Me.lblBild5.TabStop = False
        Me.lblBild5.Text = "Bild 5"
        '
        'lblBildDateiname5
        '
        Me.lblBildDateiname5.BackColor = System.Drawing.Color.Transparent
        Me.lblBildDateiname5.ForeColor = System.Drawing.Color.Black
        Me.lblBildDateiname5.Location = New System.Drawing.Point(68, 102)
        Me.lblBildDateiname5.Name = "lblBildDateiname5"
        Me.lblBildDateiname5.Size = New System.Drawing.Size(105, 20)
        LabelStyle34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBildDateiname5.Style = LabelStyle34
        Me.lblBildDateiname5.TabIndex = 188
        Me.lblBildDateiname5.TabStop = False
        Me.lblBildDateiname5.Text = "Dateiname (lokal)"
        '
        'txtswimagelocalfilename5
        '
        Me.txtswimagelocalfilename5.AllowDrop = True
        Me.txtswimagelocalfilename5.Location = New System.Drawing.Point(185, 102)
        Me.txtswimagelocalfilename5.Name = "txtswimagelocalfilename5"
        Me.txtswimagelocalfilename5.Size = New System.Drawing.Size(429, 20)
        Me.txtswimagelocalfilename5.TabIndex = 2
        Me.txtswimagelocalfilename5.Tag = "indirekt"
        '
        'Divider3
        '
        Me.Divider3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Divider3.Location = New System.Drawing.Point(20, 182)
        Me.Divider3.Name = "Divider3"
        Me.Divider3.Size = New System.Drawing.Size(295, 5)
        Me.Divider3.Style = DividerStyle5
        Me.Divider3.TabIndex = 192
        Me.Divider3.TabStop = False
        '
        'Divider6
        '
        Me.Divider6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Divider6.Location = New System.Drawing.Point(20, 91)
        Me.Divider6.Name = "Divider6"
        Me.Divider6.Size = New System.Drawing.Size(295, 5)
        Me.Divider6.Style = DividerStyle6
        Me.Divider6.TabIndex = 189
        Me.Divider6.TabStop = False
        '
        'WebBrowser
        '
        Me.WebBrowser.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WebBrowser.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser.Location = New System.Drawing.Point(656, 458)
        Me.WebBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser.Name = "WebBrowser"
        Me.WebBrowser.ScrollBarsEnabled = False
        Me.WebBrowser.Size = New System.Drawing.Size(198, 20)
        Me.WebBrowser.TabIndex = 177
        Me.WebBrowser.Visible = False
        '
        'lblWebbrowser
        '
        Me.lblWebbrowser.BackColor = System.Drawing.Color.Transparent
        Me.lblWebbrowser.ForeColor = System.Drawing.Color.Black
        Me.lblWebbrowser.Location = New System.Drawing.Point(656, 437)
        Me.lblWebbrowser.Name = "lblWebbrowser"
        Me.lblWebbrowser.Size = New System.Drawing.Size(199, 15)
        LabelStyle35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWebbrowser.Style = LabelStyle35
        Me.lblWebbrowser.TabIndex = 178
        Me.lblWebbrowser.TabStop = False
        Me.lblWebbrowser.Text = "Webbild (Click öffnet Browser)"
        Me.lblWebbrowser.Visible = False
        '
        'chkLokalDateiBilderWieFeldliste
        '
        Me.chkLokalDateiBilderWieFeldliste.Description = Nothing
        Me.chkLokalDateiBilderWieFeldliste.Location = New System.Drawing.Point(365, 69)
        Me.chkLokalDateiBilderWieFeldliste.Name = "chkLokalDateiBilderWieFeldliste"
        Me.chkLokalDateiBilderWieFeldliste.Size = New System.Drawing.Size(284, 15)
        CheckBoxStyle6.CheckStyle = CheckSignStyle6
        CheckBoxStyle6.LabelStyle = CheckBoxLabelStyle6
        Me.chkLokalDateiBilderWieFeldliste.Style = CheckBoxStyle6
        Me.chkLokalDateiBilderWieFeldliste.TabIndex = 1
        Me.chkLokalDateiBilderWieFeldliste.Text = "Quelldateieinstellung identisch wie bei Feldliste"
        '
        'cmdFX_LL
        '
        Me.cmdFX_LL.Description = Nothing
        Me.cmdFX_LL.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdFX_LL.Image = My.Resources.Resources.FunctionHS
        Me.cmdFX_LL.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdFX_LL.Location = New System.Drawing.Point(594, 335)
        Me.cmdFX_LL.Name = "cmdFX_LL"
        Me.cmdFX_LL.Size = New System.Drawing.Size(53, 29)
        ButtonStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFX_LL.Style = ButtonStyle2
        Me.cmdFX_LL.TabIndex = 17
        '
        'cmdWebBildVorschau
        '
        Me.cmdWebBildVorschau.Description = Nothing
        Me.cmdWebBildVorschau.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdWebBildVorschau.Image = My.Resources.Resources.world
        Me.cmdWebBildVorschau.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdWebBildVorschau.Location = New System.Drawing.Point(13, 311)
        Me.cmdWebBildVorschau.Name = "cmdWebBildVorschau"
        Me.cmdWebBildVorschau.Size = New System.Drawing.Size(52, 20)
        ButtonStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdWebBildVorschau.Style = ButtonStyle3
        Me.cmdWebBildVorschau.TabIndex = 15
        Me.cmdWebBildVorschau.Visible = False
        '
        'PBoxVorschau
        '
        Me.PBoxVorschau.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PBoxVorschau.BackgroundImage = My.Resources.Resources.KeinBildLogo
        Me.PBoxVorschau.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PBoxVorschau.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PBoxVorschau.Location = New System.Drawing.Point(656, 67)
        Me.PBoxVorschau.Name = "PBoxVorschau"
        Me.PBoxVorschau.Size = New System.Drawing.Size(198, 180)
        Me.PBoxVorschau.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PBoxVorschau.TabIndex = 164
        Me.PBoxVorschau.TabStop = False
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
        'FrmEinstLiefBilder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(854, 721)
        Me.Controls.Add(Me.cmdFX_LL)
        Me.Controls.Add(Me.chkLokalDateiBilderWieFeldliste)
        Me.Controls.Add(Me.lblWebbrowser)
        Me.Controls.Add(Me.WebBrowser)
        Me.Controls.Add(Me.lblHilfe)
        Me.Controls.Add(Me.cmdWebBildVorschau)
        Me.Controls.Add(Me.TC_Bilder)
        Me.Controls.Add(Me.chkBilderNoUpdate)
        Me.Controls.Add(Me.chkBildThumbnailImmerGenerieren)
        Me.Controls.Add(Me.chkBildCheckFTPSize)
        Me.Controls.Add(Me.chkNoAbgleichBilder)
        Me.Controls.Add(Me.PBoxVorschau)
        Me.Controls.Add(Me.txtswimageordernumber)
        Me.Controls.Add(Me.lblVorschauLabel)
        Me.Controls.Add(Me.lblVorschau)
        Me.Controls.Add(Me.Divider2)
        Me.Controls.Add(Me.lblLokaldateiPreiseOrdernumber)
        Me.Controls.Add(Me.Divider1)
        Me.Controls.Add(Me.lblLOKALDATEIPREISEVar)
        Me.Controls.Add(Me.ComboLOKALDATEIBilderVAR)
        Me.Controls.Add(Me.lblLOKALDATEIPREISEQUOTE)
        Me.Controls.Add(Me.txtLOKALDATEIBilderQUOTE)
        Me.Controls.Add(Me.lblLOKALDATEIPREISECode)
        Me.Controls.Add(Me.ComboLOKALDATEIBilderCode)
        Me.Controls.Add(Me.lblLOKALDATEIPREISETRENNER)
        Me.Controls.Add(Me.lblLokaldateiPreiseTyp)
        Me.Controls.Add(Me.chkLokaldateiBilderHasHeader)
        Me.Controls.Add(Me.cmdPreislisteVorschau)
        Me.Controls.Add(Me.txtLOKALDATEIBilderTRENNER)
        Me.Controls.Add(Me.ComboLokaldateiBilderTyp)
        Me.Controls.Add(Me.lblLokaldateiPreise)
        Me.Controls.Add(Me.cmdLokaldateiBilder)
        Me.Controls.Add(Me.txtLokaldateiBilder)
        Me.Controls.Add(Me.lblHinweis)
        Me.Name = "FrmEinstLiefBilder"
        Me.Text = "Lieferant - Bilder"
        CType(Me.lblHinweis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLokaldateiPreise, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdLokaldateiBilder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLokaldateiBilder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLOKALDATEIPREISEVar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboLOKALDATEIBilderVAR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLOKALDATEIPREISEQUOTE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLOKALDATEIBilderQUOTE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLOKALDATEIPREISECode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboLOKALDATEIBilderCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLOKALDATEIPREISETRENNER, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLokaldateiPreiseTyp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLOKALDATEIBilderTRENNER, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboLokaldateiBilderTyp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLokaldateiPreiseOrdernumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblHilfe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblVorschauLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblBild1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblBildDateiname1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblBildDateiname2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblBild2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblBildDateiname3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblBild3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblBildname1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblBildname3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TC_Bilder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TC_Bilder.ResumeLayout(False)
        Me.TP_Bild1_3.ResumeLayout(False)
        Me.TP_Bild1_3.PerformLayout()
        CType(Me.lblBildWebDateiname3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblBildWebDateiname2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblBildWebDateiname1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblBildname2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TP_Bild4_6.ResumeLayout(False)
        Me.TP_Bild4_6.PerformLayout()
        CType(Me.lblBildWebDateiname6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblBildWebDateiname5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblBildWebDateiname4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblBild6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblBildDateiname6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblBildname5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblBildname6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblBildname4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblBild4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblBildDateiname4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblBild5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblBildDateiname5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblWebbrowser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdFX_LL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdWebBildVorschau, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBoxVorschau, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdPreislisteVorschau, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ControlHighlight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
