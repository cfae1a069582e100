' Declarations of types that belong to the group "editors" (DevExpress.XtraEditors, DevExpress.Utils,
' DevExpress.Data, DevExpress.LookAndFeel), written here only as far as the grid needs them until
' that group's declarations are merged; the main developer reconciles them at merge.
Namespace DevExpress.XtraEditors
    Partial Public Class BaseEdit
        Inherits Control
        Public Property EditValue As Object
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Repository
    Partial Public Class RepositoryItem
        Inherits System.ComponentModel.Component
        Public Overridable Function CreateEditor() As BaseEdit
            Return New BaseEdit()
        End Function
    End Class

    Partial Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Controls
    Public Enum ExceptionMode
        DisplayError
        ThrowException
        NoAction
        Ignore
    End Enum

    Public Enum BorderStyles
        [Default]
        NoBorder
        Simple
    End Enum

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

Namespace DevExpress.Utils
    Public Enum DefaultBoolean
        [True]
        [False]
        [Default]
    End Enum

    Public Enum FormatType
        None
        Numeric
        DateTime
        Custom
    End Enum

    Partial Public Class AppearanceObject
    End Class

    Partial Public Class FormatInfo
        Public Property FormatType As FormatType
        Public Property FormatString As String = ""
    End Class
End Namespace

Namespace DevExpress.Data
    Public Enum SummaryItemType
        Sum
        Min
        Max
        Count
        Average
        Custom
        None
    End Enum

    Public Enum ColumnSortOrder
        None
        Ascending
        Descending
    End Enum

    Public Enum UnboundColumnType
        Bound
        [Integer]
        [Decimal]
        DateTime
        [String]
        [Boolean]
        [Object]
    End Enum
End Namespace

Namespace DevExpress.LookAndFeel
    Partial Public Class UserLookAndFeel
        Public Sub New(owner As Object)
        End Sub
    End Class
End Namespace
