''' <summary>
''' The "please wait" window that a long query or a form while it loads shows, with one line of
''' text (lblInfo): frmProgress without its bar, a window of its own so that it can stand beside a
''' frmProgress that counts.
''' </summary>
Public Class frmProgress2
    Inherits frmProgress

    Public Sub New()
        Name = "frmProgress2"
        PB.Visible = False
    End Sub
End Class
