<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEinstReorgWartung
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
        Dim GroupBoxStyle1 As PureComponents.EntrySet.Controls.GroupBoxStyle = New PureComponents.EntrySet.Controls.GroupBoxStyle()
        Dim GroupBoxHeaderStyle1 As PureComponents.EntrySet.Controls.GroupBoxHeaderStyle = New PureComponents.EntrySet.Controls.GroupBoxHeaderStyle()
        Dim ButtonStyle1 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim LabelStyle1 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim GroupBoxStyle2 As PureComponents.EntrySet.Controls.GroupBoxStyle = New PureComponents.EntrySet.Controls.GroupBoxStyle()
        Dim GroupBoxHeaderStyle2 As PureComponents.EntrySet.Controls.GroupBoxHeaderStyle = New PureComponents.EntrySet.Controls.GroupBoxHeaderStyle()
        Dim ButtonStyle2 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim LabelStyle2 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim GroupBoxStyle3 As PureComponents.EntrySet.Controls.GroupBoxStyle = New PureComponents.EntrySet.Controls.GroupBoxStyle()
        Dim GroupBoxHeaderStyle3 As PureComponents.EntrySet.Controls.GroupBoxHeaderStyle = New PureComponents.EntrySet.Controls.GroupBoxHeaderStyle()
        Dim ButtonStyle3 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim LabelStyle3 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim GroupBoxStyle4 As PureComponents.EntrySet.Controls.GroupBoxStyle = New PureComponents.EntrySet.Controls.GroupBoxStyle()
        Dim GroupBoxHeaderStyle4 As PureComponents.EntrySet.Controls.GroupBoxHeaderStyle = New PureComponents.EntrySet.Controls.GroupBoxHeaderStyle()
        Dim ButtonStyle4 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim LabelStyle4 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim GroupBoxStyle5 As PureComponents.EntrySet.Controls.GroupBoxStyle = New PureComponents.EntrySet.Controls.GroupBoxStyle()
        Dim GroupBoxHeaderStyle5 As PureComponents.EntrySet.Controls.GroupBoxHeaderStyle = New PureComponents.EntrySet.Controls.GroupBoxHeaderStyle()
        Dim ButtonStyle5 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim LabelStyle5 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle6 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim TabControlStyle1 As PureComponents.EntrySet.Controls.TabControlStyle = New PureComponents.EntrySet.Controls.TabControlStyle()
        Dim TabButtonStyle1 As PureComponents.EntrySet.Controls.TabButtonStyle = New PureComponents.EntrySet.Controls.TabButtonStyle()
        Dim TabControlStyle2 As PureComponents.EntrySet.Controls.TabControlStyle = New PureComponents.EntrySet.Controls.TabControlStyle()
        Dim TabButtonStyle2 As PureComponents.EntrySet.Controls.TabButtonStyle = New PureComponents.EntrySet.Controls.TabButtonStyle()
        Dim LabelStyle7 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim GroupBoxStyle6 As PureComponents.EntrySet.Controls.GroupBoxStyle = New PureComponents.EntrySet.Controls.GroupBoxStyle()
        Dim GroupBoxHeaderStyle6 As PureComponents.EntrySet.Controls.GroupBoxHeaderStyle = New PureComponents.EntrySet.Controls.GroupBoxHeaderStyle()
        Dim LabelStyle8 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim ButtonStyle6 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim LabelStyle9 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim ButtonStyle7 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim ButtonStyle8 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim LabelStyle10 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim TabControlStyle3 As PureComponents.EntrySet.Controls.TabControlStyle = New PureComponents.EntrySet.Controls.TabControlStyle()
        Dim TabButtonStyle3 As PureComponents.EntrySet.Controls.TabButtonStyle = New PureComponents.EntrySet.Controls.TabButtonStyle()
        Dim GroupBoxStyle7 As PureComponents.EntrySet.Controls.GroupBoxStyle = New PureComponents.EntrySet.Controls.GroupBoxStyle()
        Dim GroupBoxHeaderStyle7 As PureComponents.EntrySet.Controls.GroupBoxHeaderStyle = New PureComponents.EntrySet.Controls.GroupBoxHeaderStyle()
        Dim ButtonStyle9 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim LabelStyle11 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim GroupBoxStyle8 As PureComponents.EntrySet.Controls.GroupBoxStyle = New PureComponents.EntrySet.Controls.GroupBoxStyle()
        Dim GroupBoxHeaderStyle8 As PureComponents.EntrySet.Controls.GroupBoxHeaderStyle = New PureComponents.EntrySet.Controls.GroupBoxHeaderStyle()
        Dim LabelStyle12 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim TabControlStyle4 As PureComponents.EntrySet.Controls.TabControlStyle = New PureComponents.EntrySet.Controls.TabControlStyle()
        Dim TabButtonStyle4 As PureComponents.EntrySet.Controls.TabButtonStyle = New PureComponents.EntrySet.Controls.TabButtonStyle()
        Dim TabControlStyle5 As PureComponents.EntrySet.Controls.TabControlStyle = New PureComponents.EntrySet.Controls.TabControlStyle()
        Dim TabButtonStyle5 As PureComponents.EntrySet.Controls.TabButtonStyle = New PureComponents.EntrySet.Controls.TabButtonStyle()
        Dim GroupBoxStyle9 As PureComponents.EntrySet.Controls.GroupBoxStyle = New PureComponents.EntrySet.Controls.GroupBoxStyle()
        Dim GroupBoxHeaderStyle9 As PureComponents.EntrySet.Controls.GroupBoxHeaderStyle = New PureComponents.EntrySet.Controls.GroupBoxHeaderStyle()
        Dim ButtonStyle10 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim LabelStyle13 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim GroupBoxStyle10 As PureComponents.EntrySet.Controls.GroupBoxStyle = New PureComponents.EntrySet.Controls.GroupBoxStyle()
        Dim GroupBoxHeaderStyle10 As PureComponents.EntrySet.Controls.GroupBoxHeaderStyle = New PureComponents.EntrySet.Controls.GroupBoxHeaderStyle()
        Dim ButtonStyle11 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim LabelStyle14 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim TabControlStyle6 As PureComponents.EntrySet.Controls.TabControlStyle = New PureComponents.EntrySet.Controls.TabControlStyle()
        Dim TabButtonStyle6 As PureComponents.EntrySet.Controls.TabButtonStyle = New PureComponents.EntrySet.Controls.TabButtonStyle()
        Dim TabControlStyle7 As PureComponents.EntrySet.Controls.TabControlStyle = New PureComponents.EntrySet.Controls.TabControlStyle()
        Dim TabButtonStyle7 As PureComponents.EntrySet.Controls.TabButtonStyle = New PureComponents.EntrySet.Controls.TabButtonStyle()
        Dim GroupBoxStyle11 As PureComponents.EntrySet.Controls.GroupBoxStyle = New PureComponents.EntrySet.Controls.GroupBoxStyle()
        Dim GroupBoxHeaderStyle11 As PureComponents.EntrySet.Controls.GroupBoxHeaderStyle = New PureComponents.EntrySet.Controls.GroupBoxHeaderStyle()
        Dim LabelStyle15 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim ButtonStyle12 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim LabelStyle16 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Me.PanelOben = New System.Windows.Forms.Panel()
        Me.lblHeadline = New System.Windows.Forms.Label()
        Me.pBarFortschritt = New System.Windows.Forms.ProgressBar()
        Me.grpBoxungueltigeDS = New PureComponents.EntrySet.Controls.GroupBox()
        Me.cmdungueltigeKorrigieren = New PureComponents.EntrySet.Controls.Button()
        Me.lblungueltigeDS = New PureComponents.EntrySet.Controls.Label()
        Me.grpBoxArtKat = New PureComponents.EntrySet.Controls.GroupBox()
        Me.cmdArtKatKorrigieren = New PureComponents.EntrySet.Controls.Button()
        Me.lblArtKatProbleme = New PureComponents.EntrySet.Controls.Label()
        Me.grpBoxArt = New PureComponents.EntrySet.Controls.GroupBox()
        Me.cmdArtKorrigieren = New PureComponents.EntrySet.Controls.Button()
        Me.lblArtProbleme = New PureComponents.EntrySet.Controls.Label()
        Me.grpBoxBillingAttributProbleme = New PureComponents.EntrySet.Controls.GroupBox()
        Me.cmdBillingAttributProbleme = New PureComponents.EntrySet.Controls.Button()
        Me.lblBillingAttributProbleme = New PureComponents.EntrySet.Controls.Label()
        Me.grpBoxShippingAttributProbleme = New PureComponents.EntrySet.Controls.GroupBox()
        Me.cmdshippingAttributProbleme = New PureComponents.EntrySet.Controls.Button()
        Me.lblshippingAttributProbleme = New PureComponents.EntrySet.Controls.Label()
        Me.lblFortschritt = New PureComponents.EntrySet.Controls.Label()
        Me.TabControl = New PureComponents.EntrySet.Controls.TabControl()
        Me.TabPage_Varianten = New PureComponents.EntrySet.Controls.TabPage()
        Me.lblHinweis = New PureComponents.EntrySet.Controls.Label()
        Me.grpBoxShopwareKorrektur = New PureComponents.EntrySet.Controls.GroupBox()
        Me.lblUnusedVariants = New PureComponents.EntrySet.Controls.Label()
        Me.cmdUnusedVariants = New PureComponents.EntrySet.Controls.Button()
        Me.lblCheckMainID = New PureComponents.EntrySet.Controls.Label()
        Me.cmdCheckMainID = New PureComponents.EntrySet.Controls.Button()
        Me.cmdCheckEmptyVars = New PureComponents.EntrySet.Controls.Button()
        Me.lblCheckEmptyVars = New PureComponents.EntrySet.Controls.Label()
        Me.TabPage_Artikel = New PureComponents.EntrySet.Controls.TabPage()
        Me.grpBoxStandardvariante = New PureComponents.EntrySet.Controls.GroupBox()
        Me.cmdStandardvariante = New PureComponents.EntrySet.Controls.Button()
        Me.lblStandardvariante = New PureComponents.EntrySet.Controls.Label()
        Me.grpBoxArtikel_nicht_in_Blattkategorie = New PureComponents.EntrySet.Controls.GroupBox()
        Me.lblArtikel_nicht_in_Blattkategorie = New PureComponents.EntrySet.Controls.Label()
        Me.TabPage_Kategorien = New PureComponents.EntrySet.Controls.TabPage()
        Me.TabPage_Bilder = New PureComponents.EntrySet.Controls.TabPage()
        Me.grpBoxUngueltigeVar2Image = New PureComponents.EntrySet.Controls.GroupBox()
        Me.cmdUngueltigeVar2Image = New PureComponents.EntrySet.Controls.Button()
        Me.lblUngueltigeVar2Image = New PureComponents.EntrySet.Controls.Label()
        Me.grpBoxUngueltigeImage2Medien = New PureComponents.EntrySet.Controls.GroupBox()
        Me.cmdArticleImage2MedienVerweis = New PureComponents.EntrySet.Controls.Button()
        Me.lblArticleImage2MedienVerweis = New PureComponents.EntrySet.Controls.Label()
        Me.TabPage_Anschriften = New PureComponents.EntrySet.Controls.TabPage()
        Me.TabPage_Kunden = New PureComponents.EntrySet.Controls.TabPage()
        Me.grpBoxKundenDebit = New PureComponents.EntrySet.Controls.GroupBox()
        Me.lbldoppelteBankdaten = New PureComponents.EntrySet.Controls.Label()
        Me.cmdLeereBankdaten = New PureComponents.EntrySet.Controls.Button()
        Me.lblLeereBankdaten = New PureComponents.EntrySet.Controls.Label()
        Me.PanelOben.SuspendLayout()
        Me.grpBoxungueltigeDS.SuspendLayout()
        CType(Me.cmdungueltigeKorrigieren, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblungueltigeDS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBoxArtKat.SuspendLayout()
        CType(Me.cmdArtKatKorrigieren, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblArtKatProbleme, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBoxArt.SuspendLayout()
        CType(Me.cmdArtKorrigieren, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblArtProbleme, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBoxBillingAttributProbleme.SuspendLayout()
        CType(Me.cmdBillingAttributProbleme, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblBillingAttributProbleme, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBoxShippingAttributProbleme.SuspendLayout()
        CType(Me.cmdshippingAttributProbleme, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblshippingAttributProbleme, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblFortschritt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl.SuspendLayout()
        Me.TabPage_Varianten.SuspendLayout()
        CType(Me.lblHinweis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBoxShopwareKorrektur.SuspendLayout()
        CType(Me.lblUnusedVariants, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdUnusedVariants, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCheckMainID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdCheckMainID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdCheckEmptyVars, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCheckEmptyVars, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Artikel.SuspendLayout()
        Me.grpBoxStandardvariante.SuspendLayout()
        CType(Me.cmdStandardvariante, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblStandardvariante, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBoxArtikel_nicht_in_Blattkategorie.SuspendLayout()
        CType(Me.lblArtikel_nicht_in_Blattkategorie, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Kategorien.SuspendLayout()
        Me.TabPage_Bilder.SuspendLayout()
        Me.grpBoxUngueltigeVar2Image.SuspendLayout()
        CType(Me.cmdUngueltigeVar2Image, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblUngueltigeVar2Image, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBoxUngueltigeImage2Medien.SuspendLayout()
        CType(Me.cmdArticleImage2MedienVerweis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblArticleImage2MedienVerweis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Anschriften.SuspendLayout()
        Me.TabPage_Kunden.SuspendLayout()
        Me.grpBoxKundenDebit.SuspendLayout()
        CType(Me.lbldoppelteBankdaten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdLeereBankdaten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLeereBankdaten, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelOben
        '
        Me.PanelOben.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PanelOben.Controls.Add(Me.lblHeadline)
        Me.PanelOben.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelOben.Location = New System.Drawing.Point(0, 0)
        Me.PanelOben.Name = "PanelOben"
        Me.PanelOben.Size = New System.Drawing.Size(755, 41)
        Me.PanelOben.TabIndex = 0
        '
        'lblHeadline
        '
        Me.lblHeadline.AutoSize = True
        Me.lblHeadline.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblHeadline.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!)
        Me.lblHeadline.Location = New System.Drawing.Point(12, 9)
        Me.lblHeadline.Name = "lblHeadline"
        Me.lblHeadline.Size = New System.Drawing.Size(98, 24)
        Me.lblHeadline.TabIndex = 1
        Me.lblHeadline.Text = "Prüfungen"
        '
        'pBarFortschritt
        '
        Me.pBarFortschritt.Location = New System.Drawing.Point(21, 477)
        Me.pBarFortschritt.Name = "pBarFortschritt"
        Me.pBarFortschritt.Size = New System.Drawing.Size(619, 18)
        Me.pBarFortschritt.TabIndex = 14
        '
        'grpBoxungueltigeDS
        '
        Me.grpBoxungueltigeDS.Controls.Add(Me.cmdungueltigeKorrigieren)
        Me.grpBoxungueltigeDS.Controls.Add(Me.lblungueltigeDS)
        Me.grpBoxungueltigeDS.Location = New System.Drawing.Point(8, 12)
        Me.grpBoxungueltigeDS.Name = "grpBoxungueltigeDS"
        Me.grpBoxungueltigeDS.Size = New System.Drawing.Size(644, 60)
        GroupBoxStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        GroupBoxStyle1.HeaderStyle = GroupBoxHeaderStyle1
        Me.grpBoxungueltigeDS.Style = GroupBoxStyle1
        Me.grpBoxungueltigeDS.TabIndex = 15
        Me.grpBoxungueltigeDS.Text = "ungültige Datensätze?"
        '
        'cmdungueltigeKorrigieren
        '
        Me.cmdungueltigeKorrigieren.Description = Nothing
        Me.cmdungueltigeKorrigieren.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdungueltigeKorrigieren.Location = New System.Drawing.Point(566, 24)
        Me.cmdungueltigeKorrigieren.Name = "cmdungueltigeKorrigieren"
        Me.cmdungueltigeKorrigieren.Size = New System.Drawing.Size(75, 22)
        ButtonStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdungueltigeKorrigieren.Style = ButtonStyle1
        Me.cmdungueltigeKorrigieren.TabIndex = 0
        Me.cmdungueltigeKorrigieren.Text = "korrigieren"
        '
        'lblungueltigeDS
        '
        Me.lblungueltigeDS.BackColor = System.Drawing.Color.Transparent
        Me.lblungueltigeDS.ForeColor = System.Drawing.Color.Black
        Me.lblungueltigeDS.Location = New System.Drawing.Point(14, 26)
        Me.lblungueltigeDS.Name = "lblungueltigeDS"
        Me.lblungueltigeDS.Size = New System.Drawing.Size(533, 20)
        LabelStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblungueltigeDS.Style = LabelStyle1
        Me.lblungueltigeDS.TabIndex = 1
        Me.lblungueltigeDS.TabStop = False
        Me.lblungueltigeDS.Text = "Es gibt im Shop x Datensätze, die fehlerhaft sind. --> Bitte korrigieren!"
        '
        'grpBoxArtKat
        '
        Me.grpBoxArtKat.Controls.Add(Me.cmdArtKatKorrigieren)
        Me.grpBoxArtKat.Controls.Add(Me.lblArtKatProbleme)
        Me.grpBoxArtKat.Location = New System.Drawing.Point(8, 12)
        Me.grpBoxArtKat.Name = "grpBoxArtKat"
        Me.grpBoxArtKat.Size = New System.Drawing.Size(644, 60)
        GroupBoxStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        GroupBoxStyle2.HeaderStyle = GroupBoxHeaderStyle2
        Me.grpBoxArtKat.Style = GroupBoxStyle2
        Me.grpBoxArtKat.TabIndex = 16
        Me.grpBoxArtKat.Text = "ungültige Artikelkategorien (Attributeinträge zu Artikelkategorien fehlt)"
        '
        'cmdArtKatKorrigieren
        '
        Me.cmdArtKatKorrigieren.Description = Nothing
        Me.cmdArtKatKorrigieren.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdArtKatKorrigieren.Location = New System.Drawing.Point(566, 24)
        Me.cmdArtKatKorrigieren.Name = "cmdArtKatKorrigieren"
        Me.cmdArtKatKorrigieren.Size = New System.Drawing.Size(75, 22)
        ButtonStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdArtKatKorrigieren.Style = ButtonStyle2
        Me.cmdArtKatKorrigieren.TabIndex = 0
        Me.cmdArtKatKorrigieren.Text = "korrigieren"
        '
        'lblArtKatProbleme
        '
        Me.lblArtKatProbleme.BackColor = System.Drawing.Color.Transparent
        Me.lblArtKatProbleme.ForeColor = System.Drawing.Color.Black
        Me.lblArtKatProbleme.Location = New System.Drawing.Point(14, 27)
        Me.lblArtKatProbleme.Name = "lblArtKatProbleme"
        Me.lblArtKatProbleme.Size = New System.Drawing.Size(533, 20)
        LabelStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArtKatProbleme.Style = LabelStyle2
        Me.lblArtKatProbleme.TabIndex = 1
        Me.lblArtKatProbleme.TabStop = False
        Me.lblArtKatProbleme.Text = "Artikelkategorien"
        '
        'grpBoxArt
        '
        Me.grpBoxArt.Controls.Add(Me.cmdArtKorrigieren)
        Me.grpBoxArt.Controls.Add(Me.lblArtProbleme)
        Me.grpBoxArt.Location = New System.Drawing.Point(8, 87)
        Me.grpBoxArt.Name = "grpBoxArt"
        Me.grpBoxArt.Size = New System.Drawing.Size(644, 60)
        GroupBoxStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        GroupBoxStyle3.HeaderStyle = GroupBoxHeaderStyle3
        Me.grpBoxArt.Style = GroupBoxStyle3
        Me.grpBoxArt.TabIndex = 17
        Me.grpBoxArt.Text = "ungültige Artikel (Attributeinträge zu Artikeln fehlt)"
        '
        'cmdArtKorrigieren
        '
        Me.cmdArtKorrigieren.Description = Nothing
        Me.cmdArtKorrigieren.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdArtKorrigieren.Location = New System.Drawing.Point(566, 23)
        Me.cmdArtKorrigieren.Name = "cmdArtKorrigieren"
        Me.cmdArtKorrigieren.Size = New System.Drawing.Size(75, 22)
        ButtonStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdArtKorrigieren.Style = ButtonStyle3
        Me.cmdArtKorrigieren.TabIndex = 0
        Me.cmdArtKorrigieren.Text = "korrigieren"
        '
        'lblArtProbleme
        '
        Me.lblArtProbleme.BackColor = System.Drawing.Color.Transparent
        Me.lblArtProbleme.ForeColor = System.Drawing.Color.Black
        Me.lblArtProbleme.Location = New System.Drawing.Point(14, 29)
        Me.lblArtProbleme.Name = "lblArtProbleme"
        Me.lblArtProbleme.Size = New System.Drawing.Size(533, 20)
        LabelStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArtProbleme.Style = LabelStyle3
        Me.lblArtProbleme.TabIndex = 1
        Me.lblArtProbleme.TabStop = False
        Me.lblArtProbleme.Text = "Artikel"
        '
        'grpBoxBillingAttributProbleme
        '
        Me.grpBoxBillingAttributProbleme.Controls.Add(Me.cmdBillingAttributProbleme)
        Me.grpBoxBillingAttributProbleme.Controls.Add(Me.lblBillingAttributProbleme)
        Me.grpBoxBillingAttributProbleme.Location = New System.Drawing.Point(8, 12)
        Me.grpBoxBillingAttributProbleme.Name = "grpBoxBillingAttributProbleme"
        Me.grpBoxBillingAttributProbleme.Size = New System.Drawing.Size(644, 60)
        GroupBoxStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        GroupBoxStyle4.HeaderStyle = GroupBoxHeaderStyle4
        Me.grpBoxBillingAttributProbleme.Style = GroupBoxStyle4
        Me.grpBoxBillingAttributProbleme.TabIndex = 17
        Me.grpBoxBillingAttributProbleme.Text = "ungültige Rechnungsanschrift-Attribute"
        '
        'cmdBillingAttributProbleme
        '
        Me.cmdBillingAttributProbleme.Description = Nothing
        Me.cmdBillingAttributProbleme.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdBillingAttributProbleme.Location = New System.Drawing.Point(566, 24)
        Me.cmdBillingAttributProbleme.Name = "cmdBillingAttributProbleme"
        Me.cmdBillingAttributProbleme.Size = New System.Drawing.Size(75, 22)
        ButtonStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBillingAttributProbleme.Style = ButtonStyle4
        Me.cmdBillingAttributProbleme.TabIndex = 0
        Me.cmdBillingAttributProbleme.Text = "korrigieren"
        '
        'lblBillingAttributProbleme
        '
        Me.lblBillingAttributProbleme.BackColor = System.Drawing.Color.Transparent
        Me.lblBillingAttributProbleme.ForeColor = System.Drawing.Color.Black
        Me.lblBillingAttributProbleme.Location = New System.Drawing.Point(14, 27)
        Me.lblBillingAttributProbleme.Name = "lblBillingAttributProbleme"
        Me.lblBillingAttributProbleme.Size = New System.Drawing.Size(533, 20)
        LabelStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBillingAttributProbleme.Style = LabelStyle4
        Me.lblBillingAttributProbleme.TabIndex = 1
        Me.lblBillingAttributProbleme.TabStop = False
        Me.lblBillingAttributProbleme.Text = "Rechnungsadressenattribute"
        '
        'grpBoxShippingAttributProbleme
        '
        Me.grpBoxShippingAttributProbleme.Controls.Add(Me.cmdshippingAttributProbleme)
        Me.grpBoxShippingAttributProbleme.Controls.Add(Me.lblshippingAttributProbleme)
        Me.grpBoxShippingAttributProbleme.Location = New System.Drawing.Point(8, 87)
        Me.grpBoxShippingAttributProbleme.Name = "grpBoxShippingAttributProbleme"
        Me.grpBoxShippingAttributProbleme.Size = New System.Drawing.Size(644, 60)
        GroupBoxStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        GroupBoxStyle5.HeaderStyle = GroupBoxHeaderStyle5
        Me.grpBoxShippingAttributProbleme.Style = GroupBoxStyle5
        Me.grpBoxShippingAttributProbleme.TabIndex = 18
        Me.grpBoxShippingAttributProbleme.Text = "ungültige Lieferanschrift-Attribute"
        '
        'cmdshippingAttributProbleme
        '
        Me.cmdshippingAttributProbleme.Description = Nothing
        Me.cmdshippingAttributProbleme.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdshippingAttributProbleme.Location = New System.Drawing.Point(566, 23)
        Me.cmdshippingAttributProbleme.Name = "cmdshippingAttributProbleme"
        Me.cmdshippingAttributProbleme.Size = New System.Drawing.Size(75, 22)
        ButtonStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdshippingAttributProbleme.Style = ButtonStyle5
        Me.cmdshippingAttributProbleme.TabIndex = 0
        Me.cmdshippingAttributProbleme.Text = "korrigieren"
        '
        'lblshippingAttributProbleme
        '
        Me.lblshippingAttributProbleme.BackColor = System.Drawing.Color.Transparent
        Me.lblshippingAttributProbleme.ForeColor = System.Drawing.Color.Black
        Me.lblshippingAttributProbleme.Location = New System.Drawing.Point(14, 27)
        Me.lblshippingAttributProbleme.Name = "lblshippingAttributProbleme"
        Me.lblshippingAttributProbleme.Size = New System.Drawing.Size(533, 20)
        LabelStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblshippingAttributProbleme.Style = LabelStyle5
        Me.lblshippingAttributProbleme.TabIndex = 1
        Me.lblshippingAttributProbleme.TabStop = False
        Me.lblshippingAttributProbleme.Text = "Lieferadressenattribute"
        '
        'lblFortschritt
        '
        Me.lblFortschritt.BackColor = System.Drawing.Color.Transparent
        Me.lblFortschritt.ForeColor = System.Drawing.Color.Black
        Me.lblFortschritt.Location = New System.Drawing.Point(21, 455)
        Me.lblFortschritt.Name = "lblFortschritt"
        Me.lblFortschritt.Size = New System.Drawing.Size(619, 20)
        LabelStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFortschritt.Style = LabelStyle6
        Me.lblFortschritt.TabIndex = 19
        Me.lblFortschritt.TabStop = False
        Me.lblFortschritt.Text = "Fortschritt"
        Me.lblFortschritt.Visible = False
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage_Artikel)
        Me.TabControl.Location = New System.Drawing.Point(12, 47)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.Pages.AddRange(New PureComponents.EntrySet.Controls.TabPage() {Me.TabPage_Artikel, Me.TabPage_Kategorien, Me.TabPage_Bilder, Me.TabPage_Varianten})
        Me.TabControl.Size = New System.Drawing.Size(671, 402)
        TabControlStyle1.FadeColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(86, Byte), Integer))
        TabControlStyle1.TabButtonStyle = TabButtonStyle1
        TabControlStyle1.Theme = CType(1, PureComponents.EntrySet.Controls.TabControlTheme)
        Me.TabControl.Style = TabControlStyle1
        Me.TabControl.TabIndex = 20
        '
        'TabPage_Varianten
        '
        Me.TabPage_Varianten.Controls.Add(Me.lblHinweis)
        Me.TabPage_Varianten.Controls.Add(Me.grpBoxShopwareKorrektur)
        Me.TabPage_Varianten.Location = New System.Drawing.Point(1, 22)
        Me.TabPage_Varianten.Name = "TabPage_Varianten"
        Me.TabPage_Varianten.Size = New System.Drawing.Size(669, 379)
        TabControlStyle2.TabButtonStyle = TabButtonStyle2
        Me.TabPage_Varianten.Style = TabControlStyle2
        Me.TabPage_Varianten.TabIndex = 4
        Me.TabPage_Varianten.Text = "Varianten"
        '
        'lblHinweis
        '
        Me.lblHinweis.BackColor = System.Drawing.Color.Transparent
        Me.lblHinweis.ForeColor = System.Drawing.Color.Black
        Me.lblHinweis.Location = New System.Drawing.Point(22, 153)
        Me.lblHinweis.Name = "lblHinweis"
        Me.lblHinweis.Size = New System.Drawing.Size(460, 51)
        LabelStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHinweis.Style = LabelStyle7
        Me.lblHinweis.TabIndex = 33
        Me.lblHinweis.TabStop = False
        Me.lblHinweis.Text = "Eine ausführliche Erklärung, was welche Funktion macht erhalten Sie beim Klick au" & _
    "f den Button"
        '
        'grpBoxShopwareKorrektur
        '
        Me.grpBoxShopwareKorrektur.Controls.Add(Me.lblUnusedVariants)
        Me.grpBoxShopwareKorrektur.Controls.Add(Me.cmdUnusedVariants)
        Me.grpBoxShopwareKorrektur.Controls.Add(Me.lblCheckMainID)
        Me.grpBoxShopwareKorrektur.Controls.Add(Me.cmdCheckMainID)
        Me.grpBoxShopwareKorrektur.Controls.Add(Me.cmdCheckEmptyVars)
        Me.grpBoxShopwareKorrektur.Controls.Add(Me.lblCheckEmptyVars)
        Me.grpBoxShopwareKorrektur.Location = New System.Drawing.Point(18, 15)
        Me.grpBoxShopwareKorrektur.Name = "grpBoxShopwareKorrektur"
        Me.grpBoxShopwareKorrektur.Size = New System.Drawing.Size(398, 125)
        GroupBoxStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        GroupBoxStyle6.HeaderStyle = GroupBoxHeaderStyle6
        Me.grpBoxShopwareKorrektur.Style = GroupBoxStyle6
        Me.grpBoxShopwareKorrektur.TabIndex = 32
        Me.grpBoxShopwareKorrektur.Text = "Korrekturen in der Shopware Datenbank"
        '
        'lblUnusedVariants
        '
        Me.lblUnusedVariants.BackColor = System.Drawing.Color.Transparent
        Me.lblUnusedVariants.ForeColor = System.Drawing.Color.Black
        Me.lblUnusedVariants.Location = New System.Drawing.Point(159, 33)
        Me.lblUnusedVariants.Name = "lblUnusedVariants"
        Me.lblUnusedVariants.Size = New System.Drawing.Size(213, 23)
        LabelStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnusedVariants.Style = LabelStyle8
        Me.lblUnusedVariants.TabIndex = 19
        Me.lblUnusedVariants.TabStop = False
        Me.lblUnusedVariants.Text = "nicht mehr gültige Varianten prüfen"
        Me.lblUnusedVariants.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdUnusedVariants
        '
        Me.cmdUnusedVariants.Description = Nothing
        Me.cmdUnusedVariants.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdUnusedVariants.Location = New System.Drawing.Point(22, 33)
        Me.cmdUnusedVariants.Name = "cmdUnusedVariants"
        Me.cmdUnusedVariants.Size = New System.Drawing.Size(131, 23)
        ButtonStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUnusedVariants.Style = ButtonStyle6
        Me.cmdUnusedVariants.TabIndex = 0
        Me.cmdUnusedVariants.Text = "Varianten prüfen"
        '
        'lblCheckMainID
        '
        Me.lblCheckMainID.BackColor = System.Drawing.Color.Transparent
        Me.lblCheckMainID.ForeColor = System.Drawing.Color.Black
        Me.lblCheckMainID.Location = New System.Drawing.Point(159, 62)
        Me.lblCheckMainID.Name = "lblCheckMainID"
        Me.lblCheckMainID.Size = New System.Drawing.Size(236, 23)
        LabelStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCheckMainID.Style = LabelStyle9
        Me.lblCheckMainID.TabIndex = 21
        Me.lblCheckMainID.TabStop = False
        Me.lblCheckMainID.Text = "Hauptartikel von Varianten prüfen"
        Me.lblCheckMainID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdCheckMainID
        '
        Me.cmdCheckMainID.Description = Nothing
        Me.cmdCheckMainID.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdCheckMainID.Location = New System.Drawing.Point(22, 62)
        Me.cmdCheckMainID.Name = "cmdCheckMainID"
        Me.cmdCheckMainID.Size = New System.Drawing.Size(131, 23)
        ButtonStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCheckMainID.Style = ButtonStyle7
        Me.cmdCheckMainID.TabIndex = 1
        Me.cmdCheckMainID.Text = "Hauptvarianten prüfen"
        '
        'cmdCheckEmptyVars
        '
        Me.cmdCheckEmptyVars.Description = Nothing
        Me.cmdCheckEmptyVars.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdCheckEmptyVars.Location = New System.Drawing.Point(22, 91)
        Me.cmdCheckEmptyVars.Name = "cmdCheckEmptyVars"
        Me.cmdCheckEmptyVars.Size = New System.Drawing.Size(131, 23)
        ButtonStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCheckEmptyVars.Style = ButtonStyle8
        Me.cmdCheckEmptyVars.TabIndex = 2
        Me.cmdCheckEmptyVars.Text = "leere Auspräg. löschen"
        '
        'lblCheckEmptyVars
        '
        Me.lblCheckEmptyVars.BackColor = System.Drawing.Color.Transparent
        Me.lblCheckEmptyVars.ForeColor = System.Drawing.Color.Black
        Me.lblCheckEmptyVars.Location = New System.Drawing.Point(159, 91)
        Me.lblCheckEmptyVars.Name = "lblCheckEmptyVars"
        Me.lblCheckEmptyVars.Size = New System.Drawing.Size(213, 23)
        LabelStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCheckEmptyVars.Style = LabelStyle10
        Me.lblCheckEmptyVars.TabIndex = 23
        Me.lblCheckEmptyVars.TabStop = False
        Me.lblCheckEmptyVars.Text = "Leere Ausprägungen löschen"
        Me.lblCheckEmptyVars.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage_Artikel
        '
        Me.TabPage_Artikel.Controls.Add(Me.grpBoxStandardvariante)
        Me.TabPage_Artikel.Controls.Add(Me.grpBoxArtikel_nicht_in_Blattkategorie)
        Me.TabPage_Artikel.Controls.Add(Me.grpBoxungueltigeDS)
        Me.TabPage_Artikel.Controls.Add(Me.grpBoxArt)
        Me.TabPage_Artikel.Location = New System.Drawing.Point(1, 22)
        Me.TabPage_Artikel.Name = "TabPage_Artikel"
        Me.TabPage_Artikel.Size = New System.Drawing.Size(669, 379)
        TabButtonStyle3.FillStyle = CType(1, PureComponents.EntrySet.FillStyle)
        TabControlStyle3.TabButtonStyle = TabButtonStyle3
        TabControlStyle3.Theme = CType(2, PureComponents.EntrySet.Controls.TabControlTheme)
        Me.TabPage_Artikel.Style = TabControlStyle3
        Me.TabPage_Artikel.TabIndex = 0
        Me.TabPage_Artikel.Text = "Artikel"
        '
        'grpBoxStandardvariante
        '
        Me.grpBoxStandardvariante.Controls.Add(Me.cmdStandardvariante)
        Me.grpBoxStandardvariante.Controls.Add(Me.lblStandardvariante)
        Me.grpBoxStandardvariante.Location = New System.Drawing.Point(8, 153)
        Me.grpBoxStandardvariante.Name = "grpBoxStandardvariante"
        Me.grpBoxStandardvariante.Size = New System.Drawing.Size(644, 57)
        GroupBoxStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        GroupBoxStyle7.HeaderStyle = GroupBoxHeaderStyle7
        Me.grpBoxStandardvariante.Style = GroupBoxStyle7
        Me.grpBoxStandardvariante.TabIndex = 21
        Me.grpBoxStandardvariante.Text = "Hat ein Variantenartikel mehr als eine Standardvariante?"
        '
        'cmdStandardvariante
        '
        Me.cmdStandardvariante.Description = Nothing
        Me.cmdStandardvariante.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdStandardvariante.Location = New System.Drawing.Point(566, 20)
        Me.cmdStandardvariante.Name = "cmdStandardvariante"
        Me.cmdStandardvariante.Size = New System.Drawing.Size(75, 22)
        ButtonStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStandardvariante.Style = ButtonStyle9
        Me.cmdStandardvariante.TabIndex = 2
        Me.cmdStandardvariante.Text = "korrigieren"
        '
        'lblStandardvariante
        '
        Me.lblStandardvariante.BackColor = System.Drawing.Color.Transparent
        Me.lblStandardvariante.ForeColor = System.Drawing.Color.Black
        Me.lblStandardvariante.Location = New System.Drawing.Point(14, 26)
        Me.lblStandardvariante.Name = "lblStandardvariante"
        Me.lblStandardvariante.Size = New System.Drawing.Size(533, 18)
        LabelStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStandardvariante.Style = LabelStyle11
        Me.lblStandardvariante.TabIndex = 1
        Me.lblStandardvariante.TabStop = False
        Me.lblStandardvariante.Text = "geprüft wird, ob ein 'Hauptartikel' mehrere Varianten hat, die das Merkmal 'Ist S" & _
    "tandard' haben"
        '
        'grpBoxArtikel_nicht_in_Blattkategorie
        '
        Me.grpBoxArtikel_nicht_in_Blattkategorie.Controls.Add(Me.lblArtikel_nicht_in_Blattkategorie)
        Me.grpBoxArtikel_nicht_in_Blattkategorie.Location = New System.Drawing.Point(8, 216)
        Me.grpBoxArtikel_nicht_in_Blattkategorie.Name = "grpBoxArtikel_nicht_in_Blattkategorie"
        Me.grpBoxArtikel_nicht_in_Blattkategorie.Size = New System.Drawing.Size(644, 127)
        GroupBoxStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        GroupBoxStyle8.HeaderStyle = GroupBoxHeaderStyle8
        Me.grpBoxArtikel_nicht_in_Blattkategorie.Style = GroupBoxStyle8
        Me.grpBoxArtikel_nicht_in_Blattkategorie.TabIndex = 19
        Me.grpBoxArtikel_nicht_in_Blattkategorie.Text = "geprüft wird, ob alle Artikel - Kategoriezuordnungen plausibel sind"
        '
        'lblArtikel_nicht_in_Blattkategorie
        '
        Me.lblArtikel_nicht_in_Blattkategorie.BackColor = System.Drawing.Color.Transparent
        Me.lblArtikel_nicht_in_Blattkategorie.ForeColor = System.Drawing.Color.Black
        Me.lblArtikel_nicht_in_Blattkategorie.Location = New System.Drawing.Point(14, 27)
        Me.lblArtikel_nicht_in_Blattkategorie.Name = "lblArtikel_nicht_in_Blattkategorie"
        Me.lblArtikel_nicht_in_Blattkategorie.Size = New System.Drawing.Size(619, 97)
        LabelStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArtikel_nicht_in_Blattkategorie.Style = LabelStyle12
        Me.lblArtikel_nicht_in_Blattkategorie.TabIndex = 1
        Me.lblArtikel_nicht_in_Blattkategorie.TabStop = False
        Me.lblArtikel_nicht_in_Blattkategorie.Text = "Alle Artikel sind Kategorien zugeordnet, die jeweils keine Oberkategorie sind - a" & _
    "lles in Ordnung."
        '
        'TabPage_Kategorien
        '
        Me.TabPage_Kategorien.Controls.Add(Me.grpBoxArtKat)
        Me.TabPage_Kategorien.Location = New System.Drawing.Point(1, 22)
        Me.TabPage_Kategorien.Name = "TabPage_Kategorien"
        Me.TabPage_Kategorien.Size = New System.Drawing.Size(669, 379)
        TabControlStyle4.TabButtonStyle = TabButtonStyle4
        Me.TabPage_Kategorien.Style = TabControlStyle4
        Me.TabPage_Kategorien.TabIndex = 1
        Me.TabPage_Kategorien.Text = "Kategorien"
        '
        'TabPage_Bilder
        '
        Me.TabPage_Bilder.Controls.Add(Me.grpBoxUngueltigeVar2Image)
        Me.TabPage_Bilder.Controls.Add(Me.grpBoxUngueltigeImage2Medien)
        Me.TabPage_Bilder.Location = New System.Drawing.Point(1, 22)
        Me.TabPage_Bilder.Name = "TabPage_Bilder"
        Me.TabPage_Bilder.Size = New System.Drawing.Size(669, 379)
        TabControlStyle5.TabButtonStyle = TabButtonStyle5
        Me.TabPage_Bilder.Style = TabControlStyle5
        Me.TabPage_Bilder.TabIndex = 3
        Me.TabPage_Bilder.Text = "Bilder"
        '
        'grpBoxUngueltigeVar2Image
        '
        Me.grpBoxUngueltigeVar2Image.Controls.Add(Me.cmdUngueltigeVar2Image)
        Me.grpBoxUngueltigeVar2Image.Controls.Add(Me.lblUngueltigeVar2Image)
        Me.grpBoxUngueltigeVar2Image.Location = New System.Drawing.Point(8, 87)
        Me.grpBoxUngueltigeVar2Image.Name = "grpBoxUngueltigeVar2Image"
        Me.grpBoxUngueltigeVar2Image.Size = New System.Drawing.Size(644, 60)
        GroupBoxStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        GroupBoxStyle9.HeaderStyle = GroupBoxHeaderStyle9
        Me.grpBoxUngueltigeVar2Image.Style = GroupBoxStyle9
        Me.grpBoxUngueltigeVar2Image.TabIndex = 17
        Me.grpBoxUngueltigeVar2Image.Text = "ungültige Variantenartikel-Bildverweise auf Medien-Daten, die es nicht mehr gibt" & _
    " ?"
        '
        'cmdUngueltigeVar2Image
        '
        Me.cmdUngueltigeVar2Image.Description = Nothing
        Me.cmdUngueltigeVar2Image.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdUngueltigeVar2Image.Location = New System.Drawing.Point(566, 24)
        Me.cmdUngueltigeVar2Image.Name = "cmdUngueltigeVar2Image"
        Me.cmdUngueltigeVar2Image.Size = New System.Drawing.Size(75, 22)
        ButtonStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUngueltigeVar2Image.Style = ButtonStyle10
        Me.cmdUngueltigeVar2Image.TabIndex = 0
        Me.cmdUngueltigeVar2Image.Text = "korrigieren"
        '
        'lblUngueltigeVar2Image
        '
        Me.lblUngueltigeVar2Image.BackColor = System.Drawing.Color.Transparent
        Me.lblUngueltigeVar2Image.ForeColor = System.Drawing.Color.Black
        Me.lblUngueltigeVar2Image.Location = New System.Drawing.Point(14, 26)
        Me.lblUngueltigeVar2Image.Name = "lblUngueltigeVar2Image"
        Me.lblUngueltigeVar2Image.Size = New System.Drawing.Size(533, 20)
        LabelStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUngueltigeVar2Image.Style = LabelStyle13
        Me.lblUngueltigeVar2Image.TabIndex = 1
        Me.lblUngueltigeVar2Image.TabStop = False
        Me.lblUngueltigeVar2Image.Text = "Es gibt bei Artikeln x Datensätze, die zu keiner gültigen Mediendazei zeigen."
        '
        'grpBoxUngueltigeImage2Medien
        '
        Me.grpBoxUngueltigeImage2Medien.Controls.Add(Me.cmdArticleImage2MedienVerweis)
        Me.grpBoxUngueltigeImage2Medien.Controls.Add(Me.lblArticleImage2MedienVerweis)
        Me.grpBoxUngueltigeImage2Medien.Location = New System.Drawing.Point(8, 12)
        Me.grpBoxUngueltigeImage2Medien.Name = "grpBoxUngueltigeImage2Medien"
        Me.grpBoxUngueltigeImage2Medien.Size = New System.Drawing.Size(644, 60)
        GroupBoxStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        GroupBoxStyle10.HeaderStyle = GroupBoxHeaderStyle10
        Me.grpBoxUngueltigeImage2Medien.Style = GroupBoxStyle10
        Me.grpBoxUngueltigeImage2Medien.TabIndex = 16
        Me.grpBoxUngueltigeImage2Medien.Text = "ungültige Bildverweise auf Medien-Daten, die es nicht mehr gibt ?"
        '
        'cmdArticleImage2MedienVerweis
        '
        Me.cmdArticleImage2MedienVerweis.Description = Nothing
        Me.cmdArticleImage2MedienVerweis.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdArticleImage2MedienVerweis.Location = New System.Drawing.Point(566, 24)
        Me.cmdArticleImage2MedienVerweis.Name = "cmdArticleImage2MedienVerweis"
        Me.cmdArticleImage2MedienVerweis.Size = New System.Drawing.Size(75, 22)
        ButtonStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdArticleImage2MedienVerweis.Style = ButtonStyle11
        Me.cmdArticleImage2MedienVerweis.TabIndex = 0
        Me.cmdArticleImage2MedienVerweis.Text = "korrigieren"
        '
        'lblArticleImage2MedienVerweis
        '
        Me.lblArticleImage2MedienVerweis.BackColor = System.Drawing.Color.Transparent
        Me.lblArticleImage2MedienVerweis.ForeColor = System.Drawing.Color.Black
        Me.lblArticleImage2MedienVerweis.Location = New System.Drawing.Point(14, 26)
        Me.lblArticleImage2MedienVerweis.Name = "lblArticleImage2MedienVerweis"
        Me.lblArticleImage2MedienVerweis.Size = New System.Drawing.Size(533, 20)
        LabelStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArticleImage2MedienVerweis.Style = LabelStyle14
        Me.lblArticleImage2MedienVerweis.TabIndex = 1
        Me.lblArticleImage2MedienVerweis.TabStop = False
        Me.lblArticleImage2MedienVerweis.Text = "Es gibt bei Artikeln x Datensätze, die zu keiner gültigen Mediendazei zeigen."
        '
        'TabPage_Anschriften
        '
        Me.TabPage_Anschriften.Controls.Add(Me.grpBoxBillingAttributProbleme)
        Me.TabPage_Anschriften.Controls.Add(Me.grpBoxShippingAttributProbleme)
        Me.TabPage_Anschriften.Location = New System.Drawing.Point(1, 22)
        Me.TabPage_Anschriften.Name = "TabPage_Anschriften"
        Me.TabPage_Anschriften.Size = New System.Drawing.Size(669, 379)
        TabControlStyle6.TabButtonStyle = TabButtonStyle6
        Me.TabPage_Anschriften.Style = TabControlStyle6
        Me.TabPage_Anschriften.TabIndex = 2
        Me.TabPage_Anschriften.Text = "Anschriften"
        '
        'TabPage_Kunden
        '
        Me.TabPage_Kunden.Controls.Add(Me.grpBoxKundenDebit)
        Me.TabPage_Kunden.Location = New System.Drawing.Point(1, 22)
        Me.TabPage_Kunden.Name = "TabPage_Kunden"
        Me.TabPage_Kunden.Size = New System.Drawing.Size(669, 379)
        TabControlStyle7.TabButtonStyle = TabButtonStyle7
        Me.TabPage_Kunden.Style = TabControlStyle7
        Me.TabPage_Kunden.TabIndex = 4
        Me.TabPage_Kunden.Text = "Kunden"
        '
        'grpBoxKundenDebit
        '
        Me.grpBoxKundenDebit.Controls.Add(Me.lbldoppelteBankdaten)
        Me.grpBoxKundenDebit.Controls.Add(Me.cmdLeereBankdaten)
        Me.grpBoxKundenDebit.Controls.Add(Me.lblLeereBankdaten)
        Me.grpBoxKundenDebit.Location = New System.Drawing.Point(8, 12)
        Me.grpBoxKundenDebit.Name = "grpBoxKundenDebit"
        Me.grpBoxKundenDebit.Size = New System.Drawing.Size(644, 145)
        GroupBoxStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        GroupBoxStyle11.HeaderStyle = GroupBoxHeaderStyle11
        Me.grpBoxKundenDebit.Style = GroupBoxStyle11
        Me.grpBoxKundenDebit.TabIndex = 1
        Me.grpBoxKundenDebit.Text = "Bankverbindungsdaten der Kunden"
        '
        'lbldoppelteBankdaten
        '
        Me.lbldoppelteBankdaten.BackColor = System.Drawing.Color.Transparent
        Me.lbldoppelteBankdaten.ForeColor = System.Drawing.Color.Black
        Me.lbldoppelteBankdaten.Location = New System.Drawing.Point(14, 66)
        Me.lbldoppelteBankdaten.Name = "lbldoppelteBankdaten"
        Me.lbldoppelteBankdaten.Size = New System.Drawing.Size(619, 69)
        LabelStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldoppelteBankdaten.Style = LabelStyle15
        Me.lbldoppelteBankdaten.TabIndex = 3
        Me.lbldoppelteBankdaten.TabStop = False
        Me.lbldoppelteBankdaten.Text = "es gibt im Shop keine doppelten Bankverbindungsdaten - alles in Ordnung"
        '
        'cmdLeereBankdaten
        '
        Me.cmdLeereBankdaten.Description = Nothing
        Me.cmdLeereBankdaten.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdLeereBankdaten.Location = New System.Drawing.Point(566, 24)
        Me.cmdLeereBankdaten.Name = "cmdLeereBankdaten"
        Me.cmdLeereBankdaten.Size = New System.Drawing.Size(75, 22)
        ButtonStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLeereBankdaten.Style = ButtonStyle12
        Me.cmdLeereBankdaten.TabIndex = 2
        Me.cmdLeereBankdaten.Text = "korrigieren"
        '
        'lblLeereBankdaten
        '
        Me.lblLeereBankdaten.BackColor = System.Drawing.Color.Transparent
        Me.lblLeereBankdaten.ForeColor = System.Drawing.Color.Black
        Me.lblLeereBankdaten.Location = New System.Drawing.Point(14, 27)
        Me.lblLeereBankdaten.Name = "lblLeereBankdaten"
        Me.lblLeereBankdaten.Size = New System.Drawing.Size(533, 20)
        LabelStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLeereBankdaten.Style = LabelStyle16
        Me.lblLeereBankdaten.TabIndex = 1
        Me.lblLeereBankdaten.TabStop = False
        Me.lblLeereBankdaten.Text = "es gibt im Shop keine leeren Bankverbindungsdaten - alles in Ordnung"
        '
        'frmEinstReorgWartung
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(755, 550)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.lblFortschritt)
        Me.Controls.Add(Me.pBarFortschritt)
        Me.Controls.Add(Me.PanelOben)
        Me.Name = "frmEinstReorgWartung"
        Me.Text = "Prüfungen"
        Me.PanelOben.ResumeLayout(False)
        Me.PanelOben.PerformLayout()
        Me.grpBoxungueltigeDS.ResumeLayout(False)
        CType(Me.cmdungueltigeKorrigieren, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblungueltigeDS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBoxArtKat.ResumeLayout(False)
        CType(Me.cmdArtKatKorrigieren, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblArtKatProbleme, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBoxArt.ResumeLayout(False)
        CType(Me.cmdArtKorrigieren, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblArtProbleme, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBoxBillingAttributProbleme.ResumeLayout(False)
        CType(Me.cmdBillingAttributProbleme, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblBillingAttributProbleme, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBoxShippingAttributProbleme.ResumeLayout(False)
        CType(Me.cmdshippingAttributProbleme, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblshippingAttributProbleme, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblFortschritt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage_Varianten.ResumeLayout(False)
        CType(Me.lblHinweis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBoxShopwareKorrektur.ResumeLayout(False)
        CType(Me.lblUnusedVariants, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdUnusedVariants, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCheckMainID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdCheckMainID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdCheckEmptyVars, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCheckEmptyVars, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Artikel.ResumeLayout(False)
        Me.grpBoxStandardvariante.ResumeLayout(False)
        CType(Me.cmdStandardvariante, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblStandardvariante, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBoxArtikel_nicht_in_Blattkategorie.ResumeLayout(False)
        CType(Me.lblArtikel_nicht_in_Blattkategorie, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Kategorien.ResumeLayout(False)
        Me.TabPage_Bilder.ResumeLayout(False)
        Me.grpBoxUngueltigeVar2Image.ResumeLayout(False)
        CType(Me.cmdUngueltigeVar2Image, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblUngueltigeVar2Image, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBoxUngueltigeImage2Medien.ResumeLayout(False)
        CType(Me.cmdArticleImage2MedienVerweis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblArticleImage2MedienVerweis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Anschriften.ResumeLayout(False)
        Me.TabPage_Kunden.ResumeLayout(False)
        Me.grpBoxKundenDebit.ResumeLayout(False)
        CType(Me.lbldoppelteBankdaten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdLeereBankdaten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLeereBankdaten, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelOben As System.Windows.Forms.Panel
    Friend WithEvents lblHeadline As System.Windows.Forms.Label
    Friend WithEvents pBarFortschritt As System.Windows.Forms.ProgressBar
    Friend WithEvents grpBoxungueltigeDS As PureComponents.EntrySet.Controls.GroupBox
    Friend WithEvents lblungueltigeDS As PureComponents.EntrySet.Controls.Label
    Friend WithEvents cmdungueltigeKorrigieren As PureComponents.EntrySet.Controls.Button
    Friend WithEvents grpBoxArtKat As PureComponents.EntrySet.Controls.GroupBox
    Friend WithEvents lblArtKatProbleme As PureComponents.EntrySet.Controls.Label
    Friend WithEvents grpBoxArt As PureComponents.EntrySet.Controls.GroupBox
    Friend WithEvents cmdArtKatKorrigieren As PureComponents.EntrySet.Controls.Button
    Friend WithEvents cmdArtKorrigieren As PureComponents.EntrySet.Controls.Button
    Friend WithEvents lblArtProbleme As PureComponents.EntrySet.Controls.Label
    Friend WithEvents grpBoxBillingAttributProbleme As PureComponents.EntrySet.Controls.GroupBox
    Friend WithEvents cmdBillingAttributProbleme As PureComponents.EntrySet.Controls.Button
    Friend WithEvents lblBillingAttributProbleme As PureComponents.EntrySet.Controls.Label
    Friend WithEvents grpBoxShippingAttributProbleme As PureComponents.EntrySet.Controls.GroupBox
    Friend WithEvents cmdshippingAttributProbleme As PureComponents.EntrySet.Controls.Button
    Friend WithEvents lblshippingAttributProbleme As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblFortschritt As PureComponents.EntrySet.Controls.Label
    Friend WithEvents TabControl As PureComponents.EntrySet.Controls.TabControl
    Friend WithEvents TabPage_Artikel As PureComponents.EntrySet.Controls.TabPage
    Friend WithEvents TabPage_Bilder As PureComponents.EntrySet.Controls.TabPage
    Friend WithEvents TabPage_Kategorien As PureComponents.EntrySet.Controls.TabPage
    Friend WithEvents TabPage_Anschriften As PureComponents.EntrySet.Controls.TabPage
    Friend WithEvents grpBoxUngueltigeImage2Medien As PureComponents.EntrySet.Controls.GroupBox
    Friend WithEvents cmdArticleImage2MedienVerweis As PureComponents.EntrySet.Controls.Button
    Friend WithEvents lblArticleImage2MedienVerweis As PureComponents.EntrySet.Controls.Label
    Friend WithEvents grpBoxUngueltigeVar2Image As PureComponents.EntrySet.Controls.GroupBox
    Friend WithEvents cmdUngueltigeVar2Image As PureComponents.EntrySet.Controls.Button
    Friend WithEvents lblUngueltigeVar2Image As PureComponents.EntrySet.Controls.Label
    Friend WithEvents TabPage_Kunden As PureComponents.EntrySet.Controls.TabPage
    Friend WithEvents grpBoxKundenDebit As PureComponents.EntrySet.Controls.GroupBox
    Friend WithEvents cmdLeereBankdaten As PureComponents.EntrySet.Controls.Button
    Friend WithEvents lblLeereBankdaten As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lbldoppelteBankdaten As PureComponents.EntrySet.Controls.Label
    Friend WithEvents grpBoxArtikel_nicht_in_Blattkategorie As PureComponents.EntrySet.Controls.GroupBox
    Friend WithEvents lblArtikel_nicht_in_Blattkategorie As PureComponents.EntrySet.Controls.Label
    Friend WithEvents grpBoxStandardvariante As PureComponents.EntrySet.Controls.GroupBox
    Friend WithEvents cmdStandardvariante As PureComponents.EntrySet.Controls.Button
    Friend WithEvents lblStandardvariante As PureComponents.EntrySet.Controls.Label
    Friend WithEvents TabPage_Varianten As PureComponents.EntrySet.Controls.TabPage
    Friend WithEvents lblHinweis As PureComponents.EntrySet.Controls.Label
    Friend WithEvents grpBoxShopwareKorrektur As PureComponents.EntrySet.Controls.GroupBox
    Friend WithEvents lblUnusedVariants As PureComponents.EntrySet.Controls.Label
    Friend WithEvents cmdUnusedVariants As PureComponents.EntrySet.Controls.Button
    Friend WithEvents lblCheckMainID As PureComponents.EntrySet.Controls.Label
    Friend WithEvents cmdCheckMainID As PureComponents.EntrySet.Controls.Button
    Friend WithEvents cmdCheckEmptyVars As PureComponents.EntrySet.Controls.Button
    Friend WithEvents lblCheckEmptyVars As PureComponents.EntrySet.Controls.Label
End Class
