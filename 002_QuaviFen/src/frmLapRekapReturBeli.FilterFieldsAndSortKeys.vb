' Supplies the filter-entry behaviour of the purchase-return recap form: lookup prompts,
' code-to-name labels and keyboard navigation between the filter fields. Each lookup calls
' ShowPrompt with a query, captions, sort terms and column widths; on True it copies one column of
' the chosen row from the shared sValues array into the field, and the indices used follow the
' SELECT's column order. Filling a code field fires its EditValueChanged handler, which looks up
' the matching NAMA through GetFieldValue. Enter walks a fixed focus chain from supplier through
' dates, PN, item group, item, warehouse, optional branch and the check boxes to SimpleButton1.
' bAdaToko decides whether the branch field and the invoice branch filter take part.
Imports BELREVEX.ModulGlobal
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient
Imports BELREVEX.EXPORT_EXCEL
Imports BELREVEX.FUNGSI_BELREVEX

Partial Public Class frmLapRekapReturBeli
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Escapes a value for use inside a single-quoted MySQL literal by doubling backslashes and
    ''' single quotes, so O'Neil becomes O''Neil and a\b becomes a\\b. Nothing becomes an empty
    ''' string, so callers can pass unset globals or empty controls without a null check. Every
    ''' value this form splices into SQL goes through here.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Selecting a supplier writes sValues(1), the KODE column, not the displayed NAMA. That
    ''' triggers txtSupp_d_EditValueChanged, which resolves the name back. In every call in this
    ''' form, the fifth ShowPrompt argument is True exactly when the query text already contains a
    ''' WHERE clause, so keep the two in step if a query changes.
    ''' </summary>
    Private Sub txtSupp_d_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_d.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", _
                      New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, _
                      New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtSupp_d.Text = sValues(1)
    End Sub

    ''' <summary>
    ''' F1 opens the same prompt as the button with identical arguments, so both copies must change
    ''' together. Enter moves to the upper supplier bound without validating the code.
    ''' </summary>
    Private Sub txtSupp_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupp_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSupp_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", _
                       New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, _
                       New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtSupp_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Upper bound of the supplier range; same prompt and KODE column as the lower bound.
    ''' </summary>
    Private Sub txtSupp_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_s.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", _
                      New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, _
                      New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtSupp_s.Text = sValues(1)
    End Sub

    ''' <summary>
    ''' Enter continues the chain to the first invoice field.
    ''' </summary>
    Private Sub txtSupp_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupp_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", _
                       New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, _
                       New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtSupp_s.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' The branch filter is appended only when bAdaToko is set, and the fifth argument follows it
    ''' so it is True only when the WHERE exists. IIf evaluates both branches, so SqlText(sToko)
    ''' runs even without branches; its Nothing check keeps that from failing. The sort terms list
    ''' newest dates first, then invoice number descending. sValues(0) is NO_FAKTUR, the first
    ''' selected column.
    ''' </summary>
    Private Sub txtFaktur_d_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TRETURBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & SqlText(sToko) & "' "), _
                      "TRETURBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, _
                      IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtFaktur_d.Text = sValues(0)
    End Sub

    ''' <summary>
    ''' F1 repeats the invoice prompt exactly; Enter moves to the upper invoice bound.
    ''' </summary>
    Private Sub txtFaktur_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TRETURBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & SqlText(sToko) & "' "), _
                      "TRETURBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, _
                      IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Upper invoice bound, filled from the same first column, NO_FAKTUR.
    ''' </summary>
    Private Sub txtFaktur_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TRETURBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & SqlText(sToko) & "' "), _
                      "TRETURBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, _
                      IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtFaktur_s.Text = sValues(0)
    End Sub

    ''' <summary>
    ''' Enter leaves the invoice range for the start date.
    ''' </summary>
    Private Sub txtFaktur_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TRETURBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & SqlText(sToko) & "' "), _
                      "TRETURBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, _
                      IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' The dates have no prompt; Enter only advances from start date to end date.
    ''' </summary>
    Private Sub dtTgl_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then dtTgl_s.Focus()
    End Sub

    ''' <summary>
    ''' From the end date, the chain jumps to the lower PN bound.
    ''' </summary>
    Private Sub dtTgl_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then txtPN_d.Focus()
    End Sub

    ''' <summary>
    ''' Rows whose TIPE is '1' are excluded; IFNULL maps a NULL TIPE to '0', so warehouses with no
    ''' type still appear. The code, the first column, is copied back.
    ''' </summary>
    Private Sub txtGD_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", _
                      New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Integer() {100, 230}, _
                      New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtGD.Text = sValues(0)
    End Sub

    ''' <summary>
    ''' Enter skips the branch field when bAdaToko is False and goes straight to the check boxes.
    ''' </summary>
    Private Sub txtGD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko = False Then
                CheckEdit0.Focus()
            Else
                txtToko.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", _
                       New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Integer() {100, 230}, _
                       New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtGD.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Runs on every change to the warehouse code, including changes made by the prompt, so the
    ''' name label always reflects the current text; the code is escaped before being placed in the
    ''' condition.
    ''' </summary>
    Private Sub txtGD_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGD.EditValueChanged
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & SqlText(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Branch prompt; like the supplier prompt it shows NAMA first and stores KODE from sValues(1).
    ''' </summary>
    Private Sub txtToko_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                      New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, _
                      New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtToko.Text = sValues(1)
    End Sub

    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                                        New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, _
                                        New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtToko.Text = sValues(1)
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter on an empty branch field opens the prompt instead of moving on. After a pick,
            ' focus stays here, and a second Enter moves to CheckEdit0.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                                        New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, _
                                        New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtToko.Text = sValues(1)
            Else
                CheckEdit0.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' CheckEdit0 to CheckEdit6 are visited one after another on Enter, without any skipping.
    ''' </summary>
    Private Sub CheckEdit0_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit0.KeyDown
        If e.KeyCode = Keys.Enter Then CheckEdit1.Focus()
    End Sub

    Private Sub CheckEdit1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit1.KeyDown
        If e.KeyCode = Keys.Enter Then CheckEdit2.Focus()
    End Sub

    Private Sub CheckEdit2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit2.KeyDown
        If e.KeyCode = Keys.Enter Then CheckEdit3.Focus()
    End Sub

    Private Sub CheckEdit3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit3.KeyDown
        If e.KeyCode = Keys.Enter Then CheckEdit4.Focus()
    End Sub

    Private Sub CheckEdit4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit4.KeyDown
        If e.KeyCode = Keys.Enter Then CheckEdit5.Focus()
    End Sub

    Private Sub CheckEdit5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit5.KeyDown
        If e.KeyCode = Keys.Enter Then CheckEdit6.Focus()
    End Sub

    ''' <summary>
    ''' From CheckEdit6 onward, box k (6 to 12) skips box k+1 when box k-6 is checked, pairing
    ''' CheckEdit0-6 with CheckEdit7-13. Example: with CheckEdit0 checked, Enter on CheckEdit6 goes
    ''' to CheckEdit8. Each test runs only in the handler of the focused box, so skips do not chain:
    ''' with CheckEdit0 and CheckEdit1 both checked, focus still lands on CheckEdit8.
    ''' </summary>
    Private Sub CheckEdit6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit6.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit0.Checked = True Then CheckEdit8.Focus() _
            Else CheckEdit7.Focus()
        End If
    End Sub

    Private Sub CheckEdit7_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit7.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit1.Checked = True Then CheckEdit9.Focus() _
            Else CheckEdit8.Focus()
        End If
    End Sub

    Private Sub CheckEdit8_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit8.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit2.Checked = True Then CheckEdit10.Focus() _
            Else CheckEdit9.Focus()
        End If
    End Sub

    Private Sub CheckEdit9_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit9.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit3.Checked = True Then CheckEdit11.Focus() _
            Else CheckEdit10.Focus()
        End If
    End Sub

    Private Sub CheckEdit10_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit10.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit4.Checked = True Then CheckEdit12.Focus() _
            Else CheckEdit11.Focus()
        End If
    End Sub

    Private Sub CheckEdit11_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit11.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit5.Checked = True Then CheckEdit13.Focus() _
            Else CheckEdit12.Focus()
        End If
    End Sub

    Private Sub CheckEdit12_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit12.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The last pair: when CheckEdit6 is checked, CheckEdit13 is skipped and the report
            ' button is clicked directly.
            If CheckEdit6.Checked = True Then SimpleButton1.PerformClick() _
            Else CheckEdit13.Focus()
        End If
    End Sub

    Private Sub CheckEdit13_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit13.KeyDown
        ' PerformClick runs SimpleButton1's Click handling as if the user pressed it, ending the
        ' keyboard chain.
        If e.KeyCode = Keys.Enter Then SimpleButton1.PerformClick()
    End Sub

    ''' <summary>
    ''' Both supplier name labels refresh on each code change, whether typed or set by a prompt.
    ''' </summary>
    Private Sub txtSupp_s_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtSupp_s.EditValueChanged
        txtNamaSupp_s.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlText(txtSupp_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_d_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtSupp_d.EditValueChanged
        txtNamaSupp_d.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlText(txtSupp_d.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Branch name lookup against MCABANG, escaped like the other lookups.
    ''' </summary>
    Private Sub txtToko_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Also fires when the item prompt sets the group code, so picking an item refreshes the group
    ''' name too.
    ''' </summary>
    Private Sub txtKlpBarang_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKlpBarang_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        ' Stores KODE, the first column, even though the group name is shown as the third.
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", _
                      New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, _
                      New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtKlpBarang.Text = sValues(0)
    End Sub

    Private Sub txtKlpBarang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves on to the item code field.
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", _
                       New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, _
                       New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtBrg_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        ' One pick fills three fields from the same row: group code from KLP (index 2), item code
        ' from KODE (index 3), and the item name directly from NAMA (index 0), not through a
        ' lookup. Setting the group code here fires txtKlpBarang_EditValueChanged, so the group
        ' name follows the item.
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", _
                      New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, _
                      New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtBrg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves from the item code to the warehouse field.
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", _
                      New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, _
                      New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtPN_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        ' The PN prompt shows group and code only for context; only the PN value, index 0, is
        ' written back.
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                      New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, _
                      New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtPN_d.Text = sValues(0)
    End Sub

    Private Sub txtPN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                       New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, _
                       New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtPN_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                      New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, _
                      New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtPN_s.Text = sValues(0)
    End Sub

    ''' <summary>
    ''' Enter on the upper PN bound continues to the item group field.
    ''' </summary>
    Private Sub txtPN_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKlpBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                       New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, _
                       New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtPN_s.Text = sValues(0)
        End If
    End Sub

    Private Sub dtTgl_s_EditValueChanged(sender As Object, e As EventArgs) Handles dtTgl_s.EditValueChanged

    End Sub
End Class
