' Handles line entry in the purchase grid, from picking an item to writing the line and updating
' the invoice. An empty NAMA cell opens the item prompt, which fills the new-item row with the
' item's defaults. When the row is committed, ValidateRow checks the header, item, warehouse,
' quantity, price, supplier credit and, for tracked stock, the quantity change. RowUpdated then
' saves the line through SaveGridData and follows up per TRACKING value with serial numbers, price
' or stock work before saving the header. The flags bPromptGrid and bEscGrid are shared with
' ValidateRow, which clears each one when it rejects a row because of it.
Imports BELREVEX
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class frmPembelian
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Recomputes TOTAL for the focused line as price times quantity less the discount amount. For
    ''' example, HARGA 10000, QTY 2 and NILAI_DISC 1000 give 19000.
    ''' </summary>
    Private Sub HitTotalGrid()
        Try
            Dim dHarga, dQty, dDisc, dTot As Double
            ' A DBNull or non-numeric cell makes these conversions throw. The Catch then shows the
            ' message and leaves TOTAL as it was.
            dHarga = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")
            dQty = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY")
            dDisc = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NILAI_DISC")
            dTot = (dHarga * dQty) - dDisc

            If bAdaPoin Then
                Dim dPoin As Double
                Dim skodebrg, sklpbrg As String
                sklpbrg = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
                skodebrg = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString

                ' Points are the item's POIN in MBARANG times the line quantity. For example, 5
                ' points with QTY 3 give 15.
                dPoin = CDbl(GetFieldValue("MBARANG", "KLP='" & Replace(sklpbrg, "'", "''") & "' AND KODE='" & Replace(skodebrg, "'", "''") & "'", "POIN", "")) * CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, "POIN", dPoin)

            End If

            ' TAMBAH PPN DI HARGA BELI
            If GetFieldValue("MSYSTEM", "", "DEFAULT_PPN", "").ToString = "2" Then
                Dim dPPN As Integer
                ' With DEFAULT_PPN "2", PPN_BELI percent of the total is taken off. With PPN_BELI
                ' 10, 19000 becomes 19000 - 1900 = 17100. The share is held in an Integer, so it
                ' is rounded to a whole number first.
                dPPN = CInt(GetFieldValue("MSYSTEM", "", "PPN_BELI", "")) / 100 * dTot
                dTot = dTot - dPPN
            End If

            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, "TOTAL", dTot)

            ' Runs only after TOTAL is written, so both recalculations read the new line total.
            HitungHPP()
            HitungTotal()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Fills the new-item row with the item picked from MBARANG: its name, group, code, unit and
    ''' tracking, the purchase price HBELI, quantity 1, the default purchase warehouse GD1 and the
    ''' item's INPOS. Saved lines are not changed here.
    ''' </summary>
    Private Sub PromptBRG()
        ' Saved lines are left alone, so picking again cannot overwrite an existing item.
        If Not GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        If bAdaToko Then sAdaToko = txtToko.Text
        ' The column order fixes the sValues indexes used below: 0 NAMA, 1 PN, 2 TRACKING, 3
        ' PERSEDIAAN, 4 HBELI, 5 MIN_JUAL, 6 KODE, 7 KLP, 8 SATUAN.
        sSQL = "SELECT * FROM (SELECT A.NAMA,A.PN,A.TRACKING,0 AS PERSEDIAAN,A.HBELI,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN FROM MBARANG A WHERE A.AKTIF=1) TBA "
        ' When the prompt returns False, nothing is written and the row stays empty.
        If Not ShowPromptBarang("Prompt Barang", sSQL, "MBARANG",
                                New String() {"Nama Barang", "P/N", " ", "Persediaan", "Harga Beli", "Min. Jual", "Kode", " ", " "}, False,
                                New String() {"NAMA"}, New Integer() {380, 100, 20, 100, 100, 100, 0, 0, 0},
                                New Boolean() {True, False, True, False, True, True, False, False, False}, False) Then Exit Sub
        ' The prompt has focus while it is open; the row it was opened from takes the pick.
        bPromptGrid = True
        ' Turns the new-item row into a real new row, so the handle must be read again after this.
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then GridView1.AddNewRow()
        Dim iRow As Integer = GridView1.FocusedRowHandle
        GridView1.SetRowCellValue(iRow, "NO_FAKTUR", txtFaktur.Text)
        GridView1.SetRowCellValue(iRow, "NAMA", sValues(0))
        GridView1.SetRowCellValue(iRow, "TRACKING", sValues(2))
        ' Val turns the price text into a number, giving 0 when the text has no leading digits.
        GridView1.SetRowCellValue(iRow, "HARGA", Val(sValues(4)))
        GridView1.SetRowCellValue(iRow, "KODE", sValues(6))
        GridView1.SetRowCellValue(iRow, "KLP", sValues(7))
        GridView1.SetRowCellValue(iRow, "SATUAN", sValues(8))
        GridView1.SetRowCellValue(iRow, "QTY", 1)
        GridView1.SetRowCellValue(iRow, "DISC", 0)
        GridView1.SetRowCellValue(iRow, "NILAI_DISC", 0)
        GridView1.SetRowCellValue(iRow, "TOTAL", 0)
        GridView1.SetRowCellValue(iRow, "POIN", 0)
        GridView1.SetRowCellValue(iRow, "GD", GetFieldValue("MSYSTEM", "", "GD1", "").ToString)
        ' The INPOS key is built as KLP and KODE joined by a dot. KLP "A1" with KODE "0001" gives
        ' "A1.0001".
        GridView1.SetRowCellValue(iRow, "INPOS", GetINPOS(sValues(7) & "." & sValues(6)))
        bPromptGrid = False
    End Sub

    Private Sub GridView1_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GridView1.FocusedColumnChanged
        ' Errors such as a missing cell value are skipped, so leaving a column never raises a
        ' message here.
        On Error Resume Next
        Select Case e.PrevFocusedColumn.FieldName

            Case "NAMA"
                ' Leaving the NAMA column while it is still empty puts focus back on NAMA and
                ' opens the item prompt.
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString = "" Then
                    GridView1.FocusedColumn = GridView1.Columns("NAMA")
                    PromptBRG()
                    ' Set again after the prompt, even when it was cancelled, so the next
                    ' ValidateRow rejects the row once and clears the flag.
                    bPromptGrid = True
                End If

            ' GD and HARGA have no action when the user leaves them.
            Case "GD"

            Case "HARGA"

        End Select
    End Sub

    Private Sub GridView1_InvalidRowException(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles GridView1.InvalidRowException
        ' Suppresses the grid's own error dialog for a rejected row. ValidateRow has already shown
        ' its message, and the row stays in edit.
        e.ExceptionMode = ExceptionMode.NoAction
    End Sub

    Private Sub GridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        ' Keys are only acted on when the grid has rows.
        If GridView1.RowCount > 0 Then
            If e.KeyCode = Keys.Delete Then
                DeleteGrid()
            ElseIf e.KeyCode = Keys.F11 Then
                ' cari nomer imei
                If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub

                ' The focused line's invoice, group, code, warehouse and price are kept in the sn
                ' fields before the serial window opens.
                snNota = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NO_FAKTUR").ToString
                snKLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
                snKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
                snGD = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
                snHarga = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")

                Dim sIDT As String
                sIDT = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
                txtRecnum.Text = sIDT

                ' Only lines with TRACKING "1" open the serial window.
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                    ' This session's temporary rows are cleared by RANDOM_ID first, then the
                    ' line's saved serials are copied in from TBELIC. The copies get HPP_SN 0 and
                    ' an empty GD, and the window edits those copies.
                    ExecuteSQL("DELETE FROM IMEITEMP WHERE RANDOM_ID='" & RANDOM_ID & "'")
                    sSQL = "INSERT INTO IMEITEMP(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,GD,RANDOM_ID) " & vbCrLf
                    sSQL += "SELECT RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,0 AS HPP_SN,'' AS GD,'" & RANDOM_ID & "' AS RANDOM_ID FROM TBELIC WHERE NO_FAKTUR='" & Replace(txtFaktur.Text, "'", "''") & "' AND RECNUM_BARANG='" & Replace(sIDT, "'", "''") & "' ORDER BY RECNUM "
                    ExecuteSQL(sSQL)

                    frmNewSN.Refresh()
                    frmNewSN.sRecnuMBARANG = sIDT
                    frmNewSN.sn_Form = frmNewSN.sForm.TBELIC

                    frmNewSN.txtNamaBarang.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
                    frmNewSN.txtNoFaktur.Text = txtFaktur.Text
                    frmNewSN.ShowDialog()
                    ' Clears the default instance after the dialog closes, so the next access gets
                    ' a new form.
                    frmNewSN = Nothing
                End If
            ElseIf e.KeyCode = Keys.Escape Then
                ' Tells the next ValidateRow to reject the row once. When no editor is open, focus
                ' moves on to the discount box.
                bEscGrid = True
                GridView1.Focus()
                If Not GridView1.IsEditing Then
                    txtDisc.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub GridView1_ValidateRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles GridView1.ValidateRow
        ' A line can only be saved once its header is in TBELIA. Otherwise the row edit is
        ' cancelled.
        If Not bValidFieldValue("TBELIA", "NO_FAKTUR='" & Replace(txtFaktur.Text, "'", "''") & "'") Then
            MsgBox("Bila menggunakan mouse, klik simpan dahulu untuk menyimpan header sebelum input barang", 48, "Perhatian")
            e.Valid = False
            GridView1.CancelUpdateCurrentRow()
            Exit Sub
        End If

        Dim View As ColumnView = CType(sender, ColumnView)
        ' Each flag is consumed by exactly one rejected validation, so the next commit is checked
        ' normally.
        If bEscGrid Then
            bEscGrid = False
            e.Valid = False
            Exit Sub
        End If
        If bPromptGrid Then
            bPromptGrid = False
            e.Valid = False
            Exit Sub
        End If

        ' Checks run in the grid's column order, and the first failing column sets focus and stops
        ' validation.
        For Each oWK As DevExpress.XtraGrid.Columns.GridColumn In GridView1.Columns
            If oWK.FieldName = "NAMA" Then
                If IsDBNull(View.GetRowCellValue(e.RowHandle, "NAMA")) Or View.GetRowCellValue(e.RowHandle, "NAMA").ToString = "" Then
                    e.Valid = False
                    MsgBox("Barang tidak boleh kosong.", 64, "Message")
                    GridView1.FocusedColumn = GridView1.Columns("NAMA")
                    Exit Sub
                End If
            End If
            If oWK.FieldName = "GD" Then
                If IsDBNull(View.GetRowCellValue(e.RowHandle, "GD")) Or View.GetRowCellValue(e.RowHandle, "GD").ToString = "" Then        ' kalo kosong
                    e.Valid = False
                    MsgBox("Gudang tidak boleh kosong.", 64, "Message")
                    GridView1.FocusedColumn = GridView1.Columns("GD")
                    Exit Sub
                End If
                ' ADMINISTRATOR skips every warehouse permission check below, but an empty
                ' warehouse is still refused.
                If sUserName.ToUpper <> "ADMINISTRATOR" Then

                    If Not bMultiCabang Then
                        ' In single-branch mode with MLOGIN_GD "0", the user must have a MLOGIN_GD
                        ' row for this warehouse or for 'SG'. Any other setting only requires the
                        ' code to exist in MGUDANG.
                        If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                            If Not bValidFieldValue("MLOGIN_GD", "GD='" & Replace(View.GetRowCellValue(e.RowHandle, "GD").ToString, "'", "''") & "' AND UID='" & Replace(sUserName, "'", "''") & "'") Then
                                If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & Replace(sUserName, "'", "''") & "'") Then
                                    e.Valid = False
                                    MsgBox("Gudang tidak terdaftar di Master User untuk user '" & sUserName & "'.", 64, "Pesan")
                                    GridView1.FocusedColumn = GridView1.Columns("GD")
                                    Exit Sub
                                End If
                            End If
                        Else
                            If Not bValidFieldValue("MGUDANG", "KODE='" & Replace(View.GetRowCellValue(e.RowHandle, "GD").ToString, "'", "''") & "'") Then
                                e.Valid = False
                                MsgBox("Salah pengisian di kolom gudang.", 64, "Pesan")
                                GridView1.FocusedColumn = GridView1.Columns("GD")
                                Exit Sub
                            End If
                        End If
                    Else
                        ' In multi-branch mode the code must exist in MGUDANG. When bAdaToko is
                        ' False, it must also belong to branch sToko.
                        If Not bValidFieldValue("MGUDANG", "KODE='" & Replace(View.GetRowCellValue(e.RowHandle, "GD").ToString, "'", "''") & "' " & IIf(bAdaToko, "", "AND CABANG='" & Replace(sToko, "'", "''") & "'") & "") Then
                            e.Valid = False
                            MsgBox("Salah pengisian di kolom gudang.", 64, "Pesan")
                            GridView1.FocusedColumn = GridView1.Columns("GD")
                            Exit Sub
                        End If
                    End If
                End If
            End If
            If oWK.FieldName = "QTY" Then
                ' An empty quantity or one below 1 is replaced by 1. For example, "0" becomes 1.
                If IsDBNull(View.GetRowCellValue(e.RowHandle, "QTY")) OrElse View.GetRowCellValue(e.RowHandle, "QTY").ToString = "" OrElse View.GetRowCellValue(e.RowHandle, "QTY").ToString < 1 Then View.SetRowCellValue(e.RowHandle, "QTY", 1)
            End If
            If oWK.FieldName = "HARGA" Then
                ' Any price below 1, negative or fractional, is replaced by 0.
                If IsDBNull(View.GetRowCellValue(e.RowHandle, "HARGA")) OrElse View.GetRowCellValue(e.RowHandle, "HARGA").ToString = "" OrElse View.GetRowCellValue(e.RowHandle, "HARGA").ToString < 1 Then View.SetRowCellValue(e.RowHandle, "HARGA", 0)
            End If
        Next

        ' Runs before the credit check, which reads the TOTAL written here.
        HitTotalGrid()

        'cek kredit supplier
        Dim dSisaQty As Double = 0
        Dim dSisaQtydiTBeli As Double
        Dim dQty As Double
        Dim dHistoryQty As Double
        Dim dSisaNota As Double

        ' A new line counts its whole total against the supplier. A saved line counts only its
        ' change from the TOTAL stored in TBELIB, so stored 50000 and new 65000 give 15000.
        If GridView1.IsNewItemRow(e.RowHandle) Then
            dSisaNota = View.GetRowCellValue(e.RowHandle, "TOTAL")
        Else
            dSisaNota = CDbl(View.GetRowCellValue(e.RowHandle, "TOTAL")) - CDbl(GetFieldValue("TBELIB", "NO_FAKTUR='" & Replace(txtFaktur.Text, "'", "''") & "' AND KLP='" & Replace(View.GetRowCellValue(e.RowHandle, "KLP").ToString, "'", "''") & "' AND KODE='" & Replace(View.GetRowCellValue(e.RowHandle, "KODE").ToString, "'", "''") & "'", "TOTAL", ""))
        End If


        ' When this returns True, the row is rejected and the stock check never runs.
        If BatasKreditSupplier(txtSupp.Text, dSisaNota) Then
            e.Valid = False
            Exit Sub
        End If

        ' cek stock 
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub

        ' The stock check applies only to saved lines with TRACKING "2" and to users who are
        ' neither ADMINISTRATOR nor at ADMIN level.
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            If iLevelUser.ToUpper <> "ADMIN" Then

                If View.GetRowCellValue(e.RowHandle, "TRACKING").ToString = "2" Then

                    dSisaQty = GetStock(View.GetRowCellValue(e.RowHandle, "KLP").ToString, View.GetRowCellValue(e.RowHandle, "KODE").ToString, View.GetRowCellValue(e.RowHandle, "GD").ToString)
                    dSisaQtydiTBeli = GetFieldValue("TBELIB", "RECNUM='" & Replace(View.GetRowCellValue(e.RowHandle, "RECNUM").ToString, "'", "''") & "'", "QTY", "")

                    'Qty barang saat ini
                    dQty = View.GetRowCellValue(e.RowHandle, "QTY")
                    'histroy Qty=Qty saat ini+Sisanya
                    dHistoryQty = dQty + (dSisaQty - dSisaQtydiTBeli)

                    ' An unchanged quantity skips the check, even when the stock is already
                    ' negative.
                    If dSisaQtydiTBeli <> CDbl(View.GetRowCellValue(e.RowHandle, "QTY")) Then   ' Kalo qty berubah
                        If dHistoryQty < 0 Then
                            e.Valid = False
                            MsgBox("Tidak bisa rubah. Karena akan menyebabkan Qty minus.", 64, "Message")
                            Me.GridView1.FocusedColumn = Me.GridView1.Columns("QTY")
                            Exit Sub
                        End If
                    End If
                End If

            End If
        End If


    End Sub
    ''' <summary>
    ''' Runs after the grid commits a line: the line is written to TBELIB, then a new serial-tracked
    ''' line opens the serial window, an edited one passes its price to its serials in STATUS_SN, a
    ''' counted line recounts its stock, and the header is saved again with the new totals.
    ''' </summary>
    Private Sub GridView1_RowUpdated(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView1.RowUpdated
        Dim bNewRecord As Boolean = GridView1.IsNewItemRow(e.RowHandle)
        ' Values are read from the focused row before SaveGridData reloads the grid, because the
        ' reload changes the rows.
        Dim sKLP As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
        Dim sKode As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
        Dim sGudang As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
        Dim sTracking As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
        Dim sNamaBarang As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
        Dim sRecnumBarang As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
        ' Read before the save: whether the warehouse held none of the item yet.
        Dim sStockKosong As String = IIf(GetStock(sKLP, sKode, sGudang) <= 0, "Y", "")
        snHarga = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")
        snNota = txtFaktur.Text
        snKLP = sKLP
        snKode = sKode
        snGD = sGudang

        ' A line that could not be written stops here, so no serial, stock or header work runs for
        ' it.
        If SaveGridData() = False Then Exit Sub
        ' A new line lands last, above the new-item row.
        If bNewRecord Then sRecnumBarang = GridView1.GetRowCellValue(GridView1.RowCount - 2, "RECNUM").ToString
        txtRecnum.Text = sRecnumBarang

        If sTracking = "1" Then
            If bNewRecord Then
                ' If the new RECNUM is not in TBELIB, the grid is reloaded and no serial window
                ' opens.
                If Not bValidFieldValue("TBELIB", "RECNUM='" & SqlText(sRecnumBarang) & "'") Then
                    RefreshGrid(txtFaktur.Text, "")
                    Exit Sub
                End If
                ' A new line starts the serial window with no temporary rows, while F11 copies
                ' existing serials in first.
                ExecuteSQL("DELETE FROM IMEITEMP WHERE RANDOM_ID='" & RANDOM_ID & "'")
                frmNewSN.Refresh()
                frmNewSN.sRecnuMBARANG = sRecnumBarang
                frmNewSN.Text = "Serial Number - Pembelian"
                frmNewSN.sn_Form = frmNewSN.sForm.TBELIC
                frmNewSN.txtNamaBarang.Text = sNamaBarang
                frmNewSN.txtNoFaktur.Text = txtFaktur.Text
                frmNewSN.ShowDialog()
                frmNewSN = Nothing
            Else
                ' For an edited serial line, each STATUS_SN row matching one of its TBELIC serials
                ' by SN and INPOS takes the line's current price.
                ExecuteSQLParam("UPDATE STATUS_SN INNER JOIN TBELIC T1 ON STATUS_SN.SN=T1.SN AND STATUS_SN.INPOS=T1.INPOS SET STATUS_SN.HARGA=@p0 WHERE T1.NO_FAKTUR=@p1 AND T1.RECNUM_BARANG=@p2",
                                snHarga, txtFaktur.Text, sRecnumBarang)
            End If
        ElseIf sTracking = "2" Or sTracking = "4" Then
            ' An edited line with TRACKING "2" or "4" passes its stored INPOS to ProsesHPPedit.
            ' Every such line then has its stock recounted for branch sToko.
            If Not bNewRecord Then ProsesHPPedit(GetFieldValue("TBELIB", "RECNUM='" & SqlText(sRecnumBarang) & "'", "INPOS", "").ToString, sKLP, sKode)
            ExecuteSQLParam("CALL sp_HitungStock(@p0,@p1,@p2)", sToko, sKLP, sKode)
            ' A new line records whether its warehouse held no stock before this purchase, using
            ' the value read before the save.
            If bNewRecord Then ExecuteSQLParam("UPDATE TBELIB SET STOCK_KOSONG=@p0 WHERE RECNUM=@p1", sStockKosong, sRecnumBarang)
        End If

        bEdit = True
        ' Totals are recalculated before SimpanData saves the header, so the header carries the
        ' new amounts. The supplier credit is updated last.
        HitungTotal()
        SimpanData()
        UpdateBatasKreditSupplier(txtSupp.Text)
    End Sub

    ''' <summary>Writes the focused line back through the grid's adapter; the grid is reloaded either way.</summary>
    Private Function SaveGridData() As Boolean
        Try
            Dim view As DevExpress.XtraGrid.Views.Base.ColumnView = grdGrid.FocusedView
            ' Closes the open editor so its value reaches the row before the row is posted.
            view.CloseEditor()
            If view.UpdateCurrentRow() Then
                ' Builds the UPDATE from the adapter's SELECT. OverwriteChanges matches rows by
                ' primary key only, so the last writer wins.
                Dim cb As New MySql.Data.MySqlClient.MySqlCommandBuilder(daTrading)
                cb.ConflictOption = ConflictOption.OverwriteChanges
                daTrading.UpdateCommand = cb.GetUpdateCommand
                daTrading.Update(dtTrading)
                ' True only when the row was posted and written. Any other path returns the
                ' default False.
                SaveGridData = True
            End If
            ' Reloads the grid whether or not the row was posted. An exception during the write
            ' skips this reload.
            RefreshGrid(txtFaktur.Text, "")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
End Class
