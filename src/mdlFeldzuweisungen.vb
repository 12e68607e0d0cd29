' Keeps the field-assignment editor of a form working by looking its controls up by lower-cased
' name in one shared hashtable, which GetAlleFormularControls must fill for the current form
' before any other routine runs. Most routines check a control's runtime type and then cast it
' either to a standard Windows Forms control or to the matching PureComponents control.
' Formular_DGVFuellen sets up the grid and returns a column-name-to-index map, and
' Formular_DGVShowFirstRow needs that map to copy the first displayed row into the labels, text
' boxes and checkboxes. Formular_CheckGesperrt and Formular_Felddarstellung then enable, disable,
' check or hide those controls. The Vorgabe routines show and apply a stored default read from the
' Feldzuweisungen table by the ID held in lblid. Formular_LL_FX_Click opens the List & Label line
' editor on the current assignment and writes the result back.
Imports combit.ListLabel19

Module mdlFeldzuweisungen

    ''' <summary>
    ''' Shared registry of the form last passed to GetAlleFormularControls, mapping lower-cased
    ''' control names to controls; every lookup in this module therefore uses lower-case literals
    ''' such as "lblid" or "txtfeldzuweisung".
    ''' </summary>
    Public AlleFormularControls_Hash As New Collections.Hashtable
    ''' <summary>
    ''' Name of the target field last opened in the formula editor; GetAlleFormularControls resets
    ''' it to empty and Formular_LL_FX_Click sets it from lblfeldname.
    ''' </summary>
    Public Formular_FX_LetztesZielFeld As String = ""
    ''' <summary>
    ''' Read in this module only by Formular_CheckGesperrt, where True forces chkinaktiv unchecked
    ''' and disabled whatever the lock state is.
    ''' </summary>
    Public Feldzuweisung_Ist_Pflichtfeld As Boolean = False

    ''' <summary>
    ''' Must run for a form before any other routine here touches it, because all of them read only
    ''' the registry and never the form's own control tree.
    ''' </summary>
    Public Sub GetAlleFormularControls(ByVal Formular As System.Windows.Forms.Form)
        'Suche alle Formularcontrols und übergebe sie an die öffentliche Liste der Formularcontrols
        Dim AlleFormularcontrols As Collections.ArrayList = mdlAllgemein.AllControls(Formular)
        ' Cleared first so that controls from a previously registered form cannot be found by name
        ' after switching forms.
        AlleFormularControls_Hash.Clear()
        For Each ctl In AlleFormularcontrols
            ' Keys ignore case, so when two controls share a name that differs only in case, or
            ' the same name sits in different containers, the first one returned by AllControls is
            ' kept and the later ones are skipped; Hashtable.Add would otherwise throw on the
            ' duplicate key.
            If Not AlleFormularControls_Hash.Contains(ctl.Name.ToLower) Then
                AlleFormularControls_Hash.Add(ctl.Name.ToLower, CType(ctl, Control))
            End If
        Next

        ' Rebuilding the registry also forgets the last formula-editor target, so it starts empty
        ' for each registered form.
        Formular_FX_LetztesZielFeld = ""
    End Sub

    ''' <summary>
    ''' Hides the technical labels (ID, target table, field type, description, possible values) by
    ''' shrinking each one to 0 x 0 pixels; any label that is not registered is skipped. Their Text
    ''' is left intact, and later code reads it, for example lblid in the Vorgabe queries and
    ''' lblfeldtyp in the formula editor.
    ''' </summary>
    Public Sub Formular_DontShowIDEInformation(ByVal Formular As System.Windows.Forms.Form)

        If AlleFormularControls_Hash.ContainsKey("lblid") = True Then
            Dim ctl As System.Windows.Forms.Label = CType(AlleFormularControls_Hash("lblid"), Label)
            ctl.Size = New System.Drawing.Size(0, 0)
        End If

        If AlleFormularControls_Hash.ContainsKey("lblzieltabelle") = True Then
            Dim ctl As Label = CType(AlleFormularControls_Hash("lblzieltabelle"), Label)
            ctl.Size = New System.Drawing.Size(0, 0)
        End If

        If AlleFormularControls_Hash.ContainsKey("lblfeldtyp") = True Then
            Dim ctl As Label = CType(AlleFormularControls_Hash("lblfeldtyp"), Label)
            ctl.Size = New System.Drawing.Size(0, 0)
        End If

        If AlleFormularControls_Hash.ContainsKey("lblfeldbeschreibung") = True Then
            Dim ctl As Label = CType(AlleFormularControls_Hash("lblfeldbeschreibung"), Label)
            ctl.Size = New System.Drawing.Size(0, 0)
        End If

        If AlleFormularControls_Hash.ContainsKey("lblpossiblevalues") = True Then
            Dim ctl As Label = CType(AlleFormularControls_Hash("lblpossiblevalues"), Label)
            ctl.Size = New System.Drawing.Size(0, 0)
        End If

        ' Repaints the form at once so the shrunken labels disappear before the method returns.
        Formular.Refresh()

        ' Only the possible-values label loses its text, and only after the repaint; the other
        ' labels keep theirs because later routines read them.
        If AlleFormularControls_Hash.ContainsKey("lblpossiblevalues") = True Then
            Dim ctl As Label = CType(AlleFormularControls_Hash("lblpossiblevalues"), Label)
            ctl.Text = ""
        End If

    End Sub


    ''' <summary>
    ''' Shows the stored default and its description for the field whose ID sits in lblid, places
    ''' the close button beside it and, when allowed, the apply button below that. Requires lblid to
    ''' be registered and to hold the numeric ID, since its text is appended directly to both SQL
    ''' statements.
    ''' </summary>
    Public Sub Formular_VorgabeClick(ByVal Formular As System.Windows.Forms.Form)

        Dim VorgabeBezeichnung As String
        Dim isGesperrt As Boolean

        'Gesperrt-Status abfragen
        If mdlFBDatenbank.FBGetOneStringValue("Select Gesperrt from Feldzuweisungen where Feldzuweisungen.ID=" & CType(AlleFormularControls_Hash("lblid"), Label).Text, "FALSE", Nothing).Trim.ToUpper = "TRUE" Then
            isGesperrt = True
        Else
            isGesperrt = False

        End If
        ' Builds one string in Firebird SQL: default, CR LF from ASCII_CHAR(13) and
        ' ASCII_CHAR(10), then the description, with nulls coalesced to empty. For example Vorgabe
        ' "0" and vorgabebez "Zero" give "0", a line break and "Zero". If both are empty, only CR
        ' LF remains, and Trim removes it to "".
        VorgabeBezeichnung = mdlFBDatenbank.FBGetOneStringValue("SELECT (coalesce(feldzuweisungen.Vorgabe,'')||ASCII_CHAR(13)||ASCII_CHAR(10)||coalesce(feldzuweisungen.vorgabebez,'')) as VorgabeBezeichnung from Feldzuweisungen where ID=" & CType(AlleFormularControls_Hash("lblid"), Label).Text, "", Nothing).Trim
        ' The fallback text is also used as a marker further down, where it keeps the apply button
        ' from being shown.
        If VorgabeBezeichnung = "" Or VorgabeBezeichnung = vbNewLine Then VorgabeBezeichnung = "keine Vorgabe vorhanden!"

        If AlleFormularControls_Hash.ContainsKey("txtvorgabe") Then
            ' The type name is compared as an exact full name; any other type is handled as a
            ' PureComponents EditBox in the Else branch.
            If AlleFormularControls_Hash("txtvorgabe").GetType.ToString = "System.Windows.Forms.TextBox" Then
                Dim ctl As TextBox = CType(AlleFormularControls_Hash("txtvorgabe"), TextBox)
                ' A box that is already visible is hidden together with its close button, so a
                ' repeated click shows it again from the hidden state with freshly queried text.
                If ctl.Visible = True Then
                    ctl.Visible = False
                    If AlleFormularControls_Hash.ContainsKey("cmdvorgabeclose") Then
                        Dim cmd As Button = CType(AlleFormularControls_Hash("cmdvorgabeclose"), Button)
                        cmd.Visible = False
                    End If
                End If

                ctl.Text = VorgabeBezeichnung
                ' The box is as wide as the form minus 300 pixels and left-aligned with
                ' txtfeldzuweisung; a form 1000 pixels wide gives a 700-pixel box.
                ctl.Width = Formular.Width - 300
                ctl.Left = CType(AlleFormularControls_Hash("txtfeldzuweisung"), TextBox).Left
                ctl.Visible = True
                ctl.BringToFront()
            Else
                'Nach PureComponents
                Dim ctl As PureComponents.EntrySet.Controls.EditBox = CType(AlleFormularControls_Hash("txtvorgabe"), PureComponents.EntrySet.Controls.EditBox)
                If ctl.Visible = True Then
                    ctl.Visible = False
                    If AlleFormularControls_Hash.ContainsKey("cmdvorgabeclose") Then
                        Dim cmd As PureComponents.EntrySet.Controls.Button = CType(AlleFormularControls_Hash("cmdvorgabeclose"), PureComponents.EntrySet.Controls.Button)
                        cmd.Visible = False
                    End If
                End If

                ctl.Text = VorgabeBezeichnung
                ' The box goes 100 pixels right of the grid's left edge, with its bottom edge on
                ' the grid's bottom edge (Y = grid top + grid height - box height). A grid at (10,
                ' 50) that is 400 high, with a box 120 high, puts the box at (110, 330).
                ctl.Location = New System.Drawing.Point(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).Location.X + 100, CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).Location.Y + CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).Height - ctl.Height)
                ' In this layout the width is the form width minus 200, so a 1000-pixel form gives
                ' an 800-pixel box.
                ctl.Width = Formular.Width - 200
                ctl.Visible = True
                ctl.BringToFront()
            End If

        End If

        ' The close button is placed whether or not a default exists, so the user can always
        ' dismiss the box, including when it shows the fallback text.
        If AlleFormularControls_Hash.ContainsKey("cmdvorgabeclose") Then
            If AlleFormularControls_Hash("cmdvorgabeclose").GetType.ToString = "System.Windows.Forms.Button" Then
                Dim cmd As Button = CType(AlleFormularControls_Hash("cmdvorgabeclose"), Button)
                ' Standard layout: the button's right edge touches the left edge of
                ' txtfeldzuweisung, and its top lines up with the default box.
                cmd.Left = CType(AlleFormularControls_Hash("txtfeldzuweisung"), TextBox).Location.X - cmd.Width
                cmd.Top = CType(AlleFormularControls_Hash("txtvorgabe"), TextBox).Top
                cmd.Visible = True
                cmd.BringToFront()
            Else
                Dim cmd As PureComponents.EntrySet.Controls.Button = CType(AlleFormularControls_Hash("cmdvorgabeclose"), PureComponents.EntrySet.Controls.Button)
                ' PureComponents layout: the button's right edge touches the left edge of the
                ' default box itself, and its top lines up with the box.
                cmd.Left = CType(AlleFormularControls_Hash("txtvorgabe"), PureComponents.EntrySet.Controls.EditBox).Location.X - cmd.Width
                cmd.Top = CType(AlleFormularControls_Hash("txtvorgabe"), PureComponents.EntrySet.Controls.EditBox).Top
                cmd.Visible = True
                cmd.BringToFront()
            End If

        End If

        ' The apply button appears only when the text has no "MAGICBUTTON" (in any case), is not
        ' the fallback message and the record is not locked. Otherwise its visibility stays as it
        ' was; the close handler is what hides it.
        If Not VorgabeBezeichnung.ToUpper.Contains("MAGICBUTTON") And Not VorgabeBezeichnung.Contains("keine Vorgabe vorhanden!") Then
            If Not isGesperrt Then
                If AlleFormularControls_Hash.ContainsKey("cmdvorgabeuebernehmen") Then
                    ' The branch follows the type of txtvorgabe, not of the apply button, so both
                    ' buttons must belong to the same control family as the box.
                    If AlleFormularControls_Hash("txtvorgabe").GetType.ToString = "System.Windows.Forms.TextBox" Then
                        Dim cmd As Button = CType(AlleFormularControls_Hash("cmdvorgabeuebernehmen"), Button)
                        ' Placed 20 pixels below the close button and left-aligned with it; a
                        ' close button at top 200 and height 30 puts this button at top 250.
                        cmd.Top = CType(AlleFormularControls_Hash("cmdvorgabeclose"), Button).Top + CType(AlleFormularControls_Hash("cmdvorgabeclose"), Button).Height + 20
                        cmd.Left = CType(AlleFormularControls_Hash("cmdvorgabeclose"), Button).Left
                        cmd.Visible = True
                    Else
                        Dim cmd As PureComponents.EntrySet.Controls.Button = CType(AlleFormularControls_Hash("cmdvorgabeuebernehmen"), PureComponents.EntrySet.Controls.Button)
                        cmd.Top = CType(AlleFormularControls_Hash("cmdvorgabeclose"), PureComponents.EntrySet.Controls.Button).Top + CType(AlleFormularControls_Hash("cmdvorgabeclose"), PureComponents.EntrySet.Controls.Button).Height + 20
                        cmd.Left = CType(AlleFormularControls_Hash("cmdvorgabeclose"), PureComponents.EntrySet.Controls.Button).Left
                        cmd.Visible = True
                    End If

                End If

            End If

        End If
    End Sub

    ''' <summary>
    ''' Click handler that copies the raw default, without its description and without trimming,
    ''' into txtfeldzuweisung and overwrites whatever was there.
    ''' </summary>
    Public Sub Formular_CMDVorgabeUebernehmen_click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim VorgabeBezeichnung As String
        VorgabeBezeichnung = mdlFBDatenbank.FBGetOneStringValue("SELECT (feldzuweisungen.Vorgabe) as VorgabeBezeichnung from Feldzuweisungen where ID=" & CType(AlleFormularControls_Hash("lblid"), Label).Text, "", Nothing)

        ' An empty or null default leaves the current assignment unchanged, so the user does not
        ' lose text to a blank default.
        If VorgabeBezeichnung <> "" Then
            CType(AlleFormularControls_Hash("txtfeldzuweisung"), TextBox).Text = VorgabeBezeichnung
        End If

    End Sub
    ''' <summary>
    ''' Hides the default box and both of its buttons. Which cast is used depends only on the type
    ''' of txtvorgabe.
    ''' </summary>
    Public Sub Formular_cmdVorgabeClose_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        If AlleFormularControls_Hash("txtvorgabe").GetType.ToString = "System.Windows.Forms.TextBox" Then
            ' Each control is hidden in its own Try, so a missing or differently typed control
            ' cannot keep the others from being hidden.
            Try : CType(AlleFormularControls_Hash("txtvorgabe"), TextBox).Visible = False : Catch ex As Exception : End Try
            Try : CType(AlleFormularControls_Hash("cmdvorgabeclose"), Button).Visible = False : Catch ex As Exception : End Try
            Try : CType(AlleFormularControls_Hash("cmdvorgabeuebernehmen"), Button).Visible = False : Catch ex As Exception : End Try
        Else
            'PureComponents
            Try : CType(AlleFormularControls_Hash("txtvorgabe"), PureComponents.EntrySet.Controls.EditBox).Visible = False : Catch ex As Exception : End Try
            Try : CType(AlleFormularControls_Hash("cmdvorgabeclose"), PureComponents.EntrySet.Controls.Button).Visible = False : Catch ex As Exception : End Try
            Try : CType(AlleFormularControls_Hash("cmdvorgabeuebernehmen"), PureComponents.EntrySet.Controls.Button).Visible = False : Catch ex As Exception : End Try
        End If

    End Sub
    ''' <summary>
    ''' Configures the LightGrid named DGVName as a read-only, whole-row-selection list with a
    ''' header and a selection status row, rebuilds its columns from Spalten, and returns the column
    ''' name to zero-based index map. Returns Nothing when the grid is not registered.
    ''' Formular_DGVShowFirstRow needs the map to read cells by name.
    ''' </summary>
    Public Function Formular_DGVFuellen(Optional ByVal Spalten As Generic.List(Of String) = Nothing, Optional ByVal DGVName As String = "") As Collections.Hashtable

        Dim HashSpaltenindex As New Collections.Hashtable
        HashSpaltenindex.Clear()

        If DGVName = "" Then DGVName = "dgvfelder"

        If Not AlleFormularControls_Hash.ContainsKey(DGVName) Then Return Nothing
        ' ShowGridHeader is set False here and set True again further down, so the final state is
        ' a visible header.
        CType(AlleFormularControls_Hash(DGVName), PureComponents.EntrySet.Lists.LightGrid).ShowFilterRow = False
        CType(AlleFormularControls_Hash(DGVName), PureComponents.EntrySet.Lists.LightGrid).ShowFxRow = False
        CType(AlleFormularControls_Hash(DGVName), PureComponents.EntrySet.Lists.LightGrid).ShowGridHeader = False
        CType(AlleFormularControls_Hash(DGVName), PureComponents.EntrySet.Lists.LightGrid).AllowBanding = False
        CType(AlleFormularControls_Hash(DGVName), PureComponents.EntrySet.Lists.LightGrid).ShowListNavigator = False
        CType(AlleFormularControls_Hash(DGVName), PureComponents.EntrySet.Lists.LightGrid).ShowTotalRow = False
        CType(AlleFormularControls_Hash(DGVName), PureComponents.EntrySet.Lists.LightGrid).ShowAlternateRows = True

        CType(AlleFormularControls_Hash(DGVName), PureComponents.EntrySet.Lists.LightGrid).AllowEditing = False ' Now this example can not be edited by the user.
        CType(AlleFormularControls_Hash(DGVName), PureComponents.EntrySet.Lists.LightGrid).ShowInsertRow = False
        CType(AlleFormularControls_Hash(DGVName), PureComponents.EntrySet.Lists.LightGrid).ShowSelectedCellBorder = False ' just to prevent some UI glitches
        CType(AlleFormularControls_Hash(DGVName), PureComponents.EntrySet.Lists.LightGrid).SelectionMode = PureComponents.EntrySet.Lists.LightGridSelectionMode.EntireRow
        ' If setting the tracking style throws, the error is swallowed so the rest of the setup
        ' still runs.
        Try
            CType(AlleFormularControls_Hash(DGVName), PureComponents.EntrySet.Lists.LightGrid).Style.ListStyle.TrackingMode = PureComponents.EntrySet.Lists.LightGridTrackingMode.Row
        Catch ex As Exception
        End Try

        CType(AlleFormularControls_Hash(DGVName), PureComponents.EntrySet.Lists.LightGrid).AllowColumnWidthChange = True
        CType(AlleFormularControls_Hash(DGVName), PureComponents.EntrySet.Lists.LightGrid).AllowSorting = True
        CType(AlleFormularControls_Hash(DGVName), PureComponents.EntrySet.Lists.LightGrid).AllowRowHeightChange = True
        CType(AlleFormularControls_Hash(DGVName), PureComponents.EntrySet.Lists.LightGrid).AllowFixedColumnChange = False
        CType(AlleFormularControls_Hash(DGVName), PureComponents.EntrySet.Lists.LightGrid).ShowStatusRow = True
        CType(AlleFormularControls_Hash(DGVName), PureComponents.EntrySet.Lists.LightGrid).StatusRowMode = PureComponents.EntrySet.Lists.LightGridStatusRowMode.Selection

        CType(AlleFormularControls_Hash(DGVName), PureComponents.EntrySet.Lists.LightGrid).ShowGridHeader = True
        CType(AlleFormularControls_Hash(DGVName), PureComponents.EntrySet.Lists.LightGrid).HeaderText = "Feldzuweisung"

        CType(AlleFormularControls_Hash(DGVName), PureComponents.EntrySet.Lists.LightGrid).StatusRowText = "Feldzuweisung"
        Try : CType(AlleFormularControls_Hash(DGVName), PureComponents.EntrySet.Lists.LightGrid).Style.ListStyle.AlternatingRowBackColor = Color.LightYellow : Catch ex As Exception : End Try

        ' Existing columns are removed first so that repeated calls rebuild the grid rather than
        ' append duplicate columns.
        Try : CType(AlleFormularControls_Hash(DGVName), PureComponents.EntrySet.Lists.LightGrid).Columns.Clear() : Catch ex As Exception : End Try

        ' Default column set. Its order fixes the returned indices: FELDNAME is 0, FELDZUWEISUNG
        ' 5, ID 13 and POSSIBLEVALUES 16.
        If IsNothing(Spalten) Then
            Spalten = New Generic.List(Of String)
            Spalten.Clear()
            Spalten.Add("FELDNAME")
            Spalten.Add("FELDTYP")
            Spalten.Add("FELDBESCHREIBUNG")
            Spalten.Add("ZIELTABELLE")
            Spalten.Add("FELDLAENGE")
            Spalten.Add("FELDZUWEISUNG")
            Spalten.Add("VORGABE")
            Spalten.Add("FELDNOUPDATE")
            Spalten.Add("HTML")
            Spalten.Add("HTML_SCHRIFTART")
            Spalten.Add("PFLICHT")
            Spalten.Add("INAKTIV")
            Spalten.Add("CHANGETIME")
            Spalten.Add("ID")
            Spalten.Add("GESPERRT")
            Spalten.Add("USEDIDENTIFIERS")
            Spalten.Add("POSSIBLEVALUES")
        End If

        ' IST_REFERENZ is kept only for the programs SQLITE2BB and SQLITE2JTL. Remove acts on the
        ' list object the caller passed in, so the caller's list loses that entry as well.
        If CSProgrammName.ToUpper <> "SQLITE2BB" And CSProgrammName.ToUpper <> "SQLITE2JTL" Then
            If Spalten.Contains("IST_REFERENZ") Then
                Spalten.Remove("IST_REFERENZ")
            End If
        End If

        Dim spaltenindex As Integer = 0
        ' Each column definition comes from mdlLL_Felder.DefineDGVFelderCol, and the index counts
        ' in list order. A name that appears twice in Spalten makes HashSpaltenindex.Add throw.
        For Each Spalte In Spalten


            CType(AlleFormularControls_Hash(DGVName), PureComponents.EntrySet.Lists.LightGrid).Columns.Add(mdlLL_Felder.DefineDGVFelderCol(Spalte))
            HashSpaltenindex.Add(Spalte, spaltenindex)
            spaltenindex = spaltenindex + 1

        Next


        ' No columns stay frozen, so all columns scroll horizontally together.
        CType(AlleFormularControls_Hash(DGVName), PureComponents.EntrySet.Lists.LightGrid).FixedColumns = 0
        Return HashSpaltenindex

    End Function

    ''' <summary>
    ''' Selects the first displayed row and copies its cells into the registered detail controls,
    ''' finding each cell through the map from Formular_DGVFuellen. Returns False when the grid is
    ''' missing or empty. Otherwise it returns True, even if copying stopped partway on an error.
    ''' </summary>
    Public Function Formular_DGVShowFirstRow(ByVal HashSpaltenindex As Collections.Hashtable) As Boolean

        If Not AlleFormularControls_Hash.ContainsKey("dgvfelder") Then Return False


        CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).Refresh()

        ' An empty grid returns before DrawedRows(0) is touched, since there would be no displayed
        ' row to read.
        If CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).Rows.Count = 0 Then Return False

        Try
            ' DrawedRows(0).Index maps the first displayed row back to its position in Rows; after
            ' sorting, that row need not be Rows(0).
            CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).Rows(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).DrawedRows(0).Index).Selected = True
            ' StringNOTDBNull turns a null cell into "". A name that is missing from the map
            ' yields Nothing, which CInt turns into 0, so column 0 is read for it.
            If AlleFormularControls_Hash.ContainsKey("lblfeldname") Then CType(AlleFormularControls_Hash("lblfeldname"), Label).Text = StringNOTDBNull(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).Rows(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).DrawedRows(0).Index).Cells(CInt(HashSpaltenindex("FELDNAME"))).Text, "")
            If AlleFormularControls_Hash.ContainsKey("lblid") Then CType(AlleFormularControls_Hash("lblid"), Label).Text = StringNOTDBNull(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).Rows(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).DrawedRows(0).Index).Cells(CInt(HashSpaltenindex("ID"))).Text, "")
            If AlleFormularControls_Hash.ContainsKey("lblzieltabelle") Then CType(AlleFormularControls_Hash("lblzieltabelle"), Label).Text = StringNOTDBNull(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).Rows(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).DrawedRows(0).Index).Cells(CInt(HashSpaltenindex("ZIELTABELLE"))).Text, "")
            If AlleFormularControls_Hash.ContainsKey("lblfeldbeschreibung") Then CType(AlleFormularControls_Hash("lblfeldbeschreibung"), Label).Text = StringNOTDBNull(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).Rows(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).DrawedRows(0).Index).Cells(CInt(HashSpaltenindex("FELDBESCHREIBUNG"))).Text, "")
            If AlleFormularControls_Hash.ContainsKey("lblfeldtyp") Then CType(AlleFormularControls_Hash("lblfeldtyp"), Label).Text = StringNOTDBNull(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).Rows(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).DrawedRows(0).Index).Cells(CInt(HashSpaltenindex("FELDTYP"))).Text, "")
            If AlleFormularControls_Hash.ContainsKey("lblpossiblevalues") Then CType(AlleFormularControls_Hash("lblpossiblevalues"), Label).Text = StringNOTDBNull(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).Rows(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).DrawedRows(0).Index).Cells(CInt(HashSpaltenindex("POSSIBLEVALUES"))).Text, "")
            ' Besides loading the assignment text, the text box is opened to drag and drop.
            If AlleFormularControls_Hash.ContainsKey("txtfeldzuweisung") Then CType(AlleFormularControls_Hash("txtfeldzuweisung"), TextBox).Text = StringNOTDBNull(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).Rows(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).DrawedRows(0).Index).Cells(CInt(HashSpaltenindex("FELDZUWEISUNG"))).Text, "") : CType(AlleFormularControls_Hash("txtfeldzuweisung"), TextBox).AllowDrop = True


            If AlleFormularControls_Hash.ContainsKey("txtvorgabe") Then
                If AlleFormularControls_Hash("txtvorgabe").GetType.ToString = "System.Windows.Forms.TextBox" Then
                    CType(AlleFormularControls_Hash("txtvorgabe"), TextBox).Text = StringNOTDBNull(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).Rows(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).DrawedRows(0).Index).Cells(CInt(HashSpaltenindex("VORGABE"))).Text, "")
                Else
                    CType(AlleFormularControls_Hash("txtvorgabe"), PureComponents.EntrySet.Controls.EditBox).Text = StringNOTDBNull(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).Rows(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).DrawedRows(0).Index).Cells(CInt(HashSpaltenindex("VORGABE"))).Text, "")
                End If
            End If
            If AlleFormularControls_Hash.ContainsKey("chkfeldnoupdate") Then
                If AlleFormularControls_Hash("chkfeldnoupdate").GetType.ToString = "System.Windows.Forms.CheckBox" Then
                    ' BooleanNotDBnull turns the cell text into a Boolean and falls back to False
                    ' for a null cell.
                    CType(AlleFormularControls_Hash("chkfeldnoupdate"), CheckBox).Checked = BooleanNotDBnull(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).Rows(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).DrawedRows(0).Index).Cells(CInt(HashSpaltenindex("FELDNOUPDATE"))).Text, False)
                Else
                    CType(AlleFormularControls_Hash("chkfeldnoupdate"), PureComponents.EntrySet.Controls.CheckBox).Checked = BooleanNotDBnull(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).Rows(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).DrawedRows(0).Index).Cells(CInt(HashSpaltenindex("FELDNOUPDATE"))).Text, False)
                End If
            End If

            If AlleFormularControls_Hash.ContainsKey("chkistreferenzbb") Then
                If AlleFormularControls_Hash("chkistreferenzbb").GetType.ToString = "System.Windows.Forms.CheckBox" Then
                    ' Both reference checkboxes, the BB and BBS variants, take their value from
                    ' the same ISTREFERENZ column.
                    CType(AlleFormularControls_Hash("chkistreferenzbb"), CheckBox).Checked = BooleanNotDBnull(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).Rows(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).DrawedRows(0).Index).Cells(CInt(HashSpaltenindex("ISTREFERENZ"))).Text, False)
                Else
                    CType(AlleFormularControls_Hash("chkistreferenzbb"), PureComponents.EntrySet.Controls.CheckBox).Checked = BooleanNotDBnull(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).Rows(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).DrawedRows(0).Index).Cells(CInt(HashSpaltenindex("ISTREFERENZ"))).Text, False)
                End If
            End If

            If AlleFormularControls_Hash.ContainsKey("chkistreferenzbbs") Then
                If AlleFormularControls_Hash("chkistreferenzbbs").GetType.ToString = "System.Windows.Forms.CheckBox" Then
                    CType(AlleFormularControls_Hash("chkistreferenzbbs"), CheckBox).Checked = BooleanNotDBnull(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).Rows(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).DrawedRows(0).Index).Cells(CInt(HashSpaltenindex("ISTREFERENZ"))).Text, False)
                Else
                    CType(AlleFormularControls_Hash("chkistreferenzbbs"), PureComponents.EntrySet.Controls.CheckBox).Checked = BooleanNotDBnull(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).Rows(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).DrawedRows(0).Index).Cells(CInt(HashSpaltenindex("ISTREFERENZ"))).Text, False)
                End If
            End If

            If AlleFormularControls_Hash.ContainsKey("chkhtml") Then
                If AlleFormularControls_Hash("chkhtml").GetType.ToString = "System.Windows.Forms.CheckBox" Then
                    ' The HTML flag and the HTML font flag each come from their own column;
                    ' whether they are visible is decided separately in Dont_Show_HTML_CHECKBOX.
                    CType(AlleFormularControls_Hash("chkhtml"), CheckBox).Checked = BooleanNotDBnull(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).Rows(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).DrawedRows(0).Index).Cells(CInt(HashSpaltenindex("HTML"))).Text, False)
                Else
                    CType(AlleFormularControls_Hash("chkhtml"), PureComponents.EntrySet.Controls.CheckBox).Checked = BooleanNotDBnull(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).Rows(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).DrawedRows(0).Index).Cells(CInt(HashSpaltenindex("HTML"))).Text, False)
                End If
            End If

            If AlleFormularControls_Hash.ContainsKey("chkhtml_schriftart") Then
                If AlleFormularControls_Hash("chkhtml_schriftart").GetType.ToString = "System.Windows.Forms.CheckBox" Then
                    CType(AlleFormularControls_Hash("chkhtml_schriftart"), CheckBox).Checked = BooleanNotDBnull(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).Rows(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).DrawedRows(0).Index).Cells(CInt(HashSpaltenindex("HTML_SCHRIFTART"))).Text, False)
                Else
                    CType(AlleFormularControls_Hash("chkhtml_schriftart"), PureComponents.EntrySet.Controls.CheckBox).Checked = BooleanNotDBnull(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).Rows(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).DrawedRows(0).Index).Cells(CInt(HashSpaltenindex("HTML_SCHRIFTART"))).Text, False)
                End If
            End If

            If AlleFormularControls_Hash.ContainsKey("chkinaktiv") Then
                If AlleFormularControls_Hash("chkinaktiv").GetType.ToString = "System.Windows.Forms.CheckBox" Then
                    CType(AlleFormularControls_Hash("chkinaktiv"), CheckBox).Checked = BooleanNotDBnull(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).Rows(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).DrawedRows(0).Index).Cells(CInt(HashSpaltenindex("INAKTIV"))).Text, False)
                Else
                    CType(AlleFormularControls_Hash("chkinaktiv"), PureComponents.EntrySet.Controls.CheckBox).Checked = BooleanNotDBnull(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).Rows(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).DrawedRows(0).Index).Cells(CInt(HashSpaltenindex("INAKTIV"))).Text, False)
                End If
            End If


            If AlleFormularControls_Hash.ContainsKey("chkgesperrt") Then

                If AlleFormularControls_Hash("chkgesperrt").GetType.ToString = "System.Windows.Forms.CheckBox" Then
                    ' Only the lock checkbox is loaded here; Formular_CheckGesperrt turns its
                    ' state into enabled and visible flags and should therefore run after this
                    ' method.
                    CType(AlleFormularControls_Hash("chkgesperrt"), CheckBox).Checked = BooleanNotDBnull(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).Rows(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).DrawedRows(0).Index).Cells(CInt(HashSpaltenindex("GESPERRT"))).Text, False)
                Else
                    CType(AlleFormularControls_Hash("chkgesperrt"), PureComponents.EntrySet.Controls.CheckBox).Checked = BooleanNotDBnull(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).Rows(CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).DrawedRows(0).Index).Cells(CInt(HashSpaltenindex("GESPERRT"))).Text, False)
                End If

            End If

        Catch ex As Exception
        End Try
        ' Reached whether or not the Try block failed, so True means only that the grid had at
        ' least one row.
        Return True

    End Function
    ''' <summary>
    ''' Derives the editing state from the lock checkbox and does nothing if that checkbox is not
    ''' registered. A locked record disables the inactive, no-update, HTML and HTML font checkboxes,
    ''' the formula button and the assignment text box, clears the no-update and inactive flags, and
    ''' keeps the lock checkbox visible but disabled.
    ''' </summary>
    Public Sub Formular_CheckGesperrt()

        'Key checken
        If AlleFormularControls_Hash.ContainsKey("chkgesperrt") = False Then Exit Sub

        'Gesperrt
        Dim isGesperrt As Boolean = False

        'Check
        If AlleFormularControls_Hash("chkgesperrt").GetType.ToString.ToUpper.Contains("WINDOWS.FORMS.CHECKBOX") Then
            ' The type test here is a case-insensitive substring match on the type name, looser
            ' than the exact match used elsewhere in this module.
            isGesperrt = CType(AlleFormularControls_Hash("chkgesperrt"), System.Windows.Forms.CheckBox).Checked
        Else
            isGesperrt = CType(AlleFormularControls_Hash("chkgesperrt"), PureComponents.EntrySet.Controls.CheckBox).Checked
        End If

        'Inaktiv
        If AlleFormularControls_Hash.ContainsKey("chkinaktiv") Then
            ' A mandatory field overrides the lock, because its inactive box is always disabled
            ' and unchecked, so a mandatory field can never be set inactive here.
            If Feldzuweisung_Ist_Pflichtfeld Then
                If AlleFormularControls_Hash("chkinaktiv").GetType.ToString.ToUpper.Contains("WINDOWS.FORMS.CHECKBOX") Then
                    CType(AlleFormularControls_Hash("chkinaktiv"), System.Windows.Forms.CheckBox).Enabled = False
                    CType(AlleFormularControls_Hash("chkinaktiv"), System.Windows.Forms.CheckBox).Checked = False
                Else
                    CType(AlleFormularControls_Hash("chkinaktiv"), PureComponents.EntrySet.Controls.CheckBox).Enabled = False
                    CType(AlleFormularControls_Hash("chkinaktiv"), PureComponents.EntrySet.Controls.CheckBox).Checked = False
                End If
            Else
                If AlleFormularControls_Hash("chkinaktiv").GetType.ToString.ToUpper.Contains("WINDOWS.FORMS.CHECKBOX") Then
                    ' For a field that is not mandatory, the inactive box is enabled exactly when
                    ' the record is unlocked.
                    CType(AlleFormularControls_Hash("chkinaktiv"), System.Windows.Forms.CheckBox).Enabled = Not (isGesperrt)
                Else
                    CType(AlleFormularControls_Hash("chkinaktiv"), PureComponents.EntrySet.Controls.CheckBox).Enabled = Not (isGesperrt)
                End If
            End If
        End If

        'Updateblockierung
        If AlleFormularControls_Hash.ContainsKey("chkfeldnoupdate") Then
            If AlleFormularControls_Hash("chkfeldnoupdate").GetType.ToString.ToUpper.Contains("WINDOWS.FORMS.CHECKBOX") Then
                CType(AlleFormularControls_Hash("chkfeldnoupdate"), System.Windows.Forms.CheckBox).Enabled = Not (isGesperrt)
            Else
                CType(AlleFormularControls_Hash("chkfeldnoupdate"), PureComponents.EntrySet.Controls.CheckBox).Enabled = Not (isGesperrt)
            End If
        End If

        'HTML
        If AlleFormularControls_Hash.ContainsKey("chkhtml") Then
            If AlleFormularControls_Hash("chkhtml").GetType.ToString.ToUpper.Contains("WINDOWS.FORMS.CHECKBOX") Then
                CType(AlleFormularControls_Hash("chkhtml"), System.Windows.Forms.CheckBox).Enabled = Not (isGesperrt)
            Else
                CType(AlleFormularControls_Hash("chkhtml"), PureComponents.EntrySet.Controls.CheckBox).Enabled = Not (isGesperrt)
            End If
        End If

        If AlleFormularControls_Hash.ContainsKey("chkhtml_schriftart") Then
            If AlleFormularControls_Hash("chkhtml_schriftart").GetType.ToString.ToUpper.Contains("WINDOWS.FORMS.CHECKBOX") Then
                CType(AlleFormularControls_Hash("chkhtml_schriftart"), System.Windows.Forms.CheckBox).Enabled = Not (isGesperrt)
            Else
                CType(AlleFormularControls_Hash("chkhtml_schriftart"), PureComponents.EntrySet.Controls.CheckBox).Enabled = Not (isGesperrt)
            End If
        End If
        'Sichtbarkeit
        If AlleFormularControls_Hash("chkgesperrt").GetType.ToString.ToUpper.Contains("WINDOWS.FORMS.CHECKBOX") Then
            ' The lock checkbox is visible only while it is checked, so unlocked records do not
            ' show it at all.
            CType(AlleFormularControls_Hash("chkgesperrt"), System.Windows.Forms.CheckBox).Visible = isGesperrt
        Else
            CType(AlleFormularControls_Hash("chkgesperrt"), PureComponents.EntrySet.Controls.CheckBox).Visible = isGesperrt
        End If

        'Lupe
        If AlleFormularControls_Hash.ContainsKey("cmdll_fx") Then
            If AlleFormularControls_Hash("cmdll_fx").GetType.ToString.ToUpper.Contains("WINDOWS.FORMS.BUTTON") Then
                CType(AlleFormularControls_Hash("cmdll_fx"), System.Windows.Forms.Button).Enabled = Not (isGesperrt)
            Else
                CType(AlleFormularControls_Hash("cmdll_fx"), PureComponents.EntrySet.Controls.Button).Enabled = Not (isGesperrt)
            End If
        End If

        If AlleFormularControls_Hash.ContainsKey("txtfeldzuweisung") Then
            ' The assignment box is always cast to a standard TextBox, with no check for the
            ' PureComponents variant.
            CType(AlleFormularControls_Hash("txtfeldzuweisung"), System.Windows.Forms.TextBox).Enabled = Not (isGesperrt)
        End If

        ' Locking clears stored flags as well as disabling controls: no-update and inactive both
        ' end up unchecked.
        If isGesperrt = True Then
            If AlleFormularControls_Hash.ContainsKey("chkfeldnoupdate") = True Then
                If AlleFormularControls_Hash("chkfeldnoupdate").GetType.ToString.ToUpper.Contains("WINDOWS.FORMS.CHECKBOX") Then
                    CType(AlleFormularControls_Hash("chkfeldnoupdate"), System.Windows.Forms.CheckBox).Checked = False
                Else
                    CType(AlleFormularControls_Hash("chkfeldnoupdate"), PureComponents.EntrySet.Controls.CheckBox).Checked = False
                End If
            End If
            If AlleFormularControls_Hash("chkgesperrt").GetType.ToString.ToUpper.Contains("WINDOWS.FORMS.CHECKBOX") Then
                ' Once disabled, the lock checkbox cannot be toggled by the user. This routine
                ' never re-enables it; on unlocked records it is simply hidden.
                CType(AlleFormularControls_Hash("chkgesperrt"), System.Windows.Forms.CheckBox).Enabled = False
                CType(AlleFormularControls_Hash("chkgesperrt"), System.Windows.Forms.CheckBox).BringToFront()
            Else
                CType(AlleFormularControls_Hash("chkgesperrt"), PureComponents.EntrySet.Controls.CheckBox).Enabled = False
                CType(AlleFormularControls_Hash("chkgesperrt"), PureComponents.EntrySet.Controls.CheckBox).BringToFront()
            End If
            If AlleFormularControls_Hash.ContainsKey("chkinaktiv") Then
                If AlleFormularControls_Hash("chkinaktiv").GetType.ToString.ToUpper.Contains("WINDOWS.FORMS.CHECKBOX") Then
                    CType(AlleFormularControls_Hash("chkinaktiv"), System.Windows.Forms.CheckBox).Checked = False
                Else
                    CType(AlleFormularControls_Hash("chkinaktiv"), PureComponents.EntrySet.Controls.CheckBox).Checked = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the HTML and HTML font checkboxes only for type STRING (in any case) with length 0,
    ''' and otherwise hides and unchecks them. For example ("String", 0) shows them, while
    ''' ("String", 50) and ("Integer", 0) hide them. Only the PureComponents checkbox type is cast,
    ''' so a standard CheckBox throws, the error is swallowed and that control stays as it was.
    ''' </summary>
    Public Sub Dont_Show_HTML_CHECKBOX(ByVal Feldtyp As String, ByVal Feldlänge As Integer)


        If Feldtyp.ToUpper = "STRING" And Feldlänge = 0 Then


            Try : If AlleFormularControls_Hash.ContainsKey("chkhtml_schriftart") Then CType(AlleFormularControls_Hash("chkhtml_schriftart"), PureComponents.EntrySet.Controls.CheckBox).Visible = True
            Catch ex As Exception : End Try

            Try : If AlleFormularControls_Hash.ContainsKey("chkhtml") Then CType(AlleFormularControls_Hash("chkhtml"), PureComponents.EntrySet.Controls.CheckBox).Visible = True
            Catch ex As Exception : End Try

        Else

            ' The single-line If covers both statements after the colon, so hiding and unchecking
            ' happen only when the key exists.
            Try : If AlleFormularControls_Hash.ContainsKey("chkhtml_schriftart") Then CType(AlleFormularControls_Hash("chkhtml_schriftart"), PureComponents.EntrySet.Controls.CheckBox).Visible = False : CType(AlleFormularControls_Hash("chkhtml_schriftart"), PureComponents.EntrySet.Controls.CheckBox).Checked = False
            Catch ex As Exception : End Try

            Try : If AlleFormularControls_Hash.ContainsKey("chkhtml") Then CType(AlleFormularControls_Hash("chkhtml"), PureComponents.EntrySet.Controls.CheckBox).Visible = False : CType(AlleFormularControls_Hash("chkhtml"), PureComponents.EntrySet.Controls.CheckBox).Checked = False
            Catch ex As Exception : End Try

        End If

    End Sub
    ''' <summary>
    ''' KeyDown handler for the assignment text boxes. Ctrl+A selects the text, F2 opens the field
    ''' magnifier for editing, F3 shows the matching preview label in the magnifier, and Escape
    ''' closes an open default box. Each key branch except F3 on an assignment box leaves the method
    ''' before the Escape check.
    ''' </summary>
    Public Sub Formular_Lupe(ByVal sender As Object, ByVal e As KeyEventArgs)

        ' Ctrl+A always selects the registered txtfeldzuweisung, even when the key came from a
        ' suffixed variant box.
        If e.Control = True And e.KeyCode = Keys.A Then

            If AlleFormularControls_Hash.ContainsKey("txtfeldzuweisung") = True Then

                CType(AlleFormularControls_Hash("txtfeldzuweisung"), TextBox).SelectionStart = 0
                CType(AlleFormularControls_Hash("txtfeldzuweisung"), TextBox).SelectionLength = CType(AlleFormularControls_Hash("txtfeldzuweisung"), TextBox).Text.Length

            End If


            Exit Sub
        End If

        If e.KeyCode = Keys.F2 Then

            ' The sender is matched by its exact type name; any other sender is cast to a standard
            ' TextBox.
            If sender.GetType.ToString = "PureComponents.EntrySet.Controls.EditBox" Then
                FrmFeldlupe.txtFeld.Text = CType(sender, PureComponents.EntrySet.Controls.EditBox).Text
            Else
                FrmFeldlupe.txtFeld.Text = CType(sender, System.Windows.Forms.TextBox).Text

            End If
            FrmFeldlupe.Text = "Feldzuweisung: Feldlupe (Dieses Fenster öffnet sich durch Drücken der F2 Taste)"
            ' The sender gets the edited text back only when the dialog closes with OK; any other
            ' result keeps the original text.
            If FrmFeldlupe.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If sender.GetType.ToString = "PureComponents.EntrySet.Controls.EditBox" Then
                    CType(sender, PureComponents.EntrySet.Controls.EditBox).Text = FrmFeldlupe.txtFeld.Text
                Else
                    CType(sender, System.Windows.Forms.TextBox).Text = FrmFeldlupe.txtFeld.Text
                End If
            End If

            Try
                ' Disposing the default form instance makes the next access to FrmFeldlupe create
                ' a fresh one, so no state carries over between openings.
                FrmFeldlupe.Dispose()
            Catch ex As Exception
            End Try


            Exit Sub
        End If

        ' F3 works only for senders whose name starts with TXTFELDZUWEISUNG, and the name's ending
        ' picks the preview label. For example txtFeldzuweisungBB uses LBLVORSCHAUBB,
        ' txtFeldzuweisungBBS uses LBLVORSCHAUBBS and any other ending uses LBLVORSCHAU. A name
        ' ending in BBS does not end in BB, so the two tests do not overlap.
        If e.KeyCode = Keys.F3 Then
            Dim SenderIsFeldzuweisungTxt As Boolean = False
            Dim SenderName, SenderNameVorschau As String
            If sender.GetType.ToString = "PureComponents.EntrySet.Controls.EditBox" Then
                SenderName = CType(sender, PureComponents.EntrySet.Controls.EditBox).Name
            Else
                SenderName = CType(sender, System.Windows.Forms.TextBox).Name
            End If
            If SenderName.ToUpper.StartsWith("TXTFELDZUWEISUNG") = True Then

                If SenderName.ToUpper.EndsWith("BB") Then
                    SenderNameVorschau = "LBLVORSCHAUBB"
                ElseIf SenderName.ToUpper.EndsWith("BBS") Then
                    SenderNameVorschau = "LBLVORSCHAUBBS"
                Else
                    SenderNameVorschau = "LBLVORSCHAU"
                End If

                ' The search walks the controls of Einstform, not the registry. The first label
                ' with the matching name decides the outcome: if it is hidden, no dialog opens.
                For Each ctl As Control In AllControls(Einstform)
                    If ctl.Name.ToUpper = SenderNameVorschau Then
                        If ctl.Visible Then
                            FrmFeldlupe.txtFeld.Text = ctl.Text
                            SenderIsFeldzuweisungTxt = True
                            Exit For
                        Else
                            SenderIsFeldzuweisungTxt = False
                            Exit For
                        End If
                    End If

                Next



                If SenderIsFeldzuweisungTxt Then
                    FrmFeldlupe.Text = "Vorschau: Feldlupe (Dieses Fenster öffnet sich durch Drücken der F3 Taste)"
                    ' The dialog result is ignored here; the preview is shown for reading only and
                    ' nothing is written back.
                    FrmFeldlupe.ShowDialog()
                    Try
                        FrmFeldlupe.Dispose()
                    Catch ex As Exception
                    End Try
                End If

            Else
                ' Senders that are not assignment boxes leave on F3 without reaching the Escape
                ' handling below.
                Exit Sub
            End If

        End If

        ' Escape closes the default box only while it is visible, by raising the close button's
        ' click, so the same hiding logic runs as for a mouse click.
        If AlleFormularControls_Hash.ContainsKey("txtvorgabe") And AlleFormularControls_Hash.ContainsKey("cmdvorgabeclose") Then
            If AlleFormularControls_Hash("txtvorgabe").GetType.ToString = "System.Windows.Forms.TextBox" Then
                If e.KeyCode = Keys.Escape And CType(AlleFormularControls_Hash("txtvorgabe"), TextBox).Visible Then
                    CType(AlleFormularControls_Hash("cmdvorgabeclose"), Button).PerformClick()
                End If
            Else
                If e.KeyCode = Keys.Escape And CType(AlleFormularControls_Hash("txtvorgabe"), PureComponents.EntrySet.Controls.EditBox).Visible Then
                    CType(AlleFormularControls_Hash("cmdvorgabeclose"), PureComponents.EntrySet.Controls.Button).PerformClick()
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Turns the whole editing area on or off together, with True enabling it. Each control gets
    ''' its own Try. Checkboxes are cast only to the PureComponents type, so a standard checkbox
    ''' throws, the error is swallowed and the control stays as it was. The buttons and the preview
    ''' label check their exact type name first.
    ''' </summary>
    Public Sub Formular_Felddarstellung(ByVal WirdDargestellt As Boolean)

        'DGV
        Try : If AlleFormularControls_Hash.ContainsKey("dgvfelder") Then CType(AlleFormularControls_Hash("dgvfelder"), PureComponents.EntrySet.Lists.LightGrid).Enabled = WirdDargestellt
        Catch ex As Exception : End Try


        'No Update
        Try : If AlleFormularControls_Hash.ContainsKey("chkfeldnoupdate") Then CType(AlleFormularControls_Hash("chkfeldnoupdate"), PureComponents.EntrySet.Controls.CheckBox).Enabled = WirdDargestellt
        Catch ex As Exception : End Try

        'HTML
        Try : If AlleFormularControls_Hash.ContainsKey("chkhtml") Then CType(AlleFormularControls_Hash("chkhtml"), PureComponents.EntrySet.Controls.CheckBox).Enabled = WirdDargestellt
        Catch ex As Exception : End Try

        Try : If AlleFormularControls_Hash.ContainsKey("chkhtml_schriftart") Then CType(AlleFormularControls_Hash("chkhtml_schriftart"), PureComponents.EntrySet.Controls.CheckBox).Enabled = WirdDargestellt
        Catch ex As Exception : End Try

        'inaktiv
        Try : If AlleFormularControls_Hash.ContainsKey("chkinaktiv") Then CType(AlleFormularControls_Hash("chkinaktiv"), PureComponents.EntrySet.Controls.CheckBox).Enabled = WirdDargestellt
        Catch ex As Exception : End Try

        'Lupe
        Try : If AlleFormularControls_Hash.ContainsKey("cmdll_fx") Then If AlleFormularControls_Hash("cmdll_fx").GetType.FullName = "System.Windows.Forms.Button" Then CType(AlleFormularControls_Hash("cmdll_fx"), System.Windows.Forms.Button).Enabled = WirdDargestellt Else CType(AlleFormularControls_Hash("cmdll_fx"), PureComponents.EntrySet.Controls.Button).Enabled = WirdDargestellt
        Catch ex As Exception : End Try

        'Vorgabe
        Try : If AlleFormularControls_Hash.ContainsKey("cmdvorgabe") Then If AlleFormularControls_Hash("cmdvorgabe").GetType.FullName = "System.Windows.Forms.Button" Then CType(AlleFormularControls_Hash("cmdvorgabe"), System.Windows.Forms.Button).Enabled = WirdDargestellt Else CType(AlleFormularControls_Hash("cmdvorgabe"), PureComponents.EntrySet.Controls.Button).Enabled = WirdDargestellt
        Catch ex As Exception : End Try

        Try : If AlleFormularControls_Hash.ContainsKey("cmdvorgabeclose") Then If AlleFormularControls_Hash("cmdvorgabeclose").GetType.FullName = "System.Windows.Forms.Button" Then CType(AlleFormularControls_Hash("cmdvorgabeclose"), System.Windows.Forms.Button).Enabled = WirdDargestellt Else CType(AlleFormularControls_Hash("cmdvorgabeclose"), PureComponents.EntrySet.Controls.Button).Enabled = WirdDargestellt
        Catch ex As Exception : End Try

        'Vorschau
        Try : If AlleFormularControls_Hash.ContainsKey("lblvorschau") Then If AlleFormularControls_Hash("lblvorschau").GetType.FullName = "System.Windows.Forms.Label" Then CType(AlleFormularControls_Hash("lblvorschau"), System.Windows.Forms.Label).Enabled = WirdDargestellt Else CType(AlleFormularControls_Hash("lblvorschau"), PureComponents.EntrySet.Controls.Label).Enabled = WirdDargestellt
        Catch ex As Exception : End Try

        ' The assignment box is cast to a standard TextBox only; if the cast fails, the error is
        ' swallowed and the box is left unchanged.
        Try : If AlleFormularControls_Hash.ContainsKey("txtfeldzuweisung") Then CType(AlleFormularControls_Hash("txtfeldzuweisung"), TextBox).Enabled = WirdDargestellt
        Catch ex As Exception : End Try


        'Felderliste aktualisieren
        Try : If AlleFormularControls_Hash.ContainsKey("cmdfeldlisteaktualisieren") Then If AlleFormularControls_Hash("cmdfeldlisteaktualisieren").GetType.FullName = "System.Windows.Forms.Button" Then CType(AlleFormularControls_Hash("cmdfeldlisteaktualisieren"), System.Windows.Forms.Button).Enabled = WirdDargestellt Else CType(AlleFormularControls_Hash("cmdfeldlisteaktualisieren"), PureComponents.EntrySet.Controls.Button).Enabled = WirdDargestellt
        Catch ex As Exception : End Try

        'Fehler checken
        Try : If AlleFormularControls_Hash.ContainsKey("cmdcheckallforerrors") Then If AlleFormularControls_Hash("cmdcheckallforerrors").GetType.FullName = "System.Windows.Forms.Button" Then CType(AlleFormularControls_Hash("cmdcheckallforerrors"), System.Windows.Forms.Button).Enabled = WirdDargestellt Else CType(AlleFormularControls_Hash("cmdcheckallforerrors"), PureComponents.EntrySet.Controls.Button).Enabled = WirdDargestellt
        Catch ex As Exception : End Try

        ' The layout button is expected to be a PureComponents CommandButton; any other type fails
        ' the cast silently.
        Try : If AlleFormularControls_Hash.ContainsKey("cmdloaddefaultlayout") Then CType(AlleFormularControls_Hash("cmdloaddefaultlayout"), PureComponents.EntrySet.Controls.CommandButton).Enabled = WirdDargestellt
        Catch ex As Exception : End Try

    End Sub
    ''' <summary>
    ''' Opens the List &amp; Label single-line expression editor for the field described by the
    ''' controls whose names end in Feldnamesuffix, and writes the edited expression back to the
    ''' matching assignment box. For example the suffix "bb" uses txtfeldzuweisungbb, lblfeldnamebb,
    ''' lblfeldtypbb and lblfeldbeschreibungbb.
    ''' </summary>
    Public Sub Formular_LL_FX_Click(ByVal Formular As System.Windows.Forms.Form, Optional ByVal Feldnamesuffix As String = "")

        Dim ItemInList As Boolean
        Dim Feldzuweisung, Feldname As String
        Feldzuweisung = ""
        Feldname = ""

        Dim LLFeldtype As LlFieldType
        Dim hwnd As IntPtr = Formular.Handle

        ' Switches off the help option and variable sorting before the dialog opens.
        LL19.LL.Core.LlSetOption(LlOption.HelpAvailable, 0)
        LL19.LL.Core.LlSetOption(LlOption.SortVariables, 0)

        If AlleFormularControls_Hash.ContainsKey("txtfeldzuweisung" & Feldnamesuffix) Then
            Feldzuweisung = CType(AlleFormularControls_Hash("txtfeldzuweisung" & Feldnamesuffix), TextBox).Text
        End If

        If AlleFormularControls_Hash.ContainsKey("lblfeldname" & Feldnamesuffix) Then
            Feldname = CType(AlleFormularControls_Hash("lblfeldname" & Feldnamesuffix), Label).Text
        End If

        ' The label text is turned into a List & Label field type; if the label is missing,
        ' LLFeldtype keeps the enum's default value.
        If AlleFormularControls_Hash.ContainsKey("lblfeldtyp" & Feldnamesuffix) Then
            LLFeldtype = LL19.LL_GET_Feldtyp(CType(AlleFormularControls_Hash("lblfeldtyp" & Feldnamesuffix), Label).Text)
        End If


        ' Records the current field as the last editor target. Unlike the lookups above, this line
        ' assumes lblfeldname plus the suffix is registered.
        If CType(AlleFormularControls_Hash("lblfeldname" & Feldnamesuffix), Label).Text <> Formular_FX_LetztesZielFeld Then Formular_FX_LetztesZielFeld = CType(AlleFormularControls_Hash("lblfeldname" & Feldnamesuffix), Label).Text

        ' The dialog is told whether the List & Label field collection holds any entries.
        If LL19.LL.Fields.Count > 0 Then
            ItemInList = True
        Else
            ItemInList = False
        End If

        ' The dialog caption combines name and description, so field "Preis" with description
        ' "Verkaufspreis" becomes "Preis - Verkaufspreis".
        Feldname = Feldname & " - " & CType(AlleFormularControls_Hash("lblfeldbeschreibung" & Feldnamesuffix), Label).Text
        Try
            ' The text written back afterwards is taken from Feldzuweisung after this call
            ' returns. Any exception from the dialog or the write-back is swallowed and leaves the
            ' text box unchanged.
            LL19.LL.Core.LlDlgEditLine(hwnd, Feldzuweisung, LLFeldtype, Feldname, ItemInList)

            ' Every Chr(164) character in the result is replaced with a CR LF line break before it
            ' is shown in the text box.
            CType(AlleFormularControls_Hash("txtfeldzuweisung" & Feldnamesuffix), TextBox).Text = Feldzuweisung.Replace(CStr(Chr(164)), vbNewLine)

        Catch ex As Exception
        End Try


    End Sub

End Module
