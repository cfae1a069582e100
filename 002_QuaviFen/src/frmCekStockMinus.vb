' Checks one item, chosen by group code and item code, for quantities on stock transactions that
' differ from the number of serial numbers (IMEI) recorded against them, and logs the results into
' the LCEKMINUS table. That table is shown in two grids. GoProses empties the table and then runs
' nine summary checks in a fixed order. Each check compares a summed QTY on a "B" table with a
' count of SN on the matching "C" table, and looks at each row only when the two totals differ.
' InsertKet writes a numbered progress line, while InsertKetDetil writes error lines under the
' current number and sets bAdaError. The serial-number history walk runs last, and only when no
' detail error was logged in the run.
Imports BELREVEX

Public Class frmCekStockMinus
    ''' <summary>
    ''' Adapter, command builder and table behind grdGrid. RefreshGrid replaces all three on every
    ''' call instead of reusing them.
    ''' </summary>
    Private dtRetail As DataTable
    Private daRetail As MySql.Data.MySqlClient.MySqlDataAdapter
    Private cbRetail As MySql.Data.MySqlClient.MySqlCommandBuilder

    ''' <summary>
    ''' Same three objects for GridControl1, rebuilt on every RefreshGrid2 call.
    ''' </summary>
    Private dtRetail2 As DataTable
    Private daRetail2 As MySql.Data.MySqlClient.MySqlDataAdapter
    Private cbRetail2 As MySql.Data.MySqlClient.MySqlCommandBuilder

    ''' <summary>
    ''' Reloads the progress log into grdGrid. Grouping by URUT and PROSES folds a mismatch line and
    ''' every detail row written under it into one row. This works because InsertKetDetil reuses
    ''' that line's URUT and receives that line's text as its PROSES.
    ''' </summary>
    Private Sub RefreshGrid()
        Try
            sSQL = "SELECT URUT,PROSES FROM LCEKMINUS GROUP BY URUT,PROSES ORDER BY URUT "
            daRetail = New MySql.Data.MySqlClient.MySqlDataAdapter(sSQL, CN)
            cbRetail = New MySql.Data.MySqlClient.MySqlCommandBuilder(daRetail)
            dtRetail = New DataTable
            daRetail.Fill(dtRetail)
            grdGrid.DataSource = dtRetail
            grdGrid.Update()
            grdGrid.Refresh()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads only rows with a non-empty ERROR_KET, which only InsertKetDetil writes. IFNULL makes
    ''' a NULL ERROR_KET count as empty, so the plain progress lines from InsertKet stay out of this
    ''' grid.
    ''' </summary>
    Private Sub RefreshGrid2()
        Try
            sSQL = "SELECT * FROM LCEKMINUS WHERE IFNULL(ERROR_KET,'')<>''"
            daRetail2 = New MySql.Data.MySqlClient.MySqlDataAdapter(sSQL, CN)
            cbRetail2 = New MySql.Data.MySqlClient.MySqlCommandBuilder(daRetail2)
            dtRetail2 = New DataTable
            daRetail2.Fill(dtRetail2)
            GridControl1.DataSource = dtRetail2
            GridControl1.Update()
            GridControl1.Refresh()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Prepares a value for a single-quoted SQL literal by doubling backslashes and single quotes.
    ''' For example, O'Ne\x becomes O''Ne\\x. Nothing becomes an empty string, so an unset text box
    ''' filters on KLP='' or KODE=''.
    ''' </summary>
    Private Function EscSql(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' A form-level KeyDown sees keys typed into child controls only when the form's KeyPreview is
    ''' enabled.
    ''' </summary>
    Private Sub frmCekStockMinus_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmCekStockMinus_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' Opens the lookup over MKLPBARANG. On confirmation, the returned value at index 1, the
    ''' position of KODE in the SELECT list, becomes the group code.
    ''' </summary>
    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT NAMA,KODE,INISIAL FROM MKLPBARANG", _
                    "MKLPBARANG", New String() {"Kelompok Barang", "Kode", "Inisial"}, False, New String() {"KODE"}, _
                    New Integer() {300, 100, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, QuaviFen.eJTrans.Master, "", "") = True Then
            txtKlpBarang.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the item code. F1 opens the same group lookup as the edit button.
    ''' </summary>
    Private Sub txtKlpBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKodeBarang.Focus()

        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT NAMA,KODE,INISIAL FROM MKLPBARANG", _
                        "MKLPBARANG", New String() {"Kelompok Barang", "Kode", "Inisial"}, False, New String() {"KODE"}, _
                        New Integer() {300, 100, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, QuaviFen.eJTrans.Master, "", "") = True Then
                txtKlpBarang.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the lookup over MBARANG. A pick fills group, code and name together from indexes 2, 3
    ''' and 0, the positions of KLP, KODE and NAMA in the SELECT list. Any group typed earlier is
    ''' replaced by the picked item's own group.
    ''' </summary>
    Private Sub txtBrg_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", _
                  "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, _
                  New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, QuaviFen.eJTrans.Master, "", "") = True Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If

    End Sub

    ''' <summary>
    ''' F1 repeats the button lookup. Enter is caught here but does nothing.
    ''' </summary>
    Private Sub txtBrg_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", _
                      "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, _
                      New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, QuaviFen.eJTrans.Master, "", "") = True Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Starts a run only when an item code is present. The group box is not checked, so an empty
    ''' group filters every query on KLP=''.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click

        If txtKodeBarang.Text = "" Then
            MsgBox("Cari barang dahulu...", vbInformation, "Pesan")
        Else
            GoProses()
        End If

    End Sub

    ''' <summary>
    ''' Runs the whole check. Clearing bAdaError and emptying LCEKMINUS first means both grids, and
    ''' the decision to walk serial histories, reflect only this run.
    ''' </summary>
    Private Sub GoProses()
        bAdaError = False
        ExecuteSQL("DELETE FROM LCEKMINUS")
        ' PERSEDIAAN AWAL
        CekPersediaanAwal()
        ' PEMBELIAN
        CekPembelian()
        ' RETUR PENJUALAN
        CekReturJual()
        ' TERIMA RETUR
        CekTerimaRetur()

        ' PENJUALAN
        CekPenjualan()
        ' RETUR PEMBELIAN
        CekReturBeli()
        ' GANTI RETUR
        CekGantiRetur()
        ' TRANSFER GUDANG
        CekTransferGudang()
        ' ADJ STOCK
        CekAdjustmentStock()

        ' STATUS IMEI
        If bAdaError = False Then
            ' Runs only when no detail mismatch was logged. A summary mismatch whose rows each
            ' match, or an exception caught in a summary check, leaves bAdaError False, so this
            ' step still runs in those cases.
            CekStatusImei()
        End If

        MsgBox("Proses selesai", vbInformation, "Pesan")
    End Sub

    ''' <summary>
    ''' Running value written to LCEKMINUS.URUT. Only InsertKet increments it, and nothing in this
    ''' class resets it, so numbers keep rising across runs while the form stays open.
    ''' </summary>
    Dim iURUT As Integer = 0


    ''' <summary>
    ''' Set only by InsertKetDetil. GoProses reads it to decide whether CekStatusImei runs.
    ''' </summary>
    Dim bAdaError As Boolean = False
    ''' <summary>
    ''' Writes one progress line under a new URUT and redraws grdGrid immediately, so progress shows
    ''' while the run is still going. Single quotes in the text are swapped for backticks, not
    ''' doubled, so the stored text differs from the input wherever it contained quotes.
    ''' </summary>
    Private Sub InsertKet(ByVal sProses As String)
        iURUT = iURUT + 1
        sSQL = "INSERT INTO LCEKMINUS(URUT,PROSES,ERROR_KET) VALUES ('" & iURUT & "','" & sProses.Replace("'", "`") & "','')"
        ExecuteSQL(sSQL)
        RefreshGrid()
    End Sub

    ''' <summary>
    ''' Writes an error line under the current URUT without incrementing it, so the line belongs to
    ''' the most recent InsertKet line. Both strings get the same quote-to-backtick swap, which
    ''' keeps PROSES identical to the text InsertKet stored. That lets the GROUP BY in RefreshGrid
    ''' merge them.
    ''' </summary>
    Private Sub InsertKetDetil(ByVal sProses As String, ByVal sKet As String)
        bAdaError = True
        sSQL = "INSERT INTO LCEKMINUS(URUT,PROSES,ERROR_KET) VALUES ('" & iURUT & "','" & sProses.Replace("'", "`") & "','" & sKet.Replace("'", "`") & "')"
        ExecuteSQL(sSQL)
        RefreshGrid2()
    End Sub
    ''' <summary>
    ''' Fills the ROW_NO column with a 1-based number and a dot, so list row 0 shows "1.". For a
    ''' negative list index, which is not a data-source row, it shows the view's total row count
    ''' instead.
    ''' </summary>
    Private Sub GridView1_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Select Case e.Column.Name
            Case "ROW_NO"
                If e.ListSourceRowIndex >= 0 Then
                    e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
                Else
                    e.DisplayText = GridView1.RowCount.ToString & "."
                End If
        End Select
    End Sub

#Region "PROSES"
    ''' <summary>
    ''' Follows the same pattern as the other summary checks: total QTY of the item's lines on the B
    ''' table against the count of SN rows for the item on the C table. For example, lines with QTY
    ''' 2, 1 and 1 give 4. If only 3 serials exist, 4 differs from 3, the message is logged and the
    ''' detail pass runs with that same message as its PROSES.
    ''' </summary>
    Private Sub CekPersediaanAwal()
        Try
            InsertKet("Cross cek Qty Persediaan Awal dengan Qty Imei di Persediaan Awal...")
            sSQL = "SELECT IFNULL(SUM(QTY),0) AS QTY FROM TPERSEDIAANAWALB"
            ' Each total comes from GetFieldValue, called with the table, a filter built from the
            ' escaped text boxes, and an aggregate expression. SUM over no rows yields NULL, which
            ' IFNULL turns into 0, so an item with no lines on either table compares 0 with 0 and
            ' is reported OK.
            Dim iQtyBR As Double = GetFieldValue("TPERSEDIAANAWALB", "KLP='" & EscSql(txtKlpBarang.Text) & "' AND KODE='" & EscSql(txtKodeBarang.Text) & "'", "IFNULL(SUM(QTY),0)", "")
            Dim iQtyIMEI As Double = GetFieldValue("TPERSEDIAANAWALC", "KLP='" & EscSql(txtKlpBarang.Text) & "' AND KODE='" & EscSql(txtKodeBarang.Text) & "'", "IFNULL(COUNT(SN),0)", "")
            If iQtyBR <> iQtyIMEI Then
                Dim sKetError As String = "     -> Error Persediaan Awal : jumlah Qty barang '" & iQtyBR & "' tidak sama dengan jumlah Qty Imei '" & iQtyIMEI & "'"
                InsertKet(sKetError)
                CekDetailPersediaanAwal(sKetError)
            Else
                InsertKet("     -> OK")
            End If
        Catch ex As Exception
            ' An exception here is logged through InsertKet, which does not set bAdaError.
            InsertKet("     -> Error Persediaan Awal : " & ex.Message)
        End Try
    End Sub
    Private Sub CekDetailPersediaanAwal(ByVal sProses As String)
        Try
            sSQL = "SELECT NO_FAKTUR,QTY,RECNUM FROM TPERSEDIAANAWALB WHERE KLP=@p0 AND KODE=@p1 ORDER BY RECNUM"
            Dim dsBr As New DataSet
            dsBr = GetDataSetParam("BARANG", sSQL, txtKlpBarang.Text, txtKodeBarang.Text)
            If dsBr.Tables("BARANG").Rows.Count > 0 Then
                For i As Integer = 0 To dsBr.Tables("BARANG").Rows.Count - 1
                    Dim sNoFaktur As String = dsBr.Tables("BARANG").Rows(i)("NO_FAKTUR").ToString
                    Dim sRecNumBarang As String = dsBr.Tables("BARANG").Rows(i)("RECNUM").ToString
                    ' Implicit conversion to Double. A NULL QTY throws here, which jumps to the
                    ' catch and skips every remaining row.
                    Dim iQtyBR As Double = dsBr.Tables("BARANG").Rows(i)("QTY")
                    ' Counts only serials linked to this one line. A line with QTY 2 and one
                    ' linked serial logs Qty barang '2' against Qty Imei '1'.
                    Dim iQtyIMEI As Double = GetFieldValue("TPERSEDIAANAWALC", "RECNUM_BARANG='" & sRecNumBarang & "'", "IFNULL(COUNT(SN),0)", "")

                    If iQtyBR <> iQtyIMEI Then
                        InsertKetDetil(sProses, "          -> Error Detail Persediaan Awal : " & sNoFaktur & ", Qty barang '" & iQtyBR & "' tidak sama dengan Qty Imei '" & iQtyIMEI & "'")
                    End If
                Next
            End If
        Catch ex As Exception
            ' Rows already logged remain. The exception text is added as one more detail line,
            ' which also sets bAdaError.
            InsertKetDetil(sProses, "          -> Error Detail Persediaan Awal : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same summary check, on purchase lines in TBELIB against serials in TBELIC.
    ''' </summary>
    Private Sub CekPembelian()
        Try
            InsertKet("Cross cek Qty Pembelian dengan Qty Imei di Pembelian...")
            sSQL = "SELECT IFNULL(SUM(QTY),0) AS QTY FROM TBELIB"
            Dim iQtyBR As Double = GetFieldValue("TBELIB", "KLP='" & EscSql(txtKlpBarang.Text) & "' AND KODE='" & EscSql(txtKodeBarang.Text) & "'", "IFNULL(SUM(QTY),0)", "")
            Dim iQtyIMEI As Double = GetFieldValue("TBELIC", "KLP='" & EscSql(txtKlpBarang.Text) & "' AND KODE='" & EscSql(txtKodeBarang.Text) & "'", "IFNULL(COUNT(SN),0)", "")
            If iQtyBR <> iQtyIMEI Then
                Dim sKetError As String = "     -> Error Pembelian : jumlah Qty barang '" & iQtyBR & "' tidak sama dengan jumlah Qty Imei '" & iQtyIMEI & "'"
                InsertKet(sKetError)
                CekDetailPembelian(sKetError)
            Else
                InsertKet("     -> OK")
            End If
        Catch ex As Exception
            InsertKet("     -> Error Pembelian : " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Per-line pass for purchases, linking TBELIC rows by RECNUM_BARANG.
    ''' </summary>
    Private Sub CekDetailPembelian(ByVal sProses As String)
        Try
            sSQL = "SELECT NO_FAKTUR,QTY,RECNUM FROM TBELIB WHERE KLP=@p0 AND KODE=@p1 ORDER BY RECNUM"
            Dim dsBr As New DataSet
            dsBr = GetDataSetParam("BARANG", sSQL, txtKlpBarang.Text, txtKodeBarang.Text)
            If dsBr.Tables("BARANG").Rows.Count > 0 Then
                For i As Integer = 0 To dsBr.Tables("BARANG").Rows.Count - 1
                    Dim sNoFaktur As String = dsBr.Tables("BARANG").Rows(i)("NO_FAKTUR").ToString
                    Dim sRecNumBarang As String = dsBr.Tables("BARANG").Rows(i)("RECNUM").ToString
                    ' A NULL QTY throws here and ends the pass through the catch.
                    Dim iQtyBR As Double = dsBr.Tables("BARANG").Rows(i)("QTY")
                    Dim iQtyIMEI As Double = GetFieldValue("TBELIC", "RECNUM_BARANG='" & sRecNumBarang & "'", "IFNULL(COUNT(SN),0)", "")

                    If iQtyBR <> iQtyIMEI Then
                        InsertKetDetil(sProses, "          -> Error Detail Pembelian : " & sNoFaktur & ", Qty barang '" & iQtyBR & "' tidak sama dengan Qty Imei '" & iQtyIMEI & "'")
                    End If
                Next
            End If
        Catch ex As Exception
            InsertKetDetil(sProses, "          -> Error Detail Pembelian : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same summary check, on TRETURJUALB against TRETURJUALC.
    ''' </summary>
    Private Sub CekReturJual()
        Try
            InsertKet("Cross cek Qty Retur Penjualan dengan Qty Imei di Retur Penjualan...")
            sSQL = "SELECT IFNULL(SUM(QTY),0) AS QTY FROM TRETURJUALB"
            Dim iQtyBR As Double = GetFieldValue("TRETURJUALB", "KLP='" & EscSql(txtKlpBarang.Text) & "' AND KODE='" & EscSql(txtKodeBarang.Text) & "'", "IFNULL(SUM(QTY),0)", "")
            Dim iQtyIMEI As Double = GetFieldValue("TRETURJUALC", "KLP='" & EscSql(txtKlpBarang.Text) & "' AND KODE='" & EscSql(txtKodeBarang.Text) & "'", "IFNULL(COUNT(SN),0)", "")
            If iQtyBR <> iQtyIMEI Then
                Dim sKetError As String = "     -> Error Retur Penjualan : jumlah Qty barang '" & iQtyBR & "' tidak sama dengan jumlah Qty Imei '" & iQtyIMEI & "'"
                InsertKet(sKetError)
                CekDetailReturJual(sKetError)
            Else
                InsertKet("     -> OK")
            End If
        Catch ex As Exception
            InsertKet("     -> Error Retur Penjualan : " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Per-line pass for TRETURJUALB, with the same RECNUM link and NULL handling as the
    ''' opening-stock pass.
    ''' </summary>
    Private Sub CekDetailReturJual(ByVal sProses As String)
        Try
            sSQL = "SELECT NO_FAKTUR,QTY,RECNUM FROM TRETURJUALB WHERE KLP=@p0 AND KODE=@p1 ORDER BY RECNUM"
            Dim dsBr As New DataSet
            dsBr = GetDataSetParam("BARANG", sSQL, txtKlpBarang.Text, txtKodeBarang.Text)
            If dsBr.Tables("BARANG").Rows.Count > 0 Then
                For i As Integer = 0 To dsBr.Tables("BARANG").Rows.Count - 1
                    Dim sNoFaktur As String = dsBr.Tables("BARANG").Rows(i)("NO_FAKTUR").ToString
                    Dim sRecNumBarang As String = dsBr.Tables("BARANG").Rows(i)("RECNUM").ToString
                    Dim iQtyBR As Double = dsBr.Tables("BARANG").Rows(i)("QTY")
                    Dim iQtyIMEI As Double = GetFieldValue("TRETURJUALC", "RECNUM_BARANG='" & sRecNumBarang & "'", "IFNULL(COUNT(SN),0)", "")

                    If iQtyBR <> iQtyIMEI Then
                        InsertKetDetil(sProses, "          -> Error Detail Retur Penjualan : " & sNoFaktur & ", Qty barang '" & iQtyBR & "' tidak sama dengan Qty Imei '" & iQtyIMEI & "'")
                    End If
                Next
            End If
        Catch ex As Exception
            InsertKetDetil(sProses, "          -> Error Detail Retur Penjualan : " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same summary check, on TTERIMARETURB against TTERIMARETURC.
    ''' </summary>
    Private Sub CekTerimaRetur()
        Try
            InsertKet("Cross cek Qty Terima Retur dengan Qty Imei di Terima Retur...")
            sSQL = "SELECT IFNULL(SUM(QTY),0) AS QTY FROM TTERIMARETURB"
            Dim iQtyBR As Double = GetFieldValue("TTERIMARETURB", "KLP='" & EscSql(txtKlpBarang.Text) & "' AND KODE='" & EscSql(txtKodeBarang.Text) & "'", "IFNULL(SUM(QTY),0)", "")
            Dim iQtyIMEI As Double = GetFieldValue("TTERIMARETURC", "KLP='" & EscSql(txtKlpBarang.Text) & "' AND KODE='" & EscSql(txtKodeBarang.Text) & "'", "IFNULL(COUNT(SN),0)", "")
            If iQtyBR <> iQtyIMEI Then
                Dim sKetError As String = "     -> Error Terima Retur : jumlah Qty barang '" & iQtyBR & "' tidak sama dengan jumlah Qty Imei '" & iQtyIMEI & "'"
                InsertKet(sKetError)
                CekDetailTerimaRetur(sKetError)
            Else
                InsertKet("     -> OK")
            End If
        Catch ex As Exception
            InsertKet("     -> Error Terima Retur : " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Per-line pass for TTERIMARETURB, counting TTERIMARETURC serials per line.
    ''' </summary>
    Private Sub CekDetailTerimaRetur(ByVal sProses As String)
        Try
            sSQL = "SELECT NO_FAKTUR,QTY,RECNUM FROM TTERIMARETURB WHERE KLP=@p0 AND KODE=@p1 ORDER BY RECNUM"
            Dim dsBr As New DataSet
            dsBr = GetDataSetParam("BARANG", sSQL, txtKlpBarang.Text, txtKodeBarang.Text)
            If dsBr.Tables("BARANG").Rows.Count > 0 Then
                For i As Integer = 0 To dsBr.Tables("BARANG").Rows.Count - 1
                    Dim sNoFaktur As String = dsBr.Tables("BARANG").Rows(i)("NO_FAKTUR").ToString
                    Dim sRecNumBarang As String = dsBr.Tables("BARANG").Rows(i)("RECNUM").ToString
                    Dim iQtyBR As Double = dsBr.Tables("BARANG").Rows(i)("QTY")
                    Dim iQtyIMEI As Double = GetFieldValue("TTERIMARETURC", "RECNUM_BARANG='" & sRecNumBarang & "'", "IFNULL(COUNT(SN),0)", "")

                    If iQtyBR <> iQtyIMEI Then
                        InsertKetDetil(sProses, "          -> Error Detail Terima Retur : " & sNoFaktur & ", Qty barang '" & iQtyBR & "' tidak sama dengan Qty Imei '" & iQtyIMEI & "'")
                    End If
                Next
            End If
        Catch ex As Exception
            InsertKetDetil(sProses, "          -> Error Detail Terima Retur : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same summary check, on sales lines in TJUALB against TJUALC.
    ''' </summary>
    Private Sub CekPenjualan()
        Try
            InsertKet("Cross cek Qty Penjualan dengan Qty Imei di Penjualan...")

            sSQL = "SELECT IFNULL(SUM(QTY),0) AS QTY FROM TJUALB"
            Dim iQtyBR As Double = GetFieldValue("TJUALB", "KLP='" & EscSql(txtKlpBarang.Text) & "' AND KODE='" & EscSql(txtKodeBarang.Text) & "'", "IFNULL(SUM(QTY),0)", "")
            Dim iQtyIMEI As Double = GetFieldValue("TJUALC", "KLP='" & EscSql(txtKlpBarang.Text) & "' AND KODE='" & EscSql(txtKodeBarang.Text) & "'", "IFNULL(COUNT(SN),0)", "")
            If iQtyBR <> iQtyIMEI Then
                Dim sKetError As String = "     -> Error Penjualan : jumlah Qty barang '" & iQtyBR & "' tidak sama dengan jumlah Qty Imei '" & iQtyIMEI & "'"
                InsertKet(sKetError)
                CekDetailPenjualan(sKetError)
            Else
                InsertKet("     -> OK")
            End If
        Catch ex As Exception
            InsertKet("     -> Error Penjualan : " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Per-line pass for TJUALB, counting TJUALC serials per line.
    ''' </summary>
    Private Sub CekDetailPenjualan(ByVal sProses As String)
        Try
            sSQL = "SELECT NO_FAKTUR,QTY,RECNUM FROM TJUALB WHERE KLP=@p0 AND KODE=@p1 ORDER BY RECNUM"
            Dim dsBr As New DataSet
            dsBr = GetDataSetParam("BARANG", sSQL, txtKlpBarang.Text, txtKodeBarang.Text)
            If dsBr.Tables("BARANG").Rows.Count > 0 Then
                For i As Integer = 0 To dsBr.Tables("BARANG").Rows.Count - 1
                    Dim sNoFaktur As String = dsBr.Tables("BARANG").Rows(i)("NO_FAKTUR").ToString
                    Dim sRecNumBarang As String = dsBr.Tables("BARANG").Rows(i)("RECNUM").ToString
                    Dim iQtyBR As Double = dsBr.Tables("BARANG").Rows(i)("QTY")
                    Dim iQtyIMEI As Double = GetFieldValue("TJUALC", "RECNUM_BARANG='" & sRecNumBarang & "'", "IFNULL(COUNT(SN),0)", "")

                    If iQtyBR <> iQtyIMEI Then
                        InsertKetDetil(sProses, "          -> Error Detail Penjualan : " & sNoFaktur & ", Qty barang '" & iQtyBR & "' tidak sama dengan Qty Imei '" & iQtyIMEI & "'")
                    End If
                Next
            End If
        Catch ex As Exception
            InsertKetDetil(sProses, "          -> Error Detail Penjualan : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same summary check, on TRETURBELIB against TRETURBELIC.
    ''' </summary>
    Private Sub CekReturBeli()
        Try
            InsertKet("Cross cek Qty Retur Pembelian dengan Qty Imei di Retur Pembelian...")
            sSQL = "SELECT IFNULL(SUM(QTY),0) AS QTY FROM TRETURBELIB"
            Dim iQtyBR As Double = GetFieldValue("TRETURBELIB", "KLP='" & EscSql(txtKlpBarang.Text) & "' AND KODE='" & EscSql(txtKodeBarang.Text) & "'", "IFNULL(SUM(QTY),0)", "")
            Dim iQtyIMEI As Double = GetFieldValue("TRETURBELIC", "KLP='" & EscSql(txtKlpBarang.Text) & "' AND KODE='" & EscSql(txtKodeBarang.Text) & "'", "IFNULL(COUNT(SN),0)", "")
            If iQtyBR <> iQtyIMEI Then
                Dim sKetError As String = "     -> Error Retur Pembelian : jumlah Qty barang '" & iQtyBR & "' tidak sama dengan jumlah Qty Imei '" & iQtyIMEI & "'"
                InsertKet(sKetError)
                CekDetailReturBeli(sKetError)
            Else
                InsertKet("     -> OK")
            End If
        Catch ex As Exception
            InsertKet("     -> Error Retur Pembelian : " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Per-line pass for TRETURBELIB, counting TRETURBELIC serials per line.
    ''' </summary>
    Private Sub CekDetailReturBeli(ByVal sProses As String)
        Try
            sSQL = "SELECT NO_FAKTUR,QTY,RECNUM FROM TRETURBELIB WHERE KLP=@p0 AND KODE=@p1 ORDER BY RECNUM"
            Dim dsBr As New DataSet
            dsBr = GetDataSetParam("BARANG", sSQL, txtKlpBarang.Text, txtKodeBarang.Text)
            If dsBr.Tables("BARANG").Rows.Count > 0 Then
                For i As Integer = 0 To dsBr.Tables("BARANG").Rows.Count - 1
                    Dim sNoFaktur As String = dsBr.Tables("BARANG").Rows(i)("NO_FAKTUR").ToString
                    Dim sRecNumBarang As String = dsBr.Tables("BARANG").Rows(i)("RECNUM").ToString
                    Dim iQtyBR As Double = dsBr.Tables("BARANG").Rows(i)("QTY")
                    Dim iQtyIMEI As Double = GetFieldValue("TRETURBELIC", "RECNUM_BARANG='" & sRecNumBarang & "'", "IFNULL(COUNT(SN),0)", "")

                    If iQtyBR <> iQtyIMEI Then
                        InsertKetDetil(sProses, "          -> Error Detail Retur Pembelian : " & sNoFaktur & ", Qty barang '" & iQtyBR & "' tidak sama dengan Qty Imei '" & iQtyIMEI & "'")
                    End If
                Next
            End If
        Catch ex As Exception
            InsertKetDetil(sProses, "          -> Error Detail Retur Pembelian : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same summary check, on TGANTIRETURB against TGANTIRETURC.
    ''' </summary>
    Private Sub CekGantiRetur()
        Try
            InsertKet("Cross cek Qty Ganti Retur dengan Qty Imei di Ganti Retur...")
            sSQL = "SELECT IFNULL(SUM(QTY),0) AS QTY FROM TGANTIRETURB"
            Dim iQtyBR As Double = GetFieldValue("TGANTIRETURB", "KLP='" & EscSql(txtKlpBarang.Text) & "' AND KODE='" & EscSql(txtKodeBarang.Text) & "'", "IFNULL(SUM(QTY),0)", "")
            Dim iQtyIMEI As Double = GetFieldValue("TGANTIRETURC", "KLP='" & EscSql(txtKlpBarang.Text) & "' AND KODE='" & EscSql(txtKodeBarang.Text) & "'", "IFNULL(COUNT(SN),0)", "")
            If iQtyBR <> iQtyIMEI Then
                Dim sKetError As String = "     -> Error Ganti Retur : jumlah Qty barang '" & iQtyBR & "' tidak sama dengan jumlah Qty Imei '" & iQtyIMEI & "'"
                InsertKet(sKetError)
                CekDetailGantiRetur(sKetError)
            Else
                InsertKet("     -> OK")
            End If
        Catch ex As Exception
            InsertKet("     -> Error Ganti Retur : " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Per-line pass for TGANTIRETURB, counting TGANTIRETURC serials per line.
    ''' </summary>
    Private Sub CekDetailGantiRetur(ByVal sProses As String)
        Try
            sSQL = "SELECT NO_FAKTUR,QTY,RECNUM FROM TGANTIRETURB WHERE KLP=@p0 AND KODE=@p1 ORDER BY RECNUM"
            Dim dsBr As New DataSet
            dsBr = GetDataSetParam("BARANG", sSQL, txtKlpBarang.Text, txtKodeBarang.Text)
            If dsBr.Tables("BARANG").Rows.Count > 0 Then
                For i As Integer = 0 To dsBr.Tables("BARANG").Rows.Count - 1
                    Dim sNoFaktur As String = dsBr.Tables("BARANG").Rows(i)("NO_FAKTUR").ToString
                    Dim sRecNumBarang As String = dsBr.Tables("BARANG").Rows(i)("RECNUM").ToString
                    Dim iQtyBR As Double = dsBr.Tables("BARANG").Rows(i)("QTY")
                    Dim iQtyIMEI As Double = GetFieldValue("TGANTIRETURC", "RECNUM_BARANG='" & sRecNumBarang & "'", "IFNULL(COUNT(SN),0)", "")

                    If iQtyBR <> iQtyIMEI Then
                        InsertKetDetil(sProses, "          -> Error Detail Ganti Retur : " & sNoFaktur & ", Qty barang '" & iQtyBR & "' tidak sama dengan Qty Imei '" & iQtyIMEI & "'")
                    End If
                Next
            End If
        Catch ex As Exception
            InsertKetDetil(sProses, "          -> Error Detail Ganti Retur : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same summary check, on TTRANSFERGUDANGB against TTRANSFERGUDANGC.
    ''' </summary>
    Private Sub CekTransferGudang()
        Try
            InsertKet("Cross cek Qty Transfer Gudang dengan Qty Imei di Transfer Gudang...")
            sSQL = "SELECT IFNULL(SUM(QTY),0) AS QTY FROM TTRANSFERGUDANGB"
            Dim iQtyBR As Double = GetFieldValue("TTRANSFERGUDANGB", "KLP='" & EscSql(txtKlpBarang.Text) & "' AND KODE='" & EscSql(txtKodeBarang.Text) & "'", "IFNULL(SUM(QTY),0)", "")
            Dim iQtyIMEI As Double = GetFieldValue("TTRANSFERGUDANGC", "KLP='" & EscSql(txtKlpBarang.Text) & "' AND KODE='" & EscSql(txtKodeBarang.Text) & "'", "IFNULL(COUNT(SN),0)", "")
            If iQtyBR <> iQtyIMEI Then
                Dim sKetError As String = "     -> Error Transfer Gudang : jumlah Qty barang '" & iQtyBR & "' tidak sama dengan jumlah Qty Imei '" & iQtyIMEI & "'"
                InsertKet(sKetError)
                CekDetailTransferGudang(sKetError)
            Else
                InsertKet("     -> OK")
            End If
        Catch ex As Exception
            InsertKet("     -> Error Transfer Gudang : " & ex.Message)
        End Try
    End Sub
    Private Sub CekDetailTransferGudang(ByVal sProses As String)
        Try
            ' This table holds its document number in NO_NOTA. Aliasing it to NO_FAKTUR lets the
            ' loop body read it under the same column name the other passes use.
            sSQL = "SELECT NO_NOTA AS  NO_FAKTUR,QTY,RECNUM FROM TTRANSFERGUDANGB WHERE KLP=@p0 AND KODE=@p1 ORDER BY RECNUM"
            Dim dsBr As New DataSet
            dsBr = GetDataSetParam("BARANG", sSQL, txtKlpBarang.Text, txtKodeBarang.Text)
            If dsBr.Tables("BARANG").Rows.Count > 0 Then
                For i As Integer = 0 To dsBr.Tables("BARANG").Rows.Count - 1
                    Dim sNoFaktur As String = dsBr.Tables("BARANG").Rows(i)("NO_FAKTUR").ToString
                    Dim sRecNumBarang As String = dsBr.Tables("BARANG").Rows(i)("RECNUM").ToString
                    Dim iQtyBR As Double = dsBr.Tables("BARANG").Rows(i)("QTY")
                    Dim iQtyIMEI As Double = GetFieldValue("TTRANSFERGUDANGC", "RECNUM_BARANG='" & sRecNumBarang & "'", "IFNULL(COUNT(SN),0)", "")

                    If iQtyBR <> iQtyIMEI Then
                        InsertKetDetil(sProses, "          -> Error Detail Transfer Gudang : " & sNoFaktur & ", Qty barang '" & iQtyBR & "' tidak sama dengan Qty Imei '" & iQtyIMEI & "'")
                    End If
                Next
            End If
        Catch ex As Exception
            InsertKetDetil(sProses, "          -> Error Detail Transfer Gudang : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same summary check, on TADJUSTMENTSTOCKB against TADJUSTMENTSTOCKC. It is the last summary
    ''' check before the serial history step.
    ''' </summary>
    Private Sub CekAdjustmentStock()
        Try
            InsertKet("Cross cek Qty Adjustment Stock dengan Qty Imei di Adjustment Stock...")
            sSQL = "SELECT IFNULL(SUM(QTY),0) AS QTY FROM TADJUSTMENTSTOCKB"
            Dim iQtyBR As Double = GetFieldValue("TADJUSTMENTSTOCKB", "KLP='" & EscSql(txtKlpBarang.Text) & "' AND KODE='" & EscSql(txtKodeBarang.Text) & "'", "IFNULL(SUM(QTY),0)", "")
            Dim iQtyIMEI As Double = GetFieldValue("TADJUSTMENTSTOCKC", "KLP='" & EscSql(txtKlpBarang.Text) & "' AND KODE='" & EscSql(txtKodeBarang.Text) & "'", "IFNULL(COUNT(SN),0)", "")
            If iQtyBR <> iQtyIMEI Then
                Dim sKetError As String = "     -> Error Adjustment Stock : jumlah Qty barang '" & iQtyBR & "' tidak sama dengan jumlah Qty Imei '" & iQtyIMEI & "'"
                InsertKet(sKetError)
                CekDetailAdjustmentStock(sKetError)
            Else
                InsertKet("     -> OK")
            End If
        Catch ex As Exception
            InsertKet("     -> Error Adjustment Stock : " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Per-line pass for TADJUSTMENTSTOCKB, counting TADJUSTMENTSTOCKC serials per line.
    ''' </summary>
    Private Sub CekDetailAdjustmentStock(ByVal sProses As String)
        Try
            sSQL = "SELECT NO_FAKTUR,QTY,RECNUM FROM TADJUSTMENTSTOCKB WHERE KLP=@p0 AND KODE=@p1 ORDER BY RECNUM"
            Dim dsBr As New DataSet
            dsBr = GetDataSetParam("BARANG", sSQL, txtKlpBarang.Text, txtKodeBarang.Text)
            If dsBr.Tables("BARANG").Rows.Count > 0 Then
                For i As Integer = 0 To dsBr.Tables("BARANG").Rows.Count - 1
                    Dim sNoFaktur As String = dsBr.Tables("BARANG").Rows(i)("NO_FAKTUR").ToString
                    Dim sRecNumBarang As String = dsBr.Tables("BARANG").Rows(i)("RECNUM").ToString
                    Dim iQtyBR As Double = dsBr.Tables("BARANG").Rows(i)("QTY")
                    Dim iQtyIMEI As Double = GetFieldValue("TADJUSTMENTSTOCKC", "RECNUM_BARANG='" & sRecNumBarang & "'", "IFNULL(COUNT(SN),0)", "")

                    If iQtyBR <> iQtyIMEI Then
                        InsertKetDetil(sProses, "          -> Error Detail Adjustment Stock : " & sNoFaktur & ", Qty barang '" & iQtyBR & "' tidak sama dengan Qty Imei '" & iQtyIMEI & "'")
                    End If
                Next
            End If
        Catch ex As Exception
            InsertKetDetil(sProses, "          -> Error Detail Adjustment Stock : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' For each serial number of the item, reads the rows GetQueryStatusSN builds and flags the
    ''' first pair of consecutive rows with the same MK value, then moves to the next serial.
    ''' Example: rows (MK 1, F1, D1), (MK 0, F2, D2), (MK 0, F3, D3) match at the third row and log
    ''' "Setelah F2 [D2] ada transaksi F3 [D3]".
    ''' </summary>
    Private Sub CekStatusImei()
        Try
            InsertKet("Cek status IMEI...")
            ' This query is built by concatenation, so both text boxes go through EscSql.
            sSQL = "SELECT SN FROM STATUS_SN WHERE KLP='" & EscSql(txtKlpBarang.Text) & "' AND KODE='" & EscSql(txtKodeBarang.Text) & "'"
            Dim dsBr As New DataSet
            dsBr = GetDataSet("SN", sSQL)

            frmProgress.Show()
            frmProgress.Text = "Cek Status IMEI :"
            frmProgress.PB.Properties.Minimum = 0
            ' The bar runs from 0 to one less than the serial count, and the loop steps it once
            ' per serial.
            frmProgress.PB.Properties.Maximum = dsBr.Tables("SN").Rows.Count - 1
            frmProgress.PB.Properties.Step = 1
            frmProgress.PB.Position = 0
            If dsBr.Tables("SN").Rows.Count > 0 Then
                For i As Integer = 0 To dsBr.Tables("SN").Rows.Count - 1
                    Dim sSN As String = dsBr.Tables("SN").Rows(i)("SN").ToString

                    sSQL = GetQueryStatusSN(sSN, False, True, False)
                    Dim dsProses As New DataSet
                    dsProses = GetDataSet("SN", sSQL)
                    If dsProses.Tables("SN").Rows.Count > 0 Then
                        ' sURUT2 starts empty, so the first row can only match when its own MK is
                        ' empty.
                        Dim sURUT As String = ""
                        Dim sURUT2 As String = ""
                        Dim sForm As String = ""
                        Dim sBukti As String = ""

                        Dim sFormOld As String = ""
                        Dim sBuktiOld As String = ""

                        For i1 As Integer = 0 To dsProses.Tables("SN").Rows.Count - 1
                            sURUT = dsProses.Tables("SN").Rows(i1)("MK").ToString
                            sForm = dsProses.Tables("SN").Rows(i1)("NFORM").ToString
                            sBukti = dsProses.Tables("SN").Rows(i1)("BUKTI").ToString

                            ' At most one line is logged per serial. Exit For stops at the first
                            ' repeat, so later repeats for the same serial are not reported.
                            If sURUT = sURUT2 Then
                                InsertKetDetil("Cek status IMEI...", sSN & " : Setelah " & sFormOld & " [" & sBuktiOld & "] ada transaksi " & sForm & " [" & sBukti & "]")
                                Exit For
                            End If
                            ' The previous-row values are updated after the comparison, so each
                            ' row is compared only with the row just before it.
                            sURUT2 = dsProses.Tables("SN").Rows(i1)("MK").ToString
                            sFormOld = dsProses.Tables("SN").Rows(i1)("NFORM").ToString
                            sBuktiOld = dsProses.Tables("SN").Rows(i1)("BUKTI").ToString

                        Next
                    End If

                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    ' Shows how many serials remain after this one. With 5 serials, the first
                    ' shows "4. " and the last shows "0. ".
                    frmProgress.lblInfo.Text = (dsBr.Tables("SN").Rows.Count - 1 - i).ToString & ". " & sSN.ToString
                    frmProgress.lblInfo.Update()
                Next
            End If

            frmProgress.Close()
        Catch ex As Exception
            InsertKet("     -> Error CekStatusImei : " & ex.Message)
            ' Closing here as well keeps the progress form from staying open after an exception.
            frmProgress.Close()
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Writes GridView1 to a text file the user picks. Cancelling the dialog writes nothing.
    ''' </summary>
    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        SaveFileDialog1.Filter = "Files.txt (*.txt)|*.txt"
        SaveFileDialog1.RestoreDirectory = True
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            GridView1.ExportToText(SaveFileDialog1.FileName)
        End If
    End Sub


End Class
