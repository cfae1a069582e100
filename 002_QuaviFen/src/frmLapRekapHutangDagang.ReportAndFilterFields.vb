' Fills LHUTANGDAGANG with per-document debit, credit and balance rows for supplier documents in a
' date range, then opens a report over the current user's rows. A button click first clears that
' table. It then calls NewSaldoAwal and/or NewTempTable, depending on cboBatasan. NewTempTable
' runs two phases through a pair of GUID-named work tables: A holds documents and B holds payment
' lines, which are left-joined and summed per document number. The phases share sWhere, the
' grouping expressions and the class-level sSQL, and report progress on frmProgress2. The supplier
' lookup handlers only fill the range boxes used by the filters.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraReports.UI
Imports System.Drawing.Printing
Partial Public Class frmLapRekapHutangDagang
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Doubles each backslash and each single quote so typed text can sit inside the single-quoted
    ''' literals of the SQL built below; for example A'B becomes A''B. Nothing is returned as an
    ''' empty string.
    ''' </summary>
    Private Function EscapeSqlValue(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Runs two phases, opening balances for payments and then for debit notes. Each phase loads
    ''' work table A, loads work table B and appends the joined result to LHUTANGDAGANG. Nothing
    ''' here clears LHUTANGDAGANG, so the caller must do that before calling.
    ''' </summary>
    Private Sub NewTempTable()
        ' Declared outside the Try so the Finally block can see it; it stays empty until the GUID
        ' name is built.
        Dim TempTable As String = ""
        Try
            Dim sWhere As String = ""

            ' The same clause is appended to every source SELECT in both A loads, so each source
            ' table must have TGL and SUPP columns. DATE() drops the time part, so documents from
            ' any hour of the end day fall inside the range.
            sWhere = sWhere & "WHERE DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf

            ' When the end supplier box is empty, the literal 'ZZZ' serves as the upper bound.
            If txtSupp_s.Text = "" Then
                sWhere = sWhere & "AND SUPP BETWEEN '" & EscapeSqlValue(txtSupp_d.Text) & "' AND '" & "ZZZ" & "'" & vbCrLf
            Else
                sWhere = sWhere & "AND SUPP BETWEEN '" & EscapeSqlValue(txtSupp_d.Text) & "' AND '" & EscapeSqlValue(txtSupp_s.Text) & "'" & vbCrLf
            End If

            ' The sGrp variables hold SQL expressions evaluated per row, not values. The default
            ' '' yields an empty group. In each set of six boxes the ElseIf chain takes the first
            ' one that is checked.
            Dim sGrp1 As String = "''"
            If CheckEdit0.Checked = True Then
                sGrp1 = "T1.NRELASI"
            ElseIf CheckEdit1.Checked = True Then
                sGrp1 = "(SELECT MKLPSUPPLIER.NAMA FROM MKLPSUPPLIER INNER JOIN MSUPPLIER ON MKLPSUPPLIER.KODE=MSUPPLIER.KLP WHERE MSUPPLIER.KODE=T1.RELASI)"
            ElseIf CheckEdit2.Checked = True Then
                sGrp1 = "CONCAT(T1.NO_FAKTUR, '             ', T1.REF)"
            ElseIf CheckEdit3.Checked = True Then
                sGrp1 = "T1.REF"
            ElseIf CheckEdit4.Checked = True Then
                sGrp1 = "date_format(T1.TGL,'%d/%m/%Y')"
            ElseIf CheckEdit5.Checked = True Then
                sGrp1 = "date_format(T1.JTGL,'%d/%m/%Y')"
            End If

            Dim sGrp2 As String = "''"
            If CheckEdit6.Checked = True Then
                sGrp2 = "T1.NRELASI"
            ElseIf CheckEdit7.Checked = True Then
                sGrp2 = "(SELECT MKLPSUPPLIER.NAMA FROM MKLPSUPPLIER INNER JOIN MSUPPLIER ON MKLPSUPPLIER.KODE=MSUPPLIER.KLP WHERE MSUPPLIER.KODE=T1.RELASI)"
            ElseIf CheckEdit8.Checked = True Then
                sGrp2 = "CONCAT(T1.NO_FAKTUR, '             ', T1.REF)"
            ElseIf CheckEdit9.Checked = True Then
                sGrp2 = "T1.REF"
            ElseIf CheckEdit10.Checked = True Then
                sGrp2 = "date_format(T1.TGL,'%d/%m/%Y')"
            ElseIf CheckEdit11.Checked = True Then
                sGrp2 = "date_format(T1.JTGL,'%d/%m/%Y')"
            End If

            Dim sGrp3 As String = "''"
            If CheckEdit12.Checked = True Then
                sGrp3 = "T1.NRELASI"
            ElseIf CheckEdit13.Checked = True Then
                sGrp3 = "(SELECT MKLPSUPPLIER.NAMA FROM MKLPSUPPLIER INNER JOIN MSUPPLIER ON MKLPSUPPLIER.KODE=MSUPPLIER.KLP WHERE MSUPPLIER.KODE=T1.RELASI)"
            ElseIf CheckEdit14.Checked = True Then
                sGrp3 = "CONCAT(T1.NO_FAKTUR, '             ', T1.REF)"
            ElseIf CheckEdit15.Checked = True Then
                sGrp3 = "T1.REF"
            ElseIf CheckEdit16.Checked = True Then
                sGrp3 = "date_format(T1.TGL,'%d/%m/%Y')"
            ElseIf CheckEdit17.Checked = True Then
                sGrp3 = "date_format(T1.JTGL,'%d/%m/%Y')"
            End If

            ' The STR copies feed the GROUP columns, while the originals feed the SORT columns of
            ' LHUTANGDAGANG.
            Dim sGrp1STR As String = sGrp1
            Dim sGrp2STR As String = sGrp2
            Dim sGrp3STR As String = sGrp3

            ' For date groupings, the GROUP columns get year-first text, which orders by calendar
            ' when sorted as a string, while the SORT columns keep the day-first text. These lines
            ' do not depend on the ElseIf chain; if both the TGL and JTGL boxes of a set are
            ' checked, the JTGL line below runs later and wins.
            If CheckEdit4.Checked = True Then sGrp1STR = "DATE_FORMAT(T1.TGL,'%Y/%m/%d')"
            If CheckEdit10.Checked = True Then sGrp2STR = "DATE_FORMAT(T1.TGL,'%Y/%m/%d')"
            If CheckEdit16.Checked = True Then sGrp3STR = "DATE_FORMAT(T1.TGL,'%Y/%m/%d')"

            If CheckEdit5.Checked = True Then sGrp1STR = "DATE_FORMAT(T1.JTGL,'%Y/%m/%d')"
            If CheckEdit11.Checked = True Then sGrp2STR = "DATE_FORMAT(T1.JTGL,'%Y/%m/%d')"
            If CheckEdit17.Checked = True Then sGrp3STR = "DATE_FORMAT(T1.JTGL,'%Y/%m/%d')"

            frmProgress2.Show()
            frmProgress2.lblInfo.Text = "[SALDO AWAL PEMBAYARAN] : Create Temporary Table"
            frmProgress2.lblInfo.Update()

            ' The A and B work tables below share this prefix, which carries a new GUID on each
            ' run.
            TempTable = "TEMPTABLE_" & Guid.NewGuid().ToString("N")

            ' The inserts into the name plus "A" and plus "B" below rely on this call having been
            ' made with the same prefix first.
            TemporaryTable(TempTable)

            frmProgress2.lblInfo.Text = "[SALDO AWAL PEMBAYARAN] : Insert Temporary Table A"
            frmProgress2.lblInfo.Update()

            ' Phase one, table A gets one row per document from five unioned sources. The inner
            ' join to MSUPPLIER supplies the supplier name, so a document whose SUPP code has no
            ' MSUPPLIER row is dropped.
            sSQL = "INSERT INTO " & TempTable & "A(NO_FAKTUR,TGL,JTGL,REF,RELASI,NRELASI,NETTO)"
            sSQL = sSQL & "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.SUPP AS RELASI,B.NAMA AS NRELASI,A.NETTO FROM("

            sSQL = sSQL & "SELECT NO_FAKTUR,TGL,JTGL,REF,SUPP,NETTO FROM TBELIA " & sWhere & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT NO_FAKTUR,TGL,JTGL,REF,SUPP,SALDO AS NETTO FROM THUTANGDAGANGAWAL " & sWhere & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT NO_FAKTUR,TGL,JTGL,REF,SUPP,NETTO FROM TTERIMARETURA " & sWhere & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' TTERIMARETUR2A is split by sign: positive amounts count here, and negative ones are
            ' taken in phase two with the sign flipped.
            sSQL = sSQL & "SELECT NO_FAKTUR,TGL,JTGL,REF,SUPP,NETTO FROM TTERIMARETUR2A " & sWhere & " AND NETTO>0 " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' This source has no due date, so its document date fills JTGL, and TOTAL stands in
            ' for NETTO.
            sSQL = sSQL & "SELECT NO_FAKTUR,TGL,TGL AS JTGL,REF,SUPP,TOTAL AS NETTO FROM TPOTONGNOTA1A " & sWhere & vbCrLf
            sSQL = sSQL & ") A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE"

            ExecuteSQL(sSQL)

            frmProgress2.lblInfo.Text = "[SALDO AWAL PEMBAYARAN] : Insert Temporary Table B"
            frmProgress2.lblInfo.Update()

            ' Payment lines are filtered only by the voucher header date; the supplier range is
            ' not applied here, and only lines whose NO_FAKTUR matches a row in A reach the result
            ' through the later join.
            sSQL = "INSERT INTO " & TempTable & "B(NO_FAKTUR,VOUCHER,TGL,REF,TIPE_BAYAR,NTIPE_BAYAR,BAYAR,BIAYA,DISC,DISC1,DISC2,DISC3,DISC4,DISC5,NO_GIRO,UANG_MUKA,FAKTUR_POT_NOTA,SALDO_POT_NOTA)" & vbCrLf
            sSQL = sSQL & "SELECT B.NO_FAKTUR,A.VOUCHER,A.TGL,A.REF,B.TIPE_BAYAR,C.NAMA AS NTIPE_BAYAR,B.BAYAR,B.BIAYA,B.DISC,B.DISC1,B.DISC2,B.DISC3,B.DISC4,B.DISC5,B.NO_GIRO,B.UANG_MUKA,B.FAKTUR_POT_NOTA,B.SALDO_POT_NOTA FROM TPEMBAYARANA A INNER JOIN TPEMBAYARANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE " & vbCrLf
            sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Each payment line that carries FAKTUR_POT_NOTA is added a second time, keyed by that
            ' number, so the same line is also summed against the offset document in A.
            sSQL = sSQL & "SELECT B.FAKTUR_POT_NOTA AS NO_FAKTUR,A.VOUCHER,A.TGL,A.REF,B.TIPE_BAYAR,C.NAMA AS NTIPE_BAYAR,B.BAYAR,B.BIAYA,B.DISC,B.DISC1,B.DISC2,B.DISC3,B.DISC4,B.DISC5,B.NO_GIRO,B.UANG_MUKA,B.FAKTUR_POT_NOTA,B.SALDO_POT_NOTA FROM TPEMBAYARANA A INNER JOIN TPEMBAYARANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE " & vbCrLf
            sSQL = sSQL & "WHERE IFNULL(B.FAKTUR_POT_NOTA,'')<>'' AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            ExecuteSQL(sSQL)

            frmProgress2.lblInfo.Text = "[SALDO AWAL PEMBAYARAN] : Proses Query"
            frmProgress2.lblInfo.Update()

            sSQL = "INSERT INTO LHUTANGDAGANG(UID,GROUP1,GROUP2,GROUP3,BUKTI,REF,TGL,JTGL,RELASI,NAMA,AWAL,DEBET,KREDIT,AKHIR,SORT1,SORT2,SORT3,DISC)" & vbCrLf

            ' The PS- prefix swaps the sides. With NETTO 1000, BAYAR 600, DISC 50 and BIAYA 10, a
            ' normal document gives DEBET 1000, KREDIT 600 and AKHIR 1000-600-50+10 = 360. A PS-
            ' document gives DEBET 600, KREDIT 1000 and AKHIR 600-50+10-1000 = -440. AWAL is
            ' always 0 in these rows.
            sSQL = sSQL & "SELECT '" & EscapeSqlValue(sUserName) & "' AS UID," & sGrp1STR & " AS GROUP1," & sGrp2STR & " AS GROUP2," & sGrp3STR & " AS GROUP3,T1.NO_FAKTUR AS BUKTI,T1.REF,T1.TGL,T1.JTGL,T1.RELASI,T1.NRELASI,0 AS AWAL,CASE WHEN SUBSTRING(T1.NO_FAKTUR,1,3)='PS-' THEN T1.BAYAR ELSE T1.NETTO END AS DEBET,CASE WHEN SUBSTRING(T1.NO_FAKTUR,1,3)<>'PS-' THEN T1.BAYAR ELSE T1.NETTO END AS KREDIT,CASE WHEN SUBSTRING(T1.NO_FAKTUR,1,3)<>'PS-' THEN T1.NETTO-T1.BAYAR-T1.DISC+T1.BIAYA ELSE T1.BAYAR-T1.DISC+T1.BIAYA-T1.NETTO END AS AKHIR," & sGrp1 & " AS SORT1," & sGrp2 & " AS SORT2," & sGrp3 & " AS SORT3,T1.DISC FROM(" & vbCrLf
            ' The LEFT JOIN with IFNULL(SUM(...),0) gives documents without payments 0 for BAYAR,
            ' DISC and BIAYA instead of NULL, so the arithmetic above still yields numbers.
            sSQL = sSQL & "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.RELASI,A.NRELASI,A.NETTO,B.FAKTUR_POT_NOTA,IFNULL(SUM(B.BAYAR),0) AS BAYAR,IFNULL(SUM(B.DISC),0) AS DISC,IFNULL(SUM(B.BIAYA),0) AS BIAYA " & vbCrLf
            sSQL = sSQL & "FROM " & TempTable & "A A" & vbCrLf
            sSQL = sSQL & "LEFT JOIN " & TempTable & "B B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
            ' Rows with an empty number, a zero amount or an empty supplier code are left out
            ' before grouping.
            sSQL = sSQL & "WHERE A.NO_FAKTUR<>'' AND A.NETTO<>0 AND A.RELASI<>''" & vbCrLf
            sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.RELASI,A.NETTO" & vbCrLf

            sSQL = sSQL & ") T1 WHERE 1=1 " & vbCrLf

            ' Index 0 adds no balance filter. Index 4 keeps rows where either balance expression
            ' is zero or below. Any other index keeps rows where either expression is nonzero;
            ' because the two expressions are negatives of each other, that keeps documents whose
            ' balance is not zero, for example the 360 above.
            Select Case cboBatasan.SelectedIndex
                Case 0

                Case 4
                    sSQL = sSQL & "AND ((T1.NETTO-T1.BAYAR-T1.DISC+T1.BIAYA)<=0 OR (T1.BAYAR-T1.DISC+T1.BIAYA-T1.NETTO)<=0)" & vbCrLf
                Case Else
                    sSQL = sSQL & "AND ((T1.NETTO-T1.BAYAR-T1.DISC+T1.BIAYA)<>0 OR (T1.BAYAR-T1.DISC+T1.BIAYA-T1.NETTO)<>0)" & vbCrLf
            End Select

            ' The invoice range is applied on the outer T1, after the sums, with 'ZZZ' as the
            ' upper bound when the end box is empty.
            If txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND T1.NO_FAKTUR BETWEEN '" & EscapeSqlValue(txtFaktur_d.Text) & "' AND '" & "ZZZ" & "'" & vbCrLf
            Else
                sSQL = sSQL & "AND T1.NO_FAKTUR BETWEEN '" & EscapeSqlValue(txtFaktur_d.Text) & "' AND '" & EscapeSqlValue(txtFaktur_s.Text) & "'" & vbCrLf
            End If

            ' The reference filter is added only when a start reference is typed; an empty end
            ' reference falls back to 'ZZZ'.
            If txtRef.Text <> "" Then
                sSQL = sSQL & "AND T1.REF BETWEEN '" & EscapeSqlValue(txtRef.Text) & "' AND '" & If(txtRef_s.Text = "", "ZZZ", EscapeSqlValue(txtRef_s.Text)) & "' " & vbCrLf
            End If
            ExecuteSQL(sSQL)

            frmProgress2.lblInfo.Text = "[SALDO AWAL PEMBAYARAN] : Clear Temporary Table"
            frmProgress2.lblInfo.Update()

            ' Both work tables are emptied so phase two joins only its own documents and payment
            ' lines and does not reuse those from phase one.
            sSQL = "DELETE FROM " & TempTable & "A"
            ExecuteSQL(sSQL)

            sSQL = "DELETE FROM " & TempTable & "B"
            ExecuteSQL(sSQL)

            ' Phase two loads purchase returns, refund notes, negative TTERIMARETUR2A rows and
            ' money receipts into A.
            frmProgress2.lblInfo.Text = "[SALDO AWAL NOTA DEBET] : Insert Temporary Table A"
            frmProgress2.lblInfo.Update()

            sSQL = "INSERT INTO " & TempTable & "A(NO_FAKTUR,TGL,JTGL,REF,RELASI,NRELASI,NETTO)"
            sSQL = sSQL & "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.SUPP AS RELASI,B.NAMA AS NRELASI,A.NETTO FROM("

            sSQL = sSQL & "SELECT NO_FAKTUR,TGL,JTGL,REF,SUPP,NETTO FROM TRETURBELIA " & sWhere & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Refund amounts are summed from their detail lines per note. This branch uses its own
            ' date condition instead of sWhere, so the supplier range does not filter it.
            sSQL = sSQL & "SELECT F1.NO_NOTA AS NO_FAKTUR,F1.TGL,F1.TGL AS JTGL,F1.REF,F1.SUPP,SUM(F2.TOTAL) AS NETTO FROM TREFUNDBELIA F1 INNER JOIN TREFUNDBELIB F2 ON F1.NO_NOTA=F2.NO_NOTA WHERE DATE(F1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' GROUP BY F1.NO_NOTA,F1.TGL,F1.REF,F1.SUPP" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Multiplying by -1 stores these amounts as positive numbers, so they pass the
            ' NETTO<>0 check with the same sign as the other sources.
            sSQL = sSQL & "SELECT NO_FAKTUR,TGL,JTGL,REF,SUPP,NETTO*-1 AS NETTO FROM TTERIMARETUR2A " & sWhere & " AND NETTO<0 " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT NO_FAKTUR,TGL,TGL AS JTGL,REF,SUPP,NETTO FROM TTERIMAUANGA " & sWhere & vbCrLf

            sSQL = sSQL & ") A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE "
            ExecuteSQL(sSQL)

            frmProgress2.lblInfo.Text = "[SALDO AWAL NOTA DEBET] : Insert Temporary Table B"
            frmProgress2.lblInfo.Update()

            sSQL = "INSERT INTO " & TempTable & "B(NO_FAKTUR,VOUCHER,TGL,REF,TIPE_BAYAR,NTIPE_BAYAR,BAYAR,BIAYA,DISC,DISC1,DISC2,DISC3,DISC4,DISC5,NO_GIRO,UANG_MUKA,FAKTUR_POT_NOTA,SALDO_POT_NOTA)" & vbCrLf
            ' Debit note lines supply DK as BAYAR and fixed zeros for every discount and fee, so
            ' DISC and BIAYA sum to 0 in this phase.
            sSQL = sSQL & "SELECT B.NO_FAKTUR,A.VOUCHER,A.TGL,A.REF,B.TIPE_BAYAR,C.NAMA AS NTIPE_BAYAR,B.DK AS BAYAR,0 AS BIAYA,0 AS DISC,0 AS DISC1,0 AS DISC2,0 AS DISC3,0 AS DISC4,0 AS DISC5,'' AS NO_GIRO,'' AS UANG_MUKA,'' AS FAKTUR_POT_NOTA,0 AS SALDO_POT_NOTA FROM TNOTADEBETA A INNER JOIN TNOTADEBETB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE " & vbCrLf
            sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            ExecuteSQL(sSQL)

            frmProgress2.lblInfo.Text = "[SALDO AWAL NOTA DEBET] : Proses Query"
            frmProgress2.lblInfo.Update()

            sSQL = "INSERT INTO LHUTANGDAGANG(UID,GROUP1,GROUP2,GROUP3,BUKTI,REF,TGL,JTGL,RELASI,NAMA,AWAL,DEBET,KREDIT,AKHIR,SORT1,SORT2,SORT3,DISC)" & vbCrLf

            ' Here DEBET is the amount paid, KREDIT the document amount and AKHIR their
            ' difference. For example, NETTO 500 and BAYAR 200 give DEBET 200, KREDIT 500 and
            ' AKHIR -300.
            sSQL = sSQL & "SELECT '" & EscapeSqlValue(sUserName) & "' AS UID," & sGrp1STR & " AS GROUP1," & sGrp2STR & " AS GROUP2," & sGrp3STR & " AS GROUP3,T1.NO_FAKTUR AS BUKTI,T1.REF,T1.TGL,T1.JTGL,T1.RELASI,T1.NRELASI,0 AS AWAL,T1.BAYAR AS DEBET,T1.NETTO AS KREDIT,T1.BAYAR-T1.NETTO AS AKHIR," & sGrp1 & " AS SORT1," & sGrp2 & " AS SORT2," & sGrp3 & " AS SORT3,T1.DISC FROM(" & vbCrLf
            sSQL = sSQL & "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.RELASI,A.NRELASI,A.NETTO,IFNULL(SUM(B.BAYAR),0) AS BAYAR,IFNULL(SUM(B.DISC),0) AS DISC,IFNULL(SUM(B.BIAYA),0) AS BIAYA " & vbCrLf
            sSQL = sSQL & "FROM " & TempTable & "A A" & vbCrLf
            sSQL = sSQL & "LEFT JOIN " & TempTable & "B B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
            sSQL = sSQL & "WHERE A.NO_FAKTUR<>'' AND A.NETTO<>0 AND A.RELASI<>''" & vbCrLf
            sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.RELASI,A.NETTO" & vbCrLf

            sSQL = sSQL & ") T1 " & vbCrLf

            ' Only documents with something left over are kept. With DISC and BIAYA at zero this
            ' means NETTO above BAYAR: 500 against 200 leaves 300 and stays, while 500 against 500
            ' is dropped. The cboBatasan choice is not applied in this phase.
            sSQL = sSQL & "WHERE (T1.NETTO-T1.BAYAR-T1.DISC+T1.BIAYA)>0" & vbCrLf

            If txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND T1.NO_FAKTUR BETWEEN '" & EscapeSqlValue(txtFaktur_d.Text) & "' AND '" & "ZZZ" & "'" & vbCrLf
            Else
                sSQL = sSQL & "AND T1.NO_FAKTUR BETWEEN '" & EscapeSqlValue(txtFaktur_d.Text) & "' AND '" & EscapeSqlValue(txtFaktur_s.Text) & "'" & vbCrLf
            End If

            If txtRef.Text <> "" Then
                sSQL = sSQL & "AND T1.REF BETWEEN '" & EscapeSqlValue(txtRef.Text) & "' AND '" & If(txtRef_s.Text = "", "ZZZ", EscapeSqlValue(txtRef_s.Text)) & "' " & vbCrLf
            End If
            ExecuteSQL(sSQL)

            frmProgress2.lblInfo.Text = "[SALDO AWAL NOTA DEBET] : Clear Temporary Table"
            frmProgress2.lblInfo.Update()

            ' The work tables are dropped here, after both phases have used them.
            sSQL = "DROP TABLE " & TempTable & "A"
            ExecuteSQL(sSQL)

            sSQL = "DROP TABLE " & TempTable & "B"
            ExecuteSQL(sSQL)
        Catch ex As Exception

        Finally
            ' Finally also runs after a successful pass, when the tables are already dropped; IF
            ' EXISTS lets those repeat drops pass. The empty-name check skips the drops when the
            ' failure came before the name was built.
            If TempTable <> "" Then
                ExecuteSQL("DROP TABLE IF EXISTS " & TempTable & "A")
                ExecuteSQL("DROP TABLE IF EXISTS " & TempTable & "B")
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every LHUTANGDAGANG row, with no UID condition, before refilling. Index 1 calls only
    ''' NewSaldoAwal, index 3 calls NewSaldoAwal and then NewTempTable, and every other index calls
    ''' only NewTempTable.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ExecuteSQL("DELETE FROM LHUTANGDAGANG")
        If cboBatasan.SelectedIndex = 1 Then
            NewSaldoAwal()
        ElseIf cboBatasan.SelectedIndex = 2 Then
            NewTempTable()
        ElseIf cboBatasan.SelectedIndex = 3 Then
            NewSaldoAwal()
            NewTempTable()
        ElseIf cboBatasan.SelectedIndex = 4 Then
            NewTempTable()
        Else
            NewTempTable()
        End If

        frmProgress2.lblInfo.Text = "LOAD REPORT..."
        frmProgress2.lblInfo.Update()

        ' Parameter names and values are matched by position: the formatted date range goes to
        ' RangeTgl and the company name from MSYSTEM goes to NamaPerusahaan.
        Dim ReportParam() As String = New String() {"RangeTgl", "NamaPerusahaan"}
        Dim ReportValue() As String = New String() {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
        Dim sReportFile As String = System.Windows.Forms.Application.StartupPath & "\Report\LRekapHutangDagang.repx"
        ' The report reads only rows whose UID equals the user name, with quotes doubled the same
        ' way as when the rows were inserted.
        Dim sFilter As String = "[UID]='" & Replace(sUserName, "'", "''") & "'"
        ShowReportRibbon(sReportFile, sFilter, ReportParam, ReportValue, "Print Rekap Hutang Dagang", False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)

    End Sub

    Private Sub frmLapRekapHutangDagang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form from any focused control that passes the key to this handler.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' Sets button images, a default date range and the visibility of the store fields, then puts
    ''' focus on the first supplier box.
    ''' </summary>
    Private Sub frmLapRekapHutangDagang_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5

        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        ' The default range runs from the first day of the current month to the current moment.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        ' The store label and boxes start hidden and are shown only when bAdaToko is True.
        If bAdaToko = True Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If

        txtSupp_d.Focus()
    End Sub

    Private Sub frmLapRekapHutangDagang_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the supplier lookup over MSUPPLIER; only when ShowPrompt returns True is the box
    ''' filled from sValues(1).
    ''' </summary>
    Private Sub txtSupp_d_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_d.ButtonClick
        If ModulGlobal.ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtSupp_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves focus on to the end-of-range supplier box, and F1 opens the same lookup as the
    ''' button.
    ''' </summary>
    Private Sub txtSupp_d_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupp_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSupp_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ModulGlobal.ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtSupp_d.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtSupp_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_s.ButtonClick
        If ModulGlobal.ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtSupp_s.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves focus on to the start invoice box, and F1 opens the same supplier lookup as the
    ''' button.
    ''' </summary>
    Private Sub txtSupp_s_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupp_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ModulGlobal.ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtSupp_s.Text = sValues(1)
            End If
        End If
    End Sub

End Class
