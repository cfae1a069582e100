' Runs the toolbar, keyboard shortcuts and detail grid of a voucher form: headers sit in
' TPENERIMAANA and detail rows in TPENERIMAANB. Toolbar handlers move the form between states with
' setTombol, LockedControl and Enabled flags. Before acting they check cekPermission and, for
' change, delete and print, LockTransaksi and a per-voucher lock set with LOCKED and cleared with
' UNLOCKED. Grid events validate a detail row, recompute its TOTAL, write it back through the
' daTrading adapter and refresh the grid. Deleting a row archives it into DELETE_KEUANGAN first.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports MySql.Data.MySqlClient
Imports BELREVEX.CELLULAR

Partial Public Class frmPenerimaan
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Escape is handled in layers. An open PanelCetak is hidden first. Otherwise the form closes
    ''' only while cmdTambah is enabled. If cmdTambah is disabled but cmdCetak is enabled, Batal
    ''' runs and printing is switched off. If neither button is enabled, Escape does nothing.
    ''' </summary>
    Private Sub frmPenerimaan_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If PanelCetak.Visible Then
                PanelCetak.Visible = False
            Else
                If cmdTambah.Enabled = True Then
                    Me.Close()
                Else
                    If cmdCetak.Enabled Then
                        Batal()
                        cmdCetak.Enabled = False
                        Exit Sub
                    End If
                End If
            End If
        ElseIf e.KeyCode = Keys.F4 Then
            ' Each shortcut checks Enabled before PerformClick, so a key press can never trigger
            ' an action its button currently blocks.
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
        ElseIf e.Control = True And e.KeyCode = Keys.Right Then
            If cmdNext.Enabled Then cmdNext.PerformClick()
        ElseIf e.Control = True And e.KeyCode = Keys.Left Then
            If cmdPrev.Enabled Then cmdPrev.PerformClick()

        ElseIf e.Shift = True And e.KeyCode = Keys.F1 Then
            ' The edit-info view opens only when bValidFieldValue returns True for the current
            ' voucher. Wrapping the text with & "" turns a Nothing Text into an empty string
            ' before escaping.
            If bValidFieldValue("TPENERIMAANA", "VOUCHER='" & MySqlHelper.EscapeString(txtVoucher.Text & "") & "'") = False Then Exit Sub
            ShowInfoUserEdit(eJTrans.Penerimaan, txtVoucher.Text)
        End If
    End Sub
    Private Sub frmPenerimaan_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' The form starts with its controls unlocked and the toolbar in its default state.
        ' Printing stays off until a voucher is loaded through cmdTabel or saved.
        Call LockedControl(False)
        cmdTambah.Focus()
        Call SetIconToolbar()
        Call setTombol(True)
        cmdCetak.Enabled = False
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        ' The store fields are hidden by default and shown only when bAdaToko is set.
        If bAdaToko Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Sizes follow the form. For example, at a height of 600 with PanelControl2 at 100,
    ''' PanelControl1 becomes 480 high and grdGrid 355.
    ''' </summary>
    Private Sub frmPenerimaan_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        PanelControl1.Width = Me.Width - 20
        PanelControl1.Height = Me.Height - PanelControl2.Height - 20
        grdGrid.Height = Me.Height - 245
    End Sub

#Region "Proses"
    Private Sub cmdTambah_Click(sender As System.Object, e As System.EventArgs) Handles cmdTambah.Click
        ' The permission check comes before any state change, so a refusal leaves the form
        ' untouched.
        If cekPermission(iLevelUser, "T15", eTipeProses.TAMBAH, "") = False Then
            Exit Sub
        End If
        Call setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdCetak.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False
        Call LockedControl(True)
        Call ClearForm()
        bEdit = False
        ' The date, print counter and voucher number are set after ClearForm, so whatever
        ' ClearForm resets, these are the values that remain. The number comes from GetAutoNumber
        ' for the new date.
        dtTgl.DateTime = Now
        lblCetak.Text = "0"
        txtVoucher.Text = GetAutoNumber(eJTrans.Penerimaan, dtTgl.DateTime, "").ToString
        txtRef.Focus()
    End Sub
    Private Sub cmdBatal_Click(sender As System.Object, e As System.EventArgs)
        Call setTombol(True)
        Call ClearForm()
        cmdTambah.Focus()
    End Sub
    Private Sub cmdKeluar_Click(sender As System.Object, e As System.EventArgs) Handles cmdKeluar.Click
        If cmdSimpan.Enabled Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah anda tetap ingin menutup form ini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = vbYes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub
    Private Sub cmdUbah_Click(sender As System.Object, e As System.EventArgs) Handles cmdUbah.Click
        ' The guards run in a fixed order: the transaction lock, then permission, then the voucher
        ' lock. The voucher is marked with LOCKED only when bFakturLocked returns False, and
        ' cmdSimpan later releases it with the same arguments.
        If LockTransaksi(eLockTrans.UBAH_PENERIMAAN_GUDANG, txtVoucher.Text, dtTgl.DateTime, True, False) Then
            Exit Sub
        End If
        If cekPermission(iLevelUser, "T15", eTipeProses.UBAH, "") = False Then
            Exit Sub
        End If
        If bFakturLocked(eJTrans.Penerimaan, txtVoucher.Text) = False Then
            LOCKED(ModuleProject.eJTrans.Penerimaan, txtVoucher.Text)
        Else
            Exit Sub
        End If
        Call setTombol(False)
        bEdit = True
        cmdCetak.Enabled = False
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        txtVoucher.Enabled = False
        cmdTabel.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False
        Call LockedControl(True)
        ' This line runs after LockedControl(True), so its Enabled value is the one that stays.
        txtToko.Enabled = False
        dtTgl.Focus()
        ' Records the current user in LAST_USER_PRINT and the time in LOE, in yyyy/MM/dd HH:mm:ss
        ' form, for this voucher.
        ExecuteSQL("UPDATE TPENERIMAANA SET LAST_USER_PRINT='" & MySqlHelper.EscapeString(sUserName & "") & "',LOE='" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "' WHERE VOUCHER='" & MySqlHelper.EscapeString(txtVoucher.Text & "") & "'")
    End Sub

    Private Sub cmdSimpan_Click(sender As System.Object, e As System.EventArgs) Handles cmdSimpan.Click
        If DataIsValid() = False Then Exit Sub
        ' Both branches save. When the check on TPENERIMAANA returns False, only the grid is
        ' reloaded. Otherwise the voucher lock is released and the toolbar is set back for
        ' browsing and printing.
        If bValidFieldValue("TPENERIMAANA", "VOUCHER='" & MySqlHelper.EscapeString(txtVoucher.Text & "") & "'") = False Then
            SimpanData()
            RefreshGrid(txtVoucher.Text)
        Else
            SimpanData()
            UNLOCKED(ModuleProject.eJTrans.Penerimaan, txtVoucher.Text)
            cmdSimpan.Enabled = False
            cmdCetak.Enabled = True
            cmdTambah.Enabled = True
            cmdTabel.Enabled = True
            cmdHapus.Enabled = True
            cmdPrev.Enabled = True
            cmdNext.Enabled = True
            LockedControl(False)
            cmdCetak.Focus()
        End If
    End Sub

    Private Sub cmdTabel_Click(sender As System.Object, e As System.EventArgs) Handles cmdTabel.Click
        sSQL = "SELECT A.VOUCHER AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,A.KET,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TPENERIMAANA A "
        ' When bONLINE is set, the list is limited to rows whose TGL falls within the last three
        ' months.
        If bONLINE Then sSQL += "WHERE A.TGL >= NOW()-INTERVAL 3 MONTH "
        ' The caption, width and flag arrays each hold seven entries, one per selected column. On
        ' success, the first entry of sValues is passed to RefreshData.
        If ShowPrompt("Prompt Penerimaan", sSQL, "TPENERIMAANA", New String() {"Voucher", "Ref", "Tanggal", "Keterangan", "Cetak", "User", "User Edit"}, True, New String() {"BUKTI DESC"}, New Integer() {150, 200, 100, 200, 60, 150, 150}, New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Penerimaan, "", "") Then
            RefreshData(sValues(0))
            cmdCetak.Enabled = True
            cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdHapus_Click(sender As System.Object, e As System.EventArgs) Handles cmdHapus.Click
        If LockTransaksi(eLockTrans.UBAH_PENERIMAAN_GUDANG, txtVoucher.Text, dtTgl.DateTime, True, False) Then Exit Sub
        If cekPermission(iLevelUser, "T15", eTipeProses.HAPUS, "") = False Then
            Exit Sub
        End If
        If MsgBox("Voucher '" & txtVoucher.Text & "' akan di hapus?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = vbYes Then
            If MsgBox("Anda yakin ingin menghapus data di atas?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = vbYes Then
                ' The header row is deleted only when the check on TPENERIMAANB for this voucher
                ' returns False. Otherwise the user is told to remove the detail rows first.
                If bValidFieldValue("TPENERIMAANB", "VOUCHER='" & MySqlHelper.EscapeString(txtVoucher.Text & "") & "'") Then
                    MsgBox("Hapus Detil Penerimaan dahulu.", MsgBoxStyle.Information, "Pesan")
                    Exit Sub
                End If
                sSQL = "DELETE FROM TPENERIMAANA WHERE VOUCHER='" & MySqlHelper.EscapeString(txtVoucher.Text & "") & "'"
                ExecuteSQL(sSQL)
                Call LockedControl(False)
                Call setTombol(True)
                Call ClearForm()
                cmdTambah.Focus()
            End If
        End If
    End Sub

    Private Sub cmdCetak_Click(sender As System.Object, e As System.EventArgs) Handles cmdCetak.Click
        If cekPermission(iLevelUser, "T15", eTipeProses.CETAK, "") = False Then
            Exit Sub
        End If
        ' A user named ADMINISTRATOR, in any letter case, skips both the transaction check and the
        ' voucher lock. The later UNLOCKED is skipped for the same user.
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            If LockTransaksi(eLockTrans.UBAH_PENERIMAAN_GUDANG, txtVoucher.Text, dtTgl.DateTime, True, False) Then Exit Sub
        End If
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            If bFakturLocked(eJTrans.Penerimaan, txtVoucher.Text) = False Then
                LOCKED(ModuleProject.eJTrans.Penerimaan, txtVoucher.Text)
            Else
                Exit Sub
            End If
        End If
        ' This check runs after the lock is taken, so an empty voucher releases it before leaving.
        If GridView1.RowCount < 1 Then
            MsgBox("Tidak ada detil yang bisa di cetak.", MsgBoxStyle.Information, "Message")
            If sUserName.ToUpper <> "ADMINISTRATOR" Then UNLOCKED(ModuleProject.eJTrans.Penerimaan, txtVoucher.Text)
            Exit Sub
        End If
        panelMedia.Visible = True
        ' Centres the print panel on the form. For example, an 800x600 form with a 300x200 panel
        ' puts the panel at (250, 200).
        PanelCetak.Location = New Point(CInt(Me.Width / 2 - PanelCetak.Width / 2), CInt(Me.Height / 2 - PanelCetak.Height / 2))
        PanelCetak.Visible = True
        SimpleButton2.Focus()
    End Sub
#End Region

#Region "GRID"
    Private Sub DeleteGrid()
        ' Nothing is deleted when the grid has one row or fewer, or when the new-item row has
        ' focus.
        If GridView1.RowCount <= 1 Then Exit Sub
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        If MsgBox("Apakah anda yakin ingin menghapus penerimaan ini?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Message") = MsgBoxResult.Yes Then
            ' The customer value is read before RefreshGrid reloads the rows, so
            ' UpdateBatasKreditPelanggan still receives it afterwards.
            Dim sPelanggan As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "PELANGGAN").ToString
            CON = New MySqlConnection(CONNECTION_STRING)
            CON.Open()
            Dim MyTrans As MySqlTransaction = CON.BeginTransaction()
            Dim bProses As Boolean = True
            ' Copies the focused row into DELETE_KEUANGAN with TIPE '3' before deleting it.
            ' PELANGGAN goes to RELASI, NAMA to NRELASI and SALDO_PIUTANG to SALDO. CInt puts
            ' RECNUM into the SQL as a plain number.
            sSQL = "INSERT INTO DELETE_KEUANGAN(USER_NAME,TGL_DELETE,TIPE,RECNUM,VOUCHER,RELASI,NRELASI,NO_FAKTUR,TGL,TIPE_BAYAR,SALDO,DISC,BAYAR,BIAYA,KET,DISC1,DISC2,DISC3,DISC4,DISC5,INPOS) " & vbCrLf
            sSQL += "SELECT '" & MySqlHelper.EscapeString(sUserName & "") & "' AS USER_NAME,'" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "' AS TGL_DELETE,'3' AS TIPE," & vbCrLf
            sSQL += "RECNUM,VOUCHER,PELANGGAN,NAMA,NO_FAKTUR,TGL,TIPE_BAYAR,SALDO_PIUTANG,DISC,BAYAR,BIAYA,KET,DISC1,DISC2,DISC3,DISC4,DISC5,INPOS FROM TPENERIMAANB WHERE RECNUM=" & CInt(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM")) & " "
            If bExecuteSQL(sSQL, True, False) = False Then bProses = False
            sSQL = "DELETE FROM TPENERIMAANB WHERE RECNUM=" & CInt(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM")) & ""
            If bExecuteSQL(sSQL, True, False) = False Then bProses = False
            ' bProses stays True only if both statements report success. In that case the
            ' transaction is committed; otherwise it is rolled back.
            If bProses Then
                MyTrans.Commit()
            Else
                MyTrans.Rollback()
            End If
            CON.Close()
            RefreshGrid(txtVoucher.Text)
            UpdateBatasKreditPelanggan(sPelanggan)
        End If
    End Sub

    Private Sub GridView1_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GridView1.FocusedColumnChanged
        ' On Error Resume Next makes any failure in this handler skip to the next statement
        ' instead of raising.
        On Error Resume Next
        Select Case e.PrevFocusedColumn.FieldName
            Case "NAMA"
                ' Leaving the NAMA column while it is empty opens frmPenerimaanDetil modally.
                ' Before that, sRecordNumber is set to "" for the new-item row, or to the row's
                ' RECNUM otherwise.
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString = "" Then
                    If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                        sRecordNumber = ""
                    Else
                        sRecordNumber = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
                    End If
                    frmPenerimaanDetil.ShowDialog()
                    grdGrid.Focus()
                End If
        End Select
    End Sub

    Private Sub GridView1_InvalidRowException(sender As Object, e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles GridView1.InvalidRowException
        ' NoAction stops the grid from showing its own error. ValidateRow already shows its own
        ' MsgBox where needed.
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub

    Private Sub GridView1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        If GridView1.RowCount > 0 Then
            If e.KeyCode = Keys.Delete Then
                DeleteGrid()
            ElseIf e.KeyCode = Keys.Escape Then
                ' Escape moves focus to txtKet only when no cell is being edited, but it always
                ' cancels pending changes to the current row.
                If GridView1.IsEditing = False Then txtKet.Focus()
                GridView1.CancelUpdateCurrentRow()
            End If
        End If
    End Sub

    Private Sub GridView1_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles GridView1.ValidateRow
        Dim view As DevExpress.XtraGrid.Views.Base.ColumnView = CType(sender, DevExpress.XtraGrid.Views.Base.ColumnView)
        ' When the check on TPENERIMAANA returns False, the form data must pass DataIsValid and is
        ' saved with SimpanData before the row can be accepted. A failed DataIsValid rejects the
        ' row.
        If bValidFieldValue("TPENERIMAANA", "VOUCHER='" & MySqlHelper.EscapeString(txtVoucher.Text & "") & "'") = False Then
            If DataIsValid() = False Then
                e.Valid = False
                Exit Sub
            End If
            SimpanData()
        End If
        ' bPromptGrid works as a one-shot flag: it rejects this single validation and is cleared,
        ' so the next attempt is checked normally.
        If bPromptGrid Then
            bPromptGrid = False
            e.Valid = False
            Exit Sub
        End If
        For Each Column As DevExpress.XtraGrid.Columns.GridColumn In GridView1.Columns
            If Column.FieldName = "NAMA" Then
                ' Or evaluates both sides, which is safe here because ToString on DBNull gives an
                ' empty string.
                If IsDBNull(view.GetRowCellValue(e.RowHandle, "NAMA")) = True Or view.GetRowCellValue(e.RowHandle, "NAMA").ToString = "" Then
                    e.Valid = False
                    MsgBox("Barang tidak boleh kosong.", MsgBoxStyle.Information, "Message")
                    GridView1.FocusedColumn = GridView1.Columns("NAMA")
                    Exit Sub
                End If
            End If
        Next
        ' TOTAL is recalculated only after the row has passed all checks above.
        Call HitTotalGrid()
    End Sub

    Private Sub GridView1_RowUpdated(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView1.RowUpdated
        ' Every committed row edit is written straight back to the database.
        SaveGridData()
    End Sub

    Private Sub SaveGridData()
        Try
            Dim view As ColumnView = CType(grdGrid.FocusedView, ColumnView)
            ' CloseEditor pushes the active cell value into the row before UpdateCurrentRow. The
            ' command builder derives the UPDATE from daTrading's select. The grid is reloaded
            ' even when UpdateCurrentRow returns False.
            view.CloseEditor()
            If (view.UpdateCurrentRow()) Then
                Dim cb As MySqlCommandBuilder = New MySqlCommandBuilder(daTrading)
                daTrading.UpdateCommand = cb.GetUpdateCommand()
                daTrading.Update(dtTrading)
            End If
            RefreshGrid(txtVoucher.Text)
        Catch exc As Exception
            MsgBox(exc.Message)
        End Try
    End Sub

    Private Sub HitTotalGrid()
        Try
            Dim total As Double
            ' TOTAL is HARGA times QTY on the focused row; for example, 12500 and 3 give 37500. A
            ' DBNull in either cell makes CDbl throw, and the catch shows the message instead of
            ' setting TOTAL.
            total = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")) * CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"))
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, "TOTAL", total)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region
End Class
