' Computes a per-user profit-and-loss sheet for the month and year picked in cboBulan and
' cboTahun, then posts its net result to the balance-sheet work table. HitungLR_Berjalan clears
' the user's rows in LLABARUGI_GL and copies the MFORMLABARUGI layout into it with zeroed values.
' It then fills each account line from ledger sources and sums the TOTAL lines over level ranges.
' Next it chains the named profit lines. Last, it updates the LNERACASALDO_GL row for the account
' that MSYSTEM's LR_BERJALAN field names. Progress goes through the shared frmProgress form, and
' SQL text goes through the shared sSQL field.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Data
Imports DevExpress.XtraReports.UI
Imports MySql.Data.MySqlClient
Imports BELREVEX.CELLULAR

Partial Public Class frmLapGLNeracaSaldo
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub HitungLR_Berjalan()
        Try
            ' The account code read here is only used at the end, to choose which LNERACASALDO_GL
            ' row gets the net result and which MPERKIRAAN name it carries.
            Dim sPerkiraanLaba As String = GetFieldValue("MSYSTEM", "", "LR_BERJALAN", "").ToString
            Dim sUID As String = MySqlHelper.EscapeString(sUserName)
            Dim sTahun As String = MySqlHelper.EscapeString(cboTahun.Text)
            ' All later statements filter by UID, so deleting first means a rerun for the same
            ' user starts from a fresh copy instead of adding duplicate rows.
            ExecuteSQL("DELETE FROM LLABARUGI_GL WHERE UID='" & sUID & "'")
            sSQL = "INSERT INTO LLABARUGI_GL(UID,PERKIRAAN,NPERKIRAAN,TIPE,TOTAL_GROUP,DC,I_LEVEL,LEVEL1,LEVEL2,LEVEL3,LEVEL4,LEVEL5,LEVEL6,DARI,SAMPAI,NILAI1,NILAI2,NILAI3,URUT1,URUT2,TAMPIL) " & vbCrLf
            ' Each template row is copied with NILAI1..NILAI3 at 0 and TAMPIL 'N'. SALDO_NORMAL 0
            ' maps to DC 'D' and any other value maps to 'C'. Lines that the loop below never
            ' updates therefore stay at zero.
            sSQL += "SELECT '" & sUID & "',KODE,KET,TIPE,TOTAL_GROUP,CASE WHEN SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,I_LEVEL,LEVEL1,LEVEL2,LEVEL3,LEVEL4,LEVEL5,LEVEL6,DARI,SAMPAI,0 AS NILAI1,0 AS NILAI2,0 AS NILAI3,URUT1,URUT2,'N' FROM MFORMLABARUGI"
            ExecuteSQL(sSQL)
            ' Only rows with TIPE=1 or KODE 'TOTAL' are walked, in URUT1, URUT2 display order. DC
            ' is recomputed the same way as in the insert.
            sSQL = "SELECT *,CASE WHEN SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC FROM MFORMLABARUGI WHERE TIPE=1 OR KODE='TOTAL' ORDER BY URUT1,URUT2"
            Dim dsTemp As New DataSet
            dsTemp = GetDataSet("LR", sSQL)

            If dsTemp.Tables("LR").Rows.Count > 0 Then
                frmProgress.Show()
                frmProgress.Text = "[4 of 6] Proses Hitung L/R Berjalan :"
                frmProgress.PB.EditValue = 0
                ' Maximum is the row count minus one with a step of 1. Each row performs exactly
                ' one step, so the bar reaches its end on the last row.
                frmProgress.PB.Properties.Maximum = dsTemp.Tables("LR").Rows.Count - 1
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Step = 1
                Dim sFilterYear As String = ""
                Dim sKode As String = ""
                Dim sKET As String = ""
                Dim sKodeSql As String = ""
                Dim sKetSql As String = ""
                Dim sTIPE As String = ""
                Dim sDC As String = ""
                Dim sLevel As String = ""
                Dim sLevel1 As String = ""
                Dim dNilaiBerjalan1 As Double = 0
                Dim dNilaiBerjalan2 As Double = 0
                Dim dNilaiBerjalan3 As Double = 0
                Dim dUrut As Double = 0
                Dim dUrut2 As Double = 0
                ' Each row takes exactly one of four branches: three fixed account codes with
                ' their own sources, or the general ledger query. Every branch writes to
                ' LLABARUGI_GL only when TIPE is "1", and every branch advances the progress bar.
                For c = 0 To dsTemp.Tables("LR").Rows.Count - 1
                    sKode = dsTemp.Tables("LR").Rows(c).Item("KODE").ToString
                    sKET = dsTemp.Tables("LR").Rows(c).Item("KET").ToString
                    sTIPE = dsTemp.Tables("LR").Rows(c).Item("TIPE").ToString
                    sDC = dsTemp.Tables("LR").Rows(c).Item("DC").ToString
                    sLevel = dsTemp.Tables("LR").Rows(c).Item("I_LEVEL").ToString
                    sLevel1 = dsTemp.Tables("LR").Rows(c).Item("LEVEL1").ToString
                    dUrut = dsTemp.Tables("LR").Rows(c).Item("URUT1")
                    dUrut2 = dsTemp.Tables("LR").Rows(c).Item("URUT2")
                    sKodeSql = MySqlHelper.EscapeString(sKode)
                    sKetSql = MySqlHelper.EscapeString(sKET)

                    ' For code 60010000, NILAI1 is HitungPersediaanAwal for the day before the 1st
                    ' of the selected month. For example, SelectedIndex 0 gives month 1, and the
                    ' day before is the last day of the previous year.
                    If sKode = "60010000" Then
                        ' The date string is built as year/month/1 and parsed with CDate. cboTahun
                        ' must hold a parseable year for this to succeed.
                        Dim dTglAwal As Date = CDate(cboTahun.Text & "/" & CStr(cboBulan.SelectedIndex + 1) & "/1")
                        dNilaiBerjalan1 = HitungPersediaanAwal(dTglAwal.AddDays(-1).ToString("yyyy/MM/dd"))
                        If sTIPE = "1" Then
                            sSQL = "UPDATE LLABARUGI_GL SET NPERKIRAAN='" & sKetSql & "',NILAI1='" & dNilaiBerjalan1.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',NILAI2='" & dNilaiBerjalan2.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',NILAI3='" & dNilaiBerjalan3.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE UID='" & sUID & "' AND PERKIRAAN='" & sKodeSql & "' "
                            ExecuteSQL(sSQL)
                        End If
                        frmProgress.PB.PerformStep()
                        frmProgress.PB.Update()
                        frmProgress.lblInfo.Text = "[" & dsTemp.Tables("LR").Rows(c).Item("KODE").ToString & "] - " & dsTemp.Tables("LR").Rows(c).Item("KET").ToString
                        frmProgress.lblInfo.Update()
                    ElseIf sKode = "61000000" Then
                        ' For code 61000000, NILAI1 is the month's SUM(TOTAL) from QRY_FBELIDETIL.
                        ' IFNULL turns a month with no rows into 0 instead of a null that CDbl
                        ' would reject.
                        dNilaiBerjalan1 = CDbl(GetFieldValue("QRY_FBELIDETIL", "YEAR(TGL)='" & sTahun & "' AND MONTH(TGL)=" & CStr(cboBulan.SelectedIndex + 1), "IFNULL(SUM(TOTAL),0)", ""))
                        If sTIPE = "1" Then
                            sSQL = "UPDATE LLABARUGI_GL SET NPERKIRAAN='" & sKetSql & "',NILAI1='" & dNilaiBerjalan1.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',NILAI2='" & dNilaiBerjalan2.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',NILAI3='" & dNilaiBerjalan3.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE UID='" & sUID & "' AND PERKIRAAN='" & sKodeSql & "' "
                            ExecuteSQL(sSQL)
                        End If
                        frmProgress.PB.PerformStep()
                        frmProgress.PB.Update()
                        frmProgress.lblInfo.Text = "[" & dsTemp.Tables("LR").Rows(c).Item("KODE").ToString & "] - " & dsTemp.Tables("LR").Rows(c).Item("KET").ToString
                        frmProgress.lblInfo.Update()
                    ElseIf sKode = "69999999" Then
                        ' For code 69999999, HitungPersediaanAwal is called with the last day of
                        ' the selected month. Date.DaysInMonth supplies that day, for example 29
                        ' for SelectedIndex 1 in a leap year.
                        dNilaiBerjalan1 = HitungPersediaanAwal(cboTahun.Text & "/" & CStr(cboBulan.SelectedIndex + 1) & "/" & CStr(Date.DaysInMonth(CInt(cboTahun.Text), cboBulan.SelectedIndex + 1)))
                        If sTIPE = "1" Then
                            ' Only this branch negates NILAI1 before storing it. A value of 1200
                            ' is stored as -1200, so any total that sums this line's range
                            ' subtracts it.
                            sSQL = "UPDATE LLABARUGI_GL SET NPERKIRAAN='" & sKetSql & "',NILAI1='" & (dNilaiBerjalan1 * -1).ToString(System.Globalization.CultureInfo.InvariantCulture) & "',NILAI2='" & dNilaiBerjalan2.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',NILAI3='" & dNilaiBerjalan3.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE UID='" & sUID & "' AND PERKIRAAN='" & sKodeSql & "' "
                            ExecuteSQL(sSQL)
                        End If
                        frmProgress.PB.PerformStep()
                        frmProgress.PB.Update()
                        frmProgress.lblInfo.Text = "[" & dsTemp.Tables("LR").Rows(c).Item("KODE").ToString & "] - " & dsTemp.Tables("LR").Rows(c).Item("KET").ToString
                        frmProgress.lblInfo.Update()
                    Else
                        ' Every other row gets its value from one query over seven ledger sources.
                        ' Each source returns the same ten columns with DEBET and KREDIT for this
                        ' account in the selected month and year. The outer query sums
                        ' DEBET-KREDIT per account.
                        sSQL = "SELECT TA.PERKIRAAN,TA.DC,SUM(TA.NILAI1) AS NILAI1,0 AS NILAI2,0 AS NILAI3 FROM(" & vbCrLf
                        sSQL += "SELECT T2.PERKIRAAN,T2.DC,T2.DEBET-T2.KREDIT AS NILAI1 "
                        sSQL += "FROM(" & vbCrLf
                        sSQL += "SELECT 'NERACA SALDO' AS KET_BB,TGL,'' AS NO_FAKTUR,'' AS REF,DC,DEBET,KREDIT,PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TNERACASALDO WHERE MONTH(TGL)='" & CStr(cboBulan.SelectedIndex + 1) & "' AND YEAR(TGL)='" & sTahun & "' AND PERKIRAAN='" & sKodeSql & "'" & vbCrLf
                        sSQL += "UNION ALL" & vbCrLf
                        ' stringGL_TRADING's text is joined with UNION ALL. It must therefore
                        ' yield the same ten columns, in the same order, as the TNERACASALDO
                        ' branch above.
                        sSQL += stringGL_TRADING(" MONTH(A.TGL)='" & CStr(cboBulan.SelectedIndex + 1) & "' AND YEAR(A.TGL)='" & sTahun & "'", True, sKode) & vbCrLf
                        sSQL += "UNION ALL" & vbCrLf
                        ' In cash entries the header account (A.PERKIRAAN) takes the summed detail
                        ' amounts as DEBET when JKAS is 'M' and as KREDIT otherwise.
                        sSQL += "SELECT 'KAS MASUK GL' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,CASE WHEN A.JKAS='M' THEN SUM(B.JUMLAH) ELSE 0 END AS DEBET,CASE WHEN A.JKAS='M' THEN 0 ELSE SUM(B.JUMLAH) END AS KREDIT,A.PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TKASA A " & _
                        "INNER JOIN TKASB B ON A.NO_FAKTUR=B.NO_FAKTUR " & _
                        "INNER JOIN MPERKIRAAN ON A.PERKIRAAN=MPERKIRAAN.KODE " & _
                        "WHERE MONTH(A.TGL)='" & CStr(cboBulan.SelectedIndex + 1) & "' AND YEAR(A.TGL)='" & sTahun & "' AND A.PERKIRAAN='" & sKodeSql & "' " & _
                         "GROUP BY A.NO_FAKTUR,A.PERKIRAAN,MPERKIRAAN.KET,A.REF,A.TGL,MPERKIRAAN.SALDO_NORMAL" & vbCrLf
                        sSQL += "UNION ALL" & vbCrLf
                        ' In cash entries the detail account (B.PERKIRAAN) takes the summed
                        ' amounts as DEBET when JKAS is 'K' and as KREDIT otherwise.
                        sSQL += "SELECT 'KAS KELUAR GL' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,CASE WHEN A.JKAS='K' THEN SUM(B.JUMLAH) ELSE 0 END AS DEBET,CASE WHEN A.JKAS='K' THEN 0 ELSE SUM(B.JUMLAH) END AS KREDIT,B.PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TKASA A " & _
                        "INNER JOIN TKASB B ON A.NO_FAKTUR=B.NO_FAKTUR " & _
                        "INNER JOIN MPERKIRAAN ON B.PERKIRAAN=MPERKIRAAN.KODE " & _
                            "WHERE MONTH(A.TGL)='" & CStr(cboBulan.SelectedIndex + 1) & "' AND YEAR(A.TGL)='" & sTahun & "' AND B.PERKIRAAN='" & sKodeSql & "' " & _
                        "GROUP BY A.NO_FAKTUR,A.PERKIRAAN,MPERKIRAAN.KET,A.REF,A.TGL,MPERKIRAAN.SALDO_NORMAL" & vbCrLf
                        sSQL += "UNION ALL" & vbCrLf
                        ' Journal lines supply their own DC, DEBET and KREDIT, matched on
                        ' B.PERKIRAAN and dated by the header TGL.
                        sSQL += "SELECT 'JURNAL UMUM' AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,B.DC,B.DEBET,B.KREDIT,B.PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TJURNALUMUMA A " & _
                                    "INNER JOIN TJURNALUMUMB B ON A.VOUCHER=B.VOUCHER " & _
                                    "INNER JOIN MPERKIRAAN ON B.PERKIRAAN=MPERKIRAAN.KODE " & _
                                    "WHERE MONTH(A.TGL)='" & CStr(cboBulan.SelectedIndex + 1) & "' AND YEAR(A.TGL)='" & sTahun & "' AND B.PERKIRAAN='" & sKodeSql & "'" & vbCrLf
                        sSQL += "UNION ALL" & vbCrLf
                        ' TFIXEDULANGA entries are dated by each TFIXEDULANGB PERIOD. The amount
                        ' counts as a debit to ACC_DB when that is the current account.
                        sSQL += "SELECT A.KET As KET_BB,B.PERIOD As TGL,A.KODE As NO_FAKTUR,'' AS REF,MPERKIRAAN.SALDO_NORMAL AS DC,A.NILAI AS DEBET,0 AS KREDIT,ACC_DB AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TFIXEDULANGA A " & _
                                    "INNER JOIN TFIXEDULANGB B ON A.KODE=B.KODE " & _
                                    "INNER JOIN MPERKIRAAN ON A.ACC_DB=MPERKIRAAN.KODE" & vbCrLf & _
                                    "WHERE MONTH(B.PERIOD)='" & CStr(cboBulan.SelectedIndex + 1) & "' AND YEAR(B.PERIOD)='" & sTahun & "' AND A.ACC_DB='" & sKodeSql & "' " & vbCrLf
                        sSQL += "UNION ALL" & vbCrLf
                        ' The same TFIXEDULANGA entries count as a credit to ACC_CR. An entry
                        ' whose ACC_DB and ACC_CR are both this account adds A.NILAI and subtracts
                        ' it again, for a net of 0.
                        sSQL += "SELECT A.KET As KET_BB,B.PERIOD As TGL,A.KODE As NO_FAKTUR,'' AS REF,MPERKIRAAN.SALDO_NORMAL AS DC,0 AS DEBET,A.NILAI AS KREDIT,ACC_CR AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TFIXEDULANGA A " & _
                                    "INNER JOIN TFIXEDULANGB B ON A.KODE=B.KODE " & _
                                    "INNER JOIN MPERKIRAAN ON A.ACC_CR=MPERKIRAAN.KODE" & vbCrLf & _
                                    "WHERE MONTH(B.PERIOD)='" & CStr(cboBulan.SelectedIndex + 1) & "' AND YEAR(B.PERIOD)='" & sTahun & "' AND A.ACC_CR='" & sKodeSql & "' " & vbCrLf
                        sSQL += ") T2 " & vbCrLf
                        sSQL += ") TA " & vbCrLf
                        ' Every branch is filtered to the single account sKode, so the result has
                        ' at most one row. An empty union yields no row, and the zero branch below
                        ' handles that case.
                        sSQL += "GROUP BY TA.PERKIRAAN" & vbCrLf

                        Dim dsTemp2 As New DataSet
                        dsTemp2 = GetDataSet("LR", sSQL)
                        If dsTemp2.Tables("LR").Rows.Count > 0 Then
                            ' When LEVEL1 is 50000000 or 90000000, the debit-minus-credit figure
                            ' is negated. For example, a net of -500 (credits exceeding debits by
                            ' 500) is stored as 500.
                            If sLevel1 = "50000000" Or sLevel1 = "90000000" Then
                                dNilaiBerjalan1 = CDbl(dsTemp2.Tables("LR").Rows(0).Item("NILAI1")) * -1
                                dNilaiBerjalan2 = CDbl(dsTemp2.Tables("LR").Rows(0).Item("NILAI2")) * -1
                                dNilaiBerjalan3 = CDbl(dsTemp2.Tables("LR").Rows(0).Item("NILAI3")) * -1
                            Else
                                dNilaiBerjalan1 = CDbl(dsTemp2.Tables("LR").Rows(0).Item("NILAI1"))
                                dNilaiBerjalan2 = CDbl(dsTemp2.Tables("LR").Rows(0).Item("NILAI2"))
                                dNilaiBerjalan3 = CDbl(dsTemp2.Tables("LR").Rows(0).Item("NILAI3"))
                            End If
                        Else
                            dNilaiBerjalan1 = 0
                            dNilaiBerjalan2 = 0
                            dNilaiBerjalan3 = 0
                        End If

                        ' Rows whose TIPE is not "1" (for example TOTAL rows) still run the query
                        ' but write nothing. Their values are filled by the totals pass below.
                        If sTIPE = "1" Then
                            sSQL = "UPDATE LLABARUGI_GL SET NPERKIRAAN='" & sKetSql & "',NILAI1='" & dNilaiBerjalan1.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',NILAI2='" & dNilaiBerjalan2.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',NILAI3='" & dNilaiBerjalan3.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE UID='" & sUID & "' AND PERKIRAAN='" & sKodeSql & "' "
                            ExecuteSQL(sSQL)
                        End If
                        frmProgress.PB.PerformStep()
                        frmProgress.PB.Update()
                        frmProgress.lblInfo.Text = "[" & dsTemp.Tables("LR").Rows(c).Item("KODE").ToString & "] - " & dsTemp.Tables("LR").Rows(c).Item("KET").ToString
                        frmProgress.lblInfo.Update()
                    End If
                Next
            End If

            ' The TOTAL lines are read back from the user's copy in display order. Each one
            ' carries the level and the DARI..SAMPAI range it sums.
            sSQL = "SELECT NPERKIRAAN,I_LEVEL,DARI,SAMPAI,URUT1,URUT2 FROM LLABARUGI_GL WHERE UID='" & sUID & "' AND PERKIRAAN='TOTAL' ORDER BY URUT1,URUT2"
            Dim dsTemp3 As New DataSet
            dsTemp3 = GetDataSet("TOTAL", sSQL)
            If dsTemp3.Tables("TOTAL").Rows.Count > 0 Then
                frmProgress.Text = "[5 of 6] Hitung Total L/R Berjalan :"
                frmProgress.PB.EditValue = 0
                frmProgress.PB.Properties.Maximum = dsTemp3.Tables("TOTAL").Rows.Count - 1
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Step = 1
                For y = 0 To dsTemp3.Tables("TOTAL").Rows.Count - 1
                    Dim sTotNo As String = dsTemp3.Tables("TOTAL").Rows(y).Item("NPERKIRAAN").ToString
                    ' I_LEVEL is turned into a column name, LEVEL1 to LEVEL6. It must lie in 1..6
                    ' to name a column that the template copy filled; any other value makes the
                    ' query fail, and the Catch handles it.
                    Dim iLevelTotal As Integer = CInt(dsTemp3.Tables("TOTAL").Rows(y).Item("I_LEVEL"))
                    Dim sLevelDari As String = MySqlHelper.EscapeString(dsTemp3.Tables("TOTAL").Rows(y).Item("DARI").ToString)
                    Dim sLevelSmp As String = MySqlHelper.EscapeString(dsTemp3.Tables("TOTAL").Rows(y).Item("SAMPAI").ToString)
                    Dim iUrut1 As Integer = CInt(dsTemp3.Tables("TOTAL").Rows(y).Item("URUT1"))
                    Dim iUrut2 As Integer = CInt(dsTemp3.Tables("TOTAL").Rows(y).Item("URUT2"))
                    ' Each sum covers only the user's TIPE=1 rows whose LEVELn value falls in
                    ' DARI..SAMPAI. With I_LEVEL 2, for example, the filter is on LEVEL2. BETWEEN
                    ' here compares the quoted values as strings.
                    Dim SumTot1 As Double = GetFieldValue("LLABARUGI_GL", "UID='" & sUID & "' AND TIPE=1 AND LEVEL" & CStr(iLevelTotal) & " BETWEEN '" & sLevelDari & "' AND '" & sLevelSmp & "'", "SUM(IFNULL(NILAI1,0))", "")
                    Dim SumTot2 As Double = GetFieldValue("LLABARUGI_GL", "UID='" & sUID & "' AND TIPE=1 AND LEVEL" & CStr(iLevelTotal) & " BETWEEN '" & sLevelDari & "' AND '" & sLevelSmp & "'", "SUM(IFNULL(NILAI2,0))", "")
                    Dim SumTot3 As Double = GetFieldValue("LLABARUGI_GL", "UID='" & sUID & "' AND TIPE=1 AND LEVEL" & CStr(iLevelTotal) & " BETWEEN '" & sLevelDari & "' AND '" & sLevelSmp & "'", "SUM(IFNULL(NILAI3,0))", "")
                    ' The TOTAL line is located by its URUT1 and URUT2 pair, so every row of this
                    ' user with that pair receives the three sums.
                    ExecuteSQL("UPDATE LLABARUGI_GL SET NILAI1='" & SumTot1.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',NILAI2='" & SumTot2.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',NILAI3='" & SumTot3.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE UID='" & sUID & "' AND URUT1='" & iUrut1 & "' AND URUT2='" & iUrut2 & "'")
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    frmProgress.lblInfo.Text = sTotNo
                    frmProgress.lblInfo.Update()
                Next
            End If
            ' The profit chain reads NILAI1 of the TOTAL lines by their exact NPERKIRAAN text. A
            ' change to that text in MFORMLABARUGI breaks the match.
            Dim dTot_PJL As Double = GetFieldValue("LLABARUGI_GL", "UID='" & sUID & "' AND NPERKIRAAN='TOTAL PENJUALAN'", "IFNULL(NILAI1,0)", "")
            Dim dTot_HPP As Double = GetFieldValue("LLABARUGI_GL", "UID='" & sUID & "' AND NPERKIRAAN='TOTAL HARGA POKOK PENJUALAN'", "IFNULL(NILAI1,0)", "")
            ' For example, PENJUALAN 1000 and HPP 600 give 400. Subtracting BIAYA OPERASIONAL 150
            ' gives 250. Adding PENDAPATAN/BIAYA DILUAR USAHA 20 gives 270, since that line is
            ' added rather than subtracted. Subtracting PAJAK 30 leaves Lab_Berjalan at 240.
            Dim Lab_Harga_Pj As Double = dTot_PJL - dTot_HPP
            Dim dTot_BOP As Double = GetFieldValue("LLABARUGI_GL", "UID='" & sUID & "' AND NPERKIRAAN='TOTAL BIAYA OPERASIONAL'", "IFNULL(NILAI1,0)", "")
            Dim Lab_Lama_BO As Double = Lab_Harga_Pj - dTot_BOP
            Dim dTot_PBD As Double = GetFieldValue("LLABARUGI_GL", "UID='" & sUID & "' AND NPERKIRAAN='TOTAL PENDAPATAN/BIAYA DILUAR USAHA'", "IFNULL(NILAI1,0)", "")
            Dim Lab_Lama_Pjk As Double = Lab_Lama_BO + dTot_PBD
            Dim dTot_PJK As Double = GetFieldValue("LLABARUGI_GL", "UID='" & sUID & "' AND NPERKIRAAN='TOTAL PAJAK'", "IFNULL(NILAI1,0)", "")
            Dim Lab_Berjalan As Double = Lab_Lama_Pjk - dTot_PJK
            ' These four updates overwrite only NILAI1 of the named profit lines. NILAI2 and
            ' NILAI3 keep whatever the earlier passes left there.
            ExecuteSQL("UPDATE LLABARUGI_GL SET NILAI1='" & Lab_Harga_Pj.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE UID='" & sUID & "' AND NPERKIRAAN='LABA KOTOR PENJUALAN'")
            ExecuteSQL("UPDATE LLABARUGI_GL SET NILAI1='" & Lab_Lama_BO.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE UID='" & sUID & "' AND NPERKIRAAN='LABA SETELAH BIAYA OPERASIONAL'")
            ExecuteSQL("UPDATE LLABARUGI_GL SET NILAI1='" & Lab_Lama_Pjk.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE UID='" & sUID & "' AND NPERKIRAAN='LABA SEBELUM PAJAK'")
            ExecuteSQL("UPDATE LLABARUGI_GL SET NILAI1='" & Lab_Berjalan.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE UID='" & sUID & "' AND NPERKIRAAN='LABA BERSIH SETELAH PAJAK'")

            Dim sPerkiraanLabaSql As String = MySqlHelper.EscapeString(sPerkiraanLaba)
            ' This only updates an existing LNERACASALDO_GL row for this user and account, so that
            ' row must already be present. NILAI1 takes the net result, NILAI2 and NILAI3 are set
            ' to 0, and the name is copied from MPERKIRAAN.
            sSQL = "UPDATE LNERACASALDO_GL SET NPERKIRAAN='" & MySqlHelper.EscapeString(GetFieldValue("MPERKIRAAN", "KODE='" & sPerkiraanLabaSql & "'", "KET", "").ToString) & "',NILAI1='" & Lab_Berjalan.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',NILAI2='0',NILAI3='0' WHERE UID='" & sUID & "' AND PERKIRAAN='" & sPerkiraanLabaSql & "' "
            ExecuteSQL(sSQL)
        Catch ex As Exception
            ' Any failure shows the message and skips the remaining steps. Statements that have
            ' already run stay applied, since no transaction is opened here.
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
