' Builds and prints a report of items returned from external service within a date range. Clicking
' print clears the LKEMBALISERVICE work table and refills it with one INSERT ... SELECT. That
' query joins the return header and detail rows with the supplier and employee names, and narrows
' them by the form's date, supplier, invoice and item fields. The report layout opens only after
' the refill. Each lookup box opens ShowPrompt by button, F1 or sometimes Enter, and copies a
' column of the chosen row from sValues by index. Its EditValueChanged handler then fills the
' matching name box.
Imports BELREVEX.CELLULAR

Public Class frmLapKembaliExternal

    ''' <summary>
    ''' Doubles each backslash and each single quote so a typed value stays inside its quoted SQL
    ''' literal. For example, A'B\C becomes A''B\\C, so a trailing backslash cannot swallow the
    ''' closing quote.
    ''' </summary>
    Private Function SqlStr(ByVal sValue As String) As String
        Return Replace(Replace(sValue, "\", "\\"), "'", "''")
    End Function

    Private Sub createTempTable()
        ' Every run first empties the work table, so the report shows only rows matching the
        ' current filters.
        ExecuteSQL("DELETE FROM LKEMBALISERVICE")

        ' sSQL is also written by the invoice prompts, so the statement is rebuilt here from
        ' scratch rather than appended to.
        sSQL = "INSERT INTO LKEMBALISERVICE " & vbCrLf
        sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.SUPP,C.NAMA AS NSUPP,A.TEKNISI,D.NAMA AS NTEKNISI,A.KET,B.KLP,B.KODE,B.SN,B.SN2,B.NAMA,B.GD,B.KE_GD,B.BIAYA " & vbCrLf
        sSQL = sSQL & "FROM TKEMBALISERVICEA A " & vbCrLf
        sSQL = sSQL & "INNER JOIN TKEMBALISERVICEB B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
        sSQL = sSQL & "INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE " & vbCrLf
        sSQL = sSQL & "INNER JOIN MKARYAWAN D ON A.TEKNISI=D.KODE " & vbCrLf
        ' DATE() drops the time part, and BETWEEN includes both ends. With the default range (the
        ' first of the month to now), entries made later today are still included.
        sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
        ' There are three supplier cases. Only "from" filled gives an exact match, both empty
        ' gives no filter, and any other case uses BETWEEN. With only "to" filled, the range runs
        ' from '' to that code, which takes every code sorting at or below it.
        If txtSupplier_d.Text <> "" And txtSupplier_s.Text = "" Then
            sSQL = sSQL & "AND A.SUPP = '" & SqlStr(txtSupplier_d.Text) & "' " & vbCrLf
        ElseIf txtSupplier_d.Text = "" And txtSupplier_s.Text = "" Then
        Else
            sSQL = sSQL & "AND A.SUPP BETWEEN '" & SqlStr(txtSupplier_d.Text) & "' AND '" & SqlStr(txtSupplier_s.Text) & "' " & vbCrLf
        End If

        ' Unlike the supplier filter, a lone "from" invoice number is open-ended (>=). The
        ' comparison is textual, so numbers order by their characters.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sSQL = sSQL & " AND A.NO_FAKTUR>='" & SqlStr(txtFaktur_d.Text) & "' " & vbCrLf
        ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
        Else
            sSQL = sSQL & " AND A.NO_FAKTUR BETWEEN '" & SqlStr(txtFaktur_d.Text) & "' AND '" & SqlStr(txtFaktur_s.Text) & "' " & vbCrLf
        End If

        ' An item code takes priority and matches the exact group and code pair. If the group box
        ' is empty, B.KLP must equal ''.
        If txtKodeBarang.Text <> "" Then
            sSQL = sSQL & "AND B.KLP='" & SqlStr(txtKlpBarang.Text) & "' AND B.KODE='" & SqlStr(txtKodeBarang.Text) & "' " & vbCrLf
        ElseIf txtKlpBarang.Text <> "" Then
            ' The group's INISIAL is read before the existence check. If the group is not found,
            ' the empty default is never used, because the else branch matches the group code
            ' directly.
            Dim strInisial As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
            If bValidFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'") Then
                ' A known group widens to every group whose INISIAL starts with its own. For
                ' example, INISIAL HP also takes groups with INISIAL HPA or HP2.
                sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlStr(strInisial) & "%')" & vbCrLf
            Else
                sSQL = sSQL & "AND B.KLP='" & SqlStr(txtKlpBarang.Text) & "' " & vbCrLf
            End If
        End If

        ' The statement runs once, after all filters are appended.
        ExecuteSQL(sSQL)
    End Sub
    ''' <summary>
    ''' The progress form is shown before the table rebuild, which can take a while on wide date
    ''' ranges.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim sFilter As String
        Dim arrstrRptPar() As String
        Dim arrstrRptVal() As String
        sFilter = ""
        frmProgress2.Show()
        ' The work table must be refilled before the report opens, so the report reads this
        ' selection.
        Call createTempTable()

        arrstrRptPar = New String() {"RangeTgl", "NamaPerusahaan"}
        ' Parameter names and values pair by position. RangeTgl becomes dd/MM/yyyy s.d dd/MM/yyyy,
        ' and NamaPerusahaan is read from MSYSTEM with an empty condition.
        arrstrRptVal = New String() {dtTgl_d.DateTime.ToString("dd/MM/yyyy") & " s.d " & dtTgl_s.DateTime.ToString("dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
        ' The layout file is found under the Report folder beside the executable. sFilter is
        ' empty, so no extra filter is passed and the report relies on the work table's contents.
        ShowReportRibbon(Application.StartupPath & "\Report\LKembaliExternal.repx", sFilter, arrstrRptPar, arrstrRptVal, "Print Laporan Kembali External Service", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub frmLapKembaliExternal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' KeyPreview is on, so this runs before the focused control's own KeyDown. Enter becomes
        ' Tab to move to the next field, except in the group box, which handles Enter itself.
        If e.KeyCode = Windows.Forms.Keys.Escape Then Me.Close()
        ' SendKeys adds a Tab keystroke, so focus moves as if the user had pressed Tab.
        If e.KeyCode = Windows.Forms.Keys.Enter AndAlso Not txtKlpBarang.ContainsFocus Then
            SendKeys.Send("{TAB}")
            Exit Sub
        End If
    End Sub

    Private Sub frmLapKembaliExternal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both buttons take their icons from the main form's image list, indices 5 and 7.
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        ' The default range runs from the first day of the current month to the current moment.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub
    Private Sub txtSupplier_d_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupplier_d.ButtonClick
        ' The prompt's columns are NAMA, KODE, AL1, so sValues(1) is the supplier code. Setting
        ' Text fires EditValueChanged, which fills the name box.
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtSupplier_d.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupplier_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupplier_d.KeyDown
        ' F1 opens the same supplier prompt as the edit button.
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtSupplier_d.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtSupplier_d_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSupplier_d.EditValueChanged
        ' When no supplier matches, the lookup returns the "" default, so the name box is cleared
        ' rather than left stale.
        txtNamaSupplier_d.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlStr(txtSupplier_d.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupplier_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupplier_s.ButtonClick
        ' This is the same supplier prompt as for the "from" box, writing the code into the "to"
        ' box.
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtSupplier_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupplier_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupplier_s.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1 on the "to" supplier box opens the same prompt.
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtSupplier_s.Text = sValues(1)
            End If
        End If
    End Sub
    Private Sub txtSupplier_s_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSupplier_s.EditValueChanged
        ' The "to" name box clears on no match, like the "from" one.
        txtNamaSupplier_s.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlStr(txtSupplier_s.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub txtFaktur_d_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' This overwrites the shared sSQL. createTempTable starts it again with a fresh
        ' assignment, so the leftover text does not reach the report query.
        sSQL = "SELECT A.NO_FAKTUR,A.SN,A.GD,A.TGL,IFNULL(B.NAMA,'') AS NAMA,A.NILAI_PR FROM TPOTONGNOTASERVICE A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE"
        ' The list is sorted newest first by NO_FAKTUR DESC. sValues(0) is NO_FAKTUR, the first
        ' selected column. The fifth argument is bAdaToko passed through as a Boolean.
        If ShowPrompt("Prompt Potong Nota Service", sSQL, "TPOTONGNOTASERVICE", New String() {"No. Faktur", "IMEI", "Gudang", "Tanggal", "Supplier", "Nilai PR"}, CBool(IIf(bAdaToko = False, False, True)), New String() {"NO_FAKTUR DESC"}, New Integer() {150, 100, 80, 100, 200, 120}, New Boolean() {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub
    Private Sub txtFaktur_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        sSQL = "SELECT A.NO_FAKTUR,A.SN,A.GD,A.TGL,IFNULL(B.NAMA,'') AS NAMA,A.NILAI_PR FROM TPOTONGNOTASERVICE A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE"
        ' This is the same invoice prompt, filling the "to" invoice box.
        If ShowPrompt("Prompt Potong Nota Service", sSQL, "TPOTONGNOTASERVICE", New String() {"No. Faktur", "IMEI", "Gudang", "Tanggal", "Supplier", "Nilai PR"}, CBool(IIf(bAdaToko = False, False, True)), New String() {"NO_FAKTUR DESC"}, New Integer() {150, 100, 80, 100, 200, 120}, New Boolean() {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKodeBarang_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKodeBarang.EditValueChanged
        ' The name is looked up by the group and code pair, so the same code under another group
        ' gives no name.
        txtNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" & SqlStr(txtKlpBarang.Text) & "' AND KODE='" & SqlStr(txtKodeBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKlpBarang_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKlpBarang.EditValueChanged
        ' An unknown group code clears the group name box through the "" default.
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub txtKlpBarang_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        ' The columns are KODE, INISIAL, NAMA, so sValues(0) is the group code.
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtKlpBarang.Text = sValues(0)
        End If

    End Sub
    Private Sub txtKlpBarang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter opens the prompt when the group is empty or not found. Otherwise focus jumps
            ' to the item code box. The form-level handler skips this box, so this is the only
            ' Enter handling here.
            If txtKlpBarang.Text = "" Or Not bValidFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'") Then
                If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                    txtKlpBarang.Text = sValues(0)
                End If
            Else
                txtKodeBarang.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 always opens the prompt, even when the current group is valid.
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub
    Private Sub txtBrg_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        ' When a group is entered, the item list is limited to it. Otherwise every item is listed.
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & SqlStr(txtKlpBarang.Text) & "'", "") & " ", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            ' The group is set before the code so that the code's EditValueChanged lookup uses the
            ' new group. The name is then taken straight from the chosen row.
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub
    Private Sub txtBrg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter opens the prompt only when the code is empty or the group and code pair does
            ' not exist. Focus moves on through the form-level Tab, not from here.
            If txtKodeBarang.Text = "" Or Not bValidFieldValue("MBARANG", "KLP='" & SqlStr(txtKlpBarang.Text) & "' AND KODE='" & SqlStr(txtKodeBarang.Text) & "'") Then
                If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & SqlStr(txtKlpBarang.Text) & "'", "") & " ", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                    txtKlpBarang.Text = sValues(2)
                    txtKodeBarang.Text = sValues(3)
                    txtNamaBarang.Text = sValues(0)
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 always opens the item prompt and copies group, code and name from columns 2, 3
            ' and 0.
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & SqlStr(txtKlpBarang.Text) & "'", "") & " ", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub
End Class
