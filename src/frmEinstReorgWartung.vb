''' <summary>
''' Checks the shop's MySQL article, category, image and variant tables for rows whose
''' cross-references no longer match, and offers a repair button for each kind of damage. When the
''' form is shown, a fixed series of Check routines queries the database through the shared MySQL
''' helpers, colours its label or group box light green or pink and enables its repair button only
''' when rows were found. Each repair handler reads the faulty rows again, deletes, updates or
''' inserts them one at a time with MySQLExecuteSQLNonQuery, and then calls its matching Check
''' routine so the label and button show the new state. All routines share the MySQLDataset tables
''' by name and the Meldung text, so each one reads its result right after its own fill.
''' </summary>
Public Class FrmEinstReorgWartung
    '================
    '--> Prüfung, welche Artikel Datensätze in der Artikeltabelle und / oder Artikeldetailtabelle haben, die scheinbar nicht sauber geklöscht wurden
    '==========================

    Private Sub FrmEinstReorgZeiten_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub


    ''' <summary>
    ''' Hides the progress bar on load; only the repair loops make it visible, and they hide it
    ''' again when they finish.
    ''' </summary>
    Private Sub FrmEinstReorgZeiten_Load(sender As Object, e As EventArgs) Handles Me.Load
        Protokoll.WriteEntry("Modul: Einstellungen->Reorg Wartung / Prüfung wurde aufgerufen", 999)
        pBarFortschritt.Visible = False
    End Sub

    ''' <summary>
    ''' Runs every check once the form is on screen, so the user sees the form while the queries
    ''' run. Each check writes only its own label, button and colour, so the order of the calls does
    ''' not change any result. The wait cursor stays only while this handler is busy on the UI
    ''' thread.
    ''' </summary>
    Private Sub FrmEinstReorgZeiten_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Cursor.Current = Cursors.WaitCursor

        CheckUngueltig_article_articledetail()
        CheckArtikelAttribute()
        CheckArtikelKategorieAttribute()
        CheckUngueltigeMedien()
        CheckUngueltigeVar2Image()
        CheckUngueltigeKatZuordnung()
        CheckStandardVariante()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Finds articles that have more than one detail row with kind = 1, which the label text treats
    ''' as the standard variant. Grouping by articleID and keeping groups with a count above 1 gives
    ''' one row per affected article: if article 7 has details 20, 21 and 22 all with kind 1, its
    ''' group counts 3 and it is listed, while an article with one kind-1 detail gives a count of 1
    ''' and is dropped.
    ''' </summary>
    Public Sub CheckStandardVariante()
        Dim SQL As String

        SQL = "SELECT "
        SQL &= "   count(`id`) AS `anz`,"
        SQL &= "   `s_articles_details`.`ordernumber`,"
        SQL &= " `s_articles_details`.`articleID`,"
        SQL &= " `s_articles_details`.`kind`"
        SQL &= " FROM"
        SQL &= " `s_articles_details`"
        SQL &= " WHERE"
        SQL &= " `s_articles_details`.`kind` = 1"
        SQL &= " GROUP BY"
        SQL &= " `s_articles_details`.`articleID`,"
        SQL &= " `s_articles_details`.`kind`"
        SQL &= " HAVING"
        SQL &= " `Anz` > 1"

        ' Fills the table "sarticlesdetails" in the shared MySQLDataset; CmdStandardvariante_Click
        ' runs the same query into the same table name before it repairs.
        Call MySQLFillDataset("sarticlesdetails", MysqldataAdapter_sarticlesdetails, "", SQL, "")
        Try
            ' If the fill produced no table, Tables returns Nothing, Rows throws, and the Catch
            ' only logs; the label and button then keep whatever state they had before.
            If MySQLDataset.Tables("sarticlesdetails").Rows.Count > 0 Then
                lblStandardvariante.Text = "Es gibt Variantenartikel die mehr als eine Standardvariante haben -> Protokoll -> korrigieren"
                cmdStandardvariante.Enabled = True
                lblStandardvariante.Style.BackColor = Color.LightPink
                Meldung = "Doppelte Standardvariante bei folgenden Artikelnummern gefunden:" & vbNewLine
                ' Rows are grouped per article, so each affected article adds one line with a
                ' single ordernumber from its group, not one line per duplicate detail.
                For Each r As DataRow In MySQLDataset.Tables("sarticlesdetails").Rows
                    Meldung &= "Artikel: " & r("ordernumber").ToString & vbNewLine
                Next
                ' The full list goes to the error log, while the label only points the user to the
                ' log.
                Protokoll.WriteErrorEntry(Meldung)
            Else
                lblStandardvariante.Text = "Es gibt keine doppelten Standardvarianten bei Artikeln - alles in Ordnung."
                cmdStandardvariante.Enabled = False
                lblStandardvariante.Style.BackColor = Color.LightGreen
            End If
        Catch ex As Exception
            Protokoll.WriteEntryProcedure("Fehler beim Versuch herauszufinden, ob es doppelte Standardvarianten gibt." & vbNewLine & ex.Message, 999)
        End Try

    End Sub

    ''' <summary>
    ''' Lists article-to-category assignments whose category still has child categories, so the
    ''' article does not sit on the lowest level. There is no repair button for this case; the label
    ''' says so and the details go to the log.
    ''' </summary>
    Public Sub CheckUngueltigeKatZuordnung()
        'Artikel in Kategorie guckt sich an, ob die Artikel wirklich in der untersten Kategorieebene hängen
        '--> Artikel in Hauptkategorie zuzuweisen macht wirklich keinen Sinn

        Dim SQLStatement As String

        SQLStatement = " SELECT "
        SQLStatement &= " `s_articles_details`.`ordernumber` as ordernumber,"
        SQLStatement &= " `s_categories1`.`parent`,"
        SQLStatement &= " `s_categories`.`id`,"
        SQLStatement &= " `s_articles_categories`.`categoryID`,"
        SQLStatement &= " `s_articles_categories`.`articleID`,"
        SQLStatement &= " `s_categories`.`description` as description"
        SQLStatement &= " FROM"
        SQLStatement &= " `s_articles_categories`"
        SQLStatement &= " INNER JOIN `s_articles_details` ON (`s_articles_categories`.`articleID` = `s_articles_details`.`articleID`)"
        ' Resolves the assigned category itself; the LEFT JOIN keeps the assignment row even if
        ' the category is gone.
        SQLStatement &= " LEFT OUTER JOIN `s_categories` ON (`s_articles_categories`.`categoryID` = `s_categories`.`id`)"
        ' Joins s_categories a second time as s_categories1, this time on parent = id, so each row
        ' pairs the assigned category with one of its child categories. Example: an article in
        ' category 5, which has children 8 and 9, gets two joined rows before grouping.
        SQLStatement &= " LEFT OUTER JOIN `s_categories` `s_categories1` ON (`s_categories`.`id` = `s_categories1`.`parent`)"
        SQLStatement &= " WHERE"
        ' Keeps only assignments where at least one child was found; an assignment to a leaf
        ' category, or to a category that no longer exists, gives a null parent here and is
        ' dropped.
        SQLStatement &= " `s_categories1`.`parent` IS NOT NULL"
        ' The grouping folds the one-row-per-child join back to one row per ordernumber and
        ' category, so category 5 with two children is still listed once per detail row of the
        ' article.
        SQLStatement &= " GROUP BY"
        SQLStatement &= " s_articles_details.ordernumber,"
        SQLStatement &= " s_categories1.parent,"
        SQLStatement &= " s_categories.id,"
        SQLStatement &= " s_articles_categories.categoryID,"
        SQLStatement &= " s_articles_categories.articleID;"

        Call MySQLFillDataset("sarticles", MysqldataAdapter_sarticles, "", SQLStatement, "")

        ' Without a filled table the labels are left unchanged instead of being set to green.
        If IsNothing(MySQLDataset.Tables("sarticles")) = False Then
            If MySQLDataset.Tables("sarticles").Rows.Count = 0 Then
                lblArtikel_nicht_in_Blattkategorie.Text = "Alle Artikel sind Kategorien zugeordnet, die jeweils keine Oberkategorie sind - alles in Ordnung."
                lblArtikel_nicht_in_Blattkategorie.Style.BackColor = Color.LightGreen
            Else
                Meldung = "Es gibt Artikel, die in einer Kategorie zugeordnet sind, deren Kategorie nicht die unterste Kategorieebene ist."
                Meldung &= vbNewLine & "Schauen Sie im Protokoll - da werden die Artikel und die fehlerhaften Kategoriezuweisungen aufgelistet."
                Meldung &= vbNewLine & "Eine automatische Korrektur kann hier nicht vorgenommen werden."
                lblArtikel_nicht_in_Blattkategorie.Text = Meldung
                lblArtikel_nicht_in_Blattkategorie.Style.BackColor = Color.LightPink
                ' The label already holds the short text; the per-article lines are appended to
                ' Meldung only afterwards, so the full list reaches only the log.
                For Each c As DataRow In MySQLDataset.Tables("sarticles").Rows
                    Meldung &= vbNewLine & "Artikel: " & c("ordernumber").ToString & " - in Kategorie: " & c("description").ToString
                Next
                Protokoll.WriteErrorEntry(Meldung)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Repairs first and then checks again, which updates lblungueltigeDS, the group box colour and
    ''' the button from the new counts.
    ''' </summary>
    Private Sub CmdungueltigeKorrigieren_Click(sender As Object, e As EventArgs) Handles cmdungueltigeKorrigieren.Click
        'welche Datensätze gibt es, die keine Details- bzw. Artikeldaten haben ?
        Call CheckForUngueltigeArtikel_und_korrigiere()
        Call CheckUngueltig_article_articledetail()
    End Sub

#Region "DSP - Bilder"
    ''' <summary>
    ''' Counts image rows in s_articles_img whose media_id has no matching s_media row. A null
    ''' media_id can never match in the LEFT JOIN, so such rows are counted as well.
    ''' </summary>
    Public Sub CheckUngueltigeMedien()
        'welche Bilddaten verweisen auf Medien, die es nicht mehr gibt ?
        Dim val As Long
        Dim SQL As String

        SQL = "SELECT count(*) as anz from (SELECT `s_articles_img`.`id`, `s_media`.`id` AS `mediaID` FROM"
        SQL &= "  `s_articles_img`  LEFT OUTER JOIN `s_media` ON (`s_articles_img`.`media_id` = `s_media`.`id`)"
        SQL &= " WHERE   `s_media`.`id` IS NULL) as Medien;"
        ' The count comes back as a single value from the outer SELECT count(*) over the derived
        ' table "Medien".
        val = MySQLGetLongVALUE(SQL)
        ' Zero disables the repair button; any other count shows that number and enables
        ' CmdArticleImage2MedienVerweis_Click.
        If val = 0 Then
            lblArticleImage2MedienVerweis.Text = "Alle Einträge in den Artikel --> Bildertabelle zeigen auf gültige Mediendateien."
            cmdArticleImage2MedienVerweis.Enabled = False
            grpBoxUngueltigeImage2Medien.Style.BackColor = Color.LightGreen
        Else
            grpBoxUngueltigeImage2Medien.Style.BackColor = Color.LightPink
            lblArticleImage2MedienVerweis.Text = "Es wurden " & val.ToString & " falsche Einträge in den Tabelle s_articles_img gefunden. --> Bitte korrigieren."
            cmdArticleImage2MedienVerweis.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Counts image rows that name a parent image through parent_id while no image with that id
    ''' exists. Rows with a null parent_id are excluded by the first WHERE condition, so only rows
    ''' that claim a parent are checked.
    ''' </summary>
    Public Sub CheckUngueltigeVar2Image()
        Dim val As Long
        Dim SQL As String

        SQL = " SELECT count(*) as anz from (" & _
              " select `s_articles_img`.`id`" & _
              " FROM" & _
              "   `s_articles_img`" & _
              "   LEFT OUTER JOIN `s_articles_img` `s_articles_img1` ON (`s_articles_img`.`parent_id` = `s_articles_img1`.`id`)" & _
              " WHERE" & _
              "   `s_articles_img`.`parent_id` IS NOT NULL AND " & _
              "   `s_articles_img1`.`id` IS NULL" & _
              " ORDER BY" & _
              "   `s_articles_img`.`id`" & _
              ") as aimg;"
        ' The ORDER BY inside the derived table does not change the count.
        val = MySQLGetLongVALUE(SQL)
        If val = 0 Then
            lblUngueltigeVar2Image.Text = "Varianten: Alle Einträge in den Artikel --> Bildertabelle zeigen auf gültige Hauptbilddaten."
            cmdUngueltigeVar2Image.Enabled = False
            grpBoxUngueltigeVar2Image.Style.BackColor = Color.LightGreen
        Else
            grpBoxUngueltigeVar2Image.Style.BackColor = Color.LightPink
            lblUngueltigeVar2Image.Text = "Varianten: Es wurden " & val.ToString & " falsche Einträge in den Tabelle s_articles_img gefunden. --> Bitte korrigieren."
            cmdUngueltigeVar2Image.Enabled = True
        End If
    End Sub

#End Region
    ''' <summary>
    ''' Combines three independent counts on s_articles and s_articles_details; any non-zero count
    ''' turns the group box pink and enables the repair button. Each called function also writes its
    ''' own findings to the log.
    ''' </summary>
    Public Sub CheckUngueltig_article_articledetail()
        Dim val As Integer
        Dim val1 As Integer
        Dim val2 As Integer

        val = Check_s_articles_details_articleID()
        val1 = Check_s_articles_maindetailID()
        val2 = Check_s_articles_no_detail_available()

        ' All three counts must be zero for the green state; a single bad row in any table is
        ' enough for pink.
        If val = 0 And val1 = 0 And val2 = 0 Then
            lblungueltigeDS.Text = "Alle Einträge in den Shopware Artikeltabellen scheinen korrekt zu sein."
            cmdungueltigeKorrigieren.Enabled = False
            grpBoxungueltigeDS.Style.BackColor = Color.LightGreen
        Else
            grpBoxungueltigeDS.Style.BackColor = Color.LightPink
            ' The counts appear in the order val1 / val / val2, not in the order they were
            ' computed: "2 / 0 / 1" means 2 articles without main_detail_id, 0 details without
            ' articleID and 1 article without any detail row.
            lblungueltigeDS.Text = "Es wurden " & val1.ToString & " / " & val.ToString & " / " & val2 & " falsche Einträge in den Shopwareartikeltabellen gefunden. --> Bitte korrigieren."
            cmdungueltigeKorrigieren.Enabled = True
        End If

    End Sub


#Region "Attribute"
    ''' <summary>
    ''' Checks both directions between s_articles_attributes and s_articles_details. The box starts
    ''' light green and is only moved away from it: Pink when attribute rows have no detail, Red
    ''' when details have no attribute row. The second check runs later, so its text and colour win
    ''' when both problems exist.
    ''' </summary>
    Public Sub CheckArtikelAttribute()

        grpBoxArt.Style.BackColor = Color.LightGreen
        lblArtProbleme.Text = "Alle Artikel haben auch Attributeinträge."


        '#### Artikelattribute #####
        ' Welche Attributs-Einträge gibt es, ohne dass es noch den zugehörigen Artikel dazu gibt.
        ' zuerst wird nach Attributen gesucht, deren Artikel in der Artikeltabelle nicht mehr zu finden sind

        Dim SQL As String
        Dim val As Integer

        SQL = "SELECT "
        SQL &= " `s_articles_attributes`.`id`"
        SQL &= " FROM "
        SQL &= " `s_articles_attributes`"
        ' LEFT JOIN from the attributes: an attribute row whose articledetailsID finds no detail
        ' gets a null s_articles_details.id and is selected.
        SQL &= " LEFT OUTER JOIN `s_articles_details` ON (`s_articles_attributes`.`articledetailsID` = `s_articles_details`.`id`)"
        SQL &= " where s_articles_details.id is null;"
        Call MySQLFillDataset("s_articles_attributes", MysqldataAdapter_sarticlesattributes, "", SQL, "")
        Protokoll.WriteEntryProcedure(SQL, 10)

        Try
            ' If the table is missing, reading Rows throws; the Catch logs the SQL and counts 0,
            ' so a failed query looks like no problem.
            val = MySQLDataset.Tables("s_articles_attributes").Rows.Count
        Catch ex As Exception
            Protokoll.WriteErrorEntry("Fehler bei CheckArtikelAttribute: " & ex.Message & vbNewLine & SQL)
            val = 0
        End Try

        If val > 0 Then
            grpBoxArt.Style.BackColor = Color.Pink
            lblArtProbleme.Text = "Es gibt Artikelattributeinträge ohne passende Artikel dazu."
        End If

        SQL = "SELECT "
        SQL &= " `s_articles_details`.`id` as sadid,"
        SQL &= " `s_articles_details`.`articleID` as said,"
        SQL &= " `s_articles_attributes`.`id`"
        SQL &= " FROM "
        SQL &= " `s_articles_attributes`"
        ' RIGHT JOIN keeps every detail row; those with no attribute row have a null attribute id
        ' and are selected. The same query and table name are used by CmdArtKorrigieren_Click for
        ' the repair.
        SQL &= " RIGHT OUTER JOIN `s_articles_details` ON (`s_articles_attributes`.`articledetailsID` = `s_articles_details`.`id`)"
        SQL &= " WHERE "
        SQL &= " `s_articles_attributes`.`id` IS NULL"
        Protokoll.WriteEntryProcedure(SQL, 10)
        Call MySQLFillDataset("s_articles_attributes", MysqldataAdapter_sarticlesattributes, "", SQL, "")

        Try
            val = MySQLDataset.Tables("s_articles_attributes").Rows.Count
        Catch ex As Exception
            Protokoll.WriteErrorEntry("Fehler bei CheckArtikelAttribute(2): " & ex.Message & vbNewLine & SQL)
            val = 0
        End Try

        If val > 0 Then
            'Es gibt Artikel die haben keinen Attributs-Eintrag
            grpBoxArt.Style.BackColor = Color.Red
            lblArtProbleme.Text = "Es gibt Artikel ohne passende Attributeinträge"
        End If

        ' The button depends only on whether either query changed the colour, so it is enabled for
        ' Pink and for Red alike.
        If grpBoxArt.Style.BackColor = Color.LightGreen Then
            cmdArtKorrigieren.Enabled = False
        Else
            cmdArtKorrigieren.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Same two-direction check as CheckArtikelAttribute, but between s_categories_attributes and
    ''' s_categories: Pink for attribute rows without category, Red for categories without attribute
    ''' row, button enabled for either.
    ''' </summary>
    Public Sub CheckArtikelKategorieAttribute()
        Dim SQL As String
        Dim val As Integer

        grpBoxArtKat.Style.BackColor = Color.LightGreen
        lblArtKatProbleme.Text = "Alle Artikelkategorien haben auch Attributeinträge."

        SQL = "SELECT "
        SQL &= " `s_categories_attributes`.`id`"
        SQL &= " FROM "
        SQL &= " `s_categories_attributes`"
        ' An attribute row whose categoryID finds no category gets a null s_categories.id and is
        ' selected.
        SQL &= " LEFT OUTER JOIN `s_categories` ON (`s_categories_attributes`.`categoryID` = `s_categories`.`id`)"
        SQL &= " where s_categories.id is null;"

        Call MySQLFillDataset("s_categories", mysqldataadapter_scategories, "", SQL, "")
        Protokoll.WriteEntryProcedure(SQL, 10)
        Try
            ' A missing table is logged and counted as 0, so it leaves the box green.
            val = MySQLDataset.Tables("s_categories").Rows.Count
        Catch ex As Exception
            Protokoll.WriteErrorEntry("Fehler bei CheckArtikelKategorieAttribute: " & ex.Message & vbNewLine & SQL)
            val = 0
        End Try

        If val > 0 Then
            'Es gibt Attributs-Einträge ohne zugehörigen Artikel
            grpBoxArtKat.Style.BackColor = Color.Pink
            lblArtKatProbleme.Text = "Es gibt Artikelkategorieattributeinträge ohne passende Artikelkategorien dazu."
        End If

        SQL = "SELECT "
        SQL &= " `s_categories`.`id` as scid,"
        SQL &= " `s_categories_attributes`.`id` as scaid"
        SQL &= "  FROM "
        SQL &= " `s_categories_attributes`"
        ' RIGHT JOIN keeps every category; those without an attribute row have a null attribute
        ' id.
        SQL &= " RIGHT OUTER JOIN `s_categories` ON (`s_categories_attributes`.`categoryID` = `s_categories`.`id`)"
        SQL &= "  WHERE "
        ' Category id 1 is excluded here and in the repair query, so it is never reported as
        ' missing an attribute row and never gets one inserted by this form.
        SQL &= " `s_categories_attributes`.`id` IS NULL and s_categories.id<>1"
        Protokoll.WriteEntryProcedure(SQL, 10)
        Call MySQLFillDataset("s_categories", mysqldataadapter_scategories, "", SQL, "")
        Protokoll.WriteEntryProcedure(SQL, 10)

        Try
            val = MySQLDataset.Tables("s_categories").Rows.Count
        Catch ex As Exception
            Protokoll.WriteErrorEntry("Fehler bei CheckArtikelKategorieAttribute (2): " & ex.Message & vbNewLine & SQL)
            val = 0
        End Try

        If val > 0 Then
            'Es gibt Artikel bzw. Kategorien die keine Beziehungen in der Attributstabelle haben
            grpBoxArtKat.Style.BackColor = Color.Red
            lblArtKatProbleme.Text = "Es gibt Artikelkategorien ohne passende Attributeinträge"
        End If

        If grpBoxArtKat.Style.BackColor = Color.LightGreen Then
            cmdArtKatKorrigieren.Enabled = False
        Else
            cmdArtKatKorrigieren.Enabled = True
        End If


    End Sub


    ''' <summary>
    ''' Repairs article attributes in two passes: first deletes attribute rows that point to no
    ''' detail, then gives every detail without an attribute row either a new attribute row or, when
    ''' its article is gone, deletes the detail. The queries match the ones in
    ''' CheckArtikelAttribute, which is called at the end to refresh the box.
    ''' </summary>
    Private Sub CmdArtKorrigieren_Click(sender As System.Object, e As System.EventArgs) Handles cmdArtKorrigieren.Click
        'Artikel: Alle Einträge bei denen nicht in der Attributstabelle der "part" fehlt löschen
        'ebenso alle Einträge in den Attributen ohne Artikel

        Dim SQL As String
        Dim val As Integer
        Dim i As Integer
        Dim j As Integer
        Dim dsart As DataRow

        Meldung = "Die Einträge werden in der Attributetabelle vorgenommen. Die Tabelleneinträge werden dabei nur so korrigiert, dass " & _
                  "der Artikel prinzipiell gültig ist. Die beim Artikel evtl. hinterlegten Attributeinträge werden hier nicht in den Shop geladen." &
                   vbNewLine & "Korrigieren?"
        ' Button2 makes "No" the default, so pressing Enter cancels without touching the database.
        If MessageBox.Show(Meldung, "Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
             MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        '----------------------------------------------------------------------------------
        'In der Attributetabelle vorhandene Einträge, die es nicht mehr als Artikel gibt löschen

        SQL = "SELECT "
        SQL &= " `s_articles_attributes`.`id`"
        SQL &= " FROM "
        SQL &= " `s_articles_attributes`"
        SQL &= " LEFT OUTER JOIN `s_articles_details` ON (`s_articles_attributes`.`articledetailsID` = `s_articles_details`.`id`)"
        SQL &= " where s_articles_details.id is null;"
        ' Reuses the table name "s_articles_attributes"; the second pass fills the same name with
        ' its own query, so the first pass must finish its loop before that.
        Call MySQLFillDataset("s_articles_attributes", MysqldataAdapter_sarticlesattributes, "", SQL, "")
        Protokoll.WriteEntryProcedure(SQL, 10)

        Try
            ' A failed fill counts as 0 and the delete pass is skipped.
            val = MySQLDataset.Tables("s_articles_attributes").Rows.Count
        Catch ex As Exception
            Protokoll.WriteErrorEntry("Fehler bei ArtKorrigieren: " & ex.Message & vbNewLine & SQL)
            val = 0
        End Try

        If val <> 0 Then
            i = 0
            ' j is the total used in the "i / j" text; i counts rows already handled.
            j = val
            'wenn es Einträge gibt --> progressbar einblenden
            pBarFortschritt.Maximum = j + 1
            pBarFortschritt.Minimum = 0
            pBarFortschritt.Visible = True
            pBarFortschritt.Value = 0
            lblFortschritt.Visible = True
            lblFortschritt.Text = "0 / " & j.ToString
            lblFortschritt.Visible = True
            For Each dsart In MySQLDataset.Tables("s_articles_attributes").Rows
                ' Each orphaned attribute row is deleted by its own id, one statement per row.
                SQL = "delete from s_articles_attributes where id=" & dsart("id").ToString
                Call MySQLExecuteSQLNonQuery(SQL, False)
                Protokoll.WriteEntryProcedure(SQL, 10)
                i += 1
                ' The form is updated only every fifth row; DoEvents lets the bar and label
                ' repaint and input be processed between batches while the loop runs on the UI
                ' thread.
                If (i Mod 5 = 0) Then
                    Application.DoEvents()
                    pBarFortschritt.Value = i
                    lblFortschritt.Text = i.ToString & " / " & j.ToString
                    Me.Refresh()
                End If
            Next
            ' Sets the bar to full even when the row count is not a multiple of 5 and the last
            ' in-loop update was skipped.
            pBarFortschritt.Value = pBarFortschritt.Maximum
            lblFortschritt.Text = j.ToString & " / " & j.ToString
        End If

        '-----------------------------------------------------------------
        'es könnten Artikeldetais ohne Attributs-Eintrag geben, diesen im Shop anlegen

        SQL = "SELECT "
        SQL &= " `s_articles_details`.`id` as sadid,"
        SQL &= " `s_articles_details`.`articleID` as said,"
        SQL &= " `s_articles_attributes`.`id`"
        SQL &= " FROM "
        SQL &= " `s_articles_attributes`"
        SQL &= " RIGHT OUTER JOIN `s_articles_details` ON (`s_articles_attributes`.`articledetailsID` = `s_articles_details`.`id`)"
        SQL &= " WHERE "
        SQL &= " `s_articles_attributes`.`id` IS NULL"
        Protokoll.WriteEntryProcedure(SQL, 10)

        Call MySQLFillDataset("s_articles_attributes", MysqldataAdapter_sarticlesattributes, "", SQL, "")
        Try
            val = MySQLDataset.Tables("s_articles_attributes").Rows.Count
        Catch ex As Exception
            Protokoll.WriteErrorEntry("Fehler bei ArtKorrigieren: " & ex.Message & vbNewLine & SQL)
            val = 0
        End Try

        If val <> 0 Then
            j = val
            pBarFortschritt.Maximum = j + 1
            pBarFortschritt.Minimum = 0
            pBarFortschritt.Visible = True
            pBarFortschritt.Value = 0
            i = 0
            lblFortschritt.Visible = True
            lblFortschritt.Text = "0 / " & j.ToString
            ' Each row is one detail without attribute row; what happens to it depends on whether
            ' its article still exists.
            For Each dsart In MySQLDataset.Tables("s_articles_attributes").Rows
                'Wenn es zu dem Eintrag auch keinen Article gibt --> ...
                SQL = "Select id from s_articles where s_articles.id=" & dsart("said").ToString & ";"
                If MySQLGetIDVALUE(SQL) = 0 Then
                    'kein Artikel --> kein Attributeintrag ... article-details löschen
                    SQL = "Delete from s_articles_details where s_articles_details.id=" & dsart("sadid").ToString.ToUpper & ";"
                    Call MySQLExecuteSQLNonQuery(SQL, False)
                Else
                    ' The insert depends on SWVersionInteger: at 5600 or above only
                    ' articledetailsID is written, below it articleID is written as well.
                    If SWVersionInteger >= 5600 Then
                        SQL = "insert into s_articles_attributes (articledetailsID) values ( " & dsart("sadid").ToString & ");"
                    Else
                        SQL = "insert into s_articles_attributes (articleID,articledetailsID) values (" & dsart("said").ToString & "," & dsart("sadid").ToString & ");"
                    End If
                    Call MySQLExecuteSQLNonQuery(SQL, False)
                    Protokoll.WriteEntryProcedure(SQL, 10)
                End If
                ' The counter covers both deletes and inserts, so the bar reaches j after all
                ' rows.
                i += 1
                If (i Mod 5 = 0) Then
                    Application.DoEvents()
                    pBarFortschritt.Value = i
                    lblFortschritt.Text = i.ToString & " / " & j.ToString
                    Me.Refresh()
                End If
            Next
            ' Only the bar is set to full here; the label keeps the last in-loop count until it is
            ' hidden below.
            pBarFortschritt.Value = pBarFortschritt.Maximum
        End If

        Me.Refresh()
        pBarFortschritt.Visible = False
        lblFortschritt.Visible = False

        ' Runs both attribute checks again; with nothing left, the box turns green and the button
        ' is disabled.
        CheckArtikelAttribute()
    End Sub

    ''' <summary>
    ''' Repairs category attributes in two passes: deletes attribute rows whose category is gone,
    ''' then inserts an attribute row for each category that has none, leaving out category id 1 as
    ''' the check does. It ends by running CheckArtikelKategorieAttribute again.
    ''' </summary>
    Private Sub CmdArtKatKorrigieren_Click(sender As Object, e As System.EventArgs) Handles cmdArtKatKorrigieren.Click
        Dim SQL As String
        Dim val As Integer
        Dim i As Integer
        Dim j As Integer
        Dim dscat As DataRow
        '--------------------------------------------------------------------------------------------------

        Meldung = "Die Einträge werden in der Attributetabelle vorgenommen. Die Tabelleneinträge werden dabei nur so korrigiert, dass " & _
                  "die Artikelkategorie prinzipiell gültig ist. Die bei der Kategorie evtl. hinterlegten Attributeinträge werden hier nicht in den Shop geladen." &
                   vbNewLine & "Korrigieren?"
        If MessageBox.Show(Meldung, "Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                 MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If
        '--------------------------------------------------------------------------------------------------

        'Artklelkategorien: Alle Einträge bei denen nicht in der Attributstabelle eine Kategorie fehlt löschen
        'ebenso alle Einträge in den Attributen ohne Artikelkategorie
        '--------------------------------------------------------------------------------------------------
        'In der Attributetabelle vorhandene Einträge, die es nicht mehr als Artikelkategorien gibt löschen

        SQL = "SELECT "
        SQL &= " `s_categories_attributes`.`id`"
        SQL &= " FROM "
        SQL &= " `s_categories_attributes`"
        SQL &= " LEFT OUTER JOIN `s_categories` ON (`s_categories_attributes`.`categoryID` = `s_categories`.`id`)"
        SQL &= " where s_categories.id is null;"

        ' Fills the table name "s_categories" with the orphaned attribute ids; the second pass
        ' reuses the name with its own query.
        Call MySQLFillDataset("s_categories", mysqldataadapter_scategories, "", SQL, "")
        Protokoll.WriteEntryProcedure(SQL, 10)

        Try
            val = MySQLDataset.Tables("s_categories").Rows.Count
        Catch ex As Exception
            Protokoll.WriteErrorEntry("Fehler bei ArtKatKorrigieren: " & ex.Message & vbNewLine & SQL)
            val = 0
        End Try

        ' Progress handling is the same as in CmdArtKorrigieren_Click: Maximum = j + 1, updates
        ' every fifth row, full bar after the loop.
        If val <> 0 Then
            i = 0
            j = val
            lblFortschritt.Text = "0 / " & j.ToString
            lblFortschritt.Visible = True
            lblFortschritt.Visible = True
            pBarFortschritt.Maximum = j + 1
            pBarFortschritt.Minimum = 0
            pBarFortschritt.Visible = True
            pBarFortschritt.Value = 0
            For Each dscat In MySQLDataset.Tables("s_categories").Rows
                ' Deletes one orphaned attribute row per statement, by its id.
                SQL = "delete from s_categories_attributes where id=" & dscat("id").ToString
                Call MySQLExecuteSQLNonQuery(SQL, False)
                Protokoll.WriteEntryProcedure(SQL, 10)
                i += 1
                If (i Mod 5 = 0) Then
                    Application.DoEvents()
                    pBarFortschritt.Value = i
                    lblFortschritt.Text = i.ToString & " / " & j.ToString
                    Me.Refresh()
                End If
            Next
            pBarFortschritt.Value = pBarFortschritt.Maximum
            lblFortschritt.Text = j.ToString & " / " & j.ToString
        End If

        '--------------------------------------------------------------------------------------------------
        'es könnten Artikelkategorien ohne Attributs-Eintrag geben, diesen im Shop anlegen

        SQL = "SELECT "
        SQL &= " `s_categories`.`id` as scid,"
        SQL &= " `s_categories_attributes`.`id` as scaid"
        SQL &= "  FROM "
        SQL &= " `s_categories_attributes`"
        SQL &= " RIGHT OUTER JOIN `s_categories` ON (`s_categories_attributes`.`categoryID` = `s_categories`.`id`)"
        SQL &= "  WHERE "
        ' Excludes category id 1 just like the check, so the check and the repair agree on which
        ' categories need a row.
        SQL &= " `s_categories_attributes`.`id` IS NULL and s_categories.id<>1"
        Protokoll.WriteEntryProcedure(SQL, 10)

        Call MySQLFillDataset("s_categories", mysqldataadapter_scategories, "", SQL, "")

        Try
            val = MySQLDataset.Tables("s_categories").Rows.Count
        Catch ex As Exception
            Protokoll.WriteErrorEntry("Fehler bei ArtKatKorrigieren: " & ex.Message & vbNewLine & SQL)
            val = 0
        End Try


        If val <> 0 Then
            j = val
            lblFortschritt.Text = "0 / " & j.ToString
            lblFortschritt.Visible = True
            lblFortschritt.Visible = True
            pBarFortschritt.Maximum = j + 1
            pBarFortschritt.Minimum = 0
            pBarFortschritt.Visible = True
            pBarFortschritt.Value = 0
            i = 0
            For Each dscat In MySQLDataset.Tables("s_categories").Rows
                ' The new attribute row carries only the categoryID; its other columns get
                ' whatever defaults the table has.
                SQL = "insert into s_categories_attributes (categoryID) values (" & dscat("scid").ToString & ");"
                Call MySQLExecuteSQLNonQuery(SQL, False)
                Protokoll.WriteEntryProcedure(SQL, 10)
                i += 1
                If (i Mod 5 = 0) Then
                    Application.DoEvents()
                    pBarFortschritt.Value = i
                    lblFortschritt.Text = i.ToString & " / " & j.ToString
                    Me.Refresh()
                End If
            Next
            pBarFortschritt.Value = pBarFortschritt.Maximum
        End If

        pBarFortschritt.Visible = False
        lblFortschritt.Visible = False
        Me.Refresh()
        ' Refreshes the category box and button from the repaired data.
        CheckArtikelKategorieAttribute()
    End Sub
#End Region

    ''' <summary>
    ''' Removes image rows whose media_id points to no s_media row. For each such row, images that
    ''' name it as parent are deleted first and then the row itself; removing only the parent would
    ''' leave those child rows pointing to a missing parent, which CheckUngueltigeVar2Image would
    ''' then report.
    ''' </summary>
    Private Sub CmdArticleImage2MedienVerweis_Click(sender As Object, e As EventArgs) Handles cmdArticleImage2MedienVerweis.Click
        Dim SQL As String
        Dim ds As DataRow

        ' Same join as CheckUngueltigeMedien, but returns the ids instead of a count.
        SQL = "SELECT `s_articles_img`.`id`, `s_media`.`id` AS `mediaID` FROM"
        SQL &= "  `s_articles_img`  LEFT OUTER JOIN `s_media` ON (`s_articles_img`.`media_id` = `s_media`.`id`)"
        SQL &= " WHERE   `s_media`.`id` IS NULL ORDER BY `s_articles_img`.`id`;"

        Call MySQLFillDataset("s_articles_img", MysqldataAdatper_sarticlesimg, "", SQL, "")

        ' A failed fill leaves no table, so nothing is deleted; the check below still runs and the
        ' message still appears.
        If IsNothing(MySQLDataset.Tables("s_articles_img")) = False Then
            For Each ds In MySQLDataset.Tables("s_articles_img").Rows
                'Die Bildertabelle um den fehlerhaften Eintrag korrigieren
                SQL = "Delete from s_articles_img where s_articles_img.parent_id=" & ds("id").ToString & ";"
                Call MySQLExecuteSQLNonQuery(SQL, False)
                SQL = "Delete from s_articles_img where s_articles_img.id=" & ds("id").ToString & ";"
                Call MySQLExecuteSQLNonQuery(SQL, False)
            Next
        End If

        ' Only the media check is run again; child rows removed here also affect the Var2Image
        ' count, which is not refreshed by this handler.
        Call CheckUngueltigeMedien()
        MessageBox.Show("Alles abgearbeitet.")
    End Sub

    ''' <summary>
    ''' Deletes image rows whose parent_id names an image that no longer exists, one statement per
    ''' row. Rows that named one of the deleted rows as parent are not in this result and only show
    ''' up on the next check.
    ''' </summary>
    Private Sub CmdUngueltigeVar2Image_Click(sender As Object, e As EventArgs) Handles cmdUngueltigeVar2Image.Click
        Dim SQL As String
        Dim ds As DataRow
        'das sollten Datensätze sein, die auf ein nicht mehr gültiges Hauptbild in der gleichen Tabelle verweisen

        SQL = "  Select `s_articles_img`.`id`"
        SQL &= " FROM"
        SQL &= "   `s_articles_img`"
        SQL &= "   LEFT OUTER JOIN `s_articles_img` `s_articles_img1` ON (`s_articles_img`.`parent_id` = `s_articles_img1`.`id`)"
        SQL &= " WHERE"
        SQL &= "   `s_articles_img`.`parent_id` IS NOT NULL AND "
        SQL &= "   `s_articles_img1`.`id` IS NULL"
        SQL &= " ORDER BY"
        SQL &= "   `s_articles_img`.`id`"
        SQL &= ";"

        ' Same table name and adapter as CmdArticleImage2MedienVerweis_Click, since both read ids
        ' from s_articles_img.
        Call MySQLFillDataset("s_articles_img", MysqldataAdatper_sarticlesimg, "", SQL, "")

        If IsNothing(MySQLDataset.Tables("s_articles_img")) = False Then
            For Each ds In MySQLDataset.Tables("s_articles_img").Rows
                'Die Bildertabelle um den fehlerhaften Eintrag korrigieren
                SQL = "Delete from s_articles_img where s_articles_img.id=" & ds("id").ToString & ";"
                Call MySQLExecuteSQLNonQuery(SQL, False)
            Next
        End If

        ' Refreshes the Var2Image label and button from the new count.
        Call CheckUngueltigeVar2Image()
        MessageBox.Show("Alles abgearbeitet.")
    End Sub

    ''' <summary>
    ''' For every article with more than one kind-1 detail, sets all its details to kind 2 and then
    ''' sets only the detail with the lowest id back to kind 1. Example: article 7 with details 20,
    ''' 21 and 22 all kind 1 ends with 20 as kind 1 and 21 and 22 as kind 2.
    ''' </summary>
    Private Sub CmdStandardvariante_Click(sender As Object, e As EventArgs) Handles cmdStandardvariante.Click
        Dim SQL As String
        Dim mdskind0 As DataRow
        Dim value As Long

        ' Same grouping query as CheckStandardVariante, so exactly the articles shown in the log
        ' are repaired.
        SQL = "SELECT "
        SQL &= "   count(`id`) AS `anz`,"
        SQL &= "   `s_articles_details`.`ordernumber`,"
        SQL &= " `s_articles_details`.`articleID`,"
        SQL &= " `s_articles_details`.`kind`"
        SQL &= " FROM"
        SQL &= " `s_articles_details`"
        SQL &= " WHERE"
        SQL &= " `s_articles_details`.`kind` = 1"
        SQL &= " GROUP BY"
        SQL &= " `s_articles_details`.`articleID`,"
        SQL &= " `s_articles_details`.`kind`"
        SQL &= " HAVING"
        SQL &= " `Anz` > 1"

        Call MySQLFillDataset("sarticlesdetails", MysqldataAdapter_sarticlesdetails, "", SQL, "")
        Try
            If MySQLDataset.Tables("sarticlesdetails").Rows.Count > 0 Then
                For Each mdskind0 In MySQLDataset.Tables("sarticlesdetails").Rows
                    'kind auf 2 setzen
                    SQL = "update s_articles_details set kind=2 where s_articles_details.articleID=" & mdskind0("articleID").ToString & ";"
                    Call MySQLExecuteSQLNonQuery(SQL, False)

                    ' ORDER BY id LIMIT 1 picks the detail with the lowest id as the new standard
                    ' variant.
                    SQL = "select id from s_articles_details where s_articles_details.articleID=" & mdskind0("articleID").ToString & " order by id limit 1;"
                    value = MySQLGetIDVALUE(SQL)
                    ' A result of 0 is treated as "no detail found"; the article then keeps all
                    ' its details at kind 2.
                    If value <> 0 Then
                        'kind auf 1 setzen
                        SQL = "Update s_articles_details set kind=1 where id=" & value.ToString & ";"
                        Call MySQLExecuteSQLNonQuery(SQL, False)
                    End If
                Next
            End If
        Catch ex As Exception
            ' Any exception stops the loop at once; articles handled before it stay changed, and
            ' the check is not run again.
            Meldung = "Fehler beim Versuch kind=1 bei nur einem Variantenartikel zu setzen." & vbNewLine & ex.Message
            Protokoll.WriteEntryProcedure(Meldung, 999)
            MsgBox(Meldung)
            Exit Sub
        End Try
        ' Runs the check again, which should now find no article with more than one kind-1 detail.
        CheckStandardVariante()
        MsgBox("Fertig.")
    End Sub

    ''' <summary>
    ''' Repairs the links between s_articles and s_articles_details in three steps, each run only
    ''' when its count at the start was above zero: articles without main_detail_id, details without
    ''' articleID, and articles without any detail row. Rows are repaired when a matching partner
    ''' can be found and deleted together with their dependent rows when not. The three counts are
    ''' taken before any change, so a step is skipped when its count was zero at the start even if
    ''' an earlier step created such rows.
    ''' </summary>
    Public Function CheckForUngueltigeArtikel_und_korrigiere() As Boolean

        Dim val As Integer
        Dim val1 As Integer
        Dim val2 As Integer
        Dim SQL As String
        Dim ds As DataRow
        Dim idd As Long
        Dim ida As Long
        Dim mdi As Long
        Dim bja As Boolean
        '==========================
        'Table: s_articles - hier auf die Artikeldaten prüfen
        '      --> gibt es Datensätze in der s_articles_details, die keine Articel ID (tabelle s_articles) haben ?
        '      --> gibt es Datensätze in der s_articles_details, die keine Liferanten ID (Tabelle s_articels_supplier) haben ?
        '      --> gibt es Datensätze in der s_articles_details, die keine Steuer ID (Tabelle s_articles_taxes habe ?
        '----------------------------------
        'Table: s_articles_details
        '------
        'Diese Routine arbeitet die Tabellenstruktur zwischen den Tabellen s_articles und s_articles_details ab
        'Hier werden alle Ungereimtheiten, die diesen Aufbau betrefen korrigiert.

        val = Check_s_articles_details_articleID()
        val1 = Check_s_articles_maindetailID()
        val2 = Check_s_articles_no_detail_available()

        ' Checked once up front; the seo category table is only cleaned in the third step when it
        ' exists in this database.
        bja = MySQLExistsTable("s_articles_categories_seo")

        '==============================================================================================================
        'Tabelle s_articles: Kontrollieren, ob es Datensätze mit keinem bzw. 0-Eintrag bei der main_detail_id gibt
        '==============================================================================================================

        If val1 > 0 Then
            Meldung = "Es gibt Einträge in der s_articles Tabelle bei denen keine 'main_detail_id' vorhanden ist"
            Protokoll.WriteEntryProcedure(Meldung, 999)

            ' Same condition as Check_s_articles_maindetailID: main_detail_id is null or 0.
            SQL = "select * from s_articles where isnull(s_articles.main_detail_id)=true or s_articles.main_detail_id=0;"
            Call MySQLFillDataset("s_articles", MysqldataAdapter_sarticles, "", SQL, "")

            For Each ds In MySQLDataset.Tables("s_articles").Rows
                mdi = IntegerNotDBNull(ds("main_detail_id"), 0)
                ida = IntegerNotDBNull(ds("id"), 0)
                idd = 0
                ' Looks for any detail of this article; the query has no ORDER BY, so with several
                ' details any one of them may become main_detail_id.
                SQL = "Select id from s_articles_details where s_articles_details.articleID=" & ida.ToString
                idd = MySQLGetIDVALUE(SQL)
                ' A found detail id becomes the article's main_detail_id and the article stays.
                If idd > 0 Then
                    'es gibt einen Eintrag in der s_articlesdetail Tabelle dazu --> den übernehmen
                    SQL = "Update s_articles set main_detail_id = " & idd & " where s_articles.id=" & ida.ToString
                    Call MySQLExecuteSQLNonQuery(SQL, False)
                    Meldung = "Eintrag in der s_articles bei der id: " & ida.ToString & " wurde angepasst - sadid ID gefunden."
                Else
                    'Achtung --> wichtig ist auch der Eintrag in der Tabelle s_articels: main_detail_id - ungültiger Eintrag darf dort nicht vorkommen.
                    'kein Eintrag in der s_articlesdetail Tabelle dazu --> s_articles löschen
                    SQL = "Delete from s_articles where id=" & ida.ToString
                    Call MySQLExecuteSQLNonQuery(SQL, False)
                    SQL = "Delete from scswflex where scswflex.swaid=" & ida.ToString
                    Call MySQLExecuteSQLNonQuery(SQL, False)
                    Meldung = "Keine Information in der Details-Tabelle zu articleID: " & ida.ToString & " gefunden - Wert wurde in der s_articles Tabelle gelöscht."
                End If
                Protokoll.WriteEntryProcedure(Meldung, 10)
            Next
        End If


        '========================================================================================================================================
        'Eine tabelle: s_articles_details
        'sind die Datensätze in dieser Tabelle "gütig" oder etwa nicht ?
        'ORDERNUMBER = 'articleID' = 'Articles.id'  --> also muss es für jeden Wert in der AD Tabelle einen Wert in der A Tabelle geben.
        'Wenn es solche Werte gibt, dass die AD Infos haben, die Artikel Infos aber fehlen, dann mach es keinen Sinn beide Datensätze weiter
        ' im Shop laufen zu lassen und am besten = komplettest aus dem Shop entfernen.
        '=========================================================================================================================================
        If val > 0 Then
            'Es gibt Einträge in der s_articles_details Tabelle, die keine articleID haben
            Meldung = "Es gibt Einträge in der s_articles_details Tabelle bei denen keine 'articleID' aus der s_Articles Tabelle vorhanden ist"
            Protokoll.WriteEntryProcedure(Meldung, 999)

            ' Same condition as Check_s_articles_details_articleID: articleID is null or 0.
            SQL = "select * from s_articles_details where isnull(s_articles_details.articleID)=true or s_articles_details.articleID=0;"
            Call MySQLFillDataset("s_articles_details", MysqldataAdapter_sarticlesdetails, "", SQL, "")
            For Each ds In MySQLDataset.Tables("s_articles_details").Rows
                ' Searches the other way: an article whose main_detail_id already points to this
                ' detail is taken as its owner.
                SQL = "Select ID from s_articles where s_articles.main_detail_id=" & ds("ID").ToString
                ida = MySQLGetIDVALUE(SQL)
                If ida > 0 Then
                    'zu der ID von der Artikel Tabelle gibt es den Eintrag in der Details Tabelle --> verweis sauber stellen
                    SQL = "Update s_articles_details set articleID = " & ida.ToString & " where id=" & ds("ID").ToString
                    Call MySQLExecuteSQLNonQuery(SQL, False)
                    Meldung = "Es gab bei Artikelnummer: " & ds("ordernumber").ToString & " keinen Verweis auf die Artikeltabelle - das wurde nun eingetragen."
                Else
                    'keine Verweis auf die Artikeltabelle
                    SQL = "Delete from s_articles_details where id=" & ds("ID").ToString
                    Call MySQLExecuteSQLNonQuery(SQL, False)
                    SQL = "Delete from scswflex where scswflex.swadid=" & ds("id").ToString
                    Call MySQLExecuteSQLNonQuery(SQL, False)
                    Meldung = "In der s_articles_details Tabelle war bei Artikelnummer: " & ds("ordernumber").ToString & " kein Bezug zur s_Articles Tabelle. Daten wurden gelöscht."
                End If
                Protokoll.WriteEntryProcedure(Meldung, 10)
            Next
        End If

        '=========================================================================================================================================
        'Eine tabelle: s_articles --> wenn es Artikel gibt, die keinen Eintrag bei den Details haben
        'sind die Datensätze in dieser Tabelle "gütig" oder etwa nicht ?
        'ORDERNUMBER = 'articleID' = 'Articles.id'  --> also muss es für jeden Wert in der AD Tabelle einen Wert in der A Tabelle geben.
        'Wenn es solche Werte gibt, dass die AD Infos haben, die Artikel Infos aber fehlen, dann mach es keinen Sinn beide Datensätze weiter
        ' im Shop laufen zu lassen und am besten = komplettest aus dem Shop entfernen.
        '=========================================================================================================================================
        If val2 > 0 Then
            Meldung = "Es gibt Einträge in der s_articles Tabelle, die keinen Eintrag in der s_articles_details Tabelle haben"
            Protokoll.WriteEntryProcedure(Meldung, 999)

            ' Same LEFT JOIN as Check_s_articles_no_detail_available, now returning the ids of
            ' articles without any detail row.
            SQL = "SELECT s_articles.id as said"
            SQL &= " FROM"
            SQL &= " s_articles"
            SQL &= " LEFT OUTER JOIN s_articles_details ON (s_articles.id = s_articles_details.articleID)"
            SQL &= " where s_articles_details.id is null;"
            Call MySQLFillDataset("s_articles", MysqldataAdapter_sarticles, "", SQL, "")
            For Each ds In MySQLDataset.Tables("s_articles").Rows
                'in der s_articles_details wird nach einer articleID gesucht, wo diese Id = Artikelnummer in der s_articles Tabelle
                SQL = "Select ID from s_articles_details where s_articles_details.articleID=" & ds("said").ToString
                idd = MySQLGetIDVALUE(SQL)
                If idd = 0 Then
                    'kein Eintrag in den Details also Artikel löschen
                    SQL = "Delete from s_articles where id=" & ds("said").ToString
                    Call MySQLExecuteSQLNonQuery(SQL, False)
                    'auch Attributeinträge löschen, falls es sie gibt
                    If SWVersionInteger < 5600 Then
                        'Die attribute gibt es nur, wenn bei der sw Version > 4  auch Attibute gibt
                        SQL = "Delete from s_articles_attributes where s_articles_attributes.articleID=" & ds("said").ToString
                        Call MySQLExecuteSQLNonQuery(SQL, False)
                    End If

                    'Kategoriezuweisungen löschen
                    SQL = "Delete from s_articles_categories where s_articles_categories.articleID=" & ds("said").ToString
                    Call MySQLExecuteSQLNonQuery(SQL, False)
                    'auch eventuell vorhandene readonly Einträge löschen
                    SQL = "Delete from s_articles_categories_ro where s_articles_categories_ro.articleID=" & ds("said").ToString
                    Call MySQLExecuteSQLNonQuery(SQL, False)

                    ' bja comes from the MySQLExistsTable call before the loop, so the delete is
                    ' skipped on databases without this table.
                    If bja = True Then
                        SQL = "Delete from s_articles_categories_seo where s_articles_categories_seo.article_id=" & ds("said").ToString
                        Call MySQLExecuteSQLNonQuery(SQL, False)
                    End If
                End If
            Next
        End If

    End Function

    ''' <summary>
    ''' Counts details whose articleID is null or 0, writes each of them with id and ordernumber to
    ''' the error log, and returns the count. A failure while listing is logged but the count is
    ''' still returned.
    ''' </summary>
    Public Function Check_s_articles_details_articleID() As Integer
        Dim SQL As String
        Dim val As Integer
        Dim ds As DataRow

        SQL = "Select count(*) as anz from s_articles_details where isnull(s_articles_details.articleID)=true or s_articles_details.articleID =0;"
        ' The count comes from the "anz" column of the count query.
        val = MySQLGetRecordcount("s_articles", SQL)
        If val > 0 Then
            Meldung = "Es gibt in der Tabelle s_articles_details Werte, die beim articleID nichts oder eine 0 eingetragen haben - das darf so nicht sein!"
            Protokoll.WriteEntry(Meldung, 999)
            ' A second query with the same condition fetches the full rows for the log listing.
            SQL = "Select * from s_articles_details where isnull(s_articles_details.articleID)=true or s_articles_details.articleID=0;"

            Try
                ' The rows go to the table "SARTICLES_FAIL", which Check_s_articles_maindetailID
                ' fills too; each function lists its rows right after its own fill.
                Call MySQLFillDataset("SARTICLES_FAIL", MysqldataAdapter_sarticlesdetails, "", SQL, "")
                For Each ds In MySQLDataset.Tables("SARTICLES_FAIL").Rows
                    ' StringNOTDBNull with "" as default keeps a null id or ordernumber from
                    ' breaking the log line.
                    Meldung = "s_articles_details ID: " & StringNOTDBNull(ds("id"), "") & " - Ordernumber: " & StringNOTDBNull(ds("ordernumber"), "")
                    Protokoll.WriteErrorEntry(Meldung)
                Next
            Catch ex As Exception
                Protokoll.WriteErrorEntry("Das Auflisten der falschen Datensätze s_articled_details - articleID ist fehlgeschlagen. " & ex.Message)
            End Try
        End If

        Return val
    End Function
    ''' <summary>
    ''' Counts articles whose main_detail_id is null or 0, lists each of them with id and name in
    ''' the error log and returns the count; only the listing is inside the Try.
    ''' </summary>
    Public Function Check_s_articles_maindetailID() As Integer
        Dim SQL As String
        Dim val As Integer
        Dim ds As DataRow

        SQL = "Select count(*) as anz from s_articles where isnull(s_articles.main_detail_id)=true or s_articles.main_detail_id=0;"
        val = MySQLGetRecordcount("s_articles", SQL)
        If val > 0 Then
            Meldung = "Es gibt in der Tabelle s_articles Werte, die beim main_detail_id nichts oder eine 0 eingetragen haben - das darf so nicht sein!"
            Protokoll.WriteEntry(Meldung, 999)

            SQL = "Select * from s_articles where isnull(s_articles.main_detail_id)=true or s_articles.main_detail_id=0;"

            Try
                Call MySQLFillDataset("SARTICLES_FAIL", MysqldataAdapter_sarticles, "", SQL, "")
                For Each ds In MySQLDataset.Tables("SARTICLES_FAIL").Rows
                    Meldung = "s_articles ID: " & StringNOTDBNull(ds("id"), "") & " - Name: " & StringNOTDBNull(ds("name"), "")
                    Protokoll.WriteErrorEntry(Meldung)
                Next
            Catch ex As Exception
                Protokoll.WriteErrorEntry("Das Auflisten der falschen Datensätze s_articles: main_detail_id = 0 ist fehlgeschlagen. " & ex.Message)
            End Try
        End If

        Return val
    End Function

    ''' <summary>
    ''' Counts articles that have no detail row at all: the LEFT JOIN gives such an article one
    ''' joined row with a null detail id, and only those rows are counted. Nothing is written to the
    ''' log here.
    ''' </summary>
    Public Function Check_s_articles_no_detail_available() As Integer
        Dim SQL As String
        Dim val As Integer

        SQL = " select count(*) as anz from s_articles"
        SQL &= " LEFT OUTER JOIN s_articles_details ON (s_articles.id = s_articles_details.articleID)"
        SQL &= " where s_articles_details.id is null;"

        val = MySQLGetRecordcount("s_articles", SQL)

        Return val
    End Function

    ''' <summary>
    ''' After two confirmations, walks every article and removes option relations from its
    ''' configurator set that are not used by any detail of that same article. Articles without a
    ''' configurator set are only logged.
    ''' </summary>
    Private Sub CmdUnusedVariants_Click(sender As Object, e As EventArgs) Handles cmdUnusedVariants.Click
        Dim SQL As String = ""
        Dim ds0 As DataRow = Nothing
        Dim ds1 As DataRow = Nothing
        Dim i As Integer = 0
        Dim val As Integer = 0

        Meldung = "Was macht diese Funktion ?" & vbNewLine
        Meldung &= "Wenn es einmal eine Variante von einem Artikel gab, der Artikel aber nicht mehr vorhanden ist, dann wird diese Variante dennoch in der Auswahl der möglichen Varianten angezeigt." & vbNewLine
        Meldung &= "Diese Routine prüft alle Varianten eines 'Hauptartikels', ob es dazu auch wirklich noch den Variantenartikel gibt." & vbNewLine
        Meldung &= "Da diese Routine Daten löschen kann erstellen Sie unbedingt vor der Durchführung eine Datensicherung der MySQL Datenbanktabelle!"
        Meldung &= "Der Vorgang würde sofort nach Bestätigung durchgeführt werden und lässt sich nicht abbrechen." & vbNewLine
        Meldung &= vbNewLine
        Meldung &= "Sollen wirklich alle Varianten geprüft werden?"
        If MessageBox.Show(Meldung, "Varianten prüfen?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        Meldung = "Stop - hier geht es nur weiter, wenn bestätigt wird, dass eine Datensicherung der MySQL Datenbank vorhanden ist!"
        If MessageBox.Show(Meldung, "Datensicherung vorhanden?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        ' All articles are loaded, including those without a set; the check for a set happens per
        ' row below.
        SQL = "Select id,configurator_set_id from s_articles;"
        Call MySQLFillDataset("s_articles", MysqldataAdapter_sarticles, "", SQL, "")
        pBarFortschritt.Minimum = 0
        ' Maximum is the row count plus 1, and Value goes up by one per article, so the bar never
        ' goes past it.
        pBarFortschritt.Maximum = MySQLDataset.Tables("s_articles").Rows.Count + 1
        pBarFortschritt.Visible = True
        lblFortschritt.Visible = True
        For Each ds0 In MySQLDataset.Tables("s_articles").Rows
            ' A null configurator_set_id gives "" through ToString, so the article is logged as
            ' having no variants and skipped.
            If StringNOTDBNull(ds0("configurator_set_id").ToString, "") = "" Then
                'Bei diesem Artikel gibt es keinen Variantenartikel
                Protokoll.WriteEntry("Bei der ArtikelID: " & ds0("id").ToString & " wurden keine Varianten gefunden.", 999)
            Else
                ' Chains set → option relations of that set → articles using each option → their
                ' details, and keeps only options whose detail belongs to this same article. The
                ' result is the list of the set's options that this article still uses.
                SQL = "SELECT "
                SQL &= " `s_articles`.`id`,"
                SQL &= " `s_article_configurator_set_option_relations`.`set_id`,"
                SQL &= " `s_article_configurator_set_option_relations`.`option_id`,"
                SQL &= " `s_article_configurator_option_relations`.`article_id`,"
                SQL &= " `s_articles_details`.`articleID`"
                SQL &= " FROM "
                SQL &= " `s_articles`"
                SQL &= " LEFT OUTER JOIN `s_article_configurator_set_option_relations` ON (`s_articles`.`configurator_set_id` = `s_article_configurator_set_option_relations`.`set_id`)"
                SQL &= " LEFT OUTER JOIN `s_article_configurator_option_relations` ON (`s_article_configurator_set_option_relations`.`option_id` = `s_article_configurator_option_relations`.`option_id`)"
                SQL &= " LEFT OUTER JOIN `s_articles_details` ON (`s_article_configurator_option_relations`.`article_id` = `s_articles_details`.`id`)"
                SQL &= " WHERE"
                SQL &= " `s_articles`.`id` = " & ds0("id").ToString & " AND "
                SQL &= " `s_articles_details`.`articleID` = " & ds0("id").ToString

                ' The returned flag says whether the fill worked; it is used below so a failed
                ' query never leads to a delete.
                Dim Gelesen As Boolean = MySQLFillDataset("gultige_config", 950, "", SQL, "")

                val = 0
                Try
                    val = MySQLDataset.Tables("gultige_config").Rows.Count
                Catch ex As Exception
                    val = 0
                    Protokoll.WriteErrorEntry("Fehler bei UnusedVariants: " & ex.Message & vbNewLine & SQL)
                End Try

                ' After a failed query nothing is deleted.
                If val = 0 And Gelesen Then
                    'Alle Shop-Varianten löschen , weil mindestens ein Variantenartikel nicht mehr aktiv
                    SQL = "Delete from s_article_configurator_set_option_relations where set_id = " & ds0("configurator_set_id").ToString
                    Call MySQLExecuteSQLNonQuery(SQL, False)
                ElseIf Gelesen Then
                    'Liste der Varianten überprüfen, ob es die Varianten als aktiven Artikel noch gibt
                    SQL = "Delete from s_article_configurator_set_option_relations where "
                    ' Builds one condition per used option, all joined with "and". Example: set 12
                    ' with used options 3 and 4 gives "(set_id = 12 and option_id<>3) and (set_id
                    ' = 12 and option_id<>4)", which deletes the set's rows with any option other
                    ' than 3 or 4.
                    For Each ds1 In MySQLDataset.Tables("gultige_config").Rows
                        SQL &= " (set_id = " & ds0("configurator_set_id").ToString & " and option_id<>" & ds1("option_id").ToString & ") and "
                    Next
                    ' The last "and " plus the space before it is 5 characters, so cutting 5
                    ' leaves a statement ending with the last condition. Without any condition
                    ' added, no trailing "and " is there and nothing is run.
                    If SQL.EndsWith("and ") Then
                        SQL = Strings.Left(SQL, SQL.Length - 5)
                        Call MySQLExecuteSQLNonQuery(SQL, False)
                    End If
                End If
            End If
            i += 1
            ' Counts every article, with or without a set, so the bar reaches the row count.
            pBarFortschritt.Value = i
        Next

        pBarFortschritt.Visible = False
        lblFortschritt.Visible = False
        MessageBox.Show("Alles abgearbeitet.")
    End Sub

    ''' <summary>
    ''' After two confirmations, deletes every s_articles row that has no detail row, selected with
    ''' a LEFT JOIN where the detail's articleID is null. Only the article row itself is deleted,
    ''' one statement per article.
    ''' </summary>
    Private Sub CmdCheckMainID_Click(sender As Object, e As EventArgs) Handles cmdCheckMainID.Click
        Dim SQL As String
        Dim ds As DataRow
        Dim i As Integer = 0

        Meldung = "Was macht diese Funktion ?" & vbNewLine
        Meldung &= "Es wird geprüft, ob zu einem Artikel mit Varianten auch eine gültige Standardvariante hinterlegt ist - wenn nicht wird eine zugewiesen." & vbNewLine
        Meldung &= "Da diese Routine Daten löschen kann erstellen Sie unbedingt vor der Durchführung eine Datensicherung der MySQL Datenbanktabelle!"
        Meldung &= "Der Vorgang würde sofort nach Bestätigung durchgeführt werden und lässt sich nicht abbrechen." & vbNewLine
        Meldung &= vbNewLine
        Meldung &= "Sollen wirklich alle Hauptvarianten geprüft werden?"
        If MessageBox.Show(Meldung, "Hauptvarianten prüfen?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        Meldung = "Stop - hier geht es nur weiter, wenn bestätigt wird, dass eine Datensicherung der MySQL Datenbank vorhanden ist!"
        If MessageBox.Show(Meldung, "Datensicherung vorhanden?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        SQL = "SELECT "
        SQL &= " `s_articles`.`id`,"
        SQL &= " `s_articles`.`name`,"
        SQL &= " `s_articles_details`.`articleID`,"
        SQL &= " `s_articles_details`.`ordernumber`"
        SQL &= " FROM "
        SQL &= " `s_articles`"
        SQL &= " LEFT OUTER JOIN `s_articles_details` ON (`s_articles`.`id` = `s_articles_details`.`articleID`)"
        SQL &= " WHERE "
        ' An article without details gives one joined row with null detail columns, so each such
        ' article is selected once.
        SQL &= " `s_articles_details`.`articleID` IS NULL"
        Call MySQLFillDataset("s_articles", MysqldataAdapter_sarticles, "", SQL, "")
        pBarFortschritt.Minimum = 0
        pBarFortschritt.Maximum = MySQLDataset.Tables("s_articles").Rows.Count + 1
        pBarFortschritt.Visible = True
        lblFortschritt.Visible = True

        For Each ds In MySQLDataset.Tables("s_articles").Rows
            'Prüfung auf ungültige Verweise auf main_detail_id in der s_articles Tabelle
            SQL = "Delete from s_articles" & _
                  " where s_articles.id = " & ds("id").ToString
            ' Unlike the third step of CheckForUngueltigeArtikel_und_korrigiere, no category,
            ' attribute or seo rows are deleted here.
            Call MySQLExecuteSQLNonQuery(SQL, False)
            i += 1
            pBarFortschritt.Value = i

        Next

        pBarFortschritt.Visible = False
        lblFortschritt.Visible = False
        MessageBox.Show("Alles abgearbeitet.")
    End Sub

    ''' <summary>
    ''' After two confirmations, walks every article with a configurator set and removes each group
    ''' from the set that has no option of that group linked to the set. Example: set 12 linked to
    ''' groups 2 and 5, with options only from group 2, loses its link to group 5.
    ''' </summary>
    Private Sub CmdCheckEmptyVars_Click(sender As Object, e As EventArgs) Handles cmdCheckEmptyVars.Click
        'Überprüft, ob die Variantenauswahl zu einem Artikel den selben Merkmalsauswahl hat
        Dim SQL As String
        Dim ds As DataRow
        Dim dsgroups As DataRow
        Dim i As Integer = 0
        Dim val As Integer
        Dim conf_setid As Long
        Dim artid As Long

        Meldung = "Was macht diese Funktion ?" & vbNewLine
        Meldung &= "Wenn einmal einem Artikel zwei Varianten zugewiesen waren - nun aber nur noch eine, dann bleibt die zweite Variantenauswahl im Shop bestehen." & vbNewLine
        Meldung &= "Diese Routine löscht die zweite, ohnehin leere und ungültige Variantenauswahl aus dem Shop."
        Meldung &= "Der Vorgang würde sofort nach Bestätigung durchgeführt werden und lässt sich nicht abbrechen." & vbNewLine
        Meldung &= vbNewLine
        Meldung &= "Sollen wirklich alle Hauptvarianten geprüft werden?"
        If MessageBox.Show(Meldung, "Hauptvarianten prüfen?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        Meldung = "Stop - hier geht es nur weiter, wenn bestätigt wird, dass eine Datensicherung der MySQL Datenbank vorhanden ist!"
        If MessageBox.Show(Meldung, "Datensicherung vorhanden?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        ' Only articles with a set are read, so the CLng calls below never see a null
        ' configurator_set_id.
        SQL = "Select id,configurator_set_id from s_articles where s_articles.configurator_set_id is not null;"
        Call MySQLFillDataset("s_articles", MysqldataAdapter_sarticles, "", SQL, "")
        pBarFortschritt.Minimum = 0
        pBarFortschritt.Maximum = MySQLDataset.Tables("s_articles").Rows.Count + 1
        pBarFortschritt.Visible = True
        lblFortschritt.Visible = True

        For Each ds In MySQLDataset.Tables("s_articles").Rows
            conf_setid = CLng(ds("configurator_set_id"))
            artid = CLng(ds("id"))
            'conf_setid ist die Hauptvariante, alle dort hinterlegten configurator_groups bearbeiten

            SQL = "Select group_id from s_article_configurator_set_group_relations where s_article_configurator_set_group_relations.set_id=" & conf_setid.ToString
            ' Lists every group linked to this set; each one is checked below on its own.
            Call MySQLFillDataset("sacsgr", 950, "", SQL, "")

            For Each dsgroups In MySQLDataset.Tables("sacsgr").Rows

                ' Joins set, article, the set's groups and the set's options, then keeps rows
                ' where both the group and the option belong to the current group_id. An empty
                ' result means the set has no option in this group.
                SQL = "SELECT sacs.id AS id0, sacs.name AS name1, "
                SQL &= " sacg.id AS id4, sacg.name AS name5, saco.id AS id8,"
                SQL &= " saco.group_id AS group_id9, saco.name AS name10"
                SQL &= " FROM  s_article_configurator_sets sacs "
                SQL &= " INNER JOIN s_articles sa ON sacs.id = sa.configurator_set_id "
                SQL &= " LEFT JOIN s_article_configurator_set_group_relations   s4_ ON sacs.id = s4_.set_id "
                SQL &= " LEFT JOIN s_article_configurator_groups sacg ON sacg.id = s4_.group_id "
                SQL &= " LEFT JOIN s_article_configurator_set_option_relations s5_ ON sacs.id = s5_.set_id "
                SQL &= " LEFT JOIN s_article_configurator_options saco ON saco.id = s5_.option_id "
                ' The article id is filtered by sa.id and the group id appears twice, once for the
                ' group table and once for the option's group_id.
                SQL &= " WHERE sa.id = '" & artid.ToString & "' and sacg.id=" & dsgroups("group_id").ToString & " and saco.group_id=" & dsgroups("group_id").ToString


                Dim Gelesen As Boolean = MySQLFillDataset("saco", 951, "", SQL, "")
                Try
                    val = MySQLDataset.Tables("saco").Rows.Count
                Catch ex As Exception
                    Protokoll.WriteErrorEntry("Fehler CheckEmptyVars: " & ex.Message & vbNewLine & SQL)
                    val = 0
                End Try


                ' After a failed query the group relation stays.
                If val = 0 And Gelesen Then
                    ' Removes only the link between this set and this group; the group and option
                    ' tables themselves are left unchanged.
                    SQL = "delete from s_article_configurator_set_group_relations where set_id = " & conf_setid & " and group_id=" & dsgroups("group_id").ToString
                    Call MySQLExecuteSQLNonQuery(SQL, False)
                End If
            Next

            ' The bar moves once per article, after all of its groups have been checked.
            i += 1
            pBarFortschritt.Value = i

        Next

        pBarFortschritt.Visible = False
        lblFortschritt.Visible = False
        MessageBox.Show("Alles abgearbeitet.")
    End Sub

End Class
