' Handles the toolbar and detail-grid actions for a transaction keyed by the invoice number in
' txtFaktur, with its header in TGANTIRETUR2A, its detail rows in TGANTIRETUR2B and spareparts in
' TGANTIRETUR2C. cmdUbah_Click enters edit mode only when no receipt or credit note references the
' invoice, and it takes a lock with LOCKED that cmdSimpan_Click later releases with UNLOCKED.
' Detail rows are added or opened through the frmGantiRetur2Input dialog. DeleteGrid removes a row
' and undoes its link in TRETURJUAL2C, then recomputes serial status and stock. The methods share
' form-level state (bEdit, sSQL, sValues, eTipeCetak, AttributToko); AttributToko is filled by
' cmdCetak_Click before SimpleButton1_Click prints with it.
Imports DevExpress.XtraEditors.Controls
Imports BELREVEX.CELLULAR

Partial Public Class frmGantiRetur2
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variable Form"
    'tambahan
#End Region

#Region "Proses Pengolahan Data"
    ''' <summary>
    ''' Doubles backslashes first and then single quotes, so the value can sit inside a
    ''' single-quoted SQL literal; for example a\'b becomes a\\'b and then a\\''b. Reversing the
    ''' order would not change this input, but each step must run once only.
    ''' </summary>
    Private Shared Function EscapeSql(ByVal sValue As String) As String
        Return Replace(Replace(sValue, "\", "\\"), "'", "''")
    End Function
    ''' <summary>
    ''' The checks run in this order: the period lock (LockTransaksi returning True blocks), then
    ''' permission, then existing receipts, then existing credit notes, then the invoice lock. Edit
    ''' mode starts only when every check passes.
    ''' </summary>
    Private Sub cmdUbah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUbah.Click
        If LockTransaksi(16, Me.txtFaktur.Text, Me.dtTgl.DateTime, True, False) Then Exit Sub
        If Not CekPermission(iLevelUser, "RS6", eTipeProses.Ubah, "") Then Exit Sub
        Dim dsCheckASTPNR As New DataSet
        Dim asQuery As String = ""
        ' GROUP BY folds several detail lines of the same voucher into one, so two TPENERIMAANB
        ' rows for one voucher give a single line in the message.
        dsCheckASTPNR = GetDataSet("TPENERIMAANB", "SELECT A.VOUCHER,A.TGL FROM TPENERIMAANA A INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER WHERE B.NO_FAKTUR='" & EscapeSql(Me.txtFaktur.Text) & "' GROUP BY VOUCHER,TGL")
        If dsCheckASTPNR.Tables("TPENERIMAANB").Rows.Count > 0 Then
            For z As Integer = 0 To dsCheckASTPNR.Tables("TPENERIMAANB").Rows.Count - 1
                ' Each voucher adds one line of the form "VOUCHER : x ,TGL : dd/MM/yyyy", and all
                ' of them are shown in one message box.
                asQuery = asQuery + "VOUCHER : " & dsCheckASTPNR.Tables("TPENERIMAANB").Rows(z)("VOUCHER").ToString() & " ,TGL : " & Format(CDate(dsCheckASTPNR.Tables("TPENERIMAANB").Rows(z)("TGL").ToString()), "dd/MM/yyyy").ToString() & " " & vbCrLf
            Next
            MsgBox("'" + Me.txtFaktur.Text + "' tidak bisa di ubah karena sudah ada penerimaan." & vbCrLf & asQuery, MsgBoxStyle.Information, "Pesan")
        Else
            Dim dsCheckNotaKredit As New DataSet
            Dim asQueryNK As String = ""
            ' The credit-note check runs only when no receipt was found, so the message lists at
            ' most one kind of blocking document.
            dsCheckNotaKredit = GetDataSet("TNOTAKREDITB", "SELECT A.VOUCHER,A.TGL FROM TNOTAKREDITA A INNER JOIN TNOTAKREDITB B ON A.VOUCHER=B.VOUCHER WHERE B.NO_FAKTUR='" & EscapeSql(Me.txtFaktur.Text) & "' GROUP BY VOUCHER,TGL")
            If dsCheckNotaKredit.Tables("TNOTAKREDITB").Rows.Count > 0 Then
                For z As Integer = 0 To dsCheckNotaKredit.Tables("TNOTAKREDITB").Rows.Count - 1
                    asQueryNK = asQueryNK + "VOUCHER : " & dsCheckNotaKredit.Tables("TNOTAKREDITB").Rows(z)("VOUCHER").ToString() & " ,TGL : " & Format(CDate(dsCheckNotaKredit.Tables("TNOTAKREDITB").Rows(z)("TGL").ToString()), "dd/MM/yyyy").ToString() & " " & vbCrLf
                Next
                MsgBox("'" + Me.txtFaktur.Text + "' tidak bisa di ubah karena sudah ada notakredit." & vbCrLf & asQueryNK, MsgBoxStyle.Information, "Pesan")
            Else
                ' If another session already holds the invoice lock, the handler exits silently
                ' without entering edit mode. Otherwise it takes the lock here, and
                ' cmdSimpan_Click releases it.
                If Not bFakturLocked(eJTrans.GantiRetur, Me.txtFaktur.Text) Then
                    LOCKED(eJTrans.GantiRetur, Me.txtFaktur.Text)
                Else
                    Exit Sub
                End If
                ' From here on the form is in edit mode. Customer and salesman become read-only
                ' with their browse buttons hidden, and bEdit = True keeps
                ' txtPelanggan_EditValueChanged from overwriting txtTerm.
                setTombol(False)
                bEdit = True
                Me.cmdCetak.Enabled = False
                Me.cmdUbah.Enabled = False
                Me.cmdHapus.Enabled = False
                Me.cmdPrev.Enabled = False
                Me.cmdNext.Enabled = False
                Me.cmdTabel.Enabled = False
                LockedControl(True)
                Me.txtPelanggan.Properties.ReadOnly = True
                Me.txtPelanggan.Properties.Buttons(0).Visible = False
                Me.txtSalesman.Properties.ReadOnly = True
                Me.txtSalesman.Properties.Buttons(0).Visible = False
                Me.txtToko.Enabled = False
                Me.txtRef.Focus()
                ' Timer1 runs only while editing; cmdSimpan_Click turns it off again.
                Timer1.Enabled = True

                ' Stamps the editing user into LAST_USER_PRINT and the client-side time, formatted
                ' yyyy/MM/dd HH:mm:ss, into LOE.
                ExecuteSQL("UPDATE TGANTIRETUR2A SET LAST_USER_PRINT='" + EscapeSql(sUserName) + "',LOE='" + Now().ToString("yyyy/MM/dd HH:mm:ss") + "' WHERE NO_FAKTUR='" & EscapeSql(Me.txtFaktur.Text) & "'")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Validation comes first, so an invalid entry leaves the form in edit mode and keeps the lock.
    ''' After SimpanData, RefreshGrid reloads the rows of the saved invoice before the lock is
    ''' released and the buttons are restored.
    ''' </summary>
    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        If Not DataIsValid() Then Exit Sub
        SimpanData()
        RefreshGrid(txtFaktur.Text, "")
        UNLOCKED(eJTrans.GantiRetur, Me.txtFaktur.Text)
        Me.cmdSimpan.Enabled = False
        Me.cmdCetak.Enabled = True
        cmdTambah.Enabled = True
        Me.cmdTabel.Enabled = True
        Me.cmdHapus.Enabled = True
        Me.cmdPrev.Enabled = True
        Me.cmdNext.Enabled = True
        Me.LockedControl(False)
        Me.cmdCetak.Focus()
        Timer1.Enabled = False
        Me.AutoRefresh.Visible = False
    End Sub
    ''' <summary>
    ''' Only rows with JFORM=1 are listed. With bMultiCabang set and bAdaToko not set, the list is
    ''' also limited to branch sToko; when bAdaToko is set, rows from every branch appear.
    ''' </summary>
    Private Sub cmdTabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTabel.Click
        If bMultiCabang Then
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.NETTO,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TGANTIRETUR2A A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE WHERE A.JFORM=1 " & IIf(bAdaToko, "", "AND A.CABANG='" & EscapeSql(sToko) & "' ")
        Else
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.NETTO,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TGANTIRETUR2A A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE WHERE A.JFORM=1 "
        End If
        ' Online mode restricts the list to the last three months, measured from the database
        ' server's NOW().
        If bONLINE Then
            sSQL = sSQL & "AND A.TGL >= NOW()-INTERVAL 3 MONTH "
        End If
        ' The eight captions, eight widths and eight visibility flags match the eight selected
        ' columns by position, and the list is sorted by BUKTI descending. After a pick,
        ' sValues(0) holds BUKTI, the invoice number that RefreshData loads.
        If ShowPrompt("Prompt Ganti Service Pelanggan", sSQL, "TGANTIRETUR2A", _
                      New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto", "Cetak", "User", "User Edit"}, _
                      IIf(Not bAdaToko, False, True), New String() {"BUKTI DESC"}, _
                      New Integer() {150, 100, 100, 200, 100, 60, 150, 150}, _
                      New Boolean() {True, True, True, True, True, True, True, True}, _
                      enumMaster.BUKAN_MASTER, eJTrans.GantiRetur2, "", "") = True Then
            Call RefreshData(sValues(0))
            Me.cmdCetak.Enabled = True
            cmdTambah.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Only the header row is deleted here. Deletion is refused while any TGANTIRETUR2B row
    ''' remains, so detail rows must first go through DeleteGrid, which reverses their stock and
    ''' serial effects.
    ''' </summary>
    Private Sub cmdHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHapus.Click
        If LockTransaksi(16, Me.txtFaktur.Text, Me.dtTgl.DateTime, True, False) Then Exit Sub
        If Not CekPermission(iLevelUser, "RS6", eTipeProses.Hapus, "") Then Exit Sub
        If MsgBox("No Faktur '" & Me.txtFaktur.Text & "' akan di hapus?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
            ' A True result means a detail row still exists for this invoice.
            If bValidFieldValue("TGANTIRETUR2B", "NO_FAKTUR='" & EscapeSql(Me.txtFaktur.Text) & "'") Then
                MsgBox("Hapus Barang dahulu.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If

            sSQL = "DELETE FROM TGANTIRETUR2A WHERE NO_FAKTUR='" & EscapeSql(Me.txtFaktur.Text) & "'"
            Call ExecuteSQL(sSQL)
            Me.LockedControl(False)
            setTombol(True)
            ClearForm()
            Me.cmdTambah.Focus()
        End If
    End Sub
    ''' <summary>
    ''' The paper type is reset to index 0, which SimpleButton1_Click maps to half continuous form.
    ''' A user named ADMINISTRATOR (any case) skips the period lock check; everyone else is blocked
    ''' when LockTransaksi returns True.
    ''' </summary>
    Private Sub cmdCetak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCetak.Click
        cboTipeKertas.SelectedIndex = 0
        If Not CekPermission(iLevelUser, "RS6", eTipeProses.Cetak, "") Then Exit Sub
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            If LockTransaksi(16, Me.txtFaktur.Text, Me.dtTgl.DateTime, True, False) Then Exit Sub
        End If
        If GridView1.RowCount < 1 Then
            MsgBox("Tidak ada detil yang bisa di cetak.", MsgBoxStyle.Information, "Message")
            Exit Sub
        Else
            Me.panelMedia.Visible = False
            Me.PanelTipeCetak.Visible = True
            ' Centres PanelCetak on the form; for example, a form 1000 wide with a panel 400 wide
            ' gives X = 500 - 200 = 300.
            Me.PanelCetak.Location = New Point((Me.Width / 2) - (Me.PanelCetak.Width / 2), (Me.Height / 2) - (Me.PanelCetak.Height / 2))
            Me.PanelCetak.Visible = True
            Me.SimpleButton9.Focus()
            ' Fills AttributToko, which SimpleButton1_Click reads for the report header. It uses
            ' the form's own store when bAdaToko is set and the session store sToko otherwise.
            If bAdaToko Then
                GetAttributToko(Me.txtToko.Text)
            Else
                GetAttributToko(sToko)
            End If
        End If
    End Sub
    Private Sub txtPelanggan_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan.ButtonClick
        ' Column order is NAMA, KODE, AL1, so sValues(1) is the customer code. Setting the text
        ' fires txtPelanggan_EditValueChanged, which fills the name.
        If ShowPrompt("Prompt Pelanggan", _
                      "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE AKTIF=1", _
                      "MPELANGGAN", _
                      New String() {"Nama", "Kode", "Alamat"}, True, _
                      New String() {"NAMA"}, _
                      New Integer() {250, 100, 230}, _
                      New Boolean() {True, True, True}, enumMaster.PELANGGAN, eJTrans.Master, "", "") = True Then
            Me.txtPelanggan.Text = sValues(1)
            ' The salesman defaults to the customer's SALESMAN; assigning it fires
            ' txtSalesman_EditValueChanged, which fills the salesman name.
            Me.txtSalesman.Text = GetFieldValue("MPELANGGAN", "KODE='" & EscapeSql(Me.txtPelanggan.Text) & "'", "SALESMAN", "").ToString()
        End If
    End Sub
    Private Sub txtPelanggan_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPelanggan.EditValueChanged
        ' The AKTIF=1 filter makes an inactive or unknown code show an empty name.
        Me.txtNamaPelanggan.Text = GetFieldValue("MPELANGGAN", "KODE='" & EscapeSql(Me.txtPelanggan.Text) & "' AND AKTIF=1", "NAMA", "").ToString()
        ' The customer's TERM is copied only for a new entry and only while txtTerm is 0, so a
        ' term typed by hand is kept.
        If Not bEdit Then
            If Me.txtTerm.Value = 0 Then Me.txtTerm.Value = CInt(GetFieldValue("MPELANGGAN", "KODE='" & EscapeSql(Me.txtPelanggan.Text) & "'", "TERM", ""))
        End If
    End Sub
    Private Sub txtSalesman_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        If ShowPrompt("Prompt Salesman", _
                    "SELECT NAMA,KODE FROM MSALESMAN WHERE AKTIF=1", _
                    "MSALESMAN", _
                    New String() {"Nama", "Kode"}, True, _
                    New String() {"NAMA"}, _
                    New Integer() {250, 100}, _
                    New Boolean() {True, True}, enumMaster.SALESMAN, eJTrans.Master, "", "") = True Then
            ' Columns are NAMA, KODE, so sValues(1) is the salesman code.
            Me.txtSalesman.Text = sValues(1)
        End If
    End Sub
    Private Sub txtSalesman_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSalesman.EditValueChanged
        Me.txtNamaSalesman.Text = GetFieldValue("MSALESMAN", "KODE='" & EscapeSql(Me.txtSalesman.Text) & "' AND AKTIF=1", "NAMA", "").ToString()
    End Sub
    Private Sub DeleteGrid()
        ' A row can be removed only while saving is possible, when the grid has more than one row,
        ' and when the focused row is not the new-item row.
        If cmdSimpan.Enabled = False Then Exit Sub
        If GridView1.RowCount <= 1 Then Exit Sub
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        If MsgBox("Apakah anda yakin ingin menghapus Imei ini?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then
            Dim sKodeSN As String
            Dim sKlpBarang As String
            Dim sKodeBarang As String
            Dim sInpos As String
            Dim sRecnum As String
            Dim sKodeSNRetur As String
            Dim sKlpBarangRetur As String
            Dim sKodeBarangRetur As String
            Dim sInposRetur As String
            sKodeSN = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "SN").ToString()
            sKlpBarang = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString()
            sKodeBarang = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString()
            sInpos = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "INPOS").ToString()
            sRecnum = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString()

            sKodeSNRetur = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "SN_RETUR").ToString()
            sKlpBarangRetur = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP_RETUR").ToString()
            sKodeBarangRetur = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE_RETUR").ToString()
            sInposRetur = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "INPOS_RETUR").ToString()

            ' The INPOS stored in the grid row must still match the current STATUS_SN of the
            ' returned serial. If the serial has moved since, StatusSN is shown and nothing is
            ' deleted. The replacement serial is checked the same way next.
            If sInposRetur <> GetFieldValue("STATUS_SN", "SN='" & EscapeSql(sKodeSNRetur) & "'", "INPOS", "").ToString() Then
                StatusSN(sKodeSNRetur, "", False)
                Exit Sub
            End If
            If sInpos <> GetFieldValue("STATUS_SN", "SN='" & EscapeSql(sKodeSN) & "'", "INPOS", "").ToString() Then
                StatusSN(sKodeSN, "", False)
                Exit Sub
            End If
            ' Any sparepart row for this invoice blocks deleting any detail row, not only the
            ' focused one.
            If bValidFieldValue("TGANTIRETUR2C", "NO_FAKTUR='" & EscapeSql(Me.txtFaktur.Text) & "'") Then
                MsgBox("Hapus data sparepart dahulu...", MsgBoxStyle.Information, "Error")
                Exit Sub
            End If
            ' The row is deleted by RECNUM, and then the TRETURJUAL2C line that points to this
            ' invoice and this replacement IMEI has all of its replacement fields cleared.
            sSQL = "DELETE FROM TGANTIRETUR2B WHERE RECNUM='" & EscapeSql(sRecnum) & "'"
            ExecuteSQL(sSQL)
            sSQL = "UPDATE TRETURJUAL2C SET BUKTI_GANTI='',IMEI_GANTI='',HARGA_GANTI=0,KLP_GANTI='',KODE_GANTI='',NAMA_GANTI='',TGL_GANTI=NULL,REF_GANTI='' WHERE BUKTI_GANTI='" & EscapeSql(Me.txtFaktur.Text) & "' AND IMEI_GANTI='" & EscapeSql(sKodeSN) & "'"
            ExecuteSQL(sSQL)
            ' Serial status and stock for both items are recomputed only after the detail row is
            ' gone and the return line is unlinked. Stock is recomputed for store sToko.
            UpdateStatusAkhirSN(sKodeSNRetur)
            UpdateStatusAkhirSN(sKodeSN)
            ExecuteSQL("CALL sp_HitungStock('" & EscapeSql(sToko) & "','" & EscapeSql(sKlpBarangRetur) & "','" & EscapeSql(sKodeBarangRetur) & "')")
            ExecuteSQL("CALL sp_HitungStock('" & EscapeSql(sToko) & "','" & EscapeSql(sKlpBarang) & "','" & EscapeSql(sKodeBarang) & "')")
            RefreshGrid(txtFaktur.Text, "")
        End If
    End Sub
    ''' <summary>
    ''' TOTAL = HARGA * QTY - DISC, where DISC is an amount, not a percentage; for example 100000 *
    ''' 2 - 5000 = 195000. A null or non-numeric cell makes the cast fail, and the message box shows
    ''' the error.
    ''' </summary>
    Private Sub HitTotalGrid()
        ''Perhitungan
        Try
            Dim dTot As Double
            Dim dNetto As Double
            Dim dDisc As Double
            dTot = CType(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA"), Double) * CType(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"), Double)
            dDisc = CType(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "DISC"), Double)
            dNetto = dTot - dDisc
            Me.GridView1.SetRowCellValue(Me.GridView1.FocusedRowHandle, "TOTAL", dNetto)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub GridView1_FocusedColumnChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GridView1.FocusedColumnChanged
        ' On Error Resume Next ignores errors such as a missing previous column or a null cell
        ' value.
        On Error Resume Next
        Select Case e.PrevFocusedColumn.FieldName
            ' Leaving SN_RETUR empty pulls focus back to it and opens the input dialog, and
            ' bPromptGrid records that the prompt was raised from the grid.
            Case "SN_RETUR"
                If CType(Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "SN_RETUR"), String) = "" Then
                    GridView1.FocusedColumn = GridView1.Columns("SN_RETUR")
                    PromptBRG()
                    bPromptGrid = True
                End If
        End Select
    End Sub
    Private Sub GridView1_InvalidRowException(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles GridView1.InvalidRowException
        ' NoAction suppresses the grid's own error dialog for a row that fails validation.
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub
    Private Sub PromptBRG()
        ' The dialog opens modally, only in edit or new mode and only from the new-item row.
        If Me.cmdSimpan.Enabled = False Then Exit Sub
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
            frmGantiRetur2Input.ShowDialog()
        End If
    End Sub
    Private Sub reLookNama_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles reLookNama.ButtonClick
        ' For the new-item row, the dialog is reset to add mode with both serial editors writable
        ' and their browse buttons visible.
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
            frmGantiRetur2Input.bEdit = False
            frmGantiRetur2Input.txtSNLama.Properties.ReadOnly = False
            frmGantiRetur2Input.txtSNLama.Properties.Buttons(0).Visible = True
            frmGantiRetur2Input.txtSNPengganti.Properties.ReadOnly = False
            frmGantiRetur2Input.txtSNPengganti.Properties.Buttons(0).Visible = True
            PromptBRG()
        Else
            ' For an existing row, the stored detail is loaded by RECNUM and the serials are
            ' locked. The dialog is shown non-modally, owned by this form, with SimpleButton3
            ' visible. If RECNUM matches no row, nothing is shown.
            With frmGantiRetur2Input
                .bEdit = True
                sSQL = "SELECT * FROM TGANTIRETUR2B WHERE RECNUM='" & EscapeSql(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString()) & "'"
                Dim dsGantiRetur As New DataSet
                dsGantiRetur = GetDataSet("TGANTIRETUR2B", sSQL)
                If dsGantiRetur.Tables("TGANTIRETUR2B").Rows.Count > 0 Then
                    .txtSNLama.Properties.ReadOnly = True
                    .txtSNLama.Properties.Buttons(0).Visible = False
                    .txtSNPengganti.Properties.ReadOnly = True
                    .txtSNPengganti.Properties.Buttons(0).Visible = False
                    .txtSNLama.Text = dsGantiRetur.Tables("TGANTIRETUR2B").Rows(0)("SN_RETUR").ToString
                    .txtNoFaktur.Text = dsGantiRetur.Tables("TGANTIRETUR2B").Rows(0)("NO_RETUR").ToString
                    .txtNamaBarang.Text = dsGantiRetur.Tables("TGANTIRETUR2B").Rows(0)("NAMA_RETUR").ToString
                    .txtGDRetur.Text = dsGantiRetur.Tables("TGANTIRETUR2B").Rows(0)("GD_RETUR").ToString
                    .memoKerusakan.Text = dsGantiRetur.Tables("TGANTIRETUR2B").Rows(0)("KERUSAKAN").ToString
                    .txtSNPengganti.Text = dsGantiRetur.Tables("TGANTIRETUR2B").Rows(0)("SN").ToString
                    .txtNamaBarang2.Text = dsGantiRetur.Tables("TGANTIRETUR2B").Rows(0)("NAMA").ToString
                    .txtGD2.Text = dsGantiRetur.Tables("TGANTIRETUR2B").Rows(0)("GD").ToString
                    ' These casts fail if the column holds DBNull.
                    .txtHargaModal.Value = CType(dsGantiRetur.Tables("TGANTIRETUR2B").Rows(0)("HARGA_MODAL"), Double)
                    .txtHarga.Value = CType(dsGantiRetur.Tables("TGANTIRETUR2B").Rows(0)("HARGA_RETUR"), Double)
                    .txtHarga2.Value = CType(dsGantiRetur.Tables("TGANTIRETUR2B").Rows(0)("HARGA"), Double)
                    .txtRecnum.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString()
                    .SimpleButton3.Visible = True
                    .Show(Me)
                End If
            End With
        End If
    End Sub
    Private Sub reLookNama_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles reLookNama.KeyDown
        ' F1 opens the same input dialog as the grid's button, under the same conditions.
        If e.KeyCode = Keys.F1 Then
            PromptBRG()
        End If
    End Sub
    Private Sub txtTerm_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTerm.EditValueChanged
        ' Due date = transaction date + term in days; for example, 1 March with term 30 gives 31
        ' March. It is recalculated only when the term changes.
        Me.dtJTGL.DateTime = Me.dtTgl.DateTime.AddDays(CType(txtTerm.Value, Double))
    End Sub
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        ' The eight parameter names pair with the eight values by position.
        Dim ssParamName() As String = New String() {"lblJudul", "NamaPerusahaan", "AL1", "AL2", "Telp", "Fax", "sUser", "sKota"}
        ' sUser joins the first three letters of the creating user and of the current user, in
        ' upper case: creator andi and printer budi give AND/BUD. sKota reads as city, day, month
        ' name and year.
        Dim asValues() As String = New String() {GetFieldValue("MSYSTEM", "", "JF6", "").ToString(), _
                                                 AttributToko.sNama, _
                                                 AttributToko.sAlamat1, _
                                                 AttributToko.sAlamat2, _
                                                 AttributToko.sTelp, _
                                                 AttributToko.sFax, _
                                                 Strings.Left(GetFieldValue("TGANTIRETUR2A", "NO_FAKTUR='" & EscapeSql(Me.txtFaktur.Text) & "'", "USER_NAME", "").ToString(), 3).ToUpper & "/" & Strings.Left(sUserName, 3).ToUpper, _
                                                 AttributToko.sKota & " , " & dtTgl.DateTime.Day & " " & GetNamaBulan(dtTgl.DateTime.Month) & " " & dtTgl.DateTime.Year}
        Dim NamaReport As String = ""
        ' eTipeCetak chooses the report layout: standard, with prices, or with spareparts.
        Select Case eTipeCetak
            Case tipeCetak.FakturStandard
                NamaReport = "FGantiRetur2New"
            Case tipeCetak.FakturDenganHarga
                NamaReport = "FGantiRetur2NewDH"
            Case tipeCetak.FakturDenganSparepart
                NamaReport = "FGantiRetur2NewSP"
        End Select
        ' The report is filtered to this invoice. Paper index 0 selects half continuous form, and
        ' any other index selects full continuous form.
        ShowReportRibbon(Application.StartupPath & "\Report\" & NamaReport & ".repx", _
           "[NO_FAKTUR] = '" & Me.txtFaktur.Text & "'", _
           ssParamName, asValues, "Print Faktur Ganti Retur", False, True, "", "", Nothing, Nothing, eJTrans.GantiRetur2, txtFaktur.Text, False, 1, IIf(cboTipeKertas.SelectedIndex = 0, eTipeKertas.HalfContinousForm, eTipeKertas.FullContinousForm), "", "", Nothing)
        ' The invoice is reloaded after printing, and the print panel is hidden.
        Call RefreshData(txtFaktur.Text)
        Me.PanelCetak.Visible = False
    End Sub
    Private Sub SimpleButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton5.Click

    End Sub
    Private Sub SimpleButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton4.Click

    End Sub
    Private Sub SimpleButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton3.Click

    End Sub
#End Region
End Class
