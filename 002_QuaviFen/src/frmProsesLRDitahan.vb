' Recomputes a per-month figure from ledger postings and stores it in TLR_DITAHAN, which the form
' lists in its grid. SimpleButton1 walks the months between the two pickers and calls
' HitungLR_Berjalan once for each. That method rebuilds the user's LLABARUGI_GL rows from the
' MFORMLABARUGI template, values the account rows, rolls them into TOTAL rows, derives four result
' lines and writes the month's TLR_DITAHAN row. HitungPersediaanAwal values stock on a given day
' for two template codes. SQL runs through shared helpers and the shared sSQL string, and the
' scratch tables are scoped by UID set to sUserName.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient

Public Class frmProsesLRDitahan
    ''' <summary>
    ''' Grid data source. RefreshGrid replaces it with a new DataTable on every call, so rows held
    ''' in the previous table are dropped along with their pending changes.
    ''' </summary>
    Private dtRetail As DataTable
    ''' <summary>
    ''' Adapter built from the TLR_DITAHAN SELECT. It is recreated together with the table on every
    ''' refresh.
    ''' </summary>
    Private daRetail As MySqlDataAdapter
    ''' <summary>
    ''' Command builder attached to daRetail, so the adapter can derive INSERT, UPDATE and DELETE
    ''' commands from its SELECT. It must be recreated whenever the adapter is.
    ''' </summary>
    Private cbRetail As MySqlCommandBuilder

    ''' <summary>
    ''' Reloads every TLR_DITAHAN row sorted by BLN and rebinds the grid. It runs on load, after
    ''' each month's calculation and after HitungDeviden inserts rows, so the grid follows the
    ''' latest writes. If Fill throws, the message is shown and the grid keeps its previous data
    ''' source, because the assignment comes after Fill.
    ''' </summary>
    Private Sub RefreshGrid()
        Try
            ' Writes the shared sSQL string, which other methods also overwrite. It is consumed on
            ' the next line, before any other method can change it.
            sSQL = "SELECT * FROM TLR_DITAHAN ORDER BY BLN"
            daRetail = New MySqlDataAdapter(sSQL, CN)
            cbRetail = New MySqlCommandBuilder(daRetail)
            dtRetail = New DataTable
            daRetail.Fill(dtRetail)
            grdGrid.DataSource = dtRetail
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the grid first, then sets both pickers to the current moment. SimpleButton1 only uses
    ''' the year and month of each picker, so the time of day is irrelevant.
    ''' </summary>
    Private Sub frmProsesLRDitahan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RefreshGrid()
        dtTGL_d.DateTime = Now
        dtTGL_s.DateTime = Now
    End Sub

    ''' <summary>
    ''' Numbers the ROW_NO column from the data-source index rather than the visible position. Index
    ''' 0 shows '1.' and index 4 shows '5.', and each row keeps its number when the view is sorted.
    ''' Rows whose source index is negative show the view's row count instead.
    ''' </summary>
    Private Sub GridView6_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView6.CustomColumnDisplayText
        With e.Column
            If .Name = "ROW_NO" Then
                If e.ListSourceRowIndex >= 0 Then
                    e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
                Else
                    e.DisplayText = GridView6.RowCount.ToString & "."
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Runs the calculation for every month from the start picker's month to the end picker's
    ''' month, both included, one HitungLR_Berjalan call per month.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' Truncates the start to the 1st of its month by building year/month/1 text and converting
        ' it implicitly to Date. This relies on the current culture parsing year/month/day order.
        ' A picker on the 17th of month 3 gives the 1st of month 3.
        Dim dTGL_d As Date = dtTGL_d.DateTime.Year & "/" & dtTGL_d.DateTime.Month & "/1"
        ' Extends the end to the last day of its month through Date.DaysInMonth. Month 2 of a leap
        ' year gives the 29th and month 4 gives the 30th, so every posting in the end month falls
        ' inside the range.
        Dim dTGL_s As Date = dtTGL_s.DateTime.Year & "/" & dtTGL_s.DateTime.Month & "/" & Date.DaysInMonth(dtTGL_s.DateTime.Year, dtTGL_s.DateTime.Month).ToString
        ' AddMonths from a 1st always lands on a 1st. With months 3 to 5 selected, months 3, 4 and
        ' 5 run, then the 1st of month 6 is later than the 31st of month 5 and the loop stops. If
        ' the end month is before the start month, no month runs.
        Do Until dTGL_s < dTGL_d
            HitungLR_Berjalan(dTGL_d)
            dTGL_d = dTGL_d.AddMonths(1)
        Loop

        ' HitungLR_Berjalan shows the progress form for each month, and it is closed only here,
        ' once, after the last month. A month that throws is reported by that method's own
        ' handler, and the loop still moves on to the next month.
        frmProgress.Close()
    End Sub

    ''' <summary>
    ''' Computes the figures for the month of dTGL, which must be the 1st of that month because the
    ''' stock lookups step back one day from it or jump to its month end. Phase one fills account
    ''' rows, phase two fills TOTAL rows from ranges of those rows, and four named result rows
    ''' follow. The final figure is then upserted into TLR_DITAHAN.
    ''' </summary>
    Private Sub HitungLR_Berjalan(dTGL As Date)
        Try
            Dim sPERKIRAAN_LR As String = GetFieldValue("MSYSTEM", "", "LR_BERJALAN", "").ToString

            ' Clears only this user's previous scratch rows so the template copy below starts
            ' fresh. Rows under other UID values are untouched, so sessions need distinct user
            ' names to avoid overwriting each other.
            ExecuteSQL("DELETE FROM LLABARUGI_GL WHERE UID='" & sUserName & "'")

            ' Copies the whole MFORMLABARUGI template into the user's rows with NILAI1 to NILAI3
            ' at 0 and TAMPIL 'N'. DC becomes 'D' when SALDO_NORMAL is 0 and 'C' for any other
            ' value. Rows that later steps do not revisit keep these zeros.
            sSQL = "INSERT INTO LLABARUGI_GL(UID,PERKIRAAN,NPERKIRAAN,TIPE,TOTAL_GROUP,DC,I_LEVEL,LEVEL1,LEVEL2,LEVEL3,LEVEL4,LEVEL5,LEVEL6,DARI,SAMPAI,NILAI1,NILAI2,NILAI3,URUT1,URUT2,TAMPIL) " & vbCrLf
            sSQL &= "SELECT '" & sUserName & "',KODE,KET,TIPE,TOTAL_GROUP,CASE WHEN SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,I_LEVEL,LEVEL1,LEVEL2,LEVEL3,LEVEL4,LEVEL5,LEVEL6,DARI,SAMPAI,0 AS NILAI1,0 AS NILAI2,0 AS NILAI3,URUT1,URUT2,'N' FROM MFORMLABARUGI"
            ExecuteSQL(sSQL)

            ' Only template rows with TIPE 1 or KODE 'TOTAL' are walked, in URUT1 then URUT2
            ' order. DC is derived the same way as in the copy above.
            sSQL = "SELECT *,CASE WHEN SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC FROM MFORMLABARUGI WHERE TIPE=1 OR KODE='TOTAL' ORDER BY URUT1,URUT2"
            Dim adsLR As New DataSet
            adsLR = GetDataSet("LR", sSQL)
            ' The progress form is shown only when at least one row came back. With no rows, phase
            ' one is skipped, but phase two and the result rows still run.
            If adsLR.Tables("LR").Rows.Count > 0 Then
                frmProgress.Show()
                frmProgress.Text = "[1 of 2] Proses Hitung L/R Berjalan : " & dTGL.Month & " " & dTGL.Year
                frmProgress.PB.EditValue = 0
                ' Maximum is the row count minus one with a step of one. With n rows the bar
                ' reaches its end after n-1 steps, and the last PerformStep stays at the maximum.
                frmProgress.PB.Properties.Maximum = adsLR.Tables("LR").Rows.Count - 1
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Step = 1

                ' dSALDO_LALU and dSALDO_BLN_LALU start at zero. The per-account query returns
                ' literal zeros for NILAI2 and NILAI3, and the three special codes never assign
                ' them, so both columns are written as zero in every branch.
                Dim sFORMAT, sKODE, sURAIAN, sTIPE, sDC, sILEVEL, sLEVEL1 As String, dSALDO, dSALDO_LALU, dSALDO_BLN_LALU As Double
                Dim iURUT1, iURUT2 As Double
                sFORMAT = ""
                sKODE = ""
                sURAIAN = ""
                sTIPE = ""
                sDC = ""
                sILEVEL = ""
                sLEVEL1 = ""
                dSALDO = 0
                dSALDO_LALU = 0
                dSALDO_BLN_LALU = 0
                iURUT1 = 0
                iURUT2 = 0
                For i As Integer = 0 To adsLR.Tables("LR").Rows.Count - 1
                    sKODE = adsLR.Tables("LR").Rows(i)("KODE").ToString
                    ' Escapes backslash before single quote so the text can sit inside a MySQL
                    ' string literal. A description It's\x is sent as It''s\\x and is stored as
                    ' It's\x again.
                    sURAIAN = adsLR.Tables("LR").Rows(i)("KET").ToString.Replace("\", "\\").Replace("'", "''")
                    sTIPE = adsLR.Tables("LR").Rows(i)("TIPE").ToString
                    sDC = adsLR.Tables("LR").Rows(i)("DC").ToString
                    sILEVEL = adsLR.Tables("LR").Rows(i)("I_LEVEL").ToString
                    sLEVEL1 = adsLR.Tables("LR").Rows(i)("LEVEL1").ToString
                    ' URUT values are converted implicitly into Double variables, so a null URUT
                    ' in the template raises a conversion error for the month.
                    iURUT1 = adsLR.Tables("LR").Rows(i)("URUT1")
                    iURUT2 = adsLR.Tables("LR").Rows(i)("URUT2")

                    ' Three template codes bypass the ledger query. 60010000 takes the stock value
                    ' on the day before dTGL: dTGL is the 1st, so AddDays(-1) gives the last day
                    ' of the previous month.
                    If sKODE = "60010000" Then
                        dSALDO = HitungPersediaanAwal(dTGL.AddDays(-1).ToString("yyyy/MM/dd"))
                        ' In a single-line If, the statement after the colon belongs to the Then
                        ' part, so ExecuteSQL runs only when TIPE is '1'. sSQL is built after
                        ' HitungPersediaanAwal returns because that function also writes the
                        ' shared sSQL.
                        If sTipe = "1" Then sSQL = "UPDATE LLABARUGI_GL SET NPERKIRAAN='" & sURAIAN & "',NILAI1='" & dSALDO.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',NILAI2='" & dSALDO_LALU.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',NILAI3='" & dSALDO_BLN_LALU.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE UID='" & sUserName & "' AND PERKIRAAN='" & sKODE & "' " : ExecuteSQL(sSQL)
                        ' The bar and label advance for every walked row, whether or not an UPDATE
                        ' ran for it.
                        frmProgress.PB.PerformStep()
                        frmProgress.PB.Update()
                        frmProgress.lblInfo.Text = "[" & adsLR.Tables("LR").Rows(i)("KODE").ToString & "] - " & adsLR.Tables("LR").Rows(i)("KET").ToString
                        frmProgress.lblInfo.Update()
                    ElseIf sKODE = "61000000" Then
                        ' 61000000 takes the month's SUM(TOTAL) from QRY_FBELIDETIL, filtered by
                        ' YEAR and MONTH of TGL. IFNULL turns a month without rows into 0.
                        dSALDO = GetFieldValue("QRY_FBELIDETIL", "YEAR(TGL)=" & dTGL.Year & " AND MONTH(TGL)=" & dTGL.Month & "", "IFNULL(SUM(TOTAL),0)", "")
                        If sTipe = "1" Then sSQL = "UPDATE LLABARUGI_GL SET NPERKIRAAN='" & sURAIAN & "',NILAI1='" & dSALDO.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',NILAI2='" & dSALDO_LALU.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',NILAI3='" & dSALDO_BLN_LALU.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE UID='" & sUserName & "' AND PERKIRAAN='" & sKODE & "' " : ExecuteSQL(sSQL)
                        frmProgress.PB.PerformStep()
                        frmProgress.PB.Update()
                        frmProgress.lblInfo.Text = "[" & adsLR.Tables("LR").Rows(i)("KODE").ToString & "] - " & adsLR.Tables("LR").Rows(i)("KET").ToString
                        frmProgress.lblInfo.Update()
                    ElseIf sKODE = "69999999" Then
                        ' 69999999 values stock on the last day of dTGL's month, passed as
                        ' year/month/DaysInMonth text.
                        dSALDO = HitungPersediaanAwal(dTGL.Year & "/" & dTGL.Month & "/" & Date.DaysInMonth(dTGL.Year, dTGL.Month) & "")
                        ' This code's value is stored negated, so a stock value of 5000 is written
                        ' as -5000. Any TOTAL range that covers it therefore subtracts it.
                        If sTipe = "1" Then sSQL = "UPDATE LLABARUGI_GL SET NPERKIRAAN='" & sURAIAN & "',NILAI1='" & (dSALDO * -1).ToString(System.Globalization.CultureInfo.InvariantCulture) & "',NILAI2='" & dSALDO_LALU.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',NILAI3='" & dSALDO_BLN_LALU.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE UID='" & sUserName & "' AND PERKIRAAN='" & sKODE & "' " : ExecuteSQL(sSQL)
                        frmProgress.PB.PerformStep()
                        frmProgress.PB.Update()
                        frmProgress.lblInfo.Text = "[" & adsLR.Tables("LR").Rows(i)("KODE").ToString & "] - " & adsLR.Tables("LR").Rows(i)("KET").ToString
                        frmProgress.lblInfo.Update()
                    Else
                        ' Every other account sums DEBET minus KREDIT of its postings in dTGL's
                        ' month over seven UNION ALL branches. The branches cover neraca saldo,
                        ' the stringGL_TRADING rows, cash in, cash out, journal lines and fixed
                        ' entries on both sides. Each branch already filters to sKODE, so grouping
                        ' by PERKIRAAN yields at most one row. TA.DC is selected without being
                        ' grouped, which MySQL accepts only while ONLY_FULL_GROUP_BY is off.
                        sSQL = "SELECT TA.PERKIRAAN,TA.DC,SUM(TA.NILAI1) AS NILAI1,0 AS NILAI2,0 AS NILAI3 FROM(" & vbCrLf
                        sSQL &= "SELECT T2.PERKIRAAN,T2.DC,T2.DEBET-T2.KREDIT AS NILAI1 "
                        sSQL &= "FROM(" & vbCrLf

                        ' Month and year are compared as quoted text against MONTH() and YEAR(),
                        ' and MySQL converts the text to numbers for the comparison.
                        sSQL &= "SELECT 'NERACA SALDO' AS KET_BB,TGL,'' AS NO_FAKTUR,'' AS REF,DC,DEBET,KREDIT,PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TNERACASALDO WHERE MONTH(TGL)='" & dTGL.Month & "' AND YEAR(TGL)='" & dTGL.Year & "' AND PERKIRAAN='" & sKODE & "'" & vbCrLf
                        sSQL &= "UNION ALL" & vbCrLf
                        ' The filter passed to stringGL_TRADING refers to alias A; True and the
                        ' account code are passed along with it. The SQL it returns must produce
                        ' the same ten columns in the same order as the other branches, or UNION
                        ' ALL cannot line them up.
                        sSQL &= stringGL_TRADING(" MONTH(A.TGL)='" & dTGL.Month & "' AND YEAR(A.TGL)='" & dTGL.Year & "'", True, sKODE) & vbCrLf
                        sSQL &= "UNION ALL" & vbCrLf
                        ' The cash-in branch books on the header account A.PERKIRAAN. When JKAS is
                        ' 'M' the summed B.JUMLAH goes to DEBET, otherwise it goes to KREDIT.
                        ' GROUP BY on the voucher number makes each voucher one row.
                        sSQL &= "SELECT 'KAS MASUK GL' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,CASE WHEN A.JKAS='M' THEN SUM(B.JUMLAH) ELSE 0 END AS DEBET,CASE WHEN A.JKAS='M' THEN 0 ELSE SUM(B.JUMLAH) END AS KREDIT,A.PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TKASA A INNER JOIN TKASB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPERKIRAAN ON A.PERKIRAAN=MPERKIRAAN.KODE WHERE MONTH(A.TGL)='" & dTGL.Month & "' AND YEAR(A.TGL)='" & dTGL.Year & "' AND A.PERKIRAAN='" & sKODE & "' GROUP BY A.NO_FAKTUR,A.PERKIRAAN,MPERKIRAAN.KET,A.REF,A.TGL,MPERKIRAAN.SALDO_NORMAL" & vbCrLf
                        sSQL &= "UNION ALL" & vbCrLf
                        ' The cash-out branch books on the line account B.PERKIRAAN. JKAS 'K' puts
                        ' the summed amount in DEBET and any other value puts it in KREDIT.
                        ' Grouping is per voucher and header account, so lines of one voucher to
                        ' this account add up.
                        sSQL &= "SELECT 'KAS KELUAR GL' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,CASE WHEN A.JKAS='K' THEN SUM(B.JUMLAH) ELSE 0 END AS DEBET,CASE WHEN A.JKAS='K' THEN 0 ELSE SUM(B.JUMLAH) END AS KREDIT,B.PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TKASA A INNER JOIN TKASB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPERKIRAAN ON B.PERKIRAAN=MPERKIRAAN.KODE WHERE MONTH(A.TGL)='" & dTGL.Month & "' AND YEAR(A.TGL)='" & dTGL.Year & "' AND B.PERKIRAAN='" & sKODE & "' GROUP BY A.NO_FAKTUR,A.PERKIRAAN,MPERKIRAAN.KET,A.REF,A.TGL,MPERKIRAAN.SALDO_NORMAL" & vbCrLf
                        sSQL &= "UNION ALL" & vbCrLf
                        ' Journal lines are taken one by one with their own DEBET and KREDIT,
                        ' dated by the voucher header and filtered on the line account.
                        sSQL &= "SELECT 'JURNAL UMUM' AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,B.DC,B.DEBET,B.KREDIT,B.PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TJURNALUMUMA A INNER JOIN TJURNALUMUMB B ON A.VOUCHER=B.VOUCHER INNER JOIN MPERKIRAAN ON B.PERKIRAAN=MPERKIRAAN.KODE WHERE MONTH(A.TGL)='" & dTGL.Month & "' AND YEAR(A.TGL)='" & dTGL.Year & "' AND B.PERKIRAAN='" & sKODE & "'" & vbCrLf
                        sSQL &= "UNION ALL" & vbCrLf
                        ' Each TFIXEDULANGB period falling in the month repeats the TFIXEDULANGA
                        ' amount. It goes to DEBET on ACC_DB here and to KREDIT on ACC_CR in the
                        ' next branch, so an entry naming this account on both sides nets to zero.
                        sSQL &= "SELECT A.KET As KET_BB,B.PERIOD As TGL,A.KODE As NO_FAKTUR,'' AS REF,MPERKIRAAN.SALDO_NORMAL AS DC,A.NILAI AS DEBET,0 AS KREDIT,ACC_DB AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TFIXEDULANGA A INNER JOIN TFIXEDULANGB B ON A.KODE=B.KODE INNER JOIN MPERKIRAAN ON A.ACC_DB=MPERKIRAAN.KODE" & vbCrLf
                        sSQL &= "WHERE MONTH(B.PERIOD)='" & dTGL.Month & "' AND YEAR(B.PERIOD)='" & dTGL.Year & "' AND A.ACC_DB='" & sKODE & "' " & vbCrLf
                        sSQL &= "UNION ALL" & vbCrLf
                        sSQL &= "SELECT A.KET As KET_BB,B.PERIOD As TGL,A.KODE As NO_FAKTUR,'' AS REF,MPERKIRAAN.SALDO_NORMAL AS DC,0 AS DEBET,A.NILAI AS KREDIT,ACC_CR AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TFIXEDULANGA A INNER JOIN TFIXEDULANGB B ON A.KODE=B.KODE INNER JOIN MPERKIRAAN ON A.ACC_CR=MPERKIRAAN.KODE" & vbCrLf
                        sSQL &= "WHERE MONTH(B.PERIOD)='" & dTGL.Month & "' AND YEAR(B.PERIOD)='" & dTGL.Year & "' AND A.ACC_CR='" & sKODE & "'" & vbCrLf
                        sSQL &= ") T2 " & vbCrLf
                        sSQL &= ") TA " & vbCrLf
                        sSQL &= "GROUP BY TA.PERKIRAAN" & vbCrLf

                        Dim adsLR2 As New DataSet
                        adsLR2 = GetDataSet("LR", sSQL)
                        ' An account with no postings in the month gets zero in all three values.
                        If adsLR2.Tables("LR").Rows.Count > 0 Then
                            ' Accounts whose LEVEL1 is 50000000 or 90000000 have their net
                            ' flipped: debits of 100 and credits of 400 give -300, stored as 300.
                            ' All other accounts keep DEBET minus KREDIT unchanged.
                            If sLEVEL1 = "50000000" Or sLEVEL1 = "90000000" Then
                                dSALDO = CDbl(adsLR2.Tables("LR").Rows(0)("NILAI1")) * -1
                                dSALDO_LALU = CDbl(adsLR2.Tables("LR").Rows(0)("NILAI2")) * -1
                                dSALDO_BLN_LALU = CDbl(adsLR2.Tables("LR").Rows(0)("NILAI3")) * -1
                            Else
                                dSALDO = adsLR2.Tables("LR").Rows(0)("NILAI1")
                                dSALDO_LALU = adsLR2.Tables("LR").Rows(0)("NILAI2")
                                dSALDO_BLN_LALU = adsLR2.Tables("LR").Rows(0)("NILAI3")
                            End If
                        Else
                            dSALDO = 0
                            dSALDO_LALU = 0
                            dSALDO_BLN_LALU = 0
                        End If

                        ' The same single-line If rule applies: only TIPE '1' rows are written.
                        ' TOTAL rows also reach this branch and query postings for the literal
                        ' code 'TOTAL'. They are written here only when their TIPE is '1', and
                        ' phase two overwrites them anyway.
                        If sTipe = "1" Then sSQL = "UPDATE LLABARUGI_GL SET NPERKIRAAN='" & sURAIAN & "',NILAI1='" & dSALDO.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',NILAI2='" & dSALDO_LALU.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',NILAI3='" & dSALDO_BLN_LALU.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE UID='" & sUserName & "' AND PERKIRAAN='" & sKODE & "' " : ExecuteSQL(sSQL)
                        frmProgress.PB.PerformStep()
                        frmProgress.PB.Update()
                        frmProgress.lblInfo.Text = "[" & adsLR.Tables("LR").Rows(i)("KODE").ToString & "] - " & adsLR.Tables("LR").Rows(i)("KET").ToString
                        frmProgress.lblInfo.Update()
                    End If

                Next
            End If

            ' Phase two reads the user's TOTAL rows in URUT order. Each row's I_LEVEL, DARI and
            ' SAMPAI define which account rows it adds up.
            sSQL = "SELECT NPERKIRAAN,I_LEVEL,DARI,SAMPAI,URUT1,URUT2 FROM LLABARUGI_GL WHERE UID='" & sUserName & "' AND PERKIRAAN='TOTAL' ORDER BY URUT1,URUT2"
            Dim adsTOTAL As New DataSet
            adsTOTAL = GetDataSet("TOTAL", sSQL)
            If adsTOTAL.Tables("TOTAL").Rows.Count > 0 Then
                Dim sNPerkiraan As String
                Dim s1 As Integer, s4 As String, s5 As String, iURUT_1, iURUT_2 As Integer
                Dim dNilai1, dNilai2, dNilai3 As Double
                frmProgress.Text = "[2 of 2] Hitung Total L/R Berjalan : " & dTGL.Month & " " & dTGL.Year
                frmProgress.PB.EditValue = 0
                frmProgress.PB.Properties.Maximum = adsTOTAL.Tables("TOTAL").Rows.Count - 1
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Step = 1

                For a As Integer = 0 To adsTOTAL.Tables("TOTAL").Rows.Count - 1
                    sNPerkiraan = adsTOTAL.Tables("TOTAL").Rows(a)("NPERKIRAAN").ToString
                    ' I_LEVEL becomes part of the column name LEVEL1 to LEVEL6 in the filter
                    ' below. It must be a number from 1 to 6 for the query to name an existing
                    ' column.
                    s1 = adsTOTAL.Tables("TOTAL").Rows(a)("I_LEVEL")
                    s4 = adsTOTAL.Tables("TOTAL").Rows(a)("DARI").ToString
                    s5 = adsTOTAL.Tables("TOTAL").Rows(a)("SAMPAI").ToString
                    iURUT_1 = adsTOTAL.Tables("TOTAL").Rows(a)("URUT1")
                    iURUT_2 = adsTOTAL.Tables("TOTAL").Rows(a)("URUT2")

                    ' Sums NILAI1 of TIPE 1 rows whose chosen LEVEL column lies between DARI and
                    ' SAMPAI, compared as text. With I_LEVEL 2, DARI '4100' and SAMPAI '4199', a
                    ' row with LEVEL2 '4150' counts and one with '4200' does not. Only TIPE 1 rows
                    ' are summed, so a total never includes another total. IFNULL applies to each
                    ' row inside the SUM, so SUM over no matching rows is NULL.
                    dNilai1 = GetFieldValue("LLABARUGI_GL", "UID='" & sUserName & "' AND TIPE=1 AND LEVEL" & s1 & " BETWEEN '" & s4 & "' AND '" & s5 & "'", "SUM(IFNULL(NILAI1,0))", "")
                    dNilai2 = GetFieldValue("LLABARUGI_GL", "UID='" & sUserName & "' AND TIPE=1 AND LEVEL" & s1 & " BETWEEN '" & s4 & "' AND '" & s5 & "'", "SUM(IFNULL(NILAI2,0))", "")
                    dNilai3 = GetFieldValue("LLABARUGI_GL", "UID='" & sUserName & "' AND TIPE=1 AND LEVEL" & s1 & " BETWEEN '" & s4 & "' AND '" & s5 & "'", "SUM(IFNULL(NILAI3,0))", "")

                    ' The total is written back by URUT1 and URUT2 rather than by code, so those
                    ' two values must identify a single row for the user; any duplicate pair
                    ' receives the same figures. InvariantCulture keeps '.' as the decimal point
                    ' in the SQL text.
                    ExecuteSQL("UPDATE LLABARUGI_GL SET NILAI1='" & dNilai1.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',NILAI2='" & dNilai2.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',NILAI3='" & dNilai3.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE UID='" & sUserName & "' AND URUT1='" & iURUT_1 & "' AND URUT2='" & iURUT_2 & "'")
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    frmProgress.lblInfo.Text = sNPerkiraan
                    frmProgress.lblInfo.Update()
                Next
            End If

            ' Result inputs are found by NPERKIRAAN text, which holds the template KET, so these
            ' labels must match the template exactly. Worked example: sales 1000 less cost 600
            ' gives 400; less operating 150 gives 250; plus outside items 20 gives 270; less tax
            ' 30 gives 240.
            Dim dTOTAL_PENJUALAN As Double = GetFieldValue("LLABARUGI_GL", "UID='" & sUserName & "' AND NPERKIRAAN='TOTAL PENJUALAN'", "IFNULL(NILAI1,0)", "")
            Dim dTOTAL_HPP As Double = GetFieldValue("LLABARUGI_GL", "UID='" & sUserName & "' AND NPERKIRAAN='TOTAL HARGA POKOK PENJUALAN'", "IFNULL(NILAI1,0)", "")
            Dim dLABA_KOTOR_PENJUALAN As Double = dTOTAL_PENJUALAN - dTOTAL_HPP
            Dim dTOTAL_BO As Double = GetFieldValue("LLABARUGI_GL", "UID='" & sUserName & "' AND NPERKIRAAN='TOTAL BIAYA OPERASIONAL'", "IFNULL(NILAI1,0)", "")
            Dim dLaba_Setelah_BO As Double = dLABA_KOTOR_PENJUALAN - dTOTAL_BO
            Dim dTotal_Diluar_Usaha As Double = GetFieldValue("LLABARUGI_GL", "UID='" & sUserName & "' AND NPERKIRAAN='TOTAL PENDAPATAN/BIAYA DILUAR USAHA'", "IFNULL(NILAI1,0)", "")
            ' The 'TOTAL PENDAPATAN/BIAYA DILUAR USAHA' value is added while operating and tax
            ' totals are subtracted. Its sign in the account rows therefore decides whether it
            ' raises or lowers the result.
            Dim dLaba_Sebelum_Pajak As Double = dLaba_Setelah_BO + dTotal_Diluar_Usaha
            Dim dTotal_Pajak As Double = GetFieldValue("LLABARUGI_GL", "UID='" & sUserName & "' AND NPERKIRAAN='TOTAL PAJAK'", "IFNULL(NILAI1,0)", "")
            Dim dLaba_Setelah_Pajak As Double = dLaba_Sebelum_Pajak - dTotal_Pajak


            ' Only NILAI1 of the four result rows is written; their NILAI2 and NILAI3 keep the
            ' zeros from the template copy.
            ExecuteSQL("UPDATE LLABARUGI_GL SET NILAI1='" & dLABA_KOTOR_PENJUALAN.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE UID='" & sUserName & "' AND NPERKIRAAN='LABA KOTOR PENJUALAN'")
            ExecuteSQL("UPDATE LLABARUGI_GL SET NILAI1='" & dLaba_Setelah_BO.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE UID='" & sUserName & "' AND NPERKIRAAN='LABA SETELAH BIAYA OPERASIONAL'")
            ExecuteSQL("UPDATE LLABARUGI_GL SET NILAI1='" & dLaba_Sebelum_Pajak.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE UID='" & sUserName & "' AND NPERKIRAAN='LABA SEBELUM PAJAK'")
            ExecuteSQL("UPDATE LLABARUGI_GL SET NILAI1='" & dLaba_Setelah_Pajak.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE UID='" & sUserName & "' AND NPERKIRAAN='LABA BERSIH SETELAH PAJAK'")

            ' Upsert keyed only on month and year of BLN, so any day within the month matches an
            ' existing row.
            Dim ADA As Boolean = bValidFieldValue("TLR_DITAHAN", "MONTH(BLN)='" & dTGL.Month & "' AND YEAR(BLN)='" & dTGL.Year & "'")
            If ADA = True Then
                ' The UPDATE sets DEBET on every TLR_DITAHAN row dated in that month, including
                ' rows HitungDeviden inserted there. KREDIT and KET stay as they were.
                ExecuteSQL("UPDATE TLR_DITAHAN SET DEBET='" & dLaba_Setelah_Pajak.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE MONTH(BLN)='" & dTGL.Month & "' AND YEAR(BLN)='" & dTGL.Year & "'")
            Else
                ' A new month row is dated on the month's last day, for example the 30th for month
                ' 4, with KREDIT 0 and KET 'LABA RUGI'.
                ExecuteSQL("INSERT INTO TLR_DITAHAN(BLN,DEBET,KREDIT,KET) VALUES ('" & dTGL.Year & "/" & dTGL.Month & "/" & Date.DaysInMonth(dTGL.Year, dTGL.Month) & "','" & dLaba_Setelah_Pajak.ToString(System.Globalization.CultureInfo.InvariantCulture) & "','0','LABA RUGI')")
            End If

            ' Refreshing after each month lets the grid show progress during a multi-month run.
            RefreshGrid()

        Catch ex As Exception
            ' A failure ends this month only: the caller's loop continues with the next month, and
            ' the scratch rows keep whatever state they had reached.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' For the given date range, replaces the TLR_DITAHAN rows that carry a KREDIT with one row per
    ''' posting to sPERKIRAAN. Postings come from neraca saldo, cash, journal and fixed-entry
    ''' tables. Each posting is stored with DEBET 0 and KREDIT equal to its DEBET minus KREDIT,
    ''' dated by the posting and labelled with its KET_BB.
    ''' </summary>
    Private Sub HitungDeviden(dTGL_d As Date, dTGL_s As Date, sPERKIRAAN As String)
        Try

            ' Deleting first keeps repeated runs over the same range from doubling up. Rows with
            ' KREDIT 0, such as the month rows HitungLR_Berjalan inserts, survive. A posting whose
            ' debit equals its credit is inserted with KREDIT 0, so this delete will not remove it
            ' on a later run.
            sSQL = "DELETE FROM TLR_DITAHAN WHERE DATE(BLN) BETWEEN '" & dTGL_d.ToString("yyyy/MM/dd") & "' AND '" & dTGL_s.ToString("yyyy/MM/dd") & "' AND KREDIT<>0"
            ExecuteSQL(sSQL)

            ' Neraca saldo rows are summed per KET_BB, TGL, NOBUK, REF, DC and account, and the
            ' literal 'NERACA SALDO' is put in NO_FAKTUR.
            sSQL = "SELECT KET_BB,TGL,'NERACA SALDO' AS NO_FAKTUR,REF,DC,SUM(DEBET) AS DEBET,SUM(KREDIT) AS KREDIT,PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TNERACASALDO" & vbCrLf
            sSQL &= "WHERE DATE(TGL) BETWEEN '" & dTGL_d.ToString("yyyy/MM/dd") & "' AND '" & dTGL_s.ToString("yyyy/MM/dd") & "' AND PERKIRAAN='" & sPERKIRAAN & "'" & vbCrLf
            sSQL &= "GROUP BY KET_BB, TGL, NOBUK, REF, DC, PERKIRAAN" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            ' Cash lines are taken one by one here, without SUM. This branch books on the header
            ' account and prefixes KET_BB with 'KAS MASUK - ' or 'KAS KELUAR - ' by JKAS. The next
            ' branch books on each line account with the line's own KET.
            sSQL &= "SELECT CASE WHEN A.JKAS='M' THEN CONCAT('KAS MASUK - ',B.KET) ELSE CONCAT('KAS KELUAR - ',B.KET) END AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,CASE WHEN A.JKAS='M' THEN 'D' ELSE 'C' END AS DC,CASE WHEN A.JKAS='M' THEN B.JUMLAH ELSE 0 END AS DEBET,CASE WHEN A.JKAS='M' THEN 0 ELSE B.JUMLAH END AS KREDIT,A.PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TKASA A INNER JOIN TKASB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPERKIRAAN ON A.PERKIRAAN=MPERKIRAAN.KODE WHERE DATE(A.TGL) BETWEEN '" & dTGL_d.ToString("yyyy/MM/dd") & "' AND '" & dTGL_s.ToString("yyyy/MM/dd") & "' AND A.PERKIRAAN='" & sPERKIRAAN & "'" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT B.KET AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,Case When A.JKAS='K' THEN 'D' ELSE 'C' END AS DC,CASE WHEN A.JKAS='K' THEN B.JUMLAH ELSE 0 END AS DEBET,CASE WHEN A.JKAS='K' THEN 0 ELSE B.JUMLAH END AS KREDIT,B.PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TKASA A INNER JOIN TKASB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPERKIRAAN ON B.PERKIRAAN=MPERKIRAAN.KODE WHERE DATE(A.TGL) BETWEEN '" & dTGL_d.ToString("yyyy/MM/dd") & "' AND '" & dTGL_s.ToString("yyyy/MM/dd") & "' AND B.PERKIRAAN='" & sPERKIRAAN & "'" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            ' Journal lines are summed per line text, date, voucher, account, reference and DC, so
            ' identical lines of one voucher merge.
            sSQL &= "SELECT B.KET As KET_BB,A.TGL,A.VOUCHER As NO_FAKTUR,A.REF,B.DC,SUM(B.DEBET) As DEBET,SUM(B.KREDIT) As KREDIT,B.PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TJURNALUMUMA A INNER JOIN TJURNALUMUMB B On A.VOUCHER=B.VOUCHER INNER JOIN MPERKIRAAN On B.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            sSQL &= "WHERE DATE(A.TGL) BETWEEN '" & dTGL_d.ToString("yyyy/MM/dd") & "' AND '" & dTGL_s.ToString("yyyy/MM/dd") & "' AND B.PERKIRAAN='" & sPERKIRAAN & "'" & vbCrLf
            sSQL &= "GROUP BY B.KET, A.TGL, A.VOUCHER, B.PERKIRAAN, A.REF, B.DC" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            ' Fixed entries are handled as in HitungLR_Berjalan: the amount is a debit on ACC_DB
            ' and, in the next branch, a credit on ACC_CR for each period in range.
            sSQL &= "SELECT A.KET As KET_BB,B.PERIOD As TGL,A.KODE As NO_FAKTUR,'' AS REF,MPERKIRAAN.SALDO_NORMAL AS DC,A.NILAI AS DEBET,0 AS KREDIT,ACC_DB AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TFIXEDULANGA A INNER JOIN TFIXEDULANGB B ON A.KODE=B.KODE INNER JOIN MPERKIRAAN ON A.ACC_DB=MPERKIRAAN.KODE" & vbCrLf
            sSQL &= "WHERE DATE(B.PERIOD) BETWEEN '" & dTGL_d.ToString("yyyy/MM/dd") & "' AND '" & dTGL_s.ToString("yyyy/MM/dd") & "' AND ACC_DB='" & sPERKIRAAN & "'" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT A.KET As KET_BB,B.PERIOD As TGL,A.KODE As NO_FAKTUR,'' AS REF,MPERKIRAAN.SALDO_NORMAL AS DC,0 AS DEBET,A.NILAI AS KREDIT,ACC_CR AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TFIXEDULANGA A INNER JOIN TFIXEDULANGB B ON A.KODE=B.KODE INNER JOIN MPERKIRAAN ON A.ACC_CR=MPERKIRAAN.KODE" & vbCrLf
            sSQL &= "WHERE DATE(B.PERIOD) BETWEEN '" & dTGL_d.ToString("yyyy/MM/dd") & "' AND '" & dTGL_s.ToString("yyyy/MM/dd") & "' AND ACC_CR='" & sPERKIRAAN & "'" & vbCrLf

            ' When the union returns nothing, no row is inserted and the grid is not refreshed,
            ' although the delete above has already run.
            Dim adsDVD As DataSet = GetDataSet("DVD", sSQL)
            If adsDVD.Tables("DVD").Rows.Count > 0 Then
                For a As Integer = 0 To adsDVD.Tables("DVD").Rows.Count - 1
                    ' KREDIT is the posting's DEBET minus KREDIT: DEBET 0 with KREDIT 750 stores
                    ' -750, and DEBET 300 stores 300. KET_BB is escaped for the string literal the
                    ' same way as the template text.
                    sSQL = "INSERT INTO TLR_DITAHAN(BLN,DEBET,KREDIT,KET) VALUES ('" & CDate(adsDVD.Tables("DVD").Rows(a)("TGL")).ToString("yyyy/MM/dd") & "',0,'" & (CDbl(adsDVD.Tables("DVD").Rows(a)("DEBET")) - CDbl(adsDVD.Tables("DVD").Rows(a)("KREDIT"))).ToString(System.Globalization.CultureInfo.InvariantCulture) & "','" & adsDVD.Tables("DVD").Rows(a)("KET_BB").ToString.Replace("\", "\\").Replace("'", "''") & "')"
                    ExecuteSQL(sSQL)
                Next
                RefreshGrid()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' This closes on Escape only when the form receives the key. While a child control has focus,
    ''' WinForms routes the key to the form only if KeyPreview is on.
    ''' </summary>
    Private Sub frmProsesLRDitahan_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Returns the stock value on sTGL, given as year/month/day text. The value is the sum of QTY
    ''' times HARGA_BELI over this user's LPERSEDIAANAKHIR rows. Stage one adds serial-numbered
    ''' items and stage two adds TRACKING '2' and '4' items, both into the same table. Errors are
    ''' rethrown, so the caller's handler reports them.
    ''' </summary>
    Private Function HitungPersediaanAwal(sTGL As String) As Double
        ' Both per-user work tables are emptied before every valuation, so successive calls in one
        ' month do not accumulate. These deletes run outside the Try blocks.
        ExecuteSQL("DELETE FROM LPERSEDIAANAKHIR WHERE UID='" & sUserName & "'")
        ExecuteSQL("DELETE FROM LPERSEDIAANAKHIRTemp WHERE UID='" & sUserName & "'")
        Dim sSQL1 As String = ""
        Try
            Dim sSORT1 As String = "''"
            Dim sSORT2 As String = "''"
            ' Serial rows are priced at cost plus markup. JMARKUP 0 treats MARKUP as a percentage
            ' and any other value as a flat amount. HARGA 200 with MARKUP 10 gives 220 as a
            ' percentage or 210 as a flat amount.
            Dim sHARGAJUAL1 As String = "CASE WHEN MBARANG.JMARKUP=0 THEN T1.HARGA+(T1.HARGA*(MBARANG.MARKUP/100)) ELSE T1.HARGA+MBARANG.MARKUP END"

            sSQL1 = ""
            ' Stage one gathers every serial-number movement up to sTGL into LPERSEDIAANAKHIRTemp,
            ' one row per serial with QTY 1. MK 'M' marks inward rows and 'K' outward rows, and
            ' INPOS is later used to find each serial's last movement. JFORM and NFORM only tag
            ' the source document.
            sSQL1 = "INSERT INTO LPERSEDIAANAKHIRTemp(UID,MK,KLP,KODE,NAMA,STD_BELI,STD_JUAL,QTY,SATUAN,TRACKING,JUMLAH,GD,INPOS,SN,BUKTI,RELASI,HARGA_BELI,SORT1,SORT2,TGL) " & vbCrLf
            sSQL1 &= "SELECT '" & sUserName & "',T1.MK,T1.KLP,T1.KODE,MBARANG.NAMA,0 AS STD_BELI,0 AS STD_JUAL,1 AS QTY,MBARANG.SATUAN,1 AS TRACKING,0 AS JUMLAH,T1.GD,T1.INPOS AS INPOS,T1.SN,T1.BUKTI,T1.NRELASI AS RELASI," & sHARGAJUAL1 & " AS HARGA_BELI," & sSORT1 & " AS SORT1," & sSORT2 & " AS SORT2,T1.TGL FROM(" & vbCrLf
            ' Each branch joins the header, line and serial tables of one document kind and keeps
            ' DATE(A.TGL) <= sTGL, so postings on sTGL itself are included.
            sSQL1 &= "select c.SN,'M' AS MK,c.INPOS,'1' AS JFORM,'Persediaan Barang' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TPERSEDIAANAWALA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TPERSEDIAANAWALB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TPERSEDIAANAWALC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            sSQL1 &= "union all" & vbCrLf
            sSQL1 &= "select c.SN,'M' AS MK,c.INPOS,'2' AS JFORM,'Pembelian' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TBELIA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TBELIB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TBELIC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            sSQL1 &= "union all" & vbCrLf
            ' A warehouse transfer appears twice for the same serial: here as 'M' into KE_GD, and
            ' in the 'B' branch below as 'K' out of DR_GD.
            sSQL1 &= "select c.SN,'M' AS MK,c.INPOS,'3' AS JFORM,'Transfer Gudang' AS NFORM,c.NO_NOTA AS BUKTI,A.REF,A.TGL AS TGL,'' AS RELASI,'' AS NRELASI,A.KE_GD,A.KE_GD AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TTRANSFERGUDANGA A inner join TTRANSFERGUDANGB B on A.NO_NOTA=B.NO_NOTA inner join TTRANSFERGUDANGC c on B.NO_NOTA=c.NO_NOTA and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            sSQL1 &= "union all" & vbCrLf
            ' Sales returns price the serial at its HPP_SN instead of the line HARGA.
            sSQL1 &= "select c.SN,'M' AS MK,c.INPOS,'4' AS JFORM,'Retur Penjualan' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,c.HPP_SN AS HARGA,A.KET,C.KLP,C.KODE  from TRETURJUALA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TRETURJUALB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TRETURJUALC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            sSQL1 &= "union all" & vbCrLf
            ' TTUKARSNBELI gives an 'M' row for the new serial SN2 here and a 'K' row for SN_LAMA
            ' in the 'D' branch. TTUKARSNJUAL does the reverse: SN_LAMA comes in below, and SN2
            ' goes out in the 'E' branch.
            sSQL1 &= "select SN2 AS SN,'M' AS MK,INPOS3 AS INPOS,'5' as JFORM,'Tukar Imei Beli - Ganti' AS NFORM,NO_FAKTUR AS BUKTI,REF,TGL AS TGL,SUPP AS RELASI,SUPPLIER AS NRELASI,GD2 AS GD,'' AS GD2,HARGA2 AS HARGA,KET,KLP2,KODE2 FROM TTUKARSNBELI WHERE DATE(TGL) <= '" & sTGL & "'" & vbCrLf
            sSQL1 &= "union all" & vbCrLf
            sSQL1 &= "select SN_LAMA AS SN,'M' AS MK,INPOS2 AS INPOS,'6' as JFORM,'Tukar Imei Jual' AS NFORM,NO_FAKTUR AS BUKTI,REF,TGL AS TGL,PELANGGAN AS RELASI,NPELANGGAN AS NRELASI,GD,'' AS GD2,HARGA,KET,KLP,KODE FROM TTUKARSNJUAL WHERE DATE(TGL) <= '" & sTGL & "'" & vbCrLf
            sSQL1 &= "union all" & vbCrLf
            ' Stock adjustments split on B.MK: 'MASUK' lines give 'M' rows here and 'KELUAR' lines
            ' give 'K' rows in the 'F' branch.
            sSQL1 &= "select c.SN,'M' AS MK,c.INPOS,'7' AS JFORM,'Adjustment Stock Masuk' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,'' AS RELASI,'' AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TADJUSTMENTSTOCKC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where B.MK='MASUK' AND DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            sSQL1 &= "union all" & vbCrLf
            sSQL1 &= "select c.SN,'M' AS MK,c.INPOS,'8' AS JFORM,'Tukar Tambah Masuk' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TTUKARTAMBAHA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TTUKARTAMBAHB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TTUKARTAMBAHC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where B.TIPE_BARANG='M' AND DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            sSQL1 &= "union all" & vbCrLf
            sSQL1 &= "select c.SN,'K' AS MK,c.INPOS,'A' AS JFORM,'Retur Pembelian' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TRETURBELIA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TRETURBELIB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TRETURBELIC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            sSQL1 &= "union all" & vbCrLf
            sSQL1 &= "select c.SN,'K' AS MK,c.INPOS,'B' AS JFORM,'Transfer Gudang' AS NFORM,c.NO_NOTA AS BUKTI,A.REF,A.TGL AS TGL,'' AS RELASI,'' AS NRELASI,A.DR_GD,A.KE_GD AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TTRANSFERGUDANGA A inner join TTRANSFERGUDANGB B on A.NO_NOTA=B.NO_NOTA inner join TTRANSFERGUDANGC c on B.NO_NOTA=c.NO_NOTA and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            sSQL1 &= "union all" & vbCrLf
            sSQL1 &= "select c.SN,'K' AS MK,c.INPOS,'C' AS JFORM,'Penjualan' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TJUALA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TJUALB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TJUALC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            sSQL1 &= "union all" & vbCrLf
            sSQL1 &= "select SN_LAMA AS SN,'K' AS MK,INPOS2 AS INPOS,'D' as JFORM,'Tukar Imei Beli' AS NFORM,NO_FAKTUR AS BUKTI,REF,TGL AS TGL,SUPP AS RELASI,SUPPLIER AS NRELASI,GD,'' AS GD2,HARGA,KET,KLP,KODE FROM TTUKARSNBELI WHERE DATE(TGL) <= '" & sTGL & "'" & vbCrLf
            sSQL1 &= "union all" & vbCrLf
            sSQL1 &= "select SN2 AS SN,'K' AS MK,INPOS3 AS INPOS,'E' as JFORM,'Tukar Imei Jual - Ganti' AS NFORM,NO_FAKTUR AS BUKTI,REF,TGL AS TGL,PELANGGAN AS RELASI,NPELANGGAN AS NRELASI,GD2 AS GD,'' AS GD2,HARGA2 AS HARGA,KET,KLP2,KODE2 FROM TTUKARSNJUAL WHERE DATE(TGL) <= '" & sTGL & "'" & vbCrLf
            sSQL1 &= "union all" & vbCrLf
            sSQL1 &= "select c.SN,'K' AS MK,c.INPOS,'F' AS JFORM,'Adjustment Stock Keluar' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,'' AS RELASI,'' AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TADJUSTMENTSTOCKC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where B.MK='KELUAR' AND DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            sSQL1 &= "union all" & vbCrLf
            sSQL1 &= "select c.SN,'K' AS MK,c.INPOS,'G' AS JFORM,'Tukar Tambah Keluar' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TTUKARTAMBAHA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TTUKARTAMBAHB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TTUKARTAMBAHC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where B.TIPE_BARANG='K' AND DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            sSQL1 &= "union all" & vbCrLf
            ' Received returns split on GANTI_BARANG. When it is empty the serial keeps its KLP
            ' and KODE; otherwise the next branch files it under GANTI_KLP and GANTI_KODE. A NULL
            ' GANTI_BARANG matches neither branch.
            sSQL1 &= "select c.SN,'M' AS MK,c.INPOS,'I' AS JFORM,'Terima Retur' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TTERIMARETURA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TTERIMARETURB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TTERIMARETURC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & sTGL & "' AND C.GANTI_BARANG='' " & vbCrLf
            sSQL1 &= "union all" & vbCrLf
            sSQL1 &= "select c.SN,'M' AS MK,c.INPOS,'I' AS JFORM,'Terima Retur' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.GANTI_KLP AS KLP,C.GANTI_KODE AS KODE from TTERIMARETURA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TTERIMARETURB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TTERIMARETURC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & sTGL & "' AND C.GANTI_BARANG<>'' " & vbCrLf
            sSQL1 &= "union all" & vbCrLf
            sSQL1 &= "select c.SN,'K' AS MK,c.INPOS,'J' AS JFORM,'Ganti Retur' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TGANTIRETURA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TGANTIRETURB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TGANTIRETURC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & sTGL & "' AND C.GANTI_BARANG='' " & vbCrLf
            sSQL1 &= "union all" & vbCrLf
            sSQL1 &= "select c.SN,'K' AS MK,c.INPOS,'J' AS JFORM,'Ganti Retur' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.GANTI_KLP AS KLP,C.GANTI_KODE AS KODE from TGANTIRETURA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TGANTIRETURB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TGANTIRETURC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & sTGL & "' AND C.GANTI_BARANG<>'' " & vbCrLf
            sSQL1 &= "union all" & vbCrLf
            sSQL1 &= "select c.SN,'K' AS MK,c.INPOS,'A2' AS JFORM,'Retur Service Supplier' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TRETURBELI2A A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TRETURBELI2B B on A.NO_FAKTUR=B.NO_FAKTUR inner join TRETURBELI2C c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            sSQL1 &= "union all" & vbCrLf
            sSQL1 &= "select c.SN,'M' AS MK,c.INPOS,'4A' AS JFORM,'Retur Service Pelanggan' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,c.HPP_SN AS HARGA,A.KET,C.KLP,C.KODE  from TRETURJUAL2A A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TRETURJUAL2B B on A.NO_FAKTUR=B.NO_FAKTUR inner join TRETURJUAL2C c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            sSQL1 &= "union all" & vbCrLf
            ' A received service return emits a 'K' row for the returned serial only when it
            ' differs from SN. The next branch always adds an 'M' row for SN.
            sSQL1 &= "select b.SN_RETUR AS SN,'K' AS MK,b.INPOS_RETUR AS INPOS,'K1' AS JFORM,'Terima Service Supplier (Imei Retur)' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,b.GD_RETUR AS GD,'' AS GD2,B.HARGA_RETUR AS HARGA,A.KET,b.KLP_RETUR AS KLP,b.KODE_RETUR AS KODE from TTERIMARETUR2A A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TTERIMARETUR2B B on A.NO_FAKTUR=B.NO_FAKTUR where DATE(A.TGL) <= '" & sTGL & "' and b.SN_RETUR<>b.SN" & vbCrLf
            sSQL1 &= "union all" & vbCrLf
            sSQL1 &= "select b.SN,'M' AS MK,b.INPOS,'K2' AS JFORM,'Terima Service Supplier (Imei Ganti)' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,b.KLP,b.KODE from TTERIMARETUR2A A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TTERIMARETUR2B B on A.NO_FAKTUR=B.NO_FAKTUR where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            sSQL1 &= "union all" & vbCrLf
            sSQL1 &= "select b.SN,'K' AS MK,b.INPOS,'M1' AS JFORM,'Terima Uang Service' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,b.GD,'' AS GD2,B.NILAI_RETUR AS HARGA,A.KET,b.KLP,b.KODE from TTERIMAUANGA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TTERIMAUANGB B on A.NO_FAKTUR=B.NO_FAKTUR where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            sSQL1 &= "union all" & vbCrLf
            sSQL1 &= "select b.SN,'K' AS MK,b.INPOS,'N1' AS JFORM,'Potong Nota Supplier' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,b.GD,'' AS GD2,B.NILAI_RETUR AS HARGA,A.KET,b.KLP,b.KODE from TPOTONGNOTA1A A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TPOTONGNOTA1B B on A.NO_FAKTUR=B.NO_FAKTUR where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            sSQL1 &= "union all" & vbCrLf
            ' L1, M2 and N2 take MK from the document's MK_RETUR column; L1 also requires
            ' GANTI_LANGSUNG 'Y' and differing serials. Any MK value other than 'M' or 'K' is
            ' dropped by the outer filter.
            sSQL1 &= "select b.SN_RETUR AS SN,b.MK_RETUR AS MK,b.INPOS_RETUR AS INPOS,'L1' AS JFORM,'Ganti Service Pelanggan (Imei Retur)' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,b.GD_RETUR AS GD,'' AS GD2,B.HPP_RETUR AS HARGA,A.KET,b.KLP_RETUR AS KLP,b.KODE_RETUR AS KODE from TGANTIRETUR2A A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TGANTIRETUR2B B on A.NO_FAKTUR=B.NO_FAKTUR where DATE(A.TGL) <= '" & sTGL & "' AND B.GANTI_LANGSUNG='Y' and b.SN_RETUR<>b.SN" & vbCrLf
            sSQL1 &= "union all" & vbCrLf
            sSQL1 &= "select b.SN,'K' AS MK,b.INPOS,'L2' AS JFORM,'Ganti Service Pelanggan (Imei Ganti)' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,b.KLP,b.KODE from TGANTIRETUR2A A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TGANTIRETUR2B B on A.NO_FAKTUR=B.NO_FAKTUR where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            sSQL1 &= "union all" & vbCrLf
            sSQL1 &= "select b.SN,b.MK_RETUR AS MK,b.INPOS,'M2' AS JFORM,'Ganti Uang Service' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,b.GD,'' AS GD2,B.NILAI_RETUR AS HARGA,A.KET,b.KLP,b.KODE from TGANTIUANGA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TGANTIUANGB B on A.NO_FAKTUR=B.NO_FAKTUR where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            sSQL1 &= "union all" & vbCrLf
            sSQL1 &= "select b.SN,b.MK_RETUR AS MK,b.INPOS,'N2' AS JFORM,'Potong Nota Pelanggan' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,b.GD,'' AS GD2,B.NILAI_RETUR AS HARGA,A.KET,b.KLP,b.KODE from TPOTONGNOTA2A A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TPOTONGNOTA2B B on A.NO_FAKTUR=B.NO_FAKTUR where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            ' These service-document branches are added only when sVERSI is one of the two listed
            ' service versions. Other versions value stock without them.
            Select Case sVERSI
                Case eVersi.CalrivanService, eVersi.GARRITROService
                    sSQL1 &= "union all" & vbCrLf
                    sSQL1 &= "select A.SN,'M' AS MK,A.INPOS,'S4' AS JFORM,'Potong Nota Service Pelanggan' AS NFORM,A.NO_FAKTUR AS BUKTI,'' AS REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,A.GD,'' AS GD2,NILAI_SR AS HARGA,A.KET1 AS KET,A.KLP,A.KODE from TPOTONGNOTASERVICE A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE WHERE A.STOCK='Y' AND DATE(A.TGL) <= '" & sTGL & "'"
                    sSQL1 &= "union all" & vbCrLf
                    sSQL1 &= "select A.SN,'K' AS MK,A.INPOS,'S4B' AS JFORM,'Potong Nota Service Supplier' AS NFORM,A.NO_FAKTUR AS BUKTI,'' AS REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,A.GD,'' AS GD2,NILAI_PR AS HARGA,A.KET1 AS KET,A.KLP,A.KODE from TPOTONGNOTASERVICE2 A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE WHERE A.STOCK='Y' AND DATE(A.TGL) <= '" & sTGL & "'"
                    sSQL1 &= "union all" & vbCrLf
                    sSQL1 &= "select SN AS SN,'M' AS MK,INPOS AS INPOS,'S5' as JFORM,'Swap Stock Service' AS NFORM,NO_FAKTUR AS BUKTI,'' AS REF,TGL AS TGL,TERIMA AS RELASI,(SELECT NAMA FROM MPELANGGAN WHERE KODE=TERIMA) AS NRELASI,GD,'' AS GD2,HPP_PLUS AS HARGA,KET1 AS KET,KLP,KODE FROM TSWAPSTOCKSERVICE WHERE IFNULL(KIRIM,'N')='N' AND DATE(TGL) <= '" & sTGL & "'" & vbCrLf
                    sSQL1 &= "union all" & vbCrLf
                    sSQL1 &= "select SN2 AS SN,'K' AS MK,INPOS3 AS INPOS,'S5B' as JFORM,'Swap Stock Service - Tukar' AS NFORM,NO_FAKTUR AS BUKTI,'' AS REF,TGL AS TGL,TERIMA AS RELASI,(SELECT NAMA FROM MPELANGGAN WHERE KODE=TERIMA) AS NRELASI,GD2 AS GD,'' AS GD2,HPP_MIN AS HARGA,KET1 AS KET,KLP2,KODE2 FROM TSWAPSTOCKSERVICE WHERE DATE(TGL) <= '" & sTGL & "'" & vbCrLf
                    sSQL1 &= "union all" & vbCrLf
                    ' Service items returned with MILIK_SENDIRI 'Y' come back in as 'M' when there
                    ' is no swap serial SN2. When SN2 is set, the original SN goes out as 'K' and
                    ' the 'S6B' branch brings SN2 in.
                    sSQL1 &= "select B.SN AS SN,'M' AS MK,B.INPOS,'S6' AS JFORM,'Service Kembali' AS NFORM,B.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,0 AS HARGA,A.KET,B.KLP,B.KODE from TKEMBALISERVICEA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TKEMBALISERVICEB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MILIK_SENDIRI='Y' AND IFNULL(B.SN2,'')='' AND DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
                    sSQL1 &= "union all" & vbCrLf
                    sSQL1 &= "select B.SN AS SN,'K' AS MK,B.INPOS,'S6' AS JFORM,'Service Kembali' AS NFORM,B.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,0 AS HARGA,A.KET,B.KLP,B.KODE from TKEMBALISERVICEA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TKEMBALISERVICEB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MILIK_SENDIRI='Y' AND IFNULL(B.SN2,'')<>'' AND DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
                    sSQL1 &= "union all" & vbCrLf
                    sSQL1 &= "select B.SN2 AS SN,'M' AS MK,B.INPOS2 AS INPOS,'S6B' AS JFORM,'Service Kembali - SWAP' AS NFORM,B.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,NILAI_HPP AS HARGA,A.KET,B.KLP,B.KODE from TKEMBALISERVICEA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TKEMBALISERVICEB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MILIK_SENDIRI='Y' AND B.SN2<>'' AND DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            End Select
            ' The inner join to MBARANG on KLP and KODE drops movements whose item is missing
            ' there. Only MK values 'M' and 'K' are kept.
            sSQL1 &= ") T1 INNER JOIN MBARANG ON T1.KLP=MBARANG.KLP AND T1.KODE=MBARANG.KODE WHERE T1.MK IN ('M','K') " & vbCrLf
            ExecuteSQL(sSQL1)

            sSQL = "INSERT INTO LPERSEDIAANAKHIR(UID,MK,KLP,KODE,NAMA,STD_BELI,STD_JUAL,QTY,SATUAN,TRACKING,JUMLAH,GD,INPOS,SN,BUKTI,RELASI,HARGA_BELI,SORT1,SORT2,TGL) " & vbCrLf
            ' Keeps, for each serial, the row with the highest INPOS, and only when that row is
            ' 'M'. A serial sold and then returned is in stock if the return carries the top
            ' INPOS; one whose top row is a sale is left out. If two rows share a serial's top
            ' INPOS, both pass the join.
            sSQL &= "SELECT '" & sUserName & "',A.MK,A.KLP,A.KODE,A.NAMA,A.STD_BELI,A.STD_JUAL,A.QTY,A.SATUAN,A.TRACKING,A.JUMLAH,A.GD,A.INPOS,A.SN,A.BUKTI,A.RELASI,A.HARGA_BELI,A.SORT1,A.SORT2,A.TGL FROM LPERSEDIAANAKHIRTemp AS A INNER JOIN (SELECT SN,MAX(INPOS) AS INPOS FROM LPERSEDIAANAKHIRTemp WHERE UID='" & sUserName & "' GROUP BY SN) AS B ON A.SN=B.SN AND A.INPOS=B.INPOS WHERE A.MK='M' AND A.UID='" & sUserName & "'"
            ExecuteSQL(sSQL)
        Catch ex As Exception
            Throw
        End Try

        Try
            Dim sSORT1 As String = "''"
            Dim sSORT2 As String = "''"
            ' Stage two prices items at average cost JUMLAH/QTY_HPP plus the same markup rule, and
            ' QTY_HPP 0 yields 0 before any division. JUMLAH 500 over QTY_HPP 10 gives 50, or 55
            ' with a 10 percent markup.
            Dim sHARGAJUAL2 As String = "CASE WHEN T1.QTY_HPP=0 THEN 0 WHEN MBARANG.JMARKUP=0 THEN (T1.JUMLAH/T1.QTY_HPP)+((T1.JUMLAH/T1.QTY_HPP)*(MBARANG.MARKUP/100)) ELSE (T1.JUMLAH/T1.QTY_HPP)+MBARANG.MARKUP END"

            sSQL1 = ""
            ' Stage two writes directly into LPERSEDIAANAKHIR, one row per item, warehouse and
            ' tracking, with '-' for INPOS, SN, BUKTI and RELASI and no TGL. TRACKING '4' rows get
            ' HARGA_BELI 1 because their QTY already holds a money amount, so QTY times price
            ' equals that amount.
            sSQL1 = "INSERT INTO LPERSEDIAANAKHIR(UID,MK,KLP,KODE,NAMA,STD_BELI,STD_JUAL,QTY,SATUAN,TRACKING,JUMLAH,GD,INPOS,SN,BUKTI,RELASI,HARGA_BELI,SORT1,SORT2) " & vbCrLf
            sSQL1 &= "SELECT '" & sUserName & "','M' AS MK,T1.KLP,T1.KODE,T1.NAMA,MBARANG.HBELI AS STD_BELI,MBARANG.HJUAL AS STD_JUAL,T1.QTY,MBARANG.SATUAN,T1.TRACKING,T1.JUMLAH,T1.GD,'-' AS INPOS,'-' AS SN,'-' AS BUKTI,'-' AS RELASI,CASE WHEN T1.TRACKING='4' THEN 1 ELSE " & sHARGAJUAL2 & " END AS HARGA_BELI," & sSORT1 & " AS SORT1," & sSORT2 & " AS SORT2 FROM(" & vbCrLf
            ' T2 lists signed movements. Incoming documents add quantity, QTY_HPP and cost;
            ' outgoing ones subtract quantity with QTY_HPP and JUMLAH at 0, so only incoming rows
            ' shape the average. Buying 10 for 500 and selling 4 leaves QTY 6 at 50, worth 300
            ' before markup.
            sSQL1 &= "SELECT T2.KLP,T2.KODE,NAMA,SUM(T2.QTY) AS QTY,T2.GD,T2.TRACKING,SUM(QTY_HPP) AS QTY_HPP,SUM(T2.JUMLAH) AS JUMLAH FROM(" & vbCrLf
            'Pembelian
            sSQL1 &= "SELECT A.CABANG,A.TGL,'BELI' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE B.QTY END AS QTY_HPP,B.HARGA*B.QTY AS JUMLAH FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4') " & vbCrLf
            sSQL1 &= "" & vbCrLf
            sSQL1 &= "UNION ALL" & vbCrLf
            sSQL1 &= "SELECT A.CABANG,A.TGL,'BELI' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE B.QTY END AS QTY_HPP,B.HARGA*B.QTY AS JUMLAH FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            sSQL1 &= "" & vbCrLf
            sSQL1 &= "UNION ALL" & vbCrLf
            ' Sales returns add their TOTAL to JUMLAH rather than HARGA times QTY.
            sSQL1 &= "SELECT A.CABANG,A.TGL,'RJUAL' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE B.QTY END AS QTY_HPP,B.TOTAL AS JUMLAH FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            sSQL1 &= "" & vbCrLf
            'Transfer Gudang Masuk
            sSQL1 &= "UNION ALL" & vbCrLf
            ' Transfers count only once USER_TERIMA is filled, and are summed per date, branch,
            ' destination warehouse and item. The 'MINUS' branch below removes the same quantity
            ' from DR_GD with no cost.
            sSQL1 &= "SELECT A.CABANG,A.TGL,'PLUS' AS MK,A.KE_GD,CASE WHEN B.TRACKING='4' THEN SUM(B.TOTAL) ELSE SUM(B.QTY) END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE SUM(B.QTY) END AS QTY_HPP,SUM(B.TOTAL) AS JUMLAH FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE IFNULL(A.USER_TERIMA,'')<>'' AND B.TRACKING IN ('2','4')" & vbCrLf
            sSQL1 &= "GROUP BY A.TGL,A.CABANG,A.KE_GD,B.KLP,B.KODE,B.NAMA" & vbCrLf
            sSQL1 &= "" & vbCrLf
            'Adjustement Stock Masuk
            sSQL1 &= "UNION ALL" & vbCrLf
            sSQL1 &= "SELECT A.CABANG,A.TGL,'PLUS' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE B.QTY END AS QTY_HPP,B.HARGA*B.QTY AS JUMLAH FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MK='MASUK' AND B.TRACKING IN ('2','4')" & vbCrLf
            sSQL1 &= "" & vbCrLf
            'Penjualan
            sSQL1 &= "UNION ALL" & vbCrLf
            ' Sales subtract quantity. For TRACKING '4' they subtract HPP times QTY less
            ' NILAI_DISC, which is a value rather than a count.
            sSQL1 &= "SELECT A.CABANG,A.TGL,'JUAL' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN ((B.HPP*B.QTY)-B.NILAI_DISC)*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            sSQL1 &= "" & vbCrLf
            'RETUR BELI
            sSQL1 &= "UNION ALL" & vbCrLf
            sSQL1 &= "SELECT A.CABANG,A.TGL,'RBELI' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TRETURBELIA A INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            sSQL1 &= "" & vbCrLf
            'Transfer Gudang Keluar
            sSQL1 &= "UNION ALL" & vbCrLf
            sSQL1 &= "SELECT A.CABANG,A.TGL,'MINUS' AS MK,A.DR_GD,CASE WHEN B.TRACKING='4' THEN SUM(B.TOTAL)*-1 ELSE SUM(B.QTY)*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE IFNULL(A.USER_TERIMA,'')<>'' AND B.TRACKING IN ('2','4')" & vbCrLf
            sSQL1 &= "GROUP BY A.TGL,A.CABANG,A.DR_GD,B.KLP,B.KODE,B.NAMA" & vbCrLf
            sSQL1 &= "" & vbCrLf
            'Adjustement Stock Keluar
            sSQL1 &= "UNION ALL" & vbCrLf
            sSQL1 &= "SELECT A.CABANG,A.TGL,'MINUS' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MK='KELUAR' AND B.TRACKING IN ('2','4')" & vbCrLf
            sSQL1 &= "" & vbCrLf
            'Terima Retur
            sSQL1 &= "UNION ALL" & vbCrLf
            sSQL1 &= "SELECT A.CABANG,A.TGL,'TERIMA' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE B.QTY END AS QTY_HPP,B.HARGA*B.QTY AS JUMLAH FROM TTERIMARETURA A INNER JOIN TTERIMARETURB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            sSQL1 &= "" & vbCrLf
            'Ganti Retur
            sSQL1 &= "UNION ALL" & vbCrLf
            sSQL1 &= "SELECT A.CABANG,A.TGL,'GANTI' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TGANTIRETURA A INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            sSQL1 &= "" & vbCrLf
            sSQL1 &= "UNION ALL" & vbCrLf
            ' Paid POS invoices (STATUS 'BAYAR') subtract quantity and are always treated as
            ' TRACKING '2' with CABANG '00', regardless of the item's own tracking.
            sSQL1 &= "SELECT '00' AS CABANG,A.TGL,'POS' AS MK,B.GD,B.QTY*-1 AS QTY,B.KLP,B.KODE,B.NAMA,'2' AS TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TPOSA A INNER JOIN TPOSB B ON A.INV=B.INV WHERE A.STATUS='BAYAR' " & vbCrLf
            Select Case sVERSI
                Case eVersi.CalrivanService, eVersi.GARRITROService
                    sSQL1 &= "UNION ALL" & vbCrLf
                    ' Service hand-backs subtract stock only in the two service versions, as in
                    ' stage one.
                    sSQL1 &= "SELECT A.CABANG,A.TGL,'MINUS' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TPENGEMBALIANSERVICEA A INNER JOIN TPENGEMBALIANSERVICEC B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            End Select
            sSQL1 &= "" & vbCrLf
            sSQL1 &= "UNION ALL" & vbCrLf
            sSQL1 &= "SELECT A.CABANG,A.TGL,'RBELI' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TRETURBELI2A A INNER JOIN TRETURBELI2B B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            sSQL1 &= "" & vbCrLf
            sSQL1 &= "UNION ALL" & vbCrLf
            sSQL1 &= "SELECT A.CABANG,A.TGL,'RJUAL' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE B.QTY END AS QTY_HPP,B.TOTAL AS JUMLAH FROM TRETURJUAL2A A INNER JOIN TRETURJUAL2B B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            sSQL1 &= "" & vbCrLf
            sSQL1 &= "UNION ALL" & vbCrLf
            ' Received service-return lines add quantity without cost, and the replacement branch
            ' below subtracts quantity the same way.
            sSQL1 &= "SELECT '' AS CABANG,A.TGL,'TERIMA' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TTERIMARETUR2A A INNER JOIN TTERIMARETUR2C B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            sSQL1 &= "" & vbCrLf
            'Terima Retur Service Ganti
            sSQL1 &= "UNION ALL" & vbCrLf
            sSQL1 &= "SELECT '' AS CABANG,A.TGL,'TERIMA' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TGANTIRETUR2A A INNER JOIN TGANTIRETUR2C B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            sSQL1 &= "" & vbCrLf
            ' The date cut-off is applied once to the combined rows, so every branch counts
            ' movements dated on or before sTGL.
            sSQL1 &= ") T2 WHERE DATE(T2.TGL)<='" & sTGL & "' " & vbCrLf
            ' Grouping by KLP, KODE, NAMA, GD and TRACKING gives one row per item per warehouse.
            ' An item whose NAMA differs between documents splits into separate rows.
            sSQL1 &= "GROUP BY T2.KLP,T2.KODE,T2.NAMA,T2.GD,T2.TRACKING" & vbCrLf
            sSQL1 &= ") T1" & vbCrLf
            ' MBARANG supplies HBELI, HJUAL, SATUAN and the markup settings used in the price
            ' expression above. Items missing from MBARANG drop out.
            sSQL1 &= "INNER JOIN MBARANG ON T1.KLP=MBARANG.KLP AND T1.KODE=MBARANG.KODE" & vbCrLf

            ExecuteSQL(sSQL1)

        Catch ex As Exception
            Throw
        End Try

        ' Rows with QTY 0 are skipped. Negative quantities remain and lower the total, while each
        ' in-stock serial row adds its marked-up price once.
        Dim dTOTAL As Double = GetFieldValue("LPERSEDIAANAKHIR", "QTY<>0 AND UID='" & sUserName & "'", "IFNULL(SUM(QTY*HARGA_BELI),0)", "")
        Return dTOTAL
    End Function

    ''' <summary>
    ''' Builds, without running it, SQL text listing trading-document postings to sPERKIRAAN in the
    ''' columns KET_BB, TGL, NO_FAKTUR, REF, DC, DEBET, KREDIT, PERKIRAAN, SUB_PERKIRAAN and KET2.
    ''' sTGL is a raw SQL condition pasted into every branch, so it must refer to header alias A,
    ''' for example MONTH(A.TGL)=4. Each branch takes its account from a mapping column of
    ''' MKLPBARANG, MSUPPLIER, MPELANGGAN or MTIPEBAYAR.
    ''' </summary>
    Private Function StringNeracaTradingBB(sTGL As String, sPERKIRAAN As String) As String
        ' This local sSQL shadows the shared field, so building the text here leaves any query the
        ' caller holds in sSQL untouched.
        Dim sSQL As String = ""
        ' Most branches are wrapped in X1 and summed per description, date, document, reference,
        ' DC and account. Several lines of one invoice to the same account therefore collapse into
        ' one row.
        sSQL &= "SELECT X1.KET_BB,X1.TGL,X1.NO_FAKTUR,X1.REF,X1.DC,SUM(X1.DEBET) AS DEBET,SUM(X1.KREDIT) AS KREDIT,X1.PERKIRAAN,X1.SUB_PERKIRAAN,X1.KET2 FROM( " & vbCrLf
        sSQL &= "SELECT 'PERSEDIAAN AWAL' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.TOTAL AS DEBET,0 AS KREDIT,C.AC_PERSEDIAAN AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE " & sTGL & " AND C.AC_PERSEDIAAN='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        ' Opening payables put SALDO on the KREDIT side of the supplier's AC_HUTANG here, and of
        ' AC_HUTANGAWAL in the branch after next.
        sSQL &= "SELECT CONCAT('HUTANG DAGANG AWAL',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,A.SALDO AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM THUTANGDAGANGAWAL A INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE WHERE " & sTGL & " AND C.AC_HUTANG='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        ' Payment lines are routed by the first three characters of NO_FAKTUR: 'AP-' here, and
        ' 'PI-', 'ST-' and in note form 'TU-' further down, each against AC_HUTANG.
        sSQL &= "SELECT A.VOUCHER AS KET_BB,A.TGL,B.NO_FAKTUR,A.REF,'C' AS DC,B.BAYAR AS DEBET,0 AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPEMBAYARANA A INNER JOIN TPEMBAYARANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MSUPPLIER C ON B.SUPP=C.KODE WHERE SUBSTRING(B.NO_FAKTUR,1,3)='AP-' AND " & sTGL & " AND C.AC_HUTANG='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT 'HUTANG DAGANG AWAL' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,0 AS DEBET,A.SALDO AS KREDIT,C.AC_HUTANGAWAL AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM THUTANGDAGANGAWAL A INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE WHERE " & sTGL & " AND C.AC_HUTANGAWAL='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        ' Opening receivables mirror payables: SALDO is debited to AC_PIUTANG and credited to
        ' AC_PIUTANGAWAL. Receipts are matched by the 'AR-', 'SI-', 'SG-' prefixes and notes by
        ' 'SR-', 'SG-', 'GU-'.
        sSQL &= "SELECT CONCAT('PIUTANG DAGANG AWAL',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,A.SALDO AS DEBET,0 AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPIUTANGDAGANGAWAL A INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE WHERE " & sTGL & " AND C.AC_PIUTANG='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT A.VOUCHER AS KET_BB,A.TGL,B.NO_FAKTUR,A.REF,'D' AS DC,0 AS DEBET,B.BAYAR AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPENERIMAANA A INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MPELANGGAN C ON B.PELANGGAN=C.KODE WHERE SUBSTRING(B.NO_FAKTUR,1,3)='AR-' AND " & sTGL & " AND C.AC_PIUTANG='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT 'PIUTANG DAGANG AWAL' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,A.SALDO AS KREDIT,C.AC_PIUTANGAWAL AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPIUTANGDAGANGAWAL A INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE WHERE " & sTGL & " AND C.AC_PIUTANGAWAL='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        ' A purchase line is debited to its item group's AC_PERSEDIAAN here and credited to the
        ' supplier's AC_HUTANG in the next branch, using the same B.TOTAL, so both sides match
        ' line for line.
        sSQL &= "SELECT 'PEMBELIAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.TOTAL AS DEBET,0 AS KREDIT,C.AC_PERSEDIAAN AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE " & sTGL & " AND C.AC_PERSEDIAAN='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT CONCAT('PEMBELIAN',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.TOTAL AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE WHERE " & sTGL & " AND C.AC_HUTANG='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT A.VOUCHER AS KET_BB,A.TGL,B.NO_FAKTUR,A.REF,'C' AS DC,B.BAYAR AS DEBET,0 AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPEMBAYARANA A INNER JOIN TPEMBAYARANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MSUPPLIER C ON B.SUPP=C.KODE WHERE SUBSTRING(B.NO_FAKTUR,1,3)='PI-' AND " & sTGL & " AND C.AC_HUTANG='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        ' Other purchase charges LAIN2 are credited to the supplier's payable only when non-zero.
        sSQL &= "SELECT 'LAIN2 PEMBELIAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,A.LAIN2 AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TBELIA A INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE WHERE A.LAIN2<>0 AND " & sTGL & " AND C.AC_HUTANG='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT CONCAT('TAGIHAN',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.TOTAL AS DEBET,0 AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE WHERE " & sTGL & " AND C.AC_PIUTANG='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT A.VOUCHER AS KET_BB,A.TGL,B.NO_FAKTUR,A.REF,'D' AS DC,0 AS DEBET,B.BAYAR AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPENERIMAANA A INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MPELANGGAN C ON B.PELANGGAN=C.KODE WHERE SUBSTRING(B.NO_FAKTUR,1,3)='SI-' AND " & sTGL & " AND C.AC_PIUTANG='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        ' Sales credit each line's TOTAL to the item group's AC_PENJUALAN. Discount and freight
        ' branches appear only when DISC or ONGKOS is non-zero, each posted once to its own
        ' account and once against the customer's AC_PIUTANG.
        sSQL &= "SELECT 'PENJUALAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.TOTAL AS KREDIT,C.AC_PENJUALAN AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE " & sTGL & " AND C.AC_PENJUALAN='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT 'DISKON PENJUALAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,A.DISC AS DEBET,0 AS KREDIT,C.AC_DISCOUNT AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TJUALA A INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE WHERE A.DISC<>0 AND " & sTGL & " AND C.AC_DISCOUNT='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT 'ONGKOS PENJUALAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,A.ONGKOS AS KREDIT,C.AC_ONGKOS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TJUALA A INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE WHERE A.ONGKOS<>0 AND " & sTGL & " AND C.AC_ONGKOS='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT 'DISKON PENJUALAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,A.DISC AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TJUALA A INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE WHERE A.DISC<>0 AND " & sTGL & " AND C.AC_PIUTANG='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT 'ONGKOS PENJUALAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,A.ONGKOS AS DEBET,0 AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TJUALA A INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE WHERE A.ONGKOS<>0 AND " & sTGL & " AND C.AC_PIUTANG='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT 'RETUR BELI' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.TOTAL AS KREDIT,C.AC_RETURBELI AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TRETURBELIA A INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE " & sTGL & " AND C.AC_RETURBELI='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT CONCAT('RETUR BELI',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.TOTAL AS DEBET,0 AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TRETURBELIA A INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE WHERE " & sTGL & " AND C.AC_HUTANG='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT A.VOUCHER AS KET_BB,A.TGL,B.NO_FAKTUR,A.REF,'D' AS DC,0 AS DEBET,B.DK AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TNOTADEBETA A INNER JOIN TNOTADEBETB B ON A.VOUCHER=B.VOUCHER INNER JOIN MSUPPLIER C ON B.SUPP=C.KODE WHERE SUBSTRING(B.NO_FAKTUR,1,3)='PR-' AND " & sTGL & " AND C.AC_HUTANG='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT CONCAT('RETUR JUAL',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.TOTAL AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE WHERE " & sTGL & " AND C.AC_PIUTANG='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT A.VOUCHER AS KET_BB,A.TGL,B.NO_FAKTUR,A.REF,'C' AS DC,B.DK AS DEBET,0 AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TNOTAKREDITA A INNER JOIN TNOTAKREDITB B ON A.VOUCHER=B.VOUCHER INNER JOIN MPELANGGAN C ON B.PELANGGAN=C.KODE WHERE SUBSTRING(B.NO_FAKTUR,1,3)='SR-' AND " & sTGL & " AND C.AC_PIUTANG='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT 'RETUR JUAL' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.TOTAL AS DEBET,0 AS KREDIT,C.AC_RETURJUAL AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE " & sTGL & " AND C.AC_RETURJUAL='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        ' Down payments hit the party's AC_UANGMUKA and, in the third branch of each group, the
        ' cash account of the payment type. Settlements use the lines whose UANG_MUKA is filled.
        sSQL &= "SELECT CONCAT('UANG MUKA BELI',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,A.NILAI AS DEBET,0 AS KREDIT,C.AC_UANGMUKA AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TUMBELI A INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE WHERE " & sTGL & " AND C.AC_UANGMUKA='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT A.VOUCHER AS KET_BB,A.TGL,B.NO_FAKTUR,A.REF,'D' AS DC,0 AS DEBET,B.BAYAR AS KREDIT,C.AC_UANGMUKA AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPEMBAYARANA A INNER JOIN TPEMBAYARANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MSUPPLIER C ON B.SUPP=C.KODE WHERE IFNULL(B.UANG_MUKA,'')<>'' AND " & sTGL & " AND C.AC_UANGMUKA='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT 'UANG MUKA BELI' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,A.NILAI AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TUMBELI A INNER JOIN MTIPEBAYAR C ON A.TIPE_BAYAR=C.KODE WHERE " & sTGL & " AND C.AC_KAS='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT CONCAT('UANG MUKA JUAL',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,A.NILAI AS KREDIT,C.AC_UANGMUKA AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TUMJUAL A INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE WHERE " & sTGL & " AND C.AC_UANGMUKA='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT A.VOUCHER AS KET_BB,A.TGL,B.NO_FAKTUR,A.REF,'C' AS DC,B.BAYAR AS DEBET,0 AS KREDIT,C.AC_UANGMUKA AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPENERIMAANA A INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MPELANGGAN C ON B.PELANGGAN=C.KODE WHERE IFNULL(B.UANG_MUKA,'')<>'' AND " & sTGL & " AND C.AC_UANGMUKA='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT 'UANG MUKA JUAL' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,A.NILAI AS DEBET,0 AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TUMJUAL A INNER JOIN MTIPEBAYAR C ON A.TIPE_BAYAR=C.KODE WHERE " & sTGL & " AND C.AC_KAS='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        ' TKAS rows with JFORM '1' debit the payment type's cash account, and rows with JFORM '2'
        ' credit it. Other JFORM values are not listed.
        sSQL &= "SELECT 'KAS MASUK TRADING' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,A.NILAI AS DEBET,0 AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TKAS A INNER JOIN MTIPEBAYAR C ON A.TIPE_BAYAR=C.KODE WHERE A.JFORM='1' AND " & sTGL & " AND C.AC_KAS='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT 'KAS KELUAR TRADING' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,A.NILAI AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TKAS A INNER JOIN MTIPEBAYAR C ON A.TIPE_BAYAR=C.KODE WHERE A.JFORM='2' AND " & sTGL & " AND C.AC_KAS='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        ' Service-return totals are split by sign: TOTAL 80 goes to DEBET as 80, TOTAL -80 goes to
        ' KREDIT as 80, and zero totals are excluded.
        sSQL &= "SELECT CONCAT('TERIMA RETUR SERVICE',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,CASE WHEN B.TOTAL>0 THEN B.TOTAL ELSE 0 END AS DEBET,CASE WHEN B.TOTAL<0 THEN B.TOTAL*-1 ELSE 0 END AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TTERIMARETUR2A A INNER JOIN TTERIMARETUR2B B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE WHERE B.TOTAL<>0 AND " & sTGL & " AND C.AC_HUTANG='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT A.VOUCHER AS KET_BB,A.TGL,B.NO_FAKTUR,A.REF,'D' AS DC,0 AS DEBET,B.BAYAR AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPEMBAYARANA A INNER JOIN TPEMBAYARANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MSUPPLIER C ON B.SUPP=C.KODE WHERE SUBSTRING(B.NO_FAKTUR,1,3)='ST-' AND " & sTGL & " AND C.AC_HUTANG='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT A.VOUCHER AS KET_BB,A.TGL,B.NO_FAKTUR,A.REF,'D' AS DC,B.DK AS DEBET,0 AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TNOTADEBETA A INNER JOIN TNOTADEBETB B ON A.VOUCHER=B.VOUCHER INNER JOIN MSUPPLIER C ON B.SUPP=C.KODE WHERE SUBSTRING(B.NO_FAKTUR,1,3)='ST-' AND " & sTGL & " AND C.AC_HUTANG='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT 'TERIMA RETUR SERVICE' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,CASE WHEN B.TOTAL>0 THEN B.TOTAL ELSE 0 END AS DEBET,CASE WHEN B.TOTAL<0 THEN B.TOTAL*-1 ELSE 0 END AS KREDIT,C.AC_TERIMARETUR AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TTERIMARETUR2A A INNER JOIN TTERIMARETUR2B B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE B.TOTAL<>0 AND " & sTGL & " AND C.AC_TERIMARETUR='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT 'POT. NOTA SUPPLIER' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.NILAI_RETUR AS KREDIT,C.AC_POTNOTASUPPLIER AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPOTONGNOTA1A A INNER JOIN TPOTONGNOTA1B B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE " & sTGL & " AND C.AC_POTNOTASUPPLIER='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT CONCAT('POT. NOTA SUPPLIER',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.NILAI_RETUR AS DEBET,0 AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPOTONGNOTA1A A INNER JOIN TPOTONGNOTA1B B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE WHERE " & sTGL & " AND C.AC_HUTANG='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT A.VOUCHER AS KET_BB,A.TGL,B.NO_FAKTUR,A.REF,'D' AS DC,0 AS DEBET,B.BAYAR AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPEMBAYARANA A INNER JOIN TPEMBAYARANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MSUPPLIER C ON B.SUPP=C.KODE WHERE IFNULL(B.FAKTUR_POT_NOTA,'')<>'' AND " & sTGL & " AND C.AC_HUTANG='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT 'TERIMA UANG SERVICE' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.NILAI_RETUR AS KREDIT,C.AC_TERIMAUANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TTERIMAUANGA A INNER JOIN TTERIMAUANGB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE " & sTGL & " AND C.AC_TERIMAUANG='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT CONCAT('TERIMA UANG SERVICE',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.NILAI_RETUR AS DEBET,0 AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TTERIMAUANGA A INNER JOIN TTERIMAUANGB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE WHERE " & sTGL & " AND C.AC_HUTANG='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT A.VOUCHER AS KET_BB,A.TGL,B.NO_FAKTUR,A.REF,'D' AS DC,0 AS DEBET,B.DK AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TNOTADEBETA A INNER JOIN TNOTADEBETB B ON A.VOUCHER=B.VOUCHER INNER JOIN MSUPPLIER C ON B.SUPP=C.KODE WHERE SUBSTRING(B.NO_FAKTUR,1,3)='TU-' AND " & sTGL & " AND C.AC_HUTANG='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        ' Replacement service returns are first netted per document in subquery X. A positive
        ' NETTO goes to DEBET and a negative one to KREDIT as its absolute value. The
        ' AC_GANTIRETUR branch below swaps that placement, so the two sides of one document stay
        ' opposite.
        sSQL &= "SELECT X.KET_BB,X.TGL,X.NO_FAKTUR,X.REF,X.DC,CASE WHEN X.NETTO>0 THEN X.NETTO ELSE 0 END AS DEBET,CASE WHEN X.NETTO<0 THEN X.NETTO*-1 ELSE 0 END AS KREDIT,X.PERKIRAAN,X.SUB_PERKIRAAN,X.KET2 FROM(SELECT CONCAT('GANTI RETUR SERVICE',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,SUM(B.TOTAL) AS NETTO,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TGANTIRETUR2A A INNER JOIN TGANTIRETUR2B B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE WHERE B.TOTAL<>0 AND " & sTGL & " AND C.AC_PIUTANG='" & sPERKIRAAN & "' GROUP BY A.TGL,A.NO_FAKTUR,A.REF,C.AC_PIUTANG) X" & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT A.VOUCHER AS KET_BB,A.TGL,B.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.BAYAR AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPENERIMAANA A INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MPELANGGAN C ON B.PELANGGAN=C.KODE WHERE SUBSTRING(B.NO_FAKTUR,1,3)='SG-' AND " & sTGL & " AND C.AC_PIUTANG='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT A.VOUCHER AS KET_BB,A.TGL,B.NO_FAKTUR,A.REF,'C' AS DC,B.DK AS DEBET,0 AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TNOTAKREDITA A INNER JOIN TNOTAKREDITB B ON A.VOUCHER=B.VOUCHER INNER JOIN MPELANGGAN C ON B.PELANGGAN=C.KODE WHERE SUBSTRING(B.NO_FAKTUR,1,3)='SG-' AND " & sTGL & " AND C.AC_PIUTANG='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT X.KET_BB,X.TGL,X.NO_FAKTUR,X.REF,X.DC,CASE WHEN X.NETTO<0 THEN X.NETTO*-1 ELSE 0 END AS DEBET,CASE WHEN X.NETTO>0 THEN X.NETTO ELSE 0 END AS KREDIT,X.PERKIRAAN,X.SUB_PERKIRAAN,X.KET2 FROM(SELECT 'GANTI RETUR SERVICE' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,SUM(B.TOTAL) AS NETTO,C.AC_GANTIRETUR AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TGANTIRETUR2A A INNER JOIN TGANTIRETUR2B B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE B.TOTAL<>0 AND " & sTGL & " AND C.AC_GANTIRETUR='" & sPERKIRAAN & "' GROUP BY A.TGL,A.NO_FAKTUR,A.REF,C.AC_GANTIRETUR) X" & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT 'POT. NOTA PELANGGAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.NILAI_RETUR AS DEBET,0 AS KREDIT,C.AC_POTNOTAPELANGGAN AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPOTONGNOTA2A A INNER JOIN TPOTONGNOTA2B B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE " & sTGL & " AND C.AC_POTNOTAPELANGGAN='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT CONCAT('POT. NOTA PELANGGAN',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.NILAI_RETUR AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPOTONGNOTA2A A INNER JOIN TPOTONGNOTA2B B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE WHERE " & sTGL & " AND C.AC_PIUTANG='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT A.VOUCHER AS KET_BB,A.TGL,B.NO_FAKTUR,A.REF,'C' AS DC,B.BAYAR AS DEBET,0 AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPENERIMAANA A INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MPELANGGAN C ON B.PELANGGAN=C.KODE WHERE IFNULL(B.FAKTUR_POT_NOTA,'')<>'' AND " & sTGL & " AND C.AC_PIUTANG='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT 'GANTI UANG SERVICE' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.NILAI_RETUR AS DEBET,0 AS KREDIT,C.AC_GANTIUANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TGANTIUANGA A INNER JOIN TGANTIUANGB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE " & sTGL & " AND C.AC_GANTIUANG='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT CONCAT('GANTI UANG SERVICE',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.NILAI_RETUR AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TGANTIUANGA A INNER JOIN TGANTIUANGB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE WHERE " & sTGL & " AND C.AC_PIUTANG='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT A.VOUCHER AS KET_BB,A.TGL,B.NO_FAKTUR,A.REF,'C' AS DC,B.DK AS DEBET,0 AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TNOTAKREDITA A INNER JOIN TNOTAKREDITB B ON A.VOUCHER=B.VOUCHER INNER JOIN MPELANGGAN C ON B.PELANGGAN=C.KODE WHERE SUBSTRING(B.NO_FAKTUR,1,3)='GU-' AND " & sTGL & " AND C.AC_PIUTANG='" & sPERKIRAAN & "' " & vbCrLf
        ' Closes X1. The four cash-account branches that follow are appended outside it and are
        ' not regrouped.
        sSQL &= ") X1 GROUP BY X1.KET_BB,X1.TGL,X1.NO_FAKTUR,X1.REF,X1.DC,X1.PERKIRAAN,X1.SUB_PERKIRAAN,X1.KET2 " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        ' Payments and receipts post BAYAR minus DISC to the cash account of their payment type.
        ' This covers only lines that are neither down payments nor note offsets; those are
        ' handled by the branches above that test UANG_MUKA and FAKTUR_POT_NOTA.
        sSQL &= "SELECT 'PEMBAYARAN' AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,(B.BAYAR-B.DISC) AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPEMBAYARANA A INNER JOIN TPEMBAYARANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE WHERE IFNULL(B.UANG_MUKA,'')='' AND IFNULL(B.FAKTUR_POT_NOTA,'')='' AND " & sTGL & " AND C.AC_KAS='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT 'NOTA DEBET' AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'D' AS DC,B.DK AS DEBET,0 AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TNOTADEBETA A INNER JOIN TNOTADEBETB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE WHERE " & sTGL & " AND C.AC_KAS='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT 'PENERIMAAN' AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'D' AS DC,(B.BAYAR-B.DISC) AS DEBET,0 AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPENERIMAANA A INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE WHERE IFNULL(B.UANG_MUKA,'')='' AND IFNULL(B.FAKTUR_POT_NOTA,'')='' AND " & sTGL & " AND C.AC_KAS='" & sPERKIRAAN & "' " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT 'NOTA KREDIT' AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.DK AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TNOTAKREDITA A INNER JOIN TNOTAKREDITB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE WHERE " & sTGL & " AND C.AC_KAS='" & sPERKIRAAN & "' " & vbCrLf
        ' Returns the text only. The caller has to run it or union it with other queries that
        ' produce the same ten columns.
        Return sSQL
    End Function

End Class
