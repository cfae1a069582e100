' Rebuilds the report table LTRLABARUGI from scratch for the chosen date range and form filters,
' writing one row per sold serial or sold line with its sale value, cost and profit.
' Serial-tracked lines from sales, exchange sales and serial swaps go in first as TRACKING '1'. A
' pass over those rows then looks up later refunds and returns on the same serial and rewrites
' each row's refund, return and profit columns. Only after that pass are quantity-tracked sales,
' exchange sales, sales returns, POS lines and service lines added as TRACKING '2', along with
' optional cash-in ('3') and cash-out ('4') rows, so the pass touches serial rows alone. The sort
' expression, escaped filter texts and the DETIL flag are built once and reused by every branch.
Imports BELREVEX.CELLULAR
Imports BELREVEX.GRID
Imports BELREVEX.OBJECTBS
Imports BELREVEX.OBJECTBS.PosBS
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors.Repository
Imports MySql.Data.MySqlClient

Partial Public Class frmLapKomisiSales
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Reads every filter straight from the form's controls, so it runs on the UI thread. Its only
    ''' output is the set of rows left in LTRLABARUGI. Each ExecuteSQL call runs as a separate
    ''' statement with no enclosing transaction.
    ''' </summary>
    Private Sub NewCreateTempTableOld()
        Try
            ' Default sort, kept when rgTotal has no selection or an index outside 0 to 5.
            Dim SORT As String = "MPELANGGAN.NAMA"

            ' The chosen text is pasted verbatim as the SORT1 column of each SELECT. It may
            ' therefore only use the alias A and the table MPELANGGAN, which every sales branch
            ' joins. The serial swap and POS branches first rewrite the column names they lack.
            Select Case rgTotal.SelectedIndex
                Case 0
                    SORT = "MPELANGGAN.NAMA"
                Case 1
                    ' Scalar subquery that returns the customer's group name. LIMIT 1 keeps it to
                    ' one value even if several joined rows match, because a scalar subquery that
                    ' returns more than one row is an error in MySQL.
                    SORT = "(SELECT K.NAMA FROM MKLPPELANGGAN K INNER JOIN MPELANGGAN P ON K.KODE=P.KLP WHERE P.KODE=A.PELANGGAN LIMIT 1)"
                Case 2
                    ' Sorts by the salesman code, while the SALESMAN column itself is filled with
                    ' the salesman's name from MSALESMAN.
                    SORT = "A.SALESMAN"
                Case 3
                    SORT = "A.NO_FAKTUR"
                Case 4
                    SORT = "A.REF"
                Case 5
                    ' SORT1 holds text in year/month/day form, so sorting on it orders by date.
                    SORT = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
            End Select

            ' The filter texts are escaped once here because each is later placed inside
            ' single-quoted SQL literals in up to nine branches. The unescaped Text is still used
            ' for the empty checks.
            Dim sPelanggan As String = MySqlHelper.EscapeString(txtPelanggan_d.Text)
            Dim sSalesman As String = MySqlHelper.EscapeString(txtSalesman.Text)
            Dim sGD As String = MySqlHelper.EscapeString(txtGD.Text)
            Dim sFakturD As String = MySqlHelper.EscapeString(txtFaktur_d.Text)
            Dim sFakturS As String = MySqlHelper.EscapeString(txtFaktur_s.Text)
            Dim sKlp As String = MySqlHelper.EscapeString(txtKlpBarang.Text)
            Dim sKode As String = MySqlHelper.EscapeString(txtKodeBarang.Text)
            Dim sRef As String = MySqlHelper.EscapeString(txtRef.Text)

            ' Every run starts from an empty table, so the later UPDATEs keyed on BUKTI and RECNUM
            ' only meet rows inserted by this run.
            ExecuteSQL("DELETE FROM LTRLABARUGI")

            ' INSERT ... SELECT matches columns by position, not by alias. Each SELECT joined
            ' below must therefore list exactly these 23 values in this order.
            sSQL = "INSERT INTO LTRLABARUGI(SORT1,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING)" & vbCrLf
            ' The join to the C table yields one row per serial, so QTY is forced to 1 for tracked
            ' lines. HARGA_SN is the unit price less the three discounts, with missing discounts
            ' treated as 0. For example, HARGA 1,000,000 with NILAI_DISC1 50,000 and NULL for the
            ' others gives 950,000; with C.HPP_SN 800,000, LABA_RUGI is 150,000. A NULL C.HPP_SN
            ' makes the outer IFNULL return 0 for LABA_RUGI.
            sSQL = sSQL & "SELECT " & SORT & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,C.RECNUM,C.SN,IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0) AS HARGA_SN,IFNULL(C.HPP_SN,0) AS HPP_SN,IFNULL((B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)))-C.HPP_SN,0) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'1' AS TRACKING FROM TJUALA A" & vbCrLf
            ' Inner joins drop any sale whose customer or salesman code has no master row.
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "INNER JOIN TJUALC C ON B.RECNUM=C.RECNUM_BARANG" & vbCrLf
            ' DATE() strips the time, so BETWEEN includes the whole of both end days. A sale late
            ' in the evening of the last day still counts.
            sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            ' An empty box adds no condition, so that filter is simply not applied.
            If txtPelanggan_d.Text <> "" Then sSQL = sSQL & "AND A.PELANGGAN='" & sPelanggan & "' " & vbCrLf
            If txtSalesman.Text <> "" Then sSQL = sSQL & "AND A.SALESMAN='" & sSalesman & "' " & vbCrLf
            If txtGD.Text <> "" Then sSQL = sSQL & "AND B.GD='" & sGD & "' " & vbCrLf
            ' With only the start invoice filled, this matches that single invoice. With both
            ' filled, it matches a string range. With only the end invoice filled, no invoice
            ' condition is added.
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR='" & sFakturD & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & sFakturD & "' AND '" & sFakturS & "' " & vbCrLf
            End If
            ' A filled item code needs the group code too, since both are matched together. When
            ' the item code is empty, the group box alone selects by group prefix.
            If txtKodeBarang.Text <> "" Then
                sSQL = sSQL & "AND B.KLP='" & sKlp & "' AND B.KODE='" & sKode & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    ' Looks up the INISIAL of the chosen group. Every group whose INISIAL starts
                    ' with that text then matches, so groups sharing the prefix are included as
                    ' well.
                    Dim INISIALS As String = MySqlHelper.EscapeString(GetFieldValue("MKLPBARANG", "KODE='" & sKlp & "'", "INISIAL", "").ToString)
                    sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & INISIALS & "%')" & vbCrLf
                End If
            End If
            ' The reference filter is a substring match; chkKecuali turns it into an exclusion of
            ' references that contain the text.
            If txtRef.Text <> "" Then
                If chkKecuali.Checked = True Then
                    sSQL = sSQL & "AND A.REF NOT LIKE '%" & sRef & "%' " & vbCrLf
                Else
                    sSQL = sSQL & "AND A.REF LIKE '%" & sRef & "%' " & vbCrLf
                End If
            End If
            ' UNION ALL keeps every row from both branches without removing duplicates, so each
            ' serial line is inserted exactly once per source table.
            sSQL = sSQL & "UNION ALL" & vbCrLf

            ' Same shape and filters as the sales branch, applied to the exchange-return sale
            ' tables.
            sSQL = sSQL & "SELECT " & SORT & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,C.RECNUM,C.SN,IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0) AS HARGA_SN,IFNULL(C.HPP_SN,0) AS HPP_SN,IFNULL((B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)))-C.HPP_SN,0) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'1' AS TRACKING FROM TGANTIRETURA A" & vbCrLf
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "INNER JOIN TGANTIRETURC C ON B.RECNUM=C.RECNUM_BARANG" & vbCrLf
            sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If txtPelanggan_d.Text <> "" Then sSQL = sSQL & "AND A.PELANGGAN='" & sPelanggan & "' " & vbCrLf
            If txtSalesman.Text <> "" Then sSQL = sSQL & "AND A.SALESMAN='" & sSalesman & "' " & vbCrLf
            If txtGD.Text <> "" Then sSQL = sSQL & "AND B.GD='" & sGD & "' " & vbCrLf
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR='" & sFakturD & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & sFakturD & "' AND '" & sFakturS & "' " & vbCrLf
            End If
            If txtKodeBarang.Text <> "" Then
                sSQL = sSQL & "AND B.KLP='" & sKlp & "' AND B.KODE='" & sKode & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    Dim INISIALS As String = MySqlHelper.EscapeString(GetFieldValue("MKLPBARANG", "KODE='" & sKlp & "'", "INISIAL", "").ToString)
                    sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & INISIALS & "%')" & vbCrLf
                End If
            End If
            If txtRef.Text <> "" Then
                If chkKecuali.Checked = True Then
                    sSQL = sSQL & "AND A.REF NOT LIKE '%" & sRef & "%' " & vbCrLf
                Else
                    sSQL = sSQL & "AND A.REF LIKE '%" & sRef & "%' " & vbCrLf
                End If
            End If
            sSQL = sSQL & "UNION ALL" & vbCrLf

            ' Serial swaps have no salesman in this query, so A.SALESMAN in the sort expression
            ' becomes an empty literal and SALESMAN is blank. Each row counts as one unit with no
            ' discount. RECNUM is the constant 1, SN comes from SN_LAMA, and profit is HARGA less
            ' HPP_SN.
            sSQL = sSQL & "SELECT " & Replace(SORT, "A.SALESMAN", "''") & " AS SORT1,A.NO_FAKTUR,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,'' AS SALESMAN,A.KLP,A.KODE,A.NAMA,A.GD,1 AS QTY,MBARANG.SATUAN,A.HARGA,0 AS DISC,A.HARGA AS TOTAL,1 AS RECNUM,SN_LAMA AS SN,A.HARGA AS HARGA_SN,IFNULL(A.HPP_SN,0) AS HPP_SN,A.HARGA-IFNULL(A.HPP_SN,0) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'1' AS TRACKING FROM TTUKARSNJUAL A" & vbCrLf
            ' The unit is taken from the item master through KLP and KODE, and a swap whose item
            ' is missing from MBARANG is dropped.
            sSQL = sSQL & "INNER JOIN MBARANG ON A.KLP=MBARANG.KLP AND A.KODE=MBARANG.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            ' This branch has no salesman filter, so swap rows stay in the report even when a
            ' salesman is chosen.
            If txtPelanggan_d.Text <> "" Then sSQL = sSQL & "AND A.PELANGGAN='" & sPelanggan & "' " & vbCrLf
            If txtGD.Text <> "" Then sSQL = sSQL & "AND A.GD='" & sGD & "' " & vbCrLf
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR='" & sFakturD & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & sFakturD & "' AND '" & sFakturS & "' " & vbCrLf
            End If
            If txtKodeBarang.Text <> "" Then
                sSQL = sSQL & "AND A.KLP='" & sKlp & "' AND A.KODE='" & sKode & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    Dim INISIALS As String = MySqlHelper.EscapeString(GetFieldValue("MKLPBARANG", "KODE='" & sKlp & "'", "INISIAL", "").ToString)
                    sSQL = sSQL & "AND A.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & INISIALS & "%')" & vbCrLf
                End If
            End If
            If txtRef.Text <> "" Then
                If chkKecuali.Checked = True Then
                    sSQL = sSQL & "AND A.REF NOT LIKE '%" & sRef & "%' " & vbCrLf
                Else
                    sSQL = sSQL & "AND A.REF LIKE '%" & sRef & "%' " & vbCrLf
                End If
            End If
            ' The three serial branches run as one INSERT, so all TRACKING '1' rows exist before
            ' the refund pass reads them.
            ExecuteSQL(sSQL)

            '===[REFUND]================================================================
            frmProgress.Show()
            ' The progress form is shown before the per-row loop, which issues one query per
            ' serial row and at least one UPDATE for each row that has later refunds or returns.
            frmProgress.Text = "Proses Hitung Refund per IMEI : Please wait..."
            ' At this point the table holds only the serial rows inserted above. The quantity,
            ' service and cash rows are added later and never pass through this loop.
            sSQL = "SELECT BUKTI,TGL,SN,RECNUM,HARGA_SN FROM LTRLABARUGI"
            Dim DS As New DataSet
            DS = GetDataSet("SN", sSQL)
            ' With no serial rows, the progress bar setup and the loop are skipped and the form is
            ' closed straight away.
            If DS.Tables("SN").Rows.Count > 0 Then
                frmProgress.PB.Properties.Minimum = 0
                ' The bar's maximum equals the row count and it advances one step per row, so it
                ' is full after the last row.
                frmProgress.PB.Properties.Maximum = DS.Tables("SN").Rows.Count
                frmProgress.PB.Properties.Step = 1
                frmProgress.PB.Position = 0

                For I As Integer = 0 To DS.Tables("SN").Rows.Count - 1
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()

                    ' Shows how many rows remain after this one. For 500 rows it counts 499 down
                    ' to 0.
                    frmProgress.lblInfo.Text = CDbl(DS.Tables("SN").Rows.Count - 1 - I).ToString("#,##0")
                    frmProgress.lblInfo.Update()

                    ' SN, BUKTI and RECNUM are escaped because they are written back into quoted
                    ' literals in the queries and UPDATEs below.
                    Dim sSN As String = MySqlHelper.EscapeString(DS.Tables("SN").Rows(I)("SN").ToString)
                    Dim sBukti As String = MySqlHelper.EscapeString(DS.Tables("SN").Rows(I)("BUKTI").ToString)
                    Dim sRecnum As String = MySqlHelper.EscapeString(DS.Tables("SN").Rows(I)("RECNUM").ToString)

                    sSQL = "SELECT * FROM(" & vbCrLf
                    ' JTRANS tags the source: '1' purchase refunds, '2' sale refunds, '3' sales
                    ' returns. For both refund types, HARGA is the price drop HARGA_LAMA minus
                    ' HARGA. Only events strictly later than the sale's full timestamp on the same
                    ' serial are picked up.
                    sSQL = sSQL & "SELECT '1' AS JTRANS,A.NO_NOTA AS NO_FAKTUR,A.TGL,B.HARGA_LAMA-B.HARGA AS HARGA,C.SN,C.INPOS FROM TREFUNDBELIA A INNER JOIN TREFUNDBELIB B ON A.NO_NOTA=B.NO_NOTA INNER JOIN TREFUNDBELIC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & sSN & "' AND A.TGL>'" & CDate(DS.Tables("SN").Rows(I)("TGL")).ToString("yyyy/MM/dd HH:mm:ss") & "' " & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT '2' AS JTRANS,A.NO_NOTA AS NO_FAKTUR,A.TGL,B.HARGA_LAMA-B.HARGA AS HARGA,C.SN,C.INPOS FROM TREFUNDJUALA A INNER JOIN TREFUNDJUALB B ON A.NO_NOTA=B.NO_NOTA INNER JOIN TREFUNDJUALC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & sSN & "' AND A.TGL>'" & CDate(DS.Tables("SN").Rows(I)("TGL")).ToString("yyyy/MM/dd HH:mm:ss") & "' " & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT '3' AS JTRANS,A.NO_FAKTUR,A.TGL,B.HARGA AS HARGA,C.SN,C.INPOS FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TRETURJUALC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & sSN & "' AND A.TGL>'" & CDate(DS.Tables("SN").Rows(I)("TGL")).ToString("yyyy/MM/dd HH:mm:ss") & "' " & vbCrLf
                    sSQL = sSQL & ") T1" & vbCrLf
                    ' Ordering by INPOS fixes the sequence in which refunds and the first return
                    ' are applied in the loop below.
                    sSQL = sSQL & "ORDER BY T1.INPOS" & vbCrLf

                    Dim DSRefund As New DataSet
                    DSRefund = GetDataSet("REFUND", sSQL)
                    ' A serial with no later event keeps the values from its insert unchanged.
                    If DSRefund.Tables("REFUND").Rows.Count > 0 Then
                        Dim BELI As Double = 0
                        Dim JUAL As Double = 0
                        Dim NFAKTUR As String = ""
                        Dim RETUR As Double = 0
                        Dim NFAKTURRETUR As String = ""

                        For J As Integer = 0 To DSRefund.Tables("REFUND").Rows.Count - 1
                            ' Running totals: BELI adds purchase refunds and JUAL adds sale
                            ' refunds. Return rows add to neither total.
                            Select Case DSRefund.Tables("REFUND").Rows(J)("JTRANS").ToString
                                Case "1"
                                    BELI = BELI + CDbl(DSRefund.Tables("REFUND").Rows(J)("HARGA"))
                                Case "2"
                                    JUAL = JUAL + CDbl(DSRefund.Tables("REFUND").Rows(J)("HARGA"))
                            End Select
                            ' Invoice numbers of both refund types are joined with a trailing
                            ' semicolon, for example "N1;N2;", and stored in REFUND_KET.
                            If DSRefund.Tables("REFUND").Rows(J)("JTRANS").ToString <> "3" Then NFAKTUR = NFAKTUR & DSRefund.Tables("REFUND").Rows(J)("NO_FAKTUR").ToString & ";"
                            If DSRefund.Tables("REFUND").Rows(J)("JTRANS").ToString = "3" Then
                                ' A return sets RETUR to the row's own HARGA_SN, not to the
                                ' returned price, and copies that value into HPP_SN with LABA_RUGI
                                ' 0. Any refund totals written earlier for this row are cleared.
                                RETUR = CDbl(DS.Tables("SN").Rows(I)("HARGA_SN"))
                                NFAKTURRETUR = DSRefund.Tables("REFUND").Rows(J)("NO_FAKTUR").ToString

                                '[UPDATE RETUR]
                                sSQL = "UPDATE LTRLABARUGI SET REFUND_BELI=0,REFUND_JUAL=0,REFUND_KET='',RETUR=" & RETUR.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",RETUR_KET='" & MySqlHelper.EscapeString(NFAKTURRETUR) & "',HPP_SN=" & CDbl(DS.Tables("SN").Rows(I)("HARGA_SN")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",LABA_RUGI=0 WHERE BUKTI='" & sBukti & "' AND RECNUM='" & sRecnum & "'"
                                ExecuteSQL(sSQL)
                                ' Stops at the first return in INPOS order, so later refunds on
                                ' that serial are not counted.
                                Exit For
                            End If

                            '[UPDATE REFUND]
                            sSQL = "UPDATE LTRLABARUGI SET REFUND_BELI=" & BELI.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",REFUND_JUAL=" & JUAL.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",REFUND_KET='" & MySqlHelper.EscapeString(NFAKTUR) & "',RETUR=0,RETUR_KET='',LABA_RUGI=(HARGA_SN+" & JUAL.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")-(HPP_SN+" & BELI.ToString(System.Globalization.CultureInfo.InvariantCulture) & ") WHERE BUKTI='" & sBukti & "' AND RECNUM='" & sRecnum & "'"
                            ExecuteSQL(sSQL)

                            ' Lets the form repaint and handle input between updates during a long
                            ' pass.
                            Application.DoEvents()
                        Next
                    End If
                Next
            End If
            ' Closed whether or not any serial rows were processed.
            frmProgress.Close()

            '[LABA KOTOR]
            sSQL = "INSERT INTO LTRLABARUGI(SORT1,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,REFUND_KET,REFUND_BELI,REFUND_JUAL,RETUR_KET,RETUR)" & vbCrLf
            ' Quantity-tracked lines are inserted only after the refund pass, so that pass never
            ' touches them. Each figure is multiplied by QTY. For example, HARGA 50,000 with 5,000
            ' total discount, QTY 3 and HPP_T2 40,000 gives HARGA_SN 135,000, HPP_SN 120,000 and
            ' LABA_RUGI 15,000. The refund and return columns are filled with 0 or '' explicitly.
            sSQL = sSQL & "SELECT " & SORT & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY AS HARGA_SN,IFNULL(B.HPP_T2,0)*B.QTY AS HPP_SN,IFNULL((B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)))-IFNULL(B.HPP_T2,0),0)*B.QTY AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TJUALA A" & vbCrLf
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            ' Only lines marked TRACKING '2' are taken. Tracked serials came from the C tables
            ' above, and '4' lines are handled in the services block.
            sSQL = sSQL & "WHERE B.TRACKING='2'" & vbCrLf
            sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If txtPelanggan_d.Text <> "" Then sSQL = sSQL & "AND A.PELANGGAN='" & sPelanggan & "' " & vbCrLf
            If txtSalesman.Text <> "" Then sSQL = sSQL & "AND A.SALESMAN='" & sSalesman & "' " & vbCrLf
            If txtGD.Text <> "" Then sSQL = sSQL & "AND B.GD='" & sGD & "' " & vbCrLf
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR='" & sFakturD & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & sFakturD & "' AND '" & sFakturS & "' " & vbCrLf
            End If
            If txtKodeBarang.Text <> "" Then
                sSQL = sSQL & "AND B.KLP='" & sKlp & "' AND B.KODE='" & sKode & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    Dim INISIALS As String = MySqlHelper.EscapeString(GetFieldValue("MKLPBARANG", "KODE='" & sKlp & "'", "INISIAL", "").ToString)
                    sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & INISIALS & "%')" & vbCrLf
                End If
            End If
            If txtRef.Text <> "" Then
                If chkKecuali.Checked = True Then
                    sSQL = sSQL & "AND A.REF NOT LIKE '%" & sRef & "%' " & vbCrLf
                Else
                    sSQL = sSQL & "AND A.REF LIKE '%" & sRef & "%' " & vbCrLf
                End If
            End If
            sSQL = sSQL & "UNION ALL" & vbCrLf

            ' Exchange-return sale lines with the same quantity formulas and filters as the sales
            ' lines above.
            sSQL = sSQL & "SELECT " & SORT & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY AS HARGA_SN,IFNULL(B.HPP_T2,0)*B.QTY AS HPP_SN,IFNULL((B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)))-IFNULL(B.HPP_T2,0),0)*B.QTY AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TGANTIRETURA A" & vbCrLf
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "WHERE B.TRACKING='2'" & vbCrLf
            sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If txtPelanggan_d.Text <> "" Then sSQL = sSQL & "AND A.PELANGGAN='" & sPelanggan & "' " & vbCrLf
            If txtSalesman.Text <> "" Then sSQL = sSQL & "AND A.SALESMAN='" & sSalesman & "' " & vbCrLf
            If txtGD.Text <> "" Then sSQL = sSQL & "AND B.GD='" & sGD & "' " & vbCrLf
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR='" & sFakturD & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & sFakturD & "' AND '" & sFakturS & "' " & vbCrLf
            End If
            If txtKodeBarang.Text <> "" Then
                sSQL = sSQL & "AND B.KLP='" & sKlp & "' AND B.KODE='" & sKode & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    Dim INISIALS As String = MySqlHelper.EscapeString(GetFieldValue("MKLPBARANG", "KODE='" & sKlp & "'", "INISIAL", "").ToString)
                    sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & INISIALS & "%')" & vbCrLf
                End If
            End If
            If txtRef.Text <> "" Then
                If chkKecuali.Checked = True Then
                    sSQL = sSQL & "AND A.REF NOT LIKE '%" & sRef & "%' " & vbCrLf
                Else
                    sSQL = sSQL & "AND A.REF LIKE '%" & sRef & "%' " & vbCrLf
                End If
            End If
            sSQL = sSQL & "UNION ALL" & vbCrLf

            ' Sales return lines enter with negative QTY and HARGA_SN, and HPP_SN is set to that
            ' same negative sale value. LABA_RUGI is 0, so a return lowers sales and cost equally.
            ' A return of 2 at net 45,000 gives -90,000 for both and no profit change.
            sSQL = sSQL & "SELECT " & SORT & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,B.QTY*-1 AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,(IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY)*-1 AS HARGA_SN,(IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY)*-1 AS HPP_SN,0 AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TRETURJUALA A" & vbCrLf
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "WHERE B.TRACKING='2'" & vbCrLf
            sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If txtPelanggan_d.Text <> "" Then sSQL = sSQL & "AND A.PELANGGAN='" & sPelanggan & "' " & vbCrLf
            If txtSalesman.Text <> "" Then sSQL = sSQL & "AND A.SALESMAN='" & sSalesman & "' " & vbCrLf
            If txtGD.Text <> "" Then sSQL = sSQL & "AND B.GD='" & sGD & "' " & vbCrLf
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR='" & sFakturD & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & sFakturD & "' AND '" & sFakturS & "' " & vbCrLf
            End If
            If txtKodeBarang.Text <> "" Then
                sSQL = sSQL & "AND B.KLP='" & sKlp & "' AND B.KODE='" & sKode & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    Dim INISIALS As String = MySqlHelper.EscapeString(GetFieldValue("MKLPBARANG", "KODE='" & sKlp & "'", "INISIAL", "").ToString)
                    sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & INISIALS & "%')" & vbCrLf
                End If
            End If
            If txtRef.Text <> "" Then
                If chkKecuali.Checked = True Then
                    sSQL = sSQL & "AND A.REF NOT LIKE '%" & sRef & "%' " & vbCrLf
                Else
                    sSQL = sSQL & "AND A.REF LIKE '%" & sRef & "%' " & vbCrLf
                End If
            End If
            sSQL = sSQL & "UNION ALL" & vbCrLf

            ' POS sales use INV and KASIR in place of NO_FAKTUR and SALESMAN, and have no
            ' reference, so the sort expression is rewritten to match. An empty customer is shown
            ' as UMUM. Price and profit use B.HARGA without subtracting TOTAL_DISC, and
            ' B.TOTAL_GRID fills the TOTAL column by position.
            sSQL = sSQL & "SELECT " & Replace(Replace(Replace(SORT, "A.SALESMAN", "A.KASIR"), "A.NO_FAKTUR", "A.INV"), "A.REF", "''") & " AS SORT1,A.INV AS BUKTI,'' AS REF,A.TGL,CASE WHEN IFNULL(A.PELANGGAN,'')='' THEN 'UMUM' ELSE A.PELANGGAN END AS RELASI,CASE WHEN IFNULL(A.PELANGGAN,'')='' THEN 'UMUM' ELSE MPELANGGAN.NAMA END AS NRELASI,A.KASIR AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,B.QTY,B.UNIT AS SATUAN,B.HARGA,B.TOTAL_DISC AS DISC,B.TOTAL_GRID,B.ID AS RECNUM,'' AS SN,IFNULL(B.HARGA,0)*B.QTY AS HARGA_SN,IFNULL(B.HPP_T2,0)*B.QTY AS HPP_SN,(IFNULL(B.HARGA,0)-IFNULL(B.HPP_T2,0))*B.QTY AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TPOSA A" & vbCrLf
            ' The LEFT JOIN keeps walk-in sales that have no customer record, which the CASE above
            ' labels UMUM.
            sSQL = sSQL & "LEFT JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN TPOSB B ON A.INV=B.INV" & vbCrLf
            sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            ' A customer filter compares A.PELANGGAN directly, so walk-in sales drop out when a
            ' customer is chosen. The POS branch applies no salesman or reference filter.
            If txtPelanggan_d.Text <> "" Then sSQL = sSQL & "AND A.PELANGGAN='" & sPelanggan & "' " & vbCrLf
            If txtGD.Text <> "" Then sSQL = sSQL & "AND B.GD='" & sGD & "' " & vbCrLf
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.INV='" & sFakturD & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL = sSQL & "AND A.INV BETWEEN '" & sFakturD & "' AND '" & sFakturS & "' " & vbCrLf
            End If
            If txtKodeBarang.Text <> "" Then
                sSQL = sSQL & "AND B.KLP='" & sKlp & "' AND B.KODE='" & sKode & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    Dim INISIALS As String = MySqlHelper.EscapeString(GetFieldValue("MKLPBARANG", "KODE='" & sKlp & "'", "INISIAL", "").ToString)
                    sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & INISIALS & "%')" & vbCrLf
                End If
            End If
            ' The four quantity branches run as one INSERT in a single ExecuteSQL call.
            ExecuteSQL(sSQL)

            'TAMPILKAN TRANSAKSI BIAYA LAIN-LAIN
            If CheckEdit1.Checked = True Then
                ' Cash-in rows are added only when CheckEdit1 is ticked. The SORT choice is
                ' ignored and every row sorts under the literal 'KAS MASUK'.
                sSQL = "INSERT INTO LTRLABARUGI(SORT1,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,REFUND_KET,REFUND_BELI,REFUND_JUAL,RETUR_KET,RETUR)" & vbCrLf
                ' The whole NILAI counts as both sale value and profit, with zero cost, and the
                ' row is tagged TRACKING '3'.
                sSQL = sSQL & "SELECT 'KAS MASUK' AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,'KAS MASUK' AS RELASI,'KAS MASUK' AS NRELASI,'' AS SALESMAN,'' AS KLP,'' AS KODE,B.PERINCIAN AS NAMA,'' AS GD,1 AS QTY,'' AS SATUAN,B.NILAI AS HARGA,0 AS DISC,B.NILAI AS TOTAL,B.RECNUM,'' AS SN,B.NILAI AS HARGA_SN,0 AS HPP_SN,B.NILAI AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'3' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TKAS A INNER JOIN TKASDETIL B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                ' Only vouchers with JFORM '1' and LINK_LR 0 are taken. Apart from the date range,
                ' only the invoice and reference filters apply here.
                sSQL = sSQL & "WHERE A.JFORM='1' AND A.LINK_LR=0" & vbCrLf
                sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR='" & sFakturD & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & sFakturD & "' AND '" & sFakturS & "' " & vbCrLf
                End If
                If txtRef.Text <> "" Then
                    If chkKecuali.Checked = True Then
                        sSQL = sSQL & "AND A.REF NOT LIKE '%" & sRef & "%' " & vbCrLf
                    Else
                        sSQL = sSQL & "AND A.REF LIKE '%" & sRef & "%' " & vbCrLf
                    End If
                End If
                ExecuteSQL(sSQL)
            End If

            '[SERVICES]
            sSQL = "INSERT INTO LTRLABARUGI(SORT1,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,REFUND_KET,REFUND_BELI,REFUND_JUAL,RETUR_KET,RETUR)" & vbCrLf
            ' Lines marked TRACKING '4' in the sales tables are written with TRACKING '2'. Their
            ' cost is B.HPP times B.HARGA, not a per-unit cost times QTY. With HARGA 100,000, no
            ' discount, QTY 1 and B.HPP 0.4, HPP_SN is 40,000 and LABA_RUGI is 60,000.
            sSQL = sSQL & "SELECT " & SORT & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY AS HARGA_SN,IFNULL(B.HPP,0)*B.HARGA AS HPP_SN,(IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY)-(IFNULL(B.HPP,0)*B.HARGA) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TJUALA A" & vbCrLf
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            ' Restricts this branch to TRACKING '4' lines, so these rows never overlap the
            ' quantity rows inserted earlier.
            sSQL = sSQL & "WHERE B.TRACKING='4'" & vbCrLf
            sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If txtPelanggan_d.Text <> "" Then sSQL = sSQL & "AND A.PELANGGAN='" & sPelanggan & "' " & vbCrLf
            If txtSalesman.Text <> "" Then sSQL = sSQL & "AND A.SALESMAN='" & sSalesman & "' " & vbCrLf
            If txtGD.Text <> "" Then sSQL = sSQL & "AND B.GD='" & sGD & "' " & vbCrLf
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR='" & sFakturD & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & sFakturD & "' AND '" & sFakturS & "' " & vbCrLf
            End If
            If txtKodeBarang.Text <> "" Then
                sSQL = sSQL & "AND B.KLP='" & sKlp & "' AND B.KODE='" & sKode & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    Dim INISIALS As String = MySqlHelper.EscapeString(GetFieldValue("MKLPBARANG", "KODE='" & sKlp & "'", "INISIAL", "").ToString)
                    sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & INISIALS & "%')" & vbCrLf
                End If
            End If
            If txtRef.Text <> "" Then
                If chkKecuali.Checked = True Then
                    sSQL = sSQL & "AND A.REF NOT LIKE '%" & sRef & "%' " & vbCrLf
                Else
                    sSQL = sSQL & "AND A.REF LIKE '%" & sRef & "%' " & vbCrLf
                End If
            End If
            sSQL = sSQL & "UNION ALL" & vbCrLf

            ' The service return quantity and amounts here are negated, so a return reduces sales,
            ' cost and profit.
            sSQL = sSQL & "SELECT " & SORT & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,(CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END)*-1 AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,(IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY)*-1 AS HARGA_SN,(IFNULL(B.HPP,0)*B.HARGA)*-1 AS HPP_SN,((IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY)-(IFNULL(B.HPP,0)*B.HARGA))*-1 AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TRETURJUALA A" & vbCrLf
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            ' Return lines for TRACKING '4' items, using the same filters as the service sales
            ' branch.
            sSQL = sSQL & "WHERE B.TRACKING='4'" & vbCrLf
            sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If txtPelanggan_d.Text <> "" Then sSQL = sSQL & "AND A.PELANGGAN='" & sPelanggan & "' " & vbCrLf
            If txtSalesman.Text <> "" Then sSQL = sSQL & "AND A.SALESMAN='" & sSalesman & "' " & vbCrLf
            If txtGD.Text <> "" Then sSQL = sSQL & "AND B.GD='" & sGD & "' " & vbCrLf
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR='" & sFakturD & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & sFakturD & "' AND '" & sFakturS & "' " & vbCrLf
            End If
            If txtKodeBarang.Text <> "" Then
                sSQL = sSQL & "AND B.KLP='" & sKlp & "' AND B.KODE='" & sKode & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    Dim INISIALS As String = MySqlHelper.EscapeString(GetFieldValue("MKLPBARANG", "KODE='" & sKlp & "'", "INISIAL", "").ToString)
                    sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & INISIALS & "%')" & vbCrLf
                End If
            End If
            If txtRef.Text <> "" Then
                If chkKecuali.Checked = True Then
                    sSQL = sSQL & "AND A.REF NOT LIKE '%" & sRef & "%' " & vbCrLf
                Else
                    sSQL = sSQL & "AND A.REF LIKE '%" & sRef & "%' " & vbCrLf
                End If
            End If
            ' Service sales and service returns go in together as one INSERT.
            ExecuteSQL(sSQL)

            'TAMPILKAN TRANSAKSI BIAYA LAIN-LAIN
            If CheckEdit2.Checked = True Then
                ' Cash-out rows are added only when CheckEdit2 is ticked, under the fixed sort
                ' label 'KAS KELUAR'.
                sSQL = "INSERT INTO LTRLABARUGI(SORT1,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,REFUND_KET,REFUND_BELI,REFUND_JUAL,RETUR_KET,RETUR)" & vbCrLf
                ' TOTAL, HARGA_SN and LABA_RUGI are negated so the expense lowers totals and
                ' profit, while HARGA keeps the positive amount. The row is tagged TRACKING '4'.
                sSQL = sSQL & "SELECT 'KAS KELUAR' AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,'KAS KELUAR' AS RELASI,'KAS KELUAR' AS NRELASI,'' AS SALESMAN,'' AS KLP,'' AS KODE,B.PERINCIAN AS NAMA,'' AS GD,1 AS QTY,'' AS SATUAN,B.NILAI AS HARGA,0 AS DISC,B.NILAI*-1 AS TOTAL,B.RECNUM,'' AS SN,B.NILAI*-1 AS HARGA_SN,0 AS HPP_SN,B.NILAI*-1 AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'4' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TKAS A INNER JOIN TKASDETIL B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                ' Only JFORM '2' vouchers not yet linked (LINK_LR 0) are taken. As with cash-in
                ' rows, only the invoice and reference filters apply.
                sSQL = sSQL & "WHERE A.JFORM='2' AND A.LINK_LR=0" & vbCrLf
                sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR='" & sFakturD & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & sFakturD & "' AND '" & sFakturS & "' " & vbCrLf
                End If
                If txtRef.Text <> "" Then
                    If chkKecuali.Checked = True Then
                        sSQL = sSQL & "AND A.REF NOT LIKE '%" & sRef & "%' " & vbCrLf
                    Else
                        sSQL = sSQL & "AND A.REF LIKE '%" & sRef & "%' " & vbCrLf
                    End If
                End If
                ExecuteSQL(sSQL)
            End If

        Catch ex As Exception
            ' Any failure ends the run here with a message box. Rows inserted or updated before
            ' the error stay in LTRLABARUGI, since no rollback is done. The progress form is
            ' closed even if it was never shown.
            frmProgress.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
