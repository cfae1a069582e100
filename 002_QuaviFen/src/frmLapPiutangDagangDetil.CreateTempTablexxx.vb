' Builds the detailed receivables report by filling a work table from sales and related documents,
' then writing a running balance per invoice into LPIUTANGDETIL. CreateTempTablexxx first empties
' LHUTANGPIUTANGTEMP and fills it with one INSERT ... SELECT: a UNION ALL of per-source
' subqueries, each filtered to the dtTgl_d..dtTgl_s range and joined to the customer master. It
' then reads back each distinct invoice number, walks that invoice's rows in the order they are
' returned, and inserts one detail row per work row while subtracting payments and price cuts.
' Every user-typed text spliced into SQL passes through EscapeSqlText. The form's sSQL field is
' reused for each statement, so each step rebuilds it before use.
Imports BELREVEX.CELLULAR

Partial Public Class frmLapPiutangDagangDetil
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Prepares text for a single-quoted SQL literal by doubling backslashes first and then single
    ''' quotes, so a backslash added for a quote is never escaped again. For example, O'Neil\
    ''' becomes O''Neil\\. Nothing passes through unchanged.
    ''' </summary>
    Private Shared Function EscapeSqlText(ByVal value As String) As String
        If value Is Nothing Then Return value
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub CreateTempTablexxx()
        Try
            ' Empties the work table first, so the loop below reads only rows produced by this
            ' run.
            ExecuteSQL("DELETE FROM LHUTANGPIUTANGTEMP")

            ' Column order in this INSERT list must match the outer SELECT below position by
            ' position. Every UNION ALL branch must return the same eighteen columns in the same
            ' order, because the outer query reads them by name from the first branch.
            sSQL = "INSERT INTO LHUTANGPIUTANGTEMP(SORT1,SORT2,TOKO,NO_FAKTUR,TGL,JTGL,REF,SUPP,SUPPLIER,QTY,AWAL,SALDO,TGL_BAYAR,TIPE_BAYAR," & vbCrLf
            sSQL += "BAYAR_VIA,RETUR,REFUND,POT_HARGA,VOUCHER,BAYAR,LUNAS,SISA,DISC1,DISC2,DISC3,DISC4,DISC5,TOTAL_FAKTUR)" & vbCrLf
            ' SORT1 holds the customer name and SORT2 the transaction month as four-digit year,
            ' slash, two-digit month. TGL_BAYAR is today's date, and RETUR, REFUND, VOUCHER and
            ' LUNAS start as fixed values that the loop later copies or updates.
            sSQL += "SELECT TB.NAMA AS SORT1,DATE_FORMAT(TA.TGL,'%Y/%m') AS SORT2,TA.CABANG AS TOKO,TA.NO_FAKTUR,TA.TGL,TA.JTGL,TA.REF,TA.PELANGGAN,TB.NAMA AS NAMA_PELANGGAN,TA.QTY," & vbCrLf
            ' AWAL, SALDO, SISA and TOTAL_FAKTUR all start from the branch's SALDO column, while
            ' the branch's DISC total goes into POT_HARGA.
            sSQL += "TA.SALDO AS AWAL,TA.SALDO AS SALDO,DATE(NOW()) AS TGL_BAYAR,TA.TIPE_BAYAR,TA.BAYAR_VIA,0 AS RETUR,0 AS REFUND,TA.DISC AS POT_HARGA," & vbCrLf
            sSQL += "'' AS VOUCHER,TA.BAYAR AS BAYAR,'N' AS LUNAS,TA.SALDO AS SISA,TA.DISC1 AS DISC1,TA.DISC2 AS DISC2,TA.DISC3 AS DISC3,TA.DISC4 AS DISC4,TA.DISC5 AS DISC5,TA.SALDO AS TOTAL_FAKTUR FROM(" & vbCrLf
            sSQL += "SELECT T1.* FROM(" & vbCrLf
            ' Per sales invoice, AWAL is NETTO minus all receipts and discounts. For example,
            ' NETTO 1000 with receipts (BAYAR 300, DISC 20) and (BAYAR 200, DISC 0) gives AWAL
            ' 480, BAYAR 500 and DISC 20. With no receipts, IFNULL turns the sums into 0, so AWAL
            ' equals NETTO.
            sSQL += "SELECT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO-IFNULL(SUM(C.BAYAR+C.DISC),0) AS AWAL,A.NETTO AS SALDO,IFNULL(SUM(C.BAYAR),0) AS BAYAR,IFNULL(SUM(C.DISC),0) AS DISC,A.QTY,IFNULL(SUM(C.DISC1),0) AS DISC1,IFNULL(SUM(C.DISC2),0) AS DISC2,IFNULL(SUM(C.DISC3),0) AS DISC3,IFNULL(SUM(C.DISC4),0) AS DISC4,IFNULL(SUM(C.DISC5),0) AS DISC5,C.TIPE_BAYAR,C.BAYAR_VIA" & vbCrLf
            ' Line quantities are summed per invoice header before the receipts join. This keeps
            ' each receipt from being counted once per item line.
            sSQL += "FROM (SELECT A1.CABANG,A1.PELANGGAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO,SUM(A2.QTY) AS QTY FROM TJUALA A1 INNER JOIN TJUALB A2 ON A1.NO_FAKTUR=A2.NO_FAKTUR WHERE DATE(A1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'"
            sSQL += "GROUP BY A1.CABANG,A1.PELANGGAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO) A" & vbCrLf
            ' Only receipts dated inside the same report range are counted. Payment method names
            ' come from a correlated lookup on MTIPEBAYAR.
            sSQL += "LEFT JOIN (SELECT A2.NO_FAKTUR,A2.BAYAR,A2.DISC,A2.DISC1,A2.DISC2,A2.DISC3,A2.DISC4,A2.DISC5,A2.TIPE_BAYAR,(SELECT NAMA FROM MTIPEBAYAR WHERE KODE=A2.TIPE_BAYAR) AS BAYAR_VIA FROM TPENERIMAANA A1 INNER JOIN TPENERIMAANB A2 ON A1.VOUCHER=A2.VOUCHER WHERE DATE(A1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "') C ON A.NO_FAKTUR=C.NO_FAKTUR" & vbCrLf
            sSQL += "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
            ' DATE() drops the time part, so BETWEEN includes the whole end day. The date strings
            ' use slash separators, which MySQL accepts as date literals.
            sSQL += ") T1 WHERE DATE(T1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf

            ' Only the first transaction choice adds opening balances, replacement-for-return
            ' documents, returns, refunds, paid POS sales and, for some versions, service
            ' documents. Any other choice reports sales invoices alone.
            If cboTransaksi.SelectedIndex = 0 Then
                sSQL += "UNION ALL" & vbCrLf
                sSQL += "SELECT T1.* FROM(" & vbCrLf
                ' Opening receivables already carry a SALDO and have no item lines, so their
                ' quantity is fixed at 0.
                sSQL += "SELECT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.SALDO-IFNULL(SUM(C.BAYAR+C.DISC),0) AS AWAL,A.SALDO AS SALDO,IFNULL(SUM(C.BAYAR),0) AS BAYAR,IFNULL(SUM(C.DISC),0) AS DISC,0 AS QTY,IFNULL(SUM(C.DISC1),0) AS DISC1,IFNULL(SUM(C.DISC2),0) AS DISC2,IFNULL(SUM(C.DISC3),0) AS DISC3,IFNULL(SUM(C.DISC4),0) AS DISC4,IFNULL(SUM(C.DISC5),0) AS DISC5,C.TIPE_BAYAR,C.BAYAR_VIA" & vbCrLf
                sSQL += "FROM TPIUTANGDAGANGAWAL A" & vbCrLf
                sSQL += "LEFT JOIN (SELECT A2.NO_FAKTUR,A2.BAYAR,A2.DISC,A2.DISC1,A2.DISC2,A2.DISC3,A2.DISC4,A2.DISC5,A2.TIPE_BAYAR,(SELECT NAMA FROM MTIPEBAYAR WHERE KODE=A2.TIPE_BAYAR) AS BAYAR_VIA FROM TPENERIMAANA A1 INNER JOIN TPENERIMAANB A2 ON A1.VOUCHER=A2.VOUCHER WHERE DATE(A1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "') C ON A.NO_FAKTUR=C.NO_FAKTUR" & vbCrLf
                sSQL += "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.SALDO" & vbCrLf
                sSQL += ") T1 WHERE DATE(T1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf

                sSQL += "UNION ALL" & vbCrLf
                sSQL += "SELECT T1.* FROM(" & vbCrLf
                ' Replacement-for-return documents are treated exactly like sales invoices, with
                ' positive balances reduced by receipts.
                sSQL += "SELECT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO-IFNULL(SUM(C.BAYAR+C.DISC),0) AS AWAL,A.NETTO AS SALDO,IFNULL(SUM(C.BAYAR),0) AS BAYAR,IFNULL(SUM(C.DISC),0) AS DISC,A.QTY,IFNULL(SUM(C.DISC1),0) AS DISC1,IFNULL(SUM(C.DISC2),0) AS DISC2,IFNULL(SUM(C.DISC3),0) AS DISC3,IFNULL(SUM(C.DISC4),0) AS DISC4,IFNULL(SUM(C.DISC5),0) AS DISC5,C.TIPE_BAYAR,C.BAYAR_VIA" & vbCrLf
                sSQL += "FROM (SELECT A1.CABANG,A1.PELANGGAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO,SUM(A2.QTY) AS QTY FROM TGANTIRETURA A1 INNER JOIN TGANTIRETURB A2 ON A1.NO_FAKTUR=A2.NO_FAKTUR WHERE DATE(A1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'"
                sSQL += "GROUP BY A1.CABANG,A1.PELANGGAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO) A" & vbCrLf
                sSQL += "LEFT JOIN (SELECT A2.NO_FAKTUR,A2.BAYAR,A2.DISC,A2.DISC1,A2.DISC2,A2.DISC3,A2.DISC4,A2.DISC5,A2.TIPE_BAYAR,(SELECT NAMA FROM MTIPEBAYAR WHERE KODE=A2.TIPE_BAYAR) AS BAYAR_VIA FROM TPENERIMAANA A1 INNER JOIN TPENERIMAANB A2 ON A1.VOUCHER=A2.VOUCHER WHERE DATE(A1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "') C ON A.NO_FAKTUR=C.NO_FAKTUR" & vbCrLf
                sSQL += "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                sSQL += ") T1 WHERE DATE(T1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf

                ' When chkKecualiRetur is ticked, sales returns are left out of the report.
                If chkKecualiRetur.Checked = False Then
                    sSQL += "UNION ALL" & vbCrLf
                    sSQL += "SELECT T1.* FROM(" & vbCrLf
                    ' Returns are negated so they lower the customer's balance. For example, a
                    ' return with NETTO 200 and credit notes totalling 50 yields SALDO -200, BAYAR
                    ' -50 and AWAL -150.
                    sSQL += "SELECT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,(A.NETTO-IFNULL(SUM(C.DK),0))*-1 AS AWAL,A.NETTO*-1 AS SALDO,IFNULL(SUM(C.DK),0)*-1 AS BAYAR,0 AS DISC,A.QTY,0 AS DISC1,0 AS DISC2,0 AS DISC3,0 AS DISC4,0 AS DISC5,C.TIPE_BAYAR,C.BAYAR_VIA" & vbCrLf
                    sSQL += "FROM (SELECT A1.CABANG,A1.PELANGGAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO,SUM(A2.QTY) AS QTY FROM TRETURJUALA A1 INNER JOIN TRETURJUALB A2 ON A1.NO_FAKTUR=A2.NO_FAKTUR WHERE DATE(A1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'"
                    sSQL += "GROUP BY A1.CABANG,A1.PELANGGAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO) A" & vbCrLf
                    ' Returns and refunds are settled against credit-note lines (DK) rather than
                    ' receipts, and are matched on the document number.
                    sSQL += "LEFT JOIN (SELECT A2.NO_FAKTUR,A2.DK,A2.TIPE_BAYAR,(SELECT NAMA FROM MTIPEBAYAR WHERE KODE=A2.TIPE_BAYAR) AS BAYAR_VIA FROM TNOTAKREDITA A1 INNER JOIN TNOTAKREDITB A2 ON A1.VOUCHER=A2.VOUCHER WHERE DATE(A1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "') C ON A.NO_FAKTUR=C.NO_FAKTUR" & vbCrLf
                    sSQL += "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                    sSQL += ") T1 WHERE DATE(T1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                End If

                sSQL += "UNION ALL" & vbCrLf
                sSQL += "SELECT T1.* FROM(" & vbCrLf
                ' Refunds have no due date, so JTGL repeats TGL.
                sSQL += "SELECT A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,(A.NETTO-IFNULL(SUM(C.DK),0))*-1 AS AWAL,A.NETTO*-1 AS SALDO,IFNULL(SUM(C.DK),0)*-1 AS BAYAR,0 AS DISC,A.QTY,0 AS DISC1,0 AS DISC2,0 AS DISC3,0 AS DISC4,0 AS DISC5,C.TIPE_BAYAR,C.BAYAR_VIA" & vbCrLf
                sSQL += "FROM" & vbCrLf
                ' A refund's note number stands in as NO_FAKTUR, and its NETTO is the sum of its
                ' line totals.
                sSQL += "(SELECT TA.CABANG,TA.PELANGGAN,TA.TGL,TA.NO_NOTA AS NO_FAKTUR,TA.REF,SUM(TB.TOTAL) AS NETTO,SUM(TB.QTY) AS QTY FROM TREFUNDJUALA TA INNER JOIN TREFUNDJUALB TB ON TA.NO_NOTA=TB.NO_NOTA WHERE DATE(TA.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                sSQL += "GROUP BY TA.CABANG,TA.PELANGGAN,TA.TGL,TA.NO_NOTA,TA.REF) A" & vbCrLf
                sSQL += "LEFT JOIN (SELECT A2.NO_FAKTUR,A2.DK,A2.TIPE_BAYAR,(SELECT NAMA FROM MTIPEBAYAR WHERE KODE=A2.TIPE_BAYAR) AS BAYAR_VIA FROM TNOTAKREDITA A1 INNER JOIN TNOTAKREDITB A2 ON A1.VOUCHER=A2.VOUCHER WHERE DATE(A1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "') C ON A.NO_FAKTUR=C.NO_FAKTUR" & vbCrLf
                sSQL += "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                sSQL += ") T1 WHERE DATE(T1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf

                'PENGAKUAN PENJUALAN POS
                sSQL += "UNION ALL" & vbCrLf
                sSQL += "SELECT T1.* FROM(" & vbCrLf
                ' POS sales use INV as the invoice number and leave CABANG and REF empty. AWAL is
                ' the unpaid part of the sale minus later receipts. Because UNION ALL matches
                ' columns by position, this branch places 0 in the SALDO and BAYAR slots.
                sSQL += "SELECT '' AS CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.INV AS NO_FAKTUR,'' AS REF,(A.TOTAL_HARGA-A.TOTAL_BAYAR)-IFNULL(SUM(C.BAYAR+C.DISC),0) AS AWAL,0 AS DEBET,0 AS KREDIT,IFNULL(SUM(C.DISC),0) AS DISC,A.QTY,0 AS DISC1,0 AS DISC2,0 AS DISC3,0 AS DISC4,0 AS DISC5,C.TIPE_BAYAR,C.BAYAR_VIA" & vbCrLf
                ' This POS subquery has no date filter of its own; the T1 filter and the outer
                ' filter apply the range afterwards.
                sSQL += "FROM (SELECT A1.STATUS,A1.PELANGGAN,A1.TGL,A1.INV,A1.TOTAL_HARGA,A1.TOTAL_BAYAR,SUM(A2.QTY) AS QTY FROM TPOSA A1 INNER JOIN TPOSB A2 ON A1.INV=A2.INV GROUP BY A1.STATUS,A1.PELANGGAN,A1.TGL,A1.INV,A1.TOTAL_HARGA,A1.TOTAL_BAYAR) A" & vbCrLf
                sSQL += "LEFT JOIN (SELECT A2.NO_FAKTUR,A2.BAYAR,A2.DISC,A2.TIPE_BAYAR,(SELECT NAMA FROM MTIPEBAYAR WHERE KODE=A2.TIPE_BAYAR) AS BAYAR_VIA FROM TPENERIMAANA A1 INNER JOIN TPENERIMAANB A2 ON A1.VOUCHER=A2.VOUCHER WHERE DATE(A1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "') C ON A.INV=C.NO_FAKTUR" & vbCrLf
                ' Only POS headers with STATUS 'BAYAR' are included.
                sSQL += "WHERE A.STATUS='BAYAR' GROUP BY A.PELANGGAN,A.TGL,A.INV,A.TOTAL_HARGA,A.TOTAL_BAYAR" & vbCrLf
                sSQL += ") T1 WHERE DATE(T1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf

                ' Service documents are added only for the BMR and MITOKO versions.
                Select Case sVersi
                    Case eVersi.BMR, eVersi.MITOKO
                        sSQL += "UNION ALL" & vbCrLf
                        sSQL += "SELECT T1.* FROM(" & vbCrLf
                        sSQL += "SELECT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO-IFNULL(SUM(C.BAYAR+C.DISC),0) AS AWAL,A.NETTO AS SALDO,IFNULL(SUM(C.BAYAR),0) AS BAYAR,IFNULL(SUM(C.DISC),0) AS DISC,A.QTY,IFNULL(SUM(C.DISC1),0) AS DISC1,IFNULL(SUM(C.DISC2),0) AS DISC2,IFNULL(SUM(C.DISC3),0) AS DISC3,IFNULL(SUM(C.DISC4),0) AS DISC4,IFNULL(SUM(C.DISC5),0) AS DISC5,C.TIPE_BAYAR,C.BAYAR_VIA" & vbCrLf
                        sSQL += "FROM (SELECT A1.CABANG,A1.PELANGGAN,A1.TGL,A1.TGL AS JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO,SUM(A2.QTY) AS QTY FROM TPENGEMBALIANSERVICEA A1 INNER JOIN TPENGEMBALIANSERVICEC A2 ON A1.NO_FAKTUR=A2.NO_FAKTUR WHERE DATE(A1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'"
                        sSQL += "GROUP BY A1.CABANG,A1.PELANGGAN,A1.TGL,A1.NO_FAKTUR,A1.REF,A1.NETTO) A" & vbCrLf
                        sSQL += "LEFT JOIN (SELECT A2.NO_FAKTUR,A2.BAYAR,A2.DISC,A2.DISC1,A2.DISC2,A2.DISC3,A2.DISC4,A2.DISC5,A2.TIPE_BAYAR,(SELECT NAMA FROM MTIPEBAYAR WHERE KODE=A2.TIPE_BAYAR) AS BAYAR_VIA FROM TPENERIMAANA A1 INNER JOIN TPENERIMAANB A2 ON A1.VOUCHER=A2.VOUCHER WHERE DATE(A1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "') C ON A.NO_FAKTUR=C.NO_FAKTUR" & vbCrLf
                        sSQL += "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                        sSQL += ") T1 WHERE DATE(T1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf


                        sSQL += "UNION ALL" & vbCrLf
                        sSQL += "SELECT T1.* FROM(" & vbCrLf
                        ' Service note cuts count as negative entries. AWAL is built from
                        ' NILAI_SR, SALDO from NILAI_PR, and QTY is fixed at 1.
                        sSQL += "SELECT A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,(A.NILAI_SR-IFNULL(SUM(C.DK),0))*-1 AS AWAL,A.NILAI_PR*-1 AS SALDO,IFNULL(SUM(C.DK),0)*-1 AS BAYAR,0 AS DISC,1 AS QTY,0 AS DISC1,0 AS DISC2,0 AS DISC3,0 AS DISC4,0 AS DISC5,C.TIPE_BAYAR,C.BAYAR_VIA" & vbCrLf
                        sSQL += "FROM TPOTONGNOTASERVICE A" & vbCrLf
                        sSQL += "LEFT JOIN (SELECT A2.NO_FAKTUR,A2.DK,A2.TIPE_BAYAR,(SELECT NAMA FROM MTIPEBAYAR WHERE KODE=A2.TIPE_BAYAR) AS BAYAR_VIA FROM TNOTAKREDITA A1 INNER JOIN TNOTAKREDITB A2 ON A1.VOUCHER=A2.VOUCHER WHERE DATE(A1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "') C ON A.NO_FAKTUR=C.NO_FAKTUR" & vbCrLf
                        sSQL += "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.NO_FAKTUR,A.NILAI_SR" & vbCrLf
                        sSQL += ") T1 WHERE DATE(T1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                End Select
            End If

            ' The INNER JOIN drops any row whose customer code has no MPELANGGAN record.
            sSQL += ") TA INNER JOIN MPELANGGAN TB ON TA.PELANGGAN=TB.KODE" & vbCrLf
            sSQL += "WHERE DATE(TA.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            ' A blank upper customer bound is replaced by 'ZZZ', so the range runs from the lower
            ' bound upward.
            If txtSupp_s.Text = "" Then
                sSQL += "AND TA.PELANGGAN BETWEEN '" & EscapeSqlText(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL += "AND TA.PELANGGAN BETWEEN '" & EscapeSqlText(txtSupp_d.Text) & "' AND '" & EscapeSqlText(txtSupp_s.Text) & "'" & vbCrLf
            End If

            ' The invoice-number range follows the same rule, using 'ZZZ' when the upper bound is
            ' blank.
            If txtFaktur_s.Text = "" Then
                sSQL += "AND TA.NO_FAKTUR BETWEEN '" & EscapeSqlText(txtFaktur_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL += "AND TA.NO_FAKTUR BETWEEN '" & EscapeSqlText(txtFaktur_d.Text) & "' AND '" & EscapeSqlText(txtFaktur_s.Text) & "'" & vbCrLf
            End If

            ' The reference filter matches txtRef anywhere in REF, and chkKecuali turns it into an
            ' exclusion. Percent and underscore characters typed by the user still act as LIKE
            ' wildcards.
            If txtRef.Text <> "" Then
                If chkKecuali.Checked = False Then
                    sSQL += "AND TA.REF LIKE '%" & EscapeSqlText(txtRef.Text) & "%' " & vbCrLf
                Else
                    sSQL += "AND TA.REF NOT LIKE '%" & EscapeSqlText(txtRef.Text) & "%' " & vbCrLf
                End If
            End If

            ExecuteSQL(sSQL)

            ' Each invoice number appears once, in ascending order, and sets the progress bar
            ' length.
            sSQL = "SELECT NO_FAKTUR FROM LHUTANGPIUTANGTEMP GROUP BY NO_FAKTUR ORDER BY NO_FAKTUR"
            Dim dsA As New DataSet
            dsA = GetDataSet("LHUTANGPIUTANGTEMP", sSQL)
            If dsA.Tables("LHUTANGPIUTANGTEMP").Rows.Count > 0 Then
                frmProgress.Show()
                frmProgress.Text = "Hitung Saldo Akhir"
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Maximum = dsA.Tables("LHUTANGPIUTANGTEMP").Rows.Count
                frmProgress.PB.Properties.Step = 1
                frmProgress.PB.Position = 0

                For i As Integer = 0 To dsA.Tables("LHUTANGPIUTANGTEMP").Rows.Count - 1
                    ' Several work rows can share one invoice number when it appears in more than
                    ' one source branch. They come back in whatever order the database returns,
                    ' since the query has no ORDER BY.
                    sSQL = "SELECT * FROM LHUTANGPIUTANGTEMP WHERE NO_FAKTUR='" & EscapeSqlText(dsA.Tables("LHUTANGPIUTANGTEMP").Rows(i)!NO_FAKTUR.ToString) & "' "
                    Dim ds As New DataSet
                    ds = GetDataSet("LPIUTANGDETIL", sSQL)
                    If ds.Tables("LPIUTANGDETIL").Rows.Count > 0 Then
                        ' The first returned row's SALDO seeds the running balance for the whole
                        ' invoice.
                        Dim AWAL As Double = ds.Tables("LPIUTANGDETIL").Rows(0)!SALDO
                        For j As Integer = 0 To ds.Tables("LPIUTANGDETIL").Rows.Count - 1
                            Dim SORT1 As String = ds.Tables("LPIUTANGDETIL").Rows(j)!SORT1.ToString
                            Dim SORT2 As String = ds.Tables("LPIUTANGDETIL").Rows(j)!SORT2.ToString
                            Dim TOKO As String = ds.Tables("LPIUTANGDETIL").Rows(j)!TOKO.ToString
                            Dim NO_FAKTUR As String = ds.Tables("LPIUTANGDETIL").Rows(j)!NO_FAKTUR.ToString
                            Dim TGL As Date = ds.Tables("LPIUTANGDETIL").Rows(j)!TGL
                            Dim JTGL As Date = ds.Tables("LPIUTANGDETIL").Rows(j)!JTGL
                            Dim REF As String = ds.Tables("LPIUTANGDETIL").Rows(j)!REF.ToString
                            Dim SUPP As String = ds.Tables("LPIUTANGDETIL").Rows(j)!SUPP.ToString
                            Dim SUPPLIER As String = ds.Tables("LPIUTANGDETIL").Rows(j)!SUPPLIER.ToString
                            Dim QTY As Double = ds.Tables("LPIUTANGDETIL").Rows(j)!QTY
                            Dim AWALX As Double = ds.Tables("LPIUTANGDETIL").Rows(j)!AWAL
                            Dim JFORM As String = ds.Tables("LPIUTANGDETIL").Rows(j)!JFORM.ToString
                            Dim RECNUM As String = ds.Tables("LPIUTANGDETIL").Rows(j)!RECNUM.ToString
                            Dim TGL_BAYAR As Date = ds.Tables("LPIUTANGDETIL").Rows(j)!TGL_BAYAR
                            Dim TIPE_BAYAR As String = ds.Tables("LPIUTANGDETIL").Rows(j)!TIPE_BAYAR.ToString
                            Dim BAYAR_VIA As String = ds.Tables("LPIUTANGDETIL").Rows(j)!BAYAR_VIA.ToString
                            Dim RETUR As Double = ds.Tables("LPIUTANGDETIL").Rows(j)!RETUR
                            Dim REFUND As Double = ds.Tables("LPIUTANGDETIL").Rows(j)!REFUND
                            Dim POT_HARGA As Double = ds.Tables("LPIUTANGDETIL").Rows(j)!POT_HARGA
                            Dim VOUCHER As String = ds.Tables("LPIUTANGDETIL").Rows(j)!VOUCHER.ToString
                            Dim BAYAR As Double = ds.Tables("LPIUTANGDETIL").Rows(j)!BAYAR
                            Dim LUNAS As String = ds.Tables("LPIUTANGDETIL").Rows(j)!LUNAS.ToString
                            Dim DISC1 As Double = ds.Tables("LPIUTANGDETIL").Rows(j)!DISC1
                            Dim DISC2 As Double = ds.Tables("LPIUTANGDETIL").Rows(j)!DISC2
                            Dim DISC3 As Double = ds.Tables("LPIUTANGDETIL").Rows(j)!DISC3
                            Dim DISC4 As Double = ds.Tables("LPIUTANGDETIL").Rows(j)!DISC4
                            Dim DISC5 As Double = ds.Tables("LPIUTANGDETIL").Rows(j)!DISC5
                            Dim TOTAL_FAKTUR As Double = ds.Tables("LPIUTANGDETIL").Rows(j)!TOTAL_FAKTUR

                            ' The first row inserts every field from the work row. Later rows
                            ' instead copy the descriptive fields from a detail row already stored
                            ' for this invoice and set QTY to 0, so the quantity is counted once
                            ' per invoice.
                            If j = 0 Then
                                sSQL = "INSERT INTO LPIUTANGDETIL(SORT1,SORT2,TOKO,NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,NAMA_PELANGGAN,QTY,AWAL,SALDO," & vbCrLf
                                sSQL += "TGL_BAYAR,TIPE_BAYAR,BAYAR_VIA,RETUR,REFUND,POT_HARGA,VOUCHER,BAYAR,LUNAS,SISA,DISC1,DISC2,DISC3,DISC4,DISC5,TOTAL_FAKTUR) VALUES (" & vbCrLf
                                ' The AWAL column receives the remaining balance only on the
                                ' invoice's last row and 0 on earlier rows. SALDO holds the
                                ' balance before this row and SISA the balance after it.
                                sSQL += "'" & EscapeSqlText(SORT1) & "','" & EscapeSqlText(SORT2) & "','" & EscapeSqlText(TOKO) & "','" & EscapeSqlText(NO_FAKTUR) & "','" & TGL.ToString("yyyy/MM/dd") & "','" & JTGL.ToString("yyyy/MM/dd") & "','" & EscapeSqlText(REF) & "','" & EscapeSqlText(SUPP) & "','" & EscapeSqlText(SUPPLIER) & "'," & NumInv(QTY) & "," & NumInv(IIf(j = ds.Tables("LPIUTANGDETIL").Rows.Count - 1, AWAL - BAYAR - POT_HARGA, 0)) & "," & NumInv(AWAL) & "," & vbCrLf
                                sSQL += "'" & TGL_BAYAR.ToString("yyyy/MM/dd") & "','" & EscapeSqlText(TIPE_BAYAR) & "','" & EscapeSqlText(BAYAR_VIA) & "'," & NumInv(RETUR) & "," & NumInv(REFUND) & "," & NumInv(POT_HARGA) & ",'" & EscapeSqlText(VOUCHER) & "'," & NumInv(BAYAR) & ",'" & EscapeSqlText(LUNAS) & "'," & NumInv(AWAL - BAYAR - POT_HARGA) & "," & NumInv(DISC1) & "," & NumInv(DISC2) & "," & NumInv(DISC3) & "," & NumInv(DISC4) & "," & NumInv(DISC5) & "," & NumInv(TOTAL_FAKTUR) & ") " & vbCrLf
                                ExecuteSQL(sSQL)
                                ' The running balance goes down by this row's payment and price
                                ' cut. For example, a start of 1000 with BAYAR 300 and POT_HARGA 0
                                ' leaves 700 for the next row.
                                AWAL = AWAL - BAYAR - POT_HARGA
                            Else
                                sSQL = "INSERT INTO LPIUTANGDETIL(SORT1,SORT2,TOKO,NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,NAMA_PELANGGAN,QTY,AWAL,SALDO," & vbCrLf
                                sSQL += "TGL_BAYAR,TIPE_BAYAR,BAYAR_VIA,RETUR,REFUND,POT_HARGA,VOUCHER,BAYAR,LUNAS,SISA,DISC1,DISC2,DISC3,DISC4,DISC5,TOTAL_FAKTUR)" & vbCrLf
                                ' Continuing that example, if the second and last row has BAYAR
                                ' 200 and POT_HARGA 50, it stores AWAL 450, SALDO 700 and SISA
                                ' 450.
                                sSQL += "SELECT SORT1,SORT2,TOKO,NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,NAMA_PELANGGAN,0 AS QTY," & NumInv(IIf(j = ds.Tables("LPIUTANGDETIL").Rows.Count - 1, AWAL - BAYAR - POT_HARGA, 0)) & " AS AWAL," & NumInv(AWAL) & " AS SALDO, " & vbCrLf
                                sSQL += "'" & TGL_BAYAR.ToString("yyyy/MM/dd") & "' AS TGL_BAYAR,'" & EscapeSqlText(TIPE_BAYAR) & "' AS TIPE_BAYAR,'" & EscapeSqlText(BAYAR_VIA) & "' AS BAYAR_VIA," & NumInv(RETUR) & " AS RETUR," & NumInv(REFUND) & " AS REFUND," & NumInv(POT_HARGA) & " AS POT_HARGA,'" & EscapeSqlText(VOUCHER) & "' AS VOUCHER," & NumInv(BAYAR) & " AS BAYAR,'" & EscapeSqlText(LUNAS) & "' AS LUNAS," & NumInv(AWAL - BAYAR - POT_HARGA) & " AS SISA," & NumInv(DISC1) & " AS DISC1," & NumInv(DISC2) & " AS DISC2," & NumInv(DISC3) & " AS DISC3," & NumInv(DISC4) & " AS DISC4," & NumInv(DISC5) & " AS DISC5," & NumInv(TOTAL_FAKTUR) & " AS TOTAL_FAKTUR " & vbCrLf
                                ' LIMIT 1 takes a single stored row for this invoice as the source
                                ' of the copied fields.
                                sSQL += "FROM LPIUTANGDETIL WHERE NO_FAKTUR='" & EscapeSqlText(NO_FAKTUR) & "' LIMIT 1"
                                ExecuteSQL(sSQL)
                                AWAL = AWAL - BAYAR - POT_HARGA
                            End If

                            ' The check runs after each row, using an exact comparison with 0.
                            ' Whenever the running balance lands on 0, every detail row of the
                            ' invoice is marked paid, including rows inserted before this one.
                            If AWAL = 0 Then
                                sSQL = "UPDATE LPIUTANGDETIL SET LUNAS='Y' WHERE NO_FAKTUR='" & EscapeSqlText(NO_FAKTUR) & "'"
                                ExecuteSQL(sSQL)
                            End If
                        Next
                    End If

                    ' The bar advances once per invoice. The label shows how many invoices remain
                    ' after this one, so with 5 invoices the first label starts with 4.
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    frmProgress.lblInfo.Text = (dsA.Tables("LHUTANGPIUTANGTEMP").Rows.Count - 1 - i).ToString & ". " & dsA.Tables("LHUTANGPIUTANGTEMP").Rows(i)!NO_FAKTUR.ToString
                    frmProgress.lblInfo.Update()
                Next

                ' The progress form is closed only on this path, because it is opened only when
                ' there is at least one invoice.
                frmProgress.Close()
            End If
        Catch ex As Exception
            ' On any failure the progress form is closed and the message is shown. Rows already
            ' written to either table stay in place.
            frmProgress.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        End Try
    End Sub

End Class
