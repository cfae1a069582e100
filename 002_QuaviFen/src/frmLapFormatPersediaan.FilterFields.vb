' Drives the filter panel of a stock report: lookup prompts and Enter-key focus chains fill the
' item, part-number, warehouse, branch and supplier fields, and edit-change handlers show the
' matching names. Each lookup goes through ModulGlobal.ShowPrompt, and the chosen row is read back
' from ModulGlobal.sValues by the position of each column in the prompt's SELECT. TglHariIni then
' empties LPersediaanAkhir and refills it from STATUS_SN joined to MBARANG, narrowed by whichever
' fields are filled. The warehouse prompts build their query in the shared sSQL field, which
' TglHariIni shadows with a local of the same name. Field values and the user name pass through
' EscapeSql before they are placed in SQL text.
Imports BELREVEX.CELLULAR
Partial Public Class frmLapFormatPersediaan
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Enter jumps to the first warehouse field. F1 lists items with columns NAMA, PN, KLP, KODE,
    ''' so sValues(2) is the group and sValues(3) the code. The group is written before the code
    ''' because txtKodeBarang_EditValueChanged looks the name up by both. In the reverse order, that
    ''' lookup would pair the new code with the old group. txtNamaBarang is then set from the prompt
    ''' row anyway.
    ''' </summary>
    Private Sub txtBrg_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ModulGlobal.ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtKlpBarang.Text = ModulGlobal.sValues(2)
                txtKodeBarang.Text = ModulGlobal.sValues(3)
                txtNamaBarang.Text = ModulGlobal.sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the upper part-number bound. F1 picks a PN from MBARANG into the lower bound,
    ''' because sValues(0) is the PN column.
    ''' </summary>
    Private Sub txtPN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ModulGlobal.ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPN_d.Text = ModulGlobal.sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same PN prompt as F1 on txtPN_d, opened from the editor's button instead of the key.
    ''' </summary>
    Private Sub txtPN_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        If ModulGlobal.ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPN_d.Text = ModulGlobal.sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter continues to the warehouse range. F1 fills the upper PN bound from the same prompt.
    ''' </summary>
    Private Sub txtPN_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ModulGlobal.ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPN_s.Text = ModulGlobal.sValues(0)
            End If
        End If
    End Sub

    Private Sub txtPN_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If ModulGlobal.ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPN_s.Text = ModulGlobal.sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the upper warehouse bound. F1 builds the warehouse list in the shared sSQL
    ''' field and leaves out warehouses with TIPE '1'; a NULL TIPE counts as '0'.
    ''' </summary>
    Private Sub txtGD_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGD_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
            ' In single-branch mode, when MSYSTEM's MLOGIN_GD setting reads "0", a user other than
            ' ADMINISTRATOR (compared upper-case) who has no MLOGIN_GD row with GD='SG' sees only
            ' the warehouses listed for them in MLOGIN_GD. In multi-branch mode without bAdaToko,
            ' the list is limited to branch sToko.
            If Not bMultiCabang Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        ' The base query ends in a space, so each appended clause can start
                        ' directly with AND.
                        If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & EscapeSql(sUserName) & "'") Then sSQL = sSQL & "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & EscapeSql(sUserName) & "')"
                    End If
                End If
            Else
                If Not bAdaToko Then sSQL = sSQL & "AND CABANG='" & EscapeSql(sToko) & "' "
            End If
            ' The prompt's SELECT order is NAMA, AL1, KODE, so sValues(2) is the warehouse code.
            If ModulGlobal.ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", New String() {"Nama", "Alamat", "Kode"}, True, New String() {"KODE"}, New Integer() {250, 230, 100}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtGD_d.Text = ModulGlobal.sValues(2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Button form of the F1 lookup in txtGD_d_KeyDown, with the same access rules and the same
    ''' result column.
    ''' </summary>
    Private Sub txtGD_d_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD_d.ButtonClick
        sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
        If Not bMultiCabang Then
            If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & EscapeSql(sUserName) & "'") Then sSQL = sSQL & "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & EscapeSql(sUserName) & "')"
                End If
            End If
        Else
            If Not bAdaToko Then sSQL = sSQL & "AND CABANG='" & EscapeSql(sToko) & "' "
        End If
        If ModulGlobal.ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", New String() {"Nama", "Alamat", "Kode"}, True, New String() {"KODE"}, New Integer() {250, 230, 100}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtGD_d.Text = ModulGlobal.sValues(2)
        End If
    End Sub

    ''' <summary>
    ''' Same warehouse query and access rules, but it fills the upper bound txtGD_s.
    ''' </summary>
    Private Sub txtGD_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD_s.ButtonClick
        sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
        If Not bMultiCabang Then
            If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & EscapeSql(sUserName) & "'") Then sSQL = sSQL & "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & EscapeSql(sUserName) & "')"
                End If
            End If
        Else
            If Not bAdaToko Then sSQL = sSQL & "AND CABANG='" & EscapeSql(sToko) & "' "
        End If
        If ModulGlobal.ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", New String() {"Nama", "Alamat", "Kode"}, True, New String() {"KODE"}, New Integer() {250, 230, 100}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtGD_s.Text = ModulGlobal.sValues(2)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the date field. F1 repeats the warehouse lookup for the upper bound.
    ''' </summary>
    Private Sub txtGD_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGD_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
            If Not bMultiCabang Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & EscapeSql(sUserName) & "'") Then sSQL = sSQL & "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & EscapeSql(sUserName) & "')"
                    End If
                End If
            Else
                If Not bAdaToko Then sSQL = sSQL & "AND CABANG='" & EscapeSql(sToko) & "' "
            End If
            If ModulGlobal.ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", New String() {"Nama", "Alamat", "Kode"}, True, New String() {"KODE"}, New Integer() {250, 230, 100}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtGD_s.Text = ModulGlobal.sValues(2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The Enter chain continues from the date to the serial-number choice and then to the price
    ''' choice.
    ''' </summary>
    Private Sub dtTgl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboSN.Focus()
        End If
    End Sub

    Private Sub cboSN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSN.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboTampilHarga.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Last step of the Enter chain. With bAdaToko the branch field still follows; otherwise Enter
    ''' runs SimpleButton1 as if it were clicked.
    ''' </summary>
    Private Sub cboTampilHarga_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboTampilHarga.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko Then
                txtToko.Focus()
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    Private Sub txtToko_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' Branch prompt columns are NAMA, KODE, AL1, so sValues(1) is the branch code.
        If ModulGlobal.ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter on an empty branch opens the prompt instead of moving on. Only a filled branch
    ''' triggers SimpleButton1.
    ''' </summary>
    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ModulGlobal.ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ModulGlobal.ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the item name from both group and code whenever the code changes. A change of
    ''' group alone does not refresh this name.
    ''' </summary>
    Private Sub txtKodeBarang_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKodeBarang.EditValueChanged
        txtNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'", "NAMA", "")
    End Sub

    Private Sub txtKlpBarang_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & EscapeSql(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Shows the warehouse name for the lower bound; txtGD_s has its own matching handler below.
    ''' </summary>
    Private Sub txtGD_d_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGD_d.EditValueChanged
        txtNamaGD_d.Text = GetFieldValue("MGUDANG", "KODE='" & EscapeSql(txtGD_d.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtGD_s_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGD_s.EditValueChanged
        txtNamaGD_s.Text = GetFieldValue("MGUDANG", "KODE='" & EscapeSql(txtGD_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtToko_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & EscapeSql(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' The name filled in here is what TglHariIni compares with STATUS_SN.NRELASI, so the supplier
    ''' filter depends on this lookup.
    ''' </summary>
    Private Sub txtSupp_d_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSupp_d.EditValueChanged
        txtNamaSupp_d.Text = GetFieldValue("MSUPPLIER", "KODE='" & EscapeSql(txtSupp_d.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_d_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_d.ButtonClick
        ' Supplier prompt columns are NAMA, KODE, AL1. sValues(1) is the code, and setting it then
        ' updates txtNamaSupp_d.
        If ModulGlobal.ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtSupp_d.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupp_d.KeyDown
        If e.KeyCode = Keys.Enter Then
        ElseIf e.KeyCode = Keys.F1 Then
            If ModulGlobal.ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtSupp_d.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds LPersediaanAkhir for the report. The DELETE runs before anything else, so an error
    ''' raised later leaves the table empty and only the message is shown.
    ''' </summary>
    Private Sub TglHariIni()
        Try
            frmProgress2.Show()

            ExecuteSQL("DELETE FROM LPersediaanAkhir")
            Dim sOrder_1 As String = "''"
            Dim sOrder_2 As String = "''"
            ' The first checked box among CheckEdit0–3 picks the SORT1 expression, and among
            ' CheckEdit4–7 the SORT2 expression. With none checked, the literal '' gives every row
            ' the same sort key.
            If CheckEdit0.Checked Then
                sOrder_1 = "MBARANG.NAMA"
            ElseIf CheckEdit1.Checked Then
                sOrder_1 = "MBARANG.PN"
            ElseIf CheckEdit2.Checked Then
                sOrder_1 = "(SELECT NAMA FROM MKLPBARANG WHERE KODE=A.KLP)"
            ElseIf CheckEdit3.Checked Then
                ' Warehouse sort text is code, ' - ', then name. A code with no MGUDANG row sorts
                ' as, for example, 'G01 - '.
                sOrder_1 = "CONCAT(A.GD,' - ',IFNULL((SELECT NAMA FROM MGUDANG WHERE KODE=A.GD),''))"
            End If
            If CheckEdit4.Checked Then
                sOrder_2 = "MBARANG.NAMA"
            ElseIf CheckEdit5.Checked Then
                sOrder_2 = "MBARANG.PN"
            ElseIf CheckEdit6.Checked Then
                sOrder_2 = "(SELECT NAMA FROM MKLPBARANG WHERE KODE=A.KLP)"
            ElseIf CheckEdit7.Checked Then
                sOrder_2 = "CONCAT(A.GD,' - ',IFNULL((SELECT NAMA FROM MGUDANG WHERE KODE=A.GD),''))"
            End If
            Dim sSQL As String = ""
            ' Marked-up price. JMARKUP=0 treats MARKUP as a percent, so HARGA 1000 with MARKUP 10
            ' gives 1100. Any other JMARKUP adds MARKUP as an amount, giving 1010.
            Dim sHarga2 As String = "CASE WHEN MBARANG.JMARKUP=0 THEN A.HARGA+(A.HARGA*(MBARANG.MARKUP/100)) ELSE A.HARGA+MBARANG.MARKUP END"
            ' INSERT ... SELECT matches columns by position, not by alias. A.HARGA lands in
            ' STD_BELI, the marked-up price in HARGA_BELI and A.NRELASI in RELASI, and each row
            ' gets QTY, TRACKING and JUMLAH of 1. A new column must be added at the same place in
            ' both lists.
            sSQL = "INSERT INTO LPERSEDIAANAKHIR(MK,KLP,KODE,NAMA,STD_BELI,STD_JUAL,QTY,SATUAN,TRACKING,JUMLAH,GD,INPOS,SN,BUKTI,RELASI,HARGA_BELI,SORT1,SORT2,TGL) " & vbCrLf
            sSQL = sSQL & "SELECT A.MK,A.KLP,A.KODE,MBARANG.NAMA,A.HARGA,MBARANG.HJUAL AS STD_JUAL,1 AS QTY,MBARANG.SATUAN,1 AS TRACKING,1 AS JUMLAH,A.GD," & vbCrLf
            ' Only STATUS_SN rows with MK='M' are taken. The inner join drops rows whose KLP/KODE
            ' have no MBARANG entry.
            sSQL = sSQL & "A.INPOS,A.SN,A.BUKTI,A.NRELASI," & sHarga2 & " AS HARGA," & sOrder_1 & " AS SORT1," & sOrder_2 & " AS SORT2,A.TGL FROM STATUS_SN A INNER JOIN MBARANG ON A.KLP=MBARANG.KLP AND A.KODE=MBARANG.KODE WHERE A.MK='M'" & vbCrLf
            ' Item filters apply in priority order: a PN filter ignores the item code and group,
            ' and an item code skips the group-only branch.
            If txtPN_d.Text <> "" Then
                ' A PN containing % is used as a LIKE pattern, and the upper bound is then
                ' ignored.
                If txtPN_d.Text.Contains("%") Then
                    sSQL = sSQL & "AND MBARANG.PN LIKE '" & EscapeSql(txtPN_d.Text) & "' " & vbCrLf
                Else
                    ' Both bounds are inclusive and are compared as strings. An empty txtPN_s
                    ' takes txtPN_d alone.
                    sSQL = sSQL & "AND MBARANG.PN BETWEEN '" & EscapeSql(txtPN_d.Text) & "' AND '" & EscapeSql(If(txtPN_s.Text = "", txtPN_d.Text, txtPN_s.Text)) & "' " & vbCrLf
                End If
            Else
                If txtKodeBarang.Text <> "" Then
                    ' The code filter also uses txtKlpBarang, since an item is identified by group
                    ' and code together.
                    sSQL = sSQL & "AND A.KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND A.KODE='" & EscapeSql(txtKodeBarang.Text) & "' " & vbCrLf
                Else
                    If txtKlpBarang.Text <> "" Then
                        ' The group filter widens to subgroups by using the group's INISIAL as a
                        ' prefix. For example, INISIAL '01' takes every group whose INISIAL starts
                        ' with 01, such as 0102. If no group matches, no group clause is added.
                        Dim sSubKode As String = GetFieldValue("MKLPBARANG", "KODE='" & EscapeSql(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                        Dim myDs As New DataSet
                        myDs = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & EscapeSql(sSubKode) & "%'")
                        If myDs.Tables("MKLPBARANG").Rows.Count > 0 Then
                            sSQL = sSQL & " AND A.KLP IN ( "
                            ' Builds 'K1','K2',... and skips the comma after the last row.
                            For n As Integer = 0 To myDs.Tables("MKLPBARANG").Rows.Count - 1
                                sSQL = sSQL & "'" & myDs.Tables("MKLPBARANG").Rows(n).Item("KODE") & "'"
                                If n <> myDs.Tables("MKLPBARANG").Rows.Count - 1 Then sSQL = sSQL & ","
                            Next
                            sSQL = sSQL & ")"
                        End If
                    End If
                End If
            End If
            ' Warehouse range: a lower bound alone gives equality, both bounds give an inclusive
            ' string BETWEEN, and an upper bound alone adds no clause.
            If txtGD_d.Text <> "" And txtGD_s.Text = "" Then
                sSQL = sSQL & "AND A.GD='" & EscapeSql(txtGD_d.Text) & "' " & vbCrLf
            ElseIf txtGD_d.Text <> "" And txtGD_s.Text <> "" Then
                sSQL = sSQL & "AND A.GD BETWEEN '" & EscapeSql(txtGD_d.Text) & "' AND '" & EscapeSql(txtGD_s.Text) & "' " & vbCrLf
            End If
            If txtSupp_d.Text <> "" Then
                ' NRELASI is compared with the supplier name in txtNamaSupp_d, not with the code
                ' typed in txtSupp_d.
                sSQL = sSQL & "AND A.NRELASI='" & EscapeSql(txtNamaSupp_d.Text) & "' " & vbCrLf
            End If
            ExecuteSQL(sSQL)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Index 0 clears and disables the date. Any other choice sets it to the current date and time
    ''' and enables it.
    ''' </summary>
    Private Sub cboTgl_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTgl.SelectedIndexChanged
        If cboTgl.SelectedIndex = 0 Then
            dtTgl.Text = ""
            dtTgl.Enabled = False
        Else
            dtTgl.DateTime = Now()
            dtTgl.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Prepares a value for a single-quoted SQL literal. Backslashes are doubled, because
    ''' MySQL-style literals treat backslash as an escape, and single quotes are doubled, so it's\x
    ''' becomes it''s\\x. A value of Nothing is returned as Nothing.
    ''' </summary>
    Private Function EscapeSql(ByVal sValue As String) As String
        If sValue Is Nothing Then Return sValue
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

End Class
