' Builds a daily cash report for a chosen date range, with optional payment-type and branch
' filters. createTempTable empties LKASHARIAN, then runs one UNION ALL query over supplier
' payments, debit notes, receivable receipts, credit notes, cash vouchers and POS sales, and
' copies each result row into LKASHARIAN while a progress window advances. The print handler calls
' it first and continues only on True. It then totals LKASHARIAN per transaction type and passes
' those totals, the date range and the company name as parameters to the report layout. Lookup
' prompts, name refreshers and Enter-key focus hops feed the filter fields.
Imports BELREVEX
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraReports

Public Class frmLapKasHarian
    Dim sBarang As String = ""

    ''' <summary>
    ''' Doubles backslashes and single quotes so a value can sit inside a quoted SQL literal, and
    ''' turns Nothing into an empty string; for example a'b becomes a''b.
    ''' </summary>
    Private Function EscapeSql(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Returns True once LKASHARIAN has been refilled. On any exception it closes the progress
    ''' window, shows the message and returns False.
    ''' </summary>
    Private Function createTempTable() As Boolean
        Try
            Dim sFieldSales As String
            ' TPOSA rows are given this system-wide payment type further down, so the payment-type
            ' filter can match POS sales.
            sFieldSales = GetFieldValue("MSYSTEM", "", "TIPE_BAYAR", "").ToString

            ' Clearing comes first so a run never mixes in rows from an earlier one. If a later
            ' step throws, the table stays empty or only partly filled.
            CELLULAR.ExecuteSQL("DELETE FROM LKASHARIAN")

            ' Every branch of the union yields the same eleven columns in the same order, as UNION
            ' ALL requires. The TRANS label marks the source and is the key the print handler
            ' groups on. Supplier payments land in KREDIT and customer receipts in DEBET.
            CELLULAR.sSQL = "SELECT * FROM (" &
                "SELECT A.TGL,A.CABANG,B.TIPE_BAYAR,'PEMBAYARAN HUTANG' AS TRANS,B.NO_FAKTUR,B.SUPP AS RELASI,MSupplier.NAMA,0 AS DEBET,B.BAYAR AS KREDIT,CONCAT(B.VOUCHER,' ',B.KET) AS KET,B.DISC AS POT FROM TPembayaranA A INNER JOIN TPembayaranB B ON A.VOUCHER=B.VOUCHER INNER JOIN MSupplier ON B.SUPP=MSupplier.KODE " & vbCrLf
            CELLULAR.sSQL += "UNION ALL" & vbCrLf
            CELLULAR.sSQL += "SELECT A.TGL,A.CABANG,B.TIPE_BAYAR,'NOTA DEBET' AS TRANS,B.NO_FAKTUR,B.SUPP AS RELASI,MSupplier.NAMA,B.DK AS DEBET,0 AS KREDIT,CONCAT(B.VOUCHER,' ',B.KET) AS KET,0 AS POT FROM TNotaDebetA A INNER JOIN TNotaDebetB B ON A.VOUCHER=B.VOUCHER INNER JOIN MSupplier ON B.SUPP=MSupplier.KODE " & vbCrLf
            CELLULAR.sSQL += "UNION ALL" & vbCrLf
            CELLULAR.sSQL += "SELECT A.TGL,A.CABANG,B.TIPE_BAYAR,'PENERIMAAN PIUTANG' AS TRANS,B.NO_FAKTUR,B.PELANGGAN AS RELASI,MPelanggan.NAMA,B.BAYAR AS DEBET,0 AS KREDIT,CONCAT(B.VOUCHER,' ',B.KET) AS KET,B.DISC AS POT FROM TPenerimaanA A INNER JOIN TPenerimaanB B ON A.VOUCHER=B.VOUCHER INNER JOIN MPelanggan ON B.PELANGGAN=MPelanggan.KODE  " & vbCrLf
            CELLULAR.sSQL += "UNION ALL" & vbCrLf
            CELLULAR.sSQL += "SELECT A.TGL,A.CABANG,B.TIPE_BAYAR,'NOTA KREDIT' AS TRANS,B.NO_FAKTUR,B.PELANGGAN AS RELASI,MPelanggan.NAMA,0 AS DEBET,B.DK AS KREDIT,CONCAT(B.VOUCHER,' ',B.KET) AS KET,0 AS POT FROM TNotaKreditA A INNER JOIN TNotaKreditB B ON A.VOUCHER=B.VOUCHER INNER JOIN MPelanggan ON B.PELANGGAN=MPelanggan.KODE  " & vbCrLf
            CELLULAR.sSQL += "UNION ALL" & vbCrLf
            ' JFORM=1 vouchers count as cash in (DEBET) and JFORM=2 as cash out (KREDIT). Detail
            ' values are summed per voucher, so each voucher gives one row.
            CELLULAR.sSQL += "SELECT A.TGL,A.CABANG,A.TIPE_BAYAR,'KAS MASUK' AS TRANS,A.NO_FAKTUR,'' AS RELASI,'Kas Masuk' AS NAMA,SUM(B.NILAI) AS DEBET,0 AS KREDIT,'' AS KET,0 AS POT FROM TKas A INNER JOIN TKasDetil B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.JFORM=1 GROUP BY A.TGL,A.CABANG,A.TIPE_BAYAR,A.NO_FAKTUR " & vbCrLf
            CELLULAR.sSQL += "UNION ALL" & vbCrLf
            CELLULAR.sSQL += "SELECT A.TGL,A.CABANG,A.TIPE_BAYAR,'KAS KELUAR' AS TRANS,A.NO_FAKTUR,'' AS RELASI,'Kas Keluar' AS NAMA,0 AS DEBET,SUM(B.NILAI) AS KREDIT,'' AS KET,0 AS POT FROM TKas A INNER JOIN TKasDetil B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.JFORM=2 GROUP BY A.TGL,A.CABANG,A.TIPE_BAYAR,A.NO_FAKTUR " & vbCrLf
            CELLULAR.sSQL += "UNION ALL" & vbCrLf
            ' POS rows are fixed to branch '00' and name 'UMUM'. Any other branch filter therefore
            ' drops all POS sales.
            CELLULAR.sSQL += "SELECT TGL,'00' AS CABANG,'" & EscapeSql(sFieldSales) & "' AS TIPE_BAYAR,'POS' AS TRANS,INV AS NO_FAKTUR,'' AS RELASI,'UMUM' AS NAMA,TOTAL_HARGA AS DEBET,0 AS KREDIT,KET,0 AS POT FROM TPOSA " & vbCrLf
            CELLULAR.sSQL += ")T1 " & vbCrLf
            ' The filter applies to the outer T1, so it covers every union branch. DATE() strips
            ' the time, so both ends are inclusive; a range of 1 to 15 still takes a 23:59 entry
            ' on the 15th.
            CELLULAR.sSQL += "WHERE DATE(T1.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf

            ' The payment-type clause is added only when a code is entered. The branch clause is
            ' added only when branches are enabled and a code is given, in both branches of the
            ' If.
            If txtTipeBayar.Text <> "" Then
                CELLULAR.sSQL += "AND T1.TIPE_BAYAR='" & EscapeSql(txtTipeBayar.Text) & "'" & vbCrLf
                If bAdaToko And txtToko.Text <> "" Then CELLULAR.sSQL += "AND T1.CABANG='" & EscapeSql(txtToko.Text) & "'" & vbCrLf
            Else
                If bAdaToko And txtToko.Text <> "" Then CELLULAR.sSQL += "AND T1.CABANG='" & EscapeSql(txtToko.Text) & "'" & vbCrLf
            End If

            Dim dsBar As New DataSet
            dsBar = GetDataSet("KAS", CELLULAR.sSQL)
            ' The bar counts one step per inserted row. Maximum is set only when rows exist.
            frmProgress.PB.Text = 0
            frmProgress.PB.Properties.Step = 1
            frmProgress.PB.Properties.PercentView = True
            frmProgress.PB.Properties.Minimum = 0
            frmProgress.Show()
            If dsBar.Tables("KAS").Rows.Count > 0 Then
                frmProgress.PB.Properties.Maximum = dsBar.Tables("KAS").Rows.Count
                For i As Integer = 0 To dsBar.Tables("KAS").Rows.Count - 1
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    ' The INSERT has no column list, so values must follow LKASHARIAN's column
                    ' order: payment type, trans, invoice, relation, name, debet, kredit, note,
                    ' discount. TGL and CABANG are not stored.
                    CELLULAR.sSQL = "INSERT INTO LKASHARIAN VALUES ("
                    CELLULAR.sSQL += "'" & EscapeSql(dsBar.Tables("KAS").Rows(i)("TIPE_BAYAR").ToString) & "',"
                    CELLULAR.sSQL += "'" & EscapeSql(dsBar.Tables("KAS").Rows(i)("TRANS").ToString) & "',"
                    CELLULAR.sSQL += "'" & EscapeSql(dsBar.Tables("KAS").Rows(i)("NO_FAKTUR").ToString) & "',"
                    CELLULAR.sSQL += "'" & EscapeSql(dsBar.Tables("KAS").Rows(i)("RELASI").ToString) & "',"
                    CELLULAR.sSQL += "'" & EscapeSql(dsBar.Tables("KAS").Rows(i)("NAMA").ToString) & "',"
                    ' Invariant culture keeps a dot as the decimal mark, so 1500.5 is written as
                    ' 1500.5 and not 1500,5, which SQL would read as two values. A DBNull here
                    ' makes CDbl throw, which ends in the Catch.
                    CELLULAR.sSQL += CDbl(dsBar.Tables("KAS").Rows(i)("DEBET")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    CELLULAR.sSQL += CDbl(dsBar.Tables("KAS").Rows(i)("KREDIT")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    CELLULAR.sSQL += "'" & EscapeSql(dsBar.Tables("KAS").Rows(i)("KET").ToString) & "',"
                    CELLULAR.sSQL += CDbl(dsBar.Tables("KAS").Rows(i)("POT")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                    CELLULAR.ExecuteSQL(CELLULAR.sSQL)
                Next
            End If
            frmProgress.Close()
            Return True
        Catch ex As Exception
            frmProgress.Close()

            ' Errors are only shown here. The caller does not open the report when
            ' LKASHARIAN could not be filled.
            MsgBox(ex.Message)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Fills LKASHARIAN, derives the per-type totals and opens the report.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim sPar1 As String = ""
        ' The error message has already been shown by createTempTable.
        If Not createTempTable() Then Exit Sub
        ' The "0.00" defaults stand for any transaction type with no rows in the range.
        Dim vHutang As String = "0.00"
        Dim vNotaDebet As String = "0.00"
        Dim vPiutang As String = "0.00"
        Dim vNotaKredit As String = "0.00"

        Dim vPotHutang As String = "0.00"
        Dim vPotNotaDebet As String = "0.00"
        Dim vPotPiutang As String = "0.00"
        Dim vPotNotaKredit As String = "0.00"

        Dim dsLap As New DataSet
        ' Takes one row per TRANS. Each of the four types below uses its meaningful side: payments
        ' and credit notes use KREDIT, debit notes and receipts use DEBET. Cash in, cash out and
        ' POS totals are not picked up here.
        dsLap = GetDataSet("KAS", "SELECT TRANS,SUM(DEBET) AS DEBET,SUM(KREDIT) AS KREDIT,SUM(POT) AS POT FROM LKASHARIAN GROUP BY TRANS")
        If dsLap.Tables("KAS").Rows.Count > 0 Then
            For i As Integer = 0 To dsLap.Tables("KAS").Rows.Count - 1
                If dsLap.Tables("KAS").Rows(i)("TRANS").ToString = "PEMBAYARAN HUTANG" Then
                    ' "#,##0.00" groups thousands and keeps two decimals; in an en-US style
                    ' culture 1234567.5 becomes 1,234,567.50.
                    vHutang = Format(CDbl(dsLap.Tables("KAS").Rows(i)("KREDIT")), "#,##0.00")
                    vPotHutang = Format(CDbl(dsLap.Tables("KAS").Rows(i)("POT")), "#,##0.00")
                End If

                If dsLap.Tables("KAS").Rows(i)("TRANS").ToString = "NOTA DEBET" Then
                    vNotaDebet = Format(CDbl(dsLap.Tables("KAS").Rows(i)("DEBET")), "#,##0.00")
                    vPotNotaDebet = Format(CDbl(dsLap.Tables("KAS").Rows(i)("POT")), "#,##0.00")
                End If

                If dsLap.Tables("KAS").Rows(i)("TRANS").ToString = "PENERIMAAN PIUTANG" Then
                    vPiutang = Format(CDbl(dsLap.Tables("KAS").Rows(i)("DEBET")), "#,##0.00")
                    vPotPiutang = Format(CDbl(dsLap.Tables("KAS").Rows(i)("POT")), "#,##0.00")
                End If
                If dsLap.Tables("KAS").Rows(i)("TRANS").ToString = "NOTA KREDIT" Then
                    vNotaKredit = Format(CDbl(dsLap.Tables("KAS").Rows(i)("KREDIT")), "#,##0.00")
                    vPotNotaKredit = Format(CDbl(dsLap.Tables("KAS").Rows(i)("POT")), "#,##0.00")
                End If
            Next

        End If

        ' Names and values are paired by index, so both arrays must keep the same order.
        Dim sPar As String() = {"THUTANG", "TNOTADEBET", "TPIUTANG", "TNOTAKREDIT", "PHUTANG", "PNOTADEBET", "PPIUTANG", "PNOTAKREDIT", "RangeTgl", "NamaPerusahaan"}
        Dim sVal As String() = {vHutang, vNotaDebet, vPiutang, vNotaKredit, vPotHutang, vPotNotaDebet, vPotPiutang, vPotNotaKredit, Format(dtTgl_d.DateTime, "dd/MM/yyyy") + " - " + Format(dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
        ' The layout file is read from the Report folder under the application's startup path.
        ShowReportRibbon(Application.StartupPath + "\Report\LKasHarian.repx", "", sPar, sVal, "Print Kas Harian", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub
    Private Sub frmLapKasHarian_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmLapKasHarian_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5

        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        ' The range defaults to the first of the current month up to now.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
        ' The branch controls are hidden and shown again only when branches are enabled.
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        If bAdaToko Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True

        End If
        dtTgl_d.Focus()

    End Sub

    Private Sub frmLapKasHarian_Resize(sender As Object, e As EventArgs) Handles Me.Resize
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Enter moves from the start date to the end date, then on to the payment type.
    ''' </summary>
    Private Sub dtTgl_d_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub

    Private Sub dtTgl_s_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtTipeBayar.Focus()
        End If
    End Sub

    Private Sub cboTipeBayar_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTipeBayar.ButtonClick
        ' The LEFT JOIN with B.KODE IS NULL lists only the payment types that have no
        ' MLOGIN_TIPEBAYAR row for the current user. sValues(1) is the second column, KODE.
        If ShowPrompt("Prompt Tipe Bayar", "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & EscapeSql(sUserName) & "' WHERE B.KODE IS NULL", "MTIPEBAYAR", {"Nama", "Kode"}, False, {"KODE"}, {300, 100}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtTipeBayar.Text = sValues(1)

    End Sub

    Private Sub cboTipeBayar_EditValueChanged(sender As Object, e As EventArgs) Handles txtTipeBayar.EditValueChanged
        ' Shows the matching payment-type name, or an empty string when the code is unknown.
        txtNamaTipeBayar.Text = GetFieldValue("MTIPEBAYAR", "KODE='" & EscapeSql(txtTipeBayar.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' The list joins the branches with the company's own code from MSystem, so the head
        ' company can be picked too. sValues(1) is KODE.
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtToko.Text = sValues(1)
    End Sub

    ''' <summary>
    ''' F1 always opens the branch prompt. Enter opens it when the field is empty, and otherwise
    ''' prints.
    ''' </summary>
    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtToko.Text = sValues(1)
        ElseIf e.KeyCode = Keys.Return Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtToko.Text = sValues(1)
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter goes on to the branch field when branches are enabled, and otherwise prints straight
    ''' away.
    ''' </summary>
    Private Sub txtTipeBayar_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTipeBayar.KeyDown
        If e.KeyCode = Keys.Return Then
            If bAdaToko Then
                txtToko.Focus()
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        ' Looks in MCABANG first, then falls back to the company code in MSYSTEM, the same two
        ' sources the branch prompt offers.
        Dim sNama As String = GetFieldValue("MCABANG", "KODE='" & EscapeSql(txtToko.Text) & "'", "NAMA", "").ToString
        If sNama = "" Then sNama = GetFieldValue("MSYSTEM", "KODE_PERUSAHAAN='" & EscapeSql(txtToko.Text) & "'", "NAMA_PERUSAHAAN", "").ToString
        txtNamaToko.Text = sNama
    End Sub
End Class
