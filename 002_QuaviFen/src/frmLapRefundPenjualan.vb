' Builds a filter from the form's date, customer, item group or item, part number, warehouse and
' invoice fields, then opens the refund-sales report preview with it. When cboSN is at index 1,
' CreateSN runs first. It rebuilds the same filters as SQL against qry_frefundjual and calls a
' stored procedure once per matching invoice. If that fails, the preview is skipped. Lookup
' prompts, opened by the edit button or F1, fill the code boxes from the shared sValues array.
' EditValueChanged handlers fill the name boxes from master tables, and Enter moves focus through
' the fields in a fixed chain.
Imports BELREVEX

Public Class frmLapRefundPenjualan
    ''' <summary>
    ''' Escapes a value for SQL text built in this form: backslashes are doubled and single quotes
    ''' are doubled. For example, O'Neil\ becomes O''Neil\\.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        Return Replace(Replace(sValue, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Escapes a value for the report criteria string by doubling single quotes only, leaving
    ''' backslashes unchanged. For example, a'b becomes a''b.
    ''' </summary>
    Private Function CritText(ByVal sValue As String) As String
        Return Replace(sValue, "'", "''")
    End Function

    ''' <summary>
    ''' Builds the report criteria in a fixed order: dates, customer, item group or item, part
    ''' number, warehouse, invoice. Each clause after the date is appended with a leading AND. The
    ''' optional serial-number step runs only after the criteria are complete and before the
    ''' preview. Any exception there ends the handler, so no report opens.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim sCriteria As String = ""
        ' The start date has no time part, so it means midnight. The end date is pushed to
        ' 23:59:59 of the chosen day, so refunds made later on that day still fall inside the
        ' range.
        sCriteria &= " [TGL] Between(#" & Format(dtTgl_d.DateTime, "yyyy-MM-dd") & "#, #" & Format(dtTgl_s.DateTime, "yyyy-MM-dd 23:59:59") & "#) "

        ' There are three cases. A start value alone gives an exact match, and two empty boxes
        ' give no customer filter. Every other case, including an end value with an empty start,
        ' reaches the BETWEEN. That clause compares the text of the name boxes, which the
        ' EditValueChanged lookups fill from the codes.
        If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
            sCriteria &= "AND [PELANGGAN] = '" & CritText(txtNamaPelanggan_d.Text) & "' "
        ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then

        Else
            sCriteria &= "AND [PELANGGAN] BETWEEN ('" & CritText(txtNamaPelanggan_d.Text) & "', '" & CritText(txtNamaPelanggan_s.Text) & "') "
        End If

        If txtKlpBarang.Text <> "" Then
            ' With an item code chosen, both the group and the code must match exactly, and the
            ' INISIAL expansion below is skipped.
            If txtKodeBarang.Text <> "" Then
                sCriteria &= " AND [KLP]='" & CritText(txtKlpBarang.Text) & "' AND [KODE]='" & CritText(txtKodeBarang.Text) & "'  "
            Else
                ' Reads the INISIAL of the chosen group. An unknown group code yields the default
                ' empty string.
                Dim sInisial As String = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                Dim dsKodeKlp As New DataSet
                ' Selects every group whose INISIAL starts with this group's INISIAL, so INISIAL
                ' AB also brings in groups with AB1 or ABX. The extra comparison of the INISIAL
                ' literal with an empty string makes the query return no rows when INISIAL is
                ' empty.
                dsKodeKlp = CELLULAR.GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & sInisial & "%' AND '" & SqlText(sInisial) & "'<>''")
                ' A group with no INISIAL (an unknown code) matches that code alone.
                If dsKodeKlp.Tables("MKLPBARANG").Rows.Count > 0 Then
                    ' Builds the list with commas only between items. With returned codes K1 and
                    ' K2, the text is  AND [KLP] IN ( 'K1','K2').
                    sCriteria &= " AND [KLP] IN ( "
                    For i As Integer = 0 To dsKodeKlp.Tables("MKLPBARANG").Rows.Count - 1
                        sCriteria &= "'" & dsKodeKlp.Tables("MKLPBARANG").Rows(i).Item("KODE") & "'"
                        If i <> dsKodeKlp.Tables("MKLPBARANG").Rows.Count - 1 Then
                            sCriteria &= ","
                        End If
                    Next
                    sCriteria &= ")"
                Else
                    sCriteria &= " AND [KLP]='" & CritText(txtKlpBarang.Text) & "' "
                End If
            End If
        End If

        ' A start part number alone becomes a LIKE pattern when it contains %, and an exact match
        ' otherwise.
        If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
            If txtPN_d.Text.Contains("%") Then
                sCriteria &= " AND [PN] LIKE '" & CritText(txtPN_d.Text) & "' "
            Else
                sCriteria &= " AND [PN]='" & CritText(txtPN_d.Text) & "' "
            End If
        ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then

        Else
            ' Once the end box is filled, a % in the start value still produces a LIKE on the
            ' start alone, and the end value is ignored. An end value with an empty start falls
            ' through to the BETWEEN with an empty lower bound.
            If txtPN_d.Text.Contains("%") Then
                sCriteria &= " AND [PN] LIKE '" & CritText(txtPN_d.Text) & "' "
            Else
                sCriteria &= " AND [PN] BETWEEN ('" & CritText(txtPN_d.Text) & "', '" & CritText(txtPN_s.Text) & "') " & vbCrLf
            End If
        End If

        If txtGD.Text <> "" Then
            sCriteria &= " AND [GD]='" & CritText(txtGD.Text) & "' "
        End If

        ' A start invoice alone is an open-ended lower bound (>=), not an exact match. With both
        ' values, the range is inclusive at both ends and compared as text. An end value alone
        ' gives >= '' together with the upper bound.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sCriteria &= " AND [NO_NOTA]>='" & CritText(txtFaktur_d.Text) & "' "
        ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then

        Else
            sCriteria &= " AND ([NO_NOTA]>='" & CritText(txtFaktur_d.Text) & "' AND [NO_NOTA]<='" & CritText(txtFaktur_s.Text) & "') "
        End If
        ' Index 1 is the only selection that triggers serial-number creation.
        If cboSN.SelectedIndex = 1 Then
            Try
                CreateSN()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical)
                Exit Sub
            End Try
        End If

        Dim zParamater() As String = {"RangeTgl", "NamaPerusahaan"}
        ' RangeTgl is the display text dd/MM/yyyy - dd/MM/yyyy. NamaPerusahaan is read from
        ' MSYSTEM with no condition, with an empty string as the default.
        Dim zNilai() As String = {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), CELLULAR.GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString, cboSN.SelectedIndex}
        ' The criteria built above are passed to the report layout file under the Report folder
        ' beside the executable. The boolean built with IIf is False only when cboSN is at index
        ' 0.
        ShowReportRibbon(Application.StartupPath & "\Report\LRefundPenjualan.repx", sCriteria, zParamater, zNilai, "Print Refund Penjualan", False, IIf(cboSN.SelectedIndex = 0, False, True), "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    ''' <summary>
    ''' Applies the same filter fields as the report, written as SQL for qry_frefundjual. The
    ''' customer filter here compares the code boxes, and all values go through SqlText. The query
    ''' collects the matching invoice numbers and then executes the stored procedure for each one.
    ''' </summary>
    Private Sub CreateSN()
        Try
            Dim sCriteria As String = ""
            ' DATE(TGL) drops the time of day, so comparing it with date-only strings includes the
            ' whole end day without an explicit 23:59:59 bound.
            sCriteria &= "WHERE DATE(TGL) Between '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' "

            If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                sCriteria &= "AND PELANGGAN = '" & SqlText(txtPelanggan_d.Text) & "' "
            ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then

            Else
                ' The SQL BETWEEN includes both the start code and the end code.
                sCriteria &= "AND PELANGGAN BETWEEN '" & SqlText(txtPelanggan_d.Text) & "' AND '" & SqlText(txtPelanggan_s.Text) & "' "
            End If

            If txtKlpBarang.Text <> "" Then
                If txtKodeBarang.Text <> "" Then
                    sCriteria &= " AND KLP='" & SqlText(txtKlpBarang.Text) & "' AND KODE='" & SqlText(txtKodeBarang.Text) & "'  "
                Else
                    Dim sInisial As String = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    Dim dsKodeKlp As New DataSet
                    dsKodeKlp = CELLULAR.GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & sInisial & "%' AND '" & SqlText(sInisial) & "'<>''")
                    If dsKodeKlp.Tables("MKLPBARANG").Rows.Count > 0 Then
                        ' Same prefix expansion and comma-joined list as the report filter, but
                        ' without brackets around the column name.
                        sCriteria &= " AND KLP IN ( "
                        For i As Integer = 0 To dsKodeKlp.Tables("MKLPBARANG").Rows.Count - 1
                            sCriteria &= "'" & dsKodeKlp.Tables("MKLPBARANG").Rows(i).Item("KODE") & "'"
                            If i <> dsKodeKlp.Tables("MKLPBARANG").Rows.Count - 1 Then
                                sCriteria &= ","
                            End If
                        Next
                        sCriteria &= ")"
                    Else
                        sCriteria &= " AND KLP='" & SqlText(txtKlpBarang.Text) & "' "
                    End If
                End If
            End If

            ' With an end value, a start part number always gives a BETWEEN, even when the start
            ' contains %. This differs from the report filter.
            If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                If txtPN_d.Text.Contains("%") Then
                    sCriteria &= " AND PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                Else
                    sCriteria &= " AND PN='" & SqlText(txtPN_d.Text) & "' "
                End If
            ElseIf txtPN_d.Text <> "" Then
                sCriteria &= " And PN BETWEEN '" & SqlText(txtPN_d.Text) & "' AND '" & SqlText(txtPN_s.Text) & "' " & vbCrLf
            End If

            If txtGD.Text <> "" Then
                sCriteria &= " AND GD='" & SqlText(txtGD.Text) & "' "
            End If

            ' Same three invoice cases as the report filter: a lower bound alone, an inclusive
            ' range, or no filter.
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sCriteria &= " AND NO_NOTA>='" & SqlText(txtFaktur_d.Text) & "' "
            ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then

            Else
                sCriteria &= " AND (NO_NOTA>='" & SqlText(txtFaktur_d.Text) & "' AND NO_NOTA<='" & SqlText(txtFaktur_s.Text) & "') "
            End If

            Dim ds As New DataSet
            ' GROUP BY NO_NOTA returns each invoice number once, however many rows the query holds
            ' for it, so the procedure runs only once per invoice.
            CELLULAR.sSQL = "SELECT NO_NOTA FROM qry_frefundjual " & sCriteria & " GROUP BY NO_NOTA"
            ds = CELLULAR.GetDataSet("REFUND", CELLULAR.sSQL)
            ' Invoices are processed one at a time. An exception stops the remaining invoices and
            ' is passed to SimpleButton1_Click, which shows it and skips the preview.
            If ds.Tables("REFUND").Rows.Count > 0 Then
                For i As Integer = 0 To ds.Tables("REFUND").Rows.Count - 1
                    CELLULAR.ExecuteSQL("call sp_createSNREFUNDJUAL('" & ds.Tables("REFUND").Rows(i).Item("NO_NOTA").ToString & "','N')")
                Next
            End If
        Catch ex As Exception
            ' A bare Throw rethrows the same exception with its original stack trace, so the
            ' caller sees the real failure.
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Escape closes the form, the same as SimpleButton2.
    ''' </summary>
    Private Sub frmLapRefundPenjualan_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The date range defaults to the first day of the current month through now. The store fields
    ''' are hidden first and shown again only when bAdaToko is True.
    ''' </summary>
    Private Sub frmLapRefundPenjualan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5

        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        ' DateSerial with day 1 gives the first day of the current month.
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
        txtPelanggan_d.Focus()

    End Sub

    Private Sub frmLapRefundPenjualan_Resize(sender As Object, e As EventArgs) Handles Me.Resize

    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Index 1 of sValues lines up with KODE in the prompt's select list (NAMA, KODE, AL1), so the
    ''' box receives the customer code, not the name.
    ''' </summary>
    Private Sub txtPelanggan_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_d.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPelanggan_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves focus through the fields in this order: customer start, customer end, invoice
    ''' start, invoice end, cboSN, start date, end date, part number start, part number end, item
    ''' group, item code. From the item code it goes to the store field or runs the report. F1 opens
    ''' the same lookup as the edit button.
    ''' </summary>
    Private Sub txtPelanggan_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPelanggan_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPelanggan_d.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtPelanggan_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPelanggan_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtPelanggan_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPelanggan_s.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtFaktur_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' When bAdaToko is True, the invoice list is limited to refunds of the current store
        ' sToko. Index 0 holds NO_NOTA, the first selected column.
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_NOTA,A.REF,A.TGL,B.NAMA FROM TREFUNDJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(Not bAdaToko, "", "WHERE A.TOKO='" & sToko & "' "), "TREFUNDJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan"}, True, New String() {"TGL DESC", "NO_NOTA DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_NOTA,A.REF,A.TGL,B.NAMA FROM TREFUNDJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(Not bAdaToko, "", "WHERE A.TOKO='" & sToko & "' "), "TREFUNDJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan"}, True, New String() {"TGL DESC", "NO_NOTA DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_NOTA,A.REF,A.TGL,B.NAMA FROM TREFUNDJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(Not bAdaToko, "", "WHERE A.TOKO='" & sToko & "' "), "TREFUNDJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan"}, True, New String() {"TGL DESC", "NO_NOTA DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_s.KeyDown
        ' Enter on the invoice end moves focus to cboSN.
        If e.KeyCode = Keys.Enter Then
            cboSN.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_NOTA,A.REF,A.TGL,B.NAMA FROM TREFUNDJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(Not bAdaToko, "", "WHERE A.TOKO='" & sToko & "' "), "TREFUNDJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan"}, True, New String() {"TGL DESC", "NO_NOTA DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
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
            txtPN_d.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Enter on cboSN sends focus back to the start date, not to the run button.
    ''' </summary>
    Private Sub cboSN_KeyDown(sender As Object, e As KeyEventArgs) Handles cboSN.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        End If
    End Sub

    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        ' Index 0 is the group KODE, which the group filter and the INISIAL lookup both use.
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKlpBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picking an item fills the group, the code and the name together. This keeps the group and
    ''' code in the exact-match filter consistent with each other: index 2 is KLP, index 3 is KODE
    ''' and index 0 is NAMA.
    ''' </summary>
    Private Sub txtBrg_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Without store support, Enter on the item code runs the report at once through PerformClick.
    ''' </summary>
    Private Sub txtBrg_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko Then
                txtToko.Focus()
            Else
                SimpleButton1.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter on an empty store box opens the store prompt instead of running the report. A filled
    ''' box runs the report.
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
    ''' Runs a MPELANGGAN lookup on every change of the code. The name it writes is what the
    ''' report's customer filter compares, so an unknown code leaves the name box empty.
    ''' </summary>
    Private Sub txtPelanggan_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_d.EditValueChanged
        txtNamaPelanggan_d.Text = CELLULAR.GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan_d.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtPelanggan_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_s.EditValueChanged
        ' Same lookup for the end customer. Its name box feeds the upper bound of the report's
        ' customer range.
        txtNamaPelanggan_s.Text = CELLULAR.GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        ' Shows the name of the typed group code. The filters use the code itself, not this name.
        txtNamaKel.Text = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        ' Shows the name of the store code from MCABANG.
        txtNamaToko.Text = CELLULAR.GetFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtPN_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        ' Index 0 is PN, the first selected column, and it fills the start part number.
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPN_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPN_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtPN_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        ' Index 0 is PN, the first selected column, and it fills the end part number.
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPN_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on the part number end moves focus to the item group.
            txtKlpBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPN_s.Text = sValues(0)
            End If
        End If
    End Sub


    Private Sub txtGD_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        ' Lists only warehouses whose TIPE is not '1'. IFNULL treats a missing TIPE as '0', so
        ' warehouses without a type are still listed.
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtGD.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter on the warehouse moves focus to the store field when stores are enabled, and to the
    ''' start date otherwise.
    ''' </summary>
    Private Sub txtGD_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko Then
                txtToko.Focus()
            Else
                dtTgl_d.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtGD.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtGD_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD.EditValueChanged
        ' Shows the warehouse name for the typed code. The report's warehouse filter uses the code
        ' as an exact match.
        txtNamaGD.Text = CELLULAR.GetFieldValue("MGUDANG", "KODE='" & SqlText(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKodeBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKodeBarang.EditValueChanged

    End Sub

    Private Sub txtPN_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtPN_d.EditValueChanged

    End Sub
End Class
