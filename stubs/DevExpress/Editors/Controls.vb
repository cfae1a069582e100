' Stand-in for DevExpress.XtraEditors.Controls (DevExpress WinForms): editor buttons, list items,
' lookup columns, the editors' event arguments and their enums.
Imports System.Collections.ObjectModel
Imports DevExpress.Utils

Namespace DevExpress.XtraEditors.Controls

    Public Enum ButtonPredefines
        Glyph = -1
        Ellipsis = 0
        Delete
        Close
        Right
        Left
        Up
        Down
        OK
        Plus
        Minus
        Undo
        Redo
        Search
        Clear
        Separator
        Combo
        SpinUp
        SpinDown
        SpinRight
        SpinLeft
        DropDown
    End Enum

    Public Enum BorderStyles
        NoBorder
        Simple
        Flat
        HotFlat
        UltraFlat
        Style3D
        Office2003
        [Default]
    End Enum

    Public Enum TextEditStyles
        Standard
        DisableTextEditor
        HideTextEditor
    End Enum

    Public Enum EditValueChangedFiringMode
        [Default]
        Buffered
    End Enum

    Public Enum BestFitMode
        None
        BestFit
        BestFitResizePopup
    End Enum

    Public Enum CameraMenuItemVisibility
        Auto
        Always
        Never
    End Enum

    Public Enum ExceptionMode
        [Default]
        DisplayError
        ThrowException
        NoAction
        Ignore
    End Enum

    Public Enum HeaderClickMode
        [Default]
        Sorting
        AutoSearch
    End Enum

    Public Enum PictureSizeMode
        Clip
        Stretch
        Zoom
        StretchHorizontal
        StretchVertical
        Squeeze
    End Enum

    Public Enum PopupBorderStyles
        [Default]
        Simple
        Flat
        Style3D
        NoBorder
    End Enum

    Public Enum ProgressViewStyle
        [Default]
        Broken
        Solid
    End Enum

    Public Enum SearchMode
        OnlyInPopup
        AutoComplete
        AutoFilter
        AutoSearch
    End Enum

    ''' <summary>Image settings of an editor button.</summary>
    Partial Public Class EditorButtonImageOptions
        Public Property Image As Image
        Public Property Location As ImageLocation = ImageLocation.MiddleCenter
        Public Property ImageToTextIndent As Integer = -1
    End Class

    ''' <summary>A button of a ButtonEdit; clicking it raises the editor's ButtonClick.</summary>
    Partial Public Class EditorButton
        Public Event Changed As EventHandler
        Private fVisible As Boolean = True
        Private fEnabled As Boolean = True
        Private fCaption As String = ""

        Public Sub New()
            Me.New(ButtonPredefines.Ellipsis)
        End Sub

        Public Sub New(kind As ButtonPredefines)
            Me.Kind = kind
        End Sub

        Public Sub New(kind As ButtonPredefines, caption As String, width As Integer, enabled As Boolean, visible As Boolean, isLeft As Boolean, imageOptions As EditorButtonImageOptions)
            Me.New(kind)
            fCaption = caption
            Me.Width = width
            fEnabled = enabled
            fVisible = visible
            Me.IsLeft = isLeft
            If imageOptions IsNot Nothing Then Me.ImageOptions = imageOptions
        End Sub

        Public Sub New(kind As ButtonPredefines, caption As String, width As Integer, enabled As Boolean, visible As Boolean, isLeft As Boolean, imageOptions As EditorButtonImageOptions,
                       shortcut As KeyShortcut, appearance As SerializableAppearanceObject, appearanceHovered As SerializableAppearanceObject,
                       appearancePressed As SerializableAppearanceObject, appearanceDisabled As SerializableAppearanceObject, toolTip As String, tag As Object, superTip As SuperToolTip)
            ' The four appearance arguments are dropped here, unlike DevExpress, which takes them
            ' as the button's normal, hovered, pressed and disabled appearances.
            Me.New(kind, caption, width, enabled, visible, isLeft, imageOptions)
            If shortcut IsNot Nothing Then Me.Shortcut = shortcut
            Me.ToolTip = toolTip
            Me.Tag = tag
            Me.SuperTip = superTip
        End Sub

        Public Sub New(kind As ButtonPredefines, caption As String, width As Integer, enabled As Boolean, visible As Boolean, isLeft As Boolean, imageLocation As ImageLocation, image As Image,
                       shortcut As KeyShortcut, appearance As SerializableAppearanceObject, toolTip As String, tag As Object, superTip As SuperToolTip, enableImageTransparency As Boolean)
            ' The appearance and enableImageTransparency arguments are dropped here; only the
            ' image and its location are kept.
            Me.New(kind, caption, width, enabled, visible, isLeft, New EditorButtonImageOptions With {.Location = imageLocation, .Image = image})
            If shortcut IsNot Nothing Then Me.Shortcut = shortcut
            Me.ToolTip = toolTip
            Me.Tag = tag
            Me.SuperTip = superTip
        End Sub

        Public Sub New(imageOptions As EditorButtonImageOptions, kind As ButtonPredefines, superTip As SuperToolTip)
            Me.New(kind)
            If imageOptions IsNot Nothing Then Me.ImageOptions = imageOptions
            Me.SuperTip = superTip
        End Sub

        ''' <summary>
        ''' Kind, Width, IsLeft, Shortcut and ToolTip are plain properties that raise no Changed, so
        ''' changing them after the button is in a collection leaves the editor's Version unchanged.
        ''' Only Caption, Visible, Enabled and Image raise Changed.
        ''' </summary>
        Public Property Kind As ButtonPredefines
        Public Property Width As Integer = -1
        Public Property IsLeft As Boolean
        Public Property ImageOptions As New EditorButtonImageOptions
        Public Property Shortcut As KeyShortcut = KeyShortcut.Empty
        Public Property ToolTip As String
        Public Property Tag As Object
        Public Property SuperTip As SuperToolTip

        ''' <summary>Place of the button in its collection (-1 while it is in none).</summary>
        Public ReadOnly Property Index As Integer
            Get
                Return If(Collection Is Nothing, -1, Collection.IndexOf(Me))
            End Get
        End Property

        Friend Property Collection As EditorButtonCollection

        Public Property Caption As String
            Get
                Return fCaption
            End Get
            Set(value As String)
                fCaption = value
                OnChanged()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return fVisible
            End Get
            Set(value As Boolean)
                fVisible = value
                OnChanged()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return fEnabled
            End Get
            Set(value As Boolean)
                fEnabled = value
                OnChanged()
            End Set
        End Property

        Public Property Image As Image
            Get
                Return ImageOptions.Image
            End Get
            Set(value As Image)
                ImageOptions.Image = value
                OnChanged()
            End Set
        End Property

        Private Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>The buttons of a ButtonEdit; CollectionChanged tells the editor to show them anew.</summary>
    Partial Public Class EditorButtonCollection
        Inherits Collection(Of EditorButton)

        Public Event CollectionChanged As EventHandler

        ''' <summary>Counts the changes, so that an editor shows its buttons anew only after one.</summary>
        Friend Property Version As Integer

        Public Sub AddRange(buttons As EditorButton())
            For Each b In buttons
                Add(b)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As EditorButton)
            MyBase.InsertItem(index, item)
            item.Collection = Me
            AddHandler item.Changed, AddressOf OnButtonChanged
            OnButtonChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As EditorButton)
            RemoveItem(index)
            InsertItem(index, item)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Dim item = Me(index)
            RemoveHandler item.Changed, AddressOf OnButtonChanged
            item.Collection = Nothing
            MyBase.RemoveItem(index)
            OnButtonChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub ClearItems()
            While Count > 0
                RemoveItem(Count - 1)
            End While
        End Sub

        Private Sub OnButtonChanged(sender As Object, e As EventArgs)
            Version += 1
            RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    Partial Public Class ButtonPressedEventArgs
        Inherits EventArgs

        Public Sub New(button As EditorButton)
            Me.Button = button
        End Sub

        Public ReadOnly Property Button As EditorButton
    End Class

    Public Delegate Sub ButtonPressedEventHandler(sender As Object, e As ButtonPressedEventArgs)

    Partial Public Class OpenLinkEventArgs
        Inherits EventArgs

        Public Sub New(editValue As Object)
            Me.EditValue = editValue
        End Sub

        Public Property EditValue As Object
        Public Property Handled As Boolean
    End Class

    Public Delegate Sub OpenLinkEventHandler(sender As Object, e As OpenLinkEventArgs)

    ''' <summary>Arguments of InvalidValue: an edit value that did not pass validation.</summary>
    Partial Public Class InvalidValueExceptionEventArgs
        Inherits EventArgs

        Public Sub New(errorText As String, value As Object)
            Me.ErrorText = errorText
            Me.Value = value
        End Sub

        Public Property ErrorText As String
        Public Property Value As Object
        Public Property ExceptionMode As ExceptionMode = ExceptionMode.DisplayError
    End Class

    Public Delegate Sub InvalidValueExceptionEventHandler(sender As Object, e As InvalidValueExceptionEventArgs)

    ''' <summary>Arguments of a grid's ValidatingEditor: the value that the cell editor is about to give.</summary>
    Partial Public Class BaseContainerValidateEditorEventArgs
        Inherits EventArgs

        Public Sub New(value As Object)
            Me.Value = value
        End Sub

        Public Property Value As Object
        Public Property Valid As Boolean = True
        Public Property ErrorText As String = ""
    End Class

    Public Delegate Sub BaseContainerValidateEditorEventHandler(sender As Object, e As BaseContainerValidateEditorEventArgs)

    ''' <summary>An item of a ComboBoxEdit's list with its own value (ImageComboBoxEdit).</summary>
    Partial Public Class ImageComboBoxItem
        Public Sub New()
            Me.New("", Nothing, -1)
        End Sub

        Public Sub New(description As String, value As Object, imageIndex As Integer)
            Me.Description = description
            Me.Value = value
            Me.ImageIndex = imageIndex
        End Sub

        Public Property Description As String
        Public Property Value As Object
        Public Property ImageIndex As Integer

        Public Overrides Function ToString() As String
            Return Description
        End Function
    End Class

    ''' <summary>A choice of a RadioGroup: the value it gives and the text it shows.</summary>
    Partial Public Class RadioGroupItem
        Public Event Changed As EventHandler
        Private fDescription As String = ""
        Private fEnabled As Boolean = True

        Public Sub New()
        End Sub

        Public Sub New(value As Object, description As String)
            Me.Value = value
            fDescription = If(description, "")
        End Sub

        Public Property Value As Object

        Public Property Description As String
            Get
                Return fDescription
            End Get
            Set(value As String)
                fDescription = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return fEnabled
            End Get
            Set(value As Boolean)
                fEnabled = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Overrides Function ToString() As String
            Return fDescription
        End Function
    End Class

    ''' <summary>A column of a LookUpEdit's drop-down list.</summary>
    Partial Public Class LookUpColumnInfo
        Public Sub New()
        End Sub

        Public Sub New(fieldName As String, caption As String)
            Me.FieldName = fieldName
            Me.Caption = caption
        End Sub

        Public Sub New(fieldName As String, width As Integer, caption As String)
            Me.FieldName = fieldName
            Me.Width = width
            Me.Caption = caption
        End Sub

        Public Property FieldName As String = ""
        Public Property Caption As String = ""
        Public Property Width As Integer = 20
        Public Property Visible As Boolean = True
        Public Property FormatType As FormatType
        Public Property FormatString As String = ""
    End Class

    Partial Public Class LookUpColumnInfoCollection
        Inherits Collection(Of LookUpColumnInfo)

        Public Sub AddRange(columns As LookUpColumnInfo())
            For Each c In columns
                Add(c)
            Next
        End Sub
    End Class

    ''' <summary>A list that tells its owner when it changes.</summary>
    Partial Public Class NotifyingCollection(Of T)
        Inherits Collection(Of T)

        Public Event CollectionChanged As EventHandler

        Public Sub AddRange(entries As T())
            For Each entry In entries
                Add(entry)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            OnCollectionChanged()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As T)
            MyBase.SetItem(index, item)
            OnCollectionChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            OnCollectionChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            OnCollectionChanged()
        End Sub

        Protected Sub OnCollectionChanged()
            RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>The items of a ComboBoxEdit's list.</summary>
    Partial Public Class ComboBoxItemCollection
        Inherits NotifyingCollection(Of Object)
    End Class

    ''' <summary>The items of an ImageComboBoxEdit's list.</summary>
    Partial Public Class ImageComboBoxItemCollection
        Inherits NotifyingCollection(Of ImageComboBoxItem)

        Public Overloads Sub Add(description As String, value As Object, imageIndex As Integer)
            Add(New ImageComboBoxItem(description, value, imageIndex))
        End Sub

        ''' <summary>The item whose value equals the given one (Nothing when none does).</summary>
        Public Function GetItem(value As Object) As ImageComboBoxItem
            Return Me.FirstOrDefault(Function(i) ValueEquals(i.Value, value))
        End Function

        Friend Shared Function ValueEquals(a As Object, b As Object) As Boolean
            If a Is Nothing OrElse TypeOf a Is DBNull Then Return b Is Nothing OrElse TypeOf b Is DBNull
            If b Is Nothing OrElse TypeOf b Is DBNull Then Return False
            Return a.Equals(b) OrElse Convert.ToString(a) = Convert.ToString(b)
        End Function
    End Class

    ''' <summary>The choices of a RadioGroup.</summary>
    Partial Public Class RadioGroupItemCollection
        Inherits NotifyingCollection(Of RadioGroupItem)

        Public Function GetItemIndexByValue(value As Object) As Integer
            For i = 0 To Count - 1
                If ImageComboBoxItemCollection.ValueEquals(Me(i).Value, value) Then Return i
            Next
            Return -1
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As RadioGroupItem)
            AddHandler item.Changed, Sub(s, e) OnCollectionChanged()
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    ''' <summary>Arguments of a LookUpEdit's PopupFilter: the typed text and the criteria that filter the list.</summary>
    Partial Public Class PopupFilterEventArgs
        Inherits EventArgs

        Public Sub New(searchText As String, criteria As DevExpress.Data.Filtering.CriteriaOperator)
            Me.SearchText = searchText
            Me.Criteria = criteria
        End Sub

        Public ReadOnly Property SearchText As String
        Public Property Criteria As DevExpress.Data.Filtering.CriteriaOperator
        Public Property SuppressSearchCriteria As Boolean
    End Class

    Public Delegate Sub PopupFilterEventHandler(sender As Object, e As PopupFilterEventArgs)

End Namespace
