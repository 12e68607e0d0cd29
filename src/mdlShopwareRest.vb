''' <summary>
''' Talks to a Shopware shop through its REST API and through resize scripts on the shop server,
''' using the module's shared Chilkat HTTP, REST and JSON objects, and caches per-album thumbnail
''' settings read from the shop's MySQL database. The cache and version requests follow one
''' sequence: read the shop address, password and auth mode from program parameters; prime the HTTP
''' object, retrying up to ten times; wait on the ChilkatHTTP_Execute busy flag; send; then check
''' LastMethodSuccess and the JSON reply, logging failures through Protokoll.
''' Shopware5_APIGetVersion_HTTP stores the version as text and as a scaled integer. Thumbnail
''' generation picks one of three strategies by comparing a version on that same scale with 5000 and
''' 5100. The album lookups fill module-level Hashtables on first use and never refresh them.
''' </summary>
Module mdlShopwareRest
    ''' <summary>
    ''' Cache areas for Shopware5_APICacheleeren_HTTP. Only ALLES and HTTP map to an endpoint there,
    ''' so TEMPLATES leads to no request.
    ''' </summary>
    Public Enum ShopwareCacheBereich
        ALLES
        TEMPLATES
        HTTP
    End Enum
    ''' <summary>
    ''' Only LÖSCHEN makes Shopware5_APICacheleeren_HTTP send a request. ABFRAGEN returns "" without
    ''' contacting the shop.
    ''' </summary>
    Public Enum ShopwareCacheAktionen
        ABFRAGEN
        LÖSCHEN
    End Enum

#Region "Thumbnailgenerierung"
    ''' <summary>
    ''' Inputs for ShopwareGenerateThumbnail. ShopwareVersion uses the same scale as
    ''' SWVersionInteger, and Dateiextension is compared with "png" in lower case without a dot.
    ''' MediaID, FTPRootfolder and Bildpfad_in_s_media matter only in the branch for 5100 and up.
    ''' </summary>
    Public Structure ShopwareThumbnailStruct
        Public ShopwareVersion As Integer
        Public FTPRootfolder As String
        Public Bildpfad_in_s_media As String
        Public MediaID As Long
        Public ArtNr As String
        Public AlbumId As Long
        Public Dateiname_mit_Endung As String
        Public Dateiextension As String

    End Structure
    Public ShopwareThumbnail As mdlShopwareRest.ShopwareThumbnailStruct
    ''' <summary>
    ''' Caches keyed by album id (Long) for the life of the process: create_thumbnails as a Boolean
    ''' and thumbnail_size as the raw string. Entries are never removed, so later database changes
    ''' are not seen by these lookups.
    ''' </summary>
    Public ShopwareHashThumbnailCreate As New Hashtable()
    Public ShopwareHashThumbnailsize As New Hashtable()
#End Region
    ''' <summary>
    ''' Account name used for HTTP Login and REST basic auth. The SQL in Shopware5_GetAPIPassword
    ''' repeats the same name as a literal, so both must change together.
    ''' </summary>
    Public Const ShopwareAPIUser As String = "AllerexAPI"
    ''' <summary>
    ''' Set by Shopware5_GetAPIPassword to the s_core_auth id. It stays 0 when no such user was
    ''' found or no lookup has run yet.
    ''' </summary>
    Public ShopwareAPIUserID As Long = 0
    ''' <summary>
    ''' Normalised version set by Shopware5_APIGetVersion_HTTP, e.g. 5000 for a bare "5". It is 4000
    ''' after a failed query and 0 before the first call.
    ''' </summary>
    Public SWVersionInteger As Integer = 0
    ''' <summary>
    ''' Raw version text from the shop, or "!4.0.0" when the query failed; the leading "!" marks
    ''' that failure.
    ''' </summary>
    Public SWversionString As String = "0"
    ''' <summary>
    ''' Filled by Shopware5_GetAPIPassword only after a successful lookup. While it is empty, each
    ''' call to that function queries the database again.
    ''' </summary>
    Public ShopwareAPIPassword As String = "" 'Shopware 5
    Public ShopwareAPIUrl As String = ""
    ''' <summary>
    ''' Maps an album id to the first s_media_album_settings row; filled by
    ''' ShopwareHashGetThumbnailsetting.
    ''' </summary>
    Public ShopwareHashThumbnailSetting As New Hashtable()
    Public REST_EXECUTE As Boolean = False
    ''' <summary>
    ''' Sends a DELETE to api/caches (ALLES) or api/caches/http (HTTP). It returns "" on success, or
    ''' "!" after logging the failure. Any other action/area combination also returns "" without
    ''' sending a request, so the return value cannot tell a skipped call from a successful one.
    ''' </summary>
    Public Function Shopware5_APICacheleeren_HTTP(ByVal Aktion As ShopwareCacheAktionen, ByVal Bereich As ShopwareCacheBereich) As String
        Dim instring As String
        Dim ShopAdresse As String = mdlFBDatenbank.FBHashGetProgrammParameter("SHOPADRESSE", FBProgramParameterType.STRING).ToString
        Dim APIPassword As String = mdlFBDatenbank.FBHashGetProgrammParameter("APIPAssword", FBProgramParameterType.PASSWORD)
        Dim USEDIGESTAuth As Boolean = mdlFBDatenbank.FBHashGetProgrammParameter("USEDIGESTAUTH", FBProgramParameterType.BOOLEAN)
        Dim getstring As String
        Dim i As Integer
        Dim resentcounter As Integer = 0
        ' Adds one "/" unless the address already ends in "/" or "\". An address ending in a
        ' backslash keeps it, and the endpoint path is appended directly after it.
        If ShopAdresse.EndsWith("/") = False And ShopAdresse.EndsWith("\") = False Then
            ShopAdresse = ShopAdresse + "/"
        End If
        ' Logged at level 10, like the success entry further down.
        Protokoll.WriteEntry("Shopware5_APICacheleeren_HTTP wurde aufgerufen.", 10)
        Select Case Aktion
            Case ShopwareCacheAktionen.LÖSCHEN
                Select Case Bereich
                    Case ShopwareCacheBereich.ALLES
                        ShopAdresse = ShopAdresse + "api/caches"
                    Case ShopwareCacheBereich.HTTP
                        ShopAdresse = ShopAdresse + "api/caches/http"
                    Case Else
                        ShopAdresse = ""
                End Select
            Case Else
                ShopAdresse = ""
        End Select
        If ShopAdresse = "" Then GoTo skipcacheleeren
' Retry target. The HTTP object is unlocked, initialised and stripped of headers on every pass.
beginnconnection:
        mdlChilkat.ChilkatGLOB_Unlock_and_initialize()
        mdlChilkat.ChilkatHTTP_Unlock_and_initialize()
        mdlChilkat.ChilKatHTTP.ClearHeaders()
        mdlChilkat.ChilKatHTTP.Password = APIPassword
        mdlChilkat.ChilKatHTTP.Login = ShopwareAPIUser
        ' Login was set to the constant just above, so this repeats only if reading Login back
        ' gives an empty string. The module's unlock flag is reset before each retry, and after
        ' ten retries execution carries on regardless.
        If mdlChilkat.ChilKatHTTP.Login = "" And resentcounter < 10 Then
            resentcounter += 1
            ChilKatHTTP_Unlocked = False
            Protokoll.WriteEntryProcedure("Ein Problem bei Chilkathttp ist aufgetreten - die Aktion wird zum: " & resentcounter.ToString & ". mal wiederholt.", 999)

            GoTo beginnconnection
        End If

        ' USEDIGESTAUTH enables exactly one of digest or basic auth on the shared HTTP object.
        If USEDIGESTAuth = True Then
            mdlChilkat.ChilKatHTTP.BasicAuth = False
            mdlChilkat.ChilKatHTTP.DigestAuth = True
        Else
            mdlChilkat.ChilKatHTTP.BasicAuth = True
            mdlChilkat.ChilKatHTTP.DigestAuth = False
        End If


        ' Waits for another caller to clear ChilkatHTTP_Execute, sleeping 0, 1, 2 … 499 ms in
        ' turn. The longest total wait is 0+1+…+499 = 124,750 ms, about 125 s. When the wait runs
        ' out, the flag is taken anyway.
        For i = 0 To 499
            If ChilkatHTTP_Execute = False Then
                Exit For
            End If
            Threading.Thread.Sleep(i)
        Next
        ' The flag is held only around the single request and is released before any result check.
        ChilkatHTTP_Execute = True
        ' QuickDeleteStr sends an HTTP DELETE and returns the response body as text.
        getstring = mdlChilkat.ChilKatHTTP.QuickDeleteStr(ShopAdresse)
        ChilkatHTTP_Execute = False
        ' LastMethodSuccess covers the request itself; the body is checked separately below.
        If mdlChilkat.ChilKatHTTP.LastMethodSuccess = False Then
            instring = "22010: Fehler beim Versuch den Shopcache zu leeren (HTTPResponse): " & vbCrLf
            instring = instring & "Shopadresse: " & ShopAdresse & vbCrLf
            instring = instring & "Response: " & vbCrLf
            instring = instring & mdlChilkat.ChilKatHTTP.LastErrorText
            GoTo INSTRING_BEARBEITEN
        End If
        Protokoll.WriteEntry("22020: Der Befehl zum Löschen des Shopcache wurde korrekt übertragen.", 10)
        ' The call counts as successful only if the body parses as JSON and its "success" member
        ' is true. Load replaces whatever the shared ChilkatJSON object held before.
        If mdlChilkat.ChilkatJSON.Load(getstring) = False Then
            instring = "22030 !Es ist ein Fehler aufgetreten den Shopware Cache zu leeren. Beim Versuch den Antwortstring aufzudrüseln. (Load)" & vbCrLf
            instring = instring & "Get String Antwort: " & getstring & vbCrLf
            instring = instring & mdlChilkat.ChilkatJSON.LastErrorText
            GoTo INSTRING_BEARBEITEN
        Else
            If mdlChilkat.ChilkatJSON.BoolOf("success") = False Then
                instring = "Es gab einen Fehler beim Versuch den Shopcache zu leeren. (Die Antwort des Shops war false, JSON Antwort=false)" & vbCrLf
                instring = instring & "Shopadresse: " & ShopAdresse & vbCrLf
                instring = instring & "Get String Antwort: " & getstring & vbCrLf
                instring = instring & mdlChilkat.ChilkatJSON.LastErrorText
                GoTo INSTRING_BEARBEITEN
            End If
        End If
' The success path and the skip path both end at this Return "", before the error label.
skipcacheleeren:
        Return ""

INSTRING_BEARBEITEN:
        If IsNothing(Protokoll) = False Then
            Protokoll.WriteErrorEntry(instring)
        End If
        ' "!" is the only failure signal to callers; the details go to the error log.
        Return "!"
    End Function
    ''' <summary>
    ''' Queries api/Version and returns the version text, also setting SWversionString and
    ''' SWVersionInteger. On any failure both fields get the defaults "!4.0.0" and 4000, so callers
    ''' always receive a usable number and can detect failure by the leading "!".
    ''' </summary>
    Public Function Shopware5_APIGetVersion_HTTP() As String
        Dim instring As String
        Dim ShopAdresse As String = mdlFBDatenbank.FBHashGetProgrammParameter("SHOPADRESSE", FBProgramParameterType.STRING).ToString
        Dim APIPassword As String = mdlFBDatenbank.FBHashGetProgrammParameter("APIPassword", mdlFBDatenbank.FBProgramParameterType.PASSWORD)
        Dim USEDIGESTAuth As Boolean = mdlFBDatenbank.FBGetProgrammParameter("USEDIGESTAUTH", mdlFBDatenbank.FBProgramParameterType.BOOLEAN, "APPPARAMETER", Nothing)

        Dim ISIDE As Boolean = mdlAllgemein.IsIde
        Dim getstring As String
        Dim i As Integer
        Dim resentcounter As Integer = 0
        If ShopAdresse.EndsWith("/") = False And ShopAdresse.EndsWith("\") = False Then
            ShopAdresse = ShopAdresse + "/"
        End If

        ' Only the password length is logged, never the password. More than 10 characters counts
        ' as plausible, 1 to 10 as unusually short.
        instring = "Shopware5_APIVersion_HTTP wurde aufgerufen." & vbCrLf
        instring = instring & "Shopadresse: " & ShopAdresse & vbCrLf
        If APIPassword = "" Then
            instring = instring & "Es ist KEIN API Kennwort hinterlegt - das kann so nicht funktionieren."
        ElseIf APIPassword.Length > 10 Then
            instring = instring & "Es ist ein APIKennwort hinterlegt. Länge: " & APIPassword.Length.ToString & " Zeichen."
        Else
            instring = instring & "Das ShopwareAPIKennwort ist ungewöhnlich kurz."
        End If
        Protokoll.WriteEntry(instring, 10)
beginnconnection:
        mdlChilkat.ChilkatGLOB_Unlock_and_initialize()
        mdlChilkat.ChilkatHTTP_Unlock_and_initialize()
        mdlChilkat.ChilKatHTTP.ClearHeaders()
        mdlChilkat.ChilKatHTTP.Password = APIPassword
        mdlChilkat.ChilKatHTTP.Login = ShopwareAPIUser
        If mdlChilkat.ChilKatHTTP.Login = "" And resentcounter < 10 Then
            resentcounter += 1
            ChilKatHTTP_Unlocked = False
            Protokoll.WriteEntryProcedure("Ein Problem bei Chilkathttp ist aufgetreten - die Aktion wird zum: " & resentcounter.ToString & ". mal wiederholt.", 999)

            GoTo beginnconnection
        End If
        If USEDIGESTAuth = True Then
            mdlChilkat.ChilKatHTTP.BasicAuth = False
            mdlChilkat.ChilKatHTTP.DigestAuth = True
        Else
            mdlChilkat.ChilKatHTTP.BasicAuth = True
            mdlChilkat.ChilKatHTTP.DigestAuth = False
        End If

        For i = 0 To 499
            If ChilkatHTTP_Execute = False Then
                Exit For
            End If
            Threading.Thread.Sleep(i)
        Next
        ChilkatHTTP_Execute = True
        ' The endpoint "api/Version" is appended to the normalised address.
        getstring = mdlChilkat.ChilKatHTTP.QuickGetStr(ShopAdresse & "api/Version")
        ChilkatHTTP_Execute = False
        If mdlChilkat.ChilKatHTTP.LastMethodSuccess = False Then
            instring = "21010: Fehler beim Einlesen der Shopwareversion (HTTPResponse): " & vbCrLf
            instring = instring & "Shopadresse: " & ShopAdresse & "api/Version" & vbCrLf
            instring = instring & "Response: " & vbCrLf
            instring = instring & mdlChilkat.ChilKatHTTP.LastErrorText
            GoTo INSTRING_BEARBEITEN
        End If
        ' A failed request is ruled out by this point; only the body can still fail.
        Protokoll.WriteEntry("21020: Der Befehl zum Abfragen der Shopwareversion wurde korrekt übertragen.", 10)
        If mdlChilkat.ChilkatJSON.Load(getstring) = False Then
            instring = "21030 !Es ist ein Fehler aufgetreten die Shopwareversion einzulesen. Beim Versuch den Antwortstring aufzudrüseln. (Load)" & vbCrLf
            instring = instring & "Shopadresse: " & ShopAdresse & "api/Version" & vbCrLf
            instring = instring & "Get String Antwort: " & getstring & vbCrLf
            instring = instring & mdlChilkat.ChilkatJSON.LastErrorText
            GoTo INSTRING_BEARBEITEN
        Else
            ' StringOf returns Nothing when data.version is absent. That case builds an error text
            ' and reaches INSTRING_BEARBEITEN through the GoTo after this If.
            SWversionString = mdlChilkat.ChilkatJSON.StringOf("data.version")
            If IsNothing(SWversionString) = True Then
                instring = "Ein Fehler ist aufgetreten beim Versuch die Version des Shops auszulesen: (StringOf)" & vbCrLf
                instring = instring & "Shopadresse: " & ShopAdresse & "api/Version" & vbCrLf
                instring = instring & "Get String Antwort: " & getstring & vbCrLf
                instring = instring & mdlChilkat.ChilkatJSON.LastErrorText
            Else
                Try
                    ' If StripAlpha throws, 1000 is used instead; the steps below turn it into
                    ' 4000.
                    SWVersionInteger = StripAlpha(SWversionString)
                Catch ex As Exception
                    SWVersionInteger = 1000
                End Try
                ' Scales the number to at least four digits. The checks run in sequence, so a
                ' value already scaled is not scaled again. Examples: 5 -> 5000, 57 -> 5700, 572
                ' -> 5720, 5718 unchanged, 1 -> 1000 -> 4000, 0 stays 0.
                If SWVersionInteger < 10 Then
                    SWVersionInteger = SWVersionInteger * 1000
                End If
                If SWVersionInteger < 100 Then
                    SWVersionInteger = SWVersionInteger * 100
                End If
                If SWVersionInteger < 1000 Then
                    SWVersionInteger = SWVersionInteger * 10
                End If
                ' 1000 serves as the fallback marker and is mapped to 4000. A genuine result of 1
                ' or 1000 is therefore reported as 4000 too.
                If SWVersionInteger = 1000 Then
                    SWVersionInteger = 4000
                End If
                ' The success path returns the raw text, not the integer.
                Return SWversionString
            End If
            GoTo INSTRING_BEARBEITEN
        End If
INSTRING_BEARBEITEN:
        If IsNothing(Protokoll) = False Then
            Protokoll.WriteErrorEntry(instring)
        End If
        ' Failure defaults. The "!" prefix is the only sign to callers that the version did not
        ' come from the shop.
        SWversionString = "!4.0.0"
        SWVersionInteger = 4000
        Return SWversionString
    End Function
    ''' <summary>
    ''' Returns either the API key of the user AllerexAPI or a message ending in "!!!"; callers can
    ''' tell them apart only by that suffix. It also sets ShopwareAPIUserID.
    ''' </summary>
    Public Function Shopware5_GetAPIPassword() As String
        Dim SQLSTRING As String
        Dim APIKey As String
        ' Once a lookup has succeeded, the cached key is returned with no query. ShopwareAPIUserID
        ' then keeps the value from that earlier call.
        If ShopwareAPIPassword <> "" Then
            Return ShopwareAPIPassword
        End If
        ' An error on the key query becomes an empty key. The branches below then report either a
        ' missing user or a missing key, depending on the id.
        SQLSTRING = "Select apiKey from s_core_auth where s_core_auth.username='AllerexAPI';"
        Try
            APIKey = mdlMySQLDatenbank.MySQLGetStringVALUE(SQLSTRING)
        Catch ex As Exception
            APIKey = ""
        End Try

        SQLSTRING = "Select id from s_core_auth where s_core_auth.username='AllerexAPI';"
        ShopwareAPIUserID = mdlMySQLDatenbank.MySQLGetLongVALUE(SQLSTRING)
        ' The id separates the two failure texts: id 0 means the user is missing, any other id
        ' means the user exists without a key.
        If APIKey = "" Then
            If ShopwareAPIUserID = 0 Then
                APIKey = "KEIN Benutzer: 'AllerexAPI' in der Shopware Datenbank vorhanden!!!"
            Else
                APIKey = "Benutzer: 'AllerexAPI' vorhanden - der hat aber keinen API Schlüssel hinterlegt!!!"
            End If
            Protokoll.WriteErrorEntry(APIKey)
        Else
            ' Only an encrypted form of the key is written to the log.
            Protokoll.WriteEntryProcedure("Der API Key zum Shopware Benutzer: AllerexAPI wurde in der Shopware Datenbank gefunden:" & mdlVerschlüsselung.Text_Verschluesseln("ENCRYPTION_KEY_PLACEHOLDER", APIKey), 999)
            SQLSTRING = "Select active from s_core_auth where s_core_auth.username='AllerexAPI';"
            ' An inactive user (active = 0) replaces the key with an error text. The key is then
            ' not cached, and the caller gets a message ending in "!!!".
            If mdlMySQLDatenbank.MySQLGetLongVALUE(SQLSTRING) = 0 Then
                APIKey = "API Benutzer: 'AllerexAPI' vorhanden - der ist aber inaktiv!!!"
            End If
            ' The "!!!" suffix is the success test: only a real key is stored in
            ' ShopwareAPIPassword.
            If APIKey.EndsWith("!!!") = False Then
                Protokoll.WriteEntry("API Schlüssel: " & mdlVerschlüsselung.Text_Verschluesseln("ENCRYPTION_KEY_PLACEHOLDER", APIKey), 999)
                ShopwareAPIPassword = APIKey
            Else
                Protokoll.WriteErrorEntry("API Schlüssel Fehler: " & APIKey)
            End If
        End If
        Return APIKey
    End Function
    ''' <summary>
    ''' Stellt eine neue Verbindung zum Shop auf, um zu schauen, ob die API aktiv ist
    ''' </summary>
    Public Function Shopware5_APIConnect() As Boolean
        ' Always uses basic auth on port 443 with TLS, whatever USEDIGESTAUTH says. It only
        ' prepares the shared ChilkatRest object, returning True as soon as Connect succeeds and
        ' False after logging otherwise.
        Dim COMMENT As String
        Dim ShopAdresse As String = mdlFBDatenbank.FBHashGetProgrammParameter("SHOPADRESSE", FBProgramParameterType.STRING).ToString
        Dim UseTls As Boolean = True
        Dim port As Integer = 443
        Dim Domain As String
        Dim bAutoReconnect As Boolean = True
        Dim bSuccess As Boolean
        Dim apipasswort As String
        mdlChilkat.ChilkatGLOB_Unlock_and_initialize()

        apipasswort = mdlFBDatenbank.FBHashGetProgrammParameter("APIPassword", FBProgramParameterType.PASSWORD)

        ' Clears credentials left on the shared REST object before new ones are set. A failure
        ' here aborts before any connection attempt.
        bSuccess = mdlChilkat.ChilkatRest.ClearAuth()
        If bSuccess <> True Then
            COMMENT = "Shopware5_APIConnect: Es ist ein Fehler augetreten beim Versuch die Authentifizierungsdaten für die RestAPI zu löschen.(ClearAuthBasic)" + vbCrLf
            COMMENT = COMMENT + mdlChilkat.ChilkatRest.LastErrorText
            GoTo COMMENT_BEARBEITEN
        End If

        bSuccess = mdlChilkat.ChilkatRest.SetAuthBasic(ShopwareAPIUser, apipasswort)
        If bSuccess <> True Then
            COMMENT = "Shopware5_APIConnect: Es ist ein Fehler beim Versuch die Zugangsdaten für die RestAPI zu senden aufgetreten.(SetAuthBasic)" + vbCrLf
            COMMENT = COMMENT + mdlChilkat.ChilkatRest.LastErrorText
            GoTo COMMENT_BEARBEITEN
        End If
        ' Connect takes a host name, so only the domain part of SHOPADRESSE is used; any path in
        ' the address plays no part in this connection.
        Domain = ExtractDomainfromURL(ShopAdresse)

        ' bAutoReconnect lets the REST object reconnect by itself on later calls.
        bSuccess = mdlChilkat.ChilkatRest.Connect(Domain, port, UseTls, bAutoReconnect)
        If bSuccess = False Then
            COMMENT = "Shopware5_APIConnect: Es ist ein Fehler beim Versuch eine API Verbindung zum Shop herzustellen aufgetreten.(Connect)" + vbCrLf
            COMMENT = COMMENT + "Shopadresse: " & ShopAdresse & vbCrLf
            COMMENT = COMMENT + "Port: " & port.ToString & " - TLS Verbindung: True" & vbCrLf
            COMMENT = COMMENT + "Connectmeldung: " & bSuccess & vbCrLf
            COMMENT = COMMENT + mdlChilkat.ChilkatRest.LastErrorText
            GoTo COMMENT_BEARBEITEN
        Else
            Return True
        End If
COMMENT_BEARBEITEN:
        Protokoll.WriteErrorEntry("Shopware5_APIConnect: " + COMMENT)
        Return False
    End Function
#Region "Thumbnailerstellung"
    ''' <summary>
    ''' Asks the shop to build thumbnail files for one image and returns False if any request threw
    ''' or returned an unexpected body. The strategy depends on SWThumbnail.ShopwareVersion: below
    ''' 5000, one resize-script call per size; 5000 to 5099, one call carrying all sizes; 5100 and
    ''' up, a shop endpoint driven by the media and album ids. The three Ifs cover ranges that do
    ''' not overlap, so exactly one of them runs.
    ''' </summary>
    Public Function ShopwareGenerateThumbnail(ByVal SWThumbnail As ShopwareThumbnailStruct) As Boolean
        Dim s_media_album_settingDatarow As DataRow
        Dim highden As Boolean = False
        Dim hatfehler As Boolean = False
        Dim phpString As String = ""
        Dim GetString As String = ""
        Dim instring As String = ""
        Dim delimitedstrings() As String = Nothing
        Dim thumbcount As Integer = 0
        Dim thumbnail_size As String = ""
        Dim Höhe_string As String = ""
        Dim Breite_string As String = ""
        Dim thumbnailquality As Integer = 100
        Dim thumbnailqualityhd As Integer = 100
        Dim phpstringOriginal As String = ""
        Dim i As Integer
        Dim resentcounter As Integer = 0
        ' Same program parameter as the API password used by the other request functions.
        Dim ENXKey As String = mdlFBDatenbank.FBHashGetProgrammParameter("APIPAssword", mdlFBDatenbank.FBProgramParameterType.PASSWORD)
        Dim USEDIGESTAuth As Boolean = mdlFBDatenbank.FBHashGetProgrammParameter("USEDIGESTAUTH", mdlFBDatenbank.FBProgramParameterType.BOOLEAN)
beginconnection:
        mdlChilkat.ChilkatHTTP_Unlock_and_initialize()
        mdlChilkat.ChilKatHTTP.ClearHeaders()
        mdlChilkat.ChilKatHTTP.Password = ENXKey
        mdlChilkat.ChilKatHTTP.Login = ShopwareAPIUser
        ' Same retry as in the other request functions, up to ten passes.
        If mdlChilkat.ChilKatHTTP.Login = "" And resentcounter < 10 Then
            resentcounter += 1
            mdlChilkat.ChilKatHTTP_Unlocked = False
            Protokoll.WriteEntryProcedure("Ein Problem bei Chilkathttp ist aufgetreten - die Aktion wird zum: " & resentcounter.ToString & ". mal wiederholt.", 999)
            GoTo beginconnection
        End If
        If USEDIGESTAuth = True Then
            mdlChilkat.ChilKatHTTP.BasicAuth = False
            mdlChilkat.ChilKatHTTP.DigestAuth = True
        Else
            mdlChilkat.ChilKatHTTP.BasicAuth = True
            mdlChilkat.ChilKatHTTP.DigestAuth = False
        End If

        ' Branch below 5000. The sizes come from ShopwareHashGetThumbnailSize.
        If SWThumbnail.ShopwareVersion < 5000 Then
            'Versuche das Thumbnailsize Feld neu zu  berechnen.

            instring = ShopwareHashGetThumbnailSize(SWThumbnail.AlbumId)

            ' 140x140 is always included: "200x200" becomes "200x200;140x140", and an empty
            ' setting becomes "140x140".
            If InStr(instring, "140x140") = 0 Then
                If instring.Length > 0 Then
                    instring += ";140x140"
                Else
                    instring += "140x140"
                End If
            End If

            ' Each entry has the form "WxH". For "200x300", InStr finds "x" at 4, so width =
            ' Left(...,3) = "200" and height = Mid(...,5) = "300". An entry without "x", such as
            ' "" after a trailing ";", makes Left get length -1 and throw, so width falls back to
            ' "100". Mid from position 1 then returns the whole entry as the height.
            delimitedstrings = instring.Split(";")
            For thumbcount = 0 To delimitedstrings.Length - 1
                Try
                    Breite_string = Strings.Left(delimitedstrings(thumbcount), InStr(delimitedstrings(thumbcount), "x") - 1)
                Catch ex As Exception
                    Meldung = "Kann Thumbnailbreite nicht ermitteln: " & delimitedstrings(thumbcount).ToString
                    Protokoll.WriteErrorEntry(Meldung)
                    Breite_string = "100"
                End Try
                Try
                    Höhe_string = Strings.Mid(delimitedstrings(thumbcount), InStr(delimitedstrings(thumbcount), "x") + 1)
                Catch ex As Exception
                    Meldung = "Kann ThumbnailHöhe nicht ermitteln: " & delimitedstrings(thumbcount).ToString
                    Protokoll.WriteErrorEntry(Meldung)
                    Höhe_string = "100"
                End Try
                ' For png sources an extra call asks the script for a jpg variant of the same
                ' size, before the regular call below. Its reply must be exactly "success".
                If SWThumbnail.Dateiextension = "png" Then

                    phpString = FBHashGetProgrammParameter("Shopadresse", FBProgramParameterType.STRING)
                    If Strings.Right(phpString, 1) = "/" Then
                        phpString = phpString + "engine/connectors/synonor/"
                    Else
                        phpString = phpString + "/engine/connectors/synonor/"
                    End If
                    phpString = phpString + FBHashGetProgrammParameter("FTPCRYPTOFOLDER", FBProgramParameterType.STRING)
                    phpString = phpString & "/resizesingleimage4.php?filename=" & SWThumbnail.Dateiname_mit_Endung
                    phpString = phpString & "&subfolder="
                    phpString = phpString & "&w=" & Breite_string & "&h=" & Höhe_string
                    phpString = phpString & "&destext=jpg"
                    phpString = phpString & "&format=jpeg"
                    mdlAllgemein.Protokoll.WriteEntry("ResizeSingleImage4 PHP Script gestartet: " & phpString, 999)
                    GetString = ""
                    Try
                        GetString = mdlChilkat.ChilKatHTTP.QuickGetStr(phpString)
                    Catch ex As Exception
                        ' An exception only sets hatfehler and is not logged here. The success
                        ' test below is then skipped because hatfehler is already true.
                        hatfehler = True
                    End Try
                    If IsNothing(GetString) Then
                        hatfehler = True
                        Meldung = "Fehler beim Erstellen der Thumbnail Bilder im Shop (" & SWThumbnail.ArtNr & "): "
                        Meldung = Meldung + vbCrLf + phpString
                        mdlAllgemein.Protokoll.WriteErrorEntry(Meldung)
                        GetString = ""
                    End If
                    ' hatfehler is never reset. After the first failure, later replies are no
                    ' longer checked by this test; only Nothing replies are still reported.
                    If GetString <> "success" And hatfehler = False Then
                        hatfehler = True
                        Meldung = ": Fehler beim Erstellen der Thumbnail Bilder im Shop (" & SWThumbnail.ArtNr & "): " & GetString
                        Meldung = Meldung + vbCrLf + phpString
                        mdlAllgemein.Protokoll.WriteErrorEntry(Meldung)
                    End If


                End If
                ' Regular call made for every source type, producing a thumbnail with the source's
                ' own extension.
                phpString = FBHashGetProgrammParameter("Shopadresse", FBProgramParameterType.STRING)
                If Strings.Right(phpString, 1) = "/" Then
                    phpString = phpString + "engine/connectors/synonor/"
                Else
                    phpString = phpString + "/engine/connectors/synonor/"
                End If
                phpString = phpString + FBHashGetProgrammParameter("FTPCRYPTOFOLDER", FBProgramParameterType.STRING)
                phpString = phpString & "/resizesingleimage4.php?filename=" & SWThumbnail.Dateiname_mit_Endung
                phpString = phpString & "&subfolder="
                phpString = phpString & "&w=" & Breite_string & "&h=" & Höhe_string
                phpString = phpString & "&destext=" & SWThumbnail.Dateiextension
                mdlAllgemein.Protokoll.WriteEntry("ResizeSingleImage4 PHP Script gestartet: " & phpString, 999)
                GetString = ""
                Try
                    GetString = mdlChilkat.ChilKatHTTP.QuickGetStr(phpString)
                Catch ex As Exception
                    hatfehler = True
                End Try
                If IsNothing(GetString) Then
                    hatfehler = True
                    Meldung = "Fehler beim Erstellen der Thumbnail Bilder im Shop (" & SWThumbnail.ArtNr & "): "
                    Meldung = Meldung + vbCrLf + phpString
                    mdlAllgemein.Protokoll.WriteErrorEntry(Meldung)
                    GetString = ""
                End If
                ' This reply only has to end with "success", ignoring case, unlike the exact match
                ' required in the png call.
                If GetString.ToLower.EndsWith("success") = False And hatfehler = False Then
                    hatfehler = True
                    Meldung = ": Fehler beim Erstellen der Thumbnail Bilder im Shop(" & SWThumbnail.ArtNr & ") : " & GetString
                    Meldung = Meldung + vbCrLf + phpString
                    mdlAllgemein.Protokoll.WriteErrorEntry(Meldung)
                End If

            Next

        End If
        ' Branch 5000 to 5099. The album settings row supplies sizes, quality and the high-DPI
        ' options.
        If SWThumbnail.ShopwareVersion >= 5000 And SWThumbnail.ShopwareVersion < 5100 Then
            ' This branch reads the settings row directly; it relies on a row existing for the
            ' album.
            s_media_album_settingDatarow = ShopwareHashGetThumbnailsetting(SWThumbnail.AlbumId)
            'Versuche das Thumbnailsize Feld neu zu  berechnen.
            thumbnail_size = s_media_album_settingDatarow("thumbnail_size")
            If InStr(thumbnail_size, "140x140") = 0 Then
                If thumbnail_size.Length > 0 Then
                    thumbnail_size += ";140x140"
                Else
                    thumbnail_size += "140x140"
                End If
            End If
            If thumbnail_size = "" And SWThumbnail.AlbumId = -1 Then
                'Fehlersituation!!!
                Meldung = "Da stimmt was nicht - die Thumbnailgrößen können nicht abgefragt werden."
                mdlAllgemein.Protokoll.WriteErrorEntry(Meldung)
            End If
            delimitedstrings = thumbnail_size.Split(";")
            If thumbnail_size.Length > 0 Then
                phpString = FBHashGetProgrammParameter("Shopadresse", FBProgramParameterType.STRING)
                If Strings.Right(phpString, 1) = "/" Then
                    phpString = phpString + "engine/connectors/synonor/"
                Else
                    phpString = phpString + "/engine/connectors/synonor/"
                End If
                phpString = phpString + FBHashGetProgrammParameter("FTPCRYPTOFOLDER", FBProgramParameterType.STRING)
                ' One call carries all sizes: the first as w/h, later ones as w1/h1, w2/h2 and so
                ' on. For "200x200;600x600;140x140" the query gets
                ' &w=200&h=200&w1=600&h1=600&w2=140&h2=140.
                phpString = phpString & "/resizeimage501.php?filename=" & SWThumbnail.Dateiname_mit_Endung
                phpString = phpString & "&subfolder="
                ' maxdiag=1 is added whenever the log level is above 0.
                If mdlAllgemein.Protokoll_Protokollierstufe > 0 Then
                    phpString = phpString & "&maxdiag=1"
                End If

                thumbcount = 0
                For i = 0 To delimitedstrings.Length - 1
                    Try
                        Breite_string = Strings.Left(delimitedstrings(i), InStr(delimitedstrings(i), "x") - 1)
                    Catch ex As Exception
                        Meldung = "Kann Thumbnailbreite nicht ermitteln: " & delimitedstrings(i).ToString
                        Protokoll.WriteErrorEntry(Meldung)
                        Breite_string = "100"
                    End Try
                    Try
                        Höhe_string = Strings.Mid(delimitedstrings(i), InStr(delimitedstrings(i), "x") + 1)
                    Catch ex As Exception
                        Meldung = "Kann ThumbnailHöhe nicht ermitteln: " & delimitedstrings(i).ToString
                        Protokoll.WriteErrorEntry(Meldung)
                        Höhe_string = "100"
                    End Try
                    If thumbcount = 0 Then
                        phpString = phpString & "&w=" & Breite_string & "&h=" & Höhe_string
                    Else
                        phpString = phpString & "&w" & thumbcount.ToString & "=" & Breite_string & "&h" & thumbcount.ToString & "=" & Höhe_string
                    End If
                    thumbcount += 1
                    ' At most ten sizes are sent (w, w1 … w9); further entries are dropped.
                    If thumbcount = 10 Then Exit For
                Next
                ' The URL is saved before quality and target type are added, so each of the
                ' following calls appends its own parameters to a fresh copy.
                phpstringOriginal = phpString
                ' A DBNull quality falls back to 100.
                thumbnailquality = mdlAllgemein.IntegerNotDBNull(s_media_album_settingDatarow("thumbnail_quality"), 100)


                phpString = phpString & "&q=" & thumbnailquality.ToString
                ' png sources get an extra call that keeps png output, before the regular call
                ' below.
                If SWThumbnail.Dateiextension = "png" Then
                    phpString = phpString & "&destext=png"
                    phpString = phpString & "&format=png"
                    mdlAllgemein.Protokoll.WriteEntry("ResizeImage501 PHP Script gestartet: " & phpString, 10)
                    GetString = ""
                    Try
                        GetString = mdlChilkat.ChilKatHTTP.QuickGetStr(phpString)
                    Catch ex As Exception
                        hatfehler = True
                    End Try
                    If IsNothing(GetString) Then
                        hatfehler = True
                        Meldung = "Fehler beim Erstellen der Thumbnail Bilder im Shop (" & SWThumbnail.ArtNr & "): "
                        Meldung = Meldung + vbCrLf + phpString
                        mdlAllgemein.Protokoll.WriteErrorEntry(Meldung)
                        GetString = ""
                    End If
                    ' Here success means the reply contains "success" anywhere. On success, the
                    ' script's <BR> line breaks are turned into CRLF and the reply is logged as
                    ' diagnostic text.
                    If GetString.ToLower.Contains("success") = False And hatfehler = False Then
                        hatfehler = True
                        Meldung = ": Fehler beim Erstellen der Thumbnail Bilder im Shop (" & SWThumbnail.ArtNr & "): " & GetString
                        Meldung = Meldung + vbCrLf + phpString
                        mdlAllgemein.Protokoll.WriteErrorEntry(Meldung)
                    Else
                        GetString = GetString.Replace("<BR>", vbCrLf)
                        mdlAllgemein.Protokoll.WriteEntryProcedure(vbCrLf & GetString, 10)
                    End If
                End If
                ' Regular call with normal quality and the source's own extension; it runs for
                ' every source type.
                phpString = phpstringOriginal
                phpString = phpString & "&q=" & thumbnailquality.ToString
                phpString = phpString & "&destext=" & SWThumbnail.Dateiextension
                GetString = ""
                mdlAllgemein.Protokoll.WriteEntry("ResizeImage501 PHP Script gestartet: " & phpString, 10)
                Try
                    GetString = mdlChilkat.ChilKatHTTP.QuickGetStr(phpString)
                Catch ex As Exception
                    hatfehler = True
                    Meldung = "URL meldet Fehler: " & vbCrLf
                    Meldung = Meldung + phpString + vbCrLf
                    Meldung = Meldung + ex.Message
                    mdlAllgemein.Protokoll.WriteErrorEntry(Meldung)
                End Try
                If IsNothing(GetString) Then
                    hatfehler = True
                    Meldung = "Fehler beim Erstellen der Thumbnail Bilder im Shop (" & SWThumbnail.ArtNr & "): "
                    Meldung = Meldung + vbCrLf + phpString
                    mdlAllgemein.Protokoll.WriteErrorEntry(Meldung)
                    GetString = ""
                End If
                If GetString.ToLower.Contains("success") = False And hatfehler = False Then
                    hatfehler = True
                    Meldung = ": Fehler beim Erstellen der Thumbnail Bilder im Shop (" & SWThumbnail.ArtNr & "): " & GetString
                    Meldung = Meldung + vbCrLf + phpString
                    mdlAllgemein.Protokoll.WriteErrorEntry(Meldung)
                Else
                    GetString = GetString.Replace("<BR>", vbCrLf)
                    mdlAllgemein.Protokoll.WriteEntryProcedure(vbCrLf & GetString, 10)
                End If
                'Dritter Versuch mit HighDPI
                highden = mdlAllgemein.BooleanNotDBnull(s_media_album_settingDatarow("thumbnail_high_dpi"), False)
                If highden = True Then
                    phpString = phpstringOriginal
                    thumbnailqualityhd = mdlAllgemein.IntegerNotDBNull(s_media_album_settingDatarow("thumbnail_high_dpi_quality"), 0)
                    ' highden=1 is added to the same query of all sizes, so one call covers every
                    ' size.
                    phpString = phpString & "&highden=1"
                    phpString = phpString & "&q=" & thumbnailqualityhd.ToString
                    phpString = phpString & "&destext=" & SWThumbnail.Dateiextension
                    GetString = ""
                    Try
                        Protokoll.WriteEntry("ResizeImage501 PHP Script gestartet (HighDensity): " & phpString, 10)
                        GetString = mdlChilkat.ChilKatHTTP.QuickGetStr(phpString)

                    Catch ex As Exception
                        hatfehler = True
                        Meldung = "URL meldet Fehler: " & vbCrLf
                        Meldung = Meldung & phpString & vbCrLf
                        Meldung = Meldung & ex.Message
                        Protokoll.WriteErrorEntry(Meldung)
                    End Try
                    If IsNothing(GetString) Then
                        hatfehler = True
                        Meldung = "Fehler beim Erstellen der Thumbnail Bilder im Shop (" & SWThumbnail.ArtNr & "): "
                        Meldung = Meldung + vbCrLf + phpString
                        mdlAllgemein.Protokoll.WriteErrorEntry(Meldung)
                        GetString = ""
                    End If
                    If GetString.ToLower.Contains("success") = False And hatfehler = False Then
                        hatfehler = True
                        Meldung = ": Fehler beim Erstellen der Thumbnail Bilder im Shop (HighDensity) (" & SWThumbnail.ArtNr & "): " & GetString
                        Meldung = Meldung + vbCrLf + phpString
                        mdlAllgemein.Protokoll.WriteErrorEntry(Meldung)
                    Else
                        GetString = GetString.Replace("<BR>", vbCrLf)
                        mdlAllgemein.Protokoll.WriteEntryProcedure(vbCrLf & GetString, 10)
                    End If
                End If
            End If
        End If
        ' Branch 5100 and up. Old 140x140 files are first removed over FTP, then a shop endpoint
        ' regenerates the thumbnails from mediaId and albumId.
        If SWThumbnail.ShopwareVersion >= 5100 Then
            ShopwareDelete140erThumbnail(SWThumbnail.FTPRootfolder, SWThumbnail.Bildpfad_in_s_media)
            phpString = FBHashGetProgrammParameter("Shopadresse", FBProgramParameterType.STRING)
            If Strings.Right(phpString, 1) <> "/" Then
                phpString = phpString + "/"
            End If
            ' This endpoint sits directly under the configured shop address, not in the script
            ' folder used by the older branches.
            phpString = phpString + "CSGenerateThumnailsFromMediaID?mediaId=" & SWThumbnail.MediaID.ToString & "&albumId=" & SWThumbnail.AlbumId.ToString
            GetString = ""
            Try
                mdlAllgemein.Protokoll.WriteEntry("Thumbnails werden generiert: " & phpString, 10)
                GetString = mdlChilkat.ChilKatHTTP.QuickGetStr(phpString)
            Catch ex As Exception
                hatfehler = True
                Meldung = "URL meldet Fehler: " & vbCrLf
                Meldung = Meldung + phpString + vbCrLf
                Meldung = Meldung + ex.Message
                mdlAllgemein.Protokoll.WriteErrorEntry(Meldung)
            End Try
            If IsNothing(GetString) Then
                hatfehler = True
                Meldung = ": Fehler beim Erstellen der Thumbnail Bilder im Shop (" & SWThumbnail.ArtNr & "): "
                Meldung = Meldung + vbCrLf + phpString
                mdlAllgemein.Protokoll.WriteErrorEntry(Meldung)
                GetString = ""
            End If
            ' Here the reply must equal "success", ignoring case. The Else also runs when
            ' hatfehler was already set, so such replies are logged as normal entries.
            If GetString.ToLower <> "success" And hatfehler = False Then
                hatfehler = True
                Meldung = ": Fehler beim Erstellen der Thumbnail Bilder im Shop (" & SWThumbnail.ArtNr & "): " & GetString
                Meldung = Meldung + vbCrLf + phpString
                mdlAllgemein.Protokoll.WriteErrorEntry(Meldung)
            Else
                mdlAllgemein.Protokoll.WriteEntryProcedure(vbCrLf & GetString, 10)
            End If

        End If

        ' A failure anywhere in the chosen branch makes the result False, even if later calls
        ' succeeded.
        If hatfehler = True Then
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Deletes, over the shared Chilkat FTP object, the 140x140 and 140x140@2x thumbnails of one
    ''' image, plus jpg variants for png images. FTP exceptions are caught and only kept in Meldung,
    ''' so this sub does not pass errors to its caller. A path without "/", or one not ending in
    ''' .jpg, .png or .gif, is skipped.
    ''' </summary>
    Public Sub ShopwareDelete140erThumbnail(ByVal FTPRootfolder As String, ByVal BildPfad_in_s_media As String)
        Dim AktuelleThumbnailpfad As String = ""
        Dim sourcepath As String = ""
        Dim sourceFolder As String = ""
        Dim ThumbnailExtension As String = ""
        Dim Thumbnailgroupe As String = ""
        Dim ZuLöschenThumbnails As New List(Of String)
        'Erst einmal löschen wir die 140er Thumbnail


        BildPfad_in_s_media = Replacestr(BildPfad_in_s_media, "\", "/")

        If BildPfad_in_s_media.Contains("/") = True Then
            ' Double negative: the block runs only when the path ends in .jpg, .png or .gif,
            ' ignoring case.
            If Not (BildPfad_in_s_media.ToLower.EndsWith(".jpg") = False And BildPfad_in_s_media.ToLower.EndsWith(".png") = False And BildPfad_in_s_media.ToLower.EndsWith(".gif") = False) Then
                AktuelleThumbnailpfad = Strings.Left(BildPfad_in_s_media, InStrRev(BildPfad_in_s_media, "/"))
                AktuelleThumbnailpfad = AktuelleThumbnailpfad + "thumbnail/"
                Thumbnailgroupe = Strings.Mid(BildPfad_in_s_media, InStrRev(BildPfad_in_s_media, "/") + 1)
                ThumbnailExtension = Strings.Mid(Thumbnailgroupe, InStrRev(Thumbnailgroupe, "."))
                Thumbnailgroupe = Strings.Left(Thumbnailgroupe, Thumbnailgroupe.Length - ThumbnailExtension.Length)
                ZuLöschenThumbnails.Clear()
                ZuLöschenThumbnails.Add(Thumbnailgroupe & "_140x140" & ThumbnailExtension)
                ZuLöschenThumbnails.Add(Thumbnailgroupe & "_140x140@2x" & ThumbnailExtension)
                ' png images may also have jpg thumbnails, so both forms are listed.
                If ThumbnailExtension.ToLower.EndsWith(".png") = True Then
                    ZuLöschenThumbnails.Add(Thumbnailgroupe & "_140x140.jpg")
                    ZuLöschenThumbnails.Add(Thumbnailgroupe & "_140x140@2x.jpg")
                End If
                For Each sourcepath In ZuLöschenThumbnails
                    ' Each name is passed through Shopware5_GetRealMediaPath. Every "/thumbnail"
                    ' is then removed from the result before it is joined to FTPRootfolder with
                    ' "/".
                    sourceFolder = MdlShopware5Rest_Media.Shopware5_GetRealMediaPath(AktuelleThumbnailpfad & sourcepath)

                    Try
                        sourceFolder = Replacestr(sourceFolder, "/thumbnail", "")

                        mdlChilkat.ChilkatFTP.DeleteRemoteFile(FTPRootfolder & "/" & sourceFolder)
                    Catch ex As Exception
                        Meldung = "Fehler: " & ex.Message
                    End Try
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns whether the album's create_thumbnails value is non-zero, querying once per album id
    ''' and caching the Boolean. Any value other than 0 counts as True.
    ''' </summary>
    Public Function ShopwareHashGetThumbnailCreate(albumid As Long) As Boolean
        If ShopwareHashThumbnailCreate.Contains(albumid) = True Then
            Return ShopwareHashThumbnailCreate(albumid)
        Else
            If MySQLGetLongVALUE("select create_thumbnails from s_media_album_settings where albumID=" & albumid.ToString) = 0 Then
                ShopwareHashThumbnailCreate.Add(albumid, False)
                Return False
            Else
                ShopwareHashThumbnailCreate.Add(albumid, True)
                Return True
            End If
        End If
    End Function
    ''' <summary>
    ''' Returns the album's thumbnail_size string, queried on first use and cached per album.
    ''' Whatever the query returns, including an empty string, is cached.
    ''' </summary>
    Public Function ShopwareHashGetThumbnailSize(albumid As Long) As String
        'Prüfe ob wir bereits einen Höhe oder Breitenwert haben
        If albumid = -2 Or albumid = -12 Then Return "140x140"
        If ShopwareHashThumbnailsize.ContainsKey(albumid) = False Then
            Dim answer As String = mdlMySQLDatenbank.MySQLGetStringVALUE("Select thumbnail_size from s_media_album_settings where albumid=" & albumid)
            ShopwareHashThumbnailsize.Add(albumid, answer)
            Return answer
        Else
            Return ShopwareHashThumbnailsize(albumid)
        End If
    End Function
    ''' <summary>
    ''' Returns the first s_media_album_settings row for the album, queried on first use and then
    ''' served from ShopwareHashThumbnailSetting.
    ''' </summary>
    Public Function ShopwareHashGetThumbnailsetting(albumid As Long) As DataRow
        'Prüfe ob wir bereits einen Höhe oder Breitenwert haben
        If ShopwareHashThumbnailSetting.Contains(albumid) = False Then
            Dim aw As String = "Select * from s_media_album_settings where albumID=" & albumid
            ' If the query fails or returns no rows, nothing is cached and the lookup returns Nothing.
            If mdlMySQLDatenbank.MySQLFillDataset("s_media_album_settings", mdlGlobal.MysqlDataadapter_S_MEDIA_ALBUM_SETTING, "", aw, "") AndAlso IsNothing(mdlMySQLDatenbank.MySQLDataset.Tables("s_media_album_settings")) = False AndAlso mdlMySQLDatenbank.MySQLDataset.Tables("s_media_album_settings").Rows.Count > 0 Then
                ShopwareHashThumbnailSetting.Add(albumid, mdlMySQLDatenbank.MySQLDataset.Tables("s_media_album_settings").Rows(0))
            End If
            Return ShopwareHashThumbnailSetting(albumid)
        Else
            Return ShopwareHashThumbnailSetting(albumid)
        End If
    End Function
#End Region

End Module
