Imports PureComponents.EntrySet.Lists

''' <summary>
''' Einstellungen eines Lieferanten: Allgemein, Download, Artikeldatei mit Vorschau und die
''' Feldzuweisungen (Jobs 33 bis 41, 48, 49).
''' </summary>
Public Class FeldzuweisungenTests

    ''' <summary>
    ''' Holds the supplier settings window for the current test. It is set by SeiteOeffnen or from
    ''' anzeigeFormular, and closed by Schliessen.
    ''' </summary>
    Private Host As FrmEinstLieferanten

    ' Die Standardinstanzen des Programms (My.Forms), die es selbst benutzt.
    Private ReadOnly Property Haupt As FrmHauptform
        Get
            ' These default instances live across tests in the same process, which is why each
            ' test closes or hides them at the end.
            Return SynoNor.My.MyProject.Forms.FrmHauptform
        End Get
    End Property

    Private ReadOnly Property Vorschaufenster As FrmVorschau
        Get
            Return SynoNor.My.MyProject.Forms.FrmVorschau
        End Get
    End Property

    Public Sub New()
        ' LL_Initialisieren runs only while LL19.LL is still Nothing, so it runs once per process.
        Einrichten()
        ' wie FrmSplashScreen beim Start
        If LL19.LL Is Nothing Then LL19.LL_Initialisieren()
    End Sub

    Private Function Zeile(SQL As String) As String
        ' Reads a single value from the current supplier's database. "<keine>" is returned when no
        ' row matches, which keeps "no row" apart from an empty formula "".
        Return FBGetOneStringValue(SQL, "<keine>", FB_CON_LieferantTabelle)
    End Function

    ''' <summary>Öffnet die Einstellungen des Lieferanten wie das Menü und darin die Seite.</summary>
    Private Function SeiteOeffnen(ID As Integer, Kuerzel As String, Seite As String) As Form
        ' The current supplier ID and shortcut are set before the host window is built, which
        ' expects them already in place. The page it opens ends up in Einstform.
        AktuellerLieferantID = ID
        AktuellerLieferantKuerzel = Kuerzel
        Host = New FrmEinstLieferanten
        anzeigeFormular = Host
        Host.Show()
        ' DoEvents lets queued window messages run after Show and after opening the page, before
        ' Einstform is read.
        Application.DoEvents()
        Host.Open_MDIForm_by_Name(Seite)
        Application.DoEvents()
        Return Einstform
    End Function

    Private Sub Schliessen()
        ' The host is closed before the main form, and DoEvents processes the close messages
        ' before the next test starts.
        Host.Close()
        Haupt.Close()
        Application.DoEvents()
    End Sub

    ''' <summary>Feldliste eines neuen Lieferanten mit einer Artikeldatei in der Vorschau.</summary>
    Private Function FeldlisteMitVorschau(Name As String, Kuerzel As String) As FrmEinstLiefFelder
        ' The CSV has two data rows. Row A-100 has a quoted name containing the separator, price
        ' 0,12 and stock 500. Row A-101 has stock 0 and an empty manufacturer. The formula tests
        ' compare against these values.
        Dim ID As Integer = LieferantAnlegen(Name, Kuerzel)
        Dim Datei As String = Path.Combine(Einrichten(), Name & ".csv")
        File.WriteAllText(Datei, "Artikelnummer;Bezeichnung;Preis netto;Lager;Hersteller" & vbCrLf &
                                 "A-100;""Schraube M6; verzinkt"";0,12;500;Würth" & vbCrLf &
                                 "A-101;Mutter;0,05;0;" & vbCrLf, Text.Encoding.UTF8)
        Dim Seite = CType(SeiteOeffnen(ID, Kuerzel, "FrmEinstLiefFelder"), FrmEinstLiefFelder)
        ' The file settings are filled in as a user would enter them. Clicking the preview button
        ' then opens the preview window with the file's rows.
        Seite.txtLokaldateiFelder.Text = Datei
        Seite.ComboLokaldateiFelderTyp.Text = "csv"
        Seite.txtLOKALDATEIFelderTRENNER.Text = ";"
        Seite.chkLokaldateiFelderHasHeader.Checked = True
        Seite.txtLOKALDATEIFelderQUOTE.Text = """"
        Seite.ComboLOKALDATEIFelderCode.Text = "UTF8"
        Seite.cmdPreislisteVorschau.PerformClick()
        Application.DoEvents()
        Return Seite
    End Function

    ''' <summary>Wählt in der Feldliste ein Feld der Zieltabelle wie ein Klick.</summary>
    Private Sub FeldWaehlen(Seite As FrmEinstLiefFelder, Feldname As String, Zieltabelle As String)
        ' Column 0 holds the field name and column 2 the target table. Both must match, because
        ' the same name can appear in several tables.
        For i As Integer = 0 To Seite.DGVFelder.Rows.Count - 1
            Dim r As LightGridRow = Seite.DGVFelder.Rows(i)
            If r.Cells(0).Text = Feldname AndAlso r.Cells(2).Text = Zieltabelle Then
                Seite.DGVFelder.CurrentRow = r
                ' The grid's click handler is called directly with constructed event arguments, so
                ' the field is loaded into the formula box as on a real click.
                Seite.DGVTabellenfelderClick(New LightGrid.CellClickEventArgs(r.Cells(0)))
                Return
            End If
        Next
        ' An unknown field makes the test fail here instead of editing the wrong row.
        Throw New Exception("Feld fehlt: " & Feldname)
    End Sub

    Private Function Vorschau(Seite As FrmEinstLiefFelder, Formel As String) As String
        ' Setting Text triggers the evaluation against the current preview row. The label is read
        ' right afterwards, and the formula is stored as well, as later queries show.
        Seite.txtFeldzuweisung.Text = Formel
        Return Seite.lblVorschau.Text
    End Function

    <Fact>
    Public Sub Lieferanteneinstellungen_oeffnen_sich_aus_dem_Menue_und_speichern_die_allgemeinen_Optionen()
        ' Only tests that touch the shop set it up. Here the Download page and the main menu need
        ' it.
        ShopEinrichten()
        Dim ID As Integer = LieferantAnlegen("FELDALLG", "FA")
        Haupt.Show()
        Application.DoEvents()
        ' Menu items are named "<ID>,<shortcut>"; with ID 5 the name would be "5,FA".
        Haupt.ToolStripMenuItemLieferant.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Name = ID & ",FA").PerformClick()
        Application.DoEvents()
        Host = CType(anzeigeFormular, FrmEinstLieferanten)
        Dim Seite = Assert.IsType(Of FrmEinstLiefAllgemein)(Einstform)
        ' Opening supplier settings hides the main window until the host closes.
        Assert.False(Haupt.Visible)
        Seite.RadArtNichtMehrVorhanden_Abverkaufsetzen.PerformClick()
        Seite.chkForceUpdate.Checked = True
        ' Switching to the Download page stores the Allgemein page's options, which is why they
        ' can be read right after the switch.
        Host.cmdDownload.PerformClick()
        Assert.IsType(Of FrmEinstLiefDownload)(Einstform)
        Assert.Equal("ABVERKAUF", FBGetProgrammParameter("ARTIKNICHTMEHRVORHANDEN", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        Assert.True(CBool(FBGetProgrammParameter("FORCEUPDATE", FBProgramParameterType.BOOLEAN, "LIEFPARAMETER", FB_CON_LieferantTabelle)))
        ' Closing the host shows the main window again and closes the supplier connection.
        Host.Close()
        Assert.True(Haupt.Visible)
        Assert.Equal(ConnectionState.Closed, FB_CON_LieferantTabelle.State)
        Haupt.Close()
    End Sub

    <Fact>
    Public Sub Jetzt_laden_holt_die_Dateien_der_Downloadliste_und_meldet_fehlende()
        Dim ID As Integer = LieferantAnlegen("FELDDL", "FD")
        Dim Ordner As String = Path.Combine(Einrichten(), "Preislisten")
        Directory.CreateDirectory(Ordner)
        Dim Port As Integer = FreierPort()
        Dim Texte As List(Of String)
        ' The local server serves only /liste.csv, so the second entry in the list fails. Each
        ' list line has the form "<target file>;<URL>".
        Using Server As Net.HttpListener = Webserver(Port, "/liste.csv", "Artikelnummer;Preis")
            Dim Seite = CType(SeiteOeffnen(ID, "FD", "FrmEinstLiefDownload"), FrmEinstLiefDownload)
            Seite.txtWebDownloadPreisliste.Text = "artikel.csv;http://127.0.0.1:" & Port & "/liste.csv" & vbCrLf & "fehlt.csv;http://127.0.0.1:" & Port & "/fehlt.csv"
            Seite.txtLokalordnerPreise.Text = Ordner
            Texte = Dialoge(Sub() Seite.cmdPreislisteDownload.PerformClick())
        End Using
        ' The partial failure produces a single summary message rather than one message per file.
        Assert.Equal({"!! Es konnten nicht alle Dateien geladen werden. Weitere Informationen im Protokoll."}, Texte)
        Assert.Equal("Artikelnummer;Preis", File.ReadAllText(Path.Combine(Ordner, "artikel.csv")))
        Assert.False(File.Exists(Path.Combine(Ordner, "fehlt.csv")))
        ' The folder is stored with a trailing backslash added.
        Assert.Equal(Ordner & "\", FBGetProgrammParameter("LOKALORDNERPREISE", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        Schliessen()
    End Sub

    <Fact>
    Public Sub Artikeldatei_mit_und_ohne_Kopfzeile_landet_in_den_Codepages_der_Einstellung_in_der_Tabelle_Lieferant()
        LieferantAnlegen("FELDCSV", "FC")
        Dim Ordner As String = Einrichten()
        ' Lesen writes the file in the given encoding and stores all LOKALDATEIFELDER settings.
        ' The empty key gives the bare setting name, which holds the file path. It then reads the
        ' file into FBDataset table "Lieferant", with Meldung as the failure text.
        Dim Lesen = Function(Name As String, Inhalt As String, Code As String, Codierung As Text.Encoding, Trenner As String, Kopf As Boolean) As DataTable
                        Dim Datei As String = Path.Combine(Ordner, Name)
                        File.WriteAllBytes(Datei, Codierung.GetBytes(Inhalt))
                        Dim Werte As New Dictionary(Of String, String) From {{"", Datei}, {"TYP", Path.GetExtension(Name).TrimStart("."c)},
                            {"TRENNER", Trenner}, {"QUOTE", """"}, {"CODE", Code}, {"VAR", "Var 1"}}
                        For Each w In Werte
                            FBSetProgrammParameter("LOKALDATEIFELDER" & w.Key, FBProgramParameterType.STRING, w.Value, "LIEFPARAMETER", FB_CON_LieferantTabelle)
                        Next
                        FBSetProgrammParameter("LOKALDATEIFELDERHASHEADER", FBProgramParameterType.BOOLEAN, Kopf, "LIEFPARAMETER", FB_CON_LieferantTabelle)
                        Assert.True(Dateieinlesen(GetQuelldateiCSVIWerte("FELDER", "LIEFERANT")), Meldung)
                        Return FBDataset.Tables("Lieferant")
                    End Function

        ' The header "Preis:netto" becomes column "Preis_netto", doubled quotes inside a quoted
        ' field become single quotes, and the missing last field of A-101 becomes "".
        Dim t As DataTable = Lesen("mitkopf.csv", "Artikelnummer;Bezeichnung;Preis:netto;Hersteller" & vbCrLf &
                                   "A-100;""Schraube M6; verzinkt"";0,12;Würth" & vbCrLf & "A-101;""Mutter """"M6"""""";0,05;" & vbCrLf,
                                   "UTF8", Text.Encoding.UTF8, ";", True)
        Assert.Equal({"Artikelnummer", "Bezeichnung", "Preis_netto", "Hersteller"}, t.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
        Assert.Equal(2, t.Rows.Count)
        Assert.Equal("Schraube M6; verzinkt", t.Rows(0)("Bezeichnung"))
        Assert.Equal("Würth", t.Rows(0)("Hersteller"))
        Assert.Equal("Mutter ""M6""", t.Rows(1)("Bezeichnung"))
        Assert.Equal("", t.Rows(1)("Hersteller"))

        ' "chr(9)" names the tab separator. Without a header row the columns are named Column1 and
        ' Column2, and codepage 1250 keeps Ł, ź and ő intact.
        t = Lesen("ohnekopf.txt", "B-1" & vbTab & "Łódź Ärmel" & vbCrLf & "B-2" & vbTab & "ő" & vbCrLf, "1250", Text.Encoding.GetEncoding(1250), "chr(9)", False)
        Assert.Equal({"Column1", "Column2"}, t.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
        Assert.Equal({"B-1", "Łódź Ärmel", "B-2", "ő"}, t.Rows.Cast(Of DataRow).SelectMany(Function(r) r.ItemArray))

        t = Lesen("dos.txt", "C-1;Größe ½" & vbCrLf, "437", Text.Encoding.GetEncoding(437), ";", False)
        Assert.Equal("Größe ½", t.Rows(0)(1))
        ' The file is written in UTF-8 but read as ASCII. Each of the two UTF-8 bytes of ß becomes
        ' "?", which turns "Maße" into "Ma??e".
        t = Lesen("ascii.csv", "D-1;Maße" & vbCrLf, "ASCII", Text.Encoding.UTF8, ";", False)
        Assert.Equal("Ma??e", t.Rows(0)(1))
    End Sub

    <Fact>
    Public Sub Formeln_zeigen_den_Wert_der_Vorschauzeile_und_werden_mit_ihren_Namen_gespeichert()
        Dim Seite = FeldlisteMitVorschau("FELDFORMEL", "FF")
        Assert.True(Vorschaufenster.Visible)
        ' The header counts shown rows and total rows, here 2 of 2.
        Assert.Equal("Dateivorschau: 2 / 2 Datensätze", Vorschaufenster.LblHeader.Text)

        FeldWaehlen(Seite, "name", "s_articles")
        Assert.Equal("Artikel Schraube M6; verzinkt", Vorschau(Seite, """Artikel "" + Nullsafe(Bezeichnung)"))
        Assert.Equal(Color.LightGreen, Seite.lblVorschau.Style.BackColor)
        ' 0,12 × 2 = 0,24, shown with a decimal comma.
        Assert.Equal("0,24", Vorschau(Seite, "Val(Nullsafe(Preis_netto)) * 2"))
        Assert.Equal("lieferbar", Vorschau(Seite, "IF(Val(Nullsafe(Lager)) > 0, ""lieferbar"", ""ausverkauft"")"))
        ' Only the last formula is stored. UsedIdentifiers lists the file columns it references,
        ' here just Lager.
        Assert.Equal("IF(Val(Nullsafe(Lager)) > 0, ""lieferbar"", ""ausverkauft"")", Zeile("Select Feldzuweisung from Feldzuweisungen where Feldname='name' and Zieltabelle='s_articles'"))
        Assert.Equal("Lager", Zeile("Select UsedIdentifiers from Feldzuweisungen where Feldname='name' and Zieltabelle='s_articles'"))

        ' Zeilenwechsel in der Vorschau rechnet die offene Formel neu
        Vorschaufenster.DGVVorschau.Rows(1).Cells(1).Selected = True
        ' Row 1 is A-101 with stock 0, so the open formula now evaluates to "ausverkauft". Its
        ' empty manufacturer then yields "[]".
        Vorschaufenster.RowChange()
        Assert.Equal("ausverkauft", Seite.lblVorschau.Text)
        Assert.Equal("[]", Vorschau(Seite, """["" + Nullsafe(Hersteller) + ""]"""))

        ' The missing closing parenthesis gives a FEHLER text with a pink label. A blank formula
        ' for the mandatory field name gives the mandatory-field error.
        Assert.StartsWith("FEHLER:", Vorschau(Seite, "Nullsafe(Bezeichnung"))
        Assert.Equal(Color.LightPink, Seite.lblVorschau.Style.BackColor)
        Assert.Equal("FEHLER: Pflichtfeld nicht gefüllt", Vorschau(Seite, " "))

        FeldWaehlen(Seite, "SLF_VARDARSTELLUNG", "s_articles_details")
        ' This field takes "Darstellung:Auswahl" as it is, shows "1", and stores the whole text as
        ' its identifier.
        Assert.Equal("1", Vorschau(Seite, "Darstellung:Auswahl"))
        Assert.Equal("Darstellung:Auswahl", Zeile("Select UsedIdentifiers from Feldzuweisungen where Feldname='SLF_VARDARSTELLUNG'"))

        ' die Vorschau öffnet sich wieder an ihrem Platz
        Vorschaufenster.Left = 123
        Vorschaufenster.Top = 77
        Vorschaufenster.Close()
        Seite.cmdPreislisteVorschau.PerformClick()
        Application.DoEvents()
        ' The preview window opens again at the position it had when it was closed.
        Assert.Equal(New Point(123, 77), Vorschaufenster.Location)
        Schliessen()
    End Sub

    <Fact>
    Public Sub Feldlupe_zeigt_mit_F3_den_Wert_der_Vorschauzeile_und_gibt_die_mit_F2_bearbeitete_Formel_zurueck()
        Dim Seite = FeldlisteMitVorschau("FELDLUPE", "LU")
        FeldWaehlen(Seite, "name", "s_articles")
        Seite.txtFeldzuweisung.Text = "Nullsafe(Bezeichnung)"
        ' die Taste kommt als Tastaturmeldung (WM_KEYDOWN) im Formelfeld an
        Dim Taste = Sub(k As Keys) GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                        Invoke(Seite.txtFeldzuweisung, {Message.Create(Seite.txtFeldzuweisung.Handle, &H100, New IntPtr(k), IntPtr.Zero)})
        ' F3 shows the formula's value for the current preview row in a message box.
        Assert.Equal({"Schraube M6; verzinkt"}, Dialoge(Sub() Taste(Keys.F3)))
        ' F2 opens an editor pre-filled with the current formula. Its answer replaces the text in
        ' the box and is stored.
        Assert.Equal({"Nullsafe(Bezeichnung)"}, Dialoge(Sub() Taste(Keys.F2), "Nullsafe(Artikelnummer)"))
        Assert.Equal("Nullsafe(Artikelnummer)", Seite.txtFeldzuweisung.Text)
        Assert.Equal("Nullsafe(Artikelnummer)", Zeile("Select Feldzuweisung from Feldzuweisungen where Feldname='name' and Zieltabelle='s_articles'"))
        Assert.Equal({"A-100"}, Dialoge(Sub() Taste(Keys.F3)))
        Schliessen()
    End Sub

    <Fact>
    Public Sub Uebernahmebedingung_wird_an_der_Vorschauzeile_geprueft_und_gespeichert()
        Dim Seite = FeldlisteMitVorschau("FELDUEB", "FU")
        ' A new supplier starts with the condition "True".
        Assert.Equal("True", Seite.txtArtikUebernehmen.Text)
        Seite.txtArtikUebernehmen.Text = "Val(Nullsafe(Lager)) > 100"
        Assert.Equal("True (Artikel wird übernommen - Formel korrekt)", Seite.lblArtikUebernehmenVorschau.Text)
        Vorschaufenster.DGVVorschau.Rows(1).Cells(1).Selected = True
        Vorschaufenster.RowChange()
        ' A-100 has stock 500 > 100 and is taken. A-101 has stock 0 and is not.
        Assert.StartsWith("False (Artikel wird nicht übernommen", Seite.lblArtikUebernehmenVorschau.Text)
        Assert.Equal("Lager", Zeile("Select UsedIdentifiers from Feldzuweisungen where Feldname='artikzubehoeruebernehmen'"))
        ' The condition is kept in two places: in Feldzuweisungen under artikzubehoeruebernehmen
        ' right away, and in LIEFPARAMETER as ARTIKUEBERNEHMEN once the page is left.
        Host.cmdAllgemein.PerformClick()
        Assert.Equal("Val(Nullsafe(Lager)) > 100", FBGetProgrammParameter("ARTIKUEBERNEHMEN", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        Assert.Equal("Val(Nullsafe(Lager)) > 100", Zeile("Select Feldzuweisung from Feldzuweisungen where Feldname='artikzubehoeruebernehmen'"))
        Schliessen()
    End Sub

    <Fact>
    Public Sub Alle_pruefen_nennt_die_fehlerhaften_Felder_und_die_fehlenden_Pflichtangaben()
        Dim Seite = FeldlisteMitVorschau("FELDPRUEF", "FP")
        FeldWaehlen(Seite, "name", "s_articles")
        Vorschau(Seite, "Nullsafe(Bezeichnung)")
        FeldWaehlen(Seite, "SLF_VARVARIANTE1", "s_articles_details")
        ' Gibtsnicht is not a column of the file, so this field counts as faulty.
        Vorschau(Seite, "Nullsafe(Gibtsnicht)")
        FeldWaehlen(Seite, "active", "s_articles")
        Vorschau(Seite, "1")
        Dim Text As String = Dialoge(Sub() Seite.cmdCheckAllForErrors.PerformClick()).Single
        ' The list starts with ordernumber, which has no formula, followed by SLF_VARVARIANTE1
        ' with its unknown column.
        Assert.StartsWith("Folgende Felder enthalten Fehler:" & vbNewLine & "ordernumber" & vbNewLine & "SLF_VARVARIANTE1" & vbNewLine, Text)
        Assert.Contains("Bei keinem Feld ist der Haken gesetzt", Text)
        Assert.Contains("Beide 'active' Felder müssen eine Zuweisung haben", Text)
        ' die Prüfung speichert nichts
        Assert.Equal("", Zeile("Select Feldzuweisung from Feldzuweisungen where Feldname='ordernumber'"))
        Schliessen()
    End Sub

    <Fact>
    Public Sub Feldliste_aktualisieren_nimmt_neue_Shopspalten_einmal_auf_und_blendet_verschwundene_aus()
        ShopEinrichten()
        ' The added shop column must appear in the field list. The Finally block removes it again
        ' even if the test fails.
        ShopSQL("ALTER TABLE s_articles_attributes ADD sltest7 VARCHAR(30)")
        Try
            Dim ID As Integer = LieferantAnlegen("FELDLISTE", "FL")
            Dim Seite = CType(SeiteOeffnen(ID, "FL", "FrmEinstLiefFelder"), FrmEinstLiefFelder)
            ' Running the refresh twice proves that a new column is added only once.
            For i As Integer = 1 To 2
                Dialoge(Sub() Seite.cmdFeldlisteAktualisieren.PerformClick(), DialogResult.Yes)
            Next
            ' The result reads as count, type, length and the Invisible flag: exactly one visible
            ' STRING field of length 30.
            Assert.Equal("1 STRING 30 0", Zeile("Select count(*) || ' ' || max(Feldtyp) || ' ' || max(Feldlaenge) || ' ' || max(Invisible) from Feldzuweisungen where Feldname='sltest7' and Zieltabelle='s_articles_attributes'"))
            Assert.Equal("1 TRUE", Zeile("Select Invisible || ' ' || upper(Inaktiv) from Feldzuweisungen where Feldname='id' and Zieltabelle='s_articles'"))
            Assert.Contains("sltest7", Enumerable.Range(0, Seite.DGVFelder.Rows.Count).Select(Function(i) Seite.DGVFelder.Rows(i).Cells(0).Text))
            ' die möglichen Werte eines Bezugsfelds kommen aus der Shoptabelle
            FeldWaehlen(Seite, "taxID", "s_articles")
            ' The relations window takes the related shop table as its title and lists one row per
            ' row of that table.
            Seite.cmdRelations.PerformClick()
            Assert.Equal("s_core_tax", SynoNor.My.MyProject.Forms.FrmRelationen.Text)
            Assert.Equal(ShopSQL("Select count(*) from s_core_tax"), SynoNor.My.MyProject.Forms.FrmRelationen.DGVRelationen.Rows.Count.ToString)

            ShopSQL("ALTER TABLE s_articles_attributes DROP COLUMN sltest7")
            ' After the column is dropped, its field is hidden rather than deleted.
            ' SLF_HERSTELLERNAME does not come from the shop and stays visible.
            Dialoge(Sub() Seite.cmdFeldlisteAktualisieren.PerformClick(), DialogResult.Yes)
            Assert.Equal("1", Zeile("Select Invisible from Feldzuweisungen where Feldname='sltest7'"))
            Assert.Equal("0", Zeile("Select Invisible from Feldzuweisungen where Feldname='SLF_HERSTELLERNAME'"))
            Schliessen()
        Finally
            ' IF EXISTS keeps this cleanup from failing when the column was already dropped above.
            ShopSQL("ALTER TABLE s_articles_attributes DROP COLUMN IF EXISTS sltest7")
        End Try
    End Sub

    <Fact>
    Public Sub Inaktiv_setzen_trifft_genau_die_leeren_Artikelfelder()
        Dim ID As Integer = LieferantAnlegen("FELDINAKTIV", "FI")
        FBExecuteSQLNonQuery("Update Feldzuweisungen set Feldzuweisung='Nullsafe(Nr)' where Feldname='ordernumber'", FB_CON_LieferantTabelle)
        ' A formula made only of spaces counts as empty, so name must end up inactive while
        ' ordernumber stays active.
        FBExecuteSQLNonQuery("Update Feldzuweisungen set Feldzuweisung='  ' where Feldname='name'", FB_CON_LieferantTabelle)
        Dim Seite = CType(SeiteOeffnen(ID, "FI", "FrmEinstLiefFelder"), FrmEinstLiefFelder)
        Dialoge(Sub() Seite.cmdinaktivsetzen.PerformClick(), DialogResult.Yes)
        Assert.Equal("False", Zeile("Select Inaktiv from Feldzuweisungen where Feldname='ordernumber'"))
        Assert.Equal("True", Zeile("Select Inaktiv from Feldzuweisungen where Feldname='name'"))
        ' In the three article tables every field except ordernumber must be inactive after the
        ' action, while image and category fields stay untouched.
        Assert.Equal("0", Zeile("Select count(*) from Feldzuweisungen where Inaktiv<>'True' and Feldname<>'ordernumber' and Zieltabelle in ('s_articles','s_articles_details','s_articles_attributes')"))
        Assert.Equal("0", Zeile("Select count(*) from Feldzuweisungen where Inaktiv='True' and Zieltabelle in ('s_articles_img','s_categories')"))
        Schliessen()
    End Sub

    <Fact>
    Public Sub Pflichtfeldcheck_verlangt_eine_Zuweisung_fuer_jedes_sichtbare_Pflichtfeld()
        LieferantAnlegen("FELDPFLICHT", "PF")
        ' The check fails until both ordernumber and name have a formula, and setting only one of
        ' them is not enough.
        Assert.False(FeldzuweisungPflichtfeldcheck())
        FBExecuteSQLNonQuery("Update Feldzuweisungen set Feldzuweisung='Nullsafe(Nr)' where Feldname='ordernumber'", FB_CON_LieferantTabelle)
        Assert.False(FeldzuweisungPflichtfeldcheck())
        FBExecuteSQLNonQuery("Update Feldzuweisungen set Feldzuweisung='Nullsafe(Text)' where Feldname='name'", FB_CON_LieferantTabelle)
        Assert.True(FeldzuweisungPflichtfeldcheck())
    End Sub

End Class
