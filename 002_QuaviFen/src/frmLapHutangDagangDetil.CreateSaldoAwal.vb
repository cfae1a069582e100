' Builds the opening-balance section of a supplier payables detail report in the
' LHUTANGDAGANGDETIL work table. It first inserts one row per document dated before the start date
' that still has an amount outstanding. It then stages every later payment or debit note up to the
' end date in LHUTANGPIUTANGTEMP. Finally it walks those staged entries invoice by invoice,
' rewriting or duplicating the report rows so that each payment shows a running balance. The steps
' share the form-level sSQL string and must run in this order, because each later step reads what
' the earlier one wrote.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Partial Public Class frmLapHutangDagangDetil
    Inherits XtraForm

    ''' <summary>
    ''' Reads its criteria from the form controls: cboTransaksi, chkKecualiRetur, the start and end
    ''' dates, the supplier and invoice ranges, and the reference text. Any exception closes the
    ''' progress window and is shown in a message box.
    ''' </summary>
    Private Sub CreateSaldoAwal()
        Try
            '=========HITUNG SALDO AWAL=========================================================
            sSQL = "INSERT INTO LHUTANGDAGANGDETIL(SORT1,SORT2,TOKO,NO_FAKTUR,TGL,JTGL,REF,SUPP,SUPPLIER,QTY,AWAL,SALDO,TGL_BAYAR,TIPE_BAYAR," + vbCrLf
            sSQL += "BAYAR_VIA,RETUR,REFUND,POT_HARGA,VOUCHER,BAYAR,LUNAS,SISA,DISC1,DISC2,DISC3,DISC4,DISC5,TOTAL_FAKTUR)" + vbCrLf
            ' SORT1 is the supplier name and SORT2 is the document's year and month, for example
            ' 2024/03. SALDO and TOTAL_FAKTUR take the document's full amount (DEBET), while AWAL
            ' is what remained unpaid before the start date.
            sSQL += "SELECT TB.NAMA AS SORT1,DATE_FORMAT(TA.TGL,'%Y/%m') AS SORT2,TA.CABANG AS TOKO,TA.NO_FAKTUR,TA.TGL,TA.JTGL,TA.REF,TA.SUPP,TB.NAMA AS SUPPLIER,TA.QTY," + vbCrLf
            ' Payment columns start as zero, empty or 'N' here. The second phase fills them in per
            ' payment, and TGL_BAYAR holds today's date until then.
            sSQL += "TA.AWAL AS AWAL,TA.DEBET AS SALDO,DATE(NOW()) AS TGL_BAYAR,TA.TIPE_BAYAR,TA.BAYAR_VIA,0 AS RETUR,0 AS REFUND,0 AS POT_HARGA," + vbCrLf
            sSQL += "'' AS VOUCHER,0 AS BAYAR,'N' AS LUNAS,TA.DEBET AS SISA,TA.DISC1 AS DISC1,TA.DISC2 AS DISC2,TA.DISC3 AS DISC3,TA.DISC4 AS DISC4,TA.DISC5 AS DISC5,TA.DEBET AS TOTAL_FAKTUR FROM(" + vbCrLf
            ' Index 0 unions every payable source. Any other index uses only purchase invoices
            ' (the Else branch).
            If cboTransaksi.SelectedIndex = 0 Then
                sSQL += "SELECT T1.* FROM(" + vbCrLf
                ' Carried-in opening balances: AWAL is SALDO minus the payments plus discounts
                ' dated before the start date. IFNULL turns "no payment" into 0, so an unpaid 500
                ' stays 500.
                sSQL += "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.SALDO-IFNULL(SUM(C.BAYAR+C.DISC),0) AS AWAL,A.SALDO AS DEBET,0 AS KREDIT,0 AS DISC,0 AS QTY,IFNULL(SUM(C.DISC1),0) AS DISC1,IFNULL(SUM(C.DISC2),0) AS DISC2,IFNULL(SUM(C.DISC3),0) AS DISC3,IFNULL(SUM(C.DISC4),0) AS DISC4,IFNULL(SUM(C.DISC5),0) AS DISC5,C.TIPE_BAYAR,C.BAYAR_VIA" + vbCrLf
                sSQL += "FROM THUTANGDAGANGAWAL A" + vbCrLf
                ' Payments are limited to vouchers dated strictly before the start date. Later
                ' payments are handled by the second phase, so they are not subtracted twice.
                sSQL += "LEFT JOIN (SELECT A2.NO_FAKTUR,A2.BAYAR,A2.DISC,A2.DISC1,A2.DISC2,A2.DISC3,A2.DISC4,A2.DISC5,A2.TIPE_BAYAR,(SELECT NAMA FROM MTIPEBAYAR WHERE KODE=A2.TIPE_BAYAR) AS BAYAR_VIA FROM TPEMBAYARANA A1 INNER JOIN TPEMBAYARANB A2 ON A1.VOUCHER=A2.VOUCHER WHERE DATE(A1.TGL)<'" + dtTgl_d.DateTime.ToString("yyyy/MM/dd") + "') C ON A.NO_FAKTUR=C.NO_FAKTUR" + vbCrLf
                sSQL += "GROUP BY A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.SALDO" + vbCrLf
                ' AWAL>0 keeps only documents still owed at the start date; fully paid or overpaid
                ' ones drop out.
                sSQL += ") T1 WHERE T1.AWAL>0 AND DATE(T1.TGL)<'" + dtTgl_d.DateTime.ToString("yyyy/MM/dd") + "'" + vbCrLf
                sSQL += "UNION ALL" + vbCrLf
                sSQL += "SELECT T1.* FROM(" + vbCrLf
                ' Purchase invoices: the inner query sums line quantities per invoice, then AWAL
                ' is NETTO less earlier payments and discounts.
                sSQL += "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO-IFNULL(SUM(C.BAYAR+C.DISC),0) AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC,A.QTY,IFNULL(SUM(C.DISC1),0) AS DISC1,IFNULL(SUM(C.DISC2),0) AS DISC2,IFNULL(SUM(C.DISC3),0) AS DISC3,IFNULL(SUM(C.DISC4),0) AS DISC4,IFNULL(SUM(C.DISC5),0) AS DISC5,C.TIPE_BAYAR,C.BAYAR_VIA" + vbCrLf
                sSQL += "FROM (SELECT A1.CABANG,A1.SUPP,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO,SUM(A2.QTY) AS QTY FROM TBELIA A1 INNER JOIN TBELIB A2 ON A1.NO_FAKTUR=A2.NO_FAKTUR WHERE DATE(A1.TGL)<'" + dtTgl_d.DateTime.ToString("yyyy/MM/dd") + "'"
                sSQL += "GROUP BY A1.CABANG,A1.SUPP,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO) A" + vbCrLf
                sSQL += "LEFT JOIN (SELECT A2.NO_FAKTUR,A2.BAYAR,A2.DISC,A2.DISC1,A2.DISC2,A2.DISC3,A2.DISC4,A2.DISC5,A2.TIPE_BAYAR,(SELECT NAMA FROM MTIPEBAYAR WHERE KODE=A2.TIPE_BAYAR) AS BAYAR_VIA FROM TPEMBAYARANA A1 INNER JOIN TPEMBAYARANB A2 ON A1.VOUCHER=A2.VOUCHER WHERE DATE(A1.TGL)<'" + dtTgl_d.DateTime.ToString("yyyy/MM/dd") + "') C ON A.NO_FAKTUR=C.NO_FAKTUR" + vbCrLf
                sSQL += "GROUP BY A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" + vbCrLf
                sSQL += ") T1 WHERE T1.AWAL>0 AND DATE(T1.TGL)<'" + dtTgl_d.DateTime.ToString("yyyy/MM/dd") + "'" + vbCrLf
                sSQL += "UNION ALL" + vbCrLf
                sSQL += "SELECT T1.* FROM(" + vbCrLf
                ' Received returns (TTERIMARETUR) are treated like invoices, adding a positive
                ' amount that payments reduce.
                sSQL += "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO-IFNULL(SUM(C.BAYAR+C.DISC),0) AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC,A.QTY,IFNULL(SUM(C.DISC1),0) AS DISC1,IFNULL(SUM(C.DISC2),0) AS DISC2,IFNULL(SUM(C.DISC3),0) AS DISC3,IFNULL(SUM(C.DISC4),0) AS DISC4,IFNULL(SUM(C.DISC5),0) AS DISC5,C.TIPE_BAYAR,C.BAYAR_VIA" + vbCrLf
                sSQL += "FROM (SELECT A1.CABANG,A1.SUPP,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO,SUM(A2.QTY) AS QTY FROM TTERIMARETURA A1 INNER JOIN TTERIMARETURB A2 ON A1.NO_FAKTUR=A2.NO_FAKTUR WHERE DATE(A1.TGL)<'" + dtTgl_d.DateTime.ToString("yyyy/MM/dd") + "'"
                sSQL += "GROUP BY A1.CABANG,A1.SUPP,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO) A" + vbCrLf
                sSQL += "LEFT JOIN (SELECT A2.NO_FAKTUR,A2.BAYAR,A2.DISC,A2.DISC1,A2.DISC2,A2.DISC3,A2.DISC4,A2.DISC5,A2.TIPE_BAYAR,(SELECT NAMA FROM MTIPEBAYAR WHERE KODE=A2.TIPE_BAYAR) AS BAYAR_VIA FROM TPEMBAYARANA A1 INNER JOIN TPEMBAYARANB A2 ON A1.VOUCHER=A2.VOUCHER WHERE DATE(A1.TGL)<'" + dtTgl_d.DateTime.ToString("yyyy/MM/dd") + "') C ON A.NO_FAKTUR=C.NO_FAKTUR" + vbCrLf
                sSQL += "GROUP BY A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" + vbCrLf
                sSQL += ") T1 WHERE T1.AWAL>0 AND DATE(T1.TGL)<'" + dtTgl_d.DateTime.ToString("yyyy/MM/dd") + "'" + vbCrLf
                ' Purchase returns are included unless the "exclude returns" box is ticked.
                If chkKecualiRetur.Checked = False Then
                    sSQL += "UNION ALL" + vbCrLf
                    sSQL += "SELECT T1.* FROM(" + vbCrLf
                    ' Returns are reduced by debit-note amounts (DK), and the result is negated so
                    ' they lower the balance. For example, NETTO 100 with 30 already settled gives
                    ' AWAL -70 and DEBET -100.
                    sSQL += "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,(A.NETTO-IFNULL(SUM(C.DK),0))*-1 AS AWAL,A.NETTO*-1 AS DEBET,0 AS KREDIT,0 AS DISC,A.QTY,0 AS DISC1,0 AS DISC2,0 AS DISC3,0 AS DISC4,0 AS DISC5,C.TIPE_BAYAR,C.BAYAR_VIA" + vbCrLf
                    sSQL += "FROM (SELECT A1.CABANG,A1.SUPP,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO,SUM(A2.QTY) AS QTY FROM TRETURBELIA A1 INNER JOIN TRETURBELIB A2 ON A1.NO_FAKTUR=A2.NO_FAKTUR WHERE DATE(A1.TGL)<'" + dtTgl_d.DateTime.ToString("yyyy/MM/dd") + "'"
                    sSQL += "GROUP BY A1.CABANG,A1.SUPP,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO) A" + vbCrLf
                    ' Debit notes are matched by NO_FAKTUR and limited to dates before the start
                    ' date, mirroring the payment subquery.
                    sSQL += "LEFT JOIN (SELECT A2.NO_FAKTUR,A2.DK,A2.TIPE_BAYAR,(SELECT NAMA FROM MTIPEBAYAR WHERE KODE=A2.TIPE_BAYAR) AS BAYAR_VIA FROM TNOTADEBETA A1 INNER JOIN TNOTADEBETB A2 ON A1.VOUCHER=A2.VOUCHER WHERE DATE(A1.TGL)<'" + dtTgl_d.DateTime.ToString("yyyy/MM/dd") + "') C ON A.NO_FAKTUR=C.NO_FAKTUR" + vbCrLf
                    sSQL += "GROUP BY A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" + vbCrLf
                    ' AWAL<>0 rather than >0, because these rows are negative and >0 would discard
                    ' all of them.
                    sSQL += ") T1 WHERE T1.AWAL<>0 AND DATE(T1.TGL)<'" + dtTgl_d.DateTime.ToString("yyyy/MM/dd") + "'" + vbCrLf
                End If
                sSQL += "UNION ALL" + vbCrLf
                sSQL += "SELECT T1.* FROM(" + vbCrLf
                ' Refunds have no due date, so JTGL repeats TGL. Their amount comes from summing
                ' TOTAL over the refund lines.
                sSQL += "SELECT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,(A.NETTO-IFNULL(SUM(C.DK),0))*-1 AS AWAL,A.NETTO*-1 AS DEBET,0 AS KREDIT,0 AS DISC,A.QTY,0 AS DISC1,0 AS DISC2,0 AS DISC3,0 AS DISC4,0 AS DISC5,C.TIPE_BAYAR,C.BAYAR_VIA" + vbCrLf
                sSQL += "FROM" + vbCrLf
                ' NO_NOTA is aliased to NO_FAKTUR so the debit-note join and the outer column list
                ' work unchanged.
                sSQL += "(SELECT TA.CABANG,TA.SUPP,TA.TGL,TA.NO_NOTA AS NO_FAKTUR,TA.REF,SUM(TB.TOTAL) AS NETTO,SUM(TB.QTY) AS QTY FROM TREFUNDBELIA TA INNER JOIN TREFUNDBELIB TB ON TA.NO_NOTA=TB.NO_NOTA WHERE DATE(TA.TGL)<'" + dtTgl_d.DateTime.ToString("yyyy/MM/dd") + "'" + vbCrLf
                sSQL += "GROUP BY TA.CABANG,TA.SUPP,TA.TGL,TA.NO_NOTA,TA.REF) A" + vbCrLf
                sSQL += "LEFT JOIN (SELECT A2.NO_FAKTUR,A2.DK,A2.TIPE_BAYAR,(SELECT NAMA FROM MTIPEBAYAR WHERE KODE=A2.TIPE_BAYAR) AS BAYAR_VIA FROM TNOTADEBETA A1 INNER JOIN TNOTADEBETB A2 ON A1.VOUCHER=A2.VOUCHER WHERE DATE(A1.TGL)<'" + dtTgl_d.DateTime.ToString("yyyy/MM/dd") + "') C ON A.NO_FAKTUR=C.NO_FAKTUR" + vbCrLf
                sSQL += "GROUP BY A.CABANG,A.SUPP,A.TGL,A.NO_FAKTUR,A.REF,A.NETTO" + vbCrLf
                sSQL += ") T1 WHERE T1.AWAL<>0 AND DATE(T1.TGL)<'" + dtTgl_d.DateTime.ToString("yyyy/MM/dd") + "'" + vbCrLf
                ' Service deductions are added only when sVersi is SERVICE or SERVICETOKO.
                Select Case sVersi
                    Case eVersi.SERVICE, eVersi.SERVICETOKO
                        sSQL += "UNION ALL" + vbCrLf
                        sSQL += "SELECT T1.* FROM(" + vbCrLf
                        ' Service deductions have no reference and no lines, so REF is blank and
                        ' QTY is fixed at 1. NILAI_PR is negated like returns.
                        sSQL += "SELECT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,(A.NILAI_PR-IFNULL(SUM(C.DK),0))*-1 AS AWAL,A.NILAI_PR*-1 AS DEBET,0 AS KREDIT,0 AS DISC,1 AS QTY,0 AS DISC1,0 AS DISC2,0 AS DISC3,0 AS DISC4,0 AS DISC5,C.TIPE_BAYAR,C.BAYAR_VIA" + vbCrLf
                        sSQL += "FROM TPOTONGNOTASERVICE2 A" + vbCrLf
                        sSQL += "LEFT JOIN (SELECT A2.NO_FAKTUR,A2.DK,A2.TIPE_BAYAR,(SELECT NAMA FROM MTIPEBAYAR WHERE KODE=A2.TIPE_BAYAR) AS BAYAR_VIA FROM TNOTADEBETA A1 INNER JOIN TNOTADEBETB A2 ON A1.VOUCHER=A2.VOUCHER WHERE DATE(A1.TGL)<'" + dtTgl_d.DateTime.ToString("yyyy/MM/dd") + "') C ON A.NO_FAKTUR=C.NO_FAKTUR" + vbCrLf
                        sSQL += "GROUP BY A.CABANG,A.SUPP,A.TGL,A.NO_FAKTUR,A.NILAI_PR" + vbCrLf
                        sSQL += ") T1 WHERE T1.AWAL<>0 AND DATE(T1.TGL)<'" + dtTgl_d.DateTime.ToString("yyyy/MM/dd") + "'" + vbCrLf
                End Select
            Else
                ' Same purchase-invoice query as the second union branch, used alone.
                sSQL += "SELECT T1.* FROM(" + vbCrLf
                sSQL += "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO-IFNULL(SUM(C.BAYAR+C.DISC),0) AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC,A.QTY,IFNULL(SUM(C.DISC1),0) AS DISC1,IFNULL(SUM(C.DISC2),0) AS DISC2,IFNULL(SUM(C.DISC3),0) AS DISC3,IFNULL(SUM(C.DISC4),0) AS DISC4,IFNULL(SUM(C.DISC5),0) AS DISC5,C.TIPE_BAYAR,C.BAYAR_VIA" + vbCrLf
                sSQL += "FROM (SELECT A1.CABANG,A1.SUPP,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO,SUM(A2.QTY) AS QTY FROM TBELIA A1 INNER JOIN TBELIB A2 ON A1.NO_FAKTUR=A2.NO_FAKTUR WHERE DATE(A1.TGL)<'" + dtTgl_d.DateTime.ToString("yyyy/MM/dd") + "'"
                sSQL += "GROUP BY A1.CABANG,A1.SUPP,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO) A" + vbCrLf
                sSQL += "LEFT JOIN (SELECT A2.NO_FAKTUR,A2.BAYAR,A2.DISC,A2.DISC1,A2.DISC2,A2.DISC3,A2.DISC4,A2.DISC5,A2.TIPE_BAYAR,(SELECT NAMA FROM MTIPEBAYAR WHERE KODE=A2.TIPE_BAYAR) AS BAYAR_VIA FROM TPEMBAYARANA A1 INNER JOIN TPEMBAYARANB A2 ON A1.VOUCHER=A2.VOUCHER WHERE DATE(A1.TGL)<'" + dtTgl_d.DateTime.ToString("yyyy/MM/dd") + "') C ON A.NO_FAKTUR=C.NO_FAKTUR" + vbCrLf
                sSQL += "GROUP BY A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" + vbCrLf
                sSQL += ") T1 WHERE T1.AWAL>0 AND DATE(T1.TGL)<'" + dtTgl_d.DateTime.ToString("yyyy/MM/dd") + "'" + vbCrLf
            End If
            ' The INNER JOIN drops any document whose SUPP has no MSUPPLIER row.
            sSQL += ") TA INNER JOIN MSUPPLIER TB ON TA.SUPP=TB.KODE" + vbCrLf
            sSQL += "WHERE DATE(TA.TGL)<'" + dtTgl_d.DateTime.ToString("yyyy/MM/dd") + "'" + vbCrLf
            ' With no upper supplier code, 'ZZZ' serves as the upper bound. Backslashes are
            ' doubled and quotes doubled so the text stays inside the SQL literal.
            If txtSupp_s.Text = "" Then
                sSQL += "AND TA.SUPP BETWEEN '" + txtSupp_d.Text.Replace("\", "\\").Replace("'", "''") + "' AND 'ZZZ'" + vbCrLf
            Else
                sSQL += "AND TA.SUPP BETWEEN '" + txtSupp_d.Text.Replace("\", "\\").Replace("'", "''") + "' AND '" + txtSupp_s.Text.Replace("\", "\\").Replace("'", "''") + "'" + vbCrLf
            End If
            ' Invoice-number range, with the same 'ZZZ' fallback and escaping as the supplier
            ' range.
            If txtFaktur_s.Text = "" Then
                sSQL += "AND TA.NO_FAKTUR BETWEEN '" + txtFaktur_d.Text.Replace("\", "\\").Replace("'", "''") + "' AND 'ZZZ'" + vbCrLf
            Else
                sSQL += "AND TA.NO_FAKTUR BETWEEN '" + txtFaktur_d.Text.Replace("\", "\\").Replace("'", "''") + "' AND '" + txtFaktur_s.Text.Replace("\", "\\").Replace("'", "''") + "'" + vbCrLf
            End If
            ' A non-empty reference filters by substring. chkKecuali flips it to exclude matching
            ' references instead.
            If txtRef.Text <> "" Then
                If chkKecuali.Checked = False Then
                    sSQL += "AND TA.REF LIKE '%" + txtRef.Text.Replace("\", "\\").Replace("'", "''") + "%' " + vbCrLf
                Else
                    sSQL += "AND TA.REF NOT LIKE '%" + txtRef.Text.Replace("\", "\\").Replace("'", "''") + "%' " + vbCrLf
                End If
            End If
            ' After this, each qualifying document has exactly one report row with an unpaid AWAL
            ' and the full amount in SALDO.
            ExecuteSQL(sSQL)
            ' The staging table is emptied so entries from a previous run do not mix in.
            ExecuteSQL("DELETE FROM LHUTANGPIUTANGTEMP")
            ' Stages one row per payment line, tagged JFORM '1' for payment vouchers and '2' for
            ' debit notes, with the columns later copied into the report rows.
            sSQL = "INSERT INTO LHUTANGPIUTANGTEMP(JFORM,RECNUM,NO_FAKTUR,TGL_BAYAR,TIPE_BAYAR,BAYAR_VIA,RETUR,REFUND,POT_HARGA,VOUCHER,BAYAR,LUNAS,SISA,DISC1,DISC2,DISC3,DISC4,DISC5,TOTAL_FAKTUR)" + vbCrLf
            sSQL += "SELECT TT.* FROM(" + vbCrLf
            sSQL += "SELECT T1.* FROM(" + vbCrLf
            sSQL += "SELECT '1' AS JFORM,TB.* FROM(" + vbCrLf
            ' Documents whose number starts with AP, PI or RI take payments from the TPEMBAYARAN
            ' tables. All other documents take debit notes.
            sSQL += "SELECT * FROM LHUTANGDAGANGDETIL WHERE SUBSTRING(NO_FAKTUR,1,2) IN ('AP','PI','RI')" + vbCrLf
            sSQL += ") TA" + vbCrLf
            sSQL += "LEFT JOIN" + vbCrLf
            ' Payment entries run up to and including the end date, and also cover those before
            ' the start date. This matches the second phase, which starts from the full SALDO
            ' rather than AWAL. The payment's DISC goes into POT_HARGA.
            sSQL += "(SELECT B.RECNUM,B.NO_FAKTUR,A.TGL AS TGL_BAYAR,B.TIPE_BAYAR,C.NAMA AS BAYAR_VIA,0 AS RETUR,0 AS REFUND,B.DISC AS POT_HARGA,A.VOUCHER,B.BAYAR,'N' AS LUNAS,0 AS SISA," + vbCrLf
            sSQL += "B.DISC1,B.DISC2,B.DISC3,B.DISC4,B.DISC5,0 AS TOTAL_FAKTUR FROM TPEMBAYARANA A INNER JOIN TPEMBAYARANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE WHERE DATE(A.TGL)<='" + dtTgl_s.DateTime.ToString("yyyy/MM/dd") + "') TB ON TA.NO_FAKTUR=TB.NO_FAKTUR" + vbCrLf
            ' Only TB's columns are selected, so a document with no payment yields an all-NULL
            ' row. This filter removes it, along with payments whose amount plus discount is zero.
            sSQL += ") T1 WHERE IFNULL(T1.BAYAR+T1.POT_HARGA,0)<>0" + vbCrLf
            sSQL += "UNION ALL" + vbCrLf
            sSQL += "SELECT T1.* FROM(" + vbCrLf
            sSQL += "SELECT '2' AS JFORM,TB.* FROM(" + vbCrLf
            ' The complementary set: every document not matched by the prefix list above.
            sSQL += "SELECT * FROM LHUTANGDAGANGDETIL WHERE SUBSTRING(NO_FAKTUR,1,2) NOT IN ('AP','PI','RI')" + vbCrLf
            sSQL += ") TA" + vbCrLf
            sSQL += "LEFT JOIN" + vbCrLf
            ' Debit-note amounts are negated into BAYAR so that subtracting them moves a negative
            ' balance toward zero. For example, SALDO -100 minus BAYAR -100 gives 0.
            sSQL += "(SELECT B.RECNUM,B.NO_FAKTUR,A.TGL AS TGL_BAYAR,B.TIPE_BAYAR,C.NAMA AS BAYAR_VIA,0 AS RETUR,0 AS REFUND,0 AS POT_HARGA,A.VOUCHER,B.DK*-1 AS BAYAR,'N' AS LUNAS,0 AS SISA," + vbCrLf
            sSQL += "0 AS DISC1,0 AS DISC2,0 AS DISC3,0 AS DISC4,0 AS DISC5,0 AS TOTAL_FAKTUR FROM TNOTADEBETA A INNER JOIN TNOTADEBETB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE WHERE DATE(A.TGL)<='" + dtTgl_s.DateTime.ToString("yyyy/MM/dd") + "') TB ON TA.NO_FAKTUR=TB.NO_FAKTUR" + vbCrLf
            sSQL += ") T1 WHERE IFNULL(T1.BAYAR,0)<>0" + vbCrLf
            ' Sorted by document and then RECNUM, so each document's entries are staged together
            ' in line order.
            sSQL += ") TT ORDER BY TT.NO_FAKTUR,TT.RECNUM" + vbCrLf
            ExecuteSQL(sSQL)
            ' One row per distinct document that has at least one staged payment; only these
            ' documents are reworked.
            sSQL = "SELECT NO_FAKTUR FROM LHUTANGPIUTANGTEMP GROUP BY NO_FAKTUR ORDER BY NO_FAKTUR"
            Dim MyDS As New DataSet
            MyDS = GetDataSet("LHUTANGPIUTANGTEMP", sSQL)
            ' The progress window is shown only when there is work to do. Its maximum equals the
            ' document count, so one step is taken per document.
            If MyDS.Tables("LHUTANGPIUTANGTEMP").Rows.Count > 0 Then
                frmProgress.Show()
                frmProgress.Text = "Hitung Saldo Awal"
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Maximum = MyDS.Tables("LHUTANGPIUTANGTEMP").Rows.Count
                frmProgress.PB.Properties.Step = 1
                frmProgress.PB.Position = 0
                Dim X As Integer
                For X = 0 To MyDS.Tables("LHUTANGPIUTANGTEMP").Rows.Count - 1
                    ' Loads all staged payment rows for the current document, quoting its number
                    ' with the same escaping.
                    sSQL = "SELECT * FROM LHUTANGPIUTANGTEMP WHERE NO_FAKTUR='" + MyDS.Tables("LHUTANGPIUTANGTEMP").Rows(X).Item("NO_FAKTUR").ToString.Replace("\", "\\").Replace("'", "''") + "' "
                    Dim MyDS_Proses As New DataSet
                    MyDS_Proses = GetDataSet("LHUTANGDAGANGDETIL", sSQL)
                    If MyDS_Proses.Tables("LHUTANGDAGANGDETIL").Rows.Count > 0 Then
                        Dim nSaldo As Double
                        ' The starting balance is the document's full amount (SALDO from the first
                        ' insert), not AWAL, because the staged payments include those before the
                        ' start date.
                        nSaldo = GetFieldValue("LHUTANGDAGANGDETIL", "NO_FAKTUR='" + MyDS.Tables("LHUTANGPIUTANGTEMP").Rows(X).Item("NO_FAKTUR").ToString.Replace("\", "\\").Replace("'", "''") + "'", "SALDO", "")
                        Dim Y As Integer
                        For Y = 0 To MyDS_Proses.Tables("LHUTANGDAGANGDETIL").Rows.Count - 1
                            Dim sJForm, sRecnum, sNoFaktur, sTipeBayar, sBayarVia, sVoucher, sLunas As String
                            Dim dTglBayar As Date
                            Dim nRetur, nRefund, nPotHarga, nBayar, nSisa, nDisc1, nDisc2, nDisc3, nDisc4, nDisc5, nTotFaktur As Double
                            sJForm = MyDS_Proses.Tables("LHUTANGDAGANGDETIL").Rows(Y).Item("JFORM").ToString
                            sRecnum = MyDS_Proses.Tables("LHUTANGDAGANGDETIL").Rows(Y).Item("RECNUM").ToString
                            sNoFaktur = MyDS_Proses.Tables("LHUTANGDAGANGDETIL").Rows(Y).Item("NO_FAKTUR").ToString.Replace("\", "\\").Replace("'", "''")
                            dTglBayar = MyDS_Proses.Tables("LHUTANGDAGANGDETIL").Rows(Y).Item("TGL_BAYAR")
                            sTipeBayar = MyDS_Proses.Tables("LHUTANGDAGANGDETIL").Rows(Y).Item("TIPE_BAYAR").ToString.Replace("\", "\\").Replace("'", "''")
                            sBayarVia = MyDS_Proses.Tables("LHUTANGDAGANGDETIL").Rows(Y).Item("BAYAR_VIA").ToString.Replace("\", "\\").Replace("'", "''")
                            nRetur = MyDS_Proses.Tables("LHUTANGDAGANGDETIL").Rows(Y).Item("RETUR")
                            nRefund = MyDS_Proses.Tables("LHUTANGDAGANGDETIL").Rows(Y).Item("REFUND")
                            nPotHarga = MyDS_Proses.Tables("LHUTANGDAGANGDETIL").Rows(Y).Item("POT_HARGA")
                            sVoucher = MyDS_Proses.Tables("LHUTANGDAGANGDETIL").Rows(Y).Item("VOUCHER").ToString.Replace("\", "\\").Replace("'", "''")
                            nBayar = MyDS_Proses.Tables("LHUTANGDAGANGDETIL").Rows(Y).Item("BAYAR")
                            sLunas = MyDS_Proses.Tables("LHUTANGDAGANGDETIL").Rows(Y).Item("LUNAS").ToString.Replace("\", "\\").Replace("'", "''")
                            nDisc1 = MyDS_Proses.Tables("LHUTANGDAGANGDETIL").Rows(Y).Item("DISC1")
                            nDisc2 = MyDS_Proses.Tables("LHUTANGDAGANGDETIL").Rows(Y).Item("DISC2")
                            nDisc3 = MyDS_Proses.Tables("LHUTANGDAGANGDETIL").Rows(Y).Item("DISC3")
                            nDisc4 = MyDS_Proses.Tables("LHUTANGDAGANGDETIL").Rows(Y).Item("DISC4")
                            nDisc5 = MyDS_Proses.Tables("LHUTANGDAGANGDETIL").Rows(Y).Item("DISC5")
                            nTotFaktur = MyDS_Proses.Tables("LHUTANGDAGANGDETIL").Rows(Y).Item("TOTAL_FAKTUR")
                            ' The first payment reuses the existing report row. Each further
                            ' payment gets its own copied row, so one document spans as many rows
                            ' as it has payments.
                            If Y = 0 Then
                                nSaldo = nSaldo - nBayar - nPotHarga
                                sSQL = "UPDATE LHUTANGDAGANGDETIL SET TGL_BAYAR='" + dTglBayar.ToString("yyyy/MM/dd") + "',TIPE_BAYAR='" + sTipeBayar + "',BAYAR_VIA='" + sBayarVia + "'," + vbCrLf
                                ' AWAL is written only on the document's last payment row and is 0
                                ' otherwise, so the remaining amount is counted once. For example,
                                ' with SALDO 1000 and payments of 300, then 200 plus a discount of
                                ' 50, the first row gets SISA 700 and AWAL 0.
                                sSQL = sSQL & "AWAL=" & SqlNum(CDbl(IIf(Y = MyDS_Proses.Tables("LHUTANGDAGANGDETIL").Rows.Count - 1, nSaldo, 0))) & ",POT_HARGA=" & SqlNum(nPotHarga) & ",VOUCHER='" & sVoucher & "',BAYAR=" & SqlNum(nBayar) & ",SISA=" & SqlNum(nSaldo) & ",DISC1=" & SqlNum(nDisc1) & ",DISC2=" & SqlNum(nDisc2) & ",DISC3=" & SqlNum(nDisc3) & ",DISC4=" & SqlNum(nDisc4) & ",DISC5=" & SqlNum(nDisc5) & " WHERE NO_FAKTUR='" & sNoFaktur & "' "
                                ExecuteSQL(sSQL)
                            Else
                                ' Later payment rows copy the descriptive columns from an existing
                                ' row of the same document (LIMIT 1 takes one). QTY is set to 0 so
                                ' quantity is not repeated.
                                sSQL = "INSERT INTO LHUTANGDAGANGDETIL(SORT1,SORT2,TOKO,NO_FAKTUR,TGL,JTGL,REF,SUPP,SUPPLIER,QTY,AWAL,SALDO," + vbCrLf
                                sSQL += "TGL_BAYAR,TIPE_BAYAR,BAYAR_VIA,RETUR,REFUND,POT_HARGA,VOUCHER,BAYAR,LUNAS,SISA,DISC1,DISC2,DISC3,DISC4,DISC5,TOTAL_FAKTUR)" + vbCrLf
                                ' SALDO holds the balance before this payment and SISA the balance
                                ' after it. Continuing the example, the second row gets SALDO 700,
                                ' SISA 450 and AWAL 450.
                                sSQL = sSQL & "SELECT SORT1,SORT2,TOKO,NO_FAKTUR,TGL,JTGL,REF,SUPP,SUPPLIER,0 AS QTY," & SqlNum(CDbl(IIf(Y = MyDS_Proses.Tables("LHUTANGDAGANGDETIL").Rows.Count - 1, nSaldo - nBayar - nPotHarga, 0))) & " AS AWAL," & SqlNum(nSaldo) & " AS SALDO, " & vbCrLf
                                sSQL += "'" & dTglBayar.ToString("yyyy/MM/dd") & "' AS TGL_BAYAR,'" & sTipeBayar & "' AS TIPE_BAYAR,'" & sBayarVia & "' AS BAYAR_VIA," & SqlNum(nRetur) & " AS RETUR," & SqlNum(nRefund) & " AS REFUND," & SqlNum(nPotHarga) & " AS POT_HARGA,'" & sVoucher & "' AS VOUCHER," & SqlNum(nBayar) & " AS BAYAR,'" & sLunas & "' AS LUNAS," & SqlNum(nSaldo - nBayar - nPotHarga) & " AS SISA," & SqlNum(nDisc1) & " AS DISC1," & SqlNum(nDisc2) & " AS DISC2," & SqlNum(nDisc3) & " AS DISC3," & SqlNum(nDisc4) & " AS DISC4," & SqlNum(nDisc5) & " AS DISC5," & SqlNum(nTotFaktur) & " AS TOTAL_FAKTUR " & vbCrLf
                                sSQL += "FROM LHUTANGDAGANGDETIL WHERE NO_FAKTUR='" + sNoFaktur + "' LIMIT 1"
                                ExecuteSQL(sSQL)
                                ' The balance is reduced after building the INSERT, because the
                                ' statement needs both the before and after values. In the Y=0
                                ' branch the reduction happens first instead.
                                nSaldo = nSaldo - nBayar - nPotHarga
                            End If
                            ' The exact-zero check marks every row of the document as paid. It
                            ' runs after each payment, so a later payment that pushes the balance
                            ' past zero does not clear the flag.
                            If nSaldo = 0 Then
                                sSQL = "UPDATE LHUTANGDAGANGDETIL SET LUNAS='Y' WHERE NO_FAKTUR='" + sNoFaktur + "'"
                                ExecuteSQL(sSQL)
                            End If
                        Next
                    End If
                    ' The progress bar advances even when a document's detail query returns no
                    ' rows, so it still reaches its maximum.
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    ' The label shows how many documents remain after this one, followed by the
                    ' current document number.
                    frmProgress.lblInfo.Text = (MyDS.Tables("LHUTANGPIUTANGTEMP").Rows.Count - 1 - X).ToString + ". " + MyDS.Tables("LHUTANGPIUTANGTEMP").Rows(X).Item("NO_FAKTUR").ToString
                    frmProgress.lblInfo.Update()
                Next
                frmProgress.Close()
            End If
        Catch ex As Exception
            ' The progress window is closed here too, so an error partway through the loop does
            ' not leave it open.
            frmProgress.Close()
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
