''' <summary>
''' Closes the form when its button is clicked or the Escape key is pressed.
''' </summary>
Public Class frmMessageService

    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click
        Me.Close()
    End Sub

    Private Sub frmMessageService_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Any other key is ignored.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
