' Builds the opening-balance rows of a receivables detail report in LPIUTANGDETIL and then spreads
' later settlements over them. The first statement inserts one row per document dated before
' dtTgl_d whose remaining amount passes the filters, unioning several source tables chosen by
' cboTransaksi, chkKecualiRetur and sVersi, and then filtering by customer, document number and
' REF ranges. The second statement refills LHUTANGPIUTANGTEMP with every settlement line up to
' dtTgl_s for those documents. A per-document loop then walks those lines, updating the first row
' and inserting one row per further line with a running balance. The class-level sSQL is reused
' for every statement, and frmProgress shows the loop's progress.
Imports DevExpress.XtraReports.UI
Imports BELREVEX.CELLULAR

Partial Public Class frmLapPiutangDagangDetil
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs three phases in a fixed order: the insert into LPIUTANGDETIL must finish before
    ''' LHUTANGPIUTANGTEMP is built from it, and both must finish before the loop reads them. Any
    ''' exception stops the remaining phases, and the rows already written stay in the tables.
    ''' </summary>
    Private Sub CreateSaldoAwalxxx()
        Try
            ' The column list must match the outer SELECT position by position. The outer SELECT
            ' reads the union alias TA, whose branches must all yield the same columns in the same
            ' order.
            sSQL = "INSERT INTO LPIUTANGDETIL(SORT1,SORT2,TOKO,NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,NAMA_PELANGGAN,QTY,AWAL,SALDO,TGL_BAYAR,TIPE_BAYAR," & vbCrLf
            sSQL += "BAYAR_VIA,RETUR,REFUND,POT_HARGA,VOUCHER,BAYAR,LUNAS,SISA,DISC1,DISC2,DISC3,DISC4,DISC5,TOTAL_FAKTUR)" & vbCrLf
            ' SORT1 repeats the customer name and SORT2 holds TGL as year and month joined by a
            ' slash. SALDO, SISA and TOTAL_FAKTUR all receive the full DEBET amount. AWAL receives
            ' the amount still open before dtTgl_d. TGL_BAYAR holds the server date until the loop
            ' below overwrites it.
            sSQL += "SELECT TB.NAMA AS SORT1,DATE_FORMAT(TA.TGL,'%Y/%m') AS SORT2,TA.CABANG AS TOKO,TA.NO_FAKTUR,TA.TGL,TA.JTGL,TA.REF,TA.PELANGGAN,TB.NAMA AS NAMA_PELANGGAN,TA.QTY," & vbCrLf
            sSQL += "TA.AWAL AS AWAL,TA.DEBET AS SALDO,DATE(NOW()) AS TGL_BAYAR,TA.TIPE_BAYAR,TA.BAYAR_VIA,0 AS RETUR,0 AS REFUND,0 AS POT_HARGA," & vbCrLf
            sSQL += "'' AS VOUCHER,0 AS BAYAR,'N' AS LUNAS,TA.DEBET AS SISA,TA.DISC1 AS DISC1,TA.DISC2 AS DISC2,TA.DISC3 AS DISC3,TA.DISC4 AS DISC4,TA.DISC5 AS DISC5,TA.DEBET AS TOTAL_FAKTUR FROM(" & vbCrLf
            sSQL += "SELECT T1.* FROM(" & vbCrLf
            ' Each branch groups a document with its receipt lines. The IFNULL gives a document
            ' with no receipts an AWAL equal to NETTO. With NETTO 1000 and receipt lines (BAYAR
            ' 300, DISC 0) and (BAYAR 200, DISC 50), AWAL is 1000-550=450. TIPE_BAYAR and
            ' BAYAR_VIA are outside the GROUP BY, so they come from one of the grouped receipt
            ' rows.
            sSQL += "SELECT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO-IFNULL(SUM(C.BAYAR+C.DISC),0) AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC,A.QTY,IFNULL(SUM(C.DISC1),0) AS DISC1,IFNULL(SUM(C.DISC2),0) AS DISC2,IFNULL(SUM(C.DISC3),0) AS DISC3,IFNULL(SUM(C.DISC4),0) AS DISC4,IFNULL(SUM(C.DISC5),0) AS DISC5,C.TIPE_BAYAR,C.BAYAR_VIA" & vbCrLf
            ' The inner subquery collapses TJUALB lines into a total QTY per TJUALA document. This
            ' keeps the later join with receipts from multiplying the receipt sums by the number
            ' of item lines.
            sSQL += "FROM (SELECT A1.CABANG,A1.PELANGGAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO,SUM(A2.QTY) AS QTY FROM TJUALA A1 INNER JOIN TJUALB A2 ON A1.NO_FAKTUR=A2.NO_FAKTUR WHERE DATE(A1.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "'"
            sSQL += "GROUP BY A1.CABANG,A1.PELANGGAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO) A" & vbCrLf
            ' Receipt lines are limited to vouchers dated strictly before dtTgl_d. As a result,
            ' AWAL is the balance at the start of the period, not at its end.
            sSQL += "LEFT JOIN (SELECT A2.NO_FAKTUR,A2.BAYAR,A2.DISC,A2.DISC1,A2.DISC2,A2.DISC3,A2.DISC4,A2.DISC5,A2.TIPE_BAYAR,(SELECT NAMA FROM MTIPEBAYAR WHERE KODE=A2.TIPE_BAYAR) AS BAYAR_VIA FROM TPENERIMAANA A1 INNER JOIN TPENERIMAANB A2 ON A1.VOUCHER=A2.VOUCHER WHERE DATE(A1.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "') C ON A.NO_FAKTUR=C.NO_FAKTUR" & vbCrLf
            sSQL += "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
            ' AWAL>0 drops documents that were fully settled, or settled beyond their amount,
            ' before the start date. The date test on TGL is repeated outside the subquery.
            sSQL += ") T1 WHERE T1.AWAL>0 AND DATE(T1.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            ' Only the first cboTransaksi entry adds the further sources. Any other selection
            ' keeps the TJUALA/TJUALB branch alone.
            If cboTransaksi.SelectedIndex = 0 Then
                sSQL += "UNION ALL" & vbCrLf
                sSQL += "SELECT T1.* FROM(" & vbCrLf
                ' TPIUTANGDAGANGAWAL rows carry their amount in SALDO and have no item lines, so
                ' QTY is fixed at 0. Their receipts are matched by NO_FAKTUR in the same way as
                ' the other branches.
                sSQL += "SELECT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.SALDO-IFNULL(SUM(C.BAYAR+C.DISC),0) AS AWAL,A.SALDO AS DEBET,0 AS KREDIT,0 AS DISC,0 AS QTY,IFNULL(SUM(C.DISC1),0) AS DISC1,IFNULL(SUM(C.DISC2),0) AS DISC2,IFNULL(SUM(C.DISC3),0) AS DISC3,IFNULL(SUM(C.DISC4),0) AS DISC4,IFNULL(SUM(C.DISC5),0) AS DISC5,C.TIPE_BAYAR,C.BAYAR_VIA" & vbCrLf
                sSQL += "FROM TPIUTANGDAGANGAWAL A" & vbCrLf
                sSQL += "LEFT JOIN (SELECT A2.NO_FAKTUR,A2.BAYAR,A2.DISC,A2.DISC1,A2.DISC2,A2.DISC3,A2.DISC4,A2.DISC5,A2.TIPE_BAYAR,(SELECT NAMA FROM MTIPEBAYAR WHERE KODE=A2.TIPE_BAYAR) AS BAYAR_VIA FROM TPENERIMAANA A1 INNER JOIN TPENERIMAANB A2 ON A1.VOUCHER=A2.VOUCHER WHERE DATE(A1.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "') C ON A.NO_FAKTUR=C.NO_FAKTUR" & vbCrLf
                sSQL += "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.SALDO" & vbCrLf
                sSQL += ") T1 WHERE T1.AWAL>0 AND DATE(T1.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                sSQL += "UNION ALL" & vbCrLf
                sSQL += "SELECT T1.* FROM(" & vbCrLf
                ' Same pattern as the first branch, applied to TGANTIRETURA/TGANTIRETURB
                ' documents.
                sSQL += "SELECT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO-IFNULL(SUM(C.BAYAR+C.DISC),0) AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC,A.QTY,IFNULL(SUM(C.DISC1),0) AS DISC1,IFNULL(SUM(C.DISC2),0) AS DISC2,IFNULL(SUM(C.DISC3),0) AS DISC3,IFNULL(SUM(C.DISC4),0) AS DISC4,IFNULL(SUM(C.DISC5),0) AS DISC5,C.TIPE_BAYAR,C.BAYAR_VIA" & vbCrLf
                sSQL += "FROM (SELECT A1.CABANG,A1.PELANGGAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO,SUM(A2.QTY) AS QTY FROM TGANTIRETURA A1 INNER JOIN TGANTIRETURB A2 ON A1.NO_FAKTUR=A2.NO_FAKTUR WHERE DATE(A1.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "'"
                sSQL += "GROUP BY A1.CABANG,A1.PELANGGAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO) A" & vbCrLf
                sSQL += "LEFT JOIN (SELECT A2.NO_FAKTUR,A2.BAYAR,A2.DISC,A2.DISC1,A2.DISC2,A2.DISC3,A2.DISC4,A2.DISC5,A2.TIPE_BAYAR,(SELECT NAMA FROM MTIPEBAYAR WHERE KODE=A2.TIPE_BAYAR) AS BAYAR_VIA FROM TPENERIMAANA A1 INNER JOIN TPENERIMAANB A2 ON A1.VOUCHER=A2.VOUCHER WHERE DATE(A1.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "') C ON A.NO_FAKTUR=C.NO_FAKTUR" & vbCrLf
                sSQL += "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                sSQL += ") T1 WHERE T1.AWAL>0 AND DATE(T1.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                ' Unless chkKecualiRetur is checked, TRETURJUAL documents are added with negated
                ' amounts. With NETTO 500 and credit lines whose DK totals 200, DEBET is -500 and
                ' AWAL is -(500-200) = -300. For that reason this branch filters on AWAL<>0
                ' instead of AWAL>0.
                If chkKecualiRetur.Checked = False Then
                    sSQL += "UNION ALL" & vbCrLf
                    sSQL += "SELECT T1.* FROM(" & vbCrLf
                    sSQL += "SELECT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,(A.NETTO-IFNULL(SUM(C.DK),0))*-1 AS AWAL,A.NETTO*-1 AS DEBET,0 AS KREDIT,0 AS DISC,A.QTY,0 AS DISC1,0 AS DISC2,0 AS DISC3,0 AS DISC4,0 AS DISC5,C.TIPE_BAYAR,C.BAYAR_VIA" & vbCrLf
                    sSQL += "FROM (SELECT A1.CABANG,A1.PELANGGAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO,SUM(A2.QTY) AS QTY FROM TRETURJUALA A1 INNER JOIN TRETURJUALB A2 ON A1.NO_FAKTUR=A2.NO_FAKTUR WHERE DATE(A1.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "'"
                    sSQL += "GROUP BY A1.CABANG,A1.PELANGGAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO) A" & vbCrLf
                    sSQL += "LEFT JOIN (SELECT A2.NO_FAKTUR,A2.DK,A2.TIPE_BAYAR,(SELECT NAMA FROM MTIPEBAYAR WHERE KODE=A2.TIPE_BAYAR) AS BAYAR_VIA FROM TNOTAKREDITA A1 INNER JOIN TNOTAKREDITB A2 ON A1.VOUCHER=A2.VOUCHER WHERE DATE(A1.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "') C ON A.NO_FAKTUR=C.NO_FAKTUR" & vbCrLf
                    sSQL += "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                    sSQL += ") T1 WHERE T1.AWAL<>0 AND DATE(T1.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                End If
                sSQL += "UNION ALL" & vbCrLf
                sSQL += "SELECT T1.* FROM(" & vbCrLf
                ' TREFUNDJUAL rows have no NETTO column, so NETTO is the sum of TB.TOTAL. NO_NOTA
                ' is renamed NO_FAKTUR so that TNOTAKREDITB lines can match it. JTGL repeats TGL,
                ' and the amounts are negated as in the return branch.
                sSQL += "SELECT A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,(A.NETTO-IFNULL(SUM(C.DK),0))*-1 AS AWAL,A.NETTO*-1 AS DEBET,0 AS KREDIT,0 AS DISC,A.QTY,0 AS DISC1,0 AS DISC2,0 AS DISC3,0 AS DISC4,0 AS DISC5,C.TIPE_BAYAR,C.BAYAR_VIA" & vbCrLf
                sSQL += "FROM" & vbCrLf
                sSQL += "(SELECT TA.CABANG,TA.PELANGGAN,TA.TGL,TA.NO_NOTA AS NO_FAKTUR,TA.REF,SUM(TB.TOTAL) AS NETTO,SUM(TB.QTY) AS QTY FROM TREFUNDJUALA TA INNER JOIN TREFUNDJUALB TB ON TA.NO_NOTA=TB.NO_NOTA WHERE DATE(TA.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                sSQL += "GROUP BY TA.CABANG,TA.PELANGGAN,TA.TGL,TA.NO_NOTA,TA.REF) A" & vbCrLf
                sSQL += "LEFT JOIN (SELECT A2.NO_FAKTUR,A2.DK,A2.TIPE_BAYAR,(SELECT NAMA FROM MTIPEBAYAR WHERE KODE=A2.TIPE_BAYAR) AS BAYAR_VIA FROM TNOTAKREDITA A1 INNER JOIN TNOTAKREDITB A2 ON A1.VOUCHER=A2.VOUCHER WHERE DATE(A1.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "') C ON A.NO_FAKTUR=C.NO_FAKTUR" & vbCrLf
                sSQL += "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                sSQL += ") T1 WHERE T1.AWAL<>0 AND DATE(T1.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                sSQL += "UNION ALL" & vbCrLf
                sSQL += "SELECT T1.* FROM(" & vbCrLf
                ' Only TPOSA rows with STATUS 'BAYAR' are included, and the amount taken is
                ' TOTAL_HARGA-TOTAL_BAYAR. With 800 and 500, DEBET is 300, and a later receipt of
                ' BAYAR 100 with DISC 0 gives AWAL 200. CABANG and REF are empty literals. INV
                ' becomes NO_FAKTUR.
                sSQL += "SELECT '' AS CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.INV AS NO_FAKTUR,'' AS REF,(A.TOTAL_HARGA-A.TOTAL_BAYAR)-IFNULL(SUM(C.BAYAR+C.DISC),0) AS AWAL,(A.TOTAL_HARGA-A.TOTAL_BAYAR) AS DEBET,0 AS KREDIT,IFNULL(SUM(C.DISC),0) AS DISC,A.QTY,0 AS DISC1,0 AS DISC2,0 AS DISC3,0 AS DISC4,0 AS DISC5,C.TIPE_BAYAR,C.BAYAR_VIA" & vbCrLf
                ' This inner subquery has no date condition. The date limit comes only from the
                ' outer WHERE on T1.TGL and the final WHERE on TA.TGL.
                sSQL += "FROM (SELECT A1.STATUS,A1.PELANGGAN,A1.TGL,A1.INV,A1.TOTAL_HARGA,A1.TOTAL_BAYAR,SUM(A2.QTY) AS QTY FROM TPOSA A1 INNER JOIN TPOSB A2 ON A1.INV=A2.INV GROUP BY A1.STATUS,A1.PELANGGAN,A1.TGL,A1.INV,A1.TOTAL_HARGA,A1.TOTAL_BAYAR) A" & vbCrLf
                sSQL += "LEFT JOIN (SELECT A2.NO_FAKTUR,A2.BAYAR,A2.DISC,A2.TIPE_BAYAR,(SELECT NAMA FROM MTIPEBAYAR WHERE KODE=A2.TIPE_BAYAR) AS BAYAR_VIA FROM TPENERIMAANA A1 INNER JOIN TPENERIMAANB A2 ON A1.VOUCHER=A2.VOUCHER WHERE DATE(A1.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "') C ON A.INV=C.NO_FAKTUR" & vbCrLf
                sSQL += "WHERE A.STATUS='BAYAR' GROUP BY A.PELANGGAN,A.TGL,A.INV,A.TOTAL_HARGA,A.TOTAL_BAYAR" & vbCrLf
                sSQL += ") T1 WHERE T1.AWAL>0 AND DATE(T1.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                ' Two more sources are added only when sVersi is eVersi.APOTIK or
                ' eVersi.TOKO_OBAT, and only inside the cboTransaksi index 0 case.
                Select Case sVersi
                    Case eVersi.APOTIK, eVersi.TOKO_OBAT
                        sSQL += "UNION ALL" & vbCrLf
                        sSQL += "SELECT T1.* FROM(" & vbCrLf
                        sSQL += "SELECT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO-IFNULL(SUM(C.BAYAR+C.DISC),0) AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC,A.QTY,IFNULL(SUM(C.DISC1),0) AS DISC1,IFNULL(SUM(C.DISC2),0) AS DISC2,IFNULL(SUM(C.DISC3),0) AS DISC3,IFNULL(SUM(C.DISC4),0) AS DISC4,IFNULL(SUM(C.DISC5),0) AS DISC5,C.TIPE_BAYAR,C.BAYAR_VIA" & vbCrLf
                        ' TPENGEMBALIANSERVICEA documents total their QTY from
                        ' TPENGEMBALIANSERVICEC and use TGL as JTGL. They are then treated like
                        ' the first branch, with receipts subtracted and only AWAL>0 kept.
                        sSQL += "FROM (SELECT A1.CABANG,A1.PELANGGAN,A1.TGL,A1.TGL AS JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO,SUM(A2.QTY) AS QTY FROM TPENGEMBALIANSERVICEA A1 INNER JOIN TPENGEMBALIANSERVICEC A2 ON A1.NO_FAKTUR=A2.NO_FAKTUR WHERE DATE(A1.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "'"
                        sSQL += "GROUP BY A1.CABANG,A1.PELANGGAN,A1.TGL,A1.NO_FAKTUR,A1.REF,A1.NETTO) A" & vbCrLf
                        sSQL += "LEFT JOIN (SELECT A2.NO_FAKTUR,A2.BAYAR,A2.DISC,A2.DISC1,A2.DISC2,A2.DISC3,A2.DISC4,A2.DISC5,A2.TIPE_BAYAR,(SELECT NAMA FROM MTIPEBAYAR WHERE KODE=A2.TIPE_BAYAR) AS BAYAR_VIA FROM TPENERIMAANA A1 INNER JOIN TPENERIMAANB A2 ON A1.VOUCHER=A2.VOUCHER WHERE DATE(A1.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "') C ON A.NO_FAKTUR=C.NO_FAKTUR" & vbCrLf
                        sSQL += "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                        sSQL += ") T1 WHERE T1.AWAL>0 AND DATE(T1.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                        sSQL += "UNION ALL" & vbCrLf
                        sSQL += "SELECT T1.* FROM(" & vbCrLf
                        ' TPOTONGNOTASERVICE rows contribute the negated NILAI_PR, reduced by
                        ' matching TNOTAKREDITB DK sums. QTY is fixed at 1, and AWAL<>0 keeps
                        ' nonzero negative balances.
                        sSQL += "SELECT A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,(A.NILAI_PR-IFNULL(SUM(C.DK),0))*-1 AS AWAL,A.NILAI_PR*-1 AS DEBET,0 AS KREDIT,0 AS DISC,1 AS QTY,0 AS DISC1,0 AS DISC2,0 AS DISC3,0 AS DISC4,0 AS DISC5,C.TIPE_BAYAR,C.BAYAR_VIA" & vbCrLf
                        sSQL += "FROM TPOTONGNOTASERVICE A" & vbCrLf
                        sSQL += "LEFT JOIN (SELECT A2.NO_FAKTUR,A2.DK,A2.TIPE_BAYAR,(SELECT NAMA FROM MTIPEBAYAR WHERE KODE=A2.TIPE_BAYAR) AS BAYAR_VIA FROM TNOTAKREDITA A1 INNER JOIN TNOTAKREDITB A2 ON A1.VOUCHER=A2.VOUCHER WHERE DATE(A1.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "') C ON A.NO_FAKTUR=C.NO_FAKTUR" & vbCrLf
                        sSQL += "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.NO_FAKTUR,A.NILAI_PR" & vbCrLf
                        sSQL += ") T1 WHERE T1.AWAL<>0 AND DATE(T1.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                End Select
            End If
            ' The inner join with MPELANGGAN drops any row whose PELANGGAN has no KODE there.
            ' TB.NAMA supplies both SORT1 and NAMA_PELANGGAN.
            sSQL += ") TA INNER JOIN MPELANGGAN TB ON TA.PELANGGAN=TB.KODE" & vbCrLf
            sSQL += "WHERE DATE(TA.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            ' With no upper customer code, 'ZZZ' serves as the upper bound. Codes that sort after
            ' 'ZZZ' are therefore left out. SqlText wraps every user-typed value placed inside
            ' quotes.
            If txtSupp_s.Text = "" Then
                sSQL += "AND TA.PELANGGAN BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL += "AND TA.PELANGGAN BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND '" & SqlText(txtSupp_s.Text) & "'" & vbCrLf
            End If
            ' The document-number range follows the same rule: an empty txtFaktur_s means the
            ' upper bound is 'ZZZ'.
            If txtFaktur_s.Text = "" Then
                sSQL += "AND TA.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL += "AND TA.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "'" & vbCrLf
            End If
            ' A non-empty txtRef adds a substring match on REF. With chkKecuali checked, it keeps
            ' rows whose REF does not contain the text instead.
            If txtRef.Text <> "" Then
                If chkKecuali.Checked = False Then
                    sSQL += "AND TA.REF LIKE '%" & SqlText(txtRef.Text) & "%' " & vbCrLf
                Else
                    sSQL += "AND TA.REF NOT LIKE '%" & SqlText(txtRef.Text) & "%' " & vbCrLf
                End If
            End If
            ' Rows are appended to whatever LPIUTANGDETIL already holds, since nothing here
            ' deletes from it first.
            ExecuteSQL(sSQL)

            ' The temporary table is emptied so that the grouping and per-document reads below see
            ' only this run's settlement lines.
            ExecuteSQL("DELETE FROM LHUTANGPIUTANGTEMP")
            ' The 19 target columns are JFORM followed by the 18 columns of the TB subqueries.
            ' Only TB columns are selected from each join, so unmatched LPIUTANGDETIL rows produce
            ' nulls.
            sSQL = "INSERT INTO LHUTANGPIUTANGTEMP(JFORM,RECNUM,NO_FAKTUR,TGL_BAYAR,TIPE_BAYAR,BAYAR_VIA,RETUR,REFUND,POT_HARGA,VOUCHER,BAYAR,LUNAS,SISA,DISC1,DISC2,DISC3,DISC4,DISC5,TOTAL_FAKTUR)" & vbCrLf
            sSQL += "SELECT TT.* FROM(" & vbCrLf
            sSQL += "SELECT T1.* FROM(" & vbCrLf
            ' JFORM '1' covers documents whose NO_FAKTUR starts with AR, SI or RS. These are
            ' paired with TPENERIMAAN lines dated up to and including dtTgl_s, with BAYAR taken as
            ' paid and DISC as POT_HARGA.
            sSQL += "SELECT '1' AS JFORM,TB.* FROM(" & vbCrLf
            sSQL += "SELECT * FROM LPIUTANGDETIL WHERE SUBSTRING(NO_FAKTUR,1,2) IN ('AR','SI','RS')" & vbCrLf
            sSQL += ") TA" & vbCrLf
            sSQL += "LEFT JOIN" & vbCrLf
            sSQL += "(SELECT B.RECNUM,B.NO_FAKTUR,A.TGL AS TGL_BAYAR,B.TIPE_BAYAR,C.NAMA AS BAYAR_VIA,0 AS RETUR,0 AS REFUND,B.DISC AS POT_HARGA,A.VOUCHER,B.BAYAR,'N' AS LUNAS,0 AS SISA," & vbCrLf
            sSQL += "B.DISC1,B.DISC2,B.DISC3,B.DISC4,B.DISC5,0 AS TOTAL_FAKTUR FROM TPENERIMAANA A INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE WHERE DATE(A.TGL)<='" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "') TB ON TA.NO_FAKTUR=TB.NO_FAKTUR" & vbCrLf
            ' A document without matching lines yields a NULL sum here, which IFNULL turns into 0,
            ' so the row is dropped. A line whose BAYAR+DISC is zero is dropped as well.
            sSQL += ") T1 WHERE IFNULL(T1.BAYAR+T1.POT_HARGA,0)<>0" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT T1.* FROM(" & vbCrLf
            ' Every other prefix gets JFORM '2' and is paired with TNOTAKREDIT lines, with BAYAR
            ' set to -DK. A negative balance of -500 with DK 200 then moves to -500-(-200) = -300
            ' in the loop.
            sSQL += "SELECT '2' AS JFORM,TB.* FROM(" & vbCrLf
            sSQL += "SELECT * FROM LPIUTANGDETIL WHERE SUBSTRING(NO_FAKTUR,1,2) NOT IN ('AR','SI','RS')" & vbCrLf
            sSQL += ") TA" & vbCrLf
            sSQL += "LEFT JOIN" & vbCrLf
            sSQL += "(SELECT B.RECNUM,B.NO_FAKTUR,A.TGL AS TGL_BAYAR,B.TIPE_BAYAR,C.NAMA AS BAYAR_VIA,0 AS RETUR,0 AS REFUND,0 AS POT_HARGA,A.VOUCHER,B.DK*-1 AS BAYAR,'N' AS LUNAS,0 AS SISA," & vbCrLf
            sSQL += "0 AS DISC1,0 AS DISC2,0 AS DISC3,0 AS DISC4,0 AS DISC5,0 AS TOTAL_FAKTUR FROM TNOTAKREDITA A INNER JOIN TNOTAKREDITB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE WHERE DATE(A.TGL)<='" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "') TB ON TA.NO_FAKTUR=TB.NO_FAKTUR" & vbCrLf
            sSQL += ") T1 WHERE IFNULL(T1.BAYAR,0)<>0" & vbCrLf
            ' Sorting by NO_FAKTUR and RECNUM sets the order in which the lines are inserted into
            ' LHUTANGPIUTANGTEMP.
            sSQL += ") TT ORDER BY TT.NO_FAKTUR,TT.RECNUM" & vbCrLf
            ExecuteSQL(sSQL)

            ' Gives one row per document that has at least one settlement line. Documents without
            ' lines keep the values written by the first insert.
            sSQL = "SELECT NO_FAKTUR FROM LHUTANGPIUTANGTEMP GROUP BY NO_FAKTUR ORDER BY NO_FAKTUR"
            Dim DS1 As New DataSet
            DS1 = GetDataSet("LHUTANGPIUTANGTEMP", sSQL)
            ' When no document has a line, the progress form is never shown and the method ends
            ' after the two inserts.
            If DS1.Tables("LHUTANGPIUTANGTEMP").Rows.Count > 0 Then
                frmProgress.Show()
                frmProgress.Text = "Hitung Saldo Awal"
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Maximum = DS1.Tables("LHUTANGPIUTANGTEMP").Rows.Count
                frmProgress.PB.Properties.Step = 1
                frmProgress.PB.Position = 0
                For a As Integer = 0 To DS1.Tables("LHUTANGPIUTANGTEMP").Rows.Count - 1
                    ' The query reads LHUTANGPIUTANGTEMP. The name "LPIUTANGDETIL" passed to
                    ' GetDataSet is only the table label inside DS2.
                    sSQL = "SELECT * FROM LHUTANGPIUTANGTEMP WHERE NO_FAKTUR='" & SqlText(DS1.Tables("LHUTANGPIUTANGTEMP").Rows(a).Item("NO_FAKTUR").ToString) & "' "
                    Dim DS2 As New DataSet
                    DS2 = GetDataSet("LPIUTANGDETIL", sSQL)
                    If DS2.Tables("LPIUTANGDETIL").Rows.Count > 0 Then
                        ' The running balance starts from SALDO, which holds the full document
                        ' amount and not AWAL. Every line up to dtTgl_s is therefore replayed,
                        ' including those before dtTgl_d.
                        Dim dSaldoAwal As Double = GetFieldValue("LPIUTANGDETIL", "NO_FAKTUR='" & SqlText(DS1.Tables("LHUTANGPIUTANGTEMP").Rows(a).Item("NO_FAKTUR").ToString) & "'", "SALDO", "")
                        For b As Integer = 0 To DS2.Tables("LPIUTANGDETIL").Rows.Count - 1
                            Dim JFORM As String = DS2.Tables("LPIUTANGDETIL").Rows(b).Item("JFORM").ToString
                            Dim RECNUM As String = DS2.Tables("LPIUTANGDETIL").Rows(b).Item("RECNUM").ToString
                            Dim NO_FAKTUR As String = DS2.Tables("LPIUTANGDETIL").Rows(b).Item("NO_FAKTUR").ToString
                            Dim TGL_BAYAR As Date = DS2.Tables("LPIUTANGDETIL").Rows(b).Item("TGL_BAYAR")
                            Dim TIPE_BAYAR As String = DS2.Tables("LPIUTANGDETIL").Rows(b).Item("TIPE_BAYAR").ToString
                            Dim BAYAR_VIA As String = DS2.Tables("LPIUTANGDETIL").Rows(b).Item("BAYAR_VIA").ToString
                            Dim RETUR As Double = DS2.Tables("LPIUTANGDETIL").Rows(b).Item("RETUR")
                            Dim REFUND As Double = DS2.Tables("LPIUTANGDETIL").Rows(b).Item("REFUND")
                            Dim POT_HARGA As Double = DS2.Tables("LPIUTANGDETIL").Rows(b).Item("POT_HARGA")
                            Dim VOUCHER As String = DS2.Tables("LPIUTANGDETIL").Rows(b).Item("VOUCHER").ToString
                            Dim BAYAR As Double = DS2.Tables("LPIUTANGDETIL").Rows(b).Item("BAYAR")
                            Dim LUNAS As String = DS2.Tables("LPIUTANGDETIL").Rows(b).Item("LUNAS").ToString
                            Dim DISC1 As Double = DS2.Tables("LPIUTANGDETIL").Rows(b).Item("DISC1")
                            Dim DISC2 As Double = DS2.Tables("LPIUTANGDETIL").Rows(b).Item("DISC2")
                            Dim DISC3 As Double = DS2.Tables("LPIUTANGDETIL").Rows(b).Item("DISC3")
                            Dim DISC4 As Double = DS2.Tables("LPIUTANGDETIL").Rows(b).Item("DISC4")
                            Dim DISC5 As Double = DS2.Tables("LPIUTANGDETIL").Rows(b).Item("DISC5")
                            Dim TOTAL_FAKTUR As Double = DS2.Tables("LPIUTANGDETIL").Rows(b).Item("TOTAL_FAKTUR")
                            ' The first line updates every LPIUTANGDETIL row with this NO_FAKTUR.
                            ' SISA becomes the balance after the line. AWAL gets that balance only
                            ' if this line is also the last; otherwise it gets 0. With SALDO 1000
                            ' and one line of BAYAR 300, both SISA and AWAL become 700.
                            If b = 0 Then
                                dSaldoAwal = dSaldoAwal - BAYAR - POT_HARGA
                                sSQL = "UPDATE LPIUTANGDETIL SET TGL_BAYAR='" & TGL_BAYAR.ToString("yyyy/MM/dd") & "',TIPE_BAYAR='" & SqlText(TIPE_BAYAR) & "',BAYAR_VIA='" & SqlText(BAYAR_VIA) & "'," & vbCrLf
                                sSQL += "AWAL=" & NumInv(IIf(b = DS2.Tables("LPIUTANGDETIL").Rows.Count - 1, dSaldoAwal, 0)) & ",POT_HARGA=" & NumInv(POT_HARGA) & ",VOUCHER='" & SqlText(VOUCHER) & "',BAYAR=" & NumInv(BAYAR) & ",SISA=" & NumInv(dSaldoAwal) & ",DISC1=" & NumInv(DISC1) & ",DISC2=" & NumInv(DISC2) & ",DISC3=" & NumInv(DISC3) & ",DISC4=" & NumInv(DISC4) & ",DISC5=" & NumInv(DISC5) & " WHERE NO_FAKTUR='" & SqlText(NO_FAKTUR) & "' "
                                ExecuteSQL(sSQL)
                            Else
                                sSQL = "INSERT INTO LPIUTANGDETIL(SORT1,SORT2,TOKO,NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,NAMA_PELANGGAN,QTY,AWAL,SALDO," & vbCrLf
                                sSQL += "TGL_BAYAR,TIPE_BAYAR,BAYAR_VIA,RETUR,REFUND,POT_HARGA,VOUCHER,BAYAR,LUNAS,SISA,DISC1,DISC2,DISC3,DISC4,DISC5,TOTAL_FAKTUR)" & vbCrLf
                                sSQL += "SELECT SORT1,SORT2,TOKO,NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,NAMA_PELANGGAN,0 AS QTY," & NumInv(IIf(b = DS2.Tables("LPIUTANGDETIL").Rows.Count - 1, dSaldoAwal - BAYAR - POT_HARGA, 0)) & " AS AWAL," & NumInv(dSaldoAwal) & " AS SALDO, " & vbCrLf
                                sSQL += "'" & TGL_BAYAR.ToString("yyyy/MM/dd") & "' AS TGL_BAYAR,'" & SqlText(TIPE_BAYAR) & "' AS TIPE_BAYAR,'" & SqlText(BAYAR_VIA) & "' AS BAYAR_VIA," & NumInv(RETUR) & " AS RETUR," & NumInv(REFUND) & " AS REFUND," & NumInv(POT_HARGA) & " AS POT_HARGA,'" & SqlText(VOUCHER) & "' AS VOUCHER," & NumInv(BAYAR) & " AS BAYAR,'" & SqlText(LUNAS) & "' AS LUNAS," & NumInv(dSaldoAwal - BAYAR - POT_HARGA) & " AS SISA," & NumInv(DISC1) & " AS DISC1," & NumInv(DISC2) & " AS DISC2," & NumInv(DISC3) & " AS DISC3," & NumInv(DISC4) & " AS DISC4," & NumInv(DISC5) & " AS DISC5," & NumInv(TOTAL_FAKTUR) & " AS TOTAL_FAKTUR " & vbCrLf
                                sSQL += "FROM LPIUTANGDETIL WHERE NO_FAKTUR='" & SqlText(NO_FAKTUR) & "' LIMIT 1"
                                ExecuteSQL(sSQL)
                                ' The balance is reduced only after the statement is built,
                                ' because the SQL above needs both the before and after values.
                                dSaldoAwal = dSaldoAwal - BAYAR - POT_HARGA
                            End If
                            ' Only an exact zero balance marks the document settled, and it then
                            ' marks every row for that NO_FAKTUR with LUNAS 'Y'. A balance that
                            ' later leaves zero does not reset the flag.
                            If dSaldoAwal = 0 Then
                                sSQL = "UPDATE LPIUTANGDETIL SET LUNAS='Y' WHERE NO_FAKTUR='" & SqlText(NO_FAKTUR) & "'"
                                ExecuteSQL(sSQL)
                            End If
                        Next
                    End If
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    ' The label counts down: with 10 documents, the first pass shows 9 followed by
                    ' the document number.
                    frmProgress.lblInfo.Text = DS1.Tables("LHUTANGPIUTANGTEMP").Rows.Count - 1 - a & ". " & DS1.Tables("LHUTANGPIUTANGTEMP").Rows(a).Item("NO_FAKTUR").ToString
                    frmProgress.lblInfo.Update()
                Next
                frmProgress.Close()
            End If

        Catch ex As Exception
            ' The progress form is closed here as well, so it does not stay open when a statement
            ' or conversion fails. The exception message is shown to the user.
            frmProgress.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
