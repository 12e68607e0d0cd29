<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmEinstLiefWasserzeichen
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim LabelStyle1 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim GroupBoxStyle1 As PureComponents.EntrySet.Controls.GroupBoxStyle = New PureComponents.EntrySet.Controls.GroupBoxStyle()
        Dim GroupBoxHeaderStyle1 As PureComponents.EntrySet.Controls.GroupBoxHeaderStyle = New PureComponents.EntrySet.Controls.GroupBoxHeaderStyle()
        Dim LabelStyle2 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle3 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim ButtonStyle1 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim GroupBoxStyle2 As PureComponents.EntrySet.Controls.GroupBoxStyle = New PureComponents.EntrySet.Controls.GroupBoxStyle()
        Dim GroupBoxHeaderStyle2 As PureComponents.EntrySet.Controls.GroupBoxHeaderStyle = New PureComponents.EntrySet.Controls.GroupBoxHeaderStyle()
        Dim CheckBoxStyle1 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle1 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle1 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim CheckBoxStyle2 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle2 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle2 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim CheckBoxStyle3 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle3 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle3 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim CheckBoxStyle4 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle4 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle4 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim CheckBoxStyle5 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle5 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle5 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim CheckBoxStyle6 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle6 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle6 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim CheckBoxStyle7 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle7 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle7 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim CheckBoxStyle8 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle8 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle8 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim CheckBoxStyle9 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle9 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle9 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim CheckBoxStyle10 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle10 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle10 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim MarkStyle1 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle2 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip1 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel1 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle1 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle1 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim GroupBoxStyle3 As PureComponents.EntrySet.Controls.GroupBoxStyle = New PureComponents.EntrySet.Controls.GroupBoxStyle()
        Dim GroupBoxHeaderStyle3 As PureComponents.EntrySet.Controls.GroupBoxHeaderStyle = New PureComponents.EntrySet.Controls.GroupBoxHeaderStyle()
        Dim ButtonStyle2 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim MarkStyle3 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle4 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip2 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel2 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle2 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle2 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim LabelStyle4 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle5 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle6 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle7 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim CheckBoxStyle11 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle11 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle11 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim CheckBoxStyle12 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle12 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle12 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim GroupBoxStyle4 As PureComponents.EntrySet.Controls.GroupBoxStyle = New PureComponents.EntrySet.Controls.GroupBoxStyle()
        Dim GroupBoxHeaderStyle4 As PureComponents.EntrySet.Controls.GroupBoxHeaderStyle = New PureComponents.EntrySet.Controls.GroupBoxHeaderStyle()
        Dim CheckBoxStyle13 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle13 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle13 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim CheckBoxStyle14 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle14 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle14 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim CheckBoxStyle15 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle15 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle15 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim CheckBoxStyle16 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle16 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle16 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim CheckBoxStyle17 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle17 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle17 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim CheckBoxStyle18 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle18 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle18 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim CheckBoxStyle19 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle19 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle19 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim CheckBoxStyle20 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle20 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle20 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim CheckBoxStyle21 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle21 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle21 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim GroupBoxStyle5 As PureComponents.EntrySet.Controls.GroupBoxStyle = New PureComponents.EntrySet.Controls.GroupBoxStyle()
        Dim GroupBoxHeaderStyle5 As PureComponents.EntrySet.Controls.GroupBoxHeaderStyle = New PureComponents.EntrySet.Controls.GroupBoxHeaderStyle()
        Dim LabelStyle8 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim ButtonStyle3 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim ButtonStyle4 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim ButtonStyle5 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Me.lblHinweis = New PureComponents.EntrySet.Controls.Label()
        Me.grpBoxBeschriftung = New PureComponents.EntrySet.Controls.GroupBox()
        Me.lblWatermark_Text_Transparence = New PureComponents.EntrySet.Controls.Label()
        Me.lblWatermark_Text = New PureComponents.EntrySet.Controls.Label()
        Me.ComboWatermark_Text_Transparency = New System.Windows.Forms.ComboBox()
        Me.cmdSchriftart = New PureComponents.EntrySet.Controls.Button()
        Me.GrpPosition = New PureComponents.EntrySet.Controls.GroupBox()
        Me.RadWZTPosition9 = New PureComponents.EntrySet.Controls.RadioButton()
        Me.RadWZTPosition1 = New PureComponents.EntrySet.Controls.RadioButton()
        Me.RadWZTPosition8 = New PureComponents.EntrySet.Controls.RadioButton()
        Me.RadWZTPosition2 = New PureComponents.EntrySet.Controls.RadioButton()
        Me.RadWZTPosition7 = New PureComponents.EntrySet.Controls.RadioButton()
        Me.RadWZTPosition3 = New PureComponents.EntrySet.Controls.RadioButton()
        Me.RadWZTPosition6 = New PureComponents.EntrySet.Controls.RadioButton()
        Me.RadWZTPosition4 = New PureComponents.EntrySet.Controls.RadioButton()
        Me.RadWZTPosition5 = New PureComponents.EntrySet.Controls.RadioButton()
        Me.txtWatermark_Text_Font = New System.Windows.Forms.TextBox()
        Me.chkWatermark_use_Text = New PureComponents.EntrySet.Controls.CheckBox()
        Me.txtWatermark_Text_Fontcolor = New System.Windows.Forms.TextBox()
        Me.txtWatermark_Text = New PureComponents.EntrySet.Controls.EditBox()
        Me.txtWatermark_Text_Position = New System.Windows.Forms.TextBox()
        Me.grpBoxGrafik = New PureComponents.EntrySet.Controls.GroupBox()
        Me.cmdWatermark_Graphic_Logo = New PureComponents.EntrySet.Controls.Button()
        Me.txtWatermark_Graphic_Logo = New PureComponents.EntrySet.Controls.EditBox()
        Me.lblWatermark_Graphic_Logo = New PureComponents.EntrySet.Controls.Label()
        Me.lblWatermark_Graphic_TransparenceColor = New PureComponents.EntrySet.Controls.Label()
        Me.lblWatermark_Graphic_Scale = New PureComponents.EntrySet.Controls.Label()
        Me.lblWatermark_Graphic_Transparence = New PureComponents.EntrySet.Controls.Label()
        Me.ComboWatermark_Graphic_Transparency = New System.Windows.Forms.ComboBox()
        Me.chkWatermark_use_Graphic = New PureComponents.EntrySet.Controls.CheckBox()
        Me.chkWatermark_Graphic_Convert2Grey = New PureComponents.EntrySet.Controls.CheckBox()
        Me.PBoxWZB = New System.Windows.Forms.PictureBox()
        Me.txtWatermark_Graphic_Position = New System.Windows.Forms.TextBox()
        Me.txtWatermark_Graphic_Transparency_Color = New System.Windows.Forms.TextBox()
        Me.pbWatermark_Graphic_TransparencyColor = New System.Windows.Forms.PictureBox()
        Me.NUDWatermark_Graphic_Scale = New System.Windows.Forms.NumericUpDown()
        Me.grpWasserzeichenImagePosition = New PureComponents.EntrySet.Controls.GroupBox()
        Me.RadWZBPosition9 = New PureComponents.EntrySet.Controls.RadioButton()
        Me.RadWZBPosition1 = New PureComponents.EntrySet.Controls.RadioButton()
        Me.RadWZBPosition8 = New PureComponents.EntrySet.Controls.RadioButton()
        Me.RadWZBPosition2 = New PureComponents.EntrySet.Controls.RadioButton()
        Me.RadWZBPosition7 = New PureComponents.EntrySet.Controls.RadioButton()
        Me.RadWZBPosition3 = New PureComponents.EntrySet.Controls.RadioButton()
        Me.RadWZBPosition6 = New PureComponents.EntrySet.Controls.RadioButton()
        Me.RadWZBPosition4 = New PureComponents.EntrySet.Controls.RadioButton()
        Me.RadWZBPosition5 = New PureComponents.EntrySet.Controls.RadioButton()
        Me.grpBoxVorschau = New PureComponents.EntrySet.Controls.GroupBox()
        Me.lblVorschauBildlink = New PureComponents.EntrySet.Controls.Label()
        Me.cmdVorschauAktualisieren = New PureComponents.EntrySet.Controls.Button()
        Me.PBBild = New System.Windows.Forms.PictureBox()
        Me.PBOriginal = New System.Windows.Forms.PictureBox()
        Me.cmdVorschauBildLaden = New PureComponents.EntrySet.Controls.Button()
        Me.cmdVorschauStandardbild = New PureComponents.EntrySet.Controls.Button()
        Me.ControlHighlight = New PureComponents.EntrySet.Controls.ControlHighlight()
        Me.FontDialog = New System.Windows.Forms.FontDialog()
        CType(Me.lblHinweis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBoxBeschriftung.SuspendLayout()
        CType(Me.lblWatermark_Text_Transparence, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblWatermark_Text, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdSchriftart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpPosition.SuspendLayout()
        CType(Me.RadWZTPosition9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadWZTPosition1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadWZTPosition8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadWZTPosition2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadWZTPosition7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadWZTPosition3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadWZTPosition6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadWZTPosition4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadWZTPosition5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtWatermark_Text, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBoxGrafik.SuspendLayout()
        CType(Me.cmdWatermark_Graphic_Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtWatermark_Graphic_Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblWatermark_Graphic_Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblWatermark_Graphic_TransparenceColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblWatermark_Graphic_Scale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblWatermark_Graphic_Transparence, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBoxWZB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbWatermark_Graphic_TransparencyColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDWatermark_Graphic_Scale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpWasserzeichenImagePosition.SuspendLayout()
        CType(Me.RadWZBPosition9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadWZBPosition1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadWZBPosition8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadWZBPosition2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadWZBPosition7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadWZBPosition3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadWZBPosition6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadWZBPosition4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadWZBPosition5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBoxVorschau.SuspendLayout()
        CType(Me.lblVorschauBildlink, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdVorschauAktualisieren, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBBild, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBOriginal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdVorschauBildLaden, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdVorschauStandardbild, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ControlHighlight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblHinweis
        '
        Me.lblHinweis.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHinweis.BackColor = System.Drawing.Color.Transparent
        Me.lblHinweis.ForeColor = System.Drawing.Color.Black
        Me.lblHinweis.Location = New System.Drawing.Point(1, 12)
        Me.lblHinweis.Name = "lblHinweis"
        Me.lblHinweis.Size = New System.Drawing.Size(759, 44)
        LabelStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        LabelStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHinweis.Style = LabelStyle1
        Me.lblHinweis.TabIndex = 3
        Me.lblHinweis.TabStop = False
        Me.lblHinweis.Text = "Einstellungen für Wasserzeichen"
        '
        'grpBoxBeschriftung
        '
        Me.grpBoxBeschriftung.Controls.Add(Me.lblWatermark_Text_Transparence)
        Me.grpBoxBeschriftung.Controls.Add(Me.lblWatermark_Text)
        Me.grpBoxBeschriftung.Controls.Add(Me.ComboWatermark_Text_Transparency)
        Me.grpBoxBeschriftung.Controls.Add(Me.cmdSchriftart)
        Me.grpBoxBeschriftung.Controls.Add(Me.GrpPosition)
        Me.grpBoxBeschriftung.Controls.Add(Me.txtWatermark_Text_Font)
        Me.grpBoxBeschriftung.Controls.Add(Me.chkWatermark_use_Text)
        Me.grpBoxBeschriftung.Controls.Add(Me.txtWatermark_Text_Fontcolor)
        Me.grpBoxBeschriftung.Controls.Add(Me.txtWatermark_Text)
        Me.grpBoxBeschriftung.Controls.Add(Me.txtWatermark_Text_Position)
        Me.grpBoxBeschriftung.Location = New System.Drawing.Point(12, 62)
        Me.grpBoxBeschriftung.Name = "grpBoxBeschriftung"
        Me.grpBoxBeschriftung.Size = New System.Drawing.Size(654, 116)
        GroupBoxStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        GroupBoxStyle1.HeaderStyle = GroupBoxHeaderStyle1
        Me.grpBoxBeschriftung.Style = GroupBoxStyle1
        Me.grpBoxBeschriftung.TabIndex = 34
        Me.grpBoxBeschriftung.Text = "Beschriftung"
        '
        'lblWatermark_Text_Transparence
        '
        Me.lblWatermark_Text_Transparence.BackColor = System.Drawing.Color.Transparent
        Me.lblWatermark_Text_Transparence.ForeColor = System.Drawing.Color.Black
        Me.lblWatermark_Text_Transparence.Location = New System.Drawing.Point(492, 58)
        Me.lblWatermark_Text_Transparence.Name = "lblWatermark_Text_Transparence"
        Me.lblWatermark_Text_Transparence.Size = New System.Drawing.Size(73, 16)
        LabelStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWatermark_Text_Transparence.Style = LabelStyle2
        Me.lblWatermark_Text_Transparence.TabIndex = 37
        Me.lblWatermark_Text_Transparence.TabStop = False
        Me.lblWatermark_Text_Transparence.Text = "Transparenz"
        '
        'lblWatermark_Text
        '
        Me.lblWatermark_Text.BackColor = System.Drawing.Color.Transparent
        Me.lblWatermark_Text.ForeColor = System.Drawing.Color.Black
        Me.lblWatermark_Text.Location = New System.Drawing.Point(6, 56)
        Me.lblWatermark_Text.Name = "lblWatermark_Text"
        Me.lblWatermark_Text.Size = New System.Drawing.Size(187, 18)
        LabelStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWatermark_Text.Style = LabelStyle3
        Me.lblWatermark_Text.TabIndex = 36
        Me.lblWatermark_Text.TabStop = False
        Me.lblWatermark_Text.Text = "Wasserzeichen Beschriftung"
        '
        'ComboWatermark_Text_Transparency
        '
        Me.ComboWatermark_Text_Transparency.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboWatermark_Text_Transparency.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboWatermark_Text_Transparency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboWatermark_Text_Transparency.FormattingEnabled = True
        Me.ComboWatermark_Text_Transparency.Items.AddRange(New Object() {"100%", "75%", "50%", "25%", "10%"})
        Me.ComboWatermark_Text_Transparency.Location = New System.Drawing.Point(492, 79)
        Me.ComboWatermark_Text_Transparency.Name = "ComboWatermark_Text_Transparency"
        Me.ComboWatermark_Text_Transparency.Size = New System.Drawing.Size(69, 21)
        Me.ComboWatermark_Text_Transparency.TabIndex = 3
        '
        'cmdSchriftart
        '
        Me.cmdSchriftart.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSchriftart.Description = Nothing
        Me.cmdSchriftart.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdSchriftart.Location = New System.Drawing.Point(417, 74)
        Me.cmdSchriftart.Name = "cmdSchriftart"
        Me.cmdSchriftart.Size = New System.Drawing.Size(69, 31)
        ButtonStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSchriftart.Style = ButtonStyle1
        Me.cmdSchriftart.TabIndex = 2
        Me.cmdSchriftart.Text = "Schrift"
        '
        'GrpPosition
        '
        Me.GrpPosition.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrpPosition.Controls.Add(Me.RadWZTPosition9)
        Me.GrpPosition.Controls.Add(Me.RadWZTPosition1)
        Me.GrpPosition.Controls.Add(Me.RadWZTPosition8)
        Me.GrpPosition.Controls.Add(Me.RadWZTPosition2)
        Me.GrpPosition.Controls.Add(Me.RadWZTPosition7)
        Me.GrpPosition.Controls.Add(Me.RadWZTPosition3)
        Me.GrpPosition.Controls.Add(Me.RadWZTPosition6)
        Me.GrpPosition.Controls.Add(Me.RadWZTPosition4)
        Me.GrpPosition.Controls.Add(Me.RadWZTPosition5)
        Me.GrpPosition.Location = New System.Drawing.Point(567, 12)
        Me.GrpPosition.Name = "GrpPosition"
        Me.GrpPosition.Size = New System.Drawing.Size(81, 88)
        GroupBoxStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        GroupBoxStyle2.HeaderStyle = GroupBoxHeaderStyle2
        Me.GrpPosition.Style = GroupBoxStyle2
        Me.GrpPosition.TabIndex = 4
        Me.GrpPosition.Text = "Position"
        '
        'RadWZTPosition9
        '
        Me.RadWZTPosition9.Description = Nothing
        Me.RadWZTPosition9.Location = New System.Drawing.Point(54, 67)
        Me.RadWZTPosition9.Name = "RadWZTPosition9"
        Me.RadWZTPosition9.Size = New System.Drawing.Size(15, 15)
        CheckBoxStyle1.CheckStyle = CheckSignStyle1
        CheckBoxStyle1.LabelStyle = CheckBoxLabelStyle1
        Me.RadWZTPosition9.Style = CheckBoxStyle1
        Me.RadWZTPosition9.TabIndex = 7
        '
        'RadWZTPosition1
        '
        Me.RadWZTPosition1.Description = Nothing
        Me.RadWZTPosition1.Location = New System.Drawing.Point(12, 24)
        Me.RadWZTPosition1.Name = "RadWZTPosition1"
        Me.RadWZTPosition1.Size = New System.Drawing.Size(15, 15)
        CheckBoxStyle2.CheckStyle = CheckSignStyle2
        CheckBoxStyle2.LabelStyle = CheckBoxLabelStyle2
        Me.RadWZTPosition1.Style = CheckBoxStyle2
        Me.RadWZTPosition1.TabIndex = 0
        '
        'RadWZTPosition8
        '
        Me.RadWZTPosition8.Description = Nothing
        Me.RadWZTPosition8.Location = New System.Drawing.Point(33, 67)
        Me.RadWZTPosition8.Name = "RadWZTPosition8"
        Me.RadWZTPosition8.Size = New System.Drawing.Size(15, 15)
        CheckBoxStyle3.CheckStyle = CheckSignStyle3
        CheckBoxStyle3.LabelStyle = CheckBoxLabelStyle3
        Me.RadWZTPosition8.Style = CheckBoxStyle3
        Me.RadWZTPosition8.TabIndex = 6
        '
        'RadWZTPosition2
        '
        Me.RadWZTPosition2.Description = Nothing
        Me.RadWZTPosition2.Location = New System.Drawing.Point(33, 24)
        Me.RadWZTPosition2.Name = "RadWZTPosition2"
        Me.RadWZTPosition2.Size = New System.Drawing.Size(15, 15)
        CheckBoxStyle4.CheckStyle = CheckSignStyle4
        CheckBoxStyle4.LabelStyle = CheckBoxLabelStyle4
        Me.RadWZTPosition2.Style = CheckBoxStyle4
        Me.RadWZTPosition2.TabIndex = 1
        '
        'RadWZTPosition7
        '
        Me.RadWZTPosition7.Description = Nothing
        Me.RadWZTPosition7.Location = New System.Drawing.Point(12, 67)
        Me.RadWZTPosition7.Name = "RadWZTPosition7"
        Me.RadWZTPosition7.Size = New System.Drawing.Size(15, 15)
        CheckBoxStyle5.CheckStyle = CheckSignStyle5
        CheckBoxStyle5.LabelStyle = CheckBoxLabelStyle5
        Me.RadWZTPosition7.Style = CheckBoxStyle5
        Me.RadWZTPosition7.TabIndex = 5
        '
        'RadWZTPosition3
        '
        Me.RadWZTPosition3.Description = Nothing
        Me.RadWZTPosition3.Location = New System.Drawing.Point(54, 24)
        Me.RadWZTPosition3.Name = "RadWZTPosition3"
        Me.RadWZTPosition3.Size = New System.Drawing.Size(15, 15)
        CheckBoxStyle6.CheckStyle = CheckSignStyle6
        CheckBoxStyle6.LabelStyle = CheckBoxLabelStyle6
        Me.RadWZTPosition3.Style = CheckBoxStyle6
        Me.RadWZTPosition3.TabIndex = 2
        '
        'RadWZTPosition6
        '
        Me.RadWZTPosition6.Description = Nothing
        Me.RadWZTPosition6.Location = New System.Drawing.Point(54, 45)
        Me.RadWZTPosition6.Name = "RadWZTPosition6"
        Me.RadWZTPosition6.Size = New System.Drawing.Size(15, 15)
        CheckBoxStyle7.CheckStyle = CheckSignStyle7
        CheckBoxStyle7.LabelStyle = CheckBoxLabelStyle7
        Me.RadWZTPosition6.Style = CheckBoxStyle7
        Me.RadWZTPosition6.TabIndex = 4
        '
        'RadWZTPosition4
        '
        Me.RadWZTPosition4.Description = Nothing
        Me.RadWZTPosition4.Location = New System.Drawing.Point(12, 45)
        Me.RadWZTPosition4.Name = "RadWZTPosition4"
        Me.RadWZTPosition4.Size = New System.Drawing.Size(15, 15)
        CheckBoxStyle8.CheckStyle = CheckSignStyle8
        CheckBoxStyle8.LabelStyle = CheckBoxLabelStyle8
        Me.RadWZTPosition4.Style = CheckBoxStyle8
        Me.RadWZTPosition4.TabIndex = 3
        '
        'RadWZTPosition5
        '
        Me.RadWZTPosition5.Description = Nothing
        Me.RadWZTPosition5.Location = New System.Drawing.Point(33, 45)
        Me.RadWZTPosition5.Name = "RadWZTPosition5"
        Me.RadWZTPosition5.Size = New System.Drawing.Size(15, 15)
        CheckBoxStyle9.CheckStyle = CheckSignStyle9
        CheckBoxStyle9.LabelStyle = CheckBoxLabelStyle9
        Me.RadWZTPosition5.Style = CheckBoxStyle9
        Me.RadWZTPosition5.TabIndex = 35
        '
        'txtWatermark_Text_Font
        '
        Me.txtWatermark_Text_Font.BackColor = System.Drawing.Color.Red
        Me.txtWatermark_Text_Font.Location = New System.Drawing.Point(404, 26)
        Me.txtWatermark_Text_Font.Name = "txtWatermark_Text_Font"
        Me.txtWatermark_Text_Font.Size = New System.Drawing.Size(96, 20)
        Me.txtWatermark_Text_Font.TabIndex = 21
        '
        'chkWatermark_use_Text
        '
        Me.chkWatermark_use_Text.Description = Nothing
        Me.chkWatermark_use_Text.Location = New System.Drawing.Point(6, 30)
        Me.chkWatermark_use_Text.Name = "chkWatermark_use_Text"
        Me.chkWatermark_use_Text.Size = New System.Drawing.Size(272, 16)
        CheckBoxStyle10.CheckStyle = CheckSignStyle10
        CheckBoxStyle10.LabelStyle = CheckBoxLabelStyle10
        Me.chkWatermark_use_Text.Style = CheckBoxStyle10
        Me.chkWatermark_use_Text.TabIndex = 0
        Me.chkWatermark_use_Text.Text = "Beschriftung Wasserzeichen für Bilder verwenden"
        '
        'txtWatermark_Text_Fontcolor
        '
        Me.txtWatermark_Text_Fontcolor.BackColor = System.Drawing.Color.Red
        Me.txtWatermark_Text_Fontcolor.Location = New System.Drawing.Point(366, 26)
        Me.txtWatermark_Text_Fontcolor.Name = "txtWatermark_Text_Fontcolor"
        Me.txtWatermark_Text_Fontcolor.Size = New System.Drawing.Size(32, 20)
        Me.txtWatermark_Text_Fontcolor.TabIndex = 22
        '
        'txtWatermark_Text
        '
        Me.txtWatermark_Text.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtWatermark_Text.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtWatermark_Text.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtWatermark_Text.Description = Nothing
        Me.txtWatermark_Text.HintText = ""
        Me.txtWatermark_Text.LeftMark.Style = MarkStyle1
        Me.txtWatermark_Text.Location = New System.Drawing.Point(6, 80)
        Me.txtWatermark_Text.Name = "txtWatermark_Text"
        Me.txtWatermark_Text.RightMark.Style = MarkStyle2
        ScreenTip1.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip1.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip1.FadeColor = System.Drawing.Color.White
        ScreenTip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip1.ForeColor = System.Drawing.Color.Black
        Me.txtWatermark_Text.ScreenTip = ScreenTip1
        Me.txtWatermark_Text.Size = New System.Drawing.Size(402, 20)
        Me.txtWatermark_Text.StickyLabel = StickyLabel1
        EditBoxStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle1.FadeColor = System.Drawing.Color.White
        EditBoxStyle1.ProgressStyle = ControlProgressStyle1
        Me.txtWatermark_Text.Style = EditBoxStyle1
        Me.txtWatermark_Text.TabIndex = 1
        '
        'txtWatermark_Text_Position
        '
        Me.txtWatermark_Text_Position.BackColor = System.Drawing.Color.Red
        Me.txtWatermark_Text_Position.Location = New System.Drawing.Point(307, 26)
        Me.txtWatermark_Text_Position.Name = "txtWatermark_Text_Position"
        Me.txtWatermark_Text_Position.Size = New System.Drawing.Size(53, 20)
        Me.txtWatermark_Text_Position.TabIndex = 18
        '
        'grpBoxGrafik
        '
        Me.grpBoxGrafik.Controls.Add(Me.cmdWatermark_Graphic_Logo)
        Me.grpBoxGrafik.Controls.Add(Me.txtWatermark_Graphic_Logo)
        Me.grpBoxGrafik.Controls.Add(Me.lblWatermark_Graphic_Logo)
        Me.grpBoxGrafik.Controls.Add(Me.lblWatermark_Graphic_TransparenceColor)
        Me.grpBoxGrafik.Controls.Add(Me.lblWatermark_Graphic_Scale)
        Me.grpBoxGrafik.Controls.Add(Me.lblWatermark_Graphic_Transparence)
        Me.grpBoxGrafik.Controls.Add(Me.ComboWatermark_Graphic_Transparency)
        Me.grpBoxGrafik.Controls.Add(Me.chkWatermark_use_Graphic)
        Me.grpBoxGrafik.Controls.Add(Me.chkWatermark_Graphic_Convert2Grey)
        Me.grpBoxGrafik.Controls.Add(Me.PBoxWZB)
        Me.grpBoxGrafik.Controls.Add(Me.txtWatermark_Graphic_Position)
        Me.grpBoxGrafik.Controls.Add(Me.txtWatermark_Graphic_Transparency_Color)
        Me.grpBoxGrafik.Controls.Add(Me.pbWatermark_Graphic_TransparencyColor)
        Me.grpBoxGrafik.Controls.Add(Me.NUDWatermark_Graphic_Scale)
        Me.grpBoxGrafik.Location = New System.Drawing.Point(12, 184)
        Me.grpBoxGrafik.Name = "grpBoxGrafik"
        Me.grpBoxGrafik.Size = New System.Drawing.Size(561, 130)
        GroupBoxStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        GroupBoxStyle3.HeaderStyle = GroupBoxHeaderStyle3
        Me.grpBoxGrafik.Style = GroupBoxStyle3
        Me.grpBoxGrafik.TabIndex = 0
        Me.grpBoxGrafik.Text = "Grafik"
        '
        'cmdWatermark_Graphic_Logo
        '
        Me.cmdWatermark_Graphic_Logo.Description = Nothing
        Me.cmdWatermark_Graphic_Logo.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdWatermark_Graphic_Logo.Location = New System.Drawing.Point(417, 50)
        Me.cmdWatermark_Graphic_Logo.Name = "cmdWatermark_Graphic_Logo"
        Me.cmdWatermark_Graphic_Logo.Size = New System.Drawing.Size(20, 20)
        ButtonStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdWatermark_Graphic_Logo.Style = ButtonStyle2
        Me.cmdWatermark_Graphic_Logo.TabIndex = 50
        Me.cmdWatermark_Graphic_Logo.Text = "..."
        '
        'txtWatermark_Graphic_Logo
        '
        Me.txtWatermark_Graphic_Logo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtWatermark_Graphic_Logo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtWatermark_Graphic_Logo.Description = Nothing
        Me.txtWatermark_Graphic_Logo.HintText = ""
        Me.txtWatermark_Graphic_Logo.LeftMark.Style = MarkStyle3
        Me.txtWatermark_Graphic_Logo.Location = New System.Drawing.Point(55, 51)
        Me.txtWatermark_Graphic_Logo.Name = "txtWatermark_Graphic_Logo"
        Me.txtWatermark_Graphic_Logo.RightMark.Style = MarkStyle4
        ScreenTip2.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip2.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip2.FadeColor = System.Drawing.Color.White
        ScreenTip2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip2.ForeColor = System.Drawing.Color.Black
        Me.txtWatermark_Graphic_Logo.ScreenTip = ScreenTip2
        Me.txtWatermark_Graphic_Logo.Size = New System.Drawing.Size(353, 20)
        Me.txtWatermark_Graphic_Logo.StickyLabel = StickyLabel2
        EditBoxStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle2.FadeColor = System.Drawing.Color.White
        EditBoxStyle2.ProgressStyle = ControlProgressStyle2
        Me.txtWatermark_Graphic_Logo.Style = EditBoxStyle2
        Me.txtWatermark_Graphic_Logo.TabIndex = 1
        '
        'lblWatermark_Graphic_Logo
        '
        Me.lblWatermark_Graphic_Logo.BackColor = System.Drawing.Color.Transparent
        Me.lblWatermark_Graphic_Logo.ForeColor = System.Drawing.Color.Black
        Me.lblWatermark_Graphic_Logo.Location = New System.Drawing.Point(9, 51)
        Me.lblWatermark_Graphic_Logo.Name = "lblWatermark_Graphic_Logo"
        Me.lblWatermark_Graphic_Logo.Size = New System.Drawing.Size(40, 20)
        LabelStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWatermark_Graphic_Logo.Style = LabelStyle4
        Me.lblWatermark_Graphic_Logo.TabIndex = 48
        Me.lblWatermark_Graphic_Logo.TabStop = False
        Me.lblWatermark_Graphic_Logo.Text = "Logo"
        '
        'lblWatermark_Graphic_TransparenceColor
        '
        Me.lblWatermark_Graphic_TransparenceColor.BackColor = System.Drawing.Color.Transparent
        Me.lblWatermark_Graphic_TransparenceColor.ForeColor = System.Drawing.Color.Black
        Me.lblWatermark_Graphic_TransparenceColor.Location = New System.Drawing.Point(266, 102)
        Me.lblWatermark_Graphic_TransparenceColor.Name = "lblWatermark_Graphic_TransparenceColor"
        Me.lblWatermark_Graphic_TransparenceColor.Size = New System.Drawing.Size(99, 16)
        LabelStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWatermark_Graphic_TransparenceColor.Style = LabelStyle5
        Me.lblWatermark_Graphic_TransparenceColor.TabIndex = 46
        Me.lblWatermark_Graphic_TransparenceColor.TabStop = False
        Me.lblWatermark_Graphic_TransparenceColor.Text = "Transparenzfarbe"
        '
        'lblWatermark_Graphic_Scale
        '
        Me.lblWatermark_Graphic_Scale.BackColor = System.Drawing.Color.Transparent
        Me.lblWatermark_Graphic_Scale.ForeColor = System.Drawing.Color.Black
        Me.lblWatermark_Graphic_Scale.Location = New System.Drawing.Point(233, 77)
        Me.lblWatermark_Graphic_Scale.Name = "lblWatermark_Graphic_Scale"
        Me.lblWatermark_Graphic_Scale.Size = New System.Drawing.Size(132, 17)
        LabelStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWatermark_Graphic_Scale.Style = LabelStyle6
        Me.lblWatermark_Graphic_Scale.TabIndex = 45
        Me.lblWatermark_Graphic_Scale.TabStop = False
        Me.lblWatermark_Graphic_Scale.Text = "Skalierung, max x% vom Originalbild"
        '
        'lblWatermark_Graphic_Transparence
        '
        Me.lblWatermark_Graphic_Transparence.BackColor = System.Drawing.Color.Transparent
        Me.lblWatermark_Graphic_Transparence.ForeColor = System.Drawing.Color.Black
        Me.lblWatermark_Graphic_Transparence.Location = New System.Drawing.Point(113, 102)
        Me.lblWatermark_Graphic_Transparence.Name = "lblWatermark_Graphic_Transparence"
        Me.lblWatermark_Graphic_Transparence.Size = New System.Drawing.Size(71, 16)
        LabelStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWatermark_Graphic_Transparence.Style = LabelStyle7
        Me.lblWatermark_Graphic_Transparence.TabIndex = 44
        Me.lblWatermark_Graphic_Transparence.TabStop = False
        Me.lblWatermark_Graphic_Transparence.Text = "Transparenz"
        '
        'ComboWatermark_Graphic_Transparency
        '
        Me.ComboWatermark_Graphic_Transparency.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboWatermark_Graphic_Transparency.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboWatermark_Graphic_Transparency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboWatermark_Graphic_Transparency.FormattingEnabled = True
        Me.ComboWatermark_Graphic_Transparency.Items.AddRange(New Object() {"100%", "75%", "50%", "25%", "10%"})
        Me.ComboWatermark_Graphic_Transparency.Location = New System.Drawing.Point(191, 97)
        Me.ComboWatermark_Graphic_Transparency.Name = "ComboWatermark_Graphic_Transparency"
        Me.ComboWatermark_Graphic_Transparency.Size = New System.Drawing.Size(69, 21)
        Me.ComboWatermark_Graphic_Transparency.TabIndex = 5
        '
        'chkWatermark_use_Graphic
        '
        Me.chkWatermark_use_Graphic.Description = Nothing
        Me.chkWatermark_use_Graphic.Location = New System.Drawing.Point(9, 27)
        Me.chkWatermark_use_Graphic.Name = "chkWatermark_use_Graphic"
        Me.chkWatermark_use_Graphic.Size = New System.Drawing.Size(246, 17)
        CheckBoxStyle11.CheckStyle = CheckSignStyle11
        CheckBoxStyle11.LabelStyle = CheckBoxLabelStyle11
        Me.chkWatermark_use_Graphic.Style = CheckBoxStyle11
        Me.chkWatermark_use_Graphic.TabIndex = 0
        Me.chkWatermark_use_Graphic.Text = "Grafik Wasserzeichen für Bilder verwenden"
        '
        'chkWatermark_Graphic_Convert2Grey
        '
        Me.chkWatermark_Graphic_Convert2Grey.Description = Nothing
        Me.chkWatermark_Graphic_Convert2Grey.Location = New System.Drawing.Point(9, 77)
        Me.chkWatermark_Graphic_Convert2Grey.Name = "chkWatermark_Graphic_Convert2Grey"
        Me.chkWatermark_Graphic_Convert2Grey.Size = New System.Drawing.Size(175, 19)
        CheckBoxStyle12.CheckStyle = CheckSignStyle12
        CheckBoxStyle12.LabelStyle = CheckBoxLabelStyle12
        Me.chkWatermark_Graphic_Convert2Grey.Style = CheckBoxStyle12
        Me.chkWatermark_Graphic_Convert2Grey.TabIndex = 2
        Me.chkWatermark_Graphic_Convert2Grey.Text = "in Graustufen konvertieren"
        '
        'PBoxWZB
        '
        Me.PBoxWZB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PBoxWZB.Location = New System.Drawing.Point(448, 27)
        Me.PBoxWZB.Name = "PBoxWZB"
        Me.PBoxWZB.Size = New System.Drawing.Size(110, 94)
        Me.PBoxWZB.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PBoxWZB.TabIndex = 27
        Me.PBoxWZB.TabStop = False
        '
        'txtWatermark_Graphic_Position
        '
        Me.txtWatermark_Graphic_Position.BackColor = System.Drawing.Color.Red
        Me.txtWatermark_Graphic_Position.Location = New System.Drawing.Point(318, 19)
        Me.txtWatermark_Graphic_Position.Name = "txtWatermark_Graphic_Position"
        Me.txtWatermark_Graphic_Position.Size = New System.Drawing.Size(36, 20)
        Me.txtWatermark_Graphic_Position.TabIndex = 33
        '
        'txtWatermark_Graphic_Transparency_Color
        '
        Me.txtWatermark_Graphic_Transparency_Color.AcceptsReturn = True
        Me.txtWatermark_Graphic_Transparency_Color.BackColor = System.Drawing.Color.Red
        Me.txtWatermark_Graphic_Transparency_Color.Location = New System.Drawing.Point(9, 102)
        Me.txtWatermark_Graphic_Transparency_Color.Name = "txtWatermark_Graphic_Transparency_Color"
        Me.txtWatermark_Graphic_Transparency_Color.Size = New System.Drawing.Size(42, 20)
        Me.txtWatermark_Graphic_Transparency_Color.TabIndex = 4
        '
        'pbWatermark_Graphic_TransparencyColor
        '
        Me.pbWatermark_Graphic_TransparencyColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbWatermark_Graphic_TransparencyColor.Location = New System.Drawing.Point(371, 102)
        Me.pbWatermark_Graphic_TransparencyColor.Name = "pbWatermark_Graphic_TransparencyColor"
        Me.pbWatermark_Graphic_TransparencyColor.Size = New System.Drawing.Size(66, 19)
        Me.pbWatermark_Graphic_TransparencyColor.TabIndex = 38
        Me.pbWatermark_Graphic_TransparencyColor.TabStop = False
        '
        'NUDWatermark_Graphic_Scale
        '
        Me.NUDWatermark_Graphic_Scale.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUDWatermark_Graphic_Scale.Location = New System.Drawing.Point(371, 76)
        Me.NUDWatermark_Graphic_Scale.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUDWatermark_Graphic_Scale.Name = "NUDWatermark_Graphic_Scale"
        Me.NUDWatermark_Graphic_Scale.Size = New System.Drawing.Size(66, 20)
        Me.NUDWatermark_Graphic_Scale.TabIndex = 3
        Me.NUDWatermark_Graphic_Scale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDWatermark_Graphic_Scale.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'grpWasserzeichenImagePosition
        '
        Me.grpWasserzeichenImagePosition.Controls.Add(Me.RadWZBPosition9)
        Me.grpWasserzeichenImagePosition.Controls.Add(Me.RadWZBPosition1)
        Me.grpWasserzeichenImagePosition.Controls.Add(Me.RadWZBPosition8)
        Me.grpWasserzeichenImagePosition.Controls.Add(Me.RadWZBPosition2)
        Me.grpWasserzeichenImagePosition.Controls.Add(Me.RadWZBPosition7)
        Me.grpWasserzeichenImagePosition.Controls.Add(Me.RadWZBPosition3)
        Me.grpWasserzeichenImagePosition.Controls.Add(Me.RadWZBPosition6)
        Me.grpWasserzeichenImagePosition.Controls.Add(Me.RadWZBPosition4)
        Me.grpWasserzeichenImagePosition.Controls.Add(Me.RadWZBPosition5)
        Me.grpWasserzeichenImagePosition.Location = New System.Drawing.Point(579, 211)
        Me.grpWasserzeichenImagePosition.Name = "grpWasserzeichenImagePosition"
        Me.grpWasserzeichenImagePosition.Size = New System.Drawing.Size(81, 88)
        GroupBoxStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        GroupBoxStyle4.HeaderStyle = GroupBoxHeaderStyle4
        Me.grpWasserzeichenImagePosition.Style = GroupBoxStyle4
        Me.grpWasserzeichenImagePosition.TabIndex = 1
        Me.grpWasserzeichenImagePosition.Text = "Position"
        '
        'RadWZBPosition9
        '
        Me.RadWZBPosition9.Description = Nothing
        Me.RadWZBPosition9.Location = New System.Drawing.Point(54, 67)
        Me.RadWZBPosition9.Name = "RadWZBPosition9"
        Me.RadWZBPosition9.Size = New System.Drawing.Size(15, 15)
        CheckBoxStyle13.CheckStyle = CheckSignStyle13
        CheckBoxStyle13.LabelStyle = CheckBoxLabelStyle13
        Me.RadWZBPosition9.Style = CheckBoxStyle13
        Me.RadWZBPosition9.TabIndex = 39
        '
        'RadWZBPosition1
        '
        Me.RadWZBPosition1.Description = Nothing
        Me.RadWZBPosition1.Location = New System.Drawing.Point(12, 24)
        Me.RadWZBPosition1.Name = "RadWZBPosition1"
        Me.RadWZBPosition1.Size = New System.Drawing.Size(15, 15)
        CheckBoxStyle14.CheckStyle = CheckSignStyle14
        CheckBoxStyle14.LabelStyle = CheckBoxLabelStyle14
        Me.RadWZBPosition1.Style = CheckBoxStyle14
        Me.RadWZBPosition1.TabIndex = 1
        '
        'RadWZBPosition8
        '
        Me.RadWZBPosition8.Description = Nothing
        Me.RadWZBPosition8.Location = New System.Drawing.Point(33, 67)
        Me.RadWZBPosition8.Name = "RadWZBPosition8"
        Me.RadWZBPosition8.Size = New System.Drawing.Size(15, 15)
        CheckBoxStyle15.CheckStyle = CheckSignStyle15
        CheckBoxStyle15.LabelStyle = CheckBoxLabelStyle15
        Me.RadWZBPosition8.Style = CheckBoxStyle15
        Me.RadWZBPosition8.TabIndex = 38
        '
        'RadWZBPosition2
        '
        Me.RadWZBPosition2.Description = Nothing
        Me.RadWZBPosition2.Location = New System.Drawing.Point(33, 24)
        Me.RadWZBPosition2.Name = "RadWZBPosition2"
        Me.RadWZBPosition2.Size = New System.Drawing.Size(15, 15)
        CheckBoxStyle16.CheckStyle = CheckSignStyle16
        CheckBoxStyle16.LabelStyle = CheckBoxLabelStyle16
        Me.RadWZBPosition2.Style = CheckBoxStyle16
        Me.RadWZBPosition2.TabIndex = 32
        '
        'RadWZBPosition7
        '
        Me.RadWZBPosition7.Description = Nothing
        Me.RadWZBPosition7.Location = New System.Drawing.Point(12, 67)
        Me.RadWZBPosition7.Name = "RadWZBPosition7"
        Me.RadWZBPosition7.Size = New System.Drawing.Size(15, 15)
        CheckBoxStyle17.CheckStyle = CheckSignStyle17
        CheckBoxStyle17.LabelStyle = CheckBoxLabelStyle17
        Me.RadWZBPosition7.Style = CheckBoxStyle17
        Me.RadWZBPosition7.TabIndex = 37
        '
        'RadWZBPosition3
        '
        Me.RadWZBPosition3.Description = Nothing
        Me.RadWZBPosition3.Location = New System.Drawing.Point(54, 24)
        Me.RadWZBPosition3.Name = "RadWZBPosition3"
        Me.RadWZBPosition3.Size = New System.Drawing.Size(15, 15)
        CheckBoxStyle18.CheckStyle = CheckSignStyle18
        CheckBoxStyle18.LabelStyle = CheckBoxLabelStyle18
        Me.RadWZBPosition3.Style = CheckBoxStyle18
        Me.RadWZBPosition3.TabIndex = 33
        '
        'RadWZBPosition6
        '
        Me.RadWZBPosition6.Description = Nothing
        Me.RadWZBPosition6.Location = New System.Drawing.Point(54, 45)
        Me.RadWZBPosition6.Name = "RadWZBPosition6"
        Me.RadWZBPosition6.Size = New System.Drawing.Size(15, 15)
        CheckBoxStyle19.CheckStyle = CheckSignStyle19
        CheckBoxStyle19.LabelStyle = CheckBoxLabelStyle19
        Me.RadWZBPosition6.Style = CheckBoxStyle19
        Me.RadWZBPosition6.TabIndex = 36
        '
        'RadWZBPosition4
        '
        Me.RadWZBPosition4.Description = Nothing
        Me.RadWZBPosition4.Location = New System.Drawing.Point(12, 45)
        Me.RadWZBPosition4.Name = "RadWZBPosition4"
        Me.RadWZBPosition4.Size = New System.Drawing.Size(15, 15)
        CheckBoxStyle20.CheckStyle = CheckSignStyle20
        CheckBoxStyle20.LabelStyle = CheckBoxLabelStyle20
        Me.RadWZBPosition4.Style = CheckBoxStyle20
        Me.RadWZBPosition4.TabIndex = 34
        '
        'RadWZBPosition5
        '
        Me.RadWZBPosition5.Description = Nothing
        Me.RadWZBPosition5.Location = New System.Drawing.Point(33, 45)
        Me.RadWZBPosition5.Name = "RadWZBPosition5"
        Me.RadWZBPosition5.Size = New System.Drawing.Size(15, 15)
        CheckBoxStyle21.CheckStyle = CheckSignStyle21
        CheckBoxStyle21.LabelStyle = CheckBoxLabelStyle21
        Me.RadWZBPosition5.Style = CheckBoxStyle21
        Me.RadWZBPosition5.TabIndex = 35
        '
        'grpBoxVorschau
        '
        Me.grpBoxVorschau.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpBoxVorschau.Controls.Add(Me.lblVorschauBildlink)
        Me.grpBoxVorschau.Controls.Add(Me.cmdVorschauAktualisieren)
        Me.grpBoxVorschau.Controls.Add(Me.PBBild)
        Me.grpBoxVorschau.Controls.Add(Me.PBOriginal)
        Me.grpBoxVorschau.Controls.Add(Me.cmdVorschauBildLaden)
        Me.grpBoxVorschau.Controls.Add(Me.cmdVorschauStandardbild)
        Me.grpBoxVorschau.Location = New System.Drawing.Point(12, 320)
        Me.grpBoxVorschau.Name = "grpBoxVorschau"
        Me.grpBoxVorschau.Size = New System.Drawing.Size(648, 153)
        GroupBoxStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        GroupBoxStyle5.HeaderStyle = GroupBoxHeaderStyle5
        Me.grpBoxVorschau.Style = GroupBoxStyle5
        Me.grpBoxVorschau.TabIndex = 2
        Me.grpBoxVorschau.Text = "Vorschau"
        '
        'lblVorschauBildlink
        '
        Me.lblVorschauBildlink.BackColor = System.Drawing.Color.Transparent
        Me.lblVorschauBildlink.ForeColor = System.Drawing.Color.Black
        Me.lblVorschauBildlink.Location = New System.Drawing.Point(516, 24)
        Me.lblVorschauBildlink.Name = "lblVorschauBildlink"
        Me.lblVorschauBildlink.Size = New System.Drawing.Size(119, 18)
        LabelStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVorschauBildlink.Style = LabelStyle8
        Me.lblVorschauBildlink.TabIndex = 7
        Me.lblVorschauBildlink.TabStop = False
        Me.lblVorschauBildlink.Text = "lblVorschaubildlink"
        '
        'cmdVorschauAktualisieren
        '
        Me.cmdVorschauAktualisieren.Description = Nothing
        Me.cmdVorschauAktualisieren.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdVorschauAktualisieren.Image = My.Resources.Resources.wand
        Me.cmdVorschauAktualisieren.Location = New System.Drawing.Point(307, 25)
        Me.cmdVorschauAktualisieren.Name = "cmdVorschauAktualisieren"
        Me.cmdVorschauAktualisieren.Size = New System.Drawing.Size(130, 20)
        ButtonStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdVorschauAktualisieren.Style = ButtonStyle3
        Me.cmdVorschauAktualisieren.TabIndex = 2
        Me.cmdVorschauAktualisieren.Text = "aktualisieren"
        '
        'PBBild
        '
        Me.PBBild.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PBBild.Location = New System.Drawing.Point(307, 53)
        Me.PBBild.Name = "PBBild"
        Me.PBBild.Size = New System.Drawing.Size(251, 97)
        Me.PBBild.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PBBild.TabIndex = 4
        Me.PBBild.TabStop = False
        '
        'PBOriginal
        '
        Me.PBOriginal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PBOriginal.Location = New System.Drawing.Point(9, 53)
        Me.PBOriginal.Name = "PBOriginal"
        Me.PBOriginal.Size = New System.Drawing.Size(251, 97)
        Me.PBOriginal.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PBOriginal.TabIndex = 3
        Me.PBOriginal.TabStop = False
        '
        'cmdVorschauBildLaden
        '
        Me.cmdVorschauBildLaden.Description = Nothing
        Me.cmdVorschauBildLaden.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdVorschauBildLaden.Location = New System.Drawing.Point(106, 27)
        Me.cmdVorschauBildLaden.Name = "cmdVorschauBildLaden"
        Me.cmdVorschauBildLaden.Size = New System.Drawing.Size(87, 20)
        ButtonStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdVorschauBildLaden.Style = ButtonStyle4
        Me.cmdVorschauBildLaden.TabIndex = 1
        Me.cmdVorschauBildLaden.Text = "Bild laden"
        '
        'cmdVorschauStandardbild
        '
        Me.cmdVorschauStandardbild.Description = Nothing
        Me.cmdVorschauStandardbild.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdVorschauStandardbild.Location = New System.Drawing.Point(9, 27)
        Me.cmdVorschauStandardbild.Name = "cmdVorschauStandardbild"
        Me.cmdVorschauStandardbild.Size = New System.Drawing.Size(87, 20)
        ButtonStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdVorschauStandardbild.Style = ButtonStyle5
        Me.cmdVorschauStandardbild.TabIndex = 0
        Me.cmdVorschauStandardbild.Text = "Standardbild"
        '
        'ControlHighlight
        '
        Me.ControlHighlight.DescriptionControl = Nothing
        Me.ControlHighlight.FocusBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ControlHighlight.HostingForm = Me
        '
        'frmEinstLiefWasserzeichen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(825, 553)
        Me.Controls.Add(Me.grpBoxVorschau)
        Me.Controls.Add(Me.grpWasserzeichenImagePosition)
        Me.Controls.Add(Me.grpBoxBeschriftung)
        Me.Controls.Add(Me.grpBoxGrafik)
        Me.Controls.Add(Me.lblHinweis)
        Me.Name = "frmEinstLiefWasserzeichen"
        Me.Text = "Lieferant - Wasserzeichen"
        CType(Me.lblHinweis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBoxBeschriftung.ResumeLayout(False)
        Me.grpBoxBeschriftung.PerformLayout()
        CType(Me.lblWatermark_Text_Transparence, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblWatermark_Text, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdSchriftart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpPosition.ResumeLayout(False)
        CType(Me.RadWZTPosition9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadWZTPosition1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadWZTPosition8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadWZTPosition2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadWZTPosition7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadWZTPosition3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadWZTPosition6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadWZTPosition4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadWZTPosition5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtWatermark_Text, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBoxGrafik.ResumeLayout(False)
        Me.grpBoxGrafik.PerformLayout()
        CType(Me.cmdWatermark_Graphic_Logo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtWatermark_Graphic_Logo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblWatermark_Graphic_Logo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblWatermark_Graphic_TransparenceColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblWatermark_Graphic_Scale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblWatermark_Graphic_Transparence, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBoxWZB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbWatermark_Graphic_TransparencyColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDWatermark_Graphic_Scale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpWasserzeichenImagePosition.ResumeLayout(False)
        CType(Me.RadWZBPosition9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadWZBPosition1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadWZBPosition8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadWZBPosition2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadWZBPosition7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadWZBPosition3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadWZBPosition6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadWZBPosition4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadWZBPosition5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBoxVorschau.ResumeLayout(False)
        CType(Me.lblVorschauBildlink, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdVorschauAktualisieren, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBBild, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBOriginal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdVorschauBildLaden, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdVorschauStandardbild, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ControlHighlight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ControlHighlight As PureComponents.EntrySet.Controls.ControlHighlight
    Friend WithEvents lblHinweis As PureComponents.EntrySet.Controls.Label
    Friend WithEvents grpBoxBeschriftung As PureComponents.EntrySet.Controls.GroupBox
    Friend WithEvents lblWatermark_Text_Transparence As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblWatermark_Text As PureComponents.EntrySet.Controls.Label
    Friend WithEvents ComboWatermark_Text_Transparency As System.Windows.Forms.ComboBox
    Friend WithEvents cmdSchriftart As PureComponents.EntrySet.Controls.Button
    Friend WithEvents GrpPosition As PureComponents.EntrySet.Controls.GroupBox
    Friend WithEvents RadWZTPosition9 As PureComponents.EntrySet.Controls.RadioButton
    Friend WithEvents RadWZTPosition1 As PureComponents.EntrySet.Controls.RadioButton
    Friend WithEvents RadWZTPosition8 As PureComponents.EntrySet.Controls.RadioButton
    Friend WithEvents RadWZTPosition2 As PureComponents.EntrySet.Controls.RadioButton
    Friend WithEvents RadWZTPosition7 As PureComponents.EntrySet.Controls.RadioButton
    Friend WithEvents RadWZTPosition3 As PureComponents.EntrySet.Controls.RadioButton
    Friend WithEvents RadWZTPosition6 As PureComponents.EntrySet.Controls.RadioButton
    Friend WithEvents RadWZTPosition4 As PureComponents.EntrySet.Controls.RadioButton
    Friend WithEvents RadWZTPosition5 As PureComponents.EntrySet.Controls.RadioButton
    Friend WithEvents txtWatermark_Text_Font As System.Windows.Forms.TextBox
    Friend WithEvents chkWatermark_use_Text As PureComponents.EntrySet.Controls.CheckBox
    Friend WithEvents txtWatermark_Text_Fontcolor As System.Windows.Forms.TextBox
    Friend WithEvents txtWatermark_Text As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents txtWatermark_Text_Position As System.Windows.Forms.TextBox
    Friend WithEvents grpBoxGrafik As PureComponents.EntrySet.Controls.GroupBox
    Friend WithEvents lblWatermark_Graphic_TransparenceColor As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblWatermark_Graphic_Scale As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblWatermark_Graphic_Transparence As PureComponents.EntrySet.Controls.Label
    Friend WithEvents ComboWatermark_Graphic_Transparency As System.Windows.Forms.ComboBox
    Friend WithEvents chkWatermark_use_Graphic As PureComponents.EntrySet.Controls.CheckBox
    Friend WithEvents chkWatermark_Graphic_Convert2Grey As PureComponents.EntrySet.Controls.CheckBox
    Friend WithEvents PBoxWZB As System.Windows.Forms.PictureBox
    Friend WithEvents txtWatermark_Graphic_Position As System.Windows.Forms.TextBox
    Friend WithEvents txtWatermark_Graphic_Transparency_Color As System.Windows.Forms.TextBox
    Friend WithEvents pbWatermark_Graphic_TransparencyColor As System.Windows.Forms.PictureBox
    Friend WithEvents NUDWatermark_Graphic_Scale As System.Windows.Forms.NumericUpDown
    Friend WithEvents grpWasserzeichenImagePosition As PureComponents.EntrySet.Controls.GroupBox
    Friend WithEvents RadWZBPosition9 As PureComponents.EntrySet.Controls.RadioButton
    Friend WithEvents RadWZBPosition1 As PureComponents.EntrySet.Controls.RadioButton
    Friend WithEvents RadWZBPosition8 As PureComponents.EntrySet.Controls.RadioButton
    Friend WithEvents RadWZBPosition2 As PureComponents.EntrySet.Controls.RadioButton
    Friend WithEvents RadWZBPosition7 As PureComponents.EntrySet.Controls.RadioButton
    Friend WithEvents RadWZBPosition3 As PureComponents.EntrySet.Controls.RadioButton
    Friend WithEvents RadWZBPosition6 As PureComponents.EntrySet.Controls.RadioButton
    Friend WithEvents RadWZBPosition4 As PureComponents.EntrySet.Controls.RadioButton
    Friend WithEvents RadWZBPosition5 As PureComponents.EntrySet.Controls.RadioButton
    Friend WithEvents cmdWatermark_Graphic_Logo As PureComponents.EntrySet.Controls.Button
    Friend WithEvents txtWatermark_Graphic_Logo As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents lblWatermark_Graphic_Logo As PureComponents.EntrySet.Controls.Label
    Friend WithEvents grpBoxVorschau As PureComponents.EntrySet.Controls.GroupBox
    Friend WithEvents cmdVorschauStandardbild As PureComponents.EntrySet.Controls.Button
    Friend WithEvents cmdVorschauAktualisieren As PureComponents.EntrySet.Controls.Button
    Friend WithEvents PBBild As System.Windows.Forms.PictureBox
    Friend WithEvents PBOriginal As System.Windows.Forms.PictureBox
    Friend WithEvents cmdVorschauBildLaden As PureComponents.EntrySet.Controls.Button
    Friend WithEvents FontDialog As System.Windows.Forms.FontDialog
    Friend WithEvents lblVorschauBildlink As PureComponents.EntrySet.Controls.Label
End Class
