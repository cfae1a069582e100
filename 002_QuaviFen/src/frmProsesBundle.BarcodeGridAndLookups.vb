Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Styles
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class frmProsesBundle
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub cmdHapus_Click(sender As Object, e As EventArgs) Handles cmdHapus.Click
        If Not cekPermission(iLevelUser, "T23", eTipeProses.Hapus, "") Then Exit Sub

        If MsgBox("No Faktur '" & txtFaktur.Text & "' akan di hapus?", vbQuestion + vbYesNo, "Perhatian") = vbYes Then
            If MsgBox("Anda yakin ingin menghapus data di atas?", vbQuestion + vbYesNo, "Perhatian") = vbYes Then
                If bValidFieldValue("TBUNDLEB", "NO_FAKTUR='" & txtFaktur.Text & "'") Then
                    MsgBox("Hapus Barang dahulu.", vbInformation, "Pesan") : Exit Sub
                End If

                sSQL = "DELETE FROM TBUNDLEA WHERE NO_FAKTUR=@NO_FAKTUR;"
                ExecuteParamSQL(sSQL, New MySqlParameter("@NO_FAKTUR", txtFaktur.Text))

                setTombol(True)
                ClearForm()

                cmdTambah.Focus()
            End If
        End If
    End Sub

    Private Sub RefreshGridBarcode()
        Try
            'display data in grid
            sSQL = "SELECT * FROM LPRINT_BARCODE WHERE NO_FAKTUR=@NO_FAKTUR "
            daRetail = New MySqlDataAdapter(sSQL, CN)
            daRetail.SelectCommand.Parameters.AddWithValue("@NO_FAKTUR", txtFaktur.Text)
            cbRetail = New MySqlCommandBuilder(daRetail)
            dtRetail = New DataTable
            daRetail.Fill(dtRetail)
            GridControl3.DataSource = dtRetail
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub SaveGridDataBarcode()
        'Save Data Grid
        Try
            Dim view As ColumnView = CType(GridControl3.FocusedView, ColumnView)
            view.CloseEditor()
            If view.UpdateCurrentRow() Then
                Dim cb As New MySqlCommandBuilder(daRetail)
                daRetail.UpdateCommand = cb.GetUpdateCommand()
                daRetail.Update(dtRetail)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ExecuteParamSQL(sql As String, ParamArray params() As MySqlParameter)
        Using da As New MySqlDataAdapter(sql, CN)
            Dim cmd As MySqlCommand = da.SelectCommand
            cmd.Parameters.AddRange(params)
            Dim bOpened As Boolean = False
            If cmd.Connection.State <> ConnectionState.Open Then
                cmd.Connection.Open()
                bOpened = True
            End If
            Try
                cmd.ExecuteNonQuery()
            Finally
                If bOpened Then cmd.Connection.Close()
            End Try
        End Using
    End Sub

    Private Sub cmdCetak_Click(sender As Object, e As EventArgs) Handles cmdCetak.Click
        ExecuteParamSQL("DELETE FROM LPRINT_BARCODE WHERE NO_FAKTUR=@NO_FAKTUR", New MySqlParameter("@NO_FAKTUR", txtFaktur.Text))
        sSQL = "INSERT INTO LPRINT_BARCODE(NO_FAKTUR,IMEI,NAMA,PILIH,HARGA,KET) " & vbCrLf
        sSQL = sSQL & "SELECT @NO_FAKTUR AS NO_FAKTUR,B.BARCODE,CONCAT(C.NAMA,', Rp. ',FORMAT(B.HARGA,0),',-/',B.SATUAN) AS NAMA,1 AS PILIH,B.TOTAL AS HARGA,CONCAT('Kotor : ',B.QTY,' ',B.SATUAN,'    |    ','Bersih : ',B.QTY2,' ',B.SATUAN) AS KET FROM TBUNDLEB B INNER JOIN MBARANG C ON B.KLP=C.KLP AND B.KODE=C.KODE WHERE B.NO_FAKTUR=@NO_FAKTUR"
        ExecuteParamSQL(sSQL, New MySqlParameter("@NO_FAKTUR", txtFaktur.Text))
        RefreshGridBarcode()

        ImageComboBoxEdit1.SelectedIndex = GetRegistry("KolomCetakBundle", 0)
        panelCetakBarcode.Location = New Point((Width / 2) - (panelCetakBarcode.Width / 2), (Height / 2) - (panelCetakBarcode.Height / 2))
        panelCetakBarcode.Visible = True
    End Sub

    Private Sub GridView1_CustomColumnDisplayText(sender As Object, e As CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        'Display Grid Row
        Dim column As GridColumn = e.Column
        If column.Name = "ROW_NO" Then
            If e.ListSourceRowIndex >= 0 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString + "."
            Else
                e.DisplayText = GridView1.RowCount.ToString + "."
            End If
        End If
    End Sub

    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT NAMA,KODE,INISIAL FROM MKLPBARANG", "MKLPBARANG", _
                      New String() {"Kelompok Barang", "Kode", "Inisial"}, _
                      False, _
                      New String() {"KODE"}, _
                      New Integer() {300, 100, 100}, _
                      New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtKlpBarang.Text = sValues(1)
    End Sub

    Private Sub txtKlpBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtKlpBarang.Text = "" Or Not bValidFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'") Then
                If ShowPrompt("Prompt Kelompok Barang", "SELECT NAMA,KODE,INISIAL FROM MKLPBARANG", "MKLPBARANG", _
                     New String() {"Kelompok Barang", "Kode", "Inisial"}, _
                     False, _
                     New String() {"KODE"}, _
                     New Integer() {300, 100, 100}, _
                     New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtKlpBarang.Text = sValues(1)
            Else
                txtKodeBarang.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT NAMA,KODE,INISIAL FROM MKLPBARANG", "MKLPBARANG", _
                                     New String() {"Kelompok Barang", "Kode", "Inisial"}, _
                                     False, _
                                     New String() {"KODE"}, _
                                     New Integer() {300, 100, 100}, _
                                     New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtKlpBarang.Text = sValues(1)
        End If
    End Sub

    Private Sub txtKodeBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKodeBarang.EditValueChanged
        txtNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "' AND KODE='" & MySqlHelper.EscapeString(txtKodeBarang.Text) & "'", "NAMA", "")
    End Sub

    Private Sub txtKodeBarang_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        sSQL = "SELECT * FROM (SELECT A.NAMA,A.PN,A.TRACKING,0 AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN FROM MBARANG A WHERE A.AKTIF=1) TBA "

        If ShowPromptBarang("Prompt Barang", sSQL, "MBARANG", New String() {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " "},
                      False,
                      New String() {"NAMA"},
                      New Integer() {380, 100, 20, 100, 100, 100, 0, 0, 0},
                      New Boolean() {True, False, True, False, True, True, False, False, False},
                     False) Then
            txtKlpBarang.Text = sValues(7)
            txtKodeBarang.Text = sValues(6)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKodeBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtKodeBarang.Text = "" Or Not bValidFieldValue("MBARANG", "KLP='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "' AND KODE='" & MySqlHelper.EscapeString(txtKodeBarang.Text) & "'") Then
                sSQL = "SELECT * FROM (SELECT A.NAMA,A.PN,A.TRACKING,0 AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN FROM MBARANG A WHERE A.AKTIF=1) TBA "

                If ShowPromptBarang("Prompt Barang", sSQL, "MBARANG", New String() {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " "},
                             False,
                             New String() {"NAMA"},
                             New Integer() {380, 100, 20, 100, 100, 100, 0, 0, 0},
                             New Boolean() {True, False, True, False, True, True, False, False, False},
                            False) Then
                    txtKlpBarang.Text = sValues(7)
                    txtKodeBarang.Text = sValues(6)
                    txtNamaBarang.Text = sValues(0)
                End If
            Else
                'save data
                If DataIsValid() Then
                    SimpanData()
                    RefreshGrid(txtFaktur.Text)
                    GridView1.RefreshData()

                    grdGrid.Focus()
                    GridView1.FocusedColumn = GridView1.VisibleColumns(1)
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT * FROM (SELECT A.NAMA,A.PN,A.TRACKING,0 AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN FROM MBARANG A WHERE A.AKTIF=1) TBA "

            If ShowPromptBarang("Prompt Barang", sSQL, "MBARANG", New String() {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " "},
                         False,
                         New String() {"NAMA"},
                         New Integer() {380, 100, 20, 100, 100, 100, 0, 0, 0},
                         New Boolean() {True, False, True, False, True, True, False, False, False},
                        False) Then
                txtKlpBarang.Text = sValues(7)
                txtKodeBarang.Text = sValues(6)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub SimpleButton15_Click(sender As Object, e As EventArgs) Handles SimpleButton15.Click
        panelCetakBarcode.Visible = False
    End Sub

    Private Sub CheckEdit1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckEdit1.CheckedChanged
        If CheckEdit1.Checked Then
            ExecuteParamSQL("UPDATE LPRINT_BARCODE SET PILIH=1 WHERE NO_FAKTUR=@NO_FAKTUR", New MySqlParameter("@NO_FAKTUR", txtFaktur.Text))
        Else
            ExecuteParamSQL("UPDATE LPRINT_BARCODE SET PILIH=0 WHERE NO_FAKTUR=@NO_FAKTUR", New MySqlParameter("@NO_FAKTUR", txtFaktur.Text))
        End If
        RefreshGridBarcode()
    End Sub

    Private Sub repBarang_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles repBarang.ButtonClick
        PromptInput()
    End Sub

    Private Sub PromptInput()
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
            With frmProsesBundleInput
                .txtFaktur.Text = txtFaktur.Text

                .txtKlpBarang.Text = txtKlpBarang.Text
                .txtNamaKel.Text = txtNamaKel.Text
                .txtKodeBarang.Text = txtKodeBarang.Text
                .txtNamaBarang.Text = txtNamaBarang.Text
                .txtQty.Value = 0
                .lblSatuan.Text = ""
                .txtQtyBersih.Value = 0
                .lblSatuan2.Text = ""

                .txtHargaBeli.Value = 0
                .txtHarga.Value = 0
                .txtTotal.Value = 0
                .txtTotalCopy.Value = 1
                .BarCodeControl1.Text = "0010000100001"
                .lblNamaBarang.Text = ""
                .lblBeratBersih.Text = ""
                .lblTotal.Text = 0

                .txtKodeBarang.Focus()
                .ShowDialog()
            End With
        End If
    End Sub

    Private Sub SimpleButton17_Click(sender As Object, e As EventArgs) Handles SimpleButton17.Click
        Dim Path As String = "LPrintBarcode2kolom.repx"
        If ImageComboBoxEdit1.SelectedIndex = 1 Then Path = "LPrintBarcode3kolom.repx"
        ShowReportRibbon(Application.StartupPath & "\Report\" & Path, "[NO_FAKTUR]='" & txtFaktur.Text & "' AND [PILIH]=1", New String() {}, New String() {}, "Print Barcode", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
        panelCetakBarcode.Visible = False
    End Sub

    Private Sub GridView1_FocusedColumnChanged(sender As Object, e As FocusedColumnChangedEventArgs) Handles GridView1.FocusedColumnChanged
        On Error Resume Next
        Select Case e.PrevFocusedColumn.FieldName
            Case "NAMA"
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString = "" Then
                    PromptInput()
                End If
        End Select
    End Sub

    Private Sub dtTgl_EditValueChanged(sender As Object, e As EventArgs) Handles dtTgl.EditValueChanged
    End Sub

    Private Sub repDelete_Click(sender As Object, e As EventArgs) Handles repDelete.Click
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub

        Dim barcode As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "BARCODE").ToString
        Dim fjual As String = GetFieldValue("TBUNDLEB", "BARCODE='" & barcode & "'", "IFNULL(FJUAL,'')", "").ToString
        Dim rec As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
        If MsgBox("Apakah anda yakin ingin menghapus barang bundle dengan barcode '" & barcode & "'?", vbQuestion + vbYesNo, "Perhatian") = vbYes Then
            If fjual <> "" Then MsgBox("Barcode tidak dapat dihapus karena sudah ada penjualan dengan No Faktur '" & fjual & "'.", vbInformation, "Validasi") : Exit Sub

            sSQL = "DELETE FROM TBUNDLEB WHERE NO_FAKTUR=@NO_FAKTUR AND RECNUM=@RECNUM"
            ExecuteParamSQL(sSQL, New MySqlParameter("@NO_FAKTUR", txtFaktur.Text), New MySqlParameter("@RECNUM", rec))

            RefreshGrid(txtFaktur.Text)
        End If
    End Sub

    Private Sub ImageComboBoxEdit1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ImageComboBoxEdit1.SelectedIndexChanged
        SaveRegistry("KolomCetakBundle", ImageComboBoxEdit1.SelectedIndex.ToString)
    End Sub

    Private Sub txtSupp_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtSupp.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER WHERE AKTIF=1", "MSUPPLIER", _
                                               New String() {"Nama", "Kode", "Alamat"}, _
                                               True, _
                                               New String() {"NAMA"}, _
                                               New Integer() {250, 100, 350}, _
                                               New Boolean() {True, True, True}, enumMaster.SUPPLIER, eJTrans.Master, "", "") Then txtSupp.Text = sValues(1)
    End Sub

    Private Sub txtSupp_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp.EditValueChanged
        txtNamaSupp.Text = GetFieldValue("MSUPPLIER", "KODE='" & MySqlHelper.EscapeString(txtSupp.Text) & "' AND AKTIF=1", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtSupp.Text = "" Or Not bValidFieldValue("MSUPPLIER", "KODE='" & MySqlHelper.EscapeString(txtSupp.Text) & "'") Then
                If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER WHERE AKTIF=1", "MSUPPLIER", _
                                                               New String() {"Nama", "Kode", "Alamat"}, _
                                                               True, _
                                                               New String() {"NAMA"}, _
                                                               New Integer() {250, 100, 350}, _
                                                               New Boolean() {True, True, True}, enumMaster.SUPPLIER, eJTrans.Master, "", "") Then txtSupp.Text = sValues(1)
            Else
                txtGD_d.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER WHERE AKTIF=1", "MSUPPLIER", _
                                                           New String() {"Nama", "Kode", "Alamat"}, _
                                                           True, _
                                                           New String() {"NAMA"}, _
                                                           New Integer() {250, 100, 350}, _
                                                           New Boolean() {True, True, True}, enumMaster.SUPPLIER, eJTrans.Master, "", "") Then txtSupp.Text = sValues(1)
        End If
    End Sub

    Private Sub txtGD_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD_d.EditValueChanged
        txtNamaGD_d.Text = GetFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtGD_d.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtGD_d_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtGD_d.ButtonClick
        sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
        If Not bMultiCabang Then
            'single toko
            If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & sUserName & "'") Then
                        sSQL = sSQL & "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & sUserName & "')"
                    End If
                End If
            End If
        Else
            'multi cabang
            If Not bAdaToko Then sSQL = sSQL & "AND CABANG='" & sToko & "' "
        End If

        If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", _
                                              New String() {"Nama", "Alamat", "Kode"}, _
                                              True, _
                                              New String() {"KODE"}, _
                                              New Integer() {250, 230, 100}, _
                                              New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtGD_d.Text = sValues(2)
    End Sub

    Private Sub txtGD_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtGD_d.Text = "" Or Not bValidFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtGD_d.Text) & "'") Then
                sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
                If Not bMultiCabang Then
                    'single toko
                    If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                        If sUserName.ToUpper <> "ADMINISTRATOR" Then
                            If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & sUserName & "'") Then
                                sSQL = sSQL & "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & sUserName & "')"
                            End If
                        End If
                    End If
                Else
                    'multi cabang
                    If Not bAdaToko Then sSQL = sSQL & "AND CABANG='" & sToko & "' "
                End If

                If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", _
                                              New String() {"Nama", "Alamat", "Kode"}, _
                                              True, _
                                              New String() {"KODE"}, _
                                              New Integer() {250, 230, 100}, _
                                              New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtGD_d.Text = sValues(2)
            Else
                'save data
                If DataIsValid() Then
                    SimpanData()
                    RefreshGrid(txtFaktur.Text)
                    GridView1.RefreshData()

                    grdGrid.Focus()
                    GridView1.FocusedColumn = GridView1.VisibleColumns(1)
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
            If Not bMultiCabang Then
                'single toko
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & sUserName & "'") Then
                            sSQL = sSQL & "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & sUserName & "')"
                        End If
                    End If
                End If
            Else
                'multi cabang
                If Not bAdaToko Then sSQL = sSQL & "AND CABANG='" & sToko & "' "
            End If

            If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", _
                                               New String() {"Nama", "Alamat", "Kode"}, _
                                               True, _
                                               New String() {"KODE"}, _
                                               New Integer() {250, 230, 100}, _
                                               New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtGD_d.Text = sValues(2)
        End If
    End Sub

    Private Sub txtHargaBeli_KeyDown(sender As Object, e As KeyEventArgs) Handles txtHargaBeli.KeyDown
        If e.KeyCode = Keys.Enter Then
            SimpleButton2.PerformClick()
        End If
    End Sub
End Class
