' Rebuilds the LTRLABARUGI report table that the profit and loss recap reads, using one private
' routine and a small escaping helper. The table is emptied, then filled in a fixed order:
' serial-tracked sale lines, a per-serial pass that adds later refunds and returns, non-serial
' sale, return and point-of-sale lines, and optional cash-in and cash-out rows. Every inserted row
' gets four sort values, each taken from whichever check box is ticked in its group on the form.
' The refund pass depends on this order, because when it reads the table only the serial rows
' exist yet.
Imports System
Imports System.Data
Imports System.Data.Odbc
Imports MySql.Data.MySqlClient
Imports System.Math
Imports BELREVEX.CELLULAR
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors


Partial Public Class frmLapRekapLabaRugi
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Any exception stops the remaining steps and is shown in a message box. Statements that ran
    ''' before the failure are not rolled back here, and the Finally block still closes the progress
    ''' form.
    ''' </summary>
    Private Sub NewCreateTempTableOld()
        Try
            ' Each sort value is an SQL expression, not a value. It is pasted into every outer
            ' SELECT and evaluated against the derived table T1, so it may only use T1's column
            ' aliases. The default "''" is an SQL empty-string literal, which is what the sort
            ' column gets when no box in the group is ticked. The ElseIf chain means the first
            ' ticked box wins.
            Dim sFieldSort1 As String = "''"
            If CheckEdit0.Checked = True Then
                sFieldSort1 = "T1.NRELASI"
            ElseIf CheckEdit1.Checked = True Then
                ' Correlated lookup of the customer's group name. LIMIT 1 keeps it scalar if the
                ' join yields more than one row.
                sFieldSort1 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=T1.RELASI LIMIT 1)"
            ElseIf CheckEdit2.Checked = True Then
                sFieldSort1 = "IFNULL(T1.SALESMAN,'')"
            ElseIf CheckEdit3.Checked = True Then
                sFieldSort1 = "T1.BUKTI"
            ElseIf CheckEdit4.Checked = True Then
                sFieldSort1 = "T1.REF"
            ElseIf CheckEdit5.Checked = True Then
                ' Year/month/day text sorts in the same order as the dates themselves, so the sort
                ' column can be compared as a plain string.
                sFieldSort1 = "DATE_FORMAT(T1.TGL,'%Y/%m/%d')"
            ElseIf CheckEdit6.Checked = True Then
                sFieldSort1 = "T1.NAMA"
            ElseIf CheckEdit7.Checked = True Then
                ' Group code joined to its name, for example "K01 - name". Sorting therefore
                ' follows the code first.
                sFieldSort1 = "CONCAT(T1.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=T1.KLP))"
            ElseIf CheckEdit8.Checked = True Then
                sFieldSort1 = "(SELECT NAMA FROM MGUDANG WHERE KODE=T1.GD)"
            End If
            ' Same nine choices as the first group, taken from CheckEdit9 to CheckEdit17.
            Dim sFieldSort2 As String = "''"
            If CheckEdit9.Checked = True Then
                sFieldSort2 = "T1.NRELASI"
            ElseIf CheckEdit10.Checked = True Then
                sFieldSort2 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=T1.RELASI LIMIT 1)"
            ElseIf CheckEdit11.Checked = True Then
                sFieldSort2 = "IFNULL(T1.SALESMAN,'')"
            ElseIf CheckEdit12.Checked = True Then
                sFieldSort2 = "T1.BUKTI"
            ElseIf CheckEdit13.Checked = True Then
                sFieldSort2 = "T1.REF"
            ElseIf CheckEdit14.Checked = True Then
                sFieldSort2 = "DATE_FORMAT(T1.TGL,'%Y/%m/%d')"
            ElseIf CheckEdit15.Checked = True Then
                sFieldSort2 = "T1.NAMA"
            ElseIf CheckEdit16.Checked = True Then
                sFieldSort2 = "CONCAT(T1.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=T1.KLP))"
            ElseIf CheckEdit17.Checked = True Then
                sFieldSort2 = "(SELECT NAMA FROM MGUDANG WHERE KODE=T1.GD)"
            End If
            ' Third sort group, CheckEdit18 to CheckEdit26, with the same expressions.
            Dim sFieldSort3 As String = "''"
            If CheckEdit18.Checked = True Then
                sFieldSort3 = "T1.NRELASI"
            ElseIf CheckEdit19.Checked = True Then
                sFieldSort3 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=T1.RELASI LIMIT 1)"
            ElseIf CheckEdit20.Checked = True Then
                sFieldSort3 = "IFNULL(T1.SALESMAN,'')"
            ElseIf CheckEdit21.Checked = True Then
                sFieldSort3 = "T1.BUKTI"
            ElseIf CheckEdit22.Checked = True Then
                sFieldSort3 = "T1.REF"
            ElseIf CheckEdit23.Checked = True Then
                sFieldSort3 = "DATE_FORMAT(T1.TGL,'%Y/%m/%d')"
            ElseIf CheckEdit24.Checked = True Then
                sFieldSort3 = "T1.NAMA"
            ElseIf CheckEdit25.Checked = True Then
                sFieldSort3 = "CONCAT(T1.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=T1.KLP))"
            ElseIf CheckEdit26.Checked = True Then
                sFieldSort3 = "(SELECT NAMA FROM MGUDANG WHERE KODE=T1.GD)"
            End If
            ' Fourth sort group, CheckEdit27 to CheckEdit35, with the same expressions.
            Dim sFieldSort4 As String = "''"
            If CheckEdit27.Checked = True Then
                sFieldSort4 = "T1.NRELASI"
            ElseIf CheckEdit28.Checked = True Then
                sFieldSort4 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=T1.RELASI LIMIT 1)"
            ElseIf CheckEdit29.Checked = True Then
                sFieldSort4 = "IFNULL(T1.SALESMAN,'')"
            ElseIf CheckEdit30.Checked = True Then
                sFieldSort4 = "T1.BUKTI"
            ElseIf CheckEdit31.Checked = True Then
                sFieldSort4 = "T1.REF"
            ElseIf CheckEdit32.Checked = True Then
                sFieldSort4 = "DATE_FORMAT(T1.TGL,'%Y/%m/%d')"
            ElseIf CheckEdit33.Checked = True Then
                sFieldSort4 = "T1.NAMA"
            ElseIf CheckEdit34.Checked = True Then
                sFieldSort4 = "CONCAT(T1.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=T1.KLP))"
            ElseIf CheckEdit35.Checked = True Then
                sFieldSort4 = "(SELECT NAMA FROM MGUDANG WHERE KODE=T1.GD)"
            End If

            ' The table is rebuilt from scratch on every run, so rows from an earlier run never
            ' mix with this one.
            ExecuteSQL("DELETE FROM LTRLABARUGI")
            ' The column list leaves out the refund and return columns. These rows keep whatever
            ' the table gives them until the refund pass below updates serials that have later
            ' documents.
            sSQL = "INSERT INTO LTRLABARUGI(SORT1,SORT2,SORT3,SORT4,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING)" & vbCrLf
            ' One row per serial number: A is the invoice header, B the line, C the serials of
            ' that line. QTY is forced to 1 for tracked lines because each C row is one unit.
            ' HARGA_SN is price minus three discount amounts: 1,000,000 - (50,000 + 20,000 +
            ' null→0) = 930,000. If C.HPP_SN is null, the LABA_RUGI subtraction is null, so IFNULL
            ' turns the whole profit into 0 rather than 930,000.
            sSQL = sSQL & "SELECT " & sFieldSort1 & " AS SORT1, " & sFieldSort2 & " AS SORT2, " & sFieldSort3 & " AS SORT3, " & sFieldSort4 & " AS SORT4,T1.* FROM(SELECT A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,C.RECNUM,C.SN,IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0) AS HARGA_SN,IFNULL(C.HPP_SN,0) AS HPP_SN,IFNULL((B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)))-C.HPP_SN,0) AS LABA_RUGI,'N' AS DETIL,'1' AS TRACKING FROM TJUALA A" & vbCrLf
            ' Inner joins drop any document whose customer or salesman code has no master row.
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "INNER JOIN TJUALC C ON B.RECNUM=C.RECNUM_BARANG" & vbCrLf
            ' Because DATE() strips the time, the end date covers its whole day.
            sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If txtPelanggan_d.Text <> "" Then
                sSQL = sSQL & "AND A.PELANGGAN='" & SqlEscape(txtPelanggan_d.Text) & "' " & vbCrLf
            End If
            If txtSalesman.Text <> "" Then
                sSQL = sSQL & "AND A.SALESMAN='" & SqlEscape(txtSalesman.Text) & "' " & vbCrLf
            End If
            If txtGD.Text <> "" Then
                sSQL = sSQL & "AND B.GD='" & SqlEscape(txtGD.Text) & "' " & vbCrLf
            End If
            ' Only a start number means an exact match. Both numbers mean an inclusive string
            ' range. An end number alone adds no filter.
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR='" & SqlEscape(txtFaktur_d.Text) & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & SqlEscape(txtFaktur_d.Text) & "' AND '" & SqlEscape(txtFaktur_s.Text) & "' " & vbCrLf
            End If
            ' With an item code given, the group box is applied as typed together with the code.
            ' With no code, the group box is expanded below into a prefix match.
            If txtKodeBarang.Text <> "" Then
                sSQL = sSQL & "AND B.KLP='" & SqlEscape(txtKlpBarang.Text) & "' AND B.KODE='" & SqlEscape(txtKodeBarang.Text) & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    ' Reads the chosen group's INISIAL and keeps every group whose INISIAL starts
                    ' with it. For example, 'AB' also matches groups with INISIAL 'ABC'.
                    Dim sKLP As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlEscape(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlEscape(sKLP) & "%')" & vbCrLf
                End If
            End If
            ' Closes the derived table T1 so the outer SELECT can add the sort expressions over
            ' its aliases.
            sSQL = sSQL & ")T1 " & vbCrLf
            ' UNION ALL keeps every row, including identical ones. The next branch has the same
            ' column layout and reads replacement-return documents.
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT " & sFieldSort1 & " AS SORT1, " & sFieldSort2 & " AS SORT2, " & sFieldSort3 & " AS SORT3, " & sFieldSort4 & " AS SORT4,T1.* FROM(SELECT A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,C.RECNUM,C.SN,IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0) AS HARGA_SN,IFNULL(C.HPP_SN,0) AS HPP_SN,IFNULL((B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)))-C.HPP_SN,0) AS LABA_RUGI,'N' AS DETIL,'1' AS TRACKING FROM TGANTIRETURA A" & vbCrLf
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "INNER JOIN TGANTIRETURC C ON B.RECNUM=C.RECNUM_BARANG" & vbCrLf
            sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If txtPelanggan_d.Text <> "" Then
                sSQL = sSQL & "AND A.PELANGGAN='" & SqlEscape(txtPelanggan_d.Text) & "' " & vbCrLf
            End If
            If txtSalesman.Text <> "" Then
                sSQL = sSQL & "AND A.SALESMAN='" & SqlEscape(txtSalesman.Text) & "' " & vbCrLf
            End If
            If txtGD.Text <> "" Then
                sSQL = sSQL & "AND B.GD='" & SqlEscape(txtGD.Text) & "' " & vbCrLf
            End If
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR='" & SqlEscape(txtFaktur_d.Text) & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & SqlEscape(txtFaktur_d.Text) & "' AND '" & SqlEscape(txtFaktur_s.Text) & "' " & vbCrLf
            End If
            If txtKodeBarang.Text <> "" Then
                sSQL = sSQL & "AND B.KLP='" & SqlEscape(txtKlpBarang.Text) & "' AND B.KODE='" & SqlEscape(txtKodeBarang.Text) & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    Dim sKLP As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlEscape(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlEscape(sKLP) & "%')" & vbCrLf
                End If
            End If
            sSQL = sSQL & ")T1 " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Serial exchange rows. Each row is one unit with no discount. The price serves as
            ' both TOTAL and HARGA_SN, the serial comes from SN_LAMA, RECNUM is fixed at 1 and the
            ' salesman is blank. Profit is price minus HPP_SN, with a missing HPP_SN counted as 0.
            sSQL = sSQL & "SELECT " & sFieldSort1 & " AS SORT1, " & sFieldSort2 & " AS SORT2, " & sFieldSort3 & " AS SORT3, " & sFieldSort4 & " AS SORT4,T1.* FROM(SELECT A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,'' AS SALESMAN,A.KLP,A.KODE,A.NAMA,A.GD,1 AS QTY,MBARANG.SATUAN,A.HARGA,0 AS DISC,A.HARGA AS TOTAL,1 AS RECNUM,SN_LAMA AS SN,A.HARGA AS HARGA_SN,IFNULL(A.HPP_SN,0) AS HPP_SN,A.HARGA-IFNULL(A.HPP_SN,0) AS LABA_RUGI,'N' AS DETIL,'1' AS TRACKING FROM TTUKARSNJUAL A" & vbCrLf
            sSQL = sSQL & "INNER JOIN MBARANG ON A.KLP=MBARANG.KLP AND A.KODE=MBARANG.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "LEFT JOIN MSALESMAN ON '00'=MSALESMAN.KODE" & vbCrLf
            sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            ' There is no salesman filter in this branch, since the salesman column is always
            ' blank. The warehouse filter uses the header's GD.
            If txtPelanggan_d.Text <> "" Then
                sSQL = sSQL & "AND A.PELANGGAN='" & SqlEscape(txtPelanggan_d.Text) & "' " & vbCrLf
            End If
            If txtGD.Text <> "" Then
                sSQL = sSQL & "AND A.GD='" & SqlEscape(txtGD.Text) & "' " & vbCrLf
            End If
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR='" & SqlEscape(txtFaktur_d.Text) & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & SqlEscape(txtFaktur_d.Text) & "' AND '" & SqlEscape(txtFaktur_s.Text) & "' " & vbCrLf
            End If
            If txtKodeBarang.Text <> "" Then
                sSQL = sSQL & "AND A.KLP='" & SqlEscape(txtKlpBarang.Text) & "' AND A.KODE='" & SqlEscape(txtKodeBarang.Text) & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    Dim sKLP As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlEscape(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    sSQL = sSQL & "AND A.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlEscape(sKLP) & "%')" & vbCrLf
                End If
            End If
            sSQL = sSQL & ")T1 " & vbCrLf
            ' All three serial branches are inserted by this single statement.
            ExecuteSQL(sSQL)

            '---REFUND---
            frmProgress.Show()
            frmProgress.Text = "Proses Hitung Refund per IMEI : Please wait..."
            ' This reads every row now in the table, which at this point are only the serial rows
            ' just inserted.
            sSQL = "SELECT BUKTI,TGL,SN,RECNUM,HARGA_SN FROM LTRLABARUGI"
            Dim DS As New DataSet
            DS = GetDataSet("SN", sSQL)
            ' With no rows the loop is skipped and the progress form stays open until the Finally
            ' block closes it.
            If DS.Tables("SN").Rows.Count > 0 Then
                With frmProgress
                    .PB.Properties.Minimum = 0
                    ' Maximum equals the row count and the step is 1, so the bar is full after the
                    ' last row.
                    .PB.Properties.Maximum = DS.Tables("SN").Rows.Count
                    .PB.Properties.Step = 1
                    .PB.Position = 0
                    For i = 0 To DS.Tables("SN").Rows.Count - 1
                        .PB.PerformStep()
                        .PB.Update()
                        ' Shows rows still to go. With 250 rows, the label reads 249 at i = 0 and
                        ' 0 on the last row.
                        .lblInfo.Text = (DS.Tables("SN").Rows.Count - 1 - i).ToString("#,##0")
                        .lblInfo.Update()

                        ' Runs one query per serial row, matched on the serial text and on
                        ' documents timestamped strictly after the sale's full date and time.
                        sSQL = "SELECT * FROM(" & vbCrLf
                        ' Collects, for one serial, purchase refunds ('1'), sale refunds ('2') and
                        ' sale returns ('3') posted after the sale's time, so a document dated
                        ' the same day as the sale is included as well.
                        sSQL = sSQL & "SELECT '1' AS JTRANS,A.NO_NOTA AS NO_FAKTUR,A.TGL,B.HARGA_LAMA-B.HARGA AS HARGA,C.SN,C.INPOS FROM TREFUNDBELIA A INNER JOIN TREFUNDBELIB B ON A.NO_NOTA=B.NO_NOTA INNER JOIN TREFUNDBELIC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & SqlEscape(DS.Tables("SN").Rows(i)("SN").ToString) & "' AND A.TGL>'" & CDate(DS.Tables("SN").Rows(i)("TGL")).ToString("yyyy/MM/dd HH:mm:ss") & "' " & vbCrLf
                        sSQL = sSQL & "UNION ALL" & vbCrLf
                        ' A sale refund amount is the old price minus the new price, for example
                        ' 930,000 - 900,000 = 30,000.
                        sSQL = sSQL & "SELECT '2' AS JTRANS,A.NO_NOTA AS NO_FAKTUR,A.TGL,B.HARGA_LAMA-B.HARGA AS HARGA,C.SN,C.INPOS FROM TREFUNDJUALA A INNER JOIN TREFUNDJUALB B ON A.NO_NOTA=B.NO_NOTA INNER JOIN TREFUNDJUALC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & SqlEscape(DS.Tables("SN").Rows(i)("SN").ToString) & "' AND A.TGL>'" & CDate(DS.Tables("SN").Rows(i)("TGL")).ToString("yyyy/MM/dd HH:mm:ss") & "' " & vbCrLf
                        sSQL = sSQL & "UNION ALL" & vbCrLf
                        ' For returns, the loop uses only the document number. The return amount
                        ' is taken from the serial's HARGA_SN, not from this HARGA column.
                        sSQL = sSQL & "SELECT '3' AS JTRANS,A.NO_FAKTUR,A.TGL,B.HARGA AS HARGA,C.SN,C.INPOS FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TRETURJUALC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & SqlEscape(DS.Tables("SN").Rows(i)("SN").ToString) & "' AND A.TGL>'" & CDate(DS.Tables("SN").Rows(i)("TGL")).ToString("yyyy/MM/dd HH:mm:ss") & "' " & vbCrLf
                        sSQL = sSQL & ") T1" & vbCrLf
                        ' INPOS order decides how refunds accumulate and which documents are still
                        ' counted before a return ends the loop.
                        sSQL = sSQL & "ORDER BY T1.INPOS" & vbCrLf
                        Dim DT As New DataSet
                        DT = GetDataSet("REFUND", sSQL)
                        ' A serial with no later documents keeps the values from its insert.
                        If DT.Tables("REFUND").Rows.Count > 0 Then
                            ' Totals and document lists start fresh for each serial.
                            Dim ReffBeli As Double = 0
                            Dim ReffJual As Double = 0
                            Dim NoDoc As String = ""
                            Dim Retur As Double = 0
                            Dim NoRetur As String = ""
                            For j = 0 To DT.Tables("REFUND").Rows.Count - 1
                                ' Purchase refunds add to ReffBeli and sale refunds add to
                                ' ReffJual. Returns ('3') add to neither.
                                Select Case DT.Tables("REFUND").Rows(j)("JTRANS").ToString
                                    Case "1" 'BELI
                                        ReffBeli = ReffBeli + CDbl(DT.Tables("REFUND").Rows(j)("HARGA"))
                                    Case "2" 'JUAL
                                        ReffJual = ReffJual + CDbl(DT.Tables("REFUND").Rows(j)("HARGA"))
                                End Select
                                ' Refund document numbers are joined with a trailing semicolon,
                                ' for example "R001;R002;".
                                If DT.Tables("REFUND").Rows(j)("JTRANS").ToString <> "3" Then
                                    NoDoc = NoDoc & DT.Tables("REFUND").Rows(j)("NO_FAKTUR").ToString & ";"
                                End If
                                ' A return overwrites the row: refunds are zeroed, RETUR and
                                ' HPP_SN are both set to the sale's HARGA_SN, and profit becomes
                                ' 0. Exit For then ignores any later documents, so refunds counted
                                ' before the return are discarded.
                                If DT.Tables("REFUND").Rows(j)("JTRANS").ToString = "3" Then
                                    Retur = CDbl(DS.Tables("SN").Rows(i)("HARGA_SN"))
                                    NoRetur = DT.Tables("REFUND").Rows(j)("NO_FAKTUR").ToString
                                    ' The row is found by invoice number plus RECNUM. Amounts are
                                    ' formatted with the invariant culture so the SQL always gets
                                    ' a '.' decimal point.
                                    sSQL = "UPDATE LTRLABARUGI SET REFUND_BELI=0,REFUND_JUAL=0,REFUND_KET='',RETUR=" & Retur.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",RETUR_KET='" & SqlEscape(NoRetur) & "',HPP_SN=" & CDbl(DS.Tables("SN").Rows(i)("HARGA_SN")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",LABA_RUGI=0 WHERE BUKTI='" & SqlEscape(DS.Tables("SN").Rows(i)("BUKTI").ToString) & "' AND RECNUM='" & SqlEscape(DS.Tables("SN").Rows(i)("RECNUM").ToString) & "'"
                                    ExecuteSQL(sSQL)
                                    Exit For
                                Else
                                    ' Runs after every refund row with the running totals, so the
                                    ' last update holds the full sum. The profit formula is
                                    ' (HARGA_SN + ReffJual) - (HPP_SN + ReffBeli). For example,
                                    ' (930,000 + 30,000) - (800,000 + 20,000) = 140,000, using the
                                    ' column values stored in the table.
                                    sSQL = "UPDATE LTRLABARUGI SET REFUND_BELI=" & ReffBeli.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",REFUND_JUAL=" & ReffJual.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",REFUND_KET='" & SqlEscape(NoDoc) & "',RETUR=0,RETUR_KET='',LABA_RUGI=(HARGA_SN+" & ReffJual.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")-(HPP_SN+" & ReffBeli.ToString(System.Globalization.CultureInfo.InvariantCulture) & ") WHERE BUKTI='" & SqlEscape(DS.Tables("SN").Rows(i)("BUKTI").ToString) & "' AND RECNUM='" & SqlEscape(DS.Tables("SN").Rows(i)("RECNUM").ToString) & "'"
                                    ExecuteSQL(sSQL)
                                End If
                                ' Lets the form repaint and handle messages during the long loop.
                                Application.DoEvents()
                            Next
                        End If
                    Next
                    .Close()
                End With
            End If
            ' Non-serial lines now list the refund and return columns explicitly, as zero or
            ' empty. TRACKING '2' marks them apart from the serial rows. Amounts here are line
            ' totals, multiplied by QTY.
            sSQL = "INSERT INTO LTRLABARUGI(SORT1,SORT2,SORT3,SORT4,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,REFUND_KET,REFUND_BELI,REFUND_JUAL,RETUR_KET,RETUR)" & vbCrLf
            ' For HARGA 50,000, total discount 5,000, HPP_T2 30,000 and QTY 3: HARGA_SN = 45,000×3
            ' = 135,000, HPP_SN = 90,000, LABA_RUGI = (45,000 - 30,000)×3 = 45,000. A null HPP_T2
            ' counts as 0.
            sSQL = sSQL & "SELECT " & sFieldSort1 & " AS SORT1, " & sFieldSort2 & " AS SORT2, " & sFieldSort3 & " AS SORT3, " & sFieldSort4 & " AS SORT4,T1.* FROM(SELECT A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY AS HARGA_SN,IFNULL(B.HPP_T2,0)*B.QTY AS HPP_SN,IFNULL((B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)))-IFNULL(B.HPP_T2,0),0)*B.QTY AS LABA_RUGI,'N' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TJUALA A" & vbCrLf
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            ' Only untracked lines are taken, so serial lines already inserted above are not
            ' counted twice.
            sSQL = sSQL & "WHERE B.TRACKING='2'" & vbCrLf
            sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If txtPelanggan_d.Text <> "" Then
                sSQL = sSQL & "AND A.PELANGGAN='" & SqlEscape(txtPelanggan_d.Text) & "' " & vbCrLf
            End If
            If txtSalesman.Text <> "" Then
                sSQL = sSQL & "AND A.SALESMAN='" & SqlEscape(txtSalesman.Text) & "' " & vbCrLf
            End If
            If txtGD.Text <> "" Then
                sSQL = sSQL & "AND B.GD='" & SqlEscape(txtGD.Text) & "' " & vbCrLf
            End If
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR='" & SqlEscape(txtFaktur_d.Text) & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & SqlEscape(txtFaktur_d.Text) & "' AND '" & SqlEscape(txtFaktur_s.Text) & "' " & vbCrLf
            End If
            If txtKodeBarang.Text <> "" Then
                sSQL = sSQL & "AND B.KLP='" & SqlEscape(txtKlpBarang.Text) & "' AND B.KODE='" & SqlEscape(txtKodeBarang.Text) & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    Dim sKLP As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlEscape(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlEscape(sKLP) & "%')" & vbCrLf
                End If
            End If
            sSQL = sSQL & ")T1 " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Same line totals for replacement-return documents.
            sSQL = sSQL & "SELECT " & sFieldSort1 & " AS SORT1, " & sFieldSort2 & " AS SORT2, " & sFieldSort3 & " AS SORT3, " & sFieldSort4 & " AS SORT4,T1.* FROM(SELECT A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY AS HARGA_SN,IFNULL(B.HPP_T2,0)*B.QTY AS HPP_SN,IFNULL((B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)))-IFNULL(B.HPP_T2,0),0)*B.QTY AS LABA_RUGI,'N' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TGANTIRETURA A" & vbCrLf
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "WHERE B.TRACKING='2'" & vbCrLf
            sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If txtPelanggan_d.Text <> "" Then
                sSQL = sSQL & "AND A.PELANGGAN='" & SqlEscape(txtPelanggan_d.Text) & "' " & vbCrLf
            End If
            If txtSalesman.Text <> "" Then
                sSQL = sSQL & "AND A.SALESMAN='" & SqlEscape(txtSalesman.Text) & "' " & vbCrLf
            End If
            If txtGD.Text <> "" Then
                sSQL = sSQL & "AND B.GD='" & SqlEscape(txtGD.Text) & "' " & vbCrLf
            End If
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR='" & SqlEscape(txtFaktur_d.Text) & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & SqlEscape(txtFaktur_d.Text) & "' AND '" & SqlEscape(txtFaktur_s.Text) & "' " & vbCrLf
            End If
            If txtKodeBarang.Text <> "" Then
                sSQL = sSQL & "AND B.KLP='" & SqlEscape(txtKlpBarang.Text) & "' AND B.KODE='" & SqlEscape(txtKodeBarang.Text) & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    Dim sKLP As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlEscape(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlEscape(sKLP) & "%')" & vbCrLf
                End If
            End If
            sSQL = sSQL & ")T1 " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Sales returns are negated. For QTY 2 at a net price of 45,000 the row gets QTY -2,
            ' HARGA_SN -90,000 and HPP_SN -90,000. Sales and cost totals both drop while LABA_RUGI
            ' stays 0.
            sSQL = sSQL & "SELECT " & sFieldSort1 & " AS SORT1, " & sFieldSort2 & " AS SORT2, " & sFieldSort3 & " AS SORT3, " & sFieldSort4 & " AS SORT4,T1.* FROM(SELECT A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,B.QTY*-1 AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,(IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY)*-1 AS HARGA_SN,(IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY)*-1 AS HPP_SN,0 AS LABA_RUGI,'N' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TRETURJUALA A" & vbCrLf
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "WHERE B.TRACKING='2'" & vbCrLf
            sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If txtPelanggan_d.Text <> "" Then
                sSQL = sSQL & "AND A.PELANGGAN='" & SqlEscape(txtPelanggan_d.Text) & "' " & vbCrLf
            End If
            If txtSalesman.Text <> "" Then
                sSQL = sSQL & "AND A.SALESMAN='" & SqlEscape(txtSalesman.Text) & "' " & vbCrLf
            End If
            If txtGD.Text <> "" Then
                sSQL = sSQL & "AND B.GD='" & SqlEscape(txtGD.Text) & "' " & vbCrLf
            End If
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR='" & SqlEscape(txtFaktur_d.Text) & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & SqlEscape(txtFaktur_d.Text) & "' AND '" & SqlEscape(txtFaktur_s.Text) & "' " & vbCrLf
            End If
            If txtKodeBarang.Text <> "" Then
                sSQL = sSQL & "AND B.KLP='" & SqlEscape(txtKlpBarang.Text) & "' AND B.KODE='" & SqlEscape(txtKodeBarang.Text) & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    Dim sKLP As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlEscape(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlEscape(sKLP) & "%')" & vbCrLf
                End If
            End If
            sSQL = sSQL & ")T1 " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Point-of-sale lines. A blank customer becomes 'UMUM' for both code and name, and the
            ' cashier fills the salesman column. HARGA_SN is not reduced by discount. TOTAL_GRID
            ' lands in the TOTAL column because the insert maps columns by position.
            sSQL = sSQL & "SELECT " & sFieldSort1 & " AS SORT1, " & sFieldSort2 & " AS SORT2, " & sFieldSort3 & " AS SORT3, " & sFieldSort4 & " AS SORT4,T1.* FROM(SELECT A.INV AS BUKTI,'' AS REF,A.TGL,CASE WHEN IFNULL(A.PELANGGAN,'')='' THEN 'UMUM' ELSE A.PELANGGAN END AS RELASI,CASE WHEN IFNULL(A.PELANGGAN,'')='' THEN 'UMUM' ELSE MPELANGGAN.NAMA END AS NRELASI,A.KASIR AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,B.QTY,B.UNIT AS SATUAN,B.HARGA,B.TOTAL_DISC AS DISC,B.TOTAL_GRID,B.ID AS RECNUM,'' AS SN,IFNULL(B.HARGA,0)*B.QTY AS HARGA_SN,IFNULL(B.HPP_T2,0)*B.QTY AS HPP_SN,(IFNULL(B.HARGA,0)-IFNULL(B.HPP_T2,0))*B.QTY AS LABA_RUGI,'N' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TPOSA A" & vbCrLf
            ' LEFT JOIN keeps walk-in sales that have no customer master row.
            sSQL = sSQL & "LEFT JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN TPOSB B ON A.INV=B.INV" & vbCrLf
            sSQL = sSQL & "LEFT JOIN MSALESMAN ON '00'=MSALESMAN.KODE" & vbCrLf
            sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            ' There is no salesman filter for point-of-sale lines. The invoice range is matched
            ' against INV.
            If txtPelanggan_d.Text <> "" Then
                sSQL = sSQL & "AND A.PELANGGAN='" & SqlEscape(txtPelanggan_d.Text) & "' " & vbCrLf
            End If
            If txtGD.Text <> "" Then
                sSQL = sSQL & "AND B.GD='" & SqlEscape(txtGD.Text) & "' " & vbCrLf
            End If
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.INV='" & SqlEscape(txtFaktur_d.Text) & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL = sSQL & "AND A.INV BETWEEN '" & SqlEscape(txtFaktur_d.Text) & "' AND '" & SqlEscape(txtFaktur_s.Text) & "' " & vbCrLf
            End If
            If txtKodeBarang.Text <> "" Then
                sSQL = sSQL & "AND B.KLP='" & SqlEscape(txtKlpBarang.Text) & "' AND B.KODE='" & SqlEscape(txtKodeBarang.Text) & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    Dim sKLP As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlEscape(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlEscape(sKLP) & "%')" & vbCrLf
                End If
            End If
            sSQL = sSQL & ")T1 " & vbCrLf
            ' All four non-serial branches are inserted by this single statement.
            ExecuteSQL(sSQL)

            ' The box that chooses the customer-group sort in the first group also decides whether
            ' cash-in rows are added.
            If CheckEdit1.Checked = True Then
                ' Cash-in detail rows fill only SORT1, fixed to 'KAS MASUK'. The amount counts
                ' fully as revenue and profit with zero cost, and TRACKING is '3'. Only documents
                ' with JFORM '1' and LINK_LR 0 are taken.
                sSQL = "INSERT INTO LTRLABARUGI(SORT1,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,REFUND_KET,REFUND_BELI,REFUND_JUAL,RETUR_KET,RETUR)" & vbCrLf
                sSQL = sSQL & "SELECT 'KAS MASUK' AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,'KAS MASUK' AS RELASI,'KAS MASUK' AS NRELASI,'' AS SALESMAN,'' AS KLP,'' AS KODE,B.PERINCIAN AS NAMA,'' AS GD,1 AS QTY,'' AS SATUAN,B.NILAI AS HARGA,0 AS DISC,B.NILAI AS TOTAL,B.RECNUM,'' AS SN,B.NILAI AS HARGA_SN,0 AS HPP_SN,B.NILAI AS LABA_RUGI,'N' AS DETIL,'3' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TKAS A INNER JOIN TKASDETIL B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL = sSQL & "WHERE A.JFORM='1' AND A.LINK_LR=0" & vbCrLf
                sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                ' Only the date and invoice filters apply to cash rows. The customer, salesman,
                ' warehouse and item boxes are ignored.
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR='" & SqlEscape(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & SqlEscape(txtFaktur_d.Text) & "' AND '" & SqlEscape(txtFaktur_s.Text) & "' " & vbCrLf
                End If
                ExecuteSQL(sSQL)
            End If

            ' Cash-out rows are added when the salesman-sort box of the first group is ticked,
            ' with TRACKING '4'.
            If CheckEdit2.Checked = True Then
                sSQL = "INSERT INTO LTRLABARUGI(SORT1,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,REFUND_KET,REFUND_BELI,REFUND_JUAL,RETUR_KET,RETUR)" & vbCrLf
                ' Cash-out amounts are negated everywhere except HARGA. A 200,000 entry keeps
                ' HARGA 200,000 but gets TOTAL, HARGA_SN and LABA_RUGI of -200,000.
                sSQL = sSQL & "SELECT 'KAS KELUAR' AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,'KAS KELUAR' AS RELASI,'KAS KELUAR' AS NRELASI,'' AS SALESMAN,'' AS KLP,'' AS KODE,B.PERINCIAN AS NAMA,'' AS GD,1 AS QTY,'' AS SATUAN,B.NILAI AS HARGA,0 AS DISC,B.NILAI*-1 AS TOTAL,B.RECNUM,'' AS SN,B.NILAI*-1 AS HARGA_SN,0 AS HPP_SN,B.NILAI*-1 AS LABA_RUGI,'N' AS DETIL,'4' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TKAS A INNER JOIN TKASDETIL B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL = sSQL & "WHERE A.JFORM='2' AND A.LINK_LR=0" & vbCrLf
                sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR='" & SqlEscape(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & SqlEscape(txtFaktur_d.Text) & "' AND '" & SqlEscape(txtFaktur_s.Text) & "' " & vbCrLf
                End If
                ExecuteSQL(sSQL)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Closes the progress form when an error interrupts the loop or when no serial rows
            ' existed, since neither path reaches the Close inside the loop.
            If frmProgress.Visible Then frmProgress.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns "" for Nothing. Otherwise it returns MySqlHelper.EscapeString's result, which
    ''' callers place inside single quotes in the SQL text.
    ''' </summary>
    Private Function SqlEscape(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(sValue)
    End Function


End Class
