' Rebuilds a detailed supplier payables listing for the date range chosen on the form, in two
' stages. First it empties LHUTANGPIUTANGTEMP and fills it with one INSERT ... SELECT. That query
' unions per-invoice rows from several source tables, depending on cboTransaksi, chkKecualiRetur
' and sVersi. Each row is netted against payments or debit notes dated in the range, joined to
' MSUPPLIER, and filtered by the supplier, invoice and reference inputs. Second, it walks the temp
' rows invoice by invoice and inserts them into LHUTANGDAGANGDETIL with a running balance, setting
' LUNAS to 'Y' when that balance reaches zero. The shared sSQL string is reassigned for every
' statement, so each statement must be fully built before ExecuteSQL runs.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient

Partial Public Class frmLapHutangDagangDetil
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Every filter comes from form controls: dtTgl_d and dtTgl_s form an inclusive range compared
    ''' against DATE(...) so time parts are ignored, and the supplier, invoice and reference boxes
    ''' narrow the result further.
    ''' </summary>
    Private Sub createTempTable()
        Try
            ' Clears the staging table so rows from an earlier run cannot join the invoice
            ' grouping in the second stage.
            ExecuteSQL("DELETE FROM LHUTANGPIUTANGTEMP")
            ' The column list must stay in the same order as the outer SELECT list below, since
            ' INSERT ... SELECT matches columns by position.
            sSQL = "INSERT INTO LHUTANGPIUTANGTEMP(SORT1,SORT2,TOKO,NO_FAKTUR,TGL,JTGL,REF,SUPP,SUPPLIER,QTY,AWAL,SALDO,TGL_BAYAR,TIPE_BAYAR," & vbCrLf
            sSQL += "BAYAR_VIA,RETUR,REFUND,POT_HARGA,VOUCHER,BAYAR,LUNAS,SISA,DISC1,DISC2,DISC3,DISC4,DISC5,TOTAL_FAKTUR)" & vbCrLf
            ' SORT1 is the supplier name and SORT2 is the invoice date as four-digit year, slash,
            ' two-digit month, giving the report its grouping keys.
            sSQL += "SELECT TB.NAMA AS SORT1,DATE_FORMAT(TA.TGL,'%Y/%m') AS SORT2,TA.CABANG AS TOKO,TA.NO_FAKTUR,TA.TGL,TA.JTGL,TA.REF,TA.SUPP,TB.NAMA AS SUPPLIER,TA.QTY," & vbCrLf
            ' AWAL, SALDO, SISA and TOTAL_FAKTUR all start from the branch's SALDO. BAYAR and
            ' POT_HARGA carry the in-range settlements. TGL_BAYAR is the current date, RETUR and
            ' REFUND are 0, VOUCHER is empty, and LUNAS starts as 'N'.
            sSQL += "TA.SALDO AS AWAL,TA.SALDO AS SALDO,DATE(NOW()) AS TGL_BAYAR,TA.TIPE_BAYAR,TA.BAYAR_VIA,0 AS RETUR,0 AS REFUND,TA.DISC AS POT_HARGA," & vbCrLf
            sSQL += "'' AS VOUCHER,TA.BAYAR AS BAYAR,'N' AS LUNAS,TA.SALDO AS SISA,TA.DISC1 AS DISC1,TA.DISC2 AS DISC2,TA.DISC3 AS DISC3,TA.DISC4 AS DISC4,TA.DISC5 AS DISC5,TA.SALDO AS TOTAL_FAKTUR FROM(" & vbCrLf
            ' Index 0 unions every source table below. Any other index takes only the
            ' TBELIA/TBELIB branch in the Else part.
            If cboTransaksi.SelectedIndex = 0 Then

                sSQL += "SELECT T1.* FROM(" & vbCrLf
                ' Groups per invoice so each source yields one row per NO_FAKTUR. IFNULL turns the
                ' NULLs from an unmatched LEFT JOIN into 0, so an invoice with no payment in range
                ' still appears with BAYAR 0.
                sSQL += "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.SALDO-IFNULL(SUM(C.BAYAR+C.DISC),0) AS AWAL,A.SALDO AS SALDO,IFNULL(SUM(C.BAYAR),0) AS BAYAR,IFNULL(SUM(C.DISC),0) AS DISC,0 AS QTY,IFNULL(SUM(C.DISC1),0) AS DISC1,IFNULL(SUM(C.DISC2),0) AS DISC2,IFNULL(SUM(C.DISC3),0) AS DISC3,IFNULL(SUM(C.DISC4),0) AS DISC4,IFNULL(SUM(C.DISC5),0) AS DISC5,C.TIPE_BAYAR,C.BAYAR_VIA" & vbCrLf
                sSQL += "FROM THUTANGDAGANGAWAL A" & vbCrLf
                ' Payment lines from TPEMBAYARANB are joined to their TPEMBAYARANA header by
                ' VOUCHER, limited to headers dated in the range, with BAYAR_VIA looked up from
                ' MTIPEBAYAR by code. They match the invoice on NO_FAKTUR alone.
                sSQL += "LEFT JOIN (SELECT A2.NO_FAKTUR,A2.BAYAR,A2.DISC,A2.DISC1,A2.DISC2,A2.DISC3,A2.DISC4,A2.DISC5,A2.TIPE_BAYAR,(SELECT NAMA FROM MTIPEBAYAR WHERE KODE=A2.TIPE_BAYAR) AS BAYAR_VIA FROM TPEMBAYARANA A1 INNER JOIN TPEMBAYARANB A2 ON A1.VOUCHER=A2.VOUCHER WHERE DATE(A1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "') C ON A.NO_FAKTUR=C.NO_FAKTUR" & vbCrLf
                sSQL += "GROUP BY A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.SALDO" & vbCrLf
                ' THUTANGDAGANGAWAL is not date-filtered inside the subquery, so this outer
                ' condition is what limits those rows to the range.
                sSQL += ") T1 WHERE DATE(T1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                sSQL += "UNION ALL" & vbCrLf

                sSQL += "SELECT T1.* FROM(" & vbCrLf
                sSQL += "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO-IFNULL(SUM(C.BAYAR+C.DISC),0) AS AWAL,A.NETTO AS SALDO,IFNULL(SUM(C.BAYAR),0) AS BAYAR,IFNULL(SUM(C.DISC),0) AS DISC,A.QTY,IFNULL(SUM(C.DISC1),0) AS DISC1,IFNULL(SUM(C.DISC2),0) AS DISC2,IFNULL(SUM(C.DISC3),0) AS DISC3,IFNULL(SUM(C.DISC4),0) AS DISC4,IFNULL(SUM(C.DISC5),0) AS DISC5,C.TIPE_BAYAR,C.BAYAR_VIA" & vbCrLf
                sSQL += "FROM "
                ' Line quantities are summed before the payment join. Joining lines and payments
                ' together would repeat each line once per payment and inflate QTY.
                sSQL += "(SELECT A1.CABANG,A1.SUPP,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO,SUM(A2.QTY) AS QTY FROM TBELIA A1 INNER JOIN TBELIB A2 ON A1.NO_FAKTUR=A2.NO_FAKTUR WHERE DATE(A1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'"
                sSQL += "GROUP BY A1.CABANG,A1.SUPP,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO) A" & vbCrLf
                sSQL += "LEFT JOIN (SELECT A2.NO_FAKTUR,A2.BAYAR,A2.DISC,A2.DISC1,A2.DISC2,A2.DISC3,A2.DISC4,A2.DISC5,A2.TIPE_BAYAR,(SELECT NAMA FROM MTIPEBAYAR WHERE KODE=A2.TIPE_BAYAR) AS BAYAR_VIA FROM TPEMBAYARANA A1 INNER JOIN TPEMBAYARANB A2 ON A1.VOUCHER=A2.VOUCHER WHERE DATE(A1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "') C ON A.NO_FAKTUR=C.NO_FAKTUR" & vbCrLf
                sSQL += "GROUP BY A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                sSQL += ") T1 WHERE DATE(T1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                sSQL += "UNION ALL" & vbCrLf

                ' Same shape as the TBELIA branch, reading TTERIMARETURA/TTERIMARETURB. The
                ' amounts keep their positive sign.
                sSQL += "SELECT T1.* FROM(" & vbCrLf
                sSQL += "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO-IFNULL(SUM(C.BAYAR+C.DISC),0) AS AWAL,A.NETTO AS SALDO,IFNULL(SUM(C.BAYAR),0) AS BAYAR,IFNULL(SUM(C.DISC),0) AS DISC,A.QTY,IFNULL(SUM(C.DISC1),0) AS DISC1,IFNULL(SUM(C.DISC2),0) AS DISC2,IFNULL(SUM(C.DISC3),0) AS DISC3,IFNULL(SUM(C.DISC4),0) AS DISC4,IFNULL(SUM(C.DISC5),0) AS DISC5,C.TIPE_BAYAR,C.BAYAR_VIA" & vbCrLf
                sSQL += "FROM (SELECT A1.CABANG,A1.SUPP,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO,SUM(A2.QTY) AS QTY FROM TTERIMARETURA A1 INNER JOIN TTERIMARETURB A2 ON A1.NO_FAKTUR=A2.NO_FAKTUR WHERE DATE(A1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'"
                sSQL += "GROUP BY A1.CABANG,A1.SUPP,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO) A" & vbCrLf
                sSQL += "LEFT JOIN (SELECT A2.NO_FAKTUR,A2.BAYAR,A2.DISC,A2.DISC1,A2.DISC2,A2.DISC3,A2.DISC4,A2.DISC5,A2.TIPE_BAYAR,(SELECT NAMA FROM MTIPEBAYAR WHERE KODE=A2.TIPE_BAYAR) AS BAYAR_VIA FROM TPEMBAYARANA A1 INNER JOIN TPEMBAYARANB A2 ON A1.VOUCHER=A2.VOUCHER WHERE DATE(A1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "') C ON A.NO_FAKTUR=C.NO_FAKTUR" & vbCrLf
                sSQL += "GROUP BY A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                sSQL += ") T1 WHERE DATE(T1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf

                ' With chkKecualiRetur checked, the TRETURBELIA/TRETURBELIB rows are left out of
                ' the union entirely.
                If chkKecualiRetur.Checked = False Then
                    sSQL += "UNION ALL" & vbCrLf

                    sSQL += "SELECT T1.* FROM(" & vbCrLf
                    ' Amounts are negated so these rows reduce the supplier total, and settlement
                    ' comes from TNOTADEBETB.DK with all discounts fixed at 0. For example, NETTO
                    ' 200 and DK 50 give SALDO -200, BAYAR -50 and AWAL -150.
                    sSQL += "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,(A.NETTO-IFNULL(SUM(C.DK),0))*-1 AS AWAL,A.NETTO*-1 AS SALDO,IFNULL(SUM(C.DK),0)*-1 AS BAYAR,0 AS DISC,A.QTY,0 AS DISC1,0 AS DISC2,0 AS DISC3,0 AS DISC4,0 AS DISC5,C.TIPE_BAYAR,C.BAYAR_VIA" & vbCrLf
                    sSQL += "FROM (SELECT A1.CABANG,A1.SUPP,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO,SUM(A2.QTY) AS QTY FROM TRETURBELIA A1 INNER JOIN TRETURBELIB A2 ON A1.NO_FAKTUR=A2.NO_FAKTUR WHERE DATE(A1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'"
                    sSQL += "GROUP BY A1.CABANG,A1.SUPP,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO) A" & vbCrLf
                    ' Debit-note lines are joined to their TNOTADEBETA header by VOUCHER and
                    ' limited to headers dated in the range, like the payment subquery.
                    sSQL += "LEFT JOIN (SELECT A2.NO_FAKTUR,A2.DK,A2.TIPE_BAYAR,(SELECT NAMA FROM MTIPEBAYAR WHERE KODE=A2.TIPE_BAYAR) AS BAYAR_VIA FROM TNOTADEBETA A1 INNER JOIN TNOTADEBETB A2 ON A1.VOUCHER=A2.VOUCHER WHERE DATE(A1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "') C ON A.NO_FAKTUR=C.NO_FAKTUR" & vbCrLf
                    sSQL += "GROUP BY A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                    sSQL += ") T1 WHERE DATE(T1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf

                End If

                sSQL += "UNION ALL" & vbCrLf

                sSQL += "SELECT T1.* FROM(" & vbCrLf
                ' JTGL is filled with TGL for these rows, and the same negation as the branch
                ' above applies.
                sSQL += "SELECT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,(A.NETTO-IFNULL(SUM(C.DK),0))*-1 AS AWAL,A.NETTO*-1 AS SALDO,IFNULL(SUM(C.DK),0)*-1 AS BAYAR,0 AS DISC,A.QTY,0 AS DISC1,0 AS DISC2,0 AS DISC3,0 AS DISC4,0 AS DISC5,C.TIPE_BAYAR,C.BAYAR_VIA" & vbCrLf
                sSQL += "FROM" & vbCrLf
                ' NO_NOTA is renamed to NO_FAKTUR so the debit-note join and the later per-invoice
                ' grouping can match it. NETTO here is the sum of line TOTAL values.
                sSQL += "(SELECT TA.CABANG,TA.SUPP,TA.TGL,TA.NO_NOTA AS NO_FAKTUR,TA.REF,SUM(TB.TOTAL) AS NETTO,SUM(TB.QTY) AS QTY FROM TREFUNDBELIA TA INNER JOIN TREFUNDBELIB TB ON TA.NO_NOTA=TB.NO_NOTA WHERE DATE(TA.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                sSQL += "GROUP BY TA.CABANG,TA.SUPP,TA.TGL,TA.NO_NOTA,TA.REF) A" & vbCrLf
                sSQL += "LEFT JOIN (SELECT A2.NO_FAKTUR,A2.DK,A2.TIPE_BAYAR,(SELECT NAMA FROM MTIPEBAYAR WHERE KODE=A2.TIPE_BAYAR) AS BAYAR_VIA FROM TNOTADEBETA A1 INNER JOIN TNOTADEBETB A2 ON A1.VOUCHER=A2.VOUCHER WHERE DATE(A1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "') C ON A.NO_FAKTUR=C.NO_FAKTUR" & vbCrLf
                sSQL += "GROUP BY A.CABANG,A.SUPP,A.TGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                sSQL += ") T1 WHERE DATE(T1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf

                ' Only the RETAIL and SERVICE values of sVersi add the TPOTONGNOTASERVICE2 rows;
                ' any other value leaves the union as built so far.
                Select Case sVersi
                    Case eVersi.RETAIL, eVersi.SERVICE
                        sSQL += "UNION ALL" & vbCrLf

                        sSQL += "SELECT T1.* FROM(" & vbCrLf
                        ' NILAI_PR is negated like the other reducing branches. REF is an empty
                        ' string and QTY is fixed at 1, and the table is grouped directly because
                        ' it has no line table to pre-aggregate.
                        sSQL += "SELECT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,(A.NILAI_PR-IFNULL(SUM(C.DK),0))*-1 AS AWAL,A.NILAI_PR*-1 AS SALDO,IFNULL(SUM(C.DK),0)*-1 AS BAYAR,0 AS DISC,1 AS QTY,0 AS DISC1,0 AS DISC2,0 AS DISC3,0 AS DISC4,0 AS DISC5,C.TIPE_BAYAR,C.BAYAR_VIA" & vbCrLf
                        sSQL += "FROM TPOTONGNOTASERVICE2 A" & vbCrLf
                        sSQL += "LEFT JOIN (SELECT A2.NO_FAKTUR,A2.DK,A2.TIPE_BAYAR,(SELECT NAMA FROM MTIPEBAYAR WHERE KODE=A2.TIPE_BAYAR) AS BAYAR_VIA FROM TNOTADEBETA A1 INNER JOIN TNOTADEBETB A2 ON A1.VOUCHER=A2.VOUCHER WHERE DATE(A1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "') C ON A.NO_FAKTUR=C.NO_FAKTUR" & vbCrLf
                        sSQL += "GROUP BY A.CABANG,A.SUPP,A.TGL,A.NO_FAKTUR,A.NILAI_PR" & vbCrLf
                        sSQL += ") T1 WHERE DATE(T1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                End Select

            Else
                sSQL += "SELECT T1.* FROM(" & vbCrLf
                ' Only TBELIA/TBELIB purchases are reported on this path, joined to in-range
                ' payments as in the first branch.
                sSQL += "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO-IFNULL(SUM(C.BAYAR-C.DISC),0) AS AWAL,A.NETTO AS SALDO,IFNULL(SUM(C.BAYAR),0) AS BAYAR,IFNULL(SUM(C.DISC),0) AS DISC,A.QTY,IFNULL(SUM(C.DISC1),0) AS DISC1,IFNULL(SUM(C.DISC2),0) AS DISC2,IFNULL(SUM(C.DISC3),0) AS DISC3,IFNULL(SUM(C.DISC4),0) AS DISC4,IFNULL(SUM(C.DISC5),0) AS DISC5,C.TIPE_BAYAR,C.BAYAR_VIA" & vbCrLf
                sSQL += "FROM (SELECT A1.CABANG,A1.SUPP,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO,SUM(A2.QTY) AS QTY FROM TBELIA A1 INNER JOIN TBELIB A2 ON A1.NO_FAKTUR=A2.NO_FAKTUR WHERE DATE(A1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'"
                sSQL += "GROUP BY A1.CABANG,A1.SUPP,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO) A" & vbCrLf
                sSQL += "LEFT JOIN (SELECT A2.NO_FAKTUR,A2.BAYAR,A2.DISC,A2.DISC1,A2.DISC2,A2.DISC3,A2.DISC4,A2.DISC5,A2.TIPE_BAYAR,(SELECT NAMA FROM MTIPEBAYAR WHERE KODE=A2.TIPE_BAYAR) AS BAYAR_VIA FROM TPEMBAYARANA A1 INNER JOIN TPEMBAYARANB A2 ON A1.VOUCHER=A2.VOUCHER WHERE DATE(A1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "') C ON A.NO_FAKTUR=C.NO_FAKTUR" & vbCrLf
                sSQL += "GROUP BY A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                sSQL += ") T1 WHERE DATE(T1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf

            End If

            ' The INNER JOIN drops any row whose SUPP has no matching KODE in MSUPPLIER.
            sSQL += ") TA INNER JOIN MSUPPLIER TB ON TA.SUPP=TB.KODE" & vbCrLf
            sSQL += "WHERE DATE(TA.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            ' An empty upper bound becomes 'ZZZ', so the range runs from txtSupp_d to 'ZZZ' by
            ' string comparison. An empty lower bound starts from the lowest value.
            If txtSupp_s.Text = "" Then
                sSQL += "AND TA.SUPP BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL += "AND TA.SUPP BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtSupp_s.Text) & "'" & vbCrLf
            End If
            ' The invoice range follows the same rule, with 'ZZZ' standing in for an empty upper
            ' bound.
            If txtFaktur_s.Text = "" Then
                sSQL += "AND TA.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL += "AND TA.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtFaktur_s.Text) & "'" & vbCrLf
            End If

            ' This filter applies only when txtRef has text. It is a substring match, and
            ' chkKecuali turns it into an exclusion. Rows with a NULL REF fail both LIKE and NOT
            ' LIKE in SQL.
            If txtRef.Text <> "" Then
                If chkKecuali.Checked = False Then
                    sSQL += "AND TA.REF LIKE '%" & MySqlHelper.EscapeString(txtRef.Text) & "%' " & vbCrLf
                Else
                    sSQL += "AND TA.REF NOT LIKE '%" & MySqlHelper.EscapeString(txtRef.Text) & "%' " & vbCrLf
                End If
            End If

            ' The whole union is written to the staging table in this single statement.
            ExecuteSQL(sSQL)

            ' These invoice numbers drive the second stage. One NO_FAKTUR can own several temp
            ' rows when the same number appears in more than one union branch.
            sSQL = "SELECT NO_FAKTUR FROM LHUTANGPIUTANGTEMP GROUP BY NO_FAKTUR ORDER BY NO_FAKTUR"
            Dim dsJual As New DataSet
            dsJual = GetDataSet("LHUTANGPIUTANGTEMP", sSQL)
            ' When no invoices were staged, the progress form is never shown and nothing is
            ' written to LHUTANGDAGANGDETIL.
            If dsJual.Tables("LHUTANGPIUTANGTEMP").Rows.Count > 0 Then
                frmProgress.Show()
                frmProgress.Text = "Hitung Saldo Akhir"
                frmProgress.PB.Properties.Minimum = 0
                ' The progress maximum is the number of distinct invoices, and one step is taken
                ' per invoice.
                frmProgress.PB.Properties.Maximum = dsJual.Tables("LHUTANGPIUTANGTEMP").Rows.Count
                frmProgress.PB.Properties.Step = 1

                frmProgress.PB.Position = 0
                For a As Integer = 0 To dsJual.Tables("LHUTANGPIUTANGTEMP").Rows.Count - 1
                    ' No ORDER BY is given, so the row that becomes b = 0, and seeds the balance,
                    ' is whichever one the server returns first.
                    sSQL = "SELECT * FROM LHUTANGPIUTANGTEMP WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(dsJual.Tables("LHUTANGPIUTANGTEMP").Rows(a)("NO_FAKTUR").ToString) & "' "

                    Dim dsAwal As New DataSet
                    dsAwal = GetDataSet("LHUTANGDAGANGDETIL", sSQL)
                    If dsAwal.Tables("LHUTANGDAGANGDETIL").Rows.Count > 0 Then
                        ' The running balance starts from the first row's SALDO and is then
                        ' reduced by each row's BAYAR and POT_HARGA. The SALDO of later rows does
                        ' not enter it.
                        Dim vAwal As Double = dsAwal.Tables("LHUTANGDAGANGDETIL").Rows(0)("SALDO")
                        For b As Integer = 0 To dsAwal.Tables("LHUTANGDAGANGDETIL").Rows.Count - 1
                            Dim vSort1 As String = dsAwal.Tables("LHUTANGDAGANGDETIL").Rows(b)("SORT1").ToString
                            Dim vSort2 As String = dsAwal.Tables("LHUTANGDAGANGDETIL").Rows(b)("SORT2").ToString
                            Dim vToko As String = dsAwal.Tables("LHUTANGDAGANGDETIL").Rows(b)("TOKO").ToString
                            Dim vFaktur As String = dsAwal.Tables("LHUTANGDAGANGDETIL").Rows(b)("NO_FAKTUR").ToString
                            Dim vTgl As Date = dsAwal.Tables("LHUTANGDAGANGDETIL").Rows(b)("TGL")
                            Dim vJTGL As Date = dsAwal.Tables("LHUTANGDAGANGDETIL").Rows(b)("JTGL")
                            Dim vRef As String = dsAwal.Tables("LHUTANGDAGANGDETIL").Rows(b)("REF").ToString
                            Dim vSupp As String = dsAwal.Tables("LHUTANGDAGANGDETIL").Rows(b)("SUPP").ToString
                            Dim vNamaSupp As String = dsAwal.Tables("LHUTANGDAGANGDETIL").Rows(b)("SUPPLIER").ToString
                            Dim vQty As Double = dsAwal.Tables("LHUTANGDAGANGDETIL").Rows(b)("QTY")
                            Dim vAwal1 As Double = dsAwal.Tables("LHUTANGDAGANGDETIL").Rows(b)("AWAL")
                            ' JFORM and RECNUM are not in the staging INSERT, so they must exist
                            ' as columns on LHUTANGPIUTANGTEMP or this access throws. The numeric
                            ' and date fields above are cast directly, so a DBNull in any of them
                            ' also throws into the Catch.
                            Dim vJform As String = dsAwal.Tables("LHUTANGDAGANGDETIL").Rows(b)("JFORM").ToString
                            Dim vKode As String = dsAwal.Tables("LHUTANGDAGANGDETIL").Rows(b)("RECNUM").ToString
                            Dim vTgl_Bayar As Date = dsAwal.Tables("LHUTANGDAGANGDETIL").Rows(b)("TGL_BAYAR")
                            Dim vTipe_Bayar As String = dsAwal.Tables("LHUTANGDAGANGDETIL").Rows(b)("TIPE_BAYAR").ToString
                            Dim vBayar_Via As String = dsAwal.Tables("LHUTANGDAGANGDETIL").Rows(b)("BAYAR_VIA").ToString
                            Dim vRetur As Double = dsAwal.Tables("LHUTANGDAGANGDETIL").Rows(b)("RETUR")
                            Dim vRefund As Double = dsAwal.Tables("LHUTANGDAGANGDETIL").Rows(b)("REFUND")
                            Dim vPotHarga As Double = dsAwal.Tables("LHUTANGDAGANGDETIL").Rows(b)("POT_HARGA")
                            Dim vVoucher As String = dsAwal.Tables("LHUTANGDAGANGDETIL").Rows(b)("VOUCHER").ToString
                            Dim vBayar As Double = dsAwal.Tables("LHUTANGDAGANGDETIL").Rows(b)("BAYAR")
                            Dim vLunas As String = dsAwal.Tables("LHUTANGDAGANGDETIL").Rows(b)("LUNAS").ToString
                            Dim vDisc1 As Double = dsAwal.Tables("LHUTANGDAGANGDETIL").Rows(b)("DISC1")
                            Dim vDisc2 As Double = dsAwal.Tables("LHUTANGDAGANGDETIL").Rows(b)("DISC2")
                            Dim vDisc3 As Double = dsAwal.Tables("LHUTANGDAGANGDETIL").Rows(b)("DISC3")
                            Dim vDisc4 As Double = dsAwal.Tables("LHUTANGDAGANGDETIL").Rows(b)("DISC4")
                            Dim vDisc5 As Double = dsAwal.Tables("LHUTANGDAGANGDETIL").Rows(b)("DISC5")
                            Dim vTotalFaktur As Double = dsAwal.Tables("LHUTANGDAGANGDETIL").Rows(b)("TOTAL_FAKTUR")

                            ' The first row of an invoice is inserted from its own values. Later
                            ' rows copy their identifying columns from that inserted row.
                            If b = 0 Then
                                sSQL = "INSERT INTO LHUTANGDAGANGDETIL(SORT1,SORT2,TOKO,NO_FAKTUR,TGL,JTGL,REF,SUPP,SUPPLIER,QTY,AWAL,SALDO," & vbCrLf
                                sSQL += "TGL_BAYAR,TIPE_BAYAR,BAYAR_VIA,RETUR,REFUND,POT_HARGA,VOUCHER,BAYAR,LUNAS,SISA,DISC1,DISC2,DISC3,DISC4,DISC5,TOTAL_FAKTUR) VALUES (" & vbCrLf
                                sSQL += "'" & MySqlHelper.EscapeString(vSort1) & "','" & MySqlHelper.EscapeString(vSort2) & "','" & MySqlHelper.EscapeString(vToko) & "','" & MySqlHelper.EscapeString(vFaktur) & "','" & vTgl.ToString("yyyy/MM/dd") & "','" & vJTGL.ToString("yyyy/MM/dd") & "','" & MySqlHelper.EscapeString(vRef) & "','" & MySqlHelper.EscapeString(vSupp) & "','" & MySqlHelper.EscapeString(vNamaSupp) & "'," & SqlNum(vQty) & ","
                                ' AWAL is nonzero only on the last row of the invoice. With a
                                ' single row of SALDO 1000, BAYAR 400 and POT_HARGA 50, AWAL is
                                ' 550.
                                sSQL &= SqlNum(CDbl(IIf(b = dsAwal.Tables("LHUTANGDAGANGDETIL").Rows.Count - 1, vAwal - vBayar - vPotHarga, 0)))
                                sSQL += "," & SqlNum(vAwal) & "," & vbCrLf
                                ' SISA is the balance after this row. In the single-row example,
                                ' SALDO 1000 gives SISA 550.
                                sSQL += "'" & vTgl_Bayar.ToString("yyyy/MM/dd") & "','" & MySqlHelper.EscapeString(vTipe_Bayar) & "','" & MySqlHelper.EscapeString(vBayar_Via) & "'," & SqlNum(vRetur) & "," & SqlNum(vRefund) & "," & SqlNum(vPotHarga) & ",'" & MySqlHelper.EscapeString(vVoucher) & "'," & SqlNum(vBayar) & ",'" & MySqlHelper.EscapeString(vLunas) & "'," & SqlNum(vAwal - vBayar - vPotHarga) & "," & SqlNum(vDisc1) & "," & SqlNum(vDisc2) & "," & SqlNum(vDisc3) & "," & SqlNum(vDisc4) & "," & SqlNum(vDisc5) & "," & SqlNum(vTotalFaktur) & ") " & vbCrLf
                                ExecuteSQL(sSQL)
                                ' The reduced balance carries into the next row's SALDO. With rows
                                ' (BAYAR 300) then (BAYAR 200, POT_HARGA 50), SALDO goes 1000 then
                                ' 700, SISA 700 then 450, and AWAL 0 then 450.
                                vAwal = vAwal - vBayar - vPotHarga

                            Else
                                ' This INSERT ... SELECT depends on the b = 0 row already being in
                                ' LHUTANGDAGANGDETIL, so the two branches must run in this order.
                                sSQL = "INSERT INTO LHUTANGDAGANGDETIL(SORT1,SORT2,TOKO,NO_FAKTUR,TGL,JTGL,REF,SUPP,SUPPLIER,QTY,AWAL,SALDO," & vbCrLf
                                sSQL += "TGL_BAYAR,TIPE_BAYAR,BAYAR_VIA,RETUR,REFUND,POT_HARGA,VOUCHER,BAYAR,LUNAS,SISA,DISC1,DISC2,DISC3,DISC4,DISC5,TOTAL_FAKTUR)" & vbCrLf
                                ' QTY is forced to 0 here so the invoice's quantity is shown only
                                ' on its first row.
                                sSQL += "SELECT SORT1,SORT2,TOKO,NO_FAKTUR,TGL,JTGL,REF,SUPP,SUPPLIER,0 AS QTY,"
                                sSQL &= SqlNum(CDbl(IIf(b = dsAwal.Tables("LHUTANGDAGANGDETIL").Rows.Count - 1, vAwal - vBayar - vPotHarga, 0)))
                                sSQL += " AS AWAL," & SqlNum(vAwal) & " AS SALDO, " & vbCrLf
                                sSQL += "'" & vTgl_Bayar.ToString("yyyy/MM/dd") & "' AS TGL_BAYAR,'" & MySqlHelper.EscapeString(vTipe_Bayar) & "' AS TIPE_BAYAR,'" & MySqlHelper.EscapeString(vBayar_Via) & "' AS BAYAR_VIA," & SqlNum(vRetur) & " AS RETUR," & SqlNum(vRefund) & " AS REFUND," & SqlNum(vPotHarga) & " AS POT_HARGA,'" & MySqlHelper.EscapeString(vVoucher) & "' AS VOUCHER," & SqlNum(vBayar) & " AS BAYAR,'" & MySqlHelper.EscapeString(vLunas) & "' AS LUNAS," & SqlNum(vAwal - vBayar - vPotHarga) & " AS SISA," & SqlNum(vDisc1) & " AS DISC1," & SqlNum(vDisc2) & " AS DISC2," & SqlNum(vDisc3) & " AS DISC3," & SqlNum(vDisc4) & " AS DISC4," & SqlNum(vDisc5) & " AS DISC5," & SqlNum(vTotalFaktur) & " AS TOTAL_FAKTUR " & vbCrLf
                                ' SORT1 through SUPPLIER come from one existing row with this
                                ' NO_FAKTUR. Later rows therefore show that row's dates and
                                ' supplier rather than their own. If no such row exists, nothing
                                ' is inserted.
                                sSQL += "FROM LHUTANGDAGANGDETIL WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(vFaktur) & "' LIMIT 1"
                                ExecuteSQL(sSQL)
                                vAwal = vAwal - vBayar - vPotHarga
                            End If

                            ' This is checked after every row using an exact Double comparison.
                            ' Once the balance equals 0, every LHUTANGDAGANGDETIL row with this
                            ' NO_FAKTUR is set to LUNAS 'Y'.
                            If vAwal = 0 Then
                                sSQL = "UPDATE LHUTANGDAGANGDETIL SET LUNAS='Y' WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(vFaktur) & "'"
                                ExecuteSQL(sSQL)
                            End If
                        Next
                    End If
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    ' The label counts down the invoices still to process. With 5 invoices it
                    ' shows 4 on the first pass and 0 on the last, followed by the invoice number.
                    frmProgress.lblInfo.Text = (dsJual.Tables("LHUTANGPIUTANGTEMP").Rows.Count - 1 - a) & ". " & dsJual.Tables("LHUTANGPIUTANGTEMP").Rows(a)("NO_FAKTUR").ToString
                    frmProgress.lblInfo.Update()
                Next
                ' The progress form is closed only on the path where it was opened.
                frmProgress.Close()
            End If

        Catch ex As Exception
            ' Any failure closes the progress form and shows the message. This handler does
            ' nothing to undo statements that already ran.
            frmProgress.Close()
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
