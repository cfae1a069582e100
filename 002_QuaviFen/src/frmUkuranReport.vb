Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Public Class frmUkuranReport

    Private Sub frmUkuranReport_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        cboTipeKertas.Focus()
        ' Activated fires on every refocus, so the first paper size is selected only when nothing is selected yet.
        If cboTipeKertas.SelectedIndex < 0 Then cboTipeKertas.SelectedIndex = 0
    End Sub
End Class
