' Builds a per-user trial balance in the LNERACASALDO_GL work table, laid out by the account rows
' of MFORMNERACA. ProsesDetail first resets this user's rows and copies every form row in with
' zero values. For each detail account it then runs one aggregate query that unions the
' opening-balance, trading, cash, general journal and recurring journal sources, and splits debit
' minus credit into the months of the selected year. A second pass fills each TOTAL row by summing
' detail rows over a level range, so the detail pass must finish first. frmProgress shows each
' pass and is closed at the end.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors
Imports MySql.Data.MySqlClient
Partial Public Class frmLapGLNeracaSaldo
    Inherits XtraForm

    ''' <summary>
    ''' Fills the report only for the year in cboTahun and only for rows tagged with sUid, so
    ''' several users can run it against the same table without mixing results.
    ''' </summary>
    Private Sub ProsesDetail()
        Dim sUid As String = MySqlHelper.EscapeString(sUserName)
        ' Clears this user's previous run. Without it the INSERT below would add a second copy of
        ' every row, and the level-range sums in the total pass would count each account twice.
        ExecuteSQL("DELETE FROM LNERACASALDO_GL WHERE UID='" & sUid & "'")
        ' Copies every form row, including headers and TOTAL rows, with zero values and TAMPIL
        ' 'N'. DC becomes 'D' when SALDO_NORMAL is 0 and 'C' for any other value. KODE is stored
        ' as PERKIRAAN, which the later UPDATEs match on.
        sSQL = "INSERT INTO LNERACASALDO_GL(UID,PERKIRAAN,NPERKIRAAN,TIPE,TOTAL_GROUP,DC,I_LEVEL," &
            "LEVEL1,LEVEL2,LEVEL3,LEVEL4,LEVEL5,LEVEL6,DARI,SAMPAI,NILAI1,NILAI2,NILAI3,URUT1,URUT2,TAMPIL) " & vbCrLf
        sSQL += "SELECT '" & sUid & "',KODE,KET,TIPE,TOTAL_GROUP,CASE WHEN SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,I_LEVEL," &
            "LEVEL1,LEVEL2,LEVEL3,LEVEL4,LEVEL5,LEVEL6,DARI,SAMPAI,0 AS NILAI1,0 AS NILAI2,0 AS NILAI3,URUT1,URUT2,'N' " &
            "FROM MFORMNERACA"
        ExecuteSQL(sSQL)

        ' The loop below runs a balance query for each of these rows, but only TIPE 1 rows are
        ' written back. TOTAL rows selected here only move the progress bar; their values come
        ' from the second pass.
        sSQL = "SELECT *,CASE WHEN SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC FROM MFORMNERACA WHERE TIPE=1 OR KODE='TOTAL' ORDER BY URUT1,URUT2"
        Dim DS As New DataSet
        DS = GetDataSet("LR", sSQL)
        ' With no matching form rows, neither pass runs and the work table keeps only the zeroed
        ' copies.
        If DS.Tables("LR").Rows.Count > 0 Then
            frmProgress.Show()
            frmProgress.Text = "[1 of 2] Akun Perkiraan :"
            frmProgress.PB.EditValue = 0
            ' With a minimum of 0, a maximum of Count - 1 and a step of 1, one PerformStep per row
            ' fills the bar exactly. For example, 40 rows give a maximum of 39.
            frmProgress.PB.Properties.Maximum = DS.Tables("LR").Rows.Count - 1
            frmProgress.PB.Properties.Minimum = 0
            frmProgress.PB.Properties.Step = 1

            Dim sKode1 As String = ""
            Dim sKode As String = ""
            Dim sNKode As String = ""
            Dim sLevel As String = ""
            Dim sDC As String = ""
            Dim sILevel As String = ""

            Dim BLN0 As Double = 0
            Dim BLN1 As Double = 0
            Dim BLN2 As Double = 0
            Dim BLN3 As Double = 0
            Dim BLN4 As Double = 0
            Dim BLN5 As Double = 0
            Dim BLN6 As Double = 0
            Dim BLN7 As Double = 0
            Dim BLN8 As Double = 0
            Dim BLN9 As Double = 0
            Dim BLN10 As Double = 0
            Dim BLN11 As Double = 0
            Dim BLN12 As Double = 0

            Dim Urut As Double = 0
            Dim Urut2 As Double = 0

            ' Each iteration reads one form row and sends one aggregate query for that account.
            For i As Integer = 0 To DS.Tables("LR").Rows.Count - 1
                ' KODE and KET are escaped because they are concatenated into quoted SQL literals,
                ' both in the balance query and in the UPDATE.
                sKode = MySqlHelper.EscapeString(DS.Tables("LR").Rows(i).Item("KODE").ToString)
                sNKode = MySqlHelper.EscapeString(DS.Tables("LR").Rows(i).Item("KET").ToString)
                sLevel = DS.Tables("LR").Rows(i).Item("TIPE").ToString
                sDC = DS.Tables("LR").Rows(i).Item("DC").ToString
                sILevel = DS.Tables("LR").Rows(i).Item("I_LEVEL").ToString
                Urut = DS.Tables("LR").Rows(i).Item("URUT1")
                Urut2 = DS.Tables("LR").Rows(i).Item("URUT2")
                ' The outer query sums the per-entry columns by PERKIRAAN. Every source below is
                ' filtered to the current account, and only Rows(0) is read afterwards.
                sSQL = "SELECT TA.PERKIRAAN,SUM(TA.BLN0) AS BLN0,SUM(TA.BLN1) AS BLN1,SUM(TA.BLN2) AS BLN2,SUM(TA.BLN3) AS BLN3," &
                    "SUM(TA.BLN4) AS BLN4,SUM(TA.BLN5) AS BLN5,SUM(TA.BLN6) AS BLN6,SUM(TA.BLN7) AS BLN7,SUM(TA.BLN8) AS BLN8," &
                    "SUM(TA.BLN9) AS BLN9,SUM(TA.BLN10) AS BLN10,SUM(TA.BLN11) AS BLN11,SUM(TA.BLN12) AS BLN12 FROM(" & vbCrLf

                sSQL += "SELECT T2.PERKIRAAN,"
                ' BLN0 collects debit minus credit of all entries dated before the selected year,
                ' which gives the opening balance. A non-numeric cboTahun makes CInt throw here,
                ' after the DELETE and INSERT have already run.
                sSQL += "CASE WHEN YEAR(T2.TGL)<" & CInt(cboTahun.Text) & " THEN T2.DEBET-T2.KREDIT ELSE 0 END AS BLN0,"
                ' Each BLNn takes an entry only when both its month and the selected year match.
                ' Entries after that year are already removed by the YEAR(...) <= filter in every
                ' inner source. For example, debit 500000 with credit 0 in March of the selected
                ' year lands in BLN3 as 500000.
                sSQL += "CASE WHEN MONTH(T2.TGL)=1 AND YEAR(T2.TGL)=" & CInt(cboTahun.Text) & " THEN T2.DEBET-T2.KREDIT ELSE 0 END AS BLN1,"
                sSQL += "CASE WHEN MONTH(T2.TGL)=2 AND YEAR(T2.TGL)=" & CInt(cboTahun.Text) & " THEN T2.DEBET-T2.KREDIT ELSE 0 END AS BLN2,"
                sSQL += "CASE WHEN MONTH(T2.TGL)=3 AND YEAR(T2.TGL)=" & CInt(cboTahun.Text) & " THEN T2.DEBET-T2.KREDIT ELSE 0 END AS BLN3,"
                sSQL += "CASE WHEN MONTH(T2.TGL)=4 AND YEAR(T2.TGL)=" & CInt(cboTahun.Text) & " THEN T2.DEBET-T2.KREDIT ELSE 0 END AS BLN4,"
                sSQL += "CASE WHEN MONTH(T2.TGL)=5 AND YEAR(T2.TGL)=" & CInt(cboTahun.Text) & " THEN T2.DEBET-T2.KREDIT ELSE 0 END AS BLN5,"
                sSQL += "CASE WHEN MONTH(T2.TGL)=6 AND YEAR(T2.TGL)=" & CInt(cboTahun.Text) & " THEN T2.DEBET-T2.KREDIT ELSE 0 END AS BLN6,"
                sSQL += "CASE WHEN MONTH(T2.TGL)=7 AND YEAR(T2.TGL)=" & CInt(cboTahun.Text) & " THEN T2.DEBET-T2.KREDIT ELSE 0 END AS BLN7,"
                sSQL += "CASE WHEN MONTH(T2.TGL)=8 AND YEAR(T2.TGL)=" & CInt(cboTahun.Text) & " THEN T2.DEBET-T2.KREDIT ELSE 0 END AS BLN8,"
                sSQL += "CASE WHEN MONTH(T2.TGL)=9 AND YEAR(T2.TGL)=" & CInt(cboTahun.Text) & " THEN T2.DEBET-T2.KREDIT ELSE 0 END AS BLN9,"
                sSQL += "CASE WHEN MONTH(T2.TGL)=10 AND YEAR(T2.TGL)=" & CInt(cboTahun.Text) & " THEN T2.DEBET-T2.KREDIT ELSE 0 END AS BLN10,"
                sSQL += "CASE WHEN MONTH(T2.TGL)=11 AND YEAR(T2.TGL)=" & CInt(cboTahun.Text) & " THEN T2.DEBET-T2.KREDIT ELSE 0 END AS BLN11,"
                sSQL += "CASE WHEN MONTH(T2.TGL)=12 AND YEAR(T2.TGL)=" & CInt(cboTahun.Text) & " THEN T2.DEBET-T2.KREDIT ELSE 0 END AS BLN12 "
                sSQL += "FROM(" & vbCrLf
                ' Opening-balance entries. All parts of the UNION ALL must return the same ten
                ' columns in this order (KET_BB, TGL, NO_FAKTUR, REF, DC, DEBET, KREDIT,
                ' PERKIRAAN, SUB_PERKIRAAN, KET2).
                sSQL += "SELECT 'NERACA SALDO' AS KET_BB,TGL,'' AS NO_FAKTUR,'' AS REF,DC,DEBET,KREDIT,PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TNERACASALDO WHERE YEAR(TGL)<='" & CInt(cboTahun.Text) & "' AND PERKIRAAN='" & sKode & "'" & vbCrLf
                sSQL += "UNION ALL" & vbCrLf
                ' StringNeracaTrading receives the year condition written against alias A and the
                ' account code. The SQL it returns is spliced in as one more UNION ALL part, so it
                ' must keep the same column list.
                sSQL += StringNeracaTrading("YEAR(A.TGL)<='" & CInt(cboTahun.Text) & "' ", sKode)
                sSQL += "UNION ALL" & vbCrLf
                ' Cash vouchers as seen by the header account: the detail amounts are summed per
                ' NO_FAKTUR. If JKAS is 'M' the sum is debit, otherwise it is credit.
                sSQL += "SELECT 'KAS MASUK GL' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC," &
                    "CASE WHEN A.JKAS='M' THEN SUM(B.JUMLAH) ELSE 0 END AS DEBET,CASE WHEN A.JKAS='M' THEN 0 ELSE SUM(B.JUMLAH) END AS KREDIT," &
                    "A.PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TKASA A " &
                    "INNER JOIN TKASB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPERKIRAAN ON A.PERKIRAAN=MPERKIRAAN.KODE " &
                    "WHERE YEAR(A.TGL)<='" & CInt(cboTahun.Text) & "' AND A.PERKIRAAN='" & sKode & "' GROUP BY A.NO_FAKTUR,A.PERKIRAAN,MPERKIRAAN.KET,A.REF,A.TGL,MPERKIRAAN.SALDO_NORMAL" & vbCrLf
                sSQL += "UNION ALL" & vbCrLf
                ' The same vouchers as seen by each detail account, with the sides reversed: JKAS
                ' 'K' gives debit, anything else gives credit. A voucher with JKAS 'M' therefore
                ' debits its header account and credits its detail accounts.
                sSQL += "SELECT 'KAS KELUAR GL' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC," &
                    "CASE WHEN A.JKAS='K' THEN SUM(B.JUMLAH) ELSE 0 END AS DEBET,CASE WHEN A.JKAS='K' THEN 0 ELSE SUM(B.JUMLAH) END AS KREDIT," &
                    "B.PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TKASA A " &
                    "INNER JOIN TKASB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPERKIRAAN ON B.PERKIRAAN=MPERKIRAAN.KODE " &
                    "WHERE YEAR(A.TGL)<='" & CInt(cboTahun.Text) & "' AND B.PERKIRAAN='" & sKode & "' GROUP BY A.NO_FAKTUR,A.PERKIRAAN,MPERKIRAAN.KET,A.REF,A.TGL,MPERKIRAAN.SALDO_NORMAL" & vbCrLf
                sSQL += "UNION ALL" & vbCrLf
                ' General journal lines keep their own DEBET and KREDIT columns.
                sSQL += "SELECT 'JURNAL UMUM' AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,B.DC,B.DEBET,B.KREDIT,B.PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TJURNALUMUMA A " &
                    "INNER JOIN TJURNALUMUMB B ON A.VOUCHER=B.VOUCHER INNER JOIN MPERKIRAAN ON B.PERKIRAAN=MPERKIRAAN.KODE " &
                    "WHERE YEAR(A.TGL)<='" & CInt(cboTahun.Text) & "' AND B.PERKIRAAN='" & sKode & "'" & vbCrLf
                sSQL += "UNION ALL" & vbCrLf
                ' Recurring entries for the debit account ACC_DB put BIAYA on the debit side when
                ' that account's SALDO_NORMAL is 0 and on the credit side when it is 1. Rows are
                ' filtered by B.PERIOD, but the month columns above bucket them by A.TGL.
                sSQL += "SELECT 'JURNAL BERULANG' AS KET_BB,A.TGL,A.KODE AS NO_FAKTUR,'' AS REF,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC," &
                    "CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN B.BIAYA ELSE 0 END AS DEBET," &
                    "CASE WHEN MPERKIRAAN.SALDO_NORMAL=1 THEN B.BIAYA ELSE 0 END AS KREDIT" &
                    ",A.ACC_DB AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TFIXEDULANGA A " &
                    "INNER JOIN TFIXEDULANGB B ON A.KODE=B.KODE INNER JOIN MPERKIRAAN ON A.ACC_DB=MPERKIRAAN.KODE " &
                    "WHERE YEAR(B.PERIOD)<='" & CInt(cboTahun.Text) & "' AND A.ACC_DB='" & sKode & "'" & vbCrLf
                sSQL += "UNION ALL" & vbCrLf
                ' Recurring entries for the credit account ACC_CR use NILAI_BUKU and choose the
                ' side by that account's own SALDO_NORMAL in the same way. Any other SALDO_NORMAL
                ' value gives zero on both sides.
                sSQL += "SELECT 'JURNAL BERULANG' AS KET_BB,A.TGL,A.KODE AS NO_FAKTUR,'' AS REF,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC," &
                    "CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN B.NILAI_BUKU ELSE 0 END AS DEBET," &
                    "CASE WHEN MPERKIRAAN.SALDO_NORMAL=1 THEN B.NILAI_BUKU ELSE 0 END AS KREDIT" &
                    ",A.ACC_CR AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TFIXEDULANGA A " &
                    "INNER JOIN TFIXEDULANGB B ON A.KODE=B.KODE INNER JOIN MPERKIRAAN ON A.ACC_CR=MPERKIRAAN.KODE " &
                    "WHERE YEAR(B.PERIOD)<='" & CInt(cboTahun.Text) & "' AND A.ACC_CR='" & sKode & "'" & vbCrLf
                sSQL += ") T2 " & vbCrLf
                sSQL += ") TA " & vbCrLf
                sSQL += "GROUP BY TA.PERKIRAAN" & vbCrLf
                Dim DSX As New DataSet
                DSX = GetDataSet("LR", sSQL)
                ' Values are divided by 1000 before they are stored. For example, a BLN1 sum of
                ' 1250000 is written as 1250.
                If DSX.Tables("LR").Rows.Count > 0 Then
                    BLN0 = CDbl(DSX.Tables("LR").Rows(0).Item("BLN0")) / 1000
                    BLN1 = CDbl(DSX.Tables("LR").Rows(0).Item("BLN1")) / 1000
                    BLN2 = CDbl(DSX.Tables("LR").Rows(0).Item("BLN2")) / 1000
                    BLN3 = CDbl(DSX.Tables("LR").Rows(0).Item("BLN3")) / 1000
                    BLN4 = CDbl(DSX.Tables("LR").Rows(0).Item("BLN4")) / 1000
                    BLN5 = CDbl(DSX.Tables("LR").Rows(0).Item("BLN5")) / 1000
                    BLN6 = CDbl(DSX.Tables("LR").Rows(0).Item("BLN6")) / 1000
                    BLN7 = CDbl(DSX.Tables("LR").Rows(0).Item("BLN7")) / 1000
                    BLN8 = CDbl(DSX.Tables("LR").Rows(0).Item("BLN8")) / 1000
                    BLN9 = CDbl(DSX.Tables("LR").Rows(0).Item("BLN9")) / 1000
                    BLN10 = CDbl(DSX.Tables("LR").Rows(0).Item("BLN10")) / 1000
                    BLN11 = CDbl(DSX.Tables("LR").Rows(0).Item("BLN11")) / 1000
                    BLN12 = CDbl(DSX.Tables("LR").Rows(0).Item("BLN12")) / 1000
                Else
                    ' These variables live outside the loop, so the reset is needed. Without it,
                    ' an account with no entries would inherit the previous account's figures.
                    BLN0 = 0
                    BLN1 = 0
                    BLN2 = 0
                    BLN3 = 0
                    BLN4 = 0
                    BLN5 = 0
                    BLN6 = 0
                    BLN7 = 0
                    BLN8 = 0
                    BLN9 = 0
                    BLN10 = 0
                    BLN11 = 0
                    BLN12 = 0
                End If

                ' sLevel holds the TIPE text, so only detail rows of type 1 receive values. Only
                ' these rows feed the total pass.
                If sLevel = "1" Then
                    ' NILAI1 receives the opening balance (BLN0). Values are formatted with
                    ' InvariantCulture so the decimal separator is always '.', even under a
                    ' culture that uses ','.
                    sSQL = "UPDATE LNERACASALDO_GL SET NPERKIRAAN='" & sNKode & "',NILAI1='" & BLN0.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',BLN1='" & BLN1.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',BLN2='" & BLN2.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',BLN3='" & BLN3.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',BLN4='" & BLN4.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',BLN5='" & BLN5.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',BLN6='" & BLN6.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',BLN7='" & BLN7.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',BLN8='" & BLN8.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',BLN9='" & BLN9.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',BLN10='" & BLN10.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',BLN11='" & BLN11.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',BLN12='" & BLN12.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',"
                    ' MySQL applies single-table UPDATE assignments left to right, so THN adds up
                    ' the values just set. For example, NILAI1 100, BLN1 20, BLN3 -5 and all other
                    ' months 0 give a THN of 115. Every row of this user with this PERKIRAAN is
                    ' updated.
                    sSQL += "THN=NILAI1+BLN1+BLN2+BLN3+BLN4+BLN5+BLN6+BLN7+BLN8+BLN9+BLN10+BLN11+BLN12 WHERE UID='" & sUid & "' AND PERKIRAAN='" & sKode & "' "
                    ExecuteSQL(sSQL)
                End If

                ' Advances the bar and repaints the bar and label right away, because the loop
                ' runs on the UI thread without yielding.
                frmProgress.PB.PerformStep()
                frmProgress.PB.Update()
                frmProgress.lblInfo.Text = "[" & DS.Tables("LR").Rows(i).Item("KODE").ToString & "] - " & DS.Tables("LR").Rows(i).Item("KET").ToString
                frmProgress.lblInfo.Update()
            Next

            'HITUNG TOTAL
            sSQL = "SELECT NPERKIRAAN,I_LEVEL,DARI,SAMPAI,URUT1,URUT2 FROM LNERACASALDO_GL WHERE UID='" & sUid & "' AND PERKIRAAN='TOTAL' ORDER BY URUT1,URUT2"
            Dim DSG As New DataSet
            DSG = GetDataSet("TOTAL", sSQL)
            If DSG.Tables("TOTAL").Rows.Count > 0 Then
                frmProgress.Text = "[2 of 2] Hitung Total :"
                frmProgress.PB.EditValue = 0
                frmProgress.PB.Properties.Maximum = DSG.Tables("TOTAL").Rows.Count - 1
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Step = 1
                For i As Integer = 0 To DSG.Tables("TOTAL").Rows.Count - 1
                    Dim sNPerkiraan As String = DSG.Tables("TOTAL").Rows(i).Item("NPERKIRAAN").ToString
                    ' I_LEVEL chooses which LEVELn column is matched against the DARI..SAMPAI
                    ' range. For example, I_LEVEL 2 with DARI '1' and SAMPAI '3' sums the type-1
                    ' rows whose LEVEL2 lies between '1' and '3'.
                    Dim iILevel As Integer = DSG.Tables("TOTAL").Rows(i).Item("I_LEVEL")
                    Dim DDari As String = MySqlHelper.EscapeString(DSG.Tables("TOTAL").Rows(i).Item("DARI").ToString)
                    Dim DSampai As String = MySqlHelper.EscapeString(DSG.Tables("TOTAL").Rows(i).Item("SAMPAI").ToString)
                    Dim Ur As Integer = DSG.Tables("TOTAL").Rows(i).Item("URUT1")
                    Dim Ur2 As Integer = DSG.Tables("TOTAL").Rows(i).Item("URUT2")

                    ' Each column total is a separate query over this user's type-1 rows. IFNULL
                    ' keeps a null value in one row from being skipped silently. Because TOTAL
                    ' rows are not type 1, one total never includes another.
                    Dim NILAI1 As Double = CDbl(GetFieldValue("LNERACASALDO_GL", "UID='" & sUid & "' AND TIPE=1 AND LEVEL" & iILevel & " BETWEEN '" & DDari & "' AND '" & DSampai & "'", "SUM(IFNULL(NILAI1,0))", ""))
                    Dim TBLN1 As Double = CDbl(GetFieldValue("LNERACASALDO_GL", "UID='" & sUid & "' AND TIPE=1 AND LEVEL" & iILevel & " BETWEEN '" & DDari & "' AND '" & DSampai & "'", "SUM(IFNULL(BLN1,0))", ""))
                    Dim TBLN2 As Double = CDbl(GetFieldValue("LNERACASALDO_GL", "UID='" & sUid & "' AND TIPE=1 AND LEVEL" & iILevel & " BETWEEN '" & DDari & "' AND '" & DSampai & "'", "SUM(IFNULL(BLN2,0))", ""))
                    Dim TBLN3 As Double = CDbl(GetFieldValue("LNERACASALDO_GL", "UID='" & sUid & "' AND TIPE=1 AND LEVEL" & iILevel & " BETWEEN '" & DDari & "' AND '" & DSampai & "'", "SUM(IFNULL(BLN3,0))", ""))
                    Dim TBLN4 As Double = CDbl(GetFieldValue("LNERACASALDO_GL", "UID='" & sUid & "' AND TIPE=1 AND LEVEL" & iILevel & " BETWEEN '" & DDari & "' AND '" & DSampai & "'", "SUM(IFNULL(BLN4,0))", ""))
                    Dim TBLN5 As Double = CDbl(GetFieldValue("LNERACASALDO_GL", "UID='" & sUid & "' AND TIPE=1 AND LEVEL" & iILevel & " BETWEEN '" & DDari & "' AND '" & DSampai & "'", "SUM(IFNULL(BLN5,0))", ""))
                    Dim TBLN6 As Double = CDbl(GetFieldValue("LNERACASALDO_GL", "UID='" & sUid & "' AND TIPE=1 AND LEVEL" & iILevel & " BETWEEN '" & DDari & "' AND '" & DSampai & "'", "SUM(IFNULL(BLN6,0))", ""))
                    Dim TBLN7 As Double = CDbl(GetFieldValue("LNERACASALDO_GL", "UID='" & sUid & "' AND TIPE=1 AND LEVEL" & iILevel & " BETWEEN '" & DDari & "' AND '" & DSampai & "'", "SUM(IFNULL(BLN7,0))", ""))
                    Dim TBLN8 As Double = CDbl(GetFieldValue("LNERACASALDO_GL", "UID='" & sUid & "' AND TIPE=1 AND LEVEL" & iILevel & " BETWEEN '" & DDari & "' AND '" & DSampai & "'", "SUM(IFNULL(BLN8,0))", ""))
                    Dim TBLN9 As Double = CDbl(GetFieldValue("LNERACASALDO_GL", "UID='" & sUid & "' AND TIPE=1 AND LEVEL" & iILevel & " BETWEEN '" & DDari & "' AND '" & DSampai & "'", "SUM(IFNULL(BLN9,0))", ""))
                    Dim TBLN10 As Double = CDbl(GetFieldValue("LNERACASALDO_GL", "UID='" & sUid & "' AND TIPE=1 AND LEVEL" & iILevel & " BETWEEN '" & DDari & "' AND '" & DSampai & "'", "SUM(IFNULL(BLN10,0))", ""))
                    Dim TBLN11 As Double = CDbl(GetFieldValue("LNERACASALDO_GL", "UID='" & sUid & "' AND TIPE=1 AND LEVEL" & iILevel & " BETWEEN '" & DDari & "' AND '" & DSampai & "'", "SUM(IFNULL(BLN11,0))", ""))
                    Dim TBLN12 As Double = CDbl(GetFieldValue("LNERACASALDO_GL", "UID='" & sUid & "' AND TIPE=1 AND LEVEL" & iILevel & " BETWEEN '" & DDari & "' AND '" & DSampai & "'", "SUM(IFNULL(BLN12,0))", ""))
                    ' THN is computed here in code, as the opening value plus the twelve month
                    ' totals, instead of in SQL as in the detail pass.
                    Dim THN As Double = NILAI1 + TBLN1 + TBLN2 + TBLN3 + TBLN4 + TBLN5 + TBLN6 + TBLN7 + TBLN8 + TBLN9 + TBLN10 + TBLN11 + TBLN12

                    ' All total rows share PERKIRAAN 'TOTAL', so the row is identified by its
                    ' URUT1/URUT2 pair. If two form rows share that pair, both receive the same
                    ' values.
                    ExecuteSQL("UPDATE LNERACASALDO_GL SET NILAI1='" & NILAI1.ToString(System.Globalization.CultureInfo.InvariantCulture) & _
                    "',BLN1='" & TBLN1.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',BLN2='" & TBLN2.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',BLN3='" & TBLN3.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',BLN4='" & TBLN4.ToString(System.Globalization.CultureInfo.InvariantCulture) & _
                    "',BLN5='" & TBLN5.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',BLN6='" & TBLN6.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',BLN7='" & TBLN7.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',BLN8='" & TBLN8.ToString(System.Globalization.CultureInfo.InvariantCulture) & _
                    "',BLN9='" & TBLN9.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',BLN10='" & TBLN10.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',BLN11='" & TBLN11.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',BLN12='" & TBLN12.ToString(System.Globalization.CultureInfo.InvariantCulture) & _
                    "',THN='" & THN.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE UID='" & sUid & "' AND URUT1='" & CStr(Ur) & "' AND URUT2='" & CStr(Ur2) & "'")

                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    frmProgress.lblInfo.Text = sNPerkiraan
                    frmProgress.lblInfo.Update()
                Next
            End If
            ' The progress form is closed only on this path, which is the only path that showed
            ' it.
            frmProgress.Close()
        End If
    End Sub

End Class
