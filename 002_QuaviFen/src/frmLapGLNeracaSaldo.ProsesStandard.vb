' Builds a per-user balance report in LNERACASALDO_GL from the layout rows in MFORMNERACA. Every
' layout row is first copied with zero values. Each detail row then gets the balance accumulated
' up to the last day of the month chosen in cboTahun/cboBulan, drawn from several transaction
' sources. After that, HitungLR_Ditahan and HitungLR_Berjalan run, each TOTAL row is filled by
' summing detail rows in its DARI..SAMPAI range, and the BALANCE row receives aktiva minus pasiva.
' All statements share the sSQL field and are keyed by the escaped user name, while frmProgress
' reports each pass.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports
Imports DevExpress.XtraCharts
Imports DevExpress.XtraReports.UI
Imports MySql.Data.MySqlClient

Partial Public Class frmLapGLNeracaSaldo
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs the whole report fill for the current user in one call; nothing happens past the
    ''' initial copy unless MFORMNERACA has at least one TIPE=1 or TOTAL row.
    ''' </summary>
    Private Sub ProsesStandard()

        ' The escaped user name is the UID key in every statement below, so each user's rows are
        ' kept separate in the shared report table.
        Dim sUid As String = MySqlHelper.EscapeString(sUserName)
        ' The user's old rows are deleted before the insert so a rerun does not leave duplicate
        ' layout rows behind.
        ExecuteSQL("DELETE FROM LNERACASALDO_GL WHERE UID='" & sUid & "'")
        sSQL = "INSERT INTO LNERACASALDO_GL(UID,PERKIRAAN,NPERKIRAAN,TIPE,TOTAL_GROUP,DC,I_LEVEL,LEVEL1,LEVEL2,LEVEL3,LEVEL4,LEVEL5,LEVEL6,DARI,SAMPAI,NILAI1,NILAI2,NILAI3,URUT1,URUT2,TAMPIL) " & vbCrLf
        ' SALDO_NORMAL 0 maps to 'D' and any other value to 'C'; all three value columns start at
        ' 0 so rows never updated keep a zero balance.
        sSQL &= "SELECT '" & sUid & "',KODE,KET,TIPE,TOTAL_GROUP,CASE WHEN SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,I_LEVEL,LEVEL1,LEVEL2,LEVEL3,LEVEL4,LEVEL5,LEVEL6,DARI,SAMPAI,0 AS NILAI1,0 AS NILAI2,0 AS NILAI3,URUT1,URUT2,'N' FROM MFORMNERACA"
        ExecuteSQL(sSQL)

        ' Only detail rows (TIPE=1) and TOTAL rows are visited, in report order; TOTAL rows also
        ' go through the balance query but are written only if their TIPE is 1.
        sSQL = "SELECT *,CASE WHEN SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC FROM MFORMNERACA WHERE TIPE=1 OR KODE='TOTAL' ORDER BY URUT1,URUT2"
        Dim DS As New DataSet
        DS = GetDataSet("LR", sSQL)
        ' With no matching rows the progress form is never shown and the total and BALANCE passes
        ' are skipped as well.
        If DS.Tables("LR").Rows.Count > 0 Then
            frmProgress.Show()
            frmProgress.Text = "[1 of 6] Akun Perkiraan : "
            frmProgress.PB.EditValue = 0
            ' The bar runs from 0 to count-1 and is advanced once per visited row.
            frmProgress.PB.Properties.Maximum = DS.Tables("LR").Rows.Count - 1
            frmProgress.PB.Properties.Minimum = 0
            frmProgress.PB.Properties.Step = 1

            Dim sKode As String = ""
            Dim sKode2 As String = ""
            Dim sKodeSql As String = ""
            Dim sKtg As String = ""
            Dim sTipe As String = ""
            Dim sDC As String = ""
            Dim sLevel As String = ""
            Dim sLevel1 As String = ""
            Dim nilairp1 As Double = 0
            Dim nilaidollar1 As Double = 0
            Dim nilaidollar2 As Double = 0
            Dim dUrutan1 As Double = 0
            Dim dUrutan2 As Double = 0

            For i = 0 To DS.Tables("LR").Rows.Count - 1
                sKode2 = DS.Tables("LR").Rows(i)("KODE").ToString
                sKodeSql = MySqlHelper.EscapeString(sKode2)
                sKtg = DS.Tables("LR").Rows(i)("KET").ToString
                sTipe = DS.Tables("LR").Rows(i)("TIPE").ToString
                sDC = DS.Tables("LR").Rows(i)("DC").ToString
                sLevel = DS.Tables("LR").Rows(i)("I_LEVEL").ToString
                sLevel1 = DS.Tables("LR").Rows(i)("LEVEL1").ToString
                dUrutan1 = DS.Tables("LR").Rows(i)("URUT1")
                dUrutan2 = DS.Tables("LR").Rows(i)("URUT2")

                ' This account is not summed from transactions; its value comes from
                ' HitungPersediaanAwal, given the month-end date. For example, year Y with
                ' SelectedIndex 1 gives "Y/2/28", or "Y/2/29" in a leap year.
                If sKode2 = "15010000" Then
                    nilairp1 = HitungPersediaanAwal(cboTahun.Text & "/" & (cboBulan.SelectedIndex + 1) & "/" & System.DateTime.DaysInMonth(CInt(cboTahun.Text), cboBulan.SelectedIndex + 1))
                    ' Only the NILAI1 column is set here; NILAI2 and NILAI3 are forced to 0 for
                    ' this account.
                    If sTipe = "1" Then
                        sSQL = "UPDATE LNERACASALDO_GL SET NPERKIRAAN='" & MySqlHelper.EscapeString(sKtg) & "',NILAI1='" & nilairp1.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',NILAI2='0',NILAI3='0' WHERE UID='" & sUid & "' AND PERKIRAAN='" & sKodeSql & "' "
                        ExecuteSQL(sSQL)
                    End If

                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    frmProgress.lblInfo.Text = "[" & DS.Tables("LR").Rows(i)("KODE").ToString & "] - " & DS.Tables("LR").Rows(i)("KET").ToString
                    frmProgress.lblInfo.Update()
                Else

                    ' The outer query sums DEBET minus KREDIT over every source row for the one
                    ' account, grouped by PERKIRAAN, so at most one row comes back; NILAI2 and
                    ' NILAI3 are always 0 from this query.
                    sSQL = "SELECT TA.PERKIRAAN,SUM(TA.NILAI1) AS NILAI1,0 AS NILAI2,0 AS NILAI3 FROM(" & vbCrLf
                    sSQL &= "SELECT T2.PERKIRAAN,T2.DEBET-T2.KREDIT AS NILAI1 "
                    sSQL &= "FROM(" & vbCrLf

                    ' The opening balances come first. Every source uses the same cut-off (on or
                    ' before month end) with no lower bound, so the result is cumulative from the
                    ' start of the data.
                    sSQL &= "SELECT 'NERACA SALDO' AS KET_BB,TGL,'' AS NO_FAKTUR,'' AS REF,DC,DEBET,KREDIT,PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TNERACASALDO WHERE DATE(TGL)<='" & CInt(cboTahun.Text) & "/" & (cboBulan.SelectedIndex + 1) & "/" & System.DateTime.DaysInMonth(CInt(cboTahun.Text), cboBulan.SelectedIndex + 1) & "' AND PERKIRAAN='" & sKodeSql & "'" & vbCrLf
                    '------------------------------ GL TRADING --------------------------------------------------
                    sSQL &= "UNION ALL" & vbCrLf
                    ' stringGL_TRADING receives the date condition, True and the unescaped code.
                    ' Its text must be a SELECT with the same ten columns in the same order to fit
                    ' the UNION ALL.
                    sSQL &= stringGL_TRADING(" DATE(A.TGL)<='" & CInt(cboTahun.Text) & "/" & (cboBulan.SelectedIndex + 1) & "/" & System.DateTime.DaysInMonth(CInt(cboTahun.Text), cboBulan.SelectedIndex + 1) & "' ", True, sKode2)

                    'KAS MASUK
                    sSQL &= "UNION ALL" & vbCrLf
                    ' Cash receipts are matched on the header account. When JKAS is 'M', the
                    ' summed detail amounts count as debit; otherwise they count as credit.
                    sSQL &= "SELECT 'KAS MASUK GL' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,CASE WHEN A.JKAS='M' THEN SUM(B.JUMLAH) ELSE 0 END AS DEBET,CASE WHEN A.JKAS='M' THEN 0 ELSE SUM(B.JUMLAH) END AS KREDIT,A.PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TKASA A INNER JOIN TKASB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPERKIRAAN ON A.PERKIRAAN=MPERKIRAAN.KODE WHERE DATE(A.TGL)<='" & CInt(cboTahun.Text) & "/" & (cboBulan.SelectedIndex + 1) & "/" & System.DateTime.DaysInMonth(CInt(cboTahun.Text), cboBulan.SelectedIndex + 1) & "' AND A.PERKIRAAN='" & sKodeSql & "' GROUP BY A.NO_FAKTUR,A.PERKIRAAN,MPERKIRAAN.KET,A.REF,A.TGL,MPERKIRAAN.SALDO_NORMAL" & vbCrLf

                    'KAS KELUAR
                    sSQL &= "UNION ALL" & vbCrLf
                    ' Cash payments are matched on the detail account. When JKAS is 'K', the
                    ' summed amounts count as debit; otherwise they count as credit.
                    sSQL &= "SELECT 'KAS KELUAR GL' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,CASE WHEN A.JKAS='K' THEN SUM(B.JUMLAH) ELSE 0 END AS DEBET,CASE WHEN A.JKAS='K' THEN 0 ELSE SUM(B.JUMLAH) END AS KREDIT,B.PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TKASA A INNER JOIN TKASB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPERKIRAAN ON B.PERKIRAAN=MPERKIRAAN.KODE WHERE DATE(A.TGL)<='" & CInt(cboTahun.Text) & "/" & (cboBulan.SelectedIndex + 1) & "/" & System.DateTime.DaysInMonth(CInt(cboTahun.Text), cboBulan.SelectedIndex + 1) & "' AND B.PERKIRAAN='" & sKodeSql & "' GROUP BY A.NO_FAKTUR,A.PERKIRAAN,MPERKIRAAN.KET,A.REF,A.TGL,MPERKIRAAN.SALDO_NORMAL" & vbCrLf

                    'JURNAL UMUM
                    sSQL &= "UNION ALL" & vbCrLf
                    ' General journal lines are taken per detail row with their own DEBET and
                    ' KREDIT.
                    sSQL &= "SELECT 'JURNAL UMUM' AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,B.DC,B.DEBET,B.KREDIT,B.PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TJURNALUMUMA A INNER JOIN TJURNALUMUMB B ON A.VOUCHER=B.VOUCHER INNER JOIN MPERKIRAAN ON B.PERKIRAAN=MPERKIRAAN.KODE WHERE DATE(A.TGL)<='" & CInt(cboTahun.Text) & "/" & (cboBulan.SelectedIndex + 1) & "/" & System.DateTime.DaysInMonth(CInt(cboTahun.Text), cboBulan.SelectedIndex + 1) & "' AND B.PERKIRAAN='" & sKodeSql & "' " & vbCrLf

                    'ASET TETAP
                    sSQL &= "UNION ALL" & vbCrLf
                    ' Each TFIXEDULANGB period up to month end posts the full A.NILAI as debit to
                    ' ACC_DB, so an entry with three such periods contributes 3 × NILAI.
                    sSQL &= "SELECT A.KET AS KET_BB,B.PERIOD AS TGL,A.KODE AS NO_FAKTUR,'' AS REF,MPERKIRAAN.SALDO_NORMAL AS DC,A.NILAI AS DEBET,0 AS KREDIT,ACC_DB AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TFIXEDULANGA A INNER JOIN TFIXEDULANGB B ON A.KODE=B.KODE INNER JOIN MPERKIRAAN ON A.ACC_DB=MPERKIRAAN.KODE" & vbCrLf
                    sSQL &= "WHERE DATE(B.PERIOD)<='" & CInt(cboTahun.Text) & "/" & (cboBulan.SelectedIndex + 1) & "/" & System.DateTime.DaysInMonth(CInt(cboTahun.Text), cboBulan.SelectedIndex + 1) & "' AND A.ACC_DB='" & sKodeSql & "' " & vbCrLf
                    'ASET TETAP
                    sSQL &= "UNION ALL" & vbCrLf
                    ' The mirror of the previous source posts the same amount as credit to ACC_CR
                    ' for each period.
                    sSQL &= "SELECT A.KET AS KET_BB,B.PERIOD AS TGL,A.KODE AS NO_FAKTUR,'' AS REF,MPERKIRAAN.SALDO_NORMAL AS DC,0 AS DEBET,A.NILAI AS KREDIT,ACC_CR AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TFIXEDULANGA A INNER JOIN TFIXEDULANGB B ON A.KODE=B.KODE INNER JOIN MPERKIRAAN ON A.ACC_CR=MPERKIRAAN.KODE" & vbCrLf
                    sSQL &= "WHERE DATE(B.PERIOD)<='" & CInt(cboTahun.Text) & "/" & (cboBulan.SelectedIndex + 1) & "/" & System.DateTime.DaysInMonth(CInt(cboTahun.Text), cboBulan.SelectedIndex + 1) & "' AND A.ACC_CR='" & sKodeSql & "' " & vbCrLf

                    ' UNION ALL matches columns by position, so every source above must keep the
                    ' same column order.
                    sSQL &= ") T2 " & vbCrLf
                    sSQL &= ") TA " & vbCrLf
                    sSQL &= "GROUP BY TA.PERKIRAAN" & vbCrLf

                    Dim DS_Saldo As New DataSet
                    DS_Saldo = GetDataSet("LR", sSQL)
                    ' An account with no rows in any source gets zero in all three values.
                    If DS_Saldo.Tables("LR").Rows.Count > 0 Then
                        ' Rows whose LEVEL1 is 30000000 or 40000000 have their sign flipped. For
                        ' example, debit 100 and credit 250 give -150, which is stored as 150.
                        If sLevel1 = "30000000" Or sLevel1 = "40000000" Then
                            nilairp1 = (CDbl(DS_Saldo.Tables("LR").Rows(0)("NILAI1")) * -1)
                            nilaidollar1 = (CDbl(DS_Saldo.Tables("LR").Rows(0)("NILAI2")) * -1)
                            nilaidollar2 = (CDbl(DS_Saldo.Tables("LR").Rows(0)("NILAI3")) * -1)

                        Else
                            nilairp1 = DS_Saldo.Tables("LR").Rows(0)("NILAI1")
                            nilaidollar1 = DS_Saldo.Tables("LR").Rows(0)("NILAI2")
                            nilaidollar2 = DS_Saldo.Tables("LR").Rows(0)("NILAI3")

                        End If
                    Else
                        nilairp1 = 0
                        nilaidollar1 = 0
                        nilaidollar2 = 0
                    End If


                    ' The update targets UID plus PERKIRAAN, so every layout row sharing that code
                    ' receives the same values.
                    If sTipe = "1" Then
                        sSQL = "UPDATE LNERACASALDO_GL SET NPERKIRAAN='" & MySqlHelper.EscapeString(sKtg) & "',NILAI1='" & nilairp1.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',NILAI2='" & nilaidollar1.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',NILAI3='" & nilaidollar2.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE UID='" & sUid & "' AND PERKIRAAN='" & sKodeSql & "' "
                        ExecuteSQL(sSQL)
                    End If

                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    frmProgress.lblInfo.Text = "[" & DS.Tables("LR").Rows(i)("KODE").ToString & "] - " & DS.Tables("LR").Rows(i)("KET").ToString
                    frmProgress.lblInfo.Update()

                End If


            Next
            'SELESAI HITUNG BOTTOM
            HitungLR_Ditahan()
            ' Both calls run after the detail pass and before the total pass, so anything they
            ' write to TIPE=1 rows is included in the sums below.
            HitungLR_Berjalan()

            ' TOTAL rows are read in report order from the user's copy, not from MFORMNERACA.
            sSQL = "SELECT NPERKIRAAN,I_LEVEL,DARI,SAMPAI,URUT1,URUT2 FROM LNERACASALDO_GL WHERE UID='" & sUid & "' AND PERKIRAAN='TOTAL' ORDER BY URUT1,URUT2"
            Dim DS_Total As New DataSet
            DS_Total = GetDataSet("TOTAL", sSQL)
            If DS_Total.Tables("TOTAL").Rows.Count > 0 Then
                frmProgress.Text = "[6 of 6] Hitung Total Perkiraan :"
                frmProgress.PB.EditValue = 0
                frmProgress.PB.Properties.Maximum = DS_Total.Tables("TOTAL").Rows.Count - 1
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Step = 1

                For a = 0 To DS_Total.Tables("TOTAL").Rows.Count - 1
                    Dim PERKIRAAN As String = DS_Total.Tables("TOTAL").Rows(a)("NPERKIRAAN").ToString
                    Dim I_LEVEL As Integer = DS_Total.Tables("TOTAL").Rows(a)("I_LEVEL")
                    Dim DARI As String = MySqlHelper.EscapeString(DS_Total.Tables("TOTAL").Rows(a)("DARI").ToString)
                    Dim SAMPAI As String = MySqlHelper.EscapeString(DS_Total.Tables("TOTAL").Rows(a)("SAMPAI").ToString)
                    Dim URUT1 As Integer = DS_Total.Tables("TOTAL").Rows(a)("URUT1")
                    Dim URUT2 As Integer = DS_Total.Tables("TOTAL").Rows(a)("URUT2")
                    ' Each total sums TIPE=1 rows whose LEVELn column lies between DARI and
                    ' SAMPAI, where n is the row's I_LEVEL. For example, I_LEVEL 2 tests LEVEL2.
                    ' TOTAL rows are not TIPE=1 here, so one total never adds another.
                    Dim nTotal As Double = GetFieldValue("LNERACASALDO_GL", "UID='" & sUid & "' AND TIPE=1 AND LEVEL" & I_LEVEL & " BETWEEN '" & DARI & "' AND '" & SAMPAI & "'", "SUM(IFNULL(NILAI1,0))", "")
                    Dim nTotal2 As Double = GetFieldValue("LNERACASALDO_GL", "UID='" & sUid & "' AND TIPE=1 AND LEVEL" & I_LEVEL & " BETWEEN '" & DARI & "' AND '" & SAMPAI & "'", "SUM(IFNULL(NILAI2,0))", "")
                    Dim nTotal3 As Double = GetFieldValue("LNERACASALDO_GL", "UID='" & sUid & "' AND TIPE=1 AND LEVEL" & I_LEVEL & " BETWEEN '" & DARI & "' AND '" & SAMPAI & "'", "SUM(IFNULL(NILAI3,0))", "")
                    ' All total rows share PERKIRAAN 'TOTAL', so the URUT1/URUT2 pair picks out
                    ' the row to update.
                    ExecuteSQL("UPDATE LNERACASALDO_GL SET NILAI1='" & nTotal.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',NILAI2='" & nTotal2.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',NILAI3='" & nTotal3.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE UID='" & sUid & "' AND URUT1='" & URUT1 & "' AND URUT2='" & URUT2 & "'")
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    frmProgress.lblInfo.Text = PERKIRAAN
                    frmProgress.lblInfo.Update()
                Next
            End If

            ' Both figures are found by the row description rather than the code, so the layout
            ' must contain rows named exactly TOTAL AKTIVA and TOTAL PASIVA.
            Dim TotalAktiva As Double = GetFieldValue("LNERACASALDO_GL", "UID='" & sUid & "' AND NPERKIRAAN='TOTAL AKTIVA'", "NILAI1", "")
            Dim TotalPasiva As Double = GetFieldValue("LNERACASALDO_GL", "UID='" & sUid & "' AND NPERKIRAAN='TOTAL PASIVA'", "NILAI1", "")
            ' BALANCE gets aktiva minus pasiva. For example, 500 and 480 give 20, while equal
            ' totals give 0.
            sSQL = "UPDATE LNERACASALDO_GL SET NILAI1='" & (TotalAktiva - TotalPasiva).ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE NPERKIRAAN='BALANCE' AND UID='" & sUid & "' "
            ExecuteSQL(sSQL)
            ' The progress form is closed only inside this branch, matching the only place it is
            ' shown.
            frmProgress.Close()

        End If

    End Sub


End Class
