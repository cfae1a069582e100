' Prints a goods-return receipt, filters and numbers its line grid, opens per-line dialogs for
' serials, edits and discounts, and keeps the header's discount, PPN and totals in step with the
' saved lines. The header lives in TTERIMARETURA, the lines in TTERIMARETURB and each line's
' serials in TTERIMARETURC, all keyed by NO_FAKTUR. The media buttons must be pressed before a
' layout button: they set the shared bPrint flag, which the print call consumes and then resets.
' The line dialogs share one pattern: they return early on bDariFormKey, on a disabled save button
' or on the new-item row, and store the focused row in iLastRow before opening. Most queries are
' built as strings, so every piece of form text placed inside quotes goes through EscapeSql first.
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports BELREVEX.CELLULAR
Partial Public Class frmTerimaRetur
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Turns Nothing into an empty string and otherwise escapes with MySqlHelper, so the result can
    ''' sit inside single quotes in the string-built SQL below.
    ''' </summary>
    Private Shared Function EscapeSql(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(value)
    End Function

#Region "Proses Cetak ==============================="
    ''' <summary>
    ''' Prints the receipt together with a second list layout (FTerimaReturList.repx), running
    ''' sp_createSNTERIMA beforehand so the serial rows the report reads exist.
    ''' </summary>
    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        Dim sDocNo As String = txtFaktur.Text
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()

        ' sKolom and sValue are matched by position, so the seven names and the seven values must
        ' stay in the same order.
        Dim sKolom() As String = {"NamaPerusahaan", "AL1", "AL2", "Telp", "Fax", "sUser", "sKota"}
        ' sUser joins the first three letters of the user saved on the header with the first three
        ' letters of the current sUserName, both upper-cased; for example "admin" and "kasir" give
        ' "ADM/KAS". sKota is the store city followed by the day, the month name from GetNamaBulan
        ' and the year of dtTgl.
        Dim sValue() As String = {AttributToko.sNama, AttributToko.sAlamat1, AttributToko.sAlamat2, AttributToko.sTelp,
                                    AttributToko.sFax, Microsoft.VisualBasic.Left(GetFieldValue("TTERIMARETURA", "NO_FAKTUR='" + EscapeSql(txtFaktur.Text) + "'", "USER_NAME", "").ToString, 3).ToUpper + "/" + Microsoft.VisualBasic.Left(sUserName, 3).ToUpper,
                                    AttributToko.sKota + " , " & dtTgl.DateTime.Day & " " & GetNamaBulan(dtTgl.DateTime.Month) & " " & dtTgl.DateTime.Year}
        Dim asTotal() As String = {}
        Dim asA() As String = {}
        ExecuteSQL("call sp_createSNTERIMA('" + EscapeSql(txtFaktur.Text) + "','N')")
        ' The layout file is FTerimaRetur.repx when bHideHPP is set and FTerimaReturTH.repx
        ' otherwise. Paper index 0 selects half continuous form and any other index selects full.
        ShowReportRibbon(Application.StartupPath + "\Report\FTerimaRetur" & IIf(bHideHPP, "", "TH") & ".repx", "[NO_FAKTUR] = '" & sDocNo + "'", sKolom, sValue,
                                  "Print Faktur Pembelian", bPrint, False, Application.StartupPath + "\Report\FTerimaReturList.repx", "[NO_FAKTUR] = '" & sDocNo + "'", asTotal, asA, eJTrans.TerimaRetur, txtFaktur.Text, False, 1, IIf(cboTipeKertas.SelectedIndex = 0, eTipeKertas.HalfContinousForm, eTipeKertas.FullContinousForm), "", "", Nothing)
        ' Resetting bPrint means the next print goes to the screen unless a media button arms it
        ' again. The form is then reloaded from the same return number.
        bPrint = False
        RefreshData(txtFaktur.Text)
    End Sub

    ''' <summary>
    ''' Blank prints the return without its lines; Standard (SimpleButton5) with its lines and their
    ''' serials, which sp_createSNTERIMA writes first.
    ''' </summary>
    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click, SimpleButton5.Click
        Dim sDocNo As String = txtFaktur.Text
        If sender Is SimpleButton5 Then ExecuteSQLParam("call sp_createSNTERIMA(@p0,'N')", txtFaktur.Text)
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()

        Dim sKolom() As String = {"NamaPerusahaan", "AL1", "AL2", "Telp", "Fax", "sUser", "sKota"}
        Dim sValue() As String = {AttributToko.sNama, AttributToko.sAlamat1, AttributToko.sAlamat2, AttributToko.sTelp,
                                    AttributToko.sFax, Microsoft.VisualBasic.Left(GetFieldValue("TTERIMARETURA", "NO_FAKTUR='" + EscapeSql(txtFaktur.Text) + "'", "USER_NAME", "").ToString, 3).ToUpper + "/" + Microsoft.VisualBasic.Left(sUserName, 3).ToUpper,
                                    AttributToko.sKota + " , " & dtTgl.DateTime.Day & " " & GetNamaBulan(dtTgl.DateTime.Month) & " " & dtTgl.DateTime.Year}
        ' The seventh argument is True only for the Standard button. This path passes no list
        ' layout, filter or total arrays, unlike SimpleButton4.
        ShowReportRibbon(Application.StartupPath + "\Report\FTerimaRetur" & IIf(bHideHPP, "", "TH") & ".repx", "[NO_FAKTUR] = '" & sDocNo + "'", sKolom, sValue,
                                 "Print Faktur Pembelian", bPrint, sender Is SimpleButton5, "", "", Nothing, Nothing, eJTrans.TerimaRetur, txtFaktur.Text, False, 1, IIf(cboTipeKertas.SelectedIndex = 0, eTipeKertas.HalfContinousForm, eTipeKertas.FullContinousForm), "", "", Nothing)
        bPrint = False
        RefreshData(txtFaktur.Text)
    End Sub

    ''' <summary>
    ''' Arms the next print call with bPrint = True for the printer, False for the screen
    ''' (SimpleButton1), and offers the layouts.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click, SimpleButton1.Click
        panelMedia.Visible = False
        bPrint = sender Is SimpleButton2
        ' Focus moves to the Standard layout button, so the next Enter picks that layout.
        SimpleButton5.Focus()
    End Sub
#End Region

    Private Sub txtPpn_LostFocus(sender As Object, e As EventArgs) Handles txtPpn.LostFocus
    End Sub
    ''' <summary>
    ''' PPN = (sum of saved line totals − header discount + shipping) × percent / 100; for example
    ''' 1,000,000 − 50,000 + 10,000 at 11% gives 105,600. IFNULL makes a return with no lines count
    ''' as 0 rather than NULL.
    ''' </summary>
    Private Sub txtPpnPersen_LostFocus(sender As Object, e As EventArgs) Handles txtPpnPersen.LostFocus
        Dim ds As New DataSet
        ds = GetDataSet("TTERIMARETURB", "SELECT IFNULL(SUM(TOTAL),0) AS TOTAL FROM TTERIMARETURB WHERE NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'")
        Dim TOTAL As Double = CDbl(ds.Tables("TTERIMARETURB").Rows(0).Item("TOTAL"))
        txtPpn.Value = CDec(((TOTAL - txtDisc.Value) + txtOngkos.Value) * (txtPpnPersen.Value / 100))
        HitungTotal()
    End Sub
    ''' <summary>
    ''' Leaving any of the amount editors recomputes the header totals.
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


    ''' <summary>
    ''' The prompt selects NAMA, KODE and AL1 in that order, so sValues(1) is the branch code.
    ''' </summary>
    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub
    ''' <summary>
    ''' This runs on every edit, including typing, so the warehouse lookup and the branch name
    ''' follow each change; an unknown code gives an empty name.
    ''' </summary>
    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        SetLookUpGD()
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & EscapeSql(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
    End Sub

    ''' <summary>
    ''' Makes every tracked line's QTY equal its number of serials and recomputes its discount and
    ''' total from that count. Untracked lines and an empty return number are left alone.
    ''' </summary>
    Private Sub CekQtyT1()
        If txtFaktur.Text = "" Then Exit Sub
        Dim sKlp As String = ""
        Dim sKode As String = ""
        Dim dbncSN As Double = 0
        Dim dbncHarga As Double = 0
        Dim dbncDisc As Double = 0
        Dim sRecnum As String = ""

        sSQL = "SELECT * FROM TTERIMARETURB WHERE NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "' AND TRACKING=1"
        Dim ds As New DataSet
        ds = GetDataSet("TTERIMARETURB", sSQL)

        If ds.Tables("TTERIMARETURB").Rows.Count > 0 Then
            For i As Integer = 0 To ds.Tables("TTERIMARETURB").Rows.Count - 1
                sRecnum = ds.Tables("TTERIMARETURB").Rows(i).Item("RECNUM").ToString
                sKlp = ds.Tables("TTERIMARETURB").Rows(i).Item("KLP").ToString
                sKode = ds.Tables("TTERIMARETURB").Rows(i).Item("KODE").ToString
                ' Counts the SN values in TTERIMARETURC that belong to this line through
                ' RECNUM_BARANG.
                dbncSN = GetFieldCount("TTERIMARETURC", "NO_FAKTUR='" + EscapeSql(txtFaktur.Text) + "' AND RECNUM_BARANG='" + EscapeSql(sRecnum) + "'", "SN")
                ' For example, HARGA 100,000 with 3 serials and DISC 10 gives 300,000, NILAI_DISC
                ' 30,000 and TOTAL 270,000.
                dbncHarga = CDbl(ds.Tables("TTERIMARETURB").Rows(i).Item("HARGA")) * dbncSN
                dbncDisc = dbncHarga * (CDbl(ds.Tables("TTERIMARETURB").Rows(i).Item("DISC")) / 100)
                ' A line is written only when its stored QTY differs from the count, and the grid
                ' is reloaded after each such write.
                If CDbl(ds.Tables("TTERIMARETURB").Rows(i).Item("QTY")) <> dbncSN Then
                    ' The numbers are written with invariant culture so the SQL always gets a dot
                    ' as the decimal separator, whatever the Windows locale.
                    sSQL = "UPDATE TTERIMARETURB SET QTY=" & dbncSN.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",NILAI_DISC=" & dbncDisc.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",TOTAL=" & (dbncHarga - dbncDisc).ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "' AND RECNUM='" & EscapeSql(sRecnum) & "'"
                    ExecuteSQL(sSQL)
                    RefreshGrid(txtFaktur.Text, "")
                End If
            Next
            ' Totals are recomputed once, after all tracked lines are checked, and only if any
            ' tracked line exists.
            HitungTotal()
        End If
    End Sub
    Private Sub repSN_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repSN.ButtonClick
        frmSN()
    End Sub
    ''' <summary>
    ''' Opens serial entry for the focused line. It does nothing while bDariFormKey is set, while
    ''' saving is disabled, or on the new-item row. Any exception ends the method with its message.
    ''' </summary>
    Private Sub frmSN()
        Try
            If bDariFormKey = True Then Exit Sub
            If Not cmdSimpan.Enabled Then Exit Sub
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then Exit Sub

            iLastRow = GridView1.FocusedRowHandle
            Dim sKlp As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
            Dim sKode As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
            Dim sGudang As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
            Dim sTracking As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
            Dim sRecnum As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString

            ' The line's price, return number, KLP, KODE and GD go to the serial dialog through
            ' the shared sn fields, which are set before it opens.
            snHarga = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")
            snNota = txtFaktur.Text
            snKLP = sKlp
            snKode = sKode
            snGD = sGudang

            ' When bDariForm is set, both flags are cleared, so the guard at the top will not
            ' block the next call.
            If bDariForm Then
                bDariForm = False
                bDariFormKey = False
            End If

            ' Only lines with TRACKING = 1 open the serial dialog; other lines just return focus
            ' to the grid.
            If sTracking = "1" Then
                With frmNewSN
                    .Refresh()
                    .sRecnuMBARANG = sRecnum
                    .Text = "Serial Number - Terima Retur"
                    .sn_Form = frmNewSN.sForm.TTERIMARETURC
                    .txtNamaBarang.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
                    .txtNoFaktur.Text = txtFaktur.Text
                    .ShowDialog()
                End With
                ' Clearing the default form instance after the modal dialog closes makes the next
                ' use build a fresh form.
                frmNewSN = Nothing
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
    ''' Copies the focused line's cells into frmEditTransaksi.sEdit as strings, marks the edit as a
    ''' TTERIMARETURB line, then opens the dialog modally. It uses the same guards as frmSN, and any
    ''' exception is shown as a message box.
    ''' </summary>
    Private Sub frmEdit()
        Try
            If bDariFormKey = True Then Exit Sub
            If Not cmdSimpan.Enabled Then Exit Sub
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then Exit Sub
            iLastRow = GridView1.FocusedRowHandle
            With frmEditTransaksi.sEdit
                frmEditTransaksi.sEditForm = frmEditTransaksi.sForm.TTERIMARETURB
                .FAKTUR = txtFaktur.Text
                .KLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
                .KODE = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
                .PERINCIAN = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
                .GUDANG = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
                .QTY = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY").ToString
                .HARGA = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA").ToString
                .DISC = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "DISC").ToString
                .NILAI_DISC = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NILAI_DISC").ToString
                .TOTAL = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TOTAL").ToString
                .RECNUM = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
            End With
            If bDariForm Then
                bDariForm = False
                bDariFormKey = False
            End If
            frmEditTransaksi.ShowDialog()
            GridView1.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The focused row is recorded before DeleteGrid runs, as the other row actions do.
    ''' </summary>
    Private Sub repDelete_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
        iLastRow = GridView1.FocusedRowHandle
        DeleteGrid()
    End Sub


    ''' <summary>
    ''' A lookup editor opens its drop-down as soon as it appears, so the list shows without a
    ''' second click.
    ''' </summary>
    Private Sub GridView1_ShownEditor(sender As Object, e As EventArgs) Handles GridView1.ShownEditor
        Dim view As BaseView = CType(sender, BaseView)
        If TypeOf view.ActiveEditor Is LookUpEdit Then
            Dim edit As LookUpEdit = CType(view.ActiveEditor, LookUpEdit)
            edit.ShowPopup()
        End If
    End Sub


    ''' <summary>
    ''' Enter leaves the filter in place and moves to the grid. Escape clears the text, reloads all
    ''' lines and hides the search panel.
    ''' </summary>
    Private Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Enter Then
            grdGrid.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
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
    ''' Each change reloads the grid with lines whose NAMA contains the text; for example "case"
    ''' adds AND NAMA LIKE '%case%'.
    ''' </summary>
    Private Sub txtSearch_EditValueChanged(sender As Object, e As EventArgs) Handles txtSearch.EditValueChanged
        RefreshGrid(txtFaktur.Text, "AND NAMA LIKE '%" + EscapeSql(txtSearch.Text) + "%'")
    End Sub

    ''' <summary>
    ''' Clicking a saved line loads that line's serials, keyed by its RECNUM; the new-item row loads
    ''' nothing.
    ''' </summary>
    Private Sub GridView1_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles GridView1.RowCellClick
        iLastRow = GridView1.FocusedRowHandle
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = False Then
            RefreshGridSN(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString)
        End If
    End Sub

    ''' <summary>
    ''' Ctrl+Enter on the editor button does the same as clicking it; the Ctrl+Enter handlers below
    ''' work the same way.
    ''' </summary>
    Private Sub repEdit_KeyDown(sender As Object, e As KeyEventArgs) Handles repEdit.KeyDown
        If e.Control And e.KeyCode = Keys.Enter Then
            frmEdit()
        End If
    End Sub

    Private Sub repSN_KeyDown(sender As Object, e As KeyEventArgs) Handles repSN.KeyDown
        If e.Control And e.KeyCode = Keys.Enter Then
            frmSN()
        End If
    End Sub

    Private Sub repDelete_KeyDown(sender As Object, e As KeyEventArgs) Handles repDelete.KeyDown
        If e.Control And e.KeyCode = Keys.Enter Then
            iLastRow = GridView1.FocusedRowHandle
            DeleteGrid()
        End If
    End Sub

    Private Sub SimpleButton7_Click(sender As Object, e As EventArgs) Handles SimpleButton7.Click
        GroupControl2.Visible = False
    End Sub


    Private Sub grdGrid_KeyDown(sender As Object, e As KeyEventArgs) Handles grdGrid.KeyDown
    End Sub

    ''' <summary>
    ''' An empty result means there is no further return in that direction, and nothing changes.
    ''' bDariNavigasi is True only while RefreshData loads a navigated record.
    ''' </summary>
    Private Sub cmdNext_Click(sender As Object, e As EventArgs) Handles cmdNext.Click
        Dim sFaktur As String = GetFakturFromNavigation(Trans.TTERIMARETURA, txtFaktur.Text, True)
        If sFaktur <> "" Then
            bDariNavigasi = True
            RefreshData(sFaktur)
            bDariNavigasi = False
        End If
    End Sub

    Private Sub cmdPrev_Click(sender As Object, e As EventArgs) Handles cmdPrev.Click
        Dim sFaktur As String = GetFakturFromNavigation(Trans.TTERIMARETURA, txtFaktur.Text, False)
        If sFaktur <> "" Then
            bDariNavigasi = True
            RefreshData(sFaktur)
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
    ''' Fills the discount dialog with the focused line's name, HARGA as the total, QTY and RECNUM,
    ''' and loads its data from that RECNUM before showing it modally. It uses the same guards as
    ''' frmSN, and any exception ends it without a message.
    ''' </summary>
    Private Sub frmDisc()
        Try
            If bDariFormKey = True Then Exit Sub
            If Not cmdSimpan.Enabled Then Exit Sub
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then Exit Sub

            iLastRow = GridView1.FocusedRowHandle
            With frmDiscTransaksi
                JFormDisc = eJTrans.TerimaRetur
                .txtFaktur.Text = txtFaktur.Text
                .txtBarang.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
                .txtTotal.Value = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA"))
                .txtQty.Value = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"))
                .txtRecnum.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
                If bDariForm Then
                    bDariForm = False
                    bDariFormKey = False
                End If
                .RefreshData(.txtRecnum.Text)
                frmDiscTransaksi.ShowDialog()
            End With
            GridView1.Focus()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub SimpleButton10_Click(sender As Object, e As EventArgs) Handles SimpleButton10.Click
        DeleteGrid()
    End Sub
    ''' <summary>
    ''' On tracked saved lines, QTY and GD cannot be edited, which fits QTY being kept equal to the
    ''' serial count by CekQtyT1.
    ''' </summary>
    Private Sub GridView1_ShowingEditor(sender As Object, e As CancelEventArgs) Handles GridView1.ShowingEditor
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = False Then
            If GridView1.FocusedColumn.FieldName = "QTY" Then
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                    e.Cancel = True
                    ' Each column has its own bTAB flag that alternates. The first cancel sends
                    ' Tab and sets the flag, and the next cancel on that column only clears it.
                    ' For example, reaching QTY twice sends one Tab, and a third time sends
                    ' another.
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

    ''' <summary>
    ''' ROW_NO shows the 1-based data-source index with a dot, for example index 0 as "1.". A
    ''' negative index shows the current row count instead.
    ''' </summary>
    Private Sub GridView1_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Dim colView As GridColumn = e.Column
        Select Case colView.Name
            Case "ROW_NO"
                If e.ListSourceRowIndex >= 0 Then
                    e.DisplayText = (e.ListSourceRowIndex + 1).ToString + "."
                Else
                    e.DisplayText = GridView1.RowCount.ToString + "."
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Every key press on the name lookup is swallowed, so a name can only be chosen from its list.
    ''' </summary>
    Private Sub reLookNama_KeyPress(sender As Object, e As KeyPressEventArgs) Handles reLookNama.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Discount amount = percent / 100 × sum of line totals; for example 10% of 500,000 gives
    ''' 50,000. With no lines the sum is NULL, the conversion throws, and the amount stays as it
    ''' was.
    ''' </summary>
    Private Sub txtDiscPersen_EditValueChanged(sender As Object, e As EventArgs) Handles txtDiscPersen.EditValueChanged
        Try
            sSQL = "SELECT SUM(TOTAL) AS TOTAL FROM TTERIMARETURB WHERE NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'"
            Dim ds As New DataSet
            ds = GetDataSet("TTERIMARETURB", sSQL)
            If ds.Tables("TTERIMARETURB").Rows.Count > 0 Then
                ' Setting txtDisc raises its EditValueChanged when the value changes, which
                ' recomputes the percent from the new amount.
                txtDisc.Value = (txtDiscPersen.Value / 100) * CDbl(ds.Tables("TTERIMARETURB").Rows(0).Item("TOTAL"))
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Percent = amount / sum of line totals × 100; for example 50,000 of 500,000 gives 10. Any
    ''' failure, including a NULL sum on a return without lines, leaves the percent unchanged.
    ''' </summary>
    Private Sub txtDisc_EditValueChanged(sender As Object, e As EventArgs) Handles txtDisc.EditValueChanged
        Try
            sSQL = "SELECT SUM(TOTAL) AS TOTAL FROM TTERIMARETURB WHERE NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'"
            Dim ds As New DataSet
            ds = GetDataSet("TTERIMARETURB", sSQL)
            If ds.Tables("TTERIMARETURB").Rows.Count > 0 Then
                txtDiscPersen.Value = (txtDisc.Value / CDbl(ds.Tables("TTERIMARETURB").Rows(0).Item("TOTAL"))) * 100
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
