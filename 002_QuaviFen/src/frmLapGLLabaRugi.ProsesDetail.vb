' Rebuilds the current user's rows in LLABARUGI_GL from the MFORMLABARUGI template, then fills
' their amounts in two passes. ProsesDetail first deletes and re-inserts the user's rows with zero
' values. For each TIPE 1 template line it then sums debit minus credit from several journal
' sources into an opening column and twelve monthly columns for the year in cboTahun, each divided
' by 1000. A second pass fills every row whose PERKIRAAN is 'TOTAL' by summing TIPE 1 rows whose
' level column falls in that row's DARI–SAMPAI range. The second pass reads what the first wrote,
' so the order matters.
Imports BELREVEX.CELLULAR

Partial Public Class frmLapGLLabaRugi
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub ProsesDetail()
        ' The escaped user name scopes every delete, insert, select and update below, so each
        ' user's working rows stay apart from other users' rows in the same table.
        Dim sUid As String = MySql.Data.MySqlClient.MySqlHelper.EscapeString(sUserName)
        ' Clearing first lets the report be rerun without duplicating rows: the insert that
        ' follows copies the whole template again.
        ExecuteSQL("DELETE FROM LLABARUGI_GL WHERE UID='" & sUid & "'")

        ' Every template row is copied, including rows the later passes never touch. DC is 'D'
        ' when SALDO_NORMAL is 0 and 'C' for any other value. NILAI1–NILAI3 start at 0, and TAMPIL
        ' is 'N'. BLN1–BLN12 and THN are not set here; only the updates below write them.
        sSQL = "INSERT INTO LLABARUGI_GL(UID,PERKIRAAN,NPERKIRAAN,TIPE,TOTAL_GROUP,DC,I_LEVEL,LEVEL1,LEVEL2,LEVEL3,LEVEL4,LEVEL5,LEVEL6,DARI,SAMPAI,NILAI1,NILAI2,NILAI3,URUT1,URUT2,TAMPIL) " & vbCrLf
        sSQL = sSQL & "SELECT '" & sUid & "',KODE,KET,TIPE,TOTAL_GROUP,CASE WHEN SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,I_LEVEL,LEVEL1,LEVEL2,LEVEL3,LEVEL4,LEVEL5,LEVEL6,DARI,SAMPAI,0 AS NILAI1,0 AS NILAI2,0 AS NILAI3,URUT1,URUT2,'N' FROM MFORMLABARUGI"
        ExecuteSQL(sSQL)

        ' Only TIPE 1 and TOTAL rows drive the first loop, in URUT1, URUT2 order. The loop
        ' recomputes DC, and TOTAL rows only advance the progress bar unless they are also TIPE 1.
        sSQL = "SELECT *,CASE WHEN SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC FROM MFORMLABARUGI WHERE TIPE=1 OR KODE='TOTAL' ORDER BY URUT1,URUT2"
        Dim DS As New DataSet
        DS = GetDataSet("LR", sSQL)
        If DS.Tables("LR").Rows.Count > 0 Then
            ' With no matching template rows, the progress form is never shown and nothing beyond
            ' the zeroed copy is written.
            frmProgress.Show()
            frmProgress.Text = "[1 of 2] Akun Perkiraan :"
            frmProgress.PB.EditValue = 0
            ' Starting at 0 with step 1 and maximum count−1, one PerformStep per row moves the bar
            ' from start to end.
            frmProgress.PB.Properties.Maximum = DS.Tables("LR").Rows.Count - 1
            frmProgress.PB.Properties.Minimum = 0
            frmProgress.PB.Properties.Step = 1

            Dim FTYPE As String = ""
            Dim FKODE As String = ""
            Dim FKET As String = ""
            Dim FTIPE As String = ""
            Dim FDC As String = ""
            Dim FLEVEL As String = ""
            Dim FNILAI1 As Double = 0
            Dim FNILAI2 As Double = 0
            Dim FNILAI3 As Double = 0
            Dim FBLN1 As Double = 0
            Dim FBLN2 As Double = 0
            Dim FBLN3 As Double = 0
            Dim FBLN4 As Double = 0
            Dim FBLN5 As Double = 0
            Dim FBLN6 As Double = 0
            Dim FBLN7 As Double = 0
            Dim FBLN8 As Double = 0
            Dim FBLN9 As Double = 0
            Dim FBLN10 As Double = 0
            Dim FBLN11 As Double = 0
            Dim FBLN12 As Double = 0
            Dim FURUT1 As Double = 0
            Dim FURUT2 As Double = 0

            Dim I As Integer
            Dim DS2 As DataSet
            For I = 0 To DS.Tables("LR").Rows.Count - 1
                ' KODE is escaped because it is placed inside quoted literals in every branch of
                ' the query and in the update's WHERE clause.
                FKODE = MySql.Data.MySqlClient.MySqlHelper.EscapeString(DS.Tables("LR").Rows(I).Item("KODE").ToString)
                FKET = DS.Tables("LR").Rows(I).Item("KET").ToString
                FTIPE = DS.Tables("LR").Rows(I).Item("TIPE").ToString
                FDC = DS.Tables("LR").Rows(I).Item("DC").ToString
                FLEVEL = DS.Tables("LR").Rows(I).Item("I_LEVEL").ToString
                FURUT1 = DS.Tables("LR").Rows(I).Item("URUT1")
                FURUT2 = DS.Tables("LR").Rows(I).Item("URUT2")

                ' The outer query groups by PERKIRAAN. Every branch shown here filters on FKODE,
                ' which is why only Rows(0) of the result is read below.
                sSQL = "SELECT TA.PERKIRAAN,SUM(TA.BLN0) AS BLN0,SUM(TA.BLN1) AS BLN1,SUM(TA.BLN2) AS BLN2,SUM(TA.BLN3) AS BLN3,SUM(TA.BLN4) AS BLN4,SUM(TA.BLN5) AS BLN5,SUM(TA.BLN6) AS BLN6,SUM(TA.BLN7) AS BLN7,SUM(TA.BLN8) AS BLN8,SUM(TA.BLN9) AS BLN9,SUM(TA.BLN10) AS BLN10,SUM(TA.BLN11) AS BLN11,SUM(TA.BLN12) AS BLN12 FROM(" & vbCrLf
                sSQL = sSQL & "SELECT T2.PERKIRAAN,"
                ' BLN0 collects every movement dated before the chosen year, giving an opening
                ' balance. BLN1–BLN12 take movements of that year by month. For example, a line in
                ' month 3 of the chosen year with debit 5,000,000 and credit 0 adds 5,000,000 to
                ' BLN3 and nothing to the others. A non-numeric year text makes CInt throw here,
                ' after the delete and insert have already run.
                sSQL = sSQL & "CASE WHEN YEAR(T2.TGL)<" & CInt(cboTahun.Text) & " THEN T2.DEBET-T2.KREDIT ELSE 0 END AS BLN0,"
                sSQL = sSQL & "CASE WHEN MONTH(T2.TGL)=1 AND YEAR(T2.TGL)=" & CInt(cboTahun.Text) & " THEN T2.DEBET-T2.KREDIT ELSE 0 END AS BLN1,"
                sSQL = sSQL & "CASE WHEN MONTH(T2.TGL)=2 AND YEAR(T2.TGL)=" & CInt(cboTahun.Text) & " THEN T2.DEBET-T2.KREDIT ELSE 0 END AS BLN2,"
                sSQL = sSQL & "CASE WHEN MONTH(T2.TGL)=3 AND YEAR(T2.TGL)=" & CInt(cboTahun.Text) & " THEN T2.DEBET-T2.KREDIT ELSE 0 END AS BLN3,"
                sSQL = sSQL & "CASE WHEN MONTH(T2.TGL)=4 AND YEAR(T2.TGL)=" & CInt(cboTahun.Text) & " THEN T2.DEBET-T2.KREDIT ELSE 0 END AS BLN4,"
                sSQL = sSQL & "CASE WHEN MONTH(T2.TGL)=5 AND YEAR(T2.TGL)=" & CInt(cboTahun.Text) & " THEN T2.DEBET-T2.KREDIT ELSE 0 END AS BLN5,"
                sSQL = sSQL & "CASE WHEN MONTH(T2.TGL)=6 AND YEAR(T2.TGL)=" & CInt(cboTahun.Text) & " THEN T2.DEBET-T2.KREDIT ELSE 0 END AS BLN6,"
                sSQL = sSQL & "CASE WHEN MONTH(T2.TGL)=7 AND YEAR(T2.TGL)=" & CInt(cboTahun.Text) & " THEN T2.DEBET-T2.KREDIT ELSE 0 END AS BLN7,"
                sSQL = sSQL & "CASE WHEN MONTH(T2.TGL)=8 AND YEAR(T2.TGL)=" & CInt(cboTahun.Text) & " THEN T2.DEBET-T2.KREDIT ELSE 0 END AS BLN8,"
                sSQL = sSQL & "CASE WHEN MONTH(T2.TGL)=9 AND YEAR(T2.TGL)=" & CInt(cboTahun.Text) & " THEN T2.DEBET-T2.KREDIT ELSE 0 END AS BLN9,"
                sSQL = sSQL & "CASE WHEN MONTH(T2.TGL)=10 AND YEAR(T2.TGL)=" & CInt(cboTahun.Text) & " THEN T2.DEBET-T2.KREDIT ELSE 0 END AS BLN10,"
                sSQL = sSQL & "CASE WHEN MONTH(T2.TGL)=11 AND YEAR(T2.TGL)=" & CInt(cboTahun.Text) & " THEN T2.DEBET-T2.KREDIT ELSE 0 END AS BLN11,"
                sSQL = sSQL & "CASE WHEN MONTH(T2.TGL)=12 AND YEAR(T2.TGL)=" & CInt(cboTahun.Text) & " THEN T2.DEBET-T2.KREDIT ELSE 0 END AS BLN12 "
                sSQL = sSQL & "FROM(" & vbCrLf
                ' Opening-balance entries come in with their own debit and credit. Every branch
                ' limits dates to the chosen year or earlier, so later years never enter any
                ' column.
                sSQL = sSQL & "SELECT 'NERACA SALDO' AS KET_BB,TGL,'' AS NO_FAKTUR,'' AS REF,DC,DEBET,KREDIT,PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TNERACASALDO WHERE YEAR(TGL)<='" & CInt(cboTahun.Text) & "' AND PERKIRAAN='" & FKODE & "'" & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                ' The fragment from StringNeracaTrading is joined by UNION ALL, so it must return
                ' the same ten columns in the same order as the other branches.
                sSQL = sSQL & StringNeracaTrading("YEAR(A.TGL)<='" & CInt(cboTahun.Text) & "' ", FKODE)
                sSQL = sSQL & "UNION ALL" & vbCrLf
                ' For cash transactions the header account takes the summed detail amounts, one
                ' row per NO_FAKTUR. It gets them as debit when JKAS is 'M' and as credit for any
                ' other JKAS.
                sSQL = sSQL & "SELECT 'KAS MASUK GL' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,CASE WHEN A.JKAS='M' THEN SUM(B.JUMLAH) ELSE 0 END AS DEBET,CASE WHEN A.JKAS='M' THEN 0 ELSE SUM(B.JUMLAH) END AS KREDIT,A.PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TKASA A INNER JOIN TKASB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPERKIRAAN ON A.PERKIRAAN=MPERKIRAAN.KODE WHERE YEAR(A.TGL)<='" & CInt(cboTahun.Text) & "' AND A.PERKIRAAN='" & FKODE & "' GROUP BY A.NO_FAKTUR,A.PERKIRAAN,MPERKIRAAN.KET,A.REF,A.TGL,MPERKIRAAN.SALDO_NORMAL" & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                ' The detail account of the same cash transactions gets the summed amounts as
                ' debit when JKAS is 'K' and as credit otherwise.
                sSQL = sSQL & "SELECT 'KAS KELUAR GL' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,CASE WHEN A.JKAS='K' THEN SUM(B.JUMLAH) ELSE 0 END AS DEBET,CASE WHEN A.JKAS='K' THEN 0 ELSE SUM(B.JUMLAH) END AS KREDIT,B.PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TKASA A INNER JOIN TKASB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPERKIRAAN ON B.PERKIRAAN=MPERKIRAAN.KODE WHERE YEAR(A.TGL)<='" & CInt(cboTahun.Text) & "' AND B.PERKIRAAN='" & FKODE & "' GROUP BY A.NO_FAKTUR,B.PERKIRAAN,MPERKIRAAN.KET,A.REF,A.TGL,MPERKIRAAN.SALDO_NORMAL" & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                ' General journal lines enter with their own DC, DEBET and KREDIT, dated by the
                ' header TGL.
                sSQL = sSQL & "SELECT 'JURNAL UMUM' AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,B.DC,B.DEBET,B.KREDIT,B.PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TJURNALUMUMA A INNER JOIN TJURNALUMUMB B ON A.VOUCHER=B.VOUCHER INNER JOIN MPERKIRAAN ON B.PERKIRAAN=MPERKIRAAN.KODE WHERE YEAR(A.TGL)<='" & CInt(cboTahun.Text) & "' AND B.PERKIRAAN='" & FKODE & "'" & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                ' The ACC_DB account takes BIAYA as debit when its SALDO_NORMAL is 0 and as credit
                ' when it is 1; any other value yields zero on both sides. The year filter uses
                ' B.PERIOD, while the month column is decided by A.TGL.
                sSQL = sSQL & "SELECT 'JURNAL BERULANG' AS KET_BB,A.TGL,A.KODE AS NO_FAKTUR,'' AS REF,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN B.BIAYA ELSE 0 END AS DEBET,CASE WHEN MPERKIRAAN.SALDO_NORMAL=1 THEN B.BIAYA ELSE 0 END AS KREDIT,A.ACC_DB AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TFIXEDULANGA A INNER JOIN TFIXEDULANGB B ON A.KODE=B.KODE INNER JOIN MPERKIRAAN ON A.ACC_DB=MPERKIRAAN.KODE WHERE YEAR(B.PERIOD)<='" & CInt(cboTahun.Text) & "' AND A.ACC_DB='" & FKODE & "'" & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                ' Mirror of the branch above for ACC_CR, using NILAI_BUKU instead of BIAYA.
                sSQL = sSQL & "SELECT 'JURNAL BERULANG' AS KET_BB,A.TGL,A.KODE AS NO_FAKTUR,'' AS REF,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN B.NILAI_BUKU ELSE 0 END AS DEBET,CASE WHEN MPERKIRAAN.SALDO_NORMAL=1 THEN B.NILAI_BUKU ELSE 0 END AS KREDIT,A.ACC_CR AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TFIXEDULANGA A INNER JOIN TFIXEDULANGB B ON A.KODE=B.KODE INNER JOIN MPERKIRAAN ON A.ACC_CR=MPERKIRAAN.KODE WHERE YEAR(B.PERIOD)<='" & CInt(cboTahun.Text) & "' AND A.ACC_CR='" & FKODE & "'" & vbCrLf
                sSQL = sSQL & ") T2 " & vbCrLf
                sSQL = sSQL & ") TA " & vbCrLf
                sSQL = sSQL & "GROUP BY TA.PERKIRAAN" & vbCrLf
                DS2 = New DataSet
                DS2 = GetDataSet("LR", sSQL)
                ' An account with no movements returns no row, so the else branch zeroes the
                ' values.
                If DS2.Tables("LR").Rows.Count > 0 Then
                    FNILAI1 = CDbl(DS2.Tables("LR").Rows(0).Item("BLN0")) / 1000
                    FBLN1 = CDbl(DS2.Tables("LR").Rows(0).Item("BLN1")) / 1000
                    FBLN2 = CDbl(DS2.Tables("LR").Rows(0).Item("BLN2")) / 1000
                    FBLN3 = CDbl(DS2.Tables("LR").Rows(0).Item("BLN3")) / 1000
                    FBLN4 = CDbl(DS2.Tables("LR").Rows(0).Item("BLN4")) / 1000
                    FBLN5 = CDbl(DS2.Tables("LR").Rows(0).Item("BLN5")) / 1000
                    FBLN6 = CDbl(DS2.Tables("LR").Rows(0).Item("BLN6")) / 1000
                    FBLN7 = CDbl(DS2.Tables("LR").Rows(0).Item("BLN7")) / 1000
                    FBLN8 = CDbl(DS2.Tables("LR").Rows(0).Item("BLN8")) / 1000
                    FBLN9 = CDbl(DS2.Tables("LR").Rows(0).Item("BLN9")) / 1000
                    FBLN10 = CDbl(DS2.Tables("LR").Rows(0).Item("BLN10")) / 1000
                    FBLN11 = CDbl(DS2.Tables("LR").Rows(0).Item("BLN11")) / 1000
                    FBLN12 = CDbl(DS2.Tables("LR").Rows(0).Item("BLN12")) / 1000
                Else
                    ' These variables live outside the loop, so resetting them stops the previous
                    ' account's amounts from being written to this one.
                    FNILAI1 = 0
                    FBLN1 = 0
                    FBLN2 = 0
                    FBLN3 = 0
                    FBLN4 = 0
                    FBLN5 = 0
                    FBLN6 = 0
                    FBLN7 = 0
                    FBLN8 = 0
                    FBLN9 = 0
                    FBLN10 = 0
                    FBLN11 = 0
                    FBLN12 = 0
                End If

                ' MySQL evaluates single-table UPDATE assignments left to right, so THN adds up
                ' the NILAI1 and BLN values just set in this same statement. Every template row
                ' sharing this KODE for the user is updated.
                If FTIPE = "1" Then
                    sSQL = "UPDATE LLABARUGI_GL SET NPERKIRAAN='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(FKET) & "',NILAI1='" & SqlNum(FNILAI1) & "',BLN1='" & SqlNum(FBLN1) & "',BLN2='" & SqlNum(FBLN2) & "',BLN3='" & SqlNum(FBLN3) & "',BLN4='" & SqlNum(FBLN4) & "',BLN5='" & SqlNum(FBLN5) & "',BLN6='" & SqlNum(FBLN6) & "',BLN7='" & SqlNum(FBLN7) & "',BLN8='" & SqlNum(FBLN8) & "',BLN9='" & SqlNum(FBLN9) & "',BLN10='" & SqlNum(FBLN10) & "',BLN11='" & SqlNum(FBLN11) & "',BLN12='" & SqlNum(FBLN12) & "',THN=NILAI1+BLN1+BLN2+BLN3+BLN4+BLN5+BLN6+BLN7+BLN8+BLN9+BLN10+BLN11+BLN12 WHERE UID='" & sUid & "' AND PERKIRAAN='" & FKODE & "' "
                    ExecuteSQL(sSQL)
                End If
                ' The bar steps for every row of the first query, including TOTAL rows that were
                ' not updated.
                frmProgress.PB.PerformStep()
                frmProgress.PB.Update()
                ' The label shows the unescaped KODE because it is only displayed, never sent to
                ' the database.
                frmProgress.lblInfo.Text = "[" & DS.Tables("LR").Rows(I).Item("KODE").ToString & "] - " & DS.Tables("LR").Rows(I).Item("KET").ToString
                frmProgress.lblInfo.Update()
            Next

            ' TOTAL rows are found through PERKIRAAN, which the insert copied from KODE. They are
            ' read back from the working table rather than the template because the updates below
            ' target working rows.
            sSQL = "SELECT NPERKIRAAN,I_LEVEL,DARI,SAMPAI,URUT1,URUT2 FROM LLABARUGI_GL WHERE UID='" & sUid & "' AND PERKIRAAN='TOTAL' ORDER BY URUT1,URUT2"
            Dim DS3 As New DataSet
            DS3 = GetDataSet("TOTAL", sSQL)
            If DS3.Tables("TOTAL").Rows.Count > 0 Then
                frmProgress.Text = "[2 of 2] Hitung Total :"
                frmProgress.PB.EditValue = 0
                frmProgress.PB.Properties.Maximum = DS3.Tables("TOTAL").Rows.Count - 1
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Step = 1

                Dim I2 As Integer
                Dim FNPERKIRAAN As String
                Dim FTLEVEL As Integer
                Dim FDARI As String
                Dim FSAMPAI As String
                Dim FURUTAN As Integer
                Dim FURUTAN2 As Integer
                Dim FTNILAI1 As Double = 0
                Dim FTBLN1 As Double = 0
                Dim FTBLN2 As Double = 0
                Dim FTBLN3 As Double = 0
                Dim FTBLN4 As Double = 0
                Dim FTBLN5 As Double = 0
                Dim FTBLN6 As Double = 0
                Dim FTBLN7 As Double = 0
                Dim FTBLN8 As Double = 0
                Dim FTBLN9 As Double = 0
                Dim FTBLN10 As Double = 0
                Dim FTBLN11 As Double = 0
                Dim FTBLN12 As Double = 0
                Dim FTTOT1 As Double = 0

                For I2 = 0 To DS3.Tables("TOTAL").Rows.Count - 1
                    FNPERKIRAAN = DS3.Tables("TOTAL").Rows(I2).Item("NPERKIRAAN").ToString
                    FTLEVEL = CInt(DS3.Tables("TOTAL").Rows(I2).Item("I_LEVEL"))
                    FDARI = MySql.Data.MySqlClient.MySqlHelper.EscapeString(DS3.Tables("TOTAL").Rows(I2).Item("DARI").ToString)
                    FSAMPAI = MySql.Data.MySqlClient.MySqlHelper.EscapeString(DS3.Tables("TOTAL").Rows(I2).Item("SAMPAI").ToString)
                    FURUTAN = CInt(DS3.Tables("TOTAL").Rows(I2).Item("URUT1"))
                    FURUTAN2 = CInt(DS3.Tables("TOTAL").Rows(I2).Item("URUT2"))
                    ' The level column is chosen by the total row's I_LEVEL, and the range is
                    ' compared as strings. For example, I_LEVEL 2 with DARI '4' and SAMPAI '5'
                    ' sums TIPE 1 rows with LEVEL2 from '4' to '5'. Only TIPE 1 rows are summed,
                    ' so one total never includes another total. Each column costs a separate
                    ' query.
                    FTNILAI1 = CDbl(GetFieldValue("LLABARUGI_GL", "UID='" & sUid & "' AND TIPE=1 AND LEVEL" & FTLEVEL & " BETWEEN '" & FDARI & "' AND '" & FSAMPAI & "'", "SUM(IFNULL(NILAI1,0))", ""))
                    FTBLN1 = CDbl(GetFieldValue("LLABARUGI_GL", "UID='" & sUid & "' AND TIPE=1 AND LEVEL" & FTLEVEL & " BETWEEN '" & FDARI & "' AND '" & FSAMPAI & "'", "SUM(IFNULL(BLN1,0))", ""))
                    FTBLN2 = CDbl(GetFieldValue("LLABARUGI_GL", "UID='" & sUid & "' AND TIPE=1 AND LEVEL" & FTLEVEL & " BETWEEN '" & FDARI & "' AND '" & FSAMPAI & "'", "SUM(IFNULL(BLN2,0))", ""))
                    FTBLN3 = CDbl(GetFieldValue("LLABARUGI_GL", "UID='" & sUid & "' AND TIPE=1 AND LEVEL" & FTLEVEL & " BETWEEN '" & FDARI & "' AND '" & FSAMPAI & "'", "SUM(IFNULL(BLN3,0))", ""))
                    FTBLN4 = CDbl(GetFieldValue("LLABARUGI_GL", "UID='" & sUid & "' AND TIPE=1 AND LEVEL" & FTLEVEL & " BETWEEN '" & FDARI & "' AND '" & FSAMPAI & "'", "SUM(IFNULL(BLN4,0))", ""))
                    FTBLN5 = CDbl(GetFieldValue("LLABARUGI_GL", "UID='" & sUid & "' AND TIPE=1 AND LEVEL" & FTLEVEL & " BETWEEN '" & FDARI & "' AND '" & FSAMPAI & "'", "SUM(IFNULL(BLN5,0))", ""))
                    FTBLN6 = CDbl(GetFieldValue("LLABARUGI_GL", "UID='" & sUid & "' AND TIPE=1 AND LEVEL" & FTLEVEL & " BETWEEN '" & FDARI & "' AND '" & FSAMPAI & "'", "SUM(IFNULL(BLN6,0))", ""))
                    FTBLN7 = CDbl(GetFieldValue("LLABARUGI_GL", "UID='" & sUid & "' AND TIPE=1 AND LEVEL" & FTLEVEL & " BETWEEN '" & FDARI & "' AND '" & FSAMPAI & "'", "SUM(IFNULL(BLN7,0))", ""))
                    FTBLN8 = CDbl(GetFieldValue("LLABARUGI_GL", "UID='" & sUid & "' AND TIPE=1 AND LEVEL" & FTLEVEL & " BETWEEN '" & FDARI & "' AND '" & FSAMPAI & "'", "SUM(IFNULL(BLN8,0))", ""))
                    FTBLN9 = CDbl(GetFieldValue("LLABARUGI_GL", "UID='" & sUid & "' AND TIPE=1 AND LEVEL" & FTLEVEL & " BETWEEN '" & FDARI & "' AND '" & FSAMPAI & "'", "SUM(IFNULL(BLN9,0))", ""))
                    FTBLN10 = CDbl(GetFieldValue("LLABARUGI_GL", "UID='" & sUid & "' AND TIPE=1 AND LEVEL" & FTLEVEL & " BETWEEN '" & FDARI & "' AND '" & FSAMPAI & "'", "SUM(IFNULL(BLN10,0))", ""))
                    FTBLN11 = CDbl(GetFieldValue("LLABARUGI_GL", "UID='" & sUid & "' AND TIPE=1 AND LEVEL" & FTLEVEL & " BETWEEN '" & FDARI & "' AND '" & FSAMPAI & "'", "SUM(IFNULL(BLN11,0))", ""))
                    FTBLN12 = CDbl(GetFieldValue("LLABARUGI_GL", "UID='" & sUid & "' AND TIPE=1 AND LEVEL" & FTLEVEL & " BETWEEN '" & FDARI & "' AND '" & FSAMPAI & "'", "SUM(IFNULL(BLN12,0))", ""))
                    ' Unlike the first pass, the yearly total is added up here in code and written
                    ' as a value.
                    FTTOT1 = (FTNILAI1 + FTBLN1 + FTBLN2 + FTBLN3 + FTBLN4 + FTBLN5 + FTBLN6 + FTBLN7 + FTBLN8 + FTBLN9 + FTBLN10 + FTBLN11 + FTBLN12)
                    ' The row is matched by URUT1 and URUT2 because all total rows share PERKIRAAN
                    ' 'TOTAL'. If two template rows shared the same URUT pair, both would receive
                    ' this total.
                    ExecuteSQL("UPDATE LLABARUGI_GL SET NILAI1='" & SqlNum(FTNILAI1) & "',BLN1='" & SqlNum(FTBLN1) & "',BLN2='" & SqlNum(FTBLN2) & "',BLN3='" & SqlNum(FTBLN3) & "',BLN4='" & SqlNum(FTBLN4) & "',BLN5='" & SqlNum(FTBLN5) & "',BLN6='" & SqlNum(FTBLN6) & "',BLN7='" & SqlNum(FTBLN7) & "',BLN8='" & SqlNum(FTBLN8) & "',BLN9='" & SqlNum(FTBLN9) & "',BLN10='" & SqlNum(FTBLN10) & "',BLN11='" & SqlNum(FTBLN11) & "',BLN12='" & SqlNum(FTBLN12) & "',THN='" & SqlNum(FTTOT1) & "' WHERE UID='" & sUid & "' AND URUT1='" & FURUTAN & "' AND URUT2='" & FURUTAN2 & "'")
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    frmProgress.lblInfo.Text = FNPERKIRAAN
                    frmProgress.lblInfo.Update()
                Next
            End If
            ' The form is closed only inside the outer If, matching the only place where it was
            ' shown.
            frmProgress.Close()
        End If
    End Sub

    ''' <summary>
    ''' Formatting with the invariant culture always uses '.' as the decimal separator. For example,
    ''' 1234.5 becomes "1234.5" even on a machine whose culture writes "1234,5", which keeps the
    ''' values readable as numbers in the SQL text.
    ''' </summary>
    Private Function SqlNum(ByVal v As Double) As String
        Return v.ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

End Class
