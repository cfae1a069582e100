' Builds a per-user report on the TPOTONGNOTA2A header and TPOTONGNOTA2B detail records, filtered
' by date, customer, document number, item or item group, warehouse and salesman. The report
' button first deletes the current user's rows from LPOTNOTA_SERVICE. It then inserts the filtered
' join into that table and opens a report layout that reads only that user's rows. The lookup
' fields are filled from ShowPrompt through the shared sValues array. Each field's
' EditValueChanged handler then shows the matching name through GetFieldValue. The query text is
' built in the shared sSQL variable, which the document-number prompts also overwrite.
Imports BELREVEX.CELLULAR

Public Class frmLapPotongNota2Pelanggan

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        frmProgress2.Show()
        ' Clearing this user's earlier snapshot first keeps rows from a previous run out of the
        ' report, which selects by UID alone.
        Call ExecuteSQL("DELETE FROM LPOTNOTA_SERVICE WHERE UID='" & SqlText(sUserName) & "'")
        Dim sFieldGroup As String = ""
        ' The chosen grouping becomes SORT1 for every inserted row; the last option groups by a
        ' constant empty string, so all rows fall into one group.
        Select Case rgTotal.SelectedIndex
            Case 0 : sFieldGroup = "C.NAMA"
            ' The salesman join is a LEFT JOIN, so rows without a matching salesman group under
            ' '-' rather than NULL.
            Case 1 : sFieldGroup = "IFNULL(D.NAMA,'-')"
            Case 2 : sFieldGroup = "A.NO_FAKTUR"
            Case 3 : sFieldGroup = "A.REF"
            Case 4 : sFieldGroup = "DATE(A.TGL)"
            Case 5 : sFieldGroup = "B.NAMA"
            Case 6 : sFieldGroup = "''"
        End Select
        ' The INSERT column list and the SELECT list below must stay in the same order, since
        ' columns are matched by position.
        sSQL = "INSERT INTO LPOTNOTA_SERVICE(UID,SORT1,SORT2,SORT3,SORT4,NO_FAKTUR,TGL,REF,RELASI,NRELASI,SALESMAN,NSALESMAN,AL1,AL2,TELP,KET,USER_NAME,SN,KLP,KODE,NAMA,KERUSAKAN,NO_RETUR,REF_RETUR,TGL_RETUR,NILAI_RETUR,GD) " & vbCrLf
        sSQL = sSQL & "SELECT '" & SqlText(sUserName) & "' AS UID," & sFieldGroup & " AS SORT1,'' AS SORT2,'' AS SORT3,'' AS SORT4,A.NO_FAKTUR,A.TGL,A.REF,A.PELANGGAN AS RELASI,C.NAMA AS NRELASI,IFNULL(A.SALESMAN,'') AS SALESMAN,IFNULL(D.NAMA,'') AS NSALESMAN," & vbCrLf
        sSQL = sSQL & "C.AL1,C.AL2,C.TELP,A.KET,A.USER_NAME,B.SN,B.KLP,B.KODE,B.NAMA,B.KERUSAKAN,B.NO_RETUR,B.REF_RETUR,B.TGL_RETUR,B.NILAI_RETUR,B.GD " & vbCrLf
        ' The INNER JOIN to MPELANGGAN drops any header whose customer code has no master row,
        ' while the LEFT JOIN keeps headers without a salesman.
        sSQL = sSQL & "FROM TPOTONGNOTA2A A INNER JOIN TPOTONGNOTA2B B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE LEFT JOIN MSALESMAN D ON A.SALESMAN=D.KODE " & vbCrLf
        ' DATE() strips the time part, so the range is inclusive of whole days; a record at 23:59
        ' on the end date is still included.
        sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' "
        ' Only a start code gives an exact match, and both empty gives no filter. Any other case
        ' uses BETWEEN, so an end code alone such as 'C050' yields BETWEEN '' AND 'C050', which
        ' means every code up to C050.
        If txtPelanggan.Text <> "" And txtPelanggan_s.Text = "" Then
            sSQL = sSQL & "AND A.PELANGGAN='" & SqlText(txtPelanggan.Text) & "' " & vbCrLf
        ElseIf txtPelanggan.Text = "" And txtPelanggan_s.Text = "" Then
        Else
            sSQL = sSQL & "AND A.PELANGGAN BETWEEN '" & SqlText(txtPelanggan.Text) & "' AND '" & SqlText(txtPelanggan_s.Text) & "' " & vbCrLf
        End If
        ' The document-number range follows the same three cases as the customer range.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sSQL = sSQL & "AND A.NO_FAKTUR='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
        ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
        Else
            sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' " & vbCrLf
        End If
        ' An item code takes precedence over the group filter. It is matched together with the
        ' group field, which the item prompt fills with the item's own group.
        If txtKodeBarang.Text <> "" Then
            sSQL = sSQL & "AND B.KLP='" & SqlText(txtKlpBarang.Text) & "' AND B.KODE='" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
        ElseIf txtKlpBarang.Text <> "" Then
            ' Without an item, the group's INISIAL is looked up and every group whose INISIAL
            ' starts with it is included. For example, inisial 'A' matches groups with 'A' and
            ' 'AB'.
            Dim sInisial As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
            Dim ds1 As New DataSet
            ds1 = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(sInisial) & "%'")
            ' If no group matches, no group condition is added and all groups pass.
            If ds1.Tables("MKLPBARANG").Rows.Count > 0 Then
                sSQL = sSQL & "AND B.KLP IN ( "
                For i As Integer = 0 To ds1.Tables("MKLPBARANG").Rows.Count - 1
                    sSQL = sSQL & "'" & SqlText(ds1.Tables("MKLPBARANG").Rows(i)("KODE").ToString) & "'"
                    ' A comma is written after every code except the last, giving IN ('K1','K2').
                    If i <> ds1.Tables("MKLPBARANG").Rows.Count - 1 Then sSQL = sSQL & ","
                Next
                sSQL = sSQL & ") " & vbCrLf
            End If
        End If
        If txtGD.Text <> "" Then sSQL = sSQL + "AND B.GD='" & SqlText(txtGD.Text) & "' " & vbCrLf
        If txtSalesman.Text <> "" Then sSQL = sSQL + "AND A.SALESMAN='" & SqlText(txtSalesman.Text) & "' " & vbCrLf
        ' The insert runs before the report opens, because the report reads the rows this
        ' statement writes.
        ExecuteSQL(sSQL)
        Dim sFilter, sField() As String, sValue() As String
        ' This is a report filter expression rather than MySQL, so quotes are escaped by doubling
        ' instead of through SqlText.
        sFilter = "[UID]='" & Replace(sUserName, "'", "''") & "' "
        ' The two arrays are parallel: each sField name is paired with the sValue at the same
        ' index.
        ReDim sField(1) : ReDim sValue(1)
        sField(0) = "RangeTgl" : sValue(0) = dtTgl_d.DateTime.ToString("dd/MM/yyyy") & " s.d " & dtTgl_s.DateTime.ToString("dd/MM/yyyy")
        sField(1) = "NamaPerusahaan" : sValue(1) = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString
        ' The cboSN selection is passed as a flag: the first entry gives False and any other entry
        ' gives True.
        ShowReportRibbon(Application.StartupPath & "\Report\LPotongNotaServicePelanggan.repx", sFilter, sField, sValue, "Print Laporan Potong Nota Service Pelanggan", False, IIf(cboSN.SelectedIndex = 0, False, True), "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1.0, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    ''' <summary>
    ''' A Nothing value becomes an empty string, and MySqlHelper.EscapeString escapes quotes and
    ''' backslashes. The result can only be placed inside single-quoted literals, as every caller
    ''' here does.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(sValue, ""))
    End Function

    Private Sub frmLapPotongNota2Pelanggan_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Enter is turned into a Tab keystroke, so fields can be walked through with Enter.
        If e.KeyCode = Keys.Escape Then Me.Close() Else If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub

    Private Sub frmLapPotongNota2Pelanggan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2 : SimpleButton1.ImageIndex = 5 : SimpleButton2.ImageList = frmUtama.ToolbarImageList2 : SimpleButton2.ImageIndex = 7
        ' The default range runs from the first day of the current month to now.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1) : dtTgl_s.DateTime = Now
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtPelanggan_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan.ButtonClick
        ' ShowPrompt returns True when a row is picked. sValues then holds that row's columns in
        ' query order, so index 1 is KODE.
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then txtPelanggan.Text = sValues(1)
    End Sub
    Private Sub txtPelanggan_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan.KeyDown
        If e.KeyCode = Keys.F1 Then If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then txtPelanggan.Text = sValues(1)
    End Sub
    Private Sub txtPelanggan_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan.EditValueChanged
        ' The name label is refreshed on every edit, so a partially typed code shows whatever
        ' GetFieldValue returns for it.
        txtNamaPelanggan.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub txtPelanggan_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then txtPelanggan_s.Text = sValues(1)
    End Sub
    Private Sub txtPelanggan_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_s.KeyDown
        If e.KeyCode = Keys.F1 Then If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then txtPelanggan_s.Text = sValues(1)
    End Sub
    Private Sub txtPelanggan_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_s.EditValueChanged
        txtNamaPelanggan_s.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSalesman_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        ' Only active salesmen are offered, matching the AKTIF=1 condition used when showing the
        ' name.
        If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE FROM MSALESMAN WHERE AKTIF=1", "MSALESMAN", {"Nama", "Kode"}, False, {"NAMA"}, {250, 100}, {True, True}, ModulGlobal.enumMaster.SALESMAN, ModuleProject.eJTrans.Master, "", "") = True Then txtSalesman.Text = sValues(1)
    End Sub

    Private Sub txtSalesman_EditValueChanged(sender As Object, e As EventArgs) Handles txtSalesman.EditValueChanged
        ' The name appears only for active salesmen, but the report filter on A.SALESMAN does not
        ' check AKTIF.
        txtNamaSalesman.Text = GetFieldValue("MSALESMAN", "KODE='" & SqlText(txtSalesman.Text) & "' AND AKTIF=1", "NAMA", "").ToString
    End Sub

    Private Sub txtSalesman_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSalesman.KeyDown
        If e.KeyCode = Keys.F1 Then If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE FROM MSALESMAN WHERE AKTIF=1", "MSALESMAN", {"Nama", "Kode"}, False, {"NAMA"}, {250, 100}, {True, True}, ModulGlobal.enumMaster.SALESMAN, ModuleProject.eJTrans.Master, "", "") = True Then txtSalesman.Text = sValues(1)
    End Sub

    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        ' Here KODE is the first selected column, so the group code is taken from index 0.
        If ShowPrompt("Prompts Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", {"Kode", "Inisial", "Kelompok Barang"}, False, {"KODE"}, {100, 100, 300}, {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then txtKlpBarang.Text = sValues(0)
    End Sub
    Private Sub txtKlpBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlpBarang.KeyDown
        ' Enter jumps straight to the item code field instead of sending Tab.
        If e.KeyCode = Keys.Enter Then txtKodeBarang.Focus() Else If e.KeyCode = Keys.F1 Then If ShowPrompt("Prompts Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", {"Kode", "Inisial", "Kelompok Barang"}, False, {"KODE"}, {100, 100, 300}, {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then txtKlpBarang.Text = sValues(0)
    End Sub

    Private Sub txtBrg_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        ' Picking an item fills the group, code and name from columns 2, 3 and 0. This gives the
        ' item filter a group that matches the item.
        If ShowPrompt("Prompts Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", {"Nama", "PN", "Kelompok", "Kode"}, False, {"NAMA"}, {230, 150, 100, 120}, {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then txtKlpBarang.Text = sValues(2) : txtKodeBarang.Text = sValues(3) : txtNamaBarang.Text = sValues(0)
    End Sub

    Private Sub txtBrg_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeBarang.KeyDown
        ' Enter moves focus to the warehouse field.
        If e.KeyCode = Keys.Enter Then txtGD.Focus() Else If e.KeyCode = Keys.F1 Then If ShowPrompt("Prompts Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", {"Nama", "PN", "Kelompok", "Kode"}, False, {"NAMA"}, {230, 150, 100, 120}, {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then txtKlpBarang.Text = sValues(2) : txtKodeBarang.Text = sValues(3) : txtNamaBarang.Text = sValues(0)
    End Sub

    Private Sub txtGD_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        ' Warehouses whose TIPE is '1' are left out, and a NULL TIPE is treated as '0', so those
        ' warehouses are listed.
        If ShowPrompt("Prompts Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", {"Kode", "Daftar Gudang"}, True, {"KODE"}, {100, 230}, {True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then txtGD.Text = sValues(0)
    End Sub

    Private Sub txtGD_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD.KeyDown
        ' Enter in the last filter field runs the report, as the report button does.
        If e.KeyCode = Keys.Enter Then SimpleButton1.PerformClick() Else If e.KeyCode = Keys.F1 Then If ShowPrompt("Prompts Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", {"Kode", "Daftar Gudang"}, True, {"KODE"}, {100, 230}, {True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then txtGD.Text = sValues(0)
    End Sub

    Private Sub txtGD_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD.EditValueChanged
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & SqlText(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtFaktur_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' This reuses the shared sSQL; the report button starts its own query with a fresh
        ' assignment, so the prompt text does not leak into it. Headers are listed newest document
        ' first, and index 0 is NO_FAKTUR.
        sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TPOTONGNOTA2A A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE "
        If ShowPrompt("Prompt Potong Nota Pelanggan", sSQL, "TPOTONGNOTA2A", {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Cetak", "User", "User Edit"}, True, {"BUKTI DESC"}, {150, 100, 100, 200, 60, 150, 150}, {True, True, True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.PotongNota2, "", "") = True Then txtFaktur_d.Text = sValues(0)
    End Sub

    Private Sub txtFaktur_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        ' This is the same document prompt as for the start field, and it fills the end of the
        ' range.
        sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TPOTONGNOTA2A A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE "
        If ShowPrompt("Prompt Potong Nota Pelanggan", sSQL, "TPOTONGNOTA2A", {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Cetak", "User", "User Edit"}, True, {"BUKTI DESC"}, {150, 100, 100, 200, 60, 150, 150}, {True, True, True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.PotongNota2, "", "") = True Then txtFaktur_s.Text = sValues(0)
    End Sub

End Class
