' Settings form for supplier parameters that loads its fields from the "LIEFPARAMETER" section
' when it opens and writes them back when it closes. The setting for articles that no longer exist
' is kept as a keyword in the text box txtArtikNichtMehrVorhanden, and five radio buttons mirror
' it. On load the keyword selects a button, and each button click writes its own keyword into the
' box. The box is therefore the one place on the form where that choice is held between load and
' save.
Imports PureComponents.EntrySet.Controls

Public Class FrmEinstLiefAllgemein
    Private Sub FrmEinstLiefAllgemein_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' FormClosing fires on every way of closing the form, so the current field values,
        ' including the keyword set by the click handlers, are written back each time the form
        ' closes.
        Pure_Formularfelder_Schreiben(Me, "LIEFPARAMETER", FB_CON_LieferantTabelle, Nothing)
    End Sub

    Private Sub FrmEinstLiefAllgemein_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' This has to run before the Select Case below, because the Select Case reads the keyword
        ' that this call puts into txtArtikNichtMehrVorhanden.
        Pure_Formularfelder_Laden(Me, "LIEFPARAMETER", FB_CON_LieferantTabelle, Nothing)
        'und nun noch den Wert des Radiobuttons grpArtikelNichtMehrVorhanden setzen:
        Select Case txtArtikNichtMehrVorhanden.Text
            ' These five keywords must stay identical to the ones the click handlers write, or a
            ' saved choice won't show again on the next load.
            Case "INAKTIV"
                RadArtNichtMehrVorhanden_inaktiv.Checked = True
                RadArtNichtMehrVorhanden_belassen.Checked = False
                RadArtNichtMehrVorhanden_Abverkaufsetzen.Checked = False
                RadArtNichtMehrVorhanden_LassenbeiLagerbestand.Checked = False
                RadArtNichtMehrVorhanden_LagerNullAbverkauf.Checked = False
            Case "BELASSEN"
                RadArtNichtMehrVorhanden_inaktiv.Checked = False
                RadArtNichtMehrVorhanden_belassen.Checked = True
                RadArtNichtMehrVorhanden_Abverkaufsetzen.Checked = False
                RadArtNichtMehrVorhanden_LassenbeiLagerbestand.Checked = False
                RadArtNichtMehrVorhanden_LagerNullAbverkauf.Checked = False
            Case "ABVERKAUF"
                RadArtNichtMehrVorhanden_inaktiv.Checked = False
                RadArtNichtMehrVorhanden_belassen.Checked = False
                RadArtNichtMehrVorhanden_Abverkaufsetzen.Checked = True
                RadArtNichtMehrVorhanden_LassenbeiLagerbestand.Checked = False
                RadArtNichtMehrVorhanden_LagerNullAbverkauf.Checked = False
            Case "BELASSENBEILAGERBESTAND"
                RadArtNichtMehrVorhanden_inaktiv.Checked = False
                RadArtNichtMehrVorhanden_belassen.Checked = False
                RadArtNichtMehrVorhanden_Abverkaufsetzen.Checked = False
                RadArtNichtMehrVorhanden_LassenbeiLagerbestand.Checked = True
                RadArtNichtMehrVorhanden_LagerNullAbverkauf.Checked = False
            Case "LAGERNULLABVERKAUF"
                RadArtNichtMehrVorhanden_inaktiv.Checked = False
                RadArtNichtMehrVorhanden_belassen.Checked = False
                RadArtNichtMehrVorhanden_Abverkaufsetzen.Checked = False
                RadArtNichtMehrVorhanden_LassenbeiLagerbestand.Checked = False
                RadArtNichtMehrVorhanden_LagerNullAbverkauf.Checked = True
        End Select

        ' Meldung is declared outside this class. It builds the three-line help text for
        ' lblOnlyUpdate, with lines joined by vbNewLine.
        Meldung = "üblicherweise erfordert NorsaRel eine Artikeltabelle mit allen Artikeldaten." & vbNewLine
        Meldung += "wenn Sie diesen Haken setzen, dann wird NorsaRel nur die Daten aktualisieren, die bereits im Shop sind." & vbNewLine
        Meldung += "Die Aktualisierung bezieht sich dann üblicherweise auf den Lagerbestand oder den Preis - und weniger auf die Bezeichnungen, Bilder oder Kategorieeinträge."
        lblOnlyUpdate.Text = Meldung

        ' Outside the IDE the keyword box is shrunk to 0x0 instead of removed, so it stays on the
        ' form and keeps taking part in loading and saving. In the IDE it stays visible, so the
        ' stored keyword can be watched.
        If IsIde() = False Then
            'im Produktiveinsatz wird der eingeblendete Parameter txtArtikNichtMehrVorhanden auf Größe 0 gesetzt und ist damit unsichtbar
            txtArtikNichtMehrVorhanden.Size = New Size(0, 0)
        End If

        ' Logs with event id 999 that the form was opened.
        Protokoll.WriteEntry("Modul EinstLiefAllgemein wurde aufgerufen", 999)
    End Sub

    ''' <summary>
    ''' Each click handler first stores its keyword, then sets all five buttons explicitly, so
    ''' exactly one is checked whatever their grouping on the form.
    ''' </summary>
    Private Sub RadArtNichtMehrVorhanden_inaktiv_Click(sender As Object, e As EventArgs) Handles RadArtNichtMehrVorhanden_inaktiv.Click
        txtArtikNichtMehrVorhanden.Text = "INAKTIV"
        RadArtNichtMehrVorhanden_inaktiv.Checked = True
        RadArtNichtMehrVorhanden_belassen.Checked = False
        RadArtNichtMehrVorhanden_Abverkaufsetzen.Checked = False
        RadArtNichtMehrVorhanden_LassenbeiLagerbestand.Checked = False
        RadArtNichtMehrVorhanden_LagerNullAbverkauf.Checked = False
    End Sub

    ''' <summary>
    ''' Stores "BELASSEN" and leaves only the belassen button checked.
    ''' </summary>
    Private Sub RadArtNichtMehrVorhanden_belassen_Click(sender As Object, e As EventArgs) Handles RadArtNichtMehrVorhanden_belassen.Click
        txtArtikNichtMehrVorhanden.Text = "BELASSEN"
        RadArtNichtMehrVorhanden_inaktiv.Checked = False
        RadArtNichtMehrVorhanden_belassen.Checked = True
        RadArtNichtMehrVorhanden_Abverkaufsetzen.Checked = False
        RadArtNichtMehrVorhanden_LassenbeiLagerbestand.Checked = False
        RadArtNichtMehrVorhanden_LagerNullAbverkauf.Checked = False
    End Sub

    ''' <summary>
    ''' Stores "ABVERKAUF" and leaves only the Abverkaufsetzen button checked.
    ''' </summary>
    Private Sub RadArtNichtMehrVorhanden_Abverkaufsetzen_Click(sender As Object, e As EventArgs) Handles RadArtNichtMehrVorhanden_Abverkaufsetzen.Click
        txtArtikNichtMehrVorhanden.Text = "ABVERKAUF"
        RadArtNichtMehrVorhanden_inaktiv.Checked = False
        RadArtNichtMehrVorhanden_belassen.Checked = False
        RadArtNichtMehrVorhanden_Abverkaufsetzen.Checked = True
        RadArtNichtMehrVorhanden_LassenbeiLagerbestand.Checked = False
        RadArtNichtMehrVorhanden_LagerNullAbverkauf.Checked = False
    End Sub

    ''' <summary>
    ''' The button name says LassenbeiLagerbestand, but the keyword written is
    ''' "BELASSENBEILAGERBESTAND", which is the one the load handler matches.
    ''' </summary>
    Private Sub RadArtNichtMehrVorhanden_LassenbeiLagerbestand_Click(sender As Object, e As EventArgs) Handles RadArtNichtMehrVorhanden_LassenbeiLagerbestand.Click
        txtArtikNichtMehrVorhanden.Text = "BELASSENBEILAGERBESTAND"
        RadArtNichtMehrVorhanden_inaktiv.Checked = False
        RadArtNichtMehrVorhanden_belassen.Checked = False
        RadArtNichtMehrVorhanden_Abverkaufsetzen.Checked = False
        RadArtNichtMehrVorhanden_LassenbeiLagerbestand.Checked = True
        RadArtNichtMehrVorhanden_LagerNullAbverkauf.Checked = False
    End Sub

    ''' <summary>
    ''' Stores "LAGERNULLABVERKAUF", the last of the five keywords the load handler recognizes.
    ''' </summary>
    Private Sub RadArtNichtMehrVorhanden_LagerNullAbverkauf_Click(sender As Object, e As EventArgs) Handles RadArtNichtMehrVorhanden_LagerNullAbverkauf.Click
        txtArtikNichtMehrVorhanden.Text = "LAGERNULLABVERKAUF"
        RadArtNichtMehrVorhanden_inaktiv.Checked = False
        RadArtNichtMehrVorhanden_belassen.Checked = False
        RadArtNichtMehrVorhanden_Abverkaufsetzen.Checked = False
        RadArtNichtMehrVorhanden_LassenbeiLagerbestand.Checked = False
        RadArtNichtMehrVorhanden_LagerNullAbverkauf.Checked = True
    End Sub
End Class
