' Lets the user pick one of two stock opname forms, opens it inside frmUtama, then closes this
' chooser.
Imports DevExpress.XtraEditors

Public Class frmStockOpnameChoose

    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        ' MdiParent is set before Show so the form opens as a child window of frmUtama.
        frmStockOpname.MdiParent = frmUtama
        frmStockOpname.Show()
        frmStockOpname.Focus()
        Me.Close()
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        frmStockOpname2.MdiParent = frmUtama
        frmStockOpname2.Show()
        frmStockOpname2.Focus()
        Me.Close()
    End Sub
End Class
