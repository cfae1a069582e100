' Rebuilds the current user's profit and loss rows in LLABARUGI_GL for the month in cboBulan and
' the year in cboTahun. Layout rows from MFORMLABARUGI are first copied in with zero values. A
' first pass fills each posting row from ledger sources or from stock and purchase figures, and a
' second pass sums ranges of those posting rows into each TOTAL row. The profit lines are then
' derived from named totals. Each stage reads what the stage before it wrote, so the order cannot
' change, and every statement is keyed by the user's UID.
Imports BELREVEX.CELLULAR
Imports QuaviFen.ModuleProject
Partial Public Class frmLapGLLabaRugi
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Everything after the layout copy runs only when the layout query returns rows. With an empty
    ''' layout, no account is filled, no total is summed and no profit line is written.
    ''' </summary>
    Private Sub ProsesStandard()
        ' The escaped user name is the UID that separates this user's report rows from other
        ' users' rows in the shared table.
        Dim sUid As String = MySql.Data.MySqlClient.MySqlHelper.EscapeString(sUserName)

        ' Clearing first means a rerun starts from a fresh layout instead of stacking a second
        ' copy of every row under the same UID.
        ExecuteSQL("DELETE FROM LLABARUGI_GL WHERE UID='" & sUid & "'")

        sSQL = "INSERT INTO LLABARUGI_GL(UID,PERKIRAAN,NPERKIRAAN,TIPE,TOTAL_GROUP,DC,I_LEVEL,LEVEL1,LEVEL2,LEVEL3,LEVEL4,LEVEL5,LEVEL6,DARI,SAMPAI,NILAI1,NILAI2,NILAI3,URUT1,URUT2,TAMPIL) " & vbCrLf
        ' SALDO_NORMAL 0 maps to 'D' and any other value maps to 'C'. All three value columns
        ' start at 0, so a row this run never updates shows zero.
        sSQL += "SELECT '" & sUid & "',KODE,KET,TIPE,TOTAL_GROUP,CASE WHEN SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,I_LEVEL,LEVEL1,LEVEL2,LEVEL3,LEVEL4,LEVEL5,LEVEL6,DARI,SAMPAI,0 AS NILAI1,0 AS NILAI2,0 AS NILAI3,URUT1,URUT2,'N' FROM MFORMLABARUGI"

        ExecuteSQL(sSQL)

        ' Posting rows and TOTAL rows are both walked so the progress bar counts them, but only
        ' rows whose TIPE is "1" are ever written in this loop.
        sSQL = "SELECT *,CASE WHEN SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC FROM MFORMLABARUGI WHERE TIPE=1 OR KODE='TOTAL' ORDER BY URUT1,URUT2"

        Dim DS As New DataSet
        DS = GetDataSet("LR", sSQL)
        If DS.Tables("LR").Rows.Count > 0 Then
            frmProgress.Show()
            frmProgress.Text = "[1 of 2] Akun Perkiraan :"
            frmProgress.PB.EditValue = 0
            ' The bar begins at 0 and steps once per row, so its last position is the row count
            ' minus one. For example, 40 rows give positions 0 through 39.
            frmProgress.PB.Properties.Maximum = DS.Tables("LR").Rows.Count - 1
            frmProgress.PB.Properties.Minimum = 0
            frmProgress.PB.Properties.Step = 1

            Dim sPERKIRAAN As String = ""
            Dim sNO_PERKIRAAN As String = ""
            Dim sNPERKIRAAN As String = ""
            Dim sTIPE As String = ""
            Dim sDC As String = ""
            Dim sI_LEVEL As String = ""
            Dim sLEVEL1 As String = ""
            Dim dNILAI1 As Double = 0
            Dim dNILAI2 As Double = 0
            Dim dNILAI3 As Double = 0
            Dim dUrut1 As Double = 0
            Dim dUrut2 As Double = 0
            For bb As Integer = 0 To DS.Tables("LR").Rows.Count - 1

                sNO_PERKIRAAN = DS.Tables("LR").Rows(bb).Item("KODE").ToString
                sNPERKIRAAN = DS.Tables("LR").Rows(bb).Item("KET").ToString
                sTIPE = DS.Tables("LR").Rows(bb).Item("TIPE").ToString
                sDC = DS.Tables("LR").Rows(bb).Item("DC").ToString
                sI_LEVEL = DS.Tables("LR").Rows(bb).Item("I_LEVEL").ToString
                sLEVEL1 = DS.Tables("LR").Rows(bb).Item("LEVEL1").ToString
                dUrut1 = DS.Tables("LR").Rows(bb).Item("URUT1")
                dUrut2 = DS.Tables("LR").Rows(bb).Item("URUT2")

                ' Three account codes bypass the ledger union and take their figures from
                ' dedicated sources instead.
                If sNO_PERKIRAAN = "60010000" Then

                    ' The opening value is measured on the day before the first of the chosen
                    ' month. For month index 0, day 1 of month 1 minus one day lands on day 31 of
                    ' month 12 of the previous year.
                    dNILAI1 = HitungPersediaanAwal(CDate(cboTahun.Text & "/" & cboBulan.SelectedIndex + 1 & "/1").AddDays(-1).ToString("yyyy/MM/dd"))

                    If sTIPE = "1" Then
                        sSQL = "UPDATE LLABARUGI_GL SET NPERKIRAAN='" & sNPERKIRAAN & "',NILAI1='" & SqlNum(dNILAI1) & "',NILAI2='" & SqlNum(dNILAI2) & "',NILAI3='" & SqlNum(dNILAI3) & "' WHERE UID='" & sUid & "' AND PERKIRAAN='" & sNO_PERKIRAAN & "' "
                        ExecuteSQL(sSQL)
                    End If

                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    frmProgress.lblInfo.Text = "[" & DS.Tables("LR").Rows(bb).Item("KODE").ToString & "] - " & DS.Tables("LR").Rows(bb).Item("KET").ToString
                    frmProgress.lblInfo.Update()

                    ' The label sits just before Next, so this jump only skips the remaining
                    ' branches and moves on to the next layout row.
                    GoTo LBLNxt
                ElseIf sNO_PERKIRAAN = "61000000" Then
                    ' Sums TOTAL over every QRY_FBELIDETIL line dated in the chosen month and
                    ' year. IFNULL turns an empty month into 0.
                    dNILAI1 = GetFieldValue("QRY_FBELIDETIL", "YEAR(TGL)=" & cboTahun.Text & " AND MONTH(TGL)=" & cboBulan.SelectedIndex + 1 & "", "IFNULL(SUM(TOTAL),0)", "")

                    If sTIPE = "1" Then
                        sSQL = "UPDATE LLABARUGI_GL SET NPERKIRAAN='" & sNPERKIRAAN & "',NILAI1='" & SqlNum(dNILAI1) & "',NILAI2='" & SqlNum(dNILAI2) & "',NILAI3='" & SqlNum(dNILAI3) & "' WHERE UID='" & sUid & "' AND PERKIRAAN='" & sNO_PERKIRAAN & "' "
                        ExecuteSQL(sSQL)
                    End If

                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    frmProgress.lblInfo.Text = "[" & DS.Tables("LR").Rows(bb).Item("KODE").ToString & "] - " & DS.Tables("LR").Rows(bb).Item("KET").ToString
                    frmProgress.lblInfo.Update()

                    GoTo LBLNxt
                ElseIf sNO_PERKIRAAN = "69999999" Then ' PERSEDIAAN AKHIR
                    ' The closing value is measured on the month's last day. DaysInMonth makes
                    ' that day 28 or 29 for month 2, depending on the year.
                    dNILAI1 = HitungPersediaanAwal(cboTahun.Text & "/" & cboBulan.SelectedIndex + 1 & "/" & DateTime.DaysInMonth(cboTahun.Text, cboBulan.SelectedIndex + 1))

                    If sTIPE = "1" Then
                        ' Storing the closing figure negated makes every TOTAL that covers this
                        ' row subtract it. For example, a closing value of 350 is saved as -350.
                        sSQL = "UPDATE LLABARUGI_GL SET NPERKIRAAN='" & sNPERKIRAAN & "',NILAI1='" & SqlNum(dNILAI1 * -1) & "',NILAI2='" & SqlNum(dNILAI2) & "',NILAI3='" & SqlNum(dNILAI3) & "' WHERE UID='" & sUid & "' AND PERKIRAAN='" & sNO_PERKIRAAN & "' "
                        ExecuteSQL(sSQL)
                    End If

                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    frmProgress.lblInfo.Text = "[" & DS.Tables("LR").Rows(bb).Item("KODE").ToString & "] - " & DS.Tables("LR").Rows(bb).Item("KET").ToString
                    frmProgress.lblInfo.Update()

                    GoTo LBLNxt
                Else
                    ' Builds, for this one account, a union of every ledger source for the month.
                    ' Each source row contributes DEBET minus KREDIT. Grouping on PERKIRAAN yields
                    ' at most one row, and its NILAI2 and NILAI3 are always 0.
                    sSQL = "SELECT TA.PERKIRAAN,TA.DC,SUM(TA.NILAI1) AS NILAI1,0 AS NILAI2,0 AS NILAI3 FROM(" & vbCrLf
                    sSQL += "SELECT T2.PERKIRAAN,T2.DC,T2.DEBET-T2.KREDIT AS NILAI1 "
                    sSQL += "FROM(" & vbCrLf

                    ' Month balances recorded in TNERACASALDO for the account are included as
                    ' their own source.
                    sSQL = sSQL & "SELECT 'NERACA SALDO' AS KET_BB,TGL,'' AS NO_FAKTUR,'' AS REF,DC,DEBET,KREDIT,PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TNERACASALDO WHERE MONTH(TGL)='" & cboBulan.SelectedIndex + 1 & "' AND YEAR(TGL)='" & cboTahun.Text & "' AND PERKIRAAN='" & sNO_PERKIRAAN & "'" & vbCrLf
                    sSQL += "UNION ALL" & vbCrLf
                    ' stringGL_TRADING receives the month filter written against alias A, the flag
                    ' True, and the account code.
                    sSQL = sSQL & stringGL_TRADING(" MONTH(A.TGL)='" & cboBulan.SelectedIndex + 1 & "' AND YEAR(A.TGL)='" & cboTahun.Text & "'", True, sNO_PERKIRAAN) & vbCrLf
                    sSQL += "UNION ALL" & vbCrLf
                    ' Matches on the cash header's account: JKAS 'M' puts the summed detail
                    ' amounts on the debit side, and any other JKAS puts them on the credit side.
                    sSQL = sSQL & "SELECT 'KAS MASUK GL' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,CASE WHEN A.JKAS='M' THEN SUM(B.JUMLAH) ELSE 0 END AS DEBET,CASE WHEN A.JKAS='M' THEN 0 ELSE SUM(B.JUMLAH) END AS KREDIT,A.PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TKASA A INNER JOIN TKASB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPERKIRAAN ON A.PERKIRAAN=MPERKIRAAN.KODE WHERE MONTH(A.TGL)='" & cboBulan.SelectedIndex + 1 & "' AND YEAR(A.TGL)='" & cboTahun.Text & "' AND A.PERKIRAAN='" & sNO_PERKIRAAN & "' GROUP BY A.NO_FAKTUR,A.PERKIRAAN,MPERKIRAAN.KET,A.REF,A.TGL,MPERKIRAAN.SALDO_NORMAL" & vbCrLf
                    sSQL += "UNION ALL" & vbCrLf
                    ' Matches on the detail line's account instead: JKAS 'K' becomes a debit and
                    ' any other JKAS becomes a credit.
                    sSQL = sSQL & "SELECT 'KAS KELUAR GL' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,CASE WHEN A.JKAS='K' THEN SUM(B.JUMLAH) ELSE 0 END AS DEBET,CASE WHEN A.JKAS='K' THEN 0 ELSE SUM(B.JUMLAH) END AS KREDIT,B.PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TKASA A INNER JOIN TKASB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPERKIRAAN ON B.PERKIRAAN=MPERKIRAAN.KODE WHERE MONTH(A.TGL)='" & cboBulan.SelectedIndex + 1 & "' AND YEAR(A.TGL)='" & cboTahun.Text & "' AND B.PERKIRAAN='" & sNO_PERKIRAAN & "' GROUP BY A.NO_FAKTUR,A.PERKIRAAN,MPERKIRAAN.KET,A.REF,A.TGL,MPERKIRAAN.SALDO_NORMAL" & vbCrLf
                    sSQL += "UNION ALL" & vbCrLf
                    ' General journal lines keep their own debit and credit amounts.
                    sSQL = sSQL & "SELECT 'JURNAL UMUM' AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,B.DC,B.DEBET,B.KREDIT,B.PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TJURNALUMUMA A INNER JOIN TJURNALUMUMB B ON A.VOUCHER=B.VOUCHER INNER JOIN MPERKIRAAN ON B.PERKIRAAN=MPERKIRAAN.KODE WHERE MONTH(A.TGL)='" & cboBulan.SelectedIndex + 1 & "' AND YEAR(A.TGL)='" & cboTahun.Text & "' AND B.PERKIRAAN='" & sNO_PERKIRAAN & "'" & vbCrLf
                    sSQL += "UNION ALL" & vbCrLf
                    ' Each TFIXEDULANGB period dated in the month posts the template's NILAI as a
                    ' debit to ACC_DB.
                    sSQL += "SELECT A.KET As KET_BB,B.PERIOD As TGL,A.KODE As NO_FAKTUR,'' AS REF,MPERKIRAAN.SALDO_NORMAL AS DC,A.NILAI AS DEBET,0 AS KREDIT,ACC_DB AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TFIXEDULANGA A INNER JOIN TFIXEDULANGB B ON A.KODE=B.KODE INNER JOIN MPERKIRAAN ON A.ACC_DB=MPERKIRAAN.KODE" & vbCrLf
                    sSQL = sSQL & "WHERE MONTH(B.PERIOD)='" & cboBulan.SelectedIndex + 1 & "' AND YEAR(B.PERIOD)='" & cboTahun.Text & "' AND A.ACC_DB='" & sNO_PERKIRAAN & "' " & vbCrLf
                    sSQL += "UNION ALL" & vbCrLf
                    ' The same NILAI is posted as a credit to ACC_CR, so both sides of the
                    ' recurring entry appear.
                    sSQL += "SELECT A.KET As KET_BB,B.PERIOD As TGL,A.KODE As NO_FAKTUR,'' AS REF,MPERKIRAAN.SALDO_NORMAL AS DC,0 AS DEBET,A.NILAI AS KREDIT,ACC_CR AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TFIXEDULANGA A INNER JOIN TFIXEDULANGB B ON A.KODE=B.KODE INNER JOIN MPERKIRAAN ON A.ACC_CR=MPERKIRAAN.KODE" & vbCrLf
                    sSQL = sSQL & "WHERE MONTH(B.PERIOD)='" & cboBulan.SelectedIndex + 1 & "' AND YEAR(B.PERIOD)='" & cboTahun.Text & "' AND A.ACC_CR='" & sNO_PERKIRAAN & "'" & vbCrLf
                    sSQL += ") T2 " & vbCrLf
                    sSQL += ") TA " & vbCrLf
                    sSQL += "GROUP BY TA.PERKIRAAN" & vbCrLf

                    Dim DSX As New DataSet
                    DSX = GetDataSet("LR", sSQL)
                    If DSX.Tables("LR").Rows.Count > 0 Then
                        ' Under these two LEVEL1 groups the sign is flipped so that a credit-heavy
                        ' balance reads as positive. For example, debits of 150 and credits of
                        ' 1200 give -1050, which is kept as 1050.
                        If sLEVEL1 = "50000000" Or sLEVEL1 = "90000000" Then
                            dNILAI1 = DSX.Tables("LR").Rows(0).Item("NILAI1") * -1
                            dNILAI2 = DSX.Tables("LR").Rows(0).Item("NILAI2") * -1
                            dNILAI3 = DSX.Tables("LR").Rows(0).Item("NILAI3") * -1
                        Else
                            dNILAI1 = DSX.Tables("LR").Rows(0).Item("NILAI1")
                            dNILAI2 = DSX.Tables("LR").Rows(0).Item("NILAI2")
                            dNILAI3 = DSX.Tables("LR").Rows(0).Item("NILAI3")
                        End If
                    Else
                        ' An account with no movement in the month records zero in all three
                        ' columns.
                        dNILAI1 = 0
                        dNILAI2 = 0
                        dNILAI3 = 0
                    End If

                    ' Rows whose TIPE is not "1", such as TOTAL rows, are skipped here and keep
                    ' their zeros until the totals pass.
                    If sTIPE = "1" Then
                        sSQL = "UPDATE LLABARUGI_GL SET NPERKIRAAN='" & sNPERKIRAAN & "',NILAI1='" & SqlNum(dNILAI1) & "',NILAI2='" & SqlNum(dNILAI2) & "',NILAI3='" & SqlNum(dNILAI3) & "' WHERE UID='" & sUid & "' AND PERKIRAAN='" & sNO_PERKIRAAN & "' "
                        ExecuteSQL(sSQL)
                    End If

                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    frmProgress.lblInfo.Text = "[" & DS.Tables("LR").Rows(bb).Item("KODE").ToString & "] - " & DS.Tables("LR").Rows(bb).Item("KET").ToString
                    frmProgress.lblInfo.Update()
                End If
LBLNxt:
            Next

            ' This query runs only after every posting row has its value, since the TOTAL rows are
            ' built from those values.
            sSQL = "SELECT NPERKIRAAN,I_LEVEL,DARI,SAMPAI,URUT1,URUT2 FROM LLABARUGI_GL WHERE UID='" & sUid & "' AND PERKIRAAN='TOTAL' ORDER BY URUT1,URUT2"

            Dim DT As New DataSet
            DT = GetDataSet("TOTAL", sSQL)

            If DT.Tables("TOTAL").Rows.Count > 0 Then

                frmProgress.Text = "[2 of 2] Hitung Total :"
                frmProgress.PB.EditValue = 0
                frmProgress.PB.Properties.Maximum = DT.Tables("TOTAL").Rows.Count - 1
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Step = 1

                For bb As Integer = 0 To DT.Tables("TOTAL").Rows.Count - 1

                    Dim sNamaTotal As String = DT.Tables("TOTAL").Rows(bb).Item("NPERKIRAAN").ToString
                    Dim iLevelTotal As Integer = DT.Tables("TOTAL").Rows(bb).Item("I_LEVEL")
                    Dim sDari As String = DT.Tables("TOTAL").Rows(bb).Item("DARI").ToString
                    Dim sSampai As String = DT.Tables("TOTAL").Rows(bb).Item("SAMPAI").ToString
                    Dim sUrut1 As Integer = DT.Tables("TOTAL").Rows(bb).Item("URUT1")
                    Dim sUrut2 As Integer = DT.Tables("TOTAL").Rows(bb).Item("URUT2")

                    ' I_LEVEL picks the LEVEL column to filter on, so an I_LEVEL of 2 compares
                    ' LEVEL2. Because only TIPE=1 rows are summed, totals never include other
                    ' totals. BETWEEN compares the codes as text, so the range holds only when the
                    ' codes have equal length.
                    Dim dTotal1 As Double = GetFieldValue("LLABARUGI_GL", "UID='" & sUid & "' AND TIPE=1 AND LEVEL" & iLevelTotal & " BETWEEN '" & sDari & "' AND '" & sSampai & "'", "SUM(IFNULL(NILAI1,0))", "")
                    Dim dTotal2 As Double = GetFieldValue("LLABARUGI_GL", "UID='" & sUid & "' AND TIPE=1 AND LEVEL" & iLevelTotal & " BETWEEN '" & sDari & "' AND '" & sSampai & "'", "SUM(IFNULL(NILAI2,0))", "")
                    Dim dTotal3 As Double = GetFieldValue("LLABARUGI_GL", "UID='" & sUid & "' AND TIPE=1 AND LEVEL" & iLevelTotal & " BETWEEN '" & sDari & "' AND '" & sSampai & "'", "SUM(IFNULL(NILAI3,0))", "")

                    ' The TOTAL row is located by its URUT1 and URUT2 pair. If several rows share
                    ' that pair for this UID, all of them receive the same sums.
                    ExecuteSQL("UPDATE LLABARUGI_GL SET NILAI1='" & SqlNum(dTotal1) & "',NILAI2='" & SqlNum(dTotal2) & "',NILAI3='" & SqlNum(dTotal3) & "' WHERE UID='" & sUid & "' AND URUT1='" & sUrut1 & "' AND URUT2='" & sUrut2 & "'")

                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    frmProgress.lblInfo.Text = sNamaTotal
                    frmProgress.lblInfo.Update()

                Next

            End If

            ' Each total is found by the exact NPERKIRAAN text of a layout row. If that text
            ' changes in MFORMLABARUGI, IFNULL does not help: the lookup finds no row, and the
            ' chain below loses that figure.
            Dim dPENJUALAN As Double = GetFieldValue("LLABARUGI_GL", "UID='" & sUid & "' AND NPERKIRAAN='TOTAL PENJUALAN'", "IFNULL(NILAI1,0)", "")
            Dim dHPP As Double = GetFieldValue("LLABARUGI_GL", "UID='" & sUid & "' AND NPERKIRAAN='TOTAL HARGA POKOK PENJUALAN'", "IFNULL(NILAI1,0)", "")
            ' The chain runs in order. Sales of 800 minus cost of 500 gives 300; minus 120
            ' operating gives 180; plus 30 non-operating gives 210; minus 40 tax gives 170.
            Dim dLABA_KOTOR As Double = dPENJUALAN - dHPP
            Dim dBIAYA_OPERASIONAL As Double = GetFieldValue("LLABARUGI_GL", "UID='" & sUid & "' AND NPERKIRAAN='TOTAL BIAYA OPERASIONAL'", "IFNULL(NILAI1,0)", "")
            Dim dLABA_BERSIH As Double = dLABA_KOTOR - dBIAYA_OPERASIONAL
            Dim dPENDAPATAN_DILUAR_USAHA As Double = GetFieldValue("LLABARUGI_GL", "UID='" & sUid & "' AND NPERKIRAAN='TOTAL PENDAPATAN/BIAYA DILUAR USAHA'", "IFNULL(NILAI1,0)", "")
            ' This total is added rather than subtracted, so a net non-operating expense must
            ' already carry a negative sign.
            Dim dLABA_SEBELUM_PAJAK As Double = dLABA_BERSIH + dPENDAPATAN_DILUAR_USAHA
            Dim dTOTAL_PAJAK As Double = GetFieldValue("LLABARUGI_GL", "UID='" & sUid & "' AND NPERKIRAAN='TOTAL PAJAK'", "IFNULL(NILAI1,0)", "")
            Dim dLABA_SETELAH_PAJAK As Double = dLABA_SEBELUM_PAJAK - dTOTAL_PAJAK

            ' These updates target rows by name. If no layout row carries a given name, that
            ' update changes nothing.
            ExecuteSQL("UPDATE LLABARUGI_GL SET NILAI1='" & SqlNum(dLABA_KOTOR) & "' WHERE UID='" & sUid & "' AND NPERKIRAAN='LABA KOTOR PENJUALAN'")
            ExecuteSQL("UPDATE LLABARUGI_GL SET NILAI1='" & SqlNum(dLABA_BERSIH) & "' WHERE UID='" & sUid & "' AND NPERKIRAAN='LABA SETELAH BIAYA OPERASIONAL'")
            ExecuteSQL("UPDATE LLABARUGI_GL SET NILAI1='" & SqlNum(dLABA_SEBELUM_PAJAK) & "' WHERE UID='" & sUid & "' AND NPERKIRAAN='LABA SEBELUM PAJAK'")
            ExecuteSQL("UPDATE LLABARUGI_GL SET NILAI1='" & SqlNum(dLABA_SETELAH_PAJAK) & "' WHERE UID='" & sUid & "' AND NPERKIRAAN='LABA BERSIH SETELAH PAJAK'")

            ' The progress form is closed only on this path, the one where the layout query
            ' returned rows.
            frmProgress.Close()
        End If

    End Sub

End Class
