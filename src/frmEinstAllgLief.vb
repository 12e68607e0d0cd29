' Manages the supplier list kept in the Lieferanten table. A grid shows name and shortcut, and the
' selected row's full data is loaded into the detail fields. From there the user can save, delete,
' test the connection or compact the supplier database. New suppliers are created by copying a
' blank Firebird database file and inserting a matching row. Two hidden text boxes act as form
' state: txtID holds the current row's ID, and txtLieferantenanzahl holds the one/many supplier
' mode. Ds_speichern runs before each test or compact, so the row opened by ID matches what is on
' screen.
Imports System.IO
Imports FirebirdSql.Data.FirebirdClient

Public Class FrmEinstAllgLief
    ''' <summary>
    ''' Shortcut as it was when its text box got focus; the LostFocus check restores it when the new
    ''' value is already taken.
    ''' </summary>
    Private aktuelles_Liefkuerzel As String = ""

    ''' <summary>
    ''' Writes the mode from the hidden text box back under the same key and section that Load
    ''' reads, so the radio choice persists.
    ''' </summary>
    Private Sub FrmEinstLief_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        FBSetProgrammParameter("LIEFERANTENANZAHL", FBProgramParameterType.STRING, txtLieferantenanzahl.Text, "APPPARAMETER", Nothing)
    End Sub

    Private Sub FrmEinstLief_Load(sender As Object, e As EventArgs) Handles Me.Load
        txtLieferantenanzahl.Text = CStr(FBGetProgrammParameter("LIEFERANTENANZAHL", FBProgramParameterType.STRING, "APPPARAMETER", Nothing))

        ' Only "EIN" in any letter case selects single-supplier mode; every other value, including
        ' an empty one, selects many. Example: "ein" checks Eine, "" checks Viele.
        If txtLieferantenanzahl.Text.ToUpper = "EIN" Then
            RadLieferantenanzahl_Eine.Checked = True
            RadLieferantenanzahl_Viele.Checked = False
        Else
            RadLieferantenanzahl_Eine.Checked = False
            RadLieferantenanzahl_Viele.Checked = True
        End If

        lblDBTest.Visible = False
        ' The alias is only editable for server access, because it names the database on the
        ' Firebird server; in embedded mode the path is used.
        If CStr(FBGetProgrammParameter("DBZUGRIFFSART", FBProgramParameterType.STRING, "APPPARAMETER", Nothing)) = "FBSERVER" Then
            txtDBAlias.Enabled = True
        Else
            txtDBAlias.Enabled = False
        End If

        ' Zero size hides these boxes while keeping them on the form as holders for the current ID
        ' and the mode text.
        txtID.Size = New Size(0, 0)
        txtLieferantenanzahl.Size = New Size(0, 0)
        Protokoll.WriteEntry("Modul Einstellungen Lieferanten wurde aufgerufen", 999)
        ' Filling the grid selects its first row, which raises SelectionChanged and loads the
        ' detail fields before their visibility is decided below.
        DGVFuellen()

        ' With an empty grid there is no ID to work on, so the detail fields and their buttons are
        ' hidden; cmdNeu and the radio buttons stay usable so a first supplier can still be
        ' created.
        If DGVLieferanten.RowCount > 0 Then
            FelderAnzeigen(True)
        Else
            FelderAnzeigen(False)
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides all detail controls together, and never touches cmdNeu or the mode radio
    ''' buttons.
    ''' </summary>
    Public Sub FelderAnzeigen(ByVal Anzeigen As Boolean)
        lblDBPfad.Visible = Anzeigen
        txtDBPfad.Visible = Anzeigen
        cmdDBPfad.Visible = Anzeigen

        lblLiefKuerzel.Visible = Anzeigen
        txtLiefKuerzel.Visible = Anzeigen

        lblLiefName.Visible = Anzeigen
        txtLiefName.Visible = Anzeigen
        txtLiefKuerzel.Visible = Anzeigen

        lblDBTest.Visible = Anzeigen

        cmdDBTest.Visible = Anzeigen
        txtDBAlias.Visible = Anzeigen
        lblDBAlias.Visible = Anzeigen
        cmdSpeichern.Visible = Anzeigen
        cmdLoeschen.Visible = Anzeigen
        cmdKuerzel.Visible = Anzeigen
    End Sub

    ''' <summary>
    ''' In single mode, New is only allowed while the grid is empty, and Delete is disabled. The
    ''' timer runs the record-count check after this click handler has returned; its Tick handler
    ''' switches itself off, so the check runs once per click.
    ''' </summary>
    Private Sub RadLieferantenanzahl_Eine_Click(sender As Object, e As EventArgs) Handles RadLieferantenanzahl_Eine.Click
        txtLieferantenanzahl.Text = "EIN"
        If DGVLieferanten.Rows.Count < 1 Then
            cmdNeu.Enabled = True
        Else
            cmdNeu.Enabled = False
        End If
        cmdLoeschen.Enabled = False
        Timer_NurEinLieferant.Enabled = True
        Timer_NurEinLieferant.Interval = 100
    End Sub

    Private Sub RadLieferantenanzahl_Viele_Click(sender As Object, e As EventArgs) Handles RadLieferantenanzahl_Viele.Click
        RadViele()
    End Sub

    ''' <summary>
    ''' Sets both radio buttons explicitly because it is also called from code (the timer and
    ''' CmdNeu), not only from a click.
    ''' </summary>
    Public Sub RadViele()
        RadLieferantenanzahl_Viele.Checked = True
        RadLieferantenanzahl_Eine.Checked = False
        txtLieferantenanzahl.Text = "VIELE"
        cmdNeu.Enabled = True
        cmdLoeschen.Enabled = True
    End Sub

    Public Sub DGVFuellen()
        ' Reloads the Lieferanten table into the shared FBDataset and rebinds the grid to it,
        ' replacing any previous rows.
        FBFillDataset("Lieferanten", FBDataAdapter_Lieferanten, "", "", "", Nothing, Nothing)
        DGVLieferanten.DataSource = FBDataset.Tables("Lieferanten")
        DGVLieferanten.SelectionMode = DataGridViewSelectionMode.FullRowSelect

        ' Only LIEFNAME and LIEFKUERZEL are shown; all other columns stay bound but hidden.
        ' SelectionChanged and CmdSpeichern read the row ID from Cells(0), so the table's first
        ' column has to be ID.
        For i As Integer = 0 To DGVLieferanten.Columns.Count - 1
            Select Case UCase(DGVLieferanten.Columns(i).Name)
                Case "LIEFNAME"
                    DGVLieferanten.Columns(i).Visible = True
                    DGVLieferanten.Columns(i).HeaderText = "Lieferant"
                    DGVLieferanten.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                    DGVLieferanten.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                Case "LIEFKUERZEL"
                    DGVLieferanten.Columns(i).Visible = True
                    DGVLieferanten.Columns(i).HeaderText = "Kürzel"
                    DGVLieferanten.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                Case Else
                    DGVLieferanten.Columns(i).Visible = False
            End Select
        Next


        DGVLieferanten.Sort(DGVLieferanten.Columns("LIEFNAME"), System.ComponentModel.ListSortDirection.Ascending)
        ' Selecting row 0 throws when the grid is empty; the exception is swallowed, which leaves
        ' an empty table with no selection.
        Try
            DGVLieferanten.Rows.Item(0).Selected = True
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Asks for a file name, checks that neither the file nor the name exists yet, copies the blank
    ''' database, and derives a unique shortcut and the next ID. It then inserts the row, refreshes
    ''' the grid, and switches to many mode once there is more than one supplier.
    ''' </summary>
    Private Sub CmdNeu_Click(sender As Object, e As EventArgs) Handles cmdNeu.Click
        Dim Liefname As String
        Dim Lief_ID As String = ""
        Dim Orgdatei As String = ""
        Dim zieldatei As String = ""
        Dim Datenbankordner As String = ""
        Dim NeueID As Integer = 0
        Dim ID As Long = 0
        Dim liefkuerzel As String = ""
        Dim NeueNummer As Integer = 0
        Dim Prog_Meldung As String = ""
        Dim datenbankzugriffsart As String = CStr(FBGetProgrammParameter("DBZUGRIFFSART", FBProgramParameterType.STRING, "APPPARAMETER", Nothing))
        'Anwender nach Namen der neuen Datenbank fragen:

        Liefname = InputBox("Geben Sie den Namen (ohne Endung, ohne Leerzeichen) der neuen Datenbankdatei an." & vbNewLine _
          & "Der Name ist normalerweise identisch zum Lieferantname.")  'Hier speichert er den in der InputBox
        ' InputBox returns an empty string both on Cancel and on empty input; either one ends the
        ' method.
        If Liefname = "" Then Exit Sub
        ' Example: "Muster Lief" becomes "MUSTERLIEF", giving the target file MUSTERLIEF.FDB in
        ' the DATENBANK folder.
        Liefname = UCase(Liefname)
        Liefname = Liefname.Replace(" ", "")
        '
        Datenbankordner = CommonAppDataFolder & "\DATENBANK"
        Orgdatei = Datenbankordner & "\BLANKOLIEFERANT.FDB"
        zieldatei = Datenbankordner & "\" & Liefname & ".FDB"
        ' File.Copy without overwrite would throw on an existing target; checking first gives a
        ' specific message and leaves the existing file untouched.
        If File.Exists(zieldatei) Then
            Meldung = "Es wurde versucht die Blankodatenbank für neue Lieferanten zu kopieren: " & vbNewLine
            Meldung &= Orgdatei & vbNewLine
            Meldung &= "Zieldatei wäre: " & vbNewLine
            Meldung &= zieldatei & vbNewLine
            Meldung &= "Die Zieldatei ist aber schon vorhanden - der Vorgang wird abgebrochen."
            Protokoll.WriteEntryProcedure(Meldung, 999)
            MessageBox.Show(Meldung, "FEHLER", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        If Not File.Exists(Orgdatei) Then
            Meldung = "Kann die Blankodatei.fdb Datenbankdatei nicht finden." & vbNewLine
            Meldung &= "Installieren Sie NorsaRel neu - dann wird die Datei neu installiert." & vbNewLine
            Meldung &= "Vorhandene Einstellungen bleiben erhalten."
            Protokoll.WriteEntryProcedure(Meldung, 999)
            MessageBox.Show(Meldung, "FEHLER", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        'Prüfen, ob es bereits einen Lieferanten mit diesem Namen gibt:
        Prog_Meldung = "Select * from Lieferanten where Lieferanten.Liefname='" & Liefname.Replace("'", "''") & "';"
        If FBGetRecordcount("Lieferanten", Prog_Meldung, Nothing) > 0 Then
            Meldung = "Einen Lieferanten mit dem Namen: " & Liefname & " gibt es bereits."
            Protokoll.WriteEntryProcedure(Meldung, 999)
            MessageBox.Show(Meldung, "FEHLER", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        '
        'Datei kopieren, Dateinamen orgdatei des neu anzulegenden Lieferanten festlegen
        Try
            File.Copy(Orgdatei, zieldatei)
            ' A read-only flag that cannot be removed only produces a warning; creation continues
            ' with the copied file.
            If RemoveWriteProtection(zieldatei) = False Then
                Meldung = "Der Schreibschutz von der Zieldatei: " & zieldatei & " konnte nicht entfernt werden. Bitte manuell erledigen."
                Protokoll.WriteEntryProcedure(Meldung, 999)
                MessageBox.Show(Meldung, "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            End If
        Catch ex As Exception
            Meldung = "Ein Fehler ist beim Umkopieren des Blanko-Lieferanten aufgetreten: " & vbNewLine & ex.Message
            Protokoll.WriteEntryProcedure(Meldung, 999)
            MessageBox.Show(Meldung)
            Exit Sub
        End Try

        'Kürzel produzieren - erste zwei Buchstaben des Namens
        If Len(Liefname) > 1 Then
            Lief_ID = UCase(Strings.Left(Liefname, 2))
        Else
            Lief_ID = UCase(Liefname)
        End If
        liefkuerzel = Lief_ID
        ID = FBGetLongVALUE("Select ID from Lieferanten where Liefkuerzel='" & liefkuerzel.Replace("'", "''") & "';", Nothing)
        If ID > 0 Then
            Do While ID > 0 'suche eine dem Namen angepasste Zahl, die noch verfügbar ist
                liefkuerzel = Lief_ID
                liefkuerzel &= NeueNummer.ToString
                ID = FBGetLongVALUE("Select ID from Lieferanten where Liefkuerzel='" & liefkuerzel.Replace("'", "''") & "';", Nothing)
                NeueNummer += 1
            Loop
        End If
        Lief_ID = liefkuerzel
        ' New ID is the current maximum plus one. Example: a maximum of 7 gives 8. The value is
        ' only computed here and used by the insert below.
        NeueID = CInt(FBGetMaxNummer("Lieferanten", "ID") + 1)
        txtID.Text = CStr(NeueID)
        txtDBPfad.Text = Datenbankordner & "\" & Liefname & ".FDB"
        txtLiefName.Text = Liefname
        txtLiefKuerzel.Text = Lief_ID
        ' Example: name MUSTERLIEF gives alias SLMUSTERLIEF, which is the name the server-mode
        ' message below asks to be entered in aliases.conf.
        txtDBAlias.Text = "SL" & Liefname

        'Neue Datei in Tabelle eintragen:
        Prog_Meldung = "Insert into Lieferanten (ID,LiefName,DBPfad,LiefKuerzel,DBALIAS) values( @id,@LIEFNAME,@DBPfad,@LIEFkuerzel,@DBALIAS);"
        ' Parameterized insert on the FB_Tabellen connection, using the values just written into
        ' the detail fields.
        Dim FBCmd As New FbCommand(Prog_Meldung, FB_Tabellen)
        FBCmd.Parameters.AddWithValue("@LIEFNAME", txtLiefName.Text)
        FBCmd.Parameters.AddWithValue("@DBPfad", txtDBPfad.Text)
        FBCmd.Parameters.AddWithValue("@id", txtID.Text)
        FBCmd.Parameters.AddWithValue("@LIEFkuerzel", txtLiefKuerzel.Text)
        FBCmd.Parameters.AddWithValue("@DBALIAS", txtDBAlias.Text)
        FBEQWP = FBExecuteQueryWithParameter(FBCmd)
        ' A failed insert is logged and shown, the copied file is removed and creation stops.
        If FBEQWP.Result = False Then
            Protokoll.WriteEntryProcedure(FBEQWP.Message, 999)
            FBCmd.Dispose()
            Try
                File.Delete(zieldatei)
            Catch ex As Exception
                Protokoll.WriteEntryProcedure(ex.Message, 999)
            End Try
            MessageBox.Show(FBEQWP.Message, "FEHLER", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            ' The grid is reloaded even after a failed insert, so it shows the table as it stands.
            DGVFuellen()
            Exit Sub
        End If
        FBCmd.Dispose()
        ' Rebinding the grid raises a selection change, and SelectionChanged then refills the
        ' detail fields from the grid's current row.
        DGVFuellen()
        FelderAnzeigen(True)

        Meldung = "Die Datenbank wurde angelegt." & vbNewLine
        If datenbankzugriffsart = "FBSERVER" Then
            Meldung &= "Da Sie über einen Firebird Datenbankserver auf die Datei zugreifen, stellen Sie bitte sicher, dass Sie den Alias Namen in der 'aliases.conf' Datei hinterlegt haben." & vbNewLine
        End If
        Meldung &= "Bitte testen Sie nun die Datenbankverbindung."
        MessageBox.Show(Meldung, "Datenbank angelegt.", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

        ' A second supplier makes single mode impossible, so the form switches to many mode.
        If FBGetRecordcount("Lieferanten", "", Nothing) > 1 Then
            RadViele()
        End If
        txtLiefName.Focus()

    End Sub

    ''' <summary>
    ''' Lets the user pick an .fdb file. The dialog starts in the folder of the current path when
    ''' that file exists; otherwise it starts in the text up to the last backslash, and C:\ is the
    ''' fallback if building that path throws.
    ''' </summary>
    Private Sub CmdDBPfad_Click(sender As Object, e As EventArgs) Handles cmdDBPfad.Click
        Dim Fdlg As OpenFileDialog
        Fdlg = New OpenFileDialog()
        Fdlg.DefaultExt = "FDB"

        If File.Exists(txtDBPfad.Text) Then
            Fdlg.InitialDirectory = Path.GetDirectoryName(txtDBPfad.Text)
        Else
            Try
                Fdlg.InitialDirectory = Strings.Left(txtDBPfad.Text, InStrRev(txtDBPfad.Text, "\"))
            Catch ex As Exception
                Fdlg.InitialDirectory = "C:\"
            End Try
        End If
        Fdlg.Filter = "FDB Dateien (*.fdb)|*.fdb"
        Fdlg.Multiselect = False
        If Fdlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtDBPfad.Text = Fdlg.FileName
        End If
    End Sub

    ''' <summary>
    ''' Saves the fields, then opens the supplier database by ID and logs the supplier data and
    ''' every LIEFPARAMETER row. On success it closes the connection, and in non-server mode it
    ''' enables compacting. The label and a message box report the result.
    ''' </summary>
    Private Sub CmdDBTest_Click(sender As Object, e As EventArgs) Handles cmdDBTest.Click
        Cursor.Current = Cursors.WaitCursor
        Ds_speichern()
        Dim prog_meldung As String
        'Feststellen wie es auf das Ziel zugreift, also ob nun direkt über Embedded oder über den Firebird Server Dienst
        Dim datenbankzugriffsart As String = CStr(FBGetProgrammParameter("DBZUGRIFFSART", FBProgramParameterType.STRING, "APPPARAMETER", Nothing))   '"EMBEDDED"=w/o Server, "FBSERVER"=über Firebird Datenbankserver

        If Not FBLieferantTabelleOeffnen(CInt(txtID.Text)) Then  'Lieferantendatenbank öffnen
            Meldung = "Fehler beim Öffnen der Datenbank."
            ' The alias hint is only given when an alias is set and access is through the server;
            ' every other failure gets the embedded hint.
            If txtDBAlias.Text <> "" And datenbankzugriffsart = "FBSERVER" Then
                Meldung &= vbNewLine & "Ist der Datenbankalias Name bereits in der aliases.conf Datei eingetragen?" & vbNewLine
            Else
                Meldung &= vbNewLine & "Über Embedded Datenbank hat es nicht funktioniert."
            End If
            lblDBTest.Text = "Datenbank kann nicht geöffnet werden."
            lblDBTest.Style.BackColor = Color.LightPink
        Else
            Meldung = vbNewLine & vbNewLine & "Lieferantendaten: " & vbNewLine
            Meldung &= txtLiefName.Text & "  -  " & txtLiefKuerzel.Text & vbNewLine
            Meldung &= txtDBAlias.Text & "  -  " & txtDBPfad.Text
            Protokoll.WriteEntry(Meldung, 999)


            prog_meldung = "Select * from LIEFPARAMETER order by Paraname"
            Try
                ' Reads all LIEFPARAMETER rows, ordered by name, over the supplier connection
                ' opened above.
                FBFillDataset("LIEFPARAMETER", 44, "", prog_meldung, "", FB_CON_LieferantTabelle, Nothing)
                Protokoll.WriteEntry(vbNewLine & vbNewLine & "LIEFPARAMETER" & vbNewLine & vbNewLine, 999)

                ' Each row is logged as its name followed by all typed value columns and
                ' Changetime, separated by "  -  ". Each value passes through StringNOTDBNull with
                ' an empty default.
                For Each row As DataRow In FBDataset.Tables("LIEFPARAMETER").Rows

                    Meldung = row("PARANAME").ToString & "  -  "
                    Meldung &= StringNOTDBNull(row.Item("STRINGVALUE"), "").ToString & "  -  "
                    Meldung &= StringNOTDBNull(row.Item("INTVALUE"), "").ToString & "  -  "
                    Meldung &= StringNOTDBNull(row.Item("DBLVALUE"), "").ToString & "  -  "
                    Meldung &= StringNOTDBNull(row.Item("BOOLVALUE"), "").ToString & "  -  "
                    Meldung &= StringNOTDBNull(row.Item("LONGVALUE"), "").ToString & "  -  "
                    Meldung &= StringNOTDBNull(row.Item("DATEVALUE"), "").ToString & "  -  "
                    Meldung &= StringNOTDBNull(row.Item("Changetime"), "").ToString


                    Protokoll.WriteEntry(Meldung, 999)
                Next
            Catch ex As Exception
                Protokoll.WriteErrorEntry("Fehler beim Versuch die LiefParameter auszulesen: " & ex.Message)
            End Try

            Meldung = "Die Datenbank konnte problemlos geöffnet werden."
            lblDBTest.Text = Meldung
            lblDBTest.Style.BackColor = Color.LightGreen
            FB_CON_LieferantTabelle.Close()
            ' Compacting is only offered for non-server access, and only after a successful test.
            ' SelectionChanged disables it again, so it always applies to the supplier that was
            ' just tested.
            If datenbankzugriffsart <> "FBSERVER" Then
                cmdDBCompact.Enabled = True
            End If
        End If
        Cursor.Current = Cursors.Default
        lblDBTest.Visible = True
        MessageBox.Show(Meldung, "Datenbankverbindung...", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
    End Sub

    Private Sub TxtLiefKuerzel_GotFocus(sender As Object, e As EventArgs) Handles txtLiefKuerzel.GotFocus
        aktuelles_Liefkuerzel = txtLiefKuerzel.Text
    End Sub

    ''' <summary>
    ''' Uppercases the shortcut and checks it against all other rows (id not equal to the current
    ''' ID). Example: with ID 3, entering "mu" becomes "MU"; if row 5 already has MU, a message is
    ''' shown and the remembered value is restored.
    ''' </summary>
    Private Sub TxtKuerzel_LostFocus(sender As Object, e As EventArgs) Handles txtLiefKuerzel.LostFocus
        txtLiefKuerzel.Text = UCase(txtLiefKuerzel.Text)
        Dim strsql As String = "Select LIEFKUERZEL FROM LIEFERANTEN Where lieferanten.LIEFKUERZEL='" & txtLiefKuerzel.Text.Replace("'", "''") & "' and id<>" & txtID.Text & ";"
        If FBGetRecordcount("LIEFERANTEN", strsql, Nothing) > 0 Then
            Meldung = "Das Kürzel: " & txtLiefKuerzel.Text & " ist bereits vergeben - bitte wählen Sie ein Neues aus!"
            MessageBox.Show(Meldung, "FEHLER", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            txtLiefKuerzel.Text = aktuelles_Liefkuerzel
        End If
    End Sub

    ''' <summary>
    ''' Does nothing without an ID. Otherwise it overwrites the row with that ID from the fields;
    ''' a failed query is logged and shown.
    ''' </summary>
    Public Sub Ds_speichern()  'Speichert den Datensatz in der Datenbank
        Dim prog_meldung As String
        Dim FBCmd As FbCommand
        If StringNOTDBNull(txtID.Text, "") = "" Then Exit Sub
        prog_meldung = "Update Lieferanten SET LIEFNAME=@LIEFNAME, DBPFAD=@DBPFAD, liefkuerzel=@liefkuerzel,dbalias=@dbalias where id=@id;"
        FBCmd = New FbCommand(prog_meldung, FB_Tabellen)
        FBCmd.Parameters.AddWithValue("@LIEFNAME", txtLiefName.Text)
        FBCmd.Parameters.AddWithValue("@DBPfad", txtDBPfad.Text)
        FBCmd.Parameters.AddWithValue("@id", txtID.Text)
        FBCmd.Parameters.AddWithValue("@liefkuerzel", txtLiefKuerzel.Text)
        FBCmd.Parameters.AddWithValue("@dbalias", txtDBAlias.Text)
        ' FBEQWP is shared state; CmdSpeichern reads its Result right after calling this method to
        ' decide whether to update the grid.
        FBEQWP = FBExecuteQueryWithParameter(FBCmd)
        FBCmd.Dispose()
        If FBEQWP.Result = False Then
            Protokoll.WriteEntryProcedure(FBEQWP.Message, 999)
            MessageBox.Show(FBEQWP.Message, "FEHLER", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected supplier's row after a Yes/No prompt whose default is No. The method
    ''' refuses when the table holds one row or fewer, so this form never empties the table.
    ''' </summary>
    Private Sub CmdLoeschen_Click(sender As Object, e As EventArgs) Handles cmdLoeschen.Click
        Dim prog_meldung As String
        Dim Fehlertext As String
        Dim Antwort As Windows.Forms.DialogResult

        If FBGetRecordcount("Lieferanten", "", Nothing) <= 1 Then
            MessageBox.Show("Den letzten Lieferanten kann man nicht löschen.")
            Exit Sub
        End If
        Antwort = MessageBox.Show("Wollen Sie den aktuellen Datensatz (" & txtLiefName.Text & ") wirklich löschen?", "Löschen?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If Antwort = Windows.Forms.DialogResult.No Then Exit Sub

        ' Only the table row is removed; the database file stays on disk, and the message below
        ' tells the user which folder to clean up.
        prog_meldung = "Delete from Lieferanten where id = " & txtID.Text & ";"
        Fehlertext = ""
        FBExecuteSQLNonQuery(prog_meldung, Nothing, Fehlertext)  'Aktualisiert die Tabelle Lieferanten 
        If Fehlertext <> "" Then
            Protokoll.WriteEntryProcedure(Fehlertext, 999)
            MessageBox.Show(Fehlertext, "FEHLER", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        Meldung = "Der Lieferant wurde entfernt, die zugehörige Datenbankdatei muss manuell gelöscht werden." & vbNewLine
        Meldung &= CommonAppDataFolder & "\DATENBANK"
        'Tabelle neu zeichnen lassen:
        DGVFuellen()
        txtLiefName.Focus()
        ' After the reload the first row is selected; if there is none, the fields are cleared and
        ' the ID is set to "0".
        Try
            DGVLieferanten.Rows.Item(0).Selected = True
        Catch ex As Exception
            txtDBPfad.Text = ""
            txtID.Text = "0"
            txtLiefKuerzel.Text = ""
            txtLiefName.Text = ""
        End Try

        MessageBox.Show(Meldung, "gelöscht...", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

    End Sub

    ''' <summary>
    ''' Loads the full row for the selected grid line, by the ID in Cells(0), into the LiefAuswahl
    ''' table and copies its columns into the detail fields. It exits when there is no current row,
    ''' for example while the grid is being rebound, or when no row is found. The test label is
    ''' hidden and compacting is disabled, so an earlier test result never carries over to another
    ''' supplier.
    ''' </summary>
    Private Sub DGVLieferanten_SelectionChanged(sender As Object, e As EventArgs) Handles DGVLieferanten.SelectionChanged
        Dim prog_meldung As String
        Dim LiefDR As DataRow

        If IsNothing(DGVLieferanten.CurrentRow) Then Exit Sub  'Wenn aktuelle Zeile ist nicht definiert, d.h. Dataset bereits verworfen, dann raus aus der Sub
        lblDBTest.Visible = False

        prog_meldung = "Select * from Lieferanten where Lieferanten.id=" & CStr(DGVLieferanten.CurrentRow.Cells(0).Value)

        FBFillDataset("LiefAuswahl", FBDataAdapter_Liefauswahl, "", prog_meldung, "", Nothing, Nothing)
        If FBDataset.Tables("Liefauswahl").Rows.Count = 0 Then Exit Sub

        LiefDR = FBDataset.Tables("Liefauswahl").Rows.Item(0)

        txtDBPfad.Text = StringNOTDBNull(LiefDR.Item("DBPFAD"), "")
        txtDBAlias.Text = StringNOTDBNull(LiefDR.Item("DBALIAS"), "")
        txtLiefName.Text = StringNOTDBNull(LiefDR.Item("LIEFNAME"), "")
        txtLiefKuerzel.Text = StringNOTDBNull(LiefDR.Item("LIEFKUERZEL"), "")
        txtID.Text = StringNOTDBNull(LiefDR.Item("ID"), "")
        cmdDBCompact.Enabled = False
    End Sub

    ''' <summary>
    ''' Saves the fields and, only if the update succeeded, patches the matching grid row in place
    ''' instead of reloading the grid. Only name and shortcut are copied, because they are the only
    ''' visible columns.
    ''' </summary>
    Private Sub CmdSpeichern_Click(sender As Object, e As EventArgs) Handles cmdSpeichern.Click
        Dim row As DataGridViewRow = Nothing
        Dim i As Integer = 0
        If txtID.Text = "" Then Exit Sub

        Ds_speichern()  'Datenbank speichern - da wird auch eingetragen
        If FBEQWP.Result = False Then Exit Sub

        For Each row In DGVLieferanten.Rows
            If CStr(row.Cells(0).Value) = txtID.Text Then
                'Lieferantenliste aktualisieren
                For i = 0 To DGVLieferanten.Columns.Count - 1
                    If UCase(DGVLieferanten.Columns(i).Name) = "LIEFNAME" Then
                        row.Cells(i).Value = txtLiefName.Text
                    ElseIf UCase(DGVLieferanten.Columns(i).Name) = "LIEFKUERZEL" Then
                        row.Cells(i).Value = txtLiefKuerzel.Text
                    End If
                Next
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs once after a switch to single mode. If the mode is still EIN and more than one supplier
    ''' exists, it warns and forces many mode back on.
    ''' </summary>
    Private Sub Timer_NurEinLieferant_Tick(sender As Object, e As EventArgs) Handles Timer_NurEinLieferant.Tick
        Timer_NurEinLieferant.Enabled = False
        If txtLieferantenanzahl.Text = "EIN" Then
            If FBGetRecordcount("Lieferanten", "", Nothing) > 1 Then
                Meldung = "Es gibt bereits mehr als einen Lieferant. Bitte löschen Sie alle ausser Einem. Erst dann können Sie umstellen."
                MessageBox.Show(Meldung, "ACHTUNG", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                RadViele()
                RadLieferantenanzahl_Viele.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' After the warning the shortcut becomes editable; uniqueness is still enforced by the
    ''' LostFocus check.
    ''' </summary>
    Private Sub CmdKuerzel_Click(sender As Object, e As EventArgs) Handles cmdKuerzel.Click
        Meldung = "Das Kürzel eines Lieferanten sollte nicht verändert werden." & vbNewLine
        Meldung &= "Das Kürzel bestimmt die Artikelnummer im Shop." & vbNewLine
        Meldung &= "Wenn Sie bereits Artikel mit dem 'alten' Kürzel im Shop haben, dann müssen Sie diese manuell im Shop löschen!" & vbNewLine
        Meldung &= "Das Feld zur Bearbeitung von Kürzeln ist nun editierbar."
        MessageBox.Show(Meldung)
        txtLiefKuerzel.ReadOnly = False
        txtLiefKuerzel.Focus()
    End Sub

    ''' <summary>
    ''' After a confirmation whose default is No, it saves the fields and opens the supplier
    ''' database. It empties LIEFARTIKEL and SWARTICLES, closes the connection, and then compacts
    ''' the file onto its own path.
    ''' </summary>
    Private Sub CmdDBCompact_Click(sender As Object, e As EventArgs) Handles cmdDBCompact.Click
        Meldung = "Die Datenbank dieses Lieferanten wird komprimiert."
        Dim Antwort As Windows.Forms.DialogResult = MessageBox.Show(Meldung, "Komprimieren?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If Antwort = Windows.Forms.DialogResult.No Then Exit Sub
        Ds_speichern()
        Dim prog_meldung As String
        'Feststellen wie es auf das Ziel zugreift, also ob nun direkt über Embedded oder über den Firebird Server Dienst
        Dim datenbankzugriffsart As String = CStr(FBGetProgrammParameter("DBZUGRIFFSART", FBProgramParameterType.STRING, "APPPARAMETER", Nothing))   '"EMBEDDED"=w/o Server, "FBSERVER"=über Firebird Datenbankserver

        If Not FBLieferantTabelleOeffnen(CInt(txtID.Text)) Then  'Lieferantendatenbank öffnen
            Meldung = "Fehler beim Öffnen der Datenbank."
            If txtDBAlias.Text <> "" And datenbankzugriffsart = "FBSERVER" Then
                Meldung &= vbNewLine & "Ist der Datenbankalias Name bereits in der aliases.conf Datei eingetragen?" & vbNewLine
                Meldung &= "Wenn nicht, dann bitte da eintragen und den Dienst: 'Firebird Server' neu starten"
            Else
                Meldung &= vbNewLine & "Über Embedded Datenbank hat es nicht funktioniert."
            End If
            lblDBTest.Text = "Datenbank kann nicht geöffnet werden."
            lblDBTest.Style.BackColor = Color.LightPink
            ' When the database cannot be opened, only the label reports it, and no table is
            ' emptied and nothing is compacted.
            Exit Sub
        End If

        'Datenbank ist offen - Datenbank bereinigen:
        FBDeleteTableContent("LIEFARTIKEL", FB_CON_LieferantTabelle)
        FBDeleteTableContent("SWARTICLES", FB_CON_LieferantTabelle)
        ' The supplier connection is closed before FBCompact is given the file path.
        FB_CON_LieferantTabelle.Close()
        '
        prog_meldung = FBCompact(txtDBPfad.Text, txtDBPfad.Text)
        ' A return of "-----" is reported as success; any other return text is shown to the user
        ' as the result.
        If prog_meldung <> "-----" Then
            Meldung = "Ergebnis der Datenbankkomprimierung: " & prog_meldung
        Else
            Meldung = "Datenbank wurde komprimiert."
        End If

        MessageBox.Show(Meldung, "Fertig", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
    End Sub
End Class
