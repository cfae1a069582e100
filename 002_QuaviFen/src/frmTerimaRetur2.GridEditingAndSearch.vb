' Drives the editing grid of a return-receipt document and the form's other controls: the search
' panel, document navigation, line deletion, the serial/spare-part and price dialogs, and print
' selection. Each grid line pairs a returned serial (the _RETUR columns) with a serial received
' back. Search, deletion and quantity sync all reload the grid through RefreshGrid, passing the
' current document number and an optional SQL filter fragment. The handlers share form state.
' iLastRow records the row in use, bDariNavigasi marks browsing while RefreshData runs, and bTAB
' steers blocked cells. The two print panels set eTipeCetak, then bPrint, in that order before
' panelSN is shown. cmdSimpan.Enabled decides whether deletion, the dialogs and new lines are
' allowed.
Imports System.ComponentModel
Imports System.Math
Imports BELREVEX
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports MySql.Data.MySqlClient

Partial Public Class frmTerimaRetur2
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The three print layouts; SimpleButton9, SimpleButton8 and SimpleButton13 each store one of
    ''' them in eTipeCetak before the media panel is shown.
    ''' </summary>
    Private Enum tipeCetak
        FakturStandard
        FakturDenganHarga
        FakturDenganSparepart
    End Enum


    ''' <summary>
    ''' For every tracked line (TRACKING=1) of the open document, sets the quantity to the count
    ''' GetFieldCount returns for SN over TTERIMARETUR2C rows whose RECNUM_BARANG is the line's
    ''' RECNUM. Discount and total are then recomputed from that count. Example: HARGA 100000, DISC
    ''' 10 and three serials give dHarga 300000, dNilaiDisc 30000 and TOTAL 270000. Lines whose
    ''' stored QTY already equals the count are left untouched.
    ''' </summary>
    Private Sub CekQtyT1()
        ' Without a document number there are no lines to check.
        If (txtFaktur.Text = "") Then Exit Sub
        Dim sKlp As String = ""
        Dim sKode As String = ""
        Dim dQty As Double = 0
        Dim dHarga As Double = 0
        Dim dNilaiDisc As Double = 0
        Dim sRecnum As String = ""

        sSQL = "SELECT * FROM TTERIMARETUR2B " &
               "WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "' AND TRACKING=1"
        Dim MyData As New DataSet
        MyData = GetDataSet("TTERIMARETUR2B", sSQL)

        If (MyData.Tables("TTERIMARETUR2B").Rows.Count > 0) Then
            For i As Integer = 0 To MyData.Tables("TTERIMARETUR2B").Rows.Count - 1
                sRecnum = MyData.Tables("TTERIMARETUR2B").Rows(i)("RECNUM").ToString
                sKlp = MyData.Tables("TTERIMARETUR2B").Rows(i)("KLP").ToString
                sKode = MyData.Tables("TTERIMARETUR2B").Rows(i)("KODE").ToString

                dQty = GetFieldCount("TTERIMARETUR2C", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "' AND RECNUM_BARANG='" & sRecnum & "'", "SN")
                ' dHarga is the line amount, price times the counted quantity, not the unit price.
                dHarga = CDbl(MyData.Tables("TTERIMARETUR2B").Rows(i)("HARGA")) * dQty
                dNilaiDisc = dHarga * (CDbl(MyData.Tables("TTERIMARETUR2B").Rows(i)("DISC")) / 100)


                If (CDbl(MyData.Tables("TTERIMARETUR2B").Rows(i)("QTY")) <> dQty) Then

                    ' InvariantCulture keeps a dot as the decimal separator whatever the Windows
                    ' locale, so the numbers remain valid SQL literals.
                    sSQL = "UPDATE TTERIMARETUR2B SET QTY=" & dQty.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," &
                            "NILAI_DISC=" & dNilaiDisc.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," &
                            "TOTAL=" & (dHarga - dNilaiDisc).ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "' AND RECNUM='" & sRecnum & "'"
                    ExecuteSQL(sSQL)

                    ' The grid is reloaded after each changed line, so several changed lines mean
                    ' several reloads.
                    RefreshGrid(txtFaktur.Text, "")

                End If
            Next i
        End If
    End Sub

    ''' <summary>
    ''' SetLookUpGD runs first, then the branch name is looked up in MCABANG by the code typed.
    ''' </summary>
    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        SetLookUpGD()

        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & MySqlHelper.EscapeString(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

    End Sub

    Private Sub repDelete_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
        iLastRow = GridView1.FocusedRowHandle
        DeleteGrid()
    End Sub

    ''' <summary>
    ''' Opens a lookup editor's dropdown as soon as the cell editor appears, so the list is visible
    ''' without a further click.
    ''' </summary>
    Private Sub GridView1_ShownEditor(sender As Object, e As EventArgs)
        Dim gv As BaseView = CType(sender, BaseView)
        If TypeOf gv.ActiveEditor Is LookUpEdit Then
            CType(gv.ActiveEditor, LookUpEdit).ShowPopup()
        End If
    End Sub

    ''' <summary>
    ''' Enter keeps the filter and moves to the grid; Escape clears it, reloads every line and hides
    ''' the panel.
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

    ''' <summary>
    ''' Clears the filter but keeps the search panel open with the cursor in it; PictureEdit1 below
    ''' also closes the panel.
    ''' </summary>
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
    ''' Every change of the text reloads the grid with a NAMA LIKE filter. EscapeString handles
    ''' quotes, but a typed % or _ still acts as a LIKE wildcard.
    ''' </summary>
    Private Sub txtSearch_EditValueChanged(sender As Object, e As EventArgs) Handles txtSearch.EditValueChanged
        RefreshGrid(txtFaktur.Text, "AND NAMA LIKE '%" & MySqlHelper.EscapeString(txtSearch.Text) & "%'")
    End Sub

    Private Sub GridView1_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs)
        iLastRow = GridView1.FocusedRowHandle
    End Sub

    ''' <summary>
    ''' Ctrl+Enter in the delete cell deletes the focused line, like its button.
    ''' </summary>
    Private Sub repDelete_KeyDown(sender As Object, e As KeyEventArgs)
        If (e.Control And e.KeyCode = Keys.Enter) Then
            iLastRow = GridView1.FocusedRowHandle
            DeleteGrid()
        End If
    End Sub

    ''' <summary>
    ''' Closes the Info Hutang group that ShowPopUpHutang opens.
    ''' </summary>
    Private Sub SimpleButton7_Click(sender As Object, e As EventArgs) Handles SimpleButton7.Click
        GroupControl2.Visible = False
    End Sub

    Private Sub grdGrid_KeyDown(sender As Object, e As KeyEventArgs)
    End Sub

    Private Sub cmdNext_Click(sender As Object, e As EventArgs) Handles cmdNext.Click
        Dim NO_BUKTI As String

        ' An empty result means there is no document further in that direction, so nothing is
        ' loaded.
        NO_BUKTI = GetFakturFromNavigation(Trans.TTERIMARETUR2A, txtFaktur.Text, True) ' True = Next, False = Previous
        If (NO_BUKTI = "") Then Exit Sub

        ' The flag is raised only around RefreshData, so ShowPopUpHutang, which checks it, stays
        ' silent while browsing. It is cleared afterwards so later loads show the panel again.
        bDariNavigasi = True
        RefreshData(NO_BUKTI)
        bDariNavigasi = False
    End Sub

    Private Sub cmdPrev_Click(sender As Object, e As EventArgs) Handles cmdPrev.Click
        Dim NO_BUKTI As String

        NO_BUKTI = GetFakturFromNavigation(Trans.TTERIMARETUR2A, txtFaktur.Text, False) ' True = Next, False = Previous
        If (NO_BUKTI = "") Then Exit Sub

        bDariNavigasi = True
        RefreshData(NO_BUKTI)
        bDariNavigasi = False
    End Sub

    Private Sub SimpleButton10_Click(sender As Object, e As EventArgs) Handles SimpleButton10.Click
        DeleteGrid()
    End Sub

    ''' <summary>
    ''' On saved tracked lines, QTY follows the serial count that CekQtyT1 maintains, so the QTY and
    ''' GD editors are refused and focus is pushed on with a TAB. Each column's bTAB flag
    ''' alternates: one refusal sends a TAB and sets it, and the next refusal of that column only
    ''' clears it. A TAB therefore goes out on every other refusal. The new-item row is never
    ''' blocked.
    ''' </summary>
    Private Sub GridView1_ShowingEditor(sender As Object, e As CancelEventArgs)
        With GridView1
            If Not .IsNewItemRow(.FocusedRowHandle) Then
                If GridView1.FocusedColumn.FieldName = "QTY" Then
                    If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                        e.Cancel = True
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
        End With

    End Sub

    Private Sub GridView1_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText

        Dim col As GridColumn = e.Column

        ' Row numbers come from the data source index plus one, so index 0 shows "1.". Numbering
        ' follows source order rather than the sorted display, and rows without a source index
        ' show the current RowCount.
        If col.Name = "ROW_NO" Then
            If (e.ListSourceRowIndex >= 0) Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
            Else
                e.DisplayText = GridView1.RowCount.ToString & "."
            End If
        End If

    End Sub

    Private Sub SimpleButton6_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub GridView1_GotFocus(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' The delete button of each line; DeleteGrid reads the focused row itself.
    ''' </summary>
    Private Sub repDelete_ButtonClick1(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
        DeleteGrid()
    End Sub

    ''' <summary>
    ''' Opens the spare-part dialog for the focused line through frmSN.
    ''' </summary>
    Private Sub repSP_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repSP.ButtonClick
        frmSN()
    End Sub

    ''' <summary>
    ''' This does nothing while a form key is being handled, when saving is disabled, or on the
    ''' new-item row. Any error from the serial and spare-part dialog is shown here.
    ''' </summary>
    Private Sub frmSN()
        Try
            If bDariFormKey Then Exit Sub
            If Not (cmdSimpan.Enabled) Then Exit Sub
            With GridView1
                If .IsNewItemRow(.FocusedRowHandle) Then Exit Sub
                ' Records the row in iLastRow, as the other grid handlers do, before the dialog
                ' opens.
                iLastRow = .FocusedRowHandle

                Dim sKLP As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
                Dim sKODE As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
                Dim sLokasi As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
                Dim sRecnum As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString

                ' The dialog receives the document number, the line's received serial and name,
                ' and its RECNUM. RECNUM is the key that CekQtyT1 matches against RECNUM_BARANG in
                ' TTERIMARETUR2C.
                With frmTerimaRetur2InputSP
                    .txtFaktur.Text = txtFaktur.Text
                    .txtImeiGanti.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "SN").ToString
                    .txtNamaBarangGanti.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
                    .txtRecnum.Text = sRecnum
                    .ShowDialog()
                End With
                ' Focus returns to the grid once the modal dialog closes.
                GridView1.Focus()
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' First print step: choosing a layout hides PanelTipeCetak and moves on to the media panel
    ''' with the printer button focused.
    ''' </summary>
    Private Sub SimpleButton9_Click(sender As Object, e As EventArgs) Handles SimpleButton9.Click
        eTipeCetak = tipeCetak.FakturStandard
        PanelTipeCetak.Visible = False
        panelMedia.Visible = True
        SimpleButton2.Focus()
    End Sub

    Private Sub SimpleButton8_Click(sender As Object, e As EventArgs) Handles SimpleButton8.Click
        eTipeCetak = tipeCetak.FakturDenganHarga
        PanelTipeCetak.Visible = False
        panelMedia.Visible = True
        SimpleButton2.Focus()
    End Sub

    Private Sub SimpleButton13_Click(sender As Object, e As EventArgs) Handles SimpleButton13.Click
        eTipeCetak = tipeCetak.FakturDenganSparepart
        PanelTipeCetak.Visible = False
        panelMedia.Visible = True
        SimpleButton2.Focus()
    End Sub

    ''' <summary>
    ''' Opens the price editor for the focused saved line while the document can be saved, passing
    ''' the return price (HARGA_RETUR) as the first price and the cost price (HARGA) as the second.
    ''' </summary>
    Private Sub repEditHarga_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repEditHarga.ButtonClick
        If Not (cmdSimpan.Enabled) Then Exit Sub
        With GridView1
            If .IsNewItemRow(.FocusedRowHandle) Then Exit Sub

            With frmEditHargaReturService
                .txtID.Text = "1"
                .txtTransaksi.Text = "Terima Service Supplier"
                .txtFaktur.Text = txtFaktur.Text
                .txtIMEIRetur.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "SN_RETUR").ToString
                .txtNamaBarang.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
                .txtRecnum.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
                .txtHarga1.Value = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA_RETUR"))
                .txtHarga2.Value = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA"))

                .lblHarga1.Text = "Harga Retur"
                .lblHarga2.Text = "Harga Modal"

                ' Both prices are edited here, so the dialog's second price row is made visible.
                .lblHarga2.Visible = True
                .lblTitik2.Visible = True
                .txtHarga2.Visible = True

                .ShowDialog()
            End With
        End With
    End Sub

    ''' <summary>
    ''' Deletes the focused saved line while the document can be saved, unless either of its serials
    ''' has moved on since (its INPOS no longer the one in STATUS_SN) or the document holds spare
    ''' parts. The purchase return that the line answered is freed again, both serials get their
    ''' statuses back and both items' stock is recomputed. The last line is kept.
    ''' </summary>
    Private Sub DeleteGrid()
        If Not cmdSimpan.Enabled OrElse GridView1.RowCount <= 1 OrElse GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        If MsgBox("Apakah anda yakin ingin menghapus Imei ini?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") <> MsgBoxResult.Yes Then Exit Sub
        Dim iBaris As Integer = GridView1.FocusedRowHandle
        ' Reads any column of the focused row as text; the row handle is captured once so every
        ' later call reads the same line.
        Dim Sel As Func(Of String, String) = Function(sKolom) GridView1.GetRowCellValue(iBaris, sKolom).ToString
        ' Checks the returned serial first, then the received one. If the line's INPOS is not the
        ' highest INPOS for that serial in STATUS_SN, StatusSN is called for it and nothing is
        ' deleted. For example, a line INPOS of A against a highest of B stops here. IFNULL turns
        ' a serial with no STATUS_SN rows into '', which only matches a blank INPOS.
        For Each sAkhir As String In {"_RETUR", ""}
            If Sel("INPOS" & sAkhir) <> GetDataSetParam("T", "SELECT IFNULL(MAX(INPOS),'') FROM STATUS_SN WHERE SN=@p0", Sel("SN" & sAkhir)).Tables(0).Rows(0)(0).ToString Then
                StatusSN(Sel("SN" & sAkhir), "", False)
                Exit Sub
            End If
        Next
        ' Any spare-part row under this document blocks the delete, not only rows belonging to
        ' this line.
        If GetDataSetParam("T", "SELECT 1 FROM TTERIMARETUR2C WHERE NO_FAKTUR=@p0 LIMIT 1", txtFaktur.Text).Tables(0).Rows.Count > 0 Then
            MsgBox("Hapus data sparepart dahulu...", MsgBoxStyle.Information, "Error")
            Exit Sub
        End If
        ' Index 0 is the returned serial and index 1 the received one. asBarang holds their KLP
        ' and KODE in the same order, so serial i pairs with asBarang(2*i) and asBarang(2*i+1);
        ' i=1 gives the line's KLP and KODE.
        Dim asSN() As String = {Sel("SN_RETUR"), Sel("SN")}
        Dim asBarang() As String = {Sel("KLP_RETUR"), Sel("KODE_RETUR"), Sel("KLP"), Sel("KODE")}
        ' The line is removed first. The purchase-return row matched by this document and the
        ' received serial then has its receipt fields blanked, with HARGA_TERIMA set to 0 and
        ' TGL_TERIMA to NULL.
        ExecuteSQLParam("DELETE FROM TTERIMARETUR2B WHERE RECNUM=@p0", Sel("RECNUM"))
        ExecuteSQLParam("UPDATE TRETURBELI2C SET BUKTI_TERIMA='',IMEI_TERIMA='',HARGA_TERIMA=0,KLP_TERIMA='',KODE_TERIMA='',NAMA_TERIMA='',TGL_TERIMA=NULL,REF_TERIMA='' " &
                           "WHERE BUKTI_TERIMA=@p0 AND IMEI_TERIMA=@p1", txtFaktur.Text, asSN(1))
        ' Runs once per serial; stock is recomputed for sToko rather than for a store read from
        ' the line.
        For i As Integer = 0 To 1
            UpdateStatusAkhirSN(asSN(i))
            ExecuteSQLParam("CALL sp_HitungStock(@p0,@p1,@p2)", sToko, asBarang(2 * i), asBarang(2 * i + 1))
        Next
        RefreshGrid(txtFaktur.Text, "")
    End Sub

    ''' <summary>
    ''' Shows the supplier's open payables in the Info Hutang panel with its credit limit and the
    ''' limit left after them, unless MSYSTEM.SHOW_HUTANG_BELI is 1 or documents are being browsed;
    ''' the panel stays hidden when nothing is open.
    ''' </summary>
    Private Sub ShowPopUpHutang()
        Try
            If GetFieldValue("MSYSTEM", "", "SHOW_HUTANG_BELI", "").ToString = "1" OrElse bDariNavigasi Then Exit Sub
            ' The grid lists the open items from QueryPiutang(), while QueryPiutang(True) supplies
            ' the first row whose SISA is subtracted from the limit.
            GridControl2.DataSource = GetDataSet("HUTANG", QueryPiutang()).Tables("HUTANG")
            txtLimit.Value = CDec(GetDataSetParam("T", "SELECT IFNULL(MAX(KREDIT_LIMIT),0) FROM MSUPPLIER WHERE KODE=@p0", txtSupp.Text).Tables(0).Rows(0)(0))
            ' Example: a limit of 10,000,000 and SISA of 3,500,000 leave 6,500,000. An unknown
            ' supplier reads a limit of 0 through IFNULL, so the result is minus SISA.
            txtSaldoPiutang.Value = txtLimit.Value - CDec(GetDataSet("HUTANG", QueryPiutang(True)).Tables("HUTANG").Rows(0)("SISA"))
            GroupControl2.Visible = GridView3.RowCount > 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' A new line is a returned serial that comes back from the supplier: its item lookup, F1 in it,
    ''' or leaving its empty name opens frmTerimaRetur2Input while the document can be saved.
    ''' </summary>
    Private Sub PromptBRG()
        If cmdSimpan.Enabled AndAlso GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then frmTerimaRetur2Input.ShowDialog()
    End Sub

    Private Sub reLookNama_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles reLookNama.ButtonClick
        PromptBRG()
    End Sub

    Private Sub reLookNama_KeyDown(sender As Object, e As KeyEventArgs) Handles reLookNama.KeyDown
        If e.KeyCode = Keys.F1 Then PromptBRG()
    End Sub

    Private Sub GridView1_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GridView1.FocusedColumnChanged
        ' PrevFocusedColumn is Nothing when no column was focused before. Convert.ToString turns a
        ' missing or DBNull NAMA into "", so leaving an empty name cell opens the item dialog.
        If e.PrevFocusedColumn IsNot Nothing AndAlso e.PrevFocusedColumn.FieldName = "NAMA" AndAlso Convert.ToString(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA")) = "" Then PromptBRG()
    End Sub

    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' ShowPrompt returns True on a pick, and sValues(1) is KODE, the second column of the
        ' query. Setting txtToko.Text fires EditValueChanged, which fills the branch name.
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    ''' <summary>The screen (Layar) and the printer arm the next print and offer the layouts.</summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click, SimpleButton2.Click
        ' Only the printer button sets bPrint; the screen button clears it. The next panel,
        ' panelSN, is then shown with SimpleButton5 focused.
        bPrint = sender Is SimpleButton2
        panelMedia.Visible = False
        panelSN.Visible = True
        SimpleButton5.Focus()
    End Sub
End Class
