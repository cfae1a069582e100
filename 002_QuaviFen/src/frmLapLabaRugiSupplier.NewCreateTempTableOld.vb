' Rebuilds the LTRLABARUGI table for a profit-and-loss report from the form's filters. It deletes
' the table's rows, then fills it with a series of INSERT ... SELECT statements that are built as
' SQL text and run through ExecuteSQL. Serial-tracked sale lines go in first. Each of those rows
' is then revisited so that later refunds and returns of the same serial number can adjust its
' profit. After that come quantity-based sale, return and POS lines, optional cash-in and cash-out
' entries, and stock-tracked lines, each with totals computed in SQL. Every statement shares the
' form-level sSQL string, the grouping expression written to SORT1 and the escaped filter values
' read at the start.
Imports BELREVEX.CELLULAR
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient

Partial Public Class frmLapLabaRugiSupplier
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Reads every filter straight from the form's controls. It writes TRACKING as '1' for
    ''' per-serial lines, '2' for quantity lines (the TRACKING 2 and 4 sources and POS), '3' for
    ''' cash in and '4' for cash out.
    ''' </summary>
    Private Sub NewCreateTempTableOld()
        ' Any exception closes the progress form and shows its message. Statements that already
        ' ran are not undone here, so after a failure the table can hold only part of the result.
        Try
            '----------------------------------------------------
            'PENJUALAN
            '----------------------------------------------------
            Dim sSQL0 As String = "MPELANGGAN.NAMA"
            ' The chosen grouping is pasted as a raw SQL expression into every SELECT below as
            ' SORT1. Each SELECT evaluates it against its own alias A. Option 5 yields year-first
            ' text, so sorting on SORT1 keeps the days in date order.
            Select Case rgTotal.SelectedIndex
                Case 0 'Nama Pelanggan
                    sSQL0 = "MPELANGGAN.NAMA"
                Case 1 'Nama Kelompok
                    ' The customer group name is looked up per row through the customer code.
                    ' LIMIT 1 keeps the subquery to one value so it can sit in a SELECT list. It
                    ' depends on every source alias A having a PELANGGAN column.
                    sSQL0 = "(SELECT K.NAMA FROM MKLPPELANGGAN K INNER JOIN MPELANGGAN P ON K.KODE=P.KLP WHERE P.KODE=A.PELANGGAN LIMIT 1)"
                Case 2 'Nama SALESMAN
                    sSQL0 = "A.SALESMAN"
                Case 3 'No Faktur
                    sSQL0 = "A.NO_FAKTUR"
                Case 4 'No Referensi
                    sSQL0 = "A.REF"
                Case 5
                    sSQL0 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
            End Select

            ' The filter texts are escaped once here and reused in every block. The emptiness
            ' tests below still check the raw control text, so a filter is added whenever its box
            ' is not blank.
            Dim sPelanggan As String = MySqlHelper.EscapeString(txtPelanggan_d.Text)
            Dim sSalesman As String = MySqlHelper.EscapeString(txtSalesman.Text)
            Dim sGD As String = MySqlHelper.EscapeString(txtGD.Text)
            Dim sFaktur_d As String = MySqlHelper.EscapeString(txtFaktur_d.Text)
            Dim sFaktur_s As String = MySqlHelper.EscapeString(txtFaktur_s.Text)
            Dim sKlpBarang As String = MySqlHelper.EscapeString(txtKlpBarang.Text)
            Dim sKodeBarang As String = MySqlHelper.EscapeString(txtKodeBarang.Text)
            Dim sRef As String = MySqlHelper.EscapeString(txtRef.Text)

            ' Clearing first means each run starts from an empty table. The refund pass below
            ' reads every row in the table, so leftover rows from an earlier run would otherwise
            ' be processed again.
            ExecuteSQL("DELETE FROM LTRLABARUGI")
            ' This first insert leaves out the refund and return columns. The refund pass sets
            ' them only on rows for which it finds later transactions.
            sSQL = "INSERT INTO LTRLABARUGI(SORT1,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING)" & vbCrLf
            ' The per-serial price is HARGA minus the three line discounts, with a NULL discount
            ' counted as 0. Example: HARGA 1,000,000 with discounts 50,000, 0 and NULL gives
            ' HARGA_SN 950,000; with 800,000 from the serial row, LABA_RUGI is 150,000. If
            ' C.HPP_SN is NULL, the subtraction is NULL and IFNULL turns LABA_RUGI into 0 rather
            ' than the full price.
            sSQL += "SELECT " & sSQL0 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,C.RECNUM,C.SN,IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0) AS HARGA_SN,IFNULL(C.HPP_SN,0) AS HPP_SN,IFNULL((B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)))-C.HPP_SN,0) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'1' AS TRACKING FROM TJUALA A" & vbCrLf
            sSQL += "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL += "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            sSQL += "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            ' Joining the serial detail table gives one row per serial number, so a three-unit
            ' line becomes three rows. That is why QTY is forced to 1 when the line is
            ' serial-tracked, and why HARGA_SN is not multiplied by quantity here.
            sSQL += "INNER JOIN TJUALC C ON B.RECNUM=C.RECNUM_BARANG" & vbCrLf
            ' DATE() drops the time part before comparing, so sales at any hour of both the first
            ' and the last chosen day are included.
            sSQL += "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If txtPelanggan_d.Text <> "" Then
                sSQL += "AND A.PELANGGAN='" & sPelanggan & "' " & vbCrLf
            End If
            If txtSalesman.Text <> "" Then
                sSQL += "AND A.SALESMAN='" & sSalesman & "' " & vbCrLf
            End If
            If txtGD.Text <> "" Then
                sSQL += "AND B.GD='" & sGD & "' " & vbCrLf
            End If
            ' With only the start invoice filled, the match is exact. With both filled, it is a
            ' text range. An end value without a start value adds no condition at all.
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL += "AND A.NO_FAKTUR='" & sFaktur_d & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL += "AND A.NO_FAKTUR BETWEEN '" & sFaktur_d & "' AND '" & sFaktur_s & "' " & vbCrLf
            End If
            ' A product code narrows the result to the exact group and code pair. Only when no
            ' code is given does the group box apply, and then it widens to every group whose
            ' INISIAL starts with the chosen group's INISIAL.
            If txtKodeBarang.Text <> "" Then
                sSQL += "AND B.KLP='" & sKlpBarang & "' AND B.KODE='" & sKodeBarang & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    ' The chosen group's INISIAL is read from MKLPBARANG and escaped again before
                    ' being placed in the LIKE pattern, because the value comes from the database
                    ' rather than the form.
                    Dim inisial As String = MySqlHelper.EscapeString(GetFieldValue("MKLPBARANG", "KODE='" & sKlpBarang & "'", "INISIAL", "").ToString)
                    sSQL += "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & inisial & "%')" & vbCrLf
                End If
            End If
            ' The reference text matches anywhere inside REF. Ticking chkKecuali turns the same
            ' test into an exclusion.
            If txtRef.Text <> "" Then
                If chkKecuali.Checked = True Then
                    sSQL += "AND A.REF NOT LIKE '%" & sRef & "%' " & vbCrLf
                Else
                    sSQL += "AND A.REF LIKE '%" & sRef & "%' " & vbCrLf
                End If
            End If
            ' UNION ALL keeps every row from both sources, including rows that happen to be
            ' identical.
            sSQL += "UNION ALL" & vbCrLf
            '---Replace
            sSQL += "SELECT " & sSQL0 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,C.RECNUM,C.SN,IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0) AS HARGA_SN,IFNULL(C.HPP_SN,0) AS HPP_SN,IFNULL((B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)))-C.HPP_SN,0) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'1' AS TRACKING FROM TGANTIRETURA A" & vbCrLf
            sSQL += "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL += "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            sSQL += "INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL += "INNER JOIN TGANTIRETURC C ON B.RECNUM=C.RECNUM_BARANG" & vbCrLf
            ' Each UNION branch needs its own WHERE clause, so the date and filter conditions are
            ' rebuilt for this source.
            sSQL += "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If txtPelanggan_d.Text <> "" Then
                sSQL += "AND A.PELANGGAN='" & sPelanggan & "' " & vbCrLf
            End If
            If txtSalesman.Text <> "" Then
                sSQL += "AND A.SALESMAN='" & sSalesman & "' " & vbCrLf
            End If
            If txtGD.Text <> "" Then
                sSQL += "AND B.GD='" & sGD & "' " & vbCrLf
            End If
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL += "AND A.NO_FAKTUR='" & sFaktur_d & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL += "AND A.NO_FAKTUR BETWEEN '" & sFaktur_d & "' AND '" & sFaktur_s & "' " & vbCrLf
            End If
            If txtKodeBarang.Text <> "" Then
                sSQL += "AND B.KLP='" & sKlpBarang & "' AND B.KODE='" & sKodeBarang & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    Dim inisial As String = MySqlHelper.EscapeString(GetFieldValue("MKLPBARANG", "KODE='" & sKlpBarang & "'", "INISIAL", "").ToString)
                    sSQL += "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & inisial & "%')" & vbCrLf
                End If
            End If
            If txtRef.Text <> "" Then
                If chkKecuali.Checked = True Then
                    sSQL += "AND A.REF NOT LIKE '%" & sRef & "%' " & vbCrLf
                Else
                    sSQL += "AND A.REF LIKE '%" & sRef & "%' " & vbCrLf
                End If
            End If
            sSQL += "UNION ALL" & vbCrLf
            '---PENJUALAN SERVICE
            sSQL += "SELECT " & sSQL0 & " AS SORT1,A.NO_FAKTUR,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,'' AS SALESMAN,A.KLP,A.KODE,A.NAMA,A.GD,1 AS QTY,MBARANG.SATUAN,A.HARGA,0 AS DISC,A.HARGA AS TOTAL,1 AS RECNUM,SN_LAMA AS SN,A.HARGA AS HARGA_SN,IFNULL(A.HPP_SN,0) AS HPP_SN,A.HARGA-IFNULL(A.HPP_SN,0) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'1' AS TRACKING FROM TTUKARSNJUAL A" & vbCrLf
            ' The unit of measure is taken from the item master, joined on both group and code.
            sSQL += "INNER JOIN MBARANG ON A.KLP=MBARANG.KLP AND A.KODE=MBARANG.KODE" & vbCrLf
            sSQL += "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL += "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            ' No salesman filter is added for this source. The warehouse and item filters test
            ' header columns A.GD, A.KLP and A.KODE instead of line columns.
            If txtPelanggan_d.Text <> "" Then
                sSQL += "AND A.PELANGGAN='" & sPelanggan & "' " & vbCrLf
            End If
            If txtGD.Text <> "" Then
                sSQL += "AND A.GD='" & sGD & "' " & vbCrLf
            End If
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL += "AND A.NO_FAKTUR='" & sFaktur_d & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL += "AND A.NO_FAKTUR BETWEEN '" & sFaktur_d & "' AND '" & sFaktur_s & "' " & vbCrLf
            End If
            If txtKodeBarang.Text <> "" Then
                sSQL += "AND A.KLP='" & sKlpBarang & "' AND A.KODE='" & sKodeBarang & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    Dim inisial As String = MySqlHelper.EscapeString(GetFieldValue("MKLPBARANG", "KODE='" & sKlpBarang & "'", "INISIAL", "").ToString)
                    sSQL += "AND A.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & inisial & "%')" & vbCrLf
                End If
            End If
            If txtRef.Text <> "" Then
                If chkKecuali.Checked = True Then
                    sSQL += "AND A.REF NOT LIKE '%" & sRef & "%' " & vbCrLf
                Else
                    sSQL += "AND A.REF LIKE '%" & sRef & "%' " & vbCrLf
                End If
            End If

            ' All three serial sources go in as one statement. The refund pass below relies on the
            ' table holding only these rows at this point.
            ExecuteSQL(sSQL)

            '----------------------------------------------------
            'REFUND
            '----------------------------------------------------
            frmProgress.Show()
            ' The progress form is shown before the snapshot query, so it is visible even when no
            ' rows are found.
            frmProgress.Text = "Proses Hitung Refund per IMEI : Please wait..."
            ' Snapshot of the serial rows just inserted. Rows added later in this method are never
            ' part of it, so only per-serial lines get refund and return adjustments.
            sSQL = "SELECT BUKTI,TGL,SN,RECNUM,HARGA_SN FROM LTRLABARUGI"
            Dim ds As New DataSet
            ds = GetDataSet("SN", sSQL)
            ' With no rows, the progress bar is never configured and the form is closed straight
            ' away.
            If ds.Tables("SN").Rows.Count > 0 Then
                frmProgress.PB.Properties.Minimum = 0
                ' Maximum equals the row count, and each row calls PerformStep once, so the bar is
                ' full when the last row is done.
                frmProgress.PB.Properties.Maximum = ds.Tables("SN").Rows.Count
                frmProgress.PB.Properties.Step = 1
                frmProgress.PB.Position = 0

                For j As Integer = 0 To ds.Tables("SN").Rows.Count - 1
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    ' Shows how many rows remain: with 100 rows, the first pass shows 99 and the
                    ' last shows 0.
                    frmProgress.lblInfo.Text = (ds.Tables("SN").Rows.Count - 1 - j).ToString("#,##0")
                    frmProgress.lblInfo.Update()
                    ' BUKTI and RECNUM identify the row to update; SN finds later transactions for
                    ' the same unit.
                    Dim sSN As String = MySqlHelper.EscapeString(ds.Tables("SN").Rows(j).Item("SN").ToString)
                    Dim sBukti As String = MySqlHelper.EscapeString(ds.Tables("SN").Rows(j).Item("BUKTI").ToString)
                    Dim sRecnum As String = MySqlHelper.EscapeString(ds.Tables("SN").Rows(j).Item("RECNUM").ToString)
                    ' The three sources are wrapped in derived table T1 so the combined set can be
                    ' ordered by INPOS.
                    sSQL = "SELECT * FROM(" & vbCrLf
                    ' Only refunds and returns for the same serial dated after the sale's time
                    ' count, so one later that same day matches. SN alone is compared, not the item.
                    sSQL += "SELECT '1' AS JTRANS,A.NO_NOTA AS NO_FAKTUR,A.TGL,B.HARGA_LAMA-B.HARGA AS HARGA,C.SN,C.INPOS FROM TREFUNDBELIA A INNER JOIN TREFUNDBELIB B ON A.NO_NOTA=B.NO_NOTA INNER JOIN TREFUNDBELIC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & sSN & "' AND A.TGL>'" & CDate(ds.Tables("SN").Rows(j).Item("TGL")).ToString("yyyy/MM/dd HH:mm:ss") & "' " & vbCrLf
                    sSQL += "UNION ALL" & vbCrLf
                    ' JTRANS '1' is the buy-side refund and '2' the sale-side refund. Both take
                    ' HARGA as the old price minus the new one, so a price cut from 500,000 to
                    ' 450,000 adds 50,000.
                    sSQL += "SELECT '2' AS JTRANS,A.NO_NOTA AS NO_FAKTUR,A.TGL,B.HARGA_LAMA-B.HARGA AS HARGA,C.SN,C.INPOS FROM TREFUNDJUALA A INNER JOIN TREFUNDJUALB B ON A.NO_NOTA=B.NO_NOTA INNER JOIN TREFUNDJUALC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & sSN & "' AND A.TGL>'" & CDate(ds.Tables("SN").Rows(j).Item("TGL")).ToString("yyyy/MM/dd HH:mm:ss") & "' " & vbCrLf
                    sSQL += "UNION ALL" & vbCrLf
                    ' Returns are marked JTRANS '3'. The loop below ignores this HARGA and uses
                    ' the sale row's own HARGA_SN as the returned amount.
                    sSQL += "SELECT '3' AS JTRANS,A.NO_FAKTUR,A.TGL,B.HARGA AS HARGA,C.SN,C.INPOS FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TRETURJUALC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & sSN & "' AND A.TGL>'" & CDate(ds.Tables("SN").Rows(j).Item("TGL")).ToString("yyyy/MM/dd HH:mm:ss") & "' " & vbCrLf
                    sSQL += ") T1" & vbCrLf
                    ' Ordering by INPOS decides which refunds are counted before a return is
                    ' reached, because a return ends the scan for that serial.
                    sSQL += "ORDER BY T1.INPOS" & vbCrLf
                    Dim ds_ As New DataSet
                    ' One query runs per serial row, so run time grows with the number of serial
                    ' lines in the chosen range.
                    ds_ = GetDataSet("REFUND", sSQL)
                    ' Rows with no later refund or return keep exactly the values written by the
                    ' insert.
                    If ds_.Tables("REFUND").Rows.Count > 0 Then
                        Dim sBeli As Double = 0
                        Dim sJual As Double = 0
                        Dim sReff As String = ""
                        Dim sReturHarga As Double = 0
                        Dim sReturFaktur As String = ""
                        ' sBeli sums the buy-side refund differences and sJual the sale-side ones.
                        ' sReff lists their document numbers, each followed by a semicolon.
                        For ii As Integer = 0 To ds_.Tables("REFUND").Rows.Count - 1
                            Select Case ds_.Tables("REFUND").Rows(ii).Item("JTRANS").ToString
                                Case "1" 'Pembelian
                                    sBeli += CDbl(ds_.Tables("REFUND").Rows(ii).Item("HARGA"))
                                Case "2" 'Penjualan
                                    sJual += CDbl(ds_.Tables("REFUND").Rows(ii).Item("HARGA"))
                            End Select
                            ' Return documents are left out of REFUND_KET; their number is written
                            ' to RETUR_KET instead.
                            If ds_.Tables("REFUND").Rows(ii).Item("JTRANS").ToString <> "3" Then
                                sReff += ds_.Tables("REFUND").Rows(ii).Item("NO_FAKTUR").ToString & ";"
                            End If
                            If ds_.Tables("REFUND").Rows(ii).Item("JTRANS").ToString = "3" Then
                                ' A return closes out the unit. RETUR takes the sold price, HPP_SN
                                ' is set equal to it and LABA_RUGI to 0. The refund columns are
                                ' reset to 0 even if earlier rows already wrote refund totals.
                                sReturHarga = CDbl(ds.Tables("SN").Rows(j).Item("HARGA_SN"))
                                sReturFaktur = ds_.Tables("REFUND").Rows(ii).Item("NO_FAKTUR").ToString
                                ' Numbers are formatted with InvariantCulture so the decimal
                                ' separator in the SQL text is a dot, whatever the machine's
                                ' regional settings.
                                sSQL = "UPDATE LTRLABARUGI SET REFUND_BELI=0,REFUND_JUAL=0,REFUND_KET='',RETUR=" & sReturHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",RETUR_KET='" & MySqlHelper.EscapeString(sReturFaktur) & "',HPP_SN=" & CDbl(ds.Tables("SN").Rows(j).Item("HARGA_SN")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",LABA_RUGI=0 WHERE BUKTI='" & sBukti & "' AND RECNUM='" & sRecnum & "'"
                                ExecuteSQL(sSQL)
                                ' Exit For skips any transactions for this serial that come after
                                ' the return in INPOS order.
                                Exit For
                            End If
                            'baru Exit dlm kondisi
                            sSQL = "UPDATE LTRLABARUGI SET REFUND_BELI=" & sBeli.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",REFUND_JUAL=" & sJual.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",REFUND_KET='" & MySqlHelper.EscapeString(sReff) & "',RETUR=0,RETUR_KET='',LABA_RUGI=(HARGA_SN+" & sJual.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")-(HPP_SN+" & sBeli.ToString(System.Globalization.CultureInfo.InvariantCulture) & ") WHERE BUKTI='" & sBukti & "' AND RECNUM='" & sRecnum & "'"
                            ExecuteSQL(sSQL)
                            ' Lets the form repaint during long runs. It is reached only after a
                            ' refund update, never after a return.
                            Application.DoEvents()
                        Next
                    End If
                Next
            End If
            ' Closed after the pass whether or not any rows were found.
            frmProgress.Close()

            '----------------------------------------------------
            'JASA SERVICES (TIDAK TERKAIT DENGAN IMEI)
            '----------------------------------------------------
            sSQL = "INSERT INTO LTRLABARUGI(SORT1,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,REFUND_KET,REFUND_BELI,REFUND_JUAL,RETUR_KET,RETUR)" & vbCrLf
            ' For quantity lines, HARGA_SN, HPP_SN and LABA_RUGI are line totals: the per-unit
            ' value times B.QTY, with cost taken from HPP_T2. Example: QTY 3 at a net price of
            ' 10,000 with HPP_T2 7,000 gives 30,000, 21,000 and 9,000. RECNUM is the line's own
            ' RECNUM, and SN is blank.
            sSQL += "SELECT " & sSQL0 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY AS HARGA_SN,IFNULL(B.HPP_T2,0)*B.QTY AS HPP_SN,IFNULL((B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)))-IFNULL(B.HPP_T2,0),0)*B.QTY AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TJUALA A" & vbCrLf
            sSQL += "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL += "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            sSQL += "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            ' Only TRACKING '2' lines come from these tables here. The '4' lines are inserted in
            ' their own block further down with a different cost column.
            sSQL += "WHERE B.TRACKING='2'" & vbCrLf
            sSQL += "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If txtPelanggan_d.Text <> "" Then
                sSQL += "AND A.PELANGGAN='" & sPelanggan & "' " & vbCrLf
            End If
            If txtSalesman.Text <> "" Then
                sSQL += "AND A.SALESMAN='" & sSalesman & "' " & vbCrLf
            End If
            If txtGD.Text <> "" Then
                sSQL += "AND B.GD='" & sGD & "' " & vbCrLf
            End If
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL += "AND A.NO_FAKTUR='" & sFaktur_d & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL += "AND A.NO_FAKTUR BETWEEN '" & sFaktur_d & "' AND '" & sFaktur_s & "' " & vbCrLf
            End If
            If txtKodeBarang.Text <> "" Then
                sSQL += "AND B.KLP='" & sKlpBarang & "' AND B.KODE='" & sKodeBarang & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    Dim inisial As String = MySqlHelper.EscapeString(GetFieldValue("MKLPBARANG", "KODE='" & sKlpBarang & "'", "INISIAL", "").ToString)
                    sSQL += "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & inisial & "%')" & vbCrLf
                End If
            End If
            If txtRef.Text <> "" Then
                If chkKecuali.Checked = True Then
                    sSQL += "AND A.REF NOT LIKE '%" & sRef & "%' " & vbCrLf
                Else
                    sSQL += "AND A.REF LIKE '%" & sRef & "%' " & vbCrLf
                End If
            End If
            sSQL += "UNION ALL" & vbCrLf
            ' Replacement documents use the same quantity formulas and filters as sales.
            sSQL += "SELECT " & sSQL0 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY AS HARGA_SN,IFNULL(B.HPP_T2,0)*B.QTY AS HPP_SN,IFNULL((B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)))-IFNULL(B.HPP_T2,0),0)*B.QTY AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TGANTIRETURA A" & vbCrLf
            sSQL += "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL += "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            sSQL += "INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL += "WHERE B.TRACKING='2'" & vbCrLf
            sSQL += "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If txtPelanggan_d.Text <> "" Then
                sSQL += "AND A.PELANGGAN='" & sPelanggan & "' " & vbCrLf
            End If
            If txtSalesman.Text <> "" Then
                sSQL += "AND A.SALESMAN='" & sSalesman & "' " & vbCrLf
            End If
            If txtGD.Text <> "" Then
                sSQL += "AND B.GD='" & sGD & "' " & vbCrLf
            End If
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL += "AND A.NO_FAKTUR='" & sFaktur_d & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL += "AND A.NO_FAKTUR BETWEEN '" & sFaktur_d & "' AND '" & sFaktur_s & "' " & vbCrLf
            End If
            If txtKodeBarang.Text <> "" Then
                sSQL += "AND B.KLP='" & sKlpBarang & "' AND B.KODE='" & sKodeBarang & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    Dim inisial As String = MySqlHelper.EscapeString(GetFieldValue("MKLPBARANG", "KODE='" & sKlpBarang & "'", "INISIAL", "").ToString)
                    sSQL += "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & inisial & "%')" & vbCrLf
                End If
            End If
            If txtRef.Text <> "" Then
                If chkKecuali.Checked = True Then
                    sSQL += "AND A.REF NOT LIKE '%" & sRef & "%' " & vbCrLf
                Else
                    sSQL += "AND A.REF LIKE '%" & sRef & "%' " & vbCrLf
                End If
            End If
            sSQL += "UNION ALL" & vbCrLf
            ' Returns enter with QTY, HARGA_SN and HPP_SN all negated and LABA_RUGI fixed at 0.
            ' Sales value and cost both drop by the returned net value while profit is unchanged.
            ' Example: 2 units at a net 10,000 give -20,000 for both.
            sSQL += "SELECT " & sSQL0 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,B.QTY*-1 AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,(IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY)*-1 AS HARGA_SN,(IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY)*-1 AS HPP_SN,0 AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TRETURJUALA A" & vbCrLf
            sSQL += "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL += "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            sSQL += "INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL += "WHERE B.TRACKING='2'" & vbCrLf
            sSQL += "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If txtPelanggan_d.Text <> "" Then
                sSQL += "AND A.PELANGGAN='" & sPelanggan & "' " & vbCrLf
            End If
            If txtSalesman.Text <> "" Then
                sSQL += "AND A.SALESMAN='" & sSalesman & "' " & vbCrLf
            End If
            If txtGD.Text <> "" Then
                sSQL += "AND B.GD='" & sGD & "' " & vbCrLf
            End If
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL += "AND A.NO_FAKTUR='" & sFaktur_d & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL += "AND A.NO_FAKTUR BETWEEN '" & sFaktur_d & "' AND '" & sFaktur_s & "' " & vbCrLf
            End If
            If txtKodeBarang.Text <> "" Then
                sSQL += "AND B.KLP='" & sKlpBarang & "' AND B.KODE='" & sKodeBarang & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    Dim inisial As String = MySqlHelper.EscapeString(GetFieldValue("MKLPBARANG", "KODE='" & sKlpBarang & "'", "INISIAL", "").ToString)
                    sSQL += "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & inisial & "%')" & vbCrLf
                End If
            End If
            If txtRef.Text <> "" Then
                If chkKecuali.Checked = True Then
                    sSQL += "AND A.REF NOT LIKE '%" & sRef & "%' " & vbCrLf
                Else
                    sSQL += "AND A.REF LIKE '%" & sRef & "%' " & vbCrLf
                End If
            End If
            sSQL += "UNION ALL" & vbCrLf
            'SEVICE POS
            sSQL += "SELECT " & sSQL0 & " AS SORT1,A.INV AS BUKTI,'' AS REF,A.TGL,CASE WHEN IFNULL(A.PELANGGAN,'')='' THEN 'UMUM' ELSE A.PELANGGAN END AS RELASI,CASE WHEN IFNULL(A.PELANGGAN,'')='' THEN 'UMUM' ELSE MPELANGGAN.NAMA END AS NRELASI,A.KASIR AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,B.QTY,B.UNIT AS SATUAN,B.HARGA,B.TOTAL_DISC AS DISC,B.TOTAL_GRID,B.ID AS RECNUM,'' AS SN,IFNULL(B.HARGA,0)*B.QTY AS HARGA_SN,IFNULL(B.HPP_T2,0)*B.QTY AS HPP_SN,(IFNULL(B.HARGA,0)-IFNULL(B.HPP_T2,0))*B.QTY AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TPOSA A" & vbCrLf
            ' LEFT JOIN keeps POS sales whose customer has no master record. An INNER JOIN would
            ' drop these walk-in sales.
            sSQL += "LEFT JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL += "INNER JOIN TPOSB B ON A.INV=B.INV" & vbCrLf
            sSQL += "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            ' POS rows take only the customer, warehouse, invoice and item filters, and the
            ' invoice filter tests INV. Salesman and reference filters are not applied to them.
            If txtPelanggan_d.Text <> "" Then
                sSQL += "AND A.PELANGGAN='" & sPelanggan & "' " & vbCrLf
            End If
            If txtGD.Text <> "" Then
                sSQL += "AND B.GD='" & sGD & "' " & vbCrLf
            End If
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL += "AND A.INV='" & sFaktur_d & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL += "AND A.INV BETWEEN '" & sFaktur_d & "' AND '" & sFaktur_s & "' " & vbCrLf
            End If
            If txtKodeBarang.Text <> "" Then
                sSQL += "AND B.KLP='" & sKlpBarang & "' AND B.KODE='" & sKodeBarang & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    Dim inisial As String = MySqlHelper.EscapeString(GetFieldValue("MKLPBARANG", "KODE='" & sKlpBarang & "'", "INISIAL", "").ToString)
                    sSQL += "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & inisial & "%')" & vbCrLf
                End If
            End If

            ' The four quantity sources are inserted together as one statement.
            ExecuteSQL(sSQL)

            '---KAS MASUK HARUS DICEK DENGAN FITUR LABA RUGI
            If CheckEdit1.Checked = True Then
                sSQL = "INSERT INTO LTRLABARUGI(SORT1,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,REFUND_KET,REFUND_BELI,REFUND_JUAL,RETUR_KET,RETUR)" & vbCrLf
                ' Each cash detail line becomes one row whose full NILAI counts as both sale value
                ' and profit, with zero cost.
                sSQL += "SELECT 'KAS MASUK' AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,'KAS MASUK' AS RELASI,'KAS MASUK' AS NRELASI,'' AS SALESMAN,'' AS KLP,'' AS KODE,B.PERINCIAN AS NAMA,'' AS GD,1 AS QTY,'' AS SATUAN,B.NILAI AS HARGA,0 AS DISC,B.NILAI AS TOTAL,B.RECNUM,'' AS SN,B.NILAI AS HARGA_SN,0 AS HPP_SN,B.NILAI AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'3' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TKAS A INNER JOIN TKASDETIL B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                ' JFORM '1' selects cash-in documents, limited to those with LINK_LR equal to 0.
                ' Only the date, invoice and reference filters apply to cash rows.
                sSQL += "WHERE A.JFORM='1' AND A.LINK_LR=0" & vbCrLf
                sSQL += "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL += "AND A.NO_FAKTUR='" & sFaktur_d & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL += "AND A.NO_FAKTUR BETWEEN '" & sFaktur_d & "' AND '" & sFaktur_s & "' " & vbCrLf
                End If

                If txtRef.Text <> "" Then
                    If chkKecuali.Checked = True Then
                        sSQL += "AND A.REF NOT LIKE '%" & sRef & "%' " & vbCrLf
                    Else
                        sSQL += "AND A.REF LIKE '%" & sRef & "%' " & vbCrLf
                    End If
                End If

                ExecuteSQL(sSQL)
            End If

            'TRACKING STOK
            sSQL = "INSERT INTO LTRLABARUGI(SORT1,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,REFUND_KET,REFUND_BELI,REFUND_JUAL,RETUR_KET,RETUR)" & vbCrLf
            ' Stock-tracked lines (source TRACKING '4') are stored with TRACKING '2' and costed
            ' from B.HPP rather than HPP_T2. LABA_RUGI is the net sale total minus HPP times QTY.
            sSQL += "SELECT " & sSQL0 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY AS HARGA_SN,IFNULL(B.HPP,0)*B.QTY AS HPP_SN,(IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY)-(IFNULL(B.HPP,0)*B.QTY) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TJUALA A" & vbCrLf
            sSQL += "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL += "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            sSQL += "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL += "WHERE B.TRACKING='4'" & vbCrLf
            sSQL += "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If txtPelanggan_d.Text <> "" Then
                sSQL += "AND A.PELANGGAN='" & sPelanggan & "' " & vbCrLf
            End If
            If txtSalesman.Text <> "" Then
                sSQL += "AND A.SALESMAN='" & sSalesman & "' " & vbCrLf
            End If
            If txtGD.Text <> "" Then
                sSQL += "AND B.GD='" & sGD & "' " & vbCrLf
            End If
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL += "AND A.NO_FAKTUR='" & sFaktur_d & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL += "AND A.NO_FAKTUR BETWEEN '" & sFaktur_d & "' AND '" & sFaktur_s & "' " & vbCrLf
            End If
            If txtKodeBarang.Text <> "" Then
                sSQL += "AND B.KLP='" & sKlpBarang & "' AND B.KODE='" & sKodeBarang & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    Dim inisial As String = MySqlHelper.EscapeString(GetFieldValue("MKLPBARANG", "KODE='" & sKlpBarang & "'", "INISIAL", "").ToString)
                    sSQL += "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & inisial & "%')" & vbCrLf
                End If
            End If
            If txtRef.Text <> "" Then
                If chkKecuali.Checked = True Then
                    sSQL += "AND A.REF NOT LIKE '%" & sRef & "%' " & vbCrLf
                Else
                    sSQL += "AND A.REF LIKE '%" & sRef & "%' " & vbCrLf
                End If
            End If
            sSQL += "UNION ALL" & vbCrLf
            ' Returns of stock-tracked lines negate QTY, sale value, cost and profit alike, so
            ' unlike the return block above they also take back the profit. Example: one unit sold
            ' at a net 10,000 with HPP 7,000 adds -10,000, -7,000 and -3,000 when returned.
            sSQL += "SELECT " & sSQL0 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,(CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END)*-1 AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,(IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY)*-1 AS HARGA_SN,(IFNULL(B.HPP,0)*B.QTY)*-1 AS HPP_SN,((IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY)-(IFNULL(B.HPP,0)*B.QTY))*-1 AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TRETURJUALA A" & vbCrLf
            sSQL += "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL += "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            sSQL += "INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL += "WHERE B.TRACKING='4'" & vbCrLf
            sSQL += "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If txtPelanggan_d.Text <> "" Then
                sSQL += "AND A.PELANGGAN='" & sPelanggan & "' " & vbCrLf
            End If
            If txtSalesman.Text <> "" Then
                sSQL += "AND A.SALESMAN='" & sSalesman & "' " & vbCrLf
            End If
            If txtGD.Text <> "" Then
                sSQL += "AND B.GD='" & sGD & "' " & vbCrLf
            End If
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL += "AND A.NO_FAKTUR='" & sFaktur_d & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL += "AND A.NO_FAKTUR BETWEEN '" & sFaktur_d & "' AND '" & sFaktur_s & "' " & vbCrLf
            End If
            If txtKodeBarang.Text <> "" Then
                sSQL += "AND B.KLP='" & sKlpBarang & "' AND B.KODE='" & sKodeBarang & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    Dim inisial As String = MySqlHelper.EscapeString(GetFieldValue("MKLPBARANG", "KODE='" & sKlpBarang & "'", "INISIAL", "").ToString)
                    sSQL += "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & inisial & "%')" & vbCrLf
                End If
            End If
            If txtRef.Text <> "" Then
                If chkKecuali.Checked = True Then
                    sSQL += "AND A.REF NOT LIKE '%" & sRef & "%' " & vbCrLf
                Else
                    sSQL += "AND A.REF LIKE '%" & sRef & "%' " & vbCrLf
                End If
            End If

            ' The stock-tracked sales and returns go in as one statement.
            ExecuteSQL(sSQL)

            '---KAS KELUAR HARUS DICEK DENGAN FITUR LABA RUGI
            If CheckEdit2.Checked = True Then
                sSQL = "INSERT INTO LTRLABARUGI(SORT1,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,REFUND_KET,REFUND_BELI,REFUND_JUAL,RETUR_KET,RETUR)" & vbCrLf
                ' NILAI is negated in TOTAL, HARGA_SN and LABA_RUGI so spending lowers the summed
                ' profit, while HARGA keeps the positive amount. JFORM '2' selects these
                ' documents.
                sSQL += "SELECT 'KAS KELUAR' AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,'KAS KELUAR' AS RELASI,'KAS KELUAR' AS NRELASI,'' AS SALESMAN,'' AS KLP,'' AS KODE,B.PERINCIAN AS NAMA,'' AS GD,1 AS QTY,'' AS SATUAN,B.NILAI AS HARGA,0 AS DISC,B.NILAI*-1 AS TOTAL,B.RECNUM,'' AS SN,B.NILAI*-1 AS HARGA_SN,0 AS HPP_SN,B.NILAI*-1 AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'4' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TKAS A INNER JOIN TKASDETIL B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL += "WHERE A.JFORM='2' AND A.LINK_LR=0" & vbCrLf
                sSQL += "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL += "AND A.NO_FAKTUR='" & sFaktur_d & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL += "AND A.NO_FAKTUR BETWEEN '" & sFaktur_d & "' AND '" & sFaktur_s & "' " & vbCrLf
                End If
                If txtRef.Text <> "" Then
                    If chkKecuali.Checked = True Then
                        sSQL += "AND A.REF NOT LIKE '%" & sRef & "%' " & vbCrLf
                    Else
                        sSQL += "AND A.REF LIKE '%" & sRef & "%' " & vbCrLf
                    End If
                End If
                ExecuteSQL(sSQL)
            End If
        Catch ex As Exception
            ' Close runs here even when the error happened before the progress form was shown.
            frmProgress.Close()
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
