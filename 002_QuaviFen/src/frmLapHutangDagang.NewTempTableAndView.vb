' Builds and shows a per-user trade payables report for a supplier range and a date range. The
' View click clears the user's rows in LHUTANGDAGANG and refills them through NewSaldoAwal,
' NewTempTable or both, according to cboBatasan. It then opens the LHutangDagang report, filtered
' to that user and, for some indexes, by the AKHIR balance. NewTempTable stages document totals in
' a GUID-named table with suffix A and payment lines in one with suffix B, then sums them into
' LHUTANGDAGANG. When cboTransaksi is at index 0, it empties that pair and reuses it for debit
' notes. The supplier fields fill from a lookup on MSUPPLIER by button or F1, and Enter moves
' focus through the filter fields.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports System.Threading.Thread
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports System.Data.Odbc
Imports BELREVEX.CELLULAR
Imports System.Data.SqlClient
Imports DevExpress.XtraCharts
Imports DevExpress.XtraReports.UI

Partial Public Class frmLapHutangDagang
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Writes one LHUTANGDAGANG row per document for sUserName in two phases, payments then debit
    ''' notes, each staged through the A and B tables. Errors show a message box and are not
    ''' rethrown, so the caller still opens the report with whatever rows were written before the
    ''' failure.
    ''' </summary>
    Private Sub NewTempTable()
        ' Stays empty until the table name is made, which lets the Finally block skip the drops
        ' when the failure came earlier.
        Dim pRandom As String = ""
        Try
            Dim strCriteria As String = ""
            ' Date bounds are formatted as yyyy/MM/dd text and compared with DATE(TGL), so both
            ' end days count whatever the time part. This string is reused as it stands for the
            ' header tables in both phases, so each of them must have TGL and SUPP columns.
            strCriteria = "WHERE DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") + "'" & vbCrLf

            ' A blank upper supplier code becomes 'ZZZ', so the range runs from the lower code up
            ' to ZZZ and any code sorting after ZZZ is left out.
            If txtSupp_s.Text = "" Then
                strCriteria = strCriteria + "AND SUPP BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                strCriteria = strCriteria + "AND SUPP BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND '" & SqlText(txtSupp_s.Text) & "'" & vbCrLf
            End If

            ' Becomes SORT1 in both final SELECTs, so it may refer only to T1 columns. The
            ' MSUPPLIER name lookup set here is kept only when rgTotal is at an index other than 0
            ' to 5.
            Dim strGroup As String = "(SELECT NAMA FROM MSUPPLIER WHERE KODE=T1.RELASI)"
            Select Case rgTotal.SelectedIndex
                Case 0
                    strGroup = "T1.NRELASI"
                Case 1
                    strGroup = "(SELECT MKLPSUPPLIER.NAMA FROM MKLPSUPPLIER INNER JOIN MSUPPLIER ON MKLPSUPPLIER.KODE=MSUPPLIER.KLP WHERE MSUPPLIER.KODE=T1.RELASI)"
                Case 2
                    strGroup = "T1.NO_FAKTUR"
                Case 3
                    strGroup = "T1.REF"
                Case 4
                    ' Year first, so the groups sort in date order.
                    strGroup = "date_format(T1.TGL,'%Y/%m/%d')"
                Case 5
                    strGroup = "date_format(T1.JTGL,'%Y/%m/%d')"
            End Select

            frmProgress2.Show()

            ' Update repaints the label at once instead of waiting for the next paint message, so
            ' each step's text shows before its query runs.
            frmProgress2.lblInfo.Text = "[OUTSTANDING PEMBAYARAN] : Create Temporary Table"
            frmProgress2.lblInfo.Update()
            ' The name carries a new GUID on each run, so runs do not share tables. The
            ' queries below use it with the suffixes "A" and "B".
            pRandom = "TEMPTABLE_" & Guid.NewGuid().ToString("N")
            TemporaryTable(pRandom)

            frmProgress2.lblInfo.Text = "[OUTSTANDING PEMBAYARAN] : Insert Temporary Table A"
            frmProgress2.lblInfo.Update()
            ' Phase one, table A: one row per payable document with its net amount. With
            ' cboTransaksi at index 0 it also takes opening balances (SALDO as NETTO), return
            ' receipts, only the positive rows of TTERIMARETUR2A, and deduction notes dated due on
            ' their own date. The inner join on MSUPPLIER drops any document whose supplier code
            ' has no master row.
            sSQL = "INSERT INTO " & pRandom & "A(NO_FAKTUR,TGL,JTGL,REF,RELASI,NRELASI,NETTO)"
            sSQL = sSQL + "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.SUPP AS RELASI,B.NAMA AS NRELASI,A.NETTO FROM("
            sSQL = sSQL + "SELECT NO_FAKTUR,TGL,JTGL,REF,SUPP,NETTO FROM TBELIA " & strCriteria & vbCrLf
            If cboTransaksi.SelectedIndex = 0 Then
                sSQL = sSQL + "UNION ALL" & vbCrLf
                sSQL = sSQL + "SELECT NO_FAKTUR,TGL,JTGL,REF,SUPP,SALDO AS NETTO FROM THUTANGDAGANGAWAL " & strCriteria & vbCrLf
                sSQL = sSQL + "UNION ALL" & vbCrLf
                sSQL = sSQL + "SELECT NO_FAKTUR,TGL,JTGL,REF,SUPP,NETTO FROM TTERIMARETURA " & strCriteria & vbCrLf
                sSQL = sSQL + "UNION ALL" & vbCrLf
                sSQL = sSQL + "SELECT NO_FAKTUR,TGL,JTGL,REF,SUPP,NETTO FROM TTERIMARETUR2A " & strCriteria & " AND NETTO>0 " & vbCrLf
                sSQL = sSQL + "UNION ALL" & vbCrLf
                sSQL = sSQL + "SELECT NO_FAKTUR,TGL,TGL AS JTGL,REF,SUPP,TOTAL AS NETTO FROM TPOTONGNOTA1A " & strCriteria & vbCrLf
            End If
            sSQL = sSQL + ") A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE"
            ExecuteSQL(sSQL)

            frmProgress2.lblInfo.Text = "[OUTSTANDING PEMBAYARAN] : Insert Temporary Table B"
            frmProgress2.lblInfo.Update()
            ' Payment lines are filtered by payment date only, not by supplier. The second branch
            ' repeats each line that names a FAKTUR_POT_NOTA under that note's number, so the same
            ' BAYAR is counted against both the paid document and the deduction note it draws on.
            sSQL = "INSERT INTO " & pRandom & "B(NO_FAKTUR,VOUCHER,TGL,REF,TIPE_BAYAR,NTIPE_BAYAR,BAYAR,BIAYA,DISC,DISC1,DISC2,DISC3,DISC4,DISC5,NO_GIRO,UANG_MUKA,FAKTUR_POT_NOTA,SALDO_POT_NOTA)" & vbCrLf
            sSQL = sSQL + "SELECT B.NO_FAKTUR,A.VOUCHER,A.TGL,A.REF,B.TIPE_BAYAR,C.NAMA AS NTIPE_BAYAR,B.BAYAR,B.BIAYA,B.DISC,B.DISC1,B.DISC2,B.DISC3,B.DISC4,B.DISC5,B.NO_GIRO,B.UANG_MUKA,B.FAKTUR_POT_NOTA,B.SALDO_POT_NOTA FROM TPEMBAYARANA A INNER JOIN TPEMBAYARANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE " + vbCrLf
            sSQL = sSQL + "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") + "' " & vbCrLf
            sSQL = sSQL + "UNION ALL" & vbCrLf
            sSQL = sSQL + "SELECT B.FAKTUR_POT_NOTA AS NO_FAKTUR,A.VOUCHER,A.TGL,A.REF,B.TIPE_BAYAR,C.NAMA AS NTIPE_BAYAR,B.BAYAR,B.BIAYA,B.DISC,B.DISC1,B.DISC2,B.DISC3,B.DISC4,B.DISC5,B.NO_GIRO,B.UANG_MUKA,B.FAKTUR_POT_NOTA,B.SALDO_POT_NOTA FROM TPEMBAYARANA A INNER JOIN TPEMBAYARANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE " + vbCrLf
            sSQL = sSQL + "WHERE IFNULL(B.FAKTUR_POT_NOTA,'')<>'' AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") + "' " & vbCrLf
            ExecuteSQL(sSQL)

            frmProgress2.lblInfo.Text = "[OUTSTANDING PEMBAYARAN] : Proses Query"
            frmProgress2.lblInfo.Update()
            ' The left join keeps documents with no payment in the period, and IFNULL turns their
            ' sums into 0. Numbers starting with PS- swap sides. Example: NETTO 1000, BAYAR 600,
            ' DISC 50 and BIAYA 10 give AKHIR 1000-600-50+10 = 360 for an ordinary invoice, but
            ' 600-50+10-1000 = -440 for a PS- document. UMUR counts the days from TGL to today.
            sSQL = "INSERT INTO LHUTANGDAGANG(UID,BUKTI,REF,TGL,JTGL,RELASI,NAMA,AWAL,DEBET,KREDIT,AKHIR,SORT1,SORT2,SORT3,DISC,UMUR)" & vbCrLf
            sSQL = sSQL + "SELECT '" & SqlText(sUserName) & "' AS UID,T1.NO_FAKTUR AS BUKTI,T1.REF,T1.TGL,T1.JTGL,T1.RELASI,T1.NRELASI,0 AS AWAL,CASE WHEN SUBSTRING(T1.NO_FAKTUR,1,3)='PS-' THEN T1.BAYAR ELSE T1.NETTO END AS DEBET,CASE WHEN SUBSTRING(T1.NO_FAKTUR,1,3)<>'PS-' THEN T1.BAYAR ELSE T1.NETTO END AS KREDIT,CASE WHEN SUBSTRING(T1.NO_FAKTUR,1,3)<>'PS-' THEN T1.NETTO-T1.BAYAR-T1.DISC+T1.BIAYA ELSE T1.BAYAR-T1.DISC+T1.BIAYA-T1.NETTO END AS AKHIR," & strGroup & " AS SORT1,'' AS SORT2,'' AS SORT3,T1.DISC,DATEDIFF(DATE(NOW()),DATE(T1.TGL)) AS UMUR FROM(" & vbCrLf
            sSQL = sSQL + "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.RELASI,A.NRELASI,A.NETTO,B.FAKTUR_POT_NOTA,IFNULL(SUM(B.BAYAR),0) AS BAYAR,IFNULL(SUM(B.DISC),0) AS DISC,IFNULL(SUM(B.BIAYA),0) AS BIAYA " + vbCrLf
            sSQL = sSQL + "FROM " & pRandom & "A A" & vbCrLf
            sSQL = sSQL + "LEFT JOIN " & pRandom & "B B ON A.NO_FAKTUR=B.NO_FAKTUR " + vbCrLf
            ' Rows with no document number, zero net or no supplier are dropped before grouping,
            ' so payments matched only to such rows never reach the report.
            sSQL = sSQL + "WHERE A.NO_FAKTUR<>'' AND A.NETTO<>0 AND A.RELASI<>''" & vbCrLf
            sSQL = sSQL + "GROUP BY A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.RELASI,A.NETTO" & vbCrLf
            sSQL = sSQL + ") T1 WHERE 1=1 " & vbCrLf

            ' Index 0 adds no balance filter. Index 4 keeps a row when either sign form of the
            ' balance is at most zero, and other indexes keep it when either is nonzero. The two
            ' forms differ by twice (BIAYA - DISC). Example: NETTO 1000, BAYAR 1000, DISC 0 and
            ' BIAYA 0 make both zero, so the row passes only index 0 and index 4.
            Select Case cboBatasan.SelectedIndex
                Case 0
                    '-- SEMUA
                Case 4
                    sSQL = sSQL + "AND ((T1.NETTO-T1.BAYAR-T1.DISC+T1.BIAYA)<=0 OR (T1.BAYAR-T1.DISC+T1.BIAYA-T1.NETTO)<=0)" & vbCrLf
                Case Else
                    sSQL = sSQL + "AND ((T1.NETTO-T1.BAYAR-T1.DISC+T1.BIAYA)<>0 OR (T1.BAYAR-T1.DISC+T1.BIAYA-T1.NETTO)<>0)" & vbCrLf
            End Select

            ' Same ZZZ default as the supplier range, applied to the summed document rows rather
            ' than to the staged tables.
            If txtFaktur_s.Text = "" Then
                sSQL = sSQL + "AND T1.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL = sSQL + "AND T1.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "'" & vbCrLf
            End If

            ' The reference range applies only when its lower bound is filled; a blank upper bound
            ' again becomes ZZZ.
            If txtRef.Text <> "" Then
                sSQL = sSQL + "AND T1.REF BETWEEN '" & SqlText(txtRef.Text) & "' AND '" & If(txtRef_s.Text = "", "ZZZ", SqlText(txtRef_s.Text)) & "' " & vbCrLf
            End If

            ExecuteSQL(sSQL)

            frmProgress2.lblInfo.Text = "[OUTSTANDING PEMBAYARAN] : Clear Temporary Table"
            frmProgress2.lblInfo.Update()
            ' DELETE rather than DROP keeps both tables for the debit-note phase, which fills the
            ' same columns.
            sSQL = "DELETE FROM " & pRandom & "A"
            ExecuteSQL(sSQL)
            sSQL = "DELETE FROM " & pRandom & "B"
            ExecuteSQL(sSQL)

            ' Debit notes are added only for cboTransaksi index 0, the same choice that widened
            ' table A in phase one.
            If cboTransaksi.SelectedIndex = 0 Then

                frmProgress2.lblInfo.Text = "[OUTSTANDING NOTA DEBET] : Insert Temporary Table A"
                frmProgress2.lblInfo.Update()
                ' Phase two, table A: purchase returns, refunds, the negative rows of
                ' TTERIMARETUR2A turned positive by NETTO*-1 (-250 becomes 250), and cash
                ' receipts, which use their own date as due date.
                sSQL = "INSERT INTO " & pRandom & "A(NO_FAKTUR,TGL,JTGL,REF,RELASI,NRELASI,NETTO)"
                sSQL = sSQL + "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.SUPP AS RELASI,B.NAMA AS NRELASI,A.NETTO FROM("
                sSQL = sSQL + "SELECT NO_FAKTUR,TGL,JTGL,REF,SUPP,NETTO FROM TRETURBELIA " & strCriteria & vbCrLf
                sSQL = sSQL + "UNION ALL" & vbCrLf
                ' Refund totals are summed from their detail lines. This part filters on date
                ' and supplier, with TGL and SUPP qualified by F1.
                sSQL = sSQL + "SELECT F1.NO_NOTA AS NO_FAKTUR,F1.TGL,F1.TGL AS JTGL,F1.REF,F1.SUPP,SUM(F2.TOTAL) AS NETTO FROM TREFUNDBELIA F1 INNER JOIN TREFUNDBELIB F2 ON F1.NO_NOTA=F2.NO_NOTA " & _
                    "WHERE DATE(F1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & _
                    "AND F1.SUPP BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND '" & If(txtSupp_s.Text = "", "ZZZ", SqlText(txtSupp_s.Text)) & "' " & _
                    "GROUP BY F1.NO_NOTA,F1.TGL,F1.REF,F1.SUPP" & vbCrLf
                sSQL = sSQL + "UNION ALL" & vbCrLf
                sSQL = sSQL + "SELECT NO_FAKTUR,TGL,JTGL,REF,SUPP,NETTO*-1 AS NETTO FROM TTERIMARETUR2A " & strCriteria & " AND NETTO<0 " & vbCrLf
                sSQL = sSQL + "UNION ALL" & vbCrLf
                sSQL = sSQL + "SELECT NO_FAKTUR,TGL,TGL AS JTGL,REF,SUPP,NETTO FROM TTERIMAUANGA " & strCriteria & vbCrLf
                sSQL = sSQL + ") A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE "
                ExecuteSQL(sSQL)

                frmProgress2.lblInfo.Text = "[OUTSTANDING NOTA DEBET] : Insert Temporary Table B"
                frmProgress2.lblInfo.Update()
                ' Debit-note lines store DK as BAYAR and fix DISC, BIAYA and the other amounts at
                ' 0, so DISC and BIAYA sum to 0 for every row below.
                sSQL = "INSERT INTO " & pRandom & "B(NO_FAKTUR,VOUCHER,TGL,REF,TIPE_BAYAR,NTIPE_BAYAR,BAYAR,BIAYA,DISC,DISC1,DISC2,DISC3,DISC4,DISC5,NO_GIRO,UANG_MUKA,FAKTUR_POT_NOTA,SALDO_POT_NOTA)" & vbCrLf
                sSQL = sSQL + "SELECT B.NO_FAKTUR,A.VOUCHER,A.TGL,A.REF,B.TIPE_BAYAR,C.NAMA AS NTIPE_BAYAR,B.DK AS BAYAR,0 AS BIAYA,0 AS DISC,0 AS DISC1,0 AS DISC2,0 AS DISC3,0 AS DISC4,0 AS DISC5,'' AS NO_GIRO,'' AS UANG_MUKA,'' AS FAKTUR_POT_NOTA,0 AS SALDO_POT_NOTA FROM TNOTADEBETA A INNER JOIN TNOTADEBETB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE " + vbCrLf
                sSQL = sSQL + "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") + "' " & vbCrLf
                ExecuteSQL(sSQL)

                frmProgress2.lblInfo.Text = "[OUTSTANDING NOTA DEBET] : Proses Query"
                frmProgress2.lblInfo.Update()
                sSQL = "INSERT INTO LHUTANGDAGANG(UID,BUKTI,REF,TGL,JTGL,RELASI,NAMA,AWAL,DEBET,KREDIT,AKHIR,SORT1,SORT2,SORT3,DISC,UMUR)" & vbCrLf
                ' Here the note's amount goes to KREDIT and the lines against it to DEBET, giving
                ' AKHIR = BAYAR - NETTO. Example: NETTO 500 with 200 in lines gives AKHIR -300.
                sSQL = sSQL + "SELECT '" & SqlText(sUserName) & "' AS UID,T1.NO_FAKTUR AS BUKTI,T1.REF,T1.TGL,T1.JTGL,T1.RELASI,T1.NRELASI,0 AS AWAL,T1.BAYAR AS DEBET,T1.NETTO AS KREDIT,T1.BAYAR-T1.NETTO AS AKHIR," & strGroup & " AS SORT1,'' AS SORT2,'' AS SORT3,T1.DISC,DATEDIFF(DATE(NOW()),DATE(T1.TGL)) AS UMUR FROM(" & vbCrLf
                sSQL = sSQL + "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.RELASI,A.NRELASI,A.NETTO,IFNULL(SUM(B.BAYAR),0) AS BAYAR,IFNULL(SUM(B.DISC),0) AS DISC,IFNULL(SUM(B.BIAYA),0) AS BIAYA " + vbCrLf
                sSQL = sSQL + "FROM " & pRandom & "A A" & vbCrLf
                sSQL = sSQL + "LEFT JOIN " & pRandom & "B B ON A.NO_FAKTUR=B.NO_FAKTUR " + vbCrLf
                sSQL = sSQL + "WHERE A.NO_FAKTUR<>'' AND A.NETTO<>0 AND A.RELASI<>''" & vbCrLf
                sSQL = sSQL + "GROUP BY A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.RELASI,A.NETTO" & vbCrLf
                sSQL = sSQL + ") T1 WHERE 1=1 " & vbCrLf

                ' With DISC and BIAYA at 0 the test reduces to NETTO - BAYAR. Index 4 keeps fully
                ' covered notes (500 - 500 = 0), and indexes other than 0 and 4 keep open ones
                ' (500 - 200 = 300 > 0).
                Select Case cboBatasan.SelectedIndex
                    Case 0
                        '-- SEMUA
                    Case 4
                        sSQL = sSQL + "AND (T1.NETTO-T1.BAYAR-T1.DISC+T1.BIAYA)<=0" & vbCrLf
                    Case Else
                        sSQL = sSQL + "AND (T1.NETTO-T1.BAYAR-T1.DISC+T1.BIAYA)>0" & vbCrLf
                End Select

                If txtFaktur_s.Text = "" Then
                    sSQL = sSQL + "AND T1.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND 'ZZZ'" & vbCrLf
                Else
                    sSQL = sSQL + "AND T1.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "'" & vbCrLf
                End If

                If txtRef.Text <> "" Then
                    sSQL = sSQL + "AND T1.REF BETWEEN '" & SqlText(txtRef.Text) & "' AND '" & If(txtRef_s.Text = "", "ZZZ", SqlText(txtRef_s.Text)) & "' " & vbCrLf
                End If
                ExecuteSQL(sSQL)

                frmProgress2.lblInfo.Text = "[OUTSTANDING NOTA DEBET] : Clear Temporary Table"
                frmProgress2.lblInfo.Update()
                ' These drops run only on this branch. The Finally block drops again with IF
                ' EXISTS, so every path, including a failure, ends with both tables gone.
                sSQL = "DROP TABLE " & pRandom & "A"
                ExecuteSQL(sSQL)
                sSQL = "DROP TABLE " & pRandom & "B"
                ExecuteSQL(sSQL)

            End If

        Catch ex As System.Exception
            ' The message is shown and the exception swallowed; Finally still runs.
            MsgBox(ex.Message, vbCritical, "Error")
        Finally
            If pRandom <> "" Then
                ExecuteSQL("DROP TABLE IF EXISTS " & pRandom & "A")
                ExecuteSQL("DROP TABLE IF EXISTS " & pRandom & "B")
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the user's report rows and opens the report. cboBatasan decides both which builders
    ''' run and which AKHIR filter the report applies afterwards.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click
        Dim strSelect As String

        '-- Bersih-Kan Tabel Transaksi Laporan Jika Proses Refresh / Tombol View di Klik
        ExecuteSQL("DELETE FROM LHUTANGDAGANG WHERE UID='" & SqlText(sUserName) & "'")

        ' The DELETE above removes only the rows of sUserName. Index 3 runs
        ' NewSaldoAwal first and NewTempTable second, and both write into LHUTANGDAGANG. If the
        ' prompt is refused, the report opens with no rows.
        If cboBatasan.SelectedIndex = 1 Then
            ' Index 1 runs NewSaldoAwal alone, without the transaction rows from NewTempTable.
            If MsgBox("Dibutuhkan waktu agak lama untuk menampilkan Saldo Awal." & vbCrLf & _
                      "Apakah ingin tetap dilanjutkan?", vbQuestion + vbYesNo, "Perhatian") = vbYes Then
                '-- Proses Buat Data Dalam Tabel Laporan Saldo Awal
                NewSaldoAwal()
            End If
        ElseIf cboBatasan.SelectedIndex = 2 Then
            '-- Proses Buat Data Dalam Tabel Laporan Dengan Transaksi Di Antara 2 Tanggal
            NewTempTable()
        ElseIf cboBatasan.SelectedIndex = 3 Then
            If MsgBox("Dibutuhkan waktu agak lama untuk menampilkan Saldo Awal." & vbCrLf & _
                      "Apakah ingin tetap dilanjutkan?", vbQuestion + vbYesNo, "Perhatian") = vbYes Then
                '-- Proses Buat Data Dalam Tabel Laporan Saldo Awal
                NewSaldoAwal()
                '-- Proses Buat Data Dalam Tabel Laporan Dengan Transaksi Di Antara 2 Tanggal
                NewTempTable()
            End If
        ElseIf cboBatasan.SelectedIndex = 4 Then
            '-- Proses Buat Data Dalam Tabel Laporan Dengan Transaksi Di Antara 2 Tanggal
            NewTempTable()
        Else
            '-- Proses Buat Data Dalam Tabel Laporan Dengan Transaksi Di Antara 2 Tanggal
            NewTempTable()
        End If

        ' Filter handed to the report, in bracketed field syntax. Doubling single quotes keeps a
        ' user name with an apostrophe from ending the literal early. Rows are kept apart per user
        ' only through UID, since all users share the table.
        strSelect = "[UID]='" & Replace(sUserName, "'", "''") & "' "

        ' Indexes 2 and 3 hide settled rows and index 4 shows only settled ones, matching the
        ' balance tests in NewTempTable. Indexes 0 and 1 add nothing.
        If cboBatasan.SelectedIndex = 2 Then
            strSelect = strSelect + "AND [AKHIR]<>0 "
        ElseIf cboBatasan.SelectedIndex = 3 Then
            strSelect = strSelect + "AND [AKHIR]<>0 "
        ElseIf cboBatasan.SelectedIndex = 4 Then
            strSelect = strSelect + "AND [AKHIR]=0 "
        End If

        frmProgress2.lblInfo.Text = "LOAD REPORT..."
        frmProgress2.lblInfo.Update()
        '-- Menampilkan Laporan
        Dim pField() As String = {"RangeTgl", "NamaPerusahaan", "MERAH"}
        Dim pValue() As String = {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"),
                GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString,
                IIf(chkMerah.Checked = True, "Y", "N")}
        ShowReportRibbon(Application.StartupPath & "\Report\LHutangDagang.repx",
                         strSelect, pField, pValue, _
                         "Print Hutang Dagang", False, True, "",
                         "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "",
                         Nothing)
    End Sub

    Private Sub frmLapHutangDagang_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmLapHutangDagang_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5

        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        ' Default period runs from the first of the current month to now.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

        '-- Jika Menampilkan Nama Toko
        lblToko.Visible = False : txtToko.Visible = False : txtNamaToko.Visible = False
        ' Store fields start hidden and are shown only when bAdaToko is True.
        If bAdaToko = True Then
            lblToko.Visible = True : txtToko.Visible = True : txtNamaToko.Visible = True
        End If

        txtSupp_d.Focus()
    End Sub

    Private Sub frmLapHutangDagang_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize

    End Sub

    Private Sub SimpleButton2_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtSupp_d_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_d.ButtonClick
        ' The code is read from sValues(1), index 1 being where KODE sits in the prompt's column
        ' list, and the SUPP range in NewTempTable compares codes, not names.
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"},
        False, {"NAMA"}, {250, 100, 230},
        {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then

            txtSupp_d.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_d_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSupp_d.KeyDown
        ' Enter moves on to the upper supplier bound; F1 opens the same lookup as the button.
        If e.KeyCode = Keys.Enter Then
            txtSupp_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"},
            False, {"NAMA"}, {250, 100, 230},
            {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then

                txtSupp_d.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same lookup as for the lower bound, filling the upper supplier code, which becomes ZZZ in
    ''' the queries when left blank.
    ''' </summary>
    Private Sub txtSupp_s_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_s.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"},
        False, {"NAMA"}, {250, 100, 230},
        {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then

            txtSupp_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_s_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSupp_s.KeyDown
        ' Enter moves on to the lower document number; F1 opens the same lookup as the button.
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"},
            False, {"NAMA"}, {250, 100, 230},
            {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then

                txtSupp_s.Text = sValues(1)
            End If
        End If
    End Sub

End Class
