' Builds a receivables aging report as of the date in dtTgl. createTempTable clears LUMURPIUTANG,
' runs one union query over the invoice, opening-balance, return and refund tables (plus two
' service tables for the CRM versions), and splits each document's unpaid amount into five age
' columns whose width is txtInterval days. It then writes the rows back into LUMURPIUTANG one at a
' time. The print button calls it and opens LUmurPiutang.repx only when it returns True, passing
' column captions built from the same interval.
Imports BELREVEX.CELLULAR

Public Class frmLapUmurPiutang
    ''' <summary>
    ''' Doubles backslashes and single quotes so text can sit inside a single-quoted SQL literal,
    ''' e.g. A'B\C becomes A''B\\C.
    ''' </summary>
    Private Function EscapeSql(ByVal sText As String) As String
        Return Replace(Replace(sText, "\", "\\"), "'", "''")
    End Function

    Private Function createTempTable() As Boolean
        Try
            ' Emptying the table first keeps rows from an earlier run out of this report.
            ExecuteSQL("DELETE FROM LUMURPIUTANG")
            sSQL = "SELECT MPELANGGAN.NAMA,T1.*," & vbCrLf
            ' Each row's outstanding amount NILAI-BAYAR lands in exactly one bucket by its age in
            ' days. With an interval of 30, an age of 0 or less goes to SATU, 1–30 to DUA, 31–60
            ' to TIGA, 61–90 to EMPAT and 91 or more to LIMA. The other four columns of that row
            ' stay 0.
            sSQL = sSQL & "CASE WHEN T1.UMUR<=0 THEN T1.NILAI-T1.BAYAR ELSE 0 END AS SATU," & vbCrLf
            sSQL = sSQL & "CASE WHEN (T1.UMUR>0 AND T1.UMUR<=" & txtInterval.Value & "*1) THEN T1.NILAI-T1.BAYAR ELSE 0 END AS DUA," & vbCrLf
            sSQL = sSQL & "CASE WHEN (T1.UMUR>" & txtInterval.Value & "*" & "1 AND T1.UMUR<=" & txtInterval.Value & "*2) THEN T1.NILAI-T1.BAYAR ELSE 0 END AS TIGA," & vbCrLf
            sSQL = sSQL & "CASE WHEN (T1.UMUR>" & txtInterval.Value & "*2 AND T1.UMUR<=" & txtInterval.Value & "*3) THEN T1.NILAI-T1.BAYAR ELSE 0 END AS EMPAT, " & vbCrLf
            sSQL = sSQL & "CASE WHEN T1.UMUR>" & txtInterval.Value & "*3 THEN T1.NILAI-T1.BAYAR ELSE 0 END AS LIMA " & vbCrLf

            sSQL = sSQL & "FROM(" & vbCrLf
            ' UMUR is the report date minus the due date in days. Payments and discounts are
            ' summed per NO_FAKTUR in a subquery before the join, so an invoice with several
            ' TJUALB lines counts its receipts once rather than once per line.
            sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,A.NO_FAKTUR,A.TGL,A.JTGL,DATEDIFF('" & Format(dtTgl.DateTime, "yyyy/MM/dd") & "',A.JTGL) AS UMUR,SUM(B.TOTAL) AS NILAI,IFNULL(C.BAYAR,0)+IFNULL(C.DISC,0) AS BAYAR FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR LEFT JOIN (SELECT NO_FAKTUR,SUM(BAYAR) AS BAYAR,SUM(DISC) AS DISC FROM TPENERIMAANB GROUP BY NO_FAKTUR) C ON A.NO_FAKTUR=C.NO_FAKTUR " & vbCrLf
            sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.NO_FAKTUR,A.TGL,A.JTGL,C.BAYAR" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Opening balances have no detail table, so SALDO is taken as the value directly.
            ' Receipts are matched by the same per-invoice subquery.
            sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,A.NO_FAKTUR,A.TGL,A.JTGL,DATEDIFF('" & Format(dtTgl.DateTime, "yyyy/MM/dd") & "',A.JTGL) AS UMUR,A.SALDO AS NILAI,IFNULL(C.BAYAR,0)+IFNULL(C.DISC,0) AS BAYAR FROM TPIUTANGDAGANGAWAL A LEFT JOIN (SELECT NO_FAKTUR,SUM(BAYAR) AS BAYAR,SUM(DISC) AS DISC FROM TPENERIMAANB GROUP BY NO_FAKTUR) C ON A.NO_FAKTUR=C.NO_FAKTUR " & vbCrLf
            sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.NO_FAKTUR,A.TGL,A.JTGL,A.SALDO,C.BAYAR" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' For returns, the settled amount comes from the DK column of TNOTAKREDITB instead of
            ' the receipts subquery.
            sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,A.NO_FAKTUR,A.TGL,A.JTGL,DATEDIFF('" & Format(dtTgl.DateTime, "yyyy/MM/dd") & "',A.JTGL) AS UMUR,SUM(B.TOTAL) AS NILAI,IFNULL(C.DK,0) AS BAYAR FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR LEFT JOIN TNOTAKREDITB C ON A.NO_FAKTUR=C.NO_FAKTUR " & vbCrLf
            sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.NO_FAKTUR,A.TGL,A.JTGL,C.DK" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Refunds carry no due date, so TGL is used as JTGL and their age counts from the
            ' document date. Their value is the sum of HARGA_LAMA minus HARGA over the detail
            ' lines.
            sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,A.NO_NOTA,A.TGL,A.TGL AS JTGL,DATEDIFF('" & Format(dtTgl.DateTime, "yyyy/MM/dd") & "',A.TGL) AS UMUR,SUM(B.HARGA_LAMA-B.HARGA) AS NILAI,IFNULL(C.DK,0) AS BAYAR FROM TREFUNDJUALA A INNER JOIN TREFUNDJUALB B ON A.NO_NOTA=B.NO_NOTA LEFT JOIN TNOTAKREDITB C ON A.NO_NOTA=C.NO_FAKTUR " & vbCrLf
            sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.NO_NOTA,A.TGL,C.DK" & vbCrLf

            Select Case sVersi
                ' Only the CRM versions add these two sources. Service deductions have both
                ' NILAI_SR and DK negated, so their outstanding amount enters the buckets with the
                ' opposite sign.
                Case eVersi.CRM, eVersi.CRM_Cloud
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,A.NO_FAKTUR,A.TGL,A.TGL AS JTGL,DATEDIFF('" & Format(dtTgl.DateTime, "yyyy/MM/dd") & "',A.TGL) AS UMUR,SUM(A.NILAI_SR*-1) AS NILAI,IFNULL(C.DK*-1,0) AS BAYAR FROM TPOTONGNOTASERVICE A LEFT JOIN TNOTAKREDITB C ON A.NO_FAKTUR=C.NO_FAKTUR " & vbCrLf
                    sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.NO_FAKTUR,A.TGL,C.DK" & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,A.NO_FAKTUR,A.TGL,A.TGL AS JTGL,DATEDIFF('" & Format(dtTgl.DateTime, "yyyy/MM/dd") & "',A.TGL) AS UMUR,SUM(B.HARGA) AS NILAI,IFNULL(C.BAYAR,0)+IFNULL(C.DISC,0) AS BAYAR FROM TPENGEMBALIANSERVICEA A INNER JOIN TPENGEMBALIANSERVICEB B ON A.NO_FAKTUR=B.NO_FAKTUR LEFT JOIN (SELECT NO_FAKTUR,SUM(BAYAR) AS BAYAR,SUM(DISC) AS DISC FROM TPENERIMAANB GROUP BY NO_FAKTUR) C ON A.NO_FAKTUR=C.NO_FAKTUR " & vbCrLf
                    sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.NO_FAKTUR,A.TGL,C.BAYAR" & vbCrLf
            End Select

            ' The inner join drops any document whose PELANGGAN code has no MPELANGGAN row.
            sSQL = sSQL & ") T1 INNER JOIN MPELANGGAN ON T1.PELANGGAN=MPELANGGAN.KODE " & vbCrLf
            ' Documents due after the report date are left out. This means UMUR is never negative,
            ' and SATU only collects rows due exactly on that date.
            sSQL = sSQL & "WHERE DATE(T1.JTGL)<='" & Format(dtTgl.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            If txtPelanggan.Text <> "" Then
                sSQL = sSQL & "AND T1.PELANGGAN='" & EscapeSql(txtPelanggan.Text) & "'" & vbCrLf
            End If
            ' The branch filter applies only when bAdaToko is set, which matches the Load handler
            ' showing the branch fields only in that case.
            If bAdaToko = True And txtToko.Text <> "" Then
                sSQL = sSQL & "AND T1.CABANG='" & EscapeSql(txtToko.Text) & "' " & vbCrLf
            End If
            Dim DS As New DataSet
            Dim nKurs As Double = 0
            DS = GetDataSet("LUMURPIUTANG", sSQL)
            If DS.Tables("LUMURPIUTANG").Rows.Count > 0 Then
                For nRow As Integer = 0 To DS.Tables("LUMURPIUTANG").Rows.Count - 1
                    ' One INSERT is run per result row, copying the name, document number, due
                    ' date and the five bucket amounts.
                    sSQL = "INSERT INTO LUMURPIUTANG(NAMA,FAKTUR,JTGL,SATU,DUA,TIGA,EMPAT,LIMA) VALUES ("
                    sSQL = sSQL & "'" & EscapeSql(DS.Tables("LUMURPIUTANG").Rows(nRow)("NAMA").ToString) & "',"
                    sSQL = sSQL & "'" & EscapeSql(DS.Tables("LUMURPIUTANG").Rows(nRow)("NO_FAKTUR").ToString) & "',"
                    sSQL = sSQL & "'" & Format(CDate(DS.Tables("LUMURPIUTANG").Rows(nRow)("JTGL").ToString), "yyyy/MM/dd") & "',"
                    ' Invariant culture keeps a dot as the decimal separator in the SQL text,
                    ' whatever the machine's regional settings are.
                    sSQL = sSQL & CDbl((DS.Tables("LUMURPIUTANG").Rows(nRow)("SATU"))).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    sSQL = sSQL & CDbl((DS.Tables("LUMURPIUTANG").Rows(nRow)("DUA"))).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    sSQL = sSQL & CDbl((DS.Tables("LUMURPIUTANG").Rows(nRow)("TIGA"))).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    sSQL = sSQL & CDbl((DS.Tables("LUMURPIUTANG").Rows(nRow)("EMPAT"))).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    sSQL = sSQL & CDbl((DS.Tables("LUMURPIUTANG").Rows(nRow)("LIMA"))).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                    Call ExecuteSQL(sSQL)
                Next
            End If

        Catch ex As Exception
            ' The error is shown as a message, and the click handler does not open the report.
            MsgBox(ex.Message)
            Return False
        End Try
        ' Reaching here means the delete, the query and every insert ran without throwing.
        Return True
    End Function
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim AddSQL As String = ""
        frmProgress2.Show()
        ' If building the table fails, the progress form is closed and no report is opened.
        If Not createTempTable() Then frmProgress2.Close() : Exit Sub
        ' Both arrays hold seven entries, indexes 0 to 6, one per report parameter.
        Dim sFields(6), sValues(6) As String
        sFields(0) = "RangeTgl" : sValues(0) = dtTgl.Text
        sFields(1) = "SATU" : sValues(1) = dtTgl.Text
        sFields(2) = "DUA" : sValues(2) = "1 - " & txtInterval.Value & " hari"
        ' The captions mirror the SQL bucket limits. With an interval of 30, they read 31 - 60
        ' hari, 61 - 90 hari and > 90 hari.
        sFields(3) = "TIGA" : sValues(3) = txtInterval.Value + 1 & " - " & txtInterval.Value * 2 & " hari"
        sFields(4) = "EMPAT" : sValues(4) = txtInterval.Value * 2 + 1 & " - " & txtInterval.Value * 3 & " hari"
        sFields(5) = "LIMA" : sValues(5) = " > " & txtInterval.Value * 3 & " hari"
        sFields(6) = "NamaPerusahaan" : sValues(6) = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString

        ' The report reads from LUMURPIUTANG as just filled. The chkNoFaktur setting is passed to
        ' it as a True/False flag.
        Call ShowReportRibbon(Application.StartupPath & "\Report\LUmurPiutang.repx", AddSQL, sFields, sValues, "Print Laporan Umur Piutang", False, IIf(chkNoFaktur.Checked = True, True, False), "", "", Nothing, Nothing, eJTrans.Master, "", False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub frmLapUmurPiutang_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmLapUmurPiutang_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2 : SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2 : SimpleButton2.ImageIndex = 7

        ' Defaults the report date to the last day of the current month, found with DaysInMonth;
        ' for a 30-day month it is the 30th.
        dtTgl.DateTime = DateSerial(Now.Year, Now.Month, DateTime.DaysInMonth(Now.Year, Now.Month))

        lblToko.Visible = False : txtToko.Visible = False : txtNamaToko.Visible = False
        ' The branch label, code and name fields are hidden first and shown only when bAdaToko is
        ' set.
        If bAdaToko = True Then lblToko.Visible = True : txtToko.Visible = True : txtNamaToko.Visible = True
        txtPelanggan.Focus()

    End Sub
    Private Sub frmLapUmurPiutang_Resize(sender As Object, e As EventArgs) Handles Me.Resize
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtPelanggan_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            ' The prompt lists NAMA, KODE, AL1 in that order. sValues(1) is read after it returns
            ' True, and the code is then looked up by KODE in the EditValueChanged handler.
            txtPelanggan.Text = sValues(1)
        End If
    End Sub
    Private Sub txtPelanggan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan.KeyDown

        ' Key code 13 is Enter. Enter moves on to the date field, while F1 opens the same customer
        ' prompt as the button.
        If e.KeyCode = 13 Then
            dtTgl.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtPelanggan.Text = sValues(1)
            End If
        End If
    End Sub
    Private Sub dtTgl_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtInterval.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Enter goes to the branch field only when branches are in use; otherwise it goes straight to
    ''' the print button.
    ''' </summary>
    Private Sub txtInterval_KeyDown(sender As Object, e As KeyEventArgs) Handles txtInterval.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko = True Then
                txtToko.Focus()
            Else
                SimpleButton1.Focus()
            End If
        End If
    End Sub

    Private Sub txtToko_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtToko.Text = sValues(1)
        End If
    End Sub
    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter on an empty branch field opens the lookup. Once a branch is filled in, Enter
            ' runs the report.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If

    End Sub

    Private Sub txtSupp_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan.EditValueChanged
        ' Each edit refreshes the shown customer name. An unknown or empty code yields an empty
        ' name, since "" is passed as the default.
        txtNamaPelanggan.Text = GetFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPelanggan.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        ' Shows the branch name for the typed code, looked up in MCABANG the same way as the
        ' customer name.
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & EscapeSql(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

End Class
