<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmEinstLiefDownload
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
        Dim MarkStyle1 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle2 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip1 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel1 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle1 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle1 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim LabelStyle2 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim MarkStyle3 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle4 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip2 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel2 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle2 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle2 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim ButtonStyle1 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim ButtonStyle2 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim ButtonStyle3 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim LabelStyle3 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim ButtonStyle4 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim MarkStyle5 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle6 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip3 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel3 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle3 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle3 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim LabelStyle4 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim ButtonStyle5 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim MarkStyle7 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle8 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip4 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel4 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle4 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle4 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim LabelStyle5 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Me.lblHinweis = New PureComponents.EntrySet.Controls.Label()
        Me.txtWebDownloadPreisliste = New PureComponents.EntrySet.Controls.EditBox()
        Me.lblLokalordnerPreise = New PureComponents.EntrySet.Controls.Label()
        Me.txtLokalordnerPreise = New PureComponents.EntrySet.Controls.EditBox()
        Me.cmdLokalordnerPreise = New PureComponents.EntrySet.Controls.Button()
        Me.cmdWebDownloadOrdneroeffnen = New PureComponents.EntrySet.Controls.Button()
        Me.cmdPreislisteDownload = New PureComponents.EntrySet.Controls.Button()
        Me.lblwebdownloadpreislistebatchvorher = New PureComponents.EntrySet.Controls.Label()
        Me.cmdwebdownloadpreislistebatchvorher = New PureComponents.EntrySet.Controls.Button()
        Me.txtwebdownloadpreislistebatchvorher = New PureComponents.EntrySet.Controls.EditBox()
        Me.lblwebdownloadpreislistebatch = New PureComponents.EntrySet.Controls.Label()
        Me.cmdWebDownloadPreislisteBatchnachher = New PureComponents.EntrySet.Controls.Button()
        Me.txtwebdownloadpreislistebatchnachher = New PureComponents.EntrySet.Controls.EditBox()
        Me.lblwebdownloadpreislistebatchlabel = New PureComponents.EntrySet.Controls.Label()
        Me.ControlHighlight = New PureComponents.EntrySet.Controls.ControlHighlight()
        CType(Me.lblHinweis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtWebDownloadPreisliste, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLokalordnerPreise, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLokalordnerPreise, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdLokalordnerPreise, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdWebDownloadOrdneroeffnen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdPreislisteDownload, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblwebdownloadpreislistebatchvorher, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdwebdownloadpreislistebatchvorher, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtwebdownloadpreislistebatchvorher, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblwebdownloadpreislistebatch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdWebDownloadPreislisteBatchnachher, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtwebdownloadpreislistebatchnachher, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblwebdownloadpreislistebatchlabel, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.lblHinweis.Size = New System.Drawing.Size(952, 44)
        LabelStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        LabelStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHinweis.Style = LabelStyle1
        Me.lblHinweis.TabIndex = 2
        Me.lblHinweis.TabStop = False
        Me.lblHinweis.Text = "Downloadlink(s) für Preisliste - jede Zeile eigene Downloaddatei. Format: ZIELDATE" &
    "INAME;DOWNLOADLINK"
        '
        'txtWebDownloadPreisliste
        '
        Me.txtWebDownloadPreisliste.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtWebDownloadPreisliste.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtWebDownloadPreisliste.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtWebDownloadPreisliste.Description = Nothing
        Me.txtWebDownloadPreisliste.HintText = ""
        Me.txtWebDownloadPreisliste.LeftMark.Style = MarkStyle1
        Me.txtWebDownloadPreisliste.Location = New System.Drawing.Point(12, 62)
        Me.txtWebDownloadPreisliste.Multiline = True
        Me.txtWebDownloadPreisliste.Name = "txtWebDownloadPreisliste"
        Me.txtWebDownloadPreisliste.RightMark.Style = MarkStyle2
        ScreenTip1.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip1.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip1.FadeColor = System.Drawing.Color.White
        ScreenTip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip1.ForeColor = System.Drawing.Color.Black
        Me.txtWebDownloadPreisliste.ScreenTip = ScreenTip1
        Me.txtWebDownloadPreisliste.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtWebDownloadPreisliste.Size = New System.Drawing.Size(952, 111)
        Me.txtWebDownloadPreisliste.StickyLabel = StickyLabel1
        EditBoxStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle1.FadeColor = System.Drawing.Color.White
        EditBoxStyle1.ProgressStyle = ControlProgressStyle1
        Me.txtWebDownloadPreisliste.Style = EditBoxStyle1
        Me.txtWebDownloadPreisliste.TabIndex = 0
        '
        'lblLokalordnerPreise
        '
        Me.lblLokalordnerPreise.BackColor = System.Drawing.Color.Transparent
        Me.lblLokalordnerPreise.ForeColor = System.Drawing.Color.Black
        Me.lblLokalordnerPreise.Location = New System.Drawing.Point(11, 180)
        Me.lblLokalordnerPreise.Name = "lblLokalordnerPreise"
        Me.lblLokalordnerPreise.Size = New System.Drawing.Size(621, 16)
        LabelStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLokalordnerPreise.Style = LabelStyle2
        Me.lblLokalordnerPreise.TabIndex = 30
        Me.lblLokalordnerPreise.TabStop = False
        Me.lblLokalordnerPreise.Text = "Ordner, in dem die heruntergeladenen Dateien gespeichert werden sollen"
        '
        'txtLokalordnerPreise
        '
        Me.txtLokalordnerPreise.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLokalordnerPreise.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtLokalordnerPreise.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtLokalordnerPreise.Description = Nothing
        Me.txtLokalordnerPreise.HintText = ""
        Me.txtLokalordnerPreise.LeftMark.Style = MarkStyle3
        Me.txtLokalordnerPreise.Location = New System.Drawing.Point(11, 196)
        Me.txtLokalordnerPreise.Name = "txtLokalordnerPreise"
        Me.txtLokalordnerPreise.RightMark.Style = MarkStyle4
        ScreenTip2.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip2.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip2.FadeColor = System.Drawing.Color.White
        ScreenTip2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip2.ForeColor = System.Drawing.Color.Black
        Me.txtLokalordnerPreise.ScreenTip = ScreenTip2
        Me.txtLokalordnerPreise.Size = New System.Drawing.Size(924, 20)
        Me.txtLokalordnerPreise.StickyLabel = StickyLabel2
        EditBoxStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle2.FadeColor = System.Drawing.Color.White
        EditBoxStyle2.ProgressStyle = ControlProgressStyle2
        Me.txtLokalordnerPreise.Style = EditBoxStyle2
        Me.txtLokalordnerPreise.TabIndex = 1
        '
        'cmdLokalordnerPreise
        '
        Me.cmdLokalordnerPreise.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdLokalordnerPreise.Description = Nothing
        Me.cmdLokalordnerPreise.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdLokalordnerPreise.Location = New System.Drawing.Point(941, 196)
        Me.cmdLokalordnerPreise.Name = "cmdLokalordnerPreise"
        Me.cmdLokalordnerPreise.Size = New System.Drawing.Size(23, 20)
        ButtonStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLokalordnerPreise.Style = ButtonStyle1
        Me.cmdLokalordnerPreise.TabIndex = 2
        Me.cmdLokalordnerPreise.Text = "..."
        '
        'cmdWebDownloadOrdneroeffnen
        '
        Me.cmdWebDownloadOrdneroeffnen.Description = Nothing
        Me.cmdWebDownloadOrdneroeffnen.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdWebDownloadOrdneroeffnen.Image = Global.SynoNor.My.Resources.Resources.folder_table
        Me.cmdWebDownloadOrdneroeffnen.Location = New System.Drawing.Point(118, 304)
        Me.cmdWebDownloadOrdneroeffnen.Name = "cmdWebDownloadOrdneroeffnen"
        Me.cmdWebDownloadOrdneroeffnen.Size = New System.Drawing.Size(22, 23)
        ButtonStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdWebDownloadOrdneroeffnen.Style = ButtonStyle2
        Me.cmdWebDownloadOrdneroeffnen.TabIndex = 8
        '
        'cmdPreislisteDownload
        '
        Me.cmdPreislisteDownload.Description = Nothing
        Me.cmdPreislisteDownload.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdPreislisteDownload.Image = Global.SynoNor.My.Resources.Resources.world
        Me.cmdPreislisteDownload.Location = New System.Drawing.Point(11, 304)
        Me.cmdPreislisteDownload.Name = "cmdPreislisteDownload"
        Me.cmdPreislisteDownload.Size = New System.Drawing.Size(96, 22)
        ButtonStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPreislisteDownload.Style = ButtonStyle3
        Me.cmdPreislisteDownload.TabIndex = 7
        Me.cmdPreislisteDownload.Text = "jetzt laden..."
        Me.cmdPreislisteDownload.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblwebdownloadpreislistebatchvorher
        '
        Me.lblwebdownloadpreislistebatchvorher.BackColor = System.Drawing.Color.Transparent
        Me.lblwebdownloadpreislistebatchvorher.ForeColor = System.Drawing.Color.Black
        Me.lblwebdownloadpreislistebatchvorher.Location = New System.Drawing.Point(15, 250)
        Me.lblwebdownloadpreislistebatchvorher.Name = "lblwebdownloadpreislistebatchvorher"
        Me.lblwebdownloadpreislistebatchvorher.Size = New System.Drawing.Size(60, 15)
        LabelStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblwebdownloadpreislistebatchvorher.Style = LabelStyle3
        Me.lblwebdownloadpreislistebatchvorher.TabIndex = 46
        Me.lblwebdownloadpreislistebatchvorher.TabStop = False
        Me.lblwebdownloadpreislistebatchvorher.Text = "vorher:"
        '
        'cmdwebdownloadpreislistebatchvorher
        '
        Me.cmdwebdownloadpreislistebatchvorher.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdwebdownloadpreislistebatchvorher.Description = Nothing
        Me.cmdwebdownloadpreislistebatchvorher.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdwebdownloadpreislistebatchvorher.Location = New System.Drawing.Point(941, 250)
        Me.cmdwebdownloadpreislistebatchvorher.Name = "cmdwebdownloadpreislistebatchvorher"
        Me.cmdwebdownloadpreislistebatchvorher.Size = New System.Drawing.Size(23, 20)
        ButtonStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdwebdownloadpreislistebatchvorher.Style = ButtonStyle4
        Me.cmdwebdownloadpreislistebatchvorher.TabIndex = 4
        Me.cmdwebdownloadpreislistebatchvorher.Text = "..."
        '
        'txtwebdownloadpreislistebatchvorher
        '
        Me.txtwebdownloadpreislistebatchvorher.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtwebdownloadpreislistebatchvorher.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtwebdownloadpreislistebatchvorher.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtwebdownloadpreislistebatchvorher.Description = Nothing
        Me.txtwebdownloadpreislistebatchvorher.HintText = ""
        Me.txtwebdownloadpreislistebatchvorher.LeftMark.Style = MarkStyle5
        Me.txtwebdownloadpreislistebatchvorher.Location = New System.Drawing.Point(81, 247)
        Me.txtwebdownloadpreislistebatchvorher.Name = "txtwebdownloadpreislistebatchvorher"
        Me.txtwebdownloadpreislistebatchvorher.RightMark.Style = MarkStyle6
        ScreenTip3.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip3.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip3.FadeColor = System.Drawing.Color.White
        ScreenTip3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip3.ForeColor = System.Drawing.Color.Black
        Me.txtwebdownloadpreislistebatchvorher.ScreenTip = ScreenTip3
        Me.txtwebdownloadpreislistebatchvorher.Size = New System.Drawing.Size(854, 20)
        Me.txtwebdownloadpreislistebatchvorher.StickyLabel = StickyLabel3
        EditBoxStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle3.FadeColor = System.Drawing.Color.White
        EditBoxStyle3.ProgressStyle = ControlProgressStyle3
        Me.txtwebdownloadpreislistebatchvorher.Style = EditBoxStyle3
        Me.txtwebdownloadpreislistebatchvorher.TabIndex = 3
        '
        'lblwebdownloadpreislistebatch
        '
        Me.lblwebdownloadpreislistebatch.BackColor = System.Drawing.Color.Transparent
        Me.lblwebdownloadpreislistebatch.ForeColor = System.Drawing.Color.Black
        Me.lblwebdownloadpreislistebatch.Location = New System.Drawing.Point(15, 279)
        Me.lblwebdownloadpreislistebatch.Name = "lblwebdownloadpreislistebatch"
        Me.lblwebdownloadpreislistebatch.Size = New System.Drawing.Size(60, 15)
        LabelStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblwebdownloadpreislistebatch.Style = LabelStyle4
        Me.lblwebdownloadpreislistebatch.TabIndex = 43
        Me.lblwebdownloadpreislistebatch.TabStop = False
        Me.lblwebdownloadpreislistebatch.Text = "nachher:"
        '
        'cmdWebDownloadPreislisteBatchnachher
        '
        Me.cmdWebDownloadPreislisteBatchnachher.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdWebDownloadPreislisteBatchnachher.Description = Nothing
        Me.cmdWebDownloadPreislisteBatchnachher.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdWebDownloadPreislisteBatchnachher.Location = New System.Drawing.Point(941, 281)
        Me.cmdWebDownloadPreislisteBatchnachher.Name = "cmdWebDownloadPreislisteBatchnachher"
        Me.cmdWebDownloadPreislisteBatchnachher.Size = New System.Drawing.Size(23, 20)
        ButtonStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdWebDownloadPreislisteBatchnachher.Style = ButtonStyle5
        Me.cmdWebDownloadPreislisteBatchnachher.TabIndex = 6
        Me.cmdWebDownloadPreislisteBatchnachher.Text = "..."
        '
        'txtwebdownloadpreislistebatchnachher
        '
        Me.txtwebdownloadpreislistebatchnachher.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtwebdownloadpreislistebatchnachher.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtwebdownloadpreislistebatchnachher.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtwebdownloadpreislistebatchnachher.Description = Nothing
        Me.txtwebdownloadpreislistebatchnachher.HintText = ""
        Me.txtwebdownloadpreislistebatchnachher.LeftMark.Style = MarkStyle7
        Me.txtwebdownloadpreislistebatchnachher.Location = New System.Drawing.Point(81, 278)
        Me.txtwebdownloadpreislistebatchnachher.Name = "txtwebdownloadpreislistebatchnachher"
        Me.txtwebdownloadpreislistebatchnachher.RightMark.Style = MarkStyle8
        ScreenTip4.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip4.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip4.FadeColor = System.Drawing.Color.White
        ScreenTip4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip4.ForeColor = System.Drawing.Color.Black
        Me.txtwebdownloadpreislistebatchnachher.ScreenTip = ScreenTip4
        Me.txtwebdownloadpreislistebatchnachher.Size = New System.Drawing.Size(854, 20)
        Me.txtwebdownloadpreislistebatchnachher.StickyLabel = StickyLabel4
        EditBoxStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle4.FadeColor = System.Drawing.Color.White
        EditBoxStyle4.ProgressStyle = ControlProgressStyle4
        Me.txtwebdownloadpreislistebatchnachher.Style = EditBoxStyle4
        Me.txtwebdownloadpreislistebatchnachher.TabIndex = 5
        '
        'lblwebdownloadpreislistebatchlabel
        '
        Me.lblwebdownloadpreislistebatchlabel.BackColor = System.Drawing.Color.Transparent
        Me.lblwebdownloadpreislistebatchlabel.ForeColor = System.Drawing.Color.Black
        Me.lblwebdownloadpreislistebatchlabel.Location = New System.Drawing.Point(14, 224)
        Me.lblwebdownloadpreislistebatchlabel.Name = "lblwebdownloadpreislistebatchlabel"
        Me.lblwebdownloadpreislistebatchlabel.Size = New System.Drawing.Size(347, 17)
        LabelStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblwebdownloadpreislistebatchlabel.Style = LabelStyle5
        Me.lblwebdownloadpreislistebatchlabel.TabIndex = 42
        Me.lblwebdownloadpreislistebatchlabel.TabStop = False
        Me.lblwebdownloadpreislistebatchlabel.Text = "Script-Datei, die vor / nach dem Download gestartet werden soll"
        '
        'ControlHighlight
        '
        Me.ControlHighlight.DescriptionControl = Nothing
        Me.ControlHighlight.FocusBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ControlHighlight.HostingForm = Me
        '
        'FrmEinstLiefDownload
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(991, 396)
        Me.Controls.Add(Me.lblwebdownloadpreislistebatchvorher)
        Me.Controls.Add(Me.cmdwebdownloadpreislistebatchvorher)
        Me.Controls.Add(Me.txtwebdownloadpreislistebatchvorher)
        Me.Controls.Add(Me.lblwebdownloadpreislistebatch)
        Me.Controls.Add(Me.cmdWebDownloadPreislisteBatchnachher)
        Me.Controls.Add(Me.txtwebdownloadpreislistebatchnachher)
        Me.Controls.Add(Me.lblwebdownloadpreislistebatchlabel)
        Me.Controls.Add(Me.cmdLokalordnerPreise)
        Me.Controls.Add(Me.cmdWebDownloadOrdneroeffnen)
        Me.Controls.Add(Me.lblLokalordnerPreise)
        Me.Controls.Add(Me.txtLokalordnerPreise)
        Me.Controls.Add(Me.cmdPreislisteDownload)
        Me.Controls.Add(Me.txtWebDownloadPreisliste)
        Me.Controls.Add(Me.lblHinweis)
        Me.Name = "FrmEinstLiefDownload"
        Me.Text = "Lieferant - Download"
        CType(Me.lblHinweis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtWebDownloadPreisliste, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLokalordnerPreise, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLokalordnerPreise, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdLokalordnerPreise, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdWebDownloadOrdneroeffnen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdPreislisteDownload, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblwebdownloadpreislistebatchvorher, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdwebdownloadpreislistebatchvorher, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtwebdownloadpreislistebatchvorher, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblwebdownloadpreislistebatch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdWebDownloadPreislisteBatchnachher, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtwebdownloadpreislistebatchnachher, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblwebdownloadpreislistebatchlabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ControlHighlight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblHinweis As PureComponents.EntrySet.Controls.Label
    Friend WithEvents ControlHighlight As PureComponents.EntrySet.Controls.ControlHighlight
    Friend WithEvents txtWebDownloadPreisliste As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents cmdLokalordnerPreise As PureComponents.EntrySet.Controls.Button
    Friend WithEvents cmdWebDownloadOrdneroeffnen As PureComponents.EntrySet.Controls.Button
    Friend WithEvents lblLokalordnerPreise As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtLokalordnerPreise As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents cmdPreislisteDownload As PureComponents.EntrySet.Controls.Button
    Friend WithEvents lblwebdownloadpreislistebatchvorher As PureComponents.EntrySet.Controls.Label
    Friend WithEvents cmdwebdownloadpreislistebatchvorher As PureComponents.EntrySet.Controls.Button
    Friend WithEvents txtwebdownloadpreislistebatchvorher As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents lblwebdownloadpreislistebatch As PureComponents.EntrySet.Controls.Label
    Friend WithEvents cmdWebDownloadPreislisteBatchnachher As PureComponents.EntrySet.Controls.Button
    Friend WithEvents txtwebdownloadpreislistebatchnachher As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents lblwebdownloadpreislistebatchlabel As PureComponents.EntrySet.Controls.Label
End Class
