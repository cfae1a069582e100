' Builds a per-document payables recap from the checkboxes, combos and text boxes on the form, and
' writes it row by row into the LHUTANGDAGANG table. One nested query combines opening balances,
' purchases, payments, returns, refunds and debit notes, sums them per document, and filters the
' result. The loop then inserts each result row with a running remaining balance. SqlText escapes
' every text value placed in the generated SQL. createTempTable_OLD with bPast True gathers only
' still-open documents dated before the start date instead of the selected period.
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports BELREVEX.CELLULAR

Partial Public Class frmLapRekapHutangDagang
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Makes a value fit inside a single-quoted SQL literal by doubling backslashes and single
    ''' quotes, e.g. O'Neil becomes O''Neil and a\b becomes a\\b. Doubling the backslash matters for
    ''' servers that read it as an escape character. Nothing becomes an empty string, so a missing
    ''' value yields ''.
    ''' </summary>
    Private Shared Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Fills LHUTANGDAGANG for the form's current filters. bPast False takes documents between
    ''' dtTgl_d and dtTgl_s, and bPast True takes documents before dtTgl_d with a non-zero balance.
    ''' The query result must come back ordered by BUKTI so the running-balance loop below can spot
    ''' where each document starts.
    ''' </summary>
    Private Sub createTempTable_OLD(ByVal bPast As Boolean)
        Try
            'SORT 1
            Dim sSort1 As String = "''"
            If CheckEdit0.Checked Then
                sSort1 = "T4.NAMA"
            ElseIf CheckEdit1.Checked Then
                sSort1 = "(SELECT MKLPSUPPLIER.NAMA FROM MKLPSUPPLIER INNER JOIN MSUPPLIER ON MKLPSUPPLIER.KODE=MSUPPLIER.KLP WHERE MSUPPLIER.KODE=T4.RELASI)"
            ElseIf CheckEdit2.Checked Then
                sSort1 = "CONCAT(T4.BUKTI, '             ', T4.REF)"
            ElseIf CheckEdit3.Checked Then
                sSort1 = "T4.REF"
            ElseIf CheckEdit4.Checked Then
                ' Dates are formatted yyyy/MM/dd so the stored text sorts in the same order as the
                ' dates. For example, 2/1 sorts after 1/31 as "…/02/01" > "…/01/31".
                sSort1 = "date_format(T4.TGL,'%Y/%m/%d')"
            ElseIf CheckEdit5.Checked Then
                sSort1 = "date_format(T4.JTGL,'%Y/%m/%d')"
            End If

            'SORT 2
            Dim sSort2 As String = "''"
            If CheckEdit6.Checked Then
                sSort2 = "T4.NAMA"
            ElseIf CheckEdit7.Checked Then
                sSort2 = "(SELECT MKLPSUPPLIER.NAMA FROM MKLPSUPPLIER INNER JOIN MSUPPLIER ON MKLPSUPPLIER.KODE=MSUPPLIER.KLP WHERE MSUPPLIER.KODE=T4.RELASI)"
            ElseIf CheckEdit8.Checked Then
                sSort2 = "CONCAT(T4.BUKTI, '             ', T4.REF)"
            ElseIf CheckEdit9.Checked Then
                sSort2 = "T4.REF"
            ElseIf CheckEdit10.Checked Then
                sSort2 = "date_format(T4.TGL,'%Y/%m/%d')"
            ElseIf CheckEdit11.Checked Then
                sSort2 = "date_format(T4.JTGL,'%Y/%m/%d')"
            End If

            'SORT 3
            Dim sSort3 As String = "''"
            If CheckEdit12.Checked Then
                sSort3 = "T4.NAMA"
            ElseIf CheckEdit13.Checked Then
                sSort3 = "(SELECT MKLPSUPPLIER.NAMA FROM MKLPSUPPLIER INNER JOIN MSUPPLIER ON MKLPSUPPLIER.KODE=MSUPPLIER.KLP WHERE MSUPPLIER.KODE=T4.RELASI)"
            ElseIf CheckEdit14.Checked Then
                sSort3 = "CONCAT(T4.BUKTI, '             ', T4.REF)"
            ElseIf CheckEdit15.Checked Then
                sSort3 = "T4.REF"
            ElseIf CheckEdit16.Checked Then
                sSort3 = "date_format(T4.TGL,'%Y/%m/%d')"
            ElseIf CheckEdit17.Checked Then
                sSort3 = "date_format(T4.JTGL,'%Y/%m/%d')"
            End If

            ' cboKriteria index 0 filters on document date TGL and index 1 on due date JTGL. Any
            ' other index leaves sWhere empty, so the inner branches are unfiltered by date.
            Dim sWhere As String = ""
            If Not bPast Then
                If cboKriteria.SelectedIndex = 0 Then
                    sWhere = " WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                End If
                If cboKriteria.SelectedIndex = 1 Then
                    sWhere = " WHERE DATE(A.JTGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                End If
            Else
                If cboKriteria.SelectedIndex = 0 Then
                    sWhere = " WHERE DATE(A.TGL)<'" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                End If
                If cboKriteria.SelectedIndex = 1 Then
                    sWhere = " WHERE DATE(A.JTGL)<'" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                End If
            End If

            ' Refund rows are filtered on TGL for both criteria, because the refund branches use
            ' TGL as their due date too.
            Dim sWhere_RefundBeli As String = ""
            If Not bPast Then
                If cboKriteria.SelectedIndex = 0 Then
                    sWhere_RefundBeli = " WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                End If
                If cboKriteria.SelectedIndex = 1 Then
                    sWhere_RefundBeli = " WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                End If
            Else
                If cboKriteria.SelectedIndex = 0 Then
                    sWhere_RefundBeli = " WHERE DATE(A.TGL)<'" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                End If
                If cboKriteria.SelectedIndex = 1 Then
                    sWhere_RefundBeli = " WHERE DATE(A.TGL)<'" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                End If
            End If

            ' The query has four levels. T1 unions the movement rows and looks up NAMA and KLP for
            ' each party code. T2 sums AWAL, DEBET, KREDIT and DISC per document key, dropping
            ' VOUCHER so payments merge with their document. T4 adds the sort keys, and the outer
            ' WHERE filters the result. Amounts follow one sign rule: AWAL and DEBET raise the
            ' balance, KREDIT and DISC lower it.
            sSQL = "SELECT " & sSort1 & " AS SORT1," & sSort2 & " AS SORT2," & sSort3 & " AS SORT3,T4.CABANG,T4.BUKTI,T4.REF,T4.TGL,T4.JTGL,T4.RELASI,T4.NAMA,T4.AWAL,T4.DEBET,T4.KREDIT,T4.DISC,T4.KLP FROM( " & vbCrLf

            sSQL += "SELECT T2.CABANG,T2.BUKTI,T2.REF,T2.TGL,T2.JTGL,T2.RELASI,T2.NAMA,SUM(T2.AWAL) AS AWAL,SUM(T2.DEBET) AS DEBET,SUM(T2.KREDIT) AS KREDIT,SUM(T2.DISC) AS DISC,T2.KLP FROM (" & vbCrLf

            sSQL += "SELECT T1.CABANG,T1.NO_FAKTUR AS BUKTI,T1.REF,T1.TGL,T1.JTGL,T1.SUPP AS RELASI,T1.VOUCHER,(SELECT NAMA FROM MSUPPLIER WHERE KODE=T1.SUPP) AS NAMA,T1.AWAL,T1.DEBET,T1.KREDIT,T1.DISC AS DISC,(SELECT KLP FROM MSUPPLIER WHERE KODE=T1.SUPP) AS KLP FROM (" & vbCrLf

            ' DISTINCT removes exact duplicate rows within a branch. UNION ALL keeps equal rows
            ' from different branches, so an opening balance and its payment both survive.
            sSQL += "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,A.SALDO AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC FROM THUTANGDAGANGAWAL A " & sWhere & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Payments are matched to a document by invoice number and party code. The join with
            ' TPEMBAYARANA keeps only payment lines whose voucher has a header row.
            sSQL += "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM THUTANGDAGANGAWAL A INNER JOIN TPEMBAYARANB C ON A.NO_FAKTUR=C.NO_FAKTUR AND A.SUPP=C.SUPP INNER JOIN TPEMBAYARANA D ON C.VOUCHER=D.VOUCHER " & sWhere & vbCrLf

            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC FROM TBELIA A " & sWhere & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TBELIA A INNER JOIN TPEMBAYARANB C ON A.NO_FAKTUR=C.NO_FAKTUR AND A.SUPP=C.SUPP INNER JOIN TPEMBAYARANA D ON C.VOUCHER=D.VOUCHER " & sWhere & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Purchases also count payments recorded against their second party code SUPP2. These
            ' rows are reported under SUPP2, so they form a separate document row in T2 from the
            ' SUPP rows.
            sSQL += "SELECT DISTINCT A.CABANG,A.SUPP2 AS SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TBELIA A INNER JOIN TPEMBAYARANB C ON A.NO_FAKTUR=C.NO_FAKTUR AND A.SUPP2=C.SUPP INNER JOIN TPEMBAYARANA D ON C.VOUCHER=D.VOUCHER " & sWhere & vbCrLf

            sSQL += "UNION ALL" & vbCrLf
            ' A purchase return's NETTO lowers the balance as KREDIT. Debit notes against that
            ' return, from the next branch, raise it again as DEBET.
            sSQL += "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,0 AS DEBET,A.NETTO AS KREDIT,0 AS DISC FROM TRETURBELIA A " & sWhere & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,C.DK AS DEBET,0 AS KREDIT,0 AS DISC FROM TRETURBELIA A INNER JOIN TNOTADEBETB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TNOTADEBETA D ON C.VOUCHER=D.VOUCHER " & sWhere & vbCrLf
            sSQL += "UNION ALL" & vbCrLf

            '2) REFUND BELI BELUM LUNAS
            sSQL += "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_NOTA,A.REF,'' AS VOUCHER,0 AS AWAL,0 AS DEBET, SUM(B.TOTAL) AS KREDIT,0 AS DISC FROM TREFUNDBELIA A INNER JOIN TREFUNDBELIB B ON A.NO_NOTA=B.NO_NOTA " & sWhere_RefundBeli & vbCrLf
            sSQL += "GROUP BY A.CABANG,A.TGL,A.NO_NOTA,A.REF,A.SUPP" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_NOTA,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,C.DK AS DEBET,0 AS KREDIT,0 AS DISC FROM TREFUNDBELIA A INNER JOIN TNOTADEBETB C ON A.NO_NOTA=C.NO_FAKTUR INNER JOIN TNOTADEBETA D ON C.VOUCHER=D.VOUCHER " & sWhere_RefundBeli & vbCrLf
            sSQL += "UNION ALL" & vbCrLf

            ''RETURN BELI
            sSQL += "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC FROM TTERIMARETURA A " & sWhere & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TTERIMARETURA A INNER JOIN TPEMBAYARANB C ON A.NO_FAKTUR=C.NO_FAKTUR AND A.SUPP=C.SUPP INNER JOIN TPEMBAYARANA D ON C.VOUCHER=D.VOUCHER " & sWhere & vbCrLf
            ''END OF RETURBELI

            Select Case sVersi
                ' These extra branches are added only for two sVersi values. They have no inner
                ' date filter, so only the outer T4 conditions limit them.
                Case eVersi.GroupTorterel, eVersi.GroupCalrivan
                    sSQL += "UNION ALL" & vbCrLf
                    sSQL += "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,'' AS VOUCHER,0 AS AWAL,0 AS DEBET,A.NILAI_PR AS KREDIT,0 AS DISC FROM TPOTONGNOTASERVICE2 A " & vbCrLf
                    sSQL += "UNION ALL" & vbCrLf
                    sSQL += "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,C.DK AS DEBET,0 AS KREDIT,0 AS DISC FROM TPOTONGNOTASERVICE2 A INNER JOIN TNOTADEBETB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TNOTADEBETA D ON C.VOUCHER=D.VOUCHER " & vbCrLf
            End Select

            sSQL += ") T1 " & vbCrLf

            sSQL += ") T2 " & vbCrLf
            ' Grouping includes TGL, JTGL and REF, so one BUKTI yields several T2 rows if its
            ' movements disagree on any of them. The payment and debit-note branches copy the
            ' document's TGL, JTGL and REF, so they normally collapse into the document row.
            sSQL += "GROUP BY T2.CABANG,T2.BUKTI,T2.REF,T2.TGL,T2.JTGL,T2.RELASI,T2.NAMA,T2.KLP" & vbCrLf
            sSQL += ") T4 " & vbCrLf

            ' An empty upper bound means the range runs up to 'ZZZ', so codes comparing above
            ' 'ZZZ' are left out. An empty lower bound '' starts the range at the lowest code.
            If txtSupp_s.Text = "" Then
                sSQL += "WHERE T4.RELASI BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL += "WHERE T4.RELASI BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND '" & SqlText(txtSupp_s.Text) & "'" & vbCrLf
            End If
            If txtFaktur_s.Text = "" Then
                sSQL += "AND T4.BUKTI BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL += "AND T4.BUKTI BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "'" & vbCrLf
            End If

            ' The date condition is repeated on T4 so that branches without an inner WHERE, such
            ' as the version-specific ones, are limited to the same period.
            If Not bPast Then
                If cboKriteria.SelectedIndex = 0 Then
                    sSQL += " AND DATE(T4.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                End If
                If cboKriteria.SelectedIndex = 1 Then
                    sSQL += " AND DATE(T4.JTGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                End If
            Else
                If cboKriteria.SelectedIndex = 0 Then
                    sSQL += " AND DATE(T4.TGL)<'" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                End If
                If cboKriteria.SelectedIndex = 1 Then
                    sSQL += " AND DATE(T4.JTGL)<'" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                End If
            End If

            ' cboBatasan index 1 keeps rows with an opening balance, 2 keeps rows with a non-zero
            ' remaining balance, and 3 keeps rows that net to zero. Index 0 applies no limit. In
            ' past mode only open balances are kept, whatever cboBatasan says.
            If Not bPast Then
                If cboBatasan.SelectedIndex = 1 Then
                    sSQL += "AND T4.AWAL<>0" & vbCrLf
                ElseIf cboBatasan.SelectedIndex = 2 Then
                    sSQL += "AND ((T4.AWAL+T4.DEBET)-(T4.KREDIT+T4.DISC))<>0" & vbCrLf
                ElseIf cboBatasan.SelectedIndex = 3 Then
                    sSQL += "AND ((T4.AWAL+T4.DEBET)-(T4.KREDIT+T4.DISC))=0" & vbCrLf
                End If
            Else
                sSQL += "AND ((T4.AWAL+T4.DEBET)-(T4.KREDIT+T4.DISC))<>0" & vbCrLf
            End If

            ' The reference range applies only when a start reference is given. An empty upper
            ' bound means no upper limit up to 'ZZZ'.
            If txtRef.Text <> "" Then
                sSQL += "AND T4.REF BETWEEN '" & SqlText(txtRef.Text) & "' AND '" & If(txtRef_s.Text = "", "ZZZ", SqlText(txtRef_s.Text)) & "' " & vbCrLf
            End If

            ' The branch filter applies only when bAdaToko is set and a branch code has been
            ' typed.
            If bAdaToko And txtToko.Text <> "" Then
                sSQL += "AND T4.CABANG='" & SqlText(txtToko.Text) & "'" & vbCrLf
            End If

            ' BUKTI must be the first sort key, because the loop detects a new document by
            ' comparing BUKTI with the previous row's value.
            sSQL += "ORDER BY T4.BUKTI,T4.TGL" & vbCrLf

            Dim MyData As DataSet = New DataSet
            MyData = GetDataSet("LHUTANGDAGANG", sSQL)

            ' sBuktiLama and dAmount_Sisa carry state between loop iterations. They hold the
            ' previous row's document number and that document's remaining balance so far.
            Dim sBuktiLama As String = ""
            Dim dAmount_Sisa As Double = 0

            ' The progress maximum is set only when there are rows. With no rows, the form just
            ' opens and closes.
            frmProgress.PB.Text = 0
            frmProgress.PB.Properties.Step = 1
            frmProgress.PB.Properties.PercentView = True
            frmProgress.PB.Properties.Minimum = 0
            frmProgress.Show()

            If MyData.Tables("LHUTANGDAGANG").Rows.Count > 0 Then
                frmProgress.PB.Properties.Maximum = MyData.Tables("LHUTANGDAGANG").Rows.Count
                For K As Int32 = 0 To MyData.Tables("LHUTANGDAGANG").Rows.Count - 1
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()

                    ' Values go in positional order: BUKTI, REF, TGL, JTGL, RELASI, NAMA, AWAL,
                    ' DEBET, KREDIT, remaining balance, SORT1, SORT2, SORT3, DISC. The INSERT
                    ' lists no column names, so this order must match the table's column order.
                    sSQL = "INSERT INTO LHUTANGDAGANG VALUES ("
                    sSQL += "'" & SqlText(MyData.Tables("LHUTANGDAGANG").Rows(K).Item("BUKTI").ToString) & "',"
                    sSQL += "'" & SqlText(MyData.Tables("LHUTANGDAGANG").Rows(K).Item("REF").ToString) & "',"
                    ' CDate parses the field's text with the current culture. An empty date value
                    ' throws here, and the Catch below turns it into a message box.
                    sSQL += "'" & Format(CDate(MyData.Tables("LHUTANGDAGANG").Rows(K).Item("TGL").ToString()), "yyyy/MM/dd") & "',"
                    sSQL += "'" & Format(CDate(MyData.Tables("LHUTANGDAGANG").Rows(K).Item("JTGL").ToString()), "yyyy/MM/dd") & "',"
                    sSQL += "'" & SqlText(MyData.Tables("LHUTANGDAGANG").Rows(K).Item("RELASI").ToString) & "',"
                    sSQL += "'" & SqlText(MyData.Tables("LHUTANGDAGANG").Rows(K).Item("NAMA").ToString) & "',"

                    ' The first row of a document starts the balance from AWAL + DEBET - KREDIT -
                    ' DISC. For example, 0 + 1000 - 300 - 50 = 650.
                    If sBuktiLama <> MyData.Tables("LHUTANGDAGANG").Rows(K).Item("BUKTI").ToString Then
                        dAmount_Sisa = 0
                        dAmount_Sisa = CDbl(MyData.Tables("LHUTANGDAGANG").Rows(K).Item("AWAL")) + CDbl(MyData.Tables("LHUTANGDAGANG").Rows(K).Item("DEBET")) - CDbl(MyData.Tables("LHUTANGDAGANG").Rows(K).Item("KREDIT")) - CDbl(MyData.Tables("LHUTANGDAGANG").Rows(K).Item("DISC"))
                        ' Amounts are written with InvariantCulture so the decimal separator is
                        ' always '.', whatever the Windows locale. For example, 1234.5 stays
                        ' 1234.5 and never becomes 1234,5.
                        sSQL += CDbl(MyData.Tables("LHUTANGDAGANG").Rows(K).Item("AWAL")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                        sSQL += CDbl(MyData.Tables("LHUTANGDAGANG").Rows(K).Item("DEBET")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                        sSQL += CDbl(MyData.Tables("LHUTANGDAGANG").Rows(K).Item("KREDIT")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                        sSQL += dAmount_Sisa.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    Else
                        ' Later rows of the same document only subtract KREDIT and DISC, and store
                        ' AWAL and DEBET as 0. Continuing the example, KREDIT 200 with DISC 0
                        ' gives 650 - 200 = 450. Any DEBET on such a row is not added to the
                        ' balance.
                        dAmount_Sisa = dAmount_Sisa - CDbl(MyData.Tables("LHUTANGDAGANG").Rows(K).Item("KREDIT")) - CDbl(MyData.Tables("LHUTANGDAGANG").Rows(K).Item("DISC"))
                        sSQL += "0,0,"
                        sSQL += CDbl(MyData.Tables("LHUTANGDAGANG").Rows(K).Item("KREDIT")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                        sSQL += dAmount_Sisa.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    End If
                    sSQL += "'" & SqlText(MyData.Tables("LHUTANGDAGANG").Rows(K).Item("SORT1").ToString) & "',"
                    sSQL += "'" & SqlText(MyData.Tables("LHUTANGDAGANG").Rows(K).Item("SORT2").ToString) & "',"
                    sSQL += "'" & SqlText(MyData.Tables("LHUTANGDAGANG").Rows(K).Item("SORT3").ToString) & "',"
                    sSQL += CDbl(MyData.Tables("LHUTANGDAGANG").Rows(K).Item("DISC")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ""
                    sSQL += ")"
                    ExecuteSQL(sSQL)

                    ' This is updated after the insert so the comparison on the next row sees the
                    ' current row's document.
                    sBuktiLama = MyData.Tables("LHUTANGDAGANG").Rows(K).Item("BUKTI").ToString
                Next
            End If

            ' This runs after the inserts and in both modes. It removes from LHUTANGDAGANG every
            ' document dated before dtTgl_d whose total payments plus discounts reach its amount.
            ' The payment sums here are not limited by date or party code.
            If chkBeforePeriode.Checked Then
                sSQL = "DELETE FROM LHUTANGDAGANG WHERE BUKTI IN (" & vbCrLf
                sSQL += "SELECT TT1.NO_FAKTUR FROM(" & vbCrLf
                sSQL += "SELECT Z.NO_FAKTUR,Z.SALDO,IFNULL(SUM(Y.BAYAR),0) AS BAYAR,IFNULL(SUM(Y.DISC),0) AS DISC FROM THUTANGDAGANGAWAL Z LEFT JOIN TPEMBAYARANB Y ON Z.NO_FAKTUR=Y.NO_FAKTUR " & vbCrLf
                sSQL += "WHERE DATE(Z.TGL)<'" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "'" & vbCrLf
                sSQL += "GROUP BY Z.NO_FAKTUR,Z.SALDO" & vbCrLf
                sSQL += ") TT1 " & vbCrLf
                sSQL += "WHERE TT1.BAYAR + TT1.DISC >= TT1.SALDO " & vbCrLf

                sSQL += "UNION ALL" & vbCrLf

                sSQL += "SELECT TT1.NO_FAKTUR FROM(" & vbCrLf
                sSQL += "SELECT Z.NO_FAKTUR,Z.NETTO,IFNULL(SUM(Y.BAYAR),0) AS BAYAR,IFNULL(SUM(Y.DISC),0) AS DISC FROM TBELIA Z LEFT JOIN TPEMBAYARANB Y ON Z.NO_FAKTUR=Y.NO_FAKTUR " & vbCrLf
                sSQL += "WHERE DATE(Z.TGL)<'" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "'" & vbCrLf
                sSQL += "GROUP BY Z.NO_FAKTUR,Z.NETTO" & vbCrLf
                sSQL += ") TT1 " & vbCrLf
                sSQL += "WHERE TT1.BAYAR + TT1.DISC >= TT1.NETTO " & vbCrLf
                sSQL += "UNION ALL" & vbCrLf

                sSQL += "SELECT TT1.NO_FAKTUR FROM(" & vbCrLf
                sSQL += "SELECT Z.NO_FAKTUR,Z.NETTO,IFNULL(SUM(Y.BAYAR),0) AS BAYAR,IFNULL(SUM(Y.DISC),0) AS DISC FROM TRETURBELIA Z LEFT JOIN TPEMBAYARANB Y ON Z.NO_FAKTUR=Y.NO_FAKTUR " & vbCrLf
                sSQL += "WHERE DATE(Z.TGL)<'" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "'" & vbCrLf
                sSQL += "GROUP BY Z.NO_FAKTUR,Z.NETTO" & vbCrLf
                sSQL += ") TT1 " & vbCrLf
                sSQL += "WHERE TT1.BAYAR + TT1.DISC >= TT1.NETTO " & vbCrLf
                sSQL += "UNION ALL" & vbCrLf

                sSQL += "SELECT TT1.NO_NOTA FROM(" & vbCrLf
                ' A refund's amount is taken as the sum of HARGA_LAMA - HARGA over its detail
                ' lines. Its payments are summed through subqueries so the detail join does not
                ' count them more than once.
                sSQL += "SELECT Z.NO_NOTA,IFNULL(SUM(Z.HARGA_LAMA-Z.HARGA),0) AS SALDO,IFNULL((SELECT SUM(Y.BAYAR) FROM TPEMBAYARANB Y WHERE Y.NO_FAKTUR=Z.NO_NOTA),0) AS BAYAR,IFNULL((SELECT SUM(Y.DISC) FROM TPEMBAYARANB Y WHERE Y.NO_FAKTUR=Z.NO_NOTA),0) AS DISC FROM TREFUNDBELIA X INNER JOIN TREFUNDBELIB Z ON X.NO_NOTA=Z.NO_NOTA " & vbCrLf
                sSQL += "WHERE DATE(X.TGL)<'" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "'" & vbCrLf
                sSQL += "GROUP BY Z.NO_NOTA" & vbCrLf
                sSQL += ") TT1 " & vbCrLf
                sSQL += "WHERE TT1.BAYAR + TT1.DISC >= TT1.SALDO " & vbCrLf

                sSQL += ")" & vbCrLf
                ExecuteSQL(sSQL)
            End If
            frmProgress.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


End Class
