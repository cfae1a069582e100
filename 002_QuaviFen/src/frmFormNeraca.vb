''' <summary>
''' Layout of the GL balance sheet (MFORMNERACA), which frmLapGLNeracaSaldo prints; it is kept with
''' the code of frmFormLabaRugi.
''' </summary>
Public Class frmFormNeraca
    Inherits frmFormLabaRugi

    Public Sub New()
        MyBase.New()
        sTabel = "MFORMNERACA"
        Text = "Format Neraca"
    End Sub
End Class
