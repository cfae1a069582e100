' Stand-in for DevExpress.Utils (DevExpress WinForms): the shared enums, formats, appearances,
' key shortcuts, image collections and super tool tips that the editors, grid, bars and reports use.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Globalization

Namespace DevExpress.Utils

    Public Enum DefaultBoolean
        [True] = 0
        [False] = 1
        [Default] = 2
    End Enum

    Public Enum HorzAlignment
        [Default]
        Near
        Center
        Far
    End Enum

    Public Enum VertAlignment
        [Default]
        Top
        Center
        Bottom
    End Enum

    Public Enum WordWrap
        [Default]
        Wrap
        NoWrap
    End Enum

    Public Enum FormatType
        None
        Numeric
        DateTime
        Custom
    End Enum

    ''' <summary>A display or edit format: FormatType with a .NET format string ("#,##0", "n2", "dd/MM/yyyy" or "{0:n2}").</summary>
    Partial Public Class FormatInfo
        Public Event Changed As EventHandler
        Private fFormatType As FormatType = FormatType.None
        Private fFormatString As String = ""

        Public Property FormatType As FormatType
            Get
                Return fFormatType
            End Get
            Set(value As FormatType)
                fFormatType = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property FormatString As String
            Get
                Return fFormatString
            End Get
            Set(value As String)
                fFormatString = If(value, "")
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Format As IFormatProvider

        Public ReadOnly Property IsEmpty As Boolean
            Get
                Return fFormatType = FormatType.None OrElse fFormatString = ""
            End Get
        End Property

        ''' <summary>The text of a value in this format; a value of another kind than the format type is shown as it is.</summary>
        Public Overridable Function GetDisplayText(value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            If IsEmpty Then Return Convert.ToString(value, CultureInfo.CurrentCulture)
            Dim provider As IFormatProvider = If(Format, CultureInfo.CurrentCulture)
            Dim v As Object = value
            If fFormatType = FormatType.Numeric AndAlso TypeOf v Is String Then
                Dim d As Decimal
                If Decimal.TryParse(CStr(v), NumberStyles.Any, provider, d) Then v = d
            ElseIf fFormatType = FormatType.DateTime AndAlso TypeOf v Is String Then
                Dim t As Date
                If Date.TryParse(CStr(v), provider, DateTimeStyles.None, t) Then v = t
            End If
            Try
                If fFormatString.Contains("{0") Then Return String.Format(provider, fFormatString, v)
                If TypeOf v Is IFormattable Then Return DirectCast(v, IFormattable).ToString(fFormatString, provider)
            Catch ex As FormatException
            End Try
            Return Convert.ToString(v, provider)
        End Function
    End Class

    Partial Public Class AppearanceOptions
        Public Property UseFont As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseBackColor As Boolean
        Public Property UseBorderColor As Boolean
        Public Property UseTextOptions As Boolean
        Public Property UseImage As Boolean
    End Class

    Partial Public Class TextOptions
        Public Property HAlignment As HorzAlignment = HorzAlignment.Default
        Public Property VAlignment As VertAlignment = VertAlignment.Default
        Public Property WordWrap As WordWrap = WordWrap.Default
    End Class

    ''' <summary>Font, colours and text options of a part of a control; Changed tells the owner to show them.</summary>
    Partial Public Class AppearanceObject
        Public Event Changed As EventHandler
        Private fFont As Font
        Private fForeColor As Color = Color.Empty
        Private fBackColor As Color = Color.Empty

        Public ReadOnly Property Options As New AppearanceOptions
        Public ReadOnly Property TextOptions As New TextOptions
        Public Property BackColor2 As Color = Color.Empty
        Public Property BorderColor As Color = Color.Empty
        Public Property GradientMode As LinearGradientMode = LinearGradientMode.Horizontal
        Public Property Image As Image

        Public Property Font As Font
            Get
                Return fFont
            End Get
            Set(value As Font)
                fFont = value
                Options.UseFont = value IsNot Nothing
                OnChanged()
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return fForeColor
            End Get
            Set(value As Color)
                fForeColor = value
                Options.UseForeColor = Not value.IsEmpty
                OnChanged()
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return fBackColor
            End Get
            Set(value As Color)
                fBackColor = value
                Options.UseBackColor = Not value.IsEmpty
                OnChanged()
            End Set
        End Property

        Protected Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Shows the set font and colours on a control.</summary>
        Friend Sub ApplyTo(target As Control)
            If fFont IsNot Nothing Then target.Font = fFont
            If Not fForeColor.IsEmpty Then target.ForeColor = fForeColor
            If Not fBackColor.IsEmpty Then target.BackColor = fBackColor
        End Sub

        Friend Function GetContentAlignment() As ContentAlignment
            Select Case TextOptions.HAlignment
                Case HorzAlignment.Center : Return ContentAlignment.MiddleCenter
                Case HorzAlignment.Far : Return ContentAlignment.MiddleRight
                Case Else : Return ContentAlignment.MiddleLeft
            End Select
        End Function
    End Class

    Partial Public Class SerializableAppearanceObject
        Inherits AppearanceObject
    End Class

    ''' <summary>A key combination that runs a command.</summary>
    Partial Public Class KeyShortcut
        Public Shared ReadOnly Empty As New KeyShortcut(Keys.None)

        Public Sub New()
            Me.New(Keys.None)
        End Sub

        Public Sub New(key As Keys)
            Me.Key = key
        End Sub

        Public ReadOnly Property Key As Keys

        Public ReadOnly Property IsExist As Boolean
            Get
                Return Key <> Keys.None
            End Get
        End Property
    End Class

    ''' <summary>A set of images shared by controls, keyed by name.</summary>
    Partial Public Class ImageCollection
        Inherits Component
        Implements ISupportInitialize

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property Images As New Images
        Public Property ImageSize As New Size(16, 16)

        ''' <summary>The designer's stored images; the stand-in keeps none.</summary>
        Public Property ImageStream As ImageCollectionStreamer

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Partial Public Class ImageCollectionStreamer
    End Class

    ''' <summary>The images of an ImageCollection with their key names.</summary>
    Partial Public Class Images
        Inherits System.Collections.ObjectModel.Collection(Of Image)

        Private ReadOnly fKeys As New Dictionary(Of Integer, String)

        ''' <summary>Names an image; the designer names the images of its stream, which the stand-in does not keep.</summary>
        Public Sub SetKeyName(index As Integer, name As String)
            ' Nothing in this stub reads the stored names back, so an image cannot be found by its
            ' key name, unlike DevExpress, where Images can also be indexed by a key name.
            fKeys(index) = name
        End Sub
    End Class

    Partial Public Class ToolTipItem
        Public Property Text As String = ""
    End Class

    Partial Public Class ToolTipTitleItem
        Inherits ToolTipItem
    End Class

    ''' <summary>A tool tip of several items; shown as plain text.</summary>
    Partial Public Class SuperToolTip
        Public ReadOnly Property Items As New List(Of ToolTipItem)

        Public Overrides Function ToString() As String
            Return String.Join(Environment.NewLine, Items.Select(Function(i) i.Text))
        End Function
    End Class

End Namespace
