' Handles serial-number entry: Enter or the first button passes a non-empty number to two status
' routines in turn, and Escape or the second button closes.
Imports DevExpress.XtraEditors

Public Class frmStatusService

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' An empty serial number stops here with a message, so neither routine runs.
        If txtSN.Text = "" Then
            MsgBox("Isi Serial Number dahulu..")
            txtSN.Focus()
            Return
        End If

        UpdateStatusAkhirService(txtSN.Text)
        StatusService(txtSN.Text)
        txtSN.Focus()

        txtSN.Focus()
        ' Selecting all text lets the next typed number replace it.
        txtSN.SelectionStart = 0
        txtSN.SelectionLength = txtSN.Text.Length
    End Sub

    Private Sub frmStatusService_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        txtSN.Focus()
    End Sub

    Private Sub txtSN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSN.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter reuses the click handler, so both paths share the empty check.
            SimpleButton1.PerformClick()
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub frmStatusService_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
