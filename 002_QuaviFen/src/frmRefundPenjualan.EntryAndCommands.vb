' Handles keyboard entry and toolbar commands for a sales-refund note whose header is stored in
' TREFUNDJUALA, item rows in TREFUNDJUALB and serial numbers in TREFUNDJUALC. Enter moves focus
' through the header fields. The last header field validates with DataIsValid, saves through
' SimpanData and moves focus into the item grid, while Escape in the fields goes through Batal.
' Add and edit switch the form into entry mode with LockedControl(True) and start Timer1. For
' non-administrator users, edit also takes a record lock, which Batal, a completed save and
' FormClosing release through UNLOCKED. Lookups go through ShowPrompt, which returns the chosen
' row in the shared sValues array, and queries are built in the shared sSQL string.
Imports BELREVEX.CELLULAR
Imports BELREVEX.ModulConnection
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Partial Public Class frmRefundPenjualan
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Escapes a value for a quoted SQL literal by doubling each backslash and each single quote,
    ''' so a'b\c becomes a''b\\c.
    ''' </summary>
    Private Function SqlStr(ByVal sValue As String) As String
        Return Replace(Replace(sValue, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Leaves entry mode. While cmdSimpan is enabled the form counts as unsaved and the user must
    ''' confirm; with no save pending it resets at once.
    ''' </summary>
    Private Sub Batal()
        If cmdSimpan.Enabled Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah perubahan data ingin dibatalkan?", vbYesNo + vbQuestion, "Perhatian") = MsgBoxResult.Yes Then
                ' The zero-quantity check runs before UNLOCKED, so when it fails the form stays in
                ' entry mode and the note keeps its lock.
                If CekQtyNol() = False Then Exit Sub 'apabila ada qty = 0, batal close form tidak bisa

                ' The note number is read here, before ClearForm empties txtNota, to release the
                ' lock taken in cmdUbah_Click.
                UNLOCKED(eJTrans.RefundPenjualan, txtNota.Text)
                LockedControl(False)
                setTombol(True)

                ClearForm()

                cmdTambah.Focus()
                cmdPrev.Enabled = True
                cmdNext.Enabled = True

            End If
        Else
            UNLOCKED(eJTrans.RefundPenjualan, txtNota.Text)
            LockedControl(False)
            setTombol(True)

            ClearForm()

            cmdTambah.Focus()
            cmdPrev.Enabled = True
            cmdNext.Enabled = True
        End If
        ' Timer1 and the AutoRefresh indicator are switched off on every path through this method.
        Timer1.Enabled = False
        AutoRefresh.Visible = False
    End Sub

    Private Sub txtFaktur_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtNota.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtRef.Focus()
        End If
    End Sub

    Private Sub txtRef_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtRef.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    ''' <summary>
    ''' F1 always opens the branch lookup. Enter opens it only while the field is empty, and
    ''' otherwise treats the header as finished.
    ''' </summary>
    Private Sub txtToko_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                          New String() {"Nama", "Kode", "Alamat"}, False, _
                          New String() {"NAMA"}, _
                          New Integer() {200, 100, 200}, _
                          New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                ' sValues follows the query's column order NAMA, KODE, AL1, so index 1 is the
                ' branch code.
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                              New String() {"Nama", "Kode", "Alamat"}, False, _
                              New String() {"NAMA"}, _
                              New Integer() {200, 100, 200}, _
                              New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
                Exit Sub
            End If

            ''Pengecekan Header
            If Not DataIsValid() Then Exit Sub
            ' After DataIsValid passes, the header is written, the grid is reloaded for this note
            ' number, and focus lands on the second visible grid column (index 1).
            SimpanData()

            RefreshGrid(txtNota.Text, "")

            GridView1.RefreshData()

            grdGrid.Focus()
            GridView1.FocusedColumn = GridView1.VisibleColumns.Item(1)
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub dtTgl_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPelanggan.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        ElseIf e.KeyCode = Keys.Down Then
            ' Marking Up and Down as handled stops the date editor from acting on the arrow keys.
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtKet_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtKet.KeyDown
        ' Keys pressed with Ctrl held are ignored here. Plain Enter has no action and plain Escape
        ' cancels.
        If e.Control = False Then
            If e.KeyCode = Keys.Enter Then

            ElseIf e.KeyCode = Keys.Escape Then
                Batal()
            End If
        End If
    End Sub

    Private Sub rbTipe_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles rbTipe.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPelanggan.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtNoPengajuan_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtNoPengajuan.ButtonClick
        ' Lists sales invoices from TJUALA with the customer name, which is an empty string when
        ' the customer code has no match in MPELANGGAN.
        sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK FROM TJUALA A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE "
        ' The IIf evaluates to bAdaToko itself. sValues(0) is the BUKTI column, the invoice
        ' number.
        If ShowPrompt("Prompt Faktur", sSQL, "TBELIA", _
                      New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Cetak"}, _
                      IIf(bAdaToko = False, False, True), _
                      New String() {"BUKTI DESC"}, _
                      New Integer() {150, 100, 100, 200, 60}, _
                      New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtNoPengajuan.Text = sValues(0)
        End If
    End Sub

    Private Sub txtNoPengajuan_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtNoPengajuan.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPelanggan.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Same invoice lookup as the button click, bound to F1.
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK FROM TJUALA A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE "
            If ShowPrompt("Prompt Faktur", sSQL, "TBELIA", _
                          New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Cetak"}, _
                          IIf(bAdaToko = False, False, True), _
                          New String() {"BUKTI DESC"}, _
                          New Integer() {150, 100, 100, 200, 60}, _
                          New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtNoPengajuan.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtPelanggan_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter accepts the code only when it names an MPELANGGAN row with AKTIF=1. An empty
            ' or unknown code opens the active-customer lookup instead and stops, so a second
            ' Enter is needed to move on.
            If txtPelanggan.Text = "" Or (Not bValidFieldValue("MPELANGGAN", "KODE='" & SqlStr(txtPelanggan.Text) & "' AND AKTIF=1")) Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE AKTIF=1", "MPELANGGAN", _
                              New String() {"Nama", "Kode", "Alamat"}, True, _
                              New String() {"NAMA"}, _
                              New Integer() {250, 100, 230}, _
                              New Boolean() {True, True, True}, enumMaster.PELANGGAN, eJTrans.Master, "", "") Then
                    ' Index 1 is KODE, given the NAMA, KODE, AL1 column order.
                    txtPelanggan.Text = sValues(1)
                End If

                Exit Sub
            Else
                ' With branches in use the header continues to txtToko, whose Enter finishes it;
                ' otherwise the customer field is the last header step.
                If bAdaToko Then
                    txtToko.Focus()
                Else
                    ''Pengecekan Header
                    If Not DataIsValid() Then Exit Sub
                    SimpanData()

                    RefreshGrid(txtNota.Text, "")

                    GridView1.RefreshData()

                    grdGrid.Focus()
                    GridView1.FocusedColumn = GridView1.VisibleColumns.Item(1)
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE AKTIF=1", "MPELANGGAN", _
                          New String() {"Nama", "Kode", "Alamat"}, True, _
                          New String() {"NAMA"}, _
                          New Integer() {250, 100, 230}, _
                          New Boolean() {True, True, True}, enumMaster.PELANGGAN, eJTrans.Master, "", "") Then
                txtPelanggan.Text = sValues(1)
            End If

        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    ''' <summary>
    ''' Enter on this date finishes the header the same way txtPelanggan does, except that with
    ''' branches in use it hands off to txtToko first.
    ''' </summary>
    Private Sub dTBELI_d_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dTBELI_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko Then
                txtToko.Focus()
                Exit Sub
            End If

            ''Pengecekan Header
            If Not DataIsValid() Then Exit Sub
            SimpanData()

            RefreshGrid(txtNota.Text, "")

            GridView1.RefreshData()

            grdGrid.Focus()
            GridView1.FocusedColumn = GridView1.VisibleColumns.Item(1)

        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub frmRefundPenjualan_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        cmdTambah.Focus()
    End Sub

    ''' <summary>
    ''' The lock is released only after the zero-quantity check passes. The close is cancelled while
    ''' any row of this note has QTY &lt;= 0.
    ''' </summary>
    Private Sub frmRefundPenjualan_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' An empty note number means no note is open, so nothing is checked or unlocked.
        If Not txtNota.Text = "" Then
            If CekQtyNol() = False Then e.Cancel = True : Exit Sub 'apabila ada qty = 0, batal close form tidak bisa

            UNLOCKED(eJTrans.RefundPenjualan, txtNota.Text)
        End If
    End Sub

    ''' <summary>
    ''' Returns True when the open note has no item row with QTY of zero or less. Any exception is
    ''' shown and also returns False. A failed query therefore blocks saving, cancelling and closing
    ''' just as a zero quantity does.
    ''' </summary>
    Private Function CekQtyNol() As Boolean
        Try
            sSQL = "SELECT * FROM TREFUNDJUALB WHERE NO_NOTA='" & SqlStr(txtNota.Text) & "' AND QTY<=0"
            Dim myTable As New DataSet
            myTable = GetDataSet("TREFUNDJUALB", sSQL)
            If myTable.Tables("TREFUNDJUALB").Rows.Count > 0 Then
                ' Only the first offending row is named, by looking up its item name in MBARANG by
                ' KLP and KODE, even when several rows have no quantity.
                MsgBox("Tidak bisa simpan, karena barang '" & GetFieldValue("MBARANG", "KLP='" & SqlStr(myTable.Tables("TREFUNDJUALB").Rows(0).Item("KLP").ToString) & "' AND KODE='" & SqlStr(myTable.Tables("TREFUNDJUALB").Rows(0).Item("KODE").ToString) & "'", "NAMA", "").ToString & "' tidak ada Qty.", MsgBoxStyle.Information, "Pesan")
                Return False
            End If
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    Private Sub frmRefundPenjualan_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape first closes an open print panel. Otherwise it closes the form when cmdTambah
            ' is enabled, or runs Batal when a loaded note can be printed.
            If PanelCetak.Visible = True Then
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
            ' The search panel toggles only when the grid has more than one row. Hiding it clears
            ' txtSearch and reloads the grid with an empty filter argument.
            If GridView1.RowCount > 1 Then
                If Not panelSearch.Visible Then
                    panelSearch.Visible = True
                    txtSearch.Focus()
                Else
                    panelSearch.Visible = False
                    txtSearch.Text = ""
                    RefreshGrid(txtNota.Text, "")
                End If
            End If
        ElseIf e.KeyCode = Keys.F4 Then
            ' Function keys click a button only while it is enabled, so each shortcut obeys the
            ' same state as the toolbar.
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
            ' Shift+F1 shows edit information only for a note already stored in TREFUNDJUALA.
            If bValidFieldValue("TREFUNDJUALA", "NO_NOTA='" & SqlStr(txtNota.Text) & "'") = False Then Exit Sub
            ShowInfoUserEdit(eJTrans.RefundPenjualan, txtNota.Text)
        End If
    End Sub

    ''' <summary>
    ''' Sets up lookups and the toolbar, starts in browse state with print disabled, and shows the
    ''' branch fields only when bAdaToko is set.
    ''' </summary>
    Private Sub frmRefundPenjualan_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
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

    End Sub

    ''' <summary>
    ''' Panels follow the form size with a 20-pixel margin, and the grid is the form height less
    ''' 305, so an 800-pixel-high form gives a 495-pixel grid.
    ''' </summary>
    Private Sub frmRefundPenjualan_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        PanelControl1.Width = Me.Width - 20
        PanelControl1.Height = Me.Height - PanelControl2.Height - 20

        grdGrid.Height = Me.Height - 305
    End Sub

    ''' <summary>
    ''' Starts a new note. Permission under code T10 is checked before any state changes. Edit,
    ''' delete, print and navigation stay disabled until the note is saved or cancelled.
    ''' </summary>
    Private Sub cmdTambah_Click(sender As System.Object, e As System.EventArgs) Handles cmdTambah.Click
        If Not cekPermission(iLevelUser, "T10", eTipeProses.Tambah, "") Then Exit Sub

        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdCetak.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False
        LockedControl(True)

        ClearForm()

        ' bEdit False marks the form as adding rather than editing.
        bEdit = False

        ' The date is set before GetAutoNumber because the number is requested for dtTgl.DateTime.
        dtTgl.DateTime = Now
        dTBELI_d.DateTime = Now
        dTBELI_s.DateTime = Now

        ' lblCetak shows 0 for a new note instead of the empty text set at load.
        lblCetak.Text = "0"

        txtNota.Text = GetAutoNumber(eJTrans.RefundPenjualan, dtTgl.DateTime, "").ToString

        'Masuk ke mode edit
        txtRef.Focus()
        ' Timer1 runs while in entry mode; Batal and a completed save switch it off.
        Timer1.Enabled = True
    End Sub

    Private Sub cmdBatal_Click(sender As System.Object, e As System.EventArgs)
        setTombol(True)
        ClearForm()

        cmdTambah.Focus()
    End Sub

    ''' <summary>
    ''' With unsaved changes the user must confirm. Either way the close passes through FormClosing,
    ''' which still runs the zero-quantity check and releases the lock.
    ''' </summary>
    Private Sub cmdKeluar_Click(sender As System.Object, e As System.EventArgs) Handles cmdKeluar.Click
        If cmdSimpan.Enabled Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah anda tetap ingin menutup form ini?", vbYesNo + vbQuestion, "Perhatian") = MsgBoxResult.Yes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Enters edit mode for the loaded note. If LockTransaksi returns True or the T10 edit
    ''' permission fails, it stops before anything changes.
    ''' </summary>
    Private Sub cmdUbah_Click(sender As System.Object, e As System.EventArgs) Handles cmdUbah.Click
        If LockTransaksi(7, txtNota.Text, dtTgl.DateTime, True, False) Then Exit Sub
        If Not cekPermission(iLevelUser, "T10", eTipeProses.Edit, "") Then Exit Sub

        ' The ADMINISTRATOR user skips both the receipt check and the record lock. Any other user
        ' is refused when TNOTAKREDITB has a row for this note, and the refusal lists each voucher
        ' with its date as dd/MM/yyyy.
        If sUserName.ToUpper() <> "ADMINISTRATOR" Then
            Dim myTable As New DataSet
            Dim VoucherList As String = ""
            myTable = GetDataSet("TNOTAKREDITB", "SELECT * FROM TNOTAKREDITB WHERE NO_FAKTUR='" & SqlStr(txtNota.Text) & "'")
            If myTable.Tables("TNOTAKREDITB").Rows.Count > 0 Then
                For i As Integer = 0 To myTable.Tables("TNOTAKREDITB").Rows.Count - 1
                    VoucherList &= "VOUCHER : " & myTable.Tables("TNOTAKREDITB").Rows(i).Item("VOUCHER").ToString & " ,TGL : " & Format(CDate(myTable.Tables("TNOTAKREDITB").Rows(i).Item("TGL").ToString), "dd/MM/yyyy").ToString & " " & vbCrLf
                Next
                MsgBox("Transaksi '" & txtNota.Text & "' tidak bisa di ubah karena sudah ada penerimaan." & vbCrLf & VoucherList, MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If
            ' The note is locked only when bFakturLocked reports no existing lock; if it is
            ' already locked, edit mode is not entered.
            If Not bFakturLocked(eJTrans.RefundPenjualan, txtNota.Text) Then
                LOCKED(eJTrans.RefundPenjualan, txtNota.Text)
            Else
                Exit Sub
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

        ' LockedControl(True) opens the fields, then txtToko is disabled so the branch cannot
        ' change during an edit.
        LockedControl(True)

        'TOKO
        txtToko.Enabled = False

        'Masuk ke mode edit
        dtTgl.Focus()
        Timer1.Enabled = True

        If iLevelUser.ToUpper() <> "ADMIN" Then
        End If

        ' Entering edit mode, before any save, writes the current user to LAST_USER_PRINT and the
        ' time to LOE in yyyy/MM/dd HH:mm:ss form.
        ExecuteSQL("UPDATE TREFUNDJUALA SET LAST_USER_PRINT='" & SqlStr(sUserName) & "',LOE='" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "' WHERE NO_NOTA='" & SqlStr(txtNota.Text) & "'")
    End Sub

    ''' <summary>
    ''' Saves in two stages. While TREFUNDJUALA has no header row for the note, only the header is
    ''' written and the form stays in entry mode. Once the header exists, a save finishes the note
    ''' and returns the form to browse state.
    ''' </summary>
    Private Sub cmdSimpan_Click(sender As System.Object, e As System.EventArgs) Handles cmdSimpan.Click
        ''check semua mandatory
        If Not DataIsValid() Then Exit Sub

        ' The zero-quantity check runs before the serial recount, and again after it, since a
        ' tracked row with no serials stored is recounted to QTY 0.
        If CekQtyNol() = False Then Exit Sub 'apabila ada qty = 0, batal close form tidak bisa

        ' For rows with TRACKING='1', QTY is replaced with the count of SN in TREFUNDJUALC whose
        ' RECNUM_BARANG matches the row's RECNUM, so a row with three serials gets QTY 3 whatever
        ' was typed.
        sSQL = "SELECT * FROM TREFUNDJUALB WHERE NO_NOTA='" & SqlStr(txtNota.Text) & "' AND TRACKING='1'"
        Dim myTable As New DataSet
        myTable = GetDataSet("TREFUNDJUALB", sSQL)
        If myTable.Tables("TREFUNDJUALB").Rows.Count > 0 Then
            frmProgress.Show()
            frmProgress.Text = "Please wait..."
            frmProgress.lblInfo.Text = "Hitung Ulang QTY :"
            ' The progress bar advances one step per tracked row, from 0 up to the row count.
            frmProgress.PB.Properties.Maximum = myTable.Tables("TREFUNDJUALB").Rows.Count
            frmProgress.PB.Properties.Minimum = 0
            frmProgress.PB.Properties.Step = 1

            For i As Integer = 0 To myTable.Tables("TREFUNDJUALB").Rows.Count - 1
                Dim dQty As Double = GetFieldValue("TREFUNDJUALC", "RECNUM_BARANG='" & SqlStr(myTable.Tables("TREFUNDJUALB").Rows(i).Item("RECNUM").ToString) & "'", "COUNT(SN)", "")
                ExecuteSQL("UPDATE TREFUNDJUALB SET QTY=" & dQty & " WHERE RECNUM='" & SqlStr(myTable.Tables("TREFUNDJUALB").Rows(i).Item("RECNUM").ToString) & "'")
                frmProgress.PB.PerformStep()
                frmProgress.PB.Update()
            Next
            RefreshGrid(txtNota.Text, "")
            frmProgress.Close()
            ' A tracked row with no serials stored now has QTY 0, so this check stops the save and
            ' leaves the form in entry mode.
            If CekQtyNol() = False Then Exit Sub
        End If

        ' Each line's TOTAL is the price drop times quantity: HARGA_LAMA 100000, HARGA 90000 and
        ' QTY 3 give 30000. This runs in both save stages.
        ExecuteSQL("UPDATE TREFUNDJUALB SET TOTAL=(HARGA_LAMA-HARGA)*QTY WHERE NO_NOTA='" & SqlStr(txtNota.Text) & "'")
        RefreshGrid(txtNota.Text, "")

        ' bValidFieldValue tells whether a header row for this note already exists.
        If Not bValidFieldValue("TREFUNDJUALA", "NO_NOTA='" & SqlStr(txtNota.Text) & "'") Then
            SimpanData()
            RefreshGrid(txtNota.Text, "")

            MsgBox("Header berhasil disimpan.", MsgBoxStyle.Information, "Message")
        Else
            SimpanData()
            ' After SimpanData, CekQtyT1 runs, the lock is released and TOTAL is recomputed once
            ' more before RefreshData reloads the note.
            CekQtyT1()

            UNLOCKED(eJTrans.RefundPenjualan, txtNota.Text)

            sSQL = "UPDATE TREFUNDJUALB SET TOTAL=QTY*(HARGA_LAMA-HARGA) WHERE NO_NOTA='" & SqlStr(txtNota.Text) & "'"
            ExecuteSQL(sSQL)

            RefreshData(txtNota.Text)

            ' Browse state: save is off, while print, add, list, delete and navigation are on, and
            ' Timer1 stops.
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
        End If
    End Sub

    Private Sub cmdTabel_Click(sender As System.Object, e As System.EventArgs) Handles cmdTabel.Click
        ' With bMultiCabang set, the list covers every branch when bAdaToko is set and only branch
        ' sToko otherwise. Without it, all notes are listed, limited to the last three months of
        ' TGL when bONLINE is set.
        If bMultiCabang Then
            ' MySQL's DATE_FORMAT gives TGL as dd/mm/yyyy, and USER_EDIT falls back to USER_NAME
            ' when it is NULL.
            sSQL = "SELECT A.NO_NOTA AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA" & _
                    ",A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TREFUNDJUALA A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & _
                    IIf(bAdaToko, "", "WHERE A.CABANG='" & SqlStr(sToko) & "' ")
        Else
            sSQL = "SELECT A.NO_NOTA AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA" & _
                    ",A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TREFUNDJUALA A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE "
            If bONLINE Then
                sSQL &= "WHERE A.TGL >= NOW()-INTERVAL 3 MONTH "
            End If
        End If

        If ShowPrompt("Prompt Refund Penjualan", sSQL, "TREFUNDJUALA", _
                      New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Cetak", "User", "User Edit"}, _
                      True, _
                      New String() {"BUKTI DESC"}, _
                      New Integer() {150, 100, 100, 200, 60, 150, 150}, _
                      New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.RefundPenjualan, "", "") Then
            ' sValues(0) is the BUKTI column, the note number. Printing is allowed once that note
            ' is loaded.
            RefreshData(sValues(0))
            cmdCetak.Enabled = True
            cmdTambah.Focus()
        End If
    End Sub
End Class
