' Builds a recurring-journal report from a header table (TFIXEDULANGA) and its detail rows
' (TFIXEDULANGB), filtered by date range, code range and two account codes. The account and code
' fields are filled either by typing or through lookup prompts that write back the picked row from
' sValues. Editing an account field refreshes its name label from MPERKIRAAN. On print, the
' current user's rows in LFIXEDULANG are deleted, then refilled by a single INSERT ... SELECT. The
' report opens filtered to that user's UID, so the delete must run before the insert.
Imports DevExpress.XtraEditors.Controls
Imports BELREVEX.CELLULAR
Imports QuaviFen.ModuleProject
Public Class frmLapJurnalBerulang
    Private Sub frmLapJurnalBerulang_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both buttons take their icons from the main form's shared image list, so the indexes
        ' depend on that list's order.
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7
        ' The default range runs from the first day of the current month up to now. For example,
        ' if today is the 17th, the range covers the 1st through the 17th.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

    End Sub

    ''' <summary>
    ''' Escapes text before it is placed inside single-quoted SQL literals by doubling backslashes
    ''' and then single quotes. For example, A'1\ becomes A''1\\. The backslash pass runs first, so
    ''' the backslashes it adds are not doubled again.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        Return Replace(Replace(sValue, "\", "\\"), "'", "''")
    End Function

    Private Sub frmLapJurnalBerulang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtACCBiaya_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtACCBiaya.ButtonClick
        ' The prompt indents each account description by three spaces per level below 1, from
        ' level 1 with none up to level 6 with fifteen. The CASE has no ELSE, so a level outside 1
        ' to 6 gives a NULL description. Index 1 of sValues lines up with KODE, the second
        ' selected column. The field is only written when CekAccountJurnal accepts that code;
        ' otherwise it keeps its old text.
        If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", New String(6) {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, New String(0) {"KODE"}, New Integer(6) {390, 100, 40, 70, 70, 80, 90}, New Boolean(6) {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            If CekAccountJurnal(sValues(1)) Then
                txtACCBiaya.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtAccount1_EditValueChanged(sender As Object, e As EventArgs) Handles txtACCBiaya.EditValueChanged
        ' This runs on every change, including when a prompt writes the code. The name label
        ' therefore always follows the code, and the empty-string default is used when no account
        ' matches.
        Me.txtNamaACCBiaya.Text = GetFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtACCBiaya.Text) & "'", "KET", "")
    End Sub
    Private Sub txtACCAkum_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtACCAkum.ButtonClick
        ' This is the same account prompt as for the expense field, but the accepted code goes
        ' into the accumulation field.
        If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", New String(6) {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, New String(0) {"KODE"}, New Integer(6) {390, 100, 40, 70, 70, 80, 90}, New Boolean(6) {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            If CekAccountJurnal(sValues(1)) Then
                txtACCAkum.Text = sValues(1)
            End If
        End If
    End Sub
    Private Sub txtACCAkum_EditValueChanged(sender As Object, e As EventArgs) Handles txtACCAkum.EditValueChanged
        ' The name label is looked up from MPERKIRAAN by exact code on each edit, in the same way
        ' as for the expense account.
        Me.txtNamaACCAkum.Text = GetFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtACCAkum.Text) & "'", "KET", "")
    End Sub

    Private Sub txtACCBiaya_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtACCBiaya.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            ' Enter opens the prompt only when the field is empty or its code has no row in
            ' MPERKIRAAN. A valid code instead moves focus on to the accumulation account, so
            ' Enter walks the fields in order.
            If (txtACCBiaya.Text = "" Or bValidFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtACCBiaya.Text) & "'") = False) Then
                If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", New String(6) {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, New String(0) {"KODE"}, New Integer(6) {390, 100, 40, 70, 70, 80, 90}, New Boolean(6) {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                    If CekAccountJurnal(sValues(1)) Then
                        txtACCBiaya.Text = sValues(1)
                    End If
                End If
            Else
                txtACCAkum.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 always opens the prompt, whether or not the current code is valid.
            If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", New String(6) {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, New String(0) {"KODE"}, New Integer(6) {390, 100, 40, 70, 70, 80, 90}, New Boolean(6) {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                If CekAccountJurnal(sValues(1)) Then
                    txtACCBiaya.Text = sValues(1)
                End If
            End If
        End If
    End Sub
    Private Sub txtACCAkum_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtACCAkum.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            ' On Enter, a valid accumulation code moves focus to the start date. An empty or
            ' unknown code opens the account prompt instead.
            If (txtACCAkum.Text = "" Or bValidFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtACCAkum.Text) & "'") = False) Then
                If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", New String(6) {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, New String(0) {"KODE"}, New Integer(6) {390, 100, 40, 70, 70, 80, 90}, New Boolean(6) {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                    If CekAccountJurnal(sValues(1)) Then
                        txtACCAkum.Text = sValues(1)
                    End If
                End If
            Else
                dtTgl_d.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", New String(6) {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, New String(0) {"KODE"}, New Integer(6) {390, 100, 40, 70, 70, 80, 90}, New Boolean(6) {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                If CekAccountJurnal(sValues(1)) Then
                    txtACCAkum.Text = sValues(1)
                End If
            End If
        End If
    End Sub


    Private Sub txtKode_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtKode_d.EditValueChanged

    End Sub

    Private Sub txtKode_d_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtKode_d.ButtonClick
        ' sSQL is not declared here, and each handler assigns it before use. The lookup lists only
        ' headers whose JFORM is '2', matching the report filter. Index 0 of sValues lines up with
        ' the BUKTI column, which is the header KODE.
        sSQL = "SELECT A.KODE AS BUKTI,A.KET,A.ACC_DB,A.ACC_CR,A.TGL,A.SALDO,A.BULAN FROM TFIXEDULANGA A WHERE JFORM='2'"
        If ShowPrompt("Prompt Jurnal Berulang", sSQL, "TFIXEDULANGA", New String(6) {"Kode Aktiva", "Ket.", "Akun Biaya", "Akun Akum.", "Tanggal", "Nilai Perolehan", "Bulan"}, True, New String(0) {"BUKTI DESC"}, New Integer(6) {150, 150, 120, 120, 120, 120, 60}, New Boolean(6) {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtKode_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKode_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKode_d.KeyDown
        If e.KeyCode = Keys.F1 Then
            sSQL = "SELECT A.KODE AS BUKTI,A.KET,A.ACC_DB,A.ACC_CR,A.TGL,A.SALDO,A.BULAN FROM TFIXEDULANGA A WHERE JFORM='2'"
            ' F1 opens the same start-code lookup as the field's button, sorted by BUKTI
            ' descending.
            If ShowPrompt("Prompt Jurnal Berulang", sSQL, "TFIXEDULANGA", New String(6) {"Kode Aktiva", "Ket.", "Akun Biaya", "Akun Akum.", "Tanggal", "Nilai Perolehan", "Bulan"}, True, New String(0) {"BUKTI DESC"}, New Integer(6) {150, 150, 120, 120, 120, 120, 60}, New Boolean(6) {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtKode_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtKode_s_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtKode_s.ButtonClick
        ' The end-code lookup uses the same query as the start code, so both ends of the range
        ' come from the same set of headers.
        sSQL = "SELECT A.KODE AS BUKTI,A.KET,A.ACC_DB,A.ACC_CR,A.TGL,A.SALDO,A.BULAN FROM TFIXEDULANGA A WHERE JFORM='2'"

        If ShowPrompt("Prompt Jurnal Berulang", sSQL, "TFIXEDULANGA", New String(6) {"Kode Aktiva", "Ket.", "Akun Biaya", "Akun Akum.", "Tanggal", "Nilai Perolehan", "Bulan"}, True, New String(0) {"BUKTI DESC"}, New Integer(6) {150, 150, 120, 120, 120, 120, 60}, New Boolean(6) {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtKode_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKode_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKode_s.KeyDown
        If e.KeyCode = Keys.F1 Then
            sSQL = "SELECT A.KODE AS BUKTI,A.KET,A.ACC_DB,A.ACC_CR,A.TGL,A.SALDO,A.BULAN FROM TFIXEDULANGA A WHERE JFORM='2'"
            ' F1 on the end-code field mirrors its button.
            If ShowPrompt("Prompt Jurnal Berulang", sSQL, "TFIXEDULANGA", New String(6) {"Kode Aktiva", "Ket.", "Akun Biaya", "Akun Akum.", "Tanggal", "Nilai Perolehan", "Bulan"}, True, New String(0) {"BUKTI DESC"}, New Integer(6) {150, 150, 120, 120, 120, 120, 60}, New Boolean(6) {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtKode_s.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub frmLapJurnalBerulang_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Activated fires each time the form becomes active again, not just on first show. Focus
        ' returns to the start code field whenever that happens.
        Me.txtKode_d.Focus()
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        frmProgress2.Show()
        ' This is the report-side filter. It selects the staged rows by the bracketed UID field
        ' for the current user name, with quotes doubled.
        Dim sKriteria As String = "[UID]='" & Replace(sUserName, "'", "''") & "' "
        ' Clearing this user's earlier rows first keeps reruns from piling up or mixing old rows
        ' into the new report. Rows of other users are untouched.
        ExecuteSQL("DELETE FROM LFIXEDULANG WHERE UID='" & SqlText(sUserName) & "'")
        ' The column list order must match the SELECT list built below, one value per column
        ' across all nineteen columns.
        sSQL = "INSERT INTO LFIXEDULANG(UID,KODE,TGL,KET,ACC_DB,NAMA_DB,ACC_CR,NAMA_CR,SALDO,BULAN,TGL_D,TGL_S,TGL_TUTUP,RECNUM,PERIOD,BIAYA,AKUM,NILAI_BUKU,PERSEN)" & vbCrLf
        sSQL = sSQL & "SELECT '" & SqlText(sUserName) & "',A.KODE,A.TGL,A.KET,A.ACC_DB,C.KET AS NAMA_DB,A.ACC_CR,D.KET AS NAMA_CR,A.SALDO,A.BULAN,A.TGL_D,A.TGL_S," & vbCrLf
        ' A NULL closing date is staged as an empty string.
        sSQL = sSQL & "IFNULL(A.TGL_TUTUP,'') AS TGL_TUTUP,B.RECNUM,B.PERIOD,B.BIAYA,B.AKUM,B.NILAI_BUKU,B.PERSEN" & vbCrLf
        sSQL = sSQL & "FROM TFIXEDULANGA A" & vbCrLf
        ' The INNER JOINs drop any header with no detail rows. They also drop any header whose
        ' debit or credit account has no MPERKIRAAN row, because both account names must resolve.
        sSQL = sSQL & "INNER JOIN TFIXEDULANGB B ON A.KODE=B.KODE" & vbCrLf
        sSQL = sSQL & "INNER JOIN MPERKIRAAN C ON A.ACC_DB=C.KODE" & vbCrLf
        sSQL = sSQL & "INNER JOIN MPERKIRAAN D ON A.ACC_CR=D.KODE" & vbCrLf
        sSQL = sSQL & "WHERE A.JFORM='2' " & vbCrLf
        If Me.cboTgl.SelectedIndex = 0 Then
            ' Index 0 filters on the header date and any other index on the detail period. DATE()
            ' removes the time of day, so the whole end day is included.
            sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
        Else
            sSQL = sSQL & "AND DATE(B.PERIOD) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
        End If
        ' If only the start code is given, the filter is an exact match. If both codes are given,
        ' the filter is an inclusive text BETWEEN. If only the end code is given, no code filter
        ' is added. For example, start A01 with an empty end selects A01 alone.
        If txtKode_d.Text <> "" And txtKode_s.Text = "" Then
            sSQL = sSQL & "AND A.KODE='" & SqlText(txtKode_d.Text) & "' " & vbCrLf
        ElseIf txtKode_d.Text <> "" And txtKode_s.Text <> "" Then
            sSQL = sSQL & "AND A.KODE BETWEEN '" & SqlText(txtKode_d.Text) & "' AND '" & SqlText(txtKode_s.Text) & "' " & vbCrLf
        End If
        ' An empty account field adds no condition, so that side matches every account.
        If txtACCBiaya.Text <> "" Then
            sSQL = sSQL & "AND A.ACC_DB='" & SqlText(txtACCBiaya.Text) & "' " & vbCrLf
        End If
        If txtACCAkum.Text <> "" Then
            sSQL = sSQL & "AND A.ACC_CR='" & SqlText(txtACCAkum.Text) & "' " & vbCrLf
        End If
        ExecuteSQL(sSQL)
        ' The three parameter names pair by position with the three values in sIsi. The date range
        ' appears as dd/MM/yyyy, for example 01/05/2024 - 17/05/2024.
        Dim sNamaForm() As String = New String(2) {"NamaPerusahaan", "RangeTgl", "Judul"}
        Dim sIsi() As String = New String(2) {GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString, dtTgl_d.DateTime.ToString("dd/MM/yyyy") & " - " & dtTgl_s.DateTime.ToString("dd/MM/yyyy"), "LAPORAN JURNAL BERULANG"}
        ' The report reads the rows just staged, filtered by sKriteria to this user, so it shows
        ' only the rows the INSERT produced.
        ShowReportRibbon(Application.StartupPath & "\Report\LFixedUlang.repx", sKriteria, sNamaForm, sIsi, "Print Laporan Fixed Asset", False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub cboTgl_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTgl.SelectedIndexChanged
        ' The label follows which date the print filter uses: the header date for index 0, the
        ' detail period for index 1. Any other index leaves the label unchanged.
        Select Case Me.cboTgl.SelectedIndex
            Case 0
                Me.LabelControl2.Text = "Tanggal"
            Case 1
                Me.LabelControl2.Text = "Periode"
        End Select
    End Sub
End Class
