<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEinstAllgBenutzer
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
        Dim LabelStyle14 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim MarkStyle5 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle6 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip6 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel6 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle6 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle6 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim LabelStyle15 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim ButtonStyle6 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim MarkStyle7 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle8 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip7 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel7 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle7 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle7 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim LabelStyle16 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim ButtonStyle7 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim MarkStyle9 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle10 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip8 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel8 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle8 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle8 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim LabelStyle17 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim MarkStyle11 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim MarkStyle12 As PureComponents.EntrySet.MarkStyle = New PureComponents.EntrySet.MarkStyle()
        Dim ScreenTip9 As PureComponents.EntrySet.Controls.ScreenTip = New PureComponents.EntrySet.Controls.ScreenTip()
        Dim StickyLabel9 As PureComponents.EntrySet.Controls.StickyLabel = New PureComponents.EntrySet.Controls.StickyLabel()
        Dim EditBoxStyle9 As PureComponents.EntrySet.Controls.EditBoxStyle = New PureComponents.EntrySet.Controls.EditBoxStyle()
        Dim ControlProgressStyle9 As PureComponents.EntrySet.Controls.ControlProgressStyle = New PureComponents.EntrySet.Controls.ControlProgressStyle()
        Dim LabelStyle18 As PureComponents.EntrySet.Controls.LabelStyle = New PureComponents.EntrySet.Controls.LabelStyle()
        Dim ButtonStyle8 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Dim ButtonStyle9 As PureComponents.EntrySet.Controls.ButtonStyle = New PureComponents.EntrySet.Controls.ButtonStyle()
        Me.lnlSLAnmeldename = New PureComponents.EntrySet.Controls.Label()
        Me.txtSLAnmeldename = New PureComponents.EntrySet.Controls.EditBox()
        Me.lblHinweis = New PureComponents.EntrySet.Controls.Label()
        Me.cmdAnmeldenameChange = New PureComponents.EntrySet.Controls.Button()
        Me.txtPasswordOld = New PureComponents.EntrySet.Controls.EditBox()
        Me.lblPasswordOld = New PureComponents.EntrySet.Controls.Label()
        Me.cmdPassWordChange = New PureComponents.EntrySet.Controls.Button()
        Me.txtPasswordNew1 = New PureComponents.EntrySet.Controls.EditBox()
        Me.lblPasswordNew1 = New PureComponents.EntrySet.Controls.Label()
        Me.txtPasswordNew2 = New PureComponents.EntrySet.Controls.EditBox()
        Me.lblPasswordNew2 = New PureComponents.EntrySet.Controls.Label()
        Me.cmdAnmeldenameSave = New PureComponents.EntrySet.Controls.Button()
        Me.cmdPasswordSave = New PureComponents.EntrySet.Controls.Button()
        Me.ControlHighlight = New PureComponents.EntrySet.Controls.ControlHighlight()
        CType(Me.lnlSLAnmeldename, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSLAnmeldename, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblHinweis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdAnmeldenameChange, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPasswordOld, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblPasswordOld, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdPassWordChange, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPasswordNew1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblPasswordNew1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPasswordNew2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblPasswordNew2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdAnmeldenameSave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdPasswordSave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ControlHighlight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lnlSLAnmeldename
        '
        Me.lnlSLAnmeldename.BackColor = System.Drawing.Color.Transparent
        Me.lnlSLAnmeldename.ForeColor = System.Drawing.Color.Black
        Me.lnlSLAnmeldename.Location = New System.Drawing.Point(12, 62)
        Me.lnlSLAnmeldename.Name = "lnlSLAnmeldename"
        Me.lnlSLAnmeldename.Size = New System.Drawing.Size(160, 18)
        LabelStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnlSLAnmeldename.Style = LabelStyle14
        Me.lnlSLAnmeldename.TabIndex = 0
        Me.lnlSLAnmeldename.TabStop = False
        Me.lnlSLAnmeldename.Text = "Anmeldename"
        Me.lnlSLAnmeldename.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSLAnmeldename
        '
        Me.txtSLAnmeldename.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtSLAnmeldename.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtSLAnmeldename.Description = Nothing
        Me.txtSLAnmeldename.HintText = ""
        Me.txtSLAnmeldename.LeftMark.Style = MarkStyle5
        Me.txtSLAnmeldename.Location = New System.Drawing.Point(178, 62)
        Me.txtSLAnmeldename.Name = "txtSLAnmeldename"
        Me.txtSLAnmeldename.ReadOnly = True
        Me.txtSLAnmeldename.RightMark.Style = MarkStyle6
        ScreenTip6.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip6.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip6.FadeColor = System.Drawing.Color.White
        ScreenTip6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip6.ForeColor = System.Drawing.Color.Black
        Me.txtSLAnmeldename.ScreenTip = ScreenTip6
        Me.txtSLAnmeldename.Size = New System.Drawing.Size(141, 20)
        Me.txtSLAnmeldename.StickyLabel = StickyLabel6
        EditBoxStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle6.FadeColor = System.Drawing.Color.White
        EditBoxStyle6.ProgressStyle = ControlProgressStyle6
        Me.txtSLAnmeldename.Style = EditBoxStyle6
        Me.txtSLAnmeldename.TabIndex = 0
        '
        'lblHinweis
        '
        Me.lblHinweis.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHinweis.BackColor = System.Drawing.Color.Transparent
        Me.lblHinweis.ForeColor = System.Drawing.Color.Black
        Me.lblHinweis.Location = New System.Drawing.Point(12, 12)
        Me.lblHinweis.Name = "lblHinweis"
        Me.lblHinweis.Size = New System.Drawing.Size(458, 44)
        LabelStyle15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        LabelStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHinweis.Style = LabelStyle15
        Me.lblHinweis.TabIndex = 2
        Me.lblHinweis.TabStop = False
        Me.lblHinweis.Text = "Hier sind die Einstellungen für den SynoNor Benutzer hinterlegt."
        '
        'cmdAnmeldenameChange
        '
        Me.cmdAnmeldenameChange.Description = Nothing
        Me.cmdAnmeldenameChange.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdAnmeldenameChange.Location = New System.Drawing.Point(325, 62)
        Me.cmdAnmeldenameChange.Name = "cmdAnmeldenameChange"
        Me.cmdAnmeldenameChange.Size = New System.Drawing.Size(88, 19)
        ButtonStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAnmeldenameChange.Style = ButtonStyle6
        Me.cmdAnmeldenameChange.TabIndex = 1
        Me.cmdAnmeldenameChange.Text = "ändern"
        '
        'txtPasswordOld
        '
        Me.txtPasswordOld.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtPasswordOld.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtPasswordOld.Description = Nothing
        Me.txtPasswordOld.Enabled = False
        Me.txtPasswordOld.HintText = ""
        Me.txtPasswordOld.LeftMark.Style = MarkStyle7
        Me.txtPasswordOld.Location = New System.Drawing.Point(178, 141)
        Me.txtPasswordOld.Name = "txtPasswordOld"
        Me.txtPasswordOld.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPasswordOld.RightMark.Style = MarkStyle8
        ScreenTip7.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip7.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip7.FadeColor = System.Drawing.Color.White
        ScreenTip7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip7.ForeColor = System.Drawing.Color.Black
        Me.txtPasswordOld.ScreenTip = ScreenTip7
        Me.txtPasswordOld.Size = New System.Drawing.Size(141, 20)
        Me.txtPasswordOld.StickyLabel = StickyLabel7
        EditBoxStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle7.FadeColor = System.Drawing.Color.White
        EditBoxStyle7.ProgressStyle = ControlProgressStyle7
        Me.txtPasswordOld.Style = EditBoxStyle7
        Me.txtPasswordOld.TabIndex = 4
        Me.txtPasswordOld.Tag = "INDIREKT"
        '
        'lblPasswordOld
        '
        Me.lblPasswordOld.BackColor = System.Drawing.Color.Transparent
        Me.lblPasswordOld.Enabled = False
        Me.lblPasswordOld.ForeColor = System.Drawing.Color.Black
        Me.lblPasswordOld.Location = New System.Drawing.Point(12, 141)
        Me.lblPasswordOld.Name = "lblPasswordOld"
        Me.lblPasswordOld.Size = New System.Drawing.Size(160, 18)
        LabelStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPasswordOld.Style = LabelStyle16
        Me.lblPasswordOld.TabIndex = 11
        Me.lblPasswordOld.TabStop = False
        Me.lblPasswordOld.Text = "altes Kennwort"
        Me.lblPasswordOld.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdPassWordChange
        '
        Me.cmdPassWordChange.Description = Nothing
        Me.cmdPassWordChange.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdPassWordChange.Location = New System.Drawing.Point(178, 114)
        Me.cmdPassWordChange.Name = "cmdPassWordChange"
        Me.cmdPassWordChange.Size = New System.Drawing.Size(141, 21)
        ButtonStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPassWordChange.Style = ButtonStyle7
        Me.cmdPassWordChange.TabIndex = 3
        Me.cmdPassWordChange.Text = "Kennwort ändern"
        '
        'txtPasswordNew1
        '
        Me.txtPasswordNew1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtPasswordNew1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtPasswordNew1.Description = Nothing
        Me.txtPasswordNew1.Enabled = False
        Me.txtPasswordNew1.HintText = ""
        Me.txtPasswordNew1.LeftMark.Style = MarkStyle9
        Me.txtPasswordNew1.Location = New System.Drawing.Point(178, 167)
        Me.txtPasswordNew1.Name = "txtPasswordNew1"
        Me.txtPasswordNew1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPasswordNew1.RightMark.Style = MarkStyle10
        ScreenTip8.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip8.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip8.FadeColor = System.Drawing.Color.White
        ScreenTip8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip8.ForeColor = System.Drawing.Color.Black
        Me.txtPasswordNew1.ScreenTip = ScreenTip8
        Me.txtPasswordNew1.Size = New System.Drawing.Size(141, 20)
        Me.txtPasswordNew1.StickyLabel = StickyLabel8
        EditBoxStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle8.FadeColor = System.Drawing.Color.White
        EditBoxStyle8.ProgressStyle = ControlProgressStyle8
        Me.txtPasswordNew1.Style = EditBoxStyle8
        Me.txtPasswordNew1.TabIndex = 5
        Me.txtPasswordNew1.Tag = "INDIREKT"
        '
        'lblPasswordNew1
        '
        Me.lblPasswordNew1.BackColor = System.Drawing.Color.Transparent
        Me.lblPasswordNew1.Enabled = False
        Me.lblPasswordNew1.ForeColor = System.Drawing.Color.Black
        Me.lblPasswordNew1.Location = New System.Drawing.Point(12, 167)
        Me.lblPasswordNew1.Name = "lblPasswordNew1"
        Me.lblPasswordNew1.Size = New System.Drawing.Size(160, 18)
        LabelStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPasswordNew1.Style = LabelStyle17
        Me.lblPasswordNew1.TabIndex = 14
        Me.lblPasswordNew1.TabStop = False
        Me.lblPasswordNew1.Text = "neues Kennwort"
        Me.lblPasswordNew1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPasswordNew2
        '
        Me.txtPasswordNew2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.txtPasswordNew2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.txtPasswordNew2.Description = Nothing
        Me.txtPasswordNew2.Enabled = False
        Me.txtPasswordNew2.HintText = ""
        Me.txtPasswordNew2.LeftMark.Style = MarkStyle11
        Me.txtPasswordNew2.Location = New System.Drawing.Point(178, 193)
        Me.txtPasswordNew2.Name = "txtPasswordNew2"
        Me.txtPasswordNew2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPasswordNew2.RightMark.Style = MarkStyle12
        ScreenTip9.BackColor = System.Drawing.Color.WhiteSmoke
        ScreenTip9.BorderColor = System.Drawing.Color.DarkGray
        ScreenTip9.FadeColor = System.Drawing.Color.White
        ScreenTip9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ScreenTip9.ForeColor = System.Drawing.Color.Black
        Me.txtPasswordNew2.ScreenTip = ScreenTip9
        Me.txtPasswordNew2.Size = New System.Drawing.Size(141, 20)
        Me.txtPasswordNew2.StickyLabel = StickyLabel9
        EditBoxStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ControlProgressStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(187, Byte), Integer))
        ControlProgressStyle9.FadeColor = System.Drawing.Color.White
        EditBoxStyle9.ProgressStyle = ControlProgressStyle9
        Me.txtPasswordNew2.Style = EditBoxStyle9
        Me.txtPasswordNew2.TabIndex = 6
        Me.txtPasswordNew2.Tag = "INDIREKT"
        '
        'lblPasswordNew2
        '
        Me.lblPasswordNew2.BackColor = System.Drawing.Color.Transparent
        Me.lblPasswordNew2.Enabled = False
        Me.lblPasswordNew2.ForeColor = System.Drawing.Color.Black
        Me.lblPasswordNew2.Location = New System.Drawing.Point(12, 193)
        Me.lblPasswordNew2.Name = "lblPasswordNew2"
        Me.lblPasswordNew2.Size = New System.Drawing.Size(160, 18)
        LabelStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPasswordNew2.Style = LabelStyle18
        Me.lblPasswordNew2.TabIndex = 16
        Me.lblPasswordNew2.TabStop = False
        Me.lblPasswordNew2.Text = "neues Kennwort Wiederholung"
        Me.lblPasswordNew2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdAnmeldenameSave
        '
        Me.cmdAnmeldenameSave.Description = Nothing
        Me.cmdAnmeldenameSave.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdAnmeldenameSave.Location = New System.Drawing.Point(325, 87)
        Me.cmdAnmeldenameSave.Name = "cmdAnmeldenameSave"
        Me.cmdAnmeldenameSave.Size = New System.Drawing.Size(88, 21)
        ButtonStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAnmeldenameSave.Style = ButtonStyle8
        Me.cmdAnmeldenameSave.TabIndex = 2
        Me.cmdAnmeldenameSave.Text = "speichern"
        Me.cmdAnmeldenameSave.Visible = False
        '
        'cmdPasswordSave
        '
        Me.cmdPasswordSave.Description = Nothing
        Me.cmdPasswordSave.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdPasswordSave.Location = New System.Drawing.Point(325, 219)
        Me.cmdPasswordSave.Name = "cmdPasswordSave"
        Me.cmdPasswordSave.Size = New System.Drawing.Size(88, 21)
        ButtonStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPasswordSave.Style = ButtonStyle9
        Me.cmdPasswordSave.TabIndex = 7
        Me.cmdPasswordSave.Text = "speichern"
        Me.cmdPasswordSave.Visible = False
        '
        'ControlHighlight
        '
        Me.ControlHighlight.DescriptionControl = Nothing
        Me.ControlHighlight.FocusBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ControlHighlight.HostingForm = Me
        '
        'FrmEinstAllgBenutzer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(497, 283)
        Me.Controls.Add(Me.cmdPasswordSave)
        Me.Controls.Add(Me.cmdAnmeldenameSave)
        Me.Controls.Add(Me.txtPasswordNew2)
        Me.Controls.Add(Me.lblPasswordNew2)
        Me.Controls.Add(Me.txtPasswordNew1)
        Me.Controls.Add(Me.lblPasswordNew1)
        Me.Controls.Add(Me.cmdPassWordChange)
        Me.Controls.Add(Me.txtPasswordOld)
        Me.Controls.Add(Me.lblPasswordOld)
        Me.Controls.Add(Me.cmdAnmeldenameChange)
        Me.Controls.Add(Me.lblHinweis)
        Me.Controls.Add(Me.txtSLAnmeldename)
        Me.Controls.Add(Me.lnlSLAnmeldename)
        Me.Name = "frmEinstAllgBenutzer"
        Me.Text = "Benutzereinstellungen"
        CType(Me.lnlSLAnmeldename, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSLAnmeldename, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblHinweis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdAnmeldenameChange, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPasswordOld, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblPasswordOld, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdPassWordChange, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPasswordNew1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblPasswordNew1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPasswordNew2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblPasswordNew2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdAnmeldenameSave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdPasswordSave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ControlHighlight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblHinweis As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtSLAnmeldename As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents lnlSLAnmeldename As PureComponents.EntrySet.Controls.Label
    Friend WithEvents ControlHighlight As PureComponents.EntrySet.Controls.ControlHighlight
    Friend WithEvents cmdAnmeldenameChange As PureComponents.EntrySet.Controls.Button
    Friend WithEvents txtPasswordNew2 As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents lblPasswordNew2 As PureComponents.EntrySet.Controls.Label
    Friend WithEvents txtPasswordNew1 As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents lblPasswordNew1 As PureComponents.EntrySet.Controls.Label
    Friend WithEvents cmdPassWordChange As PureComponents.EntrySet.Controls.Button
    Friend WithEvents txtPasswordOld As PureComponents.EntrySet.Controls.EditBox
    Friend WithEvents lblPasswordOld As PureComponents.EntrySet.Controls.Label
    Friend WithEvents cmdAnmeldenameSave As PureComponents.EntrySet.Controls.Button
    Friend WithEvents cmdPasswordSave As PureComponents.EntrySet.Controls.Button
End Class
