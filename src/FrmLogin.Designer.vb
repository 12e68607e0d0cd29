<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmLogin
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
        Me.lblAnmeldename = New System.Windows.Forms.Label()
        Me.txtAnmeldename = New System.Windows.Forms.TextBox()
        Me.lblKennwort = New System.Windows.Forms.Label()
        Me.txtKennwort = New System.Windows.Forms.TextBox()
        Me.cmdAnmelden = New System.Windows.Forms.Button()
        Me.cmdAbbrechen = New System.Windows.Forms.Button()
        Me.lblMeldung = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblAnmeldename
        '
        Me.lblAnmeldename.AutoSize = True
        Me.lblAnmeldename.Location = New System.Drawing.Point(20, 24)
        Me.lblAnmeldename.Name = "lblAnmeldename"
        Me.lblAnmeldename.Text = "Anmeldename:"
        '
        'txtAnmeldename
        '
        Me.txtAnmeldename.Location = New System.Drawing.Point(130, 20)
        Me.txtAnmeldename.Name = "txtAnmeldename"
        Me.txtAnmeldename.Size = New System.Drawing.Size(200, 20)
        Me.txtAnmeldename.TabIndex = 0
        '
        'lblKennwort
        '
        Me.lblKennwort.AutoSize = True
        Me.lblKennwort.Location = New System.Drawing.Point(20, 58)
        Me.lblKennwort.Name = "lblKennwort"
        Me.lblKennwort.Text = "Kennwort:"
        '
        'txtKennwort
        '
        Me.txtKennwort.Location = New System.Drawing.Point(130, 54)
        Me.txtKennwort.Name = "txtKennwort"
        Me.txtKennwort.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtKennwort.Size = New System.Drawing.Size(200, 20)
        Me.txtKennwort.TabIndex = 1
        '
        'cmdAnmelden
        '
        Me.cmdAnmelden.Location = New System.Drawing.Point(130, 120)
        Me.cmdAnmelden.Name = "cmdAnmelden"
        Me.cmdAnmelden.Size = New System.Drawing.Size(95, 27)
        Me.cmdAnmelden.TabIndex = 2
        Me.cmdAnmelden.Text = "&Anmelden"
        '
        'cmdAbbrechen
        '
        Me.cmdAbbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAbbrechen.Location = New System.Drawing.Point(235, 120)
        Me.cmdAbbrechen.Name = "cmdAbbrechen"
        Me.cmdAbbrechen.Size = New System.Drawing.Size(95, 27)
        Me.cmdAbbrechen.TabIndex = 3
        Me.cmdAbbrechen.Text = "A&bbrechen"
        '
        'lblMeldung
        '
        Me.lblMeldung.ForeColor = System.Drawing.Color.DarkRed
        Me.lblMeldung.Location = New System.Drawing.Point(20, 86)
        Me.lblMeldung.Name = "lblMeldung"
        Me.lblMeldung.Size = New System.Drawing.Size(310, 28)
        '
        'FrmLogin
        '
        Me.AcceptButton = Me.cmdAnmelden
        Me.CancelButton = Me.cmdAbbrechen
        Me.ClientSize = New System.Drawing.Size(352, 163)
        Me.Controls.Add(Me.lblAnmeldename)
        Me.Controls.Add(Me.txtAnmeldename)
        Me.Controls.Add(Me.lblKennwort)
        Me.Controls.Add(Me.txtKennwort)
        Me.Controls.Add(Me.lblMeldung)
        Me.Controls.Add(Me.cmdAnmelden)
        Me.Controls.Add(Me.cmdAbbrechen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmLogin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SynoNor - Anmeldung"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblAnmeldename As System.Windows.Forms.Label
    Friend WithEvents txtAnmeldename As System.Windows.Forms.TextBox
    Friend WithEvents lblKennwort As System.Windows.Forms.Label
    Friend WithEvents txtKennwort As System.Windows.Forms.TextBox
    Friend WithEvents cmdAnmelden As System.Windows.Forms.Button
    Friend WithEvents cmdAbbrechen As System.Windows.Forms.Button
    Friend WithEvents lblMeldung As System.Windows.Forms.Label
End Class
