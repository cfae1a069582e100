' Lists serial numbers (column SN) from purchase invoices, with the invoice number, date, item
' name, price and supplier name. The list can be filtered by date, supplier range, invoice range,
' item group or code, PN range, warehouse and free search text. Each filter editor is filled by
' typing or by a ShowPrompt lookup, opened from the editor button or with F1; the chosen row comes
' back in the shared sValues array. Enter moves focus along fixed chains that end at the warehouse
' field, and Enter there runs the search button. RefreshGrid builds the SQL in the shared sSQL
' with parameters, fills a new DataTable and binds it to the grid, which can be exported to an
' .xls file.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports System.Drawing.Color
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Public Class frmDaftarImeiBeliGrid
    ''' <summary>
    ''' Result rows bound to grdGrid. RefreshGrid replaces this table and the adapter and command
    ''' builder below on every call. No method in this form writes changes back through them.
    ''' </summary>
    Private dtRetail As DataTable
    Private daRetail As MySqlDataAdapter
    Private cbRetail As MySqlCommandBuilder
    ''' <summary>
    ''' Checks warehouse access, then appends one condition for each filled filter to a fixed
    ''' four-table join, fills the grid and shows any error in a message box.
    ''' </summary>
    Private Sub RefreshGrid()
        ' The access check runs only when a warehouse is entered, bMultiCabang is off,
        ' MSYSTEM.MLOGIN_GD reads "0" and the user is not ADMINISTRATOR in any letter case. These
        ' are the same conditions that narrow the warehouse prompt to the user's own warehouses.
        ' On failure the grid keeps its old contents.
        If Not txtGD.Text = "" Then
            If Not bMultiCabang Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If Not sUserName.ToUpper = "ADMINISTRATOR" Then
                        If Not bValidFieldValue("MLOGIN_GD", "UID='" & MySqlHelper.EscapeString(sUserName) & "' AND GD='" & MySqlHelper.EscapeString(txtGD.Text) & "'") Then
                            MsgBox("Gudang tidak terdaftar untuk user '" & sUserName & "'", vbInformation, "Perhatian")
                            txtGD.Focus()
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If
        Try
            Dim params As New List(Of MySqlParameter)
            ' All joins are inner, so a serial appears only if its purchase line, item master row
            ' and supplier all exist. There is one row per serial, so a line with three serials
            ' gives three rows, each with the same HARGA.
            sSQL = "SELECT A.NO_FAKTUR,A.TGL,B.NAMA,B.HARGA,C.SN,D.NAMA AS SUPPLIER FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR " & _
                    "INNER JOIN MBARANG ON B.KLP=MBARANG.KLP AND B.KODE=MBARANG.KODE " &
                    "INNER JOIN TBELIC C ON B.RECNUM=C.RECNUM_BARANG " &
                    "INNER JOIN MSUPPLIER D ON A.SUPP=D.KODE " & vbCrLf
            ' The range includes both ends and compares only the date part of A.TGL, so purchases
            ' late on dtTgl_s still count. If the start date is after the end date, no rows come
            ' back.
            sSQL = sSQL & "WHERE (DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "') " & vbCrLf
            ' Range rule used for supplier, invoice and PN: only "from" set gives equality, both
            ' empty adds nothing, and anything else uses BETWEEN. With from "" and to "S050", the
            ' filter becomes BETWEEN '' AND 'S050', which takes every code up to S050.
            If txtSupp_d.Text <> "" And txtSupp_s.Text = "" Then
                sSQL = sSQL & "AND A.SUPP = @supp_d " & vbCrLf
                params.Add(New MySqlParameter("@supp_d", txtSupp_d.Text))
            ElseIf txtSupp_d.Text = "" And txtSupp_s.Text = "" Then
                'tak perlu where condition
            Else
                sSQL = sSQL & "AND (A.SUPP BETWEEN @supp_d AND @supp_s) " & vbCrLf
                params.Add(New MySqlParameter("@supp_d", txtSupp_d.Text))
                params.Add(New MySqlParameter("@supp_s", txtSupp_s.Text))
            End If
            ' Same from/to rule as the supplier range, applied to invoice numbers.
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & " AND A.NO_FAKTUR=@faktur_d " & vbCrLf
                params.Add(New MySqlParameter("@faktur_d", txtFaktur_d.Text))
            ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
                'skip
            Else
                sSQL = sSQL & " AND (A.NO_FAKTUR BETWEEN @faktur_d AND @faktur_s) " & vbCrLf
                params.Add(New MySqlParameter("@faktur_d", txtFaktur_d.Text))
                params.Add(New MySqlParameter("@faktur_s", txtFaktur_s.Text))
            End If
            ' An item code filters on group and code together, and the group comes from
            ' txtKlpBarang. The item prompt fills both fields.
            If txtKodeBarang.Text <> "" Then
                sSQL = sSQL & " AND B.KLP = @klp AND B.KODE = @kode " & vbCrLf
                params.Add(New MySqlParameter("@klp", txtKlpBarang.Text))
                params.Add(New MySqlParameter("@kode", txtKodeBarang.Text))
            ElseIf txtKlpBarang.Text <> "" Then
                Dim sTemp = GetFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                Dim ds As New DataSet
                ds = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & MySqlHelper.EscapeString(sTemp) & "%'")
                If sTemp <> "" AndAlso ds.Tables("MKLPBARANG").Rows.Count > 0 Then
                    ' The IN list is written as quoted KODE literals from the lookup result, with
                    ' a comma after every one except the last.
                    sSQL &= " AND B.KLP IN ( "
                    For i As Integer = 0 To ds.Tables("MKLPBARANG").Rows.Count - 1
                        sSQL &= "'" & ds.Tables("MKLPBARANG").Rows(i)("KODE") & "'"
                        If i <> ds.Tables("MKLPBARANG").Rows.Count - 1 Then
                            sSQL &= ","
                        End If
                    Next
                    sSQL &= ")" & vbCrLf
                Else
                    ' Used when the group has no INISIAL or the prefix lookup finds nothing: plain
                    ' group equality.
                    sSQL &= " AND B.KLP = @klp " & vbCrLf
                    params.Add(New MySqlParameter("@klp", txtKlpBarang.Text))
                End If
            End If
            ' A "%" in the PN "from" value switches equality to LIKE, so "AB%" matches every PN
            ' starting with AB.
            If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                If txtPN_d.Text.Contains("%") Then
                    sSQL = sSQL & " AND MBARANG.PN LIKE @pn_d " & vbCrLf
                Else
                    sSQL = sSQL & " AND MBARANG.PN=@pn_d " & vbCrLf
                End If
                params.Add(New MySqlParameter("@pn_d", txtPN_d.Text))
            ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                'skip
            Else
                ' When both PN values are set and "from" contains "%", only the LIKE condition is
                ' applied and the "to" value has no effect.
                If txtPN_d.Text.Contains("%") Then
                    sSQL = sSQL & " AND MBARANG.PN LIKE @pn_d " & vbCrLf
                    params.Add(New MySqlParameter("@pn_d", txtPN_d.Text))
                Else
                    sSQL = sSQL & " AND (MBARANG.PN BETWEEN @pn_d AND @pn_s) " & vbCrLf
                    params.Add(New MySqlParameter("@pn_d", txtPN_d.Text))
                    params.Add(New MySqlParameter("@pn_s", txtPN_s.Text))
                End If
            End If
            ' The warehouse is matched on the purchase line (B.GD), not on the invoice header.
            If txtGD.Text <> "" Then
                sSQL = sSQL & " AND B.GD = @gd " & vbCrLf
                params.Add(New MySqlParameter("@gd", txtGD.Text))
            End If
            ' Free search matches a substring of either the serial or the item name, because the
            ' text is wrapped in "%" on both sides. One parameter serves both LIKE terms.
            If txtCari.Text <> "" Then
                sSQL = sSQL & "AND (C.SN LIKE @cari OR B.NAMA LIKE @cari)" & vbCrLf
                params.Add(New MySqlParameter("@cari", "%" & txtCari.Text & "%"))
            End If
            sSQL += "ORDER BY B.NAMA "
            ' Parameters are attached to the adapter's select command after construction and
            ' before Fill, and run on the shared connection CN.
            daRetail = New MySqlDataAdapter(sSQL, CN)
            daRetail.SelectCommand.Parameters.AddRange(params.ToArray())
            cbRetail = New MySqlCommandBuilder(daRetail)
            ' A new table on each refresh means results replace the old rows instead of being
            ' added to them.
            dtRetail = New DataTable
            daRetail.Fill(dtRetail)
            grdGrid.DataSource = dtRetail
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub frmDaftarImeiBeliGrid_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The default range runs from the first day of the current month to the current time.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

    End Sub

    Private Sub SimpleButton2_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtSupp_d_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_d.ButtonClick
        ' The supplier prompt returns NAMA, KODE, AL1 in that order, so sValues(1) is the supplier
        ' code.
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtSupp_d.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_d_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSupp_d.KeyDown
        ' Enter chain: supplier from → supplier to → invoice from → invoice to → date from → date
        ' to → warehouse.
        If e.KeyCode = Keys.Enter Then
            txtSupp_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtSupp_d.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtSupp_s_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_s.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtSupp_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_s_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSupp_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtSupp_s.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtFaktur_d_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' When bAdaToko is set, the invoice prompt lists only invoices of the current sToko, and
        ' the same flag goes in as the fifth argument. sValues(0) is NO_FAKTUR.
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(Not bAdaToko, "", "WHERE A.TOKO='" & sToko & "' "), "TBELIA", {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(Not bAdaToko, False, True), {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, {True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_d_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(Not bAdaToko, "", "WHERE A.TOKO='" & sToko & "' "), "TBELIA", {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(Not bAdaToko, False, True), {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, {True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(Not bAdaToko, "", "WHERE A.TOKO='" & sToko & "' "), "TBELIA", {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(Not bAdaToko, False, True), {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, {True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_s_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The invoice chain continues into the date fields, which in turn lead to the
            ' warehouse field.
            dtTgl_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(Not bAdaToko, "", "WHERE A.TOKO='" & sToko & "' "), "TBELIA", {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(Not bAdaToko, False, True), {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, {True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub dtTgl_d_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub
    Private Sub dtTgl_s_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD.Focus()
        End If
    End Sub

    Private Sub txtKlpBarang_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        ' The group prompt columns are KODE, INISIAL, NAMA, so sValues(0) is the group code.
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", {"Kode", "Inisial", "Kelompok Barang"}, False, {"KODE"}, {100, 100, 300}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKlpBarang_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Second Enter chain: group → item code → PN from → PN to → warehouse.
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", {"Kode", "Inisial", "Kelompok Barang"}, False, {"KODE"}, {100, 100, 300}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtBrg_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        ' The item prompt returns NAMA, PN, KLP, KODE.
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", {"Nama", "PN", "Kelompok", "Kode"}, False, {"NAMA"}, {230, 150, 100, 120}, {True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            ' The group is set before the code because the code's change handler looks up the name
            ' by group and code together. Reversing the order would look up the name with the old
            ' group.
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtBrg_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", {"Nama", "PN", "Kelompok", "Kode"}, False, {"NAMA"}, {230, 150, 100, 120}, {True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtPN_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        ' sValues(0) is the PN column of the chosen item.
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPN_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPN_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtPN_s_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPN_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_s_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPN_s.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtGD_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        ' Warehouses with TIPE '1' are left out, and a NULL TIPE counts as '0'. In single-branch
        ' mode with MLOGIN_GD "0", non-administrators see only warehouses linked to them in
        ' MLOGIN_GD. In multi-branch mode without bAdaToko, the list is limited to the current
        ' sToko branch.
        sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
        If Not bMultiCabang Then
            If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                If Not sUserName.ToUpper = "ADMINISTRATOR" Then
                    sSQL &= "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & MySqlHelper.EscapeString(sUserName) & "')"
                End If
            End If
        Else
            If Not bAdaToko Then
                sSQL &= "AND CABANG='" & sToko & "' "
            End If
        End If
        If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", {"Kode", "Daftar Gudang"}, True, {"KODE"}, {100, 230}, {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            ' The query columns are NAMA, AL1, KODE, so sValues(2) is the warehouse code.
            txtGD.Text = sValues(2)
        End If
    End Sub

    Private Sub txtGD_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the warehouse field runs the search button, which ends both Enter chains.
            SimpleButton1.PerformClick()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Same warehouse list rules as the button handler above.
            sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
            If Not bMultiCabang Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If Not sUserName.ToUpper = "ADMINISTRATOR" Then
                        sSQL &= "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & MySqlHelper.EscapeString(sUserName) & "')"
                    End If
                End If
            Else
                If Not bAdaToko Then
                    sSQL &= "AND CABANG='" & sToko & "' "
                End If
            End If
            If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", {"Kode", "Daftar Gudang"}, True, {"KODE"}, {100, 230}, {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtGD.Text = sValues(2)
            End If
        End If
    End Sub

    Private Sub txtGD_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtGD.EditValueChanged
        ' Name labels follow their code fields on every edit, so typed codes show names just like
        ' prompt selections do.
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_s_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtSupp_s.EditValueChanged
        txtNamaSupp_s.Text = GetFieldValue("MSUPPLIER", "KODE='" & MySqlHelper.EscapeString(txtSupp_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_d_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtSupp_d.EditValueChanged
        txtNamaSupp_d.Text = GetFieldValue("MSUPPLIER", "KODE='" & MySqlHelper.EscapeString(txtSupp_d.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKlpBarang_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click
        ' Clearing the search text makes the button search ignore the free-text filter. Pressing
        ' Enter in txtCari refreshes with the text applied.
        txtCari.Text = ""
        Call RefreshGrid()
        txtCari.Focus()
    End Sub

    Private Sub SimpleButton3_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton3.Click
        ' Exports the grid view as currently shown, with its column layout, to the chosen .xls
        ' file.
        SaveFileDialog1.Filter = "Files.xls (*.xls)|*.xls"
        SaveFileDialog1.RestoreDirectory = True

        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            GridView6.ExportToXls(SaveFileDialog1.FileName)
            MsgBox("Berhasil Export ke Excel...", vbInformation, "Export")
        End If
    End Sub

    Private Sub GridView6_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView6.CustomColumnDisplayText
        ' ROW_NO shows a 1-based number with a trailing dot, so data source index 0 shows "1.". It
        ' counts by position in the data table, not by the sorted display order. A negative index
        ' shows the total row count instead.
        Select Case e.Column.Name
            Case "ROW_NO"
                If e.ListSourceRowIndex >= 0 Then
                    e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
                Else
                    e.DisplayText = GridView6.RowCount.ToString & "."
                End If
        End Select
    End Sub

    Private Sub txtKodeBarang_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtKodeBarang.EditValueChanged
        ' The item name is looked up by group and code together, so a code typed under the wrong
        ' group shows no name.
        txtNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "' AND KODE='" & MySqlHelper.EscapeString(txtKodeBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtCari_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtCari.EditValueChanged

    End Sub

    Private Sub txtCari_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtCari.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter here refreshes with the search text kept, unlike the search button.
            Call RefreshGrid()
        End If
    End Sub
End Class
