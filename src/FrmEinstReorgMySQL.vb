' Administers the connected MySQL database from a Windows form. It lists tables and views,
' previews query results in a grid, and exports the previewed table to a semicolon-separated CSV
' file. It also runs multi-line SQL scripts once unlocked, shows database and table sizes, creates
' and drops "_CSVIEW" views that hex-encode binary id columns, searches checked base tables for a
' value, and deletes selected CS_SC6 rows. Preview, export, view creation and row deletion all
' share the global MySQLDataset: preview fills a DataTable named after the selected list entry,
' and the others read that table or the grid bound to it. Choosing a list entry runs the preview
' automatically, so the table is normally present before any of them is used.
Imports System.Data.OleDb
Imports System.Diagnostics.Process
Imports System.IO
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports PureComponents.EntrySet.Extensions
Imports System.Collections

Public Class FrmEinstReorgMySql

#Region "Global vars"
    ''' <summary>
    ''' Name of the table last chosen for preview or export. It is also the key of the matching
    ''' DataTable in MySQLDataset, so preview and closing can dispose that table before it is
    ''' refilled or the form goes away.
    ''' </summary>
    Dim Tabname As String
#End Region


    '----------------------------------------------------------------------------------------------------
    'Laden des Formulares
    '----------------------------------------------------------------------------------------------------

    Private Sub FrmEinstReorgMySql_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The same entry is written again in the Shown handler, so one opening of the form
        ' produces two log lines.
        Protokoll.WriteEntry("Modul: Einstellungen->Reorg MySQL wurde aufgerufen", 999)

        ' Restores the saved form field values, such as export folder and limiter, from the
        ' "APPPARAMETER" store before the defaults below are checked. Empty fields are only filled
        ' afterwards, so a saved value always wins over a default.
        Pure_Formularfelder_Laden(Me, "APPPARAMETER", Nothing, Nothing)
        '---Listbox der Tabellen leeren
        LBox_Mysqltabellen.Items.Clear()
        ' The search list holds only base tables; it is refilled together with the main list in
        ' Tabellenliste_Aufbauen.
        LBoxSuchen.Items.Clear()
        '--überprüfen was eigentlich geht:
        '------------------------------------------------------------------------------------------
        If Mysql_CheckTableState() = False Then
            ' When the connection check fails, the export controls are disabled and the handler
            ' returns before the table list is built. The grid and lists then stay empty for the
            ' whole session.
            Meldung = "Kann keine Verbindung zur MySQL Datenbank herstellen..."
            MessageBox.Show(Meldung)
            CmdCSVExportOrdner.Enabled = False
            txtSQL_MYCSVExportOrdner.Enabled = False
            LBox_Mysqltabellen.Enabled = False
            CmdcsvOrdnerÖffnen.Enabled = False
            CmdExportieren.Enabled = False
            Exit Sub
        Else
            ' Re-enabling explicitly keeps the controls usable even if the restored layout had
            ' left them disabled.
            CmdCSVExportOrdner.Enabled = True
            txtSQL_MYCSVExportOrdner.Enabled = True
            LBox_Mysqltabellen.Enabled = True
            CmdcsvOrdnerÖffnen.Enabled = True
            CmdExportieren.Enabled = True
        End If

        '-------Tabellen füllen
        '------------------------------------------------------------------------------------------
        Call Tabellenliste_Aufbauen()
        '--Knöpfe und Elemente einrichten
        '------------------------------------------------------------------------------------------

        cmdBackendBenutzerAnlegen.Visible = False

        ' The default of 10000 is only applied when no saved value was restored. Selecting a table
        ' resets this field to 10 anyway.
        If txtSQL_MYExportLimiter.Text = "" Then txtSQL_MYExportLimiter.Text = "10000"
        ' The common application data folder is the fallback export target when nothing was saved.
        If txtSQL_MYCSVExportOrdner.Text.Length = 0 Then
            txtSQL_MYCSVExportOrdner.Text = CommonAppDataFolder
        End If

        ' The hint text explains the SQL tab: one statement per line, to be used only on request.
        Meldung = "Hier haben Sie die Möglichkeit direkte SQL Abfragen an die Datenbank zu schicken." & vbNewLine
        Meldung = Meldung & "Das ist nur im äussersten Notfall - und nur nach Anfrage bei Allerex sinnvoll - denn hier kann mit einem falschen Befehl die Datenbank komplett gelöscht werden!" & vbNewLine
        Meldung = Meldung & "Mehrere SQL Befehle durch 'Zeilenumbruch' voneinander trennen!" & vbNewLine
        Meldung = Meldung & "NUR NACH AUFFORDERUNG ANWENDEN!"
        LblSQLStatementHinweis.Text = Meldung

    End Sub
    '----------------------------------------------------------------------------------------------------
    'Export einer Tabelle in eine CSV Datei
    '----------------------------------------------------------------------------------------------------

    Private Sub CmdExportieren_Click(sender As Object, e As EventArgs) Handles CmdExportieren.Click

        '-----------------------------------------------------------------------------------------------
        Dim DateinameExport As String = ""
        '---Überprüfen ob ein Ordner eingetragen wurde
        '-----------------------------------------------------------------------------------------------
        If txtSQL_MYCSVExportOrdner.Text.Length = 0 Then
            ' Export needs an existing folder; the file name is always the table name plus ".csv"
            ' inside it.
            MessageBox.Show("Kein Zielordner angegeben.")
            Exit Sub
        End If
        If Not Directory.Exists(txtSQL_MYCSVExportOrdner.Text) Then
            MessageBox.Show("Den Zielordner: " & txtSQL_MYCSVExportOrdner.Text & " gibt es nicht.")
            Exit Sub
        End If
        '---Export Datei einrichten
        '-----------------------------------------------------------------------------------------------
        Tabname = LBox_Mysqltabellen.SelectedItem.ToString.Trim
        DateinameExport = txtSQL_MYCSVExportOrdner.Text.Trim
        ' Adds a backslash unless the folder already ends with "/" or "\". Example: "C:\Export"
        ' becomes "C:\Export\" and the file becomes "C:\Export\s_articles.csv". The text box
        ' itself is changed, so the stored path gains the separator too.
        If Microsoft.VisualBasic.Right(DateinameExport, 1) <> "/" And Microsoft.VisualBasic.Right(txtSQL_MYCSVExportOrdner.Text, 1) <> "\" Then
            txtSQL_MYCSVExportOrdner.Text &= "\"
            DateinameExport = txtSQL_MYCSVExportOrdner.Text
        End If
        '---Formularfelder speichern
        '-----------------------------------------------------------------------------------------------
        Pure_Formularfelder_Schreiben(Me, "APPPARAMETER", Nothing, Nothing)
        '---CSV Datei erzeugen und alle Daten reinschreiben
        '-----------------------------------------------------------------------------------------------
        DateinameExport &= Tabname & ".csv"
        If File.Exists(DateinameExport) = True Then
            ' The default button is No, so pressing Enter keeps the existing file and aborts the
            ' export.
            If MessageBox.Show("Die CSV Datei gibt es bereits - überschreiben?", "überschreiben?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2 _
               ) = Windows.Forms.DialogResult.No Then Exit Sub
            Try
                ' The old file is deleted first so the export always writes a fresh file. A locked
                ' file makes deletion fail and ends the export with a message.
                File.Delete(DateinameExport)
            Catch ex As Exception
                Meldung = "Die Datei konnte nicht gelöscht werden: " & ex.Message
                MessageBox.Show(Meldung)
                Exit Sub
            End Try
        End If

        ' Exports the DataTable that the last preview filled, with ";" as delimiter. Its column
        ' names carry the type suffixes added by the preview.
        If Not ExportDataSet2CSV(MySQLDataset, Tabname, ";", DateinameExport, True) = True Then
            Meldung = "Fehler beim Export der Tabelle."
        Else
            ' The reported count is the row count of the previewed DataTable, so a preview limited
            ' to 10 rows reports 10 exported records, not the table's full size.
            Meldung = "Tabelle: " & Tabname & ".csv wurde korrekt exportiert." & vbNewLine
            Meldung &= MySQLDataset.Tables(Tabname).Rows.Count.ToString & " Datensätze"
        End If
        MessageBox.Show(Meldung)
    End Sub

    '----------------------------------------------------------------------------------------------------
    'Auswahl des Export Ordners
    '----------------------------------------------------------------------------------------------------
    Private Sub CmdCSVExportOrdner_Click(sender As Object, e As EventArgs) Handles CmdCSVExportOrdner.Click
        ' The folder dialog opens at the current path when one is entered. An invalid path set as
        ' SelectedPath is swallowed by the empty Catch, so the dialog simply opens at its default
        ' location.
        Dim ofd As New FolderBrowserDialog
        Cursor.Current = Cursors.WaitCursor
        ofd.ShowNewFolderButton = True
        If Len(txtSQL_MYCSVExportOrdner.Text) > 0 Then
            Try
                ofd.SelectedPath = txtSQL_MYCSVExportOrdner.Text
            Catch ex As Exception

            End Try
        End If
        Cursor.Current = Cursors.Default
        ' Only OK replaces the text box; cancelling keeps the previous folder.
        If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtSQL_MYCSVExportOrdner.Text = ofd.SelectedPath
        End If
        ' The dialog is disposed explicitly because it was created per click.
        ofd.Dispose()
    End Sub

    '----------------------------------------------------------------------------------------------------
    'Export Ordner im Explorer öffnen
    '----------------------------------------------------------------------------------------------------
    Private Sub CmdcsvOrdnerÖffnen_Click(sender As Object, e As EventArgs) Handles CmdcsvOrdnerÖffnen.Click
        ' Starting a process with a folder path as FileName opens that folder in Windows Explorer.
        Dim StartInfo As New ProcessStartInfo
        ' The folder is checked first, so a missing path shows a message instead of a failed
        ' process start.
        If Not Directory.Exists(txtSQL_MYCSVExportOrdner.Text) Then
            MessageBox.Show("Das Verzeichnis existiert nicht.")
            Exit Sub
        End If
        StartInfo.FileName = txtSQL_MYCSVExportOrdner.Text
        StartInfo.WindowStyle = ProcessWindowStyle.Normal
        Process.Start(StartInfo)
    End Sub

    '----------------------------------------------------------------------------------------------------
    'CMD Vorschau - SQL Statement angeben - und was tun
    '----------------------------------------------------------------------------------------------------
    Private Sub CmdVorschau_Click(sender As Object, e As EventArgs) Handles CmdVorschau.Click
        ' Runs the query in txtSQLQuery, normally the generated "Select * ... limit" text, and
        ' shows the result in DGVMySQL under the selected table's name.
        Dim Tabellenabfrage As String
        Dim Datenspalte As System.Data.DataColumn
        Dim Spaltenname As String
        Dim FieldType As String
        Dim Feldgroesse As Long
        Dim RecordAnzahl As Integer
        '---Brauchts eine Eingabe ?
        '-----------------------------------------------------------------------------------------------
        If txtSQLQuery.Text.Trim = "" Then
            Exit Sub
        End If
        '---Wenn Daten drin sind erst mal löschen
        '-----------------------------------------------------------------------------------------------
        Try
            ' Disposes the DataTable of the previous preview before the refill. Errors are
            ' ignored, since the table may already be gone.
            If Tabname <> "" Then
                If Not IsNothing(MySQLDataset.Tables(Tabname)) Then
                    MySQLDataset.Tables(Tabname).Dispose()
                End If
            End If
        Catch ex As Exception

        End Try
        '---Wenn nichts ausgewählt wurde hier Stop !
        '-----------------------------------------------------------------------------------------------
        If IsNothing(LBox_Mysqltabellen.SelectedItem) Then
            MessageBox.Show("Bitte erst eine Tabelle aus der Liste auswählen!")
            Exit Sub
        End If
        Try
            Tabname = LBox_Mysqltabellen.SelectedItem.ToString
        Catch ex As Exception
            MessageBox.Show("Der Tabname kann nicht aufgelöst werden - es sollte eigentlich der Name aus der Liste sein: " & ex.Message)
            Exit Sub
        End Try
        '---Abfrage in Datenset
        '-----------------------------------------------------------------------------------------------
        Try
            Tabellenabfrage = txtSQLQuery.Text

            ' Line breaks are flattened so a multi-line query runs as one statement. CR is dropped
            ' and LF becomes a space, so "select *\r\nfrom t" becomes "select * from t".
            Tabellenabfrage = Replace(Tabellenabfrage, vbCr, "")
            Tabellenabfrage = Replace(Tabellenabfrage, vbLf, " ")
            MySQLFillDataset(Tabname, 999, "", Tabellenabfrage, "")
            ' A failed query leaves no DataTable under Tabname, so the user is told instead of
            ' binding an empty grid.
            If IsNothing(MySQLDataset.Tables(Tabname)) Then
                MessageBox.Show("Da stimmt was nicht mit dem SQL Ausdruck: " & vbCrLf & Tabellenabfrage & vbCrLf & "Der Ausdruck hat ein 'nothing' zurückgegeben.")
                Exit Sub
            End If
            ' The total row count of the table, queried separately, is shown next to the number of
            ' rows actually loaded.
            RecordAnzahl = MySQLGetRecordcount(Tabname, "")
            '--die Feldnamen verändern
            '-----------------------------------------------------------------------------------------------
            For Each Datenspalte In MySQLDataset.Tables(Tabname).Columns
                ' Each column name gets its .NET type appended, with "SYSTEM." and
                ' "MYSQL.DATA.TYPES." stripped, plus a size for string columns. Example: a String
                ' column "name" with field size 255 becomes "name(STRING 255)", and an Int32
                ' column "id" becomes "id(INT32)". View generation relies on this format and cuts
                ' names back at the "(".
                FieldType = Datenspalte.DataType.ToString.ToUpper
                Feldgroesse = 0
                FieldType = Replace(FieldType, "SYSTEM.", "")
                FieldType = Replace(FieldType, "MYSQL.DATA.TYPES.", "")
                ' Only string columns ask MySQLGetFieldSize for a length; for all others the size
                ' stays 0 and is left out of the name.
                If FieldType.Contains("STRING") Then Feldgroesse = MySQLGetFieldSize(Tabname, Datenspalte.ColumnName)
                Spaltenname = Datenspalte.ColumnName & "("
                Spaltenname &= FieldType
                If Feldgroesse <> 0 Then
                    Spaltenname &= " " & Feldgroesse.ToString
                End If
                Spaltenname &= ")"
                Datenspalte.ColumnName = Spaltenname
            Next
            '---die Komponente füllen
            '-----------------------------------------------------------------------------------------------
            DGVMySQL.DataSource = MySQLDataset.Tables(Tabname)
            DGVMySQL.AutoBinding = True
            DGVMySQL.ShowTotalRow = False
            DGVMySQL.ShowStatusRow = False
            DGVMySQL.AllowEditing = False
            ' Header example: "s_articles: 10 / 5321 Datensätze" means 10 rows loaded out of 5321
            ' in the table.
            DGVMySQL.HeaderText = Tabname.Trim & ": " & MySQLDataset.Tables(Tabname).Rows.Count.ToString & " / " & RecordAnzahl.ToString & " Datensätze"
        Catch ex As Exception
            ' Errors are both logged and shown, and the view buttons below are still updated.
            Protokoll.WriteErrorEntry("Fehler: CmdVorschau: " & ex.Message)
            MessageBox.Show("Fehler bei der Vorschau: " & ex.Message)
        End Try
        '--Test ob die Tabelle ein CSView Tabelle ist
        '-----------------------------------------------------------------------------------------------
        If Not Tabname.ToLower.EndsWith("_csview") Then
            CmdViewGenerate.Enabled = True
            CmdViewDelete.Enabled = False
        Else
            CmdViewGenerate.Enabled = False
            CmdViewDelete.Enabled = True
        End If

    End Sub
    '----------------------------------------------------------------------------------------------------
    'SQL Statement ausführen
    '----------------------------------------------------------------------------------------------------
    Private Sub CmdSQLStatement_Click(sender As Object, e As EventArgs) Handles CmdSQLStatement.Click
        ' Runs the lines of RTFSQLStatement one by one as separate non-query statements.
        Dim ZeilenSplit() As String
        Dim tempstring As String
        Dim idx As Integer
        '---Prüfen ob die Aktion freigegeben ist:
        '-----------------------------------------------------------------------------------------------
        If Not PanelSQLFreischaltung.BackColor = Color.LightGreen Then
            MessageBox.Show("Für diese Aktion ist ein Freischaltcode von Allerex notwendig!")
            Exit Sub
        End If
        '---Ist auch was drin ?
        '-----------------------------------------------------------------------------------------------
        tempstring = RTFSQLStatement.Text.Trim
        If tempstring = "" Then
            MessageBox.Show("Kein SQLStatement hinterlegt.")
            Exit Sub
        End If
        '---Daten aufbereiten
        '-----------------------------------------------------------------------------------------------
        If Not tempstring.EndsWith(vbNewLine) Then tempstring &= vbNewLine
        ' Splitting on LF alone handles both CRLF and LF input, because the leftover CR is
        ' stripped in the loop below.
        ZeilenSplit = tempstring.Split(CChar(vbLf))
        If ZeilenSplit.Length = 0 Then
            MessageBox.Show("Kein SQLStatement hinterlegt.")
            Exit Sub
        End If
        '---Hochkommata müssen "gemoddet" werden
        '-----------------------------------------------------------------------------------------------
        For idx = 0 To ZeilenSplit.Length - 1
            ZeilenSplit(idx) = Replace(ZeilenSplit(idx), vbCr, "")
            ZeilenSplit(idx) = Replace(ZeilenSplit(idx), vbLf, "")
            ZeilenSplit(idx) = Replace(ZeilenSplit(idx), Chr(34), "'")
        Next
        '-----------------------------------------------------------------------------------------------
        Meldung = "Es wurden insgesamt: " & ZeilenSplit.Length & " Zeilen gefunden." & vbNewLine
        Meldung &= "Sollen diese wirklich ausgeführt werden?"
        Protokoll.WriteEntry(Meldung, 999)
        ' The default button is No, so running the statements needs an explicit Yes click.
        If MessageBox.Show(Meldung, "SQL Statements ausführen?", MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                        MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        '---Eine wichtige Frage
        '-----------------------------------------------------------------------------------------------
        Protokoll.WriteEntryProcedure("SQLStatements: Ja wurde angeklickt.", 999)
        '---die Tabellen werden aufbereitet und die Prozedur aufgerufen
        '-----------------------------------------------------------------------------------------------
        PBarStatementFortschritt.Visible = True
        PBarStatementFortschritt.Minimum = 0
        ' The maximum is one more than the number of lines and the value rises once per line, so
        ' the bar ends one step short of full before it is hidden.
        PBarStatementFortschritt.Maximum = ZeilenSplit.Length + 1
        PBarStatementFortschritt.Value = 0
        Me.Refresh()
        Cursor.Current = Cursors.WaitCursor
        Try
            ' The loop variable reuses tempstring, whose joined script is no longer needed at this
            ' point.
            For Each tempstring In ZeilenSplit

                If Not IsNothing(tempstring) Then
                    If tempstring.Trim.Length <> 0 Then
                        ' Only a "#" in the very first character marks a comment line. Such lines
                        ' are logged with a note and not sent to the database.
                        If tempstring.StartsWith("#") Then
                            Protokoll.WriteEntry(tempstring & " - wird nicht ausgeführt", 999)
                        Else
                            Protokoll.WriteEntry(tempstring, 999)
                            ' Each remaining line is logged before it runs. Failures are not
                            ' counted here, so the log is the place to check results.
                            MySQLExecuteSQLNonQuery(tempstring, False)
                        End If
                    End If
                End If
                PBarStatementFortschritt.Value += 1
                Me.Refresh()
            Next

        Catch ex As Exception
            Protokoll.WriteErrorEntry("Ein Fehler ist aufgetreten:" & ex.Message)
        End Try
        '---Aufräumen
        '-----------------------------------------------------------------------------------------------
        Cursor.Current = Cursors.Default
        PBarStatementFortschritt.Visible = False
        '-----------------------------------------------------------------------------------------------
        Meldung = "Alle SQL Statements wurden ausgeführt" & vbNewLine
        Protokoll.WriteEntry(Meldung, 999)
        Meldung &= "Prüfen Sie das Protokoll auf eventuelle Fehler."
        MessageBox.Show(Meldung)
    End Sub
    ''' <summary>
    ''' Choosing a table resets paging to 10 rows from offset 0 and builds the matching query.
    ''' Example: "s_articles" gives "Select * from `s_articles` limit 10;". The backtick quoting
    ''' allows names with special characters.
    ''' </summary>
    Private Sub LBox_Mysqltabellen_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LBox_Mysqltabellen.SelectedIndexChanged
        txtSQL_MYExportLimiter.Text = "10"
        txtSQL_MySkipLimiter.Text = "0"
        txtSQLQuery.Text = "Select * from `" & LBox_Mysqltabellen.SelectedItem.ToString.Trim & "` limit " & txtSQL_MYExportLimiter.Text & ";"
        ' Row deletion is only offered for CS_SC6, because the delete handler always targets that
        ' table.
        If LBox_Mysqltabellen.SelectedItem.ToString.Trim.ToUpper = "CS_SC6" Then
            CmdDatensatz_Loeschen.Enabled = True
        Else
            CmdDatensatz_Loeschen.Enabled = False
        End If
        ' Runs the preview immediately, so selecting a table is enough to fill the grid and
        ' MySQLDataset.
        CmdVorschau.PerformClick()
    End Sub
    '----------------------------------------------------------------------------------------------------
    Private Sub CmdBackendBenutzerAnlegen_Click(sender As Object, e As EventArgs) Handles cmdBackendBenutzerAnlegen.Click
        ' Resets the password of a fixed API user in s_core_auth. The button is hidden on load, so
        ' this runs only if it is shown again.
        Dim SQLA As String
        Dim SQLerg As Long
        SQLA = "Select id from s_core_auth where s_core_auth.username='AllerexAPI';"
        Try
            ' A lookup error is treated like "not found" (id 0), so the user must exist before its
            ' password can be set.
            SQLerg = MySQLGetIDVALUE(SQLA)
        Catch ex As Exception
            SQLerg = 0
        End Try
        If SQLerg = 0 Then
            MessageBox.Show("Der Benutzer 'AllerexAPI' kann nicht gefunden werden - der muss manuell angelegt werden!")
            Exit Sub
        End If
        ' The default button is No; the password is only overwritten after Yes.
        If MessageBox.Show("Diese Funktion vergibt dem Benutzer 'AllerexAPI' das Kennwort: <KENNWORT> - weitermachen?", "Kennwort ändern?",
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        '-------------- Encoder bcrypt!!!!
        SQLA = "update s_core_auth set password='<BCRYPT_HASH>',encoder='bcrypt' where s_core_auth.username='AllerexAPI';"
        ' The second argument is False here and True in view creation; failures are reported
        ' through the return value.
        If Not MySQLExecuteSQLNonQuery(SQLA, False) Then
            MessageBox.Show("Es gab einen Fehler beim Versuch das Kennwort in der Datenbank zu setzen --> Protkoll!")
            Exit Sub
        End If
        MessageBox.Show("Das Kennwort wurde auf <KENNWORT> geändert.")
    End Sub
    '----------------------------------------------------------------------------------------------------
    Private Sub CmdLimiter_MouseDown(sender As Object, e As MouseEventArgs) Handles cmdLimiter.MouseDown
        ' Val turns non-numeric text into 0. Limit 0 with skip 0 loads the whole table, skip 0
        ' gives "limit N", and any skip gives MySQL's "limit offset,count". Example: skip 20,
        ' limit 10 gives "limit 20,10", rows 21 to 30.
        If Val(txtSQL_MYExportLimiter.Text) = 0 And Val(txtSQL_MySkipLimiter.Text) = 0 Then
            txtSQLQuery.Text = "Select * from `" & LBox_Mysqltabellen.SelectedItem.ToString.Trim & "`;"
        ElseIf Val(txtSQL_MySkipLimiter.Text) = 0 Then
            txtSQLQuery.Text = "Select * from `" & LBox_Mysqltabellen.SelectedItem.ToString.Trim & "` limit " & txtSQL_MYExportLimiter.Text & ";"
        Else
            txtSQLQuery.Text = "Select * from `" & LBox_Mysqltabellen.SelectedItem.ToString.Trim & "` limit " & txtSQL_MySkipLimiter.Text & "," & txtSQL_MYExportLimiter.Text & ";"
        End If
        ' MouseDown rebuilds the query on a single click and runs the preview only on a double
        ' click (Clicks = 2).
        If e.Clicks = 2 Then
            CmdVorschau.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Sets both limiter fields to 0 and queries the whole table; a double click runs the preview
    ''' at once.
    ''' </summary>
    Private Sub CmdNoLimit_MouseDown(sender As Object, e As MouseEventArgs) Handles cmdNoLimit.MouseDown
        '-----------------------------------------------------------------------------------------------
        txtSQL_MYExportLimiter.Text = "0"
        txtSQL_MySkipLimiter.Text = "0"
        txtSQLQuery.Text = "Select * from `" & LBox_Mysqltabellen.SelectedItem.ToString.Trim & "`;"
        If e.Clicks = 2 Then
            CmdVorschau.PerformClick()
        End If
    End Sub

    '----------------------------------------------------------------------------------------------------
    'DB Size Button
    '----------------------------------------------------------------------------------------------------
    Private Sub CmdDBSize_Click(sender As Object, e As EventArgs) Handles cmdDBSize.Click
        ' Shows one row per schema with its size in MB in DGVDBSize.
        Dim Abfrage As String
        Dim Tupelanzahl As Integer
        Dim TabellenSpalte As System.Data.DataColumn
        Dim Spaltenart As String
        Dim Spaltenbreite As Long
        Dim Spaltenname As String
        '-----------------------------------------------------------------------------------------------
        Abfrage = "SELECT table_schema ""Data Base Name"","
        ' Adds data and index bytes per schema and divides twice by 1024. Example: 52,428,800
        ' bytes gives 50 MB. The quoted aliases become the grid headings.
        Abfrage &= " sum( data_length + index_length ) / 1024 / 1024 ""Data Base Size in MB"""
        Abfrage &= " FROM information_schema.TABLES GROUP BY table_schema ;"

        ' The result goes into a DataTable named "Groesse", which the table size query uses too.
        ' Both size buttons therefore share one table and one grid.
        MySQLFillDataset("Groesse", 999, "", Abfrage, "")
        '-----------------------------------------------------------------------------------------------
        Try
            ' A missing table after a failed query raises an exception here and is treated as zero
            ' rows.
            Tupelanzahl = MySQLDataset.Tables("Groesse").Rows.Count
        Catch ex As Exception
            Protokoll.WriteErrorEntry("Fehler: cmdDBSize: " & ex.Message & vbNewLine & Abfrage)
            Tupelanzahl = 0
        End Try
        ' With no rows the query text is logged for checking, and the grid keeps its previous
        ' content.
        If Tupelanzahl = 0 Then
            MessageBox.Show("Kann keine Einträge finden.")
            Protokoll.WriteEntry(Abfrage, 999)
            Exit Sub
        End If
        ' The same type suffix renaming as in the preview, so headings read like "Data Base Size
        ' in MB(DECIMAL)" for a decimal column.
        For Each TabellenSpalte In MySQLDataset.Tables("Groesse").Columns
            Spaltenart = TabellenSpalte.DataType.ToString.ToUpper
            Spaltenbreite = 0
            Spaltenart = Replace(Spaltenart, "SYSTEM.", "")
            Spaltenart = Replace(Spaltenart, "MYSQL.DATA.TYPES.", "")
            If Spaltenart.Contains("STRING") Then Spaltenbreite = MySQLGetFieldSize("Groesse", TabellenSpalte.ColumnName)
            Spaltenname = TabellenSpalte.ColumnName & "("
            Spaltenname &= Spaltenart
            If Spaltenbreite <> 0 Then
                Spaltenname &= " " & Spaltenbreite.ToString
            End If
            Spaltenname &= ")"
            TabellenSpalte.ColumnName = Spaltenname
        Next

        '--------------------------------------------------------------------
        DGVDBSize.Visible = True
        DGVDBSize.DataSource = MySQLDataset.Tables("Groesse")
        DGVDBSize.AutoBinding = True
        DGVDBSize.ShowTotalRow = False
        DGVDBSize.ShowStatusRow = False
        DGVDBSize.AllowSorting = True
        DGVDBSize.AllowBanding = False
        DGVDBSize.AllowCellMerge = False
        DGVDBSize.AllowDeleting = False
        DGVDBSize.AllowEditing = False
        DGVDBSize.AllowFixedColumnChange = False
        DGVDBSize.ShowFilterRow = False
        DGVDBSize.ShowFxRow = False
        DGVDBSize.ShowFxText = False
        DGVDBSize.ShowInsertRow = False
        DGVDBSize.ShowStatusRow = False
        DGVDBSize.ShowTotalRow = False
        DGVDBSize.AllowAutomaticColumnResizing = True
    End Sub
    '----------------------------------------------------------------------------------------------------
    'Table Size Abfrage
    '----------------------------------------------------------------------------------------------------
    Private Sub CmdTableSize_Click(sender As Object, e As EventArgs) Handles cmdTableSize.Click
        ' Lists every table of every schema with its size in MB, largest first.
        Dim Abfrage As String
        Dim Tupelanzahl As Integer
        Dim TabellenSpalte As System.Data.DataColumn
        Dim Spaltenart As String
        Dim Spaltenbreite As Long
        Dim Spaltenname As String
        Abfrage = "SELECT "
        Abfrage &= "  table_schema as ""Database"", "
        Abfrage &= "  table_name AS ""Tablenname"", "
        ' Rounds to two decimals. Example: 1,572,864 bytes is 1.5 MB and shows as 1.50.
        Abfrage &= "  round(((data_length + index_length) / 1024 / 1024), 2) ""Size in MB"" "
        Abfrage &= " FROM information_schema.TABLES "
        ' Sorting uses the raw byte sum, so tables that round to the same MB value still appear in
        ' exact size order.
        Abfrage &= " ORDER BY (data_length + index_length) DESC;"
        '-----------------------------------------------------------------------------------------------
        MySQLFillDataset("Groesse", 999, "", Abfrage, "")
        '-----------------------------------------------------------------------------------------------
        Try
            ' Same zero-row handling as for the database size.
            Tupelanzahl = MySQLDataset.Tables("Groesse").Rows.Count
        Catch ex As Exception
            Protokoll.WriteErrorEntry("Fehler: cmdTableSize: " & ex.Message & vbNewLine & Abfrage)
            Tupelanzahl = 0
        End Try
        If Tupelanzahl = 0 Then
            MessageBox.Show("Kann keine Einträge finden.")
            Protokoll.WriteEntry(Abfrage, 999)
            Exit Sub
        End If
        ' Same column renaming as the preview, so headings get their type suffix.
        For Each TabellenSpalte In MySQLDataset.Tables("Groesse").Columns
            Spaltenart = TabellenSpalte.DataType.ToString.ToUpper
            Spaltenbreite = 0
            Spaltenart = Replace(Spaltenart, "SYSTEM.", "")
            Spaltenart = Replace(Spaltenart, "MYSQL.DATA.TYPES.", "")
            If Spaltenart.Contains("STRING") Then
                Spaltenbreite = MySQLGetFieldSize("Groesse", TabellenSpalte.ColumnName)
            End If
            Spaltenname = TabellenSpalte.ColumnName & "("
            Spaltenname &= Spaltenart
            If Spaltenbreite <> 0 Then Spaltenname &= " " & Spaltenbreite.ToString
            Spaltenname &= ")"
            TabellenSpalte.ColumnName = Spaltenname
        Next

        '--------------------------------------------------------------------
        DGVDBSize.Visible = True
        DGVDBSize.DataSource = MySQLDataset.Tables("Groesse")
        DGVDBSize.AutoBinding = True
        DGVDBSize.ShowTotalRow = False
        DGVDBSize.ShowStatusRow = False
        DGVDBSize.AllowSorting = True
        DGVDBSize.AllowBanding = False
        DGVDBSize.AllowCellMerge = False
        DGVDBSize.AllowDeleting = False
        DGVDBSize.AllowEditing = False
        DGVDBSize.AllowFixedColumnChange = False
        DGVDBSize.ShowFilterRow = False
        DGVDBSize.ShowFxRow = False
        DGVDBSize.ShowFxText = False
        DGVDBSize.ShowInsertRow = False
        DGVDBSize.ShowStatusRow = False
        DGVDBSize.ShowTotalRow = False
        DGVDBSize.AllowAutomaticColumnResizing = True
    End Sub
    '----------------------------------------------------------------------------------------------------
    'view_GENERIEREN
    '----------------------------------------------------------------------------------------------------
    Private Sub CmdViewGenerate_Click(sender As Object, e As EventArgs) Handles CmdViewGenerate.Click
        ' Creates a view "<TABLE>_CSVIEW" over the selected table. Binary id columns are shown as
        ' lower-case hex text and all other columns pass through unchanged.
        Dim Quelltabelle As String
        Dim Zieltabelle As String
        Dim ColumnType As String
        Dim ColumnName As String
        Dim Columninfos As New SortedList
        Dim Viewerzeuger As String
        '-----------------------------------------------------------------------------------------------
        If Not IsNothing(LBox_Mysqltabellen.SelectedItem.ToString.Trim) Then
            Quelltabelle = LBox_Mysqltabellen.SelectedItem.ToString.Trim
        Else
            MessageBox.Show("Wählen Sie eine Datenbanktabelle aus, für die eine 'View' erzeugt werden soll!")
            Exit Sub
        End If
        '---Hat die View schon zugeschlagen ?
        '-----------------------------------------------------------------------------------------------
        Zieltabelle = Quelltabelle & "_CSVIEW"
        ' An existing view of that name stops the process, so CREATE VIEW never meets a name clash
        ' here.
        If MySQLExistsTable(Zieltabelle) Then
            MessageBox.Show("Eine View mit dem Namen: " & Zieltabelle & " existiert bereits.")
            Exit Sub
        End If
        '---Alle Felder mit Bezeichnungen versehen - die THeoriedatenbank anschauen!
        '-----------------------------------------------------------------------------------------------
        Columninfos.Clear()
        ' Reads columns from the previewed DataTable, so the preview for this table must have run.
        ' That is the case after selecting it in the list.
        For Each datenspalte As System.Data.DataColumn In MySQLDataset.Tables(Quelltabelle).Columns
            ColumnType = datenspalte.DataType.ToString.ToUpper

            ColumnName = datenspalte.ColumnName
            ' Cuts off the type suffix added by the preview. Example: "CSID(BYTE[])" becomes
            ' "CSID".
            If ColumnName.Contains("(") Then
                ColumnName = Microsoft.VisualBasic.Left(ColumnName, InStr(ColumnName, "(") - 1)
            End If

            ' DataType is not renamed, so the test still sees "SYSTEM.BYTE[]". Only byte-array
            ' columns whose name ends in "id" (any case) are wrapped as lcase(hex(`col`)).
            ' Example: bytes 0x0A 0x1B give "0a1b".
            If ColumnName.ToLower.EndsWith("id") And ColumnType = "SYSTEM.BYTE[]" Then
                Columninfos.Add(ColumnName, "lcase(hex(" & Chr(96) & ColumnName & Chr(96) & "))")
            Else
                Columninfos.Add(ColumnName, Chr(96) & ColumnName & Chr(96))
            End If
        Next
        '---view erzeugen
        '-----------------------------------------------------------------------------------------------
        Viewerzeuger = "CREATE VIEW " & Zieltabelle.ToUpper & " ("
        For Each Spaltenname_Ausdruck As DictionaryEntry In Columninfos
            Viewerzeuger &= Chr(96) & Spaltenname_Ausdruck.Key.ToString & Chr(96) & ","
        Next
        ' Removes the trailing comma left by the loop. The same is done after the expression loop.
        Viewerzeuger = Microsoft.VisualBasic.Left(Viewerzeuger, Viewerzeuger.Length - 1)
        Viewerzeuger &= ") as select "
        For Each Spaltenname_Ausdruck As DictionaryEntry In Columninfos
            Viewerzeuger &= Spaltenname_Ausdruck.Value.ToString & ","
        Next
        Viewerzeuger = Microsoft.VisualBasic.Left(Viewerzeuger, Viewerzeuger.Length - 1)
        ' Example result: CREATE VIEW T_CSVIEW (`a`,`csid`) as select `a`,lcase(hex(`csid`)) from
        ' `T`;
        Viewerzeuger &= " from " & Chr(96) & Quelltabelle & Chr(96) & ";"
        If Not MySQLExecuteSQLNonQuery(Viewerzeuger, True) Then
            Meldung = "Beim Anlegen eines 'View' für die Tabelle gab es einen Fehler." & vbNewLine
            Meldung &= Viewerzeuger
            Protokoll.WriteErrorEntry(Meldung)
            MessageBox.Show("Fehler beim Anlegen eines 'View'")
            Exit Sub
        End If
        ' Rebuilding the list shows the new view, but it also selects and previews the first entry
        ' again.
        Call Tabellenliste_Aufbauen()
        MessageBox.Show("View: " & Zieltabelle & " wurde erzeugt.")
    End Sub
    '----------------------------------------------------------------------------------------------------
    'View_LOESCHEN
    '----------------------------------------------------------------------------------------------------
    Private Sub CmdViewDelete_Click(sender As Object, e As EventArgs) Handles CmdViewDelete.Click
        ' Drops the selected entry only if its name ends in upper-case "_CSVIEW", the case used
        ' when views are created. A failure is not reported here.
        Dim Loeschen As String
        Loeschen = LBox_Mysqltabellen.SelectedItem.ToString.Trim
        If Loeschen.EndsWith("_CSVIEW") Then
            MySQLExecuteSQLNonQuery("DROP VIEW " & Loeschen & ";", False)
            Call Tabellenliste_Aufbauen()
        End If
    End Sub
    '----------------------------------------------------------------------------------------------------
    'Tabellenliste  aufbauen
    '----------------------------------------------------------------------------------------------------

    Public Sub Tabellenliste_Aufbauen()
        ' Fills both table lists from "SHOW FULL TABLES". Its first column is the name and its
        ' second the type, "BASE TABLE" or "VIEW".
        Dim SQLStatement As String
        '---Tabellen in Combobox Übertragen
        '-----------------------------------------------------------------------------------------------
        SQLStatement = "SHOW FULL TABLES"
        MySQLFillDataset("SHOWTABLES", 10, "", SQLStatement, "")
        ' Both lists are cleared before refilling, so repeated calls never duplicate entries.
        LBox_Mysqltabellen.Items.Clear()
        LBoxSuchen.Items.Clear()
        Try
            For Each ADataRow As DataRow In MySQLDataset.Tables("SHOWTABLES").Rows
                LBox_Mysqltabellen.Items.Add(ADataRow.Item(0).ToString)
                ' Only base tables go into the search list; views appear only in the main list.
                If ADataRow.Item(1).ToString.ToLower = "base table" Then LBoxSuchen.Items.Add(ADataRow.Item(0).ToString)
            Next
        Catch ex As Exception
            Meldung = "Fehler beim Laden der Datenbanktabellen: " & vbNewLine & ex.Message
            Protokoll.WriteEntry(Meldung, 999)
            MessageBox.Show(Meldung)
            ' On error the lists stay partly filled and nothing is selected.
            Exit Sub
        End Try
        '-----------------------------------------------------------------------------------------------
        Try
            If LBox_Mysqltabellen.Items.Count > 0 Then
                ' Selecting the first entry raises SelectedIndexChanged, which builds a query and
                ' runs the preview. Loading the form therefore previews the first table by itself.
                LBox_Mysqltabellen.SelectedIndex = 0
            End If
        Catch ex As Exception

        End Try
    End Sub
    '----------------------------------------------------------------------------------------------------
    'Mausrad in der Tabelle
    '----------------------------------------------------------------------------------------------------

    Private Sub DGVMySQL_MouseWheel(sender As Object, e As MouseEventArgs) Handles DGVMySQL.MouseWheel
        ' Moves the current row one step per wheel event, down for a negative Delta and up for a
        ' positive one, and keeps it visible.
        Dim currentrow As Integer
        Dim newrow As Integer = 0

        If DGVMySQL.Rows.Count = 0 Then Exit Sub
        '--
        Try
            ' With no current row, the first row is taken as the starting point.
            currentrow = DGVMySQL.CurrentRow.Index
        Catch ex As Exception
            currentrow = 0
        End Try
        If e.Delta < 0 Then
            ' At the last row (scrolling down) or the first row (scrolling up) nothing changes.
            If currentrow = DGVMySQL.Rows.Count - 1 Then Exit Sub
            newrow = currentrow + 1
        ElseIf e.Delta > 0 Then
            If currentrow = 0 Then Exit Sub
            newrow = currentrow - 1
        End If
        DGVMySQL.ScrollToRow(newrow)
        DGVMySQL.CurrentRow = DGVMySQL.Rows(newrow)
    End Sub
    '----------------------------------------------------------------------------------------------------
    'Kontrollen prüfen
    '----------------------------------------------------------------------------------------------------
    Private Sub FrmEinstReorgMySql_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Sets which view buttons are visible and adjusts the tab control width once the form is
        ' on screen.
        Dim DBAuswahl As String

        Protokoll.WriteEntry("Modul: Einstellungen->Reorg MySQL wurde aufgerufen", 999)
        '---Je nachdem was ausgewählt ist die CSView Optionen aufzeigen
        '-----------------------------------------------------------------------------------------------
        DBAuswahl = "SLFSW:"
        If DBAuswahl = "SC6:" Then
            CmdViewDelete.Visible = True
            CmdViewGenerate.Visible = True
        Else
            CmdViewDelete.Visible = False
            CmdViewGenerate.Visible = False
        End If
        ' A 20 pixel margin here and 30 in Resize; the next resize applies the Resize values.
        TC_MySQL.Width = Me.Width - 20

    End Sub
    '----------------------------------------------------------------------------------------------------
    'PageScroll
    '----------------------------------------------------------------------------------------------------
    Private Sub DGVDBSize_MouseWheel(sender As Object, e As MouseEventArgs) Handles DGVDBSize.MouseWheel
        ' Same one-row-per-event wheel stepping as for DGVMySQL, applied to the size grid.
        Dim currentrow As Integer
        Dim newrow As Integer = 0

        If DGVDBSize.Rows.Count = 0 Then Exit Sub
        '---Je nach Richtung
        Try
            ' No current row counts as row 0.
            currentrow = DGVDBSize.CurrentRow.Index
        Catch ex As Exception
            currentrow = 0
        End Try
        If e.Delta < 0 Then
            If currentrow = DGVDBSize.Rows.Count - 1 Then Exit Sub
            newrow = currentrow + 1
        ElseIf e.Delta > 0 Then
            If currentrow = 0 Then Exit Sub
            newrow = currentrow - 1
        End If
        DGVDBSize.ScrollToRow(newrow)
        DGVDBSize.CurrentRow = DGVDBSize.Rows(newrow)

    End Sub
    '----------------------------------------------------------------------------------------------------
    'Freischaltung per Kennwort
    '----------------------------------------------------------------------------------------------------
    Private Sub PanelSQLFreischaltung_DoubleClick(sender As Object, e As EventArgs) Handles PanelSQLFreischaltung.DoubleClick
        '-----------------------------------------------------------------------------------------------
        'Eingabemaske passwort aktivieren
        '-----------------------------------------------------------------------------------------------
        FrmPasswordInputBox.lblKennwortVorgabe.Text = "****"
        ' The dialog's result is the only check here. OK turns the panel green, which the SQL
        ' execution handler needs.
        If FrmPasswordInputBox.ShowDialog = Windows.Forms.DialogResult.OK Then
            PanelSQLFreischaltung.BackColor = Color.LightGreen
        End If
        ' Disposing the default instance makes the next double click use a fresh dialog.
        FrmPasswordInputBox.Dispose()
    End Sub
    '----------------------------------------------------------------------------------------------------
    Private Sub RadSuchenHex_CheckedChanged(sender As Object, e As EventArgs) Handles RadSuchenHex.CheckedChanged
        ' The two radio buttons clear each other. The label shows the matching query template with
        ' the current, unescaped search text.
        If RadSuchenHex.Checked Then
            RadSuchenStringWerte.Checked = False
            ' Hex mode compares binary columns with unhex(value). Example: "0A1B" is matched
            ' against the two bytes 0x0A 0x1B.
            LblSuchenSQLBefehl.Text = "Select count(*) as anz from <TABELLE> where <TABELLE>.<FELDNAME>=unhex('" & TxtSuchenSuchwert.Text & "');"
        End If
    End Sub
    Private Sub RadSuchenStringWerte_CheckedChanged(sender As Object, e As EventArgs) Handles RadSuchenStringWerte.CheckedChanged
        ' String mode compares text columns with the value as a quoted literal.
        If RadSuchenStringWerte.Checked Then
            RadSuchenHex.Checked = False
            LblSuchenSQLBefehl.Text = "Select count(*) as anz from <TABELLE> where <TABELLE>.<FELDNAME>='" & TxtSuchenSuchwert.Text & "';"
        End If
    End Sub
    '----------------------------------------------------------------------------------------------------
    Private Sub CmdSuchenAktualisieren_Click(sender As Object, e As EventArgs)
        ' Rebuilds the template label for whichever mode is active; string mode is checked first.
        If RadSuchenStringWerte.Checked Then
            LblSuchenSQLBefehl.Text = "Select count(*) as anz from <TABELLE> where <TABELLE>.<FELDNAME>='" & TxtSuchenSuchwert.Text & "';"
            Exit Sub
        End If
        LblSuchenSQLBefehl.Text = "Select count(*) as anz from <TABELLE> where <TABELLE>.<FELDNAME>=unhex('" & TxtSuchenSuchwert.Text & "');"
    End Sub
    Private Sub CmdSuchenMarkierenAlle_Click(sender As Object, e As EventArgs) Handles CmdSuchenMarkierenAlle.Click
        Dim Speicher As Integer
        ' Checks every entry of the search list, in index order.
        For Speicher = 0 To LBoxSuchen.Items.Count - 1
            LBoxSuchen.SetItemCheckState(Speicher, CheckState.Checked)
        Next
    End Sub
    Private Sub CmdSuchenMarkierenKeiner_Click(sender As Object, e As EventArgs) Handles CmdSuchenMarkierenKeiner.Click
        Dim Speicher As Integer
        ' Unchecks every entry of the search list.
        For Speicher = 0 To LBoxSuchen.Items.Count - 1
            LBoxSuchen.SetItemCheckState(Speicher, CheckState.Unchecked)
        Next
    End Sub
    Private Sub CmdSuchenJetzt_Click(sender As Object, e As EventArgs) Handles CmdSuchenJetzt.Click
        ' Counts matches of one value in every column of the right type in each checked base
        ' table. Hits are written to TxtSuchenProtokoll, newest on top.
        Dim Datenbanktabelle As String
        Dim Statement As String
        Dim Anz As Integer
        Dim WasSchonDa As Integer = 0
        Dim Feldliste As Hashtable
        Dim Suchwert As String
        '---Exceptions
        '-----------------------------------------------------------------------------------------------

        If TxtSuchenSuchwert.Text.Trim = "" Then
            MessageBox.Show("Kein Suchwert eingegeben.")
            Exit Sub
        End If
        If LBoxSuchen.CheckedItems.Count = 0 Then
            MessageBox.Show("Keine Tabelle ist zum Durchsuchen markiert.")
            Exit Sub
        End If
        '---Wir mahnen !
        '-----------------------------------------------------------------------------------------------
        If MessageBox.Show("Alle markierten Datentabellen durchsuchen? Der Vorgang kann nicht abgebrochen werden!", "Suche starten?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        '---Protokollfeld löschen
        '-----------------------------------------------------------------------------------------------
        TxtSuchenProtokoll.Text = ""
        ' Trailing and leading blanks are removed from the field itself too, so the label
        ' templates show the searched value.
        TxtSuchenSuchwert.Text = TxtSuchenSuchwert.Text.Trim
        ' Backslashes are doubled first, then single quotes, so the value fits into a quoted MySQL
        ' literal. Example: O'Neil becomes O''Neil and a\b becomes a\\b.
        Suchwert = Replace(Replace(TxtSuchenSuchwert.Text, "\", "\\"), "'", "''")
        Me.Refresh()
        '---Durchsuchungsvorbereitungen
        '-----------------------------------------------------------------------------------------------
        PBarSuche.Minimum = 0
        ' One progress step per checked table, however many columns it has.
        PBarSuche.Maximum = LBoxSuchen.CheckedItems.Count
        PBarSuche.Value = 0
        Cursor.Current = Cursors.WaitCursor
        '--Buttons "sperren"
        CmdSuchenJetzt.Enabled = False
        CmdSuchenMarkierenAlle.Enabled = False
        CmdSuchenMarkierenKeiner.Enabled = False
        '---Suchen
        '-----------------------------------------------------------------------------------------------
        For Each Datenbanktabelle In LBoxSuchen.CheckedItems
            '--Feldliste anfordern
            Feldliste = MySQLGetFieldnamesWithDatatype(Datenbanktabelle)
            If Feldliste.Count = 0 Then
                ' Tables without fields are noted in the log box and skipped.
                TxtSuchenProtokoll.Text = "     Die Tabelle: " & Datenbanktabelle & " enthält keine Felder." & vbNewLine & TxtSuchenProtokoll.Text
                Continue For
            End If
            For Each feldname As DictionaryEntry In Feldliste
                '--Die Suche mssen wir je nach markierung ändern
                If RadSuchenStringWerte.Checked = True Then
                    ' String mode only searches varchar, char and longtext columns. Other text
                    ' types such as text or mediumtext are left out by this prefix test.
                    If feldname.Value.ToString.ToLower.StartsWith("varchar") Or feldname.Value.ToString.ToLower.StartsWith("char") Or feldname.Value.ToString.ToLower.StartsWith("longtext") Then
                        ' In string mode only a where clause is passed to MySQLGetRecordcount. Hex
                        ' mode below passes a full count statement.
                        Statement = " where `" & Datenbanktabelle & "`.`" & feldname.Key.ToString & "` = '" & Suchwert & "';"
                        Anz = MySQLGetRecordcount(Datenbanktabelle, Statement)
                        If Anz > 0 Then
                            ' Each hit is put in front of the existing text, so the latest result
                            ' appears at the top.
                            TxtSuchenProtokoll.Text = "Treffer: " & vbNewLine & Datenbanktabelle & " , " & feldname.Key.ToString & " --> " & Anz.ToString & vbNewLine & vbNewLine & TxtSuchenProtokoll.Text
                            Me.Refresh()
                        End If
                    End If
                ElseIf feldname.Value.ToString.ToLower.StartsWith("binary") Then
                    Statement = "select count(*) as anz from  `" & Datenbanktabelle & "` where `" & Datenbanktabelle & "`.`" & feldname.Key.ToString & "` = unhex('" & Suchwert & "');"
                    ' The hex statement is logged before it runs, so the exact query can be read
                    ' in the log.
                    Protokoll.WriteEntry(Statement, 999)
                    Anz = MySQLGetRecordcount(Datenbanktabelle, Statement)
                    If Anz > 0 Then
                        TxtSuchenProtokoll.Text = "Treffer: <TABELLE> , <FELDNAME> , <ANZAHL>" & vbNewLine & Datenbanktabelle & " , " & feldname.Key.ToString & " --> " & Anz.ToString & vbNewLine & vbNewLine & TxtSuchenProtokoll.Text
                        Me.Refresh()
                    End If
                End If
            Next
            ' The progress bar advances after all columns of a table are done.
            WasSchonDa += 1
            PBarSuche.Value = WasSchonDa
        Next
        ' The closing note is put on top, so it appears above all hits.
        TxtSuchenProtokoll.Text = "Fertig - die Suche ist beendet. Wenn keine weitere Info hier notiert ist, dann wurde nichts gefunden." & vbNewLine & TxtSuchenProtokoll.Text

        Cursor.Current = Cursors.Default
        CmdSuchenJetzt.Enabled = True
        CmdSuchenMarkierenAlle.Enabled = True
        CmdSuchenMarkierenKeiner.Enabled = True
    End Sub

    '----------------------------------------------------------------------------------------------------
    'Das Formular schließen
    '----------------------------------------------------------------------------------------------------
    Private Sub FrmEinstReorgMySql_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' Saves all form fields before closing, just as the export does.
        Pure_Formularfelder_Schreiben(Me, "APPPARAMETER", Nothing, Nothing)
        ' The selected entry is used again as key, so the DataTable of the current table can be
        ' disposed on closing.
        If Not IsNothing(LBox_Mysqltabellen.SelectedItem) Then Tabname = LBox_Mysqltabellen.SelectedItem.ToString
        Try
            ' Errors while disposing are ignored, since the table may not exist.
            If Not IsNothing(MySQLDataset.Tables(Tabname)) Then
                MySQLDataset.Tables(Tabname).Dispose()
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub FrmEinstReorgMySql_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Keeps the tab control 30 pixels narrower and 50 pixels shorter than the form.
        TC_MySQL.Width = Me.Width - 30
        TC_MySQL.Height = Me.Height - 50
    End Sub

    Private Sub CMS_DSLoeschen_Click(sender As Object, e As EventArgs) Handles CMS_DSLoeschen.Click
        ' The context menu entry runs the same delete as the button.
        CmdDatensatz_Loeschen.PerformClick()
    End Sub

    Private Sub CmdDatensatz_Loeschen_Click(sender As Object, e As EventArgs) Handles CmdDatensatz_Loeschen.Click
        Dim ListeID As New List(Of String)
        ' Collects the first cell of each selected grid row as a CSID. This relies on the first
        ' column of the CS_SC6 preview holding CSID.
        Dim SelRowNum As List(Of Integer) = DGVMySQL.Rows.SelectedIndicies
        '-------------------------------------------------------------------------------------------
        ListeID.Clear()
        For Each Idx In SelRowNum
            ' DBNull values in that cell become "".
            ListeID.Add(StringNOTDBNull(DGVMySQL.Rows.Item(Idx).Cells(0).Text, ""))
        Next
        '--------------------------------------------------------------------------------------------
        If ListeID.Count = 0 Then
            MessageBox.Show("Keine Zeile markiert.")
            Exit Sub
        End If
        '--------------------------------------------------------------------------------------------
        Meldung = "Es sollen " & ListeID.Count.ToString & " Zeilen gelöscht werden - ganz sicher?"
        ' The default button is No; rows are only deleted after Yes.
        If MessageBox.Show(Meldung, "Wirklich sicher?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) _
               = Windows.Forms.DialogResult.Yes Then
            PBarFortschritt.Visible = True
            PBarFortschritt.Minimum = 0
            ' The maximum is count + 1, so the bar never reaches its end in the normal case.
            PBarFortschritt.Maximum = ListeID.Count + 1
            Dim Fehler As Integer = 0
            For Each ID As String In ListeID
                ' Deletes one row per id, always from CS_SC6, with backslash and quote escaping as
                ' in the search. A failed statement is counted, and the loop goes on with the next
                ' id.
                If Not MySQLExecuteSQLNonQuery("Delete from CS_SC6 where CSID='" & Replace(Replace(ID, "\", "\\"), "'", "''") & "';", False) Then Fehler += 1
                '--wegen fehlern die ich durch ein schnellklicken des users nicht nachvollziehen konnte abfangen
                Try
                    ' If the increment would go past the maximum, the value is set to the maximum
                    ' instead of raising an error.
                    PBarFortschritt.Value += 1
                Catch ex As Exception
                    PBarFortschritt.Value = PBarFortschritt.Maximum
                End Try
            Next
            PBarFortschritt.Visible = False
            ' Failures are reported as "n of m", and the details are in the log.
            If Fehler > 0 Then
                MessageBox.Show(Fehler.ToString & " von " & ListeID.Count.ToString & " Zeilen konnten nicht gelöscht werden --> Protokoll!")
            ElseIf ListeID.Count > 1 Then
                MessageBox.Show("Die Zeilen wurden gelöscht.")
            Else
                MessageBox.Show("Die Zeile wurde gelöscht.")
            End If
            ' The preview runs again so the grid and MySQLDataset show the table without the
            ' deleted rows.
            CmdVorschau.PerformClick()
        End If
    End Sub
End Class
