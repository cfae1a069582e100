' Runs the collector billing form's keyboard shortcuts, toolbar commands and detail-grid editing.
' Tambah clears the form and issues a new voucher number. Ubah takes a record lock before it
' unlocks the editors, and Simpan writes the header and then returns the form to browse mode.
' Tabel loads an existing voucher, and Hapus deletes it. In the grid, the header is saved before
' any detail row is validated, and committed rows are then pushed to the database through
' daTrading. The methods share the form-level sSQL, sValues, bEdit and bPromptGrid state.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraGrid.Views.Base
Imports MySql.Data.MySqlClient

Partial Public Class frmTagihanCollector
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Backslashes are doubled before quotes are doubled so the value can sit inside a
    ''' single-quoted MySQL literal; for example, O'Neil\ becomes O''Neil\\. Nothing yields an empty
    ''' string.
    ''' </summary>
    Private Function EscapeSql(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' F1 always opens the branch prompt, while Enter opens it only when the box is empty and
    ''' otherwise moves on to the date. sValues(1) is the second selected column, KODE, so the code
    ''' rather than the name fills the box.
    ''' </summary>
    Private Sub txtToko_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                dtTgl.Focus()
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    ''' <summary>
    ''' Enter moves from the date to the due date and then to txtUser. Up and Down are marked
    ''' handled so the arrow keys are not processed any further by the date editor.
    ''' </summary>
    Private Sub dtTgl_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtJTGL.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub

    Private Sub dtJTGL_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtJTGL.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtUser.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Keys are acted on only when Ctrl is not held. Escape cancels the entry through Batal.
    ''' </summary>
    Private Sub txtKet_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKet.KeyDown
        If Not e.Control Then
            If e.KeyCode = Keys.Enter Then
            ElseIf e.KeyCode = Keys.Escape Then
                Batal()
            End If
        End If
    End Sub

    Private Sub frmTagihanCollector_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        cmdTambah.Focus()
    End Sub

    ''' <summary>
    ''' Releases the voucher lock whenever the form closes, whatever state the buttons are in.
    ''' </summary>
    Private Sub frmTagihanCollector_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        UNLOCKED(eJTrans.Tagihan, txtVoucher.Text)
    End Sub

    ''' <summary>
    ''' Escape works in layers: it first hides an open print panel, then closes the form when Tambah
    ''' is enabled (browse mode), and otherwise cancels only when Cetak is enabled. Each function
    ''' key presses its button only when that button is enabled, so the state set by setTombol
    ''' governs the shortcuts too.
    ''' </summary>
    Private Sub frmTagihanCollector_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If PanelCetak.Visible Then
                PanelCetak.Visible = False
            Else
                If cmdTambah.Enabled = True Then
                    Me.Close()
                Else
                    If cmdCetak.Enabled = True Then
                        Batal()
                        cmdCetak.Enabled = False
                    End If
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
        ElseIf e.Control And e.KeyCode = Keys.Right Then
            If cmdNext.Enabled Then cmdNext.PerformClick()
        ElseIf e.Control And e.KeyCode = Keys.Left Then
            If cmdPrev.Enabled Then cmdPrev.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' The form starts in browse mode with editors locked and printing off. The branch fields
    ''' appear only when bAdaToko is set.
    ''' </summary>
    Private Sub frmTagihanCollector_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LockedControl(False)
        cmdTambah.Focus()
        SetIconToolbar()
        setTombol(True)
        cmdCetak.Enabled = False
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
    ''' Panels follow the form size. The grid height is the form height minus a fixed 245, so an
    ''' 800-high form gives a 555-high grid.
    ''' </summary>
    Private Sub frmTagihanCollector_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        PanelControl1.Width = Me.Width - 20
        PanelControl1.Height = Me.Height - PanelControl2.Height - 20
        grdGrid.Height = Me.Height - 245
    End Sub

    ''' <summary>
    ''' The permission check comes first. The date is set before GetAutoNumber because the new
    ''' voucher number is derived from that date. bEdit False marks the record as new, and lblCetak
    ''' resets the print count to 0.
    ''' </summary>
    Private Sub cmdTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        If Not cekPermission(iLevelUser, "TF6", eTipeProses.tambah, "") Then
            Return
        End If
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
        dtJTGL.DateTime = Now
        lblCetak.Text = "0"
        txtVoucher.Text = GetAutoNumber(eJTrans.Tagihan, dtTgl.DateTime, "").ToString
        txtRef.Focus()
    End Sub

    Private Sub cmdBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        setTombol(True)
        ClearForm()
        cmdTambah.Focus()
    End Sub

    Private Sub cmdKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        If cmdSimpan.Enabled Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah anda tetap ingin menutup form ini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Order matters here: the transaction-period check, then permission, then a record lock
    ''' through bFakturLocked and LOCKED. If another session already holds the lock, the handler
    ''' returns before any button or editor changes. The voucher number and branch stay read-only
    ''' while editing.
    ''' </summary>
    Private Sub cmdUbah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUbah.Click
        If LockTransaksi(8, txtVoucher.Text, dtTgl.DateTime, True, False) Then Return
        If Not cekPermission(iLevelUser, "TF6", eTipeProses.ubah, "") Then
            Return
        End If
        If Not (bFakturLocked(eJTrans.Pembayaran, txtVoucher.Text)) Then
            LOCKED(eJTrans.Pembayaran, txtVoucher.Text)
        Else
            Return
        End If
        setTombol(False)
        bEdit = True
        cmdCetak.Enabled = False
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        txtVoucher.Enabled = False
        cmdTabel.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False
        LockedControl(True)
        txtToko.Enabled = False
        dtTgl.Focus()
    End Sub

    ''' <summary>
    ''' When the header is not stored yet, it is saved and the grid is reloaded, but the form stays
    ''' in edit mode so details can be entered. Otherwise the save also releases the lock and
    ''' returns the form to browse mode with printing enabled.
    ''' </summary>
    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        If Not DataIsValid() Then Return
        If bValidFieldValue("TTAGIHANA", "NO_FAKTUR='" & EscapeSql(txtVoucher.Text) & "'") = Nothing Then
            SimpanData()
            RefreshGrid(txtVoucher.Text)
        Else
            SimpanData()
            UNLOCKED(eJTrans.Pembayaran, txtVoucher.Text)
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

    ''' <summary>
    ''' TOTAL is the sum of detail SALDO. The LEFT JOIN keeps headers that have no details, and
    ''' IFNULL turns their total into 0. In multi-branch mode, the branch filter on sToko is added
    ''' only when bAdaToko is False.
    ''' </summary>
    Private Sub cmdTabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTabel.Click
        If bMultiToko Then
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,IFNULL(SUM(B.SALDO),0) AS TOTAL,A.KET,A.ICETAK "
            sSQL = sSQL & "FROM TTAGIHANA A LEFT JOIN TTAGIHANB B ON A.NO_FAKTUR=B.NO_FAKTUR "
            sSQL = sSQL & (IIf(bAdaToko, "", "WHERE TOKO='" & EscapeSql(sToko) & "' "))
            sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.KET,A.ICETAK "
        Else
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,IFNULL(SUM(B.SALDO),0) AS TOTAL,A.KET,A.ICETAK "
            sSQL = sSQL & "FROM TTAGIHANA A LEFT JOIN TTAGIHANB B ON A.NO_FAKTUR=B.NO_FAKTUR "
            sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.KET,A.ICETAK "
        End If

        If ShowPrompt("Prompt Tagihan", sSQL, "TTAGIHANA", New String() {"NO_FAKTUR", "Ref", "Tanggal", "Total", "Keterangan", "Cetak"}, True, _
                    New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 100, 200, 60}, New Boolean() {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then

            ' sValues(0) is the BUKTI column, which is the selected NO_FAKTUR.
            RefreshData(sValues(0))

            cmdCetak.Enabled = True
            cmdTambah.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The header needs two confirmations, and deletion is refused while TTAGIHANB still holds rows
    ''' for the voucher. As a result, only a voucher with no details is removed, after which the
    ''' form returns to browse mode.
    ''' </summary>
    Private Sub cmdHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHapus.Click
        If LockTransaksi(8, txtVoucher.Text, dtTgl.DateTime, True, False) Then Return
        If Not cekPermission(iLevelUser, "TF6", eTipeProses.hapus, "") Then
            Return
        End If
        If MsgBox("NO_FAKTUR '" & txtVoucher.Text & "' akan di hapus?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
            If MsgBox("Anda yakin ingin menghapus data di atas?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                If bValidFieldValue("TTAGIHANB", "NO_FAKTUR='" & EscapeSql(txtVoucher.Text) & "'") Then
                    MsgBox("Hapus Detil Pembayaran dahulu.", MsgBoxStyle.Information, "Pesan")
                    Return
                End If

                sSQL = "DELETE FROM TTAGIHANA WHERE NO_FAKTUR='" & EscapeSql(txtVoucher.Text) & "'"
                ExecuteSQL(sSQL)

                LockedControl(False)
                setTombol(True)

                ClearForm()
                cmdTambah.Focus()
            End If
        End If
    End Sub

    Private Sub cmdCetak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCetak.Click
        If Not cekPermission(iLevelUser, "TF6", eTipeProses.lihat, "") Then
            Return
        End If
        ' Printing needs at least one detail row. The panel is then centred; for example, an
        ' 800-wide form and a 300-wide panel give x = 250.
        If GridView1.RowCount < 1 Then
            MsgBox("Tidak ada detil yang bisa di cetak.", MsgBoxStyle.Information, "Message")
            Return
        End If

        panelMedia.Visible = True
        PanelCetak.Location = New System.Drawing.Point(CInt((Me.Width / 2) - (PanelCetak.Width / 2)), CInt((Me.Height / 2) - (PanelCetak.Height / 2)))
        PanelCetak.Visible = True
        SimpleButton2.Focus()
    End Sub

    ''' <summary>
    ''' Nothing happens when the grid has one row or fewer, or when the focus is on the new-item
    ''' row. The detail is deleted by its RECNUM, and the grid is then reloaded from the database.
    ''' </summary>
    Private Sub DeleteGrid()
        If GridView1.RowCount <= 1 Then Exit Sub
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        If MsgBox("Apakah anda yakin ingin menghapus pembayaran ini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Message") = MsgBoxResult.Yes Then
            sSQL = "DELETE FROM TTAGIHANB WHERE RECNUM=" & CInt(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM")) & ""
            ExecuteSQL(sSQL)
            RefreshGrid(txtVoucher.Text)
        End If
    End Sub

    ''' <summary>
    ''' Sets TOTAL to HARGA times QTY for the focused row; for example, 12500 × 4 gives 50000. A
    ''' conversion failure, such as an empty cell, is shown in a message box instead of being
    ''' thrown.
    ''' </summary>
    Private Sub HitTotalGrid()
        Try
            Dim tTOTAL As Double
            tTOTAL = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")) * CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"))
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, "TOTAL", tTOTAL)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' When focus leaves an empty NAMA cell, frmTagihanInput opens as a dialog. sRecordNumber tells
    ''' it which row to fill: empty for the new-item row, otherwise that row's RECNUM. On Error
    ''' Resume Next makes any error in this handler skip silently.
    ''' </summary>
    Private Sub GridView1_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GridView1.FocusedColumnChanged
        On Error Resume Next
        Select Case e.PrevFocusedColumn.FieldName
            Case "NAMA"
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString = "" Then
                    If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                        sRecordNumber = ""
                    Else
                        sRecordNumber = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
                    End If
                    frmTagihanInput.ShowDialog()
                    grdGrid.Focus()
                End If
        End Select

    End Sub

    ''' <summary>
    ''' NoAction suppresses the grid's own error prompt when ValidateRow rejects a row, so the
    ''' handlers' message boxes are the only feedback.
    ''' </summary>
    Private Sub GridView1_InvalidRowException(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles GridView1.InvalidRowException
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub

    ''' <summary>
    ''' Delete goes through DeleteGrid's checks. Escape leaves the grid for txtKet only when no cell
    ''' is being edited, but it always discards the current row's pending changes.
    ''' </summary>
    Private Sub GridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        If GridView1.RowCount > 0 Then
            If e.KeyCode = Keys.Delete Then
                DeleteGrid()
            ElseIf e.KeyCode = Keys.Escape Then
                If Not GridView1.IsEditing Then txtKet.Focus()
                GridView1.CancelUpdateCurrentRow()
            End If
        End If
    End Sub

    ''' <summary>
    ''' If the header is not stored yet, it is validated and saved first, so a detail row is never
    ''' written without its header. An invalid header rejects the row, so it is not saved.
    ''' </summary>
    Private Sub GridView1_ValidateRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles GridView1.ValidateRow
        If bValidFieldValue("TTAGIHANA", "NO_FAKTUR='" & EscapeSql(txtVoucher.Text) & "'") = Nothing Then
            If Not DataIsValid() Then
                e.Valid = False
                Return
            End If
            SimpanData()
        End If
        Dim view As ColumnView = CType(sender, ColumnView)
        Dim Column As DevExpress.XtraGrid.Columns.GridColumn
        ' bPromptGrid is a one-shot flag: when it is set, the row is rejected once and the flag is
        ' cleared.
        If bPromptGrid Then
            bPromptGrid = False
            e.Valid = False
        Else
            ' Only the NAMA column is checked. A row with a DBNull or empty name is rejected, and
            ' focus returns to NAMA.
            For Each Column In GridView1.Columns
                If Column.FieldName = "NAMA" Then
                    If IsDBNull(view.GetRowCellValue(e.RowHandle, "NAMA")) Or view.GetRowCellValue(e.RowHandle, "NAMA").ToString = "" Then
                        e.Valid = False
                        MsgBox("Barang tidak boleh kosong.", MsgBoxStyle.Information, "Message")
                        GridView1.FocusedColumn = GridView1.Columns("NAMA")
                        Return
                    End If
                End If
            Next
            ' TOTAL is recomputed before the row is committed, so the value saved afterwards
            ' already includes it.
            HitTotalGrid()
        End If
    End Sub

    Private Sub GridView1_RowUpdated(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView1.RowUpdated
        ' Runs after every committed row, so each edit reaches the database immediately rather
        ' than on Simpan.
        SaveGridData()
    End Sub

    ''' <summary>
    ''' Closes the active editor and commits the row first. The MySqlCommandBuilder then derives the
    ''' UPDATE from daTrading's select command, and dtTrading's changes are pushed. The grid is
    ''' reloaded whether or not a row was committed, and errors are shown instead of thrown.
    ''' </summary>
    Private Sub SaveGridData()
        Try
            Dim View As ColumnView = grdGrid.FocusedView
            View.CloseEditor()
            If View.UpdateCurrentRow() Then
                Dim cBuilder As New MySqlCommandBuilder(daTrading)
                daTrading.UpdateCommand = cBuilder.GetUpdateCommand
                daTrading.Update(dtTrading)
            End If
            RefreshGrid(txtVoucher.Text)
        Catch exp As Exception
            MsgBox(exp.Message)
        End Try
    End Sub

End Class
