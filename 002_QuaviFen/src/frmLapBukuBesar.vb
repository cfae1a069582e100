' Builds a general-ledger report. When the print button is pressed, the code clears the current
' user's rows in LBUKUBESAR, inserts fresh ones, then opens a report layout filtered to that user.
' createTempTable inserts one row per posting in the chosen date range. When no relation is
' selected, it first lets createSaldoAwal insert one opening-balance row per account, summing
' everything dated before the start date. Both inserts build a single UNION ALL query from trading
' postings (StringNeracaTrading or stringGL_TRADING), balance entries, cash, general journal and
' fixed-asset postings, each branch yielding the same ten columns. The SQL text travels through
' the shared sSQL variable, and the account range comes from txtAccount1 and txtAccount2, which
' the lookup handlers fill.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraReports.UI
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Public Class frmLapBukuBesar
    ''' <summary>
    ''' Escapes a value for use inside a single-quoted SQL literal by doubling each backslash and
    ''' each single quote, so it's becomes it''s and a\b becomes a\\b. Every user-typed value
    ''' spliced into the queries below goes through it; the report filter in SimpleButton1_Click
    ''' only doubles quotes.
    ''' </summary>
    Private Function SqlText(sValue As String) As String
        Return Replace(Replace(sValue, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Inserts one opening-balance row per account for the current user. Every posting dated before
    ''' dtTgl_d is collected into T1 as a signed amount (DEBET minus KREDIT), and TA sums these per
    ''' account. The row gets AWAL and AKHIR equal to that sum and DEBET and KREDIT zero; for
    ''' example, an account with 500 debited and 200 credited before the start gets AWAL = AKHIR =
    ''' 300. Failures are shown in a message box and swallowed, so the caller carries on.
    ''' </summary>
    Private Sub createSaldoAwal()
        Try
            '----- BUAT SALDO AWAL
            sSQL = "INSERT INTO LBUKUBESAR(UID,CABANG,NCABANG,VOUCHER,PERKIRAAN,KET,SUB_PERKIRAAN,KET2,BUKTI,REF,TGL,KET3,AWAL,DEBET,KREDIT,AKHIR)" & vbCrLf
            ' VOUCHER is the fixed marker '..' and TGL is the day before the range start, so the
            ' opening row is dated earlier than every period row inserted by createTempTable; KET3
            ' is replaced by the label SALDO AWAL.
            sSQL &= "SELECT TA.UID,TA.CABANG,TA.NCABANG,'..' AS VOUCHER,TA.PERKIRAAN,TA.KET,'' AS SUB_PERKIRAAN,'' AS KET2,'' AS BUKTI,'' AS REF,'" & dtTgl_d.DateTime.AddDays(-1).ToString("yyyy/MM/dd") & "' AS TGL,'SALDO AWAL' AS KET3,SUM(TA.AKHIR) AS AWAL,0 AS DEBET,0 AS KREDIT,SUM(TA.AKHIR) AS AKHIR FROM(" & vbCrLf
            ' Account codes are reshaped to four characters, a dot, then the next four, so
            ' 11010001 becomes 1101.0001; characters after the eighth are dropped. AKHIR here is
            ' the signed amount of each posting, which TA then sums.
            sSQL &= "SELECT '" & SqlText(sUserName) & "' AS UID,'' AS CABANG,'' AS NCABANG,T1.NO_FAKTUR AS VOUCHER,CONCAT(SUBSTRING(T1.PERKIRAAN,1,4),'.',SUBSTRING(T1.PERKIRAAN,5,4)) AS PERKIRAAN,MPERKIRAAN.KET AS KET,'' AS SUB_PERKIRAAN,'' AS KET2,T1.NO_FAKTUR AS BUKTI,T1.REF,T1.TGL,T1.KET_BB AS KET3,0 AS AWAL,T1.DEBET,T1.KREDIT,"
            sSQL &= "T1.DEBET-T1.KREDIT AS AKHIR FROM(" & vbCrLf

            '---------- Neraca Saldo
            sSQL &= StringNeracaTrading("<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "'") & vbCrLf

            sSQL &= "UNION ALL" & vbCrLf

            '--- Saldo Awal Perkiraan
            sSQL &= "SELECT KET_BB,TGL,'NERACA SALDO' AS NO_FAKTUR,REF,DC,SUM(DEBET) AS DEBET,SUM(KREDIT) AS KREDIT,PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TNERACASALDO" & vbCrLf
            sSQL &= "WHERE DATE(TGL) <'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL &= "GROUP BY KET_BB, TGL, NOBUK, REF, DC, PERKIRAAN" & vbCrLf

            sSQL &= "UNION ALL" & vbCrLf

            '--- Kas Masuk
            sSQL &= "SELECT CASE WHEN A.JKAS='M' THEN CONCAT('KAS MASUK - ',B.KET) ELSE CONCAT('KAS KELUAR - ',B.KET) END AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,CASE WHEN A.JKAS='M' THEN 'D' ELSE 'C' END AS DC,CASE WHEN A.JKAS='M' THEN B.JUMLAH ELSE 0 END AS DEBET,CASE WHEN A.JKAS='M' THEN 0 ELSE B.JUMLAH END AS KREDIT,A.PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TKASA A INNER JOIN TKASB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPERKIRAAN ON A.PERKIRAAN=MPERKIRAAN.KODE WHERE DATE(A.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf

            sSQL &= "UNION ALL" & vbCrLf

            '--- Kas Masuk
            sSQL &= "SELECT B.KET AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,Case When A.JKAS='K' THEN 'D' ELSE 'C' END AS DC,CASE WHEN A.JKAS='K' THEN B.JUMLAH ELSE 0 END AS DEBET,CASE WHEN A.JKAS='K' THEN 0 ELSE B.JUMLAH END AS KREDIT,B.PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TKASA A INNER JOIN TKASB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPERKIRAAN ON B.PERKIRAAN=MPERKIRAAN.KODE WHERE DATE(A.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf

            sSQL &= "UNION ALL" & vbCrLf

            '----- JURNAL UMUM
            sSQL &= "SELECT B.KET As KET_BB,A.TGL,A.VOUCHER As NO_FAKTUR,A.REF,B.DC,SUM(B.DEBET) As DEBET,SUM(B.KREDIT) As KREDIT,B.PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TJURNALUMUMA A INNER JOIN TJURNALUMUMB B On A.VOUCHER=B.VOUCHER INNER JOIN MPERKIRAAN On B.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            sSQL &= "WHERE DATE(A.TGL) <'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL &= "GROUP BY B.KET, A.TGL, A.VOUCHER, B.PERKIRAAN, A.REF, B.DC" & vbCrLf

            sSQL &= "UNION ALL" & vbCrLf

            '------- FIXED ASSET
            sSQL &= "SELECT A.KET As KET_BB,B.PERIOD As TGL,A.KODE As NO_FAKTUR,'' AS REF,MPERKIRAAN.SALDO_NORMAL AS DC,A.NILAI AS DEBET,0 AS KREDIT,ACC_DB AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TFIXEDULANGA A INNER JOIN TFIXEDULANGB B ON A.KODE=B.KODE INNER JOIN MPERKIRAAN ON A.ACC_DB=MPERKIRAAN.KODE" & vbCrLf
            sSQL &= "WHERE DATE(B.PERIOD) <'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf

            sSQL &= "UNION ALL" & vbCrLf

            '------- FIXED ASSET
            sSQL &= "SELECT A.KET As KET_BB,B.PERIOD As TGL,A.KODE As NO_FAKTUR,'' AS REF,MPERKIRAAN.SALDO_NORMAL AS DC,0 AS DEBET,A.NILAI AS KREDIT,ACC_CR AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TFIXEDULANGA A INNER JOIN TFIXEDULANGB B ON A.KODE=B.KODE INNER JOIN MPERKIRAAN ON A.ACC_CR=MPERKIRAAN.KODE" & vbCrLf
            sSQL &= "WHERE DATE(B.PERIOD) <'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf

            ' The inner join to MPERKIRAAN supplies the account name and drops any posting whose
            ' account code is not in the chart; the before-start test is applied again on T1
            ' across every branch.
            sSQL &= ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE WHERE DATE(T1.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf

            ' Account filter: txtAccount1 alone selects one account, and both boxes give an
            ' inclusive range compared as text on the raw code before it is reshaped. With
            ' txtAccount1 empty no filter is added, even if txtAccount2 is filled.
            If txtAccount1.Text <> "" And txtAccount2.Text = "" Then
                sSQL &= "AND T1.PERKIRAAN='" & SqlText(txtAccount1.Text) & "' " & vbCrLf
            ElseIf txtAccount1.Text <> "" And txtAccount2.Text <> "" Then
                sSQL &= "AND T1.PERKIRAAN BETWEEN '" & SqlText(txtAccount1.Text) & "' AND '" & SqlText(txtAccount2.Text) & "' " & vbCrLf
            End If
            ' Grouping by the reshaped account and its name yields one opening row per account;
            ' UID, CABANG and NCABANG are not grouped, but they hold the same constant in every
            ' inner row.
            sSQL &= ") TA GROUP BY TA.PERKIRAAN,TA.KET " & vbCrLf

            ' The whole INSERT ... SELECT runs as one statement; nothing is read back here.
            ExecuteSQL(sSQL)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Fills LBUKUBESAR with the current user's rows for the chosen range in two inserts. First
    ''' come the opening balances, and only when txtRelasi is empty. Then every posting dated from
    ''' dtTgl_d through dtTgl_s inclusive is added, one row each, with AWAL 0 and AKHIR = DEBET
    ''' minus KREDIT. The caller must already have deleted the user's old rows; otherwise earlier
    ''' rows would be reported alongside the new ones.
    ''' </summary>
    Private Sub createTempTable()
        Try
            ' A non-empty txtRelasi only skips the opening-balance rows; the period query below is
            ' built the same either way. An error inside createSaldoAwal is reported there and
            ' does not stop the period insert.
            If txtRelasi.Text = "" Then
                '----- BUAT SALDO AWAL
                createSaldoAwal()
            End If
            sSQL = "INSERT INTO LBUKUBESAR(UID,CABANG,NCABANG,VOUCHER,PERKIRAAN,KET,SUB_PERKIRAAN,KET2,BUKTI,REF,TGL,KET3,AWAL,DEBET,KREDIT,AKHIR)" & vbCrLf
            ' KET3 is the upper-cased posting description, SUB_PERKIRAAN and KET2 pass through
            ' from each branch, and the account code is reshaped as in createSaldoAwal, so
            ' 21010002 becomes 2101.0002.
            sSQL &= "SELECT '" & SqlText(sUserName) & "' AS UID,'' AS CABANG,'' AS NCABANG,T1.NO_FAKTUR AS VOUCHER,CONCAT(SUBSTRING(T1.PERKIRAAN,1,4),'.',SUBSTRING(T1.PERKIRAAN,5,4)) AS PERKIRAAN,MPERKIRAAN.KET,T1.SUB_PERKIRAAN,T1.KET2,T1.NO_FAKTUR AS BUKTI,T1.REF,T1.TGL,UPPER(T1.KET_BB) AS KET3,0 AS AWAL,T1.DEBET,T1.KREDIT,T1.DEBET-T1.KREDIT AS AKHIR FROM(" & vbCrLf

            sSQL &= vbCrLf
            ' stringGL_TRADING is handed a full predicate over A.TGL, not just a comparison
            ' suffix; its result must yield the same ten columns as the branches below for the
            ' UNION ALL to line up.
            sSQL &= stringGL_TRADING(" DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'", False, "") & vbCrLf

            sSQL &= "UNION ALL" & vbCrLf

            '---------- Neraca Saldo
            sSQL &= vbCrLf
            ' Balance entries dated inside the range appear here as movements rather than in the
            ' opening balance, with NERACA SALDO as their document number.
            sSQL &= "SELECT KET_BB,TGL,'NERACA SALDO' AS NO_FAKTUR,REF,DC,SUM(DEBET) AS DEBET,SUM(KREDIT) AS KREDIT,PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TNERACASALDO" & vbCrLf
            sSQL &= "WHERE DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL &= "GROUP BY KET_BB, TGL, NOBUK, REF, DC, PERKIRAAN" & vbCrLf

            sSQL &= "UNION ALL" & vbCrLf

            '--- Kas 
            sSQL &= "SELECT CASE WHEN A.JKAS='M' THEN CONCAT('KAS MASUK - ',B.KET) ELSE CONCAT('KAS KELUAR - ',B.KET) END AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,CASE WHEN A.JKAS='M' THEN 'D' ELSE 'C' END AS DC,CASE WHEN A.JKAS='M' THEN B.JUMLAH ELSE 0 END AS DEBET,CASE WHEN A.JKAS='M' THEN 0 ELSE B.JUMLAH END AS KREDIT,A.PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TKASA A INNER JOIN TKASB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPERKIRAAN ON A.PERKIRAAN=MPERKIRAAN.KODE WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf

            sSQL &= "UNION ALL" & vbCrLf

            '--- Kas 
            sSQL &= "SELECT B.KET AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,Case When A.JKAS='K' THEN 'D' ELSE 'C' END AS DC,CASE WHEN A.JKAS='K' THEN B.JUMLAH ELSE 0 END AS DEBET,CASE WHEN A.JKAS='K' THEN 0 ELSE B.JUMLAH END AS KREDIT,B.PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TKASA A INNER JOIN TKASB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPERKIRAAN ON B.PERKIRAAN=MPERKIRAAN.KODE WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf

            sSQL &= "UNION ALL" & vbCrLf

            '----- JURNAL UMUM
            sSQL &= "SELECT B.KET As KET_BB,A.TGL,A.VOUCHER As NO_FAKTUR,A.REF,B.DC,SUM(B.DEBET) As DEBET,SUM(B.KREDIT) As KREDIT,B.PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TJURNALUMUMA A INNER JOIN TJURNALUMUMB B On A.VOUCHER=B.VOUCHER INNER JOIN MPERKIRAAN On B.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            sSQL &= "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL &= "GROUP BY B.KET, A.TGL, A.VOUCHER, B.PERKIRAAN, A.REF, B.DC" & vbCrLf

            sSQL &= "UNION ALL" & vbCrLf

            '------- FIXED ASSET
            sSQL &= "SELECT A.KET As KET_BB,B.PERIOD As TGL,A.KODE As NO_FAKTUR,'' AS REF,MPERKIRAAN.SALDO_NORMAL AS DC,A.NILAI AS DEBET,0 AS KREDIT,ACC_DB AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TFIXEDULANGA A INNER JOIN TFIXEDULANGB B ON A.KODE=B.KODE INNER JOIN MPERKIRAAN ON A.ACC_DB=MPERKIRAAN.KODE" & vbCrLf
            sSQL &= "WHERE DATE(B.PERIOD) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf

            sSQL &= "UNION ALL" & vbCrLf

            '------- FIXED ASSET
            sSQL &= "SELECT A.KET As KET_BB,B.PERIOD As TGL,A.KODE As NO_FAKTUR,'' AS REF,MPERKIRAAN.SALDO_NORMAL AS DC,0 AS DEBET,A.NILAI AS KREDIT,ACC_CR AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TFIXEDULANGA A INNER JOIN TFIXEDULANGB B ON A.KODE=B.KODE INNER JOIN MPERKIRAAN ON A.ACC_CR=MPERKIRAAN.KODE" & vbCrLf
            sSQL &= "WHERE DATE(B.PERIOD) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf

            ' Rows whose account is missing from MPERKIRAAN are dropped here, and the range test
            ' on T1.TGL also applies to the rows from stringGL_TRADING.
            sSQL &= ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE WHERE DATE(T1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf

            ' Same account filter as the opening balances, so both inserts cover the same
            ' accounts; changing one condition without the other would leave opening rows and
            ' movements for different account sets.
            If txtAccount1.Text <> "" And txtAccount2.Text = "" Then
                sSQL &= "AND T1.PERKIRAAN='" & SqlText(txtAccount1.Text) & "' " & vbCrLf
            ElseIf txtAccount1.Text <> "" And txtAccount2.Text <> "" Then
                sSQL &= "AND T1.PERKIRAAN BETWEEN '" & SqlText(txtAccount1.Text) & "' AND '" & SqlText(txtAccount2.Text) & "' " & vbCrLf
            End If
            ' Errors are shown and swallowed, so SimpleButton1_Click goes on to open the report
            ' with whatever rows were inserted.
            ExecuteSQL(sSQL)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Print flow: show progress, clear this user's rows, rebuild them, then open the layout. The
    ''' DELETE must run before createTempTable because rows are told apart only by UID, so a
    ''' previous run's rows would otherwise be added to the new ones.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        frmProgress2.Show()
        ' Report filter expression limiting the printed rows to the current user, so other users'
        ' rows in the shared table are not shown; single quotes in the name are doubled to keep
        ' the expression valid.
        Dim sKriteria As String = "[UID]='" & Replace(sUserName, "'", "''") & "' "

        ExecuteSQL("DELETE FROM LBUKUBESAR WHERE UID='" & SqlText(sUserName) & "'")
        Call createTempTable()

        ' stFormula and stValue are parallel arrays: the name at each index receives the value at
        ' the same index, here the company name and the displayed date range.
        Dim stFormula(1) As String
        Dim stValue(1) As String

        stFormula(0) = "NamaPerusahaan"
        stFormula(1) = "RangeTgl"
        stValue(0) = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString
        ' The displayed range uses day/month/year, while the queries format dates as
        ' year/month/day.
        stValue(1) = dtTgl_d.DateTime.ToString("dd/MM/yyyy") & " - " & dtTgl_s.DateTime.ToString("dd/MM/yyyy")

        ' RadioGroup1 index 1 selects the layout LBukuBesarDetail.repx in the Report folder beside
        ' the executable; any other index uses LBukuBesar.repx.
        ShowReportRibbon(Application.StartupPath & "\Report\LBukuBesar" & IIf(RadioGroup1.SelectedIndex = 1, "Detail", "") & ".repx", sKriteria, stFormula, stValue, "Print Laporan Buku Besar", False, True, "", "", Nothing, Nothing, eJTrans.Master,
                         "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub
    Private Sub frmLapBukuBesar_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Assigns button icons from the main form's shared image list and defaults the range to the
    ''' first day of the current month through today.
    ''' </summary>
    Private Sub frmLapBukuBesar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7
        txtAccount1.Focus()
        ' DateSerial with day 1 gives the first of the current month; dtTgl_s takes Now with its
        ' time, but only the date part reaches the queries through the yyyy/MM/dd format.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the chart-of-accounts lookup. The chosen code is written to txtAccount1 only when
    ''' CekAccountJurnal accepts it, which then refreshes the account name through
    ''' txtAccount1_EditValueChanged.
    ''' </summary>
    Private Sub txtAccount1_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtAccount1.ButtonClick
        ' Descriptions are indented three spaces per level below 1 (level 3 gets six) to show the
        ' hierarchy; levels outside 1 to 6 give a null description. Stored '0' flags become
        ' labels: TIPE blank, KEUANGAN Neraca, SALDO_NORMAL Debet, SUB_PERKIRAAN Ya.
        Dim stSQL As String = "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN "
        If ShowPrompt("Prompt Perkiraan", stSQL, "MPERKIRAAN", New String() {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, New String() {"KODE"}, New Integer() {390, 100, 40, 70, 70, 80, 90}, New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            ' sValues(1) is taken as the account code, matching KODE as the second column of the
            ' lookup query.
            If CekAccountJurnal(sValues(1)) = True Then txtAccount1.Text = sValues(1)
        End If
    End Sub
    ''' <summary>
    ''' Same lookup for the upper bound of the account range, filling txtAccount2.
    ''' </summary>
    Private Sub txtAccount2_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtAccount2.ButtonClick
        Dim stSQL As String = "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN "
        If ShowPrompt("Prompt Perkiraan", stSQL, "MPERKIRAAN", New String() {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, New String() {"KODE"}, New Integer() {390, 100, 40, 70, 70, 80, 90}, New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            If CekAccountJurnal(sValues(1)) = True Then txtAccount2.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' F1 in txtAccount1 opens the same lookup as its button.
    ''' </summary>
    Private Sub txtAccount1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAccount1.KeyDown
        If e.KeyCode = Keys.F1 Then
            Dim stSQL As String = "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN "
            If ShowPrompt("Prompt Perkiraan", stSQL, "MPERKIRAAN", New String() {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, New String() {"KODE"}, New Integer() {390, 100, 40, 70, 70, 80, 90}, New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                If CekAccountJurnal(sValues(1)) = True Then txtAccount1.Text = sValues(1)
            End If
        End If
    End Sub
    ''' <summary>
    ''' F1 variant for txtAccount2; the query and checks repeat those of the three handlers above,
    ''' so a change to the lookup has to be made in all four.
    ''' </summary>
    Private Sub txtAccount2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAccount2.KeyDown
        If e.KeyCode = Keys.F1 Then
            Dim stSQL As String = "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN "
            If ShowPrompt("Prompt Perkiraan", stSQL, "MPERKIRAAN", New String() {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, New String() {"KODE"}, New Integer() {390, 100, 40, 70, 70, 80, 90}, New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                If CekAccountJurnal(sValues(1)) = True Then txtAccount2.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sub-account lookup; the code in sValues(1), the second column KODE, goes into ButtonEdit1
    ''' without an account check.
    ''' </summary>
    Private Sub ButtonEdit1_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles ButtonEdit1.ButtonClick
        Dim stSQL As String = "SELECT NAMA,KODE FROM MSUBPERKIRAAN"

        If ShowPrompt("Prompt Sub Perkiraan", stSQL, "MSUBPERKIRAAN", New String() {"Nama", "Kode"}, False, New String() {}, New Integer() {150, 60}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ButtonEdit1.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' F1 variant of the sub-account lookup.
    ''' </summary>
    Private Sub ButtonEdit1_KeyDown(sender As Object, e As KeyEventArgs) Handles ButtonEdit1.KeyDown
        If e.KeyCode = Keys.F1 Then
            Dim stSQL As String = "SELECT NAMA,KODE FROM MSUBPERKIRAAN"

            If ShowPrompt("Prompt Sub Perkiraan", stSQL, "MSUBPERKIRAAN", New String() {"Nama", "Kode"}, False, New String() {}, New Integer() {150, 60}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                ButtonEdit1.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtRelasi_EditValueChanged(sender As Object, e As EventArgs) Handles txtRelasi.EditValueChanged

    End Sub

    ''' <summary>
    ''' Lists suppliers and customers together, tagged SUPPLIER or PELANGGAN, and puts the chosen
    ''' NAMA (sValues(0)) into txtRelasi. It writes the shared sSQL, but createSaldoAwal and
    ''' createTempTable assign sSQL afresh before appending, so its content does not carry into
    ''' them.
    ''' </summary>
    Private Sub txtRelasi_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtRelasi.ButtonClick
        sSQL = "SELECT NAMA,KODE,'SUPPLIER' AS RELASI FROM MSUPPLIER " & vbCrLf
        sSQL &= "UNION ALL" & vbCrLf
        sSQL &= "SELECT NAMA,KODE,'PELANGGAN' AS RELASI FROM MPELANGGAN " & vbCrLf
        If ShowPrompt("Prompt Supplier/Pelanggan", sSQL, "MSUPPLIER", New String() {"Nama", "Kode", "Supplier/Pelanggan"}, False, New String() {"NAMA"}, New Integer() {300, 60, 130}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtRelasi.Text = sValues(0)
        End If
    End Sub
    ''' <summary>
    ''' Returns the SQL for all trading postings whose date satisfies sTGL, a comparison appended
    ''' directly after DATE(A.TGL), for example &lt;'yyyy/MM/dd'. Each branch yields the caller's
    ''' ten columns. The text neither starts nor ends with UNION ALL, so the caller adds the
    ''' separators. Many documents post a pair of rows; for example, a purchase debits the item
    ''' group's stock account and credits the supplier's payable.
    ''' </summary>
    Private Function StringNeracaTrading(sTGL As String) As String
        StringNeracaTrading = ""

        '==================== OLAH DATA

        '---------- Persediaan Awal
        StringNeracaTrading &= "SELECT X1.KET_BB,X1.TGL,X1.NO_FAKTUR,X1.REF,X1.DC,SUM(X1.DEBET) AS DEBET,SUM(X1.KREDIT) AS KREDIT,X1.PERKIRAAN,X1.SUB_PERKIRAAN,X1.KET2 FROM( " & vbCrLf
        ' Opening stock is debited per item line to the stock account of that line's item group in
        ' MKLPBARANG.
        StringNeracaTrading &= "SELECT 'PERSEDIAAN AWAL' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.TOTAL AS DEBET,0 AS KREDIT,C.AC_PERSEDIAAN AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- HUtang Dagang Awal
        StringNeracaTrading &= "SELECT CONCAT('HUTANG DAGANG AWAL',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,A.SALDO AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM THUTANGDAGANGAWAL A INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE WHERE DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- ISI TPEMBAYARANB : HUTANG DAGANG AWAL, HUTANG DAGANG
        StringNeracaTrading &= "SELECT A.VOUCHER AS KET_BB,A.TGL,B.NO_FAKTUR,A.REF,'C' AS DC,B.BAYAR AS DEBET,0 AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPEMBAYARANA A INNER JOIN TPEMBAYARANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MSUPPLIER C ON B.SUPP=C.KODE WHERE SUBSTRING(B.NO_FAKTUR,1,3)='AP-' AND DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- Hutang Dagang Awal
        StringNeracaTrading &= "SELECT 'HUTANG DAGANG AWAL' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,A.SALDO AS DEBET,0 AS KREDIT,C.AC_HUTANGAWAL AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM THUTANGDAGANGAWAL A INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE WHERE DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- Piutang Dagang Awal
        StringNeracaTrading &= "SELECT CONCAT('PIUTANG DAGANG AWAL',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,A.SALDO AS DEBET,0 AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPIUTANGDAGANGAWAL A INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE WHERE DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- ISI TPENERIMAANB : Piutang Dagang Awal, Piutang Dagang
        StringNeracaTrading &= "SELECT A.VOUCHER AS KET_BB,A.TGL,B.NO_FAKTUR,A.REF,'D' AS DC,0 AS DEBET,B.BAYAR AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPENERIMAANA A INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MPELANGGAN C ON B.PELANGGAN=C.KODE WHERE SUBSTRING(B.NO_FAKTUR,1,3)='AR-' AND DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- Piutang Dagang Awal
        StringNeracaTrading &= "SELECT 'PIUTANG DAGANG AWAL' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,A.SALDO AS KREDIT,C.AC_PIUTANGAWAL AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPIUTANGDAGANGAWAL A INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE WHERE DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- Beli
        StringNeracaTrading &= "SELECT 'PEMBELIAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.TOTAL AS DEBET,0 AS KREDIT,C.AC_PERSEDIAAN AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- Beli
        StringNeracaTrading &= "SELECT CONCAT('PEMBELIAN',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.TOTAL AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE WHERE DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- Pembayaran
        StringNeracaTrading &= "SELECT A.VOUCHER AS KET_BB,A.TGL,B.NO_FAKTUR,A.REF,'C' AS DC,B.BAYAR AS DEBET,0 AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPEMBAYARANA A INNER JOIN TPEMBAYARANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MSUPPLIER C ON B.SUPP=C.KODE WHERE SUBSTRING(B.NO_FAKTUR,1,3)='PI-' AND DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- Lain2 Beli
        StringNeracaTrading &= "SELECT 'LAIN2 PEMBELIAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,A.LAIN2 AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TBELIA A INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE WHERE A.LAIN2<>0 AND DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- Disc Beli
        StringNeracaTrading &= "SELECT 'DISKON PEMBELIAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,A.DISC AS KREDIT,C.AC_DISCOUNT AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TBELIA A INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE WHERE A.DISC<>0 AND DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- Ongkos Beli
        StringNeracaTrading &= "SELECT 'ONGKOS PEMBELIAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,A.ONGKOS AS DEBET,0 AS KREDIT,C.AC_ONGKOS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TBELIA A INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE WHERE A.ONGKOS<>0 AND DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- Disc Beli
        StringNeracaTrading &= "SELECT 'DISKON PEMBELIAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,A.DISC AS DEBET,0 AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TBELIA A INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE WHERE A.DISC<>0 AND DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- Ongkos Beli
        StringNeracaTrading &= "SELECT 'ONGKOS PEMBELIAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,A.ONGKOS AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TBELIA A INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE WHERE A.ONGKOS<>0 AND DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- Jual
        StringNeracaTrading &= "SELECT CONCAT('TAGIHAN',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.TOTAL AS DEBET,0 AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE WHERE DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- ISI TPENERIMAANB : PIUTANG DAGANG
        StringNeracaTrading &= "SELECT A.VOUCHER AS KET_BB,A.TGL,B.NO_FAKTUR,A.REF,'D' AS DC,0 AS DEBET,B.BAYAR AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPENERIMAANA A INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MPELANGGAN C ON B.PELANGGAN=C.KODE WHERE SUBSTRING(B.NO_FAKTUR,1,3)='SI-' AND DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- Jual
        StringNeracaTrading &= "SELECT 'PENJUALAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.TOTAL AS KREDIT,C.AC_PENJUALAN AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- Disc Jual
        StringNeracaTrading &= "SELECT 'DISKON PENJUALAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,A.DISC AS DEBET,0 AS KREDIT,C.AC_DISCOUNT AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TJUALA A INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE WHERE A.DISC<>0 AND DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- Ongkos Jual
        StringNeracaTrading &= "SELECT 'ONGKOS PENJUALAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,A.ONGKOS AS KREDIT,C.AC_ONGKOS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TJUALA A INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE WHERE A.ONGKOS<>0 AND DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '---- Disc Jual
        StringNeracaTrading &= "SELECT 'DISKON PENJUALAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,A.DISC AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TJUALA A INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE WHERE A.DISC<>0 AND DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- Ongkos Jual
        StringNeracaTrading &= "SELECT 'ONGKOS PENJUALAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,A.ONGKOS AS DEBET,0 AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TJUALA A INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE WHERE A.ONGKOS<>0 AND DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- Retur Beli
        StringNeracaTrading &= "SELECT 'RETUR BELI' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.TOTAL AS KREDIT,C.AC_RETURBELI AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TRETURBELIA A INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- Retur Beli
        StringNeracaTrading &= "SELECT CONCAT('RETUR BELI',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.TOTAL AS DEBET,0 AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TRETURBELIA A INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE WHERE DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- ISI TNOTADEBETB : Retur Beli
        StringNeracaTrading &= "SELECT A.VOUCHER AS KET_BB,A.TGL,B.NO_FAKTUR,A.REF,'D' AS DC,0 AS DEBET,B.DK AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TNOTADEBETA A INNER JOIN TNOTADEBETB B ON A.VOUCHER=B.VOUCHER INNER JOIN MSUPPLIER C ON B.SUPP=C.KODE WHERE SUBSTRING(B.NO_FAKTUR,1,3)='PR-' AND DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '---- Retur Jual
        StringNeracaTrading &= "SELECT CONCAT('RETUR JUAL',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.TOTAL AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE WHERE DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- ISI TNOTAKREDITB : Retur Jual
        StringNeracaTrading &= "SELECT A.VOUCHER AS KET_BB,A.TGL,B.NO_FAKTUR,A.REF,'C' AS DC,B.DK AS DEBET,0 AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TNOTAKREDITA A INNER JOIN TNOTAKREDITB B ON A.VOUCHER=B.VOUCHER INNER JOIN MPELANGGAN C ON B.PELANGGAN=C.KODE WHERE SUBSTRING(B.NO_FAKTUR,1,3)='SR-' AND DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- RETUR JUAL
        StringNeracaTrading &= "SELECT 'RETUR JUAL' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.TOTAL AS DEBET,0 AS KREDIT,C.AC_RETURJUAL AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '---- Uang Muka Beli
        StringNeracaTrading &= "SELECT CONCAT('UANG MUKA BELI',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,A.NILAI AS DEBET,0 AS KREDIT,C.AC_UANGMUKA AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TUMBELI A INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE WHERE DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '---ISI TPEMBAYARANB : UANG MUKA - Uang Muka Beli
        StringNeracaTrading &= "SELECT A.VOUCHER AS KET_BB,A.TGL,B.NO_FAKTUR,A.REF,'D' AS DC,0 AS DEBET,B.BAYAR AS KREDIT,C.AC_UANGMUKA AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPEMBAYARANA A INNER JOIN TPEMBAYARANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MSUPPLIER C ON B.SUPP=C.KODE WHERE IFNULL(B.UANG_MUKA,'')<>'' AND DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- Uang Muka BELI
        StringNeracaTrading &= "SELECT 'UANG MUKA BELI' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,A.NILAI AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TUMBELI A INNER JOIN MTIPEBAYAR C ON A.TIPE_BAYAR=C.KODE WHERE DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '---- Uang Muka Jual
        StringNeracaTrading &= "SELECT CONCAT('UANG MUKA JUAL',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,A.NILAI AS KREDIT,C.AC_UANGMUKA AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TUMJUAL A INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE WHERE DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '---ISI TPENERIMAANB : UANG MUKA - Uang Muka Jual
        StringNeracaTrading &= "SELECT A.VOUCHER AS KET_BB,A.TGL,B.NO_FAKTUR,A.REF,'C' AS DC,B.BAYAR AS DEBET,0 AS KREDIT,C.AC_UANGMUKA AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPENERIMAANA A INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MPELANGGAN C ON B.PELANGGAN=C.KODE WHERE IFNULL(B.UANG_MUKA,'')<>'' AND DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- Uang Muka Jual
        StringNeracaTrading &= "SELECT 'UANG MUKA JUAL' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,A.NILAI AS DEBET,0 AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TUMJUAL A INNER JOIN MTIPEBAYAR C ON A.TIPE_BAYAR=C.KODE WHERE DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '-------- Kas Masuk
        StringNeracaTrading &= "SELECT 'KAS MASUK TRADING' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,A.NILAI AS DEBET,0 AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TKAS A INNER JOIN MTIPEBAYAR C ON A.TIPE_BAYAR=C.KODE WHERE A.JFORM='1' AND DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '-------- Kas Keluar
        StringNeracaTrading &= "SELECT 'KAS KELUAR TRADING' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,A.NILAI AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TKAS A INNER JOIN MTIPEBAYAR C ON A.TIPE_BAYAR=C.KODE WHERE A.JFORM='2' AND DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '---- Terima Retur Service
        StringNeracaTrading &= "SELECT CONCAT('TERIMA RETUR SERVICE',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,CASE WHEN B.TOTAL<0 THEN B.TOTAL*-1 ELSE 0 END AS DEBET,CASE WHEN B.TOTAL>0 THEN B.TOTAL ELSE 0 END AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TTERIMARETUR2A A INNER JOIN TTERIMARETUR2B B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE WHERE B.TOTAL<>0 AND DATE(A.TGL)" & sTGL & " " & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- Pembayaran
        StringNeracaTrading &= "SELECT A.VOUCHER AS KET_BB,A.TGL,B.NO_FAKTUR,A.REF,'D' AS DC,B.BAYAR AS DEBET,0 AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPEMBAYARANA A INNER JOIN TPEMBAYARANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MSUPPLIER C ON B.SUPP=C.KODE WHERE SUBSTRING(B.NO_FAKTUR,1,3)='ST-' AND DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- ISI TNOTADEBETB : TERIMA RETUR SERVICE
        StringNeracaTrading &= "SELECT A.VOUCHER AS KET_BB,A.TGL,B.NO_FAKTUR,A.REF,'D' AS DC,0 AS DEBET,B.DK AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TNOTADEBETA A INNER JOIN TNOTADEBETB B ON A.VOUCHER=B.VOUCHER INNER JOIN MSUPPLIER C ON B.SUPP=C.KODE WHERE SUBSTRING(B.NO_FAKTUR,1,3)='ST-' AND DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- TERIMA RETUR SERVICE
        StringNeracaTrading &= "SELECT 'TERIMA RETUR SERVICE' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,CASE WHEN B.TOTAL>0 THEN B.TOTAL ELSE 0 END AS DEBET,CASE WHEN B.TOTAL<0 THEN B.TOTAL*-1 ELSE 0 END AS KREDIT,C.AC_TERIMARETUR AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TTERIMARETUR2A A INNER JOIN TTERIMARETUR2B B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE B.TOTAL<>0 AND DATE(A.TGL)" & sTGL & " " & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- POT. NOTA SUPPLIER
        StringNeracaTrading &= "SELECT 'POT. NOTA SUPPLIER' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.NILAI_RETUR AS KREDIT,C.AC_POTNOTASUPPLIER AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPOTONGNOTA1A A INNER JOIN TPOTONGNOTA1B B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE DATE(A.TGL)" & sTGL & " " & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- POT. NOTA SUPPLIER
        StringNeracaTrading &= "SELECT CONCAT('POT. NOTA SUPPLIER',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.NILAI_RETUR AS DEBET,0 AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPOTONGNOTA1A A INNER JOIN TPOTONGNOTA1B B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE WHERE DATE(A.TGL)" & sTGL & " " & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- ISI TPEMBAYARANB : POT.NOTA ATAU PENGURANG HUTANG - POT. NOTA SUPPLIER
        StringNeracaTrading &= "SELECT A.VOUCHER AS KET_BB,A.TGL,B.NO_FAKTUR,A.REF,'D' AS DC,B.BAYAR AS DEBET,0 AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPEMBAYARANA A INNER JOIN TPEMBAYARANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MSUPPLIER C ON B.SUPP=C.KODE WHERE IFNULL(B.FAKTUR_POT_NOTA,'')<>'' AND DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- TERIMA UANG SERVICE
        StringNeracaTrading &= "SELECT 'TERIMA UANG SERVICE' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.NILAI_RETUR AS KREDIT,C.AC_TERIMAUANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TTERIMAUANGA A INNER JOIN TTERIMAUANGB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE DATE(A.TGL)" & sTGL & " " & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- TERIMA UANG SERVICE
        StringNeracaTrading &= "SELECT CONCAT('TERIMA UANG SERVICE',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.NILAI_RETUR AS DEBET,0 AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TTERIMAUANGA A INNER JOIN TTERIMAUANGB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE WHERE DATE(A.TGL)" & sTGL & " " & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- ISI TNOTADEBETB : TERIMA UANG SERVICE
        StringNeracaTrading &= "SELECT A.VOUCHER AS KET_BB,A.TGL,B.NO_FAKTUR,A.REF,'D' AS DC,0 AS DEBET,B.DK AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TNOTADEBETA A INNER JOIN TNOTADEBETB B ON A.VOUCHER=B.VOUCHER INNER JOIN MSUPPLIER C ON B.SUPP=C.KODE WHERE SUBSTRING(B.NO_FAKTUR,1,3)='TU-' AND DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- GANTI RETUR
        StringNeracaTrading &= "SELECT X.KET_BB,X.TGL,X.NO_FAKTUR,X.REF,X.DC,CASE WHEN X.NETTO>0 THEN X.NETTO ELSE 0 END AS DEBET,CASE WHEN X.NETTO<0 THEN X.NETTO*-1 ELSE 0 END AS KREDIT,X.PERKIRAAN,X.SUB_PERKIRAAN,X.KET2 FROM(SELECT CONCAT('GANTI RETUR SERVICE',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,SUM(B.TOTAL) AS NETTO,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TGANTIRETUR2A A INNER JOIN TGANTIRETUR2B B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE WHERE B.TOTAL<>0 AND DATE(A.TGL)" & sTGL & " GROUP BY A.TGL,A.NO_FAKTUR,A.REF,C.AC_PIUTANG) X" & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- Pembayaran
        StringNeracaTrading &= "SELECT A.VOUCHER AS KET_BB,A.TGL,B.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.BAYAR AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPENERIMAANA A INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MPELANGGAN C ON B.PELANGGAN=C.KODE WHERE SUBSTRING(B.NO_FAKTUR,1,3)='SG-' AND DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- NOTA KREDIT
        StringNeracaTrading &= "SELECT A.VOUCHER AS KET_BB,A.TGL,B.NO_FAKTUR,A.REF,'C' AS DC,B.DK AS DEBET,0 AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TNOTAKREDITA A INNER JOIN TNOTAKREDITB B ON A.VOUCHER=B.VOUCHER INNER JOIN MPELANGGAN C ON B.PELANGGAN=C.KODE WHERE SUBSTRING(B.NO_FAKTUR,1,3)='SG-' AND DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- GANTI RETUR
        StringNeracaTrading &= "SELECT X.KET_BB,X.TGL,X.NO_FAKTUR,X.REF,X.DC,CASE WHEN X.NETTO<0 THEN X.NETTO*-1 ELSE 0 END AS DEBET,CASE WHEN X.NETTO>0 THEN X.NETTO ELSE 0 END AS KREDIT,X.PERKIRAAN,X.SUB_PERKIRAAN,X.KET2 FROM(SELECT 'GANTI RETUR SERVICE' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,SUM(B.TOTAL) AS NETTO,C.AC_GANTIRETUR AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TGANTIRETUR2A A INNER JOIN TGANTIRETUR2B B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE B.TOTAL<>0 AND DATE(A.TGL)" & sTGL & " GROUP BY A.TGL,A.NO_FAKTUR,A.REF,C.AC_GANTIRETUR) X" & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- POT. NOTA PELANGGAN
        StringNeracaTrading &= "SELECT 'POT. NOTA PELANGGAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.NILAI_RETUR AS DEBET,0 AS KREDIT,C.AC_POTNOTAPELANGGAN AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPOTONGNOTA2A A INNER JOIN TPOTONGNOTA2B B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE DATE(A.TGL)" & sTGL & " " & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- POT. NOTA PELANGGAN
        StringNeracaTrading &= "SELECT CONCAT('POT. NOTA PELANGGAN',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.NILAI_RETUR AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPOTONGNOTA2A A INNER JOIN TPOTONGNOTA2B B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE WHERE DATE(A.TGL)" & sTGL & " " & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- ISI TPENERIMAANB : POT. NOTA - POT. NOTA - POT. NOTA PELANGGAN
        StringNeracaTrading &= "SELECT A.VOUCHER AS KET_BB,A.TGL,B.NO_FAKTUR,A.REF,'C' AS DC,B.BAYAR AS DEBET,0 AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPENERIMAANA A INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MPELANGGAN C ON B.PELANGGAN=C.KODE WHERE IFNULL(B.FAKTUR_POT_NOTA,'')<>'' AND DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- GANTI UANG SERVICE
        StringNeracaTrading &= "SELECT 'GANTI UANG SERVICE' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.NILAI_RETUR AS DEBET,0 AS KREDIT,C.AC_GANTIUANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TGANTIUANGA A INNER JOIN TGANTIUANGB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE DATE(A.TGL)" & sTGL & " " & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- GANTI UANG SERVICE
        StringNeracaTrading &= "SELECT CONCAT('GANTI UANG SERVICE',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.NILAI_RETUR AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TGANTIUANGA A INNER JOIN TGANTIUANGB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE WHERE DATE(A.TGL)" & sTGL & " " & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- Pembayaran
        StringNeracaTrading &= "SELECT A.VOUCHER AS KET_BB,A.TGL,B.NO_FAKTUR,A.REF,'C' AS DC,B.DK AS DEBET,0 AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TNOTAKREDITA A INNER JOIN TNOTAKREDITB B ON A.VOUCHER=B.VOUCHER INNER JOIN MPELANGGAN C ON B.PELANGGAN=C.KODE WHERE SUBSTRING(B.NO_FAKTUR,1,3)='GU-' AND DATE(A.TGL)" & sTGL & vbCrLf

        ' Closes X1; the cash-side branches that follow are appended without that summing.
        StringNeracaTrading &= ") X1 GROUP BY X1.KET_BB,X1.TGL,X1.NO_FAKTUR,X1.REF,X1.DC,X1.PERKIRAAN,X1.SUB_PERKIRAAN,X1.KET2 " & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '-------- Pembayaran
        StringNeracaTrading &= "SELECT 'PEMBAYARAN' AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,(B.BAYAR-B.DISC) AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPEMBAYARANA A INNER JOIN TPEMBAYARANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE WHERE IFNULL(B.UANG_MUKA,'')='' AND IFNULL(B.FAKTUR_POT_NOTA,'')='' AND DATE(A.TGL)" & sTGL & " " & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '-------- Nota Debet
        StringNeracaTrading &= "SELECT 'NOTA DEBET' AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'D' AS DC,B.DK AS DEBET,0 AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TNOTADEBETA A INNER JOIN TNOTADEBETB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE WHERE DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '--- Pembayaran
        StringNeracaTrading &= "SELECT 'PENERIMAAN' AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'D' AS DC,(B.BAYAR-B.DISC) AS DEBET,0 AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPENERIMAANA A INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE WHERE IFNULL(B.UANG_MUKA,'')='' AND IFNULL(B.FAKTUR_POT_NOTA,'')='' AND DATE(A.TGL)" & sTGL & vbCrLf

        StringNeracaTrading &= "UNION ALL" & vbCrLf

        '-------- Nota Kredit
        StringNeracaTrading &= "SELECT 'NOTA KREDIT' AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.DK AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TNOTAKREDITA A INNER JOIN TNOTAKREDITB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE WHERE DATE(A.TGL)" & sTGL & vbCrLf

    End Function
    ''' <summary>
    ''' Looks up KET for the current code on every edit so the name beside the box follows the code;
    ''' the code is escaped with SqlText before being placed in the condition.
    ''' </summary>
    Private Sub txtAccount1_EditValueChanged(sender As Object, e As EventArgs) Handles txtAccount1.EditValueChanged
        txtNamaAccount1.Text = CStr(GetFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtAccount1.Text) & "'", "KET", ""))
    End Sub

    ''' <summary>
    ''' Same name lookup for the upper bound of the account range.
    ''' </summary>
    Private Sub txtAccount2_EditValueChanged(sender As Object, e As EventArgs) Handles txtAccount2.EditValueChanged
        txtNamaAccount2.Text = CStr(GetFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtAccount2.Text) & "'", "KET", ""))
    End Sub
End Class
