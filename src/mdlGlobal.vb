Imports FirebirdSql.Data.FirebirdClient

''' <summary>
''' Globaler Programmzustand: aktueller Lieferant, eingebettete Formulare, Startparameter,
''' Lizenz, Adapter-Nummern für MySQLFillDataset / FBFillDataset und die Zustände der
''' BackgroundWorker des Abgleichs.
''' </summary>
Module mdlGlobal

    ' Adapter-Nummern (0 bis 1000) für mdlMySQLDatenbank.MySQLFillDataset; 950 ist dort vergeben.
    Public Const MySQLDataAdapter_AlleFelder As Integer = 901
    ''' <summary>
    ''' Each number is a slot index where the fill keeps its adapter. Numbers must stay distinct
    ''' within this list, because a fill with a number already in use replaces the earlier adapter.
    ''' </summary>
    Public Const MySQLDataAdapter_Dubletten As Integer = 902
    Public Const MysqldataAdapter_Relationen As Integer = 903
    Public Const MysqlDataAdapter_S_Categories As Integer = 904
    Public Const MysqlDataadapter_S_CORE_customergroups As Integer = 905
    Public Const MysqlDataadapter_S_MEDIA As Integer = 906
    Public Const MysqlDataadapter_S_MEDIA_ALBUM_SETTING As Integer = 907
    Public Const MysqldataAdapter_sarticles As Integer = 908
    Public Const MysqldataAdapter_sarticlesattributes As Integer = 909
    Public Const MysqldataAdapter_sarticlesdetails As Integer = 910
    Public Const mysqldataadapter_scategories As Integer = 911
    Public Const mysqlDataAdapter_scorepricegroup As Integer = 912
    Public Const mysqlDataAdapter_scoretax As Integer = 913
    Public Const mysqlDataAdapter_scoreunits As Integer = 914
    Public Const mysqldataadapter_Shopartikel As Integer = 915
    Public Const MysqlDataadapter_SMEDIAREST As Integer = 916
    Public Const MysqldataAdatper_sarticlesimg As Integer = 917

    ' Adapter-Nummern (0 bis 1000) für mdlFBDatenbank.FBFillDataset; 11 und 44 nutzen Aufrufer direkt.
    Public Const FBDataAdapter_Feldzuweisungen As Integer = 901
    ''' <summary>
    ''' These index FBDataAdapter, whose slots run from 0 to 1000. A fill with one of them replaces
    ''' the adapter left there by the previous fill with the same number.
    ''' </summary>
    Public Const FBDataAdapter_FELDZUWEISUNGEN_sarticlefile As Integer = 902
    Public Const FBDataAdapter_FELDZUWEISUNGEN_sarticleimg As Integer = 903
    Public Const FBDataAdapter_FELDZUWEISUNGEN_sarticlerelationships As Integer = 904
    Public Const FBDataAdapter_FELDZUWEISUNGEN_sarticlesprices As Integer = 905
    Public Const FBDataAdapter_Feldzuweisungen_Unterschied As Integer = 906
    Public Const FBDataAdapter_Liefauswahl As Integer = 907
    Public Const FBDataAdapter_Lieferanten As Integer = 908
    Public Const FBDataAdapter_UsedIdentifiers As Integer = 909

    Public AktuellerLieferantID As Integer
    Public AktuellerLieferantKuerzel As String = ""
    ''' <summary>Das im Hauptfenster angezeigte Unterformular (Einstellungen oder Abgleich).</summary>
    Public anzeigeFormular As Form
    ''' <summary>Die in FrmEinstAllgemein / FrmEinstLieferanten eingebettete Seite.</summary>
    Public Einstform As Form

    Public Enum BGW_Status
        LAEUFT
        FERTIG
        ABBRUCH
    End Enum
    ''' <summary>
    ''' Each of the three workers has its own field, and each field starts as LAEUFT, the first
    ''' member of BGW_Status, until it is set.
    ''' </summary>
    Public BGWDownload_Status As BGW_Status
    Public BGWReorganisieren_Status As BGW_Status
    Public BGWSyncPreise_Status As BGW_Status
    Public Abbruch_Angefordert_Counter As Integer = 0

    Public DGVStatusDataset As New DataSet
    ''' <summary>Wartezeit zwischen zwei FTP-Verbindungsversuchen beim Abgleichstart.</summary>
    Public FTPRetryConnectWaitTimeInSeconds As Integer = 5
    Public FTPStatusAnzeigen As Boolean = False

    Public HashKatKomplettTree As New Hashtable
    Public HashSWSupplierID As New Dictionary(Of String, Long)
    Public HashThumbnailSetting As New Hashtable
    Public HashThumbnailsize As New Dictionary(Of Long, String)
    Public KatRootID As Long = 0

    Public Lizenz As Boolean = False
    ''' <summary>
    ''' Module fields are initialized when the module is first used, so this holds the time of that
    ''' first use rather than strictly the start of the process.
    ''' </summary>
    Public NorsaRelProgrammstartdatum As Date = Now

    Public Structure ProgrammstartparameterStruktur
        Dim Lieferant As String
        Dim Download As Boolean
        Dim PreislisteImportieren As Boolean
    End Structure
    ''' <summary>
    ''' Lieferant is set to "" rather than left as Nothing, so comparisons with "" work before any
    ''' parsing. Download and PreislisteImportieren start as False.
    ''' </summary>
    Public Programmstartparameter As New ProgrammstartparameterStruktur With {.Lieferant = ""}

    Public Structure SMTPProtokollParameterStruktur
        Dim SMTPServer As String
        Dim SMTPPort As Integer
        Dim AuthUser As String
        Dim AuthPassword As String
        Dim Mailfrom As String
        Dim Mailto As String
        Dim Prio As Integer
        Dim EnableSSL As Boolean
        Dim EmailNotice_Hard_Error As Boolean
    End Structure
    Public SMTPProtokollParameter As SMTPProtokollParameterStruktur

    Public Structure LizenzStruktur
        Dim Keine_Lizenzdatei_gefunden As Boolean
        Dim IstDemo As Boolean
        Dim Endedatum As Date
        Dim Webseite As String
        Dim Programmname As String
        Dim Programmversion As String
        Dim Hashcode As String
    End Structure
    ''' <summary>
    ''' Starts with Keine_Lizenzdatei_gefunden True and an empty website. IstDemo is False and
    ''' Endedatum holds the default Date.
    ''' </summary>
    Public SynoNorLizenz As New LizenzStruktur With {.Keine_Lizenzdatei_gefunden = True, .Webseite = ""}

    Public Structure UpdatecheckStruktur
        Dim CheckforBeta As Boolean
        Dim CheckforFull As Boolean
        Dim URL_PHP_BETA As String
        Dim URL_PHP_FULL As String
        Dim CurrentFullVersion As Integer
        Dim ChangeURLPath As String
        Dim Silent As Boolean
    End Structure
    Public Updatecheck As UpdatecheckStruktur

    ''' <summary>
    ''' Liest die Startparameter "/L:&lt;Kürzel&gt; [/D] [/A]" (Groß-/Kleinschreibung egal) in
    ''' Programmstartparameter ein; ohne /L: bleibt Lieferant leer (normaler Start).
    ''' </summary>
    Public Sub Programmstartparameter_Einlesen(Argumente As IEnumerable(Of String))
        ' The fields are reset first, so a second call keeps no switch from an earlier call.
        Programmstartparameter = New ProgrammstartparameterStruktur With {.Lieferant = ""}
        For Each Argument As String In Argumente
            ' Example: " /l:abc " is trimmed to "/l:abc", matches "/L:" in upper case and sets
            ' Lieferant to "abc". With several /L: arguments the last one wins. "/D" and "/A" must
            ' match exactly, and other arguments are ignored.
            Dim a As String = Argument.Trim
            If a.ToUpper.StartsWith("/L:") Then
                ' Substring(3) of the trimmed argument keeps its original case. "/L:" alone gives
                ' an empty Lieferant, the same as a normal start.
                Programmstartparameter.Lieferant = a.Substring(3).Trim
            ElseIf a.ToUpper = "/D" Then
                Programmstartparameter.Download = True
            ElseIf a.ToUpper = "/A" Then
                Programmstartparameter.PreislisteImportieren = True
            End If
        Next
    End Sub

End Module
