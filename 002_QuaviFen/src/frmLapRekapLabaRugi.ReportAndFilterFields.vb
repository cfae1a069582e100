' Builds a profit and loss recap report and provides the lookups that fill its filter fields. The
' run button calls NewCreateTempTable, then adjusts the LTRLABARUGI rows in place in three passes:
' a system-wide percentage, a markup per salesman and a cost markup per item. It then opens a
' report layout over the adjusted rows. The other handlers fill the customer, salesman, warehouse,
' invoice, item-group and item fields through ShowPrompt and read the chosen row back from the
' shared sValues array. They also move focus along a fixed chain on Enter, with F1 opening the
' same lookup as the field's button.
Imports BELREVEX.CELLULAR

Partial Public Class frmLapRekapLabaRugi
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs the report. The adjustments run in a fixed order: the global percentage first, then
    ''' salesman markups on selling price, then item markups on cost. Each later pass works on the
    ''' values the earlier passes left in LTRLABARUGI, so reordering them changes the totals.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click
        Dim sCriteria As String = ""
        Dim nLabaRugi As Double
        Dim nNetto As Double
        Dim nPPN As Double
        Dim nPersen_Total_LR As Integer

        ' Shows the progress form before the slow table rebuild and the updates that follow.
        frmProgress2.Show()

        ' The UPDATE statements below act on LTRLABARUGI after this call, so it must stay ahead of
        ' them.
        NewCreateTempTable()

        nLabaRugi = 0
        nNetto = 0
        nPPN = 0

        ' A value of zero or less skips the scaling entirely. Any positive value multiplies price,
        ' cost and profit by that percentage in one statement.
        nPersen_Total_LR = GetFieldValue("MSYSTEM", "", "PERSEN_TOTAL_LR", "")
        If nPersen_Total_LR > 0 Then
            sSQL = "UPDATE LTRLABARUGI SET HARGA_SN=HARGA_SN*" & "(" & nPersen_Total_LR & "/100)," & "HPP_SN=HPP_SN*" & "(" & nPersen_Total_LR & "/100)," & "LABA_RUGI=LABA_RUGI*" & "(" & nPersen_Total_LR & "/100)"
            ExecuteSQL(sSQL)
        End If

        Dim ds As DataSet
        ' Only salesmen with a nonzero MARK_LR get an UPDATE. Rows are matched on the salesman's
        ' NAMA, not on a code.
        ds = GetDataSet("MSALESMAN", "SELECT * FROM MSALESMAN WHERE MARK_LR<>0")
        If ds.Tables("MSALESMAN").Rows.Count > 0 Then
            For b = 0 To ds.Tables("MSALESMAN").Rows.Count - 1
                ' Raises HARGA_SN by MARK_LR percent and recomputes LABA_RUGI in the same
                ' statement. The invariant culture writes the markup with a dot as the decimal
                ' separator, so the SQL literal stays valid under locales that use a comma.
                sSQL = "UPDATE LTRLABARUGI SET HARGA_SN=HARGA_SN+" & "(HARGA_SN*" & "(" & CDbl(ds.Tables("MSALESMAN").Rows(b)("MARK_LR")).ToString(System.Globalization.CultureInfo.InvariantCulture) & "/100))," & "LABA_RUGI=HARGA_SN-HPP_SN WHERE SALESMAN='" & EscapeSqlText(ds.Tables("MSALESMAN").Rows(b)("NAMA").ToString()) & "'"
                ExecuteSQL(sSQL)
            Next
        End If

        ' Only items with a positive MARKUP are read. Each one updates the report rows matching
        ' both its KLP and its KODE.
        ds = GetDataSet("MBARANG", "SELECT KLP,KODE,JMARKUP,MARKUP FROM MBARANG WHERE MARKUP>0")
        If ds.Tables("MBARANG").Rows.Count > 0 Then
            For b = 0 To ds.Tables("MBARANG").Rows.Count - 1
                ' When JMARKUP is "0", MARKUP is read as a percentage of HPP_SN. Any other value
                ' takes the else branch and adds MARKUP as a fixed amount.
                If ds.Tables("MBARANG").Rows(b)("JMARKUP").ToString = "0" Then
                    sSQL = "UPDATE LTRLABARUGI SET HPP_SN=HPP_SN+" & "(HPP_SN*" & "(" & CDbl(ds.Tables("MBARANG").Rows(b)("MARKUP")).ToString(System.Globalization.CultureInfo.InvariantCulture) & "/100))," & "LABA_RUGI=HARGA_SN-HPP_SN WHERE KLP='" & EscapeSqlText(ds.Tables("MBARANG").Rows(b)("KLP").ToString()) & "' AND KODE='" & EscapeSqlText(ds.Tables("MBARANG").Rows(b)("KODE").ToString()) & "' "
                    ExecuteSQL(sSQL)
                Else
                    ' Fixed-amount case: HPP_SN 500 with MARKUP 20 becomes 520. LABA_RUGI is
                    ' recomputed from price and cost in the same statement.
                    sSQL = "UPDATE LTRLABARUGI SET HPP_SN=HPP_SN+" & CDbl(ds.Tables("MBARANG").Rows(b)("MARKUP")).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & "LABA_RUGI=HARGA_SN-HPP_SN WHERE KLP='" & EscapeSqlText(ds.Tables("MBARANG").Rows(b)("KLP").ToString()) & "' AND KODE='" & EscapeSqlText(ds.Tables("MBARANG").Rows(b)("KODE").ToString()) & "' "
                    ExecuteSQL(sSQL)
                End If
            Next
        End If

        ' When this box is checked, the report shows only rows with a negative LABA_RUGI.
        ' Otherwise the empty criteria leaves every row in.
        If CheckEdit38.Checked = True Then
            sCriteria = "[LABA_RUGI]<0"
        End If
        ' The two arrays pair by index: each name in VariableReport receives the string at the
        ' same position in ValueReport.
        Dim VariableReport(0 To 1) As String
        Dim ValueReport(0 To 1) As String
        VariableReport(0) = "RangeTgl"
        VariableReport(1) = "NamaPerusahaan"
        ' Builds the period text from both date pickers, for example "01/05/2024 - 31/05/2024".
        ValueReport(0) = Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy")
        ValueReport(1) = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString
        ' Paper type index 0 selects the layout file whose name ends in "p". Any other index uses
        ' the plain LRekapLabaRugi.repx.
        ShowReportRibbon(Application.StartupPath & "\Report\LRekapLabaRugi" & IIf(cboTipeKertas.SelectedIndex = 0, "p", "") & ".repx", sCriteria, VariableReport, ValueReport, "Print Rekap Laba/Rugi", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)

    End Sub

    ''' <summary>
    ''' Closes the form when Escape is pressed.
    ''' </summary>
    Private Sub frmLapPembelian_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' Sets up the form: button images from the main form's image list, and a default period
    ''' running from the first day of the current month to now.
    ''' </summary>
    Private Sub frmLapPembelian_Load(sender As System.Object, e As System.EventArgs)

        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now


        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        ' The store fields stay hidden unless bAdaToko is set.
        If bAdaToko Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
        txtPelanggan_d.Focus()

        ' The warehouse option is adjusted only for users other than ADMINISTRATOR, whose layout
        ' is left as designed. ADMIN-level users see cboGD_LR starting at index 0. Everyone else
        ' has it hidden and fixed at index 1.
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            If iLevelUser.ToUpper = "ADMIN" Then
                LabelControl26.Visible = True
                cboGD_LR.Visible = True
                cboGD_LR.SelectedIndex = 0
            Else
                LabelControl26.Visible = False
                cboGD_LR.Visible = False
                cboGD_LR.SelectedIndex = 1
            End If
        End If

    End Sub


    Private Sub frmLapPembelian_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub SimpleButton2_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the customer lookup for the start of the customer range. When system flag AD13 is "1"
    ''' and the user is not ADMINISTRATOR, the list is limited to customers linked to that user in
    ''' MLOGIN_CUST.
    ''' </summary>
    Private Sub txtPelanggan_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_d.ButtonClick
        sSQL = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN "
        If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                sSQL = sSQL & "WHERE KODE IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & EscapeSqlText(sUserName) & "')"
            End If
        End If
        If ShowPrompt("Prompt Pelanggan", sSQL, "MPELANGGAN", _
                      New String() {"Nama", "Kode", "Alamat"}, False, _
                      New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' sValues(1) is the second selected column, KODE, so the field receives the customer
            ' code rather than the name.
            txtPelanggan_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the end of the customer range. F1 opens the same restricted lookup as the
    ''' button.
    ''' </summary>
    Private Sub txtPelanggan_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPelanggan_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN "
            If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    sSQL = sSQL & "WHERE KODE IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & EscapeSqlText(sUserName) & "')"
                End If
            End If
            If ShowPrompt("Prompt Pelanggan", sSQL, "MPELANGGAN", _
                          New String() {"Nama", "Kode", "Alamat"}, False, _
                          New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPelanggan_d.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same lookup as for the start field, but the result goes into the end of the customer range.
    ''' </summary>
    Private Sub txtPelanggan_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        sSQL = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN "
        If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                sSQL = sSQL & "WHERE KODE IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & EscapeSqlText(sUserName) & "')"
            End If
        End If
        If ShowPrompt("Prompt Pelanggan", sSQL, "MPELANGGAN", _
                      New String() {"Nama", "Kode", "Alamat"}, False, _
                      New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPelanggan_s.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the salesman field. F1 repeats the restricted customer lookup for the end
    ''' field.
    ''' </summary>
    Private Sub txtPelanggan_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSalesman.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN "
            If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    sSQL = sSQL & "WHERE KODE IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & EscapeSqlText(sUserName) & "')"
                End If
            End If
            If ShowPrompt("Prompt Pelanggan", sSQL, "MPELANGGAN", _
                          New String() {"Nama", "Kode", "Alamat"}, False, _
                          New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPelanggan_s.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Salesman lookup with no per-user restriction. It stores the code from sValues(1).
    ''' </summary>
    Private Sub txtSalesman_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN", _
                      New String() {"Nama", "Kode", "Alamat"}, False, _
                      New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtSalesman.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the warehouse field, and F1 opens the salesman lookup.
    ''' </summary>
    Private Sub txtSalesman_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSalesman.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN", _
                          New String() {"Nama", "Kode", "Alamat"}, False, _
                          New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSalesman.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Warehouse lookup that excludes TIPE '1'. IFNULL turns a null TIPE into '0', so such
    ''' warehouses stay in the list. The code comes from sValues(0) because KODE is the first column
    ''' here.
    ''' </summary>
    Private Sub txtGD_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick

        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", _
                       New String() {"Kode", "Daftar Gudang"}, True, _
                       New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtGD.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the start of the invoice range, and F1 opens the warehouse lookup.
    ''' </summary>
    Private Sub txtGD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", _
                           New String() {"Kode", "Daftar Gudang"}, True, _
                           New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtGD.Text = sValues(0)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Refreshes the warehouse name on every edit of the code, including each keystroke, by reading
    ''' NAMA for the matching KODE.
    ''' </summary>
    Private Sub txtGD_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtGD.EditValueChanged
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & EscapeSqlText(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Invoice lookup over sales headers joined to customers, with the latest dates first. When
    ''' bAdaToko is set, only invoices of the current store sToko are listed, and the boolean
    ''' argument switches to True as well.
    ''' </summary>
    Private Sub txtFaktur_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & EscapeSqlText(sToko) & "' "), "TJUALA", _
                       New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True), _
                       New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the end of the invoice range, and F1 opens the invoice lookup.
    ''' </summary>
    Private Sub txtFaktur_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & EscapeSqlText(sToko) & "' "), "TJUALA", _
                          New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True), _
                          New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same invoice lookup as for the start field, filling the end of the invoice range.
    ''' </summary>
    Private Sub txtFaktur_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & EscapeSqlText(sToko) & "' "), "TJUALA", _
                         New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True), _
                         New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the start date, and F1 opens the invoice lookup for the end field.
    ''' </summary>
    Private Sub txtFaktur_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & EscapeSqlText(sToko) & "' "), "TJUALA", _
                          New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True), _
                          New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter moves from the start date to the end date.
    ''' </summary>
    Private Sub dtTgl_d_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then dtTgl_s.Focus()
    End Sub

    ''' <summary>
    ''' Enter moves from the end date to txtPN.
    ''' </summary>
    Private Sub dtTgl_s_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then txtPN.Focus()
    End Sub

    ''' <summary>
    ''' Item group lookup. It stores KODE, the first column, from sValues(0).
    ''' </summary>
    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", _
                      New String() {"Kode", "Inisial", "Kelompok Barang"}, False, _
                      New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' On Enter, an empty or unknown group code reopens the lookup instead of moving on. Only a
    ''' code found in MKLPBARANG lets focus advance to the item code field.
    ''' </summary>
    Private Sub txtKlpBarang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtKlpBarang.Text = "" Or Not bValidFieldValue("MKLPBARANG", "KODE='" & EscapeSqlText(txtKlpBarang.Text) & "'") Then
                If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", _
                              New String() {"Kode", "Inisial", "Kelompok Barang"}, False, _
                              New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtKlpBarang.Text = sValues(0)
                End If
            Else
                txtKodeBarang.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", _
                          New String() {"Kode", "Inisial", "Kelompok Barang"}, False, _
                          New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Item lookup, limited to the current group when one is entered. One pick fills the group,
    ''' code and name fields from columns 2, 3 and 0, so the group field can change to match the
    ''' chosen item.
    ''' </summary>
    Private Sub txtBrg_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & EscapeSqlText(txtKlpBarang.Text) & "'", "") & " ", "MBARANG", _
                      New String() {"Nama", "PN", "Kelompok", "Kode"}, False, _
                      New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

End Class
