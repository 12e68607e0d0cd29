Imports PureComponents.EntrySet.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmEinstAllgNorsaRel
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim LabelStyle1 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim CheckBoxStyle1 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle1 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle1 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim CheckBoxStyle2 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle2 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle2 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim LabelStyle2 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim GroupBoxStyle1 As PureComponents.EntrySet.Controls.GroupBoxStyle = New PureComponents.EntrySet.Controls.GroupBoxStyle()
        Dim GroupBoxHeaderStyle1 As PureComponents.EntrySet.Controls.GroupBoxHeaderStyle = New PureComponents.EntrySet.Controls.GroupBoxHeaderStyle()
        Dim LabelStyle3 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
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
        Dim LabelStyle4 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle5 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim MarkStyle5 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle6 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip3 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel3 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle3 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle3 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim MarkStyle7 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle8 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip4 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel4 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle4 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle4 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim ButtonStyle1 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim LabelStyle6 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle7 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim MarkStyle9 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle10 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip5 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel5 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle5 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle5 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim MarkStyle11 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle12 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip6 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel6 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle6 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle6 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim MarkStyle13 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle14 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip7 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel7 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle7 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle7 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim CheckBoxStyle3 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle3 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle3 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim CheckBoxStyle4 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle4 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle4 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim GroupBoxStyle2 As PureComponents.EntrySet.Controls.GroupBoxStyle = New PureComponents.EntrySet.Controls.GroupBoxStyle()
        Dim GroupBoxHeaderStyle2 As PureComponents.EntrySet.Controls.GroupBoxHeaderStyle = New PureComponents.EntrySet.Controls.GroupBoxHeaderStyle()
        Dim CheckBoxStyle5 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle5 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle5 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim LabelStyle8 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim CheckBoxStyle6 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle6 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle6 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim ButtonStyle2 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim LabelStyle9 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Me.lblHinweis = New PureComponents.EntrySet.Controls.Label()
        Me.chkSLAutologon = New PureComponents.EntrySet.Controls.CheckBox()
        Me.chkSLCheckforUpdates = New PureComponents.EntrySet.Controls.CheckBox()
        Me.lblHintergrundbild = New PureComponents.EntrySet.Controls.Label()
        Me.grpAnmeldename = New PureComponents.EntrySet.Controls.GroupBox()
        Me.lblBATCHANMELDEDOMAENE = New PureComponents.EntrySet.Controls.Label()
        Me.txtBATCHANMELDEDOMAENE = New PureComponents.EntrySet.Controls.EditBox()
        Me.txtBATCHANMELDEKENNWORT = New PureComponents.EntrySet.Controls.EditBox()
        Me.lblBATCHANMELDEKENNWORT = New PureComponents.EntrySet.Controls.Label()
        Me.lblBATCHANMELDENAME = New PureComponents.EntrySet.Controls.Label()
        Me.txtBATCHANMELDENAME = New PureComponents.EntrySet.Controls.EditBox()
        Me.txtSLHintergrundbild = New PureComponents.EntrySet.Controls.EditBox()
        Me.cmdSLHintergrundbild = New PureComponents.EntrySet.Controls.Button()
        Me.lblDBServerPort = New PureComponents.EntrySet.Controls.Label()
        Me.lblDBServerIP = New PureComponents.EntrySet.Controls.Label()
        Me.txtDBServerPort = New PureComponents.EntrySet.Controls.EditBox()
        Me.txtDBServerIP = New PureComponents.EntrySet.Controls.EditBox()
        Me.txtDBZugriffsart = New PureComponents.EntrySet.Controls.EditBox()
        Me.radDBZugriffEmbedded = New PureComponents.EntrySet.Controls.RadioButton()
        Me.RadDBZugriffFBServer = New PureComponents.EntrySet.Controls.RadioButton()
        Me.grpBoxDBZugriff = New PureComponents.EntrySet.Controls.GroupBox()
        Me.chkShopcacheNieLeeren = New PureComponents.EntrySet.Controls.CheckBox()
        Me.lblSopcacheLeerenAlleX = New PureComponents.EntrySet.Controls.Label()
        Me.NudShopcacheLeerenAlleX = New System.Windows.Forms.NumericUpDown()
        Me.chkMaxDebug = New PureComponents.EntrySet.Controls.CheckBox()
        Me.cmdVorschaufensterposition = New PureComponents.EntrySet.Controls.Button()
        Me.lblVorschaufensterposition = New PureComponents.EntrySet.Controls.Label()
        Me.ControlHighlight = New PureComponents.EntrySet.Controls.ControlHighlight()
        CType(Me.lblHinweis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblHintergrundbild, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpAnmeldename.SuspendLayout()
        CType(Me.lblBATCHANMELDEDOMAENE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBATCHANMELDEDOMAENE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBATCHANMELDEKENNWORT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblBATCHANMELDEKENNWORT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblBATCHANMELDENAME, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBATCHANMELDENAME, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSLHintergrundbild, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdSLHintergrundbild, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDBServerPort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDBServerIP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDBServerPort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDBServerIP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDBZugriffsart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.radDBZugriffEmbedded, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadDBZugriffFBServer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBoxDBZugriff.SuspendLayout()
        CType(Me.lblSopcacheLeerenAlleX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudShopcacheLeerenAlleX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdVorschaufensterposition, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblVorschaufensterposition, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.lblHinweis.Size = New System.Drawing.Size(569, 44)
        LabelStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        LabelStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHinweis.Style = LabelStyle1
        Me.lblHinweis.TabIndex = 2
        Me.lblHinweis.TabStop = False
        Me.lblHinweis.Text = "Allgemeine Einstellungen für SynoNor"
        '
        'chkSLAutologon
        '
        Me.chkSLAutologon.Description = Nothing
        Me.chkSLAutologon.Location = New System.Drawing.Point(16, 69)
        Me.chkSLAutologon.Name = "chkSLAutologon"
        Me.chkSLAutologon.Size = New System.Drawing.Size(214, 20)
        CheckBoxStyle1.CheckStyle = CheckSignStyle1
        CheckBoxStyle1.LabelStyle = CheckBoxLabelStyle1
        Me.chkSLAutologon.Style = CheckBoxStyle1
        Me.chkSLAutologon.TabIndex = 0
        Me.chkSLAutologon.Text = "AutoLogon bei Programmstart"
        '
        'chkSLCheckforUpdates
        '
        Me.chkSLCheckforUpdates.Description = Nothing
        Me.chkSLCheckforUpdates.Location = New System.Drawing.Point(236, 69)
        Me.chkSLCheckforUpdates.Name = "chkSLCheckforUpdates"
        Me.chkSLCheckforUpdates.Size = New System.Drawing.Size(237, 20)
        CheckBoxStyle2.CheckStyle = CheckSignStyle2
        CheckBoxStyle2.LabelStyle = CheckBoxLabelStyle2
        Me.chkSLCheckforUpdates.Style = CheckBoxStyle2
        Me.chkSLCheckforUpdates.TabIndex = 2
        Me.chkSLCheckforUpdates.Text = "beim Starten auf Online Updates prüfen"
        '
        'lblHintergrundbild
        '
        Me.lblHintergrundbild.BackColor = System.Drawing.Color.Transparent
        Me.lblHintergrundbild.ForeColor = System.Drawing.Color.Black
        Me.lblHintergrundbild.Location = New System.Drawing.Point(12, 95)
        Me.lblHintergrundbild.Name = "lblHintergrundbild"
        Me.lblHintergrundbild.Size = New System.Drawing.Size(93, 20)
        LabelStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHintergrundbild.Style = LabelStyle2
        Me.lblHintergrundbild.TabIndex = 15
        Me.lblHintergrundbild.TabStop = False
        Me.lblHintergrundbild.Text = "Hintergrundbild"
        Me.lblHintergrundbild.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpAnmeldename
        '
        Me.grpAnmeldename.Controls.Add(Me.lblBATCHANMELDEDOMAENE)
        Me.grpAnmeldename.Controls.Add(Me.txtBATCHANMELDEDOMAENE)
        Me.grpAnmeldename.Controls.Add(Me.txtBATCHANMELDEKENNWORT)
        Me.grpAnmeldename.Controls.Add(Me.lblBATCHANMELDEKENNWORT)
        Me.grpAnmeldename.Controls.Add(Me.lblBATCHANMELDENAME)
        Me.grpAnmeldename.Controls.Add(Me.txtBATCHANMELDENAME)
        Me.grpAnmeldename.Location = New System.Drawing.Point(12, 349)
        Me.grpAnmeldename.Name = "grpAnmeldename"
        Me.grpAnmeldename.Size = New System.Drawing.Size(316, 115)
        GroupBoxStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        GroupBoxStyle1.HeaderStyle = GroupBoxHeaderStyle1
        Me.grpAnmeldename.Style = GroupBoxStyle1
        Me.grpAnmeldename.TabIndex = 16
        Me.grpAnmeldename.Text = "Admin Zugang für Batch-Dateien"
        Me.grpAnmeldename.Visible = False
        '
        'lblBATCHANMELDEDOMAENE
        '
        Me.lblBATCHANMELDEDOMAENE.BackColor = System.Drawing.Color.Transparent
        Me.lblBATCHANMELDEDOMAENE.ForeColor = System.Drawing.Color.Black
        Me.lblBATCHANMELDEDOMAENE.Location = New System.Drawing.Point(7, 81)
        Me.lblBATCHANMELDEDOMAENE.Name = "lblBATCHANMELDEDOMAENE"
        Me.lblBATCHANMELDEDOMAENE.Size = New System.Drawing.Size(105, 18)
        LabelStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBATCHANMELDEDOMAENE.Style = LabelStyle3
        Me.lblBATCHANMELDEDOMAENE.TabIndex = 6
        Me.lblBATCHANMELDEDOMAENE.TabStop = False
        Me.lblBATCHANMELDEDOMAENE.Text = "Domäne"
        Me.lblBATCHANMELDEDOMAENE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBATCHANMELDEDOMAENE
        '
        Me.txtBATCHANMELDEDOMAENE.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtBATCHANMELDEDOMAENE.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtBATCHANMELDEDOMAENE.Description = Nothing
        Me.txtBATCHANMELDEDOMAENE.HintText = ""
        Me.txtBATCHANMELDEDOMAENE.LeftMark.Style = MarkStyle1
        Me.txtBATCHANMELDEDOMAENE.Location = New System.Drawing.Point(119, 82)
        Me.txtBATCHANMELDEDOMAENE.Name = "txtBATCHANMELDEDOMAENE"
        Me.txtBATCHANMELDEDOMAENE.RightMark.Style = MarkStyle2
        ScreenTip1.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip1.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip1.FadeColor = System.Drawing.Color.White
        ScreenTip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip1.ForeColor = System.Drawing.Color.Black
        Me.txtBATCHANMELDEDOMAENE.ScreenTip = ScreenTip1
        Me.txtBATCHANMELDEDOMAENE.Size = New System.Drawing.Size(188, 20)
        Me.txtBATCHANMELDEDOMAENE.StickyLabel = StickyLabel1
        EditBoxStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle1.FadeColor = System.Drawing.Color.White
        EditBoxStyle1.ProgressStyle = ControlProgressStyle1
        Me.txtBATCHANMELDEDOMAENE.Style = EditBoxStyle1
        Me.txtBATCHANMELDEDOMAENE.TabIndex = 2
        '
        'txtBATCHANMELDEKENNWORT
        '
        Me.txtBATCHANMELDEKENNWORT.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtBATCHANMELDEKENNWORT.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtBATCHANMELDEKENNWORT.Description = Nothing
        Me.txtBATCHANMELDEKENNWORT.HintText = ""
        Me.txtBATCHANMELDEKENNWORT.LeftMark.Style = MarkStyle3
        Me.txtBATCHANMELDEKENNWORT.Location = New System.Drawing.Point(118, 56)
        Me.txtBATCHANMELDEKENNWORT.Name = "txtBATCHANMELDEKENNWORT"
        Me.txtBATCHANMELDEKENNWORT.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtBATCHANMELDEKENNWORT.RightMark.Style = MarkStyle4
        ScreenTip2.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip2.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip2.FadeColor = System.Drawing.Color.White
        ScreenTip2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip2.ForeColor = System.Drawing.Color.Black
        Me.txtBATCHANMELDEKENNWORT.ScreenTip = ScreenTip2
        Me.txtBATCHANMELDEKENNWORT.Size = New System.Drawing.Size(189, 20)
        Me.txtBATCHANMELDEKENNWORT.StickyLabel = StickyLabel2
        EditBoxStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle2.FadeColor = System.Drawing.Color.White
        EditBoxStyle2.ProgressStyle = ControlProgressStyle2
        Me.txtBATCHANMELDEKENNWORT.Style = EditBoxStyle2
        Me.txtBATCHANMELDEKENNWORT.TabIndex = 1
        Me.txtBATCHANMELDEKENNWORT.Tag = "indirekt"
        '
        'lblBATCHANMELDEKENNWORT
        '
        Me.lblBATCHANMELDEKENNWORT.BackColor = System.Drawing.Color.Transparent
        Me.lblBATCHANMELDEKENNWORT.ForeColor = System.Drawing.Color.Black
        Me.lblBATCHANMELDEKENNWORT.Location = New System.Drawing.Point(7, 57)
        Me.lblBATCHANMELDEKENNWORT.Name = "lblBATCHANMELDEKENNWORT"
        Me.lblBATCHANMELDEKENNWORT.Size = New System.Drawing.Size(105, 18)
        LabelStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBATCHANMELDEKENNWORT.Style = LabelStyle4
        Me.lblBATCHANMELDEKENNWORT.TabIndex = 3
        Me.lblBATCHANMELDEKENNWORT.TabStop = False
        Me.lblBATCHANMELDEKENNWORT.Text = "Anmeldekennwort"
        Me.lblBATCHANMELDEKENNWORT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBATCHANMELDENAME
        '
        Me.lblBATCHANMELDENAME.BackColor = System.Drawing.Color.Transparent
        Me.lblBATCHANMELDENAME.ForeColor = System.Drawing.Color.Black
        Me.lblBATCHANMELDENAME.Location = New System.Drawing.Point(6, 31)
        Me.lblBATCHANMELDENAME.Name = "lblBATCHANMELDENAME"
        Me.lblBATCHANMELDENAME.Size = New System.Drawing.Size(106, 17)
        LabelStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBATCHANMELDENAME.Style = LabelStyle5
        Me.lblBATCHANMELDENAME.TabIndex = 1
        Me.lblBATCHANMELDENAME.TabStop = False
        Me.lblBATCHANMELDENAME.Text = "Anmeldename"
        Me.lblBATCHANMELDENAME.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBATCHANMELDENAME
        '
        Me.txtBATCHANMELDENAME.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtBATCHANMELDENAME.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtBATCHANMELDENAME.Description = Nothing
        Me.txtBATCHANMELDENAME.HintText = ""
        Me.txtBATCHANMELDENAME.LeftMark.Style = MarkStyle5
        Me.txtBATCHANMELDENAME.Location = New System.Drawing.Point(118, 30)
        Me.txtBATCHANMELDENAME.Name = "txtBATCHANMELDENAME"
        Me.txtBATCHANMELDENAME.RightMark.Style = MarkStyle6
        ScreenTip3.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip3.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip3.FadeColor = System.Drawing.Color.White
        ScreenTip3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip3.ForeColor = System.Drawing.Color.Black
        Me.txtBATCHANMELDENAME.ScreenTip = ScreenTip3
        Me.txtBATCHANMELDENAME.Size = New System.Drawing.Size(189, 20)
        Me.txtBATCHANMELDENAME.StickyLabel = StickyLabel3
        EditBoxStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle3.FadeColor = System.Drawing.Color.White
        EditBoxStyle3.ProgressStyle = ControlProgressStyle3
        Me.txtBATCHANMELDENAME.Style = EditBoxStyle3
        Me.txtBATCHANMELDENAME.TabIndex = 0
        '
        'txtSLHintergrundbild
        '
        Me.txtSLHintergrundbild.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtSLHintergrundbild.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtSLHintergrundbild.Description = Nothing
        Me.txtSLHintergrundbild.HintText = ""
        Me.txtSLHintergrundbild.LeftMark.Style = MarkStyle7
        Me.txtSLHintergrundbild.Location = New System.Drawing.Point(111, 95)
        Me.txtSLHintergrundbild.Name = "txtSLHintergrundbild"
        Me.txtSLHintergrundbild.RightMark.Style = MarkStyle8
        ScreenTip4.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip4.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip4.FadeColor = System.Drawing.Color.White
        ScreenTip4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip4.ForeColor = System.Drawing.Color.Black
        Me.txtSLHintergrundbild.ScreenTip = ScreenTip4
        Me.txtSLHintergrundbild.Size = New System.Drawing.Size(398, 20)
        Me.txtSLHintergrundbild.StickyLabel = StickyLabel4
        EditBoxStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle4.FadeColor = System.Drawing.Color.White
        EditBoxStyle4.ProgressStyle = ControlProgressStyle4
        Me.txtSLHintergrundbild.Style = EditBoxStyle4
        Me.txtSLHintergrundbild.TabIndex = 4
        '
        'cmdSLHintergrundbild
        '
        Me.cmdSLHintergrundbild.Description = Nothing
        Me.cmdSLHintergrundbild.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdSLHintergrundbild.Location = New System.Drawing.Point(515, 97)
        Me.cmdSLHintergrundbild.Name = "cmdSLHintergrundbild"
        Me.cmdSLHintergrundbild.Size = New System.Drawing.Size(23, 20)
        ButtonStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSLHintergrundbild.Style = ButtonStyle1
        Me.cmdSLHintergrundbild.TabIndex = 3
        Me.cmdSLHintergrundbild.Text = "..."
        '
        'lblDBServerPort
        '
        Me.lblDBServerPort.BackColor = System.Drawing.Color.Transparent
        Me.lblDBServerPort.ForeColor = System.Drawing.Color.Black
        Me.lblDBServerPort.Location = New System.Drawing.Point(248, 79)
        Me.lblDBServerPort.Name = "lblDBServerPort"
        Me.lblDBServerPort.Size = New System.Drawing.Size(83, 20)
        LabelStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDBServerPort.Style = LabelStyle6
        Me.lblDBServerPort.TabIndex = 25
        Me.lblDBServerPort.TabStop = False
        Me.lblDBServerPort.Text = "Firebird Port"
        Me.lblDBServerPort.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDBServerIP
        '
        Me.lblDBServerIP.BackColor = System.Drawing.Color.Transparent
        Me.lblDBServerIP.ForeColor = System.Drawing.Color.Black
        Me.lblDBServerIP.Location = New System.Drawing.Point(18, 78)
        Me.lblDBServerIP.Name = "lblDBServerIP"
        Me.lblDBServerIP.Size = New System.Drawing.Size(118, 19)
        LabelStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDBServerIP.Style = LabelStyle7
        Me.lblDBServerIP.TabIndex = 24
        Me.lblDBServerIP.TabStop = False
        Me.lblDBServerIP.Text = "Firebird Servername"
        Me.lblDBServerIP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDBServerPort
        '
        Me.txtDBServerPort.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtDBServerPort.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtDBServerPort.Description = Nothing
        Me.txtDBServerPort.HintText = ""
        Me.txtDBServerPort.LeftMark.Style = MarkStyle9
        Me.txtDBServerPort.Location = New System.Drawing.Point(337, 80)
        Me.txtDBServerPort.MaxLength = 0
        Me.txtDBServerPort.Name = "txtDBServerPort"
        Me.txtDBServerPort.RightMark.Style = MarkStyle10
        ScreenTip5.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip5.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip5.FadeColor = System.Drawing.Color.White
        ScreenTip5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip5.ForeColor = System.Drawing.Color.Black
        Me.txtDBServerPort.ScreenTip = ScreenTip5
        Me.txtDBServerPort.Size = New System.Drawing.Size(48, 20)
        Me.txtDBServerPort.StickyLabel = StickyLabel5
        EditBoxStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle5.FadeColor = System.Drawing.Color.White
        EditBoxStyle5.ProgressStyle = ControlProgressStyle5
        Me.txtDBServerPort.Style = EditBoxStyle5
        Me.txtDBServerPort.TabIndex = 3
        '
        'txtDBServerIP
        '
        Me.txtDBServerIP.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtDBServerIP.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtDBServerIP.Description = Nothing
        Me.txtDBServerIP.HintText = ""
        Me.txtDBServerIP.LeftMark.Style = MarkStyle11
        Me.txtDBServerIP.Location = New System.Drawing.Point(142, 78)
        Me.txtDBServerIP.Name = "txtDBServerIP"
        Me.txtDBServerIP.RightMark.Style = MarkStyle12
        ScreenTip6.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip6.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip6.FadeColor = System.Drawing.Color.White
        ScreenTip6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip6.ForeColor = System.Drawing.Color.Black
        Me.txtDBServerIP.ScreenTip = ScreenTip6
        Me.txtDBServerIP.Size = New System.Drawing.Size(94, 20)
        Me.txtDBServerIP.StickyLabel = StickyLabel6
        EditBoxStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle6.FadeColor = System.Drawing.Color.White
        EditBoxStyle6.ProgressStyle = ControlProgressStyle6
        Me.txtDBServerIP.Style = EditBoxStyle6
        Me.txtDBServerIP.TabIndex = 2
        '
        'txtDBZugriffsart
        '
        Me.txtDBZugriffsart.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtDBZugriffsart.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtDBZugriffsart.Description = Nothing
        Me.txtDBZugriffsart.HintText = ""
        Me.txtDBZugriffsart.LeftMark.Style = MarkStyle13
        Me.txtDBZugriffsart.Location = New System.Drawing.Point(168, 17)
        Me.txtDBZugriffsart.Name = "txtDBZugriffsart"
        Me.txtDBZugriffsart.RightMark.Style = MarkStyle14
        ScreenTip7.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip7.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip7.FadeColor = System.Drawing.Color.White
        ScreenTip7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip7.ForeColor = System.Drawing.Color.Black
        Me.txtDBZugriffsart.ScreenTip = ScreenTip7
        Me.txtDBZugriffsart.Size = New System.Drawing.Size(68, 20)
        Me.txtDBZugriffsart.StickyLabel = StickyLabel7
        EditBoxStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle7.FadeColor = System.Drawing.Color.White
        EditBoxStyle7.ProgressStyle = ControlProgressStyle7
        Me.txtDBZugriffsart.Style = EditBoxStyle7
        Me.txtDBZugriffsart.TabIndex = 21
        '
        'radDBZugriffEmbedded
        '
        Me.radDBZugriffEmbedded.Description = Nothing
        Me.radDBZugriffEmbedded.Location = New System.Drawing.Point(9, 26)
        Me.radDBZugriffEmbedded.Name = "radDBZugriffEmbedded"
        Me.radDBZugriffEmbedded.Size = New System.Drawing.Size(153, 20)
        CheckBoxStyle3.CheckStyle = CheckSignStyle3
        CheckBoxStyle3.LabelStyle = CheckBoxLabelStyle3
        Me.radDBZugriffEmbedded.Style = CheckBoxStyle3
        Me.radDBZugriffEmbedded.TabIndex = 0
        Me.radDBZugriffEmbedded.Text = "integrierte Datenbank"
        '
        'RadDBZugriffFBServer
        '
        Me.RadDBZugriffFBServer.Description = Nothing
        Me.RadDBZugriffFBServer.Location = New System.Drawing.Point(9, 52)
        Me.RadDBZugriffFBServer.Name = "RadDBZugriffFBServer"
        Me.RadDBZugriffFBServer.Size = New System.Drawing.Size(153, 20)
        CheckBoxStyle4.CheckStyle = CheckSignStyle4
        CheckBoxStyle4.LabelStyle = CheckBoxLabelStyle4
        Me.RadDBZugriffFBServer.Style = CheckBoxStyle4
        Me.RadDBZugriffFBServer.TabIndex = 1
        Me.RadDBZugriffFBServer.Text = "Firebird Datenbankserver"
        '
        'grpBoxDBZugriff
        '
        Me.grpBoxDBZugriff.Controls.Add(Me.radDBZugriffEmbedded)
        Me.grpBoxDBZugriff.Controls.Add(Me.lblDBServerPort)
        Me.grpBoxDBZugriff.Controls.Add(Me.RadDBZugriffFBServer)
        Me.grpBoxDBZugriff.Controls.Add(Me.lblDBServerIP)
        Me.grpBoxDBZugriff.Controls.Add(Me.txtDBZugriffsart)
        Me.grpBoxDBZugriff.Controls.Add(Me.txtDBServerPort)
        Me.grpBoxDBZugriff.Controls.Add(Me.txtDBServerIP)
        Me.grpBoxDBZugriff.Location = New System.Drawing.Point(12, 121)
        Me.grpBoxDBZugriff.Name = "grpBoxDBZugriff"
        Me.grpBoxDBZugriff.Size = New System.Drawing.Size(497, 116)
        GroupBoxStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        GroupBoxStyle2.HeaderStyle = GroupBoxHeaderStyle2
        Me.grpBoxDBZugriff.Style = GroupBoxStyle2
        Me.grpBoxDBZugriff.TabIndex = 26
        Me.grpBoxDBZugriff.Text = "Datenbankzugriff"
        '
        'chkShopcacheNieLeeren
        '
        Me.chkShopcacheNieLeeren.Description = Nothing
        Me.chkShopcacheNieLeeren.Location = New System.Drawing.Point(16, 243)
        Me.chkShopcacheNieLeeren.Name = "chkShopcacheNieLeeren"
        Me.chkShopcacheNieLeeren.Size = New System.Drawing.Size(214, 18)
        CheckBoxStyle5.CheckStyle = CheckSignStyle5
        CheckBoxStyle5.LabelStyle = CheckBoxLabelStyle5
        Me.chkShopcacheNieLeeren.Style = CheckBoxStyle5
        Me.chkShopcacheNieLeeren.TabIndex = 4
        Me.chkShopcacheNieLeeren.Text = "Shopcache nie automatisch leeren"
        '
        'lblSopcacheLeerenAlleX
        '
        Me.lblSopcacheLeerenAlleX.BackColor = System.Drawing.Color.Transparent
        Me.lblSopcacheLeerenAlleX.ForeColor = System.Drawing.Color.Black
        Me.lblSopcacheLeerenAlleX.Location = New System.Drawing.Point(70, 267)
        Me.lblSopcacheLeerenAlleX.Name = "lblSopcacheLeerenAlleX"
        Me.lblSopcacheLeerenAlleX.Size = New System.Drawing.Size(191, 20)
        LabelStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSopcacheLeerenAlleX.Style = LabelStyle8
        Me.lblSopcacheLeerenAlleX.TabIndex = 31
        Me.lblSopcacheLeerenAlleX.TabStop = False
        Me.lblSopcacheLeerenAlleX.Text = "Shopcache alle x Datensätze leeren"
        '
        'NudShopcacheLeerenAlleX
        '
        Me.NudShopcacheLeerenAlleX.Location = New System.Drawing.Point(16, 267)
        Me.NudShopcacheLeerenAlleX.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NudShopcacheLeerenAlleX.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NudShopcacheLeerenAlleX.Name = "NudShopcacheLeerenAlleX"
        Me.NudShopcacheLeerenAlleX.Size = New System.Drawing.Size(48, 20)
        Me.NudShopcacheLeerenAlleX.TabIndex = 5
        Me.NudShopcacheLeerenAlleX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NudShopcacheLeerenAlleX.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Left
        Me.NudShopcacheLeerenAlleX.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'chkMaxDebug
        '
        Me.chkMaxDebug.Description = Nothing
        Me.chkMaxDebug.Location = New System.Drawing.Point(16, 293)
        Me.chkMaxDebug.Name = "chkMaxDebug"
        Me.chkMaxDebug.Size = New System.Drawing.Size(232, 18)
        CheckBoxStyle6.CheckStyle = CheckSignStyle6
        CheckBoxStyle6.LabelStyle = CheckBoxLabelStyle6
        Me.chkMaxDebug.Style = CheckBoxStyle6
        Me.chkMaxDebug.TabIndex = 6
        Me.chkMaxDebug.Text = "erweiterte Protokollierung aktivieren"
        '
        'cmdVorschaufensterposition
        '
        Me.cmdVorschaufensterposition.Description = Nothing
        Me.cmdVorschaufensterposition.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdVorschaufensterposition.Location = New System.Drawing.Point(225, 314)
        Me.cmdVorschaufensterposition.Name = "cmdVorschaufensterposition"
        Me.cmdVorschaufensterposition.Size = New System.Drawing.Size(94, 22)
        ButtonStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdVorschaufensterposition.Style = ButtonStyle2
        Me.cmdVorschaufensterposition.TabIndex = 32
        Me.cmdVorschaufensterposition.Text = "zurücksetzen"
        '
        'lblVorschaufensterposition
        '
        Me.lblVorschaufensterposition.BackColor = System.Drawing.Color.Transparent
        Me.lblVorschaufensterposition.ForeColor = System.Drawing.Color.Black
        Me.lblVorschaufensterposition.Location = New System.Drawing.Point(16, 317)
        Me.lblVorschaufensterposition.Name = "lblVorschaufensterposition"
        Me.lblVorschaufensterposition.Size = New System.Drawing.Size(203, 20)
        LabelStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVorschaufensterposition.Style = LabelStyle9
        Me.lblVorschaufensterposition.TabIndex = 33
        Me.lblVorschaufensterposition.TabStop = False
        Me.lblVorschaufensterposition.Text = "Vorschaufensterposition zurücksetzen"
        '
        'ControlHighlight
        '
        Me.ControlHighlight.DescriptionControl = Nothing
        Me.ControlHighlight.FocusBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ControlHighlight.HostingForm = Me
        '
        'FrmEinstAllgNorsaRel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(608, 476)
        Me.Controls.Add(Me.lblVorschaufensterposition)
        Me.Controls.Add(Me.cmdVorschaufensterposition)
        Me.Controls.Add(Me.chkMaxDebug)
        Me.Controls.Add(Me.chkShopcacheNieLeeren)
        Me.Controls.Add(Me.lblSopcacheLeerenAlleX)
        Me.Controls.Add(Me.NudShopcacheLeerenAlleX)
        Me.Controls.Add(Me.grpBoxDBZugriff)
        Me.Controls.Add(Me.cmdSLHintergrundbild)
        Me.Controls.Add(Me.txtSLHintergrundbild)
        Me.Controls.Add(Me.grpAnmeldename)
        Me.Controls.Add(Me.lblHintergrundbild)
        Me.Controls.Add(Me.chkSLCheckforUpdates)
        Me.Controls.Add(Me.chkSLAutologon)
        Me.Controls.Add(Me.lblHinweis)
        Me.Name = "frmEinstAllgNorsaRel"
        Me.Text = "Allgemeine Einstellungen für SynoNor"
        CType(Me.lblHinweis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblHintergrundbild, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAnmeldename.ResumeLayout(False)
        CType(Me.lblBATCHANMELDEDOMAENE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBATCHANMELDEDOMAENE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBATCHANMELDEKENNWORT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblBATCHANMELDEKENNWORT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblBATCHANMELDENAME, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBATCHANMELDENAME, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSLHintergrundbild, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdSLHintergrundbild, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDBServerPort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDBServerIP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDBServerPort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDBServerIP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDBZugriffsart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.radDBZugriffEmbedded, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadDBZugriffFBServer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBoxDBZugriff.ResumeLayout(False)
        CType(Me.lblSopcacheLeerenAlleX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudShopcacheLeerenAlleX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdVorschaufensterposition, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblVorschaufensterposition, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ControlHighlight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblHinweis As PureComponents.EntrySet.Controls.Label
    Friend WithEvents ControlHighlight As PureComponents.EntrySet.Controls.ControlHighlight
    Friend WithEvents chkSLCheckforUpdates As PureComponents.EntrySet.Controls.CheckBox
    Friend WithEvents chkSLAutologon As PureComponents.EntrySet.Controls.CheckBox
    Friend WithEvents lblHintergrundbild As PureComponents.EntrySet.Controls.Label
    Friend WithEvents grpAnmeldename As PureComponents.EntrySet.Controls.GroupBox
    Friend WithEvents lblBATCHANMELDEDOMAENE As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtBATCHANMELDEDOMAENE As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents txtBATCHANMELDEKENNWORT As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents lblBATCHANMELDEKENNWORT As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblBATCHANMELDENAME As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtBATCHANMELDENAME As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents txtSLHintergrundbild As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents cmdSLHintergrundbild As PureComponents.EntrySet.Controls.Button
    Friend WithEvents grpBoxDBZugriff As PureComponents.EntrySet.Controls.GroupBox
    Friend WithEvents radDBZugriffEmbedded As PureComponents.EntrySet.Controls.RadioButton
    Friend WithEvents lblDBServerPort As PureComponents.EntrySet.Controls.Label
    Friend WithEvents RadDBZugriffFBServer As PureComponents.EntrySet.Controls.RadioButton
    Friend WithEvents lblDBServerIP As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtDBZugriffsart As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents txtDBServerPort As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents txtDBServerIP As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents chkShopcacheNieLeeren As PureComponents.EntrySet.Controls.CheckBox
    Friend WithEvents lblSopcacheLeerenAlleX As PureComponents.EntrySet.Controls.Label
    Friend WithEvents NudShopcacheLeerenAlleX As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkMaxDebug As PureComponents.EntrySet.Controls.CheckBox
    Friend WithEvents lblVorschaufensterposition As PureComponents.EntrySet.Controls.Label
    Friend WithEvents cmdVorschaufensterposition As PureComponents.EntrySet.Controls.Button
End Class
