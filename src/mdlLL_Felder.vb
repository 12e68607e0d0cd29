' Provides the helpers behind the field-assignment screens and the sync status display.
' DefineDGVFelderCol builds the grid columns, and Abgleich_DGVStatus_Eintragen writes timestamped
' messages into two status tables of the shared DGVStatusDataset, keeping each table short. The
' other functions build Firebird SQL against FELDZUWEISUNGEN with single quotes doubled in literal
' values. They run it through FBFillDataset, which is then read back from FBDataset under the same
' table name, or through FBGetOneStringValue. CheckInternetZeit and RemoveDoubleSyncZeit_Parameter
' are separate maintenance steps: a clock check and a cleanup of duplicate APPPARAMETER rows.
Imports FirebirdSql.Data.FirebirdClient
Imports PureComponents.EntrySet.Lists

Module mdlLL_Felder
    ''' <summary>
    ''' Chooses the status table that Abgleich_DGVStatus_Eintragen writes to: BESTELLUNG writes to
    ''' the table named "BESTELLUNGEN" and ARTIKEL to "ARTIKEL".
    ''' </summary>
    Enum DGVStatustabelle
        BESTELLUNG = 0
        ARTIKEL = 1
    End Enum

    Public DGVUpload_LastID As Integer = 0
    Public DGVDownload_LastID As Integer = 0


    Enum Abgleich_Status
        AUS = 0
        GESTARTET = 1
        WARTEND = 2
    End Enum

    ''' <summary>
    ''' Severity of a status message. The FEHLERSTATUS column stores the member's name as text (for
    ''' example "hellrot"), not its number, so anything reading that column must compare against
    ''' these names.
    ''' </summary>
    Enum Meldungsfarbe
        neutral = 0
        hellgrün = 1
        grün = 2
        hellgelb = 3
        gelb = 4
        hellrot = 5
        rot = 6

    End Enum
    ''' <summary>
    ''' Builds one LightGrid column bound to the uppercased column name. Known names get a caption,
    ''' a data type, an alignment and a visibility. Names not listed in the Select Case keep the
    ''' library defaults and only get a width.
    ''' </summary>
    Function DefineDGVFelderCol(Spalte As String) As LightGridColumn
        Dim myGridColumn As LightGridColumn
        ' Uppercasing first makes the match case-insensitive: "feldname" and "FeldName" both reach
        ' Case "FELDNAME". The binding also uses the uppercase name, so the data source must
        ' expose the column under that name.
        Spalte = UCase(Spalte)
        myGridColumn = New LightGridColumn(Spalte)

        ' The display and value bindings point at the same column, so the cell shows the stored
        ' value itself.
        myGridColumn.ColumnBinding.DisplayMember = Spalte
        myGridColumn.ColumnBinding.ValueMember = Spalte
        myGridColumn.AllowFilterMenu = False

        Select Case Spalte
            Case "FELDNAME"
                myGridColumn.DataType = LightGridColumnDataType.String
                myGridColumn.Text = "Feldname"
            Case "FELDTYP"
                myGridColumn.DataType = LightGridColumnDataType.String
                myGridColumn.Text = "Feldtyp"
            Case "FELDBESCHREIBUNG"
                myGridColumn.DataType = LightGridColumnDataType.String
                myGridColumn.Text = "Feldbeschreibung"
            Case "ZIELTABELLE"
                myGridColumn.DataType = LightGridColumnDataType.String
                myGridColumn.Text = "Zieltabelle"
            ' FELDLAENGE is bound as a string, not a number, but is centred like the flag columns.
            Case "FELDLAENGE"
                myGridColumn.TextCellAlignment = Drawing.ContentAlignment.MiddleCenter
                myGridColumn.TextAlignment = Drawing.ContentAlignment.MiddleCenter
                myGridColumn.DataType = LightGridColumnDataType.String
                myGridColumn.Text = "Feldlänge"
            Case "FELDZUWEISUNG"
                myGridColumn.DataType = LightGridColumnDataType.String
                myGridColumn.Text = "Feldzuweisung"
            Case "VORGABE"
                myGridColumn.DataType = LightGridColumnDataType.String
                myGridColumn.Text = "Vorgabe"
            Case "HILFE"
                myGridColumn.DataType = LightGridColumnDataType.String
                myGridColumn.Text = "Hilfe"
            ' Flag columns share one pattern: a Boolean data type, a ComboBox editor and centred
            ' text.
            Case "FELDNOUPDATE"
                myGridColumn.DataType = LightGridColumnDataType.Boolean
                myGridColumn.EditControlType = LightGridEditControlType.ComboBox
                myGridColumn.Text = "nicht aktualisieren"
                myGridColumn.TextCellAlignment = Drawing.ContentAlignment.MiddleCenter
                myGridColumn.TextAlignment = Drawing.ContentAlignment.MiddleCenter
            Case "ISTREFERENZ"
                myGridColumn.DataType = LightGridColumnDataType.Boolean
                myGridColumn.EditControlType = LightGridEditControlType.ComboBox
                myGridColumn.Text = "Referenz"
                myGridColumn.TextCellAlignment = Drawing.ContentAlignment.MiddleCenter
                myGridColumn.TextAlignment = Drawing.ContentAlignment.MiddleCenter
            Case "HTML"
                myGridColumn.DataType = LightGridColumnDataType.Boolean
                myGridColumn.EditControlType = LightGridEditControlType.ComboBox
                myGridColumn.Text = "HTML"
                myGridColumn.TextCellAlignment = Drawing.ContentAlignment.MiddleCenter
                myGridColumn.TextAlignment = Drawing.ContentAlignment.MiddleCenter
            Case "HTML_SCHRIFTART"
                myGridColumn.DataType = LightGridColumnDataType.Boolean
                myGridColumn.EditControlType = LightGridEditControlType.ComboBox
                myGridColumn.Text = "HTML Schriftart"
                myGridColumn.TextCellAlignment = Drawing.ContentAlignment.MiddleCenter
                myGridColumn.TextAlignment = Drawing.ContentAlignment.MiddleCenter
            Case "PFLICHT"
                myGridColumn.DataType = LightGridColumnDataType.Boolean
                myGridColumn.EditControlType = LightGridEditControlType.ComboBox
                myGridColumn.Text = "Pflicht"
                myGridColumn.TextCellAlignment = Drawing.ContentAlignment.MiddleCenter
                myGridColumn.TextAlignment = Drawing.ContentAlignment.MiddleCenter
            Case "INAKTIV"
                myGridColumn.DataType = LightGridColumnDataType.Boolean
                myGridColumn.EditControlType = LightGridEditControlType.ComboBox
                myGridColumn.Text = "inaktiv"
                myGridColumn.TextCellAlignment = Drawing.ContentAlignment.MiddleCenter
                myGridColumn.TextAlignment = Drawing.ContentAlignment.MiddleCenter

            Case "CHANGETIME"
                myGridColumn.DataType = LightGridColumnDataType.String
                myGridColumn.Text = "geändert"
                myGridColumn.TextCellAlignment = Drawing.ContentAlignment.MiddleCenter
                myGridColumn.TextAlignment = Drawing.ContentAlignment.MiddleCenter
            ' ID, GESPERRT, USEDIDENTIFIERS, POSSIBLEVALUES and UNTERSCHIED are bound but hidden,
            ' so their values stay in the row for code while the user does not see them.
            Case "ID"
                myGridColumn.DataType = LightGridColumnDataType.String
                myGridColumn.Text = "ID"
                myGridColumn.Visible = False
            Case "GESPERRT"
                myGridColumn.DataType = LightGridColumnDataType.Boolean
                myGridColumn.EditControlType = LightGridEditControlType.ComboBox
                myGridColumn.Text = "gesperrt"
                myGridColumn.TextCellAlignment = Drawing.ContentAlignment.MiddleCenter
                myGridColumn.TextAlignment = Drawing.ContentAlignment.MiddleCenter
                myGridColumn.Visible = False
            Case "USEDIDENTIFIERS"
                myGridColumn.DataType = LightGridColumnDataType.String
                myGridColumn.Text = "USEDIDENTIFIERS"
                myGridColumn.TextCellAlignment = Drawing.ContentAlignment.MiddleCenter
                myGridColumn.TextAlignment = Drawing.ContentAlignment.MiddleCenter
                myGridColumn.Visible = False

            Case "POSSIBLEVALUES"
                myGridColumn.DataType = LightGridColumnDataType.String
                myGridColumn.Text = "POSSIBLEVALUES"
                myGridColumn.TextCellAlignment = Drawing.ContentAlignment.MiddleCenter
                myGridColumn.TextAlignment = Drawing.ContentAlignment.MiddleCenter
                myGridColumn.Visible = False
            Case "UNTERSCHIED"
                myGridColumn.DataType = LightGridColumnDataType.Boolean
                myGridColumn.EditControlType = LightGridEditControlType.ComboBox
                myGridColumn.Text = "Unterschied"
                myGridColumn.TextCellAlignment = Drawing.ContentAlignment.MiddleCenter
                myGridColumn.TextAlignment = Drawing.ContentAlignment.MiddleCenter
                myGridColumn.Visible = False
        End Select
        ' Width follows visibility, so hidden columns take no space and visible ones get 100. For
        ' an unmatched name, whatever default visibility the column has decides its width.
        If Not myGridColumn.Visible Then
            myGridColumn.Width = 0
        Else
            myGridColumn.Width = 100
        End If
        Return myGridColumn
    End Function

    ''' <summary>
    ''' Appends a message with the time of day to the chosen status table, then trims older rows.
    ''' Blank or whitespace-only messages are ignored. The outer Try swallows every exception, so
    ''' writing a status line can never interrupt the calling sync step.
    ''' </summary>
    Sub Abgleich_DGVStatus_Eintragen(Tabellenname As DGVStatustabelle, Ereignis As String, Fehlerstatus As Meldungsfarbe)

        If Trim(Ereignis) = "" Then Exit Sub
        Try
            Dim newRow As DataRow
            Dim foundRows() As DataRow
            Dim myID As Integer

            Select Case Tabellenname

                Case DGVStatustabelle.ARTIKEL
                    ' If the status table has not been created in DGVStatusDataset, the message is
                    ' dropped silently.
                    If IsNothing(DGVStatusDataset.Tables("ARTIKEL")) Then
                        Exit Sub
                    End If
                    newRow = DGVStatusDataset.Tables("ARTIKEL").NewRow
                    ' Only the time of day is stored, with no date, so entries from different days
                    ' cannot be told apart by UHRZEIT.
                    newRow("UHRZEIT") = Format(Now, "HH:mm:ss")
                    newRow("Ereignis") = Ereignis
                    ' Maps each enum member to its name. A value outside the enum matches no case
                    ' and leaves FEHLERSTATUS unset.
                    Select Case Fehlerstatus

                        Case Meldungsfarbe.gelb
                            newRow("FEHLERSTATUS") = Meldungsfarbe.gelb.ToString
                        Case Meldungsfarbe.grün
                            newRow("FEHLERSTATUS") = Meldungsfarbe.grün.ToString
                        Case Meldungsfarbe.hellgelb
                            newRow("FEHLERSTATUS") = Meldungsfarbe.hellgelb.ToString
                        Case Meldungsfarbe.hellgrün
                            newRow("FEHLERSTATUS") = Meldungsfarbe.hellgrün.ToString
                        Case Meldungsfarbe.hellrot
                            newRow("FEHLERSTATUS") = Meldungsfarbe.hellrot.ToString
                        Case Meldungsfarbe.neutral
                            newRow("FEHLERSTATUS") = Meldungsfarbe.neutral.ToString
                        Case Meldungsfarbe.rot
                            newRow("FEHLERSTATUS") = Meldungsfarbe.rot.ToString
                    End Select

                    ' In the ARTIKEL branch a failed Add is swallowed here and the trim step below
                    ' still runs. In the BESTELLUNG branch a failed Add jumps to the outer Catch
                    ' and skips trimming.
                    Try
                        DGVStatusDataset.Tables("ARTIKEL").Rows.Add(newRow)
                    Catch ex As Exception

                    End Try
                    ' Trimming relies on the table assigning ID to the new row, because ID is read
                    ' after Add. Example: the table has more than 100 rows and the new row gets ID
                    ' 250, so rows with ID below 150 are removed and IDs 150 to 250 remain.
                    If DGVStatusDataset.Tables("ARTIKEL").Rows.Count > 100 Then
                        myID = CInt(newRow("ID"))
                        ' "Artikel" finds the same table as "ARTIKEL" because DataTableCollection
                        ' name lookup ignores case when no two tables differ only in case.
                        foundRows = DGVStatusDataset.Tables("Artikel").Select("ID<" & (myID - 100).ToString)
                        If foundRows.Length > 0 Then
                            ' The rows to remove come from Select, a separate array, so removing
                            ' them does not modify the collection being enumerated.
                            For Each MyRow In foundRows
                                DGVStatusDataset.Tables("Artikel").Rows.Remove(MyRow)
                            Next

                        End If

                    End If


                Case DGVStatustabelle.BESTELLUNG
                    If IsNothing(DGVStatusDataset.Tables("BESTELLUNGEN")) Then Exit Sub

                    newRow = DGVStatusDataset.Tables("BESTELLUNGEN").NewRow
                    newRow("UHRZEIT") = Format(Now, "HH:mm:ss")
                    newRow("Ereignis") = Ereignis
                    Select Case Fehlerstatus
                        Case Meldungsfarbe.gelb
                            newRow("FEHLERSTATUS") = Meldungsfarbe.gelb.ToString
                        Case Meldungsfarbe.grün
                            newRow("FEHLERSTATUS") = Meldungsfarbe.grün.ToString
                        Case Meldungsfarbe.hellgelb
                            newRow("FEHLERSTATUS") = Meldungsfarbe.hellgelb.ToString
                        Case Meldungsfarbe.hellgrün
                            newRow("FEHLERSTATUS") = Meldungsfarbe.hellgrün.ToString
                        Case Meldungsfarbe.hellrot
                            newRow("FEHLERSTATUS") = Meldungsfarbe.hellrot.ToString
                        Case Meldungsfarbe.neutral
                            newRow("FEHLERSTATUS") = Meldungsfarbe.neutral.ToString
                        Case Meldungsfarbe.rot
                            newRow("FEHLERSTATUS") = Meldungsfarbe.rot.ToString
                    End Select


                    DGVStatusDataset.Tables("BESTELLUNGEN").Rows.Add(newRow)

                    ' Same trimming rule as the ARTIKEL branch: once there are more than 100 rows,
                    ' rows with an ID more than 100 below the new row's ID are removed.
                    If DGVStatusDataset.Tables("BESTELLUNGEN").Rows.Count > 100 Then
                        myID = CInt(newRow("ID"))
                        foundRows = DGVStatusDataset.Tables("BESTELLUNGEN").Select("ID<" & (myID - 100).ToString)
                        If foundRows.Length > 0 Then
                            For Each MyRow In foundRows
                                DGVStatusDataset.Tables("BESTELLUNGEN").Rows.Remove(MyRow)
                            Next

                        End If

                    End If
                Case Else

            End Select
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Compares the local clock with the time returned by Atomzeit for the NTP pool. The message is
    ''' returned and also left in the shared Meldung; it is empty when the clock is within the
    ''' threshold. A deviation is logged through WriteEntryProcedure with code 999, and an
    ''' unreadable online time is logged as an error.
    ''' </summary>
    Function CheckInternetZeit() As String
        'prüft ob die Systemzeit des momentanen Rechners richtig eingestellt ist durch abfrage der Internetzeit
        Dim datOnline, datPC As Date
        datOnline = Atomzeit("europe.pool.ntp.org")
        datPC = Now
        Meldung = ""
        ' For a Date, Nothing is the default value (DateTime.MinValue), so a default date from
        ' Atomzeit is treated as "no internet time available".
        If datOnline <> Nothing Then
            ' The value from ZeitdifferenzZweiUhrzeiten is compared with 20, which the message
            ' states as 20 seconds.
            If ZeitdifferenzZweiUhrzeiten(datOnline, datPC) > 20 Then
                Meldung = "Die Uhrzeit dieses Rechners weicht um mehr als 20 Sekunden von der tatsächlichen Uhrzeit ab."
                ' Chr(13) & Chr(10) puts the two times on a new line in the message.
                Meldung = Meldung & Chr(13) & Chr(10)
                Meldung = Meldung & "Internetzeit: " & datOnline.ToString & " - lokale Zeit: " & datPC
                Protokoll.WriteEntryProcedure(Meldung, 999)
            End If
        Else
            Meldung = "Die Internet-Zeit kann nicht eingelesen werden. Bitte achten Sie darauf, dass die Uhrzeit dieses Rechners stimmt."
            Protokoll.WriteErrorEntry("CheckInternetZeit: " & Meldung)
        End If
        Return Meldung
    End Function


    ''' <summary>
    ''' Collects the uppercase, de-duplicated identifiers needed by field assignments for the given
    ''' target tables. Only rows that have an assignment, are not inactive, are visible and have
    ''' USEDIDENTIFIERS qualify. Names from BestandsZuweisungsvariablenlist come first, then names
    ''' from the query rows in row order. With Speedlizenz the finished list is passed through
    ''' SpeedGetBenötigteZuweisungsVariablen.
    ''' </summary>
    Function GetBenötigteZuweisungsVariablen(Zieltabellen As List(Of String), Optional Zielfelder As List(Of String) = Nothing, Optional Quelltabelle As String = "", Optional SonderANDFeld As String = "", Optional Speedlizenz As Boolean = False, Optional BestandsZuweisungsvariablenlist As List(Of String) = Nothing) As List(Of String)
        Dim mySql As String
        Dim datRow As DataRow

        Dim BenötigteVariablen As New List(Of String) ' Liste aller benötigten Identifiers

        'Benötigte Feldzuweisungen durch Identifiers holen
        mySql = "Select id,feldname,usedidentifiers from Feldzuweisungen where "

        ' The source-table condition is joined with AND in front of the bracketed group of
        ' target-table conditions.
        If Quelltabelle <> "" Then
            mySql = mySql & "Quelltabelle='" & Replace(Quelltabelle, "'", "''") & "' AND "
        End If
        mySql = mySql & " ("

        Dim str As String
        ' Each target table adds " zieltabelle='X' OR", so the group matches any of the given
        ' tables.
        For Each str In Zieltabellen
            mySql = mySql & " zieltabelle='" & Replace(str, "'", "''") & "' OR"
        Next

        ' Removing the last three characters drops the trailing " OR". Example: tables A and B
        ' give " ( zieltabelle='A' OR zieltabelle='B'" before the bracket is closed.
        mySql = mySql.Substring(0, mySql.Length - 3)

        mySql = mySql & ") and char_length(Feldzuweisung)>0 and upper(inaktiv)<>'TRUE' and invisible=0 "

        ' Feldzuweisung nur holen, wenn es auch verwendet wird
        mySql = mySql & " and char_length(USEDIDENTIFIERS)>0 "

        ' SonderANDFeld is inserted verbatim without quote doubling, so the caller must pass a
        ' complete, valid SQL condition.
        If SonderANDFeld <> "" Then
            mySql = mySql & " AND " & SonderANDFeld
        End If
        mySql = mySql & ";"
        FBFillDataset("Feldzuweisungen_Einzel", 11, "", mySql, "", Nothing, Nothing)

        ' If the result table is missing, the error is logged and an empty list is returned. In
        ' that case even the names in BestandsZuweisungsvariablenlist are not returned.
        If IsNothing(FBDataset.Tables("Feldzuweisungen_Einzel")) Then
            Protokoll.WriteErrorEntry("Fehler bei 'GetBenötigteZuweisungsVariablen: " & mySql)
            Return New List(Of String)
        End If

        'Hinzufügen aller BestandsZuweisungsvariablen
        If Not IsNothing(BestandsZuweisungsvariablenlist) Then

            ' Each entry may hold several comma-separated names. Empty pieces are skipped and
            ' names are uppercased before the duplicate check, but they are not trimmed, so " A"
            ' and "A" stay distinct.
            For Each strvars As String In BestandsZuweisungsvariablenlist

                Dim zuweisungsvariable() As String = strvars.Split(","c)
                For Each str In zuweisungsvariable
                    If str.Length > 0 Then
                        If Not BenötigteVariablen.Contains(str.ToUpper) Then
                            BenötigteVariablen.Add(str.ToUpper)
                        End If
                    End If
                Next
            Next

        End If


        For Each datRow In FBDataset.Tables("Feldzuweisungen_Einzel").Rows
            ' A Zielfelder of Nothing accepts every field. Otherwise FELDNAME must match an entry
            ' exactly, because List.Contains compares strings with case sensitivity.
            If IsNothing(Zielfelder) OrElse (Zielfelder.Contains(datRow("FELDNAME").ToString)) Then

                Dim uIdentifiers() As String = datRow("USEDIDENTIFIERS").ToString.Split(","c)
                For Each str In uIdentifiers
                    If str.Length > 0 Then
                        If Not BenötigteVariablen.Contains(str.ToUpper) Then
                            BenötigteVariablen.Add(str.ToUpper)
                        End If
                    End If
                Next
            End If
        Next

        If Speedlizenz = True Then
            BenötigteVariablen = SpeedGetBenötigteZuweisungsVariablen(BenötigteVariablen)
        End If

        Return BenötigteVariablen


    End Function


    ''' <summary>
    ''' Returns the Feldzuweisung text for one field of one target table, taken from a row that is
    ''' not inactive and is visible. A Subshop of -100 means no subshop filter, and a missing
    ''' connection falls back to FB_Tabellen.
    ''' </summary>
    Function GetFeldzuweisung(Zieltabelle As String, Feldname As String, Optional Subshop As Integer = -100, Optional FBCon As FbConnection = Nothing) As String
        If IsNothing(FBCon) Then
            FBCon = FB_Tabellen
        End If
        Dim Ergebnis As String

        Dim mySql As String

        ' Only a Subshop other than -100 adds "and subshop = n", so -100 cannot be used to query a
        ' real subshop numbered -100.
        If Subshop = -100 Then
            mySql = "Select Feldzuweisung from feldzuweisungen where Feldname='" & Replace(Feldname, "'", "''") & "' and zieltabelle='" & Replace(Zieltabelle, "'", "''") & "' and upper(inaktiv)<>'TRUE' and invisible=0;"
        Else
            mySql = "Select Feldzuweisung from feldzuweisungen where Feldname='" & Replace(Feldname, "'", "''") & "' and zieltabelle='" & Replace(Zieltabelle, "'", "''") & "' and upper(inaktiv)<>'TRUE' and invisible=0 "
            mySql = mySql & " and subshop = " & Subshop.ToString & ";"
        End If

        Ergebnis = FBGetOneStringValue(mySql, "", FBCon)
        Return Ergebnis
    End Function

    ''' <summary>
    ''' Splits the USEDIDENTIFIERS text of one field assignment on commas, drops empty pieces and
    ''' keeps the first occurrence of each name. Example: "A,B,,A" gives [A, B]. Unlike
    ''' GetBenötigteZuweisungsVariablen, names are neither uppercased nor trimmed.
    ''' </summary>
    Function GetUsedIdentifiers(Zieltabelle As String, Feldname As String) As List(Of String)
        Dim Ergebnis As String
        Dim newErgebnislist As List(Of String) = New List(Of String)
        Dim arrErgebnis() As String
        Dim mySql As String

        mySql = "Select usedIdentifiers from Feldzuweisungen where Feldname='" & Replace(Feldname, "'", "''") & "' and zieltabelle='" & Replace(Zieltabelle, "'", "''") & "' and upper(inaktiv)<>'TRUE' and invisible=0;"
        Ergebnis = FBGetOneStringValue(mySql, "", Nothing)
        arrErgebnis = Ergebnis.Split(","c)

        newErgebnislist.Clear()
        For Each Ergebnis In arrErgebnis
            If Ergebnis.Length > 0 AndAlso Not newErgebnislist.Contains(Ergebnis) Then
                newErgebnislist.Add(Ergebnis)
            End If
        Next
        Return newErgebnislist
    End Function

    ''' <summary>
    ''' sucht alle Zuweisungsvariablen im Feld USEDIDENTIFIERS der Tabelle FELDZUWEISUNGEN für die angegebene Tabelle
    ''' Es werden die Standardnamen eingetragen.
    ''' Haben Tabellen alternative Namen ist für diese Tabellen zu sorgen, z. B. Tabelle .BESTELLER bei der ARTIKEL eine andere Bedeutung hat
    ''' als bei BESTELLUNG
    ''' </summary>
    Function GetAllUsedIdentifiers(Tabelle As String) As List(Of String)

        Dim myList As List(Of String) = New List(Of String)
        Dim mySql As String

        ' Tabelle is uppercased so it matches the uppercased USEDIDENTIFIERS from the query in
        ' both the LIKE pattern and the ordinal StartsWith check.
        Tabelle = Tabelle.ToUpper
        myList.Clear()

        ' ARTIKEL and ARTIKELKATEGORIEN always get their key identifier at the start of the list,
        ' even if no assignment uses it.
        Select Case Tabelle

            Case "ARTIKEL"
                myList.Add("!ARTNR")
            Case "ARTIKELKATEGORIEN"
                myList.Add("!NR")
        End Select
        ' Reads each distinct trimmed, uppercased USEDIDENTIFIERS text that contains "TABELLE."
        ' anywhere and is not inactive. Unlike the other queries in this module, it has no
        ' invisible filter.
        mySql = "select trim(upper(USEDIDENTIFIERS)) as UsedIdentifiers from feldzuweisungen where feldzuweisungen.USEDIDENTIFIERS is not null"
        mySql = mySql & " And feldzuweisungen.USEDIDENTIFIERS <>'' and Upper(Feldzuweisungen.usedidentifiers) like '%" & Replace(Tabelle, "'", "''") & ".%'"
        mySql = mySql & " and trim(upper(Feldzuweisungen.inaktiv))<>'TRUE'"
        mySql = mySql & " group by usedidentifiers;"
        If FBFillDataset("USEDIDENTIFIERS", FBDataAdapter_UsedIdentifiers, "", mySql, "", Nothing, Nothing) Then
            Dim datRow As DataRow
            Dim einzelidentifier() As String
            Dim str As String
            For Each datRow In FBDataset.Tables("USEDIDENTIFIERS").Rows
                einzelidentifier = datRow("USEDIDENTIFIERS").ToString.Split(",")
                For Each str In einzelidentifier
                    str = str.Trim
                    ' LIKE only checks that "TABELLE." appears somewhere in the list, so each name
                    ' is checked again for the prefix, and the prefix is cut off. Example: with
                    ' Tabelle "ARTIKEL", "ARTIKEL.PREIS, BESTELLUNG.NR" yields "PREIS", and
                    ' "XARTIKEL.Y" is rejected.
                    If str.Length > 0 And str.StartsWith(Tabelle & ".", StringComparison.Ordinal) Then
                        If Not myList.Contains(str.Substring(Tabelle.Length + 1)) Then myList.Add(str.Substring(Tabelle.Length + 1))
                    End If
                Next
            Next
        End If

        Return myList


    End Function

    ''' <summary>
    ''' For each listed parameter name, keeps the APPPARAMETER row with the lowest ID and deletes
    ''' every later row with the same PARANAME. Nothing is deleted unless the lookup returns a
    ''' positive ID.
    ''' </summary>
    Sub RemoveDoubleSyncZeit_Parameter()
        Dim ParameterListen As New List(Of String)
        ParameterListen.Add("SYNCZEIT_BESTELLUNGEN_LTZERFOLG")
        ParameterListen.Add("SYNCZEIT_ARTIK_LTZERFOLG")
        Dim Paraname As String
        For Each Paraname In ParameterListen
            Dim ID As Long
            ' "first 1" with ORDER BY ID returns the oldest row, which is the one that survives
            ' the delete below.
            ID = FBGetIDVALUE("SELECT first 1 APPPARAMETER.ID FROM APPPARAMETER WHERE PARANAME = '" & Paraname & "'" & " ORDER BY APPPARAMETER.ID;", Nothing)

            If ID > 0 Then
                Dim mySql As String = "delete from AppParameter WHERE PARANAME = '" & Paraname & "' and ID>" & ID.ToString & ";"
                Dim myAllgfehler As String = ""
                FBExecuteSQLNonQuery(mySql, Nothing, myAllgfehler)
            End If

        Next

    End Sub

End Module
