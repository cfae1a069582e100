' Stands in for DevExpress.XtraGrid.Columns: the columns of a grid view (GridColumn and its
' collection, column options, sort info) and the summary items shown in a view's footer.
Imports System.ComponentModel
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base

Namespace DevExpress.XtraGrid.Columns

    Public Enum AutoFilterCondition
        [Default]
        Equals
        Contains
    End Enum

    ''' <summary>A column of a view, bound to the data source field FieldName.</summary>
    Partial Public Class GridColumn
        Inherits Component

        Private _view As ColumnView
        Private _caption As String = ""
        Private _fieldName As String = ""
        ' Order key among the visible columns; -1 when hidden.
        Friend VisibleKey As Integer = -1
        Private _width As Integer = 75
        Private _columnEdit As RepositoryItem

        Public Property Name As String = ""
        Public ReadOnly Property OptionsColumn As New OptionsColumn()
        Public ReadOnly Property OptionsFilter As New OptionsColumnFilter()
        Public ReadOnly Property AppearanceHeader As New AppearanceObject()
        Public ReadOnly Property AppearanceCell As New AppearanceObject()
        Public ReadOnly Property DisplayFormat As New FormatInfo()
        Public ReadOnly Property Summary As New GridColumnSummaryItemCollection(Me)
        Public Property ShowButtonMode As ShowButtonModeEnum = ShowButtonModeEnum.Default
        Public Property UnboundType As UnboundColumnType = UnboundColumnType.Bound

        ''' <summary>The view that holds this column.</summary>
        Friend ReadOnly Property View As ColumnView
            Get
                Return _view
            End Get
        End Property

        Friend Sub SetView(view As ColumnView)
            _view = view
        End Sub

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value
                Changed()
            End Set
        End Property

        Public Property FieldName As String
            Get
                Return _fieldName
            End Get
            Set(value As String)
                _fieldName = If(value, "")
                Changed()
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(value As Integer)
                ' Any width is stored here as given, with no lower limit; DevExpress keeps a
                ' column's width no smaller than its MinWidth.
                _width = value
                Changed()
            End Set
        End Property

        Public Property ColumnEdit As RepositoryItem
            Get
                Return _columnEdit
            End Get
            Set(value As RepositoryItem)
                _columnEdit = value
                Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return VisibleKey >= 0
            End Get
            Set(value As Boolean)
                If value = Visible Then Return
                If Not value Then
                    VisibleKey = -1
                ElseIf _view Is Nothing Then
                    VisibleKey = 0
                Else
                    VisibleKey = _view.Columns.Cast(Of GridColumn).Max(Function(c) c.VisibleKey) + 1
                End If
                Changed()
            End Set
        End Property

        ''' <summary>Position among the visible columns, -1 when hidden. Setting it shows the
        ''' column at that position; while the view loads, the value is kept as given.</summary>
        Public Property VisibleIndex As Integer
            Get
                If _view Is Nothing OrElse _view.IsLoading OrElse VisibleKey < 0 Then Return VisibleKey
                Return _view.VisibleColumns.IndexOf(Me)
            End Get
            Set(value As Integer)
                If _view Is Nothing OrElse _view.IsLoading OrElse value < 0 Then
                    VisibleKey = Math.Max(value, -1)
                Else
                    Dim order = _view.VisibleColumns.Where(Function(c) c IsNot Me).ToList()
                    order.Insert(Math.Min(value, order.Count), Me)
                    For i As Integer = 0 To order.Count - 1
                        order(i).VisibleKey = i
                    Next
                End If
                Changed()
            End Set
        End Property

        ''' <summary>Type of the field's values in the data source; Object when unknown.</summary>
        Public ReadOnly Property ColumnType As Type
            Get
                Dim p = If(_view Is Nothing, Nothing, _view.FieldProperty(_fieldName))
                Return If(p Is Nothing, GetType(Object), p.PropertyType)
            End Get
        End Property

        Private Sub Changed()
            If _view IsNot Nothing Then _view.OnLayoutChanged()
        End Sub
    End Class

    Partial Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property AllowFocus As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property FixedWidth As Boolean
    End Class

    Partial Public Class OptionsColumnFilter
        Public Property AutoFilterCondition As AutoFilterCondition = AutoFilterCondition.Default
    End Class

    ''' <summary>The columns of a view, found by index, field name or column name.</summary>
    Partial Public Class GridColumnCollection
        Inherits CollectionBase

        Private ReadOnly _view As ColumnView

        Friend Sub New(view As ColumnView)
            _view = view
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As GridColumn
            Get
                Return CType(List(index), GridColumn)
            End Get
        End Property

        Default Public ReadOnly Property Item(fieldName As String) As GridColumn
            Get
                Return ColumnByFieldName(fieldName)
            End Get
        End Property

        Public Function ColumnByFieldName(fieldName As String) As GridColumn
            Return InnerList.Cast(Of GridColumn).FirstOrDefault(Function(c) String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Function ColumnByName(columnName As String) As GridColumn
            Return InnerList.Cast(Of GridColumn).FirstOrDefault(Function(c) c.Name = columnName)
        End Function

        Public Sub AddRange(columns As GridColumn())
            For Each c In columns
                List.Add(c)
            Next
        End Sub

        Protected Overrides Sub OnInsertComplete(index As Integer, value As Object)
            CType(value, GridColumn).SetView(_view)
            _view.OnLayoutChanged()
        End Sub

        Protected Overrides Sub OnRemoveComplete(index As Integer, value As Object)
            CType(value, GridColumn).SetView(Nothing)
            _view.OnLayoutChanged()
        End Sub

        Protected Overrides Sub OnClearComplete()
            _view.OnLayoutChanged()
        End Sub
    End Class

    Partial Public Class GridColumnSortInfo
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property SortOrder As ColumnSortOrder

        Public Sub New(column As GridColumn, sortOrder As ColumnSortOrder)
            Me.Column = column
            Me.SortOrder = sortOrder
        End Sub
    End Class

    ''' <summary>The summaries of one column, shown in the view's footer.</summary>
    Partial Public Class GridColumnSummaryItemCollection
        Inherits List(Of GridSummaryItem)

        Friend ReadOnly Column As GridColumn

        Friend Sub New(column As GridColumn)
            Me.Column = column
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid

    ''' <summary>A summary over the view's rows: Sum, Count, Min, Max or Average of FieldName,
    ''' shown through DisplayFormat (a composite format such as "{0:#,##0}").</summary>
    Partial Public Class GridSummaryItem
        Public Property SummaryType As SummaryItemType
        Public Property FieldName As String = ""
        Public Property DisplayFormat As String = ""

        Public Sub New(summaryType As SummaryItemType, fieldName As String, displayFormat As String)
            Me.SummaryType = summaryType
            Me.FieldName = fieldName
            Me.DisplayFormat = displayFormat
        End Sub
    End Class

    Partial Public Class GridColumnSummaryItem
        Inherits GridSummaryItem

        Public Sub New(summaryType As SummaryItemType)
            MyBase.New(summaryType, "", "")
        End Sub

        Public Sub New(summaryType As SummaryItemType, fieldName As String, displayFormat As String)
            MyBase.New(summaryType, fieldName, displayFormat)
        End Sub
    End Class

    ''' <summary>A summary of each group; the grid shows no group rows, so it is kept as set.</summary>
    Partial Public Class GridGroupSummaryItem
        Inherits GridSummaryItem

        Public Property ShowInGroupColumnFooter As Columns.GridColumn

        Public Sub New(summaryType As SummaryItemType, fieldName As String, showInGroupColumnFooter As Columns.GridColumn, displayFormat As String)
            MyBase.New(summaryType, fieldName, displayFormat)
            Me.ShowInGroupColumnFooter = showInGroupColumnFooter
        End Sub
    End Class

    Partial Public Class StyleFormatCondition
    End Class
End Namespace
