' Drives the filter fields of a report form: customer, invoice, part-number and date ranges, plus
' salesman, warehouse, item group, item, SN, type and, when bAdaToko is set, branch. Each lookup
' box opens ShowPrompt from its button or F1 and copies one column of the picked row from sValues
' into the box. Its EditValueChanged handler then fills the matching name label through
' GetFieldValue. Enter chains focus from field to field, and the last field fires SimpleButton1's
' Click. Codes typed by the user pass through SqlText before they are spliced into a lookup
' condition.
Imports DevExpress.XtraEditors.Controls
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient

Partial Public Class frmLapLabaRugiService
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Makes a user-typed code usable inside a single-quoted SQL literal for the GetFieldValue,
    ''' bValidFieldValue and MBARANG prompt conditions below. MySqlHelper.EscapeString
    ''' backslash-escapes quotes, so a code such as O'Neil becomes O\'Neil and cannot end the
    ''' literal early.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        ' Nothing becomes an empty string, so callers can concatenate the result without a null
        ' check.
        If sValue Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(sValue)
    End Function

#Region "Form Load"
    ''' <summary>
    ''' Borrows the button icons from the main form's image list, sets the default date range and
    ''' shows the branch fields only when bAdaToko is set.
    ''' </summary>
    Private Sub frmLapLabaRugiService_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = My.Forms.frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = My.Forms.frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        ' The default range runs from the first day of the current month to now; opened on the
        ' 15th, it covers the 1st through the current moment.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

        ' The branch controls are hidden first and shown again only under bAdaToko, so the branch
        ' row stays invisible by default.
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False

        If bAdaToko Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If

        ' Focus starts on the first customer box, where the Enter chain begins.
        txtPelanggan_d.Focus()
    End Sub
#End Region

#Region "Protected Sub"
    Private Sub frmLapLabaRugiService_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        ' SimpleButton2 only closes the form.
        Close()
    End Sub
#End Region

#Region "Pelanggan Dari"
    ''' <summary>
    ''' Prompt columns are NAMA, KODE, AL1. sValues holds the picked row in that column order, so
    ''' the handlers read the code from index 1.
    ''' </summary>
    Private Sub txtPelanggan_d_ButtonClick(ByVal sender As Object, ByVal e As ButtonPressedEventArgs) Handles txtPelanggan_d.ButtonClick
        ' Prompt kode pelanggan
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' Setting Text raises txtPelanggan_d_EditValueChanged, which fills the customer name
            ' label.
            txtPelanggan_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' F1 opens the same prompt as the editor button, so keyboard users need no mouse.
    ''' </summary>
    Private Sub txtPelanggan_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves through the fields in this order: customer range, salesman, warehouse,
            ' invoice range, date range, then txtPN_d.
            txtPelanggan_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Prompt kode pelanggan
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPelanggan_d.Text = sValues(1)
            End If
        End If
    End Sub
#End Region

#Region "Pelanggan Sampai"
    Private Sub txtPelanggan_s_ButtonClick(ByVal sender As Object, ByVal e As ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        ' Prompt kode pelanggan
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPelanggan_s.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Upper bound of the customer range. It uses the same prompt and code index as the lower
    ''' bound, and Enter continues to the salesman box.
    ''' </summary>
    Private Sub txtPelanggan_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSalesman.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Prompt kode pelanggan
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPelanggan_s.Text = sValues(1)
            End If
        End If
    End Sub
#End Region

#Region "Salesman"
    ''' <summary>
    ''' The salesman prompt has the same NAMA, KODE, AL1 layout as the customer prompt, so the code
    ''' is again at index 1.
    ''' </summary>
    Private Sub txtSalesman_ButtonClick(ByVal sender As Object, ByVal e As ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        ' Prompt kode salesman
        If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtSalesman.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSalesman_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSalesman.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' After the salesman, Enter moves to the warehouse box.
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Prompt kode salesman
            If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSalesman.Text = sValues(1)
            End If
        End If
    End Sub
#End Region

#Region "Gudang"
    ''' <summary>
    ''' The warehouse prompt leaves out rows whose TIPE is '1'. IFNULL maps a missing TIPE to '0',
    ''' so warehouses with no type still appear.
    ''' </summary>
    Private Sub txtGD_ButtonClick(ByVal sender As Object, ByVal e As ButtonPressedEventArgs) Handles txtGD.ButtonClick
        ' Prompt kode gudang
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' KODE is the first selected column here, so the code comes from index 0 rather than
            ' 1.
            txtGD.Text = sValues(0)
        End If
    End Sub

    Private Sub txtGD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' From the warehouse, Enter moves to the first invoice box.
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Prompt kode gudang
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtGD.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on every edit, including each typed keystroke and each value set by the prompt. An
    ''' unknown code falls back to the "" argument, so the label is blanked rather than left stale.
    ''' </summary>
    Private Sub txtGD_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGD.EditValueChanged
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & SqlText(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub
#End Region

#Region "Faktur"
    ''' <summary>
    ''' The invoice prompt joins sales headers to customers for the name column. Under bAdaToko it
    ''' adds a WHERE on the current sToko, so only that branch's invoices are offered. The sort list
    ''' puts the newest dates and invoice numbers first.
    ''' </summary>
    Private Sub txtFaktur_d_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' Prompt faktur
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' NO_FAKTUR is the first selected column, so the invoice number comes from index 0.
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves from the lower to the upper invoice box; F1 repeats the button prompt.
    ''' </summary>
    Private Sub txtFaktur_d_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Prompt faktur
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The upper invoice bound uses the same branch-filtered prompt as the lower bound.
    ''' </summary>
    Private Sub txtFaktur_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        ' Prompt faktur
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_s_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' From the upper invoice box, Enter continues into the date range.
            dtTgl_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Prompt faktur
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub
#End Region

#Region "Tanggal"
    ''' <summary>
    ''' Date editors have no prompt; Enter only advances focus.
    ''' </summary>
    Private Sub dtTgl_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub

    Private Sub dtTgl_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The date range hands focus to txtPN_d. The part-number range then continues from
            ' txtPN_d to txtPN_s and on to txtKlpBarang.
            txtPN_d.Focus()
        End If
    End Sub
#End Region

#Region "Kelompok Barang"
    ''' <summary>
    ''' The item-group prompt lists KODE, INISIAL, NAMA, so the group code is at index 0.
    ''' </summary>
    Private Sub txtKlpBarang_ButtonClick(ByVal sender As Object, ByVal e As ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        ' Prompt kelompok barang
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter does not advance until the box holds a code that exists in MKLPBARANG. An empty or
    ''' unknown code reopens the prompt, and focus stays here.
    ''' </summary>
    Private Sub txtKlpBarang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Or evaluates both operands, so the existence lookup also runs when the box is empty.
            ' Either condition sends the user to the prompt.
            If txtKlpBarang.Text = "" Or bValidFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'") = False Then
                ' Prompt kelompok barang
                If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtKlpBarang.Text = sValues(0)
                End If
            Else
                ' Only a valid group code moves focus on to the item code.
                txtKodeBarang.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' Prompt kelompok barang
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub
#End Region

#Region "Kode Barang"
    ''' <summary>
    ''' With a group entered, the item prompt lists only that group's items. With the group box
    ''' empty, the prompt lists all of MBARANG.
    ''' </summary>
    Private Sub txtBrg_ButtonClick(ByVal sender As Object, ByVal e As ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        ' Prompt kode barang
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & SqlText(txtKlpBarang.Text) & "'", "") & " ", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' Picking an item overwrites the group box with the item's own KLP (index 2), so group
            ' and item code always agree after a prompt pick.
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter advances only when the group and item code together match an MBARANG row; otherwise
    ''' the prompt opens.
    ''' </summary>
    Private Sub txtBrg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The check pairs KLP with KODE, so a code that exists only under another group fails.
            ' For example, item X in group A, typed while the group box shows B, reopens the
            ' prompt.
            If txtKodeBarang.Text = "" Or bValidFieldValue("MBARANG", "KLP='" & SqlText(txtKlpBarang.Text) & "' AND KODE='" & SqlText(txtKodeBarang.Text) & "'") = False Then
                ' Prompt kode barang
                If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & SqlText(txtKlpBarang.Text) & "'", "") & " ", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtKlpBarang.Text = sValues(2)
                    txtKodeBarang.Text = sValues(3)
                    txtNamaBarang.Text = sValues(0)
                End If
            Else
                ' A matching item moves focus to the SN combo.
                cboSN.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & SqlText(txtKlpBarang.Text) & "'", "") & " ", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

#End Region

#Region "SN"
    ''' <summary>
    ''' The SN and type combos have no prompts; Enter just walks on toward the end of the chain.
    ''' </summary>
    Private Sub cboSN_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSN.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboTipe.Focus()
        End If
    End Sub
#End Region

#Region "Tipe"
    ''' <summary>
    ''' Type is the last field when there is no branch. Enter then triggers SimpleButton1 instead of
    ''' moving focus.
    ''' </summary>
    Private Sub cboTipe_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboTipe.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko Then
                txtToko.Focus()
            Else
                ' PerformClick raises SimpleButton1's Click, so pressing Enter here does the same
                ' as pressing the button.
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub
#End Region

#Region "Toko"

    ''' <summary>
    ''' The branch prompt lists NAMA, KODE, AL1 from MCABANG; index 1 is the branch code.
    ''' </summary>
    Private Sub txtToko_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' Prompt kode cabang
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' F1 always prompts. Enter prompts only when the box is empty and otherwise fires
    ''' SimpleButton1, ending the chain.
    ''' </summary>
    Private Sub txtToko_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' Prompt kode cabang
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Prompt kode cabang
            If txtToko.Text = "" Then
                ' Only emptiness is tested here. A non-empty branch code goes straight to
                ' SimpleButton1 without being looked up in MCABANG.
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub
#End Region

#Region "Change Event"
    ''' <summary>
    ''' Each name label tracks its code box the same way: a lookup of NAMA by KODE on every change,
    ''' with "" when no row matches.
    ''' </summary>
    Private Sub txtSalesman_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSalesman.EditValueChanged
        txtNamaSalesman.Text = CStr(GetFieldValue("MSALESMAN", "KODE='" & SqlText(txtSalesman.Text) & "'", "NAMA", ""))
    End Sub

    ''' <summary>
    ''' Both customer bounds have their own name label, filled independently from MPELANGGAN.
    ''' </summary>
    Private Sub txtPelanggan_d_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPelanggan_d.EditValueChanged
        txtNamaPelanggan_d.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan_d.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtPelanggan_s_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPelanggan_s.EditValueChanged
        txtNamaPelanggan_s.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan_s.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' The group name label follows txtKlpBarang, including when an item pick rewrites the group
    ''' code.
    ''' </summary>
    Private Sub txtKlpBarang_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' The branch name label updates even while the branch fields are hidden.
    ''' </summary>
    Private Sub txtToko_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub
#End Region

#Region "PN"
    ''' <summary>
    ''' The part-number prompt lists PN, KLP, KODE from MBARANG, and only PN at index 0 is taken, so
    ''' the range works on part numbers rather than item codes.
    ''' </summary>
    Private Sub txtPN_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        ' Prompt PN
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPN_d.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves from the lower to the upper part-number box; F1 repeats the button prompt.
    ''' </summary>
    Private Sub txtPN_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPN_d.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The upper part-number bound uses the same prompt and also takes index 0.
    ''' </summary>
    Private Sub txtPN_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        ' Prompt PN
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPN_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' The part-number range hands focus to the item group box, which starts the validated
    ''' group-then-item sequence.
    ''' </summary>
    Private Sub txtPN_s_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKlpBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPN_s.Text = sValues(0)
            End If
        End If
    End Sub
#End Region


End Class
