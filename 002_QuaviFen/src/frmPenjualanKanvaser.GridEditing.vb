' Handles editing of the item-detail grid on a canvasser sales invoice: key commands, checks on
' each row before it is committed, and the follow-up work after a row is saved.
' GridView1_ValidateRow runs before GridView1_RowUpdated and decides whether a row may be
' committed; GridView1_RowUpdated then writes it through SaveGridData and adjusts stock, prices,
' serial numbers, credit and totals. The flags bEscGrid and bPromptGrid are set by the key and
' column handlers and are consumed by the next validation, each cancelling exactly one commit. The
' sn* fields carry the current row's invoice, item group, code, warehouse and price into the
' serial-number form.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Controls
Imports BELREVEX.CELLULAR


Partial Public Class frmPenjualanKanvaser
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Leaving the NAMA column while it is empty sends focus back to NAMA and opens the item
    ''' prompt. It also sets bPromptGrid, so the validation that follows rejects the half-filled row
    ''' without showing a message.
    ''' </summary>
    Private Sub GridView1_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GridView1.FocusedColumnChanged
        On Error Resume Next
        Select Case e.PrevFocusedColumn.FieldName
            Case "NAMA"
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString = "" Then
                    GridView1.FocusedColumn = GridView1.Columns("NAMA")
                    PromptBRG()
                    bPromptGrid = True
                End If
            Case "GD"

            Case "HARGA"

        End Select
    End Sub

    ''' <summary>
    ''' When ValidateRow sets e.Valid to False, NoAction stops the grid's own error dialog. The
    ''' handlers show their own messages instead, and the user stays on the row.
    ''' </summary>
    Private Sub GridView1_InvalidRowException(sender As Object, e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles GridView1.InvalidRowException
        e.ExceptionMode = ExceptionMode.NoAction
    End Sub

    ''' <summary>
    ''' Keys are acted on only when the grid has rows. Delete goes to DeleteGrid, F11 opens serial
    ''' numbers for the focused row, and Escape marks the next validation to be cancelled.
    ''' </summary>
    Private Sub GridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles GridView1.KeyDown
        If GridView1.RowCount > 0 Then
            If e.KeyCode = Keys.Delete Then
                DeleteGrid()
            ElseIf e.KeyCode = Keys.F11 Then
                ' F11 is ignored on the new-item row, because that row has no stored RECNUM yet to
                ' attach serial numbers to. It opens the serial-number dialog only for items whose
                ' TRACKING is "1".
                If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = False Then
                    snNota = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NO_FAKTUR").ToString
                    snKLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
                    snKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
                    snGD = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
                    snHarga = CType(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA"), Double)
                    Dim sRec As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
                    If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                        bCtrl_F4 = False 'SN
                        frmNewSN.Refresh()
                        frmNewSN.sRecnuMBARANG = sRec
                        frmNewSN.Text = "Serial Number - Penjualan"
                        frmNewSN.sn_Form = frmNewSN.sForm.TJUALC
                        frmNewSN.lblNamaBarang.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
                        frmNewSN.ShowDialog()
                        frmNewSN = Nothing
                    End If
                End If
            ElseIf e.KeyCode = Keys.Escape Then
                ' bEscGrid makes the next ValidateRow reject the row once and then reset the flag.
                ' Focus moves on to the discount box only when no cell editor is still open.
                bEscGrid = True
                GridView1.Focus()
                If GridView1.IsEditing = False Then
                    txtDisc.Focus()
                End If
            Else

            End If
        End If
    End Sub

    ''' <summary>
    ''' A row is accepted only after the invoice header already exists in TJUALA; otherwise the else
    ''' branch cancels the row. After that come, in order, the one-shot cancel flags, the required
    ''' fields, the credit limit, the minimum-price authorization and the stock checks.
    ''' </summary>
    Private Sub GridView1_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles GridView1.ValidateRow
        If bValidFieldValue("TJUALA", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'") Then
            If GridView1.IsNewItemRow(e.RowHandle) = True Then
            Else
            End If
            Dim view As ColumnView = CType(sender, ColumnView)
            If bEscGrid Then
                bEscGrid = False
                e.Valid = False
            Else
                If bPromptGrid Then
                    bPromptGrid = False
                    e.Valid = False
                Else
                    ' The loop runs over every column, but only the four named columns are tested.
                    ' A missing item or warehouse stops validation at once and moves focus to that
                    ' column.
                    For Each col As GridColumn In GridView1.Columns
                        If col.FieldName = "NAMA" Then
                            If IsDBNull(view.GetRowCellValue(e.RowHandle, "NAMA")) Or view.GetRowCellValue(e.RowHandle, "NAMA").ToString.Trim = "" Then
                                e.Valid = False
                                MsgBox("Barang tidak boleh kosong.", MsgBoxStyle.Information, "Message")
                                GridView1.FocusedColumn = GridView1.Columns("NAMA")
                                Exit Sub
                            End If
                        End If
                        If col.FieldName = "GD" Then
                            If IsDBNull(view.GetRowCellValue(e.RowHandle, "GD")) Or view.GetRowCellValue(e.RowHandle, "GD").ToString.Trim = "" Then
                                e.Valid = False
                                MsgBox("Gudang tidak boleh kosong.", MsgBoxStyle.Information, "Message")
                                GridView1.FocusedColumn = GridView1.Columns("GD")
                                Exit Sub
                            End If
                        End If
                        ' Quantities below 1 are forced to 1, so 0 or 0.5 becomes 1. Prices below
                        ' 1 are forced to 0 just below, so 0.5 becomes 0.
                        If col.FieldName = "QTY" Then
                            If IsDBNull(view.GetRowCellValue(e.RowHandle, "QTY")) OrElse CType(view.GetRowCellValue(e.RowHandle, "QTY").ToString.Trim, Double) < 1 Then
                                view.SetRowCellValue(e.RowHandle, "QTY", 1)
                            End If
                        End If
                        If col.FieldName = "HARGA" Then
                            If IsDBNull(view.GetRowCellValue(e.RowHandle, "HARGA")) OrElse CType(view.GetRowCellValue(e.RowHandle, "HARGA").ToString.Trim, Double) < 1 Then
                                view.SetRowCellValue(e.RowHandle, "HARGA", 0)
                            End If
                        End If
                    Next
                    ' The amount checked against the credit limit is the full HARGA for a new row.
                    ' For an existing row it is only the change from the HARGA stored in TJUALB
                    ' for the same invoice, KLP and KODE. For example, stored 10000 and edited to
                    ' 12000 gives 2000.
                    Dim dAmount As Double = 0
                    If GridView1.IsNewItemRow(e.RowHandle) Then 'NEW
                        dAmount = CType(view.GetRowCellValue(e.RowHandle, "HARGA"), Double)
                    Else 'UPD
                        dAmount = CType(view.GetRowCellValue(e.RowHandle, "HARGA"), Double) - CType(GetFieldValue("TJUALB", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "' AND KLP='" & SqlStr(view.GetRowCellValue(e.RowHandle, "KLP").ToString) & "' AND KODE='" & SqlStr(view.GetRowCellValue(e.RowHandle, "KODE").ToString) & "'", "HARGA", ""), Double)
                    End If
                    ' A False result from BatasKreditPelanggan means the limit would be exceeded,
                    ' so the row is rejected.
                    If Not BatasKreditPelanggan(txtPelanggan.Text, dAmount) Then
                        e.Valid = False
                        Exit Sub
                    End If
                    ' Totals are recalculated before the minimum-price check, so they already
                    ' reflect this row even if the price check then rejects it.
                    HitTotalGrid()
                    ' The minimum price depends on the customer. A customer with no KLP_HARGA uses
                    ' the item's MIN_JUAL from MBARANG. Otherwise the STD_JUAL of that price group
                    ' for the item in MKLPHARGA is used.
                    Dim dHargaMin As Double = 0
                    If GetFieldValue("MPELANGGAN", "KODE='" & SqlStr(txtPelanggan.Text) & "'", "KLP_HARGA", "").ToString = "" Then
                        dHargaMin = CType(GetFieldValue("MBARANG", "KLP='" & SqlStr(view.GetRowCellValue(e.RowHandle, "KLP").ToString) & "' AND KODE='" & SqlStr(view.GetRowCellValue(e.RowHandle, "KODE").ToString) & "'", "MIN_JUAL", ""), Double)
                    Else
                        dHargaMin = CType(GetFieldValue("MKLPHARGA", "KODE_HARGA='" & SqlStr(GetFieldValue("MPELANGGAN", "KODE='" & SqlStr(txtPelanggan.Text) & "'", "KLP_HARGA", "").ToString) & "' AND KLP='" & SqlStr(view.GetRowCellValue(e.RowHandle, "KLP").ToString) & "' AND KODE='" & SqlStr(view.GetRowCellValue(e.RowHandle, "KODE").ToString) & "'", "STD_JUAL", ""), Double)
                    End If
                    If CType(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA"), Double) < dHargaMin Then
                        ' bAut has three elements, indexes 0 to 2. Each becomes True when the
                        ' user's level matches, ignoring case, the corresponding AUTHORIZED,
                        ' AUTHORIZED2 or AUTHORIZED3 setting in MSYSTEM; an empty setting leaves
                        ' it False.
                        Dim bAut(2) As Boolean
                        If GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper <> "" Then
                            bAut(0) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper
                        End If
                        If GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper <> "" Then
                            bAut(1) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper
                        End If
                        If GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper <> "" Then
                            bAut(2) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper
                        End If
                        ' A below-minimum price from a user whose level matches none of the three
                        ' settings is rejected and the authorization dialog is shown. When
                        ' bAuthorized is already True, the row passes and the flag is reset, so
                        ' one authorization covers exactly one commit.
                        If bAut(0) = False And bAut(1) = False And bAut(2) = False Then
                            If bAuthorized = False Then
                                frmAuthorized.lblInfo.Text = "Harga lebih kecil dari harga minimum. Masukkan password dengan level " & GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper & " untuk melanjutkan."
                                frmAuthorized.ShowDialog()
                                e.Valid = False
                                Exit Sub
                            Else
                                bAuthorized = False
                            End If
                        End If
                    End If
                    ' Stock is checked only for items whose TRACKING is "2". For a new row the
                    ' full quantity is taken from the stock: stock 5 and quantity 7 gives -2,
                    ' which is rejected. Stock 5, quantity 3 and MIN_STOCK 2 leaves 2, which is at
                    ' or below 2, so the row is accepted with a warning.
                    If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then
                        If view.GetRowCellValue(e.RowHandle, "TRACKING").ToString = "2" Then 'Barang Gudang
                            Dim g_dStock As Double = GetStock(view.GetRowCellValue(e.RowHandle, "KLP").ToString, view.GetRowCellValue(e.RowHandle, "KODE").ToString, view.GetRowCellValue(e.RowHandle, "GD").ToString)
                            Dim iQty As Double = CType(view.GetRowCellValue(e.RowHandle, "QTY"), Double)
                            If g_dStock - iQty < 0 Then
                                e.Valid = False
                                MsgBox("Persedian tidak mencukupi." & vbNewLine & "Sisa persediaan " & g_dStock & " " & GetFieldValue("MBARANG", "KLP='" & SqlStr(view.GetRowCellValue(e.RowHandle, "KLP").ToString) & "' AND KODE='" & SqlStr(view.GetRowCellValue(e.RowHandle, "KODE").ToString) & "'", "SATUAN", "") & " untuk Gudang " & view.GetRowCellValue(e.RowHandle, "GD").ToString & ".", MsgBoxStyle.Information, "Message")
                                GridView1.FocusedColumn = GridView1.Columns("QTY")
                            Else
                                Dim dMinStock As Double = CType(GetFieldValue("MBARANG", "KLP='" & SqlStr(view.GetRowCellValue(e.RowHandle, "KLP").ToString) & "' AND KODE='" & SqlStr(view.GetRowCellValue(e.RowHandle, "KODE").ToString) & "'", "MIN_STOCK", ""), Double)
                                If dMinStock > 0 Then
                                    If g_dStock - iQty <= dMinStock Then
                                        MsgBox("Persedian Stok barang sudah melewati batas minumum stok, silahkan order barang kembali.", MsgBoxStyle.Information, "Message")
                                    End If
                                End If
                            End If
                        End If
                    Else
                        ' For an existing row only the added quantity is checked. That quantity is
                        ' the grid QTY minus the QTY stored for the same invoice, KLP and KODE.
                        ' For example, stored 4, new 6 and stock 1 gives 1 - 2 = -1, which is
                        ' rejected.
                        If view.GetRowCellValue(e.RowHandle, "TRACKING").ToString = "2" Then 'Barang Gudang
                            Dim g_dStock As Double = GetStock(view.GetRowCellValue(e.RowHandle, "KLP").ToString, view.GetRowCellValue(e.RowHandle, "KODE").ToString, view.GetRowCellValue(e.RowHandle, "GD").ToString)
                            Dim a_dQty As Double = 0
                            a_dQty = CType(GetFieldValue("TJUALB", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "' AND KLP='" & SqlStr(view.GetRowCellValue(e.RowHandle, "KLP").ToString) & "' AND KODE='" & SqlStr(view.GetRowCellValue(e.RowHandle, "KODE").ToString) & "'", "QTY", ""), Double)
                            Dim iQty As Double = CType(view.GetRowCellValue(e.RowHandle, "QTY"), Double) - a_dQty
                            If g_dStock - iQty < 0 Then
                                e.Valid = False
                                MsgBox("Persedian tidak mencukupi." & vbNewLine & "Sisa persediaan " & g_dStock & " " & GetFieldValue("MBARANG", "KLP='" & SqlStr(view.GetRowCellValue(e.RowHandle, "KLP").ToString) & "' AND KODE='" & SqlStr(view.GetRowCellValue(e.RowHandle, "KODE").ToString) & "'", "SATUAN", "") & " untuk Gudang " & view.GetRowCellValue(e.RowHandle, "GD").ToString & ".", MsgBoxStyle.Information, "Message")
                                GridView1.FocusedColumn = GridView1.Columns("QTY")
                            Else

                            End If
                        Else

                        End If
                    End If
                End If
            End If
        Else
            ' A row entered before the header was saved is refused and its edits are discarded
            ' with CancelUpdateCurrentRow.
            MsgBox("Bila menggunakan mouse, klik simpan dahulu untuk menyimpan header sebelum input barang", MsgBoxStyle.Exclamation, "Perhatian")
            e.Valid = False
            GridView1.CancelUpdateCurrentRow()
        End If
    End Sub

    ''' <summary>
    ''' All cell values are read into locals before SaveGridData, because SaveGridData reloads the
    ''' grid through RefreshGrid and the focused row may change afterwards.
    ''' </summary>
    Private Sub GridView1_RowUpdated(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView1.RowUpdated
        Dim bNew As Boolean = GridView1.IsNewItemRow(e.RowHandle)
        Dim a_sKlp As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
        Dim a_sKode As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
        Dim a_sGd As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
        Dim a_dQty As Double = CType(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"), Double)
        Dim sTrack As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
        Dim dTotal As Double = CType(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TOTAL"), Double)
        Dim sNama As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
        Dim sRec As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
        snHarga = CType(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA"), Double)
        snNota = txtFaktur.Text
        snKLP = a_sKlp
        snKode = a_sKode
        snGD = a_sGd
        Dim dHargaNet As Double = snHarga - (snHarga * (CType(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "DISC"), Double) / 100))
        Dim dUPD_Qty As Double = 0
        ' For an existing row, the quantity stored before this save is read by RECNUM. It is used
        ' below to reverse the earlier stock movement.
        If bNew = False Then dUPD_Qty = CType(GetFieldValue("TJUALB", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "' AND RECNUM='" & SqlStr(sRec) & "'", "QTY", ""), Double)
        If SaveGridData() Then
            ' The item's JUAL in MBARANG is set to this row's price. InvariantCulture keeps the
            ' decimal separator a dot whatever the machine's locale.
            ExecuteSQL("UPDATE MBARANG SET JUAL=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) &
                      " WHERE KLP='" & SqlStr(snKLP) & "' AND KODE='" & SqlStr(snKode) & "'")
            ' sRec is replaced with the RECNUM read from row handle RowCount - 2 of the reloaded
            ' grid. Both the INPOS update and the serial-number dialog use this value.
            sRec = GridView1.GetRowCellValue(GridView1.RowCount - 2, "RECNUM").ToString
            If bNew = True Then
                ExecuteSQL("UPDATE TJUALB SET INPOS='" & SqlStr(GetINPOS(a_sKlp & "." & a_sKode).ToString) & "' WHERE RECNUM='" & SqlStr(sRec) & "'")
            End If
            lblInfo.Text = ""
            HitungTotal()
            With GridView1
                ' TRACKING "1" items open serial-number entry only when the row was just added.
                ' Edits to an existing row do not reopen it.
                If sTrack = "1" Then 'IMEI
                    If bNew = True Then
                        bCtrl_F4 = False 'SN
                        frmNewSN.Refresh()
                        frmNewSN.sRecnuMBARANG = sRec
                        frmNewSN.Text = "Serial Number - Penjualan Kanvaser"
                        frmNewSN.sn_Form = frmNewSN.sForm.TJUALC
                        frmNewSN.lblNamaBarang.Text = sNama
                        frmNewSN.ShowDialog()
                        frmNewSN = Nothing
                    End If
                ElseIf sTrack = "2" Then 'Barang
                    ' A new row records the whole quantity as KELUAR. An edited row first returns
                    ' the old quantity as MASUK and then takes out the new one. For example, old 4
                    ' and new 6 gives +4 then -6, a net of -2. sp_HitungStock then recalculates
                    ' stock for the store sToko.
                    If bNew = True Then
                        SetItemQty(a_sKlp, a_sKode, a_dQty, ModuleProject.eType.KELUAR, a_sGd)
                    Else
                        SetItemQty(a_sKlp, a_sKode, dUPD_Qty, ModuleProject.eType.MASUK, a_sGd)
                        SetItemQty(a_sKlp, a_sKode, a_dQty, ModuleProject.eType.KELUAR, a_sGd)
                    End If
                    ExecuteSQL("CALL sp_HitungStock('" & SqlStr(sToko) & "','" & SqlStr(a_sKlp) & "','" & SqlStr(a_sKode) & "')")
                    UpdateBatasKreditPelanggan(txtPelanggan.Text)
                Else
                    UpdateBatasKreditPelanggan(txtPelanggan.Text)
                End If
            End With
            ' bEdit is set before SimpanData so that the header is saved as an edit of the
            ' existing invoice.
            bEdit = True
            SimpanData()
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the current row was committed and the adapter update finished. If
    ''' UpdateCurrentRow fails, or anything throws, the function keeps its default False, and the
    ''' caller then skips all follow-up work.
    ''' </summary>
    Private Function SaveGridData() As Boolean
        Try
            Dim g = CType(grdGrid.FocusedView, DevExpress.XtraGrid.Views.Base.ColumnView)
            g.CloseEditor()
            If g.UpdateCurrentRow Then
                Dim update As MySqlCommandBuilder = New MySqlCommandBuilder(daTrading)
                ' With OverwriteChanges the generated UPDATE matches rows by key only. Values
                ' changed by someone else since loading are overwritten rather than causing a
                ' concurrency error.
                update.ConflictOption = ConflictOption.OverwriteChanges
                daTrading.UpdateCommand = update.GetUpdateCommand()
                daTrading.Update(dtTrading)
                SaveGridData = True
            End If
            ' The grid is reloaded for this invoice even when the row was not committed. This step
            ' is skipped only if an earlier statement threw.
            RefreshGrid(txtFaktur.Text, "")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Nothing becomes an empty string. Any other value is escaped with MySqlHelper.EscapeString,
    ''' because the callers place it inside single-quoted literals in SQL text.
    ''' </summary>
    Private Shared Function SqlStr(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(sValue)
    End Function

End Class
