''' <summary>
''' Kennwortabfrage für die Freischaltung; OK nur, wenn das eingegebene Kennwort dem vom
''' Aufrufer in lblKennwortVorgabe gesetzten entspricht.
''' </summary>
Public Class FrmPasswordInputBox

    Private Sub CmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        If txtKennwort.Text = lblKennwortVorgabe.Text Then
            DialogResult = DialogResult.OK
        Else
            Protokoll.WriteEntry("Freischaltung mit falschem Kennwort versucht.", 999)
            MessageBox.Show("Das Kennwort ist falsch.", "Freischaltung", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtKennwort.SelectAll()
            txtKennwort.Focus()
        End If
    End Sub

End Class
