' Drives the stock count form's header entry, its toolbar commands and the grid of scanned serial
' numbers. Pressing Enter on a completed header field validates and saves the TSTOCKOPNAMEA
' header, reloads the grid and moves focus into it. The header must exist before any item is
' entered, and ValidateRow refuses rows until it does. Each row that passes validation is written
' back through daTrading in SaveGridData, and then the header is saved again. Edit and delete
' first check LockTransaksi and permissions. Editing takes a record lock on the document number,
' which Simpan and form closing release. The command buttons' Enabled states act as the form's
' mode flags throughout.
Imports BELREVEX.CELLULAR

Partial Public Class frmStockOpname
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' On Enter, index 0 of cboTipeGudang (stored as TIPE_GD '0' and listed as all warehouses)
    ''' needs no warehouse code, so the header is saved at once and focus jumps to the grid. Any
    ''' other index sends focus to txtGD so a warehouse can be picked first. Escape cancels the
    ''' entry.
    ''' </summary>
    Private Sub cboTipeGudang_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            If cboTipeGudang.SelectedIndex = 0 Then
                If DataIsValid() = False Then Exit Sub
                SimpanData()
                RefreshGrid(Me.txtFaktur.Text, "")
                GridView1.RefreshData()
                grdGrid.Focus()
                ' Entry in the grid starts at the second visible column.
                GridView1.FocusedColumn = GridView1.VisibleColumns(1)
            Else
                txtGD.Focus()
            End If
        ElseIf e.KeyCode = 27 Then
            Batal()
        End If
    End Sub

    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        ' F1 (key code 112) always opens the branch picker. Enter opens it only while the box is
        ' empty; otherwise Enter saves the header and moves into the grid, the same way the
        ' warehouse-type Enter does. Escape cancels.
        If e.KeyCode = 112 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False,
                                    New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True},
                                    enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                ' Index 1 lines up with KODE, the second column of the prompt's SELECT, so the
                ' branch code is stored rather than its name.
                txtToko.Text = sValues(1)
            End If
            Exit Sub
        ElseIf e.KeyCode = Keys.Enter Then
            If Me.txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False,
                                        New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True},
                                        enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                If DataIsValid() = False Then Exit Sub
                SimpanData()
                RefreshGrid(Me.txtFaktur.Text, "")
                GridView1.RefreshData()
                grdGrid.Focus()
                GridView1.FocusedColumn = GridView1.VisibleColumns(1)
            End If
        ElseIf e.KeyCode = 27 Then
            Batal()
        End If
    End Sub

    Private Sub txtGD_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        ' The picker lists only warehouses whose TIPE is not '1', with a null TIPE counted as '0'
        ' by IFNULL. Index 2 lines up with the KODE column.
        If ShowPrompt("Prompt Gudang", "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", New String() {"Nama", "Alamat", "Kode"}, True,
                                New String() {"KODE"}, New Integer() {250, 230, 100}, New Boolean() {True, True, True},
                                enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtGD.Text = sValues(2)
        End If
    End Sub

    Private Sub txtGD_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = 13 Then
            ' Enter with an empty code, or with a code not found in MGUDANG, opens the picker
            ' instead of saving. The typed text is escaped before it goes into the filter. Only a
            ' code found in MGUDANG lets the header save.
            If txtGD.Text = "" Or Not bValidFieldValue("MGUDANG", "KODE='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.txtGD.Text) & "'") Then
                If ShowPrompt("Prompt Gudang", "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", New String() {"Nama", "Alamat", "Kode"}, True,
                                New String() {"KODE"}, New Integer() {250, 230, 100}, New Boolean() {True, True, True},
                                enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtGD.Text = sValues(2)
                End If
            Else
                If DataIsValid() = False Then Exit Sub
                SimpanData()
                RefreshGrid(Me.txtFaktur.Text, "")
                GridView1.RefreshData()
                grdGrid.Focus()
                GridView1.FocusedColumn = GridView1.VisibleColumns(1)
            End If
        ElseIf e.KeyCode = 112 Then
            If ShowPrompt("Prompt Gudang", "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", New String() {"Nama", "Alamat", "Kode"}, True,
                                    New String() {"KODE"}, New Integer() {250, 230, 100}, New Boolean() {True, True, True},
                                    enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtGD.Text = sValues(2)
            End If
            Exit Sub
        ElseIf e.KeyCode = 27 Then
            Batal()
        End If

    End Sub

    Private Sub frmStockOpname_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Me.cmdTambah.Focus()
    End Sub

    Private Sub frmStockOpname_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Calls UNLOCKED whenever a document number is on screen, so a form closed in the middle
        ' of an edit does not leave the lock from cmdUbah behind.
        If Me.txtFaktur.Text <> "" Then Call UNLOCKED(eJTrans.StockOpname, Me.txtFaktur.Text)
    End Sub

    Private Sub frmStockOpname_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form only when it is idle. With a document shown it cancels and
        ' disables printing; during entry the header fields' own Escape cancels.
        If e.KeyCode = 27 Then
            If cmdTambah.Enabled = True Then
                Me.Close()
            ElseIf cmdCetak.Enabled = True Then
                Batal()
                Me.cmdCetak.Enabled = False
            End If
            Exit Sub
        End If

        ' F4, F5, F6, F7, F8 and F12 map to Tambah, Ubah, Hapus, Tabel, Cetak and Simpan.
        ' PerformClick runs only while the button is enabled, so the keys follow the same mode
        ' rules as the mouse.
        If e.KeyCode = 115 Then
            If cmdTambah.Enabled = True Then Me.cmdTambah.PerformClick()
        ElseIf e.KeyCode = 116 Then
            If cmdUbah.Enabled = True Then Me.cmdUbah.PerformClick()
        ElseIf e.KeyCode = 117 Then
            If cmdHapus.Enabled = True Then Me.cmdHapus.PerformClick()
        ElseIf e.KeyCode = 118 Then
            If cmdTabel.Enabled = True Then Me.cmdTabel.PerformClick()
        ElseIf e.KeyCode = 119 Then
            If cmdCetak.Enabled = True Then Me.cmdCetak.PerformClick()
        ElseIf e.KeyCode = 123 Then
            If cmdSimpan.Enabled = True Then Me.cmdSimpan.PerformClick()
        ElseIf e.Shift And e.KeyCode = 112 Then
            If bValidFieldValue("TSTOCKOPNAMEA", "NO_FAKTUR='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.txtFaktur.Text) & "'") = False Then Exit Sub
            Call ShowInfoUserEdit(eJTrans.StockOpname, Me.txtFaktur.Text)
        End If
    End Sub

    Private Sub frmStockOpname_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form starts in browse mode: fields are locked and there is nothing to print. The
        ' branch label and fields are shown only when bAdaToko is set; otherwise SimpanData takes
        ' the branch from sToko.
        Call Me.LockedControl(False)
        Call Me.cmdTambah.Focus()
        Call SetIconToolbar()
        setTombol(True)
        Me.cmdCetak.Enabled = False
        Me.lblCetak.Text = ""
        Me.lblToko.Visible = False
        Me.txtToko.Visible = False
        Me.txtNamaToko.Visible = False
        If bAdaToko = True Then Me.lblToko.Visible = True : Me.txtToko.Visible = True : Me.txtNamaToko.Visible = True
    End Sub

    Private Sub cmdTambah_Click(sender As Object, e As EventArgs) Handles cmdTambah.Click
        ' Permission to add is checked under "T2" before anything on the form changes.
        If cekPermission(iLevelUser, "T2", eTipeProses.Tambah, "") = False Then Exit Sub
        Call setTombol(False)
        Me.cmdUbah.Enabled = False
        Me.cmdHapus.Enabled = False
        Me.cmdCetak.Enabled = False
        Call Me.LockedControl(True)

        ' The form is cleared before the number is generated, so the new document starts empty.
        ' GetAutoNumber uses the date set two lines below, so dtTgl must be filled before it is
        ' called.
        Call ClearForm()
        bEdit = False
        Me.dtTgl.DateTime = Now
        ' This matches the ICETAK value of 0 that SimpanData inserts for a new header.
        Me.lblCetak.Text = "0"
        Me.txtFaktur.Text = GetAutoNumber(eJTrans.StockOpname, Me.dtTgl.DateTime, "").ToString()
        Me.txtRef.Focus()
        Me.Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns to idle mode by resetting the buttons and clearing the form. Nothing is written to
    ''' the database.
    ''' </summary>
    Private Sub cmdBatal_Click(sender As Object, e As EventArgs)
        Call setTombol(True)
        Call ClearForm()
        Me.cmdTambah.Focus()
    End Sub

    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        ' An enabled Simpan button means an entry is in progress, so closing asks for confirmation
        ' first. Any close still passes through FormClosing, which releases the lock.
        If Me.cmdSimpan.Enabled = True Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah anda tetap ingin menutup form ini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then Me.Close()
        Else
            Me.Close()
        End If
    End Sub

    Private Sub cmdUbah_Click(sender As Object, e As EventArgs) Handles cmdUbah.Click
        ' Editing stops when LockTransaksi returns True for this number and date, when the user
        ' lacks edit permission, or when bFakturLocked reports the document already locked.
        ' Otherwise this session takes the lock.
        If LockTransaksi(5, Me.txtFaktur.Text, Me.dtTgl.DateTime, True, False) = True Then Exit Sub
        If cekPermission(iLevelUser, "T2", eTipeProses.Edit, "") = False Then Exit Sub
        If bFakturLocked(eJTrans.StockOpname, Me.txtFaktur.Text) = False Then
            Call LOCKED(eJTrans.StockOpname, Me.txtFaktur.Text)
        Else
            Exit Sub
        End If

        Call setTombol(False)
        bEdit = True

        Me.cmdCetak.Enabled = False
        Me.cmdUbah.Enabled = False
        Me.cmdHapus.Enabled = False
        Me.cmdTabel.Enabled = False
        Call Me.LockedControl(True)

        ' While editing, the branch, the warehouse type and the warehouse stay fixed. Hiding the
        ' picker button keeps txtGD from being changed by mouse either.
        Me.txtToko.Enabled = False
        Me.cboTipeGudang.Properties.ReadOnly = True
        Me.txtGD.Properties.ReadOnly = True

        Me.txtGD.Properties.Buttons(0).Visible = False

        Me.dtTgl.Focus()
        Me.Timer1.Enabled = True

        ' On entering edit mode, the current user is written into LAST_USER_PRINT and the current
        ' time into LOE. The time uses the yyyy/MM/dd HH:mm:ss format, which MySQL accepts as a
        ' datetime literal.
        ExecuteSQL("UPDATE TSTOCKOPNAMEA SET LAST_USER_PRINT='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(sUserName) & "',LOE='" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "' WHERE NO_FAKTUR='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.txtFaktur.Text) & "'")
    End Sub

    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        If DataIsValid() = False Then Exit Sub
        ' Whether the header already exists decides the outcome. A header not yet saved is
        ' inserted and the grid reloaded, and the form stays in entry mode. An existing header is
        ' updated, its lock is released and the form returns to browse mode with printing enabled.
        If bValidFieldValue("TSTOCKOPNAMEA", "NO_FAKTUR='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.txtFaktur.Text) & "'") = False Then
            Call SimpanData()
            Call RefreshGrid(Me.txtFaktur.Text, "")
        Else
            Call SimpanData()
            Call UNLOCKED(eJTrans.StockOpname, Me.txtFaktur.Text)

            Me.cmdSimpan.Enabled = False

            Me.cmdCetak.Enabled = True
            Me.cmdTambah.Enabled = True
            Me.cmdTabel.Enabled = True
            Me.cmdHapus.Enabled = True
            Me.cmdUbah.Enabled = True

            Call Me.LockedControl(False)
            Me.cmdCetak.Focus()
            ' Timer1 runs only while an entry or edit is open; Tambah and Ubah start it.
            Me.Timer1.Enabled = False
        End If
    End Sub

    Private Sub cmdTabel_Click(sender As Object, e As EventArgs) Handles cmdTabel.Click
        ' With bMultiCabang and bAdaToko, every stock count is listed without a filter. With
        ' bMultiCabang but without bAdaToko, only TIPE '1' counts of branch sToko are listed.
        ' Single-branch setups list TIPE '1' counts and, when bONLINE is set, only those in the
        ' current month and year.
        If bMultiCabang = True Then
            sSQL = "SELECT NO_FAKTUR AS BUKTI,REF,DATE_FORMAT(TGL,'%d/%m/%Y') AS TGL,CASE WHEN TIPE_GD='0' THEN '1. Semua Gudang' ELSE '2. Per Gudang' END AS TIPE_GD,GD,ICETAK,USER_NAME,IFNULL(USER_EDIT,USER_NAME) AS USER_EDIT FROM TSTOCKOPNAMEA " & IIf(bAdaToko = True, "", "WHERE TIPE='1' AND CABANG='" & sToko & "' ")
        Else
            sSQL = "SELECT NO_FAKTUR AS BUKTI,REF,DATE_FORMAT(TGL,'%d/%m/%Y') AS TGL,CASE WHEN TIPE_GD='0' THEN '1. Semua Gudang' ELSE '2. Per Gudang' END AS TIPE_GD,GD,ICETAK,USER_NAME,IFNULL(USER_EDIT,USER_NAME) AS USER_EDIT FROM TSTOCKOPNAMEA WHERE TIPE='1' "
            If bONLINE = True Then sSQL += "AND MONTH(TGL)='" & Now.Month & "' AND YEAR(TGL)='" & Now.Year & "' "
        End If

        ' Rows are sorted with the newest number first. The chosen row's BUKTI, at index 0, loads
        ' the document and enables printing.
        If ShowPrompt("Prompt Stock Opname", sSQL, "TSTOCKOPNAMEA", New String() {"No. Faktur", "Ref", "Tanggal", "Tipe Gudang", "GD", "Cetak", "User", "User Edit"}, IIf(Not bAdaToko, False, True), New String() {"BUKTI DESC"},
                    New Integer() {150, 100, 100, 120, 80, 60, 150, 150}, New Boolean() {True, True, True, True, True, True, True, True},
                    enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            RefreshData(sValues(0))
            Me.cmdCetak.Enabled = True
            Me.cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdHapus_Click(sender As Object, e As EventArgs) Handles cmdHapus.Click
        If LockTransaksi(5, Me.txtFaktur.Text, Me.dtTgl.DateTime, True, False) = True Then Exit Sub
        If cekPermission(iLevelUser, "T2", eTipeProses.Hapus, "") = False Then Exit Sub
        ' Detail tables are cleared before the header: first TSTOCKOPNAMEC, then TSTOCKOPNAMEB,
        ' then TSTOCKOPNAMEA, all keyed by NO_FAKTUR. After that the form is cleared and returned
        ' to idle.
        If MsgBox("No Faktur '" & Me.txtFaktur.Text & "' akan di hapus?" & vbCrLf & "Berikut semua IMEI yang sudah di proses akan ikut terhapus." & vbCrLf & "Lanjut hapus no faktur ini?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then
            sSQL = "DELETE FROM TSTOCKOPNAMEC WHERE NO_FAKTUR='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.txtFaktur.Text) & "'"
            ExecuteSQL(sSQL)
            sSQL = "DELETE FROM TSTOCKOPNAMEB WHERE NO_FAKTUR='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.txtFaktur.Text) & "'"
            ExecuteSQL(sSQL)
            sSQL = "DELETE FROM TSTOCKOPNAMEA WHERE NO_FAKTUR='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.txtFaktur.Text) & "'"
            ExecuteSQL(sSQL)

            Call LockedControl(False)
            Call setTombol(True)
            Call ClearForm()
            Me.cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdCetak_Click(sender As Object, e As EventArgs) Handles cmdCetak.Click
        If cekPermission(iLevelUser, "T2", eTipeProses.Cetak, "") = False Then Exit Sub
        ' Only users other than ADMINISTRATOR (compared in upper case) are subject to the
        ' LockTransaksi check before printing.
        If sUserName.ToUpper <> "ADMINISTRATOR" Then If LockTransaksi(5, Me.txtFaktur.Text, Me.dtTgl.DateTime, True, False) = True Then Exit Sub
        ' The check counts rows in GridView2, not in the entry grid GridView1.
        If GridView2.RowCount < 1 Then
            MsgBox("Tidak ada detil yang bisa di cetak.", MsgBoxStyle.Information, "Message") : Exit Sub
        End If
        ' Branch details for the printout come from txtToko when branches are shown, otherwise
        ' from sToko. This matches the branch SimpanData stored.
        If bAdaToko = True Then
            GetAttributToko(Me.txtToko.Text)
        Else
            GetAttributToko(sToko)
        End If
        ' Centres the print panel. For example, a form width of 800 and a panel width of 300 give
        ' X = 400 - 150 = 250. The Double result is converted to Integer when the Point is built.
        PanelCetak.Location = New Point(Me.Width / 2 - PanelCetak.Width / 2, Me.Height / 2 - PanelCetak.Height / 2)
        PanelCetak.Visible = True
        Me.SimpleButton2.Focus()
    End Sub

    Private Sub DeleteGrid()
        ' Rows can be removed only during entry, while Simpan is enabled, and never the blank
        ' new-item row. The row is deleted from TSTOCKOPNAMEB by its RECNUM, and the grid is then
        ' reloaded from the database instead of being trimmed locally.
        If cmdSimpan.Enabled = False Then Exit Sub
        If GridView1.RowCount <= 1 Then Exit Sub ' tdk bs hapus primary row
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        If MsgBox("Apakah anda yakin ingin menghapus barang ini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Message") = MsgBoxResult.Yes Then
            Dim sRecnum As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
            sSQL = "DELETE FROM TSTOCKOPNAMEB WHERE NO_FAKTUR='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.txtFaktur.Text) & "' AND RECNUM='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(sRecnum) & "'"
            ExecuteSQL(sSQL)
            RefreshGrid(Me.txtFaktur.Text, "")
        End If
    End Sub

    Private Sub GridView1_InvalidRowException(sender As Object, e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles GridView1.InvalidRowException
        ' NoAction suppresses the grid's own error dialog after a failed ValidateRow, because
        ' ValidateRow shows its own message. The invalid row stays focused.
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub

    Private Sub GridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles GridView1.KeyDown
        ' Delete (46) goes through the checks in DeleteGrid. Escape (27) discards the current
        ' row's unsaved edits.
        If GridView1.RowCount <= 0 Then Exit Sub
        If e.KeyCode = 46 Then
            Call DeleteGrid()
        ElseIf e.KeyCode = 27 Then
            GridView1.CancelUpdateCurrentRow()
        End If
    End Sub

    Private Sub GridView1_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles GridView1.ValidateRow
        ' Rows are refused until the header exists in TSTOCKOPNAMEA. Keyboard users save it with
        ' Enter on the header fields; mouse users must press Simpan first.
        If bValidFieldValue("TSTOCKOPNAMEA", "NO_FAKTUR='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.txtFaktur.Text) & "'") = False Then
            MsgBox("Bila menggunakan mouse, klik simpan dahulu untuk menyimpan header sebelum input barang", MsgBoxStyle.Exclamation, "Perhatian")
            e.Valid = False
            GridView1.CancelUpdateCurrentRow()
            Exit Sub
        End If

        ' A new row gets the current document number, so the adapter writes it under this header.
        If GridView1.IsNewItemRow(e.RowHandle) Then GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NO_FAKTUR"), Me.txtFaktur.Text)

        Dim gv As DevExpress.XtraGrid.Views.Base.ColumnView = sender
        ' While bPromptGrid is set, this validation pass is refused once and the flag is cleared,
        ' which keeps the row in edit.
        If bPromptGrid = True Then
            bPromptGrid = False
            e.Valid = False
            Exit Sub
        End If
        ' Only the SN column is checked; the loop only finds whether that column is present. An
        ' empty or null serial is refused and focus is sent back to SN.
        For Each col As DevExpress.XtraGrid.Columns.GridColumn In GridView1.Columns
            If col.FieldName = "SN" Then
                If IsDBNull(gv.GetRowCellValue(e.RowHandle, "SN")) = True Or gv.GetRowCellValue(e.RowHandle, "SN").ToString = "" Then
                    e.Valid = False
                    MsgBox("IMEI/BARCODE tidak boleh kosong.", MsgBoxStyle.Information, "Message")
                    GridView1.FocusedColumn = GridView1.Columns("SN")
                    Exit Sub
                Else
                    Dim sVal As String = GridView1.GetRowCellValue(e.RowHandle, "SN").ToString
                    Dim bValid As Boolean
                    ' A serial not found in STATUS_SN passes without further checks and without
                    ' setting TRACKING. A serial that is found is refused if it already exists for
                    ' this document in TSTOCKOPNAMEC or in TSTOCKOPNAMEB. Otherwise TRACKING is
                    ' set to '1'.
                    bValid = bValidFieldValue("STATUS_SN", "SN='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(sVal) & "'")
                    If bValid = True Then
                        If bValidFieldValue("TSTOCKOPNAMEC", "NO_FAKTUR='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.txtFaktur.Text) & "' AND SN='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(gv.GetRowCellValue(e.RowHandle, "SN").ToString) & "'") = True Then
                            e.Valid = False
                            MsgBox("Duplikat IMEI.", MsgBoxStyle.Information, "Message")
                            GridView1.FocusedColumn = GridView1.Columns("SN")
                            Exit Sub
                        ElseIf bValidFieldValue("TSTOCKOPNAMEB", "NO_FAKTUR='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.txtFaktur.Text) & "' AND SN='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(gv.GetRowCellValue(e.RowHandle, "SN").ToString) & "'") = True Then
                            e.Valid = False
                            MsgBox("IMEI sudah pernah di proses.", MsgBoxStyle.Information, "Message")
                            GridView1.FocusedColumn = GridView1.Columns("SN")
                            Exit Sub
                        End If

                        GridView1.SetRowCellValue(e.RowHandle, GridView1.Columns("TRACKING"), "1")
                    End If
                End If
            End If
        Next
    End Sub


    Private Sub GridView1_RowUpdated(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView1.RowUpdated
        ' Runs after a row is committed. It pushes the grid changes to the database, then sets
        ' bEdit and calls SimpanData. Because the header exists by then, SimpanData updates it
        ' with USER_EDIT and TGL_EDIT.
        SaveGridData()
        bEdit = True
        Call SimpanData()
    End Sub

    Private Sub SaveGridData() 'save data in grid -> dataset -> database
        Try
            Dim view As DevExpress.XtraGrid.Views.Base.ColumnView = grdGrid.FocusedView
            ' CloseEditor commits the open cell before UpdateCurrentRow posts the row to
            ' dtTrading. Only if posting succeeds does the command builder generate daTrading's
            ' UPDATE. OverwriteChanges makes its WHERE clause match on the key alone, so the last
            ' write wins.
            view.CloseEditor()
            If view.UpdateCurrentRow() Then
                Dim cmd As New MySql.Data.MySqlClient.MySqlCommandBuilder(daTrading)
                cmd.ConflictOption = ConflictOption.OverwriteChanges
                daTrading.UpdateCommand = cmd.GetUpdateCommand
                daTrading.Update(dtTrading)
            End If
            ' The grid is reloaded even when UpdateCurrentRow fails. Any exception is shown in a
            ' message box and not rethrown.
            Call RefreshGrid(Me.txtFaktur.Text, "")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the header as a count by serial number (TIPE '1'): the first save inserts it with the
    ''' creating user and time, a later one updates it with the editing user and time. TIPE_GD holds
    ''' the index of cboTipeGudang, as RefreshData reads it back.
    ''' </summary>
    Private Sub SimpanData()
        ' The placeholders @p0 to @p7 follow the order of the arguments passed to ExecuteSQLParam
        ' below. On insert, TIPE '1' and ICETAK 0 are written as literals.
        Dim sQuery As String = "INSERT INTO TSTOCKOPNAMEA(NO_FAKTUR,REF,TGL,CABANG,TIPE_GD,GD,TIPE,ICETAK,USER_NAME,TGL_INPUT) VALUES (@p0,@p1,@p2,@p3,@p4,@p5,'1',0,@p6,@p7)"
        If bValidFieldValue("TSTOCKOPNAMEA", "NO_FAKTUR='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(txtFaktur.Text) & "'") Then
            sQuery = "UPDATE TSTOCKOPNAMEA SET REF=@p1,TGL=@p2,CABANG=@p3,TIPE_GD=@p4,GD=@p5,USER_EDIT=@p6,TGL_EDIT=@p7 WHERE NO_FAKTUR=@p0"
        End If
        ' The branch is txtToko when bAdaToko is set, otherwise sToko. Now fills TGL_INPUT on
        ' insert and TGL_EDIT on update, and sUserName fills USER_NAME or USER_EDIT the same way.
        ExecuteSQLParam(sQuery, txtFaktur.Text, txtRef.Text, dtTgl.DateTime, IIf(bAdaToko, txtToko.Text, sToko), cboTipeGudang.SelectedIndex.ToString, txtGD.Text, sUserName, Now)
    End Sub

End Class
