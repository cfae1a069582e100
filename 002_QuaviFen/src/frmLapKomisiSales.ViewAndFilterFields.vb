' Collects report filters (customer, invoice and part-number ranges, salesman, warehouse, item
' group and code, branch) and a commission value, then builds a temporary table and opens the
' commission report. Each lookup field has a pair of handlers, one for the editor button and one
' for F1, that open the same ShowPrompt picker and copy one column from sValues back into the
' field. The column is picked by its position in the prompt's SELECT list. EditValueChanged
' handlers fill the matching name label whenever a code changes. The Enter key walks focus through
' the fields in a fixed chain that ends at SimpleButton1's click, which reads the commission
' value, the dates, CheckEdit3, ComboBoxEdit1 and cboSN directly.
Imports DevExpress.XtraSplashScreen
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors
Partial Public Class frmLapKomisiSales
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Builds and shows the report. The steps run in a fixed order: validate the value, show
    ''' progress, rebuild the temp table, prune it, build the filter, and only then open the report.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        ' The 100 cap applies only when ComboBoxEdit1 is at index 0, where the value is read as a
        ' percentage. For example, 150 is rejected, the editor gets focus back and nothing is
        ' built, while 100 passes. With any other index there is no upper limit.
        If ComboBoxEdit1.SelectedIndex = 0 Then
            If txtKomisi.Value > 100 Then
                MsgBox("Persentase hanya bisa sampai 100%")
                txtKomisi.Focus()
                Exit Sub
            End If
        End If
        Dim sRumusQ As String = ""
        frmProgress2.Show()
        ' The temp table must exist before pruning. The DELETE then drops every LTRLABARUGI row
        ' whose SORT1 is NULL or blank, because IFNULL maps NULL to '' so both cases match one
        ' test.
        NewCreateTempTable()
        ExecuteSQL("DELETE FROM LTRLABARUGI WHERE IFNULL(SORT1,'')=''")
        ' When checked, the report gets the filter expression [LABA_RUGI]<0, so only rows with a
        ' negative LABA_RUGI are printed. When unchecked, sRumusQ stays empty.
        If CheckEdit3.Checked = True Then
            sRumusQ = "[LABA_RUGI]<0"
        End If

        ' The field names and values are matched by position, so both arrays must keep the same
        ' length and order.
        Dim sUserFields() As String = {"RangeTgl", "NamaPerusahaan"}
        ' With a commission of 10, RangeTgl becomes "Komisi Sales : 10", a line break, then both
        ' dates as dd/MM/yyyy joined by " - ". NamaPerusahaan is read from MSYSTEM with an empty
        ' condition.
        Dim sUserValues() As String = {"Komisi Sales : " & txtKomisi.Value & vbCrLf & Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
        ' The layout is loaded from the Report folder under the application's startup path. cboSN
        ' index 0 passes False for this flag, and any other index passes True.
        ShowReportRibbon(Application.StartupPath & "\Report\LKomisiSales.repx", sRumusQ, sUserFields, sUserValues, "Print Komisi Sales", False, IIf(cboSN.SelectedIndex = 0, False, True), "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub frmLapKomisiSales_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form from whichever control the key event reaches here.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Both buttons take their images from frmUtama's shared image list, at index 5 for print and 7
    ''' for close.
    ''' </summary>
    Private Sub frmLapKomisiSales_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7
        ' The default range is the first day of the current month up to the current moment. Opened
        ' on the 17th, it runs from the 1st through the 17th at the present time.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

        ' The store controls are hidden first and then re-shown only when bAdaToko is set, so they
        ' stay hidden on any other value.
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        If bAdaToko = True Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
        ' The LabelControl20 and ImageComboBoxEdit1 pair follows bAdaPoin the same way, shown only
        ' when it is True.
        If bAdaPoin = True Then
            LabelControl20.Visible = True
            ImageComboBoxEdit1.Visible = True
        Else
            LabelControl20.Visible = False
            ImageComboBoxEdit1.Visible = False
        End If
        ' The customer lower bound is the first field in the Enter-key chain.
        txtPelanggan_d.Focus()
    End Sub
    Private Sub frmLapKomisiSales_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Lists customers by NAMA. After a confirmed pick, sValues(1) is KODE, the second selected
    ''' column, so the field holds the code and not the name.
    ''' </summary>
    Private Sub txtPelanggan_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_d.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", _
                         New String() {"Nama", "Kode", "Alamat"}, _
                         False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPelanggan_d.Text = sValues(1)
        End If
    End Sub
    ''' <summary>
    ''' Enter moves to the upper customer bound without validating the code. F1 opens the same
    ''' picker as the editor button.
    ''' </summary>
    Private Sub txtPelanggan_d_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPelanggan_s.Focus()
            Exit Sub
        End If
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", _
                             New String() {"Nama", "Kode", "Alamat"}, _
                             False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPelanggan_d.Text = sValues(1)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Upper customer bound. It uses the same picker and takes KODE at index 1, as the lower bound
    ''' does.
    ''' </summary>
    Private Sub txtPelanggan_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", _
                         New String() {"Nama", "Kode", "Alamat"}, _
                         False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPelanggan_s.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the salesman field. F1 reopens the customer picker for this bound.
    ''' </summary>
    Private Sub txtPelanggan_s_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSalesman.Focus()
            Exit Sub
        End If
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", _
                             New String() {"Nama", "Kode", "Alamat"}, _
                             False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPelanggan_s.Text = sValues(1)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Lists salesmen by NAMA and stores KODE (index 1). Setting the text fires
    ''' txtSalesman_EditValueChanged, which fills the salesman name.
    ''' </summary>
    Private Sub txtSalesman_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN", _
                         New String() {"Nama", "Kode", "Alamat"}, _
                         False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtSalesman.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the warehouse without checking that the salesman code exists.
    ''' </summary>
    Private Sub txtSalesman_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSalesman.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD.Focus()
            Exit Sub
        End If
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN", _
                             New String() {"Nama", "Kode", "Alamat"}, _
                             False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtSalesman.Text = sValues(1)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Warehouses with TIPE='1' are excluded. A NULL TIPE counts as '0', so those rows stay listed.
    ''' KODE is the first column here, so index 0 is stored.
    ''' </summary>
    Private Sub txtGD_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, _
                      True, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtGD.Text = sValues(0)
        End If
    End Sub
    ''' <summary>
    ''' Enter goes on to the lower invoice bound. F1 repeats the button's warehouse picker.
    ''' </summary>
    Private Sub txtGD_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
            Exit Sub
        End If
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, _
                      True, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtGD.Text = sValues(0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills the warehouse name from MGUDANG on every change. Backslashes are doubled and single
    ''' quotes doubled before embedding, so A'B\C is sent as 'A''B\\C'.
    ''' </summary>
    Private Sub txtGD_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD.EditValueChanged
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & Replace(Replace(txtGD.Text, "\", "\\"), "'", "''") & "'", "NAMA", "").ToString
    End Sub
    ''' <summary>
    ''' The INNER JOIN lists only invoices whose PELANGGAN matches a KODE in MPELANGGAN. With
    ''' bAdaToko set, the list is also limited to the current sToko. Rows sort newest date first,
    ''' then by invoice number descending. The fifth argument simply mirrors bAdaToko.
    ''' </summary>
    Private Sub txtFaktur_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TJUALA", _
                              New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub
    ''' <summary>
    ''' Enter moves to the upper invoice bound. F1 uses the same store-limited invoice query as the
    ''' button.
    ''' </summary>
    Private Sub txtFaktur_d_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
            Exit Sub
        End If
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TJUALA", _
                              New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Upper invoice bound. The query, ordering and index-0 pick match the lower bound.
    ''' </summary>
    Private Sub txtFaktur_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TJUALA", _
                              New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter leaves the invoice range for the start date.
    ''' </summary>
    Private Sub txtFaktur_s_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
            Exit Sub
        End If
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TJUALA", _
                              New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter chains the start date to the end date.
    ''' </summary>
    Private Sub dtTgl_d_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Enter moves from the end date to txtPN.
    ''' </summary>
    Private Sub dtTgl_s_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN.Focus()
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Item groups are ordered by KODE. Index 0 (KODE) is stored, which triggers the group-name
    ''' lookup.
    ''' </summary>
    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", _
                      New String() {"Kode", "Inisial", "Kelompok Barang"}, _
                      False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub
    ''' <summary>
    ''' Enter advances only for a group code that exists in MKLPBARANG. A blank or unknown code
    ''' opens the picker instead and leaves focus here, so a second Enter is needed after picking.
    ''' Because the test uses Or, bValidFieldValue runs even when the text is blank.
    ''' </summary>
    Private Sub txtKlpBarang_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtKlpBarang.Text = "" Or (bValidFieldValue("MKLPBARANG", "KODE='" & Replace(Replace(txtKlpBarang.Text, "\", "\\"), "'", "''") & "'") = False) Then
                If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", _
                              New String() {"Kode", "Inisial", "Kelompok Barang"}, _
                              False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    txtKlpBarang.Text = sValues(0)
                End If
            Else
                txtKodeBarang.Focus()
            End If
            Exit Sub
        End If
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", _
                              New String() {"Kode", "Inisial", "Kelompok Barang"}, _
                              False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' When a group is entered, the item list is limited to that KLP. A pick writes the group, then
    ''' the code, then the name, so choosing an item can replace the group and refresh its name
    ''' label.
    ''' </summary>
    Private Sub txtBrg_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & Replace(Replace(txtKlpBarang.Text, "\", "\\"), "'", "''") & "'", "") & " ", "MBARANG", _
                      New String() {"Nama", "PN", "Kelompok", "Kode"}, _
                      False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub
    ''' <summary>
    ''' The existence check always pairs the group in txtKlpBarang with the item code. A code that
    ''' exists only under another group therefore fails, and the picker opens instead of moving on
    ''' to cboSN.
    ''' </summary>
    Private Sub txtBrg_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtKodeBarang.Text = "" Or (bValidFieldValue("MBARANG", "KLP='" & Replace(Replace(txtKlpBarang.Text, "\", "\\"), "'", "''") & "' AND KODE='" & Replace(Replace(txtKodeBarang.Text, "\", "\\"), "'", "''") & "'") = False) Then
                If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & Replace(Replace(txtKlpBarang.Text, "\", "\\"), "'", "''") & "'", "") & " ", "MBARANG", _
                              New String() {"Nama", "PN", "Kelompok", "Kode"}, _
                              False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    txtKlpBarang.Text = sValues(2)
                    txtKodeBarang.Text = sValues(3)
                    txtNamaBarang.Text = sValues(0)
                End If
            Else
                cboSN.Focus()
            End If
            Exit Sub
        End If
        ' F1 opens the item picker unconditionally, with the same group filter and the same
        ' three-field write-back as the button.
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & Replace(Replace(txtKlpBarang.Text, "\", "\\"), "'", "''") & "'", "") & " ", "MBARANG", _
                              New String() {"Nama", "PN", "Kelompok", "Kode"}, _
                              False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Enter on the serial-number choice moves to the type combo.
    ''' </summary>
    Private Sub cboSN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSN.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboTipe.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' The last step of the chain. With stores enabled, Enter goes to the branch field. Otherwise
    ''' it starts the report the same way a click on SimpleButton1 does.
    ''' </summary>
    Private Sub cboTipe_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboTipe.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko = True Then
                txtToko.Focus()
            Else
                SimpleButton1.PerformClick()
            End If
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Lists branches from MCABANG by NAMA and stores KODE (index 1). This fires
    ''' txtToko_EditValueChanged, which fills txtNamaToko.
    ''' </summary>
    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                                       New String() {"Nama", "Kode", "Alamat"}, _
                                       False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub
    ''' <summary>
    ''' F1 always opens the branch picker. On Enter, a blank branch opens the picker, while any
    ''' non-blank text starts the report without being checked against MCABANG.
    ''' </summary>
    Private Sub txtToko_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                                           New String() {"Nama", "Kode", "Alamat"}, _
                                           False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
            Exit Sub
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                                               New String() {"Nama", "Kode", "Alamat"}, _
                                               False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Looks up the salesman name for the typed code on every edit, using the same backslash and
    ''' quote doubling as the other lookups.
    ''' </summary>
    Private Sub txtSalesman_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSalesman.EditValueChanged
        txtNamaSalesman.Text = GetFieldValue("MSALESMAN", "KODE='" & Replace(Replace(txtSalesman.Text, "\", "\\"), "'", "''") & "'", "NAMA", "")
    End Sub

    ''' <summary>
    ''' Refreshes the lower-bound customer name from MPELANGGAN on each change, including changes
    ''' made by the picker.
    ''' </summary>
    Private Sub txtPelanggan_d_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPelanggan_d.EditValueChanged
        txtNamaPelanggan_d.Text = GetFieldValue("MPELANGGAN", "KODE='" & Replace(Replace(txtPelanggan_d.Text, "\", "\\"), "'", "''") & "'", "NAMA", "").ToString
    End Sub
    ''' <summary>
    ''' Refreshes the upper-bound customer name the same way as the lower bound.
    ''' </summary>
    Private Sub txtPelanggan_s_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPelanggan_s.EditValueChanged
        txtNamaPelanggan_s.Text = GetFieldValue("MPELANGGAN", "KODE='" & Replace(Replace(txtPelanggan_s.Text, "\", "\\"), "'", "''") & "'", "NAMA", "").ToString
    End Sub
    ''' <summary>
    ''' Refreshes the group name. This also runs when an item pick overwrites txtKlpBarang.
    ''' </summary>
    Private Sub txtKlpBarang_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & Replace(Replace(txtKlpBarang.Text, "\", "\\"), "'", "''") & "'", "NAMA", "").ToString
    End Sub
    ''' <summary>
    ''' Refreshes the branch name on each change of the branch code.
    ''' </summary>
    Private Sub txtToko_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & Replace(Replace(txtToko.Text, "\", "\\"), "'", "''") & "'", "NAMA", "").ToString
    End Sub
    ''' <summary>
    ''' Part numbers are listed from MBARANG ordered by PN, and the PN itself (index 0) is stored.
    ''' Items that share a PN appear as separate rows.
    ''' </summary>
    Private Sub txtPN_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                             New String() {"PN", "Kelompok", "Kode"}, _
                             False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPN_d.Text = sValues(0)
        End If
    End Sub
    ''' <summary>
    ''' Enter moves to the upper PN bound. F1 repeats the PN picker.
    ''' </summary>
    Private Sub txtPN_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_s.Focus()
            Exit Sub
        End If
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                             New String() {"PN", "Kelompok", "Kode"}, _
                             False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPN_d.Text = sValues(0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Upper PN bound. It uses the same query and stores PN from index 0.
    ''' </summary>
    Private Sub txtPN_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                            New String() {"PN", "Kelompok", "Kode"}, _
                            False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPN_s.Text = sValues(0)
        End If
    End Sub
End Class
