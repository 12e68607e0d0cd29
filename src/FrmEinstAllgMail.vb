''' <summary>
''' Mail settings form whose field values are loaded on open and written on close through the shared
''' form-field routines, keyed by "APPPARAMETER". The test button checks server, recipient, port and
''' sender in that order and sends the first failure to one error label. If all checks pass, it
''' writes the fields, calls Email_ProtokollParameter_Zusammenstellen and sends a test mail through
''' SendSMTPeMail. The returned text is shown in the result label, colored by whether it starts with
''' "FEHLER".
''' </summary>
Public Class FrmEinstAllgMail


    Private Sub FrmEinstMySQL_FormClosing(sender As Object, e As Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The password is masked again before the fields are written, as the test path also does
        ' before its write.
        Me.TxtSMTPAuthPassword.PasswordChar = "*"

        ' Formulareinstellungen sichern
        Pure_Formularfelder_Schreiben(Me, "APPPARAMETER", Nothing, Nothing)

    End Sub

    Private Sub FrmEinstMySQL_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Pure_Formularfelder_Laden(Me, "APPPARAMETER", Nothing, Nothing)

        Protokoll.WriteEntry("Modul Einstellungen Mail wurde aufgerufen", 999)
    End Sub

    ' Password zeigen
    Private Sub CmdFTPPasswordView_Click(sender As System.Object, e As System.EventArgs) Handles CmdFTPPasswordView.Click
        ' vbNullChar as PasswordChar shows the text in plain form, so each click flips between
        ' masked and plain.
        If Me.TxtSMTPAuthPassword.PasswordChar = vbNullChar Then
            Me.TxtSMTPAuthPassword.PasswordChar = "*"
        Else
            Me.TxtSMTPAuthPassword.PasswordChar = vbNullChar
        End If
        ' Focus goes back to the password box after the button click took it.
        Me.TxtSMTPAuthPassword.Select()
        Me.TxtSMTPAuthPassword.Refresh()
    End Sub

    Private Sub CmdMailTest_Click(sender As System.Object, e As System.EventArgs) Handles CmdMailTest.Click
        Dim result As String
        Dim meldung As String
        Dim port As Integer

        ' SMTP Server Name überprüfen
        If Me.TxtSMTPServer.Text = "" Then
            meldung = "Kein SMTP Server angegeben."

            Me.TxtSMTPServer.Select()

            ' Each failed check sets meldung and jumps, so only the first problem is reported;
            ' with server and recipient both empty, only the server message appears.
            GoTo MILfehler

        End If

        ' Mailempfänger überprüfen
        If Me.TxtSMTPEmpfaenger.Text = "" Then
            meldung = "Kein Mailempfänger angegeben."

            Me.TxtSMTPEmpfaenger.Select()

            GoTo MILfehler

        End If

        ' Port überprüfen
        If Me.TxtSMTPPort.Text = "" Then
            meldung = "Kein SMTP Port angegeben. Der Standardport ist 25"
            Me.TxtSMTPPort.Select()

            GoTo MILfehler
        End If
        Try
            ' For example, "587" gives 587, while "abc" or "99999999999" reaches the Catch.
            port = CInt(Me.TxtSMTPPort.Text)
        Catch ex As Exception
            ' CInt throws InvalidCastException for text that is not a number and
            ' OverflowException for one outside the Integer range.
            meldung = "Ungültiger SMTP Port angegeben. Der Standardport ist 25"
            Me.TxtSMTPPort.Select()
            GoTo MILfehler
        End Try

        ' Absender überprüfen
        If Me.TxtSMTPAbsender.Text = "" Then
            meldung = "Kein Mailabsender angegeben."
            Me.TxtSMTPAbsender.Select()
            GoTo MILfehler
        End If

        ' Alle Angaben vorhanden, Mail aufbauen und erstellen
        Me.TxtSMTPAuthPassword.PasswordChar = "*"
        Pure_Formularfelder_Schreiben(Me, "APPPARAMETER", Nothing, Nothing)
        Email_ProtokollParameter_Zusammenstellen()

        Me.Cursor = Cursors.WaitCursor

        ' The port was converted with CInt above, so it is text that converts to an Integer,
        ' e.g. "587".
        result = SendSMTPeMail(Me.TxtSMTPEmpfaenger.Text, Me.TxtSMTPAbsender.Text, "Testnachricht von NorsaRel für Shopware", "Testnachricht von NorsaRel für Shopware", Me.TxtSMTPServer.Text, 1, Nothing, Me.TxtSMTPAuthUserName.Text, Me.TxtSMTPAuthPassword.Text, port, "", Me.chkSMTPEnableSSL.Checked)

        Me.Cursor = Cursors.Default

        ' Ergebnis auswerten
        Protokoll.WriteEntryProcedure(result, 999)

        ' ToUpper makes the test case-insensitive, so "Fehler: …" turns pink and any other text
        ' turns green.
        If result.ToUpper.StartsWith("FEHLER") Then
            Me.lblSMTPVerbindungMeldung.BackColor = Color.LightPink
        Else
            Me.lblSMTPVerbindungMeldung.BackColor = Color.LightGreen
        End If
        Me.lblSMTPVerbindungMeldung.Text = result
        Me.lblSMTPVerbindungMeldung.Visible = True

        ' Leaving here keeps the success path from falling into the error label below.
        Exit Sub

MILfehler:
        ' Fehler geloggt und angezeigt
        Protokoll.WriteEntryProcedure(meldung, 999)

        Me.lblSMTPVerbindungMeldung.Visible = True
        Me.lblSMTPVerbindungMeldung.Text = meldung
        Me.lblSMTPVerbindungMeldung.BackColor = Color.LightPink
    End Sub

End Class
