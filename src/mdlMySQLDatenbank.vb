' Wraps a single shared MySQL connection for the rest of the program: GetMySQLZugangsdaten builds
' the connection settings, MySQLConnectToDatabase opens MySQLVerbindung (optionally after building
' an SSH tunnel) and adjusts the session, and MySQLVerbindung_Trennen closes it again. In between,
' the scalar, non-query, parameterised, DataSet and schema helpers all run their commands on
' MySQLVerbindung and share MySQLDataset, the MySQLDataAdapter slots, Meldung and
' MYSQL_LastInsertedId. Most helpers serialise themselves through MYSQL_EXECUTE: they wait in 10
' ms steps while it is True, set it, and reset it when they finish. When a command fails, they
' call Mysql_CheckTableState (a second time if the first returns False) and rerun the command,
' giving up after a bounded number of attempts with a neutral value such as 0, an empty string or
' 01.01.1901.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Security.Cryptography
Imports System.IO
Imports System.Data.OleDb
Imports System.Text
Imports LumenWorks.Framework.IO.Csv

Module mdlMySQLDatenbank

    ''' <summary>
    ''' Shared result store for MySQLFillDataset and its callers: each fill removes any DataTable
    ''' with the target name and then fills a new one, so a table name holds only the latest query
    ''' result. Helpers here use the names CharacterSet, ALLEFELDER, VARIABLE and SHOWTABLES, so a
    ''' caller using one of these names has its table overwritten by the next helper call.
    ''' </summary>
    Public MySQLDataset As New DataSet

    ''' <summary>
    ''' Hier wird das Verbindungs-Objekt zur MySQL Datenbank eingerichtet.
    ''' </summary>
    Public MySQLVerbindung As MySqlConnection
    Public MySQLCmd As MySqlCommand
    Public Mysqlcsb As MySqlConnectionStringBuilder
    ''' <summary>
    ''' Reader used by MySQLFetchArray; that function closes it before returning, so the next
    ''' command on MySQLVerbindung does not meet a reader left open.
    ''' </summary>
    Public MySQLZeilenReader As MySqlDataReader
    ''' <summary>
    ''' Adapter slot used by MySQLCheckVariable. The MySQLDataAdapter array holds indexes 0 to 1000;
    ''' MySQLFillDataset stores its adapter under the caller's number and MySQLDatasetSaveChanges
    ''' writes back through the adapter under the same number. Within this module, slots 10, 950,
    ''' 990 and 996 are in use.
    ''' </summary>
    Public Const MySQLDataAdapter_Variablen = 950
    ''' <summary>
    ''' Refilling a slot disposes and replaces the adapter stored there, so pending edits for that
    ''' slot have to be saved through MySQLDatasetSaveChanges before the number is reused.
    ''' </summary>
    Public MySQLDataAdapter(1000) As MySqlDataAdapter

    Public PLinkProzess As Process

    ''' <summary>
    ''' NUR nach einem direkten Aufruf eines Inserts die LastInsertedID. Übersteht auch eine Thread Änderung
    ''' </summary>
    Public MYSQL_LastInsertedId As Long = 0
    Public SSHTunnelSteht As String = ""
    ''' <summary>
    ''' Set to "NEIN" at the start of MySQLConnectToDatabase and to "JA" once Open succeeds; these
    ''' two strings are the only values assigned here.
    ''' </summary>
    Public MySQLVerbindungSteht As String = ""

    ''' <summary>
    ''' Loaded by GetMySQLZugangsdaten from the program parameters; MySQLConnectToDatabase clamps
    ''' both to 1..10 before using them as the number of connect attempts and the pause in seconds
    ''' between attempts.
    ''' </summary>
    Public MySQLRetryConnectAttempt As Integer = 1
    Public MySQLRetryConnectWaitTimeInSeconds As Integer = 5


    ''' <summary>
    ''' Meldet, ob ein Fehler vorhanden ist, wenn der sql_mode: only_full_group_by gesetzt ist
    ''' </summary>
    Public MySQL_Incompatible_SQL_MODE As Boolean = False

    ''' <summary>
    ''' Gate that serialises the command helpers on the one shared connection: each waits in 10 ms
    ''' sleeps while it is True, sets it, and resets it when done. Most helpers wait without limit,
    ''' so a helper that called another one while holding the gate would never continue;
    ''' MySQL_UpdateOrInsert_Hash therefore passes ForceExecute to MySQLExecuteQueryWithParameter.
    ''' Wrappers such as MySQLFieldExists or MySQLGetFieldnames call the helpers without taking the
    ''' gate themselves.
    ''' </summary>
    Public MYSQL_EXECUTE As Boolean = False
    Public MYSQL_FILL As Boolean = False
    Public MySQL_CheckTableState_InBearbeitung As Boolean = False

    '''<summary>
    ''' Stellt die Daten für die SSH Verbindung bereit
    ''' </summary>    
    Public Function GetSSHTunneldaten() As Chilkat_SSHTunnel_Struktur
        Dim mySSHT As Chilkat_SSHTunnel_Struktur
        Dim rsslocalport As String

        ' The program name picks one of two parameter-name sets. The four listed programs read
        ' SSHHOSTNAME, SSHUSERID and related names and take the local port from MySQLPort as
        ' stored; every other program reads the SSHTunnel* names.
        Select Case mdlVerschlüsselung.CSProgrammName
            Case "SCSWFLEX", "SYNONOR", "SHOPCONNECTOXID", "SHOPCONNECTPRESTA"
                mySSHT.SSHTunnelHost = FBGetProgrammParameter("SSHHOSTNAME", FBProgramParameterType.STRING, "APPPARAMETER", Nothing).ToString
                mySSHT.SSHTunnelUsername = FBGetProgrammParameter("SSHUSERID", FBProgramParameterType.STRING, "APPPARAMETER", Nothing).ToString
                mySSHT.SSHTunnelPassword = FBGetProgrammParameter("SSHPassword", FBProgramParameterType.PASSWORD, "APPPARAMETER", Nothing).ToString
                mySSHT.SSHTunnelListenIP = FBGetProgrammParameter("SSHListenIP", FBProgramParameterType.STRING, "APPPARAMETER", Nothing).ToString
                mySSHT.SSHTunnelPort = FBGetProgrammParameter("SSHPort", FBProgramParameterType.STRING, "APPPARAMETER", Nothing)
                mySSHT.SSHTunnelRemotePort = FBGetProgrammParameter("SSHHostPort", FBProgramParameterType.STRING, "APPPARAMETER", Nothing)
                mySSHT.SSHTunnelLocalPort = FBGetProgrammParameter("MySQLPort", FBProgramParameterType.STRING, "APPPARAMETER", Nothing)
            Case Else
                mySSHT.SSHTunnelHost = FBGetProgrammParameter("SSHTunnelHost", FBProgramParameterType.STRING, "APPPARAMETER", Nothing).ToString
                mySSHT.SSHTunnelUsername = FBGetProgrammParameter("SSHTunnelUserName", FBProgramParameterType.STRING, "APPPARAMETER", Nothing).ToString
                mySSHT.SSHTunnelPassword = FBGetProgrammParameter("SSHTunnelPassword", FBProgramParameterType.PASSWORD, "APPPARAMETER", Nothing).ToString
                mySSHT.SSHTunnelListenIP = FBGetProgrammParameter("SSHTunnelListenIP", FBProgramParameterType.STRING, "APPPARAMETER", Nothing).ToString
                mySSHT.SSHTunnelRemotePort = FBGetProgrammParameter("SSHTunnelRemotePort", FBProgramParameterType.STRING, "APPPARAMETER", Nothing).ToString
                mySSHT.SSHTunnelPort = FBGetProgrammParameter("SSHTunnelPort", FBProgramParameterType.STRING, "APPPARAMETER", Nothing).ToString

                ' Only in the second branch is an empty MySQLPort parameter replaced by 3306.
                rsslocalport = FBGetProgrammParameter("MySQLPort", FBProgramParameterType.STRING, "APPPARAMETER", Nothing).ToString
                If rsslocalport = "" Then rsslocalport = "3306"
                mySSHT.SSHTunnelLocalPort = rsslocalport

        End Select

        Return mySSHT
    End Function


    ''' <summary>
    ''' Mit einer Verbindung zur MySQL Datenbank wird eine Variable zurückgegeben die eine Fehlermeldung enthält
    ''' </summary>
    Public Function MySQLConnectToDatabase(Mysqlcsb As MySqlConnectionStringBuilder, Optional UseSSH As Boolean = False) As String
        ' Returns an empty string when the connection is open and no SSH error occurred; otherwise
        ' the text of the last failure, with any SSH error placed in front. The same text is left
        ' in the shared Meldung. The caller's builder is changed in place (zero dates, user
        ' variables, command timeout 300 s, no pooling), so that object keeps these settings
        ' afterwards.
        Dim SSHFehler As String = ""
        Dim Ping As Boolean
        Dim SQL_Modus As String = ""

        ' Meldung and MySQLVerbindungSteht are reset first so a failure below is never mixed with
        ' a message or state left from an earlier call.
        Meldung = ""
        MySQLVerbindungSteht = "NEIN"

        ' A failed tunnel is logged and remembered but does not stop the attempt: the MySQL
        ' connection is still tried, and the SSH text is prepended to the result at the end.
        If UseSSH Then
            'Variablen für Chilkat sammeln
            Dim mySSHT As Chilkat_SSHTunnel_Struktur
            mySSHT = mdlMySQLDatenbank.GetSSHTunneldaten
            'SSH Verbindung aufbauen
            Meldung = ChilkatSSHTunnel_Verbindung_Aufbauen(False, mySSHT)
            If Meldung <> "" Then
                Protokoll.WriteErrorEntry("MySQLConnectToDatabase: " & Meldung)
                SSHFehler = "SSHFehler: " & Meldung & vbNewLine
            End If
        End If

        'Es wird versucht die Verbindung zur MySQL Datenbank wiederherzustellen...
        If MySQLRetryConnectAttempt < 1 Then
            ' Both retry settings come straight from program parameters and are clamped to 1..10;
            ' for example an attempt count of 0 becomes 1 and a wait of 30 seconds becomes 10, so
            ' the worst case is 10 attempts with 9 pauses of 10 s each.
            MySQLRetryConnectAttempt = 1
        End If
        If MySQLRetryConnectAttempt > 10 Then
            MySQLRetryConnectAttempt = 10
        End If

        If MySQLRetryConnectWaitTimeInSeconds < 1 Then
            MySQLRetryConnectWaitTimeInSeconds = 1
        End If
        If MySQLRetryConnectWaitTimeInSeconds > 10 Then
            MySQLRetryConnectWaitTimeInSeconds = 10
        End If

        ' Zero dates are allowed so rows holding all-zero date values can be read without an
        ' exception. With pooling off, every Open below creates a new physical connection, so each
        ' retry dials the server again.
        Mysqlcsb.AllowZeroDateTime = True
        Mysqlcsb.DefaultCommandTimeout = 300
        Mysqlcsb.AllowUserVariables = True
        Mysqlcsb.Pooling = False

        ' Each pass creates a new MySqlConnection and assigns it to MySQLVerbindung; a successful
        ' Open sets the state to JA, clears Meldung and leaves the loop. A failure builds the
        ' message for that attempt, distinguishing the first attempt from later ones by its
        ' wording.
        For I As Integer = 1 To MySQLRetryConnectAttempt
            Try
                MySQLVerbindung = New MySqlConnection(Mysqlcsb.ToString)
                MySQLVerbindung.Open()
                MySQLVerbindungSteht = "JA"
                'Wenn Erfolg, dann schließe die Schleife, bei Fehlversuch wird auf Exception gesprungen und es wird weitergezählt
                Meldung = ""
                Exit For
            Catch ex As SystemException
                If I = 1 Then
                    Meldung = "Beim Versuch, eine Verbindung zur MySQL Datenbank herzustellen, ist ein Fehler aufgetreten: " & vbNewLine &
                       vbNewLine & ex.Message & vbNewLine &
                       vbNewLine & "Prüfen Sie die MYSQL Einstellungen und ob die Internetverbindung funktioniert - beispielsweise durch Aufruf von www.google.de mit Ihrem Internet-Browser."
                Else
                    Meldung = "Auch beim " & I.ToString & ". Versuch, eine Verbindung zur MySQL Datenbank herzustellen, ist ein Fehler aufgetreten: " & vbNewLine &
                      vbNewLine & ex.Message & vbNewLine &
                      vbNewLine & "Prüfen Sie die MYSQL Einstellungen und ob die Internetverbindung funktioniert - beispielsweise durch Aufruf von www.google.de mit Ihrem Internet-Browser."
                End If
                ' The hint about the SSH remote port or DNS is added only when the driver's
                ' message contains this stream-read text.
                If Meldung.Contains("Reading from the stream has failed") Then
                    Meldung &= vbNewLine & vbNewLine
                    Meldung &= "Diese Meldung deutet darauf hin, dass der SSH Remote Port (typischerweise 3306) falsch ist oder es ein DNS Problem gibt den Host aufzulösen."
                End If
                ' Between attempts the thread sleeps; after the last attempt there is no pause,
                ' and instead a 250 ms ping of the server host is tried and its outcome appended,
                ' so the final message ends with either the ping-failed or the ping-worked note.
                If I < MySQLRetryConnectAttempt Then
                    Try
                        System.Threading.Thread.Sleep((MySQLRetryConnectWaitTimeInSeconds * 1000))
                    Catch ex1 As Exception
                    End Try
                Else
                    Try
                        Ping = My.Computer.Network.Ping(Mysqlcsb.Server, 250)
                    Catch ex2 As Exception
                        Ping = False
                    End Try
                    If Ping = False Then
                        Meldung = Meldung & " - Ping klappte auch nicht."
                    Else
                        Meldung = Meldung & " - Ping hat funktioniert."
                    End If
                End If
                Try
                    Protokoll.WriteErrorEntry(GetCallingProcedure() & " - " & Meldung)
                Catch ex3 As Exception

                End Try
            End Try
        Next
        ' Session setup runs only after a successful open. It uses MySQLGetStringVALUE and
        ' MySQLExecuteSQLNonQuery, which take MYSQL_EXECUTE themselves, so this function must not
        ' hold that flag while connecting.
        If MySQLVerbindungSteht = "JA" Then
            SQL_Modus = MySQLGetStringVALUE("SELECT @@Session.sql_mode;")
            ' ONLY_FULL_GROUP_BY is removed from the session mode so that statements this mode
            ' rejects can run. Example: "ONLY_FULL_GROUP_BY,STRICT_TRANS_TABLES" becomes
            ' ",STRICT_TRANS_TABLES" after Replace and Trim, and the leading comma is cut to give
            ' "STRICT_TRANS_TABLES"; a trailing comma left by removing the last entry is cut the
            ' same way.
            If SQL_Modus.Contains("ONLY_FULL_GROUP_BY") Then
                SQL_Modus = Replace(SQL_Modus, "ONLY_FULL_GROUP_BY", "").Trim
                If SQL_Modus.StartsWith(",") And SQL_Modus.Length > 1 Then
                    SQL_Modus = Mid(SQL_Modus, 2)
                End If
                If SQL_Modus.EndsWith(",") Then
                    SQL_Modus = Left(SQL_Modus, Len(SQL_Modus) - 1)
                End If
                MySQLExecuteSQLNonQuery("Set session sql_mode = '" & SQL_Modus & "';")
                Protokoll.WriteEntry("Für diese Session wurde der SQL_Mode geändert. 'only_full_group_by' ist nicht mehr enthalten.", 999)
            End If
            ' Session-level timeouts in seconds; they are set again on every successful connect
            ' and do not touch the server's global values.
            MySQLExecuteSQLNonQuery("Set session interactive_timeout = 300;") 'diese Zeit gibt der Client vor, wann er die Verbindung trennt
            Protokoll.WriteEntry("Für diese Session wurde der interactive_timeout auf 300 gesetzt.", 999)
            MySQLExecuteSQLNonQuery("Set session Wait_Timeout = 1000;") 'diese Zeit gibt der Client vor, wann er die Verbindung trennt
            Protokoll.WriteEntry("Für diese Session wurde der wait_timeout auf 1000 gesetzt.", 999)
        End If

        'ggf. Fehler anfügen
        If SSHFehler <> "" Then
            ' SSH and MySQL errors can both be present, and the SSH part always comes first. When
            ' only the tunnel failed but MySQL still connected, the result is the SSH text alone,
            ' so a non-empty result does not by itself mean there is no connection;
            ' MySQLVerbindungSteht tells which case applies.
            If Meldung = "" Then
                Meldung = SSHFehler
            Else
                Meldung = SSHFehler & vbNewLine & Meldung
            End If
        End If
        Return Meldung
    End Function

    Public Function MySQLGetRecordcount(Tabellenname As String, Optional WHEREKlausel As String = "") As Integer
        ' Counts rows of Tabellenname, or runs WHEREKlausel as the complete statement when it
        ' starts with SELECT (the table name is then not used). Otherwise the clause is appended
        ' after the table, a trailing semicolon stripped and one added: ("kunden", "WHERE
        ' aktiv=1;") gives "SELECT COUNT(*) AS ANZ FROM  `kunden` WHERE aktiv=1;". The scalar goes
        ' through IntegerNotDBNull with 0 as fallback.
        Dim SQLCommandText As String
        Dim mysqlkommando As MySqlCommand
        Dim AnzZahl As Integer = 0
        Dim Versuch As Integer = 0

        ' Wait for the shared gate and take it; every path below, including GoTo Ende, passes the
        ' reset at the end.
        While MYSQL_EXECUTE
            Threading.Thread.Sleep(10)
        End While
        MYSQL_EXECUTE = True

        If WHEREKlausel <> "" Then
            WHEREKlausel = Trim(WHEREKlausel)
            If WHEREKlausel.ToUpper.StartsWith("SELECT") Then
                SQLCommandText = WHEREKlausel
            Else
                If Right(WHEREKlausel, 1) = ";" Then
                    WHEREKlausel = Left(WHEREKlausel, Len(WHEREKlausel) - 1)
                End If
                SQLCommandText = "SELECT COUNT(*) AS ANZ FROM  `" & Tabellenname & "` " & WHEREKlausel & ";"
            End If
        Else
            SQLCommandText = "SELECT COUNT(*) AS ANZ FROM `" & Tabellenname & "`;"
        End If

Wieder:
        mysqlkommando = New MySqlCommand(SQLCommandText, MySQLVerbindung)
        Try
            AnzZahl = IntegerNotDBNull(mysqlkommando.ExecuteScalar, 0)
            Versuch = 0
        Catch ex As Exception
            ' Only lost-connection and fatal-error messages count as a retry here; any other error
            ' logs the statement and returns 0 without a second run. -1 is only a marker while
            ' retrying and is replaced by 0 when the attempts run out.
            If (ex.Message.ToLower.Contains("connection must be valid and open")) Or (ex.Message.ToLower.Contains("fatal error")) Then
                Versuch += 1
                AnzZahl = -1
                Protokoll.WriteEntry("MySQLGetRecordcount: Die MySQL Verbindung ist getrennt - es wird versucht diese wieder aufzubauen.", 999)
            Else
                Protokoll.WriteErrorEntry("MySQLGetRecordcount: " & GetCallingProcedure() & " - " & ex.Message & " - " & SQLCommandText)
                AnzZahl = 0
            End If
        End Try
        ' Up to four reconnect-and-retry rounds follow the first failure, five executions in
        ' total. Mysql_CheckTableState gets a second call before giving up; if both return False
        ' the count is 0 and the loop ends.
        If Versuch > 0 And Versuch < 5 Then
            'Mysql Verbindung wieder aufbauen.
            If Mysql_CheckTableState() = False Then
                If Mysql_CheckTableState() = False Then
                    Meldung = "Fataler Fehler - die Mysql Verbindung ist gestört - hier wird abgebrochen."
                    Meldung = Meldung & "MYSQLGetRecordCount - " & SQLCommandText
                    Protokoll.WriteErrorEntry(Meldung)
                    AnzZahl = 0
                    GoTo Ende
                End If
            End If
            GoTo Wieder
        End If
        If Versuch > 0 Then AnzZahl = 0

Ende:
        Try
            If IsNothing(mysqlkommando) = False Then mysqlkommando.Dispose()
        Catch ex2 As Exception

        End Try
        MYSQL_EXECUTE = False
        Return AnzZahl
    End Function
    ''' <summary>
    ''' Leert die Werte einer Mysql Tabelle
    ''' </summary>
    Public Function MySQLDeleteTableContent(Tabellenname As String) As Boolean
        'Delete alle Werte aus der Tabelle.
        If MySQLExecuteSQLNonQuery("DELETE FROM `" & Tabellenname & "`;") = True Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function MySQLCreateTable() As Boolean
        Return True
    End Function
    ''' <summary>
    ''' Column types accepted by MySQLCreateTableField, which appends each member's name as the type
    ''' keyword; bracketed members escape VB keywords such as Integer and Date. Only VARCHAR
    ''' receives a length there, taken from Feldgroesse.
    ''' </summary>
    Public Enum MySQLFeldtypen
        TINYINT
        SMALLINT
        MEDIUMINT
        [INTEGER]
        BIGINT
        FLOAT
        [DOUBLE]
        [DECIMAL]
        [DATE]
        DATETIME
        TIMESTAMP
        TIME
        YEAR
        [CHAR]
        VARCHAR
        TINYBLOB
        BLOB
        MEDIUMBLOB
        LONGBLOB
        TINYTEXT
        TEXT
        MEDIUMTEXT
        LONGTEXT
        [ENUM]
        [SET]
        BINARY
        VARBINARY
        BIT
        [BOOLEAN]
        GEOMETRY
        POINT
        LINESTRING
        POLYGON
        MULTIPOINT
        MULTILINESTRING
        MULTIPOLYGON
        GEOMETRYCOLLECTION
    End Enum

    ''' <summary>
    ''' Erstellt ein Feld in der MySQL Tabelle, sofern das Feld noch nicht existiert.
    ''' </summary>
    Public Function MySQLCreateTableField(Tabellenname As String, Tabellenfeld As String, Feldtyp As MySQLFeldtypen, mitIndex As Boolean,
                                          Optional Null_erlaubt As Boolean = True, Optional Feldgroesse As Integer = 0, Optional Unique As Boolean = False, Optional ConvertToLower As Boolean = True) As Boolean
        ' Returns True at once when the column already exists, without comparing its type, so
        ' calling again with a different type changes nothing. Otherwise one ALTER TABLE ... ADD
        ' is sent and its success returned. With ConvertToLower (the default) table and column
        ' names are lower-cased. Example: ("Artikel", "Name", VARCHAR, False, Feldgroesse:=100)
        ' builds "ALTER TABLE artikel ADD name VARCHAR(100) ;".
        Dim MySQLFeldanfügenBefehl As String

        'Prüfen ob das Feld in der Datenbank schon existiert
        If MySQLFieldExists(Tabellenname, Tabellenfeld) = True Then
            Return True
        End If

        If ConvertToLower Then
            MySQLFeldanfügenBefehl = "ALTER TABLE " & LCase(Tabellenname) & " ADD " & LCase(Tabellenfeld) & " "
        Else
            MySQLFeldanfügenBefehl = "ALTER TABLE " & Tabellenname & " ADD " & Tabellenfeld & " "
        End If

        'wenn nicht, dann muss es im folgenden hinzugefügt werden

        'Typ setzen
        Select Case Feldtyp
            Case MySQLFeldtypen.BIGINT
                MySQLFeldanfügenBefehl &= "BIGINT"
            Case MySQLFeldtypen.BINARY
                MySQLFeldanfügenBefehl &= "BINARY"
            Case MySQLFeldtypen.BIT
                MySQLFeldanfügenBefehl &= "BIT"
            Case MySQLFeldtypen.BLOB
                MySQLFeldanfügenBefehl &= "BLOB"
            Case MySQLFeldtypen.BOOLEAN
                MySQLFeldanfügenBefehl &= "BOOLEAN"
            Case MySQLFeldtypen.CHAR
                MySQLFeldanfügenBefehl &= "CHAR"
            Case MySQLFeldtypen.DATE
                MySQLFeldanfügenBefehl &= "DATE"
            Case MySQLFeldtypen.DATETIME
                MySQLFeldanfügenBefehl &= "DATETIME"
            Case MySQLFeldtypen.DECIMAL
                MySQLFeldanfügenBefehl &= "DECIMAL"
            Case MySQLFeldtypen.DOUBLE
                MySQLFeldanfügenBefehl &= "DOUBLE "
            Case MySQLFeldtypen.ENUM
                MySQLFeldanfügenBefehl &= "ENUM"
            Case MySQLFeldtypen.FLOAT
                MySQLFeldanfügenBefehl &= "FLOAT"
            Case MySQLFeldtypen.GEOMETRY
                MySQLFeldanfügenBefehl &= "GEOMETRY"
            Case MySQLFeldtypen.GEOMETRYCOLLECTION
                MySQLFeldanfügenBefehl &= "GEOMETRYCOLLECTION"
            Case MySQLFeldtypen.INTEGER
                MySQLFeldanfügenBefehl &= "INTEGER"
            Case MySQLFeldtypen.LINESTRING
                MySQLFeldanfügenBefehl &= "LINESTRING"
            Case MySQLFeldtypen.LONGBLOB
                MySQLFeldanfügenBefehl &= "LONGBLOB"
            Case MySQLFeldtypen.LONGTEXT
                MySQLFeldanfügenBefehl &= "LONGTEXT"
            Case MySQLFeldtypen.MEDIUMBLOB
                MySQLFeldanfügenBefehl &= "MEDIUMBLOB"
            Case MySQLFeldtypen.MEDIUMINT
                MySQLFeldanfügenBefehl &= "MEDIUMINT"
            Case MySQLFeldtypen.MEDIUMTEXT
                MySQLFeldanfügenBefehl &= "MEDIUMTEXT"
            Case MySQLFeldtypen.MULTILINESTRING
                MySQLFeldanfügenBefehl &= "MULTILINESTRING"
            Case MySQLFeldtypen.MULTIPOINT
                MySQLFeldanfügenBefehl &= "MULTIPOINT"
            Case MySQLFeldtypen.MULTIPOLYGON
                MySQLFeldanfügenBefehl &= "MULTIPOLYGON"
            Case MySQLFeldtypen.POINT
                MySQLFeldanfügenBefehl &= "POINT"
            Case MySQLFeldtypen.POLYGON
                MySQLFeldanfügenBefehl &= "POLYGON"
            Case MySQLFeldtypen.SET
                MySQLFeldanfügenBefehl &= "SET"
            Case MySQLFeldtypen.SMALLINT
                MySQLFeldanfügenBefehl &= "SMALLINT"
            Case MySQLFeldtypen.TEXT
                MySQLFeldanfügenBefehl &= "TEXT"
            Case MySQLFeldtypen.TIME
                MySQLFeldanfügenBefehl &= "TIME"
            Case MySQLFeldtypen.TIMESTAMP
                MySQLFeldanfügenBefehl &= "TIMESTAMP"
            Case MySQLFeldtypen.TINYBLOB
                MySQLFeldanfügenBefehl &= "TINYBLOB"
            Case MySQLFeldtypen.TINYINT
                MySQLFeldanfügenBefehl &= "TINYINT"
            Case MySQLFeldtypen.TINYTEXT
                MySQLFeldanfügenBefehl &= "TINYTEXT"
            Case MySQLFeldtypen.VARBINARY
                MySQLFeldanfügenBefehl &= "VARBINARY"
            Case MySQLFeldtypen.VARCHAR
                ' With the default Feldgroesse of 0 the text becomes VARCHAR(0), so callers
                ' creating text columns pass a size.
                MySQLFeldanfügenBefehl &= "VARCHAR(" & Feldgroesse & ")"
            Case MySQLFeldtypen.YEAR
                MySQLFeldanfügenBefehl &= "YEAR"
        End Select
        MySQLFeldanfügenBefehl &= " "

        If Null_erlaubt Then
            MySQLFeldanfügenBefehl &= ""
        End If

        'falls unique gewünscht
        If Unique Then
            MySQLFeldanfügenBefehl &= ""
        End If

        'falls ein index gewünscht wird
        If mitIndex Then
            MySQLFeldanfügenBefehl &= ""
        End If

        'Befehlszeile mit dem ; abschließen
        MySQLFeldanfügenBefehl &= ";"

        'Abfrage starten
        If MySQLExecuteSQLNonQuery(MySQLFeldanfügenBefehl) = True Then
            'das Feld wurde erfolgreich angelegt (neu)
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Erstellt einen Index, sofern er noch nicht existiert
    ''' </summary>
    Public Function MySQLCreateTableFieldIndex(Tabellenname As String, Tabellenfeld As String, Indexbezeichnung As String, unique As Boolean) As Boolean
        ' Returns True when an index named Indexbezeichnung already exists on the table, whatever
        ' columns it covers; otherwise it runs CREATE [UNIQUE] INDEX with the names inserted
        ' unquoted and returns whether that statement succeeded.
        Dim mySQLIndexBefehlszeile As String

        'Leerzeichen aus dem Tabellenfeld entfernen.
        Tabellenfeld = Replacestr(Tabellenfeld, " ", "")

        'Prüfen, ob ein Index schon vorhanden ist, dann muss kein neuer erzeugt werden.
        If MySQLIndexExists(Tabellenname, Indexbezeichnung) = True Then
            'Index existiert schon: 
            Return True
        End If
        If unique Then
            mySQLIndexBefehlszeile = "CREATE UNIQUE INDEX " & Indexbezeichnung & " ON " & Tabellenname & " (" & Tabellenfeld & ");"
        Else
            mySQLIndexBefehlszeile = "CREATE INDEX " & Indexbezeichnung & " ON " & Tabellenname & " (" & Tabellenfeld & ");"

        End If
        If Not MySQLExecuteSQLNonQuery(mySQLIndexBefehlszeile) Then
            'Fehler beim anlegen des Index
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Füllt ein Dataset. Es wird entweder der ganze SQL Ausdruck oder aber die einzelnen Anteile angegeben, aus denen dann der SQL-Befehl zusammengesetzt wird.
    ''' </summary>
    Public Function MySQLFillDataset(Tabellenname As String, DataAdapterNummer As Integer, Optional WhereKlausel As String = "",
                                     Optional KompletterSQL_Ausdruck As String = "", Optional DatasetTablename As String = "") As Boolean
        ' Runs either KompletterSQL_Ausdruck as given or "Select * From `Tabellenname`" plus
        ' WhereKlausel, and loads the result into MySQLDataset under DatasetTablename, or under
        ' Tabellenname when none is given. The adapter stays in
        ' MySQLDataAdapter(DataAdapterNummer) so MySQLDatasetSaveChanges can later write edits
        ' back through it. Returns True only after a successful Fill.
        Dim Versuche As Integer = 0
        Dim MysqlKommando As String
        Dim SW As New Stopwatch

        While MYSQL_EXECUTE
            Threading.Thread.Sleep(10)
        End While
        MYSQL_EXECUTE = True

        'Datasatz füllen
        If IsNothing(MySQLVerbindung) = True Then
            ' A missing or non-open connection gets one Mysql_CheckTableState call before any
            ' command is built; if that returns False the fill is abandoned with False.
            If Mysql_CheckTableState() = False Then
                Protokoll.WriteErrorEntry("MySQLFillDataset: Eine Verbindung zur MySQL Datenbank kann nicht hergestellt werden!")
                MySQLFillDataset = False
                GoTo EndeMySQLFillDataset
            End If
        End If
        If MySQLVerbindung.State <> ConnectionState.Open Then
            If Mysql_CheckTableState() = False Then
                Protokoll.WriteErrorEntry("MySQLFillDataset: Die Verbindung zur MySQL Datenbank ist nicht im Status 'open' und kann nicht hergestellt werden!")
                MySQLFillDataset = False
                GoTo EndeMySQLFillDataset
            End If
        End If

        If KompletterSQL_Ausdruck = "" Then
            MysqlKommando = "Select * From `" & Tabellenname & "`"
            If WhereKlausel <> "" Then MysqlKommando &= " " & WhereKlausel
        Else
            MysqlKommando = KompletterSQL_Ausdruck
        End If

        Dim cmd As New MySqlCommand
' Retry target: each pass builds a fresh command and adapter, so a retry after reconnecting runs
' on whatever MySQLVerbindung currently holds.
Wiederholung:
        SW.Reset()
        SW.Start()

        If IsNothing(cmd) = False Then cmd.Dispose()
        cmd = New MySqlCommand(MysqlKommando, MySQLVerbindung)
        Try
            ' The target DataTable is removed before Fill; otherwise Fill would add the new rows
            ' to the old table instead of replacing it.
            If DatasetTablename <> "" Then
                If MySQLDataset.Tables.Contains(DatasetTablename) Then MySQLDataset.Tables.Remove(DatasetTablename)
            Else
                If MySQLDataset.Tables.Contains(Tabellenname) Then MySQLDataset.Tables.Remove(Tabellenname)
            End If
        Catch ex As Exception
            Meldung = MysqlKommando & " - " & GetCallingProcedure() & " - " & ex.Message
            Protokoll.WriteErrorEntry("MYSQLFillDataset (Remove Tabelle): " & Meldung)
            MySQLFillDataset = False
            GoTo EndeMySQLFillDataset
        End Try

        ' A slot already in use has its old adapter disposed and replaced, so a later save for
        ' this slot goes through the adapter built on this command.
        If IsNothing(MySQLDataAdapter(DataAdapterNummer)) Then
            MySQLDataAdapter(DataAdapterNummer) = New MySqlDataAdapter(cmd)
        Else
            MySQLDataAdapter(DataAdapterNummer).Dispose()
            MySQLDataAdapter(DataAdapterNummer) = New MySqlDataAdapter(cmd)
        End If
        Try
            If DatasetTablename <> "" Then
                MySQLDataAdapter(DataAdapterNummer).Fill(MySQLDataset, DatasetTablename)
            Else
                MySQLDataAdapter(DataAdapterNummer).Fill(MySQLDataset, Tabellenname)
            End If
            Versuche = 0
            'Ende der Schleife durch Erfolg
            MySQLFillDataset = True
        Catch ex As Exception
            Meldung = MysqlKommando & " - " & GetCallingProcedure() & " - " & ex.Message & vbNewLine & ex.StackTrace
            Versuche += 1
            ' Every Fill error counts as an attempt and is retried; the message only decides the
            ' log level, with lost-connection, fatal-error and open-reader texts logged as
            ' ordinary entries and anything else as an error. The only_full_group_by text
            ' additionally raises MySQL_Incompatible_SQL_MODE.
            If (ex.Message.ToLower.Contains("connection must be valid and open")) Or
                    (ex.Message.ToLower.Contains("fatal error")) Or
                    (ex.Message.ToLower.Contains("already an open datareader")) Then
                Protokoll.WriteEntry("Die MySQL Verbindung ist getrennt..." & Meldung, 999)
            Else
                Protokoll.WriteErrorEntry("MYSQLFillDataset (Fill): " & Meldung)
            End If
            If Meldung.ToLower.Contains("this is incompatible with sql_mode=only_full_group_by") Then
                MySQL_Incompatible_SQL_MODE = True
            End If
            MySQLFillDataset = False
        End Try
        ' Four retries follow the first failure, five fills in total; each retry first calls
        ' Mysql_CheckTableState, twice if needed, and stops with False when both calls fail.
        If Versuche > 0 And Versuche < 5 Then
            'Mysql Verbindung wieder zurücksetzen und dann nochmal versuchen auszuführen
            If Mysql_CheckTableState() = False Then
                If Mysql_CheckTableState() = False Then
                    Protokoll.WriteErrorEntry("MySQLFillDataset: Fataler Fehler - die Mysql Verbindung ist gestört - hier wird abgebrochen.")
                    MySQLFillDataset = False
                    GoTo EndeMySQLFillDataset
                End If
            End If
            GoTo Wiederholung
        End If
        'Ausgang der Schleife: aber ohne Erfolg:
        If Versuche > 0 Then
            Protokoll.WriteErrorEntry("MySQLFillDataset: " & MysqlKommando & vbNewLine & "Auch nach dem 5. Versuch konnte der Befehl nicht ausgeführt werden.")
            MySQLFillDataset = False
        Else
            ' After a successful fill, Int16 columns whose default is DBNull get False as default,
            ' so rows added to the table in memory start with a value. This pass looks the table
            ' up by Tabellenname, so a fill stored under a different DatasetTablename is not
            ' adjusted.
            Try
                If IsNothing(MySQLDataset.Tables(Tabellenname)) = False Then
                    For I As Integer = 0 To MySQLDataset.Tables(Tabellenname).Columns.Count - 1
                        If MySQLDataset.Tables(Tabellenname).Columns(I).DataType.ToString = "System.Int16" Then
                            If MySQLDataset.Tables(Tabellenname).Columns(I).DefaultValue Is DBNull.Value Then
                                MySQLDataset.Tables(Tabellenname).Columns(I).DefaultValue = False
                            End If
                        End If
                    Next
                End If
            Catch ex As Exception

            End Try

        End If

EndeMySQLFillDataset:
        Try
            If IsNothing(cmd) = False Then cmd.Dispose()
        Catch ex As Exception
        End Try
        MYSQL_EXECUTE = False
    End Function

    ''' <summary>
    ''' Stellt bei einem geänderten Dataset die Änderungen an der Verbindung her
    ''' </summary>
    Public Sub MySQLDatasetSaveChanges(Tabellenname As String, MysqlDataNummer As Integer)
        ' Writes pending changes of MySQLDataset back through the adapter stored under
        ' MysqlDataNummer, so that slot must have been filled by MySQLFillDataset for the same
        ' table name. The MySqlCommandBuilder derives INSERT, UPDATE and DELETE statements from
        ' that adapter's SELECT, which for updates and deletes needs a primary or unique key in
        ' the selected table. The connection is checked, twice if needed, before anything is sent.
        While MYSQL_EXECUTE
            Threading.Thread.Sleep(10)
        End While
        MYSQL_EXECUTE = True
        If Mysql_CheckTableState() = False Then
            If Mysql_CheckTableState() = False Then
                Protokoll.WriteErrorEntry("Fataler Fehler - die Mysql Verbindung ist gestört - hier wird abgebrochen.")
                GoTo EndeMYSQLDatasetSaveChanges
            End If
        End If

        'Daten zum MYSQL Server senden
        MySQLDataset.GetChanges()
        ' HasChanges covers every table in MySQLDataset, while Update sends only rows of
        ' Tabellenname. An Update error is logged and also shown to the user in a message box.
        If MySQLDataset.HasChanges Then
            Dim cmBuilder As New MySqlCommandBuilder(MySQLDataAdapter(MysqlDataNummer))

            Try
                MySQLDataAdapter(MysqlDataNummer).Update(MySQLDataset, Tabellenname)
            Catch ex As SystemException
                Meldung = ex.Message
                Protokoll.WriteErrorEntry("MysqlDatasetSaveChanges: " & GetCallingProcedure() & " - " & ex.Message)
                System.Windows.Forms.MessageBox.Show(Meldung)
            End Try
            Try
                cmBuilder.Dispose()
            Catch ex As Exception

            End Try
        End If
EndeMYSQLDatasetSaveChanges:
        MYSQL_EXECUTE = False
    End Sub

    ''' <summary>
    ''' Returns MAX(Tabellenfeld) of the table, optionally filtered by Where, with ReturnonError
    ''' passed to LongNotDBNull as the fallback for the NULL that MAX yields when no row matches.
    ''' Failures that use up the retries return 0, not ReturnonError.
    ''' </summary>
    Public Function MySQLGetMaxNummer(Tabellenname As String, Tabellenfeld As String, Optional Where As String = "", Optional ReturnonError As Long = 1) As Long
        Dim MXAbfrage As String
        Dim MXNr As Long = 0
        Dim MaxKommando As MySqlCommand
        Dim Versuche As Integer = 0
        While MYSQL_EXECUTE
            Threading.Thread.Sleep(10)
        End While
        MYSQL_EXECUTE = True
        'Datasatz füllen
        If IsNothing(MySQLVerbindung) = True Then
            If Mysql_CheckTableState() = False Then
                Protokoll.WriteErrorEntry("MySQLGetMaxNummer: Eine Verbindung zur MySQL Datenbank kann nicht hergestellt werden!")
                GoTo EndeMySQLGetMaxNummer
            End If
        End If
        If MySQLVerbindung.State <> ConnectionState.Open Then
            If Mysql_CheckTableState() = False Then
                Protokoll.WriteErrorEntry("MySQLGetMaxNummer: Die Verbindung zur MySQL Datenbank ist nicht im Status 'open' und kann nicht hergestellt werden!")
                GoTo EndeMySQLGetMaxNummer
            End If
        End If

        ' Example: ("artikel", "nr", "WHERE lager=1") gives "select max(artikel.nr) from `artikel`
        ' WHERE lager=1;"; a semicolon is added only when the text does not already end with one.
        MXAbfrage = "select max(" & Tabellenname & "." & Tabellenfeld & ") from `" & Tabellenname & "`"
        If Where <> "" Then
            MXAbfrage = MXAbfrage & " " & Where
        End If
        If Right(MXAbfrage, 1) <> ";" Then
            MXAbfrage = MXAbfrage & ";"
        End If
        MaxKommando = New MySqlCommand()

' Every error counts once as an attempt, so a failing query runs five times before giving up; -1
' marks a lost connection only while retrying, and the final failure value is 0.
Wieder:
        If IsNothing(MaxKommando) = False Then MaxKommando.Dispose()
        MaxKommando = New MySqlCommand(MXAbfrage, MySQLVerbindung)
        Try
            MXNr = LongNotDBNull(MaxKommando.ExecuteScalar, ReturnonError)
            Versuche = 0
        Catch ex As Exception
            Meldung = MXAbfrage & " - " & GetCallingProcedure() & " - " & ex.Message & vbNewLine & ex.StackTrace
            Versuche = Versuche + 1
            If (ex.Message.ToLower.Contains("connection must be valid and open")) Or (ex.Message.ToLower.Contains("fatal error")) Then
                MXNr = -1
                Protokoll.WriteEntry("MysqlGetMaxNummer: Die MySQL Verbindung ist getrennt..." & Meldung, 999)
            Else
                MXNr = 0
                Protokoll.WriteErrorEntry("MysqlGetMaxNummer:  " & Tabellenname & ", " & Tabellenfeld & " " & Meldung)
            End If
        End Try
        If Versuche > 0 And Versuche < 5 Then
            'Mysql Verbindung wieder aufbauen.
            If Mysql_CheckTableState() = False Then
                If Mysql_CheckTableState() = False Then
                    Meldung = "Fataler Fehler - die Mysql Verbindung ist gestört - hier wird abgebrochen."
                    Meldung = Meldung & "MYSQLGetMaxNummer - " & Tabellenname & ", " & Tabellenfeld
                    Protokoll.WriteErrorEntry(Meldung)
                    MXNr = 0
                    GoTo EndeMySQLGetMaxNummer
                End If
            End If
            GoTo Wieder
        End If
        If Versuche > 0 Then MXNr = 0

EndeMySQLGetMaxNummer:
        Try
            If IsNothing(MaxKommando) = False Then MaxKommando.Dispose()
        Catch ex As Exception
        End Try
        MYSQL_EXECUTE = False
        Return MXNr
    End Function

    ''' <summary>
    ''' Runs one statement without result rows and returns True on success. It clears
    ''' MYSQL_LastInsertedId first and stores the command's LastInsertedId afterwards, so an INSERT
    ''' caller can read the new key there. CommandTimeout 0 removes the time limit for this command,
    ''' so long statements are not cut off by the 300 s default of the connection.
    ''' </summary>
    Public Function MySQLExecuteSQLNonQuery(MySQLAbfrage As String, Optional Protocol_errors As Boolean = False) As Boolean
        Dim SQLKommando As MySqlCommand
        Dim Versuche As Integer = 0

        While MYSQL_EXECUTE
            Threading.Thread.Sleep(10)
        End While
        MYSQL_EXECUTE = True

        MYSQL_LastInsertedId = 0

        'Datasatz füllen
        If IsNothing(MySQLVerbindung) = True Then
            If Mysql_CheckTableState() = False Then
                Protokoll.WriteErrorEntry("MySQLExecuteSQLNonQuery: Eine Verbindung zur MySQL Datenbank kann nicht hergestellt werden!")
                MySQLExecuteSQLNonQuery = False
                GoTo EndeMySQLExecuteSQLNonQuery
            End If
        End If
        If MySQLVerbindung.State <> ConnectionState.Open Then
            If Mysql_CheckTableState() = False Then
                Protokoll.WriteErrorEntry("MySQLExecuteSQLNonQuery: Die Verbindung zur MySQL Datenbank ist nicht im Status 'open' und kann nicht hergestellt werden!")
                MySQLExecuteSQLNonQuery = False
                GoTo EndeMySQLExecuteSQLNonQuery
            End If
        End If
        SQLKommando = New MySqlCommand()
        MySQLAbfrage = MySQLAbfrage.Trim

        ' Every plain INSERT becomes INSERT IGNORE: "insert into" has 11 characters, so Mid from
        ' position 12 keeps the rest including its leading space, e.g. "INSERT INTO t (a) VALUES
        ' (1)" becomes "insert ignore into t (a) VALUES (1)". MySQL then reports duplicate keys as
        ' warnings instead of raising an error.
        If MySQLAbfrage.ToLower.StartsWith("insert into") Then
            MySQLAbfrage = "insert ignore into" & Mid(MySQLAbfrage, 12)
        End If
Wiederholung:
        If IsNothing(SQLKommando) = False Then SQLKommando.Dispose()
        If Versuche > 0 Then
            Protokoll.WriteEntry("zum: " & Versuche.ToString & ". mal wird der Befehl nun gesendet. Verbindungsstatus: " & MySQLVerbindung.State.ToString & vbNewLine &
                                     MySQLAbfrage, 10)
        End If
        SQLKommando = New MySqlCommand(MySQLAbfrage, MySQLVerbindung)
        Try
            SQLKommando.CommandTimeout = 0
            SQLKommando.ExecuteNonQuery()
            Try
                MYSQL_LastInsertedId = SQLKommando.LastInsertedId
            Catch ex As Exception
                MYSQL_LastInsertedId = 0
            End Try
            MySQLExecuteSQLNonQuery = True
            Versuche = 0
        Catch ex As Exception
            Meldung = MySQLAbfrage & vbNewLine & GetCallingProcedure() & vbNewLine & ex.Message & vbNewLine & ex.StackTrace
            ' A syntax error cannot succeed on a retry, so it is logged and the function ends at
            ' once with False, before the attempt counter changes. Every other error counts as an
            ' attempt and is retried whatever its text; the message checks below only choose what
            ' is logged and at which level.
            If InStr(ex.Message.ToLower, "you have an error in your sql syntax;") > 0 Then
                Protokoll.WriteErrorEntry("MySQLExecuteSQLNonQuery: " & Meldung & vbNewLine &
                                "Es wird nicht weiter versucht diesen Befehl zu senden!")
                MySQLExecuteSQLNonQuery = False
                GoTo EndeMySQLExecuteSQLNonQuery
            End If
            Versuche = Versuche + 1
            ' The permission hint goes to the error log only; the statement is still retried like
            ' any other failure.
            If InStr(ex.Message.ToLower, "command denied to user") > 0 Then
                Meldung = "ACHTUNG - das Programm funktioniert nicht korrekt!" & vbNewLine
                Meldung = Meldung & "Es gab einen schwerwiegenden Fehler beim Ausführen einer SQL Query in der MySQL Datenbank." & vbNewLine
                Meldung = Meldung & MySQLAbfrage & vbNewLine
                Meldung = Meldung & "Ziemlich sicher ist die Funktion bei Ihrem Internet-Hoster für die MySQL Datenbank deaktiviert." & vbNewLine
                Meldung = Meldung & "Bitte melden Sie dem Hoster (wo Ihr Shop im Internet liegt) folgenden Fehler (command denied to user)," & vbNewLine
                Meldung = Meldung & "er wird (hoffentlich) wissen, was zu tun ist: " & vbNewLine & vbNewLine
                Meldung = Meldung & ex.Message
                Protokoll.WriteErrorEntry("MySQLExecuteSQLNonQuery: " & Meldung)
            End If
            If ex.Message.ToLower.Contains("connection must be valid and open") Then
                If Versuche < 5 Then
                    Protokoll.WriteEntry("!! MySQLExecuteSQLNonQuery: 'connection must be valid and open' Die MySQL Verbindung ist getrennt - es wird versucht diese wieder aufzubauen. (Versuch Nr: " & Versuche.ToString & ")" & vbNewLine & Meldung, 999)
                Else
                    Protokoll.WriteErrorEntry("MySQLExecuteSQLNonQuery: 'connection must be valid and open' Die MySQL Verbindung ist getrennt - es wurde bereits: " & Versuche.ToString & ". mal versucht die Verbindung wieder aufzubauen. " & vbNewLine & Meldung)
                End If
            ElseIf ex.Message.ToLower.Contains("fatal error") Then
                If Versuche < 5 Then
                    Protokoll.WriteEntry("!! MySQLExecuteSQLNonQuery: 'fatal error' Die MySQL Verbindung ist gestört - es wird versucht diese wieder aufzubauen. (Versuch Nr: " & Versuche.ToString & ")" & vbNewLine & Meldung, 999)
                Else
                    Protokoll.WriteErrorEntry("MySQLExecuteSQLNonQuery: 'fatal error' Die MySQL Verbindung ist gestört - es wurde bereits: " & Versuche.ToString & ". mal versucht die Verbindung wieder aufzubauen. " & vbNewLine & Meldung)
                End If
            Else
                If Versuche < 5 Then
                    Protokoll.WriteEntry("!! MySQLExecuteSQLNonQuery: Fehler " & Meldung, 999)
                Else
                    Protokoll.WriteErrorEntry("MySQLExecuteSQLNonQuery: Fehler " & Meldung)
                End If
            End If

            ' With Protocol_errors set, the default-value error gets an extra hint about strict
            ' mode; in both cases it is written to the error log.
            If ex.Message.ToLower.Contains("have a default value") Then
                If Protocol_errors = False Then
                    Meldung = ex.Message & vbNewLine & MySQLAbfrage
                Else
                    Meldung = ex.Message & vbNewLine & MySQLAbfrage & vbNewLine & "Wahrscheinlich ist die Variable: sql_mode mit strict_Trans_tables gesetzt - dann wird dieser Fehler erzeugt."
                End If
                Try
                    Protokoll.WriteErrorEntry("MySQLExecuteSQLNonQuery: " & Meldung)
                Catch ex1 As Exception
                    'ignorieren
                End Try
            End If

            If ex.Message.ToLower.Contains("foreign") Then
                Protokoll.WriteErrorEntry("MySQLExecuteSQLNonQuery: " & ex.Message & vbNewLine &
                                            MySQLAbfrage)
            End If

            If ex.Message.ToLower.Contains("unknown column") Then
                'Der Befehl selbst ist formal richtig - es fehlt nur ein Feld in der Datenbank
                Meldung = ex.Message & vbNewLine & MySQLAbfrage
                Protokoll.WriteErrorEntry("MySQLExecuteSQLNonQuery " & Meldung)

            End If
            MySQLExecuteSQLNonQuery = False
        End Try
        ' Example: a statement that fails every time runs five times (Versuche 1 to 4 jump back to
        ' Wiederholung, 5 falls through) and returns False; if both Mysql_CheckTableState calls
        ' fail, it stops earlier.
        If Versuche > 0 And Versuche < 5 Then
            'Mysql Verbindung wieder zurücksetzen und dann nochmal versuchen auszuführen
            If Mysql_CheckTableState() = False Then
                If Mysql_CheckTableState() = False Then
                    Protokoll.WriteErrorEntry("MySQLExecuteSQLNonQuery: Fataler Fehler - die Mysql Verbindung ist gestört - hier wird abgebrochen.")
                    MySQLExecuteSQLNonQuery = False
                    GoTo EndeMySQLExecuteSQLNonQuery
                End If
            End If
            Protokoll.WriteEntry("Es wird nun zum: " & CStr(Versuche) & ". mal versucht den Befehl nochmals zu senden.", 999)


            GoTo Wiederholung
        End If
        If Versuche > 0 Then MySQLExecuteSQLNonQuery = False
EndeMySQLExecuteSQLNonQuery:
        Try
            If IsNothing(SQLKommando) = False Then SQLKommando.Dispose()
        Catch ex As Exception
        End Try
        MYSQL_EXECUTE = False
    End Function

    ''' <summary>
    ''' Returns the first column of the first row as Long through LongNotDBNull with fallback 0.
    ''' Every error counts as an attempt, so a faulty query runs five times; -1 marks a lost
    ''' connection only while retrying, and the final failure value is 0.
    ''' </summary>
    Public Function MySQLGetIDVALUE(Abfrage As String) As Long
        Dim MysqlKommando As MySqlCommand
        Dim Wert As Long
        Dim Versuche As Integer = 0

        While MYSQL_EXECUTE
            Threading.Thread.Sleep(10)
        End While
        MYSQL_EXECUTE = True

        'Datasatz füllen
        If IsNothing(MySQLVerbindung) = True Then
            If Mysql_CheckTableState() = False Then
                Protokoll.WriteErrorEntry("MySQLGetIDVALUE: Eine Verbindung zur MySQL Datenbank kann nicht hergestellt werden!")
                Wert = 0
                GoTo EndeMySQLGetIDVALUE
            End If
        End If
        If MySQLVerbindung.State <> ConnectionState.Open Then
            If Mysql_CheckTableState() = False Then
                Protokoll.WriteErrorEntry("MySQLGetIDVALUE: Die Verbindung zur MySQL Datenbank ist nicht im Status 'open' und kann nicht hergestellt werden!")
                Wert = 0
                GoTo EndeMySQLGetIDVALUE
            End If
        End If
        MysqlKommando = New MySqlCommand()

Wiederholung:
        If IsNothing(MysqlKommando) = False Then MysqlKommando.Dispose()
        MysqlKommando = New MySqlCommand(Abfrage, MySQLVerbindung)

        Try
            Wert = LongNotDBNull(MysqlKommando.ExecuteScalar, 0)
            Versuche = 0
        Catch ex As Exception
            Meldung = Abfrage & " - " & GetCallingProcedure() & " - " & ex.Message & vbNewLine & ex.StackTrace
            Versuche = Versuche + 1
            If (ex.Message.ToLower.Contains("connection must be valid and open")) Or (ex.Message.ToLower.Contains("fatal error")) Then
                Wert = -1
                Protokoll.WriteEntry("MySQLGetIDVALUE: Die MySQL Verbindung ist getrennt..." & Meldung, 999)
            Else
                Protokoll.WriteErrorEntry("MYSQLGetIDVALUE: " & Meldung)
                Wert = 0
            End If
        End Try
        If Versuche > 0 And Versuche < 5 Then
            'Mysql Verbindung wieder aufbauen.
            If Mysql_CheckTableState() = False Then
                If Mysql_CheckTableState() = False Then
                    Meldung = "Fataler Fehler - die Mysql Verbindung ist gestört - hier wird abgebrochen."
                    Meldung = Meldung & "MYSQLGetIDVALUE - " & Abfrage
                    Protokoll.WriteErrorEntry(Meldung)
                    Wert = 0
                    GoTo EndeMySQLGetIDVALUE
                End If
            End If
            GoTo Wiederholung
        End If
        If Versuche > 0 Then Wert = 0

EndeMySQLGetIDVALUE:
        Try
            If IsNothing(MysqlKommando) = False Then MysqlKommando.Dispose()
        Catch ex As Exception
        End Try
        MYSQL_EXECUTE = False
        Return Wert
    End Function

    ''' <summary>
    ''' Returns the first value of the query as a string, with "" for NULL, no row or failure.
    ''' Unlike the other helpers, it waits for MYSQL_EXECUTE at most 200 times 10 ms (about two
    ''' seconds) and then takes the gate even if it is still set; the wait counter is reset
    ''' afterwards so it does not count as attempts.
    ''' </summary>
    Function MySQLGetStringVALUE(GetStringValueAbfrage As String) As String
        Dim StringWert As String
        Dim Versuche As Integer = 0
        Dim mysqlbefehl As MySqlCommand

        While MYSQL_EXECUTE And Versuche < 200
            Threading.Thread.Sleep(10)
            Versuche += 1
        End While

        MYSQL_EXECUTE = True
        'Datasatz füllen
        Versuche = 0
        StringWert = ""
        If IsNothing(MySQLVerbindung) = True Then
            If Mysql_CheckTableState() = False Then
                Protokoll.WriteErrorEntry("MySQLGetStringVALUE: Eine Verbindung zur MySQL Datenbank kann nicht hergestellt werden!")
                GoTo EndeMySQLGetStringVALUE
            End If
        End If
        If MySQLVerbindung.State <> ConnectionState.Open Then
            If Mysql_CheckTableState() = False Then
                Protokoll.WriteErrorEntry("MySQLGetStringVALUE: Die Verbindung zur MySQL Datenbank ist nicht im Status 'open' und kann nicht hergestellt werden!")
                GoTo EndeMySQLGetStringVALUE
            End If
        End If
        mysqlbefehl = New MySqlCommand()

Wiederholung:
        If IsNothing(mysqlbefehl) = False Then mysqlbefehl.Dispose()
        mysqlbefehl = New MySqlCommand(GetStringValueAbfrage, MySQLVerbindung)
        Try
            StringWert = StringNOTDBNull(mysqlbefehl.ExecuteScalar, "")
            Versuche = 0
        Catch ex As Exception
            Meldung = GetStringValueAbfrage & " - " & GetCallingProcedure() & " - " & ex.Message & vbNewLine & ex.StackTrace
            Versuche = Versuche + 1
            StringWert = ""
            ' Lost-connection and fatal-error messages add a second increment, so the counter goes
            ' 2, 4, 6 and stops after three executions. Other errors add one and are retried until
            ' the fifth execution.
            If (ex.Message.ToLower.Contains("connection must be valid and open")) Or (ex.Message.ToLower.Contains("fatal error")) Then
                Versuche = Versuche + 1
                Protokoll.WriteEntry("MYSQLGetStringVALUE: Die MySQL Verbindung ist getrennt - es wird versucht diese wieder aufzubauen.", 999)
            Else
                Protokoll.WriteErrorEntry("MYSQLGetStringVALUE: " & Meldung)
            End If
        End Try
        If Versuche > 0 And Versuche < 5 Then
            'Mysql Verbindung wieder aufbauen.
            If Mysql_CheckTableState() = False Then
                If Mysql_CheckTableState() = False Then
                    Meldung = "Fataler Fehler - die Mysql Verbindung ist gestört - hier wird abgebrochen."
                    Meldung = Meldung & "MYSQLGetStringValue - " & GetStringValueAbfrage
                    Protokoll.WriteErrorEntry(Meldung)
                    StringWert = ""
                    GoTo EndeMySQLGetStringVALUE
                End If
            End If
            GoTo Wiederholung
        End If
        If Versuche > 0 Then StringWert = ""

EndeMySQLGetStringVALUE:
        Try
            If IsNothing(mysqlbefehl) = False Then mysqlbefehl.Dispose()
        Catch ex As Exception
        End Try
        MYSQL_EXECUTE = False
        Return StringWert
    End Function

    Function MySQLGetStringValue_With_Parameter(MySQLAbfrage As String, ParameterHash As Hashtable) As String
        Dim MysqlKommando As MySqlCommand
        Dim Wert As String
        Dim Versuche As Integer = 0

        While MYSQL_EXECUTE
            Threading.Thread.Sleep(10)
        End While
        MYSQL_EXECUTE = True

        'Datasatz füllen
        If IsNothing(MySQLVerbindung) = True Then
            If Mysql_CheckTableState() = False Then
                Protokoll.WriteErrorEntry("MySQLGetStringValue_With_Parameter: Eine Verbindung zur MySQL Datenbank kann nicht hergestellt werden!")
                Wert = ""
                GoTo EndeMySQLGetStringValue_With_Parameter
            End If
        End If
        If MySQLVerbindung.State <> ConnectionState.Open Then
            If Mysql_CheckTableState() = False Then
                Protokoll.WriteErrorEntry("MySQLGetStringValue_With_Parameter: Die Verbindung zur MySQL Datenbank ist nicht im Status 'open' und kann nicht hergestellt werden!")
                Wert = ""
                GoTo EndeMySQLGetStringValue_With_Parameter
            End If
        End If
        MysqlKommando = New MySqlCommand()
Wiederholung:
        If IsNothing(MysqlKommando) = False Then MysqlKommando.Dispose()
        MysqlKommando = New MySqlCommand(MySQLAbfrage, MySQLVerbindung)
        ' Parameters are added on every pass, because each retry builds a fresh command from the
        ' text.
        For Each Entry As DictionaryEntry In ParameterHash
            If Entry.Key.ToString.StartsWith("@") Then
                MysqlKommando.Parameters.AddWithValue(Entry.Key.ToString, Entry.Value)
            Else
                MysqlKommando.Parameters.AddWithValue("@" & Entry.Key.ToString, Entry.Value)
            End If
        Next

        Try
            Wert = Convert.ToString(MysqlKommando.ExecuteScalar)
            Versuche = 0
        Catch ex As Exception
            Meldung = MySQLAbfrage & " - " & GetCallingProcedure() & " - " & ex.Message & vbNewLine & ex.StackTrace
            Wert = ""
            If (ex.Message.ToLower.Contains("connection must be valid and open")) Or (ex.Message.ToLower.Contains("fatal error")) Then
                Versuche = Versuche + 1
                Protokoll.WriteEntry("MySQLGetStringValue_With_Parameter: Die MySQL Verbindung ist getrennt..." & Meldung, 999)
            Else
                Protokoll.WriteErrorEntry("MySQLGetStringValue_With_Parameter: " & Meldung)
            End If
            ' Every failure is also logged with the command text and each parameter's name and
            ' value, so a failure appears twice in the log.
            Meldung = "MySQLGetStringValue_With_Parameter: " & vbNewLine & MysqlKommando.CommandText & vbNewLine & GetCallingProcedure() & vbNewLine & ex.Message & vbNewLine & " PARAMETER: " & vbNewLine
            For I As Integer = 0 To MysqlKommando.Parameters.Count - 1
                Meldung = Meldung & MysqlKommando.Parameters(I).ParameterName & ": " & StringNOTDBNull(MysqlKommando.Parameters(I).Value, "") & ";" & vbNewLine
            Next
            Protokoll.WriteErrorEntry(Meldung)

        End Try
        If Versuche > 0 And Versuche < 5 Then
            'Mysql Verbindung wieder aufbauen.
            If Mysql_CheckTableState() = False Then
                If Mysql_CheckTableState() = False Then
                    Meldung = "Fataler Fehler - die Mysql Verbindung ist gestört - hier wird abgebrochen."
                    Meldung = Meldung & "MySQLGetStringValue_With_Parameter - " & MySQLAbfrage
                    Protokoll.WriteErrorEntry(Meldung)
                    Wert = ""
                    GoTo EndeMySQLGetStringValue_With_Parameter
                End If
            End If
            GoTo Wiederholung
        End If
        If Versuche > 0 Then Wert = ""

EndeMySQLGetStringValue_With_Parameter:
        Try
            If IsNothing(MysqlKommando) = False Then MysqlKommando.Dispose()
        Catch ex As Exception
        End Try
        MYSQL_EXECUTE = False
        Return Wert
    End Function

    ''' <summary>
    ''' Same flow as MySQLGetStringValue_With_Parameter but converts with Convert.ToInt64. A NULL
    ''' result makes that conversion throw with a message mentioning DBNull, which is caught and
    ''' returns DefaultReturn without retry or log. No row at all gives Nothing, which
    ''' Convert.ToInt64 turns into 0, not DefaultReturn.
    ''' </summary>
    Function MySQLGetLongValue_With_Parameter(MySQLAbfrage As String, ParameterHash As Hashtable, Optional DefaultReturn As Int64 = 0) As Long
        Dim MysqlKommando As MySqlCommand
        Dim Wert As Long
        Dim Versuche As Integer = 0

        While MYSQL_EXECUTE
            Threading.Thread.Sleep(10)
        End While
        MYSQL_EXECUTE = True

        'Datasatz füllen
        If IsNothing(MySQLVerbindung) = True Then
            If Mysql_CheckTableState() = False Then
                Protokoll.WriteErrorEntry("MySQLGetLongValue_With_Parameter: Eine Verbindung zur MySQL Datenbank kann nicht hergestellt werden!")
                Wert = DefaultReturn
                GoTo EndeMySQLGetLongValue_With_Parameter
            End If
        End If
        If MySQLVerbindung.State <> ConnectionState.Open Then
            If Mysql_CheckTableState() = False Then
                Protokoll.WriteErrorEntry("MySQLGetLongValue_With_Parameter: Die Verbindung zur MySQL Datenbank ist nicht im Status 'open' und kann nicht hergestellt werden!")
                Wert = DefaultReturn
                GoTo EndeMySQLGetLongValue_With_Parameter
            End If
        End If
        MysqlKommando = New MySqlCommand()
Wiederholung:
        If IsNothing(MysqlKommando) = False Then MysqlKommando.Dispose()
        MysqlKommando = New MySqlCommand(MySQLAbfrage, MySQLVerbindung)
        For Each Entry As DictionaryEntry In ParameterHash
            If Entry.Key.ToString.StartsWith("@") Then
                MysqlKommando.Parameters.AddWithValue(Entry.Key.ToString, Entry.Value)
            Else
                MysqlKommando.Parameters.AddWithValue("@" & Entry.Key.ToString, Entry.Value)
            End If
        Next

        Try
            Wert = Convert.ToInt64(MysqlKommando.ExecuteScalar)
            Versuche = 0
        Catch ex As Exception
            Meldung = MySQLAbfrage & " - " & GetCallingProcedure() & " - " & ex.Message & vbNewLine & ex.StackTrace
            Wert = DefaultReturn
            If ex.Message.ToLower.Contains("dbnull") Then
                GoTo EndeMySQLGetLongValue_With_Parameter
            End If
            If (ex.Message.ToLower.Contains("connection must be valid and open")) Or (ex.Message.ToLower.Contains("fatal error")) Then
                Versuche = Versuche + 1
                Protokoll.WriteEntry("MySQLGetLongValue_With_Parameter: Die MySQL Verbindung ist getrennt..." & Meldung, 999)
            Else
                Protokoll.WriteErrorEntry("MySQLGetLongValue_With_Parameter: " & Meldung)
            End If
            Meldung = "MySQLGetLongValue_With_Parameter: " & vbNewLine & MysqlKommando.CommandText & vbNewLine & GetCallingProcedure() & vbNewLine & ex.Message & vbNewLine & " PARAMETER: " & vbNewLine
            For I As Integer = 0 To MysqlKommando.Parameters.Count - 1

                Meldung = Meldung & MysqlKommando.Parameters(I).ParameterName & ": " & StringNOTDBNull(MysqlKommando.Parameters(I).Value, "") & ";" & vbNewLine
            Next
            Protokoll.WriteErrorEntry(Meldung)

        End Try
        If Versuche > 0 And Versuche < 5 Then
            'Mysql Verbindung wieder aufbauen.
            If Mysql_CheckTableState() = False Then
                If Mysql_CheckTableState() = False Then
                    Meldung = "Fataler Fehler - die Mysql Verbindung ist gestört - hier wird abgebrochen."
                    Meldung = Meldung & "MySQLGetLongValue_With_Parameter - " & MySQLAbfrage
                    Protokoll.WriteErrorEntry(Meldung)
                    Wert = DefaultReturn
                    GoTo EndeMySQLGetLongValue_With_Parameter
                End If
            End If
            GoTo Wiederholung
        End If
        If Versuche > 0 Then Wert = DefaultReturn

EndeMySQLGetLongValue_With_Parameter:
        Try
            If IsNothing(MysqlKommando) = False Then MysqlKommando.Dispose()
        Catch ex As Exception
        End Try
        MYSQL_EXECUTE = False
        Return Wert
    End Function

    ''' <summary>
    ''' Returns the scalar as Double through DoubleNOTDBNull with fallback 0. Every error counts
    ''' once, so a failing query runs five times; -1.0 marks a lost connection only while retrying
    ''' and the final failure value is 0.0.
    ''' </summary>
    Function MySQLGetDoubleVALUE(Abfrage As String) As Double
        Dim MysqlKommando As MySqlCommand
        Dim Wert As Double
        Dim Versuche As Integer = 0

        While MYSQL_EXECUTE
            Threading.Thread.Sleep(10)
        End While
        MYSQL_EXECUTE = True
        'Datasatz füllen
        If IsNothing(MySQLVerbindung) = True Then
            If Mysql_CheckTableState() = False Then
                Protokoll.WriteErrorEntry("MySQLGetDoubleVALUE: Eine Verbindung zur MySQL Datenbank kann nicht hergestellt werden!")
                Wert = 0.0
                GoTo EndeMySQLGetDoubleVALUE
            End If
        End If
        If MySQLVerbindung.State <> ConnectionState.Open Then
            If Mysql_CheckTableState() = False Then
                Protokoll.WriteErrorEntry("MySQLGetDoubleVALUE: Die Verbindung zur MySQL Datenbank ist nicht im Status 'open' und kann nicht hergestellt werden!")
                Wert = 0.0
                GoTo EndeMySQLGetDoubleVALUE
            End If
        End If
        MysqlKommando = New MySqlCommand()
Wiederholung:
        If IsNothing(MysqlKommando) = False Then MysqlKommando.Dispose()
        MysqlKommando = New MySqlCommand(Abfrage, MySQLVerbindung)

        Try
            Wert = DoubleNOTDBNull(MysqlKommando.ExecuteScalar, 0)
            Versuche = 0
        Catch ex As Exception
            Meldung = Abfrage & " - " & GetCallingProcedure() & " - " & ex.Message & vbNewLine & ex.StackTrace
            Versuche = Versuche + 1
            If (ex.Message.ToLower.Contains("connection must be valid and open")) Or (ex.Message.ToLower.Contains("fatal error")) Then
                Wert = -1.0
                Protokoll.WriteEntry("MYSQLGetDoubleVALUE: Die MySQL Verbindung ist getrennt..." & Meldung, 999)
            Else
                Protokoll.WriteErrorEntry("MYSQLGetDoubleVALUE: " & Meldung)
                Wert = 0.0
            End If
        End Try
        If Versuche > 0 And Versuche < 5 Then
            'Mysql Verbindung wieder aufbauen.
            If Mysql_CheckTableState() = False Then
                If Mysql_CheckTableState() = False Then
                    Meldung = "Fataler Fehler - die Mysql Verbindung ist gestört - hier wird abgebrochen."
                    Meldung = Meldung & "MYSQLGetDoubleVALUE - " & Abfrage
                    Protokoll.WriteErrorEntry(Meldung)
                    Wert = 0.0
                    GoTo EndeMySQLGetDoubleVALUE
                End If
            End If
            GoTo Wiederholung
        End If
        If Versuche > 0 Then Wert = 0.0

EndeMySQLGetDoubleVALUE:
        Try
            If IsNothing(MysqlKommando) = False Then MysqlKommando.Dispose()
        Catch ex As Exception
        End Try
        MYSQL_EXECUTE = False
        Return Wert
    End Function

    ''' <summary>
    ''' Returns the scalar as Long with fallback 0. Lost-connection and fatal-error messages count
    ''' twice (three executions at most), other errors once (five executions); after the last
    ''' failure the result is 0, the same as a real 0 from the database.
    ''' </summary>
    Function MySQLGetLongVALUE(GetLongValueAbfrage As String) As Long
        Dim MysqlKommando As MySqlCommand
        Dim Wert As Long
        Dim Versuche As Integer = 0

        While MYSQL_EXECUTE
            Threading.Thread.Sleep(10)
        End While
        MYSQL_EXECUTE = True

        'Datasatz füllen
        If IsNothing(MySQLVerbindung) = True Then
            If Mysql_CheckTableState() = False Then
                Protokoll.WriteErrorEntry("MySQLGetLongVALUE: Eine Verbindung zur MySQL Datenbank kann nicht hergestellt werden!")
                Wert = 0
                GoTo EndeMySQLGetLongVALUE
            End If
        End If
        If MySQLVerbindung.State <> ConnectionState.Open Then
            If Mysql_CheckTableState() = False Then
                Protokoll.WriteErrorEntry("MySQLGetLongVALUE: Die Verbindung zur MySQL Datenbank ist nicht im Status 'open' und kann nicht hergestellt werden!")
                Wert = 0
                GoTo EndeMySQLGetLongVALUE
            End If
        End If
        MysqlKommando = New MySqlCommand()
Wiederholung:
        If IsNothing(MysqlKommando) = False Then MysqlKommando.Dispose()
        MysqlKommando = New MySqlCommand(GetLongValueAbfrage, MySQLVerbindung)

        Try
            Wert = LongNotDBNull(MysqlKommando.ExecuteScalar, 0)

            Versuche = 0
        Catch ex As Exception
            Meldung = GetLongValueAbfrage & " - " & GetCallingProcedure() & " - " & ex.Message & vbNewLine & ex.StackTrace
            Versuche = Versuche + 1
            If (ex.Message.ToLower.Contains("connection must be valid and open")) Or (ex.Message.ToLower.Contains("fatal error")) Then
                Versuche = Versuche + 1
                Wert = -1
                Protokoll.WriteEntry("MYSQLGetLongVALUE: Die MySQL Verbindung ist getrennt..." & Meldung, 999)
            Else
                Protokoll.WriteErrorEntry("MYSQLGetLongVALUE: " & Meldung)
                Wert = 0
            End If
        End Try
        If Versuche > 0 And Versuche < 5 Then
            'Mysql Verbindung wieder aufbauen.
            If Mysql_CheckTableState() = False Then
                If Mysql_CheckTableState() = False Then
                    Meldung = "Fataler Fehler - die Mysql Verbindung ist gestört - hier wird abgebrochen."
                    Meldung = Meldung & "MYSQLGetLongVALUE - " & GetLongValueAbfrage
                    Protokoll.WriteErrorEntry(Meldung)
                    Wert = 0
                    GoTo EndeMySQLGetLongVALUE
                End If
            End If
            GoTo Wiederholung
        End If
        If Versuche > 0 Then Wert = 0

EndeMySQLGetLongVALUE:
        Try
            If IsNothing(MysqlKommando) = False Then MysqlKommando.Dispose()
        Catch ex As Exception

        End Try
        MYSQL_EXECUTE = False
        Return Wert
    End Function

    ''' <summary>
    ''' Converts the first value of the query with CDate on its string form, so the date text is
    ''' parsed with the current culture, and returns 01.01.1901 for every failure. Lost-connection
    ''' and fatal-error messages count twice (three executions), other errors once (five
    ''' executions). Messages about a null object reference or the 00.00.0000 conversion are kept
    ''' out of the error log but still count as attempts.
    ''' </summary>
    Function MySQLGetDateVALUE(Abfrage As String) As Date
        Dim DatumKommando As MySqlCommand
        Dim objWert As Object
        Dim dateString As String
        Dim Wert As DateTime
        Dim Versuche As Integer = 0

        While MYSQL_EXECUTE
            Threading.Thread.Sleep(10)
        End While
        MYSQL_EXECUTE = True

        'Datasatz füllen
        If IsNothing(MySQLVerbindung) = True Then
            If Mysql_CheckTableState() = False Then
                Protokoll.WriteErrorEntry("MySQLGetDateVALUE: Eine Verbindung zur MySQL Datenbank kann nicht hergestellt werden!")
                Wert = CDate("01.01.1901")
                GoTo EndeMySQLGetDateVALUE
            End If
        End If
        If MySQLVerbindung.State <> ConnectionState.Open Then
            If Mysql_CheckTableState() = False Then
                Protokoll.WriteErrorEntry("MySQLGetDateVALUE: Die Verbindung zur MySQL Datenbank ist nicht im Status 'open' und kann nicht hergestellt werden!")
                Wert = CDate("01.01.1901")
                GoTo EndeMySQLGetDateVALUE
            End If
        End If
        DatumKommando = New MySqlCommand()

Wiederholung:
        If IsNothing(DatumKommando) = False Then DatumKommando.Dispose()
        DatumKommando = New MySqlCommand(Abfrage, MySQLVerbindung)

        Try
            objWert = DatumKommando.ExecuteScalar
            ' No row gives Nothing, which maps to 01.01.1901 without an exception; a NULL comes
            ' back as DBNull, goes through ToString into CDate and fails there, which counts as an
            ' attempt.
            If IsNothing(objWert) Then
                dateString = "01.01.1901"
            Else
                dateString = objWert.ToString
            End If
            Wert = CDate(dateString)
            Versuche = 0
        Catch ex As Exception
            Meldung = Abfrage & " - " & GetCallingProcedure() & " - " & ex.Message & vbNewLine & ex.StackTrace
            Versuche = Versuche + 1
            Wert = CDate("01.01.1901")
            If (ex.Message.ToLower.Contains("connection must be valid and open")) Or (ex.Message.ToLower.Contains("fatal error")) Then
                Versuche = Versuche + 1
                Protokoll.WriteEntry("MySQLGetDateVALUE: Die MySQL Verbindung ist getrennt..." & Meldung, 999)
            ElseIf ex.Message.ToLower.Contains("der objektverweis") OrElse ex.Message.Contains("Ungültige Konvertierung von der Zeichenfolge 00.00.0000") Then

            Else
                Protokoll.WriteErrorEntry("MySQLGetDateVALUE: " & Meldung)
            End If
        End Try
        If Versuche > 0 And Versuche < 5 Then
            'Mysql Verbindung wieder aufbauen.
            If Mysql_CheckTableState() = False Then
                If Mysql_CheckTableState() = False Then
                    Meldung = "Fataler Fehler - die Mysql Verbindung ist gestört - hier wird abgebrochen."
                    Meldung = Meldung & "MYSQLGetDateVALUE - " & Abfrage
                    Protokoll.WriteErrorEntry(Meldung)
                    Wert = CDate("01.01.1901")
                    GoTo EndeMySQLGetDateVALUE
                End If
            End If
            GoTo Wiederholung
        End If
        If Versuche > 0 Then Wert = CDate("01.01.1901")

EndeMySQLGetDateVALUE:
        Try
            If IsNothing(DatumKommando) = False Then DatumKommando.Dispose()
        Catch ex As Exception
        End Try
        MYSQL_EXECUTE = False
        MySQLGetDateVALUE = Wert
    End Function


    ''' <summary>
    ''' ID is set to 0 whenever the command failed or the retries ran out; Message is empty after
    ''' success.
    ''' </summary>
    Public Structure MYSQLExecuteQueryWithParameterResult
        Dim Result As Boolean ' Meldet, ob es einen Fehler gab
        Dim Message As String ' Meldet, welcher Fehler es gab
        Dim ID As Long        ' Debug Fehler oder ID des neuen Satzes.
    End Structure

    ''' <summary>
    ''' Last result from MySQL_UpdateOrInsert_Hash, kept at module level so callers can read Message
    ''' after that function returned only an ID.
    ''' </summary>
    Public MYSQLEQWP As MYSQLExecuteQueryWithParameterResult
    ''' <summary>
    ''' Executes a command the caller built with text and parameters, first on the connection the
    ''' caller set on it. With ForceExecute the gate is neither awaited nor released, because the
    ''' caller already holds MYSQL_EXECUTE; without it the usual wait, take and release apply. The
    ''' caller's command is disposed on every path, so it must not be reused after the call.
    ''' </summary>
    Public Function MySQLExecuteQueryWithParameter(MysqlKommando As MySqlCommand, Optional ForceExecute As Boolean = False) As MYSQLExecuteQueryWithParameterResult
        Dim WertResult As MYSQLExecuteQueryWithParameterResult
        Dim Versuche As Integer = 0

        If ForceExecute = False Then
            While MYSQL_EXECUTE
                Threading.Thread.Sleep(10)
            End While
        End If
        MYSQL_EXECUTE = True

        MYSQL_LastInsertedId = 0
        'Datasatz füllen
        If IsNothing(MySQLVerbindung) = True Then
            If Mysql_CheckTableState() = False Then
                Protokoll.WriteErrorEntry("MySQLExecuteQueryWithParameter: Eine Verbindung zur MySQL Datenbank kann nicht hergestellt werden!")
                WertResult.ID = 0
                WertResult.Result = False
                WertResult.Message = ""

                GoTo EndeMySQLExecuteQueryWithParameter
            End If
        End If
        If MySQLVerbindung.State <> ConnectionState.Open Then
            If Mysql_CheckTableState() = False Then
                Protokoll.WriteErrorEntry("MySQLExecuteQueryWithParameter: Die Verbindung zur MySQL Datenbank ist nicht im Status 'open' und kann nicht hergestellt werden!")
                WertResult.ID = 0
                WertResult.Result = False
                WertResult.Message = ""

                GoTo EndeMySQLExecuteQueryWithParameter
            End If
        End If
WiederholungMySQLExecuteQueryWithParameter:

        WertResult.Result = True
        WertResult.Message = ""
        Try
            ' Same INSERT IGNORE rewrite as in MySQLExecuteSQLNonQuery, applied to the command
            ' text before execution.
            If MysqlKommando.CommandText.ToLower.Trim.StartsWith("insert into") Then
                MysqlKommando.CommandText = "insert ignore into" & Mid(MysqlKommando.CommandText, 12)
            End If
            MysqlKommando.ExecuteNonQuery()

            Versuche = 0
            Try
                WertResult.ID = MysqlKommando.LastInsertedId
            Catch ex As Exception
                WertResult.ID = 0
            End Try
            MYSQL_LastInsertedId = WertResult.ID
            WertResult.Result = True
        Catch ex As Exception
            Meldung = GetCallingProcedure() & " - " & ex.Message & vbNewLine & ex.StackTrace
            WertResult.Result = False
            WertResult.Message = ex.Message
            ' Duplicate-key errors end quietly with Result False and the message; only
            ' lost-connection and fatal-error messages are retried, and anything else is logged
            ' once with all parameter values.
            If ex.Message.ToLower.StartsWith("duplicate") Then
                'nichts
            ElseIf ex.Message.ToLower.Contains("connection must be valid and open") Then
                Versuche = Versuche + 1
                Protokoll.WriteEntry("MysqlExecuteQueryWithParameter: Die MySQL Verbindung ist getrennt - es wird versucht diese wieder aufzubauen." & Meldung, 999)
            ElseIf ex.Message.ToLower.Contains("fatal error") Then
                Protokoll.WriteErrorEntry("MysqlExecuteQueryWithParameter: " & ex.Message & " " & MysqlKommando.CommandText & vbNewLine & "Neuversuch wird gestartet.")
                Versuche = Versuche + 1
            Else
                Meldung = "MysqlExecuteQueryWithParameter: " & vbNewLine
                Meldung = Meldung & MysqlKommando.CommandText & vbNewLine
                Meldung = Meldung & GetCallingProcedure() & vbNewLine
                Meldung = Meldung & ex.Message & vbNewLine
                Meldung = Meldung & "PARAMETER: " & vbNewLine
                For i As Integer = 0 To MysqlKommando.Parameters.Count - 1
                    Meldung = Meldung & MysqlKommando.Parameters(i).ParameterName & ": " & StringNOTDBNull(MysqlKommando.Parameters(i).Value, "") & vbNewLine
                Next
                Protokoll.WriteErrorEntry(Meldung)
            End If
        End Try
        Try
            If IsNothing(MysqlKommando) = False Then MysqlKommando.Dispose()
        Catch ex As Exception
        End Try

        If Versuche > 0 And Versuche < 5 Then
            'Mysql Verbindung wieder aufbauen.
            If Mysql_CheckTableState() = False Then
                If Mysql_CheckTableState() = False Then
                    Protokoll.WriteErrorEntry("Fataler Fehler - die Mysql Verbindung ist gestört - hier wird abgebrochen.")
                    WertResult.ID = 0
                    GoTo EndeMySQLExecuteQueryWithParameter
                End If
            End If
            ' The command was disposed after the failed attempt, so the retry works on a clone,
            ' which copies text and parameters; its connection is set to the current
            ' MySQLVerbindung, which Mysql_CheckTableState may have replaced.
            MysqlKommando = MysqlKommando.Clone()
            MysqlKommando.Connection = MySQLVerbindung
            GoTo WiederholungMySQLExecuteQueryWithParameter
        End If
        If Versuche > 0 Then WertResult.ID = 0
EndeMySQLExecuteQueryWithParameter:
        Try
            If IsNothing(MysqlKommando) = False Then MysqlKommando.Dispose()
        Catch ex As Exception
        End Try
        ' Only a call that took the gate releases it; with ForceExecute the caller remains
        ' responsible for resetting MYSQL_EXECUTE.
        If ForceExecute = False Then MYSQL_EXECUTE = False

        Return WertResult
    End Function

    ''' <summary>
    ''' Prüft, ob ein Datenfeld (Spalte) vorhanden ist
    ''' </summary>
    Public Function MySQLFieldExists(Tabellenname As String, Feldname As String) As Boolean
        ' Case-insensitive check against information_schema.COLUMNS within the current database of
        ' MySQLVerbindung, which is read before any connection check, so MySQLVerbindung must
        ' already be set. Names go in as parameters and all three are lower-cased on both sides. A
        ' failed query returns "" and therefore reads as a missing column.
        Dim MySQLDatabasename As String

        MySQLDatabasename = MySQLVerbindung.Database.ToLower
        Tabellenname = Tabellenname.ToLower
        Feldname = Feldname.ToLower

        Dim htparam As New Hashtable
        Dim mySqlStmt As String
        mySqlStmt = "SELECT column_name FROM information_schema.COLUMNS "
        mySqlStmt = mySqlStmt & "where lower(table_name)=@Tabellenname and "
        mySqlStmt = mySqlStmt & "lower(column_name)=@Feldname and lower(table_schema)=@Schemaname;"

        htparam.Add("Tabellenname", Tabellenname)
        htparam.Add("Feldname", Feldname)
        htparam.Add("Schemaname", MySQLDatabasename)

        If MySQLGetStringValue_With_Parameter(mySqlStmt, htparam) = "" Then
            MySQLFieldExists = False
            Exit Function
        End If
        Return True
    End Function

    ''' <summary>
    ''' Eine Liste in der Datenbank enthält Datensätze mit Ast und Zweig Beziehungen (idparent, position). 
    ''' Hier kann das Left und Right Attribut, das für Funktionen wie anzeigen des Pfades benötigt wird, 
    ''' erneuert und aktualisiert werden.
    ''' </summary>
    Public Function MySQLRebuild_RightLeft_Tree(Tabellenname As String) As Boolean
        ' Renumbers left and right of a parent/position tree stored in the table (nested-set
        ' numbering). Every row whose parent is NULL is a root and starts again at left = 1, so
        ' numbers are unique only within one root's subtree. Returns False if walking the roots
        ' throws, True otherwise; a failed UPDATE inside the recursion does not change the result.
        Dim alleeinträgeohneparent As ArrayList
        alleeinträgeohneparent = MySQLFetchArray("Select id from `" & Tabellenname & "` where isnull(parent);", "ID")
        Try
            For Each id As Integer In alleeinträgeohneparent
                MySQLRebuild_RightLeft_Tree_Rekursiv(Tabellenname, id, 1)
            Next
            Return True
        Catch ex As Exception
            Protokoll.WriteEntryProcedure("Es gab einen Fehler beim Versuch eine Liste einzulesen mit Werten, die keine ParentID haben (ParentID=NULL in Tabelle: " & Tabellenname & ")" & ex.Message, 999)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Numbers one node and its subtree and returns the next free number. Children are visited in
    ''' order of position, each starting right after the previous sibling's right value. Example:
    ''' root A with children B and C: A gets left 1, B is called with 2, gets 2/3 and returns 4, C
    ''' gets 4/5 and returns 6, A gets right 6 and the call returns 7.
    ''' </summary>
    Public Function MySQLRebuild_RightLeft_Tree_Rekursiv(Tabellenname As String, IDWert As Long, SQLLinks As Integer) As Integer
        Dim UrliedID As Integer
        Dim SQLRechts As Integer = SQLLinks + 1
        Dim alleeinträgemitparent As ArrayList
        ' MySQLFetchArray closes its reader and releases the gate before returning, so the
        ' recursive calls below can run their own queries on the same connection.
        alleeinträgemitparent = MySQLFetchArray("Select id from `" & Tabellenname & "` where parent=" & CStr(IDWert) & " order by position;", "ID")
        Try
            For Each UrliedID In alleeinträgemitparent
                SQLRechts = MySQLRebuild_RightLeft_Tree_Rekursiv(Tabellenname, UrliedID, SQLRechts)
            Next
        Catch ex As Exception
            Protokoll.WriteEntryProcedure("MySQLRebuild_RightLeft_Tree_Rekursiv: Es gab einen Fehler beim Versuch eine Liste einzulesen mit Werten, die bei ParentID " & IDWert.ToString & " haben in Tabelle: " & Tabellenname & " " & ex.Message, 999)
        End Try
        ' left and right are qualified with the table name, which lets MySQL accept these reserved
        ' words as column names. The node's own UPDATE runs after all children, because its right
        ' value is known only then.
        MySQLExecuteSQLNonQuery("Update " & Tabellenname & " set " & Tabellenname & ".left=" & CStr(SQLLinks) & "," & Tabellenname & ".right=" & CStr(SQLRechts) & " where id=" & CStr(IDWert) & ";")
        Return SQLRechts + 1
    End Function

    ''' <summary>
    ''' Reports whether SHOW INDEX returns a row for the key name; ExecuteScalar yields the first
    ''' column of the first row, so any row makes the result True. The connection is checked through
    ''' Mysql_CheckTableState up front and again for Nothing and state; there is a single attempt
    ''' without retry, and an error reads as a missing index.
    ''' </summary>
    Public Function MySQLIndexExists(Tabellenname As String, Indexname As String) As Boolean
        Dim SQL_Ausdruck As String
        Dim IndexGesehen As String
        Dim MysqlKommando As MySqlCommand

        While MYSQL_EXECUTE
            Threading.Thread.Sleep(10)
        End While
        MYSQL_EXECUTE = True

        'Datasatz füllen
        If Mysql_CheckTableState() = False Then
            If Mysql_CheckTableState() = False Then
                Protokoll.WriteErrorEntry("Fataler Fehler - die Mysql Verbindung ist gestört - hier wird abgebrochen.")
                MySQLIndexExists = False
                GoTo EndeMySQLIndexexists
            End If
        End If

        If IsNothing(MySQLVerbindung) = True Then
            If Mysql_CheckTableState() = False Then
                Protokoll.WriteErrorEntry("MySQLIndexExists: Eine Verbindung zur MySQL Datenbank kann nicht hergestellt werden!")
                MySQLIndexExists = False
                GoTo EndeMySQLIndexexists
            End If
        End If
        If MySQLVerbindung.State <> ConnectionState.Open Then
            If Mysql_CheckTableState() = False Then
                Protokoll.WriteErrorEntry("MySQLIndexExists: Die Verbindung zur MySQL Datenbank ist nicht im Status 'open' und kann nicht hergestellt werden!")
                MySQLIndexExists = False
                GoTo EndeMySQLIndexexists
            End If
        End If

        IndexGesehen = ""
        SQL_Ausdruck = "SHOW INDEX from `" & Tabellenname & "` where key_name='" & MySqlHelper.EscapeString(Indexname) & "';"

        MysqlKommando = New MySqlCommand()

        If IsNothing(MysqlKommando) = False Then MysqlKommando.Dispose()
        MysqlKommando = New MySqlCommand(SQL_Ausdruck, MySQLVerbindung)

        Try
            IndexGesehen = StringNOTDBNull(MysqlKommando.ExecuteScalar, "")
        Catch ex As Exception
            Meldung = SQL_Ausdruck & " - " & GetCallingProcedure() & " - " & ex.Message & vbNewLine & ex.StackTrace
            Protokoll.WriteErrorEntry("MYSQLIndexExists: Fehler: " & Meldung)
        End Try
        If IndexGesehen = "" Then
            MySQLIndexExists = False
        Else
            MySQLIndexExists = True
        End If

        Try
            MysqlKommando.Dispose()
        Catch ex1 As Exception
        End Try

EndeMySQLIndexexists:
        MYSQL_EXECUTE = False
    End Function

    ''' <summary>
    ''' Collects the value of column Feldname from every row into an ArrayList in row order; values
    ''' keep the driver's types and NULLs stay as DBNull entries. A failure is logged and returns
    ''' the rows read so far, an empty list when nothing was read. The reader is closed and the
    ''' command disposed before the gate is released.
    ''' </summary>
    Public Function MySQLFetchArray(SQLAbfrage As String, Feldname As String) As ArrayList
        Dim HaKomando As New MySqlCommand
        Dim ArrayListe As New ArrayList
        Dim Zeile As Object

        While MYSQL_EXECUTE
            Threading.Thread.Sleep(10)
        End While
        MYSQL_EXECUTE = True


        ArrayListe.Clear()

        If IsNothing(MySQLVerbindung) = True Then
            If Mysql_CheckTableState() = False Then
                Protokoll.WriteErrorEntry("MySQLGetIDVALUE: Eine Verbindung zur MySQL Datenbank kann nicht hergestellt werden!")
                MySQLFetchArray = ArrayListe
                GoTo EndeMySQLFetchArray
            End If
        End If
        If MySQLVerbindung.State <> ConnectionState.Open Then
            If Mysql_CheckTableState() = False Then
                Protokoll.WriteErrorEntry("MySQLGetIDVALUE: Die Verbindung zur MySQL Datenbank ist nicht im Status 'open' und kann nicht hergestellt werden!")
                MySQLFetchArray = ArrayListe
                GoTo EndeMySQLFetchArray
            End If
        End If
        ' If creating the command fails, HaKomando remains the empty command from the declaration,
        ' ExecuteReader below fails into the Catch, and an empty list is returned.
        Try
            HaKomando = New MySqlCommand(SQLAbfrage, MySQLVerbindung)
        Catch ex As Exception
            Protokoll.WriteEntry("Fehler bei MySQLFetchArray: " & ex.Message, 999)
        End Try


        Try
            MySQLZeilenReader = HaKomando.ExecuteReader

            While MySQLZeilenReader.Read()
                Zeile = MySQLZeilenReader.Item(Feldname)
                ArrayListe.Add(Zeile)
            End While
            MySQLFetchArray = ArrayListe
        Catch ex As Exception
            Meldung = SQLAbfrage & " - " & GetCallingProcedure() & " - " & ex.Message & vbNewLine & ex.StackTrace
            Protokoll.WriteErrorEntry("MySQLFetchArray: " & Meldung)
            MySQLFetchArray = ArrayListe
        End Try
        ' Close and Dispose are repeated, each in its own Try, so that neither a repeat nor a
        ' reader that was never opened can stop the gate from being released at the end.
        Try
            MySQLZeilenReader.Close()
        Catch ex As Exception

        End Try

        Try
            HaKomando.Dispose()
        Catch ex As Exception

        End Try

        Try
            If IsNothing(MySQLZeilenReader) = False Then MySQLZeilenReader.Close()
        Catch ex As Exception

        End Try
        Try
            If IsNothing(MySQLZeilenReader) = False Then MySQLZeilenReader.Dispose()
        Catch ex As Exception

        End Try
        Try
            If IsNothing(HaKomando) = False Then HaKomando.Dispose()
        Catch ex As Exception

        End Try

EndeMySQLFetchArray:
        MYSQL_EXECUTE = False
    End Function

    '''<summary>
    ''' Meldet den Datentyp eines Tabellenfeldes
    ''' </summary><returns>enthält den Datentyp</returns><remarks>Wenn das Tabellenfeld NICHT existiert, so wird eine leere Rückmeldung gegeben und kein Fehler an sich, aber dieser Fall sollte abgefangen werden.</remarks>
    Public Function MySQLGetColumnType(Tablename As String, Fieldname As String) As String
        ' Returns data_type from information_schema, such as varchar or int, or "" when the column
        ' is unknown or the query fails; both names are escaped with MySqlHelper.EscapeString
        ' because they are placed inside quoted literals.
        Return MySQLGetStringVALUE("select data_type from information_schema.columns where  table_name = '" & MySqlHelper.EscapeString(Tablename) & "' and column_name = '" & MySqlHelper.EscapeString(Fieldname) & "';")
    End Function

    ''' <summary>
    ''' Existiert die Tabelle, true, sonst false
    ''' </summary>
    Public Function MySQLExistsTable(Tabellenname As String) As Boolean
        ' SHOW TABLES LIKE returns the matching name as the first value; an empty result means no
        ' such table in the current database or a failed query.
        If MySQLGetStringVALUE("SHOW TABLES LIKE '" & MySqlHelper.EscapeString(Tabellenname) & "';") = "" Then
            MySQLExistsTable = False
        Else
            MySQLExistsTable = True
        End If
    End Function

    Public Function MySQLExistsStoredProcedure(Prozedurname As String) As Boolean
        ' Counts rows in information_schema.ROUTINES of type PROCEDURE with this name; a failed
        ' count returns 0 and so reads as not existing.
        If MySQLGetLongVALUE("SELECT COUNT(*) FROM information_schema.ROUTINES WHERE ROUTINE_NAME = '" & MySqlHelper.EscapeString(Prozedurname) & "' AND ROUTINE_TYPE = 'PROCEDURE';") > 0 Then
            MySQLExistsStoredProcedure = True
        Else
            MySQLExistsStoredProcedure = False
        End If
    End Function

    ''' <summary>
    ''' Gibt die Collation (utf8 oder latin1) z.B. zurück
    ''' </summary>
    Function MySQLGetCollationTable(Tabellenname As String) As String
        ' Reads the Collation column of SHOW TABLE STATUS through adapter slot 996 into the
        ' DataTable CharacterSet and returns it upper-cased, e.g. utf8_general_ci becomes
        ' UTF8_GENERAL_CI. An unknown table yields zero rows and ""; a fill that leaves no
        ' CharacterSet table lands in the Catch and is also treated as zero rows.
        Dim SQL_Ausdruck As String
        Dim Collation As String
        Dim Anzahl As Integer
        SQL_Ausdruck = "SHOW table status where Name='" & MySqlHelper.EscapeString(Tabellenname) & "';"

        MySQLFillDataset("CharacterSet", 996, KompletterSQL_Ausdruck:=SQL_Ausdruck)
        Try
            Anzahl = MySQLDataset.Tables("CharacterSet").Rows.Count
        Catch ex As Exception
            Protokoll.WriteErrorEntry("Ein Fehler ist aufgetreten das CharacterSet auszulesen: " & ex.Message & vbNewLine & SQL_Ausdruck)
            Anzahl = 0
        End Try
        If Anzahl = 0 Then Return ""
        Try
            Collation = MySQLDataset.Tables("CharacterSet").Rows(0).Item("Collation").ToString.ToUpper
        Catch ex As Exception
            Collation = ""

        End Try
        Return Collation
    End Function

    ''' <summary>
    ''' Gibt die Collation (utf8 oder latin1) zurück
    ''' </summary>
    Function MySQLGetCollationField(Tablename As String, Fieldname As String) As String
        Dim Collation As String
        Dim SQL_Ausdruck As String
        ' COLLATION_NAME is returned as the server stores it, not upper-cased like
        ' MySQLGetCollationTable; columns without a collation have NULL there, which
        ' MySQLGetStringVALUE returns as "".
        SQL_Ausdruck = "select COLLATION_NAME"
        SQL_Ausdruck &= " from(information_schema.columns)"
        SQL_Ausdruck &= " where TABLE_NAME = '" & MySqlHelper.EscapeString(Tablename) & "'"
        SQL_Ausdruck &= " and COLUMN_NAME = '" & MySqlHelper.EscapeString(Fieldname) & "';"

        Collation = MySQLGetStringVALUE(SQL_Ausdruck)
        Return Collation
    End Function

    ''' <summary>
    ''' Gibt eine Liste mit allen Feldnamen einer Tabelle zurück
    ''' </summary>
    Public Function MySQLGetFieldnames(Tabellenname As String, Optional Exclude_SystemBinaryFelder As Boolean = False, Optional AddHexIfBinary16 As Boolean = False) As List(Of String)
        ' Returns column names in SHOW COLUMNS order, or an empty list when the table does not
        ' exist or the fill fails. Columns whose Type contains binary are skipped with
        ' Exclude_SystemBinaryFelder, which takes precedence over AddHexIfBinary16; with only
        ' AddHexIfBinary16 they get a HEX_ prefix, so id becomes HEX_id. Uses adapter slot 990 and
        ' the DataTable ALLEFELDER, shared with MySQLGetFieldnamesWithDatatype.
        Dim SQL_Ausdruck As String

        Dim MySQLFeldListe As New List(Of String)


        'Die Liste aller derzeit vorhandenen Felder der Mysql Tabelle.
        MySQLFeldListe.Clear()

        'Nur wenn die Tabelle existiert, dann lesen
        If MySQLExistsTable(Tabellenname) Then
            Try
                SQL_Ausdruck = "Show columns from `" & Tabellenname & "`"

                ' A fill failure is shown to the user in a message box as well as logged, and the
                ' empty list is returned.
                If MySQLFillDataset("ALLEFELDER", 990, KompletterSQL_Ausdruck:=SQL_Ausdruck) = False Then
                    Meldung = "Konnte keine Feldliste für Tabelle: " & Tabellenname & " einlesen. Bitte prüfen Sie das Protokoll."
                    Protokoll.WriteEntry(Meldung, 999)
                    MessageBox.Show(Meldung)
                    Meldung = SQL_Ausdruck
                    Protokoll.WriteErrorEntry(Meldung)
                    Return MySQLFeldListe
                End If
                For Each Zeile As DataRow In MySQLDataset.Tables("ALLEFELDER").Rows
                    If Exclude_SystemBinaryFelder And Zeile.Item("Type").ToString.ToLower.Contains("binary") Then
                        'Feld wird uebersprungen - kein anhaengen in Liste
                    Else
                        If AddHexIfBinary16 And Zeile.Item("Type").ToString.ToLower.Contains("binary") Then
                            MySQLFeldListe.Add("HEX_" & Zeile.Item("Field").ToString)
                        Else
                            MySQLFeldListe.Add(Zeile.Item("Field").ToString)
                        End If
                    End If
                Next
            Catch ex As Exception
                Protokoll.WriteErrorEntry("Ein Fehler ist aufgetreten im Modul: MySQLGetFieldnames: " & ex.Message)
            End Try
        End If
        Return MySQLFeldListe
    End Function


    ''' <summary>
    ''' Gibt eine Hashtable mit allen Feldnamen einer Tabelle und dessen Datentyp zurück
    ''' </summary>
    Public Function MySQLGetFieldnamesWithDatatype(Tabellenname As String) As Hashtable
        ' Maps each column name to its SHOW COLUMNS Type text, e.g. "preis" to "decimal(10,2)"; an
        ' existing key is not overwritten. Returns an empty Hashtable when the table is missing or
        ' the fill fails; the Hashtable compares keys case-sensitively, so lookups need the
        ' server's spelling of the name.
        MySQLGetFieldnamesWithDatatype = New Hashtable

        'Die Liste aller derzeit vorhandenen Felder der Mysql Tabelle.
        MySQLGetFieldnamesWithDatatype.Clear()

        'Nur wenn die Tabelle existiert, dann lesen
        If MySQLExistsTable(Tabellenname) Then
            Try
                If MySQLFillDataset("ALLEFELDER", 990, KompletterSQL_Ausdruck:="Show columns from `" & Tabellenname & "`") = False Then
                    Meldung = "Konnte keine Feldliste für Tabelle: " & Tabellenname & " einlesen. Bitte prüfen Sie das Protokoll."
                    Protokoll.WriteEntry(Meldung, 999)
                    MessageBox.Show(Meldung)
                    Meldung = "Show columns from `" & Tabellenname & "`"
                    Protokoll.WriteErrorEntry(Meldung)
                    Exit Function
                End If
                For Each Zeile As DataRow In MySQLDataset.Tables("ALLEFELDER").Rows
                    If MySQLGetFieldnamesWithDatatype.ContainsKey(Zeile.Item("Field").ToString) = False Then
                        MySQLGetFieldnamesWithDatatype.Add(Zeile.Item("Field").ToString, Zeile.Item("Type").ToString)
                    End If
                Next
            Catch ex As Exception
                Protokoll.WriteErrorEntry("Ein Fehler ist aufgetreten im Modul: MySQLGetFieldnamesWithDatatype: " & ex.Message)
            End Try
        End If

    End Function

    Function MySQLGetFieldSize(Tabellenname As String, Feldname As String) As Long
        Dim SQL_Ausdruck As String
        Dim FeldGrösse As Long

        ' character_maximum_length is the declared length of character columns, e.g. 50 for
        ' varchar(50); for other types it is NULL and the result is 0, as it is for an unknown
        ' column or a failed query.
        SQL_Ausdruck = "Select character_maximum_length from information_schema.columns where table_name='" & MySqlHelper.EscapeString(Tabellenname) & "' and column_name='" & MySqlHelper.EscapeString(Feldname) & "';"
        FeldGrösse = MySQLGetLongVALUE(SQL_Ausdruck)

        Return FeldGrösse
    End Function

    Public Enum MySQLUorI_ENUM
        UPDATE
        INSERT
    End Enum
    ''' <summary>
    ''' Builds a parameterised INSERT IGNORE or UPDATE from a Hashtable of column name to value and
    ''' runs it through MySQLExecuteQueryWithParameter with ForceExecute, because this function
    ''' already holds MYSQL_EXECUTE. INSERT returns the new id from MYSQL_LastInsertedId, UPDATE
    ''' returns -1 on success; 0 means nothing was done or the statement failed. The string "NULL"
    ''' as a value is sent as SQL NULL in both branches.
    ''' </summary>
    Function MySQL_UpdateOrInsert_Hash(UorI As MySQLUorI_ENUM, Tabellenname As String, Hashliste As Hashtable, Optional WhereAusdruck As String = "") As Long
        Dim MySQL_Commandtext As String = ""
        Dim MySQL_Kommando As MySqlCommand
        Dim neueID As Long = 0

        While MYSQL_EXECUTE
            Threading.Thread.Sleep(10)
        End While
        MYSQL_EXECUTE = True

        If Hashliste.Count = 0 Then
            Protokoll.WriteEntry("MySQL_UpdateOrInsert_Hash: Keine Felder zum Einfügen / Aktualisieren vorhanden.", 999)
            neueID = 0
        Else

            ' Both loops walk the same unchanged Hashtable, so the column list and the placeholder
            ' list come out in the same order. Example: {nr: 5, ort: "NULL"} on table kunde gives
            ' "insert ignore into kunde (kunde.nr,kunde.ort) values (@nr,@ort);" with @ort bound
            ' to DBNull, in whatever order the Hashtable yields its keys.
            If UorI = MySQLUorI_ENUM.INSERT Then
                MySQL_Commandtext = "insert ignore into " & Tabellenname & " ("
                For Each rssDictionary As DictionaryEntry In Hashliste
                    MySQL_Commandtext = MySQL_Commandtext & Tabellenname & "." & rssDictionary.Key.ToString & ","
                Next
                ' Left(..., Length - 1) cuts the trailing comma from the loop; the Count check
                ' above guarantees at least one entry, so the cut never reaches the opening
                ' parenthesis.
                MySQL_Commandtext = Left(MySQL_Commandtext, MySQL_Commandtext.Length - 1)
                MySQL_Commandtext = MySQL_Commandtext & ") values ("
                For Each rssDictionary As DictionaryEntry In Hashliste
                    MySQL_Commandtext = MySQL_Commandtext & "@" & rssDictionary.Key.ToString & ","
                Next
                MySQL_Commandtext = Left(MySQL_Commandtext, MySQL_Commandtext.Length - 1)
                MySQL_Commandtext = MySQL_Commandtext & ");"

                MySQL_Kommando = New MySqlCommand(MySQL_Commandtext, MySQLVerbindung)
                For Each rssDictionary As DictionaryEntry In Hashliste
                    If rssDictionary.Value.ToString = "NULL" Then
                        MySQL_Kommando.Parameters.AddWithValue("@" & rssDictionary.Key.ToString, DBNull.Value)
                    Else
                        MySQL_Kommando.Parameters.AddWithValue("@" & rssDictionary.Key.ToString, rssDictionary.Value)
                    End If
                Next
                ' MySQLEQWP keeps the full result for callers; on failure its Message is logged
                ' together with the statement text.
                MySQLEQWP = MySQLExecuteQueryWithParameter(MySQL_Kommando, True)
                neueID = MYSQL_LastInsertedId

                If MySQLEQWP.Result = False Then
                    Meldung = "MySQL_UpdateOrInsert_Hash: (neu) Es gab einen Fehler einen neuen Datensatz in die Tabelle: " & Tabellenname & " hinzuzufügen." & vbNewLine
                    Meldung = Meldung & MySQLEQWP.Message
                    Protokoll.WriteErrorEntry(Meldung & vbNewLine & MySQL_Commandtext)
                End If
                Try
                    MySQL_Kommando.Dispose()
                Catch ex As Exception

                End Try
                Protokoll.WriteEntry("MySQL_UpdateOrInsert_Hash: der Datensatz wurde neu angelegt. Die ID: " & neueID, 10)
            Else
                ' UPDATE runs only with a clause starting with where in any case, so an empty or
                ' non-WHERE clause updates nothing and returns 0.
                If Not WhereAusdruck.Trim.ToLower.StartsWith("where") Or WhereAusdruck.Trim = "" Then
                    Protokoll.WriteErrorEntry("Kein Where-Ausdruck in der Updateabfrage angegeben. Hier kann nichts aktualisiert werden.")
                    neueID = 0
                    GoTo EndeMySQL_UpdateOrInsert_Hash
                End If

                'Mit Parameter
                MySQL_Commandtext = "update " & Tabellenname & " set "
                For Each rssDictionary As DictionaryEntry In Hashliste
                    ' A value of the form UNHEX('...') becomes UNHEX(@key) in the SQL, and the
                    ' parameter gets the text between the quotes in lower case. Example:
                    ' "UNHEX('0A1B')" for key uid gives "kunde.uid= UNHEX(@uid)" with @uid =
                    ' "0a1b", which UNHEX decodes the same as upper case. Only the UPDATE branch
                    ' treats such values this way.
                    If rssDictionary.Value.ToString.ToUpper.StartsWith("UNHEX('") Then
                        MySQL_Commandtext = MySQL_Commandtext & Tabellenname & "." & rssDictionary.Key.ToString & "= UNHEX(@" & rssDictionary.Key.ToString & "),"
                    Else
                        MySQL_Commandtext = MySQL_Commandtext & Tabellenname & "." & rssDictionary.Key.ToString & "=@" & rssDictionary.Key.ToString & ","
                    End If
                Next
                MySQL_Commandtext = Left(MySQL_Commandtext, MySQL_Commandtext.Length - 1)
                ' WhereAusdruck is appended verbatim after the SET list, and a semicolon is added
                ' when it lacks one.
                MySQL_Commandtext = MySQL_Commandtext & " " & WhereAusdruck
                If WhereAusdruck.Trim.EndsWith(";") = False Then
                    MySQL_Commandtext = MySQL_Commandtext & ";"
                End If


                MySQL_Kommando = New MySqlCommand(MySQL_Commandtext, MySQLVerbindung)
                For Each rssDictionary As DictionaryEntry In Hashliste
                    If rssDictionary.Value.ToString = "NULL" Then
                        MySQL_Kommando.Parameters.AddWithValue("@" & rssDictionary.Key.ToString, DBNull.Value)
                    ElseIf rssDictionary.Value.ToString.ToUpper.StartsWith("UNHEX('") Then
                        MySQL_Kommando.Parameters.AddWithValue("@" & rssDictionary.Key.ToString, rssDictionary.Value.ToString.ToLower.Replace("unhex('", "").Replace("')", ""))
                    Else
                        MySQL_Kommando.Parameters.AddWithValue("@" & rssDictionary.Key.ToString, rssDictionary.Value)
                    End If
                Next
                MySQLEQWP = MySQLExecuteQueryWithParameter(MySQL_Kommando, True)
                If MySQLEQWP.Result = False Then
                    Protokoll.WriteEntry("MySQL_UpdateOrInsert_Hash: (update) " & MySQLEQWP.Message & vbNewLine & MySQL_Commandtext, 999)
                    neueID = 0
                Else
                    neueID = -1
                End If
                Try
                    If IsNothing(MySQL_Kommando) = False Then MySQL_Kommando.Dispose()
                Catch ex As Exception

                End Try
            End If
        End If
EndeMySQL_UpdateOrInsert_Hash:
        MySQL_UpdateOrInsert_Hash = neueID
        MYSQL_EXECUTE = False
    End Function

    ''' <summary>
    ''' Returns the MD5 of the input as 32 upper-case hex digits. The input is encoded as ASCII, so
    ''' every character outside ASCII becomes "?" before hashing; "ä" and "ö", for example, give the
    ''' same hash.
    ''' </summary>
    Function MySQLGetHex(Eingabe As String) As String
        Dim md5Erzeuger As MD5 = MD5.Create()
        Dim inputBytes As Byte() = System.Text.Encoding.ASCII.GetBytes(Eingabe)
        Dim hash As Byte() = md5Erzeuger.ComputeHash(inputBytes)

        ' step 2, convert byte array to hex string
        Dim sb As New System.Text.StringBuilder()
        For i As Integer = 0 To hash.Length - 1
            sb.Append(hash(i).ToString("X2"))
        Next
        Return sb.ToString()

    End Function

    ''' <summary>
    ''' MD5 as 32 lower-case hex digits: BitConverter produces dash-separated pairs, which are
    ''' removed before lowering. Only the exact value "LATIN1" selects ISO-8859-1; any other value,
    ''' including "latin1", hashes the UTF-8 bytes, so text with umlauts hashes differently in the
    ''' two modes.
    ''' </summary>
    Public Function MySQLMD5Hash(Eingabestring As String, Optional Codierung As String = "LATIN1") As String
        ' Create a new instance of the MD5 object.
        Dim md5Hasher As MD5 = MD5.Create()
        Dim data As Byte()
        ' Convert the input string to a byte array and compute the hash.
        If Codierung = "LATIN1" Then
            data = System.Text.Encoding.GetEncoding("iso-8859-1").GetBytes(Eingabestring)
        Else
            data = System.Text.Encoding.UTF8.GetBytes(Eingabestring)
        End If
        Return BitConverter.ToString(md5Hasher.ComputeHash(data)).Replace("-", String.Empty).ToLower()

    End Function

    ''' <summary>
    ''' Returns True when the server variable exists and its value contains Suchbegriff, compared in
    ''' upper case; e.g. ("sql_mode", "strict_trans_tables") is True when that mode appears in the
    ''' comma-separated sql_mode value. Uses adapter slot MySQLDataAdapter_Variablen and the
    ''' DataTable VARIABLE. Each row's name is compared again exactly (case-insensitive, trimmed),
    ''' since LIKE can match more names than the one requested.
    ''' </summary>
    Public Function MySQLCheckVariable(Variablenname As String, Suchbegriff As String) As Boolean
        Dim SQL_Ausdruck As String

        SQL_Ausdruck = "Show variables like '" & MySqlHelper.EscapeString(Variablenname) & "';"
        If MySQLFillDataset("VARIABLE", MySQLDataAdapter_Variablen, KompletterSQL_Ausdruck:=SQL_Ausdruck) = False Then
            Meldung = "Die Systemvariable: " & Variablenname & " scheint es nicht zu geben."
            Protokoll.WriteEntry(Meldung, 999)
            MySQLCheckVariable = False
            Exit Function
        End If
        Try

            If MySQLDataset.Tables("VARIABLE").Rows.Count = 0 Then
                MySQLCheckVariable = False
                Exit Function
            End If
        Catch ex As Exception

        End Try
        For Each Zeile As DataRow In MySQLDataset.Tables("VARIABLE").Rows
            If StringNOTDBNull(Zeile.Item("variable_name"), "").ToUpper = Variablenname.ToUpper.Trim Then
                If StringNOTDBNull(Zeile.Item("value"), "").ToUpper.Contains(Suchbegriff.ToUpper) Then
                    Return True
                End If
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Builds the connection settings from the program parameters and, as a side effect, reloads
    ''' the two retry settings into the module fields that MySQLConnectToDatabase reads. The
    ''' database name is set only with Mit_Database, so without it the connection opens with no
    ''' default schema. With SslMode Preferred, encryption is used when the server offers it and the
    ''' connection is unencrypted otherwise.
    ''' </summary>
    Public Function GetMySQLZugangsdaten(Optional Mit_Database As Boolean = False) As MySqlConnectionStringBuilder

        MySQLRetryConnectAttempt = FBGetProgrammParameter("MySQLRetryConnectAttempt", FBProgramParameterType.INTEGER, "APPPARAMETER", Nothing)
        MySQLRetryConnectWaitTimeInSeconds = FBGetProgrammParameter("MySQLRetryConnectWaitTimeInSeconds", FBProgramParameterType.INTEGER, "APPPARAMETER", Nothing)

        Dim mycsb As New MySqlConnectionStringBuilder

        mycsb.Server = FBGetProgrammParameter("MySQLServerIP", FBProgramParameterType.STRING, "APPPARAMETER", Nothing).ToString
        mycsb.UserID = FBGetProgrammParameter("MySQLUserID", FBProgramParameterType.STRING, "APPPARAMETER", Nothing).ToString
        mycsb.Password = FBGetProgrammParameter("MySQLPassword", FBProgramParameterType.PASSWORD, "APPPARAMETER", Nothing).ToString
        Try
            ' A port value that does not convert throws here and 3306 is used instead.
            mycsb.Port = FBGetProgrammParameter("MySQLPort", FBProgramParameterType.STRING, "APPPARAMETER", Nothing).ToString
        Catch ex As Exception
            mycsb.Port = 3306
        End Try
        mycsb.ConnectionTimeout = 30
        ' utf8 plus the same zero-date, no-pooling and 300 s command-timeout settings that
        ' MySQLConnectToDatabase applies again to its builder; AllowBatch lets one command text
        ' carry several statements separated by semicolons.
        mycsb.CharacterSet = "utf8"

        If Mit_Database Then
            mycsb.Database = FBGetProgrammParameter("MySQLDataBase", FBProgramParameterType.STRING, "APPPARAMETER", Nothing).ToString
        End If

        mycsb.AllowBatch = True
        mycsb.AllowUserVariables = True
        mycsb.AllowZeroDateTime = True
        mycsb.Pooling = False
        mycsb.DefaultCommandTimeout = 300

        mycsb.SslMode = MySqlSslMode.Preferred

        Return mycsb
    End Function

    ''' <summary>
    ''' Lists all tables of the current database via SHOW TABLES into the DataTable SHOWTABLES
    ''' (adapter slot 10), skipping names ending in _csview in any letter case. Returns Nothing, not
    ''' an empty set, when reading the rows throws, so callers must check for Nothing; a fill that
    ''' leaves no SHOWTABLES table also ends there.
    ''' </summary>
    Function MySQLGetAllTablenames() As HashSet(Of String)
        Dim Tabelle As String
        MySQLGetAllTablenames = New HashSet(Of String)

        MySQLFillDataset("SHOWTABLES", 10, KompletterSQL_Ausdruck:="SHOW TABLES")
        Try
            For Each Zeile As DataRow In MySQLDataset.Tables("SHOWTABLES").Rows
                Tabelle = Zeile(0).ToString
                If Not Tabelle.ToLower.EndsWith("_csview") Then
                    MySQLGetAllTablenames.Add(Zeile(0).ToString)
                End If
            Next
        Catch ex As Exception
            Meldung = "Fehler beim Laden der Namen aller Datenbanktabellen: " & vbNewLine & ex.Message
            Protokoll.WriteEntry(Meldung, 999)
            Return Nothing
        End Try
        Return MySQLGetAllTablenames
    End Function

    Public Function MySQLGetVersion() As String
        ' Server version string from SELECT VERSION(), or "" when the query fails.
        Return MySQLGetStringVALUE("Select Version();")
    End Function

    ''' <summary>
    ''' Closes and disposes the shared connection and sets it to Nothing, so later helpers find
    ''' MySQLVerbindung empty and go through Mysql_CheckTableState before running anything.
    ''' MySQL_CheckTableState_InBearbeitung is cleared in every case, even when there was no
    ''' connection.
    ''' </summary>
    Public Sub MySQLVerbindung_Trennen()
        Protokoll.WriteEntryProcedure("Die MySQL Verbindung soll getrennt werden", 10)

        If Not IsNothing(MySQLVerbindung) Then
            Try
                MySQLVerbindung.Close()
            Catch ex As Exception
            End Try
            MySQLVerbindung.Dispose()
            Try
                MySQLVerbindung = Nothing
            Catch ex As Exception

            End Try
        End If
        MySQL_CheckTableState_InBearbeitung = False
    End Sub

End Module
