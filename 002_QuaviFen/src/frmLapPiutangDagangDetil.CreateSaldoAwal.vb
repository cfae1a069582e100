' Builds the opening-balance rows of a customer receivables report in the LPIUTANGDAGANG table,
' and creates a per-session MySQL temporary table for receivable data. CreateSaldoAwal reads the
' form's filter controls: start and end dates, customer and invoice ranges, reference text with
' its exclude checkbox, transaction type and sVersi. It then runs one INSERT…SELECT over a union
' of document sources, followed by UPDATE passes whose order decides the final balance.
' CreateTemporaryTable names a table from the clock and an optional prefix, stores the name in
' sTempTable and clears bValid when creation reports failure. Both methods build their statements
' in the shared sSQL field.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraPrinting
Imports MySql.Data.MySqlClient
Partial Public Class frmLapPiutangDagangDetil
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Only documents dated before the start date become rows, each with AWAL as its starting
    ''' amount. Payments and credit notes up to the end date then set KREDIT, DISC and DEBET on
    ''' matching rows. If any statement throws, the remaining ones are skipped and only the message
    ''' box is shown.
    ''' </summary>
    Private Sub CreateSaldoAwal()
        Try
            Dim sCriteria As String = ""
            ' The comparison is strict, so documents dated on the start date itself are left out
            ' of the opening balance. MySQL accepts the slash-delimited yyyy/MM/dd string as a
            ' date.
            sCriteria += "WHERE DATE(A.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            ' An empty upper box makes the range run from the lower value up to 'ZZZ'. An empty
            ' lower box becomes '', so the range starts at the lowest code.
            If txtSupp_s.Text = "" Then
                sCriteria += "AND A.PELANGGAN BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sCriteria += "AND A.PELANGGAN BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtSupp_s.Text) & "'" & vbCrLf
            End If
            If txtFaktur_s.Text = "" Then
                sCriteria += "AND A.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sCriteria += "AND A.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtFaktur_s.Text) & "'" & vbCrLf
            End If
            ' The reference filter applies only when text is entered. With the exclude box
            ' unchecked it keeps rows whose REF contains the text. When checked, it keeps rows
            ' whose REF does not contain it.
            If txtRef.Text <> "" Then
                If chkKecuali.Checked = False Then
                    sCriteria += "AND A.REF LIKE '%" & MySqlHelper.EscapeString(txtRef.Text) & "%' " & vbCrLf
                Else
                    sCriteria += "AND A.REF NOT LIKE '%" & MySqlHelper.EscapeString(txtRef.Text) & "%' " & vbCrLf
                End If
            End If
            ' Built with the same filters as sCriteria and used for the refund and
            ' service-deduction sources.
            Dim sCriteria1 As String = ""
            sCriteria1 += "WHERE DATE(A.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            If txtSupp_s.Text = "" Then
                sCriteria1 += "AND A.PELANGGAN BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sCriteria1 += "AND A.PELANGGAN BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtSupp_s.Text) & "'" & vbCrLf
            End If
            If txtFaktur_s.Text = "" Then
                sCriteria1 += "AND A.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sCriteria1 += "AND A.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtFaktur_s.Text) & "'" & vbCrLf
            End If
            If txtRef.Text <> "" Then
                If chkKecuali.Checked = False Then
                    sCriteria1 += "AND A.REF LIKE '%" & MySqlHelper.EscapeString(txtRef.Text) & "%' " & vbCrLf
                Else
                    sCriteria1 += "AND A.REF NOT LIKE '%" & MySqlHelper.EscapeString(txtRef.Text) & "%' " & vbCrLf
                End If
            End If
            sSQL = "INSERT INTO LPIUTANGDAGANG(BUKTI,REF,TGL,JTGL,RELASI,NAMA,AWAL,DEBET,KREDIT,AKHIR,SORT1,SORT2,SORT3,DISC,UMUR)" & vbCrLf
            ' Each unioned row is copied with its AWAL also written as AKHIR, and DEBET and KREDIT
            ' set to zero. SORT1 gets the customer name and SORT3 the salesman name, or '' when no
            ' MSALESMAN row matches. UMUR counts days from the document date to today, so an
            ' invoice dated 30 days ago gets 30.
            sSQL += "SELECT TA.NO_FAKTUR,TA.REF,TA.TGL,TA.JTGL,TA.PELANGGAN,TB.NAMA,TA.AWAL,0 AS DEBET,0 AS KREDIT,TA.AWAL AS AKHIR,TB.NAMA AS SORT1,'' AS SORT2,IFNULL((SELECT NAMA FROM MSALESMAN WHERE KODE=TA.SALESMAN),'') AS SORT3,TA.DISC AS DISC,DATEDIFF(DATE(NOW()),DATE(TA.TGL)) AS UMUR FROM (SELECT T1.* FROM(" & vbCrLf
            sSQL += "SELECT A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
            ' Sales invoices are grouped per header with their detail quantity summed. The inner
            ' join drops any invoice that has no TJUALB lines.
            sSQL += "FROM (SELECT A1.CABANG,A1.PELANGGAN,A1.SALESMAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO,SUM(A2.QTY) AS QTY FROM TJUALA A1 INNER JOIN TJUALB A2 ON A1.NO_FAKTUR=A2.NO_FAKTUR GROUP BY A1.CABANG,A1.PELANGGAN,A1.SALESMAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO) A" & vbCrLf
            sSQL += sCriteria & vbCrLf
            sSQL += "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
            sSQL += ") T1 " & vbCrLf
            ' Only the first transaction type adds the other sources. Any other selection counts
            ' sales invoices alone.
            If cboTransaksi.SelectedIndex = 0 Then
                sSQL += "UNION ALL" & vbCrLf
                sSQL += "SELECT T1.* FROM(" & vbCrLf
                ' Recorded opening receivables from TPIUTANGDAGANGAWAL enter with their SALDO as
                ' the starting amount.
                sSQL += "SELECT A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.SALDO AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                sSQL += "FROM TPIUTANGDAGANGAWAL A" & vbCrLf
                sSQL += sCriteria & vbCrLf
                sSQL += "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.SALDO" & vbCrLf
                sSQL += ") T1 " & vbCrLf
                sSQL += "UNION ALL" & vbCrLf
                sSQL += "SELECT T1.* FROM(" & vbCrLf
                sSQL += "SELECT A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                sSQL += "FROM (SELECT A1.CABANG,A1.PELANGGAN,A1.SALESMAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO,SUM(A2.QTY) AS QTY FROM TGANTIRETURA A1 INNER JOIN TGANTIRETURB A2 ON A1.NO_FAKTUR=A2.NO_FAKTUR GROUP BY A1.CABANG,A1.PELANGGAN,A1.SALESMAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO) A" & vbCrLf
                sSQL += sCriteria & vbCrLf
                sSQL += "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                sSQL += ") T1 " & vbCrLf
                sSQL += "UNION ALL" & vbCrLf
                sSQL += "SELECT T1.* FROM(" & vbCrLf
                ' Sales returns are negated so they reduce the customer's balance.
                sSQL += "SELECT A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO*-1 AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                sSQL += "FROM (SELECT A1.CABANG,A1.PELANGGAN,A1.SALESMAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO,SUM(A2.QTY) AS QTY FROM TRETURJUALA A1 INNER JOIN TRETURJUALB A2 ON A1.NO_FAKTUR=A2.NO_FAKTUR GROUP BY A1.CABANG,A1.PELANGGAN,A1.SALESMAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO) A" & vbCrLf
                sSQL += sCriteria & vbCrLf
                sSQL += "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                sSQL += ") T1 " & vbCrLf
                sSQL += "UNION ALL" & vbCrLf
                sSQL += "SELECT T1.* FROM(" & vbCrLf
                sSQL += "SELECT A.CABANG,A.PELANGGAN,'' AS SALESMAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,A.NETTO*-1 AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                sSQL += "FROM" & vbCrLf
                ' Refunds have no NETTO column, so their amount is the sum of detail TOTAL per
                ' note, then negated. JTGL is set equal to TGL.
                sSQL += "(SELECT TA.CABANG,TA.PELANGGAN,TA.TGL,TA.NO_NOTA AS NO_FAKTUR,TA.REF,SUM(TB.TOTAL) AS NETTO FROM TREFUNDJUALA TA INNER JOIN TREFUNDJUALB TB ON TA.NO_NOTA=TB.NO_NOTA" & vbCrLf
                sSQL += "GROUP BY TA.CABANG,TA.PELANGGAN,TA.TGL,TA.NO_NOTA,TA.REF) A" & vbCrLf
                sSQL += sCriteria1 & vbCrLf
                sSQL += "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                sSQL += ") T1 " & vbCrLf
                sSQL += "UNION ALL" & vbCrLf
                sSQL += "SELECT T1.* FROM(" & vbCrLf
                ' Point-of-sale rows with STATUS 'BAYAR' contribute the unpaid remainder
                ' TOTAL_HARGA minus TOTAL_BAYAR. This branch has no inner WHERE, so only the outer
                ' filters below narrow it.
                sSQL += "SELECT '' AS CABANG,A.PELANGGAN,'' AS SALESMAN,A.TGL,A.TGL AS JTGL,A.INV AS NO_FAKTUR,'' AS REF,(A.TOTAL_HARGA-A.TOTAL_BAYAR) AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                sSQL += "FROM TPOSA A" & vbCrLf
                sSQL += "WHERE A.STATUS='BAYAR' GROUP BY A.PELANGGAN,A.TGL,A.INV,A.TOTAL_HARGA,A.TOTAL_BAYAR" & vbCrLf
                sSQL += ") T1 " & vbCrLf
                ' The Jaya and Nala versions also add service returns as positive amounts and
                ' service note deductions as negated NILAI_SR.
                Select Case sVersi
                    Case eVersi.Jaya, eVersi.Nala
                        sSQL += "UNION ALL" & vbCrLf
                        sSQL += "SELECT T1.* FROM(" & vbCrLf
                        sSQL += "SELECT A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                        sSQL += "FROM (SELECT A1.CABANG,A1.PELANGGAN,'' AS SALESMAN,A1.TGL,A1.TGL AS JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO,SUM(A2.QTY) AS QTY FROM TPENGEMBALIANSERVICEA A1 INNER JOIN TPENGEMBALIANSERVICEC A2 ON A1.NO_FAKTUR=A2.NO_FAKTUR GROUP BY A1.CABANG,A1.PELANGGAN,A1.TGL,A1.NO_FAKTUR,A1.REF,A1.NETTO) A" & vbCrLf
                        sSQL += sCriteria & vbCrLf
                        sSQL += "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                        sSQL += ") T1 " & vbCrLf
                        sSQL += "UNION ALL" & vbCrLf
                        sSQL += "SELECT T1.* FROM(" & vbCrLf
                        sSQL += "SELECT A.CABANG,A.PELANGGAN,'' AS SALESMAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,A.NILAI_SR*-1 AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                        sSQL += "FROM TPOTONGNOTASERVICE A" & vbCrLf
                        sSQL += sCriteria1 & vbCrLf
                        sSQL += "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.NO_FAKTUR,A.NILAI_SR" & vbCrLf
                        sSQL += ") T1 " & vbCrLf
                End Select
            End If
            ' Rows whose PELANGGAN has no MPELANGGAN record are dropped by this inner join.
            sSQL += ") TA INNER JOIN MPELANGGAN TB ON TA.PELANGGAN=TB.KODE" & vbCrLf
            ' The filters are applied again to the whole union. With a LIKE reference filter,
            ' point-of-sale rows (REF '') drop out; with NOT LIKE they stay.
            sSQL += "WHERE DATE(TA.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            If txtSupp_s.Text = "" Then
                sSQL += "AND TA.PELANGGAN BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL += "AND TA.PELANGGAN BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtSupp_s.Text) & "'" & vbCrLf
            End If
            If txtFaktur_s.Text = "" Then
                sSQL += "AND TA.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL += "AND TA.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtFaktur_s.Text) & "'" & vbCrLf
            End If
            If txtRef.Text <> "" Then
                If chkKecuali.Checked = False Then
                    sSQL += "AND TA.REF LIKE '%" & MySqlHelper.EscapeString(txtRef.Text) & "%' " & vbCrLf
                Else
                    sSQL += "AND TA.REF NOT LIKE '%" & MySqlHelper.EscapeString(txtRef.Text) & "%' " & vbCrLf
                End If
            End If
            ExecuteSQL(sSQL)
            ' Payments and their discounts are summed per invoice up to the end date. Every report
            ' row with that BUKTI receives the totals, and rows without payments keep KREDIT and
            ' DISC at zero.
            sSQL = "UPDATE LPIUTANGDAGANG INNER JOIN (SELECT B1.NO_FAKTUR,SUM(B1.BAYAR) AS BAYAR,SUM(B1.DISC) AS DISC FROM TPENERIMAANA A1 INNER JOIN TPENERIMAANB B1 ON A1.VOUCHER=B1.VOUCHER WHERE DATE(A1.TGL)<='" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' GROUP BY B1.NO_FAKTUR) A " & vbCrLf
            sSQL += "ON LPIUTANGDAGANG.BUKTI=A.NO_FAKTUR SET LPIUTANGDAGANG.KREDIT=A.BAYAR,LPIUTANGDAGANG.DISC=A.DISC"
            ExecuteSQL(sSQL)
            ' DEBET is still zero on every inserted row here, so this settles AKHIR as AWAL minus
            ' payments and discounts.
            sSQL = "UPDATE LPIUTANGDAGANG SET AKHIR=AWAL+DEBET-KREDIT-DISC WHERE DEBET=0"
            ExecuteSQL(sSQL)
            ' Credit note DK amounts up to the end date are summed per invoice into DEBET.
            ' Example: AWAL 1,000,000, payment 600,000, discount 50,000 and DK 100,000 end as
            ' AKHIR 1,000,000+100,000-600,000-50,000 = 450,000.
            sSQL = "UPDATE LPIUTANGDAGANG INNER JOIN (SELECT B1.NO_FAKTUR,SUM(B1.DK) AS BAYAR FROM TNOTAKREDITA A1 INNER JOIN TNOTAKREDITB B1 ON A1.VOUCHER=B1.VOUCHER WHERE DATE(A1.TGL)<='" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' GROUP BY B1.NO_FAKTUR) A " & vbCrLf
            sSQL += "ON LPIUTANGDAGANG.BUKTI=A.NO_FAKTUR SET LPIUTANGDAGANG.DEBET=A.BAYAR"
            ExecuteSQL(sSQL)
            ' Every row is recomputed here, so credit notes, payments and discounts all count
            ' in AKHIR.
            sSQL = "UPDATE LPIUTANGDAGANG SET AKHIR=AWAL+DEBET-KREDIT-DISC"
            ExecuteSQL(sSQL)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The table lasts only for the current MySQL connection.
    ''' </summary>
    Private Sub CreateTemporaryTable(Optional ByVal sPrefix As String = "")
        Try
            ' The name joins the prefix to the current time, so at 14:05:09 with prefix "A" it is
            ' LPIUTANGTEMP140509A. The name is stored before the statement runs, so sTempTable
            ' holds it even if creation fails.
            sTempTable = "LPIUTANGTEMP" + Now.ToString("HHmmss") + sPrefix
            ' With IF NOT EXISTS, a second call within the same second using the same prefix
            ' reuses the existing table instead of failing.
            sSQL = "CREATE TEMPORARY TABLE IF NOT EXISTS `" + sTempTable + "` (" + vbCrLf
            sSQL += "  `NO_FAKTUR` VARCHAR(20) CHARACTER SET utf8 DEFAULT NULL," + vbCrLf
            sSQL += "  `TGL` DATETIME DEFAULT NULL," + vbCrLf
            sSQL += "  `JTGL` DATETIME DEFAULT NULL," + vbCrLf
            sSQL += "  `REF` VARCHAR(100) CHARACTER SET utf8 DEFAULT NULL," + vbCrLf
            sSQL += "  `RELASI` VARCHAR(5) CHARACTER SET utf8 DEFAULT NULL," + vbCrLf
            sSQL += "  `NRELASI` VARCHAR(100) CHARACTER SET utf8 DEFAULT NULL," + vbCrLf
            sSQL += "  `NETTO` DOUBLE DEFAULT 0," + vbCrLf
            sSQL += "  `BAYAR` DOUBLE DEFAULT 0," + vbCrLf
            sSQL += "  `LUNAS` VARCHAR(1) CHARACTER SET utf8 DEFAULT NULL," + vbCrLf
            ' NO_FAKTUR is indexed so rows can be looked up or joined by invoice number.
            sSQL += "INDEX `TABLE_INDEX` (`NO_FAKTUR`)" + vbCrLf
            sSQL += ") ENGINE=InnoDB DEFAULT CHARSET=latin1;" + vbCrLf
            ' A false result marks the run invalid through bValid. An exception is swallowed and
            ' leaves bValid unchanged.
            If Not bExecuteSQL(sSQL, True, False) Then bValid = False
        Catch ex As Exception

        End Try
    End Sub
End Class
