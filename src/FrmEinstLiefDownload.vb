''' <summary>
''' A settings form for downloading supplier price lists into a local folder, with an optional
''' script run before and after the download. Loading and closing the form pass the form with the
''' key "LIEFPARAMETER" and FB_CON_LieferantTabelle to a matched pair of field routines, and the
''' download button calls the saving routine again before any script runs. The download button
''' checks the source text, target folder and write access before it calls PreislisteDownload. The
''' browse buttons only fill the text boxes that these steps read.
''' </summary>
Public Class FrmEinstLiefDownload

    ''' <summary>
    ''' Paired with the load routine below, using the same key and table, so both must change
    ''' together.
    ''' </summary>
    Private Sub FrmEinstLiefDownload_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Pure_Formularfelder_Schreiben(Me, "LIEFPARAMETER", FB_CON_LieferantTabelle, Nothing)
    End Sub

    Private Sub FrmEinstLiefDownload_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Pure_Formularfelder_Laden(Me, "LIEFPARAMETER", FB_CON_LieferantTabelle, Nothing)
        ' The number passed along with the log text is kept exactly as it is.
        Protokoll.WriteEntry("Modul Download wurde aufgerufen", 999)
    End Sub

    Private Sub CmdLokalordnerPreise_Click(sender As Object, e As EventArgs) Handles cmdLokalordnerPreise.Click
        Dim FBD As New FolderBrowserDialog
        Cursor.Current = Cursors.WaitCursor
        ' A stored path that no longer exists falls back to the drive root rather than leaving the
        ' dialog without a start folder.
        If IO.Directory.Exists(txtLokalordnerPreise.Text) Then
            FBD.SelectedPath = txtLokalordnerPreise.Text
        Else
            FBD.SelectedPath = "C:\"
        End If
        FBD.ShowNewFolderButton = True
        Cursor.Current = Cursors.Default
        If FBD.ShowDialog <> DialogResult.Cancel Then
            txtLokalordnerPreise.Text = FBD.SelectedPath
        End If
    End Sub


    Private Sub CmdPreislisteDownload_Click(sender As Object, e As EventArgs) Handles cmdPreislisteDownload.Click
        Dim Rückgabe As PreislisteDownloadStruct
        Dim Meldungberichtigung As String
        ' Trimming means a source of only spaces also counts as empty, so the download never
        ' starts with blank input.
        If Trim(txtWebDownloadPreisliste.Text).Length = 0 Then
            MessageBox.Show("nichts zum Laden...", "SynoNor", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        ' A trailing backslash is added before the existence check, so "D:\Preise" becomes
        ' "D:\Preise\" in the text box. An empty box is left empty and then fails the existence
        ' check below.
        If (Strings.Right(txtLokalordnerPreise.Text, 1) <> "\") And (txtLokalordnerPreise.Text.Length > 0) Then
            txtLokalordnerPreise.Text &= "\"
        End If
        If Not IO.Directory.Exists(txtLokalordnerPreise.Text) Then
            Cursor = Cursors.Default
            MessageBox.Show("Der Zielordner: " & txtLokalordnerPreise.Text & " existiert nicht - bitte prüfen.", "FEHLER", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        If Not Schreibrechte_in_Ordner(txtLokalordnerPreise.Text) Then
            Cursor = Cursors.Default
            MessageBox.Show("Keine Schreibrechte im Zielordner.", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        ' Saving happens only after the folder and write checks pass, so the normalized path with
        ' its backslash is what gets stored.
        Pure_Formularfelder_Schreiben(Me, "LIEFPARAMETER", FB_CON_LieferantTabelle, Nothing)
        Meldungberichtigung = ""
        ' The "before" script's result is only reported. The download below still runs even if the
        ' script failed.
        If txtwebdownloadpreislistebatchvorher.Text.Length > 0 Then
            Cursor = Cursors.WaitCursor
            If Not BatchDateiAusführen(txtwebdownloadpreislistebatchvorher.Text) Then
                Cursor = Cursors.Default
                Meldung = "Die Script Datei (vorher) wurde nicht korrekt ausgeführt."
                MessageBox.Show(Meldung, "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Else
                Cursor = Cursors.Default
                Meldung = "Die Script Datei (vorher) wurde korrekt ausgeführt."
                MessageBox.Show(Meldung, "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            End If
            Cursor = Cursors.Default
        End If
        If txtWebDownloadPreisliste.Text.Length > 0 Then
            Rückgabe = PreislisteDownload(txtWebDownloadPreisliste.Text, txtLokalordnerPreise.Text)
            Cursor = Cursors.Default
            ' Anzahl encodes the outcome: 0 means nothing was loaded and the returned text is
            ' shown, a negative value means a partial load with details in the log, and a positive
            ' value is the file count.
            If Rückgabe.Anzahl = 0 Then
                Meldung = "Es konnten keine Dateien geladen werden. " & Rückgabe.Meldung
                MessageBox.Show(Meldung, "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            ElseIf Rückgabe.Anzahl < 0 Then
                Meldung = "!! Es konnten nicht alle Dateien geladen werden. Weitere Informationen im Protokoll."
                MessageBox.Show(Meldung, "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Else            'Result OK
                ' This only adds a note to the success message. The script itself runs further
                ' down.
                If txtwebdownloadpreislistebatchnachher.Text.Length > 0 Then
                    Meldungberichtigung = "Script Datei startet nun..."
                Else
                    Meldungberichtigung = ""
                End If
                If Rückgabe.Anzahl = 1 Then
                    Meldung = "1 Datei erfolgreich geladen." & Meldungberichtigung
                Else
                    ' For example, Anzahl 3 with an "after" script set gives "3 Dateien
                    ' erfolgreich geladen. Script Datei startet nun...".
                    Meldung = Rückgabe.Anzahl & " Dateien erfolgreich geladen. " & Meldungberichtigung
                End If
                MessageBox.Show(Meldung, "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            End If
        End If
        Cursor = Cursors.Default
        ' This runs after the download block whatever Anzahl was, including 0 or negative results.
        If txtwebdownloadpreislistebatchnachher.Text.Length > 0 Then
            Cursor = Cursors.WaitCursor
            If Not BatchDateiAusführen(txtwebdownloadpreislistebatchnachher.Text) Then
                Cursor = Cursors.Default
                Meldung = "Die Script Datei wurde nicht korrekt ausgeführt."
                MessageBox.Show(Meldung, "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Else
                Cursor = Cursors.Default
                Meldung = "Die Script Datei wurde korrekt ausgeführt."
                MessageBox.Show(Meldung, "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            End If
            Cursor = Cursors.Default
        End If

    End Sub

    Private Sub CmdWebDownloadOrdneroeffnen_Click(sender As Object, e As EventArgs) Handles cmdWebDownloadOrdneroeffnen.Click
        Dim Ordner As New System.Diagnostics.ProcessStartInfo

        ' Any error from starting the folder, such as a missing path, is caught and ignored, so
        ' the user gets no message.
        If Not txtLokalordnerPreise.Text.Length = 0 Then
            Try
                Ordner.FileName = txtLokalordnerPreise.Text
                Ordner.WindowStyle = ProcessWindowStyle.Normal
                System.Diagnostics.Process.Start(Ordner)
            Catch ex As Exception

            End Try
        End If

    End Sub

    Private Sub Cmdwebdownloadpreislistebatchvorher_Click(sender As Object, e As EventArgs) Handles cmdwebdownloadpreislistebatchvorher.Click
        Dim DateiSelectDatei As New OpenFileDialog()
        Cursor.Current = Cursors.WaitCursor
        DateiSelectDatei.DefaultExt = "bat"
        ' If the file exists, the dialog opens in its folder.
        If IO.File.Exists(txtwebdownloadpreislistebatchvorher.Text) Then
            DateiSelectDatei.InitialDirectory = IO.Path.GetDirectoryName(txtwebdownloadpreislistebatchvorher.Text)
        Else
            Try
                ' If the file is missing, the dialog opens in the text up to the last backslash,
                ' so "D:\Skripte\alt.bat" gives "D:\Skripte\". Text without a backslash yields an
                ' empty start folder. Only an exception switches to "C:\".
                DateiSelectDatei.InitialDirectory = Strings.Left(txtwebdownloadpreislistebatchvorher.Text, InStrRev(txtwebdownloadpreislistebatchvorher.Text, "\"))
            Catch ex As Exception
                DateiSelectDatei.InitialDirectory = "C:\"
            End Try
        End If
        DateiSelectDatei.Filter = "BAT Dateien (*.bat)|*.bat|VBS Dateien (*.vbs)|*.vbs|Alle Dateien (*.*)|*.*"
        DateiSelectDatei.Multiselect = False
        Cursor.Current = Cursors.Default
        If (DateiSelectDatei.ShowDialog() = DialogResult.OK) Then
            txtwebdownloadpreislistebatchvorher.Text = DateiSelectDatei.FileName
        End If
    End Sub

    ''' <summary>
    ''' Same logic as the "before" script picker, but applied to the "after" script text box.
    ''' </summary>
    Private Sub CmdWebDownloadPreislisteBatchnachher_Click(sender As Object, e As EventArgs) Handles cmdWebDownloadPreislisteBatchnachher.Click
        Dim DateiSelectDatei As New OpenFileDialog()
        Cursor.Current = Cursors.WaitCursor
        DateiSelectDatei.DefaultExt = "bat"
        If IO.File.Exists(txtwebdownloadpreislistebatchnachher.Text) Then
            DateiSelectDatei.InitialDirectory = IO.Path.GetDirectoryName(txtwebdownloadpreislistebatchnachher.Text)
        Else
            Try
                ' Uses the same cut-at-last-backslash fallback as the "before" picker, with "C:\"
                ' used only when an exception is thrown.
                DateiSelectDatei.InitialDirectory = Strings.Left(txtwebdownloadpreislistebatchnachher.Text, InStrRev(txtwebdownloadpreislistebatchnachher.Text, "\"))
            Catch ex As Exception
                DateiSelectDatei.InitialDirectory = "C:\"
            End Try
        End If
        DateiSelectDatei.Filter = "BAT Dateien (*.bat)|*.bat|VBS Dateien (*.vbs)|*.vbs|Alle Dateien (*.*)|*.*"
        DateiSelectDatei.Multiselect = False
        Cursor.Current = Cursors.Default
        If (DateiSelectDatei.ShowDialog() = DialogResult.OK) Then
            txtwebdownloadpreislistebatchnachher.Text = DateiSelectDatei.FileName
        End If
    End Sub


End Class
