''' <summary>Zeigt eine Feldzuweisung (F2, bearbeitbar) oder ihre Vorschau (F3) groß an.</summary>
Public Class FrmFeldlupe

    Private Sub FrmFeldlupe_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtFeld.SelectionStart = txtFeld.Text.Length
        txtFeld.Focus()
    End Sub

End Class
