' Drives the filter inputs of this form: lookup prompts, Enter-key navigation and showing names
' for typed codes. Each lookup field opens the same ShowPrompt call from its edit button and from
' F1. When ShowPrompt returns True, the handler copies one or more entries of sValues into the
' form, picked by their position in the prompt's SELECT list. Enter moves focus along fixed
' chains: invoice pair, dates, item group, item, PN pair, warehouse, optional branch, then
' CheckEdit0 to CheckEdit26, ending in a click on SimpleButton1; a separate chain runs from the
' supplier pair to txtPelanggan_d. Code fields have EditValueChanged handlers that read NAMA from
' the matching master table, after escaping the code with SqlStr.
Imports DevExpress.XtraEditors.Controls
Partial Public Class frmLapRekapJualSupplier
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Prepares a value for use inside a single-quoted SQL literal by doubling every backslash and
    ''' every single quote. For example, O'K\1 becomes O''K\\1. The escaped text cannot close the
    ''' surrounding quotes early.
    ''' </summary>
    Private Function SqlStr(ByVal sValue As String) As String
        Return Replace(Replace(sValue, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' The invoice prompt lists NO_FAKTUR, REF, TGL, the customer NAMA and NETTO, and stores
    ''' sValues(0), the invoice number. When bAdaToko is True, a WHERE on A.TOKO = sToko limits the
    ''' list to that store; otherwise no WHERE is added. bAdaToko is also passed as the fifth
    ''' argument. The inner join leaves out invoices whose PELANGGAN has no MPELANGGAN row. The sort
    ''' keys put the newest TGL first, then the highest NO_FAKTUR.
    ''' </summary>
    Private Sub txtFaktur_d_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " &
                      IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TJUALA", {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, bAdaToko, {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, {True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the second invoice field. F1 repeats the button handler's prompt with
    ''' identical arguments, so any change to the query, headers or widths has to be made in both
    ''' places.
    ''' </summary>
    Private Sub txtFaktur_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " &
                          IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TJUALA", {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, bAdaToko, {"TGL DESC", "NO_FAKTUR DESC"},
                    {150, 100, 100, 200, 100}, {True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same invoice prompt and store filter as txtFaktur_d, but the chosen number goes into
    ''' txtFaktur_s.
    ''' </summary>
    Private Sub txtFaktur_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " &
                      IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TJUALA", {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, bAdaToko, {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, {True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter leaves the invoice pair for the first date field. F1 reopens the invoice prompt for
    ''' this field.
    ''' </summary>
    Private Sub txtFaktur_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " &
                          IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TJUALA", {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, bAdaToko, {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, {True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter on the first date moves to dtTgl_s; the date editors have no prompt, only navigation.
    ''' </summary>
    Private Sub dtTgl_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter on the second date hands focus to the item-group field, where the item filters begin.
    ''' </summary>
    Private Sub dtTgl_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKlpBarang.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Item-group prompt sorted by KODE; sValues(0) is that KODE. Setting Text fires
    ''' txtKlpBarang_EditValueChanged, which fills txtNamaKel.
    ''' </summary>
    Private Sub txtKlpBarang_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", {"Kode", "Inisial", "Kelompok Barang"}, False, {"KODE"}, {100, 100, 300}, {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter goes on to the item code. F1 repeats the group prompt from the button handler.
    ''' </summary>
    Private Sub txtKlpBarang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", {"Kode", "Inisial", "Kelompok Barang"}, False, {"KODE"}, {100, 100, 300}, {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The item prompt returns NAMA, PN, KLP and KODE in that order, so indexes 2, 3 and 0 give
    ''' group, code and name. Picking an item overwrites any group chosen earlier with that item's
    ''' KLP, which in turn refreshes txtNamaKel. The item name comes straight from the prompt row.
    ''' </summary>
    Private Sub txtBrg_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", {"Nama", "PN", "Kelompok", "Kode"}, False, {"NAMA"}, {230, 150, 100, 120}, {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to txtPN_d. F1 repeats the item prompt and the same three assignments, so a row
    ''' change in the SELECT must be reflected in the indexes here too.
    ''' </summary>
    Private Sub txtBrg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", {"Nama", "PN", "Kelompok", "Kode"}, False, {"NAMA"}, {230, 150, 100, 120}, {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' PN prompt over MBARANG sorted by PN. Only sValues(0), the PN, is copied; KLP and KODE are
    ''' listed for reference and are not written anywhere.
    ''' </summary>
    Private Sub txtPN_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPN_d.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the second PN field. F1 opens the same PN prompt.
    ''' </summary>
    Private Sub txtPN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPN_d.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Identical PN prompt, filling the second PN field.
    ''' </summary>
    Private Sub txtPN_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPN_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter leaves the PN pair for the warehouse code.
    ''' </summary>
    Private Sub txtPN_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPN_s.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The warehouse prompt leaves out rows whose TIPE is '1'. IFNULL turns a null TIPE into '0',
    ''' so warehouses with no TIPE stay in the list; a plain TIPE&lt;&gt;'1' would drop them,
    ''' because a comparison with null is not true. Unlike most prompts here, the fifth argument is
    ''' True.
    ''' </summary>
    Private Sub txtGD_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", {"Kode", "Daftar Gudang"}, True, {"KODE"}, {100, 230}, {True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtGD.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' The next stop depends on bAdaToko. When it is False, the branch field is skipped and focus
    ''' goes straight to CheckEdit0; when it is True, txtToko comes first.
    ''' </summary>
    Private Sub txtGD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko = False Then
                CheckEdit0.Focus()
            Else
                txtToko.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 path, same warehouse prompt as the button.
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", {"Kode", "Daftar Gudang"}, True, {"KODE"}, {100, 230}, {True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtGD.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the warehouse name for whatever code is now in txtGD, including codes written by the
    ''' prompt. The code is escaped with SqlStr before it is placed in KODE='...'. The result goes
    ''' through ToString before it is shown.
    ''' </summary>
    Private Sub txtGD_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGD.EditValueChanged
        txtNamaGD.Text = BELREVEX.CELLULAR.GetFieldValue("MGUDANG", "KODE='" & SqlStr(txtGD.Text) & "'", "NAMA", "").ToString()
    End Sub

    ''' <summary>
    ''' Branch prompt over MCABANG. The columns are NAMA, KODE and AL1, so sValues(1) is the code
    ''' that gets stored.
    ''' </summary>
    Private Sub txtToko_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' F1 always opens the branch prompt. On Enter, an empty field opens the prompt instead of
    ''' moving on, so Enter alone cannot leave txtToko blank. If that prompt is cancelled, focus
    ''' stays here. Once the field holds text, Enter moves to CheckEdit0.
    ''' </summary>
    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                CheckEdit0.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' From CheckEdit0 to CheckEdit7, Enter steps forward one box at a time; conditional skipping
    ''' starts at CheckEdit8.
    ''' </summary>
    Private Sub CheckEdit0_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit0.KeyDown
        If e.KeyCode = Keys.Enter Then
            CheckEdit1.Focus()
        End If
    End Sub

    Private Sub CheckEdit1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit1.KeyDown
        If e.KeyCode = Keys.Enter Then
            CheckEdit2.Focus()
        End If
    End Sub

    Private Sub CheckEdit2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit2.KeyDown
        If e.KeyCode = Keys.Enter Then
            CheckEdit3.Focus()
        End If
    End Sub

    Private Sub CheckEdit3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit3.KeyDown
        If e.KeyCode = Keys.Enter Then
            CheckEdit4.Focus()
        End If
    End Sub

    Private Sub CheckEdit4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit4.KeyDown
        If e.KeyCode = Keys.Enter Then
            CheckEdit5.Focus()
        End If
    End Sub

    Private Sub CheckEdit5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit5.KeyDown
        If e.KeyCode = Keys.Enter Then
            CheckEdit6.Focus()
        End If
    End Sub

    Private Sub CheckEdit6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit6.KeyDown
        If e.KeyCode = Keys.Enter Then
            CheckEdit7.Focus()
        End If
    End Sub

    Private Sub CheckEdit7_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit7.KeyDown
        If e.KeyCode = Keys.Enter Then
            CheckEdit8.Focus()
        End If
    End Sub

    ''' <summary>
    ''' From CheckEdit8 to CheckEdit25, Enter on box N goes to box N+2 when box N-8 is checked, and
    ''' to N+1 otherwise. Worked case for N=8: if CheckEdit0 is checked, focus jumps to CheckEdit10
    ''' and skips CheckEdit9; if not, it goes to CheckEdit9.
    ''' </summary>
    Private Sub CheckEdit8_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit8.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit0.Checked Then
                CheckEdit10.Focus()
            Else
                CheckEdit9.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' N=9: CheckEdit1 decides between CheckEdit11 (checked) and CheckEdit10.
    ''' </summary>
    Private Sub CheckEdit9_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit9.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit1.Checked Then
                CheckEdit11.Focus()
            Else
                CheckEdit10.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' N=10: CheckEdit2 decides between CheckEdit12 and CheckEdit11.
    ''' </summary>
    Private Sub CheckEdit10_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit10.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit2.Checked Then
                CheckEdit12.Focus()
            Else
                CheckEdit11.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit11_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit11.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit3.Checked Then
                CheckEdit13.Focus()
            Else
                CheckEdit12.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' N=12: CheckEdit4 decides between CheckEdit14 and CheckEdit13.
    ''' </summary>
    Private Sub CheckEdit12_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit12.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit4.Checked Then
                CheckEdit14.Focus()
            Else
                CheckEdit13.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit13_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit13.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit5.Checked Then
                CheckEdit15.Focus()
            Else
                CheckEdit14.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit14_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit14.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit6.Checked Then
                CheckEdit16.Focus()
            Else
                CheckEdit15.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit15_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit15.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit7.Checked Then
                CheckEdit17.Focus()
            Else
                CheckEdit16.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' N=16: the deciding box is CheckEdit8, which belongs to this skipping range itself. So boxes
    ''' from CheckEdit8 upward both take part in the walk and steer it further on; renumbering any
    ''' box shifts both roles.
    ''' </summary>
    Private Sub CheckEdit16_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit16.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit8.Checked Then
                CheckEdit18.Focus()
            Else
                CheckEdit17.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit17_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit17.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit9.Checked Then
                CheckEdit19.Focus()
            Else
                CheckEdit18.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' N=18: CheckEdit10 decides between CheckEdit20 and CheckEdit19.
    ''' </summary>
    Private Sub CheckEdit18_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit18.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit10.Checked Then
                CheckEdit20.Focus()
            Else
                CheckEdit19.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit19_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit19.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit11.Checked Then
                CheckEdit21.Focus()
            Else
                CheckEdit20.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit20_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit20.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit12.Checked Then
                CheckEdit22.Focus()
            Else
                CheckEdit21.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit21_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit21.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit13.Checked Then
                CheckEdit23.Focus()
            Else
                CheckEdit22.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit22_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit22.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit14.Checked Then
                CheckEdit24.Focus()
            Else
                CheckEdit23.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit23_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit23.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit15.Checked Then
                CheckEdit25.Focus()
            Else
                CheckEdit24.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit24_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit24.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit16.Checked Then
                CheckEdit26.Focus()
            Else
                CheckEdit25.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' N=25 breaks the N+2 pattern. With CheckEdit17 checked, CheckEdit26 is bypassed and
    ''' SimpleButton1 is clicked at once; otherwise focus moves to CheckEdit26.
    ''' </summary>
    Private Sub CheckEdit25_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit25.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit17.Checked Then
                SimpleButton1.PerformClick()
            Else
                CheckEdit26.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The last box of the chain. PerformClick raises SimpleButton1's Click event just as a mouse
    ''' click would, so Enter here runs whatever that button does.
    ''' </summary>
    Private Sub CheckEdit26_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit26.KeyDown
        If e.KeyCode = Keys.Enter Then
            SimpleButton1.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Shows the customer name for the first customer code. The same lookup pattern as the
    ''' warehouse: escaped code, KODE match, NAMA read back.
    ''' </summary>
    Private Sub txtPelanggan_d_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPelanggan_d.EditValueChanged
        txtNamaPelanggan_d.Text = BELREVEX.CELLULAR.GetFieldValue("MPELANGGAN", "KODE='" & SqlStr(txtPelanggan_d.Text) & "'", "NAMA", "").ToString()
    End Sub

    ''' <summary>
    ''' Same lookup for the second customer code, filling its own name box.
    ''' </summary>
    Private Sub txtPelanggan_s_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPelanggan_s.EditValueChanged
        txtNamaPelanggan_s.Text = BELREVEX.CELLULAR.GetFieldValue("MPELANGGAN", "KODE='" & SqlStr(txtPelanggan_s.Text) & "'", "NAMA", "").ToString()
    End Sub

    ''' <summary>
    ''' Salesman name lookup from MSALESMAN.
    ''' </summary>
    Private Sub txtSalesman_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSalesman.EditValueChanged
        txtNamaSalesman.Text = BELREVEX.CELLULAR.GetFieldValue("MSALESMAN", "KODE='" & SqlStr(txtSalesman.Text) & "'", "NAMA", "").ToString()
    End Sub

    ''' <summary>
    ''' Also runs when the item prompt writes KLP into txtKlpBarang, so the group name stays in step
    ''' with a picked item.
    ''' </summary>
    Private Sub txtKlpBarang_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = BELREVEX.CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "NAMA", "").ToString()
    End Sub

    ''' <summary>
    ''' Runs whenever txtToko changes, including when the branch prompt writes sValues(1).
    ''' </summary>
    Private Sub txtToko_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = BELREVEX.CELLULAR.GetFieldValue("MCABANG", "KODE='" & SqlStr(txtToko.Text) & "'", "NAMA", "").ToString()
    End Sub

    ''' <summary>
    ''' Supplier name for the first supplier code.
    ''' </summary>
    Private Sub txtSupp_d_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSupp_d.EditValueChanged
        txtNamaSupplier_d.Text = BELREVEX.CELLULAR.GetFieldValue("MSUPPLIER", "KODE='" & SqlStr(txtSupp_d.Text) & "'", "NAMA", "").ToString()
    End Sub

    ''' <summary>
    ''' Supplier prompt columns are NAMA, KODE and AL1, so index 1 is the code. Storing it fires the
    ''' lookup above, which fills txtNamaSupplier_d.
    ''' </summary>
    Private Sub txtSupp_d_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_d.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtSupp_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the second supplier field. F1 opens the same supplier prompt as the button.
    ''' </summary>
    Private Sub txtSupp_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupp_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSupp_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtSupp_d.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Supplier name for the second supplier code.
    ''' </summary>
    Private Sub txtSupp_s_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSupp_s.EditValueChanged
        txtNamaSupplier_s.Text = BELREVEX.CELLULAR.GetFieldValue("MSUPPLIER", "KODE='" & SqlStr(txtSupp_s.Text) & "'", "NAMA", "").ToString()
    End Sub

    ''' <summary>
    ''' Same supplier prompt, storing into txtSupp_s.
    ''' </summary>
    Private Sub txtSupp_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_s.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtSupp_s.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter leaves the supplier pair for the first customer field. F1 reopens the supplier prompt
    ''' for this field.
    ''' </summary>
    Private Sub txtSupp_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupp_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPelanggan_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtSupp_s.Text = sValues(1)
            End If
        End If
    End Sub

End Class
