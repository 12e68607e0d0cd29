<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEinstLieferanten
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
        Dim DividerStyle1 As PureComponents.EntrySet.Controls.DividerStyle = New PureComponents.EntrySet.Controls.DividerStyle()
        Dim DividerStyle2 As PureComponents.EntrySet.Controls.DividerStyle = New PureComponents.EntrySet.Controls.DividerStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEinstLieferanten))
        Dim LabelStyle1 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle2 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle3 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Me.Panellinks = New System.Windows.Forms.Panel()
        Me.cmdFBDBView = New System.Windows.Forms.Button()
        Me.cmdWasserzeichen = New System.Windows.Forms.Button()
        Me.Divider2 = New PureComponents.EntrySet.Controls.Divider()
        Me.cmdKategorien = New System.Windows.Forms.Button()
        Me.cmdZubehoer = New System.Windows.Forms.Button()
        Me.cmdDokumente = New System.Windows.Forms.Button()
        Me.cmdBilder = New System.Windows.Forms.Button()
        Me.cmdFeldliste = New System.Windows.Forms.Button()
        Me.cmdAllgemein = New System.Windows.Forms.Button()
        Me.cmdPreise = New System.Windows.Forms.Button()
        Me.cmdDownload = New System.Windows.Forms.Button()
        Me.Divider1 = New PureComponents.EntrySet.Controls.Divider()
        Me.Paneloben = New System.Windows.Forms.Panel()
        Me.PBoxCS = New System.Windows.Forms.PictureBox()
        Me.lblLiefKuerzel = New PureComponents.EntrySet.Controls.Label()
        Me.lblLiefID = New PureComponents.EntrySet.Controls.Label()
        Me.lblUeberschrift = New PureComponents.EntrySet.Controls.Label()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.Panellinks.SuspendLayout()
        Me.Paneloben.SuspendLayout()
        CType(Me.PBoxCS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLiefKuerzel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLiefID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblUeberschrift, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panellinks
        '
        Me.Panellinks.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panellinks.Controls.Add(Me.cmdFBDBView)
        Me.Panellinks.Controls.Add(Me.cmdWasserzeichen)
        Me.Panellinks.Controls.Add(Me.Divider2)
        Me.Panellinks.Controls.Add(Me.cmdKategorien)
        Me.Panellinks.Controls.Add(Me.cmdZubehoer)
        Me.Panellinks.Controls.Add(Me.cmdDokumente)
        Me.Panellinks.Controls.Add(Me.cmdBilder)
        Me.Panellinks.Controls.Add(Me.cmdFeldliste)
        Me.Panellinks.Controls.Add(Me.cmdAllgemein)
        Me.Panellinks.Controls.Add(Me.cmdPreise)
        Me.Panellinks.Controls.Add(Me.cmdDownload)
        Me.Panellinks.Controls.Add(Me.Divider1)
        Me.Panellinks.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panellinks.Location = New System.Drawing.Point(0, 50)
        Me.Panellinks.Name = "Panellinks"
        Me.Panellinks.Size = New System.Drawing.Size(192, 511)
        Me.Panellinks.TabIndex = 0
        '
        'cmdFBDBView
        '
        Me.cmdFBDBView.Image = My.Resources.Resources.database_add
        Me.cmdFBDBView.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdFBDBView.Location = New System.Drawing.Point(11, 399)
        Me.cmdFBDBView.Name = "cmdFBDBView"
        Me.cmdFBDBView.Size = New System.Drawing.Size(172, 32)
        Me.cmdFBDBView.TabIndex = 9
        Me.cmdFBDBView.Text = "DBView"
        Me.cmdFBDBView.UseVisualStyleBackColor = True
        '
        'cmdWasserzeichen
        '
        Me.cmdWasserzeichen.Image = My.Resources.Resources.picture_empty
        Me.cmdWasserzeichen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdWasserzeichen.Location = New System.Drawing.Point(11, 178)
        Me.cmdWasserzeichen.Name = "cmdWasserzeichen"
        Me.cmdWasserzeichen.Size = New System.Drawing.Size(172, 32)
        Me.cmdWasserzeichen.TabIndex = 4
        Me.cmdWasserzeichen.Text = "Wasserzeichen"
        Me.cmdWasserzeichen.UseVisualStyleBackColor = True
        '
        'Divider2
        '
        Me.Divider2.Location = New System.Drawing.Point(11, 50)
        Me.Divider2.Name = "Divider2"
        Me.Divider2.Size = New System.Drawing.Size(172, 8)
        Me.Divider2.Style = DividerStyle1
        Me.Divider2.TabIndex = 16
        Me.Divider2.TabStop = False
        '
        'cmdKategorien
        '
        Me.cmdKategorien.Image = My.Resources.Resources.feed
        Me.cmdKategorien.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdKategorien.Location = New System.Drawing.Point(11, 292)
        Me.cmdKategorien.Name = "cmdKategorien"
        Me.cmdKategorien.Size = New System.Drawing.Size(172, 32)
        Me.cmdKategorien.TabIndex = 7
        Me.cmdKategorien.Text = "Kategorien"
        Me.cmdKategorien.UseVisualStyleBackColor = True
        '
        'cmdZubehoer
        '
        Me.cmdZubehoer.Image = My.Resources.Resources.plugin
        Me.cmdZubehoer.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdZubehoer.Location = New System.Drawing.Point(11, 254)
        Me.cmdZubehoer.Name = "cmdZubehoer"
        Me.cmdZubehoer.Size = New System.Drawing.Size(172, 32)
        Me.cmdZubehoer.TabIndex = 6
        Me.cmdZubehoer.Text = "Zubehör"
        Me.cmdZubehoer.UseVisualStyleBackColor = True
        '
        'cmdDokumente
        '
        Me.cmdDokumente.Image = My.Resources.Resources.newspaper
        Me.cmdDokumente.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdDokumente.Location = New System.Drawing.Point(11, 216)
        Me.cmdDokumente.Name = "cmdDokumente"
        Me.cmdDokumente.Size = New System.Drawing.Size(172, 32)
        Me.cmdDokumente.TabIndex = 5
        Me.cmdDokumente.Text = "Dokumente"
        Me.cmdDokumente.UseVisualStyleBackColor = True
        '
        'cmdBilder
        '
        Me.cmdBilder.Image = My.Resources.Resources.photo
        Me.cmdBilder.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBilder.Location = New System.Drawing.Point(11, 140)
        Me.cmdBilder.Name = "cmdBilder"
        Me.cmdBilder.Size = New System.Drawing.Size(172, 32)
        Me.cmdBilder.TabIndex = 3
        Me.cmdBilder.Text = "Bilder"
        Me.cmdBilder.UseVisualStyleBackColor = True
        '
        'cmdFeldliste
        '
        Me.cmdFeldliste.Image = My.Resources.Resources.application_view_detail
        Me.cmdFeldliste.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdFeldliste.Location = New System.Drawing.Point(11, 64)
        Me.cmdFeldliste.Name = "cmdFeldliste"
        Me.cmdFeldliste.Size = New System.Drawing.Size(172, 32)
        Me.cmdFeldliste.TabIndex = 1
        Me.cmdFeldliste.Text = "Feldliste"
        Me.cmdFeldliste.UseVisualStyleBackColor = True
        '
        'cmdAllgemein
        '
        Me.cmdAllgemein.Image = My.Resources.Resources.magnifier
        Me.cmdAllgemein.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAllgemein.Location = New System.Drawing.Point(11, 12)
        Me.cmdAllgemein.Name = "cmdAllgemein"
        Me.cmdAllgemein.Size = New System.Drawing.Size(172, 32)
        Me.cmdAllgemein.TabIndex = 0
        Me.cmdAllgemein.Text = "Allgemein"
        Me.cmdAllgemein.UseVisualStyleBackColor = True
        '
        'cmdPreise
        '
        Me.cmdPreise.Image = My.Resources.Resources.calendar
        Me.cmdPreise.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdPreise.Location = New System.Drawing.Point(11, 102)
        Me.cmdPreise.Name = "cmdPreise"
        Me.cmdPreise.Size = New System.Drawing.Size(172, 32)
        Me.cmdPreise.TabIndex = 2
        Me.cmdPreise.Text = "Preise"
        Me.cmdPreise.UseVisualStyleBackColor = True
        '
        'cmdDownload
        '
        Me.cmdDownload.Image = My.Resources.Resources.world
        Me.cmdDownload.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdDownload.Location = New System.Drawing.Point(11, 344)
        Me.cmdDownload.Name = "cmdDownload"
        Me.cmdDownload.Size = New System.Drawing.Size(172, 32)
        Me.cmdDownload.TabIndex = 8
        Me.cmdDownload.Text = "Download"
        Me.cmdDownload.UseVisualStyleBackColor = True
        '
        'Divider1
        '
        Me.Divider1.Location = New System.Drawing.Point(11, 330)
        Me.Divider1.Name = "Divider1"
        Me.Divider1.Size = New System.Drawing.Size(172, 8)
        Me.Divider1.Style = DividerStyle2
        Me.Divider1.TabIndex = 8
        Me.Divider1.TabStop = False
        '
        'Paneloben
        '
        Me.Paneloben.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Paneloben.Controls.Add(Me.PBoxCS)
        Me.Paneloben.Controls.Add(Me.lblLiefKuerzel)
        Me.Paneloben.Controls.Add(Me.lblLiefID)
        Me.Paneloben.Controls.Add(Me.lblUeberschrift)
        Me.Paneloben.Controls.Add(Me.cmdExit)
        Me.Paneloben.Dock = System.Windows.Forms.DockStyle.Top
        Me.Paneloben.Location = New System.Drawing.Point(0, 0)
        Me.Paneloben.Name = "Paneloben"
        Me.Paneloben.Size = New System.Drawing.Size(784, 50)
        Me.Paneloben.TabIndex = 0
        '
        'PBoxCS
        '
        Me.PBoxCS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PBoxCS.Image = CType(resources.GetObject("PBoxCS.Image"), System.Drawing.Image)
        Me.PBoxCS.Location = New System.Drawing.Point(683, 4)
        Me.PBoxCS.Name = "PBoxCS"
        Me.PBoxCS.Size = New System.Drawing.Size(48, 41)
        Me.PBoxCS.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PBoxCS.TabIndex = 21
        Me.PBoxCS.TabStop = False
        '
        'lblLiefKuerzel
        '
        Me.lblLiefKuerzel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLiefKuerzel.BackColor = System.Drawing.Color.Transparent
        Me.lblLiefKuerzel.ForeColor = System.Drawing.Color.Black
        Me.lblLiefKuerzel.Location = New System.Drawing.Point(570, 10)
        Me.lblLiefKuerzel.Name = "lblLiefKuerzel"
        Me.lblLiefKuerzel.Size = New System.Drawing.Size(68, 28)
        LabelStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        LabelStyle1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLiefKuerzel.Style = LabelStyle1
        Me.lblLiefKuerzel.TabIndex = 4
        Me.lblLiefKuerzel.TabStop = False
        Me.lblLiefKuerzel.Text = "Kürzel"
        Me.lblLiefKuerzel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLiefID
        '
        Me.lblLiefID.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLiefID.BackColor = System.Drawing.Color.Transparent
        Me.lblLiefID.ForeColor = System.Drawing.Color.Black
        Me.lblLiefID.Location = New System.Drawing.Point(644, 10)
        Me.lblLiefID.Name = "lblLiefID"
        Me.lblLiefID.Size = New System.Drawing.Size(33, 28)
        LabelStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        LabelStyle2.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLiefID.Style = LabelStyle2
        Me.lblLiefID.TabIndex = 3
        Me.lblLiefID.TabStop = False
        Me.lblLiefID.Text = "ID"
        Me.lblLiefID.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblUeberschrift
        '
        Me.lblUeberschrift.BackColor = System.Drawing.Color.Transparent
        Me.lblUeberschrift.ForeColor = System.Drawing.Color.Black
        Me.lblUeberschrift.Location = New System.Drawing.Point(50, 16)
        Me.lblUeberschrift.Name = "lblUeberschrift"
        Me.lblUeberschrift.Size = New System.Drawing.Size(443, 28)
        LabelStyle3.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUeberschrift.Style = LabelStyle3
        Me.lblUeberschrift.TabIndex = 2
        Me.lblUeberschrift.TabStop = False
        Me.lblUeberschrift.Text = "Lieferanten Einstellungen:"
        Me.lblUeberschrift.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdExit
        '
        Me.cmdExit.Image = My.Resources.Resources.door_out
        Me.cmdExit.Location = New System.Drawing.Point(3, 3)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(41, 41)
        Me.cmdExit.TabIndex = 0
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'FrmEinstLieferanten
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.Controls.Add(Me.Panellinks)
        Me.Controls.Add(Me.Paneloben)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "FrmEinstLieferanten"
        Me.Text = "Lieferanten Einstellungen"
        Me.Panellinks.ResumeLayout(False)
        Me.Paneloben.ResumeLayout(False)
        CType(Me.PBoxCS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLiefKuerzel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLiefID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblUeberschrift, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panellinks As Panel
    Friend WithEvents Paneloben As Panel
    Friend WithEvents cmdExit As Button
    Friend WithEvents Divider1 As PureComponents.EntrySet.Controls.Divider
    Friend WithEvents lblUeberschrift As PureComponents.EntrySet.Controls.Label
    Friend WithEvents cmdDownload As Button
    Friend WithEvents lblLiefKuerzel As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblLiefID As PureComponents.EntrySet.Controls.Label
    Friend WithEvents cmdPreise As Button
    Friend WithEvents cmdAllgemein As Button
    Friend WithEvents cmdFeldliste As Button
    Friend WithEvents cmdBilder As Button
    Friend WithEvents cmdDokumente As Button
    Friend WithEvents cmdZubehoer As Button
    Friend WithEvents cmdKategorien As Button
    Friend WithEvents Divider2 As PureComponents.EntrySet.Controls.Divider
    Friend WithEvents cmdWasserzeichen As Button
    Friend WithEvents cmdFBDBView As Button
    Friend WithEvents PBoxCS As PictureBox
End Class
