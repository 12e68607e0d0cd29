' Rebuilds the local SWARTICLES table from the shop's MySQL article tables on a BackgroundWorker,
' then shows the outcome in the form. DoWork clears the table, builds a MySQL SELECT and a
' matching Firebird INSERT header from the same LIEFPARAMETER switches, and writes rows in batches
' of 20. It reports progress and messages only through ReportProgress with a BGWProgress object.
' ProgressChanged turns those reports into the progress bar and the DGVStatus log on the UI
' thread. RunWorkerCompleted reads Error, Cancelled and Result in that order and sets
' BGWReorganisieren_Status to FERTIG or ABBRUCH.
Imports System.ComponentModel
Imports MySql.Data.MySqlClient

Partial Public Class FrmAbgleich
    Inherits System.Windows.Forms.Form

#Region "Reorganisieren"

#Region "Reorganisieren Bearbeiten"

    ''' <summary>
    ''' Runs on the worker thread. Empties SWARTICLES and refills it from the shop's MySQL tables,
    ''' reporting through ReportProgress only. e.Result 100 means finished, and also nothing to
    ''' load; 0 means a read or insert failed.
    ''' </summary>
    Private Sub BGWReorganisieren_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        ' Alle Daten aus MySQL in die Firebird lesen.
        Dim sWhere As String = ""
        Dim MySQLString As String = ""
        Dim sLieferantenanzahl As String
        Dim temp As String = ""
        Dim FBString As String = ""
        Dim rowcountReorganisieren As Integer = 0
        Dim i As Integer = 0
        Dim counter As Integer = 0
        Dim Fehler As String = ""

        ' When this parameter is anything other than "EIN", the read below is limited to the
        ' current supplier's order-number prefix.
        sLieferantenanzahl = FBGetProgrammParameter("LIEFERANTENANZAHL", FBProgramParameterType.STRING, "APPPARAMETER", Nothing)

        ' The sender is the worker itself, and progress can only reach the UI through its
        ' ReportProgress. The BGWProgress instance is reused for every report.
        Dim bgwUploadData As BackgroundWorker = CType(sender, BackgroundWorker)
        Dim bgwArticleProgress As New BGWProgress

        ' Every run replaces the whole table, so no earlier rows survive a reorganisation.
        FBDeleteTableContent("SWARTICLES", FB_CON_LieferantTabelle)

        ' The sequence restarts at 1 so the IDs of the refilled table begin again after the
        ' delete.
        temp = "ALTER SEQUENCE GEN_SWARTICLES_ID RESTART WITH 1;"
        FBExecuteSQLNonQuery(temp, FB_CON_LieferantTabelle, "")

        ' These five switches, and the twenty SWCHANGEATTR switches below, decide which columns
        ' appear in the SELECT and in the INSERT. The row loop checks the same flags again, so the
        ' values stay in the same order as the column list.
        Dim bSWCHANGEACTIVE As Boolean = FBGetProgrammParameter("SWCHANGEACTIVE", FBProgramParameterType.BOOLEAN, "LIEFPARAMETER", FB_CON_LieferantTabelle)
        Dim bSWCHANGECHANGETIME As Boolean = FBGetProgrammParameter("SWCHANGECHANGETIME", FBProgramParameterType.BOOLEAN, "LIEFPARAMETER", FB_CON_LieferantTabelle)
        Dim bSWCHANGEINSTOCK As Boolean = FBGetProgrammParameter("SWCHANGEINSTOCK", FBProgramParameterType.BOOLEAN, "LIEFPARAMETER", FB_CON_LieferantTabelle)
        Dim bSWCHANGELASTSTOCK As Boolean = FBGetProgrammParameter("SWCHANGELASTSTOCK", FBProgramParameterType.BOOLEAN, "LIEFPARAMETER", FB_CON_LieferantTabelle)
        Dim bSWCHANGESHIPPINGTIME As Boolean = FBGetProgrammParameter("SWCHANGESHIPPINGTIME", FBProgramParameterType.BOOLEAN, "LIEFPARAMETER", FB_CON_LieferantTabelle)

        ' The array is declared with upper bound 20, giving indexes 0 to 20. Only 1 to 20 are
        ' used, so index i matches attr i.
        Dim bAttributeGeaendert(20) As Boolean

        Null_setzen_Standardwerte()

        MySQLString = "Select s_articles_details.id  as sad_articledetailsid, " & Chr(13) & Chr(10)
        MySQLString += "  s_articles_details.articleid as  sad_articleid, " & Chr(13) & Chr(10)
        MySQLString += "  trim(upper(s_articles_details.ordernumber)) as  sad_ordernumber, " & Chr(13) & Chr(10)
        ' FBString becomes the column header of a multi-row INSERT. Each MySQL row is later
        ' appended as its own "Select … FROM RDB$DATABASE" branch joined by UNION ALL.
        FBString = "Insert into SWARticles (articleid,articledetailsid,ordernumber,"
        If bSWCHANGEACTIVE Then
            MySQLString += " s_articles_details.active as sad_active,"
            FBString += """ACTIVE"","
        End If

        If bSWCHANGECHANGETIME Then
            MySQLString += " s_articles.changetime as sa_changetime,"
            FBString += "changetime,"
        End If

        If bSWCHANGEINSTOCK Then
            MySQLString += " s_articles_details.instock as sad_instock,"
            FBString += "instock,"
        End If

        If bSWCHANGELASTSTOCK Then
            MySQLString += " s_articles.laststock as sad_laststock,"
            FBString += "laststock,"
        End If

        If bSWCHANGESHIPPINGTIME Then
            MySQLString += " s_articles_details.shippingtime as sad_shippingtime,"
            FBString += "shippingtime,"
        End If
        For i = 1 To 20
            bAttributeGeaendert(i) = FBGetProgrammParameter("SWCHANGEATTR" & i.ToString, FBProgramParameterType.BOOLEAN, "LIEFPARAMETER", FB_CON_LieferantTabelle)
            If bAttributeGeaendert(i) Then
                MySQLString += " s_articles_attributes.attr" & i.ToString & " as saa_attr" & i.ToString & ","
                FBString += "attr" & i.ToString & ","
            End If
        Next

        ' Removes the comma that the last optional column appended, so the column list can be
        ' followed by FROM.
        If Microsoft.VisualBasic.Right(MySQLString, 1) = "," Then
            MySQLString = Microsoft.VisualBasic.Left(MySQLString, MySQLString.Length - 1)
        End If

        ' The fixed "change" column is always listed last. Each row supplies the literal 0 for it.
        FBString += "change"
        FBString += ") "

        MySQLString += " FROM " & Chr(13) & Chr(10)
        MySQLString += " s_articles_details " & Chr(13) & Chr(10)
        MySQLString += " LEFT OUTER JOIN s_articles ON (s_articles_details.articleID = s_articles.id) " & Chr(13) & Chr(10)
        MySQLString += " LEFT OUTER JOIN s_articles_attributes ON (s_articles_details.id = s_articles_attributes.articledetailsID) "

        sWhere = ""

        '*******************************************************************************************************************************************
        ' MySQLString "Select-Element fullfilled
        '*******************************************************************************************************************************************
        ' WICHTIG: Die Anzahl der Rekorde zählen, um den Status der Daten laden zu können.
        '*******************************************************************************************************************************************

        Protokoll.WriteEntryProcedure("Lieferantenanzahl: " & CStr(sLieferantenanzahl), 999)

        ' Example: for a two-character prefix XY, this compares the first 3 characters of the
        ' order number with 'XY-'. sWhere repeats the same condition, so the count matches the
        ' rows the reader returns.
        If sLieferantenanzahl <> "EIN" Then
            MySQLString += " where LEFT( s_articles_details.ordernumber," & AktuellerLieferantKuerzel.Length + 1 & ")='" & MySqlHelper.EscapeString(AktuellerLieferantKuerzel.ToUpper) & "-';"
            sWhere = " Where LEFT(s_articles_details.ordernumber," & AktuellerLieferantKuerzel.Length + 1 & ")='" & MySqlHelper.EscapeString(AktuellerLieferantKuerzel.ToUpper) & "-';"
        End If

        ' The count is the denominator for every progress percentage. It also decides the message
        ' wording: one, zero or many articles.
        rowcountReorganisieren = MySQLGetRecordcount("s_articles_details", sWhere)


        If rowcountReorganisieren = 1 Then
            Meldung = "1 Artikel wird eingelesen."
        ElseIf rowcountReorganisieren = 0 Then
            Meldung = "0 Artikel wurden eingelesen."
        Else
            Meldung = rowcountReorganisieren.ToString & " Artikel werden aus Shopware eingelesen."
        End If

        bgwArticleProgress.Art = BGWProgressArt.MELDUNG
        bgwArticleProgress.Meldung = Meldung
        bgwUploadData.ReportProgress(0, bgwArticleProgress)

        ' END BGWProgress MELDUNG
        Protokoll.WriteEntryProcedure(Meldung, 999)

        ' With nothing to load, the worker ends here with Result 100, so the completion handler
        ' reports success and writes no rows.
        If rowcountReorganisieren = 0 Then
            ' Wenn keine Daten zu übertragen sind - das Hauptprogramm informieren
            ' indem der Wert 100 übergeben wird.
            e.Result = 100

            Return
        End If

        ' BEgin BGWProgress FORTSCHRITTSANZEIGE
        bgwArticleProgress.Art = BGWProgressArt.FORTSCHRITTSANZEIGE
        bgwArticleProgress.Counter = counter
        bgwArticleProgress.Rekordanzahl = rowcountReorganisieren
        If rowcountReorganisieren > 0 Then
            ' The first report has counter 0, so the bar starts at 0 percent and the label shows
            ' 0/total.
            bgwUploadData.ReportProgress(CInt((counter * 100) / rowcountReorganisieren), bgwArticleProgress)
        End If
        MySQLCmd = New MySqlCommand(MySQLString, MySQLVerbindung)
        counter = 0
        ' temp keeps the bare INSERT header, so FBString can be reset to it after each batch is
        ' written.
        temp = FBString

        Try
            ' MYSQL_EXECUTE stays True only while the reader is open. Each exit below, whether
            ' normal end, cancel or exception, sets it back to False.
            MYSQL_EXECUTE = True
            MySQLZeilenReader = MySQLCmd.ExecuteReader

            While MySQLZeilenReader.Read
                FBString += vbCrLf & " Select "

                ' The ID columns are written unquoted as numbers. Text values are quoted, with
                ' each apostrophe doubled so it cannot end the Firebird string literal.
                FBString += StringNOTDBNull(MySQLZeilenReader("sad_articleid"), "") & ","  '"articleid"
                FBString += StringNOTDBNull(MySQLZeilenReader("sad_articledetailsid"), "") & "," '"articledetailsid "
                FBString += "'" & Replace(StringNOTDBNull(MySQLZeilenReader("sad_ordernumber"), ""), "'", "''") & "'," '"ordernumber"
                If bSWCHANGEACTIVE Then
                    FBString += StringNOTDBNull(MySQLZeilenReader("sad_active"), "") & ","  '"active"
                End If
                If bSWCHANGECHANGETIME Then
                    FBString += "'" & StringNOTDBNull(MySQLZeilenReader("sa_changetime"), "") & "'," '"changetime"
                End If
                If bSWCHANGEINSTOCK Then
                    FBString += StringNOTDBNull(MySQLZeilenReader("sad_instock"), "") & "," '"instock"
                End If
                If bSWCHANGELASTSTOCK Then
                    FBString += StringNOTDBNull(MySQLZeilenReader("sad_laststock"), "") & "," '"laststock"
                End If
                If bSWCHANGESHIPPINGTIME Then
                    FBString += "'" & Replace(StringNOTDBNull(MySQLZeilenReader("sad_shippingtime"), ""), "'", "''") & "'," '"shippingtime"
                End If

                For i = 1 To 20
                    If bAttributeGeaendert(i) Then
                        FBString += "'" & Replace(StringNOTDBNull(MySQLZeilenReader("saa_attr" & i.ToString), ""), "'", "''") & "',"
                    End If
                Next

                ' The 0 fills the "change" column that closes the INSERT column list.
                FBString += "0"
                FBString += " FROM RDB$DATABASE UNION ALL "
                counter += 1
                If (counter Mod 20) = 0 Then
                    ' The batch text ends in " FROM RDB$DATABASE UNION ALL ". Cutting 11
                    ' characters removes " UNION ALL " and leaves a complete statement.
                    FBString = Microsoft.VisualBasic.Left(FBString, FBString.Length - 11)            '"UNION ALL "

                    FBString += ";"

                    FBExecuteSQLNonQuery(FBString, FB_CON_LieferantTabelle, Fehler)
                    ' A failed batch raises an exception, so the catch below logs it and sets
                    ' Result to 0, and no further rows are read.
                    If Fehler <> "" Then Throw New Exception(Fehler)
                    FBString = temp

                    bgwArticleProgress.Art = BGWProgressArt.FORTSCHRITTSANZEIGE
                    bgwArticleProgress.Counter = counter
                    bgwArticleProgress.Rekordanzahl = rowcountReorganisieren
                    ' Example: after 40 of 130 rows the percentage is CInt(4000 / 130) = 31.
                    bgwUploadData.ReportProgress(CInt((counter * 100) / rowcountReorganisieren), bgwArticleProgress)
                End If

                ' Checked after every row. On cancel, rows collected since the last batch of 20
                ' are not written; the reader is closed below.
                If bgwUploadData.CancellationPending Then
                    e.Cancel = True
                    MYSQL_EXECUTE = False
                    Exit Try
                End If
            End While

            ' Writes the rows left after the last full batch. For example, with 47 rows two
            ' batches of 20 were written above, and the remaining 7 are written here.
            If FBString.EndsWith("UNION ALL ") Then
                FBString = Microsoft.VisualBasic.Left(FBString, FBString.Length - 11)            '"UNION ALL "

                FBString += ";"

                FBExecuteSQLNonQuery(FBString, FB_CON_LieferantTabelle, Fehler)
                If Fehler <> "" Then Throw New Exception(Fehler)
            End If
            MYSQL_EXECUTE = False
        Catch ex As Exception
            MYSQL_EXECUTE = False
            Protokoll.WriteErrorEntry("BGWReorganisieren_DoWork: " & ex.Message)
            ' Result 0 makes the completion handler take its error branch.
            e.Result = 0
        End Try

        MySQLZeilenReader.Close()
        MySQLCmd.Dispose()

        ' Result stays Nothing after a clean run or a cancel and becomes 100 here. On cancel,
        ' RunWorkerCompleted checks Cancelled before Result, so the cancel is still reported.
        If e.Result Is Nothing Then e.Result = 100

    End Sub

    ''' <summary>
    ''' Adds one line to the DGVStatus log, newest first, keeping roughly the latest hundred
    ''' entries. Empty or null text is ignored.
    ''' </summary>
    Public Sub DGVStatus_Eintragen(Eintrag As String)
        If StringNOTDBNull(Eintrag, "") = "" Then
            Exit Sub
        End If
        ' The Timer cell is the whole days since NorsaRelProgrammstartdatum times 86400, plus the
        ' seconds since midnight. For example, two days later at 10:00:00 this gives 2 × 86400 +
        ' 36000 = 208800.
        Dim reihe() As String = {(DateDiff(DateInterval.Day, NorsaRelProgrammstartdatum, Date.Now, Microsoft.VisualBasic.FirstDayOfWeek.Sunday, Microsoft.VisualBasic.FirstWeekOfYear.Jan1) * 86400 + DateAndTime.Timer).ToString, Trim(Now.ToString), Eintrag}

        ' The grid is kept sorted by Timer in descending order, so the last row is the oldest one
        ' and is dropped to make room.
        If DGVStatus.Rows.Count() > 100 Then
            'Die alte rows entfernen
            DGVStatus.Rows.RemoveAt(DGVStatus.Rows.Count - 1)
        End If

        Try
            DGVStatus.Rows.Add(reihe)
            ' Sorts again after each add, so the new entry moves to its place by Timer instead of
            ' staying at the end.
            DGVStatus.Sort(DGVStatus.Columns("Timer"), System.ComponentModel.ListSortDirection.Descending)

            DGVStatus.Columns("Timer").AutoSizeMode = (DataGridViewAutoSizeColumnMode.DisplayedCells)
            DGVStatus.Columns("Uhrzeit").AutoSizeMode = (DataGridViewAutoSizeColumnMode.DisplayedCells)
            DGVStatus.Columns("Ereignis").AutoSizeMode = (DataGridViewAutoSizeColumnMode.Fill)

            DGVStatus.AutoSizeRowsMode = (DataGridViewAutoSizeRowsMode.AllCells)
            DGVStatus.AutoSizeRowsMode = (DataGridViewAutoSizeRowsMode.AllCells)
        Catch ex As Exception

            Meldung = "Ein Fehler ist aufgetreten bei DGVStatus (Abgleich)." & vbNewLine
            Meldung &= "Dieser Fehler dürfte nicht passieren. Bitte mailen Sie das Protokoll an Allerex - Danke für Ihre Unterstützung." & vbNewLine
            Meldung &= ex.Message
            Protokoll.WriteErrorEntry("DGVSTATUS: " & Meldung)
        End Try
        DGVStatus.Refresh()
    End Sub


    ''' <summary>
    ''' Runs on the UI thread for every ReportProgress call from DoWork. UserState must be a
    ''' BGWProgress, because the CType fails on any other type.
    ''' </summary>
    Private Sub BGWReorganisieren_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs)
        ' Es wird versucht einen Progressreport aufzurufen.
        ' in UserState sind die Informationen enthalten.
        Dim bgwOneArticleProgress As BGWProgress


        ' Es muß auf jeden Fall ein Wert mit dem Typ BGWProgress sein.
        ' BGWProgress BGWProgress wird Speicherstelle übergeben.
        bgwOneArticleProgress = CType(e.UserState, mdlAllgemein.BGWProgress)


        Select Case bgwOneArticleProgress.Art
            Case BGWProgressArt.FORTSCHRITTSANZEIGE

                ' Progress bar and label are shown on the first progress report and hidden again
                ' in RunWorkerCompleted.
                If Not lblPBar1.Visible Then
                    lblPBar1.Visible = True
                    PBar1.Visible = True
                    Me.Refresh()
                End If

                lblPBar1.Text = "Reorganisation -  " & bgwOneArticleProgress.Counter & "/" & bgwOneArticleProgress.Rekordanzahl

                ' A percentage above Maximum would make the ProgressBar throw. Instead the bar is
                ' held just below its maximum.
                If e.ProgressPercentage > PBar1.Maximum Then
                    PBar1.Value = PBar1.Maximum - 1
                    Exit Sub
                End If

                PBar1.Value = e.ProgressPercentage

            ' Plain messages and error messages both go to the status grid. The MESSAGEBOX and
            ' HINWEISFORMULAR cases below do nothing in this handler.
            Case BGWProgressArt.FEHLER, BGWProgressArt.MELDUNG
                DGVStatus_Eintragen(bgwOneArticleProgress.Meldung)

            Case BGWProgressArt.DGVSTATUSMELDUNG
                If bgwOneArticleProgress.DGVStatusmeldung.Length > 0 Then
                    DGVStatus_Eintragen(bgwOneArticleProgress.DGVStatusmeldung)
                End If

            Case BGWProgressArt.MESSAGEBOX

            Case BGWProgressArt.HINWEISFORMULAR

        End Select

    End Sub

    ''' <summary>
    ''' Runs on the UI thread once DoWork has ended. It hides the progress display first, then
    ''' handles an escaped exception, a cancel, or the Result value, in that order.
    ''' </summary>
    Private Sub BGWReorganisieren_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)

        PBar1.Visible = False
        lblPBar1.Visible = False

        ' Error is only set when an exception escapes DoWork, meaning one raised outside its Try
        ' block. Failures inside the Try block arrive as Result 0 instead.
        If e.Error IsNot Nothing Then

            Meldung = "Ein Fehler ist bei BGWReorganisieren aufgetreten. Bitte mailen Sie das Protokoll zur Überprüfung an Allerex."
            DGVStatus_Eintragen(Meldung)

            Meldung &= vbNewLine
            Meldung &= "Message: " & e.Error.Message & vbNewLine
            Meldung &= "Stacktrace: " & e.Error.StackTrace.ToString & vbNewLine
            Meldung &= "Source: " & e.Error.Source & vbNewLine
            If IsNothing(e.Error.InnerException) = False Then
                Meldung &= "InnerException: " & e.Error.InnerException.ToString & vbNewLine
            End If
            Protokoll.WriteErrorEntry("BGWReorganisieren_RunWorkerCompleted: " & Meldung)

            Protokollordneröffnen()
            MessageBox.Show(Meldung, "FEHLER", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' ABBRUCH is set on every path except Result 100, which is the only path that sets
            ' FERTIG.
            BGWReorganisieren_Status = BGW_Status.ABBRUCH
            Exit Sub

        ElseIf e.Cancelled = True Then
            Meldung = "Abbruch beim Reorganisieren"
            Protokoll.WriteEntryProcedure(Meldung, 999)
            DGVStatus_Eintragen(Meldung)
            BGWReorganisieren_Status = BGW_Status.ABBRUCH
        Else
            ' Result 100 covers both a full load and the case with no rows at all.
            If CInt(e.Result) = 100 Then

                Meldung = "Alle Daten aus der MySQL Tabelle geladen."
                Protokoll.WriteEntryProcedure(Meldung, 999)
                DGVStatus_Eintragen(Meldung)
                BGWReorganisieren_Status = BGW_Status.FERTIG
                Exit Sub

            ElseIf CInt(e.Result) = 50 Then
                ' For Result 50, the text shown is whatever Meldung currently holds.
                MessageBox.Show(Meldung)
                BGWReorganisieren_Status = BGW_Status.ABBRUCH
                Exit Sub
            Else

                ' Any other result, such as 0 from a failed read or insert, is shown as an error
                ' and opens the log folder.
                Meldung = "Ein Fehler ist bei BGWReorganisieren aufgetreten. Bitte mailen Sie das Protokoll zur Überprüfung an Allerex."
                DGVStatus_Eintragen(Meldung)

                Protokollordneröffnen()
                MessageBox.Show(Meldung, "FEHLER", MessageBoxButtons.OK, MessageBoxIcon.Error)
                BGWReorganisieren_Status = BGW_Status.ABBRUCH
                Exit Sub
            End If

        End If

    End Sub

#End Region

#End Region


End Class
