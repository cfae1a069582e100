' Computes opening balances for a supplier payables report and appends them to LHUTANGDAGANG,
' tagged with the current user. NewSaldoAwal builds a date and supplier filter and fills two
' uniquely named work tables, A for documents and B for payments, from transaction tables. It then
' sums payments per document into report rows. This runs once for purchase-side documents and,
' when the first transaction type is selected, a second time for debit-note documents. Every
' statement passes through the shared sSQL field to ExecuteSQL, so the steps must run in order: A
' and B are emptied between the passes and dropped at the end.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient

Partial Public Class frmLapHutangDagang
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Escapes a value for use inside a single-quoted MySQL literal; a Nothing value becomes an
    ''' empty string before it reaches the escaper.
    ''' </summary>
    Private Function SqlValue(ByVal value As String) As String
        Return MySqlHelper.EscapeString(If(value, ""))
    End Function

    ''' <summary>
    ''' Only documents dated before the start date count as opening items, but payments up to the
    ''' end date count against them, so each balance reflects settlement as of the end date.
    ''' </summary>
    Private Sub NewSaldoAwal()
        ' Stays empty until a work-table name is chosen, which tells the Finally block whether
        ' there is anything to drop.
        Dim TBL As String = ""
        Try
            Dim u2 As String = ""
            ' The date test is strictly before the start date, so documents on the start date
            ' belong to the period and not the opening balance. u2 is appended to every document
            ' source, so each source must expose TGL and SUPP.
            u2 += "WHERE DATE(TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If txtSupp_s.Text = "" Then
                ' With no upper supplier bound, the range runs up to the text 'ZZZ', compared as
                ' strings.
                u2 += "AND SUPP BETWEEN '" & SqlValue(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                u2 += "AND SUPP BETWEEN '" & SqlValue(txtSupp_d.Text) & "' AND '" & SqlValue(txtSupp_s.Text) & "'" & vbCrLf
            End If
            ' The default sort key is the supplier name looked up per row; it is used whenever the
            ' radio group index is outside 0 to 5.
            Dim sOrder As String = "(SELECT NAMA FROM MSUPPLIER WHERE KODE=T1.RELASI)"
            Select Case rgTotal.SelectedIndex
                Case 0
                    sOrder = "T1.NRELASI"
                Case 1
                    sOrder = "(SELECT MKLPSUPPLIER.NAMA FROM MKLPSUPPLIER INNER JOIN MSUPPLIER ON MKLPSUPPLIER.KODE=MSUPPLIER.KLP WHERE MSUPPLIER.KODE=T1.RELASI)"
                Case 2
                    sOrder = "T1.NO_FAKTUR"
                Case 3
                    sOrder = "T1.REF"
                Case 4
                    ' Dates are turned into year/month/day text so that text order matches date
                    ' order.
                    sOrder = "date_format(T1.TGL,'%Y/%m/%d')"
                Case 5
                    sOrder = "date_format(T1.JTGL,'%Y/%m/%d')"
            End Select
            frmProgress2.Show()
            frmProgress2.lblInfo.Text = "[SALDO AWAL PEMBAYARAN] : Create Temporary Table" : frmProgress2.lblInfo.Update()
            ' The compact GUID gives a name unique to each run, so separate runs do not share work
            ' tables. TBL is set before TemporaryTable is called, so the Finally block still
            ' cleans up if a later step fails.
            TBL = "TEMPTABLE_" & Guid.NewGuid().ToString("N")
            TemporaryTable(TBL)
            frmProgress2.lblInfo.Text = "[SALDO AWAL PEMBAYARAN] : Insert Temporary Table A" : frmProgress2.lblInfo.Update()
            ' All sources are unioned first and then joined to MSUPPLIER, so a row whose SUPP has
            ' no supplier record is dropped.
            sSQL = "INSERT INTO " & TBL & "A(NO_FAKTUR,TGL,JTGL,REF,RELASI,NRELASI,NETTO)"
            sSQL += "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.SUPP AS RELASI,B.NAMA AS NRELASI,A.NETTO FROM("
            sSQL += "SELECT NO_FAKTUR,TGL,JTGL,REF,SUPP,NETTO FROM TBELIA " & u2 & vbCrLf
            ' Opening debts, return receipts and deduction notes join plain purchases only when
            ' the first transaction type is selected.
            If cboTransaksi.SelectedIndex = 0 Then
                sSQL += "UNION ALL" & vbCrLf
                sSQL += "SELECT NO_FAKTUR,TGL,JTGL,REF,SUPP,SALDO AS NETTO FROM THUTANGDAGANGAWAL " & u2 & vbCrLf
                sSQL += "UNION ALL" & vbCrLf
                sSQL += "SELECT NO_FAKTUR,TGL,JTGL,REF,SUPP,NETTO FROM TTERIMARETURA " & u2 & vbCrLf
                sSQL += "UNION ALL" & vbCrLf
                ' TTERIMARETUR2A rows are split by sign: positive NETTO counts here as a payable,
                ' and negative NETTO is flipped and handled in the debit-note pass.
                sSQL += "SELECT NO_FAKTUR,TGL,JTGL,REF,SUPP,NETTO FROM TTERIMARETUR2A " & u2 & " AND NETTO>0 " & vbCrLf
                sSQL += "UNION ALL" & vbCrLf
                ' Deduction notes have no due date, so TGL doubles as JTGL, and TOTAL is negated
                ' so it reduces the payable.
                sSQL += "SELECT NO_FAKTUR,TGL,TGL AS JTGL,REF,SUPP,TOTAL*-1 AS NETTO FROM TPOTONGNOTA1A " & u2 & vbCrLf
            End If
            sSQL += ") A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE"
            ExecuteSQL(sSQL)

            frmProgress2.lblInfo.Text = "[SALDO AWAL PEMBAYARAN] : Insert Temporary Table B" : frmProgress2.lblInfo.Update()
            sSQL = "INSERT INTO " & TBL & "B(NO_FAKTUR,VOUCHER,TGL,REF,TIPE_BAYAR,NTIPE_BAYAR,BAYAR,BIAYA,DISC,DISC1,DISC2,DISC3,DISC4,DISC5,NO_GIRO,UANG_MUKA,FAKTUR_POT_NOTA,SALDO_POT_NOTA)" & vbCrLf
            sSQL += "SELECT B.NO_FAKTUR,A.VOUCHER,A.TGL,A.REF,B.TIPE_BAYAR,C.NAMA AS NTIPE_BAYAR,B.BAYAR,B.BIAYA,B.DISC,B.DISC1,B.DISC2,B.DISC3,B.DISC4,B.DISC5,B.NO_GIRO,B.UANG_MUKA,B.FAKTUR_POT_NOTA,B.SALDO_POT_NOTA FROM TPEMBAYARANA A INNER JOIN TPEMBAYARANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE " & vbCrLf
            ' Payments are limited only by the end date, not by the supplier range; they reach
            ' documents later through the join on NO_FAKTUR.
            sSQL += "WHERE DATE(A.TGL)<='" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' These are the same payment lines again, keyed by FAKTUR_POT_NOTA. A line that
            ' settles an invoice by offsetting a deduction note therefore also counts against that
            ' note.
            sSQL += "SELECT B.FAKTUR_POT_NOTA AS NO_FAKTUR,A.VOUCHER,A.TGL,A.REF,B.TIPE_BAYAR,C.NAMA AS NTIPE_BAYAR,B.BAYAR,B.BIAYA,B.DISC,B.DISC1,B.DISC2,B.DISC3,B.DISC4,B.DISC5,B.NO_GIRO,B.UANG_MUKA,B.FAKTUR_POT_NOTA,B.SALDO_POT_NOTA FROM TPEMBAYARANA A INNER JOIN TPEMBAYARANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE " & vbCrLf
            sSQL += "WHERE IFNULL(B.FAKTUR_POT_NOTA,'')<>'' AND DATE(A.TGL)<='" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            ExecuteSQL(sSQL)

            frmProgress2.lblInfo.Text = "[SALDO AWAL PEMBAYARAN] : Proses Query" : frmProgress2.lblInfo.Update()
            sSQL = "INSERT INTO LHUTANGDAGANG(UID,BUKTI,REF,TGL,JTGL,RELASI,NAMA,AWAL,DEBET,KREDIT,AKHIR,SORT1,SORT2,SORT3,DISC,UMUR)" & vbCrLf
            ' Documents whose number starts with "PS-" put the payment total into DEBET and add it
            ' to the balance; all others put it into KREDIT. For NETTO 1000, BAYAR 600, DISC 50,
            ' BIAYA 10 a non-PS row gets KREDIT 600 and AKHIR 1000-600-50+10 = 360. UMUR counts
            ' days up to today, not up to the chosen date.
            sSQL += "SELECT '" & SqlValue(sUserName) & "' AS UID,T1.NO_FAKTUR AS BUKTI,T1.REF,T1.TGL,T1.JTGL,T1.RELASI,T1.NRELASI,T1.NETTO AS AWAL,CASE WHEN SUBSTRING(T1.NO_FAKTUR,1,3)='PS-' THEN T1.BAYAR-T1.DISC+T1.BIAYA ELSE 0 END AS DEBET,CASE WHEN SUBSTRING(T1.NO_FAKTUR,1,3)<>'PS-' THEN T1.BAYAR ELSE 0 END AS KREDIT,CASE WHEN SUBSTRING(T1.NO_FAKTUR,1,3)<>'PS-' THEN (T1.NETTO-T1.BAYAR-T1.DISC+T1.BIAYA) ELSE (T1.BAYAR-T1.DISC+T1.BIAYA+T1.NETTO) END AS AKHIR," & sOrder & " AS SORT1,'' AS SORT2,'' AS SORT3,T1.DISC,DATEDIFF(DATE(NOW()),DATE(T1.TGL)) AS UMUR FROM(" & vbCrLf
            ' Payments are summed per document. IFNULL turns a document with no matching payment
            ' into zeros, so AKHIR and the WHERE test do not become NULL.
            sSQL += "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.RELASI,A.NRELASI,A.NETTO,B.FAKTUR_POT_NOTA,IFNULL(SUM(B.BAYAR),0) AS BAYAR,IFNULL(SUM(B.DISC),0) AS DISC,IFNULL(SUM(B.BIAYA),0) AS BIAYA " & vbCrLf
            sSQL += "FROM " & TBL & "A A" & vbCrLf
            sSQL += "LEFT JOIN " & TBL & "B B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
            ' Documents with an empty number, a zero amount or an empty supplier are skipped
            ' before grouping.
            sSQL += "WHERE A.NO_FAKTUR<>'' AND A.NETTO<>0 AND A.RELASI<>''" & vbCrLf
            sSQL += "GROUP BY A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.RELASI,A.NETTO" & vbCrLf
            sSQL += ") T1 " & vbCrLf
            ' The two terms are negatives of each other, so a row is kept exactly when
            ' NETTO-BAYAR-DISC+BIAYA is not zero; fully settled documents drop out.
            sSQL += "WHERE ((T1.NETTO-T1.BAYAR-T1.DISC+T1.BIAYA)<>0 OR (T1.BAYAR+T1.DISC-T1.BIAYA-T1.NETTO)<>0)" & vbCrLf
            If txtFaktur_s.Text = "" Then
                ' This is the invoice-number range, with 'ZZZ' as the upper end when none is
                ' given.
                sSQL += "AND T1.NO_FAKTUR BETWEEN '" & SqlValue(txtFaktur_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL += "AND T1.NO_FAKTUR BETWEEN '" & SqlValue(txtFaktur_d.Text) & "' AND '" & SqlValue(txtFaktur_s.Text) & "'" & vbCrLf
            End If
            ' The reference filter applies only when the lower bound is filled, and an empty
            ' upper bound runs to 'ZZZ'.
            If txtRef.Text <> "" Then
                sSQL += "AND T1.REF BETWEEN '" & SqlValue(txtRef.Text) & "' AND '" & If(txtRef_s.Text = "", "ZZZ", SqlValue(txtRef_s.Text)) & "' " & vbCrLf
            End If
            ExecuteSQL(sSQL)

            frmProgress2.lblInfo.Text = "[SALDO AWAL PEMBAYARAN] : Clear Temporary Table" : frmProgress2.lblInfo.Update()
            ' The tables are emptied rather than dropped because the debit-note pass reuses both.
            ' When that pass is skipped, the Finally block drops them.
            sSQL = "DELETE FROM " & TBL & "A" : ExecuteSQL(sSQL)
            sSQL = "DELETE FROM " & TBL & "B" : ExecuteSQL(sSQL)

            ' This second pass covers documents that reduce what is owed: purchase returns,
            ' refunds, negative return receipts and money received.
            If cboTransaksi.SelectedIndex = 0 Then
                frmProgress2.lblInfo.Text = "[SALDO AWAL NOTA DEBET] : Insert Temporary Table A" : frmProgress2.lblInfo.Update()
                sSQL = "INSERT INTO " & TBL & "A(NO_FAKTUR,TGL,JTGL,REF,RELASI,NRELASI,NETTO)"
                sSQL += "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.SUPP AS RELASI,B.NAMA AS NRELASI,A.NETTO FROM("
                sSQL += "SELECT NO_FAKTUR,TGL,JTGL,REF,SUPP,NETTO FROM TRETURBELIA " & u2 & vbCrLf
                sSQL += "UNION ALL" & vbCrLf
                ' Refunds are grouped per note and then go through u2 like the other sources, so
                ' the start date and the supplier range limit them.
                sSQL += "SELECT NO_FAKTUR,TGL,JTGL,REF,SUPP,NETTO FROM (SELECT F1.NO_NOTA AS NO_FAKTUR,F1.TGL,F1.TGL AS JTGL,F1.REF,F1.SUPP,SUM(F2.TOTAL) AS NETTO FROM TREFUNDBELIA F1 INNER JOIN TREFUNDBELIB F2 ON F1.NO_NOTA=F2.NO_NOTA GROUP BY F1.NO_NOTA,F1.TGL,F1.REF,F1.SUPP) R " & u2 & vbCrLf
                sSQL += "UNION ALL" & vbCrLf
                ' Negative receipts are flipped positive so that the report formula below treats
                ' every source alike.
                sSQL += "SELECT NO_FAKTUR,TGL,JTGL,REF,SUPP,NETTO*-1 AS NETTO FROM TTERIMARETUR2A " & u2 & " AND NETTO<0 " & vbCrLf
                sSQL += "UNION ALL" & vbCrLf
                sSQL += "SELECT NO_FAKTUR,TGL,TGL AS JTGL,REF,SUPP,NETTO FROM TTERIMAUANGA " & u2 & vbCrLf
                sSQL += ") A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE "
                ExecuteSQL(sSQL)

                frmProgress2.lblInfo.Text = "[SALDO AWAL NOTA DEBET] : Insert Temporary Table B" : frmProgress2.lblInfo.Update()
                sSQL = "INSERT INTO " & TBL & "B(NO_FAKTUR,VOUCHER,TGL,REF,TIPE_BAYAR,NTIPE_BAYAR,BAYAR,BIAYA,DISC,DISC1,DISC2,DISC3,DISC4,DISC5,NO_GIRO,UANG_MUKA,FAKTUR_POT_NOTA,SALDO_POT_NOTA)" & vbCrLf
                ' Debit-note lines supply only an amount, DK, which is taken as BAYAR. Discount,
                ' cost and the other payment fields are filled with zero or empty values to match
                ' the shared columns.
                sSQL += "SELECT B.NO_FAKTUR,A.VOUCHER,A.TGL,A.REF,B.TIPE_BAYAR,C.NAMA AS NTIPE_BAYAR,B.DK AS BAYAR,0 AS BIAYA,0 AS DISC,0 AS DISC1,0 AS DISC2,0 AS DISC3,0 AS DISC4,0 AS DISC5,'' AS NO_GIRO,'' AS UANG_MUKA,'' AS FAKTUR_POT_NOTA,0 AS SALDO_POT_NOTA FROM TNOTADEBETA A INNER JOIN TNOTADEBETB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE " & vbCrLf
                sSQL += "WHERE DATE(A.TGL)<='" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                ExecuteSQL(sSQL)

                frmProgress2.lblInfo.Text = "[SALDO AWAL NOTA DEBET] : Proses Query" : frmProgress2.lblInfo.Update()
                sSQL = "INSERT INTO LHUTANGDAGANG(UID,BUKTI,REF,TGL,JTGL,RELASI,NAMA,AWAL,DEBET,KREDIT,AKHIR,SORT1,SORT2,SORT3,DISC,UMUR)" & vbCrLf
                ' Amounts appear with reversed sign: for NETTO 500 and BAYAR 200, AWAL is -500,
                ' DEBET is 200 and AKHIR is 200-500 = -300.
                sSQL += "SELECT '" & SqlValue(sUserName) & "' AS UID,T1.NO_FAKTUR AS BUKTI,T1.REF,T1.TGL,T1.JTGL,T1.RELASI,T1.NRELASI,T1.NETTO*-1 AS AWAL,T1.BAYAR AS DEBET,0 AS KREDIT,T1.BAYAR-T1.NETTO AS AKHIR," & sOrder & " AS SORT1,'' AS SORT2,'' AS SORT3,T1.DISC,DATEDIFF(DATE(NOW()),DATE(T1.TGL)) AS UMUR FROM(" & vbCrLf
                sSQL += "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.RELASI,A.NRELASI,A.NETTO,IFNULL(SUM(B.BAYAR),0) AS BAYAR,IFNULL(SUM(B.DISC),0) AS DISC,IFNULL(SUM(B.BIAYA),0) AS BIAYA " & vbCrLf
                sSQL += "FROM " & TBL & "A A" & vbCrLf
                sSQL += "LEFT JOIN " & TBL & "B B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
                sSQL += "WHERE A.NO_FAKTUR<>'' AND A.NETTO<>0 AND A.RELASI<>''" & vbCrLf
                sSQL += "GROUP BY A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.RELASI,A.NETTO" & vbCrLf
                sSQL += ") T1 " & vbCrLf
                ' DISC and BIAYA are zero in this pass, so the test keeps notes whose NETTO
                ' differs from the summed BAYAR; NETTO 500 with BAYAR 500 is dropped.
                sSQL += "WHERE (T1.NETTO-T1.BAYAR-T1.DISC+T1.BIAYA)<>0" & vbCrLf
                If txtFaktur_s.Text = "" Then
                    sSQL += "AND T1.NO_FAKTUR BETWEEN '" & SqlValue(txtFaktur_d.Text) & "' AND 'ZZZ'" & vbCrLf
                Else
                    sSQL += "AND T1.NO_FAKTUR BETWEEN '" & SqlValue(txtFaktur_d.Text) & "' AND '" & SqlValue(txtFaktur_s.Text) & "'" & vbCrLf
                End If
                If txtRef.Text <> "" Then
                    sSQL += "AND T1.REF BETWEEN '" & SqlValue(txtRef.Text) & "' AND '" & If(txtRef_s.Text = "", "ZZZ", SqlValue(txtRef_s.Text)) & "' " & vbCrLf
                End If
                ExecuteSQL(sSQL)

                frmProgress2.lblInfo.Text = "[SALDO AWAL NOTA DEBET] : Clear Temporary Table" : frmProgress2.lblInfo.Update()
                ' On this path the tables are dropped here, and the DROP TABLE IF EXISTS in the
                ' Finally block then finds nothing.
                sSQL = "DROP TABLE " & TBL & "A" : ExecuteSQL(sSQL)
                sSQL = "DROP TABLE " & TBL & "B" : ExecuteSQL(sSQL)
            End If
        Catch ex As Exception
            ' On any failure the progress window is hidden and the error text is shown.
            frmProgress2.Hide()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            ' This runs on both success and failure. IF EXISTS makes it harmless when the tables
            ' were already dropped or never created.
            If TBL <> "" Then
                sSQL = "DROP TABLE IF EXISTS " & TBL & "A" : ExecuteSQL(sSQL)
                sSQL = "DROP TABLE IF EXISTS " & TBL & "B" : ExecuteSQL(sSQL)
            End If
        End Try
    End Sub
End Class
