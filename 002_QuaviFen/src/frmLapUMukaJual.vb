' Builds a report of TUMJUAL records and the receipts paid against them. Each run empties the
' LUANGMUKA work table, then CreateTempTable fills it once or twice from the customer, invoice and
' date filters on the form. An UPDATE then marks each record's rows paid or unpaid. Finally the
' report opens with a LUNAS filter picked by cboBatasan. The SQL text is built in the shared sSQL
' variable, and the lookup prompts hand their picked row back through sValues.
Imports BELREVEX
Imports System
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports BELREVEX.CELLULAR

Public Class frmLapUMukaJual

    ''' <summary>
    ''' Doubles each backslash and each single quote, so a typed code can sit inside a quoted SQL
    ''' literal; for example O'Neil becomes O''Neil.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Inserts one row per record and matching receipt line, so a record paid in two parts gives
    ''' two rows and an unpaid one gives a single row with BAYAR 0. bSaldoAwal picks records dated
    ''' before the start date; otherwise it picks records dated from the start date through the end
    ''' date. These two ranges never overlap, so calling it both ways adds no duplicates. It returns
    ''' False after showing the error, and True otherwise.
    ''' </summary>
    Private Function CreateTempTable(Optional ByVal bSaldoAwal As Boolean = False) As Boolean
        Try
            sSQL = "INSERT INTO LUANGMUKA (NO_FAKTUR,REF,TGL,RELASI,TIPE_BAYAR,NILAI,KET,VOUCHER,TGL_BAYAR,BAYAR) " & vbCrLf
            sSQL &= "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA AS RELASI,A.TIPE_BAYAR,A.NILAI,CONCAT(TRIM(A.KET),' ',A.KET2,' ',A.KET3,' ',A.KET4) AS KET," & vbCrLf
            sSQL &= "IFNULL(C.VOUCHER,'') AS VOUCHER,IFNULL(C.TGL,A.TGL) AS TGL_BAYAR,IFNULL(C.BAYAR,0) AS BAYAR" & vbCrLf
            sSQL &= "FROM TUMJUAL A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE" & vbCrLf
            ' Only receipts dated on or before the end date count, even for earlier records.
            ' TGL_BAYAR falls back to the record's own date when no receipt matches.
            sSQL &= "LEFT JOIN (SELECT TA.VOUCHER,TA.TGL,TB.BAYAR,TB.UANG_MUKA FROM TPENERIMAANA TA INNER JOIN TPENERIMAANB TB ON TA.VOUCHER=TB.VOUCHER WHERE DATE(TA.TGL)<='" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "') C ON A.NO_FAKTUR=C.UANG_MUKA " & vbCrLf
            If bSaldoAwal = False Then
                sSQL &= "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            Else
                sSQL &= "WHERE DATE(A.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            End If
            ' A lone start code filters on that exact code, and both codes give an inclusive
            ' BETWEEN range. An end code with an empty start code is ignored.
            If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                sSQL &= "AND A.PELANGGAN='" & SqlText(txtPelanggan_d.Text) & "' " & vbCrLf
            ElseIf txtPelanggan_d.Text <> "" And txtPelanggan_s.Text <> "" Then
                sSQL &= "AND A.PELANGGAN BETWEEN '" & SqlText(txtPelanggan_d.Text) & "' AND '" & SqlText(txtPelanggan_s.Text) & "' " & vbCrLf
            End If
            ' Same one-value or range rule as the customer filter, applied to NO_FAKTUR.
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL &= "AND A.NO_FAKTUR='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL &= "AND A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' " & vbCrLf
            End If
            ExecuteSQL(sSQL)
        Catch ex As Exception
            MsgBox("Gagal menyiapkan data laporan." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Perhatian")
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Runs the whole report: it clears the work table, fills it for the chosen mode, computes
    ''' LUNAS, then shows the report. The steps must run in this order, because the UPDATE sums over
    ''' whatever rows are in the table at that moment.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim sKriteria As String = ""
        frmProgress2.Show()
        ' Clearing first stops rows left from an earlier run from being counted in the paid
        ' totals.
        ExecuteSQL("DELETE FROM LUANGMUKA")
        Dim bOK As Boolean = True
        ' Mode 1 shows unpaid records from before the start date. Mode 2 shows unpaid records in
        ' the period, mode 3 combines both, and mode 4 shows paid records in the period. Any other
        ' index shows every record in the period with no LUNAS filter.
        If cboBatasan.SelectedIndex = 1 Then
            ' If the user answers No, nothing is inserted, bOK stays True and no filter is added.
            ' The report then opens over an empty table.
            If MsgBox("Dibutuhkan waktu agak lama untuk menampilkan Saldo Awal." & vbCrLf & "Apakah ingin tetap dilanjutkan?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then
                bOK = CreateTempTable(True)
                sKriteria &= "[LUNAS]='N'" & vbCrLf
            End If
        ElseIf cboBatasan.SelectedIndex = 2 Then
            bOK = CreateTempTable()
            sKriteria &= "[LUNAS]='N'" & vbCrLf
        ElseIf cboBatasan.SelectedIndex = 3 Then
            If MsgBox("Dibutuhkan waktu agak lama untuk menampilkan Saldo Awal." & vbCrLf & "Apakah ingin tetap dilanjutkan?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then
                ' AndAlso skips the period insert when the earlier insert fails.
                bOK = CreateTempTable(True) AndAlso CreateTempTable()
                sKriteria &= "[LUNAS]='N'" & vbCrLf
            End If
        ElseIf cboBatasan.SelectedIndex = 4 Then
            bOK = CreateTempTable()
            sKriteria &= "[LUNAS]='Y'" & vbCrLf
        Else
            bOK = CreateTempTable()
        End If
        ' On failure it closes the progress form and stops before the report opens.
        If Not bOK Then frmProgress2.Close() : Exit Sub
        sSQL = "UPDATE LUANGMUKA INNER JOIN " & vbCrLf
        ' Groups by record and compares NILAI to the summed payments, then copies the result onto
        ' every row of that record. For example, NILAI 1000 paid as 600 and 400 sums to 1000, so
        ' both rows get 'Y'. A single payment of 600 gives 'N', and a record with no receipts sums
        ' to 0, so it gets 'N' unless NILAI is 0.
        sSQL &= "(SELECT NO_FAKTUR,NILAI,SUM(BAYAR) AS BAYAR,CASE WHEN NILAI=SUM(BAYAR) THEN 'Y' ELSE 'N' END AS TIPE_LUNAS FROM LUANGMUKA GROUP BY NO_FAKTUR,NILAI) TBA ON LUANGMUKA.NO_FAKTUR=TBA.NO_FAKTUR " & vbCrLf
        sSQL &= "SET LUANGMUKA.LUNAS=TBA.TIPE_LUNAS " & vbCrLf
        ExecuteSQL(sSQL)
        ' Passes the date range as dd/MM/yyyy text and the company name read from MSYSTEM as
        ' report parameters, along with the LUNAS criterion built above.
        ShowReportRibbon(Application.StartupPath & "\Report\LUangMukaJual.repx", sKriteria, New String() {"RangeTgl", "NamaPerusahaan"}, New String() {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}, "Print Laporan Uang Muka Penjualan", False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1.0, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub frmLapUMukaJual_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Sets the default range from the first day of the current month up to now.
    ''' </summary>
    Private Sub frmLapUMukaJual_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

        txtPelanggan_d.Focus()
    End Sub

    Private Sub frmLapUMukaJual_Resize(sender As Object, e As EventArgs) Handles Me.Resize

    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtSupp_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_d.ButtonClick
        ' The prompt lists NAMA, KODE and AL1, and sValues(1) is the entry that lines up with
        ' KODE. The code, not the name, goes into the box, which fires the name lookup below.
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtPelanggan_d.Text = sValues(1)
    End Sub

    ''' <summary>
    ''' Enter moves through the fields in order: start customer, end customer, start invoice, end
    ''' invoice, start date, end date. Enter on the end date runs the report, and F1 opens the same
    ''' lookup as the edit button.
    ''' </summary>
    Private Sub txtSupp_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPelanggan_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtPelanggan_d.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtPelanggan_s.Text = sValues(1)
    End Sub

    Private Sub txtSupp_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtPelanggan_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtFaktur_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' Here sValues(0) lines up with NO_FAKTUR, the first column of the prompt's query. The
        ' list is sorted newest invoice number first.
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA FROM TUMJUAL A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE", "TUMJUAL", New String() {"No Faktur", "Ref", "Tanggal", "Pelanggan"}, False, New String() {"NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200}, New Boolean() {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtFaktur_d.Text = sValues(0)
    End Sub

    Private Sub txtFaktur_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA FROM TUMJUAL A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE", "TUMJUAL", New String() {"No Faktur", "Ref", "Tanggal", "Pelanggan"}, False, New String() {"NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200}, New Boolean() {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA FROM TUMJUAL A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE", "TUMJUAL", New String() {"No Faktur", "Ref", "Tanggal", "Pelanggan"}, False, New String() {"NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200}, New Boolean() {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtFaktur_s.Text = sValues(0)
    End Sub

    Private Sub txtFaktur_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA FROM TUMJUAL A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE", "TUMJUAL", New String() {"No Faktur", "Ref", "Tanggal", "Pelanggan"}, False, New String() {"NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200}, New Boolean() {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    Private Sub dtTgl_d_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub

    Private Sub dtTgl_s_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' PerformClick runs the same path as pressing the report button.
            SimpleButton1.PerformClick()
        End If
    End Sub

    Private Sub txtSupp_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_s.EditValueChanged
        ' Shows the customer name for the typed code, or the fallback value when no code matches.
        ' This runs on every change, so each keystroke queries MPELANGGAN.
        txtNamaPelanggan_s.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_d.EditValueChanged
        txtNamaPelanggan_d.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan_d.Text) & "'", "NAMA", "").ToString
    End Sub
End Class
