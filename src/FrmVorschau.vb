' Shows the rows of the "Lieferant" table from FBDataset in a read-only LightGrid preview, capped
' at 100 rows when the table is large, with a button that loads the full table. Load builds and
' binds DTLimit, selects the first row and calls RowChange, which lets whichever settings form is
' open react through late-bound calls. Other code reads the selected record with
' GetCurrentVorschauDataRow. A left-button drag from the grid hands out a "Nullsafe(...)"
' expression built from the column under the pointer. Window geometry is saved on closing and
' restored in Shown, and the header label or form background can be dragged to move the window.
Imports PureComponents.EntrySet.Lists

Public Class FrmVorschau

    ''' <summary>
    ''' The table bound to the grid: either a clone holding the first 100 rows or a full copy, and
    ''' the table GetCurrentVorschauDataRow indexes into.
    ''' </summary>
    Private DTLimit As DataTable
    ''' <summary>
    ''' Index of the last column hovered or selected, which MouseMove uses to name the dragged
    ''' column.
    ''' </summary>
    Private Spaltenindex As Integer = 0
    ''' <summary>
    ''' Drag state shared by the label and form mouse handlers; mousex and mousey hold the cursor's
    ''' offset from the form's top-left corner.
    ''' </summary>
    Private drag As Boolean
    Private mousex As Integer
    Private mousey As Integer

    Private Sub CmdSchliessen_Click(sender As System.Object, e As System.EventArgs) Handles CmdSchliessen.Click
        FrmHauptform.BringToFront()
        Try
            Me.Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub FrmVorschau_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' These four parameters are read back in FrmVorschau_Shown to restore size and position.
        FBSetProgrammParameter("frmVorschau_left", FBProgramParameterType.INTEGER, Me.Left, "APPPARAMETER", Nothing)
        FBSetProgrammParameter("frmVorschau_top", FBProgramParameterType.INTEGER, Me.Top, "APPPARAMETER", Nothing)
        FBSetProgrammParameter("frmVorschau_height", FBProgramParameterType.INTEGER, Me.Height, "APPPARAMETER", Nothing)
        FBSetProgrammParameter("frmVorschau_width", FBProgramParameterType.INTEGER, Me.Width, "APPPARAMETER", Nothing)

        ' Only the first visible form in this chain gets its button disabled, and DTLimit is
        ' disposed only when none of the four forms is visible.
        If FormIsVisible("frmEinstLiefFelder") Then
            Try
                CType(Einstform, FrmEinstLiefFelder).cmdLL_FX.Enabled = False
            Catch ex As Exception
            End Try
        ElseIf FormIsVisible("frmEinstLiefBilder") Then
            Try
                CType(Einstform, FrmEinstLiefBilder).cmdFX_LL.Enabled = False
            Catch ex As Exception
            End Try
        ElseIf FormIsVisible("frmEinstLiefDokumente") Then
            Try
                CType(Einstform, FrmEinstLiefDokumente).cmdFX_LL.Enabled = False
            Catch ex As Exception
            End Try
        ElseIf FormIsVisible("frmEinstLiefZubehoer") Then
            Try
                CType(Einstform, FrmEinstLiefZubehoer).cmdFX_LL.Enabled = False
            Catch ex As Exception
            End Try
        Else
            Try
                DTLimit.Dispose()
            Catch ex As Exception
            End Try
        End If
    End Sub
    Private Sub FrmVorschau_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' The test is above 101 but only 100 rows are imported, so a 101-row table is copied
        ' whole, while a 150-row table shows 100 rows and the show-all button.
        If FBDataset.Tables("Lieferant").Rows.Count > 101 Then
            DTLimit = FBDataset.Tables("Lieferant").Clone
            ' Select with no arguments returns every row of the table, so indexes 0 to 99 exist
            ' whenever this branch runs.
            Dim DRLimit() As DataRow = FBDataset.Tables("Lieferant").Select
            For i = 0 To 99
                DTLimit.ImportRow(DRLimit(i))
                ' Marks each imported row as unchanged so the preview copy carries no pending row
                ' states.
                DTLimit.AcceptChanges()
            Next
            CmdDSShowAll.Visible = True

        Else
            DTLimit = FBDataset.Tables("Lieferant").Copy
            CmdDSShowAll.Visible = False
        End If
        ' Columns are removed from the end backwards, so the remaining indexes stay valid; a table
        ' with 700 columns loses indexes 699 to 650 and keeps 650, while tables with 651 to 655
        ' columns keep all of them.
        If DTLimit.Columns.Count > 655 Then
            Meldung = "Die Tabelle hat mehr als 650 Spalten - die hinteren Spalten werden nicht angezeigt!"
            MessageBox.Show(Meldung)
            Dim DC As DataColumn
            For i = DTLimit.Columns.Count - 1 To 650 Step -1
                DC = DTLimit.Columns.Item(i)
                Try
                    DTLimit.Columns.Remove(DC)
                Catch ex As Exception
                End Try
            Next
        End If

        ' The grid allows sorting, filtering and column resizing, but no editing, inserting or
        ' deleting.
        DGVVorschau.DataSource = DTLimit
        DGVVorschau.AllowSorting = True
        DGVVorschau.AllowBanding = False
        DGVVorschau.AllowCellMerge = False
        DGVVorschau.AllowDeleting = False
        DGVVorschau.AllowFixedColumnChange = False
        DGVVorschau.ShowFilterRow = True
        DGVVorschau.ShowFxRow = False
        DGVVorschau.ShowFxText = True
        DGVVorschau.ShowInsertRow = False
        DGVVorschau.ShowStatusRow = False
        DGVVorschau.ShowTotalRow = False
        DGVVorschau.AllowAutomaticColumnResizing = True
        DGVVorschau.ShowListNavigator = False
        DGVVorschau.ShowAlternateRows = True
        DGVVorschau.AllowEditing = False
        DGVVorschau.ShowInsertRow = False
        DGVVorschau.ShowSelectedCellBorder = True
        DGVVorschau.SelectionMode = LightGridSelectionMode.Row
        DGVVorschau.AllowColumnWidthChange = True
        DGVVorschau.AllowRowHeightChange = False
        DGVVorschau.AllowFixedColumnChange = False
        DGVVorschau.StatusRowMode = LightGridStatusRowMode.Hidden
        DGVVorschau.Style.ListStyle.AlternatingRowBackColor = Color.LightYellow
        DGVVorschau.DataBind()

        ' Shows the displayed row count against the total, e.g. "100 / 250".
        LblHeader.Text = "Dateivorschau: " & DTLimit.Rows.Count & " / " & FBDataset.Tables("Lieferant").Rows.Count & " Datensätze"

        ' Setting TopMost on and off again forces the window to the front without leaving it
        ' permanently on top.
        Me.TopMost = True
        Me.BringToFront()
        Me.TopMost = False

        Try
            ' Selecting a cell in the first row and calling RowChange makes the open settings form
            ' show the first record; the Try absorbs failures such as a grid with only one column,
            ' where Cells(1) does not exist.
            If DGVVorschau.Rows.Count > 0 Then

                DGVVorschau.ScrollToRow(0)
                DGVVorschau.Rows(0).Cells(1).Selected = True
                RowChange()
                DGVVorschau.Refresh()

            End If
        Catch ex As Exception
        End Try

        LblHeader.Text = "Dateivorschau: " & DTLimit.Rows.Count & " / " & FBDataset.Tables("Lieferant").Rows.Count & " Datensätze"

    End Sub
    Private Sub FrmVorschau_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown

        Dim h, w, t, l As Integer

        ' Stored sizes below 20 are replaced by 100 so the window cannot come back unusably small.
        h = CInt(FBGetProgrammParameter("frmVorschau_height", FBProgramParameterType.INTEGER, "APPPARAMETER", Nothing))
        If h < 20 Then h = 100
        Me.Height = h

        w = CInt(FBGetProgrammParameter("frmVorschau_width", FBProgramParameterType.INTEGER, "APPPARAMETER", Nothing))
        If w < 20 Then w = 100
        Me.Width = w

        Try
            h = Screen.PrimaryScreen.Bounds.Height
        Catch ex As Exception
            h = 0
        End Try

        t = CInt(FBGetProgrammParameter("frmVorschau_top", FBProgramParameterType.INTEGER, "APPPARAMETER", Nothing))
        ' A stored top beyond the primary screen height is reset to 100; e.g. 1500 on a 1080-pixel
        ' screen becomes 100. If the screen height could not be read or is 200 or less, the stored
        ' value is used as is.
        If h > 200 Then
            If t > h Then
                t = 100
            End If
        End If
        Me.Top = t

        Try
            w = Screen.PrimaryScreen.Bounds.Width
        Catch ex As Exception
            w = 0
        End Try

        l = CInt(FBGetProgrammParameter("frmVorschau_left", FBProgramParameterType.INTEGER, "APPPARAMETER", Nothing))
        If w > 200 Then
            If l > w Then
                l = 100
            End If
        End If
        Me.Left = l

        Me.BringToFront()

    End Sub
    ''' <summary>
    ''' Replaces the capped table with a full copy and rebinds it; the button hides because nothing
    ''' more can be loaded.
    ''' </summary>
    Private Sub CmdDSShowAll_Click(sender As System.Object, e As System.EventArgs) Handles CmdDSShowAll.Click

        Cursor.Current = Cursors.WaitCursor

        DTLimit = FBDataset.Tables("Lieferant").Copy
        DGVVorschau.DataSource = DTLimit
        CmdDSShowAll.Visible = False

        LblHeader.Text = "Dateivorschau: " & FBDataset.Tables("Lieferant").Rows.Count & " Datensätze"

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Walks the open forms by upper-cased name and calls a handler on the first one that matches,
    ''' then stops.
    ''' </summary>
    Public Sub RowChange()

        For Each F As Form In Application.OpenForms
            Select Case F.Name.ToUpper
                Case Is = "FRMEINSTLIEFFELDER"
                    Try
                        ' If the late-bound call throws, for example because the method does not
                        ' exist, the fallback method is tried and any error from it is swallowed.
                        CallByName(F, "Vorschau_Reihe_geändert", CallType.Method)
                        Exit Sub
                    Catch ex1 As Exception
                        Try
                            CallByName(F, "Feldzuweisung_Textchange", CallType.Method)
                            Exit Sub
                        Catch ex2 As Exception
                        End Try
                    End Try
                Case Is = "FRMEINSTLIEFBILDER", "FRMEINSTLIEFDOKUMENTE", "FRMEINSTLIEFZUBEHOER", "FRMEINSTLIEFPREISE", "FRMEINSTLIEFKATEGORIEN"
                    ' No Try here, so a failing call propagates to the caller; Load's call sits
                    ' inside a Try.
                    CallByName(F, "TXTLTabellenfeld_Textchange", CallType.Method)
                    Exit Sub
                Case Else
            End Select
        Next

    End Sub

    ''' <summary>
    ''' Maps the grid's current row index straight to a position in DTLimit.Rows. It returns Nothing
    ''' if reading CurrentRow throws, or if the lookup fails, e.g. when there is no current row.
    ''' </summary>
    Public Function GetCurrentVorschauDataRow() As DataRow

        'gibt die derzeitig angezeigte Dataset-Row zurück

        Dim DGVR As LightGridRow
        Dim DR As DataRow

        Try
            DGVR = DGVVorschau.CurrentRow
        Catch ex As Exception
            GetCurrentVorschauDataRow = Nothing
            Exit Function
        End Try

        Try
            DR = DTLimit.Rows.Item(DGVR.Index)
        Catch ex As Exception
            DR = Nothing
        End Try

        GetCurrentVorschauDataRow = DR

    End Function
    ''' <summary>
    ''' Docks the preview as a 250-pixel strip along the bottom of the primary working area, with
    ''' AnzeigeFormular filling the space above. For a 1040-pixel working height, the preview's top
    ''' and the other form's height are both 790.
    ''' </summary>
    Private Sub CmdAnker_Click(sender As System.Object, e As System.EventArgs) Handles CmdAnker.Click
        Me.Left = 0
        Me.Width = Screen.PrimaryScreen.WorkingArea.Size.Width
        Me.Top = Screen.PrimaryScreen.WorkingArea.Size.Height - 250
        Me.Height = 250
        AnzeigeFormular.WindowState = FormWindowState.Normal
        AnzeigeFormular.Top = 0
        AnzeigeFormular.Height = Screen.PrimaryScreen.WorkingArea.Size.Height - 250
        AnzeigeFormular.Left = 0
        AnzeigeFormular.Width = Screen.PrimaryScreen.WorkingArea.Size.Width

        AnzeigeFormular.BringToFront()
        Me.BringToFront()

    End Sub

    ''' <summary>
    ''' Tracking the hovered column lets a drag use the column under the pointer, not only the
    ''' selected one.
    ''' </summary>
    Private Sub DGVVorschau_CellMouseEnter(sender As System.Object, e As PureComponents.EntrySet.Lists.LightGrid.CellMouseEnterEventArgs) Handles DGVVorschau.CellMouseEnter

        Spaltenindex = e.Cell.Column.Index

    End Sub
    Private Sub DGVVorschau_CellSelected(sender As System.Object, e As PureComponents.EntrySet.Lists.LightGrid.CellSelectedEventArgs) Handles DGVVorschau.CellSelected

        RowChange()

        Spaltenindex = e.Cell.Column.Index

    End Sub
    ''' <summary>
    ''' Each character not in gültig is replaced everywhere by an underscore, so a column "Preis
    ''' netto" produces "Nullsafe(Preis_netto)". The length stays the same, so the loop bound
    ''' remains valid.
    ''' </summary>
    Private Sub DGVVorschau_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles DGVVorschau.MouseMove
        Dim SpaltenName As String
        Dim Buchstabe As String
        Dim gültig As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyzäöüÄÖÜß_:"

        If e.Button = Windows.Forms.MouseButtons.Left Then

            SpaltenName = DGVVorschau.Columns(Spaltenindex).Text
            For k As Integer = 1 To Len(SpaltenName)
                Buchstabe = Mid(SpaltenName, k, 1)
                If InStr(gültig, Buchstabe) = 0 Then
                    SpaltenName = SpaltenName.Replace(Buchstabe, "_")
                End If
            Next
            SpaltenName = "Nullsafe(" & SpaltenName & ")"
            DoDragDrop(SpaltenName, DragDropEffects.Copy)
        End If

    End Sub
    ''' <summary>
    ''' Wheel scrolling is handled by the shared PureLightGridMouseScroll helper.
    ''' </summary>
    Private Sub DGVVorschau_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DGVVorschau.MouseWheel

        PureLightGridMouseScroll(e, DGVVorschau)

    End Sub
    Private Sub LblHeader_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles LblHeader.MouseDown
        drag = True
        ' Storing the cursor offset keeps the same point of the form under the pointer while
        ' MouseMove repositions it.
        mousex = Windows.Forms.Cursor.Position.X - Me.Left
        mousey = Windows.Forms.Cursor.Position.Y - Me.Top
    End Sub
    Private Sub LblHeader_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles LblHeader.MouseMove
        If drag Then
            Me.Top = Windows.Forms.Cursor.Position.Y - mousey
            Me.Left = Windows.Forms.Cursor.Position.X - mousex
        End If
    End Sub
    Private Sub LblHeader_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles LblHeader.MouseUp
        drag = False
    End Sub
    ''' <summary>
    ''' Dragging on the form background uses the same state and offsets as dragging the header
    ''' label.
    ''' </summary>
    Private Sub FrmVorschau_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        drag = True
        mousex = Windows.Forms.Cursor.Position.X - Me.Left
        mousey = Windows.Forms.Cursor.Position.Y - Me.Top
    End Sub
    Private Sub FrmVorschau_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If drag Then
            Me.Top = Windows.Forms.Cursor.Position.Y - mousey
            Me.Left = Windows.Forms.Cursor.Position.X - mousex
        End If
    End Sub
    Private Sub FrmVorschau_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        drag = False
    End Sub

End Class
