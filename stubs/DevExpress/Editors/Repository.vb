' Stand-in for DevExpress.XtraEditors.Repository (DevExpress WinForms): the settings and events of the
' editors. A standalone editor keeps its settings in its Properties; a grid column's ColumnEdit is a
' repository item whose events the grid raises (Friend Raise... members) for its cell editor, or whose
' CreateEditor gives the editor that works on the cell.
Imports System.ComponentModel
Imports DevExpress.Data.Filtering
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Mask

Namespace DevExpress.XtraEditors.Repository

    Partial Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize

        ''' <summary>Any setting that the editor shows has changed.</summary>
        Friend Event PropertiesChanged As EventHandler

        Public Event EditValueChanged As EventHandler
        Public Event KeyDown As KeyEventHandler
        Public Event KeyPress As KeyPressEventHandler
        Public Event Click As EventHandler

        Private fReadOnly As Boolean
        Private fBorderStyle As BorderStyles = BorderStyles.Default

        Public Sub New()
            AddHandler Appearance.Changed, AddressOf OnAppearanceChanged
            AddHandler DisplayFormat.Changed, AddressOf OnAppearanceChanged
        End Sub

        Public Property Name As String = ""
        Public Property AutoHeight As Boolean = True
        Public Property NullText As String = ""
        Public Property AllowFocused As Boolean = True
        Public Property EditValueChangedFiringMode As EditValueChangedFiringMode
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property EditFormat As New FormatInfo
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel

        Public Property [ReadOnly] As Boolean
            Get
                Return fReadOnly
            End Get
            Set(value As Boolean)
                fReadOnly = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property BorderStyle As BorderStyles
            Get
                Return fBorderStyle
            End Get
            Set(value As BorderStyles)
                fBorderStyle = value
                OnPropertiesChanged()
            End Set
        End Property

        ''' <summary>A new editor of this kind that shares these settings and raises their events.</summary>
        Public Function CreateEditor() As BaseEdit
            Dim editor = NewEditor()
            editor.AttachProperties(Me)
            Return editor
        End Function

        Protected Overridable Function NewEditor() As BaseEdit
            Return New TextEdit
        End Function

        ''' <summary>The text that an editor with these settings shows for a value.</summary>
        Public Overridable Function GetDisplayText(editValue As Object) As String
            Return DisplayFormat.GetDisplayText(editValue)
        End Function

        Private fInitCount As Integer

        ''' <summary>True between BeginInit and EndInit, while designer code sets the editor up: its
        ''' EditValueChanged is not raised then.</summary>
        Public ReadOnly Property IsLoading As Boolean
            Get
                Return fInitCount > 0
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            fInitCount += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If fInitCount > 0 Then fInitCount -= 1
            OnPropertiesChanged()
        End Sub

        Protected Sub OnPropertiesChanged()
            RaiseEvent PropertiesChanged(Me, EventArgs.Empty)
        End Sub

        Private Sub OnAppearanceChanged(sender As Object, e As EventArgs)
            OnPropertiesChanged()
        End Sub

        Friend Sub RaiseEditValueChanged(sender As Object, e As EventArgs)
            If IsLoading Then Return
            RaiseEvent EditValueChanged(sender, e)
        End Sub

        Friend Sub RaiseKeyDown(sender As Object, e As KeyEventArgs)
            RaiseEvent KeyDown(sender, e)
        End Sub

        Friend Sub RaiseKeyPress(sender As Object, e As KeyPressEventArgs)
            RaiseEvent KeyPress(sender, e)
        End Sub

        Friend Sub RaiseClick(sender As Object, e As EventArgs)
            RaiseEvent Click(sender, e)
        End Sub
    End Class

    Partial Public Class RepositoryItemTextEdit
        Inherits RepositoryItem

        Private fMaxLength As Integer
        Private fCharacterCasing As CharacterCasing = CharacterCasing.Normal
        Private fPasswordChar As Char = ChrW(0)

        Public ReadOnly Property Mask As New MaskProperties
        Public Property ValidateOnEnterKey As Boolean

        Public Property MaxLength As Integer
            Get
                Return fMaxLength
            End Get
            Set(value As Integer)
                fMaxLength = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property CharacterCasing As CharacterCasing
            Get
                Return fCharacterCasing
            End Get
            Set(value As CharacterCasing)
                fCharacterCasing = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property PasswordChar As Char
            Get
                Return fPasswordChar
            End Get
            Set(value As Char)
                fPasswordChar = value
                OnPropertiesChanged()
            End Set
        End Property
    End Class

    Partial Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit

        Public Event ButtonClick As ButtonPressedEventHandler
        Private fTextEditStyle As TextEditStyles = TextEditStyles.Standard

        Public Sub New()
            AddHandler Buttons.CollectionChanged, Sub(s, e) OnPropertiesChanged()
        End Sub

        Public ReadOnly Property Buttons As New EditorButtonCollection
        Public Property ButtonsStyle As BorderStyles = BorderStyles.Default

        Protected Overrides Function NewEditor() As BaseEdit
            Return New ButtonEdit
        End Function

        Public Property TextEditStyle As TextEditStyles
            Get
                Return fTextEditStyle
            End Get
            Set(value As TextEditStyles)
                fTextEditStyle = value
                OnPropertiesChanged()
            End Set
        End Property

        Friend Sub RaiseButtonClick(sender As Object, e As ButtonPressedEventArgs)
            RaiseEvent ButtonClick(sender, e)
        End Sub
    End Class

    Partial Public Class RepositoryItemPopupBase
        Inherits RepositoryItemButtonEdit

        Public Property CloseUpKey As KeyShortcut = KeyShortcut.Empty
        Public Property PopupBorderStyle As PopupBorderStyles
        Public Property ShowPopupShadow As Boolean = True
        Public Property ImmediatePopup As Boolean
        Public Property PopupFormSize As Size
        Public ReadOnly Property AppearanceDropDown As New AppearanceObject
    End Class

    Partial Public Class RepositoryItemComboBox
        Inherits RepositoryItemPopupBase

        Public Event SelectedIndexChanged As EventHandler

        Public Sub New()
            AddHandler Items.CollectionChanged, Sub(s, e) OnPropertiesChanged()
        End Sub

        Public Property DropDownRows As Integer = 7
        Public Property HighlightedItemStyle As HighlightStyle
        Public ReadOnly Property Items As New ComboBoxItemCollection

        Protected Overrides Function NewEditor() As BaseEdit
            Return New ComboBoxEdit
        End Function

        Friend Sub RaiseSelectedIndexChanged(sender As Object, e As EventArgs)
            RaiseEvent SelectedIndexChanged(sender, e)
        End Sub
    End Class

    Partial Public Class RepositoryItemImageComboBox
        Inherits RepositoryItemComboBox

        Public Shadows ReadOnly Property Items As New ImageComboBoxItemCollection

        Public Sub New()
            AddHandler Items.CollectionChanged, Sub(s, e) OnPropertiesChanged()
        End Sub

        Protected Overrides Function NewEditor() As BaseEdit
            Return New ImageComboBoxEdit
        End Function

        Public Overrides Function GetDisplayText(editValue As Object) As String
            Dim item = Items.GetItem(editValue)
            Return If(item Is Nothing, MyBase.GetDisplayText(editValue), item.Description)
        End Function
    End Class

    Partial Public Class RepositoryItemBaseSpinEdit
        Inherits RepositoryItemButtonEdit
    End Class

    Partial Public Class RepositoryItemSpinEdit
        Inherits RepositoryItemBaseSpinEdit

        Public Property Increment As Decimal = 1D
        Public Property MinValue As Decimal
        Public Property MaxValue As Decimal

        Protected Overrides Function NewEditor() As BaseEdit
            Return New SpinEdit
        End Function

        ''' <summary>A value held within MinValue and MaxValue (no limit while both are 0).</summary>
        Friend Function CheckRange(value As Decimal) As Decimal
            If MinValue = 0D AndAlso MaxValue = 0D Then Return value
            Return Math.Min(Math.Max(value, MinValue), MaxValue)
        End Function
    End Class

    Partial Public Class RepositoryItemTimeEdit
        Inherits RepositoryItemBaseSpinEdit
    End Class

    Partial Public Class RepositoryItemDateEdit
        Inherits RepositoryItemPopupBase

        Public Sub New()
            Mask.MaskType = MaskType.DateTime
        End Sub

        Public ReadOnly Property CalendarTimeProperties As New RepositoryItemTimeEdit
        Public ReadOnly Property VistaTimeProperties As New RepositoryItemTimeEdit
        Public Property VistaDisplayMode As DefaultBoolean = DefaultBoolean.Default
        Public Property CalendarView As CalendarView

        Protected Overrides Function NewEditor() As BaseEdit
            Return New DateEdit
        End Function

        ''' <summary>The .NET format of the shown date: the mask where it stands for the display format, else the display format, else the short date.</summary>
        Friend ReadOnly Property DateFormat As String
            Get
                If Mask.EditMask <> "" AndAlso (Mask.UseMaskAsDisplayFormat OrElse DisplayFormat.FormatString = "") Then Return Mask.EditMask
                If DisplayFormat.FormatString <> "" Then Return DisplayFormat.FormatString
                Return "d"
            End Get
        End Property

        Public Overrides Function GetDisplayText(editValue As Object) As String
            If TypeOf editValue Is Date Then Return CDate(editValue).ToString(DateFormat)
            Return MyBase.GetDisplayText(editValue)
        End Function
    End Class

    Partial Public Class RepositoryItemLookUpEditBase
        Inherits RepositoryItemPopupBase

        Public Event ListChanged As ListChangedEventHandler
        Public Event PopupFilter As PopupFilterEventHandler

        Private fDataSource As Object
        Private fDisplayMember As String = ""
        Private fValueMember As String = ""

        Public Property PopupWidth As Integer
        Public Property DropDownRows As Integer = 7
        Public Property PopupFilterMode As PopupFilterMode
        Public Property AcceptEditorTextAsNewValue As DefaultBoolean = DefaultBoolean.Default
        Public Property ShowFooter As Boolean = True

        Public Property DataSource As Object
            Get
                Return fDataSource
            End Get
            Set(value As Object)
                Dim bound = TryCast(ListSource, IBindingList)
                If bound IsNot Nothing Then RemoveHandler bound.ListChanged, AddressOf OnListChanged
                fDataSource = value
                bound = TryCast(ListSource, IBindingList)
                If bound IsNot Nothing Then AddHandler bound.ListChanged, AddressOf OnListChanged
                OnPropertiesChanged()
            End Set
        End Property

        Public Property DisplayMember As String
            Get
                Return fDisplayMember
            End Get
            Set(value As String)
                fDisplayMember = If(value, "")
                OnPropertiesChanged()
            End Set
        End Property

        Public Property ValueMember As String
            Get
                Return fValueMember
            End Get
            Set(value As String)
                fValueMember = If(value, "")
                OnPropertiesChanged()
            End Set
        End Property

        ''' <summary>The rows of the data source as a list (a DataTable gives its default view).</summary>
        Friend ReadOnly Property ListSource As IList
            Get
                If fDataSource Is Nothing Then Return Nothing
                Return ListBindingHelper.GetList(fDataSource)
            End Get
        End Property

        ''' <summary>The value of a field of a data source row.</summary>
        Friend Shared Function GetRowValue(row As Object, field As String) As Object
            If row Is Nothing Then Return Nothing
            If field = "" Then Return row
            Dim pd = TypeDescriptor.GetProperties(row).Find(field, True)
            Return If(pd Is Nothing, Nothing, pd.GetValue(row))
        End Function

        Public Function GetDataSourceRowByKeyValue(keyValue As Object) As Object
            Return FindRow(fValueMember, keyValue)
        End Function

        Friend Function FindRow(field As String, value As Object) As Object
            Dim list = ListSource
            If list Is Nothing OrElse value Is Nothing OrElse TypeOf value Is DBNull Then Return Nothing
            For Each row In list
                Dim v = GetRowValue(row, field)
                If v IsNot Nothing AndAlso Not TypeOf v Is DBNull AndAlso (v.Equals(value) OrElse String.Equals(Convert.ToString(v), Convert.ToString(value), StringComparison.OrdinalIgnoreCase)) Then Return row
            Next
            Return Nothing
        End Function

        Public Overrides Function GetDisplayText(editValue As Object) As String
            Dim row = GetDataSourceRowByKeyValue(editValue)
            If row Is Nothing Then Return MyBase.GetDisplayText(editValue)
            Return DisplayFormat.GetDisplayText(GetRowValue(row, If(fDisplayMember = "", fValueMember, fDisplayMember)))
        End Function

        Private Sub OnListChanged(sender As Object, e As ListChangedEventArgs)
            RaiseEvent ListChanged(Me, e)
        End Sub

        Protected Overrides Function NewEditor() As BaseEdit
            Return New LookUpEditBase
        End Function

        Friend Sub RaisePopupFilter(sender As Object, e As PopupFilterEventArgs)
            RaiseEvent PopupFilter(sender, e)
        End Sub
    End Class

    Partial Public Class RepositoryItemLookUpEdit
        Inherits RepositoryItemLookUpEditBase

        Public ReadOnly Property Columns As New LookUpColumnInfoCollection
        Public ReadOnly Property AppearanceDropDownHeader As New AppearanceObject
        Public Property AutoSearchColumnIndex As Integer
        Public Property SearchMode As SearchMode = SearchMode.AutoComplete
        Public Property ShowHeader As Boolean = True
        Public Property HeaderClickMode As HeaderClickMode
        Public Property BestFitMode As BestFitMode
        Public Property DropDownItemHeight As Integer
        Public Property UseDropDownRowsAsMaxCount As Boolean
        Public Property AllowGlyphSkinning As DefaultBoolean = DefaultBoolean.Default
        Public ReadOnly Property ContextImageOptions As New RepositoryItemContextImageOptions

        Protected Overrides Function NewEditor() As BaseEdit
            Return New LookUpEdit
        End Function
    End Class

    Partial Public Class RepositoryItemSearchLookUpEdit
        Inherits RepositoryItemLookUpEditBase

        ''' <summary>The grid view of the drop-down (designer setting).</summary>
        Public Property View As DevExpress.XtraGrid.Views.Grid.GridView
        ''' <summary>
        ''' This class has no NewEditor override, so in this stub CreateEditor gives the inherited
        ''' LookUpEditBase, unlike DevExpress, where a RepositoryItemSearchLookUpEdit creates a
        ''' SearchLookUpEdit.
        ''' </summary>
        Public Property ViewType As GridLookUpViewType
    End Class

    Partial Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem

        Public Event CheckedChanged As EventHandler
        Private fCaption As String = ""

        Public Property ValueChecked As Object = True
        Public Property ValueUnchecked As Object = False
        Public Property ValueGrayed As Object

        Public Property Caption As String
            Get
                Return fCaption
            End Get
            Set(value As String)
                fCaption = If(value, "")
                OnPropertiesChanged()
            End Set
        End Property

        Protected Overrides Function NewEditor() As BaseEdit
            Return New CheckEdit
        End Function

        ''' <summary>The check state that an edit value stands for.</summary>
        Friend Function GetCheckState(editValue As Object) As CheckState
            If ValuesEqual(editValue, ValueChecked) Then Return CheckState.Checked
            If ValuesEqual(editValue, ValueUnchecked) Then Return CheckState.Unchecked
            If TypeOf editValue Is Boolean Then Return If(CBool(editValue), CheckState.Checked, CheckState.Unchecked)
            Return CheckState.Indeterminate
        End Function

        Friend Function GetValue(state As CheckState) As Object
            Select Case state
                Case CheckState.Checked : Return ValueChecked
                Case CheckState.Unchecked : Return ValueUnchecked
                Case Else : Return ValueGrayed
            End Select
        End Function

        Private Shared Function ValuesEqual(a As Object, b As Object) As Boolean
            If a Is Nothing OrElse b Is Nothing OrElse TypeOf a Is DBNull OrElse TypeOf b Is DBNull Then Return False
            If a.Equals(b) Then Return True
            Try
                Return Convert.ChangeType(a, b.GetType()).Equals(b)
            Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is FormatException OrElse TypeOf ex Is OverflowException
                Return False
            End Try
        End Function

        Friend Sub RaiseCheckedChanged(sender As Object, e As EventArgs)
            RaiseEvent CheckedChanged(sender, e)
        End Sub
    End Class

    Partial Public Class RepositoryItemPictureEdit
        Inherits RepositoryItem

        Public Property SizeMode As PictureSizeMode
        Public Property PictureAlignment As ContentAlignment = ContentAlignment.MiddleCenter
        Public Property ShowMenu As Boolean = True
        Public Property ZoomAccelerationFactor As Double = 1.0
        Public Property ShowCameraMenuItem As CameraMenuItemVisibility

        Protected Overrides Function NewEditor() As BaseEdit
            Return New PictureEdit
        End Function
    End Class

    Partial Public Class RepositoryItemColorEdit
        Inherits RepositoryItemPopupBase
    End Class

    Partial Public Class RepositoryItemMemoEdit
        Inherits RepositoryItemTextEdit

        Public Property ScrollBars As ScrollBars = ScrollBars.Vertical
        Public Property AcceptsReturn As Boolean = True

        Protected Overrides Function NewEditor() As BaseEdit
            Return New MemoEdit
        End Function
    End Class

    Partial Public Class RepositoryItemRadioGroup
        Inherits RepositoryItem

        Public Event SelectedIndexChanged As EventHandler

        Public Sub New()
            AddHandler Items.CollectionChanged, Sub(s, e) OnPropertiesChanged()
        End Sub

        Public ReadOnly Property Items As New RadioGroupItemCollection
        Public Property Columns As Integer
        Public Property ColumnIndent As Integer
        Public Property GlyphAlignment As HorzAlignment

        Protected Overrides Function NewEditor() As BaseEdit
            Return New RadioGroup
        End Function

        Public Overrides Function GetDisplayText(editValue As Object) As String
            Dim i = Items.GetItemIndexByValue(editValue)
            Return If(i < 0, MyBase.GetDisplayText(editValue), Items(i).Description)
        End Function

        Friend Sub RaiseSelectedIndexChanged(sender As Object, e As EventArgs)
            RaiseEvent SelectedIndexChanged(sender, e)
        End Sub
    End Class

    Partial Public Class RepositoryItemProgressBar
        Inherits RepositoryItem

        Private fMinimum As Integer
        Private fMaximum As Integer = 100

        Public Property [Step] As Integer = 10
        Public Property PercentView As Boolean = True
        Public Property ShowTitle As Boolean
        Public Property ProgressViewStyle As ProgressViewStyle

        Public Property Minimum As Integer
            Get
                Return fMinimum
            End Get
            Set(value As Integer)
                fMinimum = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property Maximum As Integer
            Get
                Return fMaximum
            End Get
            Set(value As Integer)
                fMaximum = value
                OnPropertiesChanged()
            End Set
        End Property

        Protected Overrides Function NewEditor() As BaseEdit
            Return New ProgressBarControl
        End Function
    End Class

    Partial Public Class RepositoryItemHyperLinkEdit
        Inherits RepositoryItemButtonEdit

        Public Event OpenLink As OpenLinkEventHandler

        Protected Overrides Function NewEditor() As BaseEdit
            Return New HyperLinkEdit
        End Function

        Friend Sub RaiseOpenLink(sender As Object, e As OpenLinkEventArgs)
            RaiseEvent OpenLink(sender, e)
        End Sub
    End Class

    Partial Public Class RepositoryItemContextImageOptions
        Public Property AllowGlyphSkinning As DefaultBoolean = DefaultBoolean.Default
    End Class

    Public Enum CalendarView
        [Default]
        Classic
        Vista
        TouchUI
    End Enum

    Public Enum GridLookUpViewType
        [Default]
        GridView
        BandedView
        AdvBandedView
    End Enum

End Namespace
