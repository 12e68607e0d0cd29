' Sets up and runs the matching screen for one supplier. Loading reads the supplier's name, fills
' the header labels and opens the supplier's table. If that fails, all buttons except exit are
' disabled. Otherwise the start parameters fill the checkboxes, the status grid is built, every
' checkbox is wired to refresh the command-line label and halt the countdown, and a timer counts
' StartCounter down from 20 before clicking the start button. Cancel also disconnects FTP and asks
' the download worker to stop, and closing the form restores the main form's menu and background.
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports FirebirdSql.Data.FirebirdClient

Partial Public Class FrmAbgleich
    Inherits System.Windows.Forms.Form

    Private Sub FrmAbgleich_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim sqlAktuellerLieferantLiefname = ""
        ' The supplier ID is joined straight into the SQL text, and the result is used only for
        ' the heading.
        sqlAktuellerLieferantLiefname = FBGetOneStringValue("Select Liefname from Lieferanten where Lieferanten.id=" & AktuellerLieferantID.ToString & ";", "FEHLERFEHLERFEHLER", Nothing)
        lblLiefID.Text = AktuellerLieferantID.ToString
        lblAktuellerLieferantKuerzel.Text = AktuellerLieferantKuerzel
        lblUeberschrift.Text = "Einstellungen Lieferant: " & sqlAktuellerLieferantLiefname
        lblLiefID.Enabled = False
        lblAktuellerLieferantKuerzel.Enabled = False
        lblDEMO.Visible = SynoNorLizenz.Keine_Lizenzdatei_gefunden
        ' Outside the IDE the two labels shrink to zero size instead of being removed, because
        ' lblLiefID.Text is read back as the supplier ID just below and the abbreviation label
        ' feeds the start-parameter line.
        If IsIde() = False Then
            lblLiefID.Size = New Size(0, 0)
            lblAktuellerLieferantKuerzel.Size = New Size(0, 0)
        End If

        If FBLieferantTabelleOeffnen(CInt(lblLiefID.Text)) = False Then
            ' Names are compared upper-cased, so "cmdExit" also matches "CMDEXIT" and stays
            ' enabled, leaving the user a way out.
            For Each ctl In AllControls(Me)
                If ctl.Name.ToUpper.StartsWith("CMD") = True Then
                    If ctl.Name.ToUpper.StartsWith("CMDEXIT") = False Then
                        ctl.Enabled = False
                    End If
                End If
            Next
        Else
            chkSyncDownload.Checked = Programmstartparameter.Download
            chkSyncArtikel.Checked = Programmstartparameter.PreislisteImportieren
            If Programmstartparameter.Lieferant <> "" Then
                FrmLogin.Hide()
            End If
            ' Runs after the checkboxes are set from the start parameters and before CHKChange is
            ' attached, so the label is built once here by hand.
            Startparameter_Label()
            DGV_AbgleichStatusInitialisieren()

            For Each ctl In AllControls(Me)
                If ctl.Name.ToLower.StartsWith("chk") = True Then
                    ' The cast assumes every control whose name starts with "chk" is this checkbox
                    ' type; any other control named that way would throw here.
                    AddHandler CType(ctl, PureComponents.EntrySet.Controls.CheckBox).CheckedChanged, AddressOf CHKChange
                    AddHandler CType(ctl, PureComponents.EntrySet.Controls.CheckBox).Click, AddressOf ChkClick
                End If
            Next
            If FormIsVisible("frmlogin") Then
                FrmLogin.Hide()
            End If
            ' Counts timer ticks, not time; the label calls them seconds.
            StartCounter = 20
            TimerStartAbgleich.Enabled = True
        End If


    End Sub

    Private Sub DGV_AbgleichStatusInitialisieren()
        Dim DGVTimerColumn As New System.Windows.Forms.DataGridViewTextBoxColumn()
        DGVStatus.Columns.Add(DGVTimerColumn)
        DGVTimerColumn.HeaderText = "Timer"
        DGVTimerColumn.Name = "Timer"
        DGVTimerColumn.Visible = False
        DGVTimerColumn.SortMode = DataGridViewColumnSortMode.NotSortable

        Dim DGVUhrzeitColumn As New System.Windows.Forms.DataGridViewTextBoxColumn()
        DGVStatus.Columns.Add(DGVUhrzeitColumn)
        DGVUhrzeitColumn.HeaderText = "Uhrzeit"
        DGVUhrzeitColumn.Name = "Uhrzeit"
        DGVUhrzeitColumn.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        DGVUhrzeitColumn.DefaultCellStyle.Format = "dd.MM. HH:mm:ss"
        DGVUhrzeitColumn.SortMode = DataGridViewColumnSortMode.NotSortable

        Dim DGVEreignisColumn As New System.Windows.Forms.DataGridViewTextBoxColumn()
        DGVStatus.Columns.Add(DGVEreignisColumn)
        DGVEreignisColumn.HeaderText = "Ereignis"
        DGVEreignisColumn.Name = "Ereignis"
        DGVEreignisColumn.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGVEreignisColumn.SortMode = DataGridViewColumnSortMode.NotSortable
        DGVEreignisColumn.DefaultCellStyle.WrapMode = DataGridViewTriState.True

        ' Sorting on the hidden Timer column, descending, orders rows by that column's value,
        ' highest first, rather than by the visible time text.
        DGVStatus.Sort(DGVStatus.Columns("Timer"), System.ComponentModel.ListSortDirection.Descending)
        DGVStatus.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DGVStatus.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
        DGVStatus.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        DGVStatus.AllowUserToAddRows = False
        DGVStatus.AllowUserToDeleteRows = False
        DGVStatus.AllowUserToOrderColumns = False
        DGVStatus.ShowEditingIcon = False
        DGVStatus.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
        DGVStatus.RowHeadersVisible = False

    End Sub

    Private Sub CmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        If FormIsLoaded("frmVorschau") = True Then
            FrmVorschau.Close()
        End If
        ' An error while closing the settings form is ignored so that this form still closes.
        Try
            If IsNothing(Einstform) = False Then
                Einstform.Close()
            End If
        Catch ex As Exception

        End Try
        Me.Close()
    End Sub


    ''' <summary>
    ''' Runs on every close path, including the window's close box, not only cmdExit.
    ''' </summary>
    Private Sub FrmAbgleich_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        FrmHauptform.Hintergrundbild_laden()
        FrmHauptform.Menueleistefuellen()
        FrmHauptform.MenueDarstellung(True)
    End Sub

    Private Sub TimerStartAbgleich_Tick(sender As Object, e As EventArgs) Handles TimerStartAbgleich.Tick
        StartCounter -= 1
        ' Starting at 20, ticks 1 to 19 show "in 19" down to "in 1", and tick 20 reaches 0 and
        ' starts. The timer stops before PerformClick so it cannot tick again while matching runs.
        If StartCounter = 0 Then
            lblAbgleichStart.Text = "Abgleich startet..."
            cmdAbbruch.Enabled = True
            TimerStartAbgleich.Stop()

            cmdStartAbgleich.PerformClick()

        Else
            lblAbgleichStart.Text = "Abgleich startet in " & StartCounter & " Sekunden..."
            ' The login form is hidden again on each tick while a supplier was given at startup.
            If Programmstartparameter.Lieferant <> "" Then
                FrmLogin.Hide()
            End If
        End If
    End Sub

    Public Sub Startparameter_Label()
        ' Meldung is not local, so each call replaces any text it held before.
        Meldung = "Programmstartparameter: " & vbCrLf
        ' The line repeats this run, for example "...\SynoNor.exe" /L:ABC /D for download
        ' only.
        Meldung &= """" & Application.StartupPath & "\SynoNor.exe"""
        Meldung &= " /L:" & lblAktuellerLieferantKuerzel.Text
        If chkSyncDownload.Checked Then Meldung &= " /D"
        If chkSyncArtikel.Checked Then Meldung &= " /A"
        lblStartparameter.Text = Meldung
    End Sub
    ''' <summary>
    ''' Fires for programmatic changes as well, keeping the label in step with any checkbox state.
    ''' </summary>
    Private Sub CHKChange(ByVal sender As Object, ByVal e As System.EventArgs)
        Startparameter_Label()
    End Sub

    ''' <summary>
    ''' Only a user click lands here, and it cancels the automatic start; nothing shown restarts the
    ''' countdown.
    ''' </summary>
    Private Sub ChkClick(ByVal sender As Object, ByVal e As System.EventArgs)
        TimerStartAbgleich.Stop()
        lblAbgleichStart.Text = "warten..."
        cmdAbbruch.Enabled = False
        cmdZwischenablage.Enabled = True
    End Sub

    Private Sub CmdAbbruch_Click(sender As Object, e As EventArgs) Handles cmdAbbruch.Click
        TimerStartAbgleich.Stop()

        lblAbgleichStart.Text = "warten..."
        cmdZwischenablage.Enabled = True
        PBar1.Visible = False
        lblPBar1.Visible = False
        ' The counter is never reset here, so the first cancel logs "(1)", the second "(2)", and
        ' so on.
        Abbruch_Angefordert_Counter = Abbruch_Angefordert_Counter + 1
        DGVStatus_Eintragen("Abbruch geklickt (" & Abbruch_Angefordert_Counter.ToString & ")")
        Protokoll.WriteEntry("Abbruch geklickt...", 999)
        ' A failed FTP disconnect is ignored so the worker is still asked to stop.
        Try
            ChilkatFTP.Disconnect()
        Catch ex As Exception
        End Try

        If BGWDownload.IsBusy = True Then
            ' CancelAsync only sets a request; the worker must check CancellationPending itself to
            ' end.
            BGWDownload.CancelAsync()
        End If

    End Sub


End Class
