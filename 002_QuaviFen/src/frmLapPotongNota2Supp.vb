' Builds and shows a supplier "potong nota" service report for the current user.
' SimpleButton1_Click deletes the user's old rows from LPOTNOTA_SERVICE, then inserts joined rows
' from TPOTONGNOTA1A, TPOTONGNOTA1B and MSUPPLIER. The rows are filtered by date, supplier,
' invoice, item group or code, and warehouse, and the report opens filtered on that UID. The other
' handlers fill the filter boxes through ShowPrompt, reading the chosen row from sValues by column
' position, and show the matching master name when a code changes. The delete must run before the
' insert, because the report sees every row stored under the user's UID.
Imports BELREVEX

Public Class frmLapPotongNota2Supp

    ''' <summary>
    ''' Escapes text for a single-quoted SQL literal. Nothing becomes an empty string, each quote is
    ''' doubled and each backslash is doubled. For example, O'Neil becomes O''Neil and A\B becomes
    ''' A\\B. The backslash step matters because the queries use MySQL functions such as IFNULL and
    ''' DATE_FORMAT, and MySQL reads a backslash in a literal as an escape.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        Return If(value, "").Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        frmProgress2.Show()
        ' Clears only this user's rows. The report filter matches on UID alone, so without this
        ' delete the rows from earlier runs would be printed again together with the new ones.
        CELLULAR.ExecuteSQL("DELETE FROM LPOTNOTA_SERVICE WHERE UID='" & SqlText(sUserName) & "'")
        Dim sSort As String = ""
        ' Picks the SQL expression stored in SORT1, the report's grouping and sorting key. Case 5
        ' stores an empty literal, so every row gets the same key.
        Select Case rgTotal.SelectedIndex
            Case 0
                sSort = "C.NAMA"
            Case 1
                sSort = "A.NO_FAKTUR"
            Case 2
                sSort = "A.REF"
            Case 3
                sSort = "DATE(A.TGL)"
            Case 4
                sSort = "B.NAMA"
            Case 5
                sSort = "''"
        End Select

        ' The INSERT column list and the SELECT list below are matched by position. Adding or
        ' moving a column in one list needs the same change in the other. SORT2 to SORT4, SALESMAN
        ' and NSALESMAN are filled with empty strings.
        CELLULAR.sSQL = "INSERT INTO LPOTNOTA_SERVICE(UID,SORT1,SORT2,SORT3,SORT4,NO_FAKTUR,TGL,REF,RELASI,NRELASI,SALESMAN,NSALESMAN,AL1,AL2,TELP,KET,USER_NAME,SN,KLP,KODE,NAMA,KERUSAKAN,NO_RETUR,REF_RETUR,TGL_RETUR,NILAI_RETUR,GD) " & vbCrLf
        CELLULAR.sSQL += "SELECT '" & SqlText(sUserName) & "' AS UID," & sSort & " AS SORT1,'' AS SORT2,'' AS SORT3,'' AS SORT4,A.NO_FAKTUR,A.TGL,A.REF,A.SUPP AS RELASI,C.NAMA AS NRELASI,'' AS SALESMAN,'' AS NSALESMAN," & vbCrLf
        CELLULAR.sSQL += "C.AL1,C.AL2,C.TELP,A.KET,A.USER_NAME,B.SN,B.KLP,B.KODE,B.NAMA,B.KERUSAKAN,B.NO_RETUR,B.REF_RETUR,B.TGL_RETUR,B.NILAI_RETUR,B.GD " & vbCrLf
        CELLULAR.sSQL += "FROM TPOTONGNOTA1A A INNER JOIN TPOTONGNOTA1B B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE " & vbCrLf
        ' Both ends are inclusive. DATE() drops the time part of TGL, so rows stamped late on the
        ' end day are still included.
        CELLULAR.sSQL += "WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' "
        ' Three cases. If only the from box is filled, the supplier must equal it. If both boxes
        ' are empty, no supplier filter is added. Otherwise BETWEEN is used. With only the to box
        ' filled, for example S05, this gives BETWEEN '' AND 'S05', which takes every code up to
        ' S05.
        If txtSupplier_d.Text <> "" And txtSupplier_s.Text = "" Then
            CELLULAR.sSQL += "AND A.SUPP='" & SqlText(txtSupplier_d.Text) & "' " & vbCrLf
        ElseIf txtSupplier_d.Text = "" And txtSupplier_s.Text = "" Then
        Else
            CELLULAR.sSQL += "AND A.SUPP BETWEEN '" & SqlText(txtSupplier_d.Text) & "' AND '" & SqlText(txtSupplier_s.Text) & "' " & vbCrLf
        End If
        ' Same three-way rule as the supplier filter, applied to invoice numbers.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            CELLULAR.sSQL += "AND A.NO_FAKTUR='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
        ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
        Else
            CELLULAR.sSQL += "AND A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' " & vbCrLf
        End If
        ' An item code takes precedence and is matched together with its group. A group on its own
        ' is widened into a list of related groups in the next branch.
        If txtKodeBarang.Text <> "" Then
            CELLULAR.sSQL += "AND B.KLP = '" & SqlText(txtKlpBarang.Text) & "' AND B.KODE = '" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
        ElseIf txtKlpBarang.Text <> "" Then
            ' Reads the chosen group's INISIAL, then collects every group whose INISIAL starts
            ' with it. For example, a group with INISIAL AB also brings in groups with INISIAL
            ' ABC. If no groups are returned, no group condition is added.
            Dim hitung As String = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
            Dim ds As New DataSet
            ds = CELLULAR.GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(hitung) & "%'")
            If ds.Tables("MKLPBARANG").Rows.Count > 0 Then
                CELLULAR.sSQL += "AND B.KLP IN ( "
                For b As Integer = 0 To ds.Tables("MKLPBARANG").Rows.Count - 1
                    ' Commas go between the codes but not after the last one. Three codes A, B and
                    ' C give IN ( 'A','B','C').
                    CELLULAR.sSQL = CStr(CELLULAR.sSQL & "'" & ds.Tables("MKLPBARANG").Rows(b).Item("KODE") & "'")
                    If b <> ds.Tables("MKLPBARANG").Rows.Count - 1 Then
                        CELLULAR.sSQL += ","
                    End If
                Next
                CELLULAR.sSQL += ") " & vbCrLf
            End If
        End If
        ' The warehouse filter is an exact match and is added only when a code is entered.
        If txtGD.Text <> "" Then
            CELLULAR.sSQL += "AND B.GD='" & SqlText(txtGD.Text) & "' " & vbCrLf
        End If
        ' The finished statement is run once. The report then reads what this insert stored under
        ' the user's UID.
        CELLULAR.ExecuteSQL(CELLULAR.sSQL)

        Dim sFilter As String
        ' param and value are paired by index. RangeTgl becomes the from and to dates as
        ' dd/MM/yyyy joined by "s.d". NamaPerusahaan is read from MSYSTEM with no condition.
        sFilter = "[UID]='" & SqlText(sUserName) & "' "
        Dim param() As String = {"RangeTgl", "NamaPerusahaan"}
        Dim value() As String = {dtTgl_d.DateTime.ToString("dd/MM/yyyy") & " s.d " & dtTgl_s.DateTime.ToString("dd/MM/yyyy"), CELLULAR.GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
        ' cboSN index 0 passes False to this flag and any other index passes True.
        ShowReportRibbon(Application.StartupPath & "\Report\LPotongNotaServiceSupplier.repx", sFilter, param, value, "Print Laporan Potong Nota Service Supplier", False, CBool(IIf(cboSN.SelectedIndex = 0, False, True)), "", "", Nothing, Nothing, eJTrans.Master, "", False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    ''' <summary>
    ''' Escape closes the form. Enter is turned into Tab so focus moves to the next field.
    ''' </summary>
    Private Sub frmLapPotongNota2Supp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub frmLapPotongNota2Supp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        ' Defaults the range to run from the first day of the current month up to now.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' sValues(1) is KODE, following the prompt query's column order NAMA, KODE, AL1. Setting Text
    ''' triggers the EditValueChanged handler, which fills in the supplier name.
    ''' </summary>
    Private Sub txtSupplier_d_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupplier_d.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", _
                      New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                      New Integer() {250, 100, 230}, New Boolean() {True, True, True}, _
                      enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtSupplier_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' F1 opens the same supplier lookup as the edit button.
    ''' </summary>
    Private Sub txtSupplier_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupplier_d.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", _
                          New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                          New Integer() {250, 100, 230}, New Boolean() {True, True, True}, _
                          enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtSupplier_d.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the supplier name for the typed code. The name is left empty when no supplier matches.
    ''' </summary>
    Private Sub txtSupplier_d_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSupplier_d.EditValueChanged
        txtNamaSupplier_d.Text = CELLULAR.GetFieldValue("MSUPPLIER", "KODE='" & SqlText(txtSupplier_d.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Same lookup as the from box, writing into the to box of the range.
    ''' </summary>
    Private Sub txtSupplier_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupplier_s.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", _
                      New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                      New Integer() {250, 100, 230}, New Boolean() {True, True, True}, _
                      enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtSupplier_s.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' F1 opens the same lookup as the edit button of the to box.
    ''' </summary>
    Private Sub txtSupplier_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupplier_s.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", _
                          New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                          New Integer() {250, 100, 230}, New Boolean() {True, True, True}, _
                          enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtSupplier_s.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Name display for the to box, empty when the code is not found.
    ''' </summary>
    Private Sub txtSupplier_s_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSupplier_s.EditValueChanged
        txtNamaSupplier_s.Text = CELLULAR.GetFieldValue("MSUPPLIER", "KODE='" & SqlText(txtSupplier_s.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Writes the lookup query into the shared CELLULAR.sSQL. SimpleButton1_Click rebuilds that
    ''' value from scratch, so this does not affect the report. sValues(0) is BUKTI, the invoice
    ''' number, and the list is sorted by BUKTI descending.
    ''' </summary>
    Private Sub txtFaktur_d_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        CELLULAR.sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TPOTONGNOTA1A A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE "
        If ShowPrompt("Prompt Potong Nota Supplier", CELLULAR.sSQL, "TPOTONGNOTA1A", _
                       New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Cetak", "User", "User Edit"}, True, New String() {"BUKTI DESC"}, _
                    New Integer() {150, 100, 100, 200, 60, 150, 150}, New Boolean() {True, True, True, True, True, True, True}, _
                    enumMaster.BUKAN_MASTER, eJTrans.PotongNota1, "", "") = True Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Same invoice lookup as the from box, filling the to box of the range.
    ''' </summary>
    Private Sub txtFaktur_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        CELLULAR.sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TPOTONGNOTA1A A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE "
        If ShowPrompt("Prompt Potong Nota Supplier", CELLULAR.sSQL, "TPOTONGNOTA1A", _
                       New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Cetak", "User", "User Edit"}, True, New String() {"BUKTI DESC"}, _
                    New Integer() {150, 100, 100, 200, 60, 150, 150}, New Boolean() {True, True, True, True, True, True, True}, _
                    enumMaster.BUKAN_MASTER, eJTrans.PotongNota1, "", "") = True Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Shows the group name, empty when the code is unknown.
    ''' </summary>
    Private Sub txtKlpBarang_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' sValues(0) is KODE, the first column of the prompt query.
    ''' </summary>
    Private Sub txtKlpBarang_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompts Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", _
                      New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, _
                      New Integer() {100, 100, 300}, New Boolean() {True, True, True}, _
                      enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves focus to the item code box. F1 opens the group lookup.
    ''' </summary>
    Private Sub txtKlpBarang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompts Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", _
                          New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, _
                          New Integer() {100, 100, 300}, New Boolean() {True, True, True}, _
                          enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Choosing an item fills the group, code and name together: sValues(2) is KLP, 3 is KODE and 0
    ''' is NAMA. This keeps the KLP and KODE pair consistent for the item filter in
    ''' SimpleButton1_Click.
    ''' </summary>
    Private Sub txtBrg_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompts Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", _
                      New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, _
                      New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, _
                      enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves focus to the warehouse box. F1 opens the item lookup.
    ''' </summary>
    Private Sub txtBrg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompts Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", _
                          New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, _
                          New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, _
                          enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtGD_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        ' Warehouses whose TIPE is '1' are left out. A null TIPE counts as '0', so those
        ' warehouses are listed.
        If ShowPrompt("Prompts Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", _
             New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, _
             New Integer() {100, 230}, New Boolean() {True, True}, _
             enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtGD.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter on the last field runs the report directly, through the same handler as the print
    ''' button.
    ''' </summary>
    Private Sub txtGD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            SimpleButton1.PerformClick()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompts Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", _
             New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, _
             New Integer() {100, 230}, New Boolean() {True, True}, _
             enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtGD.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the warehouse name, empty when the code is not found.
    ''' </summary>
    Private Sub txtGD_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGD.EditValueChanged
        txtNamaGD.Text = CELLULAR.GetFieldValue("MGUDANG", "KODE='" & SqlText(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub


End Class
