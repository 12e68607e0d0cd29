<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmEinstReorgMySQLSpeedtest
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
        Me.PanelOben = New System.Windows.Forms.Panel()
        Me.LblHeadline = New System.Windows.Forms.Label()
        Me.PanelBedienung = New System.Windows.Forms.Panel()
        Me.CmdSpeedtestStarten = New System.Windows.Forms.Button()
        Me.LblSpeedtestInfo = New System.Windows.Forms.Label()
        Me.DGVSpeedtest = New System.Windows.Forms.DataGridView()
        Me.PanelOben.SuspendLayout()
        Me.PanelBedienung.SuspendLayout()
        CType(Me.DGVSpeedtest, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelOben
        '
        Me.PanelOben.BackColor = System.Drawing.Color.SteelBlue
        Me.PanelOben.Controls.Add(Me.LblHeadline)
        Me.PanelOben.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelOben.Name = "PanelOben"
        Me.PanelOben.Size = New System.Drawing.Size(760, 41)
        Me.PanelOben.TabIndex = 0
        '
        'LblHeadline
        '
        Me.LblHeadline.AutoSize = True
        Me.LblHeadline.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!)
        Me.LblHeadline.ForeColor = System.Drawing.Color.White
        Me.LblHeadline.Location = New System.Drawing.Point(12, 9)
        Me.LblHeadline.Name = "LblHeadline"
        Me.LblHeadline.TabIndex = 0
        Me.LblHeadline.Text = "MySQL Speedtest"
        '
        'PanelBedienung
        '
        Me.PanelBedienung.Controls.Add(Me.CmdSpeedtestStarten)
        Me.PanelBedienung.Controls.Add(Me.LblSpeedtestInfo)
        Me.PanelBedienung.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelBedienung.Name = "PanelBedienung"
        Me.PanelBedienung.Size = New System.Drawing.Size(760, 50)
        Me.PanelBedienung.TabIndex = 1
        '
        'CmdSpeedtestStarten
        '
        Me.CmdSpeedtestStarten.Location = New System.Drawing.Point(12, 10)
        Me.CmdSpeedtestStarten.Name = "CmdSpeedtestStarten"
        Me.CmdSpeedtestStarten.Size = New System.Drawing.Size(150, 30)
        Me.CmdSpeedtestStarten.TabIndex = 0
        Me.CmdSpeedtestStarten.Text = "Test starten"
        Me.CmdSpeedtestStarten.UseVisualStyleBackColor = True
        '
        'LblSpeedtestInfo
        '
        Me.LblSpeedtestInfo.AutoSize = True
        Me.LblSpeedtestInfo.Location = New System.Drawing.Point(175, 18)
        Me.LblSpeedtestInfo.Name = "LblSpeedtestInfo"
        Me.LblSpeedtestInfo.TabIndex = 1
        '
        'DGVSpeedtest
        '
        Me.DGVSpeedtest.AllowUserToAddRows = False
        Me.DGVSpeedtest.AllowUserToDeleteRows = False
        Me.DGVSpeedtest.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DGVSpeedtest.BackgroundColor = System.Drawing.Color.White
        Me.DGVSpeedtest.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVSpeedtest.Name = "DGVSpeedtest"
        Me.DGVSpeedtest.ReadOnly = True
        Me.DGVSpeedtest.TabIndex = 2
        '
        'FrmEinstReorgMySQLSpeedtest
        '
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(760, 500)
        Me.Controls.Add(Me.DGVSpeedtest)
        Me.Controls.Add(Me.PanelBedienung)
        Me.Controls.Add(Me.PanelOben)
        Me.Name = "FrmEinstReorgMySQLSpeedtest"
        Me.Text = "MySQL Speedtest"
        Me.PanelOben.ResumeLayout(False)
        Me.PanelOben.PerformLayout()
        Me.PanelBedienung.ResumeLayout(False)
        Me.PanelBedienung.PerformLayout()
        CType(Me.DGVSpeedtest, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents PanelOben As System.Windows.Forms.Panel
    Friend WithEvents LblHeadline As System.Windows.Forms.Label
    Friend WithEvents PanelBedienung As System.Windows.Forms.Panel
    Friend WithEvents CmdSpeedtestStarten As System.Windows.Forms.Button
    Friend WithEvents LblSpeedtestInfo As System.Windows.Forms.Label
    Friend WithEvents DGVSpeedtest As System.Windows.Forms.DataGridView
End Class
