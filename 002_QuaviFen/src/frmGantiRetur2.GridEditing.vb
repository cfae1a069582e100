' Drives printing, grid-row dialogs, grid search and invoice navigation for the Ganti Retur
' invoice form, as one part of the frmGantiRetur2 class. Printing runs in stages: SimpleButton6
' prints a receipt and opens PanelTipeCetak. One of three type buttons then stores a layout in
' eTipeCetak and reveals panelMedia, and SimpleButton2 opens the report file for that layout. Row
' buttons and their Ctrl+Enter shortcuts open modal dialogs for the focused row, and most of them
' record its handle in the shared iLastRow. Search text filters the grid through RefreshGrid,
' while next and previous load a neighbouring invoice through RefreshData with bDariNavigasi
' raised.
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports BELREVEX

Partial Public Class frmGantiRetur2
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Print layouts chosen by SimpleButton9, SimpleButton8 and SimpleButton13. SimpleButton2 maps
    ''' each one to its own report file name.
    ''' </summary>
    Private Enum tipeCetak
        FakturStandard
        FakturDenganHarga
        FakturDenganSparepart
    End Enum

    ''' <summary>
    ''' Final print step, reached after a layout button has set eTipeCetak and focused this button.
    ''' It fills the report labels, opens the chosen report for the current invoice, then reloads
    ''' the invoice and hides PanelCetak.
    ''' </summary>
    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click

        ' The sKota label gets text such as "<city> , 5 <month name> <year>". The day is
        ' concatenated as an integer, so it is not zero-padded, and GetNamaBulan turns the month
        ' number into its name.
        Dim sLabel() As String = {"lblJudul", "NamaPerusahaan", "AL1", "AL2", "Telp", "Fax", "sUser", "sKota"}
        ' Values pair with sLabel by position, so both arrays must keep the same order and length.
        ' The user part takes the first three characters of the invoice's USER_NAME and of
        ' sUserName, upper-cased; a shorter name is used whole.
        Dim sValue() As String = {CELLULAR.GetFieldValue("MSYSTEM", "", "JF6", "").ToString, _
                                 AttributToko.sNama, AttributToko.sAlamat1, AttributToko.sAlamat2, AttributToko.sTelp, AttributToko.sFax, _
                                 Microsoft.VisualBasic.Left(CELLULAR.GetFieldValue("TGANTIRETUR2A", "NO_FAKTUR='" & txtFaktur.Text.Replace("\", "\\").Replace("'", "''") & "'", "USER_NAME", "").ToString, 3).ToUpper & "/" & _
                                 Microsoft.VisualBasic.Left(sUserName, 3).ToUpper, AttributToko.sKota & " , " & dtTgl.DateTime.Day & " " & _
                                 CELLULAR.GetNamaBulan(dtTgl.DateTime.Month) & " " & _
                                 CStr(dtTgl.DateTime.Year)}

        ' Each enum value picks a .repx file under the Report folder next to the executable. For
        ' example, FakturDenganHarga opens Report\FGantiRetur2NewDH.repx.
        Dim sNamaFile As String = ""
        Select Case eTipeCetak
            Case tipeCetak.FakturStandard
                sNamaFile = "FGantiRetur2New"
            Case tipeCetak.FakturDenganHarga
                sNamaFile = "FGantiRetur2NewDH"
            Case tipeCetak.FakturDenganSparepart
                sNamaFile = "FGantiRetur2NewSP"
        End Select

        ' The paper type comes from cboTipeKertas. Index 0 selects the half continuous form, and
        ' any other index selects the full form.
        ShowReportRibbon(Application.StartupPath & "\Report\" & sNamaFile & ".repx", _
                         "[NO_FAKTUR] = '" & txtFaktur.Text & "'", _
                         sLabel, sValue, "Print Faktur Ganti Retur", _
                         True, True, "", "", Nothing, Nothing, eJTrans.GantiRetur2, txtFaktur.Text, _
        False, 1, _
        IIf(cboTipeKertas.SelectedIndex = 0, eTipeKertas.HalfContinousForm, eTipeKertas.FullContinousForm), _
        "", "", Nothing)

        RefreshData(txtFaktur.Text)
        PanelCetak.Visible = False

    End Sub

    ''' <summary>
    ''' The prompt query lists NAMA, KODE and AL1 in that order. sValues(1) is therefore read as the
    ''' branch code, and only when ShowPrompt returns True.
    ''' </summary>
    Private Sub txtToko_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick

        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If

    End Sub

    ''' <summary>
    ''' Each change to the branch code refreshes the GD lookup first, then shows the branch name
    ''' looked up by KODE. The code is escaped for backslashes and single quotes before it goes into
    ''' the condition.
    ''' </summary>
    Private Sub txtToko_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtToko.EditValueChanged
        SetLookUpGD()
        txtNamaToko.Text = CELLULAR.GetFieldValue("MCABANG", "KODE='" & txtToko.Text.Replace("\", "\\").Replace("'", "''") & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Prints the receipt-style report and then leaves PanelTipeCetak open so a full invoice layout
    ''' can be chosen next. PanelCetak, panelMedia and panelSN are hidden so only the type panel
    ''' shows.
    ''' </summary>
    Private Sub SimpleButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton6.Click

        PanelCetak.Visible = False
        PanelTipeCetak.Visible = True
        panelMedia.Visible = False
        panelSN.Visible = False

        cmdCetak.Focus()

        ' The salesman line stays ": -" unless the MSYSTEM setting TAMPIL_SALES is exactly "0". In
        ' that case it shows the salesman name from txtNamaSalesman.
        Dim sNamaSales As String = ": -"

        If CELLULAR.GetFieldValue("MSYSTEM", "", "TAMPIL_SALES", "").ToString = "0" Then
            sNamaSales = ": " & txtNamaSalesman.Text
        End If

        Dim sLabel() As String = {"SALESMAN", "NamaPerusahaan", "AL1", "AL2", "Telp", "Fax", "sKasir", "sUser"}
        ' Pairs with sLabel by position. The last entry takes up to three characters of the stored
        ' USER_NAME and of sUserName.
        Dim sValue() As String = {sNamaSales, _
                                 AttributToko.sNama, AttributToko.sAlamat1, AttributToko.sAlamat2, AttributToko.sTelp, AttributToko.sFax, _
                                ": " & sUserName, _
                                 Microsoft.VisualBasic.Left(CELLULAR.GetFieldValue("TGANTIRETUR2A", "NO_FAKTUR='" & txtFaktur.Text.Replace("\", "\\").Replace("'", "''") & "'", "USER_NAME", "").ToString, 3).ToUpper & "/" & _
                                 Microsoft.VisualBasic.Left(sUserName, 3).ToUpper}

        If txtPelanggan.Text.ToUpper = CELLULAR.GetFieldValue("MSYSTEM", "", "KODE_UMUM", "").ToString.ToUpper Then
            sValue = New String() {sNamaSales, _
                                AttributToko.sNama, AttributToko.sAlamat1, AttributToko.sAlamat2, AttributToko.sTelp, AttributToko.sFax, _
                               ": " & sUserName, _
                                Microsoft.VisualBasic.Left(CELLULAR.GetFieldValue("TGANTIRETUR2A", "NO_FAKTUR='" & txtFaktur.Text.Replace("\", "\\").Replace("'", "''") & "'", "USER_NAME", "").ToString, 3).ToUpper & "/" & _
                                Microsoft.VisualBasic.Left(sUserName, 3).ToUpper}
        End If


        ' The stored procedure runs for this invoice before the receipt report opens, with 'N' as
        ' its second argument. The invoice number is escaped the same way as in the lookups.
        CELLULAR.ExecuteSQL("call sp_createSNGANTI('" & txtFaktur.Text.Replace("\", "\\").Replace("'", "''") & "','N')")

        ShowReportRibbon(Application.StartupPath & "\Report\FGantiReturStruct.repx", _
                         "[NO_FAKTUR] = '" & txtFaktur.Text & "'", _
                         sLabel, sValue, "Print Faktur Ganti Retur", _
                         False, True, "", "", Nothing, Nothing, eJTrans.Master, "", _
                         False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)

        ' After the receipt is shown, bPrint is cleared and the invoice is reloaded so the form
        ' reflects the stored state.
        bPrint = False

        RefreshData(txtFaktur.Text)

    End Sub

    ''' <summary>
    ''' Copies the focused row's price, KLP, KODE and GD, plus the invoice number, into the shared
    ''' sn* fields for code elsewhere in the class. It does nothing while bDariFormKey is set, while
    ''' saving is disabled, or on the new-item row, and it ignores any exception.
    ''' </summary>
    Private Sub frmSN_CtrlF5()
        Try
            If bDariFormKey Then Exit Sub
            If Not cmdSimpan.Enabled Then Exit Sub
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
            iLastRow = GridView1.FocusedRowHandle

            Dim sKlp As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
            Dim sKode As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
            Dim sGD As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
            Dim sTracking As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
            snHarga = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")
            snNota = txtFaktur.Text
            snKLP = sKlp
            snKode = sKode
            snGD = sGD

            ' When the call came through bDariForm, both bDariForm and bDariFormKey are cleared,
            ' so the next row action is no longer blocked by bDariFormKey.
            If bDariForm Then
                bDariForm = False
                bDariFormKey = False
            End If

            If sTracking = "1" Then
            End If

            GridView1.Focus()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub repSN_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repSP.ButtonClick
        frmSN()
    End Sub

    ''' <summary>
    ''' Opens frmGantiRetur2InputSP for the focused row, passing the invoice number, SN, NAMA and
    ''' RECNUM. The dialog is modal, so the grid regains focus only after it closes. Errors from
    ''' reading cells or opening the dialog are shown in a message box.
    ''' </summary>
    Private Sub frmSN()
        Try
            If bDariFormKey Then Exit Sub

            If Not cmdSimpan.Enabled Then Exit Sub
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
            iLastRow = GridView1.FocusedRowHandle

            Dim sKlp As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
            Dim sKode As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
            Dim sGD As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
            Dim sRecnum As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString

            ' frmGantiRetur2InputSP is the form's default instance, so setting frm to Nothing
            ' afterwards only releases the local reference.
            Dim frm As frmGantiRetur2InputSP = frmGantiRetur2InputSP

            frm.txtFaktur.Text = Me.txtFaktur.Text
            frm.txtImeiGanti.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "SN").ToString
            frm.txtNamaBarangGanti.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
            frm.txtRecnum.Text = sRecnum
            frm.ShowDialog()
            frm = Nothing

            GridView1.Focus()


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub repEdit_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repEdit.ButtonClick
        frmEdit()
    End Sub

    Private Sub frmEdit()
        Try
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The focused row handle goes into iLastRow before DeleteGrid runs. SimpleButton10 calls
    ''' DeleteGrid without this step and relies on the last stored handle.
    ''' </summary>
    Private Sub repDelete_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
        iLastRow = GridView1.FocusedRowHandle
        DeleteGrid()
    End Sub

    ''' <summary>
    ''' SimpleButton9, SimpleButton8 and SimpleButton13 differ only in the layout they store. Each
    ''' one hides the type panel, shows the media panel and moves focus to SimpleButton2 for the
    ''' final print.
    ''' </summary>
    Private Sub SimpleButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton9.Click
        eTipeCetak = tipeCetak.FakturStandard
        PanelTipeCetak.Visible = False
        panelMedia.Visible = True
        SimpleButton2.Focus()
    End Sub

    Private Sub SimpleButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton8.Click
        eTipeCetak = tipeCetak.FakturDenganHarga
        PanelTipeCetak.Visible = False
        panelMedia.Visible = True
        SimpleButton2.Focus()
    End Sub

    Private Sub txtNamaPelanggan_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNamaPelanggan.EditValueChanged
    End Sub

    ''' <summary>
    ''' Enter moves through the general-customer fields: name, address 1, address 2, phone. Enter on
    ''' phone then presses cmdOkUmum, which closes the panel and focuses the salesman field.
    ''' </summary>
    Private Sub txtNamaPelanggan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNamaPelanggan.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSalesman.Focus()
        End If
    End Sub

    Private Sub cmdOkUmum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOkUmum.Click
        panelPelangganUmum.Visible = False
        txtSalesman.Focus()
    End Sub

    Private Sub txtNamaUmum_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNamaUmum.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtAL1Umum.Focus()
        End If
    End Sub

    Private Sub txtAL1Umum_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAL1Umum.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtAL2Umum.Focus()
        End If
    End Sub

    Private Sub txtAL2Umum_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAL2Umum.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtTelpUmum.Focus()
        End If
    End Sub

    Private Sub txtTelpUmum_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTelpUmum.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmdOkUmum.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' The due date is dtTgl's date plus txtTerm days, even though the trigger is a change to
    ''' dtTgl2. For example, a term of 30 gives a due date 30 days after dtTgl.
    ''' </summary>
    Private Sub dtTgl2_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtTgl2.EditValueChanged
        dtJTGL.DateTime = dtTgl.DateTime.AddDays(txtTerm.Value)
    End Sub

    ''' <summary>
    ''' When a grid cell opens a LookUpEdit, its drop-down list opens at once instead of waiting for
    ''' a second click or key.
    ''' </summary>
    Private Sub GridView1_ShownEditor(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView1.ShownEditor

        Dim box As BaseView = DirectCast(sender, BaseView)
        If (TypeOf box.ActiveEditor Is LookUpEdit) Then
            CType(box.ActiveEditor, LookUpEdit).ShowPopup()
        End If

    End Sub

    ''' <summary>
    ''' Enter moves focus to the grid to work with the filtered rows. Escape clears the text,
    ''' reloads the unfiltered grid and hides the search panel.
    ''' </summary>
    Private Sub txtSearch_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Enter Then
            grdGrid.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            txtSearch.Text = ""
            RefreshGrid(txtFaktur.Text, "")
            panelSearch.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' PictureEdit2 clears the filter but keeps the search panel open and focused. PictureEdit1
    ''' clears the filter and closes the panel.
    ''' </summary>
    Private Sub PictureEdit2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureEdit2.Click
        txtSearch.Text = ""
        RefreshGrid(txtFaktur.Text, "")
        txtSearch.Focus()
    End Sub

    Private Sub PictureEdit1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureEdit1.Click
        panelSearch.Visible = False
        txtSearch.Text = ""
        RefreshGrid(txtFaktur.Text, "")
    End Sub

    ''' <summary>
    ''' Every edit re-queries the grid with a NAMA LIKE '%text%' condition, after escaping
    ''' backslashes and single quotes. Clearing the text therefore matches all names.
    ''' </summary>
    Private Sub txtSearch_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.EditValueChanged
        RefreshGrid(txtFaktur.Text, "AND NAMA LIKE '%" & txtSearch.Text.Replace("\", "\\").Replace("'", "''") & "%'")
    End Sub

    Private Sub GridView1_RowCellClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles GridView1.RowCellClick
        iLastRow = GridView1.FocusedRowHandle
    End Sub

    ''' <summary>
    ''' Ctrl+Enter on a row button runs the same action as clicking it. Because '=' binds tighter
    ''' than 'And', this reads as Control And (KeyCode = Enter).
    ''' </summary>
    Private Sub repEdit_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles repEdit.KeyDown
        If e.Control And e.KeyCode = Keys.Enter Then
            frmEdit()
        End If
    End Sub

    Private Sub repSN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles repSP.KeyDown
        If e.Control And e.KeyCode = Keys.Enter Then
            frmSN()
        End If
    End Sub

    Private Sub repDelete_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles repDelete.KeyDown
        If e.Control And e.KeyCode = Keys.Enter Then
            iLastRow = GridView1.FocusedRowHandle
            DeleteGrid()
        End If
    End Sub

    ''' <summary>
    ''' GetFakturFromNavigation returns an empty string when there is no further invoice in that
    ''' direction, and then nothing is loaded. bDariNavigasi is True only while RefreshData loads
    ''' the neighbouring invoice.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        Dim sNoFaktur As String = GetFakturFromNavigation(Trans.TGANTIRETUR2A, txtFaktur.Text, True)
        If sNoFaktur = "" Then Exit Sub
        bDariNavigasi = True
        RefreshData(sNoFaktur)
        bDariNavigasi = False
    End Sub

    Private Sub cmdPrev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrev.Click
        Dim sNoFaktur As String = GetFakturFromNavigation(Trans.TGANTIRETUR2A, txtFaktur.Text, False)
        If sNoFaktur = "" Then Exit Sub
        bDariNavigasi = True
        RefreshData(sNoFaktur)
        bDariNavigasi = False
    End Sub

    Private Sub SimpleButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton12.Click
        frmSN()
    End Sub

    Private Sub SimpleButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton11.Click
        frmDisc()
    End Sub

    ''' <summary>
    ''' Opens the discount dialog for the focused row, under the same guards as frmSN. JFormDisc is
    ''' set to GantiRetur first, and the dialog's own RefreshData loads by RECNUM before it is shown
    ''' modally. frm and frmDiscTransaksi refer to the same default instance.
    ''' </summary>
    Private Sub frmDisc()
        Try
            If bDariFormKey Then Exit Sub
            If Not cmdSimpan.Enabled Then Exit Sub
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
            iLastRow = GridView1.FocusedRowHandle

            Dim frm As frmDiscTransaksi = frmDiscTransaksi
            JFormDisc = eJTrans.GantiRetur
            frm.txtFaktur.Text = txtFaktur.Text
            frm.txtBarang.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
            ' CDbl throws if HARGA or QTY is null. The Catch then shows the error and ends the
            ' method without opening the dialog.
            frm.txtTotal.Value = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA"))
            frm.txtQty.Value = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"))
            frm.txtRecnum.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
            If bDariForm Then
                bDariForm = False
                bDariFormKey = False
            End If
            frm.RefreshData(frm.txtRecnum.Text)
            frmDiscTransaksi.ShowDialog()
            frm = Nothing

            GridView1.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub SimpleButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton10.Click
        DeleteGrid()
    End Sub

    ''' <summary>
    ''' Rows with TRACKING "1" cannot edit QTY or GD. The editor is cancelled, and a Tab keystroke
    ''' is sent to move past the cell. The flag for each column (bTAB(0) for QTY, bTAB(1) for GD)
    ''' alternates, so only every other cancel in that column sends a Tab. This keeps the sent Tab
    ''' from firing another Tab on its own.
    ''' </summary>
    Private Sub GridView1_ShowingEditor(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles GridView1.ShowingEditor
        If (GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = False) Then
            If GridView1.FocusedColumn.FieldName = "QTY" Then
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                    e.Cancel = True
                    If bTAB(0) Then
                        bTAB(0) = False
                    Else
                        System.Windows.Forms.SendKeys.Send("{TAB}")
                        bTAB(0) = True
                    End If
                End If
            End If
            If GridView1.FocusedColumn.FieldName = "GD" Then
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                    e.Cancel = True
                    If bTAB(1) Then
                        bTAB(1) = False
                    Else
                        System.Windows.Forms.SendKeys.Send("{TAB}")
                        bTAB(1) = True
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' ROW_NO shows a 1-based number from the data-source index followed by a period, for example
    ''' index 0 shows "1.". The number follows data-source order, not the sorted view. A negative
    ''' index shows the current RowCount instead, for example "5." when five rows are visible.
    ''' </summary>
    Private Sub GridView1_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Dim col As DevExpress.XtraGrid.Columns.GridColumn = e.Column
        If col.Name = "ROW_NO" Then
            If e.ListSourceRowIndex >= 0 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
            Else
                e.DisplayText = (Me.GridView1.RowCount.ToString & ".")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every typed character is swallowed, so the NAMA lookup can only be set by picking from its
    ''' list.
    ''' </summary>
    Private Sub reLookNama_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles reLookNama.KeyPress
        e.Handled = True
    End Sub

    Private Sub SimpleButton13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton13.Click
        eTipeCetak = tipeCetak.FakturDenganSparepart
        PanelTipeCetak.Visible = False
        panelMedia.Visible = True
        SimpleButton2.Focus()
    End Sub

    Private Sub GridView1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView1.GotFocus

    End Sub

    Private Sub SimpleButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not cmdSimpan.Enabled Then Exit Sub
        frmGantiRetur2Input.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens the price-edit dialog for the focused row with ID "2", under the cmdSimpan and
    ''' new-item-row guards. HARGA_MODAL, HARGA_RETUR and HARGA fill the cost, old-price and
    ''' new-price fields. The second price and cost controls are made visible for this use.
    ''' </summary>
    Private Sub repEditHarga_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repEditHarga.ButtonClick
        If Not cmdSimpan.Enabled Then Exit Sub
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub


        Dim frm As frmEditHargaReturService = frmEditHargaReturService
        frm.txtID.Text = "2"
        frm.txtTransaksi.Text = "Ganti Service Pelanggan"
        frm.txtFaktur.Text = txtFaktur.Text
        frm.txtIMEIRetur.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "SN_RETUR").ToString
        frm.txtNamaBarang.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
        frm.txtRecnum.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString

        frm.txtHargaModal.Value = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA_MODAL"))
        frm.txtHarga1.Value = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA_RETUR"))
        frm.txtHarga2.Value = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA"))
        frm.lblHarga1.Text = "Harga Jual Lama"
        frm.lblHarga2.Text = "Harga Jual Ganti"
        frm.lblHarga2.Visible = True
        frm.lblTitik2.Visible = True
        frm.txtHarga2.Visible = True
        frm.lblModal.Visible = True
        frm.lblTitik.Visible = True
        frm.txtHargaModal.Visible = True

        frm.ShowDialog()
        frm = Nothing

    End Sub

End Class
