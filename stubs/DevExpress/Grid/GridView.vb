' Stands in for DevExpress.XtraGrid.Views.Grid: GridView, the rows-and-columns view of a
' GridControl, with its options, appearances and RowCellClick; and for
' DevExpress.XtraGrid.Views.BandedGrid, whose bands only group column headers.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base

Namespace DevExpress.XtraGrid.Views.Grid

    Public Enum NewItemRowPosition
        None
        Top
        Bottom
    End Enum

    Public Enum DrawFocusRectStyle
        None
        CellFocus
        RowFocus
    End Enum

    Partial Public Class GridView
        Inherits ColumnView

        Public ReadOnly Property OptionsView As GridOptionsView
        Public ReadOnly Property OptionsBehavior As New GridOptionsBehavior()
        Public ReadOnly Property OptionsNavigation As New GridOptionsNavigation()
        Public ReadOnly Property OptionsSelection As New GridOptionsSelection()
        Public ReadOnly Property OptionsCustomization As New GridOptionsCustomization()
        Public ReadOnly Property OptionsFilter As New GridOptionsFilter()
        Public ReadOnly Property OptionsFind As New GridOptionsFind()
        Public ReadOnly Property OptionsPrint As New GridOptionsPrint()
        Public ReadOnly Property Appearance As New GridViewAppearances()
        Public ReadOnly Property AppearancePrint As New GridViewAppearances()
        Public ReadOnly Property GroupSummary As New List(Of GridSummaryItem)
        Public ReadOnly Property FormatConditions As New List(Of StyleFormatCondition)
        Public Property FocusRectStyle As DrawFocusRectStyle = DrawFocusRectStyle.CellFocus
        Public Property NewItemRowText As String = ""
        Public Property GroupPanelText As String = ""
        ''' <summary>
        ''' GroupCount is a plain settable number here that groups no rows, whereas in DevExpress it
        ''' is read-only and counts the columns the view is grouped by.
        ''' </summary>
        Public Property GroupCount As Integer
        Public Property RowHeight As Integer = -1
        Public Property RowSeparatorHeight As Integer
        Public Property ColumnPanelRowHeight As Integer = -1
        Public Property ViewCaptionHeight As Integer = -1
        Public Property VertScrollVisibility As ScrollVisibility = ScrollVisibility.Auto
        Public Property ShowButtonMode As ShowButtonModeEnum = ShowButtonModeEnum.Default
        Public Property BorderStyle As BorderStyles = BorderStyles.Default

        Public Event RowCellClick As EventHandler(Of RowCellClickEventArgs)

        Public Sub New()
            OptionsView = New GridOptionsView(Me)
        End Sub

        Friend Overrides ReadOnly Property ShowsNewItemRow As Boolean
            Get
                Return OptionsView.NewItemRowPosition <> NewItemRowPosition.None
            End Get
        End Property

        Friend Sub RaiseRowCellClick(e As RowCellClickEventArgs)
            RaiseEvent RowCellClick(Me, e)
        End Sub

        ''' <summary>Focuses the next row.</summary>
        Public Sub MoveNext()
            If FocusedRowHandle >= 0 AndAlso FocusedRowHandle < DataRowCount - 1 Then
                FocusedRowHandle += 1
            ElseIf FocusedRowHandle >= 0 AndAlso ShowsNewItemRow Then
                FocusedRowHandle = GridControl.NewItemRowHandle
            End If
        End Sub

        ''' <summary>Focuses the last data row.</summary>
        Public Sub MoveLast()
            If DataRowCount > 0 Then FocusedRowHandle = DataRowCount - 1
        End Sub
    End Class

    Partial Public Class GridOptionsView
        Private ReadOnly _view As GridView
        Private _newItemRowPosition As NewItemRowPosition = NewItemRowPosition.None
        Private _showIndicator As Boolean = True
        Private _showFooter As Boolean
        Private _columnAutoWidth As Boolean = True
        Private _showViewCaption As Boolean

        Friend Sub New(view As GridView)
            _view = view
        End Sub

        Public Property ShowGroupPanel As Boolean = True
        Public Property EnableAppearanceEvenRow As Boolean
        Public Property EnableAppearanceOddRow As Boolean
        Public Property ShowButtonMode As ShowButtonModeEnum = ShowButtonModeEnum.Default

        Public Property NewItemRowPosition As NewItemRowPosition
            Get
                Return _newItemRowPosition
            End Get
            Set(value As NewItemRowPosition)
                _newItemRowPosition = value
                _view.OnLayoutChanged()
            End Set
        End Property

        Public Property ShowIndicator As Boolean
            Get
                Return _showIndicator
            End Get
            Set(value As Boolean)
                _showIndicator = value
                _view.OnLayoutChanged()
            End Set
        End Property

        Public Property ShowFooter As Boolean
            Get
                Return _showFooter
            End Get
            Set(value As Boolean)
                _showFooter = value
                _view.OnLayoutChanged()
            End Set
        End Property

        Public Property ColumnAutoWidth As Boolean
            Get
                Return _columnAutoWidth
            End Get
            Set(value As Boolean)
                _columnAutoWidth = value
                _view.OnLayoutChanged()
            End Set
        End Property

        Public Property ShowViewCaption As Boolean
            Get
                Return _showViewCaption
            End Get
            Set(value As Boolean)
                _showViewCaption = value
                _view.OnLayoutChanged()
            End Set
        End Property
    End Class

    Partial Public Class GridOptionsBehavior
        Public Property [ReadOnly] As Boolean
        Public Property AutoExpandAllGroups As Boolean
        Public Property AllowAddRows As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowDeleteRows As DefaultBoolean = DefaultBoolean.Default
    End Class

    Partial Public Class GridOptionsNavigation
        Public Property EnterMoveNextColumn As Boolean
        Public Property AutoFocusNewRow As Boolean
    End Class

    Partial Public Class GridOptionsSelection
        Public Property EnableAppearanceFocusedCell As Boolean = True
        Public Property EnableAppearanceFocusedRow As Boolean = True
        Public Property EnableAppearanceHideSelection As Boolean = True
        Public Property UseIndicatorForSelection As Boolean = True
    End Class

    Partial Public Class GridOptionsCustomization
        Public Property AllowSort As Boolean = True
    End Class

    Partial Public Class GridOptionsFilter
        Public Property UseNewCustomFilterDialog As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowFilterEditor As Boolean = True
    End Class

    Partial Public Class GridOptionsFind
        Public Property AllowFindPanel As Boolean = True
    End Class

    Partial Public Class GridOptionsPrint
        Public Property PrintPreview As Boolean
        Public Property PrintFilterInfo As Boolean
        Public Property PrintDetails As Boolean
        Public Property ExpandAllDetails As Boolean
        Public Property UsePrintStyles As Boolean = True
    End Class

    Partial Public Class GridViewAppearances
        Public ReadOnly Property Row As New AppearanceObject()
        Public ReadOnly Property HeaderPanel As New AppearanceObject()
        Public ReadOnly Property FooterPanel As New AppearanceObject()
        Public ReadOnly Property GroupFooter As New AppearanceObject()
        Public ReadOnly Property ViewCaption As New AppearanceObject()
    End Class

    ''' <summary>A click on a cell of the focused row.</summary>
    Partial Public Class RowCellClickEventArgs
        Inherits MouseEventArgs

        ''' <summary>
        ''' Only the mouse data is copied; unlike the DevExpress args, these carry no row handle,
        ''' column or cell value, so a handler cannot tell from them which cell was clicked.
        ''' </summary>
        Public Sub New(e As MouseEventArgs)
            MyBase.New(e.Button, e.Clicks, e.X, e.Y, e.Delta)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.BandedGrid

    Partial Public Class BandedGridView
        Inherits Grid.GridView

        Public ReadOnly Property Bands As New List(Of GridBand)
    End Class

    Partial Public Class BandedGridColumn
        Inherits GridColumn
    End Class

    Partial Public Class GridBand
        Inherits Component

        Public Property Caption As String = ""
        Public Property Name As String = ""
        Public Property VisibleIndex As Integer
        Public Property Width As Integer = 75
        Public ReadOnly Property Columns As New List(Of BandedGridColumn)
    End Class
End Namespace
