''' <summary>Programmname, Version und Copyright.</summary>
Public Class FrmInfo

    Private Sub FrmInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblProgramm.Text = My.Application.Info.ProductName
        lblVersion.Text = GetProgrammversion(True)
        lblCopyright.Text = My.Application.Info.Copyright
    End Sub

    Private Sub CmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        Close()
    End Sub

End Class
