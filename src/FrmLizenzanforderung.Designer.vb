<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLizenzanforderung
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
        Dim LabelStyle1 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle2 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLizenzanforderung))
        Dim DividerStyle1 As PureComponents.EntrySet.Controls.DividerStyle = New PureComponents.EntrySet.Controls.DividerStyle()
        Dim LabelStyle3 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle4 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle5 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle6 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle7 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle8 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle9 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle10 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim LabelStyle11 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Me.txtLizenz = New System.Windows.Forms.TextBox()
        Me.lblLizenzdaten = New PureComponents.EntrySet.Controls.Label()
        Me.lblComputerCode = New PureComponents.EntrySet.Controls.Label()
        Me.txtHash = New PureComponents.EntrySet.Controls.EditBox()
        Me.Divider = New PureComponents.EntrySet.Controls.Divider()
        Me.RadLizenzMonat = New System.Windows.Forms.RadioButton()
        Me.RadLizenzJahr = New System.Windows.Forms.RadioButton()
        Me.LinkLblPreise = New System.Windows.Forms.LinkLabel()
        Me.cmdLizenzAnfordern = New PureComponents.EntrySet.Controls.Button()
        Me.cmdLizenzordnerOeffnen = New PureComponents.EntrySet.Controls.Button()
        Me.lblHinweis = New PureComponents.EntrySet.Controls.Label()
        Me.lblLizenzFirma = New PureComponents.EntrySet.Controls.Label()
        Me.lblLizenzVorname = New PureComponents.EntrySet.Controls.Label()
        Me.lblLizenzNachname = New PureComponents.EntrySet.Controls.Label()
        Me.lblLizenzStrasse = New PureComponents.EntrySet.Controls.Label()
        Me.lblLizenzPLZ = New PureComponents.EntrySet.Controls.Label()
        Me.lblLizenzOrt = New PureComponents.EntrySet.Controls.Label()
        Me.lblLizenzEmailAdresse = New PureComponents.EntrySet.Controls.Label()
        Me.txtLizenzFirma = New PureComponents.EntrySet.Controls.EditBox()
        Me.txtLizenzVorname = New PureComponents.EntrySet.Controls.EditBox()
        Me.txtLizenzNachname = New PureComponents.EntrySet.Controls.EditBox()
        Me.txtLizenzStrasse = New PureComponents.EntrySet.Controls.EditBox()
        Me.txtLizenzPLZ = New PureComponents.EntrySet.Controls.EditBox()
        Me.txtLizenzOrt = New PureComponents.EntrySet.Controls.EditBox()
        Me.txtLizenzEmailAdresse = New PureComponents.EntrySet.Controls.EditBox()
        Me.txtLizenzShopadresse = New PureComponents.EntrySet.Controls.EditBox()
        Me.lblLizenzShopadresse = New PureComponents.EntrySet.Controls.Label()
        CType(Me.lblLizenzdaten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblComputerCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHash, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdLizenzAnfordern, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdLizenzordnerOeffnen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblHinweis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLizenzFirma, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLizenzVorname, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLizenzNachname, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLizenzStrasse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLizenzPLZ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLizenzOrt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLizenzEmailAdresse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLizenzFirma, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLizenzVorname, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLizenzNachname, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLizenzStrasse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLizenzPLZ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLizenzOrt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLizenzEmailAdresse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLizenzShopadresse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLizenzShopadresse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtLizenz
        '
        Me.txtLizenz.Location = New System.Drawing.Point(12, 38)
        Me.txtLizenz.Multiline = True
        Me.txtLizenz.Name = "txtLizenz"
        Me.txtLizenz.Size = New System.Drawing.Size(390, 120)
        Me.txtLizenz.TabIndex = 0
        Me.txtLizenz.Tag = "indirekt"
        '
        'lblLizenzdaten
        '
        Me.lblLizenzdaten.BackColor = System.Drawing.Color.Transparent
        Me.lblLizenzdaten.ForeColor = System.Drawing.Color.Black
        Me.lblLizenzdaten.Location = New System.Drawing.Point(12, 12)
        Me.lblLizenzdaten.Name = "lblLizenzdaten"
        Me.lblLizenzdaten.Size = New System.Drawing.Size(120, 20)
        LabelStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLizenzdaten.Style = LabelStyle1
        Me.lblLizenzdaten.TabIndex = 1
        Me.lblLizenzdaten.TabStop = False
        Me.lblLizenzdaten.Text = "Aktuelle Lizenzdaten"
        '
        'lblComputerCode
        '
        Me.lblComputerCode.BackColor = System.Drawing.Color.Transparent
        Me.lblComputerCode.ForeColor = System.Drawing.Color.Black
        Me.lblComputerCode.Location = New System.Drawing.Point(424, 12)
        Me.lblComputerCode.Name = "lblComputerCode"
        Me.lblComputerCode.Size = New System.Drawing.Size(183, 18)
        LabelStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComputerCode.Style = LabelStyle2
        Me.lblComputerCode.TabIndex = 2
        Me.lblComputerCode.TabStop = False
        Me.lblComputerCode.Text = "ComputerCode"
        '
        'txtHash
        '
        Me.txtHash.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtHash.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtHash.Description = Nothing
        Me.txtHash.HintText = ""
        Me.txtHash.Location = New System.Drawing.Point(424, 40)
        Me.txtHash.Multiline = True
        Me.txtHash.Name = "txtHash"
        Me.txtHash.ScreenTip = CType(resources.GetObject("txtHash.ScreenTip"), PureComponents.EntrySet.Controls.ScreenTip)
        Me.txtHash.Size = New System.Drawing.Size(390, 38)
        Me.txtHash.TabIndex = 2
        Me.txtHash.Tag = "indirekt"
        '
        'Divider
        '
        Me.Divider.Location = New System.Drawing.Point(408, 2)
        Me.Divider.Name = "Divider"
        Me.Divider.Orientation = PureComponents.EntrySet.Controls.DividerOrientation.Vertical
        Me.Divider.Size = New System.Drawing.Size(10, 383)
        Me.Divider.Style = DividerStyle1
        Me.Divider.TabIndex = 4
        Me.Divider.TabStop = False
        '
        'RadLizenzMonat
        '
        Me.RadLizenzMonat.Location = New System.Drawing.Point(424, 366)
        Me.RadLizenzMonat.Name = "RadLizenzMonat"
        Me.RadLizenzMonat.Size = New System.Drawing.Size(384, 35)
        Me.RadLizenzMonat.TabIndex = 11
        Me.RadLizenzMonat.Text = "kostenlose Lizenz mit 1 Monat Laufzeit anfordern  - nur 1x je Domänenname möglich," & _
    " max. 300 Artikel"
        Me.RadLizenzMonat.UseVisualStyleBackColor = True
        '
        'RadLizenzJahr
        '
        Me.RadLizenzJahr.AutoSize = True
        Me.RadLizenzJahr.Location = New System.Drawing.Point(424, 407)
        Me.RadLizenzJahr.Name = "RadLizenzJahr"
        Me.RadLizenzJahr.Size = New System.Drawing.Size(281, 17)
        Me.RadLizenzJahr.TabIndex = 12
        Me.RadLizenzJahr.Text = "kostenpflichtige Lizenz mit 1 Jahr Laufzeit anfordern (*)"
        Me.RadLizenzJahr.UseVisualStyleBackColor = True
        '
        'LinkLblPreise
        '
        Me.LinkLblPreise.LinkArea = New System.Windows.Forms.LinkArea(48, 79)
        Me.LinkLblPreise.Location = New System.Drawing.Point(569, 430)
        Me.LinkLblPreise.Name = "LinkLblPreise"
        Me.LinkLblPreise.Size = New System.Drawing.Size(245, 41)
        Me.LinkLblPreise.TabIndex = 14
        Me.LinkLblPreise.TabStop = True
        Me.LinkLblPreise.Text = "Die Preise entnehmen Sie bitte der Homepage von Allerex Hard- && Software GmbH"
        Me.LinkLblPreise.UseCompatibleTextRendering = True
        '
        'cmdLizenzAnfordern
        '
        Me.cmdLizenzAnfordern.Description = Nothing
        Me.cmdLizenzAnfordern.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdLizenzAnfordern.Image = My.Resources.Resources.key
        Me.cmdLizenzAnfordern.Location = New System.Drawing.Point(424, 430)
        Me.cmdLizenzAnfordern.Name = "cmdLizenzAnfordern"
        Me.cmdLizenzAnfordern.Size = New System.Drawing.Size(139, 35)
        Me.cmdLizenzAnfordern.TabIndex = 13
        Me.cmdLizenzAnfordern.Text = "Lizenz anfordern"
        '
        'cmdLizenzordnerOeffnen
        '
        Me.cmdLizenzordnerOeffnen.Description = Nothing
        Me.cmdLizenzordnerOeffnen.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdLizenzordnerOeffnen.Image = My.Resources.Resources.folder_star
        Me.cmdLizenzordnerOeffnen.Location = New System.Drawing.Point(12, 164)
        Me.cmdLizenzordnerOeffnen.Name = "cmdLizenzordnerOeffnen"
        Me.cmdLizenzordnerOeffnen.Size = New System.Drawing.Size(139, 35)
        Me.cmdLizenzordnerOeffnen.TabIndex = 1
        Me.cmdLizenzordnerOeffnen.Text = "Lizenzordner öffnen"
        Me.cmdLizenzordnerOeffnen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHinweis
        '
        Me.lblHinweis.BackColor = System.Drawing.Color.Transparent
        Me.lblHinweis.ForeColor = System.Drawing.Color.Black
        Me.lblHinweis.Location = New System.Drawing.Point(12, 205)
        Me.lblHinweis.Name = "lblHinweis"
        Me.lblHinweis.Size = New System.Drawing.Size(390, 180)
        LabelStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        LabelStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHinweis.Style = LabelStyle3
        Me.lblHinweis.TabIndex = 9
        Me.lblHinweis.TabStop = False
        Me.lblHinweis.Text = "lblHinweis"
        '
        'lblLizenzFirma
        '
        Me.lblLizenzFirma.BackColor = System.Drawing.Color.Transparent
        Me.lblLizenzFirma.ForeColor = System.Drawing.Color.Black
        Me.lblLizenzFirma.Location = New System.Drawing.Point(424, 84)
        Me.lblLizenzFirma.Name = "lblLizenzFirma"
        Me.lblLizenzFirma.Size = New System.Drawing.Size(90, 20)
        LabelStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLizenzFirma.Style = LabelStyle4
        Me.lblLizenzFirma.TabIndex = 10
        Me.lblLizenzFirma.TabStop = False
        Me.lblLizenzFirma.Text = "Firma"
        Me.lblLizenzFirma.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLizenzVorname
        '
        Me.lblLizenzVorname.BackColor = System.Drawing.Color.Transparent
        Me.lblLizenzVorname.ForeColor = System.Drawing.Color.Black
        Me.lblLizenzVorname.Location = New System.Drawing.Point(424, 110)
        Me.lblLizenzVorname.Name = "lblLizenzVorname"
        Me.lblLizenzVorname.Size = New System.Drawing.Size(90, 20)
        LabelStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLizenzVorname.Style = LabelStyle5
        Me.lblLizenzVorname.TabIndex = 11
        Me.lblLizenzVorname.TabStop = False
        Me.lblLizenzVorname.Text = "Vorname"
        Me.lblLizenzVorname.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLizenzNachname
        '
        Me.lblLizenzNachname.BackColor = System.Drawing.Color.Transparent
        Me.lblLizenzNachname.ForeColor = System.Drawing.Color.Black
        Me.lblLizenzNachname.Location = New System.Drawing.Point(424, 136)
        Me.lblLizenzNachname.Name = "lblLizenzNachname"
        Me.lblLizenzNachname.Size = New System.Drawing.Size(90, 20)
        LabelStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLizenzNachname.Style = LabelStyle6
        Me.lblLizenzNachname.TabIndex = 12
        Me.lblLizenzNachname.TabStop = False
        Me.lblLizenzNachname.Text = "Nachname"
        Me.lblLizenzNachname.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLizenzStrasse
        '
        Me.lblLizenzStrasse.BackColor = System.Drawing.Color.Transparent
        Me.lblLizenzStrasse.ForeColor = System.Drawing.Color.Black
        Me.lblLizenzStrasse.Location = New System.Drawing.Point(424, 162)
        Me.lblLizenzStrasse.Name = "lblLizenzStrasse"
        Me.lblLizenzStrasse.Size = New System.Drawing.Size(90, 20)
        LabelStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLizenzStrasse.Style = LabelStyle7
        Me.lblLizenzStrasse.TabIndex = 13
        Me.lblLizenzStrasse.TabStop = False
        Me.lblLizenzStrasse.Text = "Strasse"
        Me.lblLizenzStrasse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLizenzPLZ
        '
        Me.lblLizenzPLZ.BackColor = System.Drawing.Color.Transparent
        Me.lblLizenzPLZ.ForeColor = System.Drawing.Color.Black
        Me.lblLizenzPLZ.Location = New System.Drawing.Point(424, 188)
        Me.lblLizenzPLZ.Name = "lblLizenzPLZ"
        Me.lblLizenzPLZ.Size = New System.Drawing.Size(90, 20)
        LabelStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLizenzPLZ.Style = LabelStyle8
        Me.lblLizenzPLZ.TabIndex = 14
        Me.lblLizenzPLZ.TabStop = False
        Me.lblLizenzPLZ.Text = "PLZ"
        Me.lblLizenzPLZ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLizenzOrt
        '
        Me.lblLizenzOrt.BackColor = System.Drawing.Color.Transparent
        Me.lblLizenzOrt.ForeColor = System.Drawing.Color.Black
        Me.lblLizenzOrt.Location = New System.Drawing.Point(424, 214)
        Me.lblLizenzOrt.Name = "lblLizenzOrt"
        Me.lblLizenzOrt.Size = New System.Drawing.Size(90, 20)
        LabelStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLizenzOrt.Style = LabelStyle9
        Me.lblLizenzOrt.TabIndex = 15
        Me.lblLizenzOrt.TabStop = False
        Me.lblLizenzOrt.Text = "Ort"
        Me.lblLizenzOrt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLizenzEmailAdresse
        '
        Me.lblLizenzEmailAdresse.BackColor = System.Drawing.Color.Transparent
        Me.lblLizenzEmailAdresse.ForeColor = System.Drawing.Color.Black
        Me.lblLizenzEmailAdresse.Location = New System.Drawing.Point(424, 240)
        Me.lblLizenzEmailAdresse.Name = "lblLizenzEmailAdresse"
        Me.lblLizenzEmailAdresse.Size = New System.Drawing.Size(90, 20)
        LabelStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLizenzEmailAdresse.Style = LabelStyle10
        Me.lblLizenzEmailAdresse.TabIndex = 16
        Me.lblLizenzEmailAdresse.TabStop = False
        Me.lblLizenzEmailAdresse.Text = "E-Mail Adresse"
        Me.lblLizenzEmailAdresse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLizenzFirma
        '
        Me.txtLizenzFirma.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtLizenzFirma.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtLizenzFirma.Description = Nothing
        Me.txtLizenzFirma.HintText = ""
        Me.txtLizenzFirma.Location = New System.Drawing.Point(520, 84)
        Me.txtLizenzFirma.Name = "txtLizenzFirma"
        Me.txtLizenzFirma.ScreenTip = CType(resources.GetObject("txtLizenzFirma.ScreenTip"), PureComponents.EntrySet.Controls.ScreenTip)
        Me.txtLizenzFirma.Size = New System.Drawing.Size(294, 20)
        Me.txtLizenzFirma.TabIndex = 3
        '
        'txtLizenzVorname
        '
        Me.txtLizenzVorname.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtLizenzVorname.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtLizenzVorname.Description = Nothing
        Me.txtLizenzVorname.HintText = ""
        Me.txtLizenzVorname.Location = New System.Drawing.Point(520, 109)
        Me.txtLizenzVorname.Name = "txtLizenzVorname"
        Me.txtLizenzVorname.ScreenTip = CType(resources.GetObject("txtLizenzVorname.ScreenTip"), PureComponents.EntrySet.Controls.ScreenTip)
        Me.txtLizenzVorname.Size = New System.Drawing.Size(294, 20)
        Me.txtLizenzVorname.TabIndex = 4
        '
        'txtLizenzNachname
        '
        Me.txtLizenzNachname.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtLizenzNachname.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtLizenzNachname.Description = Nothing
        Me.txtLizenzNachname.HintText = ""
        Me.txtLizenzNachname.Location = New System.Drawing.Point(520, 135)
        Me.txtLizenzNachname.Name = "txtLizenzNachname"
        Me.txtLizenzNachname.ScreenTip = CType(resources.GetObject("txtLizenzNachname.ScreenTip"), PureComponents.EntrySet.Controls.ScreenTip)
        Me.txtLizenzNachname.Size = New System.Drawing.Size(294, 20)
        Me.txtLizenzNachname.TabIndex = 5
        '
        'txtLizenzStrasse
        '
        Me.txtLizenzStrasse.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtLizenzStrasse.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtLizenzStrasse.Description = Nothing
        Me.txtLizenzStrasse.HintText = ""
        Me.txtLizenzStrasse.Location = New System.Drawing.Point(520, 161)
        Me.txtLizenzStrasse.Name = "txtLizenzStrasse"
        Me.txtLizenzStrasse.ScreenTip = CType(resources.GetObject("txtLizenzStrasse.ScreenTip"), PureComponents.EntrySet.Controls.ScreenTip)
        Me.txtLizenzStrasse.Size = New System.Drawing.Size(294, 20)
        Me.txtLizenzStrasse.TabIndex = 6
        '
        'txtLizenzPLZ
        '
        Me.txtLizenzPLZ.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtLizenzPLZ.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtLizenzPLZ.Description = Nothing
        Me.txtLizenzPLZ.HintText = ""
        Me.txtLizenzPLZ.Location = New System.Drawing.Point(520, 187)
        Me.txtLizenzPLZ.Name = "txtLizenzPLZ"
        Me.txtLizenzPLZ.ScreenTip = CType(resources.GetObject("txtLizenzPLZ.ScreenTip"), PureComponents.EntrySet.Controls.ScreenTip)
        Me.txtLizenzPLZ.Size = New System.Drawing.Size(294, 20)
        Me.txtLizenzPLZ.TabIndex = 7
        '
        'txtLizenzOrt
        '
        Me.txtLizenzOrt.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtLizenzOrt.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtLizenzOrt.Description = Nothing
        Me.txtLizenzOrt.HintText = ""
        Me.txtLizenzOrt.Location = New System.Drawing.Point(520, 213)
        Me.txtLizenzOrt.Name = "txtLizenzOrt"
        Me.txtLizenzOrt.ScreenTip = CType(resources.GetObject("txtLizenzOrt.ScreenTip"), PureComponents.EntrySet.Controls.ScreenTip)
        Me.txtLizenzOrt.Size = New System.Drawing.Size(294, 20)
        Me.txtLizenzOrt.TabIndex = 8
        '
        'txtLizenzEmailAdresse
        '
        Me.txtLizenzEmailAdresse.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtLizenzEmailAdresse.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtLizenzEmailAdresse.Description = Nothing
        Me.txtLizenzEmailAdresse.HintText = ""
        Me.txtLizenzEmailAdresse.Location = New System.Drawing.Point(520, 240)
        Me.txtLizenzEmailAdresse.Name = "txtLizenzEmailAdresse"
        Me.txtLizenzEmailAdresse.ScreenTip = CType(resources.GetObject("txtLizenzEmailAdresse.ScreenTip"), PureComponents.EntrySet.Controls.ScreenTip)
        Me.txtLizenzEmailAdresse.Size = New System.Drawing.Size(294, 20)
        Me.txtLizenzEmailAdresse.TabIndex = 9
        '
        'txtLizenzShopadresse
        '
        Me.txtLizenzShopadresse.AcceptsReturn = True
        Me.txtLizenzShopadresse.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtLizenzShopadresse.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtLizenzShopadresse.Description = Nothing
        Me.txtLizenzShopadresse.HintText = ""
        Me.txtLizenzShopadresse.Location = New System.Drawing.Point(424, 292)
        Me.txtLizenzShopadresse.Multiline = True
        Me.txtLizenzShopadresse.Name = "txtLizenzShopadresse"
        Me.txtLizenzShopadresse.ScreenTip = CType(resources.GetObject("txtLizenzShopadresse.ScreenTip"), PureComponents.EntrySet.Controls.ScreenTip)
        Me.txtLizenzShopadresse.Size = New System.Drawing.Size(390, 68)
        Me.txtLizenzShopadresse.TabIndex = 10
        '
        'lblLizenzShopadresse
        '
        Me.lblLizenzShopadresse.BackColor = System.Drawing.Color.Transparent
        Me.lblLizenzShopadresse.ForeColor = System.Drawing.Color.Black
        Me.lblLizenzShopadresse.Location = New System.Drawing.Point(424, 266)
        Me.lblLizenzShopadresse.Name = "lblLizenzShopadresse"
        Me.lblLizenzShopadresse.Size = New System.Drawing.Size(390, 20)
        LabelStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLizenzShopadresse.Style = LabelStyle11
        Me.lblLizenzShopadresse.TabIndex = 24
        Me.lblLizenzShopadresse.TabStop = False
        Me.lblLizenzShopadresse.Text = "Shopadresse(n) - jede Adresse eine separate Zeile"
        Me.lblLizenzShopadresse.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FrmLizenzanforderung
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(826, 483)
        Me.Controls.Add(Me.txtLizenzShopadresse)
        Me.Controls.Add(Me.lblLizenzShopadresse)
        Me.Controls.Add(Me.txtLizenzEmailAdresse)
        Me.Controls.Add(Me.txtLizenzOrt)
        Me.Controls.Add(Me.txtLizenzPLZ)
        Me.Controls.Add(Me.txtLizenzStrasse)
        Me.Controls.Add(Me.txtLizenzNachname)
        Me.Controls.Add(Me.txtLizenzVorname)
        Me.Controls.Add(Me.txtLizenzFirma)
        Me.Controls.Add(Me.lblLizenzEmailAdresse)
        Me.Controls.Add(Me.lblLizenzOrt)
        Me.Controls.Add(Me.lblLizenzPLZ)
        Me.Controls.Add(Me.lblLizenzStrasse)
        Me.Controls.Add(Me.lblLizenzNachname)
        Me.Controls.Add(Me.lblLizenzVorname)
        Me.Controls.Add(Me.lblLizenzFirma)
        Me.Controls.Add(Me.lblHinweis)
        Me.Controls.Add(Me.LinkLblPreise)
        Me.Controls.Add(Me.RadLizenzJahr)
        Me.Controls.Add(Me.RadLizenzMonat)
        Me.Controls.Add(Me.Divider)
        Me.Controls.Add(Me.txtHash)
        Me.Controls.Add(Me.cmdLizenzAnfordern)
        Me.Controls.Add(Me.cmdLizenzordnerOeffnen)
        Me.Controls.Add(Me.lblComputerCode)
        Me.Controls.Add(Me.lblLizenzdaten)
        Me.Controls.Add(Me.txtLizenz)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmLizenzanforderung"
        Me.Text = "Lizenzübersicht"
        CType(Me.lblLizenzdaten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblComputerCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHash, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdLizenzAnfordern, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdLizenzordnerOeffnen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblHinweis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLizenzFirma, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLizenzVorname, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLizenzNachname, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLizenzStrasse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLizenzPLZ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLizenzOrt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLizenzEmailAdresse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLizenzFirma, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLizenzVorname, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLizenzNachname, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLizenzStrasse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLizenzPLZ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLizenzOrt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLizenzEmailAdresse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLizenzShopadresse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLizenzShopadresse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtLizenz As System.Windows.Forms.TextBox
    Friend WithEvents lblLizenzdaten As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblComputerCode As PureComponents.EntrySet.Controls.Label
    Friend WithEvents cmdLizenzordnerOeffnen As PureComponents.EntrySet.Controls.Button
    Friend WithEvents cmdLizenzAnfordern As PureComponents.EntrySet.Controls.Button
    Friend WithEvents txtHash As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents Divider As PureComponents.EntrySet.Controls.Divider
    Friend WithEvents RadLizenzMonat As System.Windows.Forms.RadioButton
    Friend WithEvents RadLizenzJahr As System.Windows.Forms.RadioButton
    Friend WithEvents LinkLblPreise As System.Windows.Forms.LinkLabel
    Friend WithEvents lblHinweis As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblLizenzFirma As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblLizenzVorname As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblLizenzNachname As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblLizenzStrasse As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblLizenzPLZ As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblLizenzOrt As PureComponents.EntrySet.Controls.Label
    Friend WithEvents lblLizenzEmailAdresse As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtLizenzFirma As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents txtLizenzVorname As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents txtLizenzNachname As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents txtLizenzStrasse As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents txtLizenzPLZ As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents txtLizenzOrt As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents txtLizenzEmailAdresse As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents txtLizenzShopadresse As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents lblLizenzShopadresse As PureComponents.EntrySet.Controls.Label
End Class
