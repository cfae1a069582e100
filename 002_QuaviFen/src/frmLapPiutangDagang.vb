' Builds a trade-receivables ledger from the form's filter controls and writes it into the
' LPIUTANGDAGANG table. One large UNION query gathers each document's opening balance, sales,
' returns, refunds, POS credit sales and exchange documents, each paired with the payments or
' credit notes made against it. The query is grouped per document and ordered by document number.
' A loop then inserts each result row with a running balance kept per document, while frmProgress
' counts the rows. With bPast set, the same path keeps only documents dated before the start date
' that still carry a balance. An optional final DELETE removes pre-period documents whose payments
' plus discounts reach their amount.
Imports BELREVEX.CELLULAR

Partial Public Class frmLapPiutangDagang
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' bPast False selects documents inside dtTgl_d..dtTgl_s; True selects those before dtTgl_d and
    ''' always drops zero balances. Rows are only appended to LPIUTANGDAGANG; nothing here clears
    ''' rows left by an earlier call.
    ''' </summary>
    Private Sub createTempTable_OLD(ByVal bPast As Boolean)
        Try
            Dim sOrderBy As String = "(SELECT NAMA FROM MPELANGGAN WHERE KODE=T4.RELASI)"
            ' The rgTotal index picks the SORT1 expression stored with each row, and an unmatched
            ' index keeps the customer-name default. Cases 5 and 6 turn dates into dd/mm/yyyy
            ' text, so sorting on SORT1 orders by day before month.
            Select Case rgTotal.SelectedIndex
                Case 0
                    sOrderBy = "(SELECT NAMA FROM MPELANGGAN WHERE KODE=T4.RELASI)"
                Case 1
                    sOrderBy = "(SELECT MKLPPELANGGAN.NAMA FROM MKLPPELANGGAN INNER JOIN MPELANGGAN ON MKLPPELANGGAN.KODE=MPELANGGAN.KLP WHERE MPELANGGAN.KODE=T4.RELASI)"
                Case 2
                    sOrderBy = "(SELECT NAMA FROM MSALESMAN WHERE KODE=T4.SLM)"
                Case 3
                    sOrderBy = "T4.BUKTI"
                Case 4
                    sOrderBy = "T4.REF"
                Case 5
                    sOrderBy = "date_format(T4.TGL,'%d/%m/%Y')"
                Case 6
                    sOrderBy = "date_format(T4.JTGL,'%d/%m/%Y')"
            End Select

            Dim sWhere As String = ""
            If bPast = False Then
                ' The filter goes on the document table A in every branch that uses sWhere, so
                ' payment and credit-note rows are chosen by the document's date, never by their
                ' own date. Index 0 filters TGL and index 1 filters JTGL.
                If cboKriteria.SelectedIndex = 0 Then sWhere = " WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                If cboKriteria.SelectedIndex = 1 Then sWhere = " WHERE DATE(A.JTGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            Else
                If cboKriteria.SelectedIndex = 0 Then sWhere = " WHERE DATE(A.TGL)<'" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                If cboKriteria.SelectedIndex = 1 Then sWhere = " WHERE DATE(A.JTGL)<'" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            End If

            ' Both cboKriteria values filter A.TGL here, because the refund, POS and service
            ' branches that use this text set JTGL equal to TGL.
            Dim sWhereNotaRetur As String = ""
            If bPast = False Then
                If cboKriteria.SelectedIndex = 0 Then sWhereNotaRetur = " WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                If cboKriteria.SelectedIndex = 1 Then sWhereNotaRetur = " WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            Else
                If cboKriteria.SelectedIndex = 0 Then sWhereNotaRetur = " WHERE DATE(A.TGL)<'" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                If cboKriteria.SelectedIndex = 1 Then sWhereNotaRetur = " WHERE DATE(A.TGL)<'" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            End If

            ' The outermost layer, T4, adds SORT1 and receives the customer, salesman, invoice,
            ' date, balance, reference and branch filters appended below.
            sSQL = "SELECT " & sOrderBy & " AS SORT1,T4.CABANG,T4.BUKTI,T4.REF,T4.TGL,T4.JTGL,T4.RELASI,T4.NAMA,T4.AWAL,T4.DEBET,T4.KREDIT,T4.DISC,T4.KLP FROM( " & vbCrLf
            ' T2 sums the amounts per document attributes, and VOUCHER is not a key. A document's
            ' own row and its payment rows therefore merge when salesman, branch, reference, dates
            ' and customer match. For example, a sale with NETTO 1000 and payments of 300 and 200
            ' becomes one row with DEBET 1000 and KREDIT 500.
            sSQL &= "SELECT T2.CABANG,T2.BUKTI,T2.REF,T2.TGL,T2.JTGL,T2.RELASI,T2.NAMA,SUM(T2.AWAL) AS AWAL,SUM(T2.DEBET) AS DEBET,SUM(T2.KREDIT) AS KREDIT,SUM(T2.DISC) AS DISC,T2.SLM,T2.KLP FROM (" & vbCrLf
            ' T1 renames the columns to BUKTI, RELASI and SLM and looks up the customer's name and
            ' group for each row.
            sSQL &= "SELECT T1.CABANG,T1.NO_FAKTUR AS BUKTI,T1.REF,T1.TGL,T1.JTGL,T1.PELANGGAN AS RELASI,T1.VOUCHER,(SELECT NAMA FROM MPELANGGAN WHERE KODE=T1.PELANGGAN) AS NAMA,T1.AWAL,T1.DEBET,T1.KREDIT,T1.DISC,T1.SALESMAN AS SLM,(SELECT KLP FROM MPELANGGAN WHERE KODE=T1.PELANGGAN) AS KLP FROM (" & vbCrLf

            ' The first branch fixes the column names for the whole UNION. Later branches line up
            ' by position, so NO_NOTA and INV land in NO_FAKTUR. Opening balances enter as AWAL.
            sSQL &= "SELECT DISTINCT A.SALESMAN,A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,A.SALDO AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC FROM TPIUTANGDAGANGAWAL A " & sWhere & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            ' Payments enter as KREDIT and DISC. The inner join to TPENERIMAANA keeps only detail
            ' lines whose voucher header exists. DISTINCT collapses identical rows within a branch
            ' before T2 sums them.
            sSQL &= "SELECT DISTINCT A.SALESMAN,A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TPIUTANGDAGANGAWAL A INNER JOIN TPENERIMAANB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TPENERIMAANA D ON C.VOUCHER=D.VOUCHER " & sWhere & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT DISTINCT A.SALESMAN,A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC FROM TJUALA A " & sWhere & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT DISTINCT A.SALESMAN,A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TJUALA A INNER JOIN TPENERIMAANB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TPENERIMAANA D ON C.VOUCHER=D.VOUCHER " & sWhere & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            ' A sales return lowers the receivable as KREDIT. The next branch adds back credit
            ' notes issued against that return, as DEBET through DK.
            sSQL &= "SELECT DISTINCT A.SALESMAN,A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,0 AS DEBET,A.NETTO AS KREDIT,0 AS DISC FROM TRETURJUALA A " & sWhere & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT DISTINCT A.SALESMAN,A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,C.DK AS DEBET,0 AS KREDIT,0 AS DISC FROM TRETURJUALA A INNER JOIN TNOTAKREDITB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TNOTAKREDITA D ON C.VOUCHER=D.VOUCHER " & sWhere & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            ' A refund's amount is the sum of its TREFUNDJUALB lines per nota. It carries no
            ' salesman, and its due date is its own date.
            sSQL &= "SELECT DISTINCT '' AS SALESMAN,A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_NOTA,A.REF,'' AS VOUCHER,0 AS AWAL,0 AS DEBET, SUM(B.TOTAL) AS KREDIT,0 AS DISC FROM TREFUNDJUALA A INNER JOIN TREFUNDJUALB B ON A.NO_NOTA=B.NO_NOTA " & sWhereNotaRetur & vbCrLf
            sSQL &= "GROUP BY A.CABANG,A.TGL,A.NO_NOTA,A.REF,A.PELANGGAN" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            ' Credit notes matched to a refund nota through NO_FAKTUR raise the balance again as
            ' DEBET.
            sSQL &= "SELECT DISTINCT '' AS SALESMAN,A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_NOTA,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,C.DK AS DEBET,0 AS KREDIT,0 AS DISC FROM TREFUNDJUALA A INNER JOIN TNOTAKREDITB C ON A.NO_NOTA=C.NO_FAKTUR INNER JOIN TNOTAKREDITA D ON C.VOUCHER=D.VOUCHER " & sWhereNotaRetur & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            ' Exchange documents add NETTO as DEBET, and the following branch subtracts payments
            ' made against them.
            sSQL &= "SELECT DISTINCT A.SALESMAN,A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC FROM TGANTIRETURA A " & sWhere & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT DISTINCT A.SALESMAN,A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TGANTIRETURA A INNER JOIN TPENERIMAANB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TPENERIMAANA D ON C.VOUCHER=D.VOUCHER " & sWhere & vbCrLf
            'UNION UNTUK POS PIUTANG
            sSQL &= "UNION ALL" & vbCrLf
            ' Only POS sales with STATUS 'BAYAR' count, and only their unpaid part,
            ' TOTAL_HARGA-TOTAL_BAYAR, enters as DEBET. The appended AND needs cboKriteria at
            ' index 0 or 1, so that sWhereNotaRetur already begins with WHERE.
            sSQL &= "SELECT DISTINCT '' AS SALESMAN,'' AS CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.INV AS NO_FAKTUR,'' AS REF,'' AS VOUCHER,0 AS AWAL,(TOTAL_HARGA-TOTAL_BAYAR) AS DEBET,0 AS KREDIT,0 AS DISC FROM TPOSA A " & sWhereNotaRetur & " AND A.STATUS='BAYAR' " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT DISTINCT '' AS SALESMAN,'' AS CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.INV AS NO_FAKTUR,'' AS REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TPOSA A INNER JOIN TPENERIMAANB C ON A.INV=C.NO_FAKTUR INNER JOIN TPENERIMAANA D ON C.VOUCHER=D.VOUCHER " & sWhereNotaRetur & " AND A.STATUS='BAYAR' " & vbCrLf

            ' Service documents join the ledger only for these two sVersi values. Service
            ' deductions enter as KREDIT, with credit notes against them as DEBET. Service returns
            ' enter NETTO as DEBET, with payments against them as KREDIT.
            If sVersi = eVersi.TOKOSERVICE Or sVersi = eVersi.BS2 Then
                'UNION UNTUK SERVICES
                sSQL &= "UNION ALL" & vbCrLf
                sSQL &= "SELECT DISTINCT '' AS SALESMAN,A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,'' AS VOUCHER,0 AS AWAL,0 AS DEBET,A.NILAI_SR AS KREDIT,0 AS DISC FROM TPOTONGNOTASERVICE A " & sWhereNotaRetur & " " & vbCrLf
                sSQL &= "UNION ALL" & vbCrLf
                sSQL &= "SELECT DISTINCT '' AS SALESMAN,A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,C.DK AS DEBET,0 AS KREDIT,0 AS DISC FROM TPOTONGNOTASERVICE A INNER JOIN TNOTAKREDITB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TNOTAKREDITA D ON C.VOUCHER=D.VOUCHER " & sWhereNotaRetur & " " & vbCrLf
                sSQL &= "UNION ALL" & vbCrLf
                sSQL &= "SELECT DISTINCT '' AS SALESMAN,A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,(A.NETTO) AS DEBET,0 AS KREDIT,0 AS DISC FROM TPENGEMBALIANSERVICEA A " & sWhereNotaRetur & " " & vbCrLf
                sSQL &= "UNION ALL" & vbCrLf
                sSQL &= "SELECT DISTINCT '' AS SALESMAN,A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TPENGEMBALIANSERVICEA A INNER JOIN TPENERIMAANB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TPENERIMAANA D ON C.VOUCHER=D.VOUCHER " & sWhereNotaRetur & " " & vbCrLf
            End If
            sSQL &= ") T1 " & vbCrLf
            sSQL &= ") T2 " & vbCrLf

            sSQL &= "GROUP BY T2.SLM,T2.CABANG,T2.BUKTI,T2.REF,T2.TGL,T2.JTGL,T2.RELASI,T2.NAMA,T2.SLM,T2.KLP" & vbCrLf
            sSQL &= ") T4 " & vbCrLf

            ' When the upper customer bound is empty, 'ZZZ' serves as the ceiling. An empty lower
            ' bound '' starts the range from the lowest code.
            If txtSupp_s.Text = "" Then
                sSQL &= "WHERE T4.RELASI BETWEEN '" & EscapeSqlText(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL &= "WHERE T4.RELASI BETWEEN '" & EscapeSqlText(txtSupp_d.Text) & "' AND '" & EscapeSqlText(txtSupp_s.Text) & "'" & vbCrLf
            End If

            ' The salesman filter is an exact match on SLM, and it is skipped when the box is
            ' empty.
            If txtSalesman.Text <> "" Then sSQL &= "AND T4.SLM='" & EscapeSqlText(txtSalesman.Text) & "' " & vbCrLf

            If txtFaktur_s.Text = "" Then
                sSQL &= "AND T4.BUKTI BETWEEN '" & EscapeSqlText(txtFaktur_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL &= "AND T4.BUKTI BETWEEN '" & EscapeSqlText(txtFaktur_d.Text) & "' AND '" & EscapeSqlText(txtFaktur_s.Text) & "'" & vbCrLf
            End If
            ' The date filter is repeated on T4's grouped TGL or JTGL, following the same bPast
            ' and cboKriteria rules as sWhere.
            If bPast = False Then
                If cboKriteria.SelectedIndex = 0 Then sSQL &= " AND DATE(T4.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                If cboKriteria.SelectedIndex = 1 Then sSQL &= " AND DATE(T4.JTGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            Else
                If cboKriteria.SelectedIndex = 0 Then sSQL &= " AND DATE(T4.TGL)<'" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                If cboKriteria.SelectedIndex = 1 Then sSQL &= " AND DATE(T4.JTGL)<'" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            End If


            ' cboBatasan 1 keeps rows with an opening balance, 2 keeps open rows and 3 keeps
            ' settled ones. Any other index adds no filter. For example, AWAL 0 + DEBET 1000 -
            ' (KREDIT 700 + DISC 300) = 0, so only index 3 keeps that row.
            If bPast = False Then
                If cboBatasan.SelectedIndex = 1 Then
                    sSQL &= "AND T4.AWAL<>0" & vbCrLf
                ElseIf cboBatasan.SelectedIndex = 2 Then
                    sSQL &= "AND ((T4.AWAL+T4.DEBET)-(T4.KREDIT+T4.DISC))<>0" & vbCrLf
                ElseIf cboBatasan.SelectedIndex = 3 Then
                    sSQL &= "AND ((T4.AWAL+T4.DEBET)-(T4.KREDIT+T4.DISC))=0" & vbCrLf
                End If
            Else
                ' In past mode, cboBatasan is ignored and only rows with a nonzero balance remain.
                sSQL &= "AND ((T4.AWAL+T4.DEBET)-(T4.KREDIT+T4.DISC))<>0" & vbCrLf
            End If

            ' The reference range applies only when a lower bound is typed. An empty upper bound
            ' again becomes 'ZZZ'.
            If txtRef.Text <> "" Then sSQL &= "AND T4.REF BETWEEN '" & EscapeSqlText(txtRef.Text) & "' AND '" & If(txtRef_s.Text = "", "ZZZ", EscapeSqlText(txtRef_s.Text)) & "' " & vbCrLf
            If bAdaToko = True And txtToko.Text <> "" Then sSQL &= "AND T4.CABANG='" & EscapeSqlText(txtToko.Text) & "'" & vbCrLf

            ' Ordering by BUKTI matters: the running balance below restarts whenever BUKTI
            ' changes, and rows of one document must arrive together for that to work.
            sSQL &= "ORDER BY T4.BUKTI,T4.TGL" & vbCrLf

            Dim MyData As New DataSet : MyData = GetDataSet("LPIUTANGDAGANG", sSQL)
            Dim sBukti As String = ""

            ' mySaldo carries the balance across consecutive rows of one BUKTI. sBukti starts
            ' empty, so the first row opens a new document unless its BUKTI is empty too.
            Dim mySaldo As Double = 0
            frmProgress.PB.Text = 0
            frmProgress.PB.Properties.Step = 1
            frmProgress.PB.Properties.PercentView = True
            frmProgress.PB.Properties.Minimum = 0
            frmProgress.Show()
            ' On an empty result, no rows are inserted and the progress maximum is left unset.
            If MyData.Tables("LPIUTANGDAGANG").Rows.Count > 0 Then
                frmProgress.PB.Properties.Maximum = MyData.Tables("LPIUTANGDAGANG").Rows.Count
                For i As Integer = 0 To MyData.Tables("LPIUTANGDAGANG").Rows.Count - 1
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    ' The INSERT has no column list. Values go by position: BUKTI, REF, TGL, JTGL,
                    ' RELASI, NAMA, AWAL, DEBET, KREDIT, running balance, SORT1, two empty texts,
                    ' DISC. That order must match the table's columns. Amounts use invariant
                    ' culture, so the decimal separator is always a point.
                    sSQL = "INSERT INTO LPIUTANGDAGANG VALUES ("
                    sSQL &= "'" & EscapeSqlText(MyData.Tables("LPIUTANGDAGANG").Rows(i)("BUKTI").ToString) & "',"
                    sSQL &= "'" & EscapeSqlText(MyData.Tables("LPIUTANGDAGANG").Rows(i)("REF").ToString) & "',"
                    ' TGL and JTGL pass through text and CDate, then are rewritten as yyyy/MM/dd.
                    sSQL &= "'" & Format(CDate(MyData.Tables("LPIUTANGDAGANG").Rows(i)("TGL").ToString), "yyyy/MM/dd") & "',"
                    sSQL &= "'" & Format(CDate(MyData.Tables("LPIUTANGDAGANG").Rows(i)("JTGL").ToString), "yyyy/MM/dd") & "',"
                    sSQL &= "'" & EscapeSqlText(MyData.Tables("LPIUTANGDAGANG").Rows(i)("RELASI").ToString) & "',"
                    sSQL &= "'" & EscapeSqlText(MyData.Tables("LPIUTANGDAGANG").Rows(i)("NAMA").ToString) & "',"
                    ' A new document starts its balance from the row's own numbers. For example,
                    ' AWAL 0 + DEBET 1000 - KREDIT 200 - DISC 0 gives 800.
                    If sBukti <> MyData.Tables("LPIUTANGDAGANG").Rows(i)("BUKTI").ToString Then
                        mySaldo = 0
                        mySaldo = CDbl(MyData.Tables("LPIUTANGDAGANG").Rows(i)("AWAL")) + CDbl(MyData.Tables("LPIUTANGDAGANG").Rows(i)("DEBET")) - CDbl(MyData.Tables("LPIUTANGDAGANG").Rows(i)("KREDIT")) - CDbl(MyData.Tables("LPIUTANGDAGANG").Rows(i)("DISC"))
                        sSQL &= CDbl(MyData.Tables("LPIUTANGDAGANG").Rows(i)("AWAL")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                        sSQL &= CDbl(MyData.Tables("LPIUTANGDAGANG").Rows(i)("DEBET")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                        sSQL &= CDbl(MyData.Tables("LPIUTANGDAGANG").Rows(i)("KREDIT")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                        sSQL &= mySaldo.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" & EscapeSqlText(MyData.Tables("LPIUTANGDAGANG").Rows(i)("SORT1").ToString) & "','','',"
                        sSQL &= CDbl(MyData.Tables("LPIUTANGDAGANG").Rows(i)("DISC")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ""
                        sSQL &= ")"
                    Else
                        ' A further row of the same BUKTI writes AWAL and DEBET as 0 and never
                        ' adds them. Only KREDIT and DISC lower the carried balance, so 800 - 300
                        ' - 50 gives 450.
                        mySaldo = mySaldo - CDbl(MyData.Tables("LPIUTANGDAGANG").Rows(i)("KREDIT")) - CDbl(MyData.Tables("LPIUTANGDAGANG").Rows(i)("DISC"))
                        sSQL &= "0,0,"
                        sSQL &= CDbl(MyData.Tables("LPIUTANGDAGANG").Rows(i)("KREDIT")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                        sSQL &= mySaldo.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" & EscapeSqlText(MyData.Tables("LPIUTANGDAGANG").Rows(i)("SORT1").ToString) & "','','',"
                        sSQL &= CDbl(MyData.Tables("LPIUTANGDAGANG").Rows(i)("DISC")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ""
                        sSQL &= ")"
                    End If

                    ' Each row runs as its own statement, so a failure partway leaves earlier rows
                    ' in the table.
                    ExecuteSQL(sSQL)
                    sBukti = MyData.Tables("LPIUTANGDAGANG").Rows(i)("BUKTI").ToString
                Next
            End If
            'BUANG DATA YANG SUDAH DIBAYAR SEBELUM TANGGAL REPORT 
            If chkBeforePeriode.Checked Then
                ' This runs on the whole of LPIUTANGDAGANG. For any document dated before dtTgl_d
                ' whose payments or credit notes plus discounts, of any date, reach its SALDO or NETTO, rows of
                ' both periods are dropped.
                sSQL = "DELETE FROM LPIUTANGDAGANG WHERE BUKTI IN (" & vbCrLf
                sSQL &= "SELECT TT1.NO_FAKTUR FROM(" & vbCrLf
                ' The LEFT JOIN keeps opening balances that have no payments, with BAYAR and DISC
                ' both 0. A SALDO of 0 then meets 0 >= 0 and is deleted. With SALDO 1000, BAYAR
                ' 950 and DISC 50, the sum 1000 reaches 1000 and the document is deleted.
                sSQL &= "SELECT Z.NO_FAKTUR,Z.SALDO,IFNULL(SUM(Y.BAYAR),0) AS BAYAR,IFNULL(SUM(Y.DISC),0) AS DISC FROM TPIUTANGDAGANGAWAL Z LEFT JOIN TPENERIMAANB Y ON Z.NO_FAKTUR=Y.NO_FAKTUR " & vbCrLf
                sSQL &= "WHERE DATE(Z.TGL)<'" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "'" & vbCrLf
                sSQL &= "GROUP BY Z.NO_FAKTUR,Z.SALDO" & vbCrLf
                sSQL &= ") TT1 " & vbCrLf
                sSQL &= "WHERE TT1.BAYAR + TT1.DISC >= TT1.SALDO " & vbCrLf

                sSQL &= "UNION ALL" & vbCrLf
                sSQL &= "SELECT TT1.NO_FAKTUR FROM(" & vbCrLf
                ' Sales dated before the period are compared on NETTO against all their payments
                ' and discounts.
                sSQL &= "SELECT Z.NO_FAKTUR,Z.NETTO,IFNULL(SUM(Y.BAYAR),0) AS BAYAR,IFNULL(SUM(Y.DISC),0) AS DISC FROM TJUALA Z LEFT JOIN TPENERIMAANB Y ON Z.NO_FAKTUR=Y.NO_FAKTUR " & vbCrLf
                sSQL &= "WHERE DATE(Z.TGL)<'" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "'" & vbCrLf
                sSQL &= "GROUP BY Z.NO_FAKTUR,Z.NETTO" & vbCrLf
                sSQL &= ") TT1 " & vbCrLf
                sSQL &= "WHERE TT1.BAYAR + TT1.DISC >= TT1.NETTO " & vbCrLf

                sSQL &= "UNION ALL" & vbCrLf
                sSQL &= "SELECT TT1.NO_FAKTUR FROM(" & vbCrLf
                ' A return counts as settled when its credit notes' DK reaches its NETTO. DISC is
                ' fixed at 0 for this branch.
                sSQL &= "SELECT Z.NO_FAKTUR,Z.NETTO,IFNULL(SUM(Y.DK),0) AS BAYAR,0 AS DISC FROM TRETURJUALA Z LEFT JOIN TNOTAKREDITB Y ON Z.NO_FAKTUR=Y.NO_FAKTUR " & vbCrLf
                sSQL &= "WHERE DATE(Z.TGL)<'" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "'" & vbCrLf
                sSQL &= "GROUP BY Z.NO_FAKTUR,Z.NETTO" & vbCrLf
                sSQL &= ") TT1 " & vbCrLf
                sSQL &= "WHERE TT1.BAYAR + TT1.DISC >= TT1.NETTO " & vbCrLf

                sSQL &= "UNION ALL" & vbCrLf
                sSQL &= "SELECT TT1.NO_NOTA FROM(" & vbCrLf
                ' A refund's amount is the sum of its detail lines. Its payments come from
                ' correlated subqueries, so they are not repeated once per detail line as a join
                ' would repeat them.
                sSQL &= "SELECT Z.NO_NOTA,IFNULL(SUM(Z.TOTAL),0) AS SALDO,IFNULL((SELECT SUM(Y.BAYAR) FROM TPENERIMAANB Y WHERE Y.NO_FAKTUR=Z.NO_NOTA),0) AS BAYAR,IFNULL((SELECT SUM(Y.DISC) FROM TPENERIMAANB Y WHERE Y.NO_FAKTUR=Z.NO_NOTA),0) AS DISC FROM TREFUNDJUALA X INNER JOIN TREFUNDJUALB Z ON X.NO_NOTA=Z.NO_NOTA " & vbCrLf
                sSQL &= "WHERE DATE(X.TGL)<'" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "'" & vbCrLf
                sSQL &= "GROUP BY Z.NO_NOTA" & vbCrLf
                sSQL &= ") TT1 " & vbCrLf
                ' The branches are joined with UNION ALL, so a number may appear more than once;
                ' IN still deletes the same rows.
                sSQL &= "WHERE TT1.BAYAR + TT1.DISC >= TT1.SALDO " & vbCrLf
                sSQL &= ")" & vbCrLf
                ExecuteSQL(sSQL)
            End If

            ' The progress form closes after both the inserts and the optional delete have
            ' finished.
            frmProgress.Close()
        Catch ex As Exception
            ' On any error, the progress form closes and the message is shown. Rows inserted
            ' before the error stay in LPIUTANGDAGANG.
            frmProgress.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
