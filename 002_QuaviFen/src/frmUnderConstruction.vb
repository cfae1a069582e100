''' <summary>
''' The dialog that a menu item of a report or function not yet in the program shows; the caller
''' sets its title.
''' </summary>
Public Class frmUnderConstruction
End Class
