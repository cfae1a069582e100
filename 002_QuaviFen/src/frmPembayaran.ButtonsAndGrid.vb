' Drives a voucher form built from a header row in TPEMBAYARANA and detail rows in TPEMBAYARANB:
' keyboard shortcuts, toolbar buttons, the detail grid and its lookup prompt. A new voucher gets
' its number from GetAutoNumber, and its header is saved either by Simpan or by the first detail
' row that validates. Detail rows go back through the daTrading adapter after each row posts.
' Edits claim the voucher with LOCKED and release it on save. The handlers share form-level state:
' sSQL, the sValues filled by ShowPrompt, bEdit and the bPromptGrid flag that links PromptFaktur
' to ValidateRow.
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid
Imports BELREVEX.CELLULAR
Partial Public Class frmPembayaran
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Each function key clicks its toolbar button only when that button is enabled, so shortcuts
    ''' follow the same state that setTombol and the click handlers set. Escape steps back one
    ''' level: it hides the print panel first, otherwise closes the form when Tambah is enabled,
    ''' otherwise calls Batal when a loaded voucher can be printed.
    ''' </summary>
    Private Sub frmPembayaran_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                If PanelCetak.Visible Then
                    PanelCetak.Visible = False
                ElseIf cmdTambah.Enabled Then
                    Me.Close()
                ElseIf cmdCetak.Enabled Then
                    Batal()
                    cmdCetak.Enabled = False
                End If
            Case Keys.F4
                If cmdTambah.Enabled Then cmdTambah.PerformClick()
            Case Keys.F5
                If cmdUbah.Enabled Then cmdUbah.PerformClick()
            Case Keys.F6
                If cmdHapus.Enabled Then cmdHapus.PerformClick()
            Case Keys.F7
                If cmdTabel.Enabled Then cmdTabel.PerformClick()
            Case Keys.F8
                If cmdCetak.Enabled Then cmdCetak.PerformClick()
            Case Keys.F12
                If cmdSimpan.Enabled Then cmdSimpan.PerformClick()
            Case Keys.Right
                If e.Control Then
                    If cmdNext.Enabled Then cmdNext.PerformClick()
                End If
            Case Keys.Left
                If e.Control Then
                    If cmdPrev.Enabled Then cmdPrev.PerformClick()
                End If
            Case Keys.F1
                If e.Shift Then
                    ' The user-edit info opens only for a voucher that already exists in
                    ' TPEMBAYARANA, so an unsaved number shows nothing.
                    If Not bValidFieldValue("TPEMBAYARANA", "VOUCHER='" & EscapeSql(txtVoucher.Text) & "'") Then Exit Sub
                    ShowInfoUserEdit(eJTrans.Pembayaran, txtVoucher.Text)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The form starts in browse state, with controls locked and printing disabled until a voucher
    ''' is loaded. The store fields appear only when bAdaToko is set.
    ''' </summary>
    Private Sub frmPembayaran_Load(sender As Object, e As EventArgs) Handles MyBase.Load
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

    Private Sub frmPembayaran_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        PanelControl1.Width = Me.Width - 20
        PanelControl1.Height = Me.Height - PanelControl2.Height - 20
        ' The grid height follows the form with a fixed offset, e.g. a 700-pixel-high form gives a
        ' 455-pixel grid.
        grdGrid.Height = Me.Height - 245
    End Sub

    ''' <summary>
    ''' Nothing is written to the database here. bEdit False marks a new record, the print counter
    ''' label is reset, and the voucher number is derived from today's date.
    ''' </summary>
    Private Sub cmdTambah_Click(sender As Object, e As EventArgs) Handles cmdTambah.Click
        If Not cekPermission(iLevelUser, "T12", eTipeProses.Tambah, "") Then Exit Sub
        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdCetak.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False
        LockedControl(True)
        ClearForm()
        bEdit = False
        dtTgl.DateTime = Now()
        lblCetak.Text = "0"
        txtVoucher.Text = GetAutoNumber(eJTrans.Pembayaran, dtTgl.DateTime, "").ToString
        txtRef.Focus()

    End Sub

    Private Sub cmdBatal_Click(sender As Object, e As EventArgs)
        setTombol(True)
        ClearForm()
        cmdTambah.Focus()
    End Sub

    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        If cmdSimpan.Enabled Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah anda tetap ingin menutup form ini?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = vbYes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The steps run in this order: LockTransaksi (exit when it returns True), then the permission
    ''' check, then the record lock. If the voucher is already locked, the handler exits before any
    ''' button changes. After LOCKED, cmdSimpan_Click is the path shown that calls UNLOCKED, so any
    ''' new exit after this point leaves the voucher locked.
    ''' </summary>
    Private Sub cmdUbah_Click(sender As Object, e As EventArgs) Handles cmdUbah.Click

        If LockTransaksi(8, txtVoucher.Text, dtTgl.DateTime, True, False) Then Exit Sub
        If Not cekPermission(iLevelUser, "T12", eTipeProses.Ubah, "") Then Exit Sub

        If Not bFakturLocked(eJTrans.Pembayaran, txtVoucher.Text) Then
            LOCKED(eJTrans.Pembayaran, txtVoucher.Text)
        Else
            Exit Sub
        End If

        setTombol(False)
        bEdit = True

        cmdCetak.Enabled = False
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        ' The voucher and store fields stay disabled while editing, because the voucher keys both
        ' the header and its detail rows.
        txtVoucher.Enabled = False

        cmdTabel.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False

        LockedControl(True)
        txtToko.Enabled = False

        dtTgl.Focus()

        ' This stamps the header with the current user and time as soon as editing starts, even if
        ' the user never saves.
        ExecuteSQL("UPDATE TPEMBAYARANA SET LAST_USER_PRINT='" & EscapeSql(sUserName) & "',LOE='" & Now().ToString("yyyy/MM/dd HH:mm:ss") & "' WHERE VOUCHER='" & EscapeSql(txtVoucher.Text) & "'")

    End Sub

    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        ' This branches on whether the header already exists. For a new voucher, the header is
        ' saved and the grid is reloaded for it, while the buttons stay in entry mode so detail
        ' rows can be added. For an existing one, the save also releases the lock and returns the
        ' form to browse state with printing enabled.
        If Not DataIsValid() Then Exit Sub

        If Not bValidFieldValue("TPEMBAYARANA", "VOUCHER='" & EscapeSql(txtVoucher.Text) & "'") Then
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

    Private Sub cmdTabel_Click(sender As Object, e As EventArgs) Handles cmdTabel.Click
        sSQL = "SELECT A.VOUCHER AS BUKTI," & _
        "A.REF," & _
        "DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL," & _
        "A.KET," & _
        "A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TPEMBAYARANA A "
        ' When bONLINE is set, the lookup lists only headers whose TGL falls within the last three
        ' months.
        If bONLINE Then
            sSQL += "WHERE A.TGL >= NOW()-INTERVAL 3 MONTH "
        End If

        If ShowPrompt("Prompt Pembayaran", sSQL, "TPEMBAYARANA", _
                      New String() {"Voucher", "Ref", "Tanggal", "Keterangan", "Cetak", "User", "User Edit"}, True, _
                      New String() {"BUKTI DESC"}, _
                      New Integer() {150, 200, 100, 200, 60, 150, 150}, _
                      New Boolean() {True, True, True, True, True, True, True}, _
                      enumMaster.BUKAN_MASTER, eJTrans.Pembayaran, "", "") Then
            ' ShowPrompt returns the chosen row in sValues. Element 0 is the BUKTI column, which
            ' is the voucher that RefreshData loads.
            RefreshData(sValues(0))
            cmdCetak.Enabled = True
            cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdHapus_Click(sender As Object, e As EventArgs) Handles cmdHapus.Click
        If LockTransaksi(8, txtVoucher.Text, dtTgl.DateTime, True, False) Then Exit Sub
        If Not cekPermission(iLevelUser, "T12", eTipeProses.Hapus, "") Then Exit Sub
        If MsgBox("Voucher '" & txtVoucher.Text & "' akan di hapus?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then
            If MsgBox("Anda yakin ingin menghapus data di atas?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then
                ' A header is deleted only after every detail row is gone from TPEMBAYARANB. Those
                ' rows must be removed one by one through the grid, which archives each of them.
                If bValidFieldValue("TPEMBAYARANB", "VOUCHER='" & EscapeSql(txtVoucher.Text) & "'") Then
                    MsgBox("Hapus Detil Pembayaran dahulu.", MsgBoxStyle.Information, "Pesan")
                    Exit Sub
                End If

                sSQL = "DELETE FROM TPEMBAYARANA WHERE VOUCHER='" & EscapeSql(txtVoucher.Text) & "'"
                ExecuteSQL(sSQL)

                LockedControl(False)
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
            End If
        End If
    End Sub

    Private Sub cmdCetak_Click(sender As Object, e As EventArgs) Handles cmdCetak.Click
        If Not cekPermission(iLevelUser, "T12", eTipeProses.Print, "") Then Exit Sub
        ' The ADMINISTRATOR user skips the LockTransaksi check. Printing also needs at least one
        ' detail row.
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            If LockTransaksi(8, txtVoucher.Text, dtTgl.DateTime, True, False) Then
                Exit Sub
            End If
        End If
        If GridView1.RowCount < 1 Then
            MsgBox("Tidak ada detil yang bisa di cetak.", MsgBoxStyle.Information, "Message")
            Exit Sub
        End If

        panelMedia.Visible = True

        ' The panel is centred on the form, e.g. an 800-wide form and a 300-wide panel give X =
        ' 400 - 150 = 250.
        PanelCetak.Location = New Point(Me.Width / 2 - PanelCetak.Width / 2, Me.Height / 2 - PanelCetak.Height / 2)
        PanelCetak.Visible = True
        SimpleButton2.Focus()

    End Sub

    ''' <summary>
    ''' The focused detail row is first copied into DELETE_KEUANGAN with the current user, a
    ''' timestamp and TIPE '1', then deleted by RECNUM. The copy maps SUPP to RELASI, NAMA to
    ''' NRELASI and SALDO_HUTANG to SALDO. If either statement fails, IsITOK becomes False and
    ''' Rollback is called instead of Commit.
    ''' </summary>
    Private Sub DeleteGrid()
        ' Nothing is deleted when the view has no rows, or when the focused row is the new-item
        ' row.
        If GridView1.RowCount < 1 Then Exit Sub
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
            Exit Sub
        End If
        If MsgBox("Apakah anda yakin ingin menghapus pembayaran ini?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Message") = MsgBoxResult.Yes Then
            ' The supplier code is read before the row is deleted and the grid refreshed, because
            ' afterwards the focused row no longer holds it. It feeds UpdateBatasKreditSupplier at
            ' the end.
            Dim sSupp As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "SUPP").ToString

            CON = New MySqlConnection(CONNECTION_STRING)
            CON.Open()

            Dim Transaction As MySqlTransaction = CON.BeginTransaction()

            Dim IsITOK As Boolean = True

            sSQL = "INSERT INTO DELETE_KEUANGAN(USER_NAME,TGL_DELETE,TIPE,RECNUM,VOUCHER,RELASI,NRELASI,NO_FAKTUR,TGL,TIPE_BAYAR,SALDO,DISC,BAYAR,BIAYA,KET,DISC1,DISC2,DISC3,DISC4,DISC5,INPOS) " & vbCrLf
            sSQL += "SELECT '" & EscapeSql(sUserName) & "' AS USER_NAME,'" & Now().ToString("yyyy/MM/dd HH:mm:ss") & "' AS TGL_DELETE,'1' AS TIPE," & vbCrLf
            sSQL += "RECNUM,VOUCHER,SUPP,NAMA,NO_FAKTUR,TGL,TIPE_BAYAR,SALDO_HUTANG,DISC,BAYAR,BIAYA,KET,DISC1,DISC2,DISC3,DISC4,DISC5,INPOS " & _
                    "FROM TPEMBAYARANB WHERE RECNUM=" & CInt(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM")) & " "
            If Not bExecuteSQL(sSQL, True, False) Then IsITOK = False

            sSQL = "DELETE FROM TPEMBAYARANB WHERE RECNUM=" & CInt(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM")) & ""
            If Not bExecuteSQL(sSQL, True, False) Then IsITOK = False

            If IsITOK Then
                Transaction.Commit()
            Else
                Transaction.Rollback()
            End If

            CON.Close()

            RefreshGrid(txtVoucher.Text)
            UpdateBatasKreditSupplier(sSupp)
        End If
    End Sub

    ''' <summary>
    ''' TOTAL is set to HARGA times QTY on the focused row, e.g. 2500 × 4 = 10000. A cell that
    ''' cannot convert, such as DBNull, ends in a message box rather than an exception.
    ''' </summary>
    Private Sub HitTotalGrid()
        Try
            Dim nTotal As Double = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")) * CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"))
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, "TOTAL", nTotal)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Leaving the NAMA column while it is empty opens frmPembayaranDetil as a dialog.
    ''' sRecordNumber carries the row's RECNUM, or an empty string for the new-item row. With On
    ''' Error Resume Next, any error in this handler is skipped.
    ''' </summary>
    Private Sub GridView1_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GridView1.FocusedColumnChanged
        On Error Resume Next
        Select Case e.PrevFocusedColumn.FieldName
            Case "NAMA"
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString = "" Then
                    If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                        sRecordNumber = ""
                    Else
                        sRecordNumber = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
                    End If
                    frmPembayaranDetil.ShowDialog()
                    grdGrid.Focus()
                End If
        End Select
    End Sub

    Private Sub GridView1_InvalidRowException(sender As Object, e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles GridView1.InvalidRowException
        ' The grid's own invalid-row prompt is suppressed, since ValidateRow shows its own message
        ' when it rejects a row.
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub

    Private Sub GridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles GridView1.KeyDown
        ' Delete removes the focused row through DeleteGrid. Escape always cancels pending row
        ' changes, and it moves focus to txtKet only when no cell editor is open.
        If GridView1.RowCount <= 0 Then Exit Sub
        Select Case e.KeyCode
            Case Keys.Delete : DeleteGrid()
            Case Keys.Escape
                If Not GridView1.IsEditing Then
                    txtKet.Focus()
                End If
                GridView1.CancelUpdateCurrentRow()
        End Select
        Exit Sub

    End Sub

    ''' <summary>
    ''' A detail row needs a stored voucher header. If the header is not in TPEMBAYARANA yet, it is
    ''' saved first. If the header fails DataIsValid, the row is rejected and nothing more is checked here.
    ''' </summary>
    Private Sub GridView1_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles GridView1.ValidateRow
        If Not bValidFieldValue("TPEMBAYARANA", "VOUCHER='" & EscapeSql(txtVoucher.Text) & "'") Then
            If Not DataIsValid() Then
                e.Valid = False
                Exit Sub
            End If

            SimpanData()

        End If

        Dim View As DevExpress.XtraGrid.Views.Base.ColumnView = CType(sender, DevExpress.XtraGrid.Views.Base.ColumnView)
        Dim columnEnumerator As IEnumerator
        ' PromptFaktur raises bPromptGrid while it fills a row. The first validation after that
        ' clears the flag and rejects the row, so the row is not posted then.
        If bPromptGrid Then
            bPromptGrid = False

            e.Valid = False
            Exit Sub
        End If
        columnEnumerator = TryCast(GridView1.Columns.GetEnumerator(), IEnumerator)
        Dim col As DevExpress.XtraGrid.Columns.GridColumn
        ' NAMA is the only column checked. A null or empty value rejects the row and moves focus
        ' to NAMA. Otherwise HitTotalGrid computes TOTAL before the row posts.
        Do While columnEnumerator.MoveNext()
            col = TryCast(columnEnumerator.Current, DevExpress.XtraGrid.Columns.GridColumn)
            If col.FieldName = "NAMA" Then
                If IsDBNull(View.GetRowCellValue(e.RowHandle, "NAMA")) Or View.GetRowCellValue(e.RowHandle, "NAMA").ToString = "" Then
                    e.Valid = False
                    MsgBox("Barang tidak boleh kosong.", MsgBoxStyle.Information, "Message")
                    GridView1.FocusedColumn = GridView1.Columns("NAMA")
                    Exit Sub
                End If
            End If
        Loop
        HitTotalGrid()
    End Sub

    Private Sub GridView1_RowUpdated(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView1.RowUpdated
        ' Every posted row is written back at once, so the database matches the grid after each
        ' row edit.
        SaveGridData()
    End Sub
    Private Sub SaveGridData()
        Try
            Dim View As DevExpress.XtraGrid.Views.Base.ColumnView = CType(grdGrid.FocusedView, DevExpress.XtraGrid.Views.Base.ColumnView)
            View.CloseEditor()
            If View.UpdateCurrentRow() Then
                ' The command builder generates the UPDATE statement from the adapter's select
                ' command. The grid is reloaded from the database even when UpdateCurrentRow
                ' returns False.
                Dim icb As New MySqlCommandBuilder(daTrading)
                daTrading.UpdateCommand = icb.GetUpdateCommand

                daTrading.Update(dtTrading)
            End If
            RefreshGrid(txtVoucher.Text)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub PromptFaktur()
        ' SISA is (NETTO - summed DISC) - summed BAYAR + summed BIAYA over all TPEMBAYARANB rows
        ' for the invoice, e.g. 1000 - 50 - 600 + 0 = 350. Only invoices with SISA above zero are
        ' listed.
        sSQL = "SELECT *,(TB1.NETTO - TB1.DISC) - TB1.BAYAR + TB1.BIAYA AS SISA FROM (" & vbCrLf
        sSQL += "SELECT TBA.NO_FAKTUR,TBA.NETTO,SUM(TBA.DISC) AS DISC,SUM(BAYAR) AS BAYAR,SUM(BIAYA) AS BIAYA FROM (" & vbCrLf
        ' The LEFT JOIN with IFNULL keeps unpaid invoices, with zero amounts. The filter uses the
        ' focused row's SUPP, and also the current store when bAdaToko is set.
        sSQL += "SELECT A.NO_FAKTUR,A.NETTO,IFNULL(B.DISC,0) AS DISC,IFNULL(B.BAYAR,0) AS BAYAR,IFNULL(B.BIAYA,0) AS BIAYA FROM TBELIA A LEFT JOIN TPEMBAYARANB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & _
                IIf(Not bAdaToko, "", "A.TOKO='" & EscapeSql(sToko) & "' AND") & " A.SUPP='" & EscapeSql(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SUPP")).ToString) & "'" & vbCrLf
        ' Grouping by NO_FAKTUR and NETTO counts each invoice's NETTO once, while its payment
        ' amounts are summed.
        sSQL += ") TBA GROUP BY TBA.NO_FAKTUR,TBA.NETTO" & vbCrLf
        sSQL += ") TB1 WHERE ((TB1.NETTO - TB1.DISC) - TB1.BAYAR + TB1.BIAYA) > 0" & vbCrLf
        If ShowPrompt("Prompt Faktur", sSQL, "TBELIA", _
                          New String() {"No. Faktur", "Saldo Hutang", "Potongan", "Pembayaran", "Biaya", "Sisa"}, False, _
                          New String() {"NO_FAKTUR"}, _
                          New Integer() {150, 100, 100, 100, 100, 100}, _
                          New Boolean() {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' The chosen invoice number and outstanding amount (sValues(0) and sValues(1)) fill
            ' the row. DISC, BAYAR, BIAYA and TOTAL are reset to zero, and VOUCHER ties the row to
            ' the current header. A new-item row is first turned into a real row with AddNewRow
            ' and then posted with UpdateCurrentRow.
            bPromptGrid = True
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                bPromptGrid = True
                GridView1.AddNewRow()
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NO_FAKTUR"), sValues(0))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SALDO"), sValues(1))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("DISC"), 0)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("BAYAR"), 0)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("BIAYA"), 0)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TOTAL"), "0")
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("VOUCHER"), txtVoucher.Text)
                bPromptGrid = True
                GridView1.UpdateCurrentRow()
            Else
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NO_FAKTUR"), sValues(0))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SALDO"), sValues(1))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("DISC"), 0)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("BAYAR"), 0)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("BIAYA"), 0)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TOTAL"), "0")
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("VOUCHER"), txtVoucher.Text)
            End If
            GridView1.FocusedColumn = GridView1.Columns("NO_FAKTUR")
            bPromptGrid = False
        End If
    End Sub

    ''' <summary>
    ''' Nothing becomes an empty string. Any other value goes through MySqlHelper.EscapeString so
    ''' that it can sit inside the single-quoted literals of the SQL built in this form.
    ''' </summary>
    Private Shared Function EscapeSql(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(sValue)
    End Function

End Class
