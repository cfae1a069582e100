' A filter form for the purchase IMEI exchange report. It gathers supplier, invoice, date,
' item-group or item, and warehouse limits, then builds a report filter string and hands it to
' ShowReportRibbon with a date-range caption and the company name. Lookup fields open ShowPrompt,
' and the chosen row comes back in the shared sValues array, indexed by the prompt query's column
' order. EditValueChanged handlers fill the name labels next to the codes. Enter moves focus along
' a fixed chain of fields that ends by pressing the print button.
Imports BELREVEX.CELLULAR

Public Class frmLapTukarSNBeli

    ''' <summary>
    ''' Escapes a value for the SQL text passed to GetFieldValue, bValidFieldValue and GetDataSet.
    ''' It doubles backslashes and single quotes, so O'Ne\x becomes O''Ne\\x.
    ''' </summary>
    Private Function SqlStr(ByVal sValue As String) As String
        Return Replace(Replace(sValue, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Escapes a value for the report filter built in SimpleButton1_Click. Only single quotes are
    ''' doubled and backslashes are left alone, so O'Ne\x becomes O''Ne\x.
    ''' </summary>
    Private Function FilterStr(ByVal sValue As String) As String
        Return Replace(sValue, "'", "''")
    End Function

    ''' <summary>
    ''' Print handler. It checks warehouse access first, then appends each filled filter to
    ''' sKriteria, each joined by AND after the mandatory date clause.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click

        ' The access check runs only when a warehouse is typed, the system is single-branch,
        ' MSYSTEM.MLOGIN_GD is "0", and the user is not ADMINISTRATOR in any letter case. The user
        ' passes with a MLOGIN_GD row for this warehouse or a row with GD 'SG'; otherwise the
        ' report is not opened.
        If txtGD.Text <> "" Then
            If bMultiCabang = False Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If bValidFieldValue("MLOGIN_GD", "UID='" & SqlStr(sUserName) & "' AND GD='" & SqlStr(txtGD.Text) & "'") = False Then
                            If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlStr(sUserName) & "'") = False Then
                                MsgBox("Gudang tidak terdaftar untuk user '" & sUserName & "'", vbInformation, "Perhatian")
                                txtGD.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        End If

        Dim sKriteria As String = ""
        ' The start date is formatted without a time, so it means midnight. The end date gets
        ' 23:59:59, so a range ending on the 31st still includes rows stamped late on the 31st.
        sKriteria &= " [TGL] Between(#" & Format(dtTgl_d.DateTime, "yyyy-MM-dd") & "#, #" & Format(dtTgl_s.DateTime, "yyyy-MM-dd 23:59:59") & "#) " 'Karena di Database Accessnya pake datetime, Jadi jam dan menitnya perlu

        ' Only "from" filled gives an exact match, and both empty gives no supplier filter. Any
        ' other case becomes an inclusive range, so "from" empty with "to" = K returns suppliers
        ' from '' up to K.
        If txtSupp_d.Text <> "" And txtSupp_s.Text = "" Then
            sKriteria &= "AND [SUPPLIER] = '" & FilterStr(txtSupp_d.Text) & "' "

        ElseIf txtSupp_d.Text = "" And txtSupp_s.Text = "" Then
        Else
            sKriteria &= "AND ([SUPPLIER] >= '" & FilterStr(txtSupp_d.Text) & "' AND [SUPPLIER] <= '" & FilterStr(txtSupp_s.Text) & "') "
        End If

        ' Same three cases as the supplier filter, applied to the invoice number.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sKriteria &= " AND [NO_FAKTUR] ='" & FilterStr(txtFaktur_d.Text) & "' "

        ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
        Else
            sKriteria &= " AND ([NO_FAKTUR] >='" & FilterStr(txtFaktur_d.Text) & "' AND [NO_FAKTUR] <='" & FilterStr(txtFaktur_s.Text) & "') "
        End If

        ' An item code takes priority over the group filter. KLP comes from txtKlpBarang as it
        ' stands, which the item prompt fills together with the code.
        If txtKodeBarang.Text <> "" Then
            sKriteria &= " AND [KLP] = '" & FilterStr(txtKlpBarang.Text) & "' AND [KODE] = '" & FilterStr(txtKodeBarang.Text) & "' "
        ElseIf txtKlpBarang.Text <> "" Then
            ' With only a group, its INISIAL is looked up and every group whose INISIAL starts
            ' with it is collected. For example, INISIAL HP matches groups with INISIAL HP and
            ' HPX, giving [KLP] IN ('code1','code2').
            Dim sInisial As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
            Dim DS As New DataSet
            DS = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlStr(sInisial) & "%'")
            ' A group with no INISIAL, or one not in the master, matches only its own code.
            If sInisial <> "" AndAlso DS.Tables("MKLPBARANG").Rows.Count > 0 Then
                sKriteria &= " AND [KLP] IN ( "
                For i = 0 To DS.Tables("MKLPBARANG").Rows.Count - 1
                    sKriteria &= "'" & DS.Tables("MKLPBARANG").Rows(i)("KODE") & "'"
                    ' A comma goes after every code except the last, so three rows give
                    ' 'a','b','c'.
                    If Not i = DS.Tables("MKLPBARANG").Rows.Count - 1 Then sKriteria &= ","
                Next
                sKriteria &= ")"
            Else
                sKriteria &= " AND [KLP] = '" & FilterStr(txtKlpBarang.Text) & "' "
            End If
        End If

        If txtGD.Text <> "" Then
            sKriteria &= " AND [GD] = '" & FilterStr(txtGD.Text) & "' "
        End If

        ' Parameter names in s and values in t are paired by index. Two elements each, from ReDim
        ' s(1).
        Dim s(), t() As String
        ReDim s(1) : ReDim t(1)
        s(0) = "RangeTgl"
        s(1) = "NamaPerusahaan"
        ' The caption uses dd/MM/yyyy, while the filter above uses yyyy-MM-dd.
        t(0) = Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy")
        t(1) = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString

        ' The report layout is loaded from the Report folder under the application's startup path.
        ' The filter and the parameter arrays go in as built above.
        ShowReportRibbon(Application.StartupPath & "\Report\LTukarSNBeli.repx", sKriteria, s, t, "Print Laporan Tukar Imei Pembelian", False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)

    End Sub

    ''' <summary>
    ''' Escape closes the form. Keys pressed inside the editors reach this handler only when the
    ''' form's KeyPreview is on.
    ''' </summary>
    Private Sub frmLapTukarSNBeli_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Assigns the button icons from the main form's image list at indexes 5 and 7. The default
    ''' range runs from the first day of the current month to now, and the store fields are hidden.
    ''' </summary>
    Private Sub frmLapTukarSNBeli_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False

        txtSupp_d.Focus()

    End Sub

    Private Sub frmLapTukarSNBeli_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize

    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The supplier prompt query lists NAMA, KODE, AL1, so sValues(1) is the supplier code.
    ''' </summary>
    Private Sub txtSupp_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_d.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtSupp_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter order: supplier from, supplier to, invoice from, invoice to, date from, date to,
    ''' group, item, warehouse, then store or print. F1 opens the same prompt as the button.
    ''' </summary>
    Private Sub txtSupp_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSupp_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtSupp_d.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the upper supplier bound from column KODE, which is sValues(1).
    ''' </summary>
    Private Sub txtSupp_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_s.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtSupp_s.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter passes focus on to the invoice range; F1 repeats the supplier prompt.
    ''' </summary>
    Private Sub txtSupp_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtSupp_s.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The invoice prompt reads TTUKARSNBELI. sValues(0) is NO_FAKTUR. The fifth argument, written
    ''' as an IIf, equals bAdaToko.
    ''' </summary>
    Private Sub txtFaktur_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.SUPPLIER FROM TTUKARSNBELI A", "TTUKARSNBELI", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200}, New Boolean() {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter goes to the upper invoice bound; F1 repeats the invoice prompt for the lower bound.
    ''' </summary>
    Private Sub txtFaktur_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.SUPPLIER FROM TTUKARSNBELI A", "TTUKARSNBELI", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200}, New Boolean() {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the upper invoice bound from NO_FAKTUR in sValues(0).
    ''' </summary>
    Private Sub txtFaktur_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.SUPPLIER FROM TTUKARSNBELI A", "TTUKARSNBELI", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200}, New Boolean() {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves from the invoice range into the date range.
    ''' </summary>
    Private Sub txtFaktur_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.SUPPLIER FROM TTUKARSNBELI A", "TTUKARSNBELI", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200}, New Boolean() {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter moves from the start date to the end date.
    ''' </summary>
    Private Sub dtTgl_d_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter moves from the end date to the item group field.
    ''' </summary>
    Private Sub dtTgl_s_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKlpBarang.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The group prompt query lists KODE, INISIAL, NAMA, so sValues(0) is the group code. Setting
    ''' the text also refreshes txtNamaKel through EditValueChanged.
    ''' </summary>
    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub


    ''' <summary>
    ''' Enter goes to the item code field; F1 repeats the group prompt.
    ''' </summary>
    Private Sub txtKlpBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The item prompt query lists NAMA, PN, KLP, KODE. Indexes 2, 3 and 0 fill group, code and
    ''' name together, so the printed filter gets a matching KLP and KODE.
    ''' </summary>
    Private Sub txtBrg_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter goes to the warehouse field; F1 repeats the item prompt.
    ''' </summary>
    Private Sub txtBrg_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the warehouse list in the shared sSQL. Rows with TIPE '1' are left out, and a null
    ''' TIPE counts as '0'. Single-branch mode applies the same MLOGIN_GD rules as the print check.
    ''' Multi-branch mode without bAdaToko limits the list to branch sToko. sValues(2) is KODE.
    ''' </summary>
    Private Sub txtGD_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
        If bMultiCabang = False Then
            If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlStr(sUserName) & "'") = False Then sSQL &= "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlStr(sUserName) & "')"
                End If
            End If
        Else
            If bAdaToko = False Then sSQL &= "AND CABANG='" & sToko & "' "
        End If

        If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtGD.Text = sValues(2)
        End If
    End Sub

    ''' <summary>
    ''' Enter goes to the store field when bAdaToko is set, otherwise it prints at once. F1 rebuilds
    ''' the same warehouse query as the button.
    ''' </summary>
    Private Sub txtGD_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko = True Then
                txtToko.Focus()
            Else
                SimpleButton1.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
            If bMultiCabang = False Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlStr(sUserName) & "'") = False Then sSQL &= "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlStr(sUserName) & "')"
                    End If
                End If
            Else
                If bAdaToko = False Then sSQL &= "AND CABANG='" & sToko & "' "
            End If

            If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtGD.Text = sValues(2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on every edit. An unknown or partly typed code gives the "" default, so the name label
    ''' clears.
    ''' </summary>
    Private Sub txtGD_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD.EditValueChanged
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & SqlStr(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' The branch prompt query lists NAMA, KODE, AL1, so sValues(1) is the branch code.
    ''' </summary>
    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter on an empty store field opens the branch prompt instead of printing. A second Enter,
    ''' once the field is filled, runs the print.
    ''' </summary>
    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the upper supplier name; an unknown code clears it via the "" default.
    ''' </summary>
    Private Sub txtSupp_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_s.EditValueChanged
        txtNamaSupp_s.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlStr(txtSupp_s.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Refreshes the lower supplier name the same way.
    ''' </summary>
    Private Sub txtSupp_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_d.EditValueChanged
        txtNamaSupp_d.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlStr(txtSupp_d.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Refreshes the group name, including when the item prompt sets the group.
    ''' </summary>
    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub
End Class
