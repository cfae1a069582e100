' Collects report filters through lookup fields and prints a sales commission recap from the
' LTRLABARUGI working table. Each lookup field has a button handler and a KeyDown handler that
' open the same ShowPrompt list and copy one column of the chosen row from sValues, by its
' position in the SELECT, into the field. EditValueChanged handlers then look the code up in its
' master table to fill the matching name box. Enter moves focus from customer to salesman,
' warehouse, invoices, dates, PN, item group and item, and finally to branch (when bAdaToko is
' set), where Enter triggers printing. The print handler rebuilds the temporary table, removes
' unsorted rows, and passes an optional loss filter and two report parameters to ShowReportRibbon.
Imports BELREVEX.CELLULAR

Partial Public Class frmLapRekapKomisiSales
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs when the print button is clicked or when Enter is pressed on a valid item or a filled
    ''' branch field. NewCreateTempTable runs before the DELETE, so the cleanup acts on freshly
    ''' built rows.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim AddWhere As String = ""
        frmProgress2.Show()
        NewCreateTempTable()
        ' IFNULL turns NULL into '', so rows whose SORT1 is NULL and rows whose SORT1 is an empty
        ' string are both removed before the report reads the table.
        ExecuteSQL("DELETE FROM LTRLABARUGI WHERE IFNULL(SORT1,'')=''")

        ' AddWhere stays an empty string unless the checkbox is ticked. Ticking it limits the
        ' report to rows whose LABA_RUGI is below zero, so a row at exactly 0 is left out.
        If CheckEdit38.Checked = True Then
            AddWhere = "[LABA_RUGI]<0"
        End If
        ' Parameter names and values pair by position: RangeTgl gets "Komisi Sales : " plus the
        ' commission value, a line break, then both dates as dd/MM/yyyy joined by " - ".
        ' NamaPerusahaan gets NAMA_PERUSAHAAN from MSYSTEM with no condition.
        Call ShowReportRibbon(Application.StartupPath & "\Report\LRekapKomisiSales.repx", AddWhere,
                              New String() {"RangeTgl", "NamaPerusahaan"},
                              New String() {"Komisi Sales : " & txtKomisi.Value & vbCrLf & Format$(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format$(dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString()}, "Print Rekap Komisi Sales", False,
                              True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub frmLapPembelian_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Escape closes the form, the same as the close button.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' Sets the button icons from the main form's shared image list, sets the default date range
    ''' and shows the branch fields only when the program uses branches.
    ''' </summary>
    Private Sub frmLapPembelian_Load(ByVal sender As Object, ByVal e As EventArgs)
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        ' The start date is the first day of the current month and the end date is now. Opened on
        ' the 20th, the range covers the 1st through the 20th.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
        ' The branch label and fields are hidden first and only shown again when bAdaToko is True,
        ' so they never stay visible without branch support.
        lblToko.Visible = False : txtToko.Visible = False : txtNamaToko.Visible = False
        If ModulGlobal.bAdaToko = True Then
            lblToko.Visible = True : txtToko.Visible = True : txtNamaToko.Visible = True
        End If

        ' Focus starts on the first field of the Enter chain.
        txtPelanggan_d.Focus()
    End Sub

    Private Sub frmLapPembelian_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtPelanggan_d_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_d.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN",
        New String() {"Nama", "Kode", "Alamat"},
        False,
        New String() {"NAMA"},
        New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' The prompt selects NAMA,KODE,AL1, so index 1 is KODE: the field holds the customer
            ' code, and its EditValueChanged handler fills in the name.
            txtPelanggan_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter only moves focus to the upper customer bound without checking the code. F1 opens the
    ''' same list as the field's button.
    ''' </summary>
    Private Sub txtPelanggan_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPelanggan_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN",
            New String() {"Nama", "Kode", "Alamat"},
            False,
            New String() {"NAMA"},
            New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPelanggan_d.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtPelanggan_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN",
        New String() {"Nama", "Kode", "Alamat"},
        False,
        New String() {"NAMA"},
        New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPelanggan_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtPelanggan_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on the upper customer bound moves on to the salesman field.
            txtSalesman.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN",
            New String() {"Nama", "Kode", "Alamat"},
            False,
            New String() {"NAMA"},
            New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPelanggan_s.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtSalesman_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        ' The salesman list has the same column layout as the customer list, so sValues(1) again
        ' picks KODE.
        If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN",
        New String() {"Nama", "Kode", "Alamat"},
        False,
        New String() {"NAMA"},
        New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtSalesman.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSalesman_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSalesman.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on the salesman field moves on to the warehouse field, with no check on the
            ' code.
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN",
           New String() {"Nama", "Kode", "Alamat"},
           False,
           New String() {"NAMA"},
           New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSalesman.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtGD_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        ' IFNULL(TIPE,'0') treats a warehouse with no TIPE as '0', so it stays in the list. Only
        ' rows whose TIPE is exactly '1' are excluded.
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG",
        New String() {"Kode", "Daftar Gudang"},
        True,
        New String() {"KODE"},
        New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' KODE is the first selected column here, so index 0 holds the warehouse code.
            txtGD.Text = sValues(0)
        End If
    End Sub

    Private Sub txtGD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on the warehouse field moves on to the lower invoice bound.
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG",
            New String() {"Kode", "Daftar Gudang"},
            True,
            New String() {"KODE"},
            New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtGD.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtGD_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGD.EditValueChanged
        ' Runs on every edit, including one made by a prompt. The code goes through SqlText before
        ' it is put inside the quoted condition.
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & SqlText(txtGD.Text) & "'", "NAMA", "").ToString()
    End Sub

    Private Sub txtFaktur_d_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' Lists sales invoices with their customer names. With bAdaToko set, only invoices of the
        ' current branch sToko are listed, and the boolean argument follows the same flag. Sorting
        ' by TGL DESC, then NO_FAKTUR DESC, puts the newest invoices first.
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TJUALA",
        New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"},
        IIf(bAdaToko = False, False, True),
        New String() {"TGL DESC", "NO_FAKTUR DESC"},
        New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' NO_FAKTUR is the first column, so the field gets the invoice number rather than the
            ' reference.
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves to the upper invoice bound without checking that the number exists.
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TJUALA",
            New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"},
            IIf(bAdaToko = False, False, True),
            New String() {"TGL DESC", "NO_FAKTUR DESC"},
            New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TJUALA",
        New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"},
        IIf(bAdaToko = False, False, True),
        New String() {"TGL DESC", "NO_FAKTUR DESC"},
        New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on the upper invoice bound moves on to the start date.
            dtTgl_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TJUALA",
            New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"},
            IIf(bAdaToko = False, False, True),
            New String() {"TGL DESC", "NO_FAKTUR DESC"},
            New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub dtTgl_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on the start date moves to the end date; no check keeps the start date earlier
            ' than the end date.
            dtTgl_s.Focus()
        End If
    End Sub

    Private Sub dtTgl_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on the end date moves on to the PN field.
            txtPN.Focus()
        End If
    End Sub

    Private Sub txtKlpBarang_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        ' Item group prompt; KODE is column 0, so the field gets the group code.
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG",
        New String() {"Kode", "Inisial", "Kelompok Barang"},
        False,
        New String() {"KODE"},
        New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Unlike the fields before it, Enter here checks the group code, and focus moves on only when
    ''' the code exists.
    ''' </summary>
    Private Sub txtKlpBarang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' VB's Or evaluates both sides, so bValidFieldValue also runs when the field is empty,
            ' with the condition KODE=''. An empty or unknown code reopens the prompt and leaves
            ' focus on this field.
            If txtKlpBarang.Text = "" Or bValidFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'") = False Then
                If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG",
                New String() {"Kode", "Inisial", "Kelompok Barang"},
                False,
                New String() {"KODE"},
                New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtKlpBarang.Text = sValues(0)
                End If
            Else
                ' Only a code found in MKLPBARANG lets focus move on to the item field.
                txtKodeBarang.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG",
            New String() {"Kode", "Inisial", "Kelompok Barang"},
            False,
            New String() {"KODE"},
            New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtBrg_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        ' When a group is entered, the item list is limited to that group (KLP). An empty group
        ' lists every item.
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & SqlText(txtKlpBarang.Text) & "'", "") & " ", "MBARANG",
        New String() {"Nama", "PN", "Kelompok", "Kode"},
        False,
        New String() {"NAMA"},
        New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' The chosen item's KLP overwrites the group field, so a pick from an unfiltered list
            ' also sets the group, and the group's name refreshes through
            ' txtKlpBarang_EditValueChanged.
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter checks the item code together with the group code. The item is valid only when the
    ''' pair KLP and KODE exists in MBARANG.
    ''' </summary>
    Private Sub txtBrg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' For example, an existing item code with an empty group builds KLP='' AND KODE='…',
            ' which finds no row, so the prompt opens again instead of moving on.
            If txtKodeBarang.Text = "" Or bValidFieldValue("MBARANG", "KLP='" & SqlText(txtKlpBarang.Text) & "' AND KODE='" & SqlText(txtKodeBarang.Text) & "'") = False Then
                If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & SqlText(txtKlpBarang.Text) & "'", "") & " ", "MBARANG",
                New String() {"Nama", "PN", "Kelompok", "Kode"},
                False,
                New String() {"NAMA"},
                New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtKlpBarang.Text = sValues(2)
                    txtKodeBarang.Text = sValues(3)
                    txtNamaBarang.Text = sValues(0)
                End If
            Else
                ' A valid item ends the chain. With branch support, focus goes to the branch
                ' field; without it, Enter starts printing right away.
                If bAdaToko = True Then
                    txtToko.Focus()
                Else
                    SimpleButton1.PerformClick()
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & SqlText(txtKlpBarang.Text) & "'", "") & " ", "MBARANG",
            New String() {"Nama", "PN", "Kelompok", "Kode"},
            False,
            New String() {"NAMA"},
            New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtToko_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' Branch list with the same NAMA,KODE,AL1 layout as the customer list, so index 1 is the
        ' branch code.
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG",
        New String() {"Nama", "Kode", "Alamat"},
        False,
        New String() {"NAMA"},
        New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Here F1 is checked before Enter, but each key still has its own separate branch, so the
    ''' order does not matter.
    ''' </summary>
    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG",
            New String() {"Nama", "Kode", "Alamat"},
            False,
            New String() {"NAMA"},
            New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' An empty branch reopens the prompt. Any non-empty text starts printing without
            ' checking that the code exists in MCABANG.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG",
                New String() {"Nama", "Kode", "Alamat"},
                False,
                New String() {"NAMA"},
                New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    Private Sub txtSalesman_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSalesman.EditValueChanged
        ' Refreshes the salesman name from MSALESMAN each time the code changes.
        txtNamaSalesman.Text = GetFieldValue("MSALESMAN", "KODE='" & SqlText(txtSalesman.Text) & "'", "NAMA", "")
    End Sub

    Private Sub txtPelanggan_d_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPelanggan_d.EditValueChanged
        ' Lower-bound customer name. It uses the same MPELANGGAN lookup as the upper bound below.
        txtNamaPelanggan_d.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan_d.Text) & "'", "NAMA", "").ToString()
    End Sub

    Private Sub txtPelanggan_s_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPelanggan_s.EditValueChanged
        txtNamaPelanggan_s.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan_s.Text) & "'", "NAMA", "").ToString()
    End Sub

    Private Sub txtKlpBarang_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKlpBarang.EditValueChanged
        ' Refreshes the group name on typing, on a prompt pick in the group field, and when an
        ' item pick overwrites the group.
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "NAMA", "").ToString()
    End Sub

    Private Sub txtToko_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtToko.EditValueChanged
        ' Branch name lookup. The branch fields are only visible when bAdaToko is set.
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'", "NAMA", "").ToString()
    End Sub

    Private Sub txtPN_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        ' PN prompt over MBARANG, sorted by PN. Column 0 is PN, so the field receives the part
        ' number rather than the item code.
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG",
        New String() {"PN", "Kelompok", "Kode"},
        False,
        New String() {"PN"},
        New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPN_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on the lower PN bound moves on to the upper PN bound.
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG",
            New String() {"PN", "Kelompok", "Kode"},
            False,
            New String() {"PN"},
            New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPN_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtPN_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        ' Same list as the lower PN bound, and the pick fills the upper bound.
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG",
        New String() {"PN", "Kelompok", "Kode"},
        False,
        New String() {"PN"},
        New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPN_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on the upper PN bound moves on to the item group, where Enter starts checking
            ' codes.
            txtKlpBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG",
            New String() {"PN", "Kelompok", "Kode"},
            False,
            New String() {"PN"},
            New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPN_s.Text = sValues(0)
            End If
        End If
    End Sub

End Class
