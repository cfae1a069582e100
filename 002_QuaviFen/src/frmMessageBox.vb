''' <summary>
''' A message in a dialog of the program's own (ModuleProject.showMessage sets the title and
''' lblMessage); OK closes it.
''' </summary>
Public Class frmMessageBox
End Class
