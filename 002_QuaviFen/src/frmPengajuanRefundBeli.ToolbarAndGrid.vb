' Keyboard shortcuts, toolbar buttons and grid handlers for a purchase refund request: a header in
' TPENGAJUANREFUNDBELIA, item lines in TPENGAJUANREFUNDBELIB and serial numbers in
' TPENGAJUANREFUNDBELIC. The form's mode is held in the Enabled flags of its buttons: Tambah or
' Ubah unlock the editors with LockedControl(True) and setTombol(False), and Simpan or Hapus bring
' back the idle toolbar. The keyboard handler and Keluar read those same flags to decide what to
' do. Edits and deletes of a nota are refused once TNOTADEBETB holds a payment for it. Ubah may
' also place a record lock that Simpan later releases.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports MySql.Data.MySqlClient

Partial Public Class frmPengajuanRefundBeli
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Each key is routed to the matching toolbar button only while that button is enabled, so
    ''' shortcuts cannot bypass the mode the buttons encode.
    ''' </summary>
    Private Sub frmPengajuanRefundBeli_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape is checked in priority order. An open print panel is closed first. Otherwise the
        ' idle state (Tambah enabled) closes the form, and a state where only printing is pending
        ' cancels through Batal.
        If e.KeyCode = Keys.Escape Then
            '_______________________________ESC
            If PanelCetak.Visible = True Then
                '################################ Exit Print Preview
                '################################
                PanelCetak.Visible = False
            ElseIf cmdTambah.Enabled = True Then
                '################################ Exit Menu Transaksi
                '################################
                Close()
            ElseIf cmdCetak.Enabled = True Then
                '################################ Cancel Penyimpanan dan Pencetakan
                '################################
                Batal()
                ' Batal leaves Cetak enabled, so it is switched off here, otherwise a second
                ' Escape would hit this branch again.
                cmdCetak.Enabled = False
            End If
            '_______________________________F3
        ElseIf e.KeyCode = Keys.F3 Then
            ' The search panel toggles only when the grid has more than one row.
            If GridView1.RowCount > 1 Then
                If Not panelSearch.Visible Then
                    panelSearch.Visible = True
                    txtSearch.Focus()
                Else
                    ' Hiding the panel also clears the search text and reloads the grid for the
                    ' current nota with no filter, so the full item list comes back.
                    panelSearch.Visible = False
                    txtSearch.Text = ""
                    RefreshGrid(txtNota.Text, "")
                End If
            End If
            '_______________________________F4
        ElseIf e.KeyCode = Keys.F4 Then
            '################################ tambah statement
            '################################
            If cmdTambah.Enabled Then cmdTambah.PerformClick()
            '################################
            '################################
            '______________________________F5
        ElseIf e.KeyCode = Keys.F5 Then
            '################################ Edit statement
            '################################
            If cmdUbah.Enabled Then cmdUbah.PerformClick()
            '################################
            '################################
            '______________________________F6
        ElseIf e.KeyCode = Keys.F6 Then
            If cmdHapus.Enabled Then cmdHapus.PerformClick()
            '################################
            '################################
            '________________________________________F7
        ElseIf e.KeyCode = Keys.F7 Then
            '################################ Tabel Transaksi
            '################################
            If cmdTabel.Enabled Then cmdTabel.PerformClick()
            '################################
            '################################
            '________________________________________F8
        ElseIf e.KeyCode = Keys.F8 Then
            '################################ Cetak Produk
            '################################
            If cmdCetak.Enabled Then cmdCetak.PerformClick()
            '################################
            '################################
            '________________________________________F12
        ElseIf e.KeyCode = Keys.F12 Then
            '################################ Menyimpan Transaksi baru atau Edit Transaksi 
            '################################
            If cmdSimpan.Enabled Then cmdSimpan.PerformClick()
            '################################
            '################################
            '___________________________________Ctrl + I
        ElseIf e.Control And e.KeyCode = Keys.I Then
            ' bDariForm is set before each call so frmSN and frmEdit can tell they were opened
            ' from this form's shortcut.
            bDariForm = True
            frmSN()
            '___________________________________Ctrl + E
        ElseIf e.Control And e.KeyCode = Keys.E Then
            bDariForm = True
            frmEdit()
            '___________________________________Ctrl + →
        ElseIf e.Control And e.KeyCode = Keys.Right Then
            ' Ctrl with the arrow keys steps through notas through the Prev/Next buttons, only
            ' while those buttons are enabled.
            If cmdNext.Enabled = True Then cmdNext.PerformClick()
            '___________________________________Ctrl + ←
        ElseIf e.Control And e.KeyCode = Keys.Left Then
            If cmdPrev.Enabled = True Then cmdPrev.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Startup runs in this order: lookups for the grid, then editors locked, then the idle toolbar
    ''' with printing off and an empty print counter.
    ''' </summary>
    Private Sub frmPengajuanRefundBeli_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetLookUpGD()
        LockedControl(False)
        '_________________mematikan tombol save agar tidak bisa langsung disave, harus data di isi dulu
        cmdTambah.Focus()
        SetIconToolbar()
        setTombol(True)
        cmdCetak.Enabled = False
        '________________ Set Cetak 0
        lblCetak.Text = ""

        '_____________________________________Cek apakah adatokonya atau tidak
        lblToko.Visible = False
        ' The store fields are hidden first and shown again only when bAdaToko is set, so their
        ' visibility depends on that flag alone.
        txtToko.Visible = False
        txtNamaToko.Visible = False
        If bAdaToko Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
        '_____________________________________

    End Sub
    ''' <summary>
    ''' Panel and grid sizes follow the form with fixed margins. For example, a form 700 high with
    ''' PanelControl2 80 high gives PanelControl1 a height of 600 and the grid 395.
    ''' </summary>
    Private Sub frmPengajuanRefundBeli_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        PanelControl1.Width = Me.Width - 20
        PanelControl1.Height = Me.Height - PanelControl2.Height - 20
        grdGrid.Height = Me.Height - 305
    End Sub

    ''' <summary>
    ''' A new nota needs CREATE permission on "T9". It then disables every navigation and record
    ''' button, unlocks and clears the editors, and sets the date pickers to now.
    ''' </summary>
    Private Sub cmdTambah_Click(sender As Object, e As EventArgs) Handles cmdTambah.Click

        If Not cekPermission(iLevelUser, "T9", eTipeProses.CREATE, "") Then Exit Sub

        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdCetak.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False

        LockedControl(True)
        ClearForm()

        ' bEdit False marks the next save as a new record rather than a change to an existing one.
        bEdit = False

        dtTgl.DateTime = Now
        dTBELI_d.DateTime = Now
        dTBELI_s.DateTime = Now

        lblCetak.Text = "0"
        ' The nota number is generated from the transaction date just set, so it must come after
        ' dtTgl is filled.
        txtNota.Text = GetAutoNumber(eJTrans.PengajuanRefundBeli, dtTgl.DateTime, "").ToString()


        txtRef.Focus()
        ' Timer1 runs only while a nota is being entered or edited; Simpan switches it off again.
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns to the idle toolbar and empties the form without touching the database.
    ''' </summary>
    Private Sub cmdBatal_Click(sender As Object, e As EventArgs)
        setTombol(True)
        ClearForm()
        cmdTambah.Focus()
    End Sub


    ''' <summary>
    ''' Closing asks for confirmation only while Simpan is enabled, which is the sign that entry is
    ''' still in progress.
    ''' </summary>
    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        If cmdSimpan.Enabled = True Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah anda tetap ingin menutup form ini?", MsgBoxStyle.Question + vbYesNo, "Perhatian") = MsgBoxResult.Yes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Editing stops silently when LockTransaksi reports the nota's date as locked, or when the
    ''' user lacks EDIT permission on "T9".
    ''' </summary>
    Private Sub cmdUbah_Click(sender As Object, e As EventArgs) Handles cmdUbah.Click

        If LockTransaksi(6, txtNota.Text, dtTgl.DateTime, True, False) Then Exit Sub

        If Not cekPermission(iLevelUser, "T9", eTipeProses.EDIT, "") Then Exit Sub

        ' Only the user named ADMINISTRATOR skips the payment check and the record lock below.
        If sUserName.ToUpper() <> "ADMINISTRATOR" Then
            Dim ds As DataSet = New DataSet
            Dim sMsg As String = ""
            ds = GetDataSet("TNOTADEBETB", "SELECT * FROM TNOTADEBETB WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtNota.Text) & "'")
            If ds.Tables("TNOTADEBETB").Rows.Count > 0 Then
                Dim i As Integer
                For i = 0 To ds.Tables("TNOTADEBETB").Rows.Count - 1
                    ' Each payment row adds one line with its voucher and date formatted
                    ' dd/MM/yyyy, so the message lists every payment that blocks the edit.
                    sMsg = sMsg & "VOUCHER : " & ds.Tables("TNOTADEBETB").Rows(i).Item("VOUCHER").ToString & " ,TGL : " & Format(CDate(ds.Tables("TNOTADEBETB").Rows(i).Item("TGL").ToString), "dd/MM/yyyy").ToString & " " & vbCrLf
                Next
                MsgBox("Transaksi '" & txtNota.Text & "' tidak bisa di ubah karena sudah ada pembayaran." & vbCrLf & sMsg, MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If
            ' If another session already holds the lock the edit is abandoned with no message.
            ' Otherwise this session takes the lock, and Simpan releases it with UNLOCKED.
            If Not bFakturLocked(eJTrans.PengajuanRefundBeli, txtNota.Text) Then
                LOCKED(eJTrans.PengajuanRefundBeli, txtNota.Text)
            Else
                Exit Sub
            End If
        End If

        setTombol(False)

        ' bEdit True tells the save routine to update the existing nota.
        bEdit = True

        cmdCetak.Enabled = False
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdTabel.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False


        LockedControl(True)

        ' The store code stays read-only during an edit even though LockedControl has just
        ' unlocked the other editors.
        txtToko.Enabled = False

        dtTgl.Focus()
        Timer1.Enabled = True

        ' The transaction date stays editable only for the ADMIN user level. This checks
        ' iLevelUser, whereas the lock bypass above checks sUserName.
        If iLevelUser.ToUpper() <> "ADMIN" Then
            dtTgl.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Saving takes two passes. If no header row exists yet for the nota, the header is written and
    ''' the form stays in entry mode so items can be added. Once the header exists, a second save
    ''' writes it again, releases the lock, recomputes the line totals and returns to the idle
    ''' toolbar.
    ''' </summary>
    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click

        If Not DataIsValid() Then Exit Sub

        If Not bValidFieldValue("TPENGAJUANREFUNDBELIA", "NO_NOTA='" & MySqlHelper.EscapeString(txtNota.Text) & "'") Then
            SimpanData()

            RefreshGrid(txtNota.Text, "")
            MsgBox("Header berhasil disimpan.", MsgBoxStyle.Information, "Message")
        Else
            SimpanData()

            UNLOCKED(eJTrans.PengajuanRefundBeli, txtNota.Text)

            ' Every item line of the nota gets TOTAL = QTY × (HARGA_LAMA − HARGA), the same
            ' formula HitTotalGrid uses. For example, QTY 2 with old price 100000 and new price
            ' 90000 gives 20000.
            sSQL = "UPDATE TPENGAJUANREFUNDBELIB SET TOTAL=QTY*(HARGA_LAMA-HARGA) WHERE NO_NOTA='" & MySqlHelper.EscapeString(txtNota.Text) & "'"
            ExecuteSQL(sSQL)


            ' The nota is reloaded from the database, so the form shows what was stored, including
            ' the recomputed totals.
            RefreshData(txtNota.Text)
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
            ' Stopping Timer1 and hiding AutoRefresh ends the auto-refresh that Tambah and Ubah
            ' started.
            AutoRefresh.Visible = False

        End If

    End Sub

    ''' <summary>
    ''' Opens a browse prompt of saved headers joined to the supplier name. IFNULL shows a blank
    ''' name when the supplier code has no master row.
    ''' </summary>
    Private Sub cmdTabel_Click(sender As Object, e As EventArgs) Handles cmdTabel.Click
        If bMultiToko Then
            ' When bMultiToko is set, the CABANG filter on the current store is added only if
            ' bAdaToko is False; otherwise every store's notas are listed.
            sSQL = "SELECT A.NO_NOTA AS BUKTI,A.REF,A.TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK FROM TPENGAJUANREFUNDBELIA A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko, "", "WHERE A.CABANG='" & sToko & "' ")
        Else
            sSQL = "SELECT A.NO_NOTA AS BUKTI,A.REF,A.TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK FROM TPENGAJUANREFUNDBELIA A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE "
        End If
        If ShowPrompt("Prompt Refund Pembelian", sSQL,
                    "TPENGAJUANREFUNDBELIA",
                    New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Cetak"},
                    True,
                    New String() {"NO_NOTA DESC"},
                    New Integer() {150, 100, 100, 200, 100, 60},
                    New Boolean() {True, True, True, True, True},
                    enumMaster.BUKAN_MASTER,
                    eJTrans.Master,
                    "",
                    "") = True Then
            ' sValues(0) is the first selected column, the BUKTI alias of NO_NOTA, which is the
            ' key used to load the chosen nota.
            RefreshData(sValues(0))
            cmdCetak.Enabled = True
            cmdTambah.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Deletion checks run in order: date lock, DELETE permission, then existing payments, then
    ''' confirmation.
    ''' </summary>
    Private Sub cmdHapus_Click(sender As Object, e As EventArgs) Handles cmdHapus.Click
        If LockTransaksi(6, txtNota.Text, dtTgl.DateTime, True, False) Then Exit Sub

        If Not cekPermission(iLevelUser, "T9", eTipeProses.DELETE, "") Then Exit Sub

        '______________________________Cek Vouhcher
        Dim ds As DataSet = New DataSet
        ' The payment check is the same as in Ubah but applies to every user, including the
        ' administrator.
        Dim sMsg As String = ""
        ds = GetDataSet("TNOTADEBETB", "SELECT * FROM TNOTADEBETB WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtNota.Text) & "'")
        If ds.Tables("TNOTADEBETB").Rows.Count > 0 Then
            Dim i As Integer
            For i = 0 To ds.Tables("TNOTADEBETB").Rows.Count - 1
                sMsg = sMsg & "VOUCHER : " & ds.Tables("TNOTADEBETB").Rows(i).Item("VOUCHER").ToString & " ,TGL : " & Format(CDate(ds.Tables("TNOTADEBETB").Rows(i).Item("TGL").ToString), "dd/MM/yyyy").ToString & " " & vbCrLf
            Next
            MsgBox("Transaksi '" & txtNota.Text & "' tidak bisa di hapus karena sudah ada pembayaran." & vbCrLf & sMsg, MsgBoxStyle.Information, "Pesan")
            Exit Sub
        End If

        If MsgBox("No Nota '" & txtNota.Text & "' akan di hapus?", _
               MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then

            '________________________________________________Cek Data Barang
            If bValidFieldValue("TPENGAJUANREFUNDBELIB", "NO_NOTA='" & MySqlHelper.EscapeString(txtNota.Text) & "'") Then
                ' The header can be deleted only after all of its item lines and serial numbers
                ' have been removed, so this delete never leaves child rows without a header.
                MsgBox("Hapus Barang dahulu.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If
            '________________________________________________Cek Data SN
            If bValidFieldValue("TPENGAJUANREFUNDBELIC", "NO_NOTA='" & MySqlHelper.EscapeString(txtNota.Text) & "'") Then
                MsgBox("Hapus Serial Number dahulu.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If

            '________________________________________________Hapus Data 
            sSQL = "DELETE FROM TPENGAJUANREFUNDBELIA WHERE NO_NOTA='" & MySqlHelper.EscapeString(txtNota.Text) & "'"
            ' Only the header row is deleted; the checks above ensure no B or C rows remain for
            ' this nota.
            ExecuteSQL(sSQL)

            LockedControl(False)

            setTombol(True)

            ClearForm()

            cmdTambah.Focus()

        End If

    End Sub

    ''' <summary>
    ''' Printing needs PRINT permission and at least one grid row. It shows a centred print panel
    ''' rather than printing straight away.
    ''' </summary>
    Private Sub cmdCetak_Click(sender As Object, e As EventArgs) Handles cmdCetak.Click

        If Not cekPermission(iLevelUser, "T9", eTipeProses.PRINT, "") Then Exit Sub

        If GridView1.RowCount < 1 Then
            MsgBox("Tidak ada detil yang bisa di cetak.", MsgBoxStyle.Information, "Message")
            Exit Sub
        End If

        '________________________________________Tampilkan PREVIEW Cetak

        panelMedia.Visible = True

        ' The panel is centred on the form. For example, a form 1000 wide and a panel 400 wide
        ' give x = 500 − 200 = 300.
        PanelCetak.Location = New Point(Me.Width / 2 - PanelCetak.Width / 2, Me.Height / 2 - PanelCetak.Height / 2)
        PanelCetak.Visible = True
        SimpleButton2.Focus()
        ' Store details for the printout come from the store typed on the form when stores are
        ' enabled, otherwise from the session's sToko.
        If bAdaToko Then
            GetAttributToko(txtToko.Text)
        Else
            GetAttributToko(sToko)
        End If
    End Sub


    ''' <summary>
    ''' The supplier prompt's columns are NAMA, KODE, AL1, so sValues(1) is the supplier code.
    ''' </summary>
    Private Sub txtSupp_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER",
                    "MSUPPLIER",
                    New String() {"Nama", "Kode", "Alamat"},
                    False,
                    New String() {"NAMA"},
                    New Integer() {250, 100, 230},
                    New Boolean() {True, True, True},
                    enumMaster.SUPPLIER,
                    eJTrans.Master,
                    "",
                    "") Then
            ' Setting the code fires EditValueChanged, which fills in the supplier name.
            txtSupp.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' The name is looked up again on every change, so typing a code or picking one both refresh
    ''' txtNamaSupp.
    ''' </summary>
    Private Sub txtSupp_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp.EditValueChanged
        txtNamaSupp.Text = GetFieldValue("MSUPPLIER", "KODE='" & MySqlHelper.EscapeString(txtSupp.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Deletes the focused item line, but only in entry mode and only when the grid has more than
    ''' one row. The new-item row itself is never deleted.
    ''' </summary>
    Private Sub DeleteGrid()
        If Not cmdSimpan.Enabled Then Exit Sub
        If GridView1.RowCount <= 1 Then Exit Sub

        '____________________mengecek baris di grid itu new item row atau bukan
        If Not GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then

            If MsgBox("Apakah anda yakin ingin menghapus barang ini?", _
                      MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Message") = MsgBoxResult.Yes Then
                '____________________ Cek SN
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                    '_______________________Cek Not Null 
                    Dim ds As DataSet = New DataSet
                    ds = GetDataSet("TPENGAJUANREFUNDBELIC", "SELECT * FROM TPENGAJUANREFUNDBELIC WHERE NO_NOTA='" & MySqlHelper.EscapeString(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NO_NOTA").ToString) & "' AND RECNUM_BARANG='" & MySqlHelper.EscapeString(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString) & "'")
                    If ds.Tables("TPENGAJUANREFUNDBELIC").Rows.Count > 0 Then
                        MsgBox("Hapus S/N terlebih dahulu.", MsgBoxStyle.Information, "Pesan")
                        Exit Sub
                    End If
                End If

                Dim sKLP As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
                Dim sKODE As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
                Dim sGD As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
                Dim nQTY As Double = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY")
                Dim sTRACK As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
                Dim nTOTAL As Double = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TOTAL")
                Dim sRECNUM As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString

                ' The line is identified by its RECNUM within the nota, so only that one row of
                ' TPENGAJUANREFUNDBELIB is removed.
                sSQL = "DELETE FROM TPENGAJUANREFUNDBELIB WHERE NO_NOTA='" & MySqlHelper.EscapeString(txtNota.Text) & "' AND RECNUM='" & MySqlHelper.EscapeString(sRECNUM) & "'"
                ExecuteSQL(sSQL)
                '___________________________Refresh Grid
                RefreshGrid(txtNota.Text, "")
                ' After the grid reloads, the supplier's credit limit is updated for the supplier
                ' currently on the header.
                Call UpdateBatasKreditSupplier(txtSupp.Text)
            End If
        End If

    End Sub


    ''' <summary>
    ''' Sets TOTAL of the focused row to (HARGA_LAMA − HARGA) × QTY. A value that cannot convert to
    ''' Double, such as an empty cell, ends up in the message box and leaves TOTAL unchanged.
    ''' </summary>
    Private Sub HitTotalGrid()
        Try
            Dim dTotal As Double
            dTotal = (CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA_LAMA")) - CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA"))) * CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"))
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, "TOTAL", dTotal)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Errors are ignored throughout this handler. Only leaving the NAMA column does anything; GD
    ''' and HARGA have no handling.
    ''' </summary>
    Private Sub GridView1_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GridView1.FocusedColumnChanged
        On Error Resume Next
        Select Case e.PrevFocusedColumn.FieldName
            Case "NAMA"
                '___________Jika Kode Barang Kosong
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString = "" Then
                    ' An empty item name sends focus back to NAMA and opens the item prompt.
                    ' bPromptGrid records that the prompt was opened from the grid.
                    GridView1.FocusedColumn = GridView1.Columns("NAMA")
                    PromptBRG()
                    bPromptGrid = True
                End If
            Case "GD"

            Case "HARGA"

        End Select
    End Sub

    ''' <summary>
    ''' NoAction stops the grid from showing its own error dialog for an invalid row.
    ''' </summary>
    Private Sub GridView1_InvalidRowException(sender As Object, e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles GridView1.InvalidRowException
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub

    Private Sub GridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles GridView1.KeyDown

        ' Grid keys: Delete removes the line, F11 opens serial-number entry and Escape leaves the
        ' grid.
        If GridView1.RowCount > 0 Then
            If e.KeyCode = Keys.Delete Then
                DeleteGrid()
            ElseIf e.KeyCode = Keys.F11 Then
                If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                    Exit Sub
                End If
                ' The focused line's nota, group, code, warehouse and price go into the shared sn
                ' fields before the serial-number form opens, since that form works from them.
                snNota = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NO_NOTA").ToString
                snKLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
                snKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
                snGD = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
                snHarga = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")
                Dim sRecnum As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString

                ' Only tracked lines (TRACKING "1") open the serial-number dialog; the form is set
                ' to the TPENGAJUANREFUNDBELIC table and given this line's RECNUM.
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                    frmNewSN.Refresh()
                    frmNewSN.sRecnuMBARANG = sRecnum
                    frmNewSN.Text = "Serial Number - Pengajuan Refund Beli"
                    frmNewSN.sn_Form = frmNewSN.sForm.TPENGAJUANREFUNDBELIC
                    frmNewSN.lblNamaBarang.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
                    frmNewSN.ShowDialog()
                    frmNewSN = Nothing
                End If

            ElseIf e.KeyCode = Keys.Escape Then
                ' bEscGrid marks that Escape came from the grid. Focus moves to txtKet only once
                ' the cell editor has closed.
                bEscGrid = True
                '_____membuat  lost focus pada gridnya karena jika grid masih focus datanya tidak bisa disimpan
                GridView1.Focus()
                If GridView1.IsEditing = False Then txtKet.Focus()
            End If
        End If
    End Sub
End Class
