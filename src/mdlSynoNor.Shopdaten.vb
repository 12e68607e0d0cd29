' Helpers that keep a Shopware shop database and its FTP media folder in step with local data:
' thumbnail sizes, PDF document uploads with their s_media rows, accessory links, zero defaults
' for article details, shop version detection, supplier ids and category paths. The methods share
' module state: SWVersionInteger is written by Get_SW_Version and decides the media path and the
' category SQL shape, Meldung carries log text, MySQLDataset receives query results, and
' HashThumbnailsize, HashSWSupplierID and HashKatKomplettTree cache lookups so each key hits the
' database once per session. New rows depend on MYSQL_LastInsertedId, so each insert is followed
' at once by reading that id.
Option Explicit On

Imports System.Text.RegularExpressions
Imports SynoNor.mdlGlobal
Imports SynoNor.MdlShopware5Rest_Media
Imports VB = Microsoft.VisualBasic

Partial Module mdlSynoNor

    ''' <summary>
    ''' Returns the thumbnail_size setting of a media album. Albums -2 and -12 get "140x140"
    ''' straight away, with no query and no cache entry. Any other album is queried once and the
    ''' returned string is stored in HashThumbnailsize, so later changes in s_media_album_settings
    ''' are not seen while the cache lives.
    ''' </summary>
    Public Function HashGetThumbnailSize(ByVal albumid As Long) As String
        Dim SQLstr As String = ""


        If albumid = -2 Or albumid = -12 Then Return "140x140"

        If Not HashThumbnailsize.ContainsKey(albumid) Then

            ' albumid is a Long, so the number can go into the SQL text without quoting.
            SQLstr = "Select thumbnail_size from s_media_album_settings where albumid=" & albumid
            HashGetThumbnailSize = MySQLGetStringVALUE(SQLstr)

            HashThumbnailsize.Add(albumid, HashGetThumbnailSize)

        Else
            HashGetThumbnailSize = HashThumbnailsize.Item(albumid)
        End If

    End Function

    ''' <summary>
    ''' Uploads one local PDF (MU.Dokumentdateiname) to media/pdf/&lt;lowercased
    ''' Dokumentname&gt;.pdf and records it in s_media. The old size comes from the database row or,
    ''' when MU.DokumentCheckFTPSize is set, from the FTP server. The file is sent only if that size
    ''' differs from the local length, with one reconnect and retry after a failure. On success the
    ''' returned struct holds the media id, path, extension, local size and lowercased name without
    ''' extension. A MediaID of 0 with blanked fields tells the caller the document was skipped or
    ''' failed.
    ''' </summary>
    Public Function MedienUploadDokument(MU As MediaUploadStruct) As MediaUploadStruct
        Dim Fehler As Boolean = False
        Dim FileLen As Long = 0
        Dim AlteDatengroesse As Long = 0
        Dim Extension As String
        Dim SQLstr As String = ""
        Dim FTPDateinameMitPfadminusEndung As String = ""
        Dim FTPVerzeichnis As String = CStr(FBHashGetProgrammParameter("FTPROOTFOLDER", FBProgramParameterType.STRING))
        Dim MU_ZumZurueckgeben As New MediaUploadStruct
        Dim Result As Chilkat_Upload_Result
        Dim LastError As String = ""
        Dim Shopware5_RealMediaPath As String = ""
        ' Album id written into newly inserted s_media rows for documents.
        Dim DocAlbumID As Long = -6 'Dokumente Ablage
        Dim ftpFileSize As Double = 0

        ' The extension is added further down. Example: Dokumentname "Datenblatt" and a local file
        ' "...\x.PDF" give the path "media/pdf/datenblatt.pdf".
        FTPDateinameMitPfadminusEndung = "media/pdf/" & MU.Dokumentname.ToLower
        Shopware5_RealMediaPath = ""

        ' A missing local file returns the empty result before any length, FTP or database access.
        If System.IO.File.Exists(MU.Dokumentdateiname) = False Then
            MU_ZumZurueckgeben.MediaID = 0
            MU_ZumZurueckgeben.FTPDateinameMitPfadundEndung = ""
            MU_ZumZurueckgeben.Extension = ""
            MU_ZumZurueckgeben.Dateigroesse = 0
            MU_ZumZurueckgeben.Dokumentname_Ohne_Extension = ""
            MedienUploadDokument = MU_ZumZurueckgeben
            Exit Function
        End If

        Try
            ' A failing length read sets Fehler and length 0. Both lead to the skip branch below,
            ' so nothing is uploaded or written.
            FileLen = VB.FileSystem.FileLen(MU.Dokumentdateiname)
        Catch ex As Exception
            Fehler = True
            FileLen = 0
        End Try

        ' GetExtension returns ".PDF", which becomes "pdf" here. A file without an extension
        ' yields "", which the pdf check below rejects.
        Extension = LCase(System.IO.Path.GetExtension(MU.Dokumentdateiname)).Trim
        If VB.Left(Extension, 1) = "." Then
            Extension = Mid(Extension, 2)
        End If

        MU_ZumZurueckgeben.Extension = Extension

        ' Appends the extension only when the name does not already end with it, so
        ' "datenblatt.pdf" does not become "datenblatt.pdf.pdf".
        If Not FTPDateinameMitPfadminusEndung.EndsWith("." & Extension) Then
            FTPDateinameMitPfadminusEndung = FTPDateinameMitPfadminusEndung & "." & Extension
        End If

        If Not MU.Dokumentname.EndsWith("." & Extension) Then
            MU.Dokumentname = MU.Dokumentname & "." & Extension
        End If

        MU_ZumZurueckgeben.FTPDateinameMitPfadundEndung = FTPDateinameMitPfadminusEndung
        If MU.Dokumentname.ToLower.EndsWith("." & Extension) Then
            ' Cuts the extension plus its dot from the end. Example: "Datenblatt.pdf" minus 4
            ' characters gives "datenblatt".
            MU_ZumZurueckgeben.Dokumentname_Ohne_Extension = VB.Left(MU.Dokumentname, MU.Dokumentname.Length - (Extension.Length + 1)).ToLower
        Else
            MU_ZumZurueckgeben.Dokumentname_Ohne_Extension = MU.Dokumentname.ToLower
        End If

        ' Only pdf is accepted. Other types are logged and the result fields set above are cleared
        ' again before returning.
        If Extension <> "pdf" Then
            Meldung = "es dürfen nur pdf Dokumente übertragen werden - erkannter Dateityp:##" & Extension & "##"
            Protokoll.WriteEntryProcedure(Meldung, e_Level.Keine)

            MU_ZumZurueckgeben.MediaID = 0
            MU_ZumZurueckgeben.FTPDateinameMitPfadundEndung = ""
            MU_ZumZurueckgeben.Extension = ""
            MU_ZumZurueckgeben.Dokumentname_Ohne_Extension = ""
            MU_ZumZurueckgeben.Dateigroesse = 0
            MedienUploadDokument = MU_ZumZurueckgeben
            Exit Function

        ElseIf FileLen = 0 Or Fehler = True Then
            'datei nicht zum upload vorhanden -> Wird übersprungen
            MU_ZumZurueckgeben.MediaID = 0
            MU_ZumZurueckgeben.FTPDateinameMitPfadundEndung = ""
            MU_ZumZurueckgeben.Extension = ""
            MU_ZumZurueckgeben.Dateigroesse = 0
            MedienUploadDokument = MU_ZumZurueckgeben
            Exit Function

        End If

        'Überprüfen, ob die Datei bereits auf dem Shopwareserver vorhanden ist. Wenn nicht, neu hochladen
        '########################################################################################
        If (SWVersionInteger >= 5100) Then

            ' From version 5100 on, the file lives on the server under the path computed by
            ' Shopware5_GetRealMediaPath, while s_media.path keeps the logical "media/pdf/..."
            ' form. That is why the FTP calls below use Shopware5_RealMediaPath and the SQL uses
            ' the logical path.
            Shopware5_RealMediaPath = Shopware5_GetRealMediaPath(FTPDateinameMitPfadminusEndung)
        Else
            Shopware5_RealMediaPath = FTPDateinameMitPfadminusEndung
        End If

        ' Backslashes and single quotes are doubled so the path stays a valid MySQL string
        ' literal.
        SQLstr = "select id,file_size from s_media where s_media.path = '" & Replace(Replace(FTPDateinameMitPfadminusEndung, "\", "\\"), "'", "''") & "';"

        ' Results land in the dataset table "s_media_filesize". The reads below use
        ' "S_MEDIA_FILESIZE", which the DataSet resolves without regard to case when only one
        ' table matches.
        MySQLFillDataset("s_media_filesize", MysqlDataadapter_S_MEDIA, "", SQLstr, "")

        If Not MU.DokumentCheckFTPSize Then
            'FTP Zugriff ist zu langsam
            'Wenn ein Datensatz vorhanden ist, in dem eine ID eingetragen ist
            '- dann wird die Filesize aus der Datenbank genommen, dazu die Mediaid aus der Datenbank
            'Wenn kein Datensatz vorhanden ist, wird ein neuer angelegt
            '==========================================================================
            If MySQLDataset.Tables("S_MEDIA_FILESIZE").Rows.Count = 0 Then
                'Es gibt in der Datenbank noch keine Informationen über das Dokument auf dem Shopware Server
                AlteDatengroesse = -1
                ' AlteDatengroesse -1 can never equal a real local length, since zero lengths were
                ' already skipped, so a missing row forces the FTP check below. MediaID -1 later
                ' selects the INSERT branch.
                MU_ZumZurueckgeben.MediaID = -1 'Neue Zeile in Datenbank neu anlegen für Media

            Else
                AlteDatengroesse = MySQLDataset.Tables("S_MEDIA_FILESIZE").Rows(0).Item("file_size")
                MU_ZumZurueckgeben.MediaID = MySQLDataset.Tables("S_MEDIA_FILESIZE").Rows(0).Item("id")
            End If

        Else
            'überprüfen, ob Datei bereits auf FTP vorhanden ist und welche Größe
            Try
                ' A failed size query counts as 0, which is handled like a file that is not on the
                ' server.
                ftpFileSize = ChilkatFTP_GetFileSize(FTPVerzeichnis & "/" & Shopware5_RealMediaPath)
            Catch ex As Exception
                ftpFileSize = 0
            End Try

            ' The media id comes from the database row whatever the FTP result. The FTP size only
            ' decides the old-size value that is compared with the local length.
            If ftpFileSize > 0 Then
                AlteDatengroesse = CLng(ftpFileSize)
                If MySQLDataset.Tables("S_MEDIA_FILESIZE").Rows.Count = 0 Then
                    MU_ZumZurueckgeben.MediaID = -1 'Neue Zeile in Datenbank neu anlegen für Media
                Else
                    MU_ZumZurueckgeben.MediaID = MySQLDataset.Tables("S_MEDIA_FILESIZE").Rows(0).Item("id")
                End If
            Else
                AlteDatengroesse = -1
                If MySQLDataset.Tables("S_MEDIA_FILESIZE").Rows.Count = 0 Then
                    MU_ZumZurueckgeben.MediaID = -1 'Neue Zeile in Datenbank neu anlegen für Media
                Else
                    MU_ZumZurueckgeben.MediaID = MySQLDataset.Tables("S_MEDIA_FILESIZE").Rows(0).Item("id")
                End If
            End If

        End If

        ' A mismatch leads to a fresh FTP size check before uploading, also in database-only mode.
        ' Example: no s_media row gives -1 against a local 20480 bytes; if the server already
        ' holds 20480 bytes, no upload happens but the row is still inserted below.
        If FileLen <> AlteDatengroesse Then
            Try
                ' If this call throws, AlteDatengroesse keeps its earlier value, so the mismatch
                ' stands and the upload goes ahead.
                AlteDatengroesse = ChilkatFTP_GetFileSize(FTPVerzeichnis & "/" & Shopware5_RealMediaPath)
            Catch ex As Exception
                ftpFileSize = 0
            End Try

            If FileLen = AlteDatengroesse Then
            Else
                Fehler = False

                Try
                    ' An exception or an error result leads to the retry after reconnecting.
                    Result = ChilkatFTP_Uploadfile(MU.Dokumentdateiname, FTPVerzeichnis & "/" & Shopware5_RealMediaPath.ToString, True, True)
                    If Result = Chilkat_Upload_Result.error Or Result = Chilkat_Upload_Result.sourcenotfound Then Throw New Exception("Upload: " & Result.ToString)
                    Protokoll.WriteEntry("Dokument wurde korrekt hochgeladen:" & FTPVerzeichnis & "/" & Shopware5_RealMediaPath.ToString, e_Level.Keine)

                Catch ex As Exception
                    Fehler = True
                End Try

                ' Recovery runs once: reconnect with ChilkatFtp_Verbindung_Aufbauen, then one more
                ' upload. If the reconnect throws, the second upload is not tried and Fehler stays
                ' set.
                If Fehler Then
                    Fehler = False
                    '1. Test: FTP Verbindung existiert noch?
                    Try
                        Cursor.Current = Cursors.WaitCursor
                        LastError = ChilkatFtp_Verbindung_Aufbauen(True)
                        Cursor.Current = Cursors.Default
                    Catch ex As Exception
                        Protokoll.WriteErrorEntry("MedienUploadDokument: " & LastError & ex.Message)
                        Fehler = True
                    End Try

                    If Not Fehler Then
                        '2. Test: Upload again
                        Try
                            ' Error and sourcenotfound results count as failure here, the same as
                            ' in the first attempt.
                            Result = ChilkatFTP_Uploadfile(MU.Dokumentdateiname, FTPVerzeichnis & "/" & Shopware5_RealMediaPath.ToString, True, True)

                            If Result = Chilkat_Upload_Result.error Or Result = Chilkat_Upload_Result.sourcenotfound Then
                                Fehler = True
                            End If
                        Catch ex As Exception
                            Fehler = True
                            Meldung = "Schwerwiegender Fehler beim Dokumentupload: Die FTP Verbindung wurde beendet (Time Out)" & vbCrLf _
                            & "Die Bearbeitung wird abgebrochen."
                            ' The message box blocks until the user confirms, so an unattended run
                            ' waits at this point.
                            MessageBox.Show(Meldung, "Schwerwiegender Fehler bei der FTP Verbindung!",
                            MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                            Protokoll.WriteErrorEntry("Dokument_Upload: " & Meldung)
                        End Try

                    End If

                    If Fehler Then
                        Meldung = "Das Dokument konnte nicht hochgeladen werden."
                        Protokoll.WriteErrorEntry(Meldung)
                    End If
                End If
            End If
        End If

        ' Any upload failure returns the empty result before the database is touched, so s_media
        ' is left unchanged.
        If Fehler Then
            MU_ZumZurueckgeben.MediaID = 0
            MU_ZumZurueckgeben.FTPDateinameMitPfadundEndung = ""
            MU_ZumZurueckgeben.Extension = ""
            MU_ZumZurueckgeben.Dateigroesse = 0
            MU_ZumZurueckgeben.Dokumentname_Ohne_Extension = ""
            MedienUploadDokument = MU_ZumZurueckgeben
            Exit Function
        End If


        ' The stored and returned size is the local file length, not the size reported by FTP.
        MU_ZumZurueckgeben.Dateigroesse = FileLen
        'Datenbankeinträge anlegen. Insert oder Update
        If MU_ZumZurueckgeben.MediaID <> -1 Then
            ' Existing rows only get their file_size and userID refreshed. Name, path and album
            ' stay as they were.
            SQLstr = "Update s_media set file_size = " & FileLen & ",userID=1 where id=" & MU_ZumZurueckgeben.MediaID.ToString & ";"
            MySQLExecuteSQLNonQuery(SQLstr, False)
        Else
            'File wird neu angelegt
            'album=-6, = Dokumente
            SQLstr = "Insert into s_media set albumID=" & DocAlbumID.ToString & ",name='" & Replace(Replace(MU_ZumZurueckgeben.Dokumentname_Ohne_Extension.ToLower, "\", "\\"), "'", "''") & "',"
            SQLstr = SQLstr & "path='" & Replace(Replace(FTPDateinameMitPfadminusEndung, "\", "\\"), "'", "''") & "',type='IMAGE'"
            SQLstr = SQLstr & ",extension = '" & Extension.ToLower & "',"
            SQLstr = SQLstr & "file_size = " & FileLen & ","
            ' created gets only the date part, formatted for MySQL as yyyy-MM-dd.
            SQLstr = SQLstr & "userID=1,created='" & Format(Now, "yyyy-MM-dd") & "';"
            MySQLExecuteSQLNonQuery(SQLstr, False)

            ' Must be read right after the INSERT, before any other insert on the connection
            ' changes the last insert id.
            MU_ZumZurueckgeben.MediaID = MYSQL_LastInsertedId
        End If

        MedienUploadDokument = MU_ZumZurueckgeben

    End Function

    ''' <summary>
    ''' Cleans up and resolves accessory links in s_articles_relationships, then logs the elapsed
    ''' time. First it removes duplicate rows that share articleID and sl_zordernumber. Then every
    ''' row whose relatedarticle is negative gets the articleid of the s_articles_details row whose
    ''' ordernumber equals its sl_zordernumber.
    ''' </summary>
    Friend Sub SArticles_relationships_Artikelzuweisung()
        Dim SQLstr As String
        Dim sw As New Stopwatch

        sw.Reset()
        sw.Start()

        'remove possible duplicate entries
        SQLstr = "DELETE sar1 " &
        "FROM s_articles_relationships sar1, s_articles_relationships sar2 " & vbCrLf

        ' The self-join keeps the lowest id of each duplicate group. Example: rows 5 and 9 with
        ' the same article and order number leave only row 5.
        SQLstr = SQLstr & " WHERE sar1.id > sar2.id  " & vbCrLf
        SQLstr = SQLstr & " AND sar1.articleID = sar2.articleID " & vbCrLf
        SQLstr = SQLstr & " and sar1.sl_zordernumber=sar2.sl_zordernumber;"

        MySQLExecuteSQLNonQuery(SQLstr, False)

        ' Only rows with a negative relatedarticle and a matching order number are changed. Rows
        ' without a match keep their value. IGNORE skips rows whose update would break a unique
        ' key instead of aborting the statement.
        SQLstr = "UPDATE IGNORE s_articles_relationships AS sar " &
        "LEFT JOIN " &
        "(SELECT articleid, ordernumber FROM s_articles_details) AS ad ON sar.sl_zordernumber = ad.ordernumber " &
        "SET " &
        "sar.relatedarticle = ad.articleid " &
        "where cast(sar.relatedarticle as signed)<0 and isnull(ad.articleid)=false;"

        ' Only the resolving step is checked. A failure is logged together with the SQL, and the
        ' delete result is not checked.
        If MySQLExecuteSQLNonQuery(SQLstr, False) = False Then
            Meldung = "Fehler beim Zuweisen der Zubehörartikel." & vbNewLine & SQLstr
            Protokoll.WriteEntryProcedure(Meldung, e_Level.Keine)
        End If

        Protokoll.WriteEntry("Zubehör neu zugewiesen: " & sw.ElapsedMilliseconds.ToString & " ms", e_Level.Ausgabe)

    End Sub
    ''' <summary>
    ''' Replaces NULL with 0 in twelve numeric columns of s_articles_details, one UPDATE per column.
    ''' The statements are independent of each other and their results are not checked.
    ''' </summary>
    Friend Sub Null_setzen_Standardwerte()
        MySQLExecuteSQLNonQuery("update s_articles_details set instock=0 where isnull(instock)=true;", False)
        MySQLExecuteSQLNonQuery("update s_articles_details set stockmin=0 where isnull(stockmin)=true;", False)
        MySQLExecuteSQLNonQuery("update s_articles_details set weight=0 where isnull(weight)=true;", False)
        MySQLExecuteSQLNonQuery("update s_articles_details set height=0 where isnull(height)=true;", False)
        MySQLExecuteSQLNonQuery("update s_articles_details set length=0 where isnull(length)=true;", False)
        MySQLExecuteSQLNonQuery("update s_articles_details set purchasesteps =0 where isnull( purchasesteps )=true;", False)
        MySQLExecuteSQLNonQuery("update s_articles_details set maxpurchase =0 where isnull( maxpurchase )=true;", False)
        MySQLExecuteSQLNonQuery("update s_articles_details set minpurchase =0 where isnull( minpurchase )=true;", False)
        MySQLExecuteSQLNonQuery("update s_articles_details set purchaseunit =0 where isnull( purchaseunit )=true;", False)
        MySQLExecuteSQLNonQuery("update s_articles_details set referenceunit =0 where isnull( referenceunit )=true;", False)
        MySQLExecuteSQLNonQuery("update s_articles_details set shippingfree =0 where isnull( shippingfree )=true;", False)
        MySQLExecuteSQLNonQuery("update s_articles_details set shippingtime =0 where isnull( shippingtime )=true;", False)
    End Sub
    ''' <summary>
    ''' Reads the shop version from a connector PHP script over HTTP: first getVersion56.php, then
    ''' getVersion4.php as a fallback. A reply is accepted when it is 1 to 8 characters long after
    ''' trimming. Its digits become SWVersionInteger, scaled to four digits, and the text is kept in
    ''' SWversionString. When both requests fail, the version is set to "4.0.0"/4000 and hints are
    ''' logged.
    ''' </summary>
    Friend Sub Get_SW_Version()
        Dim ConURL As String
        Dim FTPConnectorVerzeichnis As String
        Dim ShopURL As String
        Dim ReadURL As String = ""
        Dim ExceptionMessage As String
        Dim Fehler As Boolean = False

        ' Detection runs only while SWVersionInteger is 4000 or less. The failure value 4000
        ' therefore lets a later call try again.
        If SWVersionInteger > 4000 Then Return 'in Shopware 5 wird die connectors Klasse nicht mehr verwendet

        ShopURL = CStr(FBGetProgrammParameter("Shopadresse", FBProgramParameterType.STRING, "APPPARAMETER", Nothing))
        FTPConnectorVerzeichnis = CStr(FBGetProgrammParameter("FTPCRYPTOFOLDER", FBProgramParameterType.STRING, "APPPARAMETER", Nothing))
        ConURL = ""
        ReadURL = ""

        If Microsoft.VisualBasic.Right(ShopURL, 1) = "/" Then
            ShopURL = VB.Left(ShopURL, VB.Len(ShopURL) - 1)
        End If

        ConURL = ShopURL

        If VB.Right(ConURL, 1) = "/" Then
            ConURL = ConURL & "engine/connectors/synonor/"
        Else
            ConURL = ConURL & "/engine/connectors/synonor/"
        End If


        ' Resulting form: <shop>/engine/connectors/synonor/<FTPCRYPTOFOLDER>/getVersion56.php.
        ConURL = ConURL & FTPConnectorVerzeichnis & "/getVersion56.php"

        Meldung = ""
        ChilkatHTTP_Unlock_and_initialize()

        IsIde()

        ExceptionMessage = ""

        Try
            ' On an exception the body is replaced by "", so the length check below treats it as a
            ' failure.
            ReadURL = ChilKatHTTP.QuickGetStr(ConURL)
        Catch ex As Exception
            Fehler = True
            Meldung = "Ein Fehler ist aufgetreten: " & ex.Message & " beim Versuch die Shopwareversion auszulesen." & vbNewLine

            Meldung = Meldung & ChilKatHTTP.LastErrorText

            Protokoll.WriteEntry(Meldung, e_Level.Keine)
            Protokoll.WriteEntry("Geprüft wurde mit dem Befehl: " & ConURL, e_Level.Keine)

            ReadURL = ""
        End Try

        If IsNothing(ReadURL) Then
            Fehler = True
        Else
            ' Empty replies and replies longer than 8 characters, such as an HTML error page, do
            ' not count as a version string.
            If ReadURL.Trim.Length = 0 Or ReadURL.Trim.Length > 8 Then
                Fehler = True
            End If
        End If

        If Fehler Then
            'Es könnte sein, dass die Shopwareversion 4061 ist. Dort ist die Datei getVersion.php anders abgelegt. Auch das wird hier überprüft

            Fehler = False

            'Datei prüfen, die in dieser Version anders heisst
            ConURL = ShopURL

            If VB.Right(ConURL, 1) = "/" Then
                ConURL = ConURL & "engine/connectors/synonor/"
            Else
                ConURL = ConURL & "/engine/connectors/synonor/"
            End If


            ' The second URL differs from the first only in the script name.
            ConURL = ConURL & FTPConnectorVerzeichnis & "/getVersion4.php"

            Try
                ReadURL = ChilKatHTTP.QuickGetStr(ConURL)
            Catch ex As Exception
                Meldung = "Ein Fehler ist aufgetreten: " & ex.Message & " beim Versuch die Shopwareversion auszulesen." & vbNewLine
                Meldung = Meldung & ChilKatHTTP.LastErrorText
                Protokoll.WriteEntry(Meldung, e_Level.Keine)
                Protokoll.WriteEntry("Geprüft wurde mit dem Befehl: " & ConURL, e_Level.Keine)
                ' Only this second attempt's exception text is kept, and the hints below are
                ' picked from it.
                ExceptionMessage = ex.Message
                ReadURL = ""
            End Try

            If IsNothing(ReadURL) Then
                Fehler = True
            Else
                If ReadURL.Trim.Length = 0 Or ReadURL.Trim.Length > 8 Then
                    Fehler = True
                End If
            End If
        End If

        If Fehler Then
            Fehler = False
            ReadURL = ""
            Meldung = "Kann Versionsstand der Software nicht laden. "

            ' Hints are picked by substring. The connection hint matches only the German-language
            ' framework message.
            If VB.InStr(ExceptionMessage, "404") > 0 Then
                Meldung = Meldung & vbNewLine & "Bitte erst die PHP Scripte hochladen (Einstellungen -> FTP) "
            End If

            If VB.InStr(ExceptionMessage, "Die Verbindung mit dem Remoteserver kann nicht hergestellt werden.") > 0 Then
                Meldung = Meldung & vbNewLine & "Entweder ist die Internetverbindung gestört oder der Webshop HTTP Server ist nicht gestartet."
            End If

            Meldung = Meldung & vbNewLine & ExceptionMessage
            Protokoll.WriteErrorEntry(Meldung)
            Protokoll.WriteErrorEntry(ConURL)

            ' Fallback values. Since 4000 is not above 4000, the early return at the top does not
            ' stop a later retry.
            SWversionString = "4.0.0"
            SWVersionInteger = 4000
            Exit Sub
        End If

        SWversionString = ReadURL

        '3.57.135
        SWversionString = SWversionString.Replace(vbCrLf, "").Trim()

        Try
            ' StripAlpha keeps only the digits, so "5.6.2" becomes 562.
            SWVersionInteger = StripAlpha(SWversionString)

        Catch ex As Exception
            SWVersionInteger = 1000
        End Try

        ' Short numbers are scaled to four digits by the chained checks. Examples: "5" gives 5000,
        ' "4.0" gives 40 and then 4000, "5.6.2" gives 562 and then 5620. Numbers of four or more
        ' digits, such as 357135, stay as they are.
        If SWVersionInteger < 10 Then SWVersionInteger = SWVersionInteger * 1000
        If SWVersionInteger < 100 Then SWVersionInteger = SWVersionInteger * 100
        If SWVersionInteger < 1000 Then SWVersionInteger = SWVersionInteger * 10

        'verhindern einer fehleingabe
        If SWVersionInteger = 1000 Then
            ' 1000, which comes from "1", "1.0" or the exception fallback, is taken as 4000.
            SWVersionInteger = 4000

        End If

        Protokoll.WriteEntry("Get_SW_Version: " & SWVersionInteger.ToString & ", " & SWversionString, e_Level.Keine)

        ' A result of exactly 4000 also logs the URL that was used, to help trace a failed or
        ' implausible detection.
        If SWVersionInteger = 4000 Then
            Protokoll.WriteEntry(ConURL, e_Level.Keine)
        End If

    End Sub
    ''' <summary>
    ''' Removes every non-digit and converts the rest to Integer. An empty digit string or a number
    ''' beyond the Integer range makes CInt throw, and 0 is returned instead. Example: "3.57.135"
    ''' gives 357135.
    ''' </summary>
    Public Function StripAlpha(inputString As String) As Integer

        Try
            StripAlpha = CInt(Regex.Replace(inputString, "[^\d]", String.Empty))
        Catch ex As Exception
            StripAlpha = 0
        End Try

    End Function

    ''' <summary>
    ''' Returns the Shopware supplier id for an article. A non-zero SupplierID is returned as given,
    ''' without checking it. Otherwise the name is resolved through HashSWSupplierID, then a lookup
    ''' in s_articles_supplier, and finally an insert of a new supplier. The return is 0 when the
    ''' name is empty or the insert yields no id.
    ''' </summary>
    Function HashGetSWArticlesSupplierID(SupplierID As Long, Suppliername As String) As Long

        If Not SupplierID = 0 Then
            HashGetSWArticlesSupplierID = SupplierID
            Exit Function
        End If

        ' Without an id and without a name there is nothing to look up or create, so the method
        ' logs and returns 0.
        If StringNOTDBNull(Suppliername, "") = "" Then
            Meldung = "Die supplierID bei diesem Artikel ist nicht gesetzt UND der SUPPLIERNAME (Herstellername) ist leer."
            Protokoll.WriteEntryProcedure(Meldung, e_Level.Keine)
            HashGetSWArticlesSupplierID = 0
            Exit Function
        Else
            ' The cache key is the name as given; the queries take it as a parameter.
            If HashSWSupplierID.ContainsKey(Suppliername) Then
                HashGetSWArticlesSupplierID = HashSWSupplierID.Item(Suppliername)
            Else
                Dim SWSupplierID As Long = 0
                ' The name is passed as a parameter, so quotes in supplier names need no escaping.
                SWSupplierID = MySQLGetLongValue_With_Parameter("Select id from s_articles_supplier where s_articles_supplier.name=@name;", New Hashtable From {{"name", Suppliername}})
                If SWSupplierID = 0 Then
                    'Anlegen des Herstellers

                    Dim Befehl As New MySql.Data.MySqlClient.MySqlCommand("Insert into s_articles_supplier (name,img,link,description) values (@name,'','','');", MySQLVerbindung)
                    Befehl.Parameters.AddWithValue("@name", Suppliername)
                    MySQLExecuteQueryWithParameter(Befehl)
                    SWSupplierID = MYSQL_LastInsertedId

                    ' A zero id is not cached, so the next call for this name tries the lookup and
                    ' insert again.
                    If SWSupplierID <> 0 Then
                        'Hersteller merken
                        HashSWSupplierID.Add(Suppliername, SWSupplierID)
                    End If
                Else
                    HashSWSupplierID.Add(Suppliername, SWSupplierID)
                End If
                HashGetSWArticlesSupplierID = SWSupplierID
            End If
        End If

    End Function

    ''' <summary>
    ''' Resolves a category path such as "Shop|Garten|Pumpen" (separator '|') to the id of its last
    ''' level and creates missing levels on the way. Element 0 is not looked up: the walk starts at
    ''' KatRootID and matches elements from index 1 under the current parent. After any creation it
    ''' refreshes the tree data. The return is the final id, 0 when there is no root, and -1 when a
    ''' level is empty or cannot be created. Positive results are cached in HashKatKomplettTree
    ''' under the full input string.
    ''' </summary>
    Public Function Kat_Anlegen_Aufloesen(KatTreeKomplett As String,
                                          KatTreeTrenner As Char) As Integer

        Dim Katarr() As String
        Dim SQLstr As String = ""
        Dim IDNeueKategorie As Long = 0
        Dim IndexNeueKategorie As Long = 0
        Dim NeueKategorie As Boolean = False
        Dim PositionBiggest As Long = 0
        Dim Kategoriebezeichnung As String = ""
        Dim Level As Integer = 0
        Dim DSKategorien As Data.DataRow
        Dim FullPath As String = ""

        'Testen ob die Kategorie in der HashKatKomplettTree bereits vorhanden ist.
        'Wenn nein, dann wird der Shopware Kategoriebaum durchsucht

        Katarr = KatTreeKomplett.Split(KatTreeTrenner)

        If Katarr.Length = 0 Then
            Meldung = "Kann keine Kategorie zuweisen - der Kategoriebaum ist leer."
            Protokoll.WriteErrorEntry(Meldung)
            Return 0
        End If

        ' The root is the category with a NULL parent. It is looked up once and kept in KatRootID
        ' for later calls.
        If KatRootID = 0 Then
            KatRootID = MySQLGetIDVALUE("Select id from s_categories where isnull(s_categories.parent)=true;")

            If KatRootID = 0 Then
                Meldung = "Kann keine Hauptkategorie im Shopware finden..."
                Protokoll.WriteErrorEntry(Meldung)
                Return 0
            End If
        End If

        ' The cache key is the raw input string, so the same path with different spacing or
        ' separator use is resolved again. A one-element path such as "Shop" returns KatRootID
        ' itself.
        If HashKatKomplettTree.Contains(KatTreeKomplett) Then
            Kat_Anlegen_Aufloesen = HashKatKomplettTree.Item(KatTreeKomplett)

        Else

            'The search starts at the root category
            IndexNeueKategorie = KatRootID
            PositionBiggest = 1
            For Level = 1 To Katarr.Length - 1
                ' An empty or blank level stops the walk with -1 and nothing is cached. Levels
                ' created before it stay in the database.
                If Katarr(Level).ToUpper.Trim.Length = 0 Then
                    Protokoll.WriteErrorEntry("Eine Kategorie ohne Bezeichnung kann nicht geprüft werden. Kompletter Pfad: " & KatTreeKomplett)
                    IndexNeueKategorie = -1
                    Exit For
                End If

                Kategoriebezeichnung = Katarr(Level)

                ' Quotes are doubled for the SQL literal. Kategoriebezeichnung keeps the original
                ' text for the log message.
                Katarr(Level) = Replacestr(Katarr(Level), "'", "''")

                ' Each lookup is scoped to the current parent, so the same name under different
                ' parents gives different categories.
                SQLstr = "Select id from s_categories where description='" & Katarr(Level).ToUpper & "' and parent=" & IndexNeueKategorie & ";"

                'Check every category level for existence
                IDNeueKategorie = MySQLGetIDVALUE(SQLstr)

                If IDNeueKategorie = 0 Then
                    'Category isnt there so it has to be created in Shopware
                    SQLstr = "Select Max(Position) from s_categories where parent=" & IndexNeueKategorie & ";"
                    PositionBiggest = MySQLGetLongVALUE(SQLstr)

                    SQLstr = "Insert into s_categories "
                    SQLstr = SQLstr & " (parent,description,position,s_categories.left,s_categories.right,level,added,changed,template,"
                    ' The column list and the value list below must change together: both add
                    ' noviewselect and showfiltergroups only below version 5200.
                    If SWVersionInteger < 5200 Then SQLstr = SQLstr & "noviewselect,showfiltergroups,"
                    SQLstr = SQLstr & "active,blog,hidefilter,hidetop,mediaID,metakeywords,metadescription,cmsheadline,cmstext) values ( "
                    SQLstr = SQLstr & IndexNeueKategorie.ToString & ", " 'parent
                    SQLstr = SQLstr & "'" & Katarr(Level).ToString & "'," 'description
                    SQLstr = SQLstr & (PositionBiggest + 1).ToString & "," 'new category always on the end of the list.
                    ' left and right start at 0. Below version 4100 the nested-set rebuild after
                    ' the loop fills them in.
                    SQLstr = SQLstr & "0," 'left
                    SQLstr = SQLstr & "0," 'right
                    SQLstr = SQLstr & Level.ToString & "," 'Level in tree
                    SQLstr = SQLstr & "NOW()," 'added
                    SQLstr = SQLstr & "NOW()," 'changed
                    SQLstr = SQLstr & "''," 'template
                    If SWVersionInteger < 5200 Then
                        SQLstr = SQLstr & "0," 'noviewselect
                        SQLstr = SQLstr & "0," 'showfiltergroups
                    End If
                    SQLstr = SQLstr & "1," 'active
                    SQLstr = SQLstr & "0," 'blog
                    SQLstr = SQLstr & "0," 'hidefilter
                    SQLstr = SQLstr & "0," ' hidetop
                    SQLstr = SQLstr & "NULL," 'mediaid
                    SQLstr = SQLstr & "''," 'metakeywords
                    SQLstr = SQLstr & "''," 'metadescription
                    SQLstr = SQLstr & "''," 'cmsheadline
                    SQLstr = SQLstr & "''" 'cmstext
                    SQLstr = SQLstr & ")"

                    MySQLExecuteSQLNonQuery(SQLstr, False)

                    IDNeueKategorie = MYSQL_LastInsertedId

                    If IDNeueKategorie <> 0 Then
                        ' added a new category. The Shopware Tree has to be rebuild
                        Protokoll.WriteEntryProcedure("Neue Kategorie: " & Kategoriebezeichnung & " wurde angelegt.", e_Level.Keine)
                        NeueKategorie = True
                    End If
                End If

                ' A failed insert gives id 0, which ends the walk with -1 so no deeper level gets
                ' a wrong parent.
                If IDNeueKategorie = 0 Then
                    IndexNeueKategorie = -1
                    Exit For
                Else
                    IndexNeueKategorie = IDNeueKategorie
                End If
            Next

            ' Below version 4100 the left/right nested set is rebuilt. From 4100 on, the path
            ' column of every category is recomputed instead, not only the new ones.
            If NeueKategorie Then
                If SWVersionInteger < 4100 Then
                    MySQLRebuild_RightLeft_Tree("s_categories")
                Else
                    SQLstr = "Select ID from s_categories;"

                    MySQLFillDataset("s_categories", mysqldataadapter_scategories, "", SQLstr, "")

                    For Each DSKategorien In MySQLDataset.Tables("s_categories").Rows
                        FullPath = GetFullPathSCATEGORIES_SQL(DSKategorien.Item("ID"))

                        If FullPath.Trim <> "" Then
                            If FullPath.StartsWith(DSKategorien.Item("ID").ToString) Then
                                ' The own id is cut from the front and the root id from the end.
                                ' Example: for a returned value "12/7/3" with KatRootID 3, this
                                ' gives "/7/" and then "|7|". The root itself reduces to "" and is
                                ' skipped.
                                FullPath = Mid(FullPath, DSKategorien.Item("ID").ToString.Length + 1)
                                If FullPath.Length > 0 Then
                                    If FullPath.EndsWith(KatRootID.ToString) Then
                                        FullPath = Left(FullPath, FullPath.Length - Len(KatRootID.ToString))
                                    End If

                                    If Not FullPath.EndsWith("/") Then FullPath = FullPath & "/"
                                    FullPath = FullPath.Replace("/", "|")
                                    SQLstr = "Update s_categories set path = '" & FullPath & "' where " _
                                    & "s_categories.id=" & DSKategorien.Item("ID").ToString & ";"

                                    MySQLExecuteSQLNonQuery(SQLstr, False)
                                End If
                            End If
                        End If
                    Next
                End If
            End If

            If IndexNeueKategorie > 0 Then
                Try
                    ' Only positive results are cached. An exception from Add, such as an existing
                    ' key, is ignored.
                    HashKatKomplettTree.Add(KatTreeKomplett, IndexNeueKategorie)
                Catch ex As Exception

                End Try
            End If

            Kat_Anlegen_Aufloesen = IndexNeueKategorie
        End If

    End Function
    ''' <summary>
    ''' Rebuilds the left/right numbering of a parent-linked table by calling
    ''' MySQLRebuild_RightLeft_Tree_Rekursiv once for each row with a NULL parent, starting at 1.
    ''' The table name is placed into the SQL text as it is, so it must be a plain table name.
    ''' </summary>
    Public Function MySQLRebuild_RightLeft_Tree(Tabellenname As String) As Boolean

        Dim RootIDArr As ArrayList
        Dim Rootindex As Integer

        RootIDArr = MySQLFetchArray("Select id from " & Tabellenname & " where isnull(parent);", "ID")

        ' Each root starts its own numbering at 1.
        For Each Rootindex In RootIDArr
            MySQLRebuild_RightLeft_Tree_Rekursiv(Tabellenname, Rootindex, 1)
        Next

    End Function


End Module
