''' <summary>
''' The login that the splash opens. Its sign-in comes in a later issue; tglUpdate holds the date
''' of the program's last update (the program file's date), which the main window's status bar
''' shows.
''' </summary>
Public Class frmLogin

    Private Sub frmLogin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        tglUpdate.DateTime = IO.File.GetLastWriteTime(Application.ExecutablePath)
    End Sub
End Class
