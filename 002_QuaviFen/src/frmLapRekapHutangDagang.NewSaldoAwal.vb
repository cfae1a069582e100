' Builds opening-balance rows for a supplier report in LHUTANGDAGANG from documents dated before
' the start date. It makes two passes over a pair of work tables named TEMPTABLE_<guid> plus
' suffix A or B. In each pass, table A holds source documents with their NETTO. Table B holds
' settlement lines, and a grouped left join sums those lines per NO_FAKTUR. The first pass uses
' TBELIA, THUTANGDAGANGAWAL and other sources against TPEMBAYARANA/B; the second uses TRETURBELIA,
' refunds and receipts against TNOTADEBETA/B. Both tables are emptied between passes and dropped
' at the end, and the Finally block drops them again.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient

Partial Public Class frmLapRekapHutangDagang
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Each filter is read from the form controls once, and the same WHERE_DF, grouping and sort
    ''' expressions are reused by both passes.
    ''' </summary>
    Private Sub NewSaldoAwal()
        Dim TEMPTABLE As String = ""
        Try
            Dim WHERE_DF As String = ""
            ' Documents are taken strictly before the start date (dtTgl_d), so a document dated on
            ' the start day falls inside the period, not the opening balance.
            WHERE_DF += "WHERE DATE(TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            ' With the upper supplier field empty, the range runs from the lower code up to the
            ' literal 'ZZZ'. WHERE_DF ends in a newline, so callers can append further AND terms
            ' after it.
            If txtSupp_s.Text = "" Then
                WHERE_DF += "AND SUPP BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                WHERE_DF += "AND SUPP BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtSupp_s.Text) & "'" & vbCrLf
            End If

            ' Each chain takes the first checked box, so only one expression per level is used.
            ' With none checked, the level becomes the constant '' and every row shares one empty
            ' group.
            Dim GROUP1 As String = "''"
            If CheckEdit0.Checked = True Then
                GROUP1 = "T1.NRELASI"
            ElseIf CheckEdit1.Checked = True Then
                GROUP1 = "(SELECT MKLPSUPPLIER.NAMA FROM MKLPSUPPLIER INNER JOIN MSUPPLIER ON MKLPSUPPLIER.KODE=MSUPPLIER.KLP WHERE MSUPPLIER.KODE=T1.RELASI)"
            ElseIf CheckEdit2.Checked = True Then
                ' The subquery in the branch above yields NULL for a supplier with no matching
                ' MKLPSUPPLIER row. Here the invoice number and REF are concatenated with a run of
                ' spaces into one display value.
                GROUP1 = "CONCAT(T1.NO_FAKTUR, '             ', T1.REF)"
            ElseIf CheckEdit3.Checked = True Then
                GROUP1 = "T1.REF"
            ElseIf CheckEdit4.Checked = True Then
                GROUP1 = "date_format(T1.TGL,'%d/%m/%Y')"
            ElseIf CheckEdit5.Checked = True Then
                GROUP1 = "date_format(T1.JTGL,'%d/%m/%Y')"
            End If

            Dim GROUP2 As String = "''"
            If CheckEdit6.Checked = True Then
                GROUP2 = "T1.NRELASI"
            ElseIf CheckEdit7.Checked = True Then
                GROUP2 = "(SELECT MKLPSUPPLIER.NAMA FROM MKLPSUPPLIER INNER JOIN MSUPPLIER ON MKLPSUPPLIER.KODE=MSUPPLIER.KLP WHERE MSUPPLIER.KODE=T1.RELASI)"
            ElseIf CheckEdit8.Checked = True Then
                GROUP2 = "CONCAT(T1.NO_FAKTUR, '             ', T1.REF)"
            ElseIf CheckEdit9.Checked = True Then
                GROUP2 = "T1.REF"
            ElseIf CheckEdit10.Checked = True Then
                GROUP2 = "date_format(T1.TGL,'%d/%m/%Y')"
            ElseIf CheckEdit11.Checked = True Then
                GROUP2 = "date_format(T1.JTGL,'%d/%m/%Y')"
            End If

            Dim GROUP3 As String = "''"
            If CheckEdit12.Checked = True Then
                GROUP3 = "T1.NRELASI"
            ElseIf CheckEdit13.Checked = True Then
                GROUP3 = "(SELECT MKLPSUPPLIER.NAMA FROM MKLPSUPPLIER INNER JOIN MSUPPLIER ON MKLPSUPPLIER.KODE=MSUPPLIER.KLP WHERE MSUPPLIER.KODE=T1.RELASI)"
            ElseIf CheckEdit14.Checked = True Then
                GROUP3 = "CONCAT(T1.NO_FAKTUR, '             ', T1.REF)"
            ElseIf CheckEdit15.Checked = True Then
                GROUP3 = "T1.REF"
            ElseIf CheckEdit16.Checked = True Then
                GROUP3 = "date_format(T1.TGL,'%d/%m/%Y')"
            ElseIf CheckEdit17.Checked = True Then
                GROUP3 = "date_format(T1.JTGL,'%d/%m/%Y')"
            End If

            ' SORTn starts as the display expression and is replaced for date choices. This is
            ' because dd/mm/yyyy text does not order by time, while yyyy/mm/dd text does.
            Dim SORT1 As String = GROUP1
            Dim SORT2 As String = GROUP2
            Dim SORT3 As String = GROUP3

            If CheckEdit4.Checked = True Then SORT1 = "DATE_FORMAT(T1.TGL,'%Y/%m/%d')"
            If CheckEdit10.Checked = True Then SORT2 = "DATE_FORMAT(T1.TGL,'%Y/%m/%d')"
            If CheckEdit16.Checked = True Then SORT3 = "DATE_FORMAT(T1.TGL,'%Y/%m/%d')"

            If CheckEdit5.Checked = True Then SORT1 = "DATE_FORMAT(T1.JTGL,'%Y/%m/%d')"
            If CheckEdit11.Checked = True Then SORT2 = "DATE_FORMAT(T1.JTGL,'%Y/%m/%d')"
            If CheckEdit17.Checked = True Then SORT3 = "DATE_FORMAT(T1.JTGL,'%Y/%m/%d')"

            ' Control.Update repaints each label at once, since the queries below run without
            ' returning to the message loop.
            frmProgress2.Show()
            frmProgress2.lblInfo.Text = "[SALDO AWAL PEMBAYARAN] : Create Temporary Table"
            frmProgress2.lblInfo.Update()
            ' The name carries a new GUID on each run, so runs do not share tables.
            TEMPTABLE = "TEMPTABLE_" & Guid.NewGuid().ToString("N")
            ' The calls below insert into TEMPTABLE & "A" and TEMPTABLE & "B", so both tables must
            ' exist when this returns.
            TemporaryTable(TEMPTABLE)

            frmProgress2.lblInfo.Text = "[SALDO AWAL PEMBAYARAN] : Insert Temporary Table A"
            frmProgress2.lblInfo.Update()
            sSQL = "INSERT INTO " & TEMPTABLE & "A(NO_FAKTUR,TGL,JTGL,REF,RELASI,NRELASI,NETTO)"
            sSQL += "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.SUPP AS RELASI,B.NAMA AS NRELASI,A.NETTO FROM("
            sSQL += "SELECT NO_FAKTUR,TGL,JTGL,REF,SUPP,NETTO FROM TBELIA " & WHERE_DF & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT NO_FAKTUR,TGL,JTGL,REF,SUPP,SALDO AS NETTO FROM THUTANGDAGANGAWAL " & WHERE_DF & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT NO_FAKTUR,TGL,JTGL,REF,SUPP,NETTO FROM TTERIMARETURA " & WHERE_DF & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' TTERIMARETUR2A is split by sign. Positive NETTO rows go here, and negative rows go
            ' to the debit-note pass negated: a NETTO of -200 enters that pass as 200.
            sSQL += "SELECT NO_FAKTUR,TGL,JTGL,REF,SUPP,NETTO FROM TTERIMARETUR2A " & WHERE_DF & " AND NETTO>0 " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' TPOTONGNOTA1A rows enter with TOTAL negated and their own TGL used as the due date.
            sSQL += "SELECT NO_FAKTUR,TGL,TGL AS JTGL,REF,SUPP,TOTAL*-1 AS NETTO FROM TPOTONGNOTA1A " & WHERE_DF & vbCrLf
            ' The inner join drops any document whose SUPP has no MSUPPLIER row.
            sSQL += ") A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE"
            Call ExecuteSQL(sSQL)

            frmProgress2.lblInfo.Text = "[SALDO AWAL PEMBAYARAN] : Insert Temporary Table B"
            frmProgress2.lblInfo.Update()
            sSQL = "INSERT INTO " & TEMPTABLE & "B(NO_FAKTUR,VOUCHER,TGL,REF,TIPE_BAYAR,NTIPE_BAYAR,BAYAR,BIAYA,DISC,DISC1,DISC2,DISC3,DISC4,DISC5,NO_GIRO,UANG_MUKA,FAKTUR_POT_NOTA,SALDO_POT_NOTA)" & vbCrLf
            sSQL += "SELECT B.NO_FAKTUR,A.VOUCHER,A.TGL,A.REF,B.TIPE_BAYAR,C.NAMA AS NTIPE_BAYAR,B.BAYAR,B.BIAYA,B.DISC,B.DISC1,B.DISC2,B.DISC3,B.DISC4,B.DISC5,B.NO_GIRO,B.UANG_MUKA,B.FAKTUR_POT_NOTA,B.SALDO_POT_NOTA FROM TPEMBAYARANA A INNER JOIN TPEMBAYARANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE " & vbCrLf
            ' Payments are bounded by the end date (dtTgl_s), not the start date, so settlements
            ' made during the period are netted against the opening documents.
            sSQL += "WHERE DATE(A.TGL)<='" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Each payment line that has a FAKTUR_POT_NOTA is repeated with that number as
            ' NO_FAKTUR. Its BAYAR is then summed against the note as well as the invoice.
            sSQL += "SELECT B.FAKTUR_POT_NOTA AS NO_FAKTUR,A.VOUCHER,A.TGL,A.REF,B.TIPE_BAYAR,C.NAMA AS NTIPE_BAYAR,B.BAYAR,B.BIAYA,B.DISC,B.DISC1,B.DISC2,B.DISC3,B.DISC4,B.DISC5,B.NO_GIRO,B.UANG_MUKA,B.FAKTUR_POT_NOTA,B.SALDO_POT_NOTA FROM TPEMBAYARANA A INNER JOIN TPEMBAYARANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE " & vbCrLf
            sSQL += "WHERE IFNULL(B.FAKTUR_POT_NOTA,'')<>'' AND DATE(A.TGL)<='" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            Call ExecuteSQL(sSQL)

            frmProgress2.lblInfo.Text = "[SALDO AWAL PEMBAYARAN] : Proses Query"
            frmProgress2.lblInfo.Update()
            sSQL = "INSERT INTO LHUTANGDAGANG(UID,GROUP1,GROUP2,GROUP3,BUKTI,REF,TGL,JTGL,RELASI,NAMA,AWAL,DEBET,KREDIT,AKHIR,SORT1,SORT2,SORT3,DISC)" & vbCrLf
            ' The GROUPn columns receive the SORTn expressions and the SORTn columns receive the
            ' GROUPn expressions. Rows whose number starts with 'PS-' put the net payment in DEBET
            ' and add NETTO to it; other rows put BAYAR in KREDIT. Example for a non-PS- row:
            ' NETTO 1000, BAYAR 600, DISC 50, BIAYA 10 gives AKHIR 1000-600-50+10 = 360.
            sSQL += "SELECT '" & MySqlHelper.EscapeString(sUserName) & "' AS UID," & SORT1 & " AS GROUP1," & SORT2 & " AS GROUP2," & SORT3 & " AS GROUP3,T1.NO_FAKTUR AS BUKTI,T1.REF,T1.TGL,T1.JTGL,T1.RELASI,T1.NRELASI,T1.NETTO AS AWAL,CASE WHEN SUBSTRING(T1.NO_FAKTUR,1,3)='PS-' THEN T1.BAYAR-T1.DISC+T1.BIAYA ELSE 0 END AS DEBET,CASE WHEN SUBSTRING(T1.NO_FAKTUR,1,3)<>'PS-' THEN T1.BAYAR ELSE 0 END AS KREDIT,CASE WHEN SUBSTRING(T1.NO_FAKTUR,1,3)<>'PS-' THEN (T1.NETTO-T1.BAYAR-T1.DISC+T1.BIAYA) ELSE (T1.BAYAR-T1.DISC+T1.BIAYA+T1.NETTO) END AS AKHIR," & GROUP1 & " AS SORT1," & GROUP2 & " AS SORT2," & GROUP3 & " AS SORT3,T1.DISC FROM(" & vbCrLf
            sSQL += "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.RELASI,A.NRELASI,A.NETTO,B.FAKTUR_POT_NOTA,IFNULL(SUM(B.BAYAR),0) AS BAYAR,IFNULL(SUM(B.DISC),0) AS DISC,IFNULL(SUM(B.BIAYA),0) AS BIAYA " & vbCrLf
            sSQL += "FROM " & TEMPTABLE & "A A" & vbCrLf
            ' The left join keeps documents with no settlement, and IFNULL turns their sums into
            ' 0.
            sSQL += "LEFT JOIN " & TEMPTABLE & "B B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
            ' Rows with an empty number, zero NETTO or an empty supplier are skipped before
            ' summing.
            sSQL += "WHERE A.NO_FAKTUR<>'' AND A.NETTO<>0 AND A.RELASI<>''" & vbCrLf
            sSQL += "GROUP BY A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.RELASI,A.NETTO" & vbCrLf
            sSQL += ") T1 " & vbCrLf
            ' This drops documents that are fully settled. For NETTO 100, BAYAR 100, DISC 0, BIAYA
            ' 0, both expressions are 0 and the row is left out; with BAYAR 50, the first is 50
            ' and the row stays.
            sSQL += "WHERE ((T1.NETTO-T1.BAYAR-T1.DISC+T1.BIAYA)<>0 OR (T1.BAYAR-T1.DISC+T1.BIAYA-T1.NETTO)<>0)" & vbCrLf
            ' The invoice-number range follows the same rule as the supplier range, with an empty
            ' upper bound running to 'ZZZ'.
            If txtFaktur_s.Text = "" Then
                sSQL += "AND T1.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL += "AND T1.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtFaktur_s.Text) & "'" & vbCrLf
            End If

            ' The reference filter applies only when the lower field is filled, and an empty
            ' upper field runs to 'ZZZ'.
            If txtRef.Text <> "" Then
                sSQL += "AND T1.REF BETWEEN '" & MySqlHelper.EscapeString(txtRef.Text) & "' AND '" & MySqlHelper.EscapeString(If(txtRef_s.Text = "", "ZZZ", txtRef_s.Text)) & "' " & vbCrLf
            End If

            Call ExecuteSQL(sSQL)

            frmProgress2.lblInfo.Text = "[SALDO AWAL PEMBAYARAN] : Clear Temporary Table"
            frmProgress2.lblInfo.Update()
            ' The tables are emptied rather than dropped because the debit-note pass fills the
            ' same two tables next.
            sSQL = "DELETE FROM " & TEMPTABLE & "A"
            Call ExecuteSQL(sSQL)
            sSQL = "DELETE FROM " & TEMPTABLE & "B"
            Call ExecuteSQL(sSQL)


            frmProgress2.lblInfo.Text = "[SALDO AWAL NOTA DEBET] : Insert Temporary Table A"
            frmProgress2.lblInfo.Update()
            sSQL = "INSERT INTO " & TEMPTABLE & "A(NO_FAKTUR,TGL,JTGL,REF,RELASI,NRELASI,NETTO)"
            sSQL += "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.SUPP AS RELASI,B.NAMA AS NRELASI,A.NETTO FROM("
            sSQL += "SELECT NO_FAKTUR,TGL,JTGL,REF,SUPP,NETTO FROM TRETURBELIA " & WHERE_DF & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Refunds do not use WHERE_DF. They take everything before the start date,
            ' with no supplier filter apart from the join to MSUPPLIER.
            sSQL += "SELECT F1.NO_NOTA AS NO_FAKTUR,F1.TGL,F1.TGL AS JTGL,F1.REF,F1.SUPP,SUM(F2.TOTAL) AS NETTO FROM TREFUNDBELIA F1 INNER JOIN TREFUNDBELIB F2 ON F1.NO_NOTA=F2.NO_NOTA WHERE DATE(F1.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' GROUP BY F1.NO_NOTA,F1.TGL,F1.REF,F1.SUPP" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT NO_FAKTUR,TGL,JTGL,REF,SUPP,NETTO*-1 AS NETTO FROM TTERIMARETUR2A " & WHERE_DF & " AND NETTO<0 " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' TTERIMAUANGA rows use TGL as the due date.
            sSQL += "SELECT NO_FAKTUR,TGL,TGL AS JTGL,REF,SUPP,NETTO FROM TTERIMAUANGA " & WHERE_DF & vbCrLf
            sSQL += ") A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE "
            Call ExecuteSQL(sSQL)

            frmProgress2.lblInfo.Text = "[SALDO AWAL NOTA DEBET] : Insert Temporary Table B"
            frmProgress2.lblInfo.Update()
            sSQL = "INSERT INTO " & TEMPTABLE & "B(NO_FAKTUR,VOUCHER,TGL,REF,TIPE_BAYAR,NTIPE_BAYAR,BAYAR,BIAYA,DISC,DISC1,DISC2,DISC3,DISC4,DISC5,NO_GIRO,UANG_MUKA,FAKTUR_POT_NOTA,SALDO_POT_NOTA)" & vbCrLf
            ' DK becomes BAYAR, and DISC and BIAYA are fixed at 0, so in this pass the filter
            ' below compares only NETTO with BAYAR.
            sSQL += "SELECT B.NO_FAKTUR,A.VOUCHER,A.TGL,A.REF,B.TIPE_BAYAR,C.NAMA AS NTIPE_BAYAR,B.DK AS BAYAR,0 AS BIAYA,0 AS DISC,0 AS DISC1,0 AS DISC2,0 AS DISC3,0 AS DISC4,0 AS DISC5,'' AS NO_GIRO,'' AS UANG_MUKA,'' AS FAKTUR_POT_NOTA,0 AS SALDO_POT_NOTA FROM TNOTADEBETA A INNER JOIN TNOTADEBETB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE " & vbCrLf
            sSQL += "WHERE DATE(A.TGL)<='" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            Call ExecuteSQL(sSQL)

            frmProgress2.lblInfo.Text = "[SALDO AWAL NOTA DEBET] : Proses Query"
            frmProgress2.lblInfo.Update()
            sSQL = "INSERT INTO LHUTANGDAGANG(UID,GROUP1,GROUP2,GROUP3,BUKTI,REF,TGL,JTGL,RELASI,NAMA,AWAL,DEBET,KREDIT,AKHIR,SORT1,SORT2,SORT3,DISC)" & vbCrLf
            ' Sign is reversed for this pass. For NETTO 300 and BAYAR 100, the row gives AWAL
            ' -300, DEBET 100 and AKHIR -200.
            sSQL += "SELECT '" & MySqlHelper.EscapeString(sUserName) & "' AS UID," & SORT1 & " AS GROUP1," & SORT2 & " AS GROUP2," & SORT3 & " AS GROUP3,T1.NO_FAKTUR AS BUKTI,T1.REF,T1.TGL,T1.JTGL,T1.RELASI,T1.NRELASI,T1.NETTO*-1 AS AWAL,T1.BAYAR AS DEBET,0 AS KREDIT,T1.BAYAR-T1.NETTO AS AKHIR," & GROUP1 & " AS SORT1," & GROUP2 & " AS SORT2," & GROUP3 & " AS SORT3,T1.DISC FROM(" & vbCrLf
            sSQL += "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.RELASI,A.NRELASI,A.NETTO,IFNULL(SUM(B.BAYAR),0) AS BAYAR,IFNULL(SUM(B.DISC),0) AS DISC,IFNULL(SUM(B.BIAYA),0) AS BIAYA " & vbCrLf
            sSQL += "FROM " & TEMPTABLE & "A A" & vbCrLf
            sSQL += "LEFT JOIN " & TEMPTABLE & "B B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
            sSQL += "WHERE A.NO_FAKTUR<>'' AND A.NETTO<>0 AND A.RELASI<>''" & vbCrLf
            sSQL += "GROUP BY A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.RELASI,A.NETTO" & vbCrLf
            sSQL += ") T1 " & vbCrLf
            ' Only documents whose NETTO still exceeds the settled amount are kept; a fully or
            ' over-settled debit document gets no row.
            sSQL += "WHERE (T1.NETTO-T1.BAYAR-T1.DISC+T1.BIAYA)>0" & vbCrLf
            If txtFaktur_s.Text = "" Then
                sSQL += "AND T1.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL += "AND T1.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtFaktur_s.Text) & "'" & vbCrLf
            End If

            If txtRef.Text <> "" Then
                sSQL += "AND T1.REF BETWEEN '" & MySqlHelper.EscapeString(txtRef.Text) & "' AND '" & MySqlHelper.EscapeString(If(txtRef_s.Text = "", "ZZZ", txtRef_s.Text)) & "' " & vbCrLf
            End If

            Call ExecuteSQL(sSQL)

            frmProgress2.lblInfo.Text = "[SALDO AWAL NOTA DEBET] : Clear Temporary Table"
            frmProgress2.lblInfo.Update()
            ' Once the tables are dropped here, the IF EXISTS drops in Finally do nothing on a
            ' successful run.
            sSQL = "DROP TABLE " & TEMPTABLE & "A"
            Call ExecuteSQL(sSQL)
            sSQL = "DROP TABLE " & TEMPTABLE & "B"
            Call ExecuteSQL(sSQL)

        Catch ex As Exception

        Finally
            ' TEMPTABLE stays empty if the failure comes before the name is set, so no drop is
            ' attempted then. Exceptions are caught without handling, and these drops run on both
            ' success and failure.
            If TEMPTABLE <> "" Then
                Call ExecuteSQL("DROP TABLE IF EXISTS " & TEMPTABLE & "A")
                Call ExecuteSQL("DROP TABLE IF EXISTS " & TEMPTABLE & "B")
            End If
        End Try

    End Sub

End Class
