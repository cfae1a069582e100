' Stands in for DevExpress.XtraGrid.GridControl: a control that hands its DataSource on to its
' MainView and shows that view in a hosted DataGridView (GridTable, in virtual mode: the view
' holds the rows, the table only draws them and passes the user's clicks and keys on), with a
' caption above and a footer of column summaries below.
Imports System.ComponentModel
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraGrid

    Partial Public Class GridControl
        Inherits UserControl
        Implements ISupportInitialize

        ''' <summary>Handle of the row where new records are typed.</summary>
        Friend Const NewItemRowHandle As Integer = -2147483647
        ''' <summary>Handle that stands for no row.</summary>
        Friend Const InvalidRowHandle As Integer = Integer.MinValue

        Friend ReadOnly Table As GridTable
        Friend ReadOnly Footer As New GridFooter(Me)
        Private ReadOnly _caption As New Label() With {.Dock = DockStyle.Top, .TextAlign = ContentAlignment.MiddleCenter, .Visible = False}
        Private _dataSource As Object
        Private _mainView As BaseView

        Public ReadOnly Property ViewCollection As New List(Of BaseView)
        Public ReadOnly Property RepositoryItems As New List(Of RepositoryItem)
        Public ReadOnly Property EmbeddedNavigator As New GridControlNavigator()
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel()

        Public Sub New()
            Table = New GridTable(Me) With {.Dock = DockStyle.Fill}
            Controls.Add(Table)
            Controls.Add(Footer)
            Controls.Add(_caption)
        End Sub

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                BindView()
            End Set
        End Property

        Public Property MainView As BaseView
            Get
                Return _mainView
            End Get
            Set(value As BaseView)
                _mainView = value
                If value Is Nothing Then Return
                value.GridControl = Me
                BindView()
            End Set
        End Property

        ''' <summary>The view that the user works in: the main view.</summary>
        Public ReadOnly Property FocusedView As BaseView
            Get
                Return _mainView
            End Get
        End Property

        ''' <summary>Hands the list behind DataSource (a DataTable's is its DefaultView) on to the
        ''' main view.</summary>
        Private Sub BindView()
            Dim view = TryCast(_mainView, ColumnView)
            If view Is Nothing Then Return
            Dim list As IList = Nothing
            If _dataSource IsNot Nothing Then list = TryCast(ListBindingHelper.GetList(_dataSource), IList)
            view.SetList(list)
        End Sub

        ''' <summary>Shows the view caption and the footer as the view's options ask.</summary>
        Friend Sub ShowChrome(view As GridView)
            _caption.Visible = view IsNot Nothing AndAlso view.OptionsView.ShowViewCaption
            If view IsNot Nothing Then _caption.Text = view.ViewCaption
            Footer.Visible = view IsNot Nothing AndAlso view.OptionsView.ShowFooter
            Footer.Invalidate()
        End Sub

        Friend Sub RaiseKeyDown(e As KeyEventArgs)
            OnKeyDown(e)
        End Sub

        Friend Sub RaiseClick(e As EventArgs)
            OnClick(e)
        End Sub

        Friend Sub RaiseDoubleClick(e As EventArgs)
            OnDoubleClick(e)
        End Sub

        Protected Overrides Sub OnEnter(e As EventArgs)
            MyBase.OnEnter(e)
            If Not Table.Focused Then Table.Focus()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Table.ShowView()
        End Sub
    End Class

    Partial Public Class GridControlNavigator
        Public Property Margin As Padding
    End Class

    ''' <summary>Draws the main view's rows, and passes the user's clicks and keys to it.</summary>
    Partial Friend Class GridTable
        Inherits DataGridView

        Private ReadOnly _grid As GridControl
        ' Set while the table follows the view, so that its own focus changes are not handed back.
        Private _syncing As Boolean
        ' The view's columns in the table's order.
        Private _columns As New List(Of GridColumn)

        Public Sub New(grid As GridControl)
            _grid = grid
            VirtualMode = True
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            AllowUserToResizeRows = False
            MultiSelect = False
            SelectionMode = DataGridViewSelectionMode.CellSelect
            EditMode = DataGridViewEditMode.EditProgrammatically
            BackgroundColor = SystemColors.Window
            RowHeadersWidth = 24
        End Sub

        Private ReadOnly Property View As ColumnView
            Get
                Return TryCast(_grid.MainView, ColumnView)
            End Get
        End Property

        Friend ReadOnly Property ViewColumns As List(Of GridColumn)
            Get
                Return _columns
            End Get
        End Property

        ''' <summary>Builds the table's columns from the view's visible columns, then its rows.</summary>
        Friend Sub ShowView()
            Dim v = View
            Dim was = _syncing
            _syncing = True
            Try
                Columns.Clear()
                _columns = If(v Is Nothing, New List(Of GridColumn), v.VisibleColumns)
                Dim gv = TryCast(v, GridView)
                Dim autoWidth = gv Is Nothing OrElse gv.OptionsView.ColumnAutoWidth
                For Each c In _columns
                    Dim column As New DataGridViewTextBoxColumn() With {
                        .HeaderText = If(String.IsNullOrEmpty(c.Caption), c.FieldName, c.Caption),
                        .Width = Math.Max(c.Width, 5), .FillWeight = Math.Max(c.Width, 1),
                        .SortMode = DataGridViewColumnSortMode.NotSortable}
                    Dim t = Type.GetTypeCode(If(Nullable.GetUnderlyingType(c.ColumnType), c.ColumnType))
                    If t >= TypeCode.SByte AndAlso t <= TypeCode.Decimal Then column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Columns.Add(column)
                Next
                AutoSizeColumnsMode = If(autoWidth, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
                RowHeadersVisible = gv Is Nothing OrElse gv.OptionsView.ShowIndicator
                _grid.ShowChrome(gv)
            Finally
                _syncing = was
            End Try
            ShowRows()
        End Sub

        ''' <summary>Sets the number of rows to the view's, redraws them and shows the focus.</summary>
        Friend Sub ShowRows()
            Dim v = View
            Dim was = _syncing
            _syncing = True
            Try
                Dim n = If(v Is Nothing OrElse ColumnCount = 0, 0, v.RowCount)
                If RowCount <> n Then RowCount = n
            Finally
                _syncing = was
            End Try
            Invalidate()
            _grid.Footer.Invalidate()
            ShowFocus()
        End Sub

        ''' <summary>Makes the view's focused cell the table's current cell.</summary>
        Friend Sub ShowFocus()
            Dim v = View
            If _syncing OrElse v Is Nothing Then Return
            Dim r = RowIndexOf(v.FocusedRowHandle)
            Dim c = _columns.IndexOf(v.FocusedColumn)
            If c < 0 AndAlso ColumnCount > 0 Then c = If(CurrentCell Is Nothing, 0, CurrentCell.ColumnIndex)
            _syncing = True
            Try
                If r < 0 OrElse r >= RowCount OrElse c < 0 OrElse c >= ColumnCount Then
                    CurrentCell = Nothing
                ElseIf CurrentCell Is Nothing OrElse CurrentCell.RowIndex <> r OrElse CurrentCell.ColumnIndex <> c Then
                    CurrentCell = Me(c, r)
                End If
            Finally
                _syncing = False
            End Try
        End Sub

        ''' <summary>Row handle of a table row: the data rows, then the new item row.</summary>
        Friend Function HandleOf(rowIndex As Integer) As Integer
            Return If(rowIndex >= View.DataRowCount, GridControl.NewItemRowHandle, rowIndex)
        End Function

        ''' <summary>Table row of a row handle, -1 when the table does not show it.</summary>
        Friend Function RowIndexOf(rowHandle As Integer) As Integer
            Dim v = View
            If rowHandle = GridControl.NewItemRowHandle Then Return If(v.RowCount > v.DataRowCount, v.DataRowCount, -1)
            Return If(rowHandle < 0, -1, rowHandle)
        End Function

        Protected Overrides Sub OnCellValueNeeded(e As DataGridViewCellValueEventArgs)
            MyBase.OnCellValueNeeded(e)
            Dim v = View
            If v Is Nothing OrElse e.ColumnIndex >= _columns.Count OrElse e.RowIndex >= v.RowCount Then Return
            e.Value = v.GetDisplayText(HandleOf(e.RowIndex), _columns(e.ColumnIndex))
        End Sub

        ''' <summary>The user moves to another cell: the view focuses its row (once the row left
        ''' is valid) and its column (when the column takes the focus).</summary>
        Protected Overrides Function SetCurrentCellAddressCore(columnIndex As Integer, rowIndex As Integer, setAnchorCellAddress As Boolean, validateCurrentCell As Boolean, throughMouseClick As Boolean) As Boolean
            Dim v = View
            If _syncing OrElse v Is Nothing OrElse rowIndex < 0 OrElse columnIndex < 0 OrElse columnIndex >= _columns.Count Then
                Return MyBase.SetCurrentCellAddressCore(columnIndex, rowIndex, setAnchorCellAddress, validateCurrentCell, throughMouseClick)
            End If
            _syncing = True
            Try
                If Not v.FocusRow(HandleOf(rowIndex)) Then Return False
                If _columns(columnIndex).OptionsColumn.AllowFocus Then v.FocusedColumn = _columns(columnIndex)
            Finally
                _syncing = False
            End Try
            Dim r = RowIndexOf(v.FocusedRowHandle)
            Dim c = _columns.IndexOf(v.FocusedColumn)
            If c < 0 Then c = columnIndex
            If r < 0 OrElse r >= RowCount OrElse c >= ColumnCount Then Return False
            Return MyBase.SetCurrentCellAddressCore(c, r, setAnchorCellAddress, validateCurrentCell, throughMouseClick)
        End Function

        ''' <summary>The table's own editing (BeginEdit) opens the view's editor instead.</summary>
        Protected Overrides Sub OnCellBeginEdit(e As DataGridViewCellCancelEventArgs)
            e.Cancel = True
            View?.ShowEditor()
        End Sub

        Protected Overrides Sub OnCellMouseClick(e As DataGridViewCellMouseEventArgs)
            MyBase.OnCellMouseClick(e)
            Dim gv = TryCast(View, GridView)
            If gv Is Nothing OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse e.ColumnIndex >= _columns.Count Then Return
            gv.RaiseRowCellClick(New RowCellClickEventArgs(e))
            If e.Button = MouseButtons.Left AndAlso CurrentCell IsNot Nothing AndAlso CurrentCell.RowIndex = e.RowIndex AndAlso CurrentCell.ColumnIndex = e.ColumnIndex Then gv.ShowEditor()
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            View?.RaiseClick()
            _grid.RaiseClick(e)
        End Sub

        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            View?.RaiseDoubleClick()
            _grid.RaiseDoubleClick(e)
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            View?.RaiseGotFocus()
        End Sub

        Protected Overrides Sub OnScroll(e As ScrollEventArgs)
            MyBase.OnScroll(e)
            _grid.Footer.Invalidate()
        End Sub

        Protected Overrides Sub OnColumnWidthChanged(e As DataGridViewColumnEventArgs)
            MyBase.OnColumnWidthChanged(e)
            _grid.Footer.Invalidate()
        End Sub

        ''' <summary>Every key comes to OnKeyDown, so that the view's handlers see Enter, Tab and
        ''' Escape too.</summary>
        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Return True
        End Function

        ''' <summary>A key goes to the view's KeyDown, then the grid's; unless handled there, Enter
        ''' and Tab move to the next cell, Escape drops the row's changes, other keys move as in
        ''' any table.</summary>
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            Dim v = View
            v?.RaiseKeyDown(e)
            If Not e.Handled Then _grid.RaiseKeyDown(e)
            If e.Handled OrElse v Is Nothing Then Return
            Select Case e.KeyCode
                Case Keys.Enter, Keys.Tab
                    Dim gv = TryCast(v, GridView)
                    If e.KeyCode = Keys.Enter AndAlso gv IsNot Nothing AndAlso Not gv.OptionsNavigation.EnterMoveNextColumn Then v.ShowEditor() Else MoveToNextCell(v, e.Shift)
                    e.Handled = True
                Case Keys.F2
                    v.ShowEditor()
                    e.Handled = True
                Case Keys.Escape
                    v.CancelUpdateCurrentRow()
                    e.Handled = True
                Case Else
                    MyBase.OnKeyDown(e)
            End Select
        End Sub

        ''' <summary>A typed character opens the focused cell's editor, unless its key opened it
        ''' already (Mono's table begins editing on the key's KeyDown), and goes into it.</summary>
        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            Dim v = View
            v?.RaiseKeyPress(e)
            If e.Handled OrElse v Is Nothing OrElse Char.IsControl(e.KeyChar) Then Return
            v.ShowEditor()
            Dim text = TryCast(v.ActiveEditor, TextEdit)
            If text Is Nothing Then Return
            text.Text = e.KeyChar
            text.SelectionStart = 1
            e.Handled = True
        End Sub

        ''' <summary>Focuses the next (or previous) column that takes the focus; past the row's last
        ''' one, the first of the next row. Past the last column of the new item row, the new record
        ''' is posted and the new item row focused again for the next one.</summary>
        Private Sub MoveToNextCell(v As ColumnView, back As Boolean)
            Dim focusable = _columns.Where(Function(c) c.OptionsColumn.AllowFocus).ToList()
            If focusable.Count = 0 Then Return
            Dim i = focusable.IndexOf(v.FocusedColumn) + If(back, -1, 1)
            If i >= 0 AndAlso i < focusable.Count Then
                v.FocusedColumn = focusable(i)
                Return
            End If
            Dim r = RowIndexOf(v.FocusedRowHandle) + If(back, -1, 1)
            If r >= 0 AndAlso r < RowCount AndAlso HandleOf(r) <> v.FocusedRowHandle Then
                If v.FocusRow(HandleOf(r)) Then v.FocusedColumn = focusable(If(back, focusable.Count - 1, 0))
            ElseIf Not back AndAlso v.IsNewItemRow(v.FocusedRowHandle) AndAlso v.UpdateCurrentRow() AndAlso v.FocusRow(GridControl.NewItemRowHandle) Then
                v.FocusedColumn = focusable(0)
            End If
        End Sub
    End Class

    ''' <summary>The footer under the table: each column's summaries, under the column.</summary>
    Partial Friend Class GridFooter
        Inherits Control

        Private ReadOnly _grid As GridControl

        Public Sub New(grid As GridControl)
            _grid = grid
            Dock = DockStyle.Bottom
            Height = Font.Height + 8
            Visible = False
            DoubleBuffered = True
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim view = TryCast(_grid.MainView, ColumnView)
            If view Is Nothing Then Return
            Dim table = _grid.Table
            For i As Integer = 0 To Math.Min(table.ColumnCount, table.ViewColumns.Count) - 1
                Dim cell = table.GetColumnDisplayRectangle(i, False)
                If cell.Width <= 0 Then Continue For
                Dim bounds As New Rectangle(cell.X + 2, 0, cell.Width - 4, Height)
                TextRenderer.DrawText(e.Graphics, view.SummaryText(table.ViewColumns(i)), Font, bounds, ForeColor,
                                      TextFormatFlags.Right Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            Next
        End Sub
    End Class
End Namespace
