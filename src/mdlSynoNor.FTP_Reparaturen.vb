' Connects the shared Chilkat FTP object from program parameters and repairs the preview-image
' flag (main) of article images in the shop's MySQL tables. ChilkatFtp_Verbindung_Aufbauen
' reapplies host, login, port, passive mode and SSL kind on every call; with a reset it first
' discards the old Ftp2 object. The FTP helpers in mdlChilkat work on that same ChilkatFTP object.
' CheckForUngueltigeVorschaubilder_und_korrigiere makes two passes over s_articles_img: articles
' with no main=1 image get one, then articles with several have all of them set to 2 and one
' candidate set back to 1. Both passes fill the shared MySQLDataset table "Doppelte" and report
' through Meldung and Protokoll.
Imports Chilkat
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Web
Partial Module mdlSynoNor
    ''' <summary>
    ''' Returns "" when connected, otherwise the short error text; the full text with
    ''' ChilkatFTP.LastErrorText goes only to the error log. Without ResetVerbindung the existing
    ''' Ftp2 object is reconfigured and Connect is called on it again.
    ''' </summary>
    Public Function ChilkatFtp_Verbindung_Aufbauen(Optional ResetVerbindung As Boolean = False) As String
        Dim Verbindung As Boolean = False
        Dim Verbindungsfehlercode As Integer
        Dim Verbindungsfehlermeldung As String

        ' FTPStatusAnzeigen is refreshed from its parameter on every call; this function does not
        ' read it.
        FTPStatusAnzeigen = CBool(FBGetProgrammParameter("FTPSHOWSTATUS", FBProgramParameterType.BOOLEAN, "APPPARAMETER", Nothing))

        If ResetVerbindung Then
            ' A reset disconnects and disposes the old object and clears the reference, so the
            ' check below builds a new Ftp2; exceptions while closing are ignored.
            Try
                If Not IsNothing(ChilkatFTP) Then
                    ChilkatFTP.Disconnect()
                    ChilkatFTP.Dispose()
                    ChilkatFTP = Nothing
                End If
            Catch ex As Exception
                'Nichts machen...
            End Try
        End If

        ' ChilkatFTP_Unlock_and_initialize also creates the shared JSON and REST objects if they
        ' are missing.
        If IsNothing(ChilkatFTP) Then
            ChilkatFTP_Unlock_and_initialize()

        End If


        ' Settings are reapplied on every call, so parameter changes take effect at the next
        ' connect; FTPPORT is read as a string and converted with CInt, which throws on a
        ' non-numeric value.
        ChilkatFTP.Hostname = CStr(FBGetProgrammParameter("FTPHOSTNAME", FBProgramParameterType.STRING, "APPPARAMETER", Nothing))
        ChilkatFTP.Username = CStr(FBGetProgrammParameter("FTPUSERID", FBProgramParameterType.STRING, "APPPARAMETER", Nothing))
        ChilkatFTP.Password = CStr(FBGetProgrammParameter("FTPPASSWORD", FBProgramParameterType.PASSWORD, "APPPARAMETER", Nothing))
        ChilkatFTP.Port = CInt(FBGetProgrammParameter("FTPPORT", FBProgramParameterType.STRING, "APPPARAMETER", Nothing))

        ' 30000 ms is 30 seconds of allowed idle time.
        ChilkatFTP.IdleTimeoutMs = 30000

        If CBool(FBGetProgrammParameter("FTPPASSIV", FBProgramParameterType.BOOLEAN, "APPPARAMETER", Nothing)) Then
            ChilkatFTP.Passive = True
        Else
            ChilkatFTP.Passive = False
        End If

        ' Matched after ToLower, so "Implizit" selects implicit SSL and "AUTH SSL" selects the
        ' explicit upgrade through AuthTls; any other value, including empty, leaves both off.
        Select Case CStr(FBGetProgrammParameter("FTPSSL", FBProgramParameterType.STRING, "APPPARAMETER", Nothing)).ToLower()
            Case "implizit"
                ChilkatFTP.Ssl = True
                ChilkatFTP.AuthTls = False
            Case "auth ssl"
                ChilkatFTP.Ssl = False
                ChilkatFTP.AuthTls = True
            Case Else
                ChilkatFTP.Ssl = False
                ChilkatFTP.AuthTls = False
        End Select

        ' An exception from Connect is swallowed and handled like a refused connect, so Verbindung
        ' stays False and the fail reason is read below.
        Try
            Verbindung = ChilkatFTP.Connect()
        Catch ex As Exception
            'Nichts machen
        End Try

        If Not Verbindung Then
            ' Codes listed below get a readable suffix; any other code leaves only the prefix,
            ' followed by the log hint.
            Verbindungsfehlercode = ChilkatFTP.ConnectFailReason

            Meldung = "Fehler beim Herstellen der FTP Verbindung: "

            Select Case Verbindungsfehlercode
                Case 1
                    Meldung = Meldung & "empty hostname (kein Hostname angegeben)"
                Case 2
                    Meldung = Meldung & "DNS lookup failes (kann Hostname nicht ermitteln)"
                Case 3
                    Meldung = Meldung & "DNS timeout (Zeitüberschreitung beim DNS)"
                Case 4
                    Meldung = Meldung & "Aborted by application. (Abbruch)"
                Case 5
                    Meldung = Meldung & "Internal failure (interner Fehler)"
                Case 6
                    Meldung = Meldung & "Connect Timed Out (Zeitüberschreitung)"
                Case 7
                    Meldung = Meldung & "Connect Rejected (or failed for some other reason) - Verbindung abgelehnt Port prüfen!"
                Case 100
                    Meldung = Meldung & "Internal schannel error (internet SSL Fehler)"
                Case 101
                    Meldung = Meldung & "Failed to create credentials (Zugangsdaten beim SSL Zugang falsch)"
                Case 102
                    Meldung = Meldung & "Failed to send initial message to proxy. (Proxy Fehler)"
                Case 103
                    Meldung = Meldung & "Handshake failed. (Aushandlung fehlgeschlagen)"
                Case 104
                    Meldung = Meldung & "Failed to obtain remote certificate. (Konnte Zertifikat nicht erhalten)"
                Case 300
                    Meldung = Meldung & "asynch op in progress - Da läuft schon ein Vorgang..."
                Case 301
                    Meldung = Meldung & "Login failure (allgemeiner Login-Fehler)"
            End Select

            ' The text is copied into the return value before LastErrorText is appended, so
            ' callers get the short message while the log gets the details; Meldung is not
            ' declared in this function, so the last text also stays in that shared variable.
            Meldung = Meldung & " (-> Protokoll)"

            Verbindungsfehlermeldung = Meldung

            Meldung = Meldung & vbCrLf
            Meldung = Meldung & ChilkatFTP.LastErrorText

            ' Unlike the Log helpers in mdlChilkat, Protokoll is not checked for Nothing here.
            Protokoll.WriteErrorEntry(Meldung)

        Else
            Verbindungsfehlermeldung = ""
        End If

        Return Verbindungsfehlermeldung

    End Function

    ''' <summary>
    ''' Returns False only when the first result table cannot be read; otherwise both passes run and
    ''' True is returned, whether or not each lookup found something.
    ''' </summary>
    Public Function CheckForUngueltigeVorschaubilder_und_korrigiere() As Boolean
        Dim SQL As String
        Dim Ergebnis As Boolean
        Dim RownachVorjahr As DataRow
        Dim Datensatzvorhanden As Long
        Dim ReckordNR As Long
        Dim AktArtikelnummer As String

        ' First pass: articles that have images but none with main = 1, one row per article
        ' through GROUP BY; the IS NOT NULL in the subquery matters because a NULL in a NOT IN
        ' list makes the test unknown for every row, and the query would return nothing.
        SQL = "SELECT "
        SQL = SQL & " `s_articles_img`.`articleid`" & vbNewLine
        SQL = SQL & " FROM " & vbNewLine
        SQL = SQL & " `s_articles_img`" & vbNewLine
        SQL = SQL & " WHERE " & vbNewLine
        SQL = SQL & " `articleid` NOT IN " & vbNewLine
        SQL = SQL & " (SELECT `s_articles_img`.`articleid` FROM `s_articles_img` WHERE `s_articles_img`.`main` = 1 AND `articleid` IS NOT NULL)" & vbNewLine
        SQL = SQL & " GROUP BY `s_articles_img`.`articleid`;"

        ' Rows land in MySQLDataset table "Doppelte"; the second pass refills the same table name.
        MySQLFillDataset("Doppelte", MySQLDataAdapter_Dubletten, "", SQL, "")

        Try
            ' An empty result is only logged; the loop below then has nothing to do.
            If MySQLDataset.Tables("Doppelte").Rows.Count = 0 Then
                Meldung = "Alle Artikel haben 'Vorschaubilder' angegeben."
                Protokoll.WriteEntryProcedure(Meldung, 10)
            End If

        Catch ex As Exception
            Protokoll.WriteErrorEntry("Kann keine Datensätze finden, um zu prüfen, ob es Artikel ohne Vorschaubilder gibt. " & ex.Message)
            Return Ergebnis
        End Try

        For Each RownachVorjahr In MySQLDataset.Tables("Doppelte").Rows
            ReckordNR = 0
            ' Looks up the article's main variant (kind = 1); a result of 0 is taken as no such
            ' variant.
            SQL = "Select id from s_articles_details where s_articles_details.articleID=" & RownachVorjahr("articleID").ToString & " and kind=1;"
            Datensatzvorhanden = MySQLGetIDVALUE(SQL)

            ' Without a main variant the image with the lowest position becomes the preview. For
            ' example, images id 12 at position 1 and id 17 at position 2 give main=1 on id 12.
            If Datensatzvorhanden = 0 Then
                ' Vorschaubild suchen
                SQL = "select id from s_articles_img where s_articles_img.articleID=" & RownachVorjahr("articleID").ToString & " order by position limit 1;"
                ReckordNR = MySQLGetIDVALUE(SQL)

                If ReckordNR > 0 Then
                    SQL = "update s_articles_img set main=1 where id=" & ReckordNR.ToString & ";"
                    MySQLExecuteSQLNonQuery(SQL, False)
                    Meldung = "Beim Artikel mit der ID: " & RownachVorjahr("articleID").ToString & " wurde ein Bild als Vorschaubild markiert."
                    Protokoll.WriteEntryProcedure(Meldung, 10)
                End If
            Else
                Dim BildeID As Long = 0
                ' With a main variant, the first image bound to that variant (by position) names
                ' its parent article image in parent_id. That parent is marked if it still exists;
                ' otherwise the variant's order number is logged as an error and nothing is
                ' marked.
                SQL = "Select parent_id from s_articles_img where s_articles_img.article_detail_id=" & Datensatzvorhanden & " order by position limit 1;"
                BildeID = MySQLGetLongVALUE(SQL)
                If BildeID > 0 Then
                    SQL = "Select id from s_articles_img where id=" & BildeID.ToString & ";"
                    ReckordNR = MySQLGetIDVALUE(SQL)
                    If ReckordNR = 0 Then
                        SQL = "Select ordernumber from s_articles_details where s_articles_details.id=" & Datensatzvorhanden.ToString & ";"
                        AktArtikelnummer = MySQLGetStringVALUE(SQL)
                        Meldung = "Achtung - es gibt ein Problem bei dem Variantenartikel '" & AktArtikelnummer & "' ein Vorschaubild zu setzen."
                        Protokoll.WriteErrorEntry("CheckForUngueltigeVorschaubilder_und_korrigiere:" & Meldung)
                    Else
                        SQL = "update s_articles_img set main=1 where id=" & BildeID.ToString & ";"
                        MySQLExecuteSQLNonQuery(SQL, False)

                        Meldung = "Beim Artikel mit der ID: " & RownachVorjahr("articleID").ToString & " wurde ein Bild als Vorschaubild markiert."
                        Protokoll.WriteEntryProcedure(Meldung, 10)
                    End If
                Else
                    ' No variant image with a parent_id above 0: fall back to the article's first
                    ' image by position, as in the no-variant case.
                    SQL = "select id from s_articles_img where s_articles_img.articleID=" & RownachVorjahr("articleID").ToString & " order by position limit 1;"
                    ReckordNR = MySQLGetIDVALUE(SQL)

                    If ReckordNR > 0 Then
                        SQL = "update s_articles_img set main=1 where id=" & ReckordNR.ToString & ";"
                        MySQLExecuteSQLNonQuery(SQL, False)
                        Meldung = "Beim Artikel mit der ID: " & RownachVorjahr("articleID").ToString & " wurde ein Bild als Vorschaubild markiert."
                        Protokoll.WriteEntryProcedure(Meldung, 10)
                    End If
                End If
            End If
        Next

        ' Zweite Prüfung - Vorschau darf nur einmal vorkommen
        SQL = "SELECT articleid,count(id) as anz, s_articles_img.main " & vbNewLine
        SQL = SQL & " FROM s_articles_img where articleid is not null and main=1 " & vbNewLine
        SQL = SQL & " GROUP BY s_articles_img.articleID HAVING Anz > 1"
        MySQLFillDataset("Doppelte", MySQLDataAdapter_Dubletten, "", SQL, "")
        For Each RownachVorjahr In MySQLDataset.Tables("Doppelte").Rows
            ' order by id limit 1 takes the lowest-id main variant when several exist.
            SQL = "Select id from s_articles_details where s_articles_details.articleID=" & RownachVorjahr("articleID").ToString & " and kind=1 order by id limit 1;"
            Datensatzvorhanden = MySQLGetIDVALUE(SQL)
            ' Every image of the article is set to main = 2 before one candidate is set back to 1.
            ' If no candidate is found, the article keeps no main = 1 image, and the first pass of
            ' a later run picks it up.
            SQL = "update s_articles_img set main=2 where articleID=" & RownachVorjahr("articleID").ToString & ";"
            MySQLExecuteSQLNonQuery(SQL, False)

            ' Candidate selection repeats the first pass: the first image by position, or the
            ' parent image of the main variant's first image.
            If Datensatzvorhanden = 0 Then
                ' Vorschaubild suchen
                SQL = "select id from s_articles_img where s_articles_img.articleID=" & RownachVorjahr("articleID").ToString & " order by position limit 1;"
                ReckordNR = MySQLGetIDVALUE(SQL)

                If ReckordNR > 0 Then
                    SQL = "update s_articles_img set main=1 where id=" & ReckordNR.ToString & ";"
                    MySQLExecuteSQLNonQuery(SQL, False)

                    Meldung = "Beim Artikel mit der ID: " & RownachVorjahr("articleID").ToString & " wurde ein Bild als Vorschaubild markiert."
                    Protokoll.WriteEntryProcedure(Meldung, 10)
                End If
            Else
                Dim BildeID As Long = 0
                SQL = "Select parent_id from s_articles_img where s_articles_img.article_detail_id=" & Datensatzvorhanden & " order by position limit 1;"
                BildeID = MySQLGetLongVALUE(SQL)
                If BildeID > 0 Then
                    SQL = "Select id from s_articles_img where id=" & BildeID.ToString & ";"
                    ReckordNR = MySQLGetIDVALUE(SQL)
                    If ReckordNR = 0 Then
                        SQL = "Select ordernumber from s_articles_details where s_articles_details.id=" & Datensatzvorhanden.ToString & ";"
                        AktArtikelnummer = MySQLGetStringVALUE(SQL)
                        Meldung = "Achtung - es gibt ein Problem bei dem Variantenartikel '" & AktArtikelnummer & "' ein Vorschaubild zu setzen."
                        Protokoll.WriteErrorEntry("CheckForUngueltigeVorschaubilder_und_korrigiere:" & Meldung)
                    Else
                        SQL = "update s_articles_img set main=1 where id=" & BildeID.ToString & ";"
                        MySQLExecuteSQLNonQuery(SQL, False)
                        Meldung = "Beim Artikel mit der ID: " & RownachVorjahr("articleID").ToString & " wurde ein Bild als Vorschaubild markiert."
                        Protokoll.WriteEntryProcedure(Meldung, 10)
                    End If
                Else
                    SQL = "select id from s_articles_img where s_articles_img.articleID=" & RownachVorjahr("articleID").ToString & " order by position limit 1;"
                    ReckordNR = MySQLGetIDVALUE(SQL)

                    If ReckordNR > 0 Then
                        SQL = "update s_articles_img set main=1 where id=" & ReckordNR.ToString & ";"
                        MySQLExecuteSQLNonQuery(SQL, False)
                        Meldung = "Beim Artikel mit der ID: " & RownachVorjahr("articleID").ToString & " wurde ein Bild als Vorschaubild markiert."
                        Protokoll.WriteEntryProcedure(Meldung, 10)

                    End If
                End If
            End If
        Next

        ' The outcomes of the individual updates are not checked, so True only means both passes
        ' ran.
        Ergebnis = True
        Return Ergebnis

    End Function


    Public Function BPGetFieldType_from_BPFelder(BPTabellenname As String, BPFeldname As String) As String
        Dim recordData As String
        If BPTabellenname = "" And BPFeldname = "" Then Return ""

        recordData = ""

        Return recordData

    End Function

    Public Sub MediaQueueFormularupdate(Anzeigebild As System.Drawing.Image, Prozent As Integer)
        Dim Bildfehler As Boolean = False
        If IsNothing(Anzeigebild) And Prozent = 0 Then Bildfehler = True
    End Sub
    Public Function BPBildnameKorrektur(Wert1 As String, Wert2 As Boolean) As String
        Dim Bildfehler As Boolean = False

        If Wert1 = Nothing Then Wert1 = ""

        If Wert2 Then
            Wert2 = True
        End If

        If Wert1 = "" And Wert2 Then Bildfehler = True

        Dim KorrigierterName As String = ""


        Return KorrigierterName

    End Function


    ''' <summary>
    ''' Splits each entry at its first dot: "Artikel.Name" gives table "Artikel" and field "Name",
    ''' and "a.b.c" gives "a" and "b.c". Entries without a dot are skipped. Returns one comma-joined
    ''' string per table.
    ''' </summary>
    Public Function SpeedGetBenötigteZuweisungsVariablen(Variablenlist As List(Of String)) As List(Of String)
        Dim oCollection As New Collections.Hashtable
        Dim ofeldname As String
        Dim oFeldart As String
        Dim Tabellenname As String
        Dim variablenname As String
        Dim tablefields As String
        Dim Ergebnisliste As New List(Of String)

        For Each Tabellenname In Variablenlist
            If Tabellenname.Contains(".") Then
                variablenname = Left(Tabellenname, InStr(Tabellenname, ".") - 1)
                ofeldname = Mid(Tabellenname, InStr(Tabellenname, ".") + 1)
                oFeldart = BPGetFieldType_from_BPFelder(variablenname, ofeldname)
                ' An empty type skips the entry, so it adds nothing to that table's string.
                If oFeldart <> "" Then
                    ' A table's first field starts its string; later fields are appended after a
                    ' comma by removing and re-adding the key, e.g. "T.a:X,T.b:Y".
                    If Not oCollection.ContainsKey(variablenname) Then
                        oCollection.Add(variablenname, variablenname & "." & ofeldname & ":" & oFeldart)
                    Else
                        tablefields = oCollection.Item(variablenname).ToString
                        oCollection.Remove(variablenname)
                        oCollection.Add(variablenname, tablefields & "," & variablenname & "." & ofeldname & ":" & oFeldart)
                    End If
                    ' A "Text" field also gets a companion "_RTF" entry of type DataString, giving
                    ' e.g. "T.a:Text,T.a_RTF:DataString".
                    If oFeldart = "Text" Then
                        If Not oCollection.ContainsKey(variablenname) Then
                            oCollection.Add(variablenname, variablenname & "." & ofeldname & "_RTF:DataString")
                        Else
                            tablefields = oCollection.Item(variablenname).ToString
                            oCollection.Remove(variablenname)
                            oCollection.Add(variablenname, tablefields & "," & variablenname & "." & ofeldname & "_RTF:DataString")
                        End If
                    End If
                End If
            End If
        Next

        ' Hashtable enumeration order is unspecified, so the tables come out in no particular
        ' order, not in input order.
        Ergebnisliste.Clear()
        For Each outernames As DictionaryEntry In oCollection
            Ergebnisliste.Add(outernames.Value.ToString)
        Next

        Return Ergebnisliste
    End Function

End Module
