' Stand-in for the editor base classes of DevExpress.XtraEditors (DevExpress WinForms): BaseControl,
' BaseEdit, TextEdit and ButtonEdit. An editor is a Control that hosts the Windows Forms control the user
' types into or clicks (a TextBox for the text editors), hands on that control's key, mouse and focus
' events as its own, keeps its value in EditValue and its settings and value events in Properties.
Imports System.ComponentModel
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    Partial Public Class BaseControl
        Inherits Control

        Public Property ToolTip As String = ""
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
    End Class

    Partial Public Class BaseEdit
        Inherits BaseControl
        Implements ISupportInitialize

        Private fProperties As RepositoryItem
        Private fEditValue As Object
        Private fInner As Control

        Public Sub New()
            AttachProperties(NewProperties())
        End Sub

        Protected Overridable Function NewProperties() As RepositoryItem
            Return New RepositoryItem
        End Function

        Public ReadOnly Property Properties As RepositoryItem
            Get
                Return fProperties
            End Get
        End Property

        ''' <summary>Makes an item the settings of this editor (its own, or a grid column's repository item).</summary>
        Friend Sub AttachProperties(item As RepositoryItem)
            If fProperties IsNot Nothing Then RemoveHandler fProperties.PropertiesChanged, AddressOf OnPropertiesChangedHandler
            fProperties = item
            AddHandler item.PropertiesChanged, AddressOf OnPropertiesChangedHandler
            OnPropertiesChanged()
            UpdateDisplay()
        End Sub

        Private Sub OnPropertiesChangedHandler(sender As Object, e As EventArgs)
            OnPropertiesChanged()
            If Not ContainsFocus Then UpdateDisplay()
        End Sub

        ''' <summary>Shows the settings of Properties on the hosted control.</summary>
        Protected Overridable Sub OnPropertiesChanged()
            Dim target = If(fInner, DirectCast(Me, Control))
            fProperties.Appearance.ApplyTo(target)
        End Sub

        ''' <summary>The Windows Forms control that the user works with, filling the editor.</summary>
        Protected Sub HostInner(inner As Control)
            fInner = inner
            inner.Dock = DockStyle.Fill
            Controls.Add(inner)
            SetStyle(ControlStyles.Selectable, False)
            AddHandler inner.KeyDown, Sub(s, e) OnKeyDown(e)
            AddHandler inner.KeyUp, Sub(s, e) OnKeyUp(e)
            AddHandler inner.KeyPress, Sub(s, e) OnKeyPress(e)
            AddHandler inner.Click, Sub(s, e) OnClick(e)
            AddHandler inner.DoubleClick, Sub(s, e) OnDoubleClick(e)
            AddHandler inner.MouseDown, Sub(s, e) OnMouseDown(e)
            AddHandler inner.MouseUp, Sub(s, e) OnMouseUp(e)
            AddHandler inner.MouseMove, Sub(s, e) OnMouseMove(e)
            AddHandler inner.GotFocus, Sub(s, e) RaiseGotFocus(e)
            AddHandler inner.LostFocus, Sub(s, e) OnInnerLostFocus(e)
        End Sub

        ''' <summary>Whether Tab reaches the editor: it is the hosted control that takes the focus.</summary>
        Public Shadows Property TabStop As Boolean
            Get
                Return MyBase.TabStop
            End Get
            Set(value As Boolean)
                MyBase.TabStop = value
                If fInner IsNot Nothing Then fInner.TabStop = value
            End Set
        End Property

        Private Sub RaiseGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
        End Sub

        ''' <summary>The focus given to the editor itself goes on to the hosted control.</summary>
        Protected Overrides Sub OnGotFocus(e As EventArgs)
            If fInner Is Nothing Then MyBase.OnGotFocus(e) Else fInner.Focus()
        End Sub

        Private Sub OnInnerLostFocus(e As EventArgs)
            UpdateDisplay()
            OnLostFocus(e)
        End Sub

        Public Overridable Property EditValue As Object
            Get
                Return fEditValue
            End Get
            Set(value As Object)
                SetEditValue(ConvertEditValue(value), True)
            End Set
        End Property

        ''' <summary>A value set from code in the kind that this editor holds.</summary>
        Protected Overridable Function ConvertEditValue(value As Object) As Object
            Return value
        End Function

        ''' <summary>Takes a new value and raises EditValueChanged when it differs from the old one.</summary>
        Protected Sub SetEditValue(value As Object, updateText As Boolean)
            If Object.Equals(fEditValue, value) Then
                If updateText Then UpdateDisplay()
                Return
            End If
            fEditValue = value
            If updateText Then UpdateDisplay()
            OnEditValueChanged()
        End Sub

        Protected Overridable Sub OnEditValueChanged()
            fProperties.RaiseEditValueChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Shows EditValue on the hosted control.</summary>
        Protected Overridable Sub UpdateDisplay()
        End Sub

        Public Custom Event EditValueChanged As EventHandler
            AddHandler(value As EventHandler)
                AddHandler fProperties.EditValueChanged, value
            End AddHandler
            RemoveHandler(value As EventHandler)
                RemoveHandler fProperties.EditValueChanged, value
            End RemoveHandler
            RaiseEvent(sender As Object, e As EventArgs)
                fProperties.RaiseEditValueChanged(sender, e)
            End RaiseEvent
        End Event

        Public Property [ReadOnly] As Boolean
            Get
                Return fProperties.ReadOnly
            End Get
            Set(value As Boolean)
                fProperties.ReadOnly = value
            End Set
        End Property

        ''' <summary>Clears the edit value.</summary>
        Public Sub Reset()
            EditValue = Nothing
        End Sub

        ''' <summary>Raised when a Validating handler refuses the edit value.</summary>
        Public Event InvalidValue As InvalidValueExceptionEventHandler

        ''' <summary>The message that InvalidValue shows when validation refuses the value.</summary>
        Public Property ErrorText As String = ""

        Protected Overrides Sub OnValidating(e As CancelEventArgs)
            MyBase.OnValidating(e)
            If e.Cancel Then RaiseEvent InvalidValue(Me, New InvalidValueExceptionEventArgs(ErrorText, fEditValue))
        End Sub

        ''' <summary>Focuses the hosted control, where the user types.</summary>
        Public Shadows Function Focus() As Boolean
            If fInner Is Nothing Then Return MyBase.Focus()
            Return fInner.Focus()
        End Function

        Protected Overrides Sub [Select](directed As Boolean, forward As Boolean)
            If fInner Is Nothing Then MyBase.Select(directed, forward) Else fInner.Select()
        End Sub

        Public Overrides ReadOnly Property Focused As Boolean
            Get
                Return If(fInner Is Nothing, MyBase.Focused, ContainsFocus)
            End Get
        End Property

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            fProperties.RaiseKeyDown(Me, e)
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            fProperties.RaiseKeyPress(Me, e)
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            fProperties.RaiseClick(Me, e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso fProperties IsNot Nothing Then RemoveHandler fProperties.PropertiesChanged, AddressOf OnPropertiesChangedHandler
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>A one-line text editor: a TextBox whose text is the edit value (shown in the display format).</summary>
    Partial Public Class TextEdit
        Inherits BaseEdit

        Friend ReadOnly MaskBox As New EditorTextBox(Me)
        Private fUpdating As Boolean

        Public Sub New()
            HostInner(MaskBox)
            AddHandler MaskBox.TextChanged, AddressOf OnMaskBoxTextChanged
            OnPropertiesChanged()
        End Sub

        Protected Overrides Function NewProperties() As RepositoryItem
            Return New RepositoryItemTextEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemTextEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemTextEdit)
            End Get
        End Property

        Public Overrides Property Text As String
            Get
                Return MaskBox.Text
            End Get
            Set(value As String)
                MaskBox.Text = value
            End Set
        End Property

        Public Property SelectionStart As Integer
            Get
                Return MaskBox.SelectionStart
            End Get
            Set(value As Integer)
                MaskBox.SelectionStart = value
            End Set
        End Property

        Public Property SelectionLength As Integer
            Get
                Return MaskBox.SelectionLength
            End Get
            Set(value As Integer)
                MaskBox.SelectionLength = value
            End Set
        End Property

        Public Overloads Sub [Select](start As Integer, length As Integer)
            MaskBox.Select(start, length)
        End Sub

        Public Sub SelectAll()
            MaskBox.SelectAll()
        End Sub

        Private Sub OnMaskBoxTextChanged(sender As Object, e As EventArgs)
            If Not fUpdating AndAlso MaskBox IsNot Nothing Then SetEditValue(ParseEditText(MaskBox.Text), False)
            OnTextChanged(e)
        End Sub

        ''' <summary>The edit value that typed text stands for (the text itself in a TextEdit).</summary>
        Protected Overridable Function ParseEditText(text As String) As Object
            Return text
        End Function

        Protected Overrides Sub UpdateDisplay()
            If MaskBox Is Nothing Then Return
            Dim shown = Properties.GetDisplayText(EditValue)
            If shown = MaskBox.Text Then Return
            fUpdating = True
            Try
                MaskBox.Text = shown
            Finally
                fUpdating = False
            End Try
        End Sub

        Protected Overrides Sub OnPropertiesChanged()
            MyBase.OnPropertiesChanged()
            If MaskBox Is Nothing Then Return
            Dim p = Properties
            MaskBox.ReadOnly = p.ReadOnly OrElse IsTextDisabled
            MaskBox.MaxLength = If(p.MaxLength > 0, p.MaxLength, 32767)
            MaskBox.CharacterCasing = p.CharacterCasing
            MaskBox.PasswordChar = p.PasswordChar
            MaskBox.BorderStyle = If(p.BorderStyle = BorderStyles.NoBorder, BorderStyle.None, BorderStyle.Fixed3D)
            If p.Appearance.Options.UseTextOptions Then
                MaskBox.TextAlign = p.Appearance.TextOptions.HAlignment.ToAlignment()
            End If
        End Sub

        ''' <summary>Whether the editor takes a key itself (the keys of an open drop-down; Enter, Tab
        ''' and Escape in a grid's cell, which the grid's editing handles).</summary>
        Friend Overridable Function WantsKey(keyData As Keys) As Boolean
            Return TypeOf Parent Is DevExpress.XtraGrid.GridTable AndAlso (keyData = Keys.Enter OrElse keyData = Keys.Tab OrElse keyData = Keys.Escape)
        End Function

        Protected Overridable ReadOnly Property IsTextDisabled As Boolean
            Get
                Return False
            End Get
        End Property
    End Class

    ''' <summary>The TextBox of a text editor: keys that the editor wants (those of its open drop-down) stay with it
    ''' rather than go to the dialog keys of the form or of a grid that holds it.</summary>
    Friend Class EditorTextBox
        Inherits TextBox

        Private ReadOnly fOwner As TextEdit

        Friend Sub New(owner As TextEdit)
            fOwner = owner
        End Sub

        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Return fOwner.WantsKey(keyData) OrElse MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            If fOwner.WantsKey(keyData) Then Return False
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function
    End Class

    ''' <summary>A text editor with buttons beside the text; a click on one raises ButtonClick.</summary>
    Partial Public Class ButtonEdit
        Inherits TextEdit

        Private ReadOnly fButtonControls As New List(Of Button)
        Private fShownButtons As EditorButtonCollection
        Private fShownVersion As Integer = -1

        Public Sub New()
            OnPropertiesChanged()
        End Sub

        Protected Overrides Function NewProperties() As RepositoryItem
            Return New RepositoryItemButtonEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemButtonEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemButtonEdit)
            End Get
        End Property

        Public Custom Event ButtonClick As ButtonPressedEventHandler
            AddHandler(value As ButtonPressedEventHandler)
                AddHandler Properties.ButtonClick, value
            End AddHandler
            RemoveHandler(value As ButtonPressedEventHandler)
                RemoveHandler Properties.ButtonClick, value
            End RemoveHandler
            RaiseEvent(sender As Object, e As ButtonPressedEventArgs)
                Properties.RaiseButtonClick(sender, e)
            End RaiseEvent
        End Event

        ''' <summary>Acts as a click on one of the editor's buttons.</summary>
        Public Sub PerformClick(button As EditorButton)
            OnEditorButtonClick(button)
        End Sub

        Protected Overridable Sub OnEditorButtonClick(button As EditorButton)
            Properties.RaiseButtonClick(Me, New ButtonPressedEventArgs(button))
        End Sub

        Protected Overrides ReadOnly Property IsTextDisabled As Boolean
            Get
                Return Properties.TextEditStyle <> TextEditStyles.Standard
            End Get
        End Property

        Protected Overrides Sub OnPropertiesChanged()
            MyBase.OnPropertiesChanged()
            If MaskBox Is Nothing OrElse fButtonControls Is Nothing Then Return
            MaskBox.Visible = Properties.TextEditStyle <> TextEditStyles.HideTextEditor
            If fShownButtons Is Properties.Buttons AndAlso fShownVersion = Properties.Buttons.Version Then Return
            fShownButtons = Properties.Buttons
            fShownVersion = fShownButtons.Version
            For Each b In fButtonControls
                Controls.Remove(b)
                b.Dispose()
            Next
            fButtonControls.Clear()
            For Each eb In fShownButtons
                If Not eb.Visible Then Continue For
                Dim b As New Button With {
                    .Dock = If(eb.IsLeft, DockStyle.Left, DockStyle.Right),
                    .Width = If(eb.Width > 0, eb.Width, 20),
                    .Text = ButtonText(eb), .Image = eb.Image, .Enabled = eb.Enabled,
                    .TabStop = False, .Tag = eb, .FlatStyle = FlatStyle.Flat}
                AddHandler b.Click, AddressOf OnButtonControlClick
                Controls.Add(b)
                fButtonControls.Add(b)
            Next
            MaskBox.BringToFront()
        End Sub

        ''' <summary>A click on a button focuses the editor before its handler runs, and the editor holds the focus
        ''' after it: where the handler's dialog took the focus and gave it to no control, it comes back here.</summary>
        Private Sub OnButtonControlClick(sender As Object, e As EventArgs)
            Focus()
            OnEditorButtonClick(DirectCast(DirectCast(sender, Button).Tag, EditorButton))
            If FindForm()?.ActiveControl Is MaskBox AndAlso Not Application.OpenForms.Cast(Of Form)().Any(Function(f) f.ContainsFocus) Then Focus()
        End Sub

        Private Shared Function ButtonText(button As EditorButton) As String
            If button.Caption <> "" OrElse button.Image IsNot Nothing Then Return button.Caption
            Select Case button.Kind
                Case ButtonPredefines.Combo, ButtonPredefines.DropDown, ButtonPredefines.Down, ButtonPredefines.SpinDown : Return "v"
                Case ButtonPredefines.Up, ButtonPredefines.SpinUp : Return "^"
                Case ButtonPredefines.Delete, ButtonPredefines.Close, ButtonPredefines.Clear : Return "x"
                Case ButtonPredefines.Plus : Return "+"
                Case ButtonPredefines.Minus : Return "-"
                Case ButtonPredefines.OK : Return "OK"
                Case ButtonPredefines.Left, ButtonPredefines.SpinLeft : Return "<"
                Case ButtonPredefines.Right, ButtonPredefines.SpinRight : Return ">"
                Case ButtonPredefines.Glyph : Return ""
                Case Else : Return "..."
            End Select
        End Function

        ''' <summary>A button's shortcut key clicks it.</summary>
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled Then Return
            For Each eb In Properties.Buttons
                If eb.Enabled AndAlso eb.Shortcut.IsExist AndAlso eb.Shortcut.Key = e.KeyData Then
                    e.Handled = True
                    OnEditorButtonClick(eb)
                    Return
                End If
            Next
        End Sub
    End Class

    Friend Module AlignmentExtensions
        <Runtime.CompilerServices.Extension>
        Friend Function ToAlignment(value As HorzAlignment) As HorizontalAlignment
            Select Case value
                Case HorzAlignment.Center : Return HorizontalAlignment.Center
                Case HorzAlignment.Far : Return HorizontalAlignment.Right
                Case Else : Return HorizontalAlignment.Left
            End Select
        End Function
    End Module

End Namespace
