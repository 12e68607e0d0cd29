<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmHauptform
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
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmHauptform))
Me.Menuleiste = New System.Windows.Forms.MenuStrip()
Me.ToolStripMenuItemBeenden = New System.Windows.Forms.ToolStripMenuItem()
Me.ToolStripMenuItemEinstellungen = New System.Windows.Forms.ToolStripMenuItem()
Me.ToolStripMenuItemProgrammeinstellungen = New System.Windows.Forms.ToolStripMenuItem()
Me.ToolStripMenuItemLieferant = New System.Windows.Forms.ToolStripMenuItem()
Me.ToolStripMenuItemAbgleich = New System.Windows.Forms.ToolStripMenuItem()
Me.ToolStripMenuItemFragezeichen = New System.Windows.Forms.ToolStripMenuItem()
Me.ToolStripMenuItemInfo = New System.Windows.Forms.ToolStripMenuItem()
Me.ToolStripMenuItemHilfedateiAufrufen = New System.Windows.Forms.ToolStripMenuItem()
Me.ToolStripMenuItemFernwartungStarten = New System.Windows.Forms.ToolStripMenuItem()
Me.ToolStripMenuItemAufNeueProgrammversionPrüfen = New System.Windows.Forms.ToolStripMenuItem()
Me.ToolStripMenuItemProtokollordnerÖffnen = New System.Windows.Forms.ToolStripMenuItem()
Me.ToolStripMenuItemAnregungenProblemeMelden = New System.Windows.Forms.ToolStripMenuItem()
Me.LizenzToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
Me.ToolStripMenuItemChangeLogNeuerungenAnsehen = New System.Windows.Forms.ToolStripMenuItem()
Me.cmdDiagnose = New System.Windows.Forms.Button()
Me.Timer_Programmstart = New System.Windows.Forms.Timer(Me.components)
Me.StatusStrip = New System.Windows.Forms.StatusStrip()
Me.lblStatus_SLProgrammversion = New System.Windows.Forms.ToolStripStatusLabel()
Me.lblStatus_Shopwareversion = New System.Windows.Forms.ToolStripStatusLabel()
Me.lblStatus_Lizenzbis = New System.Windows.Forms.ToolStripStatusLabel()
Me.ToolStripStatusOpenShop = New System.Windows.Forms.ToolStripStatusLabel()
Me.ToolStripMenuItemMaximaleProtokollierung = New System.Windows.Forms.ToolStripMenuItem()
Me.Menuleiste.SuspendLayout()
Me.StatusStrip.SuspendLayout()
Me.SuspendLayout()
'
'Menuleiste
'
Me.Menuleiste.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemBeenden, Me.ToolStripMenuItemEinstellungen, Me.ToolStripMenuItemAbgleich, Me.ToolStripMenuItemFragezeichen})
Me.Menuleiste.Location = New System.Drawing.Point(0, 0)
Me.Menuleiste.Name = "Menuleiste"
Me.Menuleiste.Size = New System.Drawing.Size(784, 24)
Me.Menuleiste.TabIndex = 0
Me.Menuleiste.Text = "MenuStrip1"
'
'ToolStripMenuItemBeenden
'
Me.ToolStripMenuItemBeenden.Image = Global.SynoNor.My.Resources.Resources.door_out
Me.ToolStripMenuItemBeenden.Name = "ToolStripMenuItemBeenden"
Me.ToolStripMenuItemBeenden.Size = New System.Drawing.Size(81, 20)
Me.ToolStripMenuItemBeenden.Text = "&Beenden"
'
'ToolStripMenuItemEinstellungen
'
Me.ToolStripMenuItemEinstellungen.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemProgrammeinstellungen, Me.ToolStripMenuItemLieferant})
Me.ToolStripMenuItemEinstellungen.Image = Global.SynoNor.My.Resources.Resources.plugin
Me.ToolStripMenuItemEinstellungen.Name = "ToolStripMenuItemEinstellungen"
Me.ToolStripMenuItemEinstellungen.Size = New System.Drawing.Size(106, 20)
Me.ToolStripMenuItemEinstellungen.Text = "&Einstellungen"
'
'ToolStripMenuItemProgrammeinstellungen
'
Me.ToolStripMenuItemProgrammeinstellungen.Image = Global.SynoNor.My.Resources.Resources.wrench
Me.ToolStripMenuItemProgrammeinstellungen.Name = "ToolStripMenuItemProgrammeinstellungen"
Me.ToolStripMenuItemProgrammeinstellungen.Size = New System.Drawing.Size(202, 22)
Me.ToolStripMenuItemProgrammeinstellungen.Text = "&Programmeinstellungen"
'
'ToolStripMenuItemLieferant
'
Me.ToolStripMenuItemLieferant.Image = Global.SynoNor.My.Resources.Resources.Import
Me.ToolStripMenuItemLieferant.Name = "ToolStripMenuItemLieferant"
Me.ToolStripMenuItemLieferant.Size = New System.Drawing.Size(202, 22)
Me.ToolStripMenuItemLieferant.Text = "&Lieferant"
'
'ToolStripMenuItemAbgleich
'
Me.ToolStripMenuItemAbgleich.Image = Global.SynoNor.My.Resources.Resources.database_add
Me.ToolStripMenuItemAbgleich.Name = "ToolStripMenuItemAbgleich"
Me.ToolStripMenuItemAbgleich.Size = New System.Drawing.Size(82, 20)
Me.ToolStripMenuItemAbgleich.Text = "&Abgleich"
'
'ToolStripMenuItemFragezeichen
'
Me.ToolStripMenuItemFragezeichen.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemInfo, Me.ToolStripMenuItemHilfedateiAufrufen, Me.ToolStripMenuItemFernwartungStarten, Me.ToolStripMenuItemAufNeueProgrammversionPrüfen, Me.ToolStripMenuItemProtokollordnerÖffnen, Me.ToolStripMenuItemAnregungenProblemeMelden, Me.LizenzToolStripMenuItem, Me.ToolStripMenuItemChangeLogNeuerungenAnsehen, Me.ToolStripMenuItemMaximaleProtokollierung})
Me.ToolStripMenuItemFragezeichen.Name = "ToolStripMenuItemFragezeichen"
Me.ToolStripMenuItemFragezeichen.Size = New System.Drawing.Size(24, 20)
Me.ToolStripMenuItemFragezeichen.Text = "?"
'
'ToolStripMenuItemInfo
'
Me.ToolStripMenuItemInfo.Image = CType(resources.GetObject("ToolStripMenuItemInfo.Image"), System.Drawing.Image)
Me.ToolStripMenuItemInfo.Name = "ToolStripMenuItemInfo"
Me.ToolStripMenuItemInfo.Size = New System.Drawing.Size(259, 22)
Me.ToolStripMenuItemInfo.Text = "&Info"
'
'ToolStripMenuItemHilfedateiAufrufen
'
Me.ToolStripMenuItemHilfedateiAufrufen.Image = Global.SynoNor.My.Resources.Resources.help
Me.ToolStripMenuItemHilfedateiAufrufen.Name = "ToolStripMenuItemHilfedateiAufrufen"
Me.ToolStripMenuItemHilfedateiAufrufen.Size = New System.Drawing.Size(259, 22)
Me.ToolStripMenuItemHilfedateiAufrufen.Text = "&Hilfedatei aufrufen"
'
'ToolStripMenuItemFernwartungStarten
'
Me.ToolStripMenuItemFernwartungStarten.Image = Global.SynoNor.My.Resources.Resources.TeamviewerIcon
Me.ToolStripMenuItemFernwartungStarten.Name = "ToolStripMenuItemFernwartungStarten"
Me.ToolStripMenuItemFernwartungStarten.Size = New System.Drawing.Size(259, 22)
Me.ToolStripMenuItemFernwartungStarten.Text = "&Fernwartung starten"
'
'ToolStripMenuItemAufNeueProgrammversionPrüfen
'
Me.ToolStripMenuItemAufNeueProgrammversionPrüfen.Image = Global.SynoNor.My.Resources.Resources.world
Me.ToolStripMenuItemAufNeueProgrammversionPrüfen.Name = "ToolStripMenuItemAufNeueProgrammversionPrüfen"
Me.ToolStripMenuItemAufNeueProgrammversionPrüfen.Size = New System.Drawing.Size(259, 22)
Me.ToolStripMenuItemAufNeueProgrammversionPrüfen.Text = "auf neue Programm&version prüfen"
'
'ToolStripMenuItemProtokollordnerÖffnen
'
Me.ToolStripMenuItemProtokollordnerÖffnen.Image = Global.SynoNor.My.Resources.Resources.folder_table
Me.ToolStripMenuItemProtokollordnerÖffnen.Name = "ToolStripMenuItemProtokollordnerÖffnen"
Me.ToolStripMenuItemProtokollordnerÖffnen.Size = New System.Drawing.Size(259, 22)
Me.ToolStripMenuItemProtokollordnerÖffnen.Text = "Protokollordner &öffnen"
'
'ToolStripMenuItemAnregungenProblemeMelden
'
Me.ToolStripMenuItemAnregungenProblemeMelden.Image = Global.SynoNor.My.Resources.Resources.email
Me.ToolStripMenuItemAnregungenProblemeMelden.Name = "ToolStripMenuItemAnregungenProblemeMelden"
Me.ToolStripMenuItemAnregungenProblemeMelden.Size = New System.Drawing.Size(259, 22)
Me.ToolStripMenuItemAnregungenProblemeMelden.Text = "Anregungen / Probleme &melden"
'
'LizenzToolStripMenuItem
'
Me.LizenzToolStripMenuItem.Image = Global.SynoNor.My.Resources.Resources.calendar
Me.LizenzToolStripMenuItem.Name = "LizenzToolStripMenuItem"
Me.LizenzToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
Me.LizenzToolStripMenuItem.Text = "Lizenz"
'
'ToolStripMenuItemChangeLogNeuerungenAnsehen
'
Me.ToolStripMenuItemChangeLogNeuerungenAnsehen.Image = Global.SynoNor.My.Resources.Resources.bookmark
Me.ToolStripMenuItemChangeLogNeuerungenAnsehen.Name = "ToolStripMenuItemChangeLogNeuerungenAnsehen"
Me.ToolStripMenuItemChangeLogNeuerungenAnsehen.Size = New System.Drawing.Size(259, 22)
Me.ToolStripMenuItemChangeLogNeuerungenAnsehen.Text = "&ChangeLog - Neuerungen ansehen"
'
'cmdDiagnose
'
Me.cmdDiagnose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.cmdDiagnose.Location = New System.Drawing.Point(681, 27)
Me.cmdDiagnose.Name = "cmdDiagnose"
Me.cmdDiagnose.Size = New System.Drawing.Size(91, 29)
Me.cmdDiagnose.TabIndex = 2
Me.cmdDiagnose.Text = "Diagnose"
Me.cmdDiagnose.UseVisualStyleBackColor = True
'
'Timer_Programmstart
'
Me.Timer_Programmstart.Enabled = True
'
'StatusStrip
'
Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStatus_SLProgrammversion, Me.lblStatus_Shopwareversion, Me.lblStatus_Lizenzbis, Me.ToolStripStatusOpenShop})
Me.StatusStrip.Location = New System.Drawing.Point(0, 538)
Me.StatusStrip.Name = "StatusStrip"
Me.StatusStrip.Size = New System.Drawing.Size(784, 24)
Me.StatusStrip.TabIndex = 4
Me.StatusStrip.Text = "StatusStrip1"
'
'lblStatus_SLProgrammversion
'
Me.lblStatus_SLProgrammversion.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
Me.lblStatus_SLProgrammversion.Name = "lblStatus_SLProgrammversion"
Me.lblStatus_SLProgrammversion.Size = New System.Drawing.Size(172, 19)
Me.lblStatus_SLProgrammversion.Text = "Version: 4.0.0.0 vom 30.04.2013"
'
'lblStatus_Shopwareversion
'
Me.lblStatus_Shopwareversion.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
Me.lblStatus_Shopwareversion.Name = "lblStatus_Shopwareversion"
Me.lblStatus_Shopwareversion.Size = New System.Drawing.Size(131, 19)
Me.lblStatus_Shopwareversion.Text = "Shopwareversion: 4.0.0"
'
'lblStatus_Lizenzbis
'
Me.lblStatus_Lizenzbis.Name = "lblStatus_Lizenzbis"
Me.lblStatus_Lizenzbis.Size = New System.Drawing.Size(60, 19)
Me.lblStatus_Lizenzbis.Text = "Lizenz bis:"
'
'ToolStripStatusOpenShop
'
Me.ToolStripStatusOpenShop.Image = Global.SynoNor.My.Resources.Resources.world
Me.ToolStripStatusOpenShop.Name = "ToolStripStatusOpenShop"
Me.ToolStripStatusOpenShop.Size = New System.Drawing.Size(16, 19)
'
'ToolStripMenuItemMaximaleProtokollierung
'
Me.ToolStripMenuItemMaximaleProtokollierung.CheckOnClick = True
Me.ToolStripMenuItemMaximaleProtokollierung.Name = "ToolStripMenuItemMaximaleProtokollierung"
Me.ToolStripMenuItemMaximaleProtokollierung.Size = New System.Drawing.Size(259, 22)
Me.ToolStripMenuItemMaximaleProtokollierung.Text = "maximale Protokollierung"
'
'FrmHauptform
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.AutoScroll = True
Me.BackgroundImage = Global.SynoNor.My.Resources.Resources.SynoNorHintergrund
Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
Me.ClientSize = New System.Drawing.Size(784, 562)
Me.Controls.Add(Me.StatusStrip)
Me.Controls.Add(Me.cmdDiagnose)
Me.Controls.Add(Me.Menuleiste)
Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
Me.MainMenuStrip = Me.Menuleiste
Me.MinimumSize = New System.Drawing.Size(800, 600)
Me.Name = "FrmHauptform"
Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
Me.Text = "SynoNor für Shopware Shops"
Me.Menuleiste.ResumeLayout(False)
Me.Menuleiste.PerformLayout()
Me.StatusStrip.ResumeLayout(False)
Me.StatusStrip.PerformLayout()
Me.ResumeLayout(False)
Me.PerformLayout()

End Sub
    Friend WithEvents Menuleiste As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItemBeenden As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemEinstellungen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemProgrammeinstellungen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemLieferant As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemAbgleich As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemFragezeichen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemHilfedateiAufrufen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemFernwartungStarten As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemAufNeueProgrammversionPrüfen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemProtokollordnerÖffnen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemAnregungenProblemeMelden As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LizenzToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdDiagnose As System.Windows.Forms.Button
    Friend WithEvents Timer_Programmstart As System.Windows.Forms.Timer
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents lblStatus_SLProgrammversion As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblStatus_Shopwareversion As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblStatus_Lizenzbis As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusOpenShop As ToolStripStatusLabel
    Friend WithEvents ToolStripMenuItemChangeLogNeuerungenAnsehen As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemInfo As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemMaximaleProtokollierung As ToolStripMenuItem
End Class
