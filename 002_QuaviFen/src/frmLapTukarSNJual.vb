' Collects filters for the sales IMEI exchange report and prints the report from the
' LTukarSNJual.repx layout. The print button turns the date, customer, invoice, item group or
' item, and warehouse fields into one criteria string with bracketed field names and #date#
' literals. It sends that string to ShowReportRibbon together with two named report parameters.
' Lookup prompts opened by F1 or the edit button fill the code boxes, and EditValueChanged
' handlers show the matching names. Enter moves focus through the fields in a fixed chain that
' ends by pressing the print button.
Imports BELREVEX
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraReports.UI
Public Class frmLapTukarSNJual

    ''' <summary>
    ''' Builds the criteria in sWhere one clause at a time. Only the date clause has no leading AND,
    ''' so it has to come first and every later clause starts with AND.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim sWhere As String = ""

        ' The end date is formatted with 23:59:59 so that rows from any time on the last chosen
        ' day still fall inside Between.
        sWhere += " [TGL] Between(#" & Format$(dtTgl_d.DateTime, "yyyy-MM-dd") & "#, #" & Format$(dtTgl_s.DateTime, "yyyy-MM-dd 23:59:59") & "#) "

        ' Customer rule: only "from" filled gives an exact match, both empty adds no filter, and
        ' every other case is a range. With from C01 and to C05, the clause becomes PELANGGAN >=
        ' 'C01' AND <= 'C05'.
        If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
            sWhere += "AND [PELANGGAN] = '" & txtPelanggan_d.Text & "' "
        ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
        Else
            ' This also covers "from" empty with "to" filled. The lower bound is then the empty
            ' string, so the range takes every code up to the "to" value.
            sWhere += "AND ([PELANGGAN] >= '" & txtPelanggan_d.Text & "' AND [PELANGGAN] <= '" & txtPelanggan_s.Text & "') "
        End If

        ' Invoice numbers follow the same three-way rule as customers: an exact match, no filter,
        ' or an inclusive range compared as text.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sWhere += " AND [NO_FAKTUR] ='" & txtFaktur_d.Text & "' "
        ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
        Else
            sWhere += " AND ([NO_FAKTUR] >='" & txtFaktur_d.Text & "' AND [NO_FAKTUR] <='" & txtFaktur_s.Text & "') "
        End If

        ' A chosen item code filters on both group and code. It pairs with the item prompt, which
        ' fills txtKlpBarang and txtKodeBarang together.
        If txtKodeBarang.Text <> "" Then
            sWhere += " AND [KLP] = '" & txtKlpBarang.Text & "' AND [KODE] = '" & txtKodeBarang.Text & "' "
        ElseIf txtKlpBarang.Text <> "" Then
            Dim sHuruf As String
            ' Reads the INISIAL of the chosen group and falls back to an empty string when the
            ' code is not in MKLPBARANG.
            sHuruf = GetFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
            ' Collects every group whose INISIAL starts with that prefix, so a single group can
            ' stand for a whole family of groups in the report.
            Dim oClosing As New DataSet
            oClosing = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & MySqlHelper.EscapeString(sHuruf) & "%'")
            ' A group with no INISIAL, or one not in the master, matches only its own code.
            If sHuruf <> "" AndAlso oClosing.Tables("MKLPBARANG").Rows.Count > 0 Then
                sWhere += " AND [KLP] IN ( "
                ' Turns the matched codes into a quoted, comma-separated list. With groups A1 and
                ' A2 it gives IN ( 'A1','A2'), and the comma is left off after the last row.
                For i As Integer = 0 To oClosing.Tables("MKLPBARANG").Rows.Count - 1
                    sWhere += "'" & oClosing.Tables("MKLPBARANG").Rows(i).Item("KODE") & "'"
                    If i <> oClosing.Tables("MKLPBARANG").Rows.Count - 1 Then
                        sWhere += ","
                    End If
                Next
                sWhere += ")"
            Else
                sWhere += " AND [KLP] = '" & txtKlpBarang.Text & "' "
            End If
        End If

        ' The warehouse is an exact match and is skipped when the box is empty.
        If txtGD.Text <> "" Then
            sWhere += " AND [GD] = '" & txtGD.Text & "' "
        End If

        ' VB arrays declared with upper bound 1 hold two items. oParam holds parameter names and
        ' oIsi holds their values, paired by index.
        Dim oParam(1) As String
        Dim oIsi(1) As String
        oParam(0) = "RangeTgl"
        oParam(1) = "NamaPerusahaan"

        ' The date range is shown to the reader as day/month/year, while the criteria above use
        ' year-month-day.
        oIsi(0) = Format$(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format$(dtTgl_s.DateTime, "dd/MM/yyyy")
        ' The company name is read from MSYSTEM with an empty condition and an empty default.
        oIsi(1) = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString

        ' The layout path is taken from the application startup folder, so the Report folder has
        ' to sit beside the executable.
        Call ShowReportRibbon(Application.StartupPath & "\Report\LTukarSNJual.repx", sWhere, oParam, oIsi, "Print Laporan Tukar Imei Penjualan", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    ''' <summary>
    ''' Escape closes the form, the same as SimpleButton2.
    ''' </summary>
    Private Sub frmLapTukarSNJual_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmLapTukarSNJual_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both buttons take their icons from the main form's shared image list, picked by index.
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5

        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        ' The default range runs from the first day of the current month up to the current time.
        dtTgl_d.DateTime = DateSerial(Year(Now()), Month(Now()), 1)
        dtTgl_s.DateTime = Now()

        ' The store label and boxes are hidden when the form loads, although txtGD can still move
        ' focus to txtToko when bAdaToko is True.
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False

        txtPelanggan_d.Focus()
    End Sub

    Private Sub frmLapTukarSNJual_Resize(sender As Object, e As EventArgs) Handles Me.Resize
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtSupp_d_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtPelanggan_d.ButtonClick
        ' The prompt query selects NAMA, KODE, AL1, so sValues(1) lines up with KODE and the box
        ' gets the customer code, not the name.
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPelanggan_d.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves through the fields in this order: customer from, customer to, invoice
            ' from, invoice to, date from, date to, group, item, warehouse.
            txtPelanggan_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPelanggan_d.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtSupp_s_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPelanggan_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPelanggan_s.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtFaktur_d_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' Invoice prompts read from TTUKARSNJUAL and take sValues(0), the NO_FAKTUR column.
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.PELANGGAN FROM TTUKARSNJUAL A", "TTUKARSNJUAL", {"No. Faktur", "Ref", "Tanggal", "Pelanggan"}, IIf(bAdaToko = False, False, True), {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.PELANGGAN FROM TTUKARSNJUAL A", "TTUKARSNJUAL", {"No. Faktur", "Ref", "Tanggal", "Pelanggan"}, IIf(bAdaToko = False, False, True), {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.PELANGGAN FROM TTUKARSNJUAL A", "TTUKARSNJUAL", {"No. Faktur", "Ref", "Tanggal", "Pelanggan"}, IIf(bAdaToko = False, False, True), {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' After the invoice range, focus goes back up to the date fields and does not continue
            ' to the group box.
            dtTgl_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.PELANGGAN FROM TTUKARSNJUAL A", "TTUKARSNJUAL", {"No. Faktur", "Ref", "Tanggal", "Pelanggan"}, IIf(bAdaToko = False, False, True), {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub dtTgl_d_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub

    Private Sub dtTgl_s_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' From the end date, focus goes on to the item group box.
            txtKlpBarang.Focus()
        End If
    End Sub

    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        ' sValues(0) is KODE, the first selected column, so the group box gets the code and not
        ' the initial.
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", {"Kode", "Inisial", "Kelompok Barang"}, False, {"KODE"}, {100, 100, 300}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKlpBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", {"Kode", "Inisial", "Kelompok Barang"}, False, {"KODE"}, {100, 100, 300}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtBrg_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", {"Nama", "PN", "Kelompok", "Kode"}, False, {"NAMA"}, {230, 150, 100, 120}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' One item pick sets the group, the code and the name together. This keeps the group
            ' and code pair that the print filter uses consistent.
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtBrg_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' From the item box, focus goes to the warehouse, the last filter in the chain.
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", {"Nama", "PN", "Kelompok", "Kode"}, False, {"NAMA"}, {230, 150, 100, 120}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtGD_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtGD.ButtonClick
        ' Warehouses with TIPE '1' are left out of the prompt. IFNULL turns a NULL TIPE into '0',
        ' so those warehouses still appear.
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", {"Kode", "Daftar Gudang"}, True, {"KODE"}, {100, 230}, {True, True}, _
               enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtGD.Text = sValues(0)
        End If
    End Sub

    Private Sub txtGD_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on the warehouse box either moves on to the store box or, when bAdaToko is
            ' False, runs the report at once.
            If bAdaToko = True Then
                txtToko.Focus()
            Else
                SimpleButton1.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", {"Kode", "Daftar Gudang"}, True, {"KODE"}, {100, 230}, {True, True}, _
               enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtGD.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtGD_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD.EditValueChanged
        ' Runs again on every edit and shows an empty name when the code has no match in MGUDANG.
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtToko_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter on an empty store box opens the branch prompt instead of printing. A filled
            ' box runs the report.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    Private Sub txtPelanggan_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_d.EditValueChanged
        ' Fills the name of the "from" customer as the code changes. An unknown code gives an
        ' empty name.
        txtNamaPelanggan_d.Text = GetFieldValue("MPELANGGAN", "KODE='" & MySqlHelper.EscapeString(txtPelanggan_d.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtPelanggan_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_s.EditValueChanged
        ' Does the same for the "to" customer box.
        txtNamaPelanggan_s.Text = GetFieldValue("MPELANGGAN", "KODE='" & MySqlHelper.EscapeString(txtPelanggan_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        ' Shows the group name. Group codes set by the item prompt also refresh it through this
        ' handler.
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

End Class
