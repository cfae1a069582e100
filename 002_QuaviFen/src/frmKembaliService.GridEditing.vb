' Handles the button and grid events of the service-return transaction form: deleting the header,
' printing, editing and deleting detail rows, navigating between invoices and recalculating
' totals. Detail rows are edited in GridView1, which is bound to dtTrading. ValidateRow first
' saves the header when TKEMBALISERVICEA has no row for the invoice yet, then checks the row and
' computes its TOTAL. RowUpdated writes dtTrading back through daTrading and reloads the grid.
' Deleting a detail first checks that each IMEI's INPOS in STATUS_SERVICE still matches the grid,
' and the header can only be deleted after all of its detail rows are gone.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Controls
Partial Public Class frmKembaliService
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The exit comes first when LockTransaksi returns True for this invoice and date, and the
    ''' "TS6" delete permission is checked after that.
    ''' </summary>
    Private Sub cmdHapus_Click(sender As System.Object, e As System.EventArgs) Handles cmdHapus.Click
        If LockTransaksi(JTrans.KembaliService, txtFaktur.Text, dtTgl.DateTime, True, False) = True Then Exit Sub

        If cekPermission(iLevelUser, "TS6", eTipeProses.HAPUS, "") = False Then Exit Sub
        ' The header is refused while TKEMBALISERVICEB still holds rows for this NO_FAKTUR, so
        ' details must be deleted one by one first.
        If bValidFieldValue("TKEMBALISERVICEB", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'") = True Then
            MsgBox("Hapus Detil Sevice dahulu.", vbInformation, "Pesan")
        Else
            sSQL = "DELETE FROM TKEMBALISERVICEA WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'"
            ExecuteSQL(sSQL)
            ' After the delete the controls are unlocked, the buttons are reset and the form is
            ' cleared, ready for a new entry.
            LockedControl(False)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
        End If

    End Sub

    Private Sub cmdCetak_Click(sender As System.Object, e As System.EventArgs) Handles cmdCetak.Click
        If cekPermission(iLevelUser, "TS6", eTipeProses.CETAK, "") = False Then Exit Sub

        ' Printing needs at least one grid row and only opens the choice panel; the actual report
        ' is chosen with SimpleButton1 or SimpleButton2.
        If GridView1.RowCount < 1 Then
            MsgBox("Tidak ada detil yang bisa di cetak.", vbInformation, "Message")
        Else
            panelMedia.Visible = True
            ' Centres the panel on the form, for example a width of 800 and a panel of 300 gives x
            ' = 400 - 150 = 250.
            PanelCetak.Location = New Point((Me.Width / 2) - (PanelCetak.Width / 2), Me.Height / 2 - PanelCetak.Height / 2)
            PanelCetak.Visible = True
            SimpleButton2.Focus()
        End If
    End Sub

    Private Sub DeleteGrid()
        ' Nothing is deleted unless the grid shows at least two rows and the focused row is not
        ' the new-item row.
        If GridView1.RowCount <= 1 Then Exit Sub
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then Exit Sub

        If MsgBox("Apakah anda yakin ingin menghapus IMEI '" & GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "SN").ToString & "' ini?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then
            Dim sSN As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "SN").ToString
            Dim sSN2 As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "SN2").ToString
            ' A mismatch between the INPOS held in the grid and the current one in STATUS_SERVICE
            ' means the serial's status changed since the grid was loaded; StatusService is called
            ' for that serial and nothing is deleted.
            Dim sStatus1 As String = GetFieldValue("STATUS_SERVICE", "SN='" & MySqlHelper.EscapeString(sSN) & "'", "INPOS", "").ToString

            If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "INPOS").ToString <> sStatus1 Then
                StatusService(sSN)
                Exit Sub
            End If

            ' The second serial is checked the same way, but only when SN2 is not empty.
            If sSN2 <> "" Then
                Dim sStatus2 As String = GetFieldValue("STATUS_SERVICE", "SN='" & MySqlHelper.EscapeString(sSN2) & "'", "INPOS", "").ToString
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "INPOS2").ToString <> sStatus2 Then
                    StatusService(sSN2)
                    Exit Sub
                End If
            End If

            sSQL = "DELETE FROM TKEMBALISERVICEB WHERE RECNUM=" & CInt(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM")) & ""
            ExecuteSQL(sSQL)

            ' These status updates run after the detail row is deleted, so they see tables that no
            ' longer contain it, for SN and, if present, SN2.
            UpdateStatusAkhirSN(sSN)
            UpdateStatusAkhirService(sSN)

            If sSN2 <> "" Then
                UpdateStatusAkhirSN(sSN2)
                UpdateStatusAkhirService(sSN2)
            End If
            RefreshGrid(txtFaktur.Text)
        End If
    End Sub

    ''' <summary>
    ''' Sets TOTAL on the focused row to HARGA times QTY, for example 150000 × 2 = 300000; a value
    ''' that cannot be converted raises an exception whose message is shown.
    ''' </summary>
    Private Sub HitTotalGrid()
        Try

            Dim dTotal As Double = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")) * _
                CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"))

            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, "TOTAL", dTotal)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub GridView1_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GridView1.FocusedColumnChanged
        ' Any error in this handler, such as a missing previous column, is skipped silently.
        On Error Resume Next

        ' When the user leaves the NAMA column with NAMA still empty, the input dialog opens, with
        ' sRecordNumber set to "" for the new-item row or to the row's RECNUM.
        Select Case e.PrevFocusedColumn.FieldName
            Case "NAMA"
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString = "" Then
                    If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then
                        sRecordNumber = ""
                    Else
                        sRecordNumber = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
                    End If

                    frmKembaliServiceInput.ShowDialog()
                    grdGrid.Focus()
                End If
        End Select
    End Sub

    Private Sub GridView1_InvalidRowException(sender As Object, e As InvalidRowExceptionEventArgs) Handles GridView1.InvalidRowException
        ' Stops the grid from showing its own invalid-row message; ValidateRow reports problems
        ' itself.
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub

    Private Sub GridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles GridView1.KeyDown
        If GridView1.RowCount > 0 Then

            If e.KeyCode = Keys.Delete Then
                DeleteGrid()
            ElseIf e.KeyCode = Keys.Escape Then
                ' Escape moves focus to txtKet only when no cell editor is open, and in either
                ' case it discards uncommitted changes to the current row.
                If GridView1.IsEditing = False Then
                    txtKet.Focus()
                End If
                GridView1.CancelUpdateCurrentRow()
            End If
        End If
    End Sub

    Private Sub GridView1_ValidateRow(sender As Object, e As ValidateRowEventArgs) Handles GridView1.ValidateRow
        ' A detail row needs a saved header, so a new invoice is validated with DataIsValid and
        ' saved with SimpanData before the row is accepted; if the header is invalid, the row is
        ' rejected.
        If bValidFieldValue("TKEMBALISERVICEA", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'") = False Then
            If DataIsValid() = False Then e.Valid = False : Exit Sub
            SimpanData()
        End If

        Dim View As ColumnView = CType(sender, ColumnView)
        ' bPromptGrid is a one-shot flag: it rejects a single validation and is cleared at once.
        If bPromptGrid = True Then
            bPromptGrid = False
            e.Valid = False
            Exit Sub
        End If

        For Each col As GridColumn In GridView1.Columns
            Select Case col.FieldName
                ' The NAMA check runs once, when the loop reaches the SN column, and rejects the
                ' row while NAMA is null or empty, moving focus to NAMA.
                Case "SN"
                    If IsDBNull(View.GetRowCellValue(e.RowHandle, "NAMA")) = True Or View.GetRowCellValue(e.RowHandle, "NAMA").ToString = "" Then
                        e.Valid = False
                        MsgBox("IMEI tidak boleh kosong.", vbInformation, "Message")
                        GridView1.FocusedColumn = GridView1.Columns("NAMA")
                        Exit Sub
                    End If
            End Select
        Next

        ' TOTAL is computed only for rows that passed every check above.
        HitTotalGrid()
    End Sub

    Private Sub GridView1_RowUpdated(sender As Object, e As RowObjectEventArgs) Handles GridView1.RowUpdated
        SaveGridData()
    End Sub

    ''' <summary>
    ''' Closes the active editor and commits the row, then builds the update command from
    ''' daTrading's select command and writes dtTrading back; the grid is reloaded even if the
    ''' commit returned False.
    ''' </summary>
    Private Sub SaveGridData()
        Try
            Dim View As ColumnView = grdGrid.FocusedView
            View.CloseEditor()
            If (View.UpdateCurrentRow()) Then
                Dim cb As New MySqlCommandBuilder(daTrading)
                daTrading.UpdateCommand = cb.GetUpdateCommand()
                daTrading.Update(dtTrading)
            End If
            RefreshGrid(txtFaktur.Text)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click
        ' Prints the payment-slip report FPembayaran.repx for this invoice, with the company name
        ' from MSYSTEM as its only parameter.
        Dim NoFaktur As String = txtFaktur.Text
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()
        ' Lets the hidden print panel repaint before the report window opens.
        Application.DoEvents()

        Dim sParName() As String = {"NamaPerusahaan"}
        Dim sParValue() As String = {GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
        ShowReportRibbon(Application.StartupPath & "\Report\FPembayaran.repx", "[NO_FAKTUR] = '" & NoFaktur & "'", sParName, sParValue, "Print Bukti Pengeluaran", False, True, "", "", Nothing, Nothing, eJTrans.ServiceKembali, txtFaktur.Text, False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
        bPrint = False

        ' bPrint is cleared and the invoice is reloaded after printing.
        RefreshData(txtFaktur.Text)
    End Sub

    Private Sub SimpleButton2_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton2.Click
        ' Same sequence as SimpleButton1, but it prints FService.repx and passes True as the sixth
        ' argument.
        Dim NoFaktur As String = txtFaktur.Text
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()
        Application.DoEvents()

        Dim sParName() As String = {"NamaPerusahaan"}
        Dim sParValue() As String = {GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
        ShowReportRibbon(Application.StartupPath & "\Report\FService.repx", "[NO_FAKTUR] = '" & NoFaktur & "'", sParName, sParValue, "Print Form Service", True, True, "", "", Nothing, Nothing, eJTrans.ServiceKembali, txtFaktur.Text, False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
        bPrint = False

        RefreshData(txtFaktur.Text)
    End Sub

    Private Sub txtToko_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' The prompt lists MCABANG rows; sValues(1) is the second column, KODE, and assigning it
        ' raises EditValueChanged, which fills in the branch name.
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                      New String() {"Nama", "Kode", "Alamat"}, False, _
                      New String() {"NAMA"}, New Integer() {200, 100, 200}, _
                      New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtToko.Text = sValues(1)

        End If
    End Sub

    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        ' The branch name falls back to "" when no MCABANG row has this KODE.
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & MySqlHelper.EscapeString(txtToko.Text) & "'", "NAMA", "").ToString

    End Sub

    Private Sub repDelete_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles repDelete.ButtonClick
        ' The grid delete button follows the same checks as the Delete key.
        DeleteGrid()
    End Sub

    Private Sub cmdNext_Click(sender As System.Object, e As System.EventArgs) Handles cmdNext.Click
        ' An empty result means there is no further invoice in that direction; bDariNavigasi is
        ' True only for the duration of RefreshData, so the load can tell it came from navigation.
        Dim xFaktur As String = GetFakturFromNavigation(Trans.TKEMBALISERVICEA, txtFaktur.Text, True)
        If xFaktur <> "" Then
            bDariNavigasi = True
            RefreshData(xFaktur)
            bDariNavigasi = False
        End If
    End Sub

    Private Sub cmdPrev_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrev.Click
        Dim xFaktur As String = GetFakturFromNavigation(Trans.TKEMBALISERVICEA, txtFaktur.Text, False)
        If xFaktur <> "" Then
            bDariNavigasi = True
            RefreshData(xFaktur)
            bDariNavigasi = False
        End If
    End Sub

    Private Sub GridView1_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Dim sColName As String
        With e
            sColName = .Column.Name

            Select Case sColName
                Case "ROW_NO"
                    ' Numbers rows from the data-source index, 1-based with a period: index 0
                    ' shows "1.", and a negative index, as on the new-item row, shows the current
                    ' RowCount.
                    If e.ListSourceRowIndex >= 0 Then
                        e.DisplayText = (e.ListSourceRowIndex + 1).ToString + "."
                    Else : e.DisplayText = GridView1.RowCount.ToString + "."
                    End If

            End Select
        End With

    End Sub

    Private Sub repImei_ButtonClick(sender As System.Object, e As ButtonPressedEventArgs) Handles repImei.ButtonClick
        ' The input dialog reads sRecnum to know which row to edit, with "" for a new row; it is
        ' shown modally, then focus returns to the grid.
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then
            frmKembaliServiceInput.sRecnum = ""
        Else
            frmKembaliServiceInput.sRecnum = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString

        End If
        frmKembaliServiceInput.ShowDialog()
        grdGrid.Focus()
    End Sub

    Private Sub repImei_KeyDown(sender As System.Object, e As KeyEventArgs) Handles repImei.KeyDown

        ' F1 and Enter both open the input dialog with the same sRecnum rule.
        If e.KeyCode = Keys.F1 Then
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then frmKembaliServiceInput.sRecnum = "" Else frmKembaliServiceInput.sRecnum = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
            frmKembaliServiceInput.ShowDialog()
        ElseIf e.KeyCode = Keys.Enter Then
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then
                frmKembaliServiceInput.sRecnum = ""
            Else
                frmKembaliServiceInput.sRecnum = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString

            End If
            frmKembaliServiceInput.ShowDialog()
        End If
        ' Focus returns to the grid after every key, not only F1 and Enter.
        grdGrid.Focus()

    End Sub

    Private Sub txtDisc_EditValueChanged(sender As Object, e As EventArgs) Handles txtDisc.EditValueChanged

    End Sub

    ''' <summary>
    ''' Totals are recalculated by HitungTotal when the field loses focus, not on each edit, which
    ''' is why the EditValueChanged handlers are empty.
    ''' </summary>
    Private Sub txtDisc_LostFocus(sender As Object, e As EventArgs) Handles txtDisc.LostFocus
        HitungTotal()
    End Sub

    Private Sub txtOngkos_EditValueChanged(sender As Object, e As EventArgs) Handles txtOngkos.EditValueChanged

    End Sub

    ''' <summary>
    ''' Same recalculation trigger as for the discount field.
    ''' </summary>
    Private Sub txtOngkos_LostFocus(sender As Object, e As EventArgs) Handles txtOngkos.LostFocus
        HitungTotal()
    End Sub

    Private Sub txtPpnPersen_EditValueChanged(sender As Object, e As EventArgs) Handles txtPpnPersen.EditValueChanged

    End Sub

    ''' <summary>
    ''' Same recalculation trigger as for the discount field.
    ''' </summary>
    Private Sub txtPpnPersen_LostFocus(sender As Object, e As EventArgs) Handles txtPpnPersen.LostFocus
        HitungTotal()
    End Sub

    Private Sub txtLain2_EditValueChanged(sender As Object, e As EventArgs) Handles txtLain2.EditValueChanged

    End Sub

    ''' <summary>
    ''' Same recalculation trigger as for the discount field.
    ''' </summary>
    Private Sub txtLain2_LostFocus(sender As Object, e As EventArgs) Handles txtLain2.LostFocus
        HitungTotal()
    End Sub

End Class
