' Declarations of other groups' DevExpress types that the editors group needs (group "editors" writes
' them here only until the owning group's own declarations are merged): the grid view of a search
' lookup (group "grid") and the bar code symbology (group "reports").

Namespace DevExpress.XtraGrid.Views.Grid
    Partial Public Class GridView
    End Class
End Namespace

Namespace DevExpress.XtraPrinting.BarCode
    Partial Public Class BarCodeGeneratorBase
    End Class
End Namespace
