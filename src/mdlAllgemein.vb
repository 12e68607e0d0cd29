Imports System.IO
Imports System.Net
Imports System.Net.Mail
Imports System.Net.Sockets

''' <summary>
''' Allgemeine Hilfsfunktionen: Meldungspuffer, Protokoll, Umwandlungen ohne DBNull, Formular-
''' und Dateihelfer, Mailversand, Download der Lieferantendateien.
''' </summary>
Module mdlAllgemein

    ''' <summary>Gemeinsamer Meldungspuffer für MessageBox und Protokoll.</summary>
    Public Meldung As String = ""
    ''' <summary>
    ''' Stays Nothing until the program creates it. Most helpers here write to it without a check,
    ''' so it must exist before they run; only Ausnahmefehler_Melden tests for Nothing first.
    ''' </summary>
    Public Protokoll As Protokolldatei
    ''' <summary>0 = normal, 10 = maximale Protokollierung (Einträge der Stufe 10 werden geschrieben).</summary>
    Public Protokoll_Protokollierstufe As Integer = 0
    ''' <summary>True, sobald die Protokolldatei geöffnet ist.</summary>
    Public Protokollfunktion As Boolean = False
    ''' <summary>Laufvariable der For-Each-Schleifen über AllControls(...).</summary>
    Public ctl As Control

    ''' <summary>
    ''' Holds an empty string until it is set. Protokollordneröffnen and SysInfo_in_Protokoll read
    ''' it, so it has to be set before they run.
    ''' </summary>
    Private mCommonAppDataFolder As String = ""
    ''' <summary>Datenordner des Programms (&lt;CommonApplicationData&gt;\Allerex\SynoNor).</summary>
    Public Property CommonAppDataFolder() As String
        Get
            Return mCommonAppDataFolder
        End Get
        Set(value As String)
            mCommonAppDataFolder = value
        End Set
    End Property

    ''' <summary>
    ''' These values match the Stufe argument of Protokolldatei.WriteEntry: 0 and 999 are always
    ''' written, 10 only at maximum logging.
    ''' </summary>
    Public Enum e_Level
        Keine = 0
        Ausgabe = 999
    End Enum
    Public Enum LogMeldungstyp
        TRACE = 10
    End Enum
    Public Enum er
        Debug = 10
    End Enum

    Public Enum BGWProgressArt
        MELDUNG
        DGVSTATUSMELDUNG
        FORTSCHRITTSANZEIGE
        FEHLER
        MESSAGEBOX
        HINWEISFORMULAR
    End Enum
    ''' <summary>Fortschrittsmeldung eines BackgroundWorkers (UserState von ReportProgress).</summary>
    Public Structure BGWProgress
        Dim Art As BGWProgressArt
        Dim Meldung As String
        Dim DGVStatusmeldung As String
        Dim Counter As Integer
        Dim Rekordanzahl As Integer
    End Structure

    ''' <summary>Alle Steuerelemente eines Containers, auch die verschachtelten.</summary>
    Public Function AllControls(Container As Control) As ArrayList
        ' Walks the tree in pre-order: each control is added before its own children, so a group
        ' box comes before the text boxes inside it.
        Dim Liste As New ArrayList
        For Each c As Control In Container.Controls
            Liste.Add(c)
            Liste.AddRange(AllControls(c))
        Next
        Return Liste
    End Function

    Public Function StringNOTDBNull(Wert As Object, Optional Vorgabe As String = "") As String
        If IsNothing(Wert) OrElse IsDBNull(Wert) Then Return Vorgabe
        Return CStr(Wert)
    End Function

    ''' <summary>Wert ohne DBNull/Nothing umgewandelt; ist er leer oder nicht umwandelbar, die Vorgabe.</summary>
    Private Function OhneDBNull(Of T)(Wert As Object, Vorgabe As T, Umwandlung As Func(Of Object, T)) As T
        ' Nothing and DBNull never reach the conversion. Any exception the conversion throws, such
        ' as for unparsable text or an overflow, also yields the default.
        If IsNothing(Wert) OrElse IsDBNull(Wert) Then Return Vorgabe
        Try
            Return Umwandlung(Wert)
        Catch ex As Exception
            Return Vorgabe
        End Try
    End Function

    Public Function BooleanNotDBnull(Wert As Object, Optional Vorgabe As Boolean = False) As Boolean
        Return OhneDBNull(Wert, Vorgabe, Function(w)
                                             ' Strings are checked first for the German and
                                             ' English words, ignoring case and surrounding
                                             ' spaces. " ja " gives True and blank text gives the
                                             ' default; any other text falls through to CBool, and
                                             ' if that throws, to the default.
                                             If TypeOf w Is String Then
                                                 Dim s As String = CStr(w).Trim.ToUpper
                                                 If s = "" Then Return Vorgabe
                                                 If s = "TRUE" OrElse s = "WAHR" OrElse s = "JA" Then Return True
                                                 If s = "FALSE" OrElse s = "FALSCH" OrElse s = "NEIN" Then Return False
                                             End If
                                             Return CBool(w)
                                         End Function)
    End Function

    Public Function IntegerNotDBNull(Wert As Object, Optional Vorgabe As Integer = 0) As Integer
        ' CInt throws for values outside the Integer range, and OhneDBNull turns that into the
        ' default, so a boxed Long of 3000000000 gives 0.
        Return OhneDBNull(Wert, Vorgabe, Function(w) CInt(w))
    End Function

    Public Function LongNotDBNull(Wert As Object, Optional Vorgabe As Long = 0) As Long
        Return OhneDBNull(Wert, Vorgabe, Function(w) CLng(w))
    End Function

    Public Function DoubleNOTDBNull(Wert As Object, Optional Vorgabe As Double = 0) As Double
        Return OhneDBNull(Wert, Vorgabe, Function(w) CDbl(w))
    End Function

    ''' <summary>
    ''' The default Nothing is Date.MinValue, midnight of 1 January of year 1.
    ''' </summary>
    Public Function DateNOTDBNull(Wert As Object, Optional Vorgabe As Date = Nothing) As Date
        Return OhneDBNull(Wert, Vorgabe, Function(w) CDate(w))
    End Function

    Public Function Replacestr(Text As String, Suchen As String, Ersetzen As String) As String
        ' A Nothing text gives an empty string instead of passing Nothing on to Replace.
        If IsNothing(Text) Then Return ""
        Return Replace(Text, Suchen, Ersetzen)
    End Function

    Public Function IsIde() As Boolean
        Return Debugger.IsAttached
    End Function

    ''' <summary>True, wenn der Thread mit einer deutschen Kultur läuft.</summary>
    Public Function DeutschesWindows() As Boolean
        ' Tests the thread's formatting culture, not the UI language; de-DE, de-AT and de-CH all
        ' count as German.
        Return Threading.Thread.CurrentThread.CurrentCulture.TwoLetterISOLanguageName = "de"
    End Function

    ''' <summary>
    ''' Matches Form.Name, not the caption, ignoring case. Returns the first open form with that
    ''' name, or Nothing if there is none.
    ''' </summary>
    Private Function OffenesFormular(Formularname As String) As Form
        For Each f As Form In Application.OpenForms
            If String.Compare(f.Name, Formularname, True) = 0 Then Return f
        Next
        Return Nothing
    End Function

    Public Function FormIsLoaded(Formularname As String) As Boolean
        Return Not IsNothing(OffenesFormular(Formularname))
    End Function

    Public Function FormIsVisible(Formularname As String) As Boolean
        Dim f As Form = OffenesFormular(Formularname)
        Return Not IsNothing(f) AndAlso f.Visible
    End Function

    ''' <summary>Programmversion; ausführlich mit Build-Nummer und Datum der Programmdatei.</summary>
    Public Function GetProgrammversion(Ausfuehrlich As Boolean) As String
        Dim v As Version = Reflection.Assembly.GetExecutingAssembly().GetName().Version
        ' The short form uses Major.Minor.Build, for example "Version 2.1.7". The long form adds
        ' the revision and the last write time of the program file.
        If Not Ausfuehrlich Then Return "Version " & v.Major & "." & v.Minor & "." & v.Build
        Return "Version " & v.ToString & " vom " & File.GetLastWriteTime(Reflection.Assembly.GetExecutingAssembly().Location).ToString
    End Function

    ''' <summary>Name der Prozedur, die den Aufrufer aufgerufen hat (für Fehlermeldungen).</summary>
    Public Function GetCallingProcedure() As String
        ' Frame 0 is this function and frame 1 its caller, so frame 2 is the caller's caller. When
        ' called from WriteErrorEntry, that is the method which wrote the log entry. Fewer than
        ' three frames give an empty name.
        Dim st As New StackTrace
        If st.FrameCount < 3 Then Return ""
        Dim m As Reflection.MethodBase = st.GetFrame(2).GetMethod
        Return m.DeclaringType.Name & "." & m.Name
    End Function

    Public Sub DeleteFilesAfterXDays(Ordner As String, Tage As Integer, Endung As String)
        If Not Directory.Exists(Ordner) Then Exit Sub
        For Each Datei As String In Directory.GetFiles(Ordner)
            ' Endung is given without the dot and compared without case, so "log" matches "A.LOG".
            ' Only files last written more than Tage days ago are deleted; a file that cannot be
            ' deleted is logged and skipped.
            If Path.GetExtension(Datei).TrimStart("."c).ToUpper = Endung.ToUpper AndAlso
               File.GetLastWriteTime(Datei) < Now.AddDays(-Tage) Then
                Try
                    File.Delete(Datei)
                Catch ex As Exception
                    Protokoll.WriteErrorEntry("Alte Protokolldatei kann nicht gelöscht werden: " & Datei & " - " & ex.Message)
                End Try
            End If
        Next
    End Sub

    Public Sub SysInfo_in_Protokoll()
        Dim Info As String = "Systeminformationen:" & vbCrLf
        Info &= "Betriebssystem: " & Environment.OSVersion.ToString & vbCrLf
        Info &= "64 Bit Prozess: " & Environment.Is64BitProcess.ToString & vbCrLf
        Info &= "Laufzeit: " & Environment.Version.ToString & vbCrLf
        Info &= "Rechnername: " & Environment.MachineName & vbCrLf
        Info &= "Benutzer: " & Environment.UserName & vbCrLf
        Info &= "Kultur: " & Threading.Thread.CurrentThread.CurrentCulture.Name & vbCrLf
        Info &= "Prozessoren: " & Environment.ProcessorCount.ToString & vbCrLf
        Info &= "Programmordner: " & Application.StartupPath & vbCrLf
        Info &= "Datenordner: " & CommonAppDataFolder
        ' Level 999 means this block is logged at every logging level.
        Protokoll.WriteEntry(Info, 999)
    End Sub

    Public Sub Protokollordneröffnen()
        Try
            ' Opens the folder through the shell. On failure the text goes both to the log and to
            ' a message box.
            Process.Start(CommonAppDataFolder & "\Protokoll")
        Catch ex As Exception
            Meldung = "Der Protokollordner " & CommonAppDataFolder & "\Protokoll kann nicht geöffnet werden: " & ex.Message
            Protokoll.WriteErrorEntry(Meldung)
            MessageBox.Show(Meldung)
        End Try
    End Sub

    ''' <summary>Uhrzeit eines NTP-Servers; Date-Vorgabewert (Jahr 1), wenn keiner antwortet.</summary>
    Public Function Atomzeit(Server As String) As Date
        Try
            ' Builds a 48-byte NTP request: the first byte sets the client-request header and all
            ' other bytes stay zero.
            Dim Anfrage(47) As Byte
            Anfrage(0) = &H1B
            Using udp As New UdpClient()
                ' Without an answer within two seconds, Receive throws and the Catch returns the
                ' default date.
                udp.Client.ReceiveTimeout = 2000
                udp.Connect(Server, 123)
                udp.Send(Anfrage, Anfrage.Length)
                Dim Gegenstelle As New IPEndPoint(IPAddress.Any, 0)
                Dim Antwort() As Byte = udp.Receive(Gegenstelle)
                If Antwort.Length < 48 Then Return Nothing
                Dim Sekunden As ULong = 0, Bruchteil As ULong = 0
                ' Bytes 40 to 47 hold the server's transmit time as a big-endian 32-bit seconds
                ' value and a 32-bit fraction; each pass shifts in one byte of both.
                For i As Integer = 40 To 43
                    Sekunden = (Sekunden << 8) Or Antwort(i)
                    Bruchteil = (Bruchteil << 8) Or Antwort(i + 4)
                Next
                ' The fraction counts units of 1/2^32 of a second, so a fraction of 2147483648
                ' adds 500 ms. The seconds count from 1 January 1900 UTC, and the result is
                ' converted to local time below.
                Dim Millisekunden As Double = Sekunden * 1000.0 + Bruchteil * 1000.0 / 4294967296.0
                Return New Date(1900, 1, 1, 0, 0, 0, DateTimeKind.Utc).AddMilliseconds(Millisekunden).ToLocalTime
            End Using
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Function ZeitdifferenzZweiUhrzeiten(Zeit1 As Date, Zeit2 As Date) As Integer
        ' The order of the arguments does not matter: 09:59:50 and 10:00:05 give 15 either way.
        ' Spans beyond the Integer range make CInt throw.
        Return CInt(Math.Abs(DateDiff(DateInterval.Second, Zeit1, Zeit2)))
    End Function

    Public Function BytesToMegabytes(Bytes As Long) As Double
        ' Divides by 1024 twice and keeps two decimals, so 1572864 bytes give 1.5.
        Return Math.Round(Bytes / 1024.0 / 1024.0, 2)
    End Function

    ''' <summary>Macht aus einem Text einen gültigen Dateinamen für den Shop (Umlaute, Leer- und Sonderzeichen).</summary>
    Public Function DateinameKorrektur(Dateiname As String) As String
        Dim s As String = StringNOTDBNull(Dateiname, "").Trim
        ' Umlauts and ß are spelled out before the filter runs, so "Größe Ä.jpg" becomes
        ' "Groesse_Ae.jpg" instead of losing letters to underscores.
        For Each Paar As String() In {New String() {"ä", "ae"}, New String() {"ö", "oe"}, New String() {"ü", "ue"}, New String() {"Ä", "Ae"},
                                      New String() {"Ö", "Oe"}, New String() {"Ü", "Ue"}, New String() {"ß", "ss"}, New String() {" ", "_"}}
            s = s.Replace(Paar(0), Paar(1))
        Next
        ' Any character still outside letters, digits, underscore, dot and hyphen becomes an
        ' underscore, for example an accented é.
        Return Text.RegularExpressions.Regex.Replace(s, "[^A-Za-z0-9_.\-]", "_")
    End Function

    Public Function ExtractDomainfromURL(URL As String) As String
        Dim s As String = StringNOTDBNull(URL, "").Trim
        ' A bare host, or a host with a path, gets a scheme so that Uri can parse it. Only the
        ' host part is returned, without port or path; unparsable input gives an empty string.
        If Not s.Contains("://") Then s = "http://" & s
        Try
            Return New Uri(s).Host
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>Schrift als Text wie der FontConverter unter deutschem Windows: "Arial; 9,75pt; style=Bold".</summary>
    Public Function Font2String(Schrift As Font) As String
        ' The fixed German culture keeps the decimal comma in the size on every system, so
        ' String2Font can read back what Font2String wrote.
        Return ComponentModel.TypeDescriptor.GetConverter(GetType(Font)).ConvertToString(Nothing, Globalization.CultureInfo.GetCultureInfo("de-DE"), Schrift)
    End Function

    ''' <summary>Gegenstück zu Font2String; ein unlesbarer Text gibt Arial 9,75pt.</summary>
    Public Function String2Font(Text As String) As Font
        Try
            Return CType(ComponentModel.TypeDescriptor.GetConverter(GetType(Font)).ConvertFromString(Nothing, Globalization.CultureInfo.GetCultureInfo("de-DE"), Text), Font)
        Catch ex As Exception
            ' Any unreadable text falls back to this font instead of throwing.
            Return New Font("Arial", 9.75)
        End Try
    End Function

    Public Function RemoveWriteProtection(Dateiname As String) As Boolean
        Try
            ' Clears only the read-only flag and keeps every other attribute; a failure is logged
            ' and returns False.
            File.SetAttributes(Dateiname, File.GetAttributes(Dateiname) And Not FileAttributes.ReadOnly)
            Return True
        Catch ex As Exception
            Protokoll.WriteErrorEntry("Schreibschutz von " & Dateiname & " kann nicht entfernt werden: " & ex.Message)
            Return False
        End Try
    End Function

    Public Function Schreibrechte_in_Ordner(Ordner As String) As Boolean
        Try
            ' The GUID in the name keeps the test file from colliding with an existing file.
            ' Returns True only if both creating and deleting succeed.
            Dim Testdatei As String = Path.Combine(Ordner, "SynoNor_Schreibtest_" & Guid.NewGuid.ToString("N") & ".tmp")
            File.WriteAllText(Testdatei, "")
            File.Delete(Testdatei)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>Führt ein Skript (.bat, .vbs, ...) aus und wartet auf sein Ende; True bei Rückgabewert 0.</summary>
    Public Function BatchDateiAusführen(Dateiname As String) As Boolean
        Try
            If Not File.Exists(Dateiname) Then
                Protokoll.WriteErrorEntry("Skriptdatei nicht gefunden: " & Dateiname)
                Return False
            End If
            ' The script runs without the shell and with its own folder as working directory, so
            ' relative paths inside it resolve there. WaitForExit blocks the calling thread until
            ' the script ends.
            Using p As Process = Process.Start(New ProcessStartInfo(Dateiname) With {.UseShellExecute = False, .WorkingDirectory = Path.GetDirectoryName(Dateiname)})
                p.WaitForExit()
                Protokoll.WriteEntry("Skript " & Dateiname & " beendet mit " & p.ExitCode.ToString, 999)
                Return p.ExitCode = 0
            End Using
        Catch ex As Exception
            Protokoll.WriteErrorEntry("Skript " & Dateiname & " konnte nicht ausgeführt werden: " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>Zeichenposition im Textfeld an der Mausposition (für Drag und Drop).</summary>
    Public Function TextBoxCursorPos(Textfeld As TextBox, X As Integer, Y As Integer) As Integer
        ' X and Y are screen coordinates, as delivered in drag events, and are converted to the
        ' text box's client area.
        Dim p As Point = Textfeld.PointToClient(New Point(X, Y))
        Dim Pos As Integer = Textfeld.GetCharIndexFromPosition(p)
        ' GetCharIndexFromPosition returns the last character for a point past the end of the
        ' text. If the point lies right of that character, the position becomes the end of the
        ' text instead.
        If Textfeld.Text.Length > 0 AndAlso Pos = Textfeld.Text.Length - 1 AndAlso
           p.X > Textfeld.GetPositionFromCharIndex(Pos).X Then Pos = Textfeld.Text.Length
        Return Pos
    End Function

    Public Function ConvertFileToBase64(Dateiname As String) As String
        ' Reads the whole file into memory; every 3 bytes become 4 characters.
        Return Convert.ToBase64String(File.ReadAllBytes(Dateiname))
    End Function

    ''' <summary>Schreibt eine Tabelle des DataSets als Textdatei (Spalten mit Trenner, Texte in Anführungszeichen).</summary>
    Public Function ExportDataSet2CSV(ds As DataSet, Tabellenname As String, Trenner As String, Dateiname As String, MitUeberschrift As Boolean) As Boolean
        Try
            ' An unknown table name gives Nothing; the exception that follows lands in the Catch,
            ' which returns False.
            Dim Tabelle As DataTable = ds.Tables(Tabellenname)
            ' Converts each cell to text. DBNull becomes empty and byte arrays become lowercase
            ' hex without separators. Strings are quoted with inner quotes doubled, so He said "x"
            ' becomes "He said ""x""". Other values use ToString in the current culture.
            Dim Feld = Function(o As Object) As String
                           If IsDBNull(o) Then Return ""
                           ' Binärspalten als Hex, wie die Suche (unhex) sie nimmt.
                           If TypeOf o Is Byte() Then Return BitConverter.ToString(CType(o, Byte())).Replace("-", "").ToLower
                           Dim s As String = o.ToString
                           If TypeOf o Is String Then s = """" & s.Replace("""", """""") & """"
                           Return s
                       End Function
            ' Overwrites any existing file; Encoding.UTF8 writes a byte order mark first.
            Using w As New StreamWriter(Dateiname, False, System.Text.Encoding.UTF8)
                If MitUeberschrift Then
                    w.WriteLine(String.Join(Trenner, Tabelle.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName)))
                End If
                For Each r As DataRow In Tabelle.Rows
                    w.WriteLine(String.Join(Trenner, r.ItemArray.Select(Feld)))
                Next
            End Using
            Return True
        Catch ex As Exception
            Meldung = "Export in " & Dateiname & " fehlgeschlagen: " & ex.Message
            Protokoll.WriteErrorEntry(Meldung)
            Return False
        End Try
    End Function

    Public Sub RootExpand(Knoten As TreeNodeCollection)
        For Each n As TreeNode In Knoten
            ' Only the top-level nodes are expanded; their children keep their current state.
            n.Expand()
        Next
    End Sub

    ''' <summary>
    ''' Schickt eine Mail über SMTP (STARTTLS bei EnableSSL, Anmeldung wenn ein Benutzer angegeben
    ''' ist). Rückgabe: Erfolgstext, bei Fehlern ein Text, der mit "FEHLER" beginnt.
    ''' </summary>
    Public Function SendSMTPeMail(Empfaenger As String, Absender As String, Betreff As String, Text As String, SMTPServer As String,
                                  Prio As Integer, Anhaenge As List(Of String), Benutzer As String, Kennwort As String, Port As Integer,
                                  Kopie As String, EnableSSL As Boolean) As String
        Try
            Using Mail As New MailMessage(Absender, Empfaenger, Betreff, Text)
                ' Kopie may hold one address or a comma-separated list; an empty string means no
                ' copy.
                If Kopie <> "" Then Mail.CC.Add(Kopie)
                ' Only Prio 1 raises the priority; every other value is sent as normal.
                Mail.Priority = If(Prio = 1, MailPriority.High, MailPriority.Normal)
                If Not IsNothing(Anhaenge) Then
                    For Each a As String In Anhaenge
                        Mail.Attachments.Add(New Attachment(a))
                    Next
                End If
                Using Client As New SmtpClient(SMTPServer, Port)
                    Client.EnableSsl = EnableSSL
                    ' Credentials are set only for a non-empty user; otherwise the server is used
                    ' without logon.
                    If Benutzer <> "" Then Client.Credentials = New NetworkCredential(Benutzer, Kennwort)
                    Client.Send(Mail)
                End Using
            End Using
            Return "Die Mail an " & Empfaenger & " wurde verschickt."
        Catch ex As Exception
            ' The inner exception's message is appended when there is one.
            Return "FEHLER beim Mailversand: " & ex.Message & If(IsNothing(ex.InnerException), "", " - " & ex.InnerException.Message)
        End Try
    End Function

    ''' <summary>
    ''' Ausnahmefehler, den nichts abfängt: kommt ins Protokoll und, wenn "Mail bei Ausnahmefehler
    ''' schicken" gesetzt ist, mit den Mail-Einstellungen (SMTPProtokollParameter) an den Empfänger.
    ''' Rückgabe: Ergebnis des Mailversands, "" wenn keine Mail geschickt wurde.
    ''' </summary>
    Public Function Ausnahmefehler_Melden(ex As Exception) As String
        Dim Text As String = "Ausnahmefehler: " & ex.ToString
        ' Protokoll can still be Nothing when the failure happens before the log is opened, so it
        ' is tested here and again below.
        If Not IsNothing(Protokoll) Then Protokoll.WriteErrorEntry(Text)
        ' Die aktuellen Einstellungen der Mail-Seite, solange die Hauptdatenbank offen ist.
        If Not IsNothing(FB_Tabellen) AndAlso FB_Tabellen.State = ConnectionState.Open Then Email_ProtokollParameter_Zusammenstellen()
        ' Returns an empty string when the option is off or the server or recipient is missing.
        ' Otherwise the mail carries the full exception text plus the detailed program version,
        ' with no attachments and no copy.
        With SMTPProtokollParameter
            If Not .EmailNotice_Hard_Error OrElse .SMTPServer = "" OrElse .Mailto = "" Then Return ""
            Dim Ergebnis As String = SendSMTPeMail(.Mailto, .Mailfrom, "SynoNor Ausnahmefehler auf " & Environment.MachineName,
                                                   Text & vbNewLine & vbNewLine & GetProgrammversion(True), .SMTPServer, .Prio, Nothing,
                                                   .AuthUser, .AuthPassword, .SMTPPort, "", .EnableSSL)
            If Not IsNothing(Protokoll) Then Protokoll.WriteEntry(Ergebnis, 999)
            Return Ergebnis
        End With
    End Function

    ''' <summary>
    ''' Lädt jede Zeile "ZIELDATEINAME;DOWNLOADLINK" in den Ordner. Anzahl: Zahl der geladenen
    ''' Dateien; 0 wenn keine geladen wurde; negativ (minus Zahl der geladenen), wenn nur ein Teil
    ''' geladen werden konnte.
    ''' </summary>
    Public Function PreislisteDownload(Liste As String, Ordner As String) As PreislisteDownloadStruct
        Dim Ergebnis As New PreislisteDownloadStruct With {.Meldung = ""}
        Dim Geladen As Integer = 0, Fehler As Integer = 0
        ' Empty lines and lines of only spaces are skipped without counting as errors.
        For Each Zeile As String In StringNOTDBNull(Liste, "").Split({vbCrLf, vbLf, vbCr}, StringSplitOptions.RemoveEmptyEntries)
            If Zeile.Trim = "" Then Continue For
            ' Splits at the first semicolon only, so the link itself may contain further
            ' semicolons.
            Dim Teile() As String = Zeile.Split(New Char() {";"c}, 2)
            ' A line without a target name or a link counts as an error and is listed in Meldung.
            If Teile.Length < 2 OrElse Teile(0).Trim = "" OrElse Teile(1).Trim = "" Then
                Fehler += 1
                Ergebnis.Meldung &= "Zeile ohne Zieldatei;Link: " & Zeile & vbNewLine
                Continue For
            End If
            ' Ordner is joined by plain concatenation, so it must end with a path separator.
            ' DownloadFile overwrites an existing target file.
            Dim Ziel As String = Ordner & Teile(0).Trim
            Try
                Using Client As New WebClient
                    Client.DownloadFile(Teile(1).Trim, Ziel)
                End Using
                Geladen += 1
                Protokoll.WriteEntry("Datei geladen: " & Teile(1).Trim & " -> " & Ziel, 999)
            Catch ex As Exception
                Fehler += 1
                Ergebnis.Meldung &= Teile(1).Trim & ": " & ex.Message & vbNewLine
                Protokoll.WriteErrorEntry("Download fehlgeschlagen: " & Teile(1).Trim & " -> " & Ziel & ": " & ex.Message)
            End Try
        Next
        ' Example: three lines with two loaded and one failed give -2, all three loaded give 3,
        ' and none loaded gives 0 even when errors occurred.
        Ergebnis.Anzahl = If(Fehler > 0 AndAlso Geladen > 0, -Geladen, Geladen)
        Return Ergebnis
    End Function

    ''' <summary>
    ''' True, wenn jedes Pflichtfeld (FELDZUWEISUNGEN.PFLICHT) des Lieferanten, das nicht inaktiv
    ''' oder unsichtbar ist, eine Zuweisung hat; fehlende Felder werden protokolliert.
    ''' </summary>
    Public Function FeldzuweisungPflichtfeldcheck() As Boolean
        Dim Fehlende As String = ""
        ' Checks only rows whose PFLICHT is TRUE in any case and whose INVISIBLE is 0. An empty or
        ' blank FELDZUWEISUNG marks a missing field, collected as table.field, one per line.
        Using cmd As New FirebirdSql.Data.FirebirdClient.FbCommand("Select ZIELTABELLE, FELDNAME, FELDZUWEISUNG from Feldzuweisungen where upper(Pflicht)='TRUE' and invisible=0", FB_CON_LieferantTabelle)
            Using r = cmd.ExecuteReader
                While r.Read
                    If StringNOTDBNull(r("FELDZUWEISUNG"), "").Trim = "" Then Fehlende &= r("ZIELTABELLE").ToString & "." & r("FELDNAME").ToString & vbNewLine
                End While
            End Using
        End Using
        If Fehlende = "" Then Return True
        Protokoll.WriteErrorEntry("Pflichtfelder ohne Zuweisung:" & vbNewLine & Fehlende)
        Return False
    End Function

End Module

''' <summary>Ergebnis von PreislisteDownload.</summary>
Public Structure PreislisteDownloadStruct
    Dim Anzahl As Integer
    Dim Meldung As String
End Structure

''' <summary>Daten eines Bildes oder Dokuments beim Hochladen in den Shop.</summary>
Public Structure MediaUploadStruct
    Dim MediaID As Long
    Dim Extension As String
    Dim Bilddateiname As String
    Dim Bildname As String
    Dim Bildname_Ohne_Extension As String
    Dim Bildnummer As Integer
    Dim BildCheckFTPSize As Boolean
    Dim BILDTHUMBNAILIMMERGENERIEREN As Boolean
    Dim Dokumentdateiname As String
    Dim Dokumentname As String
    Dim Dokumentname_Ohne_Extension As String
    Dim Dokumentnummer As Integer
    Dim DokumentCheckFTPSize As Boolean
    Dim Dateigroesse As Long
    Dim FTPDateinameMitPfadundEndung As String
End Structure

''' <summary>
''' Protokolldatei des Programms. Einträge der Stufe 999 (und 0) werden immer geschrieben,
''' Einträge der Stufe 10 nur bei maximaler Protokollierung.
''' </summary>
Public Class Protokolldatei
    Private ReadOnly Dateiname As String
    Private ReadOnly Sperre As New Object

    Public Sub New(Dateiname As String)
        ' Creating the folder first lets the first append succeed in a new data folder.
        Me.Dateiname = Dateiname
        Directory.CreateDirectory(Path.GetDirectoryName(Dateiname))
        Schreiben("=== Protokoll geöffnet ===")
    End Sub

    Private Sub Schreiben(Text As String)
        ' The lock serializes writers from several threads within this process. A failed append is
        ' dropped, so writing a log entry never throws to the caller.
        SyncLock Sperre
            Try
                ' Each entry opens, appends to and closes the file, so no handle stays open
                ' between entries.
                File.AppendAllText(Dateiname, Now.ToString("dd.MM.yyyy HH:mm:ss") & "  " & Text & vbCrLf, System.Text.Encoding.UTF8)
            Catch ex As Exception
            End Try
        End SyncLock
    End Sub

    Private Function Aktiv(Stufe As Integer) As Boolean
        ' Only level 10 is filtered: WriteEntry(text, 10) is written when
        ' Protokoll_Protokollierstufe is 10 or more, while 0, 999 or any other level is always
        ' written.
        Return Stufe <> 10 OrElse Protokoll_Protokollierstufe >= 10
    End Function

    Public Sub WriteEntry(Text As String, Stufe As Integer)
        If Aktiv(Stufe) Then Schreiben(Text)
    End Sub

    Public Sub WriteEntryProcedure(Text As String, Stufe As Integer)
        ' The bracketed name is that of the method calling WriteEntryProcedure, as found by
        ' GetCallingProcedure.
        If Aktiv(Stufe) Then Schreiben("[" & GetCallingProcedure() & "] " & Text)
    End Sub

    Public Sub WriteErrorEntry(Text As String)
        ' Error entries ignore the logging level and always carry the calling method's name.
        Schreiben("FEHLER: [" & GetCallingProcedure() & "] " & Text)
    End Sub

    Public Sub Close()
        ' Writes only a closing marker; there is no open file to release.
        Schreiben("=== Protokoll geschlossen ===")
    End Sub
End Class

''' <summary>Liest Werte aus einer INI-Datei ([Abschnitt] Schlüssel=Wert).</summary>
Public Class INIAccess
    Public Function INIRead(Dateiname As String, Abschnitt As String, Schluessel As String, Vorgabe As String) As String
        If Not File.Exists(Dateiname) Then Return Vorgabe
        ' Section and key names are compared without case. The first matching key wins, and later
        ' duplicates are ignored.
        Dim AktuellerAbschnitt As String = ""
        For Each Zeile As String In File.ReadAllLines(Dateiname)
            Dim z As String = Zeile.Trim
            If z.StartsWith("[") AndAlso z.EndsWith("]") Then
                AktuellerAbschnitt = z.Substring(1, z.Length - 2).Trim
            ElseIf String.Compare(AktuellerAbschnitt, Abschnitt, True) = 0 AndAlso z.Contains("=") Then
                ' Splits at the first equals sign, so a value may itself contain "="; both key and
                ' value are trimmed.
                Dim Pos As Integer = z.IndexOf("="c)
                If String.Compare(z.Substring(0, Pos).Trim, Schluessel, True) = 0 Then Return z.Substring(Pos + 1).Trim
            End If
        Next
        ' A missing file or a missing key both give Vorgabe.
        Return Vorgabe
    End Function
End Class
