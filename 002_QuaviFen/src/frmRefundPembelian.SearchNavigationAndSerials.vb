' Runs the line-item side of a purchase refund form: editing, deleting and searching the item
' grid, moving to the next or previous refund, and loading the serial numbers of the clicked line
' into a second grid. The item grid is always reloaded through RefreshGrid with the current nota
' and an optional SQL fragment. Handlers record the focused row in the shared iLastRow before
' editing or deleting. CekQtyT1 makes each tracked line's quantity equal to its serial count, and
' the navigation buttons raise bDariNavigasi only while RefreshData runs.
Imports MySql.Data.MySqlClient
Imports BELREVEX

Partial Public Class frmRefundPembelian
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Copies the focused row into frmEditTransaksi.sEdit and opens that dialog modally. The
    ''' dialog's HARGA takes the grid's HARGA_LAMA column, its DISC takes the grid's HARGA column,
    ''' and NILAI_DISC is fixed at 0.
    ''' </summary>
    Private Sub frmEdit()
        Try
            If bDariFormKey Then Exit Sub
            ' Editing is only allowed while the save button is enabled.
            If Not cmdSimpan.Enabled Then Exit Sub
            ' The grid's new-item row has no stored values to copy, so it is skipped.
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
            iLastRow = GridView1.FocusedRowHandle
            With frmEditTransaksi.sEdit
                ' Tells the shared dialog which table the values belong to, so it can handle this
                ' refund's detail rows.
                frmEditTransaksi.sEditForm = frmEditTransaksi.sForm.TREFUNDBELIB
                .FAKTUR = txtNota.Text
                .KLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
                .KODE = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
                .PERINCIAN = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
                .GUDANG = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
                .QTY = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY").ToString
                .HARGA = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA_LAMA").ToString
                .DISC = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA").ToString
                .NILAI_DISC = 0
                .TOTAL = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TOTAL").ToString
                .RECNUM = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
            End With
            ' Both flags are cleared before the dialog opens, so the next call from the same
            ' source is not blocked by the bDariFormKey check above.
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

    Private Sub repDelete_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
        DeleteGrid()
    End Sub

    ''' <summary>
    ''' Opens a lookup's dropdown as soon as its editor appears, so the user does not need an extra
    ''' click.
    ''' </summary>
    Private Sub GridView1_ShownEditor(sender As Object, e As EventArgs) Handles GridView1.ShownEditor
        Dim view As DevExpress.XtraGrid.Views.Base.BaseView = CType(sender, DevExpress.XtraGrid.Views.Base.BaseView)
        If TypeOf view.ActiveEditor Is DevExpress.XtraEditors.LookUpEdit Then
            CType(view.ActiveEditor, DevExpress.XtraEditors.LookUpEdit).ShowPopup()
        End If
    End Sub

    Private Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearch.KeyDown
        ' Enter sends the user from the search box into the filtered grid. Escape clears the
        ' search, reloads every line of the nota and hides the search panel.
        If e.KeyCode = Keys.Enter Then
            grdGrid.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            txtSearch.Text = ""
            RefreshGrid(txtNota.Text, "")
            panelSearch.Visible = False
        End If
    End Sub

    Private Sub PictureEdit2_Click(sender As Object, e As EventArgs) Handles PictureEdit2.Click
        txtSearch.Text = ""
        RefreshGrid(txtNota.Text, "")
        txtSearch.Focus()
    End Sub

    Private Sub PictureEdit1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureEdit1.Click
        panelSearch.Visible = False
        txtSearch.Text = ""
        RefreshGrid(txtNota.Text, "")
    End Sub

    Private Sub txtSearch_EditValueChanged(sender As Object, e As EventArgs) Handles txtSearch.EditValueChanged
        ' Reloads on each keystroke. The text is escaped and wrapped in wildcards, so typing "bol"
        ' adds AND NAMA LIKE '%bol%' and matches "bol" anywhere in the name. The fragment starts
        ' with AND so it can extend an existing condition.
        RefreshGrid(txtNota.Text, "AND NAMA LIKE '%" & MySqlHelper.EscapeString(txtSearch.Text) & "%'")
    End Sub

    ''' <summary>
    ''' Shows the serials of the clicked line in the second grid, keyed by the line's RECNUM.
    ''' </summary>
    Private Sub GridView1_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles GridView1.RowCellClick
        iLastRow = GridView1.FocusedRowHandle
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        RefreshGridSN(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString)
    End Sub

    Private Sub repEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles repEdit.KeyDown
        ' Ctrl+Enter on a cell button does the same as clicking it.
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
            ' Unlike the button-click path, the keyboard path records the focused row before
            ' deleting.
            iLastRow = GridView1.FocusedRowHandle
            DeleteGrid()
        End If
    End Sub

    Private Sub rbTipe_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbTipe.SelectedIndexChanged
    End Sub

    Private Sub dTBELI_d_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dTBELI_d.EditValueChanged
    End Sub

    Private Sub dtTgl_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtTgl.EditValueChanged
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
    End Sub

    ''' <summary>
    ''' For every tracked line (TRACKING=1) of the current nota, counts that line's rows in
    ''' TREFUNDBELIC. If the line's QTY differs from that count, it rewrites QTY and recomputes
    ''' TOTAL as count × (HARGA_LAMA − HARGA). Example: with HARGA_LAMA 10000, HARGA 2000, QTY 2 and
    ''' 3 serial rows, QTY becomes 3 and TOTAL becomes 24000.
    ''' </summary>
    Private Sub CekQtyT1()
        Dim sKode As String = ""
        Dim sKlp As String = ""
        Dim dQty As Double = 0
        Dim dTotal As Double = 0
        Dim dQtyE As Double = 0
        Dim sRecnum As String = ""

        ' Without a nota there are no lines to check.
        If txtNota.Text = "" Then Exit Sub

        sSQL = "SELECT * FROM TREFUNDBELIB WHERE NO_NOTA='" & MySqlHelper.EscapeString(txtNota.Text) & "' AND TRACKING=1"
        Dim ds As New DataSet
        ds = GetDataSet("TREFUNDBELIB", sSQL)
        If ds.Tables("TREFUNDBELIB").Rows.Count > 0 Then
            For i As Integer = 0 To ds.Tables("TREFUNDBELIB").Rows.Count - 1
                sRecnum = ds.Tables("TREFUNDBELIB").Rows(i).Item("RECNUM").ToString
                sKlp = ds.Tables("TREFUNDBELIB").Rows(i).Item("KLP").ToString
                sKode = ds.Tables("TREFUNDBELIB").Rows(i).Item("KODE").ToString
                ' Serial rows are matched on both the nota and the line's RECNUM, through the
                ' RECNUM_BARANG column.
                dQtyE = GetFieldCount("TREFUNDBELIC", "NO_NOTA='" & MySqlHelper.EscapeString(txtNota.Text) & "' AND RECNUM_BARANG='" & sRecnum & "'", "SN")
                dTotal = CDbl(ds.Tables("TREFUNDBELIB").Rows(i).Item("HARGA")) * dQtyE
                If CDbl(ds.Tables("TREFUNDBELIB").Rows(i).Item("QTY")) <> dQtyE Then
                    sSQL = "UPDATE TREFUNDBELIB SET QTY=" & dQtyE & ",TOTAL=" & dQtyE & "*(HARGA_LAMA-HARGA) " & _
                            "WHERE " & _
                            "NO_NOTA='" & MySqlHelper.EscapeString(txtNota.Text) & "' AND " & _
                            "RECNUM='" & sRecnum & "'"
                    ExecuteSQL(sSQL)
                    ' The grid is reloaded after each corrected line, so it shows the new
                    ' quantities.
                    RefreshGrid(txtNota.Text, "")
                End If
            Next
        End If
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        ' True asks for the next refund and False for the previous one. An empty result means
        ' there is none, and the form is left as it is.
        Dim sFaktur As String = GetFakturFromNavigation(ModuleProject.Trans.TREFUNDBELIA, txtNota.Text, True)
        If sFaktur <> "" Then
            ' The flag is set only for the length of RefreshData, so code reached from there can
            ' tell a navigation load from other loads.
            bDariNavigasi = True
            RefreshData(sFaktur)
            bDariNavigasi = False
        End If
    End Sub

    Private Sub cmdPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrev.Click
        Dim sFaktur As String = GetFakturFromNavigation(ModuleProject.Trans.TREFUNDBELIA, txtNota.Text, False)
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
        frmEdit()
    End Sub

    Private Sub SimpleButton10_Click(sender As Object, e As EventArgs) Handles SimpleButton10.Click
        DeleteGrid()
    End Sub

    ''' <summary>
    ''' A tracked line's quantity comes from its serial count, so direct editing of its QTY cell is
    ''' cancelled.
    ''' </summary>
    Private Sub GridView1_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles GridView1.ShowingEditor
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        If GridView1.FocusedColumn.FieldName = "QTY" Then
            If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub GridView1_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Dim column As DevExpress.XtraGrid.Columns.GridColumn = e.Column

        ' Numbers rows from 1 with a trailing dot; the third source row shows "3.". Rows with a
        ' negative source index show the visible row count instead.
        If column.Name = "ROW_NO" Then
            If e.ListSourceRowIndex >= 0 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString() + "."
            Else
                e.DisplayText = GridView1.RowCount.ToString() + "."
            End If
        End If
    End Sub

    Private Sub reLookNama_KeyPress(sender As Object, e As KeyPressEventArgs) Handles reLookNama.KeyPress
        ' Swallows every keypress, so a name can only be chosen from the lookup's list.
        e.Handled = True
    End Sub

    Private Sub GridView1_GotFocus(sender As Object, e As EventArgs) Handles GridView1.GotFocus
    End Sub

    ''' <summary>
    ''' Loads the serial rows of one line, ordered by RECNUM, into the second grid using a
    ''' parameterised query. The command builder attached to da2Trading lets dt2Trading be written
    ''' back through that adapter. On error a message is shown and the grid keeps its previous data.
    ''' </summary>
    Public Sub RefreshGridSN(sRecnumBarang As String)
        Try
            da2Trading = New MySqlDataAdapter("SELECT * FROM TREFUNDBELIC WHERE RECNUM_BARANG=@RECNUM_BARANG " & _
                                       "ORDER BY RECNUM", cn)
            da2Trading.SelectCommand.Parameters.AddWithValue("@RECNUM_BARANG", sRecnumBarang)
            cb2Trading = New MySqlCommandBuilder(da2Trading)
            dt2Trading = New DataTable

            da2Trading.Fill(dt2Trading)
            GridControl1.DataSource = dt2Trading

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub GridView2_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView2.CustomColumnDisplayText
        Dim column As DevExpress.XtraGrid.Columns.GridColumn = e.Column

        ' Numbers serial rows the same way as ROW_NO numbers the item grid.
        If column.Name = "ROW_NO2" Then
            If e.ListSourceRowIndex >= 0 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString() + "."
            Else
                e.DisplayText = GridView2.RowCount.ToString() + "."
            End If
        End If
    End Sub

    Private Sub GridView1_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridView1.FocusedRowChanged
    End Sub
End Class
