' Stand-in for the shop's web side (Shopware 5 REST API, the thumbnail controller and the connector scripts that SynoNor uploads): HTTP on 127.0.0.1 against the shop's MariaDB database and its document root.
Imports System.Net
Imports System.Security.Cryptography
Imports System.Text
Imports MySql.Data.MySqlClient

''' <summary>
''' Aufruf: ShopStandIn.exe Port Datenbank Dokumentenordner [Shopversion] [MySQL-Server[:Port]] [Benutzer] [Kennwort].
''' Der Dokumentenordner ist der Ordner des FTP-Servers, angelegt wie der eines Shops.
''' </summary>
Public Module ShopStandIn

    Private Const Realm As String = "Shop REST-API"
    Private Dokumentenordner As String
    Private Shopversion As String = "5.7.19"
    Private Verbindungstext As String
    ' Ausgegebene Digest-Nonces mit ihrer Ausgabezeit.
    Private ReadOnly Nonces As New Concurrent.ConcurrentDictionary(Of String, Date)

    Public Function Main(args As String()) As Integer
        If args.Length < 3 Then
            Console.Error.WriteLine("Aufruf: ShopStandIn.exe Port Datenbank Dokumentenordner [Shopversion] [MySQL-Server[:Port]] [Benutzer] [Kennwort]")
            Return 2
        End If
        Dim Port As Integer = CInt(args(0))
        Dokumentenordner = Path.GetFullPath(args(2))
        If args.Length > 3 AndAlso args(3) <> "" Then Shopversion = args(3)
        Dim Server As String = If(args.Length > 4, args(4), "127.0.0.1:3306")
        Dim csb As New MySqlConnectionStringBuilder With {
            .Server = Server.Split(":"c)(0),
            .Port = CUInt(If(Server.Contains(":"), Server.Split(":"c)(1), "3306")),
            .Database = args(1),
            .UserID = If(args.Length > 5, args(5), "shop"),
            .Password = If(args.Length > 6, args(6), "shop"),
            .CharacterSet = "utf8mb4"}
        Verbindungstext = csb.ToString
        ShopordnerAnlegen()

        Dim Listener As New HttpListener
        Listener.Prefixes.Add("http://127.0.0.1:" & Port & "/")
        Listener.AuthenticationSchemes = AuthenticationSchemes.Anonymous
        Listener.Start()
        Console.WriteLine("Shop-Stand-in " & Shopversion & " auf http://127.0.0.1:" & Port & "/ - Datenbank " & args(1) & " - Ordner " & Dokumentenordner)
        Do
            Dim ctx As HttpListenerContext = Listener.GetContext()
            Threading.ThreadPool.QueueUserWorkItem(Sub() Beantworten(ctx))
        Loop
    End Function

    ''' <summary>Legt die Ordner eines Shops an, die SynoNor per FTP erwartet, und eine schlichte frontend.xml.</summary>
    Private Sub ShopordnerAnlegen()
        For Each Ordner In {"media/image", "media/pdf", "var/cache/html", "engine/Shopware/Controllers/Frontend", "engine/Shopware/Components/DependencyInjection/Controllers"}
            Directory.CreateDirectory(Path.Combine(Dokumentenordner, Ordner))
        Next
        Dim Frontendxml As String = Path.Combine(Dokumentenordner, "engine/Shopware/Components/DependencyInjection/Controllers/frontend.xml")
        If Not File.Exists(Frontendxml) Then
            File.WriteAllText(Frontendxml, "<?xml version=""1.0"" encoding=""utf-8""?>" & vbLf &
                "<container xmlns=""http://symfony.com/schema/dic/services"">" & vbLf &
                "    <services>" & vbLf &
                "    </services>" & vbLf &
                "</container>" & vbLf)
        End If
    End Sub

    Private Sub Beantworten(ctx As HttpListenerContext)
        Dim Status As Integer = 200
        Dim Antwort As String
        Dim Inhaltstyp As String = "application/json; charset=utf-8"
        Dim Pfad As String = ctx.Request.Url.AbsolutePath.ToLowerInvariant.TrimEnd("/"c)
        Dim Methode As String = ctx.Request.HttpMethod.ToUpperInvariant
        Try
            If Pfad.StartsWith("/engine/connectors/synonor/") Then
                ' Die hochgeladenen Skripte schützt ihr Krypto-Ordner, nicht die API-Anmeldung.
                Inhaltstyp = "text/plain; charset=utf-8"
                Antwort = Skript(ctx.Request.Url.AbsolutePath, Status)
            ElseIf Not Angemeldet(ctx.Request) Then
                Status = 401
                Dim Nonce As String = Guid.NewGuid.ToString("N")
                Nonces(Nonce) = Date.Now
                ctx.Response.AddHeader("WWW-Authenticate", "Digest realm=""" & Realm & """, qop=""auth"", nonce=""" & Nonce & """, opaque=""" & Hash(Realm) & """, algorithm=MD5")
                Antwort = "{""success"":false,""message"":""Invalid or missing auth""}"
            ElseIf Pfad = "/api/version" AndAlso Methode = "GET" Then
                ' The revision and versionText fields are always empty strings here, whereas a
                ' real Shopware 5 shop reports its own revision value in this response.
                Antwort = "{""success"":true,""data"":{""version"":""" & Shopversion.Replace("""", "") & """,""revision"":"""",""versionText"":""""}}"
            ElseIf Pfad = "/api/caches/http" AndAlso Methode = "DELETE" Then
                CacheLeeren("var/cache/html")
                Antwort = "{""success"":true}"
            ElseIf Pfad = "/api/caches" AndAlso Methode = "DELETE" Then
                CacheLeeren("var/cache")
                Antwort = "{""success"":true}"
            ElseIf Pfad = "/csgeneratethumnailsfrommediaid" AndAlso Methode = "GET" Then
                Inhaltstyp = "text/html; charset=utf-8"
                Antwort = Thumbnails(ctx.Request.QueryString("mediaId"), ctx.Request.QueryString("albumId"), Status)
            Else
                Status = 404
                Antwort = "{""success"":false,""message"":""Resource not found""}"
            End If
        Catch ex As Exception
            Status = 500
            Inhaltstyp = "text/plain; charset=utf-8"
            Antwort = "Fehler: " & ex.Message
        End Try
        Console.WriteLine(Date.Now.ToString("HH:mm:ss") & " " & Methode & " " & ctx.Request.RawUrl & " -> " & Status)
        Try
            Dim Daten As Byte() = Encoding.UTF8.GetBytes(Antwort)
            ctx.Response.StatusCode = Status
            ctx.Response.ContentType = Inhaltstyp
            ctx.Response.ContentLength64 = Daten.Length
            ctx.Response.OutputStream.Write(Daten, 0, Daten.Length)
            ctx.Response.Close()
        Catch ex As Exception
            Console.WriteLine("Antwort nicht gesendet: " & ex.Message)
        End Try
    End Sub

#Region "Anmeldung"
    ''' <summary>Basic oder Digest eines aktiven Benutzers aus s_core_auth mit seinem apiKey als Kennwort.</summary>
    Private Function Angemeldet(Anfrage As HttpListenerRequest) As Boolean
        Dim Kopf As String = Anfrage.Headers("Authorization")
        If String.IsNullOrEmpty(Kopf) Then Return False
        If Kopf.StartsWith("Basic ", StringComparison.OrdinalIgnoreCase) Then
            Dim Klartext As String
            Try
                Klartext = Encoding.UTF8.GetString(Convert.FromBase64String(Kopf.Substring(6).Trim))
            Catch ex As FormatException
                Return False
            End Try
            Dim i As Integer = Klartext.IndexOf(":"c)
            If i < 1 Then Return False
            Dim Schluessel As String = ApiSchluessel(Klartext.Substring(0, i))
            Return Schluessel <> "" AndAlso Schluessel = Klartext.Substring(i + 1)
        End If
        If Not Kopf.StartsWith("Digest ", StringComparison.OrdinalIgnoreCase) Then Return False
        Dim Werte As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each m As RegularExpressions.Match In RegularExpressions.Regex.Matches(Kopf.Substring(7), "(\w+)\s*=\s*(?:""([^""]*)""|([^,\s]*))")
            Werte(m.Groups(1).Value) = If(m.Groups(2).Success, m.Groups(2).Value, m.Groups(3).Value)
        Next
        For Each Name In {"username", "realm", "nonce", "uri", "response"}
            If Not Werte.ContainsKey(Name) Then Return False
        Next
        Dim Ausgabe As Date
        If Werte("realm") <> Realm OrElse Not Nonces.TryGetValue(Werte("nonce"), Ausgabe) OrElse Date.Now - Ausgabe > TimeSpan.FromMinutes(10) Then Return False
        If Werte("uri") <> Anfrage.RawUrl AndAlso Werte("uri") <> Anfrage.Url.AbsoluteUri Then Return False
        Dim Schluessel2 As String = ApiSchluessel(Werte("username"))
        If Schluessel2 = "" Then Return False
        Dim HA1 As String = Hash(Werte("username") & ":" & Realm & ":" & Schluessel2)
        Dim HA2 As String = Hash(Anfrage.HttpMethod & ":" & Werte("uri"))
        Dim Erwartet As String
        If Werte.ContainsKey("qop") AndAlso Werte("qop") <> "" Then
            Erwartet = Hash(HA1 & ":" & Werte("nonce") & ":" & Werte("nc") & ":" & Werte("cnonce") & ":" & Werte("qop") & ":" & HA2)
        Else
            Erwartet = Hash(HA1 & ":" & Werte("nonce") & ":" & HA2)
        End If
        Return String.Equals(Erwartet, Werte("response"), StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>apiKey eines aktiven Benutzers; "" wenn es ihn nicht gibt.</summary>
    Private Function ApiSchluessel(Benutzer As String) As String
        Using Verbindung As New MySqlConnection(Verbindungstext)
            Verbindung.Open()
            Using cmd As New MySqlCommand("Select apiKey from s_core_auth where username=@Benutzer and active=1", Verbindung)
                cmd.Parameters.AddWithValue("@Benutzer", Benutzer)
                Dim Wert As Object = cmd.ExecuteScalar()
                Return If(Wert Is Nothing OrElse IsDBNull(Wert), "", CStr(Wert))
            End Using
        End Using
    End Function

    Private Function Hash(Text As String) As String
        Using md5 As MD5 = MD5.Create()
            Return String.Concat(md5.ComputeHash(Encoding.UTF8.GetBytes(Text)).Select(Function(b) b.ToString("x2")))
        End Using
    End Function
#End Region

    ''' <summary>Leert einen Cache-Ordner des Shops (der Ordner selbst bleibt).</summary>
    Private Sub CacheLeeren(Ordner As String)
        Dim Voll As New DirectoryInfo(Path.Combine(Dokumentenordner, Ordner))
        If Not Voll.Exists Then Return
        For Each Datei In Voll.GetFiles("*", SearchOption.AllDirectories)
            Datei.Delete()
        Next
        For Each Unterordner In Voll.GetDirectories()
            Unterordner.Delete(True)
        Next
        Directory.CreateDirectory(Path.Combine(Dokumentenordner, "var/cache/html"))
    End Sub

    ''' <summary>Führt ein hochgeladenes Verbindungsskript aus, soweit es der Stand-in kennt; fehlt die Datei: 404.</summary>
    Private Function Skript(UrlPfad As String, ByRef Status As Integer) As String
        Dim Datei As String = Path.Combine(Dokumentenordner, Uri.UnescapeDataString(UrlPfad).TrimStart("/"c))
        If Not File.Exists(Datei) Then
            Status = 404
            Return "Not Found"
        End If
        Select Case Path.GetFileName(Datei).ToLowerInvariant
            Case "getversion4.php", "getversion56.php"
                Return Shopversion
            Case "delete.cache4.php", "delete.cache41.php"
                CacheLeeren("var/cache")
                Return "success"
            Case Else
                Status = 501
                Return "Dieses Skript führt der Shop-Stand-in nicht aus (nur für Shopversionen unter 5.1)."
        End Select
    End Function

#Region "Thumbnails"
    ''' <summary>
    ''' Der Frontend-Controller: erzeugt die Thumbnails eines s_media-Eintrags in den Größen seines Albums
    ''' (thumbnail_size "WxH;WxH", mit thumbnail_high_dpi zusätzlich @2x) neben dem Bild im Hash-Ordner.
    ''' </summary>
    Private Function Thumbnails(MediaID As String, AlbumID As String, ByRef Status As Integer) As String
        ' Wie im Shop: den Controller gibt es erst, wenn seine Datei da und (ab 5.6) in der frontend.xml eingetragen ist.
        Dim Controllerdatei As String = Path.Combine(Dokumentenordner, "engine/Shopware/Controllers/Frontend/CSGenerateThumnailsFromMediaID.php")
        Dim Frontendxml As String = Path.Combine(Dokumentenordner, "engine/Shopware/Components/DependencyInjection/Controllers/frontend.xml")
        Dim Registriert As Boolean = Versionszahl() < 56 OrElse (File.Exists(Frontendxml) AndAlso File.ReadAllText(Frontendxml).Contains("controller=""csgeneratethumnailsfrommediaid"""))
        If Not File.Exists(Controllerdatei) OrElse Not Registriert Then
            Status = 404
            Return "Seite nicht gefunden (Controller CSGenerateThumnailsFromMediaID ist nicht installiert)."
        End If
        Dim Medienpfad As String = Nothing, Groessen As String = Nothing
        Dim Erzeugen As Boolean, HighDpi As Boolean, Qualitaet As Integer = 90, QualitaetHD As Integer = 70
        Using Verbindung As New MySqlConnection(Verbindungstext)
            Verbindung.Open()
            Using cmd As New MySqlCommand("Select path from s_media where id=@id", Verbindung)
                cmd.Parameters.AddWithValue("@id", Val(MediaID))
                Dim Wert As Object = cmd.ExecuteScalar()
                If Wert IsNot Nothing AndAlso Not IsDBNull(Wert) Then Medienpfad = CStr(Wert)
            End Using
            Using cmd As New MySqlCommand("Select create_thumbnails, thumbnail_size, thumbnail_high_dpi, thumbnail_quality, thumbnail_high_dpi_quality from s_media_album_settings where albumID=@album", Verbindung)
                cmd.Parameters.AddWithValue("@album", Val(AlbumID))
                Using r = cmd.ExecuteReader()
                    If r.Read() Then
                        Erzeugen = Not IsDBNull(r(0)) AndAlso CInt(r(0)) <> 0
                        Groessen = If(IsDBNull(r(1)), "", CStr(r(1)))
                        HighDpi = Not IsDBNull(r(2)) AndAlso CInt(r(2)) <> 0
                        If Not IsDBNull(r(3)) Then Qualitaet = CInt(r(3))
                        If Not IsDBNull(r(4)) Then QualitaetHD = CInt(r(4))
                    End If
                End Using
            End Using
        End Using
        If Medienpfad Is Nothing Then
            Status = 404
            Return "Medium " & MediaID & " nicht gefunden."
        End If
        If Groessen Is Nothing Then
            Status = 404
            Return "Album " & AlbumID & " nicht gefunden."
        End If
        If Not Erzeugen Then Return "success"

        Dim Quelle As String = Path.Combine(Dokumentenordner, Medienpfadecht(Medienpfad))
        If Not File.Exists(Quelle) Then Quelle = Path.Combine(Dokumentenordner, Medienpfad)
        If Not File.Exists(Quelle) Then
            Status = 404
            Return "Bilddatei fehlt: " & Medienpfad
        End If
        Dim Ordner As String = Medienpfad.Substring(0, Medienpfad.LastIndexOf("/"c) + 1)
        Dim Endung As String = Path.GetExtension(Medienpfad)
        Dim Name As String = Path.GetFileNameWithoutExtension(Medienpfad)
        Using Bild As New Bitmap(Quelle)
            For Each Groesse In Groessen.Split(";"c).Select(Function(g) g.Trim.ToLowerInvariant).Where(Function(g) g.Contains("x"))
                Dim B As Integer = CInt(Val(Groesse.Split("x"c)(0))), H As Integer = CInt(Val(Groesse.Split("x"c)(1)))
                Dim Ziel As String = Medienpfadecht(Ordner & "thumbnail/" & Name & "_" & B & "x" & H & Endung).Replace("/thumbnail", "")
                Verkleinern(Bild, B, H, Qualitaet, Path.Combine(Dokumentenordner, Ziel))
                If HighDpi Then
                    Ziel = Medienpfadecht(Ordner & "thumbnail/" & Name & "_" & B & "x" & H & "@2x" & Endung).Replace("/thumbnail", "")
                    Verkleinern(Bild, B * 2, H * 2, QualitaetHD, Path.Combine(Dokumentenordner, Ziel))
                End If
            Next
        End Using
        Return "success"
    End Function

    ''' <summary>Speichert das Bild in das Rechteck B x H eingepasst (nie vergrößert), im Format der Endung.</summary>
    Private Sub Verkleinern(Bild As Bitmap, B As Integer, H As Integer, Qualitaet As Integer, Ziel As String)
        Dim Faktor As Double = Math.Min(1.0, Math.Min(B / Bild.Width, H / Bild.Height))
        Dim Breite As Integer = Math.Max(1, CInt(Math.Round(Bild.Width * Faktor)))
        Dim Hoehe As Integer = Math.Max(1, CInt(Math.Round(Bild.Height * Faktor)))
        Directory.CreateDirectory(Path.GetDirectoryName(Ziel))
        Using Klein As New Bitmap(Breite, Hoehe)
            Using g As Graphics = Graphics.FromImage(Klein)
                g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                g.DrawImage(Bild, 0, 0, Breite, Hoehe)
            End Using
            Select Case Path.GetExtension(Ziel).ToLowerInvariant
                Case ".png"
                    Klein.Save(Ziel, Imaging.ImageFormat.Png)
                Case ".gif"
                    Klein.Save(Ziel, Imaging.ImageFormat.Gif)
                Case Else
                    Dim Codec = Imaging.ImageCodecInfo.GetImageEncoders().First(Function(c) c.FormatID = Imaging.ImageFormat.Jpeg.Guid)
                    Using Parameter As New Imaging.EncoderParameters(1)
                        Parameter.Param(0) = New Imaging.EncoderParameter(Imaging.Encoder.Quality, CLng(Qualitaet))
                        Klein.Save(Ziel, Codec, Parameter)
                    End Using
            End Select
        End Using
    End Sub

    ''' <summary>
    ''' Wo der Shop (ab 5.1) eine Mediendatei ablegt: die ersten sechs Hex-Ziffern des MD5 des Pfads als drei
    ''' Ordner vor dem Dateinamen ("media/image/ab/cd/ef/x.jpg"), "/ad/" als "/g0/".
    ''' </summary>
    Private Function Medienpfadecht(Medienpfad As String) As String
        Dim h As String = Hash(Medienpfad)
        Dim i As Integer = Medienpfad.LastIndexOf("/"c) + 1
        Return (Medienpfad.Substring(0, i) & h.Substring(0, 2) & "/" & h.Substring(2, 2) & "/" & h.Substring(4, 2) & "/" & Medienpfad.Substring(i)).Replace("/ad/", "/g0/")
    End Function
#End Region

    ''' <summary>Hauptversion mal 10 plus Unterversion (5.7.19 → 57).</summary>
    Private Function Versionszahl() As Integer
        Dim Teile = Shopversion.Split("."c)
        Return CInt(Val(Teile(0))) * 10 + If(Teile.Length > 1, CInt(Val(Teile(1))), 0)
    End Function

End Module
