Imports BELREVEX
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient
Partial Public Class frmLapPiutangDagangDetil
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Builds the opening-balance rows: documents dated before dtTgl_d that are still outstanding.
    ''' There are two transactions, one for receivable documents and one for credit documents
    ''' (returns, refunds, negative replacements and cash replacements).
    ''' </summary>
    Private Sub NewSaldoAwalxxx()
        Try
            Dim myWhere As String = ""
            ' DATE() drops the time part, so a document dated on the start date itself goes to the
            ' period report, not the opening balance. The dates come from DateTime.ToString, so
            ' only digits and slashes reach the SQL.
            myWhere = myWhere & "WHERE DATE(TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            ' A blank upper bound is open-ended up to 'ZZZ', and codes that sort after 'ZZZ' fall
            ' outside. For example, "C01" with a blank upper bound covers "C01" to "ZZZ".
            If txtSupp_s.Text = "" Then
                myWhere = myWhere & "AND PELANGGAN BETWEEN '" & EscapeSqlText(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                myWhere = myWhere & "AND PELANGGAN BETWEEN '" & EscapeSqlText(txtSupp_d.Text) & "' AND '" & EscapeSqlText(txtSupp_s.Text) & "'" & vbCrLf
            End If
            CON = New MySqlConnection(CONNECTION_STRING)
            CON.Open()
            Dim TRX As MySqlTransaction = CON.BeginTransaction

            CreateTemporaryTable("")
            sSQL = "INSERT INTO " & sTempTable & "(NO_FAKTUR,TGL,JTGL,REF,RELASI,NRELASI,NETTO,BAYAR,LUNAS) " & vbCrLf
            sSQL = sSQL & "SELECT T1.NO_FAKTUR,T1.TGL,T1.JTGL,T1.REF,T1.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,T1.NETTO,T1.BAYAR,CASE WHEN T1.BAYAR>=T1.NETTO THEN 'Y' ELSE 'N' END AS LUNAS FROM(" & vbCrLf
            ' Payments and discounts both count toward BAYAR, and IFNULL gives 0 for a document
            ' with no payment line. For example, NETTO 1,000,000 paid 900,000 with a 100,000
            ' discount gives BAYAR 1,000,000.
            sSQL = sSQL & "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.PELANGGAN,A.NETTO,IFNULL(SUM(B.BAYAR),0)+IFNULL(SUM(B.DISC),0) AS BAYAR FROM(" & vbCrLf
            sSQL = sSQL & "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALDO AS NETTO FROM TPIUTANGDAGANGAWAL " & myWhere & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,NETTO FROM TJUALA " & myWhere & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,NETTO FROM TGANTIRETURA " & myWhere & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' myWhere already starts with WHERE, so the extra filter begins with AND. Positive
            ' rows go here and negative rows go to the credit block, so no row is counted twice
            ' and zero rows go to neither.
            sSQL = sSQL & "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,NETTO FROM TGANTIRETUR2A " & myWhere & " AND NETTO>0 " & vbCrLf
            sSQL = sSQL & ") A" & vbCrLf
            sSQL = sSQL & "LEFT JOIN TPENERIMAANB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            ' Blank document numbers, blank customers and zero amounts are dropped.
            sSQL = sSQL & "WHERE A.NO_FAKTUR<>'' AND A.NETTO<>0 AND A.PELANGGAN<>''" & vbCrLf
            ' Grouping keeps one row per document. Payments match on NO_FAKTUR alone, so if the
            ' same number is in two source tables, both rows get the full payment total.
            sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.PELANGGAN,A.NETTO" & vbCrLf
            sSQL = sSQL & ") T1 " & vbCrLf
            ' Documents whose customer code has no MPELANGGAN record are dropped.
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON T1.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            ' Only unsettled documents carry into the opening balance, so LUNAS is always 'N' in
            ' this block.
            sSQL = sSQL & "WHERE T1.NETTO>T1.BAYAR" & vbCrLf
            If Not bExecuteSQL(sSQL, True, False) Then
                bValid = False
            End If
            sSQL = "INSERT INTO LHUTPUTDETIL(SORT1,SORT2,NO_FAKTUR,TGL,JTGL,REF,RELASI,NRELASI,NETTO,VOUCHER,TGL_VOUCHER,REF_VOUCHER,TIPE_BAYAR,NTIPE_BAYAR," & vbCrLf
            sSQL = sSQL & "FAKTUR_POT_NOTA,DISC1,DISC2,DISC3,DISC4,DISC5,TOTAL_DISC,BAYAR,LUNAS) " & vbCrLf
            ' There is one row per payment line: a document with three payment lines gives three
            ' rows, each repeating NETTO. The LEFT JOIN keeps unpaid documents with blank text and
            ' zero amounts, and TGL_VOUCHER stays NULL for them.
            sSQL = sSQL & "SELECT '' AS SORT1,'' AS SORT2,TA.NO_FAKTUR,TA.TGL,TA.JTGL,TA.REF,TA.RELASI,TA.NRELASI,TA.NETTO,IFNULL(TB.VOUCHER,'') AS VOUCHER,TB.TGL_VOUCHER,IFNULL(TB.REF_VOUCHER,'') AS REF_VOUCHER,IFNULL(TB.TIPE_BAYAR,'') AS TIPE_BAYAR,IFNULL(TB.NTIPE_BAYAR,'') AS NTIPE_BAYAR,IFNULL(TB.FAKTUR_POT_NOTA,'') AS FAKTUR_POT_NOTA,IFNULL(TB.DISC1,0) AS DISC1,IFNULL(TB.DISC2,0) AS DISC2,IFNULL(TB.DISC3,0) AS DISC3,IFNULL(TB.DISC4,0) AS DISC4,IFNULL(TB.DISC5,0) AS DISC5,IFNULL(TB.TOTAL_DISC,0) AS TOTAL_DISC,IFNULL(TB.BAYAR,0) AS BAYAR,TA.LUNAS " & vbCrLf
            sSQL = sSQL & "FROM " & sTempTable & " TA " & vbCrLf
            sSQL = sSQL & "LEFT JOIN "
            sSQL = sSQL & "(SELECT Y.VOUCHER,Y.TGL_A AS TGL_VOUCHER,Y.REF_A AS REF_VOUCHER,Y.NO_FAKTUR,Y.TIPE_BAYAR,Z.NAMA AS NTIPE_BAYAR,Y.FAKTUR_POT_NOTA,Y.DISC1,Y.DISC2,Y.DISC3,Y.DISC4,Y.DISC5,Y.DISC AS TOTAL_DISC,Y.BAYAR FROM TPENERIMAANB Y INNER JOIN MTIPEBAYAR Z ON Y.TIPE_BAYAR=Z.KODE) TB ON TA.NO_FAKTUR=TB.NO_FAKTUR" & vbCrLf
            If Not bExecuteSQL(sSQL, True, False) Then
                bValid = False
            End If
            sSQL = "DROP TABLE " & sTempTable
            If Not bExecuteSQL(sSQL, True, False) Then
                bValid = False
            End If
            If bValid = True Then
                TRX.Commit()
            Else
                TRX.Rollback()
            End If
            CON.Close()
            ' Resetting here stops a failure in the first block from rolling back the second, so
            ' each block commits or rolls back on its own.
            bValid = True

            CON = New MySqlConnection(CONNECTION_STRING)
            CON.Open()
            Dim TRX1 As MySqlTransaction = CON.BeginTransaction

            CreateTemporaryTable("B")
            sSQL = "INSERT INTO " & sTempTable & "(NO_FAKTUR,TGL,JTGL,REF,RELASI,NRELASI,NETTO,BAYAR,LUNAS) " & vbCrLf
            sSQL = sSQL & "SELECT T1.NO_FAKTUR,T1.TGL,T1.JTGL,T1.REF,T1.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,T1.NETTO,T1.BAYAR,CASE WHEN T1.BAYAR<=T1.NETTO THEN 'Y' ELSE 'N' END AS LUNAS FROM(" & vbCrLf
            ' Credit documents are negated so they reduce the receivable, and settlements from
            ' TNOTAKREDITB are negated the same way, so a credit is settled once BAYAR<=NETTO.
            sSQL = sSQL & "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.PELANGGAN,A.NETTO,IFNULL(SUM(B.DK),0)*-1 AS BAYAR FROM(" & vbCrLf
            sSQL = sSQL & "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,NETTO*-1 AS NETTO FROM TRETURJUALA " & myWhere & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Refunds have no due date, so TGL fills JTGL. The note number is used as NO_FAKTUR so
            ' the TNOTAKREDITB join matches on it. NETTO is the sum of the note's detail TOTAL,
            ' one row per note.
            sSQL = sSQL & "SELECT * FROM (SELECT F1.NO_NOTA AS NO_FAKTUR,F1.TGL,F1.TGL AS JTGL,F1.REF,F1.PELANGGAN,SUM(F2.TOTAL)*-1 AS NETTO FROM TREFUNDJUALA F1 INNER JOIN TREFUNDJUALB F2 ON F1.NO_NOTA=F2.NO_NOTA WHERE DATE(F1.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' GROUP BY F1.NO_NOTA,F1.TGL,F1.REF,F1.PELANGGAN) F " & myWhere & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,NETTO FROM TGANTIRETUR2A " & myWhere & " AND NETTO<0 " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT NO_FAKTUR,TGL,TGL AS JTGL,REF,PELANGGAN,NETTO*-1 AS NETTO FROM TGANTIUANGA " & myWhere & vbCrLf
            sSQL = sSQL & ") A" & vbCrLf
            sSQL = sSQL & "LEFT JOIN TNOTAKREDITB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "WHERE A.NO_FAKTUR<>'' AND A.NETTO<>0 AND A.PELANGGAN<>''" & vbCrLf
            sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.PELANGGAN,A.NETTO" & vbCrLf
            sSQL = sSQL & ") T1 " & vbCrLf
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON T1.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "WHERE T1.NETTO<T1.BAYAR" & vbCrLf
            If Not bExecuteSQL(sSQL, True, False) Then
                bValid = False
            End If

            sSQL = "INSERT INTO LHUTPUTDETIL(SORT1,SORT2,NO_FAKTUR,TGL,JTGL,REF,RELASI,NRELASI,NETTO,VOUCHER,TGL_VOUCHER,REF_VOUCHER,TIPE_BAYAR,NTIPE_BAYAR," & vbCrLf
            sSQL = sSQL & "FAKTUR_POT_NOTA,DISC1,DISC2,DISC3,DISC4,DISC5,TOTAL_DISC,BAYAR,LUNAS) " & vbCrLf
            sSQL = sSQL & "SELECT '' AS SORT1,'' AS SORT2,TA.NO_FAKTUR,TA.TGL,TA.JTGL,TA.REF,TA.RELASI,TA.NRELASI,TA.NETTO,IFNULL(TB.VOUCHER,'') AS VOUCHER,TB.TGL_VOUCHER,IFNULL(TB.REF_VOUCHER,'') AS REF_VOUCHER,IFNULL(TB.TIPE_BAYAR,'') AS TIPE_BAYAR,IFNULL(TB.NTIPE_BAYAR,'') AS NTIPE_BAYAR,IFNULL(TB.FAKTUR_POT_NOTA,'') AS FAKTUR_POT_NOTA,IFNULL(TB.DISC1,0) AS DISC1,IFNULL(TB.DISC2,0) AS DISC2,IFNULL(TB.DISC3,0) AS DISC3,IFNULL(TB.DISC4,0) AS DISC4,IFNULL(TB.DISC5,0) AS DISC5,IFNULL(TB.TOTAL_DISC,0) AS TOTAL_DISC,IFNULL(TB.BAYAR,0) AS BAYAR,TA.LUNAS " & vbCrLf
            sSQL = sSQL & "FROM " & sTempTable & " TA " & vbCrLf
            sSQL = sSQL & "LEFT JOIN "
            ' Discount columns are filled with blanks and zeros so the row matches the column list
            ' of the receivables insert.
            sSQL = sSQL & "(SELECT Y.VOUCHER,Y.TGL_A AS TGL_VOUCHER,Y.REF_A AS REF_VOUCHER,Y.NO_FAKTUR,Y.TIPE_BAYAR,Z.NAMA AS NTIPE_BAYAR,'' AS FAKTUR_POT_NOTA,0 AS DISC1,0 AS DISC2,0 AS DISC3,0 AS DISC4,0 AS DISC5,0 AS TOTAL_DISC,Y.DK AS BAYAR FROM TNOTAKREDITB Y INNER JOIN MTIPEBAYAR Z ON Y.TIPE_BAYAR=Z.KODE) TB ON TA.NO_FAKTUR=TB.NO_FAKTUR" & vbCrLf
            If Not bExecuteSQL(sSQL, True, False) Then
                bValid = False
            End If
            sSQL = "DROP TABLE " & sTempTable
            If Not bExecuteSQL(sSQL, True, False) Then
                bValid = False
            End If

            If bValid = True Then
                TRX1.Commit()
            Else
                TRX1.Rollback()
            End If
            CON.Close()
            bValid = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the same two blocks as NewSaldoAwalxxx, but for documents dated from dtTgl_d to
    ''' dtTgl_s. There is no outstanding filter, so settled documents also appear, with LUNAS 'Y'.
    ''' </summary>
    Private Sub NewTempTablexxx()
        Try
            Dim myWhere As String = ""
            ' BETWEEN on DATE() includes both end dates in full, whatever the time of day.
            myWhere = myWhere & "WHERE DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            If txtSupp_s.Text = "" Then
                myWhere = myWhere & "AND PELANGGAN BETWEEN '" & EscapeSqlText(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                myWhere = myWhere & "AND PELANGGAN BETWEEN '" & EscapeSqlText(txtSupp_d.Text) & "' AND '" & EscapeSqlText(txtSupp_s.Text) & "'" & vbCrLf
            End If
            CON = New MySqlConnection(CONNECTION_STRING)
            CON.Open()
            Dim TRX As MySqlTransaction = CON.BeginTransaction

            CreateTemporaryTable("")
            sSQL = "INSERT INTO " & sTempTable & "(NO_FAKTUR,TGL,JTGL,REF,RELASI,NRELASI,NETTO,BAYAR,LUNAS) " & vbCrLf
            sSQL = sSQL & "SELECT T1.NO_FAKTUR,T1.TGL,T1.JTGL,T1.REF,T1.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,T1.NETTO,T1.BAYAR,CASE WHEN T1.BAYAR>=T1.NETTO THEN 'Y' ELSE 'N' END AS LUNAS FROM(" & vbCrLf
            sSQL = sSQL & "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.PELANGGAN,A.NETTO,IFNULL(SUM(B.BAYAR),0)+IFNULL(SUM(B.DISC),0) AS BAYAR FROM(" & vbCrLf
            sSQL = sSQL & "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALDO AS NETTO FROM TPIUTANGDAGANGAWAL " & myWhere & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,NETTO FROM TJUALA " & myWhere & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,NETTO FROM TGANTIRETURA " & myWhere & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,NETTO FROM TGANTIRETUR2A " & myWhere & " AND NETTO>0 " & vbCrLf
            sSQL = sSQL & ") A" & vbCrLf
            sSQL = sSQL & "LEFT JOIN TPENERIMAANB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "WHERE A.NO_FAKTUR<>'' AND A.NETTO<>0 AND A.PELANGGAN<>''" & vbCrLf
            sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.PELANGGAN,A.NETTO" & vbCrLf
            sSQL = sSQL & ") T1 " & vbCrLf
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON T1.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            If Not bExecuteSQL(sSQL, True, False) Then
                bValid = False
            End If
            sSQL = "INSERT INTO LHUTPUTDETIL(SORT1,SORT2,NO_FAKTUR,TGL,JTGL,REF,RELASI,NRELASI,NETTO,VOUCHER,TGL_VOUCHER,REF_VOUCHER,TIPE_BAYAR,NTIPE_BAYAR," & vbCrLf
            sSQL = sSQL & "FAKTUR_POT_NOTA,DISC1,DISC2,DISC3,DISC4,DISC5,TOTAL_DISC,BAYAR,LUNAS) " & vbCrLf
            sSQL = sSQL & "SELECT '' AS SORT1,'' AS SORT2,TA.NO_FAKTUR,TA.TGL,TA.JTGL,TA.REF,TA.RELASI,TA.NRELASI,TA.NETTO,TB.VOUCHER,TB.TGL_VOUCHER,TB.REF_VOUCHER,TB.TIPE_BAYAR,TB.NTIPE_BAYAR,TB.FAKTUR_POT_NOTA,TB.DISC1,TB.DISC2,TB.DISC3,TB.DISC4,TB.DISC5,TB.TOTAL_DISC,TB.BAYAR,TA.LUNAS " & vbCrLf
            sSQL = sSQL & "FROM " & sTempTable & " TA " & vbCrLf
            ' With INNER JOIN, a document with no payment line produces no detail row here, unlike
            ' in the opening balance. The voucher date and reference come from the TPENERIMAANA
            ' header, not the detail line.
            sSQL = sSQL & "INNER JOIN "
            sSQL = sSQL & "(SELECT X.VOUCHER,X.TGL AS TGL_VOUCHER,X.REF AS REF_VOUCHER,Y.NO_FAKTUR,Y.TIPE_BAYAR,Z.NAMA AS NTIPE_BAYAR,Y.FAKTUR_POT_NOTA,Y.DISC1,Y.DISC2,Y.DISC3,Y.DISC4,Y.DISC5,Y.DISC AS TOTAL_DISC,Y.BAYAR FROM TPENERIMAANA X INNER JOIN TPENERIMAANB Y ON X.VOUCHER=Y.VOUCHER INNER JOIN MTIPEBAYAR Z ON Y.TIPE_BAYAR=Z.KODE) TB ON TA.NO_FAKTUR=TB.NO_FAKTUR" & vbCrLf
            If Not bExecuteSQL(sSQL, True, False) Then
                bValid = False
            End If
            sSQL = "DROP TABLE " & sTempTable
            If Not bExecuteSQL(sSQL, True, False) Then
                bValid = False
            End If
            If bValid = True Then
                TRX.Commit()
            Else
                TRX.Rollback()
            End If
            CON.Close()
            bValid = True

            CON = New MySqlConnection(CONNECTION_STRING)
            CON.Open()
            Dim TRX1 As MySqlTransaction = CON.BeginTransaction

            CreateTemporaryTable("B")
            sSQL = "INSERT INTO " & sTempTable & "(NO_FAKTUR,TGL,JTGL,REF,RELASI,NRELASI,NETTO,BAYAR,LUNAS) " & vbCrLf
            sSQL = sSQL & "SELECT T1.NO_FAKTUR,T1.TGL,T1.JTGL,T1.REF,T1.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,T1.NETTO,T1.BAYAR,CASE WHEN T1.BAYAR<=T1.NETTO THEN 'Y' ELSE 'N' END AS LUNAS FROM(" & vbCrLf
            sSQL = sSQL & "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.PELANGGAN,A.NETTO,IFNULL(SUM(B.DK),0)*-1 AS BAYAR FROM(" & vbCrLf
            sSQL = sSQL & "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,NETTO*-1 AS NETTO FROM TRETURJUALA " & myWhere & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT * FROM (SELECT F1.NO_NOTA AS NO_FAKTUR,F1.TGL,F1.TGL AS JTGL,F1.REF,F1.PELANGGAN,SUM(F2.TOTAL)*-1 AS NETTO FROM TREFUNDJUALA F1 INNER JOIN TREFUNDJUALB F2 ON F1.NO_NOTA=F2.NO_NOTA WHERE DATE(F1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' GROUP BY F1.NO_NOTA,F1.TGL,F1.REF,F1.PELANGGAN) F " & myWhere & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,NETTO FROM TGANTIRETUR2A " & myWhere & " AND NETTO<0 " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT NO_FAKTUR,TGL,TGL AS JTGL,REF,PELANGGAN,NETTO*-1 AS NETTO FROM TGANTIUANGA " & myWhere & vbCrLf
            sSQL = sSQL & ") A" & vbCrLf
            sSQL = sSQL & "LEFT JOIN TNOTAKREDITB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "WHERE A.NO_FAKTUR<>'' AND A.NETTO<>0 AND A.PELANGGAN<>''" & vbCrLf
            sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.PELANGGAN,A.NETTO" & vbCrLf
            sSQL = sSQL & ") T1 " & vbCrLf
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON T1.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            If Not bExecuteSQL(sSQL, True, False) Then
                bValid = False
            End If
            sSQL = "INSERT INTO LHUTPUTDETIL(SORT1,SORT2,NO_FAKTUR,TGL,JTGL,REF,RELASI,NRELASI,NETTO,VOUCHER,TGL_VOUCHER,REF_VOUCHER,TIPE_BAYAR,NTIPE_BAYAR," & vbCrLf
            sSQL = sSQL & "FAKTUR_POT_NOTA,DISC1,DISC2,DISC3,DISC4,DISC5,TOTAL_DISC,BAYAR,LUNAS) " & vbCrLf
            sSQL = sSQL & "SELECT '' AS SORT1,'' AS SORT2,TA.NO_FAKTUR,TA.TGL,TA.JTGL,TA.REF,TA.RELASI,TA.NRELASI,TA.NETTO,TB.VOUCHER,TB.TGL_VOUCHER,TB.REF_VOUCHER,TB.TIPE_BAYAR,TB.NTIPE_BAYAR,TB.FAKTUR_POT_NOTA,TB.DISC1,TB.DISC2,TB.DISC3,TB.DISC4,TB.DISC5,TB.TOTAL_DISC,TB.BAYAR,TA.LUNAS " & vbCrLf
            sSQL = sSQL & "FROM " & sTempTable & " TA " & vbCrLf
            ' As above, credit documents with no TNOTAKREDITB line produce no detail row.
            sSQL = sSQL & "INNER JOIN "
            sSQL = sSQL & "(SELECT X.VOUCHER,X.TGL AS TGL_VOUCHER,X.REF AS REF_VOUCHER,Y.NO_FAKTUR,Y.TIPE_BAYAR,Z.NAMA AS NTIPE_BAYAR,'' AS FAKTUR_POT_NOTA,0 AS DISC1,0 AS DISC2,0 AS DISC3,0 AS DISC4,0 AS DISC5,0 AS TOTAL_DISC,Y.DK AS BAYAR FROM TNOTAKREDITA X INNER JOIN TNOTAKREDITB Y ON X.VOUCHER=Y.VOUCHER INNER JOIN MTIPEBAYAR Z ON Y.TIPE_BAYAR=Z.KODE) TB ON TA.NO_FAKTUR=TB.NO_FAKTUR" & vbCrLf
            If Not bExecuteSQL(sSQL, True, False) Then
                bValid = False
            End If
            sSQL = "DROP TABLE " & sTempTable
            If Not bExecuteSQL(sSQL, True, False) Then
                bValid = False
            End If
            If bValid = True Then
                TRX1.Commit()
            Else
                TRX1.Rollback()
            End If
            CON.Close()
            bValid = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

End Class
