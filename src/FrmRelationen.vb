''' <summary>Zeigt die möglichen Werte der zum Feld gehörenden Shop-Tabelle (MySQLDataset "Relationen").</summary>
Public Class FrmRelationen

    Private Sub FrmRelationen_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Visible AndAlso MySQLDataset.Tables.Contains("Relationen") Then
            DGVRelationen.DataSource = MySQLDataset.Tables("Relationen")
            DGVRelationen.AutoResizeColumns()
        End If
    End Sub

End Class
