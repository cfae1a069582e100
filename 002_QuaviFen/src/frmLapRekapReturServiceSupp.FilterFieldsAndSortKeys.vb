' Drives the filter panel of the supplier service-return recap report. Each filter box can be
' filled from a lookup dialog, opened by its button or by F1, and pressing Enter moves focus along
' a fixed chain toward the run button. Lookups go through ShowPrompt; when it succeeds, the chosen
' row is read from sValues, whose positions follow the column order of the query passed in. Code
' boxes copy their description into a neighbouring name box on every edit by querying the master
' table, so a code filled from a prompt also refreshes its name. Several handlers rebuild the
' shared sSQL field before prompting, so its text belongs to whichever invoice lookup ran last.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports BELREVEX.CELLULAR
Partial Public Class frmLapRekapReturServiceSupp
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Element 1 of sValues lines up with KODE in the NAMA,KODE,AL1 column list, so the box
    ''' receives the supplier code, not the name. txtSupp_d_EditValueChanged then fills
    ''' txtNamaSupp_d.
    ''' </summary>
    Private Sub txtSupp_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_d.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtSupp_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter only moves focus; the typed code is not checked here. F1 repeats the button lookup
    ''' word for word, so any change to the query, headers or widths must be made in both places.
    ''' </summary>
    Private Sub txtSupp_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSupp_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSupp_d.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same supplier lookup as txtSupp_d, writing into the second box of the pair.
    ''' </summary>
    Private Sub txtSupp_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_s.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtSupp_s.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter carries the focus chain from the supplier pair into the invoice pair.
    ''' </summary>
    Private Sub txtSupp_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSupp_s.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtFaktur_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' The query is rebuilt each time the prompt opens, so the current bHideHPP value applies.
        ' When it is True the stored A.NETTO is returned; otherwise a constant 0 fills the NETTO
        ' column so the eight headers still line up. The LEFT JOIN keeps returns whose SUPP has no
        ' MSUPPLIER row and shows NAMA as ''. USER_EDIT falls back to USER_NAME when it is null.
        sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA," & IIf(bHideHPP, "A.NETTO", "0 AS NETTO") & ",A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TRETURBELI2A A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE "
        ' IIf(Not bAdaToko, False, True) reduces to the value of bAdaToko. Rows are ordered by
        ' BUKTI DESC. The last Boolean array marks the fifth column, Netto, as False and the
        ' others as True.
        If ShowPrompt("Prompt Retur Service Supplier", sSQL, "TRETURBELI2A", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto", "Cetak", "User", "User Edit"}, IIf(Not bAdaToko, False, True), {"BUKTI DESC"}, {150, 100, 100, 200, 100, 60, 150, 150}, {True, True, True, True, False, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.ReturPembelian2, "", "") Then
            ' Element 0 is BUKTI, the alias of NO_FAKTUR, so the box receives the invoice number.
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' The F1 path duplicates the click handler's query text, so both strings must change together.
    ''' </summary>
    Private Sub txtFaktur_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA," & IIf(bHideHPP, "A.NETTO", "0 AS NETTO") & ",A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TRETURBELI2A A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE "
            If ShowPrompt("Prompt Retur Service Supplier", sSQL, "TRETURBELI2A", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto", "Cetak", "User", "User Edit"}, IIf(Not bAdaToko, False, True), {"BUKTI DESC"}, {150, 100, 100, 200, 100, 60, 150, 150}, {True, True, True, True, False, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.ReturPembelian2, "", "") Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same invoice lookup as txtFaktur_d; sSQL is overwritten here as well.
    ''' </summary>
    Private Sub txtFaktur_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA," & IIf(bHideHPP, "A.NETTO", "0 AS NETTO") & ",A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TRETURBELI2A A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE "
        If ShowPrompt("Prompt Retur Service Supplier", sSQL, "TRETURBELI2A", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto", "Cetak", "User", "User Edit"}, IIf(Not bAdaToko, False, True), {"BUKTI DESC"}, {150, 100, 100, 200, 100, 60, 150, 150}, {True, True, True, True, False, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.ReturPembelian2, "", "") Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter hands focus from the invoice pair to the first date box.
    ''' </summary>
    Private Sub txtFaktur_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA," & IIf(bHideHPP, "A.NETTO", "0 AS NETTO") & ",A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TRETURBELI2A A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE "
            If ShowPrompt("Prompt Retur Service Supplier", sSQL, "TRETURBELI2A", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto", "Cetak", "User", "User Edit"}, IIf(Not bAdaToko, False, True), {"BUKTI DESC"}, {150, 100, 100, 200, 100, 60, 150, 150}, {True, True, True, True, False, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.ReturPembelian2, "", "") Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The date boxes only relay focus on Enter; their values are not checked in these handlers.
    ''' </summary>
    Private Sub dtTgl_d_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub

    ''' <summary>
    ''' After the date pair, Enter jumps to txtPN_d rather than to the item group box.
    ''' </summary>
    Private Sub dtTgl_s_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_d.Focus()
        End If
    End Sub

    Private Sub txtGD_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        ' IFNULL(TIPE,'0')<>'1' hides warehouses whose TIPE is '1' and keeps those with a NULL
        ' TIPE, because NULL becomes '0'. KODE is listed first here, so sValues(0) is the code.
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True, {"KODE"}, {100, 230}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtGD.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' When bAdaToko is False, Enter skips txtToko and goes straight to CheckEdit0; when it is
    ''' True, the branch box is visited first.
    ''' </summary>
    Private Sub txtGD_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Not bAdaToko Then
                CheckEdit0.Focus()
            Else
                txtToko.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True, {"KODE"}, {100, 230}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtGD.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtGD_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD.EditValueChanged
        ' Before the text goes inside the quoted SQL literal, backslashes are doubled and then
        ' single quotes are doubled. For example, A\B'C becomes A\\B''C, which fits the MySQL
        ' string rules implied by the IFNULL and DATE_FORMAT queries. This runs on each edit
        ' change, so every change costs one query.
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & Replace(Replace(txtGD.Text, "\", "\\"), "'", "''") & "'", "NAMA", "").ToString()
    End Sub

    ''' <summary>
    ''' Branch lookup; element 1 is KODE from NAMA,KODE,AL1.
    ''' </summary>
    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter cannot leave an empty branch box. It opens the lookup instead and focus stays
            ' put, so a code must be picked or typed before focus reaches CheckEdit0.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                CheckEdit0.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' CheckEdit0 to CheckEdit5 pass Enter strictly in order up to CheckEdit6; the skipping logic
    ''' starts there.
    ''' </summary>
    Private Sub CheckEdit0_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit0.KeyDown
        If e.KeyCode = Keys.Enter Then
            CheckEdit1.Focus()
        End If
    End Sub

    Private Sub CheckEdit1_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit1.KeyDown
        If e.KeyCode = Keys.Enter Then
            CheckEdit2.Focus()
        End If
    End Sub

    Private Sub CheckEdit2_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit2.KeyDown
        If e.KeyCode = Keys.Enter Then
            CheckEdit3.Focus()
        End If
    End Sub

    Private Sub CheckEdit3_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit3.KeyDown
        If e.KeyCode = Keys.Enter Then
            CheckEdit4.Focus()
        End If
    End Sub

    Private Sub CheckEdit4_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit4.KeyDown
        If e.KeyCode = Keys.Enter Then
            CheckEdit5.Focus()
        End If
    End Sub

    Private Sub CheckEdit5_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit5.KeyDown
        If e.KeyCode = Keys.Enter Then
            CheckEdit6.Focus()
        End If
    End Sub

    Private Sub CheckEdit6_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit6.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' From CheckEdit6 to CheckEdit12, the handler for box n tests box n−6. When that box
            ' is checked, focus jumps over box n+1, so each box k from 0 to 6 removes its partner
            ' k+7 from the chain. For example, with CheckEdit0 checked, Enter on CheckEdit6 lands
            ' on CheckEdit8 and skips CheckEdit7.
            If CheckEdit0.Checked Then
                CheckEdit8.Focus()
            Else
                CheckEdit7.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit7_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit7.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' CheckEdit1 pairs with CheckEdit8: when CheckEdit1 is checked, Enter goes from here
            ' to CheckEdit9.
            If CheckEdit1.Checked Then
                CheckEdit9.Focus()
            Else
                CheckEdit8.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit8_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit8.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' CheckEdit2 pairs with CheckEdit9: when CheckEdit2 is checked, Enter goes to
            ' CheckEdit10.
            If CheckEdit2.Checked Then
                CheckEdit10.Focus()
            Else
                CheckEdit9.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit9_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit9.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' CheckEdit3 pairs with CheckEdit10: when CheckEdit3 is checked, Enter goes to
            ' CheckEdit11.
            If CheckEdit3.Checked Then
                CheckEdit11.Focus()
            Else
                CheckEdit10.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit10_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit10.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' CheckEdit4 pairs with CheckEdit11: when CheckEdit4 is checked, Enter goes to
            ' CheckEdit12.
            If CheckEdit4.Checked Then
                CheckEdit12.Focus()
            Else
                CheckEdit11.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit11_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit11.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' CheckEdit5 pairs with CheckEdit12: when CheckEdit5 is checked, Enter goes to
            ' CheckEdit13.
            If CheckEdit5.Checked Then
                CheckEdit13.Focus()
            Else
                CheckEdit12.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit12_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit12.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' CheckEdit6 pairs with CheckEdit13. When CheckEdit6 is checked there is nothing left
            ' to focus, so the run button is clicked directly.
            If CheckEdit6.Checked Then
                SimpleButton1.PerformClick()
            Else
                CheckEdit13.Focus()
            End If
        End If
    End Sub

    Private Sub CheckEdit13_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit13.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' End of the chain: PerformClick raises SimpleButton1's Click handler just as a mouse
            ' click would.
            SimpleButton1.PerformClick()
        End If
    End Sub

    Private Sub txtSupp_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_s.EditValueChanged
        ' Same escaping and NAMA lookup as the warehouse box, here against MSUPPLIER for the
        ' second supplier box.
        txtNamaSupp_s.Text = GetFieldValue("MSUPPLIER", "KODE='" & Replace(Replace(txtSupp_s.Text, "\", "\\"), "'", "''") & "'", "NAMA", "").ToString()
    End Sub

    Private Sub txtSupp_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_d.EditValueChanged
        ' Same lookup against MSUPPLIER for the first supplier box.
        txtNamaSupp_d.Text = GetFieldValue("MSUPPLIER", "KODE='" & Replace(Replace(txtSupp_d.Text, "\", "\\"), "'", "''") & "'", "NAMA", "").ToString()
    End Sub

    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        ' The branch name comes from MCABANG by KODE, using the same escaping.
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & Replace(Replace(txtToko.Text, "\", "\\"), "'", "''") & "'", "NAMA", "").ToString()
    End Sub

    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        ' The group name comes from MKLPBARANG. This also fires when the item lookup writes
        ' txtKlpBarang, so picking an item refreshes txtNamaKel.
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & Replace(Replace(txtKlpBarang.Text, "\", "\\"), "'", "''") & "'", "NAMA", "").ToString()
    End Sub

    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        ' KODE is listed first, so element 0 is the group code; INISIAL is only shown in the
        ' dialog.
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, {"KODE"}, {100, 100, 300}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on from the item group box to the item code box.
    ''' </summary>
    Private Sub txtKlpBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, {"KODE"}, {100, 100, 300}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtBrg_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        ' One pick fills three boxes: element 2 (KLP) goes to the group box, element 3 (KODE) to
        ' the code box and element 0 (NAMA) to the name box. Because the group box is written, its
        ' EditValueChanged runs and the group name is looked up too.
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, {"NAMA"}, {230, 150, 100, 120}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' This handler is named txtBrg but is wired to txtKodeBarang. Enter leads to the warehouse
    ''' box.
    ''' </summary>
    Private Sub txtBrg_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, {"NAMA"}, {230, 150, 100, 120}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtPN_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        ' The PN lookup lists PN first and sorts by it. Only element 0, the PN itself, is kept;
        ' the group and code columns serve only as on-screen context.
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPN_d.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' This handler is named txtPN but is wired to txtPN_d. Enter moves to txtPN_s.
    ''' </summary>
    Private Sub txtPN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPN_d.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same PN lookup, writing into the second PN box.
    ''' </summary>
    Private Sub txtPN_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPN_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter leaves the PN pair for the item group box, which continues the chain toward the item
    ''' and warehouse boxes.
    ''' </summary>
    Private Sub txtPN_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKlpBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPN_s.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub dtTgl_s_EditValueChanged(sender As Object, e As EventArgs) Handles dtTgl_s.EditValueChanged

    End Sub

End Class
