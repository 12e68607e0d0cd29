' Moves media files into a Shopware shop and keeps their thumbnails current. It uploads or updates
' files through the shop's REST media endpoint, deletes media by ID, derives hashed storage paths
' for files and thumbnails, and triggers thumbnail generation. Album settings from the MySQL table
' s_media_album_settings are cached per album ID in module-level hashtables, so repeated calls
' skip the database. Shopware5_Media_Insert_or_Update queries s_media first to choose between POST
' for a new record and PUT for an existing one, then reads the media ID from the JSON answer.
' Shopware5_GenerateThumbnail picks one of three request styles by version number; the newest
' style first removes the 140x140 thumbnails over FTP through Shopware5_Delete140erThumbnail,
' which relies on Shopware5_GetRealMediaPath.
Imports System.IO
Imports Chilkat
Imports System.Security.Cryptography
Imports MySql.Data.MySqlClient

Module MdlShopware5Rest_Media
    ''' <summary>
    ''' Input for Shopware5_Media_Insert_or_Update. AlbumID is the numeric album key used in the
    ''' s_media lookup and in the POST body. Dateiname is the media name, corrected by
    ''' BPBildnameKorrektur before use. Datei_mit_Pfad is the local file whose bytes are sent and
    ''' whose length is compared. Beschreibung and userID only go into the body of a new record. The
    ''' function receives a copy, so its changes to Dateiname and Beschreibung do not reach the
    ''' caller.
    ''' </summary>
    Public Structure ShopwareMediumStruct
        ''' <summary>
        ''' In diesem Shopwarestruct ist der Albumname nicht mit anzugeben, sondern der Albumindex. Dieser muss auch vorher bekannt sein.
        ''' </summary>
        Dim AlbumID As Integer
        Dim Dateiname As String
        Dim Datei_mit_Pfad As String
        Dim Beschreibung As String
        Dim userID As Integer
    End Structure

    ''' <summary>
    ''' Löscht ein Bild im Shop per Media ID
    ''' </summary>
    ''' <param name="RestAPIURL"></param>
    ''' <param name="RestPass"></param>
    ''' <param name="mediaID"></param>
    ''' <returns></returns>
    Public Function Shopware5_Media_Delete(ByVal RestAPIURL As String, ByVal RestPass As String, ByVal mediaID As Long) As String
        ' When IsIde reports true, execution stops here under the debugger on every call; the
        ' other functions guarded by IsIde stop the same way.
        If IsIde() = True Then
            Debugger.Break()
        End If

        ' Sends an HTTP DELETE to RestAPIURL/media/<mediaID>, so a RestAPIURL ending in /api and
        ' mediaID 42 target .../api/media/42. NetworkCredential carries a fixed user name and the
        ' given password, and the framework uses them to answer the server's authentication
        ' challenge. Success returns an empty string. Any exception, including a 404 that is not
        ' logged, returns "!".
        Dim Anfrage As Net.HttpWebRequest = DirectCast(Net.HttpWebRequest.Create(RestAPIURL & "/media/" & mediaID.ToString), Net.HttpWebRequest)

        Anfrage.UseDefaultCredentials = False
        Anfrage.Credentials = New Net.NetworkCredential("AllerexAPI", RestPass)

        Anfrage.UserAgent = ".NET Framework Client"
        Anfrage.ContentType = "text/plain;charset=utf-8"
        Anfrage.Method = "DELETE"
        Try
            Using Antwort = Anfrage.GetResponse
                Using myStreamReader As New IO.StreamReader(Antwort.GetResponseStream, System.Text.Encoding.UTF8)
                    ' The response body is read to the end and discarded; only the absence of an
                    ' exception counts as success.
                    Dim myString As String = myStreamReader.ReadToEnd()
                End Using
            End Using
        Catch ex As Exception
            ' GetResponse throws WebException for 4xx and 5xx answers. The response attached to it
            ' is closed here, because the Using block never received it and the connection would
            ' otherwise stay held.
            Dim Fehlerantwort = TryCast(ex, Net.WebException)?.Response
            If Fehlerantwort IsNot Nothing Then Fehlerantwort.Close()
            ' Status codes are recognised only by searching the exception message text for 401 or
            ' 404, and the outcome is written to the shared Meldung.
            If ex.Message.ToLower.Contains("401") = True Then
                Meldung = "Benutzername oder Kennwort falsch! Mediendatei kann nicht entfernt werden." & vbCrLf
                Meldung &= ex.Message
            Else
                If ex.Message.ToLower.Contains("404") = True Then
                    'Datei war/ist gar nicht vorhanden, daher ist sie auch nicht zu löschen.
                    Meldung = ""
                Else
                    Meldung = ex.Message
                End If
            End If
            ' A 404 leaves Meldung empty, so nothing is logged, but the function still returns
            ' "!".
            If Meldung <> "" Then
                Protokoll.WriteErrorEntry("ShopwareDeleteMedia: " & Meldung)
            End If
            Return "!"
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Diese Prozedur nimmt den Pfad eines Bildes in der s_media Dateibank und 
    ''' bestimmt daraus den physikalischen Zugriffspfad auf das jew. Bild im Dateisystem.
    ''' </summary>
    ''' <param name="Medienpfad"></param>
    ''' <returns></returns>
    Public Function Shopware5_GetRealMediaPath(ByVal Medienpfad As String) As String
        ' Derives the hashed storage location for a media path. The MD5 of the UTF-8 path, as
        ' lowercase hex, is cut to six characters and split into three two-character folders that
        ' are inserted before the file name. For example, if the hash of media/image/foo.jpg
        ' started with 3e1b7c, the result would be media/image/3e/1b/7c/foo.jpg.
        Dim Hashwert As String = ""

        Dim Hashteile(3) As String

        Dim Originaldatei_mit_Endung As String = ""
        Dim Originaldateipfad As String = ""
        Dim Originaldateiname_ohne_Endung As String = ""
        Dim Postitionszähler As Integer = 0
        Dim Thumbnailspeicherpfad As String = ""

        Dim z As Integer = 0


        Dim md5 = New MD5CryptoServiceProvider()
        Dim encoding = System.Text.Encoding.UTF8
        Dim md5it = md5.ComputeHash(encoding.GetBytes(Medienpfad))

        md5.Clear()

        For z = 0 To md5it.Length - 1
            ' ToString("x") drops leading zeros, so PadLeft restores two digits per byte: byte 10
            ' becomes 0a, not a.
            Hashwert &= md5it(z).ToString("x").PadLeft(2, "0"c)
        Next
        ' An MD5 digest has 16 bytes, which gives 32 hex characters; only the first six are kept.
        If Hashwert.Length > 6 Then
            Hashwert = Left(Hashwert, 6)
        End If

        If Hashwert.Length < 2 Then
            Meldung = "Fehler beim Erzeugen des Hash-Wertes für '" & Medienpfad & "' hier kann nichts bestimmt werden. Der erzeugte Hash-Wert wäre: '" & Hashwert & "'"
            Protokoll.WriteErrorEntry(Meldung)
            Return ""
        End If

        'Hat das erzeugte Bild einen Platzhalter, d.h. ist es jünger als der Hashpfad, 
        'dann bestimmt das Hashverzeichnis der ersten 6 Digits den Dateipfad selbst.
        Try
            ' The three folder names come from hash positions 1-2, 3-4 and 5-6.
            Hashteile(0) = Left(Hashwert, 2)
        Catch ex As Exception
            Hashteile(0) = "00"
        End Try
        Try
            Hashteile(1) = Mid(Hashwert, 3, 2)
        Catch ex As Exception
            Hashteile(1) = ""
        End Try
        Try
            Hashteile(2) = Mid(Hashwert, 5, 2)
        Catch ex As Exception
            Hashteile(2) = "00"
        End Try

        ' InStrRev gives the 1-based position of the last slash, or 0 if there is none. With no
        ' slash the whole input becomes the file name and the folder part is empty, so the result
        ' starts directly with the hash folders.
        Postitionszähler = InStrRev(Medienpfad, "/")
        Originaldateiname_ohne_Endung = Mid(Medienpfad, Postitionszähler + 1)
        Originaldateipfad = Left(Medienpfad, (Postitionszähler))


        Thumbnailspeicherpfad = Hashteile(0) & "/" & Hashteile(1) & "/" & Hashteile(2) & "/"
        ' Despite its name, Originaldateiname_ohne_Endung still carries the extension, because
        ' everything after the last slash is taken.
        Originaldatei_mit_Endung = Originaldateipfad & Thumbnailspeicherpfad & Originaldateiname_ohne_Endung

        ' Any /ad/ segment is rewritten to /g0/, including a hash folder that happens to be ad. A
        ' hash starting 3ead12 therefore yields the folders 3e/g0/12.
        Originaldatei_mit_Endung = Replacestr(Originaldatei_mit_Endung, "/ad/", "/g0/")

        Return Originaldatei_mit_Endung
    End Function

    ''' <summary>
    ''' Diese Prozedur nimmt die AlbunID als Parameter entgegen und gibt zurück,
    ''' ob Thumbnails erstellt werden sollen.
    ''' Der Wert wird in einer Hashtabelle gespeichert um die Datenbankaufrufe zu minimieren.
    ''' </summary>
    ''' <param name="albumid"></param>
    ''' <returns></returns>
    Public Function Shopware5_HashGetThumbnailCreate(ByVal albumid As Long) As Boolean
        Dim ThumbnailCreate As Long = 0L
        Dim sql As String

        If IsIde() = True Then
            Debugger.Break()
        End If
        ' A cached album is answered from ShopwareHashThumbnailCreate. Otherwise create_thumbnails
        ' is read for that album and the result is stored, so each album ID reaches the database
        ' only once while the cache keeps its entry.
        If ShopwareHashThumbnailCreate.Contains(albumid) Then
            Return CBool(ShopwareHashThumbnailCreate.Item(albumid))
        End If

        sql = "select create_thumbnails from s_media_album_settings where albumID=" & albumid.ToString

        ThumbnailCreate = MySQLGetLongVALUE(sql)

        ' A value of 0 is cached as False; every other value is cached as True.
        If ThumbnailCreate = 0 Then
            'Kein Thumbnails vorhanden.
            ShopwareHashThumbnailCreate.Add(albumid, False)
            Return False
        Else
            'Thumbnails sollen erzeugt werden.
            ShopwareHashThumbnailCreate.Add(albumid, True)
            Return True
        End If
    End Function

    ''' <summary>
    ''' Führt eine Datenbankabfrage durch um die gespeicherten Thumbnailgrößen zu bestimmen
    ''' Wg. enormer Anzahl von Thumbnails und anstehenden Datenbankanweisungen
    ''' wird das jew. Ergebnis in einer Hashtabelle gespeichert und im Folgenden daraus gezogen
    ''' </summary>
    ''' <param name="albumid"></param>
    ''' <returns></returns>
    Public Function Shopware5_HashGetThumbnailSize(ByVal albumid As Long) As String

        If IsIde() = True Then
            Debugger.Break()
        End If

        'Das Einholen der Thumbnailgröße dauert. 
        'Es ist daher zu überlegen, ob es sinnvoller und schneller wäre, einmalig
        'die Datenbanktabelle S_MEDIA_Album_settings zu laden und und mit den Daten als
        'Dataview zu arbeiten.
        If albumid = -2 Or albumid = -12 Then
            'Für diese Alben werden nur die Thumbnails 140x140 erzeugt.
            Return "140x140"
        End If


        ' Albums -2 and -12 return 140x140 above without touching the cache. For other albums, a
        ' cache miss reads the thumbnail_size string once and stores it in
        ' ShopwareHashThumbnailsize; that string holds semicolon-separated sizes such as
        ' 200x200;600x600. The result is returned by assigning to the function name.
        If ShopwareHashThumbnailsize.ContainsKey(albumid) = False Then
            'Den Eintrag holen und gleich mit einfügen.
            Shopware5_HashGetThumbnailSize = MySQLGetStringVALUE("Select thumbnail_size from s_media_album_settings where albumid=" & albumid)
            ShopwareHashThumbnailsize.Add(albumid, Shopware5_HashGetThumbnailSize)
        Else
            'Den Eintrag in der Hashtabelle holen
            Shopware5_HashGetThumbnailSize = CStr(ShopwareHashThumbnailsize.Item(albumid))
        End If

    End Function

    ''' <summary>
    ''' Returns the cached settings row of an album, holding thumbnail_high_dpi,
    ''' thumbnail_high_dpi_quality, thumbnail_quality and thumbnail_size, for the 5.0 branch of
    ''' Shopware5_GenerateThumbnail. On a cache miss the query fills the s_media_album_settings
    ''' table of the shared MySQLDataset, and row 0 is cached. When the fill fails or finds no row,
    ''' nothing is added to the cache.
    ''' </summary>
    Public Function Shopware5_HashGetThumbnailsetting(ByVal albumid As Long) As DataRow

        If IsIde() = True Then
            Debugger.Break()
        End If


        If ShopwareHashThumbnailSetting.Contains(albumid) = False Then
            Dim sql As String = "Select thumbnail_high_dpi,thumbnail_high_dpi_quality,thumbnail_quality,thumbnail_size from s_media_album_settings where albumID=" & albumid & ";"

            'Das Einholen der Thumbnailgröße dauert. 
            'Es ist daher zu überlegen, ob es sinnvoller und schneller wäre, einmalig
            'die Datenbanktabelle S_MEDIA_Album_settings zu laden und und mit den Daten als
            'Dataview zu arbeiten.
            If MySQLFillDataset("s_media_album_settings", MysqlDataadapter_S_MEDIA_ALBUM_SETTING, "", sql, "") AndAlso IsNothing(MySQLDataset.Tables("s_media_album_settings")) = False AndAlso MySQLDataset.Tables("s_media_album_settings").Rows.Count > 0 Then
                ' Only the first row is kept, so each albumID is assumed to match a single
                ' settings row.
                ShopwareHashThumbnailSetting.Add(albumid, MySQLDataset.Tables("s_media_album_settings").Rows(0))
            End If

            Return CType(ShopwareHashThumbnailSetting.Item(albumid), DataRow)
        Else
            Return CType(ShopwareHashThumbnailSetting.Item(albumid), DataRow)
        End If


    End Function

    ''' <summary>
    ''' Löscht gezielt nur das 140er Thumbnail und sonst nichts, z.B. nicht die RGB-Farbbilder.
    ''' </summary>
    ''' <param name="FTPRootfolder"></param>
    ''' <param name="BildPfad_in_s_media"></param>
    Public Sub Shopware5_Delete140erThumbnail(ByVal FTPRootfolder As String, ByVal BildPfad_in_s_media As String)
        Dim ThumbnailPfad As String = ""
        Dim Thumbnail140erName As String = ""
        Dim Dateiendung As String = ""
        Dim List140erThumbnail As New List(Of String)

        ' Backslashes become slashes so that the last-slash searches below also work on
        ' Windows-style paths. A path without any slash is skipped entirely.
        BildPfad_in_s_media = Replacestr(BildPfad_in_s_media, "\", "/")

        If BildPfad_in_s_media.Contains("/") = True Then
            'Leider wird durch die Mediendatenbank lediglich der Pfad zum Bild nicht mit aufgezeichnet.
            'Es gilt der Pfad zum Bild abzuleiten.
            If BildPfad_in_s_media.ToLower.EndsWith(".jpg") = False And
                    BildPfad_in_s_media.ToLower.EndsWith(".png") = False And
                    BildPfad_in_s_media.ToLower.EndsWith(".gif") = False Then
                ' Only jpg, png and gif files, in any letter case, have their 140x140 thumbnails
                ' removed; other media leave the sub without any FTP call.
                Exit Sub
            End If

            ' Worked example for media/image/foo.png: ThumbnailPfad becomes
            ' media/image/thumbnail/, the name is foo.png, Dateiendung is .png and the bare name
            ' is foo.
            ThumbnailPfad = Left(BildPfad_in_s_media, InStrRev(BildPfad_in_s_media, "/"))
            ThumbnailPfad &= "thumbnail/"

            Thumbnail140erName = Mid(BildPfad_in_s_media, InStrRev(BildPfad_in_s_media, "/") + 1)

            'Oben der reine Dateiname immer ohne Endung. 
            Dateiendung = Mid(Thumbnail140erName, InStrRev(Thumbnail140erName, "."))

            'reinen Thumpnailnamen bestimmen.
            Thumbnail140erName = Left(Thumbnail140erName, Thumbnail140erName.Length - Dateiendung.Length)

            'weiterer Thumbnailname bestimmen. Da lauten die thumbnailnamen mit der Endung x2 und 140x140 wie folgt

            List140erThumbnail.Clear()
            List140erThumbnail.Add(Thumbnail140erName & "_140x140" & Dateiendung)
            List140erThumbnail.Add(Thumbnail140erName & "_140x140@2x" & Dateiendung)
            If Dateiendung.ToLower.EndsWith(".png") = True Then
                'Bei der Generierung der Thumbnails werden aus den Dateien mit Endung.png auch die
                'Bilddateien mit Endung.jpg erzeugt.
                List140erThumbnail.Add(Thumbnail140erName & "_140x140.jpg")
                List140erThumbnail.Add(Thumbnail140erName & "_140x140@2x.jpg")
            End If

            For Each FileName As String In List140erThumbnail
                ' Each candidate is hashed in full, thumbnail folder included, by
                ' Shopware5_GetRealMediaPath, giving for example
                ' media/image/thumbnail/3e/1b/7c/foo_140x140.png. Removing /thumbnail then gives
                ' media/image/3e/1b/7c/foo_140x140.png. The hash folders therefore depend on the
                ' thumbnail path, not on the original image path.
                Thumbnail140erName = Shopware5_GetRealMediaPath(ThumbnailPfad & FileName)
                Try
                    'Thumbnail ist Teil der Originaldatei und im String "Originaldatei_mit_Endung" gespeichert.
                    Thumbnail140erName = Replacestr(Thumbnail140erName, "/thumbnail", "")

                    ' The remote path is FTPRootfolder, a slash and the derived path. The shared
                    ' ChilkatFTP object is used without being connected here. An exception is only
                    ' stored in Meldung, and the loop moves on to the next candidate.
                    ChilkatFTP.DeleteRemoteFile(FTPRootfolder & "/" & Thumbnail140erName)
                Catch ex As Exception
                    'Fehler ignorieren
                    Meldung = "Fehler: " & ex.Message
                End Try
            Next

        End If
    End Sub


    ''' <summary>
    ''' Asks the shop to build thumbnails for one media file and returns True only if no request
    ''' failed. The request form depends on SWThumbnail.ShopwareVersion as a number. Below 5000 it
    ''' makes one PHP call per size. From 5000 to 5099 it makes one PHP call carrying up to ten
    ''' sizes. From 5100 up it calls a single shop route with the media and album IDs. All calls use
    ''' the shared ChilKatHTTP object with Basic or Digest authentication, chosen by the
    ''' USEDIGESTAUTH parameter.
    ''' </summary>
    Public Function Shopware5_GenerateThumbnail(ByVal SWThumbnail As ShopwareThumbnailStruct) As Boolean
        If IsIde() = True Then
            Debugger.Break()
        End If
        Dim UrlPath As String = ""
        Dim Inhalt As String = ""
        Dim MitFehler As Boolean = False
        Dim rstbildgroesse As DataRow = Nothing
        Dim ThumbnailString As String = ""
        Dim ThumbnailGroesseList() As String
        Dim z As Integer = 0
        Dim ThumbnailBreite As String = ""
        Dim ThumbnailHoehe As String = ""
        Dim Qualitaet As Integer = 100
        Dim ListURLReihenfolge As String = ""
        Dim ThumbnailQualityhigh As Integer = 100
        Dim zähler As Integer = 0
        Dim APIPass As String = CStr(FBHashGetProgrammParameter("APIPassword", FBProgramParameterType.PASSWORD))
        Dim IsDigestAuth As Boolean = CBool(FBHashGetProgrammParameter("USEDIGESTAUTH", FBProgramParameterType.BOOLEAN))
        'Die Parameter USEDIGESEAUTH und USEDIGESTAUTHORG waren vorher in der Datenbank vorhanden.
        'Der erste sorgt dafür, dass die DigestAusth verwendet wird, der 2. dass die DigestAuth mit
        'der bekannten Kodierung erfolgt oder vom Standard abgewichen wird. 

        'Generiert ein Thumbnail für die Mediendateien im Shop.

        'Dafür ist ein Aufruf des Shops via PHP-Datei erforderlich.
        'Ändert die Shopware Konfig. oder kommen Thumbnail-Größen hinzu so sind hier auch die
        'entsprechenden Thumbnail-Größen zu ergänzen.

        'Shopware existiert in der Version 4 und 5 mit weitreichenden Änderungen
        'Die If-Abfrage springt sich auf die erforderliche Version und nimmt die entsprechende
        'Aktion vor
        Do
            ' ChilkatHTTP_Unlock_and_initialize is repeated, up to 10 extra times, when Login
            ' reads back empty after being set, and ChilKatHTTP_Unlocked is cleared before each
            ' retry. After the tenth retry the loop exits whatever Login holds.
            ChilkatHTTP_Unlock_and_initialize()
            ChilKatHTTP.ClearHeaders()
            ChilKatHTTP.Password = APIPass
            ChilKatHTTP.Login = "AllerexAPI"
            If ChilKatHTTP.Login = "" And zähler < 10 Then
                zähler += 1
                ChilKatHTTP_Unlocked = False
                Protokoll.WriteEntryProcedure("Ein Problem bei Chilkathttp ist aufgetreten - die Aktion wird zum: " & zähler.ToString & ". mal wiederholt.", 999)
            Else
                Exit Do
            End If
        Loop

        ' Exactly one of Basic and Digest is switched on. Both flags are set explicitly because
        ' the shared object keeps whatever values an earlier caller left.
        If IsDigestAuth = True Then
            ChilKatHTTP.BasicAuth = False
            ChilKatHTTP.DigestAuth = True
        Else
            ChilKatHTTP.BasicAuth = True
            ChilKatHTTP.DigestAuth = False
        End If

        ' Versions below 5000 call resizesingleimage4.php once per thumbnail size, and a PNG
        ' source is called twice per size.
        If SWThumbnail.ShopwareVersion < 5000 Then
            'Bei Shopware Version 4.x
            'Voraussetzung ist, dass im Verzeichnis engine/connectors/synonor
            'die Datei: resizesingleimage4.php im Shop liegt.

            ThumbnailString = Shopware5_HashGetThumbnailSize(SWThumbnail.AlbumId)
            'Wenn es nicht drin ist, dann aber hinzu fügen. Das Shopware CMS macht das auch so.
            If InStr(ThumbnailString, "140x140") = 0 Then
                ' 140x140 is appended when it is missing, so 200x200 becomes 200x200;140x140 and
                ' an empty setting becomes 140x140. InStr finds the text anywhere, so an entry
                ' such as 1140x1140 also counts as present.
                If ThumbnailString.Length > 0 Then
                    ThumbnailString &= ";140x140"
                Else
                    ThumbnailString &= "140x140"
                End If
            End If

            'Die einzelnen Thumbnailgröße trennt Shopware ("ThumbnailGroesse In Shopware") 
            'jeweils durch einen Strichpunkt
            ThumbnailGroesseList = ThumbnailString.Split(";"c)

            For i As Integer = 0 To ThumbnailGroesseList.Length - 1
                Try
                    ' Width is the text before the first x and height the text after it, so
                    ' 600x400 gives 600 and 400. Without an x, InStr returns 0 and Left is called
                    ' with length -1, which throws: the width falls back to 100 and an error is
                    ' logged, while Mid from position 1 makes the height the whole entry.
                    ThumbnailBreite = Left(ThumbnailGroesseList(i), InStr(ThumbnailGroesseList(i), "x") - 1)
                Catch ex As Exception
                    Meldung = "Kann Thumbnailbreite nicht ermitteln: " & ThumbnailGroesseList(i).ToString
                    Protokoll.WriteErrorEntry(Meldung)
                    ThumbnailBreite = "100"
                End Try

                Try
                    ThumbnailHoehe = Mid(ThumbnailGroesseList(i), InStr(ThumbnailGroesseList(i), "x") + 1)
                Catch ex As Exception
                    Meldung = "Kann ThumbnailHöhe nicht ermitteln: " & ThumbnailGroesseList(i).ToString
                    Protokoll.WriteErrorEntry(Meldung)
                    ThumbnailHoehe = "100"
                End Try

                'Es wurde festgestellt, dass Shopware lediglich Ausgabe JPG im Format 90 generiert.
                'Da knapp 90% der Bilder PNG Bilder mit Transparenz sind erfolgt ein zweiter Prozessdurchlauf.
                'Das ist aufwendig, jedoch über das PHP Script nicht anders möglich.
                If SWThumbnail.Dateiextension = "png" Then
                    ' PNG sources get an extra pass that writes the thumbnail as JPEG
                    ' (destext=jpg, format=jpeg) before the normal pass below writes it in the
                    ' source format. The URL is the shop address, a fixed connector folder, the
                    ' folder named by FTPCRYPTOFOLDER and the script, with the file name passed
                    ' unencoded and an empty subfolder.
                    UrlPath = CStr(FBHashGetProgrammParameter("Shopadresse", FBProgramParameterType.STRING))
                    If Right(UrlPath, 1) = "/" Then
                        UrlPath &= "engine/connectors/synonor/"
                    Else
                        UrlPath &= "/engine/connectors/synonor/"
                    End If

                    UrlPath &= CStr(FBHashGetProgrammParameter("FTPCRYPTOFOLDER", FBProgramParameterType.STRING))
                    UrlPath &= "/resizesingleimage4.php?filename=" & SWThumbnail.Dateiname_mit_Endung
                    'Den Pfad untersucht das PHP Script selbst.
                    UrlPath &= "&subfolder="

                    UrlPath &= "&w=" & ThumbnailBreite & "&h=" & ThumbnailHoehe
                    'Für Thumbnails darf keine Transparenz gelten, daher wird hier immer auf JPG geschrieben.
                    UrlPath &= "&destext=jpg"
                    UrlPath &= "&format=jpeg"

                    Protokoll.WriteEntry("ResizeSingleImage4 PHP Script gestartet: " & UrlPath, 999)
                    Inhalt = ""
                    Try
                        ' QuickGetStr can return Nothing; that case is logged, and Inhalt is reset
                        ' to an empty string so the string checks below cannot throw.
                        Inhalt = ChilKatHTTP.QuickGetStr(UrlPath)
                    Catch ex As Exception
                        MitFehler = True
                    End Try
                    If IsNothing(Inhalt) Then
                        MitFehler = True
                        Meldung = "Fehler beim Erstellen der Thumbnail Bilder im Shop (" & SWThumbnail.ArtNr & "): "
                        Meldung &= vbCrLf & UrlPath
                        Protokoll.WriteErrorEntry(Meldung)
                        Inhalt = ""
                    End If

                    ' This pass accepts only the exact answer success. The normal pass below
                    ' accepts any answer ending in success, in any letter case.
                    If Inhalt <> "success" And MitFehler = False Then
                        MitFehler = True
                        Meldung = ": Fehler beim Erstellen der Thumbnail Bilder im Shop (" & SWThumbnail.ArtNr & "): " & Inhalt
                        Meldung &= vbCrLf & UrlPath
                        Protokoll.WriteErrorEntry(Meldung)
                    End If
                End If

                ' The normal pass runs for every size and passes the source extension as destext,
                ' for example destext=png for a PNG.
                UrlPath = CStr(FBHashGetProgrammParameter("Shopadresse", FBProgramParameterType.STRING))
                If Right(UrlPath, 1) = "/" Then
                    UrlPath &= "engine/connectors/synonor/"
                Else
                    UrlPath &= "/engine/connectors/synonor/"
                End If


                UrlPath &= CStr(FBHashGetProgrammParameter("FTPCRYPTOFOLDER", FBProgramParameterType.STRING))
                UrlPath &= "/resizesingleimage4.php?filename=" & SWThumbnail.Dateiname_mit_Endung
                'Den Pfad untersucht das PHP Script selbst.
                UrlPath &= "&subfolder="
                UrlPath &= "&w=" & ThumbnailBreite & "&h=" & ThumbnailHoehe
                UrlPath &= "&destext=" & SWThumbnail.Dateiextension

                Protokoll.WriteEntry("ResizeSingleImage4 PHP Script gestartet: " & UrlPath, 999)
                Inhalt = ""
                Try
                    Inhalt = ChilKatHTTP.QuickGetStr(UrlPath)
                Catch ex As Exception
                    MitFehler = True
                End Try
                If IsNothing(Inhalt) Then
                    MitFehler = True
                    Meldung = "Fehler beim Erstellen der Thumbnail Bilder im Shop (" & SWThumbnail.ArtNr & "): "
                    Meldung &= vbCrLf & UrlPath
                    Protokoll.WriteErrorEntry(Meldung)
                    Inhalt = ""
                End If

                If Not Inhalt.ToLower.EndsWith("success") And MitFehler = False Then
                    MitFehler = True
                    Meldung = ": Fehler beim Erstellen der Thumbnail Bilder im Shop(" & SWThumbnail.ArtNr & ") : " & Inhalt
                    Meldung &= vbCrLf & UrlPath
                    Protokoll.WriteErrorEntry(Meldung)
                End If
            Next
        ElseIf SWThumbnail.ShopwareVersion >= 5000 And SWThumbnail.ShopwareVersion < 5100 Then
            'Wenn mehrere Medienbeiträge existieren, dann existieren auch mehrere Thumbnailbeiträge.
            'Diese wieder gesammelt entgegenzunehmen und über ein DatenView zu filtern setzt voraus,
            'dass die Datenbankdatei je Aufruf in maximaler Größe (100.000 - 150.000 Datensätze)
            'geladen werden muss. Ist nicht wirklich performant. Die Variante ist daher noch nicht implementiert.

            rstbildgroesse = Shopware5_HashGetThumbnailsetting(SWThumbnail.AlbumId)
            ThumbnailString = CStr(rstbildgroesse("thumbnail_size"))
            'Wenn es nicht drin ist, dann aber hinzu fügen. Das Shopware CMS macht das auch so.
            If InStr(ThumbnailString, "140x140") = 0 Then
                If ThumbnailString.Length > 0 Then
                    ThumbnailString &= ";140x140"
                Else
                    ThumbnailString &= "140x140"
                End If
            End If

            If ThumbnailString = "" And SWThumbnail.AlbumId = -1 Then
                Meldung = "Da stimmt was nicht - die Thumbnailgrößen können nicht abgefragt werden."
                Protokoll.WriteErrorEntry(Meldung)
            End If

            ThumbnailGroesseList = ThumbnailString.Split(";"c)

            If ThumbnailString.Length > 0 Then
                UrlPath = CStr(FBHashGetProgrammParameter("Shopadresse", FBProgramParameterType.STRING))
                If Right(UrlPath, 1) = "/" Then
                    UrlPath &= "engine/connectors/synonor/"
                Else
                    UrlPath &= "/engine/connectors/synonor/"
                End If

                UrlPath &= CStr(FBHashGetProgrammParameter("FTPCRYPTOFOLDER", FBProgramParameterType.STRING))
                UrlPath &= "/resizeimage501.php?filename=" & SWThumbnail.Dateiname_mit_Endung
                'Den Pfad untersucht das PHP Script selbst.
                UrlPath &= "&subfolder="
                ' maxdiag=1 is added whenever the logging level is above 0. The script's text
                ' answer is later written to the procedure log, with <BR> turned into line breaks.
                If Protokoll_Protokollierstufe > 0 Then
                    UrlPath &= "&maxdiag=1"
                End If
                'Shopware Version 5 kann maximal 10 unterschiedliche Bildgrößen.
                'Sind es mehr wird auf höchstens 10 getrimmt.
                z = 0
                ' The first size uses w and h, and later sizes use w1/h1 up to w9/h9. For
                ' 200x200;600x600;140x140 the query gains
                ' &w=200&h=200&w1=600&h1=600&w2=140&h2=140. Leaving the loop at i = 9 caps it at
                ' ten sizes.
                For i As Integer = 0 To ThumbnailGroesseList.Length - 1
                    Try
                        ThumbnailBreite = Left(ThumbnailGroesseList(i), InStr(ThumbnailGroesseList(i), "x") - 1)
                    Catch ex As Exception
                        Meldung = "Kann Thumbnailbreite nicht ermitteln: " & ThumbnailGroesseList(i).ToString
                        Protokoll.WriteErrorEntry(Meldung)
                        ThumbnailBreite = "100"
                    End Try

                    Try
                        ThumbnailHoehe = Mid(ThumbnailGroesseList(i), InStr(ThumbnailGroesseList(i), "x") + 1)
                    Catch ex As Exception
                        Meldung = "Kann ThumbnailHöhe nicht ermitteln: " & ThumbnailGroesseList(i).ToString
                        Protokoll.WriteErrorEntry(Meldung)
                        ThumbnailHoehe = "100"
                    End Try

                    If z = 0 Then
                        UrlPath &= "&w=" & ThumbnailBreite & "&h=" & ThumbnailHoehe
                    Else
                        UrlPath &= "&w" & z.ToString & "=" & ThumbnailBreite & "&h" & z.ToString & "=" & ThumbnailHoehe
                    End If
                    z += 1
                    If i = 9 Then
                        'Shopware 5 kann maximal 10 unterschiedliche Thumbnailgrößen.
                        Exit For
                    End If
                Next

                ' ListURLReihenfolge keeps the URL with file name and sizes but without quality or
                ' extension, so each of the following calls starts from the same base.
                ListURLReihenfolge = UrlPath

                ' Qualitaet comes from thumbnail_quality through IntegerNotDBNull, with 100 passed
                ' as the fallback.
                Qualitaet = IntegerNotDBNull(rstbildgroesse("thumbnail_quality"), 100)

                UrlPath &= "&q=" & Qualitaet.ToString

                '--Begin PNG
                If SWThumbnail.Dateiextension = "png" Then
                    UrlPath &= "&destext=png"
                    UrlPath &= "&format=png"

                    Protokoll.WriteEntry("ResizeImage501 PHP Script gestartet: " & UrlPath, 10)
                    Inhalt = ""
                    Try
                        Inhalt = ChilKatHTTP.QuickGetStr(UrlPath)
                    Catch ex As Exception
                        MitFehler = True
                    End Try
                    If IsNothing(Inhalt) Then
                        MitFehler = True
                        Meldung = "Fehler beim Erstellen der Thumbnail Bilder im Shop (" & SWThumbnail.ArtNr & "): "
                        Meldung &= vbCrLf & UrlPath
                        Protokoll.WriteErrorEntry(Meldung)
                        Inhalt = ""
                    End If

                    ' Success means the answer contains success anywhere, in any letter case. The
                    ' Else branch runs when the answer contains success or when MitFehler was
                    ' already set, and it writes the answer to the procedure log.
                    If Not Inhalt.ToLower.Contains("success") And MitFehler = False Then
                        MitFehler = True
                        Meldung = ": Fehler beim Erstellen der Thumbnail Bilder im Shop (" & SWThumbnail.ArtNr & "): " & Inhalt
                        Meldung &= vbCrLf & UrlPath
                        Protokoll.WriteErrorEntry(Meldung)
                    Else
                        'kein Fehler eingetreten
                        Inhalt = Inhalt.Replace("<BR>", vbCrLf)
                        Protokoll.WriteEntryProcedure(vbCrLf & Inhalt, 10)
                    End If
                End If
                '--End PNG

                UrlPath = ListURLReihenfolge
                ' UrlPath is rebuilt from the saved base so that the format and destext of the PNG
                ' call do not carry over.
                UrlPath &= "&q=" & Qualitaet.ToString
                UrlPath &= "&destext=" & SWThumbnail.Dateiextension

                Inhalt = ""
                Protokoll.WriteEntry("ResizeImage501 PHP Script gestartet: " & UrlPath, 10)
                Try
                    Inhalt = ChilKatHTTP.QuickGetStr(UrlPath)
                Catch ex As Exception
                    MitFehler = True
                    Meldung = "URL meldet Fehler: " & vbCrLf
                    Meldung &= UrlPath & vbCrLf
                    Meldung &= ex.Message
                    Protokoll.WriteErrorEntry(Meldung)
                End Try
                If IsNothing(Inhalt) Then
                    MitFehler = True
                    Meldung = "Fehler beim Erstellen der Thumbnail Bilder im Shop (" & SWThumbnail.ArtNr & "): "
                    Meldung &= vbCrLf & UrlPath
                    Protokoll.WriteErrorEntry(Meldung)
                    Inhalt = ""
                End If

                If Not Inhalt.ToLower.Contains("success") And MitFehler = False Then
                    MitFehler = True
                    Meldung = ": Fehler beim Erstellen der Thumbnail Bilder im Shop (" & SWThumbnail.ArtNr & "): " & Inhalt
                    Meldung &= vbCrLf & UrlPath
                    Protokoll.WriteErrorEntry(Meldung)
                Else
                    'kein Fehler eingetreten
                    Inhalt = Inhalt.Replace("<BR>", vbCrLf)
                    Protokoll.WriteEntryProcedure(vbCrLf & Inhalt, 10)
                End If

                'Höchste Qualität: High Density Thumbnails
                If BooleanNotDBnull(rstbildgroesse("thumbnail_high_dpi"), False) = True Then
                    ' The high-density call is sent only when thumbnail_high_dpi is true. It adds
                    ' highden=1 and uses thumbnail_high_dpi_quality as q, with 0 passed as the
                    ' fallback when the column is NULL.
                    UrlPath = ListURLReihenfolge
                    ThumbnailQualityhigh = IntegerNotDBNull(rstbildgroesse("thumbnail_high_dpi_quality"), 0)

                    UrlPath &= "&highden=1"
                    UrlPath &= "&q=" & ThumbnailQualityhigh.ToString
                    UrlPath &= "&destext=" & SWThumbnail.Dateiextension

                    Inhalt = ""
                    Try
                        Protokoll.WriteEntry("ResizeImage501 PHP Script gestartet (HighDensity): " & UrlPath, 10)
                        Inhalt = ChilKatHTTP.QuickGetStr(UrlPath)
                    Catch ex As Exception
                        MitFehler = True
                        Meldung = "URL meldet Fehler: " & vbCrLf
                        Meldung &= UrlPath & vbCrLf
                        Meldung &= ex.Message
                        Protokoll.WriteErrorEntry(Meldung)
                    End Try
                    If IsNothing(Inhalt) Then
                        MitFehler = True
                        Meldung = "Fehler beim Erstellen der Thumbnail Bilder im Shop (" & SWThumbnail.ArtNr & "): "
                        Meldung &= vbCrLf & UrlPath
                        Protokoll.WriteErrorEntry(Meldung)
                        Inhalt = ""
                    End If

                    If Not Inhalt.ToLower.Contains("success") And MitFehler = False Then
                        MitFehler = True
                        Meldung = ": Fehler beim Erstellen der Thumbnail Bilder im Shop (HighDensity) (" & SWThumbnail.ArtNr & "): " & Inhalt
                        Meldung &= vbCrLf & UrlPath
                        Protokoll.WriteErrorEntry(Meldung)
                    Else
                        'kein Fehler eingetreten
                        Inhalt = Inhalt.Replace("<BR>", vbCrLf)
                        Protokoll.WriteEntryProcedure(vbCrLf & Inhalt, 10)
                    End If
                End If
            End If

        ElseIf SWThumbnail.ShopwareVersion >= 5100 Then
            'Shopware unterstützt einen neuen Befehl zum Generieren von Thumbnails zur MediaID.
            'Die Generierung führt Shopware selbsttätig durch.

            'Löschen der 140er Thumbnails
            Shopware5_Delete140erThumbnail(SWThumbnail.FTPRootfolder, SWThumbnail.Bildpfad_in_s_media)

            'Bilder generieren lassen - sofern noch gar nicht abgelegt, evtl. auch mit anderen Skalierungen
            UrlPath = CStr(FBHashGetProgrammParameter("Shopadresse", FBProgramParameterType.STRING))
            ' Version 5.1 and above: the 140x140 thumbnails are removed over FTP first. The shop
            ' route is then called with the media and album IDs, for example
            ' shop/CSGenerateThumnailsFromMediaID?mediaId=42&albumId=-1, and a slash is added only
            ' when the shop address lacks one.
            If Right(UrlPath, 1) <> "/" Then
                UrlPath &= "/"

            End If
            UrlPath &= "CSGenerateThumnailsFromMediaID?mediaId=" & SWThumbnail.MediaID.ToString & "&albumId=" & SWThumbnail.AlbumId.ToString
            Inhalt = ""
            Try
                Protokoll.WriteEntry("Thumbnails werden generiert: " & UrlPath, 10)
                Inhalt = ChilKatHTTP.QuickGetStr(UrlPath)
            Catch ex As Exception
                MitFehler = True
                Meldung = "URL meldet Fehler: " & vbCrLf
                Meldung &= UrlPath & vbCrLf
                Meldung &= ex.Message
                Protokoll.WriteErrorEntry(Meldung)
            End Try

            If IsNothing(Inhalt) Then
                MitFehler = True
                Meldung = ": Fehler beim Erstellen der Thumbnail Bilder im Shop (" & SWThumbnail.ArtNr & "): "
                Meldung &= vbCrLf & UrlPath
                Protokoll.WriteErrorEntry(Meldung)
                Inhalt = ""
            End If

            ' Here the whole answer must equal success, in any letter case. Not applies to the
            ' result of the comparison, because comparison binds tighter than Not in Visual Basic.
            If Not Inhalt.ToLower = "success" And MitFehler = False Then
                MitFehler = True
                Meldung = ": Fehler beim Erstellen der Thumbnail Bilder im Shop (" & SWThumbnail.ArtNr & "): " & Inhalt
                Meldung &= vbCrLf & UrlPath
                Protokoll.WriteErrorEntry(Meldung)
            Else
                'kein Fehler eingetreten
                Protokoll.WriteEntryProcedure(vbCrLf & Inhalt, 10)
            End If
        End If


        ' MitFehler is never reset, so a failed call in any pass makes the result False even when
        ' later calls succeed.
        If MitFehler = True Then
            Return False
        Else
            Return True
        End If


    End Function

    ''' <summary>
    ''' Diese Prozedur nimmt eine Mediendatei und überträgt sie in den Shop per SW Rest API
    ''' </summary>
    ''' <param name="Mediendatei"></param>
    ''' <returns></returns>
    Public Function Shopware5_Media_Insert_or_Update(ByVal Mediendatei As ShopwareMediumStruct) As Integer
        ' Uploads a local file as Shopware media and returns its media ID, or 0 on any error. It
        ' validates the file and looks for an existing s_media row with the same name, type and
        ' album. It then skips the upload, PUTs the file onto the existing record, or POSTs a new
        ' record, and finally reads data.id from the JSON answer. ImageAlwaysUpload forces an
        ' upload even when the sizes match.
        Dim Shopadresse As String = FBHashGetProgrammParameter("SHOPADRESSE", FBProgramParameterType.STRING).ToString
        Dim APIPass As String = CStr(FBHashGetProgrammParameter("APIPassword", FBProgramParameterType.PASSWORD))
        Dim IsDigestAuth As Boolean = CBool(FBHashGetProgrammParameter("USEDIGESTAUTH", FBProgramParameterType.BOOLEAN))
        'Die Parameter USEDIGESEAUTH und USEDIGESTAUTHORG waren vorher in der Datenbank vorhanden.
        'Der erste sorgt dafür, dass die DigestAusth verwendet wird, der 2. dass die DigestAuth mit
        'der bekannten Kodierung erfolgt oder vom Standard abgewichen wird. 
        Dim ImageUpload_Auch_Wenn_identisch As Boolean = CBool(FBHashGetProgrammParameter("ImageAlwaysUpload", FBProgramParameterType.BOOLEAN))
        Dim RESTAPI As New Chilkat.Http
        Dim Antwort As HttpResponse
        Dim eg As New JsonObject
        Dim i As Integer
        Dim Fehler As String = ""
        Dim JsonResponse As New StringBuilder
        Dim HTTPParameters As New StringBuilder
        Dim NeueMedienID As Integer
        Dim sql As String

        Dim ExistierendesBild As Long = 0
        Dim BildID As Integer = 0
        Dim Updatepfad As String = ""
        'DB Einträge können zwar vorhanden sein, das Bild jedoch noch nicht.
        'Das ist daran zu erkennen, dass der s_media Dateibankeinträg 0 Byte groß ist.

        Dim z As Integer = 0

        Dim UpdateIDATEINAME As String = ""

        Dim LokaleDateiGroesse As Long

        Dim Attachment_Dateiendung As String = ""
        Dim EsExistiertBereitsEinEintrag As Boolean = False
        Dim SqlDateiname As String = ""


        ' A missing or empty local file ends at Fehlerbearbeiten, which logs an error and returns
        ' 0.
        If File.Exists(Mediendatei.Datei_mit_Pfad) = False Then
            Fehler = "Shopware5_Media_Insert_or_Update: Die Quelldatei: " & Mediendatei.Datei_mit_Pfad & " kann nicht gefunden werden - hier wird abgebrochen."
            GoTo Fehlerbearbeiten
        Else
            LokaleDateiGroesse = FileLen(Mediendatei.Datei_mit_Pfad)
            If LokaleDateiGroesse = 0 Then
                Fehler = "Shopware5_Media_Insert_or_Update: Die Quelldatei: " & Mediendatei.Datei_mit_Pfad & " hat 0 Byte Größe und wird daher nicht weiter geprüft oder hochgeladen."
                GoTo Fehlerbearbeiten
            End If
        End If

        Attachment_Dateiendung = Path.GetExtension(Mediendatei.Datei_mit_Pfad).ToLower
        UpdateIDATEINAME = Mediendatei.Dateiname
        ' When BPBildnameKorrektur changes the name, the change is logged. The corrected name is
        ' used both for the lookup and for a new record.
        Mediendatei.Dateiname = BPBildnameKorrektur(Mediendatei.Dateiname, False)
        If UpdateIDATEINAME <> Mediendatei.Dateiname Then
            Protokoll.WriteEntry("Shopware5_Media_Insert_or_Update: Der ursprüngliche Dateiname war: " & UpdateIDATEINAME & " - er wurde geändert in: " & Mediendatei.Dateiname, 999)
        End If
        ' The name is escaped with MySqlHelper.EscapeString before it is placed inside the quoted
        ' SQL literals.
        SqlDateiname = MySqlHelper.EscapeString(Mediendatei.Dateiname)
        ' For pdf, zip, mp3 and mp4 the lookup accepts the name with or without the extension and
        ' either of two type values. Every other extension must match the name exactly with type
        ' IMAGE. Example: Dateiname report for report.pdf in album 5 matches rows named report or
        ' report.pdf of type PDF in album 5.
        Select Case Attachment_Dateiendung
            Case ".pdf"
                sql = "select id,file_size,`path`,`name` from s_media where s_media.albumID=" & Mediendatei.AlbumID.ToString & " and (s_media.`name`='" & SqlDateiname & ".pdf' or s_media.`name`='" & SqlDateiname & "') "
                sql &= " AND s_media.`type`='PDF';"
            Case ".zip"
                sql = "select id,file_size,`path`,`name` from s_media where s_media.albumID=" & Mediendatei.AlbumID.ToString & " and (s_media.`name`='" & SqlDateiname & ".zip' or s_media.`name`='" & SqlDateiname & "') "
                sql &= " And (s_media.`type`='ARCHIVE' or s_media.`type`='ZIP');"
            Case ".mp3"
                sql = "select id,file_size,`path`,`name` from s_media where s_media.albumID=" & Mediendatei.AlbumID.ToString & " and (s_media.`name`='" & SqlDateiname & ".mp3' or s_media.`name`='" & SqlDateiname & "') "
                sql &= " AND (s_media.`type`='MUSIC' or s_media.`type`='MP3');"
            Case ".mp4"
                sql = "select id,file_size,`path`,`name` from s_media where s_media.albumID=" & Mediendatei.AlbumID.ToString & " and (s_media.`name`='" & SqlDateiname & ".mp4' or s_media.`name`='" & SqlDateiname & "') "
                sql &= " AND (s_media.`type`='VIDEO' or s_media.`type`='MP4');"
            Case Else
                sql = "select id,file_size,`path`,`name` from s_media where s_media.albumID=" & Mediendatei.AlbumID.ToString & " and s_media.`name`='" & SqlDateiname & "'"
                sql &= " AND s_media.`type`='IMAGE';"
        End Select

        ' Results land in the s_media_rest table of the shared MySQLDataset, and only the first
        ' row is used. With no row, ExistierendesBild stays 0 and a new record is created.
        MySQLFillDataset("s_media_rest", MysqlDataadapter_SMEDIAREST, "", sql, "")
        Updatepfad = ""
        UpdateIDATEINAME = ""

        If Not IsNothing(MySQLDataset.Tables("s_media_rest")) Then
            If MySQLDataset.Tables("s_media_rest").Rows.Count > 0 Then
                'Jetzt ist festzustellen, ob in der Datenbank bereits ein Eintrag existiert mit 0 Byte Größe.
                'Wenn es einen Eintrag gibt, aber kein Bild, dann ist jetzt nur das Bild hochzuladen - nicht ein neuer Datensatz anzulegen.
                BildID = CInt(MySQLDataset.Tables("s_media_rest").Rows(0).Item("id"))
                ExistierendesBild = CLng(MySQLDataset.Tables("s_media_rest").Rows(0).Item("file_size"))
                Updatepfad = CStr(MySQLDataset.Tables("s_media_rest").Rows(0).Item("path"))
                UpdateIDATEINAME = CStr(MySQLDataset.Tables("s_media_rest").Rows(0).Item("name"))
                ' For pdf, zip, mp3 and mp4, a row with file_size 0 becomes the marker 1, so it is
                ' treated as an existing placeholder and updated instead of duplicated. An image
                ' row with size 0 is not marked and leads to a new record.
                If (Attachment_Dateiendung = ".zip" Or Attachment_Dateiendung = ".pdf" Or Attachment_Dateiendung = ".mp3" Or Attachment_Dateiendung = ".mp4") And ExistierendesBild = 0 Then
                    ExistierendesBild = 1
                End If
            End If
        End If

        If ExistierendesBild > 0 Then
            'Dann ist ein Bild bereits vorhanden - zumindest ein Eintrag in der Datenbank oder
            'in der Datenbank sogar ein Bild.
            Protokoll.WriteEntry("Die Datei gibt es in der s_media Datenbanktabelle bereits mit einer Größe von: " & ExistierendesBild.ToString, 10)
            ' Equal sizes count as identical, and the existing ID becomes the result. Unless
            ' ImageAlwaysUpload is set, the upload is skipped via ImageUploadfertig, where the
            ' note in Fehler is written as a normal log entry rather than an error.
            If LokaleDateiGroesse = ExistierendesBild Then
                Fehler = "Shopware5_Media_Insert_or_Update: Die hochzuladende Datei: " & Mediendatei.Datei_mit_Pfad & " gibt es bereits mit gleicher Größe - sie wird nicht erneut hochgeladen."
                NeueMedienID = BildID
                ' For album -1 PNGs, the s_articles_img rows of that media get extension png even
                ' when nothing is uploaded.
                If Mediendatei.AlbumID = -1 And Attachment_Dateiendung = ".png" Then
                    'Hier noch die Dateiendung anpassen, da gab es Thumbnails mit JPG - aber die Großdatei im PNG Format
                    sql = "update s_articles_img set extension='png' where s_articles_img.media_id=" & BildID.ToString & ";"
                    MySQLExecuteSQLNonQuery(sql, False)
                End If
                If ImageUpload_Auch_Wenn_identisch = False Then
                    Protokoll.WriteEntry("Die Dateigrößen sind identisch - es erfolgt kein weiterer Bildupload.", 10)
                    GoTo ImageUploadfertig
                Else
                    Protokoll.WriteEntry("Die Dateigrößen sind identisch - es soll aber in jedem Fall das Bild neu hochgeladen werden.", 10)
                End If
            End If
            ' A value of exactly 1 is either the placeholder marker set above or a stored size of
            ' one byte. The updates below align s_media with the uploaded file before the PUT.
            If ExistierendesBild = 1 Then
                'Dann ist bereits ein Eintrag in der Datenbank vorhanden - jedoch noch kein entsprechendes Bild.
                Protokoll.WriteEntry("In der s_media Tabelle ist nur ein Platzhalter für das Bild vorhanden - das Bild selbst ist bislang nicht im Shop.", 10)

                Select Case Attachment_Dateiendung
                    ' The zip and pdf cases set the placeholder row's type to ARCHIVE or PDF.
                    Case ".zip"
                        If UpdateIDATEINAME.ToLower.EndsWith(".zip") = False Then
                            sql = "update s_media set s_media.`type`='ARCHIVE',s_media.`name`=left(s_media.`name`,length(s_media.name)-4) where s_media.id=" & BildID.ToString & ";"
                        Else
                            sql = "update s_media set s_media.`type`='ARCHIVE' where s_media.id=" & BildID.ToString & ";"
                        End If
                        MySQLExecuteSQLNonQuery(sql, False)
                    Case ".pdf"
                        If UpdateIDATEINAME.ToLower.EndsWith(".pdf") = False Then
                            sql = "update s_media set s_media.`type`='PDF',s_media.`name`=left(s_media.`name`,length(s_media.name)-4) where s_media.id=" & BildID.ToString & ";"
                        Else
                            sql = "update s_media set s_media.`type`='PDF' where s_media.id=" & BildID.ToString & ";"
                        End If
                        MySQLExecuteSQLNonQuery(sql, False)
                    Case ".mp3"
                        If UpdateIDATEINAME.ToLower.EndsWith(".mp3") = False Then
                            sql = "update s_media set s_media.`name`=left(s_media.`name`,length(s_media.name)-4) where s_media.id=" & BildID.ToString & ";"
                            MySQLExecuteSQLNonQuery(sql, False)
                        End If
                    Case ".mp4"
                        If UpdateIDATEINAME.ToLower.EndsWith(".mp4") = False Then
                            sql = "update s_media set s_media.`name`=left(s_media.`name`,length(s_media.name)-4) where s_media.id=" & BildID.ToString & ";"
                            MySQLExecuteSQLNonQuery(sql, False)
                        End If
                    Case ".png" 'Bei s_articles_img ist Endung png dafür in s_media aber steht immer jpg, der Hintergrund: Endung jpg steht für Thumbnails 140x140, die auch nicht anderst angezeigt werden.
                        ' For PNG, a stored path not ending in .png has its last four characters
                        ' replaced by .png, so media/image/foo.jpg becomes media/image/foo.png.
                        ' Extension png is written to s_media and s_articles_img.
                        If Updatepfad.ToLower.EndsWith(".png") = False Then
                            sql = "update s_media set s_media.`path` = concat(left(s_media.`path`,length(s_media.`path`)-4),'" & Attachment_Dateiendung & "'),extension='" & Replace(Attachment_Dateiendung, ".", "") & "' where s_media.id=" & BildID.ToString & ";"
                        Else
                            sql = "update s_media set extension='" & Replace(Attachment_Dateiendung, ".", "") & "' where s_media.id=" & BildID.ToString & ";"
                        End If
                        MySQLExecuteSQLNonQuery(sql, False)
                        sql = "update s_articles_img set extension='png' where s_articles_img.media_id=" & BildID.ToString & ";"
                        MySQLExecuteSQLNonQuery(sql, False)
                End Select

            End If

            ' From here on the record counts as existing: this selects PUT and leaves album,
            ' description, user and name out of the body.
            EsExistiertBereitsEinEintrag = True
        End If

        'Die Pfade mit / enden lassen
        If Shopadresse.EndsWith("/") = False And Shopadresse.EndsWith("\") = False Then
            Shopadresse &= "/"
        End If

        ' This is the same retry as in Shopware5_GenerateThumbnail, but on the local RESTAPI
        ' object. At logging level 10 its HTTP session is logged to httpSessionLog.txt under the
        ' common application data folder.
        Do
            ChilkatGLOB_Unlock_and_initialize()
            ChilkatHTTP_Unlock_and_initialize()
            If Protokoll_Protokollierstufe = 10 Then
                RESTAPI.SessionLogFilename = CommonAppDataFolder & "\Protokoll\httpSessionLog.txt"
            End If

            RESTAPI.ClearHeaders()
            RESTAPI.Login = "AllerexAPI"
            RESTAPI.Password = APIPass
            If RESTAPI.Login = "" And z < 10 Then
                z += 1
                ChilKatHTTP_Unlocked = False
                Protokoll.WriteEntryProcedure("Ein Problem bei Chilkathttp ist aufgetreten - die Aktion wird zum: " & z.ToString & ". mal wiederholt.", 999)
            Else
                Exit Do
            End If
        Loop
        eg.Clear()
        HTTPParameters.Clear()

        'Ist die MediaDatei vom Typ PDF oder PNG oder sonst ein Bild ?
        If Mediendatei.Datei_mit_Pfad.ToLower.EndsWith(".pdf") = True Then
            eg.UpdateString("file", "data:application/pdf;base64," & ConvertFileToBase64(Mediendatei.Datei_mit_Pfad))
        Else
            If Mediendatei.Datei_mit_Pfad.ToLower.EndsWith(".png") = True Then
                eg.UpdateString("file", "data:image/png;base64," & ConvertFileToBase64(Mediendatei.Datei_mit_Pfad))
            Else
                eg.UpdateString("file", "data:image/jpeg;base64," & ConvertFileToBase64(Mediendatei.Datei_mit_Pfad))
            End If
        End If

        If EsExistiertBereitsEinEintrag = False Then
            eg.UpdateInt("album", Mediendatei.AlbumID)
            ' An empty description is replaced by a single space before it is sent.
            If Mediendatei.Beschreibung = "" Then
                Mediendatei.Beschreibung = " "
            End If
            eg.UpdateString("description", Mediendatei.Beschreibung)
            eg.UpdateInt("userId", Mediendatei.userID)
            eg.UpdateString("name", Mediendatei.Dateiname)

        End If
        If IsDigestAuth = True Then
            RESTAPI.BasicAuth = False
            RESTAPI.DigestAuth = True
        Else
            RESTAPI.BasicAuth = True
            RESTAPI.DigestAuth = False
        End If

        ' ChilkatHTTP_Execute is a shared busy flag. The loop waits while it is set, sleeping 0,
        ' 1, 2 … 499 ms, which is at most 124750 ms (about 125 seconds), and then takes the flag
        ' regardless. The flag is cleared right after the request returns.
        i = 0
        Do While ChilkatHTTP_Execute = True And i < 500
            System.Threading.Thread.Sleep(i)
            i += 1
        Loop
        ChilkatHTTP_Execute = True

        ' New records are POSTed to api/media with the JSON object. Existing records are PUT to
        ' api/media/<id> with the emitted JSON text, for example api/media/42.
        If EsExistiertBereitsEinEintrag = False Then
            Antwort = RESTAPI.PostJson3(Shopadresse & "api/media", "application/json", eg)
            If Protokoll_Protokollierstufe = 10 Then
                Dim text As String

                text = "Post (Neuanlage) Befehl für das Bild:" & vbCrLf
                text &= eg.Emit & vbCrLf
                text &= "Post: " & Shopadresse & "api/media" & vbCrLf
                text &= "CharacterSet: utf-8"
                Protokoll.WriteEntry(text, 999)
            End If
        Else
            If Protokoll_Protokollierstufe = 10 Then
                Dim text As String
                text = "Put (Aktualisieren) Befehl für das Bild:" & vbCrLf
                text &= eg.Emit & vbCrLf
                text &= "Put: " & Shopadresse & "api/media/" & BildID.ToString & vbCrLf
                text &= "CharacterSet: utf-8"
                Protokoll.WriteEntry(text, 999)
            End If

            Antwort = RESTAPI.PText("PUT", Shopadresse & "api/media/" & BildID.ToString, eg.Emit, "utf-8", "application/json", False, False)
        End If

        ChilkatHTTP_Execute = False

        ' A transport failure and an HTTP status of 400 or above both collect diagnostics in
        ' Fehler and end at Fehlerbearbeiten. A body containing not found adds a hint that the
        ' media ID is unknown to the shop database.
        If RESTAPI.LastMethodSuccess = False Then
            Fehler &= "Ein Fehler ist aufgetreten beim Versuch ein Bild anzulegen: " & vbCrLf
            Fehler &= "Shopaufrufadresse: " & Shopadresse & "api/media" & vbCrLf
            Fehler &= "Datei: " & Mediendatei.Datei_mit_Pfad & vbCrLf
            If EsExistiertBereitsEinEintrag = False Then
                Fehler &= "name: " & Mediendatei.Dateiname & vbCrLf
            End If
            Fehler &= "Responseheader: " & Antwort.Header & vbCrLf
            Fehler &= "Response: " & Antwort.BodyStr & vbCrLf
            Fehler &= "PostHTTP Fehler: " & vbCrLf
            Fehler &= RESTAPI.LastErrorText

            If Antwort.BodyStr.Contains("not found") = True Then
                'Die Media-ID kann in der Datenbank des Shops nicht gefunden werden.
                Fehler &= vbCrLf & "In  der Datenbank kann die entsprechende Medien-ID gar nicht gefunden werden. Das könnte bedeuten, dass der Datenbankeintrag in einer anderen Datenbanktabelle gemacht wurde als die, mit der der Shop arbeitet. Damit kann hier das Bild nicht per API generiert werden."
            End If
            GoTo Fehlerbearbeiten
        Else
            ' The status line is appended to Fehler even on success, so a successful run still
            ' writes Fehler as a normal log entry at ImageUploadfertig.
            Fehler &= "Der Statuscode als Antwort auf den Befehl zum Anlegen eines Bildes lautet: " & Antwort.StatusCode.ToString & vbCrLf
            If Antwort.StatusCode >= 400 Then
                Fehler &= "Ein Fehler ist aufgetreten beim Versuch ein Bild anzulegen: Der zurückgegebene Statuscode ist >=400, das deutet auf einen Fehler hin. " & vbCrLf
                Fehler &= "Shopaufrufadresse: " & Shopadresse & "api/media" & vbCrLf
                Fehler &= "Datei: " & Mediendatei.Datei_mit_Pfad & vbCrLf
                If EsExistiertBereitsEinEintrag = False Then
                    Fehler &= "name: " & Mediendatei.Dateiname & vbCrLf
                End If
                Fehler &= "Responseheader: " & Antwort.Header & vbCrLf
                Fehler &= "Response: " & Antwort.BodyStr & vbCrLf
                Fehler &= "PostHTTP Fehler: " & vbCrLf
                Fehler &= RESTAPI.LastErrorText

                If Antwort.BodyStr.Contains("not found") = True Then
                    'Die Media-ID kann in der Datenbank des Shops nicht gefunden werden.
                    Fehler &= vbCrLf & "In  der Datenbank kann die entsprechende Medien-ID gar nicht gefunden werden. Das könnte bedeuten, dass der Datenbankeintrag in einer anderen Datenbanktabelle gemacht wurde als die, mit der der Shop arbeitet. Damit kann hier das Bild nicht per API generiert werden."
                End If
                GoTo Fehlerbearbeiten
            End If
        End If

        'neue Attributes ID in der Datenbank kennzeichnen
        Antwort.GetBodySb(JsonResponse)

        ' The answer is parsed with the shared ChilkatJSON object. success must be true and
        ' data.id must be positive, for a PUT as well as a POST; otherwise 0 is returned.
        ChilkatJSON.Clear()
        Try
            ChilkatJSON.LoadSb(JsonResponse)
        Catch ex As Exception
            Fehler &= "Es gab einen Fehler beim Versuch die Rückgabedaten: " & JsonResponse.ToString & " in ein JSON Object zu übernehmen." & vbCrLf
            Fehler &= "Shopaufrufadresse: " & Shopadresse & "api/media" & vbCrLf
            Fehler &= "Datei: " & Mediendatei.Datei_mit_Pfad & vbCrLf
            If EsExistiertBereitsEinEintrag = False Then
                Fehler &= "name: " & Mediendatei.Dateiname & vbCrLf
            End If
            Fehler &= "Responseheader: " & Antwort.Header & vbCrLf
            Fehler &= "Response: " & Antwort.BodyStr & vbCrLf
            Fehler &= "PostHTTP Fehler: " & vbCrLf
            Fehler &= RESTAPI.LastErrorText & vbCrLf
            Fehler &= ex.Message & vbCrLf
            Fehler &= "JSONFEHLER: " & ChilkatJSON.LastErrorText & vbCrLf

            GoTo Fehlerbearbeiten
        End Try

        eg.EmitCompact = False

        If ChilkatJSON.BoolOf("success") = False Then
            'Hier sollte jetzt vermerkt werden, dass der Medienablagebefehl fehlgeschlagen ist
            Fehler = "Es gab einen Fehler beim Versuch die Mediendatei anzulegen (Die Antwort des Shops war false, JSON Antwort=false)" & vbCrLf
            Fehler &= "Shopaufrufadresse: " & Shopadresse & "api/media" & vbCrLf
            Fehler &= "Datei: " & Mediendatei.Datei_mit_Pfad & vbCrLf
            If EsExistiertBereitsEinEintrag = False Then
                Fehler &= "name: " & Mediendatei.Dateiname & vbCrLf
            End If
            Fehler &= "Responseheader: " & Antwort.Header & vbCrLf
            Fehler &= "Response: " & Antwort.BodyStr & vbCrLf
            Fehler &= "PostHTTP Fehler: " & vbCrLf
            Fehler &= RESTAPI.LastErrorText & vbCrLf
            Fehler &= "JSONFEHLER: " & ChilkatJSON.LastErrorText & vbCrLf

            GoTo Fehlerbearbeiten
        Else
            'Prüfen, ob die BildID zurückkommt - sie sollte vorhanden sein nur wenn die MediaID zurückkommt, ist alles richtig gelaufen
            NeueMedienID = ChilkatJSON.IntOf("data.id")
            If NeueMedienID <= 0 Then
                If EsExistiertBereitsEinEintrag = False Then
                    Fehler = "Shopware5_Media_Insert_or_Update: Es gab einen Fehler beim Versuch die Mediendatei anzulegen (JSON Antwort=false)" & vbCrLf
                Else
                    Fehler = "Shopware5_Media_Insert_or_Update: Es gab einen Fehler beim Versuch die Mediendatei zu aktualisieren (JSON Antwort=false)" & vbCrLf
                End If

                Fehler &= "Die MedienID ist : " & NeueMedienID.ToString & " - kleiner bzw Null, das kann / darf nicht sein." & vbCrLf
                Fehler &= "Shopaufrufadresse: " & Shopadresse & "api/media" & vbCrLf
                Fehler &= "Datei: " & Mediendatei.Datei_mit_Pfad & vbCrLf
                If EsExistiertBereitsEinEintrag = False Then
                    Fehler &= "name: " & Mediendatei.Dateiname & vbCrLf
                End If
                Fehler &= "Responseheader: " & Antwort.Header & vbCrLf
                Fehler &= "Response: " & Antwort.BodyStr & vbCrLf
                Fehler &= "PostHTTP Fehler: " & vbCrLf
                Fehler &= RESTAPI.LastErrorText & vbCrLf
                Fehler &= "JSONFEHLER: " & ChilkatJSON.LastErrorText & vbCrLf

                GoTo Fehlerbearbeiten
            End If
        End If


' Reached on success or on a skipped identical upload; it returns the new, updated or existing
' media ID.
ImageUploadfertig:
        If Fehler <> "" Then
            Protokoll.WriteEntry(Fehler, 10)
        End If
        Return NeueMedienID

Fehlerbearbeiten:
        Protokoll.WriteErrorEntry(Fehler)
        Return 0
    End Function

    ''' <summary>
    ''' Löscht eine Mediendatei in Shopware5 per Rest
    ''' </summary>
    ''' <param name="mediaID"></param>
    ''' <param name="HTTPDaten"></param>
    Public Function Shopware5_Media_Delete_HTTP(ByVal mediaID As Integer, ByVal HTTPDaten As Chilkat_HTTPDaten_Struktur) As String
        'https://github.com/shopware/shopware/blob/5.2/recovery/install/data/migrations/hotfixes/5.0.1/Patch.php
        Dim Meldung As String
        ' Deletes a media record through DELETE api/media/<id> on the shared ChilKatHTTP object.
        ' It returns an empty string when the shop answers below 400; otherwise it logs the
        ' collected message as an error and returns it. Empty HTTPDaten fields are filled from
        ' program parameters and a default user. The local Meldung hides the shared one, so the
        ' shared message is left untouched.
        Dim Serverantwort As New Chilkat.StringBuilder

        If HTTPDaten.Shopadresse = "" Then
            'APPPARAMETER ist ohnehin die Vorbelegung
            HTTPDaten.Shopadresse = FBGetProgrammParameter("Shopadresse", FBProgramParameterType.STRING, "APPPARAMETER", Nothing).ToString.Trim
        End If
        ' The trimmed shop address gets a trailing slash so that api/media can be appended
        ' directly.
        If HTTPDaten.Shopadresse.EndsWith("/") = False And HTTPDaten.Shopadresse.EndsWith("\") = False Then
            HTTPDaten.Shopadresse &= "/"
        End If

        If HTTPDaten.APIUser.Trim = "" Then
            HTTPDaten.APIUser = "AllerexAPI"
        End If

        If HTTPDaten.APIPassword.Trim = "" Then
            HTTPDaten.APIPassword = FBGetProgrammParameter("APIPASSWORD", FBProgramParameterType.PASSWORD, "APPPARAMETER", Nothing).ToString
        End If

        ' Login and password are set on the shared object without the unlock-and-retry loop used
        ' by the other requests.
        ChilKatHTTP.Login = HTTPDaten.APIUser
        ChilKatHTTP.Password = HTTPDaten.APIPassword

        ' Unlike the other requests here, the authentication choice comes from
        ' HTTPDaten.UseBasicAuth rather than USEDIGESTAUTH; false selects Digest.
        If HTTPDaten.UseBasicAuth = True Then
            ChilKatHTTP.BasicAuth = True
            ChilKatHTTP.DigestAuth = False
        Else
            ChilKatHTTP.DigestAuth = True
            ChilKatHTTP.BasicAuth = False
        End If

        ' The response goes into the shared ChilkatHttpResponse. When LastMethodSuccess is false,
        ' the message falls through to the error exit.
        ChilkatHttpResponse = ChilKatHTTP.QuickRequest("DELETE", HTTPDaten.Shopadresse & "api/media/" & mediaID.ToString)

        If ChilKatHTTP.LastMethodSuccess = False Then
            Meldung = "Fehler beim Versuch diesen Befehl zu senden: " & vbCrLf
            Meldung &= "DELETE: " & HTTPDaten.Shopadresse & "api/media/" & mediaID.ToString & vbCrLf
            Meldung &= ChilKatHTTP.LastErrorText
        Else
            Meldung = "Der Befehl 'DELETE' " & HTTPDaten.Shopadresse & " wurde gesendet - das Bild sollte nicht mehr da sein Es kam kein Fehler zurück." & vbCrLf
            'Die Anfrage an den Shop liefert JSON Content zurück.
            'Diesen mit dem ChilkatJSON Objekt auseinander dröseln.
            ChilkatHttpResponse.GetBodySb(Serverantwort)

            ChilkatJSON.Clear()
            Try
                ' The body is parsed as JSON only to check that it is valid; nothing is read from
                ' it, and a parse exception jumps to the error exit.
                ChilkatJSON.LoadSb(Serverantwort)
            Catch ex As Exception
                Meldung &= "Es gab einen Fehler beim Versuch die Rückgabedaten für den Löschbefehl: " & Serverantwort.ToString & " in ein JSON Object zu übernehmen." & vbCrLf
                Meldung &= "Shopaufrufadresse: DELETE:" & HTTPDaten.Shopadresse & "api/media/" & mediaID.ToString & vbCrLf
                Meldung &= "Responseheader: " & ChilkatHttpResponse.Header & vbCrLf
                Meldung &= "Responsebody: " & ChilkatHttpResponse.BodyStr & vbCrLf
                Meldung &= "DeleteHTTP Fehler: " & vbCrLf
                Meldung &= ChilKatHTTP.LastErrorText
                Meldung &= ex.Message & vbCrLf
                Meldung &= "JSONFEHLER: " & ChilkatJSON.LastErrorText & vbCrLf
                GoTo fehlerbearbeiten
            End Try
            ChilkatJSON.EmitCompact = False
            Meldung &= "Der Statuscode als Antwort auf den Befehl zum Löschen eines Bildes lautet: " & ChilkatHttpResponse.StatusCode.ToString & vbCrLf

            ' A status of 400 or above falls through to fehlerbearbeiten. Below 400, the full
            ' answer is logged as a normal entry and an empty string is returned.
            If ChilkatHttpResponse.StatusCode >= 400 Then
                Meldung &= "Ein Fehler ist aufgetreten beim Versuch ein Bild zu löschen: Der zurückgegebene Statuscode ist >=400, das deutet auf einen Fehler hin. " & vbCrLf
                Meldung &= "Shopaufrufadresse: DELETE " & HTTPDaten.Shopadresse & "api/media/" & mediaID.ToString & vbCrLf
                Meldung &= "Responseheader: " & ChilkatHttpResponse.Header & vbCrLf
                Meldung &= "Responsebody: " & ChilkatHttpResponse.BodyStr & vbCrLf
                Meldung &= "Delete HTTP Fehler: " & vbCrLf
                Meldung &= ChilKatHTTP.LastErrorText
            Else
                Meldung &= "Ein Fehler zum Löschen des Bildes wurde keiner empfangen - die Antwort vom Shop war: " & vbCrLf
                Meldung &= "Responseheader: " & ChilkatHttpResponse.Header & vbCrLf
                Meldung &= "Responsebody: " & ChilkatHttpResponse.BodyStr & vbCrLf

                Protokoll.WriteEntry(Meldung, 999)
                Return ""
            End If
        End If

fehlerbearbeiten:
        Protokoll.WriteErrorEntry(Meldung)
        Return Meldung
    End Function

End Module
