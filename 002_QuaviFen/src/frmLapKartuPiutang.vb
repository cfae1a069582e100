' Builds a customer receivables ledger report for a date range. The form takes a customer code,
' start and end dates and, when branches are in use, a branch. The print handler requires a
' customer and then calls createTempTable. That function empties the LKARTUPIUTANG work table and
' has SaldoAwal insert one opening row that sums everything dated before the start date. It then
' inserts one row per movement inside the range, with a running balance seeded from that opening
' row. The report layout opens only when that rebuild returns True.
Imports BELREVEX.CELLULAR
Public Class frmLapKartuPiutang
    Dim sBarang As String = ""
    ''' <summary>
    ''' Holds the last running balance as display text, rewritten after each inserted ledger row;
    ''' for example 600000 becomes "600,000.00".
    ''' </summary>
    Dim Akhir As String = ""

    ''' <summary>
    ''' Prepares text for use inside single-quoted SQL literals by doubling backslashes and single
    ''' quotes, so O'Neil\A becomes O''Neil\\A; Nothing is treated as an empty string.
    ''' </summary>
    Private Function SqlStr(ByVal sValue As String) As String
        Return If(sValue, "").Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Computes the opening balance (total debit, total credit and their difference over movements
    ''' dated before the start date) and stores it as one row whose VOUCHER is 'AWAL'.
    ''' createTempTable reads that row back to seed its running balance, so this must run after the
    ''' table is emptied and before the range rows are inserted.
    ''' </summary>
    Private Sub SaldoAwal()
        Try
            ' IFNULL turns the sums into 0 when the customer has no earlier movements; an
            ' aggregate with no GROUP BY returns one row, so the Rows.Count check below passes
            ' even then.
            sSQL = "SELECT IFNULL(SUM(T1.DEBET),0) AS DEBET,IFNULL(SUM(T1.KREDIT),0) AS KREDIT,IFNULL(SUM(T1.DEBET)-SUM(T1.KREDIT),0) AS SALDO FROM (" & vbCrLf
            ' Each union branch yields the same nine columns: opening receivables as debit,
            ' payments on them as credit, sales invoice totals as debit, and payments on sales as
            ' credit, where credit is payment plus discount.
            sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,A.SALDO AS DEBET,0 AS KREDIT FROM TPIUTANGDAGANGAWAL A WHERE A.PELANGGAN='" & SqlStr(txtPelanggan.Text) & "' " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Payment rows take their date from the receipt header D, so a payment is placed by
            ' when it was received, not by the invoice date.
            sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,D.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS DEBET,C.BAYAR+C.DISC AS KREDIT FROM TPIUTANGDAGANGAWAL A INNER JOIN TPENERIMAANB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TPENERIMAANA D ON C.VOUCHER=D.VOUCHER WHERE A.PELANGGAN='" & SqlStr(txtPelanggan.Text) & "' " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,SUM(B.TOTAL) AS DEBET,0 AS KREDIT FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.PELANGGAN='" & SqlStr(txtPelanggan.Text) & "' " & vbCrLf
            ' Grouping collapses an invoice's detail lines into one debit equal to their TOTAL
            ' sum.
            sSQL = sSQL & "GROUP BY A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.PELANGGAN" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Joining TJUALB repeats each payment once per invoice line; DISTINCT reduces, say,
            ' three identical rows for a three-line invoice to one.
            sSQL = sSQL & "SELECT DISTINCT A.CABANG,A.PELANGGAN,D.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS DEBET,C.BAYAR+C.DISC AS KREDIT FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TPENERIMAANB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TPENERIMAANA D ON C.VOUCHER=D.VOUCHER WHERE A.PELANGGAN='" & SqlStr(txtPelanggan.Text) & "' " & vbCrLf
            sSQL = sSQL & ")T1 " & vbCrLf
            ' The test is strictly earlier than the start date, so a movement on the start date
            ' itself appears in the range listing instead of the opening balance.
            sSQL = sSQL & "WHERE DATE(T1.TGL)<'" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "'" & vbCrLf
            ' The branch filter is applied to T1 and so covers every union branch. It is added
            ' only when branches are enabled and a code is entered.
            If bAdaToko = True And txtToko.Text <> "" Then sSQL = sSQL & "AND T1.CABANG='" & SqlStr(txtToko.Text) & "'" & vbCrLf

            Dim ds As New DataSet
            ds = GetDataSet("LKARTUPIUTANG", sSQL)
            If ds.Tables("LKARTUPIUTANG").Rows.Count > 0 Then
                ' The opening row has empty date, document and reference fields, which is how it
                ' is told apart from movement rows.
                sSQL = "INSERT INTO LKARTUPIUTANG(TGL,JTGL,BUKTI,REF,VOUCHER,DEBET,KREDIT,SALDO) VALUES ("
                sSQL = sSQL & "'',"
                sSQL = sSQL & "'',"
                sSQL = sSQL & "'',"
                sSQL = sSQL & "'',"
                sSQL = sSQL & "'AWAL',"
                ' InvariantCulture keeps "." as the decimal mark, so 1234.5 cannot become "1234,5"
                ' and split into two SQL values.
                sSQL = sSQL & CDbl(ds.Tables("LKARTUPIUTANG").Rows(0).Item("DEBET")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                sSQL = sSQL & CDbl(ds.Tables("LKARTUPIUTANG").Rows(0).Item("KREDIT")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                sSQL = sSQL & CDbl(ds.Tables("LKARTUPIUTANG").Rows(0).Item("SALDO")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                ExecuteSQL(sSQL)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the work table in order: clear it, add the opening row, read its balance back, then
    ''' query every movement in the range sorted by date and insert each one with a cumulative
    ''' balance. Returns False after showing the error, and the print handler then skips the report.
    ''' </summary>
    Private Function createTempTable() As Boolean
        Try
            ' Clearing first stops rows from an earlier run, including an older AWAL row, from
            ' mixing into this report.
            ExecuteSQL("DELETE FROM LKARTUPIUTANG")
            SaldoAwal()
            sSQL = "SELECT * FROM (" & vbCrLf
            sSQL = sSQL & "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,A.SALDO AS DEBET,0 AS KREDIT FROM TPIUTANGDAGANGAWAL A WHERE A.PELANGGAN='" & SqlStr(txtPelanggan.Text) & "' " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT DISTINCT A.CABANG,A.PELANGGAN,D.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS DEBET,C.BAYAR+C.DISC AS KREDIT FROM TPIUTANGDAGANGAWAL A INNER JOIN TPENERIMAANB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TPENERIMAANA D ON C.VOUCHER=D.VOUCHER WHERE A.PELANGGAN='" & SqlStr(txtPelanggan.Text) & "' " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,SUM(B.TOTAL) AS DEBET,0 AS KREDIT FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.PELANGGAN='" & SqlStr(txtPelanggan.Text) & "' " & vbCrLf
            sSQL = sSQL & "GROUP BY A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.PELANGGAN" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT DISTINCT A.CABANG,A.PELANGGAN,D.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS DEBET,C.BAYAR+C.DISC AS KREDIT FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TPENERIMAANB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TPENERIMAANA D ON C.VOUCHER=D.VOUCHER WHERE A.PELANGGAN='" & SqlStr(txtPelanggan.Text) & "' " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Sales returns reduce the receivable, so their line totals go in the credit column.
            sSQL = sSQL & "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS DEBET, SUM(B.TOTAL)AS KREDIT FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.PELANGGAN='" & SqlStr(txtPelanggan.Text) & "' " & vbCrLf
            sSQL = sSQL & "GROUP BY A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.PELANGGAN" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Credit notes raised against returns use C.DK as a debit, dated by the credit note
            ' header.
            sSQL = sSQL & "SELECT DISTINCT A.CABANG,A.PELANGGAN,D.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,C.DK AS DEBET,0 AS KREDIT FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TNOTAKREDITB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TNOTAKREDITA D ON C.VOUCHER=D.VOUCHER WHERE A.PELANGGAN='" & SqlStr(txtPelanggan.Text) & "' " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Refunds credit the price drop per line; a line with HARGA_LAMA 100,000 and HARGA
            ' 90,000 adds 10,000. The note date also serves as the due date.
            sSQL = sSQL & "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_NOTA,A.REF,'' AS VOUCHER,0 AS DEBET, SUM(B.HARGA_LAMA-B.HARGA)AS KREDIT FROM TREFUNDJUALA A INNER JOIN TREFUNDJUALB B ON A.NO_NOTA=B.NO_NOTA WHERE A.PELANGGAN='" & SqlStr(txtPelanggan.Text) & "' " & vbCrLf
            sSQL = sSQL & "GROUP BY A.TGL,A.NO_NOTA,A.REF,A.PELANGGAN" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT DISTINCT A.CABANG,A.PELANGGAN,D.TGL,A.TGL AS JTGL,A.NO_NOTA,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,C.DK AS DEBET,0 AS KREDIT FROM TREFUNDJUALA A INNER JOIN TREFUNDJUALB B ON A.NO_NOTA=B.NO_NOTA INNER JOIN TNOTAKREDITB C ON A.NO_NOTA=C.NO_FAKTUR INNER JOIN TNOTAKREDITA D ON C.VOUCHER=D.VOUCHER WHERE A.PELANGGAN='" & SqlStr(txtPelanggan.Text) & "' " & vbCrLf
            ' Service sources are added only for these two versions: service deductions (credit),
            ' credit notes on them (debit), service return totals (debit) and payments on those
            ' returns (credit).
            Select Case sVersi
                Case eVersi.SuperAlphaCell, eVersi.SuperCellular
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,'' AS VOUCHER,0 AS DEBET, SUM(A.NILAI_SR)AS KREDIT FROM TPOTONGNOTASERVICE A WHERE A.PELANGGAN='" & SqlStr(txtPelanggan.Text) & "' " & vbCrLf
                    sSQL = sSQL & "GROUP BY A.TGL,A.NO_FAKTUR,A.PELANGGAN" & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT DISTINCT A.CABANG,A.PELANGGAN,D.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,IFNULL(C.VOUCHER,'') AS VOUCHER,C.DK AS DEBET,0 AS KREDIT FROM TPOTONGNOTASERVICE A INNER JOIN TNOTAKREDITB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TNOTAKREDITA D ON C.VOUCHER=D.VOUCHER WHERE A.PELANGGAN='" & SqlStr(txtPelanggan.Text) & "' " & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT DISTINCT A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,SUM(B.HARGA) AS DEBET,0 AS KREDIT FROM TPENGEMBALIANSERVICEA A INNER JOIN TPENGEMBALIANSERVICEB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.PELANGGAN='" & SqlStr(txtPelanggan.Text) & "' " & vbCrLf
                    sSQL = sSQL & "GROUP BY A.TGL,A.NO_FAKTUR,A.REF,A.PELANGGAN" & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT DISTINCT A.CABANG,A.PELANGGAN,D.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS DEBET,C.BAYAR+C.DISC AS KREDIT FROM TPENGEMBALIANSERVICEA A INNER JOIN TPENGEMBALIANSERVICEB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TPENERIMAANB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TPENERIMAANA D ON C.VOUCHER=D.VOUCHER WHERE A.PELANGGAN='" & SqlStr(txtPelanggan.Text) & "' " & vbCrLf
            End Select
            sSQL = sSQL & ")T1 " & vbCrLf
            ' Both ends are inclusive, and DATE() drops the time part, so every movement on the
            ' end day is included.
            sSQL = sSQL & "WHERE DATE(T1.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            If bAdaToko = True And txtToko.Text <> "" Then sSQL = sSQL & "AND T1.CABANG='" & SqlStr(txtToko.Text) & "'" & vbCrLf
            ' Date order lets the running balance build up chronologically. Rows on the same date
            ' have no further sort key.
            sSQL = sSQL & "ORDER BY T1.TGL" & vbCrLf

            Dim ds As New DataSet
            ' Seeds the running balance from the AWAL row that SaldoAwal has just inserted.
            Dim Hingga As Double = CDbl(GetFieldValue("LKARTUPIUTANG", "VOUCHER='AWAL'", "SALDO"))
            ' The DataSet table shares the name LKARTUPIUTANG, but its rows are the range query
            ' result and not the work table. Because the result is read fully first, the inserts
            ' below do not change what the loop walks.
            ds = GetDataSet("LKARTUPIUTANG", sSQL)
            ' The progress bar advances one step per row. Its maximum is set only when rows exist;
            ' with none, the form is shown and then closed straight away.
            frmProgress.PB.Text = CStr(0)
            frmProgress.PB.Properties.Step = 1
            frmProgress.PB.Properties.PercentView = True
            frmProgress.PB.Properties.Minimum = 0
            frmProgress.Show()
            If ds.Tables("LKARTUPIUTANG").Rows.Count > 0 Then
                frmProgress.PB.Properties.Maximum = ds.Tables("LKARTUPIUTANG").Rows.Count
                For i As Integer = 0 To ds.Tables("LKARTUPIUTANG").Rows.Count - 1
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    ' The running balance starts at the opening balance (the AWAL row). Debit adds
                    ' and credit subtracts: from 0, a sale of 1,000,000 followed by a payment of
                    ' 400,000 gives 1,000,000 and then 600,000.
                    Hingga += CDbl(ds.Tables("LKARTUPIUTANG").Rows(i).Item("DEBET")) - CDbl(ds.Tables("LKARTUPIUTANG").Rows(i).Item("KREDIT"))
                    sSQL = "INSERT INTO LKARTUPIUTANG(TGL,JTGL,BUKTI,REF,VOUCHER,DEBET,KREDIT,SALDO) VALUES ("
                    ' Each date goes through its string form and CDate, then is rewritten as
                    ' yyyy/MM/dd for the insert.
                    sSQL = sSQL & "'" & Format(CDate(ds.Tables("LKARTUPIUTANG").Rows(i).Item("TGL").ToString), "yyyy/MM/dd") & "',"
                    sSQL = sSQL & "'" & Format(CDate(ds.Tables("LKARTUPIUTANG").Rows(i).Item("JTGL").ToString), "yyyy/MM/dd") & "',"
                    ' Union column names come from the first SELECT, so refund NO_NOTA values
                    ' arrive here under NO_FAKTUR and are stored as BUKTI.
                    sSQL = sSQL & "'" & SqlStr(ds.Tables("LKARTUPIUTANG").Rows(i).Item("NO_FAKTUR").ToString) & "',"
                    sSQL = sSQL & "'" & SqlStr(ds.Tables("LKARTUPIUTANG").Rows(i).Item("REF").ToString) & "',"
                    sSQL = sSQL & "'" & SqlStr(ds.Tables("LKARTUPIUTANG").Rows(i).Item("VOUCHER").ToString) & "',"
                    sSQL = sSQL & CDbl(ds.Tables("LKARTUPIUTANG").Rows(i).Item("DEBET")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    sSQL = sSQL & CDbl(ds.Tables("LKARTUPIUTANG").Rows(i).Item("KREDIT")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    sSQL = sSQL & Hingga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                    ExecuteSQL(sSQL)
                    ' After the loop this holds the closing balance of the last row; it stays
                    ' unchanged when the range is empty.
                    Akhir = Format(Hingga, "#,##0.00")
                Next
            End If
            frmProgress.Close()
            Return True
        Catch ex As Exception
            ' The progress form is closed on the error path too, so it is not left open after a
            ' failed rebuild.
            frmProgress.Close()
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Prints the ledger. It requires a customer code, rebuilds the work table, and passes header
    ''' values to the report.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim sAdaToko As String = ""
        If txtPelanggan.Text = "" Then
            MsgBox("Cari Pelanggan dahulu.", MsgBoxStyle.Information, "Pesan")
            txtPelanggan.Focus()
            Exit Sub
        End If

        ' The report is opened only after a successful rebuild, so it never shows a partly filled
        ' table after an error.
        If Not createTempTable() Then Exit Sub

        Dim xParam() As String = {"NamaPelanggan", "RangeTgl", "NamaPerusahaan"}
        ' Values match the names in xParam by position. The range is shown day-first, unlike the
        ' year-first format used in the queries. The company name comes from MSYSTEM, with "" as
        ' the default.
        Dim xData() As String = {txtNamaPelanggan.Text, Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
        ' The layout file is loaded from the Report folder under the application's startup path.
        ShowReportRibbon(Application.StartupPath & "\Report\LKartuPiutang.repx", "", xParam, xData, "Print Kartu Piutang", False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1.0, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub frmLapKartuPiutang_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmLapKartuPiutang_Load(sender As Object, e As EventArgs) Handles Me.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        ' The defaults span from the first day of the current month up to now.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

        ' Branch controls are hidden first and shown only when branches are enabled, which matches
        ' the filter condition used in both queries.
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        If bAdaToko = True Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
        txtPelanggan.Focus()
    End Sub

    Private Sub frmLapKartuPiutang_Resize(sender As Object, e As EventArgs) Handles Me.Resize
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtPelanggan_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan.ButtonClick
        ' The prompt lists Nama, Kode and Alamat; sValues(1) is the second column, the code, and
        ' setting it fires EditValueChanged to fill the name.
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPelanggan.Text = sValues(1)
        End If
    End Sub

    Private Sub txtPelanggan_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan.KeyDown
        ' Enter moves focus from customer to start date to end date to branch; F1 opens the same
        ' customer lookup as the button.
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPelanggan.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub dtTgl_d_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub

    Private Sub dtTgl_s_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtToko.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Branch lookup works like the customer lookup: the second column, the code, goes into txtToko
    ''' and its change handler fills the branch name.
    ''' </summary>
    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter on an empty branch box opens the lookup; with a code present it starts
            ' printing through the print button.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    Private Sub txtPelanggan_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan.EditValueChanged
        ' This runs on every edit, so each keystroke looks the code up in MPELANGGAN; an unknown
        ' code shows an empty name.
        txtNamaPelanggan.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlStr(txtPelanggan.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        ' Same lookup for branches: each edit looks the code up in MCABANG, and an unknown code
        ' clears the name.
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlStr(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

End Class
