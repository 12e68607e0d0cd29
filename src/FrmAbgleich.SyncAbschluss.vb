' Finishes the form's two background jobs: the price sync and the shop-cache clear. The price-sync
' worker sends BGWProgress objects whose Art picks either a progress-bar update or a status-grid
' message. Its completion handler resets the UI, then branches on error, cancellation or the
' numeric result. On 100 or 50 it builds a statistics text from five collections, shows it, copies
' it to the clipboard and saves it to a timestamped file, then sets BGWSyncPreise_Status.
' Shopcache_leeren starts a fresh worker whose DoWork either calls a PHP script over HTTP or an
' API helper, depending on SWVersionInteger, and returns 100 for success or 0 for failure.
Imports System.ComponentModel


Partial Public Class FrmAbgleich
    Inherits System.Windows.Forms.Form

#Region "Statistik"


    ''' <summary>
    ''' Runs on the UI thread for each ReportProgress call. e.UserState is expected to be a
    ''' BGWProgress; if it is Nothing, reading Art throws, and the Catch below logs it.
    ''' </summary>
    Private Sub BGWSyncPreise_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BGWSyncPreise.ProgressChanged
        Dim mBGWProgress As BGWProgress = e.UserState
        Try

            Select Case mBGWProgress.Art
                Case BGWProgressArt.FORTSCHRITTSANZEIGE
                    ' The first progress report makes the bar and its label visible. Refresh
                    ' repaints them at once, before the following updates arrive.
                    If lblPBar1.Visible = False Then
                        lblPBar1.Visible = True
                        PBar1.Visible = True
                        Me.Refresh()

                    End If
                    lblPBar1.Text = "Artikeldaten werden übernommen - " & " " & mBGWProgress.Counter & "/" & mBGWProgress.Rekordanzahl
                    ' Setting Value above Maximum would throw, so values that are too high are
                    ' clamped just below it. For example, with Maximum 100, a report of 105 shows
                    ' 99.
                    If (e.ProgressPercentage > PBar1.Maximum) Then
                        PBar1.Value = PBar1.Maximum - 1
                    Else
                        PBar1.Value = e.ProgressPercentage
                    End If


                Case BGWProgressArt.DGVSTATUSMELDUNG
                    ' Empty messages are skipped, so no blank rows go into the status grid.
                    If mBGWProgress.DGVStatusmeldung.Length > 0 Then
                        DGVStatus_Eintragen(mBGWProgress.DGVStatusmeldung)
                    End If
            End Select
        Catch ex As Exception
            Meldung = "Ein Fehler ist aufgetreten im Modul BGWPreislisteImport_ProgressChanged: " & ex.Message
            Protokoll.WriteErrorEntry(Meldung)
        End Try


    End Sub

    ''' <summary>
    ''' Runs on the UI thread once DoWork ends. The checks follow the order error, then
    ''' cancellation, then result, because reading e.Result throws while Error is set or Cancelled
    ''' is True.
    ''' </summary>
    Private Sub BGWSyncPreise_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BGWSyncPreise.RunWorkerCompleted
        Dim LogFolder As String = ""
        Dim strStatistik As String = ""

        PBar1.Visible = False
        lblPBar1.Visible = False
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        ' FORCEUPDATE is set back to False and defaults are restored before any branch is taken.
        ' So they are reset on error, on cancellation and on success alike.
        FBSetProgrammParameter("FORCEUPDATE", FBProgramParameterType.BOOLEAN, False, "LIEFPARAMETER", FB_CON_LieferantTabelle)
        Call Null_setzen_Standardwerte()


        ' The error text joins the message, stack trace, source and any inner exception. It is
        ' logged, the protocol folder is opened, it is shown in a dialog, and the status becomes
        ' ABBRUCH.
        If e.Error IsNot Nothing Then


            Meldung = "Ein Fehler ist bei BGWSyncPreise aufgetreten. Bitte mailen Sie das Protokoll zur Überprüfung an Allerex."
            Call DGVStatus_Eintragen(Meldung)
            Meldung = Meldung & vbCrLf
            Meldung = Meldung & "Message: " & e.Error.Message & vbCrLf
            Meldung = Meldung & "Stacktrace: " & e.Error.StackTrace.ToString() & vbCrLf
            Meldung = Meldung & "Source: " & e.Error.Source & vbCrLf
            If IsNothing(e.Error.InnerException) = False Then
                Meldung = Meldung & "InnerException: " & e.Error.InnerException.ToString() & vbCrLf
            End If
            Protokoll.WriteErrorEntry("BGWSyncPreise_RunWorkerCompleted: " & Meldung)

            Call Protokollordneröffnen()
            MessageBox.Show(Meldung, "FEHLER", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            BGWSyncPreise_Status = BGW_Status.ABBRUCH
            Exit Sub
        End If
        ' A cancelled run only logs, adds a status row and sets ABBRUCH. No statistics are built.
        If e.Cancelled = True Then
            Meldung = "Abbruch beim Preislisteimport"
            Protokoll.WriteEntryProcedure(Meldung, 999)
            Call DGVStatus_Eintragen(Meldung)
            BGWSyncPreise_Status = BGW_Status.ABBRUCH
            Exit Sub
        End If

        ' Results 100 and 50 both produce the statistics. For 50, the limit message and ABBRUCH
        ' follow further down.
        If CInt(e.Result) = 100 Or CInt(e.Result) = 50 Then
            Meldung = "Alle Daten aus der Lieferanten Tabelle übernommen."
            Protokoll.WriteEntryProcedure(Meldung, 999)
            Call DGVStatus_Eintragen(Meldung)

            Meldung = "Statistik wird gefüllt..."
            Call DGVStatus_Eintragen(Meldung)
            lblStatistik.Text = "Statistik (steht auch in der Zwischenablage)"
            ' Each section has its own Try. If one collection fails, the text built so far is kept
            ' and the remaining sections are still added.
            Try
                strStatistik = "Neue Artikel: " & vbCrLf
                strStatistik = strStatistik & "--------------"

                For Each statistikEintrag In Statistik_NeueArtikel
                    strStatistik = strStatistik & vbCrLf & statistikEintrag
                Next
            Catch ex As Exception
                Protokoll.WriteErrorEntry("Fehler bei Statistik zusammenstellen: Neue Artikel: " & ex.Message)
            End Try

            Try
                strStatistik = strStatistik & vbCrLf & vbCrLf
                strStatistik = strStatistik & "geänderte Artikel: " & vbCrLf
                strStatistik = strStatistik & "------------------"

                For Each statistikEintrag In Statistik_GeänderteArtikel
                    strStatistik = strStatistik & vbCrLf & statistikEintrag
                Next
            Catch ex As Exception
                Protokoll.WriteErrorEntry("Fehler bei Statistik zusammenstellen: geänderte Artikel: " & ex.Message)
            End Try

            Try
                strStatistik = strStatistik & vbCrLf & vbCrLf
                strStatistik = strStatistik & "unveränderte Artikel: " & vbCrLf
                strStatistik = strStatistik & "-------------------------------"

                For Each statistikeintrag In Statistik_unveränderteArtikel
                    strStatistik = strStatistik & vbCrLf & statistikeintrag
                Next
            Catch ex As Exception
                Protokoll.WriteErrorEntry("Fehler bei Statistik zusammenstellen: unveränderte Artikel: " & ex.Message)
            End Try

            Try
                strStatistik = strStatistik & vbCrLf & vbCrLf
                strStatistik = strStatistik & "nicht zu übernehmende Artikel: " & vbCrLf
                strStatistik = strStatistik & "-------------------------------"

                For Each statistikeintrag In Statistik_NichtUebernehmen
                    strStatistik = strStatistik & vbCrLf & statistikeintrag
                Next
            Catch ex As Exception
                Protokoll.WriteErrorEntry("Fehler bei Statistik zusammenstellen: nicht zu übernehmende Artikel: " & ex.Message)
            End Try

            Try
                strStatistik = strStatistik & vbCrLf & vbCrLf
                strStatistik = strStatistik & "gesperrter Artikel: " & vbCrLf
                strStatistik = strStatistik & "-------------------------------"

                For Each statistikeintrag In Statistik_zusperrendeArtikel
                    strStatistik = strStatistik & vbCrLf & statistikeintrag
                Next
            Catch ex As Exception
                Protokoll.WriteErrorEntry("Fehler bei Statistik zusammenstellen: gesperrte Artikel: " & ex.Message)
            End Try

            ' If showing the text fails, the text box gets a note instead. The clipboard and the
            ' file below still receive the full text.
            Try
                txtStatistik.Text = strStatistik
            Catch ex As Exception
                txtStatistik.Text = "Es gab einen Fehler die Statistik hier anzuzeigen - die Statistik steht nur in der entsprechenden Datei."
                Protokoll.WriteErrorEntry("Statistik anzeigen Fehler: " & ex.Message)
            End Try
            Try
                ' Setting the clipboard needs the UI thread, which this handler runs on. A failure
                ' here, for example when another process holds the clipboard, is only logged.
                My.Computer.Clipboard.SetText(strStatistik)
            Catch ex As Exception
                Protokoll.WriteErrorEntry("Es gab einen Fehler die Statistik in die Zwischenablage zu kopieren: " & ex.Message)
            End Try

            ' The file name contains the current date and time. ':' and '/' are replaced because
            ' Windows file names cannot contain them, so a time of 10:05:07 becomes 10-05-07.
            LogFolder = "\Statistik\Statistik"
            LogFolder = LogFolder & " " & Now.ToString & ".txt"
            LogFolder = Replace(LogFolder, ":", "-")
            LogFolder = Replace(LogFolder, "/", "-")

            ' If creating the folder fails, this is only logged. The write below then fails as
            ' well and logs its own entry.
            If Not System.IO.Directory.Exists(CommonAppDataFolder & "\Statistik") Then
                Try
                    System.IO.Directory.CreateDirectory(CommonAppDataFolder & "\Statistik")
                Catch ex As Exception
                    Meldung = "Es gab einen Fehler den Statistik-Ordner anzulegen: " & vbCrLf & ex.Message
                    Meldung = Meldung & vbCrLf
                    Meldung = Meldung & CommonAppDataFolder & "\Statistik"
                    Protokoll.WriteErrorEntry("Es gab einen Fehler den Statistik-Ordner anzulegen: " & vbCrLf & ex.Message)
                End Try
            End If

            Try
                ' The text is appended, so a second run in the same second adds to the existing
                ' file. The folder is opened only if the write succeeded.
                My.Computer.FileSystem.WriteAllText(CommonAppDataFolder & LogFolder, strStatistik, True)
                Statistikordner_Öffnen()
            Catch ex As Exception
                Meldung = "Es gab einen Fehler die Statistik Datei zu schreiben: " & vbCrLf
                Meldung = Meldung & CommonAppDataFolder & LogFolder & vbCrLf
                Meldung = Meldung & ex.Message
                Protokoll.WriteErrorEntry(Meldung)
            End Try

            Try
                lblStatistik.Visible = True
                txtStatistik.Visible = True
            Catch ex As Exception
                Protokoll.WriteErrorEntry("Es gab einen Fehler die Statistik im Formular anzuzeigen")
            End Try

        End If

        ' Final status: 100 gives FERTIG, and 50 shows the article-limit notice and gives ABBRUCH.
        ' Any other value, including 0 when Result is Nothing, shows the error dialog and gives
        ' ABBRUCH.
        If CInt(e.Result) = 100 Then
            BGWSyncPreise_Status = BGW_Status.FERTIG

        ElseIf CInt(e.Result) = 50 Then
            MessageBox.Show("In der DEMO Version sind nur 300 Artikel je Quelltabelle zugelassen.")
            BGWSyncPreise_Status = BGW_Status.ABBRUCH
        Else
            Meldung = "Ein Fehler ist bei BGWPreislisteImport aufgetreten. Bitte mailen Sie das Protokoll zur Überprüfung an Allerex."

            Call DGVStatus_Eintragen(Meldung)
            Call Protokollordneröffnen()
            MessageBox.Show(Meldung, "FEHLER", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            BGWSyncPreise_Status = BGW_Status.ABBRUCH
        End If


    End Sub 'ENDE BGW Worker Completed
#End Region

    ''' <summary>
    ''' Runs on a pool thread. Status text reaches the UI only through ReportProgress, and the
    ''' outcome is returned in e.Result as 100 or 0.
    ''' </summary>
    Private Sub BGWShopCache_Leeren_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BGWShopCache_Leeren.DoWork

        Dim ShopAdresse As String = FBHashGetProgrammParameter("Shopadresse", FBProgramParameterType.STRING)
        Dim strURI As String = ""
        Dim mBGWProgress As New BGWProgress
        Dim BGWWorker As BackgroundWorker = CType(sender, BackgroundWorker)

        ' Versions below 5000 call a PHP script on the shop server. All other versions use the API
        ' helper in the Else branch.
        If SWVersionInteger < 5000 Then

            Dim FTPcryptoFolder As String = FBHashGetProgrammParameter("FTPCRYPTOFOLDER", FBProgramParameterType.STRING)
            ' One trailing slash is removed from the shop address, so the connector path below is
            ' joined with a single '/'.
            If Microsoft.VisualBasic.Right(ShopAdresse, 1) = "/" Then
                ShopAdresse = Microsoft.VisualBasic.Left(ShopAdresse, Len(ShopAdresse) - 1)
            End If
            strURI = ShopAdresse


            If Microsoft.VisualBasic.Right(strURI, 1) = "/" Then
                strURI = strURI & "engine/connectors/synonor/"
            Else
                strURI = strURI & "/" & "engine/connectors/synonor/"
            End If

            ' Values below 4100 call delete.cache4.php. Values from 4100 to 4999 call
            ' delete.cache41.php.
            If SWVersionInteger < 4100 Then
                strURI = strURI & FTPcryptoFolder & "/delete.cache4.php"
            Else
                strURI = strURI & FTPcryptoFolder & "/delete.cache41.php"
            End If

            Protokoll.WriteEntry("Shopcache_leeren: " & strURI, 999)

            Dim strHTMLResponse4 As String
            Meldung = ""
            strHTMLResponse4 = ""
            Try
                ' QuickGetStr returns the response body as a string. Any exception leads to Result
                ' 0 after a status message is reported.
                strHTMLResponse4 = ChilKatHTTP.QuickGetStr(strURI)

            Catch ex As Exception
                ' Errors whose message contains "DIRECTORY NOT EMPTY" are not logged. A status
                ' message is still reported, and Result is still 0.
                If InStr(ex.Message.ToUpper, "DIRECTORY NOT EMPTY") = 0 Then
                    strHTMLResponse4 = Replacestr(strHTMLResponse4, "<strong>", "")
                    strHTMLResponse4 = Replacestr(strHTMLResponse4, "</strong>", "")
                    strHTMLResponse4 = Replacestr(strHTMLResponse4, "</b>", "")
                    strHTMLResponse4 = Replacestr(strHTMLResponse4, "<b>", "")
                    strHTMLResponse4 = Replacestr(strHTMLResponse4, "<br />", "")
                    Meldung = "Ein Fehler ist aufgetreten bei Shopcache_leeren: " + vbCrLf + ex.Message + vbCrLf + strHTMLResponse4 + vbCrLf + strURI
                    Protokoll.WriteErrorEntry("Shopcache_leeren: " & Meldung)
                    Meldung = strHTMLResponse4

                End If
                mBGWProgress.Art = BGWProgressArt.DGVSTATUSMELDUNG
                mBGWProgress.DGVStatusmeldung = "Fehler bei Shopcache leeren: " & Meldung
                BGWWorker.ReportProgress(0, mBGWProgress)
                e.Result = 0
                Exit Sub
            End Try

            ' Only the exact body "success" counts as success. Any other text, including an empty
            ' one, gives Result 0.
            If strHTMLResponse4 = "success" Then
                e.Result = 100
            Else
                ' Unless the response mentions "DIRECTORY NOT EMPTY", bold and line-break tags are
                ' removed and the cleaned response is logged with the URL.
                If Meldung = "" Then
                    If InStr(strHTMLResponse4.ToUpper, "DIRECTORY NOT EMPTY") = 0 Then
                        strHTMLResponse4 = Replacestr(strHTMLResponse4, "<strong>", "")
                        strHTMLResponse4 = Replacestr(strHTMLResponse4, "</strong>", "")
                        strHTMLResponse4 = Replacestr(strHTMLResponse4, "</b>", "")
                        strHTMLResponse4 = Replacestr(strHTMLResponse4, "<b>", "")
                        strHTMLResponse4 = Replacestr(strHTMLResponse4, "<br />", "")
                        Meldung = "Ein Fehler ist aufgetreten bei Shopcache_leeren: " + vbCrLf + strHTMLResponse4 + vbCrLf + strURI
                        Protokoll.WriteErrorEntry("Shopcache_leeren: " & Meldung)
                    End If
                End If
                Meldung = strHTMLResponse4
                e.Result = 0
            End If
        Else
            ' The API URL is built from the shop address plus "/api" only when it is still empty,
            ' so a value set earlier is kept.
            If ShopwareAPIUrl = "" Then
                ShopwareAPIUrl = ShopAdresse & "/api"
            End If

            Dim Result As String = Shopware5_APICacheleeren_HTTP(ShopwareCacheAktionen.LÖSCHEN, ShopwareCacheBereich.HTTP)
            ' Any '!' in the helper's reply is treated as failure.
            If Result.Contains("!") Then
                e.Result = 0
            Else
                e.Result = 100
            End If
        End If
    End Sub

    Private Sub BGWShopcache_Leeren_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BGWShopCache_Leeren.ProgressChanged
        Dim mBGWProgress As BGWProgress = e.UserState
    End Sub

    ''' <summary>
    ''' Only an exception thrown from DoWork is logged here. A result of 0 gets no further handling.
    ''' </summary>
    Private Sub BGWShopcache_Leeren_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BGWShopCache_Leeren.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            Protokoll.WriteErrorEntry("BGWShopcache_Leeren_RunWorkerCompleted: Ein Fehler ist bei Shopcache leeren aufgetreten: " & e.Error.Message)
        End If
    End Sub

    ''' <summary>
    ''' Each call puts a new worker into the field. Because the handlers are tied to the field
    ''' through Handles, they are attached to the new instance automatically.
    ''' </summary>
    Sub Shopcache_leeren()
        BGWShopCache_Leeren = New BackgroundWorker
        BGWShopCache_Leeren.WorkerReportsProgress = True
        BGWShopCache_Leeren.WorkerSupportsCancellation = False
        If BGWShopCache_Leeren.IsBusy = True Then
            BGWShopCache_Leeren.Dispose()
            BGWShopCache_Leeren = New BackgroundWorker
            BGWShopCache_Leeren.WorkerReportsProgress = True
            BGWShopCache_Leeren.WorkerSupportsCancellation = False
        End If
        BGWShopCache_Leeren.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Copies the start-parameter text shown on the form to the clipboard.
    ''' </summary>
    Private Sub CmdZwischenablage_Click(sender As Object, e As EventArgs) Handles cmdZwischenablage.Click
        My.Computer.Clipboard.SetText(lblStartparameter.Text)
    End Sub
End Class
