<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Richtet für die Tests einen eigenen Datenordner mit frischen Firebird-Datenbanken ein
''' (scripts/install.sh mit SYNONOR_DATA) und verbindet das Programm damit wie FrmLogin.
''' </summary>
Public Module Testumgebung

    ''' <summary>
    ''' Computed once when the module is first used, and shared by every helper that needs script or
    ''' stub paths.
    ''' </summary>
    Public ReadOnly Projektordner As String = ProjektordnerSuchen()
    Private Datenordner As String = ""

    ''' <summary>
    ''' Walks upward from the test binary folder to the first folder containing scripts/install.sh.
    ''' If none exists, Parent becomes Nothing at the root and reading FullName throws.
    ''' </summary>
    Private Function ProjektordnerSuchen() As String
        Dim d As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not File.Exists(Path.Combine(d.FullName, "scripts", "install.sh"))
            d = d.Parent
        End While
        Return d.FullName
    End Function

    Public Function Ausfuehren(Befehl As String, Argumente As String, Optional Umgebung As Dictionary(Of String, String) = Nothing) As String
        ' Runs without a shell. Given variables are added to, or override, the inherited
        ' environment.
        Dim psi As New ProcessStartInfo(Befehl, Argumente) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        If Umgebung IsNot Nothing Then
            For Each kv In Umgebung
                psi.EnvironmentVariables(kv.Key) = kv.Value
            Next
        End If
        Using p As Process = Process.Start(psi)
            ' The result is standard output followed by standard error, so error text is also part
            ' of a successful result.
            Dim Ausgabe As String = p.StandardOutput.ReadToEnd & p.StandardError.ReadToEnd
            p.WaitForExit()
            ' A non-zero exit code throws with the full command line and the collected output.
            If p.ExitCode <> 0 Then Throw New Exception(Befehl & " " & Argumente & ": " & Ausgabe)
            Return Ausgabe
        End Using
    End Function

    ''' <summary>Datenordner und Hauptdatenbank einmal je Testlauf.</summary>
    Public Function Einrichten() As String
        ' Returns the cached folder, so the install script and database opening run only once per
        ' process.
        If Datenordner <> "" Then Return Datenordner
        ' The process id in the name keeps concurrent test processes apart. A leftover folder from
        ' an earlier process with the same id is deleted first.
        Datenordner = Path.Combine(Path.GetTempPath, "synonor-test-" & Process.GetCurrentProcess.Id)
        If Directory.Exists(Datenordner) Then Directory.Delete(Datenordner, True)
        Ausfuehren("bash", Path.Combine(Projektordner, "scripts", "install.sh"), New Dictionary(Of String, String) From {{"SYNONOR_DATA", Datenordner}})
        ' The program's data folder and log are pointed at the test folder first, then the
        ' connection string is built and the main database is opened.
        CommonAppDataFolder = Datenordner
        Protokoll = New Protokolldatei(Path.Combine(Datenordner, "Protokoll", "Test.txt"))
        FB_Database_Connectionstring()
        Assert.True(FBHauptdatenbankOeffnen(), Meldung)
        Return Datenordner
    End Function

    ''' <summary>Legt einen Lieferanten mit eigener Datenbank (Kopie der Vorlage) an und öffnet sie.</summary>
    Public Function LieferantAnlegen(Name As String, Kuerzel As String) As Integer
        Einrichten()
        ' The new ID is the current maximum plus one; with suppliers up to 4, the new one gets 5.
        Dim ID As Integer = CInt(FBGetMaxNummer("Lieferanten", "ID") + 1)
        Dim Datei As String = Path.Combine(Datenordner, "DATENBANK", Name & ".FDB")
        ' Overwriting is allowed, so creating the same name again starts from a fresh copy of the
        ' blank supplier database.
        File.Copy(Path.Combine(Datenordner, "DATENBANK", "BLANKOLIEFERANT.FDB"), Datei, True)
        FBExecuteSQLNonQuery("Insert into Lieferanten (ID,LiefName,DBPfad,LiefKuerzel,DBALIAS) values (" & ID & ",'" & Name & "','" & Datei & "','" & Kuerzel & "','SL" & Name & "')", Nothing)
        ' Opens the new database as the current supplier table; tests then reach it through
        ' FB_CON_LieferantTabelle.
        Assert.True(FBLieferantTabelleOeffnen(ID), Meldung)
        Return ID
    End Function

    Private Shopdatenbank As String = ""

    ''' <summary>
    ''' Eine frische Shop-Datenbank je Testlauf (aus stubs/shop/shop.sql) auf dem MariaDB-Server;
    ''' die MySQL-Einstellungen des Programms zeigen darauf.
    ''' </summary>
    Public Function ShopEinrichten() As String
        ' Called first because the MySQL settings below are written into the main database.
        Einrichten()
        If Shopdatenbank <> "" Then Return Shopdatenbank
        Shopdatenbank = "synonor_test_" & Process.GetCurrentProcess.Id
        ' Datenbanken früherer Testläufe, deren Prozess nicht mehr läuft, werden entfernt.
        For Each Alte As String In ShopSQL("SHOW DATABASES LIKE 'synonor\_test\_%'", "").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
            ' Substring(13) drops the 13-character prefix "synonor_test_". For example,
            ' synonor_test_4711 is dropped when /proc/4711 is gone. The empty database name stops
            ' ShopSQL from calling ShopEinrichten again.
            If Not Directory.Exists("/proc/" & Alte.Substring(13)) Then ShopSQL("DROP DATABASE " & Alte, "")
        Next
        ShopSQL("DROP DATABASE IF EXISTS " & Shopdatenbank & "; CREATE DATABASE " & Shopdatenbank & " CHARACTER SET utf8mb4; GRANT ALL ON " & Shopdatenbank & ".* TO 'shop'@'localhost'; GRANT ALL ON " & Shopdatenbank & ".* TO 'shop'@'127.0.0.1';", "")
        ' The shell redirect feeds the schema file into the new database.
        Ausfuehren("bash", "-c ""mysql -uroot " & Shopdatenbank & " < '" & Path.Combine(Projektordner, "stubs", "shop", "shop.sql") & "'""")
        FBSetProgrammParameter("MySQLServerIP", FBProgramParameterType.STRING, "127.0.0.1", "APPPARAMETER", Nothing)
        FBSetProgrammParameter("MySQLPort", FBProgramParameterType.STRING, "3306", "APPPARAMETER", Nothing)
        FBSetProgrammParameter("MySQLDataBase", FBProgramParameterType.STRING, Shopdatenbank, "APPPARAMETER", Nothing)
        FBSetProgrammParameter("MySQLUserID", FBProgramParameterType.STRING, "shop", "APPPARAMETER", Nothing)
        FBSetProgrammParameter("MySQLPassword", FBProgramParameterType.STRING, "shop", "APPPARAMETER", Nothing)
        FBHashProgrammParameter.Clear()
        Return Shopdatenbank
    End Function

    ''' <summary>SQL auf der Shop-Datenbank der Tests (mysql-Kommandozeile); Ausgabe ohne Kopfzeile.</summary>
    Public Function ShopSQL(SQL As String, Optional Datenbank As String = Nothing) As String
        ' Nothing means the test shop database, created if needed; an empty string connects
        ' without a default database.
        If Datenbank Is Nothing Then Datenbank = ShopEinrichten()
        ' -N leaves out column names and -B prints tab-separated rows.
        Dim psi As New ProcessStartInfo("mysql", "-uroot -N -B " & Datenbank) With {.UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Using p As Process = Process.Start(psi)
            p.StandardInput.Write(SQL)
            ' Closing standard input ends the script, so mysql runs it and exits.
            p.StandardInput.Close()
            Dim Ausgabe As String = p.StandardOutput.ReadToEnd
            Dim Fehler As String = p.StandardError.ReadToEnd
            p.WaitForExit()
            If p.ExitCode <> 0 Then Throw New Exception("mysql: " & Fehler)
            ' Trimmed, so a single-value query returns just the value, as used for the API key
            ' below.
            Return Ausgabe.Trim
        End Using
    End Function

    ''' <summary>Ein freier TCP-Port auf 127.0.0.1.</summary>
    Public Function FreierPort() As Integer
        ' Port 0 lets the system choose a free port. The listener is stopped again so the caller
        ' can bind that port.
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Dim Port As Integer = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        Return Port
    End Function

    ''' <summary>
    ''' Kleiner Webserver auf 127.0.0.1:Port: Pfad liefert Inhalt, alles andere 404. Jede Anfrage geht
    ''' vorher an Beobachter, wenn einer angegeben ist. Dispose beendet ihn.
    ''' </summary>
    Public Function Webserver(Port As Integer, Pfad As String, Inhalt As String, Optional Beobachter As Action(Of Net.HttpListenerRequest) = Nothing) As Net.HttpListener
        Dim Server As New Net.HttpListener
        Server.Prefixes.Add("http://127.0.0.1:" & Port & "/")
        Server.Start()
        ' Declared before assignment so the lambda can register itself again.
        Dim Ausliefern As AsyncCallback = Nothing
        Ausliefern = Sub(ar)
                         Dim k As Net.HttpListenerContext
                         Try
                             k = Server.EndGetContext(ar)
                             ' The next request is accepted before this one is answered, so the
                             ' server keeps serving.
                             Server.BeginGetContext(Ausliefern, Nothing)
                         Catch ex As Exception
                             Return
                         End Try
                         If Beobachter IsNot Nothing Then Beobachter(k.Request)
                         Dim Daten As Byte() = Encoding.UTF8.GetBytes(Inhalt)
                         ' Only an exact path match gets the content. The query string is not part
                         ' of AbsolutePath, so "/a.csv?x=1" still matches Pfad "/a.csv".
                         If k.Request.Url.AbsolutePath <> Pfad Then
                             k.Response.StatusCode = 404
                             Daten = {}
                         End If
                         k.Response.OutputStream.Write(Daten, 0, Daten.Length)
                         k.Response.Close()
                     End Sub
        Server.BeginGetContext(Ausliefern, Nothing)
        Return Server
    End Function

    ''' <summary>Startet einen Wegwerf-Server (z.B. python3 -m http.server) und wartet, bis er auf dem Port antwortet.</summary>
    Public Function ServerStarten(Befehl As String, Argumente As String, Port As Integer) As Process
        ' Started directly without a shell. The returned process is the one the caller must end.
        Dim p As Process = Process.Start(New ProcessStartInfo(Befehl, Argumente) With {.UseShellExecute = False})
        ' Up to 100 connection attempts 100 ms apart, so about ten seconds.
        For i As Integer = 1 To 100
            Try
                ' A successful connection means the server is listening; the client is closed at
                ' once.
                Using c As New Net.Sockets.TcpClient("127.0.0.1", Port)
                    Return p
                End Using
            Catch ex As Net.Sockets.SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        ' On timeout the process is killed so it does not keep running behind the exception.
        p.Kill()
        Throw New Exception(Befehl & " " & Argumente & " antwortet nicht auf Port " & Port)
    End Function

    ''' <summary>Dialoge ohne Wartezeit.</summary>
    Public Function Dialoge(Aktion As Action, ParamArray Antworten() As Object) As List(Of String)
        ' With a wait of 0 the waiting loop does not run, and the result comes back as soon as
        ' Aktion returns.
        Return DialogeMitWartezeit(Aktion, 0, Antworten)
    End Function

    ''' <summary>
    ''' Führt Aktion aus und beantwortet jedes modale Fenster, das sie öffnet (MessageBox, InputBox),
    ''' der Reihe nach mit den Antworten (ein Text wird eingegeben und mit OK bestätigt; ohne Antwort
    ''' OK); danach werden noch Wartezeit ms lang Meldungen (z.B. von Timern) abgewartet.
    ''' Rückgabe: die Texte der Fenster (Meldung, sonst Beschriftungen, ohne solche die Textfelder).
    ''' </summary>
    Public Function DialogeMitWartezeit(Aktion As Action, Wartezeit As Integer, ParamArray Antworten() As Object) As List(Of String)
        Dim Texte As New List(Of String)
        Dim Rest As New Queue(Of Object)(Antworten)
        Dim Erledigt As New HashSet(Of Form)
        ' A Windows Forms timer, so Tick runs on the UI thread inside the modal dialog's own
        ' message loop while Aktion is blocked in the dialog call.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                   ' Skips non-modal and hidden forms, and forms already handled
                                   ' (HashSet.Add returns False), so each dialog is answered once
                                   ' even if it is still open on the next tick.
                                   If Not f.Modal OrElse Not f.Visible OrElse Not Erledigt.Add(f) Then Continue For
                                   ' If the form type has a private instance field msgbox_text,
                                   ' its value is the text taken. Otherwise the label texts are
                                   ' joined by spaces, or the text-box texts when there are no
                                   ' labels.
                                   Dim MeldungsText = f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                   Dim Inhalt As List(Of String) = f.Controls.OfType(Of Label).Select(Function(l) l.Text).ToList
                                   If Inhalt.Count = 0 Then Inhalt = f.Controls.OfType(Of TextBox).Select(Function(x) x.Text).ToList
                                   Texte.Add(If(MeldungsText IsNot Nothing, CStr(MeldungsText.GetValue(f)), String.Join(" ", Inhalt)))
                                   ' Answers are used in the order the dialogs appear; once they
                                   ' run out, OK is used.
                                   Dim a As Object = If(Rest.Count > 0, Rest.Dequeue, DialogResult.OK)
                                   If TypeOf a Is String Then
                                       ' A string answer goes into the first text box and is
                                       ' confirmed with OK; First throws if the dialog has no text
                                       ' box.
                                       f.Controls.OfType(Of TextBox).First.Text = CStr(a)
                                       a = DialogResult.OK
                                   End If
                                   ' Setting DialogResult on a modal form closes it and returns
                                   ' that result to the caller.
                                   f.DialogResult = CType(a, DialogResult)
                               Next
                           End Sub
        t.Start()
        Try
            Aktion()
            ' Keeps the message loop running so that timers started by Aktion can fire. Dialogs
            ' they open are still answered by the tick handler.
            Dim Ende As Date = Now.AddMilliseconds(Wartezeit)
            While Now < Ende
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            End While
        Finally
            ' Disposed in Finally so the handler stops answering dialogs even when Aktion throws.
            t.Dispose()
        End Try
        Return Texte
    End Function

    ''' <summary>
    ''' Maps each shop version, plus the key "FTP", to its port.
    ''' </summary>
    Private ReadOnly ShopServer As New Dictionary(Of String, Integer)
    Public Shopordner As String = ""

    ''' <summary>
    ''' Eigener FTP-Server (pyftpdlib, shop/shop) über einem leeren Shopordner und ein Shop-Stand-in mit
    ''' dieser Version auf freien Ports gegen die Shop-Datenbank der Tests (je Version einmal, bis zum Ende
    ''' des Testprozesses). Die FTP-, Shop- und API-Parameter des Programms zeigen auf die Standardversion.
    ''' </summary>
    Public Function ShopStandInStarten(Optional Version As String = "5.7.19") As Integer
        Dim Datenbank As String = ShopEinrichten()
        ' Each version is started only once per process.
        If ShopServer.ContainsKey(Version) Then Return ShopServer(Version)
        ' The FTP server and its folder are created once and shared by all versions.
        If Shopordner = "" Then
            Shopordner = Path.Combine(Datenordner, "Shop")
            Directory.CreateDirectory(Shopordner)
            ShopServer("FTP") = BisTestendeStarten("/usr/bin/python3 -m pyftpdlib -i 127.0.0.1 -p {0} -w -d " & Shopordner & " -u shop -P shop")
        End If
        Dim Programm As String = Path.Combine(Projektordner, "stubs", "ShopStandIn", "bin", "Debug", "net48", "ShopStandIn.exe")
        ' Passes the port, the shop database, the shop folder and the version as arguments.
        ShopServer(Version) = BisTestendeStarten("mono " & Programm & " {0} " & Datenbank & " " & Shopordner & " " & Version)
        ' Only the default version points the program's settings at itself; other versions just
        ' return their port.
        If Version = "5.7.19" Then
            For Each p In New Dictionary(Of String, String) From {{"Shopadresse", "http://127.0.0.1:" & ShopServer(Version) & "/"}, {"FTPHOSTNAME", "127.0.0.1"},
                                {"FTPPORT", ShopServer("FTP").ToString}, {"FTPUSERID", "shop"}, {"FTPSSL", "ohne"}, {"FTPROOTFOLDER", ""}}
                FBSetProgrammParameter(p.Key, FBProgramParameterType.STRING, p.Value, "APPPARAMETER", Nothing)
            Next
            FBSetProgrammParameter("FTPPASSWORD", FBProgramParameterType.PASSWORD, "shop", "APPPARAMETER", Nothing)
            FBSetProgrammParameter("FTPPASSIV", FBProgramParameterType.BOOLEAN, True, "APPPARAMETER", Nothing)
            ' The API password is read from the test shop database, so it matches what the shop
            ' database holds.
            FBSetProgrammParameter("APIPassword", FBProgramParameterType.PASSWORD, ShopSQL("Select apiKey from s_core_auth where username='AllerexAPI'"), "APPPARAMETER", Nothing)
            FBHashProgrammParameter.Clear()
        End If
        Return ShopServer(Version)
    End Function

    ' Startet einen Server auf einem freien Port ({0} im Befehl); die Shell beendet ihn, sobald der Testprozess nicht mehr läuft.
    Private Function BisTestendeStarten(Befehl As String) As Integer
        ' {0} in Befehl is replaced by the free port.
        Dim Port As Integer = FreierPort()
        ' The shell runs the server in the background and checks every second that both the test
        ' process and the server are alive. When either is gone, it kills the server.
        ' ServerStarten returns once the port answers.
        ServerStarten("bash", "-c """ & String.Format(Befehl, Port) & " > /dev/null 2>&1 & s=$!; while kill -0 " & Process.GetCurrentProcess.Id &
                      " 2>/dev/null && kill -0 $s 2>/dev/null; do sleep 1; done; kill $s""", Port)
        Return Port
    End Function

    ''' <summary>
    ''' Führt eine Bedienung aus und schließt dabei jedes Meldungsfenster (MessageBox), das sie öffnet;
    ''' gibt deren Titel zurück.
    ''' </summary>
    Public Function MeldungenWegklicken(Bedienung As Action) As List(Of String)
        ' Records window titles (Form.Text), not message texts.
        Dim Titel As New List(Of String)
        Dim Uhr As New Timer With {.Interval = 200}
        AddHandler Uhr.Tick, Sub()
                                 ' Matches modal forms whose type name contains "MessageBox".
                                 ' ToList copies the list because Close changes OpenForms.
                                 For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal AndAlso x.GetType.Name.Contains("MessageBox")).ToList
                                     Titel.Add(f.Text)
                                     f.Close()
                                 Next
                             End Sub
        Uhr.Start()
        Try
            Bedienung()
        Finally
            Uhr.Stop()
            Uhr.Dispose()
        End Try
        Return Titel
    End Function

End Module

''' <summary>
''' SMTP-Senke der Tests: aiosmtpd auf einem freien Port von 127.0.0.1, einmal je Testlauf; jede
''' Mail landet als Datei in &lt;Ordner&gt;/new.
''' </summary>
Public Module SMTPSenke

    ''' <summary>
    ''' Stays 0 until Starten has run.
    ''' </summary>
    Public Port As Integer = 0
    Public Ordner As String = ""
    Private Senke As Process

    Public Function Starten() As Integer
        ' Repeated calls return the first port without starting a second sink.
        If Senke IsNot Nothing Then Return Port
        Port = FreierPort()
        ' Einrichten makes sure the test data folder exists, and the mails go into a subfolder
        ' there.
        Ordner = Path.Combine(Einrichten(), "Mail")
        ' The Mailbox handler writes each mail as a file into a maildir under Ordner, which is why
        ' Mails reads from "new".
        Senke = ServerStarten("/usr/bin/python3", "-m aiosmtpd -n -l 127.0.0.1:" & Port & " -c aiosmtpd.handlers.Mailbox " & Ordner, Port)
        ' The sink is killed when the test domain unloads.
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() Senke.Kill()
        Return Port
    End Function

    Public Class Mail
        Public Absender As String = ""
        Public Betreff As String = ""
        Public Text As String = ""
    End Class

    ''' <summary>Die angekommenen Mails an diesen Empfänger, Betreff und Text dekodiert (UTF-8).</summary>
    Public Function Mails(Empfaenger As String) As List(Of Mail)
        Dim Liste As New List(Of Mail)
        ' Before any mail has arrived the folder may not exist, and the result is then an empty
        ' list.
        If Not Directory.Exists(Path.Combine(Ordner, "new")) Then Return Liste
        For Each Datei As String In Directory.GetFiles(Path.Combine(Ordner, "new"))
            ' Line ends are normalized so that the header ends at the first "\n\n".
            Dim Roh As String = File.ReadAllText(Datei).Replace(vbCrLf, vbLf)
            Dim Trenner As Integer = Roh.IndexOf(vbLf & vbLf)
            ' Folded header lines (newline followed by spaces or tabs) are joined into one line so
            ' each field can be matched on a single line.
            Dim Kopf As String = Regex.Replace(Roh.Substring(0, Trenner), "\n[ \t]+", " ")
            ' Returns the trimmed value of the first header line with exactly this name, or ""
            ' when the header is missing.
            Dim Feld = Function(Name As String) Regex.Match(Kopf, "^" & Name & ": *(.*)$", RegexOptions.Multiline).Groups(1).Value.Trim
            ' The recipient must equal the whole X-RcptTo value, so any other text in that header
            ' means no match.
            If Feld("X-RcptTo") <> Empfaenger Then Continue For
            ' +2 skips the blank line between header and body.
            Dim Inhalt As String = Roh.Substring(Trenner + 2)
            ' Only base64 bodies are decoded; other bodies are returned as they are in the file.
            If Feld("Content-Transfer-Encoding").ToLower = "base64" Then Inhalt = Encoding.UTF8.GetString(Convert.FromBase64String(Inhalt))
            ' Betreff nach RFC 2047: =?utf-8?B?...?= oder =?utf-8?Q?...?=
            Dim Betreff As String = Regex.Replace(Feld("Subject"), "=\?utf-8\?([BQ])\?(.*?)\?= ?",
                Function(m) Encoding.UTF8.GetString(If(m.Groups(1).Value.ToUpper = "B", Convert.FromBase64String(m.Groups(2).Value),
                    Regex.Replace(m.Groups(2).Value.Replace("_", " "), "=([0-9A-F]{2})", Function(h) ChrW(Convert.ToInt32(h.Groups(1).Value, 16))).Select(Function(c) CByte(AscW(c))).ToArray)),
                RegexOptions.IgnoreCase)
            ' The sender is returned as the raw From header value, without decoding.
            Liste.Add(New Mail With {.Absender = Feld("From"), .Betreff = Betreff, .Text = Inhalt})
        Next
        Return Liste
    End Function

End Module
