' Gathers filter values for a report through keyboard-driven editors. Enter moves focus along a
' fixed chain of code fields and check boxes, and the chain ends by clicking SimpleButton1. F1 or
' an editor's button opens a ShowPrompt lookup, and the chosen row is read back from the shared
' sValues array by its column position in the prompt's SELECT list. Writing a code into an editor
' fires its EditValueChanged handler, which fetches the matching NAMA through GetFieldValue into a
' companion text box. That way both typed and picked codes get their names shown.
Imports DevExpress.XtraBars.Helpers
Imports DevExpress.XtraEditors.Controls
Imports BELREVEX.MODULES
Imports BELREVEX.CELLULAR
Partial Public Class frmLapRekapReturJual
    Inherits DevExpress.XtraEditors.XtraForm

#Region "FORM EVENTS"

    ''' <summary>
    ''' F1 always opens the branch lookup over MCABANG and writes the chosen row's KODE into
    ''' txtToko, which is index 1 in the SELECT list NAMA,KODE,AL1. That assignment then fires
    ''' txtToko_EditValueChanged, which fills txtNamaToko.
    ''' </summary>
    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If (e.KeyCode = Keys.F1) Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf (e.KeyCode = Keys.Enter) Then
            ' An empty branch code blocks the move to the check boxes: Enter opens the same lookup
            ' instead. Exit Sub leaves focus on txtToko whether or not a row was picked, so a
            ' second Enter is needed to move on to CheckEdit0.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
                Exit Sub
            End If
            CheckEdit0.Focus()
        End If
    End Sub

    ''' <summary>
    ''' CheckEdit0 through CheckEdit6 just pass focus one step along on Enter; the branching starts
    ''' at CheckEdit7.
    ''' </summary>
    Private Sub CheckEdit0_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit0.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            CheckEdit1.Focus()
        End If
    End Sub

    Private Sub CheckEdit1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit1.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            CheckEdit2.Focus()
        End If
    End Sub

    Private Sub CheckEdit2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit2.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            CheckEdit3.Focus()
        End If
    End Sub

    Private Sub CheckEdit3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit3.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            CheckEdit4.Focus()
        End If
    End Sub

    Private Sub CheckEdit4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit4.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            CheckEdit5.Focus()
        End If
    End Sub

    Private Sub CheckEdit5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit5.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            CheckEdit6.Focus()
        End If
    End Sub

    Private Sub CheckEdit6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit6.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            CheckEdit7.Focus()
        End If
    End Sub

    ''' <summary>
    ''' From CheckEdit7 to CheckEdit13, each box tests the box seven places before it and, if that
    ''' one is checked, skips its own successor. Example: with CheckEdit0 checked, Enter on
    ''' CheckEdit7 lands on CheckEdit9, and CheckEdit8 is never visited.
    ''' </summary>
    Private Sub CheckEdit7_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit7.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            If CheckEdit0.Checked Then
                CheckEdit9.Focus()
                Exit Sub
            End If
            CheckEdit8.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same rule with offset seven: when CheckEdit1 is checked, Enter sends focus from CheckEdit8
    ''' straight to CheckEdit10.
    ''' </summary>
    Private Sub CheckEdit8_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit8.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            If CheckEdit1.Checked Then
                CheckEdit10.Focus()
                Exit Sub
            End If
            CheckEdit9.Focus()
        End If
    End Sub

    Private Sub CheckEdit9_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit9.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            If CheckEdit2.Checked Then
                CheckEdit11.Focus()
                Exit Sub
            End If
            CheckEdit10.Focus()
        End If
    End Sub

    Private Sub CheckEdit10_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit10.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            If CheckEdit3.Checked Then
                CheckEdit12.Focus()
                Exit Sub
            End If
            CheckEdit11.Focus()
        End If
    End Sub

    Private Sub CheckEdit11_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit11.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            If CheckEdit4.Checked Then
                CheckEdit13.Focus()
                Exit Sub
            End If
            CheckEdit12.Focus()
        End If
    End Sub

    Private Sub CheckEdit12_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit12.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            If CheckEdit5.Checked Then
                CheckEdit14.Focus()
                Exit Sub
            End If
            CheckEdit13.Focus()
        End If
    End Sub

    Private Sub CheckEdit13_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit13.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            If CheckEdit6.Checked Then
                CheckEdit15.Focus()
                Exit Sub
            End If
            CheckEdit14.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Here the box to skip is the last one, so a checked CheckEdit7 clicks SimpleButton1 at once
    ''' instead of visiting CheckEdit15.
    ''' </summary>
    Private Sub CheckEdit14_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit14.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            If CheckEdit7.Checked Then
                SimpleButton1.PerformClick()
                Exit Sub
            End If
            CheckEdit15.Focus()
        End If
    End Sub

    ''' <summary>
    ''' End of the chain: Enter on the last box always clicks SimpleButton1, so the whole form can
    ''' be filled in and run from the keyboard.
    ''' </summary>
    Private Sub CheckEdit15_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit15.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            SimpleButton1.PerformClick()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Each code editor mirrors its name. Single quotes in the typed code are doubled before it
    ''' goes into the KODE='...' condition, so an apostrophe stays inside the SQL string literal.
    ''' The lookup runs again whenever the edit value changes, including assignments made by the
    ''' prompt handlers.
    ''' </summary>
    Private Sub txtPelanggan_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_d.EditValueChanged
        txtNamaPelanggan_d.Text = GetFieldValue("MPELANGGAN", "KODE='" & Replace(txtPelanggan_d.Text, "'", "''") & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtPelanggan_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_s.EditValueChanged
        txtNamaPelanggan_s.Text = GetFieldValue("MPELANGGAN", "KODE='" & Replace(txtPelanggan_s.Text, "'", "''") & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSalesman_EditValueChanged(sender As Object, e As EventArgs) Handles txtSalesman.EditValueChanged
        txtNamaSalesman.Text = GetFieldValue("MSALESMAN", "KODE='" & Replace(txtSalesman.Text, "'", "''") & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Also fires when the F1 and Enter prompts in txtToko_KeyDown write a code, so txtNamaToko
    ''' follows both typed and picked branch codes.
    ''' </summary>
    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & Replace(txtToko.Text, "'", "''") & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Kept current both by typing and by the product prompts, which overwrite txtKlpBarang with
    ''' the product's KLP column.
    ''' </summary>
    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & Replace(txtKlpBarang.Text, "'", "''") & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' The group lookup selects KODE first, so sValues(0) is the group code, which the
    ''' EditValueChanged handler then resolves to a name.
    ''' </summary>
    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKlpBarang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKlpBarang.KeyDown
        ' Enter moves on to the product code, and F1 reopens the same group lookup as the editor
        ' button.
        If (e.KeyCode = Keys.Enter) Then
            txtKodeBarang.Focus()
        ElseIf (e.KeyCode = Keys.F1) Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picking a product fills three editors from one row of NAMA,PN,KLP,KODE. Index 2 (KLP)
    ''' replaces the group, index 3 (KODE) sets the product code and index 0 (NAMA) sets the
    ''' displayed name. A product choice therefore overrides any group picked earlier.
    ''' </summary>
    Private Sub txtBrg_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtBrg_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKodeBarang.KeyDown
        ' Enter passes focus to txtGD. F1 repeats the product lookup of the editor button with the
        ' same column mapping, so the group is overwritten here as well.
        If (e.KeyCode = Keys.Enter) Then
            txtGD.Focus()
        ElseIf (e.KeyCode = Keys.F1) Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only the PN column (index 0) is taken from the chosen row. KLP and KODE are shown in the
    ''' list but not copied, so the group and product filters stay as they were.
    ''' </summary>
    Private Sub txtPN_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPN_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_d.KeyDown
        ' The Enter chain for the item filters runs txtPN_d, txtPN_s, txtKlpBarang, txtKodeBarang,
        ' then txtGD.
        If e.KeyCode = Keys.Enter Then
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPN_d.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same PN lookup as for txtPN_d, but it writes to txtPN_s instead.
    ''' </summary>
    Private Sub txtPN_s_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPN_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_s.KeyDown
        ' Enter leads from the second PN field into the group field, continuing the chain; F1
        ' offers the same PN lookup as the button.
        If e.KeyCode = Keys.Enter Then
            txtKlpBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPN_s.Text = sValues(0)
            End If
        End If
    End Sub

End Class
