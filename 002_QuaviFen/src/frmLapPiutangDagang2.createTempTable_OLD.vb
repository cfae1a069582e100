' Builds the rows of the trade-receivables report table LPIUTANGDAGANG from many sales, return,
' refund, POS and payment tables. One large UNION ALL query gathers, for each document, its
' opening balance, debits, credits and discounts, and sums them per document. The query then
' filters by the form's customer, salesman, invoice, date, reference and branch fields and adds a
' chosen sort key. Each result row is then inserted with a running balance per document. When
' chkBeforePeriode is checked, a final DELETE removes documents that were fully settled before the
' start date.
Imports DevExpress.XtraEditors
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraReports.UI

Partial Public Class frmLapPiutangDagang2
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' bPast False selects activity between dtTgl_d and dtTgl_s; True selects only rows dated
    ''' before dtTgl_d and keeps only non-zero balances, which gives the carried-forward part of the
    ''' report.
    ''' </summary>
    Private Sub createTempTable_OLD(ByVal bPast As Boolean)
        Dim dsLap As System.Data.DataSet
        Dim slip As String, iSaldo As Double, sWhere As String, sWhere1 As String
        Dim sShort As String
        ' Builds the quoted SQL text fragments: Nothing becomes an empty string, each backslash is
        ' doubled and each single quote is doubled, so typed text cannot end the surrounding
        ' literal early.
        Dim SqlStr As Func(Of String, String) = Function(v As String) If(v, "").Replace("\", "\\").Replace("'", "''")
        Try
            ' sShort is a SQL expression copied into the outer SELECT as SORT1 and later written
            ' into the report row; rgTotal picks customer name, customer group name, salesman
            ' name, document number, reference, or a dd/mm/yyyy date.
            sShort = "(SELECT NAMA FROM MPELANGGAN WHERE KODE=T4.RELASI)"
            Select Case rgTotal.SelectedIndex
                Case 0
                    sShort = "(SELECT NAMA FROM MPELANGGAN WHERE KODE=T4.RELASI)"
                Case 1
                    sShort = "(SELECT MKLPPELANGGAN.NAMA FROM MKLPPELANGGAN INNER JOIN MPELANGGAN ON MKLPPELANGGAN.KODE=MPELANGGAN.KLP WHERE MPELANGGAN.KODE=T4.RELASI)"
                Case 2
                    sShort = "(SELECT NAMA FROM MSALESMAN WHERE KODE=T4.SLM)"
                Case 3
                    sShort = "T4.BUKTI"
                Case 4
                    sShort = "T4.REF"
                Case 5
                    sShort = "date_format(T4.TGL,'%d/%m/%Y')"
                Case 6
                    sShort = "date_format(T4.JTGL,'%d/%m/%Y')"
            End Select

            ' sWhere filters the inner sources on TGL or, for criterion 1, on due date JTGL; for
            ' any other cboKriteria index it stays empty and those sources are unfiltered.
            sWhere = ""
            If bPast = False Then
                If cboKriteria.SelectedIndex = 0 Then
                    sWhere = " WHERE DATE(A.TGL) BETWEEN '" + Format(dtTgl_d.DateTime, "yyyy/MM/dd") + "' AND '" + Format(dtTgl_s.DateTime, "yyyy/MM/dd") + "' " + vbCrLf
                End If
                If cboKriteria.SelectedIndex = 1 Then
                    sWhere = " WHERE DATE(A.JTGL) BETWEEN '" + Format(dtTgl_d.DateTime, "yyyy/MM/dd") + "' AND '" + Format(dtTgl_s.DateTime, "yyyy/MM/dd") + "' " + vbCrLf
                End If
            Else
                If cboKriteria.SelectedIndex = 0 Then
                    sWhere = " WHERE DATE(A.TGL)<'" + Format(dtTgl_d.DateTime, "yyyy/MM/dd") + "' " + vbCrLf
                End If
                If cboKriteria.SelectedIndex = 1 Then
                    sWhere = " WHERE DATE(A.JTGL)<'" + Format(dtTgl_d.DateTime, "yyyy/MM/dd") + "' " + vbCrLf
                End If
            End If

            ' sWhere1 always filters on TGL, even for criterion 1. It is used for the sources
            ' whose JTGL column is just TGL re-aliased in the SELECT (refunds, POS and service
            ' notes).
            sWhere1 = ""
            If bPast = False Then
                If cboKriteria.SelectedIndex = 0 Then
                    sWhere1 = " WHERE DATE(A.TGL) BETWEEN '" + Format(dtTgl_d.DateTime, "yyyy/MM/dd") + "' AND '" + Format(dtTgl_s.DateTime, "yyyy/MM/dd") + "' " + vbCrLf
                End If
                If cboKriteria.SelectedIndex = 1 Then
                    sWhere1 = " WHERE DATE(A.TGL) BETWEEN '" + Format(dtTgl_d.DateTime, "yyyy/MM/dd") + "' AND '" + Format(dtTgl_s.DateTime, "yyyy/MM/dd") + "' " + vbCrLf
                End If
            Else
                If cboKriteria.SelectedIndex = 0 Then
                    sWhere1 = " WHERE DATE(A.TGL)<'" + Format(dtTgl_d.DateTime, "yyyy/MM/dd") + "' " + vbCrLf
                End If
                If cboKriteria.SelectedIndex = 1 Then
                    sWhere1 = " WHERE DATE(A.TGL)<'" + Format(dtTgl_d.DateTime, "yyyy/MM/dd") + "' " + vbCrLf
                End If
            End If

            ' T4 is the per-document summary; the outer SELECT only adds SORT1, so SORT1 can refer
            ' to T4.RELASI, T4.SLM and the other summary columns.
            sSQL = "SELECT " + sShort + " AS SORT1,T4.CABANG,T4.BUKTI,T4.REF,T4.TGL,T4.JTGL,T4.RELASI,T4.NAMA,T4.AWAL,T4.DEBET,T4.KREDIT,T4.DISC,T4.KLP FROM( " + vbCrLf
            ' T2 sums the four amount columns across all UNION branches; rows with the same
            ' salesman, branch, document, reference, dates, customer, name and group become one
            ' row.
            sSQL = sSQL + "SELECT T2.CABANG,T2.BUKTI,T2.REF,T2.TGL,T2.JTGL,T2.RELASI,T2.NAMA,SUM(T2.AWAL) AS AWAL,SUM(T2.DEBET) AS DEBET,SUM(T2.KREDIT) AS KREDIT,SUM(T2.DISC) AS DISC,T2.SLM,T2.KLP FROM (" + vbCrLf
            ' T1 renames NO_FAKTUR to BUKTI and PELANGGAN to RELASI, and looks up the customer's
            ' name and group once per source row.
            sSQL = sSQL + "SELECT T1.CABANG,T1.NO_FAKTUR AS BUKTI,T1.REF,T1.TGL,T1.JTGL,T1.PELANGGAN AS RELASI,T1.VOUCHER,(SELECT NAMA FROM MPELANGGAN WHERE KODE=T1.PELANGGAN) AS NAMA,T1.AWAL,T1.DEBET,T1.KREDIT,T1.DISC,T1.SALESMAN AS SLM,(SELECT KLP FROM MPELANGGAN WHERE KODE=T1.PELANGGAN) AS KLP FROM (" + vbCrLf

            ' Every branch fills exactly one of AWAL, DEBET or KREDIT (plus DISC for payments) and
            ' zeroes the rest, so the later sums keep opening balance, charges and settlements
            ' apart.
            sSQL = sSQL + "SELECT DISTINCT A.SALESMAN,A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,A.SALDO AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC FROM TPIUTANGDAGANGAWAL A " + sWhere + vbCrLf
            sSQL = sSQL + "UNION ALL" + vbCrLf
            ' Each payment line in TPENERIMAANB matched to the document by number is counted as a
            ' credit with its discount; the join to TPENERIMAANA keeps only lines whose voucher
            ' has a header row.
            sSQL = sSQL + "SELECT DISTINCT A.SALESMAN,A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TPIUTANGDAGANGAWAL A INNER JOIN TPENERIMAANB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TPENERIMAANA D ON C.VOUCHER=D.VOUCHER " + sWhere + vbCrLf
            sSQL = sSQL + "UNION ALL" + vbCrLf
            sSQL = sSQL + "SELECT DISTINCT A.SALESMAN,A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC FROM TJUALA A " + sWhere + vbCrLf
            sSQL = sSQL + "UNION ALL" + vbCrLf
            sSQL = sSQL + "SELECT DISTINCT A.SALESMAN,A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TJUALA A INNER JOIN TPENERIMAANB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TPENERIMAANA D ON C.VOUCHER=D.VOUCHER " + sWhere + vbCrLf
            sSQL = sSQL + "UNION ALL" + vbCrLf
            ' A sales return reduces the receivable, so its NETTO is a credit; the credit-note
            ' lines in the next branch add back as debits against the same return number.
            sSQL = sSQL + "SELECT DISTINCT A.SALESMAN,A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,0 AS DEBET,A.NETTO AS KREDIT,0 AS DISC FROM TRETURJUALA A " + sWhere + vbCrLf
            sSQL = sSQL + "UNION ALL" + vbCrLf
            sSQL = sSQL + "SELECT DISTINCT A.SALESMAN,A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,C.DK AS DEBET,0 AS KREDIT,0 AS DISC FROM TRETURJUALA A INNER JOIN TNOTAKREDITB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TNOTAKREDITA D ON C.VOUCHER=D.VOUCHER " + sWhere + vbCrLf
            sSQL = sSQL + "UNION ALL" + vbCrLf
            ' Refund notes have no salesman or due date; their detail totals are summed per note,
            ' so this branch needs its own GROUP BY before the next UNION ALL.
            sSQL = sSQL + "SELECT DISTINCT '' AS SALESMAN,A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_NOTA,A.REF,'' AS VOUCHER,0 AS AWAL,0 AS DEBET, SUM(B.TOTAL) AS KREDIT,0 AS DISC FROM TREFUNDJUALA A INNER JOIN TREFUNDJUALB B ON A.NO_NOTA=B.NO_NOTA " + sWhere1 + vbCrLf
            sSQL = sSQL + "GROUP BY A.CABANG,A.TGL,A.NO_NOTA,A.REF,A.PELANGGAN" + vbCrLf
            sSQL = sSQL + "UNION ALL" + vbCrLf
            sSQL = sSQL + "SELECT DISTINCT '' AS SALESMAN,A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_NOTA,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,C.DK AS DEBET,0 AS KREDIT,0 AS DISC FROM TREFUNDJUALA A INNER JOIN TNOTAKREDITB C ON A.NO_NOTA=C.NO_FAKTUR INNER JOIN TNOTAKREDITA D ON C.VOUCHER=D.VOUCHER " + sWhere1 + vbCrLf
            sSQL = sSQL + "UNION ALL" + vbCrLf
            sSQL = sSQL + "SELECT DISTINCT A.SALESMAN,A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC FROM TGANTIRETURA A " + sWhere + vbCrLf
            sSQL = sSQL + "UNION ALL" + vbCrLf
            sSQL = sSQL + "SELECT DISTINCT A.SALESMAN,A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TGANTIRETURA A INNER JOIN TPENERIMAANB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TPENERIMAANA D ON C.VOUCHER=D.VOUCHER " + sWhere + vbCrLf
            sSQL = sSQL + "UNION ALL" + vbCrLf
            ' POS invoices contribute only the unpaid part (TOTAL_HARGA minus TOTAL_BAYAR) as a
            ' debit, and only those with STATUS 'BAYAR'; the condition is appended with AND, so it
            ' relies on sWhere1 having started a WHERE.
            sSQL = sSQL + "SELECT DISTINCT '' AS SALESMAN,'' AS CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.INV AS NO_FAKTUR,'' AS REF,'' AS VOUCHER,0 AS AWAL,(TOTAL_HARGA-TOTAL_BAYAR) AS DEBET,0 AS KREDIT,0 AS DISC FROM TPOSA A " + sWhere1 + " AND A.STATUS='BAYAR' " + vbCrLf
            sSQL = sSQL + "UNION ALL" + vbCrLf
            sSQL = sSQL + "SELECT DISTINCT '' AS SALESMAN,'' AS CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.INV AS NO_FAKTUR,'' AS REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TPOSA A INNER JOIN TPENERIMAANB C ON A.INV=C.NO_FAKTUR INNER JOIN TPENERIMAANA D ON C.VOUCHER=D.VOUCHER " + sWhere1 + " AND A.STATUS='BAYAR' " + vbCrLf
            ' Service-note deductions and service returns are included only in the Advance or
            ' Enterprise edition.
            If sVersi = eVersi.Advance Or sVersi = eVersi.Enterprise Then
                sSQL = sSQL + "UNION ALL" + vbCrLf
                sSQL = sSQL + "SELECT DISTINCT '' AS SALESMAN,A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,'' AS VOUCHER,0 AS AWAL,0 AS DEBET,A.NILAI_SR AS KREDIT,0 AS DISC FROM TPOTONGNOTASERVICE A " + sWhere1 + " " + vbCrLf
                sSQL = sSQL + "UNION ALL" + vbCrLf
                sSQL = sSQL + "SELECT DISTINCT '' AS SALESMAN,A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,C.DK AS DEBET,0 AS KREDIT,0 AS DISC FROM TPOTONGNOTASERVICE A INNER JOIN TNOTAKREDITB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TNOTAKREDITA D ON C.VOUCHER=D.VOUCHER " + sWhere1 + " " + vbCrLf
                sSQL = sSQL + "UNION ALL" + vbCrLf
                sSQL = sSQL + "SELECT DISTINCT '' AS SALESMAN,A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,(A.NETTO) AS DEBET,0 AS KREDIT,0 AS DISC FROM TPENGEMBALIANSERVICEA A " + sWhere1 + " " + vbCrLf
                sSQL = sSQL + "UNION ALL" + vbCrLf
                sSQL = sSQL + "SELECT DISTINCT '' AS SALESMAN,A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TPENGEMBALIANSERVICEA A INNER JOIN TPENERIMAANB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TPENERIMAANA D ON C.VOUCHER=D.VOUCHER " + sWhere1 + " " + vbCrLf
            End If

            sSQL = sSQL + ") T1 " + vbCrLf
            sSQL = sSQL + ") T2 " + vbCrLf
            ' T2.SLM is part of the grouping, so the same document booked under different salesmen
            ' gives separate rows.
            sSQL = sSQL + "GROUP BY T2.SLM,T2.CABANG,T2.BUKTI,T2.REF,T2.TGL,T2.JTGL,T2.RELASI,T2.NAMA,T2.SLM,T2.KLP" + vbCrLf
            sSQL = sSQL + ") T4 " + vbCrLf
            ' A blank upper customer code uses 'ZZZ' as the upper bound of the range; a blank
            ' lower code gives '' as the lower bound.
            If txtSupp_s.Text = "" Then
                sSQL = sSQL + "WHERE T4.RELASI BETWEEN '" + SqlStr(txtSupp_d.Text) + "' AND 'ZZZ'" + vbCrLf
            Else
                sSQL = sSQL + "WHERE T4.RELASI BETWEEN '" + SqlStr(txtSupp_d.Text) + "' AND '" + SqlStr(txtSupp_s.Text) + "'" + vbCrLf
            End If
            If txtSalesman.Text <> "" Then
                sSQL = sSQL + "AND T4.SLM='" + SqlStr(txtSalesman.Text) + "' " + vbCrLf
            End If

            If txtFaktur_s.Text = "" Then
                sSQL = sSQL + "AND T4.BUKTI BETWEEN '" + SqlStr(txtFaktur_d.Text) + "' AND 'ZZZ'" + vbCrLf
            Else
                sSQL = sSQL + "AND T4.BUKTI BETWEEN '" + SqlStr(txtFaktur_d.Text) + "' AND '" + SqlStr(txtFaktur_s.Text) + "'" + vbCrLf
            End If

            ' The date filter is applied again on the summarised T4 rows, on TGL or JTGL to match
            ' cboKriteria.
            If bPast = False Then
                If cboKriteria.SelectedIndex = 0 Then
                    sSQL = sSQL + " AND DATE(T4.TGL) BETWEEN '" + Format(dtTgl_d.DateTime, "yyyy/MM/dd") + "' AND '" + Format(dtTgl_s.DateTime, "yyyy/MM/dd") + "' " + vbCrLf
                End If
                If cboKriteria.SelectedIndex = 1 Then
                    sSQL = sSQL + " AND DATE(T4.JTGL) BETWEEN '" + Format(dtTgl_d.DateTime, "yyyy/MM/dd") + "' AND '" + Format(dtTgl_s.DateTime, "yyyy/MM/dd") + "' " + vbCrLf
                End If
            Else
                If cboKriteria.SelectedIndex = 0 Then
                    sSQL = sSQL + " AND DATE(T4.TGL)<'" + Format(dtTgl_d.DateTime, "yyyy/MM/dd") + "' " + vbCrLf
                End If
                If cboKriteria.SelectedIndex = 1 Then
                    sSQL = sSQL + " AND DATE(T4.JTGL)<'" + Format(dtTgl_d.DateTime, "yyyy/MM/dd") + "' " + vbCrLf
                End If
            End If

            ' Balance in these filters is AWAL + DEBET − KREDIT − DISC, the same formula used for
            ' the inserted running balance. For example, 0 + 1000 − 700 − 300 = 0 passes only
            ' option 3.
            If bPast = False Then
                If cboBatasan.SelectedIndex = 1 Then 'Hanya nilai saldo awal bukan nol
                    sSQL = sSQL + "AND T4.AWAL<>0" + vbCrLf
                ElseIf cboBatasan.SelectedIndex = 2 Then 'Hanya nilai saldo akhir bukan nol
                    sSQL = sSQL + "AND ((T4.AWAL+T4.DEBET)-(T4.KREDIT+T4.DISC))<>0" + vbCrLf
                ElseIf cboBatasan.SelectedIndex = 3 Then 'Hanya nilai saldo akhir nol
                    sSQL = sSQL + "AND ((T4.AWAL+T4.DEBET)-(T4.KREDIT+T4.DISC))=0" + vbCrLf
                End If
            Else
                ' Past-period rows are always limited to documents with a non-zero balance,
                ' whatever cboBatasan says.
                sSQL = sSQL + "AND ((T4.AWAL+T4.DEBET)-(T4.KREDIT+T4.DISC))<>0" + vbCrLf
            End If

            ' The reference filter is added only when a starting reference is typed; a blank end
            ' reference falls back to 'ZZZ'.
            If txtRef.Text <> "" Then
                sSQL = sSQL + "AND T4.REF BETWEEN '" + SqlStr(txtRef.Text) + "' AND '" + If(txtRef_s.Text = "", "ZZZ", SqlStr(txtRef_s.Text)) + "' " + vbCrLf
            End If

            ' The branch filter applies only when bAdaToko is set and a branch code is typed.
            If bAdaToko And txtToko.Text <> "" Then
                sSQL = sSQL + "AND T4.CABANG='" + SqlStr(txtToko.Text) + "'" + vbCrLf
            End If

            ' Ordering by BUKTI keeps all rows of one document together, which the running balance
            ' in the insert loop depends on.
            sSQL = sSQL + "ORDER BY T4.BUKTI,T4.TGL" + vbCrLf

            dsLap = New DataSet
            ' The rows are read back from the DataTable named LPIUTANGDAGANG in the returned
            ' DataSet; the DataSet created on the line above is replaced.
            dsLap = GetDataSet("LPIUTANGDAGANG", sSQL)

            ' slip holds the BUKTI of the previous inserted row and iSaldo the running balance of
            ' that document.
            slip = "" : iSaldo = 0

            frmProgress.PB.Text = 0
            With frmProgress
                .PB.Properties.Step = 1
                .PB.Properties.PercentView = True
                .PB.Properties.Minimum = 0
                .Show()
            End With
            ' The progress bar's Maximum equals the row count and its step is 1, so it reaches
            ' full after the last insert.
            If dsLap.Tables("LPIUTANGDAGANG").Rows.Count > 0 Then
                frmProgress.PB.Properties.Maximum = dsLap.Tables("LPIUTANGDAGANG").Rows.Count
                For i As Integer = 0 To dsLap.Tables("LPIUTANGDAGANG").Rows.Count - 1
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    ' The INSERT has no column list, so the values must follow the table's column
                    ' order: document, reference, date, due date, customer code, name, opening,
                    ' debit, credit, balance, sort key, two empty strings, discount.
                    sSQL = "INSERT INTO LPIUTANGDAGANG VALUES ("
                    sSQL = sSQL + "'" + SqlStr(dsLap.Tables("LPIUTANGDAGANG").Rows(i).Item("BUKTI").ToString) + "',"
                    sSQL = sSQL + "'" + SqlStr(dsLap.Tables("LPIUTANGDAGANG").Rows(i).Item("REF").ToString) + "',"
                    ' Dates go through their string form and are rewritten as yyyy/MM/dd for the
                    ' SQL literal.
                    sSQL = sSQL + "'" + Format(CDate(dsLap.Tables("LPIUTANGDAGANG").Rows(i).Item("TGL").ToString), "yyyy/MM/dd") + "',"
                    sSQL = sSQL + "'" + Format(CDate(dsLap.Tables("LPIUTANGDAGANG").Rows(i).Item("JTGL").ToString), "yyyy/MM/dd") + "',"
                    sSQL = sSQL + "'" + SqlStr(dsLap.Tables("LPIUTANGDAGANG").Rows(i).Item("RELASI").ToString) + "',"
                    sSQL = sSQL + "'" + SqlStr(dsLap.Tables("LPIUTANGDAGANG").Rows(i).Item("NAMA").ToString) + "',"

                    ' The first row of a document starts a new balance; later rows of the same
                    ' document only subtract their credit and discount.
                    If slip <> dsLap.Tables("LPIUTANGDAGANG").Rows(i).Item("BUKTI").ToString Then
                        iSaldo = 0
                        '~ Rumus Saldo = Awal + Debet - Kredit - Diskon

                        iSaldo = CDbl(dsLap.Tables("LPIUTANGDAGANG").Rows(i).Item("AWAL")) + CDbl(dsLap.Tables("LPIUTANGDAGANG").Rows(i).Item("DEBET")) - CDbl(dsLap.Tables("LPIUTANGDAGANG").Rows(i).Item("KREDIT")) - CDbl(dsLap.Tables("LPIUTANGDAGANG").Rows(i).Item("DISC"))

                        ' Numbers are written with the invariant culture so the decimal separator
                        ' is always a period, whatever the user's locale.
                        sSQL = sSQL + CDbl(dsLap.Tables("LPIUTANGDAGANG").Rows(i).Item("AWAL")).ToString(System.Globalization.CultureInfo.InvariantCulture) + ","
                        sSQL = sSQL + CDbl(dsLap.Tables("LPIUTANGDAGANG").Rows(i).Item("DEBET")).ToString(System.Globalization.CultureInfo.InvariantCulture) + ","
                        sSQL = sSQL + CDbl(dsLap.Tables("LPIUTANGDAGANG").Rows(i).Item("KREDIT")).ToString(System.Globalization.CultureInfo.InvariantCulture) + ","
                        sSQL = sSQL + iSaldo.ToString(System.Globalization.CultureInfo.InvariantCulture) + ",'" + SqlStr(dsLap.Tables("LPIUTANGDAGANG").Rows(i).Item("SORT1").ToString) + "','','',"
                        sSQL = sSQL + CDbl(dsLap.Tables("LPIUTANGDAGANG").Rows(i).Item("DISC")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ""
                        sSQL = sSQL + ")"
                    Else
                        ' Continuation rows write 0 for opening and debit, and any debit they
                        ' carry is not added to the balance. For example, with a first row of 1000
                        ' debit, 200 credit and 50 discount the balance is 750; a next row with
                        ' 300 credit gives 450.
                        iSaldo = iSaldo - CDbl(dsLap.Tables("LPIUTANGDAGANG").Rows(i).Item("KREDIT")) - CDbl(dsLap.Tables("LPIUTANGDAGANG").Rows(i).Item("DISC"))
                        sSQL = sSQL + "0,0,"
                        sSQL = sSQL + CDbl(dsLap.Tables("LPIUTANGDAGANG").Rows(i).Item("KREDIT")).ToString(System.Globalization.CultureInfo.InvariantCulture) + ","
                        sSQL = sSQL + iSaldo.ToString(System.Globalization.CultureInfo.InvariantCulture) + ",'" + SqlStr(dsLap.Tables("LPIUTANGDAGANG").Rows(i).Item("SORT1").ToString) + "','','',"
                        sSQL = sSQL + CDbl(dsLap.Tables("LPIUTANGDAGANG").Rows(i).Item("DISC")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ""
                        sSQL = sSQL + ")"
                    End If
                    ExecuteSQL(sSQL)

                    ' slip is updated only after the insert, so the comparison above always looks
                    ' at the row before.
                    slip = dsLap.Tables("LPIUTANGDAGANG").Rows(i).Item("BUKTI").ToString

                Next i
            End If

            '~ Hapus semua yang sudah lunas

            If chkBeforePeriode.Checked = True Then
                ' The four subqueries each list documents dated before dtTgl_d whose summed
                ' payments plus discounts reach their amount. For example, NETTO 1000 with 900
                ' paid and 100 discount gives 1000 ≥ 1000, so the document is removed.
                sSQL = "DELETE FROM LPIUTANGDAGANG WHERE BUKTI IN (" + vbCrLf
                sSQL = sSQL + "SELECT TT1.NO_FAKTUR FROM(" + vbCrLf
                ' The LEFT JOIN with IFNULL counts a document with no payment lines as 0 paid, so
                ' it is removed only if its amount is zero or less.
                sSQL = sSQL + "SELECT Z.NO_FAKTUR,Z.SALDO,IFNULL(SUM(Y.BAYAR),0) AS BAYAR,IFNULL(SUM(Y.DISC),0) AS DISC FROM TPIUTANGDAGANGAWAL Z LEFT JOIN TPENERIMAANB Y ON Z.NO_FAKTUR=Y.NO_FAKTUR " + vbCrLf
                sSQL = sSQL + "WHERE DATE(Z.TGL)<'" + Format(dtTgl_d.DateTime, "yyyy/MM/dd") + "'" + vbCrLf
                sSQL = sSQL + "GROUP BY Z.NO_FAKTUR,Z.SALDO" + vbCrLf
                sSQL = sSQL + ") TT1 " + vbCrLf
                sSQL = sSQL + "WHERE TT1.BAYAR + TT1.DISC >= TT1.SALDO " + vbCrLf
                sSQL = sSQL + "UNION ALL" + vbCrLf
                sSQL = sSQL + "SELECT TT1.NO_FAKTUR FROM(" + vbCrLf
                sSQL = sSQL + "SELECT Z.NO_FAKTUR,Z.NETTO,IFNULL(SUM(Y.BAYAR),0) AS BAYAR,IFNULL(SUM(Y.DISC),0) AS DISC FROM TJUALA Z LEFT JOIN TPENERIMAANB Y ON Z.NO_FAKTUR=Y.NO_FAKTUR " + vbCrLf
                sSQL = sSQL + "WHERE DATE(Z.TGL)<'" + Format(dtTgl_d.DateTime, "yyyy/MM/dd") + "'" + vbCrLf
                sSQL = sSQL + "GROUP BY Z.NO_FAKTUR,Z.NETTO" + vbCrLf
                sSQL = sSQL + ") TT1 " + vbCrLf
                sSQL = sSQL + "WHERE TT1.BAYAR + TT1.DISC >= TT1.NETTO " + vbCrLf
                sSQL = sSQL + "UNION ALL" + vbCrLf
                sSQL = sSQL + "SELECT TT1.NO_FAKTUR FROM(" + vbCrLf
                sSQL = sSQL + "SELECT Z.NO_FAKTUR,Z.NETTO,IFNULL(SUM(Y.BAYAR),0) AS BAYAR,IFNULL(SUM(Y.DISC),0) AS DISC FROM TRETURJUALA Z LEFT JOIN TPENERIMAANB Y ON Z.NO_FAKTUR=Y.NO_FAKTUR " + vbCrLf
                sSQL = sSQL + "WHERE DATE(Z.TGL)<'" + Format(dtTgl_d.DateTime, "yyyy/MM/dd") + "'" + vbCrLf
                sSQL = sSQL + "GROUP BY Z.NO_FAKTUR,Z.NETTO" + vbCrLf
                sSQL = sSQL + ") TT1 " + vbCrLf
                sSQL = sSQL + "WHERE TT1.BAYAR + TT1.DISC >= TT1.NETTO " + vbCrLf
                sSQL = sSQL + "UNION ALL" + vbCrLf
                sSQL = sSQL + "SELECT TT1.NO_NOTA FROM(" + vbCrLf
                ' For refund notes the amount is the sum of HARGA_LAMA − HARGA over the detail
                ' lines, and the payments are summed in correlated subqueries rather than a join,
                ' so the payments are not multiplied by the number of detail lines.
                sSQL = sSQL + "SELECT Z.NO_NOTA,IFNULL(SUM(Z.HARGA_LAMA-Z.HARGA),0) AS SALDO,IFNULL((SELECT SUM(Y.BAYAR) FROM TPENERIMAANB Y WHERE Y.NO_FAKTUR=Z.NO_NOTA),0) AS BAYAR,IFNULL((SELECT SUM(Y.DISC) FROM TPENERIMAANB Y WHERE Y.NO_FAKTUR=Z.NO_NOTA),0) AS DISC FROM TREFUNDJUALA X INNER JOIN TREFUNDJUALB Z ON X.NO_NOTA=Z.NO_NOTA " + vbCrLf
                sSQL = sSQL + "WHERE DATE(X.TGL)<'" + Format(dtTgl_d.DateTime, "yyyy/MM/dd") + "'" + vbCrLf
                sSQL = sSQL + "GROUP BY Z.NO_NOTA" + vbCrLf
                sSQL = sSQL + ") TT1 " + vbCrLf
                sSQL = sSQL + "WHERE TT1.BAYAR + TT1.DISC >= TT1.SALDO " + vbCrLf
                sSQL = sSQL + ")" + vbCrLf
                ExecuteSQL(sSQL)
            End If
            frmProgress.Close()
        Catch ex As Exception
            frmProgress.Close()
            MsgBox(ex.Message)
        End Try

    End Sub
End Class
