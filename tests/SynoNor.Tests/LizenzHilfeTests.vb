Imports System.Net
Imports System.Net.Sockets

''' <summary>Lizenz, Versionsprüfung und Feedback aus dem Menü "?" (Jobs 56 bis 65).</summary>
Public Class LizenzHilfeTests

    ''' <summary>
    ''' Runs only the shared setup; each test prepares its own files, servers and parameters.
    ''' </summary>
    Public Sub New()
        Einrichten()
    End Sub

    <Fact>
    Public Sub Verschluesselter_Text_kommt_nur_mit_demselben_Schluessel_zurueck()
        ' The text contains umlauts and a vbCr, so the round trip has to keep non-ASCII characters
        ' and line breaks.
        Dim Klartext As String = "Zeile 1: äöüß" & vbCr & "Zeile 2"
        Dim Chiffre As String = Text_Verschluesseln("Schlüssel A", Klartext)
        Assert.DoesNotContain("Zeile", Chiffre)
        Assert.Equal(Klartext, Text_Entschluesseln("Schlüssel A", Chiffre, True))
        ' A different key must not give the plaintext back.
        Assert.NotEqual(Klartext, Text_Entschluesseln("Schlüssel B", Chiffre, True))
    End Sub

    <Fact>
    Public Sub Lizenzcheck_ohne_oder_mit_unlesbarer_Lizenzdatei_gibt_keine_Lizenz()
        Dim Datei As String = Path.Combine(CommonAppDataFolder, "Lizenz", "SynoNor.CS")
        ' 64 seeded random bytes, Base64-encoded, give the same unreadable file content on every
        ' run.
        Dim Unlesbar(63) As Byte
        Call New Random(7).NextBytes(Unlesbar)
        Try
            ' Nothing means no file is written. The first pass therefore needs the file to be
            ' absent, and the Finally block deletes it again.
            For Each Inhalt As String In {Nothing, Convert.ToBase64String(Unlesbar)}
                If Inhalt IsNot Nothing Then File.WriteAllText(Datei, Inhalt)
                ' Both flags are preset to the opposite of the expected result, so the asserts
                ' prove that Lizenzcheck set them.
                SynoNorLizenz.Keine_Lizenzdatei_gefunden = False
                Lizenz = True
                Lizenzcheck()
                Assert.True(SynoNorLizenz.Keine_Lizenzdatei_gefunden)
                Assert.False(Lizenz)
            Next
        Finally
            File.Delete(Datei)
        End Try
    End Sub

    <Fact>
    Public Sub Atomzeit_liefert_die_Zeit_des_NTP_Servers_und_ohne_Antwort_den_Vorgabewert()
        ' Eigene Loopback-Adresse auf dem NTP-Port 123, damit kein anderer Dienst stört.
        Dim Adresse As String = "127.0." & New Random().Next(1, 255) & "." & New Random().Next(2, 255)
        Dim Zeit As New Date(2021, 3, 4, 5, 6, 7, DateTimeKind.Utc)
        Using Server As New UdpClient(New IPEndPoint(IPAddress.Parse(Adresse), 123))
            Dim Antworter As Task = Task.Run(
                Sub()
                    Dim Absender As New IPEndPoint(IPAddress.Any, 0)
                    ' The responder answers exactly one request; the second Atomzeit call below
                    ' gets no reply.
                    Server.Receive(Absender)
                    Dim Antwort(47) As Byte
                    Antwort(0) = &H1C ' Version 3, Modus Server
                    ' NTP counts seconds from 1900-01-01 UTC in 32 bits. The value fits a UInteger
                    ' up to 2036, including the time used here.
                    Dim Sekunden() As Byte = BitConverter.GetBytes(CUInt((Zeit - New Date(1900, 1, 1, 0, 0, 0, DateTimeKind.Utc)).TotalSeconds))
                    ' BitConverter yields little-endian bytes on common hardware, and NTP expects
                    ' big-endian. Bytes 40 to 43 are the seconds of the transmit timestamp.
                    Array.Reverse(Sekunden)
                    Sekunden.CopyTo(Antwort, 40)
                    Server.Send(Antwort, Antwort.Length, Absender)
                End Sub)
            ' Atomzeit converts the UTC server time to local time.
            Assert.Equal(Zeit.ToLocalTime, Atomzeit(Adresse))
            Antworter.Wait()
            ' Der Server schweigt jetzt: nach kurzer Wartezeit kommt der Vorgabewert.
            Dim Uhr As Stopwatch = Stopwatch.StartNew
            ' With no answer, the default Date (0001-01-01) comes back, and the assert allows up
            ' to 10 seconds of waiting.
            Assert.Equal(New Date, Atomzeit(Adresse))
            Assert.InRange(Uhr.Elapsed.TotalSeconds, 0, 10)
        End Using
    End Sub

    <Fact>
    Public Sub Versionspruefung_meldet_neuere_und_keine_neuere_Version_ohne_die_Anmeldung_an_den_Shop()
        ' Wie beim Start: die Abfrage der Shopversion meldet sich mit Benutzer und API-Schlüssel an.
        ShopStandInStarten()
        ' This version query logs in with user and API key first. Any credentials that stuck would
        ' show up in the Authorization headers recorded below.
        Shopware5_APIGetVersion_HTTP()
        Dim Anmeldungen As New List(Of String)
        Dim Port As Integer = FreierPort()
        ' The server answers "1540" and records the Authorization header of each request, or ""
        ' when there is none.
        Using Server As HttpListener = Webserver(Port, "/SynoNorVersion.php", "1540" & vbLf, Sub(Anfrage) Anmeldungen.Add(If(Anfrage.Headers("Authorization"), "")))
            Updatecheck.CheckforBeta = False
            Updatecheck.CheckforFull = True
            ' Silent = False makes the form write its result into lblErgebnis.
            Updatecheck.Silent = False
            ' 1530 is below the served 1540, so a newer version is reported. An equal version
            ' counts as current. A missing page makes the query fail.
            For Each Fall In {(1530, "/SynoNorVersion.php", "Es gibt eine neuere Programmversion."),
                              (1540, "/SynoNorVersion.php", "Sie verwenden die aktuelle Programmversion."),
                              (1530, "/fehlt.php", "Die neueste Version kann nicht abgefragt werden.")}
                Updatecheck.CurrentFullVersion = Fall.Item1
                Updatecheck.URL_PHP_FULL = "http://127.0.0.1:" & Port & Fall.Item2
                Using Pruefung As New FrmCheckforUpdates
                    Pruefung.Show()
                    Assert.Equal(Fall.Item3, Pruefung.lblErgebnis.Text)
                End Using
            Next
        End Using
        ' The handler records every request, including the one to the missing page. Three empty
        ' entries mean none of them carried the shop login.
        Assert.Equal({"", "", ""}, Anmeldungen)
    End Sub

    <Fact>
    Public Sub Feedback_kommt_beim_Mailserver_an()
        Dim Postfach As String = Path.Combine(CommonAppDataFolder, "Feedbackpostfach")
        Dim Port As Integer = FreierPort()
        FBSetProgrammParameter("SMTPServer", FBProgramParameterType.STRING, "127.0.0.1", "APPPARAMETER", Nothing)
        FBSetProgrammParameter("SMTPPort", FBProgramParameterType.STRING, Port.ToString, "APPPARAMETER", Nothing)
        FBSetProgrammParameter("SMTPAbsender", FBProgramParameterType.STRING, "kunde@example.com", "APPPARAMETER", Nothing)
        ' The Mailbox handler writes each received message as a file into the "new" subfolder of
        ' the mail folder.
        Using Server As Process = ServerStarten("/usr/bin/python3", "-m aiosmtpd -n -l 127.0.0.1:" & Port & " -c aiosmtpd.handlers.Mailbox """ & Postfach & """", Port),
              Haupt As New FrmHauptform
            Try
                Haupt.ToolStripMenuItemAnregungenProblemeMelden.PerformClick()
                ' Single also checks that the menu item opened exactly one feedback window.
                Dim Feedback As FrmFeedback = Application.OpenForms.OfType(Of FrmFeedback).Single
                Feedback.txtBetreff.Text = "Idee"
                Feedback.txtText.Text = "Bitte eine Sortierung nach Datum."
                Feedback.cmdSenden.PerformClick()
                Feedback.Close()
                ' Single fails unless exactly one message arrived.
                Dim Mail As String = File.ReadAllText(Directory.GetFiles(Path.Combine(Postfach, "new")).Single)
                Assert.Contains("To: info@softwarehaus.example", Mail)
                Assert.Contains("Subject: SynoNor Feedback: Idee", Mail)
                Assert.Contains("Bitte eine Sortierung nach Datum.", Mail)
            Finally
                ' The SMTP process is stopped even when an assert fails.
                Server.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Lizenzanforderung_verweigert_ohne_Nachname_und_legt_die_Anfrage_in_die_Zwischenablage()
        ShopStandInStarten()
        ' The version is reset, so the 5719 in the request text below cannot come from an earlier
        ' test.
        SWVersionInteger = 0
        Using Haupt As New FrmHauptform
            Haupt.LizenzToolStripMenuItem.PerformClick()
            Application.DoEvents()
            Dim Anforderung As FrmLizenzanforderung = Application.OpenForms.OfType(Of FrmLizenzanforderung).Single
            Try
                ' Die Shopadresse kommt aus s_core_shops des Shops (nur eine IP: Warnung, aber keine Absage).
                Assert.Equal("127.0.0.1", Anforderung.txtLizenzShopadresse.Text)
                Anforderung.txtLizenzFirma.Text = "Beispiel GmbH"
                Anforderung.txtLizenzVorname.Text = "Jürgen"
                Anforderung.txtLizenzStrasse.Text = "Hauptstraße 1"
                Anforderung.txtLizenzPLZ.Text = "50667"
                Anforderung.txtLizenzOrt.Text = "Köln"
                Anforderung.txtLizenzEmailAdresse.Text = "jm@beispiel.de"
                ' The clipboard is preset so the assert after the refused request shows that
                ' nothing was written there.
                Clipboard.SetText("vorher")
                ' With the last name empty, the only dialog is the refusal, and the clipboard
                ' keeps its old text.
                Assert.Equal({"Kein Nachname angegeben."}, Dialoge(Sub() Anforderung.cmdLizenzAnfordern.PerformClick()))
                Assert.Equal("vorher", Clipboard.GetText)

                Anforderung.txtLizenzNachname.Text = "Müller"
                ' The answers OK and Yes are given to the dialogs that follow. The first is the
                ' warning about a shop address that is only an IP, which does not stop the
                ' request. The third reports that the mail program could not be started.
                Dim Meldungen = Dialoge(Sub() Anforderung.cmdLizenzAnfordern.PerformClick(), DialogResult.OK, DialogResult.Yes)
                Assert.Equal(4, Meldungen.Count)
                Assert.StartsWith("Die Shopadresse muss eine gültiger Domänenname sein", Meldungen(0))
                Assert.StartsWith("Das E-Mailprogramm konnte nicht gestartet werden.", Meldungen(2)) ' Simple MAPI gibt es hier nicht
                Dim v As Version = GetType(FrmLizenzanforderung).Assembly.GetName.Version
                Dim Text As String = Clipboard.GetText
                Assert.Contains("gewünschte Version: einmalig kostenlose Monatslizenz" & vbCrLf &
                                "verwendete Shopwareversion: 5719, 5.7.19" & vbCrLf &
                                "verwendete SynoNor Version: Version " & v.Major & "." & v.Minor & "." & v.Build & vbCrLf, Text)
                ' The computer hash is four groups of four upper-case hex digits joined by "-".
                Assert.Matches("^[0-9A-F]{4}(-[0-9A-F]{4}){3}$", Anforderung.txtHash.Text)
                ' The request text places the shop address, a line of 68 dashes, a space, and then
                ' the hash line.
                Assert.Contains("127.0.0.1" & vbCrLf & New String("-"c, 68) & " " & vbCrLf & "Computer-Hashcode: " & Anforderung.txtHash.Text, Text)
                Assert.EndsWith("Firmenname: Beispiel GmbH" & vbCrLf & "Vorname: Jürgen" & vbCrLf & "Nachname: Müller" & vbCrLf &
                                "Strasse:Hauptstraße 1" & vbCrLf & "PLZ + ORT:50667 Köln" & vbCrLf & "E-Mail: jm@beispiel.de" & vbCrLf, Text)
            Finally
                Anforderung.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Info_zeigt_die_Version_der_Programmdatei()
        Using Haupt As New FrmHauptform
            Haupt.ToolStripMenuItemInfo.PerformClick()
            Dim Info As FrmInfo = Application.OpenForms.OfType(Of FrmInfo).Single
            Dim v As Version = GetType(FrmInfo).Assembly.GetName.Version
            Assert.Equal("SynoNor", Info.lblProgramm.Text)
            ' The version label is "Version" plus the assembly version and a date and time in the
            ' form dd.MM.yyyy HH:mm:ss.
            Assert.Matches("^Version " & Regex.Escape(v.ToString) & " vom \d{2}\.\d{2}\.\d{4} \d{2}:\d{2}:\d{2}$", Info.lblVersion.Text)
            Info.cmdOK.PerformClick()
            ' OK must close and dispose the info window.
            Assert.True(Info.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub Fernwartung_laedt_das_Programm_in_den_Datenordner_und_meldet_den_gescheiterten_Start()
        ' Die feste Herstelleradresse beantwortet der Stand-in des Herstellers (scripts/servers.sh).
        Using Haupt As New FrmHauptform
            ' Meldung is cleared so the StartsWith below can only match text written by this
            ' click.
            Meldung = ""
            Assert.Equal({"Fernwartung"}, MeldungenWegklicken(Sub() Haupt.ToolStripMenuItemFernwartungStarten.PerformClick()))
            Assert.StartsWith("Das Fernwartungsprogramm konnte nicht gestartet werden", Meldung)
        End Using
        ' The downloaded program in the data folder must have exactly the content the server
        ' delivered.
        Assert.Equal(File.ReadAllText(Path.Combine(Projektordner, "stubs", "vendor", "www", "Dateien", "Fernwartung", "SynoNorFernwartung.exe")),
                     File.ReadAllText(Path.Combine(CommonAppDataFolder, "Fernwartung", "SynoNorFernwartung.exe")))
    End Sub

    <Fact>
    Public Sub Aenderungsliste_zeigt_den_Text_des_Servers_oder_den_Ladefehler()
        Dim Ordner As String = Path.Combine(CommonAppDataFolder, "Aenderungsserver")
        Directory.CreateDirectory(Ordner)
        ' The file is written with LF line ends, and the window is expected to show them as CRLF.
        File.WriteAllText(Path.Combine(Ordner, "SynoNorChange.txt"), "Version 1.5.4" & vbLf & "- Größere Vorschau" & vbLf)
        Dim Port As Integer = FreierPort()
        Dim Adresse As String = "http://127.0.0.1:" & Port
        ' Python's http.server serves the folder on the free port. The missing file gets an error
        ' status, which leads to the load error text plus the URL.
        Using Server As Process = ServerStarten("/usr/bin/python3", "-m http.server --bind 127.0.0.1 --directory """ & Ordner & """ " & Port, Port)
            Try
                For Each Fall In {(Adresse & "/SynoNorChange.txt", "Version 1.5.4" & vbCrLf & "- Größere Vorschau" & vbCrLf),
                                  (Adresse & "/fehlt.txt", "Die Datei mit den aktuellen Versionänderungen kann nicht geladen werden." & vbCrLf & Adresse & "/fehlt.txt")}
                    Using Fenster As New FrmChangelog(Fall.Item1)
                        ' Dialoge returns the text of the one dialog that ShowDialog displays for
                        ' each case.
                        Assert.Equal({Fall.Item2}, Dialoge(Sub() Fenster.ShowDialog()))
                    End Using
                Next
            Finally
                Server.Kill()
            End Try
        End Using
    End Sub

End Class
