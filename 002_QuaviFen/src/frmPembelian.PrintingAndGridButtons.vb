' Handles the printing and line-editing controls of the invoice form. Print buttons build the
' report parameters from shop data, the invoice's stored user and the form date, then open a
' layout chosen by print type and settings. The grid-row buttons and Ctrl+Enter keys check the
' focused line and open the serial, edit or discount dialogs for it. Field exits recompute the
' tax, discount and totals from the TBELIB lines. Shared fields such as iLastRow, bPrint,
' bDariForm and bDariFormKey carry state between these handlers and the dialogs they open.
Imports System.ComponentModel
Imports System.Data.OleDb
Imports BELREVEX
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports QuaviFen.ModuleProject
Imports QuaviFen.ModulGlobal
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Partial Public Class frmPembelian
    Inherits XtraForm

    ''' <summary>
    ''' Prints without detail lines and does not run sp_createSNBELI first, unlike the Standard and
    ''' Listing buttons.
    ''' </summary>
    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        CetakFaktur(False)
    End Sub

    ''' <summary>Standard prints the lines with their serial numbers, Listing numbers each serial.</summary>
    Private Sub SimpleButton5_Click(sender As Object, e As EventArgs) Handles SimpleButton5.Click
        ' The invoice number goes in as a bound parameter and the flag is 'N'; the Listing button
        ' below differs only by passing 'Y'.
        ExecuteSQLParam("CALL sp_createSNBELI(@p0,'N')", txtFaktur.Text)
        CetakFaktur(True)
    End Sub

    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        ExecuteSQLParam("CALL sp_createSNBELI(@p0,'Y')", txtFaktur.Text)
        CetakFaktur(True)
    End Sub

    ''' <summary>The screen: the printer's steps, with the report shown in the preview.</summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        SimpleButton2_Click(sender, e)
        ' SimpleButton2 sets bPrint to True when it opens the serial panel, so clearing it here
        ' means the later CetakFaktur call passes False to ShowReportRibbon for this path.
        bPrint = False
    End Sub

    ''' <summary>Prints the invoice in the chosen layout; without detail the lines and serials stay out.</summary>
    Private Sub CetakFaktur(ByVal bAdaDetil As Boolean)
        Dim sFaktur As String = txtFaktur.Text
        ' Returns the panels to the print-type choice with focus on cmdCetak, so the form is ready
        ' for the next print after this one.
        PanelCetak.Visible = False
        PanelTipeCetak.Visible = True
        panelMedia.Visible = False
        panelSN.Visible = False
        cmdCetak.Focus()
        ' Each name here is a report parameter, and the value at the same index in parValue fills
        ' it.
        Dim parField() As String = {
            "sSN",
            "NamaPerusahaan",
            "AL1",
            "AL2",
            "Telp",
            "Fax",
            "sUser",
            "sKota"
        }
        ' parValue must match parField index by index. The sUser value is the first three letters
        ' of the invoice's stored user, then "/", then the first three letters of the current
        ' user, all in upper case. Example: "admin" and "kasir" give "ADM/KAS". A shorter name is
        ' used whole, and a missing one gives an empty part.
        Dim parValue() As String = {
            "",
            AttributToko.sNama,
            AttributToko.sAlamat1,
            AttributToko.sAlamat2,
            AttributToko.sTelp,
            AttributToko.sFax,
            Microsoft.VisualBasic.Left(GetFieldValue("TBELIA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'", "USER_NAME", "").ToString, 3).ToUpper & "/" & Microsoft.VisualBasic.Left(sUserName, 3).ToUpper,
            AttributToko.sKota & " , " & dtTgl.DateTime.Day & " " & GetNamaBulan(dtTgl.DateTime.Month) & " " & dtTgl.DateTime.Year
        }
        ' This default applies to any type other than Faktur and TandaTerima. With bHideHPP True
        ' the file is "FPembelian.repx", and with False it is "FPembelianTH.repx".
        Dim reportName As String = "FPembelian" & IIf(bHideHPP, "", "TH") & ".repx"
        Select Case eTipeCetak
            Case tipeCetak.Faktur
                ' A TAMPIL_DISCPAJAKLAIN2 setting of "1" in MSYSTEM switches to the single
                ' FPembelianAll layout whatever bHideHPP holds.
                If GetFieldValue("MSYSTEM", "", "TAMPIL_DISCPAJAKLAIN2", "") = "1" Then
                    reportName = "FPembelianAll.repx"
                Else
                    reportName = "FPembelian" & IIf(bHideHPP, "", "TH") & ".repx"
                End If
            Case tipeCetak.TandaTerima
                reportName = "FPembelianTT.repx"
                ' Both arrays are replaced together, so the ninth name sFooter lines up with the
                ' FOOTER_SERVICE value from MSYSTEM at index 8.
                parField = New String() {
                    "sSN",
                    "NamaPerusahaan",
                    "AL1",
                    "AL2",
                    "Telp",
                    "Fax",
                    "sUser",
                    "sKota",
                    "sFooter"
                }
                parValue = New String() {
                    "",
                    AttributToko.sNama,
                    AttributToko.sAlamat1,
                    AttributToko.sAlamat2,
                    AttributToko.sTelp,
                    AttributToko.sFax,
                    Microsoft.VisualBasic.Left(GetFieldValue("TBELIA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'", "USER_NAME", "").ToString, 3).ToUpper & "/" & Microsoft.VisualBasic.Left(sUserName, 3).ToUpper,
                    AttributToko.sKota & " , " & dtTgl.DateTime.Day & " " & GetNamaBulan(dtTgl.DateTime.Month) & " " & dtTgl.DateTime.Year,
                    GetFieldValue("MSYSTEM", "", "FOOTER_SERVICE", "").ToString
                }
        End Select
        ' The report is filtered to the current invoice number. cboTipeKertas index 0 selects half
        ' continuous paper, and any other index selects full. bPrint and bAdaDetil are passed
        ' through unchanged.
        ShowReportRibbon(Application.StartupPath & "\Report\" & reportName, "[NO_FAKTUR] = '" & sFaktur & "'", parField, parValue, "Print Faktur Pembelian", bPrint, bAdaDetil, "", "", Nothing, Nothing, eJTrans.FakturPembelian,
                  txtFaktur.Text, False, 1, IIf(cboTipeKertas.SelectedIndex = 0, eTipeKertas.HalfContinousForm, eTipeKertas.FullContinousForm), "", "", Nothing)
        ' bPrint is cleared so the next print does not inherit it, and the invoice is reloaded
        ' after the report closes.
        bPrint = False
        RefreshData(txtFaktur.Text)
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click

        ' The Struct type prints at once with the fixed FPembelianStruct layout. It passes True
        ' for both the print and detail flags and always uses half continuous paper, ignoring
        ' cboTipeKertas.
        If eTipeCetak = tipeCetak.Struct Then
            Dim sFaktur As String = txtFaktur.Text
            PanelCetak.Visible = False
            PanelTipeCetak.Visible = True
            panelMedia.Visible = False
            panelSN.Visible = False
            cmdCetak.Focus()
            Dim parField() As String = {
            "sSN",
            "NamaPerusahaan",
            "AL1",
            "AL2",
            "Telp",
            "Fax",
            "sUser",
            "sKota"
            }
            Dim parValue() As String = {
            "",
            AttributToko.sNama,
            AttributToko.sAlamat1,
            AttributToko.sAlamat2,
            AttributToko.sTelp,
            AttributToko.sFax,
            Microsoft.VisualBasic.Left(GetFieldValue("TBELIA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'", "USER_NAME", "").ToString, 3).ToUpper & "/" & Microsoft.VisualBasic.Left(sUserName, 3).ToUpper,
            AttributToko.sKota & " , " & dtTgl.DateTime.Day & " " & GetNamaBulan(dtTgl.DateTime.Month) & " " & dtTgl.DateTime.Year
            }
            ' Runs the same procedure with flag 'N' as the Standard button, here with the invoice
            ' number escaped into the SQL text.
            ExecuteSQL("call sp_createSNBELI('" & SqlText(txtFaktur.Text) & "','N')")
            Dim reportName As String = "FPembelianStruct.repx"
            ShowReportRibbon(Application.StartupPath & "\Report\" & reportName,
            "[NO_FAKTUR] = '" & sFaktur & "'",
            parField, parValue, "Print Faktur Pembelian", True, True, "", "", Nothing, Nothing, eJTrans.FakturPembelian, txtFaktur.Text, False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)

            bPrint = False
            RefreshData(txtFaktur.Text)
        Else
            ' Any other type opens the serial panel and sets bPrint to True. The user then picks
            ' Standard, Listing or no detail with buttons 5, 4 or 3, and each of these reaches
            ' CetakFaktur with bPrint still True.
            PanelTipeCetak.Visible = False
            panelMedia.Visible = False
            panelSN.Visible = True
            bPrint = True
            SimpleButton5.Focus()
        End If
    End Sub

    Private Sub txtPpn_LostFocus(sender As Object, e As EventArgs) Handles txtPpn.LostFocus
    End Sub

    Private Sub txtPpnPersen_LostFocus(sender As Object, e As EventArgs) Handles txtPpnPersen.LostFocus
        Dim dsX As New DataSet
        dsX = GetDataSet("TBELIB", "SELECT IFNULL(SUM(TOTAL),0) AS TOTAL FROM TBELIB WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'")
        Dim dbl As Double = dsX.Tables("TBELIB").Rows(0).Item("TOTAL")
        txtPpn.Value = ((dbl - CDbl(txtDisc.Value) + CDbl(txtOngkos.Value)) * CDbl(txtPpnPersen.Value / 100))
        HitungTotal()
    End Sub

    ''' <summary>
    ''' Leaving this field, like ongkos and discount below, only recomputes the totals through
    ''' HitungTotal.
    ''' </summary>
    Private Sub txtLain2_LostFocus(sender As Object, e As EventArgs) Handles txtLain2.LostFocus
        HitungTotal()
    End Sub

    Private Sub txtOngkos_LostFocus(sender As Object, e As EventArgs) Handles txtOngkos.LostFocus
        HitungTotal()
    End Sub

    Private Sub txtDisc_LostFocus(sender As Object, e As EventArgs) Handles txtDisc.LostFocus
        HitungTotal()
    End Sub

    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' Lists every MCABANG row. On confirmation the selected value at index 1 is written to
        ' txtToko, which fires txtToko_EditValueChanged below.
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' SetLookUpGD runs on every change before the name lookup. A code with no MCABANG match leaves
    ''' txtNamaToko empty.
    ''' </summary>
    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        SetLookUpGD()
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
    End Sub

    ''' <summary>
    ''' Makes each tracked line's QTY match the number of its serials in TBELIC and reprices the
    ''' line. Example: HARGA 2,000,000, 3 serials and DISC 5 give total 6,000,000, discount 300,000
    ''' and stored TOTAL 5,700,000. An empty invoice number exits at once. Any exception ends the
    ''' check quietly with no message.
    ''' </summary>
    Private Sub CekQtyT1()
        Try
            If txtFaktur.Text = "" Then Exit Sub
            Dim sKLP As String = ""
            Dim sKode As String = ""
            Dim Qty As Double = 0
            Dim dblTotal As Double = 0
            Dim dblDisc As Double = 0
            Dim sRecnum As String = ""
            sSQL = "SELECT * FROM TBELIB " &
                   "WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "' " &
                   "AND TRACKING=1"
            Dim dsX As New DataSet
            dsX = GetDataSet("TBELIB", sSQL)
            If dsX.Tables("TBELIB").Rows.Count > 0 Then
                For X As Integer = 0 To dsX.Tables("TBELIB").Rows.Count - 1
                    sRecnum = dsX.Tables("TBELIB").Rows(X).Item("RECNUM").ToString
                    sKLP = dsX.Tables("TBELIB").Rows(X).Item("KLP").ToString
                    sKode = dsX.Tables("TBELIB").Rows(X).Item("KODE").ToString
                    ' Serials belong to a line when their RECNUM_BARANG equals that line's RECNUM
                    ' within the same invoice.
                    Qty = GetFieldCount("TBELIC",
                                        "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "' " &
                                        "AND RECNUM_BARANG='" & sRecnum & "'", "SN")
                    dblTotal = CDbl(dsX.Tables("TBELIB").Rows(X).Item("HARGA")) * Qty
                    dblDisc = dblTotal * (CDbl(dsX.Tables("TBELIB").Rows(X).Item("DISC")) / 100)
                    ' Only lines whose stored QTY differs are written. The stock for that KLP and
                    ' KODE is then recalculated with '00' as the first argument, and the grid is
                    ' reloaded.
                    If CDbl(dsX.Tables("TBELIB").Rows(X).Item("QTY")) <> Qty Then
                        sSQL = "UPDATE TBELIB SET " &
                               "QTY=" & Qty & "," &
                               "NILAI_DISC=" & dblDisc & "," &
                               "TOTAL=" & dblTotal - dblDisc & " " &
                               "WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "' " &
                               "AND RECNUM='" & sRecnum & "'"
                        ExecuteSQL(sSQL)
                        ExecuteSQL("CALL sp_HitungStock('00','" & sKLP & "','" & sKode & "')")
                        RefreshGrid(txtFaktur.Text, "")
                    End If
                Next
                ' Runs once after the loop, and only when at least one tracked line exists.
                HitungTotal()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub repSN_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repSN.ButtonClick
        frmSN()
    End Sub
    ''' <summary>
    ''' Works on the focused line only when the save button is enabled, bDariFormKey is False and
    ''' the row is not the new-item row. It copies the line's price, invoice, KLP, KODE and GD into
    ''' the sn fields for the serial dialog.
    ''' </summary>
    Private Sub frmSN()
        Try
            If bDariFormKey Then Exit Sub
            If Not cmdSimpan.Enabled Then Exit Sub
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
            iLastRow = GridView1.FocusedRowHandle
            Dim sKLP As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
            Dim sKode As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
            Dim sGD As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
            Dim bTRACKING As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
            Dim sRecnum As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
            txtRecnum.Text = sRecnum
            snHarga = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")
            snNota = txtFaktur.Text
            snKLP = sKLP
            snKode = sKode
            snGD = sGD
            ' A set bDariForm clears both itself and bDariFormKey before the dialog opens.
            If bDariForm = True Then
                bDariForm = False
                bDariFormKey = False
            End If
            ' Untracked lines open no dialog and only get focus back on the grid.
            If bTRACKING = "1" Then
                ' Clears this session's rows in IMEITEMP by RANDOM_ID, then copies in the line's
                ' stored serials in RECNUM order, with HPP_SN set to 0 and GD left empty, so the
                ' dialog starts from the saved list.
                ExecuteSQL("DELETE FROM IMEITEMP WHERE RANDOM_ID='" & RANDOM_ID & "'")
                sSQL = "INSERT INTO IMEITEMP(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,GD,RANDOM_ID) " & vbCrLf
                sSQL = sSQL & "SELECT RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,0 AS HPP_SN,'' AS GD,'" & RANDOM_ID & "' AS RANDOM_ID FROM TBELIC " &
                     "WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "' AND RECNUM_BARANG='" & sRecnum & "' ORDER BY RECNUM "
                ExecuteSQL(sSQL)

                frmNewSN.Refresh()
                frmNewSN.sRecnuMBARANG = sRecnum
                frmNewSN.sn_Form = frmNewSN.sForm.TBELIC
                frmNewSN.txtNamaBarang.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
                frmNewSN.txtNoFaktur.Text = txtFaktur.Text
                ' The dialog is modal, so the grid gets focus back only after it closes.
                frmNewSN.ShowDialog()
                frmNewSN = Nothing
            End If
            GridView1.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub repEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repEdit.ButtonClick
        frmEdit()
    End Sub
    ''' <summary>
    ''' Uses the same guards as frmSN. It loads the focused line's fields, as text, into sEdit and
    ''' opens the edit dialog in TBELIB mode as a modal window.
    ''' </summary>
    Private Sub frmEdit()
        Try
            If bDariFormKey Then Exit Sub
            If Not cmdSimpan.Enabled Then Exit Sub
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
            iLastRow = GridView1.FocusedRowHandle
            With frmEditTransaksi
                .sEditForm = frmEditTransaksi.sForm.TBELIB
                .sEdit.FAKTUR = txtFaktur.Text
                .sEdit.KLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
                .sEdit.KODE = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
                .sEdit.PERINCIAN = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
                .sEdit.GUDANG = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
                .sEdit.QTY = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY").ToString
                .sEdit.HARGA = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA").ToString
                .sEdit.DISC = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "DISC").ToString
                .sEdit.NILAI_DISC = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NILAI_DISC").ToString
                .sEdit.TOTAL = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TOTAL").ToString
                .sEdit.RECNUM = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
                If bDariForm = True Then
                    bDariForm = False
                    bDariFormKey = False
                End If
                .ShowDialog()
            End With
            GridView1.Focus()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub repDelete_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
        ' iLastRow is recorded before DeleteGrid runs. The delete button further down calls
        ' DeleteGrid without updating it.
        iLastRow = GridView1.FocusedRowHandle
        DeleteGrid()
    End Sub

    ''' <summary>
    ''' Opens the dropdown as soon as a lookup editor appears, so one click shows the list.
    ''' </summary>
    Private Sub GridView1_ShownEditor(sender As Object, e As EventArgs) Handles GridView1.ShownEditor
        Dim view As DevExpress.XtraGrid.Views.Base.BaseView = CType(sender, DevExpress.XtraGrid.Views.Base.BaseView)
        If TypeOf view.ActiveEditor Is DevExpress.XtraEditors.LookUpEdit Then
            CType(view.ActiveEditor, DevExpress.XtraEditors.LookUpEdit).ShowPopup()
        End If
    End Sub

    Private Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Enter Then
            grdGrid.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            ' Clearing the text also fires txtSearch_EditValueChanged. The explicit reload after
            ' it loads the grid with no name filter before the panel hides.
            txtSearch.Text = ""
            RefreshGrid(txtFaktur.Text, "")
            panelSearch.Visible = False
        End If
    End Sub

    Private Sub PictureEdit2_Click(sender As Object, e As EventArgs) Handles PictureEdit2.Click
        txtSearch.Text = ""
        RefreshGrid(txtFaktur.Text, "")
        txtSearch.Focus()
    End Sub

    Private Sub PictureEdit1_Click(sender As Object, e As EventArgs) Handles PictureEdit1.Click
        panelSearch.Visible = False
        txtSearch.Text = ""
        RefreshGrid(txtFaktur.Text, "")
    End Sub

    ''' <summary>
    ''' The search text becomes an extra condition on NAMA. Example: "cas" keeps every line whose
    ''' name contains "cas", and empty text gives '%%'.
    ''' </summary>
    Private Sub txtSearch_EditValueChanged(sender As Object, e As EventArgs) Handles txtSearch.EditValueChanged
        RefreshGrid(txtFaktur.Text, "AND NAMA LIKE '%" & SqlText(txtSearch.Text) & "%'")
    End Sub

    Private Sub GridView1_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles GridView1.RowCellClick
        ' iLastRow is stored even for the new-item row. txtRecnum and the serial grid update only
        ' for existing lines.
        iLastRow = GridView1.FocusedRowHandle
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        txtRecnum.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
        RefreshGridSN(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString)
    End Sub

    Private Sub repEdit_KeyDown(sender As Object, e As KeyEventArgs) Handles repEdit.KeyDown
        ' Ctrl+Enter in these editors does the same as clicking their buttons.
        If e.Control = True And e.KeyCode = Keys.Enter Then frmEdit()
    End Sub

    Private Sub repSN_KeyDown(sender As Object, e As KeyEventArgs) Handles repSN.KeyDown
        If e.Control = True And e.KeyCode = Keys.Enter Then frmSN()
    End Sub

    Private Sub repDelete_KeyDown(sender As Object, e As KeyEventArgs) Handles repDelete.KeyDown
        If e.Control = True And e.KeyCode = Keys.Enter Then
            iLastRow = GridView1.FocusedRowHandle
            DeleteGrid()
        End If
    End Sub

    Private Sub SimpleButton7_Click(sender As Object, e As EventArgs) Handles SimpleButton7.Click
        panelHistorisHutang.Visible = False
    End Sub

    Private Sub grdGrid_KeyDown(sender As Object, e As KeyEventArgs) Handles grdGrid.KeyDown

    End Sub

    Private Sub cmdNext_Click(sender As Object, e As EventArgs) Handles cmdNext.Click
        ' True asks for the next invoice and False for the previous one. An empty result leaves
        ' the current invoice on screen.
        Dim sFakturNext As String = GetFakturFromNavigation(Trans.TBELIA, txtFaktur.Text, True)
        If sFakturNext = "" Then
        Else
            ' bDariNavigasi is True only while RefreshData loads the neighbouring invoice.
            bDariNavigasi = True
            RefreshData(sFakturNext)
            bDariNavigasi = False
        End If
    End Sub

    Private Sub cmdPrev_Click(sender As Object, e As EventArgs) Handles cmdPrev.Click
        Dim sFakturNext As String = GetFakturFromNavigation(Trans.TBELIA, txtFaktur.Text, False)
        If sFakturNext = "" Then
        Else
            bDariNavigasi = True
            RefreshData(sFakturNext)
            bDariNavigasi = False
        End If
    End Sub

    Private Sub SimpleButton12_Click(sender As Object, e As EventArgs) Handles SimpleButton12.Click
        frmSN()
    End Sub

    Private Sub SimpleButton11_Click(sender As Object, e As EventArgs) Handles SimpleButton11.Click
        frmDisc()
    End Sub
    ''' <summary>
    ''' Uses the same guards as frmSN. The dialog gets the line's HARGA in txtTotal, its QTY and
    ''' RECNUM, and loads its own data for that RECNUM before opening modally. Errors are dropped
    ''' without a message.
    ''' </summary>
    Private Sub frmDisc()
        Try
            If bDariFormKey Then Exit Sub
            If Not cmdSimpan.Enabled Then Exit Sub
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
            iLastRow = GridView1.FocusedRowHandle
            With frmDiscTransaksi
                ' JFormDisc tells the shared discount dialog which transaction type opened it.
                JFormDisc = eJTrans.FakturPembelian
                .txtFaktur.Text = txtFaktur.Text
                .txtBarang.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString()
                .txtTotal.Value = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA"))
                .txtQty.Value = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"))
                .txtRecnum.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString()
                If bDariForm = True Then
                    bDariForm = False
                    bDariFormKey = False
                End If
                .RefreshData(.txtRecnum.Text)
                .ShowDialog()
            End With
            GridView1.Focus()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub SimpleButton10_Click(sender As Object, e As EventArgs) Handles SimpleButton10.Click
        DeleteGrid()
    End Sub

    Private Sub GridView1_ShowingEditor(sender As Object, e As CancelEventArgs) Handles GridView1.ShowingEditor
        ' On existing lines with TRACKING 1, QTY and GD cannot be edited, and Tab moves focus past
        ' the cell. QTY for such lines is the serial count that CekQtyT1 writes.
        If Not GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
            If GridView1.FocusedColumn.FieldName = "QTY" Then
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                    e.Cancel = True
                    ' bTAB(0) serves QTY and bTAB(1) serves GD. A cancel sends Tab only when the
                    ' flag is False and then sets it, and the next cancel on that column just
                    ' clears it, so Tab goes out on every second cancel.
                    If bTAB(0) Then
                        bTAB(0) = False
                    Else
                        SendKeys.Send("{TAB}")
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
                        SendKeys.Send("{TAB}")
                        bTAB(1) = True
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub GridView1_CustomColumnDisplayText(sender As Object, e As CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText

        Dim col As GridColumn = e.Column
        ' Data rows show their source index plus one, so index 0 reads "1.". A negative index
        ' shows the view's RowCount, so 5 rows read "5.".
        If col.Name = "ROW_NO" Then
            If e.ListSourceRowIndex >= 0 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
            Else
                e.DisplayText = GridView1.RowCount.ToString & "."
            End If
        End If
    End Sub

    Private Sub GridView2_CustomColumnDisplayText(sender As Object, e As CustomColumnDisplayTextEventArgs) Handles GridView2.CustomColumnDisplayText
        Dim col As GridColumn = e.Column
        ' Numbers the second grid's rows by the same rule as GridView1's ROW_NO column.
        If col.Name = "ROW_NO2" Then
            If e.ListSourceRowIndex >= 0 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
            Else
                e.DisplayText = GridView2.RowCount.ToString & "."
            End If
        End If
    End Sub

    Private Sub reLookNama_KeyPress(sender As Object, e As KeyPressEventArgs) Handles reLookNama.KeyPress
        ' Every typed character is discarded, so this editor changes only through its popup, which
        ' ShownEditor opens.
        e.Handled = True
    End Sub

    ''' <summary>
    ''' The discount becomes percent / 100 of the summed line TOTAL. Example: 10 percent of
    ''' 2,000,000 gives 200,000. With no lines the SUM is NULL and CDbl throws, so the exception is
    ''' dropped and txtDisc keeps its old value.
    ''' </summary>
    Private Sub txtDiscPersen_EditValueChanged(sender As Object, e As EventArgs) Handles txtDiscPersen.EditValueChanged
        Try
            sSQL = "SELECT SUM(TOTAL) AS TOTAL FROM TBELIB WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'"
            Dim dsX As New DataSet
            dsX = GetDataSet("TBELIB", sSQL)
            If dsX.Tables("TBELIB").Rows.Count > 0 Then
                txtDisc.Value = CDbl(txtDiscPersen.Value / 100) * CDbl(dsX.Tables("TBELIB").Rows(0).Item("TOTAL"))
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
