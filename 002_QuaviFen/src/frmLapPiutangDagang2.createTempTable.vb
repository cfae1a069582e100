' Fills the report table LPIUTANGDAGANG with customer receivable rows for the dates, customer
' range, salesman, invoice range and reference range chosen on the form. createTempTable builds
' one INSERT ... SELECT over a UNION ALL of document sources. Each source is mapped onto the same
' eleven columns, with its amount placed in DEBET or KREDIT. It then runs UPDATEs that overwrite
' KREDIT and DISC from customer receipts and DEBET from credit notes, and recomputes AKHIR. Every
' statement is plain concatenated text held in sSQL, which is not local to the method; typed text
' goes through sqlText before it is quoted.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors
Imports MySql.Data.MySqlClient

Partial Public Class frmLapPiutangDagang2
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub createTempTable()
        Try
            ' sWhere_D filters the sources that expose a SALESMAN column: the date range plus the
            ' customer range, and, when a salesman is typed, either equality or, with chkKecuali
            ' ticked, inequality. Dates are written yyyy/MM/dd, which MySQL reads as a date
            ' literal.
            Dim sWhere_D As String = ""
            sWhere_D = sWhere_D & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            ' An empty upper customer bound becomes 'ZZZ', so a lower bound of 'C01' gives BETWEEN
            ' 'C01' AND 'ZZZ'. An empty lower bound is '' and so starts from the lowest code.
            If txtSupp_s.Text = "" Then
                sWhere_D = sWhere_D & "AND A.PELANGGAN BETWEEN '" & sqlText(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sWhere_D = sWhere_D & "AND A.PELANGGAN BETWEEN '" & sqlText(txtSupp_d.Text) & "' AND '" & sqlText(txtSupp_s.Text) & "'" & vbCrLf
            End If
            If txtSalesman.Text <> "" Then
                If chkKecuali.Checked = True Then 'tdk sama dgn
                    sWhere_D = sWhere_D & "AND A.SALESMAN<>'" & sqlText(txtSalesman.Text) & "'" & vbCrLf
                Else
                    sWhere_D = sWhere_D & "AND A.SALESMAN='" & sqlText(txtSalesman.Text) & "'" & vbCrLf
                End If
            End If

            ' sWhere_K has no salesman condition because some of its sources have no SALESMAN
            ' column; the refund subquery, for one, exposes none. The outer WHERE still applies
            ' the salesman filter to every row, and those rows carry SALESMAN ''.
            Dim sWhere_K As String = ""
            sWhere_K = sWhere_K & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            If txtSupp_s.Text = "" Then
                sWhere_K = sWhere_K & "AND A.PELANGGAN BETWEEN '" & sqlText(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sWhere_K = sWhere_K & "AND A.PELANGGAN BETWEEN '" & sqlText(txtSupp_d.Text) & "' AND '" & sqlText(txtSupp_s.Text) & "'" & vbCrLf
            End If

            ' SORT1 is chosen by rgTotal's index, and an index outside 0 to 6 keeps the
            ' customer-name default. Cases 5 and 6 format the date year first, so that text order
            ' matches date order.
            Dim sORDER As String = "(SELECT NAMA FROM MPELANGGAN WHERE KODE=TA.PELANGGAN)"
            Select Case rgTotal.SelectedIndex
                Case 0
                    sORDER = "(SELECT NAMA FROM MPELANGGAN WHERE KODE=TA.PELANGGAN)"
                Case 1
                    sORDER = "(SELECT MKLPPELANGGAN.NAMA FROM MKLPPELANGGAN INNER JOIN MPELANGGAN ON MKLPPELANGGAN.KODE=MPELANGGAN.KLP WHERE MPELANGGAN.KODE=TA.PELANGGAN)"
                Case 2
                    sORDER = "IFNULL((SELECT NAMA AS NAMA FROM MSALESMAN WHERE KODE=TA.SALESMAN),'')"
                Case 3
                    sORDER = "TA.NO_FAKTUR"
                Case 4
                    sORDER = "TA.REF"
                Case 5
                    sORDER = "date_format(TA.TGL,'%Y/%m/%d')"
                Case 6
                    sORDER = "date_format(TA.JTGL,'%Y/%m/%d')"
            End Select

            ' SORT2 is always '' and SORT3 is the salesman name, or '' when none is found. AKHIR
            ' starts as DEBET-KREDIT-DISC, so an invoice of 500 gives 500 and a sales return of
            ' 200 gives -200. UMUR is the number of days from TGL to today.
            sSQL = "INSERT INTO LPIUTANGDAGANG(BUKTI,REF,TGL,JTGL,RELASI,NAMA,AWAL,DEBET,KREDIT,AKHIR,SORT1,SORT2,SORT3,DISC,UMUR)" & vbCrLf
            sSQL = sSQL + "SELECT TA.NO_FAKTUR,TA.REF,TA.TGL,TA.JTGL,TA.PELANGGAN,TB.NAMA,TA.AWAL,TA.DEBET,TA.KREDIT,TA.DEBET-TA.KREDIT-TA.DISC AS AKHIR," & sORDER & " AS SORT1,'' AS SORT2,IFNULL((SELECT NAMA AS NAMA FROM MSALESMAN WHERE KODE=TA.SALESMAN),'') AS SORT3,TA.DISC AS DISC,DATEDIFF(DATE(NOW()),DATE(TA.TGL)) AS UMUR FROM(" & vbCrLf
            ' Every branch must select the same eleven columns in the same order, or the UNION ALL
            ' and the T1.* projection break. Here, sales invoices are joined to their lines, so an
            ' invoice without lines is left out. Grouping the lines collapses them to one row per
            ' header, so NETTO is counted once.
            sSQL = sSQL + "SELECT T1.* FROM(" & vbCrLf
            sSQL = sSQL + "SELECT A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
            sSQL = sSQL + "FROM (SELECT A1.CABANG,A1.PELANGGAN,A1.SALESMAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO,SUM(A2.QTY) AS QTY FROM TJUALA A1 INNER JOIN TJUALB A2 ON A1.NO_FAKTUR=A2.NO_FAKTUR GROUP BY A1.CABANG,A1.PELANGGAN,A1.SALESMAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO) A" & vbCrLf
            sSQL = sSQL + sWhere_D & vbCrLf
            sSQL = sSQL + "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
            sSQL = sSQL + ") T1 " & vbCrLf

            ' Only the first entry of cboTransaksi adds the other sources; any other choice
            ' reports sales invoices alone.
            If cboTransaksi.SelectedIndex = 0 Then
                sSQL = sSQL + "UNION ALL" & vbCrLf
                ' Opening balances come in with their SALDO as DEBET but with AWAL still 0, so the
                ' later updates keyed on AWAL=0 touch them as well.
                sSQL = sSQL + "SELECT T1.* FROM(" & vbCrLf
                sSQL = sSQL + "SELECT A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,A.SALDO AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                sSQL = sSQL + "FROM TPIUTANGDAGANGAWAL A" & vbCrLf
                sSQL = sSQL + sWhere_D & vbCrLf
                sSQL = sSQL + "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.SALDO" & vbCrLf
                sSQL = sSQL + ") T1 " & vbCrLf

                ' Replacement-return documents, joined to their lines in the same way as sales
                ' invoices, add to DEBET.
                sSQL = sSQL + "UNION ALL" & vbCrLf
                sSQL = sSQL + "SELECT T1.* FROM(" & vbCrLf
                sSQL = sSQL + "SELECT A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                sSQL = sSQL + "FROM (SELECT A1.CABANG,A1.PELANGGAN,A1.SALESMAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO,SUM(A2.QTY) AS QTY FROM TGANTIRETURA A1 INNER JOIN TGANTIRETURB A2 ON A1.NO_FAKTUR=A2.NO_FAKTUR GROUP BY A1.CABANG,A1.PELANGGAN,A1.SALESMAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO) A" & vbCrLf
                sSQL = sSQL + sWhere_D & vbCrLf
                sSQL = sSQL + "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                sSQL = sSQL + ") T1 " & vbCrLf

                ' Sales returns, one row per header, go to KREDIT.
                sSQL = sSQL + "UNION ALL" & vbCrLf
                sSQL = sSQL + "SELECT T1.* FROM(" & vbCrLf
                sSQL = sSQL + "SELECT A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,0 AS DEBET,A.NETTO AS KREDIT,0 AS DISC" & vbCrLf
                sSQL = sSQL + "FROM (SELECT A1.CABANG,A1.PELANGGAN,A1.SALESMAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO,SUM(A2.QTY) AS QTY FROM TRETURJUALA A1 INNER JOIN TRETURJUALB A2 ON A1.NO_FAKTUR=A2.NO_FAKTUR GROUP BY A1.CABANG,A1.PELANGGAN,A1.SALESMAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO) A" & vbCrLf
                sSQL = sSQL + sWhere_D & vbCrLf
                sSQL = sSQL + "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                sSQL = sSQL + ") T1 " & vbCrLf

                ' Refunds rename NO_NOTA to NO_FAKTUR and take the sum of the line TOTAL as NETTO.
                ' JTGL copies TGL and SALESMAN is ''.
                sSQL = sSQL + "UNION ALL" & vbCrLf
                sSQL = sSQL + "SELECT T1.* FROM(" & vbCrLf
                sSQL = sSQL + "SELECT A.CABANG,A.PELANGGAN,'' AS SALESMAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,0 AS DEBET,A.NETTO AS KREDIT,0 AS DISC" & vbCrLf
                sSQL = sSQL + "FROM" & vbCrLf
                sSQL = sSQL + "(SELECT TA.CABANG,TA.PELANGGAN,TA.TGL,TA.NO_NOTA AS NO_FAKTUR,TA.REF,SUM(TB.TOTAL) AS NETTO FROM TREFUNDJUALA TA INNER JOIN TREFUNDJUALB TB ON TA.NO_NOTA=TB.NO_NOTA" & vbCrLf
                sSQL = sSQL + "GROUP BY TA.CABANG,TA.PELANGGAN,TA.TGL,TA.NO_NOTA,TA.REF) A" & vbCrLf
                sSQL = sSQL + sWhere_K & vbCrLf
                sSQL = sSQL + "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                sSQL = sSQL + ") T1 " & vbCrLf

                ' POS sales with STATUS 'BAYAR' add the unpaid part, TOTAL_HARGA minus
                ' TOTAL_BAYAR, as DEBET. With no inner date or customer filter, they rely on the
                ' outer WHERE alone. Their REF is '', so a reference filter keeps them only if its
                ' range includes ''.
                sSQL = sSQL + "UNION ALL" & vbCrLf
                sSQL = sSQL + "SELECT T1.* FROM(" & vbCrLf
                sSQL = sSQL + "SELECT '' AS CABANG,A.PELANGGAN,'' AS SALESMAN,A.TGL,A.TGL AS JTGL,A.INV AS NO_FAKTUR,'' AS REF,0 AS AWAL,(A.TOTAL_HARGA-A.TOTAL_BAYAR) AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                sSQL = sSQL + "FROM TPOSA A" & vbCrLf
                sSQL = sSQL + "WHERE A.STATUS='BAYAR' GROUP BY A.PELANGGAN,A.TGL,A.INV,A.TOTAL_HARGA,A.TOTAL_BAYAR" & vbCrLf
                sSQL = sSQL + ") T1 " & vbCrLf

                ' TGANTIRETUR2A is split by the sign of NETTO: rows above zero become DEBET here,
                ' rows below zero go to the next branch, and rows equal to zero appear in neither.
                sSQL = sSQL + "UNION ALL" & vbCrLf
                sSQL = sSQL + "SELECT T1.* FROM(" & vbCrLf
                sSQL = sSQL + "SELECT A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                sSQL = sSQL + "FROM TGANTIRETUR2A A" & vbCrLf
                sSQL = sSQL + sWhere_D & vbCrLf
                sSQL = sSQL + "AND A.NETTO>0" & vbCrLf
                sSQL = sSQL + "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                sSQL = sSQL + ") T1 " & vbCrLf

                ' The negative NETTO is kept as it is in KREDIT. A NETTO of -100 gives KREDIT -100
                ' and an initial AKHIR of 100.
                sSQL = sSQL + "UNION ALL" & vbCrLf
                sSQL = sSQL + "SELECT T1.* FROM(" & vbCrLf
                sSQL = sSQL + "SELECT A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,0 AS DEBET,A.NETTO AS KREDIT,0 AS DISC" & vbCrLf
                sSQL = sSQL + "FROM TGANTIRETUR2A A" & vbCrLf
                sSQL = sSQL + sWhere_D & vbCrLf
                sSQL = sSQL + "AND A.NETTO<0" & vbCrLf
                sSQL = sSQL + "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                sSQL = sSQL + ") T1 " & vbCrLf

                ' Note deductions from TPOTONGNOTA2A take TOTAL as KREDIT.
                sSQL = sSQL + "UNION ALL" & vbCrLf
                sSQL = sSQL + "SELECT T1.* FROM(" & vbCrLf
                sSQL = sSQL + "SELECT A.CABANG,A.PELANGGAN,'' AS SALESMAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,0 AS DEBET,A.TOTAL AS KREDIT,0 AS DISC" & vbCrLf
                sSQL = sSQL + "FROM TPOTONGNOTA2A A" & vbCrLf
                sSQL = sSQL + sWhere_K & vbCrLf
                sSQL = sSQL + "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.NO_FAKTUR,A.REF,A.TOTAL" & vbCrLf
                sSQL = sSQL + ") T1 " & vbCrLf

                ' Money exchange documents from TGANTIUANGA take NETTO as KREDIT.
                sSQL = sSQL + "UNION ALL" & vbCrLf
                sSQL = sSQL + "SELECT T1.* FROM(" & vbCrLf
                sSQL = sSQL + "SELECT A.CABANG,A.PELANGGAN,'' AS SALESMAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,0 AS DEBET,A.NETTO AS KREDIT,0 AS DISC" & vbCrLf
                sSQL = sSQL + "FROM TGANTIUANGA A" & vbCrLf
                sSQL = sSQL + sWhere_K & vbCrLf
                sSQL = sSQL + "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                sSQL = sSQL + ") T1 " & vbCrLf

                ' Only the EXTENDED and DEMO values of sVersi add the two service sources; any
                ' other value skips them.
                Select Case sVersi
                    Case eVersi.EXTENDED, eVersi.DEMO
                        sSQL = sSQL + "UNION ALL" & vbCrLf
                        sSQL = sSQL + "SELECT T1.* FROM(" & vbCrLf
                        ' Service returns take NETTO as DEBET, with SALESMAN '' and JTGL equal to
                        ' TGL.
                        sSQL = sSQL + "SELECT A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                        sSQL = sSQL + "FROM (SELECT A1.CABANG,A1.PELANGGAN,'' AS SALESMAN,A1.TGL,A1.TGL AS JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO,SUM(A2.QTY) AS QTY FROM TPENGEMBALIANSERVICEA A1 INNER JOIN TPENGEMBALIANSERVICEC A2 ON A1.NO_FAKTUR=A2.NO_FAKTUR GROUP BY A1.CABANG,A1.PELANGGAN,A1.TGL,A1.NO_FAKTUR,A1.REF,A1.NETTO) A" & vbCrLf
                        sSQL = sSQL + sWhere_D & vbCrLf
                        sSQL = sSQL + "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                        sSQL = sSQL + ") T1 " & vbCrLf

                        sSQL = sSQL + "UNION ALL" & vbCrLf
                        sSQL = sSQL + "SELECT T1.* FROM(" & vbCrLf
                        ' Service note deductions take NILAI_SR as KREDIT, with REF ''.
                        sSQL = sSQL + "SELECT A.CABANG,A.PELANGGAN,'' AS SALESMAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,0 AS AWAL,0 AS DEBET,A.NILAI_SR AS KREDIT,0 AS DISC" & vbCrLf
                        sSQL = sSQL + "FROM TPOTONGNOTASERVICE A" & vbCrLf
                        sSQL = sSQL + sWhere_K & vbCrLf
                        sSQL = sSQL + "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.NO_FAKTUR,A.NILAI_SR" & vbCrLf
                        sSQL = sSQL + ") T1 " & vbCrLf
                End Select
            End If

            ' The inner join to MPELANGGAN drops any row whose customer code has no master record,
            ' and supplies NAMA. The outer WHERE then applies the date, customer and salesman
            ' filters again to all branches.
            sSQL = sSQL + ") TA INNER JOIN MPELANGGAN TB ON TA.PELANGGAN=TB.KODE" & vbCrLf
            sSQL = sSQL + "WHERE DATE(TA.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            If txtSupp_s.Text = "" Then
                sSQL = sSQL + "AND TA.PELANGGAN BETWEEN '" & sqlText(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL = sSQL + "AND TA.PELANGGAN BETWEEN '" & sqlText(txtSupp_d.Text) & "' AND '" & sqlText(txtSupp_s.Text) & "'" & vbCrLf
            End If
            If txtSalesman.Text <> "" Then
                If chkKecuali.Checked = True Then
                    sSQL = sSQL + "AND TA.SALESMAN<>'" & sqlText(txtSalesman.Text) & "'" & vbCrLf
                Else
                    sSQL = sSQL + "AND TA.SALESMAN='" & sqlText(txtSalesman.Text) & "'" & vbCrLf
                End If
            End If

            ' The invoice range follows the same 'ZZZ' rule and is checked only here, on the
            ' union.
            If txtFaktur_s.Text = "" Then
                sSQL = sSQL + "AND TA.NO_FAKTUR BETWEEN '" & sqlText(txtFaktur_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL = sSQL + "AND TA.NO_FAKTUR BETWEEN '" & sqlText(txtFaktur_d.Text) & "' AND '" & sqlText(txtFaktur_s.Text) & "'" & vbCrLf
            End If
            ' An empty upper reference bound is replaced by 'ZZZ', like the other ranges.
            If txtRef.Text <> "" Then sSQL = sSQL + "AND TA.REF BETWEEN '" & sqlText(txtRef.Text) & "' AND '" & If(txtRef_s.Text = "", "ZZZ", sqlText(txtRef_s.Text)) & "' " & vbCrLf

            ' The insert has to run before the updates below, because they only change rows
            ' already in LPIUTANGDAGANG.
            ExecuteSQL(sSQL)

            'pelunasan pembayaran-----------------------------------------------------------------------------------------------------------------------------------------
            sSQL = "UPDATE LPIUTANGDAGANG INNER JOIN (SELECT B1.NO_FAKTUR,SUM(B1.BAYAR) AS BAYAR,SUM(B1.DISC) AS DISC FROM TPENERIMAANA A1 INNER JOIN TPENERIMAANB B1 ON A1.VOUCHER=B1.VOUCHER WHERE DATE(A1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' GROUP BY B1.NO_FAKTUR) A " & vbCrLf
            sSQL = sSQL & "ON LPIUTANGDAGANG.BUKTI=A.NO_FAKTUR AND LPIUTANGDAGANG.AWAL=0 SET LPIUTANGDAGANG.KREDIT=A.BAYAR,LPIUTANGDAGANG.DISC=A.DISC"
            ExecuteSQL(sSQL)

            ' This is the same update keyed on FAKTUR_POT_NOTA. Because it runs second, its values
            ' win when a BUKTI matches in both updates.
            sSQL = "UPDATE LPIUTANGDAGANG INNER JOIN (SELECT B1.FAKTUR_POT_NOTA,SUM(B1.BAYAR) AS BAYAR,SUM(B1.DISC) AS DISC FROM TPENERIMAANA A1 INNER JOIN TPENERIMAANB B1 ON A1.VOUCHER=B1.VOUCHER WHERE DATE(A1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' GROUP BY B1.FAKTUR_POT_NOTA) A " & vbCrLf
            sSQL = sSQL & "ON LPIUTANGDAGANG.BUKTI=A.FAKTUR_POT_NOTA AND LPIUTANGDAGANG.AWAL=0 SET LPIUTANGDAGANG.KREDIT=A.BAYAR,LPIUTANGDAGANG.DISC=A.DISC"
            ExecuteSQL(sSQL)

            ' AKHIR is recomputed only for rows that are still positive. An invoice of 500 with
            ' 300 paid and 50 discount ends at 150, and rows at zero or below keep their value for
            ' the step after the credit notes.
            sSQL = "UPDATE LPIUTANGDAGANG SET AKHIR=AWAL+DEBET-KREDIT-DISC WHERE AWAL=0 AND AKHIR>0"
            ExecuteSQL(sSQL)
            'end Pelunasan Pembayaran------------------------------------------------------------------------------------------------------------------------------------

            'Penambahan return pelunasan------------------------------------------------------------------------------------------------------------------------------------
            sSQL = "UPDATE LPIUTANGDAGANG INNER JOIN (SELECT B1.NO_FAKTUR,SUM(B1.DK) AS BAYAR FROM TNOTAKREDITA A1 INNER JOIN TNOTAKREDITB B1 ON A1.VOUCHER=B1.VOUCHER WHERE DATE(A1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' GROUP BY B1.NO_FAKTUR) A " & vbCrLf
            sSQL = sSQL & "ON LPIUTANGDAGANG.BUKTI=A.NO_FAKTUR AND LPIUTANGDAGANG.AWAL=0 SET LPIUTANGDAGANG.DEBET=A.BAYAR"
            ExecuteSQL(sSQL)

            ' For rows still negative, DISC is added back instead of subtracted. An invoice of 500
            ' with 520 paid and 10 discount reaches -30 in the earlier step, and here becomes
            ' 500-520+10=-10.
            sSQL = "UPDATE LPIUTANGDAGANG SET AKHIR=AWAL+DEBET-KREDIT+DISC WHERE AWAL=0 AND AKHIR<0"
            ExecuteSQL(sSQL)
            'end penambahan return pelunasan------------------------------------------------------------------------------------------------------------------------------------

        Catch ex As Exception
            ' The error is only shown and then the method returns; statements already run are not
            ' undone here.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Escapes the text with MySqlHelper.EscapeString so that it can sit inside a single-quoted SQL
    ''' literal. Dates do not pass through here because they are formatted instead. It is Shared
    ''' because it uses no form state.
    ''' </summary>
    Private Shared Function sqlText(ByVal value As String) As String
        Return MySqlHelper.EscapeString(value)
    End Function
End Class
