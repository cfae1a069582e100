' Handles keyboard commands, row validation and row saving for the purchase-return item grid,
' where each row carries group, code, warehouse, quantity, price and a TRACKING flag. ValidateRow
' checks a row first, then RowUpdated saves it through SaveGridData, reloads the grid, recomputes
' totals and, depending on TRACKING, opens the serial-number dialog, reprices serials or
' recalculates stock. Before frmNewSN is shown, the form-level fields snNota, snKLP, snKode, snGD,
' snHarga and bCtrl_F4 are set, and the IMEITEMP rows for this session's RANDOM_ID are cleared or
' refilled. bEscGrid and bPromptGrid are one-shot flags that ValidateRow consumes.
Imports BELREVEX

Partial Public Class frmReturPembelian
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Grid validation"

    Private Sub GridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        ' Every key command is ignored while the grid is empty.
        If GridView1.RowCount > 0 Then
            If e.KeyCode = Keys.Delete Then
                DeleteGrid()
                Return
            ElseIf e.KeyCode = Keys.F11 Then
                ' The new-item row has no saved line yet, so F11 does nothing there.
                If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Return
                ' These shared sn fields give the serial dialog the invoice, group, code,
                ' warehouse and price of the focused line.
                snNota = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NO_FAKTUR").ToString
                snKLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
                snKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
                snGD = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
                snHarga = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA"))
                Dim sRecnumBarang As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
                txtRecnum.Text = sRecnumBarang
                Dim stracking As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
                ' Only lines with TRACKING "1" open the serial dialog. The session's IMEITEMP rows
                ' are replaced with this line's saved serials from TRETURBELIC, with HPP_SN set to
                ' 0 and GD left empty.
                If stracking = "1" Then
                    ExecuteSQL("DELETE FROM IMEITEMP WHERE RANDOM_ID='" & RANDOM_ID & "'")
                    sSQL = "INSERT INTO IMEITEMP(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,GD,RANDOM_ID) " & vbCrLf
                    sSQL = sSQL & "SELECT RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,0 AS HPP_SN,'' AS GD,'" & RANDOM_ID & "' AS RANDOM_ID FROM TRETURBELIC WHERE NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "' AND RECNUM_BARANG='" & SqlStr(sRecnumBarang) & "' ORDER BY RECNUM "
                    ExecuteSQL(sSQL)
                    ' False puts the dialog in single-line mode, scoped by sRecnuMBARANG. The
                    ' Shift+F4 branch sets it to True for the whole invoice.
                    bCtrl_F4 = False
                    frmNewSN.Refresh()
                    frmNewSN.sRecnuMBARANG = sRecnumBarang
                    frmNewSN.Text = "Serial Number - Retur Beli"
                    frmNewSN.sn_Form = frmNewSN.sForm.TRETURBELIC
                    frmNewSN.txtNamaBarang.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
                    frmNewSN.txtNoFaktur.Text = txtFaktur.Text
                    frmNewSN.ShowDialog()
                    frmNewSN = Nothing
                End If
            ElseIf e.KeyCode = Keys.Escape Then
                ' This flag makes the next ValidateRow reject the row silently, so leaving the
                ' grid with Escape does not raise validation messages.
                bEscGrid = True
                GridView1.Focus()
                If Not GridView1.IsEditing Then txtPpnPersen.Focus()
            ElseIf e.Shift And e.KeyCode = Keys.F4 Then
                ' Unlike F11, this copies the serials of every line on the invoice into IMEITEMP
                ' and blanks the group, code and warehouse fields, because no single line is
                ' selected.
                ExecuteSQL("DELETE FROM IMEITEMP WHERE RANDOM_ID='" & RANDOM_ID & "'")
                sSQL = "INSERT INTO IMEITEMP(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,GD,RANDOM_ID) " & vbCrLf
                sSQL = sSQL & "SELECT RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,0 AS HPP_SN,'' AS GD,'" & RANDOM_ID & "' AS RANDOM_ID FROM TRETURBELIC WHERE NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "' ORDER BY RECNUM "
                ExecuteSQL(sSQL)
                bCtrl_F4 = True
                snNota = txtFaktur.Text
                snKLP = ""
                snKode = ""
                snGD = ""
                frmNewSN.Refresh()
                frmNewSN.Text = "Serial Number - Retur Pembelian"
                frmNewSN.sn_Form = frmNewSN.sForm.TRETURBELIC
                frmNewSN.txtNamaBarang.Text = "[Shift + F4]"
                frmNewSN.txtNoFaktur.Text = txtFaktur.Text
                frmNewSN.ShowDialog()
                frmNewSN = Nothing
            End If
        End If
    End Sub

    Private Sub GridView1_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles GridView1.ValidateRow
        ' Detail rows are saved against a header row in TRETURBELIA. Until that header exists for
        ' this invoice number, the row edit is cancelled and the user is asked to save first.
        If bValidFieldValue("TRETURBELIA", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'") = False Then
            MsgBox("Bila menggunakan mouse, klik simpan dahulu untuk menyimpan header sebelum input barang", MsgBoxStyle.Exclamation, "Perhatian")
            e.Valid = False
            GridView1.CancelUpdateCurrentRow()
            Return
        End If
        Dim bNewDetail As Boolean
        If GridView1.IsNewItemRow(e.RowHandle) Then bNewDetail = True
        Dim View As DevExpress.XtraGrid.Views.Base.ColumnView = sender

        ' The one-shot flags are reset as they are consumed, so only one validation pass is
        ' rejected, and it is rejected without a message.
        If bEscGrid = True Then
            bEscGrid = False
            e.Valid = False
            Exit Sub
        End If

        If bPromptGrid = True Then
            bPromptGrid = False
            e.Valid = False
            Exit Sub
        End If


        ' The checks run in the order of the grid's columns, and each runs only if its column
        ' exists. The first failing check stops validation and moves the focus to that column.
        For Each col As DevExpress.XtraGrid.Columns.GridColumn In GridView1.Columns

            If col.FieldName = "NAMA" Then
                If IsDBNull(View.GetRowCellValue(e.RowHandle, "NAMA")) Or View.GetRowCellValue(e.RowHandle, "NAMA").ToString = "" Then
                    e.Valid = False
                    MsgBox("Barang tidak boleh kosong.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Message")
                    GridView1.FocusedColumn = GridView1.Columns("NAMA")
                    Exit Sub
                End If
            End If

            If col.FieldName = "GD" Then
                If IsDBNull(View.GetRowCellValue(e.RowHandle, "GD")) Or View.GetRowCellValue(e.RowHandle, "GD").ToString = "" Then
                    e.Valid = False
                    MsgBox("Gudang tidak boleh kosong.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Message")
                    GridView1.FocusedColumn = GridView1.Columns("GD")
                    Exit Sub
                Else
                    ' ADMINISTRATOR (case-insensitive) skips every warehouse check except the
                    ' non-empty check above.
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If bMultiCabang = False Then
                            ' When the MSYSTEM setting MLOGIN_GD is "0", the warehouse must be
                            ' listed for this user in MLOGIN_GD. A user row with GD 'SG' is
                            ' accepted in its place. Any other setting only requires the code to
                            ' exist in MGUDANG.
                            If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                                If bValidFieldValue("MLOGIN_GD", "GD='" & SqlStr(View.GetRowCellValue(e.RowHandle, "GD").ToString) & "' AND UID='" & SqlStr(sUserName) & "'") = False Then
                                    If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlStr(sUserName) & "'") = False Then
                                        e.Valid = False
                                        MsgBox("Gudang tidak terdaftar di Master User untuk user '" & sUserName & "'.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Pesan")
                                        GridView1.FocusedColumn = GridView1.Columns("GD")
                                        Exit Sub
                                    End If
                                End If
                            Else
                                If bValidFieldValue("MGUDANG", "KODE='" & SqlStr(View.GetRowCellValue(e.RowHandle, "GD").ToString) & "'") = False Then
                                    e.Valid = False
                                    MsgBox("Salah pengisian di kolom gudang.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Pesan")
                                    GridView1.FocusedColumn = GridView1.Columns("GD")
                                    Exit Sub
                                End If
                            End If
                        Else
                            ' In multi-branch mode the warehouse must exist in MGUDANG. Unless
                            ' bAdaToko is set, it must also belong to branch sToko.
                            If bValidFieldValue("MGUDANG", "KODE='" & SqlStr(View.GetRowCellValue(e.RowHandle, "GD").ToString) & "' " & IIf(bAdaToko = True, "", "AND CABANG='" & sToko & "'") & "") = False Then
                                e.Valid = False
                                MsgBox("Salah pengisian di kolom gudang.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Pesan")
                                GridView1.FocusedColumn = GridView1.Columns("GD")
                                Exit Sub
                            End If
                        End If

                    End If
                End If
            End If


            If col.FieldName = "QTY" Then
                ' A missing or too-small quantity is corrected instead of rejected. For example, 0
                ' or 0.5 becomes 1.
                If IsDBNull(View.GetRowCellValue(e.RowHandle, "QTY")) OrElse CDbl(View.GetRowCellValue(e.RowHandle, "QTY").ToString) < 1 Then
                    View.SetRowCellValue(e.RowHandle, "QTY", 1)
                End If
            End If
        Next

        ' Totals are recomputed once the field checks pass, before the stock check below.
        HitTotalGrid()

        'Kode ini berguna untuk mengecek Stock terakhir
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then

            'Check Bila Tidak Bernomor (TRACKING=2)
            Dim sTracking As String = View.GetRowCellValue(e.RowHandle, "TRACKING").ToString
            ' Only new rows with TRACKING "2" are checked against stock. With stock 3, a quantity
            ' of 3 leaves 0 and passes, while a quantity of 5 leaves -2 and the row is rejected
            ' with the remaining stock and unit.
            If sTracking = "2" Then
                Dim dStock As Double = GetStock(View.GetRowCellValue(e.RowHandle, "KLP").ToString, View.GetRowCellValue(e.RowHandle, "KODE").ToString, View.GetRowCellValue(e.RowHandle, "GD").ToString)
                Dim dQty As Double = CDbl(View.GetRowCellValue(e.RowHandle, "QTY"))
                If (dStock - dQty) < 0 Then
                    e.Valid = False
                    MsgBox("Persedian tidak mencukupi." & vbCrLf & "Sisa persediaan " & dStock & " " & GetFieldValue("MBARANG", "KLP='" & SqlStr(View.GetRowCellValue(e.RowHandle, "KLP").ToString) & "' AND KODE='" & SqlStr(View.GetRowCellValue(e.RowHandle, "KODE").ToString) & "'", "SATUAN", "") & " untuk Gudang " & View.GetRowCellValue(e.RowHandle, "GD").ToString & ".", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Message")
                    GridView1.FocusedColumn = GridView1.Columns("QTY")
                    Exit Sub
                Else
                    'OK
                End If
            End If
        Else
        End If
    End Sub

    Private Sub GridView1_RowUpdated(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView1.RowUpdated
        ' Apart from the new-row test, every value is read from the focused row, which is taken to
        ' be the row that was just updated.
        Dim bNewDetail As Boolean = GridView1.IsNewItemRow(e.RowHandle)
        Dim sKLP As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
        Dim sKode As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
        Dim sGD As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
        Dim dQty As Double = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"))
        Dim sTracking As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
        Dim dTotal As Double = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TOTAL"))
        Dim NamaBarang As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
        Dim sRecnumBarang As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
        snHarga = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA"))

        snNota = txtFaktur.Text
        snKLP = sKLP
        snKode = sKode
        snGD = sGD
        Dim dHARGANETTO As Double = snHarga - (snHarga * (CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "DISC")) / 100))
        Dim dQtyTemp As Double = 0
        If bNewDetail = False Then dQtyTemp = GetFieldValue("TRETURBELIB", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "' AND RECNUM='" & SqlStr(sRecnumBarang) & "'", "QTY", "")
        ' If the save fails, no totals, serial or stock work follows.
        If SaveGridData() = False Then Exit Sub
        ' After the refresh, the inserted line's RECNUM is read from the row at RowCount - 2. With
        ' 5 rows, for example, that is handle 3.
        If bNewDetail Then sRecnumBarang = GridView1.GetRowCellValue(GridView1.RowCount - 2, "RECNUM").ToString
        txtRecnum.Text = sRecnumBarang
        HitungTotal()

        With GridView1
            If sTracking = "1" Then
                If bNewDetail Then
                    ' If the refreshed line cannot be found in TRETURBELIB, the serial dialog is
                    ' skipped and only the grid is reloaded.
                    If bValidFieldValue("TRETURBELIB", "RECNUM='" & SqlStr(sRecnumBarang) & "'") = False Then
                        RefreshGrid(txtFaktur.Text, "")
                        Exit Sub
                    End If
                    ' A new serial-tracked line starts with an empty IMEITEMP set for this
                    ' session, so the dialog opens without serials.
                    ExecuteSQL("DELETE FROM IMEITEMP WHERE RANDOM_ID='" & RANDOM_ID & "'")
                    bCtrl_F4 = False
                    frmNewSN.Refresh()
                    frmNewSN.sRecnuMBARANG = sRecnumBarang
                    frmNewSN.Text = "Serial Number - Retur Beli"
                    frmNewSN.sn_Form = frmNewSN.sForm.TRETURBELIC
                    frmNewSN.txtNamaBarang.Text = NamaBarang
                    frmNewSN.txtNoFaktur.Text = txtFaktur.Text
                    frmNewSN.ShowDialog()
                    frmNewSN = Nothing
                Else
                    ' For a saved serial-tracked line, the new price is copied to every STATUS_SN
                    ' row matching this line's serials by SN and INPOS. The invariant culture
                    ' makes the decimal separator a dot, for example 12500.5.
                    sSQL = "UPDATE STATUS_SN INNER JOIN (SELECT * FROM TRETURBELIC WHERE NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "' AND RECNUM_BARANG='" & SqlStr(sRecnumBarang) & "') T1 ON STATUS_SN.SN=T1.SN AND STATUS_SN.INPOS=T1.INPOS SET HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                    ExecuteSQL(sSQL)
                End If
            ElseIf sTracking = "2" Then
                ' Quantity-tracked lines have their stock recalculated for branch sToko before the
                ' supplier credit is updated.
                ExecuteSQL("CALL sp_HitungStock('" & sToko & "','" & SqlStr(sKLP) & "','" & SqlStr(sKode) & "')")
                UpdateBatasKreditSupplier(txtSupp.Text)
            Else
                UpdateBatasKreditSupplier(txtSupp.Text)
            End If
        End With

        ' Setting bEdit before SimpanData means the header is saved as an edit of an existing
        ' record.
        bEdit = True
        SimpanData()
    End Sub

#End Region

#Region "Save Data"

    Private Function SaveGridData() As Boolean
        Try
            Dim view As DevExpress.XtraGrid.Views.Base.ColumnView = grdGrid.FocusedView
            ' Closing the editor commits the cell being typed into before the row is posted.
            view.CloseEditor()
            ' When UpdateCurrentRow fails, nothing is written and the function returns its
            ' default, False, but the grid is still reloaded.
            If view.UpdateCurrentRow() Then

                Dim cb As MySql.Data.MySqlClient.MySqlCommandBuilder
                cb = New MySql.Data.MySqlClient.MySqlCommandBuilder(daTrading)
                ' OverwriteChanges builds the UPDATE's WHERE clause from the primary key only, so
                ' a row changed elsewhere in the meantime is overwritten instead of raising a
                ' concurrency error.
                cb.ConflictOption = ConflictOption.OverwriteChanges
                daTrading.UpdateCommand = cb.GetUpdateCommand
                daTrading.Update(dtTrading)
                SaveGridData = True
            End If

            ' Reloading the grid from the database gives new rows their stored RECNUM, which
            ' RowUpdated then reads.
            RefreshGrid(txtFaktur.Text, "")

        Catch ex As Exception
            ' On an exception the message is shown, the grid is not reloaded and the function
            ' returns False.
            MsgBox(ex.Message)
        End Try

    End Function

#End Region

End Class
