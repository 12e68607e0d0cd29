''' <summary>Schickt eine Anregung oder Problemmeldung mit den SMTP-Daten aus FeedbackReceiver.</summary>
Public Class FrmFeedback

    Private Sub CmdSenden_Click(sender As Object, e As EventArgs) Handles cmdSenden.Click
        ' A blank message is rejected before any mail is sent.
        If txtText.Text.Trim = "" Then
            MessageBox.Show("Bitte eine Nachricht eingeben.")
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        ' The program version is appended to the body of the message.
        Dim Ergebnis As String = SendSMTPeMail(FeedbackReceiver.SMTPEmpfaenger, FeedbackReceiver.SMTPAbsender, "SynoNor Feedback: " & txtBetreff.Text,
                                               txtText.Text & vbNewLine & vbNewLine & GetProgrammversion(True), FeedbackReceiver.SMTPServer, 1, Nothing,
                                               FeedbackReceiver.SMTPAuthUser, FeedbackReceiver.SMTPAuthPassword, FeedbackReceiver.SMTPPort, "", FeedbackReceiver.SMTPEnableSSL)
        Cursor = Cursors.Default
        Protokoll.WriteEntry("Feedback: " & Ergebnis, 999)
        lblErgebnis.Text = Ergebnis
        ' A result starting with "FEHLER", in any case, shows pink; anything else shows green.
        lblErgebnis.BackColor = If(Ergebnis.ToUpper.StartsWith("FEHLER"), Color.LightPink, Color.LightGreen)
    End Sub

    Private Sub CmdSchliessen_Click(sender As Object, e As EventArgs) Handles cmdSchliessen.Click
        Close()
    End Sub

End Class
