' Handles the item lines of a trade-in form across two grids. PromptBRG fills GridView1's new row
' from an item picker. The GridView2 handlers send focus changes, Delete, F11 and Escape to a
' picker, to DeleteGrid2 or to the serial-number form. DeleteGrid2 removes a saved outgoing line
' and then recomputes totals, stock and supplier credit, and HitTotalGrid2 recomputes one line's
' discount and total. The routines share the form-level sSQL, the picker's sValues array and the
' bPromptGrid flag, which is set while cells are written in code.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns

Partial Public Class frmTukarTambah
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Works only when the focused row is the grid's new-item row, so picking an item always fills
    ''' a fresh line and never overwrites a saved one.
    ''' </summary>
    Private Sub PromptBRG()
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
            If bAdaToko = True Then sAdaToko = txtToko.Text
            ' Sums stock per active item. With multi-store on and a store other than "00", the
            ' join keeps only that store's stock and the store code is added as a column; "00"
            ' sums every store. Example: 3 units in store 01 and 5 in 02 gives PERSEDIAAN 3 for
            ' "01" and 8 for "00".
            sSQL = "SELECT * FROM (SELECT A.NAMA,A.PN,A.TRACKING,SUM(IFNULL(B.STOCK,0)) AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN " & _
                    IIf(bMultiToko = True, IIf(txtToko.Text = "00", "", ",'" & SqlText(txtToko.Text) & "' AS TOKO"), "") & " FROM MBARANG A LEFT JOIN MGUDANGDETIL B ON A.KLP=B.KLP AND A.KODE=B.KODE " & _
                    IIf(bMultiToko = True, IIf(txtToko.Text = "00", "", "AND '" & SqlText(txtToko.Text) & "'=B.TOKO"), "") & " WHERE IFNULL(A.AKTIF,0)=1 GROUP BY A.NAMA,A.PN,A.TRACKING,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,B.KLP,A.SATUAN" & _
                    IIf(bMultiToko = True, IIf(txtToko.Text = "00", "", ",B.TOKO"), "") & ") TBA "

            ' Captions and widths follow the query's column order, so sValues(0) is NAMA, (2)
            ' TRACKING, (6) KODE, (7) KLP and (8) SATUAN. The store column's visibility follows
            ' bAdaToko.
            If ShowPromptBarang("Prompt Barang", sSQL, "MBARANG", _
                               New String() {"Nama Barang", "P/N", " ", "Stock", "Std. Jual", "Min. Jual", "Kode", " ", " ", "Toko"}, _
                             False, New String() {"NAMA"}, _
                             New Integer() {350, 100, 20, 60, 90, 90, 0, 0, 0, 60}, New Boolean() {True, False, True, True, True, True, False, False, False, IIf(bAdaToko = True, True, False)}, False) = True Then

                ' Items with tracking "4" are rejected before any cell is written, so the row
                ' stays empty.
                If sValues(2) = "4" Then MsgBox("Invalid Tracking 4", vbInformation) : Exit Sub

                bPromptGrid = True
                ' The else branch runs only if the focused row is no longer the new-item row once
                ' the picker closes; it writes the same values into whatever row has focus.
                If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                    bPromptGrid = True
                    GridView1.AddNewRow()
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NAMA"), sValues(0))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TRACKING"), sValues(2))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("KODE"), sValues(6))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("KLP"), sValues(7))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SATUAN"), sValues(8))
                    ' The price comes from the item's HBELI field in MBARANG, not from the
                    ' picker's selling-price columns.
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("HARGA"), GetFieldValue("MBARANG", "KLP='" & SqlText(sValues(7)) & "' AND KODE='" & SqlText(sValues(6)) & "'", "HBELI", ""))
                    ' Discount and total start at 0 and quantity at 1; TOTAL is not recalculated
                    ' here, so it stays 0 until another routine recomputes it.
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("DISC"), "0")
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NILAI_DISC"), "0")
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TOTAL"), "0")
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("QTY"), "1")
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NO_FAKTUR"), txtFaktur.Text)
                    ' Uses the logged-in user's GD from MLOGIN when it is non-empty, otherwise the
                    ' GD1 default from MSYSTEM.
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("GD"), IIf(GetFieldValue("MLOGIN", "UID='" & SqlText(sUserName) & "'", "GD", "").ToString <> "", GetFieldValue("MLOGIN", "UID='" & SqlText(sUserName) & "'", "GD", "").ToString, GetFieldValue("MSYSTEM", "", "GD1", "").ToString))
                    bPromptGrid = True
                    ' Commits the new row so the written values become a real line.
                    GridView1.UpdateCurrentRow()
                Else
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NAMA"), sValues(0))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TRACKING"), sValues(2))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("KODE"), sValues(6))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("KLP"), sValues(7))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SATUAN"), sValues(8))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("HARGA"), GetFieldValue("MBARANG", "KLP='" & SqlText(sValues(7)) & "' AND KODE='" & SqlText(sValues(6)) & "'", "HBELI", ""))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("DISC"), "0")
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NILAI_DISC"), "0")
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TOTAL"), "0")
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("QTY"), "1")
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NO_FAKTUR"), txtFaktur.Text)
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("GD"), IIf(GetFieldValue("MLOGIN", "UID='" & SqlText(sUserName) & "'", "GD", "").ToString <> "", GetFieldValue("MLOGIN", "UID='" & SqlText(sUserName) & "'", "GD", "").ToString, GetFieldValue("MSYSTEM", "", "GD1", "").ToString))

                End If
                ' Focus goes back to NAMA and the flag is cleared only after all writes finish.
                GridView1.FocusedColumn = GridView1.Columns("NAMA")
                bPromptGrid = False
            End If
        End If

    End Sub


    ''' <summary>
    ''' Deletes the focused saved line of GridView2, both from the database and from the grid.
    ''' </summary>
    Private Sub DeleteGrid2()
        ' A disabled save button means the document cannot be edited, so deletion is blocked too.
        If cmdSimpan.Enabled = False Then Exit Sub
        ' The new-item row counts toward RowCount, so one row or fewer means no saved lines exist.
        If GridView2.RowCount <= 1 Then Exit Sub
        If GridView2.IsNewItemRow(GridView2.FocusedRowHandle) Then
            Exit Sub
        End If

        If (MsgBox("Apakah anda yakin ingin menghapus barang ini?", vbQuestion + vbYesNo, "Perhatian") = vbYes) Then
            Dim sKLP As String
            Dim sKODE As String
            Dim sGD As String
            Dim dQTY As Double
            Dim sTRACKING As String
            Dim dHARGA As Double
            Dim dTOTAL As Double
            Dim sRecnum As String




            ' Serial-tracked lines (tracking "1") cannot be deleted while serial rows in
            ' TTUKARTAMBAHC still reference their RECNUM.
            If GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "TRACKING").ToString = "1" Then

                Dim ds As New DataSet
                ds = GetDataSet("TTUKARTAMBAHC", "SELECT C.* FROM TTUKARTAMBAHB B INNER JOIN TTUKARTAMBAHC C ON B.RECNUM=C.RECNUM_BARANG WHERE B.RECNUM='" & SqlText(GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "RECNUM").ToString) & "'")
                If ds.Tables("TTUKARTAMBAHC").Rows.Count > 0 Then
                    MsgBox("Hapus S/N terlebih dahulu.", vbInformation, "Pesan")
                    Exit Sub
                End If
            End If

            ' Values are read before the delete because RefreshGrid reloads the grid and the
            ' focused row would then point elsewhere.
            sKLP = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "KLP").ToString
            sKODE = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "KODE").ToString
            sGD = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "GD").ToString
            dQTY = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "QTY")
            sTRACKING = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "TRACKING").ToString
            dHARGA = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "HARGA")
            dTOTAL = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "TOTAL")
            sRecnum = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "RECNUM").ToString

            sSQL = "DELETE FROM TTUKARTAMBAHB WHERE RECNUM='" & SqlText(sRecnum) & "'"
            ExecuteSQL(sSQL)
            ' Reloads the lines for the current invoice and recomputes the document totals from
            ' the remaining rows.
            RefreshGrid(txtFaktur.Text, "")
            HitungTotal()

            ' For tracking "2" items, cost is reprocessed with the deleted quantity and stock is
            ' recomputed for that item in store sToko.
            If sTRACKING = "2" Then
                ProsesHPP_T2Edit(dQTY, sKLP, sKODE)
                ExecuteSQL("CALL sp_HitungStock('" & SqlText(sToko) & "','" & SqlText(sKLP) & "','" & SqlText(sKODE) & "')")
            End If
            ' Runs for every deletion, whatever the tracking type.
            UpdateBatasKreditSupplier(txtSupp.Text)
        End If
    End Sub

    ''' <summary>
    ''' Example: HARGA 100000, QTY 2 and DISC 10 give a gross of 200000, NILAI_DISC 20000 and TOTAL
    ''' 180000. A conversion failure shows its message and leaves the cells unchanged.
    ''' </summary>
    Private Sub HitTotalGrid2()
        Try
            Dim dHarga, dQty, dPPN, nDisc, nNilaiDisc, nTotalDisc, nTotalPPn, nTotalAfterPPn, nTotalBF, nTotalNota As Double

            dHarga = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "HARGA")
            dQty = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "QTY")
            nDisc = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "DISC")

            nTotalBF = dHarga * dQty

            nNilaiDisc = (nDisc / 100) * nTotalBF
            nTotalDisc = nTotalBF - nNilaiDisc

            GridView2.SetRowCellValue(GridView2.FocusedRowHandle, "NILAI_DISC", nNilaiDisc)
            GridView2.SetRowCellValue(GridView2.FocusedRowHandle, "TOTAL", nTotalDisc)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub GridView2_FocusedColumnChanged(sender As Object, e As FocusedColumnChangedEventArgs) Handles GridView2.FocusedColumnChanged
        ' Any runtime error inside this handler is skipped, so a failed prompt never stops
        ' navigation.
        On Error Resume Next

        ' Leaving NAMA empty pulls focus back to NAMA and opens the item picker; the GD and HARGA
        ' cases do nothing.
        Select Case e.PrevFocusedColumn.FieldName
            Case "NAMA"
                If GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "NAMA").ToString = "" Then
                    GridView2.FocusedColumn = GridView2.Columns("NAMA")
                    PromptBRG2()
                    bPromptGrid = True
                End If
            Case "GD"

            Case "HARGA"

        End Select
    End Sub

    Private Sub GridView2_InvalidRowException(sender As Object, e As InvalidRowExceptionEventArgs) Handles GridView2.InvalidRowException
        ' Suppresses the grid's own error dialog for an invalid row; the row stays focused until
        ' it is corrected.
        e.ExceptionMode = ExceptionMode.NoAction
    End Sub

    Private Sub GridView2_KeyDown(sender As Object, e As KeyEventArgs) Handles GridView2.KeyDown
        ' No keys are handled while the grid is completely empty.
        If GridView2.RowCount > 0 Then
            If e.KeyCode = Keys.Delete Then
                DeleteGrid2()

            ElseIf (e.KeyCode = 122) Then ' F11




                ' F11 applies only to saved lines; the new-item row has no RECNUM to attach
                ' serials to.
                If GridView2.IsNewItemRow(GridView2.FocusedRowHandle) Then Exit Sub

                ' Copied into form-level fields so other code can read the line's invoice, item,
                ' warehouse and price.
                snNota = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "NO_FAKTUR").ToString
                snKLP = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "KLP").ToString
                snKode = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "KODE").ToString
                snGD = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "GD").ToString
                snHarga = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "HARGA")

                Dim sRecnum As String = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "RECNUM").ToString

                ' Only serial-tracked lines open the serial form. It is set to outgoing mode and
                ' keyed by the line's RECNUM.
                If GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "TRACKING").ToString = "1" Then
                    frmNewSN.Refresh()
                    frmNewSN.sRecnuMBARANG = sRecnum
                    frmNewSN.Text = "Serial Number - Tukar Tambah [K]"
                    frmNewSN.sn_Form = frmNewSN.sForm.TTUKARTAMBAHC
                    frmNewSN.eTukarTambah = frmNewSN.enumTukarTambah.Keluar
                    frmNewSN.lblNamaBarang.Text = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "NAMA").ToString
                    frmNewSN.ShowDialog()
                    ' The instance is dropped after the modal form closes, so the next F11 works
                    ' on a fresh one.
                    frmNewSN = Nothing
                End If

            ElseIf (e.KeyCode = Keys.Escape) Then
                ' Marks that Escape was pressed in the grid and returns focus to it.
                bEscGrid = True
                GridView2.Focus()
                If GridView2.IsEditing = False Then
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Escapes a value for embedding inside single quotes: Nothing becomes "", backslashes are
    ''' doubled, then quotes are doubled. Example: a\b'c becomes a\\b''c.
    ''' </summary>
    Private Shared Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function
End Class
