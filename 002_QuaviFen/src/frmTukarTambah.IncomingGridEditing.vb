' Handles editing of the grid of incoming items on frmTukarTambah. ValidateRow checks and fills in
' each row, and RowUpdated then writes it to the database through SaveGridData. ValidateRow
' requires the invoice header to exist in TTUKARTAMBAHA. It rejects a row that exceeds the
' supplier credit limit, or one that would push a quantity-tracked item's stock below zero.
' RowUpdated saves through the daTrading adapter, stamps INPOS on new rows, then branches on
' TRACKING: "1" opens the serial-number dialog or reprices stored serials, and "2" recalculates
' stock. A successful save ends by setting bEdit and calling SimpanData.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports MySql.Data.MySqlClient

Partial Public Class frmTukarTambah
    Inherits DevExpress.XtraEditors.XtraForm


    Private Sub GridView1_ValidateRow(ByVal sender As Object, ByVal e As ValidateRowEventArgs) Handles GridView1.ValidateRow
        Dim view As ColumnView
        view = sender

        ' The header row in TTUKARTAMBAHA must already exist before any detail row is accepted;
        ' otherwise the pending edit is cancelled so no detail is saved without its invoice.
        If Not BELREVEX.cELLULAR.bValidFieldValue("TTUKARTAMBAHA", "NO_FAKTUR='" + MySqlHelper.EscapeString(txtFaktur.Text) + "'") Then
            MsgBox("Bila menggunakan mouse, klik simpan dahulu untuk menyimpan header sebelum input barang", MsgBoxStyle.Exclamation, "Perhatian")
            e.Valid = False
            GridView1.CancelUpdateCurrentRow()
            Exit Sub
        End If

        ' bEscGrid and bPromptGrid are one-shot flags: each rejects exactly one validation pass
        ' and clears itself, so the next attempt is validated normally.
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

        Dim column As GridColumn
        ' Blank NAMA or GD stops validation at the first one found and moves focus to it, while
        ' QTY, HARGA and TIPE_BARANG are silently given defaults and never block the row.
        For Each column In GridView1.Columns
            If column.FieldName = "NAMA" Then
                If IsDBNull(view.GetRowCellValue(e.RowHandle, "NAMA")) Or view.GetRowCellValue(e.RowHandle, "NAMA").ToString = "" Then
                    e.Valid = False
                    MsgBox("Barang tidak boleh kosong.", MsgBoxStyle.Information, "Message")
                    GridView1.FocusedColumn = GridView1.Columns("NAMA")
                    Exit Sub
                End If
            End If

            If column.FieldName = "GD" Then
                If IsDBNull(view.GetRowCellValue(e.RowHandle, "GD")) Or view.GetRowCellValue(e.RowHandle, "GD").ToString = "" Then
                    e.Valid = False
                    MsgBox("Gudang tidak boleh kosong.", MsgBoxStyle.Information, "Message")
                    GridView1.FocusedColumn = GridView1.Columns("GD")
                    Exit Sub
                End If
            End If

            If column.FieldName = "QTY" Then
                ' A missing quantity or one below 1 becomes 1, so both 0 and 0.5 are replaced by
                ' 1.
                If IsDBNull(view.GetRowCellValue(e.RowHandle, "QTY")) OrElse view.GetRowCellValue(e.RowHandle, "QTY").ToString < 1 Then
                    view.SetRowCellValue(e.RowHandle, "QTY", 1)
                End If
            End If


            If column.FieldName = "HARGA" Then
                ' A price below 1 is stored as 0, so a value such as 0.5 becomes 0 rather than
                ' being rounded up.
                If IsDBNull(view.GetRowCellValue(e.RowHandle, "HARGA")) OrElse view.GetRowCellValue(e.RowHandle, "HARGA").ToString < 1 Then
                    view.SetRowCellValue(e.RowHandle, "HARGA", 0)
                End If
            End If


            If column.FieldName = "TIPE_BARANG" Then
                If IsDBNull(view.GetRowCellValue(e.RowHandle, "TIPE_BARANG")) Then
                    view.SetRowCellValue(e.RowHandle, "TIPE_BARANG", "M")
                End If
            End If

        Next
        HitTotalGrid()

        'batas kredit berdasarkan harga
        Dim dnilaiBatasSUP As Double
        dnilaiBatasSUP = 0
        ' A new row charges its whole TOTAL against the supplier limit, but an edited row charges
        ' only the change from the stored TOTAL; for example, stored 100 edited to 150 checks 50,
        ' and lowering the total checks a negative amount.
        If GridView1.IsNewItemRow(e.RowHandle) Then
            'belum ada disimpan digrid (hitung total normal)
            dnilaiBatasSUP = view.GetRowCellValue(e.RowHandle, "TOTAL")
        Else
            'update berubah isi grid (gunakan selisih)
            Dim dtotalGRID, dtotalTABEL As Double
            dtotalGRID = view.GetRowCellValue(e.RowHandle, "TOTAL")
            dtotalTABEL = BELREVEX.cELLULAR.GetFieldValue("TTUKARTAMBAHB", "NO_FAKTUR='" + MySqlHelper.EscapeString(txtFaktur.Text) + "' AND RECNUM='" + MySqlHelper.EscapeString(view.GetRowCellValue(e.RowHandle, "RECNUM").ToString) + "'", "TOTAL", "")
            dnilaiBatasSUP = dtotalGRID - dtotalTABEL
        End If
        If BatasKreditSupplier(txtSupp.Text, dnilaiBatasSUP) Then
            'tidak bisa
            e.Valid = False
            Exit Sub
        End If


        ' New rows skip the stock check below, since they have no stored quantity to compare with.
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
            Exit Sub
        End If


        Dim DQTY As Double
        ' For quantity-tracked items, stock after the edit is the new quantity plus current stock
        ' minus the stored quantity; for example, stock 3, stored 5 and new 1 give 1 + (3 - 5) =
        ' -1, so the edit is refused.
        If view.GetRowCellValue(e.RowHandle, "TRACKING").ToString = "2" Then
            'CEK QTY sudah ada di tabel
            Dim vQTYbr1, vQTYbr2 As Double
            vQTYbr1 = GetStock(view.GetRowCellValue(e.RowHandle, "KLP").ToString, view.GetRowCellValue(e.RowHandle, "KODE").ToString, view.GetRowCellValue(e.RowHandle, "GD").ToString)
            vQTYbr2 = BELREVEX.cELLULAR.GetFieldValue("TTUKARTAMBAHB", "RECNUM='" + MySqlHelper.EscapeString(view.GetRowCellValue(e.RowHandle, "RECNUM").ToString) + "'", "QTY", "")
            DQTY = view.GetRowCellValue(e.RowHandle, "QTY") + (vQTYbr1 - vQTYbr2)
            If DQTY < 0 Then
                e.Valid = False
                MsgBox("Tidak bisa rubah. Karena akan menyebabkan Qty minus.", MsgBoxStyle.Information, "Message")
                GridView1.FocusedColumn = GridView1.Columns("QTY")
                Exit Sub
            End If
        End If

    End Sub
    Private Sub GridView1_RowUpdated(ByVal sender As Object, ByVal e As RowObjectEventArgs) Handles GridView1.RowUpdated
        Dim bAppendGrid As Boolean
        ' bAppendGrid is taken before saving and chooses between the new-row and edited-row paths
        ' below.
        bAppendGrid = GridView1.IsNewItemRow(e.RowHandle)

        Dim xKLP, xKODE, xGD, xTRACKING, vNamaBarang, vRECNUM As String
        Dim dQty, dPrice, dSUBTOTAL, dOldQTY As Double
        xKLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
        xKODE = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
        xGD = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
        dQty = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY")
        xTRACKING = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
        dSUBTOTAL = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TOTAL")
        vNamaBarang = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
        vRECNUM = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
        ' snHarga, snNota, snKLP, snKode and snGD are form-level fields, so the focused row's
        ' values stay available outside this handler.
        snHarga = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")


        snNota = txtFaktur.Text
        snKLP = xKLP
        snKode = xKODE
        snGD = xGD

        Dim db_hargabarang As Double
        'disc sebelum simpan
        db_hargabarang = snHarga - (snHarga * (GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "DISC") / 100))

        'simpan dan ambil oldq
        Dim vOLDQTY As Double
        vOLDQTY = 0
        If Not bAppendGrid Then
            vOLDQTY = BELREVEX.cELLULAR.GetFieldValue("TTUKARTAMBAHB", "NO_FAKTUR='" + MySqlHelper.EscapeString(txtFaktur.Text) + "' AND RECNUM='" + MySqlHelper.EscapeString(vRECNUM) + "'", "QTY", "")
        End If
        ' If the save fails nothing below runs, so no INPOS, serial or stock update is made for an
        ' unsaved row.
        If Not SaveGridData() Then
            Exit Sub
        End If

        'ambil last recnum saja
        If bAppendGrid Then vRECNUM = GridView1.GetRowCellValue(GridView1.RowCount - 2, "RECNUM").ToString
        If bAppendGrid Then
            ' Only new rows get an INPOS, built by GetINPOS from the KLP.KODE pair; edited rows
            ' keep theirs.
            BELREVEX.cELLULAR.ExecuteSQL("UPDATE TTUKARTAMBAHB SET INPOS='" + MySqlHelper.EscapeString(GetINPOS(xKLP + "." + xKODE)) + "' WHERE RECNUM='" + MySqlHelper.EscapeString(vRECNUM) + "'")
        End If
        HitungTotal()


        With GridView1

            If xTRACKING = "1" Then
                If bAppendGrid Then
                    'jika imei
                    BELREVEX.cELLULAR.ExecuteSQL("DELETE FROM IMEITEMP WHERE RANDOM_ID='" + MySqlHelper.EscapeString(RANDOM_ID) + "'")
                    BELREVEX.cELLULAR.sSQL = "INSERT INTO IMEITEMP(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,GD,RANDOM_ID) " + vbCrLf +
                                "SELECT RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,0 AS HPP_SN,'' AS GD,'" + MySqlHelper.EscapeString(RANDOM_ID) + "' AS RANDOM_ID FROM TTUKARTAMBAHC WHERE NO_FAKTUR='" + MySqlHelper.EscapeString(txtFaktur.Text) + "' AND RECNUM_BARANG='" + MySqlHelper.EscapeString(vRECNUM) + "' ORDER BY RECNUM "
                    BELREVEX.cELLULAR.ExecuteSQL(BELREVEX.cELLULAR.sSQL)

                    frmNewSN.Refresh()

                    frmNewSN.sRecnuMBARANG = vRECNUM
                    frmNewSN.Text = "Serial Number - Tukar Tambah [M]"
                    frmNewSN.sn_Form = frmNewSN.sForm.TTUKARTAMBAHC
                    frmNewSN.eTukarTambah = frmNewSN.enumTukarTambah.Masuk
                    frmNewSN.txtNamaBarang.Text = vNamaBarang
                    frmNewSN.txtNoFaktur.Text = txtFaktur.Text
                    frmNewSN.ShowDialog()
                    ' Setting the default instance to Nothing makes the next use of frmNewSN build
                    ' a fresh form instead of reusing the closed one.
                    My.Forms.frmNewSN = Nothing
                    My.Forms.frmNewSN = Nothing
                Else
                    ' On an edited serial-tracked row only the price is pushed out: STATUS_SN rows
                    ' matched by SN and INPOS, and IMEI rows for this invoice and item, get the
                    ' new HARGA. The price is formatted with the invariant culture so the SQL
                    ' always uses a dot decimal separator.
                    BELREVEX.cELLULAR.sSQL = "UPDATE STATUS_SN INNER JOIN (SELECT * FROM TTUKARTAMBAHC WHERE NO_FAKTUR='" + MySqlHelper.EscapeString(txtFaktur.Text) + "' AND RECNUM_BARANG='" + MySqlHelper.EscapeString(vRECNUM) + "') T1 ON STATUS_SN.SN=T1.SN AND STATUS_SN.INPOS=T1.INPOS SET HARGA=" + snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) + " "
                    BELREVEX.cELLULAR.ExecuteSQL(BELREVEX.cELLULAR.sSQL)

                    BELREVEX.cELLULAR.sSQL = "UPDATE IMEI SET HARGA=" + snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) + " WHERE BUKTI='" + MySqlHelper.EscapeString(txtFaktur.Text) + "' AND KLP='" + MySqlHelper.EscapeString(xKLP) + "' AND KODE='" + MySqlHelper.EscapeString(xKODE) + "' "
                    BELREVEX.cELLULAR.ExecuteSQL(BELREVEX.cELLULAR.sSQL)

                End If
            ElseIf xTRACKING = "2" Then
                ' sp_HitungStock recalculates stock for store sToko and this item after the
                ' quantity change.
                BELREVEX.cELLULAR.ExecuteSQL("CALL sp_HitungStock('" + MySqlHelper.EscapeString(sToko) + "','" + MySqlHelper.EscapeString(xKLP) + "','" + MySqlHelper.EscapeString(xKODE) + "')")
                'update back to no limit when non imei.
                UpdateBatasKreditSupplier(txtSupp.Text)
            Else
                ' Rows with any other TRACKING value only refresh the supplier limit; the
                ' serial-tracked branch does not call it.
                UpdateBatasKreditSupplier(txtSupp.Text)
            End If
        End With


        bEdit = True
        SimpanData()
    End Sub

    ''' <summary>
    ''' Returns True only when the focused row is committed and the adapter update completes; a
    ''' failed commit or any exception leaves the default False.
    ''' </summary>
    Private Function SaveGridData() As Boolean
        Try


            Dim dtView As ColumnView
            dtView = grdGrid.FocusedView
            ' CloseEditor pushes any value still in an open cell editor into the row before it is
            ' committed.
            dtView.CloseEditor()

            If dtView.UpdateCurrentRow Then
                'Logic Update Here
                Dim MySqlBuilder As New MySqlCommandBuilder(daTrading)
                ' OverwriteChanges makes the generated UPDATE find rows by primary key only, so
                ' values changed elsewhere since loading are overwritten instead of raising a
                ' concurrency error.
                MySqlBuilder.ConflictOption = ConflictOption.OverwriteChanges
                Me.daTrading.UpdateCommand = MySqlBuilder.GetUpdateCommand

                Me.daTrading.Update(Me.dtTrading)

                SaveGridData = True
            End If
            ' The grid is reloaded whenever no exception occurs, even if the row commit failed;
            ' RowUpdated relies on this reload to find a new row's RECNUM.
            RefreshGrid(txtFaktur.Text, "")

        Catch ex As Exception
            ' Errors are shown to the user and swallowed, so callers see only the False result.
            MsgBox(ex.Message)
        End Try

    End Function

End Class
