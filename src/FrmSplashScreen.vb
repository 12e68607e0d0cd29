' Runs the startup checks and logging setup before the login form appears. The Load handler ends
' the program through Programm_Beenden if another copy is running, Windows is not German, or the
' time string uses AM/PM. Otherwise it opens a timestamped log file under the common application
' data folder, writes startup details and removes old logs. It then starts a timer whose single
' tick shows FrmLogin. PBarFortschrittPlus advances the progress bar without ever going past its
' maximum.
Imports System.IO


Public NotInheritable Class FrmSplashScreen

    Private Sub SplashScreen_Load(sender As Object, e As EventArgs) Handles Me.Load
        Version.Text = GetProgrammversion(False)
        Copyright.Text = My.Application.Info.Copyright
        Refresh()

        Dim Prozessname As String = ""

        ' Kurzen Text mit dem Suchmuster (auch unter anderem Namen ausführen ...)
        Prozessname = System.IO.Path.GetFileNameWithoutExtension(System.Windows.Forms.Application.ExecutablePath)

        ' The returned list includes this process, so a count above one means another process with
        ' the same executable name is running.
        If System.Diagnostics.Process.GetProcessesByName(Prozessname).Length > 1 Then
            Meldung = "Das Programm ist bereits gestartet. Es kann nur einmal gestartet sein."
            System.Windows.Forms.MessageBox.Show(Meldung, "SynoNor läuft bereits.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Programm_Beenden()
        End If

        'backgroundimage als transparent definieren.
        Me.TransparencyKey = Color.White
        If (Not DeutschesWindows()) Then
            ' Falls der Thread-Name vom deutschen abweicht, Meldung ausgeben und Programm beenden
            Meldung = "NorsaRel ist für ein deutsches Windows vorgesehen. Die unterschiedlichen Zeit- und "
            Meldung += "Dezimaleinstellungen machen die Anpassung an nicht deutsche Windows Versionen zu "
            Meldung += "aufwändig. NorsaRel wird nun beendet."
            Call MessageBox.Show(Meldung, "Kein deutsches Windows erkannt...", MessageBoxButtons.OK,
                                 MessageBoxIcon.Error)
            Call Programm_Beenden()
        End If
        'Prüfen, ob Datumformat richtig ist und sonst Meldung & Beenden
        If InStr(Now.ToString.ToLower, "pm") > 0 Or InStr(Now.ToString.ToLower, "am") > 0 Then
            Meldung = "Das Datumformat / Zeitformat muss dem deutschen Datumformat entsprechen: TT.MM.JJJJ - HH:MM:SS also beispielweise: 15.07.2013 13:15:24"
            Meldung += vbNewLine
            Meldung += "NorsaRel wird nun beendet."
            Call MessageBox.Show(Meldung, "Falsches Datum / Zeitformat erkannt...", MessageBoxButtons.OK,
                                 MessageBoxIcon.Error)
            Call Programm_Beenden()
        End If

        ' Frage app directory path
        CommonAppDataFolder = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
        CommonAppDataFolder = Path.Combine(CommonAppDataFolder, "Allerex")
        CommonAppDataFolder = Path.Combine(CommonAppDataFolder, "SynoNor")

        Protokollfunktion = True
        ' Windows paths ignore case, so this is the same folder that the later "\Protokoll" paths
        ' use.
        If Directory.Exists(CommonAppDataFolder & "\PROTOKOLL") = False Then Directory.CreateDirectory(CommonAppDataFolder & "\PROTOKOLL")

        ' Create/Append log file in directory
        Dim filename As String = "\Protokoll"
        filename += " " & Now.ToString
        filename += ".txt"
        ' Colons are not allowed in file names, so "\Protokoll 15.07.2013 13:15:24.txt" becomes
        ' "\Protokoll 15.07.2013 13-15-24.txt". This gives one file per start, unique to the
        ' second.
        filename = Replace(filename, ":", "-")

        Protokoll = New Protokolldatei(CommonAppDataFolder & "\Protokoll" & filename)

        Meldung = "Das Programm wurde gestartet." & vbCrLf
        Meldung += "Die Startparameter waren: " & vbCrLf & Environment.CommandLine
        Protokoll.WriteEntry(Meldung, 999)

        Protokoll.WriteEntry("Programmversion: " & GetProgrammversion(True), 999)

        ' Alte Protokolle löschen
        DeleteFilesAfterXDays(CommonAppDataFolder & "\Protokoll", 10, "TXT")



        If IsIde() = False Then SysInfo_in_Protokoll()

        ' In the IDE the login appears almost at once. Otherwise the splash stays visible for
        ' about half a second.
        Starttimer.Enabled = True
        If IsIde() Then
            Starttimer.Interval = 1
        Else
            Starttimer.Interval = 500
        End If
    End Sub

    Private Sub Starttimer_Tick(sender As Object, e As EventArgs) Handles Starttimer.Tick
        ' The timer is switched off first so the tick runs only once and FrmLogin is not shown
        ' again on later ticks.
        Starttimer.Enabled = False

        FrmLogin.Show()

    End Sub

    Public Sub New()
        ' The license key is set before InitializeComponent creates the form's controls.
        PureComponents.EntrySet.Licensing.RunTimeLicenseKey = "YOUR-ENTRYSET-LICENSE-KEY"

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Initialisieren des Objekts ListLabel
        LL19.LL_Initialisieren()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
    End Sub

    Public Sub PBarFortschrittPlus()
        ' Setting Value above Maximum throws, so a full bar is stretched first. For example, with
        ' Value = Maximum = 10, Maximum becomes 11 and Value becomes 11.
        If (PBarFortschritt.Value = PBarFortschritt.Maximum) Then PBarFortschritt.Maximum += 1
        PBarFortschritt.Value += 1
    End Sub

End Class
