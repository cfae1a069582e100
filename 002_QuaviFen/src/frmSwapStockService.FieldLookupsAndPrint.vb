' Serves the lookup fields, delete, and print actions of the stock-for-service swap form. Each
' code field follows one pattern: a button click or F1 opens ShowPrompt over a fixed query, and
' the code then reads the chosen row from sValues. Enter opens the same prompt only when the field
' is empty or, for warehouse and customer, not a valid code. EditValueChanged handlers fill the
' dependent name, group and code boxes, so filling a field by prompt or by typing gives the same
' result. Every value typed into SQL here passes through EscapeSqlText before it is placed inside
' single quotes.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports BELREVEX
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports MySql.Data.MySqlClient

Partial Public Class frmSwapStockService
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Opens the list of saved swap documents. In multi-store mode the WHERE on CABANG is added
    ''' only when bAdaToko is False, so a user without that flag sees only rows for sToko. With
    ''' bAdaToko True the whole table is listed.
    ''' </summary>
    Private Sub cmdTabel_Click(sender As Object, e As EventArgs) Handles cmdTabel.Click
        If bMultiToko Then
            sSQL = "SELECT A.NO_FAKTUR,A.SN,A.GD,A.TGL FROM TSWAPSTOCKSERVICE A " & IIf(bAdaToko = True, "", "WHERE CABANG='" & sToko & "' ")
        Else
            sSQL = "SELECT A.NO_FAKTUR,A.SN,A.GD,A.TGL FROM TSWAPSTOCKSERVICE A"
        End If
        ' The fifth argument evaluates to bAdaToko itself. The four header, width and visibility
        ' arrays line up by position with the four selected columns. Rows are ordered newest
        ' document number first.
        If Not ShowPrompt("Prompt Swap Stock Service", sSQL, "TSWAPSTOCKSERVICE", New String() {"No. Faktur", "IMEI", "Gudang", "Tanggal"},
        IIf(bAdaToko = False, False, True), New String() {"NO_FAKTUR DESC"}, New Integer() {150, 150, 80, 150},
        New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then Exit Sub
        ' sValues(0) is the NO_FAKTUR column of the picked row. Printing is enabled only once a
        ' saved document has been loaded this way.
        RefreshData(sValues(0))
        cmdCetak.Enabled = True
        cmdTambah.Focus()
    End Sub

    Private Sub cmdHapus_Click(sender As Object, e As EventArgs) Handles cmdHapus.Click
        ' Permission code TS5 with the delete process type is checked before any prompt. Two
        ' separate Yes answers are then needed before anything is removed.
        If Not cekPermission(iLevelUser, "TS5", eTipeProses.Hapus, "") Then Exit Sub
        If MsgBox("No Faktur '" & txtFaktur.Text & "' akan di hapus?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
            If MsgBox("Anda yakin ingin menghapus data di atas?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                Dim sSNFrom, sSN, sStatusInpos As String
                sSNFrom = txtSN.Text
                sSN = txtSNTukar.Text
                ' The INPOS value stored for the original serial is compared with the value shown
                ' on the form. If they differ, the service state changed after the form loaded, so
                ' StatusService is called and the delete is abandoned.
                sStatusInpos = GetFieldValue("STATUS_SERVICE", "SN='" & EscapeSqlText(sSNFrom) & "'", "INPOS", "").ToString
                If txtInpos.Text <> sStatusInpos Then
                    StatusService(sSNFrom)
                    Exit Sub
                End If
                'Hapus dari TSwapStockService
                sSQL = "DELETE FROM TSWAPSTOCKSERVICE WHERE NO_FAKTUR='" & EscapeSqlText(txtFaktur.Text) & "'"
                ' The swap row is removed first. The status updates below then run for both the
                ' original serial and the swapped-in serial, with STATUS_SN handled before
                ' STATUS_SERVICE.
                ExecuteSQL(sSQL)
                'Update ke Status_SN
                UpdateStatusAkhirSN(sSNFrom)
                UpdateStatusAkhirSN(sSN)
                'Update ke Status_service
                UpdateStatusAkhirService(sSNFrom)
                UpdateStatusAkhirService(sSN)
                ' After the delete the buttons are reset and the form is cleared, leaving it ready
                ' for a new entry.
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
            End If
        End If
    End Sub

    Private Sub txtSN_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSN.ButtonClick
        ' Lists only serials whose service record has a JFORM in the listed set. The same query
        ' appears in the Enter and F1 paths of txtSN_KeyDown, so all three must be changed
        ' together.
        If Not ShowPrompt("Prompt Serial Number", _
        "SELECT A.SN,A.NAMA FROM STATUS_SERVICE A WHERE A.JFORM IN ('S1','S2A','S2B','S2C','S3','S6','S6B')", _
        "STATUS_SERVICE", New String() {"Serial Number", "Nama"}, _
        False, New String() {"SN"}, _
        New Integer() {200, 400}, _
        New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then Exit Sub
        txtSN.Text = sValues(0)
        txtKLP.Text = GetFieldValue("STATUS_SERVICE", "SN='" & EscapeSqlText(sValues(0)) & "'", "KLP", "").ToString
        txtKODE.Text = GetFieldValue("STATUS_SERVICE", "SN='" & EscapeSqlText(sValues(0)) & "'", "KODE", "").ToString
    End Sub

    ''' <summary>
    ''' Any change to the serial text, whether typed or set by a prompt, reloads group, code and
    ''' item name from STATUS_SERVICE. When a name is found it also loads the customer and the last
    ''' sale. An unknown serial gives empty strings through the "" default, and the customer fields
    ''' are left untouched.
    ''' </summary>
    Private Sub txtSN_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSN.EditValueChanged
        txtKLP.Text = GetFieldValue("STATUS_SERVICE", "SN='" & EscapeSqlText(txtSN.Text) & "'", "KLP", "").ToString
        txtKODE.Text = GetFieldValue("STATUS_SERVICE", "SN='" & EscapeSqlText(txtSN.Text) & "'", "KODE", "").ToString
        txtTipeBarang.Text = GetFieldValue("STATUS_SERVICE", "SN='" & EscapeSqlText(txtSN.Text) & "'", "NAMA", "").ToString
        If txtTipeBarang.Text <> "" Then
            GetRelasi()
        End If
    End Sub
    ''' <summary>
    ''' Takes the earliest service order for the serial (ORDER BY A.TGL, LIMIT 1) and reads its
    ''' PELANGGAN column into the customer box. With no matching order, nothing on the form changes.
    ''' </summary>
    Private Sub GetRelasi()
        'TCS A
        sSQL = "SELECT B.* FROM TSERVICEA A INNER JOIN TSERVICEB B ON A.NO_ORDER=B.NO_ORDER WHERE SN='" & EscapeSqlText(txtSN.Text) & "' ORDER BY A.TGL LIMIT 1"
        Dim ds As New DataSet
        ds = GetDataSet("TSERVICEA", sSQL)
        If Not ds.Tables("TSERVICEA").Rows.Count = 0 Then
            txtPelanggan.Text = ds.Tables("TSERVICEA").Rows(0).Item("PELANGGAN").ToString
            txtNamaPelanggan.Text = GetFieldValue("MPELANGGAN", "KODE='" & EscapeSqlText(txtPelanggan.Text) & "'", "NAMA", "").ToString
            ' GetLastFakturJual returns "HARGA;NO_FAKTUR;TGL" or an empty string. Only parts 0 and
            ' 1 are used. For example, "250000;J-01;<tgl>" sets the price to 250000 and the sale
            ' document to J-01.
            Dim sHJuals As String = GetLastFakturJual(txtSN.Text)
            If sHJuals <> "" Then
                Dim sMassaHJuals() As String = sHJuals.Split(";"c)
                ' CDbl parses the price text with the current culture, so the HARGA text must be
                ' in a form that culture accepts.
                txtHargaJual.Value = CDbl(sMassaHJuals(0))
                txtFakturJual.Text = sMassaHJuals(1)
            Else
                ' No earlier sale for the serial means the price is reset to 0 and the sale
                ' document is cleared, so values from a previous serial do not stay on the form.
                txtHargaJual.Value = 0
                txtFakturJual.Text = ""
            End If

        End If
    End Sub
    ''' <summary>
    ''' Finds the most recent sale line carrying this serial by joining sale header, item line and
    ''' serial line (TJUALC.RECNUM_BARANG to TJUALB.RECNUM). The inner query is wrapped so the outer
    ''' query can order by date descending and keep one row.
    ''' </summary>
    Private Function GetLastFakturJual(ByVal SN As String) As String
        Try
            Dim sRes As String = ""

            sSQL = "SELECT * FROM(" & vbCrLf
            sSQL = sSQL & "SELECT A.NO_FAKTUR,A.PELANGGAN AS RELASI,A.TGL,B.HARGA FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TJUALC C ON B.NO_FAKTUR=C.NO_FAKTUR AND B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & EscapeSqlText(SN) & "'" & vbCrLf
            sSQL = sSQL & ") T1 ORDER BY T1.TGL DESC LIMIT 1" & vbCrLf
            Dim ds As New DataSet
            ds = GetDataSet("TJUALC", sSQL)
            If ds.Tables("TJUALC").Rows.Count <> 0 Then
                ' The three fields are joined with ';'. A document number that itself contains ';'
                ' would shift the parts the caller reads.
                sRes = ds.Tables("TJUALC").Rows(0).Item("HARGA").ToString & ";" & ds.Tables("TJUALC").Rows(0).Item("NO_FAKTUR").ToString & ";" & ds.Tables("TJUALC").Rows(0).Item("TGL").ToString
            End If
            Return sRes
        Catch ex As Exception
            MsgBox(ex.Message)
            Return ""
        End Try
    End Function

    Private Sub txtSN_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSN.KeyDown
        ' Enter opens the prompt only when the box is empty, so Enter on a typed serial keeps it
        ' as is. F1 always reopens the prompt.
        If e.KeyCode = Keys.Enter Then
            If txtSN.Text = "" Then
                If Not ShowPrompt("Prompt Serial Number", _
            "SELECT A.SN,A.NAMA FROM STATUS_SERVICE A WHERE A.JFORM IN ('S1','S2A','S2B','S2C','S3','S6','S6B')", _
            "STATUS_SERVICE", New String() {"Serial Number", "Nama"}, _
            False, New String() {"SN"}, _
            New Integer() {200, 400}, _
            New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then Exit Sub
                txtSN.Text = sValues(0)
                txtKLP.Text = GetFieldValue("STATUS_SERVICE", "SN='" & EscapeSqlText(sValues(0)) & "'", "KLP", "").ToString
                txtKODE.Text = GetFieldValue("STATUS_SERVICE", "SN='" & EscapeSqlText(sValues(0)) & "'", "KODE", "").ToString
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If Not ShowPrompt("Prompt Serial Number", _
       "SELECT A.SN,A.NAMA FROM STATUS_SERVICE A WHERE A.JFORM IN ('S1','S2A','S2B','S2C','S3','S6','S6B')", _
       "STATUS_SERVICE", New String() {"Serial Number", "Nama"}, _
       False, New String() {"SN"}, _
       New Integer() {200, 400}, _
       New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then Exit Sub
            txtSN.Text = sValues(0)
            txtKLP.Text = GetFieldValue("STATUS_SERVICE", "SN='" & EscapeSqlText(sValues(0)) & "'", "KLP", "").ToString
            txtKODE.Text = GetFieldValue("STATUS_SERVICE", "SN='" & EscapeSqlText(sValues(0)) & "'", "KODE", "").ToString
        End If
    End Sub

    Private Sub txtGD_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        ' The first warehouse prompt lists only MGUDANG rows with TIPE='0'. The swap-target
        ' warehouse prompts further down list every warehouse.
        If Not ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE TIPE='0'", "MGUDANG", _
         New String() {"Kode", "Daftar Gudang"}, False, New String() {"KODE"}, _
          New Integer() {100, 230}, _
         New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then Exit Sub
        txtGD.Text = sValues(0)
    End Sub

    Private Sub txtGD_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGD.EditValueChanged
        ' Returns an empty name for an unknown code, so the name box empties as soon as the code
        ' stops matching.
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & EscapeSqlText(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtGD_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Or does not short-circuit, so bValidFieldValue is queried even when the box is
            ' empty. Either condition, empty or not found in MGUDANG, opens the prompt.
            If txtGD.Text = "" Or Not bValidFieldValue("MGUDANG", "KODE='" & EscapeSqlText(txtGD.Text) & "'") Then
                If Not ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE TIPE='0'", "MGUDANG", New String() {"Kode", "Daftar Gudang"},
                False, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then Exit Sub
                txtGD.Text = sValues(0)
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If Not ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE TIPE='0'", "MGUDANG", New String() {"Kode", "Daftar Gudang"},
                False, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then Exit Sub
            txtGD.Text = sValues(0)
        End If
    End Sub

    Private Sub txtSNTukar_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSNTukar.ButtonClick
        ' The replacement serial is chosen from STATUS_SN rows with MK='M' and shows document,
        ' date, price and relation. The query and arrays are repeated in both KeyDown paths.
        If Not ShowPrompt("Prompt Serial Number", _
       "SELECT SN,BUKTI AS NO_FAKTUR,TGL,HARGA,NRELASI FROM STATUS_SN WHERE MK='M' ", _
       "STATUS_SN", New String() {"Serial Numbers", "No. Faktur", "Tanggal", "Harga", "Pelanggan/Supplier"}, _
       True, New String() {"SN"}, _
       New Integer() {200, 150, 100, 100, 300}, _
       New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then Exit Sub
        txtSNTukar.Text = sValues(0)
        txtKLP2.Text = GetFieldValue("STATUS_SN", "SN='" & EscapeSqlText(sValues(0)) & "'", "KLP", "").ToString
        txtKODE2.Text = GetFieldValue("STATUS_SN", "SN='" & EscapeSqlText(sValues(0)) & "'", "KODE", "").ToString
    End Sub

    ''' <summary>
    ''' Loads group and code from STATUS_SN first, then uses both to look up the item name in
    ''' MBARANG. The order matters because the name query reads txtKLP2 and txtKODE2. Warehouse and
    ''' source document (BUKTI) come from the same STATUS_SN row.
    ''' </summary>
    Private Sub txtSNTukar_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSNTukar.EditValueChanged
        txtKLP2.Text = GetFieldValue("STATUS_SN", "SN='" & EscapeSqlText(txtSNTukar.Text) & "'", "KLP", "").ToString
        txtKODE2.Text = GetFieldValue("STATUS_SN", "SN='" & EscapeSqlText(txtSNTukar.Text) & "'", "KODE", "").ToString
        txtTipeBarangTukar.Text = GetFieldValue("MBARANG", "KLP='" & EscapeSqlText(txtKLP2.Text) & "' AND KODE='" & EscapeSqlText(txtKODE2.Text) & "'", "NAMA", "").ToString
        ' Setting txtGD2 here also runs txtGD2_EditValueChanged, which fills the warehouse name.
        txtGD2.Text = GetFieldValue("STATUS_SN", "SN='" & EscapeSqlText(txtSNTukar.Text) & "'", "GD", "").ToString
        txtFakturTukar.Text = GetFieldValue("STATUS_SN", "SN='" & EscapeSqlText(txtSNTukar.Text) & "'", "BUKTI", "").ToString
    End Sub

    Private Sub txtSNTukar_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSNTukar.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtSNTukar.Text = "" Then
                If Not ShowPrompt("Prompt Serial Number", _
           "SELECT SN,BUKTI AS NO_FAKTUR,TGL,HARGA,NRELASI FROM STATUS_SN WHERE MK='M' ", _
           "STATUS_SN", New String() {"Serial Numbers", "No. Faktur", "Tanggal", "Harga", "Pelanggan/Supplier"}, _
           True, New String() {"SN"}, _
           New Integer() {200, 150, 100, 100, 300}, _
           New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then Exit Sub
                txtSNTukar.Text = sValues(0)
                txtKLP2.Text = GetFieldValue("STATUS_SN", "SN='" & EscapeSqlText(sValues(0)) & "'", "KLP", "").ToString
                txtKODE2.Text = GetFieldValue("STATUS_SN", "SN='" & EscapeSqlText(sValues(0)) & "'", "KODE", "").ToString
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If Not ShowPrompt("Prompt Serial Number", _
      "SELECT SN,BUKTI AS NO_FAKTUR,TGL,HARGA,NRELASI FROM STATUS_SN WHERE MK='M' ", _
      "STATUS_SN", New String() {"Serial Numbers", "No. Faktur", "Tanggal", "Harga", "Pelanggan/Supplier"}, _
      True, New String() {"SN"}, _
      New Integer() {200, 150, 100, 100, 300}, _
      New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then Exit Sub
            txtSNTukar.Text = sValues(0)
            txtKLP2.Text = GetFieldValue("STATUS_SN", "SN='" & EscapeSqlText(sValues(0)) & "'", "KLP", "").ToString
            txtKODE2.Text = GetFieldValue("STATUS_SN", "SN='" & EscapeSqlText(sValues(0)) & "'", "KODE", "").ToString
        End If
    End Sub

    Private Sub txtGD2_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD2.ButtonClick
        If Not ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG", "MGUDANG", _
          New String() {"Kode", "Daftar Gudang"}, False, New String() {"KODE"}, _
           New Integer() {100, 230}, _
          New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then Exit Sub
        txtGD2.Text = sValues(0)
    End Sub

    Private Sub txtGD2_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGD2.EditValueChanged
        txtNamaGD2.Text = GetFieldValue("MGUDANG", "KODE='" & EscapeSqlText(txtGD2.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtGD2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGD2.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtGD2.Text = "" Or Not bValidFieldValue("MGUDANG", "KODE='" & EscapeSqlText(txtGD2.Text) & "'") Then
                If Not ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG", "MGUDANG", New String() {"Kode", "Daftar Gudang"},
                False, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then Exit Sub
                txtGD2.Text = sValues(0)
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If Not ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG", "MGUDANG", New String() {"Kode", "Daftar Gudang"},
                False, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then Exit Sub
            txtGD2.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPelanggan_ButtonClick(ByVal sender As Object, ByVal e As ButtonPressedEventArgs) Handles txtPelanggan.ButtonClick
        ' The customer prompt selects NAMA first and KODE second and orders by name. That is why
        ' the code is read from sValues(1), not sValues(0).
        If Not ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"},
         False, New String() {"NAMA"}, New Integer() {250, 100, 230},
         New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then Exit Sub
        txtPelanggan.Text = sValues(1)
    End Sub

    Private Sub txtPelanggan_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtPelanggan.EditValueChanged
        ' Called whenever the customer code changes, including when GetRelasi fills it from the
        ' service order.
        txtNamaPelanggan.Text = GetFieldValue("MPELANGGAN", "KODE='" & EscapeSqlText(txtPelanggan.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtPelanggan_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtPelanggan.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Same rule as the warehouse fields: an empty box or a code not present in MPELANGGAN
            ' opens the prompt, and F1 always opens it.
            If txtPelanggan.Text = "" Or Not bValidFieldValue("MPELANGGAN", "KODE='" & EscapeSqlText(txtPelanggan.Text) & "'") Then
                If Not ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"},
                False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then Exit Sub
                txtPelanggan.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If Not ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"},
                False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then Exit Sub
            txtPelanggan.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' HPP is recalculated from both amounts whichever one changes. For example, plus 100000 and
    ''' minus 30000 gives 70000, and a larger minus gives a negative result.
    ''' </summary>
    Private Sub txtNilaiHppPlus_EditValueChanged(sender As Object, e As EventArgs) Handles txtNilaiHppPlus.EditValueChanged
        txtHPP.Value = txtNilaiHppPlus.Value - txtNilaiHppMin.Value
    End Sub

    Private Sub txtNilaiHppMin_EditValueChanged(sender As Object, e As EventArgs) Handles txtNilaiHppMin.EditValueChanged
        txtHPP.Value = txtNilaiHppPlus.Value - txtNilaiHppMin.Value
    End Sub

    Private Sub cmdCetak_Click(sender As Object, e As EventArgs) Handles cmdCetak.Click
        ' Centres the print choice panel on the form by half-width and half-height offsets. For
        ' example, a form 800 wide and a panel 300 wide gives x = 400 - 150 = 250.
        panelMedia.Visible = True
        PanelCetak.Location = New Point(CInt((Me.Width / 2) - (PanelCetak.Width / 2)), CInt((Me.Height / 2) - (PanelCetak.Height / 2)))
        PanelCetak.Visible = True
        ' The second print button gets focus, so pressing Enter at once takes the SimpleButton2
        ' path.
        SimpleButton2.Focus()
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' The document number is read before the panel is hidden. Application.DoEvents lets the
        ' hidden panel repaint away before the report window opens.
        Dim sFaktur As String = txtFaktur.Text
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()
        Application.DoEvents()

        ' NAMA_PERUSAHAAN is read from MSYSTEM with an empty filter, so the first row returned
        ' supplies the company name.
        Dim sNamaPerusahaan As String = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString
        Dim sNama As String = txtNamaPelanggan.Text
        'Biasa
        ShowReportRibbon(Application.StartupPath & "\Report\FSwapService.repx", "[NO_FAKTUR] = '" & sFaktur & "'", New String() {"NamaPerusahaan", "AL1", "AL2", "Telp", "Fax", "NPELANGGAN"}, New String() {sNamaPerusahaan, AttributToko.sAlamat1, AttributToko.sAlamat2, AttributToko.sTelp, AttributToko.sFax, sNama}, "Print Form Swap Stock Service", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
        ' Reloads the document after printing so the form shows its stored state again.
        RefreshData(txtFaktur.Text)
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Dim sFaktur As String = txtFaktur.Text
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()
        Application.DoEvents()

        Dim sNamaPerusahaan As String = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString
        Dim sNama As String = txtNamaPelanggan.Text
        ' Same report, filter and parameters as SimpleButton1, with True as the sixth argument.
        ' Any change to the report path or parameters must be made in both handlers.
        ShowReportRibbon(Application.StartupPath & "\Report\FSwapService.repx", "[NO_FAKTUR] = '" & sFaktur & "'", New String() {"NamaPerusahaan", "AL1", "AL2", "Telp", "Fax", "NPELANGGAN"}, New String() {sNamaPerusahaan, AttributToko.sAlamat1, AttributToko.sAlamat2, AttributToko.sTelp, AttributToko.sFax, sNama}, "Print Form Swap Stock Service", True, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
        RefreshData(txtFaktur.Text)
    End Sub

    ''' <summary>
    ''' Turns Nothing into an empty string, then escapes quotes and backslashes with
    ''' MySqlHelper.EscapeString. The result is only fit to sit inside a single-quoted MySQL
    ''' literal. It is Shared because it reads no form state.
    ''' </summary>
    Private Shared Function EscapeSqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(sValue)
    End Function

    Private Sub PanelControl1_Paint(sender As Object, e As PaintEventArgs) Handles PanelControl1.Paint

    End Sub
End Class
