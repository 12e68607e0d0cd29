Imports System.Reflection

''' <summary>
''' Seiten der Lieferanteneinstellungen: Preise, Bilder, Kategorien, Wasserzeichen (Jobs 42, 43, 46, 47).
''' Jede Seite liest ihre Datei, zeigt die Vorschau und schreibt, was der Abgleich liest.
''' </summary>
Public Class LieferantenseitenTests

    ''' <summary>
    ''' Folder below the test root that holds every CSV and image file these tests write. The
    ''' constructor creates it, so each test can write into it directly.
    ''' </summary>
    Private ReadOnly Ordner As String

    ''' <summary>
    ''' Runs the shared setup and creates LL19.LL only when no instance exists yet, so later test
    ''' classes reuse the same one. The subfolder has to exist before Quelldatei or an image save
    ''' writes into it.
    ''' </summary>
    Public Sub New()
        Einrichten()
        If LL19.LL Is Nothing Then LL19.LL_Initialisieren()
        Ordner = Path.Combine(Einrichten(), "Lieferantenseiten")
        Directory.CreateDirectory(Ordner)
    End Sub

    ''' <summary>Legt eine CSV-Datei an und trägt sie als Quelldatei der Seite ein (LOKALDATEI&lt;Art&gt;…).</summary>
    Private Function Quelldatei(Art As String, ParamArray Zeilen As String()) As String
        ' The file name is the lower-cased kind, so "PREISE" gives preise.csv in Ordner. A second
        ' call with the same kind overwrites that file.
        Dim Datei As String = Path.Combine(Ordner, Art.ToLower & ".csv")
        File.WriteAllLines(Datei, Zeilen)
        ' Each pair is a key suffix and its value. The empty suffix stores the path itself under
        ' LOKALDATEI<Art>, and the rest add TYP, TRENNER and CODE. For Art "PREISE" the keys are
        ' LOKALDATEIPREISE, LOKALDATEIPREISETYP and so on. The ";" separator must match the lines
        ' passed in Zeilen.
        For Each p In {({"", Datei}), ({"TYP", "csv"}), ({"TRENNER", ";"}), ({"CODE", "UTF8"})}
            FBSetProgrammParameter("LOKALDATEI" & Art & p(0), FBProgramParameterType.STRING, p(1), "LIEFPARAMETER", FB_CON_LieferantTabelle)
        Next
        ' HASHEADER is written apart from the loop because it is a BOOLEAN parameter and the loop
        ' writes only strings. True makes the first line supply the column names, such as ArtNr
        ' and VK1, that the formulas use.
        FBSetProgrammParameter("LOKALDATEI" & Art & "HASHEADER", FBProgramParameterType.BOOLEAN, True, "LIEFPARAMETER", FB_CON_LieferantTabelle)
        Return Datei
    End Function

    ''' <summary>Ein Doppelklick markiert ein Formelfeld für die Vorschau.</summary>
    Private Sub Doppelklick(Feld As Control)
        ' OnMouseDoubleClick is protected, so reflection is needed to raise it on any control from
        ' outside. The event args describe a left click with a click count of 2 at point 1,1.
        GetType(Control).GetMethod("OnMouseDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).
            Invoke(Feld, {New MouseEventArgs(MouseButtons.Left, 2, 1, 1, 0)})
    End Sub

    ''' <summary>
    ''' Selects the second cell of a preview grid row and calls RowChange, which makes the preview
    ''' work with that row. Index is zero-based, and an index past the last row throws.
    ''' </summary>
    Private Sub Vorschauzeile(Index As Integer)
        ' die Vorschau ist das Standardformular des Programms
        Dim Vorschau As FrmVorschau = Global.SynoNor.My.MyProject.Forms.FrmVorschau
        Vorschau.DGVVorschau.Rows(Index).Cells(1).Selected = True
        Vorschau.RowChange()
    End Sub

    ''' <summary>
    ''' Reads one stored formula for a field and customer group. "FEHLT" comes back when no row
    ''' matches, so an assert can tell a missing row from an empty formula.
    ''' </summary>
    Private Function Zuweisung(Feldname As String, Kundengruppe As String) As String
        Return FBGetOneStringValue("select feldzuweisung from Feldzuweisungen where Feldzuweisungen.feldname='" & Feldname & "' and Kundengruppe='" & Kundengruppe & "';", "FEHLT", FB_CON_LieferantTabelle)
    End Function

    <Fact>
    Public Sub Preisstaffel_wird_in_der_Vorschau_berechnet_und_je_Kundengruppe_gespeichert()
        LieferantAnlegen("PREISE8", "P8")
        ShopEinrichten()
        Quelldatei("PREISE", "ArtNr;VK1;Menge2;VK2", "A100;19.99;10;17.5")
        Using Seite As New FrmEinstLiefPreise
            Seite.Show()
            Assert.Equal("", Seite.txtswpriceordernumber.Text)
            Seite.txtswprice0.Text = "Val(VK1)"
            Seite.txtswpricefrom1.Text = "Val(Menge2)"
            Seite.txtswpriceordernumber.Text = "Nullsafe(ArtNr)"
            Seite.cmdPreislisteVorschau.PerformClick()
            ' The preview for VK1 = 19.99 shows the German decimal comma.
            Assert.Equal("19,99", Seite.lblVorschau.Text)

            ' Erster Besuch der Händler: deren Zeilen werden angelegt, die der Shopkunden bleiben
            Seite.ComboKundengruppe.SelectedIndex = 1
            ' Switching to group index 1 shows that group's own formulas, and they are empty at
            ' first.
            Assert.Equal("", Seite.txtswprice0.Text)
            Seite.txtswprice0.Text = "Round(Val(VK1)*0.9,2)"
            ' The label changes on text input alone, without another click: Round(19.99*0.9, 2) =
            ' 17.991 rounds to 17,99.
            Assert.Equal("17,99", Seite.lblVorschau.Text)
            Seite.Close()
        End Using
        ' The formulas typed before the switch stay stored under EK, the group selected when the
        ' page opens.
        Assert.Equal("Val(VK1)", Zuweisung("swprice0", "EK"))
        Assert.Equal("Val(Menge2)", Zuweisung("swpricefrom1", "EK"))
        Assert.Equal("Round(Val(VK1)*0.9,2)", Zuweisung("swprice0", "H"))
        ' The H rows created on the first visit carry defaults: swpricefrom0 is "1" even though it
        ' was never typed.
        Assert.Equal("1", Zuweisung("swpricefrom0", "H"))
        Assert.Equal(60, FBGetRecordcount("Feldzuweisungen", "Kundengruppe='H' and Feldname<>'swpriceordernumber'", FB_CON_LieferantTabelle))
        ' The order number field is not filtered by group, and "first 1" takes whichever row comes
        ' first. It must hold the typed formula regardless of the selected group.
        Assert.Equal("Nullsafe(ArtNr)", FBGetOneStringValue("Select first 1 Feldzuweisung from Feldzuweisungen where feldname='swpriceordernumber';", "", FB_CON_LieferantTabelle))
    End Sub

    <Fact>
    Public Sub Bildformeln_ergeben_lokale_Datei_mit_Bild_und_Bildname_im_Shop()
        LieferantAnlegen("BILDER8", "B8")
        Using Bild As New Bitmap(20, 10)
            Bild.Save(Path.Combine(Ordner, "A100.png"), Imaging.ImageFormat.Png)
        End Using
        Quelldatei("BILDER", "ArtNr;Datei;Name", "A100;A100.png;kugel-rot")
        Using Seite As New FrmEinstLiefBilder
            Seite.Show()
            Seite.txtswimageordernumber.Text = "Nullsafe(ArtNr)"
            Seite.txtswimagelocalfilename1.Text = """" & Ordner & "/""+Nullsafe(Datei)"
            Seite.txtswimagename1.Text = "Nullsafe(Name)"
            Seite.cmdPreislisteVorschau.PerformClick()
            ' The file formula joins the quoted folder, "/" and the Datei column, giving the PNG's
            ' path. The preview also loads the 20×10 image from that path.
            Assert.Equal(Path.Combine(Ordner, "A100.png"), Seite.lblVorschau.Text)
            Assert.Equal(New Size(20, 10), Seite.PBoxVorschau.Image.Size)
            Doppelklick(Seite.txtswimagename1)
            ' After the double click, the preview evaluates the name field instead of the file
            ' field.
            Assert.Equal("kugel-rot", Seite.lblVorschau.Text)
            Seite.Close()
        End Using
        Assert.Equal("""" & Ordner & "/""+Nullsafe(Datei)", mdlLL_Felder.GetFeldzuweisung("s_articles_img", "swimagelocalfilename1", -100, FB_CON_LieferantTabelle))
        Assert.Equal("Nullsafe(Name)", mdlLL_Felder.GetFeldzuweisung("s_articles_img", "swimagename1", -100, FB_CON_LieferantTabelle))
        Assert.Equal("Nullsafe(ArtNr)", FBGetOneStringValue("Select Feldzuweisung from Feldzuweisungen where feldname='swimageordernumber';", "", FB_CON_LieferantTabelle))
    End Sub

    <Fact>
    Public Sub Kategoriebaum_mit_Trennzeichen_wird_vom_Abgleich_im_Shop_angelegt()
        LieferantAnlegen("KATEGORIEN8", "K8")
        Dim Shop As String = ShopEinrichten()
        Quelldatei("KATEGORIEN", "ArtNr;Pfad", "A100;Root>Deutsch>Spielzeug>Bälle")
        Using Seite As New FrmEinstLiefKategorien
            Seite.Show()
            Seite.txtKatTreeTrenner.Text = ">"
            Seite.txtswcatordernumber.Text = "Nullsafe(ArtNr)"
            Seite.Controls("txtswcattree1").Text = "Nullsafe(Pfad)"
            Seite.cmdPreislisteVorschau.PerformClick()
            Assert.Equal("Root>Deutsch>Spielzeug>Bälle", Seite.lblVorschau.Text)
            Assert.Equal(Color.LightGreen, Seite.lblVorschau.BackColor)
            Seite.Close()
        End Using

        ' So liest der Abgleich (FrmAbgleich.SyncPreise.vb) Trennzeichen und Formel und legt den Baum an
        Dim Trenner As String = CStr(FBGetProgrammParameter("KatTreeTrenner", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        ' The formula is read through the same GetFeldzuweisung call the sync uses, with -100 and
        ' trimmed.
        Dim Formel As String = mdlLL_Felder.GetFeldzuweisung("s_categories", "swcattree1", -100, FB_CON_LieferantTabelle).Trim
        Assert.True(Dateieinlesen(GetQuelldateiCSVIWerte("KATEGORIEN", "KATEGORIEN")))
        ' The formula sees only the variables taken from the current data row, which is the first
        ' CSV row here. The row therefore has to be set before EvaluateExpression runs.
        LL19.LL_CurrentDataRow = FBDataset.Tables("KATEGORIEN").Rows(0)
        LL19.LL.Variables.Clear()
        LL19.LL.Variables.AddFromDataRow(LL19.LL_CurrentDataRow)
        Dim Baum As String = CStr(LL19.LL.EvaluateExpression(Formel, True))
        ' SWVersionInteger is global state. Setting it here keeps a value left by an earlier test
        ' from reaching Kat_Anlegen_Aufloesen.
        SWVersionInteger = 5600
        Dim ID As Integer = Kat_Anlegen_Aufloesen(Baum, CChar(Trenner))
        Try
            ' The returned ID is the leaf. Two joins up the parent chain give
            ' leaf|parent|grandparent, so the new levels Bälle and Spielzeug must hang below the
            ' existing Deutsch.
            Assert.Equal("Bälle|Spielzeug|Deutsch", ShopSQL("select concat(c.description,'|',p.description,'|',g.description) from s_categories c join s_categories p on p.id=c.parent join s_categories g on g.id=p.parent where c.id=" & ID, Shop))
        Finally
            ' die Shop-Datenbank der Tests bleibt für die anderen Tests wie angelegt
            ShopSQL("delete from s_categories where description in ('Bälle','Spielzeug');", Shop)
            ' HashKatKomplettTree is shared, so it is emptied together with the deleted rows.
            HashKatKomplettTree.Clear()
        End Try
    End Sub

    <Fact>
    Public Sub Kategorievorschau_meldet_fehlendes_oder_nicht_enthaltenes_Trennzeichen()
        LieferantAnlegen("KATTRENNER8", "KT")
        Quelldatei("KATEGORIEN", "Nr;Pfad", "1;Root>Deutsch")
        Using Seite As New FrmEinstLiefKategorien
            Seite.Show()
            Seite.Controls("txtswcattree1").Text = "Nullsafe(Pfad)"
            Seite.cmdPreislisteVorschau.PerformClick()
            ' Without a separator the preview reports an error instead of a path.
            Assert.Equal("FEHLER:Es ist kein Trennzeichen für den Kategoriebaum angegeben.", Seite.lblVorschau.Text)
            Seite.txtKatTreeTrenner.Text = "/"
            ' Typing "/" re-evaluates the preview at once. "/" does not occur in "Root>Deutsch",
            ' so a second error follows with a pink background.
            Assert.StartsWith("FEHLER:Im Kategoriebaum: Root>Deutsch ist das Trennzeichen: / nicht", Seite.lblVorschau.Text)
            Assert.Equal(Color.LightPink, Seite.lblVorschau.BackColor)
            Seite.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Shopkategorien_zeigt_den_Kategoriebaum_des_Shops_und_laedt_ihn_neu()
        LieferantAnlegen("KATBAUM8", "KB8")
        ShopSQL("insert into s_categories (id,parent,description,added,changed) values (901,3,'Werkzeug',now(),now()),(902,901,'Sägen',now(),now());")
        Try
            Using Seite As New FrmEinstLiefKategorien
                Seite.Show()
                Seite.cmdShopKategorien.PerformClick()
                ' DoEvents lets the category window open and fill its tree before the window is
                ' read.
                Application.DoEvents()
                Dim Fenster As FrmEinstLief_s_categories = Global.SynoNor.My.MyProject.Forms.FrmEinstLief_s_categories
                ' Nodes.Find searches node keys through the whole tree, and every match's FullPath
                ' is joined with "|". A tree loaded twice would give two paths, and the asserts
                ' after reload would fail.
                Dim Pfad = Function(ID As String) String.Join("|", Fenster.TVS_Categories.Nodes.Find(ID, True).Select(Function(n) n.FullPath))
                Assert.True(Fenster.Visible)
                ' Each node text is "(id) description", and FullPath joins the levels with "\".
                Assert.Equal("(1) Root\(3) Deutsch\(901) Werkzeug\(902) Sägen", Pfad("902"))

                ' eine neue Kategorie erscheint nach "neu laden", der Baum nur einmal
                ShopSQL("insert into s_categories (id,parent,description,added,changed) values (903,901,'Zangen',now(),now());")
                Fenster.cmdReload.PerformClick()
                Assert.Equal("(1) Root\(3) Deutsch\(901) Werkzeug\(903) Zangen", Pfad("903"))
                ' 901 is still found once after the reload, so the old nodes were replaced, not
                ' added to.
                Assert.Equal("(1) Root\(3) Deutsch\(901) Werkzeug", Pfad("901"))
                Seite.Close()
                ' Closing the settings page must also close the category window it opened.
                Assert.False(FormIsLoaded("frmEinstLief_s_categories"))
            End Using
        Finally
            ' The test rows 901 to 903 are removed even if an assert fails.
            ShopSQL("delete from s_categories where id in (901,902,903);")
        End Try
    End Sub

    <Fact>
    Public Sub Wasserzeichentext_liegt_nur_im_Textbereich_und_die_Seite_zeigt_ihn_wie_der_Abgleich()
        LieferantAnlegen("WASSER8", "W8")
        Dim Schrift As New Font("Arial", 20, FontStyle.Bold)
        Using Seite As New FrmEinstLiefWasserzeichen
            Seite.Show()
            ' wie nach der Wahl im Schriftdialog
            Seite.txtWatermark_Text_Font.Text = Font2String(Schrift)
            Seite.txtWatermark_Text_Fontcolor.Text = CStr(Color.Red.ToArgb)
            Seite.txtWatermark_Text_Position.Text = "1"
            Seite.ComboWatermark_Text_Transparency.Text = "100%"
            Seite.txtWatermark_Text.Text = "MUSTER"
            Seite.chkWatermark_use_Text.Checked = True
            Seite.Close()
        End Using
        ' The stored font string has the form "<name>; 20pt; style=Bold", and only the name part
        ' is left open.
        Assert.Matches("^.+; 20pt; style=Bold$", CStr(FBGetProgrammParameter("WATERMARK_TEXT_FONT", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle)))

        ' Die Vorschau der wieder geöffneten Seite ...
        Dim Vorschau As Bitmap
        Using Seite As New FrmEinstLiefWasserzeichen
            Seite.Show()
            Seite.PBOriginal.Image = New Bitmap(300, 120)
            Seite.cmdVorschauAktualisieren.PerformClick()
            ' The picture is copied so it stays usable after Close disposes the page.
            Vorschau = New Bitmap(Seite.PBBild.Image)
            Seite.Close()
        End Using
        ' ... und das Bild, wie der Abgleich die Einstellungen lädt und anwendet
        Wasserzeichen_Initialisieren()
        Wasserzeichen.Originalbild = New Bitmap(300, 120)
        Dim Ergebnis As Bitmap = WasserzeichenEinbinden()

        Dim Textbereich As SizeF
        Using g As Graphics = Graphics.FromImage(Ergebnis)
            Textbereich = g.MeasureString("MUSTER", Schrift)
        End Using
        Dim Geaendert As Integer = 0, Rot As Integer = 0
        For x = 0 To 299
            For y = 0 To 119
                Dim Punkt As Color = Ergebnis.GetPixel(x, y)
                Assert.Equal(Punkt, Vorschau.GetPixel(x, y))
                ' A new Bitmap starts fully transparent (ARGB 0), so only pixels the watermark
                ' touched are checked further.
                If Punkt.ToArgb = 0 Then Continue For
                Geaendert += 1
                If Punkt.R > 200 AndAlso Punkt.G < 60 AndAlso Punkt.B < 60 Then Rot += 1
                ' With position "1", every drawn pixel must fall inside the measured text box,
                ' starting at 5,15.
                Assert.InRange(x, 5, 5 + Textbereich.Width)
                Assert.InRange(y, 15, 15 + Textbereich.Height)
            Next
        Next
        ' More than 100 strongly red pixels and fewer changed pixels than the box area mean real
        ' glyphs were drawn, not a filled rectangle.
        Assert.True(Rot > 100 AndAlso Geaendert < Textbereich.Width * Textbereich.Height, Rot & " / " & Geaendert)
    End Sub

    <Fact>
    Public Sub Bildupload_nimmt_nur_jpg_png_und_gif()
        LieferantAnlegen("BILDTYP8", "T8")
        Dim Datei As String = Path.Combine(Ordner, "Kugel.bmp")
        Using Bild As New Bitmap(20, 10)
            Bild.Save(Datei, Imaging.ImageFormat.Bmp)
        End Using
        Dim Ergebnis As MediaUploadStruct = MedienUploadImage(New MediaUploadStruct With {.Bilddateiname = Datei, .Bildname = "Kugel.bmp", .Bildnummer = 1})
        ' A BMP upload is refused: MediaID stays 0 and no FTP file name is set.
        Assert.Equal(0L, Ergebnis.MediaID)
        Assert.Equal("", Ergebnis.FTPDateinameMitPfadundEndung)
    End Sub

End Class
