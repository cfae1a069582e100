' Handles the item lines of the purchase-return form: picking an item into the grid, opening the
' serial-number and line-edit dialogs for the focused line, and filtering the grid by item name.
' Every query is assembled as text, with user values passed through SqlText before they are placed
' inside quoted literals. The serial dialog reads module-level sn* variables and rows that were
' staged in IMEITEMP under this session's RANDOM_ID, so both must be set before frmNewSN is shown.
' Changes to the tax rate, other costs or store recompute totals and lookups through HitungTotal,
' SetLookUpGD and GetFieldValue.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmReturPembelian
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Prepares a value for use inside a single-quoted SQL literal by doubling backslashes and
    ''' single quotes, so O'Neil becomes O''Neil and a\b becomes a\\b. Nothing yields an empty
    ''' string, so callers can pass text that was never set.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub PromptBRG()
        ' Acts only while the new-item row has focus; on an existing line the button does nothing.
        ' When stores are in use, the current store code is recorded before the prompt opens.
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
            If bAdaToko Then sAdaToko = txtToko.Text
            ' Lists active items with stock fixed at 0. A TOKO column is appended only in
            ' multi-store mode when the store is not "00". The code below reads sValues by the
            ' position of these columns: 0 NAMA, 2 TRACKING, 6 KODE, 7 KLP, 8 SATUAN.
            sSQL = "SELECT * FROM (SELECT A.NAMA,A.PN,A.TRACKING,0 AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN " & IIf(bMultiToko, IIf(txtToko.Text = "00", "", ",'" & SqlText(txtToko.Text) & "' AS TOKO"), "") & " FROM MBARANG A WHERE A.AKTIF=1) TBA "
            If ShowPromptBarang("Prompt Barang", sSQL, "MBARANG",
                                New String() {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " ", "Toko"}, False,
                                New String() {"NAMA"}, New Integer() {380, 100, 20, 100, 100, 100, 0, 0, 0, 60},
                                New Boolean() {True, False, True, False, True, True, False, False, False, IIf(bAdaToko, True, False)}, False) Then
                bPromptGrid = True
                Dim HargaBeli As Double = 0
                Dim ds As New DataSet
                ' The default price is the most recent price from this supplier for the chosen
                ' item. It is taken from purchases and purchase refunds together, ordered newest
                ' date first, and the first row wins. With no history the price stays 0.
                sSQL = "SELECT * FROM(SELECT A.TGL,B.HARGA FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.SUPP='" & SqlText(txtSupp.Text) & "' AND B.KLP='" & SqlText(sValues(7)) & "' AND KODE='" & SqlText(sValues(6)) & "' "
                sSQL = sSQL & "UNION ALL SELECT A.TGL,B.HARGA FROM TREFUNDBELIA A INNER JOIN TREFUNDBELIB B ON A.NO_NOTA=B.NO_NOTA WHERE A.SUPP='" & SqlText(txtSupp.Text) & "' AND B.KLP='" & SqlText(sValues(7)) & "' AND KODE='" & SqlText(sValues(6)) & "')T1 ORDER BY T1.TGL DESC"
                ds = GetDataSet("TBELIA", sSQL)
                If ds.Tables("TBELIA").Rows.Count > 0 Then HargaBeli = ds.Tables("TBELIA").Rows(0)("HARGA")
                Dim nPoin As Double = 0
                If bAdaPoin Then nPoin = GetFieldValue("MBARANG", "KLP='" & SqlText(sValues(7)) & "' AND KODE='" & SqlText(sValues(6)) & "'", "POIN", "")
                ' The focus is checked again because the prompt dialog may have moved it. On the
                ' new-item row a real row is added, filled and committed with UpdateCurrentRow.
                ' Otherwise the focused row's cells are overwritten and not committed here.
                If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                    bPromptGrid = True
                    GridView1.AddNewRow()
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NAMA"), sValues(0))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TRACKING"), sValues(2))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("KODE"), sValues(6))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("KLP"), sValues(7))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SATUAN"), sValues(8))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("HARGA"), HargaBeli)
                    ' A new line starts at quantity 1 with discount, discount amount, total and
                    ' points all 0.
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("DISC"), "0")
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NILAI_DISC"), "0")
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TOTAL"), "0")
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("QTY"), "1")
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NO_FAKTUR"), txtFaktur.Text)
                    ' The warehouse is the logged-in user's GD from MLOGIN, falling back to GD2 in
                    ' MSYSTEM when that is empty. IIf evaluates every argument, so all three
                    ' lookups run each time.
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("GD"), IIf(GetFieldValue("MLOGIN", "UID='" & SqlText(sUserName) & "'", "GD", "").ToString <> "", GetFieldValue("MLOGIN", "UID='" & SqlText(sUserName) & "'", "GD", "").ToString, GetFieldValue("MSYSTEM", "", "GD2", "").ToString))
                    ' INPOS is looked up with the key "KLP.KODE", so group A1 and code 001 pass
                    ' "A1.001".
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
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("HARGA"), HargaBeli)
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("DISC"), "0")
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NILAI_DISC"), "0")
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TOTAL"), "0")
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("QTY"), "1")
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NO_FAKTUR"), txtFaktur.Text)
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("GD"), IIf(GetFieldValue("MLOGIN", "UID='" & SqlText(sUserName) & "'", "GD", "").ToString <> "", GetFieldValue("MLOGIN", "UID='" & SqlText(sUserName) & "'", "GD", "").ToString, GetFieldValue("MSYSTEM", "", "GD2", "").ToString))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("INPOS"), GetINPOS(sValues(7) & "." & sValues(6)))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("POIN"), "0")
                End If
                ' bPromptGrid stays True while the cells are written and is cleared only after
                ' focus returns to the name column.
                GridView1.FocusedColumn = GridView1.Columns("NAMA")
                bPromptGrid = False
            End If
        End If
    End Sub

    Private Sub reLookNama_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles reLookNama.ButtonClick
        PromptBRG()
    End Sub
    Private Sub reLookNama_KeyDown(sender As Object, e As KeyEventArgs) Handles reLookNama.KeyDown
        If e.KeyCode = Keys.F1 Then
            PromptBRG()
        ElseIf e.Shift And e.KeyCode = Keys.F4 Then
            ExecuteSQL("DELETE FROM IMEITEMP WHERE RANDOM_ID='" & RANDOM_ID & "'")
            sSQL = "INSERT INTO IMEITEMP(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,GD,RANDOM_ID) " & vbCrLf
            sSQL = sSQL & "SELECT RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,0 AS HPP_SN,'' AS GD,'" & RANDOM_ID & "' AS RANDOM_ID FROM TRETURBELIC WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "' ORDER BY RECNUM "
            ExecuteSQL(sSQL)
            bCtrl_F4 = True
            snNota = txtFaktur.Text
            snKLP = ""
            snKode = ""
            snGD = ""
            frmNewSN.Refresh()
            frmNewSN.Text = "Serial Number - Retur Pembelian"
            frmNewSN.sn_Form = frmNewSN.sForm.TRETURBELIC
            frmNewSN.txtNamaBarang.Text = "[Shift + F4]"
            frmNewSN.txtNoFaktur.Text = txtFaktur.Text
            frmNewSN.ShowDialog()
            ' Setting the default form instance to Nothing disposes it, so the next use creates a
            ' fresh dialog without leftover state.
            frmNewSN = Nothing
        End If
    End Sub


    Private Sub txtTerm_EditValueChanged(sender As Object, e As EventArgs) Handles txtTerm.EditValueChanged
        ' The due date is the date in dtTgl2 plus the term in days; a term of 30 moves it 30 days
        ' later.
        dtJTGL.DateTime = dtTgl2.DateTime.AddDays(txtTerm.Value)
    End Sub

    Private Sub txtPpn_LostFocus(sender As Object, e As EventArgs) Handles txtPpn.LostFocus
    End Sub

    Private Sub txtPpnPersen_LostFocus(sender As Object, e As EventArgs) Handles txtPpnPersen.LostFocus
        Dim ds As New DataSet
        ' Tax is based on the line totals saved in TRETURBELIB, not on unsaved grid values. IFNULL
        ' returns 0 when no lines exist, so the row read below is always present. A base of
        ' 1,000,000 at 11 percent gives 110,000.
        ds = GetDataSet("TRETURBELIB", "SELECT IFNULL(SUM(TOTAL),0) AS TOTAL FROM TRETURBELIB WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'")
        Dim nAmount As Double = ds.Tables("TRETURBELIB").Rows(0)("TOTAL")
        txtPpn.Value = nAmount * (txtPpnPersen.Value / 100)
        HitungTotal()
    End Sub

    Private Sub txtLain2_LostFocus(sender As Object, e As EventArgs) Handles txtLain2.LostFocus
        HitungTotal()
    End Sub

    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200},
                      New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' sValues(1) is the KODE column of the branch prompt.
            txtToko.Text = sValues(1)
        End If
    End Sub

    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        ' The warehouse lookup and the displayed store name both follow the store code, so a typed
        ' code updates them the same way a picked one does.
        SetLookUpGD()
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub repSN_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repSN.ButtonClick
        frmSN()
    End Sub
    Private Sub frmSN()
        ' The dialog opens only when the form is editable (the save button is enabled) and a saved
        ' line has focus. iLastRow records that line for later use, and any failure is shown in a
        ' message box.
        Try
            If bDariFormKey Then Exit Sub
            If Not cmdSimpan.Enabled Then Exit Sub
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
            iLastRow = GridView1.FocusedRowHandle
            Dim strKLP As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
            Dim strKODE As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
            Dim strGD As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
            Dim strTracking As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
            Dim sRecnum As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
            txtRecnum.Text = sRecnum
            ' These sn* values carry the line's price, document number, item and warehouse to the
            ' serial form.
            snHarga = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")
            snNota = txtFaktur.Text
            snKLP = strKLP
            snKode = strKODE
            snGD = strGD
            If bDariForm Then
                bDariForm = False
                bDariFormKey = False
            End If
            ' Only items with TRACKING "1" carry serials. For them, only this line's serials
            ' (matched by RECNUM_BARANG to the line's RECNUM) are staged, and bCtrl_F4 False marks
            ' single-line mode for the dialog.
            If strTracking = "1" Then
                ExecuteSQL("DELETE FROM IMEITEMP WHERE RANDOM_ID='" & RANDOM_ID & "'")
                sSQL = "INSERT INTO IMEITEMP(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,GD,RANDOM_ID) " & vbCrLf
                sSQL = sSQL & "SELECT RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,0 AS HPP_SN,'' AS GD,'" & RANDOM_ID & "' AS RANDOM_ID FROM TRETURBELIC WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "' AND RECNUM_BARANG='" & SqlText(sRecnum) & "' ORDER BY RECNUM "
                ExecuteSQL(sSQL)
                bCtrl_F4 = False
                frmNewSN.Refresh()
                frmNewSN.sRecnuMBARANG = sRecnum
                frmNewSN.Text = "Serial Number - Retur Beli"
                frmNewSN.sn_Form = frmNewSN.sForm.TRETURBELIC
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

    Private Sub frmEdit()
        Try
            If bDariFormKey Then Exit Sub
            If Not cmdSimpan.Enabled Then Exit Sub
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
            iLastRow = GridView1.FocusedRowHandle
            ' The focused line is copied into the edit form's sEdit as strings, and sEditForm
            ' tells the dialog the line belongs to TRETURBELIB. The same guards as the serial
            ' dialog apply.
            With frmEditTransaksi.sEdit
                frmEditTransaksi.sEditForm = frmEditTransaksi.sForm.TRETURBELIB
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
        ' The focused row is recorded before DeleteGrid runs.
        iLastRow = GridView1.FocusedRowHandle
        DeleteGrid()
    End Sub
    Private Sub GridView1_ShownEditor(sender As Object, e As EventArgs) Handles GridView1.ShownEditor
        Dim view As BaseView = CType(sender, BaseView)
        ' Lookup editors in the grid drop their list open as soon as they are activated, saving a
        ' click.
        If TypeOf view.ActiveEditor Is LookUpEdit Then
            CType(view.ActiveEditor, LookUpEdit).ShowPopup()
        End If
    End Sub
    Private Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearch.KeyDown
        ' Enter moves focus to the grid. Escape clears the filter, reloads all lines and hides the
        ' search panel.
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

    Private Sub txtSearch_EditValueChanged(sender As Object, e As EventArgs) Handles txtSearch.EditValueChanged
        ' Filters lines whose name contains the typed text, using the same escaping as SqlText.
        ' Typing sam appends AND NAMA LIKE '%sam%'.
        RefreshGrid(txtFaktur.Text, "AND NAMA LIKE '%" & txtSearch.Text.Replace("\", "\\").Replace("'", "''") & "%'")
    End Sub

    Private Sub GridView1_RowCellClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles GridView1.RowCellClick
        iLastRow = GridView1.FocusedRowHandle
        ' Clicking a saved line shows its RECNUM and loads that line's serials. The new-item row
        ' is skipped because it has no RECNUM yet.
        If Not GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
            txtRecnum.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
            RefreshGridSN(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString)
        End If

    End Sub

    ''' <summary>Moving to another saved line shows its serials, as a click on it does.</summary>
    Private Sub GridView1_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridView1.FocusedRowChanged
        ' Negative handles, such as group rows or an empty grid, have no RECNUM to read.
        If GridView1.FocusedRowHandle < 0 OrElse GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        txtRecnum.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
        RefreshGridSN(txtRecnum.Text)
    End Sub

    Private Sub repEdit_KeyDown(sender As Object, e As KeyEventArgs) Handles repEdit.KeyDown
        ' Ctrl+Enter on the button cell works as a click. The serial and delete buttons below
        ' follow the same pattern.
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

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
    End Sub
End Class
