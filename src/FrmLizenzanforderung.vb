' Lets the user request a program license by e-mail and shows the license file that is already
' installed. Load restores the saved form fields, computes the machine hash, decrypts the license
' file for display and, if the shop address is still empty, fills it from the database. Closing
' the form writes the fields back under the same "APPPARAMETER" key, so entries survive between
' sessions. The request button validates the fields and builds a plain-text request. It copies
' that text to the clipboard and then offers to open it in the default mail program through MAPI.
Imports System.IO

Public Class FrmLizenzanforderung

    Private Sub FrmLizenzanforderung_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Saves every form field under the same key that Load reads, so the next opening of the
        ' form shows the same entries.
        Call mdlPureComponentsFB.Pure_Formularfelder_Schreiben(Me, "APPPARAMETER", Nothing, Nothing)
    End Sub
    Private Sub FrmLizenzanforderung_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strSQL As String = ""
        ' Restores the fields before anything else in Load, so the database lookup below only runs
        ' when no saved shop address was restored.
        Call mdlPureComponentsFB.Pure_Formularfelder_Laden(Me, "APPPARAMETER", Nothing, Nothing)
        txtHash.Text = GetHashLizenz()

        'Vorige Lizenzeinträge in LIZENZORDNER lesen
        Dim lizenz_datei As String = mdlAllgemein.CommonAppDataFolder & "\Lizenz\SynoNor.CS"
        Dim datei_text As String = ""
        If File.Exists(lizenz_datei) Then
            datei_text = My.Computer.FileSystem.ReadAllText(lizenz_datei)
            ' The file is stored encrypted; only the decrypted text is shown, and the box is set
            ' read-only at the end of Load.
            datei_text = Text_Entschluesseln("<LIZENZ_SCHLUESSEL>", datei_text, True)
            txtLizenz.Text = datei_text
        Else
            txtLizenz.Text = "Keine Lizenzdatei gefunden."
        End If

        mdlAllgemein.Meldung = "Hier können Sie einmalig eine kostenlose Lizenz anfordern." & vbNewLine
        mdlAllgemein.Meldung &= "Wenn Sie eine endgültige Lizenz erworben haben sehen Sie hier die Einträge." & vbNewLine
        mdlAllgemein.Meldung &= "Wenn Sie eine Lizenz erhalten haben muss diese in den 'Lizenz-Ordner' kopiert werden." & vbNewLine
        mdlAllgemein.Meldung &= "Den richtigen Ordner öffnen Sie durch Klick auf den Button." & vbNewLine
        mdlAllgemein.Meldung &= "Die Daten, die Sie übermitteln werden mit einem Standard-E-Mail Programm übermittelt." & vbNewLine
        mdlAllgemein.Meldung &= "Es erfolgt keine versteckte Kommunikation mit Allerex." & vbNewLine

        lblHinweis.Text = mdlAllgemein.Meldung
        ' Any database error is swallowed here, so the form still opens and the shop address
        ' simply stays empty for the user to type in.
        Try
            If txtLizenzShopadresse.Text.Trim = "" _
            AndAlso mdlSynoNor.Mysql_CheckTableState = True Then
                ' Takes the host of the shop row whose main_id is null and uses it as the
                ' suggested license address.
                strSQL = "Select host from s_core_shops where main_id is null;"
                txtLizenzShopadresse.Text = mdlMySQLDatenbank.MySQLGetStringVALUE(strSQL)
            End If
        Catch ex As Exception
        End Try

        txtLizenz.ReadOnly = True

    End Sub
    Private Sub CmdLizenzordnerOeffnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLizenzordnerOeffnen.Click
        'Bild Lizenz Ordner öffnen
        Dim startInfo As ProcessStartInfo = New ProcessStartInfo
        startInfo.FileName = mdlAllgemein.CommonAppDataFolder & "\Lizenz"
        startInfo.WindowStyle = ProcessWindowStyle.Normal
        Try
            ' Starting a folder path opens it in the shell's file browser; a missing folder raises
            ' an exception instead.
            Process.Start(startInfo)
        Catch ex As Exception
            Meldung = "Der Ordner 'LIZENZ' existiert nicht."
            MessageBox.Show(Meldung, "Ordner fehlt", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions), False)
            ' Falls back to the parent data folder; if that also fails, the error is ignored and
            ' nothing opens.
            startInfo.FileName = mdlAllgemein.CommonAppDataFolder
            startInfo.WindowStyle = ProcessWindowStyle.Normal
            Try
                Process.Start(startInfo)
            Catch ex2 As Exception

            End Try
        End Try
    End Sub
    Private Sub CmdLizenzAnfordern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLizenzAnfordern.Click
        Dim strSHopurl As String = ""
        Dim blnFound As Boolean = False
        Dim intChr As Integer = 0

        ' Each failing check below overwrites this message, so every problem is logged but only
        ' the last one is shown. Example: with an empty first name and an empty city, both are
        ' logged and the box shows "Kein Ort angegeben.".
        Meldung = ""
        ' The company and e-mail fields are not trimmed, so a value made only of spaces passes
        ' these two checks.
        If txtLizenzFirma.Text = "" Then
            Meldung = "keine Firmenbezeichnung hinterlegt - die Software ist ausschließlich für Firmenkunden mit einem Shopware Shop System vorgesehen."
            Protokoll.WriteErrorEntry(Meldung)
        End If
        If txtLizenzVorname.Text.Trim = "" Then
            Meldung = "Kein Vorname angegeben."
            Protokoll.WriteErrorEntry(Meldung)
        End If
        If txtLizenzNachname.Text.Trim = "" Then
            Meldung = "Kein Nachname angegeben."
            Protokoll.WriteErrorEntry(Meldung)
        End If
        If txtLizenzStrasse.Text.Trim = "" Then
            Meldung = "Keine Strasse angegeben."
            Protokoll.WriteErrorEntry(Meldung)
        End If
        If txtLizenzPLZ.Text.Trim = "" Then
            Meldung = "Keine Postleitzahl (PLZ) eingegeben."
            Protokoll.WriteErrorEntry(Meldung)
        End If
        If txtLizenzOrt.Text.Trim = "" Then
            Meldung = "Kein Ort angegeben."
            Protokoll.WriteErrorEntry(Meldung)
        End If
        If txtLizenzEmailAdresse.Text = "" Then
            Meldung = "Keine E-Mail Adresse angegeben, an die die Lizenz geschickt werden soll."
            Protokoll.WriteErrorEntry(Meldung)
        ElseIf InStr(txtLizenzEmailAdresse.Text, "@") = 0 Then
            Meldung = "Die E-Mail Adresse kann nicht stimmen - kein @ Zeichen gefunden."
            Protokoll.WriteErrorEntry(Meldung)
        End If
        If txtLizenzShopadresse.Text.Trim = "" Then
            Meldung = "Die Shopadresse fehlt."
            Protokoll.WriteErrorEntry(Meldung)
        End If

        ' Returns without building anything if any field check failed.
        If Meldung <> "" Then
            MessageBox.Show(Meldung)
            Exit Sub
        End If

        'Shopadresse prüfen, 
        'ohne Domänenname wird keine Lizenz vergeben
        strSHopurl = txtLizenzShopadresse.Text.ToUpper
        ' "HTTPS" must be removed before "HTTP"; otherwise a stray S would remain and count as a
        ' letter.
        strSHopurl = Replace(strSHopurl, "HTTPS", "")
        strSHopurl = Replace(strSHopurl, "HTTP", "")
        strSHopurl = Replace(strSHopurl, "/", "")
        strSHopurl = Replace(strSHopurl, "\", "")
        strSHopurl = Replace(strSHopurl, ".", "")
        blnFound = False
        For intChr = Asc("A") To Asc("Z") Step 1
            If InStr(strSHopurl, Chr(intChr)) > 0 Then
                blnFound = True
                Exit For
            End If
        Next
        ' Only a warning is shown here; the method then continues to build the request.
        If blnFound = False Then
            MessageBox.Show("Die Shopadresse muss eine gültiger Domänenname sein und darf nicht nur die IP Adresse sein! " &
                            "Ohne gültige, reale Adresse wird keine Lizenz vergeben!")
        End If

        Dim EmailEx As String = ""
        EmailEx = "Beantragung der Programmlizenz für " & vbNewLine
        EmailEx &= My.Application.Info.Title & ": " & My.Application.Info.Description & vbNewLine
        EmailEx = EmailEx.Replace("RPX 1.3.4702.1473", "") 'Sicherheitscode des Programms aus email entfernen.

        EmailEx &= "gewünschte Version: "
        If RadLizenzJahr.Checked Then
            EmailEx &= "kostenpflichtige Jahreslizenz"
        End If
        If RadLizenzMonat.Checked Then
            EmailEx &= "einmalig kostenlose Monatslizenz"
        End If
        EmailEx &= vbNewLine
        Try
            ' The version is queried again only when the stored number is one of these three
            ' values; a failed query is ignored and the stored values are used as they are.
            If SWVersionInteger = 0 Or SWVersionInteger = 1000 Or SWVersionInteger = 4000 Then
                Shopware5_APIGetVersion_HTTP()
            End If
        Catch ex As Exception
        End Try
        Try
            ' Each optional section sits in its own Try, so a failure there leaves that line out
            ' but the rest of the request is still built.
            EmailEx &= "verwendete Shopwareversion: " & SWVersionInteger.ToString & ", " & SWversionString & vbNewLine
        Catch ex As Exception
        End Try
        Try
            EmailEx &= "verwendete SynoNor Version: " & GetProgrammversion(False) & vbNewLine
        Catch ex As Exception

        End Try
        EmailEx &= vbNewLine
        EmailEx &= "Die Lizenz ist an die angegebene Webadresse gebunden." & vbNewLine & vbNewLine
        EmailEx &= "Mir ist bewusst, dass ein Übertragen der Lizenz auf eine andere Webadresse nicht möglich ist." & vbNewLine
        EmailEx &= "Meine Webadresse: " & vbNewLine
        EmailEx &= "-------------------------------------------------------------------- " & vbNewLine
        EmailEx &= txtLizenzShopadresse.Text & vbNewLine
        EmailEx &= "-------------------------------------------------------------------- " & vbNewLine
        EmailEx &= "Computer-Hashcode: " & txtHash.Text & vbNewLine
        EmailEx &= vbNewLine
        EmailEx &= "Meine Rechnungsadresse " & vbNewLine
        EmailEx &= "Firmenname: " & txtLizenzFirma.Text & vbNewLine
        EmailEx &= "Vorname: " & txtLizenzVorname.Text & vbNewLine
        EmailEx &= "Nachname: " & txtLizenzNachname.Text & vbNewLine
        EmailEx &= "Strasse:" & txtLizenzStrasse.Text & vbNewLine
        EmailEx &= "PLZ + ORT:" & txtLizenzPLZ.Text & " " & txtLizenzOrt.Text & vbNewLine
        EmailEx &= "E-Mail: " & txtLizenzEmailAdresse.Text & vbNewLine
        ' The text is copied before the user is asked, so it is on the clipboard even if they
        ' decline or the mail program fails.
        My.Computer.Clipboard.SetText(EmailEx)

        Meldung = "Nun wird eine E-Mail erzeugt, die die Lizenz-Informationen an Allerex schickt." & vbNewLine
        Meldung &= "Die E-Mail wird über das Standard E-Mail Programm verschickt, sofern eines als Standard hinterlegt ist." & vbNewLine
        Meldung &= "Sie haben die komplette Übersicht, welche Daten verschickt werden." & vbNewLine
        Meldung &= vbNewLine
        Meldung &= "Diese Informationen wurden auch in die Zwischenablage kopiert."
        ' Any answer other than No continues; with Yes/No buttons, that means Yes.
        If MessageBox.Show(Meldung,
                           "Lizenz beantragen.",
                           MessageBoxButtons.YesNo,
                           MessageBoxIcon.Information,
                           MessageBoxDefaultButton.Button1,
                           CType(0, MessageBoxOptions),
                           False) <> Windows.Forms.DialogResult.No Then
            Try
                Dim mm As SendFileTo.MAPI = New SendFileTo.MAPI()
                mm.AddRecipientTo("info@softwarehaus.example")
                ' The subject depends on the selected radio button. If neither button is checked,
                ' no mail window opens, but the closing hint is still shown.
                If RadLizenzMonat.Checked Then
                    mm.SendMailPopup("Beantragung einer einmalig kostenlosen Lizenz für " & My.Application.Info.Title, EmailEx)
                End If
                If RadLizenzJahr.Checked Then
                    mm.SendMailPopup("Beantragung einer kostenpflichtigen Jahreslizenz für " & My.Application.Info.Title, EmailEx)
                End If
            Catch ex As Exception
                Meldung = "Das E-Mailprogramm konnte nicht gestartet werden. " &
                    "Die Lizenzinformationen stehen in der Zwischenablage. " &
                    "Bitte die Informationen für die Erstellung der Lizenz an Allerex GmbH mailen."
                MessageBox.Show(Meldung,
                                "Kann E-Mailprogramm nicht starten.",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error,
                                MessageBoxDefaultButton.Button1,
                                CType(0, MessageBoxOptions),
                                False)
            End Try
            ' This hint appears whether or not the mail window opened, because the code cannot
            ' tell whether the mail program actually started.
            Meldung = "Wenn das E-Mail Programm nun nicht gestartet ist, dann finden Sie die Lizenzinformationen in der Zwischenablage. (STRG+C in einem Schreib- / Mailprogramm)"
            MessageBox.Show(Meldung)
        End If
    End Sub
    Private Sub LinkLblPreise_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLblPreise.LinkClicked
        System.Diagnostics.Process.Start("https://www.softwarehaus.example")
    End Sub
    Private Sub RadLizenzMonat_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadLizenzMonat.CheckedChanged
        ' Each radio handler clears the other button when its own button is checked, so at most
        ' one license type is selected at a time.
        If RadLizenzMonat.Checked Then
            RadLizenzJahr.Checked = False
        End If
    End Sub
    Private Sub RadLizenzJahr_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadLizenzJahr.CheckedChanged
        If RadLizenzJahr.Checked Then
            RadLizenzMonat.Checked = False
        End If
    End Sub

    Private Sub FrmLizenzanforderung_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Sets the monthly license as the default once the form is visible, after Load has run;
        ' the handler above then clears the yearly option.
        RadLizenzMonat.Checked = True
    End Sub
End Class
