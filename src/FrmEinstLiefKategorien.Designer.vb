<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEinstLiefKategorien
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblHinweis = New PureComponents.EntrySet.Controls.Label()
        Me.chkNoAbgleichKategorien = New PureComponents.EntrySet.Controls.CheckBox()
        Me.chkLokalDateiKategorienWieFeldliste = New PureComponents.EntrySet.Controls.CheckBox()
        Me.lblLokaldateiKategorien = New PureComponents.EntrySet.Controls.Label()
        Me.txtLokaldateiKategorien = New PureComponents.EntrySet.Controls.EditBox()
        Me.cmdLokaldateiKategorien = New PureComponents.EntrySet.Controls.Button()
        Me.lblLokaldateiKategorienTyp = New PureComponents.EntrySet.Controls.Label()
        Me.ComboLokaldateiKategorienTyp = New PureComponents.EntrySet.Controls.ComboBox()
        Me.lblLOKALDATEIKategorienTRENNER = New PureComponents.EntrySet.Controls.Label()
        Me.txtLOKALDATEIKategorienTRENNER = New PureComponents.EntrySet.Controls.EditBox()
        Me.chkLokaldateiKategorienHasHeader = New PureComponents.EntrySet.Controls.CheckBox()
        Me.lblLOKALDATEIKategorienQUOTE = New PureComponents.EntrySet.Controls.Label()
        Me.txtLOKALDATEIKategorienQUOTE = New PureComponents.EntrySet.Controls.EditBox()
        Me.lblLOKALDATEIKategorienCode = New PureComponents.EntrySet.Controls.Label()
        Me.ComboLOKALDATEIKategorienCode = New PureComponents.EntrySet.Controls.ComboBox()
        Me.lblLOKALDATEIKategorienVAR = New PureComponents.EntrySet.Controls.Label()
        Me.ComboLOKALDATEIKategorienVAR = New PureComponents.EntrySet.Controls.ComboBox()
        Me.cmdPreislisteVorschau = New PureComponents.EntrySet.Controls.Button()
        Me.lblswcatordernumber = New PureComponents.EntrySet.Controls.Label()
        Me.txtswcatordernumber = New System.Windows.Forms.TextBox()
        Me.chkKatNoUpdate = New PureComponents.EntrySet.Controls.CheckBox()
        Me.lblKatTreeTrenner = New PureComponents.EntrySet.Controls.Label()
        Me.txtKatTreeTrenner = New PureComponents.EntrySet.Controls.EditBox()
        Me.cmdShopKategorien = New PureComponents.EntrySet.Controls.Button()
        Me.lblVorschauLabel = New PureComponents.EntrySet.Controls.Label()
        Me.lblVorschau = New System.Windows.Forms.Label()
        Me.cmdFX_LL = New PureComponents.EntrySet.Controls.Button()
        Me.lblKategorieID = New PureComponents.EntrySet.Controls.Label()
        Me.lblKategoriebaum = New PureComponents.EntrySet.Controls.Label()
        Me.lblHilfe = New PureComponents.EntrySet.Controls.Label()
        Me.SuspendLayout()
        '
        'lblHinweis
        '
        Me.lblHinweis.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.lblHinweis.Location = New System.Drawing.Point(12, 12)
        Me.lblHinweis.Name = "lblHinweis"
        Me.lblHinweis.Size = New System.Drawing.Size(838, 44)
        Me.lblHinweis.Text = "Einstellungen für die lokale Datei für Kategorien dieses Lieferanten"
        '
        'chkNoAbgleichKategorien
        '
        Me.chkNoAbgleichKategorien.Location = New System.Drawing.Point(12, 66)
        Me.chkNoAbgleichKategorien.Name = "chkNoAbgleichKategorien"
        Me.chkNoAbgleichKategorien.Size = New System.Drawing.Size(380, 20)
        Me.chkNoAbgleichKategorien.TabIndex = 0
        Me.chkNoAbgleichKategorien.Text = "Grundsätzlich KEINE Kategorien von diesem Lieferant abgleichen"
        '
        'chkLokalDateiKategorienWieFeldliste
        '
        Me.chkLokalDateiKategorienWieFeldliste.Location = New System.Drawing.Point(400, 66)
        Me.chkLokalDateiKategorienWieFeldliste.Name = "chkLokalDateiKategorienWieFeldliste"
        Me.chkLokalDateiKategorienWieFeldliste.Size = New System.Drawing.Size(300, 20)
        Me.chkLokalDateiKategorienWieFeldliste.TabIndex = 1
        Me.chkLokalDateiKategorienWieFeldliste.Text = "Quelldateieinstellung identisch wie bei Feldliste"
        '
        'lblLokaldateiKategorien
        '
        Me.lblLokaldateiKategorien.Location = New System.Drawing.Point(12, 93)
        Me.lblLokaldateiKategorien.Name = "lblLokaldateiKategorien"
        Me.lblLokaldateiKategorien.Size = New System.Drawing.Size(170, 17)
        Me.lblLokaldateiKategorien.Text = "lokale Datei für Kategorien"
        '
        'txtLokaldateiKategorien
        '
        Me.txtLokaldateiKategorien.Location = New System.Drawing.Point(190, 90)
        Me.txtLokaldateiKategorien.Name = "txtLokaldateiKategorien"
        Me.txtLokaldateiKategorien.Size = New System.Drawing.Size(433, 20)
        Me.txtLokaldateiKategorien.TabIndex = 2
        '
        'cmdLokaldateiKategorien
        '
        Me.cmdLokaldateiKategorien.Location = New System.Drawing.Point(629, 90)
        Me.cmdLokaldateiKategorien.Name = "cmdLokaldateiKategorien"
        Me.cmdLokaldateiKategorien.Size = New System.Drawing.Size(20, 20)
        Me.cmdLokaldateiKategorien.TabIndex = 3
        Me.cmdLokaldateiKategorien.Text = "..."
        '
        'lblLokaldateiKategorienTyp
        '
        Me.lblLokaldateiKategorienTyp.Location = New System.Drawing.Point(12, 116)
        Me.lblLokaldateiKategorienTyp.Name = "lblLokaldateiKategorienTyp"
        Me.lblLokaldateiKategorienTyp.Size = New System.Drawing.Size(74, 18)
        Me.lblLokaldateiKategorienTyp.Text = "Dateityp"
        '
        'ComboLokaldateiKategorienTyp
        '
        Me.ComboLokaldateiKategorienTyp.Location = New System.Drawing.Point(12, 138)
        Me.ComboLokaldateiKategorienTyp.Name = "ComboLokaldateiKategorienTyp"
        Me.ComboLokaldateiKategorienTyp.Size = New System.Drawing.Size(74, 20)
        Me.ComboLokaldateiKategorienTyp.TabIndex = 4
        '
        'lblLOKALDATEIKategorienTRENNER
        '
        Me.lblLOKALDATEIKategorienTRENNER.Location = New System.Drawing.Point(92, 116)
        Me.lblLOKALDATEIKategorienTRENNER.Name = "lblLOKALDATEIKategorienTRENNER"
        Me.lblLOKALDATEIKategorienTRENNER.Size = New System.Drawing.Size(80, 18)
        Me.lblLOKALDATEIKategorienTRENNER.Text = "Spaltentrenner"
        '
        'txtLOKALDATEIKategorienTRENNER
        '
        Me.txtLOKALDATEIKategorienTRENNER.Location = New System.Drawing.Point(92, 138)
        Me.txtLOKALDATEIKategorienTRENNER.Name = "txtLOKALDATEIKategorienTRENNER"
        Me.txtLOKALDATEIKategorienTRENNER.Size = New System.Drawing.Size(80, 20)
        Me.txtLOKALDATEIKategorienTRENNER.TabIndex = 5
        '
        'chkLokaldateiKategorienHasHeader
        '
        Me.chkLokaldateiKategorienHasHeader.Location = New System.Drawing.Point(178, 138)
        Me.chkLokaldateiKategorienHasHeader.Name = "chkLokaldateiKategorienHasHeader"
        Me.chkLokaldateiKategorienHasHeader.Size = New System.Drawing.Size(82, 20)
        Me.chkLokaldateiKategorienHasHeader.TabIndex = 6
        Me.chkLokaldateiKategorienHasHeader.Text = "Kopfzeile?"
        '
        'lblLOKALDATEIKategorienQUOTE
        '
        Me.lblLOKALDATEIKategorienQUOTE.Location = New System.Drawing.Point(266, 116)
        Me.lblLOKALDATEIKategorienQUOTE.Name = "lblLOKALDATEIKategorienQUOTE"
        Me.lblLOKALDATEIKategorienQUOTE.Size = New System.Drawing.Size(90, 18)
        Me.lblLOKALDATEIKategorienQUOTE.Text = "Feldbegrenzung"
        '
        'txtLOKALDATEIKategorienQUOTE
        '
        Me.txtLOKALDATEIKategorienQUOTE.Location = New System.Drawing.Point(266, 138)
        Me.txtLOKALDATEIKategorienQUOTE.Name = "txtLOKALDATEIKategorienQUOTE"
        Me.txtLOKALDATEIKategorienQUOTE.Size = New System.Drawing.Size(90, 20)
        Me.txtLOKALDATEIKategorienQUOTE.TabIndex = 7
        '
        'lblLOKALDATEIKategorienCode
        '
        Me.lblLOKALDATEIKategorienCode.Location = New System.Drawing.Point(362, 116)
        Me.lblLOKALDATEIKategorienCode.Name = "lblLOKALDATEIKategorienCode"
        Me.lblLOKALDATEIKategorienCode.Size = New System.Drawing.Size(102, 18)
        Me.lblLOKALDATEIKategorienCode.Text = "Codierung"
        '
        'ComboLOKALDATEIKategorienCode
        '
        Me.ComboLOKALDATEIKategorienCode.Location = New System.Drawing.Point(362, 138)
        Me.ComboLOKALDATEIKategorienCode.Name = "ComboLOKALDATEIKategorienCode"
        Me.ComboLOKALDATEIKategorienCode.Size = New System.Drawing.Size(102, 20)
        Me.ComboLOKALDATEIKategorienCode.TabIndex = 8
        '
        'lblLOKALDATEIKategorienVAR
        '
        Me.lblLOKALDATEIKategorienVAR.Location = New System.Drawing.Point(470, 116)
        Me.lblLOKALDATEIKategorienVAR.Name = "lblLOKALDATEIKategorienVAR"
        Me.lblLOKALDATEIKategorienVAR.Size = New System.Drawing.Size(72, 18)
        Me.lblLOKALDATEIKategorienVAR.Text = "Variante"
        '
        'ComboLOKALDATEIKategorienVAR
        '
        Me.ComboLOKALDATEIKategorienVAR.Items.Add("Var 1")
        Me.ComboLOKALDATEIKategorienVAR.Items.Add("Var 2")
        Me.ComboLOKALDATEIKategorienVAR.Location = New System.Drawing.Point(470, 138)
        Me.ComboLOKALDATEIKategorienVAR.Name = "ComboLOKALDATEIKategorienVAR"
        Me.ComboLOKALDATEIKategorienVAR.Size = New System.Drawing.Size(72, 20)
        Me.ComboLOKALDATEIKategorienVAR.TabIndex = 9
        '
        'cmdPreislisteVorschau
        '
        Me.cmdPreislisteVorschau.Image = My.Resources.Resources.monitor
        Me.cmdPreislisteVorschau.Location = New System.Drawing.Point(560, 138)
        Me.cmdPreislisteVorschau.Name = "cmdPreislisteVorschau"
        Me.cmdPreislisteVorschau.Size = New System.Drawing.Size(89, 20)
        Me.cmdPreislisteVorschau.TabIndex = 10
        Me.cmdPreislisteVorschau.Text = "Vorschau"
        Me.cmdPreislisteVorschau.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblswcatordernumber
        '
        Me.lblswcatordernumber.Location = New System.Drawing.Point(12, 175)
        Me.lblswcatordernumber.Name = "lblswcatordernumber"
        Me.lblswcatordernumber.Size = New System.Drawing.Size(250, 18)
        Me.lblswcatordernumber.Text = "Referenzfeld für Ordernumber (Bestellnummer)"
        '
        'txtswcatordernumber
        '
        Me.txtswcatordernumber.AllowDrop = True
        Me.txtswcatordernumber.Location = New System.Drawing.Point(270, 172)
        Me.txtswcatordernumber.Name = "txtswcatordernumber"
        Me.txtswcatordernumber.Size = New System.Drawing.Size(220, 20)
        Me.txtswcatordernumber.TabIndex = 11
        Me.txtswcatordernumber.Tag = "indirekt"
        '
        'chkKatNoUpdate
        '
        Me.chkKatNoUpdate.Location = New System.Drawing.Point(12, 200)
        Me.chkKatNoUpdate.Name = "chkKatNoUpdate"
        Me.chkKatNoUpdate.Size = New System.Drawing.Size(390, 20)
        Me.chkKatNoUpdate.TabIndex = 12
        Me.chkKatNoUpdate.Text = "Kategorien bei Artikeländerungen niemals aktualisieren"
        '
        'lblKatTreeTrenner
        '
        Me.lblKatTreeTrenner.Location = New System.Drawing.Point(12, 229)
        Me.lblKatTreeTrenner.Name = "lblKatTreeTrenner"
        Me.lblKatTreeTrenner.Size = New System.Drawing.Size(250, 18)
        Me.lblKatTreeTrenner.Text = "Trennzeichen der Ebenen im Kategoriebaum"
        '
        'txtKatTreeTrenner
        '
        Me.txtKatTreeTrenner.Location = New System.Drawing.Point(270, 226)
        Me.txtKatTreeTrenner.Name = "txtKatTreeTrenner"
        Me.txtKatTreeTrenner.Size = New System.Drawing.Size(40, 20)
        Me.txtKatTreeTrenner.TabIndex = 13
        '
        'cmdShopKategorien
        '
        Me.cmdShopKategorien.Location = New System.Drawing.Point(480, 222)
        Me.cmdShopKategorien.Name = "cmdShopKategorien"
        Me.cmdShopKategorien.Size = New System.Drawing.Size(169, 26)
        Me.cmdShopKategorien.TabIndex = 14
        Me.cmdShopKategorien.Text = "Kategorien im Shop"
        '
        'lblVorschauLabel
        '
        Me.lblVorschauLabel.Location = New System.Drawing.Point(12, 266)
        Me.lblVorschauLabel.Name = "lblVorschauLabel"
        Me.lblVorschauLabel.Size = New System.Drawing.Size(62, 20)
        Me.lblVorschauLabel.Text = "Vorschau"
        '
        'lblVorschau
        '
        Me.lblVorschau.BackColor = System.Drawing.Color.LightPink
        Me.lblVorschau.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblVorschau.Location = New System.Drawing.Point(80, 262)
        Me.lblVorschau.Name = "lblVorschau"
        Me.lblVorschau.Size = New System.Drawing.Size(508, 22)
        Me.lblVorschau.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdFX_LL
        '
        Me.cmdFX_LL.Image = My.Resources.Resources.FunctionHS
        Me.cmdFX_LL.Location = New System.Drawing.Point(596, 258)
        Me.cmdFX_LL.Name = "cmdFX_LL"
        Me.cmdFX_LL.Size = New System.Drawing.Size(53, 29)
        Me.cmdFX_LL.TabIndex = 15
        '
        'lblKategorieID
        '
        Me.lblKategorieID.Location = New System.Drawing.Point(100, 300)
        Me.lblKategorieID.Name = "lblKategorieID"
        Me.lblKategorieID.Size = New System.Drawing.Size(200, 18)
        Me.lblKategorieID.Text = "Kategorie-ID im Shop"
        '
        'lblKategoriebaum
        '
        Me.lblKategoriebaum.Location = New System.Drawing.Point(310, 300)
        Me.lblKategoriebaum.Name = "lblKategoriebaum"
        Me.lblKategoriebaum.Size = New System.Drawing.Size(339, 18)
        Me.lblKategoriebaum.Text = "oder Kategoriebaum (Pfad ab der obersten Kategorie)"
        '
        'lblHilfe
        '
        Me.lblHilfe.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.lblHilfe.Location = New System.Drawing.Point(660, 90)
        Me.lblHilfe.Name = "lblHilfe"
        Me.lblHilfe.Size = New System.Drawing.Size(190, 388)
        Me.lblHilfe.Text = "Hilfe..."
        '
        'Kategorie 1 bis 6: Bezeichnung, ID-Formel swcatID<n>, Pfad-Formel swcattree<n>
        '
        For i As Integer = 1 To 6
            Dim Zeile As Integer = 322 + (i - 1) * 26
            Dim lbl As New PureComponents.EntrySet.Controls.Label With {.Name = "lblKategorie" & i, .Text = "Kategorie " & i,
                .Location = New System.Drawing.Point(12, Zeile + 3), .Size = New System.Drawing.Size(80, 18)}
            Dim txtID As New System.Windows.Forms.TextBox With {.Name = "txtswcatID" & i, .Tag = "indirekt", .AllowDrop = True,
                .Location = New System.Drawing.Point(100, Zeile), .Size = New System.Drawing.Size(200, 20), .TabIndex = 14 + 2 * i}
            Dim txtPfad As New System.Windows.Forms.TextBox With {.Name = "txtswcattree" & i, .Tag = "indirekt", .AllowDrop = True,
                .Location = New System.Drawing.Point(310, Zeile), .Size = New System.Drawing.Size(339, 20), .TabIndex = 15 + 2 * i}
            Me.Controls.Add(lbl)
            Me.Controls.Add(txtID)
            Me.Controls.Add(txtPfad)
        Next
        '
        'FrmEinstLiefKategorien
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(864, 500)
        Me.Controls.Add(Me.lblHinweis)
        Me.Controls.Add(Me.chkNoAbgleichKategorien)
        Me.Controls.Add(Me.chkLokalDateiKategorienWieFeldliste)
        Me.Controls.Add(Me.lblLokaldateiKategorien)
        Me.Controls.Add(Me.txtLokaldateiKategorien)
        Me.Controls.Add(Me.cmdLokaldateiKategorien)
        Me.Controls.Add(Me.lblLokaldateiKategorienTyp)
        Me.Controls.Add(Me.ComboLokaldateiKategorienTyp)
        Me.Controls.Add(Me.lblLOKALDATEIKategorienTRENNER)
        Me.Controls.Add(Me.txtLOKALDATEIKategorienTRENNER)
        Me.Controls.Add(Me.chkLokaldateiKategorienHasHeader)
        Me.Controls.Add(Me.lblLOKALDATEIKategorienQUOTE)
        Me.Controls.Add(Me.txtLOKALDATEIKategorienQUOTE)
        Me.Controls.Add(Me.lblLOKALDATEIKategorienCode)
        Me.Controls.Add(Me.ComboLOKALDATEIKategorienCode)
        Me.Controls.Add(Me.lblLOKALDATEIKategorienVAR)
        Me.Controls.Add(Me.ComboLOKALDATEIKategorienVAR)
        Me.Controls.Add(Me.cmdPreislisteVorschau)
        Me.Controls.Add(Me.lblswcatordernumber)
        Me.Controls.Add(Me.txtswcatordernumber)
        Me.Controls.Add(Me.chkKatNoUpdate)
        Me.Controls.Add(Me.lblKatTreeTrenner)
        Me.Controls.Add(Me.txtKatTreeTrenner)
        Me.Controls.Add(Me.cmdShopKategorien)
        Me.Controls.Add(Me.lblVorschauLabel)
        Me.Controls.Add(Me.lblVorschau)
        Me.Controls.Add(Me.cmdFX_LL)
        Me.Controls.Add(Me.lblKategorieID)
        Me.Controls.Add(Me.lblKategoriebaum)
        Me.Controls.Add(Me.lblHilfe)
        Me.Name = "FrmEinstLiefKategorien"
        Me.Text = "Lieferant - Kategorien"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblHinweis As PureComponents.EntrySet.Controls.Label
    Friend WithEvents chkNoAbgleichKategorien As PureComponents.EntrySet.Controls.CheckBox
    Friend WithEvents chkLokalDateiKategorienWieFeldliste As PureComponents.EntrySet.Controls.CheckBox
    Friend WithEvents lblLokaldateiKategorien As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtLokaldateiKategorien As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents cmdLokaldateiKategorien As PureComponents.EntrySet.Controls.Button
    Friend WithEvents lblLokaldateiKategorienTyp As PureComponents.EntrySet.Controls.Label
    Friend WithEvents ComboLokaldateiKategorienTyp As PureComponents.EntrySet.Controls.ComboBox
    Friend WithEvents lblLOKALDATEIKategorienTRENNER As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtLOKALDATEIKategorienTRENNER As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents chkLokaldateiKategorienHasHeader As PureComponents.EntrySet.Controls.CheckBox
    Friend WithEvents lblLOKALDATEIKategorienQUOTE As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtLOKALDATEIKategorienQUOTE As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents lblLOKALDATEIKategorienCode As PureComponents.EntrySet.Controls.Label
    Friend WithEvents ComboLOKALDATEIKategorienCode As PureComponents.EntrySet.Controls.ComboBox
    Friend WithEvents lblLOKALDATEIKategorienVAR As PureComponents.EntrySet.Controls.Label
    Friend WithEvents ComboLOKALDATEIKategorienVAR As PureComponents.EntrySet.Controls.ComboBox
    Friend WithEvents cmdPreislisteVorschau As PureComponents.EntrySet.Controls.Button
    Friend WithEvents lblswcatordernumber As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtswcatordernumber As System.Windows.Forms.TextBox
    Friend WithEvents chkKatNoUpdate As PureComponents.EntrySet.Controls.CheckBox
    Friend WithEvents lblKatTreeTrenner As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtKatTreeTrenner As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents cmdShopKategorien As PureComponents.EntrySet.Controls.Button
    Friend WithEvents lblVorschauLabel As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblVorschau As System.Windows.Forms.Label
    Friend WithEvents cmdFX_LL As PureComponents.EntrySet.Controls.Button
    Friend WithEvents lblKategorieID As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblKategoriebaum As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblHilfe As PureComponents.EntrySet.Controls.Label
End Class
