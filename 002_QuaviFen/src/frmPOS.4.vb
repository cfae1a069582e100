Imports BELREVEX.CELLULAR
Imports BELREVEX.COMMONLIBS
Imports DevExpress.XtraPrinting
Partial Public Class frmPOS
    Inherits DevExpress.XtraEditors.XtraForm

    Private Shared Function SqlEscape(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        ' Backslash is doubled because MySQL treats it as an escape; a single quote is doubled, so
        ' O'Neil becomes O''Neil. Nothing yields an empty string.
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        If txtPelanggan.Text = "" Then
            MsgBox("Member harus diisi...", MsgBoxStyle.Information)
            txtPelanggan.Focus()
            Exit Sub
        End If

        If Not bValidFieldValue("MPELANGGAN", "KODE='" & SqlEscape(txtPelanggan.Text) & "'") Then
            MsgBox("Salah pengisian di kolom pelanggan.", MsgBoxStyle.Information)
            txtPelanggan.Focus()
            Exit Sub
        End If
        ' Set only after both member checks pass, so a credit sale never starts without a valid
        ' member code.
        bPOSHutang = True
        commandBayar()
    End Sub

    Private Sub repDel_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDel.ButtonClick
        ' Removal is allowed only in INPUT status, compared case-insensitively.
        If lblStatus.Text.ToUpper = "INPUT" Then
            If MsgBox("Apakah anda yakin ingin menghapus barang " & GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then
                sSQL = "DELETE FROM TPOSB WHERE ID='" & SqlEscape(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "ID").ToString) & "'"
                ExecuteSQL(sSQL)

                ' The row values are still read from the focused row after the DELETE, so cost and
                ' stock recalculation must run before RefreshGrid reloads the grid.
                ProsesHPP_T2Edit(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"), GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString, GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString)
                ExecuteSQL("CALL sp_HitungStock('" & SqlEscape(sToko) & "','" & SqlEscape(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString) & "','" & SqlEscape(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString) & "')")

                ' Refresh last, once the row is deleted and stock is recalculated.
                RefreshGrid(LabelControl6.Text)
            End If
        End If
    End Sub


    Private Sub SimpleButton6_Click(sender As Object, e As EventArgs) Handles SimpleButton6.Click
        ' An enabled add button means adding is not active, so code entry is ignored.
        If cmdTambah.Enabled = True Then Exit Sub
        frmPOSInputKodeBarang.ShowDialog()
    End Sub

    Private Sub SimpleButton7_Click(sender As Object, e As EventArgs) Handles SimpleButton7.Click
        If cmdTambah.Enabled = True Then Exit Sub
        Call PromptImei()
    End Sub
End Class
