' Filter fields on a report form: lookup pickers, Enter-key focus order and code-to-name labels.
' Each code field opens ShowPrompt from its button or from F1. When ShowPrompt returns True,
' chosen columns are read from the shared sValues array by their position in the SELECT. Enter
' moves focus along a fixed chain: invoice pair, date pair, item group, item code, PN pair,
' warehouse, the branch field when bAdaToko is set, then CheckEdit0 to CheckEdit26, and finally
' SimpleButton1 is clicked. EditValueChanged handlers look up each typed code's NAMA with
' GetFieldValue and show it in a label beside the field.
Imports BELREVEX.CELLULAR

Partial Public Class frmLapRekapJual
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Invoice picker for the lower bound of the invoice range. The list is sorted newest date
    ''' first, then by invoice number descending, and column 0 (NO_FAKTUR) becomes the field text.
    ''' </summary>
    Private Sub txtFaktur_d_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' The WHERE clause is added only when bAdaToko is true, limiting invoices to branch sToko.
        ' sToko has backslashes doubled and single quotes doubled, so A'B\C is embedded as
        ' 'A''B\\C'. The fifth argument, IIf(bAdaToko = False, False, True), evaluates to bAdaToko
        ' itself. If the prompt returns False, the field is left as it was.
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & Replace(Replace(sToko, "\", "\\"), "'", "''") & "' "), "TJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True), {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtFaktur_d.Text = sValues(0)
    End Sub

    ''' <summary>
    ''' Enter passes focus to the upper invoice field. F1 opens the same picker as the button, so
    ''' mouse and keyboard users get the same list.
    ''' </summary>
    Private Sub txtFaktur_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & Replace(Replace(sToko, "\", "\\"), "'", "''") & "' "), "TJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True), {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Same invoice picker as the lower bound, but the result goes to txtFaktur_s. The two queries
    ''' are copies, so a change to one must be made to the other.
    ''' </summary>
    Private Sub txtFaktur_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & Replace(Replace(sToko, "\", "\\"), "'", "''") & "' "), "TJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True), {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtFaktur_s.Text = sValues(0)
    End Sub

    ''' <summary>
    ''' Enter continues the chain to the first date field. F1 repeats the button's picker.
    ''' </summary>
    Private Sub txtFaktur_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & Replace(Replace(sToko, "\", "\\"), "'", "''") & "' "), "TJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True), {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Date fields take no picker, so only Enter is handled, moving from the first date to the
    ''' second.
    ''' </summary>
    Private Sub dtTgl_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter leaves the date pair for the item-group field.
    ''' </summary>
    Private Sub dtTgl_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKlpBarang.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Item-group picker, sorted by KODE; column 0 (KODE) is written back. Writing the text also
    ''' fires txtKlpBarang_EditValueChanged, which refreshes txtNamaKel.
    ''' </summary>
    Private Sub txtKlpBarang_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, {"KODE"}, {100, 100, 300}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtKlpBarang.Text = sValues(0)
    End Sub

    ''' <summary>
    ''' Enter moves to the item-code field. F1 gives the same picker as the button.
    ''' </summary>
    Private Sub txtKlpBarang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, {"KODE"}, {100, 100, 300}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Item picker, sorted by NAMA. The query's column order is NAMA, PN, KLP, KODE, so index 0 is
    ''' the name, 2 the group and 3 the code.
    ''' </summary>
    Private Sub txtBrg_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, {"NAMA"}, {230, 150, 100, 120}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' Writing the group first fires its EditValueChanged lookup, so the group name label
            ' matches the picked item before its code and name are shown.
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            ' The name comes straight from the picked row. Only this picker and its F1 twin set
            ' txtNamaBarang here.
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter goes on to the lower PN field. F1 fills the same three fields in the same order as the
    ''' button handler.
    ''' </summary>
    Private Sub txtBrg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, {"NAMA"}, {230, 150, 100, 120}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub


    ''' <summary>
    ''' PN picker for the lower bound, sorted by PN. Column 0 (PN) is the only value copied; KLP and
    ''' KODE are shown only as context.
    ''' </summary>
    Private Sub txtPN_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtPN_d.Text = sValues(0)
    End Sub

    ''' <summary>
    ''' Enter moves to the upper PN field. F1 gives the same picker.
    ''' </summary>
    Private Sub txtPN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtPN_d.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Upper PN bound uses the identical query. Nothing here checks that txtPN_d is not greater
    ''' than txtPN_s.
    ''' </summary>
    Private Sub txtPN_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtPN_s.Text = sValues(0)
    End Sub

    ''' <summary>
    ''' Enter leaves the PN pair for the warehouse field.
    ''' </summary>
    Private Sub txtPN_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtPN_s.Text = sValues(0)
        End If
    End Sub


    ''' <summary>
    ''' The filter IFNULL(TIPE,'0')&lt;&gt;'1' treats a NULL TIPE as '0'. Warehouses with no TIPE
    ''' are listed, and only those whose TIPE is '1' are left out. Unlike most pickers here, the
    ''' fifth argument is True.
    ''' </summary>
    Private Sub txtGD_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True, {"KODE"}, {100, 230}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtGD.Text = sValues(0)
    End Sub

    ''' <summary>
    ''' Where Enter goes from the warehouse field depends on bAdaToko: with no branch field in play,
    ''' focus jumps straight to the first check box.
    ''' </summary>
    Private Sub txtGD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko = False Then
                CheckEdit0.Focus()
            Else
                txtToko.Focus()

            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 opens the same filtered warehouse list as the button.
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True, {"KODE"}, {100, 230}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtGD.Text = sValues(0)
        End If
    End Sub


    ''' <summary>
    ''' Runs on every change of the warehouse code, so a code typed one character at a time does one
    ''' lookup per change. The code is escaped the same way as sToko before it goes into the
    ''' KODE='...' condition, and "" is passed as the fourth argument.
    ''' </summary>
    Private Sub txtGD_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGD.EditValueChanged
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & Replace(Replace(txtGD.Text, "\", "\\"), "'", "''") & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Branch picker sorted by NAMA. Because NAMA is the first column, the code is taken from index
    ''' 1 (KODE), not index 0.
    ''' </summary>
    Private Sub txtToko_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtToko.Text = sValues(1)
    End Sub

    ''' <summary>
    ''' F1 always opens the branch picker. Enter opens it only while the field is empty, so focus
    ''' cannot leave this field by Enter until a branch code is present.
    ''' </summary>
    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtToko.Text = sValues(1)
        ElseIf e.KeyCode = Keys.Enter Then
            ' With an empty field, Enter shows the picker and focus stays here. If the picker is
            ' dismissed, the field stays empty and the next Enter shows it again. Once text is
            ' present, Enter moves to CheckEdit0.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtToko.Text = sValues(1)
            Else
                CheckEdit0.Focus()
            End If

        End If

    End Sub
    ''' <summary>
    ''' CheckEdit0 to CheckEdit7 always pass focus to the next box on Enter. The first conditional
    ''' step is in CheckEdit8.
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
    ''' From here to CheckEdit25, Enter on box n moves to n+2 when box n-8 is checked, and to n+1
    ''' otherwise. Checking box k (k from 0 to 17) therefore hides box k+9 from the Enter path.
    ''' Example: CheckEdit0 checked makes CheckEdit8 jump to CheckEdit10, skipping CheckEdit9.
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
    ''' Skips CheckEdit10 when CheckEdit1 is checked. The test runs only when Enter is pressed here.
    ''' If CheckEdit0 and CheckEdit1 are both checked, CheckEdit8 jumps past this box, so
    ''' CheckEdit10 still receives focus.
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
    ''' Pairs CheckEdit2 with CheckEdit11: if box 2 is checked, Enter goes from 10 straight to 12.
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

    ''' <summary>
    ''' Pairs CheckEdit3 with CheckEdit12: box 3 checked sends focus from 11 to 13.
    ''' </summary>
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
    ''' Pairs CheckEdit4 with CheckEdit13: box 4 checked sends focus from 12 to 14.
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
    ''' <summary>
    ''' Pairs CheckEdit5 with CheckEdit14: box 5 checked sends focus from 13 to 15.
    ''' </summary>
    Private Sub CheckEdit13_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit13.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit5.Checked Then
                CheckEdit15.Focus()

            Else
                CheckEdit14.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Pairs CheckEdit6 with CheckEdit15: box 6 checked sends focus from 14 to 16.
    ''' </summary>
    Private Sub CheckEdit14_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit14.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit6.Checked Then
                CheckEdit16.Focus()

            Else
                CheckEdit15.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Pairs CheckEdit7 with CheckEdit16: box 7 checked sends focus from 15 to 17.
    ''' </summary>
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
    ''' Pairs CheckEdit8 with CheckEdit17. Box 8 is itself a link in the chain and also decides this
    ''' later skip.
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

    ''' <summary>
    ''' Pairs CheckEdit9 with CheckEdit18: box 9 checked sends focus from 17 to 19.
    ''' </summary>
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
    ''' Pairs CheckEdit10 with CheckEdit19: box 10 checked sends focus from 18 to 20.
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
    ''' <summary>
    ''' Pairs CheckEdit11 with CheckEdit20: box 11 checked sends focus from 19 to 21.
    ''' </summary>
    Private Sub CheckEdit19_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit19.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit11.Checked Then
                CheckEdit21.Focus()

            Else
                CheckEdit20.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Pairs CheckEdit12 with CheckEdit21: box 12 checked sends focus from 20 to 22.
    ''' </summary>
    Private Sub CheckEdit20_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit20.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit12.Checked Then
                CheckEdit22.Focus()

            Else
                CheckEdit21.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Pairs CheckEdit13 with CheckEdit22: box 13 checked sends focus from 21 to 23.
    ''' </summary>
    Private Sub CheckEdit21_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit21.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit13.Checked Then
                CheckEdit23.Focus()

            Else
                CheckEdit22.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Pairs CheckEdit14 with CheckEdit23: box 14 checked sends focus from 22 to 24.
    ''' </summary>
    Private Sub CheckEdit22_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit22.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit14.Checked Then
                CheckEdit24.Focus()

            Else
                CheckEdit23.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Pairs CheckEdit15 with CheckEdit24: box 15 checked sends focus from 23 to 25.
    ''' </summary>
    Private Sub CheckEdit23_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit23.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit15.Checked Then
                CheckEdit25.Focus()

            Else
                CheckEdit24.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Pairs CheckEdit16 with CheckEdit25: box 16 checked sends focus from 24 to 26.
    ''' </summary>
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
    ''' Last conditional step. With CheckEdit17 checked, CheckEdit26 is skipped and there is no box
    ''' left to move to, so the button is clicked directly.
    ''' </summary>
    Private Sub CheckEdit25_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit25.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit17.Checked Then
                ' PerformClick runs SimpleButton1's Click handlers just as a mouse click would, so
                ' the keyboard path ends by triggering the form's action.
                SimpleButton1.PerformClick()

            Else
                CheckEdit26.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' End of the Enter chain. Enter on the final box always clicks SimpleButton1.
    ''' </summary>
    Private Sub CheckEdit26_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit26.KeyDown
        If e.KeyCode = Keys.Enter Then

            SimpleButton1.PerformClick()

        End If
    End Sub
    ''' <summary>
    ''' Name lookup for the lower customer code, escaped like the other codes. It runs on every
    ''' change, whether typed or set by code.
    ''' </summary>
    Private Sub txtPelanggan_d_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPelanggan_d.EditValueChanged
        txtNamaPelanggan_d.Text = GetFieldValue("MPELANGGAN", "KODE='" & Replace(Replace(txtPelanggan_d.Text, "\", "\\"), "'", "''") & "'", "NAMA", "").ToString
    End Sub
    ''' <summary>
    ''' Same lookup for the upper customer code, feeding its own label.
    ''' </summary>
    Private Sub txtPelanggan_s_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPelanggan_s.EditValueChanged
        txtNamaPelanggan_s.Text = GetFieldValue("MPELANGGAN", "KODE='" & Replace(Replace(txtPelanggan_s.Text, "\", "\\"), "'", "''") & "'", "NAMA", "").ToString
    End Sub
    ''' <summary>
    ''' Salesman code to name, read from MSALESMAN with the same escaping and the same "" argument.
    ''' </summary>
    Private Sub txtSalesman_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSalesman.EditValueChanged
        txtNamaSalesman.Text = GetFieldValue("MSALESMAN", "KODE='" & Replace(Replace(txtSalesman.Text, "\", "\\"), "'", "''") & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Also fires when the item picker writes the group code, so txtNamaKel follows both a typed
    ''' group and a picked item.
    ''' </summary>
    Private Sub txtKlpBarang_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & Replace(Replace(txtKlpBarang.Text, "\", "\\"), "'", "''") & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Branch name lookup. It runs for codes set by either branch picker path and for typed codes,
    ''' so txtNamaToko follows whatever code the field ends up holding.
    ''' </summary>
    Private Sub txtToko_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & Replace(Replace(txtToko.Text, "\", "\\"), "'", "''") & "'", "NAMA", "").ToString
    End Sub

End Class
