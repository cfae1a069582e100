' Handles the controls of a report filter form: a fixed Enter-key focus chain, lookup prompts
' opened by each field's button or F1, and name labels filled whenever a code field changes. Each
' lookup builds its SQL, often in the shared sSQL variable, and passes it to
' ModulGlobal.ShowPrompt. When the prompt returns True, the handler copies one column of the
' module-level sValues array into the field. Writing that code fires the field's EditValueChanged
' handler, which queries the matching NAMA through GetFieldValue. The Enter chain runs from
' txtPelanggan_d to cboHargaNol, then either moves to txtToko or clicks SimpleButton1, depending
' on ModulGlobal.bAdaToko.
Imports BELREVEX.CELLULAR

Partial Public Class frmLapPenjualan
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Keeps GroupControl1 25 pixels smaller than the form in both directions. For example, an 800
    ''' by 600 form gives a group 775 wide and 575 high.
    ''' </summary>
    Private Sub frmLapPenjualan_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        GroupControl1.Height = Me.Height - 25
        GroupControl1.Width = Me.Width - 25
    End Sub


    ''' <summary>
    ''' Closes the form without running anything.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the MPELANGGAN lookup from the field's button; the F1 branch of txtPelanggan_d_KeyDown
    ''' builds the same query.
    ''' </summary>
    Private Sub txtPelanggan_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_d.ButtonClick
        sSQL = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN "
        ' The list is narrowed only when MSYSTEM's AD13 reads "1" and the user is not
        ' ADMINISTRATOR. The name check ignores case through ToUpper. The narrowed list keeps only
        ' codes that MLOGIN_CUST links to the user's UID. The trailing space in the base SELECT
        ' keeps the appended WHERE separate.
        If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                sSQL += "WHERE KODE IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" + sUserName + "')"
            End If
        End If
        ' sValues(1) is KODE, the second column of the SELECT. Assigning it to Text fires
        ' txtPelanggan_d_EditValueChanged, which fills txtNamaPelanggan_d.
        If ModulGlobal.ShowPrompt("Prompt Pelanggan", sSQL, "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPelanggan_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to txtPelanggan_s; F1 repeats the button lookup.
    ''' </summary>
    Private Sub txtPelanggan_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPelanggan_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Copy of the ButtonClick query, so a change to the customer filter must be made in
            ' all four customer handlers.
            sSQL = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN "
            If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    sSQL += "WHERE KODE IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" + sUserName + "')"
                End If
            End If
            If ModulGlobal.ShowPrompt("Prompt Pelanggan", sSQL, "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPelanggan_d.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same lookup as for txtPelanggan_d, writing KODE into txtPelanggan_s instead.
    ''' </summary>
    Private Sub txtPelanggan_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        sSQL = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN "
        If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                sSQL += "WHERE KODE IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" + sUserName + "')"
            End If
        End If
        If ModulGlobal.ShowPrompt("Prompt Pelanggan", sSQL, "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPelanggan_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtPelanggan_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter continues the chain to txtSalesman.
            txtSalesman.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN "
            If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    sSQL += "WHERE KODE IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" + sUserName + "')"
                End If
            End If
            If ModulGlobal.ShowPrompt("Prompt Pelanggan", sSQL, "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPelanggan_s.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The salesman list is not filtered by user; sValues(1) is KODE.
    ''' </summary>
    Private Sub txtSalesman_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        If ModulGlobal.ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtSalesman.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSalesman_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSalesman.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves to txtFaktur_d.
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ModulGlobal.ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtSalesman.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtFaktur_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' When bAdaToko is False, the query has no WHERE and the fifth argument is False. When it
        ' is True, "WHERE A.TOKO='" + sToko + "' " is appended and the argument becomes True. The
        ' INNER JOIN drops any TJUALA row whose PELANGGAN has no MPELANGGAN match.
        If ModulGlobal.ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" + sToko + "' "), "TJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            ' sValues(0) is NO_FAKTUR. No name label is refreshed for the invoice fields.
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Same invoice query and toko condition as the button handler.
            If ModulGlobal.ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" + sToko + "' "), "TJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        ' Identical to the txtFaktur_d lookup except for the target field.
        If ModulGlobal.ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" + sToko + "' "), "TJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' After the invoice fields, focus goes to cboKriteria before the dates, because
            ' cboKriteria_KeyDown leads on to dtTgl_d.
            cboKriteria.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ModulGlobal.ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" + sToko + "' "), "TJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The date pickers take no prompt; Enter only passes focus to dtTgl_s and then to
    ''' txtKlpBarang.
    ''' </summary>
    Private Sub dtTgl_d_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub

    Private Sub dtTgl_s_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKlpBarang.Focus()
        End If
    End Sub

    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        ' sValues(0) is KODE, the first column here, unlike the lookups that list NAMA first.
        If ModulGlobal.ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKlpBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves to txtKodeBarang; F1 repeats the group lookup.
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ModulGlobal.ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtBrg_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        ' One product pick fills three fields. KLP goes to txtKlpBarang, whose EditValueChanged
        ' then refreshes txtNamaKel. KODE goes to txtKodeBarang. NAMA is written straight into
        ' txtNamaBarang.
        If ModulGlobal.ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtBrg_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter skips to txtPN_d; F1 runs the same product lookup as the button.
            txtPN_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ModulGlobal.ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtPN_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        ' The PN lookup returns the PN column itself at sValues(0), not KODE.
        If ModulGlobal.ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPN_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves to txtPN_s; F1 repeats the PN lookup.
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ModulGlobal.ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPN_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtPN_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        ' Same PN query as for txtPN_d, writing into txtPN_s.
        If ModulGlobal.ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPN_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves on to the warehouse field txtGD.
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ModulGlobal.ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPN_s.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtGD_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        ' IFNULL makes a null TIPE count as '0', so only rows with TIPE '1' are excluded. The base
        ' WHERE lets every later filter begin with AND.
        sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
        ' Without bMultiCabang, the list is limited by MLOGIN_GD rows for the user. Three
        ' conditions must all hold: MSYSTEM's MLOGIN_GD reads "0", the user is not ADMINISTRATOR,
        ' and the user has no MLOGIN_GD row with GD='SG'. With bMultiCabang, the CABANG filter on
        ' sToko applies only when bAdaToko is False.
        If bMultiCabang = False Then
            If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" + sUserName + "'") Then
                        sSQL += "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" + sUserName + "')"
                    End If
                End If
            End If
        Else
            If bAdaToko = False Then
                sSQL += "AND CABANG='" + sToko + "' "
            End If
        End If
        ' sValues(2) is KODE, the third column. Setting txtGD.Text triggers txtGD_EditValueChanged
        ' to show the name.
        If ModulGlobal.ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", New String() {"Nama", "Alamat", "Kode"}, True, New String() {"KODE"}, New Integer() {250, 230, 100}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtGD.Text = sValues(2)
        End If
    End Sub

    Private Sub txtGD_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboSN.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Duplicate of the ButtonClick filter logic; both copies must stay identical.
            sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
            If bMultiCabang = False Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" + sUserName + "'") Then
                            sSQL += "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" + sUserName + "')"
                        End If
                    End If
                End If
            Else
                If bAdaToko = False Then
                    sSQL += "AND CABANG='" + sToko + "' "
                End If
            End If
            If ModulGlobal.ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", New String() {"Nama", "Alamat", "Kode"}, True, New String() {"KODE"}, New Integer() {250, 230, 100}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtGD.Text = sValues(2)
            End If
        End If
    End Sub

    Private Sub txtGD_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD.EditValueChanged
        ' Quotes are doubled and backslashes doubled before the code is embedded. For example,
        ' O'K\1 becomes KODE='O''K\\1'.
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" + txtGD.Text.Replace("\", "\\").Replace("'", "''") + "'", "NAMA", "").ToString
    End Sub

    Private Sub cboSN_KeyDown(sender As Object, e As KeyEventArgs) Handles cboSN.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves from cboSN to cboHargaNol.
            cboHargaNol.Focus()
        End If
    End Sub

    Private Sub cboHargaNol_KeyDown(sender As Object, e As KeyEventArgs) Handles cboHargaNol.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' With a toko the chain ends at txtToko. Without one, Enter here runs SimpleButton1
            ' directly.
            If ModulGlobal.bAdaToko Then
                txtToko.Focus()
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' sValues(1) is KODE from MCABANG. Writing it fires txtToko_EditValueChanged, which fills
        ' txtNamaToko.
        If ModulGlobal.ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ModulGlobal.ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter on an empty txtToko opens the lookup instead of submitting; only a filled
            ' field clicks SimpleButton1. F1 always opens the lookup.
            If txtToko.Text = "" Then
                If ModulGlobal.ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    Private Sub cboKriteria_KeyDown(sender As Object, e As KeyEventArgs) Handles cboKriteria.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter sends focus back up to dtTgl_d, so the date range follows the criterion
            ' choice.
            dtTgl_d.Focus()
        End If
    End Sub

    Private Sub cboKriteria_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboKriteria.SelectedIndexChanged
        ' Index 0 labels the date range "Tanggal :". Every other index, including -1 when nothing
        ' is selected, shows "Jatuh Tempo :".
        If cboKriteria.SelectedIndex = 0 Then
            LabelControl6.Text = "Tanggal :"
        Else
            LabelControl6.Text = "Jatuh Tempo :"
        End If
    End Sub


    Private Sub txtPelanggan_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_d.EditValueChanged
        ' Runs on every edit, typed or set by a prompt, so each keystroke issues a lookup.
        ' Escaping matches txtGD_EditValueChanged.
        txtNamaPelanggan_d.Text = GetFieldValue("MPELANGGAN", "KODE='" & txtPelanggan_d.Text.Replace("\", "\\").Replace("'", "''") & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtPelanggan_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_s.EditValueChanged
        ' Same lookup as for txtPelanggan_d, filling txtNamaPelanggan_s.
        txtNamaPelanggan_s.Text = GetFieldValue("MPELANGGAN", "KODE='" & txtPelanggan_s.Text.Replace("\", "\\").Replace("'", "''") & "'", "NAMA", "").ToString
    End Sub


    Private Sub txtSalesman_EditValueChanged(sender As Object, e As EventArgs) Handles txtSalesman.EditValueChanged
        ' Looks up NAMA in MSALESMAN with the same escaping.
        txtNamaSalesman.Text = GetFieldValue("MSALESMAN", "KODE='" & txtSalesman.Text.Replace("\", "\\").Replace("'", "''") & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        ' Also fires when the product prompt writes KLP into txtKlpBarang.
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & txtKlpBarang.Text.Replace("\", "\\").Replace("'", "''") & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        ' Reads NAMA from MCABANG for the code in txtToko.
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & txtToko.Text.Replace("\", "\\").Replace("'", "''") & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKasir_EditValueChanged(sender As Object, e As EventArgs) Handles txtKasir.EditValueChanged
        ' The cashier is matched on UID in MLOGIN, not on a KODE column.
        txtNamaKasir.Text = GetFieldValue("MLOGIN", "UID='" & txtKasir.Text.Replace("\", "\\").Replace("'", "''") & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKasir_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKasir.ButtonClick
        ' sValues(1) is UID. txtKasir has no KeyDown handler, so it sits outside the Enter chain
        ' and has no F1 shortcut.
        If ModulGlobal.ShowPrompt("Prompt Kasir", "SELECT NAMA,UID,LVL FROM MLOGIN", "MLOGIN", New String() {"Nama", "Kode", "Level"}, False, New String() {"NAMA"}, New Integer() {250, 250, 250}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtKasir.Text = sValues(1)
        End If
    End Sub

End Class
