Imports System.IO
Imports FirebirdSql.Data.FirebirdClient
Imports FirebirdSql.Data.Services

''' <summary>
''' Zugriff auf die Firebird-Datenbanken: die Hauptdatenbank (FB_Tabellen: APPPARAMETER,
''' LIEFERANTEN) und die Datenbank des aktuellen Lieferanten (FB_CON_LieferantTabelle:
''' LIEFPARAMETER, FELDZUWEISUNGEN, SWARTICLES, LIEFARTIKEL). Ein Aufruf mit Verbindung Nothing
''' arbeitet auf der Hauptdatenbank.
''' </summary>
Module mdlFBDatenbank

    ''' <summary>
    ''' Chooses both the value column (Wertspalte) and the default for a missing value
    ''' (Vorgabewert). STRING and PASSWORD fall into the same Case Else, so both use STRINGVALUE and
    ''' default to "".
    ''' </summary>
    Public Enum FBProgramParameterType
        [STRING]
        [BOOLEAN]
        [INTEGER]
        [DOUBLE]
        PASSWORD
    End Enum

    ''' <summary>Ergebnis von FBExecuteQueryWithParameter.</summary>
    Public Structure FBExecuteQueryWithParameterResult
        Dim Result As Boolean
        ''' <summary>
        ''' Empty on success. After a failure it holds the logged text: the command text followed by
        ''' the exception message.
        ''' </summary>
        Dim Message As String
    End Structure

    ''' <summary>
    ''' FBHauptdatenbankOeffnen opens with this as it is. FBLieferantTabelleOeffnen and FBCompact
    ''' copy it and change only Database, so server and login always come from here, and it must be
    ''' set before any of them runs.
    ''' </summary>
    Public FBcsb As FbConnectionStringBuilder
    Public FBserver As String = ""
    ''' <summary>Verbindung zur Hauptdatenbank.</summary>
    Public FB_Tabellen As FbConnection
    ''' <summary>Verbindung zur Datenbank des aktuellen Lieferanten.</summary>
    Public FB_CON_LieferantTabelle As FbConnection
    ''' <summary>Datenbank, die FrmEinstReorgFBSql zeigt (Nothing = Hauptdatenbank).</summary>
    Public FBDataBaseConnection_for_Reorg As FbConnection
    Public FBDataset As New DataSet
    ''' <summary>
    ''' Upper bound 1000 gives the slots 0 to 1000. FBFillDataset puts a new adapter into the given
    ''' slot on every call, so a slot holds the adapter of its last fill.
    ''' </summary>
    Public FBDataAdapter(1000) As FbDataAdapter
    ''' <summary>Puffer für FBHashGetProgrammParameter (Schlüssel: Name in Großbuchstaben).</summary>
    Public FBHashProgrammParameter As New Hashtable
    Public FBEQWP As FBExecuteQueryWithParameterResult

    ' Hintergrundprozesse des Abgleichs und die Oberfläche teilen sich die Verbindungen.
    Private ReadOnly FBSperre As New Object

    ''' <summary>
    ''' Nothing selects FB_Tabellen, and a connection that is not open is opened here. Every caller
    ''' runs this inside SyncLock FBSperre, so opening and the following command happen under one
    ''' lock.
    ''' </summary>
    Private Function Verbindung(FBCon As FbConnection) As FbConnection
        Dim con As FbConnection = If(IsNothing(FBCon), FB_Tabellen, FBCon)
        If con.State <> ConnectionState.Open Then con.Open()
        Return con
    End Function

    ''' <summary>Öffnet die Hauptdatenbank mit FBcsb (siehe FB_Database_Connectionstring).</summary>
    Public Function FBHauptdatenbankOeffnen() As Boolean
        Try
            FB_Tabellen = New FbConnection(FBcsb.ToString)
            FB_Tabellen.Open()
            Return True
        Catch ex As Exception
            Meldung = "Die Datenbank " & FBcsb.Database & " kann nicht geöffnet werden: " & ex.Message
            Protokoll.WriteErrorEntry(Meldung)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Booleans are stored as integers in BOOLVALUE: FBSetProgrammParameter writes 1 or 0, and
    ''' FBGetProgrammParameter turns the number back into a Boolean.
    ''' </summary>
    Private Function Wertspalte(Typ As FBProgramParameterType) As String
        Select Case Typ
            Case FBProgramParameterType.BOOLEAN : Return "BOOLVALUE"
            Case FBProgramParameterType.INTEGER : Return "INTVALUE"
            Case FBProgramParameterType.DOUBLE : Return "DBLVALUE"
            Case Else : Return "STRINGVALUE"
        End Select
    End Function

    Private Function Vorgabewert(Typ As FBProgramParameterType) As Object
        Select Case Typ
            Case FBProgramParameterType.BOOLEAN : Return False
            Case FBProgramParameterType.INTEGER : Return 0
            Case FBProgramParameterType.DOUBLE : Return 0.0
            Case Else : Return ""
        End Select
    End Function

    ''' <summary>
    ''' Wert eines Parameters aus APPPARAMETER oder LIEFPARAMETER; der Name wird ohne Rücksicht
    ''' auf Groß-/Kleinschreibung gesucht. Nicht gesetzt: "", False oder 0.
    ''' </summary>
    Public Function FBGetProgrammParameter(Name As String, Typ As FBProgramParameterType, Tabelle As String, FBCon As FbConnection) As Object
        ' Stays Nothing when the query throws, so a failed read also ends in the type's default.
        Dim Wert As Object = Nothing
        Try
            SyncLock FBSperre
                ' ExecuteScalar takes the first column of the first row. If several rows share a
                ' name, ordering by ID makes the row with the lowest ID win.
                Using cmd As New FbCommand("Select " & Wertspalte(Typ) & " from " & Tabelle & " where PARANAME=@name order by ID", Verbindung(FBCon))
                    ' Names are compared in upper case, so "ftpSsl" looks for FTPSSL;
                    ' FBSetProgrammParameter writes names the same way.
                    cmd.Parameters.AddWithValue("@name", Name.ToUpper)
                    Wert = cmd.ExecuteScalar
                End Using
            End SyncLock
        Catch ex As Exception
            Protokoll.WriteErrorEntry("FBGetProgrammParameter " & Tabelle & "." & Name & ": " & ex.Message)
        End Try
        If IsNothing(Wert) OrElse IsDBNull(Wert) Then Return Vorgabewert(Typ)
        ' 0 gives False, any other number True.
        If Typ = FBProgramParameterType.BOOLEAN Then Return CInt(Wert) <> 0
        Return Wert
    End Function

    ''' <summary>Legt einen Parameter an oder ändert ihn.</summary>
    Public Sub FBSetProgrammParameter(Name As String, Typ As FBProgramParameterType, Wert As Object, Tabelle As String, FBCon As FbConnection)
        Dim Spalte As String = Wertspalte(Typ)
        ' True is written as 1. Anything that BooleanNotDBnull, with default False, does not turn
        ' into True is written as 0.
        If Typ = FBProgramParameterType.BOOLEAN Then Wert = If(BooleanNotDBnull(Wert, False), 1, 0)
        ' For the other types a missing value is stored as NULL, which is read back as the type's
        ' default.
        If IsNothing(Wert) Then Wert = DBNull.Value
        Try
            SyncLock FBSperre
                Dim con As FbConnection = Verbindung(FBCon)
                Using cmd As New FbCommand("Update " & Tabelle & " set " & Spalte & "=@wert where PARANAME=@name", con)
                    cmd.Parameters.AddWithValue("@wert", Wert)
                    cmd.Parameters.AddWithValue("@name", Name.ToUpper)
                    ' The update runs first, and the name is inserted only when no row matched.
                    ' Every row of that name is updated, and only the column of the given type
                    ' changes, so a value written earlier under another type stays in its own
                    ' column.
                    If cmd.ExecuteNonQuery = 0 Then
                        cmd.CommandText = "Insert into " & Tabelle & " (PARANAME, " & Spalte & ") values (@name, @wert)"
                        cmd.ExecuteNonQuery()
                    End If
                End Using
            End SyncLock
            ' Reached only when the write did not throw. The cache holds APPPARAMETER values keyed
            ' per type, so the entries of this name for every type are dropped, and the next
            ' FBHashGetProgrammParameter reads the database again.
            If Tabelle.ToUpper = "APPPARAMETER" Then
                For Each t As FBProgramParameterType In [Enum].GetValues(GetType(FBProgramParameterType))
                    FBHashProgrammParameter.Remove(Name.ToUpper & "|" & t.ToString)
                Next
            End If
        Catch ex As Exception
            Protokoll.WriteErrorEntry("FBSetProgrammParameter " & Tabelle & "." & Name & ": " & ex.Message)
        End Try
    End Sub

    ''' <summary>APPPARAMETER der Hauptdatenbank, nach dem ersten Lesen aus dem Puffer.</summary>
    Public Function FBHashGetProgrammParameter(Name As String, Typ As FBProgramParameterType) As Object
        ' Example: ("ftpSsl", BOOLEAN) gives the key "FTPSSL|BOOLEAN". Reading one name as two
        ' types fills two entries.
        Dim Schluessel As String = Name.ToUpper & "|" & Typ.ToString
        ' The check and fill run under the cache lock, and FBSperre is taken inside that lock by
        ' FBGetProgrammParameter. A default returned after a failed read is cached like any other
        ' value until FBSetProgrammParameter clears the name.
        SyncLock FBHashProgrammParameter.SyncRoot
            If Not FBHashProgrammParameter.ContainsKey(Schluessel) Then
                FBHashProgrammParameter(Schluessel) = FBGetProgrammParameter(Name, Typ, "APPPARAMETER", Nothing)
            End If
            Return FBHashProgrammParameter(Schluessel)
        End SyncLock
    End Function

    ''' <summary>Führt einen SQL-Befehl aus; ein Fehler steht danach in Fehlermeldung.</summary>
    Public Sub FBExecuteSQLNonQuery(SQL As String, FBCon As FbConnection, Optional ByRef Fehlermeldung As String = "")
        Fehlermeldung = ""
        Try
            SyncLock FBSperre
                Using cmd As New FbCommand(SQL, Verbindung(FBCon))
                    cmd.ExecuteNonQuery()
                End Using
            End SyncLock
        Catch ex As Exception
            Fehlermeldung = ex.Message
            Protokoll.WriteErrorEntry("FBExecuteSQLNonQuery: " & SQL & " - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The caller builds the command with its parameters and keeps it; it is not disposed here. A
    ''' command without a connection is bound to FB_Tabellen for good, and Verbindung opens
    ''' whichever connection the command holds.
    ''' </summary>
    Public Function FBExecuteQueryWithParameter(cmd As FbCommand) As FBExecuteQueryWithParameterResult
        Dim Ergebnis As New FBExecuteQueryWithParameterResult With {.Result = True, .Message = ""}
        Try
            SyncLock FBSperre
                If IsNothing(cmd.Connection) Then cmd.Connection = FB_Tabellen
                Verbindung(cmd.Connection)
                cmd.ExecuteNonQuery()
            End SyncLock
        Catch ex As Exception
            Ergebnis.Result = False
            Ergebnis.Message = "FBExecuteQueryWithParameter: " & cmd.CommandText & " - " & ex.Message
            Protokoll.WriteErrorEntry(Ergebnis.Message)
        End Try
        Return Ergebnis
    End Function

    ''' <summary>
    ''' Return inside Using and SyncLock still disposes the command and releases the lock. Any error
    ''' gives Nothing, which the functions below hand to their NotDBNull helper together with their
    ''' default.
    ''' </summary>
    Private Function FBGetScalar(SQL As String, FBCon As FbConnection) As Object
        Try
            SyncLock FBSperre
                Using cmd As New FbCommand(SQL, Verbindung(FBCon))
                    Return cmd.ExecuteScalar
                End Using
            End SyncLock
        Catch ex As Exception
            Protokoll.WriteErrorEntry("FBGetScalar: " & SQL & " - " & ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>Erster Wert der Abfrage als Text, sonst Vorgabe.</summary>
    Public Function FBGetOneStringValue(SQL As String, Vorgabe As String, FBCon As FbConnection) As String
        Return StringNOTDBNull(FBGetScalar(SQL, FBCon), Vorgabe)
    End Function

    Public Function FBGetIDVALUE(SQL As String, FBCon As FbConnection) As Long
        Return LongNotDBNull(FBGetScalar(SQL, FBCon), 0)
    End Function

    Public Function FBGetLongVALUE(SQL As String, FBCon As FbConnection) As Long
        Return LongNotDBNull(FBGetScalar(SQL, FBCon), 0)
    End Function

    Public Function FBGetIntegerVALUE(SQL As String, FBCon As FbConnection) As Integer
        Return IntegerNotDBNull(FBGetScalar(SQL, FBCon), 0)
    End Function

    ''' <summary>Höchster Wert einer Spalte einer Tabelle der Hauptdatenbank (0 bei leerer Tabelle).</summary>
    Public Function FBGetMaxNummer(Tabelle As String, Spalte As String) As Long
        ' Always reads the main database. Example: max over an empty table is NULL, which gives 0.
        Return LongNotDBNull(FBGetScalar("Select max(" & Spalte & ") from " & Tabelle, Nothing), 0)
    End Function

    ''' <summary>
    ''' Anzahl der Datensätze: der ganzen Tabelle (Abfrage leer), einer vollständigen
    ''' Select-Abfrage oder der Tabelle mit dieser Where-Bedingung.
    ''' </summary>
    Public Function FBGetRecordcount(Tabelle As String, Abfrage As String, FBCon As FbConnection) As Integer
        ' Nothing becomes "", and spaces and trailing semicolons are cut. Examples for table T: ""
        ' counts all of T. "Select * from X;" becomes "Select count(*) from (Select * from X)".
        ' Both "ID>5" and "where ID>5" become "Select count(*) from T where ID>5".
        Dim a As String = StringNOTDBNull(Abfrage, "").Trim.TrimEnd(";"c)
        Dim SQL As String
        If a = "" Then
            SQL = "Select count(*) from " & Tabelle
        ElseIf a.ToUpper.StartsWith("SELECT") Then
            SQL = "Select count(*) from (" & a & ")"
        Else
            SQL = "Select count(*) from " & Tabelle & " " & If(a.ToUpper.StartsWith("WHERE"), a, "where " & a)
        End If
        Return IntegerNotDBNull(FBGetScalar(SQL, FBCon), 0)
    End Function

    Public Sub FBDeleteTableContent(Tabelle As String, FBCon As FbConnection)
        FBExecuteSQLNonQuery("Delete from " & Tabelle, FBCon)
    End Sub

    ''' <summary>
    ''' Füllt FBDataset.Tables(DatasetTabellenname, sonst Tabellenname) mit der ganzen Tabelle,
    ''' der Tabelle mit Where-Bedingung oder einer vollständigen Abfrage; mit Primärschlüssel,
    ''' damit Rows.Find arbeitet. Adapternummer: Platz in FBDataAdapter (0 bis 1000).
    ''' </summary>
    Public Function FBFillDataset(Tabellenname As String, Adapternummer As Integer, Optional WhereKlausel As String = "",
                                  Optional KompletterSQL_Ausdruck As String = "", Optional DatasetTabellenname As String = "",
                                  Optional FBCon As FbConnection = Nothing, Optional FBTransaktion As FbTransaction = Nothing) As Boolean
        Dim SQL As String = KompletterSQL_Ausdruck
        ' A full SQL text wins over table name and where clause. The where clause is appended as
        ' given, so unlike in FBGetRecordcount it must bring its own keyword, e.g. "where ID=3".
        If SQL = "" Then SQL = "Select * from " & Tabellenname & If(WhereKlausel = "", "", " " & WhereKlausel)
        Dim Ziel As String = If(DatasetTabellenname = "", Tabellenname, DatasetTabellenname)
        Try
            SyncLock FBSperre
                ' The command is not disposed, because the adapter in the slot keeps using it.
                Dim cmd As New FbCommand(SQL, Verbindung(FBCon), FBTransaktion)
                FBDataAdapter(Adapternummer) = New FbDataAdapter(cmd) With {.MissingSchemaAction = MissingSchemaAction.AddWithKey}
                ' Dropping the old table first makes Fill create it fresh from this query, instead
                ' of merging rows into the previous table.
                If FBDataset.Tables.Contains(Ziel) Then FBDataset.Tables.Remove(Ziel)
                FBDataAdapter(Adapternummer).Fill(FBDataset, Ziel)
            End SyncLock
            Return True
        Catch ex As Exception
            Meldung = "FBFillDataset: " & SQL & " - " & ex.Message
            Protokoll.WriteErrorEntry(Meldung)
            ' If Fill threw after the old table was dropped, an empty table of the same name is
            ' added, so FBDataset.Tables(Ziel) still exists for the caller.
            If Not FBDataset.Tables.Contains(Ziel) Then FBDataset.Tables.Add(Ziel)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Öffnet die Datenbank des Lieferanten als FB_CON_LieferantTabelle auf demselben
    ''' Firebird-Server wie die Hauptdatenbank: über DBALIAS, wenn DBZUGRIFFSART FBSERVER ist,
    ''' sonst über DBPFAD.
    ''' </summary>
    Public Function FBLieferantTabelleOeffnen(LieferantID As Integer) As Boolean
        Try
            If Not IsNothing(FB_CON_LieferantTabelle) Then FB_CON_LieferantTabelle.Close()
            ' Both values come from the main database. A missing supplier row or a NULL gives "",
            ' and an empty alias sends the choice below to DBPFAD.
            Dim Pfad As String = FBGetOneStringValue("Select DBPFAD from Lieferanten where id=" & LieferantID.ToString, "", Nothing).Trim
            Dim DBAlias As String = FBGetOneStringValue("Select DBALIAS from Lieferanten where id=" & LieferantID.ToString, "", Nothing).Trim
            Dim csb As New FbConnectionStringBuilder(FBcsb.ToString)
            ' DBZUGRIFFSART is read from the table every time, not from the cache, and compared in
            ' upper case. In FBSERVER mode an empty DBALIAS still falls back to the path.
            If CStr(FBGetProgrammParameter("DBZUGRIFFSART", FBProgramParameterType.STRING, "APPPARAMETER", Nothing)).ToUpper = "FBSERVER" AndAlso DBAlias <> "" Then
                csb.Database = DBAlias
            Else
                ' Der Server bekommt den Pfad in der Schreibweise dieses Rechners.
                If Path.DirectorySeparatorChar = "/"c Then Pfad = Pfad.Replace("\", "/")
                csb.Database = Pfad
            End If
            FB_CON_LieferantTabelle = New FbConnection(csb.ToString)
            FB_CON_LieferantTabelle.Open()
            Protokoll.WriteEntry("Lieferantendatenbank geöffnet: " & csb.Database, 999)
            Return True
        Catch ex As Exception
            Meldung = "Die Datenbank des Lieferanten " & LieferantID.ToString & " kann nicht geöffnet werden: " & ex.Message
            Protokoll.WriteErrorEntry(Meldung)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Komprimiert eine Datenbank durch Sicherung und Rücksicherung über den Firebird-Server.
    ''' Rückgabe "-----" bei Erfolg, sonst der Fehlertext.
    ''' </summary>
    Public Function FBCompact(Quelldatei As String, Zieldatei As String) As String
        ' A new GUID per call gives each compaction its own backup file in the temp folder;
        ' Finally removes it whatever the outcome.
        Dim Sicherung As String = Path.Combine(Path.GetTempPath, "SynoNor_" & Guid.NewGuid.ToString("N") & ".fbk")
        Try
            Dim csb As New FbConnectionStringBuilder(FBcsb.ToString)
            ' In a single-line If, both statements after Then belong to the condition, so both
            ' paths are converted only where "/" is the separator.
            If Path.DirectorySeparatorChar = "/"c Then Quelldatei = Quelldatei.Replace("\", "/") : Zieldatei = Zieldatei.Replace("\", "/")
            ' Closing the supplier connection and clearing the pools leaves no pooled connection
            ' of this process attached to the files while they are backed up and replaced.
            If Not IsNothing(FB_CON_LieferantTabelle) Then FB_CON_LieferantTabelle.Close()
            FbConnection.ClearAllPools()
            csb.Database = Quelldatei
            ' Verbose: Execute liest die Ausgabe des Dienstes und kehrt erst zurück, wenn er fertig ist.
            Dim Backup As New FbBackup(csb.ToString) With {.Verbose = True}
            Backup.BackupFiles.Add(New FbBackupFile(Sicherung))
            Backup.Execute()
            csb.Database = Zieldatei
            ' Replace lets the restore overwrite an existing target. Source and target may be the
            ' same path, which compacts a database in place.
            Dim Restore As New FbRestore(csb.ToString) With {.Options = FbRestoreFlags.Replace, .Verbose = True}
            Restore.BackupFiles.Add(New FbBackupFile(Sicherung))
            Restore.Execute()
            Return "-----"
        Catch ex As Exception
            Protokoll.WriteErrorEntry("FBCompact " & Quelldatei & ": " & ex.Message)
            Return ex.Message
        Finally
            Try
                ' Errors here are swallowed so that they cannot replace the result already
                ' returned.
                File.Delete(Sicherung)
            Catch
            End Try
        End Try
    End Function

End Module
