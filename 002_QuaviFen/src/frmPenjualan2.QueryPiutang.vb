' Lists a customer's documents that still carry a nonzero balance and shows them in a grid,
' together with the credit left under the customer's KREDIT_LIMIT. QueryPiutang writes its SQL
' into the shared class field sSQL and also returns it. Each call overwrites whatever sSQL held
' before. ShowPopUpPiutang calls it twice: first for the detail rows bound to GridControl2, then
' with True for the single total used in the credit calculation.
Imports BELREVEX.CELLULAR

Partial Public Class frmPenjualan2
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Three nested levels. T1 is a UNION ALL of movements, each putting its amount in AWAL, DEBET,
    ''' KREDIT or DISC. T2 groups those movements per document. T3 keeps only documents whose
    ''' balance is nonzero. When bTotalPiutang is True, the outer SELECT sums T3 instead of listing
    ''' it, and the ORDER BY is dropped.
    ''' </summary>
    Private Function QueryPiutang(Optional bTotalPiutang As Boolean = False) As String
        ' The escaped customer code goes into the WHERE of every UNION branch, including the
        ' version-specific ones.
        Dim sPelanggan As String = MySql.Data.MySqlClient.MySqlHelper.EscapeString(txtPelanggan.Text)
        If Not bTotalPiutang Then
            sSQL = "SELECT T3.TIPE,T3.NAMA AS RELASI,T3.BUKTI AS NO_FAKTUR,T3.NETTO,T3.BAYAR,T3.REF,T3.TGL,T3.JTGL,(T3.NETTO-T3.BAYAR) AS SISA FROM(" & vbCrLf
        Else
            ' IFNULL turns the empty-set SUM into 0, so the total query still yields one numeric
            ' row when nothing is outstanding.
            sSQL = "SELECT IFNULL(SUM(T3.NETTO-T3.BAYAR),0) AS SISA FROM(" & vbCrLf
        End If
        ' For each document, NETTO is AWAL+DEBET and BAYAR is KREDIT+DISC. For example, an opening
        ' balance of 100 with a payment of 30 and a discount of 5 gives NETTO 100, BAYAR 35 and
        ' SISA 65.
        sSQL &= "SELECT 'PIUTANG' AS TIPE,T2.NAMA,T2.BUKTI,SUM(T2.AWAL)+SUM(T2.DEBET) AS NETTO,SUM(T2.KREDIT)+SUM(DISC) AS BAYAR,T2.REF,T2.TGL,T2.JTGL,SUM(T2.AWAL)+SUM(T2.DEBET)-SUM(T2.KREDIT)-SUM(DISC) AS SISA FROM (" & vbCrLf
        ' NAMA comes from a correlated lookup in MPELANGGAN. It is NULL when no customer row
        ' matches the code.
        sSQL &= "SELECT T1.CABANG,T1.NO_FAKTUR AS BUKTI,T1.REF,T1.TGL,T1.JTGL,T1.PELANGGAN AS RELASI,T1.VOUCHER,(SELECT NAMA FROM MPELANGGAN WHERE KODE=T1.PELANGGAN) AS NAMA,T1.AWAL,T1.DEBET,T1.KREDIT,T1.DISC FROM (" & vbCrLf
        ' Every branch must list the same eleven columns in the same order, because UNION ALL
        ' matches columns by position. DISTINCT removes duplicates only within a branch; identical
        ' rows from different branches are all added.
        sSQL &= "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,A.SALDO AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC FROM TPIUTANGDAGANGAWAL A WHERE A.PELANGGAN='" & sPelanggan & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        ' Payments count only when both a TPENERIMAANB line and its TPENERIMAANA header with the
        ' same VOUCHER exist.
        sSQL &= "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TPIUTANGDAGANGAWAL A INNER JOIN TPENERIMAANB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TPENERIMAANA D ON C.VOUCHER=D.VOUCHER WHERE A.PELANGGAN='" & sPelanggan & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC FROM TJUALA A WHERE A.PELANGGAN='" & sPelanggan & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TJUALA A INNER JOIN TPENERIMAANB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TPENERIMAANA D ON C.VOUCHER=D.VOUCHER WHERE A.PELANGGAN='" & sPelanggan & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        ' Return documents reduce the balance through KREDIT. Credit-note lines tied to them add
        ' back through DEBET.
        sSQL &= "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,0 AS DEBET,A.NETTO AS KREDIT,0 AS DISC FROM TRETURJUALA A WHERE A.PELANGGAN='" & sPelanggan & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,C.DK AS DEBET,0 AS KREDIT,0 AS DISC FROM TRETURJUALA A INNER JOIN TNOTAKREDITB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TNOTAKREDITA D ON C.VOUCHER=D.VOUCHER WHERE A.PELANGGAN='" & sPelanggan & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        ' Refund lines are summed per NO_NOTA. JTGL is set to TGL because this source supplies no
        ' separate due date.
        sSQL &= "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_NOTA,A.REF,'' AS VOUCHER,0 AS AWAL,0 AS DEBET, SUM(B.TOTAL) AS KREDIT,0 AS DISC FROM TREFUNDJUALA A INNER JOIN TREFUNDJUALB B ON A.NO_NOTA=B.NO_NOTA WHERE A.PELANGGAN='" & sPelanggan & "' " & vbCrLf
        sSQL &= "GROUP BY A.CABANG,A.TGL,A.NO_NOTA,A.REF,A.PELANGGAN" & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_NOTA,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,C.DK AS DEBET,0 AS KREDIT,0 AS DISC FROM TREFUNDJUALA A INNER JOIN TNOTAKREDITB C ON A.NO_NOTA=C.NO_FAKTUR INNER JOIN TNOTAKREDITA D ON C.VOUCHER=D.VOUCHER WHERE A.PELANGGAN='" & sPelanggan & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC FROM TGANTIRETURA A WHERE A.PELANGGAN='" & sPelanggan & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TGANTIRETURA A INNER JOIN TPENERIMAANB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TPENERIMAANA D ON C.VOUCHER=D.VOUCHER WHERE A.PELANGGAN='" & sPelanggan & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        ' Only TPOSA rows with STATUS='BAYAR' count, each contributing TOTAL_HARGA-TOTAL_BAYAR.
        ' Their CABANG is '', so they never merge with rows that have a branch.
        sSQL &= "SELECT DISTINCT '' AS CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.INV AS NO_FAKTUR,'' AS REF,'' AS VOUCHER,0 AS AWAL,(TOTAL_HARGA-TOTAL_BAYAR) AS DEBET,0 AS KREDIT,0 AS DISC FROM TPOSA A WHERE A.PELANGGAN='" & sPelanggan & "' " & " AND A.STATUS='BAYAR' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT DISTINCT '' AS CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.INV AS NO_FAKTUR,'' AS REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TPOSA A INNER JOIN TPENERIMAANB C ON A.INV=C.NO_FAKTUR INNER JOIN TPENERIMAANA D ON C.VOUCHER=D.VOUCHER WHERE A.PELANGGAN='" & sPelanggan & "' " & " AND A.STATUS='BAYAR' " & vbCrLf
        ' eKASA, eTRADING and any version not listed add no branches. Only the two service
        ' versions append the four service-related sources.
        Select Case sVersi
            Case eVersi.eKASA, eVersi.eTRADING
            Case eVersi.eSERVICE, eVersi.eSERVICE_MOBILE
                sSQL &= "UNION ALL" & vbCrLf
                sSQL &= "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,'' AS VOUCHER,0 AS AWAL,0 AS DEBET,A.NILAI_SR AS KREDIT,0 AS DISC FROM TPOTONGNOTASERVICE A WHERE A.PELANGGAN='" & sPelanggan & "'  " & vbCrLf
                sSQL &= "UNION ALL" & vbCrLf
                sSQL &= "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,C.DK AS DEBET,0 AS KREDIT,0 AS DISC FROM TPOTONGNOTASERVICE A INNER JOIN TNOTAKREDITB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TNOTAKREDITA D ON C.VOUCHER=D.VOUCHER WHERE A.PELANGGAN='" & sPelanggan & "'  " & vbCrLf
                sSQL &= "UNION ALL" & vbCrLf
                sSQL &= "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,(A.NETTO) AS DEBET,0 AS KREDIT,0 AS DISC FROM TPENGEMBALIANSERVICEA A WHERE A.PELANGGAN='" & sPelanggan & "'  " & vbCrLf
                sSQL &= "UNION ALL" & vbCrLf
                sSQL &= "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TPENGEMBALIANSERVICEA A INNER JOIN TPENERIMAANB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TPENERIMAANA D ON C.VOUCHER=D.VOUCHER WHERE A.PELANGGAN='" & sPelanggan & "'  " & vbCrLf
        End Select

        sSQL &= ") T1 " & vbCrLf
        sSQL &= ") T2 " & vbCrLf
        ' The grouping key includes REF, TGL and JTGL. A document number whose branches disagree
        ' on any of these therefore splits into separate result rows.
        sSQL &= "GROUP BY T2.CABANG,T2.BUKTI,T2.REF,T2.TGL,T2.JTGL,T2.RELASI,T2.NAMA" & vbCrLf
        ' Documents that net exactly to zero are dropped. Negative balances stay in the list and
        ' reduce the total.
        sSQL &= ") T3 WHERE T3.SISA<>0" & vbCrLf
        If Not bTotalPiutang Then
            sSQL &= "ORDER BY T3.TGL DESC" & vbCrLf
        End If

        Return sSQL
    End Function

    ''' <summary>
    ''' Does nothing while bDariNavigasi is set. Otherwise it runs both queries and refreshes the
    ''' grid, the group caption and the two amount fields.
    ''' </summary>
    Private Sub ShowPopUpPiutang()
        Try
            If bDariNavigasi Then Exit Sub
            ' The adapter, command builder and table are class fields and are replaced on every
            ' call.
            daTrading = New MySql.Data.MySqlClient.MySqlDataAdapter(QueryPiutang(), CN)
            cbTrading = New MySql.Data.MySqlClient.MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable()
            daTrading.Fill(dtTrading)
            GridControl2.DataSource = dtTrading
            GroupControl2.Text = txtNamaPelanggan.Text & " :"
            GroupControl2.Visible = True
            Dim dSisaPiutang As Double = 0
            Dim nData As New DataSet
            ' Runs the total variant as a separate query, under the table name PIUTANG.
            nData = GetDataSet("PIUTANG", QueryPiutang(True))
            ' Only the first row is read. The IFNULL form of the total query produces exactly one
            ' row.
            If nData.Tables("PIUTANG").Rows.Count > 0 Then dSisaPiutang = nData.Tables("PIUTANG").Rows(0)("SISA")
            txtLimit.Value = CDbl(GetFieldValue("MPELANGGAN", "KODE='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(txtPelanggan.Text) & "'", "KREDIT_LIMIT", ""))
            ' Remaining credit is the limit minus the outstanding total. For example, a limit of
            ' 1000 with 650 outstanding shows 350; overdue debt above the limit shows a negative
            ' value.
            txtSaldoPiutang.Value = txtLimit.Value - (dSisaPiutang)

            ' The group is made visible first and then hidden again when GridView3 reports no
            ' rows.
            If GridView3.RowCount < 1 Then GroupControl2.Visible = False

        Catch ex As Exception
            ' Any failure, including a failed CDbl conversion of the limit, is only shown to the
            ' user. Controls updated before the failure keep their new values.
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
