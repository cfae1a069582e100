' Declarations of types that belong to the group "editors" (DevExpress.XtraEditors.Controls),
' written here only as far as the grid needs them; the main developer reconciles them at merge.
Namespace DevExpress.XtraEditors.Controls

    ''' <summary>The value of a cell editor that is being closed; a handler may refuse it.</summary>
    Partial Public Class BaseContainerValidateEditorEventArgs
        Inherits EventArgs

        Public Property Value As Object
        Public Property Valid As Boolean = True
        Public Property ErrorText As String = ""

        Public Sub New(value As Object)
            Me.Value = value
        End Sub
    End Class
End Namespace
