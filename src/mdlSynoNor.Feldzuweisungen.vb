' Keeps LL.Variables and LL.Fields, the Firebird FELDZUWEISUNGEN mapping table and a remote
' frontend.xml in step with the MySQL shop database. LL_DefineVars_and_fields fills LL.Variables
' from LL_CurrentDataRow and builds LL.Fields for one target field from lookup tables or fixed
' lists. It remembers the last target so that a repeat call is skipped, and LL_Define_Fields wraps
' it with logging and an optional clear. Feldzuweisungsliste_SW_aktualisieren reconciles mapping
' rows against the live column list of each target table. The remaining helpers open a statistics
' folder, read a stored mapping formula, cache album thumbnail settings per album id and patch
' frontend.xml over FTP.
Imports System.IO
Imports FirebirdSql.Data.FirebirdClient

Imports combit.ListLabel19

Partial Module mdlSynoNor
    ''' <summary>
    ''' Variablen=True rebuilds LL.Variables from every column of LL_CurrentDataRow, pairing each
    ''' column name with that row's value. Zielfeldname picks which block of LL.Fields is built.
    ''' Matching is case-insensitive because the name is upper-cased first. Zielfeldname must not be
    ''' Nothing, because ToUpper is called on it directly.
    ''' </summary>
    Public Sub LL_DefineVars_and_fields(Variablen As Boolean, Zielfeldname As String)
        Dim colid As DataColumn
        Dim LLFeldliste As New List(Of String)
        Dim rowsteuersatz, rowpreisgruppe, rowunit As DataRow
        Dim strSQL As String

        If Variablen Then
            LL.Variables.Clear()
            ' With no current row the sub ends here, so LL.Fields is left untouched as well, not
            ' only the variables.
            If IsNothing(LL_CurrentDataRow) Then
                Exit Sub
            End If
            For Each colid In LL_CurrentDataRow.Table.Columns
                LL.Variables.Add(colid.ColumnName, LL_CurrentDataRow.Item(colid.ColumnName))
            Next
        End If

        Zielfeldname = Zielfeldname.ToUpper

        ' Only these names build fields. ALLEFELDER runs every block below, so LL.Fields then
        ' holds all the choices together.
        LLFeldliste.Add("ALLEFELDER")
        LLFeldliste.Add("TAXID")
        LLFeldliste.Add("PRICEGROUPID")
        LLFeldliste.Add("UNITID")
        LLFeldliste.Add("SLF_VARDARSTELLUNG")
        LLFeldliste.Add("TEMPLATE")
        LLFeldliste.Add("LINK_TARGET")


        ' An empty name, a name outside LLFeldliste or the same name as last time (with the fields
        ' still set) leaves LL.Fields as it is. The variables above have still been refreshed by then.
        If Zielfeldname.Trim = "" OrElse (Zielfeldname = LL_Define_Fields_LastField AndAlso LL.Fields.Count > 0) OrElse Not LLFeldliste.Contains(Zielfeldname) Then
            Exit Sub
        End If

        ' From here on the old fields are gone. If a query below fails, its block adds nothing and
        ' only logs an error. If nothing at all is added, Count stays 0, so the next call for the
        ' same name rebuilds despite LastField.
        LL.Fields.Clear()

        If Zielfeldname.ToUpper = "TAXID" Or Zielfeldname.ToUpper = "ALLEFELDER" Then
            strSQL = "Select id,tax from s_core_tax order by id;"
            If MySQLFillDataset("scoretax", mysqlDataAdapter_scoretax, "", strSQL, "") Then
                For Each rowsteuersatz In MySQLDataset.Tables("scoretax").Rows
                    ' Each tax rate becomes a field named after the rate with dots turned into
                    ' underscores, and the row id is its value. For example, id 1 with tax 19.00
                    ' gives the field 'Steuersatz:19_00' = 1.
                    LL.Fields.Add("Steuersatz:" & Replace(StringNOTDBNull(rowsteuersatz("tax"), ""), ".", "_"), IntegerNotDBNull(rowsteuersatz("id"), 0))
                Next
            Else
                Meldung = "Fehler beim setzen von TAXID"
                Protokoll.WriteErrorEntry(Meldung)
            End If
        End If

        If Zielfeldname.ToUpper = "PRICEGROUPID" Or Zielfeldname.ToUpper = "ALLEFELDER" Then
            strSQL = "Select id,description from s_core_pricegroups order by id;"
            If MySQLFillDataset("scorepricegroup", mysqlDataAdapter_scorepricegroup, "", strSQL, "") Then
                For Each rowpreisgruppe In MySQLDataset.Tables("scorepricegroup").Rows
                    ' Same pattern as the tax block: the description, with dots replaced, forms
                    ' the name and the id is the value.
                    LL.Fields.Add("Preisgruppe:" & Replace(StringNOTDBNull(rowpreisgruppe("description"), ""), ".", "_"), IntegerNotDBNull(rowpreisgruppe("id"), 0))
                Next
            Else
                Meldung = "Fehler beim setzen von PRICEGROUPID"
                Protokoll.WriteErrorEntry(Meldung)
            End If
        End If

        If Zielfeldname.ToUpper = "UNITID" Or Zielfeldname.ToUpper = "ALLEFELDER" Then
            strSQL = "Select id,description from s_core_units order by id;"
            If MySQLFillDataset("scoreunits", mysqlDataAdapter_scoreunits, "", strSQL, "") Then
                For Each rowunit In MySQLDataset.Tables("scoreunits").Rows
                    LL.Fields.Add("Einheit:" & Replace(StringNOTDBNull(rowunit("description"), ""), ".", "_"), IntegerNotDBNull(rowunit("id"), 0))
                Next
            Else
                Meldung = "Fehler beim setzen von UNITID"
                Protokoll.WriteErrorEntry(Meldung)
            End If
        End If

        If Zielfeldname.ToUpper = "SLF_VARDARSTELLUNG" Or Zielfeldname.ToUpper = "ALLEFELDER" Then
            ' Fixed choices with numeric values, not read from the database.
            LL.Fields.Add("Darstellung:Standard", 0)
            LL.Fields.Add("Darstellung:Auswahl", 1)
            LL.Fields.Add("Darstellung:Tabelle", 2)
        End If

        If Zielfeldname.ToUpper = "TEMPLATE" Or Zielfeldname.ToUpper = "ALLEFELDER" Then
            ' The values here are template file names rather than ids.
            LL.Fields.Add("Darstellung:Liste", "article_listing_1col.tpl")
            LL.Fields.Add("Darstellung:Zweispaltig", "article_listing_2col.tpl")
            LL.Fields.Add("Darstellung:Dreispaltig", "article_listing_3col.tpl")
            LL.Fields.Add("Darstellung:Vierspaltig", "article_listing_4col.tpl")
        End If

        If Zielfeldname.ToUpper = "LINK_TARGET" Or Zielfeldname.ToUpper = "ALLEFELDER" Then
            ' The values are HTML link target attribute values.
            LL.Fields.Add("LINKTARGET:EXTERNAL", "_blank")
            LL.Fields.Add("LINKTARGET:Shopware", "_parent")
        End If

        ' Stored only after a rebuild, so the early-exit check above can skip the next call for
        ' the same name while LL.Fields still has entries.
        LL_Define_Fields_LastField = Zielfeldname

    End Sub
    ''' <summary>
    ''' Defines fields for one target: it logs, optionally clears LL.Fields and then always
    ''' refreshes the variables too. Leeren=True empties LL.Fields first, which makes the Count&gt;0
    ''' check in LL_DefineVars_and_fields fail and forces a rebuild even for the same name as last
    ''' time. A name that StringNOTDBNull turns into an empty string skips all work apart from the
    ''' cursor change.
    ''' </summary>
    Public Sub LL_Define_Fields(ZielFeldname As String, Leeren As Boolean)

        Cursor.Current = Cursors.WaitCursor

        If StringNOTDBNull(ZielFeldname, "") <> "" Then
            Meldung = "Daten für Feld: " & ZielFeldname & " werden definiert."
            Protokoll.WriteEntryProcedure(Meldung, 999)

            If Leeren Then
                LL.Fields.Clear()
            End If
            LL_DefineVars_and_fields(True, ZielFeldname)
        End If
        Cursor.Current = Cursors.Default
    End Sub
    
    ''' <summary>
    ''' For each MySQL table in Zieltabellen, reads its columns with SHOW COLUMNS and ensures
    ''' FELDZUWEISUNGEN has a row per table/column with the current type and length. New rows get an
    ''' empty mapping and default flags. Afterwards, rows for vanished columns are hidden, a fixed
    ''' list of key columns is made inactive and hidden, and one-digit integer fields get possible
    ''' values 0,1. Returns False only when a column list cannot be read, and tables handled before
    ''' that have already been written.
    ''' </summary>
    Public Function Feldzuweisungsliste_SW_aktualisieren(Zieltabellen As List(Of String)) As Boolean
        Dim Feldliste As List(Of String)
        Dim SQLVergleichsabfrage As String
        Dim RowID As Long, lngFeldlänge As Long
        Dim strTabellen As String
        Dim rowfieldexamples As DataRow

        Dim Aktive_ID_Liste As New List(Of String)
        Dim InaktiveListe As New List(Of String)

        Feldliste = New List(Of String)
        Feldliste.Clear()
        InaktiveListe.Clear()
        For Each strTabellen In Zieltabellen
            ' Each table refills the same 'ALLEFELDER' dataset table, so its rows always belong to
            ' the strTabellen of this pass.
            If MySQLFillDataset("ALLEFELDER", MySQLDataAdapter_AlleFelder, "", "Show columns from " & strTabellen, "") = False Then
                Meldung = "Konnte keine Feldliste für Tabelle: " & strTabellen & " einlesen. Bitte prüfen Sie das Protokoll."
                Protokoll.WriteEntry(Meldung, 999)
                MessageBox.Show(Meldung)
                Return False
            End If
            Cursor.Current = Cursors.WaitCursor
            For Each rowfieldexamples In MySQLDataset.Tables("ALLEFELDER").Rows
                ' Single quotes are doubled so that names stay valid inside the SQL literal.
                SQLVergleichsabfrage = "Select ID from Feldzuweisungen where Feldname='" & Replace(rowfieldexamples.Item("Field").ToString, "'", "''") & "' and "
                SQLVergleichsabfrage &= "Zieltabelle='" & Replace(strTabellen, "'", "''") & "';"
                RowID = FBGetIDVALUE(SQLVergleichsabfrage, FB_CON_LieferantTabelle)
                ' A result of 0 is taken to mean there is no mapping row yet, so an insert
                ' follows; otherwise the existing row is updated.
                If RowID = 0 Then
                    SQLVergleichsabfrage = "Insert into FELDZUWEISUNGEN "
                    SQLVergleichsabfrage &= "("
                    SQLVergleichsabfrage &= " Feldname, FELDBESCHREIBUNG, ZIELTABELLE, FELDZUWEISUNG, FELDTYP, FELDLAENGE, FELDNOUPDATE, "
                    SQLVergleichsabfrage &= " GESPERRT, INAKTIV, INVISIBLE, PFLICHT, POSSIBLEVALUES, USEDIDENTIFIERS, HILFE, UNTERSCHIED"
                    SQLVergleichsabfrage &= ") values ("
                    SQLVergleichsabfrage &= "'" & Replace(rowfieldexamples.Item("Field").ToString, "'", "''") & "',"
                    SQLVergleichsabfrage &= "'',"
                    SQLVergleichsabfrage &= "'" & Replace(strTabellen, "'", "''") & "',"
                    SQLVergleichsabfrage &= "'',"
                    ' Only prefixes of the lower-cased MySQL type are tested, in this order. For
                    ' example, 'datetime' matches 'date' and becomes DATE, 'timestamp' becomes
                    ' TIMESTAMP, 'tinyint(1)' becomes INTEGER and 'varchar(40)' falls through to
                    ' STRING.
                    If rowfieldexamples.Item("Type").ToString.ToLower.StartsWith("date") Then
                        SQLVergleichsabfrage &= "'DATE',"
                    ElseIf rowfieldexamples.Item("Type").ToString.ToLower.StartsWith("time") Then
                        SQLVergleichsabfrage &= "'TIMESTAMP',"
                    ElseIf rowfieldexamples.Item("Type").ToString.ToLower.StartsWith("tiny") Then
                        SQLVergleichsabfrage &= "'INTEGER',"
                    ElseIf rowfieldexamples.Item("Type").ToString.ToLower.StartsWith("double") Then
                        SQLVergleichsabfrage &= "'DOUBLE',"
                    ElseIf rowfieldexamples.Item("Type").ToString.ToLower.StartsWith("int") Then
                        SQLVergleichsabfrage &= "'INTEGER',"
                    ElseIf rowfieldexamples.Item("Type").ToString.ToLower.StartsWith("float") Then
                        SQLVergleichsabfrage &= "'DOUBLE',"
                    ElseIf rowfieldexamples.Item("Type").ToString.ToLower.StartsWith("numeric") Or rowfieldexamples.Item("Type").ToString.ToLower.StartsWith("decimal") Then
                        SQLVergleichsabfrage &= "'DOUBLE',"
                    Else
                        SQLVergleichsabfrage &= "'STRING',"
                    End If
                    ' The length is the number right after the first '(' that Val can read.
                    ' 'varchar(255)' gives Mid = '255)' and so 255. 'decimal(10,2)' gives '10,2)',
                    ' where Val stops at the comma, so 10. A type without '(' such as 'text' gets
                    ' 0.
                    If InStr(rowfieldexamples.Item("Type").ToString, "(") > 0 Then
                        lngFeldlänge = CLng(Val(Mid(rowfieldexamples.Item("Type").ToString, InStr(rowfieldexamples.Item("Type").ToString, "(") + 1)))
                        SQLVergleichsabfrage &= lngFeldlänge.ToString & ","
                    Else
                        SQLVergleichsabfrage &= "0,"
                    End If
                    ' Defaults for FELDNOUPDATE, GESPERRT, INAKTIV, INVISIBLE (numeric 0),
                    ' PFLICHT, the three text columns and UNTERSCHIED, in the order of the column
                    ' list above.
                    SQLVergleichsabfrage &= "'False',"
                    SQLVergleichsabfrage &= "'False',"
                    SQLVergleichsabfrage &= "'False',"
                    SQLVergleichsabfrage &= "0,"
                    SQLVergleichsabfrage &= "'False',"
                    SQLVergleichsabfrage &= "'',"
                    SQLVergleichsabfrage &= "'',"
                    SQLVergleichsabfrage &= "'',"
                    SQLVergleichsabfrage &= "'False'"
                    SQLVergleichsabfrage &= ")"

                    FBExecuteSQLNonQuery(SQLVergleichsabfrage, FB_CON_LieferantTabelle, "")
                Else
                    ' Existing rows only get their type and length refreshed, using the same
                    ' mapping as the insert, and are made visible again. Mapping text, INAKTIV and
                    ' possible values are kept.
                    SQLVergleichsabfrage = "Update FELDZUWEISUNGEN SET "
                    If rowfieldexamples.Item("Type").ToString.ToLower.StartsWith("date") Then
                        SQLVergleichsabfrage &= " FELDTYP='DATE',"
                    ElseIf rowfieldexamples.Item("Type").ToString.ToLower.StartsWith("time") Then
                        SQLVergleichsabfrage &= " FELDTYP='TIMESTAMP',"
                    ElseIf rowfieldexamples.Item("Type").ToString.ToLower.StartsWith("tiny") Then
                        SQLVergleichsabfrage &= " FELDTYP='INTEGER',"
                    ElseIf rowfieldexamples.Item("Type").ToString.ToLower.StartsWith("double") Then
                        SQLVergleichsabfrage &= " FELDTYP='DOUBLE',"
                    ElseIf rowfieldexamples.Item("Type").ToString.ToLower.StartsWith("int") Then
                        SQLVergleichsabfrage &= " FELDTYP='INTEGER',"
                    ElseIf rowfieldexamples.Item("Type").ToString.ToLower.StartsWith("float") Then
                        SQLVergleichsabfrage &= " FELDTYP='DOUBLE',"
                    ElseIf rowfieldexamples.Item("Type").ToString.ToLower.StartsWith("numeric") Or rowfieldexamples.Item("Type").ToString.ToLower.StartsWith("decimal") Then
                        SQLVergleichsabfrage &= " FELDTYP='DOUBLE',"
                    Else
                        SQLVergleichsabfrage &= " FELDTYP='STRING',"
                    End If
                    If InStr(rowfieldexamples.Item("Type").ToString, "(") > 0 Then
                        lngFeldlänge = CLng(Val(Mid(rowfieldexamples.Item("Type").ToString, InStr(rowfieldexamples.Item("Type").ToString, "(") + 1)))
                        SQLVergleichsabfrage &= " FELDLAENGE=" & lngFeldlänge.ToString & ","
                    Else
                        SQLVergleichsabfrage &= " FELDLAENGE =0,"
                    End If
                    ' Every still-existing column becomes visible here, which is why the hiding
                    ' passes below must run after this loop on each call.
                    SQLVergleichsabfrage &= "invisible=0"
                    SQLVergleichsabfrage &= " where Feldzuweisungen.id = " & RowID.ToString & ";"

                    FBExecuteSQLNonQuery(SQLVergleichsabfrage, FB_CON_LieferantTabelle, "")
                End If
            Next
        Next
        ' Reloads the whole mapping table so that the check below also sees the rows inserted
        ' above.
        FBFillDataset("Feldzuweisungen", FBDataAdapter_Feldzuweisungen, "", "", "", FB_CON_LieferantTabelle, Nothing)

        'Feldern die in der Datenbank aber nicht in der Zieltabelle existieren müssen wir Invisible machen

        For Each rowfieldexamples In FBDataset.Tables("Feldzuweisungen").Rows
            ' Rows whose field name starts with SLF_ are never hidden here, and rows for tables
            ' outside Zieltabellen are left alone. Any other row whose column MySQLFieldExists
            ' does not find gets Invisible=1.
            If Not rowfieldexamples.Item("Feldname").ToString.StartsWith("SLF_") Then
                If Zieltabellen.Contains(rowfieldexamples.Item("ZIELTABELLE").ToString) AndAlso Not MySQLFieldExists(rowfieldexamples.Item("ZIELTabelle").ToString, rowfieldexamples.Item("Feldname").ToString) Then
                    SQLVergleichsabfrage = "Update Feldzuweisungen set Invisible=1 where ID=" & rowfieldexamples.Item("ID").ToString & ";"
                    FBExecuteSQLNonQuery(SQLVergleichsabfrage, FB_CON_LieferantTabelle, "")
                    Meldung = "Die Feldzuweisung für " & rowfieldexamples.Item("Feldname").ToString & ", aus Zieltabelle: " & rowfieldexamples.Item("Zieltabelle").ToString & " wurde unsichtbar gemacht."
                    Protokoll.WriteEntry(Meldung, 999)
                End If
            End If
        Next

        '____________________________________________________________
        'Wir setzen bestimmte Felder auf INAKTIV=TRUE Und INVISIBLE = 1
        InaktiveListe.Add("s_articles,id")
        InaktiveListe.Add("s_articles,filtergroupID")
        InaktiveListe.Add("s_articles,main_detail_id")
        InaktiveListe.Add("s_articles,configurator_set_id")
        InaktiveListe.Add("s_articles,shippingtime")
        InaktiveListe.Add("s_articles,slf_hauptartnr")
        InaktiveListe.Add("s_articles_supplier,id")
        InaktiveListe.Add("s_articles_supplier_attributes,id")
        InaktiveListe.Add("s_articles_supplier_attributes,supplierID")
        InaktiveListe.Add("s_articles_details,id")
        InaktiveListe.Add("s_articles_details,articleID")
        InaktiveListe.Add("s_articles_details,kind")
        InaktiveListe.Add("s_articles_details,impressions")
        InaktiveListe.Add("s_articles_attributes,id")
        InaktiveListe.Add("s_articles_attributes,articleID")
        InaktiveListe.Add("s_articles_attributes,articledetailsID")
        InaktiveListe.Add("s_categories,id")
        InaktiveListe.Add("s_categories,mediaID")
        InaktiveListe.Add("s_categories,right")
        InaktiveListe.Add("s_categories,left")
        InaktiveListe.Add("s_categories,parent")
        InaktiveListe.Add("s_categories,path")
        InaktiveListe.Add("s_categories_attributes,id")
        InaktiveListe.Add("s_categories_attributes,categoryID")
        InaktiveListe.Add("s_emarketing_banners,id")
        InaktiveListe.Add("s_emarketing_banners,categoryID")
        InaktiveListe.Add("s_emarketing_banners,extension")
        InaktiveListe.Add("s_emarketing_banners,liveshoppingID")
        InaktiveListe.Add("s_emarketing_banners,img")

        ' Each entry is 'table,column' and is split at the comma into the WHERE clause. This runs
        ' on every call regardless of Zieltabellen and re-hides these columns after the update
        ' loop set Invisible=0.
        For Each Zeile In InaktiveListe
            Dim ZeilenbestandTeilegetrennt() As String
            ZeilenbestandTeilegetrennt = Zeile.Split(","c)
            SQLVergleichsabfrage = "Update Feldzuweisungen set Invisible = 1,inaktiv='TRUE' where Feldzuweisungen.zieltabelle='" & ZeilenbestandTeilegetrennt(0).ToString & "' AND Feldzuweisungen.Feldname='" & ZeilenbestandTeilegetrennt(1).ToString & "';"
            FBExecuteSQLNonQuery(SQLVergleichsabfrage, FB_CON_LieferantTabelle, "")
        Next
        '____________________________________________________________
        'Wir setzen bestimmte Felder auf SICHTBAR
        For Each Zeile In Aktive_ID_Liste
            Dim ZeilenbestandTeilegetrennt() As String
            ZeilenbestandTeilegetrennt = Zeile.Split(","c)
            SQLVergleichsabfrage = "Update Feldzuweisungen set Invisible = 0 where Feldzuweisungen.Zieltabelle='" & ZeilenbestandTeilegetrennt(0).ToString & "' AND Feldzuweisungen.Feldname='" & ZeilenbestandTeilegetrennt(1).ToString & "'"
            SQLVergleichsabfrage &= ";"
            FBExecuteSQLNonQuery(SQLVergleichsabfrage, FB_CON_LieferantTabelle, "")
        Next


        For Each strTabellen In Zieltabellen

        Next

        'Bei allen Ganzzahlfeldern mit der Feldlänge 1 nach Booleanwerten suchen
        If Zieltabellen.Contains("s_articles") Then
            ' Integer fields of length 1, such as tinyint(1), are treated as flags and offered 0
            ' and 1. This overwrites any PossibleValues already set for them.
            SQLVergleichsabfrage = "Update Feldzuweisungen set PossibleValues='0,1' where Feldzuweisungen.Zieltabelle='s_articles' and Feldtyp='INTEGER' and Feldlaenge=1;"
            FBExecuteSQLNonQuery(SQLVergleichsabfrage, FB_CON_LieferantTabelle, "")
        End If
        If Zieltabellen.Contains("s_articles_details") Then
            SQLVergleichsabfrage = "Update Feldzuweisungen set PossibleValues='0,1' where Feldzuweisungen.Zieltabelle='s_articles_details' and Feldtyp='INTEGER' and Feldlaenge=1;"
            FBExecuteSQLNonQuery(SQLVergleichsabfrage, FB_CON_LieferantTabelle, "")
        End If

        Cursor.Current = Cursors.Default
        Return True
    End Function
    ''' <summary>
    ''' Opens the Statistik subfolder of CommonAppDataFolder by starting its path as a process. A
    ''' missing folder only shows a message, and a start failure is logged and shown instead of
    ''' being thrown.
    ''' </summary>
    Public Sub Statistikordner_Öffnen()
        Dim startInfo As New System.Diagnostics.ProcessStartInfo

        Try
            startInfo.FileName = CommonAppDataFolder & "\Statistik"
            If Not Directory.Exists(startInfo.FileName) Then
                Meldung = "den Statistik-Ordner gibt es nicht..."
                MessageBox.Show(Meldung)
                Exit Sub
            End If
            startInfo.WindowStyle = ProcessWindowStyle.Normal
            System.Diagnostics.Process.Start(startInfo)

        Catch ex As Exception
            Meldung = "Der Statistik-Ordner konnte nicht geöffnet werden: " & vbNewLine
            Meldung &= ex.Message
            Protokoll.WriteErrorEntry(Meldung)
            MessageBox.Show(Meldung)
            Exit Sub
        End Try


    End Sub
    ''' <summary>
    ''' Returns the FELDZUWEISUNG text stored for a table/field pair, or an empty string when there
    ''' is no row or the query throws. Parameters keep quotes in the names out of the SQL text, and
    ''' Nothing arguments are sent as empty strings. The command is disposed in every case, while
    ''' the connection is left as it is.
    ''' </summary>
    Public Function GetFXFormel_Wunsch(Feldname As String, Tabellenname As String) As String
        Dim strSql As String
        Dim cmdSQL As FbCommand

        strSql = "Select Feldzuweisung from Feldzuweisungen where Feldzuweisungen.Zieltabelle=@Zieltabelle and Feldzuweisungen.Feldname=@Feldname;"
        cmdSQL = New FbCommand(strSql, FB_CON_LieferantTabelle)
        cmdSQL.Parameters.AddWithValue("@Zieltabelle", If(Tabellenname, ""))
        cmdSQL.Parameters.AddWithValue("@Feldname", If(Feldname, ""))
        Try
            GetFXFormel_Wunsch = StringNOTDBNull(cmdSQL.ExecuteScalar, "")
        Catch ex As Exception
            GetFXFormel_Wunsch = ""
        Finally
            cmdSQL.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Per-album cache: the first s_media_album_settings row for albumid is queried once and kept
    ''' in HashThumbnailSetting, and later calls return it without a query. When the query fails or
    ''' finds no row nothing is stored, so the next call for that album queries again.
    ''' </summary>
    Public Function HashGetThumbnailsetting(albumid As Long) As DataRow
        If Not HashThumbnailSetting.Contains(albumid) Then
            Dim strSQL As String = "Select * from s_media_album_settings where albumid=" & albumid
            If MySQLFillDataset("s_media_album_settings", MysqlDataadapter_S_MEDIA_ALBUM_SETTING, "", strSQL, "") AndAlso Not IsNothing(MySQLDataset.Tables("s_media_album_settings")) AndAlso MySQLDataset.Tables("s_media_album_settings").Rows.Count > 0 Then
                HashThumbnailSetting.Add(albumid, MySQLDataset.Tables("s_media_album_settings").Rows(0))
            End If
            Return HashThumbnailSetting(albumid)
        Else
            Return HashThumbnailSetting(albumid)
        End If
    End Function

    ''' <summary>
    ''' Ensures the remote frontend.xml registers the thumbnail-generation controller service. It
    ''' downloads the file to TEMP_ARTIKEL and returns True at once if the service tag is already
    ''' there. Otherwise it inserts the service block before '&lt;/services&gt;', keeps the remote
    ''' original under a backup name and uploads the patched copy. False means a connection, folder,
    ''' download, format or upload problem, each of which is logged.
    ''' </summary>
    Public Function SW_FrontEndCheck() As Boolean
        Dim CKFTP_Sourcefilename, CKFTP_TargetFilename, CKFTP_Message, TargetStringWork, ShopwareFTP_Path As String
        Dim XMLSourceword, XMLTargetword As String
        TargetStringWork = ""
        XMLTargetword = ""

        ShopwareFTP_Path = StringNOTDBNull(FBGetProgrammParameter("FTPRootfolder", FBProgramParameterType.STRING, "APPPARAMETER", Nothing), "")
        ' Returns before any FTP connection is opened.
        If SWVersionInteger < 5600 Then Return True

        ' An empty string means the connection is up; any other text is the error message.
        CKFTP_Message = ChilkatFtp_Verbindung_Aufbauen(True)
        If CKFTP_Message <> "" Then
            Meldung = "FEHLER beim Versuch die Verbindung zum FTP Server herzustellen." & vbNewLine & CKFTP_Message
            Protokoll.WriteErrorEntry(Meldung)
            Try
                ChilkatFTP.Disconnect()
            Catch ex As Exception

            End Try
            Return False
        End If

        If Not ChilKatFTP_ExistsDir(ShopwareFTP_Path & "/engine/Shopware/Components/DependencyInjection/Controllers/") Then
            Meldung = "Der Ordner: " & ShopwareFTP_Path & "/engine/Shopware/Components/DependencyInjection/Controllers kann nicht gefunden werden."
            Protokoll.WriteErrorEntry(Meldung)
            Return False
        Else
            CKFTP_Sourcefilename = ShopwareFTP_Path & "/engine/Shopware/Components/DependencyInjection/Controllers/" & "frontend.xml"
            CKFTP_TargetFilename = CommonAppDataFolder & "\TEMP_ARTIKEL\frontend.xml"
            Try
                ' Any error here, for example when there is no previous local copy, is ignored.
                File.Delete(CKFTP_TargetFilename)
            Catch ex As Exception

            End Try

            If Not ChilkatFTP.GetFile(CKFTP_Sourcefilename, CKFTP_TargetFilename) Then
                Try
                    Protokoll.WriteErrorEntry(ChilkatFTP.LastErrorText)
                Catch ex As Exception
                End Try
                Return False
            Else
                TargetStringWork = My.Computer.FileSystem.ReadAllText(CKFTP_TargetFilename)
                ' This exact service tag marks a file that is already patched, so repeat runs
                ' leave it unchanged.
                If TargetStringWork.Contains("<service id=""shopware_controllers_frontend_csgeneratethumnailsfrommediaid"" class=""Shopware_Controllers_Frontend_CSGenerateThumnailsFromMediaID"">") Then
                    Meldung = "Der notwendige Wert für SynoNor ist bereits in der XML Datei vorhanden."
                    Protokoll.WriteEntryProcedure(Meldung, 999)
                    Return True
                End If
                If Not TargetStringWork.Contains("</services>") Then
                    Meldung = "Es scheint sich nicht um eine gültige XML Datei zu handeln - bitte kontaktieren Sie Allerex."
                    Protokoll.WriteErrorEntry(Meldung)
                    Return False
                Else
                    ' InStr is 1-based. If '</services>' starts at position p, Left takes the p-1
                    ' characters before it and Mid takes the rest from p, so the new block lands
                    ' just before the first closing tag. For example, p = 101 keeps characters 1
                    ' to 100 in front.
                    XMLSourceword = Left(TargetStringWork, InStr(TargetStringWork, "</services>") - 1)
                    XMLTargetword = Mid(TargetStringWork, InStr(TargetStringWork, "</services>"))
                    TargetStringWork = XMLSourceword
                    TargetStringWork &= vbNewLine
                    TargetStringWork &= "        <service id=""shopware_controllers_frontend_csgeneratethumnailsfrommediaid"" class=""Shopware_Controllers_Frontend_CSGenerateThumnailsFromMediaID"">" & vbNewLine
                    TargetStringWork &= "            <tag name=""shopware.controller"" module=""frontend"" controller=""csgeneratethumnailsfrommediaid""/>" & vbNewLine
                    TargetStringWork &= "        </service>" & vbNewLine & vbNewLine
                    TargetStringWork &= XMLTargetword
                    My.Computer.FileSystem.WriteAllText(CKFTP_TargetFilename, TargetStringWork, False)
                    ' Set only when the rename is confirmed by the source name no longer existing,
                    ' so the restore below never moves a backup over a file that stayed in place.
                    Dim blnOriginalUmbenannt As Boolean = False
                    If ChilkatFTP_ExistsFile(CKFTP_Sourcefilename) Then
                        ChilKatFTP_RenameFile(CKFTP_Sourcefilename, ShopwareFTP_Path & "/engine/Shopware/Components/DependencyInjection/Controllers/" & "frontend_org_slswflex.xml")
                        blnOriginalUmbenannt = Not ChilkatFTP_ExistsFile(CKFTP_Sourcefilename)
                    End If
                    Dim retUpload_File As Chilkat_Upload_Result
                    ' Uploads the patched local file under the original remote name. On error, the
                    ' original is renamed back if it was moved.
                    retUpload_File = ChilkatFTP_Uploadfile(CKFTP_TargetFilename, CKFTP_Sourcefilename, True, False)
                    If retUpload_File = Chilkat_Upload_Result.error Then
                        Meldung = "Ein Fehler ist aufgetreten beim Versuch eine Datei hochzuladen: " & ChilkatFTP.LastErrorText
                        Protokoll.WriteErrorEntry(Meldung)
                        If blnOriginalUmbenannt Then
                            ChilKatFTP_RenameFile(ShopwareFTP_Path & "/engine/Shopware/Components/DependencyInjection/Controllers/" & "frontend_org_slswflex.xml", CKFTP_Sourcefilename)
                        End If
                        Return False
                    Else
                        Protokoll.WriteEntry("Der notwendige Eintrag zum Registrieren der SynoNor PHP Dateien in der frontend.xml Datei wurde gemacht.", 999)
                        Return True
                    End If
                End If
            End If

        End If
    End Function

End Module
