''' <summary>Datenbankwerkzeuge und Shop-Wartung (Jobs 20 bis 32).</summary>
Public Class WartungTests

    ''' <summary>
    ''' xUnit creates a new instance of the class for each Fact, so this constructor runs before
    ''' every test and each test starts from its own shop setup.
    ''' </summary>
    Public Sub New()
        ShopEinrichten()
        ' Die Shopversion steht damit fest; sonst fragt die Verbindung sie über HTTP ab.
        SWVersionInteger = 5700
    End Sub

    ''' <summary>
    ''' Ein Shop mit bekannten Fehlern: Artikel 1 ist in Ordnung bis auf zwei Standardvarianten
    ''' (11, 12), Detail 13 ohne Attribute und die Zuordnung zur Oberkategorie 1; Artikel 2 ohne
    ''' Details; Detail 31 ohne articleID gehört über main_detail_id zu Artikel 3; Detail 21 ohne
    ''' articleID gehört zu keinem; Artikel 4 ohne main_detail_id; Artikel 6 weder mit
    ''' main_detail_id noch mit Details; Detail 51 eines fehlenden Artikels ohne Attribute; ein
    ''' verwaister Attributeintrag (999) und Kategorieattributeintrag (555), Kategorie 3 ohne
    ''' Attribute; Bild 2 zeigt auf ein fehlendes Medium (Variantenbild 3 hängt daran), Variantenbild
    ''' 5 auf ein fehlendes Hauptbild; Option 2 nutzt keine Variante, Gruppe 2 hat keine Option.
    ''' </summary>
    Private Sub FehlerEinpflanzen()
        ' All configurator, image, media, category and attribute tables are emptied first. The
        ' counts and colors asserted later then depend only on the rows inserted here. The
        ' configurator rows link only option 1 to details 11 and 12, so option 2 stays unused.
        ' Option 3 belongs to group 2, but the set never references it.
        ShopSQL("DELETE FROM s_articles; DELETE FROM s_articles_details; DELETE FROM s_articles_attributes; DELETE FROM s_categories_attributes;
DELETE FROM s_articles_categories; DELETE FROM s_articles_categories_ro; DELETE FROM s_articles_categories_seo; DELETE FROM s_articles_img;
DELETE FROM s_media; DELETE FROM scswflex; DELETE FROM s_article_configurator_sets; DELETE FROM s_article_configurator_groups;
DELETE FROM s_article_configurator_options; DELETE FROM s_article_configurator_set_option_relations;
DELETE FROM s_article_configurator_set_group_relations; DELETE FROM s_article_configurator_option_relations;
INSERT INTO s_articles (id, name, main_detail_id, configurator_set_id) VALUES (1,'Gut',11,1),(2,'Ohne Details',99,NULL),(3,'Verweis fehlt',31,NULL),(4,'Ohne Hauptvariante',NULL,NULL),(6,'Leer',NULL,NULL);
INSERT INTO s_articles_details (id, articleID, ordernumber, kind) VALUES (11,1,'GUT-1',1),(12,1,'GUT-2',1),(13,1,'GUT-3',2),(21,0,'OHNE-ART',1),(31,0,'VERWEIS',2),(41,4,'HV-1',1),(51,50,'WEG-1',2);
INSERT INTO s_articles_attributes (articledetailsID) VALUES (11),(12),(21),(31),(41),(999);
INSERT INTO s_categories_attributes (categoryID) VALUES (555);
INSERT INTO s_articles_categories (articleID, categoryID) VALUES (1,1),(2,3),(4,3);
INSERT INTO s_articles_categories_ro (articleID, categoryID, parentCategoryID) VALUES (2,3,3),(4,3,3);
INSERT INTO s_articles_categories_seo (article_id, category_id) VALUES (2,3),(4,3);
INSERT INTO scswflex (swaid, swadid) VALUES (1,11),(0,21),(6,0);
INSERT INTO s_media (id, albumID, name, path, type, extension, created) VALUES (1,-1,'bild','media/image/bild.jpg','IMAGE','jpg',NOW());
INSERT INTO s_articles_img (id, articleID, main, relations, parent_id, article_detail_id, media_id) VALUES
  (1,1,1,'',NULL,NULL,1),(2,1,2,'',NULL,NULL,77),(3,NULL,2,'',2,11,1),(4,NULL,1,'',1,11,1),(5,NULL,2,'',50,12,1);
INSERT INTO s_article_configurator_sets (id, name) VALUES (1,'Set-Gut');
INSERT INTO s_article_configurator_groups (id, name) VALUES (1,'Farbe'),(2,'Größe');
INSERT INTO s_article_configurator_options (id, group_id, name) VALUES (1,1,'rot'),(2,1,'blau'),(3,2,'S');
INSERT INTO s_article_configurator_set_option_relations VALUES (1,1),(1,2);
INSERT INTO s_article_configurator_set_group_relations VALUES (1,1),(1,2);
INSERT INTO s_article_configurator_option_relations (article_id, option_id) VALUES (11,1),(12,1);")
    End Sub

    ''' <summary>Zeigt die Seite wie die Einstellungen; die Prüfungen laufen beim ersten Anzeigen.</summary>
    Private Function Wartung() As FrmEinstReorgWartung
        ' The faults must be in the database before the form is created, because the checks run
        ' when the form is first shown.
        FehlerEinpflanzen()
        Dim f As New FrmEinstReorgWartung
        f.Show()
        ' Lets the queued window messages run, so the work started by Show has finished before the
        ' caller reads labels, colors and button states.
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' Klickt wie ein Benutzer (erst die Registerkarte des Knopfes wählen); Rückfragen bekommen die
    ''' Antworten, sonst OK. Rückgabe: die Texte der Meldungen.
    ''' </summary>
    Private Function Klicken(Knopf As Control, ParamArray Antworten() As Object) As List(Of String)
        ' Walks up the parent chain and selects every enclosing tab page, including nested tab
        ' controls. A button on a hidden page cannot be selected, and Button.PerformClick raises
        ' no Click in that case.
        Dim c As Control = Knopf
        While c IsNot Nothing
            ' A TabPage's parent is assumed to be a TabControl; the cast throws otherwise.
            If TypeOf c Is TabPage Then CType(c.Parent, TabControl).SelectedTab = CType(c, TabPage)
            c = c.Parent
        End While
        Application.DoEvents()
        ' Dialoge runs the click, answers message boxes with the given answers and returns their
        ' texts. The cast means only Button controls can be passed as Knopf.
        Return Dialoge(Sub() CType(Knopf, Button).PerformClick(), Antworten)
    End Function

    Private Function Spalte(SQL As String) As String
        ' ShopSQL returns one row per line, so joining the lines with commas compares a whole
        ' column in one string. For example, ids 1, 3 and 4 become "1,3,4".
        Return ShopSQL(SQL).Replace(vbLf, ",")
    End Function

    <Fact>
    Public Sub Pruefung_findet_genau_die_eingepflanzten_Fehler()
        ' Wartung plants the faults and shows the form, so every check has already run when the
        ' first assert reads the labels.
        Using f = Wartung()
            Assert.Contains("Es wurden 2 / 2 / 3 falsche Einträge", f.lblungueltigeDS.Text)
            ' Red marks the group boxes for article attributes and category attributes, which hold
            ' orphaned or missing entries. Warnings such as articles outside leaf categories and
            ' surplus standard variants turn LightPink instead.
            Assert.Equal(Color.Red, f.grpBoxArt.Style.BackColor)
            Assert.Equal(Color.Red, f.grpBoxArtKat.Style.BackColor)
            Assert.Contains("Es wurden 1 falsche", f.lblArticleImage2MedienVerweis.Text)
            Assert.Contains("Varianten: Es wurden 1 falsche", f.lblUngueltigeVar2Image.Text)
            Assert.Equal(Color.LightPink, f.lblArtikel_nicht_in_Blattkategorie.Style.BackColor)
            Assert.Equal(Color.LightPink, f.lblStandardvariante.Style.BackColor)
            Assert.True(f.cmdStandardvariante.Enabled)
        End Using
        ' Ohne die Fehler ist alles grün.
        ShopSQL("DELETE FROM s_articles WHERE id<>1; DELETE FROM s_articles_details WHERE articleID<>1; UPDATE s_articles_details SET kind=2 WHERE id<>11;
DELETE FROM s_articles_attributes WHERE articledetailsID NOT IN (11,12); INSERT INTO s_articles_attributes (articledetailsID) VALUES (13);
UPDATE s_categories_attributes SET categoryID=3; DELETE FROM s_articles_img WHERE id IN (2,3,5); UPDATE s_articles_categories SET categoryID=3;")
        ' A plain new form is used here because Wartung() would plant the faults again. The
        ' cleanup leaves article 1 with detail 11 as its only kind-1 detail and gives detail 13 an
        ' attribute row. It also moves the category attribute and the article to category 3 and
        ' removes images 2, 3 and 5.
        Using f As New FrmEinstReorgWartung
            f.Show()
            Application.DoEvents()
            Assert.Contains("scheinen korrekt", f.lblungueltigeDS.Text)
            ' With nothing to correct, every correction button is expected to be disabled.
            Assert.False(f.cmdArtKorrigieren.Enabled)
            Assert.False(f.cmdArtKatKorrigieren.Enabled)
            Assert.False(f.cmdArticleImage2MedienVerweis.Enabled)
            Assert.False(f.cmdUngueltigeVar2Image.Enabled)
            Assert.False(f.cmdStandardvariante.Enabled)
            Assert.Equal(Color.LightGreen, f.lblArtikel_nicht_in_Blattkategorie.Style.BackColor)
        End Using
    End Sub

    <Fact>
    Public Sub Artikelkorrektur_verknuepft_oder_loescht_die_fehlerhaften_Artikel_und_Details()
        Using f = Wartung()
            ' No answers are passed, so every prompt is closed with OK.
            Klicken(f.cmdungueltigeKorrigieren)
            Assert.Contains("scheinen korrekt", f.lblungueltigeDS.Text)
        End Using
        ' Articles 2 and 6 have neither a valid main detail nor details and are deleted. Article 3
        ' stays because detail 31 points back to it.
        Assert.Equal("1,3,4", Spalte("SELECT id FROM s_articles ORDER BY id"))
        ' Article 4 had no main_detail_id and receives its only detail, 41.
        Assert.Equal("41", ShopSQL("SELECT main_detail_id FROM s_articles WHERE id=4"))
        ' Detail 31 gets articleID 3 taken from article 3's main_detail_id, and detail 21, which
        ' belongs to no article, is gone. Detail 51 keeps articleID 50 because this correction
        ' leaves it alone.
        Assert.Equal("11:1,12:1,13:1,31:3,41:4,51:50", Spalte("SELECT concat(id,':',articleID) FROM s_articles_details ORDER BY id"))
        ' The scswflex rows for detail 21 and article 6 are removed, leaving only 1:11.
        Assert.Equal("1:11", Spalte("SELECT concat(swaid,':',swadid) FROM scswflex"))
        ' Category assignments of the deleted article 2 are removed from all three category
        ' tables.
        Assert.Equal("1,4", Spalte("SELECT articleID FROM s_articles_categories ORDER BY articleID"))
        Assert.Equal("4", Spalte("SELECT articleID FROM s_articles_categories_ro"))
        Assert.Equal("4", Spalte("SELECT article_id FROM s_articles_categories_seo"))
    End Sub

    <Fact>
    Public Sub Attributkorrektur_loescht_verwaiste_und_legt_fehlende_Eintraege_an()
        Using f = Wartung()
            ' The first message of the click is the confirmation question. Answering it with the
            ' default OK lets the correction run.
            Assert.Contains("Korrigieren?", Klicken(f.cmdArtKorrigieren)(0))
            Assert.Equal(Color.LightGreen, f.grpBoxArt.Style.BackColor)
            Klicken(f.cmdArtKatKorrigieren)
            Assert.Equal(Color.LightGreen, f.grpBoxArtKat.Style.BackColor)
        End Using
        ' The orphan row 999 is deleted and a row for detail 13 is created. Detail 51 gets none.
        Assert.Equal("11,12,13,21,31,41", Spalte("SELECT articledetailsID FROM s_articles_attributes ORDER BY articledetailsID"))
        ' Detail 51, whose article 50 does not exist, is deleted by the attribute correction.
        Assert.Equal("", ShopSQL("SELECT id FROM s_articles_details WHERE id=51"))
        ' The orphan category attribute 555 is replaced by an entry for category 3, which had
        ' none.
        Assert.Equal("3", Spalte("SELECT categoryID FROM s_categories_attributes"))
    End Sub

    <Fact>
    Public Sub Attributkorrektur_aendert_ohne_Bestaetigung_nichts()
        Using f = Wartung()
            ' Answering No to the confirmation must leave both the red state and the orphan
            ' attribute row untouched.
            Klicken(f.cmdArtKorrigieren, DialogResult.No)
            Assert.Equal(Color.Red, f.grpBoxArt.Style.BackColor)
        End Using
        Assert.Equal("999", ShopSQL("SELECT max(articledetailsID) FROM s_articles_attributes"))
    End Sub

    <Fact>
    Public Sub Bildkorrektur_loescht_Bilder_ohne_Medium_und_Variantenbilder_ohne_Hauptbild()
        Using f = Wartung()
            ' Image 2 points to the missing medium 77. It is deleted together with variant image
            ' 3, whose parent_id is 2, leaving 1, 4 and 5.
            Klicken(f.cmdArticleImage2MedienVerweis)
            Assert.Equal("1,4,5", Spalte("SELECT id FROM s_articles_img ORDER BY id"))
            ' Variant image 5 has parent_id 50, for which no main image exists, so only 1 and 4
            ' remain.
            Klicken(f.cmdUngueltigeVar2Image)
            Assert.Equal(Color.LightGreen, f.grpBoxUngueltigeImage2Medien.Style.BackColor)
            Assert.Equal(Color.LightGreen, f.grpBoxUngueltigeVar2Image.Style.BackColor)
        End Using
        Assert.Equal("1,4", Spalte("SELECT id FROM s_articles_img ORDER BY id"))
    End Sub

    <Fact>
    Public Sub Variantenkorrekturen_lassen_eine_Standardvariante_und_nur_genutzte_Optionen_und_Gruppen()
        Using f = Wartung()
            ' Schlägt die Abfrage je Artikel oder je Gruppe fehl, bleiben Optionen und Gruppen stehen.
            ShopSQL("RENAME TABLE s_article_configurator_option_relations TO weg1, s_article_configurator_options TO weg2")
            ' The Finally block restores the renamed tables even if a click throws. The later
            ' clicks in this test need them.
            Try
                Klicken(f.cmdUnusedVariants)
                Klicken(f.cmdCheckEmptyVars)
            Finally
                ShopSQL("RENAME TABLE weg1 TO s_article_configurator_option_relations, weg2 TO s_article_configurator_options")
            End Try
            ' While the queries failed, the set's option and group relations must stay as planted.
            Assert.Equal("1:1,1:2", Spalte("SELECT concat(set_id,':',option_id) FROM s_article_configurator_set_option_relations ORDER BY 1"))
            Assert.Equal("1:1,1:2", Spalte("SELECT concat(set_id,':',group_id) FROM s_article_configurator_set_group_relations ORDER BY 1"))
            ' Detail 11, the main detail of article 1, stays the standard variant (kind 1), and
            ' detail 12 becomes kind 2.
            Klicken(f.cmdStandardvariante)
            Assert.Equal(Color.LightGreen, f.lblStandardvariante.Style.BackColor)
            ' With the tables back, option 2 is removed from set 1 because no detail uses it.
            ' Group 2 is removed because set 1 has no option in it.
            Klicken(f.cmdUnusedVariants)
            Klicken(f.cmdCheckEmptyVars)
            Klicken(f.cmdCheckMainID)
        End Using
        Assert.Equal("11:1,12:2,13:2", Spalte("SELECT concat(id,':',kind) FROM s_articles_details WHERE articleID=1 ORDER BY id"))
        Assert.Equal("1:1", Spalte("SELECT concat(set_id,':',option_id) FROM s_article_configurator_set_option_relations"))
        Assert.Equal("1:1", Spalte("SELECT concat(set_id,':',group_id) FROM s_article_configurator_set_group_relations"))
        ' "Hauptvarianten prüfen" löscht die Artikel ohne Details (2, 3, 6), nur in s_articles.
        Assert.Equal("1,4", Spalte("SELECT id FROM s_articles ORDER BY id"))
        ' The category row of article 2 remains, because the main-variant check deletes only from
        ' s_articles.
        Assert.Equal("1,2,4", Spalte("SELECT articleID FROM s_articles_categories ORDER BY articleID"))
    End Sub

    <Fact>
    Public Sub Freischaltung_nur_mit_dem_vorgegebenen_Kennwort()
        Using Dialog As New FrmPasswordInputBox
            Dialog.lblKennwortVorgabe.Text = "****"
            ' The entry is compared with the text set in lblKennwortVorgabe, as the two clicks
            ' below show.
            Dialog.Show()
            Dialog.txtKennwort.Text = "geraten"
            ' A wrong entry produces a message and the dialog result must not become OK.
            Assert.Contains("Das Kennwort ist falsch.", Dialoge(Sub() Dialog.cmdOK.PerformClick()))
            Assert.NotEqual(DialogResult.OK, Dialog.DialogResult)
            Dialog.txtKennwort.Text = "****"
            ' The matching entry produces no message box, so the button is clicked directly
            ' without Dialoge.
            Dialog.cmdOK.PerformClick()
            Assert.Equal(DialogResult.OK, Dialog.DialogResult)
        End Using
    End Sub

    ''' <summary>Die MySQL-Ansicht mit gewählter Tabelle CS_SC6 (drei Zeilen).</summary>
    Private Function MySQLAnsicht() As FrmEinstReorgMySql
        ' Row B2 holds a double quote and a semicolon, which the CSV export must quote and escape.
        ShopSQL("DELETE FROM CS_SC6; INSERT INTO CS_SC6 VALUES ('A1','Erste Zeile'),('B2','mit ""Zeichen""; drin'),('C3','Gesucht-4711');")
        Dim f As New FrmEinstReorgMySql
        f.Show()
        Application.DoEvents()
        ' Selecting the table in the list loads its rows into DGVMySQL. DoEvents lets that finish
        ' before the form is returned.
        f.LBox_Mysqltabellen.SelectedItem = "CS_SC6"
        Application.DoEvents()
        Return f
    End Function

    <Fact>
    Public Sub Export_schreibt_die_Zeilen_der_Vorschau_und_Binaerspalten_als_Hex()
        ' The process id in the folder name keeps simultaneous test runs from writing into the
        ' same export folder.
        Dim Ordner As String = Path.Combine(Path.GetTempPath, "synonor-export-" & Process.GetCurrentProcess.Id)
        Directory.CreateDirectory(Ordner)
        ' A BINARY column checks that raw bytes are exported as text.
        ShopSQL("CREATE TABLE IF NOT EXISTS binaertest (schluessel BINARY(3), name VARCHAR(10)); DELETE FROM binaertest; INSERT INTO binaertest VALUES (0x0a1bff, 'x');")
        Using f = MySQLAnsicht()
            ' The grid header shows shown rows and total rows, here 3 of 3.
            Assert.Equal("CS_SC6: 3 / 3 Datensätze", f.DGVMySQL.HeaderText)
            f.txtSQL_MYCSVExportOrdner.Text = Ordner
            Assert.Contains("3 Datensätze", Klicken(f.CmdExportieren)(0))
            ' Binärwerte in der Form, in der die Suche (unhex) sie nimmt.
            f.LBox_Mysqltabellen.SelectedItem = "binaertest"
            Application.DoEvents()
            Assert.Contains("1 Datensätze", Klicken(f.CmdExportieren)(0))
        End Using
        ' The first line holds column names with their type in parentheses. Values are separated
        ' by semicolons and wrapped in double quotes, with inner quotes doubled.
        Assert.Equal({"CSID(STRING 50);Bezeichnung(STRING 255)", """A1"";""Erste Zeile""", """B2"";""mit """"Zeichen""""; drin""", """C3"";""Gesucht-4711"""},
                     File.ReadAllLines(Path.Combine(Ordner, "CS_SC6.csv")))
        ' The binary value is written unquoted as lower-case hex on the line after the header.
        Assert.Equal("0a1bff;""x""", File.ReadAllLines(Path.Combine(Ordner, "binaertest.csv"))(1))
        Directory.Delete(Ordner, True)
    End Sub

    <Fact>
    Public Sub Groessen_der_Datenbank_und_ihrer_Tabellen()
        Using f = MySQLAnsicht()
            Klicken(f.cmdDBSize)
            ' The value returned by ShopEinrichten must appear in the first column of the database
            ' size table.
            Assert.Contains(ShopEinrichten(), CType(f.DGVDBSize.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString))
            Klicken(f.cmdTableSize)
            ' After the table size query, the first two columns joined with a slash must yield the
            ' same value followed by CS_SC6.
            Assert.Contains(ShopEinrichten() & "/CS_SC6", CType(f.DGVDBSize.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString & "/" & r(1).ToString))
        End Using
    End Sub

    <Fact>
    Public Sub Suche_findet_einen_eingepflanzten_Wert_in_allen_Tabellen()
        ' The search value is planted in a second table besides row C3 of CS_SC6, so exactly two
        ' hits are expected.
        ShopSQL("DELETE FROM s_articles_supplier; INSERT INTO s_articles_supplier (name) VALUES ('Gesucht-4711');")
        Using f = MySQLAnsicht()
            f.TxtSuchenSuchwert.Text = "Gesucht-4711"
            ' All tables are marked before searching, so the search covers every table in the
            ' list.
            Klicken(f.CmdSuchenMarkierenAlle)
            Klicken(f.CmdSuchenJetzt)
            Assert.Contains("CS_SC6 , Bezeichnung --> 1", f.TxtSuchenProtokoll.Text)
            Assert.Contains("s_articles_supplier , name --> 1", f.TxtSuchenProtokoll.Text)
            ' Counting the word Treffer in the log shows that no further table or column produced
            ' a hit.
            Assert.Equal(2, Split(f.TxtSuchenProtokoll.Text, "Treffer").Length - 1)
        End Using
    End Sub

    <Fact>
    Public Sub Freie_SQL_Befehle_laufen_erst_nach_der_Freischaltung()
        Using f = MySQLAnsicht()
            ' Three lines: an insert, a delete disabled by a leading #, and an update.
            f.RTFSQLStatement.Text = "INSERT INTO CS_SC6 VALUES (""D4"",""Neu"")" & vbLf & "#DELETE FROM CS_SC6" & vbLf & "UPDATE CS_SC6 SET Bezeichnung=""Geändert"" WHERE CSID=""A1"""
            ' Without unlocking, the only message asks for the unlock code and the table keeps its
            ' three rows.
            Assert.Contains("Freischaltcode", Klicken(f.CmdSQLStatement)(0))
            Assert.Equal("3", ShopSQL("SELECT count(*) FROM CS_SC6"))
            ' The test unlocks by setting the panel color directly, which the form treats as the
            ' unlocked state.
            f.PanelSQLFreischaltung.BackColor = Color.LightGreen
            Klicken(f.CmdSQLStatement)
        End Using
        ' A1 is changed and D4 is added, while B2 and C3 survive because the # line is not
        ' executed.
        Assert.Equal("A1:Geändert,B2,C3,D4:Neu", Spalte("SELECT if(CSID IN ('A1','D4'),concat(CSID,':',Bezeichnung),CSID) FROM CS_SC6 ORDER BY CSID"))
    End Sub

    <Fact>
    Public Sub Markierte_Zeilen_von_CS_SC6_werden_geloescht()
        Using f = MySQLAnsicht()
            ' Rows 0 and 2 are A1 and C3. Only B2 should remain after the confirmed delete.
            f.DGVMySQL.Rows(0).Selected = True
            f.DGVMySQL.Rows(2).Selected = True
            Klicken(f.CmdDatensatz_Loeschen, DialogResult.Yes)
            Assert.Equal("CS_SC6: 1 / 1 Datensätze", f.DGVMySQL.HeaderText)
            f.LBox_Mysqltabellen.SelectedItem = "s_articles"
            ' Deleting rows is offered only for CS_SC6; for s_articles the button is disabled.
            Assert.False(f.CmdDatensatz_Loeschen.Enabled)
        End Using
        Assert.Equal("B2", ShopSQL("SELECT CSID FROM CS_SC6"))
    End Sub

    <Fact>
    Public Sub Firebird_Ansicht_zeigt_die_Lieferantendatenbank_und_fuehrt_Befehle_nur_freigeschaltet_aus()
        LieferantAnlegen("FBANSICHT", "FA")
        FBSetProgrammParameter("Testwert", FBProgramParameterType.STRING, "X", "LIEFPARAMETER", FB_CON_LieferantTabelle)
        ' The Firebird view reads its connection from this variable, here the supplier database.
        FBDataBaseConnection_for_Reorg = FB_CON_LieferantTabelle
        Using f As New FrmEinstReorgFBSql
            f.Show()
            Application.DoEvents()
            Assert.Contains("LIEFPARAMETER", f.LBoxFBTabellen.Items.Cast(Of String))
            ' APPPARAMETER must not be listed, which shows the view uses the supplier connection.
            Assert.DoesNotContain("APPPARAMETER", f.LBoxFBTabellen.Items.Cast(Of String))
            f.LBoxFBTabellen.SelectedItem = "LIEFPARAMETER"
            Assert.Equal(FBGetRecordcount("LIEFPARAMETER", "", FB_CON_LieferantTabelle), f.DGVFB.RowCount)
            ' Lines are separated by CR LF here. The # line again keeps the delete from running.
            f.txtFBStatement.Text = "update LIEFPARAMETER set STRINGVALUE='Y' where PARANAME='TESTWERT'" & vbCrLf & "#delete from LIEFPARAMETER"
            Assert.Contains("Freischaltcode", Klicken(f.CmdSQLStatement)(0))
            ' Before unlocking, the parameter keeps its value X.
            Assert.Equal("X", FBGetProgrammParameter("Testwert", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle))
            f.PanelSQLFreischaltung.BackColor = Color.LightGreen
            Klicken(f.CmdSQLStatement)
        End Using
        Assert.Equal("Y", FBGetProgrammParameter("Testwert", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle))
    End Sub

    <Fact>
    Public Sub Speedtest_oeffnet_ueber_seinen_Namen_und_zeigt_die_Zeiten()
        Using f As New FrmEinstAllgemein
            f.Show()
            Application.DoEvents()
            Klicken(f.cmdMySQLSpeedtest)
            Application.DoEvents()
            ' Clicking the button must leave the speed test form in Einstform.
            Dim Test As FrmEinstReorgMySQLSpeedtest = Assert.IsType(Of FrmEinstReorgMySQLSpeedtest)(Einstform)
            Assert.Equal(7, Test.Ergebnis.Rows.Count)
            ' The result table must contain seven rows, none of which reports an error.
            Assert.DoesNotContain(Test.Ergebnis.Rows.Cast(Of DataRow), Function(r) r("Ergebnis").ToString.StartsWith("Fehler"))
            ' Ohne Freischaltung öffnet die Firebird-Ansicht nicht.
            Assert.Contains("Freischaltung", Klicken(f.cmdFBDBView)(0))
            ' Refusing the Firebird view must leave the speed test form in Einstform.
            Assert.Same(Test, Einstform)
        End Using
    End Sub

End Class
