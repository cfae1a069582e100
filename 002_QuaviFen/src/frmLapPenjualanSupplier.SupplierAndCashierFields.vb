' Fills the lookup fields of a supplier sales report form. Each code box (branch, customer range,
' salesman, item group, item, cashier, supplier range) looks up its name in the matching master
' table whenever its text changes, and shows that name in a label box. F1, the edit button, or
' Enter on an empty branch box opens a ShowPrompt picker. Choosing a row copies sValues(1) into
' the code box, which starts that box's name lookup. Enter also moves focus from supplier-from to
' supplier-to and then to customer-from. Every typed code passes through SqlText before it is
' joined into a filter string.
Imports BELREVEX.CELLULAR

Partial Public Class frmLapPenjualanSupplier
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Prepares a value for a single-quoted SQL literal by doubling backslashes and single quotes,
    ''' so O'Neil becomes O''Neil and a\b becomes a\\b. Nothing becomes "", so an empty or missing
    ''' code gives a filter like KODE=''.
    ''' </summary>
    Private Shared Function SqlText(value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1 always opens the branch picker. Its SELECT lists NAMA then KODE, so sValues(1) is
            ' taken as the branch code.
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter opens the picker only when the branch box is empty, so the user can pick a
            ' branch without pressing F1.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                ' When a branch is already filled, Enter clicks SimpleButton1 instead of reopening
                ' the picker.
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    Private Sub cboKriteria_KeyDown(sender As Object, e As KeyEventArgs) Handles cboKriteria.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        End If
    End Sub

    Private Sub cboKriteria_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboKriteria.SelectedIndexChanged
        ' Index 0 labels the date range as a plain date. Any other index relabels the same date
        ' range as a due date.
        If cboKriteria.SelectedIndex = 0 Then
            LabelControl6.Text = "Tanggal :"
        Else
            LabelControl6.Text = "Jatuh Tempo :"
        End If
    End Sub

    Private Sub txtPelanggan_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_d.EditValueChanged
        ' This runs on every edit, so typing a code queries once per keystroke. A code with no
        ' match returns the "" default, which clears the name.
        txtNamaPelanggan_d.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan_d.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtPelanggan_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_s.EditValueChanged
        txtNamaPelanggan_s.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSalesman_EditValueChanged(sender As Object, e As EventArgs) Handles txtSalesman.EditValueChanged
        txtNamaSalesman.Text = GetFieldValue("MSALESMAN", "KODE='" & SqlText(txtSalesman.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        ' Also fires when the branch picker writes its code, so a chosen branch shows its name at
        ' once.
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKasir_EditValueChanged(sender As Object, e As EventArgs) Handles txtKasir.EditValueChanged
        ' Cashiers are matched on UID in MLOGIN, not on a KODE column like the other masters.
        txtNamaKasir.Text = GetFieldValue("MLOGIN", "UID='" & SqlText(txtKasir.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKasir_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKasir.ButtonClick
        If ShowPrompt("Prompt Kasir", "SELECT NAMA,UID,LVL FROM MLOGIN", "MLOGIN", {"Nama", "Kode", "Level"}, False, {"NAMA"}, {250, 250, 250}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKasir.Text = sValues(1)
        End If
    End Sub

    Private Sub txtKasir_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKasir.KeyDown
        ' Enter is ignored in the cashier box. Only F1 or the edit button opens the cashier
        ' picker.
        If e.KeyCode = Keys.Enter Then
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kasir", "SELECT NAMA,UID,LVL FROM MLOGIN", "MLOGIN", {"Nama", "Kode", "Level"}, False, {"NAMA"}, {250, 250, 250}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKasir.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub CheckEdit1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckEdit1.CheckedChanged
        ' The cashier box can be edited only while CheckEdit1 is ticked.
        txtKasir.Enabled = CheckEdit1.Checked
    End Sub

    Private Sub txtKodeBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKodeBarang.EditValueChanged
        ' The item name is keyed on both the item group and the item code. This lookup runs only
        ' when the item code changes, using whatever group code is in txtKlpBarang at that moment.
        txtNamaBarang.Text = CStr(GetFieldValue("MBARANG", "KLP='" & SqlText(txtKlpBarang.Text) & "' AND KODE='" & SqlText(txtKodeBarang.Text) & "'", "NAMA", ""))
    End Sub

    Private Sub txtSupp_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_d.EditValueChanged
        txtNamaSupplier_d.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlText(txtSupp_d.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_d.ButtonClick
        ' The supplier picker lists name, code and address, and sValues(1) carries the KODE column
        ' back into the box.
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtSupp_d.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves from supplier-from to supplier-to, so the range is filled in order.
            txtSupp_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSupp_d.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtSupp_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_s.EditValueChanged
        txtNamaSupplier_s.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlText(txtSupp_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_s.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtSupp_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on supplier-to moves on to customer-from, continuing the input order into the
            ' customer range.
            txtPelanggan_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSupp_s.Text = sValues(1)
            End If
        End If
    End Sub

End Class
