' Handles the row-level actions, search box, branch prompt and record navigation of the
' frmTerimaUangSupplier form, all working on the current NO_NOTA in txtFaktur and the lines shown
' in GridView1. Row actions run only while cmdSimpan is enabled and never on the grid's new-item
' row, and each one records the focused row in iLastRow before doing its work. The SN and
' spare-part actions share the bDariFormKey and bDariForm flags: a pending bDariFormKey makes them
' return at once. Search, navigation and quantity reconciliation all reload data through
' RefreshGrid or RefreshData.
Imports QuaviFen.ModuleProject.Trans
Imports QuaviFen.ModulGlobal
Imports QuaviFen.ModuleProject
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports MySql.Data.MySqlClient

Partial Public Class frmTerimaUangSupplier
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Prompt Cabang"
    Private Sub txtToko_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' The prompt lists MCABANG as NAMA, KODE, AL1, and sValues(1) is read as the branch code,
        ' the second of those columns. txtToko is changed only when ShowPrompt returns True.
        If ModulGlobal.ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtToko.Text = ModulGlobal.sValues(1)
        End If
    End Sub

    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        ' Every change to the code, whether typed or set by the prompt, looks up NAMA in MCABANG
        ' again. The typed text is passed through EscapeString so that a quote in it cannot end
        ' the KODE literal early.
        txtNamaToko.Text = BELREVEX.CELLULAR.GetFieldValue("MCABANG", "KODE='" & MySqlHelper.EscapeString(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub
#End Region

#Region "Pilih SN Handphone"
    Private Sub repSN_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repSN.ButtonClick
        frmSN()
    End Sub

    ''' <summary>
    ''' Reads the focused line's NO_NOTA, KLP, KODE, GD, HARGA and HARGA_LAMA into the form-level
    ''' sn* fields, then returns focus to the grid. Any exception is shown in a message box instead
    ''' of being raised to the caller.
    ''' </summary>
    Private Sub frmSN()
        Try
            ' While bDariFormKey is set, the call does nothing, and the flags below are not
            ' cleared either.
            If bDariFormKey Then
                Exit Sub
            End If

            If Not cmdSimpan.Enabled Then Exit Sub
            ' The new-item row has no stored RECNUM or NO_NOTA to read.
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub

            iLastRow = GridView1.FocusedRowHandle

            Dim sTRACKING As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
            snNota = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NO_NOTA").ToString
            snKLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
            snKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
            snGD = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
            ' HARGA and HARGA_LAMA are kept as the raw cell objects, without conversion.
            snHarga = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")
            snHargaLama = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA_LAMA")
            Dim sRecnum As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString

            ' Both flags are cleared only after the row values have been captured, so the next
            ' call runs normally.
            If bDariForm Then
                bDariForm = False
                bDariFormKey = False
            End If

            GridView1.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub repDelete_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
        DeleteGrid()
    End Sub
#End Region

    Private Sub GridView1_ShownEditor(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView1.ShownEditor
        Dim View As BaseView = CType(sender, BaseView)
        ' Lookup editors open their dropdown as soon as they appear, which saves the user an extra
        ' click.
        If TypeOf View.ActiveEditor Is DevExpress.XtraEditors.LookUpEdit Then
            DirectCast(View.ActiveEditor, DevExpress.XtraEditors.LookUpEdit).ShowPopup()
        End If
    End Sub

    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Enter Then
            grdGrid.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            txtSearch.Text = ""
            RefreshGrid(txtFaktur.Text, "")
            panelSearch.Visible = False
        End If
    End Sub

    Private Sub PictureEdit2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureEdit2.Click
        ' Clears the search but leaves the panel open and returns focus to the box for a new
        ' query. PictureEdit1 does the same but closes the panel.
        txtSearch.Text = ""
        RefreshGrid(txtFaktur.Text, "")
        txtSearch.Focus()
    End Sub

    Private Sub PictureEdit1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureEdit1.Click
        panelSearch.Visible = False
        txtSearch.Text = ""
        RefreshGrid(txtFaktur.Text, "")
    End Sub

    Private Sub txtSearch_EditValueChanged(sender As Object, e As EventArgs) Handles txtSearch.EditValueChanged
        ' Each edit reloads the grid with an extra SQL fragment. Typing ab gives "AND NAMA LIKE
        ' '%ab%'".
        RefreshGrid(txtFaktur.Text, "AND NAMA LIKE '%" & MySqlHelper.EscapeString(txtSearch.Text) & "%'")
    End Sub

    Private Sub GridView1_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles GridView1.RowCellClick
        iLastRow = GridView1.FocusedRowHandle
    End Sub

    Private Sub repSN_KeyDown(sender As Object, e As KeyEventArgs) Handles repSN.KeyDown
        ' Ctrl+Enter runs the same action as the editor's button, so it can be used from the
        ' keyboard.
        If e.Control And e.KeyCode = Keys.Enter Then
            frmSN()
        End If
    End Sub

    Private Sub repDelete_KeyDown(sender As Object, e As KeyEventArgs) Handles repDelete.KeyDown
        If e.Control And e.KeyCode = Keys.Enter Then
            ' The focused row is recorded before DeleteGrid runs, as the SN and spare-part actions
            ' also do.
            iLastRow = GridView1.FocusedRowHandle
            DeleteGrid()
        End If
    End Sub

    Private Sub rbTipe_SelectedIndexChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub dTBELI_d_EditValueChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub dtTgl_EditValueChanged(sender As Object, e As EventArgs) Handles dtTgl.EditValueChanged

    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
    End Sub

    ''' <summary>
    ''' Brings QTY back in line with the serial numbers on record. For each TRACKING=1 line of the
    ''' current NO_NOTA, it counts the SN rows in TTERIMAUANGC whose RECNUM_BARANG equals the line's
    ''' RECNUM. When that count differs from the stored QTY, QTY is set to the count and TOTAL to
    ''' count*(HARGA_LAMA-HARGA). For example, 3 SN rows with HARGA_LAMA 100000 and HARGA 90000 give
    ''' QTY 3 and TOTAL 30000.
    ''' </summary>
    Private Sub CekQtyT1()
        ' With no NO_NOTA loaded, there are no lines to check.
        If txtFaktur.Text = "" Then Exit Sub
        Dim sKLP As String = ""
        Dim sKode As String = ""
        Dim dQty As Double = 0
        Dim dTotal As Double = 0
        Dim dHarga As Double = 0
        Dim sRecnum As String = ""

        sSQL = "SELECT * FROM TTERIMAUANGB WHERE NO_NOTA='" & MySqlHelper.EscapeString(txtFaktur.Text) & "' AND TRACKING=1"
        Dim ds As New DataSet
        ds = GetDataSet("TTERIMAUANGB", sSQL)

        If ds.Tables("TTERIMAUANGB").Rows.Count > 0 Then
            For i As Integer = 0 To ds.Tables("TTERIMAUANGB").Rows.Count - 1
                sRecnum = ds.Tables("TTERIMAUANGB").Rows(i).Item("RECNUM").ToString
                sKLP = ds.Tables("TTERIMAUANGB").Rows(i).Item("KLP").ToString
                sKode = ds.Tables("TTERIMAUANGB").Rows(i).Item("KODE").ToString

                dQty = GetFieldCount("TTERIMAUANGC", "NO_NOTA='" & MySqlHelper.EscapeString(txtFaktur.Text) & "' AND RECNUM_BARANG='" & MySqlHelper.EscapeString(sRecnum) & "'", "SN")
                dTotal = CDbl(ds.Tables("TTERIMAUANGB").Rows(i).Item("HARGA")) * dQty

                If CDbl(ds.Tables("TTERIMAUANGB").Rows(i).Item("QTY")) <> dQty Then
                    ' TOTAL is computed by the database from the stored HARGA_LAMA and HARGA
                    ' columns, not from the grid values. The grid is reloaded after each line that
                    ' changes.
                    sSQL = "UPDATE TTERIMAUANGB SET QTY=" & dQty & ",TOTAL=" & dQty & "*(HARGA_LAMA-HARGA) WHERE NO_NOTA='" & MySqlHelper.EscapeString(txtFaktur.Text) & "' AND RECNUM='" & MySqlHelper.EscapeString(sRecnum) & "'"
                    ExecuteSQL(sSQL)
                    RefreshGrid(txtFaktur.Text, "")
                End If
            Next
        End If
    End Sub

    Private Sub cmdNext_Click(sender As Object, e As EventArgs) Handles cmdNext.Click
        ' True asks for the next NO_NOTA and False for the previous one. An empty result leaves
        ' the current record unchanged.
        Dim sFaktur As String = GetFakturFromNavigation(Trans.TTERIMAUANGA, txtFaktur.Text, True)
        If sFaktur <> "" Then
            ' bDariNavigasi is True only while RefreshData runs, so code reached during that
            ' reload can tell it came from navigation.
            bDariNavigasi = True
            RefreshData(sFaktur)
            bDariNavigasi = False
        End If
    End Sub

    Private Sub cmdPrev_Click(sender As Object, e As EventArgs) Handles cmdPrev.Click
        Dim sFaktur As String = GetFakturFromNavigation(Trans.TTERIMAUANGA, txtFaktur.Text, False)
        If sFaktur <> "" Then
            bDariNavigasi = True
            RefreshData(sFaktur)
            bDariNavigasi = False
        End If
    End Sub

    Private Sub SimpleButton12_Click(sender As Object, e As EventArgs) Handles SimpleButton12.Click
        frmSN()
    End Sub

#Region "Delete Grid"
    Private Sub SimpleButton10_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SimpleButton10.Click
        DeleteGrid()
    End Sub
#End Region

    Private Sub GridView1_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles GridView1.ShowingEditor
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub

        ' On TRACKING "1" lines, QTY cannot be edited, because CekQtyT1 sets it from the count of
        ' SN rows.
        If GridView1.FocusedColumn.FieldName = "QTY" Then
            Dim STRACKING As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
            If STRACKING = "1" Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub GridView1_CustomColumnDisplayText(sender As Object, e As CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Dim column As DevExpress.XtraGrid.Columns.GridColumn = e.Column
        If column.Name = "ROW_NO" Then
            ' Data rows are numbered from their list-source index, so index 0 shows "1.". A
            ' negative index shows the view's RowCount instead, so 12 rows give "12.".
            If e.ListSourceRowIndex >= 0 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString() & "."
            Else
                e.DisplayText = GridView1.RowCount.ToString & "."
            End If
        End If
    End Sub

    Private Sub reLookNama_KeyPress(sender As Object, e As KeyPressEventArgs) Handles reLookNama.KeyPress
        ' Every typed character is discarded, so a value can be chosen only from the editor's
        ' list.
        e.Handled = True
    End Sub

    Private Sub GridView1_GotFocus(sender As Object, e As EventArgs) Handles GridView1.GotFocus
    End Sub

    Private Sub repEditHarga_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repEditHarga.ButtonClick
        If Not cmdSimpan.Enabled Then Exit Sub
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub

        ' Opens the shared edit dialog for this transaction with ID "5", the current NO_NOTA and
        ' the focused line's SN, NAMA, RECNUM and NILAI_RETUR. Only one value field is used, so
        ' the second price label, separator and input are hidden. ShowDialog makes the dialog
        ' modal.
        With frmEditHargaReturService
            .txtID.Text = "5"
            .txtTransaksi.Text = "Terima Uang Service"
            .txtFaktur.Text = txtFaktur.Text
            .txtIMEIRetur.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "SN").ToString
            .txtNamaBarang.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
            .txtRecnum.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
            .txtHarga1.Value = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NILAI_RETUR"))
            .lblHarga1.Text = "Nilai"
            .lblHarga2.Visible = False
            .lblTitik2.Visible = False
            .txtHarga2.Visible = False
            .ShowDialog()
        End With
    End Sub

#Region "Input SparePart"
    Private Sub repSP_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repSP.ButtonClick
        frmSP()
    End Sub

    ''' <summary>
    ''' Opens frmInputSparePart for the focused line, using the same gating and error display as
    ''' frmSN. The dialog receives the NO_NOTA, the line's SN, NAMA and RECNUM, and the table name
    ''' "TTERIMAUANG". Focus returns to the grid after the modal dialog closes.
    ''' </summary>
    Private Sub frmSP()
        Try
            If bDariFormKey Then
                Exit Sub
            End If

            If Not cmdSimpan.Enabled Then Exit Sub
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub

            iLastRow = GridView1.FocusedRowHandle

            Dim sKLP As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
            Dim sKode As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
            Dim sGD As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
            Dim sRecnum As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString

            With frmInputSparePart
                .txtFaktur.Text = txtFaktur.Text
                .txtImeiGanti.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "SN").ToString
                .txtNamaBarangGanti.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
                .txtTable.Text = "TTERIMAUANG"
                .txtRecnum.Text = sRecnum
                .ShowDialog()
            End With
            GridView1.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub repSP_KeyDown(sender As Object, e As KeyEventArgs) Handles repSP.KeyDown
        ' Ctrl+Enter is the keyboard route to the spare-part dialog, matching repSN_KeyDown.
        If e.Control And e.KeyCode = Keys.Enter Then
            frmSP()
        End If
    End Sub
#End Region

End Class
