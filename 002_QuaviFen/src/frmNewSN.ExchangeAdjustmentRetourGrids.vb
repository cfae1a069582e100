' Keeps the quantity, discount, total and points of one item row in several transaction tables in
' step with the serial numbers recorded for it. Each UpdateGrid routine counts the serials held in
' a "C" table for the current invoice (txtNoFaktur) and item row (sRecnuMBARANG), writes that
' count and the derived money values onto the matching "B" row, then asks the owning form to
' recompute its totals, refreshes a credit limit and runs sp_HitungStock for the item. The
' routines rely on class fields set elsewhere (sSQL, sRecnuMBARANG, snKLP, snKode, sToko,
' bAdaPoin), and the row must be updated before HitungTotal runs so the form total reflects the
' new quantity. The grid handlers load a clicked serial back into the editors and number the rows.
Imports belrevex.CELLULAR
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Partial Public Class frmNewSN
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub UpdateGridTukarTambah()
        Dim ds As New DataSet
        sSQL = "SELECT IFNULL(COUNT(SN),0) AS QTY FROM TTUKARTAMBAHC WHERE NO_FAKTUR='" & SqlText(txtNoFaktur.Text) & "' AND RECNUM_BARANG='" & SqlText(sRecnuMBARANG) & "'"
        ds = GetDataSet("TTUKARTAMBAHC", sSQL)

        ' An aggregate with no GROUP BY always returns exactly one row, so Rows(0) exists even
        ' with no serials; zero serials gives QTY 0 and therefore a zero discount and total.
        Dim dQTY As Double = ds.Tables("TTUKARTAMBAHC").Rows(0).Item("QTY")
        Dim dHarga As Double = GetFieldValue("TTUKARTAMBAHB", "NO_FAKTUR='" & SqlText(txtNoFaktur.Text) & "' AND RECNUM='" & SqlText(sRecnuMBARANG) & "'", "HARGA", "")
        Dim dDisc As Double = GetFieldValue("TTUKARTAMBAHB", "NO_FAKTUR='" & SqlText(txtNoFaktur.Text) & "' AND RECNUM='" & SqlText(sRecnuMBARANG) & "'", "DISC", "")
        ' DISC is a percentage of the line gross. Example: HARGA 100000, DISC 10, 3 serials gives
        ' gross 300000, discount 30000 and total 270000.
        Dim dNilaiDiscRp As Double = dDisc / 100 * (dHarga * dQTY)
        Dim dTotal As Double = (dHarga * dQTY) - dNilaiDiscRp

        Dim dPoin As Double = 0
        If bAdaPoin = True Then
            ' Points are the item's per-unit POIN times the serial count, e.g. POIN 5 with 3
            ' serials gives 15; when bAdaPoin is off, 0 is written.
            dPoin = GetFieldValue("MBARANG", "KLP='" & SqlText(snKLP) & "' AND KODE='" & SqlText(snKode) & "'", "POIN", "") * dQTY
        End If

        ' The decimal values are formatted with the invariant culture so the SQL always gets a
        ' period as the decimal separator; QTY is a whole count and has no fractional part to
        ' format.
        sSQL = "UPDATE TTUKARTAMBAHB SET QTY=" & dQTY & ",NILAI_DISC=" & dNilaiDiscRp.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",TOTAL=" & dTotal.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",POIN='" & dPoin.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE NO_FAKTUR='" & SqlText(txtNoFaktur.Text) & "' AND RECNUM='" & SqlText(sRecnuMBARANG) & "'"
        ExecuteSQL(sSQL)

        ''Update Total
        frmTukarTambah.HitungTotal()

        ' The credit limit is refreshed for the supplier shown on the exchange form, after
        ' HitungTotal has run.
        UpdateBatasKreditSupplier(frmTukarTambah.txtSupp.Text)

        ' The stock procedure is called with the store and the item's KLP/KODE after the new QTY
        ' has been written.
        sSQL = "CALL sp_HitungStock('" & SqlText(sToko) & "','" & SqlText(snKLP) & "','" & SqlText(snKode) & "')"
        ExecuteSQL(sSQL)
    End Sub
    ''' <summary>
    ''' Unlike the other routines, it has no discount or points, and it makes no form total or
    ''' credit-limit call; the total is simply price times serial count.
    ''' </summary>
    Private Sub UpdateGridAdjustmentStock()
        Dim ds As New DataSet
        ds = GetDataSet("TADJUSTMENTSTOCKC", "SELECT IFNULL(COUNT(SN),0) AS QTY FROM TADJUSTMENTSTOCKC WHERE NO_FAKTUR='" & SqlText(txtNoFaktur.Text) & "' AND RECNUM_BARANG='" & SqlText(sRecnuMBARANG) & "'")

        Dim dQTY As Double = ds.Tables("TADJUSTMENTSTOCKC").Rows(0).Item("QTY")
        Dim dHarga As Double = GetFieldValue("TADJUSTMENTSTOCKB", "NO_FAKTUR='" & SqlText(txtNoFaktur.Text) & "' AND RECNUM='" & SqlText(sRecnuMBARANG) & "'", "HARGA", "")
        Dim dTotal As Double = dHarga * dQTY

        sSQL = "UPDATE TADJUSTMENTSTOCKB SET QTY=" & dQTY & ",TOTAL=" & dTotal & " WHERE NO_FAKTUR='" & SqlText(txtNoFaktur.Text) & "' AND RECNUM='" & SqlText(sRecnuMBARANG) & "'"
        ExecuteSQL(sSQL)

        sSQL = "CALL sp_HitungStock('" & SqlText(sToko) & "','" & SqlText(snKLP) & "','" & SqlText(snKode) & "')"
        ExecuteSQL(sSQL)
    End Sub
    ''' <summary>
    ''' Follows the same steps as UpdateGridTukarTambah, but on the TTERIMARETUR tables and the
    ''' frmTerimaRetur form.
    ''' </summary>
    Private Sub UpdateGridTerimaRetur()
        Dim ds As New DataSet
        ds = GetDataSet("TTERIMARETURC", "SELECT IFNULL(COUNT(SN),0) AS QTY FROM TTERIMARETURC WHERE NO_FAKTUR='" & SqlText(txtNoFaktur.Text) & "' AND RECNUM_BARANG='" & SqlText(sRecnuMBARANG) & "'")

        Dim dQTY As Double = ds.Tables("TTERIMARETURC").Rows(0).Item("QTY")
        Dim dHarga As Double = GetFieldValue("TTERIMARETURB", "NO_FAKTUR='" & SqlText(txtNoFaktur.Text) & "' AND RECNUM='" & SqlText(sRecnuMBARANG) & "'", "HARGA", "")
        Dim dDisc As Double = GetFieldValue("TTERIMARETURB", "NO_FAKTUR='" & SqlText(txtNoFaktur.Text) & "' AND RECNUM='" & SqlText(sRecnuMBARANG) & "'", "DISC", "")
        Dim dNilaiDiscRp As Double = dDisc / 100 * (dHarga * dQTY)
        Dim dTotal As Double = (dHarga * dQTY) - dNilaiDiscRp

        Dim dPoin As Double = 0
        If bAdaPoin = True Then
            dPoin = GetFieldValue("MBARANG", "KLP='" & SqlText(snKLP) & "' AND KODE='" & SqlText(snKode) & "'", "POIN", "") * dQTY
        End If

        sSQL = "UPDATE TTERIMARETURB SET QTY=" & dQTY & ",NILAI_DISC=" & dNilaiDiscRp.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",TOTAL=" & dTotal.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",POIN='" & dPoin.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE NO_FAKTUR='" & SqlText(txtNoFaktur.Text) & "' AND RECNUM='" & SqlText(sRecnuMBARANG) & "'"
        ExecuteSQL(sSQL)

        ''Update Total
        frmTerimaRetur.HitungTotal()

        UpdateBatasKreditSupplier(frmTerimaRetur.txtSupp.Text)

        sSQL = "CALL sp_HitungStock('" & SqlText(sToko) & "','" & SqlText(snKLP) & "','" & SqlText(snKode) & "')"
        ExecuteSQL(sSQL)
    End Sub
    ''' <summary>
    ''' Follows the same calculation on the TGANTIRETUR tables, but refreshes the customer's credit
    ''' limit rather than a supplier's.
    ''' </summary>
    Private Sub UpdateGridGantiRetur()
        Dim ds As New DataSet
        ds = GetDataSet("TGANTIRETURC", "SELECT IFNULL(COUNT(SN),0) AS QTY FROM TGANTIRETURC WHERE NO_FAKTUR='" & SqlText(txtNoFaktur.Text) & "' AND RECNUM_BARANG='" & SqlText(sRecnuMBARANG) & "'")

        Dim dQTY As Double = ds.Tables("TGANTIRETURC").Rows(0).Item("QTY")
        Dim dHarga As Double = GetFieldValue("TGANTIRETURB", "NO_FAKTUR='" & SqlText(txtNoFaktur.Text) & "' AND RECNUM='" & SqlText(sRecnuMBARANG) & "'", "HARGA", "")
        Dim dDisc As Double = GetFieldValue("TGANTIRETURB", "NO_FAKTUR='" & SqlText(txtNoFaktur.Text) & "' AND RECNUM='" & SqlText(sRecnuMBARANG) & "'", "DISC", "")
        Dim dNilaiDiscRp As Double = dDisc / 100 * (dHarga * dQTY)
        Dim dTotal As Double = (dHarga * dQTY) - dNilaiDiscRp

        Dim dPoin As Double = 0
        If bAdaPoin = True Then
            dPoin = GetFieldValue("MBARANG", "KLP='" & SqlText(snKLP) & "' AND KODE='" & SqlText(snKode) & "'", "POIN", "") * dQTY
        End If

        sSQL = "UPDATE TGANTIRETURB SET QTY=" & dQTY & ",NILAI_DISC=" & dNilaiDiscRp.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",TOTAL=" & dTotal.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",POIN='" & dPoin.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE NO_FAKTUR='" & SqlText(txtNoFaktur.Text) & "' AND RECNUM='" & SqlText(sRecnuMBARANG) & "'"
        ExecuteSQL(sSQL)

        ''Update Total
        frmGantiRetur.HitungTotal()

        ' The customer value is taken from frmGantiRetur.txtPelanggan.
        UpdateBatasKreditPelanggan(frmGantiRetur.txtPelanggan.Text)

        sSQL = "CALL sp_HitungStock('" & SqlText(sToko) & "','" & SqlText(snKLP) & "','" & SqlText(snKode) & "')"
        ExecuteSQL(sSQL)
    End Sub
    ''' <summary>
    ''' This routine has two modes. When bCtrl_F4 is set, it recomputes every tracked row
    ''' (TRACKING='1') of the invoice; otherwise it recomputes only the current item row. In both
    ''' modes, HitungTotal and the supplier credit update run at the end.
    ''' </summary>
    Private Sub UpdateGridReturBeli2()
        Dim ds As New DataSet
        Dim dtrackingsn As Double = 0
        If bCtrl_F4 = True Then
            ' Only rows flagged TRACKING='1' are recounted here; untracked rows keep their stored
            ' QTY.
            sSQL = "SELECT * FROM TRETURBELI2B WHERE NO_FAKTUR='" & SqlText(txtNoFaktur.Text) & "' AND TRACKING='1'"
            ds = GetDataSet("TRETURBELI2B", sSQL)

            If ds.Tables("TRETURBELI2B").Rows.Count > 0 Then
                ' The progress bar runs from 0 to the row count and advances by one step per row,
                ' so it is full when the loop ends.
                frmProgress.Show()
                frmProgress.Text = "Hitung Ulang QTY :"
                frmProgress.PB.Properties.Maximum = ds.Tables("TRETURBELI2B").Rows.Count
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Step = 1

                For i As Integer = 0 To ds.Tables("TRETURBELI2B").Rows.Count - 1
                    frmProgress.lblInfo.Text = ds.Tables("TRETURBELI2B").Rows(i).Item("NAMA").ToString
                    frmProgress.lblInfo.Update()

                    ' Here the count comes from TRETURBELI2C filtered only by RECNUM_BARANG, using
                    ' COUNT(SN) as the field expression.
                    Dim dQTY As Double = GetFieldValue("TRETURBELI2C", "RECNUM_BARANG='" & SqlText(ds.Tables("TRETURBELI2B").Rows(i).Item("RECNUM").ToString) & "'", "COUNT(SN)", "")
                    Dim dPoin As Double = 0
                    If bAdaPoin = True Then
                        dPoin = GetFieldValue("MBARANG", "KLP='" & SqlText(ds.Tables("TRETURBELI2B").Rows(i).Item("KLP").ToString) & "' AND KODE='" & SqlText(ds.Tables("TRETURBELI2B").Rows(i).Item("KODE").ToString) & "'", "POIN", "") * dQTY
                    End If

                    ' In this mode, only QTY and POIN are written per row; the discount and total
                    ' are set for the whole invoice afterwards.
                    ExecuteSQL("UPDATE TRETURBELI2B SET QTY=" & dQTY & ",POIN='" & dPoin & "' WHERE RECNUM='" & SqlText(ds.Tables("TRETURBELI2B").Rows(i).Item("RECNUM").ToString) & "'")

                    ' sp_HitungStock runs once per tracked row, using that row's own KLP/KODE
                    ' rather than snKLP/snKode.
                    sSQL = "CALL sp_HitungStock('" & SqlText(sToko) & "','" & SqlText(ds.Tables("TRETURBELI2B").Rows(i).Item("KLP").ToString) & "','" & SqlText(ds.Tables("TRETURBELI2B").Rows(i).Item("KODE").ToString) & "')"
                    ExecuteSQL(sSQL)
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                Next
                frmProgress.Close()
            End If

            ' This statement covers all rows of the invoice. It computes the discount as the sum
            ' of the three per-unit discount amounts (nulls counted as 0) times QTY. In MySQL,
            ' single-table UPDATE assignments are applied left to right, so TOTAL uses the
            ' NILAI_DISC just set. Example: HARGA 50000, discounts 2000+1000+0, QTY 4 gives
            ' NILAI_DISC 12000 and TOTAL 188000.
            ExecuteSQL("UPDATE TRETURBELI2B SET NILAI_DISC=(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0))*QTY,TOTAL=(HARGA*QTY)-NILAI_DISC WHERE NO_FAKTUR='" & SqlText(txtNoFaktur.Text) & "'")

        Else
            ' This branch handles a single row with the same percentage-discount calculation as
            ' the other return routines.
            ds = GetDataSet("TRETURBELI2C", "SELECT IFNULL(COUNT(SN),0) AS QTY FROM TRETURBELI2C WHERE NO_FAKTUR='" & SqlText(txtNoFaktur.Text) & "' AND RECNUM_BARANG='" & SqlText(sRecnuMBARANG) & "'")

            Dim dQTY As Double = ds.Tables("TRETURBELI2C").Rows(0).Item("QTY")
            Dim dHarga As Double = GetFieldValue("TRETURBELI2B", "NO_FAKTUR='" & SqlText(txtNoFaktur.Text) & "' AND RECNUM='" & SqlText(sRecnuMBARANG) & "'", "HARGA", "")
            Dim dDisc As Double = GetFieldValue("TRETURBELI2B", "NO_FAKTUR='" & SqlText(txtNoFaktur.Text) & "' AND RECNUM='" & SqlText(sRecnuMBARANG) & "'", "DISC", "")
            Dim dNilaiDiscRp As Double = dDisc / 100 * (dHarga * dQTY)
            Dim dTotal As Double = (dHarga * dQTY) - dNilaiDiscRp

            Dim dPoin As Double = 0
            If bAdaPoin = True Then
                dPoin = GetFieldValue("MBARANG", "KLP='" & SqlText(snKLP) & "' AND KODE='" & SqlText(snKode) & "'", "POIN", "") * dQTY
            End If

            sSQL = "UPDATE TRETURBELI2B SET QTY=" & dQTY & ",NILAI_DISC=" & dNilaiDiscRp.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",TOTAL=" & dTotal.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",POIN='" & dPoin.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE NO_FAKTUR='" & SqlText(txtNoFaktur.Text) & "' AND RECNUM='" & SqlText(sRecnuMBARANG) & "'"
            ExecuteSQL(sSQL)

            sSQL = "CALL sp_HitungStock('" & SqlText(sToko) & "','" & SqlText(snKLP) & "','" & SqlText(snKode) & "')"
            ExecuteSQL(sSQL)
        End If

        ''Update Total
        frmReturPembelian2.HitungTotal()

        UpdateBatasKreditSupplier(frmReturPembelian2.txtSupp.Text)

    End Sub
    ''' <summary>
    ''' Uses the same steps on the TRETURJUAL2 tables, ending with the customer credit-limit refresh
    ''' and the stock procedure.
    ''' </summary>
    Private Sub UpdateGridReturJual2()
        Dim ds As New DataSet
        ds = GetDataSet("TRETURJUAL2C", "SELECT IFNULL(COUNT(SN),0) AS QTY FROM TRETURJUAL2C WHERE NO_FAKTUR='" & SqlText(txtNoFaktur.Text) & "' AND RECNUM_BARANG='" & SqlText(sRecnuMBARANG) & "'")

        Dim dQTY As Double = ds.Tables("TRETURJUAL2C").Rows(0).Item("QTY")
        Dim dHarga As Double = GetFieldValue("TRETURJUAL2B", "NO_FAKTUR='" & SqlText(txtNoFaktur.Text) & "' AND RECNUM='" & SqlText(sRecnuMBARANG) & "'", "HARGA", "")
        Dim dDisc As Double = GetFieldValue("TRETURJUAL2B", "NO_FAKTUR='" & SqlText(txtNoFaktur.Text) & "' AND RECNUM='" & SqlText(sRecnuMBARANG) & "'", "DISC", "")
        Dim dNilaiDiscRp As Double = dDisc / 100 * (dHarga * dQTY)
        Dim dTotal As Double = (dHarga * dQTY) - dNilaiDiscRp

        Dim dPoin As Double = 0
        If bAdaPoin = True Then
            dPoin = GetFieldValue("MBARANG", "KLP='" & SqlText(snKLP) & "' AND KODE='" & SqlText(snKode) & "'", "POIN", "") * dQTY
        End If

        sSQL = "UPDATE TRETURJUAL2B SET QTY=" & dQTY & ",NILAI_DISC=" & dNilaiDiscRp.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",TOTAL=" & dTotal.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",POIN='" & dPoin.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE NO_FAKTUR='" & SqlText(txtNoFaktur.Text) & "' AND RECNUM='" & SqlText(sRecnuMBARANG) & "'"
        ExecuteSQL(sSQL)

        ''Update Total
        frmReturPenjualan2.HitungTotal()

        UpdateBatasKreditPelanggan(frmReturPenjualan2.txtPelanggan.Text)

        sSQL = "CALL sp_HitungStock('" & SqlText(sToko) & "','" & SqlText(snKLP) & "','" & SqlText(snKode) & "')"
        ExecuteSQL(sSQL)
    End Sub
    ''' <summary>
    ''' Focus returns to the serial box each time the form is activated, so the next serial can be
    ''' entered straight away.
    ''' </summary>
    Private Sub frmNewSN_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        txtSerial.Focus()
    End Sub
    ''' <summary>
    ''' Clicking a row loads its SN, INPOS and KERUSAKAN values into the editors. If a value is
    ''' Nothing, ToString throws; the empty catch then leaves the remaining editors unchanged, while
    ''' any editors already set keep their new text.
    ''' </summary>
    Private Sub GridView1_Click(sender As Object, e As EventArgs) Handles GridView1.Click
        Try
            txtSerial.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "SN").ToString
            txtInpos.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "INPOS").ToString
            MemoEdit5.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KERUSAKAN").ToString
        Catch ex As Exception

        End Try
    End Sub
    Private Sub GridView1_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Dim column As DevExpress.XtraGrid.Columns.GridColumn = e.Column

        ' Only the ROW_NO column is given custom text; all other columns keep their normal
        ' display.
        If column.Name = "ROW_NO" Then
            If Not e.ListSourceRowIndex < 0 Then
                ' The number is the data-source index plus one, followed by a period, e.g. index 0
                ' displays "1.".
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString + "."
            Else
                ' Rows with a negative data-source index are not backed by a data row; they show
                ' the view's current row count instead.
                e.DisplayText = GridView1.RowCount.ToString + "."
            End If
        End If
    End Sub
End Class
