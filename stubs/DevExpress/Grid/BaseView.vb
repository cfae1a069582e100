' Stands in for DevExpress.XtraGrid.Views.Base: BaseView and ColumnView, which hold a grid's rows
' over the data source that the GridControl hands on (DataTable, DataView, DataSet + DataMember,
' BindingSource, any IList), with row handles, the focused row and column, cell values, the new
' item row, row validation and the events that the code handles.
'
' Row handles: 0 .. data row count - 1 are the data rows in view order (the list's order, or the
' columns' SortOrder); GridControl.NewItemRowHandle is the row where a new record is typed. A new
' record is started by AddNewRow or by a value set on the new item row; it joins the data source
' when the row is posted (UpdateCurrentRow, or focus leaving the row) and ValidateRow accepts it.
Imports System.ComponentModel
Imports DevExpress.Data
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns

Namespace DevExpress.XtraGrid.Views.Base

    Public Enum ShowButtonModeEnum
        [Default]
        ShowAlways
        ShowForFocusedRow
        ShowForFocusedCell
    End Enum

    Public Enum ScrollVisibility
        Auto
        Always
    End Enum

    ''' <summary>A view shown by a GridControl.</summary>
    Partial Public Class BaseView
        Inherits Component
        Implements ISupportInitialize

        Private _grid As GridControl
        Private _loading As Integer

        Public Property Name As String = ""
        Private _viewCaption As String = ""

        Public Event KeyDown As KeyEventHandler
        Public Event KeyPress As KeyPressEventHandler
        Public Event Click As EventHandler
        Public Event DoubleClick As EventHandler
        Public Event GotFocus As EventHandler

        Public Property ViewCaption As String
            Get
                Return _viewCaption
            End Get
            Set(value As String)
                _viewCaption = value
                If IsShown Then _grid.ShowChrome(TryCast(Me, Grid.GridView))
            End Set
        End Property

        Public Property GridControl As GridControl
            Get
                Return _grid
            End Get
            Set(value As GridControl)
                If _grid Is value Then Return
                _grid = value
                If value IsNot Nothing AndAlso value.MainView Is Nothing Then value.MainView = Me
            End Set
        End Property

        Friend ReadOnly Property IsLoading As Boolean
            Get
                Return _loading > 0
            End Get
        End Property

        ''' <summary>True when this view is the one its grid shows.</summary>
        Friend ReadOnly Property IsShown As Boolean
            Get
                Return _grid IsNot Nothing AndAlso _grid.MainView Is Me
            End Get
        End Property

        Public Overridable ReadOnly Property RowCount As Integer
            Get
                Return 0
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _loading += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _loading -= 1
            If _loading = 0 Then OnLayoutChanged()
        End Sub

        ''' <summary>Moves the keyboard focus to the grid that shows this view.</summary>
        Public Sub Focus()
            If _grid IsNot Nothing Then _grid.Focus()
        End Sub

        ''' <summary>Columns, options or data changed: the grid shows the view anew.</summary>
        Friend Overridable Sub OnLayoutChanged()
            If Not IsLoading AndAlso IsShown Then _grid.Table.ShowView()
        End Sub

        Friend Sub RaiseKeyDown(e As KeyEventArgs)
            RaiseEvent KeyDown(Me, e)
        End Sub

        Friend Sub RaiseKeyPress(e As KeyPressEventArgs)
            RaiseEvent KeyPress(Me, e)
        End Sub

        Friend Sub RaiseClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub

        Friend Sub RaiseDoubleClick()
            RaiseEvent DoubleClick(Me, EventArgs.Empty)
        End Sub

        Friend Sub RaiseGotFocus()
            RaiseEvent GotFocus(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>A view of rows and columns over the grid's data source.</summary>
    Partial Public Class ColumnView
        Inherits BaseView

        Private _list As IList
        ' List indices of the data rows in view order; the new record is not among them.
        Private ReadOnly _rows As New List(Of Integer)
        ' The record behind the new item row, from AddNew until it is posted and RowUpdated is over.
        Private _newRow As Object
        ' An existing record with changes not yet posted.
        Private _editRow As Object
        ' The record whose RowUpdated is being raised.
        Private _posting As Object
        Private _focusedRowHandle As Integer = GridControl.InvalidRowHandle
        Private _focusedColumn As GridColumn
        ' Counts the data sources bound, so that a post can tell whether a handler rebound the grid.
        Private _dataVersion As Integer

        Public Event FocusedRowChanged As EventHandler(Of FocusedRowChangedEventArgs)
        Public Event FocusedColumnChanged As EventHandler(Of FocusedColumnChangedEventArgs)
        Public Event CustomColumnDisplayText As EventHandler(Of CustomColumnDisplayTextEventArgs)
        Public Event CustomUnboundColumnData As EventHandler(Of CustomColumnDataEventArgs)
        Public Event ValidateRow As EventHandler(Of ValidateRowEventArgs)
        Public Event InvalidRowException As EventHandler(Of InvalidRowExceptionEventArgs)
        Public Event RowUpdated As EventHandler(Of RowObjectEventArgs)

        Public ReadOnly Property Columns As GridColumnCollection
        Public ReadOnly Property SortInfo As New GridColumnSortInfoCollection(Me)

        Public Sub New()
            Columns = New GridColumnCollection(Me)
        End Sub

        ''' <summary>True when the view shows a row for typing new records.</summary>
        Friend Overridable ReadOnly Property ShowsNewItemRow As Boolean
            Get
                Return False
            End Get
        End Property

        Friend ReadOnly Property DataRowCount As Integer
            Get
                Return _rows.Count
            End Get
        End Property

        ''' <summary>Rows of the view: the data rows, and the new item row while it is shown or a
        ''' new record is being typed.</summary>
        Public Overrides ReadOnly Property RowCount As Integer
            Get
                Return _rows.Count + If(ShowsNewItemRow OrElse _newRow IsNot Nothing, 1, 0)
            End Get
        End Property

        Public ReadOnly Property VisibleColumns As List(Of GridColumn)
            Get
                Return Columns.Cast(Of GridColumn).Where(Function(c) c.VisibleKey >= 0).OrderBy(Function(c) c.VisibleKey).ToList()
            End Get
        End Property

        Public Function IsNewItemRow(rowHandle As Integer) As Boolean
            Return rowHandle = GridControl.NewItemRowHandle
        End Function

        ''' <summary>True while the focused row has changes that are not posted yet.</summary>
        Public ReadOnly Property FocusedRowModified As Boolean
            Get
                Return If(_focusedRowHandle = GridControl.NewItemRowHandle, _newRow, _editRow) IsNot Nothing
            End Get
        End Property

        ' ---- binding -------------------------------------------------------------------------

        ''' <summary>Binds the view to the grid's list, dropping any row being typed, and focuses
        ''' the first row; FocusedRowChanged tells the handlers of the new data.</summary>
        Friend Sub SetList(list As IList)
            HideEditor()
            Dim old = TryCast(_list, IBindingList)
            If old IsNot Nothing Then RemoveHandler old.ListChanged, AddressOf OnListChanged
            If _newRow IsNot Nothing AndAlso _newRow IsNot _posting Then TryCast(_newRow, IEditableObject)?.CancelEdit()
            If _editRow IsNot Nothing Then TryCast(_editRow, IEditableObject)?.CancelEdit()
            _newRow = Nothing
            _editRow = Nothing
            _list = list
            _dataVersion += 1
            Dim bl = TryCast(list, IBindingList)
            If bl IsNot Nothing Then AddHandler bl.ListChanged, AddressOf OnListChanged
            If Columns.Count = 0 AndAlso list IsNot Nothing Then PopulateColumns()
            BuildRows()
            If _focusedColumn Is Nothing OrElse _focusedColumn.View IsNot Me Then
                _focusedColumn = VisibleColumns.FirstOrDefault(Function(c) c.OptionsColumn.AllowFocus)
            End If
            _focusedRowHandle = ExistingRow(0)
            OnLayoutChanged()
            If list IsNot Nothing AndAlso Not IsLoading Then RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs())
        End Sub

        ''' <summary>Creates a visible column for each field of the data source.</summary>
        Private Sub PopulateColumns()
            For Each p As PropertyDescriptor In ListBindingHelper.GetListItemProperties(_list)
                Columns.AddRange({New GridColumn() With {.FieldName = p.Name, .Caption = p.Name, .Name = "col" & p.Name, .Visible = True}})
            Next
        End Sub

        Friend Function FieldProperty(fieldName As String) As PropertyDescriptor
            If _list Is Nothing OrElse String.IsNullOrEmpty(fieldName) Then Return Nothing
            Return ListBindingHelper.GetListItemProperties(_list).Find(fieldName, True)
        End Function

        Private Sub OnListChanged(sender As Object, e As ListChangedEventArgs)
            If e.ListChangedType = ListChangedType.ItemChanged AndAlso SortInfo.Count = 0 Then
                If IsShown Then GridControl.Table.Invalidate()
                Return
            End If
            If _newRow IsNot Nothing AndAlso _list.IndexOf(_newRow) < 0 Then _newRow = Nothing
            BuildRows()
            _focusedRowHandle = ExistingRow(If(_focusedRowHandle = GridControl.InvalidRowHandle, 0, _focusedRowHandle))
            If IsShown Then GridControl.Table.ShowRows()
        End Sub

        ''' <summary>Lists the data rows in view order, sorted as SortInfo asks.</summary>
        Private Sub BuildRows()
            _rows.Clear()
            If _list Is Nothing Then Return
            Dim newIndex = If(_newRow Is Nothing, -1, _list.IndexOf(_newRow))
            For i As Integer = 0 To _list.Count - 1
                If i <> newIndex Then _rows.Add(i)
            Next
            If SortInfo.Count = 0 Then Return
            Dim ordered = _rows.OrderBy(Function(i) 0)
            For Each s In SortInfo
                Dim p = FieldProperty(s.Column.FieldName)
                If p Is Nothing Then Continue For
                Dim key As Func(Of Integer, Object) = Function(i) SortKey(p.GetValue(_list(i)))
                ordered = If(s.SortOrder = ColumnSortOrder.Descending, ordered.ThenByDescending(key, ValueComparer), ordered.ThenBy(key, ValueComparer))
            Next
            Dim result = ordered.ToList()
            _rows.Clear()
            _rows.AddRange(result)
        End Sub

        Private Shared ReadOnly ValueComparer As IComparer(Of Object) = Comparer(Of Object).Create(Function(a, b) Comparer.Default.Compare(a, b))

        Private Shared Function SortKey(value As Object) As Object
            Return If(value Is Nothing OrElse IsDBNull(value), Nothing, value)
        End Function

        ''' <summary>Reads the rows from the data source again.</summary>
        Public Sub RefreshData()
            BuildRows()
            If IsShown Then GridControl.Table.ShowRows()
        End Sub

        ' ---- rows and cell values ---------------------------------------------------------------

        ''' <summary>Index in the data source of the row, -1 when there is none.</summary>
        Friend Function ListIndex(rowHandle As Integer) As Integer
            If rowHandle = GridControl.NewItemRowHandle Then Return If(_newRow Is Nothing, -1, _list.IndexOf(_newRow))
            If rowHandle >= 0 AndAlso rowHandle < _rows.Count Then Return _rows(rowHandle)
            Return -1
        End Function

        Private Function RowObject(rowHandle As Integer) As Object
            Dim i = ListIndex(rowHandle)
            Return If(i < 0, Nothing, _list(i))
        End Function

        Private Function ListValue(listIndex As Integer, fieldName As String) As Object
            If _list Is Nothing OrElse listIndex < 0 OrElse listIndex >= _list.Count Then Return Nothing
            Dim p = FieldProperty(fieldName)
            Return If(p Is Nothing, Nothing, p.GetValue(_list(listIndex)))
        End Function

        Public Function GetRowCellValue(rowHandle As Integer, fieldName As String) As Object
            Dim column = Columns.ColumnByFieldName(fieldName)
            If column IsNot Nothing Then Return GetRowCellValue(rowHandle, column)
            Return ListValue(ListIndex(rowHandle), fieldName)
        End Function

        Public Function GetRowCellValue(rowHandle As Integer, column As GridColumn) As Object
            If column Is Nothing Then Return Nothing
            Dim i = ListIndex(rowHandle)
            If column.UnboundType = UnboundColumnType.Bound OrElse i < 0 Then Return ListValue(i, column.FieldName)
            Dim e As New CustomColumnDataEventArgs(column, i)
            RaiseEvent CustomUnboundColumnData(Me, e)
            Return e.Value
        End Function

        Public Function GetFocusedRowCellValue(fieldName As String) As Object
            Return GetRowCellValue(_focusedRowHandle, fieldName)
        End Function

        Public Function GetListSourceRowCellValue(listSourceRowIndex As Integer, fieldName As String) As Object
            Return ListValue(listSourceRowIndex, fieldName)
        End Function

        Public Sub SetRowCellValue(rowHandle As Integer, fieldName As String, value As Object)
            Dim column = Columns.ColumnByFieldName(fieldName)
            If column IsNot Nothing Then
                SetRowCellValue(rowHandle, column, value)
            Else
                SetValue(rowHandle, fieldName, value)
            End If
        End Sub

        Public Sub SetRowCellValue(rowHandle As Integer, column As GridColumn, value As Object)
            If column IsNot Nothing Then SetValue(rowHandle, column.FieldName, value)
        End Sub

        ''' <summary>Writes a value into the record. A value set on the new item row starts a new
        ''' record; the focused row keeps its changes open until it is posted, other rows post at
        ''' once.</summary>
        Private Sub SetValue(rowHandle As Integer, fieldName As String, value As Object)
            If rowHandle = GridControl.NewItemRowHandle AndAlso _newRow Is Nothing Then StartNewRow()
            Dim item = RowObject(rowHandle)
            Dim p = FieldProperty(fieldName)
            If item Is Nothing OrElse p Is Nothing Then Return
            Dim open = rowHandle = _focusedRowHandle OrElse item Is _newRow
            If open AndAlso item IsNot _newRow AndAlso _editRow Is Nothing Then
                _editRow = item
                TryCast(item, IEditableObject)?.BeginEdit()
            End If
            p.SetValue(item, If(value, DBNull.Value))
            If Not open Then TryCast(item, IEditableObject)?.EndEdit()
            If IsShown Then GridControl.Table.Invalidate()
        End Sub

        ''' <summary>Starts a new record in the data source behind the new item row.</summary>
        Private Sub StartNewRow()
            Dim bl = TryCast(_list, IBindingList)
            If bl Is Nothing OrElse Not bl.AllowNew Then Return
            Dim item = bl.AddNew()
            _newRow = item
            BuildRows()
            If IsShown Then GridControl.Table.ShowRows()
        End Sub

        ''' <summary>Posts the focused row, then starts a new record and focuses it.</summary>
        Public Sub AddNewRow()
            If Not UpdateCurrentRow() Then Return
            If _newRow Is Nothing Then StartNewRow()
            If _newRow IsNot Nothing Then FocusedRowHandle = GridControl.NewItemRowHandle
        End Sub

        ' ---- focus ---------------------------------------------------------------------------

        Public Property FocusedRowHandle As Integer
            Get
                Return _focusedRowHandle
            End Get
            Set(value As Integer)
                FocusRow(value)
            End Set
        End Property

        ''' <summary>Moves the focus to a row once the focused row is posted; False when the
        ''' focused row is not valid and keeps the focus.</summary>
        Friend Function FocusRow(rowHandle As Integer) As Boolean
            If rowHandle = GridControl.NewItemRowHandle AndAlso Not ShowsNewItemRow AndAlso _newRow Is Nothing Then Return False
            rowHandle = ExistingRow(rowHandle)
            If rowHandle = _focusedRowHandle Then Return True
            If Not PostFocusedRow(rowHandle) Then Return False
            Dim prev = _focusedRowHandle
            _focusedRowHandle = ExistingRow(rowHandle)
            If IsShown Then GridControl.Table.ShowFocus()
            If prev <> _focusedRowHandle Then RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs())
            Return True
        End Function

        ''' <summary>The row itself when it exists, else the last data row, else the new item row
        ''' when it is shown.</summary>
        Private Function ExistingRow(rowHandle As Integer) As Integer
            If rowHandle = GridControl.NewItemRowHandle AndAlso (ShowsNewItemRow OrElse _newRow IsNot Nothing) Then Return rowHandle
            rowHandle = If(rowHandle = GridControl.NewItemRowHandle, _rows.Count - 1, Math.Min(rowHandle, _rows.Count - 1))
            If rowHandle >= 0 Then Return rowHandle
            Return If(ShowsNewItemRow, GridControl.NewItemRowHandle, GridControl.InvalidRowHandle)
        End Function

        Public Property FocusedColumn As GridColumn
            Get
                Return _focusedColumn
            End Get
            Set(value As GridColumn)
                If value Is _focusedColumn Then Return
                CloseEditor()
                Dim prev = _focusedColumn
                _focusedColumn = value
                If IsShown Then GridControl.Table.ShowFocus()
                RaiseEvent FocusedColumnChanged(Me, New FocusedColumnChangedEventArgs(prev))
            End Set
        End Property

        ' ---- posting -------------------------------------------------------------------------

        ''' <summary>Validates the focused row and saves its changes to the data source; False
        ''' when ValidateRow rejects it.</summary>
        Public Function UpdateCurrentRow() As Boolean
            Return PostFocusedRow(_focusedRowHandle)
        End Function

        ''' <summary>Posts the row being edited before the focus goes to nextRowHandle.</summary>
        Private Function PostFocusedRow(nextRowHandle As Integer) As Boolean
            CloseEditor()
            If IsEditing Then Return False
            Dim item = If(_focusedRowHandle = GridControl.NewItemRowHandle, _newRow, _editRow)
            If item Is Nothing OrElse item Is _posting Then Return True
            Dim handle = If(item Is _newRow, GridControl.NewItemRowHandle, _focusedRowHandle)
            Dim e As New ValidateRowEventArgs(handle)
            RaiseEvent ValidateRow(Me, e)
            If Not e.Valid AndAlso (_newRow Is item OrElse _editRow Is item) Then
                Dim x As New InvalidRowExceptionEventArgs()
                RaiseEvent InvalidRowException(Me, x)
                Select Case x.ExceptionMode
                    Case ExceptionMode.ThrowException
                        Throw New WarningException("Invalid row.")
                    Case ExceptionMode.DisplayError
                        If MessageBox.Show("Invalid row." & Environment.NewLine & "Do you want to correct the value?", "Error",
                                           MessageBoxButtons.YesNo, MessageBoxIcon.Error) = DialogResult.No Then CancelUpdateCurrentRow()
                        Return False
                    Case ExceptionMode.NoAction
                        Return False
                End Select
            End If
            If _newRow IsNot item AndAlso _editRow IsNot item Then Return e.Valid
            TryCast(item, IEditableObject)?.EndEdit()
            If item Is _newRow Then TryCast(_list, ICancelAddNew)?.EndNew(_list.IndexOf(item))
            _editRow = Nothing
            Dim version = _dataVersion
            _posting = item
            Try
                RaiseEvent RowUpdated(Me, New RowObjectEventArgs(handle))
            Finally
                _posting = Nothing
            End Try
            If version = _dataVersion AndAlso item Is _newRow Then
                _newRow = Nothing
                BuildRows()
                If IsShown Then GridControl.Table.ShowRows()
                If _focusedRowHandle = GridControl.NewItemRowHandle AndAlso nextRowHandle = GridControl.NewItemRowHandle Then
                    Dim i = _list.IndexOf(item)
                    _focusedRowHandle = If(i < 0, _focusedRowHandle, _rows.IndexOf(i))
                    If IsShown Then GridControl.Table.ShowFocus()
                    RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs())
                End If
            End If
            Return True
        End Function

        ''' <summary>Drops the changes of the focused row; a new record is removed.</summary>
        Public Sub CancelUpdateCurrentRow()
            CloseEditor()
            If _newRow IsNot Nothing AndAlso _newRow IsNot _posting Then
                Dim item = _newRow
                _newRow = Nothing
                Dim cancel = TryCast(_list, ICancelAddNew)
                If cancel IsNot Nothing Then cancel.CancelNew(_list.IndexOf(item)) Else TryCast(item, IEditableObject)?.CancelEdit()
                BuildRows()
                If IsShown Then GridControl.Table.ShowRows()
            ElseIf _editRow IsNot Nothing Then
                TryCast(_editRow, IEditableObject)?.CancelEdit()
                _editRow = Nothing
                If IsShown Then GridControl.Table.Invalidate()
            End If
        End Sub

        ' ---- display -------------------------------------------------------------------------

        ''' <summary>The text a cell shows: its value through the column's DisplayFormat, then
        ''' through the CustomColumnDisplayText handlers.</summary>
        Friend Function GetDisplayText(rowHandle As Integer, column As GridColumn) As String
            Dim value = GetRowCellValue(rowHandle, column)
            Dim i = If(rowHandle = GridControl.NewItemRowHandle, GridControl.NewItemRowHandle, ListIndex(rowHandle))
            Dim e As New CustomColumnDisplayTextEventArgs(column, FormatValue(column, value), i)
            RaiseEvent CustomColumnDisplayText(Me, e)
            Return e.DisplayText
        End Function

        ''' <summary>A value as text: through the column's DisplayFormat when it has one, else
        ''' through its repository item (a lookup shows its display field); dates as short dates.</summary>
        Friend Shared Function FormatValue(column As GridColumn, value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            If Not column.DisplayFormat.IsEmpty Then Return column.DisplayFormat.GetDisplayText(value)
            If column.ColumnEdit IsNot Nothing Then Return column.ColumnEdit.GetDisplayText(value)
            If TypeOf value Is DateTime Then Return CDate(value).ToShortDateString()
            Return value.ToString()
        End Function

        ''' <summary>Footer text of a column: its summaries over the data rows.</summary>
        Friend Function SummaryText(column As GridColumn) As String
            Dim texts As New List(Of String)
            For Each s In column.Summary
                Dim p = FieldProperty(If(String.IsNullOrEmpty(s.FieldName), column.FieldName, s.FieldName))
                Dim values = If(p Is Nothing, New List(Of Object), _rows.Select(Function(i) p.GetValue(_list(i))).Where(Function(v) Not IsDBNull(v) AndAlso v IsNot Nothing).ToList())
                Dim numbers = values.Select(Function(v) If(IsNumeric(v), CDec(v), 0D)).ToList()
                Dim result As Object = Nothing
                Select Case s.SummaryType
                    Case SummaryItemType.Sum : result = numbers.Sum()
                    Case SummaryItemType.Count : result = _rows.Count
                    Case SummaryItemType.Min : result = If(numbers.Count = 0, Nothing, CObj(numbers.Min()))
                    Case SummaryItemType.Max : result = If(numbers.Count = 0, Nothing, CObj(numbers.Max()))
                    Case SummaryItemType.Average : result = If(numbers.Count = 0, Nothing, CObj(numbers.Average()))
                End Select
                Dim format = If(String.IsNullOrEmpty(s.DisplayFormat), "{0}", s.DisplayFormat)
                texts.Add(If(s.SummaryType = SummaryItemType.None, "", String.Format(format, result)))
            Next
            Return String.Join(" ", texts)
        End Function
    End Class

    Partial Public Class GridColumnSortInfoCollection
        Inherits List(Of GridColumnSortInfo)

        Private ReadOnly _view As ColumnView

        Friend Sub New(view As ColumnView)
            _view = view
        End Sub

        ''' <summary>Sorts the view by the given columns, in their order.</summary>
        Public Overloads Sub AddRange(items As GridColumnSortInfo())
            MyBase.AddRange(items)
            _view.RefreshData()
        End Sub
    End Class

    Partial Public Class FocusedRowChangedEventArgs
        Inherits EventArgs
    End Class

    Partial Public Class FocusedColumnChangedEventArgs
        Inherits EventArgs

        Public ReadOnly Property PrevFocusedColumn As GridColumn

        Public Sub New(prevFocusedColumn As GridColumn)
            Me.PrevFocusedColumn = prevFocusedColumn
        End Sub
    End Class

    Partial Public Class CustomColumnDisplayTextEventArgs
        Inherits EventArgs

        Public ReadOnly Property Column As GridColumn
        Public Property DisplayText As String
        ''' <summary>Index of the row in the data source; negative for the new item row.</summary>
        Public ReadOnly Property ListSourceRowIndex As Integer

        Public Sub New(column As GridColumn, displayText As String, listSourceRowIndex As Integer)
            Me.Column = column
            Me.DisplayText = displayText
            Me.ListSourceRowIndex = listSourceRowIndex
        End Sub
    End Class

    Partial Public Class CustomColumnDataEventArgs
        Inherits EventArgs

        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property ListSourceRowIndex As Integer
        Public Property Value As Object

        Public Sub New(column As GridColumn, listSourceRowIndex As Integer)
            Me.Column = column
            Me.ListSourceRowIndex = listSourceRowIndex
        End Sub
    End Class

    Partial Public Class RowObjectEventArgs
        Inherits EventArgs

        Public ReadOnly Property RowHandle As Integer

        Public Sub New(rowHandle As Integer)
            Me.RowHandle = rowHandle
        End Sub
    End Class

    Partial Public Class ValidateRowEventArgs
        Inherits RowObjectEventArgs

        Public Property Valid As Boolean = True

        Public Sub New(rowHandle As Integer)
            MyBase.New(rowHandle)
        End Sub
    End Class

    ''' <summary>ValidateRow refused the row: ExceptionMode tells what the view does then
    ''' (DisplayError, the default, asks the user whether to correct the row or drop its changes).</summary>
    Partial Public Class InvalidRowExceptionEventArgs
        Inherits EventArgs

        Public Property ExceptionMode As ExceptionMode = ExceptionMode.DisplayError
    End Class
End Namespace
