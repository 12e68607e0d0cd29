Imports System.Net
Imports System.Net.Sockets

''' <summary>Lizenz, Versionsprüfung und Feedback aus dem Menü "?" (Jobs 56 bis 65).</summary>
Public Class LizenzHilfeTests

    Public Sub New()
        Einrichten()
    End Sub

    <Fact>
    Public Sub Verschluesselter_Text_kommt_nur_mit_demselben_Schluessel_zurueck()
        Dim Klartext As String = "Zeile 1: äöüß" & vbCr & "Zeile 2"
        Dim Chiffre As String = Text_Verschluesseln("Schlüssel A", Klartext)
        Assert.DoesNotContain("Zeile", Chiffre)
        Assert.Equal(Klartext, Text_Entschluesseln("Schlüssel A", Chiffre, True))
        Assert.NotEqual(Klartext, Text_Entschluesseln("Schlüssel B", Chiffre, True))
    End Sub

    <Fact>
    Public Sub Lizenzcheck_ohne_oder_mit_unlesbarer_Lizenzdatei_gibt_keine_Lizenz()
        Dim Datei As String = Path.Combine(CommonAppDataFolder, "Lizenz", "SynoNor.CS")
        Dim Unlesbar(63) As Byte
        Call New Random(7).NextBytes(Unlesbar)
        Try
            For Each Inhalt As String In {Nothing, Convert.ToBase64String(Unlesbar)}
                If Inhalt IsNot Nothing Then File.WriteAllText(Datei, Inhalt)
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
                    Server.Receive(Absender)
                    Dim Antwort(47) As Byte
                    Antwort(0) = &H1C ' Version 3, Modus Server
                    Dim Sekunden() As Byte = BitConverter.GetBytes(CUInt((Zeit - New Date(1900, 1, 1, 0, 0, 0, DateTimeKind.Utc)).TotalSeconds))
                    Array.Reverse(Sekunden)
                    Sekunden.CopyTo(Antwort, 40)
                    Server.Send(Antwort, Antwort.Length, Absender)
                End Sub)
            Assert.Equal(Zeit.ToLocalTime, Atomzeit(Adresse))
            Antworter.Wait()
            ' Der Server schweigt jetzt: nach kurzer Wartezeit kommt der Vorgabewert.
            Dim Uhr As Stopwatch = Stopwatch.StartNew
            Assert.Equal(New Date, Atomzeit(Adresse))
            Assert.InRange(Uhr.Elapsed.TotalSeconds, 0, 10)
        End Using
    End Sub

    <Fact>
    Public Sub Versionspruefung_meldet_neuere_und_keine_neuere_Version_ohne_die_Anmeldung_an_den_Shop()
        ' Wie beim Start: die Abfrage der Shopversion meldet sich mit Benutzer und API-Schlüssel an.
        ShopStandInStarten()
        Shopware5_APIGetVersion_HTTP()
        Dim Anmeldungen As New List(Of String)
        Dim Port As Integer = FreierPort()
        Using Server As New HttpListener
            Server.Prefixes.Add("http://127.0.0.1:" & Port & "/")
            Server.Start()
            Dim Antworten As AsyncCallback = Nothing
            Antworten = Sub(ar)
                            Dim k As HttpListenerContext
                            Try
                                k = Server.EndGetContext(ar)
                                Server.BeginGetContext(Antworten, Nothing)
                            Catch ex As Exception
                                Return
                            End Try
                            Anmeldungen.Add(If(k.Request.Headers("Authorization"), ""))
                            Dim Inhalt As Byte() = Encoding.UTF8.GetBytes("1540" & vbLf)
                            If k.Request.Url.AbsolutePath <> "/SynoNorVersion.php" Then k.Response.StatusCode = 404 : Inhalt = {}
                            k.Response.OutputStream.Write(Inhalt, 0, Inhalt.Length)
                            k.Response.Close()
                        End Sub
            Server.BeginGetContext(Antworten, Nothing)
            Updatecheck.CheckforBeta = False
            Updatecheck.CheckforFull = True
            Updatecheck.Silent = False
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
        Assert.Equal({"", "", ""}, Anmeldungen)
    End Sub

    <Fact>
    Public Sub Feedback_kommt_beim_Mailserver_an()
        Dim Postfach As String = Path.Combine(CommonAppDataFolder, "Feedbackpostfach")
        Dim Port As Integer = FreierPort()
        FBSetProgrammParameter("SMTPServer", FBProgramParameterType.STRING, "127.0.0.1", "APPPARAMETER", Nothing)
        FBSetProgrammParameter("SMTPPort", FBProgramParameterType.STRING, Port.ToString, "APPPARAMETER", Nothing)
        FBSetProgrammParameter("SMTPAbsender", FBProgramParameterType.STRING, "kunde@example.com", "APPPARAMETER", Nothing)
        Using Server As Process = ServerStarten("/usr/bin/python3", "-m aiosmtpd -n -l 127.0.0.1:" & Port & " -c aiosmtpd.handlers.Mailbox """ & Postfach & """", Port),
              Haupt As New FrmHauptform
            Try
                Haupt.ToolStripMenuItemAnregungenProblemeMelden.PerformClick()
                Dim Feedback As FrmFeedback = Application.OpenForms.OfType(Of FrmFeedback).Single
                Feedback.txtBetreff.Text = "Idee"
                Feedback.txtText.Text = "Bitte eine Sortierung nach Datum."
                Feedback.cmdSenden.PerformClick()
                Feedback.Close()
                Dim Mail As String = File.ReadAllText(Directory.GetFiles(Path.Combine(Postfach, "new")).Single)
                Assert.Contains("To: info@softwarehaus.example", Mail)
                Assert.Contains("Subject: SynoNor Feedback: Idee", Mail)
                Assert.Contains("Bitte eine Sortierung nach Datum.", Mail)
            Finally
                Server.Kill()
            End Try
        End Using
    End Sub

End Class
