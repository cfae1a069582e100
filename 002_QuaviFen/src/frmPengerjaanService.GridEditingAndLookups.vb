' Handles line editing in the grid and the lookup fields of the service work order form, reading
' MySQL through shared helpers such as ShowPrompt, GetFieldValue and bValidFieldValue. A line edit
' goes first to the grid's ValidateRow, which saves the order header if it is missing and checks
' NAMA, then to RowUpdated, which writes dtTrading back through daTrading and reloads the grid.
' PromptFaktur and PromptSupp fill the focused row from the picked prompt row. They share the
' form-level bPromptGrid flag with ValidateRow so that a freshly added row stays open. The toko,
' teknisi, SN and reimbusment code fields refill their name and detail boxes on every value
' change, and the print and navigation handlers end by reloading the order through RefreshData.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Partial Public Class frmPengerjaanService
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub GridView1_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GridView1.FocusedColumnChanged
        On Error Resume Next
        Select Case e.PrevFocusedColumn.FieldName
            Case "NAMA" 'Ketika sedang edit
        End Select
    End Sub

    ''' <summary>
    ''' Setting NoAction stops the grid from showing its own error dialog when ValidateRow sets
    ''' e.Valid to False. The row just stays in edit mode, and any message comes only from
    ''' ValidateRow itself.
    ''' </summary>
    Private Sub GridView1_InvalidRowException(sender As Object, e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles GridView1.InvalidRowException
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub

    ''' <summary>
    ''' Keys are ignored while the grid has no rows. Delete removes a line through DeleteGrid.
    ''' Escape moves focus to txtKet only when no cell editor is open, and in both cases it then
    ''' discards the pending changes of the current row.
    ''' </summary>
    Private Sub GridView1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        If GridView1.RowCount > 0 Then
            If e.KeyCode = Keys.Delete Then
                DeleteGrid()
            ElseIf e.KeyCode = Keys.Escape Then
                If Not (GridView1.IsEditing) Then txtKet.Focus()
                GridView1.CancelUpdateCurrentRow()
            End If
        End If
    End Sub

    Private Sub GridView1_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles GridView1.ValidateRow
        ' The order header is saved before the first line is accepted, so lines always have a
        ' TKERJASERVICEA row for this NO_ORDER. If the header fails DataIsValid, the line is
        ' rejected and the line checks below are skipped.
        If Not (bValidFieldValue("TKERJASERVICEA", "NO_ORDER='" & MySqlHelper.EscapeString(txtNoKerja.Text) & "'")) Then
            If Not (DataIsValid()) Then e.Valid = False : Exit Sub
            SimpanData()
        End If

        ' The header check above runs on every row validation, including the forced rejections
        ' below, so a prompt that adds a row can also trigger the first save of the header.
        Dim view As ColumnView = CType(sender, ColumnView)

        ' PromptFaktur and PromptSupp set bPromptGrid before they call UpdateCurrentRow. Here that
        ' commit is rejected once and the flag is cleared, so the prompt-filled new row stays open
        ' for editing instead of being saved with its other cells still empty. The NAMA check and
        ' the total are skipped on that pass.
        If bPromptGrid = True Then
            bPromptGrid = False
            e.Valid = False
        Else
            ' Only the NAMA column is checked. If the grid has no column with that field name,
            ' every row passes.
            For Each col As DevExpress.XtraGrid.Columns.GridColumn In GridView1.Columns
                Select Case col.FieldName
                    Case "NAMA"
                        ' DBNull and an empty string are both treated as a missing item. The row
                        ' is refused, the message is shown and focus goes to NAMA so the user can
                        ' fill it in.
                        If IsDBNull(view.GetRowCellValue(e.RowHandle, "NAMA")) Or view.GetRowCellValue(e.RowHandle, "NAMA").ToString = "" Then
                            e.Valid = False
                            MsgBox("Barang tidak boleh kosong.", MsgBoxStyle.Information, "Message")
                            GridView1.FocusedColumn = GridView1.Columns("NAMA")
                            Exit Sub
                        End If
                End Select
            Next

            ' Totals are recomputed only after a row has passed every check.
            HitTotalGrid()
        End If
    End Sub

    ''' <summary>
    ''' Runs after the grid has committed a valid row into dtTrading, so the database write happens
    ''' only for rows that passed ValidateRow.
    ''' </summary>
    Private Sub GridView1_RowUpdated(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView1.RowUpdated
        SaveGridData()
    End Sub

    Private Sub SaveGridData()
        Try
            ' CloseEditor pushes any value still in an open cell editor into the row before
            ' UpdateCurrentRow commits it. Without it, the last typed value would be lost.
            Dim view As ColumnView = CType(grdGrid.FocusedView, ColumnView)
            view.CloseEditor()

            If view.UpdateCurrentRow Then
                ' The command builder generates SQL from daTrading's select command. Update then
                ' sends every added, changed or deleted row of dtTrading, not only the focused
                ' one.
                Dim sqlCB As MySqlCommandBuilder = New MySqlCommandBuilder(daTrading)
                daTrading.UpdateCommand = sqlCB.GetUpdateCommand
                daTrading.Update(dtTrading)
            End If

            ' The grid is reloaded for the current order even when UpdateCurrentRow returned
            ' False. If an exception occurs, the message is shown and no reload happens.
            RefreshGrid(txtNoKerja.Text)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub PromptFaktur()

        ' The query has three layers. The inner layer takes TBELIA invoices of the focused row's
        ' SUPP (and of sToko when bAdaToko is set) and left-joins their TKERJASERVICEB lines, with
        ' missing amounts counted as 0. The middle layer sums DISC, BAYAR and BIAYA per invoice.
        ' The outer layer computes SISA = (NETTO - DISC) - BAYAR + BIAYA and keeps only positive
        ' values.
        sSQL = "SELECT *,(TB1.NETTO - TB1.DISC) - TB1.BAYAR + TB1.BIAYA AS SISA FROM (" & vbCrLf
        sSQL &= "SELECT TBA.NO_FAKTUR,TBA.NETTO,SUM(TBA.DISC) AS DISC,SUM(BAYAR) AS BAYAR,SUM(BIAYA) AS BIAYA FROM (" & vbCrLf
        sSQL &= "SELECT A.NO_FAKTUR,A.NETTO,IFNULL(B.DISC,0) AS DISC,IFNULL(B.BAYAR,0) AS BAYAR,IFNULL(B.BIAYA,0) AS BIAYA FROM TBELIA A LEFT JOIN TKERJASERVICEB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(Not (bAdaToko), "", "A.TOKO='" & MySqlHelper.EscapeString(sToko) & "' AND") & " A.SUPP='" & MySqlHelper.EscapeString(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SUPP")).ToString) & "'" & vbCrLf
        sSQL &= ") TBA GROUP BY TBA.NO_FAKTUR,TBA.NETTO" & vbCrLf
        ' Example: NETTO 1,000,000, DISC 50,000, BAYAR 900,000 and BIAYA 10,000 give SISA 60,000,
        ' so the invoice is listed. If BAYAR were 960,000, SISA would be 0 and the invoice would
        ' be hidden.
        sSQL &= ") TB1 WHERE ((TB1.NETTO - TB1.DISC) - TB1.BAYAR + TB1.BIAYA) > 0" & vbCrLf

        ' The six headers line up with the six columns the outer query returns, and NO_FAKTUR is
        ' the key of the prompt.
        If ShowPrompt("Prompt Faktur", sSQL, "TBELIA", New String() {"No. Faktur", "Saldo Hutang", "Potongan", "Pembayaran", "Biaya", "Sisa"}, False, New String() {"NO_FAKTUR"}, New Integer() {150, 100, 100, 100, 100, 100}, New Boolean() {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            bPromptGrid = True
            ' On the new-item row, AddNewRow first creates a real row, then the picked values are
            ' written into it. The UpdateCurrentRow call is rejected by ValidateRow because
            ' bPromptGrid is set, so the row remains in edit mode.
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                bPromptGrid = True 'Untuk mencengah Userform Tertutup saat record ditambahkan
                GridView1.AddNewRow()
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns.Item("NO_FAKTUR"), sValues(0))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns.Item("SALDO"), sValues(1))
                ' Choosing an invoice resets the amounts to 0 and sets TOTAL to the text "0", so
                ' nothing from a previously chosen invoice carries over.
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns.Item("DISC"), 0)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns.Item("BAYAR"), 0)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns.Item("BIAYA"), 0)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns.Item("TOTAL"), "0")
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns.Item("NO_ORDER"), txtNoKerja.Text)
                bPromptGrid = True 'Untuk mencengah Userform Tertutup saat record ditambahkan
                GridView1.UpdateCurrentRow()
            Else
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns.Item("NO_FAKTUR"), sValues(0))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns.Item("SALDO"), sValues(1))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns.Item("DISC"), 0)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns.Item("BAYAR"), 0)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns.Item("BIAYA"), 0)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns.Item("TOTAL"), "0")
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns.Item("NO_ORDER"), txtNoKerja.Text)
            End If
            GridView1.FocusedColumn = GridView1.Columns("NO_FAKTUR")
            ' The flag is cleared here as well, because on the existing-row branch no validation
            ' has consumed it. A stale True would reject the user's next real commit.
            bPromptGrid = False
        End If
    End Sub

    Private Sub PromptSupp()
        ' The code treats sValues(1) as the KODE column and sValues(0) as NAMA, following the
        ' column order of the query. This is why SUPP receives the code and NAMA receives the
        ' name.
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            bPromptGrid = True
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                bPromptGrid = True 'Untuk mencengah Userform Tertutup saat record ditambahkan
                GridView1.AddNewRow()
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SUPP"), sValues(1))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NAMA"), sValues(0))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NO_ORDER"), txtNoKerja.Text)
                bPromptGrid = True 'Untuk mencengah Userform Tertutup saat record ditambahkan
                GridView1.UpdateCurrentRow()
            Else
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SUPP"), sValues(1))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NAMA"), sValues(0))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NO_ORDER"), txtNoKerja.Text)
            End If
            GridView1.FocusedColumn = GridView1.Columns("NAMA")
            bPromptGrid = False
        End If
    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim sNoOrder As String
        sNoOrder = txtNoKerja.Text
        ' Hiding PanelCetak and running DoEvents repaints the form before the report opens. The
        ' local sParams and sValues arrays carry one report parameter, the company name read from
        ' MSYSTEM.
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()
        Application.DoEvents()

        Dim sParams(0) As String
        Dim sValues(0) As String
        sParams(0) = "NamaPerusahaan" : sValues(0) = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString
        ' The report is filtered to the current NO_ORDER. This handler and SimpleButton2_Click
        ' differ only in the sixth argument to ShowReportRibbon, False here and True there.
        ShowReportRibbon(Application.StartupPath & "\Report\FKerjaService.repx", "[NO_ORDER] = '" & sNoOrder & "'", sParams, sValues, "Print Pengerjaan Service", False, True, "", "", Nothing, Nothing, eJTrans.PengerjaanService, txtNoKerja.Text, False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
        bPrint = False

        ' Reloads the order after printing so any state changed by the report call shows on the
        ' form.
        RefreshData(txtNoKerja.Text)
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Dim sNoOrder As String
        sNoOrder = txtNoKerja.Text
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()
        Application.DoEvents()

        Dim sParams(0) As String
        Dim sValues(0) As String
        sParams(0) = "NamaPerusahaan" : sValues(0) = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString
        ShowReportRibbon(Application.StartupPath & "\Report\FKerjaService.repx", "[NO_ORDER] = '" & sNoOrder & "'", sParams, sValues, "Print Pengerjaan Service", True, True, "", "", Nothing, Nothing, eJTrans.PengerjaanService, txtNoKerja.Text, False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
        bPrint = False

        RefreshData(txtNoKerja.Text)
    End Sub

    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' The chosen KODE goes into txtToko, and its EditValueChanged handler then fills in the
        ' branch name.
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtToko.Text = sValues(1)
    End Sub

    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        ' Runs on every change, including typing. A code with no match in MCABANG leaves the name
        ' blank through the "" default.
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & MySqlHelper.EscapeString(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub repDelete_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
        DeleteGrid()
    End Sub

    Private Sub cmdNext_Click(sender As Object, e As EventArgs) Handles cmdNext.Click
        Dim sFaktur As String

        ' True asks GetFakturFromNavigation for the next order and False for the previous one. An
        ' empty result means there is no neighbour, and the form stays as it is.
        sFaktur = GetFakturFromNavigation(Trans.TKERJASERVICEA, txtNoKerja.Text, True)
        If sFaktur <> "" Then
            ' bDariNavigasi is True only while RefreshData runs, so code triggered during that
            ' load can tell a navigation load apart from other loads.
            bDariNavigasi = True
            RefreshData(sFaktur)
            bDariNavigasi = False
        End If
    End Sub

    Private Sub cmdPrev_Click(sender As Object, e As EventArgs) Handles cmdPrev.Click
        Dim sFaktur As String

        sFaktur = GetFakturFromNavigation(Trans.TKERJASERVICEA, txtNoKerja.Text, False)
        If sFaktur <> "" Then
            bDariNavigasi = True
            RefreshData(sFaktur)
            bDariNavigasi = False
        End If
    End Sub

    Private Sub GridView1_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Dim column As DevExpress.XtraGrid.Columns.GridColumn = e.Column
        ' Matches on the column's Name, not on its FieldName. Data rows are numbered from their
        ' list index, so index 0 shows "1." and index 4 shows "5.". Rows with a negative index,
        ' such as the new-item row, show the current RowCount instead.
        If column.Name = "ROW_NO" Then
            If e.ListSourceRowIndex >= 0 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString() & "."
            Else
                e.DisplayText = GridView1.RowCount.ToString & "."
            End If
        End If
    End Sub

    Private Sub repImei_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repImei.ButtonClick
        ' Opens the input dialog modally, then gives focus back to the grid.
        frmPengerjaanServiceInput.ShowDialog()
        grdGrid.Focus()
    End Sub

    Private Sub repImei_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles repImei.KeyDown
        ' F1 and Enter both open the same dialog. Focus returns to the grid after any key, not
        ' only after these two.
        If e.KeyCode = Keys.F1 Then
            frmPengerjaanServiceInput.ShowDialog()
        ElseIf e.KeyCode = Keys.Enter Then
            frmPengerjaanServiceInput.ShowDialog()
        End If
        grdGrid.Focus()
    End Sub

    Private Sub txtSN_EditValueChanged(sender As Object, e As EventArgs) Handles txtSN.EditValueChanged
        ' Every change to the SN runs two STATUS_SERVICE lookups, one for KLP and one for KODE,
        ' then resolves the item type name.
        txtKLP.Text = GetFieldValue("STATUS_SERVICE", "SN='" & MySqlHelper.EscapeString(txtSN.Text) & "'", "KLP", "").ToString
        txtKODE.Text = GetFieldValue("STATUS_SERVICE", "SN='" & MySqlHelper.EscapeString(txtSN.Text) & "'", "KODE", "").ToString
        txtTipeBarang.Text = GetNamaBarangService(txtSN.Text)
        ' The damage fields are filled only when the SN resolves to an item type. Otherwise they
        ' are cleared, so values from a previous SN never remain.
        If txtTipeBarang.Text <> "" Then
            Dim ds As New DataSet
            ' ORDER BY TGL DESC LIMIT 1 picks the most recent service order for this SN. The GD
            ' value comes from that order's TSERVICEA header.
            ds = GetDataSet("TSERVICEB", "SELECT B.*,A.GD FROM TSERVICEA A INNER JOIN TSERVICEB B ON A.NO_ORDER=B.NO_ORDER WHERE SN='" & MySqlHelper.EscapeString(txtSN.Text) & "' ORDER BY A.TGL DESC LIMIT 1")
            If ds.Tables("TSERVICEB").Rows.Count > 0 Then
                txtKerusakan1.Text = ds.Tables("TSERVICEB").Rows(0).Item("KERUSAKAN1").ToString
                txtKerusakan2.Text = ds.Tables("TSERVICEB").Rows(0).Item("KERUSAKAN2").ToString
                txtKerusakan3.Text = ds.Tables("TSERVICEB").Rows(0).Item("KERUSAKAN3").ToString
                txtGD.Text = ds.Tables("TSERVICEB").Rows(0).Item("GD").ToString
            Else
                txtKerusakan1.Text = ""
                txtKerusakan2.Text = ""
                txtKerusakan3.Text = ""
                txtGD.Text = ""
            End If
        Else
            txtKerusakan1.Text = ""
            txtKerusakan2.Text = ""
            txtKerusakan3.Text = ""
            txtGD.Text = ""
        End If
    End Sub

    Private Sub txtSN_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSN.ButtonClick
        ' Only serial numbers with JFORM 'S1' are offered, and sValues(0) holds the chosen SN.
        If ShowPrompt("Prompt Serial Number", "SELECT A.SN,A.NAMA FROM STATUS_SERVICE A WHERE JFORM IN ('S1') ", "STATUS_SERVICE", New String() {"Serial Number", "Nama"}, False, New String() {"SN"}, New Integer() {200, 430}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtSN.Text = sValues(0)
    End Sub

    Private Sub repDelete_ButtonClick1(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
        DeleteGrid()
    End Sub

    Private Sub txtTeknisi_EditValueChanged(sender As Object, e As EventArgs) Handles txtTeknisi.EditValueChanged
        ' Refills the technician name on each change, and leaves it blank when the code is not
        ' found in MKARYAWAN.
        txtNamaTeknisi.Text = GetFieldValue("MKARYAWAN", "KODE='" & MySqlHelper.EscapeString(txtTeknisi.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtTeknisi_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTeknisi.ButtonClick
        If ShowPrompt("Prompt Teknisi", "SELECT NAMA,KODE,AL1 FROM MKARYAWAN", "MKARYAWAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtTeknisi.Text = sValues(1)
    End Sub

    Private Sub txtTeknisi_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTeknisi.KeyDown
        ' Enter opens the prompt when the code is empty or not found in MKARYAWAN. Only a valid
        ' code moves focus on to cboStatus.
        If e.KeyCode = Keys.Enter Then
            If txtTeknisi.Text = "" Or Not (bValidFieldValue("MKARYAWAN", "KODE='" & MySqlHelper.EscapeString(txtTeknisi.Text) & "'")) Then
                If ShowPrompt("Prompt Teknisi", "SELECT NAMA,KODE,AL1 FROM MKARYAWAN", "MKARYAWAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtTeknisi.Text = sValues(1)
            Else
                cboStatus.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Teknisi", "SELECT NAMA,KODE,AL1 FROM MKARYAWAN", "MKARYAWAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtTeknisi.Text = sValues(1)
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtReimbusment_EditValueChanged(sender As Object, e As EventArgs) Handles txtReimbusment.EditValueChanged
        ' The reimbursement code is looked up in MSUPPLIER, the same table PromptSupp uses.
        txtNamaReimbusment.Text = GetFieldValue("MSUPPLIER", "KODE='" & MySqlHelper.EscapeString(txtReimbusment.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtReimbusment_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtReimbusment.ButtonClick
        If ShowPrompt("Prompt Reimbusment", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtReimbusment.Text = sValues(1)
    End Sub

    Private Sub txtReimbusment_KeyDown(sender As Object, e As KeyEventArgs) Handles txtReimbusment.KeyDown
        ' Unlike txtTeknisi, Enter here moves on to cboStatus without checking the code, so an
        ' unknown code only shows up as a blank name.
        If e.KeyCode = Keys.Enter Then
            cboStatus.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Reimbusment", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtReimbusment.Text = sValues(1)
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub PanelControl1_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles PanelControl1.Paint

    End Sub

End Class
