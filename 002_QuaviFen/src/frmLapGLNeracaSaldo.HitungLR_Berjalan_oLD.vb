' Computes a running profit-and-loss figure for the month and year chosen in cboBulan and
' cboTahun, and posts the net result into the balance-sheet working table. The single method first
' rebuilds the current user's rows in LLABARUGI_BERJALAN from the MFORMLABARUGI template. It then
' walks the detail rows in report order, filling BLN1..BLN3 either from helpers for three fixed
' account codes or from a union query over the ledger sources. Next it sums range totals and
' derives the profit chain in LLABARUGI_GL, and finally writes net profit into LNERACASALDO_GL
' under the account configured in MSYSTEM. Every table access is scoped by sUserName, and
' frmProgress is reused across the phases, labelled as steps 2 and 3 of 4.
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars.Helpers
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Layout
Imports DevExpress.XtraPrinting.Export
Imports DevExpress.XtraPrinting.Control
Imports DevExpress.XtraPrinting.Preview

Partial Public Class frmLapGLNeracaSaldo
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs in three phases that must stay in this order: per-account values, then range totals,
    ''' then the profit chain whose final figure feeds the balance-sheet row.
    ''' </summary>
    Private Sub HitungLR_Berjalan_oLD()
        Dim sAcc_LR_Berjalan As String
        ' The account code read from the LR_BERJALAN field of MSYSTEM selects which
        ' LNERACASALDO_GL row receives net profit at the end, and also supplies the name looked up
        ' in MPERKIRAAN.
        sAcc_LR_Berjalan = GetFieldValue("MSYSTEM", "", "LR_BERJALAN", "").ToString

        ' Clearing this user's rows first keeps one row per template KODE. Without it, the INSERT
        ' below would add duplicates, and the later UPDATEs keyed by UID and KODE would hit every
        ' copy.
        ExecuteSQL("DELETE FROM LLABARUGI_BERJALAN WHERE UID='" & sUserName & "'")
        sSQL = "INSERT INTO LLABARUGI_BERJALAN(UID,KODE,KET,TIPE,I_LEVEL,LEVEL1,LEVEL2,LEVEL3,LEVEL4,LEVEL5,LEVEL6,KEUANGAN,SALDO_NORMAL,SUB_PERKIRAAN,DARI,SAMPAI,URUT1,URUT2,BLN1,BLN2,BLN3,BLN4,BLN5,BLN6,BLN7,BLN8,BLN9,BLN10,BLN11,BLN12,THN,KET1,KET2,KET3,KET4,KET5,KET6,BLN_LALU,BLN_SKRG,TOTAL_GROUP) " & vbCrLf
        ' Copies every template row, stamped with the current user. BLN1..BLN3 start at 0 because
        ' the loop below fills them, while BLN4..BLN12 and the other columns are copied unchanged
        ' from MFORMLABARUGI.
        sSQL = sSQL & "SELECT '" & sUserName & "' AS UID,KODE,KET,TIPE,I_LEVEL,LEVEL1,LEVEL2,LEVEL3,LEVEL4,LEVEL5,LEVEL6,KEUANGAN,SALDO_NORMAL,SUB_PERKIRAAN,DARI,SAMPAI,URUT1,URUT2,0 AS BLN1,0 AS BLN2,0 AS BLN3,BLN4,BLN5,BLN6,BLN7,BLN8,BLN9,BLN10,BLN11,BLN12,THN,KET1,KET2,KET3,KET4,KET5,KET6,BLN_LALU,BLN_SKRG,TOTAL_GROUP FROM MFORMLABARUGI " & vbCrLf
        ExecuteSQL(sSQL)
        'Menghitung Laba Rugi Berjalan
        sSQL = "SELECT *,CASE WHEN SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC FROM LLABARUGI_BERJALAN WHERE UID='" & sUserName & "' AND (TIPE=1 OR KODE='TOTAL') ORDER BY URUT1,URUT2"
        Dim DS As New DataSet
        Dim sKode As String, sKet As String, sTipe As String, sDC As String, sItem As String, sLevel As String, sLevelItem As String
        Dim dNilai1 As Double, dNilai2 As Double, dNilai3 As Double, dUrut1 As Double, dUrut2 As Double
        Dim dTotalPenjualan As Double, dTotalHPP As Double, dLKPenjualan As Double, dTotalBiayaOperasional As Double, dLaba As Double, dDiluarUsaha As Double
        Dim dLabaSebelumPajak As Double, dTotalPajak As Double, dLabaBersih As Double
        Dim iLevel As Integer, iDari As String, iSampai As String, iUrut1 As Integer, iUrut2 As Integer
        Dim dtHitung As DateTime

        DS = GetDataSet("LR", sSQL)
        If DS.Tables("LR").Rows.Count > 0 Then
            'Proses Hitung
            frmProgress.Show()
            frmProgress.Text = "[2 of 4] Proses Hitung L/R Berjalan :"
            frmProgress.PB.EditValue = 0
            ' Maximum is the row count minus one and the bar starts at 0, so each row must call
            ' PerformStep exactly once. Every branch below does, which brings the bar to its
            ' maximum on the last row.
            frmProgress.PB.Properties.Maximum = DS.Tables("LR").Rows.Count - 1
            frmProgress.PB.Properties.Minimum = 0
            frmProgress.PB.Properties.Step = 1
            ' Resets the working variables once before the loop. Each branch then overwrites
            ' whichever of dNilai1..dNilai3 it writes.
            sLevel = "" : sKode = "" : sKet = "" : sTipe = "" : sDC = "" : sLevelItem = "" : sItem = ""
            dNilai1 = 0 : dNilai2 = 0 : dNilai3 = 0 : dUrut1 = 0 : dUrut2 = 0
            Dim x As Integer
            For x = 0 To DS.Tables("LR").Rows.Count - 1
                sKode = DS.Tables("LR").Rows(x)("KODE").ToString
                sKet = DS.Tables("LR").Rows(x)("KET").ToString
                sTipe = DS.Tables("LR").Rows(x)("TIPE").ToString
                sDC = DS.Tables("LR").Rows(x)("DC").ToString
                sLevelItem = DS.Tables("LR").Rows(x)("I_LEVEL").ToString
                sItem = DS.Tables("LR").Rows(x)("LEVEL1").ToString
                ' URUT1 and URUT2 are converted implicitly from the row's values. Nothing later in
                ' this loop reads them.
                dUrut1 = DS.Tables("LR").Rows(x)("URUT1")
                dUrut2 = DS.Tables("LR").Rows(x)("URUT2")
                'Perkiraan Khusus
                If sKode = "60010000" Then 'Persediaan Awal Barang Dagang
                    ' Builds the first day of the selected month, which VB parses as a Date under
                    ' the current culture. For example, year 2024 with SelectedIndex 2 gives
                    ' "2024/3/1".
                    dtHitung = (cboTahun.Text & "/" & (cboBulan.SelectedIndex + 1) & "/1")
                    ' Subtracting one day gives the last day of the previous month, so the example
                    ' above passes "2024/02/29".
                    dNilai1 = HitungPersediaanAwal(dtHitung.AddDays(-1).ToString("yyyy/MM/dd")) '(Bulan Sebelumnya)
                    ' A row only gets here if its KODE is one of the fixed codes, so it passed the
                    ' query filter through TIPE=1. This test therefore holds for every such row.
                    If sTipe = "1" Then
                        'simpan nilai pertama 2
                        sSQL = "UPDATE LLABARUGI_BERJALAN SET BLN1='" & dNilai1.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',BLN2='0',BLN3='0' WHERE UID='" & sUserName & "' AND KODE='" & sKode & "' "
                        ExecuteSQL(sSQL)
                    End If
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    frmProgress.lblInfo.Text = "[" & DS.Tables("LR").Rows(x)("KODE").ToString & "] - " & DS.Tables("LR").Rows(x)("KET").ToString
                    frmProgress.lblInfo.Update()
                ElseIf sKode = "61000000" Then 'Biaya Pembelian Barang Dagang
                    ' Sums NETTO from TBELIA for the selected month and year. The IFNULL yields 0
                    ' when the month has no rows.
                    dNilai1 = GetFieldValue("TBELIA", "YEAR(TGL)=" & CInt(cboTahun.Text) & " AND MONTH(TGL)=" & cboBulan.SelectedIndex + 1 & "", "IFNULL(SUM(NETTO),0)", "") 'Ambil dari Pembelian
                    If sTipe = "1" Then
                        'simpan nilai pertama 2
                        sSQL = "UPDATE LLABARUGI_BERJALAN SET BLN1='" & dNilai1.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',BLN2='0',BLN3='0' WHERE UID='" & sUserName & "' AND KODE='" & sKode & "' "
                        ExecuteSQL(sSQL)
                    End If
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    frmProgress.lblInfo.Text = "[" & DS.Tables("LR").Rows(x)("KODE").ToString & "] - " & DS.Tables("LR").Rows(x)("KET").ToString
                    frmProgress.lblInfo.Update()
                ElseIf sKode = "69999999" Then 'Persediaan Akhir Barang Dagang
                    ' Calls the same helper with the last day of the selected month. For example,
                    ' March 2024 passes "2024/3/31", since Date.DaysInMonth(2024, 3) is 31.
                    dNilai1 = HitungPersediaanAwal(cboTahun.Text & "/" & cboBulan.SelectedIndex + 1 & "/" & Date.DaysInMonth(cboTahun.Text, cboBulan.SelectedIndex + 1) & "") '(Bulan Ini)
                    If sTipe = "1" Then
                        'simpan nilai pertama 2
                        sSQL = "UPDATE LLABARUGI_BERJALAN SET BLN1='" & (dNilai1 * -1).ToString(System.Globalization.CultureInfo.InvariantCulture) & "',BLN2='0',BLN3='0' WHERE UID='" & sUserName & "' AND KODE='" & sKode & "' "
                        ExecuteSQL(sSQL)
                    End If
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    frmProgress.lblInfo.Text = "[" & DS.Tables("LR").Rows(x)("KODE").ToString & "] - " & DS.Tables("LR").Rows(x)("KET").ToString
                    frmProgress.lblInfo.Update()
                Else
                    ' The outer query groups every source row for this account and sums DEBET
                    ' minus KREDIT into NILAI1. NILAI2 and NILAI3 are constant zeros.
                    sSQL = "SELECT TA.PERKIRAAN,SUM(TA.NILAI1) AS NILAI1,0 AS NILAI2,0 AS NILAI3 FROM(" & vbCrLf
                    sSQL = sSQL & "SELECT T2.PERKIRAAN,T2.DEBET-T2.KREDIT AS NILAI1 "
                    sSQL = sSQL & "FROM(" & vbCrLf
                    ' Opening balances are taken up to the selected month's last day with no lower
                    ' bound, as are the cash, journal and recurring sources below. Only the
                    ' StringNeracaTrading part is limited to the single month by its MONTH/YEAR
                    ' filter.
                    sSQL = sSQL & "SELECT 'NERACA SALDO' AS KET_BB,TGL,'' AS NO_FAKTUR,'' AS REF,DC,DEBET,KREDIT,PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TNERACASALDO WHERE DATE(TGL)<='" & CInt(cboTahun.Text) & "/" & cboBulan.SelectedIndex + 1 & "/" & Date.DaysInMonth(cboTahun.Text, cboBulan.SelectedIndex + 1) & "' AND PERKIRAAN='" & sKode & "'" & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & StringNeracaTrading("MONTH(A.TGL)='" & cboBulan.SelectedIndex + 1 & "' AND YEAR(A.TGL)='" & CInt(cboTahun.Text) & "'", sKode) & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    ' Matches cash documents on the header account A.PERKIRAAN. When JKAS is 'M'
                    ' the detail sum goes to DEBET, otherwise to KREDIT.
                    sSQL = sSQL & "SELECT 'KAS MASUK GL' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,CASE WHEN A.JKAS='M' THEN SUM(B.JUMLAH) ELSE 0 END AS DEBET,CASE WHEN A.JKAS='M' THEN 0 ELSE SUM(B.JUMLAH) END AS KREDIT,A.PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TKASA A INNER JOIN TKASB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPERKIRAAN ON A.PERKIRAAN=MPERKIRAAN.KODE WHERE DATE(A.TGL)<='" & CInt(cboTahun.Text) & "/" & cboBulan.SelectedIndex + 1 & "/" & Date.DaysInMonth(cboTahun.Text, cboBulan.SelectedIndex + 1) & "' AND A.PERKIRAAN='" & sKode & "' GROUP BY A.NO_FAKTUR,A.PERKIRAAN,MPERKIRAAN.KET,A.REF,A.TGL,MPERKIRAAN.SALDO_NORMAL" & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    ' Matches on the detail account B.PERKIRAAN with the sides reversed. When JKAS
                    ' is 'K' the detail sum goes to DEBET, otherwise to KREDIT.
                    sSQL = sSQL & "SELECT 'KAS KELUAR GL' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,CASE WHEN A.JKAS='K' THEN SUM(B.JUMLAH) ELSE 0 END AS DEBET,CASE WHEN A.JKAS='K' THEN 0 ELSE SUM(B.JUMLAH) END AS KREDIT,B.PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TKASA A INNER JOIN TKASB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPERKIRAAN ON B.PERKIRAAN=MPERKIRAAN.KODE WHERE DATE(A.TGL)<='" & CInt(cboTahun.Text) & "/" & cboBulan.SelectedIndex + 1 & "/" & Date.DaysInMonth(cboTahun.Text, cboBulan.SelectedIndex + 1) & "' AND B.PERKIRAAN='" & sKode & "' GROUP BY A.NO_FAKTUR,A.PERKIRAAN,MPERKIRAAN.KET,A.REF,A.TGL,MPERKIRAAN.SALDO_NORMAL" & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    ' General journal lines contribute their own DEBET and KREDIT unchanged.
                    sSQL = sSQL & "SELECT 'JURNAL UMUM' AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,B.DC,B.DEBET,B.KREDIT,B.PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TJURNALUMUMA A INNER JOIN TJURNALUMUMB B ON A.VOUCHER=B.VOUCHER INNER JOIN MPERKIRAAN ON B.PERKIRAAN=MPERKIRAAN.KODE WHERE DATE(A.TGL)<='" & CInt(cboTahun.Text) & "/" & cboBulan.SelectedIndex + 1 & "/" & Date.DaysInMonth(cboTahun.Text, cboBulan.SelectedIndex + 1) & "' AND B.PERKIRAAN='" & sKode & "'" & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    ' For recurring entries on the debit account ACC_DB, BIAYA lands in DEBET when
                    ' the account's SALDO_NORMAL is 0 and in KREDIT when it is 1. Filtering is on
                    ' B.PERIOD rather than TGL.
                    sSQL = sSQL & "SELECT 'JURNAL BERULANG' AS KET_BB,A.TGL,A.KODE AS NO_FAKTUR,'' AS REF,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN B.BIAYA ELSE 0 END AS DEBET,CASE WHEN MPERKIRAAN.SALDO_NORMAL=1 THEN B.BIAYA ELSE 0 END AS KREDIT,A.ACC_DB AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TFIXEDULANGA A INNER JOIN TFIXEDULANGB B ON A.KODE=B.KODE INNER JOIN MPERKIRAAN ON A.ACC_DB=MPERKIRAAN.KODE WHERE DATE(B.PERIOD)<='" & CInt(cboTahun.Text) & "/" & cboBulan.SelectedIndex + 1 & "/" & Date.DaysInMonth(cboTahun.Text, cboBulan.SelectedIndex + 1) & "' AND A.ACC_DB='" & sKode & "'" & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    ' The credit account ACC_CR uses NILAI_BUKU with the same SALDO_NORMAL
                    ' placement rule.
                    sSQL = sSQL & "SELECT 'JURNAL BERULANG' AS KET_BB,A.TGL,A.KODE AS NO_FAKTUR,'' AS REF,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN B.NILAI_BUKU ELSE 0 END AS DEBET,CASE WHEN MPERKIRAAN.SALDO_NORMAL=1 THEN B.NILAI_BUKU ELSE 0 END AS KREDIT,A.ACC_CR AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TFIXEDULANGA A INNER JOIN TFIXEDULANGB B ON A.KODE=B.KODE INNER JOIN MPERKIRAAN ON A.ACC_CR=MPERKIRAAN.KODE WHERE DATE(B.PERIOD)<='" & CInt(cboTahun.Text) & "/" & cboBulan.SelectedIndex + 1 & "/" & Date.DaysInMonth(cboTahun.Text, cboBulan.SelectedIndex + 1) & "' AND A.ACC_CR='" & sKode & "'" & vbCrLf
                    sSQL = sSQL & ") T2 " & vbCrLf
                    sSQL = sSQL & ") TA " & vbCrLf
                    sSQL = sSQL & "GROUP BY TA.PERKIRAAN" & vbCrLf
                    Dim DS2 As New DataSet
                    DS2 = GetDataSet("LR", sSQL)
                    ' Every source filters on sKode and the result is grouped by PERKIRAAN, so
                    ' there is at most one row. When there is none, the Else branch writes zeros.
                    If DS2.Tables("LR").Rows.Count > 0 Then
                        ' Under LEVEL1 50000000 or 90000000 the debit-minus-credit result is
                        ' negated. For example, debit 0 and credit 500 gives -500, which is stored
                        ' as 500.
                        If sItem = "50000000" Or sItem = "90000000" Then
                            dNilai1 = CDbl(DS2.Tables("LR").Rows(0)("NILAI1")) * -1
                            dNilai2 = CDbl(DS2.Tables("LR").Rows(0)("NILAI2")) * -1
                            dNilai3 = CDbl(DS2.Tables("LR").Rows(0)("NILAI3")) * -1
                        Else
                            dNilai1 = DS2.Tables("LR").Rows(0)("NILAI1")
                            dNilai2 = DS2.Tables("LR").Rows(0)("NILAI2")
                            dNilai3 = DS2.Tables("LR").Rows(0)("NILAI3")
                        End If
                    Else
                        dNilai1 = 0 : dNilai2 = 0 : dNilai3 = 0
                    End If
                    'simpan ke LLABARUGI_BERJALAN
                    sSQL = "UPDATE LLABARUGI_BERJALAN SET BLN1='" & dNilai1.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',BLN2='" & dNilai2.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',BLN3='" & dNilai3.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE UID='" & sUserName & "' AND KODE='" & sKode & "' "
                    ExecuteSQL(sSQL)
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    frmProgress.lblInfo.Text = "[" & DS.Tables("LR").Rows(x)("KODE").ToString & "] - " & DS.Tables("LR").Rows(x)("KET").ToString
                    frmProgress.lblInfo.Update()
                End If
            Next x
        End If

        'Hitung Total
        sSQL = "SELECT NPERKIRAAN,I_LEVEL,DARI,SAMPAI,URUT1,URUT2 FROM LLABARUGI_GL WHERE UID='" & sUserName & "' AND PERKIRAAN='TOTAL' ORDER BY URUT1,URUT2"
        Dim DS1 As New DataSet
        DS1 = GetDataSet("TOTAL", sSQL)
        If DS1.Tables("TOTAL").Rows.Count > 0 Then
            frmProgress.Text = "[3 of 4] Hitung Total L/R BERJALAN :"
            frmProgress.PB.EditValue = 0
            frmProgress.PB.Properties.Maximum = DS1.Tables("TOTAL").Rows.Count - 1
            frmProgress.PB.Properties.Minimum = 0
            frmProgress.PB.Properties.Step = 1
            Dim y As Integer
            For y = 0 To DS1.Tables("TOTAL").Rows.Count - 1
                sKet = DS1.Tables("TOTAL").Rows(y)("NPERKIRAAN").ToString
                iLevel = DS1.Tables("TOTAL").Rows(y)("I_LEVEL")
                iDari = DS1.Tables("TOTAL").Rows(y)("DARI").ToString
                iSampai = DS1.Tables("TOTAL").Rows(y)("SAMPAI").ToString
                iUrut1 = DS1.Tables("TOTAL").Rows(y)("URUT1")
                iUrut2 = DS1.Tables("TOTAL").Rows(y)("URUT2")
                'Total Nilai
                dNilai1 = GetFieldValue("LLABARUGI_GL", "UID='" & sUserName & "' AND TIPE=1 AND LEVEL" & iLevel & " BETWEEN '" & iDari & "' AND '" & iSampai & "'", "SUM(IFNULL(NILAI1,0))", "")
                dNilai2 = GetFieldValue("LLABARUGI_GL", "UID='" & sUserName & "' AND TIPE=1 AND LEVEL" & iLevel & " BETWEEN '" & iDari & "' AND '" & iSampai & "'", "SUM(IFNULL(NILAI2,0))", "")
                dNilai3 = GetFieldValue("LLABARUGI_GL", "UID='" & sUserName & "' AND TIPE=1 AND LEVEL" & iLevel & " BETWEEN '" & iDari & "' AND '" & iSampai & "'", "SUM(IFNULL(NILAI3,0))", "")
                'Update LLABARUGI
                ExecuteSQL("UPDATE LLABARUGI_GL SET NILAI1='" & dNilai1 & "',NILAI2='" & dNilai2 & "',NILAI3='" & dNilai3 & "' WHERE UID='" & sUserName & "' AND URUT1='" & iUrut1 & "' AND URUT2='" & iUrut2 & "'")
                frmProgress.PB.PerformStep()
                frmProgress.PB.Update()
                frmProgress.lblInfo.Text = sKet
                frmProgress.lblInfo.Update()
            Next y
        End If

        ' Each figure is NILAI1 of a row found by its NPERKIRAAN text, so renaming those rows
        ' breaks the chain. For example, sales 1000 and HPP 600 give 400; operating cost 150 gives
        ' 250; outside items +20 give 270; tax 50 gives 220.
        dTotalPenjualan = GetFieldValue("LLABARUGI_GL", "UID='" & sUserName & "' AND NPERKIRAAN='TOTAL PENJUALAN'", "IFNULL(NILAI1,0)", "")
        dTotalHPP = GetFieldValue("LLABARUGI_GL", "UID='" & sUserName & "' AND NPERKIRAAN='TOTAL HARGA POKOK PENJUALAN'", "IFNULL(NILAI1,0)", "")
        dLKPenjualan = dTotalPenjualan - dTotalHPP
        dTotalBiayaOperasional = GetFieldValue("LLABARUGI_GL", "UID='" & sUserName & "' AND NPERKIRAAN='TOTAL BIAYA OPERASIONAL'", "IFNULL(NILAI1,0)", "")
        dLaba = dLKPenjualan - dTotalBiayaOperasional
        dDiluarUsaha = GetFieldValue("LLABARUGI_GL", "UID='" & sUserName & "' AND NPERKIRAAN='TOTAL PENDAPATAN/BIAYA DILUAR USAHA'", "IFNULL(NILAI1,0)", "")
        ' The outside-business total is added rather than subtracted, so the sign stored in that
        ' row decides whether it raises or lowers profit.
        dLabaSebelumPajak = dLaba + dDiluarUsaha
        dTotalPajak = GetFieldValue("LLABARUGI_GL", "UID='" & sUserName & "' AND NPERKIRAAN='TOTAL PAJAK'", "IFNULL(NILAI1,0)", "")
        dLabaBersih = dLabaSebelumPajak - dTotalPajak
        ' The four derived results are written back to their named rows, and only NILAI1 is set.
        ExecuteSQL("UPDATE LLABARUGI_GL SET NILAI1='" & dLKPenjualan & "' WHERE UID='" & sUserName & "' AND NPERKIRAAN='LABA KOTOR PENJUALAN'")
        ExecuteSQL("UPDATE LLABARUGI_GL SET NILAI1='" & dLaba & "' WHERE UID='" & sUserName & "' AND NPERKIRAAN='LABA SETELAH BIAYA OPERASIONAL'")
        ExecuteSQL("UPDATE LLABARUGI_GL SET NILAI1='" & dLabaSebelumPajak & "' WHERE UID='" & sUserName & "' AND NPERKIRAAN='LABA SEBELUM PAJAK'")
        ExecuteSQL("UPDATE LLABARUGI_GL SET NILAI1='" & dLabaBersih & "' WHERE UID='" & sUserName & "' AND NPERKIRAAN='LABA BERSIH SETELAH PAJAK'")

        'Proses Hitung LR Berjalan Laba (Rugi) Tahun Berjalan
        sSQL = "UPDATE LNERACASALDO_GL SET NPERKIRAAN='" & MySqlHelper.EscapeString(GetFieldValue("MPERKIRAAN", "KODE='" & sAcc_LR_Berjalan & "'", "KET", "").ToString) & "',NILAI1='" & dLabaBersih & "',NILAI2='0',NILAI3='0' WHERE UID='" & sUserName & "' AND PERKIRAAN='" & sAcc_LR_Berjalan & "' "
        ExecuteSQL(sSQL)
    End Sub
End Class
