''' <summary>Start, Anmeldung, Hauptfenster und Beenden (Jobs 1 bis 5 und 7).</summary>
Public Class StartTests

    Public Sub New()
        Einrichten()
    End Sub

    <Fact>
    Public Sub Parameterspeicher_liefert_gespeicherte_Werte_ohne_Ruecksicht_auf_Schreibweise_und_Vorgaben_fuer_ungesetzte()
        FBSetProgrammParameter("TestText", FBProgramParameterType.STRING, "Wert ä", "APPPARAMETER", Nothing)
        FBSetProgrammParameter("TESTTEXT", FBProgramParameterType.STRING, "Wert ö", "APPPARAMETER", Nothing)
        FBSetProgrammParameter("TestSchalter", FBProgramParameterType.BOOLEAN, True, "APPPARAMETER", Nothing)
        FBSetProgrammParameter("TestZahl", FBProgramParameterType.INTEGER, 42, "APPPARAMETER", Nothing)
        Assert.Equal("Wert ö", FBGetProgrammParameter("testtext", FBProgramParameterType.STRING, "APPPARAMETER", Nothing))
        Assert.Equal(1, FBGetRecordcount("APPPARAMETER", "where PARANAME='TESTTEXT'", Nothing))
        Assert.True(CBool(FBGetProgrammParameter("testschalter", FBProgramParameterType.BOOLEAN, "APPPARAMETER", Nothing)))
        Assert.Equal(42, CInt(FBGetProgrammParameter("TestZahl", FBProgramParameterType.INTEGER, "APPPARAMETER", Nothing)))
        Assert.Equal("", FBGetProgrammParameter("NieGesetzt", FBProgramParameterType.STRING, "APPPARAMETER", Nothing))
        Assert.False(CBool(FBGetProgrammParameter("NieGesetzt", FBProgramParameterType.BOOLEAN, "APPPARAMETER", Nothing)))
        Assert.Equal(0, CInt(FBGetProgrammParameter("NieGesetzt", FBProgramParameterType.INTEGER, "APPPARAMETER", Nothing)))
    End Sub

    <Fact>
    Public Sub Lieferantenparameter_stehen_in_der_Datenbank_des_Lieferanten()
        LieferantAnlegen("PARAMTEST", "PA")
        FBSetProgrammParameter("ArtikUebernehmen", FBProgramParameterType.STRING, "True", "LIEFPARAMETER", FB_CON_LieferantTabelle)
        Assert.Equal("True", FBGetOneStringValue("Select Stringvalue from Liefparameter where liefparameter.paraname='ARTIKUEBERNEHMEN';", "", FB_CON_LieferantTabelle))
        Assert.Equal("", FBGetProgrammParameter("ArtikUebernehmen", FBProgramParameterType.STRING, "APPPARAMETER", Nothing))
    End Sub

    <Fact>
    Public Sub Startparameter_werden_eingelesen()
        Programmstartparameter_Einlesen({"/L:hau", "/D", "/a"})
        Assert.Equal("hau", Programmstartparameter.Lieferant)
        Assert.True(Programmstartparameter.Download)
        Assert.True(Programmstartparameter.PreislisteImportieren)
        Programmstartparameter_Einlesen({"/D"})
        Assert.Equal("", Programmstartparameter.Lieferant)
        Assert.False(Programmstartparameter.PreislisteImportieren)
    End Sub

    <Fact>
    Public Sub Anmeldung_nur_mit_richtigem_Kennwort()
        FBSetProgrammParameter("SLANMELDENAME", FBProgramParameterType.STRING, "Admin", "APPPARAMETER", Nothing)
        FBSetProgrammParameter("SLKENNWORT", FBProgramParameterType.PASSWORD, "Geheim", "APPPARAMETER", Nothing)
        Using Anmeldung As New FrmLogin
            Assert.True(Anmeldung.AnmeldungGueltig("admin", "Geheim"))
            Assert.False(Anmeldung.AnmeldungGueltig("Admin", "geheim"))
            Assert.False(Anmeldung.AnmeldungGueltig("Anderer", "Geheim"))
        End Using
    End Sub

    <Fact>
    Public Sub Hauptfenster_zeigt_die_Lieferanten_in_den_Menues_und_speichert_seine_Lage()
        Dim ID As Integer = LieferantAnlegen("HAUPTTEST", "HT")
        Using Haupt As New FrmHauptform
            Haupt.Menueleistefuellen()
            Dim Namen = Haupt.ToolStripMenuItemAbgleich.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Name).ToList
            Assert.Contains(ID & ",HT", Namen)
            Assert.Contains(ID & ",HT", Haupt.ToolStripMenuItemLieferant.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Name))
            Assert.True(Haupt.ToolStripMenuItemAbgleich.Enabled)
            Haupt.Show()
            Haupt.Left = 37
            Haupt.Width = 812
            Haupt.Close()
        End Using
        Assert.Equal(37, CInt(FBGetProgrammParameter("frmHauptform_left", FBProgramParameterType.INTEGER, "APPPARAMETER", Nothing)))
        Assert.Equal(812, CInt(FBGetProgrammParameter("frmHauptform_width", FBProgramParameterType.INTEGER, "APPPARAMETER", Nothing)))
    End Sub

End Class
