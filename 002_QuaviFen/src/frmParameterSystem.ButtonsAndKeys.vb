' Toggles the form between a locked view and an editing mode and maps keys to its buttons. The
' edit button unlocks DETab and BackstageViewControl1 and enables saving, while Escape locks them
' again and calls RefreshData. F5 and F12 trigger the edit and save buttons.
Partial Public Class frmParameterSystem
    Inherits DevExpress.XtraEditors.XtraForm

    Private WithEvents Evaluator1 As Evaluator

    Private Sub cmdUbah_Click(sender As Object, e As EventArgs) Handles cmdUbah.Click
        DETab.Enabled = True
        cmdUbah.Enabled = False
        cmdSimpan.Enabled = True

        BackstageViewControl1.Enabled = True

        txtNama.Focus()

    End Sub

    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    Private Sub frmParameterSystem_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        txtNama.Focus()
    End Sub

    Private Sub frmParameterSystem_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape is two-stage: while editing it only cancels the edit, and a second press
            ' closes the form.
            If DETab.Enabled = True Then

                DETab.Enabled = False
                cmdUbah.Enabled = True
                cmdSimpan.Enabled = False

                BackstageViewControl1.Enabled = False

                RefreshData()
            Else
                Me.Close()
            End If
        ElseIf e.KeyCode = Keys.F5 Then
            ' PerformClick sends the key through the same Click handler as the button.
            cmdUbah.PerformClick()
        ElseIf e.KeyCode = Keys.F12 Then
            cmdSimpan.PerformClick()
        End If
    End Sub


End Class
