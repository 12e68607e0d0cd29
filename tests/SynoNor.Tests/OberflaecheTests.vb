Imports System.Reflection
Imports PureComponents.EntrySet.Lists

''' <summary>
''' Oberfläche: die Formularfelder der Einstellungsseiten, das Einbetten der Seiten in die beiden
''' Einstellungsfenster (Jobs 8 und 33) und das Raster der Feldliste.
''' </summary>
Public Class OberflaecheTests

    ''' <summary>
    ''' xunit builds a new instance of the class for each test, so Einrichten runs before every fact
    ''' here.
    ''' </summary>
    Public Sub New()
        Einrichten()
    End Sub

    ''' <summary>
    ''' Creates the form, shows it and pumps the message queue once, so its Load handler and pending
    ''' layout have run before the test reads or fills a field; the caller closes or disposes it.
    ''' </summary>
    Private Shared Function Zeigen(Of T As {Form, New})() As T
        Dim f As New T
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Klickt jeden Knopf zweimal: die Seite wird eingebettet, der zweite Klick behält sie.</summary>
    Private Shared Sub SeitenDurchklicken(Fenster As Form, Seiten As Dictionary(Of Control, Type))
        ' Each page type must differ from the page shown before it, including the window's start
        ' page for the first pair. A second click keeps the page, so two equal pages in a row
        ' would fail the IsDisposed check on the previous one.
        For Each kv In Seiten
            ' Captured before the click so the check below can prove that switching disposed the
            ' page left behind.
            Dim Vorige As Form = Einstform
            CType(kv.Key, Button).PerformClick()
            ' Lets pending window messages run before the new page's state is checked.
            Application.DoEvents()
            Assert.IsType(kv.Value, Einstform)
            Assert.Same(Fenster, Einstform.MdiParent)
            Assert.True(Einstform.Visible)
            Assert.Equal(DockStyle.Fill, Einstform.Dock)
            Assert.True(Vorige.IsDisposed, Vorige.Name & " bleibt offen")
            Dim Seite As Form = Einstform
            CType(kv.Key, Button).PerformClick()
            Assert.Same(Seite, Einstform)
            ' After the repeated click exactly one MDI child remains, so no second copy of the
            ' kept page was created.
            Assert.Single(Fenster.MdiChildren)
        Next
    End Sub

    <Fact>
    Public Sub Programmeinstellungen_betten_die_Seite_jedes_Knopfes_ein()
        ShopEinrichten()
        Dim Fenster = Zeigen(Of FrmEinstAllgemein)()
        ' Opening the window embeds this page first, so the list below starts with another page
        ' and ends with cmdMySQL to return to it.
        Assert.IsType(Of FrmEinstAllgMySQL)(Einstform)
        SeitenDurchklicken(Fenster, New Dictionary(Of Control, Type) From {
            {Fenster.cmdFTP, GetType(FrmEinstAllgFTP)}, {Fenster.cmdBenutzer, GetType(FrmEinstAllgBenutzer)},
            {Fenster.cmdMail, GetType(FrmEinstAllgMail)}, {Fenster.cmdNorsaRel, GetType(FrmEinstAllgNorsaRel)},
            {Fenster.cmdLieferanten, GetType(FrmEinstAllgLief)}, {Fenster.cmdPrüfungen, GetType(FrmEinstReorgWartung)},
            {Fenster.cmdMYSQLDBView, GetType(FrmEinstReorgMySql)}, {Fenster.cmdMySQLSpeedtest, GetType(FrmEinstReorgMySQLSpeedtest)},
            {Fenster.cmdMySQL, GetType(FrmEinstAllgMySQL)}})
        ' Zeigen leaves the window open, so the test disposes it.
        Fenster.Dispose()
    End Sub

    <Fact>
    Public Sub Lieferanteneinstellungen_betten_ihre_Seiten_ein_und_halten_Kennung_und_Kuerzel_verborgen()
        ShopEinrichten()
        AktuellerLieferantID = LieferantAnlegen("OBERSEITEN", "OS")
        AktuellerLieferantKuerzel = "OS"
        Dim Fenster = Zeigen(Of FrmEinstLieferanten)()
        ' The start page here is the general page, so cmdAllgemein comes last in the list.
        Assert.IsType(Of FrmEinstLiefAllgemein)(Einstform)
        SeitenDurchklicken(Fenster, New Dictionary(Of Control, Type) From {
            {Fenster.cmdDownload, GetType(FrmEinstLiefDownload)}, {Fenster.cmdPreise, GetType(FrmEinstLiefPreise)},
            {Fenster.cmdFeldliste, GetType(FrmEinstLiefFelder)}, {Fenster.cmdBilder, GetType(FrmEinstLiefBilder)},
            {Fenster.cmdDokumente, GetType(FrmEinstLiefDokumente)}, {Fenster.cmdZubehoer, GetType(FrmEinstLiefZubehoer)},
            {Fenster.cmdWasserzeichen, GetType(FrmEinstLiefWasserzeichen)}, {Fenster.cmdKategorien, GetType(FrmEinstLiefKategorien)},
            {Fenster.cmdAllgemein, GetType(FrmEinstLiefAllgemein)}})
        ' Die Kennung steht in einer auf 0 verkleinerten Beschriftung; sie bleibt es, wenn das Fenster wächst.
        Fenster.Width += 300
        ' Lets the resize layout run before the label sizes are read.
        Application.DoEvents()
        Assert.Equal(AktuellerLieferantID.ToString, Fenster.lblLiefID.Text)
        ' The label stays 0×0 even after the window grew by 300 pixels, while its Text still holds
        ' the ID.
        Assert.Equal(Size.Empty, Fenster.lblLiefID.Size)
        Assert.Equal(Size.Empty, Fenster.lblLiefKuerzel.Size)
        Fenster.Dispose()
    End Sub

    <Fact>
    Public Sub Feldliste_speichert_ihre_Felder_unter_den_Namen_die_der_Abgleich_liest()
        LieferantAnlegen("OBERFELDER", "OF")
        ' Every field is filled and the page is then closed, because closing writes the values.
        ' All reads below go to the database, not to the page.
        Dim Seite = Zeigen(Of FrmEinstLiefFelder)()
        Seite.txtArtikUebernehmen.Text = "Nullsafe(Bestand) > 0"
        Seite.txtLokaldateiFelder.Text = "/tmp/artikel.csv"
        Seite.txtLOKALDATEIFelderTRENNER.Text = ";"
        Seite.ComboLokaldateiFelderTyp.Text = "CSV"
        Seite.chkLokaldateiFelderHasHeader.Checked = True
        Seite.ComboLOKALDATEIFelderVAR.Text = "Var 2"
        Seite.Close()

        ' The filter expression is stored as the string value of parameter ARTIKUEBERNEHMEN in the
        ' supplier table connection.
        Assert.Equal("Nullsafe(Bestand) > 0", FBGetOneStringValue("Select Stringvalue from Liefparameter where liefparameter.paraname='ARTIKUEBERNEHMEN';", "", FB_CON_LieferantTabelle))
        ' Reads back the source-file settings kept under "Felder": the separator comes back as a
        ' Char, and the combo text "Var 2" maps to VARIANTE2.
        Dim Quelle = GetQuelldateiCSVIWerte("Felder")
        Assert.Equal("/tmp/artikel.csv", Quelle.Quelldateiname)
        Assert.Equal(";"c, Quelle.TRENNER)
        Assert.Equal("CSV", Quelle.Dateityp)
        Assert.True(Quelle.HasHeader)
        Assert.Equal(CSVImportVariante.VARIANTE2, Quelle.ImportVariante)
        ' Felder mit Tag "indirekt" gehören zur Zeile des Rasters, nicht zu den Parametern.
        Assert.Equal(0, FBGetRecordcount("LIEFPARAMETER", "where PARANAME in ('FELDZUWEISUNG','FELDNOUPDATE','INAKTIV','HILFE')", FB_CON_LieferantTabelle))

        ' A fresh page has to load every value from the stored parameters, because the first page
        ' is already closed.
        Dim Neu = Zeigen(Of FrmEinstLiefFelder)()
        Assert.Equal("Nullsafe(Bestand) > 0", Neu.txtArtikUebernehmen.Text)
        Assert.Equal("/tmp/artikel.csv", Neu.txtLokaldateiFelder.Text)
        Assert.True(Neu.chkLokaldateiFelderHasHeader.Checked)
        Assert.Equal("Var 2", Neu.ComboLOKALDATEIFelderVAR.Text)
        Neu.Close()
    End Sub

    <Fact>
    Public Sub Zahlenfeld_behaelt_seine_Vorgabe_solange_kein_Wert_gespeichert_ist()
        ' 0 steht für "nie gespeichert"; der Abgleich nimmt dann 100, wie die Vorgabe des Feldes.
        FBSetProgrammParameter("ShopcacheLeerenAlleX", FBProgramParameterType.DOUBLE, 0, "APPPARAMETER", Nothing)
        Dim Seite = Zeigen(Of FrmEinstAllgNorsaRel)()
        Assert.Equal(100D, Seite.NudShopcacheLeerenAlleX.Value)
        Seite.Close()
        Assert.Equal(100.0, CDbl(FBGetProgrammParameter("ShopcacheLeerenAlleX", FBProgramParameterType.DOUBLE, "APPPARAMETER", Nothing)))
    End Sub

    ' ---------- das Raster, wie die Feldliste es nutzt ----------

    Private Shared Sub Eingabe(Raster As LightGrid, Methode As String, Argument As EventArgs)
        ' Takes the first DataGridView inside the LightGrid and calls a non-public instance method
        ' on it by reflection. The overload is picked by the argument's runtime type, so the grid
        ' handles the input as real input without focus or a real pointer. With no matching
        ' overload, GetMethod returns Nothing and Invoke throws.
        Dim dgv As DataGridView = Raster.Controls.OfType(Of DataGridView).First
        GetType(DataGridView).GetMethod(Methode, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {Argument.GetType}, Nothing).Invoke(dgv, {Argument})
    End Sub

    Private Shared Sub Klicken(Raster As LightGrid, Anzeigezeile As Integer, Spalte As Integer)
        Dim dgv As DataGridView = Raster.Controls.OfType(Of DataGridView).First
        ' Anzeigezeile is a display row index. For example, (1, 0) means the second shown row,
        ' first column. Pressing 3 pixels inside the cell's top-left corner hits the cell itself,
        ' not its border.
        Dim r As Rectangle = dgv.GetCellDisplayRectangle(Spalte, Anzeigezeile, False)
        Eingabe(Raster, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, r.X + 3, r.Y + 3, 0))
        Eingabe(Raster, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, r.X + 3, r.Y + 3, 0))
    End Sub

    <Fact>
    Public Sub Feldliste_zeigt_die_Zeilen_des_Rasters_und_behaelt_ihr_Spaltenlayout()
        LieferantAnlegen("OBERRASTER", "OR")
        Dim Seite = Zeigen(Of FrmEinstLiefFelder)()
        Dim Raster As LightGrid = Seite.DGVFelder
        ' The grid's rows are compared with this table row by row. Before any sorting, Rows(i)
        ' matches Tabelle.Rows(i).
        Dim Tabelle As DataTable = FBDataset.Tables("FELDZUWEISUNGEN")
        Dim Sp As New Dictionary(Of String, Integer)
        ' Maps the upper-cased header text to the column index, so cells are found by name
        ' whatever layout is applied later.
        For j = 0 To Raster.Columns.Count - 1
            Sp(Raster.Columns(j).Text.ToUpper) = j
        Next
        ' At least four rows are required because the checks below use the display positions 0 to
        ' 2.
        Assert.True(Tabelle.Rows.Count > 3)
        Assert.Equal(Tabelle.Rows.Count, Raster.Rows.Count)
        For i = 0 To Tabelle.Rows.Count - 1
            Assert.Equal(Tabelle.Rows(i)("FELDNAME").ToString, Raster.Rows(i).Cells(Sp("FELDNAME")).Text)
            Assert.Equal(Tabelle.Rows(i)("ID").ToString, Raster.Rows(i).Cells(Sp("ID")).Text)
        Next
        ' Die Auswahl der ersten Zeile durch das Programm meldet kein Ereignis: die Statuszeile bleibt.
        Assert.Equal("Feldzuweisung", Raster.StatusRowText)

        ' Absteigend nach Feldname, Feldtyp vorn und breiter: DrawedRows folgt der Anzeige, Rows der Tabelle.
        LightGrid_LoadColumnLayoutOrder(Raster, "Text:Feldtyp@@@Width:123@@@Visible:True" & vbNewLine & "Text:Feldname@@@Width:150@@@IsSorted:True@@@LastSortState:Descending@@@Visible:True")
        ' Select with sort "FELDNAME DESC" gives the expected display order without moving the
        ' table rows themselves.
        Dim Anzeige = Tabelle.Select("", "FELDNAME DESC")
        For k = 0 To 2
            ' DrawedRows(k).Index points back into the unsorted table, so display position k must
            ' map to the k-th row of the sorted copy.
            Assert.Same(Anzeige(k), Tabelle.Rows(Raster.DrawedRows(k).Index))
        Next

        ' Klick auf die zweite angezeigte Zeile, Pfeil nach unten, eine Raste Mausrad nach oben: die Seite zeigt jeweils diese Zeile.
        Klicken(Raster, 1, 0)
        Assert.Equal(Anzeige(1)("FELDNAME").ToString, Seite.lblFeldname.Text)
        Assert.Equal(Anzeige(1)("ID").ToString, Seite.lblID.Text)
        Eingabe(Raster, "ProcessDataGridViewKey", New KeyEventArgs(Keys.Down))
        Assert.Equal(Anzeige(2)("FELDNAME").ToString, Seite.lblFeldname.Text)
        Assert.StartsWith(Anzeige(2)("FELDNAME").ToString & " : ", Raster.StatusRowText)
        Dim dgv As DataGridView = Raster.Controls.OfType(Of DataGridView).First
        ' 0x20A is WM_MOUSEWHEEL. The high word of wParam carries the delta: 120 << 16 = 7864320
        ' is one notch upward. It moves the selection from display row 2 back to row 1.
        Dim Rad As Message = Message.Create(dgv.Handle, &H20A, New IntPtr(120 << 16), IntPtr.Zero)
        ' WndProc takes its Message ByRef, so the reflection lookup needs the by-ref type to find
        ' the overload.
        GetType(DataGridView).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {GetType(Message).MakeByRefType}, Nothing).Invoke(dgv, {Rad})
        Assert.Equal(Anzeige(1)("FELDNAME").ToString, Seite.lblFeldname.Text)
        Assert.Same(Anzeige(1), Tabelle.Rows(Raster.CurrentRow.Index))

        ' Das Layout wird beim Schließen gespeichert und in der nächsten Seite wieder angewandt.
        Seite.Close()
        Dim Layout As String = CStr(FBGetProgrammParameter("LAYOUT_ARTIKEL", FBProgramParameterType.STRING, "APPPARAMETER", Nothing))
        ' The saved text adds IsSorted:False to Feldtyp and writes the properties in the order
        ' Width, Visible, IsSorted, LastSortState, so it is not a verbatim copy of the applied
        ' string.
        Assert.StartsWith("Text:Feldtyp@@@Width:123@@@Visible:True@@@IsSorted:False", Layout)
        Assert.Contains("Text:Feldname@@@Width:150@@@Visible:True@@@IsSorted:True@@@LastSortState:Descending", Layout)
        Assert.Contains("Text:ID@@@Width:", Layout)
        Dim Neu = Zeigen(Of FrmEinstLiefFelder)()
        ' The new page's grid saves exactly the stored text again, which shows the layout was
        ' applied on opening.
        Assert.Equal(Layout, LightGrid_SaveColumnLayoutOrder(Neu.DGVFelder))
        ' Die erste angezeigte Zeile ist die aktuelle und die, deren Werte die Seite zeigt.
        Assert.Equal(Anzeige(0)("ID").ToString, Neu.DGVFelder.Rows(Neu.DGVFelder.CurrentRow.Index).Cells(Sp("ID")).Text)
        Assert.Equal(Anzeige(0)("ID").ToString, Neu.lblID.Text)
        Neu.Close()
    End Sub

End Class
