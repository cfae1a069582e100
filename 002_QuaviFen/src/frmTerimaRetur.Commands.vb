' Records a transaction keyed by an invoice number (NO_FAKTUR), with a supplier, item lines and
' serial numbers, and drives the form's toolbar commands. Keyboard shortcuts only click buttons
' that are enabled, so the enabled flags set by setTombol, LockedControl and each handler decide
' what the user may do next. Records live in a header table TTERIMARETURA, a line table
' TTERIMARETURB and a serial table TTERIMARETURC, and the handlers build SQL text against them in
' the shared sSQL field. Saving recounts serial-tracked quantities, then recomputes discounts and
' totals. Deletion must run bottom-up: serials, then lines, then the header.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient

Partial Public Class frmTerimaRetur
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Each function key goes through the matching button's PerformClick and only when that button
    ''' is enabled, so a shortcut obeys the same state rules as a mouse click.
    ''' </summary>
    Private Sub frmTerimaRetur_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the innermost layer first: the print panel, then the form when idle
        ' (cmdTambah enabled), otherwise it cancels the loaded transaction when printing was
        ' possible.
        If e.KeyCode = Keys.Escape Then
            If PanelCetak.Visible Then
                PanelCetak.Visible = False
            Else
                If cmdTambah.Enabled Then
                    Me.Close()
                ElseIf cmdCetak.Enabled Then
                    Batal()
                    cmdCetak.Enabled = False
                End If
            End If
        ElseIf e.KeyCode = Keys.F3 Then
            ' The search panel toggles only when the grid has more than one row; closing it clears
            ' the search text and reloads the grid unfiltered.
            If GridView1.RowCount > 1 Then
                If Not panelSearch.Visible Then
                    panelSearch.Visible = True
                    txtSearch.Focus()
                Else
                    panelSearch.Visible = False
                    txtSearch.Text = ""
                    RefreshGrid(txtFaktur.Text, "")
                End If
            End If
        ElseIf e.KeyCode = Keys.F4 Then
            If cmdTambah.Enabled Then cmdTambah.PerformClick()
        ElseIf e.KeyCode = Keys.F5 Then
            If cmdUbah.Enabled Then cmdUbah.PerformClick()
        ElseIf e.KeyCode = Keys.F6 Then
            If cmdHapus.Enabled Then cmdHapus.PerformClick()
        ElseIf e.KeyCode = Keys.F7 Then
            If cmdTabel.Enabled Then cmdTabel.PerformClick()
        ElseIf e.KeyCode = Keys.F8 Then
            If cmdCetak.Enabled Then cmdCetak.PerformClick()
        ElseIf e.KeyCode = Keys.F12 Then
            If cmdSimpan.Enabled Then cmdSimpan.PerformClick()
        ElseIf e.Control And e.KeyCode = Keys.I Then
            bDariForm = True
            frmSN()
        ElseIf e.Control And e.KeyCode = Keys.E Then
            bDariForm = True
            frmEdit()
        ElseIf e.Control And e.KeyCode = Keys.Right Then
            If cmdNext.Enabled Then cmdNext.PerformClick()
        ElseIf e.Control And e.KeyCode = Keys.Left Then
            If cmdPrev.Enabled Then cmdPrev.PerformClick()
        ElseIf e.Shift And e.KeyCode = Keys.F1 Then
            If bValidFieldValue("TTERIMARETURA", "NO_FAKTUR='" & EscapeSqlText(txtFaktur.Text) & "'") Then
                ShowInfoUserEdit(eJTrans.TerimaRetur, txtFaktur.Text)
            Else
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets up the idle state: printing stays disabled until a record is loaded, and the store
    ''' fields and POIN column appear only when their feature flags are set.
    ''' </summary>
    Private Sub frmTerimaRetur_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        SetLookUpGD()
        LockedControl(False)
        cmdTambah.Focus()
        SetIconToolbar()
        setTombol(True)
        cmdCetak.Enabled = False
        lblCetak.Text = ""
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        If bAdaToko Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
        If bAdaPoin Then
            GridView1.Columns("POIN").Visible = True
        Else
            GridView1.Columns("POIN").Visible = False
        End If
        ' Users who are neither the ADMINISTRATOR account nor ADMIN level see the price, discount
        ' and total columns and PanelControl5 only when bHideHPP is True.
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            If iLevelUser.ToUpper <> "ADMIN" Then
                GridView1.Columns("HARGA").Visible = bHideHPP
                GridView1.Columns("NILAI_DISC").Visible = bHideHPP
                GridView1.Columns("TOTAL").Visible = bHideHPP
                PanelControl5.Visible = bHideHPP
            End If
        End If
    End Sub

    Private Sub frmTerimaRetur_LocationChanged(sender As Object, e As System.EventArgs) Handles Me.LocationChanged

    End Sub

    ''' <summary>
    ''' Nothing becomes an empty string. Other values go through MySqlHelper.EscapeString so they
    ''' can sit inside the single-quoted SQL literals built in this class.
    ''' </summary>
    Private Shared Function EscapeSqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(sValue)
    End Function

    ''' <summary>
    ''' Keeps fixed margins around the panels; the grid height is the form height minus 360, so an
    ''' 800-pixel form gives a 440-pixel grid.
    ''' </summary>
    Private Sub frmTerimaRetur_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        PanelControl1.Width = Me.Width - 20
        PanelControl1.Height = Me.Height - PanelControl2.Height - 20
        grdGrid.Height = Me.Height - 360
    End Sub

    ''' <summary>
    ''' The permission check runs before any state changes. The dates are set to Now before
    ''' GetAutoNumber because the new invoice number is derived from dtTgl. lblCetak starts at "0"
    ''' and Timer1 runs while editing.
    ''' </summary>
    Private Sub cmdTambah_Click(sender As System.Object, e As System.EventArgs) Handles cmdTambah.Click
        If cekPermission(iLevelUser, "T21", eTipeProses.tambah, "") = False Then Exit Sub
        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdCetak.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False
        LockedControl(True)
        ClearForm()
        bEdit = False
        dtTgl.DateTime = Now
        dtTgl2.DateTime = Now
        dtJTGL.DateTime = Now
        lblCetak.Text = "0"
        txtFaktur.Text = GetAutoNumber(eJTrans.TerimaRetur, dtTgl.DateTime, "").ToString
        txtRef.Focus()
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns to the idle toolbar state and empties the form without touching the database.
    ''' </summary>
    Private Sub cmdBatal_Click(sender As System.Object, e As System.EventArgs)
        setTombol(True)
        ClearForm()
        cmdTambah.Focus()
    End Sub

    Private Sub cmdKeluar_Click(sender As System.Object, e As System.EventArgs) Handles cmdKeluar.Click
        ' An enabled save button means an edit is in progress, so closing asks for confirmation
        ' first.
        If cmdSimpan.Enabled Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah anda tetap ingin menutup form ini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub

    Private Sub cmdUbah_Click(sender As System.Object, e As System.EventArgs) Handles cmdUbah.Click
        ' The period lock is checked before the permission. For users other than ADMINISTRATOR,
        ' editing is refused when payment rows reference this invoice; otherwise the invoice is
        ' locked through LOCKED unless it is already locked, in which case the handler stops.
        If LockTransaksi(15, txtFaktur.Text, dtTgl.DateTime, True, False) Then Exit Sub
        If cekPermission(iLevelUser, "T21", eTipeProses.ubah, "") = False Then Exit Sub
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            Dim dsCek As New DataSet
            Dim sPesan As String = ""
            dsCek = GetDataSet("TPEMBAYARANB", "SELECT * FROM TPEMBAYARANB WHERE NO_FAKTUR='" & EscapeSqlText(txtFaktur.Text) & "'")
            If dsCek.Tables("TPEMBAYARANB").Rows.Count > 0 Then
                For i As Integer = 0 To dsCek.Tables("TPEMBAYARANB").Rows.Count - 1
                    ' Each payment adds one line to the message with its voucher and date in
                    ' dd/MM/yyyy form.
                    sPesan &= "VOUCHER : " & dsCek.Tables("TPEMBAYARANB").Rows(i).Item("VOUCHER").ToString & " ,TGL : " & Format((CDate(dsCek.Tables("TPEMBAYARANB").Rows(i).Item("TGL").ToString)), "dd/MM/yyyy").ToString & " " & vbCrLf
                Next
                MsgBox("Transaksi '" & txtFaktur.Text & "' tidak bisa di ubah karena sudah ada pembayaran." & vbCrLf & sPesan, vbInformation, "Pesan")
                Exit Sub
            Else
                If Not bFakturLocked(eJTrans.TerimaRetur, txtFaktur.Text) Then
                    LOCKED(eJTrans.TerimaRetur, txtFaktur.Text)
                Else
                    Exit Sub
                End If
            End If
        End If
        setTombol(False)
        bEdit = True
        cmdCetak.Enabled = False
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False
        cmdTabel.Enabled = False
        LockedControl(True)

        ' The store cannot change while editing an existing invoice.
        txtToko.Enabled = False
        txtRef.Focus()
        Timer1.Enabled = True
        ' Stamps the current user and time on the header when editing starts, before anything is
        ' saved.
        ExecuteSQL("UPDATE TTERIMARETURA SET LAST_USER_PRINT='" & EscapeSqlText(sUserName) & "',LOE='" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "' WHERE NO_FAKTUR='" & EscapeSqlText(txtFaktur.Text) & "'")
    End Sub

    Private Sub cmdSimpan_Click(sender As System.Object, e As System.EventArgs) Handles cmdSimpan.Click
        Dim dsS As DataSet
        ' Totals are computed first so DataIsValid and CekQtyNol see current values.
        HitungTotal()
        If Not DataIsValid() Then Exit Sub
        If CekQtyNol() = False Then Exit Sub

        sSQL = "SELECT * FROM TTERIMARETURB WHERE NO_FAKTUR='" & EscapeSqlText(txtFaktur.Text) & "' AND TRACKING='1'"
        dsS = New DataSet
        dsS = GetDataSet("TTERIMARETURB", sSQL)
        ' Lines with TRACKING='1' get their QTY from their serials, not from what was typed.
        If dsS.Tables("TTERIMARETURB").Rows.Count > 0 Then

            Dim dTotalQty As Double
            frmProgress.Show()
            frmProgress.Text = "Please wait..."
            frmProgress.lblInfo.Text = "Hitung Ulang QTY :"
            frmProgress.PB.Properties.Maximum = dsS.Tables("TTERIMARETURB").Rows.Count
            frmProgress.PB.Properties.Minimum = 0
            frmProgress.PB.Properties.Step = 1

            ' For each tracked line, QTY becomes the number of TTERIMARETURC rows with that line's
            ' RECNUM; a line with 3 serial rows saves QTY 3. The progress bar advances one step
            ' per line.
            For i = 0 To dsS.Tables("TTERIMARETURB").Rows.Count - 1
                'TOTAL QTY
                dTotalQty = CDbl(GetFieldValue("TTERIMARETURC", "RECNUM_BARANG='" & dsS.Tables("TTERIMARETURB").Rows(i).Item("RECNUM").ToString & "'", "COUNT(SN)", ""))
                ExecuteSQL("UPDATE TTERIMARETURB SET QTY=" & dTotalQty & " WHERE RECNUM='" & dsS.Tables("TTERIMARETURB").Rows(i).Item("RECNUM").ToString & "'")
                frmProgress.PB.PerformStep()
                frmProgress.PB.Update()
            Next
            RefreshGrid(txtFaktur.Text, "")
            frmProgress.Close()
        End If
        ' Recomputes every line: NILAI_DISC = (DISC1+DISC2+DISC3)*QTY and TOTAL = HARGA*QTY -
        ' NILAI_DISC. MySQL evaluates single-table UPDATE assignments left to right, so TOTAL uses
        ' the new NILAI_DISC. For HARGA 100, QTY 3 and discounts 5, 2 and 0, NILAI_DISC is 21 and
        ' TOTAL is 279.
        ExecuteSQL("UPDATE TTERIMARETURB SET NILAI_DISC=(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0))*QTY,TOTAL=(HARGA*QTY)-NILAI_DISC WHERE NO_FAKTUR='" & EscapeSqlText(txtFaktur.Text) & "'")

        HitungTotal()
        RefreshGrid(txtFaktur.Text, "")
        ' With an existing header, any line with QTY at or below zero blocks the save, and the
        ' message names only the first such item from MBARANG.
        If bValidFieldValue("TTERIMARETURA", "NO_FAKTUR='" & EscapeSqlText(txtFaktur.Text) & "'") Then
            sSQL = "SELECT * FROM TTERIMARETURB WHERE NO_FAKTUR='" & EscapeSqlText(txtFaktur.Text) & "' AND QTY<=0"
            dsS = New DataSet
            dsS = GetDataSet("TTERIMARETURB", sSQL)
            If dsS.Tables("TTERIMARETURB").Rows.Count > 0 Then
                MsgBox("Tidak bisa simpan data, karena barang '" & GetFieldValue("MBARANG", "KLP='" & dsS.Tables("TTERIMARETURB").Rows(0).Item("KLP").ToString & "' AND KODE='" & dsS.Tables("TTERIMARETURB").Rows(0).Item("KODE").ToString & "'", "NAMA", "").ToString & "' tidak ada Qty yg dibeli.", vbInformation, "Pesan")
                Exit Sub
            End If
            SimpanData()
        Else
            SimpanData()
            RefreshGrid(txtFaktur.Text, "")
            MsgBox("Header berhasil disimpan.", MsgBoxStyle.Information, "Message")
            Exit Sub
        End If

        ' After a full save the invoice is unlocked and the form returns to browse mode with
        ' printing enabled.
        CekQtyT1()

        UNLOCKED(eJTrans.TerimaRetur, txtFaktur.Text)
        cmdSimpan.Enabled = False
        cmdCetak.Enabled = True
        cmdTambah.Enabled = True
        cmdTabel.Enabled = True
        cmdHapus.Enabled = True
        cmdPrev.Enabled = True
        cmdNext.Enabled = True
        LockedControl(False)
        cmdCetak.Focus()
        Timer1.Enabled = False
        AutoRefresh.Visible = False

    End Sub

    Private Sub cmdTabel_Click(sender As System.Object, e As System.EventArgs) Handles cmdTabel.Click
        ' In multi-branch mode, the list is limited to the current branch sToko unless bAdaToko is
        ' set. Otherwise, online mode limits it to the last three months. NETTO is returned as 0
        ' unless bHideHPP is True.
        If bMultiCabang Then
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA," & IIf(bHideHPP, "A.NETTO", "0 AS NETTO") & ",A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TTERIMARETURA A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko, "", "WHERE A.CABANG='" & sToko & "' ")
        Else
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA," & IIf(bHideHPP, "A.NETTO", "0 AS NETTO") & ",A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TTERIMARETURA A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE "
            If bONLINE Then
                sSQL = sSQL & "WHERE A.TGL >= NOW()-INTERVAL 3 MONTH "
            End If
        End If
        ' sValues(0) holds the chosen row's first column, BUKTI, which is the invoice number that
        ' gets loaded.
        If ShowPrompt("Prompt Pembelian", sSQL, "TTERIMARETURA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto", "Cetak", "User", "User Edit"}, IIf(bAdaToko = True, False, True), New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 100, 60, 150, 150}, New Boolean() {True, True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.TerimaRetur, "", "") Then
            RefreshData(sValues(0))
            cmdCetak.Enabled = True
            cmdTambah.Focus()
            GroupControl2.Visible = False
        End If
    End Sub

    Private Sub cmdHapus_Click(sender As System.Object, e As System.EventArgs) Handles cmdHapus.Click
        ' Unlike editing, the payment check here applies to every user, ADMINISTRATOR included.
        If LockTransaksi(15, txtFaktur.Text, dtTgl.DateTime, True, False) Then Exit Sub
        If cekPermission(iLevelUser, "T21", eTipeProses.hapus, "") = False Then Exit Sub
        Dim dsCek As New DataSet
        Dim sPesan As String = ""
        dsCek = GetDataSet("TPEMBAYARANB", "SELECT * FROM TPEMBAYARANB WHERE NO_FAKTUR='" & EscapeSqlText(txtFaktur.Text) & "'")
        If dsCek.Tables("TPEMBAYARANB").Rows.Count > 0 Then
            For i As Integer = 0 To dsCek.Tables("TPEMBAYARANB").Rows.Count - 1
                sPesan &= "VOUCHER : " & dsCek.Tables("TPEMBAYARANB").Rows(i).Item("VOUCHER").ToString & " ,TGL : " & Format((CDate(dsCek.Tables("TPEMBAYARANB").Rows(i).Item("TGL").ToString)), "dd/MM/yyyy").ToString & " " & vbCrLf
            Next
            MsgBox("Transaksi '" & txtFaktur.Text & "' tidak bisa di hapus karena sudah ada pembayaran." & vbCrLf & sPesan, vbInformation, "Pesan")
            Exit Sub
        Else
            If MsgBox("No Faktur '" & txtFaktur.Text & "' akan di hapus?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                ' Only the header is deleted here, and only after the user has removed every line
                ' and serial, so no child rows are left without a header.
                If bValidFieldValue("TTERIMARETURB", "NO_FAKTUR='" & EscapeSqlText(txtFaktur.Text) & "'") Then
                    MsgBox("Hapus Barang dahulu.", MsgBoxStyle.Information, "Pesan")
                    Exit Sub
                End If
                If bValidFieldValue("TTERIMARETURC", "NO_FAKTUR='" & EscapeSqlText(txtFaktur.Text) & "'") Then
                    MsgBox("Hapus Serial Number dahulu.", MsgBoxStyle.Information, "Pesan")
                    Exit Sub
                End If
                sSQL = "DELETE FROM TTERIMARETURA WHERE NO_FAKTUR='" & EscapeSqlText(txtFaktur.Text) & "'"
                ExecuteSQL(sSQL)
                LockedControl(False)
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
            End If
        End If
    End Sub

    Private Sub cmdCetak_Click(sender As System.Object, e As System.EventArgs) Handles cmdCetak.Click
        ' Resets the paper type to the first option. The period lock is checked only for users
        ' other than ADMINISTRATOR.
        cboTipeKertas.SelectedIndex = 0
        If cekPermission(iLevelUser, "T21", eTipeProses.cetak, "") = False Then Exit Sub
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            If LockTransaksi(15, txtFaktur.Text, dtTgl.DateTime, True, False) = True Then Exit Sub
        End If
        If GridView1.RowCount < 1 Then
            MsgBox("Tidak ada detil yang bisa di cetak.", MsgBoxStyle.Information, "Message")
        Else
            panelMedia.Visible = True
            ' Centres the print panel; a 1000-pixel-wide form and a 400-pixel panel give x = 300.
            PanelCetak.Location = New Point(CInt((Me.Width / 2) - (PanelCetak.Width / 2)), CInt((Me.Height / 2) - (PanelCetak.Height / 2)))
            PanelCetak.Visible = True
            SimpleButton2.Focus()
            ' Store attributes for the printout come from the invoice's store when stores are
            ' enabled, otherwise from the current store sToko.
            If bAdaToko Then
                GetAttributToko(Me.txtToko.Text)
            Else

                GetAttributToko(sToko)
            End If
        End If
    End Sub

    Private Sub txtSupp_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp.ButtonClick
        ' Lists active suppliers only; sValues(1) is KODE because the columns are NAMA, KODE, AL1.
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER WHERE AKTIF=1", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, True, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.SUPPLIER, eJTrans.Master, "", "") Then
            txtSupp.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp.EditValueChanged
        ' The name lookup also requires AKTIF=1, so an inactive code shows no name.
        Me.txtNamaSupp.Text = GetFieldValue("MSUPPLIER", "KODE='" & EscapeSqlText(txtSupp.Text) & "' AND AKTIF=1", "NAMA", "").ToString
        ' The supplier's TERM is copied only for new transactions and only while the term is still
        ' 0, so a term entered by hand is kept.
        If Not bEdit Then
            If txtTerm.Value = 0 Then txtTerm.Value = CInt(GetFieldValue("MSUPPLIER", "KODE='" & EscapeSqlText(txtSupp.Text) & "'", "TERM", ""))
        End If
    End Sub

    ''' <summary>
    ''' Deletes the focused line, but only while editing, when the grid has more than one row and
    ''' when the focused row is not the new-item row.
    ''' </summary>
    Private Sub DeleteGrid()
        Dim sKategori As String, sKodeBarang As String, sGudang As String
        Dim dQty As Double, sTracking As String, dHarga As Double, dTotal As Double, sRecnum As String
        If Not cmdSimpan.Enabled Then Exit Sub
        If Not (GridView1.RowCount > 1) Then Exit Sub
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        If MsgBox("Apakah anda yakin ingin menghapus barang ini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
            ' A serial-tracked line cannot be deleted while it still has serial rows.
            If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                Dim dsCekT1 As New DataSet
                dsCekT1 = GetDataSet("TTERIMARETURC", "SELECT * FROM TTERIMARETURC WHERE NO_FAKTUR='" & GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NO_FAKTUR").ToString & "' AND RECNUM_BARANG='" & GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString & "'")
                If dsCekT1.Tables("TTERIMARETURC").Rows.Count > 0 Then
                    MsgBox("Hapus S/N terlebih dahulu.", MsgBoxStyle.Information, "Pesan")
                    Exit Sub
                End If
            End If

            ' The row's values are read before the delete because RefreshGrid afterwards changes
            ' which row is focused.
            sKategori = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
            sKodeBarang = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
            sGudang = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
            dQty = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"))
            sTracking = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
            dHarga = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA"))
            dTotal = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TOTAL"))
            sRecnum = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
            ' For TRACKING "2" lines, the delete is refused if stock minus the line's QTY would go
            ' negative. With stock 5 and QTY 8 the result is -3, so nothing is deleted.
            If sTracking = "2" Then
                Dim dStock As Double = GetStock(sKategori, sKodeBarang, sGudang)
                If (dStock - dQty) < 0 Then
                    MsgBox("Tidak bisa hapus. Karena akan menyebabkan Qty minus.", MsgBoxStyle.Information, "Message")
                    GridView1.FocusedColumn = GridView1.Columns("QTY")
                    Exit Sub
                End If
            End If

            sSQL = "DELETE FROM TTERIMARETURB WHERE NO_FAKTUR='" & EscapeSqlText(txtFaktur.Text) & "' AND RECNUM='" & EscapeSqlText(sRecnum) & "'"
            ExecuteSQL(sSQL)

            RefreshGrid(txtFaktur.Text, "")
            HitungTotal()
            If sTracking = "2" Then
                ' After deleting a TRACKING "2" line, its warehouse detail rows for that item and
                ' warehouse are removed and sp_HitungStock recomputes stock for the store and
                ' item.
                sSQL = "DELETE FROM MGUDANGDETIL WHERE KLP='" & sKategori & "' AND KODE='" & sKodeBarang & "' AND GD='" & sGudang & "'"
                ExecuteSQL(sSQL)
                ExecuteSQL("CALL sp_HitungStock('" & sToko & "','" & sKategori & "','" & sKodeBarang & "')")
            End If

            ' The supplier's credit limit is recalculated after every line deletion, tracked or
            ' not.
            UpdateBatasKreditSupplier(txtSupp.Text)
        End If
    End Sub

End Class
