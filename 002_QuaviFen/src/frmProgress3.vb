''' <summary>
''' The progress window of the start's database checks and of long repairs: frmProgress (lblInfo
''' and the bar PB) as a window of its own, so that it can stand beside one.
''' </summary>
Public Class frmProgress3
    Inherits frmProgress

    Public Sub New()
        Name = "frmProgress3"
    End Sub
End Class
