''' <summary>
''' Declares a form whose only shown handler, Load, does nothing.
''' </summary>
Public Class frmProgress

    Private Sub frmProgress_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
End Class
