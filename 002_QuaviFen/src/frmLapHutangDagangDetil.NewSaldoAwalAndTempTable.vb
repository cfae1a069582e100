' Builds and runs the SQL that fills LHUTPUTDETIL with one row per document and payment line for a
' supplier and document-number range. NewSaldoAwal takes documents dated before the start date
' that are still open at the end date. NewTempTable takes documents dated inside the period. Each
' method runs one pass over TBELIA and its related tables, settled against TPEMBAYARANB. When
' cboTransaksi is at index 0 it also runs a second pass over return, refund and TTERIMAUANGA
' documents, settled against TNOTADEBETB. Both passes go through the scratch table LTEMPHUTANGD,
' and the statements only append to LHUTPUTDETIL, so these methods never clear it.
Imports BELREVEX.CELLULAR

Partial Public Class frmLapHutangDagangDetil
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Doubles each backslash and each single quote so text-box input can sit inside a quoted SQL
    ''' literal, for example O'Neil becomes O''Neil. Nothing gives an empty string, which the
    ''' BETWEEN ranges below then use as their lower bound.
    ''' </summary>
    Private Function SqlEscape(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Fills the opening-balance rows: documents dated before the start date that are still
    ''' outstanding. Any failing statement stops the later statements and its message is shown.
    ''' </summary>
    Private Sub NewSaldoAwal()
        Try
            Dim sWhere As String = ""
            ' Every document subquery in both passes reuses sWhere, so each of them must expose
            ' TGL and SUPP columns. The strict less-than puts a document dated on the start date
            ' itself into NewTempTable's period instead of here.
            sWhere = sWhere & "WHERE DATE(TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf

            ' A blank upper supplier code becomes 'ZZZ', so start code A01 with a blank end gives
            ' SUPP BETWEEN 'A01' AND 'ZZZ'.
            If txtSupp_s.Text = "" Then
                sWhere = sWhere & "AND SUPP BETWEEN '" & SqlEscape(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sWhere = sWhere & "AND SUPP BETWEEN '" & SqlEscape(txtSupp_d.Text) & "' AND '" & SqlEscape(txtSupp_s.Text) & "'" & vbCrLf
            End If

            ' The scratch table is emptied first so that the copy into LHUTPUTDETIL further down
            ' only picks up this pass's rows.
            ExecuteSQL("DELETE FROM LTEMPHUTANGD")
            sSQL = "INSERT INTO LTEMPHUTANGD(NO_FAKTUR,TGL,JTGL,REF,RELASI,NRELASI,NETTO,BAYAR,LUNAS)" & vbCrLf

            ' T1 yields one row per document. LUNAS is always written as 'N', and only NETTO and
            ' BAYAR are carried on, although DISC and BIAYA are also summed.
            sSQL = sSQL & "SELECT T1.NO_FAKTUR,T1.TGL,T1.JTGL,T1.REF,T1.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,T1.NETTO,T1.BAYAR,'N' AS LUNAS FROM(" & vbCrLf

            ' IFNULL turns a document with no matching payment into BAYAR 0, so the LEFT JOIN
            ' keeps unpaid documents.
            sSQL = sSQL & "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.SUPP,A.NETTO,IFNULL(SUM(B.BAYAR),0) AS BAYAR,IFNULL(SUM(B.DISC),0) AS DISC,IFNULL(SUM(B.BIAYA),0) AS BIAYA FROM(" & vbCrLf
            sSQL = sSQL & "SELECT NO_FAKTUR,TGL,JTGL,REF,SUPP,NETTO FROM TBELIA " & sWhere & vbCrLf
            ' At index 0 the pass adds the opening-balance table, with its SALDO read as NETTO,
            ' plus both receipt-return tables. At any other index only TBELIA is read and the
            ' second pass is skipped.
            If cboTransaksi.SelectedIndex = 0 Then
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT NO_FAKTUR,TGL,JTGL,REF,SUPP,SALDO AS NETTO FROM THUTANGDAGANGAWAL " & sWhere & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT NO_FAKTUR,TGL,JTGL,REF,SUPP,NETTO FROM TTERIMARETURA " & sWhere & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                ' Only the positive TTERIMARETUR2A rows enter this pass. Negative ones enter the
                ' second pass with their sign flipped, and zero rows are dropped by A.NETTO<>0.
                sSQL = sSQL & "SELECT NO_FAKTUR,TGL,JTGL,REF,SUPP,NETTO FROM TTERIMARETUR2A " & sWhere & " AND NETTO>0 " & vbCrLf
            End If
            sSQL = sSQL & ") A" & vbCrLf
            ' Only payments dated up to the end date count here. Example: netto 1000 with a
            ' payment of 600 before and 400 after the end date gives BAYAR 600, so the row
            ' stays at the NETTO>BAYAR test.
            sSQL = sSQL & "LEFT JOIN (SELECT NO_FAKTUR,BAYAR,DISC,BIAYA FROM TPEMBAYARANB WHERE DATE(TGL_A)<='" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "') B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            ' These filters run after the join, and grouping by every document column collapses
            ' the payment rows back to one row per document.
            sSQL = sSQL & "WHERE A.NO_FAKTUR<>'' AND A.NETTO<>0 AND A.SUPP<>''" & vbCrLf
            sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.SUPP,A.NETTO" & vbCrLf
            sSQL = sSQL & ") T1 " & vbCrLf
            ' The inner join drops any document whose SUPP has no MSUPPLIER row, and it supplies
            ' NRELASI.
            sSQL = sSQL & "INNER JOIN MSUPPLIER ON T1.SUPP=MSUPPLIER.KODE" & vbCrLf

            ' Only payments are compared, not discounts. NETTO 1000 with BAYAR 900 and DISC 100
            ' still passes and is listed.
            sSQL = sSQL & "WHERE T1.NETTO>T1.BAYAR" & vbCrLf

            ' The document-number range is applied to the grouped rows, with the same 'ZZZ' rule
            ' for a blank upper bound.
            If txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND T1.NO_FAKTUR BETWEEN '" & SqlEscape(txtFaktur_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL = sSQL & "AND T1.NO_FAKTUR BETWEEN '" & SqlEscape(txtFaktur_d.Text) & "' AND '" & SqlEscape(txtFaktur_s.Text) & "'" & vbCrLf
            End If
            ExecuteSQL(sSQL)

            ' Expands each scratch row into one row per payment line. A document with two payments
            ' gives two rows, each repeating its NETTO. An unpaid document gives one row with
            ' empty text, zero amounts and a NULL TGL_VOUCHER.
            sSQL = "INSERT INTO LHUTPUTDETIL(SORT1,SORT2,NO_FAKTUR,TGL,JTGL,REF,RELASI,NRELASI,NETTO,VOUCHER,TGL_VOUCHER,REF_VOUCHER,TIPE_BAYAR,NTIPE_BAYAR," & vbCrLf
            sSQL = sSQL & "FAKTUR_POT_NOTA,DISC1,DISC2,DISC3,DISC4,DISC5,TOTAL_DISC,BAYAR,LUNAS) " & vbCrLf
            sSQL = sSQL & "SELECT '' AS SORT1,'' AS SORT2,TA.NO_FAKTUR,TA.TGL,TA.JTGL,TA.REF,TA.RELASI,TA.NRELASI,TA.NETTO,IFNULL(TB.VOUCHER,'') AS VOUCHER,"
            sSQL = sSQL & "TB.TGL_A AS TGL_VOUCHER,IFNULL(TB.REF_A,'') AS REF_VOUCHER,IFNULL(TB.TIPE_BAYAR,'') AS TIPE_BAYAR,"
            ' The correlated lookup gives NULL for NTIPE_BAYAR when the row has no payment or the
            ' type code is not in MTIPEBAYAR.
            sSQL = sSQL & "(SELECT NAMA FROM MTIPEBAYAR WHERE KODE=TB.TIPE_BAYAR) AS NTIPE_BAYAR,IFNULL(TB.FAKTUR_POT_NOTA,'') AS FAKTUR_POT_NOTA,IFNULL(TB.DISC1,0) AS DISC1,"
            sSQL = sSQL & "IFNULL(TB.DISC2,0) AS DISC2,IFNULL(TB.DISC3,0) AS DISC3,IFNULL(TB.DISC4,0) AS DISC4,IFNULL(TB.DISC5,0) AS DISC5,"
            sSQL = sSQL & "IFNULL(TB.DISC,0) AS TOTAL_DISC,IFNULL(TB.BAYAR,0) AS BAYAR,TA.LUNAS " & vbCrLf
            sSQL = sSQL & "FROM LTEMPHUTANGD TA " & vbCrLf

            sSQL = sSQL & "LEFT JOIN "
            ' The cutoff matches the one used for the BAYAR sum, so the detail rows of a document
            ' add up to the BAYAR that let it through.
            sSQL = sSQL & "(SELECT * FROM TPEMBAYARANB WHERE DATE(TGL_A)<='" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "') TB ON TA.NO_FAKTUR=TB.NO_FAKTUR" & vbCrLf

            ExecuteSQL(sSQL)

            ' The second pass reuses the scratch table, which is safe because the first pass's
            ' rows are already copied into LHUTPUTDETIL.
            If cboTransaksi.SelectedIndex = 0 Then
                ExecuteSQL("DELETE FROM LTEMPHUTANGD")
                sSQL = "INSERT INTO LTEMPHUTANGD(NO_FAKTUR,TGL,JTGL,REF,RELASI,NRELASI,NETTO,BAYAR,LUNAS)" & vbCrLf
                sSQL = sSQL & "SELECT T1.NO_FAKTUR,T1.TGL,T1.JTGL,T1.REF,T1.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,T1.NETTO,T1.BAYAR,'N' AS LUNAS FROM(" & vbCrLf

                ' Here BAYAR is the sum of the TNOTADEBETB DK amounts, and DISC and BIAYA are
                ' fixed at 0.
                sSQL = sSQL & "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.SUPP,A.NETTO AS NETTO,IFNULL(SUM(B.DK),0) AS BAYAR,0 AS DISC,0 AS BIAYA FROM(" & vbCrLf
                sSQL = sSQL & "SELECT NO_FAKTUR,TGL,JTGL,REF,SUPP,NETTO AS NETTO FROM TRETURBELIA " & sWhere & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                ' The refund header and lines are joined, so sWhere cannot be used. Its date and
                ' supplier tests are repeated on F1 and must be kept in step with it. NETTO is the
                ' sum of the line totals, so a note with lines of 200 and 300 gives 500. JTGL is
                ' taken from TGL.
                sSQL = sSQL & "SELECT F1.NO_NOTA AS NO_FAKTUR,F1.TGL,F1.TGL AS JTGL,F1.REF,F1.SUPP,SUM(F2.TOTAL) AS NETTO FROM TREFUNDBELIA F1 INNER JOIN TREFUNDBELIB F2 ON F1.NO_NOTA=F2.NO_NOTA WHERE DATE(F1.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND F1.SUPP BETWEEN '" & SqlEscape(txtSupp_d.Text) & "' AND '" & If(txtSupp_s.Text = "", "ZZZ", SqlEscape(txtSupp_s.Text)) & "' GROUP BY F1.NO_NOTA,F1.TGL,F1.REF,F1.SUPP" & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                ' Negating turns NETTO -250 into 250, so the NETTO>BAYAR test works on positive
                ' amounts, just like the first pass.
                sSQL = sSQL & "SELECT NO_FAKTUR,TGL,JTGL,REF,SUPP,NETTO*-1 FROM TTERIMARETUR2A " & sWhere & " AND NETTO<0 " & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                ' TTERIMAUANGA rows use TGL as JTGL.
                sSQL = sSQL & "SELECT NO_FAKTUR,TGL,TGL AS JTGL,REF,SUPP,NETTO AS NETTO FROM TTERIMAUANGA " & sWhere & vbCrLf
                sSQL = sSQL & ") A" & vbCrLf
                sSQL = sSQL & "LEFT JOIN (SELECT NO_FAKTUR,DK FROM TNOTADEBETB WHERE DATE(TGL_A)<='" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "') B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL = sSQL & "WHERE A.NO_FAKTUR<>'' AND A.NETTO<>0 AND A.SUPP<>''" & vbCrLf
                sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.SUPP,A.NETTO" & vbCrLf
                sSQL = sSQL & ") T1 " & vbCrLf
                sSQL = sSQL & "INNER JOIN MSUPPLIER ON T1.SUPP=MSUPPLIER.KODE" & vbCrLf

                sSQL = sSQL & "WHERE T1.NETTO>T1.BAYAR" & vbCrLf

                If txtFaktur_s.Text = "" Then
                    sSQL = sSQL & "AND T1.NO_FAKTUR BETWEEN '" & SqlEscape(txtFaktur_d.Text) & "' AND 'ZZZ'" & vbCrLf
                Else
                    sSQL = sSQL & "AND T1.NO_FAKTUR BETWEEN '" & SqlEscape(txtFaktur_d.Text) & "' AND '" & SqlEscape(txtFaktur_s.Text) & "'" & vbCrLf
                End If
                ExecuteSQL(sSQL)

                sSQL = "INSERT INTO LHUTPUTDETIL(SORT1,SORT2,NO_FAKTUR,TGL,JTGL,REF,RELASI,NRELASI,NETTO,VOUCHER,TGL_VOUCHER,REF_VOUCHER,TIPE_BAYAR,NTIPE_BAYAR," & vbCrLf
                sSQL = sSQL & "FAKTUR_POT_NOTA,DISC1,DISC2,DISC3,DISC4,DISC5,TOTAL_DISC,BAYAR,LUNAS) " & vbCrLf
                ' NETTO*-1 stores these documents as negative amounts, so a return of 250 appears
                ' as -250. BAYAR keeps the sign of DK, and all discount columns are fixed at zero.
                sSQL = sSQL & "SELECT '' AS SORT1,'' AS SORT2,TA.NO_FAKTUR,TA.TGL,TA.JTGL,TA.REF,TA.RELASI,TA.NRELASI,TA.NETTO*-1,IFNULL(TB.VOUCHER,'') AS VOUCHER,"
                sSQL = sSQL & "TB.TGL_A AS TGL_VOUCHER,IFNULL(TB.REF_A,'') AS REF_VOUCHER,IFNULL(TB.TIPE_BAYAR,'') AS TIPE_BAYAR,"
                sSQL = sSQL & "(SELECT NAMA FROM MTIPEBAYAR WHERE KODE=TB.TIPE_BAYAR) AS NTIPE_BAYAR,'' AS FAKTUR_POT_NOTA,0 AS DISC1,"
                sSQL = sSQL & "0 AS DISC2,0 AS DISC3,0 AS DISC4,0 AS DISC5,0 AS TOTAL_DISC,IFNULL(TB.DK,0) AS BAYAR,TA.LUNAS " & vbCrLf
                sSQL = sSQL & "FROM LTEMPHUTANGD TA " & vbCrLf

                sSQL = sSQL & "LEFT JOIN "
                ' The DK cutoff matches the one used for the summed BAYAR above, so the detail
                ' lines agree with the open-balance test.
                sSQL = sSQL & "(SELECT * FROM TNOTADEBETB WHERE DATE(TGL_A)<='" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "') TB ON TA.NO_FAKTUR=TB.NO_FAKTUR" & vbCrLf
                ExecuteSQL(sSQL)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same layout as NewSaldoAwal, limited to documents dated within the period. Errors are
    ''' shown in the same way.
    ''' </summary>
    Private Sub NewTempTable()
        Try

            Dim sWhere As String = ""
            ' BETWEEN includes both ends. Together with NewSaldoAwal's strict less-than before the
            ' start date, a document dated on or before the end date falls into at most one of the
            ' two methods.
            sWhere = sWhere & "WHERE DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf

            If txtSupp_s.Text = "" Then
                sWhere = sWhere & "AND SUPP BETWEEN '" & SqlEscape(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sWhere = sWhere & "AND SUPP BETWEEN '" & SqlEscape(txtSupp_d.Text) & "' AND '" & SqlEscape(txtSupp_s.Text) & "'" & vbCrLf
            End If

            ExecuteSQL("DELETE FROM LTEMPHUTANGD")
            sSQL = "INSERT INTO LTEMPHUTANGD(NO_FAKTUR,TGL,JTGL,REF,RELASI,NRELASI,NETTO,BAYAR,LUNAS)" & vbCrLf

            sSQL = sSQL & "SELECT T1.NO_FAKTUR,T1.TGL,T1.JTGL,T1.REF,T1.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,T1.NETTO,T1.BAYAR,'N' AS LUNAS FROM(" & vbCrLf

            sSQL = sSQL & "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.SUPP,A.NETTO,IFNULL(SUM(B.BAYAR),0) AS BAYAR,IFNULL(SUM(B.DISC),0) AS DISC,IFNULL(SUM(B.BIAYA),0) AS BIAYA FROM(" & vbCrLf
            sSQL = sSQL & "SELECT NO_FAKTUR,TGL,JTGL,REF,SUPP,NETTO FROM TBELIA " & sWhere & vbCrLf
            If cboTransaksi.SelectedIndex = 0 Then
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT NO_FAKTUR,TGL,JTGL,REF,SUPP,SALDO AS NETTO FROM THUTANGDAGANGAWAL " & sWhere & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT NO_FAKTUR,TGL,JTGL,REF,SUPP,NETTO FROM TTERIMARETURA " & sWhere & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT NO_FAKTUR,TGL,JTGL,REF,SUPP,NETTO FROM TTERIMARETUR2A " & sWhere & " AND NETTO>0 " & vbCrLf
            End If
            sSQL = sSQL & ") A" & vbCrLf
            ' Unlike NewSaldoAwal, the payment window here also starts at the start date, so only
            ' payments made inside the period count toward BAYAR.
            sSQL = sSQL & "LEFT JOIN (SELECT NO_FAKTUR,BAYAR,DISC,BIAYA FROM TPEMBAYARANB WHERE DATE(TGL_A) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "') B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "WHERE A.NO_FAKTUR<>'' AND A.NETTO<>0 AND A.SUPP<>''" & vbCrLf
            sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.SUPP,A.NETTO" & vbCrLf
            sSQL = sSQL & ") T1 " & vbCrLf
            sSQL = sSQL & "INNER JOIN MSUPPLIER ON T1.SUPP=MSUPPLIER.KODE" & vbCrLf

            sSQL = sSQL & "WHERE T1.NETTO<>0" & vbCrLf

            ' Indexes 0 and 1 add no condition, 2 and 3 both keep NETTO>BAYAR, and 4 keeps
            ' BAYAR>=NETTO. A document with NETTO 1000 and BAYAR 1000 is listed under 0, 1 and 4
            ' only. Any other index adds nothing.
            Select Case cboBatasan.SelectedIndex
                Case 0
                Case 1
                Case 2
                    'Belum Lunas
                    sSQL = sSQL & "AND T1.NETTO>T1.BAYAR" & vbCrLf
                Case 3
                    'Lunas Sebagian
                    sSQL = sSQL & "AND T1.NETTO>T1.BAYAR" & vbCrLf
                Case 4
                    'Lunas
                    sSQL = sSQL & "AND T1.BAYAR>=T1.NETTO" & vbCrLf
            End Select

            If txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND T1.NO_FAKTUR BETWEEN '" & SqlEscape(txtFaktur_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL = sSQL & "AND T1.NO_FAKTUR BETWEEN '" & SqlEscape(txtFaktur_d.Text) & "' AND '" & SqlEscape(txtFaktur_s.Text) & "'" & vbCrLf
            End If
            ExecuteSQL(sSQL)

            ' The same per-payment expansion as the first NewSaldoAwal pass. The status filter
            ' above decides which documents appear, not which of their payment lines do.
            sSQL = "INSERT INTO LHUTPUTDETIL(SORT1,SORT2,NO_FAKTUR,TGL,JTGL,REF,RELASI,NRELASI,NETTO,VOUCHER,TGL_VOUCHER,REF_VOUCHER,TIPE_BAYAR,NTIPE_BAYAR," & vbCrLf
            sSQL = sSQL & "FAKTUR_POT_NOTA,DISC1,DISC2,DISC3,DISC4,DISC5,TOTAL_DISC,BAYAR,LUNAS) " & vbCrLf
            sSQL = sSQL & "SELECT '' AS SORT1,'' AS SORT2,TA.NO_FAKTUR,TA.TGL,TA.JTGL,TA.REF,TA.RELASI,TA.NRELASI,TA.NETTO,IFNULL(TB.VOUCHER,'') AS VOUCHER,"
            sSQL = sSQL & "TB.TGL_A AS TGL_VOUCHER,IFNULL(TB.REF_A,'') AS REF_VOUCHER,IFNULL(TB.TIPE_BAYAR,'') AS TIPE_BAYAR,"
            sSQL = sSQL & "(SELECT NAMA FROM MTIPEBAYAR WHERE KODE=TB.TIPE_BAYAR) AS NTIPE_BAYAR,IFNULL(TB.FAKTUR_POT_NOTA,'') AS FAKTUR_POT_NOTA,IFNULL(TB.DISC1,0) AS DISC1,"
            sSQL = sSQL & "IFNULL(TB.DISC2,0) AS DISC2,IFNULL(TB.DISC3,0) AS DISC3,IFNULL(TB.DISC4,0) AS DISC4,IFNULL(TB.DISC5,0) AS DISC5,"
            sSQL = sSQL & "IFNULL(TB.DISC,0) AS TOTAL_DISC,IFNULL(TB.BAYAR,0) AS BAYAR,TA.LUNAS " & vbCrLf
            sSQL = sSQL & "FROM LTEMPHUTANGD TA " & vbCrLf

            sSQL = sSQL & "LEFT JOIN "
            ' The detail join is limited to the same period as the payments above.
            sSQL = sSQL & "(SELECT * FROM TPEMBAYARANB WHERE DATE(TGL_A) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "') TB ON TA.NO_FAKTUR=TB.NO_FAKTUR" & vbCrLf

            ExecuteSQL(sSQL)

            ' The second pass repeats the first pass's status and document-number filters, applied
            ' to the DK sums of the return and refund documents.
            If cboTransaksi.SelectedIndex = 0 Then
                ExecuteSQL("DELETE FROM LTEMPHUTANGD")
                sSQL = "INSERT INTO LTEMPHUTANGD(NO_FAKTUR,TGL,JTGL,REF,RELASI,NRELASI,NETTO,BAYAR,LUNAS)" & vbCrLf
                sSQL = sSQL & "SELECT T1.NO_FAKTUR,T1.TGL,T1.JTGL,T1.REF,T1.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,T1.NETTO,T1.BAYAR,'N' AS LUNAS FROM(" & vbCrLf

                sSQL = sSQL & "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.SUPP,A.NETTO AS NETTO,IFNULL(SUM(B.DK),0) AS BAYAR,0 AS DISC,0 AS BIAYA FROM(" & vbCrLf
                sSQL = sSQL & "SELECT NO_FAKTUR,TGL,JTGL,REF,SUPP,NETTO AS NETTO FROM TRETURBELIA " & sWhere & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                ' The refund query repeats the period and supplier tests on F1 because it cannot
                ' use sWhere. Keep these in step with sWhere if the period rule changes.
                sSQL = sSQL & "SELECT F1.NO_NOTA AS NO_FAKTUR,F1.TGL,F1.TGL AS JTGL,F1.REF,F1.SUPP,SUM(F2.TOTAL) AS NETTO FROM TREFUNDBELIA F1 INNER JOIN TREFUNDBELIB F2 ON F1.NO_NOTA=F2.NO_NOTA WHERE DATE(F1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' AND F1.SUPP BETWEEN '" & SqlEscape(txtSupp_d.Text) & "' AND '" & If(txtSupp_s.Text = "", "ZZZ", SqlEscape(txtSupp_s.Text)) & "' GROUP BY F1.NO_NOTA,F1.TGL,F1.REF,F1.SUPP" & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                ' The sign flip keeps the NETTO>BAYAR and BAYAR>=NETTO tests working on positive
                ' amounts. It is undone when the rows are copied further down.
                sSQL = sSQL & "SELECT NO_FAKTUR,TGL,JTGL,REF,SUPP,NETTO*-1 FROM TTERIMARETUR2A " & sWhere & " AND NETTO<0 " & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT NO_FAKTUR,TGL,TGL AS JTGL,REF,SUPP,NETTO AS NETTO FROM TTERIMAUANGA " & sWhere & vbCrLf
                sSQL = sSQL & ") A" & vbCrLf
                sSQL = sSQL & "LEFT JOIN (SELECT NO_FAKTUR,DK FROM TNOTADEBETB WHERE DATE(TGL_A) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "') B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL = sSQL & "WHERE A.NO_FAKTUR<>'' AND A.NETTO<>0 AND A.SUPP<>''" & vbCrLf
                sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.SUPP,A.NETTO" & vbCrLf
                sSQL = sSQL & ") T1 " & vbCrLf
                sSQL = sSQL & "INNER JOIN MSUPPLIER ON T1.SUPP=MSUPPLIER.KODE" & vbCrLf

                sSQL = sSQL & "WHERE T1.NETTO<>0" & vbCrLf

                Select Case cboBatasan.SelectedIndex
                    Case 0
                    Case 1
                    Case 2
                        'Belum Lunas
                        sSQL = sSQL & "AND T1.NETTO>T1.BAYAR" & vbCrLf
                    Case 3
                        'Lunas Sebagian
                        sSQL = sSQL & "AND T1.NETTO>T1.BAYAR" & vbCrLf
                    Case 4
                        'Lunas
                        sSQL = sSQL & "AND T1.BAYAR>=T1.NETTO" & vbCrLf
                End Select

                If txtFaktur_s.Text = "" Then
                    sSQL = sSQL & "AND T1.NO_FAKTUR BETWEEN '" & SqlEscape(txtFaktur_d.Text) & "' AND 'ZZZ'" & vbCrLf
                Else
                    sSQL = sSQL & "AND T1.NO_FAKTUR BETWEEN '" & SqlEscape(txtFaktur_d.Text) & "' AND '" & SqlEscape(txtFaktur_s.Text) & "'" & vbCrLf
                End If
                ExecuteSQL(sSQL)

                sSQL = "INSERT INTO LHUTPUTDETIL(SORT1,SORT2,NO_FAKTUR,TGL,JTGL,REF,RELASI,NRELASI,NETTO,VOUCHER,TGL_VOUCHER,REF_VOUCHER,TIPE_BAYAR,NTIPE_BAYAR," & vbCrLf
                sSQL = sSQL & "FAKTUR_POT_NOTA,DISC1,DISC2,DISC3,DISC4,DISC5,TOTAL_DISC,BAYAR,LUNAS) " & vbCrLf
                ' The amounts are negated back, so these documents show as negative NETTO in
                ' LHUTPUTDETIL, matching NewSaldoAwal's second pass.
                sSQL = sSQL & "SELECT '' AS SORT1,'' AS SORT2,TA.NO_FAKTUR,TA.TGL,TA.JTGL,TA.REF,TA.RELASI,TA.NRELASI,TA.NETTO*-1,IFNULL(TB.VOUCHER,'') AS VOUCHER,"
                sSQL = sSQL & "TB.TGL_A AS TGL_VOUCHER,IFNULL(TB.REF_A,'') AS REF_VOUCHER,IFNULL(TB.TIPE_BAYAR,'') AS TIPE_BAYAR,"
                sSQL = sSQL & "(SELECT NAMA FROM MTIPEBAYAR WHERE KODE=TB.TIPE_BAYAR) AS NTIPE_BAYAR,'' AS FAKTUR_POT_NOTA,0 AS DISC1,"
                sSQL = sSQL & "0 AS DISC2,0 AS DISC3,0 AS DISC4,0 AS DISC5,0 AS TOTAL_DISC,IFNULL(TB.DK,0) AS BAYAR,TA.LUNAS " & vbCrLf
                sSQL = sSQL & "FROM LTEMPHUTANGD TA " & vbCrLf

                sSQL = sSQL & "LEFT JOIN "
                sSQL = sSQL & "(SELECT * FROM TNOTADEBETB WHERE DATE(TGL_A) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "') TB ON TA.NO_FAKTUR=TB.NO_FAKTUR" & vbCrLf
                ExecuteSQL(sSQL)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
