Imports BELREVEX.CELLULAR
Imports DevExpress.XtraGrid.Views.Base

''' <summary>
''' The purchase return's print panel (kind, medium, serial numbers), its line buttons, the
''' record navigation and the grids' row numbers.
''' </summary>
Partial Public Class frmReturPembelian
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub SimpleButton8_Click(sender As Object, e As EventArgs) Handles SimpleButton8.Click
        PilihTipeCetak(etipeCetak.Faktur)
    End Sub

    Private Sub SimpleButton7_Click(sender As Object, e As EventArgs) Handles SimpleButton7.Click
        PilihTipeCetak(etipeCetak.TandaTerima)
    End Sub

    Private Sub SimpleButton6_Click(sender As Object, e As EventArgs) Handles SimpleButton6.Click
        PilihTipeCetak(etipeCetak.Struct)
    End Sub

    ''' <summary>The kind of print is kept and the media panel comes next.</summary>
    Private Sub PilihTipeCetak(ByVal eTipe As etipeCetak)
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
            ExecuteSQLParam("CALL sp_createSNRETURBELI(@p0,'N')", txtFaktur.Text)
            Cetak("FReturPembelianStruct.repx", True)
        Else
            panelMedia.Visible = False
            panelSN.Visible = True
            SimpleButton5.Focus()
        End If
    End Sub

    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        Cetak(NamaLayout(), False)
    End Sub

    ''' <summary>Standard prints the lines with their serial numbers, Listing numbers each serial.</summary>
    Private Sub SimpleButton5_Click(sender As Object, e As EventArgs) Handles SimpleButton5.Click
        ExecuteSQLParam("CALL sp_createSNRETURBELI(@p0,'N')", txtFaktur.Text)
        Cetak(NamaLayout(), True)
    End Sub

    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        ExecuteSQLParam("CALL sp_createSNRETURBELI(@p0,'Y')", txtFaktur.Text)
        Cetak(NamaLayout(), True)
    End Sub

    ''' <summary>The receipt note, or the return with prices when bHideHPP shows them (TH: without).</summary>
    Private Function NamaLayout() As String
        Return If(TipeCetak = etipeCetak.TandaTerima, "FReturPembelianTT.repx", "FReturPembelian" & IIf(bHideHPP, "", "TH").ToString & ".repx")
    End Function

    Private Sub Cetak(ByVal sLayout As String, ByVal bAdaDetil As Boolean)
        Dim sFaktur As String = txtFaktur.Text
        PanelCetak.Visible = False
        panelTipeCetak.Visible = True
        panelMedia.Visible = False
        panelSN.Visible = False
        cmdCetak.Focus()
        ShowReportRibbon(Application.StartupPath & "\Report\" & sLayout, "[NO_FAKTUR] = '" & sFaktur & "'", LabelCetak,
                         NilaiLabelCetak(GetFieldValue("TRETURBELIA", "NO_FAKTUR='" & SqlStr(sFaktur) & "'", "USER_NAME", "").ToString, dtTgl.DateTime),
                         "Print Retur Pembelian", bPrint, bAdaDetil, "", "", Nothing, Nothing, eJTrans.ReturPembelian, sFaktur, False, 1,
                         IIf(cboTipeKertas.SelectedIndex = 0, eTipeKertas.HalfContinousForm, eTipeKertas.FullContinousForm), "", "", Nothing)
        bPrint = False
        RefreshData(sFaktur)
    End Sub

    Private Sub SimpleButton10_Click(sender As Object, e As EventArgs) Handles SimpleButton10.Click
        DeleteGrid()
    End Sub

    Private Sub SimpleButton11_Click(sender As Object, e As EventArgs) Handles SimpleButton11.Click
        If Not cmdSimpan.Enabled OrElse GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        iLastRow = GridView1.FocusedRowHandle
        DiscBaris(eJTrans.ReturPembelian, txtFaktur.Text, GridView1)
        GridView1.Focus()
    End Sub

    Private Sub SimpleButton12_Click(sender As Object, e As EventArgs) Handles SimpleButton12.Click
        frmSN()
    End Sub

    Private Sub SimpleButton14_Click(sender As Object, e As EventArgs) Handles SimpleButton14.Click
        If bDariFormKey OrElse Not cmdSimpan.Enabled Then Exit Sub
        JFormBarcode = eJTrans.ReturPembelian
        frmScanBarcode.Show(Me)
    End Sub

    ''' <summary>Shift+F4: the serial numbers of the whole return, as the key does in the name cell.</summary>
    Private Sub SimpleButton16_Click(sender As Object, e As EventArgs) Handles SimpleButton16.Click
        If Not cmdSimpan.Enabled Then Exit Sub
        reLookNama_KeyDown(reLookNama, New KeyEventArgs(Keys.Shift Or Keys.F4))
    End Sub

    Private Sub cmdNext_Click(sender As Object, e As EventArgs) Handles cmdNext.Click
        Navigasi(True)
    End Sub

    Private Sub cmdPrev_Click(sender As Object, e As EventArgs) Handles cmdPrev.Click
        Navigasi(False)
    End Sub

    ''' <summary>Loads the next or previous return; at either end the current one stays.</summary>
    Private Sub Navigasi(ByVal bNext As Boolean)
        Dim sFaktur As String = GetFakturFromNavigation(Trans.TRETURBELIA, txtFaktur.Text, bNext)
        If sFaktur = "" Then Exit Sub
        bDariNavigasi = True
        RefreshData(sFaktur)
        bDariNavigasi = False
    End Sub

    Private Sub GridView1_CustomColumnDisplayText(sender As Object, e As CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        If e.Column.Name = "ROW_NO" Then e.DisplayText = If(e.ListSourceRowIndex >= 0, e.ListSourceRowIndex + 1, GridView1.RowCount).ToString & "."
    End Sub

    Private Sub GridView2_CustomColumnDisplayText(sender As Object, e As CustomColumnDisplayTextEventArgs) Handles GridView2.CustomColumnDisplayText
        If e.Column.Name = "ROW_NO2" Then e.DisplayText = If(e.ListSourceRowIndex >= 0, e.ListSourceRowIndex + 1, GridView2.RowCount).ToString & "."
    End Sub

    ''' <summary>A saved serial-tracked line takes its quantity from its serials and its warehouse from theirs.</summary>
    Private Sub GridView1_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles GridView1.ShowingEditor
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        If GridView1.FocusedColumn.FieldName = "QTY" OrElse GridView1.FocusedColumn.FieldName = "GD" Then
            e.Cancel = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1"
        End If
    End Sub

    Private Sub reLookNama_KeyPress(sender As Object, e As KeyPressEventArgs) Handles reLookNama.KeyPress
        ' The name is picked from the prompt, never typed.
        e.Handled = True
    End Sub
End Class
