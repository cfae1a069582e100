' Appends one row per open receivable document to LPIUTANGDAGANG for the current user, using the
' form's date, customer, salesman, reference and invoice-number filters. Two scratch tables whose
' names share a fresh GUID are filled in two passes. A holds the documents, and B holds the
' payment or credit-note lines that match them by NO_FAKTUR. Each pass sums B for each document in
' A, works out debit, credit and closing balance, and inserts the result with the chosen group and
' sort expressions. The second pass, for credit documents, runs only when the first transaction
' type is selected; the scratch tables are emptied between passes and dropped at the end, with the
' Finally block as a backstop.
Imports DevExpress.XtraGrid.Views.Grid

Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraPrinting

Partial Public Class frmLapRekapPiutangDagang
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Reads only form controls and shared fields such as sSQL, sUserName, sVersi and
    ''' bMenuLogistik. Rows are appended to LPIUTANGDAGANG and never cleared here, and
    ''' TemporaryTable must create the A and B tables named from sTemp.
    ''' </summary>
    Private Sub NewTempTable()
        ' Stays empty until a table name is assigned, so the Finally block can tell whether any
        ' scratch tables may exist.
        Dim sTemp As String = ""
        Try
            Dim sFilter As String = ""

            ' The same filter text is appended to several SELECTs, so every source must have TGL,
            ' PELANGGAN, SALESMAN and REF columns. Both date bounds are inclusive and are compared
            ' against DATE(TGL), so the time of day is ignored.
            sFilter &= "WHERE DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            ' An empty upper customer bound becomes 'ZZZ'; with both boxes empty the range runs
            ' from '' to 'ZZZ'.
            If txtSupp_s.Text = "" Then
                sFilter &= "AND PELANGGAN BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sFilter &= "AND PELANGGAN BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtSupp_s.Text) & "'" & vbCrLf
            End If
            If txtSalesman.Text <> "" Then
                ' The salesman test stays out of the shared filter when logistics rows are
                ' included, because those rows have an empty salesman and would never match, and
                ' when the salesman is excluded, which the outer filters do.
                If bMenuLogistik = False And chkKecuali.Checked = False Then
                    sFilter &= "AND SALESMAN='" & MySqlHelper.EscapeString(txtSalesman.Text) & "'" & vbCrLf
                End If
            End If
            ' The reference range is always added. With txtRef empty it is '' to 'ZZZ', and an
            ' empty upper box also falls back to 'ZZZ'.
            If txtRef.Text = "" Then
                sFilter &= "AND REF BETWEEN '" & MySqlHelper.EscapeString(txtRef.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sFilter &= "AND REF BETWEEN '" & MySqlHelper.EscapeString(txtRef.Text) & "' AND '" & MySqlHelper.EscapeString(If(txtRef_s.Text = "", "ZZZ", txtRef_s.Text)) & "'" & vbCrLf
            End If

            ' Each of the three sort levels takes the first checked box in its group of seven. If
            ' none is checked, the level sorts on the constant '' and has no effect on order.
            Dim sSort1 As String = "''"
            If CheckEdit0.Checked = True Then
                sSort1 = "T1.NRELASI"
            ElseIf CheckEdit1.Checked = True Then
                sSort1 = "(SELECT MKLPPELANGGAN.NAMA FROM MKLPPELANGGAN INNER JOIN MPELANGGAN ON MKLPPELANGGAN.KODE=MPELANGGAN.KLP WHERE MPELANGGAN.KODE=T1.RELASI)"
            ElseIf CheckEdit2.Checked = True Then
                ' When the MSYSTEM value TAMPIL_SALES is "1", the salesman option becomes the
                ' constant '-', so every row shares one salesman group and sort value.
                If GetFieldValue("MSYSTEM", "", "TAMPIL_SALES", "").ToString = "1" Then
                    sSort1 = "'-'"
                Else
                    sSort1 = "T1.NSALESMAN"
                End If
            ElseIf CheckEdit3.Checked = True Then
                ' Joining the invoice number and reference into one text value makes a single
                ' column sort by invoice first and reference second.
                sSort1 = "CONCAT(T1.NO_FAKTUR, '             ', T1.REF)"
            ElseIf CheckEdit4.Checked = True Then
                sSort1 = "T1.REF"
            ElseIf CheckEdit5.Checked = True Then
                sSort1 = "date_format(T1.TGL,'%d/%m/%Y')"
            ElseIf CheckEdit6.Checked = True Then
                sSort1 = "date_format(T1.JTGL,'%d/%m/%Y')"
            End If
            Dim sSort2 As String = "''"
            If CheckEdit7.Checked = True Then
                sSort2 = "T1.NRELASI"
            ElseIf CheckEdit8.Checked = True Then
                sSort2 = "(SELECT MKLPPELANGGAN.NAMA FROM MKLPPELANGGAN INNER JOIN MPELANGGAN ON MKLPPELANGGAN.KODE=MPELANGGAN.KLP WHERE MPELANGGAN.KODE=T1.RELASI)"
            ElseIf CheckEdit9.Checked = True Then
                If GetFieldValue("MSYSTEM", "", "TAMPIL_SALES", "").ToString = "1" Then
                    sSort2 = "'-'"
                Else
                    sSort2 = "T1.NSALESMAN"
                End If
            ElseIf CheckEdit10.Checked = True Then
                sSort2 = "CONCAT(T1.NO_FAKTUR, '             ', T1.REF)"
            ElseIf CheckEdit11.Checked = True Then
                sSort2 = "T1.REF"
            ElseIf CheckEdit12.Checked = True Then
                sSort2 = "date_format(T1.TGL,'%d/%m/%Y')"
            ElseIf CheckEdit13.Checked = True Then
                sSort2 = "date_format(T1.JTGL,'%d/%m/%Y')"
            End If
            Dim sSort3 As String = "''"
            If CheckEdit14.Checked = True Then
                sSort3 = "T1.NRELASI"
            ElseIf CheckEdit15.Checked = True Then
                sSort3 = "(SELECT MKLPPELANGGAN.NAMA FROM MKLPPELANGGAN INNER JOIN MPELANGGAN ON MKLPPELANGGAN.KODE=MPELANGGAN.KLP WHERE MPELANGGAN.KODE=T1.RELASI)"
            ElseIf CheckEdit16.Checked = True Then
                If GetFieldValue("MSYSTEM", "", "TAMPIL_SALES", "").ToString = "1" Then
                    sSort3 = "'-'"
                Else
                    sSort3 = "T1.NSALESMAN"
                End If
            ElseIf CheckEdit17.Checked = True Then
                sSort3 = "CONCAT(T1.NO_FAKTUR, '             ', T1.REF)"
            ElseIf CheckEdit18.Checked = True Then
                sSort3 = "T1.REF"
            ElseIf CheckEdit19.Checked = True Then
                sSort3 = "date_format(T1.TGL,'%d/%m/%Y')"
            ElseIf CheckEdit20.Checked = True Then
                sSort3 = "date_format(T1.JTGL,'%d/%m/%Y')"
            End If
            ' The group expressions start as copies of the sort expressions, and only the date
            ' options are replaced below.
            Dim sGroup1, sGroup2, sGroup3 As String
            sGroup1 = sSort1
            sGroup2 = sSort2
            sGroup3 = sSort3
            ' Group values use a year-first text format so that text order follows calendar order,
            ' while SORT keeps the day-first text.
            If CheckEdit5.Checked = True Then
                sGroup1 = "DATE_FORMAT(T1.TGL,'%Y/%m/%d')"
            End If
            If CheckEdit12.Checked = True Then
                sGroup2 = "DATE_FORMAT(T1.TGL,'%Y/%m/%d')"
            End If
            If CheckEdit19.Checked = True Then
                sGroup3 = "DATE_FORMAT(T1.TGL,'%Y/%m/%d')"
            End If
            If CheckEdit6.Checked = True Then
                sGroup1 = "DATE_FORMAT(T1.JTGL,'%Y/%m/%d')"
            End If
            If CheckEdit13.Checked = True Then
                sGroup2 = "DATE_FORMAT(T1.JTGL,'%Y/%m/%d')"
            End If
            If CheckEdit20.Checked = True Then
                sGroup3 = "DATE_FORMAT(T1.JTGL,'%Y/%m/%d')"
            End If

            ' Each label change is followed by Update so the new text repaints before the next
            ' query starts.
            frmProgress2.Show()
            frmProgress2.lblInfo.Text = "[SALDO AWAL PENERIMAAN] : Create Temporary Table"
            frmProgress2.lblInfo.Update()

            ' The name carries a new GUID on each run, so runs do not share tables. The A and B
            ' tables used below are expected to exist once TemporaryTable returns.
            sTemp = "TEMPTABLE_" & Guid.NewGuid().ToString("N")
            TemporaryTable(sTemp)

            frmProgress2.lblInfo.Text = "[SALDO AWAL PENERIMAAN] : Insert Temporary Table A"
            frmProgress2.lblInfo.Update()

            ' A receives one row per source document, with the customer code stored as RELASI and
            ' the customer and salesman names looked up.
            sSQL = "INSERT INTO " & sTemp & "A(NO_FAKTUR,TGL,JTGL,REF,RELASI,NRELASI,SALESMAN,NSALESMAN,NETTO)"
            sSQL &= "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.PELANGGAN AS RELASI,B.NAMA AS NRELASI,A.SALESMAN,C.NAMA AS NSALESMAN,A.NETTO FROM("
            sSQL &= "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,NETTO FROM TJUALA " & sFilter & vbCrLf
            ' Transaction type 0 adds opening balances, replacements, note deductions and the
            ' optional sources; any other type reads TJUALA alone.
            If cboTransaksi.SelectedIndex = 0 Then
                sSQL &= "UNION ALL" & vbCrLf
                sSQL &= "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,SALDO AS NETTO FROM TPIUTANGDAGANGAWAL " & sFilter & vbCrLf
                sSQL &= "UNION ALL" & vbCrLf
                sSQL &= "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,NETTO FROM TGANTIRETURA " & sFilter & vbCrLf

                sSQL &= "UNION ALL" & vbCrLf
                ' This source supplies no due date, so TGL is also used as JTGL, and TOTAL is used
                ' as the amount.
                sSQL &= "SELECT NO_FAKTUR,TGL,TGL AS JTGL,REF,PELANGGAN,SALESMAN,TOTAL AS NETTO FROM TPOTONGNOTA2A " & sFilter & vbCrLf

                If sVersi = eVersi.CALRIVAN_Versi3 Or sVersi = eVersi.CALRIVAN_Versi1 Then
                    sSQL &= "UNION ALL" & vbCrLf
                    ' Only positive NETTO rows are counted as debit documents here, ANDed onto the
                    ' shared filter; the negative rows from this table are added in the credit
                    ' pass.
                    sSQL &= "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,NETTO FROM TGANTIRETUR2A " & sFilter & " AND NETTO>0 " & vbCrLf
                End If

                If bMenuLogistik = True Then
                    sSQL &= "UNION ALL" & vbCrLf
                    ' Logistics rows use the sender as the customer and an empty salesman. The
                    ' Replace renames the column inside the filter text so that the customer range
                    ' applies to PENGIRIM.
                    sSQL &= "SELECT NO_FAKTUR,TGL,TGL AS JTGL,REF,PENGIRIM AS PELANGGAN,'' AS SALESMAN,NETTO FROM TLOGISTIKA " & sFilter.Replace("PELANGGAN", "PENGIRIM") & vbCrLf
                End If
            End If
            ' The INNER JOIN drops documents whose customer code is not in MPELANGGAN. The LEFT
            ' JOIN keeps rows with no salesman match, leaving NSALESMAN null.
            sSQL &= ") A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE LEFT JOIN MSALESMAN C ON A.SALESMAN=C.KODE"
            ExecuteSQL(sSQL)

            frmProgress2.lblInfo.Text = "[SALDO AWAL PENERIMAAN] : Insert Temporary Table B"
            frmProgress2.lblInfo.Update()
            ' B collects every payment line in the date range, with no customer or reference
            ' filter. Lines that match no document in A have no effect, because the later join
            ' starts from A.
            sSQL = "INSERT INTO " & sTemp & "B(NO_FAKTUR,VOUCHER,TGL,REF,TIPE_BAYAR,NTIPE_BAYAR,BAYAR,BIAYA,DISC,DISC1,DISC2,DISC3,DISC4,DISC5,NO_GIRO,UANG_MUKA,FAKTUR_POT_NOTA,SALDO_POT_NOTA)" & vbCrLf
            sSQL &= "SELECT B.NO_FAKTUR,A.VOUCHER,A.TGL,A.REF,B.TIPE_BAYAR,C.NAMA AS NTIPE_BAYAR,B.BAYAR,B.BIAYA,B.DISC,B.DISC1,B.DISC2,B.DISC3,B.DISC4,B.DISC5,B.NO_GIRO,B.UANG_MUKA,B.FAKTUR_POT_NOTA,B.SALDO_POT_NOTA FROM TPENERIMAANA A INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE " & vbCrLf
            sSQL &= "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            ' Each payment line that names a FAKTUR_POT_NOTA is copied again under that document
            ' number. For example, a line for X with FAKTUR_POT_NOTA PP-1 and BAYAR 100 adds 100
            ' to both X and PP-1.
            sSQL &= "SELECT B.FAKTUR_POT_NOTA AS NO_FAKTUR,A.VOUCHER,A.TGL,A.REF,B.TIPE_BAYAR,C.NAMA AS NTIPE_BAYAR,B.BAYAR,B.BIAYA,B.DISC,B.DISC1,B.DISC2,B.DISC3,B.DISC4,B.DISC5,B.NO_GIRO,B.UANG_MUKA,B.FAKTUR_POT_NOTA,B.SALDO_POT_NOTA FROM TPENERIMAANA A INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE " & vbCrLf
            sSQL &= "WHERE IFNULL(B.FAKTUR_POT_NOTA,'')<>'' AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            ExecuteSQL(sSQL)

            frmProgress2.lblInfo.Text = "[SALDO AWAL PENERIMAAN] : Proses Query"
            frmProgress2.lblInfo.Update()

            sSQL = "INSERT INTO LPIUTANGDAGANG(UID,GROUP1,GROUP2,GROUP3,BUKTI,REF,TGL,JTGL,RELASI,NAMA,AWAL,DEBET,KREDIT,AKHIR,SORT1,SORT2,SORT3,DISC)" & vbCrLf
            ' A 'PP-' prefix reverses the direction of the row. An ordinary document with NETTO
            ' 1000, BAYAR 600, DISC 50 and BIAYA 10 gets DEBET 1000, KREDIT 600 and AKHIR 360. A
            ' PP- document with NETTO 200 and BAYAR 150 gets DEBET 150, KREDIT 200 and AKHIR -50.
            sSQL &= "SELECT '" & MySqlHelper.EscapeString(sUserName) & "' AS UID," & sGroup1 & " AS GROUP1," & sGroup2 & " AS GROUP2," & sGroup3 & " AS GROUP3,T1.NO_FAKTUR AS BUKTI,T1.REF,T1.TGL,T1.JTGL,T1.RELASI,T1.NRELASI,0 AS AWAL,CASE WHEN SUBSTRING(T1.NO_FAKTUR,1,3)='PP-' THEN T1.BAYAR ELSE T1.NETTO END AS DEBET,CASE WHEN SUBSTRING(T1.NO_FAKTUR,1,3)<>'PP-' THEN T1.BAYAR ELSE T1.NETTO END AS KREDIT,CASE WHEN SUBSTRING(T1.NO_FAKTUR,1,3)<>'PP-' THEN T1.NETTO-T1.BAYAR-T1.DISC+T1.BIAYA ELSE T1.BAYAR-T1.DISC+T1.BIAYA-T1.NETTO END AS AKHIR," & sSort1 & " AS SORT1," & sSort2 & " AS SORT2," & sSort3 & " AS SORT3,T1.DISC FROM(" & vbCrLf
            ' Payments are summed for each document. IFNULL turns a document with no B rows into
            ' zero BAYAR, DISC and BIAYA instead of null, so the balance arithmetic still yields
            ' numbers.
            sSQL &= "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.RELASI,A.NRELASI,A.SALESMAN,A.NSALESMAN,A.NETTO,B.FAKTUR_POT_NOTA,IFNULL(SUM(B.BAYAR),0) AS BAYAR,IFNULL(SUM(B.DISC),0) AS DISC,IFNULL(SUM(B.BIAYA),0) AS BIAYA " & vbCrLf
            sSQL &= "FROM " & sTemp & "A A" & vbCrLf
            sSQL &= "LEFT JOIN " & sTemp & "B B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
            ' Rows with no document number, a zero amount or an empty customer code never reach
            ' the report.
            sSQL &= "WHERE A.NO_FAKTUR<>'' AND A.NETTO<>0 AND A.RELASI<>''" & vbCrLf
            sSQL &= "GROUP BY A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.RELASI,A.SALESMAN,A.NETTO" & vbCrLf
            sSQL &= ") T1 WHERE 1=1 " & vbCrLf
            ' Option 0 adds no balance test, and option 4 keeps rows where either balance form is
            ' at most zero; for example, NETTO 500 with BAYAR 500 gives 0 and is kept. Every other
            ' option drops rows where both forms are zero, so NETTO 500, BAYAR 500 and DISC 0 is
            ' dropped, but DISC 20 makes the first form -20 and keeps it.
            Select Case cboBatasan.SelectedIndex
                Case 0
                Case 4
                    sSQL &= "AND ((T1.NETTO-T1.BAYAR-T1.DISC+T1.BIAYA)<=0 OR (T1.BAYAR-T1.DISC+T1.BIAYA-T1.NETTO)<=0) " & vbCrLf
                Case Else
                    sSQL &= "AND ((T1.NETTO-T1.BAYAR-T1.DISC+T1.BIAYA)<>0 OR (T1.BAYAR-T1.DISC+T1.BIAYA-T1.NETTO)<>0)" & vbCrLf
            End Select
            ' The salesman test, either include or exclude, applies only outside logistics mode,
            ' matching the shared filter, which left it out.
            If txtSalesman.Text <> "" Then
                If bMenuLogistik = False Then
                    If chkKecuali.Checked = True Then
                        sSQL &= "AND T1.SALESMAN<>'" & MySqlHelper.EscapeString(txtSalesman.Text) & "' " & vbCrLf
                    Else
                        sSQL &= "AND T1.SALESMAN='" & MySqlHelper.EscapeString(txtSalesman.Text) & "' " & vbCrLf
                    End If
                End If
            End If
            ' The invoice-number range is checked only in this final query, against the document
            ' number; an empty upper bound becomes 'ZZZ'.
            If txtFaktur_s.Text = "" Then
                sSQL &= "AND T1.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL &= "AND T1.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtFaktur_s.Text) & "'" & vbCrLf
            End If
            ' The reference range is repeated on the joined result only when a lower bound is
            ' given.
            If txtRef.Text <> "" Then
                sSQL &= "AND T1.REF BETWEEN '" & MySqlHelper.EscapeString(txtRef.Text) & "' AND '" & MySqlHelper.EscapeString(If(txtRef_s.Text = "", "ZZZ", txtRef_s.Text)) & "' " & vbCrLf
            End If
            ExecuteSQL(sSQL)

            frmProgress2.lblInfo.Text = "[SALDO AWAL PENERIMAAN] : Clear Temporary Table"
            frmProgress2.lblInfo.Update()

            ' The tables are emptied rather than dropped so that the credit pass can reuse the
            ' same A and B tables.
            sSQL = "DELETE FROM " & sTemp & "A"
            ExecuteSQL(sSQL)
            sSQL = "DELETE FROM " & sTemp & "B"
            ExecuteSQL(sSQL)

            ' The credit pass reads returns, refunds, negative replacements and TGANTIUANGA rows,
            ' each matched to credit-note lines.
            If cboTransaksi.SelectedIndex = 0 Then
                frmProgress2.lblInfo.Text = "[SALDO AWAL NOTA KREDIT] : Insert Temporary Table A"
                frmProgress2.lblInfo.Update()

                sSQL = "INSERT INTO " & sTemp & "A(NO_FAKTUR,TGL,JTGL,REF,RELASI,NRELASI,SALESMAN,NSALESMAN,NETTO)"
                sSQL &= "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.PELANGGAN AS RELASI,B.NAMA AS NRELASI,A.SALESMAN,C.NAMA AS NSALESMAN,A.NETTO FROM("
                sSQL &= "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,NETTO FROM TRETURJUALA " & sFilter & vbCrLf
                sSQL &= "UNION ALL" & vbCrLf
                ' Refunds are summed from their detail rows, one row per note. sFilter is not used
                ' here, so only the date and customer range apply, with no salesman or reference
                ' test.
                sSQL &= "SELECT F1.NO_NOTA AS NO_FAKTUR,F1.TGL,F1.TGL AS JTGL,F1.REF,F1.PELANGGAN,'' AS SALESMAN,SUM(F2.TOTAL) AS NETTO FROM TREFUNDJUALA F1 INNER JOIN TREFUNDJUALB F2 ON F1.NO_NOTA=F2.NO_NOTA WHERE DATE(F1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' "
                If txtSupp_s.Text = "" Then
                    sSQL &= "AND F1.PELANGGAN BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND 'ZZZ' "
                Else
                    sSQL &= "AND F1.PELANGGAN BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtSupp_s.Text) & "' "
                End If
                sSQL &= "GROUP BY F1.NO_NOTA,F1.TGL,F1.REF,F1.PELANGGAN" & vbCrLf
                sSQL &= "UNION ALL" & vbCrLf
                ' Only negative NETTO rows from this table are taken, the counterpart of the
                ' positive rows in the debit pass; here the rows are added without the version
                ' check.
                sSQL &= "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,NETTO FROM TGANTIRETUR2A " & sFilter & " And NETTO<0 " & vbCrLf
                sSQL &= "UNION ALL" & vbCrLf
                ' This source builds its own filter on date, customer and reference, with no
                ' salesman test, and sets an empty salesman.
                sSQL &= "SELECT NO_FAKTUR,TGL,TGL AS JTGL,REF,PELANGGAN,'' AS SALESMAN,NETTO FROM TGANTIUANGA WHERE DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If txtSupp_s.Text = "" Then
                    sSQL &= "AND PELANGGAN BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND 'ZZZ' "
                Else
                    sSQL &= "AND PELANGGAN BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtSupp_s.Text) & "' "
                End If
                If txtRef.Text = "" Then
                    sSQL &= "AND REF BETWEEN '" & MySqlHelper.EscapeString(txtRef.Text) & "' AND 'ZZZ'" & vbCrLf
                Else
                    sSQL &= "AND REF BETWEEN '" & MySqlHelper.EscapeString(txtRef.Text) & "' AND '" & MySqlHelper.EscapeString(If(txtRef_s.Text = "", "ZZZ", txtRef_s.Text)) & "'" & vbCrLf
                End If
                ' As in the invoice section, the salesman join is LEFT, so refunds and TGANTIUANGA
                ' rows, which carry an empty salesman, are kept.
                sSQL &= ") A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE LEFT JOIN MSALESMAN C ON A.SALESMAN=C.KODE"
                ExecuteSQL(sSQL)

                frmProgress2.lblInfo.Text = "[SALDO AWAL NOTA KREDIT] : Insert Temporary Table B"
                frmProgress2.lblInfo.Update()
                sSQL = "INSERT INTO " & sTemp & "B(NO_FAKTUR,VOUCHER,TGL,REF,TIPE_BAYAR,NTIPE_BAYAR,BAYAR,BIAYA,DISC,DISC1,DISC2,DISC3,DISC4,DISC5,NO_GIRO,UANG_MUKA,FAKTUR_POT_NOTA,SALDO_POT_NOTA)" & vbCrLf
                ' Credit-note lines supply DK as the amount and zero for every other money column,
                ' so DISC and BIAYA always sum to zero in this pass.
                sSQL &= "SELECT B.NO_FAKTUR,A.VOUCHER,A.TGL,A.REF,B.TIPE_BAYAR,C.NAMA AS NTIPE_BAYAR,B.DK AS BAYAR,0 AS BIAYA,0 AS DISC,0 AS DISC1,0 AS DISC2,0 AS DISC3,0 AS DISC4,0 AS DISC5,'' AS NO_GIRO,'' AS UANG_MUKA,'' AS FAKTUR_POT_NOTA,0 AS SALDO_POT_NOTA FROM TNOTAKREDITA A INNER JOIN TNOTAKREDITB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE " & vbCrLf
                sSQL &= "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                ExecuteSQL(sSQL)

                frmProgress2.lblInfo.Text = "[SALDO AWAL NOTA KREDIT] : Proses Query"
                frmProgress2.lblInfo.Update()

                sSQL = "INSERT INTO LPIUTANGDAGANG(UID,GROUP1,GROUP2,GROUP3,BUKTI,REF,TGL,JTGL,RELASI,NAMA,AWAL,DEBET,KREDIT,AKHIR,SORT1,SORT2,SORT3,DISC)" & vbCrLf
                ' A credit row shows the applied amount as DEBET and the document amount as
                ' KREDIT. For example, NETTO 300 with BAYAR 100 gives AKHIR -200.
                sSQL &= "SELECT '" & MySqlHelper.EscapeString(sUserName) & "' AS UID," & sGroup1 & " AS GROUP1," & sGroup2 & " AS GROUP2," & sGroup3 & " AS GROUP3,T1.NO_FAKTUR AS BUKTI,T1.REF,T1.TGL,T1.JTGL,T1.RELASI,T1.NRELASI,0 AS AWAL,T1.BAYAR AS DEBET,T1.NETTO AS KREDIT,T1.BAYAR-T1.NETTO AS AKHIR," & sSort1 & " AS SORT1," & sSort2 & " AS SORT2," & sSort3 & " AS SORT3,T1.DISC FROM(" & vbCrLf
                sSQL &= "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.RELASI,A.NRELASI,A.SALESMAN,A.NSALESMAN,A.NETTO,IFNULL(SUM(B.BAYAR),0) AS BAYAR,IFNULL(SUM(B.DISC),0) AS DISC,IFNULL(SUM(B.BIAYA),0) AS BIAYA " & vbCrLf
                sSQL &= "FROM " & sTemp & "A A" & vbCrLf
                sSQL &= "LEFT JOIN " & sTemp & "B B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
                sSQL &= "WHERE A.NO_FAKTUR<>'' AND A.NETTO<>0 AND A.RELASI<>''" & vbCrLf
                sSQL &= "GROUP BY A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.RELASI,A.SALESMAN,A.NETTO" & vbCrLf
                sSQL &= ") T1 " & vbCrLf
                ' Because DISC and BIAYA are zero, this keeps only rows where NETTO exceeds BAYAR,
                ' that is, where AKHIR is negative. NETTO 300 with BAYAR 300 is dropped.
                ' cboBatasan is not used in this pass.
                sSQL &= "WHERE (T1.NETTO-T1.BAYAR-T1.DISC+T1.BIAYA)>0" & vbCrLf
                ' In this pass the salesman test is applied whatever the logistics setting.
                If txtSalesman.Text <> "" Then
                    If chkKecuali.Checked = True Then
                        sSQL &= "AND T1.SALESMAN<>'" & MySqlHelper.EscapeString(txtSalesman.Text) & "' " & vbCrLf
                    Else
                        sSQL &= "AND T1.SALESMAN='" & MySqlHelper.EscapeString(txtSalesman.Text) & "' " & vbCrLf
                    End If
                End If
                If txtFaktur_s.Text = "" Then
                    sSQL &= "AND T1.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND 'ZZZ'" & vbCrLf
                Else
                    sSQL &= "AND T1.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtFaktur_s.Text) & "'" & vbCrLf
                End If
                If txtRef.Text <> "" Then
                    sSQL &= "AND T1.REF BETWEEN '" & MySqlHelper.EscapeString(txtRef.Text) & "' AND '" & MySqlHelper.EscapeString(If(txtRef_s.Text = "", "ZZZ", txtRef_s.Text)) & "' " & vbCrLf
                End If
                ExecuteSQL(sSQL)

                frmProgress2.lblInfo.Text = "[SALDO AWAL NOTA KREDIT] : Clear Temporary Table"
                frmProgress2.lblInfo.Update()
            End If

            ' The scratch tables are dropped after both passes. The Finally block repeats the drop
            ' with IF EXISTS, so this earlier drop causes no error there.
            sSQL = "DROP TABLE " & sTemp & "A"
            ExecuteSQL(sSQL)
            sSQL = "DROP TABLE " & sTemp & "B"
            ExecuteSQL(sSQL)

        Catch ex As Exception
            ' The progress form is closed before the message box so that it does not stay on
            ' screen behind the error.
            frmProgress2.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            ' sTemp is set before TemporaryTable runs, so cleanup is attempted even when table
            ' creation or any insert fails. IF EXISTS prevents an error for tables that were
            ' already dropped or never created.
            If sTemp <> "" Then
                ExecuteSQL("DROP TABLE IF EXISTS " & sTemp & "A")
                ExecuteSQL("DROP TABLE IF EXISTS " & sTemp & "B")
            End If
        End Try
    End Sub
End Class
