' This code drives the item grid and the serial-number grid of a refund note, whose number is held
' in txtNota.Text and is the key for every query here. It filters the item grid by name and moves
' to the previous or next note. It also opens the edit and serial-number dialogs and keeps tracked
' item quantities in line with their serial rows. Selecting an item row loads that row's serials
' from TREFUNDJUALC by its RECNUM. The shared fields iLastRow, sSQL and the bDariForm,
' bDariFormKey and bDariNavigasi flags carry state between these handlers and the rest of the
' form.
Imports BELREVEX.CELLULAR
Imports BELREVEX.CELLULAR.DBAccess
Imports BELREVEX.CELLULAR.CryptographyExtensions
Imports BELREVEX.CELLULAR.StringExtensions
Imports BELREVEX.CELLULAR.Container
Imports BELREVEX.CELLULAR.Composer
Imports QuaviFen.CLS
Imports DevExpress.XtraReports.UI
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.DXErrorProvider
Imports MySql.Data.MySqlClient
Imports System.Object

Partial Public Class frmRefundPenjualan
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Copies the focused item row into frmEditTransaksi.sEdit and opens that dialog modally. It
    ''' does nothing while bDariFormKey is set, while the save button is disabled, or when the
    ''' new-item row has focus. The focused handle is kept in iLastRow for the rest of the form.
    ''' </summary>
    Private Sub frmEdit()
        Try
            If bDariFormKey = True Then
                Exit Sub
            End If

            If cmdSimpan.Enabled = False Then Exit Sub
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub

            iLastRow = GridView1.FocusedRowHandle
            With frmEditTransaksi.sEdit
                ' Marks TREFUNDJUALB as the table these values come from. Note that HARGA takes
                ' the grid's HARGA_LAMA column, DISC takes the grid's HARGA column, and NILAI_DISC
                ' is always zero.
                frmEditTransaksi.sEditForm = frmEditTransaksi.sForm.TREFUNDJUALB
                .FAKTUR = txtNota.Text
                .KLP = (GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP")).ToString
                .KODE = (GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE")).ToString
                .PERINCIAN = (GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA")).ToString
                .GUDANG = (GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD")).ToString
                .QTY = (GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY")).ToString
                .HARGA = (GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA_LAMA")).ToString
                .DISC = (GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")).ToString
                .NILAI_DISC = 0
                .TOTAL = (GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TOTAL")).ToString
                .RECNUM = (GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM")).ToString
            End With
            ' Both flags are cleared before the dialog opens, so the next call to frmEdit is not
            ' stopped by bDariFormKey.
            If bDariForm = True Then
                bDariForm = False
                bDariFormKey = False
            End If
            ' ShowDialog blocks until the dialog closes, and then focus goes back to the item
            ' grid.
            frmEditTransaksi.ShowDialog()
            GridView1.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub repDelete_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
        DeleteGrid()
    End Sub

    Private Sub GridView1_ShownEditor(sender As Object, e As EventArgs) Handles GridView1.ShownEditor
        ' A lookup editor opens its drop-down as soon as it is shown, so choosing a value takes
        ' one click fewer.
        Dim view As DevExpress.XtraGrid.Views.Base.BaseView = sender
        If TypeOf view.ActiveEditor Is DevExpress.XtraEditors.LookUpEdit Then
            Dim edit As DevExpress.XtraEditors.LookUpEdit = view.ActiveEditor
            edit.ShowPopup()
        End If
    End Sub
    Private Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearch.KeyDown
        ' Enter hands focus to the filtered grid. Escape clears the filter text, reloads the note
        ' unfiltered and hides the search panel.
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

    Private Sub PictureEdit1_Click(sender As Object, e As EventArgs) Handles PictureEdit1.Click
        panelSearch.Visible = False
        txtSearch.Text = ""
        RefreshGrid(txtNota.Text, "")
    End Sub

    Private Sub txtSearch_EditValueChanged(sender As Object, e As EventArgs) Handles txtSearch.EditValueChanged
        ' Every keystroke reloads the grid with an extra SQL condition on NAMA. For example,
        ' typing abc appends "AND NAMA LIKE '%abc%'". The text is passed through
        ' MySqlHelper.EscapeString before it is concatenated.
        RefreshGrid(txtNota.Text, "AND NAMA LIKE '%" & MySqlHelper.EscapeString(txtSearch.Text) & "%'")
    End Sub

    Private Sub GridView1_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles GridView1.RowCellClick
        ' Clicking a real item row shows its serial numbers in the second grid, keyed by that
        ' row's RECNUM. The new-item row has no RECNUM, so it is skipped.
        iLastRow = GridView1.FocusedRowHandle

        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        RefreshGridSN((GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM")).ToString)
    End Sub

    Private Sub repEdit_KeyDown(sender As Object, e As KeyEventArgs) Handles repEdit.KeyDown
        ' Ctrl+Enter inside the edit button column does the same thing as clicking it.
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
            ' The row handle is recorded before DeleteGrid runs, as in frmEdit.
            iLastRow = GridView1.FocusedRowHandle
            DeleteGrid()
        End If
    End Sub

    Private Sub dtTgl_EditValueChanged(sender As Object, e As EventArgs) Handles dtTgl.EditValueChanged
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
    End Sub
    ''' <summary>
    ''' For each tracked line of the note (TRACKING=1), it takes GetFieldCount's SN result over that
    ''' line's TREFUNDJUALC rows as the quantity. When the stored QTY differs, it rewrites QTY and
    ''' sets TOTAL to qty*(HARGA_LAMA-HARGA). For example, a line with QTY 3, two serial rows,
    ''' HARGA_LAMA 100 and HARGA 10 becomes QTY 2 and TOTAL 180.
    ''' </summary>
    Private Sub CekQtyT1()
        Dim sKLP, sKode As String
        Dim iQty, iTotal, iHarga As Double
        Dim sNotaBeli As String

        ' With no note number there is nothing to match, so no query runs.
        If txtNota.Text = "" Then Exit Sub

        sKLP = ""
        sKode = ""
        iQty = 0
        iTotal = 0
        iHarga = 0
        sNotaBeli = ""

        sSQL = "SELECT * FROM TREFUNDJUALB WHERE NO_NOTA='" & MySqlHelper.EscapeString(txtNota.Text) & "' AND TRACKING=1"
        Dim ds As New DataSet
        ds = GetDataSet("TREFUNDJUALB", sSQL)
        If ds.Tables("TREFUNDJUALB").Rows.Count > 0 Then
            For i As Integer = 0 To ds.Tables("TREFUNDJUALB").Rows.Count - 1
                sNotaBeli = ds.Tables("TREFUNDJUALB").Rows(i).Item("RECNUM").ToString
                sKLP = ds.Tables("TREFUNDJUALB").Rows(i).Item("KLP").ToString
                sKode = ds.Tables("TREFUNDJUALB").Rows(i).Item("KODE").ToString

                iQty = GetFieldCount("TREFUNDJUALC", "NO_NOTA='" & MySqlHelper.EscapeString(txtNota.Text) & "' AND RECNUM_BARANG='" & MySqlHelper.EscapeString(sNotaBeli) & "'", "SN")
                iTotal = CDbl(ds.Tables("TREFUNDJUALB").Rows(i).Item("HARGA")) * iQty
                'Jika Ternyata Qty Tidak Sama

                If CDbl(ds.Tables("TREFUNDJUALB").Rows(i).Item("QTY")) <> iQty Then
                    sSQL = "UPDATE TREFUNDJUALB SET QTY=" & iQty & ",TOTAL=" & iQty & "*(HARGA_LAMA-HARGA) WHERE NO_NOTA='" & MySqlHelper.EscapeString(txtNota.Text) & "' AND RECNUM='" & MySqlHelper.EscapeString(sNotaBeli) & "'"
                    ExecuteSQL(sSQL)
                    ' The grid reloads once for each line that was corrected, inside the loop.
                    RefreshGrid(txtNota.Text, "")
                End If
            Next
        End If
    End Sub

    Private Sub cmdNext_Click(sender As Object, e As EventArgs) Handles cmdNext.Click
        ' True asks for the next note number after the current one. An empty result means there is
        ' no neighbour, and the form is left unchanged.
        Dim sNota As String = GetFakturFromNavigation(Trans.TREFUNDJUALA, txtNota.Text, True)
        If sNota <> "" Then
            ' bDariNavigasi is raised only for the duration of RefreshData, so code reached from
            ' that load can tell it was triggered by navigation.
            bDariNavigasi = True
            RefreshData(sNota)
            bDariNavigasi = False
        End If
    End Sub

    Private Sub cmdPrev_Click(sender As Object, e As EventArgs) Handles cmdPrev.Click
        Dim sNota As String = GetFakturFromNavigation(Trans.TREFUNDJUALA, txtNota.Text, False)
        If sNota <> "" Then
            bDariNavigasi = True
            RefreshData(sNota)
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

    Private Sub GridView1_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles GridView1.ShowingEditor
        ' The QTY cell cannot be edited on tracked rows, because CekQtyT1 derives their quantity
        ' from the count of serial rows.
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        If GridView1.FocusedColumn.FieldName = "QTY" Then
            If (GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING")).ToString = "1" Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub GridView1_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Dim col As DevExpress.XtraGrid.Columns.GridColumn
        col = e.Column
        ' Shows a 1-based row number followed by a period, so index 0 displays "1.". Rows with a
        ' negative list index, which are not from the data source, show the current RowCount
        ' instead.
        If col.Name = "ROW_NO" Then
            If e.ListSourceRowIndex >= 0 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
            Else
                e.DisplayText = GridView1.RowCount.ToString & "."
            End If
        End If
    End Sub

    Private Sub reLookNama_KeyPress(sender As Object, e As KeyPressEventArgs) Handles reLookNama.KeyPress
        ' Every keystroke is swallowed, so a value can only be chosen from the lookup's drop-down.
        e.Handled = True
    End Sub

    Private Sub txtPelanggan_Layout(sender As Object, e As LayoutEventArgs) Handles txtPelanggan.Layout

    End Sub

    Private Sub SimpleButton16_Click(sender As Object, e As EventArgs) Handles SimpleButton16.Click
        ' This runs only for a note that already exists in TREFUNDJUALA, while saving is enabled,
        ' and when the grid has at least one line.
        If bValidFieldValue("TREFUNDJUALA", "NO_NOTA='" & MySqlHelper.EscapeString(txtNota.Text) & "'") = False Then Exit Sub
        If cmdSimpan.Enabled = False Then Exit Sub
        If GridView1.RowCount <= 0 Then Exit Sub
        ' The note's old IMEITEMP rows are deleted first, so opening the dialog again does not
        ' duplicate serials.
        ExecuteSQL("DELETE FROM IMEITEMP WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtNota.Text) & "'")

        sSQL = "INSERT INTO IMEITEMP(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,GD) " & vbCrLf
        ' All serials of the note are copied, ordered by RECNUM, with HPP_SN set to 0 and GD set
        ' to an empty string.
        sSQL = sSQL + "SELECT RECNUM_BARANG,NO_NOTA,KLP,KODE,SN,DOE,INPOS,0 AS HPP_SN,'' AS GD FROM TREFUNDJUALC WHERE NO_NOTA='" & MySqlHelper.EscapeString(txtNota.Text) & "' ORDER BY RECNUM "
        ExecuteSQL(sSQL)

        ' bCtrl_F4, together with the empty KLP, Kode and GD values, puts frmNewSN in whole-note
        ' mode rather than single-item mode.
        bCtrl_F4 = True
        snNota = txtNota.Text
        snKLP = ""
        snKode = ""
        snGD = ""

        frmNewSN.Refresh()
        frmNewSN.Text = "Serial Number - Refund Penjualan"
        frmNewSN.sn_Form = frmNewSN.sForm.TREFUNDJUALC
        frmNewSN.txtNamaBarang.Text = "[Shift + F4]"
        frmNewSN.txtNoFaktur.Text = txtNota.Text
        frmNewSN.ShowDialog()
        frmNewSN = Nothing
    End Sub

    Private Sub GridView1_GotFocus(sender As Object, e As EventArgs) Handles GridView1.GotFocus

    End Sub

    Public Sub RefreshGridSN(sRecnumBarang As String)
        Try
            ' The query is parameterised on RECNUM_BARANG. The command builder attached to
            ' da2Trading lets edits made to dt2Trading be written back through the same adapter.
            ' The adapter, builder and table fields are replaced on every call.
            da2Trading = New MySqlDataAdapter("SELECT * FROM TREFUNDJUALC WHERE RECNUM_BARANG=@RECNUM_BARANG ORDER BY RECNUM", CN)
            da2Trading.SelectCommand.Parameters.AddWithValue("@RECNUM_BARANG", sRecnumBarang)
            cb2Trading = New MySqlCommandBuilder(da2Trading)
            dt2Trading = New DataTable
            da2Trading.Fill(dt2Trading)
            GridControl1.DataSource = dt2Trading
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub GridView2_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView2.CustomColumnDisplayText
        Dim col As DevExpress.XtraGrid.Columns.GridColumn
        col = e.Column
        If col.Name = "ROW_NO2" Then
            ' Uses the same numbering rule as ROW_NO, applied to the serial grid.
            If e.ListSourceRowIndex >= 0 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
            Else
                e.DisplayText = GridView2.RowCount.ToString & "."
            End If
        End If
    End Sub

    Private Sub GridView1_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridView1.FocusedRowChanged
    End Sub
End Class
