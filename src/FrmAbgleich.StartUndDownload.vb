' Runs a price sync from the start button: after checking field assignments, the MySQL tables, the
' licence and the shop version, it opens an FTP session and runs up to two stages, downloading
' price files and importing the price list. Each stage runs on a BackgroundWorker while the click
' handler loops over Application.DoEvents until that worker's completion handler sets a shared
' status field to FERTIG or ABBRUCH. The shared Abbruch_Angefordert_Counter carries cancel
' requests into those loops, and Lieferantabgleich_Abbruch restores the buttons when a stage fails
' or is cancelled. The download worker reads its settings from LIEFPARAMETER, may run a batch file
' before and after the download, and signals success with a result of 100.
Partial Public Class FrmAbgleich
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks run in order and each failure shows a message and leaves; before the FTP step only a
    ''' failed MySQL table check also calls Lieferantabgleich_Abbruch. The buttons are locked only
    ''' after every check has passed, so an early exit leaves the form as it was.
    ''' </summary>
    Private Sub CmdStartAbgleich_Click(sender As Object, e As EventArgs) Handles cmdStartAbgleich.Click
        Dim FBC_AP As New FirebirdSql.Data.FirebirdClient.FbCommand
        Dim SqlQuery As String
        Dim ShopAdresse As String
        Dim ReturnWert As String
        Dim ChilkatRetryCounter As Integer

        ' Read up front because it is only needed further down, to build a default API URL when
        ' none is set.
        ShopAdresse = FBGetProgrammParameter("Shopadresse", FBProgramParameterType.STRING, "APPPARAMETER", Nothing)

        'Globale Flagge zur Abbruchanforderung löschen
        Abbruch_Angefordert_Counter = 0

        ' Both labels start transparent and each turns LawnGreen only when its stage ends without
        ' an abort, so a label left transparent marks a stage that did not finish in this run.
        chkSyncDownload.Style.LabelStyle.BackColor = System.Drawing.Color.Transparent
        chkSyncArtikel.Style.LabelStyle.BackColor = System.Drawing.Color.Transparent

        lblStatistik.Visible = False
        txtStatistik.Visible = False
        txtStatistik.Text = ""

        ' With both boxes unchecked no stage would run, so the handler stops before any check or
        ' connection.
        If Not chkSyncDownload.Checked And Not chkSyncArtikel.Checked Then
            MessageBox.Show("Es ist nichts angehakt, was getan werden soll... Bitte mind. 1 Auswahl treffen.", "Nichts ausgewählt...", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        '--------------------------------------------------------------
        'festgestellt werden, ob alle Felder (die obligatorischen mind. einmal)
        'zugewiesen sind:
        If FeldzuweisungPflichtfeldcheck() = False Then
            Meldung = "ACHTUNG - bei den Feldzuweisungen stimmt was nicht." & vbNewLine
            Meldung = Meldung & "Nicht alle erforderlichen Pflichfelder haben eine Zuweisung." & vbNewLine
            Meldung = Meldung & "Im Protokoll ist ersichtlich, welche Felder nicht zugewiesen sind."
            MessageBox.Show(Meldung, "FEHLER!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        'Der Preisabgleich lt. Feldzuweisungen:
        SqlQuery = "Select * from Feldzuweisungen where upper(Feldzuweisungen.unterschied)='TRUE';"
        ' The query compares upper(unterschied) with 'TRUE', so rows holding 'true' or 'True' also
        ' count; only a count of zero stops the run.
        If FBGetRecordcount("Feldzuweisungen", SqlQuery, FB_CON_LieferantTabelle) = 0 Then
            Meldung = "ACHTUNG - bei den Feldzuweisungen stimmt was nicht." & vbNewLine
            Meldung = Meldung & "Es muss mind. 1 Feld den Haken haben: 'Unterschied', d.h. bei mind. einem Feld muss hinterlegt sein, wie SynoNor erkennen kann, ob sich der Quelldatensatz geändert hat - oder nicht." & vbNewLine
            MessageBox.Show(Meldung, "FEHLER!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        '--------------------------------------------------------------

        'MySQL Verbindungescheck, Version Shopware 5:
        '1. Verbindung zu MySQL testen
        '2. check, ob Tabellen vorhanden sind - bei Erst-Nutzung per Firebird anlegen
        If Not Mysql_CheckTableState() Then
            ' Here the abort routine is called so the status grid and log record the failure.
            Call Lieferantabgleich_Abbruch()
            Exit Sub
        End If

        Call Lizenzcheck()
        ' Only the flag for a missing licence file stops the run; other licence states are not
        ' checked here.
        If SynoNorLizenz.Keine_Lizenzdatei_gefunden Then
            Meldung = "Es konnte keine gültige Lizenz für SynoNor gefunden werden." & vbNewLine
            Meldung = Meldung & "Eine kostenlose einmonatige Lizenz können Sie bei Allerex anfordern."
            MessageBox.Show(Meldung, "Keine Lizenz...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Meldung = "***********************************************************************************" & vbNewLine
        Meldung = Meldung & "***************                                                     ***************" & vbNewLine
        Meldung = Meldung & "***************   die maximale Protokollierung ist eingeschaltet!   ***************" & vbNewLine
        Meldung = Meldung & "***************                                                     ***************" & vbNewLine
        Meldung = Meldung & "***********************************************************************************" & vbNewLine
        Protokoll.WriteEntry(Meldung, 10)

        'Shopwareversion ermitteln anhand der Shopware Worker version:
        If SWVersionInteger = 0 Or SWVersionInteger = 1000 Or SWVersionInteger = 4000 Then
            Call Shopware5_APIGetVersion_HTTP()
        End If
        'Achtung: Der Rest-Zugriff ist ab Version 5.0 möglich - bei älteren Versionen geht es daher noch nicht.
        If SWVersionInteger < 5000 Then
            Meldung = "Die Shopware Version kann nicht ausgelesen werden oder sie ist zu alt. SynoNor erfordert mind. Version 5.x vom Shopware."
            Meldung = Meldung & vbNewLine
            Meldung = Meldung & "Bitte prüfen Sie die FTP und MYSQL Einstellungen - kontaktieren Sie Allerex, falls Sie anhand der Anleitung keine Lösung finden."
            Meldung = Meldung & vbNewLine
            Meldung = Meldung & "Die Bearbeitung wird abgebrochen."
            MessageBox.Show(Meldung)
            Exit Sub
        End If

        'Shopware Versionen ab 5.x
        If SWVersionInteger >= 5000 Then
            ' Cleared first so a password from an earlier run is never reused if the fetch returns
            ' nothing.
            ShopwareAPIPassword = ""
            ShopwareAPIPassword = Shopware5_GetAPIPassword()
            'ShopwareAPIpasswort wird bei anderen Tabellen verwendet, dass es für den lokalen Zugriff
            'auf den Shop nicht notwendig ist.
            'Die API URl ist bei Verzeichnis Shops notwendig (Zweitshops...)
            If ShopwareAPIUrl = "" Then
                ' Set only when empty, so a configured URL is kept; otherwise the shop address
                ' gets "/api" appended, e.g. an address X becomes X/api.
                ShopwareAPIUrl = ShopAdresse & "/api"
            End If

            'API Zugriff auf Shopwareversion gleich beim Start des Programm ziehen:
            SWversionString = Shopware5_APIGetVersion_HTTP()
            ' Any "!" in the returned string counts as a failed API call; a string without one is
            ' shown in the main form's status bar.
            If SWversionString.Contains("!") Then
                Meldung = "Kann die Shopware Version nicht über den API Zugriff auslesen. Bitte Anleitung beachten zum Anlegen eines REST API Users und die PHP Dateien im Bereich FTP-Einstellungen neu hochladen!"
                Meldung = Meldung & vbNewLine
                Meldung = Meldung & "Die Bearbeitung wird abgebrochen."
                MessageBox.Show(Meldung)
                Exit Sub
            Else
                ' An empty version string is not an error here; the status bar then shows "???".
                If SWversionString <> "" Then
                    FrmHauptform.lblStatus_Shopwareversion.Text = "Shop: " & SWversionString
                Else
                    FrmHauptform.lblStatus_Shopwareversion.Text = "Shop: ???"
                End If
            End If
        End If

        'Programmstatus  - Einstellungen prüfen:
        'Buttons enable:

        'Statusanzeige:
        DGVStatus.Visible = True
        PBar1.Maximum = 100
        PBar1.Minimum = 0
        PBar1.Value = 0
        PBar1.Visible = False
        ' Start is disabled and Abbruch enabled before the DoEvents loops below pump messages, so
        ' a second click cannot start a parallel run while the user can still request a cancel.
        cmdStartAbgleich.Enabled = False
        Me.TimerStartAbgleich.Stop()
        Me.lblAbgleichStart.Text = "läuft..."
        Me.cmdAbbruch.Enabled = True
        cmdZwischenablage.Enabled = False
        Me.Refresh()

        '19.10.2017 Zugänge in ein Protokoll eintragen
        WriteZugangsdaten2Protokoll()

        'FTP Verbindung aufbauen:
        'Cursor auf Sanduhr stellen
        Cursor.Current = Cursors.WaitCursor

        ReturnWert = ChilkatFtp_Verbindung_Aufbauen(True)

        'Cursor auf Normalzustand
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        '17.10.2019 wegen langsamen Servern wird er bei Fehler mit
        'langer Wartezeit erneut gestartet:
        ChilkatRetryCounter = 5
        ' An empty ReturnWert counts as a connected FTP session. If ChilkatRetryCounter is 5 and
        ' every attempt fails, passes 1 to 4 log the failure, each wait
        ' FTPRetryConnectWaitTimeInSeconds and connect again, so the wait is at least 4 times that value. Pass 5
        ' jumps to Statusanzeige, which skips both steps and resets the buttons as after a normal
        ' run.
        For FTPVerbindungIndereSchleife = 1 To ChilkatRetryCounter
            If ReturnWert = "" Then
                Exit For
            Else
                If FTPVerbindungIndereSchleife = ChilkatRetryCounter Then
                    Meldung = "FEHLER BEIM FTP VERBINDUNGSAUFBAU!"
                    Call DGVStatus_Eintragen(Meldung)
                    GoTo Statusanzeige
                Else
                    Meldung = "Beim " & FTPVerbindungIndereSchleife.ToString & ". Versuch konnte keine Verbindung zum FTP Server hergestellt werden."
                    Protokoll.WriteErrorEntry(Meldung)
                    ' The sleep runs on the UI thread, so the form does not respond during each
                    ' wait.
                    System.Threading.Thread.Sleep(FTPRetryConnectWaitTimeInSeconds * 1000)
                    Try
                        ' Any error from dropping a half-open session is ignored so the next
                        ' connect attempt still happens.
                        ChilkatFTP.Disconnect()
                    Catch ex As Exception
                    End Try
                    ReturnWert = ChilkatFtp_Verbindung_Aufbauen(True)
                End If
            End If
        Next

        'Checkboxes abarbeiten: LIEF Tabelle
        Meldung = "Der Preisabgleich wurde gestartet. *******************************************************************"
        Protokoll.WriteEntryProcedure(Meldung, 999)

        Call DGVStatus_Eintragen("Abgleich gestartet" & vbNewLine & "--------------------------")


        Dim CheckboxCounter As Integer = 0
        For Each ctl In Global.SynoNor.AllControls(Me)
            If ctl.Name.ToLower.StartsWith("chk") Then
                If CType(ctl, PureComponents.EntrySet.Controls.CheckBox).Checked = True Then
                    CheckboxCounter += 1
                End If
            End If
        Next
        Me.Refresh()
        ' Emptied before the stages start, so each run begins with no entries from an earlier
        ' click.
        HashKatKomplettTree.Clear()

        'chkSyncDownload:
        If chkSyncDownload.Checked = True Then
            'Preislisten vom Webserver laden:
            BGWDownload_Status = BGW_Status.LAEUFT
            'BGWDownload ist evtl busy, wenn es abgebrochen wurde.
            'Erneutes Klicken kann dann eine Exceptionmeldung auslösen, dass der Worker busy ist.
            If BGWDownload.IsBusy Then
                ' A worker still busy from a cancelled earlier run would throw on RunWorkerAsync,
                ' so it is replaced; the new instance starts with both flags off, and
                ' ReportProgress and CancelAsync need them set again.
                BGWDownload.Dispose()
                BGWDownload = New System.ComponentModel.BackgroundWorker
                BGWDownload.WorkerReportsProgress = True
                BGWDownload.WorkerSupportsCancellation = True
            End If
            Meldung = "Die Preisdateien werden heruntergeladen."
            Protokoll.WriteEntryProcedure("1. --------------------------------------------" & vbNewLine & Meldung, 999)
            Me.Refresh()
            Call DGVStatus_Eintragen("Download der Preislisten läuft")

            ' The status was set to LAEUFT before the start so the loop below waits; only
            ' BGWDownload_RunWorkerCompleted moves it to FERTIG or ABBRUCH, and it runs on this
            ' thread through Application.DoEvents.
            BGWDownload.RunWorkerAsync()
            ' Every pass with a nonzero counter asks the worker to cancel again; once the counter
            ' exceeds 3 the loop stops waiting, the status is still LAEUFT and the run aborts
            ' below.
            While BGWDownload_Status = BGW_Status.LAEUFT
                Try
                    Application.DoEvents()
                Catch ex As Exception
                End Try
                If Abbruch_Angefordert_Counter > 0 Then
                    BGWDownload.CancelAsync()
                End If
                If Abbruch_Angefordert_Counter > 3 Then
                    Exit While
                End If
            End While
            ' ABBRUCH from the completion handler and a LAEUFT left by the forced exit both lead
            ' here.
            If BGWDownload_Status <> BGW_Status.FERTIG Then
                Protokoll.WriteEntry("Dateidownload: Abbruch...", 999)
                Call Lieferantabgleich_Abbruch()
                Exit Sub
            Else
                Meldung = "Die Preisdateien wurden heruntergeladen."
                Protokoll.WriteEntryProcedure(Meldung & vbNewLine & "1. --------------------------------------------", 999)
                Protokoll.WriteEntry("Dateidownload abgeschlossen: weitere Abarbeitung...", 999)
                ' A cancel requested after the worker had already finished still stops the run
                ' before the next stage.
                If Abbruch_Angefordert_Counter > 0 Then
                    Call Lieferantabgleich_Abbruch()
                    Exit Sub
                End If
            End If
        Else
            Meldung = "Die Preisdateien sollen nicht heruntergeladen werden."
            Protokoll.WriteEntry("cmdStartAbgleich: 1. --------------------------------------------" & vbNewLine & Meldung, 999)
        End If

        'Blinky beenden
        chkSyncDownload.Style.LabelStyle.BackColor = System.Drawing.Color.LawnGreen

        'chkSyncArtikel, download der Preisliste UND mit Preisliste abgleichen:
        If chkSyncArtikel.Checked = True Then
            'in abarbeitungbringen:
            Meldung = "Preisliste wird übernommen..."
            Protokoll.WriteEntryProcedure("2. --------------------------------------------" & vbNewLine & Meldung, 999)
            Me.Refresh()
            Call DGVStatus_Eintragen(Meldung)

            ' The import stage follows the same pattern as the download: status set first, a busy
            ' worker replaced, then the wait loop.
            BGWSyncPreise_Status = BGW_Status.LAEUFT
            'BGWSyncPreise ist evtl busy, wenn es abgebrochen wurde.
            'Erneutes Klicken kann dann eine Exceptionmeldung auslösen, dass der Worker busy ist.
            If BGWSyncPreise.IsBusy Then
                BGWSyncPreise.Dispose()
                BGWSyncPreise = New System.ComponentModel.BackgroundWorker
                BGWSyncPreise.WorkerReportsProgress = True
                BGWSyncPreise.WorkerSupportsCancellation = True
            End If
            BGWSyncPreise.RunWorkerAsync()
            ' Same exit rules as the download loop: the completion handler sets the status, and a
            ' counter above 3 stops waiting with the status still LAEUFT.
            While BGWSyncPreise_Status = BGW_Status.LAEUFT
                Try
                    Application.DoEvents()
                Catch ex As Exception
                End Try
                If Abbruch_Angefordert_Counter > 0 Then
                    BGWSyncPreise.CancelAsync()
                End If
                If Abbruch_Angefordert_Counter > 3 Then
                    Exit While
                End If
            End While
            ' Any status other than FERTIG aborts and skips the closing steps below.
            If BGWSyncPreise_Status <> BGW_Status.FERTIG Then
                Protokoll.WriteEntry("Preisliste Import: Abbruch...", 999)
                Call Lieferantabgleich_Abbruch()
                Exit Sub
            Else
                Protokoll.WriteEntry("Preisliste Import abgeschlossen: weitere Abarbeitung...", 999)
                If Abbruch_Angefordert_Counter > 0 Then
                    Call Lieferantabgleich_Abbruch()
                    Exit Sub
                End If
            End If
            Me.Refresh()
        Else
            Meldung = "Die Preisliste soll nicht abgeglichen werden."
            Protokoll.WriteEntryProcedure("2. --------------------------------------------" & vbNewLine & Meldung, 999)
        End If
        'Blinky beenden
        chkSyncArtikel.Style.LabelStyle.BackColor = System.Drawing.Color.LawnGreen

        '******************************************************************************

Statusanzeige:
        ' Reached after both stages and also by the jump from the FTP retry loop.
        DGVStatus.Visible = True

        PBar1.Visible = False
        lblPBar1.Visible = False
        cmdStartAbgleich.Enabled = True
        cmdAbbruch.Enabled = False
        Me.TimerStartAbgleich.Stop()
        Protokoll.WriteEntry("Alles abgearbeitet.", 999)
        Call DGVStatus_Eintragen("--- fertig ---")
        Me.lblAbgleichStart.Text = "alles abgearbeitet..."
        cmdZwischenablage.Enabled = True
        Me.Refresh()

        '20.10.2021 wenn SynoNor über Programmstartparameter gestartet wurde
        'und alles abgearbeitet wurde, werden Protokoll und Verbindungen geschlossen.
        'so kann es gut als Crontab Statement aufgerufen werden.
        If Programmstartparameter.Lieferant <> "" Then
            ' A non-empty Lieferant start parameter means the program runs unattended, so log,
            ' MySQL reference, FTP session and splash screen are released here. Each release sits
            ' in its own Try, so one failure does not skip the others.
            If Protokollfunktion Then
                Protokoll.WriteEntry("Das Programm wurde beendet.", 999)
                Protokoll.Close()
            End If
            Try
                MySQLVerbindung = Nothing
            Catch ex As Exception
            End Try
            Try
                ChilkatFTP.Disconnect()
            Catch ex As Exception
            End Try
            Cursor.Current = Cursors.Default
            Try
                FrmSplashScreen.Close()
            Catch nre As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Called on a failed MySQL check or a failed or cancelled stage; it restores the same buttons
    ''' as the normal end, but labels the run "Abbruch..." and leaves the FTP session and log open.
    ''' </summary>
    Sub Lieferantabgleich_Abbruch()

        PBar1.Visible = False
        lblPBar1.Visible = False

        Protokoll.WriteEntry("Alle Statuswerte sind wieder auf AUS", 999)
        Protokoll.WriteEntry("--------  ABBRUCH  -----------------", 999)
        Protokoll.WriteEntry("------------------------------------", 999)
        Call DGVStatus_Eintragen("Abbruch")

        'Buttons enabled:
        cmdStartAbgleich.Enabled = True
        cmdAbbruch.Enabled = False
        Me.TimerStartAbgleich.Stop()
        Me.lblAbgleichStart.Text = "Abbruch..."
        cmdZwischenablage.Enabled = True
        Me.Refresh()
        ' Reset on every abort; the flag is shared with code outside this handler.
        MYSQL_EXECUTE = False

    End Sub

    ''' <summary>
    ''' Runs on the worker thread; it talks to the UI only through ReportProgress with a
    ''' BGWProgress, sets e.Cancel on failure or cancel, and sets e.Result to 100 only when it
    ''' reaches the end.
    ''' </summary>
    Private Sub BGWDownload_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BGWDownload.DoWork
        Dim WebDownloadPreisliste As String
        Dim LokalOrdnerPreise As String
        Dim BatchdateiWebDownloadPreislisteVorher As String
        Dim BatchdateiWebDownloadPreislisteNachher As String
        Dim PreislisteDownloadStruct As PreislisteDownloadStruct
        Dim bgWorker As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)
        Dim Progress As BGWProgress = New BGWProgress

        ' All four settings come from the LIEFPARAMETER table through the supplier connection.
        WebDownloadPreisliste = FBGetProgrammParameter("WebDownloadPreisliste", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle)
        LokalOrdnerPreise = FBGetProgrammParameter("LokalOrdnerPreise", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle)
        BatchdateiWebDownloadPreislisteVorher = FBGetProgrammParameter("webdownloadpreislistebatchvorher", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle)
        BatchdateiWebDownloadPreislisteNachher = FBGetProgrammParameter("webdownloadpreislistebatchnachher", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle)

        'Backslash am Abschluss einbauen:
        If Microsoft.VisualBasic.Right(LokalOrdnerPreise, 1) <> "\" Then
            ' Ensures a trailing backslash, e.g. C:\Preise becomes C:\Preise\ while C:\Preise\ is
            ' kept as it is.
            LokalOrdnerPreise = LokalOrdnerPreise & "\"
        End If
        'Prüfen, ob der Ordner überhaupt existiert:
        If Not System.IO.Directory.Exists(LokalOrdnerPreise) Then
            ' A missing folder is reported as FEHLER and ends the worker as cancelled, which the
            ' completion handler turns into ABBRUCH.
            Progress.Art = BGWProgressArt.FEHLER
            Meldung = "Der Zielordner: " & LokalOrdnerPreise & " existiert nicht - bitte prüfen."
            Progress.Counter = 0
            Progress.Meldung = Meldung
            bgWorker.ReportProgress(0, Progress)
            e.Cancel = True
            Exit Sub
        End If

        Progress.Art = BGWProgressArt.MELDUNG
        Meldung = "Dateien werden geladen."
        Progress.Counter = 0
        Progress.Meldung = Meldung
        bgWorker.ReportProgress(0, Progress)

        ' An empty setting skips this batch step altogether.
        If BatchdateiWebDownloadPreislisteVorher <> "" Then
            Meldung = "Batchdatei (vorher) läuft..."
            Progress.Meldung = Meldung
            Progress.Art = BGWProgressArt.MELDUNG
            bgWorker.ReportProgress(0, Progress)
            ' A failed batch is only logged and reported; the download still runs.
            If BatchDateiAusführen(BatchdateiWebDownloadPreislisteVorher) Then
                Meldung = "Batchdatei (vorher) fertig..."
            Else
                Meldung = "Fehler bei Batchdatei (vorher) ..."
                'kein full stop, weil es notfalls auch ohne weitergehen kann, kein Abbruchgrund...
                Protokoll.WriteErrorEntry(Meldung)
            End If
            Progress.Meldung = Meldung
            Progress.Art = BGWProgressArt.MELDUNG
            bgWorker.ReportProgress(0, Progress)
        End If
        ' Cancellation is only seen at these checkpoints, so a running batch or download always
        ' finishes before a cancel takes effect.
        If bgWorker.CancellationPending Then
            e.Cancel = True
            Exit Sub
        End If

        'Neuabgleich
        PreislisteDownloadStruct = PreislisteDownload(WebDownloadPreisliste, LokalOrdnerPreise)
        ' Anzahl decides the outcome: 0 cancels the stage, a negative value only warns and
        ' continues, 1 gets the singular text and larger counts are spelled out, e.g. 3 gives "3
        ' Dateien erfolgreich geladen.".
        If PreislisteDownloadStruct.Anzahl = 0 Then
            'Fehlermeldung...
            Meldung = "Es konnten keine Dateien geladen werden: " & PreislisteDownloadStruct.Meldung
            Progress.Meldung = Meldung
            Progress.Art = BGWProgressArt.FEHLER
            bgWorker.ReportProgress(0, Progress)
            e.Cancel = True
            Exit Sub
        ElseIf PreislisteDownloadStruct.Anzahl < 0 Then
            ' A negative count is sent as MELDUNG, not FEHLER, so it also appears in the label and
            ' the stage still counts as done.
            Meldung = "!!! Es gab Probleme den Download der Datei(en) durchzuführen. Protokoll beachten!"
            Progress.Meldung = Meldung
            Progress.Art = BGWProgressArt.MELDUNG
            bgWorker.ReportProgress(0, Progress)
        ElseIf PreislisteDownloadStruct.Anzahl = 1 Then
            Meldung = "1 Datei erfolgreich geladen."
            Progress.Meldung = Meldung
            Progress.Art = BGWProgressArt.MELDUNG
            bgWorker.ReportProgress(0, Progress)
        Else
            Meldung = CStr(PreislisteDownloadStruct.Anzahl) & " Dateien erfolgreich geladen."
            Progress.Meldung = Meldung
            Progress.Art = BGWProgressArt.MELDUNG
            bgWorker.ReportProgress(0, Progress)
        End If

        If bgWorker.CancellationPending Then
            e.Cancel = True
            Exit Sub
        End If

        If BatchdateiWebDownloadPreislisteNachher <> "" Then
            Meldung = "Batchdatei (nachher) läuft..."
            Progress.Meldung = Meldung
            Progress.Art = BGWProgressArt.MELDUNG
            bgWorker.ReportProgress(0, Progress)
            ' A failed batch here is reported to the status grid but, unlike the batch before, not
            ' written to the error log.
            If BatchDateiAusführen(BatchdateiWebDownloadPreislisteNachher) Then
                Meldung = "Batchdatei (nachher) fertig..."
            Else
                Meldung = "Fehler bei Batchdatei (nachher) ..."
            End If
            Progress.Meldung = Meldung
            Progress.Art = BGWProgressArt.MELDUNG
            bgWorker.ReportProgress(0, Progress)
        End If

        If bgWorker.CancellationPending Then
            e.Cancel = True
            Exit Sub
        End If

        ' 100 is the value the completion handler compares against; any other result counts as an
        ' error there.
        e.Result = 100

    End Sub

    Private Sub BGWDownload_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BGWDownload.ProgressChanged
        ' Runs on the UI thread; the worker has set Art before each report, which decides where
        ' the text appears.
        Dim Progress As BGWProgress = CType(e.UserState, BGWProgress)
        Select Case Progress.Art
            Case BGWProgressArt.MELDUNG
                Call DGVStatus_Eintragen(Progress.Meldung)
                lblPBar1.Text = Progress.Meldung
                lblPBar1.Visible = True
                Me.Refresh()
            ' Errors go only to the status grid and leave the label unchanged; any other Art is
            ' ignored.
            Case BGWProgressArt.FEHLER
                Call DGVStatus_Eintragen(Progress.Meldung)
            Case Else
        End Select
    End Sub

    Private Sub BGWDownload_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BGWDownload.RunWorkerCompleted
        PBar1.Visible = False
        lblPBar1.Visible = False
        ' The order matters: reading e.Result after an error or a cancel throws, so Error and
        ' Cancelled are checked before the result.
        If e.Error IsNot Nothing Then
            Meldung = "Ein Fehler ist bei BGWDownload aufgetreten. Bitte mailen Sie das Protokoll zur Überprüfung an Allerex."
            DGVStatus_Eintragen(Meldung)
            Meldung = Meldung & vbNewLine
            Meldung = Meldung & "Message: " & e.Error.Message & vbNewLine
            Meldung = Meldung & "Stacktrace: " & e.Error.StackTrace.ToString & vbNewLine
            Meldung = Meldung & "Source: " & e.Error.Source & vbNewLine
            ' The inner exception is added only when present, so a missing one does not throw
            ' while the message is built.
            If Not IsNothing(e.Error.InnerException) Then
                Meldung = Meldung & "InnerException: " & e.Error.InnerException.ToString & vbNewLine
            End If
            Protokoll.WriteErrorEntry("BGWDownload_RunWorkerCompleted: " & Meldung)

            Call Protokollordneröffnen()
            MessageBox.Show(Meldung, "FEHLER", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions), False)
            ' Setting the status is what ends the wait loop in the click handler, so every branch
            ' here must set it.
            BGWDownload_Status = BGW_Status.ABBRUCH
        ElseIf e.Cancelled Then
            Meldung = "Abbruch beim Download"
            Protokoll.WriteEntryProcedure(Meldung, 999)
            Call DGVStatus_Eintragen(Meldung)
            BGWDownload_Status = BGW_Status.ABBRUCH
        ElseIf CInt(e.Result) = 100 Then
            ' Only this branch yields FERTIG, which lets the click handler go on to the import
            ' stage.
            Meldung = "Alle Preislisten geladen."
            Protokoll.WriteEntryProcedure(Meldung, 999)
            Call DGVStatus_Eintragen("--------------------------------------------" & vbNewLine & Meldung)
            BGWDownload_Status = BGW_Status.FERTIG
        Else
            ' Reached when the worker ended normally without the result 100; a missing result
            ' converts to 0 and also lands here.
            Meldung = "Ein Fehler ist bei BGWDownload aufgetreten. Bitte mailen Sie das Protokoll zur Überprüfung an Allerex."
            Call DGVStatus_Eintragen(Meldung)
            Call Protokollordneröffnen()
            MessageBox.Show(Meldung, "FEHLER", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions), False)
            BGWDownload_Status = BGW_Status.ABBRUCH
        End If
    End Sub

End Class
