''' <summary>
''' Who made a document and who changed it last, with the times: ModuleProject.ShowInfoUserEdit
''' fills the fields and shows the form as a dialog.
''' </summary>
Public Class frmInfoUser
End Class
