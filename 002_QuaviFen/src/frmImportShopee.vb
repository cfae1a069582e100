''' <summary>
''' The marketplace order import that the main window's BarButtonItem240 opens. The first commit
''' holds nothing of its work (no file layout, no target table), so it is the program's own
''' under-construction notice, opened as the MDI child that its caller makes of it.
''' </summary>
Public Class frmImportShopee
    Inherits frmUnderConstruction

    Public Sub New()
        MyBase.New()
        Text = "Import Shopee"
    End Sub
End Class
