''' <summary>
''' Programmeinstellungen: Mail (Job 16), Seite SynoNor (17), Benutzer (18), Lieferanten (19, 19a).
''' Die Seiten laufen wie im Programm; ihre Meldungen beantwortet Dialoge().
''' </summary>
Public Class EinstellungenTests

    ''' <summary>
    ''' xUnit builds a new instance of the class for every test method, so Einrichten runs before
    ''' each test. Einrichten also returns a folder path, and later calls use that path to place
    ''' files.
    ''' </summary>
    Public Sub New()
        Einrichten()
    End Sub

    ''' <summary>
    ''' The two Parameter overloads differ only in the value argument. Both always address the
    ''' APPPARAMETER table and pass Nothing as the connection, unlike the supplier calls further
    ''' down, which pass FB_CON_LieferantTabelle and LIEFPARAMETER.
    ''' </summary>
    Private Sub Parameter(Name As String, Typ As FBProgramParameterType, Wert As Object)
        FBSetProgrammParameter(Name, Typ, Wert, "APPPARAMETER", Nothing)
    End Sub

    ''' <summary>
    ''' Returns Object, so callers convert the result with CInt or CBool before comparing.
    ''' </summary>
    Private Function Parameter(Name As String, Typ As FBProgramParameterType) As Object
        Return FBGetProgrammParameter(Name, Typ, "APPPARAMETER", Nothing)
    End Function

    ' ---- Job 16: Mail ----

    <Fact>
    Public Sub Testmail_der_Mail_Seite_kommt_mit_Betreff_beim_Empfaenger_an()
        Dim Port As Integer = SMTPSenke.Starten()
        Using Seite As New FrmEinstAllgMail
            ' Show creates the controls. PerformClick only raises Click on a button that can be
            ' selected, meaning visible and enabled.
            Seite.Show()
            Seite.TxtSMTPServer.Text = "127.0.0.1"
            Seite.TxtSMTPPort.Text = CStr(Port)
            Seite.TxtSMTPEmpfaenger.Text = "testmail@example.org"
            Seite.TxtSMTPAbsender.Text = "synonor@example.org"
            Seite.chkEmailNotice_Hard_Error.Checked = True
            Seite.CmdMailTest.PerformClick()
            ' The light green background is the page's success signal. The failure case below
            ' shows light pink instead.
            Assert.Equal(Color.LightGreen, Seite.lblSMTPVerbindungMeldung.BackColor)
        End Using
        ' Assert.Single fails on zero mails as well as on duplicates, so exactly one send is
        ' required.
        Dim Mail = Assert.Single(SMTPSenke.Mails("testmail@example.org"))
        Assert.Equal("Testnachricht von NorsaRel für Shopware", Mail.Betreff)
        Assert.Equal("synonor@example.org", Mail.Absender)
        ' Die Felder stehen unter den Namen, die die Fehlermail liest.
        Assert.Equal(Port, SMTPProtokollParameter.SMTPPort)
        Assert.True(SMTPProtokollParameter.EmailNotice_Hard_Error)
        Assert.Equal("testmail@example.org", Parameter("SMTPEmpfaenger", FBProgramParameterType.STRING))
        ' The setting persists in the database, so it is switched back to False for the tests that
        ' read it later.
        Parameter("EmailNotice_Hard_Error", FBProgramParameterType.BOOLEAN, False)
    End Sub

    <Fact>
    Public Sub Mail_Seite_meldet_fehlende_Angaben_und_einen_unerreichbaren_Server()
        ' Each click exposes the next missing input. The assertions therefore follow the order in
        ' which the page checks server, recipient, empty port, non-numeric port and finally the
        ' connection.
        Using Seite As New FrmEinstAllgMail
            Seite.Show()
            Seite.TxtSMTPServer.Text = ""
            Seite.TxtSMTPEmpfaenger.Text = ""
            Seite.CmdMailTest.PerformClick()
            Assert.Equal("Kein SMTP Server angegeben.", Seite.lblSMTPVerbindungMeldung.Text)
            Seite.TxtSMTPServer.Text = "127.0.0.1"
            Seite.CmdMailTest.PerformClick()
            Assert.Equal("Kein Mailempfänger angegeben.", Seite.lblSMTPVerbindungMeldung.Text)
            Seite.TxtSMTPEmpfaenger.Text = "niemand@example.org"
            Seite.TxtSMTPPort.Text = ""
            Seite.CmdMailTest.PerformClick()
            Assert.StartsWith("Kein SMTP Port angegeben.", Seite.lblSMTPVerbindungMeldung.Text)
            ' "25a" is present but does not parse as a port number, which gives the "Ungültiger"
            ' message instead of "Kein".
            Seite.TxtSMTPPort.Text = "25a"
            Seite.TxtSMTPAbsender.Text = "synonor@example.org"
            Seite.CmdMailTest.PerformClick()
            Assert.StartsWith("Ungültiger SMTP Port angegeben.", Seite.lblSMTPVerbindungMeldung.Text)
            ' FreierPort gives a port with no listener, so the connection attempt fails, the label
            ' starts with "FEHLER" and turns pink.
            Seite.TxtSMTPPort.Text = CStr(FreierPort())
            Seite.CmdMailTest.PerformClick()
            Assert.StartsWith("FEHLER", Seite.lblSMTPVerbindungMeldung.Text)
            Assert.Equal(Color.LightPink, Seite.lblSMTPVerbindungMeldung.BackColor)
        End Using
    End Sub

    <Fact>
    Public Sub Ausnahmefehler_beendet_das_Programm_und_wird_nur_mit_gesetzter_Einstellung_gemailt()
        ' Als eigener Prozess (Programmlauf), denn der Handler der Anwendung endet mit End.
        For Each p In New Dictionary(Of String, Object) From {{"SLAUTOLOGON", 1}, {"SLCheckforUpdates", 0}, {"EmailNotice_Hard_Error", 0},
                {"frmHauptform_left", 0}, {"frmHauptform_top", 0}, {"frmHauptform_width", 400}, {"frmHauptform_height", 200}}
            ' Keys beginning with "frm" are window geometry and go into INTVALUE. All other keys
            ' are flags in BOOLVALUE. The main window is placed at a fixed position and size
            ' before the start, because the clicks below use fixed coordinates.
            Programmlauf.Einstellung(p.Key, If(p.Key.StartsWith("frm"), "INTVALUE", "BOOLVALUE"), p.Value)
        Next
        ' The sink is started once here and its port is stored as a string like the other SMTP
        ' settings. Both program runs below send to this same mailbox.
        For Each p In New Dictionary(Of String, String) From {{"SMTPServer", "127.0.0.1"}, {"SMTPPort", CStr(SMTPSenke.Starten())},
                {"SMTPEmpfaenger", "fehlermail@example.org"}, {"SMTPAbsender", "synonor@example.org"}}
            Programmlauf.Einstellung(p.Key, "STRINGVALUE", p.Value)
        Next
        ' Mailen is 0 in the first run and 1 in the second, and the mailbox is never emptied
        ' between them. After run one the count must be 0 (mail disabled), and after run two it
        ' must be 1 (mail enabled).
        For Each Mailen In {0, 1}
            Programmlauf.Einstellung("EmailNotice_Hard_Error", "BOOLVALUE", Mailen)
            Using Programm As Process = Programmlauf.Starten("de_DE.UTF-8")
                ' "?" › "Lizenz", dort der Preislink: sein Process.Start (ohne Try) scheitert unter Mono.
                Programmlauf.Klicken("SynoNor für Shopware Shops", 356, 15)
                Programmlauf.Klicken("SynoNor für Shopware Shops", 405, 171)
                Programmlauf.Klicken("Lizenzübersicht", 752, 484)
                ' The error window is closed. The program must then end on its own within 30
                ' seconds, otherwise the assertion fails.
                Programmlauf.Schliessen("FEHLER")
                Assert.True(Programm.WaitForExit(30000))
            End Using
            Assert.Equal(Mailen, SMTPSenke.Mails("fehlermail@example.org").Count)
        Next
        ' Across both runs exactly one mail arrived. Its text must name the handler in which the
        ' exception was raised.
        Assert.Contains("LinkLblPreise_LinkClicked", SMTPSenke.Mails("fehlermail@example.org").Single.Text)
    End Sub

    ' ---- Job 17: Seite SynoNor ----

    <Fact>
    Public Sub Programmoptionen_werden_unter_den_Namen_der_Leser_gespeichert()
        Dim Bild As String = Path.Combine(Einrichten(), "Hintergrund.jpg")
        Using b As New Bitmap(40, 20)
            b.Save(Bild, Imaging.ImageFormat.Jpeg)
        End Using
        Dim Texte As List(Of String)
        Using Seite As New FrmEinstAllgNorsaRel
            Seite.Show()
            Seite.chkSLAutologon.Checked = True
            Seite.txtSLHintergrundbild.Text = Bild
            Seite.NudShopcacheLeerenAlleX.Value = 70
            ' PerformClick on the radio button selects it, just as a user click would.
            Seite.RadDBZugriffFBServer.PerformClick()
            Seite.chkMaxDebug.Checked = True
            ' Checking MaxDebug already sets the logging level to 10 in the shared variable,
            ' before the page is closed.
            Assert.Equal(10, Protokoll_Protokollierstufe)
            ' Dialoge runs the action and returns the texts of the message boxes it answered, in
            ' order.
            Texte = Dialoge(Sub() Seite.cmdVorschaufensterposition.PerformClick())
            ' The stored values are checked only after the page has been closed.
            Seite.Close()
        End Using
        Assert.Equal({"Die Position für das Vorschaufenster wurde zurückgesetzt."}, Texte)
        ' The reset button writes a width of 200 for the preview window.
        Assert.Equal(200, CInt(Parameter("frmVorschau_width", FBProgramParameterType.INTEGER)))
        Assert.True(CBool(Parameter("SLAUTOLOGON", FBProgramParameterType.BOOLEAN)))
        Assert.True(CBool(Parameter("MAXDEBUG", FBProgramParameterType.BOOLEAN)))
        ' ShopcacheLeerenAlleX is read as DOUBLE. CInt turns the stored 70 back into the integer
        ' that was entered.
        Assert.Equal(70, CInt(Parameter("ShopcacheLeerenAlleX", FBProgramParameterType.DOUBLE)))
        Assert.Equal("FBSERVER", Parameter("DBZUGRIFFSART", FBProgramParameterType.STRING))
        ' A fresh main form reads SLHINTERGRUNDBILD while loading the background, so this checks
        ' what the page stored.
        Using Haupt As New FrmHauptform
            Haupt.Hintergrundbild_laden()
            Assert.Equal(New Size(40, 20), Haupt.BackgroundImage.Size)
        End Using
        ' All options changed by this test are put back, so that later tests start from the
        ' defaults.
        For Each n As String In {"SLAUTOLOGON", "MAXDEBUG"}
            Parameter(n, FBProgramParameterType.BOOLEAN, False)
        Next
        Parameter("SLHINTERGRUNDBILD", FBProgramParameterType.STRING, "<STANDARD>")
        Parameter("DBZUGRIFFSART", FBProgramParameterType.STRING, "")
        Protokoll_Protokollierstufe = 0
    End Sub

    ' ---- Job 18: Benutzer ----

    <Fact>
    Public Sub Neuer_Anmeldename_und_neues_Kennwort_gelten_bei_der_naechsten_Anmeldung()
        ' Starts with no login name and the password "alt".
        Parameter("SLANMELDENAME", FBProgramParameterType.STRING, "")
        Parameter("SLKENNWORT", FBProgramParameterType.PASSWORD, "alt")
        Using Seite As New FrmEinstAllgBenutzer
            Seite.Show()
            ' The change button first asks a question, and Yes is needed to unlock the name field.
            Dialoge(Sub() Seite.cmdAnmeldenameChange.PerformClick(), DialogResult.Yes)
            Seite.txtSLAnmeldename.Text = "Chefin"
            Seite.cmdAnmeldenameSave.PerformClick()
            Seite.cmdPassWordChange.PerformClick()
            Seite.txtPasswordOld.Text = "alt"
            Seite.txtPasswordNew1.Text = "neu"
            Seite.txtPasswordNew2.Text = "neu"
            ' An empty list means no message box appeared, which is how a successful save shows.
            Assert.Empty(Dialoge(Sub() Seite.cmdPasswordSave.PerformClick()))
        End Using
        Using Anmeldung As New FrmLogin
            ' "chefin" is accepted even though "Chefin" was saved, so the name comparison ignores
            ' case. The old password is no longer accepted.
            Assert.True(Anmeldung.AnmeldungGueltig("chefin", "neu"))
            Assert.False(Anmeldung.AnmeldungGueltig("Chefin", "alt"))
        End Using
        ' Both login values are emptied again so that other tests do not face a login.
        Parameter("SLANMELDENAME", FBProgramParameterType.STRING, "")
        Parameter("SLKENNWORT", FBProgramParameterType.PASSWORD, "")
    End Sub

    <Fact>
    Public Sub Kennwort_bleibt_bei_falschem_alten_oder_ungleichen_neuen_Kennwort()
        ' The password is set first so that "alt" is the correct old password.
        Parameter("SLKENNWORT", FBProgramParameterType.PASSWORD, "alt")
        Using Seite As New FrmEinstAllgBenutzer
            Seite.Show()
            Seite.cmdPassWordChange.PerformClick()
            Seite.txtPasswordOld.Text = "falsch"
            Seite.txtPasswordNew1.Text = "neu"
            Seite.txtPasswordNew2.Text = "neu"
            ' The wrong old password is reported first, while the two new fields still match.
            Assert.Equal({"Das alte Kennwort stimmt nicht!"}, Dialoge(Sub() Seite.cmdPasswordSave.PerformClick()))
            Seite.txtPasswordOld.Text = "alt"
            Seite.txtPasswordNew2.Text = "neu2"
            ' With the old password now correct, the mismatch between "neu" and "neu2" is
            ' reported.
            Assert.Equal({"Das neue Kennwort wurde nicht in beiden Feldern gleich eingegeben."}, Dialoge(Sub() Seite.cmdPasswordSave.PerformClick()))
            ' After both refusals the save button is still visible, so the page stays in edit
            ' mode.
            Assert.True(Seite.cmdPasswordSave.Visible)
        End Using
        ' Neither failed attempt changed the stored password.
        Assert.Equal("alt", Parameter("SLKENNWORT", FBProgramParameterType.PASSWORD))
        Parameter("SLKENNWORT", FBProgramParameterType.PASSWORD, "")
    End Sub

    ' ---- Job 19: Lieferanten ----

    Private Function LieferantZeile(Name As String) As DataRow
        ' The name is spliced directly into the where clause and the result goes into table
        ' "LiefTest" of FBDataset. FirstOrDefault returns Nothing when no supplier has that name,
        ' which is what Assert.Null relies on.
        FBFillDataset("Lieferanten", FBDataAdapter_Lieferanten, "where LIEFNAME='" & Name & "'", "", "LiefTest", Nothing, Nothing)
        Return FBDataset.Tables("LiefTest").Rows.Cast(Of DataRow).FirstOrDefault
    End Function

    Private Sub Auswaehlen(Seite As FrmEinstAllgLief, Name As String)
        ' First throws if the grid has no row with that name, so a missing supplier fails here.
        Dim Zeile = Seite.DGVLieferanten.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("LIEFNAME").Value) = Name)
        ' Moving CurrentCell selects the row, and the page responds by filling its detail fields.
        ' The assertion confirms that the fields were updated.
        Seite.DGVLieferanten.CurrentCell = Zeile.Cells("LIEFNAME")
        Assert.Equal(Name, Seite.txtLiefName.Text)
    End Sub

    <Fact>
    Public Sub Neue_Lieferanten_bekommen_eigene_Datenbank_und_eindeutiges_Kuerzel_und_stehen_nach_dem_Schliessen_im_Menue()
        Dim Datenbankordner As String = Path.Combine(Einrichten(), "DATENBANK")
        Dim Einstellungen As New FrmEinstAllgemein
        Einstellungen.Show()
        Einstellungen.cmdLieferanten.PerformClick()
        Dim Seite As FrmEinstAllgLief = CType(Einstform, FrmEinstAllgLief)
        ' The input box is answered with the name. "Zwei g" ends up stored as "ZWEIG" and "zwerg"
        ' as "ZWERG".
        Dialoge(Sub() Seite.cmdNeu.PerformClick(), "Zwei g", DialogResult.OK)
        Dialoge(Sub() Seite.cmdNeu.PerformClick(), "zwerg", DialogResult.OK)
        Dim Zweig = LieferantZeile("ZWEIG"), Zwerg = LieferantZeile("ZWERG")
        ' Both names start with "ZW". The first supplier gets "ZW", and the second gets "ZW0"
        ' because "ZW" is already taken.
        Assert.Equal("ZW", Zweig("LIEFKUERZEL"))
        Assert.Equal("ZW0", Zwerg("LIEFKUERZEL"))
        ' Each new supplier gets alias SL plus its name and its own copied database file
        ' <NAME>.FDB in the DATENBANK folder.
        Assert.Equal("SLZWERG", Zwerg("DBALIAS"))
        Assert.True(File.Exists(Path.Combine(Datenbankordner, "ZWERG.FDB")))
        ' With two suppliers the page switches itself to "many suppliers" mode.
        Assert.True(Seite.RadLieferantenanzahl_Viele.Checked)

        ' DB Test öffnet die kopierte Datenbank und protokolliert ihre LIEFPARAMETER.
        Auswaehlen(Seite, "ZWERG")
        ' The supplier's own database is opened by its ID, and a parameter is written there so the
        ' DB test has something to log.
        Assert.True(FBLieferantTabelleOeffnen(CInt(Zwerg("ID"))))
        FBSetProgrammParameter("Zwergenparameter", FBProgramParameterType.STRING, "klein", "LIEFPARAMETER", FB_CON_LieferantTabelle)
        Dialoge(Sub() Seite.cmdDBTest.PerformClick())
        Assert.Equal("Die Datenbank konnte problemlos geöffnet werden.", Seite.lblDBTest.Text)
        ' The log shows the parameter name in upper case, followed by two spaces, a dash, two
        ' spaces and the value.
        Assert.Contains("ZWERGENPARAMETER  -  klein", File.ReadAllText(Path.Combine(Einrichten(), "Protokoll", "Test.txt")))

        ' Löschen nimmt nur die Zeile, die Datei bleibt.
        Dialoge(Sub() Seite.cmdLoeschen.PerformClick(), DialogResult.Yes, DialogResult.OK)
        Assert.Null(LieferantZeile("ZWERG"))
        Assert.True(File.Exists(Path.Combine(Datenbankordner, "ZWERG.FDB")))

        ' Closing the settings rebuilds the supplier menu. Each entry reads "<shortcut>-<name>",
        ' for example "ZW-ZWEIG".
        Einstellungen.Close()
        Dim Menue = SynoNor.My.MyProject.Forms.FrmHauptform.ToolStripMenuItemLieferant.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Text).ToList
        Assert.Contains("ZW-ZWEIG", Menue)
        Assert.DoesNotContain("ZW0-ZWERG", Menue)
        ' FrmHauptform is the shared default instance, so it is hidden for the tests that follow.
        SynoNor.My.MyProject.Forms.FrmHauptform.Hide()
    End Sub

    <Fact>
    Public Sub Lieferantenseite_weist_vergebene_Kuerzel_doppelte_Dateien_und_Einzelbetrieb_mit_mehreren_ab()
        LieferantAnlegen("KUERZELA", "KA")
        LieferantAnlegen("KUERZELB", "KB")
        Using Seite As New FrmEinstAllgLief
            Seite.Show()
            ' The form is activated because the duplicate check below is triggered only by moving
            ' the focus away from the shortcut field.
            Seite.Activate()
            Auswaehlen(Seite, "KUERZELB")
            Dialoge(Sub() Seite.cmdKuerzel.PerformClick())
            Assert.False(Seite.txtLiefKuerzel.ReadOnly)
            ' The lower-case "ka" still collides with the stored "KA", and the field falls back to
            ' "KB".
            Seite.txtLiefKuerzel.Text = "ka"
            Dim Texte = Dialoge(Sub() Seite.txtLiefName.Focus())
            Assert.Equal({"Das Kürzel: KA ist bereits vergeben - bitte wählen Sie ein Neues aus!"}, Texte)
            Assert.Equal("KB", Seite.txtLiefKuerzel.Text)

            Texte = Dialoge(Sub() Seite.cmdNeu.PerformClick(), "KuerzelA")
            Assert.Equal(2, Texte.Count)
            Assert.Contains("Die Zieldatei ist aber schon vorhanden", Texte(1))

            ' Switching to single-supplier mode is refused because two suppliers exist, and the
            ' "many" option stays selected.
            Texte = DialogeMitWartezeit(Sub() Seite.RadLieferantenanzahl_Eine.PerformClick(), 500)
            Assert.StartsWith("Es gibt bereits mehr als einen Lieferant.", Assert.Single(Texte))
            Assert.True(Seite.RadLieferantenanzahl_Viele.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub Den_letzten_Lieferanten_kann_man_nicht_loeschen()
        ' Die anderen Tests legen ihre Lieferanten jeweils selbst an.
        FBExecuteSQLNonQuery("Delete from Lieferanten", Nothing)
        LieferantAnlegen("LETZTER", "LE")
        Using Seite As New FrmEinstAllgLief
            Seite.Show()
            ' The delete button refuses with a message, and the row is still there afterwards.
            Assert.Equal({"Den letzten Lieferanten kann man nicht löschen."}, Dialoge(Sub() Seite.cmdLoeschen.PerformClick()))
        End Using
        Assert.NotNull(LieferantZeile("LETZTER"))
    End Sub

    <Fact>
    Public Sub DB_Test_geht_beim_Firebird_Server_ueber_den_Alias()
        LieferantAnlegen("ALIASTEST", "AT")
        ' The Firebird server access mode makes the DB test open the database through txtDBAlias
        ' instead of the file path.
        Parameter("DBZUGRIFFSART", FBProgramParameterType.STRING, "FBSERVER")
        Try
            Using Seite As New FrmEinstAllgLief
                Seite.Show()
                Auswaehlen(Seite, "ALIASTEST")
                Seite.txtDBAlias.Text = "SLUNBEKANNT"
                Dim Texte = Dialoge(Sub() Seite.cmdDBTest.PerformClick())
                ' An unknown alias produces exactly one message, and that message names the
                ' server's aliases.conf.
                Assert.Contains("aliases.conf", Assert.Single(Texte))
                Assert.Equal("Datenbank kann nicht geöffnet werden.", Seite.lblDBTest.Text)
                ' Der Server nimmt statt eines Alias auch den Pfad in seiner Schreibweise.
                Seite.txtDBAlias.Text = Seite.txtDBPfad.Text
                ' The path field is deliberately wrong here. The test still succeeds, so in server
                ' mode only the alias field is used.
                Seite.txtDBPfad.Text = "falsch.FDB"
                Dialoge(Sub() Seite.cmdDBTest.PerformClick())
                Assert.Equal("Die Datenbank konnte problemlos geöffnet werden.", Seite.lblDBTest.Text)
            End Using
        Finally
            ' The access mode is reset in Finally, so a failed assertion does not leave server
            ' mode set for other tests.
            Parameter("DBZUGRIFFSART", FBProgramParameterType.STRING, "")
        End Try
    End Sub

    <Fact>
    Public Sub Komprimieren_leert_die_Artikeltabellen_und_behaelt_die_Einstellungen()
        ' The two writes below go through FB_CON_LieferantTabelle right after the supplier is
        ' created. They expect it to point at the new supplier's database.
        Dim ID As Integer = LieferantAnlegen("KOMPRIMIERT", "KO")
        FBSetProgrammParameter("Bleibt", FBProgramParameterType.STRING, "ja", "LIEFPARAMETER", FB_CON_LieferantTabelle)
        FBExecuteSQLNonQuery("Insert into LIEFARTIKEL (ID) values (1)", FB_CON_LieferantTabelle)
        Using Seite As New FrmEinstAllgLief
            Seite.Show()
            Auswaehlen(Seite, "KOMPRIMIERT")
            ' Erst nach einem DB Test frei; der Knopf ist im Designer verborgen.
            Dialoge(Sub() Seite.cmdDBTest.PerformClick())
            ' The button is hidden in the designer. Without making it visible, PerformClick would
            ' do nothing.
            Seite.cmdDBCompact.Visible = True
            ' Yes answers the confirmation. The page then reports the start and the end of the
            ' compaction as two separate messages.
            Assert.Equal({"Die Datenbank dieses Lieferanten wird komprimiert.", "Datenbank wurde komprimiert."}, Dialoge(Sub() Seite.cmdDBCompact.PerformClick(), DialogResult.Yes))
        End Using
        ' The database is reopened after compaction. The LIEFPARAMETER value must survive, while
        ' LIEFARTIKEL must be empty.
        Assert.True(FBLieferantTabelleOeffnen(ID))
        Assert.Equal("ja", FBGetProgrammParameter("Bleibt", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle))
        Assert.Equal(0, FBGetRecordcount("LIEFARTIKEL", "", FB_CON_LieferantTabelle))
    End Sub

End Class
