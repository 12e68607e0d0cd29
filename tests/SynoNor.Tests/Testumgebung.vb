<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Richtet für die Tests einen eigenen Datenordner mit frischen Firebird-Datenbanken ein
''' (scripts/install.sh mit SYNONOR_DATA) und verbindet das Programm damit wie FrmLogin.
''' </summary>
Public Module Testumgebung

    Public ReadOnly Projektordner As String = ProjektordnerSuchen()
    Private Datenordner As String = ""

    Private Function ProjektordnerSuchen() As String
        Dim d As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not File.Exists(Path.Combine(d.FullName, "scripts", "install.sh"))
            d = d.Parent
        End While
        Return d.FullName
    End Function

    Public Function Ausfuehren(Befehl As String, Argumente As String, Optional Umgebung As Dictionary(Of String, String) = Nothing) As String
        Dim psi As New ProcessStartInfo(Befehl, Argumente) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        If Umgebung IsNot Nothing Then
            For Each kv In Umgebung
                psi.EnvironmentVariables(kv.Key) = kv.Value
            Next
        End If
        Using p As Process = Process.Start(psi)
            Dim Ausgabe As String = p.StandardOutput.ReadToEnd & p.StandardError.ReadToEnd
            p.WaitForExit()
            If p.ExitCode <> 0 Then Throw New Exception(Befehl & " " & Argumente & ": " & Ausgabe)
            Return Ausgabe
        End Using
    End Function

    ''' <summary>Datenordner und Hauptdatenbank einmal je Testlauf.</summary>
    Public Function Einrichten() As String
        If Datenordner <> "" Then Return Datenordner
        Datenordner = Path.Combine(Path.GetTempPath, "synonor-test-" & Process.GetCurrentProcess.Id)
        If Directory.Exists(Datenordner) Then Directory.Delete(Datenordner, True)
        Ausfuehren("bash", Path.Combine(Projektordner, "scripts", "install.sh"), New Dictionary(Of String, String) From {{"SYNONOR_DATA", Datenordner}})
        CommonAppDataFolder = Datenordner
        Protokoll = New Protokolldatei(Path.Combine(Datenordner, "Protokoll", "Test.txt"))
        FB_Database_Connectionstring()
        Assert.True(FBHauptdatenbankOeffnen(), Meldung)
        Return Datenordner
    End Function

    ''' <summary>Legt einen Lieferanten mit eigener Datenbank (Kopie der Vorlage) an und öffnet sie.</summary>
    Public Function LieferantAnlegen(Name As String, Kuerzel As String) As Integer
        Einrichten()
        Dim ID As Integer = CInt(FBGetMaxNummer("Lieferanten", "ID") + 1)
        Dim Datei As String = Path.Combine(Datenordner, "DATENBANK", Name & ".FDB")
        File.Copy(Path.Combine(Datenordner, "DATENBANK", "BLANKOLIEFERANT.FDB"), Datei, True)
        FBExecuteSQLNonQuery("Insert into Lieferanten (ID,LiefName,DBPfad,LiefKuerzel,DBALIAS) values (" & ID & ",'" & Name & "','" & Datei & "','" & Kuerzel & "','SL" & Name & "')", Nothing)
        Assert.True(FBLieferantTabelleOeffnen(ID), Meldung)
        Return ID
    End Function

    Private Shopdatenbank As String = ""

    ''' <summary>
    ''' Eine frische Shop-Datenbank je Testlauf (aus stubs/shop/shop.sql) auf dem MariaDB-Server;
    ''' die MySQL-Einstellungen des Programms zeigen darauf.
    ''' </summary>
    Public Function ShopEinrichten() As String
        Einrichten()
        If Shopdatenbank <> "" Then Return Shopdatenbank
        Shopdatenbank = "synonor_test_" & Process.GetCurrentProcess.Id
        ShopSQL("DROP DATABASE IF EXISTS " & Shopdatenbank & "; CREATE DATABASE " & Shopdatenbank & " CHARACTER SET utf8mb4; GRANT ALL ON " & Shopdatenbank & ".* TO 'shop'@'localhost'; GRANT ALL ON " & Shopdatenbank & ".* TO 'shop'@'127.0.0.1';", "")
        Ausfuehren("bash", "-c ""mysql -uroot " & Shopdatenbank & " < '" & Path.Combine(Projektordner, "stubs", "shop", "shop.sql") & "'""")
        FBSetProgrammParameter("MySQLServerIP", FBProgramParameterType.STRING, "127.0.0.1", "APPPARAMETER", Nothing)
        FBSetProgrammParameter("MySQLPort", FBProgramParameterType.STRING, "3306", "APPPARAMETER", Nothing)
        FBSetProgrammParameter("MySQLDataBase", FBProgramParameterType.STRING, Shopdatenbank, "APPPARAMETER", Nothing)
        FBSetProgrammParameter("MySQLUserID", FBProgramParameterType.STRING, "shop", "APPPARAMETER", Nothing)
        FBSetProgrammParameter("MySQLPassword", FBProgramParameterType.STRING, "shop", "APPPARAMETER", Nothing)
        FBHashProgrammParameter.Clear()
        Return Shopdatenbank
    End Function

    ''' <summary>SQL auf der Shop-Datenbank der Tests (mysql-Kommandozeile); Ausgabe ohne Kopfzeile.</summary>
    Public Function ShopSQL(SQL As String, Optional Datenbank As String = Nothing) As String
        If Datenbank Is Nothing Then Datenbank = ShopEinrichten()
        Dim psi As New ProcessStartInfo("mysql", "-uroot -N -B " & Datenbank) With {.UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Using p As Process = Process.Start(psi)
            p.StandardInput.Write(SQL)
            p.StandardInput.Close()
            Dim Ausgabe As String = p.StandardOutput.ReadToEnd
            Dim Fehler As String = p.StandardError.ReadToEnd
            p.WaitForExit()
            If p.ExitCode <> 0 Then Throw New Exception("mysql: " & Fehler)
            Return Ausgabe.Trim
        End Using
    End Function

    ''' <summary>
    ''' Beantwortet das nächste sichtbare Fenster der Klasse Formtyp ("MessageBoxForm": so zeigt Mono
    ''' eine MessageBox) mit einem Klick auf den Knopf mit dem Text Knopf; Vorher sieht das Fenster
    ''' davor. Vor dem Aufruf stellen, der das modale Fenster öffnet.
    ''' </summary>
    Public Sub DialogBeantworten(Formtyp As String, Knopf As String, Optional Vorher As Action(Of Form) = Nothing)
        Dim Uhr As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler Uhr.Tick, Sub()
                                 For Each f As Form In Application.OpenForms
                                     If f.GetType.Name <> Formtyp OrElse Not f.Visible Then Continue For
                                     Dim b As Button = AllControls(f).OfType(Of Button).FirstOrDefault(Function(x) x.Text = Knopf)
                                     If b Is Nothing Then Continue For
                                     Uhr.Dispose()
                                     If Vorher IsNot Nothing Then Vorher(f)
                                     b.PerformClick()
                                     Return
                                 Next
                             End Sub
        Uhr.Start()
    End Sub

End Module
