' Stand-in for the PureComponents EntrySet LightGrid: a data grid built on the framework's DataGridView.
Imports System.ComponentModel

Namespace PureComponents.EntrySet.Lists

    Public Enum LightGridColumnDataType
        [String] = 1
        [Boolean] = 2
    End Enum

    Public Enum LightGridEditControlType
        ComboBox = 1
    End Enum

    Public Enum LightGridSelectionMode
        None = 0
        Row = 1
        EntireRow = 2
        CellMultiRow = 3
    End Enum

    Public Enum LightGridStatusRowMode
        Always = 0
        Hidden = 1
        Manual = 2
        Selection = 3
    End Enum

    Public Enum LightGridTrackingMode
        Row = 1
    End Enum

    ''' <summary>
    ''' Grid showing a DataTable (DataSource) in a hosted DataGridView, with a caption line
    ''' (HeaderText) above and a status line (StatusRowText) below.
    ''' Rows(i) is row i of the DataTable (Rows(i).Index = i, whatever the sort order);
    ''' DrawedRows(k) is the k-th row as displayed, its Index points into Rows.
    ''' Rows(i).Cells(j) is the cell of grid column j (Columns(j)), its Text the value of the bound
    ''' data column as text (DBNull = ""). Without Columns.Add the grid makes one column per data
    ''' column, so column j is then data column j.
    ''' Events are raised for actions of the user only; setting CurrentRow, Selected or
    ''' ScrollToRow from code raises none. The mouse wheel does not scroll by itself: it only
    ''' raises MouseWheel.
    ''' </summary>
    Public Class LightGrid
        Inherits Control
        Implements ISupportInitialize

        Private WithEvents mGrid As New InnerGrid()
        Private ReadOnly mHeader As New System.Windows.Forms.Label()
        Private ReadOnly mStatus As New System.Windows.Forms.Label()
        Private mDataSource As Object
        Private mTable As DataTable
        Private ReadOnly mColumnList As New List(Of LightGridColumn)
        Private mUserColumns As Boolean
        Private mStyle As LightGridStyle
        Private mLastRow As Integer = -1
        Private mSelectionMode As LightGridSelectionMode
        Private mStatusRowMode As LightGridStatusRowMode
        Private mShowGridHeader As Boolean = True
        Private mShowStatusRow As Boolean = True
        Private mShowAlternateRows As Boolean = True
        Private mAllowSorting As Boolean = True
        Private mFixedColumns As Integer

        Public Event CellClick(source As Object, e As CellClickEventArgs)
        Public Event CellDoubleClick(source As Object, e As CellDoubleClickEventArgs)
        Public Event CellMouseEnter(sender As Object, e As CellMouseEnterEventArgs)
        Public Event CellSelected(sender As Object, e As CellSelectedEventArgs)
        Public Event RowSelected(sender As Object, e As RowSelectedEventArgs)

        Public Sub New()
            mGrid.Owner = Me
            mGrid.Dock = DockStyle.Fill
            mGrid.AutoGenerateColumns = False
            mGrid.AllowUserToOrderColumns = True
            mGrid.AllowUserToAddRows = True
            mGrid.BackgroundColor = SystemColors.Window
            mGrid.RowHeadersWidth = 24
            mHeader.Dock = DockStyle.Top
            mHeader.Height = 18
            mHeader.TextAlign = ContentAlignment.MiddleLeft
            mHeader.BackColor = SystemColors.ControlDark
            mHeader.ForeColor = SystemColors.ControlLightLight
            mStatus.Dock = DockStyle.Bottom
            mStatus.Height = 18
            mStatus.TextAlign = ContentAlignment.MiddleLeft
            mStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Controls.Add(mGrid)
            Controls.Add(mHeader)
            Controls.Add(mStatus)
            Columns = New LightGridColumnCollection(Me)
            Rows = New LightGridRowCollection(Me, False)
            DrawedRows = New LightGridRowCollection(Me, True)
            SelectionMode = LightGridSelectionMode.Row
            Style = New LightGridStyle()
        End Sub

        ' ---------- data ----------

        ''' <summary>The DataTable shown; setting it binds at once.</summary>
        Public Property DataSource As Object
            Get
                Return mDataSource
            End Get
            Set(value As Object)
                mDataSource = value
                mTable = TryCast(value, DataTable)
                DataBind()
            End Set
        End Property

        Public Property AutoBinding As Boolean = True

        ''' <summary>Binds the grid to DataSource again (columns from Columns.Add, or one per data column).</summary>
        Public Sub DataBind()
            mGrid.Suppress += 1
            Try
                mGrid.DataSource = Nothing
                If Not mUserColumns Then
                    mGrid.Columns.Clear()
                    mColumnList.Clear()
                    If mTable IsNot Nothing Then
                        For Each dc As DataColumn In mTable.Columns
                            AddColumn(New LightGridColumn(dc.ColumnName))
                        Next
                    End If
                End If
                mGrid.DataSource = mTable
                mLastRow = -1
                ApplyColumnOptions()
            Finally
                mGrid.Suppress -= 1
            End Try
        End Sub

        Public ReadOnly Property Columns As LightGridColumnCollection
        Public ReadOnly Property Rows As LightGridRowCollection
        Public ReadOnly Property DrawedRows As LightGridRowCollection

        ''' <summary>Row of the current cell (Nothing if none); setting it makes that row current.</summary>
        Public Property CurrentRow As LightGridRow
            Get
                If mGrid.CurrentCell Is Nothing Then Return Nothing
                Dim i As Integer = DataIndex(mGrid.CurrentCell.RowIndex)
                If i < 0 Then Return Nothing
                Return New LightGridRow(Me, i)
            End Get
            Set(value As LightGridRow)
                If value Is Nothing Then
                    mGrid.Suppress += 1
                    Try
                        mGrid.CurrentCell = Nothing
                    Finally
                        mGrid.Suppress -= 1
                    End Try
                Else
                    MakeCurrent(value.Index, If(mGrid.CurrentCell Is Nothing, -1, mGrid.CurrentCell.ColumnIndex))
                End If
            End Set
        End Property

        ''' <summary>Scrolls so that row i of Rows is visible.</summary>
        Public Sub ScrollToRow(i As Integer)
            Dim d As Integer = DisplayIndex(i)
            If d < 0 Then Return
            Dim first As Integer = mGrid.FirstDisplayedScrollingRowIndex
            Dim shown As Integer = Math.Max(1, mGrid.DisplayedRowCount(False))
            If first >= 0 AndAlso d >= first AndAlso d < first + shown Then Return
            Try
                mGrid.FirstDisplayedScrollingRowIndex = If(d < first, d, Math.Max(0, d - shown + 1))
            Catch ex As InvalidOperationException
                ' no room to scroll (grid not laid out yet)
            End Try
        End Sub

        ' ---------- appearance and options ----------

        Public Property HeaderText As String
            Get
                Return mHeader.Text
            End Get
            Set(value As String)
                mHeader.Text = value
            End Set
        End Property

        Public Property StatusRowText As String
            Get
                Return mStatus.Text
            End Get
            Set(value As String)
                mStatus.Text = value
            End Set
        End Property

        Public Property ShowGridHeader As Boolean
            Get
                Return mShowGridHeader
            End Get
            Set(value As Boolean)
                mShowGridHeader = value : mHeader.Visible = value
            End Set
        End Property

        Public Property ShowStatusRow As Boolean
            Get
                Return mShowStatusRow
            End Get
            Set(value As Boolean)
                mShowStatusRow = value : UpdateStatusLine()
            End Set
        End Property

        Public Property StatusRowMode As LightGridStatusRowMode
            Get
                Return mStatusRowMode
            End Get
            Set(value As LightGridStatusRowMode)
                mStatusRowMode = value : UpdateStatusLine()
            End Set
        End Property

        Private Sub UpdateStatusLine()
            mStatus.Visible = mShowStatusRow AndAlso mStatusRowMode <> LightGridStatusRowMode.Hidden
        End Sub

        Public Property SelectionMode As LightGridSelectionMode
            Get
                Return mSelectionMode
            End Get
            Set(value As LightGridSelectionMode)
                mSelectionMode = value
                mGrid.SelectionMode = If(value = LightGridSelectionMode.Row OrElse value = LightGridSelectionMode.EntireRow,
                                         DataGridViewSelectionMode.FullRowSelect, DataGridViewSelectionMode.CellSelect)
                mGrid.MultiSelect = (value = LightGridSelectionMode.EntireRow OrElse value = LightGridSelectionMode.CellMultiRow)
            End Set
        End Property

        Public Property AllowEditing As Boolean
            Get
                Return Not mGrid.ReadOnly
            End Get
            Set(value As Boolean)
                mGrid.ReadOnly = Not value
            End Set
        End Property

        Public Property AllowDeleting As Boolean
            Get
                Return mGrid.AllowUserToDeleteRows
            End Get
            Set(value As Boolean)
                mGrid.AllowUserToDeleteRows = value
            End Set
        End Property

        Public Property ShowInsertRow As Boolean
            Get
                Return mGrid.AllowUserToAddRows
            End Get
            Set(value As Boolean)
                mGrid.AllowUserToAddRows = value
            End Set
        End Property

        Public Property AllowColumnWidthChange As Boolean
            Get
                Return mGrid.AllowUserToResizeColumns
            End Get
            Set(value As Boolean)
                mGrid.AllowUserToResizeColumns = value
            End Set
        End Property

        Public Property AllowRowHeightChange As Boolean
            Get
                Return mGrid.AllowUserToResizeRows
            End Get
            Set(value As Boolean)
                mGrid.AllowUserToResizeRows = value
            End Set
        End Property

        Public Property AllowSorting As Boolean
            Get
                Return mAllowSorting
            End Get
            Set(value As Boolean)
                mAllowSorting = value : ApplyColumnOptions()
            End Set
        End Property

        ''' <summary>Number of leading (displayed) columns that stay in place when scrolling sideways.</summary>
        Public Property FixedColumns As Integer
            Get
                Return mFixedColumns
            End Get
            Set(value As Integer)
                mFixedColumns = value : ApplyColumnOptions()
            End Set
        End Property

        Public Property ShowAlternateRows As Boolean
            Get
                Return mShowAlternateRows
            End Get
            Set(value As Boolean)
                mShowAlternateRows = value : ApplyAlternateColor()
            End Set
        End Property

        ' Options of the original grid that have no counterpart here; they are kept only.
        Public Property AllowAutomaticColumnResizing As Boolean
        Public Property AllowBanding As Boolean
        Public Property AllowCellMerge As Boolean
        Public Property AllowDataItem As Boolean
        Public Property AllowFixedColumnChange As Boolean
        Public Property ShowFilterRow As Boolean
        Public Property ShowFxRow As Boolean
        Public Property ShowFxText As Boolean
        Public Property ShowListNavigator As Boolean
        Public Property ShowSelectedCellBorder As Boolean
        Public Property ShowTotalRow As Boolean
        Public Property ImageResources As LightGridImageResources
        Public Property Localization As LightGridLocalization

        ''' <summary>Look of the grid; Style.ListStyle.AlternatingRowBackColor colours every second row.</summary>
        Public Property Style As LightGridStyle
            Get
                Return mStyle
            End Get
            Set(value As LightGridStyle)
                Relink(mStyle, value, AddressOf OnStyle)
            End Set
        End Property

        Private Sub OnStyle(sender As Object, e As PropertyChangedEventArgs)
            ApplyAlternateColor()
        End Sub

        Private Sub ApplyAlternateColor()
            Dim c As Color = Color.Empty
            If mShowAlternateRows AndAlso mStyle IsNot Nothing AndAlso mStyle.ListStyle IsNot Nothing Then c = mStyle.ListStyle.AlternatingRowBackColor
            mGrid.AlternatingRowsDefaultCellStyle.BackColor = c
        End Sub

        Private Sub ApplyColumnOptions()
            Dim ordered = mGrid.Columns.Cast(Of DataGridViewColumn)().OrderBy(Function(c) c.DisplayIndex).ToList()
            For k As Integer = 0 To ordered.Count - 1
                ordered(k).SortMode = If(mAllowSorting, DataGridViewColumnSortMode.Automatic, DataGridViewColumnSortMode.NotSortable)
                ordered(k).Frozen = k < mFixedColumns
            Next
        End Sub

        Protected Overrides Sub OnContextMenuStripChanged(e As EventArgs)
            MyBase.OnContextMenuStripChanged(e)
            mGrid.ContextMenuStrip = ContextMenuStrip
        End Sub

        Private Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Private Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ' ---------- internals used by the collections ----------

        Friend ReadOnly Property ColumnList As List(Of LightGridColumn)
            Get
                Return mColumnList
            End Get
        End Property

        Friend ReadOnly Property Table As DataTable
            Get
                Return mTable
            End Get
        End Property

        Friend Sub AddColumn(col As LightGridColumn)
            mGrid.Suppress += 1
            Try
                mGrid.Columns.Add(col.GridColumn)
                mColumnList.Add(col)
            Finally
                mGrid.Suppress -= 1
            End Try
        End Sub

        Friend Sub AddUserColumn(col As LightGridColumn)
            If Not mUserColumns Then ClearColumns()
            mUserColumns = True
            AddColumn(col)
            ApplyColumnOptions()
        End Sub

        Friend Sub ClearColumns()
            mGrid.Suppress += 1
            Try
                mGrid.Columns.Clear()
                mColumnList.Clear()
                mUserColumns = False
            Finally
                mGrid.Suppress -= 1
            End Try
        End Sub

        ''' <summary>The rows in display order (the DataTable's view the grid is bound to).</summary>
        Private Function View() As DataView
            If mTable Is Nothing Then Return Nothing
            Return mTable.DefaultView
        End Function

        Friend Function DisplayCount() As Integer
            Dim v As DataView = View()
            Return If(v Is Nothing, 0, v.Count)
        End Function

        ''' <summary>Index in Rows of the displayed row d (-1 for none or the insert row).</summary>
        Friend Function DataIndex(d As Integer) As Integer
            Dim v As DataView = View()
            If v Is Nothing OrElse d < 0 OrElse d >= v.Count Then Return -1
            Return mTable.Rows.IndexOf(v(d).Row)
        End Function

        ''' <summary>Display position of row i of Rows (-1 if not displayed).</summary>
        Friend Function DisplayIndex(i As Integer) As Integer
            Dim v As DataView = View()
            If v Is Nothing OrElse i < 0 OrElse i >= mTable.Rows.Count Then Return -1
            Dim r As DataRow = mTable.Rows(i)
            If i < v.Count AndAlso v(i).Row Is r Then Return i
            For d As Integer = 0 To v.Count - 1
                If v(d).Row Is r Then Return d
            Next
            Return -1
        End Function

        Friend Function GridRowSelected(i As Integer) As Boolean
            Dim d As Integer = DisplayIndex(i)
            Return d >= 0 AndAlso d < mGrid.Rows.Count AndAlso mGrid.Rows(d).Selected
        End Function

        Friend Sub SelectRow(i As Integer, selected As Boolean)
            Dim d As Integer = DisplayIndex(i)
            If d < 0 OrElse d >= mGrid.Rows.Count Then Return
            mGrid.Suppress += 1
            Try
                If selected AndAlso Not mGrid.MultiSelect Then mGrid.ClearSelection()
                mGrid.Rows(d).Selected = selected
            Finally
                mGrid.Suppress -= 1
            End Try
        End Sub

        Friend Function GridCellSelected(i As Integer, col As Integer) As Boolean
            Dim d As Integer = DisplayIndex(i)
            Return d >= 0 AndAlso d < mGrid.Rows.Count AndAlso col >= 0 AndAlso col < mGrid.ColumnCount AndAlso mGrid.Rows(d).Cells(col).Selected
        End Function

        ''' <summary>Makes the cell (row i of Rows, grid column col) current and selected; a hidden column is replaced by the first visible one.</summary>
        Friend Sub MakeCurrent(i As Integer, col As Integer)
            Dim d As Integer = DisplayIndex(i)
            If d < 0 OrElse d >= mGrid.Rows.Count Then Return
            If col < 0 OrElse col >= mGrid.ColumnCount OrElse Not mGrid.Columns(col).Visible Then
                col = -1
                For Each c As DataGridViewColumn In mGrid.Columns
                    If c.Visible AndAlso (col < 0 OrElse c.DisplayIndex < mGrid.Columns(col).DisplayIndex) Then col = c.Index
                Next
                If col < 0 Then Return
            End If
            mGrid.Suppress += 1
            Try
                mGrid.ClearSelection()
                mGrid.CurrentCell = mGrid.Rows(d).Cells(col)
                If mGrid.SelectionMode = DataGridViewSelectionMode.FullRowSelect Then
                    mGrid.Rows(d).Selected = True
                Else
                    mGrid.Rows(d).Cells(col).Selected = True
                End If
                mLastRow = i
            Finally
                mGrid.Suppress -= 1
            End Try
        End Sub

        Friend Function SelectedIndices() As List(Of Integer)
            Dim disp As New SortedSet(Of Integer)
            If mGrid.SelectionMode = DataGridViewSelectionMode.FullRowSelect Then
                For Each r As DataGridViewRow In mGrid.SelectedRows
                    disp.Add(r.Index)
                Next
            Else
                For Each c As DataGridViewCell In mGrid.SelectedCells
                    disp.Add(c.RowIndex)
                Next
            End If
            Dim result As New List(Of Integer)
            For Each d As Integer In disp
                Dim i As Integer = DataIndex(d)
                If i >= 0 Then result.Add(i)
            Next
            Return result
        End Function

        Private Function CellAt(d As Integer, col As Integer) As LightGridCell
            Dim i As Integer = DataIndex(d)
            If i < 0 OrElse col < 0 OrElse col >= mColumnList.Count Then Return Nothing
            Return New LightGridCell(New LightGridRow(Me, i), col)
        End Function

        ' ---------- events of the hosted grid ----------

        Private Sub mGrid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles mGrid.CellClick
            Dim c As LightGridCell = CellAt(e.RowIndex, e.ColumnIndex)
            If c IsNot Nothing Then RaiseEvent CellClick(Me, New CellClickEventArgs(c))
        End Sub

        Private Sub mGrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles mGrid.CellDoubleClick
            Dim c As LightGridCell = CellAt(e.RowIndex, e.ColumnIndex)
            If c IsNot Nothing Then RaiseEvent CellDoubleClick(Me, New CellDoubleClickEventArgs(c))
        End Sub

        Private Sub mGrid_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles mGrid.CellMouseEnter
            Dim c As LightGridCell = CellAt(e.RowIndex, e.ColumnIndex)
            If c IsNot Nothing Then RaiseEvent CellMouseEnter(Me, New CellMouseEnterEventArgs(c))
        End Sub

        Private Sub mGrid_CurrentCellChanged(sender As Object, e As EventArgs) Handles mGrid.CurrentCellChanged
            If mGrid.CurrentCell Is Nothing Then Return
            Dim c As LightGridCell = CellAt(mGrid.CurrentCell.RowIndex, mGrid.CurrentCell.ColumnIndex)
            If c Is Nothing Then Return
            Dim newRow As Boolean = c.Row.Index <> mLastRow
            mLastRow = c.Row.Index
            If mGrid.Suppress > 0 OrElse mGrid.UserAction = 0 Then Return
            RaiseEvent CellSelected(Me, New CellSelectedEventArgs(c))
            If newRow Then RaiseEvent RowSelected(Me, New RowSelectedEventArgs(c))
        End Sub

        Private Sub mGrid_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles mGrid.DataError
            ' values the grid cannot format (e.g. binary data) stay empty instead of raising a dialog
        End Sub

        Private Sub mGrid_MouseMove(sender As Object, e As MouseEventArgs) Handles mGrid.MouseMove
            OnMouseMove(Shift(e))
        End Sub

        Private Sub mGrid_DoubleClick(sender As Object, e As EventArgs) Handles mGrid.DoubleClick
            OnDoubleClick(e)
        End Sub

        Friend Sub ForwardMouseWheel(e As MouseEventArgs)
            OnMouseWheel(Shift(e))
        End Sub

        ''' <summary>
        ''' The wheel reaches the LightGrid only through the hosted grid, which forwards it once. The
        ''' window system also passes the same turn on to the parent window (Mono even before the
        ''' hosted grid sees it); that copy is dropped, or MouseWheel came twice per turn.
        ''' </summary>
        Protected Overrides Sub WndProc(ByRef m As Message)
            Const WM_MOUSEWHEEL As Integer = &H20A
            If m.Msg <> WM_MOUSEWHEEL Then MyBase.WndProc(m)
        End Sub

        Private Function Shift(e As MouseEventArgs) As MouseEventArgs
            Return New MouseEventArgs(e.Button, e.Clicks, e.X + mGrid.Left, e.Y + mGrid.Top, e.Delta)
        End Function

        ''' <summary>The hosted DataGridView. It counts user input (mouse, keys) and programmatic changes, and hands the mouse wheel to the LightGrid.</summary>
        Private Class InnerGrid
            Inherits DataGridView
            Friend Owner As LightGrid
            Friend Suppress As Integer
            Friend UserAction As Integer

            Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
                Owner.ForwardMouseWheel(e)
            End Sub

            Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
                UserAction += 1
                Try
                    MyBase.OnMouseDown(e)
                Finally
                    UserAction -= 1
                End Try
            End Sub

            Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
                UserAction += 1
                Try
                    MyBase.OnKeyDown(e)
                Finally
                    UserAction -= 1
                End Try
            End Sub

            Protected Overrides Function ProcessDataGridViewKey(e As KeyEventArgs) As Boolean
                UserAction += 1
                Try
                    Return MyBase.ProcessDataGridViewKey(e)
                Finally
                    UserAction -= 1
                End Try
            End Function
        End Class

        ' ---------- event arguments ----------

        Public Class CellEventArgs
            Inherits EventArgs
            Public Sub New(cell As LightGridCell)
                Me.Cell = cell
            End Sub
            Public ReadOnly Property Cell As LightGridCell
        End Class

        Public Class CellClickEventArgs
            Inherits CellEventArgs
            Public Sub New(cell As LightGridCell)
                MyBase.New(cell)
            End Sub
        End Class

        Public Class CellDoubleClickEventArgs
            Inherits CellEventArgs
            Public Sub New(cell As LightGridCell)
                MyBase.New(cell)
            End Sub
        End Class

        Public Class CellMouseEnterEventArgs
            Inherits CellEventArgs
            Public Sub New(cell As LightGridCell)
                MyBase.New(cell)
            End Sub
        End Class

        Public Class CellSelectedEventArgs
            Inherits CellEventArgs
            Public Sub New(cell As LightGridCell)
                MyBase.New(cell)
            End Sub
        End Class

        Public Class RowSelectedEventArgs
            Inherits CellEventArgs
            Public Sub New(cell As LightGridCell)
                MyBase.New(cell)
            End Sub
        End Class
    End Class

    ''' <summary>Grid column bound to the data column named by ColumnBinding.DisplayMember.</summary>
    Public Class LightGridColumn
        Friend ReadOnly GridColumn As DataGridViewColumn
        Private mWidth As Integer
        Private mVisible As Boolean = True

        ''' <summary>Column for the data column of this name (also its default caption).</summary>
        Public Sub New(name As String)
            GridColumn = New DataGridViewTextBoxColumn()
            GridColumn.Name = name
            GridColumn.DataPropertyName = name
            GridColumn.HeaderText = name
            GridColumn.FillWeight = 1   ' keeps wide tables below the grid's limit of the summed weights
            mWidth = GridColumn.Width
            ColumnBinding = New LightGridColumnBinding(Me)
        End Sub

        ''' <summary>Position in Columns.</summary>
        Public ReadOnly Property Index As Integer
            Get
                Return GridColumn.Index
            End Get
        End Property

        ''' <summary>Caption.</summary>
        Public Property Text As String
            Get
                Return GridColumn.HeaderText
            End Get
            Set(value As String)
                GridColumn.HeaderText = value
            End Set
        End Property

        ''' <summary>Width in pixels; a visible column of width 0 takes no space (it is not drawn).</summary>
        Public Property Width As Integer
            Get
                Return If(GridColumn.Visible, GridColumn.Width, mWidth)
            End Get
            Set(value As Integer)
                mWidth = Math.Max(0, value)
                GridColumn.Width = Math.Max(GridColumn.MinimumWidth, mWidth)
                GridColumn.Visible = mVisible AndAlso mWidth > 0
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(value As Boolean)
                If GridColumn.Visible Then mWidth = GridColumn.Width
                mVisible = value
                GridColumn.Visible = mVisible AndAlso mWidth > 0
            End Set
        End Property

        ''' <summary>Alignment of the caption.</summary>
        Public Property TextAlignment As ContentAlignment
            Get
                Return CType(CInt(GridColumn.HeaderCell.Style.Alignment), ContentAlignment)
            End Get
            Set(value As ContentAlignment)
                GridColumn.HeaderCell.Style.Alignment = CType(CInt(value), DataGridViewContentAlignment)
            End Set
        End Property

        ''' <summary>Alignment of the cells.</summary>
        Public Property TextCellAlignment As ContentAlignment
            Get
                Return CType(CInt(GridColumn.DefaultCellStyle.Alignment), ContentAlignment)
            End Get
            Set(value As ContentAlignment)
                GridColumn.DefaultCellStyle.Alignment = CType(CInt(value), DataGridViewContentAlignment)
            End Set
        End Property

        Public ReadOnly Property ColumnBinding As LightGridColumnBinding
        Public Property DataType As LightGridColumnDataType = LightGridColumnDataType.String
        Public Property EditControlType As LightGridEditControlType
        Public Property AllowFilterMenu As Boolean = True
    End Class

    ''' <summary>Data binding of a column: DisplayMember is the data column shown.</summary>
    Public Class LightGridColumnBinding
        Private ReadOnly mColumn As LightGridColumn

        Friend Sub New(column As LightGridColumn)
            mColumn = column
        End Sub

        Public Property DisplayMember As String
            Get
                Return mColumn.GridColumn.DataPropertyName
            End Get
            Set(value As String)
                mColumn.GridColumn.DataPropertyName = value
            End Set
        End Property

        Public Property ValueMember As String
    End Class

    Public Class LightGridColumnCollection
        Private ReadOnly mGrid As LightGrid

        Friend Sub New(grid As LightGrid)
            mGrid = grid
        End Sub

        ''' <summary>Adds a column. Once columns are added, only these are shown (bound by ColumnBinding.DisplayMember).</summary>
        Public Sub Add(column As LightGridColumn)
            mGrid.AddUserColumn(column)
        End Sub

        ''' <summary>Removes all columns; the next binding makes one per data column unless columns are added again.</summary>
        Public Sub Clear()
            mGrid.ClearColumns()
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As LightGridColumn
            Get
                Return mGrid.ColumnList(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return mGrid.ColumnList.Count
            End Get
        End Property
    End Class

    ''' <summary>Rows of the grid: in DataTable order (Rows) or in display order (DrawedRows).</summary>
    Public Class LightGridRowCollection
        Private ReadOnly mGrid As LightGrid
        Private ReadOnly mDrawn As Boolean

        Friend Sub New(grid As LightGrid, drawn As Boolean)
            mGrid = grid
            mDrawn = drawn
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                If mDrawn Then Return mGrid.DisplayCount()
                Return If(mGrid.Table Is Nothing, 0, mGrid.Table.Rows.Count)
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As LightGridRow
            Get
                If index < 0 OrElse index >= Count Then Throw New ArgumentOutOfRangeException(NameOf(index))
                Return New LightGridRow(mGrid, If(mDrawn, mGrid.DataIndex(index), index))
            End Get
        End Property

        ''' <summary>Indices (into Rows) of the selected rows, in display order.</summary>
        Public ReadOnly Property SelectedIndicies As List(Of Integer)
            Get
                Return mGrid.SelectedIndices()
            End Get
        End Property
    End Class

    Public Class LightGridRow
        Private ReadOnly mGrid As LightGrid

        Friend Sub New(grid As LightGrid, index As Integer)
            mGrid = grid
            Me.Index = index
            Cells = New LightGridCellCollection(Me)
        End Sub

        Friend ReadOnly Property Grid As LightGrid
            Get
                Return mGrid
            End Get
        End Property

        ''' <summary>Index of the row in Rows (= row of the DataTable).</summary>
        Public ReadOnly Property Index As Integer
        Public ReadOnly Property Cells As LightGridCellCollection

        Public Property Selected As Boolean
            Get
                Return mGrid.GridRowSelected(Index)
            End Get
            Set(value As Boolean)
                mGrid.SelectRow(Index, value)
            End Set
        End Property
    End Class

    Public Class LightGridCellCollection
        Private ReadOnly mRow As LightGridRow

        Friend Sub New(row As LightGridRow)
            mRow = row
        End Sub

        ''' <summary>Cell of grid column index (Columns(index)).</summary>
        Default Public ReadOnly Property Item(index As Integer) As LightGridCell
            Get
                If index < 0 OrElse index >= mRow.Grid.ColumnList.Count Then Throw New ArgumentOutOfRangeException(NameOf(index))
                Return New LightGridCell(mRow, index)
            End Get
        End Property
    End Class

    Public Class LightGridCell
        Private ReadOnly mColumn As Integer

        Friend Sub New(row As LightGridRow, column As Integer)
            Me.Row = row
            mColumn = column
        End Sub

        Public ReadOnly Property Row As LightGridRow

        Public ReadOnly Property Column As LightGridColumn
            Get
                Return Row.Grid.ColumnList(mColumn)
            End Get
        End Property

        ''' <summary>Value of the bound data column as text ("" for DBNull or an unbound column).</summary>
        Public ReadOnly Property Text As String
            Get
                Dim t As DataTable = Row.Grid.Table
                Dim name As String = Column.ColumnBinding.DisplayMember
                If t Is Nothing OrElse Row.Index < 0 OrElse String.IsNullOrEmpty(name) OrElse Not t.Columns.Contains(name) Then Return ""
                Dim v As Object = t.Rows(Row.Index)(name)
                If v Is Nothing OrElse IsDBNull(v) Then Return ""
                Return Convert.ToString(v)
            End Get
        End Property

        ''' <summary>Setting True makes this cell the current, selected one.</summary>
        Public Property Selected As Boolean
            Get
                Return Row.Grid.GridCellSelected(Row.Index, mColumn)
            End Get
            Set(value As Boolean)
                If value Then
                    Row.Grid.MakeCurrent(Row.Index, mColumn)
                Else
                    Row.Grid.SelectRow(Row.Index, False)
                End If
            End Set
        End Property
    End Class

    ' ---------- style and text objects set by the designers ----------

    ''' <summary>Look of the grid; only ListStyle is shown (changes are passed on as "ListStyle.&lt;name&gt;").</summary>
    Public Class LightGridStyle
        Inherits StyleBase
        Private mList As LightGridListStyle

        Public Sub New()
            ListStyle = New LightGridListStyle()
        End Sub

        Public Property ListStyle As LightGridListStyle
            Get
                Return mList
            End Get
            Set(value As LightGridListStyle)
                If mList IsNot Nothing Then RemoveHandler mList.Changed, AddressOf ListChanged
                mList = value
                If value IsNot Nothing Then AddHandler value.Changed, AddressOf ListChanged
                OnChanged("ListStyle")
            End Set
        End Property

        Private Sub ListChanged(sender As Object, e As PropertyChangedEventArgs)
            OnChanged("ListStyle." & e.PropertyName)
        End Sub

        Public Property BackgroundStyle As LightGridBackgroundStyle
        Public Property BandStyle As LightGridBandStyle
        Public Property ColumnHeaderStyle As LightGridColumnHeaderStyle
        Public Property FilterStyle As LightGridFilterStyle
        Public Property FxRowStyle As LightGridFxRowStyle
        Public Property GridHeaderStyle As LightGridHeaderStyle
        Public Property InsertStyle As LightGridInsertStyle
        Public Property ListNavigatorStyle As LightGridListNavigatorStyle
        Public Property RowHeaderStyle As LightGridRowHeaderStyle
        Public Property StatusRowStyle As LightGridStatusRowStyle
        Public Property TotalRowStyle As LightGridTotalRowStyle
    End Class

    Public Class LightGridListStyle
        Inherits StyleBase
        Private mAlternate As Color

        ''' <summary>Background of every second row (with ShowAlternateRows).</summary>
        Public Property AlternatingRowBackColor As Color
            Get
                Return mAlternate
            End Get
            Set(value As Color)
                mAlternate = value : OnChanged("AlternatingRowBackColor")
            End Set
        End Property

        Public Property TrackingMode As LightGridTrackingMode
    End Class

    Public Class LightGridBackgroundStyle
    End Class

    Public Class LightGridBandStyle
    End Class

    Public Class LightGridColumnHeaderStyle
    End Class

    Public Class LightGridFilterStyle
    End Class

    Public Class LightGridFxRowStyle
        Public Property FxForeColor As Color
    End Class

    Public Class LightGridHeaderStyle
        Public Property Height As Integer
    End Class

    Public Class LightGridInsertStyle
        Public Property LineColor As Color
    End Class

    Public Class LightGridListNavigatorStyle
    End Class

    Public Class LightGridRowHeaderStyle
    End Class

    Public Class LightGridStatusRowStyle
    End Class

    Public Class LightGridTotalRowStyle
        Public Property Width As Integer
    End Class

    Public Class LightGridImageResources
    End Class

    Public Class LightGridLocalization
        Public Property EditorValidation As LightGridLocalizationEditorValidation
        Public Property FilterMenu As LightGridLocalizationFilterMenu
        Public Property FilterRow As LightGridLocalizationFilterRow
        Public Property ListNavigatorRow As LightGridLocalizationListNavigatorRow
        Public Property TotalRow As LightGridLocalizationTotalRow
    End Class

    Public Class LightGridLocalizationEditorValidation
    End Class

    Public Class LightGridLocalizationFilterMenu
        Public Property FxRow As String
    End Class

    Public Class LightGridLocalizationFilterRow
    End Class

    Public Class LightGridLocalizationListNavigatorRow
    End Class

    Public Class LightGridLocalizationTotalRow
    End Class

End Namespace
