' Collects criteria for a report of service returns received from suppliers, turns them into one
' filter string and opens the LTerimaReturService report with it. The print handler reads the
' criteria controls at click time, and nothing is kept between clicks. Lookup fields open
' ShowPrompt lists over the supplier, receipt, item group, item, PN, warehouse and branch tables,
' then copy a chosen column back from sValues. EditValueChanged handlers then fetch the matching
' name into a companion box. Enter moves focus from field to field, and the last field in the
' chain triggers the print button, so the form can be filled and printed from the keyboard.
Imports BELREVEX
Public Class frmLapTerimaServiceSupplier
    ''' <summary>
    ''' Each filled criterion appends one clause to sWhere. The date clause is always added first
    ''' and has no leading AND, so every later clause must start with AND. frmProgress2 is shown
    ''' before any lookup or report call runs.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        frmProgress2.Show()
        Dim sWhere As String = ""
        ' Index 0 filters on the receipt date [TGL] and any other index filters on the due date
        ' [JTGL], matching the label set in cboKriteria_SelectedIndexChanged. The upper bound is
        ' given 23:59:59 so rows stamped late on the last day stay inside. With the date alone, a
        ' row at 14:00 on that day would fall outside.
        If cboKriteria.SelectedIndex = 0 Then
            sWhere += " [TGL] Between(#" & Format(dtTgl_d.DateTime, "yyyy-MM-dd") & "#, #" & Format(dtTgl_s.DateTime, "yyyy-MM-dd 23:59:59") & "#) "
        Else
            sWhere += " [JTGL] Between(#" & Format(dtTgl_d.DateTime, "yyyy-MM-dd") & "#, #" & Format(dtTgl_s.DateTime, "yyyy-MM-dd 23:59:59") & "#) "
        End If

        ' There are three cases. If only the first code is filled, the match is exact, so S01
        ' yields AND [SUPP] = 'S01'. If both are empty, nothing is added. Otherwise the two codes
        ' bound an inclusive range compared as strings.
        If txtSupp_d.Text <> "" And txtSupp_s.Text = "" Then
            sWhere += "AND [SUPP] = '" & FilterText(txtSupp_d.Text) & "' "
        ElseIf txtSupp_d.Text = "" And txtSupp_s.Text = "" Then

        Else
            sWhere += "AND [SUPP] >= '" & FilterText(txtSupp_d.Text) & "' AND [SUPP] <= '" & FilterText(txtSupp_s.Text) & "' "
        End If

        ' A lone first receipt number gives only a lower bound, so every receipt number from it
        ' upward is included. With both filled, the range is inclusive at both ends.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sWhere += " AND [NO_FAKTUR] >='" & FilterText(txtFaktur_d.Text) & "' "
        ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then

        Else
            sWhere += " AND [NO_FAKTUR] >='" & FilterText(txtFaktur_d.Text) & "' AND [NO_FAKTUR] <='" & FilterText(txtFaktur_s.Text) & "' "
        End If

        ' With an item code, both the group and the code must match exactly. The item prompt fills
        ' both boxes together, so a picked item always carries its own group.
        If txtKodeBarang.Text <> "" Then
            sWhere += " AND [KLP] = '" & FilterText(txtKlpBarang.Text) & "' AND [KODE] = '" & FilterText(txtKodeBarang.Text) & "' "
        Else
            ' This branch runs only when no item code is given. A chosen group then widens to
            ' every group whose INISIAL begins with that group's INISIAL.
            If txtKlpBarang.Text <> "" Then
                ' The database queries here use SqlText, while values written into the report
                ' filter use FilterText. The two escape differently, so each must stay with its
                ' own target.
                Dim sIni As String = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                Dim ds As New DataSet
                ' For example, if the chosen group has INISIAL AB, groups with INISIAL AB and ABX
                ' both match the LIKE 'AB%' pattern and both of their codes are collected.
                ds = CELLULAR.GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(sIni) & "%'")
                ' When no group row matches, no group clause is added, and the report then covers
                ' all groups.
                If ds.Tables("MKLPBARANG").Rows.Count > 0 Then
                    sWhere += " AND [KLP] IN ( "
                    ' Builds a quoted, comma-separated list with no comma after the last element,
                    ' so three rows A, B and C give [KLP] IN ( 'A','B','C').
                    For i As Integer = 0 To ds.Tables("MKLPBARANG").Rows.Count - 1
                        sWhere = sWhere & "'" & FilterText(ds.Tables("MKLPBARANG").Rows(i).Item("KODE").ToString) & "'"
                        If Not i = ds.Tables("MKLPBARANG").Rows.Count - 1 Then
                            sWhere += ","
                        End If
                    Next
                    sWhere += ")"
                End If
            End If
        End If

        ' The report's rows carry no PN, so the items whose PN matches are listed by group and code;
        ' a % in the first PN makes it a pattern, and the second PN is then ignored.
        If txtPN_d.Text <> "" Or txtPN_s.Text <> "" Then
            ' Only the placeholders @p0 and @p1 go into the query text; both PN texts are passed
            ' to FilterIn as separate values. The report side joins group and code with | in the
            ' same way as CONCAT, so group 01 with code X9 is compared as 01|X9.
            sWhere += " AND " & FilterIn("[KLP] + '|' + [KODE]", "SELECT CONCAT(KLP,'|',KODE) FROM MBARANG WHERE " & IIf(txtPN_d.Text.Contains("%"), "PN LIKE @p0", IIf(txtPN_s.Text = "", "PN=@p0", "PN BETWEEN @p0 AND @p1")), txtPN_d.Text, txtPN_s.Text)
        End If

        If txtGD.Text <> "" Then
            sWhere += " AND [GD] = '" & FilterText(txtGD.Text) & "' "
        End If

        ' Index 1 keeps only rows priced at zero, and any other index adds nothing.
        If cboHargaNol.SelectedIndex = 1 Then sWhere += " AND [HARGA] = 0 "
        ' The report's rows carry no branch, so the branch's receipt numbers are listed.
        If bAdaToko And txtToko.Text <> "" Then sWhere += FilterFakturCabang("TTERIMARETUR2A", txtToko.Text)

        ' The two parameter names pair with the first two values by position. The first is the
        ' date range written as dd/MM/yyyy - dd/MM/yyyy, and the second is the company name read
        ' from MSYSTEM.
        Dim sParam() As String = {"RangeTgl", "NamaPerusahaan"}
        Dim sValues() As String = {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), CELLULAR.GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString, cboSN.SelectedIndex}
        ' The report layout is loaded from the Report folder under the application's startup path.
        ' The SN combo decides the seventh argument: index 0 passes False and any other index
        ' passes True.
        ShowReportRibbon(Application.StartupPath & "\Report\LTerimaReturService.repx", sWhere, sParam, sValues, "Print Laporan Terima Retur Service", False, IIf(cboSN.SelectedIndex = 0, False, True), "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)

    End Sub

    ''' <summary>
    ''' Prepares text that is placed inside quoted strings in database queries. Backslashes are
    ''' doubled before quotes, so a\b'c becomes a\\b''c, which the MySQL-style queries used here
    ''' read back as the original text.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Prepares text for the report filter. Only single quotes are doubled, so O'Neil becomes
    ''' O''Neil and backslashes pass through unchanged.
    ''' </summary>
    Private Function FilterText(ByVal sValue As String) As String
        Return sValue.Replace("'", "''")
    End Function

    Private Sub frmLapTerimaServiceSupplier_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' Sets the button images and the default date range. It shows the branch controls only when
    ''' bAdaToko is set, and puts focus on the first supplier field, where the Enter chain begins.
    ''' </summary>
    Private Sub frmLapTerimaServiceSupplier_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7
        ' DateSerial with day 1 gives the first day of the current month. The end date takes the
        ' current time, and the print handler's 23:59:59 bound stretches it to the end of the day
        ' anyway.
        dtTgl_d.DateTime = DateSerial(Now().Year, Now().Month, 1)
        dtTgl_s.DateTime = Now
        ' The branch controls are hidden first and reshown only when bAdaToko is True. The print
        ' handler also checks bAdaToko before reading txtToko, so a hidden branch field never
        ' filters.
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        If bAdaToko = True Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
        txtSupp_d.Focus()
    End Sub

    Private Sub frmLapTerimaServiceSupplier_Resize(sender As Object, e As EventArgs) Handles Me.Resize

    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The supplier prompt lists NAMA, KODE and AL1 sorted by NAMA, so sValues(1) is the supplier
    ''' code. Setting Text fires txtSupp_d_EditValueChanged, which fills in the name.
    ''' </summary>
    Private Sub txtSupp_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_d.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", _
                   New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                   New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtSupp_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter advances to the upper supplier field. F1 opens the same prompt as the button, so both
    ''' copies must be changed together.
    ''' </summary>
    Private Sub txtSupp_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSupp_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", _
                        New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                        New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtSupp_d.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtSupp_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_s.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", _
                   New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                   New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtSupp_s.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the first receipt-number field.
    ''' </summary>
    Private Sub txtSupp_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", _
                        New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                        New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtSupp_s.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtFaktur_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' Lists receipts from TTERIMARETUR2A. The LEFT JOIN keeps receipts whose supplier code has
        ' no MSUPPLIER row, showing them with an empty name. IFNULL shows the creator when no
        ' editor is recorded. sSQL is assigned just before each prompt, and the same query is
        ' repeated in all four receipt handlers.
        sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK," & _
            "A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TTERIMARETUR2A A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE "
        ' The list is sorted by BUKTI DESC, so the highest receipt numbers come first.
        If ShowPrompt("Prompt Terima Service Supplier", sSQL, "TTERIMARETUR2A", _
                   New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Cetak", "User", "User Edit"}, IIf(bAdaToko = True, False, True), New String() {"BUKTI DESC"}, _
                   New Integer() {150, 100, 100, 200, 60, 150, 150}, New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.TerimaRetur2, "", "") Then
            ' sValues(0) is BUKTI, which is the receipt number aliased in the query.
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK," & _
                "A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TTERIMARETUR2A A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE "
            If ShowPrompt("Prompt Terima Service Supplier", sSQL, "TTERIMARETUR2A", _
                       New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Cetak", "User", "User Edit"}, IIf(bAdaToko = True, False, True), New String() {"BUKTI DESC"}, _
                       New Integer() {150, 100, 100, 200, 60, 150, 150}, New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.TerimaRetur2, "", "") Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK," & _
            "A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TTERIMARETUR2A A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE "
        If ShowPrompt("Prompt Terima Service Supplier", sSQL, "TTERIMARETUR2A", _
                   New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Cetak", "User", "User Edit"}, IIf(bAdaToko = True, False, True), New String() {"BUKTI DESC"}, _
                   New Integer() {150, 100, 100, 200, 60, 150, 150}, New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.TerimaRetur2, "", "") Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter from the upper receipt field goes to the date-criterion combo, then to the
            ' dates, then to the warehouse. The group, item and PN fields sit outside this path
            ' and are reached by mouse or through their own Enter handlers.
            cboKriteria.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK," & _
                "A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TTERIMARETUR2A A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE "
            If ShowPrompt("Prompt Terima Service Supplier", sSQL, "TTERIMARETUR2A", _
                       New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Cetak", "User", "User Edit"}, IIf(bAdaToko = True, False, True), New String() {"BUKTI DESC"}, _
                       New Integer() {150, 100, 100, 200, 60, 150, 150}, New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.TerimaRetur2, "", "") Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub cboKriteria_KeyDown(sender As Object, e As KeyEventArgs) Handles cboKriteria.KeyDown
        If e.KeyCode = Keys.Enter Then dtTgl_d.Focus()
    End Sub

    ''' <summary>
    ''' Keeps the date label in step with the column that the print handler filters, either [TGL] or
    ''' [JTGL].
    ''' </summary>
    Private Sub cboKriteria_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboKriteria.SelectedIndexChanged
        If cboKriteria.SelectedIndex = 0 Then
            LabelControl6.Text = "Tanggal :"
        Else
            LabelControl6.Text = "Jatuh Tempo :"
        End If
    End Sub

    Private Sub dtTgl_d_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter from the end date skips the group, item and PN fields and goes straight to the
    ''' warehouse.
    ''' </summary>
    Private Sub dtTgl_s_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The group prompt is sorted by KODE, and sValues(0) is the group code. Setting Text fires the
    ''' group name lookup.
    ''' </summary>
    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", _
              New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, _
              New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKlpBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", _
              New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, _
              New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The item prompt returns NAMA, PN, KLP and KODE. Indices 2 and 3 fill the group and code that
    ''' the print handler matches together, and index 0 fills the item name. Setting the group text
    ''' also refreshes the group name.
    ''' </summary>
    Private Sub txtBrg_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", _
           New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, _
           New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves from the item code to the first PN field.
    ''' </summary>
    Private Sub txtBrg_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", _
                New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, _
                New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' sValues(0) is the PN. To search by pattern instead, the user types a % into this field by
    ''' hand.
    ''' </summary>
    Private Sub txtPN_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
           New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, _
           New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPN_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
               New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, _
               New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPN_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtPN_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
           New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, _
           New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPN_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter from the upper PN field moves on to the warehouse.
    ''' </summary>
    Private Sub txtPN_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
               New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, _
               New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPN_s.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only warehouses whose TIPE is not '1' are listed, and NULL is read as '0' so warehouses
    ''' without a type still appear. A code typed by hand skips this list, and the print handler
    ''' applies no such limit.
    ''' </summary>
    Private Sub txtGD_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", _
                   New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, _
                   New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtGD.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the SN combo, which in turn leads to the zero-price combo.
    ''' </summary>
    Private Sub txtGD_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboSN.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", _
                   New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, _
                   New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtGD.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Looks up the warehouse name each time the code text changes.
    ''' </summary>
    Private Sub txtGD_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD.EditValueChanged
        txtNamaGD.Text = CELLULAR.GetFieldValue("MGUDANG", "KODE='" & SqlText(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub cboSN_KeyDown(sender As Object, e As KeyEventArgs) Handles cboSN.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboHargaNol.Focus()
        End If
    End Sub

    ''' <summary>
    ''' This is the last step of the keyboard chain. With branches enabled, Enter moves to the
    ''' branch field. Otherwise it prints through PerformClick, which runs the same handler as the
    ''' print button.
    ''' </summary>
    Private Sub cboHargaNol_KeyDown(sender As Object, e As KeyEventArgs) Handles cboHargaNol.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko Then
                txtToko.Focus()
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The branch prompt lists NAMA, KODE and AL1, so sValues(1) is the branch code.
    ''' </summary>
    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                   New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                   New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' F1 always opens the branch prompt. Enter opens it only while the field is empty and prints
    ''' otherwise, so pressing Enter again after choosing a branch prints the report.
    ''' </summary>
    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                   New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                   New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                       New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                       New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the upper supplier's name from MSUPPLIER whenever its code changes, whether the
    ''' code was typed or set by the prompt.
    ''' </summary>
    Private Sub txtSupp_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_s.EditValueChanged
        txtNamaSupp_s.Text = CELLULAR.GetFieldValue("MSUPPLIER", "KODE='" & SqlText(txtSupp_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_d.EditValueChanged
        txtNamaSupp_d.Text = CELLULAR.GetFieldValue("MSUPPLIER", "KODE='" & SqlText(txtSupp_d.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Refreshes the group name whenever the group code changes, including when the item prompt
    ''' sets it.
    ''' </summary>
    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Refreshes the branch name from MCABANG when the branch code changes.
    ''' </summary>
    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = CELLULAR.GetFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtFaktur_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtFaktur_d.EditValueChanged

    End Sub
End Class
