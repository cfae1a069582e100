' Fills the LHUTANGDAGANG table with per-document amount rows and a running balance for each
' branch, supplier code and BUKTI, filtered by the form's controls. sQuery unions amount rows from
' several tables into a grouped subquery named T4. createTempTable_OLD appends WHERE conditions
' and an ORDER BY to that text, reads the result through GetDataSet, and inserts one row per
' result row with ExecuteSQL while frmProgress shows progress. sSQL is not local, and sQuery both
' assigns and returns it, so sQuery must run before the filters are appended. bPast switches both
' methods from the dtTgl_d to dtTgl_s range to everything dated strictly before dtTgl_d.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient

Partial Public Class frmLapHutangDagang
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns the SQL text up to the closing ") T4 " alias with no WHERE of its own, so the caller
    ''' can attach conditions on T4 columns.
    ''' </summary>
    Private Function sQuery(bPast As Boolean) As String
        ' Supplier name is the default SORT1 expression, and it stays so when rgTotal's index is
        ' outside 0 to 5.
        Dim sView As String = "(SELECT NAMA FROM MSUPPLIER WHERE KODE=T4.RELASI)"

        ' rgTotal picks the SQL expression exposed as SORT1, which is later copied into every
        ' inserted row.
        Select Case rgTotal.SelectedIndex
            Case 0
                sView = "(SELECT NAMA FROM MSUPPLIER WHERE KODE=T4.RELASI)"
            Case 1
                sView = "(SELECT MKLPSUPPLIER.NAMA FROM MKLPSUPPLIER INNER JOIN MSUPPLIER ON MKLPSUPPLIER.KODE=MSUPPLIER.KLP WHERE MSUPPLIER.KODE=T4.RELASI)"
            Case 2
                sView = "T4.BUKTI"
            Case 3
                sView = "T4.REF"
            Case 4
                sView = "date_format(T4.TGL,'%d/%m/%Y')"
            Case 5
                sView = "date_format(T4.JTGL,'%d/%m/%Y')"
        End Select

        ' sCriteria1 filters on A.TGL for cboKriteria 0 or on A.JTGL for 1; any other index leaves
        ' it empty, so the branches using it are not date-filtered.
        Dim sCriteria1 As String = ""
        If bPast = False Then
            If cboKriteria.SelectedIndex = 0 Then sCriteria1 = " WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            If cboKriteria.SelectedIndex = 1 Then sCriteria1 = " WHERE DATE(A.JTGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
        Else
            If cboKriteria.SelectedIndex = 0 Then sCriteria1 = " WHERE DATE(A.TGL)<'" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            If cboKriteria.SelectedIndex = 1 Then sCriteria1 = " WHERE DATE(A.JTGL)<'" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
        End If

        ' sCriteria2 always filters on A.TGL, because the branches using it alias A.TGL AS JTGL;
        ' with cboKriteria 1 they are filtered by that same column.
        Dim sCriteria2 As String = ""
        If bPast = False Then
            If cboKriteria.SelectedIndex = 0 Then sCriteria2 = " WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            If cboKriteria.SelectedIndex = 1 Then sCriteria2 = " WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
        Else
            If cboKriteria.SelectedIndex = 0 Then sCriteria2 = " WHERE DATE(A.TGL)<'" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            If cboKriteria.SelectedIndex = 1 Then sCriteria2 = " WHERE DATE(A.TGL)<'" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
        End If

        ' Outer layer T4 adds SORT1 over the grouped rows; the caller's WHERE and ORDER BY attach
        ' after its closing alias.
        sSQL = "SELECT " & sView & " AS SORT1,T4.CABANG,T4.BUKTI,T4.REF,T4.TGL,T4.JTGL,T4.RELASI,T4.NAMA,T4.AWAL,T4.DEBET,T4.KREDIT,T4.DISC,T4.KLP FROM( " & vbCrLf
        ' T2 sums the four amount columns per branch, BUKTI, REF, dates and supplier, and drops
        ' VOUCHER. For example, a purchase row with DEBET 500 and two payments of KREDIT 200 and
        ' 100 sharing those keys become one row with DEBET 500 and KREDIT 300.
        sSQL += "SELECT T2.CABANG,T2.BUKTI,T2.REF,T2.TGL,T2.JTGL,T2.RELASI,T2.NAMA,SUM(T2.AWAL) AS AWAL,SUM(T2.DEBET) AS DEBET,SUM(T2.KREDIT) AS KREDIT,SUM(T2.DISC) AS DISC,T2.KLP FROM (" & vbCrLf
        ' T1 renames NO_FAKTUR to BUKTI and SUPP to RELASI, and looks up NAMA and KLP from
        ' MSUPPLIER by supplier code.
        sSQL += "SELECT T1.CABANG,T1.NO_FAKTUR AS BUKTI,T1.REF,T1.TGL,T1.JTGL,T1.SUPP AS RELASI,T1.VOUCHER,(SELECT NAMA FROM MSUPPLIER WHERE KODE=T1.SUPP) AS NAMA,T1.AWAL,T1.DEBET,T1.KREDIT,T1.DISC AS DISC,(SELECT KLP FROM MSUPPLIER WHERE KODE=T1.SUPP) AS KLP FROM (" & vbCrLf

        ' Every branch emits the same eleven columns in the same order and puts its amount in
        ' AWAL, DEBET or KREDIT, plus DISC for payments, with zero elsewhere. DISTINCT works
        ' within one branch only; UNION ALL keeps identical rows coming from different branches.
        sSQL += "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,A.SALDO AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC FROM THUTANGDAGANGAWAL A " & sCriteria1 & vbCrLf
        sSQL += "UNION ALL" & vbCrLf

        ' Payment lines are matched on both invoice number and supplier, and the join to
        ' TPEMBAYARANA keeps only lines whose VOUCHER exists there. The date filter checks the
        ' THUTANGDAGANGAWAL row's date, not a payment date.
        sSQL += "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM THUTANGDAGANGAWAL A INNER JOIN TPEMBAYARANB C ON A.NO_FAKTUR=C.NO_FAKTUR AND A.SUPP=C.SUPP INNER JOIN TPEMBAYARANA D ON C.VOUCHER=D.VOUCHER " & sCriteria1 & vbCrLf
        sSQL += "UNION ALL" & vbCrLf

        ' TBELIA's NETTO enters as DEBET.
        sSQL += "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC FROM TBELIA A " & sCriteria1 & vbCrLf
        sSQL += "UNION ALL" & vbCrLf

        sSQL += "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TBELIA A INNER JOIN TPEMBAYARANB C ON A.NO_FAKTUR=C.NO_FAKTUR AND A.SUPP=C.SUPP INNER JOIN TPEMBAYARANA D ON C.VOUCHER=D.VOUCHER " & sCriteria1 & vbCrLf
        sSQL += "UNION ALL" & vbCrLf

        ' Payments made under SUPP2 carry SUPP2 as the supplier, so they group under a different
        ' RELASI than the purchase row itself.
        sSQL += "SELECT DISTINCT A.CABANG,A.SUPP2 AS SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TBELIA A INNER JOIN TPEMBAYARANB C ON A.NO_FAKTUR=C.NO_FAKTUR AND A.SUPP2=C.SUPP INNER JOIN TPEMBAYARANA D ON C.VOUCHER=D.VOUCHER " & sCriteria1 & vbCrLf
        sSQL += "UNION ALL" & vbCrLf

        ' TRETURBELIA's NETTO enters as KREDIT.
        sSQL += "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,0 AS DEBET,A.NETTO AS KREDIT,0 AS DISC FROM TRETURBELIA A " & sCriteria1 & vbCrLf
        sSQL += "UNION ALL" & vbCrLf

        ' TNOTADEBETB lines match on invoice number only, not supplier, and DK enters as DEBET.
        sSQL += "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,C.DK AS DEBET,0 AS KREDIT,0 AS DISC FROM TRETURBELIA A INNER JOIN TNOTADEBETB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TNOTADEBETA D ON C.VOUCHER=D.VOUCHER " & sCriteria1 & vbCrLf
        sSQL += "UNION ALL" & vbCrLf

        ' This branch needs its GROUP BY because SUM(B.TOTAL) totals the TREFUNDBELIB lines per
        ' note; NO_NOTA fills the BUKTI position.
        sSQL += "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_NOTA,A.REF,'' AS VOUCHER,0 AS AWAL,0 AS DEBET, SUM(B.TOTAL) AS KREDIT,0 AS DISC FROM TREFUNDBELIA A INNER JOIN TREFUNDBELIB B ON A.NO_NOTA=B.NO_NOTA " & sCriteria2 & vbCrLf
        sSQL += "GROUP BY A.CABANG,A.TGL,A.NO_NOTA,A.REF,A.SUPP" & vbCrLf
        sSQL += "UNION ALL" & vbCrLf

        ' Debit-note lines are matched by their NO_FAKTUR against the refund's NO_NOTA.
        sSQL += "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_NOTA,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,C.DK AS DEBET,0 AS KREDIT,0 AS DISC FROM TREFUNDBELIA A INNER JOIN TNOTADEBETB C ON A.NO_NOTA=C.NO_FAKTUR INNER JOIN TNOTADEBETA D ON C.VOUCHER=D.VOUCHER " & sCriteria2 & vbCrLf
        sSQL += "UNION ALL" & vbCrLf

        ' TTERIMARETURA's NETTO enters as DEBET.
        sSQL += "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC FROM TTERIMARETURA A " & sCriteria1 & vbCrLf
        sSQL += "UNION ALL" & vbCrLf

        sSQL += "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TTERIMARETURA A INNER JOIN TPEMBAYARANB C ON A.NO_FAKTUR=C.NO_FAKTUR AND A.SUPP=C.SUPP INNER JOIN TPEMBAYARANA D ON C.VOUCHER=D.VOUCHER " & sCriteria1 & vbCrLf
        ' Only FIT and UD_TAM add these two branches; other versions add nothing. They must be
        ' appended before the ") T1" close to join the union.
        Select Case sVersi
            Case eVersi.FIT, eVersi.UD_TAM
                sSQL += "UNION ALL" & vbCrLf
                sSQL += "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,'' AS VOUCHER,0 AS AWAL,0 AS DEBET,A.NILAI_PR AS KREDIT,0 AS DISC FROM TPOTONGNOTASERVICE2 A " & sCriteria2 & vbCrLf
                sSQL += "UNION ALL" & vbCrLf
                sSQL += "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,C.DK AS DEBET,0 AS KREDIT,0 AS DISC FROM TPOTONGNOTASERVICE2 A INNER JOIN TNOTADEBETB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TNOTADEBETA D ON C.VOUCHER=D.VOUCHER " & sCriteria2 & vbCrLf
        End Select
        sSQL += ") T1 " & vbCrLf
        sSQL += ") T2 " & vbCrLf
        ' NAMA and KLP are looked up from RELASI, so including them does not split groups further.
        sSQL += "GROUP BY T2.CABANG,T2.BUKTI,T2.REF,T2.TGL,T2.JTGL,T2.RELASI,T2.NAMA,T2.KLP" & vbCrLf
        sSQL += ") T4 " & vbCrLf

        Return sSQL
    End Function
    ''' <summary>
    ''' Rebuilds LHUTANGDAGANG rows from sQuery's result.
    ''' </summary>
    Private Sub createTempTable_OLD(ByVal bPast As Boolean)
        Try
            ' Text appended below extends the outer SELECT over T4.
            sSQL = sQuery(bPast)

            ' An empty upper bound is capped at 'ZZZ'. For example, a lower bound "S01" gives
            ' BETWEEN 'S01' AND 'ZZZ', which excludes codes sorting after 'ZZZ'.
            If txtSupp_s.Text = "" Then
                sSQL += "WHERE T4.RELASI BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL += "WHERE T4.RELASI BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtSupp_s.Text) & "'" & vbCrLf
            End If
            If txtFaktur_s.Text = "" Then
                sSQL += "AND T4.BUKTI BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL += "AND T4.BUKTI BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtFaktur_s.Text) & "'" & vbCrLf
            End If

            ' Repeats the date rule on T4 after grouping. For cboKriteria 1 this checks JTGL,
            ' which equals TGL for rows from the sCriteria2 branches.
            If bPast = False Then
                If cboKriteria.SelectedIndex = 0 Then sSQL += " AND DATE(T4.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                If cboKriteria.SelectedIndex = 1 Then sSQL += " AND DATE(T4.JTGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            Else
                If cboKriteria.SelectedIndex = 0 Then sSQL += " AND DATE(T4.TGL)<'" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                If cboKriteria.SelectedIndex = 1 Then sSQL += " AND DATE(T4.JTGL)<'" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            End If

            ' cboBatasan tests each grouped row's own net. For example, DEBET 500 with KREDIT 500
            ' nets 0, so that row is kept by index 3 or 0 but dropped by index 2. Past mode always
            ' keeps only nonzero nets.
            If bPast = False Then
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

            ' The reference filter applies only when its lower bound is filled.
            If txtRef.Text <> "" Then
                sSQL += "AND T4.REF BETWEEN '" & MySqlHelper.EscapeString(txtRef.Text) & "' AND '" & MySqlHelper.EscapeString(If(txtRef_s.Text = "", "ZZZ", txtRef_s.Text)) & "' " & vbCrLf
            End If

            'ADA CABANG
            If bAdaToko = True Then
                If txtToko.Text <> "" Then
                    sSQL += "AND T4.CABANG='" & MySqlHelper.EscapeString(txtToko.Text) & "'" & vbCrLf
                End If
            End If

            ' The running balance below resets whenever branch, supplier or BUKTI changes, so rows
            ' must arrive grouped by them. Dropping or reordering this ORDER BY would split one
            ' invoice's balance across several restarts.
            sSQL += "ORDER BY T4.BUKTI,T4.RELASI,T4.CABANG,T4.TGL" & vbCrLf

            Dim dsTemp As New DataSet
            ' GetDataSet names its result table LHUTANGDAGANG; this is the DataSet's copy, not the
            ' insert target.
            dsTemp = GetDataSet("LHUTANGDAGANG", sSQL)

            ' sBukti holds the previous row's key and dKredit the running balance; sBukti starting
            ' empty makes the first row open a balance.
            Dim sBukti As String = ""
            Dim dKredit As Double = 0
            frmProgress.PB.Text = 0
            frmProgress.PB.Properties.Step = 1
            frmProgress.PB.Properties.PercentView = True
            frmProgress.PB.Properties.Minimum = 0
            frmProgress.Show()

            ' Maximum is set only when rows exist; with no rows, the progress form is shown and
            ' then closed at once.
            If dsTemp.Tables("LHUTANGDAGANG").Rows.Count > 0 Then
                frmProgress.PB.Properties.Maximum = dsTemp.Tables("LHUTANGDAGANG").Rows.Count

                For i As Integer = 0 To dsTemp.Tables("LHUTANGDAGANG").Rows.Count - 1
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    ' VALUES is positional, so the target's columns must be in this order: BUKTI,
                    ' REF, TGL, JTGL, RELASI, NAMA, AWAL, DEBET, KREDIT, balance, SORT1, two empty
                    ' strings, DISC.
                    sSQL = "INSERT INTO LHUTANGDAGANG VALUES ("
                    sSQL += "'" & MySqlHelper.EscapeString(dsTemp.Tables("LHUTANGDAGANG").Rows(i)("BUKTI").ToString) & "',"
                    sSQL += "'" & MySqlHelper.EscapeString(dsTemp.Tables("LHUTANGDAGANG").Rows(i)("REF").ToString) & "',"
                    ' Dates pass through ToString and CDate under the current culture before being
                    ' reformatted as yyyy/MM/dd.
                    sSQL += "'" & Format(CDate(dsTemp.Tables("LHUTANGDAGANG").Rows(i)("TGL").ToString), "yyyy/MM/dd") & "',"
                    sSQL += "'" & Format(CDate(dsTemp.Tables("LHUTANGDAGANG").Rows(i)("JTGL").ToString), "yyyy/MM/dd") & "',"
                    sSQL += "'" & MySqlHelper.EscapeString(dsTemp.Tables("LHUTANGDAGANG").Rows(i)("RELASI").ToString) & "',"
                    sSQL += "'" & MySqlHelper.EscapeString(dsTemp.Tables("LHUTANGDAGANG").Rows(i)("NAMA").ToString) & "',"
                    ' The first row of each branch, supplier and BUKTI opens the balance as
                    ' AWAL+DEBET-KREDIT-DISC. For example, 1000+500-200-50 gives 1250. Later rows
                    ' with the same three only subtract their own KREDIT and DISC, so a next row
                    ' with KREDIT 300 and DISC 0 leaves 950.
                    Dim sKey As String = dsTemp.Tables("LHUTANGDAGANG").Rows(i)("CABANG").ToString & vbTab & dsTemp.Tables("LHUTANGDAGANG").Rows(i)("RELASI").ToString & vbTab & dsTemp.Tables("LHUTANGDAGANG").Rows(i)("BUKTI").ToString
                    If sBukti <> sKey Then
                        dKredit = 0
                        dKredit = CDbl(dsTemp.Tables("LHUTANGDAGANG").Rows(i)("AWAL")) + CDbl(dsTemp.Tables("LHUTANGDAGANG").Rows(i)("DEBET")) - CDbl(dsTemp.Tables("LHUTANGDAGANG").Rows(i)("KREDIT")) - CDbl(dsTemp.Tables("LHUTANGDAGANG").Rows(i)("DISC"))
                        ' InvariantCulture keeps '.' as the decimal separator, for example 1250.5
                        ' rather than 1250,5, so the SQL parses the number.
                        sSQL += "" & CDbl(dsTemp.Tables("LHUTANGDAGANG").Rows(i)("AWAL")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                        sSQL += "" & CDbl(dsTemp.Tables("LHUTANGDAGANG").Rows(i)("DEBET")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                        sSQL += "" & CDbl(dsTemp.Tables("LHUTANGDAGANG").Rows(i)("KREDIT")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                        sSQL += "" & dKredit.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" & MySqlHelper.EscapeString(dsTemp.Tables("LHUTANGDAGANG").Rows(i)("SORT1").ToString) & "','','',"
                        sSQL += "" & CDbl(dsTemp.Tables("LHUTANGDAGANG").Rows(i)("DISC")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ""
                        sSQL += ")"
                    Else
                        dKredit = dKredit - CDbl(dsTemp.Tables("LHUTANGDAGANG").Rows(i)("KREDIT")) - CDbl(dsTemp.Tables("LHUTANGDAGANG").Rows(i)("DISC"))
                        ' Later rows insert 0 for AWAL and DEBET, so summing those columns counts
                        ' only each key's first row.
                        sSQL += "0,0,"
                        sSQL += "" & CDbl(dsTemp.Tables("LHUTANGDAGANG").Rows(i)("KREDIT")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                        sSQL += "" & dKredit.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" & MySqlHelper.EscapeString(dsTemp.Tables("LHUTANGDAGANG").Rows(i)("SORT1").ToString) & "','','',"
                        sSQL += "" & CDbl(dsTemp.Tables("LHUTANGDAGANG").Rows(i)("DISC")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ""
                        sSQL += ")"
                    End If
                    ' Each row is a separate statement, and no transaction is opened here.
                    ExecuteSQL(sSQL)
                    ' The key is stored after the insert so the next row compares against it.
                    sBukti = sKey
                Next
            End If
            frmProgress.Close()
        Catch ex As Exception
            frmProgress.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
