' Handles the line grid of a stock adjustment document, together with moving between documents,
' serial entry for lines, a name search over the lines, choosing the branch and printing. An item
' picked in the prompt fills the new-item row, GridView1_ValidateRow checks the row, and
' GridView1_RowUpdated writes it through SaveGridData. RowUpdated then opens serial entry for a
' new serial-tracked line or recounts stock for a quantity-counted one, and saves the header last.
' The header must already be stored before any line is accepted. Form-level flags (bPromptGrid,
' bEscGrid, bDariForm, bDariFormKey, bTAB, bPrint) and the sn fields carry state between these
' handlers and the dialogs they open.
Imports MySql.Data.MySqlClient
Imports BELREVEX.CELLULAR

Partial Public Class frmAdjustmentStock
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub cmdNext_Click(sender As System.Object, e As System.EventArgs) Handles cmdNext.Click
        ' True asks for the next document number after the current one, and an empty result means
        ' there is none, so nothing is reloaded.
        Dim sFaktur As String = GetFakturFromNavigation(Trans.TADJUSTMENTSTOCKA, txtFaktur.Text, True)
        If sFaktur <> "" Then
            ' bDariNavigasi is raised only for the duration of RefreshData, so code that runs
            ' during the reload can tell that navigation caused it.
            bDariNavigasi = True
            RefreshData(sFaktur)
            bDariNavigasi = False
        End If
    End Sub

    Private Sub cmdPrev_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrev.Click
        ' False asks for the previous document number; the same empty-means-none rule applies.
        Dim sFaktur As String = GetFakturFromNavigation(Trans.TADJUSTMENTSTOCKA, txtFaktur.Text, False)
        If sFaktur <> "" Then
            bDariNavigasi = True
            RefreshData(sFaktur)
            bDariNavigasi = False
        End If
    End Sub

    Private Sub SimpleButton12_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton12.Click
        frmSN()
    End Sub

    Private Sub SimpleButton11_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton11.Click
        frmEdit()
    End Sub

    Private Sub SimpleButton10_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton10.Click
        DeleteGrid()
    End Sub

    Private Sub GridView1_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles GridView1.ShowingEditor
        ' The new-item row is left free; only stored lines have their QTY and GD locked here.
        If Not GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
            If GridView1.FocusedColumn.FieldName = "QTY" Then
                ' For a serial-tracked line (TRACKING "1"), the quantity and warehouse cannot be
                ' edited in the grid. bTAB(0) guards QTY and bTAB(1) guards GD.
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                    e.Cancel = True
                    ' The flag alternates: the first cancel sends one TAB to move past the cell
                    ' and sets it, and the next cancel only clears it, so no second TAB is sent.
                    If bTAB(0) = True Then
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
                    If bTAB(1) = True Then
                        bTAB(1) = False
                    Else
                        SendKeys.Send("{TAB}")
                        bTAB(1) = True
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub GridView1_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        With e.Column
            ' Row numbers are the 1-based list position plus a dot, e.g. index 0 shows "1.". A
            ' negative index, such as the new-item row, shows the current RowCount instead.
            If .Name = "ROW_NO" Then
                If e.ListSourceRowIndex >= 0 Then
                    e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
                Else
                    e.DisplayText = GridView1.RowCount.ToString & "."
                End If
            End If
        End With

    End Sub

    Private Sub reLookNama_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles reLookNama.KeyPress
        ' Every keystroke is swallowed, so an item name can only come from the item prompt (button
        ' or F1), never from typing.
        e.Handled = True
    End Sub

    Private Sub repLookMK_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles repLookMK.EditValueChanged

    End Sub

    Private Sub repLookMK_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles repLookMK.ListChanged
        If e.NewIndex.ToString = "1" Then

        End If
    End Sub

    Private Sub GridView1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView1.GotFocus
    End Sub

    ''' <summary>
    ''' Loads the serial rows (TADJUSTMENTSTOCKC) of one line, keyed by the line's RECNUM, in RECNUM
    ''' order into GridControl1. An error is only shown as a message, and the grid keeps its
    ''' previous source.
    ''' </summary>
    Public Sub RefreshGridSN(ByVal sRecnumBarang As String)
        Try
            'Prepare data
            Dim sq As String = "SELECT * FROM TADJUSTMENTSTOCKC WHERE RECNUM_BARANG=@RECNUM_BARANG ORDER BY RECNUM"
            Dim cmd As MySqlCommand
            cmd = New MySqlCommand(sq, CN)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.AddWithValue("@RECNUM_BARANG", sRecnumBarang)
            Dim da As New MySqlDataAdapter(cmd)
            Dim ds As New DataSet
            da.Fill(ds)

            GridControl1.DataSource = ds.Tables(0)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub GridView2_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView2.CustomColumnDisplayText
        With e.Column
            If .Name = "ROW_NO2" Then
                If e.ListSourceRowIndex >= 0 Then
                    e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
                Else
                    e.DisplayText = GridView2.RowCount.ToString & "."
                End If
            End If
        End With

    End Sub

    ''' <summary>
    ''' Saves the header: the first save inserts it with the creating user and time, a later one
    ''' updates it with the editing user and time.
    ''' </summary>
    Private Sub SimpanData()
        Dim sQuery As String = "INSERT INTO TADJUSTMENTSTOCKA(NO_FAKTUR,REF,TGL,CABANG,KET,ICETAK,USER_NAME,TGL_INPUT) VALUES (@p0,@p1,@p2,@p3,@p4,0,@p5,@p6)"
        ' The header counts as existing when a TADJUSTMENTSTOCKA row with this document number is
        ' found, and in that case the update replaces the insert.
        If bValidFieldValue("TADJUSTMENTSTOCKA", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'") Then
            sQuery = "UPDATE TADJUSTMENTSTOCKA SET REF=@p1,TGL=@p2,CABANG=@p3,KET=@p4,USER_EDIT=@p5,TGL_EDIT=@p6 WHERE NO_FAKTUR=@p0"
        End If
        ' Values bind by position to @p0..@p6. The branch is the typed code when bAdaToko is set,
        ' otherwise sToko. In the UPDATE, @p5 and @p6 fill USER_EDIT and TGL_EDIT instead of
        ' USER_NAME and TGL_INPUT.
        ExecuteSQLParam(sQuery, txtFaktur.Text, txtRef.Text, dtTgl.DateTime, IIf(bAdaToko, txtToko.Text, sToko), txtKet.Text, sUserName, Now)
    End Sub

    ''' <summary>
    ''' Fills the new-item row with the item picked in the prompt: sValues follows the query's
    ''' columns, 0 NAMA, 2 TRACKING, 6 KODE, 7 KLP, 8 SATUAN. The price follows the direction
    ''' chosen in MK, so it starts at 0.
    ''' </summary>
    Private Sub PromptBRG()
        ' Picking an item only fills the new-item row; a stored line keeps its item.
        If Not GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        ' Only active items are offered, and PERSEDIAAN is a fixed 0 column, not a stock figure.
        sSQL = "SELECT * FROM (SELECT A.NAMA,A.PN,A.TRACKING,0 AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN FROM MBARANG A WHERE A.AKTIF=1) TBA "
        ' The header, width and flag arrays line up with the nine query columns. Width 0 hides
        ' KODE, KLP and SATUAN while still returning them in sValues.
        If ShowPromptBarang("Prompt Barang", sSQL, "MBARANG",
                            New String() {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " "}, False,
                            New String() {"NAMA"},
                            New Integer() {380, 100, 20, 100, 100, 100, 0, 0, 0},
                            New Boolean() {True, False, True, False, True, True, False, False, False}, False) Then
            ' While bPromptGrid is set, the validation raised by the row update below is rejected
            ' once. The row therefore stays open for the warehouse and direction to be filled in.
            bPromptGrid = True
            GridView1.AddNewRow()
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NAMA"), sValues(0))
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TRACKING"), sValues(2))
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("KODE"), sValues(6))
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("KLP"), sValues(7))
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SATUAN"), sValues(8))
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("HARGA"), "0")
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, "DISC", "0")
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, "NILAI_DISC", "0")
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TOTAL"), "0")
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("QTY"), "1")
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NO_FAKTUR"), txtFaktur.Text)
            ' INPOS is looked up from "KLP.KODE", e.g. group "A" and code "001" give "A.001".
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("INPOS"), GetINPOS(sValues(7) & "." & sValues(6)))
            GridView1.UpdateCurrentRow()
            GridView1.FocusedColumn = GridView1.Columns("NAMA")
            bPromptGrid = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the serial numbers of the focused line, only while the document is being edited and
    ''' only for a line tracked by serial number (TRACKING "1").
    ''' </summary>
    Private Sub frmSN()
        ' Both the key-triggered path and a document not open for editing (save button disabled)
        ' stop here, as does the new-item row.
        If bDariFormKey Then Exit Sub
        If cmdSimpan.Enabled = False Then Exit Sub
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        iLastRow = GridView1.FocusedRowHandle
        snNota = txtFaktur.Text
        ' The line's group, code, warehouse and price are kept in the sn fields, which
        ' GridView1_RowUpdated fills in the same way.
        snKLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
        snKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
        snGD = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
        snHarga = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")
        ' The bDariForm/bDariFormKey pair is cleared together once a call has passed the guards.
        If bDariForm Then
            bDariForm = False
            bDariFormKey = False
        End If
        If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
            frmNewSN.Refresh()
            ' The serial form is keyed by the line's RECNUM, so the line must already be stored.
            frmNewSN.sRecnuMBARANG = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
            frmNewSN.Text = "Serial Number - Adjustment Stock"
            frmNewSN.sn_Form = frmNewSN.sForm.TADJUSTMENTSTOCKC
            frmNewSN.txtNamaBarang.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
            frmNewSN.txtNoFaktur.Text = txtFaktur.Text
            frmNewSN.ShowDialog()
            ' Dropping the default instance after the modal dialog makes the next use start from a
            ' fresh form.
            frmNewSN = Nothing
        End If
        GridView1.Focus()
    End Sub

    ''' <summary>
    ''' Hands the focused line to frmEditTransaksi, under the same guards as frmSN.
    ''' </summary>
    Private Sub frmEdit()
        If bDariFormKey Then Exit Sub
        If cmdSimpan.Enabled = False Then Exit Sub
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        iLastRow = GridView1.FocusedRowHandle
        ' Tells the edit form it is editing an adjustment line (TADJUSTMENTSTOCKB). Every value is
        ' handed over as a string, and RECNUM identifies the stored line.
        frmEditTransaksi.sEditForm = frmEditTransaksi.sForm.TADJUSTMENTSTOCKB
        With frmEditTransaksi.sEdit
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
    End Sub

#Region "Grid: lines, serials, search"
    ''' <summary>
    ''' A line is accepted once the header is stored; Escape and the item prompt each reject one
    ''' validation. The item, the warehouse and the direction (MK) must be filled; a quantity
    ''' below 1 becomes 1. An outgoing line of an item counted by quantity (TRACKING "2") may not
    ''' take more than the warehouse holds, counting back what the stored line already took.
    ''' </summary>
    Private Sub GridView1_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles GridView1.ValidateRow
        ' Without a stored header, the typed row is discarded rather than left pending.
        If Not bValidFieldValue("TADJUSTMENTSTOCKA", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'") Then
            MsgBox("Bila menggunakan mouse, klik simpan dahulu untuk menyimpan header sebelum input barang", MsgBoxStyle.Exclamation, "Perhatian")
            e.Valid = False
            GridView1.CancelUpdateCurrentRow()
            Exit Sub
        End If
        ' Each flag is cleared as it is used, so it rejects exactly one validation.
        If bEscGrid Then
            bEscGrid = False
            e.Valid = False
            Exit Sub
        End If
        If bPromptGrid Then
            bPromptGrid = False
            e.Valid = False
            Exit Sub
        End If
        Dim v As DevExpress.XtraGrid.Views.Base.ColumnView = sender
        ' Fields are checked in this order, and the first empty one stops validation with focus on
        ' that column.
        For Each sField As String In {"NAMA", "GD", "MK"}
            If v.GetRowCellValue(e.RowHandle, sField) Is Nothing OrElse v.GetRowCellValue(e.RowHandle, sField).ToString = "" Then
                e.Valid = False
                MsgBox(IIf(sField = "NAMA", "Barang", IIf(sField = "GD", "Gudang", "Masuk/Keluar")) & " tidak boleh kosong.", MsgBoxStyle.Information, "Message")
                GridView1.FocusedColumn = GridView1.Columns(sField)
                Exit Sub
            End If
        Next
        ' The warehouse code must exist in MGUDANG; text that only looks valid is refused.
        If Not bValidFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(v.GetRowCellValue(e.RowHandle, "GD").ToString) & "'") Then
            e.Valid = False
            MsgBox("Salah pengisian di kolom gudang.", MsgBoxStyle.Information, "Pesan")
            GridView1.FocusedColumn = GridView1.Columns("GD")
            Exit Sub
        End If
        ' Empty or fractional-small quantities are raised to 1, e.g. DBNull, 0 or 0.5 all become
        ' 1, while 2.5 is kept.
        If IsDBNull(v.GetRowCellValue(e.RowHandle, "QTY")) OrElse CDbl(v.GetRowCellValue(e.RowHandle, "QTY")) < 1 Then v.SetRowCellValue(e.RowHandle, "QTY", 1)
        HitTotalGrid()
        ' Only outgoing lines of quantity-counted items (TRACKING "2") are checked against stock.
        ' Incoming lines and serial-tracked items pass.
        If v.GetRowCellValue(e.RowHandle, "TRACKING").ToString = "2" AndAlso v.GetRowCellValue(e.RowHandle, "MK").ToString = "KELUAR" Then
            Dim dTersedia As Double = GetStock(v.GetRowCellValue(e.RowHandle, "KLP").ToString, v.GetRowCellValue(e.RowHandle, "KODE").ToString, v.GetRowCellValue(e.RowHandle, "GD").ToString)
            If Not GridView1.IsNewItemRow(e.RowHandle) Then
                ' For a stored line, the quantity it already took out is added back, because
                ' GetStock already reflects it. Example: the warehouse holds 3 and the stored line
                ' took 5 out, so 8 is available; a new QTY of 8 passes and 9 is refused.
                dTersedia += CDbl(GetFieldValue("TADJUSTMENTSTOCKB", "RECNUM='" & MySqlHelper.EscapeString(v.GetRowCellValue(e.RowHandle, "RECNUM").ToString) & "' AND MK='KELUAR'", "IFNULL(SUM(QTY),0)", ""))
            End If
            If CDbl(v.GetRowCellValue(e.RowHandle, "QTY")) > dTersedia Then
                e.Valid = False
                MsgBox("Tidak bisa rubah. Karena akan menyebabkan Qty minus.", MsgBoxStyle.Information, "Message")
                GridView1.FocusedColumn = GridView1.Columns("QTY")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the posted line, then: a new serial-tracked line opens the serial entry, a line
    ''' counted by quantity recounts the item's stock; the header is saved again last.
    ''' </summary>
    Private Sub GridView1_RowUpdated(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView1.RowUpdated
        ' Taken before saving, because SaveGridData reloads the grid and the new-item row is gone
        ' afterwards.
        Dim bNew As Boolean = GridView1.IsNewItemRow(e.RowHandle)
        snNota = txtFaktur.Text
        ' Every value of the posted row is read now, while the focused row is still that row; the
        ' reload in SaveGridData changes what the focused handle points at.
        snKLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
        snKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
        snGD = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
        snHarga = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")
        Dim sTracking As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
        Dim sNama As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
        Dim sRecnum As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString

        ' A refused or failed write stops everything after it: no serial entry, no stock recount
        ' and no header save.
        If Not SaveGridData() Then Exit Sub
        ' A new line only receives its RECNUM on reload, so it is read from handle RowCount - 2 of
        ' the reloaded grid, where this code takes the just-stored line to be.
        If bNew Then sRecnum = GridView1.GetRowCellValue(GridView1.RowCount - 2, "RECNUM").ToString

        ' Only a newly added serial-tracked line opens serial entry automatically; existing lines
        ' reach it through frmSN.
        If sTracking = "1" Then
            If bNew Then
                frmNewSN.Refresh()
                frmNewSN.sRecnuMBARANG = sRecnum
                frmNewSN.Text = "Serial Number - Adjustment Stock"
                frmNewSN.sn_Form = frmNewSN.sForm.TADJUSTMENTSTOCKC
                frmNewSN.txtNamaBarang.Text = sNama
                frmNewSN.txtNoFaktur.Text = txtFaktur.Text
                frmNewSN.ShowDialog()
                frmNewSN = Nothing
            End If
        ElseIf sTracking = "2" Or sTracking = "4" Then
            ExecuteSQL("CALL sp_HitungStock('" & SqlStr(sToko) & "','" & SqlStr(snKLP) & "','" & SqlStr(snKode) & "')")
        End If
        bEdit = True
        ' The header now exists, so this call takes the UPDATE path and records the editing user
        ' and time.
        SimpanData()
    End Sub

    ''' <summary>
    ''' Writes the focused grid row through the line adapter and reloads the lines, so a new line
    ''' shows the RECNUM it was given. False when the row was refused or the write failed.
    ''' </summary>
    Private Function SaveGridData() As Boolean
        Dim bSaved As Boolean = False
        Try
            Dim view As DevExpress.XtraGrid.Views.Base.ColumnView = CType(grdGrid.FocusedView, DevExpress.XtraGrid.Views.Base.ColumnView)
            ' Closing the editor first pushes a value still being typed into the row; otherwise it
            ' would not be written.
            view.CloseEditor()
            ' UpdateCurrentRow runs GridView1_ValidateRow, and a refused row returns False, so
            ' nothing is written.
            If view.UpdateCurrentRow() Then
                Dim cb As New MySqlCommandBuilder(daTrading)
                ' OverwriteChanges builds the UPDATE with only the key in its WHERE clause, so the
                ' row is written even if the stored values changed meanwhile.
                cb.ConflictOption = ConflictOption.OverwriteChanges
                daTrading.UpdateCommand = cb.GetUpdateCommand()
                daTrading.Update(dtTrading)
                bSaved = True
            End If
            ' The reload runs whether or not the row was written, and it clears any search filter.
            ' If an exception occurs, its message is shown and the result stays what it was at
            ' that moment.
            RefreshGrid(txtFaktur.Text, "")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return bSaved
    End Function

    Private Sub GridView1_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles GridView1.RowCellClick
        ' Clicking a stored line shows its serials in the lower grid; the new-item row has no
        ' RECNUM yet and is skipped.
        iLastRow = GridView1.FocusedRowHandle
        If Not GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then RefreshGridSN(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString)
    End Sub

    ''' <summary>
    ''' Lookup cells (warehouse, direction) open their list as soon as their editor shows.
    ''' </summary>
    Private Sub GridView1_ShownEditor(sender As Object, e As EventArgs) Handles GridView1.ShownEditor
        If TypeOf GridView1.ActiveEditor Is DevExpress.XtraEditors.LookUpEdit Then CType(GridView1.ActiveEditor, DevExpress.XtraEditors.LookUpEdit).ShowPopup()
    End Sub

    Private Sub reLookNama_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles reLookNama.ButtonClick
        PromptBRG()
    End Sub

    Private Sub reLookNama_KeyDown(sender As Object, e As KeyEventArgs) Handles reLookNama.KeyDown
        ' F1 opens the same item prompt as the editor's button.
        If e.KeyCode = Keys.F1 Then PromptBRG()
    End Sub

    Private Sub repSN_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repSN.ButtonClick
        frmSN()
    End Sub

    Private Sub repEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repEdit.ButtonClick
        frmEdit()
    End Sub

    Private Sub repDelete_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
        DeleteGrid()
    End Sub

    ''' <summary>Ctrl+Enter on a button cell does what its click does.</summary>
    Private Sub repSN_KeyDown(sender As Object, e As KeyEventArgs) Handles repSN.KeyDown
        ' The Control and Enter tests are combined with a bitwise And of two Booleans, which gives
        ' the same result as AndAlso here.
        If e.Control And e.KeyCode = Keys.Enter Then frmSN()
    End Sub

    Private Sub repEdit_KeyDown(sender As Object, e As KeyEventArgs) Handles repEdit.KeyDown
        If e.Control And e.KeyCode = Keys.Enter Then frmEdit()
    End Sub

    Private Sub repDelete_KeyDown(sender As Object, e As KeyEventArgs) Handles repDelete.KeyDown
        If e.Control And e.KeyCode = Keys.Enter Then
            ' Unlike the click path, the key path records the focused row before deleting.
            iLastRow = GridView1.FocusedRowHandle
            DeleteGrid()
        End If
    End Sub

    ''' <summary>Each change of the search text reloads the lines whose name holds it.</summary>
    Private Sub txtSearch_EditValueChanged(sender As Object, e As EventArgs) Handles txtSearch.EditValueChanged
        ' RefreshGrid receives the clause with its @CARI placeholder, so the search text is
        ' reapplied on every change.
        RefreshGrid(txtFaktur.Text, " AND NAMA LIKE @CARI")
    End Sub

    Private Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearch.KeyDown
        ' Enter keeps the filter and moves to the grid; Escape clears it, reloads every line and
        ' hides the search panel.
        If e.KeyCode = Keys.Enter Then
            grdGrid.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            txtSearch.Text = ""
            RefreshGrid(txtFaktur.Text, "")
            panelSearch.Visible = False
        End If
    End Sub

    Private Sub PictureEdit2_Click(sender As Object, e As EventArgs) Handles PictureEdit2.Click
        ' Clears the filter but keeps the search panel open, with focus back in the search box.
        txtSearch.Text = ""
        RefreshGrid(txtFaktur.Text, "")
        txtSearch.Focus()
    End Sub

    Private Sub PictureEdit1_Click(sender As Object, e As EventArgs) Handles PictureEdit1.Click
        ' Closes the search panel and shows every line again.
        panelSearch.Visible = False
        txtSearch.Text = ""
        RefreshGrid(txtFaktur.Text, "")
    End Sub
#End Region

#Region "Branch, timer, print"
    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' The prompt returns columns in query order NAMA, KODE, AL1, so sValues(1) is the branch
        ' code. Setting the text raises txtToko_EditValueChanged.
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200},
                      {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtToko.Text = sValues(1)
    End Sub

    ''' <summary>The branch's name follows its code; the warehouse list follows the branch.</summary>
    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        ' The warehouse list is rebuilt for the new branch before its name is looked up.
        SetLookUpGD()
        ' An unknown code yields the empty default, so the name box is cleared.
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlStr(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>Screen output: the report is previewed, not printed, after the serial choice.</summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' The media choice leads to the serial choice panel. bPrint records preview (False) or
        ' printer (True) for the print handler that follows.
        panelMedia.Visible = False
        panelSN.Visible = True
        bPrint = False
        SimpleButton5.Focus()
    End Sub

    ''' <summary>Printer output: the next print goes to the printer.</summary>
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        panelMedia.Visible = False
        panelSN.Visible = True
        bPrint = True
        SimpleButton5.Focus()
    End Sub

    ''' <summary>
    ''' Prints the adjustment (FAdjustmentStock.repx, its lines with their serials) on the
    ''' store's letterhead; a printer run counts the print.
    ''' </summary>
    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click, SimpleButton4.Click, SimpleButton5.Click
        ' Buttons 3, 4 and 5 all run this same print, with output chosen by bPrint.
        Dim sFaktur As String = txtFaktur.Text
        PanelCetak.Visible = False
        ' Closes the serial choice panel and shows the media panel again, ready for the next
        ' print.
        panelSN.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()
        ' Field names and values pair by position. The last value is the city followed by the
        ' document date as day, month name and year.
        Dim sField() As String = {"NamaPerusahaan", "AL1", "AL2", "Telp", "Fax", "sKota"}
        Dim sIsi() As String = {AttributToko.sNama, AttributToko.sAlamat1, AttributToko.sAlamat2, AttributToko.sTelp, AttributToko.sFax,
                                AttributToko.sKota & " , " & dtTgl.DateTime.Day & " " & GetNamaBulan(dtTgl.DateTime.Month) & " " & dtTgl.DateTime.Year}
        ' The report is filtered to this document's number.
        ShowReportRibbon(Application.StartupPath & "\Report\FAdjustmentStock.repx", "[NO_FAKTUR] = '" & sFaktur & "'", sField, sIsi, "Print Adjustment Stock", bPrint, True, "", "", Nothing, Nothing, eJTrans.AdjustmentStock, sFaktur, False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
        ' Reset so that a later print defaults to preview unless the printer is chosen again.
        bPrint = False
        ' The document is reloaded after printing, so the form shows it as stored after the print.
        RefreshData(sFaktur)
    End Sub
#End Region

End Class
