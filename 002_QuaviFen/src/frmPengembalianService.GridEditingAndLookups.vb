' Manages the grid of IMEI rows (field SN) for the transaction whose number is in txtFaktur. It
' covers row entry, validation, saving, deletion, per-row dialogs, printing, record navigation and
' the branch lookup. A row is committed in a fixed order: ValidateRow first saves a missing
' header, checks NAMA and computes TOTAL, and then RowUpdated writes dtTrading through daTrading
' and recomputes the totals. Deletion removes a row's detail records from two tables and then
' reloads the grid from the database. Most handlers key their work on txtFaktur.Text and the
' focused row's RECNUM, and the navigation and print handlers share the bDariNavigasi and bPrint
' flags with RefreshData.
Imports BELREVEX
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmPengembalianService
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Deletes the focused IMEI row after the user confirms. It runs only when the grid has more
    ''' than one row, and never on the new-item row.
    ''' </summary>
    Private Sub DeleteGrid()
        If GridView1.RowCount > 1 Then
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
            If MsgBox("Apakah anda yakin ingin menghapus IMEI '" + GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "SN").ToString + "' ini?" + vbNewLine + _
            "Perhatian : Barang-barang sparepart juga akan ikut terhapus.", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                Dim sSN As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "SN").ToString
                ' Reads the INPOS value stored in STATUS_SERVICE for this SN so it can be compared
                ' with the value the grid is showing.
                Dim sStatus As String = CELLULAR.GetFieldValue("STATUS_SERVICE", "SN='" & MySqlHelper.EscapeString(sSN) & "'", "INPOS", "").ToString
                ' If the grid's INPOS differs from the stored one, the delete is abandoned and
                ' StatusService is called with the SN instead.
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "INPOS").ToString <> sStatus Then
                    Call StatusService(sSN)
                    Exit Sub
                End If
                Dim iRecnum As Integer = CInt(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM"))
                ' Rows in table C that point to this row through RECNUM_SN are removed before the
                ' row itself in table B, so no detail rows are left referring to a deleted RECNUM.
                CELLULAR.sSQL = "DELETE FROM TPENGEMBALIANSERVICEC WHERE RECNUM_SN=" & iRecnum & ""
                CELLULAR.ExecuteSQL(CELLULAR.sSQL)
                CELLULAR.sSQL = "DELETE FROM TPENGEMBALIANSERVICEB WHERE RECNUM=" & iRecnum & ""
                CELLULAR.ExecuteSQL(CELLULAR.sSQL)
                ' Totals and the service's final status are updated before RefreshGrid reloads the
                ' rows for the current transaction number.
                HitungTotal()

                Call UpdateStatusAkhirService(sSN)
                RefreshGrid(txtFaktur.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets TOTAL to HARGA × QTY on the focused row, for example 150000 × 2 = 300000. An empty
    ''' HARGA or QTY cell makes CDbl throw, so the message is shown and TOTAL stays unchanged.
    ''' </summary>
    Private Sub HitTotalGrid()
        Try
            Dim dTotal As Double

            dTotal = (CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")) * _
                      CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY")))
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, "TOTAL", dTotal)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' When focus leaves the NAMA column while NAMA is empty, opens the input dialog. It first sets
    ''' sRecordNumber to "" for the new-item row, or to the row's RECNUM otherwise.
    ''' </summary>
    Private Sub GridView1_FocusedColumnChanged(ByVal sender As Object, _
                                               ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) _
                                               Handles GridView1.FocusedColumnChanged

        ' Any runtime error in this handler is skipped, and execution continues with the next
        ' statement.
        On Error Resume Next
        Select Case e.PrevFocusedColumn.FieldName
            Case "NAMA"
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString = "" Then
                    If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                        sRecordNumber = ""
                    Else
                        sRecordNumber = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
                    End If
                    frmPengembalianServiceInput.ShowDialog()
                    grdGrid.Focus()
                End If
            Case Else
                Exit Sub
        End Select
    End Sub


    Private Sub GridView1_InvalidRowException(ByVal sender As Object, _
                                              ByVal e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) _
                                              Handles GridView1.InvalidRowException

        ' Turns off the grid's own invalid-row handling, so the message boxes raised in
        ' ValidateRow are the user's only feedback.
        e.ExceptionMode = ExceptionMode.NoAction
    End Sub
    ''' <summary>
    ''' Works only when the grid has rows. Delete removes the focused row. Escape moves focus to
    ''' txtKet when no cell editor is open, and in either case drops the row's uncommitted changes.
    ''' </summary>
    Private Sub GridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        If GridView1.RowCount > 0 Then
            If e.KeyCode = Keys.Delete Then
                Call DeleteGrid()
            ElseIf e.KeyCode = Keys.Escape Then
                If Not GridView1.IsEditing Then txtKet.Focus()
                GridView1.CancelUpdateCurrentRow()
            End If
        End If
    End Sub
    Private Sub GridView1_ValidateRow(ByVal sender As Object, _
                                      ByVal e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles GridView1.ValidateRow
        ' A detail row cannot be stored before its header. If TPENGEMBALIANSERVICEA has no record
        ' for this transaction number, the header is validated and saved first, and an invalid
        ' header rejects the row.
        If Not CELLULAR.bValidFieldValue("TPENGEMBALIANSERVICEA", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'") Then
            'jika dataheader blum disave maka save header dulu
            If Not DataIsValid() Then
                e.Valid = False
                Exit Sub
            End If
            SimpanData()
        End If
        Dim view As ColumnView = CType(sender, ColumnView)
        Dim column As GridColumn

        ' bPromptGrid acts as a one-shot flag: when it is set, it is cleared and this single
        ' validation is rejected without any message.
        If bPromptGrid Then
            bPromptGrid = False
            e.Valid = False

        Else
            ' The NAMA check runs only because the grid contains an SN column. Without that column
            ' the row would pass without the check.
            For Each column In GridView1.Columns
                If column.FieldName = "SN" Then
                    If IsDBNull(view.GetRowCellValue(e.RowHandle, "NAMA")) Or view.GetRowCellValue(e.RowHandle, "NAMA").ToString = "" Then
                        e.Valid = False
                        MsgBox("IMEI tidak boleh kosong.", vbInformation, "Message")
                        GridView1.FocusedColumn = GridView1.Columns("NAMA")
                        Exit Sub
                    End If
                End If
            Next
            ' TOTAL is computed during validation so the value is already in the row when
            ' RowUpdated saves it.
            HitTotalGrid()
        End If
    End Sub
    ''' <summary>
    ''' Fires after a row passes validation and is committed to dtTrading, then persists it and
    ''' recomputes the totals.
    ''' </summary>
    Private Sub GridView1_RowUpdated(ByVal sender As Object, ByVal e As RowObjectEventArgs) Handles GridView1.RowUpdated
        SaveGridData()
        HitungTotal()
    End Sub

    Private Sub SaveGridData()
        Try
            Dim myView As ColumnView = CType(grdGrid.FocusedView, ColumnView)

            ' Closing the editor pushes the value still being typed into the row before the row is
            ' committed.
            myView.CloseEditor()

            If myView.UpdateCurrentRow() Then
                ' The command builder generates the UPDATE statement from daTrading's select
                ' command, and daTrading.Update then writes the pending changes in dtTrading.
                Dim dCom As New MySqlCommandBuilder(daTrading)
                daTrading.UpdateCommand = dCom.GetUpdateCommand
                daTrading.Update(dtTrading)
            End If
            ' Runs even when UpdateCurrentRow fails, so the grid is reloaded from the database in
            ' both cases.
            RefreshGrid(txtFaktur.Text)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim sFilter As String = txtFaktur.Text

        ' Swaps the print panel for the media panel, and DoEvents repaints the form before the
        ' report loads.
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()
        Application.DoEvents()

        ' This array pairs with sValueCetak by index, so NamaPerusahaan receives NAMA_PERUSAHAAN
        ' and FOOTER receives FOOTER_SERVICE2 from MSYSTEM.
        Dim sFieldCetak() As String = New String() {"NamaPerusahaan", _
                                                    "AL1", _
                                                    "AL2", _
                                                    "Telp", _
                                                    "Fax", _
                                                    "FOOTER"}
        Dim sValueCetak() As String = New String() {CELLULAR.GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString, _
                                                    AttributToko.sAlamat1, _
                                                    AttributToko.sAlamat2, _
                                                    AttributToko.sTelp, _
                                                    AttributToko.sFax, _
                                                    CELLULAR.GetFieldValue("MSYSTEM", "", "FOOTER_SERVICE2", "").ToString}
        ' Opens the report filtered to the current transaction number. This handler differs from
        ' SimpleButton2_Click only in the sixth argument, which is False here and True there.
        ShowReportRibbon(Application.StartupPath & "\Report\" & "FServicePengembalian.repx", _
                         "[NO_FAKTUR] = '" & sFilter & "'", _
                         sFieldCetak, sValueCetak, "Print Pengembalian Service", _
                         False, True, "", "", Nothing, Nothing, _
                         eJTrans.PengembalianService, txtFaktur.Text, _
                         False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)

        ' Clears bPrint and reloads the transaction after the report closes.
        bPrint = False
        RefreshData(txtFaktur.Text)

    End Sub

    ''' <summary>
    ''' Same steps as SimpleButton1_Click, except that True is passed as the sixth argument to
    ''' ShowReportRibbon.
    ''' </summary>
    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Dim sFilter As String = txtFaktur.Text

        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()
        Application.DoEvents()

        Dim sFieldCetak() As String = New String() {"NamaPerusahaan", _
                                                    "AL1", _
                                                    "AL2", _
                                                    "Telp", _
                                                    "Fax", _
                                                    "FOOTER"}
        Dim sValueCetak() As String = New String() {CELLULAR.GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString, _
                                                    AttributToko.sAlamat1, _
                                                    AttributToko.sAlamat2, _
                                                    AttributToko.sTelp, _
                                                    AttributToko.sFax, _
                                                    CELLULAR.GetFieldValue("MSYSTEM", "", "FOOTER_SERVICE2", "").ToString}
        ShowReportRibbon(Application.StartupPath & "\Report\" & "FServicePengembalian.repx", _
                         "[NO_FAKTUR] = '" & sFilter & "'", _
                         sFieldCetak, sValueCetak, "Print Pengembalian Service", _
                         True, True, "", "", Nothing, Nothing, _
                         eJTrans.PengembalianService, txtFaktur.Text, _
                         False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)

        bPrint = False
        RefreshData(txtFaktur.Text)

    End Sub


    Private Sub txtToko_ButtonClick(ByVal sender As Object, ByVal e As ButtonPressedEventArgs) Handles txtToko.ButtonClick
        Dim sHeader() As String = New String() {"Nama", "Kode", "Alamat"}
        Dim iWidth() As Integer = New Integer() {200, 100, 200}
        Dim bVisible() As Boolean = New Boolean() {True, True, True}
        Dim iColumnSearch() As String = New String() {"NAMA"}
        ' The branch lookup returns the selected row in sValues, in SELECT order (NAMA, KODE,
        ' AL1), so sValues(1) is the branch code.
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", sHeader, False, iColumnSearch, iWidth, bVisible, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    Private Sub txtToko_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtToko.EditValueChanged
        ' Fires on every change to txtToko, whether typed or set by the lookup, and fills
        ' txtNamaToko with the NAMA of the branch whose KODE matches.
        txtNamaToko.Text = CELLULAR.GetFieldValue("MCABANG", "KODE='" & MySqlHelper.EscapeString(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub repDelete_ButtonClick(ByVal sender As Object, ByVal e As ButtonPressedEventArgs)
        Call DeleteGrid()
    End Sub
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        ' Asks for the transaction after the current one (True) and loads it. An empty result
        ' leaves the form unchanged.
        Dim sFaktur As String = GetFakturFromNavigation(Trans.TPENGEMBALIANSERVICEA, txtFaktur.Text, True)
        If sFaktur <> "" Then
            ' bDariNavigasi is true only while RefreshData runs, so RefreshData can tell that the
            ' load came from navigation.
            bDariNavigasi = True
            RefreshData(sFaktur)
            bDariNavigasi = False
        End If
    End Sub

    Private Sub cmdPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrev.Click
        ' Same as cmdNext_Click, but passes False to move to the previous transaction.
        Dim sFaktur As String = GetFakturFromNavigation(Trans.TPENGEMBALIANSERVICEA, txtFaktur.Text, False)
        If sFaktur <> "" Then
            bDariNavigasi = True
            RefreshData(sFaktur)
            bDariNavigasi = False
        End If
    End Sub

    Private Sub GridView1_CustomColumnDisplayText(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Dim column As GridColumn = e.Column
        ' Numbers the rows in the ROW_NO column as list index + 1 followed by a dot, so index 0
        ' shows "1.". A row with no list index (negative) shows the current row count instead.
        If column.Name = "ROW_NO" Then
            If e.ListSourceRowIndex >= 0 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
            Else
                e.DisplayText = GridView1.RowCount.ToString & "."
            End If
        End If
    End Sub

    ''' <summary>
    ''' Passes "" for the new-item row, or the row's RECNUM, to the input dialog, shows the dialog
    ''' modally and then returns focus to the grid.
    ''' </summary>
    Private Sub repImei_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repImei.ButtonClick
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
            frmPengembalianServiceInput.sRecnum = ""
        Else
            frmPengembalianServiceInput.sRecnum = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
        End If
        frmPengembalianServiceInput.ShowDialog()
        grdGrid.Focus()
    End Sub

    ''' <summary>
    ''' F1 and Enter take the same path: set sRecnum, open the input dialog, then refocus the grid.
    ''' Any other key only refocuses the grid.
    ''' </summary>
    Private Sub repImei_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles repImei.KeyDown
        If e.KeyCode = Keys.F1 Then
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                frmPengembalianServiceInput.sRecnum = ""
            Else
                frmPengembalianServiceInput.sRecnum = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
            End If
            frmPengembalianServiceInput.ShowDialog()
        ElseIf e.KeyCode = Keys.Enter Then
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                frmPengembalianServiceInput.sRecnum = ""
            Else
                frmPengembalianServiceInput.sRecnum = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
            End If
            frmPengembalianServiceInput.ShowDialog()
        End If
        grdGrid.Focus()
    End Sub

    Private Sub repDelete_ButtonClick1(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
        Call DeleteGrid()
    End Sub

    ''' <summary>
    ''' Opens the spare-part dialog for the focused row using the same "" or RECNUM rule. Unlike the
    ''' IMEI dialog, focus is not returned to the grid afterwards.
    ''' </summary>
    Private Sub repSparePart_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repSparePart.ButtonClick
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
            frmSparePart.sRecnum = ""
        Else
            frmSparePart.sRecnum = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
        End If

        frmSparePart.ShowDialog()
    End Sub
End Class
