' Stand-in for the drop-down and typed editors of DevExpress.XtraEditors (DevExpress WinForms):
' PopupBaseEdit, ComboBoxEdit, ImageComboBoxEdit, LookUpEditBase, LookUpEdit, DateEdit, SpinEdit,
' MemoEdit and HyperLinkEdit. The drop-down holds a list (or a calendar);
' F4, Alt+Down, the CloseUpKey or the editor's first Combo button open it, Enter or a click takes a choice.
' The drop-down is a control laid on the form under the editor, so the focus stays where the user types.
Imports System.Globalization
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    Partial Public Class PopupBaseEdit
        Inherits ButtonEdit

        Private fPopup As Control
        Private fPopupItems As IList(Of KeyValuePair(Of String, Object))

        Public Sub New()
            AddHandler MaskBox.LostFocus, Sub(s, e) If IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf CloseUnfocusedPopup))
        End Sub

        Protected Overrides Function NewProperties() As RepositoryItem
            Return New RepositoryItemPopupBase
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemPopupBase
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemPopupBase)
            End Get
        End Property

        Public ReadOnly Property IsPopupOpen As Boolean
            Get
                Return fPopup IsNot Nothing
            End Get
        End Property

        ''' <summary>The open drop-down's control (Nothing while it is closed).</summary>
        Protected ReadOnly Property PopupControl As Control
            Get
                Return fPopup
            End Get
        End Property

        ''' <summary>Opens the drop-down under the editor, on top of the other controls of its form; the focus stays in the editor.</summary>
        Public Sub ShowPopup()
            ' Unlike the real PopupBaseEdit, which raises QueryPopUp and then Popup around opening
            ' its drop-down, this stub opens the drop-down without raising any popup event, so a
            ' handler that cancels or fills the drop-down there never runs.
            If Properties.ReadOnly Then Return
            ClosePopup()
            Dim host = FindForm()
            Dim content = CreatePopupContent()
            If content Is Nothing OrElse host Is Nothing Then Return
            Dim place As New Point(0, Height)
            If IsHandleCreated AndAlso host.IsHandleCreated Then
                place = host.PointToClient(PointToScreen(place))
            Else
                Dim c As Control = Me
                While c IsNot host AndAlso c IsNot Nothing
                    place.Offset(c.Location)
                    c = c.Parent
                End While
            End If
            content.Location = place
            content.TabStop = False
            host.Controls.Add(content)
            content.BringToFront()
            fPopup = content
        End Sub

        Public Sub ClosePopup()
            ' Unlike DevExpress, which raises QueryCloseUp, CloseUp and Closed as the drop-down
            ' closes, this stub removes and disposes the drop-down without raising any event,
            ' whether a choice was taken, Escape was pressed or the focus left.
            Dim popup = fPopup
            fPopup = Nothing
            If popup Is Nothing Then Return
            popup.Parent?.Controls.Remove(popup)
            popup.Dispose()
        End Sub

        Private Sub CloseUnfocusedPopup()
            If fPopup IsNot Nothing AndAlso Not ContainsFocus AndAlso Not fPopup.ContainsFocus Then ClosePopup()
        End Sub

        ''' <summary>The choices of the drop-down list: the text shown (Key) and the value taken (Value).</summary>
        Protected Overridable Function GetListItems() As IList(Of KeyValuePair(Of String, Object))
            Return Nothing
        End Function

        ''' <summary>Place of a value among the choices (-1 when it is none of them).</summary>
        Protected Function IndexOfValue(value As Object) As Integer
            Dim items = GetListItems()
            If items Is Nothing Then Return -1
            For i = 0 To items.Count - 1
                If ImageComboBoxItemCollection.ValueEquals(items(i).Value, value) Then Return i
            Next
            Return -1
        End Function

        ''' <summary>The drop-down: a list of the choices, on the current one; a click takes one.</summary>
        Protected Overridable Function CreatePopupContent() As Control
            If GetListItems() Is Nothing Then Return Nothing
            ' A binding context of its own: adding a list to a form without one would make the form
            ' create its own, which rebinds the form's data-bound controls (a grid closes its cell editor).
            Dim list As New PopupList With {.IntegralHeight = False, .Font = Font, .BindingContext = New BindingContext()}
            FillPopupList(list)
            AddHandler list.MouseClick,
                Sub(s, e)
                    Dim i = list.IndexFromPoint(e.Location)
                    If i >= 0 Then AcceptPopupValue(fPopupItems(i).Value)
                End Sub
            Return list
        End Function

        Private Sub FillPopupList(list As ListBox)
            fPopupItems = GetListItems()
            list.Items.Clear()
            list.Items.AddRange(fPopupItems.Select(Function(i) CObj(i.Key)).ToArray())
            list.Size = New Size(Math.Max(Width, PopupWidth), Math.Max(1, Math.Min(fPopupItems.Count, 10)) * list.ItemHeight + 4)
            Dim index = Math.Min(IndexOfValue(EditValue), fPopupItems.Count - 1)
            Dim typed = MaskBox.Text
            If typed <> Properties.GetDisplayText(EditValue) AndAlso typed <> "" AndAlso fPopupItems.Count > 0 Then
                index = Math.Max(0, fPopupItems.ToList().FindIndex(Function(i) i.Key.StartsWith(typed, StringComparison.CurrentCultureIgnoreCase)))
            End If
            list.SelectedIndex = index
        End Sub

        ''' <summary>Shows the choices anew in the open drop-down (after the search text changed).</summary>
        Protected Sub RefreshPopupList()
            Dim list = TryCast(fPopup, ListBox)
            If list IsNot Nothing Then FillPopupList(list)
        End Sub

        ''' <summary>Keys for the open drop-down, typed in the editor: Up, Down, Enter takes the choice, Escape closes.</summary>
        Protected Overridable Function ProcessPopupKey(key As Keys) As Boolean
            Dim list = TryCast(fPopup, ListBox)
            If list Is Nothing Then Return False
            Select Case key
                Case Keys.Down : list.SelectedIndex = Math.Min(list.SelectedIndex + 1, list.Items.Count - 1)
                Case Keys.Up : list.SelectedIndex = Math.Max(list.SelectedIndex - 1, Math.Min(0, list.Items.Count - 1))
                Case Keys.Enter : If list.SelectedIndex >= 0 Then AcceptPopupValue(fPopupItems(list.SelectedIndex).Value) Else ClosePopup()
                Case Else : Return False
            End Select
            Return True
        End Function

        Friend Overrides Function WantsKey(keyData As Keys) As Boolean
            Return IsPopupOpen AndAlso (keyData = Keys.Escape OrElse keyData = Keys.Enter OrElse keyData = Keys.Up OrElse keyData = Keys.Down OrElse keyData = Keys.Left OrElse keyData = Keys.Right) OrElse MyBase.WantsKey(keyData)
        End Function

        Protected Overridable ReadOnly Property PopupWidth As Integer
            Get
                Return 0
            End Get
        End Property

        Protected Sub AcceptPopupValue(value As Object)
            ClosePopup()
            EditValue = value
            MaskBox.Focus()
            MaskBox.SelectAll()
        End Sub

        Protected Overrides Sub OnEditorButtonClick(button As EditorButton)
            If button.Index = 0 AndAlso (button.Kind = ButtonPredefines.Combo OrElse button.Kind = ButtonPredefines.DropDown) Then
                If IsPopupOpen Then ClosePopup() Else ShowPopup()
                MaskBox.Focus()
            Else
                MyBase.OnEditorButtonClick(button)
            End If
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If IsPopupOpen AndAlso (e.KeyData = Keys.Escape OrElse ProcessPopupKey(e.KeyData)) Then
                If e.KeyData = Keys.Escape Then ClosePopup()
                e.Handled = True
                e.SuppressKeyPress = True
                Return
            End If
            MyBase.OnKeyDown(e)
            If e.Handled Then Return
            If e.KeyData = Keys.F4 OrElse e.KeyData = (Keys.Alt Or Keys.Down) OrElse (Properties.CloseUpKey.IsExist AndAlso e.KeyData = Properties.CloseUpKey.Key) Then
                e.Handled = True
                If IsPopupOpen Then ClosePopup() Else ShowPopup()
            End If
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then ClosePopup()
            MyBase.Dispose(disposing)
        End Sub

        ''' <summary>A drop-down list that a click does not focus, so that the editor keeps the focus.</summary>
        Private Class PopupList
            Inherits ListBox

            Public Sub New()
                SetStyle(ControlStyles.Selectable, False)
            End Sub
        End Class

        Protected Class PopupCalendar
            Inherits MonthCalendar

            Public Sub New()
                SetStyle(ControlStyles.Selectable, False)
            End Sub
        End Class
    End Class

    ''' <summary>A text editor with a list of items; the edit value is the chosen item (or the typed text).</summary>
    Partial Public Class ComboBoxEdit
        Inherits PopupBaseEdit

        Private fLastIndex As Integer = -1

        Protected Overrides Function NewProperties() As RepositoryItem
            Return New RepositoryItemComboBox
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemComboBox
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemComboBox)
            End Get
        End Property

        Public Custom Event SelectedIndexChanged As EventHandler
            AddHandler(value As EventHandler)
                AddHandler Properties.SelectedIndexChanged, value
            End AddHandler
            RemoveHandler(value As EventHandler)
                RemoveHandler Properties.SelectedIndexChanged, value
            End RemoveHandler
            RaiseEvent(sender As Object, e As EventArgs)
                Properties.RaiseSelectedIndexChanged(sender, e)
            End RaiseEvent
        End Event

        Protected Overrides Function GetListItems() As IList(Of KeyValuePair(Of String, Object))
            Return Properties.Items.Select(Function(i) New KeyValuePair(Of String, Object)(Convert.ToString(i, CultureInfo.CurrentCulture), i)).ToList()
        End Function

        Public Property SelectedIndex As Integer
            Get
                Return IndexOfValue(EditValue)
            End Get
            Set(value As Integer)
                Dim items = GetListItems()
                EditValue = If(value >= 0 AndAlso value < items.Count, items(value).Value, Nothing)
            End Set
        End Property

        ''' <summary>Typed text that is the text of an item chooses that item.</summary>
        Protected Overrides Function ParseEditText(text As String) As Object
            Dim items = GetListItems()
            Dim i = items.ToList().FindIndex(Function(p) p.Key = text)
            Return If(i >= 0, items(i).Value, ParseFreeText(text))
        End Function

        Protected Overridable Function ParseFreeText(text As String) As Object
            Return text
        End Function

        Protected Overrides Sub OnEditValueChanged()
            Dim i = SelectedIndex
            If i <> fLastIndex Then
                fLastIndex = i
                Properties.RaiseSelectedIndexChanged(Me, EventArgs.Empty)
            End If
            MyBase.OnEditValueChanged()
        End Sub

        ''' <summary>Up and Down step through the items.</summary>
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled OrElse Properties.ReadOnly OrElse IsPopupOpen Then Return
            Dim count = GetListItems().Count
            If e.KeyData = Keys.Down AndAlso SelectedIndex < count - 1 Then
                SelectedIndex += 1
                e.Handled = True
            ElseIf e.KeyData = Keys.Up AndAlso SelectedIndex > 0 Then
                SelectedIndex -= 1
                e.Handled = True
            End If
        End Sub
    End Class

    ''' <summary>A combo box whose items show a description and give their own value.</summary>
    Partial Public Class ImageComboBoxEdit
        Inherits ComboBoxEdit

        Protected Overrides Function NewProperties() As RepositoryItem
            Return New RepositoryItemImageComboBox
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemImageComboBox
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemImageComboBox)
            End Get
        End Property

        Protected Overrides Function GetListItems() As IList(Of KeyValuePair(Of String, Object))
            ' The drop-down list shows only each item's Description text; the real
            ' ImageComboBoxEdit also draws the item's image from the repository's image list
            ' beside the description.
            Return Properties.Items.Select(Function(i) New KeyValuePair(Of String, Object)(i.Description, i.Value)).ToList()
        End Function

        ''' <summary>Text that is no item's description leaves the value as it was.</summary>
        Protected Overrides Function ParseFreeText(text As String) As Object
            Return EditValue
        End Function
    End Class

    ''' <summary>An editor that chooses a row of a data source: the edit value is the row's ValueMember, the text its DisplayMember.</summary>
    Partial Public Class LookUpEditBase
        Inherits PopupBaseEdit

        Private fSearchText As String = ""

        Protected Overrides Function NewProperties() As RepositoryItem
            Return New RepositoryItemLookUpEditBase
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemLookUpEditBase
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemLookUpEditBase)
            End Get
        End Property

        Protected Overrides ReadOnly Property PopupWidth As Integer
            Get
                Return Properties.PopupWidth
            End Get
        End Property

        ''' <summary>The rows as choices; while the user has typed a search text, only the rows that the PopupFilter criteria fit.</summary>
        Protected Overrides Function GetListItems() As IList(Of KeyValuePair(Of String, Object))
            Dim p = Properties
            Dim rows = If(p.ListSource, New ArrayList())
            Dim criteria As CriteriaOperator = Nothing
            If fSearchText <> "" Then
                Dim field = If(p.DisplayMember = "", p.ValueMember, p.DisplayMember)
                Dim kind = If(p.PopupFilterMode = PopupFilterMode.StartsWith, FunctionOperatorType.StartsWith, FunctionOperatorType.Contains)
                Dim e As New PopupFilterEventArgs(fSearchText, New FunctionOperator(kind, New OperandProperty(field), fSearchText))
                p.RaisePopupFilter(Me, e)
                criteria = e.Criteria
            End If
            Dim items As New List(Of KeyValuePair(Of String, Object))
            For Each row In rows
                If criteria IsNot Nothing AndAlso Not criteria.Fit(row) Then Continue For
                Dim key = RepositoryItemLookUpEditBase.GetRowValue(row, p.ValueMember)
                ' Each row becomes one line holding only its display text; the real LookUpEdit
                ' drop-down shows the row as a grid with one cell per defined column, with column
                ' headers.
                items.Add(New KeyValuePair(Of String, Object)(p.GetDisplayText(key), key))
            Next
            Return items
        End Function

        ''' <summary>Typed text that is a row's display text chooses that row; other text is kept to filter the drop-down.</summary>
        Protected Overrides Function ParseEditText(text As String) As Object
            Dim p = Properties
            If text = p.GetDisplayText(EditValue) Then
                fSearchText = ""
                Return EditValue
            End If
            Dim row = p.FindRow(If(p.DisplayMember = "", p.ValueMember, p.DisplayMember), text)
            fSearchText = If(row Is Nothing, text, "")
            If IsPopupOpen Then RefreshPopupList()
            Return If(row Is Nothing, EditValue, RepositoryItemLookUpEditBase.GetRowValue(row, p.ValueMember))
        End Function

        Protected Overrides Sub UpdateDisplay()
            fSearchText = ""
            MyBase.UpdateDisplay()
        End Sub

        Public Function GetColumnValue(fieldName As String) As Object
            Return RepositoryItemLookUpEditBase.GetRowValue(Properties.GetDataSourceRowByKeyValue(EditValue), fieldName)
        End Function
    End Class

    Partial Public Class LookUpEdit
        Inherits LookUpEditBase

        Protected Overrides Function NewProperties() As RepositoryItem
            Return New RepositoryItemLookUpEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemLookUpEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemLookUpEdit)
            End Get
        End Property
    End Class

    ''' <summary>A date editor: the edit value is a Date (Nothing when empty), shown in the mask or display format, chosen on a calendar.</summary>
    Partial Public Class DateEdit
        Inherits PopupBaseEdit

        Protected Overrides Function NewProperties() As RepositoryItem
            Return New RepositoryItemDateEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemDateEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemDateEdit)
            End Get
        End Property

        ''' <summary>The date of the editor (Date.MinValue while it is empty).</summary>
        Public Property DateTime As Date
            Get
                Return If(TypeOf EditValue Is Date, CDate(EditValue), Date.MinValue)
            End Get
            Set(value As Date)
                EditValue = value
            End Set
        End Property

        Protected Overrides Function ConvertEditValue(value As Object) As Object
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return Nothing
            If TypeOf value Is Date Then Return value
            If TypeOf value Is String Then Return ParseDate(CStr(value))
            Return CDate(value)
        End Function

        Protected Overrides Function ParseEditText(text As String) As Object
            If text.Trim() = "" Then Return Nothing
            Dim d = ParseDate(text)
            Return If(d, EditValue)
        End Function

        Private Function ParseDate(text As String) As Object
            If text.Trim() = "" Then Return Nothing
            Dim d As Date
            Dim format = Properties.DateFormat
            If Date.TryParseExact(text.Trim(), format, CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then Return d
            ' Digits alone, as typed into the mask (01022024 for dd/MM/yyyy).
            Dim digitsFormat = New String(format.Where(AddressOf Char.IsLetter).ToArray())
            If text.Trim().All(AddressOf Char.IsDigit) AndAlso Date.TryParseExact(text.Trim(), digitsFormat, CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then Return d
            If Date.TryParse(text, CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then Return d
            Return Nothing
        End Function

        Protected Overrides Function CreatePopupContent() As Control
            ' The calendar is a plain WinForms MonthCalendar; the real DateEdit drop-down is a
            ' DevExpress calendar with Today and Clear buttons under it. This stub has no Clear
            ' button, so an emptied date can only be typed as blank text.
            Dim calendar As New PopupCalendar With {.MaxSelectionCount = 1}
            If TypeOf EditValue Is Date Then calendar.SetDate(CDate(EditValue))
            calendar.Size = calendar.PreferredSize
            AddHandler calendar.DateSelected, Sub(s, e) AcceptPopupValue(e.Start.Date)
            Return calendar
        End Function

        ''' <summary>Keys for the open calendar: arrows move the day, Enter takes it.</summary>
        Protected Overrides Function ProcessPopupKey(key As Keys) As Boolean
            Dim calendar = TryCast(PopupControl, MonthCalendar)
            If calendar Is Nothing Then Return False
            Dim steps As New Dictionary(Of Keys, Integer) From {{Keys.Left, -1}, {Keys.Right, 1}, {Keys.Up, -7}, {Keys.Down, 7}}
            If steps.ContainsKey(key) Then
                calendar.SetDate(calendar.SelectionStart.AddDays(steps(key)))
            ElseIf key = Keys.Enter Then
                AcceptPopupValue(calendar.SelectionStart.Date)
            Else
                Return False
            End If
            Return True
        End Function
    End Class

    Partial Public Class BaseSpinEdit
        Inherits ButtonEdit
    End Class

    ''' <summary>A number editor: the edit value is a Decimal; Up and Down step it by Increment within MinValue and MaxValue.</summary>
    Partial Public Class SpinEdit
        Inherits BaseSpinEdit

        Public Sub New()
            EditValue = 0D
        End Sub

        Protected Overrides Function NewProperties() As RepositoryItem
            Return New RepositoryItemSpinEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemSpinEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemSpinEdit)
            End Get
        End Property

        Public Property Value As Decimal
            Get
                Return If(EditValue Is Nothing, 0D, CDec(EditValue))
            End Get
            Set(value As Decimal)
                EditValue = value
            End Set
        End Property

        Protected Overrides Function ConvertEditValue(value As Object) As Object
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return Nothing
            Dim d As Decimal
            If TypeOf value Is String Then
                If Not Decimal.TryParse(CStr(value), NumberStyles.Any, CultureInfo.CurrentCulture, d) Then Return EditValue
            Else
                d = Convert.ToDecimal(value, CultureInfo.CurrentCulture)
            End If
            Return Properties.CheckRange(d)
        End Function

        Protected Overrides Function ParseEditText(text As String) As Object
            If text.Trim() = "" Then Return 0D
            Return ConvertEditValue(text)
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled OrElse Properties.ReadOnly Then Return
            If e.KeyData = Keys.Up OrElse e.KeyData = Keys.Down Then
                e.Handled = True
                Value = Properties.CheckRange(Value + If(e.KeyData = Keys.Up, Properties.Increment, -Properties.Increment))
                MaskBox.SelectAll()
            End If
        End Sub
    End Class

    ''' <summary>A multi-line text editor.</summary>
    Partial Public Class MemoEdit
        Inherits TextEdit

        Public Sub New()
            MaskBox.Multiline = True
            MaskBox.WordWrap = True
            OnPropertiesChanged()
        End Sub

        Protected Overrides Function NewProperties() As RepositoryItem
            Return New RepositoryItemMemoEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemMemoEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemMemoEdit)
            End Get
        End Property

        Protected Overrides Sub OnPropertiesChanged()
            MyBase.OnPropertiesChanged()
            If MaskBox Is Nothing Then Return
            MaskBox.ScrollBars = Properties.ScrollBars
            MaskBox.AcceptsReturn = Properties.AcceptsReturn
        End Sub

        Public Sub ScrollToCaret()
            MaskBox.ScrollToCaret()
        End Sub
    End Class

    ''' <summary>A text shown as a link: a click on it raises OpenLink.</summary>
    Partial Public Class HyperLinkEdit
        Inherits ButtonEdit

        Public Sub New()
            MaskBox.ForeColor = Color.Blue
            MaskBox.Cursor = Cursors.Hand
            ' A click here only raises OpenLink; unlike the real HyperLinkEdit, which starts the
            ' link through the shell when no handler sets e.Handled, this stub never opens
            ' anything itself.
            AddHandler MaskBox.Click, Sub(s, e) Properties.RaiseOpenLink(Me, New OpenLinkEventArgs(EditValue))
        End Sub

        Protected Overrides Function NewProperties() As RepositoryItem
            Return New RepositoryItemHyperLinkEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemHyperLinkEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemHyperLinkEdit)
            End Get
        End Property

        Public Custom Event OpenLink As OpenLinkEventHandler
            AddHandler(value As OpenLinkEventHandler)
                AddHandler Properties.OpenLink, value
            End AddHandler
            RemoveHandler(value As OpenLinkEventHandler)
                RemoveHandler Properties.OpenLink, value
            End RemoveHandler
            RaiseEvent(sender As Object, e As OpenLinkEventArgs)
                Properties.RaiseOpenLink(sender, e)
            End RaiseEvent
        End Event
    End Class

End Namespace
