<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEinstLiefAllgemein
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
        Dim GroupBoxStyle1 As PureComponents.EntrySet.Controls.GroupBoxStyle = New PureComponents.EntrySet.Controls.GroupBoxStyle()
        Dim GroupBoxHeaderStyle1 As PureComponents.EntrySet.Controls.GroupBoxHeaderStyle = New PureComponents.EntrySet.Controls.GroupBoxHeaderStyle()
        Dim MarkStyle1 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle2 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip1 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel1 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle1 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle1 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim CheckBoxStyle1 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle1 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle1 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim CheckBoxStyle2 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle2 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle2 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim CheckBoxStyle3 As PureComponents.EntrySet.Controls.CheckBoxStyle = New PureComponents.EntrySet.Controls.CheckBoxStyle()
        Dim CheckSignStyle3 As PureComponents.EntrySet.Controls.CheckSignStyle = New PureComponents.EntrySet.Controls.CheckSignStyle()
        Dim CheckBoxLabelStyle3 As PureComponents.EntrySet.Controls.CheckBoxLabelStyle = New PureComponents.EntrySet.Controls.CheckBoxLabelStyle()
        Dim LabelStyle1 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Me.grpBoxArtikelNichtMehrVorhanden = New PureComponents.EntrySet.Controls.GroupBox()
        Me.RadArtNichtMehrVorhanden_LagerNullAbverkauf = New System.Windows.Forms.RadioButton()
        Me.txtArtikNichtMehrVorhanden = New PureComponents.EntrySet.Controls.EditBox()
        Me.RadArtNichtMehrVorhanden_LassenbeiLagerbestand = New System.Windows.Forms.RadioButton()
        Me.RadArtNichtMehrVorhanden_Abverkaufsetzen = New System.Windows.Forms.RadioButton()
        Me.RadArtNichtMehrVorhanden_belassen = New System.Windows.Forms.RadioButton()
        Me.RadArtNichtMehrVorhanden_inaktiv = New System.Windows.Forms.RadioButton()
        Me.chkForceUpdate = New PureComponents.EntrySet.Controls.CheckBox()
        Me.chkNoSyncVariants = New PureComponents.EntrySet.Controls.CheckBox()
        Me.chkOnlyUpdate = New PureComponents.EntrySet.Controls.CheckBox()
        Me.lblOnlyUpdate = New PureComponents.EntrySet.Controls.Label()
        Me.ControlHighlight = New PureComponents.EntrySet.Controls.ControlHighlight()
        Me.grpBoxArtikelNichtMehrVorhanden.SuspendLayout()
        CType(Me.txtArtikNichtMehrVorhanden, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblOnlyUpdate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ControlHighlight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpBoxArtikelNichtMehrVorhanden
        '
        Me.grpBoxArtikelNichtMehrVorhanden.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpBoxArtikelNichtMehrVorhanden.Controls.Add(Me.RadArtNichtMehrVorhanden_LagerNullAbverkauf)
        Me.grpBoxArtikelNichtMehrVorhanden.Controls.Add(Me.txtArtikNichtMehrVorhanden)
        Me.grpBoxArtikelNichtMehrVorhanden.Controls.Add(Me.RadArtNichtMehrVorhanden_LassenbeiLagerbestand)
        Me.grpBoxArtikelNichtMehrVorhanden.Controls.Add(Me.RadArtNichtMehrVorhanden_Abverkaufsetzen)
        Me.grpBoxArtikelNichtMehrVorhanden.Controls.Add(Me.RadArtNichtMehrVorhanden_belassen)
        Me.grpBoxArtikelNichtMehrVorhanden.Controls.Add(Me.RadArtNichtMehrVorhanden_inaktiv)
        Me.grpBoxArtikelNichtMehrVorhanden.Location = New System.Drawing.Point(12, 37)
        Me.grpBoxArtikelNichtMehrVorhanden.Name = "grpBoxArtikelNichtMehrVorhanden"
        Me.grpBoxArtikelNichtMehrVorhanden.Size = New System.Drawing.Size(651, 169)
        GroupBoxStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        GroupBoxStyle1.HeaderStyle = GroupBoxHeaderStyle1
        Me.grpBoxArtikelNichtMehrVorhanden.Style = GroupBoxStyle1
        Me.grpBoxArtikelNichtMehrVorhanden.TabIndex = 31
        Me.grpBoxArtikelNichtMehrVorhanden.Text = "Wenn ein Artikel in der Preislistendatei nicht mehr vorhanden ist, dann..."
        '
        'RadArtNichtMehrVorhanden_LagerNullAbverkauf
        '
        Me.RadArtNichtMehrVorhanden_LagerNullAbverkauf.AutoSize = True
        Me.RadArtNichtMehrVorhanden_LagerNullAbverkauf.Location = New System.Drawing.Point(14, 117)
        Me.RadArtNichtMehrVorhanden_LagerNullAbverkauf.Name = "RadArtNichtMehrVorhanden_LagerNullAbverkauf"
        Me.RadArtNichtMehrVorhanden_LagerNullAbverkauf.Size = New System.Drawing.Size(497, 17)
        Me.RadArtNichtMehrVorhanden_LagerNullAbverkauf.TabIndex = 7
        Me.RadArtNichtMehrVorhanden_LagerNullAbverkauf.TabStop = True
        Me.RadArtNichtMehrVorhanden_LagerNullAbverkauf.Text = "Lagerbestand des Artikels auf 0 setzen und Abverkaufhaken setzen (für Varianten d" & _
    "ie beste Option!)"
        Me.RadArtNichtMehrVorhanden_LagerNullAbverkauf.UseVisualStyleBackColor = True
        '
        'txtArtikNichtMehrVorhanden
        '
        Me.txtArtikNichtMehrVorhanden.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtArtikNichtMehrVorhanden.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtArtikNichtMehrVorhanden.Description = Nothing
        Me.txtArtikNichtMehrVorhanden.HintText = ""
        Me.txtArtikNichtMehrVorhanden.LeftMark.Style = MarkStyle1
        Me.txtArtikNichtMehrVorhanden.Location = New System.Drawing.Point(446, 29)
        Me.txtArtikNichtMehrVorhanden.Name = "txtArtikNichtMehrVorhanden"
        Me.txtArtikNichtMehrVorhanden.RightMark.Style = MarkStyle2
        ScreenTip1.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip1.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip1.FadeColor = System.Drawing.Color.White
        ScreenTip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip1.ForeColor = System.Drawing.Color.Black
        Me.txtArtikNichtMehrVorhanden.ScreenTip = ScreenTip1
        Me.txtArtikNichtMehrVorhanden.Size = New System.Drawing.Size(149, 20)
        Me.txtArtikNichtMehrVorhanden.StickyLabel = StickyLabel1
        EditBoxStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle1.FadeColor = System.Drawing.Color.White
        EditBoxStyle1.ProgressStyle = ControlProgressStyle1
        Me.txtArtikNichtMehrVorhanden.Style = EditBoxStyle1
        Me.txtArtikNichtMehrVorhanden.TabIndex = 5
        '
        'RadArtNichtMehrVorhanden_LassenbeiLagerbestand
        '
        Me.RadArtNichtMehrVorhanden_LassenbeiLagerbestand.AutoSize = True
        Me.RadArtNichtMehrVorhanden_LassenbeiLagerbestand.Location = New System.Drawing.Point(14, 94)
        Me.RadArtNichtMehrVorhanden_LassenbeiLagerbestand.Name = "RadArtNichtMehrVorhanden_LassenbeiLagerbestand"
        Me.RadArtNichtMehrVorhanden_LassenbeiLagerbestand.Size = New System.Drawing.Size(407, 17)
        Me.RadArtNichtMehrVorhanden_LassenbeiLagerbestand.TabIndex = 3
        Me.RadArtNichtMehrVorhanden_LassenbeiLagerbestand.TabStop = True
        Me.RadArtNichtMehrVorhanden_LassenbeiLagerbestand.Text = "den Artikel auf inaktiv setzen, wenn er kein Lagerbestand hat - sonst so belassen"
        Me.RadArtNichtMehrVorhanden_LassenbeiLagerbestand.UseVisualStyleBackColor = True
        '
        'RadArtNichtMehrVorhanden_Abverkaufsetzen
        '
        Me.RadArtNichtMehrVorhanden_Abverkaufsetzen.AutoSize = True
        Me.RadArtNichtMehrVorhanden_Abverkaufsetzen.Location = New System.Drawing.Point(14, 71)
        Me.RadArtNichtMehrVorhanden_Abverkaufsetzen.Name = "RadArtNichtMehrVorhanden_Abverkaufsetzen"
        Me.RadArtNichtMehrVorhanden_Abverkaufsetzen.Size = New System.Drawing.Size(620, 17)
        Me.RadArtNichtMehrVorhanden_Abverkaufsetzen.TabIndex = 2
        Me.RadArtNichtMehrVorhanden_Abverkaufsetzen.TabStop = True
        Me.RadArtNichtMehrVorhanden_Abverkaufsetzen.Text = "den Artikel so belassen, wenn er Lagerbestand hat und Merkmal setzen:  Abverkauf." & _
    " Ohne Lagerbestand Artikel inaktiv setzen"
        Me.RadArtNichtMehrVorhanden_Abverkaufsetzen.UseVisualStyleBackColor = True
        '
        'RadArtNichtMehrVorhanden_belassen
        '
        Me.RadArtNichtMehrVorhanden_belassen.AutoSize = True
        Me.RadArtNichtMehrVorhanden_belassen.Location = New System.Drawing.Point(14, 48)
        Me.RadArtNichtMehrVorhanden_belassen.Name = "RadArtNichtMehrVorhanden_belassen"
        Me.RadArtNichtMehrVorhanden_belassen.Size = New System.Drawing.Size(134, 17)
        Me.RadArtNichtMehrVorhanden_belassen.TabIndex = 1
        Me.RadArtNichtMehrVorhanden_belassen.TabStop = True
        Me.RadArtNichtMehrVorhanden_belassen.Text = "den Artikel so belassen"
        Me.RadArtNichtMehrVorhanden_belassen.UseVisualStyleBackColor = True
        '
        'RadArtNichtMehrVorhanden_inaktiv
        '
        Me.RadArtNichtMehrVorhanden_inaktiv.AutoSize = True
        Me.RadArtNichtMehrVorhanden_inaktiv.Location = New System.Drawing.Point(14, 25)
        Me.RadArtNichtMehrVorhanden_inaktiv.Name = "RadArtNichtMehrVorhanden_inaktiv"
        Me.RadArtNichtMehrVorhanden_inaktiv.Size = New System.Drawing.Size(161, 17)
        Me.RadArtNichtMehrVorhanden_inaktiv.TabIndex = 0
        Me.RadArtNichtMehrVorhanden_inaktiv.TabStop = True
        Me.RadArtNichtMehrVorhanden_inaktiv.Text = "den Artikel auf inaktiv setzen"
        Me.RadArtNichtMehrVorhanden_inaktiv.UseVisualStyleBackColor = True
        '
        'chkForceUpdate
        '
        Me.chkForceUpdate.Description = Nothing
        Me.chkForceUpdate.Location = New System.Drawing.Point(12, 12)
        Me.chkForceUpdate.Name = "chkForceUpdate"
        Me.chkForceUpdate.Size = New System.Drawing.Size(650, 19)
        CheckBoxStyle1.CheckStyle = CheckSignStyle1
        CheckBoxStyle1.LabelStyle = CheckBoxLabelStyle1
        Me.chkForceUpdate.Style = CheckBoxStyle1
        Me.chkForceUpdate.TabIndex = 0
        Me.chkForceUpdate.Text = "Alle Artikel dieses Lieferanten - unabhängig ob sich die geändert haben oder nich" & _
    "t - neu synchronisieren"
        '
        'chkNoSyncVariants
        '
        Me.chkNoSyncVariants.Description = Nothing
        Me.chkNoSyncVariants.Location = New System.Drawing.Point(12, 341)
        Me.chkNoSyncVariants.Name = "chkNoSyncVariants"
        Me.chkNoSyncVariants.Size = New System.Drawing.Size(661, 20)
        CheckBoxStyle2.CheckStyle = CheckSignStyle2
        CheckBoxStyle2.LabelStyle = CheckBoxLabelStyle2
        Me.chkNoSyncVariants.Style = CheckBoxStyle2
        Me.chkNoSyncVariants.TabIndex = 1
        Me.chkNoSyncVariants.Text = "in der Preislistendatei gibt es keine Haupt- und Variantenartikel, die als Varian" & _
    "te in den Shop übertragen werden sollen."
        Me.chkNoSyncVariants.Visible = False
        '
        'chkOnlyUpdate
        '
        Me.chkOnlyUpdate.Description = Nothing
        Me.chkOnlyUpdate.Location = New System.Drawing.Point(12, 231)
        Me.chkOnlyUpdate.Name = "chkOnlyUpdate"
        Me.chkOnlyUpdate.Size = New System.Drawing.Size(595, 20)
        CheckBoxStyle3.CheckStyle = CheckSignStyle3
        CheckBoxStyle3.LabelStyle = CheckBoxLabelStyle3
        Me.chkOnlyUpdate.Style = CheckBoxStyle3
        Me.chkOnlyUpdate.TabIndex = 32
        Me.chkOnlyUpdate.Text = "Daten sollen nur aktualisiert werden - niemals neue Daten anlegen"
        Me.chkOnlyUpdate.Visible = False
        '
        'lblOnlyUpdate
        '
        Me.lblOnlyUpdate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOnlyUpdate.BackColor = System.Drawing.Color.Transparent
        Me.lblOnlyUpdate.ForeColor = System.Drawing.Color.Black
        Me.lblOnlyUpdate.Location = New System.Drawing.Point(12, 257)
        Me.lblOnlyUpdate.Name = "lblOnlyUpdate"
        Me.lblOnlyUpdate.Size = New System.Drawing.Size(651, 78)
        LabelStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        LabelStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOnlyUpdate.Style = LabelStyle1
        Me.lblOnlyUpdate.TabIndex = 33
        Me.lblOnlyUpdate.TabStop = False
        Me.lblOnlyUpdate.Text = "lblOnlyUpdate"
        Me.lblOnlyUpdate.Visible = False
        '
        'ControlHighlight
        '
        Me.ControlHighlight.DescriptionControl = Nothing
        Me.ControlHighlight.FocusBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ControlHighlight.HostingForm = Me
        '
        'frmEinstLiefAllgemein
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(699, 467)
        Me.Controls.Add(Me.lblOnlyUpdate)
        Me.Controls.Add(Me.chkOnlyUpdate)
        Me.Controls.Add(Me.chkNoSyncVariants)
        Me.Controls.Add(Me.chkForceUpdate)
        Me.Controls.Add(Me.grpBoxArtikelNichtMehrVorhanden)
        Me.Name = "frmEinstLiefAllgemein"
        Me.Text = "Lieferant - allgemeine Einstellungen"
        Me.grpBoxArtikelNichtMehrVorhanden.ResumeLayout(False)
        Me.grpBoxArtikelNichtMehrVorhanden.PerformLayout()
        CType(Me.txtArtikNichtMehrVorhanden, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblOnlyUpdate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ControlHighlight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ControlHighlight As PureComponents.EntrySet.Controls.ControlHighlight
    Friend WithEvents grpBoxArtikelNichtMehrVorhanden As PureComponents.EntrySet.Controls.GroupBox
    Friend WithEvents RadArtNichtMehrVorhanden_Abverkaufsetzen As System.Windows.Forms.RadioButton
    Friend WithEvents RadArtNichtMehrVorhanden_belassen As System.Windows.Forms.RadioButton
    Friend WithEvents RadArtNichtMehrVorhanden_inaktiv As System.Windows.Forms.RadioButton
    Friend WithEvents RadArtNichtMehrVorhanden_LassenbeiLagerbestand As System.Windows.Forms.RadioButton
    Friend WithEvents txtArtikNichtMehrVorhanden As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents chkForceUpdate As PureComponents.EntrySet.Controls.CheckBox
    Friend WithEvents chkNoSyncVariants As PureComponents.EntrySet.Controls.CheckBox
    Friend WithEvents lblOnlyUpdate As PureComponents.EntrySet.Controls.Label
    Friend WithEvents chkOnlyUpdate As PureComponents.EntrySet.Controls.CheckBox
    Friend WithEvents RadArtNichtMehrVorhanden_LagerNullAbverkauf As System.Windows.Forms.RadioButton
End Class
