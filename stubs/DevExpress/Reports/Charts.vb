' Stand-in for DevExpress.XtraCharts: a chart control that holds its series, points, titles,
' legend and diagram settings, and shows them as text lines (titles, then one line a point); its
' print preview shows the same lines. The diagram's class follows the view of the first series:
' XYDiagram for 2D bar, area and line views, XYDiagram3D for their 3D views, SimpleDiagram and
' SimpleDiagram3D for doughnuts.
Imports System.ComponentModel
Imports DevExpress.XtraPrinting

Namespace DevExpress.XtraCharts

    Public Enum ViewType
        Bar
        Bar3D
        Area
        Area3D
        Line
        Line3D
        Doughnut
        Doughnut3D
    End Enum

    Public Enum PointView
        Values
    End Enum

    Public Enum NumericFormat
        Number
    End Enum

    Public Enum RotationOrder
        XYZ
    End Enum

    Public Enum RotationType
        UseMouseStandard
    End Enum

    Public Enum PaneLayoutDirection
        Vertical
    End Enum

    Public Enum LegendAlignmentHorizontal
        Center
    End Enum

    Public Enum LegendAlignmentVertical
        BottomOutside
    End Enum

    Public Enum LegendDirection
        LeftToRight
    End Enum

    Partial Public Class NumericOptions
        Public Property Format As NumericFormat
        Public Property Precision As Integer = 2

        Friend Function Apply(value As Object) As String
            Dim d As Double
            If Not Double.TryParse(Convert.ToString(value), d) Then Return Convert.ToString(value)
            Return d.ToString("N" & Precision)
        End Function
    End Class

    Partial Public Class PointOptions
        Public Property PointView As PointView
        Public ReadOnly Property ValueNumericOptions As New NumericOptions
    End Class

    Partial Public Class SeriesPoint
        Public ReadOnly Property Argument As Object
        Public ReadOnly Property Values As Object()

        Public Sub New(argument As Object, ParamArray values As Object())
            Me.Argument = argument
            Me.Values = values
        End Sub
    End Class

    Partial Public Class SeriesLabelBase
    End Class

    Partial Public Class SideBySideBarSeriesLabel
        Inherits SeriesLabelBase
        Implements ISupportInitialize

        Public Property LineVisible As Boolean

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Partial Public Class Series
        Public Property Name As String = ""
        Public ReadOnly Property Points As New List(Of SeriesPoint)
        Public ReadOnly Property PointOptions As New PointOptions
        Public Property Label As SeriesLabelBase
        Friend ReadOnly View As ViewType

        Public Sub New()
        End Sub

        Public Sub New(name As String, view As ViewType)
            Me.Name = name
            Me.View = view
        End Sub
    End Class

    Partial Public Class ChartTitle
        Public Property Text As String = ""
        Public Property Font As Font
    End Class

    Partial Public Class AxisTitle
        Public Property Text As String = ""
        Public Property Visible As Boolean
    End Class

    Partial Public Class Axis
        Public ReadOnly Property Title As New AxisTitle
        Public ReadOnly Property NumericOptions As New NumericOptions
    End Class

    Partial Public Class Diagram
    End Class

    Partial Public Class XYDiagram
        Inherits Diagram
        Public Property EnableAxisXScrolling As Boolean
        Public Property EnableAxisYScrolling As Boolean
        Public Property EnableAxisXZooming As Boolean
        Public Property EnableAxisYZooming As Boolean
        Public Property PaneLayoutDirection As PaneLayoutDirection
        Public Property Rotated As Boolean
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
    End Class

    Partial Public Class Diagram3D
        Inherits Diagram
        Public Property RuntimeRotation As Boolean
        Public Property RuntimeScrolling As Boolean
        Public Property RuntimeZooming As Boolean
        Public Property ZoomPercent As Integer = 100
        Public Property RotationAngleX As Integer
        Public Property RotationAngleY As Integer
        Public Property RotationAngleZ As Integer
        Public Property RotationOrder As RotationOrder
        Public Property RotationType As RotationType
    End Class

    Partial Public Class XYDiagram3D
        Inherits Diagram3D
    End Class

    Partial Public Class SimpleDiagram
        Inherits Diagram
    End Class

    Partial Public Class SimpleDiagram3D
        Inherits Diagram3D
    End Class

    Partial Public Class Legend
        Public Property Visible As Boolean = True
        Public Property AlignmentHorizontal As LegendAlignmentHorizontal
        Public Property AlignmentVertical As LegendAlignmentVertical
        Public Property Direction As LegendDirection
    End Class

    Partial Public Class ChartOptionsPrint
        Public Property SizeMode As Printing.PrintSizeMode
    End Class

    Partial Public Class ChartControl
        Inherits System.Windows.Forms.Control
        Implements ISupportInitialize

        Private diagramOf As Diagram
        Private diagramView As ViewType?

        Public ReadOnly Property Series As New List(Of Global.DevExpress.XtraCharts.Series)
        Public ReadOnly Property Titles As New List(Of ChartTitle)
        Public ReadOnly Property Legend As New Legend
        Public ReadOnly Property OptionsPrint As New ChartOptionsPrint
        Public ReadOnly Property SeriesTemplate As New Global.DevExpress.XtraCharts.Series
        Public Property RuntimeSelection As Boolean

        Public Property SeriesSerializable As Global.DevExpress.XtraCharts.Series()
            Get
                Return Series.ToArray()
            End Get
            Set(value As Global.DevExpress.XtraCharts.Series())
                Series.Clear()
                Series.AddRange(value)
            End Set
        End Property

        ''' <summary>The diagram for the first series' view; Nothing without series.</summary>
        Public ReadOnly Property Diagram As Diagram
            Get
                If Series.Count = 0 Then Return Nothing
                Dim view = Series(0).View
                If Not diagramView.HasValue OrElse diagramView.Value <> view Then
                    diagramView = view
                    Select Case view
                        Case ViewType.Doughnut : diagramOf = New SimpleDiagram
                        Case ViewType.Doughnut3D : diagramOf = New SimpleDiagram3D
                        Case ViewType.Bar3D, ViewType.Area3D, ViewType.Line3D : diagramOf = New XYDiagram3D
                        Case Else : diagramOf = New XYDiagram
                    End Select
                End If
                Return diagramOf
            End Get
        End Property

        ''' <summary>
        ''' BeginInit and EndInit do nothing in this stub, whereas the DevExpress control holds back
        ''' its updates between them while designer code sets it up.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>The titles, then per series its name and a line "argument: value" a point.</summary>
        Private Function Lines() As List(Of String)
            Dim result = Titles.Select(Function(t) t.Text).ToList()
            For Each s In Series
                result.Add(s.Name)
                result.AddRange(s.Points.Select(Function(p) "  " & Convert.ToString(p.Argument) & ": " &
                    String.Join(", ", p.Values.Select(Function(v) s.PointOptions.ValueNumericOptions.Apply(v)))))
            Next
            Return result
        End Function

        Public Sub ShowPrintPreview()
            Dim ps As New PrintingSystem
            ps.Pages.Add(New Page(Lines()))
            TextPages.ShowPreview(ps, Text)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            ' Every line is drawn in the control's Font, with no use of ChartTitle.Font, and the
            ' legend, axis titles and diagram settings held by this stub are not drawn at all,
            ' unlike DevExpress, which renders them.
            e.Graphics.DrawString(String.Join(vbCrLf, Lines()), Font, Brushes.Black, 4, 4)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraCharts.Printing

    Public Enum PrintSizeMode
        Stretch
    End Enum

End Namespace
