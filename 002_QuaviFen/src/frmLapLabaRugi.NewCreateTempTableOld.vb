' Rebuilds the LTRLABARUGI report table from the form's filter controls: it empties the table,
' then fills it with a series of INSERT ... SELECT statements run through ExecuteSQL. The first
' statement loads TRACKING '1' lines from TJUALA, TGANTIRETURA and TTUKARSNJUAL. Each of those
' rows is then read back and updated with refund and return figures found for its SN, while
' frmProgress counts down. Only after that pass are TRACKING '2' lines, POS lines from TPOSA,
' optional KAS rows and TRACKING '4' lines with their returns appended. Every statement is built
' in the shared sSQL field from the same filter values, and any exception closes frmProgress and
' shows its message.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports MySql.Data.MySqlClient


Partial Public Class frmLapLabaRugi
    Inherits XtraForm

    ''' <summary>
    ''' Returns nothing: its whole result is the contents of LTRLABARUGI. Every filter is read
    ''' straight from the form's controls, so the user's settings must be in place before the call.
    ''' </summary>
    Private Sub NewCreateTempTableOld()
        Try
            Dim sortdate As String
            ' Each filter is escaped once here and reused in every branch below. The emptiness
            ' checks further down test the raw Text, not these escaped copies.
            Dim fPelanggan As String = MySqlHelper.EscapeString(txtPelanggan_d.Text)
            Dim fSalesman As String = MySqlHelper.EscapeString(txtSalesman.Text)
            Dim fGudang As String = MySqlHelper.EscapeString(txtGD.Text)
            Dim fFakturD As String = MySqlHelper.EscapeString(txtFaktur_d.Text)
            Dim fFakturS As String = MySqlHelper.EscapeString(txtFaktur_s.Text)
            Dim fKlpBarang As String = MySqlHelper.EscapeString(txtKlpBarang.Text)
            Dim fKodeBarang As String = MySqlHelper.EscapeString(txtKodeBarang.Text)
            Dim fRef As String = MySqlHelper.EscapeString(txtRef.Text)
            ' sortdate holds a SQL expression, not a value, and is spliced into each SELECT as
            ' SORT1. If SelectedIndex is outside 0 to 5 (for example -1 with nothing selected),
            ' the customer-name default set here stays in force.
            sortdate = "MPELANGGAN.NAMA"
            Select Case rgTotal.SelectedIndex
                Case 0
                    sortdate = "MPELANGGAN.NAMA"
                Case 1
                    ' The correlated subquery fetches the group name of the row's customer. LIMIT
                    ' 1 keeps it to a single value, so it can't fail with a multi-row subquery
                    ' error.
                    sortdate = "(SELECT K.NAMA FROM MKLPPELANGGAN K INNER JOIN MPELANGGAN P ON K.KODE=P.KLP WHERE P.KODE=A.PELANGGAN LIMIT 1)"
                Case 2
                    sortdate = "A.SALESMAN"
                Case 3
                    sortdate = "A.NO_FAKTUR"
                Case 4
                    sortdate = "A.REF"
                Case 5
                    ' Formatting the date as zero-padded year/month/day text makes a plain string
                    ' sort of SORT1 follow time order.
                    sortdate = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
            End Select

            ' The table is cleared first so it holds only this run's rows. The SN pass below reads
            ' the whole table and depends on that.
            ExecuteSQL("DELETE FROM LTRLABARUGI")

            'PENJUALAN BARANG
            sSQL = "INSERT INTO LTRLABARUGI(SORT1,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING)" & vbCrLf
            ' HARGA_SN is HARGA minus the three discount amounts, with any NULL discount counted
            ' as 0. Example: HARGA 1000, NILAI_DISC1 100, NILAI_DISC2 NULL, NILAI_DISC3 50 gives
            ' 850; with C.HPP_SN 600, LABA_RUGI is 250. If C.HPP_SN is NULL, the whole subtraction
            ' is NULL, so both HPP_SN and LABA_RUGI become 0. QTY is forced to 1 for TRACKING 1
            ' because each C record is one row. The REFUND and RETUR columns are not listed here.
            sSQL = sSQL & "SELECT " & sortdate & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,C.RECNUM,C.SN,IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0) AS HARGA_SN,IFNULL(C.HPP_SN,0) AS HPP_SN,IFNULL((B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)))-C.HPP_SN,0) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'1' AS TRACKING FROM TJUALA A" & vbCrLf
            ' These are inner joins, so a header whose customer or salesman code has no master row
            ' is left out. So is a line with no matching C record.
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "INNER JOIN TJUALC C ON B.RECNUM=C.RECNUM_BARANG" & vbCrLf
            ' DATE() drops the time of day, so every entry on the end date is included. If the
            ' start date is after the end date, BETWEEN matches nothing.
            sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            ' Each filter is added only when its box is non-empty. An empty box means no
            ' restriction on that column.
            If Not txtPelanggan_d.Text = "" Then
                sSQL = sSQL & "AND A.PELANGGAN='" & fPelanggan & "' " & vbCrLf
            End If
            If Not txtSalesman.Text = "" Then
                sSQL = sSQL & "AND A.SALESMAN='" & fSalesman & "' " & vbCrLf
            End If
            If Not txtGD.Text = "" Then
                sSQL = sSQL & "AND B.GD='" & fGudang & "' " & vbCrLf
            End If
            ' With only the first invoice box filled, the match is exact. With both filled, it is
            ' an inclusive range. With only the second box filled, no invoice filter is added.
            If Not txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR='" & fFakturD & "' " & vbCrLf
            ElseIf Not txtFaktur_d.Text = "" And Not txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & fFakturD & "' AND '" & fFakturS & "' " & vbCrLf
            End If
            ' A code is always matched together with the group box. If a code is entered with the
            ' group box empty, only rows whose KLP equals '' can match.
            If Not txtKodeBarang.Text = "" Then
                sSQL = sSQL & "AND B.KLP='" & fKlpBarang & "' AND B.KODE='" & fKodeBarang & "' " & vbCrLf
            Else
                If Not txtKlpBarang.Text = "" Then
                    ' The chosen group's INISIAL is looked up once, and then every group whose
                    ' INISIAL starts with it is accepted. For example, INISIAL 'AB' also admits
                    ' groups with 'ABC'. The looked-up text is escaped again because it comes from
                    ' the database, not from the user.
                    Dim inisial As String = GetFieldValue("MKLPBARANG", "KODE='" & fKlpBarang & "'", "INISIAL", "").ToString
                    sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & MySqlHelper.EscapeString(inisial) & "%')" & vbCrLf
                End If
            End If
            If Not txtRef.Text = "" Then
                ' chkKecuali turns the REF substring match into an exclusion. It has no effect
                ' while txtRef is empty.
                If chkKecuali.Checked Then
                    sSQL = sSQL & "AND A.REF NOT LIKE '%" & fRef & "%' " & vbCrLf
                Else
                    sSQL = sSQL & "AND A.REF LIKE '%" & fRef & "%' " & vbCrLf
                End If
            End If

            ' UNION ALL keeps duplicate rows. Each branch's columns must stay in the same order as
            ' the INSERT column list, because the values are matched by position.
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT " & sortdate & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,C.RECNUM,C.SN,IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0) AS HARGA_SN,IFNULL(C.HPP_SN,0) AS HPP_SN,IFNULL((B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)))-C.HPP_SN,0) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'1' AS TRACKING FROM TGANTIRETURA A" & vbCrLf
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "INNER JOIN TGANTIRETURC C ON B.RECNUM=C.RECNUM_BARANG" & vbCrLf
            sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            ' These filters mirror the first branch. Any change to a filter has to be repeated in
            ' every branch of every statement in this method.
            If Not txtPelanggan_d.Text = "" Then
                sSQL = sSQL & "AND A.PELANGGAN='" & fPelanggan & "' " & vbCrLf
            End If
            If Not txtSalesman.Text = "" Then
                sSQL = sSQL & "AND A.SALESMAN='" & fSalesman & "' " & vbCrLf
            End If
            If Not txtGD.Text = "" Then
                sSQL = sSQL & "AND B.GD='" & fGudang & "' " & vbCrLf
            End If
            If Not txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR='" & fFakturD & "' " & vbCrLf
            ElseIf Not txtFaktur_d.Text = "" And Not txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & fFakturD & "' AND '" & fFakturS & "' " & vbCrLf
            End If
            If Not txtKodeBarang.Text = "" Then
                sSQL = sSQL & "AND B.KLP='" & fKlpBarang & "' AND B.KODE='" & fKodeBarang & "' " & vbCrLf
            Else
                If Not txtKlpBarang.Text = "" Then
                    Dim inisial As String = GetFieldValue("MKLPBARANG", "KODE='" & fKlpBarang & "'", "INISIAL", "").ToString
                    sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & MySqlHelper.EscapeString(inisial) & "%')" & vbCrLf
                End If
            End If
            If Not txtRef.Text = "" Then
                If chkKecuali.Checked Then
                    sSQL = sSQL & "AND A.REF NOT LIKE '%" & fRef & "%' " & vbCrLf
                Else
                    sSQL = sSQL & "AND A.REF LIKE '%" & fRef & "%' " & vbCrLf
                End If
            End If

            'PENJUALAN SN
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' TTUKARSNJUAL has no salesman column, so Replace turns A.SALESMAN in the sort
            ' expression into '' and SALESMAN is ''; sort option 2 therefore gives these rows an
            ' empty SORT1. RECNUM is the constant 1, SN comes from SN_LAMA, and MBARANG is joined
            ' only to supply SATUAN. The unaliased NO_FAKTUR is fine, because the union's column
            ' names come from the first SELECT.
            sSQL = sSQL & "SELECT " & Replace(sortdate, "A.SALESMAN", "''") & " AS SORT1,A.NO_FAKTUR,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,'' AS SALESMAN,A.KLP,A.KODE,A.NAMA,A.GD,1 AS QTY,MBARANG.SATUAN,A.HARGA,0 AS DISC,A.HARGA AS TOTAL,1 AS RECNUM,SN_LAMA AS SN,A.HARGA AS HARGA_SN,IFNULL(A.HPP_SN,0) AS HPP_SN,A.HARGA-IFNULL(A.HPP_SN,0) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'1' AS TRACKING FROM TTUKARSNJUAL A" & vbCrLf
            sSQL = sSQL & "INNER JOIN MBARANG ON A.KLP=MBARANG.KLP AND A.KODE=MBARANG.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            ' No salesman filter is added in this branch, so a salesman filter does not remove
            ' these rows.
            If Not txtPelanggan_d.Text = "" Then
                sSQL = sSQL & "AND A.PELANGGAN='" & fPelanggan & "' " & vbCrLf
            End If
            If Not txtGD.Text = "" Then
                ' This table has GD on its header row, so the warehouse filter tests A.GD here,
                ' not B.GD.
                sSQL = sSQL & "AND A.GD='" & fGudang & "' " & vbCrLf
            End If
            If Not txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR='" & fFakturD & "' " & vbCrLf
            ElseIf Not txtFaktur_d.Text = "" And Not txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & fFakturD & "' AND '" & fFakturS & "' " & vbCrLf
            End If
            If Not txtKodeBarang.Text = "" Then
                sSQL = sSQL & "AND A.KLP='" & fKlpBarang & "' AND A.KODE='" & fKodeBarang & "' " & vbCrLf
            Else
                If Not txtKlpBarang.Text = "" Then
                    Dim inisial As String = GetFieldValue("MKLPBARANG", "KODE='" & fKlpBarang & "'", "INISIAL", "").ToString
                    sSQL = sSQL & "AND A.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & MySqlHelper.EscapeString(inisial) & "%')" & vbCrLf
                End If
            End If
            If Not txtRef.Text = "" Then
                If chkKecuali.Checked Then
                    sSQL = sSQL & "AND A.REF NOT LIKE '%" & fRef & "%' " & vbCrLf
                Else
                    sSQL = sSQL & "AND A.REF LIKE '%" & fRef & "%' " & vbCrLf
                End If
            End If

            ' The three branches run as one INSERT. The SN pass below must come after it and
            ' before any later insert.
            ExecuteSQL(sSQL)

            'GET INISIAL HPP SN
            frmProgress.Show()
            frmProgress.Text = "Proses Hitung Refund per IMEI : Please wait..."
            ' At this point the table holds only the TRACKING '1' rows just inserted. That is why
            ' the package, POS and KAS rows added later never get refund figures.
            sSQL = "SELECT BUKTI,TGL,SN,RECNUM,HARGA_SN FROM LTRLABARUGI"
            Dim DS As New DataSet, i As Integer
            DS = GetDataSet("SN", sSQL)
            ' The bar runs from 0 to the row count, one step per row. lblInfo counts down the rows
            ' still to do: with 120 rows it shows 119 on the first pass and 0 on the last.
            If DS.Tables("SN").Rows.Count > 0 Then
                With frmProgress
                    .PB.Properties.Minimum = 0
                    .PB.Properties.Maximum = DS.Tables("SN").Rows.Count
                    .PB.Properties.Step = 1
                    .PB.Position = 0
                End With

                For i = 0 To DS.Tables("SN").Rows.Count - 1
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    frmProgress.lblInfo.Text = CDbl(DS.Tables("SN").Rows.Count - 1 - i).ToString("#,##0")
                    frmProgress.lblInfo.Update()

                    ' For one SN, this builds a union of three sources, tagged by JTRANS as '1',
                    ' '2' or '3'. The outer ORDER BY INPOS fixes the order in which the loop below
                    ' applies them.
                    sSQL = "SELECT * FROM(" & vbCrLf
                    ' A refund or return counts when its time is later than the sale's, so
                    ' same-day entries match too.
                    sSQL = sSQL & "SELECT '1' AS JTRANS,A.NO_NOTA AS NO_FAKTUR,A.TGL,B.HARGA_LAMA-B.HARGA AS HARGA,C.SN,C.INPOS FROM TREFUNDBELIA A INNER JOIN TREFUNDBELIB B ON A.NO_NOTA=B.NO_NOTA INNER JOIN TREFUNDBELIC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & MySqlHelper.EscapeString(DS.Tables("SN").Rows(i)("SN").ToString) & "' AND A.TGL>'" & CDate(DS.Tables("SN").Rows(i)("TGL")).ToString("yyyy/MM/dd HH:mm:ss") & "' " & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    ' JTRANS '2' comes from the TREFUNDJUAL tables. As with '1', its HARGA is
                    ' HARGA_LAMA minus HARGA.
                    sSQL = sSQL & "SELECT '2' AS JTRANS,A.NO_NOTA AS NO_FAKTUR,A.TGL,B.HARGA_LAMA-B.HARGA AS HARGA,C.SN,C.INPOS FROM TREFUNDJUALA A INNER JOIN TREFUNDJUALB B ON A.NO_NOTA=B.NO_NOTA INNER JOIN TREFUNDJUALC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & MySqlHelper.EscapeString(DS.Tables("SN").Rows(i)("SN").ToString) & "' AND A.TGL>'" & CDate(DS.Tables("SN").Rows(i)("TGL")).ToString("yyyy/MM/dd HH:mm:ss") & "' " & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    ' For JTRANS '3', HARGA is plain B.HARGA, but the loop never reads it. It uses
                    ' the report row's own HARGA_SN instead.
                    sSQL = sSQL & "SELECT '3' AS JTRANS,A.NO_FAKTUR,A.TGL,B.HARGA AS HARGA,C.SN,C.INPOS FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TRETURJUALC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & MySqlHelper.EscapeString(DS.Tables("SN").Rows(i)("SN").ToString) & "' AND A.TGL>'" & CDate(DS.Tables("SN").Rows(i)("TGL")).ToString("yyyy/MM/dd HH:mm:ss") & "' " & vbCrLf
                    sSQL = sSQL & ") T1" & vbCrLf
                    ' The order matters because the first JTRANS '3' row ends the loop. Any refund
                    ' that comes after it in INPOS order is never applied.
                    sSQL = sSQL & "ORDER BY T1.INPOS" & vbCrLf

                    Dim DS2 As New DataSet, j As Integer
                    DS2 = GetDataSet("REFUND", sSQL)
                    If DS2.Tables("REFUND").Rows.Count > 0 Then
                        ' The totals and the invoice list start from zero for each report row. An
                        ' SN with no matches leaves its row exactly as inserted.
                        Dim refund_beli As Double = 0, refund_jual As Double = 0, refund_inv As String = "", retur As Double = 0, retur_inv As String = ""
                        ' The UPDATE is written on every pass using the running totals, so the
                        ' last write carries the cumulative figures. Example: HARGA_SN 850 and
                        ' HPP_SN 600, then a JTRANS '1' row of 50 and a JTRANS '2' row of 30.
                        ' After the first pass LABA_RUGI is (850+0)-(600+50) = 200. After the
                        ' second it is (850+30)-(600+50) = 230, and REFUND_KET lists both notes,
                        ' each followed by ';'.
                        For j = 0 To DS2.Tables("REFUND").Rows.Count - 1
                            Select Case DS2.Tables("REFUND").Rows(j)("JTRANS").ToString
                                Case "1"
                                    refund_beli += CDbl(DS2.Tables("REFUND").Rows(j)("HARGA"))
                                Case "2"
                                    refund_jual += CDbl(DS2.Tables("REFUND").Rows(j)("HARGA"))
                            End Select
                            ' Only JTRANS '1' and '2' rows add their note number to refund_inv.
                            If Not DS2.Tables("REFUND").Rows(j)("JTRANS").ToString = "3" Then
                                refund_inv = refund_inv & DS2.Tables("REFUND").Rows(j)("NO_FAKTUR").ToString & ";"
                            End If
                            ' Once a return is found, it overrides everything. Refunds are zeroed,
                            ' RETUR and HPP_SN are both set to the row's HARGA_SN, and LABA_RUGI
                            ' becomes 0. That replaces any refund update written earlier for the
                            ' row, and Exit For stops the scan.
                            If DS2.Tables("REFUND").Rows(j)("JTRANS").ToString = "3" Then
                                retur = CDbl(DS.Tables("SN").Rows(i)("HARGA_SN"))
                                retur_inv = DS2.Tables("REFUND").Rows(j)("NO_FAKTUR").ToString
                                ' The numbers are formatted with InvariantCulture so the decimal
                                ' separator is always '.'. A comma from a regional setting would
                                ' split the value inside the SQL. BUKTI plus RECNUM selects the
                                ' row, and every row sharing that pair is updated together.
                                sSQL = "UPDATE LTRLABARUGI SET REFUND_BELI=0,REFUND_JUAL=0,REFUND_KET='',RETUR=" & retur.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",RETUR_KET='" & MySqlHelper.EscapeString(retur_inv) & "',HPP_SN=" & CDbl(DS.Tables("SN").Rows(i)("HARGA_SN")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",LABA_RUGI=0 WHERE BUKTI='" & MySqlHelper.EscapeString(DS.Tables("SN").Rows(i)("BUKTI").ToString) & "' AND RECNUM='" & MySqlHelper.EscapeString(DS.Tables("SN").Rows(i)("RECNUM").ToString) & "'"
                                ExecuteSQL(sSQL)
                                Exit For
                            Else
                                ' LABA_RUGI is recomputed by the server from the stored HARGA_SN
                                ' and HPP_SN plus the current totals. Repeated writes therefore
                                ' don't stack on top of one another.
                                sSQL = "UPDATE LTRLABARUGI SET REFUND_BELI=" & refund_beli.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",REFUND_JUAL=" & refund_jual.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",REFUND_KET='" & MySqlHelper.EscapeString(refund_inv) & "',RETUR=0,RETUR_KET='',LABA_RUGI=(HARGA_SN+" & refund_jual.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")-(HPP_SN+" & refund_beli.ToString(System.Globalization.CultureInfo.InvariantCulture) & ") WHERE BUKTI='" & MySqlHelper.EscapeString(DS.Tables("SN").Rows(i)("BUKTI").ToString) & "' AND RECNUM='" & MySqlHelper.EscapeString(DS.Tables("SN").Rows(i)("RECNUM").ToString) & "'"
                                ExecuteSQL(sSQL)
                            End If
                            ' DoEvents lets the form repaint and handle other pending events
                            ' during this long loop.
                            Application.DoEvents()
                        Next
                    End If
                Next

            End If
            ' The progress form is closed here on success. The Catch block closes it on failure.
            frmProgress.Close()

            'PENJUALAN PAKET
            sSQL = "INSERT INTO LTRLABARUGI(SORT1,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,REFUND_KET,REFUND_BELI,REFUND_JUAL,RETUR_KET,RETUR)" & vbCrLf
            ' Amounts here are per line: the net price and HPP_T2 are each multiplied by B.QTY.
            ' Example: HARGA 1000, discounts totalling 150, HPP_T2 600, QTY 3 gives HARGA_SN 2550,
            ' HPP_SN 1800 and LABA_RUGI 750. A NULL HPP_T2 counts as 0. Because TRACKING is
            ' filtered to '2', the CASE always yields B.QTY.
            sSQL = sSQL & "SELECT " & sortdate & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY AS HARGA_SN,IFNULL(B.HPP_T2,0)*B.QTY AS HPP_SN,IFNULL((B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)))-IFNULL(B.HPP_T2,0),0)*B.QTY AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TJUALA A" & vbCrLf
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            ' TRACKING is compared with the string '2', which MySQL converts for a numeric column.
            sSQL = sSQL & "WHERE B.TRACKING='2'" & vbCrLf
            sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If Not txtPelanggan_d.Text = "" Then
                sSQL = sSQL & "AND A.PELANGGAN='" & fPelanggan & "' " & vbCrLf
            End If
            If Not txtSalesman.Text = "" Then
                sSQL = sSQL & "AND A.SALESMAN='" & fSalesman & "' " & vbCrLf
            End If
            If Not txtGD.Text = "" Then
                sSQL = sSQL & "AND B.GD='" & fGudang & "' " & vbCrLf
            End If
            If Not txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR='" & fFakturD & "' " & vbCrLf
            ElseIf Not txtFaktur_d.Text = "" And Not txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & fFakturD & "' AND '" & fFakturS & "' " & vbCrLf
            End If
            If Not txtKodeBarang.Text = "" Then
                sSQL = sSQL & "AND B.KLP='" & fKlpBarang & "' AND B.KODE='" & fKodeBarang & "' " & vbCrLf
            Else
                If Not txtKlpBarang.Text = "" Then
                    Dim inisial As String = GetFieldValue("MKLPBARANG", "KODE='" & fKlpBarang & "'", "INISIAL", "").ToString
                    sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & MySqlHelper.EscapeString(inisial) & "%')" & vbCrLf
                End If
            End If
            If Not txtRef.Text = "" Then
                If chkKecuali.Checked Then
                    sSQL = sSQL & "AND A.REF NOT LIKE '%" & fRef & "%' " & vbCrLf
                Else
                    sSQL = sSQL & "AND A.REF LIKE '%" & fRef & "%' " & vbCrLf
                End If
            End If
            'UNION
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' This is the same TRACKING '2' selection over TGANTIRETURA and TGANTIRETURB, with
            ' identical arithmetic.
            sSQL = sSQL & "SELECT " & sortdate & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY AS HARGA_SN,IFNULL(B.HPP_T2,0)*B.QTY AS HPP_SN,IFNULL((B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)))-IFNULL(B.HPP_T2,0),0)*B.QTY AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TGANTIRETURA A" & vbCrLf
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "WHERE B.TRACKING='2'" & vbCrLf
            sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If Not txtPelanggan_d.Text = "" Then
                sSQL = sSQL & "AND A.PELANGGAN='" & fPelanggan & "' " & vbCrLf
            End If
            If Not txtSalesman.Text = "" Then
                sSQL = sSQL & "AND A.SALESMAN='" & fSalesman & "' " & vbCrLf
            End If
            If Not txtGD.Text = "" Then
                sSQL = sSQL & "AND B.GD='" & fGudang & "' " & vbCrLf
            End If
            If Not txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR='" & fFakturD & "' " & vbCrLf
            ElseIf Not txtFaktur_d.Text = "" And Not txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & fFakturD & "' AND '" & fFakturS & "' " & vbCrLf
            End If
            If Not txtKodeBarang.Text = "" Then
                sSQL = sSQL & "AND B.KLP='" & fKlpBarang & "' AND B.KODE='" & fKodeBarang & "' " & vbCrLf
            Else
                If Not txtKlpBarang.Text = "" Then
                    Dim inisial As String = GetFieldValue("MKLPBARANG", "KODE='" & fKlpBarang & "'", "INISIAL", "").ToString
                    sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & MySqlHelper.EscapeString(inisial) & "%')" & vbCrLf
                End If
            End If
            If Not txtRef.Text = "" Then
                If chkKecuali.Checked Then
                    sSQL = sSQL & "AND A.REF NOT LIKE '%" & fRef & "%' " & vbCrLf
                Else
                    sSQL = sSQL & "AND A.REF LIKE '%" & fRef & "%' " & vbCrLf
                End If
            End If
            'RETUR
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' In the return branch, QTY and HARGA_SN are negated, HPP_SN is set to that same
            ' negative amount, and LABA_RUGI is 0. Example: net price 850 with QTY 2 gives
            ' HARGA_SN -1700, HPP_SN -1700 and LABA_RUGI 0. A return lowers the sales totals but
            ' leaves the profit column unchanged.
            sSQL = sSQL & "SELECT " & sortdate & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,B.QTY*-1 AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,(IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY)*-1 AS HARGA_SN,(IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY)*-1 AS HPP_SN,0 AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TRETURJUALA A" & vbCrLf
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "WHERE B.TRACKING='2'" & vbCrLf
            sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If Not txtPelanggan_d.Text = "" Then
                sSQL = sSQL & "AND A.PELANGGAN='" & fPelanggan & "' " & vbCrLf
            End If
            If Not txtSalesman.Text = "" Then
                sSQL = sSQL & "AND A.SALESMAN='" & fSalesman & "' " & vbCrLf
            End If
            If Not txtGD.Text = "" Then
                sSQL = sSQL & "AND B.GD='" & fGudang & "' " & vbCrLf
            End If
            If Not txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR='" & fFakturD & "' " & vbCrLf
            ElseIf Not txtFaktur_d.Text = "" And Not txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & fFakturD & "' AND '" & fFakturS & "' " & vbCrLf
            End If
            If Not txtKodeBarang.Text = "" Then
                sSQL = sSQL & "AND B.KLP='" & fKlpBarang & "' AND B.KODE='" & fKodeBarang & "' " & vbCrLf
            Else
                If Not txtKlpBarang.Text = "" Then
                    Dim inisial As String = GetFieldValue("MKLPBARANG", "KODE='" & fKlpBarang & "'", "INISIAL", "").ToString
                    sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & MySqlHelper.EscapeString(inisial) & "%')" & vbCrLf
                End If
            End If
            If Not txtRef.Text = "" Then
                If chkKecuali.Checked Then
                    sSQL = sSQL & "AND A.REF NOT LIKE '%" & fRef & "%' " & vbCrLf
                Else
                    sSQL = sSQL & "AND A.REF LIKE '%" & fRef & "%' " & vbCrLf
                End If
            End If
            'PENJUALAN SWIPE
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' The nested Replace calls map the sort expression onto POS columns: A.SALESMAN
            ' becomes A.KASIR, A.NO_FAKTUR becomes A.INV, and A.REF becomes ''. An empty or NULL
            ' PELANGGAN is shown as 'UMUM'. HARGA_SN is B.HARGA times QTY without subtracting
            ' TOTAL_DISC, so HARGA 1000, HPP_T2 600, QTY 2 gives 2000, 1200 and 800. TOTAL_GRID
            ' fills the TOTAL column by position.
            sSQL = sSQL & "SELECT " & Replace(Replace(Replace(sortdate, "A.SALESMAN", "A.KASIR"), "A.NO_FAKTUR", "A.INV"), "A.REF", "''") & " AS SORT1,A.INV AS BUKTI,'' AS REF,A.TGL,CASE WHEN IFNULL(A.PELANGGAN,'')='' THEN 'UMUM' ELSE A.PELANGGAN END AS RELASI,CASE WHEN IFNULL(A.PELANGGAN,'')='' THEN 'UMUM' ELSE MPELANGGAN.NAMA END AS NRELASI,A.KASIR AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,B.QTY,B.UNIT AS SATUAN,B.HARGA,B.TOTAL_DISC AS DISC,B.TOTAL_GRID,B.ID AS RECNUM,'' AS SN,IFNULL(B.HARGA,0)*B.QTY AS HARGA_SN,IFNULL(B.HPP_T2,0)*B.QTY AS HPP_SN,(IFNULL(B.HARGA,0)-IFNULL(B.HPP_T2,0))*B.QTY AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TPOSA A" & vbCrLf
            ' A LEFT JOIN is used here, so POS sales with no customer, or an unknown customer,
            ' stay in the result.
            sSQL = sSQL & "LEFT JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN TPOSB B ON A.INV=B.INV" & vbCrLf
            sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            ' The POS branch has no salesman or REF filter, so those boxes never narrow POS rows.
            ' The invoice boxes are matched against INV.
            If Not txtPelanggan_d.Text = "" Then
                sSQL = sSQL & "AND A.PELANGGAN='" & fPelanggan & "' " & vbCrLf
            End If
            If Not txtGD.Text = "" Then
                sSQL = sSQL & "AND B.GD='" & fGudang & "' " & vbCrLf
            End If
            If Not txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.INV='" & fFakturD & "' " & vbCrLf
            ElseIf Not txtFaktur_d.Text = "" And Not txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.INV BETWEEN '" & fFakturD & "' AND '" & fFakturS & "' " & vbCrLf
            End If
            If Not txtKodeBarang.Text = "" Then
                sSQL = sSQL & "AND B.KLP='" & fKlpBarang & "' AND B.KODE='" & fKodeBarang & "' " & vbCrLf
            Else
                If Not txtKlpBarang.Text = "" Then
                    Dim inisial As String = GetFieldValue("MKLPBARANG", "KODE='" & fKlpBarang & "'", "INISIAL", "").ToString
                    sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & MySqlHelper.EscapeString(inisial) & "%')" & vbCrLf
                End If
            End If
            ' One statement inserts all four branches: the two sales tables, the returns and the
            ' POS lines.
            ExecuteSQL(sSQL)

            'CREDIT NOTE (KAS MASUK)
            If CheckEdit1.Checked Then
                ' This runs only when CheckEdit1 is checked. It adds one TRACKING '3' row per
                ' TKASDETIL line of TKAS entries with JFORM '1' and LINK_LR 0. NILAI is used as
                ' price, total and LABA_RUGI, with HPP_SN 0. Only the date, invoice and REF
                ' filters apply.
                sSQL = "INSERT INTO LTRLABARUGI(SORT1,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,REFUND_KET,REFUND_BELI,REFUND_JUAL,RETUR_KET,RETUR)" & vbCrLf
                sSQL = sSQL & "SELECT 'KAS MASUK' AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,'KAS MASUK' AS RELASI,'KAS MASUK' AS NRELASI,'' AS SALESMAN,'' AS KLP,'' AS KODE,B.PERINCIAN AS NAMA,'' AS GD,1 AS QTY,'' AS SATUAN,B.NILAI AS HARGA,0 AS DISC,B.NILAI AS TOTAL,B.RECNUM,'' AS SN,B.NILAI AS HARGA_SN,0 AS HPP_SN,B.NILAI AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'3' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TKAS A INNER JOIN TKASDETIL B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL = sSQL & "WHERE A.JFORM='1' AND A.LINK_LR=0" & vbCrLf
                sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If Not txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR='" & fFakturD & "' " & vbCrLf
                ElseIf Not txtFaktur_d.Text = "" And Not txtFaktur_s.Text = "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & fFakturD & "' AND '" & fFakturS & "' " & vbCrLf
                End If
                If Not txtRef.Text = "" Then
                    If chkKecuali.Checked Then
                        sSQL = sSQL & "AND A.REF NOT LIKE '%" & fRef & "%' " & vbCrLf
                    Else
                        sSQL = sSQL & "AND A.REF LIKE '%" & fRef & "%' " & vbCrLf
                    End If
                End If
                ExecuteSQL(sSQL)
            End If

            'INVOICE COGS KOMISI
            sSQL = "INSERT INTO LTRLABARUGI(SORT1,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,REFUND_KET,REFUND_BELI,REFUND_JUAL,RETUR_KET,RETUR)" & vbCrLf
            ' For TRACKING '4', HPP_SN is HPP times HARGA, not times QTY. Example: HARGA 1000 with
            ' no discount, QTY 2 and HPP 0.1 gives HARGA_SN 2000, HPP_SN 100 and LABA_RUGI 1900. A
            ' NULL HPP counts as 0.
            sSQL = sSQL & "SELECT " & sortdate & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY AS HARGA_SN,IFNULL(B.HPP,0)*B.HARGA AS HPP_SN,(IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY)-(IFNULL(B.HPP,0)*B.HARGA) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TJUALA A" & vbCrLf
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "WHERE B.TRACKING='4'" & vbCrLf
            sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If Not txtPelanggan_d.Text = "" Then
                sSQL = sSQL & "AND A.PELANGGAN='" & fPelanggan & "' " & vbCrLf
            End If
            If Not txtSalesman.Text = "" Then
                sSQL = sSQL & "AND A.SALESMAN='" & fSalesman & "' " & vbCrLf
            End If
            If Not txtGD.Text = "" Then
                sSQL = sSQL & "AND B.GD='" & fGudang & "' " & vbCrLf
            End If
            If Not txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR='" & fFakturD & "' " & vbCrLf
            ElseIf Not txtFaktur_d.Text = "" And Not txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & fFakturD & "' AND '" & fFakturS & "' " & vbCrLf
            End If
            If Not txtKodeBarang.Text = "" Then
                sSQL = sSQL & "AND B.KLP='" & fKlpBarang & "' AND B.KODE='" & fKodeBarang & "' " & vbCrLf
            Else
                If Not txtKlpBarang.Text = "" Then
                    Dim inisial As String = GetFieldValue("MKLPBARANG", "KODE='" & fKlpBarang & "'", "INISIAL", "").ToString
                    sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & MySqlHelper.EscapeString(inisial) & "%')" & vbCrLf
                End If
            End If
            If Not txtRef.Text = "" Then
                If chkKecuali.Checked Then
                    sSQL = sSQL & "AND A.REF NOT LIKE '%" & fRef & "%' " & vbCrLf
                Else
                    sSQL = sSQL & "AND A.REF LIKE '%" & fRef & "%' " & vbCrLf
                End If
            End If
            'RETUR
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Quantities and amounts in this return branch are negated, so a return reverses
            ' the commission sale branch above.
            sSQL = sSQL & "SELECT " & sortdate & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,(CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END)*-1 AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,(IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY)*-1 AS HARGA_SN,(IFNULL(B.HPP,0)*B.HARGA)*-1 AS HPP_SN,((IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY)-(IFNULL(B.HPP,0)*B.HARGA))*-1 AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TRETURJUALA A" & vbCrLf
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "WHERE B.TRACKING='4'" & vbCrLf
            sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If Not txtPelanggan_d.Text = "" Then
                sSQL = sSQL & "AND A.PELANGGAN='" & fPelanggan & "' " & vbCrLf
            End If
            If Not txtSalesman.Text = "" Then
                sSQL = sSQL & "AND A.SALESMAN='" & fSalesman & "' " & vbCrLf
            End If
            If Not txtGD.Text = "" Then
                sSQL = sSQL & "AND B.GD='" & fGudang & "' " & vbCrLf
            End If
            If Not txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR='" & fFakturD & "' " & vbCrLf
            ElseIf Not txtFaktur_d.Text = "" And Not txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & fFakturD & "' AND '" & fFakturS & "' " & vbCrLf
            End If
            If Not txtKodeBarang.Text = "" Then
                sSQL = sSQL & "AND B.KLP='" & fKlpBarang & "' AND B.KODE='" & fKodeBarang & "' " & vbCrLf
            Else
                If Not txtKlpBarang.Text = "" Then
                    Dim inisial As String = GetFieldValue("MKLPBARANG", "KODE='" & fKlpBarang & "'", "INISIAL", "").ToString
                    sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & MySqlHelper.EscapeString(inisial) & "%')" & vbCrLf
                End If
            End If
            If Not txtRef.Text = "" Then
                If chkKecuali.Checked Then
                    sSQL = sSQL & "AND A.REF NOT LIKE '%" & fRef & "%' " & vbCrLf
                Else
                    sSQL = sSQL & "AND A.REF LIKE '%" & fRef & "%' " & vbCrLf
                End If
            End If

            ' This runs the TRACKING '4' sale and return branches as one insert.
            ExecuteSQL(sSQL)

            'DEBIT NOTE (KAS KELUAR)
            If CheckEdit2.Checked Then
                ' This runs only when CheckEdit2 is checked, and takes TKAS entries with JFORM
                ' '2'. TOTAL, HARGA_SN and LABA_RUGI are negated while HARGA stays positive, so
                ' NILAI 500 gives HARGA 500 and LABA_RUGI -500. These rows carry TRACKING '4', a
                ' tag the TRACKING '4' sales above don't get, since those are stored as '2'.
                sSQL = "INSERT INTO LTRLABARUGI(SORT1,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,REFUND_KET,REFUND_BELI,REFUND_JUAL,RETUR_KET,RETUR)" & vbCrLf
                sSQL = sSQL & "SELECT 'KAS KELUAR' AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,'KAS KELUAR' AS RELASI,'KAS KELUAR' AS NRELASI,'' AS SALESMAN,'' AS KLP,'' AS KODE,B.PERINCIAN AS NAMA,'' AS GD,1 AS QTY,'' AS SATUAN,B.NILAI AS HARGA,0 AS DISC,B.NILAI*-1 AS TOTAL,B.RECNUM,'' AS SN,B.NILAI*-1 AS HARGA_SN,0 AS HPP_SN,B.NILAI*-1 AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'4' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TKAS A INNER JOIN TKASDETIL B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL = sSQL & "WHERE A.JFORM='2' AND A.LINK_LR=0" & vbCrLf
                sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If Not txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR='" & fFakturD & "' " & vbCrLf
                ElseIf Not txtFaktur_d.Text = "" And Not txtFaktur_s.Text = "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & fFakturD & "' AND '" & fFakturS & "' " & vbCrLf
                End If
                If Not txtRef.Text = "" Then
                    If chkKecuali.Checked Then
                        sSQL = sSQL & "AND A.REF NOT LIKE '%" & fRef & "%' " & vbCrLf
                    Else
                        sSQL = sSQL & "AND A.REF LIKE '%" & fRef & "%' " & vbCrLf
                    End If
                End If
                ExecuteSQL(sSQL)
            End If

        Catch ex As Exception
            ' The progress form is closed even if the failure came before it was shown. Rows
            ' inserted before the failure stay in LTRLABARUGI, and only the exception text is
            ' reported.
            frmProgress.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
