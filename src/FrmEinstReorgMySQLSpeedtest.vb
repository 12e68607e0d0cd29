''' <summary>
''' Misst, wie lange einige Abfragen an die Shop-Datenbank dauern, und zeigt die Zeiten. Läuft
''' beim Öffnen einmal, danach mit "Test starten" erneut.
''' </summary>
Public Class FrmEinstReorgMySQLSpeedtest

    ''' <summary>Bezeichnung und SQL der gemessenen Abfragen.</summary>
    Private ReadOnly Abfragen As String(,) = {
        {"Einfachste Abfrage", "Select 1;"},
        {"Anzahl Artikel", "Select count(*) from s_articles;"},
        {"Anzahl Artikeldetails", "Select count(*) from s_articles_details;"},
        {"100 Artikeldetails lesen", "Select * from s_articles_details limit 100;"},
        {"Tabellenliste", "SHOW FULL TABLES;"}}

    ''' <summary>Eine Zeile je Messung: Abfrage, Dauer in ms, Ergebnis.</summary>
    Public ReadOnly Ergebnis As New DataTable("SPEEDTEST")

    ''' <summary>
    ''' The columns are added in Load, once per form instance, because the read-only table is
    ''' created empty.
    ''' </summary>
    Private Sub FrmEinstReorgMySQLSpeedtest_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Protokoll.WriteEntry("Modul: Einstellungen->MySQL Speedtest wurde aufgerufen", 999)
        Ergebnis.Columns.Add("Abfrage", GetType(String))
        Ergebnis.Columns.Add("Dauer in ms", GetType(Double))
        Ergebnis.Columns.Add("Ergebnis", GetType(String))
        DGVSpeedtest.DataSource = Ergebnis
        LblSpeedtestInfo.Text = "Datenbank: " & FBGetProgrammParameter("MySQLDataBase", FBProgramParameterType.STRING, "APPPARAMETER", Nothing).ToString &
                                " auf " & FBGetProgrammParameter("MySQLServerIP", FBProgramParameterType.STRING, "APPPARAMETER", Nothing).ToString
    End Sub

    ''' <summary>
    ''' Running the test in Shown lets the form appear before the first, possibly slow, run.
    ''' </summary>
    Private Sub FrmEinstReorgMySQLSpeedtest_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Speedtest()
    End Sub

    Private Sub CmdSpeedtestStarten_Click(sender As Object, e As EventArgs) Handles CmdSpeedtestStarten.Click
        Speedtest()
    End Sub

    ''' <summary>Verbindung prüfen bzw. herstellen, dann jede Abfrage einmal; zuletzt die Summe.</summary>
    Public Sub Speedtest()
        Dim Uhr As New Stopwatch
        Dim Gesamt As Double

        Ergebnis.Rows.Clear()
        Cursor.Current = Cursors.WaitCursor
        ' The first row times the connection check alone. If the check fails, no rows are added at
        ' all.
        Uhr.Start()
        If Mysql_CheckTableState() = False Then
            Cursor.Current = Cursors.Default
            MessageBox.Show("Kann keine Verbindung zur MySQL Datenbank herstellen...")
            Exit Sub
        End If
        ' The total starts with the connection time, so "Gesamt" includes it.
        Gesamt = Math.Round(Uhr.Elapsed.TotalMilliseconds, 2)
        Ergebnis.Rows.Add("Verbindung prüfen", Gesamt, "ok")
        For i As Integer = 0 To Abfragen.GetUpperBound(0)
            Uhr.Restart()
            ' Every query fills the same dataset table, so the row count shown always belongs to
            ' the query just run.
            Dim ok As Boolean = MySQLFillDataset("SPEEDTEST", 952, "", Abfragen(i, 1), "")
            Uhr.Stop()
            ' Example: 12.3456 ms is stored as 12.35.
            Dim Dauer As Double = Math.Round(Uhr.Elapsed.TotalMilliseconds, 2)
            Gesamt += Dauer
            Ergebnis.Rows.Add(Abfragen(i, 0), Dauer,
                              If(ok, MySQLDataset.Tables("SPEEDTEST").Rows.Count.ToString & " Zeile(n)", "Fehler - siehe Protokoll"))
            Protokoll.WriteEntry("MySQL Speedtest: " & Abfragen(i, 0) & " - " & Dauer.ToString & " ms", 999)
            ' DoEvents lets the grid repaint between queries.
            Application.DoEvents()
        Next
        ' The total is the sum of the already rounded times.
        Ergebnis.Rows.Add("Gesamt", Math.Round(Gesamt, 2), "")
        Cursor.Current = Cursors.Default
    End Sub

End Class
