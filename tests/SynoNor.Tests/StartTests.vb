''' <summary>Start, Anmeldung, Hauptfenster und Beenden (Jobs 1 bis 7 und die Versionsprüfung beim Start).</summary>
Public Class StartTests

    ''' <summary>
    ''' Einrichten returns at once after its first call, so every test in the run shares one data
    ''' folder and one main database, and values written by earlier tests stay in place.
    ''' </summary>
    Public Sub New()
        Einrichten()
    End Sub

    <Fact>
    Public Sub Parameterspeicher_liefert_gespeicherte_Werte_ohne_Ruecksicht_auf_Schreibweise_und_Vorgaben_fuer_ungesetzte()
        ' The second write uses the same name in upper case and a different value. The lower-case
        ' read returning "Wert ö" shows that it replaced the first entry rather than adding a
        ' second one.
        FBSetProgrammParameter("TestText", FBProgramParameterType.STRING, "Wert ä", "APPPARAMETER", Nothing)
        FBSetProgrammParameter("TESTTEXT", FBProgramParameterType.STRING, "Wert ö", "APPPARAMETER", Nothing)
        FBSetProgrammParameter("TestSchalter", FBProgramParameterType.BOOLEAN, True, "APPPARAMETER", Nothing)
        FBSetProgrammParameter("TestZahl", FBProgramParameterType.INTEGER, 42, "APPPARAMETER", Nothing)
        Assert.Equal("Wert ö", FBGetProgrammParameter("testtext", FBProgramParameterType.STRING, "APPPARAMETER", Nothing))
        ' Exactly one APPPARAMETER row carries the upper-case name after both writes.
        Assert.Equal(1, FBGetRecordcount("APPPARAMETER", "where PARANAME='TESTTEXT'", Nothing))
        Assert.True(CBool(FBGetProgrammParameter("testschalter", FBProgramParameterType.BOOLEAN, "APPPARAMETER", Nothing)))
        Assert.Equal(42, CInt(FBGetProgrammParameter("TestZahl", FBProgramParameterType.INTEGER, "APPPARAMETER", Nothing)))
        ' A name that was never written yields the default for the requested type: "" for STRING,
        ' False for BOOLEAN and 0 for INTEGER.
        Assert.Equal("", FBGetProgrammParameter("NieGesetzt", FBProgramParameterType.STRING, "APPPARAMETER", Nothing))
        Assert.False(CBool(FBGetProgrammParameter("NieGesetzt", FBProgramParameterType.BOOLEAN, "APPPARAMETER", Nothing)))
        Assert.Equal(0, CInt(FBGetProgrammParameter("NieGesetzt", FBProgramParameterType.INTEGER, "APPPARAMETER", Nothing)))
    End Sub

    <Fact>
    Public Sub Lieferantenparameter_stehen_in_der_Datenbank_des_Lieferanten()
        LieferantAnlegen("PARAMTEST", "PA")
        ' The write goes through FB_CON_LieferantTabelle, which LieferantAnlegen has just opened
        ' on the supplier's own database copy, and into its LIEFPARAMETER table.
        FBSetProgrammParameter("ArtikUebernehmen", FBProgramParameterType.STRING, "True", "LIEFPARAMETER", FB_CON_LieferantTabelle)
        ' The stored name is looked up in upper case, so the mixed-case name given to the setter
        ' is found under 'ARTIKUEBERNEHMEN'.
        Assert.Equal("True", FBGetOneStringValue("Select Stringvalue from Liefparameter where liefparameter.paraname='ARTIKUEBERNEHMEN';", "", FB_CON_LieferantTabelle))
        ' The same name stays empty in the main database's APPPARAMETER, so supplier parameters
        ' and program parameters do not share a store.
        Assert.Equal("", FBGetProgrammParameter("ArtikUebernehmen", FBProgramParameterType.STRING, "APPPARAMETER", Nothing))
    End Sub

    <Fact>
    Public Sub Startparameter_werden_eingelesen()
        ' "/L:hau" gives the supplier text after the colon, "/D" sets Download, and the lower-case
        ' "/a" sets PreislisteImportieren.
        Programmstartparameter_Einlesen({"/L:hau", "/D", "/a"})
        Assert.Equal("hau", Programmstartparameter.Lieferant)
        Assert.True(Programmstartparameter.Download)
        Assert.True(Programmstartparameter.PreislisteImportieren)
        ' A second call with only "/D" clears the supplier and the import flag, so each call
        ' starts from defaults instead of adding to the previous arguments.
        Programmstartparameter_Einlesen({"/D"})
        Assert.Equal("", Programmstartparameter.Lieferant)
        Assert.False(Programmstartparameter.PreislisteImportieren)
    End Sub

    ''' <summary>
    ''' Zeigt die Anmeldung, wie der Starttimer es tut (Anmeldename Admin, Kennwort Geheim, mit oder ohne
    ''' automatische Anmeldung), bedient sie und gibt die Texte der modalen Fenster zurück, die dabei
    ''' aufgehen; zuletzt werden Hauptfenster und Anmeldung geschlossen.
    ''' </summary>
    Private Shared Function Anmelden(Automatisch As Boolean, Bedienung As Action(Of FrmLogin)) As List(Of String)
        ' Stored login name, password and autologon flag are written before the form opens, so the
        ' login form reads them when it loads.
        FBSetProgrammParameter("SLANMELDENAME", FBProgramParameterType.STRING, "Admin", "APPPARAMETER", Nothing)
        FBSetProgrammParameter("SLKENNWORT", FBProgramParameterType.PASSWORD, "Geheim", "APPPARAMETER", Nothing)
        FBSetProgrammParameter("SLAUTOLOGON", FBProgramParameterType.BOOLEAN, Automatisch, "APPPARAMETER", Nothing)
        Try
            ' Dialoge answers every modal window with OK and collects its text, so messages that
            ' appear during login end up in the returned list.
            Return Dialoge(Sub()
                               Dim Anmeldung As FrmLogin = SynoNor.My.MyProject.Forms.FrmLogin
                               Anmeldung.Show()
                               ' A few message-loop passes let the freshly shown form handle its
                               ' queued events before Bedienung works with its controls.
                               For i = 1 To 5
                                   Application.DoEvents()
                               Next
                               Bedienung(Anmeldung)
                           End Sub)
        Finally
            ' Both windows are closed even when an assertion failed, so the next test starts with
            ' neither window open. ToList copies the list first because closing a form changes
            ' OpenForms during the loop.
            For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) TypeOf x Is FrmHauptform OrElse TypeOf x Is FrmLogin).ToList
                f.Close()
            Next
        End Try
    End Function

    <Fact>
    Public Sub Anmeldung_oeffnet_das_Hauptfenster_erst_mit_richtigem_Kennwort()
        Anmelden(False, Sub(Anmeldung)
                            ' The stored password is "Geheim", so lower-case "geheim" must be
                            ' rejected: the password comparison respects case.
                            Anmeldung.txtKennwort.Text = "geheim"
                            Anmeldung.cmdAnmelden.PerformClick()
                            Assert.Equal("Anmeldename oder Kennwort ist falsch.", Anmeldung.lblMeldung.Text)
                            Assert.True(Anmeldung.Visible)
                            Assert.False(FormIsVisible("FrmHauptform"))
                            ' The stored name is "Admin", so the success with "admin" shows that
                            ' the name comparison ignores case.
                            Anmeldung.txtAnmeldename.Text = "admin"
                            Anmeldung.txtKennwort.Text = "Geheim"
                            Anmeldung.cmdAnmelden.PerformClick()
                            ' Lets the main window's show events run before its visibility is
                            ' checked.
                            Application.DoEvents()
                            Assert.True(FormIsVisible("FrmHauptform"))
                            Assert.False(Anmeldung.Visible)
                        End Sub)
    End Sub

    <Fact>
    Public Sub Maximale_Protokollierung_kommt_aus_MAXDEBUG_und_wechselt_ueber_das_Menue()
        FBSetProgrammParameter("MAXDEBUG", FBProgramParameterType.BOOLEAN, True, "APPPARAMETER", Nothing)
        ' Starting at 0 means the later value of 10 can only have come from MAXDEBUG during login.
        Protokoll_Protokollierstufe = 0
        Try
            Anmelden(True, Sub(Anmeldung)
                               Dim Menuepunkt = SynoNor.My.MyProject.Forms.FrmHauptform.ToolStripMenuItemMaximaleProtokollierung
                               Assert.Equal(10, Protokoll_Protokollierstufe)
                               Assert.True(Menuepunkt.Checked)
                               ' Each click toggles between 0 and 10, and the second click brings
                               ' back the level that login set.
                               Menuepunkt.PerformClick()
                               Assert.Equal(0, Protokoll_Protokollierstufe)
                               Menuepunkt.PerformClick()
                               Assert.Equal(10, Protokoll_Protokollierstufe)
                           End Sub)
        Finally
            ' Resets the parameter and the level so that later tests in the same process do not
            ' run with maximum logging.
            FBSetProgrammParameter("MAXDEBUG", FBProgramParameterType.BOOLEAN, False, "APPPARAMETER", Nothing)
            Protokoll_Protokollierstufe = 0
        End Try
    End Sub

    <Fact>
    Public Sub Versionspruefung_beim_Start_nur_mit_gesetzter_Einstellung()
        Try
            ' Each pass performs a full automatic login with the update check switched on or off.
            For Each Pruefen In {True, False}
                FBSetProgrammParameter("SLCheckforUpdates", FBProgramParameterType.BOOLEAN, Pruefen, "APPPARAMETER", Nothing)
                Dim Fenster As List(Of String) = Anmelden(True, Sub(Anmeldung) Assert.True(FormIsVisible("FrmHauptform")))
                If Pruefen Then
                    ' Der Stand-in des Herstellers (scripts/servers.sh) bietet eine neuere Version an.
                    Assert.Contains("Es gibt eine neuere Programmversion.", Assert.Single(Fenster))
                Else
                    ' With the check switched off, the start opens no modal window at all.
                    Assert.Empty(Fenster)
                End If
            Next
        Finally
            ' Leaves the check switched off for later tests, whichever pass failed.
            FBSetProgrammParameter("SLCheckforUpdates", FBProgramParameterType.BOOLEAN, False, "APPPARAMETER", Nothing)
        End Try
    End Sub

    <Fact>
    Public Sub Hauptfenster_zeigt_die_Lieferanten_in_den_Menues_und_speichert_seine_Lage()
        Dim ID As Integer = LieferantAnlegen("HAUPTTEST", "HT")
        Using Haupt As New FrmHauptform
            Haupt.Menueleistefuellen()
            ' Supplier menu entries are named "<ID>,<Kuerzel>"; for example, a new supplier with
            ' ID 3 appears as "3,HT".
            Dim Namen = Haupt.ToolStripMenuItemAbgleich.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Name).ToList
            Assert.Contains(ID & ",HT", Namen)
            Assert.Contains(ID & ",HT", Haupt.ToolStripMenuItemLieferant.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Name))
            Assert.True(Haupt.ToolStripMenuItemAbgleich.Enabled)
            Haupt.Show()
            ' Left and Width are changed while the form is shown, and Close then stores them. The
            ' values are read back from APPPARAMETER once the form has been disposed.
            Haupt.Left = 37
            Haupt.Width = 812
            Haupt.Close()
        End Using
        Assert.Equal(37, CInt(FBGetProgrammParameter("frmHauptform_left", FBProgramParameterType.INTEGER, "APPPARAMETER", Nothing)))
        Assert.Equal(812, CInt(FBGetProgrammParameter("frmHauptform_width", FBProgramParameterType.INTEGER, "APPPARAMETER", Nothing)))
    End Sub

    ' ---- Als eigener Prozess (Programmlauf): Start (Job 1) und Beenden (Job 4) ----

    <Fact>
    Public Sub Start_laesst_nur_eine_deutsche_Kultur_durch()
        ' A snapshot of the log files, used to show that the refused start writes no new log.
        Dim Vorher As List(Of String) = Programmlauf.Protokolle()
        Using Programm As Process = Programmlauf.Starten("en_US.UTF-8")
            ' The English culture must end at the refusal message, and closing that message must
            ' end the process within 30 seconds.
            Programmlauf.Schliessen("Kein deutsches Windows erkannt...")
            Assert.True(Programm.WaitForExit(30000))
        End Using
        Assert.Equal(Vorher, Programmlauf.Protokolle())
        ' Autologon is switched off, so a German start stops at the login window, which is found
        ' by its title.
        Programmlauf.Einstellung("SLAUTOLOGON", "BOOLVALUE", 0)
        Using Programm As Process = Programmlauf.Starten("de_DE.UTF-8")
            Try
                Programmlauf.Fenster("SynoNor - Anmeldung")
            Finally
                ' The process is killed because nothing else ends it while the login window is
                ' open.
                Programm.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Schliessen_des_Hauptfensters_beendet_das_Programm_mit_Eintrag_im_Protokoll_nach_dem_Speichern_der_Lage()
        ' Autologon is on and the update check is off, so the start goes straight to the main
        ' window without a message box.
        Programmlauf.Einstellung("SLAUTOLOGON", "BOOLVALUE", 1)
        Programmlauf.Einstellung("SLCheckforUpdates", "BOOLVALUE", 0)
        ' Load macht daraus die Mindestbreite 400; FormClosing speichert sie.
        Programmlauf.Einstellung("frmHauptform_width", "INTVALUE", 100)
        Dim Vorher As List(Of String) = Programmlauf.Protokolle()
        Using Programm As Process = Programmlauf.Starten("de_DE.UTF-8")
            Programmlauf.Schliessen("SynoNor für Shopware Shops")
            Assert.True(Programm.WaitForExit(30000))
        End Using
        ' Exactly one log file must be new. Single fails if closing wrote none, or several.
        Dim Text As String = File.ReadAllText(Programmlauf.Protokolle().Except(Vorher).Single)
        ' The shutdown line must appear before the closing marker, and that marker must end the
        ' file.
        Assert.Matches("  Das Programm wurde beendet\.\r\n.*  === Protokoll geschlossen ===\r\n$", Text)
        ' Reading back 400 proves that closing saved the width after Load had raised it.
        Assert.Equal(400, CInt(Programmlauf.Einstellung("frmHauptform_width", "INTVALUE")))
    End Sub

End Class
