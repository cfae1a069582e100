' Validates and saves rows of a purchase-return item grid, then keeps stock, serial numbers,
' supplier credit and the header in step with each saved row. ValidateRow runs first and rejects a
' row unless the header exists, the item and warehouse are filled, the user may use that
' warehouse, and stock covers the quantity for TRACKING "2" items. RowUpdated then captures the
' row's values, writes the grid through SaveGridData, which reloads the grid, and branches on
' TRACKING. TRACKING "1" rows open serial-number entry or reprice their serials, other rows update
' stock or supplier credit, and the header is saved last.
Imports DevExpress.XtraEditors
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class frmReturPembelian2
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub GridView1_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles GridView1.ValidateRow
        ' Item lines can only be entered once a header row with this invoice number exists in
        ' TRETURBELI2A, so an unsaved header cancels the whole row edit.
        If bValidFieldValue("TRETURBELI2A", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'") = False Then
            MsgBox("Bila menggunakan mouse, klik simpan dahulu untuk menyimpan header sebelum input barang", MsgBoxStyle.Exclamation, "Perhatian")
            e.Valid = False
            GridView1.CancelUpdateCurrentRow()
            Exit Sub
        Else
            Dim clView As ColumnView = sender
            ' Each of these flags is used up once: it is cleared here and the row is rejected
            ' without any message.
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

            ' The checks are keyed on field name inside the column loop, so a check only runs if
            ' its column is in the view, and the first failing check ends validation.
            For Each column As DevExpress.XtraGrid.Columns.GridColumn In GridView1.Columns
                If column.FieldName = "NAMA" Then
                    If IsDBNull(clView.GetRowCellValue(e.RowHandle, "NAMA")) Or clView.GetRowCellValue(e.RowHandle, "NAMA").ToString = "" Then
                        e.Valid = False
                        MsgBox("Barang tidak boleh kosong.", vbInformation, "Message")
                        GridView1.FocusedColumn = GridView1.Columns("NAMA")
                        Exit Sub
                    End If
                End If
                If column.FieldName = "GD" Then
                    If IsDBNull(clView.GetRowCellValue(e.RowHandle, "GD")) Or clView.GetRowCellValue(e.RowHandle, "GD").ToString = "" Then
                        e.Valid = False
                        MsgBox("Gudang tidak boleh kosong.", vbInformation, "Message")
                        GridView1.FocusedColumn = GridView1.Columns("GD")
                        Exit Sub
                    Else
                        ' The user ADMINISTRATOR, matched in any letter case, skips the warehouse
                        ' permission checks but still needs a non-empty warehouse.
                        If sUserName.ToUpper <> "ADMINISTRATOR" Then
                            If bMultiCabang = False Then
                                ' In single-branch mode with the MLOGIN_GD setting at "0", the
                                ' warehouse must be assigned to the user, or the user must hold
                                ' the 'SG' entry. With any other setting, the warehouse only has
                                ' to exist in MGUDANG.
                                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD").ToString = "0" Then
                                    If bValidFieldValue("MLOGIN_GD", "GD='" & SqlText(clView.GetRowCellValue(e.RowHandle, "GD").ToString) & "' AND UID='" & SqlText(sUserName) & "'") = False Then
                                        If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlText(sUserName) & "'") = False Then
                                            e.Valid = False
                                            MsgBox("Gudang tidak terdaftar di Master User untuk user '" & sUserName & "'.", vbInformation, "Pesan")
                                            GridView1.FocusedColumn = GridView1.Columns("GD")
                                            Exit Sub
                                        End If
                                    End If
                                Else
                                    If bValidFieldValue("MGUDANG", "KODE='" & SqlText(clView.GetRowCellValue(e.RowHandle, "GD").ToString) & "'") = False Then
                                        e.Valid = False
                                        MsgBox("Salah pengisian di kolom gudang.", vbInformation, "Pesan")
                                        GridView1.FocusedColumn = GridView1.Columns("GD")
                                        Exit Sub
                                    End If
                                End If
                            Else
                                ' In multi-branch mode the warehouse must exist in MGUDANG. It
                                ' must also belong to branch sToko unless bAdaToko is set.
                                If bValidFieldValue("MGUDANG", "KODE='" & SqlText(clView.GetRowCellValue(e.RowHandle, "GD").ToString) & "' " & IIf(bAdaToko, "", "AND CABANG='" & SqlText(sToko) & "'") & "") = False Then
                                    e.Valid = False
                                    MsgBox("Salah pengisian di kolom gudang.", vbInformation, "Pesan")
                                    GridView1.FocusedColumn = GridView1.Columns("GD")
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If
                If column.FieldName = "QTY" Then
                    ' An empty quantity or one below 1 is silently raised to 1, for example 0.5
                    ' becomes 1. No message is shown.
                    If IsDBNull(clView.GetRowCellValue(e.RowHandle, "QTY")) OrElse CDbl(clView.GetRowCellValue(e.RowHandle, "QTY").ToString) < 1 Then
                        clView.SetRowCellValue(e.RowHandle, "QTY", 1)
                    End If
                End If
            Next

            ' Totals are recomputed here, before the stock check, so they reflect the new quantity
            ' even if that check then rejects the row.
            HitTotalGrid()

            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                If clView.GetRowCellValue(e.RowHandle, "TRACKING").ToString = "2" Then
                    Dim dStock As Double = GetStock(clView.GetRowCellValue(e.RowHandle, "KLP").ToString, clView.GetRowCellValue(e.RowHandle, "KODE").ToString, clView.GetRowCellValue(e.RowHandle, "GD").ToString)
                    Dim dQty As Double = clView.GetRowCellValue(e.RowHandle, "QTY")
                    ' A new row needs the whole quantity in stock. For example, stock 10 and
                    ' quantity 12 give a remainder of -2, and the row is rejected.
                    Dim sisa As Double = dStock - dQty
                    If sisa < 0 Then
                        e.Valid = False
                        MsgBox("Persedian tidak mencukupi." & vbCrLf & "Sisa persediaan " & dStock & " " & GetFieldValue("MBARANG", "KLP='" & SqlText(clView.GetRowCellValue(e.RowHandle, "KLP").ToString) & "' AND KODE='" & SqlText(clView.GetRowCellValue(e.RowHandle, "KODE").ToString) & "'", "SATUAN") & " untuk Gudang " & clView.GetRowCellValue(e.RowHandle, "GD").ToString & ".", MsgBoxStyle.Information, "Message")
                        GridView1.FocusedColumn = GridView1.Columns("QTY")
                        Exit Sub
                    End If
                End If
            Else
                If clView.GetRowCellValue(e.RowHandle, "TRACKING").ToString = "2" Then
                    Dim dStock As Double = GetStock(clView.GetRowCellValue(e.RowHandle, "KLP").ToString, clView.GetRowCellValue(e.RowHandle, "KODE").ToString, clView.GetRowCellValue(e.RowHandle, "GD").ToString)
                    ' An edited row only needs stock for the increase over the quantity already
                    ' saved for this invoice and item. For example, saved 5, new 8 and stock 2
                    ' give QtyNew 3 and a remainder of -1, so the row is rejected.
                    Dim QtyNow As Double = GetFieldValue("TRETURBELI2B", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "' AND KLP='" & SqlText(clView.GetRowCellValue(e.RowHandle, "KLP").ToString) & "' AND KODE='" & SqlText(clView.GetRowCellValue(e.RowHandle, "KODE").ToString) & "'", "QTY")
                    Dim QtyNew As Double = CDbl(clView.GetRowCellValue(e.RowHandle, "QTY")) - QtyNow
                    Dim sisa As Double = dStock - QtyNew
                    If sisa < 0 Then
                        e.Valid = False
                        MsgBox("Persedian tidak mencukupi." & vbCrLf & "Sisa persediaan " & dStock & " " & GetFieldValue("MBARANG", "KLP='" & SqlText(clView.GetRowCellValue(e.RowHandle, "KLP").ToString) & "' AND KODE='" & SqlText(clView.GetRowCellValue(e.RowHandle, "KODE").ToString) & "'", "SATUAN") & " untuk Gudang " & clView.GetRowCellValue(e.RowHandle, "GD").ToString & ".", MsgBoxStyle.Information, "Message")
                        GridView1.FocusedColumn = GridView1.Columns("QTY")
                        Exit Sub
                    End If
                End If
            End If
        End If

    End Sub

    Private Sub GridView1_RowUpdated(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView1.RowUpdated
        ' The new-row flag and the cell values are read before saving, because SaveGridData
        ' reloads the grid and the focused row handle no longer points at this row afterwards.
        Dim IsNewRow As Boolean = GridView1.IsNewItemRow(e.RowHandle)
        Dim sKLP As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
        Dim sKODE As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
        Dim sGD As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
        Dim fQTY As Double = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"))
        Dim sTRACKING As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
        Dim fTOTAL As Double = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TOTAL"))
        Dim sNAMA As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
        Dim sRECNUM As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
        ' The price, invoice, item and warehouse are kept in form-level fields so code outside
        ' this method can read them.
        snHarga = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA"))
        snNota = txtFaktur.Text
        snKLP = sKLP
        snKode = sKODE
        snGD = sGD
        ' The discount is a percentage of the price. For example, a price of 200 with DISC 10
        ' gives 180.
        Dim HargaSesudahDisc As Double = snHarga - (snHarga * (CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "DISC")) / 100))
        Dim fOldQTY As Double = 0
        If Not IsNewRow Then
            fOldQTY = GetFieldValue("TRETURBELI2B", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "' AND RECNUM='" & SqlText(sRECNUM) & "'", "QTY")
        End If

        ' If the save fails, its error has already been shown, and no stock, serial or header
        ' update follows.
        If SaveGridData() = False Then Exit Sub
        If IsNewRow = True Then
            ' After the reload, a new row's record number is read from the row at RowCount - 2 and
            ' shown in txtRecnum.
            sRECNUM = GridView1.GetRowCellValue(GridView1.RowCount - 2, "RECNUM").ToString
        End If
        txtRecnum.Text = sRECNUM
        HitungTotal()

        With GridView1
            If sTRACKING = "1" Then
                If IsNewRow = True Then
                    ' If no saved line has this record number, the grid is only refreshed and
                    ' serial entry is skipped.
                    If bValidFieldValue("TRETURBELI2B", "RECNUM='" & SqlText(sRECNUM) & "'") = False Then
                        RefreshGrid(txtFaktur.Text, "")
                        Exit Sub
                    End If
                    ' Temporary IMEI rows for this session's RANDOM_ID are cleared before the
                    ' serial-number dialog opens. The dialog then runs modally for this line, and
                    ' the form reference is released afterwards.
                    ExecuteSQL("DELETE FROM IMEITEMP WHERE RANDOM_ID='" & RANDOM_ID & "'")
                    bCtrl_F4 = False
                    frmNewSN.Refresh()
                    frmNewSN.sRecnuMBARANG = sRECNUM
                    frmNewSN.Text = "Serial Number - Retur Beli 2"
                    frmNewSN.sn_Form = frmNewSN.sForm.TRETURBELI2C
                    frmNewSN.txtNamaBarang.Text = sNAMA
                    frmNewSN.txtNoFaktur.Text = txtFaktur.Text
                    frmNewSN.ShowDialog()
                    frmNewSN = Nothing

                Else
                    ' For an edited serial-tracked line, every serial linked to it in
                    ' TRETURBELI2C, matched on SN and INPOS, gets the new price in STATUS_SN. The
                    ' invariant culture keeps a dot as the decimal mark whatever the locale.
                    sSQL = "UPDATE STATUS_SN INNER JOIN (SELECT * FROM TRETURBELI2C WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "' AND RECNUM_BARANG='" & SqlText(sRECNUM) & "') T1 ON STATUS_SN.SN=T1.SN AND STATUS_SN.INPOS=T1.INPOS SET HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                    ExecuteSQL(sSQL)
                End If
            ElseIf sTRACKING = "2" Then
                ' Stock for this branch and item is recalculated by the stored procedure before
                ' the supplier credit limit is updated.
                ExecuteSQL("CALL sp_HitungStock('" & SqlText(sToko) & "','" & SqlText(sKLP) & "','" & SqlText(sKODE) & "')")
                UpdateBatasKreditSupplier(txtSupp.Text)
            Else
                UpdateBatasKreditSupplier(txtSupp.Text)
            End If
        End With
        ' The header is saved after every row update, with bEdit set so SimpanData treats it as an
        ' edit.
        bEdit = True
        SimpanData()
    End Sub

    ''' <summary>
    ''' Returns True only when the focused row commits and the adapter update succeeds. On any
    ''' exception it shows the message and returns the default False.
    ''' </summary>
    Private Function SaveGridData() As Boolean
        Try
            Dim View As ColumnView = grdGrid.FocusedView
            ' Closing the editor first pushes the value still being typed into the row, so it is
            ' included in the commit.
            View.CloseEditor()
            If View.UpdateCurrentRow() Then
                Dim cb As New MySqlCommandBuilder(daTrading)
                ' OverwriteChanges builds an UPDATE keyed without comparing original values, so
                ' the row is written even if it changed in the database in the meantime.
                cb.ConflictOption = ConflictOption.OverwriteChanges
                daTrading.UpdateCommand = cb.GetUpdateCommand()
                daTrading.Update(dtTrading)
                SaveGridData = True
            End If
            ' The grid is reloaded whether or not the row committed, but an exception during the
            ' update skips the reload.
            RefreshGrid(txtFaktur.Text, "")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Function

End Class
