' Fills the report work table LTRLABARUGI with per-line sales profit figures for the sales
' commission recap, using the dates, customer, salesman, warehouse, invoice range and item filters
' on the form. It runs in three stages. First it clears the table and inserts serial-tracked lines
' from sales, replacement returns and serial exchanges. Then it reads those rows back and adjusts
' each serial's profit for later purchase refunds, sale refunds or sales returns. Last it appends
' non-tracked lines from sales, replacements, sales returns and POS, plus cash-in and cash-out
' lines when their boxes are checked. Four groups of check boxes choose SQL expressions that are
' copied into every insert as the SORT1 to SORT4 grouping keys.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting.Native
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraReports.UI

Partial Public Class frmLapRekapKomisiSales
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Custom"
    ''' <summary>
    ''' Returns nothing; its result is the contents of LTRLABARUGI. Every statement is built as text
    ''' and run through ExecuteSQL or GetDataSet. Typed filter values pass through
    ''' MySqlHelper.EscapeString, and dates go in as yyyy/MM/dd text. Each UNION part repeats the
    ''' same filter block, so a change to one filter has to be made in every branch for the parts to
    ''' stay in step.
    ''' </summary>
    Private Sub NewCreateTempTableOld()
        ' Any exception from any stage lands in the single handler at the end. Rows already
        ' written to LTRLABARUGI before the failure stay there; nothing here removes them.
        Try
            ' Each variable holds a raw SQL expression, not a value. It is pasted into the outer
            ' SELECT over the derived table T1, so it may only refer to T1 columns or to
            ' correlated subqueries.
            Dim sSort1, sSort2, sSort3, sSort4 As String

            ' First sort level, from CheckEdit0 to CheckEdit8. The If chain means the first
            ' checked box in this order wins, even if several are checked.
            If CheckEdit0.Checked = True Then
                sSort1 = "T1.NRELASI"
            ElseIf CheckEdit1.Checked = True Then
                ' A correlated subquery that runs once per result row. It finds the customer's
                ' group name through MPELANGGAN.KLP. LIMIT 1 keeps it scalar if the join matches
                ' more than one row.
                sSort1 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=T1.RELASI LIMIT 1)"
            ElseIf CheckEdit2.Checked = True Then
                ' IFNULL turns a missing salesman name into an empty string, so such rows group
                ' together with a blank key instead of NULL.
                sSort1 = "IFNULL(T1.SALESMAN,'')"
            ElseIf CheckEdit3.Checked = True Then
                sSort1 = "T1.BUKTI"
            ElseIf CheckEdit4.Checked = True Then
                sSort1 = "T1.REF"
            ElseIf CheckEdit5.Checked = True Then
                ' The key is text in year/month/day form, giving one group per calendar day.
                sSort1 = "DATE_FORMAT(T1.TGL,'%Y/%m/%d')"
            ElseIf CheckEdit6.Checked = True Then
                ' T1.NAMA is the item name from the detail line, not the customer name, which is
                ' T1.NRELASI.
                sSort1 = "T1.NAMA"
            ElseIf CheckEdit7.Checked = True Then
                ' Builds a key such as "HP - Handphone" from the item group code and its
                ' MKLPBARANG name. If no group row matches, the subquery gives NULL and MySQL
                ' CONCAT then returns NULL for the whole key.
                sSort1 = "CONCAT(T1.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=T1.KLP))"
            ElseIf CheckEdit8.Checked = True Then
                ' Warehouse name looked up by T1.GD. It is NULL when the code has no MGUDANG row.
                sSort1 = "(SELECT NAMA FROM MGUDANG WHERE KODE=T1.GD)"
            Else
                ' The value includes the SQL quotes, so the column receives an empty string
                ' constant. With no box checked, every row shares one group at this level.
                sSort1 = "''"
            End If

            ' Second sort level, from CheckEdit9 to CheckEdit17. It offers the same nine choices
            ' in the same order as the first level.
            If CheckEdit9.Checked = True Then
                sSort2 = "T1.NRELASI"
            ElseIf CheckEdit10.Checked = True Then
                sSort2 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=T1.RELASI LIMIT 1)"
            ElseIf CheckEdit11.Checked = True Then
                sSort2 = "IFNULL(T1.SALESMAN,'')"
            ElseIf CheckEdit12.Checked = True Then
                sSort2 = "T1.BUKTI"
            ElseIf CheckEdit13.Checked = True Then
                sSort2 = "T1.REF"
            ElseIf CheckEdit14.Checked = True Then
                sSort2 = "DATE_FORMAT(T1.TGL,'%Y/%m/%d')"
            ElseIf CheckEdit15.Checked = True Then
                sSort2 = "T1.NAMA"
            ElseIf CheckEdit16.Checked = True Then
                sSort2 = "CONCAT(T1.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=T1.KLP))"
            ElseIf CheckEdit17.Checked = True Then
                sSort2 = "(SELECT NAMA FROM MGUDANG WHERE KODE=T1.GD)"
            Else
                sSort2 = "''"
            End If

            ' Third sort level, from CheckEdit18 to CheckEdit26, with the same nine choices.
            If CheckEdit18.Checked = True Then
                sSort3 = "T1.NRELASI"
            ElseIf CheckEdit19.Checked = True Then
                sSort3 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=T1.RELASI LIMIT 1)"
            ElseIf CheckEdit20.Checked = True Then
                sSort3 = "IFNULL(T1.SALESMAN,'')"
            ElseIf CheckEdit21.Checked = True Then
                sSort3 = "T1.BUKTI"
            ElseIf CheckEdit22.Checked = True Then
                sSort3 = "T1.REF"
            ElseIf CheckEdit23.Checked = True Then
                sSort3 = "DATE_FORMAT(T1.TGL,'%Y/%m/%d')"
            ElseIf CheckEdit24.Checked = True Then
                sSort3 = "T1.NAMA"
            ElseIf CheckEdit25.Checked = True Then
                sSort3 = "CONCAT(T1.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=T1.KLP))"
            ElseIf CheckEdit26.Checked = True Then
                sSort3 = "(SELECT NAMA FROM MGUDANG WHERE KODE=T1.GD)"
            Else
                sSort3 = "''"
            End If

            ' Fourth sort level, from CheckEdit27 to CheckEdit35, with the same nine choices.
            If CheckEdit27.Checked = True Then
                sSort4 = "T1.NRELASI"
            ElseIf CheckEdit28.Checked = True Then
                sSort4 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=T1.RELASI LIMIT 1)"
            ElseIf CheckEdit29.Checked = True Then
                sSort4 = "IFNULL(T1.SALESMAN,'')"
            ElseIf CheckEdit30.Checked = True Then
                sSort4 = "T1.BUKTI"
            ElseIf CheckEdit31.Checked = True Then
                sSort4 = "T1.REF"
            ElseIf CheckEdit32.Checked = True Then
                sSort4 = "DATE_FORMAT(T1.TGL,'%Y/%m/%d')"
            ElseIf CheckEdit33.Checked = True Then
                sSort4 = "T1.NAMA"
            ElseIf CheckEdit34.Checked = True Then
                sSort4 = "CONCAT(T1.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=T1.KLP))"
            ElseIf CheckEdit35.Checked = True Then
                sSort4 = "(SELECT NAMA FROM MGUDANG WHERE KODE=T1.GD)"
            Else
                sSort4 = "''"
            End If

            ' The table is emptied first, so each run rebuilds it from scratch. The refund pass
            ' below reads the whole table and relies on it holding only the tracked rows inserted
            ' just after this.
            ExecuteSQL("DELETE FROM LTRLABARUGI")
            ' The outer SELECT supplies the four sort keys, then T1.*. The inner SELECT's columns
            ' must therefore follow this list from BUKTI onward, position by position.
            sSQL = "INSERT INTO LTRLABARUGI(SORT1,SORT2,SORT3,SORT4,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING)" & vbCrLf
            ' Tracked sale lines: joining TJUALC yields one row per serial, and QTY is forced to 1
            ' when B.TRACKING=1. Net price is HARGA minus the three discount amounts. For example,
            ' 1,000,000 - (50,000+0+0) = 950,000 for HARGA_SN, and with HPP_SN 900,000 that gives
            ' LABA_RUGI 50,000. If C.HPP_SN is NULL, the outer IFNULL makes LABA_RUGI 0, not the
            ' full price.
            sSQL = sSQL & "SELECT " & sSort1 & " AS SORT1, " & sSort2 & " AS SORT2, " & sSort3 & " AS SORT3, " & sSort4 & " AS SORT4,T1.* FROM(SELECT A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,C.RECNUM,C.SN,IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0) AS HARGA_SN,IFNULL(C.HPP_SN,0) AS HPP_SN,IFNULL((B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)))-C.HPP_SN,0) AS LABA_RUGI,'N' AS DETIL,'1' AS TRACKING FROM TJUALA A" & vbCrLf
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "INNER JOIN TJUALC C ON B.RECNUM=C.RECNUM_BARANG" & vbCrLf
            ' DATE() strips the time, and BETWEEN is inclusive, so both the start and end days are
            ' included in full.
            sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            ' An empty box adds no condition. The same pattern applies to the salesman and
            ' warehouse boxes below.
            If Not txtPelanggan_d.Text = "" Then
                sSQL = sSQL & "AND A.PELANGGAN='" & MySqlHelper.EscapeString(txtPelanggan_d.Text) & "' " & vbCrLf
            End If
            If Not txtSalesman.Text = "" Then
                sSQL = sSQL & "AND A.SALESMAN='" & MySqlHelper.EscapeString(txtSalesman.Text) & "' " & vbCrLf
            End If
            If Not txtGD.Text = "" Then
                sSQL = sSQL & "AND B.GD='" & MySqlHelper.EscapeString(txtGD.Text) & "' " & vbCrLf
            End If
            ' Invoice filter. With only the "from" box filled, it matches that one number exactly.
            ' With both boxes filled, it uses a text range, so FJ001 to FJ010 includes FJ005. With
            ' only the "to" box filled, no condition is added.
            If Not txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' " & vbCrLf
            ElseIf Not txtFaktur_d.Text = "" And Not txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtFaktur_s.Text) & "' " & vbCrLf
            End If
            ' An item code narrows the rows to one item, and the code is matched together with the
            ' group typed in txtKlpBarang. Without a code, the group box alone selects by group
            ' prefix.
            If Not txtKodeBarang.Text = "" Then
                sSQL = sSQL & "AND B.KLP='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "' AND B.KODE='" & MySqlHelper.EscapeString(txtKodeBarang.Text) & "' " & vbCrLf
            Else
                If Not txtKlpBarang.Text = "" Then
                    ' Looks up the INISIAL of the chosen group code. The empty string passed here
                    ' is used when no value is found.
                    Dim sKLP As String = GetFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "INISIAL", "").ToString

                    ' Prefix match: if the chosen group's INISIAL is HP, this keeps every group
                    ' whose INISIAL starts with HP, such as HP and HPX.
                    sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & MySqlHelper.EscapeString(sKLP) & "%')" & vbCrLf
                End If
            End If
            ' Closes the derived table T1. The sort expressions sit outside it so they can refer
            ' to its aliased columns, such as T1.NRELASI.
            sSQL = sSQL & ")T1 " & vbCrLf

            ' UNION ALL keeps every row, so a line appearing in two sources is inserted twice.
            sSQL = sSQL & "UNION ALL" & vbCrLf

            ' Same column shape and profit formula as the sale branch, read from the TGANTIRETUR
            ' header, detail and serial tables instead.
            sSQL = sSQL & "SELECT " & sSort1 & " AS SORT1, " & sSort2 & " AS SORT2, " & sSort3 & " AS SORT3, " & sSort4 & " AS SORT4,T1.* FROM(SELECT A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,C.RECNUM,C.SN,IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0) AS HARGA_SN,IFNULL(C.HPP_SN,0) AS HPP_SN,IFNULL((B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)))-C.HPP_SN,0) AS LABA_RUGI,'N' AS DETIL,'1' AS TRACKING FROM TGANTIRETURA A" & vbCrLf
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "INNER JOIN TGANTIRETURC C ON B.RECNUM=C.RECNUM_BARANG" & vbCrLf
            sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If Not txtPelanggan_d.Text = "" Then
                sSQL = sSQL & "AND A.PELANGGAN='" & MySqlHelper.EscapeString(txtPelanggan_d.Text) & "' " & vbCrLf
            End If
            If Not txtSalesman.Text = "" Then
                sSQL = sSQL & "AND A.SALESMAN='" & MySqlHelper.EscapeString(txtSalesman.Text) & "' " & vbCrLf
            End If
            If Not txtGD.Text = "" Then
                sSQL = sSQL & "AND B.GD='" & MySqlHelper.EscapeString(txtGD.Text) & "' " & vbCrLf
            End If
            If Not txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' " & vbCrLf
            ElseIf Not txtFaktur_d.Text = "" And Not txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtFaktur_s.Text) & "' " & vbCrLf
            End If
            If Not txtKodeBarang.Text = "" Then
                sSQL = sSQL & "AND B.KLP='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "' AND B.KODE='" & MySqlHelper.EscapeString(txtKodeBarang.Text) & "' " & vbCrLf
            Else
                If Not txtKlpBarang.Text = "" Then
                    Dim sKLP As String = GetFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "INISIAL", "").ToString

                    sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & MySqlHelper.EscapeString(sKLP) & "%')" & vbCrLf
                End If
            End If
            sSQL = sSQL & ")T1 " & vbCrLf

            sSQL = sSQL & "UNION ALL" & vbCrLf

            ' Serial exchange lines: one row per exchange with QTY 1, no discount and RECNUM fixed
            ' at 1. SN is the old serial number SN_LAMA, and profit is HARGA minus HPP_SN.
            ' SALESMAN is blank, so the salesman box does not filter this branch.
            sSQL = sSQL & "SELECT " & sSort1 & " AS SORT1, " & sSort2 & " AS SORT2, " & sSort3 & " AS SORT3, " & sSort4 & " AS SORT4,T1.* FROM(SELECT A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,'' AS SALESMAN,A.KLP,A.KODE,A.NAMA,A.GD,1 AS QTY,MBARANG.SATUAN,A.HARGA,0 AS DISC,A.HARGA AS TOTAL,1 AS RECNUM,SN_LAMA AS SN,A.HARGA AS HARGA_SN,IFNULL(A.HPP_SN,0) AS HPP_SN,A.HARGA-IFNULL(A.HPP_SN,0) AS LABA_RUGI,'N' AS DETIL,'1' AS TRACKING FROM TTUKARSNJUAL A" & vbCrLf
            ' Unit comes from the item master, matched on both group and code. The inner join
            ' drops exchanges whose item is missing from MBARANG.
            sSQL = sSQL & "INNER JOIN MBARANG ON A.KLP=MBARANG.KLP AND A.KODE=MBARANG.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            ' A left join on a constant code matches at most the '00' salesman record. As a left
            ' join it does not drop exchange rows, and no column of it is selected.
            sSQL = sSQL & "LEFT JOIN MSALESMAN ON '00'=MSALESMAN.KODE" & vbCrLf
            sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If Not txtPelanggan_d.Text = "" Then
                sSQL = sSQL & "AND A.PELANGGAN='" & MySqlHelper.EscapeString(txtPelanggan_d.Text) & "' " & vbCrLf
            End If
            If Not txtGD.Text = "" Then
                ' In this branch, warehouse, group and code are read from the exchange header A,
                ' because there is no detail table.
                sSQL = sSQL & "AND A.GD='" & MySqlHelper.EscapeString(txtGD.Text) & "' " & vbCrLf
            End If
            If Not txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' " & vbCrLf
            ElseIf Not txtFaktur_d.Text = "" And Not txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtFaktur_s.Text) & "' " & vbCrLf
            End If
            If Not txtKodeBarang.Text = "" Then
                sSQL = sSQL & "AND A.KLP='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "' AND A.KODE='" & MySqlHelper.EscapeString(txtKodeBarang.Text) & "' " & vbCrLf
            Else
                If Not txtKlpBarang.Text = "" Then
                    Dim sKLP As String = GetFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "INISIAL", "").ToString

                    sSQL = sSQL & "AND A.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & MySqlHelper.EscapeString(sKLP) & "%')" & vbCrLf
                End If
            End If
            sSQL = sSQL & ")T1 " & vbCrLf
            ' One statement inserts all three tracked sources. Every row from this statement
            ' carries TRACKING '1'.
            ExecuteSQL(sSQL)

            'proses hitung refund per IMEI
            frmProgress.Show()
            ' The progress form stays open during the per-serial loop. It is closed after the loop
            ' or in the error handler.
            frmProgress.Text = "Proses Hitung Refund per IMEI : Please wait..."

            ' At this point the table holds only the tracked rows just inserted, so each row read
            ' here is one serial line to check.
            sSQL = "SELECT BUKTI,TGL,SN,RECNUM,HARGA_SN FROM LTRLABARUGI"
            Dim MySet As New DataSet
            ' The result is stored under the table name "SN", which the code below uses to index
            ' into the DataSet.
            MySet = GetDataSet("SN", sSQL)
            ' With no tracked rows the loop is skipped entirely, and the non-tracked stage still
            ' runs.
            If MySet.Tables("SN").Rows.Count > 0 Then
                With frmProgress
                    .PB.Properties.Minimum = 0
                    ' The maximum equals the row count and the step is 1, so the bar reaches the
                    ' end exactly on the last serial.
                    .PB.Properties.Maximum = MySet.Tables("SN").Rows.Count
                    .PB.Properties.Step = 1
                    .PB.Position = 0
                End With

                Dim I, K As Integer
                With MySet.Tables("SN")
                    For I = 0 To .Rows.Count - 1
                        frmProgress.PB.PerformStep()
                        frmProgress.PB.Update()
                        ' Shows how many serials remain. With 250 rows it shows 249 after the
                        ' first row and 0 on the last.
                        frmProgress.lblInfo.Text = (.Rows.Count - 1 - I).ToString("#,##0")
                        frmProgress.lblInfo.Update()
                        ' Gathers later events for this serial. Type 1 is a purchase refund, type
                        ' 2 a sale refund, and type 3 a sales return. Only events dated strictly
                        ' after the sale line's TGL are kept, compared to the second.
                        sSQL = "SELECT * FROM(" & vbCrLf
                        ' A refund amount is the price drop HARGA_LAMA minus HARGA. For example, a
                        ' refund from 1,000,000 down to 980,000 counts as 20,000.
                        sSQL = sSQL & "SELECT '1' AS JTRANS,A.NO_NOTA AS NO_FAKTUR,A.TGL,B.HARGA_LAMA-B.HARGA AS HARGA,C.SN,C.INPOS FROM TREFUNDBELIA A INNER JOIN TREFUNDBELIB B ON A.NO_NOTA=B.NO_NOTA INNER JOIN TREFUNDBELIC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & MySqlHelper.EscapeString(.Rows(I).Item("SN").ToString) & "' AND A.TGL>'" & CDate(.Rows(I).Item("TGL")).ToString("yyyy/MM/dd HH:mm:ss") & "' " & vbCrLf
                        sSQL = sSQL & "UNION ALL" & vbCrLf
                        sSQL = sSQL & "SELECT '2' AS JTRANS,A.NO_NOTA AS NO_FAKTUR,A.TGL,B.HARGA_LAMA-B.HARGA AS HARGA,C.SN,C.INPOS FROM TREFUNDJUALA A INNER JOIN TREFUNDJUALB B ON A.NO_NOTA=B.NO_NOTA INNER JOIN TREFUNDJUALC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & MySqlHelper.EscapeString(.Rows(I).Item("SN").ToString) & "' AND A.TGL>'" & CDate(.Rows(I).Item("TGL")).ToString("yyyy/MM/dd HH:mm:ss") & "' " & vbCrLf
                        sSQL = sSQL & "UNION ALL" & vbCrLf
                        ' For type 3 the loop does not use this HARGA. It takes the return amount
                        ' from the sale line's HARGA_SN instead.
                        sSQL = sSQL & "SELECT '3' AS JTRANS,A.NO_FAKTUR,A.TGL,B.HARGA AS HARGA,C.SN,C.INPOS FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TRETURJUALC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & MySqlHelper.EscapeString(.Rows(I).Item("SN").ToString) & "' AND A.TGL>'" & CDate(.Rows(I).Item("TGL")).ToString("yyyy/MM/dd HH:mm:ss") & "' " & vbCrLf
                        sSQL = sSQL & ") T1" & vbCrLf
                        ' Ordering by INPOS decides which refunds come before a return. Everything
                        ' after the first return is skipped.
                        sSQL = sSQL & "ORDER BY T1.INPOS" & vbCrLf
                        Dim MyRef As New DataSet
                        MyRef = GetDataSet("REFUND", sSQL)
                        ' A serial with no later events keeps the values it was inserted with.
                        If MyRef.Tables("REFUND").Rows.Count > 0 Then
                            Dim dRefundB, dRefundJ As Double
                            Dim sRefundBuktiB, sRefundBuktiJ As String
                            Dim dRetur As Double
                            Dim sRetur As String
                            Dim sType As String = ""

                            ' The totals are reset for each serial, so refunds of one serial never
                            ' carry over to the next.
                            dRefundB = 0 : dRefundJ = 0 : sRefundBuktiB = ""
                            dRetur = 0 : sRetur = ""
                            ' Walks the events in INPOS order, accumulating refunds until the end
                            ' or until a return is found.
                            For K = 0 To MyRef.Tables("REFUND").Rows.Count - 1
                                sType = MyRef.Tables("REFUND").Rows(K).Item("JTRANS").ToString

                                Select Case sType
                                    Case "1"
                                        ' Running total of purchase refunds. It raises the
                                        ' effective cost in the profit formula below.
                                        dRefundB = dRefundB + CDbl(MyRef.Tables("REFUND").Rows(K).Item("HARGA"))
                                    Case "2"
                                        ' Running total of sale refunds. It is added to the
                                        ' selling side in the profit formula below.
                                        dRefundJ = dRefundJ + CDbl(MyRef.Tables("REFUND").Rows(K).Item("HARGA"))
                                End Select

                                ' Collects the note numbers of both refund types into one list
                                ' separated by ";", for example "RB01;RJ07;".
                                If Not MyRef.Tables("REFUND").Rows(K).Item("JTRANS").ToString = "3" Then
                                    sRefundBuktiB = sRefundBuktiB & MyRef.Tables("REFUND").Rows(K).Item("NO_FAKTUR").ToString & ";"
                                End If

                                ' A return overrides the refunds. Refund totals and notes are
                                ' cleared, RETUR and HPP_SN are both set to the line's net price,
                                ' and LABA_RUGI becomes 0. For example, a line sold at 950,000
                                ' ends with RETUR 950,000, HPP_SN 950,000 and zero profit.
                                If MyRef.Tables("REFUND").Rows(K).Item("JTRANS").ToString = "3" Then
                                    dRetur = CDbl(MySet.Tables("SN").Rows(I).Item("HARGA_SN"))
                                    sRetur = MyRef.Tables("REFUND").Rows(K).Item("NO_FAKTUR").ToString

                                    ' The row is found by invoice and serial line.
                                    ' InvariantCulture keeps "." as the decimal point in the SQL
                                    ' text whatever the PC's regional settings are.
                                    sSQL = "UPDATE LTRLABARUGI SET REFUND_BELI=0,REFUND_JUAL=0,REFUND_KET='',RETUR=" & dRetur.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",RETUR_KET='" & MySqlHelper.EscapeString(sRetur) & "',HPP_SN=" & CDbl(MySet.Tables("SN").Rows(I).Item("HARGA_SN")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",LABA_RUGI=0 WHERE BUKTI='" & MySqlHelper.EscapeString(MySet.Tables("SN").Rows(I).Item("BUKTI").ToString) & "' AND RECNUM='" & MySqlHelper.EscapeString(MySet.Tables("SN").Rows(I).Item("RECNUM").ToString) & "'"
                                    ExecuteSQL(sSQL)
                                    ' Stops reading events for this serial, so refunds listed
                                    ' after the return are ignored.
                                    Exit For
                                Else
                                    ' This runs after every refund event, each time with the
                                    ' running totals, so the last update holds the full sums.
                                    ' LABA_RUGI is (HARGA_SN + sale refunds) - (HPP_SN + purchase
                                    ' refunds). For example, (950,000+10,000)-(900,000+20,000) =
                                    ' 40,000.
                                    sSQL = "UPDATE LTRLABARUGI SET REFUND_BELI=" & dRefundB.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",REFUND_JUAL=" & dRefundJ.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",REFUND_KET='" & MySqlHelper.EscapeString(sRefundBuktiB) & "',RETUR=0,RETUR_KET='',LABA_RUGI=(HARGA_SN+" & dRefundJ.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")-(HPP_SN+" & dRefundB.ToString(System.Globalization.CultureInfo.InvariantCulture) & ") WHERE BUKTI='" & MySqlHelper.EscapeString(MySet.Tables("SN").Rows(I).Item("BUKTI").ToString) & "' AND RECNUM='" & MySqlHelper.EscapeString(MySet.Tables("SN").Rows(I).Item("RECNUM").ToString) & "'"
                                    ExecuteSQL(sSQL)
                                End If

                                ' Lets the progress form repaint and respond between events during
                                ' a long loop.
                                System.Windows.Forms.Application.DoEvents()
                            Next
                        End If
                    Next
                End With
            End If
            ' Closing the progress form here marks the end of the refund stage.
            frmProgress.Close()

            'tanpa tracking menampung semua transaksi
            sSQL = "INSERT INTO LTRLABARUGI(SORT1,SORT2,SORT3,SORT4,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,REFUND_KET,REFUND_BELI,REFUND_JUAL,RETUR_KET,RETUR)" & vbCrLf
            ' Non-tracked sale lines carry whole-line amounts multiplied by QTY, with cost taken
            ' from B.HPP_T2. For example, HARGA 50,000 with a 5,000 discount, cost 40,000 and QTY
            ' 3 gives HARGA_SN 135,000, HPP_SN 120,000 and LABA_RUGI 15,000.
            sSQL = sSQL & "SELECT " & sSort1 & " AS SORT1, " & sSort2 & " AS SORT2, " & sSort3 & " AS SORT3, " & sSort4 & " AS SORT4,T1.* FROM(SELECT A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY AS HARGA_SN,IFNULL(B.HPP_T2,0)*B.QTY AS HPP_SN,IFNULL((B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)))-IFNULL(B.HPP_T2,0),0)*B.QTY AS LABA_RUGI,'N' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TJUALA A" & vbCrLf
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            ' Only lines marked '2' are taken. With this filter, the QTY CASE always falls through
            ' to B.QTY.
            sSQL = sSQL & "WHERE B.TRACKING='2'" & vbCrLf
            sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If Not txtPelanggan_d.Text = "" Then
                sSQL = sSQL & "AND A.PELANGGAN='" & MySqlHelper.EscapeString(txtPelanggan_d.Text) & "' " & vbCrLf
            End If
            If Not txtSalesman.Text = "" Then
                sSQL = sSQL & "AND A.SALESMAN='" & MySqlHelper.EscapeString(txtSalesman.Text) & "' " & vbCrLf
            End If
            If Not txtGD.Text = "" Then
                sSQL = sSQL & "AND B.GD='" & MySqlHelper.EscapeString(txtGD.Text) & "' " & vbCrLf
            End If
            If Not txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' " & vbCrLf
            ElseIf Not txtFaktur_d.Text = "" And Not txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtFaktur_s.Text) & "' " & vbCrLf
            End If
            If Not txtKodeBarang.Text = "" Then
                sSQL = sSQL & "AND B.KLP='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "' AND B.KODE='" & MySqlHelper.EscapeString(txtKodeBarang.Text) & "' " & vbCrLf
            Else
                If Not txtKlpBarang.Text = "" Then
                    Dim sKLP As String = GetFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "INISIAL", "").ToString

                    sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & MySqlHelper.EscapeString(sKLP) & "%')" & vbCrLf
                End If
            End If
            sSQL = sSQL & ")T1 " & vbCrLf

            sSQL = sSQL & "UNION ALL" & vbCrLf

            ' Non-tracked replacement lines, with the same amounts and filters as the sale branch
            ' above.
            sSQL = sSQL & "SELECT " & sSort1 & " AS SORT1, " & sSort2 & " AS SORT2, " & sSort3 & " AS SORT3, " & sSort4 & " AS SORT4,T1.* FROM(SELECT A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY AS HARGA_SN,IFNULL(B.HPP_T2,0)*B.QTY AS HPP_SN,IFNULL((B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)))-IFNULL(B.HPP_T2,0),0)*B.QTY AS LABA_RUGI,'N' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TGANTIRETURA A" & vbCrLf
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "WHERE B.TRACKING='2'" & vbCrLf
            sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If Not txtPelanggan_d.Text = "" Then
                sSQL = sSQL & "AND A.PELANGGAN='" & MySqlHelper.EscapeString(txtPelanggan_d.Text) & "' " & vbCrLf
            End If
            If Not txtSalesman.Text = "" Then
                sSQL = sSQL & "AND A.SALESMAN='" & MySqlHelper.EscapeString(txtSalesman.Text) & "' " & vbCrLf
            End If
            If Not txtGD.Text = "" Then
                sSQL = sSQL & "AND B.GD='" & MySqlHelper.EscapeString(txtGD.Text) & "' " & vbCrLf
            End If
            If Not txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' " & vbCrLf
            ElseIf Not txtFaktur_d.Text = "" And Not txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtFaktur_s.Text) & "' " & vbCrLf
            End If
            If Not txtKodeBarang.Text = "" Then
                sSQL = sSQL & "AND B.KLP='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "' AND B.KODE='" & MySqlHelper.EscapeString(txtKodeBarang.Text) & "' " & vbCrLf
            Else
                If Not txtKlpBarang.Text = "" Then
                    Dim sKLP As String = GetFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "INISIAL", "").ToString

                    sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & MySqlHelper.EscapeString(sKLP) & "%')" & vbCrLf
                End If
            End If
            sSQL = sSQL & ")T1 " & vbCrLf

            sSQL = sSQL & "UNION ALL" & vbCrLf

            ' Sales return lines enter as negatives: QTY, HARGA_SN and HPP_SN are all flipped, and
            ' LABA_RUGI is 0. Returning 2 units at a net 45,000 gives QTY -2 and -90,000 for both
            ' HARGA_SN and HPP_SN, so totals lose sales value without changing profit.
            sSQL = sSQL & "SELECT " & sSort1 & " AS SORT1, " & sSort2 & " AS SORT2, " & sSort3 & " AS SORT3, " & sSort4 & " AS SORT4,T1.* FROM(SELECT A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,B.QTY*-1 AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,(IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY)*-1 AS HARGA_SN,(IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY)*-1 AS HPP_SN,0 AS LABA_RUGI,'N' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TRETURJUALA A" & vbCrLf
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "WHERE B.TRACKING='2'" & vbCrLf
            sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If Not txtPelanggan_d.Text = "" Then
                sSQL = sSQL & "AND A.PELANGGAN='" & MySqlHelper.EscapeString(txtPelanggan_d.Text) & "' " & vbCrLf
            End If
            If Not txtSalesman.Text = "" Then
                sSQL = sSQL & "AND A.SALESMAN='" & MySqlHelper.EscapeString(txtSalesman.Text) & "' " & vbCrLf
            End If
            If Not txtGD.Text = "" Then
                sSQL = sSQL & "AND B.GD='" & MySqlHelper.EscapeString(txtGD.Text) & "' " & vbCrLf
            End If
            If Not txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' " & vbCrLf
            ElseIf Not txtFaktur_d.Text = "" And Not txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtFaktur_s.Text) & "' " & vbCrLf
            End If
            If Not txtKodeBarang.Text = "" Then
                sSQL = sSQL & "AND B.KLP='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "' AND B.KODE='" & MySqlHelper.EscapeString(txtKodeBarang.Text) & "' " & vbCrLf
            Else
                If Not txtKlpBarang.Text = "" Then
                    Dim sKLP As String = GetFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "INISIAL", "").ToString

                    sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & MySqlHelper.EscapeString(sKLP) & "%')" & vbCrLf
                End If
            End If
            sSQL = sSQL & ")T1 " & vbCrLf

            sSQL = sSQL & "UNION ALL" & vbCrLf

            ' POS sales use B.HARGA as it stands. TOTAL_DISC only fills DISC and is not taken off
            ' HARGA_SN or LABA_RUGI. The left join also keeps sales with no matching customer
            ' record. The cashier fills SALESMAN, and the salesman filter is not applied
            ' to this branch.
            sSQL = sSQL & "SELECT " & sSort1 & " AS SORT1, " & sSort2 & " AS SORT2, " & sSort3 & " AS SORT3, " & sSort4 & " AS SORT4,T1.* FROM(SELECT A.INV AS BUKTI,'' AS REF,A.TGL,CASE WHEN IFNULL(A.PELANGGAN,'')='' THEN 'UMUM' ELSE A.PELANGGAN END AS RELASI,CASE WHEN IFNULL(A.PELANGGAN,'')='' THEN 'UMUM' ELSE MPELANGGAN.NAMA END AS NRELASI,A.KASIR AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,B.QTY,B.UNIT AS SATUAN,B.HARGA,B.TOTAL_DISC AS DISC,B.TOTAL_GRID,B.ID AS RECNUM,'' AS SN,IFNULL(B.HARGA,0)*B.QTY AS HARGA_SN,IFNULL(B.HPP_T2,0)*B.QTY AS HPP_SN,(IFNULL(B.HARGA,0)-IFNULL(B.HPP_T2,0))*B.QTY AS LABA_RUGI,'N' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TPOSA A" & vbCrLf
            ' A left join, so POS sales without a matching customer record are still included.
            ' RELASI and NRELASI are then filled from the CASE expressions above.
            sSQL = sSQL & "LEFT JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN TPOSB B ON A.INV=B.INV" & vbCrLf
            ' Constant left join to the '00' salesman record. It does not remove POS rows, and
            ' none of its columns are selected.
            sSQL = sSQL & "LEFT JOIN MSALESMAN ON '00'=MSALESMAN.KODE" & vbCrLf
            sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If Not txtPelanggan_d.Text = "" Then
                sSQL = sSQL & "AND A.PELANGGAN='" & MySqlHelper.EscapeString(txtPelanggan_d.Text) & "' " & vbCrLf
            End If
            If Not txtGD.Text = "" Then
                sSQL = sSQL & "AND B.GD='" & MySqlHelper.EscapeString(txtGD.Text) & "' " & vbCrLf
            End If
            ' POS documents are filtered by A.INV, using the same rules as the invoice range in
            ' the other branches.
            If Not txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.INV='" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' " & vbCrLf
            ElseIf Not txtFaktur_d.Text = "" And Not txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.INV BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtFaktur_s.Text) & "' " & vbCrLf
            End If
            If Not txtKodeBarang.Text = "" Then
                sSQL = sSQL & "AND B.KLP='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "' AND B.KODE='" & MySqlHelper.EscapeString(txtKodeBarang.Text) & "' " & vbCrLf
            Else
                If Not txtKlpBarang.Text = "" Then
                    Dim sKLP As String = GetFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "INISIAL", "").ToString

                    sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & MySqlHelper.EscapeString(sKLP) & "%')" & vbCrLf
                End If
            End If
            sSQL = sSQL & ")T1 " & vbCrLf
            ' One statement inserts all four non-tracked sources. Every row from this statement
            ' carries TRACKING '2'.
            ExecuteSQL(sSQL)

            ' Cash-in lines are added only when CheckEdit1 is checked. CheckEdit1 is the same box
            ' that picks the customer-group key for SORT1.
            If CheckEdit1.Checked = True Then
                ' Only SORT1 is listed among the sort columns, so SORT2 to SORT4 get whatever the
                ' table provides for unlisted columns.
                sSQL = "INSERT INTO LTRLABARUGI(SORT1,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,REFUND_KET,REFUND_BELI,REFUND_JUAL,RETUR_KET,RETUR)" & vbCrLf
                ' Each cash detail row becomes one line with QTY 1, no cost, and its full NILAI as
                ' both sales value and profit. These rows carry TRACKING '3'.
                sSQL = sSQL & "SELECT 'KAS MASUK' AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,'KAS MASUK' AS RELASI,'KAS MASUK' AS NRELASI,'' AS SALESMAN,'' AS KLP,'' AS KODE,B.PERINCIAN AS NAMA,'' AS GD,1 AS QTY,'' AS SATUAN,B.NILAI AS HARGA,0 AS DISC,B.NILAI AS TOTAL,B.RECNUM,'' AS SN,B.NILAI AS HARGA_SN,0 AS HPP_SN,B.NILAI AS LABA_RUGI,'N' AS DETIL,'3' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TKAS A INNER JOIN TKASDETIL B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                ' JFORM '1' selects cash-in documents, and only those with LINK_LR=0 are taken.
                sSQL = sSQL & "WHERE A.JFORM='1' AND A.LINK_LR=0" & vbCrLf
                sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                ' Only the date and invoice filters apply to cash lines. The customer, salesman,
                ' warehouse and item boxes are not used here.
                If Not txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf Not txtFaktur_d.Text = "" And Not txtFaktur_s.Text = "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtFaktur_s.Text) & "' " & vbCrLf
                End If
                ExecuteSQL(sSQL)
            End If

            ' Cash-out lines are added only when CheckEdit2 is checked. CheckEdit2 is the same box
            ' that picks the salesman key for SORT1.
            If CheckEdit2.Checked = True Then
                sSQL = "INSERT INTO LTRLABARUGI(SORT1,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,REFUND_KET,REFUND_BELI,REFUND_JUAL,RETUR_KET,RETUR)" & vbCrLf
                ' The amount is negated in TOTAL, HARGA_SN and LABA_RUGI but kept positive in
                ' HARGA. A 200,000 expense therefore lowers the profit total by 200,000. These
                ' rows carry TRACKING '4'.
                sSQL = sSQL & "SELECT 'KAS KELUAR' AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,'KAS KELUAR' AS RELASI,'KAS KELUAR' AS NRELASI,'' AS SALESMAN,'' AS KLP,'' AS KODE,B.PERINCIAN AS NAMA,'' AS GD,1 AS QTY,'' AS SATUAN,B.NILAI AS HARGA,0 AS DISC,B.NILAI*-1 AS TOTAL,B.RECNUM,'' AS SN,B.NILAI*-1 AS HARGA_SN,0 AS HPP_SN,B.NILAI*-1 AS LABA_RUGI,'N' AS DETIL,'4' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TKAS A INNER JOIN TKASDETIL B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                ' JFORM '2' selects cash-out documents, again only those with LINK_LR=0.
                sSQL = sSQL & "WHERE A.JFORM='2' AND A.LINK_LR=0" & vbCrLf
                sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If Not txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf Not txtFaktur_d.Text = "" And Not txtFaktur_s.Text = "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtFaktur_s.Text) & "' " & vbCrLf
                End If
                ' This is the last write, so after a normal run the table holds tracked,
                ' non-tracked and any selected cash rows together.
                ExecuteSQL(sSQL)
            End If
        Catch ex As Exception
            ' On any failure the progress form is closed and the exception text is shown. Rows
            ' written so far stay in LTRLABARUGI.
            frmProgress.Close()
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

End Class
