' Handles keyboard shortcuts, the toolbar buttons, saving and grid-row deletion for an
' opening-stock transaction. The transaction is kept as a header row in TPERSEDIAANAWALA, item
' rows in TPERSEDIAANAWALB and serial-number rows in TPERSEDIAANAWALC, all keyed by the number in
' txtFaktur. Button enabled states serve as the form's mode: cmdTambah enabled means browsing, and
' cmdSimpan enabled means a record is being entered or edited. Add or edit switches into editing.
' The first save of a new record only writes the header and stays in editing. A later save
' finalises the record, releases the lock taken by edit and returns to browsing.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient
Partial Public Class frmPersediaanAwal
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Escape acts in priority order: it closes the print panel if open, otherwise closes the form
    ''' in browse mode, otherwise cancels when printing is enabled. Function keys only click buttons
    ''' that are currently enabled, so shortcuts follow the same mode rules as the mouse.
    ''' </summary>
    Private Sub frmPersediaanAwal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If PanelCetak.Visible = True Then
                PanelCetak.Visible = False
            ElseIf cmdTambah.Enabled = True Then
                Close()
            ElseIf cmdCetak.Enabled = True Then
                Call Batal()
                cmdCetak.Enabled = False
            End If
        ElseIf e.KeyCode = Keys.F3 Then     'SEARCHING BOX AKTIF *****************************************
            ' Toggles the search panel only when the grid has more than one row; hiding it clears
            ' the search text and reloads the grid with an empty filter.
            If GridView1.RowCount > 1 Then
                If panelSearch.Visible = False Then
                    panelSearch.Visible = True
                    txtSearch.Focus()
                Else
                    panelSearch.Visible = False
                    txtSearch.Text = ""
                    RefreshGrid(txtFaktur.Text, "")
                End If
            End If
        ElseIf e.KeyCode = Keys.F4 Then
            If cmdTambah.Enabled = True Then cmdTambah.PerformClick()
        ElseIf e.KeyCode = Keys.F5 Then
            If cmdUbah.Enabled = True Then cmdUbah.PerformClick()
        ElseIf e.KeyCode = Keys.F6 Then
            If cmdHapus.Enabled = True Then cmdHapus.PerformClick()
        ElseIf e.KeyCode = Keys.F7 Then
            If cmdTabel.Enabled = True Then cmdTabel.PerformClick()
        ElseIf e.KeyCode = Keys.F8 Then
            If cmdCetak.Enabled = True Then cmdCetak.PerformClick()
        ElseIf e.KeyCode = Keys.F12 Then
            ' F12 calls simpan directly, the same routine the save button runs, but only while
            ' saving is enabled.
            If cmdSimpan.Enabled = True Then simpan()
        ElseIf e.Control And e.KeyCode = Keys.I Then
            ' bDariForm is set before each of the two dialogs opens.
            bDariForm = True
            frmSN()
        ElseIf e.Control And e.KeyCode = Keys.E Then
            bDariForm = True
            frmEdit()
        ElseIf e.Control And e.KeyCode = Keys.Right Then
            If cmdNext.Enabled = True Then cmdNext.PerformClick()
        ElseIf e.Control And e.KeyCode = Keys.Left Then
            If cmdPrev.Enabled = True Then cmdPrev.PerformClick()
        ElseIf e.Shift And e.KeyCode = Keys.F1 Then
            ' Edit history is shown only for a number that already has a header row.
            If bValidFieldValue("TPERSEDIAANAWALA", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'") = False Then Exit Sub
            ShowInfoUserEdit(eJTrans.PersediaanBarang, txtFaktur.Text)
        End If
    End Sub

    ''' <summary>
    ''' Starts the form in browse mode with editing locked and printing off until a record is
    ''' loaded.
    ''' </summary>
    Private Sub frmPersediaanAwal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetLookUpGD()
        Call LockedControl(False)
        cmdTambah.Focus()
        SetIconToolbar()
        setTombol(True)
        cmdCetak.Enabled = False
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        ' Store fields appear only when bAdaToko is set.
        If bAdaToko = True Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
        ' For anyone other than the ADMINISTRATOR user and the ADMIN level, the HARGA and TOTAL
        ' columns take the value of bHideHPP as their visibility.
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            If iLevelUser.ToUpper <> "ADMIN" Then
                GridView1.Columns("HARGA").Visible = bHideHPP
                GridView1.Columns("TOTAL").Visible = bHideHPP
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sizes follow the form, e.g. form height 700 with PanelControl2 at 100 gives PanelControl1
    ''' 580 high and the grid 420 high.
    ''' </summary>
    Private Sub frmPersediaanAwal_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        PanelControl1.Width = Width - 20
        PanelControl1.Height = Height - PanelControl2.Height - 20
        grdGrid.Height = Height - 280
    End Sub

    Private Sub cmdTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        ' Adding requires the add permission; in trial mode more than 50 existing headers block
        ' it, so a count of 50 still allows one more.
        If cekPermission(iLevelUser, "T1", eTipeProses.Tambah) = False Then Exit Sub
        '---------------------trial version
        If bTrial Then
            sSQL = "SELECT COUNT(NO_FAKTUR) AS JUMLAH FROM TPERSEDIAANAWALA"
            Dim ds As New DataSet
            ds = GetDataSet("TPERSEDIAANAWALA", sSQL)
            If CDbl(ds.Tables("TPERSEDIAANAWALA").Rows(0).Item("JUMLAH")) > 50 Then
                MsgBox("Ini adalah program trial. Semua transaksi hanya dibatasi sampai 50 transaksi saja.")
                Exit Sub
            End If
        End If
        '---------------------------------------------------------
        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdCetak.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False
        Call LockedControl(True)
        Call ClearForm()
        ' bEdit False marks a new record rather than an edit of an existing one.
        bEdit = False
        ' The date is set before the number is generated because GetAutoNumber takes the date.
        dtTgl.DateTime = Now
        lblCetak.Text = "0"
        txtFaktur.Text = GetAutoNumber(eJTrans.PersediaanBarang, dtTgl.DateTime).ToString
        txtRef.Focus()
    End Sub
    ''' <summary>
    ''' Returns to browse mode and clears the form without saving.
    ''' </summary>
    Private Sub cmdBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call setTombol(True)
        Call ClearForm()
        cmdTambah.Focus()
    End Sub
    Private Sub cmdKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        ' While saving is still enabled, closing asks for confirmation.
        If cmdSimpan.Enabled = True Then
            If MsgBox("Data belum tersimpan." & vbCrLf + "Apakah anda tetap ingin menutup form ini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                Close()
            End If
        Else
            Close()
        End If
    End Sub
    Private Sub cmdUbah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUbah.Click
        ' For users other than ADMINISTRATOR, editing is refused when any payment row in
        ' TPEMBAYARANB references this number. Each such voucher is listed with its date.
        ' Otherwise the record is locked, or the method quietly exits if bFakturLocked reports it
        ' already locked. ADMINISTRATOR skips both checks and takes no lock.
        If cekPermission(iLevelUser, "T1", eTipeProses.Ubah) = False Then Exit Sub
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            Dim ds As New DataSet
            Dim sMsg As String = ""
            ds = GetDataSet("TPEMBAYARANB", "SELECT * FROM TPEMBAYARANB WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'")
            If ds.Tables("TPEMBAYARANB").Rows.Count > 0 Then
                Dim z As Integer
                For z = 0 To ds.Tables("TPEMBAYARANB").Rows.Count - 1
                    sMsg = sMsg & "VOUCHER : " & ds.Tables("TPEMBAYARANB").Rows(z).Item("VOUCHER").ToString & " ,TGL : " & Format(CDate(ds.Tables("TPEMBAYARANB").Rows(z).Item("TGL").ToString), "dd/MM/yyyy").ToString & " " & vbCrLf
                Next
                MsgBox("Transaksi '" & txtFaktur.Text & "' tidak bisa di ubah karena sudah ada pembayaran." & vbCrLf + sMsg, MsgBoxStyle.Information, "Pesan")
                Exit Sub
            Else
                If bFakturLocked(eJTrans.PersediaanBarang, txtFaktur.Text) = False Then
                    LOCKED(eJTrans.PersediaanBarang, txtFaktur.Text)
                Else
                    Exit Sub
                End If
            End If
        End If
        ' The number and store fields stay disabled so the record key cannot change during the
        ' edit. Timer1 runs until a completed save stops it.
        setTombol(False)
        bEdit = True
        cmdCetak.Enabled = False
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        txtFaktur.Enabled = False
        cmdTabel.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False
        Call LockedControl(True)
        txtToko.Enabled = False
        dtTgl.Focus()
        Timer1.Enabled = True
        If iLevelUser.ToUpper <> "ADMIN" Then

        End If
        ' Stamps the header with the current user and the time, in yyyy/MM/dd HH:mm:ss form, as
        ' soon as editing starts.
        ExecuteSQL("UPDATE TPERSEDIAANAWALA SET LAST_USER_PRINT='" & MySqlHelper.EscapeString(sUserName) & "',LOE='" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "' WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'")
    End Sub
    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        simpan()
    End Sub
    ''' <summary>
    ''' Save validates, then recalculates quantities and totals in the database before writing the
    ''' header through SimpanData.
    ''' </summary>
    Private Sub simpan()
        If DataIsValid() = False Then Exit Sub
        If CekQtyNol() = False Then Exit Sub
        ' Items with TRACKING 1 take their QTY from the count of serial rows whose RECNUM_BARANG
        ' matches the item's RECNUM. For example, an item with three serial rows gets QTY 3. The
        ' progress bar advances once per item.
        sSQL = "SELECT * FROM TPERSEDIAANAWALB WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "' AND TRACKING='1'"
        Dim ds As New DataSet : ds = GetDataSet("TPERSEDIAANAWALB", sSQL)
        If ds.Tables("TPERSEDIAANAWALB").Rows.Count > 0 Then
            My.Forms.frmProgress.Show()
            My.Forms.frmProgress.Text = "Please wait..."
            My.Forms.frmProgress.lblInfo.Text = "Hitung Ulang QTY :"
            My.Forms.frmProgress.PB.Properties.Maximum = ds.Tables("TPERSEDIAANAWALB").Rows.Count
            My.Forms.frmProgress.PB.Properties.Minimum = 0
            My.Forms.frmProgress.PB.Properties.Step = 1
            Dim z As Integer
            For z = 0 To ds.Tables("TPERSEDIAANAWALB").Rows.Count - 1
                Dim qty As Double = GetFieldValue("TPERSEDIAANAWALC", "RECNUM_BARANG='" & MySqlHelper.EscapeString(ds.Tables("TPERSEDIAANAWALB").Rows(z).Item("RECNUM").ToString) & "'", "COUNT(SN)", "")
                ExecuteSQL("UPDATE TPERSEDIAANAWALB SET QTY=" & qty & " WHERE RECNUM='" & MySqlHelper.EscapeString(ds.Tables("TPERSEDIAANAWALB").Rows(z).Item("RECNUM").ToString) & "'")
                My.Forms.frmProgress.PB.PerformStep()
                My.Forms.frmProgress.PB.Update()
            Next
            RefreshGrid(txtFaktur.Text)
            My.Forms.frmProgress.Close()
        End If
        '----------------------
        ExecuteSQL("UPDATE TPERSEDIAANAWALB SET NILAI_DISC=HARGA*QTY*IFNULL(DISC,0)/100,TOTAL=HARGA*QTY-HARGA*QTY*IFNULL(DISC,0)/100 WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'")
        RefreshGrid(txtFaktur.Text)
        ' With no header yet, the save only creates it and the form stays in editing so items can
        ' be entered. With a header present, the save finishes the record and returns to browse
        ' mode.
        If bValidFieldValue("TPERSEDIAANAWALA", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'") = False Then
            Call SimpanData()
            RefreshGrid(txtFaktur.Text)
            MsgBox("Header berhasil disimpan.", MsgBoxStyle.Information, "Message")
        Else
            Call SimpanData()
            CekQtyT1()
            ' Releases the lock that cmdUbah took, then restores the browse-mode buttons.
            Call UNLOCKED(eJTrans.PersediaanBarang, txtFaktur.Text)
            cmdSimpan.Enabled = False
            cmdCetak.Enabled = True
            cmdTambah.Enabled = True
            cmdTabel.Enabled = True
            cmdHapus.Enabled = True
            cmdPrev.Enabled = True
            cmdNext.Enabled = True
            Call LockedControl(False)
            cmdCetak.Focus()
            Timer1.Enabled = False
            AutoRefresh.Visible = False
        End If
    End Sub
    Private Sub cmdTabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTabel.Click
        ' With bMultiCabang, rows are filtered to the current store sToko only when bAdaToko is
        ' False. Otherwise, with bONLINE, only headers dated in the current month and year are
        ' listed.
        If bMultiCabang Then
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TPERSEDIAANAWALA A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko, "", "WHERE A.CABANG='" & sToko & "' ")
        Else
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TPERSEDIAANAWALA A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE "
            If bONLINE Then sSQL = sSQL + "WHERE MONTH(A.TGL)='" & Now.Month & "' AND YEAR(A.TGL)='" & Now.Year & "' "
        End If
        ' On a selection, sValues(0) holds the BUKTI column, the number that RefreshData then
        ' loads.
        If ShowPrompt("Prompt Persediaan Awal", sSQL, "TPERSEDIAANAWALA", _
                      New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Cetak", "User", "User Edit"}, _
                      IIf(bAdaToko = False, False, True), New String() {"BUKTI DESC"}, _
                      New Integer() {150, 100, 100, 200, 60, 150, 150}, _
                      New Boolean() {True, True, True, True, True, True, True}, _
                      enumMaster.BUKAN_MASTER, eJTrans.PersediaanBarang) = True Then
            Call RefreshData(sValues(0))
            cmdCetak.Enabled = True
            cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHapus.Click
        ' Deleting is refused when payments exist. After confirmation, the header is deleted only
        ' when it has no item rows and no serial rows left, so these must be removed first.
        If cekPermission(iLevelUser, "T1", eTipeProses.Hapus) = False Then Exit Sub
        Dim ds As New DataSet
        Dim sMsg As String = ""
        ds = GetDataSet("TPEMBAYARANB", "SELECT * FROM TPEMBAYARANB WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'")
        If ds.Tables("TPEMBAYARANB").Rows.Count > 0 Then
            Dim z As Integer
            For z = 0 To ds.Tables("TPEMBAYARANB").Rows.Count - 1
                sMsg = sMsg & "VOUCHER : " & ds.Tables("TPEMBAYARANB").Rows(z).Item("VOUCHER").ToString & " ,TGL : " & Format(CDate(ds.Tables("TPEMBAYARANB").Rows(z).Item("TGL").ToString), "dd/MM/yyyy").ToString & " " & vbCrLf
            Next
            MsgBox("Transaksi '" & txtFaktur.Text & "' tidak bisa di hapus karena sudah ada pembayaran." & vbCrLf + sMsg, MsgBoxStyle.Information, "Pesan")
            Exit Sub
        Else
            If MsgBox("No Faktur '" & txtFaktur.Text & "' akan di hapus?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then
                If bValidFieldValue("TPERSEDIAANAWALB", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'") = True Then
                    MsgBox("Hapus Barang dahulu.", MsgBoxStyle.Information, "Pesan")
                    Exit Sub
                ElseIf bValidFieldValue("TPERSEDIAANAWALC", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'") = True Then
                    MsgBox("Hapus Serial Number dahulu.", MsgBoxStyle.Information, "Pesan")
                    Exit Sub
                End If

                ' Only the header row is removed here; the guards above ensure no item or serial
                ' rows remain for it.
                sSQL = "DELETE FROM TPERSEDIAANAWALA WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'"
                ExecuteSQL(sSQL)
                Call LockedControl(False)
                setTombol(True)
                Call ClearForm()
                cmdTambah.Focus()
            End If
        End If
    End Sub

    Private Sub cmdCetak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCetak.Click
        ' Users other than ADMINISTRATOR cannot print a number that bFakturLocked reports as
        ' locked. At least one grid row is needed.
        If cekPermission(iLevelUser, "T1", eTipeProses.Cetak) = False Then Exit Sub
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            If bFakturLocked(eJTrans.PersediaanBarang, txtFaktur.Text) = True Then Exit Sub
        End If
        If GridView1.RowCount < 1 Then
            MsgBox("Tidak ada detil yang bisa di cetak.", MsgBoxStyle.Information, "Message")
            Exit Sub
        End If
        panelMedia.Visible = True
        panelSN.Visible = False
        ' Centres the print panel on the form, e.g. form width 800 and panel width 400 put it at x
        ' 200.
        PanelCetak.Location = New Point(Width / 2 - PanelCetak.Width / 2, Height / 2 - PanelCetak.Height / 2)
        PanelCetak.Visible = True
        SimpleButton2.Focus()
        ' Store attributes come from the entered store when bAdaToko is set, otherwise from sToko.
        If bAdaToko = True Then GetAttributToko(txtToko.Text) Else GetAttributToko(sToko)
    End Sub

    Private Sub txtSupp_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp.ButtonClick
        ' The query's column order is NAMA, KODE, AL1, so sValues(1) is the supplier code. Setting
        ' txtSupp fires EditValueChanged, which fills in the name.
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER WHERE AKTIF=1", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, True, New String() {"NAMA"}, New Integer() {250, 100, 350}, New Boolean() {True, True, True}, enumMaster.SUPPLIER, eJTrans.Master) = True Then txtSupp.Text = sValues(1)
    End Sub

    Private Sub txtSupp_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp.EditValueChanged
        ' The name is looked up only among suppliers with AKTIF=1.
        txtNamaSupp.Text = GetFieldValue("MSUPPLIER", "KODE='" & MySqlHelper.EscapeString(txtSupp.Text) & "' AND AKTIF=1", "NAMA").ToString
    End Sub
    Private Sub DeleteGrid()
        ' Works only while editing, when the grid has more than one row and the focused row is not
        ' the new-item row.
        If cmdSimpan.Enabled = False Then Exit Sub
        If GridView1.RowCount <= 1 Then Exit Sub
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then Exit Sub
        If MsgBox("Apakah anda yakin ingin menghapus barang ini?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Message") = MsgBoxResult.Yes Then
            ' Serial-tracked items (TRACKING 1) cannot be deleted while serial rows still
            ' reference them.
            If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                Dim ds As New DataSet : ds = GetDataSet("TPERSEDIAANAWALC", "SELECT * FROM TPERSEDIAANAWALC WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NO_FAKTUR").ToString) & "' AND RECNUM_BARANG='" & MySqlHelper.EscapeString(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString) & "'")
                If ds.Tables("TPERSEDIAANAWALC").Rows.Count > 0 Then
                    MsgBox("Hapus S/N terlebih dahulu.", MsgBoxStyle.Information, "Pesan")
                    Exit Sub
                End If
            End If
            ' Cell values are captured before the delete because RefreshGrid reloads the grid and
            ' the focused row changes.
            Dim sKlp As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
            Dim sKode As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
            Dim sGD As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
            Dim qty As Double = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY")
            Dim sTrack As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
            Dim sRecnum As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
            '-----------------------------------------------------------------
            If sTrack = "2" Then
                Dim stock As Double = GetStock(sKlp, sKode, sGD)
                If stock - qty < 0 Then
                    MsgBox("Tidak bisa hapus. Karena akan menyebabkan Qty minus.", MsgBoxStyle.Information, "Message")
                    GridView1.FocusedColumn = GridView1.Columns("QTY")
                    Exit Sub
                End If
            End If
            sSQL = "DELETE FROM TPERSEDIAANAWALB WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "' AND RECNUM='" & MySqlHelper.EscapeString(sRecnum) & "'"
            ExecuteSQL(sSQL)
            RefreshGrid(txtFaktur.Text)
            '------------------------------------------------------------------
            If sTrack = "2" Or sTrack = "4" Then
                sSQL = "DELETE FROM MGUDANGDETIL WHERE KLP='" & MySqlHelper.EscapeString(sKlp) & "' AND KODE='" & MySqlHelper.EscapeString(sKode) & "' AND GD='" & MySqlHelper.EscapeString(sGD) & "'"
                ExecuteSQL(sSQL)
                ExecuteSQL("CALL sp_HitungStock('" & sToko & "','" & MySqlHelper.EscapeString(sKlp) & "','" & MySqlHelper.EscapeString(sKode) & "')")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Applies the same formula as the save's SQL to the focused grid row, so totals show before
    ''' saving. For example, HARGA 5000, QTY 4 and DISC 25 give NILAI_DISC 5000 and TOTAL 15000.
    ''' </summary>
    Private Sub HitTotalGrid()
        Try
            Dim HargaSatuan As Double = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA") * GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY")
            Dim shDisc As Double = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "DISC") / 100 * HargaSatuan
            Dim SubTotal As Double = HargaSatuan - shDisc
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, "NILAI_DISC", shDisc)
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, "TOTAL", SubTotal)
        Catch ex As Exception
            ' Any exception while converting or computing the cell values is shown in a message
            ' box instead of being raised.
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
