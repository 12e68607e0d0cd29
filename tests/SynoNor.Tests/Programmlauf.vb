Imports System.Runtime.InteropServices
Imports FirebirdSql.Data.FirebirdClient

''' <summary>
''' Das Programm als eigener Prozess (SynoNor.exe unter Mono), für Abläufe, die mit End enden: Start,
''' Beenden, Ausnahmefehler. Es läuft auf einem eigenen Xvfb-Bildschirm; der Test findet dort seine
''' Fenster über den Titel, klickt mit XTEST und schließt sie wie ein Fenstermanager (WM_DELETE_WINDOW).
''' Das Programm nimmt seinen festen Datenordner /usr/share/Allerex/SynoNor (scripts/install.sh legt
''' ihn an, wenn er fehlt); die Tests setzen dort die Einstellungen, die sie brauchen, und am Ende des
''' Testprozesses stehen sie wieder wie vorher.
''' </summary>
Public Module Programmlauf

    Public Const Datenordner As String = "/usr/share/Allerex/SynoNor"
    Private Bildschirm As String = ""
    Private Xvfb As Process
    Private Vorher As DataTable
    Private Laufend As Process

    Private Declare Function XOpenDisplay Lib "libX11.so.6" (Name As String) As IntPtr
    Private Declare Function XCloseDisplay Lib "libX11.so.6" (Anzeige As IntPtr) As Integer
    Private Declare Function XDefaultRootWindow Lib "libX11.so.6" (Anzeige As IntPtr) As IntPtr
    Private Declare Function XQueryTree Lib "libX11.so.6" (Anzeige As IntPtr, Fenster As IntPtr, ByRef Wurzel As IntPtr, ByRef Eltern As IntPtr, ByRef Kinder As IntPtr, ByRef Anzahl As Integer) As Integer
    Private Declare Function XFetchName Lib "libX11.so.6" (Anzeige As IntPtr, Fenster As IntPtr, ByRef Name As IntPtr) As Integer
    Private Declare Function XGetWindowAttributes Lib "libX11.so.6" (Anzeige As IntPtr, Fenster As IntPtr, ByRef Attribute As XFensterattribute) As Integer
    Private Declare Function XFree Lib "libX11.so.6" (Daten As IntPtr) As Integer
    Private Declare Function XInternAtom Lib "libX11.so.6" (Anzeige As IntPtr, Name As String, NurVorhandene As Integer) As IntPtr
    Private Declare Function XSendEvent Lib "libX11.so.6" (Anzeige As IntPtr, Fenster As IntPtr, Weitergeben As Integer, Maske As IntPtr, ByRef Ereignis As XClientMessage) As Integer
    Private Declare Function XTranslateCoordinates Lib "libX11.so.6" (Anzeige As IntPtr, Von As IntPtr, Nach As IntPtr, x As Integer, y As Integer, ByRef Nachx As Integer, ByRef Nachy As Integer, ByRef Kind As IntPtr) As Integer
    Private Declare Function XFlush Lib "libX11.so.6" (Anzeige As IntPtr) As Integer
    Private Declare Function XTestFakeMotionEvent Lib "libXtst.so.6" (Anzeige As IntPtr, Nummer As Integer, x As Integer, y As Integer, Verzoegerung As IntPtr) As Integer
    Private Declare Function XTestFakeButtonEvent Lib "libXtst.so.6" (Anzeige As IntPtr, Taste As Integer, Gedrueckt As Integer, Verzoegerung As IntPtr) As Integer

    ' XClientMessageEvent, auf die Größe eines XEvent (24 long) aufgefüllt.
    <StructLayout(LayoutKind.Sequential, Size:=192)>
    Private Structure XClientMessage
        Public Typ As Integer
        Public Nummer As IntPtr
        Public Gesendet As Integer
        Public Anzeige As IntPtr
        Public Fenster As IntPtr
        Public Nachricht As IntPtr
        Public Format As Integer
        Public Daten As IntPtr
    End Structure

    ' XWindowAttributes (64 Bit): nur map_state wird gelesen.
    <StructLayout(LayoutKind.Explicit, Size:=136)>
    Private Structure XFensterattribute
        <FieldOffset(92)> Public Abbildung As Integer
    End Structure

    ''' <summary>Fehlt der Datenordner, legt scripts/install.sh ihn an.</summary>
    Private Sub DatenordnerAnlegen()
        If Not File.Exists(Path.Combine(Datenordner, "Datenbank", "SynoNor.FDB")) Then Ausfuehren("bash", Path.Combine(Projektordner, "scripts", "install.sh"))
    End Sub

    ''' <summary>Die geöffnete Hauptdatenbank des Datenordners.</summary>
    Private Function Hauptdatenbank() As FbConnection
        DatenordnerAnlegen()
        Dim Verbindung As New FbConnection("DataSource=localhost;Database=" & Datenordner & "/Datenbank/SynoNor.FDB;User=SYSDBA;Password=masterkey;Charset=NONE;Pooling=false")
        Verbindung.Open()
        Return Verbindung
    End Function

    ''' <summary>Setzt eine Einstellung in der Hauptdatenbank des Datenordners (Spalte STRINGVALUE, INTVALUE oder BOOLVALUE).
    ''' Vor der ersten merkt es sich die ganze Tabelle APPPARAMETER; am Ende des Testprozesses steht sie wieder so da.</summary>
    Public Sub Einstellung(Name As String, Spalte As String, Wert As Object)
        Using Verbindung As FbConnection = Hauptdatenbank(),
              Befehl As New FbCommand("UPDATE OR INSERT INTO APPPARAMETER (PARANAME, " & Spalte & ") VALUES (@Name, @Wert) MATCHING (PARANAME)", Verbindung)
            If Vorher Is Nothing Then
                Vorher = New DataTable
                Call New FbDataAdapter("SELECT * FROM APPPARAMETER", Verbindung).Fill(Vorher)
                AddHandler AppDomain.CurrentDomain.DomainUnload, AddressOf Zuruecksetzen
            End If
            Befehl.Parameters.AddWithValue("@Name", Name.ToUpper)
            Befehl.Parameters.AddWithValue("@Wert", Wert)
            Befehl.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>Schreibt die Tabelle APPPARAMETER so zurück, wie sie vor der ersten Einstellung war.</summary>
    Private Sub Zuruecksetzen()
        Using Verbindung As FbConnection = Hauptdatenbank(), Transaktion As FbTransaction = Verbindung.BeginTransaction()
            Call New FbCommand("DELETE FROM APPPARAMETER", Verbindung, Transaktion).ExecuteNonQuery()
            Dim Einfuegen As String = "INSERT INTO APPPARAMETER VALUES (" & String.Join(", ", Vorher.Columns.Cast(Of DataColumn).Select(Function(c) "@" & c.ColumnName)) & ")"
            For Each Zeile As DataRow In Vorher.Rows
                Dim Befehl As New FbCommand(Einfuegen, Verbindung, Transaktion)
                For Each Spalte As DataColumn In Vorher.Columns
                    Befehl.Parameters.AddWithValue("@" & Spalte.ColumnName, Zeile(Spalte))
                Next
                Befehl.ExecuteNonQuery()
            Next
            Transaktion.Commit()
        End Using
    End Sub

    ''' <summary>Liest eine Einstellung aus der Hauptdatenbank des Datenordners.</summary>
    Public Function Einstellung(Name As String, Spalte As String) As Object
        Using Verbindung As FbConnection = Hauptdatenbank(),
              Befehl As New FbCommand("SELECT " & Spalte & " FROM APPPARAMETER WHERE PARANAME = @Name", Verbindung)
            Befehl.Parameters.AddWithValue("@Name", Name.ToUpper)
            Return Befehl.ExecuteScalar()
        End Using
    End Function

    ''' <summary>Die Protokolldateien des Datenordners.</summary>
    Public Function Protokolle() As List(Of String)
        DatenordnerAnlegen()
        Return {"Protokoll", "PROTOKOLL"}.SelectMany(Function(o) Directory.GetFiles(Path.Combine(Datenordner, o), "Protokoll *.txt")).ToList
    End Function

    ''' <summary>Startet SynoNor.exe mit dieser Ländereinstellung (LANG) auf dem Bildschirm der Programmläufe.</summary>
    Public Function Starten(Sprache As String) As Process
        ' Ein Programm, das ein gescheiterter Test offen ließ, würde die Fenstersuche des nächsten täuschen.
        If Laufend IsNot Nothing AndAlso Not Laufend.HasExited Then Laufend.Kill()
        If Bildschirm = "" Then
            Dim Nummer As Integer = 90
            While File.Exists("/tmp/.X11-unix/X" & Nummer)
                Nummer += 1
            End While
            Bildschirm = ":" & Nummer
            Xvfb = Process.Start("bash", "-c ""exec Xvfb " & Bildschirm & " -screen 0 1280x1024x24 -nolisten tcp > /dev/null 2>&1""")
            ' xunit lässt die Tests in einer eigenen AppDomain laufen: ihr ProcessExit kommt nie, DomainUnload am Ende.
            AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() Xvfb.Kill()
            While Not File.Exists("/tmp/.X11-unix/X" & Nummer)
                Threading.Thread.Sleep(100)
            End While
        End If
        Dim psi As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SynoNor.exe") & """") With {
            .UseShellExecute = False, .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory}
        psi.EnvironmentVariables("DISPLAY") = Bildschirm
        psi.EnvironmentVariables("LANG") = Sprache
        psi.EnvironmentVariables("LC_ALL") = Sprache
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Dim Programm As Process = Process.Start(psi)
        Laufend = Process.GetProcessById(Programm.Id)
        Return Programm
    End Function

    ''' <summary>Wartet, bis auf dem Bildschirm ein Fenster mit diesem Titel steht, und führt Aktion damit aus.</summary>
    Private Sub MitFenster(Titel As String, Aktion As Action(Of IntPtr, IntPtr))
        Dim Anzeige As IntPtr = XOpenDisplay(Bildschirm)
        Try
            Dim Ende As Date = Now.AddSeconds(60)
            Do
                Dim Wurzel, Eltern, Kinder As IntPtr, Anzahl As Integer
                XQueryTree(Anzeige, XDefaultRootWindow(Anzeige), Wurzel, Eltern, Kinder, Anzahl)
                For i = 0 To Anzahl - 1
                    Dim Fenster As IntPtr = Marshal.ReadIntPtr(Kinder, i * IntPtr.Size)
                    Dim Name As IntPtr
                    If XFetchName(Anzeige, Fenster, Name) = 0 Then Continue For
                    ' Mono legt das Fenster vor Load an, bildet es aber erst danach ab (map_state IsViewable = 2);
                    ' vorher gehen Klicks ins Leere.
                    Dim Attribute As XFensterattribute
                    Dim Gefunden As Boolean = Marshal.PtrToStringAnsi(Name) = Titel AndAlso XGetWindowAttributes(Anzeige, Fenster, Attribute) <> 0 AndAlso Attribute.Abbildung = 2
                    XFree(Name)
                    If Gefunden Then
                        XFree(Kinder)
                        Aktion(Anzeige, Fenster)
                        XFlush(Anzeige)
                        Return
                    End If
                Next
                If Kinder <> IntPtr.Zero Then XFree(Kinder)
                If Now > Ende Then Throw New TimeoutException("Kein Fenster """ & Titel & """")
                Threading.Thread.Sleep(200)
            Loop
        Finally
            XCloseDisplay(Anzeige)
        End Try
    End Sub

    ''' <summary>Wartet auf das Fenster.</summary>
    Public Sub Fenster(Titel As String)
        MitFenster(Titel, Sub(a, f)
                          End Sub)
    End Sub

    ''' <summary>Schließt das Fenster wie über sein Schließfeld.</summary>
    Public Sub Schliessen(Titel As String)
        MitFenster(Titel, Sub(Anzeige, Fenster)
                              Dim Ereignis As New XClientMessage With {.Typ = 33, .Fenster = Fenster, .Format = 32,
                                  .Nachricht = XInternAtom(Anzeige, "WM_PROTOCOLS", 0), .Daten = XInternAtom(Anzeige, "WM_DELETE_WINDOW", 0)}
                              XSendEvent(Anzeige, Fenster, 0, IntPtr.Zero, Ereignis)
                          End Sub)
    End Sub

    ''' <summary>Klickt mit der linken Maustaste an diese Stelle des Fensters.</summary>
    Public Sub Klicken(Titel As String, x As Integer, y As Integer)
        MitFenster(Titel, Sub(Anzeige, Fenster)
                              Dim Bx, By As Integer, Kind As IntPtr
                              XTranslateCoordinates(Anzeige, Fenster, XDefaultRootWindow(Anzeige), x, y, Bx, By, Kind)
                              XTestFakeMotionEvent(Anzeige, -1, Bx, By, IntPtr.Zero)
                              XFlush(Anzeige)
                              Threading.Thread.Sleep(100)
                              XTestFakeButtonEvent(Anzeige, 1, 1, IntPtr.Zero)
                              XTestFakeButtonEvent(Anzeige, 1, 0, IntPtr.Zero)
                          End Sub)
        Threading.Thread.Sleep(500)
    End Sub

End Module
