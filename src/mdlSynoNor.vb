' Holds the application's module-level routines for shutdown, database setup, license validation,
' MySQL connection upkeep and loading the mail settings for log notices. They share module-wide
' state: the Protokoll log, the Meldung message buffer, the connection string builders FBcsb and
' Mysqlcsb, and the Lizenz flag. FB_Database_Connectionstring fills FBcsb. Lizenzcheck,
' Mysql_CheckTableState and Email_ProtokollParameter_Zusammenstellen read their settings through
' FBGetProgrammParameter or FBHashGetProgrammParameter. Every error dialog here that ends the
' program goes through Programm_Abbruch into Programm_Beenden, whose End statement stops the
' process at once.
Imports System.IO
Imports System.Reflection
Imports combit.ListLabel19
Imports FirebirdSql.Data.FirebirdClient
Imports MySql.Data.MySqlClient


Partial Module mdlSynoNor
  Public LL_Define_Fields_LastField As String
  Declare Function SetWindowPos Lib "user32.dll" (ByVal hwnd As IntPtr, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
  ''' <summary>
  ''' Shuts the application down. Each cleanup step sits in its own Try with an empty Catch, so a
  ''' failing step (for example disconnecting an FTP object that never connected) does not keep the
  ''' later steps or the final End from running.
  ''' </summary>
  Public Sub Programm_Beenden()

    ' The log is closed before the cleanup steps, so nothing that happens after this point is
    ' written to it.
    If Protokollfunktion = True Then
      Protokoll.WriteEntry("Das Programm wurde beendet.", 999)
      Protokoll.Close()
    End If

    'Verschachtelung 
    Try
      ChilkatFTP.Disconnect()
    Catch ex As Exception

    End Try
    Try
      ChilkatFTP.Dispose()
    Catch ex As Exception

    End Try

    'Programm beenden
    Cursor.Current = Cursors.Default
    ' The splash form may already be closed or disposed, so an error here is swallowed too.
    Try
      FrmSplashScreen.Close()
    Catch ex As Exception

    End Try

    End

  End Sub
  ''' <summary>
  ''' Never returns to its caller, because Programm_Beenden ends with End.
  ''' </summary>
  Public Sub Programm_Abbruch()
    MessageBox.Show("Das Programm wird nun beendet.", "FEHLER!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, 0)
    Programm_Beenden()
  End Sub
  ''' <summary>
  ''' Chooses between an embedded database file and a Firebird server, based on the optional INI
  ''' file. If the file is missing or FBServer is empty, embedded mode is used. If a server is
  ''' named, it must answer a ping, or the program is aborted. The result is left in the shared
  ''' FBcsb builder.
  ''' </summary>
  Public Sub FB_Database_Connectionstring()

    FBcsb = New FbConnectionStringBuilder
    Dim IniDateiName As String = CommonAppDataFolder & "\Datenbank\SynoNor.INI"
    Dim DBModeWanted As String = ""
    Dim DatabaseAlias As String = ""
    Protokoll.WriteEntry("Es wird geprüft, ob es diese Datei gibt: '" & IniDateiName & "'", 999)

    If File.Exists(IniDateiName) = False Then
      'eingebettet
      DBModeWanted = "EMBEDDED"
      Protokoll.WriteEntryProcedure("Datenbankzugriff erfolgt über Embedded Database", 999)
    Else
      'schauen ob eines eingetragen ist
      Dim ini As New INIAccess

      ' INIRead is given "" as its default, so a missing key is handled the same way as an empty
      ' one.
      FBserver = ini.INIRead(IniDateiName, "Database", "FBServer", "")
      DatabaseAlias = ini.INIRead(IniDateiName, "Database", "DATABASEALIAS", "")

      If FBserver = "" Then
        'eingebettet
        DBModeWanted = "EMBEDDED"
        Protokoll.WriteEntryProcedure("Ini Datei gefunden - aber kein Datenbankserver hinterlegt. Datenbankzugriff erfolgt über Embedded Database. Ansonsten: FBServer=xxxx eintragen", 999)
      Else
        Try
          ' The ping waits 250 ms. The dialog offers only an OK button, so the OK comparison
          ' always holds and an unreachable server always ends the program.
          If My.Computer.Network.Ping(FBserver, 250) = False Then
            Meldung = "Der FBSERVER: " & FBserver & " kann nicht angepingt werden - evtl. besteht kein Zugriff auf den Rechner." & vbCrLf & "Prüfen Sie die INI Datei."
            Protokoll.WriteErrorEntry("FB_Database_Connectionstring: " & Meldung)
            If MessageBox.Show(Meldung, "FBSERVER nicht erreichbar.", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2, 0) = DialogResult.OK Then
              Programm_Abbruch()
            End If
          End If
        Catch ex As Exception
          ' A ping can throw instead of returning False, for example when the host name cannot be
          ' resolved. That path shows the same text and aborts as well.
          Meldung = "Der FBSERVER: " & FBserver & " kann nicht angepingt werden - evtl. besteht kein Zugriff auf den Rechner." & vbCrLf & "Prüfen Sie die INI Datei."
          Protokoll.WriteErrorEntry("FB_Database_Connectionstring: " & Meldung)
          If MessageBox.Show(Meldung, "FBSERVER evtl. nicht erreichbar.", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2, 0) = DialogResult.OK Then
            Programm_Abbruch()
          End If
        End Try

        DBModeWanted = "SERVER"
      End If
    End If

    ' Server mode: the alias defaults to "SynoNor" when the INI leaves it empty, Firebird's
    ' standard port 3050 is used, and pooled connections are recycled after 30 seconds.
    If DBModeWanted = "SERVER" Then
      If DatabaseAlias = "" Then
        DatabaseAlias = "SynoNor"
      End If
      FBcsb.Database = DatabaseAlias
      FBcsb.ServerType = FbServerType.Default
      FBcsb.DataSource = FBserver
      FBcsb.Port = 3050
      FBcsb.Charset = "NONE"
      FBcsb.ConnectionLifeTime = 30
      FBcsb.Pooling = True
      Meldung = "Datenbankserver: " & FBserver & " - Alias: " & DatabaseAlias
      Protokoll.WriteEntryProcedure(Meldung, 999)
    Else
      ' Embedded mode opens the database file directly from the common application data folder,
      ' with pooling turned off.
      FBcsb.Database = CommonAppDataFolder & "\Datenbank\SynoNor.FDB"
      FBcsb.ServerType = FbServerType.Embedded
      FBcsb.Pooling = False
      Meldung = "Embedded Datenbank wird verwendet."
      Protokoll.WriteEntry("FB_Database_Connectionstring: " & Meldung, 999)

    End If

    ' The user, password and SQL dialect 3 apply to both modes.
    FBcsb.UserID = "SYSDBA"
    FBcsb.Password = "masterkey"
    FBcsb.Dialect = 3

  End Sub
  ''' <summary>
  ''' Reads the license file and passes it through Text_Entschluesseln, then finds each field by
  ''' searching for its keyword. Lizenz becomes True only when every check passes. Each failure
  ''' either jumps straight to keinegueltigeLizenz or sets a flag that keeps the final test false.
  ''' </summary>
  Public Sub Lizenzcheck()

    Dim Lizenzdatei As String = CommonAppDataFolder & "\Lizenz\SynoNor.CS"
    Dim Lizenzinhalt As String = ""
    Dim Position As Integer
    Dim TextZN As String = ""
    Dim Webadresse As String = ""
    Dim KundenID As String = StringNOTDBNull(FBGetProgrammParameter("ShopAdresse", FBProgramParameterType.STRING, "APPPARAMETER", Nothing), "")

    Dim InvalidLizenzEnddatum As Boolean = False
    Dim InvalidLizenzDatumUser As Boolean = False
    Dim InvalidLizenzProgramname As Boolean = False
    Dim InvalidWebsite As Boolean = False
    Dim Lizenzcontent As String = ""

    SynoNorLizenz.Keine_Lizenzdatei_gefunden = False
    SynoNorLizenz.IstDemo = False

    SynoNorLizenz.Programmname = "-----"
    ' Until a valid end date is read, the license record holds yesterday's date, so it reads as
    ' expired.
    SynoNorLizenz.Endedatum = DateAdd(DateInterval.Day, -1, Now)
    SynoNorLizenz.Programmversion = "1"
    SynoNorLizenz.Hashcode = ""
    SynoNorLizenz.Keine_Lizenzdatei_gefunden = False


    CSProgrammName = "SYNONOR"

    If File.Exists(Lizenzdatei) Then
      Lizenzinhalt = My.Computer.FileSystem.ReadAllText(Lizenzdatei)
      ' All the keyword searches below run on the text returned here, not on the raw file content.
      Lizenzinhalt = Text_Entschluesseln("LICENSE_KEY_PLACEHOLDER", Lizenzinhalt, True)
    Else
      SynoNorLizenz.Keine_Lizenzdatei_gefunden = True
      Protokoll.WriteEntry("Es wurde keine Lizenzdatei: " & Lizenzdatei & " gefunden.", 999)
      GoTo keinegueltigeLizenz
    End If

    'WEBSITE
    Position = InStr(Lizenzinhalt, "WEBSITE:")
    If Position > 0 Then
      ' Takes everything after the 8-character "WEBSITE:" marker up to the end of the text,
      ' trimmed. Any entries that follow it in the file therefore become part of the website
      ' value.
      Webadresse = Mid(Lizenzinhalt, Position + 8).Trim
      SynoNorLizenz.Webseite = Webadresse
    Else
      SynoNorLizenz.Keine_Lizenzdatei_gefunden = True
      Protokoll.WriteEntry("In der Lizenzdatei fehlt die WEBSITE !", 999)
      GoTo keinegueltigeLizenz
    End If

    'Programmname
    Position = InStr(Lizenzinhalt, "PROGRAMMNAME:")
    If Position > 0 Then
      ' Skips the 13-character "PROGRAMMNAME:" marker and keeps the text up to the next carriage
      ' return, so a CR must follow the value. The comparison below ignores case.
      TextZN = Mid(Lizenzinhalt, Position + 13)
      Position = InStr(TextZN, vbCr)
      TextZN = Left(TextZN, Position - 1)
      If TextZN.ToUpper <> "SYNONOR" Then
        ' A wrong name is only flagged and logged. Checking continues, but Lizenz cannot become
        ' True.
        InvalidLizenzProgramname = True
        Meldung = "Der Programmname der Lizenz stimmt nicht. (" & TextZN & ")"
        Protokoll.WriteErrorEntry("Lizenz: " & Meldung)
      Else
        SynoNorLizenz.Programmname = TextZN
      End If
    Else
      SynoNorLizenz.Programmname = "-----"
      SynoNorLizenz.Keine_Lizenzdatei_gefunden = True
      Protokoll.WriteEntry("Kein Programmname in der Lizenzdatei gefunden.", 999)
      GoTo keinegueltigeLizenz
    End If


    'IstDemoprogramm
    If Lizenzinhalt.ToUpper().Contains("DEMO:JA") Then
      ' Set when "DEMO:JA" appears anywhere in the text, in any letter case. Otherwise it stays
      ' False from the reset above.
      SynoNorLizenz.IstDemo = True
    End If

    'LicenseEndDate
    Position = InStr(Lizenzinhalt, "ENDEDATUM:")
    If Position > 0 Then
      ' Skips the 10-character "ENDEDATUM:" marker and reads up to the next carriage return, like
      ' the program name.
      Lizenzcontent = Mid(Lizenzinhalt, Position + 10)
      Position = InStr(Lizenzcontent, vbCr)
      Lizenzcontent = Left(Lizenzcontent, Position - 1)
      If Len(Lizenzcontent) = 0 Then
        InvalidLizenzEnddatum = True
      Else
        ' DateValue parses with the current culture and gives midnight. Adding one day keeps the
        ' license valid for the whole end day. Example: an end date of 31.12. stays valid until
        ' 1.1. 00:00.
        If DateAdd(DateInterval.Day, 1, DateValue(Lizenzcontent)) < Now Then
          Meldung = "Ihre SynoNor Lizenz ist abgelaufen.(" & Lizenzcontent.ToString & ")"
          Protokoll.WriteEntry(Meldung, 999)
          MessageBox.Show(Meldung)
          SynoNorLizenz.Keine_Lizenzdatei_gefunden = True
          GoTo keinegueltigeLizenz
        Else
          SynoNorLizenz.Endedatum = Lizenzcontent
        End If
      End If
    Else
      InvalidLizenzEnddatum = True
      SynoNorLizenz.Keine_Lizenzdatei_gefunden = True
      Protokoll.WriteEntry("In der Lizenzdatei ist kein Ende-Datum enthalten.", 999)
      GoTo keinegueltigeLizenz
    End If

    ' Bei Internet holen wir jetzt die Zeit und checken den Lizenzende Tag.
    Dim InternetDatum As Date = mdlAllgemein.Atomzeit("europe.pool.ntb.org")
    ' A result with Year 1 (the default Date) means no network time was obtained, and the check is
    ' skipped. Otherwise, a local clock more than 10 days off in either direction marks the end
    ' date invalid. Example: a clock 15 days behind fails.
    If InternetDatum.Year <> 1 AndAlso Math.Abs(DateDiff(DateInterval.Day, InternetDatum, Now())) > 10 Then
      MessageBox.Show("Ein interner Fehler 1722 beim Prüfen der Lizenz ist aufgetaucht - bitte kontaktieren Sie Allerex.")
      Lizenz = False
      InvalidLizenzEnddatum = True
    End If

    ' Zusammenziehen der Lizenzprüfung

    If InvalidLizenzDatumUser = False AndAlso InvalidLizenzEnddatum = False AndAlso InvalidLizenzProgramname = False AndAlso InvalidWebsite = False Then
      ' Reached only when no invalid flag is set. Any set flag falls through to the label below.
      Lizenz = True
      Exit Sub
    End If

' Shared exit for every failed check: the license is marked missing and Lizenz is cleared.
keinegueltigeLizenz:
    SynoNorLizenz.Keine_Lizenzdatei_gefunden = True
    Lizenz = False


  End Sub
  ''' <summary>
  ''' Makes sure a usable MySQL connection exists and returns False only when a reconnect attempt
  ''' fails. An open connection that pings without an exception is kept as it is, and the function
  ''' returns True. In every other case (ping throws, connection not open, or no connection object
  ''' yet) it rebuilds Mysqlcsb from the stored parameters and reconnects. The wait cursor is shown
  ''' only while this runs.
  ''' </summary>
  Public Function Mysql_CheckTableState() As Boolean

    Cursor.Current = Cursors.WaitCursor
    Dim ReturnValue As Boolean = True
    Dim Connected As Boolean

    Dim MysqlDatabase As String
    Dim MySQLServerAdress As String
    Dim MySQLUserID As String
    Dim MySQLPassword As String
    Dim MySQLPort As Integer
    Dim SSHTunnelUsed As Boolean

    If Not IsNothing(MySQLVerbindung) Then
      Meldung = ""
      If MySQLVerbindung.State = ConnectionState.Open Then
        ' Only an exception from Ping counts as a lost connection here.
        Try
          ' Testen mit einem Ping bevor irgendein Schaden entsteht
          MySQLVerbindung.Ping()
          Connected = True
        Catch ex As Exception
          Connected = False
        End Try

        ' Checken, ob der Server noch erreichbar ist
        If Connected = False Then

          ' The SSH flag comes from the APPPARAMETER group, while the MySQL values come from
          ' FBHashGetProgrammParameter. The port is stored as a string and converted with CInt, so
          ' a non-numeric value throws.
          SSHTunnelUsed = CBool(FBGetProgrammParameter("SSHUse", FBProgramParameterType.BOOLEAN, "APPPARAMETER", Nothing))

          MysqlDatabase = CStr(FBHashGetProgrammParameter("MySQLDatabase", FBProgramParameterType.STRING))
          MySQLServerAdress = CStr(FBHashGetProgrammParameter("MySQLServerIP", FBProgramParameterType.STRING))
          MySQLUserID = CStr(FBHashGetProgrammParameter("MySQLUserID", FBProgramParameterType.STRING))
          MySQLPassword = CStr(FBHashGetProgrammParameter("MySQLPassword", FBProgramParameterType.PASSWORD))
          MySQLPort = CInt(FBHashGetProgrammParameter("MySQLPort", FBProgramParameterType.STRING))
          ' Neuverbindung erstellen
          Mysqlcsb = New MySqlConnectionStringBuilder

          Mysqlcsb.Database = MysqlDatabase
          Mysqlcsb.Server = MySQLServerAdress
          Mysqlcsb.UserID = MySQLUserID
          Mysqlcsb.Password = MySQLPassword
          Mysqlcsb.Port = CUInt(MySQLPort)
          Meldung = " Pingresult = False - Neuverbindung mit: " & MysqlDatabase & "-" & MySQLServerAdress & "-" & MySQLUserID & "-" & MySQLPort.ToString
          Protokoll.WriteEntryProcedure(Meldung, 999)
          ' MySQLConnectToDatabase returns an empty string on success. Any other text is treated
          ' as a failure.
          If MySQLConnectToDatabase(Mysqlcsb, SSHTunnelUsed) <> "" Then
            ReturnValue = False
            Meldung = "Neues Verbinden hat nicht geklappt."
            Protokoll.WriteEntryProcedure(Meldung, 999)
            Application.DoEvents()
          Else
            Meldung = "Neues Verbinden hat geklappt."
            Protokoll.WriteEntryProcedure(Meldung, 999)
            ' The version query runs only while SWVersionInteger is still 0, so it happens once
            ' and is not repeated on later reconnects.
            If SWVersionInteger = 0 Then
              Shopware5_APIGetVersion_HTTP()
            End If
            Application.DoEvents()
          End If
        End If
      Else
        ' The connection object exists but is not open: the same rebuild and reconnect as above.
        MysqlDatabase = CStr(FBHashGetProgrammParameter("MySQLDatabase", FBProgramParameterType.STRING))
        MySQLServerAdress = CStr(FBHashGetProgrammParameter("MySQLServerIP", FBProgramParameterType.STRING))
        MySQLUserID = CStr(FBHashGetProgrammParameter("MySQLUserID", FBProgramParameterType.STRING))
        MySQLPassword = CStr(FBHashGetProgrammParameter("MySQLPassword", FBProgramParameterType.PASSWORD))
        MySQLPort = CInt(FBHashGetProgrammParameter("MySQLPort", FBProgramParameterType.STRING))
        SSHTunnelUsed = CBool(FBGetProgrammParameter("SSHUse", FBProgramParameterType.BOOLEAN, "APPPARAMETER", Nothing))
        ' Neuverbindung erstellen
        Mysqlcsb = New MySqlConnectionStringBuilder

        Mysqlcsb.Database = MysqlDatabase
        Mysqlcsb.Server = MySQLServerAdress
        Mysqlcsb.UserID = MySQLUserID
        Mysqlcsb.Password = MySQLPassword
        Mysqlcsb.Port = CUInt(MySQLPort)
        Meldung = " Verbindung nochmals herstellen - Neuverbindung mit: " & MysqlDatabase & "-" & MySQLServerAdress & "-" & MySQLUserID & "-" & MySQLPort.ToString
        Protokoll.WriteEntryProcedure(Meldung, 999)
        If MySQLConnectToDatabase(Mysqlcsb, SSHTunnelUsed) <> "" Then
          ReturnValue = False
          Meldung = "Verbindung konnte nicht hergestellt werden!"
          Protokoll.WriteEntryProcedure(Meldung, 999)
        Else
          Application.DoEvents()
          If SWVersionInteger = 0 Then
            Shopware5_APIGetVersion_HTTP()
          End If
          Meldung = "Verbindung erfolgreich hergestellt"
          Protokoll.WriteEntryProcedure(Meldung, 999)
        End If
      End If
    Else
      ' No connection object exists yet, for example on the first call. The connection is built
      ' from scratch.
      SSHTunnelUsed = CBool(FBGetProgrammParameter("SSHUse", FBProgramParameterType.BOOLEAN, "APPPARAMETER", Nothing))
      MysqlDatabase = CStr(FBHashGetProgrammParameter("MySQLDatabase", FBProgramParameterType.STRING))
      MySQLServerAdress = CStr(FBHashGetProgrammParameter("MySQLServerIP", FBProgramParameterType.STRING))
      MySQLUserID = CStr(FBHashGetProgrammParameter("MySQLUserID", FBProgramParameterType.STRING))
      MySQLPassword = CStr(FBHashGetProgrammParameter("MySQLPassword", FBProgramParameterType.PASSWORD))
      MySQLPort = CInt(FBHashGetProgrammParameter("MySQLPort", FBProgramParameterType.STRING))
      ' Neuverbindung erstellen
      Mysqlcsb = New MySqlConnectionStringBuilder

      Mysqlcsb.Database = MysqlDatabase
      Mysqlcsb.Server = MySQLServerAdress
      Mysqlcsb.UserID = MySQLUserID
      Mysqlcsb.Password = MySQLPassword
      Mysqlcsb.Port = CUInt(MySQLPort)
      Meldung = " Verbindung war geschlossen - Neuverbindung mit: " & MysqlDatabase & " - " & MySQLServerAdress & " - " & MySQLUserID & MySQLPort.ToString
      Protokoll.WriteEntryProcedure(Meldung, 999)
      Application.DoEvents()
      If MySQLConnectToDatabase(Mysqlcsb, SSHTunnelUsed) <> "" Then
        Meldung = "Verbindung konnte nicht hergestellt werden!"
        Protokoll.WriteEntryProcedure(Meldung, 999)
        ReturnValue = False
      Else
        Application.DoEvents()
        Meldung = "Verbindung erfolgreich hergestellt"
        Protokoll.WriteEntryProcedure(Meldung, 999)
        If SWVersionInteger = 0 Then
          Shopware5_APIGetVersion_HTTP()
        End If
        ReturnValue = True
      End If
    End If

    ' Cursor aufräumen
    Cursor.Current = Cursors.Default
    Return ReturnValue

  End Function
  ''' <summary>
  ''' Loads the SMTP settings used for log notices from the APPPARAMETER group. The NotDBNull
  ''' helpers supply defaults when a value is missing: empty strings, port 0 and False for the
  ''' flags. The password is converted with CStr only, without a default, and the priority is always
  ''' 1.
  ''' </summary>
  Public Sub Email_ProtokollParameter_Zusammenstellen()

    SMTPProtokollParameter.AuthPassword = CStr(FBGetProgrammParameter("smtpauthpassword", FBProgramParameterType.PASSWORD, "APPPARAMETER", Nothing))
    SMTPProtokollParameter.AuthUser = StringNOTDBNull(FBGetProgrammParameter("smtpAuthUserName", FBProgramParameterType.STRING, "APPPARAMETER", Nothing), "")
    SMTPProtokollParameter.EmailNotice_Hard_Error = BooleanNotDBnull(FBGetProgrammParameter("EmailNotice_Hard_Error", FBProgramParameterType.BOOLEAN, "APPPARAMETER", Nothing), False)
    SMTPProtokollParameter.SMTPServer = StringNOTDBNull(FBGetProgrammParameter("smtpserver", FBProgramParameterType.STRING, "APPPARAMETER", Nothing), "")
    SMTPProtokollParameter.SMTPPort = IntegerNotDBNull(FBGetProgrammParameter("SMTPport", FBProgramParameterType.STRING, "APPPARAMETER", Nothing), 0)
    SMTPProtokollParameter.Mailfrom = StringNOTDBNull(FBGetProgrammParameter("SMTPAbsender", FBProgramParameterType.STRING, "APPPARAMETER", Nothing), "")
    SMTPProtokollParameter.Mailto = StringNOTDBNull(FBGetProgrammParameter("SMTPEmpfaenger", FBProgramParameterType.STRING, "APPPARAMETER", Nothing), "")
    SMTPProtokollParameter.Prio = 1
    SMTPProtokollParameter.EnableSSL = mdlAllgemein.BooleanNotDBnull(FBGetProgrammParameter("SMTPEnableSSL", FBProgramParameterType.BOOLEAN, "APPPARAMETER", Nothing), False)
  End Sub
End Module
