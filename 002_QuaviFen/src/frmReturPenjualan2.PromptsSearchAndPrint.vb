' Lets the user fill and maintain the lines of a sales return (retur penjualan 2): item and
' warehouse prompts, line edit, delete and serial-number dialogs, a name search, damage notes on
' serials, navigation between returns, and a three-step print menu. Item and warehouse prompts
' write into GridView1's focused row. On the new-item row they first add a row with AddNewRow and
' commit it with UpdateCurrentRow, while bPromptGrid is held True. The focused line's RECNUM is
' copied to txtRecnum and drives the serial grid (GridView2) through RefreshGridSN. Printing walks
' panelTipeCetak, then panelMedia, then panelSN, with the choices kept in TipeCetak and bPrint
' until Cetak runs the report and resets the panels.
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraReports.UI
Imports BELREVEX.CELLULAR
Partial Public Class frmReturPenjualan2
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Opens the item prompt only when the focus is on the grid's new-item row, so an existing line
    ''' is never re-pointed to another item from here.
    ''' </summary>
    Private Sub PromptBRG()
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
            If bAdaToko Then : sAdaToko = txtToko.Text
            End If
            ' Lists active items whose TRACKING is not '4'. With bMultiToko and a store other than
            ' "00", a constant TOKO column carrying the store code is added. Backslashes are
            ' doubled before quotes, so the quote doubling is not undone; O'Neil becomes O''Neil.
            ' The sValues indexes below follow this column order: 0 NAMA, 2 TRACKING, 6 KODE, 7
            ' KLP, 8 SATUAN.
            sSQL = "SELECT * FROM (SELECT A.NAMA,A.PN,A.TRACKING,0 AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN " & IIf(bMultiToko, IIf(txtToko.Text = "00", "", ",'" & txtToko.Text.Replace("\", "\\").Replace("'", "''") & "' AS TOKO"), "") & " FROM MBARANG A  WHERE A.AKTIF=1 AND A.TRACKING<>'4') TBA "
            ' The ten headers, widths and visibility flags line up with the ten selected columns.
            ' PN, PERSEDIAAN, KODE, KLP and SATUAN are hidden, and TOKO shows only when bAdaToko
            ' is set.
            If ShowPromptBarang("Prompt Barang", sSQL, "MBARANG", _
                        New String() {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " ", "Toko"}, _
                        False, New String() {"NAMA"}, New Integer() {380, 100, 20, 100, 100, 100, 0, 0, 0, 60}, New Boolean() {True, False, True, False, True, True, False, False, False, IIf(bAdaToko, True, False)}, True) Then
                bPromptGrid = True
                Dim sRet As Double = 0
                Dim DS1 As New DataSet
                ' Reads this customer's prices for the chosen item from both sales (TJUALA/TJUALB)
                ' and refunds (TREFUNDJUALA/TREFUNDJUALB), merged with UNION ALL and sorted newest
                ' first. Row 0 is therefore the most recent price, and sRet stays 0 when the
                ' customer never bought the item.
                sSQL = "SELECT * FROM (SELECT A.TGL,B.HARGA FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.PELANGGAN='" & txtPelanggan.Text.Replace("\", "\\").Replace("'", "''") & "' AND B.KLP='" & sValues(7).Replace("\", "\\").Replace("'", "''") & "' AND KODE='" & sValues(6).Replace("\", "\\").Replace("'", "''") & "' "
                sSQL += "UNION ALL SELECT A.TGL,B.HARGA FROM TREFUNDJUALA A INNER JOIN TREFUNDJUALB B ON A.NO_NOTA=B.NO_NOTA WHERE A.PELANGGAN='" & txtPelanggan.Text.Replace("\", "\\").Replace("'", "''") & "' AND B.KLP='" & sValues(7).Replace("\", "\\").Replace("'", "''") & "' AND KODE='" & sValues(6).Replace("\", "\\").Replace("'", "''") & "') T1 ORDER BY T1.TGL DESC"
                DS1 = GetDataSet("TJUALA", sSQL)
                If DS1.Tables("TJUALA").Rows.Count > 0 Then
                    sRet = DS1.Tables("TJUALA").Rows(0)("HARGA")
                End If
                Dim dHrgPoin As Double = 0
                ' The item's POIN is looked up only when bAdaPoin is set; otherwise dHrgPoin stays
                ' 0.
                If bAdaPoin Then
                    dHrgPoin = GetFieldValue("MBARANG", "KLP='" + sValues(7).Replace("\", "\\").Replace("'", "''") + "' AND KODE='" + sValues(6).Replace("\", "\\").Replace("'", "''") + "'", "POIN", "")
                End If

                ' On the new-item row a real row is added first, its cells are filled, and
                ' UpdateCurrentRow commits it. The Else branch overwrites the focused saved row in
                ' place.
                If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                    bPromptGrid = True
                    GridView1.AddNewRow()
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NAMA"), sValues(0))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TRACKING"), sValues(2))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("KODE"), sValues(6))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("KLP"), sValues(7))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SATUAN"), sValues(8))
                    ' A new line starts at price 0, no discount, total 0 and quantity 1, tied to
                    ' the return number in txtFaktur.
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("HARGA"), 0)
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("DISC"), "0")
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NILAI_DISC"), "0")
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TOTAL"), "0")
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("QTY"), "1")
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NO_FAKTUR"), txtFaktur.Text)
                    ' Warehouse is the logged-in user's GD from MLOGIN when it is not empty,
                    ' otherwise MSYSTEM's GD4. IIf evaluates all three arguments, so both lookups
                    ' run every time.
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("GD"), IIf(GetFieldValue("MLOGIN", "UID='" & sUserName.Replace("\", "\\").Replace("'", "''") & "'", "GD", "").ToString <> "", GetFieldValue("MLOGIN", "UID='" & sUserName.Replace("\", "\\").Replace("'", "''") & "'", "GD", "").ToString, GetFieldValue("MSYSTEM", "", "GD4", "").ToString))
                    ' GetINPOS gets the key KLP.KODE; KLP "A1" with KODE "007" gives "A1.007".
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("INPOS"), GetINPOS(sValues(7) & "." & sValues(6)))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("POIN"), "0")
                    bPromptGrid = True
                    GridView1.UpdateCurrentRow()
                Else
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NAMA"), sValues(0))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TRACKING"), sValues(2))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("KODE"), sValues(6))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("KLP"), sValues(7))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SATUAN"), sValues(8))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("HARGA"), 0)
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("DISC"), "0")
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NILAI_DISC"), "0")
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TOTAL"), "0")
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("QTY"), "1")
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NO_FAKTUR"), txtFaktur.Text)
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("GD"), IIf(GetFieldValue("MLOGIN", "UID='" & sUserName.Replace("\", "\\").Replace("'", "''") & "'", "GD", "").ToString <> "", GetFieldValue("MLOGIN", "UID='" & sUserName.Replace("\", "\\").Replace("'", "''") & "'", "GD", "").ToString, GetFieldValue("MSYSTEM", "", "GD4", "").ToString))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("INPOS"), GetINPOS(sValues(7) & "." & sValues(6)))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("POIN"), "0")
                End If
                ' Focus returns to the name column, and bPromptGrid drops back to False once every
                ' cell has been written.
                GridView1.FocusedColumn = GridView1.Columns("NAMA")
                bPromptGrid = False
            End If
        End If
    End Sub
    Private Sub reLookNama_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles reLookNama.ButtonClick
        ' The name cell's button opens the item prompt.
        PromptBRG()
    End Sub

    Private Sub reLookNama_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles reLookNama.KeyDown
        ' F1 in the name cell opens the item prompt.
        If e.KeyCode = Keys.F1 Then
            PromptBRG()
        End If
    End Sub

    Private Sub repLookGD_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
        PromptGD()
    End Sub

    Private Sub repLookGD_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        ' F2 opens the warehouse prompt.
        If e.KeyCode = Keys.F2 Then
            PromptGD()
        End If
    End Sub

    ''' <summary>
    ''' Offers only the warehouses of store sToko. sValues(0) is the chosen KODE, the prompt's first
    ''' column. It fills GD on a new line (added and committed) or on the focused saved line.
    ''' </summary>
    Private Sub PromptGD()
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA,AL1,AL2,TELP FROM MGUDANG WHERE TOKO='" & sToko.Replace("\", "\\").Replace("'", "''") & "' ", "MGUDANG", _
                    New String() {"Kode", "Nama", "Alamat", "Alamat2", "Telpon"}, _
                    True, New String() {}, New Integer() {50, 100, 100, 100, 75}, _
                    New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            bPromptGrid = True
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                bPromptGrid = True
                GridView1.AddNewRow()
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("GD"), sValues(0))
                bPromptGrid = True
                GridView1.UpdateCurrentRow()
            Else
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("GD"), sValues(0))
            End If
            GridView1.FocusedColumn = GridView1.Columns("GD")
            bPromptGrid = False
        End If
    End Sub

    Private Sub txtTerm_EditValueChanged(sender As Object, e As EventArgs) Handles txtTerm.EditValueChanged
        ' Due date is dtTgl2 plus the term in days; a term of 30 moves it 30 days past dtTgl2.
        dtJTGL.DateTime = dtTgl2.DateTime.AddDays(txtTerm.Value)
    End Sub

    Private Sub txtPpn_LostFocus(sender As Object, e As System.EventArgs) Handles txtPpn.LostFocus
    End Sub

    ''' <summary>
    ''' PPN is a percentage of the return's saved line totals in TRETURJUAL2B, not of the grid.
    ''' IFNULL yields 0 when no lines are saved. A total of 1,000,000 at 11 gives 110,000, after
    ''' which HitungTotal recomputes the totals.
    ''' </summary>
    Private Sub txtPpnPersen_LostFocus(sender As Object, e As EventArgs) Handles txtPpnPersen.LostFocus
        Dim dtHarga As New DataSet
        dtHarga = GetDataSet("TRETURJUAL2B", "SELECT IFNULL(SUM(TOTAL),0) AS TOTAL FROM TRETURJUAL2B WHERE NO_FAKTUR='" & txtFaktur.Text.Replace("\", "\\").Replace("'", "''") & "'")
        Dim dHarga As Double = dtHarga.Tables("TRETURJUAL2B").Rows(0).Item("TOTAL")
        txtPpn.Value = dHarga * (txtPpnPersen.Value / 100)
        HitungTotal()
    End Sub

    Private Sub txtLain2_LostFocus(sender As Object, e As EventArgs) Handles txtLain2.LostFocus
        HitungTotal()
    End Sub

    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' SetLookUpGD runs before the branch prompt. The chosen code is sValues(1) because KODE is
        ' the prompt's second column.
        SetLookUpGD()
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                    New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, _
                    New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        ' A new store code reloads the warehouse lookup and shows the branch name from MCABANG,
        ' which is empty for an unknown code.
        SetLookUpGD()
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & txtToko.Text.Replace("\", "\\").Replace("'", "''") & "'", "NAMA", "").ToString
    End Sub

    Private Sub repSN_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repSN.ButtonClick
        frmSN()
    End Sub
    ''' <summary>
    ''' Opens the serial-number dialog for the focused saved line. It does nothing while
    ''' bDariFormKey is set, while saving is disabled, or on the new-item row.
    ''' </summary>
    Private Sub frmSN()
        Try
            If bDariFormKey Then Exit Sub
            If Not cmdSimpan.Enabled Then Exit Sub
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                Exit Sub
            End If
            ' iLastRow keeps the handle of the line being worked on.
            iLastRow = GridView1.FocusedRowHandle
            Dim sKLP, sKode, sGD, sTracking, sRecnum As String
            Dim dHarga As Double

            sKLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
            sKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
            sGD = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
            sTracking = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
            sRecnum = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
            txtRecnum.Text = sRecnum
            ' HARGA is read without a conversion check. Any exception here or in the dialog is
            ' shown by the Catch and ends the method.
            dHarga = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")
            ' The line's price, return number, KLP, KODE and warehouse are copied into the sn
            ' fields before the dialog opens.
            snHarga = dHarga
            snNota = txtFaktur.Text
            snKLP = sKLP
            snKode = sKode
            snGD = sGD

            ' A pending bDariForm clears both it and bDariFormKey.
            If bDariForm Then
                bDariForm = False
                bDariFormKey = False
            End If
            ' Only items with TRACKING "1" get the serial dialog. Other lines just get grid focus
            ' back.
            If sTracking = "1" Then
                frmNewSN.Refresh()
                frmNewSN.sRecnuMBARANG = sRecnum
                frmNewSN.Text = "Serial Number - Retur Jual 2"
                ' The dialog is told it works on TRETURJUAL2C for the line whose RECNUM it
                ' receives.
                frmNewSN.sn_Form = frmNewSN.sForm.TRETURJUAL2C
                frmNewSN.txtNamaBarang.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
                frmNewSN.txtNoFaktur.Text = txtFaktur.Text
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
    ''' Opens the line edit dialog with the same guards as frmSN.
    ''' </summary>
    Private Sub frmEdit()
        Try
            If bDariFormKey Then Exit Sub
            If Not cmdSimpan.Enabled Then Exit Sub
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                Exit Sub
            End If
            iLastRow = GridView1.FocusedRowHandle

            ' Every value of the focused line is passed as text, with the target form set to
            ' TRETURJUAL2B.
            With frmEditTransaksi.sEdit
                frmEditTransaksi.sEditForm = frmEditTransaksi.sForm.TRETURJUAL2B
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

    Private Sub repDelete_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
        ' iLastRow is set before DeleteGrid so the delete acts on the focused line.
        iLastRow = GridView1.FocusedRowHandle
        DeleteGrid()
    End Sub

    Private Sub GridView1_ShownEditor(sender As Object, e As EventArgs) Handles GridView1.ShownEditor
        Dim View As DevExpress.XtraGrid.Views.Base.BaseView = CType(sender, DevExpress.XtraGrid.Views.Base.BaseView)
        ' Lookup editors in the grid drop their list as soon as they open, saving the user a
        ' click.
        If TypeOf View.ActiveEditor Is LookUpEdit Then
            Dim edit As LookUpEdit = CType(View.ActiveEditor, LookUpEdit)
            edit.ShowPopup()
        End If
    End Sub

    Private Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearch.KeyDown
        ' Enter moves from the search box into the grid. Escape clears the text, reloads all lines
        ' unfiltered and hides the search panel.
        If e.KeyCode = Keys.Enter Then
            grdGrid.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            txtSearch.Text = "" : RefreshGrid(txtFaktur.Text, "") : panelSearch.Visible = False
        End If
    End Sub

    Private Sub PictureEdit2_Click(sender As Object, e As EventArgs) Handles PictureEdit2.Click
        ' Clears the search and reloads all lines but keeps the panel open with focus in the box.
        txtSearch.Text = "" : RefreshGrid(txtFaktur.Text, "") : txtSearch.Focus()
    End Sub

    Private Sub PictureEdit1_Click(sender As Object, e As EventArgs) Handles PictureEdit1.Click
        ' Hides the search panel and reloads all lines unfiltered.
        panelSearch.Visible = False : txtSearch.Text = "" : RefreshGrid(txtFaktur.Text, "")
    End Sub

    Private Sub txtSearch_EditValueChanged(sender As Object, e As EventArgs) Handles txtSearch.EditValueChanged
        ' Each keystroke reloads the lines with an extra SQL condition appended; typing "rad" adds
        ' AND NAMA LIKE '%rad%'.
        RefreshGrid(txtFaktur.Text, "AND NAMA LIKE '%" & txtSearch.Text.Replace("\", "\\").Replace("'", "''") & "%'")
    End Sub

    Private Sub GridView1_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles GridView1.RowCellClick
        ' A click on a saved line loads that line's serials. The new-item row has no RECNUM to
        ' look up.
        iLastRow = GridView1.FocusedRowHandle
        If Not GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
            txtRecnum.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
            RefreshGridSN(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString)
        End If
    End Sub

    Private Sub repEdit_KeyDown(sender As Object, e As KeyEventArgs) Handles repEdit.KeyDown
        ' Comparison binds tighter than And, so this reads Control And (KeyCode = Enter):
        ' Ctrl+Enter on the button triggers it.
        If (e.Control And e.KeyCode = Keys.Enter) Then
            frmEdit()
        End If
    End Sub

    Private Sub repSN_KeyDown(sender As Object, e As KeyEventArgs) Handles repSN.KeyDown
        If (e.Control And e.KeyCode = Keys.Enter) Then
            frmSN()
        End If
    End Sub

    Private Sub repDelete_KeyDown(sender As Object, e As KeyEventArgs) Handles repDelete.KeyDown
        If (e.Control And e.KeyCode = Keys.Enter) Then
            iLastRow = GridView1.FocusedRowHandle
            DeleteGrid()
        End If
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
    End Sub
    Private Sub SimpleButton10_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SimpleButton10.Click
        ' The same delete path as the grid's delete button.
        iLastRow = GridView1.FocusedRowHandle
        DeleteGrid()
    End Sub

    Private Sub SimpleButton11_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SimpleButton11.Click
        frmEdit()
    End Sub

    Private Sub SimpleButton12_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SimpleButton12.Click
        frmSN()
    End Sub

    Private Sub SimpleButton14_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SimpleButton14.Click
        ' Uses the same guards as the line dialogs. JFormBarcode is set before the scanner window
        ' opens, as a non-modal window owned by this form.
        If bDariFormKey OrElse Not cmdSimpan.Enabled Then Exit Sub
        JFormBarcode = eJTrans.ReturPenjualan2
        frmScanBarcode.Show(Me)
    End Sub

    Private Sub reLookNama_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles reLookNama.KeyPress
        ' Typed characters are swallowed, so the name cell can be filled only through the prompt
        ' (F1 or its button).
        e.Handled = True
    End Sub

    ''' <summary>The serials of the focused line show beside the lines (GridControl1).</summary>
    Private Sub GridView1_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridView1.FocusedRowChanged
        ' Handles below zero (no row or group rows) and the new-item row have no RECNUM, so the
        ' serial grid is left as it is.
        If GridView1.FocusedRowHandle < 0 OrElse GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        txtRecnum.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
        RefreshGridSN(txtRecnum.Text)
    End Sub

    ''' <summary>A serial-tracked line's quantity and warehouse come from its serials: neither cell opens on a saved line.</summary>
    Private Sub GridView1_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles GridView1.ShowingEditor
        ' The new-item row is exempt because its item is not chosen or saved yet.
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        If GridView1.FocusedColumn.FieldName = "QTY" OrElse GridView1.FocusedColumn.FieldName = "GD" Then
            If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then e.Cancel = True
        End If
    End Sub

    Private Sub GridView1_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText, GridView2.CustomColumnDisplayText
        ' Both grids number rows from their source index plus one, so index 0 shows "1.". The
        ' new-item row, whose index is negative, shows the view's RowCount.
        If e.Column.Name = "ROW_NO" OrElse e.Column.Name = "ROW_NO2" Then e.DisplayText = If(e.ListSourceRowIndex >= 0, e.ListSourceRowIndex + 1, CType(sender, DevExpress.XtraGrid.Views.Grid.GridView).RowCount).ToString & "."
    End Sub

    ''' <summary>The edit button of a serial opens the panel where its damage (KERUSAKAN) is written down.</summary>
    Private Sub repEdit2_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repEdit2.ButtonClick
        ' Only a real serial row is opened, and only while saving is enabled. txtRecnumC keeps
        ' that serial's RECNUM for the save below.
        If Not cmdSimpan.Enabled OrElse GridView2.FocusedRowHandle < 0 Then Exit Sub
        txtRecnumC.Text = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "RECNUM").ToString
        txtImei.Text = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "SN").ToString
        memoKerusakan.Text = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "KERUSAKAN").ToString
        GroupControl2.Visible = True
        memoKerusakan.Focus()
    End Sub

    Private Sub SimpleButton9_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SimpleButton9.Click
        ' Writes the damage text to the serial record named in txtRecnumC through parameters. It
        ' then hides the panel and reloads the serials of the line in txtRecnum.
        ExecuteSQLParam("UPDATE TRETURJUAL2C SET KERUSAKAN=@p0 WHERE RECNUM=@p1", memoKerusakan.Text, txtRecnumC.Text)
        GroupControl2.Visible = False
        RefreshGridSN(txtRecnum.Text)
    End Sub

    ''' <summary>The due date is the return's date plus the term in days.</summary>
    Private Sub dtTgl_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dtTgl.EditValueChanged
        dtJTGL.DateTime = dtTgl.DateTime.AddDays(txtTerm.Value)
    End Sub

    Private Sub cmdNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdNext.Click, cmdPrev.Click
        ' Both arrows share this handler, and the sender decides the direction. An empty result
        ' means there is no further return that way, so nothing changes.
        Dim sFaktur As String = GetFakturFromNavigation(Trans.TRETURJUAL2A, txtFaktur.Text, sender Is cmdNext)
        If sFaktur = "" Then Exit Sub
        ' bDariNavigasi is True only while RefreshData loads the other return.
        bDariNavigasi = True
        RefreshData(sFaktur)
        bDariNavigasi = False
    End Sub

    ''' <summary>
    ''' Printing: the types (Faktur, Struct, Tanda Service), then the media (Layar previews, Printer
    ''' prints), then the forms (Standard and Listing with the lines' serials, Blank without). A
    ''' slip goes to the printer at once.
    ''' </summary>
    Private Sub SimpleButton8_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SimpleButton8.Click, SimpleButton7.Click, SimpleButton6.Click
        ' SimpleButton8 picks Faktur, SimpleButton7 TandaTerima, and the remaining sender
        ' (SimpleButton6) Struct.
        TipeCetak = If(sender Is SimpleButton8, etipeCetak.Faktur, If(sender Is SimpleButton7, etipeCetak.TandaTerima, etipeCetak.Struct))
        panelTipeCetak.Visible = False
        panelMedia.Visible = True
        SimpleButton2.Focus()
    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SimpleButton1.Click, SimpleButton2.Click
        ' SimpleButton2 means printer. A Struct bound for the printer skips the serial panel and
        ' prints without the numbering option.
        bPrint = sender Is SimpleButton2
        If bPrint AndAlso TipeCetak = etipeCetak.Struct Then
            Cetak(True, "N")
            Exit Sub
        End If
        panelMedia.Visible = False
        panelSN.Visible = True
        SimpleButton5.Focus()
    End Sub

    Private Sub SimpleButton5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SimpleButton5.Click, SimpleButton4.Click, SimpleButton3.Click
        ' SimpleButton3 prints without serials. SimpleButton4 asks for numbering ("Y"), and
        ' SimpleButton5 does not ("N").
        Cetak(sender IsNot SimpleButton3, If(sender Is SimpleButton4, "Y", "N"))
    End Sub

    Private Sub Cetak(ByVal bAdaSN As Boolean, ByVal sNomor As String)
        ' TandaTerima and Struct each have their own layout; Faktur uses FReturPenjualan2.repx.
        Dim sReport As String = If(TipeCetak = etipeCetak.TandaTerima, "FReturPenjualan2TT.repx", If(TipeCetak = etipeCetak.Struct, "FReturPenjualan2Struct.repx", "FReturPenjualan2.repx"))
        ' The panels return to their first step before the report opens, so the next print starts
        ' from the type choice.
        PanelCetak.Visible = False
        panelTipeCetak.Visible = True
        panelMedia.Visible = False
        panelSN.Visible = False
        cmdCetak.Focus()
        ' sp_createSNRETURJUAL2 runs with the return number and the numbering flag before the
        ' report is shown.
        ExecuteSQLParam("CALL sp_createSNRETURJUAL2(@p0,@p1)", txtFaktur.Text, sNomor)
        ' The user field joins the first three letters of the return's saved USER_NAME and of the
        ' current user, uppercased. For "andi" and "budi" this gives "AND/BUD".
        Dim sUser As String = GetFieldValue("TRETURJUAL2A", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'", "USER_NAME", "").ToString
        ' The report is filtered to this return. The city line reads the city, " , ", the day, the
        ' month name from GetNamaBulan and the year. Paper index 0 selects half continuous form,
        ' any other index full.
        ShowReportRibbon(Application.StartupPath & "\Report\" & sReport, "[NO_FAKTUR] = '" & txtFaktur.Text.Replace("'", "''") & "'",
                         {"sSN", "NamaPerusahaan", "AL1", "AL2", "Telp", "Fax", "sUser", "sKota"},
                         {"", AttributToko.sNama, AttributToko.sAlamat1, AttributToko.sAlamat2, AttributToko.sTelp, AttributToko.sFax,
                          Strings.Left(sUser, 3).ToUpper & "/" & Strings.Left(sUserName, 3).ToUpper, AttributToko.sKota & " , " & dtTgl.DateTime.Day & " " & GetNamaBulan(dtTgl.DateTime.Month) & " " & dtTgl.DateTime.Year},
                         "Print Faktur Retur Service Pelanggan", bPrint, bAdaSN, "", "", Nothing, Nothing, eJTrans.ReturPenjualan2, txtFaktur.Text, TipeCetak = etipeCetak.Struct, GridView1.RowCount,
                         IIf(cboTipeKertas.SelectedIndex = 0, eTipeKertas.HalfContinousForm, eTipeKertas.FullContinousForm), "", "", Nothing)
        ' bPrint is cleared and the return reloaded, so a later preview does not inherit the
        ' printer choice.
        bPrint = False
        RefreshData(txtFaktur.Text)
    End Sub
End Class
