Imports System.Drawing.Imaging

''' <summary>
''' Abgleich (Jobs 50–55): Download der Lieferantendateien, Artikel mit Varianten, Preisen, Bildern,
''' Dokumenten, Kategorien und Zubehör in den Stand-in-Shop, Abbruch, Befehlszeile. Die Lizenz bleibt in
''' Kraft: die Tests öffnen das Abgleichfenster, wie es das Menü nach seinen Prüfungen tut, und lassen
''' dessen Worker laufen, wie es CmdStartAbgleich_Click nach Lizenz-, Versions- und FTP-Prüfung tut.
''' </summary>
Public Class AbgleichTests
    Implements IDisposable

    ''' <summary>
    ''' Local folder for the supplier's files. Downloads land here, the LOKALDATEI paths, Bild1,
    ''' Bild2 and Dokument point here, and later tests check its contents.
    ''' </summary>
    Private ReadOnly Dateien As String
    ''' <summary>
    ''' Folder served over HTTP by the python3 server. Files placed here reach the program only
    ''' through the download job, or by being copied into Dateien by hand.
    ''' </summary>
    Private ReadOnly Webordner As String
    ''' <summary>
    ''' Base URL of that server, ending in a slash, so that a file name can be appended directly, as
    ''' in the WebDownloadPreisliste lines and the Web2 column.
    ''' </summary>
    Private ReadOnly Web As String
    Private ReadOnly Webserver As Process
    ''' <summary>
    ''' Supplier code set by LieferantEinrichten. Every shop order number in Erwartet and the other
    ''' assertions is prefixed with K and a hyphen, so values from other runs cannot match.
    ''' </summary>
    Private K As String
    ' Der Shopordner gehört allen Tests: was diese Tests für den Thumbnail-Controller ändern, stellt Dispose wieder her.
    Private ReadOnly Controllerdateien As New Dictionary(Of String, Byte())

    ''' <summary>
    ''' Runs before each test. It points shop and FTP settings at a fresh shop, creates a unique
    ''' folder pair served by a local HTTP server, adds the shop columns and controller file the
    ''' sync needs, and empties every article-related shop table and media folder, so each test
    ''' starts from zero articles.
    ''' </summary>
    Public Sub New()
        ' Die Shop- und FTP-Einstellungen, wie sie nach den Seiten der Shopverbindung stehen (andere Tests ändern sie).
        FBSetProgrammParameter("Shopadresse", FBProgramParameterType.STRING, "http://127.0.0.1:" & ShopStandInStarten() & "/", "APPPARAMETER", Nothing)
        ' Empty root folder and plain (non-digest) authentication, as the connection pages leave
        ' them. Other tests may have changed these shared application parameters.
        FBSetProgrammParameter("FTPPASSWORD", FBProgramParameterType.PASSWORD, "shop", "APPPARAMETER", Nothing)
        FBSetProgrammParameter("FTPROOTFOLDER", FBProgramParameterType.STRING, "", "APPPARAMETER", Nothing)
        FBSetProgrammParameter("USEDIGESTAUTH", FBProgramParameterType.BOOLEAN, False, "APPPARAMETER", Nothing)
        ' The API key is read from the shop's own auth table, so the stored parameter matches
        ' whatever key the shop currently has.
        FBSetProgrammParameter("APIPassword", FBProgramParameterType.PASSWORD, ShopSQL("Select apiKey from s_core_auth where username='AllerexAPI'"), "APPPARAMETER", Nothing)
        FBHashProgrammParameter.Clear()
        ' The LL19 component is initialised only once per process; later constructors reuse it.
        If LL19.LL Is Nothing Then LL19.LL_Initialisieren()
        ' No start parameters, so no checkbox is pre-ticked. The Startparameter test passes its
        ' own and restores this empty list in its Finally block.
        Programmstartparameter_Einlesen({})
        ' Eight hex characters of a new GUID give every test instance its own folder under the
        ' setup directory, so parallel or repeated tests never share files.
        Dim Ordner As String = Path.Combine(Einrichten(), "Abgleich-" & Guid.NewGuid.ToString("N").Substring(0, 8))
        Dateien = Path.Combine(Ordner, "Dateien")
        Webordner = Path.Combine(Ordner, "Web")
        Directory.CreateDirectory(Dateien)
        Directory.CreateDirectory(Webordner)
        ' The port is chosen first because it is needed for the Web URL and as the argument
        ' ServerStarten waits on.
        Dim Port As Integer = FreierPort()
        Web = "http://127.0.0.1:" & Port & "/"
        ' python3's http.server, bound to loopback and rooted at Webordner, serves artikel.csv,
        ' zubehoer.csv and a200-2.jpg to the download job.
        Webserver = ServerStarten("/usr/bin/python3", "-m http.server " & Port & " --bind 127.0.0.1 --directory " & Webordner, Port)
        ' Wie nach dem MySQL-Test (Job 9) und dem Hochladen der PHP-Dateien (Job 13).
        Assert.True(Mysql_CheckTableState(), "MySQL " & Meldung)
        ' sl_zordernumber and slf_hauptartnr are read back by Shopstand, so both columns must
        ' exist before any query there runs.
        MySQLCreateTableField("s_articles_relationships", "sl_zordernumber", MySQLFeldtypen.VARCHAR, True, False, 50, True, True)
        MySQLCreateTableField("s_articles", "slf_hauptartnr", MySQLFeldtypen.VARCHAR, True, True, 50, False, True)
        ' Three controller-related paths inside the shop. Their current bytes, or Nothing if the
        ' file is absent, are recorded before anything is overwritten.
        For Each d In {"Controllers/Frontend/CSGenerateThumnailsFromMediaID.php", "Components/DependencyInjection/Controllers/frontend.xml",
                       "Components/DependencyInjection/Controllers/frontend_org_slswflex.xml"}.Select(Function(x) Path.Combine(Shopordner, "engine/Shopware", x))
            ' Nothing marks "did not exist", which tells Dispose to delete the file instead of
            ' rewriting it.
            Controllerdateien(d) = If(File.Exists(d), File.ReadAllBytes(d), Nothing)
        Next
        ' Keys(0) is the first path added, the PHP thumbnail controller. It is replaced with the
        ' project's script, overwriting any existing copy.
        File.Copy(Path.Combine(Projektordner, "src", "PHPSkripte", "CSGenerateThumnailsFromMediaID.php"), Controllerdateien.Keys(0), True)
        ' SW_FrontEndCheck runs with this version value set. Abgleichen resets the variable to 0
        ' before it reads the version through the API.
        SWVersionInteger = 5719
        Assert.True(SW_FrontEndCheck(), "Frontend " & Meldung)
        ' Ein leerer Shop.
        ShopSQL(String.Join(";", {"s_articles", "s_articles_details", "s_articles_attributes", "s_articles_prices", "s_articles_img", "s_media",
            "s_articles_downloads", "s_articles_categories", "s_articles_categories_ro", "s_articles_relationships", "s_articles_supplier",
            "s_article_configurator_sets", "s_article_configurator_groups", "s_article_configurator_options", "s_article_configurator_set_group_relations",
            "s_article_configurator_set_option_relations", "s_article_configurator_option_relations", "s_article_img_mappings", "s_article_img_mapping_rules"}.
            Select(Function(t) "Delete from " & t)) & "; Delete from s_categories where id>3")
        ' The image and pdf media folders are deleted and recreated empty, so checks for uploaded
        ' files and the final "media folder is empty" assertion see only this test's output.
        For Each d In {"media/image", "media/pdf"}
            Directory.Delete(Path.Combine(Shopordner, d), True)
            Directory.CreateDirectory(Path.Combine(Shopordner, d))
        Next
        ' Reset so the category root is looked up again against the emptied s_categories
        ' (everything above id 3 was deleted).
        KatRootID = 0
    End Sub

    ''' <summary>
    ''' Stops the HTTP server and puts the controller files back exactly as found: original bytes
    ''' are rewritten, and files that did not exist are removed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Webserver.Kill()
        For Each d In Controllerdateien
            If d.Value Is Nothing Then File.Delete(d.Key) Else File.WriteAllBytes(d.Key, d.Value)
        Next
    End Sub

    ''' <summary>
    ''' Stores a supplier parameter. A Boolean value is written with BOOLEAN type, anything else as
    ''' STRING, so callers pass True/False for switches and text for all other settings.
    ''' </summary>
    Private Sub Lief(Name As String, Wert As Object)
        FBSetProgrammParameter(Name, If(TypeOf Wert Is Boolean, FBProgramParameterType.BOOLEAN, FBProgramParameterType.STRING), Wert, "LIEFPARAMETER", FB_CON_LieferantTabelle)
    End Sub

    ''' <summary>
    ''' Activates one existing field assignment and sets its formula and difference flag.
    ''' Apostrophes in the formula are doubled so the SQL literal stays intact, as in formulas
    ''' holding quoted strings. Only rows that already exist are changed, so the field list must
    ''' have been refreshed first.
    ''' </summary>
    Private Sub Formel(Zieltabelle As String, Feldname As String, Formel As String, Optional Unterschied As Boolean = False)
        FBExecuteSQLNonQuery("Update Feldzuweisungen set Feldzuweisung='" & Formel.Replace("'", "''") & "', INAKTIV='False', UNTERSCHIED='" & Unterschied.ToString &
                             "' where Feldname='" & Feldname & "' and Zieltabelle='" & Zieltabelle & "'", FB_CON_LieferantTabelle, "")
    End Sub

    ''' <summary>Wie die Preisseite: eine Preisformel je Kundengruppe.</summary>
    Private Sub Preisformel(Gruppe As String, Feldname As String, Formel As String)
        ' Unlike Formel, this inserts a new DOUBLE row into s_articles_prices for one customer
        ' group. Each call adds one price column, for example swpricefrom1/swprice1 for the second
        ' tier.
        FBExecuteSQLNonQuery("INSERT INTO Feldzuweisungen (Feldname,KUNDENGRUPPE,ZIELTABELLE,Feldzuweisung,Feldtyp,Feldlaenge,FELDNOUPDATE,GESPERRT,INAKTIV,INVISIBLE,PFLICHT,UNTERSCHIED) values ('" &
                             Feldname & "','" & Gruppe & "','s_articles_prices','" & Formel & "','DOUBLE',10,'False','False','False',0,'False','False')", FB_CON_LieferantTabelle, "")
    End Sub

    ''' <summary>
    ''' Writes a 320×240 JPEG with a coloured background and a white ellipse. Different colours keep
    ''' the two images' contents apart, and the watermark check compares the uploaded size with this
    ''' file's size.
    ''' </summary>
    Private Sub Bild(Datei As String, Farbe As Color)
        Using b As New Bitmap(320, 240)
            Using g As Graphics = Graphics.FromImage(b)
                g.Clear(Farbe)
                g.FillEllipse(Brushes.White, 60, 40, 200, 160)
            End Using
            b.Save(Datei, ImageFormat.Jpeg)
        End Using
    End Sub

    ''' <summary>
    ''' Ein neuer Lieferant, eingerichtet wie auf seinen Einstellungsseiten (Artikeldatei auch für Preise, Bilder,
    ''' Dokumente und Kategorien; Zubehördatei; Feldliste aus dem Shop; Preise je Kundengruppe mit Staffel;
    ''' Wasserzeichen; Download), und sein Abgleichfenster, geöffnet wie vom Menü "Abgleich".
    ''' </summary>
    Private Function LieferantEinrichten() As FrmAbgleich
        ' "A" plus four uppercase hex characters. This is both the supplier code and the
        ' order-number prefix checked in Erwartet.
        K = "A" & Guid.NewGuid.ToString("N").Substring(0, 4).ToUpper
        AktuellerLieferantID = LieferantAnlegen("ABGLEICH" & K, K)
        AktuellerLieferantKuerzel = K
        ' FELDER is the article file and ZUB the accessory file. Both are semicolon CSV with a
        ' header row and UTF8 encoding, and differ only in file name.
        For Each p In {"FELDER", "ZUB"}
            Lief("LOKALDATEI" & p, Path.Combine(Dateien, If(p = "ZUB", "zubehoer.csv", "artikel.csv")))
            Lief("LOKALDATEI" & p & "TRENNER", ";")
            Lief("LOKALDATEI" & p & "TYP", "csv")
            Lief("LOKALDATEI" & p & "HASHEADER", True)
            Lief("LOKALDATEI" & p & "CODE", "UTF8")
        Next
        ' Prices, images, documents and categories are taken from the article file, so a single
        ' artikel.csv feeds every table.
        For Each p In {"LokalDateiPreiseWieFeldliste", "LokalDateiBILDERWieFeldliste", "LokalDateiDokumenteWieFeldliste", "LOKALDATEIKATEGORIENWIEFELDLISTE"}
            Lief(p, True)
        Next
        ' ARTIKUEBERNEHMEN excludes rows of type H, which is why V100 appears under "not to be
        ' taken over" in the statistics. INAKTIV deactivates articles missing from a later file,
        ' as B300 shows in the second run. WebDownloadPreisliste holds one "target name;URL" pair
        ' per CrLf-separated line.
        For Each p In New Dictionary(Of String, String) From {{"KatTreeTrenner", "|"}, {"ARTIKUEBERNEHMEN", "Typ <> ""H"""}, {"ARTIKNICHTMEHRVORHANDEN", "INAKTIV"},
                {"WATERMARK_TEXT", "Muster"}, {"WATERMARK_TEXT_POSITION", "5"}, {"WATERMARK_TEXT_TRANSPARENCY", "50%"}, {"WATERMARK_TEXT_FONT", "Arial; 20pt"},
                {"WATERMARK_TEXT_FONTCOLOR", "-16777216"}, {"LokalOrdnerPreise", Dateien},
                {"WebDownloadPreisliste", "artikel.csv;" & Web & "artikel.csv" & vbCrLf & "zubehoer.csv;" & Web & "zubehoer.csv"}}
            Lief(p.Key, p.Value)
        Next
        Lief("WATERMARK_USE_TEXT", True)

        ' Feldliste: die Spalten des Shops, die Formeln, leere Felder inaktiv.
        Assert.True(Feldzuweisungsliste_SW_aktualisieren(New List(Of String) From {"s_articles", "s_articles_details", "s_articles_attributes"}))
        ' Each tuple is (table, field, formula). The variant fields make Typ H a main article and
        ' Typ V a variant, mark size S as the standard, and position S at 1 and M at 2. That gives
        ' V100-S kind 1 and position 1, and V100-M kind 2 and position 2, in Erwartet.
        For Each f In {("s_articles_details", "ordernumber", "Artnr"), ("s_articles_details", "active", "1"), ("s_articles_details", "instock", "Val(Bestand)"),
                       ("s_articles_details", "SLF_VARHAUPTARTIKELNUMMER", "Nullsafe(Haupt)"), ("s_articles_details", "SLF_VARISTHAUPTARTIKEL", "Typ = ""H"""),
                       ("s_articles_details", "SLF_VARISTVARIANTE", "Typ = ""V"""), ("s_articles_details", "SLF_VARISTSTANDARD", "Groesse = ""S"""),
                       ("s_articles_details", "SLF_VARAUSPRAEGUNG1", """Größe"""), ("s_articles_details", "SLF_VARVARIANTE1", "Groesse"),
                       ("s_articles_details", "SLF_VARVARIANTEPOS1", "IF(Groesse = ""S"", 1, 2)"), ("s_articles_details", "SLF_VARDARSTELLUNG", "Darstellung:Auswahl"),
                       ("s_articles", "name", "Name"), ("s_articles", "active", "1"), ("s_articles", "taxID", "Steuersatz:19_00"), ("s_articles", "SLF_HERSTELLERNAME", "Hersteller"),
                       ("s_articles_attributes", "attr1", "Typ"),
                       ("s_articles_img", "swimagelocalfilename1", "Bild1"), ("s_articles_img", "swimagename1", "Name + "" 1"""),
                       ("s_articles_img", "swimagelocalfilename2", "Bild2"), ("s_articles_img", "swimagewebfilename2", "Web2"), ("s_articles_img", "swimagename2", "Name + "" 2"""),
                       ("s_articles_downloads", "swfilelocalfilename1", "Dokument"), ("s_articles_downloads", "swfilename1", """Anleitung "" + Name"),
                       ("s_categories", "swcattree1", "Kategorie"), ("s_articles_relationships", "zubhauptartnr", "NULLSAFE(Artikel)"),
                       ("s_articles_relationships", "zubartnr", "NULLSAFE(Zubehoer)")}
            Formel(f.Item1, f.Item2, f.Item3)
        Next
        ' purchaseprice is the only field with the difference flag, so a price change is what
        ' moves A200 to "changed articles" in the second run.
        Formel("s_articles_details", "purchaseprice", "Val(Preis)", True)
        ' Assignments still empty after the formulas above are deactivated, so unassigned shop
        ' columns are not written.
        FBExecuteSQLNonQuery("Update feldzuweisungen set inaktiv='True' where trim(feldzuweisungen.feldzuweisung)='' and (zieltabelle='s_articles' or zieltabelle='s_articles_details' or zieltabelle='s_articles_attributes')", FB_CON_LieferantTabelle, "")
        ' Group EK gets two tiers: from 1 at Preis, and from 10 at Preis × 0.9 (for example 99
        ' gives 89.1). Group H gets one tier at PreisH. Each article therefore ends up with three
        ' price rows.
        For Each p In {("EK", "swpricefrom0", "1"), ("EK", "swprice0", "Val(Preis)"), ("EK", "swpricefrom1", "10"), ("EK", "swprice1", "Val(Preis) * 0.9"),
                       ("H", "swpricefrom0", "1"), ("H", "swprice0", "Val(PreisH)")}
            Preisformel(p.Item1, p.Item2, p.Item3)
        Next

        ' a200-1.jpg exists locally. a200-2.jpg exists only on the web server and reaches Dateien
        ' only through the Web2 URL, or by an explicit copy.
        Bild(Path.Combine(Dateien, "a200-1.jpg"), Color.SteelBlue)
        Bild(Path.Combine(Webordner, "a200-2.jpg"), Color.DarkRed)
        ' A minimal PDF file. Its bytes are compared one-to-one with the uploaded document.
        File.WriteAllText(Path.Combine(Dateien, "a200.pdf"), "%PDF-1.4" & vbLf & "1 0 obj << /Type /Catalog >> endobj" & vbLf & "%%EOF" & vbLf)
        ' Price 99.00 for A200, with B300 included. This is the state behind Erwartet("99", "1").
        Artikeldatei("99.00")
        ' B300 lists A200 as an accessory. After the sync this shows up as the single relationship
        ' row in Shopstand.
        File.WriteAllText(Path.Combine(Webordner, "zubehoer.csv"), "Artikel;Zubehoer" & vbLf & "B300;A200" & vbLf)

        Dim Fenster As New FrmAbgleich
        ' Showing the form starts its countdown timer, whose enabled state is asserted next.
        Fenster.Show()
        Assert.True(Fenster.TimerStartAbgleich.Enabled)
        ' Wie ein Klick auf ein Häkchen: der Countdown hält an.
        Fenster.TimerStartAbgleich.Stop()
        ' The caller owns the form and disposes it through its Using block.
        Return Fenster
    End Function

    ''' <summary>Der Hauptartikel V100 (nicht übernommen) mit zwei Varianten, A200 mit zwei Bildern (eins nur im Web) und Anleitung, B300 mit Kategorie.</summary>
    Private Sub Artikeldatei(PreisA200 As String, Optional MitB300 As Boolean = True)
        ' Header plus the V100 main article, its variants S and M, and A200. Bild1, Bild2 and
        ' Dokument are local paths in Dateien, and Web2 is the image URL on the server.
        Dim Zeilen As New List(Of String) From {
            "Artnr;Typ;Haupt;Groesse;Name;Hersteller;Preis;PreisH;Bestand;Bild1;Bild2;Web2;Dokument;Kategorie",
            "V100;H;;;T-Shirt;Textil AG;19.90;17.00;0;;;;;",
            "V100-S;V;V100;S;T-Shirt S;Textil AG;19.90;17.00;5;;;;;",
            "V100-M;V;V100;M;T-Shirt M;Textil AG;21.90;18.00;7;;;;;",
            "A200;A;;;Akkuschrauber Öko;Werkzeug GmbH;" & PreisA200 & ";80.00;3;" & Path.Combine(Dateien, "a200-1.jpg") & ";" & Path.Combine(Dateien, "a200-2.jpg") &
                ";" & Web & "a200-2.jpg;" & Path.Combine(Dateien, "a200.pdf") & ";"}
        ' Without B300 the article is missing from the file. That is how the INAKTIV rule and the
        ' "locked article" statistic are exercised.
        If MitB300 Then Zeilen.Add("B300;A;;;Bohrer-Satz;Werkzeug GmbH;12.50;10.00;20;;;;;Root|Werkzeug|Bohrer")
        ' Written to the web folder with LF line endings, so only a download, or a File.Copy in
        ' the tests, brings it into Dateien.
        File.WriteAllText(Path.Combine(Webordner, "artikel.csv"), String.Join(vbLf, Zeilen) & vbLf)
    End Sub

    ''' <summary>
    ''' Was CmdStartAbgleich_Click nach Lizenz-, Versions- und FTP-Prüfung tut: die Worker des Fensters
    ''' starten und abwarten (mit Abbrechen ein Klick auf "Abbruch"). Gibt die Texte der Meldungsfenster zurück.
    ''' </summary>
    Private Function Abgleichen(f As FrmAbgleich, Optional Abbrechen As Boolean = False, Optional Vorher As Action = Nothing) As List(Of String)
        ' The checks run inside Meldungen, so any message box raised by a check or a worker is
        ' closed and its text collected instead of blocking the test.
        Return Meldungen(Sub()
                           Assert.True(Mysql_CheckTableState())
                           ' SWVersionInteger is cleared before the version is read over the API.
                           ' The assertion then requires the API to report 5.7.19.
                           SWVersionInteger = 0
                           ShopwareAPIPassword = Shopware5_GetAPIPassword()
                           Assert.Equal("5.7.19", Shopware5_APIGetVersion_HTTP())
                           ' An empty string from the connection helper means the FTP connection
                           ' was opened. The Vorher hook runs after this, so it can break an
                           ' already established connection.
                           Assert.Equal("", ChilkatFtp_Verbindung_Aufbauen(True))
                           If Vorher IsNot Nothing Then Vorher()
                           ' The cancel counter is reset before starting. Otherwise Warten would
                           ' cancel immediately because of a click left over from an earlier run.
                           Abbruch_Angefordert_Counter = 0
                           f.cmdAbbruch.Enabled = True
                           ' The category tree cache is cleared so categories deleted in the
                           ' constructor are not assumed to exist.
                           HashKatKomplettTree.Clear()
                           If f.chkSyncDownload.Checked Then
                               BGWDownload_Status = BGW_Status.LAEUFT
                               f.BGWDownload.RunWorkerAsync()
                               Warten(f.BGWDownload, Function() BGWDownload_Status)
                               ' If the download did not finish with FERTIG (for example ABBRUCH),
                               ' article sync is skipped, just as the download-abort test expects
                               ' zero articles.
                               If BGWDownload_Status <> BGW_Status.FERTIG Then Exit Sub
                           End If
                           If f.chkSyncArtikel.Checked Then
                               BGWSyncPreise_Status = BGW_Status.LAEUFT
                               f.BGWSyncPreise.RunWorkerAsync()
                               ' The click comes right after RunWorkerAsync, so the cancel request
                               ' is already raised when Warten starts polling.
                               If Abbrechen Then f.cmdAbbruch.PerformClick()
                               Warten(f.BGWSyncPreise, Function() BGWSyncPreise_Status)
                           End If
                       End Sub)
    End Function

    ''' <summary>Führt Aktion aus, schließt dabei jede MessageBox und gibt ihre Texte zurück; andere Fenster (FrmDownload) bleiben unberührt.</summary>
    Private Function Meldungen(Aktion As Action) As List(Of String)
        ' Collects message texts in the order they were closed.
        Dim Texte As New List(Of String)
        ' A WinForms timer ticks on the UI thread, and only while messages are pumped: either
        ' inside a message box's modal loop, or through Application.DoEvents in Warten.
        Dim Uhr As New Timer With {.Interval = 50}
        AddHandler Uhr.Tick, Sub()
                                 Dim Offen As List(Of Form)
                                 Try
                                     ' Copying the open-forms list can fail while another thread
                                     ' adds or removes a form. The tick is then skipped and
                                     ' retried 50 ms later.
                                     Offen = Application.OpenForms.Cast(Of Form).ToList
                                 Catch ex As InvalidOperationException
                                     Return ' FrmDownload kommt oder geht gerade im Thread des Workers.
                                 End Try
                                 ' Only visible modal forms whose type name contains MessageBox
                                 ' are closed. Other windows, such as the download form, are left
                                 ' open.
                                 For Each m In Offen.Where(Function(x) x.Modal AndAlso x.Visible AndAlso x.GetType.Name.Contains("MessageBox"))
                                     ' The text is read from the non-public field msgbox_text by
                                     ' reflection, so this depends on the message box
                                     ' implementation having that field.
                                     Texte.Add(CStr(m.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(m)))
                                     m.Close()
                                 Next
                             End Sub
        Uhr.Start()
        Try
            Aktion()
        Finally
            Uhr.Dispose()
        End Try
        Return Texte
    End Function

    ''' <summary>
    ''' Polls the status callback instead of the worker, because the program sets the status
    ''' variables itself. DoEvents lets the worker's UI-thread events and the Meldungen timer run.
    ''' </summary>
    Private Sub Warten(Worker As ComponentModel.BackgroundWorker, Status As Func(Of BGW_Status))
        While Status() = BGW_Status.LAEUFT
            Application.DoEvents()
            ' Once an abort has been requested, CancelAsync is repeated on every poll. More than
            ' three requests end the wait even if the status never leaves LAEUFT.
            If Abbruch_Angefordert_Counter > 0 Then Worker.CancelAsync()
            If Abbruch_Angefordert_Counter > 3 Then Exit While
            Threading.Thread.Sleep(5)
        End While
    End Sub

    Private Function Statusliste(f As FrmAbgleich) As List(Of String)
        ' Returns the Ereignis column of each status grid row, in display order, for the message
        ' assertions.
        Return f.DGVStatus.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Ereignis").Value)).ToList
    End Function

    ''' <summary>Was im Shop steht (ohne IDs), eine Zeile je Datensatz.</summary>
    Private Function Shopstand() As String
        ' Several SELECTs run in one call. Each returns ID-free columns, tab-separated, one line
        ' per record, and the last line holds a row count for each of fifteen tables. The category
        ' query swaps the parent id in the path for P, so "|4|" would read as "|P|".
        Return ShopSQL(
            "Select d.ordernumber, d.kind, d.active, d.instock, d.purchaseprice, a.name, a.active, a.taxID, s.name, t.attr1 from s_articles_details d join s_articles a on a.id=d.articleID" &
            " join s_articles_supplier s on s.id=a.supplierID join s_articles_attributes t on t.articledetailsID=d.id order by d.ordernumber;" &
            "Select d.ordernumber, a.slf_hauptartnr, st.name, st.type, g.name, o.name, o.position, a.main_detail_id=d.id from s_article_configurator_option_relations r" &
            " join s_articles_details d on d.id=r.article_id join s_article_configurator_options o on o.id=r.option_id join s_article_configurator_groups g on g.id=o.group_id" &
            " join s_articles a on a.id=d.articleID join s_article_configurator_sets st on st.id=a.configurator_set_id join s_article_configurator_set_option_relations so" &
            " on so.set_id=st.id and so.option_id=o.id join s_article_configurator_set_group_relations sg on sg.set_id=st.id and sg.group_id=g.id order by 1;" &
            "Select d.ordernumber, p.pricegroup, p.from, p.to, p.price, p.percent from s_articles_prices p join s_articles_details d on d.id=p.articledetailsID and d.articleID=p.articleID order by 1,2,3;" &
            "Select d.ordernumber, i.img, i.main, i.position, m.path, m.albumID, m.type from s_articles_img i join s_media m on m.id=i.media_id join s_articles_details d on d.articleID=i.articleID order by 4;" &
            "Select d.ordernumber, w.description, w.filename, w.size, m.albumID from s_articles_downloads w join s_articles_details d on d.articleID=w.articleID join s_media m on m.path=w.filename;" &
            "Select c.description, p.description, c.level, replace(c.path, c.parent, 'P') from s_categories c join s_categories p on p.id=c.parent where c.id>3 order by c.level;" &
            "Select d.ordernumber, c.description, 'in', p.description from s_articles_categories_ro r join s_categories c on c.id=r.categoryID join s_categories p on p.id=r.parentCategoryID" &
            " join s_articles_details d on d.articleID=r.articleID join s_articles_categories ac on ac.articleID=r.articleID and ac.categoryID=p.id order by 2;" &
            "Select d.ordernumber, 'Zubehör', z.ordernumber, r.sl_zordernumber from s_articles_relationships r join s_articles_details d on d.articleID=r.articleID join s_articles_details z on z.articleID=r.relatedarticle;" &
            "Select " & String.Join(",", {"s_articles", "s_articles_details", "s_articles_attributes", "s_articles_prices", "s_articles_supplier", "s_media", "s_articles_img",
                "s_articles_downloads", "s_categories", "s_articles_categories", "s_articles_categories_ro", "s_articles_relationships", "s_article_configurator_sets",
                "s_article_configurator_options", "s_article_configurator_option_relations"}.Select(Function(t) "(Select count(*) from " & t & ")")))
    End Function

    ''' <summary>
    ''' Builds the expected Shopstand output for a given A200 price and B300 active flag (1 or 0).
    ''' The lines follow Shopstand's query order.
    ''' </summary>
    Private Function Erwartet(PreisA200 As String, B300Aktiv As String) As String
        ' A holds A200's two EK tier prices. Price 99 gives 99 and 99 × 0.9 = 89.1, and any other
        ' value assumes 89, giving 89 and 80.1.
        Dim A As String = If(PreisA200 = "99", "99" & vbTab & "89.1", "89" & vbTab & "80.1")
        ' Other tier values follow the same rule: B300 12.5 gives 11.25, V100-M 21.9 gives 19.71,
        ' and V100-S 19.9 gives 17.91. The counts line includes 12 price rows (4 details × 3
        ' tiers), 4 details, and 3 articles, because the variants share one article.
        Return String.Join(vbLf, {
            K & "-A200	1	1	3	" & PreisA200 & "	Akkuschrauber Öko	1	1	Werkzeug GmbH	A",
            K & "-B300	1	" & B300Aktiv & "	20	12.5	Bohrer-Satz	" & B300Aktiv & "	1	Werkzeug GmbH	A",
            K & "-V100-M	2	1	7	21.9	T-Shirt	1	1	Textil AG	V",
            K & "-V100-S	1	1	5	19.9	T-Shirt	1	1	Textil AG	V",
            K & "-V100-M	" & K & "-V100	Set-V100	1	Größe	M	2	0",
            K & "-V100-S	" & K & "-V100	Set-V100	1	Größe	S	1	1",
            K & "-A200	EK	1	9	" & A.Split(vbTab)(0) & "	0.00", K & "-A200	EK	10	beliebig	" & A.Split(vbTab)(1) & "	10.00", K & "-A200	H	1	beliebig	80	0.00",
            K & "-B300	EK	1	9	12.5	0.00", K & "-B300	EK	10	beliebig	11.25	10.00", K & "-B300	H	1	beliebig	10	0.00",
            K & "-V100-M	EK	1	9	21.9	0.00", K & "-V100-M	EK	10	beliebig	19.71	10.00", K & "-V100-M	H	1	beliebig	18	0.00",
            K & "-V100-S	EK	1	9	19.9	0.00", K & "-V100-S	EK	10	beliebig	17.91	10.00", K & "-V100-S	H	1	beliebig	17	0.00",
            K & "-A200	akkuschrauber_oeko_1	1	1	media/image/akkuschrauber_oeko_1.jpg	-1	IMAGE",
            K & "-A200	akkuschrauber_oeko_2	2	2	media/image/akkuschrauber_oeko_2.jpg	-1	IMAGE",
            K & "-A200	anleitung_akkuschrauber_oeko	media/pdf/anleitung_akkuschrauber_oeko.pdf	51	-6",
            "Werkzeug	Root	1	NULL", "Bohrer	Werkzeug	2	|P|",
            K & "-B300	Bohrer	in	Bohrer", K & "-B300	Werkzeug	in	Bohrer",
            K & "-B300	Zubehör	" & K & "-A200	" & K & "-A200",
            "3	4	4	12	2	3	2	1	4	1	2	1	1	2	2"})
    End Function

    <Fact>
    Public Sub Download_und_Abgleich_bringen_Artikel_Varianten_Preise_Bilder_Dokumente_Kategorien_und_Zubehoer_in_den_Shop_und_gleichen_Aenderungen_ab()
        ' Full run with download and sync, then a second run with a changed price and a missing
        ' article.
        Using f As FrmAbgleich = LieferantEinrichten()
            ' Job 52: zwei Dateien vom Webserver, eine Zeile schlägt fehl; Skripte davor und danach.
            Lief("WebDownloadPreisliste", FBGetProgrammParameter("WebDownloadPreisliste", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle) & vbCrLf & "fehlt.csv;" & Web & "fehlt.csv")
            For Each s In {"vorher", "nachher"}
                ' Each script writes a directory listing to its own text file. The listings show
                ' whether artikel.csv already existed when the script ran.
                File.WriteAllText(Path.Combine(Dateien, s & ".sh"), "#!/bin/sh" & vbLf & "ls > " & s & ".txt" & vbLf)
                Ausfuehren("chmod", "+x " & Path.Combine(Dateien, s & ".sh"))
                ' The parameter names are built as webdownloadpreislistebatchvorher and
                ' webdownloadpreislistebatchnachher.
                Lief("webdownloadpreisliste" & "batch" & s, Path.Combine(Dateien, s & ".sh"))
            Next
            ' FORCEUPDATE is asserted as reset to False after the run.
            Lief("FORCEUPDATE", True)
            Dim Cache As String = Path.Combine(Shopordner, "var/cache/html/seite.html")
            ' A cached page that the run is expected to remove.
            File.WriteAllText(Cache, "alt")
            f.chkSyncDownload.Checked = True
            f.chkSyncArtikel.Checked = True
            Dim Protokolldatei As String = Path.Combine(CommonAppDataFolder, "Protokoll", "Test.txt")
            ' Only log text written after this length is checked, so earlier tests' entries cannot
            ' fail the assertion.
            Dim Protokollanfang As Integer = File.ReadAllText(Protokolldatei).Length

            Dim Meldungen = Abgleichen(f)
            ' Jede Statuszeile findet die Spalten ihres Rasters: kein Fehler im Protokoll.
            Assert.DoesNotContain("DGVSTATUS", File.ReadAllText(Protokolldatei).Substring(Protokollanfang))
            Assert.Equal(BGW_Status.FERTIG, BGWDownload_Status)
            Assert.Equal(BGW_Status.FERTIG, BGWSyncPreise_Status)
            Assert.Contains("!!! Es gab Probleme den Download der Datei(en) durchzuführen. Protokoll beachten!", Statusliste(f))
            ' Ordinal sort gives a fixed order. a200-2.jpg is present because the download fetched
            ' it through Web2, and fehlt.csv is absent.
            Assert.Equal({"a200-1.jpg", "a200-2.jpg", "a200.pdf", "artikel.csv", "nachher.sh", "nachher.txt", "vorher.sh", "vorher.txt", "zubehoer.csv"},
                         Directory.GetFiles(Dateien).Select(Function(d) Path.GetFileName(d)).OrderBy(Function(d) d, StringComparer.Ordinal))
            ' vorher.txt has no artikel.csv, so the first script ran before the download;
            ' nachher.txt shows the second ran after it.
            Assert.DoesNotContain("artikel.csv", File.ReadAllText(Path.Combine(Dateien, "vorher.txt")))
            Assert.Contains("artikel.csv", File.ReadAllText(Path.Combine(Dateien, "nachher.txt")))
            Assert.Equal(Erwartet("99", "1"), Shopstand())

            ' Bilder: die Kopie mit Wasserzeichen im Hash-Ordner, ihre Größe in s_media, die Thumbnails daneben.
            For Each Name In {"akkuschrauber_oeko_1", "akkuschrauber_oeko_2"}
                ' The media path is mapped to the real hashed storage path, which is where the
                ' uploaded file actually lies.
                Dim Hochgeladen As New FileInfo(Path.Combine(Shopordner, Shopware5_GetRealMediaPath("media/image/" & Name & ".jpg")))
                Assert.Equal(ShopSQL("Select file_size from s_media where name='" & Name & "'"), Hochgeladen.Length.ToString)
                ' Name.Last is "1" or "2", which selects a200-1.jpg or a200-2.jpg. A different
                ' size shows the uploaded copy is not the original, because it carries the
                ' watermark.
                Assert.NotEqual(New FileInfo(Path.Combine(Dateien, "a200-" & Name.Last & ".jpg")).Length, Hochgeladen.Length)
                For Each Groesse In {"200x200", "600x600", "1280x1280"}
                    ' "/thumbnail" is removed from the mapped path before the existence check, so
                    ' each of the three sizes is looked up under that resulting path.
                    Assert.True(File.Exists(Path.Combine(Shopordner, Shopware5_GetRealMediaPath("media/image/thumbnail/" & Name & "_" & Groesse & ".jpg").Replace("/thumbnail", ""))), Name & Groesse)
                Next
            Next
            Assert.Equal(File.ReadAllBytes(Path.Combine(Dateien, "a200.pdf")), File.ReadAllBytes(Path.Combine(Shopordner, Shopware5_GetRealMediaPath("media/pdf/anleitung_akkuschrauber_oeko.pdf"))))

            ' Statistik: angezeigt, in der Zwischenablage und als Datei; FORCEUPDATE zurückgesetzt, Shopcache geleert.
            Dim Statistik As String = String.Join(vbCrLf, {"Neue Artikel: ", "--------------", "V100-S", "V100-M", "A200", "B300", "", "geänderte Artikel: ", "------------------", "",
                "unveränderte Artikel: ", "-------------------------------", "", "nicht zu übernehmende Artikel: ", "-------------------------------", "V100", "",
                "gesperrter Artikel: ", "-------------------------------"})
            Assert.Equal(Statistik, f.txtStatistik.Text)
            Assert.Equal(Statistik, Clipboard.GetText())
            ' At least one file in the statistics folder must hold exactly this text.
            Assert.Contains(Statistik, Directory.GetFiles(Path.Combine(CommonAppDataFolder, "Statistik")).Select(Function(d) File.ReadAllText(d)))
            Assert.False(CBool(FBGetProgrammParameter("FORCEUPDATE", FBProgramParameterType.BOOLEAN, "LIEFPARAMETER", FB_CON_LieferantTabelle)))
            ' Waits up to 50 × 100 ms for the cache file to disappear before asserting.
            For i As Integer = 1 To 50
                If Not File.Exists(Cache) Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.False(File.Exists(Cache))
            ' Unter Mono öffnet kein Explorer den Statistik-Ordner; sonst kam keine Meldung.
            Assert.StartsWith("Der Statistik-Ordner konnte nicht geöffnet werden:", Assert.Single(Meldungen))

            ' Zweiter Lauf: A200 hat einen neuen Preis, B300 ist nicht mehr in der Datei.
            Artikeldatei("89.00", MitB300:=False)
            Abgleichen(f)
            Assert.Equal(Erwartet("89", "0"), Shopstand())
            Assert.Equal(String.Join(vbCrLf, {"Neue Artikel: ", "--------------", "", "geänderte Artikel: ", "------------------", "A200", "", "unveränderte Artikel: ",
                "-------------------------------", "V100-S", "V100-M", "", "nicht zu übernehmende Artikel: ", "-------------------------------", "V100", "",
                "gesperrter Artikel: ", "-------------------------------", "B300"}), f.txtStatistik.Text)
        End Using
    End Sub

    ''' <summary>
    ''' Artikelnummern mit Apostroph, der Hersteller über die Feldzuweisung supplierID und der Modus
    ''' "belassen bei Lagerbestand": ein Artikel ohne Bestand, der nicht mehr in der Datei steht, wird
    ''' deaktiviert, sein Hauptartikel erst, wenn keine Variante mehr aktiv ist.
    ''' </summary>
    <Fact>
    Public Sub Abgleich_nimmt_Apostroph_und_Hersteller_ID_und_deaktiviert_bei_Bestand_null_nur_Hauptartikel_ohne_aktive_Variante()
        ' Checks order numbers containing an apostrophe, a manufacturer set through supplierID,
        ' and the stock-dependent deactivation mode.
        Using f As FrmAbgleich = LieferantEinrichten()
            ' A manufacturer is inserted directly and its new id is placed into the formula, so
            ' only D500 gets it.
            Dim Hersteller As String = ShopSQL("Insert into s_articles_supplier (name) values ('Zangen KG'); Select last_insert_id()")
            Formel("s_articles", "supplierID", "IF(Artnr = ""D500"", " & Hersteller & ", 0)")
            Lief("ARTIKNICHTMEHRVORHANDEN", "BELASSENBEILAGERBESTAND")
            Dim Artikel As String = Path.Combine(Webordner, "artikel.csv")
            ' V100-M's stock goes from 7 to 0. Three rows are appended: C'400 with zero stock, and
            ' D500 and E600 without a manufacturer name.
            File.WriteAllText(Artikel, File.ReadAllText(Artikel).Replace("T-Shirt M;Textil AG;21.90;18.00;7;", "T-Shirt M;Textil AG;21.90;18.00;0;") &
                              "C'400;A;;;Kabel;Werkzeug GmbH;5.00;4.00;0;;;;;" & vbLf & "D500;A;;;Zange;;7.00;6.00;4;;;;;" & vbLf & "E600;A;;;Feile;;3.00;2.00;4;;;;;" & vbLf)
            f.chkSyncDownload.Checked = True
            f.chkSyncArtikel.Checked = True
            Abgleichen(f)
            Assert.Equal(BGW_Status.FERTIG, BGWSyncPreise_Status)
            ' E600 has neither a name nor a supplierID match, so it is reported and never created.
            ' That is why it is missing from the final query.
            Assert.Contains(K & "-E600: weder der SLF_HERSTELLERNAME noch die Feldzuweisung für supplierID sind belegt - der Artikel kann ohne einen Hersteller nicht im Shop angelegt werden.", Statusliste(f))

            ' Zweiter Lauf: C'400 und V100-M (beide ohne Bestand) stehen nicht mehr in der Datei.
            Artikeldatei("99.00")
            File.WriteAllText(Artikel, String.Join(vbLf, File.ReadAllLines(Artikel).Where(Function(z) Not z.StartsWith("V100-M"))) & vbLf)
            Abgleichen(f)
            Assert.Equal(BGW_Status.FERTIG, BGWSyncPreise_Status)
            ' C'400 (stock 0) is deactivated in both detail and article. D500 (stock 4) stays
            ' active although it is missing. V100-M's detail goes inactive, but its article stays
            ' active because V100-S still is. Each detail keeps one H price row.
            Assert.Equal(String.Join(vbLf, {K & "-A200 1 1 Werkzeug GmbH 1", K & "-B300 1 1 Werkzeug GmbH 1", K & "-C'400 0 0 Werkzeug GmbH 1", K & "-D500 1 1 Zangen KG 1",
                                             K & "-V100-M 0 1 Textil AG 1", K & "-V100-S 1 1 Textil AG 1"}),
                         ShopSQL("Select d.ordernumber, d.active, a.active, s.name, (Select count(*) from s_articles_prices p where p.articledetailsID=d.id and p.pricegroup='H')" &
                                 " from s_articles_details d join s_articles a on a.id=d.articleID join s_articles_supplier s on s.id=a.supplierID order by 1").Replace(vbTab, " "))
        End Using
    End Sub

    <Fact>
    Public Sub Download_bricht_ohne_Zielordner_und_ohne_eine_geladene_Datei_ab()
        ' Two runs: first with a missing target folder, then with no downloadable file.
        Using f As FrmAbgleich = LieferantEinrichten()
            f.chkSyncDownload.Checked = True
            f.chkSyncArtikel.Checked = True
            ' The target folder does not exist. The status line shows it with a trailing backslash
            ' appended.
            Lief("LokalOrdnerPreise", Path.Combine(Dateien, "fehlt"))
            Abgleichen(f)
            Assert.Equal(BGW_Status.ABBRUCH, BGWDownload_Status)
            Assert.Contains("Der Zielordner: " & Path.Combine(Dateien, "fehlt") & "\ existiert nicht - bitte prüfen.", Statusliste(f))
            Lief("LokalOrdnerPreise", Dateien)
            ' One line points to a missing URL and the other has no link at all, so nothing can be
            ' loaded and the download ends ABBRUCH.
            Lief("WebDownloadPreisliste", "artikel.csv;" & Web & "fehlt.csv" & vbCrLf & "ohne Link")
            Abgleichen(f)
            Assert.Equal(BGW_Status.ABBRUCH, BGWDownload_Status)
            Assert.Contains(Statusliste(f), Function(z) z.StartsWith("Es konnten keine Dateien geladen werden: " & Web & "fehlt.csv: "))
            ' With the download aborted, Abgleichen skips the article sync, so no CSV arrives and
            ' the shop stays empty.
            Assert.Empty(Directory.GetFiles(Dateien, "*.csv"))
            Assert.Equal("0", ShopSQL("Select count(*) from s_articles"))
        End Using
    End Sub

    <Fact>
    Public Sub Abbruch_haelt_den_Abgleich_an()
        ' Without the download job, the input files are copied into Dateien by hand.
        Using f As FrmAbgleich = LieferantEinrichten()
            File.Copy(Path.Combine(Webordner, "artikel.csv"), Path.Combine(Dateien, "artikel.csv"))
            File.Copy(Path.Combine(Webordner, "zubehoer.csv"), Path.Combine(Dateien, "zubehoer.csv"))
            f.chkSyncArtikel.Checked = True
            Dim Statistiken As Integer = Directory.GetFiles(Path.Combine(CommonAppDataFolder, "Statistik")).Length
            ' A cancelled run is expected to raise no message box at all.
            Assert.Empty(Abgleichen(f, Abbrechen:=True))
            Assert.Equal(BGW_Status.ABBRUCH, BGWSyncPreise_Status)
            Assert.Contains("Abbruch geklickt (1)", Statusliste(f))
            Assert.Contains("Abbruch beim Preislisteimport", Statusliste(f))
            ' After the abort the FTP connection is expected to be closed.
            Assert.False(ChilkatFTP.IsConnected)
            Assert.Equal("0", ShopSQL("Select count(*) from s_articles_details"))
            ' No new statistics file is written for a cancelled sync.
            Assert.Equal(Statistiken, Directory.GetFiles(Path.Combine(CommonAppDataFolder, "Statistik")).Length)
        End Using
    End Sub

    <Fact>
    Public Sub Startparameter_haken_an_und_die_Befehlszeile_kommt_in_die_Zwischenablage()
        ' Start parameters are process-wide, so the Finally block restores the empty list for
        ' later tests.
        Programmstartparameter_Einlesen({"/L:" & "X", "/A"})
        Try
            Using f As FrmAbgleich = LieferantEinrichten()
                Dim Programm As String = """" & Application.StartupPath & "\SynoNor.exe"""
                Assert.False(f.chkSyncDownload.Checked)
                Assert.True(f.chkSyncArtikel.Checked)
                ' The label shows the current supplier's code K, not the X given on the command
                ' line.
                Assert.Equal("Programmstartparameter: " & vbCrLf & Programm & " /L:" & K & " /A", f.lblStartparameter.Text)
                f.chkSyncDownload.Checked = True
                f.cmdZwischenablage.PerformClick()
                ' Ticking download adds /D before /A in the command line copied to the clipboard.
                Assert.Equal("Programmstartparameter: " & vbCrLf & Programm & " /L:" & K & " /D /A", Clipboard.GetText())
            End Using
        Finally
            Programmstartparameter_Einlesen({})
        End Try
    End Sub

    <Fact>
    Public Sub Abgleich_startet_nur_mit_Auswahl_Pflichtfeldern_und_Unterschiedsfeld_und_dann_nicht_ohne_Lizenz()
        Using f As FrmAbgleich = LieferantEinrichten()
            ' Each click is wrapped in Meldungen. Every blocked start has to produce exactly one
            ' message.
            Dim Klick = Function() Meldungen(Sub() f.cmdStartAbgleich.PerformClick())
            ' The checks are passed one at a time, in this order: something ticked, mandatory
            ' fields assigned, at least one difference field, and finally a license.
            Assert.StartsWith("Es ist nichts angehakt", Assert.Single(Klick()))
            f.chkSyncArtikel.Checked = True
            Formel("s_articles", "name", "")
            Assert.Contains("Nicht alle erforderlichen Pflichfelder haben eine Zuweisung.", Assert.Single(Klick()))
            Formel("s_articles", "name", "Name")
            ' Clears the difference flag on every assignment; the next Formel call restores it on
            ' purchaseprice.
            FBExecuteSQLNonQuery("Update Feldzuweisungen set UNTERSCHIED='False'", FB_CON_LieferantTabelle, "")
            Assert.Contains("Es muss mind. 1 Feld den Haken haben: 'Unterschied'", Assert.Single(Klick()))
            Formel("s_articles_details", "purchaseprice", "Val(Preis)", True)
            ' With all other checks passed, the missing license stops the start, so no article
            ' reaches the shop.
            Assert.StartsWith("Es konnte keine gültige Lizenz für SynoNor gefunden werden.", Assert.Single(Klick()))
            Assert.True(SynoNorLizenz.Keine_Lizenzdatei_gefunden)
            Assert.Equal("0", ShopSQL("Select count(*) from s_articles"))
        End Using
    End Sub

    <Fact>
    Public Sub Abgleich_bricht_ohne_Uebernahmebedingung_ab_und_laesst_ohne_FTP_Bilder_und_Dokumente_aus()
        ' Two scenarios: no takeover condition, then an FTP connection lost after the start
        ' checks.
        Using f As FrmAbgleich = LieferantEinrichten()
            File.Copy(Path.Combine(Webordner, "artikel.csv"), Path.Combine(Dateien, "artikel.csv"))
            File.Copy(Path.Combine(Webordner, "zubehoer.csv"), Path.Combine(Dateien, "zubehoer.csv"))
            ' a200-2.jpg is copied locally because there is no download job in this test.
            File.Copy(Path.Combine(Webordner, "a200-2.jpg"), Path.Combine(Dateien, "a200-2.jpg"))
            f.chkSyncArtikel.Checked = True
            ' An empty takeover condition aborts the sync before any article is written.
            Lief("ARTIKUEBERNEHMEN", "")
            Abgleichen(f)
            Assert.Equal(BGW_Status.ABBRUCH, BGWSyncPreise_Status)
            Assert.Contains("Keine Bedingung hinterlegt, ob der Artikel übernommen werden soll oder nicht --> Abbruch.", Statusliste(f))
            Assert.Equal("0", ShopSQL("Select count(*) from s_articles"))

            ' Der FTP-Server ist nach dem Start nicht mehr erreichbar.
            Lief("ARTIKUEBERNEHMEN", "Typ <> ""H""")
            ' The current port is saved so the Finally block can restore the shared setting.
            Dim FTPPort As String = FBGetProgrammParameter("FTPPORT", FBProgramParameterType.STRING, "APPPARAMETER", Nothing)
            Try
                ' The hook runs after Abgleichen's own FTP check has passed. It moves the port to
                ' an unused one and disconnects, so the sync has to continue without FTP.
                Abgleichen(f, Vorher:=Sub()
                                          FBSetProgrammParameter("FTPPORT", FBProgramParameterType.STRING, FreierPort().ToString, "APPPARAMETER", Nothing)
                                          ChilkatFTP.Disconnect()
                                      End Sub)
                ' Reconnecting now fails because nothing listens on the new port.
                Assert.StartsWith("Fehler beim Herstellen der FTP Verbindung: Connect Rejected", ChilkatFtp_Verbindung_Aufbauen(True))
            Finally
                FBSetProgrammParameter("FTPPORT", FBProgramParameterType.STRING, FTPPort, "APPPARAMETER", Nothing)
            End Try
            ' The sync still finishes and creates all four details, but no media, image or
            ' download rows and no files under the shop's media folder.
            Assert.Equal(BGW_Status.FERTIG, BGWSyncPreise_Status)
            Assert.Equal("4", ShopSQL("Select count(*) from s_articles_details"))
            Assert.Equal("0 0 0", ShopSQL("Select (Select count(*) from s_media), (Select count(*) from s_articles_img), (Select count(*) from s_articles_downloads)").Replace(vbTab, " "))
            Assert.Empty(Directory.GetFiles(Path.Combine(Shopordner, "media"), "*", SearchOption.AllDirectories))
        End Using
    End Sub

End Class
