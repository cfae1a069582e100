' Builds a supplier-based profit and loss report and handles the lookup fields on its filter form.
' On print, the work table LTRLABARUGI is rebuilt, each tracked serial gets its purchase supplier,
' invoice, date and reference written back, and amounts may be scaled by a system percentage. A
' filter string is then assembled from the combo boxes and supplier range, and one of three report
' layouts is opened. The remaining handlers open lookup prompts whose chosen row comes back
' through sValues, or move focus along a fixed Enter-key chain of fields. The non-local sSQL
' string is overwritten by each step, so every statement is built and run before the next one is
' composed.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports BELREVEX.CELLULAR

Partial Public Class frmLapLabaRugiSupplier
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Fills supplier data for every LTRLABARUGI row with TRACKING=1, so it only has work to do
    ''' after the table has been filled. For each serial, GetSupplierIMEI gets the SN and the
    ''' RETUR_KET value (aliased INPOS) and returns a semicolon-separated string. Its parts 0 to 3
    ''' are written to SUPPLIER, FAKTUR_BELI, TGL_BELI and REF_BELI. The supplier name is looked up
    ''' in MSUPPLIER and stored in NSUPPLIER.
    ''' </summary>
    Private Sub ProsesGetSupplier()
        Dim oDS_Supp As DataSet
        Dim sSupplier() As String
        Dim k As Integer

        Try
            ' Ordering by SN makes the progress label walk through the serials in sorted order.
            sSQL = "SELECT RETUR_KET AS INPOS,SN,RECNUM FROM LTRLABARUGI WHERE TRACKING=1 ORDER BY SN"
            oDS_Supp = New DataSet
            oDS_Supp = GetDataSet("SUPP", sSQL)

            ' On an empty result the method returns before the progress form is shown, so there is
            ' nothing to close.
            If oDS_Supp.Tables("SUPP").Rows.Count = 0 Then Exit Sub
            frmProgress.Show(Me)
            frmProgress.Text = "Proses Cek Supplier IMEI :"
            frmProgress.PB.Properties.Minimum = 0
            ' The maximum is the row count and each row performs one step, so with 5 rows the
            ' position goes 1, 2, 3, 4, 5 and the bar is full after the last row.
            frmProgress.PB.Properties.Maximum = oDS_Supp.Tables("SUPP").Rows.Count
            frmProgress.PB.Properties.Step = 1
            frmProgress.PB.Position = 0

            For k = 0 To oDS_Supp.Tables("SUPP").Rows.Count - 1
                sSupplier = GetSupplierIMEI(oDS_Supp.Tables("SUPP").Rows(k).Item("SN").ToString, oDS_Supp.Tables("SUPP").Rows(k).Item("INPOS").ToString).Split(";"c)
                ' The label shows a countdown of rows still to process. With 5 rows, the first row
                ' shows "4. " plus its serial and the last row shows "0. ".
                frmProgress.lblInfo.Text = oDS_Supp.Tables("SUPP").Rows.Count - 1 - k & ". " & oDS_Supp.Tables("SUPP").Rows(k).Item("SN").ToString
                frmProgress.lblInfo.Update()
                frmProgress.PB.PerformStep()
                frmProgress.PB.Update()

                ' A first part of "-" means no supplier was found for this serial, so the row
                ' keeps its current supplier columns and only the progress advances.
                If sSupplier(0) = "-" Then
                    Continue For
                End If

                ' Every value is quoted with single quotes doubled before it goes into the SQL
                ' text. A supplier code not present in MSUPPLIER gives an empty NSUPPLIER through
                ' the "" default. Parts 1 to 3 are indexed directly, so if the returned string has
                ' fewer than four parts an exception goes to the Catch block.
                sSQL = "UPDATE LTRLABARUGI SET SUPPLIER='" & Replace(sSupplier(0), "'", "''") & "',NSUPPLIER='" & Replace(GetFieldValue("MSUPPLIER", "KODE='" & Replace(sSupplier(0), "'", "''") & "'", "NAMA", "").ToString, "'", "''") & "',"
                sSQL = sSQL & "FAKTUR_BELI='" & Replace(sSupplier(1), "'", "''") & "',TGL_BELI='" & Replace(sSupplier(2), "'", "''") & "',REF_BELI='" & Replace(sSupplier(3), "'", "''") & "' "
                ' The row is matched on both SN and RECNUM, so the same serial in different
                ' records is updated one record at a time.
                sSQL = sSQL & "WHERE SN ='" & Replace(oDS_Supp.Tables("SUPP").Rows(k).Item("SN").ToString, "'", "''") & "' AND RECNUM='" & Replace(oDS_Supp.Tables("SUPP").Rows(k).Item("RECNUM").ToString, "'", "''") & "' "

                ExecuteSQL(sSQL)
            Next
            frmProgress.Close()

        Catch ex As Exception
            ' Updates already run before a failure stay in the table; only the progress form is
            ' closed and the error text from Err is shown.
            frmProgress.Close()
            MsgBox(Err.Description, MsgBoxStyle.Exclamation, "ProsesGetSupplier")
        End Try
    End Sub

    ''' <summary>
    ''' Print button handler. The order of steps matters: rebuild the work table, fill suppliers,
    ''' optionally copy supplier names into SORT1, scale amounts, then build the filter and show the
    ''' report. Each later step reads columns written by the earlier ones.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim sFilter As String

        sFilter = ""
        frmProgress2.Show()

        ' The table must be recreated before ProsesGetSupplier, because that method only reads and
        ' updates rows already in LTRLABARUGI.
        Call NewCreateTempTable()
        ProsesGetSupplier()

        ' Copies the supplier name into the SORT1 column when the seventh total option is chosen.
        ' IFNULL turns a NULL NSUPPLIER into an empty string, so those rows share one empty sort
        ' value.
        If rgTotal.SelectedIndex = 6 Then
            sSQL = "UPDATE LTRLABARUGI SET SORT1=IFNULL(NSUPPLIER,'')"
            ExecuteSQL(sSQL)
        End If

        frmProgress2.Show()

        ' Each case starts the filter with one condition, and the later clauses begin with AND, so
        ' they depend on one of these four cases having run. Case 0 matches every non-null
        ' LABA_RUGI, because the two halves together cover all numbers.
        Select Case cboNilaiLR.SelectedIndex
            Case 0
                sFilter = "([LABA_RUGI]<=0 OR [LABA_RUGI]>=0) "
            Case 1
                sFilter = "[LABA_RUGI]>0 "
            Case 2
                sFilter = "[LABA_RUGI]<0 "
            Case 3
                sFilter = "[LABA_RUGI]=0 "
        End Select

        ' The second choice of cboHargaNol limits the report to rows whose HPP_SN is zero.
        If cboHargaNol.SelectedIndex = 1 Then
            sFilter = sFilter & "AND [HPP_SN]=0 "
        End If


        ' If both supplier boxes are empty, no supplier clause is added. If only the first is
        ' filled, the clause is an exact match. Otherwise BETWEEN is used with both values, so
        ' filling only the second box gives BETWEEN ('', 'X') for an entry X.
        If txtSupp_d.Text = "" And txtSupp_s.Text = "" Then
        Else
            If txtSupp_d.Text <> "" And txtSupp_s.Text = "" Then
                sFilter = sFilter & "AND [SUPPLIER]='" & Replace(txtSupp_d.Text, "'", "''") & "' "
            Else
                sFilter = sFilter & "AND [SUPPLIER] BETWEEN ('" & Replace(txtSupp_d.Text, "'", "''") & "','" & Replace(txtSupp_s.Text, "'", "''") & "') "
            End If
        End If

        Dim lTotal, lDPP, lPPN As Double
        Dim lPersen As Int32

        lTotal = 0
        lDPP = 0
        lPPN = 0
        ' Reads PERSEN_TOTAL_LR from MSYSTEM into an Int32. A value of zero or less leaves the
        ' amounts unchanged.
        lPersen = GetFieldValue("MSYSTEM", "", "PERSEN_TOTAL_LR", "")

        ' Scales HARGA_SN, HPP_SN and LABA_RUGI in every row by the same factor, lPersen/100. For
        ' example, a setting of 80 writes "*(80/100)" into the statement for all three columns.
        ' This runs after the supplier fill and before the report reads the table.
        If lPersen > 0 Then
            sSQL = "UPDATE LTRLABARUGI SET HARGA_SN=HARGA_SN*(" & lPersen & "/100),HPP_SN=HPP_SN*(" & lPersen & "/100),LABA_RUGI=LABA_RUGI*(" & lPersen & "/100)"
            ExecuteSQL(sSQL)
        End If

        ' The two arrays pair by position: RangeTgl gets the two dates as dd/MM/yyyy joined by " -
        ' ", and NamaPerusahaan gets NAMA_PERUSAHAAN from MSYSTEM.
        Dim sVariabel() As String = {"RangeTgl", "NamaPerusahaan"}
        Dim sValue() As String = {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}

        ' Layout choice: format 0 with LR_HARGA_UNIT equal to "0" uses LLabaRugi2STDwh. Format 0
        ' with any other setting uses LLabaRugi2STDp when cboTipeKertas is at index 0, and
        ' LLabaRugi2STD otherwise. Any other format uses LLabaRugi2NEW. In every call, cboSN at
        ' index 0 passes False and any other index passes True.
        If cboFormat.SelectedIndex = 0 Then
            If GetFieldValue("MSYSTEM", "", "LR_HARGA_UNIT", "").ToString = "0" Then
                ShowReportRibbon(Application.StartupPath & "\Report\LLabaRugi2STDwh.repx", sFilter, sVariabel, sValue, "Print Laba/Rugi", False, IIf(cboSN.SelectedIndex = 0, False, True), "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
            Else
                ShowReportRibbon(Application.StartupPath & "\Report\LLabaRugi2STD" & IIf(cboTipeKertas.SelectedIndex = 0, "p", "") & ".repx", sFilter, sVariabel, sValue, "Print Laba/Rugi", False, IIf(cboSN.SelectedIndex = 0, False, True), "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
            End If
        Else
            ShowReportRibbon(Application.StartupPath & "\Report\LLabaRugi2NEW.repx", sFilter, sVariabel, sValue, "Print Laba/Rugi", False, IIf(cboSN.SelectedIndex = 0, False, True), "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Pressing Escape anywhere on the form closes it, the same as the close button.
    ''' </summary>
    Private Sub frmLapLabaRugiSupplier_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' Defaults the date range to the first day of the current month through now. The store fields
    ''' are hidden first and shown again only when bAdaToko is set.
    ''' </summary>
    Private Sub frmLapLabaRugiSupplier_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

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

    Private Sub frmLapLabaRugiSupplier_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The customer prompt lists NAMA, KODE and AL1 in that order, so sValues(1) is the customer
    ''' code placed in the field.
    ''' </summary>
    Private Sub txtPelanggan_d_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_d.ButtonClick
        Dim sSQL As String

        sSQL = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN"

        If ShowPrompt("Prompt Pelanggan", sSQL, "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Int32() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPelanggan_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the second customer field and F1 opens the same prompt as the button.
    ''' Other keys do nothing, although the query string is built first for every key.
    ''' </summary>
    Private Sub txtPelanggan_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan_d.KeyDown
        Dim sSQL As String

        sSQL = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN"

        If e.KeyCode = Keys.Return Then
            txtPelanggan_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", sSQL, "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Int32() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtPelanggan_d.Text = sValues(1)
        End If
    End Sub

    Private Sub txtPelanggan_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        Dim sSQL As String

        sSQL = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN"

        If ShowPrompt("Prompt Pelanggan", sSQL, "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Int32() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPelanggan_s.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the salesman field; F1 fills the second customer field with the code from
    ''' sValues(1).
    ''' </summary>
    Private Sub txtPelanggan_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan_s.KeyDown
        Dim sSQL As String

        sSQL = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN"

        If e.KeyCode = Keys.Return Then
            txtSalesman.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", sSQL, "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Int32() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtPelanggan_s.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' The salesman query also puts KODE second, so sValues(1) is the salesman code.
    ''' </summary>
    Private Sub txtSalesman_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        Dim sSQL As String

        sSQL = "SELECT NAMA,KODE,AL1 FROM MSALESMAN"

        If ShowPrompt("Prompt Salesman", sSQL, "MSALESMAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Int32() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtSalesman.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the warehouse field; F1 opens the salesman prompt.
    ''' </summary>
    Private Sub txtSalesman_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSalesman.KeyDown
        Dim sSQL As String

        sSQL = "SELECT NAMA,KODE,AL1 FROM MSALESMAN"

        If e.KeyCode = Keys.Return Then
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Salesman", sSQL, "MSALESMAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Int32() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtSalesman.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Warehouses with TIPE '1' are left out of the list. A NULL TIPE counts as '0', so those
    ''' warehouses stay listed. KODE is the first column, so sValues(0) is the code.
    ''' </summary>
    Private Sub txtGD_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        Dim sSQL As String

        sSQL = "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'"

        If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Int32() {100, 230}, New Boolean() {True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtGD.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the first invoice field; F1 opens the warehouse prompt.
    ''' </summary>
    Private Sub txtGD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGD.KeyDown
        Dim sSQL As String

        sSQL = "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'"

        If e.KeyCode = Keys.Return Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Int32() {100, 230}, New Boolean() {True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtGD.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the warehouse name on every edit. A code not found in MGUDANG shows an empty name
    ''' through the "" default.
    ''' </summary>
    Private Sub txtGD_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGD.EditValueChanged
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & Replace(txtGD.Text, "'", "''") & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Lists sales invoices joined to their customer. When bAdaToko is set, the list is limited to
    ''' the current sToko and the fifth prompt argument becomes True. The sort list passes TGL DESC,
    ''' then NO_FAKTUR DESC. sValues(0) is the invoice number.
    ''' </summary>
    Private Sub txtFaktur_d_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        Dim sSQL As String

        sSQL = "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' ")

        If ShowPrompt("Prompt Faktur", sSQL, "TJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Int32() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the second invoice field; F1 opens the same invoice prompt.
    ''' </summary>
    Private Sub txtFaktur_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_d.KeyDown
        Dim sSQL As String

        sSQL = "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' ")

        If e.KeyCode = Keys.Return Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", sSQL, "TJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Int32() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        Dim sSQL As String

        sSQL = "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' ")

        If ShowPrompt("Prompt Faktur", sSQL, "TJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Int32() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the start date; F1 fills the second invoice field.
    ''' </summary>
    Private Sub txtFaktur_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_s.KeyDown
        Dim sSQL As String

        sSQL = "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' ")

        If e.KeyCode = Keys.Return Then
            dtTgl_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", sSQL, "TJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Int32() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves from the start date to the end date.
    ''' </summary>
    Private Sub dtTgl_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Return Then
            dtTgl_s.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter moves from the end date on to txtPN.
    ''' </summary>
    Private Sub dtTgl_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Return Then
            txtPN.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The item group prompt lists KODE first, so sValues(0) is the group code.
    ''' </summary>
    Private Sub txtKlpBarang_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        Dim sSQL As String

        sSQL = "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG"

        If ShowPrompt("Prompt Kelompok Barang", sSQL, "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Int32() {100, 100, 300}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter only moves on when the box holds a code that bValidFieldValue finds in MKLPBARANG. An
    ''' empty box or an unknown code opens the prompt instead and keeps focus here. For example,
    ''' typing an unlisted code and pressing Enter shows the list rather than moving to
    ''' txtKodeBarang.
    ''' </summary>
    Private Sub txtKlpBarang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKlpBarang.KeyDown
        Dim sSQL As String

        sSQL = "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG"

        If e.KeyCode = Keys.Return Then
            If txtKlpBarang.Text = "" Or bValidFieldValue("MKLPBARANG", "KODE='" & Replace(txtKlpBarang.Text, "'", "''") & "'") = False Then
                If ShowPrompt("Prompt Kelompok Barang", sSQL, "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Int32() {100, 100, 300}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtKlpBarang.Text = sValues(0)
            Else
                txtKodeBarang.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", sSQL, "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Int32() {100, 100, 300}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' When a group is filled in, the item list is limited to that group (KLP). Choosing an item
    ''' writes its own group, code and name from columns 2, 3 and 0, so the group box is overwritten
    ''' with the chosen item's group.
    ''' </summary>
    Private Sub txtBrg_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        Dim sSQL As String

        sSQL = "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & Replace(txtKlpBarang.Text, "'", "''") & "'", "") & " "

        If ShowPrompt("Prompt Barang", sSQL, "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Int32() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

End Class
