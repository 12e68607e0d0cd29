<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEinstReorgMySql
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEinstReorgMySql))
        Dim LightGridImageResources2 As PureComponents.EntrySet.Lists.LightGridImageResources = New PureComponents.EntrySet.Lists.LightGridImageResources()
        Dim LightGridLocalization2 As PureComponents.EntrySet.Lists.LightGridLocalization = New PureComponents.EntrySet.Lists.LightGridLocalization()
        Dim LightGridLocalizationEditorValidation2 As PureComponents.EntrySet.Lists.LightGridLocalizationEditorValidation = New PureComponents.EntrySet.Lists.LightGridLocalizationEditorValidation()
        Dim LightGridLocalizationFilterMenu2 As PureComponents.EntrySet.Lists.LightGridLocalizationFilterMenu = New PureComponents.EntrySet.Lists.LightGridLocalizationFilterMenu()
        Dim LightGridLocalizationFilterRow2 As PureComponents.EntrySet.Lists.LightGridLocalizationFilterRow = New PureComponents.EntrySet.Lists.LightGridLocalizationFilterRow()
        Dim LightGridLocalizationListNavigatorRow2 As PureComponents.EntrySet.Lists.LightGridLocalizationListNavigatorRow = New PureComponents.EntrySet.Lists.LightGridLocalizationListNavigatorRow()
        Dim LightGridLocalizationTotalRow2 As PureComponents.EntrySet.Lists.LightGridLocalizationTotalRow = New PureComponents.EntrySet.Lists.LightGridLocalizationTotalRow()
        Dim LightGridStyle2 As PureComponents.EntrySet.Lists.LightGridStyle = New PureComponents.EntrySet.Lists.LightGridStyle()
        Dim LightGridBackgroundStyle2 As PureComponents.EntrySet.Lists.LightGridBackgroundStyle = New PureComponents.EntrySet.Lists.LightGridBackgroundStyle()
        Dim LightGridBandStyle2 As PureComponents.EntrySet.Lists.LightGridBandStyle = New PureComponents.EntrySet.Lists.LightGridBandStyle()
        Dim LightGridColumnHeaderStyle2 As PureComponents.EntrySet.Lists.LightGridColumnHeaderStyle = New PureComponents.EntrySet.Lists.LightGridColumnHeaderStyle()
        Dim LightGridFilterStyle2 As PureComponents.EntrySet.Lists.LightGridFilterStyle = New PureComponents.EntrySet.Lists.LightGridFilterStyle()
        Dim LightGridFxRowStyle2 As PureComponents.EntrySet.Lists.LightGridFxRowStyle = New PureComponents.EntrySet.Lists.LightGridFxRowStyle()
        Dim LightGridHeaderStyle2 As PureComponents.EntrySet.Lists.LightGridHeaderStyle = New PureComponents.EntrySet.Lists.LightGridHeaderStyle()
        Dim LightGridInsertStyle2 As PureComponents.EntrySet.Lists.LightGridInsertStyle = New PureComponents.EntrySet.Lists.LightGridInsertStyle()
        Dim LightGridListNavigatorStyle2 As PureComponents.EntrySet.Lists.LightGridListNavigatorStyle = New PureComponents.EntrySet.Lists.LightGridListNavigatorStyle()
        Dim LightGridListStyle2 As PureComponents.EntrySet.Lists.LightGridListStyle = New PureComponents.EntrySet.Lists.LightGridListStyle()
        Dim LightGridRowHeaderStyle2 As PureComponents.EntrySet.Lists.LightGridRowHeaderStyle = New PureComponents.EntrySet.Lists.LightGridRowHeaderStyle()
        Dim LightGridStatusRowStyle2 As PureComponents.EntrySet.Lists.LightGridStatusRowStyle = New PureComponents.EntrySet.Lists.LightGridStatusRowStyle()
        Dim LightGridTotalRowStyle2 As PureComponents.EntrySet.Lists.LightGridTotalRowStyle = New PureComponents.EntrySet.Lists.LightGridTotalRowStyle()
        Me.PanelOben = New System.Windows.Forms.Panel()
        Me.LblRechtsUnten = New System.Windows.Forms.Label()
        Me.PanelSQLFreischaltung = New System.Windows.Forms.Panel()
        Me.cmdBackendBenutzerAnlegen = New System.Windows.Forms.Button()
        Me.LblHeadline = New System.Windows.Forms.Label()
        Me.DGVDBSize = New PureComponents.EntrySet.Lists.LightGrid()
        Me.TC_MySQL = New System.Windows.Forms.TabControl()
        Me.TP_MySQL = New System.Windows.Forms.TabPage()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.LBox_Mysqltabellen = New System.Windows.Forms.ListBox()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.CmdDatensatz_Loeschen = New System.Windows.Forms.Button()
        Me.LblDatensatz_Loeschen = New System.Windows.Forms.Label()
        Me.CmdViewDelete = New System.Windows.Forms.Button()
        Me.CmdViewGenerate = New System.Windows.Forms.Button()
        Me.cmdNoLimit = New System.Windows.Forms.Button()
        Me.LblCSVExportOrdner = New System.Windows.Forms.Label()
        Me.txtSQL_MySkipLimiter = New System.Windows.Forms.TextBox()
        Me.CmdExportieren = New System.Windows.Forms.Button()
        Me.cmdLimiter = New System.Windows.Forms.Button()
        Me.txtSQL_MYCSVExportOrdner = New System.Windows.Forms.TextBox()
        Me.LblMySQLSkip = New System.Windows.Forms.Label()
        Me.CmdcsvOrdnerÖffnen = New System.Windows.Forms.Button()
        Me.txtSQL_MYExportLimiter = New System.Windows.Forms.TextBox()
        Me.CmdCSVExportOrdner = New System.Windows.Forms.Button()
        Me.LblMySQLExportLimiter = New System.Windows.Forms.Label()
        Me.CmdVorschau = New System.Windows.Forms.Button()
        Me.LblSQLQuery = New System.Windows.Forms.Label()
        Me.txtSQLQuery = New System.Windows.Forms.TextBox()
        Me.DGVMySQL = New PureComponents.EntrySet.Lists.LightGrid()
        Me.CMSContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CMS_DSLoeschen = New System.Windows.Forms.ToolStripMenuItem()
        Me.TP_SQLStatement = New System.Windows.Forms.TabPage()
        Me.PBarStatementFortschritt = New System.Windows.Forms.ProgressBar()
        Me.RTFSQLStatement = New System.Windows.Forms.RichTextBox()
        Me.LblSQLStatementHinweis = New System.Windows.Forms.Label()
        Me.CmdSQLStatement = New System.Windows.Forms.Button()
        Me.PanelStatementRechts = New System.Windows.Forms.Panel()
        Me.TP_DBInfo = New System.Windows.Forms.TabPage()
        Me.PanelDBInfo = New System.Windows.Forms.Panel()
        Me.cmdTableSize = New System.Windows.Forms.Button()
        Me.cmdDBSize = New System.Windows.Forms.Button()
        Me.TP_Suchen = New System.Windows.Forms.TabPage()
        Me.PBarSuche = New System.Windows.Forms.ProgressBar()
        Me.TxtSuchenProtokoll = New System.Windows.Forms.TextBox()
        Me.CmdSuchenMarkierenKeiner = New System.Windows.Forms.Button()
        Me.CmdSuchenMarkierenAlle = New System.Windows.Forms.Button()
        Me.LBoxSuchen = New System.Windows.Forms.CheckedListBox()
        Me.CmdSuchenJetzt = New System.Windows.Forms.Button()
        Me.TxtSuchenSuchwert = New System.Windows.Forms.TextBox()
        Me.LblSuchenSQLBefehl = New System.Windows.Forms.Label()
        Me.RadSuchenHex = New System.Windows.Forms.RadioButton()
        Me.RadSuchenStringWerte = New System.Windows.Forms.RadioButton()
        Me.LbSuchenAlles = New System.Windows.Forms.Label()
        Me.PBarFortschritt = New System.Windows.Forms.ProgressBar()
        Me.PanelOben.SuspendLayout()
        CType(Me.DGVDBSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TC_MySQL.SuspendLayout()
        Me.TP_MySQL.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.DGVMySQL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMSContextMenuStrip.SuspendLayout()
        Me.TP_SQLStatement.SuspendLayout()
        Me.TP_DBInfo.SuspendLayout()
        Me.PanelDBInfo.SuspendLayout()
        Me.TP_Suchen.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelOben
        '
        Me.PanelOben.BackColor = System.Drawing.Color.SteelBlue
        Me.PanelOben.Controls.Add(Me.LblRechtsUnten)
        Me.PanelOben.Controls.Add(Me.PanelSQLFreischaltung)
        Me.PanelOben.Controls.Add(Me.cmdBackendBenutzerAnlegen)
        Me.PanelOben.Controls.Add(Me.LblHeadline)
        Me.PanelOben.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelOben.Location = New System.Drawing.Point(0, 0)
        Me.PanelOben.Name = "PanelOben"
        Me.PanelOben.Size = New System.Drawing.Size(982, 41)
        Me.PanelOben.TabIndex = 1
        '
        'LblRechtsUnten
        '
        Me.LblRechtsUnten.AutoSize = True
        Me.LblRechtsUnten.Location = New System.Drawing.Point(960, 22)
        Me.LblRechtsUnten.Name = "LblRechtsUnten"
        Me.LblRechtsUnten.Size = New System.Drawing.Size(10, 13)
        Me.LblRechtsUnten.TabIndex = 96
        Me.LblRechtsUnten.Text = "."
        '
        'PanelSQLFreischaltung
        '
        Me.PanelSQLFreischaltung.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelSQLFreischaltung.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanelSQLFreischaltung.Location = New System.Drawing.Point(890, 10)
        Me.PanelSQLFreischaltung.Name = "PanelSQLFreischaltung"
        Me.PanelSQLFreischaltung.Size = New System.Drawing.Size(30, 25)
        Me.PanelSQLFreischaltung.TabIndex = 3
        '
        'cmdBackendBenutzerAnlegen
        '
        Me.cmdBackendBenutzerAnlegen.Location = New System.Drawing.Point(241, 10)
        Me.cmdBackendBenutzerAnlegen.Name = "cmdBackendBenutzerAnlegen"
        Me.cmdBackendBenutzerAnlegen.Size = New System.Drawing.Size(305, 28)
        Me.cmdBackendBenutzerAnlegen.TabIndex = 2
        Me.cmdBackendBenutzerAnlegen.Text = "Shopware 5 AllerexAPI Benutzer Kennwort vergeben"
        Me.cmdBackendBenutzerAnlegen.UseVisualStyleBackColor = True
        Me.cmdBackendBenutzerAnlegen.Visible = False
        '
        'LblHeadline
        '
        Me.LblHeadline.AutoSize = True
        Me.LblHeadline.BackColor = System.Drawing.Color.SteelBlue
        Me.LblHeadline.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!)
        Me.LblHeadline.ForeColor = System.Drawing.Color.White
        Me.LblHeadline.Location = New System.Drawing.Point(12, 9)
        Me.LblHeadline.Name = "LblHeadline"
        Me.LblHeadline.Size = New System.Drawing.Size(151, 24)
        Me.LblHeadline.TabIndex = 1
        Me.LblHeadline.Text = "MySQL Tabellen"
        '
        'DGVDBSize
        '
        Me.DGVDBSize.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVDBSize.HeaderText = "LightGrid"
        Me.DGVDBSize.ImageResources = LightGridImageResources1
        LightGridLocalization1.EditorValidation = LightGridLocalizationEditorValidation1
        LightGridLocalizationFilterMenu1.FxRow = "Fx Row"
        LightGridLocalization1.FilterMenu = LightGridLocalizationFilterMenu1
        LightGridLocalization1.FilterRow = LightGridLocalizationFilterRow1
        LightGridLocalization1.ListNavigatorRow = LightGridLocalizationListNavigatorRow1
        LightGridLocalization1.TotalRow = LightGridLocalizationTotalRow1
        Me.DGVDBSize.Localization = LightGridLocalization1
        Me.DGVDBSize.Location = New System.Drawing.Point(3, 52)
        Me.DGVDBSize.Name = "DGVDBSize"
        Me.DGVDBSize.ShowFxText = False
        Me.DGVDBSize.ShowInsertRow = False
        Me.DGVDBSize.ShowListNavigator = False
        Me.DGVDBSize.ShowStatusRow = False
        Me.DGVDBSize.Size = New System.Drawing.Size(968, 474)
        Me.DGVDBSize.StatusRowText = "PureComponents LightGrid Status Row"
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
        Me.DGVDBSize.Style = LightGridStyle1
        Me.DGVDBSize.TabIndex = 3
        '
        'TC_MySQL
        '
        Me.TC_MySQL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TC_MySQL.Controls.Add(Me.TP_MySQL)
        Me.TC_MySQL.Controls.Add(Me.TP_SQLStatement)
        Me.TC_MySQL.Controls.Add(Me.TP_DBInfo)
        Me.TC_MySQL.Controls.Add(Me.TP_Suchen)
        Me.TC_MySQL.Location = New System.Drawing.Point(0, 41)
        Me.TC_MySQL.Name = "TC_MySQL"
        Me.TC_MySQL.SelectedIndex = 0
        Me.TC_MySQL.Size = New System.Drawing.Size(982, 555)
        Me.TC_MySQL.TabIndex = 28
        '
        'TP_MySQL
        '
        Me.TP_MySQL.BackColor = System.Drawing.Color.LightSkyBlue
        Me.TP_MySQL.Controls.Add(Me.SplitContainer1)
        Me.TP_MySQL.Location = New System.Drawing.Point(4, 22)
        Me.TP_MySQL.Name = "TP_MySQL"
        Me.TP_MySQL.Padding = New System.Windows.Forms.Padding(3)
        Me.TP_MySQL.Size = New System.Drawing.Size(974, 529)
        Me.TP_MySQL.TabIndex = 4
        Me.TP_MySQL.Text = "MySQL Tabellen"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.LBox_Mysqltabellen)
        Me.SplitContainer1.Panel1MinSize = 50
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(968, 523)
        Me.SplitContainer1.SplitterDistance = 202
        Me.SplitContainer1.TabIndex = 0
        '
        'LBox_Mysqltabellen
        '
        Me.LBox_Mysqltabellen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LBox_Mysqltabellen.FormattingEnabled = True
        Me.LBox_Mysqltabellen.Location = New System.Drawing.Point(0, 0)
        Me.LBox_Mysqltabellen.Name = "LBox_Mysqltabellen"
        Me.LBox_Mysqltabellen.Size = New System.Drawing.Size(202, 523)
        Me.LBox_Mysqltabellen.Sorted = True
        Me.LBox_Mysqltabellen.TabIndex = 30
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.IsSplitterFixed = True
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.PBarFortschritt)
        Me.SplitContainer2.Panel1.Controls.Add(Me.CmdDatensatz_Loeschen)
        Me.SplitContainer2.Panel1.Controls.Add(Me.LblDatensatz_Loeschen)
        Me.SplitContainer2.Panel1.Controls.Add(Me.CmdViewDelete)
        Me.SplitContainer2.Panel1.Controls.Add(Me.CmdViewGenerate)
        Me.SplitContainer2.Panel1.Controls.Add(Me.cmdNoLimit)
        Me.SplitContainer2.Panel1.Controls.Add(Me.LblCSVExportOrdner)
        Me.SplitContainer2.Panel1.Controls.Add(Me.txtSQL_MySkipLimiter)
        Me.SplitContainer2.Panel1.Controls.Add(Me.CmdExportieren)
        Me.SplitContainer2.Panel1.Controls.Add(Me.cmdLimiter)
        Me.SplitContainer2.Panel1.Controls.Add(Me.txtSQL_MYCSVExportOrdner)
        Me.SplitContainer2.Panel1.Controls.Add(Me.LblMySQLSkip)
        Me.SplitContainer2.Panel1.Controls.Add(Me.CmdcsvOrdnerÖffnen)
        Me.SplitContainer2.Panel1.Controls.Add(Me.txtSQL_MYExportLimiter)
        Me.SplitContainer2.Panel1.Controls.Add(Me.CmdCSVExportOrdner)
        Me.SplitContainer2.Panel1.Controls.Add(Me.LblMySQLExportLimiter)
        Me.SplitContainer2.Panel1.Controls.Add(Me.CmdVorschau)
        Me.SplitContainer2.Panel1.Controls.Add(Me.LblSQLQuery)
        Me.SplitContainer2.Panel1.Controls.Add(Me.txtSQLQuery)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.DGVMySQL)
        Me.SplitContainer2.Size = New System.Drawing.Size(762, 523)
        Me.SplitContainer2.SplitterDistance = 190
        Me.SplitContainer2.TabIndex = 0
        '
        'CmdDatensatz_Loeschen
        '
        Me.CmdDatensatz_Loeschen.Enabled = False
        Me.CmdDatensatz_Loeschen.Location = New System.Drawing.Point(17, 157)
        Me.CmdDatensatz_Loeschen.Name = "CmdDatensatz_Loeschen"
        Me.CmdDatensatz_Loeschen.Size = New System.Drawing.Size(105, 23)
        Me.CmdDatensatz_Loeschen.TabIndex = 62
        Me.CmdDatensatz_Loeschen.Text = "Datensatz löschen"
        Me.CmdDatensatz_Loeschen.UseVisualStyleBackColor = True
        '
        'LblDatensatz_Loeschen
        '
        Me.LblDatensatz_Loeschen.AutoSize = True
        Me.LblDatensatz_Loeschen.Location = New System.Drawing.Point(163, 162)
        Me.LblDatensatz_Loeschen.Name = "LblDatensatz_Loeschen"
        Me.LblDatensatz_Loeschen.Size = New System.Drawing.Size(299, 13)
        Me.LblDatensatz_Loeschen.TabIndex = 61
        Me.LblDatensatz_Loeschen.Text = "Datensatz löschen funktioniert nur in ausgesuchten Tabellen !"
        '
        'CmdViewDelete
        '
        Me.CmdViewDelete.Enabled = False
        Me.CmdViewDelete.Location = New System.Drawing.Point(506, 54)
        Me.CmdViewDelete.Name = "CmdViewDelete"
        Me.CmdViewDelete.Size = New System.Drawing.Size(94, 23)
        Me.CmdViewDelete.TabIndex = 60
        Me.CmdViewDelete.Text = "View löschen"
        Me.CmdViewDelete.UseVisualStyleBackColor = True
        '
        'CmdViewGenerate
        '
        Me.CmdViewGenerate.Enabled = False
        Me.CmdViewGenerate.Location = New System.Drawing.Point(406, 54)
        Me.CmdViewGenerate.Name = "CmdViewGenerate"
        Me.CmdViewGenerate.Size = New System.Drawing.Size(94, 23)
        Me.CmdViewGenerate.TabIndex = 59
        Me.CmdViewGenerate.Text = "View erzeugen"
        Me.CmdViewGenerate.UseVisualStyleBackColor = True
        '
        'cmdNoLimit
        '
        Me.cmdNoLimit.Location = New System.Drawing.Point(341, 54)
        Me.cmdNoLimit.Name = "cmdNoLimit"
        Me.cmdNoLimit.Size = New System.Drawing.Size(39, 23)
        Me.cmdNoLimit.TabIndex = 58
        Me.cmdNoLimit.Text = "alle"
        Me.cmdNoLimit.UseVisualStyleBackColor = True
        '
        'LblCSVExportOrdner
        '
        Me.LblCSVExportOrdner.AutoSize = True
        Me.LblCSVExportOrdner.Location = New System.Drawing.Point(14, 11)
        Me.LblCSVExportOrdner.Name = "LblCSVExportOrdner"
        Me.LblCSVExportOrdner.Size = New System.Drawing.Size(151, 13)
        Me.LblCSVExportOrdner.TabIndex = 45
        Me.LblCSVExportOrdner.Text = "Export Ordner für CSV Dateien"
        '
        'txtSQL_MySkipLimiter
        '
        Me.txtSQL_MySkipLimiter.Location = New System.Drawing.Point(262, 56)
        Me.txtSQL_MySkipLimiter.Name = "txtSQL_MySkipLimiter"
        Me.txtSQL_MySkipLimiter.Size = New System.Drawing.Size(38, 20)
        Me.txtSQL_MySkipLimiter.TabIndex = 56
        Me.txtSQL_MySkipLimiter.Tag = "indirekt"
        Me.txtSQL_MySkipLimiter.Text = "0"
        '
        'CmdExportieren
        '
        Me.CmdExportieren.Location = New System.Drawing.Point(17, 53)
        Me.CmdExportieren.Name = "CmdExportieren"
        Me.CmdExportieren.Size = New System.Drawing.Size(105, 24)
        Me.CmdExportieren.TabIndex = 49
        Me.CmdExportieren.Text = "Tabelle exportieren"
        Me.CmdExportieren.UseVisualStyleBackColor = True
        '
        'cmdLimiter
        '
        Me.cmdLimiter.Image = CType(resources.GetObject("cmdLimiter.Image"), System.Drawing.Image)
        Me.cmdLimiter.Location = New System.Drawing.Point(306, 54)
        Me.cmdLimiter.Name = "cmdLimiter"
        Me.cmdLimiter.Size = New System.Drawing.Size(29, 23)
        Me.cmdLimiter.TabIndex = 57
        Me.cmdLimiter.UseVisualStyleBackColor = True
        '
        'txtSQL_MYCSVExportOrdner
        '
        Me.txtSQL_MYCSVExportOrdner.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSQL_MYCSVExportOrdner.Location = New System.Drawing.Point(17, 27)
        Me.txtSQL_MYCSVExportOrdner.Name = "txtSQL_MYCSVExportOrdner"
        Me.txtSQL_MYCSVExportOrdner.Size = New System.Drawing.Size(639, 20)
        Me.txtSQL_MYCSVExportOrdner.TabIndex = 46
        '
        'LblMySQLSkip
        '
        Me.LblMySQLSkip.AutoSize = True
        Me.LblMySQLSkip.Location = New System.Drawing.Point(210, 59)
        Me.LblMySQLSkip.Name = "LblMySQLSkip"
        Me.LblMySQLSkip.Size = New System.Drawing.Size(46, 13)
        Me.LblMySQLSkip.TabIndex = 55
        Me.LblMySQLSkip.Text = "Start bei"
        '
        'CmdcsvOrdnerÖffnen
        '
        Me.CmdcsvOrdnerÖffnen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdcsvOrdnerÖffnen.Image = CType(resources.GetObject("CmdcsvOrdnerÖffnen.Image"), System.Drawing.Image)
        Me.CmdcsvOrdnerÖffnen.Location = New System.Drawing.Point(694, 28)
        Me.CmdcsvOrdnerÖffnen.Name = "CmdcsvOrdnerÖffnen"
        Me.CmdcsvOrdnerÖffnen.Size = New System.Drawing.Size(26, 20)
        Me.CmdcsvOrdnerÖffnen.TabIndex = 48
        Me.CmdcsvOrdnerÖffnen.UseVisualStyleBackColor = True
        '
        'txtSQL_MYExportLimiter
        '
        Me.txtSQL_MYExportLimiter.Location = New System.Drawing.Point(166, 55)
        Me.txtSQL_MYExportLimiter.Name = "txtSQL_MYExportLimiter"
        Me.txtSQL_MYExportLimiter.Size = New System.Drawing.Size(38, 20)
        Me.txtSQL_MYExportLimiter.TabIndex = 54
        Me.txtSQL_MYExportLimiter.Tag = "indirekt"
        '
        'CmdCSVExportOrdner
        '
        Me.CmdCSVExportOrdner.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdCSVExportOrdner.Location = New System.Drawing.Point(662, 27)
        Me.CmdCSVExportOrdner.Name = "CmdCSVExportOrdner"
        Me.CmdCSVExportOrdner.Size = New System.Drawing.Size(26, 20)
        Me.CmdCSVExportOrdner.TabIndex = 47
        Me.CmdCSVExportOrdner.Text = "..."
        Me.CmdCSVExportOrdner.UseVisualStyleBackColor = True
        '
        'LblMySQLExportLimiter
        '
        Me.LblMySQLExportLimiter.AutoSize = True
        Me.LblMySQLExportLimiter.Location = New System.Drawing.Point(132, 58)
        Me.LblMySQLExportLimiter.Name = "LblMySQLExportLimiter"
        Me.LblMySQLExportLimiter.Size = New System.Drawing.Size(28, 13)
        Me.LblMySQLExportLimiter.TabIndex = 53
        Me.LblMySQLExportLimiter.Text = "Limit"
        '
        'CmdVorschau
        '
        Me.CmdVorschau.Location = New System.Drawing.Point(17, 80)
        Me.CmdVorschau.Name = "CmdVorschau"
        Me.CmdVorschau.Size = New System.Drawing.Size(105, 24)
        Me.CmdVorschau.TabIndex = 50
        Me.CmdVorschau.Text = "Vorschau"
        Me.CmdVorschau.UseVisualStyleBackColor = True
        '
        'LblSQLQuery
        '
        Me.LblSQLQuery.AutoSize = True
        Me.LblSQLQuery.Location = New System.Drawing.Point(98, 118)
        Me.LblSQLQuery.Name = "LblSQLQuery"
        Me.LblSQLQuery.Size = New System.Drawing.Size(62, 13)
        Me.LblSQLQuery.TabIndex = 51
        Me.LblSQLQuery.Text = "SQL Query:"
        '
        'txtSQLQuery
        '
        Me.txtSQLQuery.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSQLQuery.Location = New System.Drawing.Point(166, 84)
        Me.txtSQLQuery.Multiline = True
        Me.txtSQLQuery.Name = "txtSQLQuery"
        Me.txtSQLQuery.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSQLQuery.Size = New System.Drawing.Size(554, 70)
        Me.txtSQLQuery.TabIndex = 52
        Me.txtSQLQuery.Tag = "indirekt"
        '
        'DGVMySQL
        '
        Me.DGVMySQL.AllowDataItem = True
        Me.DGVMySQL.AllowDeleting = False
        Me.DGVMySQL.ContextMenuStrip = Me.CMSContextMenuStrip
        Me.DGVMySQL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVMySQL.HeaderText = "LightGrid"
        Me.DGVMySQL.ImageResources = LightGridImageResources2
        LightGridLocalization2.EditorValidation = LightGridLocalizationEditorValidation2
        LightGridLocalizationFilterMenu2.FxRow = "Fx Row"
        LightGridLocalization2.FilterMenu = LightGridLocalizationFilterMenu2
        LightGridLocalization2.FilterRow = LightGridLocalizationFilterRow2
        LightGridLocalization2.ListNavigatorRow = LightGridLocalizationListNavigatorRow2
        LightGridLocalization2.TotalRow = LightGridLocalizationTotalRow2
        Me.DGVMySQL.Localization = LightGridLocalization2
        Me.DGVMySQL.Location = New System.Drawing.Point(0, 0)
        Me.DGVMySQL.Name = "DGVMySQL"
        Me.DGVMySQL.SelectionMode = PureComponents.EntrySet.Lists.LightGridSelectionMode.EntireRow
        Me.DGVMySQL.ShowStatusRow = False
        Me.DGVMySQL.ShowTotalRow = False
        Me.DGVMySQL.Size = New System.Drawing.Size(762, 329)
        Me.DGVMySQL.StatusRowText = "Tabelle"
        LightGridStyle2.BackgroundStyle = LightGridBackgroundStyle2
        LightGridStyle2.BandStyle = LightGridBandStyle2
        LightGridStyle2.ColumnHeaderStyle = LightGridColumnHeaderStyle2
        LightGridStyle2.FilterStyle = LightGridFilterStyle2
        LightGridFxRowStyle2.FxForeColor = System.Drawing.Color.LightSlateGray
        LightGridStyle2.FxRowStyle = LightGridFxRowStyle2
        LightGridStyle2.GridHeaderStyle = LightGridHeaderStyle2
        LightGridInsertStyle2.LineColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        LightGridStyle2.InsertStyle = LightGridInsertStyle2
        LightGridStyle2.ListNavigatorStyle = LightGridListNavigatorStyle2
        LightGridStyle2.ListStyle = LightGridListStyle2
        LightGridStyle2.RowHeaderStyle = LightGridRowHeaderStyle2
        LightGridStyle2.StatusRowStyle = LightGridStatusRowStyle2
        LightGridTotalRowStyle2.Width = 90
        LightGridStyle2.TotalRowStyle = LightGridTotalRowStyle2
        Me.DGVMySQL.Style = LightGridStyle2
        Me.DGVMySQL.TabIndex = 24
        '
        'CMSContextMenuStrip
        '
        Me.CMSContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMS_DSLoeschen})
        Me.CMSContextMenuStrip.Name = "ContextMenuStrip"
        Me.CMSContextMenuStrip.Size = New System.Drawing.Size(170, 26)
        '
        'CMS_DSLoeschen
        '
        Me.CMS_DSLoeschen.Name = "CMS_DSLoeschen"
        Me.CMS_DSLoeschen.Size = New System.Drawing.Size(169, 22)
        Me.CMS_DSLoeschen.Text = "Datensatz löschen"
        '
        'TP_SQLStatement
        '
        Me.TP_SQLStatement.Controls.Add(Me.PBarStatementFortschritt)
        Me.TP_SQLStatement.Controls.Add(Me.RTFSQLStatement)
        Me.TP_SQLStatement.Controls.Add(Me.LblSQLStatementHinweis)
        Me.TP_SQLStatement.Controls.Add(Me.CmdSQLStatement)
        Me.TP_SQLStatement.Controls.Add(Me.PanelStatementRechts)
        Me.TP_SQLStatement.Location = New System.Drawing.Point(4, 22)
        Me.TP_SQLStatement.Name = "TP_SQLStatement"
        Me.TP_SQLStatement.Padding = New System.Windows.Forms.Padding(3)
        Me.TP_SQLStatement.Size = New System.Drawing.Size(974, 529)
        Me.TP_SQLStatement.TabIndex = 1
        Me.TP_SQLStatement.Text = "My SQL Statement"
        Me.TP_SQLStatement.UseVisualStyleBackColor = True
        '
        'PBarStatementFortschritt
        '
        Me.PBarStatementFortschritt.Location = New System.Drawing.Point(186, 114)
        Me.PBarStatementFortschritt.Name = "PBarStatementFortschritt"
        Me.PBarStatementFortschritt.Size = New System.Drawing.Size(495, 22)
        Me.PBarStatementFortschritt.TabIndex = 6
        Me.PBarStatementFortschritt.Visible = False
        '
        'RTFSQLStatement
        '
        Me.RTFSQLStatement.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RTFSQLStatement.Location = New System.Drawing.Point(3, 142)
        Me.RTFSQLStatement.Name = "RTFSQLStatement"
        Me.RTFSQLStatement.Size = New System.Drawing.Size(908, 306)
        Me.RTFSQLStatement.TabIndex = 5
        Me.RTFSQLStatement.Tag = "indirekt"
        Me.RTFSQLStatement.Text = ""
        '
        'LblSQLStatementHinweis
        '
        Me.LblSQLStatementHinweis.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblSQLStatementHinweis.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblSQLStatementHinweis.Location = New System.Drawing.Point(3, 3)
        Me.LblSQLStatementHinweis.Name = "LblSQLStatementHinweis"
        Me.LblSQLStatementHinweis.Size = New System.Drawing.Size(914, 108)
        Me.LblSQLStatementHinweis.TabIndex = 1
        Me.LblSQLStatementHinweis.Text = "Hinweistext"
        '
        'CmdSQLStatement
        '
        Me.CmdSQLStatement.Location = New System.Drawing.Point(3, 114)
        Me.CmdSQLStatement.Name = "CmdSQLStatement"
        Me.CmdSQLStatement.Size = New System.Drawing.Size(165, 22)
        Me.CmdSQLStatement.TabIndex = 2
        Me.CmdSQLStatement.Text = "SQL Befehl ausführen"
        Me.CmdSQLStatement.UseVisualStyleBackColor = True
        '
        'PanelStatementRechts
        '
        Me.PanelStatementRechts.BackColor = System.Drawing.Color.LightSteelBlue
        Me.PanelStatementRechts.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelStatementRechts.Location = New System.Drawing.Point(917, 3)
        Me.PanelStatementRechts.Name = "PanelStatementRechts"
        Me.PanelStatementRechts.Size = New System.Drawing.Size(54, 523)
        Me.PanelStatementRechts.TabIndex = 4
        '
        'TP_DBInfo
        '
        Me.TP_DBInfo.Controls.Add(Me.DGVDBSize)
        Me.TP_DBInfo.Controls.Add(Me.PanelDBInfo)
        Me.TP_DBInfo.Location = New System.Drawing.Point(4, 22)
        Me.TP_DBInfo.Name = "TP_DBInfo"
        Me.TP_DBInfo.Padding = New System.Windows.Forms.Padding(3)
        Me.TP_DBInfo.Size = New System.Drawing.Size(974, 529)
        Me.TP_DBInfo.TabIndex = 2
        Me.TP_DBInfo.Text = "DB Info"
        Me.TP_DBInfo.UseVisualStyleBackColor = True
        '
        'PanelDBInfo
        '
        Me.PanelDBInfo.BackColor = System.Drawing.Color.LightSkyBlue
        Me.PanelDBInfo.Controls.Add(Me.cmdTableSize)
        Me.PanelDBInfo.Controls.Add(Me.cmdDBSize)
        Me.PanelDBInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelDBInfo.Location = New System.Drawing.Point(3, 3)
        Me.PanelDBInfo.Name = "PanelDBInfo"
        Me.PanelDBInfo.Size = New System.Drawing.Size(968, 49)
        Me.PanelDBInfo.TabIndex = 6
        '
        'cmdTableSize
        '
        Me.cmdTableSize.Location = New System.Drawing.Point(134, 14)
        Me.cmdTableSize.Name = "cmdTableSize"
        Me.cmdTableSize.Size = New System.Drawing.Size(120, 20)
        Me.cmdTableSize.TabIndex = 5
        Me.cmdTableSize.Text = "Tabellen Größe"
        Me.cmdTableSize.UseVisualStyleBackColor = True
        '
        'cmdDBSize
        '
        Me.cmdDBSize.Location = New System.Drawing.Point(13, 14)
        Me.cmdDBSize.Name = "cmdDBSize"
        Me.cmdDBSize.Size = New System.Drawing.Size(115, 22)
        Me.cmdDBSize.TabIndex = 4
        Me.cmdDBSize.Text = "DB Größe"
        Me.cmdDBSize.UseVisualStyleBackColor = True
        '
        'TP_Suchen
        '
        Me.TP_Suchen.BackColor = System.Drawing.Color.LightSkyBlue
        Me.TP_Suchen.Controls.Add(Me.PBarSuche)
        Me.TP_Suchen.Controls.Add(Me.TxtSuchenProtokoll)
        Me.TP_Suchen.Controls.Add(Me.CmdSuchenMarkierenKeiner)
        Me.TP_Suchen.Controls.Add(Me.CmdSuchenMarkierenAlle)
        Me.TP_Suchen.Controls.Add(Me.LBoxSuchen)
        Me.TP_Suchen.Controls.Add(Me.CmdSuchenJetzt)
        Me.TP_Suchen.Controls.Add(Me.TxtSuchenSuchwert)
        Me.TP_Suchen.Controls.Add(Me.LblSuchenSQLBefehl)
        Me.TP_Suchen.Controls.Add(Me.RadSuchenHex)
        Me.TP_Suchen.Controls.Add(Me.RadSuchenStringWerte)
        Me.TP_Suchen.Controls.Add(Me.LbSuchenAlles)
        Me.TP_Suchen.Location = New System.Drawing.Point(4, 22)
        Me.TP_Suchen.Name = "TP_Suchen"
        Me.TP_Suchen.Padding = New System.Windows.Forms.Padding(3)
        Me.TP_Suchen.Size = New System.Drawing.Size(974, 529)
        Me.TP_Suchen.TabIndex = 3
        Me.TP_Suchen.Text = "suchen"
        '
        'PBarSuche
        '
        Me.PBarSuche.Location = New System.Drawing.Point(237, 157)
        Me.PBarSuche.Name = "PBarSuche"
        Me.PBarSuche.Size = New System.Drawing.Size(135, 19)
        Me.PBarSuche.TabIndex = 10
        '
        'TxtSuchenProtokoll
        '
        Me.TxtSuchenProtokoll.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtSuchenProtokoll.Location = New System.Drawing.Point(378, 116)
        Me.TxtSuchenProtokoll.Multiline = True
        Me.TxtSuchenProtokoll.Name = "TxtSuchenProtokoll"
        Me.TxtSuchenProtokoll.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtSuchenProtokoll.Size = New System.Drawing.Size(445, 289)
        Me.TxtSuchenProtokoll.TabIndex = 9
        Me.TxtSuchenProtokoll.Tag = "indirekt"
        '
        'CmdSuchenMarkierenKeiner
        '
        Me.CmdSuchenMarkierenKeiner.Location = New System.Drawing.Point(110, 86)
        Me.CmdSuchenMarkierenKeiner.Name = "CmdSuchenMarkierenKeiner"
        Me.CmdSuchenMarkierenKeiner.Size = New System.Drawing.Size(92, 20)
        Me.CmdSuchenMarkierenKeiner.TabIndex = 8
        Me.CmdSuchenMarkierenKeiner.Text = "keiner"
        Me.CmdSuchenMarkierenKeiner.UseVisualStyleBackColor = True
        '
        'CmdSuchenMarkierenAlle
        '
        Me.CmdSuchenMarkierenAlle.Location = New System.Drawing.Point(12, 86)
        Me.CmdSuchenMarkierenAlle.Name = "CmdSuchenMarkierenAlle"
        Me.CmdSuchenMarkierenAlle.Size = New System.Drawing.Size(92, 20)
        Me.CmdSuchenMarkierenAlle.TabIndex = 8
        Me.CmdSuchenMarkierenAlle.Text = "alle"
        Me.CmdSuchenMarkierenAlle.UseVisualStyleBackColor = True
        '
        'LBoxSuchen
        '
        Me.LBoxSuchen.FormattingEnabled = True
        Me.LBoxSuchen.Location = New System.Drawing.Point(12, 116)
        Me.LBoxSuchen.Name = "LBoxSuchen"
        Me.LBoxSuchen.Size = New System.Drawing.Size(217, 289)
        Me.LBoxSuchen.TabIndex = 7
        '
        'CmdSuchenJetzt
        '
        Me.CmdSuchenJetzt.Location = New System.Drawing.Point(237, 116)
        Me.CmdSuchenJetzt.Name = "CmdSuchenJetzt"
        Me.CmdSuchenJetzt.Size = New System.Drawing.Size(135, 35)
        Me.CmdSuchenJetzt.TabIndex = 6
        Me.CmdSuchenJetzt.Text = "jetzt suchen"
        Me.CmdSuchenJetzt.UseVisualStyleBackColor = True
        '
        'TxtSuchenSuchwert
        '
        Me.TxtSuchenSuchwert.Location = New System.Drawing.Point(328, 33)
        Me.TxtSuchenSuchwert.Name = "TxtSuchenSuchwert"
        Me.TxtSuchenSuchwert.Size = New System.Drawing.Size(232, 20)
        Me.TxtSuchenSuchwert.TabIndex = 4
        Me.TxtSuchenSuchwert.Tag = "indirekt"
        '
        'LblSuchenSQLBefehl
        '
        Me.LblSuchenSQLBefehl.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblSuchenSQLBefehl.Location = New System.Drawing.Point(9, 56)
        Me.LblSuchenSQLBefehl.Name = "LblSuchenSQLBefehl"
        Me.LblSuchenSQLBefehl.Size = New System.Drawing.Size(551, 21)
        Me.LblSuchenSQLBefehl.TabIndex = 3
        Me.LblSuchenSQLBefehl.Text = "SQL Befehl:"
        Me.LblSuchenSQLBefehl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RadSuchenHex
        '
        Me.RadSuchenHex.AutoSize = True
        Me.RadSuchenHex.Location = New System.Drawing.Point(161, 33)
        Me.RadSuchenHex.Name = "RadSuchenHex"
        Me.RadSuchenHex.Size = New System.Drawing.Size(144, 17)
        Me.RadSuchenHex.TabIndex = 2
        Me.RadSuchenHex.Text = "HEX Werte durchsuchen"
        Me.RadSuchenHex.UseVisualStyleBackColor = True
        '
        'RadSuchenStringWerte
        '
        Me.RadSuchenStringWerte.AutoSize = True
        Me.RadSuchenStringWerte.Checked = True
        Me.RadSuchenStringWerte.Location = New System.Drawing.Point(12, 33)
        Me.RadSuchenStringWerte.Name = "RadSuchenStringWerte"
        Me.RadSuchenStringWerte.Size = New System.Drawing.Size(143, 17)
        Me.RadSuchenStringWerte.TabIndex = 1
        Me.RadSuchenStringWerte.TabStop = True
        Me.RadSuchenStringWerte.Text = "Stringwerte durchsuchen"
        Me.RadSuchenStringWerte.UseVisualStyleBackColor = True
        '
        'LbSuchenAlles
        '
        Me.LbSuchenAlles.Location = New System.Drawing.Point(9, 3)
        Me.LbSuchenAlles.Name = "LbSuchenAlles"
        Me.LbSuchenAlles.Size = New System.Drawing.Size(401, 27)
        Me.LbSuchenAlles.TabIndex = 0
        Me.LbSuchenAlles.Text = "durchsucht alle Datenbanktabellen nach einem bestimmten String Wert"
        Me.LbSuchenAlles.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PBarFortschritt
        '
        Me.PBarFortschritt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PBarFortschritt.Location = New System.Drawing.Point(515, 157)
        Me.PBarFortschritt.Name = "PBarFortschritt"
        Me.PBarFortschritt.Size = New System.Drawing.Size(140, 23)
        Me.PBarFortschritt.TabIndex = 63
        Me.PBarFortschritt.Visible = False
        '
        'FrmEinstReorgMySql
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(982, 608)
        Me.Controls.Add(Me.TC_MySQL)
        Me.Controls.Add(Me.PanelOben)
        Me.Name = "FrmEinstReorgMySql"
        Me.Text = "MySQL Datenbanktabellen"
        Me.PanelOben.ResumeLayout(False)
        Me.PanelOben.PerformLayout()
        CType(Me.DGVDBSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TC_MySQL.ResumeLayout(False)
        Me.TP_MySQL.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.DGVMySQL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMSContextMenuStrip.ResumeLayout(False)
        Me.TP_SQLStatement.ResumeLayout(False)
        Me.TP_DBInfo.ResumeLayout(False)
        Me.PanelDBInfo.ResumeLayout(False)
        Me.TP_Suchen.ResumeLayout(False)
        Me.TP_Suchen.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PanelOben As Panel
    Friend WithEvents LblHeadline As Label
    Friend WithEvents cmdBackendBenutzerAnlegen As Button
    Friend WithEvents DGVDBSize As PureComponents.EntrySet.Lists.LightGrid
    Friend WithEvents TC_MySQL As TabControl
    Friend WithEvents TP_SQLStatement As TabPage
    Friend WithEvents TP_DBInfo As TabPage
    Friend WithEvents LblSQLStatementHinweis As Label
    Friend WithEvents CmdSQLStatement As Button
    Friend WithEvents cmdTableSize As Button
    Friend WithEvents cmdDBSize As Button
    Friend WithEvents PanelDBInfo As Panel
    Friend WithEvents PanelSQLFreischaltung As Panel
    Friend WithEvents PanelStatementRechts As Panel
    Friend WithEvents RTFSQLStatement As RichTextBox
    Friend WithEvents TP_Suchen As TabPage
    Friend WithEvents LblSuchenSQLBefehl As Label
    Friend WithEvents RadSuchenHex As RadioButton
    Friend WithEvents RadSuchenStringWerte As RadioButton
    Friend WithEvents LbSuchenAlles As Label
    Friend WithEvents TxtSuchenSuchwert As TextBox
    Friend WithEvents TxtSuchenProtokoll As TextBox
    Friend WithEvents CmdSuchenMarkierenAlle As Button
    Friend WithEvents LBoxSuchen As CheckedListBox
    Friend WithEvents CmdSuchenJetzt As Button
    Friend WithEvents CmdSuchenMarkierenKeiner As Button
    Friend WithEvents PBarSuche As ProgressBar
    Friend WithEvents PBarStatementFortschritt As ProgressBar
    Friend WithEvents LblRechtsUnten As Label
    Friend WithEvents TP_MySQL As TabPage
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents LBox_Mysqltabellen As ListBox
    Friend WithEvents SplitContainer2 As SplitContainer
    Friend WithEvents CmdViewDelete As Button
    Friend WithEvents CmdViewGenerate As Button
    Friend WithEvents cmdNoLimit As Button
    Friend WithEvents LblCSVExportOrdner As Label
    Friend WithEvents txtSQL_MySkipLimiter As TextBox
    Friend WithEvents CmdExportieren As Button
    Friend WithEvents cmdLimiter As Button
    Friend WithEvents txtSQL_MYCSVExportOrdner As TextBox
    Friend WithEvents LblMySQLSkip As Label
    Friend WithEvents CmdcsvOrdnerÖffnen As Button
    Friend WithEvents txtSQL_MYExportLimiter As TextBox
    Friend WithEvents CmdCSVExportOrdner As Button
    Friend WithEvents LblMySQLExportLimiter As Label
    Friend WithEvents CmdVorschau As Button
    Friend WithEvents LblSQLQuery As Label
    Private WithEvents txtSQLQuery As TextBox
    Friend WithEvents DGVMySQL As PureComponents.EntrySet.Lists.LightGrid
    Friend WithEvents CMSContextMenuStrip As ContextMenuStrip
    Friend WithEvents CMS_DSLoeschen As ToolStripMenuItem
    Friend WithEvents LblDatensatz_Loeschen As Label
    Friend WithEvents CmdDatensatz_Loeschen As Button
    Friend WithEvents PBarFortschritt As ProgressBar
End Class
