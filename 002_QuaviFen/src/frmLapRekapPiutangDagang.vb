' Builds a per-document receivables report into the LPIUTANGDAGANG table from the form's filter
' controls. createTempTable_old assembles one nested SELECT that unions opening balances, sales,
' returns, refunds, replacement documents and POS sales, plus service documents when sVersi is 4
' or 5, each with the receipts or credit notes matched to it, then sums the rows per document.
' Every result row is written back with a running balance carried across consecutive rows of the
' same BUKTI, so the query's ORDER BY on BUKTI must stay. When chkBeforePeriode is checked, fully
' paid documents dated before the start date are then deleted from the same table. The query text
' and each INSERT share the sSQL variable in turn.
Imports System.Data.SqlClient
Imports DevExpress.XtraReports.UI
Imports BELREVEX

Partial Public Class frmLapRekapPiutangDagang
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' With bPast False the rows come from the dtTgl_d to dtTgl_s window; with bPast True they come
    ''' from before dtTgl_d, and only documents with a nonzero outstanding amount are kept. The
    ''' method inserts without deleting anything first, so rows already in LPIUTANGDAGANG stay
    ''' alongside the new ones.
    ''' </summary>
    Private Sub createTempTable_old(ByVal bPast As Boolean)
        Try
            Dim sSort1, sSort2, sSort3 As String
            sSort1 = "''"
            ' Each sort group takes the first checked box in its If/Else chain, so if several are
            ' checked the earlier one wins. With none checked the column is the literal empty
            ' string ''. Group and salesman names are looked up through the customer in T4.RELASI,
            ' and dates become dd/mm/yyyy text.
            If CheckEdit0.Checked = True Then sSort1 = "T4.NAMA" Else If CheckEdit1.Checked = True Then sSort1 = "(SELECT MKLPPELANGGAN.NAMA FROM MKLPPELANGGAN INNER JOIN MPELANGGAN ON MKLPPELANGGAN.KODE=MPELANGGAN.KLP WHERE MPELANGGAN.KODE=T4.RELASI)" Else If CheckEdit2.Checked = True Then sSort1 = "(SELECT MSALESMAN.NAMA FROM MPELANGGAN INNER JOIN MSALESMAN ON MPELANGGAN.SALESMAN=MSALESMAN.KODE WHERE MPELANGGAN.KODE=T4.RELASI)" Else If CheckEdit3.Checked = True Then sSort1 = "CONCAT(T4.BUKTI, '             ', T4.REF)" Else If CheckEdit4.Checked = True Then sSort1 = "T4.REF" Else If CheckEdit5.Checked = True Then sSort1 = "date_format(T4.TGL,'%d/%m/%Y')" Else If CheckEdit6.Checked = True Then sSort1 = "date_format(T4.JTGL,'%d/%m/%Y')"
            sSort2 = "''"
            ' Same choices as SORT1, driven by CheckEdit7 to CheckEdit13.
            If CheckEdit7.Checked = True Then sSort2 = "T4.NAMA" Else If CheckEdit8.Checked = True Then sSort2 = "(SELECT MKLPPELANGGAN.NAMA FROM MKLPPELANGGAN INNER JOIN MPELANGGAN ON MKLPPELANGGAN.KODE=MPELANGGAN.KLP WHERE MPELANGGAN.KODE=T4.RELASI)" Else If CheckEdit9.Checked = True Then sSort2 = "(SELECT MSALESMAN.NAMA FROM MPELANGGAN INNER JOIN MSALESMAN ON MPELANGGAN.SALESMAN=MSALESMAN.KODE WHERE MPELANGGAN.KODE=T4.RELASI)" Else If CheckEdit10.Checked = True Then sSort2 = "CONCAT(T4.BUKTI, '             ', T4.REF)" Else If CheckEdit11.Checked = True Then sSort2 = "T4.REF" Else If CheckEdit12.Checked = True Then sSort2 = "date_format(T4.TGL,'%d/%m/%Y')" Else If CheckEdit13.Checked = True Then sSort2 = "date_format(T4.JTGL,'%d/%m/%Y')"
            sSort3 = "''"
            ' Same choices again, driven by CheckEdit14 to CheckEdit20.
            If CheckEdit14.Checked = True Then sSort3 = "T4.NAMA" Else If CheckEdit15.Checked = True Then sSort3 = "(SELECT MKLPPELANGGAN.NAMA FROM MKLPPELANGGAN INNER JOIN MPELANGGAN ON MKLPPELANGGAN.KODE=MPELANGGAN.KLP WHERE MPELANGGAN.KODE=T4.RELASI)" Else If CheckEdit16.Checked = True Then sSort3 = "(SELECT MSALESMAN.NAMA FROM MPELANGGAN INNER JOIN MSALESMAN ON MPELANGGAN.SALESMAN=MSALESMAN.KODE WHERE MPELANGGAN.KODE=T4.RELASI)" Else If CheckEdit17.Checked = True Then sSort3 = "CONCAT(T4.BUKTI, '             ', T4.REF)" Else If CheckEdit18.Checked = True Then sSort3 = "T4.REF" Else If CheckEdit19.Checked = True Then sSort3 = "date_format(T4.TGL,'%d/%m/%Y')" Else If CheckEdit20.Checked = True Then sSort3 = "date_format(T4.JTGL,'%d/%m/%Y')"

            ' Filter for source tables that carry their own due date: cboKriteria 0 filters on
            ' document date TGL, 1 on due date JTGL. Any other index leaves the string empty, so
            ' those union parts get no date filter at all.
            Dim sTGLAWAL_Awal As String = ""
            If bPast = False Then
                If cboKriteria.SelectedIndex = 0 Then sTGLAWAL_Awal = " WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                If cboKriteria.SelectedIndex = 1 Then sTGLAWAL_Awal = " WHERE DATE(A.JTGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            Else
                If cboKriteria.SelectedIndex = 0 Then sTGLAWAL_Awal = " WHERE DATE(A.TGL)<'" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                If cboKriteria.SelectedIndex = 1 Then sTGLAWAL_Awal = " WHERE DATE(A.JTGL)<'" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            End If

            ' Filter for refund, POS and service rows, whose JTGL is copied from TGL. Both
            ' cboKriteria choices filter on TGL, so choosing due date still filters these rows by
            ' document date.
            Dim sTGLAWAL As String = ""
            If bPast = False Then
                If cboKriteria.SelectedIndex = 0 Then sTGLAWAL = " WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                If cboKriteria.SelectedIndex = 1 Then sTGLAWAL = " WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            Else
                If cboKriteria.SelectedIndex = 0 Then sTGLAWAL = " WHERE DATE(A.TGL)<'" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                If cboKriteria.SelectedIndex = 1 Then sTGLAWAL = " WHERE DATE(A.TGL)<'" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            End If


            ' T4 adds the three sort columns over T2. T2 sums per document. T1 adds customer name,
            ' salesman and customer group through per-row subqueries on MPELANGGAN.
            sSQL = "SELECT " & sSort1 & " AS SORT1," & sSort2 & " AS SORT2," & sSort3 & " AS SORT3,T4.CABANG,T4.BUKTI,T4.REF,T4.TGL,T4.JTGL,T4.RELASI,T4.NAMA,T4.AWAL,T4.DEBET,T4.KREDIT,T4.DISC,T4.KLP FROM( " & vbCrLf
            sSQL += "SELECT T2.CABANG,T2.BUKTI,T2.REF,T2.TGL,T2.JTGL,T2.RELASI,T2.NAMA,SUM(T2.AWAL) AS AWAL,SUM(T2.DEBET) AS DEBET,SUM(T2.KREDIT) AS KREDIT,SUM(T2.DISC) AS DISC,T2.SLM,T2.KLP FROM (" & vbCrLf
            sSQL += "SELECT T1.CABANG,T1.NO_FAKTUR AS BUKTI,T1.REF,T1.TGL,T1.JTGL,T1.PELANGGAN AS RELASI,T1.VOUCHER,(SELECT NAMA FROM MPELANGGAN WHERE KODE=T1.PELANGGAN) AS NAMA,T1.AWAL,T1.DEBET,T1.KREDIT,T1.DISC,(SELECT SALESMAN FROM MPELANGGAN WHERE KODE=T1.PELANGGAN) AS SLM,(SELECT KLP FROM MPELANGGAN WHERE KODE=T1.PELANGGAN) AS KLP FROM (" & vbCrLf


            ' Each document type contributes a row for its own amount, plus rows for the receipts
            ' or credit notes joined to it by document number. AWAL holds the opening balance,
            ' DEBET raises what is owed, and KREDIT and DISC lower it. Receipt rows are filtered
            ' on the document's own date A.TGL, with no condition on TPENERIMAANA, so a payment is
            ' counted whenever its document falls inside the filter.
            sSQL += "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,A.SALDO AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC FROM TPIUTANGDAGANGAWAL A " & sTGLAWAL_Awal & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TPIUTANGDAGANGAWAL A INNER JOIN TPENERIMAANB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TPENERIMAANA D ON C.VOUCHER=D.VOUCHER " & sTGLAWAL_Awal & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC FROM TJUALA A " & sTGLAWAL_Awal & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TJUALA A INNER JOIN TPENERIMAANB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TPENERIMAANA D ON C.VOUCHER=D.VOUCHER " & sTGLAWAL_Awal & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Returns lower the balance through their NETTO as KREDIT, while credit-note amounts
            ' DK against them are added back as DEBET.
            sSQL += "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,0 AS DEBET,A.NETTO AS KREDIT,0 AS DISC FROM TRETURJUALA A " & sTGLAWAL_Awal & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,C.DK AS DEBET,0 AS KREDIT,0 AS DISC FROM TRETURJUALA A INNER JOIN TNOTAKREDITB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TNOTAKREDITA D ON C.VOUCHER=D.VOUCHER " & sTGLAWAL_Awal & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Refund amounts are summed over the TREFUNDJUALB detail lines, hence the GROUP BY
            ' that closes this part. The refund number NO_NOTA fills the document column.
            sSQL += "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_NOTA,A.REF,'' AS VOUCHER,0 AS AWAL,0 AS DEBET, SUM(B.TOTAL) AS KREDIT,0 AS DISC FROM TREFUNDJUALA A INNER JOIN TREFUNDJUALB B ON A.NO_NOTA=B.NO_NOTA " & sTGLAWAL & vbCrLf
            sSQL += "GROUP BY A.CABANG,A.TGL,A.NO_NOTA,A.REF,A.PELANGGAN" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_NOTA,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,C.DK AS DEBET,0 AS KREDIT,0 AS DISC FROM TREFUNDJUALA A INNER JOIN TNOTAKREDITB C ON A.NO_NOTA=C.NO_FAKTUR INNER JOIN TNOTAKREDITA D ON C.VOUCHER=D.VOUCHER " & sTGLAWAL & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC FROM TGANTIRETURA A " & sTGLAWAL_Awal & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TGANTIRETURA A INNER JOIN TPENERIMAANB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TPENERIMAANA D ON C.VOUCHER=D.VOUCHER " & sTGLAWAL_Awal & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' For POS sales only the unpaid part, TOTAL_HARGA minus TOTAL_BAYAR, counts as DEBET.
            ' INV serves as the document number and the branch is empty, so these rows never match
            ' the branch filter below once a branch is entered.
            sSQL += "SELECT DISTINCT '' AS CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.INV AS NO_FAKTUR,'' AS REF,'' AS VOUCHER,0 AS AWAL,(TOTAL_HARGA-TOTAL_BAYAR) AS DEBET,0 AS KREDIT,0 AS DISC FROM TPOSA A " & sTGLAWAL & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT DISTINCT '' AS CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.INV AS NO_FAKTUR,'' AS REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TPOSA A INNER JOIN TPENERIMAANB C ON A.INV=C.NO_FAKTUR INNER JOIN TPENERIMAANA D ON C.VOUCHER=D.VOUCHER " & sTGLAWAL & vbCrLf
            ' Service documents join the union only when sVersi is 4 or 5. For any other value the
            ' union ends with the POS receipts.
            Select Case sVersi
                Case 4, 5
                    sSQL += "UNION ALL" & vbCrLf
                    sSQL += "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,'' AS VOUCHER,0 AS AWAL,0 AS DEBET,A.NILAI_SR AS KREDIT,0 AS DISC FROM TPOTONGNOTASERVICE A " & sTGLAWAL & vbCrLf
                    sSQL += "UNION ALL" & vbCrLf
                    sSQL += "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,C.DK AS DEBET,0 AS KREDIT,0 AS DISC FROM TPOTONGNOTASERVICE A INNER JOIN TNOTAKREDITB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TNOTAKREDITA D ON C.VOUCHER=D.VOUCHER " & sTGLAWAL & vbCrLf
                    sSQL += "UNION ALL" & vbCrLf
                    sSQL += "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,(A.NETTO) AS DEBET,0 AS KREDIT,0 AS DISC FROM TPENGEMBALIANSERVICEA A " & sTGLAWAL & " " & vbCrLf
                    sSQL += "UNION ALL" & vbCrLf
                    sSQL += "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TPENGEMBALIANSERVICEA A INNER JOIN TPENERIMAANB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TPENERIMAANA D ON C.VOUCHER=D.VOUCHER " & sTGLAWAL & " " & vbCrLf
            End Select
            sSQL += ") T1 " & vbCrLf
            sSQL += ") T2 " & vbCrLf
            ' Grouping by document also groups by its REF, dates, customer and branch. One BUKTI
            ' therefore yields several rows when those values differ between its parts, and the
            ' insert loop relies on those rows arriving next to each other.
            sSQL += "GROUP BY T2.CABANG,T2.BUKTI,T2.REF,T2.TGL,T2.JTGL,T2.RELASI,T2.NAMA,T2.SLM,T2.KLP" & vbCrLf
            sSQL += ") T4 " & vbCrLf
            ' An empty upper bound is replaced by 'ZZZ'. For example, C01 with the upper box empty
            ' gives BETWEEN 'C01' AND 'ZZZ', so codes that sort after 'ZZZ' are left out.
            ' Backslashes are doubled before quotes are doubled, so the typed text stays inside
            ' its string literal.
            If txtSupp_s.Text = "" Then
                sSQL += "WHERE T4.RELASI BETWEEN '" & txtSupp_d.Text.Replace("\", "\\").Replace("'", "''") & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL += "WHERE T4.RELASI BETWEEN '" & txtSupp_d.Text.Replace("\", "\\").Replace("'", "''") & "' AND '" & txtSupp_s.Text.Replace("\", "\\").Replace("'", "''") & "'" & vbCrLf
            End If
            If txtFaktur_s.Text = "" Then
                sSQL += "AND T4.BUKTI BETWEEN '" & txtFaktur_d.Text.Replace("\", "\\").Replace("'", "''") & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL += "AND T4.BUKTI BETWEEN '" & txtFaktur_d.Text.Replace("\", "\\").Replace("'", "''") & "' AND '" & txtFaktur_s.Text.Replace("\", "\\").Replace("'", "''") & "'" & vbCrLf
            End If
            ' The date filter is applied again on T4, and here the due-date choice holds for every
            ' document type.
            If bPast = False Then
                If cboKriteria.SelectedIndex = 0 Then sSQL += " AND DATE(T4.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                If cboKriteria.SelectedIndex = 1 Then sSQL += " AND DATE(T4.JTGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            Else
                If cboKriteria.SelectedIndex = 0 Then sSQL += " AND DATE(T4.TGL)<'" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                If cboKriteria.SelectedIndex = 1 Then sSQL += " AND DATE(T4.JTGL)<'" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            End If
            ' cboBatasan 1 keeps documents with an opening balance. 2 keeps those still owing,
            ' where AWAL plus DEBET minus KREDIT plus DISC is not zero. 3 keeps those that net to
            ' zero, and index 0 adds no filter. Past-period runs ignore this choice and always
            ' keep only the outstanding documents.
            If bPast = False Then
                If cboBatasan.SelectedIndex = 1 Then
                    sSQL += "AND T4.AWAL<>0" & vbCrLf
                ElseIf cboBatasan.SelectedIndex = 2 Then
                    sSQL += "AND ((T4.AWAL+T4.DEBET)-(T4.KREDIT+T4.DISC))<>0" & vbCrLf
                ElseIf cboBatasan.SelectedIndex = 3 Then
                    sSQL += "AND ((T4.AWAL+T4.DEBET)-(T4.KREDIT+T4.DISC))=0" & vbCrLf
                End If
            Else
                sSQL += "AND ((T4.AWAL+T4.DEBET)-(T4.KREDIT+T4.DISC))<>0" & vbCrLf
            End If
            ' The reference filter is added only when the first box has text, and an empty upper
            ' box again becomes 'ZZZ'.
            If txtRef.Text <> "" Then
                sSQL += "AND T4.REF BETWEEN '" & txtRef.Text.Replace("\", "\\").Replace("'", "''") & "' AND '" & If(txtRef_s.Text = "", "ZZZ", txtRef_s.Text.Replace("\", "\\").Replace("'", "''")) & "' " & vbCrLf
            End If
            ' The branch filter applies only when bAdaToko is True and a branch is typed.
            If bAdaToko = True And txtToko.Text <> "" Then
                sSQL += "AND T4.CABANG='" & txtToko.Text.Replace("\", "\\").Replace("'", "''") & "'" & vbCrLf
            End If
            ' Sorting by BUKTI groups all rows of a document together. The running-balance logic
            ' below depends on this order.
            sSQL += "ORDER BY T4.BUKTI,T4.TGL" & vbCrLf
            Dim data As DataSet = New DataSet
            ' The rows are read from the DataSet table named LPIUTANGDAGANG, which is the name
            ' passed to GetDataSet here.
            data = GetDataSet("LPIUTANGDAGANG", sSQL)
            ' sNOTA holds the previous row's BUKTI, and dAwal holds the balance carried for that
            ' document.
            Dim sNOTA As String = ""
            Dim dAwal As Double = 0
            ' The progress bar's maximum is the row count, with one step per row. When there are
            ' no rows it is shown and closed without stepping.
            frmProgress.PB.Text = 0
            frmProgress.PB.Properties.Step = 1
            frmProgress.PB.Properties.PercentView = True
            frmProgress.PB.Properties.Minimum = 0
            frmProgress.Show()
            If data.Tables("LPIUTANGDAGANG").Rows.Count > 0 Then
                frmProgress.PB.Properties.Maximum = (data.Tables("LPIUTANGDAGANG").Rows.Count)
                For i As Integer = 0 To data.Tables("LPIUTANGDAGANG").Rows.Count - 1
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    ' Values are positional: BUKTI, REF, TGL, JTGL, RELASI, NAMA, AWAL, DEBET,
                    ' KREDIT, running balance, SORT1, SORT2, SORT3, DISC. They must match the
                    ' column order of LPIUTANGDAGANG. Dates are parsed back with CDate and written
                    ' as yyyy/MM/dd.
                    sSQL = "INSERT INTO LPIUTANGDAGANG VALUES ("
                    sSQL += "'" & data.Tables("LPIUTANGDAGANG").Rows(i).Item("BUKTI").ToString.Replace("\", "\\").Replace("'", "''") & "',"
                    sSQL += "'" & data.Tables("LPIUTANGDAGANG").Rows(i).Item("REF").ToString.Replace("\", "\\").Replace("'", "''") & "',"
                    sSQL += "'" & Format(CDate(data.Tables("LPIUTANGDAGANG").Rows(i).Item("TGL").ToString), "yyyy/MM/dd") & "',"
                    sSQL += "'" & Format(CDate(data.Tables("LPIUTANGDAGANG").Rows(i).Item("JTGL").ToString), "yyyy/MM/dd") & "',"
                    sSQL += "'" & data.Tables("LPIUTANGDAGANG").Rows(i).Item("RELASI").ToString.Replace("\", "\\").Replace("'", "''") & "',"
                    sSQL += "'" & data.Tables("LPIUTANGDAGANG").Rows(i).Item("NAMA").ToString.Replace("\", "\\").Replace("'", "''") & "',"
                    ' On the first row of a document the balance starts at AWAL+DEBET-KREDIT-DISC.
                    ' Later rows of the same BUKTI write zero AWAL and DEBET and only subtract
                    ' their own KREDIT and DISC, so DEBET on those rows is not counted. Example: a
                    ' first row with AWAL 0, DEBET 1000, KREDIT 300 and DISC 50 gives 650. A next
                    ' row with KREDIT 200 and DISC 0 is written as 0,0,200,450.
                    If sNOTA <> data.Tables("LPIUTANGDAGANG").Rows(i).Item("BUKTI").ToString Then
                        dAwal = 0
                        dAwal = CDbl(data.Tables("LPIUTANGDAGANG").Rows(i).Item("AWAL")) + CDbl(data.Tables("LPIUTANGDAGANG").Rows(i).Item("DEBET")) - CDbl(data.Tables("LPIUTANGDAGANG").Rows(i).Item("KREDIT")) - CDbl(data.Tables("LPIUTANGDAGANG").Rows(i).Item("DISC"))
                        sSQL += CStr(CDbl(data.Tables("LPIUTANGDAGANG").Rows(i).Item("AWAL"))) & ","
                        sSQL += CStr(CDbl(data.Tables("LPIUTANGDAGANG").Rows(i).Item("DEBET"))) & ","
                        sSQL += CStr(CDbl(data.Tables("LPIUTANGDAGANG").Rows(i).Item("KREDIT"))) & ","
                        sSQL += CStr(dAwal) & ","
                    Else
                        dAwal = dAwal - CDbl(data.Tables("LPIUTANGDAGANG").Rows(i).Item("KREDIT")) - CDbl(data.Tables("LPIUTANGDAGANG").Rows(i).Item("DISC"))
                        sSQL += "0,0,"
                        sSQL += CStr(CDbl(data.Tables("LPIUTANGDAGANG").Rows(i).Item("KREDIT"))) & ","
                        sSQL += CStr(dAwal) & ","
                    End If
                    ' Sort values are stored as escaped text, whatever expression produced them.
                    sSQL += "'" & data.Tables("LPIUTANGDAGANG").Rows(i).Item("SORT1").ToString.Replace("\", "\\").Replace("'", "''") & "',"
                    sSQL += "'" & data.Tables("LPIUTANGDAGANG").Rows(i).Item("SORT2").ToString.Replace("\", "\\").Replace("'", "''") & "',"
                    sSQL += "'" & data.Tables("LPIUTANGDAGANG").Rows(i).Item("SORT3").ToString.Replace("\", "\\").Replace("'", "''") & "',"
                    sSQL += CStr(CDbl(data.Tables("LPIUTANGDAGANG").Rows(i).Item("DISC"))) & ""
                    sSQL += ")"
                    ' Each row is executed as its own INSERT, so rows written before an error
                    ' remain in the table when the Catch block runs.
                    ExecuteSQL(sSQL)
                    ' Saving BUKTI after the insert lets the next iteration tell a continuing
                    ' document from a new one.
                    sNOTA = data.Tables("LPIUTANGDAGANG").Rows(i).Item("BUKTI").ToString
                Next
            End If

            ' This clean-up runs after the inserts. It removes every row in LPIUTANGDAGANG whose
            ' BUKTI belongs to a document dated before dtTgl_d that receipts plus discounts fully
            ' cover. Receipts are summed over all of TPENERIMAANB with no date condition.
            If chkBeforePeriode.Checked = True Then
                'periode sebelumnya
                sSQL = "DELETE FROM LPIUTANGDAGANG WHERE BUKTI IN (" & vbCrLf
                sSQL += "SELECT TT1.NO_FAKTUR FROM(" & vbCrLf
                'DARI NOTA AWAL
                sSQL += "SELECT Z.NO_FAKTUR,Z.SALDO,IFNULL(SUM(Y.BAYAR),0) AS BAYAR,IFNULL(SUM(Y.DISC),0) AS DISC FROM TPIUTANGDAGANGAWAL Z LEFT JOIN TPENERIMAANB Y ON Z.NO_FAKTUR=Y.NO_FAKTUR " & vbCrLf
                sSQL += "WHERE DATE(Z.TGL)<'" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "'" & vbCrLf
                sSQL += "GROUP BY Z.NO_FAKTUR,Z.SALDO" & vbCrLf
                sSQL += ") TT1 " & vbCrLf
                ' A document counts as settled when BAYAR plus DISC reaches or exceeds its amount.
                ' For example, SALDO 1000 with BAYAR 950 and DISC 50 gives 1000 >= 1000, so the
                ' document is removed.
                sSQL += "WHERE TT1.BAYAR + TT1.DISC >= TT1.SALDO " & vbCrLf
                'DARI PENJUALAN A
                sSQL += "UNION ALL" & vbCrLf
                sSQL += "SELECT TT1.NO_FAKTUR FROM(" & vbCrLf
                ' For sales and returns the amount compared is NETTO. The LEFT JOIN keeps
                ' documents without receipts, and IFNULL turns their sums into 0, so such a
                ' document is removed only when its amount is 0 or less.
                sSQL += "SELECT Z.NO_FAKTUR,Z.NETTO,IFNULL(SUM(Y.BAYAR),0) AS BAYAR,IFNULL(SUM(Y.DISC),0) AS DISC FROM TJUALA Z LEFT JOIN TPENERIMAANB Y ON Z.NO_FAKTUR=Y.NO_FAKTUR " & vbCrLf
                sSQL += "WHERE DATE(Z.TGL)<'" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "'" & vbCrLf
                sSQL += "GROUP BY Z.NO_FAKTUR,Z.NETTO" & vbCrLf
                sSQL += ") TT1 " & vbCrLf
                sSQL += "WHERE TT1.BAYAR + TT1.DISC >= TT1.NETTO " & vbCrLf
                'DARI NOTA RETUR
                sSQL += "UNION ALL" & vbCrLf
                sSQL += "SELECT TT1.NO_FAKTUR FROM(" & vbCrLf
                sSQL += "SELECT Z.NO_FAKTUR,Z.NETTO,IFNULL(SUM(Y.BAYAR),0) AS BAYAR,IFNULL(SUM(Y.DISC),0) AS DISC FROM TRETURJUALA Z LEFT JOIN TPENERIMAANB Y ON Z.NO_FAKTUR=Y.NO_FAKTUR " & vbCrLf
                sSQL += "WHERE DATE(Z.TGL)<'" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "'" & vbCrLf
                sSQL += "GROUP BY Z.NO_FAKTUR,Z.NETTO" & vbCrLf
                sSQL += ") TT1 " & vbCrLf
                sSQL += "WHERE TT1.BAYAR + TT1.DISC >= TT1.NETTO " & vbCrLf
                'DARI NOTA REFUND
                sSQL += "UNION ALL" & vbCrLf
                sSQL += "SELECT TT1.NO_NOTA FROM(" & vbCrLf
                ' For refunds the amount is HARGA_LAMA minus HARGA, summed over the detail lines.
                ' Receipts are summed in correlated subqueries per refund number rather than
                ' through the join, so they are not multiplied by the number of detail lines.
                sSQL += "SELECT Z.NO_NOTA,IFNULL(SUM(Z.HARGA_LAMA-Z.HARGA),0) AS SALDO,IFNULL((SELECT SUM(Y.BAYAR) FROM TPENERIMAANB Y WHERE Y.NO_FAKTUR=Z.NO_NOTA),0) AS BAYAR,IFNULL((SELECT SUM(Y.DISC) FROM TPENERIMAANB Y WHERE Y.NO_FAKTUR=Z.NO_NOTA),0) AS DISC FROM TREFUNDJUALA X INNER JOIN TREFUNDJUALB Z ON X.NO_NOTA=Z.NO_NOTA " & vbCrLf
                sSQL += "WHERE DATE(X.TGL)<'" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "'" & vbCrLf
                sSQL += "GROUP BY Z.NO_NOTA" & vbCrLf
                sSQL += ") TT1 " & vbCrLf
                sSQL += "WHERE TT1.BAYAR + TT1.DISC >= TT1.SALDO " & vbCrLf
                sSQL += ")" & vbCrLf
                ExecuteSQL(sSQL)
            End If
            ' The progress form is closed on both the normal and the error path. The Catch only
            ' shows the message, so the caller gets no signal that the build failed.
            frmProgress.Close()
        Catch ex As Exception
            frmProgress.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
