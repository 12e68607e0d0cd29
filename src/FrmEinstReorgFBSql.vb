''' <summary>
''' Firebird-Gegenstück zu FrmEinstReorgMySql: listet die Tabellen der Datenbank
''' FBDataBaseConnection_for_Reorg (Nothing = Hauptdatenbank, sonst die des Lieferanten), zeigt
''' die Zeilen einer Abfrage und führt SQL-Befehle aus, wenn PanelSQLFreischaltung grün ist.
''' </summary>
Public Class FrmEinstReorgFBSql

    ''' <summary>Die beim Öffnen übergebene Verbindung; spätere Änderungen der globalen Variable gelten hier nicht.</summary>
    Private FBCon As FirebirdSql.Data.FirebirdClient.FbConnection

    Private Sub FrmEinstReorgFBSql_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The connection is captured once when the form loads. Nothing stays Nothing and is passed
        ' on as such to the helpers.
        FBCon = FBDataBaseConnection_for_Reorg
        Protokoll.WriteEntry("Modul: Einstellungen->Reorg Firebird wurde aufgerufen", 999)
        ' When no connection was passed, the headline shows the database of FB_Tabellen.
        LblHeadline.Text = "Firebird Datenbank: " & If(IsNothing(FBCon), FB_Tabellen, FBCon).Database
        Tabellenliste_Aufbauen()
    End Sub

    ''' <summary>Die Tabellen des Anwenders (ohne Systemtabellen), nach Namen geordnet; die erste wird gezeigt.</summary>
    Public Sub Tabellenliste_Aufbauen()
        LBoxFBTabellen.Items.Clear()
        ' RDB$RELATIONS also lists views. Coalesce treats a NULL system flag as a user table, trim
        ' removes the CHAR padding of the names, and "order by 1" sorts by name.
        If Not FBFillDataset("FBTABELLEN", 900, "", "Select trim(rdb$relation_name) as TABELLE from rdb$relations where coalesce(rdb$system_flag,0)=0 order by 1", "", FBCon) Then
            MessageBox.Show("Fehler beim Laden der Datenbanktabellen: " & vbNewLine & Meldung)
            Exit Sub
        End If
        For Each Zeile As DataRow In FBDataset.Tables("FBTABELLEN").Rows
            LBoxFBTabellen.Items.Add(Zeile("TABELLE").ToString)
        Next
        ' Selecting the first entry fires SelectedIndexChanged, which fills the query and the
        ' grid.
        If LBoxFBTabellen.Items.Count > 0 Then LBoxFBTabellen.SelectedIndex = 0
    End Sub

    Private Sub LBoxFBTabellen_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LBoxFBTabellen.SelectedIndexChanged
        If IsNothing(LBoxFBTabellen.SelectedItem) Then Exit Sub
        ' Changing the table replaces any typed query. "first 100" is Firebird's row limit.
        txtFBQuery.Text = "Select first 100 * from " & LBoxFBTabellen.SelectedItem.ToString
        Vorschau()
    End Sub

    Private Sub CmdVorschau_Click(sender As Object, e As EventArgs) Handles CmdVorschau.Click
        Vorschau()
    End Sub

    ''' <summary>Zeigt das Ergebnis der Abfrage im Raster; Zeilenumbrüche werden zu Leerzeichen.</summary>
    Private Sub Vorschau()
        ' Example: "Select *" CR LF "from X;" becomes "Select * from X". CRs are removed, LFs
        ' become spaces, and one trailing semicolon goes.
        Dim Abfrage As String = Replace(Replace(txtFBQuery.Text, vbCr, ""), vbLf, " ").Trim.TrimEnd(";"c)
        If Abfrage = "" Then Exit Sub
        ' The grid is cleared first, so a failing query leaves it empty.
        DGVFB.DataSource = Nothing
        If Not FBFillDataset("FBVORSCHAU", 901, "", Abfrage, "", FBCon) Then
            LblVorschau.Text = "Fehler in der Abfrage - siehe Protokoll."
            MessageBox.Show("Da stimmt was nicht mit dem SQL Ausdruck: " & vbNewLine & Meldung)
            Exit Sub
        End If
        DGVFB.DataSource = FBDataset.Tables("FBVORSCHAU")
        ' The total counts the table selected in the list, even when the query reads another
        ' table.
        LblVorschau.Text = FBDataset.Tables("FBVORSCHAU").Rows.Count.ToString & " Datensätze"
        If Not IsNothing(LBoxFBTabellen.SelectedItem) Then
            LblVorschau.Text &= " / " & FBGetRecordcount(LBoxFBTabellen.SelectedItem.ToString, "", FBCon).ToString & " in " & LBoxFBTabellen.SelectedItem.ToString
        End If
    End Sub

    ''' <summary>
    ''' Führt jede Zeile als eigenen Befehl aus (Zeilen mit "#" am Anfang nicht), nur wenn die
    ''' Freischaltung grün ist und nach einer Rückfrage. Fehler werden gesammelt gemeldet.
    ''' </summary>
    Private Sub CmdSQLStatement_Click(sender As Object, e As EventArgs) Handles CmdSQLStatement.Click
        Dim Fehler As String = ""
        Dim Fehlertexte As String = ""

        ' The gate is the panel colour, which only a successful password dialog turns green.
        If Not PanelSQLFreischaltung.BackColor = Color.LightGreen Then
            MessageBox.Show("Für diese Aktion ist ein Freischaltcode von Allerex notwendig!")
            Exit Sub
        End If
        ' Blank lines are dropped before counting. Lines starting with "#" still count in the
        ' confirmation.
        Dim Zeilen As List(Of String) = txtFBStatement.Text.Replace(vbCr, "").Split(CChar(vbLf)).Where(Function(z) z.Trim <> "").ToList
        If Zeilen.Count = 0 Then
            MessageBox.Show("Kein SQLStatement hinterlegt.")
            Exit Sub
        End If
        Meldung = "Es wurden insgesamt: " & Zeilen.Count & " Zeilen gefunden." & vbNewLine & "Sollen diese wirklich ausgeführt werden?"
        ' The default button is No, so Enter does not run the statements.
        If MessageBox.Show(Meldung, "SQL Statements ausführen?", MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                           MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

        Cursor.Current = Cursors.WaitCursor
        For Each Zeile As String In Zeilen
            ' Only "#" in the very first column skips a line. An indented "#" line is executed.
            If Zeile.StartsWith("#") Then
                Protokoll.WriteEntry(Zeile & " - wird nicht ausgeführt", 999)
                Continue For
            End If
            Protokoll.WriteEntry(Zeile, 999)
            ' Each failing line is collected together with its error text.
            FBExecuteSQLNonQuery(Zeile.Trim.TrimEnd(";"c), FBCon, Fehler)
            If Fehler <> "" Then Fehlertexte &= Zeile & vbNewLine & "  --> " & Fehler & vbNewLine
        Next
        Cursor.Current = Cursors.Default

        ' The closing message says everything ran even when errors occurred; the errors are
        ' appended below it.
        Meldung = "Alle SQL Statements wurden ausgeführt" & vbNewLine
        If Fehlertexte <> "" Then Meldung &= "Fehler:" & vbNewLine & Fehlertexte
        Protokoll.WriteEntry(Meldung, 999)
        MessageBox.Show(Meldung)
        ' The grid is refreshed to show the effect of the statements.
        Vorschau()
    End Sub

    Private Sub PanelSQLFreischaltung_DoubleClick(sender As Object, e As EventArgs) Handles PanelSQLFreischaltung.DoubleClick
        ' The dialog compares the entered code with this label text.
        FrmPasswordInputBox.lblKennwortVorgabe.Text = "****"
        If FrmPasswordInputBox.ShowDialog = DialogResult.OK Then
            PanelSQLFreischaltung.BackColor = Color.LightGreen
        End If
        ' Dispose makes the next double-click start with a fresh dialog.
        FrmPasswordInputBox.Dispose()
    End Sub

End Class
