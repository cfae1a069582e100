' Handles the detail grid of a refund ("ganti uang") transaction identified by the invoice number
' in txtFaktur, along with its printing, search and record navigation. When a row edit is
' committed, RowUpdated copies the focused row's values into form-level fields such as snHarga and
' snKode, reads the previously stored quantity, writes the grid table back through daTrading in
' SaveGridData, and then sets bEdit and calls SimpanData. The print buttons build parallel arrays
' of parameter names and values, pass them to ShowReportRibbon with a filter on the invoice, and
' then reload the invoice with RefreshData. The search box, lookups and row dialogs reload the
' grid through RefreshGrid, passing the invoice and an extra SQL condition.
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports BELREVEX.CELLULAR

Partial Public Class frmGantiUangPelanggan
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Every value is read before SaveGridData runs, because that call ends with RefreshGrid and
    ''' the focused row may no longer hold the edited data afterwards.
    ''' </summary>
    Private Sub GridView1_RowUpdated(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView1.RowUpdated
        Dim bAddNew As Boolean = GridView1.IsNewItemRow(e.RowHandle)
        Dim sKLP As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
        Dim sKode As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
        Dim sGD As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
        Dim dQty As Double = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY")
        Dim sTracking As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
        Dim dTotal As Double = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TOTAL")
        Dim sNama As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString

        ' These form-level fields and the sn* codes below are set before SimpanData runs at the
        ' end of this handler, so that call sees the row that was just edited.
        snHarga = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")
        snHargaLama = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA_LAMA")

        snNota = txtFaktur.Text
        snKLP = sKLP
        snKode = sKode
        snGD = sGD

        ' For an existing row, the quantity stored in TGANTIUANGB before this save is looked up by
        ' invoice, KLP and KODE. A new row keeps 0. Each value is escaped through SqlText before
        ' it goes into the condition.
        Dim dQtyLama As Double = 0
        If Not bAddNew Then
            dQtyLama = GetFieldValue("TGANTIUANGB", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "' AND KLP='" & SqlText(sKLP) & "' AND KODE='" & SqlText(sKode) & "'", "QTY", "")
        End If
        ' SaveGridData returns False when the row does not post or the update throws. In that case
        ' the handler stops here and SimpanData is never called.
        If Not SaveGridData() Then Exit Sub
        Dim sRecnum As String = GridView1.GetRowCellValue(GridView1.RowCount - 2, "RECNUM").ToString
        ' bEdit is set immediately before SimpanData, so the save runs as an edit of an existing
        ' invoice.
        bEdit = True
        Call SimpanData()
    End Sub

    ''' <summary>
    ''' The function's default value is False, so it returns True only when the row posts and the
    ''' adapter update finishes without an exception. CloseEditor comes first so that a value still
    ''' in the cell editor reaches the row before UpdateCurrentRow validates it.
    ''' </summary>
    Private Function SaveGridData() As Boolean
        Try
            Dim view As ColumnView = grdGrid.FocusedView
            view.CloseEditor()
            If view.UpdateCurrentRow() Then
                ' The command builder derives the UPDATE statement from daTrading's SelectCommand,
                ' and that query must return a primary key or unique column for this to work.
                Dim cb As New MySql.Data.MySqlClient.MySqlCommandBuilder(daTrading)
                ' With OverwriteChanges, the WHERE clause matches on key columns only. A row
                ' changed in the database since it was loaded is overwritten instead of raising a
                ' concurrency error.
                cb.ConflictOption = ConflictOption.OverwriteChanges
                daTrading.UpdateCommand = cb.GetUpdateCommand()
                daTrading.Update(dtTrading)

                SaveGridData = True
            End If

            ' RefreshGrid runs whether or not the row posted, but an exception skips it. The extra
            ' condition is empty here, so an active name search is not reapplied.
            RefreshGrid(txtFaktur.Text, "")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Opens the item input dialog only when saving is enabled and the focus is on the new-item
    ''' row. Existing rows cannot be re-picked this way. The method is reached from the button and
    ''' from F1.
    ''' </summary>
    Private Sub PromptBRG()
        If Not cmdSimpan.Enabled Then Exit Sub
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
            frmGantiUangPelangganInput.ShowDialog()
        End If
    End Sub

    Private Sub reLookNama_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles reLookNama.ButtonClick
        PromptBRG()
    End Sub

    Private Sub reLookNama_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles reLookNama.KeyDown
        If e.KeyCode = Keys.F1 Then PromptBRG()
    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        ' The two arrays are paired by position, so lblJudul receives the JF8 value from MSYSTEM,
        ' sUser receives the user initials, and so on.
        Dim sParamName1() As String = {"lblJudul", "NamaPerusahaan", "AL1", "AL2", "Telp", "Fax", "sUser", "sKota"}
        ' Both user names are cut to their first three letters and upper-cased, so creator "admin"
        ' and current user "kasir" give ADM/KAS. Names shorter than three characters are
        ' used whole. sKota reads as "<city> , <day> <month name> <year>", with the day not
        ' zero-padded.
        Dim sParamValue1() As String = {GetFieldValue("MSYSTEM", "", "JF8", "").ToString, AttributToko.sNama, AttributToko.sAlamat1, AttributToko.sAlamat2, AttributToko.sTelp, AttributToko.sFax, Microsoft.VisualBasic.Left(GetFieldValue("TGANTIUANGA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'", "USER_NAME", "").ToString, 3).ToUpper & "/" & Microsoft.VisualBasic.Left(sUserName, 3).ToUpper, AttributToko.sKota & " , " & dtTgl.DateTime.Day & " " & GetNamaBulan(dtTgl.DateTime.Month) & " " & dtTgl.DateTime.Year}

        ' This call differs from the one in SimpleButton2 only in passing False instead of True as
        ' the sixth argument. Afterwards the invoice is reloaded and the print panel is hidden.
        ShowReportRibbon(Application.StartupPath & "\Report\FGantiUang.repx", "[NO_FAKTUR] = '" & txtFaktur.Text & "'", sParamName1, sParamValue1, "Print Faktur Ganti Uang Service", False, True, "", "", Nothing, Nothing, eJTrans.GantiUang, txtFaktur.Text, False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
        Call RefreshData(txtFaktur.Text)
        PanelCetak.Visible = False
    End Sub

    ''' <summary>
    ''' Hides the print panel, shows panelMedia and focuses cmdCetak before opening the refund
    ''' report with an empty sSN parameter. For the paper type, index 0 of cboTipeKertas selects the
    ''' half form and any other index selects the full form.
    ''' </summary>
    Private Sub SimpleButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton5.Click
        Dim sFaktur As String = txtFaktur.Text
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()

        Dim sParamName2() As String = {"sSN", "NamaPerusahaan", "AL1", "AL2", "Telp", "Fax", "sUser", "sKota"}
        Dim sParamValue2() As String = {"", AttributToko.sNama, AttributToko.sAlamat1, AttributToko.sAlamat2, AttributToko.sTelp, AttributToko.sFax, Microsoft.VisualBasic.Left(GetFieldValue("TGANTIUANGA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'", "USER_NAME", "").ToString, 3).ToUpper & "/" & Microsoft.VisualBasic.Left(sUserName, 3).ToUpper, AttributToko.sKota & " , " & dtTgl.DateTime.Day & " " & GetNamaBulan(dtTgl.DateTime.Month) & " " & dtTgl.DateTime.Year}

        ShowReportRibbon(Application.StartupPath & "\Report\FRefundPenjualan.repx", "[NO_FAKTUR] = '" & sFaktur & "'", sParamName2, sParamValue2, "Print Faktur Refund Penjualan", bPrint, True, "", "", Nothing, Nothing, eJTrans.GantiUang, txtFaktur.Text, False, 1, IIf(cboTipeKertas.SelectedIndex = 0, eTipeKertas.HalfContinousForm, eTipeKertas.FullContinousForm), "", "", Nothing)
        ' bPrint is passed in and then cleared, so its value applies to this one print only.
        bPrint = False
        Call RefreshData(txtFaktur.Text)
    End Sub

    ''' <summary>
    ''' Prints the same refund report as SimpleButton3, and also passes FRefundPenjualanList.repx as
    ''' a second report with the same invoice filter.
    ''' </summary>
    Private Sub SimpleButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton4.Click
        Dim sFaktur As String = txtFaktur.Text
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()

        Dim sParamName2() As String = {"NamaPerusahaan", "AL1", "AL2", "Telp", "Fax", "sUser", "sKota"}
        Dim sParamValue2() As String = {AttributToko.sNama, AttributToko.sAlamat1, AttributToko.sAlamat2, AttributToko.sTelp, AttributToko.sFax, Microsoft.VisualBasic.Left(GetFieldValue("TGANTIUANGA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'", "USER_NAME", "").ToString, 3).ToUpper & "/" & Microsoft.VisualBasic.Left(sUserName, 3).ToUpper, AttributToko.sKota & " , " & dtTgl.DateTime.Day & " " & GetNamaBulan(dtTgl.DateTime.Month) & " " & dtTgl.DateTime.Year}

        ' The second report takes no parameters, so empty arrays are passed instead of Nothing.
        Dim sParamName3() As String = {}
        Dim sParamValue3() As String = {}

        ShowReportRibbon(Application.StartupPath & "\Report\FRefundPenjualan.repx", "[NO_FAKTUR] = '" & sFaktur & "'", sParamName2, sParamValue2, "Print Faktur Refund Penjualan", bPrint, False, Application.StartupPath & "\Report\FRefundPenjualanList.repx", "[NO_FAKTUR] = '" & sFaktur & "'", sParamName3, sParamValue3, eJTrans.GantiUang, txtFaktur.Text, False, 1, IIf(cboTipeKertas.SelectedIndex = 0, eTipeKertas.HalfContinousForm, eTipeKertas.FullContinousForm), "", "", Nothing)
        bPrint = False
        Call RefreshData(txtFaktur.Text)
    End Sub

    ''' <summary>
    ''' Same as SimpleButton5 except that there is no sSN parameter and the seventh argument is
    ''' False instead of True.
    ''' </summary>
    Private Sub SimpleButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton3.Click
        Dim sFaktur As String = txtFaktur.Text
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()

        Dim sParamName2() As String = {"NamaPerusahaan", "AL1", "AL2", "Telp", "Fax", "sUser", "sKota"}
        Dim sParamValue2() As String = {AttributToko.sNama, AttributToko.sAlamat1, AttributToko.sAlamat2, AttributToko.sTelp, AttributToko.sFax, Microsoft.VisualBasic.Left(GetFieldValue("TGANTIUANGA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'", "USER_NAME", "").ToString, 3).ToUpper & "/" & Microsoft.VisualBasic.Left(sUserName, 3).ToUpper, AttributToko.sKota & " , " & dtTgl.DateTime.Day & " " & GetNamaBulan(dtTgl.DateTime.Month) & " " & dtTgl.DateTime.Year}

        ShowReportRibbon(Application.StartupPath & "\Report\FRefundPenjualan.repx", "[NO_FAKTUR] = '" & sFaktur & "'", sParamName2, sParamValue2, "Print Faktur Refund Penjualan", bPrint, False, "", "", Nothing, Nothing, eJTrans.GantiUang, txtFaktur.Text, False, 1, IIf(cboTipeKertas.SelectedIndex = 0, eTipeKertas.HalfContinousForm, eTipeKertas.FullContinousForm), "", "", Nothing)
        bPrint = False
        Call RefreshData(txtFaktur.Text)
    End Sub

    ''' <summary>
    ''' Prints the same report as SimpleButton1 with the same parameters, but passes True as the
    ''' sixth argument.
    ''' </summary>
    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Dim sParamName1() As String = {"lblJudul", "NamaPerusahaan", "AL1", "AL2", "Telp", "Fax", "sUser", "sKota"}
        Dim sParamValue1() As String = {GetFieldValue("MSYSTEM", "", "JF8", "").ToString, AttributToko.sNama, AttributToko.sAlamat1, AttributToko.sAlamat2, AttributToko.sTelp, AttributToko.sFax, Microsoft.VisualBasic.Left(GetFieldValue("TGANTIUANGA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'", "USER_NAME", "").ToString, 3).ToUpper & "/" & Microsoft.VisualBasic.Left(sUserName, 3).ToUpper, AttributToko.sKota & " , " & dtTgl.DateTime.Day & " " & GetNamaBulan(dtTgl.DateTime.Month) & " " & dtTgl.DateTime.Year}

        ShowReportRibbon(Application.StartupPath & "\Report\FGantiUang.repx", "[NO_FAKTUR] = '" & txtFaktur.Text & "'", sParamName1, sParamValue1, "Print Faktur Ganti Uang Service", True, True, "", "", Nothing, Nothing, eJTrans.GantiUang, txtFaktur.Text, False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
        Call RefreshData(txtFaktur.Text)
        PanelCetak.Visible = False
    End Sub

    Private Sub txtToko_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' Opens a branch picker over MCABANG. Index 1 of sValues is used as the code, which
        ' matches KODE as the second column of the query.
        Dim bCabangPicked As Boolean = ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                                {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, _
                                {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "")
        If bCabangPicked Then
            ' Setting the text raises EditValueChanged, which refreshes the dependent warehouse
            ' lookup and the branch name.
            txtToko.Text = sValues(1)
        End If
    End Sub


    ''' <summary>
    ''' Runs on every change to the branch code, including changes made from the picker. It reloads
    ''' the warehouse lookup and then shows the branch name found for that code.
    ''' </summary>
    Private Sub txtToko_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtToko.EditValueChanged
        Call SetLookUpGD()
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub repDelete_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
        Call DeleteGrid()
    End Sub

    ''' <summary>
    ''' Opens the dropdown of a lookup editor as soon as the editor appears, so the user does not
    ''' need an extra click.
    ''' </summary>
    Private Sub GridView1_ShownEditor(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView1.ShownEditor
        Dim view As DevExpress.XtraGrid.Views.Base.BaseView = CType(sender, DevExpress.XtraGrid.Views.Base.BaseView)
        If TypeOf view.ActiveEditor Is DevExpress.XtraEditors.LookUpEdit Then
            CType(view.ActiveEditor, DevExpress.XtraEditors.LookUpEdit).ShowPopup()
        End If
    End Sub

    ''' <summary>
    ''' Enter moves the focus to the grid and keeps the current filter. Escape clears the search
    ''' text, reloads the invoice without a filter and hides the search panel.
    ''' </summary>
    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Enter Then
            grdGrid.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Me.txtSearch.Text = ""
            RefreshGrid(txtFaktur.Text, "")
            panelSearch.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Clears the search and reloads the unfiltered grid, but leaves the search panel open with the
    ''' focus on the search box.
    ''' </summary>
    Private Sub PictureEdit2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureEdit2.Click
        Me.txtSearch.Text = ""
        RefreshGrid(txtFaktur.Text, "")
        txtSearch.Focus()
    End Sub

    ''' <summary>
    ''' Closes the search panel, then clears the search and reloads the unfiltered grid.
    ''' </summary>
    Private Sub PictureEdit1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureEdit1.Click
        panelSearch.Visible = False
        Me.txtSearch.Text = ""
        RefreshGrid(txtFaktur.Text, "")
    End Sub

    Private Sub txtSearch_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.EditValueChanged
        ' Backslashes are doubled and quotes are doubled for the MySQL literal. For example,
        ' typing O'Ne\l gives NAMA LIKE '%O''Ne\\l%'. Empty text gives '%%', which matches every
        ' non-null NAMA.
        RefreshGrid(txtFaktur.Text, "AND NAMA LIKE '%" & txtSearch.Text.Replace("\", "\\").Replace("'", "''") & "%'")
    End Sub


    Private Sub GridView1_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles GridView1.RowCellClick
        ' Remembers the clicked row in iLastRow, which the delete shortcut and frmSP also set
        ' before they act.
        iLastRow = GridView1.FocusedRowHandle
    End Sub

    Private Sub repDelete_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles repDelete.KeyDown
        ' The comparison binds tighter than And, so this tests Control together with KeyCode =
        ' Enter. Ctrl+Enter therefore deletes the focused row.
        If e.Control And e.KeyCode = Keys.Enter Then
            iLastRow = GridView1.FocusedRowHandle
            Call DeleteGrid()
        End If
    End Sub

    Private Sub dtTgl_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtTgl.EditValueChanged
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
    End Sub

    ''' <summary>
    ''' For tracked lines (TRACKING=1), the quantity is recomputed as the number of serial rows in
    ''' TGANTIUANGC linked through RECNUM_BARANG. An empty invoice exits at once.
    ''' </summary>
    Private Sub CekQtyT1()
        If txtFaktur.Text = "" Then Exit Sub
        Dim sKLP As String = ""
        Dim sKode As String = ""
        Dim dQty As Double = 0
        Dim dQtyScanSN As Double = 0
        Dim dTotalScanSN As Double = 0
        Dim sRecnum As String = ""
        sSQL = "SELECT * FROM TGANTIUANGB WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "' AND TRACKING=1"
        Dim myds As New DataSet
        myds = GetDataSet("TGANTIUANGB", sSQL)
        If myds.Tables("TGANTIUANGB").Rows.Count > 0 Then
            For a As Integer = 0 To myds.Tables("TGANTIUANGB").Rows.Count - 1
                sRecnum = myds.Tables("TGANTIUANGB").Rows(a).Item("RECNUM").ToString
                sKLP = myds.Tables("TGANTIUANGB").Rows(a).Item("KLP").ToString
                sKode = myds.Tables("TGANTIUANGB").Rows(a).Item("KODE").ToString
                dQtyScanSN = GetFieldCount("TGANTIUANGC", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "' AND RECNUM_BARANG='" & SqlText(sRecnum) & "'", "SN")
                dTotalScanSN = CDbl(myds.Tables("TGANTIUANGB").Rows(a).Item("HARGA")) * dQtyScanSN
                ' Only lines whose stored QTY differs from the serial count are rewritten. TOTAL
                ' becomes count*(HARGA_LAMA-HARGA). For example, with 3 serials, HARGA_LAMA 100000
                ' and HARGA 80000, the new TOTAL is 60000.
                If CDbl(myds.Tables("TGANTIUANGB").Rows(a).Item("QTY")) <> dQtyScanSN Then
                    sSQL = "UPDATE TGANTIUANGB SET QTY=" & dQtyScanSN & ",TOTAL=" & dQtyScanSN & "*(HARGA_LAMA-HARGA) WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "' AND RECNUM='" & SqlText(sRecnum) & "'"
                    ExecuteSQL(sSQL)
                    ' The grid is reloaded after each corrected line, so it shows the new
                    ' quantities.
                    RefreshGrid(txtFaktur.Text, "")
                End If
            Next
        End If
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        ' True asks for the next invoice and False for the previous one. An empty result leaves
        ' the current invoice shown.
        Dim sData As String = GetFakturFromNavigation(Trans.TGANTIUANGA, txtFaktur.Text, True)
        If sData <> "" Then
            ' bDariNavigasi is True only for the duration of this RefreshData call, which lets
            ' that call tell that it was started by navigation.
            bDariNavigasi = True
            RefreshData(sData)
            bDariNavigasi = False
        End If
    End Sub

    Private Sub cmdPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrev.Click
        Dim sData As String = GetFakturFromNavigation(Trans.TGANTIUANGA, txtFaktur.Text, False)
        If sData <> "" Then
            bDariNavigasi = True
            RefreshData(sData)
            bDariNavigasi = False
        End If
    End Sub

    Private Sub SimpleButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton10.Click
        Call DeleteGrid()
    End Sub

    Private Sub GridView1_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles GridView1.ShowingEditor
        ' On existing tracked rows the QTY editor is blocked, because for those lines the quantity
        ' comes from the serial count kept by CekQtyT1. The new-item row is not restricted.
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        If GridView1.FocusedColumn.FieldName = "QTY" Then
            If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub GridView1_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Dim column As DevExpress.XtraGrid.Columns.GridColumn = e.Column
        ' ROW_NO shows the 1-based data-source index followed by a dot, so the third row reads
        ' "3.". A row with no data-source index, such as the new-item row, shows the RowCount
        ' value instead.
        If column.Name = "ROW_NO" Then
            If e.ListSourceRowIndex >= 0 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString() & "."
            Else
                e.DisplayText = GridView1.RowCount.ToString() & "."
            End If
        End If
    End Sub

    Private Sub reLookNama_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles reLookNama.KeyPress
        ' Swallows every key typed into the name lookup, so an item can be chosen only through the
        ' button or F1.
        e.Handled = True
    End Sub

  Private Sub repEditHarga_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repEditHarga.ButtonClick
    ' Opens the value-edit dialog for an existing row, preloaded with the row's serial, name,
    ' RECNUM and NILAI_RETUR. Only the first price field is shown, labelled "Nilai". The ID is
    ' passed as the fixed string shown here.
    If Not cmdSimpan.Enabled Then Exit Sub
    If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
    With frmEditHargaReturService
      .txtID.Text = "6"
      .txtTransaksi.Text = "Ganti Uang Service"
      .txtFaktur.Text = txtFaktur.Text
      .txtIMEIRetur.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "SN").ToString
      .txtNamaBarang.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
      .txtRecnum.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
      .txtHarga1.Value = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NILAI_RETUR"))
      .lblHarga1.Text = "Nilai"
      .lblHarga2.Visible = False
      .lblTitik2.Visible = False
      .txtHarga2.Visible = False
      .ShowDialog()
    End With
  End Sub

    Private Sub repSP_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repSP.ButtonClick
        frmSP()
    End Sub

    ''' <summary>
    ''' Returns early when bDariFormKey is set, saving is disabled, or the focus is on the new-item
    ''' row. Otherwise it opens the spare-part input for the focused line, passing the table prefix
    ''' TGANTIUANG and the line's RECNUM, and then returns the focus to the grid.
    ''' </summary>
    Private Sub frmSP()
        Try
            If bDariFormKey Then Exit Sub
            If Not cmdSimpan.Enabled Then Exit Sub
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
            iLastRow = GridView1.FocusedRowHandle
            Dim sKLP As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
            Dim sKode As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
            Dim sGD As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
            Dim sRecnum As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
            With frmInputSparePart
                .txtFaktur.Text = txtFaktur.Text
                .txtImeiGanti.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "SN").ToString
                .txtNamaBarangGanti.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
                .txtTable.Text = "TGANTIUANG"
                .txtRecnum.Text = sRecnum
                .ShowDialog()
            End With
            GridView1.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub repSP_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles repSP.KeyDown
        If e.Control And e.KeyCode = Keys.Enter Then
            frmSP()
        End If
    End Sub

    ''' <summary>
    ''' Turns Nothing into an empty string, then applies MySqlHelper.EscapeString so the value can
    ''' be placed between single quotes. For example, O'Neil becomes O\'Neil.
    ''' </summary>
    Private Shared Function SqlText(ByVal sValue As String) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(sValue, ""))
    End Function
End Class
