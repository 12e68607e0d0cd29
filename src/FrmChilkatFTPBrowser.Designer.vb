<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmChilkatFTPBrowser
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.lblFTPHostname = New System.Windows.Forms.Label()
        Me.txtFTPHostname = New System.Windows.Forms.TextBox()
        Me.lblFTPPort = New System.Windows.Forms.Label()
        Me.txtFTPPort = New System.Windows.Forms.TextBox()
        Me.lblFTPUSERID = New System.Windows.Forms.Label()
        Me.txtFTPUSERID = New System.Windows.Forms.TextBox()
        Me.lblFTPPASSWORD = New System.Windows.Forms.Label()
        Me.txtFTPPASSWORD = New System.Windows.Forms.TextBox()
        Me.chkFTPPassiv = New System.Windows.Forms.CheckBox()
        Me.cmdVerbinden = New System.Windows.Forms.Button()
        Me.cmdZurueck = New System.Windows.Forms.Button()
        Me.lblPfad = New System.Windows.Forms.Label()
        Me.lvDateien = New System.Windows.Forms.ListView()
        Me.SuspendLayout()
        '
        'lblFTPHostname
        '
        Me.lblFTPHostname.Location = New System.Drawing.Point(10, 12)
        Me.lblFTPHostname.Name = "lblFTPHostname"
        Me.lblFTPHostname.Size = New System.Drawing.Size(40, 18)
        Me.lblFTPHostname.TabIndex = 0
        Me.lblFTPHostname.Text = "Host:"
        '
        'txtFTPHostname
        '
        Me.txtFTPHostname.Location = New System.Drawing.Point(50, 10)
        Me.txtFTPHostname.Name = "txtFTPHostname"
        Me.txtFTPHostname.Size = New System.Drawing.Size(150, 20)
        Me.txtFTPHostname.TabIndex = 1
        '
        'lblFTPPort
        '
        Me.lblFTPPort.Location = New System.Drawing.Point(205, 12)
        Me.lblFTPPort.Name = "lblFTPPort"
        Me.lblFTPPort.Size = New System.Drawing.Size(35, 18)
        Me.lblFTPPort.TabIndex = 2
        Me.lblFTPPort.Text = "Port:"
        '
        'txtFTPPort
        '
        Me.txtFTPPort.Location = New System.Drawing.Point(240, 10)
        Me.txtFTPPort.Name = "txtFTPPort"
        Me.txtFTPPort.Size = New System.Drawing.Size(45, 20)
        Me.txtFTPPort.TabIndex = 3
        '
        'lblFTPUSERID
        '
        Me.lblFTPUSERID.Location = New System.Drawing.Point(290, 12)
        Me.lblFTPUSERID.Name = "lblFTPUSERID"
        Me.lblFTPUSERID.Size = New System.Drawing.Size(60, 18)
        Me.lblFTPUSERID.TabIndex = 4
        Me.lblFTPUSERID.Text = "Benutzer:"
        '
        'txtFTPUSERID
        '
        Me.txtFTPUSERID.Location = New System.Drawing.Point(350, 10)
        Me.txtFTPUSERID.Name = "txtFTPUSERID"
        Me.txtFTPUSERID.Size = New System.Drawing.Size(90, 20)
        Me.txtFTPUSERID.TabIndex = 5
        '
        'lblFTPPASSWORD
        '
        Me.lblFTPPASSWORD.Location = New System.Drawing.Point(445, 12)
        Me.lblFTPPASSWORD.Name = "lblFTPPASSWORD"
        Me.lblFTPPASSWORD.Size = New System.Drawing.Size(60, 18)
        Me.lblFTPPASSWORD.TabIndex = 6
        Me.lblFTPPASSWORD.Text = "Kennwort:"
        '
        'txtFTPPASSWORD
        '
        Me.txtFTPPASSWORD.Location = New System.Drawing.Point(505, 10)
        Me.txtFTPPASSWORD.Name = "txtFTPPASSWORD"
        Me.txtFTPPASSWORD.Size = New System.Drawing.Size(90, 20)
        Me.txtFTPPASSWORD.TabIndex = 7
        Me.txtFTPPASSWORD.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        '
        'chkFTPPassiv
        '
        Me.chkFTPPassiv.Location = New System.Drawing.Point(10, 38)
        Me.chkFTPPassiv.Name = "chkFTPPassiv"
        Me.chkFTPPassiv.Size = New System.Drawing.Size(70, 20)
        Me.chkFTPPassiv.TabIndex = 8
        Me.chkFTPPassiv.Text = "passiv"
        '
        'cmdVerbinden
        '
        Me.cmdVerbinden.Location = New System.Drawing.Point(90, 36)
        Me.cmdVerbinden.Name = "cmdVerbinden"
        Me.cmdVerbinden.Size = New System.Drawing.Size(90, 24)
        Me.cmdVerbinden.TabIndex = 9
        Me.cmdVerbinden.Text = "&Verbinden"
        '
        'cmdZurueck
        '
        Me.cmdZurueck.Location = New System.Drawing.Point(185, 36)
        Me.cmdZurueck.Name = "cmdZurueck"
        Me.cmdZurueck.Size = New System.Drawing.Size(90, 24)
        Me.cmdZurueck.TabIndex = 10
        Me.cmdZurueck.Text = "&Zurück"
        '
        'lblPfad
        '
        Me.lblPfad.Location = New System.Drawing.Point(285, 40)
        Me.lblPfad.Name = "lblPfad"
        Me.lblPfad.Size = New System.Drawing.Size(345, 18)
        Me.lblPfad.TabIndex = 11
        Me.lblPfad.Text = "/"
        '
        'lvDateien
        '
        Me.lvDateien.Location = New System.Drawing.Point(10, 66)
        Me.lvDateien.Name = "lvDateien"
        Me.lvDateien.Size = New System.Drawing.Size(620, 385)
        Me.lvDateien.TabIndex = 12
        Me.lvDateien.View = System.Windows.Forms.View.Details
        Me.lvDateien.FullRowSelect = True
        Me.lvDateien.Anchor = CType(15, System.Windows.Forms.AnchorStyles)
        '
        'FrmChilkatFTPBrowser
        '
        Me.ClientSize = New System.Drawing.Size(640, 460)
        Me.Controls.Add(Me.lblFTPHostname)
        Me.Controls.Add(Me.txtFTPHostname)
        Me.Controls.Add(Me.lblFTPPort)
        Me.Controls.Add(Me.txtFTPPort)
        Me.Controls.Add(Me.lblFTPUSERID)
        Me.Controls.Add(Me.txtFTPUSERID)
        Me.Controls.Add(Me.lblFTPPASSWORD)
        Me.Controls.Add(Me.txtFTPPASSWORD)
        Me.Controls.Add(Me.chkFTPPassiv)
        Me.Controls.Add(Me.cmdVerbinden)
        Me.Controls.Add(Me.cmdZurueck)
        Me.Controls.Add(Me.lblPfad)
        Me.Controls.Add(Me.lvDateien)
        Me.Name = "FrmChilkatFTPBrowser"
        Me.Text = "FTP Browser"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblFTPHostname As System.Windows.Forms.Label
    Friend WithEvents txtFTPHostname As System.Windows.Forms.TextBox
    Friend WithEvents lblFTPPort As System.Windows.Forms.Label
    Friend WithEvents txtFTPPort As System.Windows.Forms.TextBox
    Friend WithEvents lblFTPUSERID As System.Windows.Forms.Label
    Friend WithEvents txtFTPUSERID As System.Windows.Forms.TextBox
    Friend WithEvents lblFTPPASSWORD As System.Windows.Forms.Label
    Friend WithEvents txtFTPPASSWORD As System.Windows.Forms.TextBox
    Friend WithEvents chkFTPPassiv As System.Windows.Forms.CheckBox
    Friend WithEvents cmdVerbinden As System.Windows.Forms.Button
    Friend WithEvents cmdZurueck As System.Windows.Forms.Button
    Friend WithEvents lblPfad As System.Windows.Forms.Label
    Friend WithEvents lvDateien As System.Windows.Forms.ListView
End Class
