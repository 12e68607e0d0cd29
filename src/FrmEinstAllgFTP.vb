' Settings dialog for the connection to a web shop's server: it validates and stores the
' file-transfer and shop-address fields, tests the connection, uploads server scripts and reads
' the shop's version. Fields are loaded from the APPPARAMETER store when the form opens and
' written back on close and before each connection, upload or version query, so shared helpers see
' current values. The test and upload handlers follow the same path: validate, connect through
' ChilkatFtp_Verbindung_Aufbauen (an empty return means success), check or create remote folders,
' then call Shopware5_APIGetVersion_HTTP and branch on the shared SWVersionInteger. At 5000 or
' above, control passes to Check_Mit_Rest, which repeats the version query through the REST
' endpoint and restores the earlier version globals if that query fails.
Option Strict Off

Imports PureComponents.EntrySet

Public Class FrmEinstAllgFTP

    ''' <summary>
    ''' Tests the stored connection settings. The order is: check the inputs, save the form,
    ''' connect, require a crypto folder, confirm the remote media folder exists, then classify the
    ''' shop version. Each failed check stops the handler after one message, so only the first
    ''' problem is reported.
    ''' </summary>
    Private Sub CmdFTPTest_Click(sender As Object, e As EventArgs) Handles cmdFTPTest.Click

        Dim FTPRootfolder As String
        Dim shoploeadresse As String = ""
        Dim phppruefadresse As String = ""
        Dim ergebnis As String = ""

        ' Stays empty unless a root folder is entered, so remote paths then start directly with
        ' "/media/" or "/engine".
        FTPRootfolder = ""

        'Erst mal Prüfung der eingaben:

        If Strings.Left(txtFTPHostname.Text, 4).ToLower = "ftp:" Or Strings.Left(txtFTPHostname.Text, 4).ToLower = "http" Then
            Meldung = "Der FTP Hostname ist NUR die reine Adresse ohne ftp:// oder http:// - Anstelle des Namens können Sie auch die entsprechende IP Adresse eingeben."
            Protokoll.WriteEntry(Meldung, 999)
            MessageBox.Show(Meldung)
            Exit Sub
        End If

        If txtFTPUserID.Text = "" Then
            MessageBox.Show("Kein Hostbenutzername eingetragen.", "FEHLER", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        If txtFTPPassword.Text = "" Then
            MessageBox.Show("Kein Hostkennwort eingetragen.", "FEHLER", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        If txtFTPPort.Text = "" Then
            MessageBox.Show("Keine Portnummer eingetragen.", "FEHLER", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        If txtFTPHostname.Text = "" Then
            MessageBox.Show("Kein Hostname eingetragen.", "FEHLER", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        ' The shop address is trimmed only for the empty test. Any entry that does not start with
        ' "http" is rejected, in any letter case, so both http and https addresses pass.
        If txtshopadresse.Text.Trim = "" Then
            MessageBox.Show("Keine Shopadresse angegeben.")
            Exit Sub
        ElseIf Not txtshopadresse.Text.ToLower.StartsWith("http") Then
            MessageBox.Show("Die Shopadresse fängt nicht mit http an - das kann so nicht stimmen!")
            Exit Sub
        End If

        ' An empty root folder is allowed and means the server's top level. A non-empty one must
        ' start with "/" and must not end with "/" or "\". For example, "/httpdocs" passes, while
        ' "httpdocs" and "/httpdocs/" are rejected. This keeps the joins with "/media/" and
        ' "/engine..." below free of doubled or missing slashes.
        If txtFTPRootfolder.Text <> "" Then
            If Not txtFTPRootfolder.Text.StartsWith("/") Then
                MessageBox.Show("Der Rootfolder muss mit einem / Zeichen anfangen", "FEHLER", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Exit Sub
            Else
                If txtFTPRootfolder.Text.EndsWith("/") Or txtFTPRootfolder.Text.EndsWith("\") Then
                    MessageBox.Show("Der Rootfolder darf nicht mit \ oder / enden", "FEHLER", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End If
            End If
        End If

        'Nun beginnt die Verbindung:

        Cursor.Current = Cursors.WaitCursor

        ' The form is saved before connecting, so the stored parameters match what was just
        ' validated when the connection helper runs.
        Pure_Formularfelder_Schreiben(Me, "APPPARAMETER", Nothing, Nothing)

        shoploeadresse = txtshopadresse.Text.Trim

        LblFTPVerbindungMeldung.Visible = True
        LblFTPVerbindungMeldung.Text = "FTP Verbindung wird aufgebaut - Timeout: 30 Sekunden..."
        LblFTPVerbindungMeldung.Style.BackColor = Color.LightGreen
        WriteZugangsdaten2Protokoll()
        LblFTPVerbindungMeldung.Visible = True
        LblFTPVerbindungMeldung.Text = "FTP Verbindung wird aufgebaut - Timeout: 30 Sekunden..."
        LblFTPVerbindungMeldung.Style.BackColor = Color.LightGreen

        If txtFTPRootfolder.Text <> "" Then
            FTPRootfolder = txtFTPRootfolder.Text
        End If

        Cursor.Current = Cursors.WaitCursor
        ' The True argument is passed unchanged to the shared connection helper. A non-empty
        ' return is treated as error text and shown under the failure message.
        ergebnis = ChilkatFtp_Verbindung_Aufbauen(True)
        Cursor.Current = Cursors.Default
        If ergebnis <> "" Then
            LblFTPVerbindungMeldung.Text = "FEHLER beim Versuch die Verbindung zum FTP Server herzustellen." & vbNewLine & ergebnis
            LblFTPVerbindungMeldung.Style.BackColor = Color.LightPink
            ' The disconnect is wrapped in an empty Try so that a connection that never fully
            ' opened cannot raise a second error here.
            Try
                ChilkatFTP.Disconnect()
            Catch ex As Exception
            End Try
        Else
            ' This check comes after a successful connect, so the connection itself is tested even
            ' without a crypto folder. The version check below still needs the folder.
            If (txtFTPCryptoFolder.Text.Length = 0) Then
                MessageBox.Show("Kein Krypto-Ordner eingetragen / angelegt. Bitte noch 'generieren'", "Krypto-Ordner fehlt.", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If

            Meldung = "FTP Verbindung korrekt aufgebaut. Media Ordner wird geprüft."
            LblFTPVerbindungMeldung.Text = Meldung
            ' Uploading scripts is only enabled after a successful connection in this handler.
            cmdPHPScriptUpload.Enabled = True

            Dim ftpcmdError As Boolean
            ftpcmdError = False

            ' The flag ends up True only when the media folder exists under the root folder. False
            ' takes the error branch below, which points the user to the root-folder setting.
            If ChilKatFTP_ExistsDir(FTPRootfolder + "/media/") = False Then
                ftpcmdError = False
            Else
                ftpcmdError = True
            End If

            If ftpcmdError = False Then
                Meldung = "Der Ordner " & vbNewLine
                Meldung = Meldung & FTPRootfolder & "\media" & vbNewLine
                Meldung = Meldung & "der auf dem FTP Server im Hauptverzeichnis vorhanden sein sollte kann nicht gefunden werden." & vbNewLine
                Meldung = Meldung & "Das ist meistens ein Zeichen dafür, dass der FTP-Rootfolder falsch ist." & vbNewLine
                Meldung = Meldung & "Der Ordner darf keinesfalls manuell angelegt werden - sondern die Einstellungen hier im SynoNor stimmen nicht!" & vbNewLine
                Meldung = Meldung & "Bitte prüfen Sie den Rootfolder !"
                Protokoll.WriteEntryProcedure(Meldung, 999)
                LblFTPVerbindungMeldung.Text = Meldung
                LblFTPVerbindungMeldung.Visible = True
                LblFTPVerbindungMeldung.Style.BackColor = Color.Pink
                MessageBox.Show(Meldung, "Fehler!", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If

            Shopware5_APIGetVersion_HTTP()
            ' The version is classified in three bands. Up to 4001 counts as a failed read, 5000
            ' and above triggers the REST check, and anything in between is accepted. For example,
            ' a value of 4500 takes the middle branch and shows the version string as success.
            If SWVersionInteger <= 4001 Then

                ' One trailing slash is removed before "/engine/connectors/synonor/" is appended,
                ' so the resulting address has a single separator there.
                If Strings.Right(shoploeadresse, 1) = "/" Then shoploeadresse = Strings.Left(shoploeadresse, Len(shoploeadresse) - 1)
                phppruefadresse = shoploeadresse
                If Strings.Right(phppruefadresse, 1) = "/" Then
                    phppruefadresse = phppruefadresse & "engine/connectors/synonor/"
                Else
                    phppruefadresse = phppruefadresse & "/engine/connectors/synonor/"
                End If

                phppruefadresse = phppruefadresse & txtFTPCryptoFolder.Text & "/getVersion4.php"

                Meldung = "FTP Verbindung korrekt aufgebaut - aber beim Versuch die Shopware Version auszulesen gab es ein Problem: " & vbNewLine
                Meldung = Meldung & "Laden Sie die PHP Dateien erneut hoch!"
                LblFTPVerbindungMeldung.Text = Meldung
                LblFTPVerbindungMeldung.Visible = True
                cmdFTPTest.Text = "testen"
                LblFTPVerbindungMeldung.Style.BackColor = Color.Pink
                MessageBox.Show(Meldung, "Fehler!", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
                ' Host, user and root folder are logged to help diagnose the failure. The password
                ' is written only as asterisks.
                Protokoll.WriteEntryProcedure("FTP: " & txtFTPHostname.Text, 999)
                Protokoll.WriteEntryProcedure("FTPUser: " & txtFTPUserID.Text, 999)
                Protokoll.WriteEntryProcedure("FTPPassword: ********", 999)
                Protokoll.WriteEntryProcedure("FTPRootfolder: " & txtFTPRootfolder.Text, 999)
            ElseIf SWVersionInteger >= 5000 Then
                Me.Check_Mit_Rest()
            Else
                Meldung = "Shopwareversion: " & SWversionString & " gefunden - das zeigt, dass der FTP Zugriff korrekt funktioniert."
                LblFTPVerbindungMeldung.Text = Meldung

                LblFTPVerbindungMeldung.Style.BackColor = Color.LightGreen
                LblFTPVerbindungMeldung.Visible = True

            End If
            ' This logs whichever message the version branch left in Meldung.
            Protokoll.WriteEntryProcedure(Meldung, 999)
        End If

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' The fields are saved on every close, so edits persist even if the user never ran a test or
    ''' an upload.
    ''' </summary>
    Private Sub FrmEinstMySQL_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Pure_Formularfelder_Schreiben(Me, "APPPARAMETER", Nothing, Nothing)
    End Sub

    Private Sub FrmEinstMySQL_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Fields are filled from the same APPPARAMETER store that the save calls write to.
        Pure_Formularfelder_Laden(Me, "APPPARAMETER", Nothing, Nothing)

        Protokoll.WriteEntry("Modul Einstellungen FTP wurde aufgerufen", 999)

        ' Empty combo boxes get the defaults "ohne" and "FTP", so a fresh setup starts with a
        ' plain, unencrypted connection selected.
        If comboftpssl.Text = "" Then comboftpssl.Text = "ohne"
        If ComboFTPProtocol.Text = "" Then ComboFTPProtocol.Text = "FTP"

    End Sub

    ''' <summary>
    ''' Creates a new crypto-folder name. The uploaded scripts live under this name on the server,
    ''' so replacing it needs a confirmation; the dialog defaults to No.
    ''' </summary>
    Private Sub CmdFTPCryptoFolderGenerieren_Click(sender As Object, e As EventArgs) Handles cmdFTPCryptoFolderGenerieren.Click

        If (txtFTPCryptoFolder.Text.Length > 0) Then
            Dim answer As DialogResult
            answer = MessageBox.Show("Ein Krypto-Ordner existiert bereits. Sicher, dass Sie einen neuen generieren wollen?", _
                                        "Neuen Ordner generieren?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If answer = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        ' The box is made writable only for the assignment and then locked again, so users cannot
        ' type a folder name by hand.
        txtFTPCryptoFolder.ReadOnly = False
        txtFTPCryptoFolder.Text = RandomNumberGenerator(25, "", 0)
        txtFTPCryptoFolder.ReadOnly = True
        Cursor.Current = Cursors.Default

    End Sub


    ''' <summary>
    ''' Uploads the server scripts. It connects, makes sure the connector folder chain exists,
    ''' uploads two groups of PHP files from the local PHPSkripte folder, then checks the shop
    ''' version and runs the front-end check. A folder that cannot be created jumps to
    ''' Bearbeitungsende, which resets the button and cursor.
    ''' </summary>
    Private Sub CmdPHPScriptUpload_Click(sender As Object, e As EventArgs) Handles cmdPHPScriptUpload.Click

        Dim FTPRootfolder As String = ""
        Dim FileList As List(Of String)
        Dim FTPPfadliste As New List(Of String)
        Dim phppruefadresse As String = ""
        Dim shoploeadresse As String = ""
        Dim ergebnis As String = ""

        Dim Chilkat_Upload_Result As Chilkat_Upload_Result

        Pure_Formularfelder_Schreiben(Me, "APPPARAMETER", Nothing, Nothing)

        FileList = New List(Of String)
        ' The shop address is read from the stored parameters, which the save call just above
        ' updated, not from the text box.
        shoploeadresse = FBGetProgrammParameter("Shopadresse", FBProgramParameterType.STRING, "APPPARAMETER", Nothing).ToString


        ' The target folder name depends on the crypto folder, so nothing is uploaded until one
        ' has been generated.
        If txtFTPCryptoFolder.Text.Length = 0 Then
            Meldung = "ACHTUNG - bitte erst einen Crypto-ORdner generieren."
            MessageBox.Show(Meldung)
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor

        cmdPHPScriptUpload.Text = "Moment..."
        ' Refresh repaints the form so the "Moment..." caption shows before the blocking connect
        ' and upload work begins.
        Refresh()
        LblFTPVerbindungMeldung.Text = "Anmeldung läuft..."

        If txtFTPRootfolder.Text <> "" Then FTPRootfolder = txtFTPRootfolder.Text

        Cursor.Current = Cursors.WaitCursor
        ergebnis = ChilkatFtp_Verbindung_Aufbauen(True)
        Cursor.Current = Cursors.Default

        If ergebnis <> "" Then
            LblFTPVerbindungMeldung.Text = "FEHLER beim Versuch die Verbindung zum FTP Server herzustellen." & vbNewLine & ergebnis
            Try
                LblFTPVerbindungMeldung.Style.BackColor = Color.LightPink
            Catch ex As Exception
            End Try
            Try
                ChilkatFTP.Disconnect()
            Catch ex As Exception
            End Try
        Else
            FTPPfadliste.Clear()

            ' Paths are listed parent first. Each level exists, or has just been created, before
            ' its child is checked, so every CreateRemoteDir call only adds one level.
            FTPPfadliste.Add("/engine")
            FTPPfadliste.Add("/engine/connectors")
            FTPPfadliste.Add("/engine/connectors/synonor")
            FTPPfadliste.Add("/engine/connectors/synonor/" & txtFTPCryptoFolder.Text)
            For Each Dirname As String In FTPPfadliste
                Meldung = "Ordner " & Dirname & " wird geprüft und gegebenenfalls angelegt..."
                Protokoll.WriteEntryProcedure(Meldung, 999)

                If ChilKatFTP_ExistsDir(FTPRootfolder & Dirname) = False Then
                    Meldung = "Ordner " & Dirname & " wurde nicht gefunden - er wird nun angelegt."
                    Protokoll.WriteEntryProcedure(Meldung, 999)
                    Try
                        ' Exceptions are caught only to change the log text. Whether the folder
                        ' really exists is decided by the ExistsDir check that follows.
                        ChilkatFTP.CreateRemoteDir(FTPRootfolder & Dirname)
                        Meldung = "Ordner " & Dirname & " wurde erfolgreich angelegt."
                    Catch ex As Exception
                        Meldung = "Fehler beim Anlegen vom Ordner: " & Dirname & vbNewLine & ChilkatFTP.LastErrorText
                    End Try
                    Protokoll.WriteEntryProcedure(Meldung, 999)

                    ' A folder still missing after the create attempt stops the whole upload. The
                    ' deeper folders and the script uploads would fail without it.
                    If ChilKatFTP_ExistsDir(FTPRootfolder & Dirname) = False Then
                        Meldung = "Der Ordner: " & FTPRootfolder & Dirname & " konnte nicht angelegt werden..." & vbNewLine
                        Meldung = Meldung & "Der Vorgang wird abgebrochen."
                        Protokoll.WriteErrorEntry(Meldung)
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(Meldung)
                        GoTo Bearbeitungsende
                    End If
                End If
            Next

            FileList.Clear()

            ' These scripts go into the crypto folder. An upload counts as fine when the helper
            ' reports either existing or success.
            FileList.Add("delete.cache4.php")
            FileList.Add("getVersion4.php")
            FileList.Add("getVersion56.php")
            FileList.Add("resizesingleimage4.php")
            FileList.Add("delete.cache41.php")
            FileList.Add("resizeimage5.php")

            ' Each file's errors are caught inside the loop, so one failed upload still lets the
            ' next file be tried.
            For Each Filename As String In FileList
                Meldung = Filename & " wird geprüft..."
                LblFTPVerbindungMeldung.Text = Meldung
                Protokoll.WriteEntry(Meldung, LogMeldungstyp.TRACE)
                Try

                    ' The local source is CommonAppDataFolder\PHPSkripte\name. The target is
                    ' root/engine/connectors/synonor/<crypto folder>/name.
                    Chilkat_Upload_Result = ChilkatFTP_Uploadfile(CommonAppDataFolder & "\PHPSkripte\" & Filename, FTPRootfolder & "/engine/connectors/synonor/" & txtFTPCryptoFolder.Text & "/" & Filename, True, True)

                    If Chilkat_Upload_Result = Chilkat_Upload_Result.existing Or Chilkat_Upload_Result = Chilkat_Upload_Result.success Then
                        Meldung = "Script: " & Filename & " erfolgreich hochgeladen."
                    Else
                        Meldung = "Fehler Script: " & Filename & " konnte nicht hochgeladen werden!"
                    End If
                    LblFTPVerbindungMeldung.Text = Meldung
                    Meldung = Meldung & vbNewLine & FTPRootfolder & "/engine/connectors/synonor/" & txtFTPCryptoFolder.Text & "/" & Filename
                    Protokoll.WriteEntryProcedure(Meldung, 999)
                Catch ex As Exception
                    Meldung = "FEHLER: Script: " & Filename & " konnte nicht hochgeladen werden." & vbNewLine & ex.Message
                    LblFTPVerbindungMeldung.Text = Meldung
                    Meldung = Meldung & vbNewLine & FTPRootfolder & "/engine/connectors/synonor/" & txtFTPCryptoFolder.Text & "/" & Filename
                    Meldung = Meldung & vbNewLine & "Es wird nicht weiter versucht Scriptdateien hochzuladen."
                    Protokoll.WriteErrorEntry("PHPScriptUpload:" & Meldung)
                End Try
            Next


            FileList.Clear()

            ' This script goes to the shop's frontend controllers folder instead of the crypto
            ' folder, and passes False as the third argument to the upload helper.
            FileList.Add("CSGenerateThumnailsFromMediaID.php")

            For Each Filename As String In FileList
                Meldung = Filename & " wird geprüft..."
                LblFTPVerbindungMeldung.Text = Meldung
                Protokoll.WriteEntry(Meldung, LogMeldungstyp.TRACE)
                Try

                    Chilkat_Upload_Result = ChilkatFTP_Uploadfile(CommonAppDataFolder & "\PHPSkripte\" & Filename, FTPRootfolder & "/engine/Shopware/Controllers/Frontend/" & Filename, False, True)

                    If Chilkat_Upload_Result = Chilkat_Upload_Result.existing Or Chilkat_Upload_Result = Chilkat_Upload_Result.success Then
                        Meldung = "Script: " & Filename & " erfolgreich hochgeladen." & vbNewLine
                    Else
                        Meldung = "Fehler Script: " & Filename & " konnte nicht hochgeladen werden!" & vbNewLine
                        ' The library's last error text is appended only when the upload result is
                        ' neither existing nor success.
                        Meldung = Meldung & ChilkatFTP.LastErrorText
                    End If
                    LblFTPVerbindungMeldung.Text = Meldung
                    LblFTPVerbindungMeldung.Text = Meldung
                    Meldung = Meldung & vbNewLine & FTPRootfolder & "/engine/Shopware/Controllers/Frontend/" & Filename
                    Protokoll.WriteEntryProcedure(Meldung, 999)
                Catch ex As Exception
                    Meldung = "FEHLER: Script: " & Filename & " konnte nicht hochgeladen werden." & vbNewLine & ex.Message
                    LblFTPVerbindungMeldung.Text = Meldung
                    Meldung = Meldung & vbNewLine & FTPRootfolder & "/engine/Shopware/Controllers/Frontend/" & Filename
                    Meldung = Meldung & vbNewLine & "Es wird nicht weiter versucht Scriptdateien hochzuladen."
                    Protokoll.WriteErrorEntry("PHPScriptUpload:" & Meldung)
                End Try
            Next

            ' The version is preset to 1000 before the query. If the query does not replace it,
            ' 1000 falls in the 4001-or-below branch and the failure message with the manual test
            ' address is shown.
            SWVersionInteger = 1000
            Shopware5_APIGetVersion_HTTP()
            If SWVersionInteger <= 4001 Then

                If Strings.Right(shoploeadresse, 1) = "/" Then shoploeadresse = Strings.Left(shoploeadresse, Len(shoploeadresse) - 1)
                phppruefadresse = shoploeadresse
                If Strings.Right(phppruefadresse, 1) = "/" Then
                    phppruefadresse = phppruefadresse & "engine/connectors/synonor/"
                Else
                    phppruefadresse = phppruefadresse & "/engine/connectors/synonor/"
                End If

                ' Result: shop address + "/engine/connectors/synonor/" + crypto folder +
                ' "/getVersion4.php". It is shown to the user and put on the clipboard for a
                ' manual browser test.
                phppruefadresse = phppruefadresse & txtFTPCryptoFolder.Text & "/getVersion4.php"

                Meldung = "PHP Dateien hochgeladen - beim Versuch die Shopware Version auszulesen gab es allerdings ein Problem: " & vbNewLine
                Meldung = Meldung & "Geben Sie folgende Adresse im Browser ein:" & vbNewLine
                Meldung = Meldung & phppruefadresse & vbNewLine
                Meldung = Meldung & "Wenn da ein Zugriffsfehler erscheint kontaktieren Sie Allerex oder Ihren Hoster." & vbNewLine
                Meldung = Meldung & "Wahrscheinlich ist eine FTP Umleitung eingerichtet, d.h. das Frontend vom Shop greift nicht auf die FTP Daten zu, die im SynoNor hinterlegt sind." & vbNewLine
                Meldung = Meldung & "Dieses Problem können nur SIE oder der Hoster lösen und hat nichts mit SynoNor zu tun." & vbNewLine
                Meldung = Meldung & "die URL steht auch in der Zwischenablage von Windows so dass Sie diese leicht in die Browserzeile eingeben können."
                ' The test address is copied to the Windows clipboard so the user can paste it
                ' straight into a browser.
                Clipboard.SetText(phppruefadresse)
                LblFTPVerbindungMeldung.Text = Meldung
                LblFTPVerbindungMeldung.Visible = True
                LblFTPVerbindungMeldung.Style.BackColor = Color.Pink
                MessageBox.Show(Meldung, "Fehler!", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
            Else
                Meldung = "Alle Scriptdateien erfolgreich hochgeladen." & vbNewLine
                Meldung = Meldung & "Gefundene Shopwareversion: " & SWversionString
                LblFTPVerbindungMeldung.Text = Meldung

                LblFTPVerbindungMeldung.Style.BackColor = Color.LightGreen
                LblFTPVerbindungMeldung.Visible = True
                ' The success dialog is skipped at 5000 and above, because Check_Mit_Rest, which
                ' runs next in that case, shows its own result dialog.
                If SWVersionInteger < 5000 Then
                    MessageBox.Show(Meldung, "Erfolg!", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
                End If
            End If
            Protokoll.WriteEntryProcedure(Meldung, 999)

            If SWVersionInteger >= 5000 Then
                Me.Check_Mit_Rest()
            End If

            ' The front-end check runs after every successful connection, whatever the version
            ' branch was.
            SW_FrontEndCheck()
        End If

' All paths end here: a normal finish, a failed connect, or the GoTo after a folder could not be
' created.
Bearbeitungsende:


        cmdPHPScriptUpload.Text = "hochladen"
        Cursor.Current = Cursors.Default


    End Sub

    ''' <summary>
    ''' A root folder of just "/" or "\" is cleared when the box loses focus. It would fail the
    ''' no-trailing-slash check in the test handler, and an empty value already means the top level.
    ''' </summary>
    Private Sub TxtFTPRootfolder_LostFocus(sender As Object, e As EventArgs) Handles txtFTPRootfolder.LostFocus
        If txtFTPRootfolder.Text = "/" Or txtFTPRootfolder.Text = "\" Then
            txtFTPRootfolder.Text = ""
        End If
    End Sub

    Private Sub CmdInternetShopoeffnen_Click(sender As Object, e As EventArgs) Handles cmdInternetShopoeffnen.Click
        txtshopadresse.Text = Trim(txtshopadresse.Text)

        If Strings.Left(txtshopadresse.Text, 7).ToLower <> "http://" And Strings.Left(txtshopadresse.Text, 7).ToLower <> "http:\\" And _
            Strings.Left(txtshopadresse.Text, 8).ToLower <> "https://" And Strings.Left(txtshopadresse.Text, 8).ToLower <> "https:\\" Then
            txtshopadresse.Text = "http://" & txtshopadresse.Text
        End If

        Try
            ' Process.Start with an address hands it to the shell, which opens the registered
            ' browser. Any failure is logged and shown as a warning.
            System.Diagnostics.Process.Start(txtshopadresse.Text)
        Catch ex As Exception
            Meldung = "Fehler beim Versuch die Shopadresse im Standard-Browser zu öffnen."
            Protokoll.WriteErrorEntry("cmdInternetShopoeffnen_Click: " & Meldung)
            MessageBox.Show(Meldung, "FEHLER", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

    Private Sub CmdShopAdresseFreigeben_Click(sender As Object, e As EventArgs) Handles cmdShopAdresseFreigeben.Click

        Meldung = "Achtung - wenn Sie die Shopadresse ändern wird Ihre Lizenz für SynoNor evtl. unbrauchbar..." & vbNewLine
        Meldung = Meldung & "Die Lizenz ist an exakt diese Adresse gebunden."

        ' The address box is unlocked only when the user confirms with OK. Cancel, which is also
        ' the default button, leaves it disabled.
        If MessageBox.Show(Meldung, "Lizenz ändern?", MessageBoxButtons.OKCancel, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button2) <> DialogResult.Cancel Then
            txtshopadresse.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Confirms the version through the REST API. It needs an API password, temporarily resets the
    ''' version globals, queries the shop address plus "/api" and either keeps the new version or
    ''' restores the backed-up values. Callers reach it only when the version read earlier is 5000
    ''' or higher.
    ''' </summary>
    Public Sub Check_Mit_Rest()
        Dim backup_SWV_Ganzzahl As Integer
        Dim backup_SWV_String As String
        ' The stored shop address is used, not the text box, so the REST URL matches what the
        ' other helpers read.
        Dim temp_shopadresse As String = FBGetProgrammParameter("Shopadresse", FBProgramParameterType.STRING, "APPPARAMETER", Nothing)
        ShopwareAPIPassword = ""
        ShopwareAPIPassword = Shopware5_GetAPIPassword()
        ' A password ending in "!" is treated as a failure marker from the helper. The check stops
        ' before the version globals are touched.
        If ShopwareAPIPassword.EndsWith("!") Then
            MessageBox.Show("Kann keinen Shopware-API User erkennen." & vbNewLine & _
                            "Bitte legen Sie diesen Benutzer laut Anleitung zunächst über das Backend vom Shop an.")
            Exit Sub
        End If

        ' The earlier version values are backed up so that a failed REST query does not wipe out
        ' the version already found by the first read.
        backup_SWV_Ganzzahl = SWVersionInteger
        backup_SWV_String = SWversionString
        SWversionString = ""
        SWVersionInteger = 0
        ShopwareAPIUrl = temp_shopadresse & "/api"
        ' Here the helper's return value is used as the version string. A "!" anywhere in it marks
        ' failure.
        SWversionString = Shopware5_APIGetVersion_HTTP()
        If SWversionString.Contains("!") Then
            Meldung = "Die Shopware Version konnte zwar klassisch, nicht aber über einen REST API Zugriff geprüft werden. Über das Backend vom Shop muss ein Benutzer 'AllerexAPI' angelegt werden, der einen API Zugriff freigeschaltet hat. (Siehe Anleitung / Protokoll für mehr Info)"
            Protokoll.WriteErrorEntry("FTP Test: RESTAPI: " & Meldung)
            LblFTPVerbindungMeldung.Text = Meldung
            LblFTPVerbindungMeldung.Visible = True
            LblFTPVerbindungMeldung.Style.BackColor = Color.Pink
            MessageBox.Show(Meldung, "Fehler!", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
            Meldung = "Evtl. liegt auch ein genereller API Fehler vor - testen Sie wie folgt:" & vbNewLine
            Meldung = Meldung & "Öffnen Sie im Browser die Seite: " & ShopwareAPIUrl & vbNewLine
            Meldung = Meldung & "Kommt eine Abfrage zum Benutzername und Kennwort? - Wenn nicht stimmt was grundlegendes nicht --> Allerex informieren." & vbNewLine
            Meldung = Meldung & "Achten Sie nun mal auf die Adressleiste - steht da die Web-Adresse noch so, wie Sie sie eingegeben haben oder wurde eine Weiterleitung gemacht?" & vbNewLine
            Meldung = Meldung & "Bei Weiterleitung stellen Sie unter Konfiguration --> Einstellungen --> FTP die richtige Shopadresse ein." & vbNewLine
            Meldung = Meldung & "Verwenden Sie als Benutzername: AllerexAPI und als Kennwort: ********" & vbNewLine
            Meldung = Meldung & "Wenn nun ein Fehler zurückkommt, oder immer wieder die Anmeldedaten abgefragt werde, dann ist ziemlich sicher an der .htaccess Datei gedreht worden / etwas verstellt worden." & vbNewLine
            Meldung = Meldung & "http://community.shopware.com/api-configuration--> meist fehlt dann ein Eintrag in der .htaccess Datei: " & vbNewLine
            Meldung = Meldung & "RewriteRule .* - [E=HTTP_AUTHORIZATION:%{HTTP:Authorization}] " & vbNewLine
            Meldung = Meldung & "Das wäre die gültige Rückgabe: {""success"":false,""message"":""Resource not found""}" & vbNewLine
            Meldung = Meldung & "wenn das zurückkommt, dann ist der Zugriff prinzipiell möglich und ein anderer Fehler liegt vor - dann kontaktieren Sie bitte Allerex."
            Protokoll.WriteErrorEntry(Meldung)
            ' On failure the backed-up values are restored, so callers still see the version from
            ' the first read.
            SWVersionInteger = backup_SWV_Ganzzahl
            SWversionString = backup_SWV_String
            Exit Sub
        End If
        Meldung = "Alle Scriptdateien erfolgreich hochgeladen." & vbNewLine
        Meldung = Meldung & "Gefundene Shopwareversion über RESTAPI: " & SWversionString
        Protokoll.WriteEntry("Precheck: RESTAPI: " & Meldung, 999)
        LblFTPVerbindungMeldung.Text = Meldung
        LblFTPVerbindungMeldung.Style.BackColor = Color.LightGreen
        LblFTPVerbindungMeldung.Visible = True
        MessageBox.Show(Meldung, "Erfolg!", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)

    End Sub

    ''' <summary>
    ''' Opens the remote browser form and copies the host, port, credentials and passive-mode
    ''' setting into it. The values come straight from the text boxes, so unsaved edits are used as
    ''' well.
    ''' </summary>
    Private Sub CmdFTPBrowser_Click(sender As Object, e As EventArgs) Handles cmdFTPBrowser.Click
        FrmChilkatFTPBrowser.Show()
        FrmChilkatFTPBrowser.txtFTPHostname.Text = txtFTPHostname.Text
        FrmChilkatFTPBrowser.txtFTPPASSWORD.Text = txtFTPPassword.Text
        FrmChilkatFTPBrowser.txtFTPPort.Text = txtFTPPort.Text
        FrmChilkatFTPBrowser.txtFTPUSERID.Text = txtFTPUserID.Text
        FrmChilkatFTPBrowser.chkFTPPassiv.Checked = chkFTPPassiv.Checked
    End Sub

    ''' <summary>
    ''' Outside the development environment the API password box is shrunk to zero size, so it
    ''' cannot be seen. It is then filled only when the helper returns a non-empty password.
    ''' </summary>
    Private Sub FrmEinstAllgFTP_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If IsIde() = False Then '-------------------------DEBUGSWITCH
            TxtAPIPassword.Size = New Size(0, 0)
        End If
        If Shopware5_GetAPIPassword() <> "" Then
            TxtAPIPassword.Text = Shopware5_GetAPIPassword()
        End If
    End Sub

    ''' <summary>
    ''' Reads the shop version on demand. The version globals are cleared first, so a stale value
    ''' cannot look like a fresh result.
    ''' </summary>
    Private Sub CmdGetSWVersion_Click(sender As Object, e As EventArgs) Handles CmdGetSWVersion.Click
        SWVersionInteger = 0
        SWversionString = ""

        Pure_Formularfelder_Schreiben(Me, "APPPARAMETER", Nothing, Nothing)
        ' The parameter table is cleared right after the form is saved and before the version
        ' query reads program parameters.
        FBHashProgrammParameter.Clear()

        Shopware5_APIGetVersion_HTTP()
        LblFTPVerbindungMeldung.Visible = True
        ' Above 4001 counts as a successful read here, matching the failure limit of 4001 in the
        ' test and upload handlers.
        If SWVersionInteger > 4001 Then
            LblFTPVerbindungMeldung.Text = "Shopwareversion konnte ausgelesen werden: " & SWversionString
            LblFTPVerbindungMeldung.Style.BackColor = Color.LightGreen
        Else
            LblFTPVerbindungMeldung.Text = "Shopwareversion konnte NICHT ausgelesen werden."
            LblFTPVerbindungMeldung.Style.BackColor = Color.LightPink
        End If
        Refresh()
    End Sub
End Class
