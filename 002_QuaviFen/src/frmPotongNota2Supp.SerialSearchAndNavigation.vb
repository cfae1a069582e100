' Runs the detail grid and search panel of the supplier nota-cut form: branch lookup, live name
' filtering, row buttons for serial numbers, spare parts, price editing and deletion, quantity
' reconciliation and previous/next paging between documents. Most row actions read GridView1's
' focused row. They first check that cmdSimpan is enabled and that the focused row is not the
' new-item row. Search and reconciliation build SQL text with SqlText-escaped values and reload
' the grid through RefreshGrid for the nota in txtFaktur. Form-level fields such as iLastRow,
' bDariFormKey and bDariNavigasi carry state between these handlers.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports System.Data
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class frmPotongNota2Supp
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Deklarasi Variabel"
#End Region

    ''' <summary>
    ''' Escapes a value for use inside a single-quoted SQL literal by doubling backslashes and then
    ''' single quotes, so a'b\c becomes a''b\\c.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        Return Replace(Replace(sValue, "\", "\\"), "'", "''")
    End Function

    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' Shows a branch picker over MCABANG with name, code and address columns; only a confirmed
        ' choice changes txtToko.
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", _
                "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, _
                ModuleProject.eJTrans.Master, "", "") = True Then
            ' Setting the text raises txtToko_EditValueChanged, which fills in the branch name.
            txtToko.Text = sValues(1)
        End If
    End Sub

    Private Sub txtToko_EditValueChanged(sender As Object, e As System.EventArgs) Handles txtToko.EditValueChanged
        ' Looks up NAMA for the typed code on every change and passes an empty default to
        ' GetFieldValue for codes that match no branch.
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub repSN_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repSN.ButtonClick
        frmSN()
    End Sub
    ''' <summary>
    ''' Copies the focused row's nota, group, code, warehouse, price and old price into the
    ''' form-level sn fields after three guards, and records the row in iLastRow. A null price makes
    ''' CDbl throw, and the Catch shows that error in a message box.
    ''' </summary>
    Private Sub frmSN()
        Try
            If bDariFormKey = True Then Exit Sub
            If cmdSimpan.Enabled = False Then
                Exit Sub
            End If
            ' The new-item row holds no saved values to read.
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then Exit Sub
            iLastRow = GridView1.FocusedRowHandle
            Dim sTraking As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString

            snNota = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NO_NOTA").ToString
            snKLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
            snKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
            snGD = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
            snHarga = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA"))
            snHargaLama = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA_LAMA"))
            Dim sRecNumBarang As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString

            ' Both flags are cleared together, but only when bDariForm was set.
            If bDariForm = True Then
                bDariForm = False
                bDariFormKey = False
            End If

            GridView1.Focus()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)

        End Try
    End Sub

    Private Sub repDelete_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
        DeleteGrid()
    End Sub

    Private Sub GridView1_ShownEditor(sender As Object, e As System.EventArgs) Handles GridView1.ShownEditor
        Dim View As DevExpress.XtraGrid.Views.Base.BaseView = CType(sender, DevExpress.XtraGrid.Views.Base.BaseView)
        If TypeOf View.ActiveEditor Is DevExpress.XtraEditors.LookUpEdit Then
            ' Opens lookup dropdowns as soon as their cell editor appears, so the list shows
            ' without an extra click.
            CType(View.ActiveEditor, DevExpress.XtraEditors.LookUpEdit).ShowPopup()
        End If
    End Sub

    Private Sub txtSearch_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        ' Enter keeps the current filter and moves into the grid; Escape clears it, reloads
        ' unfiltered and hides the panel.
        If e.KeyCode = Keys.Enter Then
            grdGrid.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            ' Clearing a non-empty text also fires txtSearch_EditValueChanged, which reloads with
            ' LIKE '%%' before the explicit unfiltered reload.
            txtSearch.Text = ""
            RefreshGrid(txtFaktur.Text, "")
            panelSearch.Visible = False
        End If
    End Sub

    Private Sub PictureEdit2_Click(sender As System.Object, e As System.EventArgs) Handles PictureEdit2.Click
        ' Clear button: resets the filter but keeps the panel open and the cursor in the search
        ' box.
        txtSearch.Text = ""
        RefreshGrid(txtFaktur.Text, "")
        txtSearch.Focus()
    End Sub

    Private Sub PictureEdit1_Click(sender As System.Object, e As System.EventArgs) Handles PictureEdit1.Click
        ' Close button: hides the panel and drops the filter.
        panelSearch.Visible = False
        txtSearch.Text = ""
        RefreshGrid(txtFaktur.Text, "")
    End Sub

    Private Sub txtSearch_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtSearch.EditValueChanged
        ' Each edit reloads the grid with an extra condition starting with AND; typing usb gives
        ' AND NAMA LIKE '%usb%'.
        RefreshGrid(txtFaktur.Text, "AND NAMA LIKE '%" & SqlText(txtSearch.Text) & "%'")
    End Sub

    Private Sub GridView1_RowCellClick(sender As System.Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles GridView1.RowCellClick
        ' Remembers the clicked row in iLastRow.
        iLastRow = GridView1.FocusedRowHandle
    End Sub

    Private Sub repSN_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles repSN.KeyDown
        ' In VB the comparison binds tighter than And, so this is Ctrl held together with Enter,
        ' the keyboard form of the serial button.
        If e.Control And e.KeyCode = Keys.Enter Then
            frmSN()
        End If
    End Sub

    Private Sub repDelete_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles repDelete.KeyDown
        ' Records the row before DeleteGrid runs.
        If e.Control And e.KeyCode = Keys.Enter Then
            iLastRow = GridView1.FocusedRowHandle
            DeleteGrid()
        End If
    End Sub

    Private Sub rbTipe_SelectedIndexChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub dTBELI_d_EditValueChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub dtTgl_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles dtTgl.EditValueChanged

    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick

    End Sub

    ''' <summary>
    ''' For the current nota, visits each TPOTONGNOTA1B line with TRACKING=1 and gets the SN count
    ''' for it from TPOTONGNOTA1C by RECNUM_BARANG. Where the stored QTY differs, it rewrites QTY
    ''' and TOTAL. Example: 3 serials with HARGA_LAMA 100 and HARGA 80 give QTY=3 and
    ''' TOTAL=3*(100-80)=60.
    ''' </summary>
    Private Sub CekQtyT1()
        ' Without a nota number there is nothing to reconcile.
        If txtFaktur.Text = "" Then Exit Sub
        Dim sKLP As String = "" : Dim sKode As String = "" : Dim sRecnumBarang As String = ""
        Dim dQtyT1 As Double = 0 : Dim dQtyT2 As Double = 0
        Dim dThrough As Double = 0

        sSQL = "SELECT * FROM TPOTONGNOTA1B WHERE NO_NOTA='" & SqlText(txtFaktur.Text) & "' AND TRACKING=1"
        Dim ds As New DataSet
        ds = GetDataSet("TPOTONGNOTA1B", sSQL)
        If ds.Tables("TPOTONGNOTA1B").Rows.Count > 0 Then
            For i As Integer = 0 To ds.Tables("TPOTONGNOTA1B").Rows.Count - 1
                sRecnumBarang = ds.Tables("TPOTONGNOTA1B").Rows(i).Item("RECNUM").ToString
                sKLP = ds.Tables("TPOTONGNOTA1B").Rows(i).Item("KLP").ToString
                sKode = ds.Tables("TPOTONGNOTA1B").Rows(i).Item("KODE").ToString
                dQtyT1 = GetFieldCount("TPOTONGNOTA1C", "NO_NOTA='" & SqlText(txtFaktur.Text) & "' AND RECNUM_BARANG='" & SqlText(sRecnumBarang) & "'", "SN")

                dThrough = CDbl(ds.Tables("TPOTONGNOTA1B").Rows(i).Item("HARGA")) * dQtyT1

                'jika qty tidak sama maka lakukan update qty
                If CDbl(ds.Tables("TPOTONGNOTA1B").Rows(i).Item("QTY")) <> dQtyT1 Then
                    ' TOTAL is computed by the database from the line's own stored prices, so only
                    ' the count is inserted as text.
                    sSQL = "UPDATE TPOTONGNOTA1B SET QTY=" & dQtyT1 & ",TOTAL=" & dQtyT1 & "*(HARGA_LAMA-HARGA)" & _
                            " WHERE NO_NOTA='" & SqlText(txtFaktur.Text) & "' AND RECNUM='" & SqlText(sRecnumBarang) & "'"
                    ExecuteSQL(sSQL)
                    ' The grid is reloaded after each changed line, not once at the end.
                    RefreshGrid(txtFaktur.Text, "")
                End If
            Next
        End If
    End Sub

    Private Sub cmdNext_Click(sender As System.Object, e As System.EventArgs) Handles cmdNext.Click
        ' Asks for the document after the current number; an empty result leaves the form
        ' unchanged.
        Dim sFaktur As String = GetFakturFromNavigation(Trans.TPOTONGNOTA1A, txtFaktur.Text, True)
        If sFaktur <> "" Then
            ' bDariNavigasi is true only while RefreshData loads the new document.
            bDariNavigasi = True
            RefreshData(sFaktur)
            bDariNavigasi = False
        End If
    End Sub

    Private Sub cmdPrev_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrev.Click
        ' Same as cmdNext but with False, which requests the previous document.
        Dim sFaktur As String = GetFakturFromNavigation(Trans.TPOTONGNOTA1A, txtFaktur.Text, False)
        If sFaktur <> "" Then
            bDariNavigasi = True
            RefreshData(sFaktur)
            bDariNavigasi = False
        End If
    End Sub

    Private Sub SimpleButton12_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton12.Click
        ' Toolbar equivalent of the serial button in the grid.
        frmSN()
    End Sub

    Private Sub SimpleButton10_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton10.Click
        ' Toolbar equivalent of the delete button in the grid.
        DeleteGrid()
    End Sub

    Private Sub GridView1_ShowingEditor(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles GridView1.ShowingEditor
        ' Blocks editing of QTY on tracked rows, whose quantity CekQtyT1 sets from the serial
        ' count. The new-item row stays editable.
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then Exit Sub
        If GridView1.FocusedColumn.FieldName = "QTY" Then
            If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub GridView1_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Dim cColumn As DevExpress.XtraGrid.Columns.GridColumn = e.Column
        ' Shows a 1-based number with a dot, so list index 4 displays 5.; a negative index shows
        ' the grid's row count instead.
        If cColumn.Name = "ROW_NO" Then
            If e.ListSourceRowIndex >= 0 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
            Else
                e.DisplayText = GridView1.RowCount.ToString & "."
            End If
        End If
    End Sub

    Private Sub reLookNama_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles reLookNama.KeyPress
        ' Discards every typed character, so the name lookup changes only through its dropdown.
        e.Handled = True
    End Sub

    Private Sub GridView1_GotFocus(sender As System.Object, e As System.EventArgs) Handles GridView1.GotFocus

    End Sub

    Private Sub repEditHarga_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repEditHarga.ButtonClick
        ' Uses the same guards as frmSN but does not check bDariFormKey.
        If cmdSimpan.Enabled = False Then Exit Sub
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then Exit Sub
        ' Opens the price editor in a one-price layout: id 3, the row's serial, name and record
        ' number, and NILAI_RETUR as the only value, labelled Nilai. The second price field and
        ' its labels are hidden. NILAI_RETUR goes through Double to Decimal for the editor's
        ' Value.
        With frmEditHargaReturService
            .txtID.Text = "3"
            .txtTransaksi.Text = "Potong Nota Supplier"
            .txtFaktur.Text = txtFaktur.Text
            .txtIMEIRetur.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "SN").ToString
            .txtNamaBarang.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
            .txtRecnum.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
            .txtHarga1.Value = CDec(CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NILAI_RETUR")))
            .lblHarga1.Text = "Nilai"
            .lblHarga2.Visible = False
            .lblTitik2.Visible = False
            .txtHarga2.Visible = False
            .ShowDialog()
        End With
    End Sub

    Private Sub repSP_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repSP.ButtonClick
        frmSP()
    End Sub

    ''' <summary>
    ''' Uses the same guards as frmSN. It then passes the nota, the focused row's serial, name and
    ''' RECNUM, and the table name TPOTONGNOTA1 to frmInputSparePart. That form is shown modally,
    ''' and focus returns to the grid after it closes. Any error is shown in a message box.
    ''' </summary>
    Private Sub frmSP()
        Try
            If bDariFormKey = True Then Exit Sub
            If cmdSimpan.Enabled = False Then
                Exit Sub
            End If
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then Exit Sub
            iLastRow = GridView1.FocusedRowHandle
            Dim sKLP As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
            Dim sKode As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
            Dim sGD As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
            Dim sRecnumBarang As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString

            With frmInputSparePart
                .txtFaktur.Text = txtFaktur.Text
                .txtImeiGanti.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "SN").ToString
                .txtNamaBarangGanti.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
                .txtTable.Text = "TPOTONGNOTA1"
                .txtRecnum.Text = sRecnumBarang
                .ShowDialog()
            End With
            GridView1.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)

        End Try
    End Sub
End Class
