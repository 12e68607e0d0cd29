''' <summary>
''' Fragt die neueste Programmversion ab (Updatecheck.URL_PHP_FULL bzw. URL_PHP_BETA liefert eine
''' Versionsnummer wie 1540) und vergleicht sie mit Updatecheck.CurrentFullVersion. Bei Silent
''' erscheint das Fenster nur, wenn es eine neuere Version gibt.
''' </summary>
Public Class FrmCheckforUpdates

    ''' <summary>Neueste Versionsnummer vom Server; -1, wenn keine Antwort kam.</summary>
    Public Function NeuesteVersion() As Integer
        Dim URL As String = If(Updatecheck.CheckforBeta, Updatecheck.URL_PHP_BETA, Updatecheck.URL_PHP_FULL)
        ' Eigener HTTP-Zustand: die Anmeldung an die Shop-API geht nicht an den Herstellerserver.
        ChilKatHTTP_Unlocked = False
        ChilkatHTTP_Unlock_and_initialize()
        Dim Antwort As String = ChilKatHTTP.QuickGetStr(URL)
        If IsNothing(Antwort) Then
            Protokoll.WriteErrorEntry("Versionsabfrage " & URL & ": " & ChilKatHTTP.LastErrorText)
            Return -1
        End If
        Dim Ziffern As String = New String(Antwort.Where(Function(c) Char.IsDigit(c)).ToArray)
        If Ziffern = "" Then Return -1
        Return IntegerNotDBNull(Ziffern, -1)
    End Function

    Private Sub FrmCheckforUpdates_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Neueste As Integer = NeuesteVersion()
        lblAktuelleVersion.Text = "Installierte Version: " & Updatecheck.CurrentFullVersion.ToString
        If Neueste < 0 Then
            lblNeuesteVersion.Text = "Neueste Version: ???"
            lblErgebnis.Text = "Die neueste Version kann nicht abgefragt werden."
            lblErgebnis.BackColor = Color.LightPink
        ElseIf Neueste > Updatecheck.CurrentFullVersion Then
            lblNeuesteVersion.Text = "Neueste Version: " & Neueste.ToString
            lblErgebnis.Text = "Es gibt eine neuere Programmversion."
            lblErgebnis.BackColor = Color.LightGreen
        Else
            lblNeuesteVersion.Text = "Neueste Version: " & Neueste.ToString
            lblErgebnis.Text = "Sie verwenden die aktuelle Programmversion."
        End If
        Protokoll.WriteEntry("Versionsprüfung: " & lblErgebnis.Text & " (" & Neueste.ToString & ")", 999)
        If Updatecheck.Silent AndAlso Not Neueste > Updatecheck.CurrentFullVersion Then
            BeginInvoke(New MethodInvoker(AddressOf Close))
        End If
    End Sub

    Private Sub CmdChangelog_Click(sender As Object, e As EventArgs) Handles cmdChangelog.Click
        Dim Aenderungen As New FrmChangelog(Updatecheck.ChangeURLPath)
        Aenderungen.ShowDialog()
    End Sub

End Class
