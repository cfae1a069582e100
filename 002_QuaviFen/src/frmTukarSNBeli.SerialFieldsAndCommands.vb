' Drives the entry form that swaps a purchased unit's serial number for a replacement. The old
' serial is picked from MK='M' stock-status rows, the replacement's item and warehouse come from
' master lookups, and the swap is stored as one TTUKARSNBELI row per invoice number. Lookup
' handlers share the module-level sSQL and sValues, with ShowPrompt returning the chosen row's
' columns in query order. Tambah or Ubah sets bEdit and opens entry, Simpan validates and calls
' SimpanData, and Hapus archives and removes a swap. A completed save or delete ends by rebuilding
' the stock status of both serial numbers through UpdateStatusAkhirSN.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient

Partial Public Class frmTukarSNBeli
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub txtSNLama_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSNLama.ButtonClick
        ' Only MK='M' stock-status rows are offered. The nine selected columns fix the sValues
        ' indexes read below: 0 SN, 1 BUKTI, 3 HARGA, 5 KLP, 6 KODE, 7 GD. The last four get width
        ' 0 and visibility False, so they are hidden but still returned. At most 1000 rows are
        ' shown.
        sSQL = "SELECT SN,BUKTI,DATE_FORMAT(TGL,'%d/%m/%Y') AS TGL,HARGA,NRELASI AS RELASI,KLP,KODE,GD,KET FROM STATUS_SN WHERE MK='M'"
        If ShowPrompt("Prompt Serial Number", sSQL, "KARTUSN", New String() {"Serial Numbers", "No. Faktur", "Tanggal", "Harga", "Pelanggan/Supplier", " ", " ", " ", " "}, True, New String() {"SN"}, New Integer() {140, 150, 100, 100, 200, 0, 0, 0, 0}, New Boolean() {True, True, True, True, True, False, False, False, False}, MODULGLOBAL.enumMaster.BUKAN_MASTER, eJTrans.Master, "LIMIT 1000", "") Then
            txtSNLama.Text = sValues(0)
            txtNoFaktur.Text = sValues(1)
            ' The item name is resolved from MBARANG by the KLP/KODE pair of the chosen serial,
            ' and the warehouse name from MGUDANG by its GD code.
            txtNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" & sValues(5) & "' AND KODE='" & sValues(6) & "'", "NAMA", "").ToString
            txtGD.Text = sValues(7)
            txtNamaGd.Text = GetFieldValue("MGUDANG", "KODE='" & sValues(7) & "'", "NAMA", "").ToString
            txtHarga.Value = CDbl(sValues(3))
        End If
    End Sub

    Private Sub txtSNLama_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSNLama.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter opens the serial prompt when the box is empty or the typed serial has no
            ' STATUS_SN row. A serial that exists skips the prompt and moves focus on to the
            ' remarks.
            If txtSNLama.Text = "" Or Not bValidFieldValue("STATUS_SN", "SN='" & MySqlHelper.EscapeString(txtSNLama.Text) & "'") = True Then
                sSQL = "SELECT SN,BUKTI,DATE_FORMAT(TGL,'%d/%m/%Y') AS TGL,HARGA,NRELASI AS RELASI,KLP,KODE,GD,KET FROM STATUS_SN WHERE MK='M'"
                If ShowPrompt("Prompt Serial Number", sSQL, "KARTUSN", New String() {"Serial Numbers", "No. Faktur", "Tanggal", "Harga", "Pelanggan/Supplier", " ", " ", " ", " "}, True, New String() {"SN"}, New Integer() {140, 150, 100, 100, 200, 0, 0, 0, 0}, New Boolean() {True, True, True, True, True, False, False, False, False}, MODULGLOBAL.enumMaster.BUKAN_MASTER, eJTrans.Master, "LIMIT 1000", "") Then
                    txtSNLama.Text = sValues(0)
                    txtNoFaktur.Text = sValues(1)
                    txtNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" & sValues(5) & "' AND KODE='" & sValues(6) & "'", "NAMA", "").ToString
                    txtGD.Text = sValues(7)
                    txtNamaGd.Text = GetFieldValue("MGUDANG", "KODE='" & sValues(7) & "'", "NAMA", "").ToString
                    txtHarga.Value = CDbl(sValues(3))
                End If
            Else
                txtKet.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 always opens the same prompt, whatever is already typed.
            sSQL = "SELECT SN,BUKTI,DATE_FORMAT(TGL,'%d/%m/%Y') AS TGL,HARGA,NRELASI AS RELASI,KLP,KODE,GD,KET FROM STATUS_SN WHERE MK='M'"
            If ShowPrompt("Prompt Serial Number", sSQL, "KARTUSN", New String() {"Serial Numbers", "No. Faktur", "Tanggal", "Harga", "Pelanggan/Supplier", " ", " ", " ", " "}, True, New String() {"SN"}, New Integer() {140, 150, 100, 100, 200, 0, 0, 0, 0}, New Boolean() {True, True, True, True, True, False, False, False, False}, MODULGLOBAL.enumMaster.BUKAN_MASTER, eJTrans.Master, "LIMIT 1000", "") Then
                txtSNLama.Text = sValues(0)
                txtNoFaktur.Text = sValues(1)
                txtNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" & sValues(5) & "' AND KODE='" & sValues(6) & "'", "NAMA", "").ToString
                txtGD.Text = sValues(7)
                txtNamaGd.Text = GetFieldValue("MGUDANG", "KODE='" & sValues(7) & "'", "NAMA", "").ToString
                txtHarga.Value = CDbl(sValues(3))
            End If
        End If
    End Sub

    Private Sub txtKet_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKet.KeyDown
        If e.KeyCode = Keys.Enter Then
        End If
    End Sub

    Private Sub txtSNPengganti_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSNPengganti.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on the replacement serial submits through cmdSimpan, so the same DataIsValid
            ' check runs as for a mouse click. Entry order is price, then warehouse, then
            ' replacement serial, then save.
            cmdSimpan.PerformClick()
        End If
    End Sub

    Private Sub cmdTambah_Click(sender As Object, e As EventArgs) Handles cmdTambah.Click
        ' Permission is checked against menu code T4 for the add action before any control is
        ' touched, so a refused user keeps the form as it was.
        If Not cekPermission(iLevelUser, "T4", eTipeProses.TAMBAH, "") Then Exit Sub
        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdCetak.Enabled = False
        ClearForm()
        bEdit = False
        ' The date is set before numbering because GetAutoNumber receives dtTgl.DateTime, so the
        ' new invoice number depends on the transaction date.
        dtTgl.DateTime = Now
        lblCetak.Text = "0"
        txtFaktur.Text = GetAutoNumber(eJTrans.TukarImeiBeli, dtTgl.DateTime, "").ToString
        txtRef.Focus()
    End Sub

    Private Sub cmdUbah_Click(sender As Object, e As EventArgs) Handles cmdUbah.Click
        '---CEK LOCK
        If LockTransaksi(13, txtFaktur.Text, dtTgl.DateTime, True, False) = True Then Exit Sub

        If Not cekPermission(iLevelUser, "T4", eTipeProses.UBAH, "") Then Exit Sub
        setTombol(False)
        bEdit = True
        cmdUbah.Enabled = False
        ' In edit mode the old serial, the destination warehouse and the replacement item are made
        ' read-only with their lookup buttons hidden. The edit path of SimpanData writes only REF,
        ' TGL, KET and HARGA2, so changes to these fields would not be saved.
        txtSNLama.Properties.ReadOnly = True
        txtSNLama.Properties.Buttons.Item(0).Visible = False
        txtGD2.Properties.ReadOnly = True
        txtGD2.Properties.Buttons.Item(0).Visible = False
        txtSNLama.Properties.ReadOnly = True
        txtSNLama.Properties.Buttons.Item(0).Visible = False
        txtNamaBarang2.Properties.ReadOnly = True
        txtNamaBarang2.Properties.Buttons.Item(0).Visible = False

        txtRef.Focus()

        If iLevelUser.ToUpper <> "ADMINISTRATOR" Then
        End If

        'Update Last User & Time Transaksi
        ExecuteSQL("UPDATE TTUKARSNBELI SET LAST_USER_PRINT='" & sUserName & "',LOE='" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "' WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'")
    End Sub

    Private Sub cmdHapus_Click(sender As Object, e As EventArgs) Handles cmdHapus.Click
        '---CEK LOCK
        If LockTransaksi(13, txtFaktur.Text, dtTgl.DateTime, True, False) = True Then Exit Sub

        If Not cekPermission(iLevelUser, "T4", eTipeProses.HAPUS, "") Then Exit Sub
        If MsgBox("Anda yakin ingin menghapus data di atas?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = vbYes Then
            ' AsalINPOS values are the current INPOS of each serial in STATUS_SN. TukarINPOS
            ' values are the INPOS2 and INPOS3 stored on the swap when it was created.
            Dim AsalINPOS As String = GetFieldValue("STATUS_SN", "SN='" & MySqlHelper.EscapeString(txtSNLama.Text) & "'", "INPOS", "").ToString
            Dim AsalINPOS2 As String = GetFieldValue("STATUS_SN", "SN='" & MySqlHelper.EscapeString(txtSNPengganti.Text) & "'", "INPOS", "").ToString

            Dim TukarINPOS As String = GetFieldValue("TTUKARSNBELI", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'", "INPOS2", "").ToString
            Dim TukarINPOS2 As String = GetFieldValue("TTUKARSNBELI", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'", "INPOS3", "").ToString


            ' If a serial's current INPOS no longer equals the one the swap recorded, that serial
            ' is passed to StatusSN and the delete stops with nothing archived or removed. The old
            ' serial is compared first, so only one mismatch is handled per attempt.
            If TukarINPOS <> AsalINPOS Then
                StatusSN(txtSNLama.Text, "", False)
                Exit Sub
            End If

            If TukarINPOS2 <> AsalINPOS2 Then
                StatusSN(txtSNPengganti.Text, "", False)
                Exit Sub
            End If

            ' Both serials' STATUS_SN rows are copied into DELETE_SN with the deleting user and
            ' time before the swap row is removed. A serial with no STATUS_SN row copies nothing.
            sSQL = "INSERT INTO DELETE_SN(USER_NAME,TGL_DELETE,RECNUM_BARANG,SN,KLP,KODE,MK,INPOS,JFORM,NFORM,BUKTI,REF,TGL,RELASI,NRELASI,GD,NGD,GD2,NGD2,HARGA,KET,SERVICE) " & vbCrLf
            sSQL += "SELECT '" & sUserName & "' AS USER_NAME,'" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "' AS TGL_DELETE,'999999',A.SN,A.KLP,A.KODE,A.MK,A.INPOS,A.JFORM,A.NFORM,A.BUKTI,A.REF,A.TGL,A.RELASI,A.NRELASI,A.GD,A.NGD,A.GD2,A.NGD2,A.HARGA,A.KET,A.SERVICE FROM STATUS_SN A WHERE A.SN='" & MySqlHelper.EscapeString(txtSNLama.Text) & "'"
            ExecuteSQL(sSQL)
            sSQL = "INSERT INTO DELETE_SN(USER_NAME,TGL_DELETE,RECNUM_BARANG,SN,KLP,KODE,MK,INPOS,JFORM,NFORM,BUKTI,REF,TGL,RELASI,NRELASI,GD,NGD,GD2,NGD2,HARGA,KET,SERVICE) " & vbCrLf
            sSQL += "SELECT '" & sUserName & "' AS USER_NAME,'" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "' AS TGL_DELETE,'999999',A.SN,A.KLP,A.KODE,A.MK,A.INPOS,A.JFORM,A.NFORM,A.BUKTI,A.REF,A.TGL,A.RELASI,A.NRELASI,A.GD,A.NGD,A.GD2,A.NGD2,A.HARGA,A.KET,A.SERVICE FROM STATUS_SN A WHERE A.SN='" & MySqlHelper.EscapeString(txtSNPengganti.Text) & "'"
            ExecuteSQL(sSQL)

            ' The swap row is deleted only after both archive inserts, and both status rebuilds
            ' run after the delete.
            sSQL = "DELETE FROM TTUKARSNBELI WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'"
            ExecuteSQL(sSQL)

            UpdateStatusAkhirSN(txtSNLama.Text)
            UpdateStatusAkhirSN(txtSNPengganti.Text)

            setTombol(True)
            ClearForm()
            cmdCetak.Enabled = False
            cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdTabel_Click(sender As Object, e As EventArgs) Handles cmdTabel.Click
        sSQL = "SELECT NO_FAKTUR,REF,DATE_FORMAT(TGL,'%d/%m/%Y') AS TGL,SUPPLIER,SN_LAMA,NAMA,SN2 FROM TTUKARSNBELI "
        ' When bONLINE is set, only swaps dated in the current month and year are listed. For
        ' example, Now.Month = 3 adds MONTH(TGL)='3'. Otherwise the whole table is offered, newest
        ' invoice number first.
        If bONLINE = True Then
            sSQL += "WHERE MONTH(TGL)='" & Now.Month & "' AND YEAR(TGL)='" & Now.Year & "' "
        End If
        If ShowPrompt("Prompt Tukar Imei Beli", sSQL, "TTUKARSNBELI", New String() {"No Faktur", "Ref", "Tanggal", "Supplier", "SN Lama", "Perincian", "SN Pengganti"}, False, New String() {"NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 250, 150, 250, 150}, New Boolean() {True, True, True, True, True, True, True}, MODULGLOBAL.enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' The chosen invoice number (sValues(0), the NO_FAKTUR column) is handed to
            ' RefreshData. Tambah stays disabled while a stored swap is shown.
            RefreshData(sValues(0))
            cmdTambah.Enabled = False
            cmdCetak.Enabled = True
            cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        If Not DataIsValid() Then Exit Sub
        ' SimpanData catches and reports its own errors and returns nothing. These button changes
        ' therefore run whether or not the write succeeded.
        SimpanData()
        cmdSimpan.Enabled = False
        cmdCetak.Enabled = True
        cmdTambah.Enabled = True
        cmdTabel.Enabled = True
        LockedControl(False)
        cmdCetak.Focus()
    End Sub

    ''' <summary>
    ''' Writes the swap to TTUKARSNBELI. A new swap records the old unit (item from its stock
    ''' status) going back to the supplier under a fresh INPOS2 and the replacement coming into
    ''' GD2 under a fresh INPOS3; an edit changes reference, date, remarks and the replacement's
    ''' price. The stock status of both serial numbers is then built again.
    ''' </summary>
    Private Sub SimpanData()
        Try
            ' Parameter positions map to @p0..@p20: 0 invoice, 1 ref, 2 date, 3 branch, 4 old
            ' serial, 7 old warehouse, 8 old price, 12 replacement serial, 14/15 replacement
            ' KLP/KODE, 16 GD2, 17 replacement price, 18/19 INPOS values, 20 user. The branch is
            ' the form's txtToko when bAdaToko is set, otherwise the global sToko. In edit mode
            ' both INPOS slots are empty strings because the UPDATE never uses them.
            Dim p() As Object = {txtFaktur.Text, txtRef.Text, dtTgl.DateTime, IIf(bAdaToko, txtToko.Text, sToko), txtSNLama.Text, txtNoFaktur.Text, txtNamaBarang.Text, txtGD.Text, txtHarga.Value, txtSuppDummy.Text, txtSupplier.Text, txtKet.Text, txtSNPengganti.Text, txtNamaBarang2.Text, txtKLP.Text, txtKode.Text, txtGD2.Text, txtHarga2.Value, If(bEdit, "", GetINPOS(txtSNLama.Text)), If(bEdit, "", GetINPOS(txtSNPengganti.Text)), sUserName}
            If Not bEdit Then
                ' KLP and KODE of the old unit come from its STATUS_SN row, not from the form.
                ' Because the insert is a SELECT over STATUS_SN matching @p4, an old serial with
                ' no status row inserts nothing, and any row it does match yields one swap row
                ' each.
                ExecuteSQLParam("INSERT INTO TTUKARSNBELI(NO_FAKTUR,REF,TGL,CABANG,SN_LAMA,FAKTUR_BELI,NAMA,KLP,KODE,GD,HARGA,SUPP,SUPPLIER,KET,SN2,NAMA2,KLP2,KODE2,GD2,HARGA2,INPOS2,INPOS3,USER_NAME,TGL_INPUT) " &
                    "SELECT @p0,@p1,@p2,@p3,@p4,@p5,@p6,S.KLP,S.KODE,@p7,@p8,@p9,@p10,@p11,@p12,@p13,@p14,@p15,@p16,@p17,@p18,@p19,@p20,NOW() FROM STATUS_SN S WHERE S.SN=@p4", p)
            Else
                ' Only reference, date, remarks and replacement price can change on an existing
                ' swap, stamped with the editing user and NOW().
                ExecuteSQLParam("UPDATE TTUKARSNBELI SET REF=@p1,TGL=@p2,KET=@p11,HARGA2=@p17,USER_EDIT=@p20,TGL_EDIT=NOW() WHERE NO_FAKTUR=@p0", p)
            End If
            ' These rebuilds run only after the insert or update returned. An exception skips both
            ' of them and also leaves bEdit unchanged.
            UpdateStatusAkhirSN(txtSNLama.Text)
            UpdateStatusAkhirSN(txtSNPengganti.Text)
            bEdit = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub


    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    Private Sub txtHarga2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtHarga2.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD2.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Warehouses with TIPE '1' are never offered, and a NULL TIPE counts as '0'. Sign-ins other
    ''' than ADMINISTRATOR are narrowed further. On a single-branch setup with MSYSTEM.MLOGIN_GD =
    ''' "0", a user without a GD='SG' row sees only the warehouses listed for them in MLOGIN_GD. On
    ''' a multi-branch setup without bAdaToko, only warehouses of branch sToko are shown.
    ''' </summary>
    Private Sub txtGD2_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD2.ButtonClick
        sSQL = "SELECT NAMA,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "

        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            If bMultiCabang = False Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & sUserName & "'") Then
                        sSQL += "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & sUserName & "')"
                    End If
                End If
            Else
                If bAdaToko = False Then
                    sSQL += "AND CABANG='" & sToko & "' "
                Else
                    'tampilkan seluruh gudang untuk login cabang
                End If
            End If
        End If

        If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", New String() {"Daftar Gudang", "Kode"}, True, New String() {"KODE"},
                      New Integer() {230, 100}, New Boolean() {True, True}, MODULGLOBAL.enumMaster.GUDANG, eJTrans.Master, "", "") Then
            ' sValues(1) is the KODE column. Setting the text raises EditValueChanged, which fills
            ' in the warehouse name.
            txtGD2.Text = sValues(1)
        End If
    End Sub

    Private Sub txtGD2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD2.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter accepts a typed code only if it exists in MGUDANG and then moves to the
            ' replacement serial. An empty or unknown code opens the same filtered prompt as the
            ' button.
            If txtGD2.Text = "" Or Not bValidFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtGD2.Text) & "'") = True Then
                sSQL = "SELECT NAMA,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "

                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    If bMultiCabang = False Then
                        If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                            If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & sUserName & "'") Then
                                sSQL += "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & sUserName & "')"
                            End If
                        End If
                    Else
                        If bAdaToko = False Then
                            sSQL += "AND CABANG='" & sToko & "' "
                        Else
                            'tampilkan seluruh gudang untuk login cabang
                        End If
                    End If
                End If

                If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", New String() {"Daftar Gudang", "Kode"}, True, New String() {"KODE"},
                              New Integer() {230, 100}, New Boolean() {True, True}, MODULGLOBAL.enumMaster.GUDANG, eJTrans.Master, "", "") Then
                    txtGD2.Text = sValues(1)
                End If
            Else
                txtSNPengganti.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 always opens the prompt, applying the same user and branch filters.
            sSQL = "SELECT NAMA,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "

            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                If bMultiCabang = False Then
                    If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                        If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & sUserName & "'") Then
                            sSQL += "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & sUserName & "')"
                        End If
                    End If
                Else
                    If bAdaToko = False Then
                        sSQL += "AND CABANG='" & sToko & "' "
                    Else
                        'tampilkan seluruh gudang untuk login cabang
                    End If
                End If
            End If

            If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", New String() {"Daftar Gudang", "Kode"}, True, New String() {"KODE"},
                          New Integer() {230, 100}, New Boolean() {True, True}, MODULGLOBAL.enumMaster.GUDANG, eJTrans.Master, "", "") Then
                txtGD2.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtGD2_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD2.EditValueChanged
        ' Runs on every change to the code, including typing. An unknown or partial code yields
        ' the default "" and blanks the name.
        txtNamaGD2.Text = GetFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtGD2.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSNLama_EditValueChanged(sender As Object, e As EventArgs) Handles txtSNLama.EditValueChanged
        Dim sqlCmd As String
        ' Skipped in edit mode, so an opened swap keeps its stored invoice, item, warehouse and
        ' price instead of reloading them from current stock.
        If bEdit = False Then
            sqlCmd = ""
            sqlCmd = "SELECT * FROM STATUS_SN WHERE MK='M' AND SN='" & MySqlHelper.EscapeString(txtSNLama.Text) & "'"
            Dim MyDataset As New DataSet
            MyDataset = GetDataSet("KARTUSN", sqlCmd)
            ' Only the first matching MK='M' row is used. With no match the dependent fields keep
            ' their previous values.
            If MyDataset.Tables("KARTUSN").Rows.Count > 0 Then
                txtNoFaktur.Text = MyDataset.Tables("KARTUSN").Rows(0).Item("BUKTI").ToString
                txtNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" & MyDataset.Tables("KARTUSN").Rows(0).Item("KLP").ToString & "' AND KODE='" & MyDataset.Tables("KARTUSN").Rows(0).Item("KODE").ToString & "'", "NAMA", "").ToString
                txtGD.Text = MyDataset.Tables("KARTUSN").Rows(0).Item("GD").ToString
                txtNamaGd.Text = GetFieldValue("MGUDANG", "KODE='" & MyDataset.Tables("KARTUSN").Rows(0).Item("GD").ToString & "'", "NAMA", "").ToString
                ' The supplier comes from GetSupplierSN for the serial rather than from the
                ' STATUS_SN row.
                txtSuppDummy.Text = GetSupplierSN(txtSNLama.Text)
                txtHarga.Value = CDbl(MyDataset.Tables("KARTUSN").Rows(0).Item("HARGA"))
            End If
        End If
    End Sub

    Private Sub txtSNPengganti_EditValueChanged(sender As Object, e As EventArgs) Handles txtSNPengganti.EditValueChanged
        ' Any non-empty replacement serial reloads txtHarga from the old serial's STATUS_SN price,
        ' and clearing the replacement sets it to 0.
        If txtSNPengganti.Text.Length > 0 Then
            txtHarga.Value = CDbl(GetFieldValue("STATUS_SN", "SN='" & MySqlHelper.EscapeString(txtSNLama.Text) & "'", "HARGA", ""))
        Else
            txtHarga.Value = 0
        End If
    End Sub

    Private Sub cmdCetak_Click(sender As Object, e As EventArgs) Handles cmdCetak.Click
        If Not cekPermission(iLevelUser, "T4", eTipeProses.CETAK, "") Then Exit Sub


        ' Only sign-ins other than ADMINISTRATOR are stopped by a locked transaction when
        ' printing.
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            If LockTransaksi(13, txtFaktur.Text, dtTgl.DateTime, True, False) = True Then Exit Sub
        End If

        '--TAMPILKAN PANEL
        PanelCetak.Location = New Point((Me.Width / 2) - (PanelCetak.Width / 2), (Me.Height / 2) - (PanelCetak.Height / 2))
        PanelCetak.Visible = True
        SimpleButton2.Focus()
    End Sub

    Private Sub txtNamaBarang2_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtNamaBarang2.ButtonClick
        ' Stock is summed per item over MGUDANGDETIL with a LEFT JOIN, so an item with no stock
        ' rows shows 0 through IFNULL. With bMultiToko and a store other than "00", the join is
        ' limited to that store and a TOKO column is added. Store "00" sums all stores. The
        ' grouped query is wrapped as TBA so ShowPromptBarang can filter and sort it as one table.
        sSQL = "SELECT * FROM (SELECT A.NAMA,A.PN,A.TRACKING,SUM(IFNULL(B.STOCK,0)) AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN " &
                    IIf(bMultiToko = True, IIf(txtToko.Text = "00", "", ",'" & MySqlHelper.EscapeString(txtToko.Text) & "' AS TOKO"), "") & " FROM MBARANG A LEFT JOIN MGUDANGDETIL B ON A.KLP=B.KLP AND A.KODE=B.KODE " &
                    IIf(bMultiToko = True, IIf(txtToko.Text = "00", "", "AND '" & MySqlHelper.EscapeString(txtToko.Text) & "'=B.TOKO"), "") & " GROUP BY A.NAMA,A.PN,A.TRACKING,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,B.KLP,A.SATUAN" & IIf(bMultiToko, IIf(txtToko.Text = "00", "", ",B.TOKO"), "") & ") TBA "
        ' The Toko column is visible only when bAdaToko is set. The hidden columns still fill
        ' sValues, where index 6 is KODE and index 7 is KLP.
        If ShowPromptBarang("Prompt Barang", sSQL, "MBARANG",
                            New String() {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " ", "Toko"},
                            False, New String() {"NAMA"},
                            New Integer() {200, 100, 20, 100, 100, 100, 0, 0, 0, 60},
                            New Boolean() {True, False, True, True, True, True, False, False, False, IIf(bAdaToko = True, True, False)},
                            True
                            ) Then
            ' Only the name, KLP and KODE of the replacement item are taken. Its price and
            ' warehouse are entered separately in txtHarga2 and txtGD2.
            txtNamaBarang2.Text = sValues(0)
            txtKLP.Text = sValues(7)
            txtKode.Text = sValues(6)
        End If
    End Sub
End Class
