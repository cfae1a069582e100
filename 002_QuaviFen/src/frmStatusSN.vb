''' <summary>
''' Takes a serial number from txtSN, passes it to UpdateStatusAkhirSN and then StatusSN, and
''' reselects the text. Enter in the box runs the same path as SimpleButton1, and Escape or
''' SimpleButton2 closes the form.
''' </summary>
Public Class frmStatusSN
    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click
        ' A blank box stops here, so neither call runs without a serial number.
        If txtSN.Text = "" Then
            MsgBox("Isi Serial Number dahulu..")
            txtSN.Focus()
            Exit Sub
        End If
        UpdateStatusAkhirSN(txtSN.Text)
        StatusSN(txtSN.Text, "", False)
        txtSN.Focus()
        txtSN.Focus()
        ' Selecting the whole text lets the next entry overwrite the previous serial number.
        txtSN.SelectionStart = 0
        txtSN.SelectionLength = txtSN.Text.Length
    End Sub

    Private Sub frmStatusSN_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        txtSN.Focus()
    End Sub

    Private Sub txtSN_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSN.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' PerformClick reuses the button handler, including its empty-text check.
            SimpleButton1.PerformClick()
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub SimpleButton2_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub frmStatusSN_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
