' Builds a per-user fixed-asset report from optional filters: an asset code range, a debit account
' (txtACCBiaya), a credit account (txtACCAkum) and a date range. The date range applies either to
' the asset date or to the period of each schedule line. Account and asset boxes are filled
' through the shared ShowPrompt lookup, which leaves the chosen row in sValues. Each account
' change refreshes the name beside it through GetFieldValue. On print, this user's old rows in
' LFIXEDULANG are deleted, matching rows are copied in under the user's name, and a report layout
' reads them back through a UID filter, so those three steps must run in that order.
Imports BELREVEX.CELLULAR
Public Class frmLapAktivaTetap

    ''' <summary>
    ''' Makes a value fit inside a single-quoted SQL literal by doubling backslashes and single
    ''' quotes, so O'Neil\x becomes O''Neil\\x. Doubling the backslash matters for databases that
    ''' treat a backslash as an escape character inside literals. Every user-typed value placed in
    ''' this form's queries passes through here, except the sWhere filter built in the print
    ''' handler.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        Return Replace(Replace(sValue, "\", "\\"), "'", "''")
    End Function

    Private Sub frmLapAktivaTetap_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both buttons share the main form's image list; indices 5 and 7 choose their icons from
        ' it.
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        ' The default range runs from the first day of the current month to now. On the 17th of a
        ' month, for example, it covers the 1st to the 17th. The time part of dtTgl_s has no
        ' effect, because the print query formats only the date.
        dtTgl_d.DateTime = DateSerial(Year(Now), Month(Now), 1)
        dtTgl_s.DateTime = Now
    End Sub

    Private Sub frmLapAktivaTetap_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the account lookup over MPERKIRAAN. KET is indented by three spaces per level above 1,
    ''' so level 2 gets 3 spaces and level 6 gets 15, and the list reads as a tree. A level outside
    ''' 1 to 6 matches no CASE branch and yields a NULL name. The coded '0' flags are turned into
    ''' readable labels for display only.
    ''' </summary>
    Private Sub txtACCBiaya_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtACCBiaya.ButtonClick
        If ShowPrompt("Prompt Perkiraan", _
                          "SELECT CASE WHEN I_LEVEL=1 THEN KET " & _
                          "WHEN I_LEVEL=2 THEN CONCAT('   ',KET) " & _
                          "WHEN I_LEVEL=3 THEN CONCAT('      ',KET) " & _
                          "WHEN I_LEVEL=4 THEN CONCAT('         ',KET) " & _
                          "WHEN I_LEVEL=5 THEN CONCAT('            ',KET) " & _
                          "WHEN I_LEVEL=6 THEN CONCAT('               ',KET) " & _
                          "END AS KET,KODE,I_LEVEL," & _
                          "CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE," & _
                          "CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN," & _
                          "CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL," & _
                          "CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN " & _
                          "FROM MPERKIRAAN ", "MPERKIRAAN", _
                          New String() {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, _
                          True, _
                          New String() {"KODE"}, _
                          New Integer() {390, 100, 40, 70, 70, 80, 90}, _
                          New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' sValues(1) is KODE because it is the second column of the prompt query. The code is
            ' taken only when CekAccountJurnal accepts it; otherwise the box keeps its previous
            ' value.
            If CekAccountJurnal(sValues(1)) Then
                txtACCBiaya.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Although named after txtAccount1, this handler is wired to txtACCBiaya. It runs on every
    ''' edit, typing included, so the name label follows each keystroke and shows the KET of
    ''' whichever code currently matches.
    ''' </summary>
    Private Sub txtAccount1_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtACCBiaya.EditValueChanged
        txtNamaACCBiaya.Text = GetFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtACCBiaya.Text) & "'", "KET", "")
    End Sub

    ''' <summary>
    ''' The same account lookup as the debit box, with the accepted code going to the credit account
    ''' box instead.
    ''' </summary>
    Private Sub txtACCAkum_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtACCAkum.ButtonClick
        If ShowPrompt("Prompt Perkiraan", _
                          "SELECT CASE WHEN I_LEVEL=1 THEN KET " & _
                          "WHEN I_LEVEL=2 THEN CONCAT('   ',KET) " & _
                          "WHEN I_LEVEL=3 THEN CONCAT('      ',KET) " & _
                          "WHEN I_LEVEL=4 THEN CONCAT('         ',KET) " & _
                          "WHEN I_LEVEL=5 THEN CONCAT('            ',KET) " & _
                          "WHEN I_LEVEL=6 THEN CONCAT('               ',KET) " & _
                          "END AS KET,KODE,I_LEVEL," & _
                          "CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE," & _
                          "CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN," & _
                          "CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL," & _
                          "CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN " & _
                          "FROM MPERKIRAAN ", "MPERKIRAAN", _
                          New String() {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, _
                          True, _
                          New String() {"KODE"}, _
                          New Integer() {390, 100, 40, 70, 70, 80, 90}, _
                          New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            If CekAccountJurnal(sValues(1)) Then
                txtACCAkum.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtACCAkum_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtACCAkum.EditValueChanged
        ' Keeps the credit account's name label in step with its code, the same way the debit box
        ' does.
        txtNamaACCAkum.Text = GetFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtACCAkum.Text) & "'", "KET", "")
    End Sub

    ''' <summary>
    ''' Enter opens the lookup only when the box is empty or its code is not in MPERKIRAAN; a valid
    ''' code moves focus on instead. F1 always opens the lookup. Because Or is used rather than
    ''' OrElse, bValidFieldValue is also queried when the text is empty.
    ''' </summary>
    Private Sub txtACCBiaya_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtACCBiaya.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtACCBiaya.Text = "" Or bValidFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtACCBiaya.Text) & "'") = False Then
                If ShowPrompt("Prompt Perkiraan", _
                          "SELECT CASE WHEN I_LEVEL=1 THEN KET " & _
                          "WHEN I_LEVEL=2 THEN CONCAT('   ',KET) " & _
                          "WHEN I_LEVEL=3 THEN CONCAT('      ',KET) " & _
                          "WHEN I_LEVEL=4 THEN CONCAT('         ',KET) " & _
                          "WHEN I_LEVEL=5 THEN CONCAT('            ',KET) " & _
                          "WHEN I_LEVEL=6 THEN CONCAT('               ',KET) " & _
                          "END AS KET,KODE,I_LEVEL," & _
                          "CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE," & _
                          "CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN," & _
                          "CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL," & _
                          "CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN " & _
                          "FROM MPERKIRAAN ", "MPERKIRAAN", _
                          New String() {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, _
                          True, _
                          New String() {"KODE"}, _
                          New Integer() {390, 100, 40, 70, 70, 80, 90}, _
                          New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    If CekAccountJurnal(sValues(1)) Then
                        txtACCBiaya.Text = sValues(1)
                    End If
                End If
            Else
                ' Enter walks the filters in order: debit account, then credit account, then start
                ' date.
                txtACCAkum.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Perkiraan", _
                          "SELECT CASE WHEN I_LEVEL=1 THEN KET " & _
                          "WHEN I_LEVEL=2 THEN CONCAT('   ',KET) " & _
                          "WHEN I_LEVEL=3 THEN CONCAT('      ',KET) " & _
                          "WHEN I_LEVEL=4 THEN CONCAT('         ',KET) " & _
                          "WHEN I_LEVEL=5 THEN CONCAT('            ',KET) " & _
                          "WHEN I_LEVEL=6 THEN CONCAT('               ',KET) " & _
                          "END AS KET,KODE,I_LEVEL," & _
                          "CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE," & _
                          "CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN," & _
                          "CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL," & _
                          "CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN " & _
                          "FROM MPERKIRAAN ", "MPERKIRAAN", _
                          New String() {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, _
                          True, _
                          New String() {"KODE"}, _
                          New Integer() {390, 100, 40, 70, 70, 80, 90}, _
                          New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                If CekAccountJurnal(sValues(1)) Then
                    txtACCBiaya.Text = sValues(1)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the debit box's key handling for the credit account. A valid code on Enter sends
    ''' focus to the start date, ending the account part of the focus chain.
    ''' </summary>
    Private Sub txtACCAkum_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtACCAkum.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtACCAkum.Text = "" Or bValidFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtACCAkum.Text) & "'") = False Then
                If ShowPrompt("Prompt Perkiraan", _
                          "SELECT CASE WHEN I_LEVEL=1 THEN KET " & _
                          "WHEN I_LEVEL=2 THEN CONCAT('   ',KET) " & _
                          "WHEN I_LEVEL=3 THEN CONCAT('      ',KET) " & _
                          "WHEN I_LEVEL=4 THEN CONCAT('         ',KET) " & _
                          "WHEN I_LEVEL=5 THEN CONCAT('            ',KET) " & _
                          "WHEN I_LEVEL=6 THEN CONCAT('               ',KET) " & _
                          "END AS KET,KODE,I_LEVEL," & _
                          "CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE," & _
                          "CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN," & _
                          "CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL," & _
                          "CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN " & _
                          "FROM MPERKIRAAN ", "MPERKIRAAN", _
                          New String() {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, _
                          True, _
                          New String() {"KODE"}, _
                          New Integer() {390, 100, 40, 70, 70, 80, 90}, _
                          New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    If CekAccountJurnal(sValues(1)) Then
                        txtACCAkum.Text = sValues(1)
                    End If
                End If
            Else
                ' Continues the Enter focus chain from the credit account to the start date.
                dtTgl_d.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Perkiraan", _
                          "SELECT CASE WHEN I_LEVEL=1 THEN KET " & _
                          "WHEN I_LEVEL=2 THEN CONCAT('   ',KET) " & _
                          "WHEN I_LEVEL=3 THEN CONCAT('      ',KET) " & _
                          "WHEN I_LEVEL=4 THEN CONCAT('         ',KET) " & _
                          "WHEN I_LEVEL=5 THEN CONCAT('            ',KET) " & _
                          "WHEN I_LEVEL=6 THEN CONCAT('               ',KET) " & _
                          "END AS KET,KODE,I_LEVEL," & _
                          "CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE," & _
                          "CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN," & _
                          "CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL," & _
                          "CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN " & _
                          "FROM MPERKIRAAN ", "MPERKIRAAN", _
                          New String() {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, _
                          True, _
                          New String() {"KODE"}, _
                          New Integer() {390, 100, 40, 70, 70, 80, 90}, _
                          New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                If CekAccountJurnal(sValues(1)) Then
                    txtACCAkum.Text = sValues(1)
                End If
            End If
        End If
    End Sub

    Private Sub txtKode_d_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKode_d.EditValueChanged

    End Sub

    ''' <summary>
    ''' Lists TFIXEDULANGA rows with JFORM='1', the same restriction the print query uses, so any
    ''' pickable code can appear in the report. sValues(0) is KODE, aliased as BUKTI and ordered by
    ''' it descending. sSQL is shared with the print handler and overwritten on each use, so its
    ''' value only holds right after assignment.
    ''' </summary>
    Private Sub txtKode_d_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKode_d.ButtonClick
        sSQL = "SELECT A.KODE AS BUKTI,A.KET,A.ACC_DB,A.ACC_CR,A.TGL,A.SALDO,A.BULAN FROM TFIXEDULANGA A WHERE JFORM='1'"
        If ShowPrompt("Prompt Aktiva Tetap", sSQL, _
                  "TFIXEDULANGA", New String() {"Kode Aktiva", "Ket.", "Akun Biaya", "Akun Akum.", "Tanggal", "Nilai Perolehan", "Bulan"}, _
                  True, New String() {"BUKTI DESC"}, _
                  New Integer() {150, 150, 120, 120, 120, 120, 60}, _
                  New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKode_d.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' The code boxes answer only F1, with no Enter validation, so a typed code that does not exist
    ''' is passed to the report filter unchanged.
    ''' </summary>
    Private Sub txtKode_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKode_d.KeyDown
        If e.KeyCode = Keys.F1 Then
            sSQL = "SELECT A.KODE AS BUKTI,A.KET,A.ACC_DB,A.ACC_CR,A.TGL,A.SALDO,A.BULAN FROM TFIXEDULANGA A WHERE JFORM='1'"
            If ShowPrompt("Prompt Aktiva Tetap", sSQL, _
                      "TFIXEDULANGA", New String() {"Kode Aktiva", "Ket.", "Akun Biaya", "Akun Akum.", "Tanggal", "Nilai Perolehan", "Bulan"}, _
                      True, New String() {"BUKTI DESC"}, _
                      New Integer() {150, 150, 120, 120, 120, 120, 60}, _
                      New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKode_d.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the upper bound of the code range from the same asset lookup as the lower bound.
    ''' </summary>
    Private Sub txtKode_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKode_s.ButtonClick
        sSQL = "SELECT A.KODE AS BUKTI,A.KET,A.ACC_DB,A.ACC_CR,A.TGL,A.SALDO,A.BULAN FROM TFIXEDULANGA A WHERE JFORM='1'"
        If ShowPrompt("Prompt Aktiva Tetap", sSQL, _
                  "TFIXEDULANGA", New String() {"Kode Aktiva", "Ket.", "Akun Biaya", "Akun Akum.", "Tanggal", "Nilai Perolehan", "Bulan"}, _
                  True, New String() {"BUKTI DESC"}, _
                  New Integer() {150, 150, 120, 120, 120, 120, 60}, _
                  New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKode_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' F1 on the upper-bound box opens the same asset lookup as its button.
    ''' </summary>
    Private Sub txtKode_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKode_s.KeyDown
        If e.KeyCode = Keys.F1 Then
            sSQL = "SELECT A.KODE AS BUKTI,A.KET,A.ACC_DB,A.ACC_CR,A.TGL,A.SALDO,A.BULAN FROM TFIXEDULANGA A WHERE JFORM='1'"
            If ShowPrompt("Prompt Aktiva Tetap", sSQL, _
                      "TFIXEDULANGA", New String() {"Kode Aktiva", "Ket.", "Akun Biaya", "Akun Akum.", "Tanggal", "Nilai Perolehan", "Bulan"}, _
                      True, New String() {"BUKTI DESC"}, _
                      New Integer() {150, 150, 120, 120, 120, 120, 60}, _
                      New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKode_s.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Activated fires each time the form becomes active again, including on return from another
    ''' window, so focus goes back to the first code box each time.
    ''' </summary>
    Private Sub frmLapAktivaTetap_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        txtKode_d.Focus()
    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        ' The progress form is shown before the delete, insert and report steps, which can take a
        ' while.
        frmProgress2.Show()

        Dim sWhere As String
        ' Passed to the report so it reads only this user's rows. It escapes only single quotes,
        ' unlike SqlText, which also doubles backslashes.
        sWhere = "[UID]='" & Replace(sUserName, "'", "''") & "' "

        ' Clearing this user's earlier output first stops rows from an earlier run appearing in
        ' this report. Other users' rows stay untouched because the delete is keyed by UID.
        ExecuteSQL("DELETE FROM LFIXEDULANG WHERE UID='" & SqlText(sUserName) & "'")
        ' Copies one row per schedule line: each asset header (A) is joined to its lines in
        ' TFIXEDULANGB (B). MPERKIRAAN is joined twice to get the debit and credit account names.
        ' The inner joins drop an asset that has no schedule lines, or whose account code has no
        ' MPERKIRAAN row. A NULL TGL_TUTUP is stored as an empty string.
        sSQL = "INSERT INTO LFIXEDULANG(UID,KODE,TGL,KET,ACC_DB,NAMA_DB,ACC_CR,NAMA_CR,SALDO,BULAN,TGL_D,TGL_S,TGL_TUTUP,RECNUM,PERIOD,BIAYA,AKUM,NILAI_BUKU,PERSEN)" & vbCrLf
        sSQL = sSQL & "SELECT '" & SqlText(sUserName) & "',A.KODE,A.TGL,A.KET,A.ACC_DB,C.KET AS NAMA_DB,A.ACC_CR,D.KET AS NAMA_CR,A.SALDO,A.BULAN,A.TGL_D,A.TGL_S," & vbCrLf
        sSQL = sSQL & "IFNULL(A.TGL_TUTUP,'') AS TGL_TUTUP,B.RECNUM,B.PERIOD,B.BIAYA,B.AKUM,B.NILAI_BUKU,B.PERSEN" & vbCrLf
        sSQL = sSQL & "FROM TFIXEDULANGA A" & vbCrLf
        sSQL = sSQL & "INNER JOIN TFIXEDULANGB B ON A.KODE=B.KODE" & vbCrLf
        sSQL = sSQL & "INNER JOIN MPERKIRAAN C ON A.ACC_DB=C.KODE" & vbCrLf
        sSQL = sSQL & "INNER JOIN MPERKIRAAN D ON A.ACC_CR=D.KODE" & vbCrLf
        sSQL = sSQL & "WHERE A.JFORM='1' " & vbCrLf
        ' Index 0 filters on the asset date TGL; any other index filters on each line's PERIOD.
        ' DATE() removes the time part, so the whole end day is included. The '/' in the format
        ' string is replaced by the current culture's date separator.
        If cboTgl.SelectedIndex = 0 Then
            sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
        Else
            sSQL = sSQL & "AND DATE(B.PERIOD) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
        End If


        ' A start code alone matches that one asset exactly. Start and end together give an
        ' inclusive string BETWEEN, where 'A10' sorts before 'A9'. An end code with no start code
        ' adds no code filter at all.
        If txtKode_d.Text <> "" And txtKode_s.Text = "" Then
            sSQL = sSQL & "AND A.KODE='" & SqlText(txtKode_d.Text) & "' " & vbCrLf
        ElseIf txtKode_d.Text <> "" And txtKode_s.Text <> "" Then
            sSQL = sSQL & "AND A.KODE BETWEEN '" & SqlText(txtKode_d.Text) & "' AND '" & SqlText(txtKode_s.Text) & "' " & vbCrLf
        End If
        ' An empty account box means no restriction on that column; a filled box must match
        ' exactly.
        If txtACCBiaya.Text <> "" Then
            sSQL = sSQL & "AND A.ACC_DB='" & SqlText(txtACCBiaya.Text) & "' " & vbCrLf
        End If
        If txtACCAkum.Text <> "" Then
            sSQL = sSQL & "AND A.ACC_CR='" & SqlText(txtACCAkum.Text) & "' " & vbCrLf
        End If
        ExecuteSQL(sSQL)

        ' The names and values are matched by position, so NamaPerusahaan gets the company name
        ' and RangeTgl the range shown as dd/MM/yyyy. The company name is read from MSYSTEM with
        ' an empty condition.
        Dim sN(2), sV(2) As String
        sN = New String() {"NamaPerusahaan", "RangeTgl", "Judul"}
        sV = New String() {GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString, _
                           dtTgl_d.DateTime.ToString("dd/MM/yyyy") & " - " & dtTgl_s.DateTime.ToString("dd/MM/yyyy"), _
                           "LAPORAN AKTIVA TETAP"}
        ' The layout file is loaded from the Report folder beside the executable. sWhere limits it
        ' to the rows this run has just inserted for the current user.
        ShowReportRibbon(Application.StartupPath & "\Report" & "\LFixedUlang.repx", sWhere, sN, sV, "Print Laporan Fixed Asset", _
                         False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    ''' <summary>
    ''' Switches the date label so it names the field the print query filters on: index 0 shows
    ''' Tanggal and index 1 shows Periode.
    ''' </summary>
    Private Sub cboTgl_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTgl.SelectedIndexChanged
        Select Case cboTgl.SelectedIndex
            Case 0
                LabelControl2.Text = "Tanggal"
            Case 1
                LabelControl2.Text = "Periode"
        End Select
    End Sub
End Class
