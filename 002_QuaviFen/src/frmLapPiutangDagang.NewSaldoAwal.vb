' Fills LPIUTANGDAGANG with opening-balance rows for the receivables report. These rows cover
' documents dated before the start date and are tagged with the current user name. The work runs
' in two phases. The receipts phase always runs and sets invoice-type documents against their
' payments. The credit-note phase runs only for the first transaction option and covers returns,
' refunds and exchanges. Each phase fills scratch table A with documents and scratch table B with
' settlements, then sums B per document number and inserts only documents still carrying a
' balance. The filters are built once as SQL text from the form's controls, with typed text passed
' through EscapeSqlText, and the Finally block drops the scratch tables however the method exits.
Imports DevExpress.XtraPrinting
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraReports.UI
Partial Public Class frmLapPiutangDagang
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The report filters come from the form's text boxes, date editors and option groups. The SQL
    ''' runs through the shared sSQL and ExecuteSQL, so each step overwrites sSQL before executing
    ''' it.
    ''' </summary>
    Private Sub NewSaldoAwal()
        ' Starts empty so the Finally block can tell whether a scratch table name was ever made.
        Dim sTbl As String = ""
        Try
            Dim sqlFilterFaktur As String = ""
            Dim sqlSortBy As String
            ' The cutoff is strictly before the start date, so a document dated on the start date
            ' itself is not part of the opening balance.
            sqlFilterFaktur += "WHERE DATE(TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If txtSupp_s.Text = "" Then
                ' An empty upper customer code makes 'ZZZ' the top of the range. For example, a
                ' lower code of C01 with an empty upper code gives BETWEEN 'C01' AND 'ZZZ'.
                sqlFilterFaktur += "AND PELANGGAN BETWEEN '" & EscapeSqlText(txtSupp_d.Text) & "' AND '" & "ZZZ" & "'" & vbCrLf
            Else
                sqlFilterFaktur += "AND PELANGGAN BETWEEN '" & EscapeSqlText(txtSupp_d.Text) & "' AND '" & EscapeSqlText(txtSupp_s.Text) & "'" & vbCrLf
            End If
            ' Only the include case goes into the shared filter. The exclude case (chkKecuali) is
            ' applied later to the summed rows. With the logistics menu, the filter gets no
            ' salesman clause at all.
            If txtSalesman.Text <> "" And bMenuLogistik = False And Not chkKecuali.Checked Then
                sqlFilterFaktur += "AND SALESMAN='" & EscapeSqlText(txtSalesman.Text) & "' " & vbCrLf
            End If
            ' With both boxes empty this becomes REF BETWEEN '' AND 'ZZZ'. A row whose REF is NULL
            ' fails that test in SQL.
            If txtRef.Text = "" Then
                sqlFilterFaktur += "AND REF BETWEEN '" & EscapeSqlText(txtRef.Text) & "' AND '" & "ZZZ" & "'" & vbCrLf
            Else
                ' An empty upper reference falls back to 'ZZZ', just as the customer range does.
                sqlFilterFaktur += "AND REF BETWEEN '" & EscapeSqlText(txtRef.Text) & "' AND '" & If(txtRef_s.Text = "", "ZZZ", EscapeSqlText(txtRef_s.Text)) & "'" & vbCrLf
            End If
            ' This expression is the default, kept when rgTotal's index is outside 0 to 6, for
            ' example -1 when nothing is selected.
            sqlSortBy = "(SELECT NAMA FROM MPELANGGAN WHERE KODE=T1.RELASI)"
            Select Case rgTotal.SelectedIndex
                Case 0
                    sqlSortBy = "T1.NRELASI"
                Case 1
                    ' Sorts by the name of the customer's group, looked up through the customer's
                    ' KLP code.
                    sqlSortBy = "(SELECT MKLPPELANGGAN.NAMA FROM MKLPPELANGGAN INNER JOIN MPELANGGAN ON MKLPPELANGGAN.KODE=MPELANGGAN.KLP WHERE MPELANGGAN.KODE=T1.RELASI)"
                Case 2
                    ' IFNULL makes documents without a salesman sort as an empty name instead of
                    ' NULL.
                    sqlSortBy = "IFNULL(T1.NSALESMAN,'')"
                Case 3
                    sqlSortBy = "T1.NO_FAKTUR"
                Case 4
                    sqlSortBy = "T1.REF"
                Case 5
                    ' date_format yields text, so SORT1 orders by year first, then month, then
                    ' day.
                    sqlSortBy = "date_format(T1.TGL,'%Y/%m/%d')"
                Case 6
                    sqlSortBy = "date_format(T1.JTGL,'%Y/%m/%d')"
            End Select
            frmProgress2.Show()
            frmProgress2.lblInfo.Text = "[SALDO AWAL PENERIMAAN] : Create Temporary Table"
            frmProgress2.lblInfo.Update()
            ' The table name carries a new GUID on each run, so runs do not share tables. The
            ' "A" and "B" suffixes below must match the tables TemporaryTable prepares for this name.
            sTbl = "TEMPTABLE_" & Guid.NewGuid().ToString("N")
            ' The inserts below write to the A and B tables, so they must already exist when this
            ' call returns.
            TemporaryTable(sTbl)

            frmProgress2.lblInfo.Text = "[SALDO AWAL PENERIMAAN] : Insert Temporary Table A"
            frmProgress2.lblInfo.Update()
            ' Every branch of the union must yield NO_FAKTUR, TGL, JTGL, REF, PELANGGAN, SALESMAN
            ' and NETTO in this order. The inner join drops documents whose customer code is not
            ' in MPELANGGAN. The left join keeps documents without a known salesman and leaves
            ' NSALESMAN NULL.
            sSQL = "INSERT INTO " & sTbl & "A(NO_FAKTUR,TGL,JTGL,REF,RELASI,NRELASI,SALESMAN,NSALESMAN,NETTO)"
            sSQL += "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.PELANGGAN AS RELASI,B.NAMA AS NRELASI,A.SALESMAN,C.NAMA AS NSALESMAN,A.NETTO FROM("
            sSQL += "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,NETTO FROM TJUALA " & sqlFilterFaktur & vbCrLf
            ' Only the first transaction option adds the other debit sources. Every other option
            ' counts sales invoices alone.
            If cboTransaksi.SelectedIndex = 0 Then
                sSQL += "UNION ALL" & vbCrLf
                sSQL += "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,SALDO AS NETTO FROM TPIUTANGDAGANGAWAL " & sqlFilterFaktur & vbCrLf
                sSQL += "UNION ALL" & vbCrLf
                sSQL += "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,NETTO FROM TGANTIRETURA " & sqlFilterFaktur & vbCrLf
                If sVersi = eVersi.Trading2A Or sVersi = eVersi.Trading2B Then
                    sSQL += "UNION ALL" & vbCrLf
                    ' The filter already ends with a line break, so the extra condition simply
                    ' extends its WHERE clause. Only exchanges with positive NETTO count here.
                    ' Negative ones are handled, negated, in the credit-note phase.
                    sSQL += "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,NETTO FROM TGANTIRETUR2A " & sqlFilterFaktur & " AND NETTO>0 " & vbCrLf
                    sSQL += "UNION ALL" & vbCrLf
                    ' Deductions have no due date, so TGL stands in as JTGL. Their total is
                    ' negated so it lowers the receivable.
                    sSQL += "SELECT NO_FAKTUR,TGL,TGL AS JTGL,REF,PELANGGAN,SALESMAN,TOTAL*-1 AS NETTO FROM TPOTONGNOTA2A " & sqlFilterFaktur & vbCrLf
                End If
                If bMenuLogistik Then
                    sSQL += "UNION ALL" & vbCrLf
                    ' The Replace makes the customer filter test the sender column instead.
                    ' Because bMenuLogistik is set here, the filter carries no salesman clause.
                    sSQL += "SELECT NO_FAKTUR,TGL,TGL AS JTGL,REF,PENGIRIM AS PELANGGAN,'' AS SALESMAN,NETTO FROM TLOGISTIKA " & sqlFilterFaktur.Replace("PELANGGAN", "PENGIRIM") & vbCrLf
                End If
            End If

            ' The derived table is aliased A, so A.PELANGGAN in this join refers to the union's
            ' output rows.
            sSQL += ") A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE LEFT JOIN MSALESMAN C ON A.SALESMAN=C.KODE"
            ExecuteSQL(sSQL)

            frmProgress2.lblInfo.Text = "[SALDO AWAL PENERIMAAN] : Insert Temporary Table B"
            frmProgress2.lblInfo.Update()

            ' Settlements are taken up to the end date (<=), while documents stop before the start
            ' date, so payments made within the report period also reduce the opening amount.
            sSQL = "INSERT INTO " & sTbl & "B(NO_FAKTUR,VOUCHER,TGL,REF,TIPE_BAYAR,NTIPE_BAYAR,BAYAR,BIAYA,DISC,DISC1,DISC2,DISC3,DISC4,DISC5,NO_GIRO,UANG_MUKA,FAKTUR_POT_NOTA,SALDO_POT_NOTA)" & vbCrLf
            sSQL += "SELECT B.NO_FAKTUR,A.VOUCHER,A.TGL,A.REF,B.TIPE_BAYAR,C.NAMA AS NTIPE_BAYAR,B.BAYAR,B.BIAYA,B.DISC,B.DISC1,B.DISC2,B.DISC3,B.DISC4,B.DISC5,B.NO_GIRO,B.UANG_MUKA,B.FAKTUR_POT_NOTA,B.SALDO_POT_NOTA FROM TPENERIMAANA A INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE " & vbCrLf
            sSQL += "WHERE DATE(A.TGL)<='" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' A payment line that names a FAKTUR_POT_NOTA is copied once more under that number.
            ' Its BAYAR, DISC and BIAYA then also count against the offset document.
            sSQL += "SELECT B.FAKTUR_POT_NOTA AS NO_FAKTUR,A.VOUCHER,A.TGL,A.REF,B.TIPE_BAYAR,C.NAMA AS NTIPE_BAYAR,B.BAYAR,B.BIAYA,B.DISC,B.DISC1,B.DISC2,B.DISC3,B.DISC4,B.DISC5,B.NO_GIRO,B.UANG_MUKA,B.FAKTUR_POT_NOTA,B.SALDO_POT_NOTA FROM TPENERIMAANA A INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE " & vbCrLf
            sSQL += "WHERE IFNULL(B.FAKTUR_POT_NOTA,'')<>'' AND DATE(A.TGL)<='" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            ExecuteSQL(sSQL)

            frmProgress2.lblInfo.Text = "[SALDO AWAL PENERIMAAN] : Proses Query"
            frmProgress2.lblInfo.Update()
            sSQL = "INSERT INTO LPIUTANGDAGANG(UID,BUKTI,REF,TGL,JTGL,RELASI,NAMA,AWAL,DEBET,KREDIT,AKHIR,SORT1,SORT2,SORT3,DISC,UMUR)" & vbCrLf
            ' Documents whose number starts with "PP-" put their settlements in DEBET and add them
            ' to the balance. All others put their payments in KREDIT, as NewTempTable does, and
            ' subtract them and the discounts in DISC. For a non-PP- invoice with NETTO 1000, BAYAR
            ' 300, DISC 50 and BIAYA 10, AKHIR is 1000-300-50+10 = 660. UMUR counts days from the
            ' document date to today, not to the report dates.
            sSQL += "SELECT '" & EscapeSqlText(sUserName) & "' AS UID,T1.NO_FAKTUR AS BUKTI,T1.REF,T1.TGL,T1.JTGL,T1.RELASI,T1.NRELASI,T1.NETTO AS AWAL,CASE WHEN SUBSTRING(T1.NO_FAKTUR,1,3)='PP-' THEN T1.BAYAR-T1.DISC+T1.BIAYA ELSE 0 END AS DEBET,CASE WHEN SUBSTRING(T1.NO_FAKTUR,1,3)<>'PP-' THEN T1.BAYAR ELSE 0 END AS KREDIT,CASE WHEN SUBSTRING(T1.NO_FAKTUR,1,3)<>'PP-' THEN (T1.NETTO-T1.BAYAR-T1.DISC+T1.BIAYA) ELSE (T1.BAYAR-T1.DISC+T1.BIAYA+T1.NETTO) END AS AKHIR," & sqlSortBy & " AS SORT1,'' AS SORT2,IFNULL(T1.NSALESMAN,'') AS SORT3,T1.DISC,DATEDIFF(DATE(NOW()),DATE(T1.TGL)) AS UMUR FROM(" & vbCrLf
            ' The left join with IFNULL gives a document with no settlements BAYAR, DISC and BIAYA
            ' of 0, so its AKHIR equals its NETTO.
            sSQL += "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.RELASI,A.NRELASI,A.SALESMAN,A.NSALESMAN,A.NETTO,B.FAKTUR_POT_NOTA,IFNULL(SUM(B.BAYAR),0) AS BAYAR,IFNULL(SUM(B.DISC),0) AS DISC,IFNULL(SUM(B.BIAYA),0) AS BIAYA " & vbCrLf
            sSQL += "FROM " & sTbl & "A A" & vbCrLf
            sSQL += "LEFT JOIN " & sTbl & "B B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
            ' Rows with a blank number, a zero amount or a blank customer are skipped before
            ' summing.
            sSQL += "WHERE A.NO_FAKTUR<>'' AND A.NETTO<>0 AND A.RELASI<>''" & vbCrLf
            sSQL += "GROUP BY A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.RELASI,A.SALESMAN,A.NETTO" & vbCrLf
            sSQL += ") T1 " & vbCrLf
            ' FLOOR rounds down, so a remainder of 0.5 gives 0 and the row is dropped, while -0.5
            ' gives -1 and the row is kept. PP- documents can also pass on their own settled
            ' amount.
            sSQL += "WHERE (FLOOR(T1.NETTO-T1.BAYAR-T1.DISC+T1.BIAYA)<>0 OR (SUBSTRING(T1.NO_FAKTUR,1,3)='PP-' AND FLOOR(T1.BAYAR-T1.DISC+T1.BIAYA-T1.NETTO)<>0))" & vbCrLf
            ' Salesman filtering on the summed rows is the only place the exclude option
            ' (chkKecuali) takes effect for this phase.
            If txtSalesman.Text <> "" And bMenuLogistik = False Then
                If chkKecuali.Checked Then
                    sSQL += "AND T1.SALESMAN<>'" & EscapeSqlText(txtSalesman.Text) & "' " & vbCrLf
                Else
                    sSQL += "AND T1.SALESMAN='" & EscapeSqlText(txtSalesman.Text) & "' " & vbCrLf
                End If
            End If
            ' The invoice number range is tested only here, after summing, and never in the shared
            ' filter.
            If txtFaktur_s.Text = "" Then
                sSQL += "AND T1.NO_FAKTUR BETWEEN '" & EscapeSqlText(txtFaktur_d.Text) & "' AND '" & "ZZZ" & "'" & vbCrLf
            Else
                sSQL += "AND T1.NO_FAKTUR BETWEEN '" & EscapeSqlText(txtFaktur_d.Text) & "' AND '" & EscapeSqlText(txtFaktur_s.Text) & "'" & vbCrLf
            End If
            If txtRef.Text <> "" Then
                sSQL += "AND T1.REF BETWEEN '" & EscapeSqlText(txtRef.Text) & "' AND '" & If(txtRef_s.Text = "", "ZZZ", EscapeSqlText(txtRef_s.Text)) & "' " & vbCrLf
            End If
            ExecuteSQL(sSQL)

            frmProgress2.lblInfo.Text = "[SALDO AWAL PENERIMAAN] : Clear Temporary Table"
            frmProgress2.lblInfo.Update()
            ' DELETE keeps both tables so the credit-note phase can refill them. When that phase
            ' is skipped, the Finally block drops them.
            sSQL = "DELETE FROM " & sTbl & "A"
            ExecuteSQL(sSQL)
            sSQL = "DELETE FROM " & sTbl & "B"
            ExecuteSQL(sSQL)

            If cboTransaksi.SelectedIndex = 0 Then
                frmProgress2.lblInfo.Text = "[SALDO AWAL NOTA KREDIT] : Insert Temporary Table A"
                frmProgress2.lblInfo.Update()
                sSQL = "INSERT INTO " & sTbl & "A(NO_FAKTUR,TGL,JTGL,REF,RELASI,NRELASI,SALESMAN,NSALESMAN,NETTO)"
                sSQL += "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.PELANGGAN AS RELASI,B.NAMA AS NRELASI,A.SALESMAN,C.NAMA AS NSALESMAN,A.NETTO FROM("
                ' Sales returns use the same shared filter as the invoice sources.
                sSQL += "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,NETTO FROM TRETURJUALA " & sqlFilterFaktur & vbCrLf
                sSQL += "UNION ALL" & vbCrLf
                ' Refunds carry no salesman and use TGL as due date. Their cutoff is the start date,
                ' as for the other sources. The GROUP BY sums the refund lines into one row per note.
                sSQL += "SELECT F1.NO_NOTA AS NO_FAKTUR,F1.TGL,F1.TGL AS JTGL,F1.REF,F1.PELANGGAN,'' AS SALESMAN,SUM(F2.TOTAL) AS NETTO FROM TREFUNDJUALA F1 INNER JOIN TREFUNDJUALB F2 ON F1.NO_NOTA=F2.NO_NOTA WHERE DATE(F1.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' "
                If txtSupp_s.Text = "" Then
                    sSQL += "AND F1.PELANGGAN BETWEEN '" & EscapeSqlText(txtSupp_d.Text) & "' AND '" & "ZZZ" & "' "
                Else
                    sSQL += "AND F1.PELANGGAN BETWEEN '" & EscapeSqlText(txtSupp_d.Text) & "' AND '" & EscapeSqlText(txtSupp_s.Text) & "' "
                End If
                sSQL += "GROUP BY F1.NO_NOTA,F1.TGL,F1.REF,F1.PELANGGAN" & vbCrLf
                sSQL += "UNION ALL" & vbCrLf
                ' Only exchanges with negative NETTO are taken, and the sign is flipped. For
                ' example, NETTO -200 enters table A as 200.
                sSQL += "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,NETTO*-1 AS NETTO FROM TGANTIRETUR2A " & sqlFilterFaktur & " And NETTO<0 " & vbCrLf
                sSQL += "UNION ALL" & vbCrLf
                ' Cash exchanges get date, customer and reference conditions but no salesman
                ' clause.
                sSQL += "SELECT NO_FAKTUR,TGL,TGL AS JTGL,REF,PELANGGAN,'' AS SALESMAN,NETTO FROM TGANTIUANGA WHERE DATE(TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If txtSupp_s.Text = "" Then
                    sSQL += "AND PELANGGAN BETWEEN '" & EscapeSqlText(txtSupp_d.Text) & "' AND '" & "ZZZ" & "' "
                Else
                    sSQL += "AND PELANGGAN BETWEEN '" & EscapeSqlText(txtSupp_d.Text) & "' AND '" & EscapeSqlText(txtSupp_s.Text) & "' "
                End If
                If txtRef.Text = "" Then
                    sSQL += "AND REF BETWEEN '" & EscapeSqlText(txtRef.Text) & "' AND '" & "ZZZ" & "'" & vbCrLf
                Else
                    sSQL += "AND REF BETWEEN '" & EscapeSqlText(txtRef.Text) & "' AND '" & If(txtRef_s.Text = "", "ZZZ", EscapeSqlText(txtRef_s.Text)) & "'" & vbCrLf
                End If
                sSQL += ") A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE LEFT JOIN MSALESMAN C ON A.SALESMAN=C.KODE"
                ExecuteSQL(sSQL)

                frmProgress2.lblInfo.Text = "[SALDO AWAL NOTA KREDIT] : Insert Temporary Table B"
                frmProgress2.lblInfo.Update()
                sSQL = "INSERT INTO " & sTbl & "B(NO_FAKTUR,VOUCHER,TGL,REF,TIPE_BAYAR,NTIPE_BAYAR,BAYAR,BIAYA,DISC,DISC1,DISC2,DISC3,DISC4,DISC5,NO_GIRO,UANG_MUKA,FAKTUR_POT_NOTA,SALDO_POT_NOTA)" & vbCrLf
                ' Credit-note settlements put DK in BAYAR and zero every other amount. The sums of
                ' DISC and BIAYA are therefore 0 in this phase.
                sSQL += "SELECT B.NO_FAKTUR,A.VOUCHER,A.TGL,A.REF,B.TIPE_BAYAR,C.NAMA AS NTIPE_BAYAR,B.DK AS BAYAR,0 AS BIAYA,0 AS DISC,0 AS DISC1,0 AS DISC2,0 AS DISC3,0 AS DISC4,0 AS DISC5,'' AS NO_GIRO,'' AS UANG_MUKA,'' AS FAKTUR_POT_NOTA,0 AS SALDO_POT_NOTA FROM TNOTAKREDITA A INNER JOIN TNOTAKREDITB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE " & vbCrLf
                sSQL += "WHERE DATE(A.TGL)<='" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                ExecuteSQL(sSQL)

                frmProgress2.lblInfo.Text = "[SALDO AWAL NOTA KREDIT] : Proses Query"
                frmProgress2.lblInfo.Update()
                sSQL = "INSERT INTO LPIUTANGDAGANG(UID,BUKTI,REF,TGL,JTGL,RELASI,NAMA,AWAL,DEBET,KREDIT,AKHIR,SORT1,SORT2,SORT3,DISC,UMUR)" & vbCrLf
                ' Credit notes show as negative opening amounts. For example, NETTO 500 with BAYAR
                ' 200 gives AWAL -500, DEBET 200 and AKHIR 200-500 = -300.
                sSQL += "SELECT '" & EscapeSqlText(sUserName) & "' AS UID,T1.NO_FAKTUR AS BUKTI,T1.REF,T1.TGL,T1.JTGL,T1.RELASI,T1.NRELASI,T1.NETTO*-1 AS AWAL,T1.BAYAR AS DEBET,0 AS KREDIT,T1.BAYAR-T1.NETTO AS AKHIR," & sqlSortBy & " AS SORT1,'' AS SORT2,IFNULL(T1.NSALESMAN,'') AS SORT3,T1.DISC,DATEDIFF(DATE(NOW()),DATE(T1.TGL)) AS UMUR FROM(" & vbCrLf
                sSQL += "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.RELASI,A.NRELASI,A.SALESMAN,A.NSALESMAN,A.NETTO,IFNULL(SUM(B.BAYAR),0) AS BAYAR,IFNULL(SUM(B.DISC),0) AS DISC,IFNULL(SUM(B.BIAYA),0) AS BIAYA " & vbCrLf
                sSQL += "FROM " & sTbl & "A A" & vbCrLf
                sSQL += "LEFT JOIN " & sTbl & "B B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
                sSQL += "WHERE A.NO_FAKTUR<>'' AND A.NETTO<>0 AND A.RELASI<>''" & vbCrLf
                sSQL += "GROUP BY A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.RELASI,A.SALESMAN,A.NETTO" & vbCrLf
                sSQL += ") T1 " & vbCrLf
                ' With DISC and BIAYA at 0, this test is FLOOR(NETTO-BAYAR), the negation of
                ' AKHIR. For the example above that is FLOOR(300), so the row is kept.
                sSQL += "WHERE FLOOR(T1.NETTO-T1.BAYAR-T1.DISC+T1.BIAYA)<>0" & vbCrLf
                ' Unlike the receipts phase, this salesman test does not check bMenuLogistik.
                If txtSalesman.Text <> "" Then
                    If chkKecuali.Checked Then
                        sSQL += "AND T1.SALESMAN<>'" & EscapeSqlText(txtSalesman.Text) & "' " & vbCrLf
                    Else
                        sSQL += "AND T1.SALESMAN='" & EscapeSqlText(txtSalesman.Text) & "' " & vbCrLf
                    End If
                End If
                If txtFaktur_s.Text = "" Then
                    sSQL += "AND T1.NO_FAKTUR BETWEEN '" & EscapeSqlText(txtFaktur_d.Text) & "' AND '" & "ZZZ" & "'" & vbCrLf
                Else
                    sSQL += "AND T1.NO_FAKTUR BETWEEN '" & EscapeSqlText(txtFaktur_d.Text) & "' AND '" & EscapeSqlText(txtFaktur_s.Text) & "'" & vbCrLf
                End If
                If txtRef.Text <> "" Then
                    sSQL += "AND T1.REF BETWEEN '" & EscapeSqlText(txtRef.Text) & "' AND '" & If(txtRef_s.Text = "", "ZZZ", EscapeSqlText(txtRef_s.Text)) & "' " & vbCrLf
                End If
                ExecuteSQL(sSQL)

                frmProgress2.lblInfo.Text = "[SALDO AWAL NOTA KREDIT] : Clear Temporary Table"
                frmProgress2.lblInfo.Update()
                ' After these drops, the Finally block's DROP TABLE IF EXISTS finds nothing and
                ' does not fail.
                sSQL = "DROP TABLE " & sTbl & "A"
                ExecuteSQL(sSQL)
                sSQL = "DROP TABLE " & sTbl & "B"
                ExecuteSQL(sSQL)
            End If
        Catch ex As Exception
            ' Rows already inserted into LPIUTANGDAGANG by earlier steps are not removed here.
            ' Only the progress form and a message are handled.
            frmProgress2.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        Finally
            ' sTbl stays empty if the failure came before the name was made, so no table named
            ' just "A" or "B" is dropped.
            If sTbl <> "" Then
                ExecuteSQL("DROP TABLE IF EXISTS " & sTbl & "A")
                ExecuteSQL("DROP TABLE IF EXISTS " & sTbl & "B")
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Escapes text that is embedded between single quotes in the SQL above, using
    ''' MySqlHelper.EscapeString. Nothing becomes an empty string. Dates are formatted directly and
    ''' are not passed through here.
    ''' </summary>
    Private Shared Function EscapeSqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(value)
    End Function

End Class
