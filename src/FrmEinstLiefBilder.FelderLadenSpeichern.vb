' Lets the user configure how supplier pictures are assigned. Each image field (local file name,
' web file name and image name, numbered 1 to 6, plus an order number) gets its text from a row of
' the Feldzuweisungen table on the supplier connection. Felderladen fills the text boxes from
' those rows, and FelderSpeichern and the lost-focus handlers write them back with single quotes
' doubled. A checkbox chooses the order-number source: either the stored swimageordernumber row,
' or the article-details ordernumber row together with local-file parameters, which Getcsvdaten
' loads and then locks. Separate buttons preview a picture link in an embedded browser and open
' the List & Label line editor on the marked text box.
Imports LL19
Imports combit.ListLabel19
Imports FirebirdSql.Data.FirebirdClient

Partial Public Class FrmEinstLiefBilder
    Inherits System.Windows.Forms.Form

    Private Sub WebBrowser_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser.DocumentCompleted

        ' The handler is attached only once the page has fully loaded, so a click anywhere on the
        ' shown picture page then runs Wb_click.
        If WebBrowser.ReadyState = WebBrowserReadyState.Complete Then
            WebBrowser.Document.AttachEventHandler("onclick", AddressOf Wb_click)
        End If

    End Sub

    Public Sub Wb_click(sender As Object, e As EventArgs)
        Try
            ' The link text goes to the shell, so the program registered for that URL or path
            ' opens it; failures are only logged, not shown.
            System.Diagnostics.Process.Start(lblVorschau.Text)
        Catch exc As Exception
            mdlAllgemein.Meldung = "Das Bild: " & lblVorschau.Text & " kann nicht geöffnet werden." & vbCrLf & exc.Message
            mdlAllgemein.Protokoll.WriteErrorEntry(mdlAllgemein.Meldung)
        End Try

    End Sub

    Private Sub CmdWebBildVorschau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWebBildVorschau.Click
        Try
            ' An empty link means there is nothing to preview, so the browser and its label are
            ' hidden.
            If lblVorschau.Text <> "" Then
                mdlAllgemein.Protokoll.WriteEntry("Bildlink wird aufgerufen:" & lblVorschau.Text, 999)
                WebBrowser.ScriptErrorsSuppressed = True
                ' New Uri throws on text that is not an absolute URI or path, and the Catch below
                ' then hides the browser without logging.
                WebBrowser.Url = New Uri(lblVorschau.Text)
                WebBrowser.Visible = True
                lblWebbrowser.Visible = True
            Else
                mdlAllgemein.Protokoll.WriteEntry("Kein Bild - Vorschauwerte sind leer.", 999)
                WebBrowser.Visible = False
                lblWebbrowser.Visible = False
            End If

        Catch exc As Exception
            WebBrowser.Visible = False
            lblWebbrowser.Visible = False
        End Try
    End Sub

    Private Sub CmdFX_LL_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdFX_LL.Click

        'Überprüfen, ob die Formel ein gültigen Wert enthält
        Dim FieldIsDefined As Boolean = False
        Dim Inhalt As String = ""
        Dim Variablenname As String = ""

        'Fehler wenn Preistabelle nicht geöffnet
        If Not mdlAllgemein.FormIsVisible("frmVorschau") Then
            ' Without an open preview form there are no fields to offer, so the label shows a
            ' warning and the button is disabled; nothing in this method enables it again.
            lblVorschau.Text = "<KEINE PREISTABELLE GEÖFFNET!>"
            lblVorschau.BackColor = Color.LightPink
            lblVorschau.Visible = True
            cmdFX_LL.Enabled = False
            Exit Sub
        Else
            ' Turns off the help button and variable sorting for the editor dialog opened below.
            LL.Core.LlSetOption(LlOption.HelpAvailable, 0)
            LL.Core.LlSetOption(LlOption.SortVariables, 0)

            Inhalt = MarkierteTextbox.Text
            'Den Variablennamen ermitteln
            Variablenname = MarkierteTextbox.Name
            ' Drops the "txt" control prefix, e.g. txtswimagename1 becomes swimagename1, which is
            ' passed upper-cased below as SWIMAGENAME1.
            If Variablenname.ToUpper.StartsWith("TXT") Then
                Variablenname = Mid(Variablenname, 4)
            End If

            Dim standardeditLLFXFieldType As LlFieldType = LlFieldType.Text

            ' Defines the List & Label variables and fields for this name, and the field count
            ' checked next decides FieldIsDefined.
            Call LL_DefineVars_and_fields(True, Variablenname.ToUpper)

            If LL.Fields.Count > 0 Then
                FieldIsDefined = True
            Else
                FieldIsDefined = False
            End If

            Try
                ' The dialog edits Inhalt in place; the text box only takes the new text when the
                ' call returns without an exception.
                LL.Core.LlDlgEditLine(Handle, Inhalt, standardeditLLFXFieldType, Variablenname, FieldIsDefined)
                MarkierteTextbox.Text = Inhalt
            Catch exc As Exception

            End Try
        End If

    End Sub

    Public Sub Felderladen()

        Dim ListofFile As New List(Of String)
        ' Limits the rows to assignments whose target table is s_articles_img.
        Dim Sqlstring As String = "Select Feldname,Feldzuweisung from Feldzuweisungen where (ZielTABELLE=" & "'" & "s_articles_img" & "'" & " ) ;"
        FBFillDataset("Feldzuweisungen_sarticleimg", FBDataAdapter_FELDZUWEISUNGEN_sarticleimg, "", Sqlstring, "", FB_CON_LieferantTabelle, Nothing)

        Me.Cursor = Cursors.WaitCursor

        For Each dRow As DataRow In FBDataset.Tables("Feldzuweisungen_sarticleimg").Rows


            ' Lower-casing makes the match below independent of the stored case; unknown names are
            ' ignored, and with duplicate names the last row wins.
            Dim Feldname As String = StringNOTDBNull(dRow("FELDNAME"), "").ToLower

            ' A DBNull assignment becomes an empty string.
            Dim Feldzuweisung As String = StringNOTDBNull(dRow("Feldzuweisung"), "")

            Select Case Feldname
                Case "swimagelocalfilename1"
                    txtswimagelocalfilename1.Text = Feldzuweisung
                Case "swimagelocalfilename2"
                    txtswimagelocalfilename2.Text = Feldzuweisung
                Case "swimagelocalfilename3"
                    txtswimagelocalfilename3.Text = Feldzuweisung
                Case "swimagelocalfilename4"
                    txtswimagelocalfilename4.Text = Feldzuweisung
                Case "swimagelocalfilename5"
                    txtswimagelocalfilename5.Text = Feldzuweisung
                Case "swimagelocalfilename6"
                    txtswimagelocalfilename6.Text = Feldzuweisung
                Case "swimagewebfilename1"
                    txtswimagewebfilename1.Text = Feldzuweisung
                Case "swimagewebfilename2"
                    txtswimagewebfilename2.Text = Feldzuweisung
                Case "swimagewebfilename3"
                    txtswimagewebfilename3.Text = Feldzuweisung
                Case "swimagewebfilename4"
                    txtswimagewebfilename4.Text = Feldzuweisung
                Case "swimagewebfilename5"
                    txtswimagewebfilename5.Text = Feldzuweisung
                Case "swimagewebfilename6"
                    txtswimagewebfilename6.Text = Feldzuweisung
                Case "swimagename1"
                    txtswimagename1.Text = Feldzuweisung
                Case "swimagename2"
                    txtswimagename2.Text = Feldzuweisung
                Case "swimagename3"
                    txtswimagename3.Text = Feldzuweisung
                Case "swimagename4"
                    txtswimagename4.Text = Feldzuweisung
                Case "swimagename5"
                    txtswimagename5.Text = Feldzuweisung
                Case "swimagename6"
                    txtswimagename6.Text = Feldzuweisung
            End Select

        Next

        ' The stored order-number row is read only when the field-list option is off; otherwise
        ' Getcsvdaten has already filled the box from s_articles_details. FEHLERFEHLERFEHLER is
        ' passed as the fallback value.
        If chkLokalDateiBilderWieFeldliste.Checked = False Then
            Sqlstring = "Select Feldzuweisung from Feldzuweisungen where feldname='swimageordernumber';"
            txtswimageordernumber.Text = FBGetOneStringValue(Sqlstring, "FEHLERFEHLERFEHLER", FB_CON_LieferantTabelle)
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ChkLokalDateiBilderWieFeldliste_CheckedChanged(sender As Object, e As EventArgs) Handles chkLokalDateiBilderWieFeldliste.CheckedChanged

        ' The field state is updated before the branch and again after the local-file controls are
        ' re-enabled.
        Call Dateitypfelder_aktivieren(Me)
        If chkLokalDateiBilderWieFeldliste.Checked = True Then
            ' When checked, the local-file parameters and the article-details order number are
            ' loaded and the controls are locked.
            Getcsvdaten()
        Else
            Lokaldateifelder_anzeigen(True)
            Call Dateitypfelder_aktivieren(Me)
        End If
    End Sub

    ''' <summary>
    ''' Enables or disables all local-file settings and the order-number box together.
    ''' </summary>
    Public Sub Lokaldateifelder_anzeigen(darstellen As Boolean)
        txtLokaldateiBilder.Enabled = darstellen
        ComboLokaldateiBilderTyp.Enabled = darstellen
        txtLOKALDATEIBilderTRENNER.Enabled = darstellen
        chkLokaldateiBilderHasHeader.Enabled = darstellen
        txtLOKALDATEIBilderQUOTE.Enabled = darstellen
        ComboLOKALDATEIBilderCode.Enabled = darstellen
        ComboLOKALDATEIBilderVAR.Enabled = darstellen
        txtswimageordernumber.Enabled = darstellen
    End Sub

    Private Sub Txtswimageordernumber_LostFocus(sender As Object, e As EventArgs) Handles txtswimageordernumber.LostFocus

        ' Saves on leaving the box, with quotes doubled, e.g. O'Neil becomes O''Neil in the
        ' statement.
        Dim Sqlstring As String = "update Feldzuweisungen set Feldzuweisung='" & Replace(txtswimageordernumber.Text, "'", "''") & "' where Feldzuweisungen.feldname='swimageordernumber';"
        FBExecuteSQLNonQuery(Sqlstring, FB_CON_LieferantTabelle, "")
    End Sub
    Private Sub Bildlostfocus(sender As Object, e As EventArgs)
        'Hier die Feldzuweisung Bild1-6 updaten (nur txtBild1-txtbild6)'
        'Die Preisfelder in der DB updaten
        Dim Wert As String = Replace(CType(sender, TextBox).Text, "'", "''")

        Try
            ' The field name is the control name after its first three characters, e.g.
            ' txtswimagename2 gives swimagename2; unlike FelderSpeichern it is not lower-cased.
            Dim Sqlstring As String = "Update Feldzuweisungen set Feldzuweisung='" & Wert & "' " &
                                   " where " &
                                   " Feldname='" & Mid(CType(sender, TextBox).Name, 4) & "'; "
            FBExecuteSQLNonQuery(Sqlstring, FB_CON_LieferantTabelle, "")
        Catch exc As Exception
            ' A failed update is logged, and the text box keeps its text.
            Meldung = "Fehler beim Schreiben der Preisfelder in die Datenbank: " & exc.Message
            Protokoll.WriteErrorEntry(Meldung)
        End Try

    End Sub

    ''' <summary>
    ''' Writes every text box whose name starts with TXTSWIMAGE back to its assignment row, using
    ''' the shared mdlAllgemein.ctl as the loop variable.
    ''' </summary>
    Public Sub FelderSpeichern()

        Dim Wert As String = ""

        'Alle Textboxen auslesen und in die Datenbank schreiben
        For Each mdlAllgemein.ctl In mdlAllgemein.AllControls(Me)
            'Die Controls swimage.... speichern
            If mdlAllgemein.ctl.Name.ToUpper.StartsWith("TXTSWIMAGE") Then
                ' A failed cast is swallowed so the loop goes on to the remaining controls.
                Try
                    Wert = CType(mdlAllgemein.ctl, TextBox).Text
                Catch exc As Exception
                End Try

                ' Single quotes are doubled so the value can sit inside the quoted SQL literal.
                Wert = mdlAllgemein.Replacestr(Wert, "'", "''")

                ' Drops the prefix and lower-cases the name, e.g. TXTSWIMAGENAME3 gives
                ' swimagename3, the same form Felderladen compares against.
                Dim Sqlstring12 As String = "update Feldzuweisungen set Feldzuweisung='" & Wert & "' where Feldzuweisungen.feldname='" & Mid(mdlAllgemein.ctl.Name, 4).ToLower & "' ;"
                Call mdlFBDatenbank.FBExecuteSQLNonQuery(Sqlstring12, FB_CON_LieferantTabelle, "")

            End If
        Next

        ' The order number also matches the TXTSWIMAGE prefix in the loop, and this statement
        ' writes the same row once more.
        Dim Sqlstring As String = "update Feldzuweisungen set Feldzuweisung='" & Replace(txtswimageordernumber.Text, "'", "''") & "' where Feldzuweisungen.feldname='swimageordernumber';"
        Call mdlFBDatenbank.FBExecuteSQLNonQuery(Sqlstring, FB_CON_LieferantTabelle, "")

    End Sub

    Public Sub Getcsvdaten()

        Dim sqlstring As String = ""
        ' Detaching the handler keeps the Text assignment below from firing SelectedIndexChanged;
        ' it is reattached at the end.
        RemoveHandler ComboLokaldateiBilderTyp.SelectedIndexChanged, AddressOf ComboLokaldateiBilderTyp_SelectedIndexChanged

        ' Each setting comes from the LIEFPARAMETER group of program parameters on the supplier
        ' connection.
        txtLokaldateiBilder.Text = FBGetProgrammParameter("LOKALDATEIFELDER", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle)
        ComboLokaldateiBilderTyp.Text = FBGetProgrammParameter("LOKALDATEIFELDERTYP", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle)
        txtLOKALDATEIBilderTRENNER.Text = FBGetProgrammParameter("LOKALDATEIFELDERTRENNER", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle)
        ' Read as a BOOLEAN parameter so it can set the checkbox directly.
        chkLokaldateiBilderHasHeader.Checked = FBGetProgrammParameter("LOKALDATEIFELDERHASHEADER", FBProgramParameterType.BOOLEAN, "LIEFPARAMETER", FB_CON_LieferantTabelle)
        txtLOKALDATEIBilderQUOTE.Text = FBGetProgrammParameter("LOKALDATEIFELDERQUOTE", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle)
        ComboLOKALDATEIBilderCode.Text = FBGetProgrammParameter("LOKALDATEIFELDERCODE", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle)
        ComboLOKALDATEIBilderVAR.Text = FBGetProgrammParameter("LOKALDATEIFELDERVAR", FBProgramParameterType.STRING, "LIEFPARAMETER", FB_CON_LieferantTabelle)

        ' Takes the order-number assignment of the article-details table, so pictures follow the
        ' same order number as the article field list.
        sqlstring = "Select Feldzuweisung from Feldzuweisungen where feldname='ordernumber' and zieltabelle='s_articles_details';"
        txtswimageordernumber.Text = FBGetOneStringValue(sqlstring, "FEHLERFEHLERFEHLER", FB_CON_LieferantTabelle)

        ' Locks the loaded settings so they cannot be edited while the field-list option is on.
        Lokaldateifelder_anzeigen(False)
        AddHandler ComboLokaldateiBilderTyp.SelectedIndexChanged, AddressOf ComboLokaldateiBilderTyp_SelectedIndexChanged

    End Sub

End Class
