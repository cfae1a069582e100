' Stands in for the in-place editing of DevExpress.XtraGrid.Views.Base.ColumnView: the editor that
' a column's repository item (ColumnEdit, or a text editor) creates over the focused cell, with
' the ShowingEditor, ShownEditor and ValidatingEditor events.
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraGrid.Views.Base

    Partial Public Class BaseView
        Friend Editor As BaseEdit

        ''' <summary>The editor open in the focused cell, or Nothing.</summary>
        Public ReadOnly Property ActiveEditor As BaseEdit
            Get
                Return Editor
            End Get
        End Property

        Public ReadOnly Property IsEditing As Boolean
            Get
                Return Editor IsNot Nothing
            End Get
        End Property
    End Class

    Partial Public Class ColumnView
        ' The editor's value when it opened: a value left as it was is not written back.
        Private _editorStartValue As Object

        Public Event ShowingEditor As CancelEventHandler
        Public Event ShownEditor As EventHandler
        Public Event ValidatingEditor As EventHandler(Of BaseContainerValidateEditorEventArgs)

        ''' <summary>True when the focused cell may open its editor (a read-only column's editor
        ''' opens too, for its buttons and keys, and writes nothing back).</summary>
        Friend Function CanEditFocusedCell() As Boolean
            Dim column = FocusedColumn
            If column Is Nothing OrElse Not column.OptionsColumn.AllowEdit Then Return False
            If FocusedRowHandle = GridControl.InvalidRowHandle Then Return False
            Dim gv = TryCast(Me, GridView)
            Return gv Is Nothing OrElse Not gv.OptionsBehavior.ReadOnly
        End Function

        ''' <summary>Opens the focused column's editor over the focused cell, holding the cell's
        ''' value, unless a ShowingEditor handler cancels it.</summary>
        Friend Sub ShowEditor()
            If Editor IsNot Nothing OrElse Not IsShown OrElse Not CanEditFocusedCell() Then Return
            Dim e As New CancelEventArgs()
            RaiseEvent ShowingEditor(Me, e)
            If e.Cancel Then Return
            Dim item = If(FocusedColumn.ColumnEdit, New RepositoryItemTextEdit())
            Dim opened = item.CreateEditor()
            opened.EditValue = GetRowCellValue(FocusedRowHandle, FocusedColumn)
            _editorStartValue = opened.EditValue
            Editor = opened
            GridControl.Table.PlaceEditor(opened)
            RaiseEvent ShownEditor(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Closes the editor. A value the user changed is written into the focused cell
        ''' once ValidatingEditor accepts it and it converts to the field's type (empty text to a
        ''' null).</summary>
        Public Sub CloseEditor()
            Dim opened = Editor
            If opened Is Nothing Then Return
            If FocusedColumn.OptionsColumn.ReadOnly OrElse Equals(opened.EditValue, _editorStartValue) OrElse (IsEmptyValue(opened.EditValue) AndAlso IsEmptyValue(_editorStartValue)) Then
                HideEditor()
                Return
            End If
            Dim e As New BaseContainerValidateEditorEventArgs(opened.EditValue)
            RaiseEvent ValidatingEditor(Me, e)
            If Not e.Valid Then
                If Not String.IsNullOrEmpty(e.ErrorText) Then MessageBox.Show(e.ErrorText, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If
            Dim value = e.Value
            Dim type = If(Nullable.GetUnderlyingType(FocusedColumn.ColumnType), FocusedColumn.ColumnType)
            If TypeOf value Is String AndAlso type IsNot GetType(String) AndAlso type IsNot GetType(Object) Then
                Try
                    value = If(CStr(value) = "", DBNull.Value, Convert.ChangeType(value, type))
                Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
                    MessageBox.Show("Invalid value", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End Try
            End If
            Editor = Nothing
            SetRowCellValue(FocusedRowHandle, FocusedColumn, value)
            GridControl.Table.RemoveEditor(opened)
        End Sub

        Private Shared Function IsEmptyValue(value As Object) As Boolean
            Return value Is Nothing OrElse IsDBNull(value) OrElse Equals(value, "")
        End Function

        ''' <summary>Closes the editor and drops what was typed in it.</summary>
        Friend Sub HideEditor()
            Dim opened = Editor
            If opened Is Nothing Then Return
            Editor = Nothing
            GridControl.Table.RemoveEditor(opened)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid

    Partial Friend Class GridTable
        ''' <summary>Puts the editor over the current cell and hands it the keyboard.</summary>
        Friend Sub PlaceEditor(editor As BaseEdit)
            If CurrentCell IsNot Nothing Then editor.Bounds = GetCellDisplayRectangle(CurrentCell.ColumnIndex, CurrentCell.RowIndex, False)
            AddHandler editor.Properties.KeyDown, AddressOf OnEditorKeyDown
            AddHandler editor.Leave, AddressOf OnEditorLeave
            Controls.Add(editor)
            editor.Focus()
        End Sub

        Friend Sub RemoveEditor(editor As BaseEdit)
            RemoveHandler editor.Properties.KeyDown, AddressOf OnEditorKeyDown
            RemoveHandler editor.Leave, AddressOf OnEditorLeave
            Dim hadFocus = editor.ContainsFocus
            Controls.Remove(editor)
            ' The editor may be closed from its own event (a button's click): it goes once that is over.
            If IsHandleCreated Then BeginInvoke(New Action(AddressOf editor.Dispose)) Else editor.Dispose()
            If hadFocus Then Focus()
            Invalidate()
        End Sub

        Private Sub OnEditorLeave(sender As Object, e As EventArgs)
            View?.CloseEditor()
        End Sub

        ''' <summary>Keys typed in the editor, after the repository item's own KeyDown handlers,
        ''' reach the view's KeyDown; unless handled there, Enter and Tab post the value and move
        ''' on, Escape drops it.</summary>
        Private Sub OnEditorKeyDown(sender As Object, e As KeyEventArgs)
            Dim v = View
            If v Is Nothing OrElse sender IsNot v.ActiveEditor OrElse e.Handled Then Return
            v.RaiseKeyDown(e)
            If e.Handled Then Return
            Select Case e.KeyCode
                Case Keys.Enter, Keys.Tab
                    e.Handled = True
                    v.CloseEditor()
                    If v.IsEditing Then Return
                    Dim gv = TryCast(v, GridView)
                    If e.KeyCode = Keys.Tab OrElse gv Is Nothing OrElse gv.OptionsNavigation.EnterMoveNextColumn Then MoveToNextCell(v, e.Shift)
                Case Keys.Escape
                    e.Handled = True
                    v.HideEditor()
            End Select
        End Sub
    End Class
End Namespace
