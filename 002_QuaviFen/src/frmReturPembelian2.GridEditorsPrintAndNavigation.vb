' Connects the supplier service return form's grid editors, buttons and header fields to shared
' helpers. The line buttons and their Ctrl+Enter keys call PromptBRG, frmSN, frmEdit and
' DeleteGrid, and clicking or focusing a saved line puts its RECNUM in txtRecnum and loads its
' serials through RefreshGridSN. Printing is a chain of panels: a kind button sets TipeCetak, a
' media button sets bPrint, and for kinds other than the slip a serial-mode button follows. Each
' step then calls Cetak, which shows the report, resets the panels and bPrint, and reloads the
' return with RefreshData. TipeCetak and bPrint are shared state, so they must be set before Cetak
' runs. Record navigation also ends in RefreshData, with bDariNavigasi raised only for that call.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base

''' <summary>
''' The events of the service return to suppliers that its pieces did not join: the item prompt
''' of the name cell, the line and serial buttons, the damage of a serial, the header fields that
''' recount the totals, the search panel, the print panel and the record navigation.
''' </summary>
Partial Public Class frmReturPembelian2
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Both the button and F1 open the same item prompt.
    ''' </summary>
    Private Sub reLookNama_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles reLookNama.ButtonClick
        PromptBRG()
    End Sub

    Private Sub reLookNama_KeyDown(sender As Object, e As KeyEventArgs) Handles reLookNama.KeyDown
        If e.KeyCode = Keys.F1 Then PromptBRG()
    End Sub

    Private Sub reLookNama_KeyPress(sender As Object, e As KeyPressEventArgs) Handles reLookNama.KeyPress
        ' The name is picked from the prompt, never typed.
        e.Handled = True
    End Sub

    Private Sub repSN_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repSN.ButtonClick
        frmSN()
    End Sub

    Private Sub repSN_KeyDown(sender As Object, e As KeyEventArgs) Handles repSN.KeyDown
        If e.Control AndAlso e.KeyCode = Keys.Enter Then frmSN()
    End Sub

    Private Sub repEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repEdit.ButtonClick
        frmEdit()
    End Sub

    Private Sub repEdit_KeyDown(sender As Object, e As KeyEventArgs) Handles repEdit.KeyDown
        If e.Control AndAlso e.KeyCode = Keys.Enter Then frmEdit()
    End Sub

    Private Sub repDelete_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
        ' The focused row is stored in iLastRow before DeleteGrid runs, as the Ctrl+Enter path
        ' also does.
        iLastRow = GridView1.FocusedRowHandle
        DeleteGrid()
    End Sub

    Private Sub repDelete_KeyDown(sender As Object, e As KeyEventArgs) Handles repDelete.KeyDown
        If e.Control AndAlso e.KeyCode = Keys.Enter Then
            iLastRow = GridView1.FocusedRowHandle
            DeleteGrid()
        End If
    End Sub

    ''' <summary>The serial's edit button shows its damage in the panel, where Simpan writes it back.</summary>
    Private Sub repEdit2_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repEdit2.ButtonClick
        ' Nothing happens while cmdSimpan is disabled or the serial grid has no rows, so the panel
        ' never opens on an empty selection.
        If Not cmdSimpan.Enabled OrElse GridView2.RowCount = 0 Then Exit Sub
        ' The serial's RECNUM is kept in txtRecnumC, so SimpleButton9 can write the damage back to
        ' exactly that TRETURBELI2C row.
        txtRecnumC.Text = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "RECNUM").ToString
        txtImei.Text = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "SN").ToString
        memoKerusakan.Text = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "KERUSAKAN").ToString
        GroupControl2.Visible = True
        memoKerusakan.Focus()
    End Sub

    Private Sub SimpleButton9_Click(sender As Object, e As EventArgs) Handles SimpleButton9.Click
        ' The damage text and RECNUM are passed as parameters. The serial grid is then reloaded
        ' for the line still held in txtRecnum.
        ExecuteSQLParam("UPDATE TRETURBELI2C SET KERUSAKAN=@p0 WHERE RECNUM=@p1", memoKerusakan.Text, txtRecnumC.Text)
        GroupControl2.Visible = False
        RefreshGridSN(txtRecnum.Text)
    End Sub

    ''' <summary>A click on a saved line shows its serials.</summary>
    Private Sub GridView1_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles GridView1.RowCellClick
        iLastRow = GridView1.FocusedRowHandle
        ' The new-item row has no saved RECNUM yet, so no serials are loaded for it.
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        txtRecnum.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
        RefreshGridSN(txtRecnum.Text)
    End Sub

    ''' <summary>Moving to another saved line shows its serials, as a click on it does.</summary>
    Private Sub GridView1_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridView1.FocusedRowChanged
        ' A negative handle is not a saved data row, so it is skipped along with the new-item row.
        If GridView1.FocusedRowHandle < 0 OrElse GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        txtRecnum.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
        RefreshGridSN(txtRecnum.Text)
    End Sub

    ''' <summary>A saved serial-tracked line takes its quantity from its serials and its warehouse from theirs.</summary>
    Private Sub GridView1_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles GridView1.ShowingEditor
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        If GridView1.FocusedColumn.FieldName = "QTY" OrElse GridView1.FocusedColumn.FieldName = "GD" Then
            ' Editing of QTY and GD is cancelled only when TRACKING is "1". New rows return
            ' earlier, so a serial line can still be filled in when it is entered.
            e.Cancel = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1"
        End If
    End Sub

    Private Sub GridView1_ShownEditor(sender As Object, e As EventArgs) Handles GridView1.ShownEditor
        ' A lookup opens its list at once.
        If TypeOf GridView1.ActiveEditor Is LookUpEdit Then CType(GridView1.ActiveEditor, LookUpEdit).ShowPopup()
    End Sub

    Private Sub GridView1_CustomColumnDisplayText(sender As Object, e As CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        ' ListSourceRowIndex is the position in the data source, so numbering follows load order
        ' rather than sort order. A row without a source index, such as the new-item row, shows
        ' the row count instead. For example, three loaded lines show "1.", "2." and "3.".
        If e.Column.Name = "ROW_NO" Then e.DisplayText = If(e.ListSourceRowIndex >= 0, e.ListSourceRowIndex + 1, GridView1.RowCount).ToString & "."
    End Sub

    Private Sub GridView2_CustomColumnDisplayText(sender As Object, e As CustomColumnDisplayTextEventArgs) Handles GridView2.CustomColumnDisplayText
        If e.Column.Name = "ROW_NO2" Then e.DisplayText = If(e.ListSourceRowIndex >= 0, e.ListSourceRowIndex + 1, GridView2.RowCount).ToString & "."
    End Sub

    Private Sub txtTerm_EditValueChanged(sender As Object, e As EventArgs) Handles txtTerm.EditValueChanged
        ' The due date is the second date plus the term in days.
        dtJTGL.DateTime = dtTgl2.DateTime.AddDays(txtTerm.Value)
    End Sub

    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200},
                      New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' sValues(1) is the second column of the prompt query, KODE. Setting it raises
            ' txtToko_EditValueChanged.
            txtToko.Text = sValues(1)
        End If
    End Sub

    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        ' A branch change reloads the warehouse lookup. The name falls back to the "" default when
        ' no MCABANG row matches.
        SetLookUpGD()
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>The tax is the percent of the saved lines' total.</summary>
    Private Sub txtPpnPersen_LostFocus(sender As Object, e As EventArgs) Handles txtPpnPersen.LostFocus
        ' Only lines already saved under this invoice are summed, so pending grid edits are not
        ' counted, and IFNULL makes an invoice with no lines give 0. For example, a saved total of
        ' 200000 at 11 percent gives a tax of 22000.
        Dim ds As DataSet = GetDataSetParam("TRETURBELI2B", "SELECT IFNULL(SUM(TOTAL),0) AS TOTAL FROM TRETURBELI2B WHERE NO_FAKTUR=@p0", txtFaktur.Text)
        txtPpn.Value = CDbl(ds.Tables("TRETURBELI2B").Rows(0)("TOTAL")) * (txtPpnPersen.Value / 100)
        HitungTotal()
    End Sub

    Private Sub txtPpn_LostFocus(sender As Object, e As EventArgs) Handles txtPpn.LostFocus
        HitungTotal()
    End Sub

    Private Sub txtLain2_LostFocus(sender As Object, e As EventArgs) Handles txtLain2.LostFocus
        HitungTotal()
    End Sub

    Private Sub txtSearch_EditValueChanged(sender As Object, e As EventArgs) Handles txtSearch.EditValueChanged
        ' Each change reloads the grid with a LIKE condition added to RefreshGrid's filter, so the
        ' text matches anywhere in NAMA.
        RefreshGrid(txtFaktur.Text, "AND NAMA LIKE '%" & SqlText(txtSearch.Text) & "%'")
    End Sub

    Private Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Enter Then
            grdGrid.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            ' Escape closes the panel through the same handler as the close picture, which also
            ' clears the filter.
            PictureEdit1_Click(sender, e)
        End If
    End Sub

    ''' <summary>Closes the search panel and lists every line again.</summary>
    Private Sub PictureEdit1_Click(sender As Object, e As EventArgs) Handles PictureEdit1.Click
        panelSearch.Visible = False
        txtSearch.Text = ""
        RefreshGrid(txtFaktur.Text, "")
    End Sub

    ''' <summary>Clears the search text and lists every line again.</summary>
    Private Sub PictureEdit2_Click(sender As Object, e As EventArgs) Handles PictureEdit2.Click
        txtSearch.Text = ""
        RefreshGrid(txtFaktur.Text, "")
        txtSearch.Focus()
    End Sub

    Private Sub SimpleButton10_Click(sender As Object, e As EventArgs) Handles SimpleButton10.Click
        DeleteGrid()
    End Sub

    Private Sub SimpleButton11_Click(sender As Object, e As EventArgs) Handles SimpleButton11.Click
        frmEdit()
    End Sub

    Private Sub SimpleButton12_Click(sender As Object, e As EventArgs) Handles SimpleButton12.Click
        frmSN()
    End Sub

    Private Sub SimpleButton14_Click(sender As Object, e As EventArgs) Handles SimpleButton14.Click
        ' Scanning is refused when bDariFormKey is set or saving is disabled. JFormBarcode tells
        ' the scan form which transaction it fills.
        If bDariFormKey OrElse Not cmdSimpan.Enabled Then Exit Sub
        JFormBarcode = eJTrans.ReturPembelian2
        frmScanBarcode.Show(Me)
    End Sub

    ''' <summary>Shift+F4: the serial numbers of the whole return, as the key does in the grid.</summary>
    Private Sub SimpleButton16_Click(sender As Object, e As EventArgs) Handles SimpleButton16.Click
        If Not cmdSimpan.Enabled Then Exit Sub
        ' The grid's own key handler is reused by passing it a built key event, so both paths run
        ' the same logic.
        GridView1_KeyDown(GridView1, New KeyEventArgs(Keys.Shift Or Keys.F4))
    End Sub

    Private Sub SimpleButton8_Click(sender As Object, e As EventArgs) Handles SimpleButton8.Click
        PilihTipeCetak(etipeCetak.Faktur)
    End Sub

    Private Sub SimpleButton7_Click(sender As Object, e As EventArgs) Handles SimpleButton7.Click
        PilihTipeCetak(etipeCetak.TandaTerima)
    End Sub

    Private Sub SimpleButton6_Click(sender As Object, e As EventArgs) Handles SimpleButton6.Click
        PilihTipeCetak(etipeCetak.Struct)
    End Sub

    Private Sub PilihTipeCetak(ByVal eTipe As etipeCetak)
        ' The chosen kind stays in TipeCetak, where PilihMedia and NamaLayout read it later.
        TipeCetak = eTipe
        panelTipeCetak.Visible = False
        panelMedia.Visible = True
        panelSN.Visible = False
        SimpleButton2.Focus()
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        PilihMedia(True)
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        PilihMedia(False)
    End Sub

    ''' <summary>Printer or screen: a slip goes out at once, the other kinds ask how their serial numbers print.</summary>
    Private Sub PilihMedia(ByVal bPrinter As Boolean)
        bPrint = bPrinter
        If TipeCetak = etipeCetak.Struct Then
            ' The slip prepares its serial data in 'N' mode and prints with details at once,
            ' skipping the serial-mode panel.
            ExecuteSQLParam("CALL sp_createSNRETURBELI2(@p0,'N')", txtFaktur.Text)
            Cetak("FReturPembelian2Struct.repx", True)
        Else
            panelMedia.Visible = False
            panelSN.Visible = True
            SimpleButton5.Focus()
        End If
    End Sub

    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        ' This path does not call sp_createSNRETURBELI2, and it passes False for bAdaDetil.
        Cetak(NamaLayout(), False)
    End Sub

    ''' <summary>Standard prints the lines with their serials and damage, Listing numbers each serial.</summary>
    Private Sub SimpleButton5_Click(sender As Object, e As EventArgs) Handles SimpleButton5.Click
        ExecuteSQLParam("CALL sp_createSNRETURBELI2(@p0,'N')", txtFaktur.Text)
        Cetak(NamaLayout(), True)
    End Sub

    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        ' This is the same as SimpleButton5, except that 'Y' is passed to the procedure.
        ExecuteSQLParam("CALL sp_createSNRETURBELI2(@p0,'Y')", txtFaktur.Text)
        Cetak(NamaLayout(), True)
    End Sub

    ''' <summary>The service note, or the return with prices when bHideHPP shows them (TH: without).</summary>
    Private Function NamaLayout() As String
        ' For example, a Faktur print with bHideHPP False gives "FReturPembelian2TH.repx", and
        ' with bHideHPP True it gives "FReturPembelian2.repx". Every kind other than TandaTerima
        ' takes the second branch.
        Return If(TipeCetak = etipeCetak.TandaTerima, "FReturPembelian2TT.repx", "FReturPembelian2" & IIf(bHideHPP, "", "TH").ToString & ".repx")
    End Function

    Private Sub Cetak(ByVal sLayout As String, ByVal bAdaDetil As Boolean)
        ' The invoice number is captured once and used for the report filter, the user lookup and
        ' the reload at the end.
        Dim sFaktur As String = txtFaktur.Text
        PanelCetak.Visible = False
        ' The panels are reset to the kind choice, so the next print starts from its first step.
        panelTipeCetak.Visible = True
        panelMedia.Visible = False
        panelSN.Visible = False
        cmdCetak.Focus()
        ShowReportRibbon(Application.StartupPath & "\Report\" & sLayout, "[NO_FAKTUR] = '" & sFaktur & "'", LabelCetak,
                         NilaiLabelCetak(GetFieldValue("TRETURBELI2A", "NO_FAKTUR='" & SqlText(sFaktur) & "'", "USER_NAME", "").ToString, dtTgl.DateTime),
                         "Print Retur Service Supplier", bPrint, bAdaDetil, "", "", Nothing, Nothing, eJTrans.ReturPembelian2, sFaktur, False, 1,
                         IIf(cboTipeKertas.SelectedIndex = 0, eTipeKertas.HalfContinousForm, eTipeKertas.FullContinousForm), "", "", Nothing)
        ' bPrint is cleared so that a later print does not inherit the printer choice. RefreshData
        ' then reloads the same return.
        bPrint = False
        RefreshData(sFaktur)
    End Sub

    Private Sub cmdNext_Click(sender As Object, e As EventArgs) Handles cmdNext.Click
        Navigasi(True)
    End Sub

    Private Sub cmdPrev_Click(sender As Object, e As EventArgs) Handles cmdPrev.Click
        Navigasi(False)
    End Sub

    ''' <summary>Loads the next or previous return; at either end the current one stays.</summary>
    Private Sub Navigasi(ByVal bNext As Boolean)
        ' An empty result means there is no return further in that direction.
        Dim sFaktur As String = GetFakturFromNavigation(Trans.TRETURBELI2A, txtFaktur.Text, bNext)
        If sFaktur = "" Then Exit Sub
        ' bDariNavigasi is true only while RefreshData runs, so only that load sees it set.
        bDariNavigasi = True
        RefreshData(sFaktur)
        bDariNavigasi = False
    End Sub
End Class
