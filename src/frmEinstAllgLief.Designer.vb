<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEinstAllgLief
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
        Me.components = New System.ComponentModel.Container()
        Dim LabelStyle1 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim CheckBoxStyle1 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle1 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle1 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim GroupBoxStyle1 As PureComponents.EntrySet.Controls.GroupBoxStyle = New PureComponents.EntrySet.Controls.GroupBoxStyle()
        Dim GroupBoxHeaderStyle1 As PureComponents.EntrySet.Controls.GroupBoxHeaderStyle = New PureComponents.EntrySet.Controls.GroupBoxHeaderStyle()
        Dim CheckBoxStyle2 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle2 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle2 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim MarkStyle1 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle2 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip1 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel1 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle1 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle1 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim MarkStyle3 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle4 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip2 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel2 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle2 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle2 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim MarkStyle5 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle6 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip3 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel3 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle3 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle3 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim LabelStyle2 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle3 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim MarkStyle7 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle8 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip4 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel4 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle4 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle4 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim LabelStyle4 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim MarkStyle9 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle10 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip5 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel5 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle5 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle5 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim ButtonStyle1 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim LabelStyle5 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim MarkStyle11 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle12 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip6 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel6 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle6 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle6 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim LabelStyle6 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim ButtonStyle2 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim ButtonStyle3 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim ButtonStyle4 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim ButtonStyle5 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim ButtonStyle6 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Me.lblHinweis = New PureComponents.EntrySet.Controls.Label()
        Me.RadLieferantenanzahl_Eine = New PureComponents.EntrySet.Controls.RadioButton()
        Me.grpBoxLieferantendateien = New PureComponents.EntrySet.Controls.GroupBox()
        Me.RadLieferantenanzahl_Viele = New PureComponents.EntrySet.Controls.RadioButton()
        Me.txtLieferantenanzahl = New PureComponents.EntrySet.Controls.EditBox()
        Me.DGVLieferanten = New System.Windows.Forms.DataGridView()
        Me.txtID = New PureComponents.EntrySet.Controls.EditBox()
        Me.txtLiefName = New PureComponents.EntrySet.Controls.EditBox()
        Me.lblLiefName = New PureComponents.EntrySet.Controls.Label()
        Me.lblLiefKuerzel = New PureComponents.EntrySet.Controls.Label()
        Me.txtLiefKuerzel = New PureComponents.EntrySet.Controls.EditBox()
        Me.lblDBPfad = New PureComponents.EntrySet.Controls.Label()
        Me.txtDBPfad = New PureComponents.EntrySet.Controls.EditBox()
        Me.cmdDBPfad = New PureComponents.EntrySet.Controls.Button()
        Me.lblDBAlias = New PureComponents.EntrySet.Controls.Label()
        Me.txtDBAlias = New PureComponents.EntrySet.Controls.EditBox()
        Me.lblDBTest = New PureComponents.EntrySet.Controls.Label()
        Me.cmdKuerzel = New System.Windows.Forms.Button()
        Me.cmdDBCompact = New PureComponents.EntrySet.Controls.Button()
        Me.cmdSpeichern = New PureComponents.EntrySet.Controls.Button()
        Me.cmdDBTest = New PureComponents.EntrySet.Controls.Button()
        Me.cmdLoeschen = New PureComponents.EntrySet.Controls.Button()
        Me.cmdNeu = New PureComponents.EntrySet.Controls.Button()
        Me.ControlHighlight = New PureComponents.EntrySet.Controls.ControlHighlight()
        Me.Timer_NurEinLieferant = New System.Windows.Forms.Timer(Me.components)
        CType(Me.lblHinweis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLieferantenanzahl_Eine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBoxLieferantendateien.SuspendLayout()
        CType(Me.RadLieferantenanzahl_Viele, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLieferantenanzahl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGVLieferanten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLiefName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLiefName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLiefKuerzel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLiefKuerzel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDBPfad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDBPfad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdDBPfad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDBAlias, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDBAlias, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDBTest, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdDBCompact, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdSpeichern, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdDBTest, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdLoeschen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdNeu, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.lblHinweis.Size = New System.Drawing.Size(613, 44)
        LabelStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        LabelStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHinweis.Style = LabelStyle1
        Me.lblHinweis.TabIndex = 2
        Me.lblHinweis.TabStop = False
        Me.lblHinweis.Text = "Hier sind die Einstellungen für die Lieferanten zu hinterlegen."
        '
        'RadLieferantenanzahl_Eine
        '
        Me.RadLieferantenanzahl_Eine.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadLieferantenanzahl_Eine.Description = Nothing
        Me.RadLieferantenanzahl_Eine.Location = New System.Drawing.Point(13, 26)
        Me.RadLieferantenanzahl_Eine.Name = "RadLieferantenanzahl_Eine"
        Me.RadLieferantenanzahl_Eine.Size = New System.Drawing.Size(580, 35)
        CheckBoxStyle1.CheckStyle = CheckSignStyle1
        CheckBoxStyle1.LabelStyle = CheckBoxLabelStyle1
        Me.RadLieferantenanzahl_Eine.Style = CheckBoxStyle1
        Me.RadLieferantenanzahl_Eine.TabIndex = 0
        Me.RadLieferantenanzahl_Eine.Text = "Es gibt nur eine Lieferantendatei - Kürzel ist nicht wichtig. Es wird direkt die A" &
    "rtikelnummer der Datei in den Shop übertragen"
        '
        'grpBoxLieferantendateien
        '
        Me.grpBoxLieferantendateien.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpBoxLieferantendateien.Controls.Add(Me.RadLieferantenanzahl_Viele)
        Me.grpBoxLieferantendateien.Controls.Add(Me.RadLieferantenanzahl_Eine)
        Me.grpBoxLieferantendateien.Location = New System.Drawing.Point(12, 62)
        Me.grpBoxLieferantendateien.Name = "grpBoxLieferantendateien"
        Me.grpBoxLieferantendateien.Size = New System.Drawing.Size(613, 112)
        GroupBoxStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        GroupBoxStyle1.HeaderStyle = GroupBoxHeaderStyle1
        Me.grpBoxLieferantendateien.Style = GroupBoxStyle1
        Me.grpBoxLieferantendateien.TabIndex = 5
        Me.grpBoxLieferantendateien.Text = "Anzahl Lieferantendateien"
        '
        'RadLieferantenanzahl_Viele
        '
        Me.RadLieferantenanzahl_Viele.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadLieferantenanzahl_Viele.Description = Nothing
        Me.RadLieferantenanzahl_Viele.Location = New System.Drawing.Point(13, 67)
        Me.RadLieferantenanzahl_Viele.Name = "RadLieferantenanzahl_Viele"
        Me.RadLieferantenanzahl_Viele.Size = New System.Drawing.Size(580, 35)
        CheckBoxStyle2.CheckStyle = CheckSignStyle2
        CheckBoxStyle2.LabelStyle = CheckBoxLabelStyle2
        Me.RadLieferantenanzahl_Viele.Style = CheckBoxStyle2
        Me.RadLieferantenanzahl_Viele.TabIndex = 1
        Me.RadLieferantenanzahl_Viele.Text = "Es gibt mehrere Lieferantendateien - das Kürzel wird als Präfix für die Artikelnu" &
    "mmer verwendet um die Eindeutigkeit der Artikelnummer zu gewährleisten."
        '
        'txtLieferantenanzahl
        '
        Me.txtLieferantenanzahl.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtLieferantenanzahl.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtLieferantenanzahl.Description = Nothing
        Me.txtLieferantenanzahl.HintText = ""
        Me.txtLieferantenanzahl.LeftMark.Style = MarkStyle1
        Me.txtLieferantenanzahl.Location = New System.Drawing.Point(540, 258)
        Me.txtLieferantenanzahl.Name = "txtLieferantenanzahl"
        Me.txtLieferantenanzahl.RightMark.Style = MarkStyle2
        ScreenTip1.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip1.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip1.FadeColor = System.Drawing.Color.White
        ScreenTip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip1.ForeColor = System.Drawing.Color.Black
        Me.txtLieferantenanzahl.ScreenTip = ScreenTip1
        Me.txtLieferantenanzahl.Size = New System.Drawing.Size(65, 20)
        Me.txtLieferantenanzahl.StickyLabel = StickyLabel1
        EditBoxStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        EditBoxStyle1.FillStyle = PureComponents.EntrySet.FillStyle.Flat
        EditBoxStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle1.FadeColor = System.Drawing.Color.White
        EditBoxStyle1.ProgressStyle = ControlProgressStyle1
        Me.txtLieferantenanzahl.Style = EditBoxStyle1
        Me.txtLieferantenanzahl.TabIndex = 9
        '
        'DGVLieferanten
        '
        Me.DGVLieferanten.AllowUserToAddRows = False
        Me.DGVLieferanten.AllowUserToDeleteRows = False
        Me.DGVLieferanten.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DGVLieferanten.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVLieferanten.Location = New System.Drawing.Point(12, 180)
        Me.DGVLieferanten.Name = "DGVLieferanten"
        Me.DGVLieferanten.ReadOnly = True
        Me.DGVLieferanten.Size = New System.Drawing.Size(205, 169)
        Me.DGVLieferanten.TabIndex = 0
        '
        'txtID
        '
        Me.txtID.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtID.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtID.Description = Nothing
        Me.txtID.HintText = ""
        Me.txtID.LeftMark.Style = MarkStyle3
        Me.txtID.Location = New System.Drawing.Point(474, 258)
        Me.txtID.Name = "txtID"
        Me.txtID.RightMark.Style = MarkStyle4
        ScreenTip2.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip2.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip2.FadeColor = System.Drawing.Color.White
        ScreenTip2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip2.ForeColor = System.Drawing.Color.Black
        Me.txtID.ScreenTip = ScreenTip2
        Me.txtID.Size = New System.Drawing.Size(60, 20)
        Me.txtID.StickyLabel = StickyLabel2
        EditBoxStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        EditBoxStyle2.FillStyle = PureComponents.EntrySet.FillStyle.Flat
        EditBoxStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle2.FadeColor = System.Drawing.Color.White
        EditBoxStyle2.ProgressStyle = ControlProgressStyle2
        Me.txtID.Style = EditBoxStyle2
        Me.txtID.TabIndex = 8
        '
        'txtLiefName
        '
        Me.txtLiefName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtLiefName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtLiefName.Description = Nothing
        Me.txtLiefName.HintText = ""
        Me.txtLiefName.LeftMark.Style = MarkStyle5
        Me.txtLiefName.Location = New System.Drawing.Point(319, 233)
        Me.txtLiefName.Name = "txtLiefName"
        Me.txtLiefName.RightMark.Style = MarkStyle6
        ScreenTip3.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip3.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip3.FadeColor = System.Drawing.Color.White
        ScreenTip3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip3.ForeColor = System.Drawing.Color.Black
        Me.txtLiefName.ScreenTip = ScreenTip3
        Me.txtLiefName.Size = New System.Drawing.Size(258, 20)
        Me.txtLiefName.StickyLabel = StickyLabel3
        EditBoxStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle3.FadeColor = System.Drawing.Color.White
        EditBoxStyle3.ProgressStyle = ControlProgressStyle3
        Me.txtLiefName.Style = EditBoxStyle3
        Me.txtLiefName.TabIndex = 5
        '
        'lblLiefName
        '
        Me.lblLiefName.BackColor = System.Drawing.Color.Transparent
        Me.lblLiefName.ForeColor = System.Drawing.Color.Black
        Me.lblLiefName.Location = New System.Drawing.Point(223, 236)
        Me.lblLiefName.Name = "lblLiefName"
        Me.lblLiefName.Size = New System.Drawing.Size(90, 15)
        LabelStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLiefName.Style = LabelStyle2
        Me.lblLiefName.TabIndex = 12
        Me.lblLiefName.TabStop = False
        Me.lblLiefName.Text = "Lieferantname"
        '
        'lblLiefKuerzel
        '
        Me.lblLiefKuerzel.BackColor = System.Drawing.Color.Transparent
        Me.lblLiefKuerzel.ForeColor = System.Drawing.Color.Black
        Me.lblLiefKuerzel.Location = New System.Drawing.Point(223, 262)
        Me.lblLiefKuerzel.Name = "lblLiefKuerzel"
        Me.lblLiefKuerzel.Size = New System.Drawing.Size(90, 15)
        LabelStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLiefKuerzel.Style = LabelStyle3
        Me.lblLiefKuerzel.TabIndex = 14
        Me.lblLiefKuerzel.TabStop = False
        Me.lblLiefKuerzel.Text = "Lieferantkürzel"
        '
        'txtLiefKuerzel
        '
        Me.txtLiefKuerzel.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtLiefKuerzel.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtLiefKuerzel.Description = Nothing
        Me.txtLiefKuerzel.HintText = ""
        Me.txtLiefKuerzel.LeftMark.Style = MarkStyle7
        Me.txtLiefKuerzel.Location = New System.Drawing.Point(319, 259)
        Me.txtLiefKuerzel.Name = "txtLiefKuerzel"
        Me.txtLiefKuerzel.ReadOnly = True
        Me.txtLiefKuerzel.RightMark.Style = MarkStyle8
        ScreenTip4.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip4.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip4.FadeColor = System.Drawing.Color.White
        ScreenTip4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip4.ForeColor = System.Drawing.Color.Black
        Me.txtLiefKuerzel.ScreenTip = ScreenTip4
        Me.txtLiefKuerzel.Size = New System.Drawing.Size(62, 20)
        Me.txtLiefKuerzel.StickyLabel = StickyLabel4
        EditBoxStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle4.FadeColor = System.Drawing.Color.White
        EditBoxStyle4.ProgressStyle = ControlProgressStyle4
        Me.txtLiefKuerzel.Style = EditBoxStyle4
        Me.txtLiefKuerzel.TabIndex = 6
        '
        'lblDBPfad
        '
        Me.lblDBPfad.BackColor = System.Drawing.Color.Transparent
        Me.lblDBPfad.ForeColor = System.Drawing.Color.Black
        Me.lblDBPfad.Location = New System.Drawing.Point(223, 287)
        Me.lblDBPfad.Name = "lblDBPfad"
        Me.lblDBPfad.Size = New System.Drawing.Size(343, 15)
        LabelStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDBPfad.Style = LabelStyle4
        Me.lblDBPfad.TabIndex = 16
        Me.lblDBPfad.TabStop = False
        Me.lblDBPfad.Text = "Pfad mit Dateiname zur Datenbankdatei des Lieferanten"
        '
        'txtDBPfad
        '
        Me.txtDBPfad.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtDBPfad.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtDBPfad.Description = Nothing
        Me.txtDBPfad.HintText = ""
        Me.txtDBPfad.LeftMark.Style = MarkStyle9
        Me.txtDBPfad.Location = New System.Drawing.Point(223, 308)
        Me.txtDBPfad.Name = "txtDBPfad"
        Me.txtDBPfad.RightMark.Style = MarkStyle10
        ScreenTip5.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip5.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip5.FadeColor = System.Drawing.Color.White
        ScreenTip5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip5.ForeColor = System.Drawing.Color.Black
        Me.txtDBPfad.ScreenTip = ScreenTip5
        Me.txtDBPfad.Size = New System.Drawing.Size(368, 20)
        Me.txtDBPfad.StickyLabel = StickyLabel5
        EditBoxStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle5.FadeColor = System.Drawing.Color.White
        EditBoxStyle5.ProgressStyle = ControlProgressStyle5
        Me.txtDBPfad.Style = EditBoxStyle5
        Me.txtDBPfad.TabIndex = 10
        '
        'cmdDBPfad
        '
        Me.cmdDBPfad.Description = Nothing
        Me.cmdDBPfad.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdDBPfad.Location = New System.Drawing.Point(597, 307)
        Me.cmdDBPfad.Name = "cmdDBPfad"
        Me.cmdDBPfad.Size = New System.Drawing.Size(28, 20)
        ButtonStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDBPfad.Style = ButtonStyle1
        Me.cmdDBPfad.TabIndex = 11
        Me.cmdDBPfad.Text = "..."
        '
        'lblDBAlias
        '
        Me.lblDBAlias.BackColor = System.Drawing.Color.Transparent
        Me.lblDBAlias.ForeColor = System.Drawing.Color.Black
        Me.lblDBAlias.Location = New System.Drawing.Point(223, 334)
        Me.lblDBAlias.Name = "lblDBAlias"
        Me.lblDBAlias.Size = New System.Drawing.Size(343, 15)
        LabelStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDBAlias.Style = LabelStyle5
        Me.lblDBAlias.TabIndex = 23
        Me.lblDBAlias.TabStop = False
        Me.lblDBAlias.Text = "Datenbankalias bei Benutzung eines Firebird Servers"
        '
        'txtDBAlias
        '
        Me.txtDBAlias.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtDBAlias.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtDBAlias.Description = Nothing
        Me.txtDBAlias.HintText = ""
        Me.txtDBAlias.LeftMark.Style = MarkStyle11
        Me.txtDBAlias.Location = New System.Drawing.Point(223, 361)
        Me.txtDBAlias.Name = "txtDBAlias"
        Me.txtDBAlias.RightMark.Style = MarkStyle12
        ScreenTip6.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip6.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip6.FadeColor = System.Drawing.Color.White
        ScreenTip6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip6.ForeColor = System.Drawing.Color.Black
        Me.txtDBAlias.ScreenTip = ScreenTip6
        Me.txtDBAlias.Size = New System.Drawing.Size(368, 20)
        Me.txtDBAlias.StickyLabel = StickyLabel6
        EditBoxStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle6.FadeColor = System.Drawing.Color.White
        EditBoxStyle6.ProgressStyle = ControlProgressStyle6
        Me.txtDBAlias.Style = EditBoxStyle6
        Me.txtDBAlias.TabIndex = 12
        '
        'lblDBTest
        '
        Me.lblDBTest.BackColor = System.Drawing.Color.Transparent
        Me.lblDBTest.ForeColor = System.Drawing.Color.Black
        Me.lblDBTest.Location = New System.Drawing.Point(223, 398)
        Me.lblDBTest.Name = "lblDBTest"
        Me.lblDBTest.Size = New System.Drawing.Size(402, 32)
        LabelStyle6.BorderStyle = PureComponents.EntrySet.BorderStyle.Flat
        LabelStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDBTest.Style = LabelStyle6
        Me.lblDBTest.TabIndex = 24
        Me.lblDBTest.TabStop = False
        Me.lblDBTest.Text = "Hinweis"
        Me.lblDBTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblDBTest.Visible = False
        '
        'cmdKuerzel
        '
        Me.cmdKuerzel.Location = New System.Drawing.Point(387, 259)
        Me.cmdKuerzel.Name = "cmdKuerzel"
        Me.cmdKuerzel.Size = New System.Drawing.Size(72, 19)
        Me.cmdKuerzel.TabIndex = 7
        Me.cmdKuerzel.Text = "Kürzel"
        Me.cmdKuerzel.UseVisualStyleBackColor = True
        '
        'cmdDBCompact
        '
        Me.cmdDBCompact.Description = Nothing
        Me.cmdDBCompact.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdDBCompact.Enabled = False
        Me.cmdDBCompact.Image = My.Resources.Resources.compress
        Me.cmdDBCompact.Location = New System.Drawing.Point(475, 180)
        Me.cmdDBCompact.Name = "cmdDBCompact"
        Me.cmdDBCompact.Size = New System.Drawing.Size(72, 33)
        ButtonStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDBCompact.Style = ButtonStyle2
        Me.cmdDBCompact.TabIndex = 3
        Me.cmdDBCompact.Text = "compact"
        Me.cmdDBCompact.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdDBCompact.Visible = False
        '
        'cmdSpeichern
        '
        Me.cmdSpeichern.Description = Nothing
        Me.cmdSpeichern.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdSpeichern.Image = My.Resources.Resources.save_all
        Me.cmdSpeichern.Location = New System.Drawing.Point(301, 180)
        Me.cmdSpeichern.Name = "cmdSpeichern"
        Me.cmdSpeichern.Size = New System.Drawing.Size(80, 33)
        ButtonStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSpeichern.Style = ButtonStyle3
        Me.cmdSpeichern.TabIndex = 1
        Me.cmdSpeichern.Text = "speichern"
        Me.cmdSpeichern.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdDBTest
        '
        Me.cmdDBTest.Description = Nothing
        Me.cmdDBTest.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdDBTest.Image = My.Resources.Resources.database_add
        Me.cmdDBTest.Location = New System.Drawing.Point(553, 180)
        Me.cmdDBTest.Name = "cmdDBTest"
        Me.cmdDBTest.Size = New System.Drawing.Size(72, 33)
        ButtonStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDBTest.Style = ButtonStyle4
        Me.cmdDBTest.TabIndex = 4
        Me.cmdDBTest.Text = "DB Test"
        Me.cmdDBTest.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdLoeschen
        '
        Me.cmdLoeschen.Description = Nothing
        Me.cmdLoeschen.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdLoeschen.Image = My.Resources.Resources.Abbruch
        Me.cmdLoeschen.Location = New System.Drawing.Point(387, 180)
        Me.cmdLoeschen.Name = "cmdLoeschen"
        Me.cmdLoeschen.Size = New System.Drawing.Size(72, 33)
        ButtonStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLoeschen.Style = ButtonStyle5
        Me.cmdLoeschen.TabIndex = 2
        Me.cmdLoeschen.Text = "löschen"
        Me.cmdLoeschen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdNeu
        '
        Me.cmdNeu.Description = Nothing
        Me.cmdNeu.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdNeu.Image = My.Resources.Resources.bookmark
        Me.cmdNeu.Location = New System.Drawing.Point(223, 180)
        Me.cmdNeu.Name = "cmdNeu"
        Me.cmdNeu.Size = New System.Drawing.Size(72, 33)
        ButtonStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNeu.Style = ButtonStyle6
        Me.cmdNeu.TabIndex = 0
        Me.cmdNeu.Text = "neu    ."
        Me.cmdNeu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ControlHighlight
        '
        Me.ControlHighlight.DescriptionControl = Nothing
        Me.ControlHighlight.FocusBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ControlHighlight.HostingForm = Me
        '
        'frmEinstAllgLief
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(652, 442)
        Me.Controls.Add(Me.cmdDBCompact)
        Me.Controls.Add(Me.cmdKuerzel)
        Me.Controls.Add(Me.lblDBTest)
        Me.Controls.Add(Me.lblDBAlias)
        Me.Controls.Add(Me.txtDBAlias)
        Me.Controls.Add(Me.cmdSpeichern)
        Me.Controls.Add(Me.cmdDBTest)
        Me.Controls.Add(Me.cmdDBPfad)
        Me.Controls.Add(Me.lblDBPfad)
        Me.Controls.Add(Me.txtDBPfad)
        Me.Controls.Add(Me.lblLiefKuerzel)
        Me.Controls.Add(Me.txtLiefKuerzel)
        Me.Controls.Add(Me.lblLiefName)
        Me.Controls.Add(Me.txtLiefName)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.cmdLoeschen)
        Me.Controls.Add(Me.cmdNeu)
        Me.Controls.Add(Me.DGVLieferanten)
        Me.Controls.Add(Me.txtLieferantenanzahl)
        Me.Controls.Add(Me.grpBoxLieferantendateien)
        Me.Controls.Add(Me.lblHinweis)
        Me.Name = "frmEinstAllgLief"
        Me.Text = "Lieferanten"
        CType(Me.lblHinweis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLieferantenanzahl_Eine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBoxLieferantendateien.ResumeLayout(False)
        CType(Me.RadLieferantenanzahl_Viele, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLieferantenanzahl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGVLieferanten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLiefName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLiefName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLiefKuerzel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLiefKuerzel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDBPfad, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDBPfad, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdDBPfad, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDBAlias, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDBAlias, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDBTest, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdDBCompact, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdSpeichern, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdDBTest, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdLoeschen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdNeu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ControlHighlight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblHinweis As PureComponents.EntrySet.Controls.Label
    Friend WithEvents ControlHighlight As PureComponents.EntrySet.Controls.ControlHighlight
    Friend WithEvents txtLieferantenanzahl As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents grpBoxLieferantendateien As PureComponents.EntrySet.Controls.GroupBox
    Friend WithEvents RadLieferantenanzahl_Viele As PureComponents.EntrySet.Controls.RadioButton
    Friend WithEvents RadLieferantenanzahl_Eine As PureComponents.EntrySet.Controls.RadioButton
    Friend WithEvents DGVLieferanten As System.Windows.Forms.DataGridView
    Friend WithEvents cmdNeu As PureComponents.EntrySet.Controls.Button
    Friend WithEvents cmdLoeschen As PureComponents.EntrySet.Controls.Button
    Friend WithEvents lblLiefName As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtLiefName As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents txtID As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents lblDBPfad As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtDBPfad As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents lblLiefKuerzel As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtLiefKuerzel As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents cmdDBPfad As PureComponents.EntrySet.Controls.Button
    Friend WithEvents cmdDBTest As PureComponents.EntrySet.Controls.Button
    Friend WithEvents cmdSpeichern As PureComponents.EntrySet.Controls.Button
    Friend WithEvents Timer_NurEinLieferant As System.Windows.Forms.Timer
    Friend WithEvents lblDBAlias As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtDBAlias As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents lblDBTest As PureComponents.EntrySet.Controls.Label
    Friend WithEvents cmdKuerzel As System.Windows.Forms.Button
    Friend WithEvents cmdDBCompact As PureComponents.EntrySet.Controls.Button
End Class
