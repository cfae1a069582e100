''' <summary>
''' Shows a serial number's status or history as its callers compose it: lblInfo holds the text,
''' lblJudul an optional heading.
''' </summary>
Public Class frmMsgStatusSN

    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click
        Me.Close()
    End Sub

    Private Sub frmMsgStatusSN_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Or e.KeyCode = Keys.Enter Then Me.Close()
    End Sub

    ''' <summary>
    ''' The form is reused, and not every caller sets a heading, so the last one is cleared.
    ''' </summary>
    Private Sub frmMsgStatusSN_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        lblJudul.Text = ""
    End Sub
End Class
