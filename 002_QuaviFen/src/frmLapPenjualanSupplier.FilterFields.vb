' Drives the filter panel of a sales-by-supplier report and backfills supplier purchase details
' into sold serials. Each lookup box opens ShowPrompt with a SELECT built here. On a confirmed
' pick it copies one column from sValues, whose index follows the column order of that SELECT.
' Pressing Enter moves focus along a fixed chain of filter boxes that ends on the store box or the
' report button, and F1 opens the same prompt as the box's button. The customer and warehouse
' lookups build their queries in the shared sSQL and narrow them by system settings and the
' current user.
Imports DevExpress.XtraEditors
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient

Partial Public Class frmLapPenjualanSupplier
    ''' <summary>
    ''' Loops over tracked sale rows and asks GetSupplierIMEI for the purchase data of each serial,
    ''' passing the serial and its INPOS_SN. It then writes the supplier code, supplier name,
    ''' purchase invoice, date and reference back into that row. The result is split on ';' and read
    ''' as code, invoice, date and reference in positions 0 to 3. Any exception, including a result
    ''' with fewer than four parts, stops the loop at that row. Rows already updated stay updated,
    ''' and the progress window is closed before the message.
    ''' </summary>
    Private Sub ProsesGetSupplier()
        Try
            ' Ordering by SN_DUMMY makes the progress label walk through serials in sorted order.
            sSQL = "SELECT NO_FAKTUR,SN_DUMMY AS SN,INPOS_SN,RECNUM FROM LPENJUALAN WHERE TRACKING=1 ORDER BY SN_DUMMY"
            Dim oTbl = GetDataSet("SUPP", sSQL)
            ' With no tracked rows the method returns before the progress window is shown, so
            ' there is nothing to close.
            If oTbl.Tables("SUPP").Rows.Count <= 0 Then Exit Sub

            frmProgress.Show(Me)
            frmProgress.Text = "Proses Cek Supplier IMEI :"
            ' The bar's maximum equals the row count and each row steps it by one, so it is full
            ' after the last row whether that row was updated or skipped.
            frmProgress.PB.Properties.Minimum = 0
            frmProgress.PB.Properties.Maximum = oTbl.Tables("SUPP").Rows.Count
            frmProgress.PB.Properties.Step = 1
            frmProgress.PB.Position = 0

            For n = 0 To oTbl.Tables("SUPP").Rows.Count - 1
                Dim sData() As String = GetSupplierIMEI(oTbl.Tables("SUPP").Rows(n)("SN").ToString, _
                                                        oTbl.Tables("SUPP").Rows(n)("INPOS_SN").ToString).Split(";"c)

                ' Shows how many rows remain after this one. With 5 rows the label reads 4 for the
                ' first serial and 0 for the last.
                frmProgress.lblInfo.Text = (oTbl.Tables("SUPP").Rows.Count - 1 - n) & ". " & oTbl.Tables("SUPP").Rows(n)("SN").ToString
                frmProgress.lblInfo.Update()
                frmProgress.PB.PerformStep()
                frmProgress.PB.Update()

                ' A '-' in the first position is skipped without touching the row. The label and
                ' bar were updated above, so skipped rows still count toward progress.
                If sData(0) = "-" Then
                    Continue For
                End If

                ' The supplier name is looked up in MSUPPLIER by the returned code, and an unknown
                ' code stores an empty name. Each value is escaped before it is placed inside the
                ' quoted SQL text.
                sSQL = "UPDATE LPENJUALAN SET SUPPLIER='" & MySqlHelper.EscapeString(sData(0)) & "',NSUPPLIER='" & MySqlHelper.EscapeString(GetFieldValue("MSUPPLIER", "KODE='" & MySqlHelper.EscapeString(sData(0)) & "'", "NAMA", "").ToString) & "',"
                sSQL += "FAKTUR_BELI='" & MySqlHelper.EscapeString(sData(1)) & "',TGL_BELI='" & MySqlHelper.EscapeString(sData(2)) & "',REF_BELI='" & MySqlHelper.EscapeString(sData(3)) & "' "
                ' Matching on RECNUM as well as SN_DUMMY keeps other sale rows of the same serial,
                ' with a different RECNUM, from being overwritten by this iteration's data.
                sSQL += "WHERE SN_DUMMY='" & MySqlHelper.EscapeString(oTbl.Tables("SUPP").Rows(n)("SN").ToString) & "' AND RECNUM='" & MySqlHelper.EscapeString(oTbl.Tables("SUPP").Rows(n)("RECNUM").ToString) & "' "
                ExecuteSQL(sSQL)
            Next
            frmProgress.Close()
        Catch ex As Exception
            frmProgress.Close()
            ' Err.Description carries the message of the exception just caught.
            MsgBox(Err.Description, MsgBoxStyle.Exclamation, "ProsesGetSupplier")
        End Try
    End Sub
#Region "FORM EVENT"
    Private Sub frmLapPenjualanSupplier_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Gives both buttons icons from the main window's shared image list. It also defaults the date
    ''' range to run from the first of the current month until now, and shows the store filter only
    ''' when bAdaToko is on.
    ''' </summary>
    Private Sub frmLapPenjualanSupplier_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        ' DateSerial with day 1 gives the first day of the current month, so any day in a month
        ' starts the range on the 1st of that month.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

        ' The three store controls are hidden first and then shown together, so they are always
        ' either all visible or all hidden.
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        If bAdaToko Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
        txtSupp_d.Focus()
    End Sub
    ''' <summary>
    ''' Keeps the group box 25 pixels smaller than the form in both directions as the form is
    ''' resized.
    ''' </summary>
    Private Sub frmLapPenjualanSupplier_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        GroupControl1.Height = Me.Height - 25
        GroupControl1.Width = Me.Width - 25
    End Sub
    Private Sub SimpleButton2_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub
#End Region

#Region "TEXTBOX EVENT"
    ''' <summary>
    ''' Lists customers as name, code and address. The picked code, sValues(1), fills the lower
    ''' bound of the customer range.
    ''' </summary>
    Private Sub txtPelanggan_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_d.ButtonClick
        sSQL = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN "
        ' When system flag AD13 is "1", users other than ADMINISTRATOR (compared in upper case)
        ' see only the customers linked to them in MLOGIN_CUST. Otherwise the whole table is
        ' listed.
        If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
            If (sUserName.ToUpper <> "ADMINISTRATOR") Then
                sSQL += "WHERE KODE IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & sUserName & "')"
            End If
        End If
        If ShowPrompt("Prompt Pelanggan", sSQL, "MPELANGGAN", {"Nama", "Kode", "Alamat"}, _
                      False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPelanggan_d.Text = sValues(1)
        End If
    End Sub
    ''' <summary>
    ''' Enter moves on to the upper customer bound. F1 repeats the button's lookup with the same
    ''' per-user restriction.
    ''' </summary>
    Private Sub txtPelanggan_d_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPelanggan_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN "
            If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                If (sUserName.ToUpper <> "ADMINISTRATOR") Then
                    sSQL += "WHERE KODE IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & sUserName & "')"
                End If
            End If
            If ShowPrompt("Prompt Pelanggan", sSQL, "MPELANGGAN", {"Nama", "Kode", "Alamat"}, _
                  False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPelanggan_d.Text = sValues(1)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same lookup and restriction as the lower bound, but the picked code goes to the upper bound.
    ''' </summary>
    Private Sub txtPelanggan_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        sSQL = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN "
        If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
            If (sUserName.ToUpper <> "ADMINISTRATOR") Then
                sSQL += "WHERE KODE IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & sUserName & "')"
            End If
        End If
        If ShowPrompt("Prompt Pelanggan", sSQL, "MPELANGGAN", {"Nama", "Kode", "Alamat"}, _
                      False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPelanggan_s.Text = sValues(1)
        End If
    End Sub
    ''' <summary>
    ''' Enter passes focus to the salesman box, continuing the chain.
    ''' </summary>
    Private Sub txtPelanggan_s_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSalesman.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN "
            If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                If (sUserName.ToUpper <> "ADMINISTRATOR") Then
                    sSQL += "WHERE KODE IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & sUserName & "')"
                End If
            End If
            If ShowPrompt("Prompt Pelanggan", sSQL, "MPELANGGAN", {"Nama", "Kode", "Alamat"}, _
                          False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPelanggan_s.Text = sValues(1)
            End If
        End If
    End Sub
    ''' <summary>
    ''' The salesman lookup has no per-user restriction, and sValues(1) is the salesman code.
    ''' </summary>
    Private Sub txtSalesman_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN", {"Nama", "Kode", "Alamat"}, _
                      False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtSalesman.Text = sValues(1)
        End If
    End Sub
    ''' <summary>
    ''' Enter moves to the lower invoice bound. F1 opens the same salesman list as the button.
    ''' </summary>
    Private Sub txtSalesman_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSalesman.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN", {"Nama", "Kode", "Alamat"}, _
                          False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSalesman.Text = sValues(1)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Lists sale invoices with the customer name. When bAdaToko is on, only invoices of the
    ''' current store sToko are shown. The picked invoice number is sValues(0).
    ''' </summary>
    Private Sub txtFaktur_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A " & _
                      "INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), _
                      "TJUALA", {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, bAdaToko, {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, _
                      {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub
    Private Sub txtFaktur_d_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A " & _
                      "INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), _
                      "TJUALA", {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, bAdaToko, {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, _
                      {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same invoice lookup as the lower bound, filling the upper bound instead.
    ''' </summary>
    Private Sub txtFaktur_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A " & _
                      "INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), _
                      "TJUALA", {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, bAdaToko, {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, _
                      {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub
    ''' <summary>
    ''' Enter leaves the invoice range for the criteria combo box.
    ''' </summary>
    Private Sub txtFaktur_s_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboKriteria.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A " & _
                      "INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), _
                      "TJUALA", {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, bAdaToko, {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, _
                      {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' The date boxes have no lookup. Enter goes from the start date to the end date, and from
    ''' there to the item-group box.
    ''' </summary>
    Private Sub dtTgl_d_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then dtTgl_s.Focus()
    End Sub
    Private Sub dtTgl_s_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then txtKlpBarang.Focus()
    End Sub
    ''' <summary>
    ''' Group lookup lists code, initials and name. The picked group code is sValues(0).
    ''' </summary>
    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", _
                      {"Kode", "Inisial", "Kelompok Barang"}, False, {"KODE"}, {100, 100, 300}, {True, True, True}, _
                      enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub
    Private Sub txtKlpBarang_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", _
                            {"Kode", "Inisial", "Kelompok Barang"}, False, {"KODE"}, {100, 100, 300}, {True, True, True}, _
                            enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Picking an item fills group, code and name together from sValues 2, 3 and 0. This also
    ''' replaces any group chosen earlier in the group box.
    ''' </summary>
    Private Sub txtBrg_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", _
                      {"Nama", "PN", "Kelompok", "Kode"}, False, {"NAMA"}, {230, 150, 100, 120}, {True, True, True, True}, _
                      enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub
    ''' <summary>
    ''' Enter goes to the lower part-number bound. F1 behaves like the button.
    ''' </summary>
    Private Sub txtBrg_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", _
                      {"Nama", "PN", "Kelompok", "Kode"}, False, {"NAMA"}, {230, 150, 100, 120}, {True, True, True, True}, _
                      enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Part-number lookup over MBARANG. sValues(0) is the PN column.
    ''' </summary>
    Private Sub txtPN_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                     {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, _
                     enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPN_d.Text = sValues(0)
        End If
    End Sub
    Private Sub txtPN_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                        {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, _
                        enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPN_d.Text = sValues(0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same PN lookup, filling the upper bound.
    ''' </summary>
    Private Sub txtPN_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                      {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, _
                      enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPN_s.Text = sValues(0)
        End If
    End Sub
    ''' <summary>
    ''' Enter moves from the upper PN bound to the warehouse box.
    ''' </summary>
    Private Sub txtPN_s_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                        {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, _
                        enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPN_s.Text = sValues(0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Warehouses with TIPE '1' are left out. A NULL TIPE counts as '0', so those warehouses stay
    ''' listed.
    ''' </summary>
    Private Sub txtGD_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
        ' In a single-branch setup with MSYSTEM.MLOGIN_GD equal to "0", users other than
        ' ADMINISTRATOR see only the warehouses listed for them in MLOGIN_GD. In a multi-branch
        ' setup the list is limited to the current branch sToko only when bAdaToko is off.
        If bMultiCabang = False Then
            If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                If (sUserName.ToUpper <> "ADMINISTRATOR") Then
                    sSQL += "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & sUserName & "')"
                End If
            End If
        Else
            If bAdaToko = False Then sSQL += "AND CABANG='" & sToko & "' "
        End If

        If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", {"Nama", "Alamat", "Kode"}, True, _
                      {"KODE"}, {250, 230, 100}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' The code is the third column of the query, hence sValues(2). Setting Text also
            ' raises EditValueChanged, which fills in the warehouse name.
            txtGD.Text = sValues(2)
        End If
    End Sub
    ''' <summary>
    ''' Enter moves to the serial-number combo. F1 rebuilds the same restricted warehouse query as
    ''' the button.
    ''' </summary>
    Private Sub txtGD_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboSN.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
            If bMultiCabang = False Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If (sUserName.ToUpper <> "ADMINISTRATOR") Then
                        sSQL += "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & sUserName & "')"
                    End If
                End If
            Else
                If bAdaToko = False Then sSQL += "AND CABANG='" & sToko & "' "
            End If

            If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", {"Nama", "Alamat", "Kode"}, True, _
                          {"KODE"}, {250, 230, 100}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtGD.Text = sValues(2)
            End If
        End If
    End Sub
    Private Sub txtGD_EditValueChanged(sender As Object, e As System.EventArgs) Handles txtGD.EditValueChanged
        ' Runs on every edit, so typing a code looks up the name once per change. Quotes are
        ' doubled for the SQL literal, and an unknown or partial code leaves the name empty.
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & txtGD.Text.Replace("'", "''") & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' The two combo boxes only take part in the Enter chain and have no lookup.
    ''' </summary>
    Private Sub cboSN_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cboSN.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboHargaNol.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Enter here ends the chain. With the store filter shown it goes to the store box; otherwise
    ''' it raises SimpleButton1's Click as if the button were pressed.
    ''' </summary>
    Private Sub cboHargaNol_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cboHargaNol.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko Then
                txtToko.Focus()
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Branch lookup for the store filter. The picked branch code is sValues(1).
    ''' </summary>
    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, _
                 {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub
#End Region
End Class
