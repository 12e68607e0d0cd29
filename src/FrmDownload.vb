Imports System.IO
Imports System.Net

''' <summary>
''' Lädt eine Datei (lblQuelldatei) in die Zieldatei (lblZieldatei), auf Wunsch sofort beim
''' Öffnen. DialogResult: OK nach dem Laden, Abort bei einem Fehler (auch wenn eine Bilddatei
''' kein lesbares Bild ist), Cancel beim Abbrechen.
''' </summary>
Public Class FrmDownload

    ''' <summary>Ordner des Herstellers mit dem Fernwartungsprogramm.</summary>
    Private Const FernwartungURL As String = "https://www.softwarehaus.example/Dateien/Fernwartung/SynoNorFernwartung.exe"

    ''' <summary>
    ''' Der Abgleich öffnet den Dialog aus seinem Hintergrundprozess; die Fenster entstehen dann im
    ''' Thread der Oberfläche (Mono verträgt keine Fenster aus anderen Threads).
    ''' </summary>
    Public Shadows Function ShowDialog() As DialogResult
        Dim Oberflaeche As Form = If(Application.OpenForms.Count > 0, Application.OpenForms(0), Nothing)
        If Oberflaeche IsNot Nothing AndAlso Oberflaeche.InvokeRequired Then
            Return CType(Oberflaeche.Invoke(New Func(Of DialogResult)(Function() MyBase.ShowDialog())), DialogResult)
        End If
        Return MyBase.ShowDialog()
    End Function

    Private Sub FrmDownload_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If chkAutostartDownload.Checked Then cmdDownload.PerformClick()
    End Sub

    ''' <summary>True, wenn die Datei geladen (und bei Bildern lesbar) ist.</summary>
    Public Function Herunterladen() As Boolean
        lblStatus.Text = "Datei wird geladen..."
        Refresh()
        Try
            Directory.CreateDirectory(Path.GetDirectoryName(lblZieldatei.Text))
            Using Client As New WebClient
                If lblBenutzername.Text <> "" Then Client.Credentials = New NetworkCredential(lblBenutzername.Text, lblKennwort.Text)
                Client.DownloadFile(lblQuelldatei.Text, lblZieldatei.Text)
            End Using
            If chkDownload_ist_Bilddatei.Checked Then
                Using Bild As Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(lblZieldatei.Text)))
                End Using
            End If
            PBarDownload.Value = PBarDownload.Maximum
            lblStatus.Text = "Datei wurde geladen."
            Protokoll.WriteEntry("Datei geladen: " & lblQuelldatei.Text & " -> " & lblZieldatei.Text, 999)
            Return True
        Catch ex As Exception
            Try
                If File.Exists(lblZieldatei.Text) Then File.Delete(lblZieldatei.Text)
            Catch
            End Try
            lblStatus.Text = "FEHLER: " & ex.Message
            Protokoll.WriteErrorEntry("Download " & lblQuelldatei.Text & " -> " & lblZieldatei.Text & ": " & ex.Message)
            Return False
        End Try
    End Function

    Private Sub CmdDownload_Click(sender As Object, e As EventArgs) Handles cmdDownload.Click
        DialogResult = If(Herunterladen(), DialogResult.OK, DialogResult.Abort)
    End Sub

    Private Sub CmdAbbrechen_Click(sender As Object, e As EventArgs) Handles cmdAbbrechen.Click
        DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>Lädt das Fernwartungsprogramm in den Datenordner und startet es.</summary>
    Public Sub Fernwartung_starten()
        Dim Zieldatei As String = CommonAppDataFolder & "\Fernwartung\" & Path.GetFileName(FernwartungURL)
        Using Fenster As New FrmDownload
            Fenster.lblQuelldatei.Text = FernwartungURL
            Fenster.lblZieldatei.Text = Zieldatei
            Fenster.chkAutostartDownload.Checked = True
            If Fenster.ShowDialog() <> DialogResult.OK Then
                MessageBox.Show("Das Fernwartungsprogramm konnte nicht geladen werden.", "Fernwartung", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End Using
        Try
            Process.Start(Zieldatei)
        Catch ex As Exception
            Meldung = "Das Fernwartungsprogramm konnte nicht gestartet werden: " & ex.Message
            Protokoll.WriteErrorEntry(Meldung)
            MessageBox.Show(Meldung, "Fernwartung", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
