' Builds the opening-balance rows of a receivables detail report and appends them to LHUTPUTDETIL.
' Documents dated before the start date and inside the customer range are staged in work table A,
' settlements up to the end date in B, and documents whose remaining balance is above zero in C. C
' is then left-joined to B so that each open document lands in LHUTPUTDETIL together with its
' settlement lines. A first pass covers TJUALA, plus more sources when cboTransaksi is at index 0;
' only at that index does a second pass repeat the stages for credit items with NETTO negated.
' TemporaryTable must create the A, B and C tables before the first insert, and sSQL and
' ExecuteSQL carry every statement.
Imports BELREVEX.CELLULAR
Partial Public Class frmLapPiutangDagangDetil
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Escapes text for a single-quoted SQL literal. Backslashes are doubled first, then quotes, so
    ''' O'Ng\x becomes O''Ng\\x; Nothing yields an empty string.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Writes only to LHUTPUTDETIL and does not clear it first, so rows from earlier steps in that
    ''' table stay in place.
    ''' </summary>
    Private Sub NewSaldoAwal()
        ' An exception ends the run at the failing step. Later steps are skipped, the error is
        ' shown, and Finally still drops the work tables.
        Dim TempTable As String = ""
        Try
            Dim S_Where As String = ""
            ' The cut-off is strict, so a document dated on the start date itself is left out of
            ' the opening balance.
            S_Where += "WHERE DATE(TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf

            ' When the upper customer code is blank, 'ZZZ' is used as the upper bound, so a From
            ' of C01 gives BETWEEN 'C01' AND 'ZZZ'.
            If txtSupp_s.Text = "" Then
                S_Where += "AND PELANGGAN BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                S_Where += "AND PELANGGAN BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND '" & SqlText(txtSupp_s.Text) & "'" & vbCrLf
            End If

            frmProgress2.Show()

            frmProgress2.lblInfo.Text = "[SALDO AWAL PENERIMAAN] : Create Temporary Table"
            frmProgress2.lblInfo.Update()

            ' The base name carries a new GUID on each run, so runs do not share tables. The
            ' statements below expect tables with suffixes A, B and C to exist under this name.
            TempTable = "TEMPTABLE_" & Guid.NewGuid().ToString("N")
            ' Every later statement targets this name plus A, B or C, so those three tables must
            ' exist once this returns.
            TemporaryTable(TempTable)

            '=========================================================================================================================
            frmProgress2.lblInfo.Text = "[SALDO AWAL PENERIMAAN] : Insert Temporary Table A"
            frmProgress2.lblInfo.Update()

            sSQL = "INSERT INTO " & TempTable & "A(NO_FAKTUR,TGL,JTGL,REF,RELASI,NRELASI,SALESMAN,NSALESMAN,NETTO)"
            sSQL += "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.PELANGGAN AS RELASI,B.NAMA AS NRELASI,A.SALESMAN,C.NAMA AS NSALESMAN,A.NETTO FROM("
            sSQL += "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,NETTO FROM TJUALA " & S_Where & vbCrLf

            ' Index 0 adds the opening balance table, TGANTIRETURA and the positive TGANTIRETUR2A
            ' rows. The negative TGANTIRETUR2A rows are taken later in the credit pass with their
            ' sign flipped.
            If cboTransaksi.SelectedIndex = 0 Then
                sSQL += "UNION ALL" & vbCrLf
                sSQL += "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,SALDO AS NETTO FROM TPIUTANGDAGANGAWAL " & S_Where & vbCrLf
                sSQL += "UNION ALL" & vbCrLf
                sSQL += "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,NETTO FROM TGANTIRETURA " & S_Where & vbCrLf
                sSQL += "UNION ALL" & vbCrLf
                sSQL += "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,NETTO FROM TGANTIRETUR2A " & S_Where & " AND NETTO>0 " & vbCrLf
            End If

            ' Inner joins drop items whose customer or salesman code has no master row. Refunds
            ' and money replacements, which use '' as salesman, come in the credit-note pass,
            ' whose salesman join is LEFT, as in the other receivables reports.
            sSQL += ") A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE INNER JOIN MSALESMAN C ON A.SALESMAN=C.KODE"
            ExecuteSQL(sSQL)


            '=========================================================================================================================
            frmProgress2.lblInfo.Text = "[SALDO AWAL PENERIMAAN] : Insert Temporary Table B"
            frmProgress2.lblInfo.Update()

            ' Takes every receipt line dated up to the end date inclusive, with no customer
            ' filter; lines are tied to documents only later through NO_FAKTUR. Lines whose
            ' payment type has no MTIPEBAYAR row are dropped by the inner join.
            sSQL = "INSERT INTO " & TempTable & "B(NO_FAKTUR,VOUCHER,TGL,REF,TIPE_BAYAR,NTIPE_BAYAR,BAYAR,BIAYA,DISC,DISC1,DISC2,DISC3,DISC4,DISC5,NO_GIRO,UANG_MUKA,FAKTUR_POT_NOTA,SALDO_POT_NOTA)" & vbCrLf
            sSQL += "SELECT B.NO_FAKTUR,A.VOUCHER,A.TGL,A.REF,B.TIPE_BAYAR,C.NAMA AS NTIPE_BAYAR,B.BAYAR,B.BIAYA,B.DISC,B.DISC1,B.DISC2,B.DISC3,B.DISC4,B.DISC5,B.NO_GIRO,B.UANG_MUKA,B.FAKTUR_POT_NOTA,B.SALDO_POT_NOTA" &
                " FROM TPENERIMAANA A INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE " & vbCrLf
            sSQL += "WHERE DATE(A.TGL)<='" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            ExecuteSQL(sSQL)


            '================================================================================================================================================================================================================================================
            'NEW METHODE
            '================================================================================================================================================================================================================================================
            frmProgress2.lblInfo.Text = "[SALDO AWAL PENERIMAAN] : Proses Query 1"
            frmProgress2.lblInfo.Update()

            ' Sums the settlements per document and keeps a document only while NETTO - BAYAR -
            ' DISC + BIAYA is above zero. For NETTO 1000, payments 600 and 300, DISC 50 and BIAYA
            ' 0, the result is 50 and the row is kept; a full payment of 1000 gives 0 and the row
            ' is dropped. IFNULL turns the NULL sums of a document with no settlement into 0, so
            ' its whole NETTO counts as open.
            sSQL = "INSERT INTO " & TempTable & "C(NO_FAKTUR,REF,TGL,JTGL,RELASI,NRELASI,NETTO)" & vbCrLf
            ' The BUKTI alias has no effect, because INSERT ... SELECT fills the column list by
            ' position.
            sSQL += "SELECT T1.NO_FAKTUR AS BUKTI,T1.REF,T1.TGL,T1.JTGL,T1.RELASI,T1.NRELASI,T1.NETTO FROM(" & vbCrLf
            sSQL += "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.RELASI,A.NRELASI,A.SALESMAN,A.NSALESMAN,A.NETTO,IFNULL(SUM(B.BAYAR),0) AS BAYAR,IFNULL(SUM(B.DISC),0) AS DISC,IFNULL(SUM(B.BIAYA),0) AS BIAYA " & vbCrLf
            sSQL += "FROM " & TempTable & "A A" & vbCrLf
            sSQL += "LEFT JOIN " & TempTable & "B B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
            sSQL += "WHERE A.NO_FAKTUR<>'' AND A.NETTO<>0 AND A.RELASI<>''" & vbCrLf
            sSQL += "GROUP BY A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.RELASI,A.SALESMAN,A.NETTO" & vbCrLf
            sSQL += ") T1 " & vbCrLf
            sSQL += "WHERE (T1.NETTO-T1.BAYAR-T1.DISC+T1.BIAYA)>0" & vbCrLf

            ' The invoice range and reference filters run after the balance test, so they narrow
            ' only which open documents are kept; they do not change the sums.
            If txtFaktur_s.Text = "" Then
                sSQL += "AND T1.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL += "AND T1.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "'" & vbCrLf
            End If

            If txtRef.Text <> "" Then
                sSQL += "AND T1.REF='" & SqlText(txtRef.Text) & "' " & vbCrLf
            End If
            ExecuteSQL(sSQL)

            frmProgress2.lblInfo.Text = "[SALDO AWAL PENERIMAAN] : Proses Query 2"
            frmProgress2.lblInfo.Update()

            ' The LEFT JOIN gives one output row per settlement line, each row repeating the
            ' document's NETTO. A document with three receipt lines yields three rows, and one
            ' with none yields a single row with VOUCHER '' and BAYAR 0. TGL_VOUCHER and
            ' NTIPE_BAYAR have no IFNULL, so they stay NULL in that case.
            sSQL = "INSERT INTO LHUTPUTDETIL(SORT1,SORT2,NO_FAKTUR,TGL,JTGL,REF,RELASI,NRELASI,NETTO,VOUCHER,TGL_VOUCHER,REF_VOUCHER,TIPE_BAYAR,NTIPE_BAYAR," & vbCrLf
            sSQL += "FAKTUR_POT_NOTA,DISC1,DISC2,DISC3,DISC4,DISC5,TOTAL_DISC,BAYAR,LUNAS) " & vbCrLf
            sSQL += "SELECT '' AS SORT1,'' AS SORT2,TA.NO_FAKTUR,TA.TGL,TA.JTGL,TA.REF,TA.RELASI,TA.NRELASI,TA.NETTO,IFNULL(TB.VOUCHER,'') AS VOUCHER,"
            sSQL += "TB.TGL AS TGL_VOUCHER,IFNULL(TB.REF,'') AS REF_VOUCHER,IFNULL(TB.TIPE_BAYAR,'') AS TIPE_BAYAR,"
            sSQL += "TB.NTIPE_BAYAR,IFNULL(TB.FAKTUR_POT_NOTA,'') AS FAKTUR_POT_NOTA,IFNULL(TB.DISC1,0) AS DISC1,"
            sSQL += "IFNULL(TB.DISC2,0) AS DISC2,IFNULL(TB.DISC3,0) AS DISC3,IFNULL(TB.DISC4,0) AS DISC4,IFNULL(TB.DISC5,0) AS DISC5,"
            sSQL += "IFNULL(TB.DISC,0) AS TOTAL_DISC,IFNULL(TB.BAYAR,0) AS BAYAR,'Y' AS LUNAS " & vbCrLf
            sSQL += "FROM " & TempTable & "C TA " & vbCrLf
            sSQL += "LEFT JOIN "
            sSQL += TempTable & "B TB ON TA.NO_FAKTUR=TB.NO_FAKTUR" & vbCrLf
            ExecuteSQL(sSQL)


            '================================================================================================================================================================================================================================================
            frmProgress2.lblInfo.Text = "[SALDO AWAL PENERIMAAN] : Clear Temporary Table"
            frmProgress2.lblInfo.Update()

            ' The tables are emptied so that the credit pass starts with no rows; otherwise the
            ' first pass's open documents in C would be written to LHUTPUTDETIL a second time.
            sSQL = "DELETE FROM " & TempTable & "A"
            ExecuteSQL(sSQL)
            sSQL = "DELETE FROM " & TempTable & "B"
            ExecuteSQL(sSQL)
            sSQL = "DELETE FROM " & TempTable & "C"
            ExecuteSQL(sSQL)


            ' The credit pass runs only at index 0; at any other index, control goes straight to
            ' the drops.
            If cboTransaksi.SelectedIndex = 0 Then

                '=========================================================================================================================
                frmProgress2.lblInfo.Text = "[SALDO AWAL NOTA KREDIT] : Insert Temporary Table A"
                frmProgress2.lblInfo.Update()

                ' Collects credit items into A: sales returns, refund notes, negative
                ' TGANTIRETUR2A rows turned positive, and TGANTIUANGA. Refunds and TGANTIUANGA
                ' rows have no due date, so TGL is used as JTGL.
                sSQL = "INSERT INTO " & TempTable & "A(NO_FAKTUR,TGL,JTGL,REF,RELASI,NRELASI,SALESMAN,NSALESMAN,NETTO)"
                sSQL += "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.PELANGGAN AS RELASI,B.NAMA AS NRELASI,A.SALESMAN,C.NAMA AS NSALESMAN,A.NETTO FROM("
                sSQL += "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,NETTO AS NETTO FROM TRETURJUALA " & S_Where & vbCrLf
                sSQL += "UNION ALL" & vbCrLf

                ' Refund totals are summed from the detail lines of each note. Refunds use their
                ' own window, running from one year before the start date through the start date
                ' inclusive, instead of S_Where, so the date test differs from the other sources.
                sSQL += "SELECT F1.NO_NOTA AS NO_FAKTUR,F1.TGL,F1.TGL AS JTGL,F1.REF,F1.PELANGGAN,'' AS SALESMAN,SUM(F2.TOTAL) AS NETTO FROM TREFUNDJUALA F1 INNER JOIN TREFUNDJUALB F2 ON F1.NO_NOTA=F2.NO_NOTA WHERE DATE(F1.TGL) BETWEEN '" & dtTgl_d.DateTime.AddYears(-1).ToString("yyyy/MM/dd") & "' AND '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' "
                ' Repeats the customer range from S_Where, because the refund query builds its own
                ' WHERE clause.
                If txtSupp_s.Text = "" Then
                    sSQL += "AND F1.PELANGGAN BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND 'ZZZ' "
                Else
                    sSQL += "AND F1.PELANGGAN BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND '" & SqlText(txtSupp_s.Text) & "' "
                End If
                sSQL += "GROUP BY F1.NO_NOTA,F1.TGL,F1.REF,F1.PELANGGAN" & vbCrLf
                sSQL += "UNION ALL" & vbCrLf

                ' NETTO*-1 turns these negative rows into positive amounts, so the same
                ' positive-balance test in Query 1 can apply to them.
                sSQL += "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,NETTO*-1 FROM TGANTIRETUR2A " & S_Where & " And NETTO<0 " & vbCrLf
                sSQL += "UNION ALL" & vbCrLf
                sSQL += "SELECT NO_FAKTUR,TGL,TGL AS JTGL,REF,PELANGGAN,'' AS SALESMAN,NETTO AS NETTO FROM TGANTIUANGA " & S_Where & vbCrLf
                ' Unlike the first pass, the salesman join is LEFT, so items whose salesman has no
                ' master row, such as those with '' as salesman, are kept.
                sSQL += ") A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE LEFT JOIN MSALESMAN C ON A.SALESMAN=C.KODE"
                ExecuteSQL(sSQL)


                '=========================================================================================================================
                frmProgress2.lblInfo.Text = "[SALDO AWAL NOTA KREDIT] : Insert Temporary Table B"
                frmProgress2.lblInfo.Update()

                ' Credit-note settlements take DK as BAYAR and set every discount and fee to 0. In
                ' Query 1, the balance for these items is therefore NETTO minus the summed DK.
                sSQL = "INSERT INTO " & TempTable & "B(NO_FAKTUR,VOUCHER,TGL,REF,TIPE_BAYAR,NTIPE_BAYAR,BAYAR,BIAYA,DISC,DISC1,DISC2,DISC3,DISC4,DISC5,NO_GIRO,UANG_MUKA,FAKTUR_POT_NOTA,SALDO_POT_NOTA)" & vbCrLf
                sSQL += "SELECT B.NO_FAKTUR,A.VOUCHER,A.TGL,A.REF,B.TIPE_BAYAR,C.NAMA AS NTIPE_BAYAR,B.DK AS BAYAR,0 AS BIAYA,0 AS DISC,0 AS DISC1,0 AS DISC2,0 AS DISC3,0 AS DISC4,0 AS DISC5,'' AS NO_GIRO,'' AS UANG_MUKA,'' AS FAKTUR_POT_NOTA,0 AS SALDO_POT_NOTA" &
                    " FROM TNOTAKREDITA A INNER JOIN TNOTAKREDITB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE " & vbCrLf
                sSQL += "WHERE DATE(A.TGL)<='" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                ExecuteSQL(sSQL)


                'NEW METHODE
                '================================================================================================================================================================================================================================================
                frmProgress2.lblInfo.Text = "[SALDO AWAL NOTA KREDIT] : Proses Query 1"
                frmProgress2.lblInfo.Update()

                ' Same balance test and filters as the first pass, applied here to the credit
                ' items in A and B.
                sSQL = "INSERT INTO " & TempTable & "C(NO_FAKTUR,REF,TGL,JTGL,RELASI,NRELASI,NETTO)" & vbCrLf
                sSQL += "SELECT T1.NO_FAKTUR AS BUKTI,T1.REF,T1.TGL,T1.JTGL,T1.RELASI,T1.NRELASI,T1.NETTO FROM(" & vbCrLf
                sSQL += "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.RELASI,A.NRELASI,A.SALESMAN,A.NSALESMAN,A.NETTO,IFNULL(SUM(B.BAYAR),0) AS BAYAR,IFNULL(SUM(B.DISC),0) AS DISC,IFNULL(SUM(B.BIAYA),0) AS BIAYA " & vbCrLf
                sSQL += "FROM " & TempTable & "A A" & vbCrLf
                sSQL += "LEFT JOIN " & TempTable & "B B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
                sSQL += "WHERE A.NO_FAKTUR<>'' AND A.NETTO<>0 AND A.RELASI<>''" & vbCrLf
                sSQL += "GROUP BY A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.RELASI,A.SALESMAN,A.NETTO" & vbCrLf
                sSQL += ") T1 " & vbCrLf
                sSQL += "WHERE (T1.NETTO-T1.BAYAR-T1.DISC+T1.BIAYA)>0" & vbCrLf

                If txtFaktur_s.Text = "" Then
                    sSQL += "AND T1.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND 'ZZZ'" & vbCrLf
                Else
                    sSQL += "AND T1.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "'" & vbCrLf
                End If

                If txtRef.Text <> "" Then
                    sSQL += "AND T1.REF='" & SqlText(txtRef.Text) & "' " & vbCrLf
                End If
                ExecuteSQL(sSQL)


                frmProgress2.lblInfo.Text = "[SALDO AWAL NOTA KREDIT] : Proses Query 2"
                frmProgress2.lblInfo.Update()

                ' NETTO is negated, so a credit item of 200 is stored as -200 and reduces the
                ' report's totals. The payment type name is looked up again through a subquery; it
                ' is NULL when there is no settlement.
                sSQL = "INSERT INTO LHUTPUTDETIL(SORT1,SORT2,NO_FAKTUR,TGL,JTGL,REF,RELASI,NRELASI,NETTO,VOUCHER,TGL_VOUCHER,REF_VOUCHER,TIPE_BAYAR,NTIPE_BAYAR," & vbCrLf
                sSQL += "FAKTUR_POT_NOTA,DISC1,DISC2,DISC3,DISC4,DISC5,TOTAL_DISC,BAYAR,LUNAS) " & vbCrLf
                sSQL += "SELECT '' AS SORT1,'' AS SORT2,TA.NO_FAKTUR,TA.TGL,TA.JTGL,TA.REF,TA.RELASI,TA.NRELASI,TA.NETTO*-1,IFNULL(TB.VOUCHER,'') AS VOUCHER,"
                sSQL += "TB.TGL AS TGL_VOUCHER,IFNULL(TB.REF,'') AS REF_VOUCHER,IFNULL(TB.TIPE_BAYAR,'') AS TIPE_BAYAR,"
                sSQL += "(SELECT NAMA FROM MTIPEBAYAR WHERE KODE=TB.TIPE_BAYAR) AS NTIPE_BAYAR,'' AS FAKTUR_POT_NOTA,0 AS DISC1,"
                sSQL += "0 AS DISC2,0 AS DISC3,0 AS DISC4,0 AS DISC5,0 AS TOTAL_DISC,IFNULL(TB.BAYAR,0) AS BAYAR,'Y' AS LUNAS " & vbCrLf
                sSQL += "FROM " & TempTable & "C TA " & vbCrLf
                sSQL += "LEFT JOIN "
                sSQL += TempTable & "B TB ON TA.NO_FAKTUR=TB.NO_FAKTUR" & vbCrLf
                ExecuteSQL(sSQL)

                '================================================================================================================================================================================================================================================
                frmProgress2.lblInfo.Text = "[SALDO AWAL NOTA KREDIT] : Clear Temporary Table"
                frmProgress2.lblInfo.Update()

                'END
                '========================================================================================================================

            End If

            ' The drops run here on success. The Finally block below repeats them with IF EXISTS,
            ' so a run that stops midway still removes its tables.
            sSQL = "DROP TABLE " & TempTable & "A"
            ExecuteSQL(sSQL)

            sSQL = "DROP TABLE " & TempTable & "B"
            ExecuteSQL(sSQL)

            sSQL = "DROP TABLE " & TempTable & "C"
            ExecuteSQL(sSQL)

        Catch ex As Exception
            ' The error is only shown and not rethrown, so the Sub returns normally after the
            ' cleanup in Finally.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            ' TempTable is still blank only when a failure happens before the name is assigned; no
            ' table has been created then, so nothing is dropped.
            If TempTable <> "" Then
                ExecuteSQL("DROP TABLE IF EXISTS " & TempTable & "A")
                ExecuteSQL("DROP TABLE IF EXISTS " & TempTable & "B")
                ExecuteSQL("DROP TABLE IF EXISTS " & TempTable & "C")
            End If
        End Try
    End Sub

End Class
