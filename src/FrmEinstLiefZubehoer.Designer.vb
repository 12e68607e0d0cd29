<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEinstLiefZubehoer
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
        Dim LabelStyle5 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle6 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim ButtonStyle3 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim MarkStyle5 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle6 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip5 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel5 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle5 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle5 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim LabelStyle1 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim Mark1 As PureComponents.EntrySet.Mark = New PureComponents.EntrySet.Mark()
        Dim MarkStyle1 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim Mark2 As PureComponents.EntrySet.Mark = New PureComponents.EntrySet.Mark()
        Dim MarkStyle11 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip1 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel1 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim ComboBoxStyle1 As PureComponents.EntrySet.Controls.ComboBoxStyle = New PureComponents.EntrySet.Controls.ComboBoxStyle()
        Dim ComboBoxStyleList1 As PureComponents.EntrySet.Controls.ComboBoxStyleList = New PureComponents.EntrySet.Controls.ComboBoxStyleList()
        Dim ComboBoxStyleListItem1 As PureComponents.EntrySet.Controls.ComboBoxStyleListItem = New PureComponents.EntrySet.Controls.ComboBoxStyleListItem()
        Dim ControlProgressStyle1 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim LabelStyle2 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim MarkStyle2 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle12 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip2 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel2 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle1 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle11 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim LabelStyle3 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim Mark3 As PureComponents.EntrySet.Mark = New PureComponents.EntrySet.Mark()
        Dim MarkStyle3 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim Mark4 As PureComponents.EntrySet.Mark = New PureComponents.EntrySet.Mark()
        Dim MarkStyle13 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip3 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel3 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim ComboBoxStyle2 As PureComponents.EntrySet.Controls.ComboBoxStyle = New PureComponents.EntrySet.Controls.ComboBoxStyle()
        Dim ComboBoxStyleList2 As PureComponents.EntrySet.Controls.ComboBoxStyleList = New PureComponents.EntrySet.Controls.ComboBoxStyleList()
        Dim ComboBoxStyleListItem2 As PureComponents.EntrySet.Controls.ComboBoxStyleListItem = New PureComponents.EntrySet.Controls.ComboBoxStyleListItem()
        Dim ControlProgressStyle21 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim LabelStyle4 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle7 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim CheckBoxStyle3 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle3 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle3 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim MarkStyle3x As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle4 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip4 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel4 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle2 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle3 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim Mark1x As PureComponents.EntrySet.Mark = New PureComponents.EntrySet.Mark()
        Dim MarkStyle7 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim Mark3x As PureComponents.EntrySet.Mark = New PureComponents.EntrySet.Mark()
        Dim MarkStyle8 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip5x As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel5x As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim ComboBoxStyle2x As PureComponents.EntrySet.Controls.ComboBoxStyle = New PureComponents.EntrySet.Controls.ComboBoxStyle()
        Dim ComboBoxStyleList2x As PureComponents.EntrySet.Controls.ComboBoxStyleList = New PureComponents.EntrySet.Controls.ComboBoxStyleList()
        Dim ComboBoxStyleListItem2x As PureComponents.EntrySet.Controls.ComboBoxStyleListItem = New PureComponents.EntrySet.Controls.ComboBoxStyleListItem()
        Dim ControlProgressStyle2 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim DividerStyle16 As PureComponents.EntrySet.Controls.DividerStyle = New PureComponents.EntrySet.Controls.DividerStyle()
        Dim LabelStyle2x As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle8 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim DividerStyle16x As PureComponents.EntrySet.Controls.DividerStyle = New PureComponents.EntrySet.Controls.DividerStyle()
        Dim LabelStyle3x As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle4x As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim CheckBoxStyle3x As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle3x As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle3x As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim CheckBoxStyle2 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle2 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle2 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim ButtonStyle1 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim ButtonStyle2 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Me.lblHinweis = New PureComponents.EntrySet.Controls.Label()
        Me.lblLokaldateiZub = New PureComponents.EntrySet.Controls.Label()
        Me.cmdLokaldateiZubehoer = New PureComponents.EntrySet.Controls.Button()
        Me.txtLokaldateiZub = New PureComponents.EntrySet.Controls.EditBox()
        Me.lblLOKALDATEIPREISEVar = New PureComponents.EntrySet.Controls.Label()
        Me.ComboLOKALDATEIZubVAR = New PureComponents.EntrySet.Controls.ComboBox()
        Me.lblLOKALDATEIPREISEQUOTE = New PureComponents.EntrySet.Controls.Label()
        Me.txtLOKALDATEIZubQUOTE = New PureComponents.EntrySet.Controls.EditBox()
        Me.lblLOKALDATEIPREISECode = New PureComponents.EntrySet.Controls.Label()
        Me.ComboLOKALDATEIZubCode = New PureComponents.EntrySet.Controls.ComboBox()
        Me.lblLOKALDATEIPREISETRENNER = New PureComponents.EntrySet.Controls.Label()
        Me.lblLokaldateiPreiseTyp = New PureComponents.EntrySet.Controls.Label()
        Me.chkLokaldateiZubHasHeader = New PureComponents.EntrySet.Controls.CheckBox()
        Me.txtLOKALDATEIZubTRENNER = New PureComponents.EntrySet.Controls.EditBox()
        Me.ComboLokaldateiZubTyp = New PureComponents.EntrySet.Controls.ComboBox()
        Me.Divider1 = New PureComponents.EntrySet.Controls.Divider()
        Me.lblZubHauptartNr = New PureComponents.EntrySet.Controls.Label()
        Me.lblVorschau = New System.Windows.Forms.Label()
        Me.lblHilfe = New PureComponents.EntrySet.Controls.Label()
        Me.txtZubHauptartNr = New System.Windows.Forms.TextBox()
        Me.Divider3 = New PureComponents.EntrySet.Controls.Divider()
        Me.lblVorschauLabel = New PureComponents.EntrySet.Controls.Label()
        Me.txtZubartNr = New System.Windows.Forms.TextBox()
        Me.lblZubartNr = New PureComponents.EntrySet.Controls.Label()
        Me.chkNoAbgleichZub = New PureComponents.EntrySet.Controls.CheckBox()
        Me.chkZubNoUpdate = New PureComponents.EntrySet.Controls.CheckBox()
        Me.cmdFX_LL = New PureComponents.EntrySet.Controls.Button()
        Me.cmdPreislisteVorschau = New PureComponents.EntrySet.Controls.Button()
        Me.ControlHighlight = New PureComponents.EntrySet.Controls.ControlHighlight()
        CType(Me.lblHinweis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLokaldateiZub, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdLokaldateiZubehoer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLokaldateiZub, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLOKALDATEIPREISEVar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboLOKALDATEIZubVAR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLOKALDATEIPREISEQUOTE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLOKALDATEIZubQUOTE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLOKALDATEIPREISECode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboLOKALDATEIZubCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLOKALDATEIPREISETRENNER, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLokaldateiPreiseTyp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLOKALDATEIZubTRENNER, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboLokaldateiZubTyp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblZubHauptartNr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblHilfe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblVorschauLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblZubartNr, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.lblHinweis.Size = New System.Drawing.Size(637, 44)
        LabelStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        LabelStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHinweis.Style = LabelStyle5
        Me.lblHinweis.TabIndex = 2
        Me.lblHinweis.TabStop = False
        Me.lblHinweis.Text = "Einstellungen für die lokale Preisdatei für Zubehör dieses Lieferanten"
        '
        'lblLokaldateiZub
        '
        Me.lblLokaldateiZub.BackColor = System.Drawing.Color.Transparent
        Me.lblLokaldateiZub.ForeColor = System.Drawing.Color.Black
        Me.lblLokaldateiZub.Location = New System.Drawing.Point(12, 90)
        Me.lblLokaldateiZub.Name = "lblLokaldateiZub"
        Me.lblLokaldateiZub.Size = New System.Drawing.Size(179, 17)
        LabelStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLokaldateiZub.Style = LabelStyle6
        Me.lblLokaldateiZub.TabIndex = 18
        Me.lblLokaldateiZub.TabStop = False
        Me.lblLokaldateiZub.Text = "lokale Preislistendatei für Zubehör"
        '
        'cmdLokaldateiZubehoer
        '
        Me.cmdLokaldateiZubehoer.Description = Nothing
        Me.cmdLokaldateiZubehoer.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdLokaldateiZubehoer.Location = New System.Drawing.Point(629, 90)
        Me.cmdLokaldateiZubehoer.Name = "cmdLokaldateiZubehoer"
        Me.cmdLokaldateiZubehoer.Size = New System.Drawing.Size(20, 20)
        ButtonStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLokaldateiZubehoer.Style = ButtonStyle3
        Me.cmdLokaldateiZubehoer.TabIndex = 2
        Me.cmdLokaldateiZubehoer.Text = "..."
        '
        'txtLokaldateiZub
        '
        Me.txtLokaldateiZub.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtLokaldateiZub.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtLokaldateiZub.Description = Nothing
        Me.txtLokaldateiZub.HintText = ""
        Me.txtLokaldateiZub.LeftMark.Style = MarkStyle5
        Me.txtLokaldateiZub.Location = New System.Drawing.Point(207, 90)
        Me.txtLokaldateiZub.Name = "txtLokaldateiZub"
        Me.txtLokaldateiZub.RightMark.Style = MarkStyle6
        ScreenTip5.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip5.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip5.FadeColor = System.Drawing.Color.White
        ScreenTip5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip5.ForeColor = System.Drawing.Color.Black
        Me.txtLokaldateiZub.ScreenTip = ScreenTip5
        Me.txtLokaldateiZub.Size = New System.Drawing.Size(416, 20)
        Me.txtLokaldateiZub.StickyLabel = StickyLabel5
        EditBoxStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle5.FadeColor = System.Drawing.Color.White
        EditBoxStyle5.ProgressStyle = ControlProgressStyle5
        Me.txtLokaldateiZub.Style = EditBoxStyle5
        Me.txtLokaldateiZub.TabIndex = 1
        '
        'lblLOKALDATEIPREISEVar
        '
        Me.lblLOKALDATEIPREISEVar.BackColor = System.Drawing.Color.Transparent
        Me.lblLOKALDATEIPREISEVar.ForeColor = System.Drawing.Color.Black
        Me.lblLOKALDATEIPREISEVar.Location = New System.Drawing.Point(470, 116)
        Me.lblLOKALDATEIPREISEVar.Name = "lblLOKALDATEIPREISEVar"
        Me.lblLOKALDATEIPREISEVar.Size = New System.Drawing.Size(54, 18)
        LabelStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLOKALDATEIPREISEVar.Style = LabelStyle1
        Me.lblLOKALDATEIPREISEVar.TabIndex = 60
        Me.lblLOKALDATEIPREISEVar.TabStop = False
        Me.lblLOKALDATEIPREISEVar.Text = "Variante"
        '
        'ComboLOKALDATEIZubVAR
        '
        Me.ComboLOKALDATEIZubVAR.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.ComboLOKALDATEIZubVAR.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.ComboLOKALDATEIZubVAR.Description = Nothing
        Me.ComboLOKALDATEIZubVAR.DropDownVisibleItems = 3
        Me.ComboLOKALDATEIZubVAR.Items.Add("Var 1")
        Me.ComboLOKALDATEIZubVAR.Items.Add("Var 2")
        Mark1.Style = MarkStyle1
        Me.ComboLOKALDATEIZubVAR.LeftMark = Mark1
        Me.ComboLOKALDATEIZubVAR.Location = New System.Drawing.Point(470, 138)
        Me.ComboLOKALDATEIZubVAR.Name = "ComboLOKALDATEIZubVAR"
        Mark2.Style = MarkStyle11
        Me.ComboLOKALDATEIZubVAR.RightMark = Mark2
        ScreenTip1.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip1.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip1.FadeColor = System.Drawing.Color.White
        ScreenTip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip1.ForeColor = System.Drawing.Color.Black
        Me.ComboLOKALDATEIZubVAR.ScreenTip = ScreenTip1
        Me.ComboLOKALDATEIZubVAR.Size = New System.Drawing.Size(72, 20)
        Me.ComboLOKALDATEIZubVAR.StickyLabel = StickyLabel1
        ComboBoxStyleList1.ItemStyle = ComboBoxStyleListItem1
        ComboBoxStyle1.ListStyle = ComboBoxStyleList1
        ControlProgressStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle1.FadeColor = System.Drawing.Color.White
        ComboBoxStyle1.ProgressStyle = ControlProgressStyle1
        Me.ComboLOKALDATEIZubVAR.Style = ComboBoxStyle1
        Me.ComboLOKALDATEIZubVAR.TabIndex = 8
        '
        'lblLOKALDATEIPREISEQUOTE
        '
        Me.lblLOKALDATEIPREISEQUOTE.BackColor = System.Drawing.Color.Transparent
        Me.lblLOKALDATEIPREISEQUOTE.ForeColor = System.Drawing.Color.Black
        Me.lblLOKALDATEIPREISEQUOTE.Location = New System.Drawing.Point(266, 112)
        Me.lblLOKALDATEIPREISEQUOTE.Name = "lblLOKALDATEIPREISEQUOTE"
        Me.lblLOKALDATEIPREISEQUOTE.Size = New System.Drawing.Size(90, 18)
        LabelStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLOKALDATEIPREISEQUOTE.Style = LabelStyle2
        Me.lblLOKALDATEIPREISEQUOTE.TabIndex = 58
        Me.lblLOKALDATEIPREISEQUOTE.TabStop = False
        Me.lblLOKALDATEIPREISEQUOTE.Text = "Feldbegrenzung"
        '
        'txtLOKALDATEIZubQUOTE
        '
        Me.txtLOKALDATEIZubQUOTE.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtLOKALDATEIZubQUOTE.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtLOKALDATEIZubQUOTE.Description = Nothing
        Me.txtLOKALDATEIZubQUOTE.HintText = ""
        Me.txtLOKALDATEIZubQUOTE.LeftMark.Style = MarkStyle2
        Me.txtLOKALDATEIZubQUOTE.Location = New System.Drawing.Point(266, 138)
        Me.txtLOKALDATEIZubQUOTE.Name = "txtLOKALDATEIZubQUOTE"
        Me.txtLOKALDATEIZubQUOTE.RightMark.Style = MarkStyle12
        ScreenTip2.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip2.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip2.FadeColor = System.Drawing.Color.White
        ScreenTip2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip2.ForeColor = System.Drawing.Color.Black
        Me.txtLOKALDATEIZubQUOTE.ScreenTip = ScreenTip2
        Me.txtLOKALDATEIZubQUOTE.Size = New System.Drawing.Size(90, 20)
        Me.txtLOKALDATEIZubQUOTE.StickyLabel = StickyLabel2
        EditBoxStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle11.FadeColor = System.Drawing.Color.White
        EditBoxStyle1.ProgressStyle = ControlProgressStyle11
        Me.txtLOKALDATEIZubQUOTE.Style = EditBoxStyle1
        Me.txtLOKALDATEIZubQUOTE.TabIndex = 6
        '
        'lblLOKALDATEIPREISECode
        '
        Me.lblLOKALDATEIPREISECode.BackColor = System.Drawing.Color.Transparent
        Me.lblLOKALDATEIPREISECode.ForeColor = System.Drawing.Color.Black
        Me.lblLOKALDATEIPREISECode.Location = New System.Drawing.Point(362, 114)
        Me.lblLOKALDATEIPREISECode.Name = "lblLOKALDATEIPREISECode"
        Me.lblLOKALDATEIPREISECode.Size = New System.Drawing.Size(102, 18)
        LabelStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLOKALDATEIPREISECode.Style = LabelStyle3
        Me.lblLOKALDATEIPREISECode.TabIndex = 56
        Me.lblLOKALDATEIPREISECode.TabStop = False
        Me.lblLOKALDATEIPREISECode.Text = "Codierung"
        Me.lblLOKALDATEIPREISECode.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ComboLOKALDATEIZubCode
        '
        Me.ComboLOKALDATEIZubCode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.ComboLOKALDATEIZubCode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.ComboLOKALDATEIZubCode.Description = Nothing
        Mark3.Style = MarkStyle3
        Me.ComboLOKALDATEIZubCode.LeftMark = Mark3
        Me.ComboLOKALDATEIZubCode.Location = New System.Drawing.Point(362, 138)
        Me.ComboLOKALDATEIZubCode.Name = "ComboLOKALDATEIZubCode"
        Mark4.Style = MarkStyle13
        Me.ComboLOKALDATEIZubCode.RightMark = Mark4
        ScreenTip3.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip3.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip3.FadeColor = System.Drawing.Color.White
        ScreenTip3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip3.ForeColor = System.Drawing.Color.Black
        Me.ComboLOKALDATEIZubCode.ScreenTip = ScreenTip3
        Me.ComboLOKALDATEIZubCode.Size = New System.Drawing.Size(102, 20)
        Me.ComboLOKALDATEIZubCode.StickyLabel = StickyLabel3
        ComboBoxStyleList2.ItemStyle = ComboBoxStyleListItem2
        ComboBoxStyle2.ListStyle = ComboBoxStyleList2
        ControlProgressStyle21.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle21.FadeColor = System.Drawing.Color.White
        ComboBoxStyle2.ProgressStyle = ControlProgressStyle21
        Me.ComboLOKALDATEIZubCode.Style = ComboBoxStyle2
        Me.ComboLOKALDATEIZubCode.TabIndex = 7
        '
        'lblLOKALDATEIPREISETRENNER
        '
        Me.lblLOKALDATEIPREISETRENNER.BackColor = System.Drawing.Color.Transparent
        Me.lblLOKALDATEIPREISETRENNER.ForeColor = System.Drawing.Color.Black
        Me.lblLOKALDATEIPREISETRENNER.Location = New System.Drawing.Point(92, 116)
        Me.lblLOKALDATEIPREISETRENNER.Name = "lblLOKALDATEIPREISETRENNER"
        Me.lblLOKALDATEIPREISETRENNER.Size = New System.Drawing.Size(81, 16)
        LabelStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLOKALDATEIPREISETRENNER.Style = LabelStyle4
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
        'chkLokaldateiZubHasHeader
        '
        Me.chkLokaldateiZubHasHeader.Description = Nothing
        Me.chkLokaldateiZubHasHeader.Location = New System.Drawing.Point(178, 138)
        Me.chkLokaldateiZubHasHeader.Name = "chkLokaldateiZubHasHeader"
        Me.chkLokaldateiZubHasHeader.Size = New System.Drawing.Size(82, 20)
        CheckBoxStyle3.CheckStyle = CheckSignStyle3
        CheckBoxStyle3.LabelStyle = CheckBoxLabelStyle3
        Me.chkLokaldateiZubHasHeader.Style = CheckBoxStyle3
        Me.chkLokaldateiZubHasHeader.TabIndex = 5
        Me.chkLokaldateiZubHasHeader.Text = "Kopfzeile?"
        '
        'txtLOKALDATEIZubTRENNER
        '
        Me.txtLOKALDATEIZubTRENNER.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtLOKALDATEIZubTRENNER.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtLOKALDATEIZubTRENNER.Description = Nothing
        Me.txtLOKALDATEIZubTRENNER.HintText = ""
        Me.txtLOKALDATEIZubTRENNER.LeftMark.Style = MarkStyle3x
        Me.txtLOKALDATEIZubTRENNER.Location = New System.Drawing.Point(92, 138)
        Me.txtLOKALDATEIZubTRENNER.Name = "txtLOKALDATEIZubTRENNER"
        Me.txtLOKALDATEIZubTRENNER.RightMark.Style = MarkStyle4
        ScreenTip4.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip4.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip4.FadeColor = System.Drawing.Color.White
        ScreenTip4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip4.ForeColor = System.Drawing.Color.Black
        Me.txtLOKALDATEIZubTRENNER.ScreenTip = ScreenTip4
        Me.txtLOKALDATEIZubTRENNER.Size = New System.Drawing.Size(80, 20)
        Me.txtLOKALDATEIZubTRENNER.StickyLabel = StickyLabel4
        EditBoxStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle3.FadeColor = System.Drawing.Color.White
        EditBoxStyle2.ProgressStyle = ControlProgressStyle3
        Me.txtLOKALDATEIZubTRENNER.Style = EditBoxStyle2
        Me.txtLOKALDATEIZubTRENNER.TabIndex = 4
        '
        'ComboLokaldateiZubTyp
        '
        Me.ComboLokaldateiZubTyp.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.ComboLokaldateiZubTyp.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.ComboLokaldateiZubTyp.Description = Nothing
        Mark1x.Style = MarkStyle7
        Me.ComboLokaldateiZubTyp.LeftMark = Mark1x
        Me.ComboLokaldateiZubTyp.Location = New System.Drawing.Point(12, 138)
        Me.ComboLokaldateiZubTyp.Name = "ComboLokaldateiZubTyp"
        Mark3x.Style = MarkStyle8
        Me.ComboLokaldateiZubTyp.RightMark = Mark3x
        ScreenTip5x.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip5x.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip5x.FadeColor = System.Drawing.Color.White
        ScreenTip5x.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip5x.ForeColor = System.Drawing.Color.Black
        Me.ComboLokaldateiZubTyp.ScreenTip = ScreenTip5x
        Me.ComboLokaldateiZubTyp.Size = New System.Drawing.Size(74, 20)
        Me.ComboLokaldateiZubTyp.StickyLabel = StickyLabel5x
        ComboBoxStyleList2x.ItemStyle = ComboBoxStyleListItem2x
        ComboBoxStyle2x.ListStyle = ComboBoxStyleList2x
        ControlProgressStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle2.FadeColor = System.Drawing.Color.White
        ComboBoxStyle2x.ProgressStyle = ControlProgressStyle2
        Me.ComboLokaldateiZubTyp.Style = ComboBoxStyle2x
        Me.ComboLokaldateiZubTyp.TabIndex = 3
        '
        'Divider1
        '
        Me.Divider1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Divider1.Location = New System.Drawing.Point(12, 164)
        Me.Divider1.Name = "Divider1"
        Me.Divider1.Size = New System.Drawing.Size(637, 10)
        Me.Divider1.Style = DividerStyle16
        Me.Divider1.TabIndex = 61
        Me.Divider1.TabStop = False
        '
        'lblZubHauptartNr
        '
        Me.lblZubHauptartNr.BackColor = System.Drawing.Color.Transparent
        Me.lblZubHauptartNr.ForeColor = System.Drawing.Color.Black
        Me.lblZubHauptartNr.Location = New System.Drawing.Point(12, 248)
        Me.lblZubHauptartNr.Name = "lblZubHauptartNr"
        Me.lblZubHauptartNr.Size = New System.Drawing.Size(375, 34)
        LabelStyle2x.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZubHauptartNr.Style = LabelStyle2x
        Me.lblZubHauptartNr.TabIndex = 67
        Me.lblZubHauptartNr.TabStop = False
        Me.lblZubHauptartNr.Text = "Referenzfeld in dem die Artikelnummer des Artikels steht, dem Zubehör zugewiesen " &
    "werden soll."
        '
        'lblVorschau
        '
        Me.lblVorschau.BackColor = System.Drawing.Color.Pink
        Me.lblVorschau.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblVorschau.Location = New System.Drawing.Point(80, 203)
        Me.lblVorschau.Name = "lblVorschau"
        Me.lblVorschau.Size = New System.Drawing.Size(543, 22)
        Me.lblVorschau.TabIndex = 11
        Me.lblVorschau.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblVorschau.Visible = False
        '
        'lblHilfe
        '
        Me.lblHilfe.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHilfe.BackColor = System.Drawing.Color.Transparent
        Me.lblHilfe.ForeColor = System.Drawing.Color.Black
        Me.lblHilfe.Location = New System.Drawing.Point(470, 248)
        Me.lblHilfe.Name = "lblHilfe"
        Me.lblHilfe.Size = New System.Drawing.Size(179, 150)
        LabelStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        LabelStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHilfe.Style = LabelStyle8
        Me.lblHilfe.TabIndex = 117
        Me.lblHilfe.TabStop = False
        Me.lblHilfe.Text = "Hilfe..."
        '
        'txtZubHauptartNr
        '
        Me.txtZubHauptartNr.AllowDrop = True
        Me.txtZubHauptartNr.BackColor = System.Drawing.Color.LightGreen
        Me.txtZubHauptartNr.Location = New System.Drawing.Point(12, 288)
        Me.txtZubHauptartNr.Name = "txtZubHauptartNr"
        Me.txtZubHauptartNr.Size = New System.Drawing.Size(452, 20)
        Me.txtZubHauptartNr.TabIndex = 13
        Me.txtZubHauptartNr.Tag = "indirekt"
        '
        'Divider3
        '
        Me.Divider3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Divider3.Location = New System.Drawing.Point(12, 232)
        Me.Divider3.Name = "Divider3"
        Me.Divider3.Size = New System.Drawing.Size(637, 10)
        Me.Divider3.Style = DividerStyle16x
        Me.Divider3.TabIndex = 128
        Me.Divider3.TabStop = False
        '
        'lblVorschauLabel
        '
        Me.lblVorschauLabel.BackColor = System.Drawing.Color.Transparent
        Me.lblVorschauLabel.ForeColor = System.Drawing.Color.Black
        Me.lblVorschauLabel.Location = New System.Drawing.Point(12, 206)
        Me.lblVorschauLabel.Name = "lblVorschauLabel"
        Me.lblVorschauLabel.Size = New System.Drawing.Size(62, 20)
        LabelStyle3x.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVorschauLabel.Style = LabelStyle3x
        Me.lblVorschauLabel.TabIndex = 118
        Me.lblVorschauLabel.TabStop = False
        Me.lblVorschauLabel.Text = "Vorschau"
        '
        'txtZubartNr
        '
        Me.txtZubartNr.AllowDrop = True
        Me.txtZubartNr.Location = New System.Drawing.Point(12, 338)
        Me.txtZubartNr.Name = "txtZubartNr"
        Me.txtZubartNr.Size = New System.Drawing.Size(452, 20)
        Me.txtZubartNr.TabIndex = 14
        Me.txtZubartNr.Tag = "indirekt"
        '
        'lblZubartNr
        '
        Me.lblZubartNr.BackColor = System.Drawing.Color.Transparent
        Me.lblZubartNr.ForeColor = System.Drawing.Color.Black
        Me.lblZubartNr.Location = New System.Drawing.Point(12, 314)
        Me.lblZubartNr.Name = "lblZubartNr"
        Me.lblZubartNr.Size = New System.Drawing.Size(344, 18)
        LabelStyle4x.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZubartNr.Style = LabelStyle4x
        Me.lblZubartNr.TabIndex = 129
        Me.lblZubartNr.TabStop = False
        Me.lblZubartNr.Text = "Referenzfeld in dem die Artikelnummer des 'Zubehörartikels' steht"
        '
        'chkNoAbgleichZub
        '
        Me.chkNoAbgleichZub.Description = Nothing
        Me.chkNoAbgleichZub.Location = New System.Drawing.Point(12, 67)
        Me.chkNoAbgleichZub.Name = "chkNoAbgleichZub"
        Me.chkNoAbgleichZub.Size = New System.Drawing.Size(313, 17)
        CheckBoxStyle3x.CheckStyle = CheckSignStyle3x
        CheckBoxLabelStyle3x.BackColor = System.Drawing.Color.Empty
        CheckBoxLabelStyle3x.BorderStyle = PureComponents.EntrySet.BorderStyle.WhiteLine
        CheckBoxStyle3x.LabelStyle = CheckBoxLabelStyle3x
        Me.chkNoAbgleichZub.Style = CheckBoxStyle3x
        Me.chkNoAbgleichZub.TabIndex = 0
        Me.chkNoAbgleichZub.Text = "Grundsätzlich KEIN Zubehör von diesem Lieferant abgleichen"
        '
        'chkZubNoUpdate
        '
        Me.chkZubNoUpdate.Description = Nothing
        Me.chkZubNoUpdate.Location = New System.Drawing.Point(12, 180)
        Me.chkZubNoUpdate.Name = "chkZubNoUpdate"
        Me.chkZubNoUpdate.Size = New System.Drawing.Size(344, 20)
        CheckBoxStyle2.CheckStyle = CheckSignStyle2
        CheckBoxStyle2.LabelStyle = CheckBoxLabelStyle2
        Me.chkZubNoUpdate.Style = CheckBoxStyle2
        Me.chkZubNoUpdate.TabIndex = 10
        Me.chkZubNoUpdate.Text = "Zubehör bei Artikeländerungen niemals aktualisieren"
        '
        'cmdFX_LL
        '
        Me.cmdFX_LL.Description = Nothing
        Me.cmdFX_LL.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdFX_LL.Image = My.Resources.Resources.FunctionHS
        Me.cmdFX_LL.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdFX_LL.Location = New System.Drawing.Point(411, 248)
        Me.cmdFX_LL.Name = "cmdFX_LL"
        Me.cmdFX_LL.Size = New System.Drawing.Size(53, 29)
        ButtonStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFX_LL.Style = ButtonStyle1
        Me.cmdFX_LL.TabIndex = 12
        '
        'cmdPreislisteVorschau
        '
        Me.cmdPreislisteVorschau.Description = Nothing
        Me.cmdPreislisteVorschau.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdPreislisteVorschau.Image = My.Resources.Resources.monitor
        Me.cmdPreislisteVorschau.Location = New System.Drawing.Point(560, 138)
        Me.cmdPreislisteVorschau.Name = "cmdPreislisteVorschau"
        Me.cmdPreislisteVorschau.Size = New System.Drawing.Size(89, 20)
        ButtonStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPreislisteVorschau.Style = ButtonStyle2
        Me.cmdPreislisteVorschau.TabIndex = 9
        Me.cmdPreislisteVorschau.Text = "Vorschau"
        Me.cmdPreislisteVorschau.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ControlHighlight
        '
        Me.ControlHighlight.DescriptionControl = Nothing
        Me.ControlHighlight.FocusBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ControlHighlight.HostingForm = Me
        '
        'frmEinstLiefZubehoer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(685, 434)
        Me.Controls.Add(Me.cmdFX_LL)
        Me.Controls.Add(Me.chkZubNoUpdate)
        Me.Controls.Add(Me.chkNoAbgleichZub)
        Me.Controls.Add(Me.txtZubartNr)
        Me.Controls.Add(Me.lblZubartNr)
        Me.Controls.Add(Me.lblHilfe)
        Me.Controls.Add(Me.Divider3)
        Me.Controls.Add(Me.txtZubHauptartNr)
        Me.Controls.Add(Me.lblVorschauLabel)
        Me.Controls.Add(Me.lblVorschau)
        Me.Controls.Add(Me.lblZubHauptartNr)
        Me.Controls.Add(Me.Divider1)
        Me.Controls.Add(Me.lblLOKALDATEIPREISEVar)
        Me.Controls.Add(Me.ComboLOKALDATEIZubVAR)
        Me.Controls.Add(Me.lblLOKALDATEIPREISEQUOTE)
        Me.Controls.Add(Me.txtLOKALDATEIZubQUOTE)
        Me.Controls.Add(Me.lblLOKALDATEIPREISECode)
        Me.Controls.Add(Me.ComboLOKALDATEIZubCode)
        Me.Controls.Add(Me.lblLOKALDATEIPREISETRENNER)
        Me.Controls.Add(Me.lblLokaldateiPreiseTyp)
        Me.Controls.Add(Me.chkLokaldateiZubHasHeader)
        Me.Controls.Add(Me.cmdPreislisteVorschau)
        Me.Controls.Add(Me.txtLOKALDATEIZubTRENNER)
        Me.Controls.Add(Me.ComboLokaldateiZubTyp)
        Me.Controls.Add(Me.lblLokaldateiZub)
        Me.Controls.Add(Me.cmdLokaldateiZubehoer)
        Me.Controls.Add(Me.txtLokaldateiZub)
        Me.Controls.Add(Me.lblHinweis)
        Me.Name = "frmEinstLiefZubehoer"
        Me.Text = "Lieferant - Zubehör"
        CType(Me.lblHinweis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLokaldateiZub, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdLokaldateiZubehoer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLokaldateiZub, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLOKALDATEIPREISEVar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboLOKALDATEIZubVAR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLOKALDATEIPREISEQUOTE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLOKALDATEIZubQUOTE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLOKALDATEIPREISECode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboLOKALDATEIZubCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLOKALDATEIPREISETRENNER, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLokaldateiPreiseTyp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLOKALDATEIZubTRENNER, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboLokaldateiZubTyp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblZubHauptartNr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblHilfe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblVorschauLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblZubartNr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdFX_LL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdPreislisteVorschau, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ControlHighlight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblHinweis As PureComponents.EntrySet.Controls.Label
    Friend WithEvents ControlHighlight As PureComponents.EntrySet.Controls.ControlHighlight
    Friend WithEvents lblLokaldateiZub As PureComponents.EntrySet.Controls.Label
    Friend WithEvents cmdLokaldateiZubehoer As PureComponents.EntrySet.Controls.Button
    Friend WithEvents txtLokaldateiZub As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents lblLOKALDATEIPREISEVar As PureComponents.EntrySet.Controls.Label
    Friend WithEvents ComboLOKALDATEIZubVAR As PureComponents.EntrySet.Controls.ComboBox
    Friend WithEvents lblLOKALDATEIPREISEQUOTE As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtLOKALDATEIZubQUOTE As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents lblLOKALDATEIPREISECode As PureComponents.EntrySet.Controls.Label
    Friend WithEvents ComboLOKALDATEIZubCode As PureComponents.EntrySet.Controls.ComboBox
    Friend WithEvents lblLOKALDATEIPREISETRENNER As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblLokaldateiPreiseTyp As PureComponents.EntrySet.Controls.Label
    Friend WithEvents chkLokaldateiZubHasHeader As PureComponents.EntrySet.Controls.CheckBox
    Friend WithEvents cmdPreislisteVorschau As PureComponents.EntrySet.Controls.Button
    Friend WithEvents txtLOKALDATEIZubTRENNER As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents ComboLokaldateiZubTyp As PureComponents.EntrySet.Controls.ComboBox
    Friend WithEvents Divider1 As PureComponents.EntrySet.Controls.Divider
    Friend WithEvents lblZubHauptartNr As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblVorschau As System.Windows.Forms.Label
    Friend WithEvents lblHilfe As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtZubHauptartNr As System.Windows.Forms.TextBox
    Friend WithEvents Divider3 As PureComponents.EntrySet.Controls.Divider
    Friend WithEvents lblVorschauLabel As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtZubartNr As System.Windows.Forms.TextBox
    Friend WithEvents lblZubartNr As PureComponents.EntrySet.Controls.Label
    Friend WithEvents chkNoAbgleichZub As PureComponents.EntrySet.Controls.CheckBox
    Friend WithEvents chkZubNoUpdate As PureComponents.EntrySet.Controls.CheckBox
    Friend WithEvents cmdFX_LL As PureComponents.EntrySet.Controls.Button
End Class
