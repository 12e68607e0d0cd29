<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmFeldlupe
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
        Me.txtFeld = New System.Windows.Forms.TextBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdAbbrechen = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtFeld
        '
        Me.txtFeld.Location = New System.Drawing.Point(10, 10)
        Me.txtFeld.Name = "txtFeld"
        Me.txtFeld.Size = New System.Drawing.Size(680, 300)
        Me.txtFeld.TabIndex = 0
        Me.txtFeld.Multiline = True
        Me.txtFeld.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtFeld.Anchor = CType(15, System.Windows.Forms.AnchorStyles)
        Me.txtFeld.Font = New System.Drawing.Font("Courier New", 10.0!)
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(510, 322)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(85, 27)
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Text = "OK"
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Anchor = CType(10, System.Windows.Forms.AnchorStyles)
        '
        'cmdAbbrechen
        '
        Me.cmdAbbrechen.Location = New System.Drawing.Point(605, 322)
        Me.cmdAbbrechen.Name = "cmdAbbrechen"
        Me.cmdAbbrechen.Size = New System.Drawing.Size(85, 27)
        Me.cmdAbbrechen.TabIndex = 2
        Me.cmdAbbrechen.Text = "Abbrechen"
        Me.cmdAbbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAbbrechen.Anchor = CType(10, System.Windows.Forms.AnchorStyles)
        '
        'FrmFeldlupe
        '
        Me.ClientSize = New System.Drawing.Size(700, 360)
        Me.Controls.Add(Me.txtFeld)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdAbbrechen)
        Me.CancelButton = Me.cmdAbbrechen
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "FrmFeldlupe"
        Me.Text = "Feldlupe"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents txtFeld As System.Windows.Forms.TextBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdAbbrechen As System.Windows.Forms.Button
End Class
