' Fills the LPIUTANGDAGANG report table, tagged with the current user name, with outstanding
' receivable rows built from sales, opening balances, exchanges and payment receipts, filtered by
' the form's date, customer, salesman, reference and invoice ranges. Two per-run work tables are
' used: the A table holds the documents and the B table holds their payments, and a grouped LEFT
' JOIN of A to B gives each document's balance. Both tables are emptied after the invoice pass so
' the credit-note pass can reuse them. A finally block drops both tables whatever happens, and
' errors are shown in a message box rather than rethrown.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient

Partial Public Class frmLapPiutangDagang2
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub NewTempTable()
        ' Stays empty until the GUID name is assigned, so the Finally block can tell whether there
        ' are work tables to drop.
        Dim sTempName As String = ""
        Try
            ' Shared WHERE clause for the document queries; each piece ends with a line break, so
            ' the text appended after it stays on its own line.
            Dim sWhere As String = ""
            'Filter Data
            sWhere += "WHERE DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            ' An empty upper customer bound means an open range up to 'ZZZ'; the lower bound is
            ' always taken from txtSupp_d.
            If txtSupp_s.Text = "" Then
                sWhere += "AND PELANGGAN BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sWhere += "AND PELANGGAN BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND '" & SqlText(txtSupp_s.Text) & "'" & vbCrLf
            End If
            ' Only inclusion is filtered at the source here; the exclusion mode is applied later
            ' on the grouped T1 rows.
            If txtSalesman.Text <> "" AndAlso Not chkKecuali.Checked Then
                sWhere += "AND SALESMAN='" & SqlText(txtSalesman.Text) & "'" & vbCrLf
            End If
            ' With no reference given, the clause becomes REF BETWEEN '' AND 'ZZZ', which still
            ' drops rows whose REF is NULL.
            If txtRef.Text = "" Then
                sWhere += "AND REF BETWEEN '" & SqlText(txtRef.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                ' A missing upper reference falls back to 'ZZZ', so entering only txtRef gives an
                ' open-ended range starting at that value.
                sWhere += "AND REF BETWEEN '" & SqlText(txtRef.Text) & "' AND '" & If(txtRef_s.Text = "", "ZZZ", SqlText(txtRef_s.Text)) & "'" & vbCrLf
            End If
            'Sorting Pada Report
            Dim sOrder As String
            ' The customer-name subquery is kept only when rgTotal's index is outside 0 to 6, for
            ' example -1 when nothing is selected; every listed case replaces it.
            sOrder = "(SELECT NAMA FROM MPELANGGAN WHERE KODE=T1.RELASI)"
            ' The chosen expression is spliced into the final SELECT as SORT1 and is evaluated
            ' against each grouped T1 row.
            Select Case rgTotal.SelectedIndex
                Case 0
                    sOrder = "T1.NRELASI"
                Case 1
                    sOrder = "(SELECT MKLPPELANGGAN.NAMA FROM MKLPPELANGGAN INNER JOIN MPELANGGAN ON MKLPPELANGGAN.KODE=MPELANGGAN.KLP WHERE MPELANGGAN.KODE=T1.RELASI)"
                Case 2
                    sOrder = "IFNULL(T1.NSALESMAN,'')"
                Case 3
                    sOrder = "T1.NO_FAKTUR"
                Case 4
                    sOrder = "T1.REF"
                Case 5
                    sOrder = "date_format(T1.TGL,'%Y/%m/%d')"
                Case 6
                    sOrder = "date_format(T1.JTGL,'%Y/%m/%d')"
            End Select
            ' Update forces each label to repaint, because the queries below run on the UI thread
            ' and the form would otherwise not refresh.
            frmProgress2.Show()
            frmProgress2.lblInfo.Text = "[OUTSTANDING PENERIMAAN] : Create Temporary Table"
            frmProgress2.lblInfo.Update()

            ' The queries below use this prefix with an A and a B suffix as table names. The name
            ' carries a new GUID on each run, so runs do not share tables.
            sTempName = "TEMPTABLE_" & Guid.NewGuid().ToString("N")
            ' Must leave tables named with the A and B suffixes in place, because every INSERT
            ' below targets them by that name.
            TemporaryTable(sTempName)
            frmProgress2.lblInfo.Text = "[OUTSTANDING PENERIMAAN] : Insert Temporary Table A"
            frmProgress2.lblInfo.Update()

            ' The sales part stores NETTO minus ONGKOS as NETTO and the ONGKOS itself as
            ' ONGKOS_JUAL, so the balance formula adds them back together.
            sSQL = "INSERT INTO " & sTempName & "A(NO_FAKTUR,TGL,JTGL,REF,RELASI,NRELASI,SALESMAN,NSALESMAN,NETTO,ONGKOS_JUAL)"
            sSQL += "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.PELANGGAN AS RELASI,B.NAMA AS NRELASI,A.SALESMAN,C.NAMA AS NSALESMAN,A.NETTO,A.ONGKOS FROM("
            sSQL += "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,NETTO-ONGKOS AS NETTO,ONGKOS FROM TJUALA " & sWhere & vbCrLf
            ' Opening balances and exchanges are included only when the first transaction type is
            ' chosen; otherwise only TJUALA rows are used.
            If cboTransaksi.SelectedIndex = 0 Then
                sSQL += "UNION ALL" & vbCrLf
                sSQL += "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,SALDO AS NETTO,0 AS ONGKOS FROM TPIUTANGDAGANGAWAL " & sWhere & vbCrLf
                sSQL += "UNION ALL" & vbCrLf
                sSQL += "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,NETTO,0 AS ONGKOS FROM TGANTIRETURA " & sWhere & vbCrLf
                ' The Cabang and MOTOR versions also add positive exchange totals and deduction
                ' notes, and the notes use TGL as their due date.
                If sVersi = eVersi.Cabang Or sVersi = eVersi.MOTOR Then
                    sSQL += "UNION ALL" & vbCrLf
                    sSQL += "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,NETTO,0 AS ONGKOS FROM TGANTIRETUR2A " & sWhere & " AND NETTO>0 " & vbCrLf
                    sSQL += "UNION ALL" & vbCrLf
                    sSQL += "SELECT NO_FAKTUR,TGL,TGL AS JTGL,REF,PELANGGAN,SALESMAN,TOTAL AS NETTO,0 AS ONGKOS FROM TPOTONGNOTA2A " & sWhere & vbCrLf
                End If
            End If
            ' The INNER JOIN drops documents whose customer code has no MPELANGGAN row, while the
            ' LEFT JOIN keeps documents without a salesman and leaves NSALESMAN NULL.
            sSQL += ") A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE LEFT JOIN MSALESMAN C ON A.SALESMAN=C.KODE"
            ExecuteSQL(sSQL)
            frmProgress2.lblInfo.Text = "[OUTSTANDING PENERIMAAN] : Insert Temporary Table B"
            frmProgress2.lblInfo.Update()

            ' Payments are limited by date only; they are narrowed to the selected documents
            ' later, when the LEFT JOIN matches them by invoice number.
            sSQL = "INSERT INTO " & sTempName & "B(NO_FAKTUR,VOUCHER,TGL,REF,TIPE_BAYAR,NTIPE_BAYAR,BAYAR,BIAYA,DISC,DISC1,DISC2,DISC3,DISC4,DISC5,NO_GIRO,UANG_MUKA,FAKTUR_POT_NOTA,SALDO_POT_NOTA)" & vbCrLf
            sSQL += "SELECT B.NO_FAKTUR,A.VOUCHER,A.TGL,A.REF,B.TIPE_BAYAR,C.NAMA AS NTIPE_BAYAR,B.BAYAR,B.BIAYA,B.DISC,B.DISC1,B.DISC2,B.DISC3,B.DISC4,B.DISC5,B.NO_GIRO,B.UANG_MUKA,B.FAKTUR_POT_NOTA,B.SALDO_POT_NOTA FROM TPENERIMAANA A INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE " & vbCrLf
            sSQL += "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' The second arm repeats every payment line that carries a deduction-note invoice
            ' under that invoice number, so the payment also counts against the linked document.
            sSQL += "SELECT B.FAKTUR_POT_NOTA AS NO_FAKTUR,A.VOUCHER,A.TGL,A.REF,B.TIPE_BAYAR,C.NAMA AS NTIPE_BAYAR,B.BAYAR,B.BIAYA,B.DISC,B.DISC1,B.DISC2,B.DISC3,B.DISC4,B.DISC5,B.NO_GIRO,B.UANG_MUKA,B.FAKTUR_POT_NOTA,B.SALDO_POT_NOTA FROM TPENERIMAANA A INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE " & vbCrLf
            sSQL += "WHERE IFNULL(B.FAKTUR_POT_NOTA,'')<>'' AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            ExecuteSQL(sSQL)
            frmProgress2.lblInfo.Text = "[OUTSTANDING PENERIMAAN] : Proses Query"
            frmProgress2.lblInfo.Update()

            sSQL = "INSERT INTO LPIUTANGDAGANG(UID,BUKTI,REF,TGL,JTGL,RELASI,NAMA,AWAL,DEBET,KREDIT,AKHIR,SORT1,SORT2,SORT3,DISC,UMUR,ONGKOS_JUAL)" & vbCrLf
            ' Rows with a 'PP-' prefix swap debit and credit. Example: a normal sale with NETTO
            ' 1000, ONGKOS_JUAL 100, BAYAR 600, DISC 50 and BIAYA 0 gives DEBET 1000, KREDIT 600
            ' and AKHIR 1000+100-600-50+0=450. UMUR counts days from the document date to today.
            sSQL += "SELECT '" & SqlText(sUserName) & "' AS UID,T1.NO_FAKTUR AS BUKTI,T1.REF,T1.TGL,T1.JTGL,T1.RELASI,T1.NRELASI,0 AS AWAL,CASE WHEN SUBSTRING(T1.NO_FAKTUR,1,3)='PP-' THEN T1.BAYAR ELSE T1.NETTO END AS DEBET,CASE WHEN SUBSTRING(T1.NO_FAKTUR,1,3)<>'PP-' THEN T1.BAYAR ELSE T1.NETTO END AS KREDIT,CASE WHEN SUBSTRING(T1.NO_FAKTUR,1,3)<>'PP-' THEN T1.NETTO+T1.ONGKOS_JUAL-T1.BAYAR-T1.DISC+T1.BIAYA ELSE T1.BAYAR-T1.DISC+T1.BIAYA-T1.NETTO END AS AKHIR," & sOrder & " AS SORT1,'' AS SORT2,IFNULL(T1.NSALESMAN,'') AS SORT3,T1.DISC,DATEDIFF(DATE(NOW()),DATE(T1.TGL)) AS UMUR,T1.ONGKOS_JUAL FROM(" & vbCrLf
            ' The IFNULL wrappers turn the NULL sums of documents with no matching payment into 0,
            ' so AKHIR starts out as the full amount.
            sSQL += "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.RELASI,A.NRELASI,A.SALESMAN,A.NSALESMAN,A.NETTO,A.ONGKOS_JUAL,B.FAKTUR_POT_NOTA,IFNULL(SUM(B.BAYAR),0) AS BAYAR,IFNULL(SUM(B.DISC),0) AS DISC,IFNULL(SUM(B.BIAYA),0) AS BIAYA " & vbCrLf
            sSQL += "FROM " & sTempName & "A A" & vbCrLf
            sSQL += "LEFT JOIN " & sTempName & "B B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
            ' Documents with an empty invoice number, zero amount or empty customer are left out
            ' before grouping.
            sSQL += "WHERE A.NO_FAKTUR<>'' AND A.NETTO<>0 AND A.RELASI<>''" & vbCrLf
            sSQL += "GROUP BY A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.RELASI,A.SALESMAN,A.NETTO,A.ONGKOS_JUAL" & vbCrLf
            ' WHERE 1=1 lets every later condition start with AND, whichever of them are added.
            sSQL += ") T1 WHERE 1=1 " & vbCrLf
            ' Index 0 adds no balance condition, index 4 keeps settled or overpaid documents
            ' (balance at or below zero), and any other index keeps documents with a nonzero
            ' balance.
            Select Case cboBatasan.SelectedIndex
                Case 0
                Case 4
                    sSQL += "AND ((SUBSTRING(T1.NO_FAKTUR,1,3)<>'PP-' AND (T1.NETTO+T1.ONGKOS_JUAL-T1.BAYAR-T1.DISC+T1.BIAYA)<=0) OR (SUBSTRING(T1.NO_FAKTUR,1,3)='PP-' AND (T1.BAYAR-T1.DISC+T1.BIAYA-T1.NETTO+T1.ONGKOS_JUAL)<=0)) " & vbCrLf
                Case Else
                    sSQL += "AND ((SUBSTRING(T1.NO_FAKTUR,1,3)<>'PP-' AND (T1.NETTO+T1.ONGKOS_JUAL-T1.BAYAR-T1.DISC+T1.BIAYA)<>0) OR (SUBSTRING(T1.NO_FAKTUR,1,3)='PP-' AND (T1.BAYAR-T1.DISC+T1.BIAYA-T1.NETTO+T1.ONGKOS_JUAL)<>0))" & vbCrLf
            End Select
            ' When chkKecuali is checked, rows for the entered salesman are excluded here;
            ' otherwise this repeats the equality already applied in sWhere.
            If txtSalesman.Text <> "" Then
                If chkKecuali.Checked = True Then
                    sSQL += "AND T1.SALESMAN<>'" & SqlText(txtSalesman.Text) & "' " & vbCrLf
                Else
                    sSQL += "AND T1.SALESMAN='" & SqlText(txtSalesman.Text) & "' " & vbCrLf
                End If
            End If
            ' The invoice range is applied only to the grouped result, so payments for invoices
            ' outside the range never reach the report.
            If txtFaktur_s.Text = "" Then
                sSQL += "AND T1.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL += "AND T1.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "'" & vbCrLf
            End If
            If txtRef.Text <> "" Then
                sSQL += "AND T1.REF BETWEEN '" & SqlText(txtRef.Text) & "' AND '" & If(txtRef_s.Text = "", "ZZZ", SqlText(txtRef_s.Text)) & "' " & vbCrLf
            End If
            ExecuteSQL(sSQL)
            '===FAKTUR===================================================
            frmProgress2.lblInfo.Text = "[OUTSTANDING PENERIMAAN] : Clear Temporary Table"
            frmProgress2.lblInfo.Update()

            ' The tables are emptied rather than dropped, so the credit-note pass can reuse the
            ' same structures.
            sSQL = "DELETE FROM " & sTempName & "A"
            ExecuteSQL(sSQL)

            sSQL = "DELETE FROM " & sTempName & "B"
            ExecuteSQL(sSQL)

            '===========NOTA KREDIT======================================
            If cboTransaksi.SelectedIndex = 0 Then
                frmProgress2.lblInfo.Text = "[OUTSTANDING NOTA KREDIT] : Insert Temporary Table A"
                frmProgress2.lblInfo.Update()

                ' ONGKOS_JUAL is not filled for credit documents; the credit-note report insert
                ' below does not read it.
                sSQL = "INSERT INTO " & sTempName & "A(NO_FAKTUR,TGL,JTGL,REF,RELASI,NRELASI,SALESMAN,NSALESMAN,NETTO)"
                sSQL += "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.PELANGGAN AS RELASI,B.NAMA AS NRELASI,A.SALESMAN,C.NAMA AS NSALESMAN,A.NETTO FROM("
                sSQL += "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,NETTO FROM TRETURJUALA " & sWhere & vbCrLf
                sSQL += "UNION ALL" & vbCrLf
                ' Refunds take their amount by summing TOTAL over the detail lines of each note.
                ' This arm uses its own date and customer filter instead of sWhere, and its
                ' salesman is empty.
                sSQL += "SELECT F1.NO_NOTA AS NO_FAKTUR,F1.TGL,F1.TGL AS JTGL,F1.REF,F1.PELANGGAN,'' AS SALESMAN,SUM(F2.TOTAL) AS NETTO FROM TREFUNDJUALA F1 INNER JOIN TREFUNDJUALB F2 ON F1.NO_NOTA=F2.NO_NOTA WHERE DATE(F1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' "
                If txtSupp_s.Text = "" Then
                    sSQL += "AND F1.PELANGGAN BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND 'ZZZ' "
                Else
                    sSQL += "AND F1.PELANGGAN BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND '" & SqlText(txtSupp_s.Text) & "' "
                End If
                sSQL += "GROUP BY F1.NO_NOTA,F1.TGL,F1.REF,F1.PELANGGAN" & vbCrLf
                sSQL += "UNION ALL" & vbCrLf
                'Tukar Tambah dengan Total Minus
                sSQL += "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,NETTO FROM TGANTIRETUR2A " & sWhere & " AND NETTO<0 " & vbCrLf
                sSQL += "UNION ALL" & vbCrLf
                ' Money exchanges get their own filter, with date, customer and reference but no
                ' salesman, because the column is set to empty.
                sSQL += "SELECT NO_FAKTUR,TGL,TGL AS JTGL,REF,PELANGGAN,'' AS SALESMAN,NETTO FROM TGANTIUANGA WHERE DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If txtSupp_s.Text = "" Then
                    sSQL += "AND PELANGGAN BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND 'ZZZ' "
                Else
                    sSQL += "AND PELANGGAN BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND '" & SqlText(txtSupp_s.Text) & "' "
                End If
                If txtRef.Text = "" Then
                    sSQL += "AND REF BETWEEN '" & SqlText(txtRef.Text) & "' AND 'ZZZ'" & vbCrLf
                Else
                    sSQL += "AND REF BETWEEN '" & SqlText(txtRef.Text) & "' AND '" & If(txtRef_s.Text = "", "ZZZ", SqlText(txtRef_s.Text)) & "'" & vbCrLf
                End If
                sSQL += ") A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE LEFT JOIN MSALESMAN C ON A.SALESMAN=C.KODE"
                ExecuteSQL(sSQL)

                frmProgress2.lblInfo.Text = "[OUTSTANDING NOTA KREDIT] : Insert Temporary Table B"
                frmProgress2.lblInfo.Update()

                sSQL = "INSERT INTO " & sTempName & "B(NO_FAKTUR,VOUCHER,TGL,REF,TIPE_BAYAR,NTIPE_BAYAR,BAYAR,BIAYA,DISC,DISC1,DISC2,DISC3,DISC4,DISC5,NO_GIRO,UANG_MUKA,FAKTUR_POT_NOTA,SALDO_POT_NOTA)" & vbCrLf
                ' Credit-note settlements use DK as the paid amount; discount, cost and note
                ' fields are zero or empty, so only BAYAR affects the balance.
                sSQL += "SELECT B.NO_FAKTUR,A.VOUCHER,A.TGL,A.REF,B.TIPE_BAYAR,C.NAMA AS NTIPE_BAYAR,B.DK AS BAYAR,0 AS BIAYA,0 AS DISC,0 AS DISC1,0 AS DISC2,0 AS DISC3,0 AS DISC4,0 AS DISC5,'' AS NO_GIRO,'' AS UANG_MUKA,'' AS FAKTUR_POT_NOTA,0 AS SALDO_POT_NOTA FROM TNOTAKREDITA A INNER JOIN TNOTAKREDITB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE " & vbCrLf
                sSQL += "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                ExecuteSQL(sSQL)
                '===NOTA KREDIT======================================
                frmProgress2.lblInfo.Text = "[OUTSTANDING NOTA KREDIT] : Proses Query"
                frmProgress2.lblInfo.Update()

                sSQL = "INSERT INTO LPIUTANGDAGANG(UID,BUKTI,REF,TGL,JTGL,RELASI,NAMA,AWAL,DEBET,KREDIT,AKHIR,SORT1,SORT2,SORT3,DISC,UMUR)" & vbCrLf
                ' Credit balances are BAYAR minus NETTO. Example: a note of 300 with 100 settled
                ' gives DEBET 100, KREDIT 300 and AKHIR -200.
                sSQL += "SELECT '" & SqlText(sUserName) & "' AS UID,T1.NO_FAKTUR AS BUKTI,T1.REF,T1.TGL,T1.JTGL,T1.RELASI,T1.NRELASI,0 AS AWAL,T1.BAYAR AS DEBET,T1.NETTO AS KREDIT,T1.BAYAR-T1.NETTO AS AKHIR," & sOrder & " AS SORT1,'' AS SORT2,IFNULL(T1.NSALESMAN,'') AS SORT3,T1.DISC,DATEDIFF(DATE(NOW()),DATE(T1.TGL)) AS UMUR FROM(" & vbCrLf
                sSQL += "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.RELASI,A.NRELASI,A.SALESMAN,A.NSALESMAN,A.NETTO,IFNULL(SUM(B.BAYAR),0) AS BAYAR,IFNULL(SUM(B.DISC),0) AS DISC,IFNULL(SUM(B.BIAYA),0) AS BIAYA " & vbCrLf
                sSQL += "FROM " & sTempName & "A A" & vbCrLf
                sSQL += "LEFT JOIN " & sTempName & "B B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
                sSQL += "WHERE A.NO_FAKTUR<>'' AND A.NETTO<>0 AND A.RELASI<>''" & vbCrLf
                sSQL += "GROUP BY A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.RELASI,A.SALESMAN,A.NETTO" & vbCrLf
                sSQL += ") T1 WHERE 1=1 " & vbCrLf
                ' The same index meaning as in the invoice pass, except that the default keeps
                ' only positive remaining amounts (NETTO-BAYAR-DISC+BIAYA>0), for example
                ' 300-100=200.
                Select Case cboBatasan.SelectedIndex
                    Case 0
                    Case 4
                        sSQL += "AND (T1.NETTO-T1.BAYAR-T1.DISC+T1.BIAYA)<=0" & vbCrLf
                    Case Else
                        sSQL += "AND (T1.NETTO-T1.BAYAR-T1.DISC+T1.BIAYA)>0" & vbCrLf
                End Select
                ' Refunds and money exchanges carry an empty salesman, so an inclusion filter
                ' removes them and an exclusion filter keeps them.
                If txtSalesman.Text <> "" Then
                    If chkKecuali.Checked = True Then
                        sSQL += "AND T1.SALESMAN<>'" & SqlText(txtSalesman.Text) & "' " & vbCrLf
                    Else
                        sSQL += "AND T1.SALESMAN='" & SqlText(txtSalesman.Text) & "' " & vbCrLf
                    End If
                End If
                If txtFaktur_s.Text = "" Then
                    sSQL += "AND T1.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND 'ZZZ'" & vbCrLf
                Else
                    sSQL += "AND T1.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "'" & vbCrLf
                End If
                If txtRef.Text <> "" Then
                    sSQL += "AND T1.REF BETWEEN '" & SqlText(txtRef.Text) & "' AND '" & If(txtRef_s.Text = "", "ZZZ", SqlText(txtRef_s.Text)) & "' " & vbCrLf
                End If
                ExecuteSQL(sSQL)
                frmProgress2.lblInfo.Text = "[OUTSTANDING NOTA KREDIT] : Clear Temporary Table"
                frmProgress2.lblInfo.Update()

                ' The tables are dropped here only on this branch; the Finally block uses IF
                ' EXISTS, so dropping them again there raises no error.
                sSQL = "DROP TABLE " & sTempName & "A"
                ExecuteSQL(sSQL)

                sSQL = "DROP TABLE " & sTempName & "B"
                ExecuteSQL(sSQL)
            End If
        Catch ex As Exception
            ' The error is only displayed; the procedure then returns normally, leaving behind any
            ' LPIUTANGDAGANG rows already inserted.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            ' If the GUID name was never assigned, no work tables can exist, so no DROP statements
            ' are sent.
            If sTempName <> "" Then
                ExecuteSQL("DROP TABLE IF EXISTS " & sTempName & "A")
                ExecuteSQL("DROP TABLE IF EXISTS " & sTempName & "B")
            End If
        End Try
    End Sub

End Class
