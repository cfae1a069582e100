' Lets a user swap a sold serial number for a replacement serial, and provides the command buttons
' for adding, editing, deleting, browsing and saving those swap records. Each lookup builds a
' query into the shared sSQL string and passes it to ShowPrompt; when that returns True, sValues
' holds the picked row's columns by index and the handler copies them into the form fields. Enter
' moves focus along a chain of fields: old serial, then txtHPP_SNlama; txtKet, then warehouse,
' then replacement serial, then txtHarga2. The old serial is expected before the replacement,
' because the replacement lookups read txtSNLama and its price comes from it. The buttons share
' the bEdit flag and the enabled state of the other buttons. Delete archives both serials' status
' rows before it removes the record.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient
Partial Public Class frmTukarSNJual
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub txtSNLama_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSNLama.ButtonClick
        ' The query returns nine columns, which arrive in sValues as 0 SN, 1 NO_FAKTUR, 2 TGL, 3
        ' HARGA, 4 NRELASI, 5 KLP, 6 KODE, 7 GD and 8 RELASI. Width 0 hides HARGA, KLP, KODE, GD
        ' and RELASI in the grid, but they are still returned. Only rows with MK='K' and one of
        ' the listed JFORM codes are offered, at most 1000 of them.
        sSQL = "SELECT SN,BUKTI AS NO_FAKTUR,DATE_FORMAT(TGL,'%d/%m/%Y') AS TGL,HARGA,NRELASI,KLP,KODE,GD,RELASI FROM STATUS_SN WHERE JFORM IN ('C','E','G','L','9','H') AND MK='K' " & vbCrLf
        If ShowPrompt("Prompt Serial Numbers", sSQL, "KARTUSN", New String() {"Serial Numbers", "No. Faktur", "Tanggal", " ", "Pelanggan", "", " ", " ", " "}, True, New String() {"SN"},
                  New Integer() {140, 150, 100, 0, 200, 0, 0, 0, 0},
                  New Boolean() {True, True, True, False, True, False, False, False, False}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "LIMIT 1000", "") Then
            ' The price is not taken from HARGA at index 3. It is recomputed from the chosen
            ' serial by GetHargaJual_SN_SetelahRefund, so txtSNLama must be filled before that
            ' call.
            txtSNLama.Text = sValues(0)
            txtNoFaktur.Text = sValues(1)
            ' The item name is found in MBARANG by the KLP and KODE pair at indices 5 and 6. When
            ' nothing matches, the "" default is shown.
            txtNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" + SqlText(sValues(5)) + "' AND KODE='" + SqlText(sValues(6)) + "'", "NAMA", "").ToString
            txtGD.Text = sValues(7)
            txtNamaGd.Text = GetFieldValue("MGUDANG", "KODE='" + SqlText(sValues(7)) + "'", "NAMA", "").ToString
            ' RELASI at index 8 goes to the hidden-style dummy field, while the visible customer
            ' field gets NRELASI at index 4.
            txtPelangganDummy.Text = sValues(8)
            txtPelanggan.Text = sValues(4)
            txtHarga.Value = GetHargaJual_SN_SetelahRefund(txtSNLama.Text)
        End If
    End Sub

    Private Sub txtSNLama_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSNLama.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter opens the prompt only when the field is empty or the typed serial has no row
            ' in STATUS_SN. The existence check does not apply the prompt's JFORM and MK filter.
            ' For a serial that exists, the else branch only moves focus on and refills none of
            ' the detail fields.
            If txtSNLama.Text = "" Or bValidFieldValue("STATUS_SN", "SN='" + SqlText(txtSNLama.Text) + "'") = False Then
                sSQL = "SELECT SN,BUKTI AS NO_FAKTUR,DATE_FORMAT(TGL,'%d/%m/%Y') AS TGL,HARGA,NRELASI,KLP,KODE,GD,RELASI FROM STATUS_SN WHERE JFORM IN ('C','E','G','L','9','H') AND MK='K' " & vbCrLf
                If ShowPrompt("Prompt Serial Numbers", sSQL, "KARTUSN", New String() {"Serial Numbers", "No. Faktur", "Tanggal", " ", "Pelanggan", "", " ", " ", " "}, True, New String() {"SN"},
                          New Integer() {140, 150, 100, 0, 200, 0, 0, 0, 0},
                          New Boolean() {True, True, True, False, True, False, False, False, False}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "LIMIT 1000", "") Then
                    txtSNLama.Text = sValues(0)
                    txtNoFaktur.Text = sValues(1)
                    txtNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" + SqlText(sValues(5)) + "' AND KODE='" + SqlText(sValues(6)) + "'", "NAMA", "").ToString
                    txtGD.Text = sValues(7)
                    txtNamaGd.Text = GetFieldValue("MGUDANG", "KODE='" + SqlText(sValues(7)) + "'", "NAMA", "").ToString
                    txtPelangganDummy.Text = sValues(8)
                    txtPelanggan.Text = sValues(4)
                    txtHarga.Value = GetHargaJual_SN_SetelahRefund(txtSNLama.Text)
                Else
                    Exit Sub
                End If
            Else
                txtHPP_SNlama.Focus()
                Exit Sub
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 always opens the prompt, whatever the field already holds, and fills the same
            ' fields as the button and Enter paths.
            sSQL = "SELECT SN,BUKTI AS NO_FAKTUR,DATE_FORMAT(TGL,'%d/%m/%Y') AS TGL,HARGA,NRELASI,KLP,KODE,GD,RELASI FROM STATUS_SN WHERE JFORM IN ('C','E','G','L','9','H') AND MK='K' " & vbCrLf
            If ShowPrompt("Prompt Serial Numbers", sSQL, "KARTUSN", New String() {"Serial Numbers", "No. Faktur", "Tanggal", " ", "Pelanggan", "", " ", " ", " "}, True, New String() {"SN"},
                      New Integer() {140, 150, 100, 0, 200, 0, 0, 0, 0},
                      New Boolean() {True, True, True, False, True, False, False, False, False}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "LIMIT 1000", "") Then
                txtSNLama.Text = sValues(0)
                txtNoFaktur.Text = sValues(1)
                txtNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" + SqlText(sValues(5)) + "' AND KODE='" + SqlText(sValues(6)) + "'", "NAMA", "").ToString
                txtGD.Text = sValues(7)
                txtNamaGd.Text = GetFieldValue("MGUDANG", "KODE='" + SqlText(sValues(7)) + "'", "NAMA", "").ToString
                ' The customer fields are filled from the picked row, as in the button and
                ' Enter paths.
                txtPelangganDummy.Text = sValues(8)
                txtPelanggan.Text = sValues(4)
                txtHarga.Value = GetHargaJual_SN_SetelahRefund(txtSNLama.Text)
            Else
                Exit Sub
            End If
        End If

    End Sub

    Private Sub txtKet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKet.KeyDown
        ' Enter in the note field skips ahead to the replacement warehouse.
        If e.KeyCode = Keys.Enter Then
            txtGD2.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub txtSNPengganti_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSNPengganti.ButtonClick
        Dim sKLP As String = GetFieldValue("STATUS_SN", "SN='" + SqlText(txtSNLama.Text) + "'", "KLP", "").ToString
        Dim sKODE As String = GetFieldValue("STATUS_SN", "SN='" + SqlText(txtSNLama.Text) + "'", "KODE", "").ToString
        ' Replacement candidates are STATUS_SN rows with MK='M'. They arrive in sValues as 0 SN, 1
        ' NO_FAKTUR, 2 TGL, 3 NRELASI, 4 KLP, 5 KODE and 6 GD. When a warehouse is already typed,
        ' for example "W1", the query gains AND GD='W1'. When the field is empty, all warehouses
        ' are listed.
        sSQL = "SELECT SN,BUKTI AS NO_FAKTUR,TGL,NRELASI,KLP,KODE,GD FROM STATUS_SN WHERE MK='M' " & vbCrLf
        If txtGD2.Text <> "" Then
            sSQL += "AND GD='" + SqlText(txtGD2.Text) + "' " & vbCrLf
        End If
        If ShowPrompt("Prompt Serial Numbers", sSQL, "KARTUSN", New String() {"Serial Numbers", "No. Faktur", "Tanggal", "Pelanggan/Supplier", " ", " ", " "}, True, New String() {"SN"},
                  New Integer() {140, 150, 100, 200, 0, 0, 0},
                  New Boolean() {True, True, True, True, False, False, False}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "LIMIT 1000", "") Then
            txtSNPengganti.Text = sValues(0)
            ' The warehouse field is overwritten with the picked serial's own GD, so it follows
            ' the chosen serial even when it was empty before.
            txtGD2.Text = sValues(6)
            txtNamaBarang2.Text = GetFieldValue("MBARANG", "KLP='" + SqlText(sValues(4)) + "' AND KODE='" + SqlText(sValues(5)) + "'", "NAMA", "").ToString
        End If

    End Sub
    ''' <summary>
    ''' Joins the sale lines (TJUALB, which carry HARGA) to the serial rows (TJUALC) on NO_FAKTUR,
    ''' KLP and KODE, ordered by DOE descending. Row 0 is therefore the most recent sale of that
    ''' serial. With no matching row, it falls back to HARGA_JUAL from KARTUSN. Any exception is
    ''' caught and ignored, and the function then returns the Double default of 0.
    ''' </summary>
    Private Function GetHargaJualSN(ByVal SN As String) As Double
        Dim d As DataSet
        Try
            sSQL = "SELECT B.HARGA FROM TJUALB B INNER JOIN TJUALC C ON B.NO_FAKTUR=C.NO_FAKTUR AND B.KLP=C.KLP AND B.KODE=C.KODE " & vbCrLf
            sSQL += "WHERE C.SN='" & SqlText(SN) & "' ORDER BY C.DOE DESC" & vbCrLf
            d = GetDataSet("HARGA", sSQL)
            If d.Tables("HARGA").Rows.Count > 0 Then
                GetHargaJualSN = d.Tables("HARGA").Rows(0)("HARGA")
                Exit Function
            Else
                GetHargaJualSN = GetFieldValue("KARTUSN", "SN='" + SqlText(txtSNLama.Text) + "'", "HARGA_JUAL", "")
            End If
        Catch ex As Exception

        End Try

    End Function
    Private Sub txtSNPengganti_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSNPengganti.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Same rule as the old-serial field. The prompt opens for an empty or unknown serial,
            ' and for a serial that exists in STATUS_SN focus simply moves on to the replacement
            ' price.
            If txtSNPengganti.Text = "" Or bValidFieldValue("STATUS_SN", "SN='" + SqlText(txtSNPengganti.Text) + "'") = False Then
                Dim sKLP As String = GetFieldValue("STATUS_SN", "SN='" + SqlText(txtSNLama.Text) + "'", "KLP", "").ToString
                Dim sKODE As String = GetFieldValue("STATUS_SN", "SN='" + SqlText(txtSNLama.Text) + "'", "KODE", "").ToString
                sSQL = "SELECT SN,BUKTI AS NO_FAKTUR,TGL,NRELASI,KLP,KODE,GD FROM STATUS_SN WHERE MK='M' " & vbCrLf
                If txtGD2.Text <> "" Then
                    sSQL += "AND GD='" + SqlText(txtGD2.Text) + "' " & vbCrLf
                End If
                If ShowPrompt("Prompt Serial Numbers", sSQL, "KARTUSN", New String() {"Serial Numbers", "No. Faktur", "Tanggal", "Pelanggan/Supplier", " ", " ", " "}, True, New String() {"SN"},
                          New Integer() {140, 150, 100, 200, 0, 0, 0},
                          New Boolean() {True, True, True, True, False, False, False}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "LIMIT 1000", "") Then
                    txtSNPengganti.Text = sValues(0)
                    txtGD2.Text = sValues(6)
                    txtNamaBarang2.Text = GetFieldValue("MBARANG", "KLP='" + SqlText(sValues(4)) + "' AND KODE='" + SqlText(sValues(5)) + "'", "NAMA", "").ToString
                Else
                    Exit Sub
                End If
            Else
                txtHarga2.Focus()
                Exit Sub
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 always reopens the replacement prompt, still filtered by the current warehouse
            ' field when that is non-empty.
            Dim sKLP As String = GetFieldValue("STATUS_SN", "SN='" + SqlText(txtSNLama.Text) + "'", "KLP", "").ToString
            Dim sKODE As String = GetFieldValue("STATUS_SN", "SN='" + SqlText(txtSNLama.Text) + "'", "KODE", "").ToString
            sSQL = "SELECT SN,BUKTI AS NO_FAKTUR,TGL,NRELASI,KLP,KODE,GD FROM STATUS_SN WHERE MK='M' " & vbCrLf
            If txtGD2.Text <> "" Then
                sSQL += "AND GD='" + SqlText(txtGD2.Text) + "' " & vbCrLf
            End If
            If ShowPrompt("Prompt Serial Numbers", sSQL, "KARTUSN", New String() {"Serial Numbers", "No. Faktur", "Tanggal", "Pelanggan/Supplier", " ", " ", " "}, True, New String() {"SN"},
                      New Integer() {140, 150, 100, 200, 0, 0, 0},
                      New Boolean() {True, True, True, True, False, False, False}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "LIMIT 1000", "") Then
                txtSNPengganti.Text = sValues(0)
                txtGD2.Text = sValues(6)
                txtNamaBarang2.Text = GetFieldValue("MBARANG", "KLP='" + SqlText(sValues(4)) + "' AND KODE='" + SqlText(sValues(5)) + "'", "NAMA", "").ToString
            Else
                Exit Sub
            End If
        End If

    End Sub
    Private Sub cmdTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        ' Adding needs the "T6" permission for Tambah. Without it nothing on the form changes.
        If Not cekPermission(iLevelUser, "T6", eTipeProses.Tambah, "") Then
            Exit Sub
        End If
        ' setTombol(False) is followed by explicitly disabling edit, delete and print, so none of
        ' them act on the blank record being entered.
        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdCetak.Enabled = False
        ClearForm()
        ' bEdit False marks the record as new for the save path.
        bEdit = False
        ' The date is set before the number is generated because GetAutoNumber receives dtTgl's
        ' value.
        dtTgl.DateTime = Now
        lblCetak.Text = "0"
        txtFaktur.Text = GetAutoNumber(ModuleProject.eJTrans.TukarImeiJual, dtTgl.DateTime, "").ToString
        txtRef.Focus()
    End Sub

    Private Sub cmdUbah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUbah.Click
        ' A True result from LockTransaksi for type 14 blocks editing before the permission check
        ' runs.
        If LockTransaksi(14, txtFaktur.Text, dtTgl.DateTime, True, False) Then
            Exit Sub
        End If
        If Not cekPermission(iLevelUser, "T6", eTipeProses.Ubah, "") Then
            Exit Sub
        End If
        setTombol(False)
        bEdit = True
        cmdUbah.Enabled = False
        ' In edit mode both serials and the replacement warehouse are made read-only and their
        ' lookup buttons hidden. Only the remaining fields of a saved swap can change.
        txtSNLama.Properties.ReadOnly = True
        txtSNLama.Properties.Buttons.Item(0).Visible = False
        txtGD2.Properties.ReadOnly = True
        txtGD2.Properties.Buttons.Item(0).Visible = False
        txtSNPengganti.Properties.ReadOnly = True
        txtSNPengganti.Properties.Buttons.Item(0).Visible = False
        txtRef.Focus()
        If iLevelUser.ToUpper <> "ADMINISTRATOR" Then
        End If
        ' Opening a record for edit immediately stamps LAST_USER_PRINT with the current user and
        ' LOE with the current time, written in yyyy/MM/dd HH:mm:ss format, before anything is
        ' saved.
        ExecuteSQL("UPDATE TTUKARSNJUAL SET LAST_USER_PRINT='" & SqlText(sUserName) & "',LOE='" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "' WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'")
    End Sub

    Private Sub cmdHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHapus.Click
        ' Delete uses the same lock check and permission code as edit, then asks for confirmation.
        If LockTransaksi(14, txtFaktur.Text, dtTgl.DateTime, True, False) Then
            Exit Sub
        End If
        If Not cekPermission(iLevelUser, "T6", eTipeProses.Hapus, "") Then
            Exit Sub
        End If
        If MsgBox("Anda yakin ingin menghapus data di atas?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
            Dim sSN_IN_LAMA As String = GetFieldValue("STATUS_SN", "SN='" + SqlText(txtSNLama.Text) + "'", "INPOS", "").ToString
            Dim sSN_IN_BARU As String = GetFieldValue("STATUS_SN", "SN='" + SqlText(txtSNPengganti.Text) + "'", "INPOS", "").ToString
            ' INPOS2 and INPOS3 are the INPOS values stored on the swap record for the old and the
            ' replacement serial. They are compared with the current INPOS in STATUS_SN.
            Dim sSN_IN_LAMA_LAMA As String = GetFieldValue("TTUKARSNJUAL", "NO_FAKTUR='" + SqlText(txtFaktur.Text) + "'", "INPOS2", "").ToString
            Dim sSN_IN_BARU_LAMA As String = GetFieldValue("TTUKARSNJUAL", "NO_FAKTUR='" + SqlText(txtFaktur.Text) + "'", "INPOS3", "").ToString
            ' If either serial's current INPOS differs from the stored one, StatusSN is called for
            ' that serial and the delete stops before any row is archived or removed.
            If sSN_IN_LAMA_LAMA <> sSN_IN_LAMA Then
                StatusSN(txtSNLama.Text, "", False)
                Exit Sub
            End If
            If sSN_IN_BARU_LAMA <> sSN_IN_BARU Then
                StatusSN(txtSNPengganti.Text, "", False)
                Exit Sub
            End If
            ' Both serials' STATUS_SN rows are copied into DELETE_SN with the user name, the
            ' deletion time and a fixed RECNUM_BARANG of '999999'. This happens before the swap
            ' record is deleted.
            sSQL = "INSERT INTO DELETE_SN(USER_NAME,TGL_DELETE,RECNUM_BARANG,SN,KLP,KODE,MK,INPOS,JFORM,NFORM,BUKTI,REF,TGL,RELASI,NRELASI,GD,NGD,GD2,NGD2,HARGA,KET,SERVICE) " & vbCrLf
            sSQL += "SELECT '" + SqlText(ModulGlobal.sUserName) + "' AS USER_NAME,'" + Now.ToString("yyyy/MM/dd HH:mm:ss") + "' AS TGL_DELETE,'999999',A.SN,A.KLP,A.KODE,A.MK,A.INPOS,A.JFORM,A.NFORM,A.BUKTI,A.REF,A.TGL,A.RELASI,A.NRELASI,A.GD,A.NGD,A.GD2,A.NGD2,A.HARGA,A.KET,A.SERVICE FROM STATUS_SN A WHERE A.SN='" + SqlText(txtSNLama.Text) + "'"
            ExecuteSQL(sSQL)
            sSQL = "INSERT INTO DELETE_SN(USER_NAME,TGL_DELETE,RECNUM_BARANG,SN,KLP,KODE,MK,INPOS,JFORM,NFORM,BUKTI,REF,TGL,RELASI,NRELASI,GD,NGD,GD2,NGD2,HARGA,KET,SERVICE) " & vbCrLf
            sSQL += "SELECT '" + SqlText(ModulGlobal.sUserName) + "' AS USER_NAME,'" + Now.ToString("yyyy/MM/dd HH:mm:ss") + "' AS TGL_DELETE,'999999',A.SN,A.KLP,A.KODE,A.MK,A.INPOS,A.JFORM,A.NFORM,A.BUKTI,A.REF,A.TGL,A.RELASI,A.NRELASI,A.GD,A.NGD,A.GD2,A.NGD2,A.HARGA,A.KET,A.SERVICE FROM STATUS_SN A WHERE A.SN='" + SqlText(txtSNPengganti.Text) + "'"
            ExecuteSQL(sSQL)
            sSQL = "DELETE FROM TTUKARSNJUAL WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'"
            ExecuteSQL(sSQL)
            ' Once the record is gone, the last status of each serial is recomputed, and then the
            ' form is cleared and reset.
            UpdateStatusAkhirSN(txtSNLama.Text)
            UpdateStatusAkhirSN(txtSNPengganti.Text)
            setTombol(True)
            ClearForm()
            cmdCetak.Enabled = False
            cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdTabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTabel.Click
        ' The browse list shows swap records newest faktur first. With bONLINE set it is limited
        ' to the current month and year, for example Now.Month 3 produces MONTH(TGL)='3'.
        sSQL = "SELECT NO_FAKTUR,REF,DATE_FORMAT(TGL,'%d/%m/%Y') AS TGL,NPELANGGAN,SN_LAMA,NAMA,SN2 FROM TTUKARSNJUAL "
        If bONLINE Then
            sSQL += "WHERE MONTH(TGL)='" & Now.Month & "' AND YEAR(TGL)='" & Now.Year & "' "
        End If
        If ShowPrompt("Prompt Tukar Imei Jual", sSQL, "TTUKARSNJUAL",
                   New String() {"No Faktur", "Ref", "Tanggal", "Pelanggan", "SN Lama", "Perincian", "SN Pengganti"},
                   False, New String() {"NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 250, 150, 250, 150},
                   New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", ""
               ) Then
            ' The picked faktur is loaded by RefreshData. Add is disabled and print enabled for
            ' the loaded record.
            RefreshData(sValues(0))
            cmdTambah.Enabled = False
            cmdCetak.Enabled = True
            cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        ' Nothing is saved unless DataIsValid passes. After SimpanData the buttons return to
        ' browsing state and the controls are unlocked.
        If Not DataIsValid() Then
            Exit Sub
        End If
        SimpanData()
        cmdSimpan.Enabled = False
        cmdCetak.Enabled = True
        cmdTambah.Enabled = True
        cmdTabel.Enabled = True
        LockedControl(False)
        cmdCetak.Focus()
    End Sub

    Private Sub cmdKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    Private Sub txtGD2_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD2.ButtonClick
        ' Only warehouses whose TIPE is '0' or '1' are listed, with a NULL TIPE counted as '0'. A
        ' user named ADMINISTRATOR, in any letter case, sees all of them.
        sSQL = "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0') IN ('0','1') "
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            ' On a single-branch setup, the list is limited to the user's own MLOGIN_GD warehouses
            ' when two things hold: MSYSTEM's MLOGIN_GD setting is "0", and the user has no
            ' MLOGIN_GD row with GD='SG'.
            If Not bMultiCabang Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" + SqlText(sUserName) + "'") = False Then
                        sSQL += "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" + SqlText(sUserName) + "')"
                    End If
                End If
            Else
                ' On a multi-branch setup without bAdaToko, the list is limited to warehouses
                ' whose CABANG equals sToko.
                If Not bAdaToko Then
                    sSQL += "AND CABANG='" & SqlText(sToko) & "' "
                End If
            End If
        End If
        If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG",
                  New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Integer() {100, 230},
                  New Boolean() {True, True}, enumMaster.GUDANG, ModuleProject.eJTrans.Master, "", "") = True Then
            txtGD2.Text = sValues(0)
        End If
    End Sub

    Private Sub txtGD2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGD2.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter opens the warehouse prompt only for an empty code or one missing from MGUDANG.
            ' A known code sends focus to the replacement serial. The existence check does not
            ' apply the prompt's TIPE or user filters.
            If txtGD2.Text = "" Or bValidFieldValue("MGUDANG", "KODE='" + SqlText(txtGD2.Text) + "'") = False Then
                sSQL = "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0') IN ('0','1') "
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    If Not bMultiCabang Then
                        If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                            If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" + SqlText(sUserName) + "'") = False Then
                                sSQL += "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" + SqlText(sUserName) + "')"
                            End If
                        End If
                    Else
                        If Not bAdaToko Then
                            sSQL += "AND CABANG='" & SqlText(sToko) & "' "
                        End If
                    End If
                End If
                If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG",
                          New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Integer() {100, 230},
                          New Boolean() {True, True}, enumMaster.GUDANG, ModuleProject.eJTrans.Master, "", "") = True Then
                    txtGD2.Text = sValues(0)
                Else
                    Exit Sub
                End If
            Else
                txtSNPengganti.Focus()
                Exit Sub
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 always opens the warehouse prompt, with the same TIPE, login-warehouse and branch
            ' filters as the button.
            sSQL = "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0') IN ('0','1') "
            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                If Not bMultiCabang Then
                    If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                        If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" + SqlText(sUserName) + "'") = False Then
                            sSQL += "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" + SqlText(sUserName) + "')"
                        End If
                    End If
                Else
                    If Not bAdaToko Then
                        sSQL += "AND CABANG='" & SqlText(sToko) & "' "
                    End If
                End If
            End If
            If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG",
                      New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Integer() {100, 230},
                      New Boolean() {True, True}, enumMaster.GUDANG, ModuleProject.eJTrans.Master, "", "") = True Then
                txtGD2.Text = sValues(0)
            Else
                Exit Sub
            End If
        End If
    End Sub

End Class
