' Builds the opening-balance rows of the receivables report for the current user in
' LPIUTANGDAGANG, from documents dated before the start date. NewSaldoAwal first builds a shared
' WHERE fragment and a sort expression from the form's filters. It then runs passes that each fill
' a pair of GUID-named work tables: A holds the documents and B holds the payments against them.
' Each pass then aggregates A joined to B into report rows. The sales pass runs first, and the
' credit-note pass runs only when cboTransaksi is at index 0, reusing the same work tables after
' they are emptied. The Finally block drops the work tables again, so a failed step does not leave
' them behind.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors.Controls
Imports MySql.Data.MySqlClient

Partial Public Class frmLapPiutangDagang2
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Reads every filter straight from the form controls and writes through ExecuteSQL with the
    ''' class-level sSQL string. Rows are tagged with sUserName as UID. This method itself deletes
    ''' nothing from LPIUTANGDAGANG, so the rows are only added.
    ''' </summary>
    Private Sub NewSaldoAwal()
        Dim sPelanggan As String
        ' Stays Nothing until the GUID name is built, and the Finally block relies on that to skip
        ' the drops when an earlier step failed.
        Dim sTempTable As String
        Dim sRelasi As String

        Try
            '============================================================================================================================
            '===[SALDO AWAL]=============================================================================================================
            '============================================================================================================================
            sPelanggan = ""
            ' The fragment begins with WHERE, so each source it is appended to carries no WHERE of
            ' its own. Taking only documents dated strictly before dtTgl_d is what makes them
            ' opening balances rather than movements in the period.
            sPelanggan += "WHERE DATE(TGL)<'" + dtTgl_d.DateTime.ToString("yyyy/MM/dd") + "' " + vbCrLf
            ' An empty upper customer code widens the range to 'ZZZ'. For example, a start of
            ' 'C001' with an empty upper field gives BETWEEN 'C001' AND 'ZZZ'.
            If txtSupp_s.Text = "" Then
                sPelanggan += "AND PELANGGAN BETWEEN '" + SqlText(txtSupp_d.Text) + "' AND 'ZZZ'" + vbCrLf
            Else
                sPelanggan += "AND PELANGGAN BETWEEN '" + SqlText(txtSupp_d.Text) + "' AND '" + SqlText(txtSupp_s.Text) + "'" + vbCrLf
            End If
            ' Only the include mode goes into the shared fragment. When chkKecuali is checked, the
            ' exclusion is applied later on the aggregated rows, where both modes are handled.
            If txtSalesman.Text <> "" AndAlso Not chkKecuali.Checked Then
                sPelanggan += "AND SALESMAN='" + SqlText(txtSalesman.Text) + "' " + vbCrLf
            End If
            ' With no start reference the range runs from the empty string to 'ZZZ'. The end
            ' reference is read only when a start is given, and an empty end again falls back to
            ' 'ZZZ'.
            If txtRef.Text = "" Then
                sPelanggan += "AND REF BETWEEN '" + SqlText(txtRef.Text) + "' AND 'ZZZ'" + vbCrLf
            Else
                sPelanggan += "AND REF BETWEEN '" + SqlText(txtRef.Text) + "' AND '" + If(txtRef_s.Text = "", "ZZZ", SqlText(txtRef_s.Text)) + "'" + vbCrLf
            End If

            ' This customer-name lookup stays only when rgTotal.SelectedIndex is outside 0 to 6,
            ' for example -1 with nothing selected. The chosen expression is pasted into both
            ' aggregate queries as SORT1, so it may refer only to columns of the T1 derived table.
            sRelasi = "(SELECT NAMA FROM MPELANGGAN WHERE KODE=T1.RELASI)"
            Select Case rgTotal.SelectedIndex
                Case 0 'NAMA PELANGGAN
                    sRelasi = "T1.NRELASI"
                Case 1 'NAMA KELOMPOK
                    sRelasi = "(SELECT MKLPPELANGGAN.NAMA FROM MKLPPELANGGAN INNER JOIN MPELANGGAN ON MKLPPELANGGAN.KODE=MPELANGGAN.KLP WHERE MPELANGGAN.KODE=T1.RELASI)"
                Case 2 'NAMA SALES
                    sRelasi = "IFNULL(T1.NSALESMAN,'')"
                Case 3 'NO FAKTUR
                    sRelasi = "T1.NO_FAKTUR"
                Case 4 'NO REFERENSI
                    sRelasi = "T1.REF"
                Case 5 'NO TANGGAL
                    ' Dates become yyyy/mm/dd text, so sorting SORT1 as a string still follows
                    ' date order.
                    sRelasi = "date_format(T1.TGL,'%Y/%m/%d')"
                Case 6 'JATUH TEMPO
                    sRelasi = "date_format(T1.JTGL,'%Y/%m/%d')"
            End Select

            frmProgress2.Show()

            '============================================================================================================================
            '===[SALDO AWAL PERSEDIAAN]==================================================================================================
            '============================================================================================================================
            '===CREATE TEMPORARY TABLE===================================================================================================
            frmProgress2.lblInfo.Text = "[SALDO AWAL PENERIMAAN] : Create Temporary Table"
            frmProgress2.lblInfo.Update()
            ' The "N" format gives 32 hex digits without dashes, so the name is a valid identifier
            ' and each run gets its own work tables. The letters A and B are appended to it for
            ' the two tables.
            sTempTable = "TEMPTABLE_" + Guid.NewGuid().ToString("N")
            ' Only the base name is passed here, and the later statements address sTempTable+"A"
            ' and sTempTable+"B".
            TemporaryTable(sTempTable)

            '===INSERT TEMPORARY TABLE===================================================================================================
            frmProgress2.lblInfo.Text = "[SALDO AWAL PENERIMAAN] : Insert Temporary Table A"
            frmProgress2.lblInfo.Update()
            ' Table A gets one row per document with its net amount. The INNER JOIN to MPELANGGAN
            ' drops documents whose customer code has no master record. The LEFT JOIN to MSALESMAN
            ' keeps documents without a known salesman, with NSALESMAN left NULL.
            sSQL = "INSERT INTO " + sTempTable + "A(NO_FAKTUR,TGL,JTGL,REF,RELASI,NRELASI,SALESMAN,NSALESMAN,NETTO)"
            sSQL += "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.PELANGGAN AS RELASI,B.NAMA AS NRELASI,A.SALESMAN,C.NAMA AS NSALESMAN,A.NETTO FROM("
            sSQL += "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,NETTO FROM TJUALA " + sPelanggan + vbCrLf
            ' Index 0 adds sources beyond sales invoices: opening receivables, whose SALDO serves
            ' as NETTO, and TGANTIRETURA documents.
            If cboTransaksi.SelectedIndex = 0 Then
                sSQL += "UNION ALL" + vbCrLf
                sSQL += "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,SALDO AS NETTO FROM TPIUTANGDAGANGAWAL " + sPelanggan + vbCrLf
                sSQL += "UNION ALL" + vbCrLf
                sSQL += "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,NETTO FROM TGANTIRETURA " + sPelanggan + vbCrLf
                'Omset Kocok
                If sVersi = eVersi.vbBiometricNETCUSTOMER2 Or sVersi = eVersi.vbNETCUSTOMER2 Then
                    ' For these two versions, TGANTIRETUR2A rows with positive NETTO count as
                    ' receivables here. TPOTONGNOTA2A totals enter negated, with the document date
                    ' as due date. The negative TGANTIRETUR2A rows are taken in the credit-note
                    ' pass instead.
                    sSQL += "UNION ALL" + vbCrLf
                    sSQL += "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,NETTO FROM TGANTIRETUR2A " + sPelanggan + " AND NETTO>0 " + vbCrLf
                    sSQL += "UNION ALL" + vbCrLf
                    sSQL += "SELECT NO_FAKTUR,TGL,TGL AS JTGL,REF,PELANGGAN,SALESMAN,TOTAL*-1 AS NETTO FROM TPOTONGNOTA2A " + sPelanggan + vbCrLf
                End If
            End If
            sSQL += ") A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE LEFT JOIN MSALESMAN C ON A.SALESMAN=C.KODE"
            ExecuteSQL(sSQL)

            frmProgress2.lblInfo.Text = "[SALDO AWAL PENERIMAAN] : Insert Temporary Table B"
            frmProgress2.lblInfo.Update()
            ' Table B collects payment lines dated up to dtTgl_s. Lines whose TIPE_BAYAR has no
            ' MTIPEBAYAR record are dropped by the inner join.
            sSQL = "INSERT INTO " + sTempTable + "B(NO_FAKTUR,VOUCHER,TGL,REF,TIPE_BAYAR,NTIPE_BAYAR,BAYAR,BIAYA,DISC,DISC1,DISC2,DISC3,DISC4,DISC5,NO_GIRO,UANG_MUKA,FAKTUR_POT_NOTA,SALDO_POT_NOTA)" + vbCrLf
            sSQL += "SELECT B.NO_FAKTUR,A.VOUCHER,A.TGL,A.REF,B.TIPE_BAYAR,C.NAMA AS NTIPE_BAYAR,B.BAYAR,B.BIAYA,B.DISC,B.DISC1,B.DISC2,B.DISC3,B.DISC4,B.DISC5,B.NO_GIRO,B.UANG_MUKA,B.FAKTUR_POT_NOTA,B.SALDO_POT_NOTA FROM TPENERIMAANA A INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE " + vbCrLf
            sSQL += "WHERE DATE(A.TGL)<='" + dtTgl_s.DateTime.ToString("yyyy/MM/dd") + "' " + vbCrLf
            sSQL += "UNION ALL" + vbCrLf
            ' Repeats each payment line that carries FAKTUR_POT_NOTA under that number as
            ' NO_FAKTUR. The same line therefore counts against both its own invoice and the
            ' cut-note document.
            sSQL += "SELECT B.FAKTUR_POT_NOTA AS NO_FAKTUR,A.VOUCHER,A.TGL,A.REF,B.TIPE_BAYAR,C.NAMA AS NTIPE_BAYAR,B.BAYAR,B.BIAYA,B.DISC,B.DISC1,B.DISC2,B.DISC3,B.DISC4,B.DISC5,B.NO_GIRO,B.UANG_MUKA,B.FAKTUR_POT_NOTA,B.SALDO_POT_NOTA FROM TPENERIMAANA A INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE " + vbCrLf
            sSQL += "WHERE IFNULL(B.FAKTUR_POT_NOTA,'')<>'' AND DATE(A.TGL)<='" + dtTgl_s.DateTime.ToString("yyyy/MM/dd") + "' " + vbCrLf
            ExecuteSQL(sSQL)

            frmProgress2.lblInfo.Text = "[SALDO AWAL PENERIMAAN] : Proses Query"
            frmProgress2.lblInfo.Update()
            sSQL = "INSERT INTO LPIUTANGDAGANG(UID,BUKTI,REF,TGL,JTGL,RELASI,NAMA,AWAL,DEBET,KREDIT,AKHIR,SORT1,SORT2,SORT3,DISC,UMUR)" + vbCrLf
            ' Documents prefixed 'PP-' get their payments as DEBET and added to the balance. All
            ' other documents get their payments as KREDIT, as the period pass does, and subtract
            ' them and the discounts in DISC. Example for a non-PP document:
            ' NETTO 1,000,000, BAYAR 600,000, DISC 50,000, BIAYA 10,000 gives AKHIR
            ' 1,000,000-600,000-50,000+10,000 = 360,000.
            sSQL += "SELECT '" + SqlText(sUserName) + "' AS UID,T1.NO_FAKTUR AS BUKTI,T1.REF,T1.TGL,T1.JTGL,T1.RELASI,T1.NRELASI,T1.NETTO AS AWAL,CASE WHEN SUBSTRING(T1.NO_FAKTUR,1,3)='PP-' THEN T1.BAYAR-T1.DISC+T1.BIAYA ELSE 0 END AS DEBET," _
                    & "CASE WHEN SUBSTRING(T1.NO_FAKTUR,1,3)<>'PP-' THEN T1.BAYAR ELSE 0 END AS KREDIT," _
                    & "CASE WHEN SUBSTRING(T1.NO_FAKTUR,1,3)<>'PP-' THEN (T1.NETTO-T1.BAYAR-T1.DISC+T1.BIAYA) ELSE (T1.BAYAR-T1.DISC+T1.BIAYA+T1.NETTO) END AS AKHIR," _
                    & "" + sRelasi + " AS SORT1,'' AS SORT2,IFNULL(T1.NSALESMAN,'') AS SORT3,T1.DISC," _
                    & "DATEDIFF(DATE(NOW()),DATE(T1.TGL)) AS UMUR FROM(" + vbCrLf

            ' The LEFT JOIN keeps documents with no payment, and IFNULL turns their NULL sums into
            ' 0 so the balance arithmetic above does not become NULL. Several payment lines for
            ' one document collapse into one row through the GROUP BY.
            sSQL += "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.RELASI,A.NRELASI,A.SALESMAN,A.NSALESMAN,A.NETTO,B.FAKTUR_POT_NOTA,IFNULL(SUM(B.BAYAR),0) AS BAYAR,IFNULL(SUM(B.DISC),0) AS DISC,IFNULL(SUM(B.BIAYA),0) AS BIAYA " + vbCrLf
            sSQL += "FROM " + sTempTable + "A A" + vbCrLf
            sSQL += "LEFT JOIN " + sTempTable + "B B ON A.NO_FAKTUR=B.NO_FAKTUR " + vbCrLf
            ' Rows with an empty number, a zero net amount or an empty customer never reach the
            ' report.
            sSQL += "WHERE A.NO_FAKTUR<>'' AND A.NETTO<>0 AND A.RELASI<>''" + vbCrLf
            sSQL += "GROUP BY A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.RELASI,A.SALESMAN,A.NETTO" + vbCrLf
            sSQL += ") T1 " + vbCrLf
            ' Settled documents are left out. Example: NETTO 500,000, BAYAR 480,000, DISC 20,000
            ' and BIAYA 0 give 0, so the row is skipped. A PP- document also passes when
            ' BAYAR-DISC+BIAYA differs from NETTO.
            sSQL += "WHERE ((T1.NETTO-T1.BAYAR-T1.DISC+T1.BIAYA)<>0 OR (SUBSTRING(T1.NO_FAKTUR,1,3)='PP-' AND (T1.BAYAR-T1.DISC+T1.BIAYA-T1.NETTO)<>0))" + vbCrLf
            ' Both salesman modes are applied here on T1. In include mode this repeats the
            ' equality already in sPelanggan.
            If txtSalesman.Text <> "" Then
                If chkKecuali.Checked = True Then
                    sSQL += "AND T1.SALESMAN<>'" + SqlText(txtSalesman.Text) + "' " + vbCrLf
                Else
                    sSQL += "AND T1.SALESMAN='" + SqlText(txtSalesman.Text) + "' " + vbCrLf
                End If
            End If
            ' The invoice-number range uses the same 'ZZZ' fallback as the customer range and is
            ' applied to the aggregated document number.
            If txtFaktur_s.Text = "" Then
                sSQL += "AND T1.NO_FAKTUR BETWEEN '" + SqlText(txtFaktur_d.Text) + "' AND 'ZZZ'" + vbCrLf
            Else
                sSQL += "AND T1.NO_FAKTUR BETWEEN '" + SqlText(txtFaktur_d.Text) + "' AND '" + SqlText(txtFaktur_s.Text) + "'" + vbCrLf
            End If
            If txtRef.Text <> "" Then
                sSQL += "AND T1.REF BETWEEN '" + SqlText(txtRef.Text) + "' AND '" + If(txtRef_s.Text = "", "ZZZ", SqlText(txtRef_s.Text)) + "' " + vbCrLf
            End If
            ExecuteSQL(sSQL)

            '===CLEAR TEMPORARY TABLE===================================================================================================
            frmProgress2.lblInfo.Text = "[SALDO AWAL PENERIMAAN] : Clear Temporary Table"
            frmProgress2.lblInfo.Update()
            ' The tables are emptied rather than dropped, so the credit-note pass can refill the
            ' same structure.
            sSQL = "DELETE FROM " + sTempTable + "A"
            ExecuteSQL(sSQL)

            sSQL = "DELETE FROM " + sTempTable + "B"
            ExecuteSQL(sSQL)

            '============================================================================================================================
            '===[SALDO AWAL NOTA KREDIT]=================================================================================================
            '============================================================================================================================
            If cboTransaksi.SelectedIndex = 0 Then
                '===INSERT TEMPORARY TABLE===================================================================================================
                frmProgress2.lblInfo.Text = "[SALDO AWAL NOTA KREDIT] : Insert Temporary Table A"
                frmProgress2.lblInfo.Update()
                ' In this pass table A holds the documents that reduce the receivable: sales
                ' returns, refunds, negative TGANTIRETUR2A rows and TGANTIUANGA documents.
                sSQL = "INSERT INTO " + sTempTable + "A(NO_FAKTUR,TGL,JTGL,REF,RELASI,NRELASI,SALESMAN,NSALESMAN,NETTO)"
                sSQL += "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.PELANGGAN AS RELASI,B.NAMA AS NRELASI,A.SALESMAN,C.NAMA AS NSALESMAN,A.NETTO FROM("
                sSQL += "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,NETTO FROM TRETURJUALA " + sPelanggan + vbCrLf
                sSQL += "UNION ALL" + vbCrLf
                ' Refund notes are summed from their lines into one NETTO per note. This source
                ' gets only the date and customer filters, not the salesman or reference filters,
                ' and its salesman is empty.
                sSQL += "SELECT F1.NO_NOTA AS NO_FAKTUR,F1.TGL,F1.TGL AS JTGL,F1.REF,F1.PELANGGAN,'' AS SALESMAN,SUM(F2.TOTAL) AS NETTO FROM TREFUNDJUALA F1 INNER JOIN TREFUNDJUALB F2 ON F1.NO_NOTA=F2.NO_NOTA WHERE DATE(F1.TGL)<'" + dtTgl_d.DateTime.ToString("yyyy/MM/dd") + "' "

                If txtSupp_s.Text = "" Then
                    sSQL += "AND F1.PELANGGAN BETWEEN '" + SqlText(txtSupp_d.Text) + "' AND 'ZZZ' "
                Else
                    sSQL += "AND F1.PELANGGAN BETWEEN '" + SqlText(txtSupp_d.Text) + "' AND '" + SqlText(txtSupp_s.Text) + "' "
                End If
                ' Grouping by the note's header columns yields one row per refund note, with
                ' F1.TGL returned twice, the second time as JTGL.
                sSQL += "GROUP BY F1.NO_NOTA,F1.TGL,F1.REF,F1.PELANGGAN" + vbCrLf
                sSQL += "UNION ALL" + vbCrLf
                sSQL += "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,NETTO FROM TGANTIRETUR2A " + sPelanggan + " And NETTO<0 " + vbCrLf
                sSQL += "UNION ALL" + vbCrLf
                ' TGANTIUANGA builds its own date, customer and reference conditions without the
                ' salesman condition, and its rows carry an empty salesman.
                sSQL += "SELECT NO_FAKTUR,TGL,TGL AS JTGL,REF,PELANGGAN,'' AS SALESMAN,NETTO FROM TGANTIUANGA WHERE DATE(TGL)<'" + dtTgl_d.DateTime.ToString("yyyy/MM/dd") + "' " + vbCrLf

                If txtSupp_s.Text = "" Then
                    sSQL += "AND PELANGGAN BETWEEN '" + SqlText(txtSupp_d.Text) + "' AND 'ZZZ' "
                Else
                    sSQL += "AND PELANGGAN BETWEEN '" + SqlText(txtSupp_d.Text) + "' AND '" + SqlText(txtSupp_s.Text) + "' "
                End If
                If txtRef.Text = "" Then
                    sSQL += "AND REF BETWEEN '" + SqlText(txtRef.Text) + "' AND 'ZZZ'" + vbCrLf
                Else
                    sSQL += "AND REF BETWEEN '" + SqlText(txtRef.Text) + "' AND '" + If(txtRef_s.Text = "", "ZZZ", SqlText(txtRef_s.Text)) + "'" + vbCrLf
                End If
                sSQL += ") A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE LEFT JOIN MSALESMAN C ON A.SALESMAN=C.KODE"
                ExecuteSQL(sSQL)

                frmProgress2.lblInfo.Text = "[SALDO AWAL NOTA KREDIT] : Insert Temporary Table B"
                frmProgress2.lblInfo.Update()
                sSQL = "INSERT INTO " + sTempTable + "B(NO_FAKTUR,VOUCHER,TGL,REF,TIPE_BAYAR,NTIPE_BAYAR,BAYAR,BIAYA,DISC,DISC1,DISC2,DISC3,DISC4,DISC5,NO_GIRO,UANG_MUKA,FAKTUR_POT_NOTA,SALDO_POT_NOTA)" + vbCrLf
                ' Credit-note lines put DK into BAYAR and fix every discount and fee column to
                ' zero, so in the aggregate only BAYAR moves the balance.
                sSQL += "SELECT B.NO_FAKTUR,A.VOUCHER,A.TGL,A.REF,B.TIPE_BAYAR,C.NAMA AS NTIPE_BAYAR,B.DK AS BAYAR,0 AS BIAYA,0 AS DISC,0 AS DISC1,0 AS DISC2,0 AS DISC3,0 AS DISC4,0 AS DISC5,'' AS NO_GIRO,'' AS UANG_MUKA,'' AS FAKTUR_POT_NOTA,0 AS SALDO_POT_NOTA FROM TNOTAKREDITA A INNER JOIN TNOTAKREDITB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE " + vbCrLf
                sSQL += "WHERE DATE(A.TGL)<='" + dtTgl_s.DateTime.ToString("yyyy/MM/dd") + "' " + vbCrLf
                ExecuteSQL(sSQL)

                frmProgress2.lblInfo.Text = "[SALDO AWAL NOTA KREDIT] : Proses Query"
                frmProgress2.lblInfo.Update()
                sSQL = "INSERT INTO LPIUTANGDAGANG(UID,BUKTI,REF,TGL,JTGL,RELASI,NAMA,AWAL,DEBET,KREDIT,AKHIR,SORT1,SORT2,SORT3,DISC,UMUR)" + vbCrLf
                ' Amounts are moved to the credit side: AWAL is NETTO negated and AKHIR is
                ' BAYAR-NETTO. Example: a return with NETTO 200,000 and DK 50,000 gives AWAL
                ' -200,000, DEBET 50,000 and AKHIR -150,000.
                sSQL += "SELECT '" + SqlText(sUserName) + "' AS UID,T1.NO_FAKTUR AS BUKTI,T1.REF,T1.TGL,T1.JTGL,T1.RELASI,T1.NRELASI,T1.NETTO*-1 AS AWAL,T1.BAYAR AS DEBET,0 AS KREDIT,T1.BAYAR-T1.NETTO AS AKHIR," _
                        & "" + sRelasi + " AS SORT1,'' AS SORT2,IFNULL(T1.NSALESMAN,'') AS SORT3,T1.DISC," _
                        & "DATEDIFF(DATE(NOW()),DATE(T1.TGL)) AS UMUR FROM(" + vbCrLf

                sSQL += "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.RELASI,A.NRELASI,A.SALESMAN,A.NSALESMAN,A.NETTO,IFNULL(SUM(B.BAYAR),0) AS BAYAR,IFNULL(SUM(B.DISC),0) AS DISC,IFNULL(SUM(B.BIAYA),0) AS BIAYA " + vbCrLf
                sSQL += "FROM " + sTempTable + "A A" + vbCrLf
                sSQL += "LEFT JOIN " + sTempTable + "B B ON A.NO_FAKTUR=B.NO_FAKTUR " + vbCrLf
                sSQL += "WHERE A.NO_FAKTUR<>'' AND A.NETTO<>0 AND A.RELASI<>''" + vbCrLf
                sSQL += "GROUP BY A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.RELASI,A.SALESMAN,A.NETTO" + vbCrLf
                sSQL += ") T1 " + vbCrLf
                ' Since DISC and BIAYA are zero in this pass, the test reduces to NETTO differing
                ' from BAYAR.
                sSQL += "WHERE (T1.NETTO-T1.BAYAR-T1.DISC+T1.BIAYA)<>0" + vbCrLf
                ' Refund and TGANTIUANGA rows have an empty SALESMAN, so include mode drops them
                ' and exclude mode keeps them.
                If txtSalesman.Text <> "" Then
                    If chkKecuali.Checked = True Then
                        sSQL += "AND T1.SALESMAN<>'" + SqlText(txtSalesman.Text) + "' " + vbCrLf
                    Else
                        sSQL += "AND T1.SALESMAN='" + SqlText(txtSalesman.Text) + "' " + vbCrLf
                    End If
                End If
                If txtFaktur_s.Text = "" Then
                    sSQL += "AND T1.NO_FAKTUR BETWEEN '" + SqlText(txtFaktur_d.Text) + "' AND 'ZZZ'" + vbCrLf
                Else
                    sSQL += "AND T1.NO_FAKTUR BETWEEN '" + SqlText(txtFaktur_d.Text) + "' AND '" + SqlText(txtFaktur_s.Text) + "'" + vbCrLf
                End If
                If txtRef.Text <> "" Then
                    sSQL += "AND T1.REF BETWEEN '" + SqlText(txtRef.Text) + "' AND '" + If(txtRef_s.Text = "", "ZZZ", SqlText(txtRef_s.Text)) + "' " + vbCrLf
                End If
                ExecuteSQL(sSQL)

                '===CLEAR TEMPORARY TABLE===================================================================================================
                frmProgress2.lblInfo.Text = "[SALDO AWAL NOTA KREDIT] : Clear Temporary Table"
                frmProgress2.lblInfo.Update()
                ' Dropping here ends the credit-note pass. When that pass is skipped, the tables
                ' are left for the Finally block.
                sSQL = "DROP TABLE " + sTempTable + "A"
                ExecuteSQL(sSQL)
                sSQL = "DROP TABLE " + sTempTable + "B"
                ExecuteSQL(sSQL)
            End If
        Catch ex As Exception
            ' A failure in any step shows its message and stops the remaining steps, while rows
            ' already inserted into LPIUTANGDAGANG stay.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            ' VB string comparison treats Nothing as equal to "", so a failure before the name was
            ' built skips the drops. IF EXISTS keeps the drops harmless after the credit-note pass
            ' has already removed the tables.
            If sTempTable <> "" Then
                ExecuteSQL("DROP TABLE IF EXISTS " + sTempTable + "A")
                ExecuteSQL("DROP TABLE IF EXISTS " + sTempTable + "B")
            End If
        End Try

    End Sub
End Class
