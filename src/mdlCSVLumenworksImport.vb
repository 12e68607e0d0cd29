' Imports delimited text files into a DataTable inside a DataSet, and in Dateieinlesen also DBF
' tables, database files and workbooks. Text goes through the LumenWorks CachedCsvReader, and the
' other formats go through OLE DB adapters. The first three subs read a file path fixed in the
' code and route parse errors to the common message-box handler
' LumenWorks_Framework_IO_CSV_Parseerror. Dateieinlesen is driven by a CSVImportDateiParams
' object: it checks that the file exists, branches on Dateityp, and for text delegates to
' CSVImport_Dataset_Full, whose result string it tests for the prefix "Datensatzanzahl". Messages
' collect in Meldung, are logged through Protokoll when that is set, and are shown in a message
' box on failure.
Imports System.IO
Imports System.Data.OleDb
Imports System.Text
Imports LumenWorks
Imports LumenWorks.Framework
Imports LumenWorks.Framework.IO
Imports LumenWorks.Framework.IO.Csv

Module mdlCSVLumenworksImport
    'Arbeitet feldweise, um ein DataView, einen DataGrid zur Anzeige zu beschicken
    Public Sub Zeilenweise_Einlesen_mit_Einem_Datareader()
        'Die Klasse Lumenworks.Csv.Reader.CsvReader enthält Methoden, um die Werte einzelnweise abzurufen.
        Dim CSVDatei As New LumenWorks.Framework.IO.Csv.CachedCsvReader(New StreamReader("CSV Datei mit Pfad", System.Text.Encoding.Default), True, ",")
        ' RaiseEvent sends malformed records to the ParseError event instead of having the reader
        ' throw; the handler is attached below.
        CSVDatei.DefaultParseErrorAction = Csv.ParseErrorAction.RaiseEvent

        ' FieldCount is read once before the loop so the inner loop bound stays fixed for every
        ' record.
        Dim FeldAnzahl As Integer = CSVDatei.FieldCount
        CSVDatei.GetFieldHeaders()

        AddHandler CSVDatei.ParseError, New EventHandler(Of LumenWorks.Framework.IO.Csv.ParseErrorEventArgs)(AddressOf LumenWorks_Framework_IO_CSV_Parseerror)

        ' ReadNextRecord advances exactly one record per pass and returns False at the end of the
        ' stream, which ends the loop.
        While CSVDatei.ReadNextRecord = True
            For LL As Integer = 0 To FeldAnzahl - 1
            Next
        End While
        ' Disposing the reader also disposes the StreamReader handed to its constructor.
        CSVDatei.Dispose()
    End Sub

    ''' <summary>
    ''' Handles ParseError for each reader in this module that uses RaiseEvent. It only reports the
    ''' error text and leaves e.Action untouched, so what the reader does next depends on the action
    ''' already set in the event arguments.
    ''' </summary>
    Public Sub LumenWorks_Framework_IO_CSV_Parseerror(ByVal sender As Object, ByVal e As Csv.ParseErrorEventArgs)
        'Oder: User entsprechend der Daten informieren
        MessageBox.Show(e.Error.Message)

    End Sub

    'Best practice: Einlesen in DataSet
    Public Sub Einlesen_in_Ein_Dataset()
        Dim DS As DataSet = Nothing ' Kein Neues
        If IsNothing(DS) = False Then
            DS.Clear()
            DS.Tables.Clear()
            DS.Dispose()
            DS = Nothing
        End If

        ' The DataSet gets an empty table named "CSVData", the same name that Load targets below.
        DS = New DataSet("CSV")
        DS.Tables.Add("CSVData")
        Dim CSVDatei As New LumenWorks.Framework.IO.Csv.CachedCsvReader(New StreamReader("CSV Datei mit Pfad",
                                                                                         System.Text.Encoding.Default), True, ",")
        CSVDatei.DefaultParseErrorAction = Csv.ParseErrorAction.RaiseEvent
        AddHandler CSVDatei.ParseError, New EventHandler(Of LumenWorks.Framework.IO.Csv.ParseErrorEventArgs)(AddressOf LumenWorks_Framework_IO_CSV_Parseerror)

        Try
            ' Load pulls every record through the reader's IDataReader interface. The table has no
            ' primary key, so Upsert appends each record as a new row, and the column names come
            ' from the header line.
            DS.Load(CSVDatei, LoadOption.Upsert, "CSVData")
        Finally
            ' Finally disposes the reader even when Load throws, so the file is released on both
            ' outcomes.
            CSVDatei.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Copies each record field by field into a new DataRow instead of using Load. The reader is
    ''' opened without a header line, so columns are matched by position only.
    ''' </summary>
    Public Sub Einlesen_in_Ein_Dataset_mit_Zeilen()

        'Einlesen der CSV-Datei, die feststeht anpassung je nach Aufsatz des Datasets

        Dim mDS As Data.DataSet
        Dim CntSp As Integer = 0
        Dim AnzSpalten As Integer
        Dim WorkingRow As DataRow

        If Not IsNothing(mDS) Then
            mDS.Clear()
            mDS.Tables.Clear()
            mDS.Dispose()
            mDS = Nothing
        End If
        ' The table "CSVDataTable" is created empty first; its columns are added only after the
        ' reader reports how many fields a record has.
        mDS = New Data.DataSet("CSV")
        mDS.Tables.Add("CSVDataTable")
        Dim mDT As New DataTable
        '_______________________________________________________________

        'File and Name
        Dim CSVDateiStream As System.IO.StreamReader
        Dim CSVDateiLumenWorks As CachedCsvReader
        ' The reader built next gets these arguments after the stream: no header line, tab as
        ' delimiter, Chr(7) as quote character, the double quote as escape character, lines
        ' starting with # as comments, trimming of all values, and a buffer of 4096 characters.
        CSVDateiStream = New System.IO.StreamReader("Pfad zur Datei",
                                                    System.Text.Encoding.GetEncoding(437))
        ' CP437 (OEM-Codepage für DOS im US-Englischen)
        ' Name Code Page 437
        CSVDateiLumenWorks = New LumenWorks.Framework.IO.Csv.CachedCsvReader(CSVDateiStream, False, Chr(9), Chr(7), Chr(34), "#",
                                                                             LumenWorks.Framework.IO.Csv.ValueTrimmingOptions.All,
                                                                             4096)
        '________________________________________________________________

        ' Einlesen der Daten
        CSVDateiLumenWorks.DefaultParseErrorAction = Csv.ParseErrorAction.RaiseEvent
        ' Anzahl der Spalten aus der CSV-Datei auslesen dazu
        AnzSpalten = CSVDateiLumenWorks.FieldCount
        '=========================================================================
        AddHandler CSVDateiLumenWorks.ParseError, New EventHandler(Of LumenWorks.Framework.IO.Csv.ParseErrorEventArgs)(AddressOf LumenWorks_Framework_IO_CSV_Parseerror)

        '=========================================================================
        'In den DataTable mDT werden jetzt die Spalten gemäß Anzahl von AnzSpalten eingefügt
        CSVDateiLumenWorks.MissingFieldAction = MissingFieldAction.ReplaceByEmpty

        ' The columns are added without names, so the DataTable names them Column1, Column2 and so
        ' on. There is one column for each field counted when FieldCount was read.
        Dim GetidColumn As Integer
        For GetidColumn = 1 To AnzSpalten
            ' Immer eine neue hinzufügen
            mDS.Tables("CSVDataTable").Columns.Add(New DataColumn())
        Next

        '=========================================================================
        ' Die Funktion ReadNextRecord liest Record für Record (also Datenzeilen)
        '_____________________________________________________________________________
        ' Die Read Next Record Funktion ist die schnellste Methode.

        ' Reihenweises Einlesen, um Spaltenversatz abfangen zu können
        Dim WorkingRowZLZ As Integer = 0
        While CSVDateiLumenWorks.ReadNextRecord() = True

            WorkingRowZLZ += 1 ' Zeilen zählen
            'Bereich neue Row erstellen
            WorkingRow = mDS.Tables("CSVDataTable").NewRow

            ' The field index only runs up to the count fixed before the loop. Fields beyond it in
            ' a longer record are not copied. In a shorter record, ReplaceByEmpty makes the
            ' missing ones empty: with three columns, the record a<TAB>b gives "" for Item(2).
            For WorkingRowPos = 0 To AnzSpalten - 1
                ' Item returns the field as a string, and the unnamed columns have the default
                ' type String, so every cell holds text.
                WorkingRow(WorkingRowPos) = CSVDateiLumenWorks.Item(WorkingRowPos)

            Next
            'Die komplette Row hinzufügen. Neue Spalten oder Versatz werden spätestens hier sichtbar
            mDS.Tables("CSVDataTable").Rows.Add(WorkingRow)
        End While
        CSVDateiLumenWorks.Dispose()
    End Sub


    ''' <summary>
    ''' Loads the file described by csvi into csvi.Zieldataset under csvi.ZielTabellenname. It
    ''' returns "Datensatzanzahl: N" on success and an error text otherwise; callers tell the two
    ''' apart only by that prefix. Defaults for missing options are written back into csvi, so the
    ''' caller's object changes.
    ''' </summary>
    Public Function CSVImport_Dataset_Full(csvi As CSVImportDateiParams) As String
        Dim watch As Stopwatch = New Stopwatch()
        Dim Rueckgabestr As String
        watch.Reset()
        ' The measured time covers setting defaults, resetting the table, opening the file and
        ' loading; the milliseconds are logged at the end.
        watch.Start()
        Rueckgabestr = ""

        ' Defaults written back into csvi are Encoding.Default, a null character as quote, no
        ' header line and a comma as delimiter.
        If IsNothing(csvi.Encodierung) Then
            csvi.Encodierung = System.Text.Encoding.Default
        End If
        If IsNothing(csvi.Quote) Then
            csvi.Quote = ControlChars.NullChar
        End If
        If IsNothing(csvi.HasHeader) Then
            csvi.HasHeader = False
        End If

        ' An existing table of the target name is dropped so the load starts from an empty table.
        ' Remove throws when no table of that name exists, and the empty Catch absorbs that.
        If csvi.Zieldataset.Tables.Count > 0 Then
            Try
                csvi.Zieldataset.Tables.Remove(csvi.ZielTabellenname)
            Catch ex As Exception

            End Try
        End If
        If IsNothing(csvi.TRENNER) Then
            csvi.TRENNER = ","
        End If
        Try
            ' Add creates the empty target table that Load fills below.
            csvi.Zieldataset.Tables.Add(csvi.ZielTabellenname)
        Catch ex As Exception

        End Try

        Dim CSVDateiLumenWorks As CachedCsvReader
        ' StreamCounter doubles as a status. A value of 0 means not counted yet, -1 means Load
        ' threw, and a positive value is the row count.
        Dim StreamCounter As Long = 0
        'Ueber Variante steuerbar machen
        Try

            ' VARIANTE2 passes the configured quote, a backslash as escape character and # as
            ' comment marker, and trims all values. Any other variant gives only the header flag
            ' and delimiter and leaves the library defaults for the rest.
            If csvi.ImportVariante = CSVImportVariante.VARIANTE2 Then
                CSVDateiLumenWorks = New CachedCsvReader(New StreamReader(csvi.Quelldateiname, csvi.Encodierung),
                                                      csvi.HasHeader, csvi.TRENNER, csvi.Quote, Chr(92), "#",
                                                      ValueTrimmingOptions.All)
            Else
                CSVDateiLumenWorks = New CachedCsvReader(New StreamReader(csvi.Quelldateiname, csvi.Encodierung),
                                                               csvi.HasHeader, csvi.TRENNER)
            End If

        Catch exd As Exception
            ' Opening fails, for example, when the file is missing or locked. The text is logged
            ' as an error and returned, and since it lacks the "Datensatzanzahl" prefix,
            ' Dateieinlesen treats it as a failure.
            Meldung = "Datei kann nicht geöffnet werden: " & exd.Message
            If IsNothing(Protokoll) = False Then
                Protokoll.WriteErrorEntry(Meldung)
            End If

            Return Meldung
        End Try


        ' AdvanceToNextLine makes the reader skip a malformed record and go on. No parse error
        ' reaches Load, so the row count can be lower than the number of data lines in the file.
        CSVDateiLumenWorks.DefaultParseErrorAction = LumenWorks.Framework.IO.Csv.ParseErrorAction.AdvanceToNextLine
        Try
            csvi.Zieldataset.Load(CSVDateiLumenWorks, LoadOption.Upsert, csvi.ZielTabellenname)
        Catch ex2 As Exception
            ' The exception text becomes the result, and -1 keeps the count step and the Select
            ' below from overwriting it.
            Rueckgabestr = ex2.Message
            StreamCounter = -1
        End Try
        Try
            ' Only an untouched 0 is replaced by the table's row count. If reading the count
            ' throws, the counter stays 0 and the result reads as zero records.
            If StreamCounter = 0 Then
                StreamCounter = csvi.Zieldataset.Tables(csvi.ZielTabellenname).Rows.Count
            End If
        Catch ex3 As Exception

        End Try

        ' Disposing the reader also closes the underlying StreamReader.
        CSVDateiLumenWorks.Dispose()
        ' Worked cases: 120 loaded rows give "Datensatzanzahl: 120", and an empty file gives
        ' "Datensatzanzahl: 0". After a Load exception the counter is -1, no case matches, and the
        ' exception text is returned.
        Select Case StreamCounter
            Case 0
                Rueckgabestr = "Datensatzanzahl: 0"
            Case Is > 0
                Rueckgabestr = "Datensatzanzahl: " & StreamCounter.ToString

        End Select
        If IsNothing(Protokoll) = False Then
            Protokoll.WriteEntry("Zeit zum CSVIMport_Dataset_Full: " & watch.ElapsedMilliseconds.ToString & " ms", 999)
        End If


        Return Rueckgabestr
    End Function
    ''' <summary>
    ''' Liest eine Import-Datei ein und prüft auf Vorhandensein.
    ''' Des weiteren werden alle Spaltennamen von Doppelpunkt in Unterstrich umgewandelt um Fehler bei
    ''' weiteren Bearbeitungen der Daten zu vermeiden.
    ''' </summary>
    ''' <param name="ImportDateiParameter"></param>
    ''' <returns>Boolean</returns>
    Public Function Dateieinlesen(ImportDateiParameter As CSVImportDateiParams) As Boolean
        'Parameter: Quelldateiname, ZielTabellenname, Zieldataset As DataSet, TRENNER
        If Not File.Exists(ImportDateiParameter.Quelldateiname) Then
            ' A missing file jumps straight to FAILED, before the wait cursor is set. The message
            ' names the path, the type and the target table.
            Meldung = "Die Datei: " & vbCrLf & ImportDateiParameter.Quelldateiname & vbCrLf & _
                 "existiert nicht.(Typ:" & ImportDateiParameter.Dateityp & ", Tabellenname:" & ImportDateiParameter.ZielTabellenname & ")"
            If IsNothing(Protokoll) = False Then
                Protokoll.WriteEntry("Dateieinlesen: " & Meldung, 999)
            End If

            GoTo FAILED
        End If
        Dim Watch2 As New Stopwatch
        Dim Pfad As String
        Dim Dateiname As String
        ' The wait cursor stays until one of the two exits, and both reset it to the default.
        Cursor.Current = Cursors.WaitCursor
        Meldung = ""
        ' Dateityp is compared in upper case, so "csv" and "Csv" both take the text branch. A type
        ' matching no Case runs no import and goes on to FINISHED.
        Select Case ImportDateiParameter.Dateityp.ToUpper
            Case "CSV", "TXT"
                'CSV
                '================================================================================================
                Meldung = "Einlesen: " & ImportDateiParameter.Quelldateiname & vbCrLf
                ' Meldung first collects a description of the text settings for the log, and is
                ' replaced by the result after the import.
                Meldung &= "Trennzeichen: " & ImportDateiParameter.TRENNER & vbCrLf
                Meldung &= "Hat Kopfzeile: " & IIf(ImportDateiParameter.HasHeader, "Ja", "Nein").ToString & vbCrLf
                Try
                    ' The quote line is added only when the quote value is not empty. An exception
                    ' while building it is ignored so the import still runs.
                    If StringNOTDBNull(ImportDateiParameter.Quote, "") <> "" Then
                        Meldung &= "Quote: " & ImportDateiParameter.Quote
                    End If
                    'Haupthandlung jetzt
                Catch ex As Exception

                End Try

                ' The settings are logged before the import, so they are in the log even when the
                ' import fails.
                If IsNothing(Protokoll) = False Then
                    Protokoll.WriteEntry("Dateieinlesen: " & Meldung, 999)
                End If
                Watch2.Reset()
                Dim Ergebnis As String
                ' All text work is delegated, and the defaults set there remain on
                ' ImportDateiParameter afterwards.
                Ergebnis = CSVImport_Dataset_Full(ImportDateiParameter)

                ' Success is recognised only by the "Datensatzanzahl" prefix, which is produced
                ' for counts of zero or more. Any other text, such as the open failure or a Load
                ' exception, ends in FAILED with hints about delimiter and header setting.
                If Ergebnis.StartsWith("Datensatzanzahl") Then
                    Meldung = "Erfolgreich: " & Ergebnis
                    If IsNothing(Protokoll) = False Then
                        Protokoll.WriteEntry("Dateieinlesen: " & Meldung, 999)
                    End If
                Else
                    Meldung = "Beim Importieren gab es eine Fehlermeldung: " & vbCrLf & _
                            "Stimmt das Trennzeichen?" & vbCrLf & _
                            "Ist die Einstellung bzgl. Kopfzeile korrekt?" & vbCrLf & _
                            Ergebnis
                    If IsNothing(Protokoll) = False Then
                        Protokoll.WriteEntry("Dateieinlesen: " & Meldung, 999)
                    End If
                    GoTo FAILED
                End If

            Case "DBF"
                'DBASE
                '================================================================================================
                Pfad = Path.GetDirectoryName(ImportDateiParameter.Quelldateiname)
                ' For DBF the OLE DB data source is the folder, and the file name itself serves as
                ' the table name in the query.
                Dateiname = Path.GetFileName(ImportDateiParameter.Quelldateiname)
                Dim Dateiname_ohne_Extension As String = Path.GetFileNameWithoutExtension(ImportDateiParameter.Quelldateiname)
                Dim ConnectionString As String
                ConnectionString = _
                    "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                    "Data Source=" & Pfad & ";" & _
                    "Extended Properties=dBASE IV;" & _
                    "User ID=Admin;Password="

                Dim Connection As New OleDb.OleDbConnection(ConnectionString)
                Dim Command As String
                ' Closing brackets are removed so the name cannot end the bracketed identifier
                ' early; for example a]b.dbf is queried as [ab.dbf].
                Command = "Select * From [" & Dateiname.Replace("]", "") & "]"
                Dim Adapter As New Data.OleDb.OleDbDataAdapter(Command, Connection)
                Dim Cmdbd As New Data.OleDb.OleDbCommandBuilder(Adapter)
                ' AddWithKey also carries the primary key and column constraints of the source
                ' over into the target table.
                Adapter.MissingSchemaAction = MissingSchemaAction.AddWithKey 'Primarykey beachten
                Try
                    ' The target table is dropped only when present and then added empty, so Fill
                    ' writes into a fresh table instead of merging with old rows.
                    If ImportDateiParameter.Zieldataset.Tables.Contains(ImportDateiParameter.ZielTabellenname) = True Then
                        ImportDateiParameter.Zieldataset.Tables.Remove(ImportDateiParameter.ZielTabellenname)
                    End If
                Catch ex_rm As Exception

                End Try
                Try 'Da ich hier irgendwie der Meinung bin, daß dies nicht so recht geht, warum auch immer
                    ImportDateiParameter.Zieldataset.Tables.Add(ImportDateiParameter.ZielTabellenname) 'Prüfung auf Max-Zeilenanzahl muß der Aufgerufene erledigen
                Catch exdbf As Exception
                    Meldung = "Beim Importieren gab es eine Fehlermeldung beim Hinzufügen einer leeren Tabelle: " & vbCrLf & exdbf.Message
                    If IsNothing(Protokoll) = False Then
                        Protokoll.WriteEntry("Dateieinlesen (DBF): " & Meldung, 999)
                    End If
                    GoTo FAILED
                End Try
                Try
                    ' The connection is not open here, so Fill opens it for the query and closes
                    ' it again afterwards.
                    Adapter.Fill(ImportDateiParameter.Zieldataset, ImportDateiParameter.ZielTabellenname)
                Catch exdg As Exception
                    Meldung = "Beim Importieren gab es eine Fehlermeldung: " & vbCrLf & exdg.Message & vbCrLf
                    Meldung &= "Hinweis: DBASE Dateinamen dürfen nur 8 Zeichen lang sein!"
                    If IsNothing(Protokoll) = False Then
                        Protokoll.WriteEntry("Dateieinlesen (DBF): " & Meldung, 999)
                    End If
                    GoTo FAILED
                End Try
                Connection.Close()

            Case "MDB"
                'Office-Datenbankdateien
                '================================================================================================
                Dim Dateiname_ohne_Extension As String = Path.GetFileNameWithoutExtension(ImportDateiParameter.Quelldateiname)
                Dim ConnectionString As String
                ' Unlike the DBF case, the data source here is the database file itself.
                ConnectionString = _
                    "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                    "Data Source=" & ImportDateiParameter.Quelldateiname & ";"
                Dim SchemaTable As DataTable
                Dim TabellenName As String
                Dim Connection As New OleDb.OleDbConnection(ConnectionString)
                Try
                    ' The connection is opened explicitly because the schema query below needs an
                    ' open connection.
                    Connection.Open()
                Catch ex_mdb As Exception
                    Connection.Dispose()
                    Meldung = "Fehler beim Versuch die Datei zu öffnen: " & vbCrLf
                    Meldung &= ex_mdb.Message
                    If IsNothing(Protokoll) = False Then
                        Protokoll.WriteEntry("Dateieinlesen (MDB): " & Meldung, 999)
                    End If
                    GoTo FAILED
                End Try

                TabellenName = ""
                Try
                    ' The restriction array limits the schema rows to type TABLE, which leaves out
                    ' views and system tables. Column 2 of each row holds the table name.
                    SchemaTable = Connection.GetOleDbSchemaTable(Data.OleDb.OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})
                    ' Each pass overwrites the name, so the last table in schema order is the one
                    ' imported.
                    For Counter As Integer = 0 To SchemaTable.Rows.Count - 1
                        TabellenName = CStr(SchemaTable.Rows(Counter).ItemArray(2).ToString) 'Dateiname
                    Next
                Catch ex_mdb2 As Exception
                    Connection.Dispose()
                    Meldung = "Fehler beim Versuch die Datei zu öffnen: " & vbCrLf
                    Meldung &= ex_mdb2.Message
                    If IsNothing(Protokoll) = False Then
                        Protokoll.WriteEntry("Dateieinlesen (MDB): " & Meldung, 999)
                    End If
                    GoTo FAILED
                Finally
                    ' Finally closes the connection on both outcomes; the adapter below reopens it
                    ' for Fill.
                    Connection.Close()
                End Try

                Dim NurDaten As String
                ' As in the DBF case, closing brackets are stripped from the table name before it
                ' is bracketed.
                NurDaten = "SELECT * FROM [" & TabellenName.Replace("]", "") & "];"

                Dim Adapter As New Data.OleDb.OleDbDataAdapter(NurDaten, Connection)
                Dim Cmdbd As New Data.OleDb.OleDbCommandBuilder(Adapter)
                Adapter.MissingSchemaAction = MissingSchemaAction.AddWithKey 'Primarykey beachten
                Try
                    If ImportDateiParameter.Zieldataset.Tables.Contains(ImportDateiParameter.ZielTabellenname) = True Then
                        ImportDateiParameter.Zieldataset.Tables.Remove(ImportDateiParameter.ZielTabellenname)
                    End If
                Catch ex_rm As Exception

                End Try
                Try 'Da ich hier irgendwie der Meinung bin, daß dies nicht so recht geht, warum auch immer
                    ImportDateiParameter.Zieldataset.Tables.Add(ImportDateiParameter.ZielTabellenname) 'Prüfung auf Max-Zeilenanzahl muß der Aufgerufene erledigen
                Catch exa As Exception
                    Meldung = "Beim Importieren gab es eine Fehlermeldung beim Hinzufügen einer leeren Tabelle: " & vbCrLf & exa.Message
                    If IsNothing(Protokoll) = False Then
                        Protokoll.WriteEntry("Dateieinlesen (MDB): " & Meldung, 999)
                    End If
                    GoTo FAILED
                End Try
                Try
                    Adapter.Fill(ImportDateiParameter.Zieldataset, ImportDateiParameter.ZielTabellenname)
                Catch exa As Exception
                    Meldung = "Beim Importieren gab es eine Fehlermeldung: " & vbCrLf & exa.Message
                    If IsNothing(Protokoll) = False Then
                        Protokoll.WriteEntry("Dateieinlesen (MDB): " & Meldung, 999)
                    End If
                    GoTo FAILED
                End Try
                Connection.Close()

            Case "XLS", "XLSX"
                'EXCEL
                '================================================================================================
                Dim Dateiname_ohne_Extension As String = Path.GetFileNameWithoutExtension(ImportDateiParameter.Quelldateiname)
                Dim ConnectionString As String
                ' XLS files go to the Jet 4.0 provider and all others in this branch to the ACE
                ' 12.0 provider. HDR=Yes makes the first sheet row the column names, HDR=No leaves
                ' generic names, and IMEX=1 has columns with mixed types read as text.
                If ImportDateiParameter.Dateityp.ToUpper = "XLS" Then
                    If ImportDateiParameter.HasHeader = True Then
                        ConnectionString =
                            "Provider=Microsoft.Jet.OLEDB.4.0;" &
                            "Data Source=" & ImportDateiParameter.Quelldateiname & ";" & _
                            "Extended Properties=" & Chr(34) & "Excel 8.0;" & _
                            "HDR=Yes;" & _
                            "IMEX=1" & Chr(34)
                    Else
                        ConnectionString = _
                            "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                            "Data Source=" & ImportDateiParameter.Quelldateiname & ";" & _
                            "Extended Properties=" & Chr(34) & "Excel 8.0;" & _
                            "HDR=No;" & _
                            "IMEX=1" & Chr(34)
                    End If

                Else 'XLSX & Co
                    If ImportDateiParameter.HasHeader = True Then
                        ConnectionString =
                            "Provider=Microsoft.ACE.OLEDB.12.0;" &
                            "Data Source=" & ImportDateiParameter.Quelldateiname & ";" & _
                            "Extended Properties=" & Chr(34) & "Excel 12.0;" & _
                            "HDR=Yes;" & _
                            "IMEX=1" & Chr(34)

                    Else
                        ConnectionString =
                            "Provider=Microsoft.ACE.OLEDB.12.0;" &
                            "Data Source=" & ImportDateiParameter.Quelldateiname & ";" & _
                            "Extended Properties=" & Chr(34) & "Excel 12.0;" & _
                            "HDR=No;" & _
                            "IMEX=1" & Chr(34)
                    End If
                End If
                Dim SchemaTable As DataTable
                Dim TabellenName As String
                Dim Connection As New OleDb.OleDbConnection(ConnectionString)
                Try
                    Connection.Open()
                Catch ex_mdb As Exception
                    ' The connection is disposed here because the jump to FAILED skips any later
                    ' cleanup of it.
                    Connection.Dispose()
                    Meldung = "Fehler beim Versuch die Datei zu öffnen: " & vbCrLf
                    Meldung &= ex_mdb.Message
                    If IsNothing(Protokoll) = False Then
                        Protokoll.WriteEntry("Dateieinlesen (XLS): " & Meldung, 999)
                    End If
                    GoTo FAILED
                End Try

                TabellenName = ""
                Try
                    ' Rows are walked from last to first and the first acceptable name wins, so
                    ' the last sheet in schema order is imported. Names containing filterdatabase
                    ' are skipped, and only names ending in $ or $' count; other entries are
                    ' passed over.
                    SchemaTable = Connection.GetOleDbSchemaTable(Data.OleDb.OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})

                    'Letztes verfügbares Arbeitsblatt

                    For Counter As Integer = SchemaTable.Rows.Count - 1 To 0 Step -1
                        'Filterdatabase sollte hier nicht auftauchen
                        'SchemaTable.Filter kann hier nicht helfen
                        If SchemaTable.Rows(Counter).ItemArray(2).ToString.ToLower.Contains("filterdatabase") = False Then
                            If SchemaTable.Rows(Counter).ItemArray(2).ToString.EndsWith("$'") Or
                               SchemaTable.Rows(Counter).ItemArray(2).ToString.EndsWith("$") Then
                                TabellenName = CStr(SchemaTable.Rows(Counter).ItemArray(2).ToString)
                                Exit For
                            End If
                        End If
                    Next
                Catch ex_mdb2 As Exception
                    Connection.Dispose()
                    Meldung = "Fehler beim Versuch die Datei zu öffnen: " & vbCrLf
                    Meldung &= ex_mdb2.Message
                    If IsNothing(Protokoll) = False Then
                        Protokoll.WriteEntry("Dateieinlesen (XLS): " & Meldung, 999)
                    End If
                    GoTo FAILED
                Finally
                    Connection.Close()
                End Try
                ' An empty name means no schema entry passed the filters above.
                If TabellenName = "" Then
                    Meldung = "Kann kein Arbeistblatt in der Excel Datei finden."
                    If IsNothing(Protokoll) = False Then
                        Protokoll.WriteEntry("Dateieinlesen (XLS): " & Meldung, 999)
                    End If
                    GoTo FAILED
                End If
                ' Quoted names such as 'Mein Blatt$' are left as they are. An unquoted name
                ' without a trailing $ gets one, so Daten becomes Daten$. Names chosen by the loop
                ' already end in $ or $', so for them this changes nothing.
                If Not (Left(TabellenName, 1) = "'" And Right(TabellenName, 1) = "'") Then
                    If Right(TabellenName, 1) <> "$" Then
                        TabellenName = TabellenName & "$"
                    End If
                End If

                Dim NurDaten As String
                ' The sheet name goes into the brackets unchanged, including any quotes and the $
                ' suffix.
                NurDaten = "SELECT * FROM [" & TabellenName & "];"

                Dim Adapter As New Data.OleDb.OleDbDataAdapter(NurDaten, Connection)
                Dim Cmdbd As New Data.OleDb.OleDbCommandBuilder(Adapter)
                Adapter.MissingSchemaAction = MissingSchemaAction.AddWithKey 'Primarykey beachten
                Try
                    If ImportDateiParameter.Zieldataset.Tables.Contains(ImportDateiParameter.ZielTabellenname) = True Then
                        ImportDateiParameter.Zieldataset.Tables.Remove(ImportDateiParameter.ZielTabellenname)
                    End If
                Catch ex_rm As Exception

                End Try
                Try 'Da ich hier irgendwie der Meinung bin, daß dies nicht so recht geht, warum auch immer
                    ImportDateiParameter.Zieldataset.Tables.Add(ImportDateiParameter.ZielTabellenname) 'Prüfung auf Max-Zeilenanzahl muß der Aufgerufene erledigen
                Catch exexc As Exception
                    Meldung = "Beim Importieren gab es eine Fehlermeldung beim Hinzufügen einer leeren Tabelle: " & vbCrLf & exexc.Message
                    If IsNothing(Protokoll) = False Then
                        Protokoll.WriteEntry("Dateieinlesen (XLS): " & Meldung, 999)
                    End If
                    GoTo FAILED
                End Try
                Try
                    Adapter.Fill(ImportDateiParameter.Zieldataset, ImportDateiParameter.ZielTabellenname)
                Catch exa As Exception
                    Meldung = "Beim Importieren gab es eine Fehlermeldung: " & vbCrLf & exa.Message
                    If IsNothing(Protokoll) = False Then
                        Protokoll.WriteEntry("Dateieinlesen (XLS): " & Meldung, 999)
                    End If
                    GoTo FAILED
                End Try
                Connection.Close()

        End Select
' Both the success path and the fall-through of unknown types arrive here; an unknown type leaves
' no target table and goes on to FAILED. Every column whose name contains a colon is renamed by passing ":" and "_" to Replacestr. A failure on one column is
' swallowed so the remaining columns are still processed.
FINISHED:
        '15.05.2011 kann sonst nochmal zum Problem kommen
        'Keine Doppelpunkte in den Felder, weil dies sonst zum Problem in der weiteren Verarbeitung kommt
        If Not ImportDateiParameter.Zieldataset.Tables.Contains(ImportDateiParameter.ZielTabellenname) Then
            Meldung = "Unbekannter Dateityp: '" & ImportDateiParameter.Dateityp & "' (" & ImportDateiParameter.Quelldateiname & ")"
            If IsNothing(Protokoll) = False Then Protokoll.WriteEntry("Dateieinlesen: " & Meldung, 999)
            GoTo FAILED
        End If
        ' Columns are indexed by position, so renaming one does not shift the others. If the new
        ' name already exists in the table, the assignment throws and that column keeps its colon.
        For i = 0 To ImportDateiParameter.Zieldataset.Tables(ImportDateiParameter.ZielTabellenname).Columns.Count - 1
            Try
                If ImportDateiParameter.Zieldataset.Tables(ImportDateiParameter.ZielTabellenname).Columns(i).ColumnName.Contains(":") Then
                    ImportDateiParameter.Zieldataset.Tables(ImportDateiParameter.ZielTabellenname).Columns(i).ColumnName = Replacestr(ImportDateiParameter.Zieldataset.Tables(ImportDateiParameter.ZielTabellenname).Columns(i).ColumnName, ":", "_")
                End If
            Catch ex_inner As Exception

            End Try

        Next
        ' On the success exit Meldung is not shown, even when it holds the success text from the
        ' text branch.
        Cursor.Current = Cursors.Default
        Return True
' Every failure path jumps here. A message box appears only when Meldung holds text, and False is
' returned in every case.
FAILED:
        Cursor.Current = Cursors.Default
        If Meldung <> "" Then
            ' The 0 passes no MessageBoxOptions, and False hides the help button.
            MessageBox.Show(Meldung, "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, 0, False)
        End If
        Return False
    End Function
End Module
