<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEinstLiefDokumente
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
        Dim LabelStyle13 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim DividerStyle3 As PureComponents.EntrySet.Controls.DividerStyle = New PureComponents.EntrySet.Controls.DividerStyle()
        Dim DividerStyle4 As PureComponents.EntrySet.Controls.DividerStyle = New PureComponents.EntrySet.Controls.DividerStyle()
        Dim LabelStyle14 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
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
        Dim TabControlStyle1 As PureComponents.EntrySet.Controls.TabControlStyle = New PureComponents.EntrySet.Controls.TabControlStyle()
        Dim TabButtonStyle1 As PureComponents.EntrySet.Controls.TabButtonStyle = New PureComponents.EntrySet.Controls.TabButtonStyle()
        Dim TabControlStyle2 As PureComponents.EntrySet.Controls.TabControlStyle = New PureComponents.EntrySet.Controls.TabControlStyle()
        Dim TabButtonStyle2 As PureComponents.EntrySet.Controls.TabButtonStyle = New PureComponents.EntrySet.Controls.TabButtonStyle()
        Dim LabelStyle17 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle18 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim TabControlStyle3 As PureComponents.EntrySet.Controls.TabControlStyle = New PureComponents.EntrySet.Controls.TabControlStyle()
        Dim TabButtonStyle3 As PureComponents.EntrySet.Controls.TabButtonStyle = New PureComponents.EntrySet.Controls.TabButtonStyle()
        Dim LabelStyle19 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle20 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle21 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle22 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle23 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim DividerStyle5 As PureComponents.EntrySet.Controls.DividerStyle = New PureComponents.EntrySet.Controls.DividerStyle()
        Dim LabelStyle24 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle25 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle26 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim CheckBoxStyle5 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle5 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle5 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim ButtonStyle2 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim ButtonStyle3 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim ButtonStyle4 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Me.lblHinweis = New PureComponents.EntrySet.Controls.Label()
        Me.lblLokaldateiPreise = New PureComponents.EntrySet.Controls.Label()
        Me.cmdLokaldateiDokumente = New PureComponents.EntrySet.Controls.Button()
        Me.txtLokaldateiDokumente = New PureComponents.EntrySet.Controls.EditBox()
        Me.lblLOKALDATEIPREISEVar = New PureComponents.EntrySet.Controls.Label()
        Me.ComboLOKALDATEIDokumenteVAR = New PureComponents.EntrySet.Controls.ComboBox()
        Me.lblLOKALDATEIPREISEQUOTE = New PureComponents.EntrySet.Controls.Label()
        Me.txtLOKALDATEIDokumenteQUOTE = New PureComponents.EntrySet.Controls.EditBox()
        Me.lblLOKALDATEIPREISECode = New PureComponents.EntrySet.Controls.Label()
        Me.ComboLOKALDATEIDokumenteCode = New PureComponents.EntrySet.Controls.ComboBox()
        Me.lblLOKALDATEIPREISETRENNER = New PureComponents.EntrySet.Controls.Label()
        Me.lblLokaldateiPreiseTyp = New PureComponents.EntrySet.Controls.Label()
        Me.chkLokaldateiDokumenteHasHeader = New PureComponents.EntrySet.Controls.CheckBox()
        Me.txtLOKALDATEIDokumenteTRENNER = New PureComponents.EntrySet.Controls.EditBox()
        Me.ComboLokaldateiDokumenteTyp = New PureComponents.EntrySet.Controls.ComboBox()
        Me.Divider1 = New PureComponents.EntrySet.Controls.Divider()
        Me.lblLokaldateiPreiseOrdernumber = New PureComponents.EntrySet.Controls.Label()
        Me.Divider2 = New PureComponents.EntrySet.Controls.Divider()
        Me.txtswfilelocalfilename1 = New System.Windows.Forms.TextBox()
        Me.lblVorschau = New System.Windows.Forms.Label()
        Me.lblHilfe = New PureComponents.EntrySet.Controls.Label()
        Me.lblVorschauLabel = New PureComponents.EntrySet.Controls.Label()
        Me.txtswfileordernumber = New System.Windows.Forms.TextBox()
        Me.lblDokument1 = New PureComponents.EntrySet.Controls.Label()
        Me.lblDokumentDateiname1 = New PureComponents.EntrySet.Controls.Label()
        Me.lblDokumentName1 = New PureComponents.EntrySet.Controls.Label()
        Me.txtswfilename1 = New System.Windows.Forms.TextBox()
        Me.Divider3 = New PureComponents.EntrySet.Controls.Divider()
        Me.Divider4 = New PureComponents.EntrySet.Controls.Divider()
        Me.txtswfilename2 = New System.Windows.Forms.TextBox()
        Me.lblDokumentName2 = New PureComponents.EntrySet.Controls.Label()
        Me.lblDokumentDateiname2 = New PureComponents.EntrySet.Controls.Label()
        Me.lblDokument2 = New PureComponents.EntrySet.Controls.Label()
        Me.txtswfilelocalfilename2 = New System.Windows.Forms.TextBox()
        Me.chkNoAbgleichDokumente = New PureComponents.EntrySet.Controls.CheckBox()
        Me.chkDokumentCheckFTPSize = New PureComponents.EntrySet.Controls.CheckBox()
        Me.chkDokumenteNoUpdate = New PureComponents.EntrySet.Controls.CheckBox()
        Me.TC_Dok = New PureComponents.EntrySet.Controls.TabControl()
        Me.TP_DOK1_2 = New PureComponents.EntrySet.Controls.TabPage()
        Me.lblDokumentwebdateiname2 = New PureComponents.EntrySet.Controls.Label()
        Me.txtswfilewebfilename2 = New System.Windows.Forms.TextBox()
        Me.lblDokumentwebdateiname1 = New PureComponents.EntrySet.Controls.Label()
        Me.txtswfilewebfilename1 = New System.Windows.Forms.TextBox()
        Me.TP_Dok3_4 = New PureComponents.EntrySet.Controls.TabPage()
        Me.lblDokumentwebDateiname4 = New PureComponents.EntrySet.Controls.Label()
        Me.txtswfilewebfilename4 = New System.Windows.Forms.TextBox()
        Me.lblDokumentwebDateiname3 = New PureComponents.EntrySet.Controls.Label()
        Me.txtswfilewebfilename3 = New System.Windows.Forms.TextBox()
        Me.txtswfilename4 = New System.Windows.Forms.TextBox()
        Me.txtswfilelocalfilename3 = New System.Windows.Forms.TextBox()
        Me.lblDokument3 = New PureComponents.EntrySet.Controls.Label()
        Me.lblDokumentDateiname3 = New PureComponents.EntrySet.Controls.Label()
        Me.lblDokumentName3 = New PureComponents.EntrySet.Controls.Label()
        Me.txtswfilename3 = New System.Windows.Forms.TextBox()
        Me.txtswfilelocalfilename4 = New System.Windows.Forms.TextBox()
        Me.Divider5 = New PureComponents.EntrySet.Controls.Divider()
        Me.lblDokument4 = New PureComponents.EntrySet.Controls.Label()
        Me.lblDokumentDateiname4 = New PureComponents.EntrySet.Controls.Label()
        Me.lblDokumentName4 = New PureComponents.EntrySet.Controls.Label()
        Me.chkLokalDateiDokumenteWieFeldliste = New PureComponents.EntrySet.Controls.CheckBox()
        Me.cmdFX_LL = New PureComponents.EntrySet.Controls.Button()
        Me.PBoxVorschau = New System.Windows.Forms.PictureBox()
        Me.cmdDokumentLink = New PureComponents.EntrySet.Controls.Button()
        Me.cmdPreislisteVorschau = New PureComponents.EntrySet.Controls.Button()
        Me.ControlHighlight = New PureComponents.EntrySet.Controls.ControlHighlight()
        CType(Me.lblHinweis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLokaldateiPreise, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdLokaldateiDokumente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLokaldateiDokumente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLOKALDATEIPREISEVar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboLOKALDATEIDokumenteVAR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLOKALDATEIPREISEQUOTE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLOKALDATEIDokumenteQUOTE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLOKALDATEIPREISECode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboLOKALDATEIDokumenteCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLOKALDATEIPREISETRENNER, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLokaldateiPreiseTyp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLOKALDATEIDokumenteTRENNER, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboLokaldateiDokumenteTyp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLokaldateiPreiseOrdernumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblHilfe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblVorschauLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDokument1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDokumentDateiname1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDokumentName1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDokumentName2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDokumentDateiname2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDokument2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TC_Dok, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TC_Dok.SuspendLayout()
        Me.TP_DOK1_2.SuspendLayout()
        CType(Me.lblDokumentwebdateiname2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDokumentwebdateiname1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TP_Dok3_4.SuspendLayout()
        CType(Me.lblDokumentwebDateiname4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDokumentwebDateiname3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDokument3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDokumentDateiname3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDokumentName3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDokument4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDokumentDateiname4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDokumentName4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdFX_LL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBoxVorschau, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdDokumentLink, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.lblHinweis.Size = New System.Drawing.Size(916, 44)
        LabelStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        LabelStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHinweis.Style = LabelStyle1
        Me.lblHinweis.TabIndex = 2
        Me.lblHinweis.TabStop = False
        Me.lblHinweis.Text = "Einstellungen für die lokale Preisdatei für Dokumente dieses Lieferanten"
        '
        'lblLokaldateiPreise
        '
        Me.lblLokaldateiPreise.BackColor = System.Drawing.Color.Transparent
        Me.lblLokaldateiPreise.ForeColor = System.Drawing.Color.Black
        Me.lblLokaldateiPreise.Location = New System.Drawing.Point(12, 91)
        Me.lblLokaldateiPreise.Name = "lblLokaldateiPreise"
        Me.lblLokaldateiPreise.Size = New System.Drawing.Size(198, 17)
        LabelStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLokaldateiPreise.Style = LabelStyle2
        Me.lblLokaldateiPreise.TabIndex = 18
        Me.lblLokaldateiPreise.TabStop = False
        Me.lblLokaldateiPreise.Text = "lokale Preislistendatei für Dokumente"
        '
        'cmdLokaldateiDokumente
        '
        Me.cmdLokaldateiDokumente.Description = Nothing
        Me.cmdLokaldateiDokumente.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdLokaldateiDokumente.Location = New System.Drawing.Point(629, 90)
        Me.cmdLokaldateiDokumente.Name = "cmdLokaldateiDokumente"
        Me.cmdLokaldateiDokumente.Size = New System.Drawing.Size(20, 20)
        ButtonStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLokaldateiDokumente.Style = ButtonStyle1
        Me.cmdLokaldateiDokumente.TabIndex = 3
        Me.cmdLokaldateiDokumente.Text = "..."
        '
        'txtLokaldateiDokumente
        '
        Me.txtLokaldateiDokumente.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtLokaldateiDokumente.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtLokaldateiDokumente.Description = Nothing
        Me.txtLokaldateiDokumente.HintText = ""
        Me.txtLokaldateiDokumente.LeftMark.Style = MarkStyle1
        Me.txtLokaldateiDokumente.Location = New System.Drawing.Point(216, 90)
        Me.txtLokaldateiDokumente.Name = "txtLokaldateiDokumente"
        Me.txtLokaldateiDokumente.RightMark.Style = MarkStyle2
        ScreenTip1.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip1.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip1.FadeColor = System.Drawing.Color.White
        ScreenTip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip1.ForeColor = System.Drawing.Color.Black
        Me.txtLokaldateiDokumente.ScreenTip = ScreenTip1
        Me.txtLokaldateiDokumente.Size = New System.Drawing.Size(407, 20)
        Me.txtLokaldateiDokumente.StickyLabel = StickyLabel1
        EditBoxStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle1.FadeColor = System.Drawing.Color.White
        EditBoxStyle1.ProgressStyle = ControlProgressStyle1
        Me.txtLokaldateiDokumente.Style = EditBoxStyle1
        Me.txtLokaldateiDokumente.TabIndex = 2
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
        'ComboLOKALDATEIDokumenteVAR
        '
        Me.ComboLOKALDATEIDokumenteVAR.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.ComboLOKALDATEIDokumenteVAR.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.ComboLOKALDATEIDokumenteVAR.Description = Nothing
        Me.ComboLOKALDATEIDokumenteVAR.DropDownVisibleItems = 3
        Me.ComboLOKALDATEIDokumenteVAR.Items.Add("Var 1")
        Me.ComboLOKALDATEIDokumenteVAR.Items.Add("Var 2")
        Mark1.Style = MarkStyle3
        Me.ComboLOKALDATEIDokumenteVAR.LeftMark = Mark1
        Me.ComboLOKALDATEIDokumenteVAR.Location = New System.Drawing.Point(470, 138)
        Me.ComboLOKALDATEIDokumenteVAR.Name = "ComboLOKALDATEIDokumenteVAR"
        Mark2.Style = MarkStyle4
        Me.ComboLOKALDATEIDokumenteVAR.RightMark = Mark2
        ScreenTip2.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip2.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip2.FadeColor = System.Drawing.Color.White
        ScreenTip2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip2.ForeColor = System.Drawing.Color.Black
        Me.ComboLOKALDATEIDokumenteVAR.ScreenTip = ScreenTip2
        Me.ComboLOKALDATEIDokumenteVAR.Size = New System.Drawing.Size(72, 20)
        Me.ComboLOKALDATEIDokumenteVAR.StickyLabel = StickyLabel2
        ComboBoxStyleList1.ItemStyle = ComboBoxStyleListItem1
        ComboBoxStyle1.ListStyle = ComboBoxStyleList1
        ControlProgressStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle2.FadeColor = System.Drawing.Color.White
        ComboBoxStyle1.ProgressStyle = ControlProgressStyle2
        Me.ComboLOKALDATEIDokumenteVAR.Style = ComboBoxStyle1
        Me.ComboLOKALDATEIDokumenteVAR.TabIndex = 9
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
        'txtLOKALDATEIDokumenteQUOTE
        '
        Me.txtLOKALDATEIDokumenteQUOTE.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtLOKALDATEIDokumenteQUOTE.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtLOKALDATEIDokumenteQUOTE.Description = Nothing
        Me.txtLOKALDATEIDokumenteQUOTE.HintText = ""
        Me.txtLOKALDATEIDokumenteQUOTE.LeftMark.Style = MarkStyle5
        Me.txtLOKALDATEIDokumenteQUOTE.Location = New System.Drawing.Point(266, 138)
        Me.txtLOKALDATEIDokumenteQUOTE.Name = "txtLOKALDATEIDokumenteQUOTE"
        Me.txtLOKALDATEIDokumenteQUOTE.RightMark.Style = MarkStyle6
        ScreenTip3.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip3.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip3.FadeColor = System.Drawing.Color.White
        ScreenTip3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip3.ForeColor = System.Drawing.Color.Black
        Me.txtLOKALDATEIDokumenteQUOTE.ScreenTip = ScreenTip3
        Me.txtLOKALDATEIDokumenteQUOTE.Size = New System.Drawing.Size(90, 20)
        Me.txtLOKALDATEIDokumenteQUOTE.StickyLabel = StickyLabel3
        EditBoxStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle3.FadeColor = System.Drawing.Color.White
        EditBoxStyle2.ProgressStyle = ControlProgressStyle3
        Me.txtLOKALDATEIDokumenteQUOTE.Style = EditBoxStyle2
        Me.txtLOKALDATEIDokumenteQUOTE.TabIndex = 7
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
        'ComboLOKALDATEIDokumenteCode
        '
        Me.ComboLOKALDATEIDokumenteCode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.ComboLOKALDATEIDokumenteCode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.ComboLOKALDATEIDokumenteCode.Description = Nothing
        Mark3.Style = MarkStyle7
        Me.ComboLOKALDATEIDokumenteCode.LeftMark = Mark3
        Me.ComboLOKALDATEIDokumenteCode.Location = New System.Drawing.Point(362, 138)
        Me.ComboLOKALDATEIDokumenteCode.Name = "ComboLOKALDATEIDokumenteCode"
        Mark4.Style = MarkStyle8
        Me.ComboLOKALDATEIDokumenteCode.RightMark = Mark4
        ScreenTip4.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip4.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip4.FadeColor = System.Drawing.Color.White
        ScreenTip4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip4.ForeColor = System.Drawing.Color.Black
        Me.ComboLOKALDATEIDokumenteCode.ScreenTip = ScreenTip4
        Me.ComboLOKALDATEIDokumenteCode.Size = New System.Drawing.Size(102, 20)
        Me.ComboLOKALDATEIDokumenteCode.StickyLabel = StickyLabel4
        ComboBoxStyleList2.ItemStyle = ComboBoxStyleListItem2
        ComboBoxStyle2.ListStyle = ComboBoxStyleList2
        ControlProgressStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle4.FadeColor = System.Drawing.Color.White
        ComboBoxStyle2.ProgressStyle = ControlProgressStyle4
        Me.ComboLOKALDATEIDokumenteCode.Style = ComboBoxStyle2
        Me.ComboLOKALDATEIDokumenteCode.TabIndex = 8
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
        'chkLokaldateiDokumenteHasHeader
        '
        Me.chkLokaldateiDokumenteHasHeader.Description = Nothing
        Me.chkLokaldateiDokumenteHasHeader.Location = New System.Drawing.Point(178, 138)
        Me.chkLokaldateiDokumenteHasHeader.Name = "chkLokaldateiDokumenteHasHeader"
        Me.chkLokaldateiDokumenteHasHeader.Size = New System.Drawing.Size(82, 20)
        CheckBoxStyle1.CheckStyle = CheckSignStyle1
        CheckBoxStyle1.LabelStyle = CheckBoxLabelStyle1
        Me.chkLokaldateiDokumenteHasHeader.Style = CheckBoxStyle1
        Me.chkLokaldateiDokumenteHasHeader.TabIndex = 6
        Me.chkLokaldateiDokumenteHasHeader.Text = "Kopfzeile?"
        '
        'txtLOKALDATEIDokumenteTRENNER
        '
        Me.txtLOKALDATEIDokumenteTRENNER.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtLOKALDATEIDokumenteTRENNER.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtLOKALDATEIDokumenteTRENNER.Description = Nothing
        Me.txtLOKALDATEIDokumenteTRENNER.HintText = ""
        Me.txtLOKALDATEIDokumenteTRENNER.LeftMark.Style = MarkStyle9
        Me.txtLOKALDATEIDokumenteTRENNER.Location = New System.Drawing.Point(92, 138)
        Me.txtLOKALDATEIDokumenteTRENNER.Name = "txtLOKALDATEIDokumenteTRENNER"
        Me.txtLOKALDATEIDokumenteTRENNER.RightMark.Style = MarkStyle10
        ScreenTip5.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip5.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip5.FadeColor = System.Drawing.Color.White
        ScreenTip5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip5.ForeColor = System.Drawing.Color.Black
        Me.txtLOKALDATEIDokumenteTRENNER.ScreenTip = ScreenTip5
        Me.txtLOKALDATEIDokumenteTRENNER.Size = New System.Drawing.Size(80, 20)
        Me.txtLOKALDATEIDokumenteTRENNER.StickyLabel = StickyLabel5
        EditBoxStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle5.FadeColor = System.Drawing.Color.White
        EditBoxStyle3.ProgressStyle = ControlProgressStyle5
        Me.txtLOKALDATEIDokumenteTRENNER.Style = EditBoxStyle3
        Me.txtLOKALDATEIDokumenteTRENNER.TabIndex = 5
        '
        'ComboLokaldateiDokumenteTyp
        '
        Me.ComboLokaldateiDokumenteTyp.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.ComboLokaldateiDokumenteTyp.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.ComboLokaldateiDokumenteTyp.Description = Nothing
        Mark5.Style = MarkStyle11
        Me.ComboLokaldateiDokumenteTyp.LeftMark = Mark5
        Me.ComboLokaldateiDokumenteTyp.Location = New System.Drawing.Point(12, 138)
        Me.ComboLokaldateiDokumenteTyp.Name = "ComboLokaldateiDokumenteTyp"
        Mark6.Style = MarkStyle12
        Me.ComboLokaldateiDokumenteTyp.RightMark = Mark6
        ScreenTip6.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip6.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip6.FadeColor = System.Drawing.Color.White
        ScreenTip6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip6.ForeColor = System.Drawing.Color.Black
        Me.ComboLokaldateiDokumenteTyp.ScreenTip = ScreenTip6
        Me.ComboLokaldateiDokumenteTyp.Size = New System.Drawing.Size(74, 20)
        Me.ComboLokaldateiDokumenteTyp.StickyLabel = StickyLabel6
        ComboBoxStyleList3.ItemStyle = ComboBoxStyleListItem3
        ComboBoxStyle3.ListStyle = ComboBoxStyleList3
        ControlProgressStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle6.FadeColor = System.Drawing.Color.White
        ComboBoxStyle3.ProgressStyle = ControlProgressStyle6
        Me.ComboLokaldateiDokumenteTyp.Style = ComboBoxStyle3
        Me.ComboLokaldateiDokumenteTyp.TabIndex = 4
        '
        'Divider1
        '
        Me.Divider1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Divider1.Location = New System.Drawing.Point(12, 164)
        Me.Divider1.Name = "Divider1"
        Me.Divider1.Size = New System.Drawing.Size(916, 10)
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
        Me.Divider2.Location = New System.Drawing.Point(12, 204)
        Me.Divider2.Name = "Divider2"
        Me.Divider2.Size = New System.Drawing.Size(916, 10)
        Me.Divider2.Style = DividerStyle2
        Me.Divider2.TabIndex = 68
        Me.Divider2.TabStop = False
        '
        'txtswfilelocalfilename1
        '
        Me.txtswfilelocalfilename1.AllowDrop = True
        Me.txtswfilelocalfilename1.BackColor = System.Drawing.Color.LightGreen
        Me.txtswfilelocalfilename1.Location = New System.Drawing.Point(185, 13)
        Me.txtswfilelocalfilename1.Name = "txtswfilelocalfilename1"
        Me.txtswfilelocalfilename1.Size = New System.Drawing.Size(429, 20)
        Me.txtswfilelocalfilename1.TabIndex = 0
        Me.txtswfilelocalfilename1.Tag = "indirekt"
        '
        'lblVorschau
        '
        Me.lblVorschau.BackColor = System.Drawing.Color.Pink
        Me.lblVorschau.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblVorschau.Location = New System.Drawing.Point(80, 273)
        Me.lblVorschau.Name = "lblVorschau"
        Me.lblVorschau.Size = New System.Drawing.Size(543, 40)
        Me.lblVorschau.TabIndex = 14
        Me.lblVorschau.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblVorschau.Visible = False
        '
        'lblHilfe
        '
        Me.lblHilfe.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHilfe.BackColor = System.Drawing.Color.Transparent
        Me.lblHilfe.ForeColor = System.Drawing.Color.Black
        Me.lblHilfe.Location = New System.Drawing.Point(655, 172)
        Me.lblHilfe.Name = "lblHilfe"
        Me.lblHilfe.Size = New System.Drawing.Size(273, 299)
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
        Me.lblVorschauLabel.Location = New System.Drawing.Point(12, 276)
        Me.lblVorschauLabel.Name = "lblVorschauLabel"
        Me.lblVorschauLabel.Size = New System.Drawing.Size(62, 20)
        LabelStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVorschauLabel.Style = LabelStyle10
        Me.lblVorschauLabel.TabIndex = 118
        Me.lblVorschauLabel.TabStop = False
        Me.lblVorschauLabel.Text = "Vorschau"
        '
        'txtswfileordernumber
        '
        Me.txtswfileordernumber.AllowDrop = True
        Me.txtswfileordernumber.Location = New System.Drawing.Point(266, 180)
        Me.txtswfileordernumber.Name = "txtswfileordernumber"
        Me.txtswfileordernumber.Size = New System.Drawing.Size(198, 20)
        Me.txtswfileordernumber.TabIndex = 11
        Me.txtswfileordernumber.Tag = "indirekt"
        '
        'lblDokument1
        '
        Me.lblDokument1.BackColor = System.Drawing.Color.Transparent
        Me.lblDokument1.ForeColor = System.Drawing.Color.Black
        Me.lblDokument1.Location = New System.Drawing.Point(10, 13)
        Me.lblDokument1.Name = "lblDokument1"
        Me.lblDokument1.Size = New System.Drawing.Size(52, 20)
        LabelStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDokument1.Style = LabelStyle11
        Me.lblDokument1.TabIndex = 123
        Me.lblDokument1.TabStop = False
        Me.lblDokument1.Text = "Dok. 1"
        '
        'lblDokumentDateiname1
        '
        Me.lblDokumentDateiname1.BackColor = System.Drawing.Color.Transparent
        Me.lblDokumentDateiname1.ForeColor = System.Drawing.Color.Black
        Me.lblDokumentDateiname1.Location = New System.Drawing.Point(68, 13)
        Me.lblDokumentDateiname1.Name = "lblDokumentDateiname1"
        Me.lblDokumentDateiname1.Size = New System.Drawing.Size(105, 20)
        LabelStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDokumentDateiname1.Style = LabelStyle12
        Me.lblDokumentDateiname1.TabIndex = 124
        Me.lblDokumentDateiname1.TabStop = False
        Me.lblDokumentDateiname1.Text = "Dateiname (lokal)"
        '
        'lblDokumentName1
        '
        Me.lblDokumentName1.BackColor = System.Drawing.Color.Transparent
        Me.lblDokumentName1.ForeColor = System.Drawing.Color.Black
        Me.lblDokumentName1.Location = New System.Drawing.Point(68, 65)
        Me.lblDokumentName1.Name = "lblDokumentName1"
        Me.lblDokumentName1.Size = New System.Drawing.Size(105, 20)
        LabelStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDokumentName1.Style = LabelStyle13
        Me.lblDokumentName1.TabIndex = 126
        Me.lblDokumentName1.TabStop = False
        Me.lblDokumentName1.Text = "DokName"
        '
        'txtswfilename1
        '
        Me.txtswfilename1.AllowDrop = True
        Me.txtswfilename1.Location = New System.Drawing.Point(185, 65)
        Me.txtswfilename1.Name = "txtswfilename1"
        Me.txtswfilename1.Size = New System.Drawing.Size(429, 20)
        Me.txtswfilename1.TabIndex = 2
        Me.txtswfilename1.Tag = "indirekt"
        '
        'Divider3
        '
        Me.Divider3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Divider3.Location = New System.Drawing.Point(12, 315)
        Me.Divider3.Name = "Divider3"
        Me.Divider3.Size = New System.Drawing.Size(916, 10)
        Me.Divider3.Style = DividerStyle3
        Me.Divider3.TabIndex = 128
        Me.Divider3.TabStop = False
        '
        'Divider4
        '
        Me.Divider4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Divider4.Location = New System.Drawing.Point(20, 91)
        Me.Divider4.Name = "Divider4"
        Me.Divider4.Size = New System.Drawing.Size(258, 5)
        Me.Divider4.Style = DividerStyle4
        Me.Divider4.TabIndex = 135
        Me.Divider4.TabStop = False
        '
        'txtswfilename2
        '
        Me.txtswfilename2.AllowDrop = True
        Me.txtswfilename2.Location = New System.Drawing.Point(185, 156)
        Me.txtswfilename2.Name = "txtswfilename2"
        Me.txtswfilename2.Size = New System.Drawing.Size(429, 20)
        Me.txtswfilename2.TabIndex = 5
        Me.txtswfilename2.Tag = "indirekt"
        '
        'lblDokumentName2
        '
        Me.lblDokumentName2.BackColor = System.Drawing.Color.Transparent
        Me.lblDokumentName2.ForeColor = System.Drawing.Color.Black
        Me.lblDokumentName2.Location = New System.Drawing.Point(68, 156)
        Me.lblDokumentName2.Name = "lblDokumentName2"
        Me.lblDokumentName2.Size = New System.Drawing.Size(105, 20)
        LabelStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDokumentName2.Style = LabelStyle14
        Me.lblDokumentName2.TabIndex = 133
        Me.lblDokumentName2.TabStop = False
        Me.lblDokumentName2.Text = "DokName"
        '
        'lblDokumentDateiname2
        '
        Me.lblDokumentDateiname2.BackColor = System.Drawing.Color.Transparent
        Me.lblDokumentDateiname2.ForeColor = System.Drawing.Color.Black
        Me.lblDokumentDateiname2.Location = New System.Drawing.Point(68, 102)
        Me.lblDokumentDateiname2.Name = "lblDokumentDateiname2"
        Me.lblDokumentDateiname2.Size = New System.Drawing.Size(105, 20)
        LabelStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDokumentDateiname2.Style = LabelStyle15
        Me.lblDokumentDateiname2.TabIndex = 131
        Me.lblDokumentDateiname2.TabStop = False
        Me.lblDokumentDateiname2.Text = "Dateiname (lokal)"
        '
        'lblDokument2
        '
        Me.lblDokument2.BackColor = System.Drawing.Color.Transparent
        Me.lblDokument2.ForeColor = System.Drawing.Color.Black
        Me.lblDokument2.Location = New System.Drawing.Point(10, 102)
        Me.lblDokument2.Name = "lblDokument2"
        Me.lblDokument2.Size = New System.Drawing.Size(52, 20)
        LabelStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDokument2.Style = LabelStyle16
        Me.lblDokument2.TabIndex = 130
        Me.lblDokument2.TabStop = False
        Me.lblDokument2.Text = "Dok. 2"
        '
        'txtswfilelocalfilename2
        '
        Me.txtswfilelocalfilename2.AllowDrop = True
        Me.txtswfilelocalfilename2.Location = New System.Drawing.Point(185, 102)
        Me.txtswfilelocalfilename2.Name = "txtswfilelocalfilename2"
        Me.txtswfilelocalfilename2.Size = New System.Drawing.Size(429, 20)
        Me.txtswfilelocalfilename2.TabIndex = 3
        Me.txtswfilelocalfilename2.Tag = "indirekt"
        '
        'chkNoAbgleichDokumente
        '
        Me.chkNoAbgleichDokumente.Description = Nothing
        Me.chkNoAbgleichDokumente.Location = New System.Drawing.Point(12, 67)
        Me.chkNoAbgleichDokumente.Name = "chkNoAbgleichDokumente"
        Me.chkNoAbgleichDokumente.Size = New System.Drawing.Size(313, 17)
        CheckBoxStyle2.CheckStyle = CheckSignStyle2
        CheckBoxLabelStyle2.BackColor = System.Drawing.Color.Empty
        CheckBoxLabelStyle2.BorderStyle = CType(1, PureComponents.EntrySet.BorderStyle)
        CheckBoxStyle2.LabelStyle = CheckBoxLabelStyle2
        Me.chkNoAbgleichDokumente.Style = CheckBoxStyle2
        Me.chkNoAbgleichDokumente.TabIndex = 0
        Me.chkNoAbgleichDokumente.Text = "Grundsätzlich KEINE Dokumente von diesem Lieferant abgleichen"
        '
        'chkDokumentCheckFTPSize
        '
        Me.chkDokumentCheckFTPSize.Description = Nothing
        Me.chkDokumentCheckFTPSize.Location = New System.Drawing.Point(12, 220)
        Me.chkDokumentCheckFTPSize.Name = "chkDokumentCheckFTPSize"
        Me.chkDokumentCheckFTPSize.Size = New System.Drawing.Size(611, 20)
        CheckBoxStyle3.CheckStyle = CheckSignStyle3
        CheckBoxStyle3.LabelStyle = CheckBoxLabelStyle3
        Me.chkDokumentCheckFTPSize.Style = CheckBoxStyle3
        Me.chkDokumentCheckFTPSize.TabIndex = 12
        Me.chkDokumentCheckFTPSize.Text = "Dokumentgröße nicht nur über Datenbank gegenprüfen sondern auch FTP-Dateigröße a" & _
    "bfragen (dauert länger)"
        '
        'chkDokumenteNoUpdate
        '
        Me.chkDokumenteNoUpdate.Description = Nothing
        Me.chkDokumenteNoUpdate.Location = New System.Drawing.Point(12, 246)
        Me.chkDokumenteNoUpdate.Name = "chkDokumenteNoUpdate"
        Me.chkDokumenteNoUpdate.Size = New System.Drawing.Size(344, 20)
        CheckBoxStyle4.CheckStyle = CheckSignStyle4
        CheckBoxStyle4.LabelStyle = CheckBoxLabelStyle4
        Me.chkDokumenteNoUpdate.Style = CheckBoxStyle4
        Me.chkDokumenteNoUpdate.TabIndex = 13
        Me.chkDokumenteNoUpdate.Text = "Dokumente bei Artikeländerungen niemals aktualisieren"
        '
        'TC_Dok
        '
        Me.TC_Dok.Controls.Add(Me.TP_DOK1_2)
        Me.TC_Dok.Location = New System.Drawing.Point(12, 331)
        Me.TC_Dok.Name = "TC_Dok"
        Me.TC_Dok.Pages.AddRange(New PureComponents.EntrySet.Controls.TabPage() {Me.TP_DOK1_2, Me.TP_Dok3_4})
        Me.TC_Dok.Size = New System.Drawing.Size(637, 218)
        TabControlStyle1.TabButtonStyle = TabButtonStyle1
        Me.TC_Dok.Style = TabControlStyle1
        Me.TC_Dok.TabIndex = 16
        '
        'TP_DOK1_2
        '
        Me.TP_DOK1_2.Controls.Add(Me.lblDokumentwebdateiname2)
        Me.TP_DOK1_2.Controls.Add(Me.txtswfilewebfilename2)
        Me.TP_DOK1_2.Controls.Add(Me.lblDokumentwebdateiname1)
        Me.TP_DOK1_2.Controls.Add(Me.txtswfilewebfilename1)
        Me.TP_DOK1_2.Controls.Add(Me.txtswfilename2)
        Me.TP_DOK1_2.Controls.Add(Me.txtswfilelocalfilename1)
        Me.TP_DOK1_2.Controls.Add(Me.lblDokument1)
        Me.TP_DOK1_2.Controls.Add(Me.lblDokumentDateiname1)
        Me.TP_DOK1_2.Controls.Add(Me.lblDokumentName1)
        Me.TP_DOK1_2.Controls.Add(Me.txtswfilename1)
        Me.TP_DOK1_2.Controls.Add(Me.txtswfilelocalfilename2)
        Me.TP_DOK1_2.Controls.Add(Me.Divider4)
        Me.TP_DOK1_2.Controls.Add(Me.lblDokument2)
        Me.TP_DOK1_2.Controls.Add(Me.lblDokumentDateiname2)
        Me.TP_DOK1_2.Controls.Add(Me.lblDokumentName2)
        Me.TP_DOK1_2.Location = New System.Drawing.Point(1, 22)
        Me.TP_DOK1_2.Name = "TP_DOK1_2"
        Me.TP_DOK1_2.Size = New System.Drawing.Size(635, 195)
        TabControlStyle2.TabButtonStyle = TabButtonStyle2
        Me.TP_DOK1_2.Style = TabControlStyle2
        Me.TP_DOK1_2.TabIndex = 0
        Me.TP_DOK1_2.Text = "Dok 1-2"
        '
        'lblDokumentwebdateiname2
        '
        Me.lblDokumentwebdateiname2.BackColor = System.Drawing.Color.Transparent
        Me.lblDokumentwebdateiname2.ForeColor = System.Drawing.Color.Black
        Me.lblDokumentwebdateiname2.Location = New System.Drawing.Point(68, 128)
        Me.lblDokumentwebdateiname2.Name = "lblDokumentwebdateiname2"
        Me.lblDokumentwebdateiname2.Size = New System.Drawing.Size(105, 20)
        LabelStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDokumentwebdateiname2.Style = LabelStyle17
        Me.lblDokumentwebdateiname2.TabIndex = 139
        Me.lblDokumentwebdateiname2.TabStop = False
        Me.lblDokumentwebdateiname2.Text = "Dateiname (web)"
        '
        'txtswfilewebfilename2
        '
        Me.txtswfilewebfilename2.AllowDrop = True
        Me.txtswfilewebfilename2.Location = New System.Drawing.Point(185, 128)
        Me.txtswfilewebfilename2.Name = "txtswfilewebfilename2"
        Me.txtswfilewebfilename2.Size = New System.Drawing.Size(429, 20)
        Me.txtswfilewebfilename2.TabIndex = 4
        Me.txtswfilewebfilename2.Tag = "indirekt"
        '
        'lblDokumentwebdateiname1
        '
        Me.lblDokumentwebdateiname1.BackColor = System.Drawing.Color.Transparent
        Me.lblDokumentwebdateiname1.ForeColor = System.Drawing.Color.Black
        Me.lblDokumentwebdateiname1.Location = New System.Drawing.Point(68, 39)
        Me.lblDokumentwebdateiname1.Name = "lblDokumentwebdateiname1"
        Me.lblDokumentwebdateiname1.Size = New System.Drawing.Size(105, 20)
        LabelStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDokumentwebdateiname1.Style = LabelStyle18
        Me.lblDokumentwebdateiname1.TabIndex = 137
        Me.lblDokumentwebdateiname1.TabStop = False
        Me.lblDokumentwebdateiname1.Text = "Dateiname (web)"
        '
        'txtswfilewebfilename1
        '
        Me.txtswfilewebfilename1.AllowDrop = True
        Me.txtswfilewebfilename1.Location = New System.Drawing.Point(185, 39)
        Me.txtswfilewebfilename1.Name = "txtswfilewebfilename1"
        Me.txtswfilewebfilename1.Size = New System.Drawing.Size(429, 20)
        Me.txtswfilewebfilename1.TabIndex = 1
        Me.txtswfilewebfilename1.Tag = "indirekt"
        '
        'TP_Dok3_4
        '
        Me.TP_Dok3_4.Controls.Add(Me.lblDokumentwebDateiname4)
        Me.TP_Dok3_4.Controls.Add(Me.txtswfilewebfilename4)
        Me.TP_Dok3_4.Controls.Add(Me.lblDokumentwebDateiname3)
        Me.TP_Dok3_4.Controls.Add(Me.txtswfilewebfilename3)
        Me.TP_Dok3_4.Controls.Add(Me.txtswfilename4)
        Me.TP_Dok3_4.Controls.Add(Me.txtswfilelocalfilename3)
        Me.TP_Dok3_4.Controls.Add(Me.lblDokument3)
        Me.TP_Dok3_4.Controls.Add(Me.lblDokumentDateiname3)
        Me.TP_Dok3_4.Controls.Add(Me.lblDokumentName3)
        Me.TP_Dok3_4.Controls.Add(Me.txtswfilename3)
        Me.TP_Dok3_4.Controls.Add(Me.txtswfilelocalfilename4)
        Me.TP_Dok3_4.Controls.Add(Me.Divider5)
        Me.TP_Dok3_4.Controls.Add(Me.lblDokument4)
        Me.TP_Dok3_4.Controls.Add(Me.lblDokumentDateiname4)
        Me.TP_Dok3_4.Controls.Add(Me.lblDokumentName4)
        Me.TP_Dok3_4.Location = New System.Drawing.Point(1, 22)
        Me.TP_Dok3_4.Name = "TP_Dok3_4"
        Me.TP_Dok3_4.Size = New System.Drawing.Size(635, 195)
        TabControlStyle3.TabButtonStyle = TabButtonStyle3
        Me.TP_Dok3_4.Style = TabControlStyle3
        Me.TP_Dok3_4.TabIndex = 1
        Me.TP_Dok3_4.Text = "Dok 3-4"
        '
        'lblDokumentwebDateiname4
        '
        Me.lblDokumentwebDateiname4.BackColor = System.Drawing.Color.Transparent
        Me.lblDokumentwebDateiname4.ForeColor = System.Drawing.Color.Black
        Me.lblDokumentwebDateiname4.Location = New System.Drawing.Point(68, 128)
        Me.lblDokumentwebDateiname4.Name = "lblDokumentwebDateiname4"
        Me.lblDokumentwebDateiname4.Size = New System.Drawing.Size(105, 20)
        LabelStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDokumentwebDateiname4.Style = LabelStyle19
        Me.lblDokumentwebDateiname4.TabIndex = 154
        Me.lblDokumentwebDateiname4.TabStop = False
        Me.lblDokumentwebDateiname4.Text = "Dateiname (web)"
        '
        'txtswfilewebfilename4
        '
        Me.txtswfilewebfilename4.AllowDrop = True
        Me.txtswfilewebfilename4.Location = New System.Drawing.Point(185, 128)
        Me.txtswfilewebfilename4.Name = "txtswfilewebfilename4"
        Me.txtswfilewebfilename4.Size = New System.Drawing.Size(429, 20)
        Me.txtswfilewebfilename4.TabIndex = 4
        Me.txtswfilewebfilename4.Tag = "indirekt"
        '
        'lblDokumentwebDateiname3
        '
        Me.lblDokumentwebDateiname3.BackColor = System.Drawing.Color.Transparent
        Me.lblDokumentwebDateiname3.ForeColor = System.Drawing.Color.Black
        Me.lblDokumentwebDateiname3.Location = New System.Drawing.Point(68, 39)
        Me.lblDokumentwebDateiname3.Name = "lblDokumentwebDateiname3"
        Me.lblDokumentwebDateiname3.Size = New System.Drawing.Size(105, 20)
        LabelStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDokumentwebDateiname3.Style = LabelStyle20
        Me.lblDokumentwebDateiname3.TabIndex = 152
        Me.lblDokumentwebDateiname3.TabStop = False
        Me.lblDokumentwebDateiname3.Text = "Dateiname (web)"
        '
        'txtswfilewebfilename3
        '
        Me.txtswfilewebfilename3.AllowDrop = True
        Me.txtswfilewebfilename3.Location = New System.Drawing.Point(185, 39)
        Me.txtswfilewebfilename3.Name = "txtswfilewebfilename3"
        Me.txtswfilewebfilename3.Size = New System.Drawing.Size(429, 20)
        Me.txtswfilewebfilename3.TabIndex = 1
        Me.txtswfilewebfilename3.Tag = "indirekt"
        '
        'txtswfilename4
        '
        Me.txtswfilename4.AllowDrop = True
        Me.txtswfilename4.Location = New System.Drawing.Point(185, 156)
        Me.txtswfilename4.Name = "txtswfilename4"
        Me.txtswfilename4.Size = New System.Drawing.Size(429, 20)
        Me.txtswfilename4.TabIndex = 5
        Me.txtswfilename4.Tag = "indirekt"
        '
        'txtswfilelocalfilename3
        '
        Me.txtswfilelocalfilename3.AllowDrop = True
        Me.txtswfilelocalfilename3.BackColor = System.Drawing.SystemColors.Window
        Me.txtswfilelocalfilename3.Location = New System.Drawing.Point(185, 13)
        Me.txtswfilelocalfilename3.Name = "txtswfilelocalfilename3"
        Me.txtswfilelocalfilename3.Size = New System.Drawing.Size(429, 20)
        Me.txtswfilelocalfilename3.TabIndex = 0
        Me.txtswfilelocalfilename3.Tag = "indirekt"
        '
        'lblDokument3
        '
        Me.lblDokument3.BackColor = System.Drawing.Color.Transparent
        Me.lblDokument3.ForeColor = System.Drawing.Color.Black
        Me.lblDokument3.Location = New System.Drawing.Point(10, 13)
        Me.lblDokument3.Name = "lblDokument3"
        Me.lblDokument3.Size = New System.Drawing.Size(52, 20)
        LabelStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDokument3.Style = LabelStyle21
        Me.lblDokument3.TabIndex = 144
        Me.lblDokument3.TabStop = False
        Me.lblDokument3.Text = "Dok. 3"
        '
        'lblDokumentDateiname3
        '
        Me.lblDokumentDateiname3.BackColor = System.Drawing.Color.Transparent
        Me.lblDokumentDateiname3.ForeColor = System.Drawing.Color.Black
        Me.lblDokumentDateiname3.Location = New System.Drawing.Point(68, 13)
        Me.lblDokumentDateiname3.Name = "lblDokumentDateiname3"
        Me.lblDokumentDateiname3.Size = New System.Drawing.Size(105, 20)
        LabelStyle22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDokumentDateiname3.Style = LabelStyle22
        Me.lblDokumentDateiname3.TabIndex = 145
        Me.lblDokumentDateiname3.TabStop = False
        Me.lblDokumentDateiname3.Text = "Dateiname (lokal)"
        '
        'lblDokumentName3
        '
        Me.lblDokumentName3.BackColor = System.Drawing.Color.Transparent
        Me.lblDokumentName3.ForeColor = System.Drawing.Color.Black
        Me.lblDokumentName3.Location = New System.Drawing.Point(68, 65)
        Me.lblDokumentName3.Name = "lblDokumentName3"
        Me.lblDokumentName3.Size = New System.Drawing.Size(105, 20)
        LabelStyle23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDokumentName3.Style = LabelStyle23
        Me.lblDokumentName3.TabIndex = 146
        Me.lblDokumentName3.TabStop = False
        Me.lblDokumentName3.Text = "DokName"
        '
        'txtswfilename3
        '
        Me.txtswfilename3.AllowDrop = True
        Me.txtswfilename3.Location = New System.Drawing.Point(185, 65)
        Me.txtswfilename3.Name = "txtswfilename3"
        Me.txtswfilename3.Size = New System.Drawing.Size(429, 20)
        Me.txtswfilename3.TabIndex = 2
        Me.txtswfilename3.Tag = "indirekt"
        '
        'txtswfilelocalfilename4
        '
        Me.txtswfilelocalfilename4.AllowDrop = True
        Me.txtswfilelocalfilename4.Location = New System.Drawing.Point(185, 102)
        Me.txtswfilelocalfilename4.Name = "txtswfilelocalfilename4"
        Me.txtswfilelocalfilename4.Size = New System.Drawing.Size(429, 20)
        Me.txtswfilelocalfilename4.TabIndex = 3
        Me.txtswfilelocalfilename4.Tag = "indirekt"
        '
        'Divider5
        '
        Me.Divider5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Divider5.Location = New System.Drawing.Point(20, 91)
        Me.Divider5.Name = "Divider5"
        Me.Divider5.Size = New System.Drawing.Size(258, 5)
        Me.Divider5.Style = DividerStyle5
        Me.Divider5.TabIndex = 150
        Me.Divider5.TabStop = False
        '
        'lblDokument4
        '
        Me.lblDokument4.BackColor = System.Drawing.Color.Transparent
        Me.lblDokument4.ForeColor = System.Drawing.Color.Black
        Me.lblDokument4.Location = New System.Drawing.Point(10, 102)
        Me.lblDokument4.Name = "lblDokument4"
        Me.lblDokument4.Size = New System.Drawing.Size(52, 20)
        LabelStyle24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDokument4.Style = LabelStyle24
        Me.lblDokument4.TabIndex = 147
        Me.lblDokument4.TabStop = False
        Me.lblDokument4.Text = "Dok. 4"
        '
        'lblDokumentDateiname4
        '
        Me.lblDokumentDateiname4.BackColor = System.Drawing.Color.Transparent
        Me.lblDokumentDateiname4.ForeColor = System.Drawing.Color.Black
        Me.lblDokumentDateiname4.Location = New System.Drawing.Point(68, 102)
        Me.lblDokumentDateiname4.Name = "lblDokumentDateiname4"
        Me.lblDokumentDateiname4.Size = New System.Drawing.Size(105, 20)
        LabelStyle25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDokumentDateiname4.Style = LabelStyle25
        Me.lblDokumentDateiname4.TabIndex = 148
        Me.lblDokumentDateiname4.TabStop = False
        Me.lblDokumentDateiname4.Text = "Dateiname (lokal)"
        '
        'lblDokumentName4
        '
        Me.lblDokumentName4.BackColor = System.Drawing.Color.Transparent
        Me.lblDokumentName4.ForeColor = System.Drawing.Color.Black
        Me.lblDokumentName4.Location = New System.Drawing.Point(68, 156)
        Me.lblDokumentName4.Name = "lblDokumentName4"
        Me.lblDokumentName4.Size = New System.Drawing.Size(105, 20)
        LabelStyle26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDokumentName4.Style = LabelStyle26
        Me.lblDokumentName4.TabIndex = 149
        Me.lblDokumentName4.TabStop = False
        Me.lblDokumentName4.Text = "DokName"
        '
        'chkLokalDateiDokumenteWieFeldliste
        '
        Me.chkLokalDateiDokumenteWieFeldliste.Description = Nothing
        Me.chkLokalDateiDokumenteWieFeldliste.Location = New System.Drawing.Point(365, 69)
        Me.chkLokalDateiDokumenteWieFeldliste.Name = "chkLokalDateiDokumenteWieFeldliste"
        Me.chkLokalDateiDokumenteWieFeldliste.Size = New System.Drawing.Size(284, 15)
        CheckBoxStyle5.CheckStyle = CheckSignStyle5
        CheckBoxStyle5.LabelStyle = CheckBoxLabelStyle5
        Me.chkLokalDateiDokumenteWieFeldliste.Style = CheckBoxStyle5
        Me.chkLokalDateiDokumenteWieFeldliste.TabIndex = 1
        Me.chkLokalDateiDokumenteWieFeldliste.Text = "Quelldateieinstellung identisch wie bei Feldliste"
        '
        'cmdFX_LL
        '
        Me.cmdFX_LL.Description = Nothing
        Me.cmdFX_LL.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdFX_LL.Image = Global.SynoNor.My.Resources.Resources.FunctionHS
        Me.cmdFX_LL.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdFX_LL.Location = New System.Drawing.Point(593, 315)
        Me.cmdFX_LL.Name = "cmdFX_LL"
        Me.cmdFX_LL.Size = New System.Drawing.Size(53, 29)
        ButtonStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFX_LL.Style = ButtonStyle2
        Me.cmdFX_LL.TabIndex = 15
        '
        'PBoxVorschau
        '
        Me.PBoxVorschau.BackgroundImage = Global.SynoNor.My.Resources.Resources.KeinDokLogo
        Me.PBoxVorschau.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PBoxVorschau.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PBoxVorschau.Location = New System.Drawing.Point(676, 63)
        Me.PBoxVorschau.Name = "PBoxVorschau"
        Me.PBoxVorschau.Size = New System.Drawing.Size(95, 95)
        Me.PBoxVorschau.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PBoxVorschau.TabIndex = 167
        Me.PBoxVorschau.TabStop = False
        '
        'cmdDokumentLink
        '
        Me.cmdDokumentLink.Description = Nothing
        Me.cmdDokumentLink.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdDokumentLink.Image = Global.SynoNor.My.Resources.Resources.world
        Me.cmdDokumentLink.Location = New System.Drawing.Point(629, 275)
        Me.cmdDokumentLink.Name = "cmdDokumentLink"
        Me.cmdDokumentLink.Size = New System.Drawing.Size(20, 20)
        ButtonStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDokumentLink.Style = ButtonStyle3
        Me.cmdDokumentLink.TabIndex = 17
        '
        'cmdPreislisteVorschau
        '
        Me.cmdPreislisteVorschau.Description = Nothing
        Me.cmdPreislisteVorschau.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdPreislisteVorschau.Image = Global.SynoNor.My.Resources.Resources.monitor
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
        'FrmEinstLiefDokumente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(964, 658)
        Me.Controls.Add(Me.chkLokalDateiDokumenteWieFeldliste)
        Me.Controls.Add(Me.cmdFX_LL)
        Me.Controls.Add(Me.lblHilfe)
        Me.Controls.Add(Me.TC_Dok)
        Me.Controls.Add(Me.chkDokumenteNoUpdate)
        Me.Controls.Add(Me.chkDokumentCheckFTPSize)
        Me.Controls.Add(Me.PBoxVorschau)
        Me.Controls.Add(Me.chkNoAbgleichDokumente)
        Me.Controls.Add(Me.Divider3)
        Me.Controls.Add(Me.cmdDokumentLink)
        Me.Controls.Add(Me.txtswfileordernumber)
        Me.Controls.Add(Me.lblVorschauLabel)
        Me.Controls.Add(Me.lblVorschau)
        Me.Controls.Add(Me.Divider2)
        Me.Controls.Add(Me.lblLokaldateiPreiseOrdernumber)
        Me.Controls.Add(Me.Divider1)
        Me.Controls.Add(Me.lblLOKALDATEIPREISEVar)
        Me.Controls.Add(Me.ComboLOKALDATEIDokumenteVAR)
        Me.Controls.Add(Me.lblLOKALDATEIPREISEQUOTE)
        Me.Controls.Add(Me.txtLOKALDATEIDokumenteQUOTE)
        Me.Controls.Add(Me.lblLOKALDATEIPREISECode)
        Me.Controls.Add(Me.ComboLOKALDATEIDokumenteCode)
        Me.Controls.Add(Me.lblLOKALDATEIPREISETRENNER)
        Me.Controls.Add(Me.lblLokaldateiPreiseTyp)
        Me.Controls.Add(Me.chkLokaldateiDokumenteHasHeader)
        Me.Controls.Add(Me.cmdPreislisteVorschau)
        Me.Controls.Add(Me.txtLOKALDATEIDokumenteTRENNER)
        Me.Controls.Add(Me.ComboLokaldateiDokumenteTyp)
        Me.Controls.Add(Me.lblLokaldateiPreise)
        Me.Controls.Add(Me.cmdLokaldateiDokumente)
        Me.Controls.Add(Me.txtLokaldateiDokumente)
        Me.Controls.Add(Me.lblHinweis)
        Me.Name = "frmEinstLiefDokumente"
        Me.Text = "Lieferant - Dokumente"
        CType(Me.lblHinweis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLokaldateiPreise, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdLokaldateiDokumente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLokaldateiDokumente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLOKALDATEIPREISEVar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboLOKALDATEIDokumenteVAR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLOKALDATEIPREISEQUOTE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLOKALDATEIDokumenteQUOTE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLOKALDATEIPREISECode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboLOKALDATEIDokumenteCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLOKALDATEIPREISETRENNER, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLokaldateiPreiseTyp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLOKALDATEIDokumenteTRENNER, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboLokaldateiDokumenteTyp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLokaldateiPreiseOrdernumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblHilfe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblVorschauLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDokument1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDokumentDateiname1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDokumentName1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDokumentName2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDokumentDateiname2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDokument2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TC_Dok, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TC_Dok.ResumeLayout(False)
        Me.TP_DOK1_2.ResumeLayout(False)
        Me.TP_DOK1_2.PerformLayout()
        CType(Me.lblDokumentwebdateiname2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDokumentwebdateiname1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TP_Dok3_4.ResumeLayout(False)
        Me.TP_Dok3_4.PerformLayout()
        CType(Me.lblDokumentwebDateiname4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDokumentwebDateiname3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDokument3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDokumentDateiname3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDokumentName3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDokument4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDokumentDateiname4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDokumentName4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdFX_LL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBoxVorschau, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdDokumentLink, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdPreislisteVorschau, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ControlHighlight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblHinweis As PureComponents.EntrySet.Controls.Label
    Friend WithEvents ControlHighlight As PureComponents.EntrySet.Controls.ControlHighlight
    Friend WithEvents lblLokaldateiPreise As PureComponents.EntrySet.Controls.Label
    Friend WithEvents cmdLokaldateiDokumente As PureComponents.EntrySet.Controls.Button
    Friend WithEvents txtLokaldateiDokumente As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents lblLOKALDATEIPREISEVar As PureComponents.EntrySet.Controls.Label
    Friend WithEvents ComboLOKALDATEIDokumenteVAR As PureComponents.EntrySet.Controls.ComboBox
    Friend WithEvents lblLOKALDATEIPREISEQUOTE As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtLOKALDATEIDokumenteQUOTE As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents lblLOKALDATEIPREISECode As PureComponents.EntrySet.Controls.Label
    Friend WithEvents ComboLOKALDATEIDokumenteCode As PureComponents.EntrySet.Controls.ComboBox
    Friend WithEvents lblLOKALDATEIPREISETRENNER As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblLokaldateiPreiseTyp As PureComponents.EntrySet.Controls.Label
    Friend WithEvents chkLokaldateiDokumenteHasHeader As PureComponents.EntrySet.Controls.CheckBox
    Friend WithEvents cmdPreislisteVorschau As PureComponents.EntrySet.Controls.Button
    Friend WithEvents txtLOKALDATEIDokumenteTRENNER As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents ComboLokaldateiDokumenteTyp As PureComponents.EntrySet.Controls.ComboBox
    Friend WithEvents Divider1 As PureComponents.EntrySet.Controls.Divider
    Friend WithEvents lblLokaldateiPreiseOrdernumber As PureComponents.EntrySet.Controls.Label
    Friend WithEvents Divider2 As PureComponents.EntrySet.Controls.Divider
    Friend WithEvents txtswfilelocalfilename1 As System.Windows.Forms.TextBox
    Friend WithEvents lblVorschau As System.Windows.Forms.Label
    Friend WithEvents lblHilfe As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblVorschauLabel As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtswfileordernumber As System.Windows.Forms.TextBox
    Friend WithEvents cmdDokumentLink As PureComponents.EntrySet.Controls.Button
    Friend WithEvents lblDokumentDateiname1 As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblDokument1 As PureComponents.EntrySet.Controls.Label
    Friend WithEvents Divider3 As PureComponents.EntrySet.Controls.Divider
    Friend WithEvents txtswfilename1 As System.Windows.Forms.TextBox
    Friend WithEvents lblDokumentName1 As PureComponents.EntrySet.Controls.Label
    Friend WithEvents Divider4 As PureComponents.EntrySet.Controls.Divider
    Friend WithEvents txtswfilename2 As System.Windows.Forms.TextBox
    Friend WithEvents lblDokumentName2 As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblDokumentDateiname2 As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblDokument2 As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtswfilelocalfilename2 As System.Windows.Forms.TextBox
    Friend WithEvents chkNoAbgleichDokumente As PureComponents.EntrySet.Controls.CheckBox
    Friend WithEvents PBoxVorschau As System.Windows.Forms.PictureBox
    Friend WithEvents chkDokumentCheckFTPSize As PureComponents.EntrySet.Controls.CheckBox
    Friend WithEvents chkDokumenteNoUpdate As PureComponents.EntrySet.Controls.CheckBox
    Friend WithEvents TC_Dok As PureComponents.EntrySet.Controls.TabControl
    Friend WithEvents TP_Dok3_4 As PureComponents.EntrySet.Controls.TabPage
    Friend WithEvents TP_DOK1_2 As PureComponents.EntrySet.Controls.TabPage
    Friend WithEvents lblDokumentwebdateiname1 As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtswfilewebfilename1 As System.Windows.Forms.TextBox
    Friend WithEvents lblDokumentwebdateiname2 As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtswfilewebfilename2 As System.Windows.Forms.TextBox
    Friend WithEvents lblDokumentwebDateiname4 As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtswfilewebfilename4 As System.Windows.Forms.TextBox
    Friend WithEvents lblDokumentwebDateiname3 As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtswfilewebfilename3 As System.Windows.Forms.TextBox
    Friend WithEvents txtswfilename4 As System.Windows.Forms.TextBox
    Friend WithEvents txtswfilelocalfilename3 As System.Windows.Forms.TextBox
    Friend WithEvents lblDokument3 As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblDokumentDateiname3 As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblDokumentName3 As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtswfilename3 As System.Windows.Forms.TextBox
    Friend WithEvents txtswfilelocalfilename4 As System.Windows.Forms.TextBox
    Friend WithEvents Divider5 As PureComponents.EntrySet.Controls.Divider
    Friend WithEvents lblDokument4 As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblDokumentDateiname4 As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblDokumentName4 As PureComponents.EntrySet.Controls.Label
    Friend WithEvents cmdFX_LL As PureComponents.EntrySet.Controls.Button
    Friend WithEvents chkLokalDateiDokumenteWieFeldliste As PureComponents.EntrySet.Controls.CheckBox
End Class
