' Uploads one local image file to the shop server by FTP, optionally stamping a watermark onto a
' temporary copy first, then makes sure thumbnails exist and the shop's s_media row carries the
' current file size. Control runs top to bottom through one function: validate the file and its
' extension, compare the local size with the size known from s_media or from FTP to decide whether
' to upload, upload with one reconnect-and-retry, build thumbnails by a route chosen from
' SWVersionInteger, and finally update or insert the s_media row. It shares module-level state
' with the rest of mdlSynoNor, notably Wasserzeichen, MySQLDataset, the ChilkatFTP connection,
' ShopwareThumbnail and Meldung. Every failure path returns a result with MediaID 0 and empty
' path, extension and name fields.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Linq
Imports LumenWorks.Framework.IO.Csv
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO.File
Imports MySql.Data.MySqlClient

Partial Module mdlSynoNor

    ''' <summary>
    ''' Returns a newly built MediaUploadStruct, not the argument. While the function runs, MediaID
    ''' -1 means "no s_media row found yet" and selects the insert branch at the end; a positive id
    ''' selects the update branch.
    ''' </summary>
    Public Function MedienUploadImage(ByVal MU As MediaUploadStruct) As MediaUploadStruct
        Dim LocalRootfolder As String = ""

        Dim ConvertError As Boolean = False

        Dim iFTPFileSize As Long = 0
        Dim iLocalFileSize As Long = 0
        Dim sFTPImagePath As String
        Dim SQLSelect As String = ""
        Dim SQLInsert As String = ""
        Dim iMediaRows As Integer = 0
        Dim sFTPRemoteImagePath As String = ""
        Dim ArticleImageFileExists As Boolean = False
        Dim bBildWurdeNeuImShopHochgeladen As Boolean = False
        ' Read once per call; this root is prefixed to every remote path used for FTP size checks
        ' and uploads.
        Dim sFTPRootfolder As String = FBHashGetProgrammParameter("FTPROOTFOLDER", FBProgramParameterType.STRING)
        ' This supplier-level setting only governs the thumbnail step after the database write for
        ' version 5100 and later; the earlier thumbnail block uses MU.BILDTHUMBNAILIMMERGENERIEREN
        ' instead.
        Dim BildThumbnailImmerGenerieren As Boolean = FBGetProgrammParameter("BildThumbnailImmerGenerieren", FBProgramParameterType.BOOLEAN, "LIEFPARAMETER", FB_CON_LieferantTabelle)
        ' Set whenever the remote copy is missing or gets replaced, so thumbnails are rebuilt even
        ' when neither always-generate flag is set.
        Dim ForceThumbnailsCreation As Boolean = False
        Dim Media_Return As New MediaUploadStruct
        Dim ThumbnailSizes() As String
        Dim AlbumId As Long = 0
        Dim drSettings As DataRow

        Dim WxHThumb As String = ""
        Dim ThumbnailWeite As String = ""
        Dim ThumbnailHoehe As String = ""
        Dim FoundExistingThumbail As Boolean = False
        Dim iQualityFaktor As Integer = 0 'So wie im Shop
        Dim iThumbnailQuality As Integer = 100 'Main Thumbnail
        Dim iThumbnailQuality2x As Integer = 100 'HighDensity Thumbnail
        Dim sFTPVerbindungsMeldung As String = ""
        Dim sResizeThumbnailResult As Chilkat_Upload_Result
        Dim sSubfolder As String = ""
        Dim sThumbnailParameter As String = ""
        Dim sResizeImagePHP As String = ""
        Dim sSecondURL As String = ""
        Dim sNewArticleImage As String = ""
        Dim sThirdURL As String = ""
        Dim sThirdLog As String = ""
        Dim sFourthURL As String = ""
        Dim sFourthLog As String = ""

        Dim iFTPFileSizeExact As Double = 0
        Dim pb As New PictureBox
        Dim pb1 As New PictureBox
        ' Stays empty unless a watermark is applied; at the end, a non-empty value triggers
        ' deletion of the temporary copy.
        Dim sWatermarkBildDateiname As String = ""

        'Prüfen ob es die Datei überhaupt gibt...
        If Not File.Exists(MU.Bilddateiname) Then
            Protokoll.WriteEntryProcedure("Das Bild: " & MU.Bilddateiname & " gibt es nicht.", 10)
            Media_Return.MediaID = 0
            Media_Return.FTPDateinameMitPfadundEndung = ""
            Media_Return.Extension = ""
            Media_Return.Dateigroesse = 0
            Media_Return.Bildname_Ohne_Extension = ""
            Return Media_Return
        End If

        'Bild kopieren um den Wasserzeichencode auf das Bild zu legen...
        Dim Bildendung As String = LCase(Path.GetExtension(MU.Bilddateiname)).Trim()
        ' Normalises the extension to lower case without the dot, e.g. "Photo.JPG" gives ".jpg"
        ' and then "jpg". This bare form feeds the type check, the path suffixes and the s_media
        ' extension column.
        If Left(Bildendung, 1) = "." Then
            Bildendung = Mid(Bildendung, 2)
        End If
        Media_Return.Extension = Bildendung

        ' Watermarking runs when either a graphic or a text watermark is enabled; with both off,
        ' the original file is uploaded unchanged.
        If Wasserzeichen.USE_GRAPHIC = False And Wasserzeichen.USE_TEXT = False Then
            Protokoll.WriteEntry("Es sind keine Wasserzeichen gewünscht", 10)
        Else

            LocalRootfolder = CommonAppDataFolder & "\TEMP_ARTIKEL"
            If Not My.Computer.FileSystem.DirectoryExists(LocalRootfolder) Then
                My.Computer.FileSystem.CreateDirectory(LocalRootfolder)
            End If

            ' The temporary file name is the same for every call with the same extension, so any
            ' leftover from an earlier run is removed first.
            sWatermarkBildDateiname = LocalRootfolder & "\Wasserzeichenbild." & Bildendung
            ' Image.Save (GDI+) bildet unter Mono keine \-Pfade ab.
            sWatermarkBildDateiname = sWatermarkBildDateiname.Replace("\", Path.DirectorySeparatorChar)
            ' A failed delete is only logged; the later Save then tries to overwrite the same
            ' path.
            If File.Exists(sWatermarkBildDateiname) Then
                Try
                    File.Delete(sWatermarkBildDateiname)
                Catch ex As Exception
                    Meldung = "Das Bild: " & sWatermarkBildDateiname & " konnte nicht gelöscht werden: " & ex.Message
                    Protokoll.WriteErrorEntry(Meldung)
                End Try
            End If

            Try
                ' Loading from a byte array wrapped in a MemoryStream keeps the image independent
                ' of the source file, so that file is not held open while the watermarked copy is
                ' written. If loading fails, the error is only logged.
                pb.Image = System.Drawing.Image.FromStream(New MemoryStream(My.Computer.FileSystem.ReadAllBytes(MU.Bilddateiname)))
            Catch ex As Exception
                Protokoll.WriteErrorEntry("Fehler beim Versuch das Wasserzeichen draufzulegen: " & ex.Message & vbNewLine & MU.Bilddateiname)
            End Try
            ' Originalbild is set before WasserzeichenEinbinden is called. bmGeladen keeps this
            ' loaded bitmap, so it can still be disposed if Originalbild is replaced.
            Wasserzeichen.Originalbild = DirectCast(pb.Image, Bitmap)
            Dim bmGeladen As Bitmap = Wasserzeichen.Originalbild
            pb1 = pb
            pb.Image = WasserzeichenEinbinden()
            ' bmErgebnis keeps the returned image, so it can be disposed after pb has been
            ' disposed.
            Dim bmErgebnis As Image = pb.Image
            Try
                ' The save format follows the source extension; anything other than png or gif is
                ' written as JPEG.
                Select Case Bildendung
                    Case "png"
                        pb.Image.Save(sWatermarkBildDateiname, ImageFormat.Png)
                    Case "gif"
                        pb.Image.Save(sWatermarkBildDateiname, ImageFormat.Gif)
                    Case Else
                        pb.Image.Save(sWatermarkBildDateiname, ImageFormat.Jpeg)
                End Select
                pb.Dispose()
                ' From here on, MU.Bilddateiname points at the watermarked temporary copy, so the
                ' size measurement, the FTP size comparison and the upload all use it. If saving
                ' failed, the original path is kept and the unmarked original is uploaded.
                MU.Bilddateiname = sWatermarkBildDateiname
                Protokoll.WriteEntry("Wasserzeichen wurde auf das Bild gelegt.", 10)
            Catch ex As Exception
                Protokoll.WriteErrorEntry("MedienUploadImage: Problem beim Bildupload: " & MU.Bilddateiname & " - " & ex.Message)
                pb.Dispose()
            End Try
            ' The PictureBox may already have dropped its image, so the bitmaps are freed through
            ' the references kept above; with text and logo, Originalbild is the text-stamped copy.
            Try
                If Not IsNothing(bmErgebnis) Then bmErgebnis.Dispose()
                If Not IsNothing(Wasserzeichen.Originalbild) AndAlso Wasserzeichen.Originalbild IsNot bmGeladen Then Wasserzeichen.Originalbild.Dispose()
                If Not IsNothing(bmGeladen) Then bmGeladen.Dispose()
                Wasserzeichen.Originalbild = Nothing
            Catch ex As Exception
            End Try
            Try
                If Not IsNothing(pb1) Then
                    pb1.Dispose()
                End If
            Catch ex As Exception
            End Try
            Try
                If Not IsNothing(pb) Then
                    pb.Dispose()
                End If
            Catch ex As Exception
            End Try
        End If


        'Lokale Dateigröße ermitteln 
        Try
            ' FileLen measures whichever file MU.Bilddateiname now names. A failure sets
            ' ConvertError, so the size check below rejects the image.
            iLocalFileSize = FileLen(MU.Bilddateiname)
        Catch ex As Exception
            ConvertError = True
            iLocalFileSize = 0
            Protokoll.WriteEntry("Fehler beim Erkennen der lokalen Bildgröße: " & MU.Bilddateiname & " - " & ex.Message, 10)
        End Try

        ' AlbumId is fixed at -1 on every call. It is written into s_media, passed to the
        ' thumbnail helpers, and in the 5000–5099 branch it forces the 140x140 size in.
        AlbumId = -1
        ' Builds the s_media path from the lower-cased image name, e.g. Bildname "Shirt_Red" with
        ' extension jpg gives "media/image/shirt_red.jpg", and Bildname itself becomes
        ' "Shirt_Red.jpg".
        sFTPImagePath = "media/image/" & MU.Bildname.ToLower()


        'Wenn die Erweiterung in der media_image fehlt - einfügen...
        If Not sFTPImagePath.EndsWith("." & Bildendung) Then
            sFTPImagePath &= "." & Bildendung
        End If
        ' The case-insensitive check keeps "Shirt.JPG" from becoming "Shirt.JPG.jpg".
        If Not MU.Bildname.ToLower.EndsWith("." & Bildendung.ToLower) Then
            MU.Bildname &= "." & Bildendung
        End If
        Media_Return.FTPDateinameMitPfadundEndung = sFTPImagePath

        'Den Bildnamen ohne Extension einfügen...
        If MU.Bildname.ToLower.EndsWith("." & Bildendung) Then
            ' Strips the extension plus its dot, e.g. "Shirt_Red.jpg" minus 4 characters gives
            ' "shirt_red"; this value becomes the s_media name on insert.
            Media_Return.Bildname_Ohne_Extension = Left(MU.Bildname, MU.Bildname.Length - (Bildendung.Length + 1)).ToLower()
        Else
            Media_Return.Bildname_Ohne_Extension = MU.Bildname.ToLower()
        End If

        ' Only jpg, png and gif pass, compared against those literal strings, so an extension
        ' spelled "jpeg" is rejected as well.
        If Bildendung.ToLower() <> "jpg" And Bildendung.ToLower <> "png" And Bildendung.ToLower <> "gif" Then
            Meldung = "es dürfen nur jpg, png und gif Bilder übertragen werden - erkannter Bilddateityp:###" & Bildendung.ToLower & "###"
            Protokoll.WriteEntryProcedure(Meldung, 999)
            Media_Return.MediaID = 0
            Media_Return.FTPDateinameMitPfadundEndung = ""
            Media_Return.Extension = ""
            Media_Return.Bildname_Ohne_Extension = ""
            Media_Return.Dateigroesse = 0
            Return Media_Return
        End If

        ' Rejects empty files and files whose size could not be read. Both cases return the
        ' failure result before any database or FTP access.
        If iLocalFileSize = 0 Or ConvertError = True Then

            Protokoll.WriteEntryProcedure("Das lokale Bild: " & MU.Bilddateiname & " hat die Größe 0 und wird nicht übertragen.", 999)
            Media_Return.MediaID = 0
            Media_Return.FTPDateinameMitPfadundEndung = ""
            Media_Return.Extension = ""
            Media_Return.Dateigroesse = 0
            Media_Return.Bildname_Ohne_Extension = ""
            Return Media_Return
        Else

            'Prüfen ob das Bild in s_media (Shopware) vorhanden ist, wenn nicht - dann Image einfügen...
            SQLSelect = "select id,file_size from s_media where s_media.path = '" & MySqlHelper.EscapeString(sFTPImagePath) & "';"
            ' Loads the matching s_media row into the shared MySQLDataset. The table is named in
            ' lower case here but read in upper case below, which works because DataSet table
            ' lookup ignores case when the name is otherwise unique. A missing table is treated as
            ' zero rows.
            MySQLFillDataset("s_media_filesize", MysqlDataadapter_S_MEDIA, "", SQLSelect, "")
            Try
                iMediaRows = MySQLDataset.Tables("S_MEDIA_FILESIZE").Rows.Count
            Catch ex As Exception
                Protokoll.WriteErrorEntry("Fehler beim Versuch herauszufinden, ob das Bild schon in der Shopdatenbank enthalten ist: MedienUploadImage: " & ex.Message & vbNewLine & SQLSelect)
                iMediaRows = 0
            End Try
            ' From version 5100 on, the FTP location comes from Shopware5_GetRealMediaPath, while
            ' s_media keeps sFTPImagePath. Every FTP call below uses sFTPRemoteImagePath.
            If SWVersionInteger >= 5100 Then
                'ab Shopware 5.1 wird der Pfad in der Datenbank ohne Extension gespeichert.
                sFTPRemoteImagePath = Shopware5_GetRealMediaPath(sFTPImagePath)
            Else
                'Vor Shopware 5.1 gespeichert: media/image/modalistofcolors.jpg
                sFTPRemoteImagePath = sFTPImagePath
            End If

            ' Without the FTP check, the file_size recorded in s_media is used as the remote size.
            ' With no row, -1 makes the size comparison below differ, which leads to an upload.
            If Not MU.BildCheckFTPSize Then
                Protokoll.WriteEntry("Die Größe des Bildes soll nicht per FTP gegengeprüft werden.", 10)
                If iMediaRows = 0 Then
                    ArticleImageFileExists = False
                    iFTPFileSize = -1
                    Media_Return.MediaID = -1
                    Protokoll.WriteEntry("Das Bild ist bisland nicht in der Shopware Datenbankdatei vorhanden.", 10)
                Else
                    'Bild ist in der Shopware Datenbank vorhanden
                    ArticleImageFileExists = True
                    iFTPFileSize = MySQLDataset.Tables("S_MEDIA_FILESIZE").Rows.Item(0).Item("file_size")
                    Media_Return.MediaID = MySQLDataset.Tables("S_MEDIA_FILESIZE").Rows.Item(0).Item("id")
                    sNewArticleImage = "Das Bild ist in der Datenbank vom Shop bereits eingetragen." & vbNewLine
                    sNewArticleImage &= "Größe: " & iFTPFileSize.ToString & " - MediaID:" & Media_Return.MediaID.ToString
                    Protokoll.WriteEntryProcedure(sNewArticleImage, 10)
                End If
            Else
                Protokoll.WriteEntry("Die Bildgröße soll per FTP gegengeprüft werden.", 10)
                'Imagesize per FTP testen da es sein kann, dass das Bild noch nicht in Shopware eingetragen wurde aber doch vorhanden ist.
                Try
                    ' With the FTP check, existence is judged only by the remote file size, and
                    ' any error counts as size 0. The s_media id is still taken when a row exists,
                    ' so an image that is present on FTP but absent from s_media keeps MediaID -1
                    ' and is inserted later.
                    iFTPFileSizeExact = ChilkatFTP_GetFileSize(sFTPRootfolder & "/" & sFTPRemoteImagePath)
                Catch ex As Exception
                    iFTPFileSizeExact = 0
                End Try
                If iFTPFileSizeExact > 0 Then
                    iFTPFileSize = CLng(iFTPFileSizeExact)
                    If iMediaRows = 0 Then
                        Media_Return.MediaID = -1
                    Else
                        Media_Return.MediaID = MySQLDataset.Tables("S_MEDIA_FILESIZE").Rows.Item(0).Item("id")
                    End If
                    ArticleImageFileExists = True
                    Protokoll.WriteEntryProcedure("FTP Bildgrößencheck: Ein Bild mit dem Namen ist vorhanden.", 10)
                Else
                    iFTPFileSize = -1
                    If iMediaRows = 0 Then
                        Media_Return.MediaID = -1
                    Else
                        Media_Return.MediaID = MySQLDataset.Tables("S_MEDIA_FILESIZE").Rows.Item(0).Item("id")
                    End If
                    ArticleImageFileExists = False
                    Protokoll.WriteEntryProcedure("FTP Bildgrößencheck: Kein Bild mit dem Namen gefunden", 10)
                End If
            End If
            ' A missing or unreadable remote size means thumbnails are built regardless of the
            ' always-generate flags.
            If iFTPFileSize <= 0 Then
                ForceThumbnailsCreation = True
            End If

            ' Only logs a warning for files over 1 MB; such files are still uploaded.
            If BytesToMegabytes(iLocalFileSize) > 1 Then
                Meldung = "ACHTUNG - das Bild ist sehr groß (" & BytesToMegabytes(iLocalFileSize).ToString & " MB)"
                Protokoll.WriteEntryProcedure(Meldung, 999)
            End If
            bBildWurdeNeuImShopHochgeladen = False
            ' The comparison has two stages. The first uses the size from s_media or from the
            ' earlier FTP call; if it differs, the remote size is read again by FTP before any
            ' upload. Example: local 120000 bytes, s_media says 118000, FTP reports 120000, so the
            ' second comparison matches and nothing is uploaded.
            If iLocalFileSize <> iFTPFileSize Then
                Try
                    iFTPFileSize = ChilkatFTP_GetFileSize(sFTPRootfolder & "/" & sFTPRemoteImagePath)
                Catch ex As Exception
                    ' An FTP error yields 0, which always differs from the positive local size and
                    ' so forces an upload.
                    iFTPFileSize = 0
                End Try

                If iLocalFileSize <> iFTPFileSize Then
                    ForceThumbnailsCreation = True
                    ConvertError = False
                    ' ConvertError was reset just above, so from here it tracks only the upload. A
                    ' failed reconnect jumps straight to the failure return at ImageUploadFertig.
                    If Not ChilkatFTP.IsConnected Then
                        Protokoll.WriteEntry("FTP Verbindung ist nicht aufgebaut...", 10)
                        sFTPVerbindungsMeldung = ChilkatFtp_Verbindung_Aufbauen(False)
                        If sFTPVerbindungsMeldung <> "" Then
                            Meldung = "FEHLER BEIM FTP VERBINDUNGSAUFBAU! " & sFTPVerbindungsMeldung
                            Protokoll.WriteErrorEntry("MedienUploadImage: " & Meldung)
                            ConvertError = True
                            GoTo ImageUploadFertig
                        End If
                        Protokoll.WriteEntry("FTP Verbindung wurde neu aufgebaut", 10)
                    End If

                    Try
                        ' Both "success" and "existing" count as uploaded. Either one sets
                        ' bBildWurdeNeuImShopHochgeladen, which later decides whether thumbnails
                        ' are regenerated for version 5100 and later.
                        sResizeThumbnailResult = ChilkatFTP_Uploadfile(MU.Bilddateiname, sFTPRootfolder & "/" & sFTPRemoteImagePath, True, True)
                        If sResizeThumbnailResult <> Chilkat_Upload_Result.success And sResizeThumbnailResult <> Chilkat_Upload_Result.existing Then
                            ConvertError = True
                            Protokoll.WriteEntry("Fehler beim Versuch das Bild hochzuladen.", 10)
                        Else
                            bBildWurdeNeuImShopHochgeladen = True
                            Protokoll.WriteEntry("Bild_Upload: Bild wurde korrekt hochgeladen: " &
                                                 sFTPRootfolder & "/" & sFTPRemoteImagePath, 999)
                        End If
                    Catch ex As Exception
                        ConvertError = True
                        Protokoll.WriteErrorEntry(ex.Message & vbNewLine & "ein 2. Versuch wird gestartet")
                    End Try

                    ' There is exactly one retry: the connection is rebuilt with
                    ' ChilkatFtp_Verbindung_Aufbauen(True) and the same upload is repeated. Only
                    ' if this second attempt also fails does ConvertError stay set, which aborts
                    ' the function below.
                    If ConvertError Then
                        ConvertError = False
                        Try
                            Cursor.Current = Cursors.WaitCursor
                            ChilkatFtp_Verbindung_Aufbauen(True)
                            Cursor.Current = Cursors.Default
                        Catch ex As Exception
                            ConvertError = True
                            Protokoll.WriteEntry("Auch bei zweiten Versuch konnte die FTP Verbindung nicht aufgebaut werden: " & ex.Message, 10)
                        End Try
                        If Not ConvertError Then
                            Try
                                sResizeThumbnailResult = ChilkatFTP_Uploadfile(MU.Bilddateiname, sFTPRootfolder & "/" & sFTPRemoteImagePath, True, True)
                                If sResizeThumbnailResult <> Chilkat_Upload_Result.success And
                                   sResizeThumbnailResult <> Chilkat_Upload_Result.existing Then
                                    ConvertError = True
                                    Protokoll.WriteEntry("2. Versuch - auch hier konnte das Bild nicht hochgeladen werden", 10)
                                Else
                                    Protokoll.WriteEntry("Bild_Upload: Bild wurde nun korrekt hochgeladen: " & sFTPRootfolder & "/" & sFTPRemoteImagePath, 999)
                                    bBildWurdeNeuImShopHochgeladen = True
                                    ConvertError = False
                                End If
                            Catch ex As Exception
                                ConvertError = True
                                Meldung = "Schwerwiegender Fehler beim Bildupload: " &
                                          "Die FTP Verbindung wurde beendet (Time Out)" & vbNewLine & "Die Bearbeitung wird abgebrochen." & vbNewLine
                                Meldung &= MU.Bilddateiname & vbNewLine
                                Meldung &= sFTPRootfolder & "/" & sFTPRemoteImagePath & vbNewLine
                                Meldung &= ex.Message
                                Protokoll.WriteErrorEntry("Bild_Upload: " & Meldung)
                            End Try

                        End If
                    End If
                End If
            Else
                ' Equal sizes mean the remote copy is taken as current. No upload happens, and
                ' bBildWurdeNeuImShopHochgeladen stays False.
                ArticleImageFileExists = True
                ConvertError = False
                Meldung = "Bild nicht hochgeladen: lokal (" & iLocalFileSize.ToString & ") und auf dem FTP (" & iFTPFileSize.ToString &
                          ") in gleicher Größe vorhanden: " & MU.Bilddateiname
                Protokoll.WriteEntryProcedure(Meldung, 999)
            End If

        End If

' Reached both by the normal flow and by the GoTo after a failed FTP connection.
ImageUploadFertig:

        ' Any remaining upload error ends the call before thumbnails or database writes, so
        ' s_media is left unchanged.
        If ConvertError Then
            Protokoll.WriteEntry("Die MedienUploadImage Routine wird mit einem Fehler vorzeitig beendet.", 10)
            Media_Return.MediaID = 0
            Media_Return.FTPDateinameMitPfadundEndung = ""
            Media_Return.Extension = ""
            Media_Return.Dateigroesse = 0
            Media_Return.Bildname_Ohne_Extension = ""
            Return Media_Return
        End If


        'Thumbnails immer neu generieren?
        If MU.BILDTHUMBNAILIMMERGENERIEREN Or ArticleImageFileExists = False Or ForceThumbnailsCreation = True Then


            ' Below version 5000, ShopwareGenerateThumbnail receives the file name, extension and
            ' root folder, with MediaID 0 and an empty s_media path. A failure there is only
            ' logged and does not stop the function.
            If SWVersionInteger < 5000 Then
                'Da die neueren Thumbnail und die Konvertierung des Types über PHP Script laufen 
                'ist diese Mimik nur für alle Shopversionen unter 5.0 erforderlich

                With ShopwareThumbnail
                    .ShopwareVersion = SWVersionInteger
                    .ArtNr = ""
                    .Dateiextension = Media_Return.Extension
                    .AlbumId = AlbumId
                    .FTPRootfolder = sFTPRootfolder
                    .Dateiname_mit_Endung = MU.Bildname
                    .Bildpfad_in_s_media = ""
                    .MediaID = 0
                End With
                If Not ShopwareGenerateThumbnail(ShopwareThumbnail) Then
                    Meldung = "Fehler beim Erstellen der Thumbnails."
                    Protokoll.WriteErrorEntry(Meldung)
                End If
            Else
                ' For versions 5000 to 5099, thumbnails are built by calling a PHP script on the
                ' shop over HTTP, with sizes taken from the album's thumbnail settings.
                If SWVersionInteger >= 5000 And SWVersionInteger < 5100 Then
                    ' drSettings supplies thumbnail_size, thumbnail_quality, thumbnail_high_dpi
                    ' and thumbnail_high_dpi_quality for the requests below.
                    drSettings = HashGetThumbnailsetting(AlbumId)
                    WxHThumb = CStr(drSettings.Item("thumbnail_size"))

                    If WxHThumb = "" And AlbumId = -1 Then
                        Meldung = "Da stimmt was nicht - die Thumbnailgrößen können nicht abgefragt werden."
                        Protokoll.WriteErrorEntry(Meldung)
                    End If

                    ' With AlbumId -1, 140x140 is added whenever it is missing. For example,
                    ' "200x200;600x600" becomes "200x200;600x600;140x140", and an empty setting
                    ' becomes just "140x140".
                    If InStr(WxHThumb, "140x140") = 0 And AlbumId = -1 Then
                        If WxHThumb = "" Then
                            WxHThumb = "140x140"
                        Else
                            WxHThumb = WxHThumb & ";" & "140x140"
                        End If
                    End If

                    'Die Thumbnails werden über PHP generiert. 

                    ThumbnailSizes = WxHThumb.Split(";"c)

                    If WxHThumb.Length > 0 Then
                        ' The script URL is the shop address, then engine/connectors/synonor/, the
                        ' configured FTPCRYPTOFOLDER value and resizeimage5.php. The slash check
                        ' avoids a doubled or missing separator between the address and the path.
                        sResizeImagePHP = FBHashGetProgrammParameter("Shopadresse", FBProgramParameterType.STRING)
                        If Right(sResizeImagePHP, 1) = "/" Then
                            sResizeImagePHP &= "engine/connectors/synonor/"
                        Else
                            sResizeImagePHP &= "/engine/connectors/synonor/"
                        End If

                        sResizeImagePHP &= CStr(FBHashGetProgrammParameter("FTPCRYPTOFOLDER", FBProgramParameterType.STRING))
                        sResizeImagePHP &= "/resizeimage5.php?filename=" & MU.Bildname.ToLower
                        sResizeImagePHP &= "&subfolder=" & sSubfolder

                        ' maxdiag=1 is requested only when Protokoll_Protokollierstufe is above 0.
                        If Protokoll_Protokollierstufe > 0 Then
                            sResizeImagePHP &= "&maxdiag=1"
                        End If

                        Dim index As Integer = 0

                        ' Each "WxH" entry becomes a width/height pair: the first as w and h,
                        ' later ones as w1/h1, w2/h2 and so on. For example, the three sizes above
                        ' give &w=200&h=200&w1=600&h1=600&w2=140&h2=140. At most ten entries are
                        ' sent, since the loop exits after index 9.
                        For iThumbCounterg = 0 To ThumbnailSizes.Length - 1
                            Try
                                ' For an entry without "x", InStr returns 0, so Left receives
                                ' length -1 and throws, and the width falls back to "100". The
                                ' height then becomes the whole entry, because Mid from position 1
                                ' returns it unchanged.
                                ThumbnailWeite = Left(ThumbnailSizes(iThumbCounterg), InStr(ThumbnailSizes(iThumbCounterg), "x") - 1)
                            Catch ex As Exception
                                Meldung = "Kann Thumbnailbreite nicht ermitteln: " & ThumbnailSizes(iThumbCounterg).ToString
                                Protokoll.WriteErrorEntry(Meldung)
                                ThumbnailWeite = "100"
                            End Try
                            Try
                                ThumbnailHoehe = Mid(ThumbnailSizes(iThumbCounterg), InStr(ThumbnailSizes(iThumbCounterg), "x") + 1)
                            Catch ex As Exception
                                Meldung = "Kann ThumbnailHöhe nicht ermitteln: " & ThumbnailSizes(iThumbCounterg).ToString
                                Protokoll.WriteErrorEntry(Meldung)
                                ThumbnailHoehe = "100"
                            End Try
                            If index = 0 Then
                                sResizeImagePHP &= "&w=" & ThumbnailWeite & "&h=" & ThumbnailHoehe
                            Else
                                sResizeImagePHP &= "&w" & index.ToString & "=" & ThumbnailWeite & "&h" & index.ToString & "="
                                sResizeImagePHP &= ThumbnailHoehe
                            End If
                            index += 1
                            If iThumbCounterg = 9 Then Exit For
                        Next

                        'Sichern der AdressURL für den Zeitpunkt der Wiederholungsverarbeitung.
                        sSecondURL = sResizeImagePHP

                        'Abrufen der Thumbnail Qualität aus den Datenbankinformationen
                        iThumbnailQuality = IntegerNotDBNull(drSettings.Item("thumbnail_quality"), 100)
                        ' sSecondURL, saved just before, holds the URL without quality or target
                        ' type. Each request below rebuilds from it and appends its own q and
                        ' destext.
                        sResizeImagePHP &= "&q=" & iThumbnailQuality.ToString
                        ' A png source gets an extra request that produces jpg thumbnails, before
                        ' the regular request that keeps png; both must report success.
                        If Media_Return.Extension.ToLower.ToLower = "png" Then
                            sResizeImagePHP &= "&destext=jpg"
                            sResizeImagePHP &= "&format=jpeg"
                            Protokoll.WriteEntry("ResizeImage5 PHP Script gestartet: (png)" & sResizeImagePHP, 999)

                            sThirdLog = ""
                            Try
                                sThirdLog = ChilKatHTTP.QuickGetStr(sResizeImagePHP)
                            Catch ex As Exception
                                ConvertError = True
                            End Try

                            ' Success is detected only by the word "success" appearing anywhere in
                            ' the response, ignoring case, so the empty response left by an HTTP
                            ' exception also counts as failure. <BR> tags are turned into line
                            ' breaks for the log.
                            If sThirdLog.ToLower.Contains("success") = False Then
                                ConvertError = True
                                Meldung = ": Fehler beim Erstellen der Thumbnail Bilder im Shop: (png)" & sThirdLog
                                Protokoll.WriteErrorEntry(Meldung)
                            Else
                                sThirdLog = sThirdLog.Replace("<BR>", vbNewLine)
                                Protokoll.WriteEntryProcedure(vbNewLine & sThirdLog, 10)
                            End If
                        End If

                        ' This standard request always runs, with destext equal to the source
                        ' extension.
                        sResizeImagePHP = sSecondURL
                        sResizeImagePHP &= "&q=" & iThumbnailQuality.ToString

                        sResizeImagePHP &= "&destext=" & Media_Return.Extension.ToLower

                        sThirdLog = ""
                        Protokoll.WriteEntry("ResizeImage5 PHP Script gestartet (JPG): " & sResizeImagePHP, 999)
                        Try
                            sThirdLog = ChilKatHTTP.QuickGetStr(sResizeImagePHP)
                        Catch ex As Exception
                            ConvertError = True
                            Meldung = "URL meldet Fehler: " & vbNewLine
                            Meldung &= sResizeImagePHP & vbNewLine
                            Meldung &= ex.Message
                            Protokoll.WriteErrorEntry(Meldung)
                        End Try

                        If sThirdLog.ToLower.Contains("success") = False Then
                            ConvertError = True
                            Meldung = ": Fehler beim Erstellen der Thumbnail Bilder im Shop (JPG Standard): " & sThirdLog & vbNewLine & sResizeImagePHP
                            Protokoll.WriteErrorEntry(Meldung)
                        Else
                            sThirdLog = sThirdLog.Replace("<BR>", vbNewLine)
                            Protokoll.WriteEntryProcedure(vbNewLine & sThirdLog, 10)
                        End If

                        ' High-density thumbnails are requested only when the album setting asks
                        ' for them; a missing quality value is sent as q=0.
                        If BooleanNotDBnull(drSettings.Item("thumbnail_high_dpi"), False) Then
                            'Wenn zusätzlich Thumbnails mit höherer Qualität erzeugt werden sollen.

                            'Abrufen des Wertes aus der Datenbank.
                            sResizeImagePHP = sSecondURL
                            iThumbnailQuality2x = IntegerNotDBNull(drSettings.Item("thumbnail_high_dpi_quality"), 0)

                            sResizeImagePHP &= "&highden=1"
                            sResizeImagePHP &= "&q=" & iThumbnailQuality2x.ToString
                            sResizeImagePHP &= "&destext=" & Media_Return.Extension.ToLower

                            sFourthLog = ""
                            Try
                                Protokoll.WriteEntry("ResizeImage5 PHP Script gestartet (JPG-HighDensity): " & sResizeImagePHP, 10)
                                sFourthLog = ChilKatHTTP.QuickGetStr(sResizeImagePHP)
                            Catch ex As Exception
                                ConvertError = True
                                Meldung = "URL meldet Fehler: " & vbNewLine
                                Meldung &= sResizeImagePHP & vbNewLine
                                Meldung &= ex.Message
                                Protokoll.WriteErrorEntry(Meldung)
                            End Try

                            If sFourthLog.ToLower.Contains("success") = False Then
                                ConvertError = True
                                Meldung = ": Fehler beim Erstellen der Thumbnail Bilder im Shop (HighQuality): " & sFourthLog & vbNewLine & sResizeImagePHP
                                Protokoll.WriteErrorEntry(Meldung)
                            Else
                                sFourthLog = sFourthLog.Replace("<BR>", vbNewLine)
                                Protokoll.WriteEntryProcedure(vbNewLine & sFourthLog, 10)
                            End If
                        End If
                    End If
                End If
            End If
        End If
        ' A failed thumbnail request also aborts before the database write, returning the failure
        ' result even though the file itself was uploaded.
        If ConvertError Then
            Protokoll.WriteEntry("Nach dem Generieren der Thumbnails konnte nicht fortgesetzt werden. Routine wird beendet.", 10)
            Media_Return.MediaID = 0
            Media_Return.FTPDateinameMitPfadundEndung = ""
            Media_Return.Extension = ""
            Media_Return.Dateigroesse = 0
            Media_Return.Bildname_Ohne_Extension = ""
            Return Media_Return
        End If


        'Schließlich noch prüfen, ob in der Media Datenbank alles in Ordnung ist und aktualisieren/einfügen
        'Festlegen der Bildgröße...
        Media_Return.Dateigroesse = iLocalFileSize

        ' An existing row gets its file_size and albumID refreshed; -1 means no row was found, so
        ' a new one is inserted.
        If Media_Return.MediaID <> -1 Then
            ' file_size takes the local size, which the upload or the size comparison has matched
            ' to the remote copy.
            SQLInsert = "Update s_media set file_size = " & iLocalFileSize & ",userID=1,albumID=" & AlbumId.ToString & " where id=" & Media_Return.MediaID.ToString & ";"

            MySQLExecuteSQLNonQuery(SQLInsert, False)
            Protokoll.WriteEntry("Bild in Datenbank aktualisiert: " & SQLInsert, 10)

        Else
            ' Name, path and extension are stored in lower case, and the name and path go through
            ' MySqlHelper.EscapeString. The created column holds only the date, in yyyy-MM-dd
            ' form.
            SQLInsert = "Insert into s_media set albumID=" & AlbumId.ToString & ",name='" & MySqlHelper.EscapeString(Media_Return.Bildname_Ohne_Extension.ToLower) & "',"
            SQLInsert &= "path='" & MySqlHelper.EscapeString(sFTPImagePath.ToLower) & "',type='IMAGE'"
            SQLInsert &= ",extension = '" & Bildendung.ToLower & "',"
            SQLInsert &= "file_size = " & iLocalFileSize & ","
            SQLInsert &= "userID=1,created='" & Format(Now, "yyyy-MM-dd") & "'"
            SQLInsert &= ";"
            MySQLExecuteSQLNonQuery(SQLInsert, False)
            ' MYSQL_LastInsertedId is read right after the insert, so the returned MediaID refers
            ' to the new row.
            Media_Return.MediaID = MYSQL_LastInsertedId
            Protokoll.WriteEntry("Bild in Datenbank neu eingetragen: " & SQLInsert & vbNewLine & "Medien-ID:" & Media_Return.MediaID.ToString, 10)
        End If

        ' Removes the temporary watermarked copy once the upload and database work are done; any
        ' error is ignored.
        If sWatermarkBildDateiname.Length > 0 Then
            'Bild löschen...
            Try
                If File.Exists(sWatermarkBildDateiname) Then
                    File.Delete(sWatermarkBildDateiname)
                End If
            Catch ex As Exception
            End Try
        End If

        ' From version 5100 on, thumbnails are generated only after the s_media row exists,
        ' because ShopwareGenerateThumbnail receives its MediaID and path.
        If SWVersionInteger >= 5100 Then
            'Das anlegen der Thumbnailgrößen die benötigt werden
            If Not ShopwareHashGetThumbnailCreate(AlbumId) Then
                Protokoll.WriteEntry("Thumbnailgröße kann nicht ermittelt werden...", 10)
            Else
                If Media_Return.MediaID = 0 Then
                    Protokoll.WriteEntry("Medien-ID ist 0 - hier wird abgebrochen.", 10)
                Else
                    ' Together with the next check, this builds thumbnails only when
                    ' BildThumbnailImmerGenerieren is set or the image was uploaded in this call.
                    ' An image that was already present and not re-uploaded is skipped.
                    If BildThumbnailImmerGenerieren = False And ArticleImageFileExists = True And Not bBildWurdeNeuImShopHochgeladen Then
                        Protokoll.WriteEntry("Thumbnails sollen nicht immer generiert werden und das Bild ist bereits online vorhanden", 10)
                    Else
                        If Not BildThumbnailImmerGenerieren And Not bBildWurdeNeuImShopHochgeladen Then
                            Protokoll.WriteEntry("Thumbnails sollen nicht immer neu generiert werden und das Bild wurde nicht hochgeladen - hier wird abgebrochen.", 10)
                        Else
                            With ShopwareThumbnail
                                .ArtNr = ""
                                .Bildpfad_in_s_media = sFTPImagePath
                                .FTPRootfolder = sFTPRootfolder
                                .MediaID = Media_Return.MediaID
                                .ShopwareVersion = SWVersionInteger
                                .AlbumId = AlbumId
                            End With
                            If Not ShopwareGenerateThumbnail(ShopwareThumbnail) Then
                                Meldung = "Fehler beim Erstellen der Thumbnails."
                                Protokoll.WriteErrorEntry(Meldung)
                            End If
                        End If
                    End If
                End If
            End If
        End If
        ' On success, the result carries the s_media id, the s_media path with extension, the
        ' extension, the local file size and the lower-cased name without extension.
        Return Media_Return
    End Function

End Module
