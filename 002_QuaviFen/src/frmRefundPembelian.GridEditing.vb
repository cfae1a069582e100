' Manages the detail grid of a purchase-refund note: deleting the whole note, opening the print
' panel, looking up the supplier, and validating, saving and deleting item lines. A committed row
' passes through GridView1_ValidateRow, which checks the header, the one-shot flags, the item name
' and the quantity, and then computes TOTAL. It then reaches GridView1_RowUpdated, which writes
' dtTrading through SaveGridData and follows up with serial-number entry, serial price updates or
' a stock recount before SimpanData runs. The flags bEscGrid and bPromptGrid are set by the key
' and column handlers and used up by the next validation. The sn fields carry the current line to
' the serial path.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports BELREVEX.CELLULAR

Partial Public Class frmRefundPembelian
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Text values quoted into SQL literals in this file pass through here. Nothing becomes an
    ''' empty string instead of reaching the connector's EscapeString.
    ''' </summary>
    Private Shared Function SqlEscape(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(sValue)
    End Function

    ''' <summary>
    ''' Only TREFUNDBELIA is deleted here. The header goes only when no TNOTADEBETB row carries this
    ''' note as NO_FAKTUR and no lines (TREFUNDBELIB) or serials (TREFUNDBELIC) remain, so those
    ''' must be removed first.
    ''' </summary>
    Private Sub cmdHapus_Click(sender As System.Object, e As System.EventArgs) Handles cmdHapus.Click
        ' When LockTransaksi returns True the handler stops before any query or permission prompt.
        If LockTransaksi(6, txtNota.Text, dtTgl.DateTime, True, False) Then Return
        If Not cekPermission(iLevelUser, "T9", eTipeProses.Hapus, "") Then Exit Sub
        Dim DS As New DataSet
        Dim pesan As String = ""

        ' Each matching payment row adds its VOUCHER and TGL to the message, and any match blocks
        ' deletion.
        DS = GetDataSet("TNOTADEBETB", "SELECT * FROM TNOTADEBETB WHERE NO_FAKTUR='" & SqlEscape(txtNota.Text) & "'")
        If DS.Tables("TNOTADEBETB").Rows.Count > 0 Then
            For i As Integer = 0 To DS.Tables("TNOTADEBETB").Rows.Count - 1
                ' TGL goes through ToString and CDate, so its text must parse as a date under the
                ' current culture before it is formatted as dd/MM/yyyy.
                pesan = pesan & "VOUCHER : " & DS.Tables("TNOTADEBETB").Rows(i)("VOUCHER").ToString & " ,TGL : " & Format(CDate(DS.Tables("TNOTADEBETB").Rows(i)("TGL").ToString), "dd/MM/yyyy").ToString & " " & vbCrLf
            Next
            MsgBox("Transaksi '" & txtNota.Text & "' tidak bisa di hapus karena sudah ada pembayaran." & vbCrLf & pesan, MsgBoxStyle.Information, "Pesan")
            Exit Sub
        End If

        ' The checks for remaining lines and serials run only after the user confirms, so the
        ' prompt can appear and the deletion still be refused.
        If MsgBox("No Nota '" & txtNota.Text & "' akan di hapus?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
            If bValidFieldValue("TREFUNDBELIB", "NO_NOTA='" & SqlEscape(txtNota.Text) & "'") Then
                MsgBox("Hapus Barang dahulu.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If
            If bValidFieldValue("TREFUNDBELIC", "NO_NOTA='" & SqlEscape(txtNota.Text) & "'") Then
                MsgBox("Hapus Serial Number dahulu.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If

            sSQL = "DELETE FROM TREFUNDBELIA WHERE NO_NOTA='" & SqlEscape(txtNota.Text) & "'"
            ExecuteSQL(sSQL)

            ' The form is reset only after a delete; a declined prompt or a refused check leaves
            ' it as it was.
            LockedControl(False)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Opens the centred print panel rather than printing, and resets the paper type to the first
    ''' entry each time. The lock check is skipped for the user name ADMINISTRATOR, compared in
    ''' upper case.
    ''' </summary>
    Private Sub cmdCetak_Click(sender As System.Object, e As System.EventArgs) Handles cmdCetak.Click
        cboTipeKertas.SelectedIndex = 0
        If Not cekPermission(iLevelUser, "T9", eTipeProses.Print, "") Then Exit Sub
        If sUserName.ToUpper() <> "ADMINISTRATOR" Then
            If LockTransaksi(6, txtNota.Text, dtTgl.DateTime, True, False) Then Return
        End If
        If GridView1.RowCount < 1 Then
            MsgBox("Tidak ada detil yang bisa di cetak.", MsgBoxStyle.Information, "Message")
        Else
            panelMedia.Visible = True
            ' Centring example: a form 1001 wide and a panel 400 wide give 500.5 - 200 = 300.5,
            ' which CInt rounds to even, 300.
            PanelCetak.Location = New System.Drawing.Point(CInt(Me.Width / 2 - PanelCetak.Width / 2), CInt(Me.Height / 2 - PanelCetak.Height / 2))
            PanelCetak.Visible = True
            SimpleButton2.Focus()
            ' With bAdaToko the store code typed in txtToko is used, otherwise the shared sToko.
            If bAdaToko Then
                GetAttributToko(txtToko.Text)
            Else
                GetAttributToko(sToko)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only active suppliers (AKTIF=1) are listed. Index 1 of sValues corresponds to KODE in the
    ''' query's column order, and writing it to txtSupp triggers the name lookup below.
    ''' </summary>
    Private Sub txtSupp_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER WHERE AKTIF=1", "MSUPPLIER", _
                      New String() {"Nama", "Kode", "Alamat"}, True, New String() {"NAMA"}, New Integer() {250, 100, 230}, _
                      New Boolean() {True, True, True}, enumMaster.SUPPLIER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtSupp.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Runs on every edit, including each keystroke. The filter requires AKTIF=1, so an inactive
    ''' supplier's code shows no name.
    ''' </summary>
    Private Sub txtSupp_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtSupp.EditValueChanged
        txtNamaSupp.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlEscape(txtSupp.Text) & "' AND AKTIF=1", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Removes the focused line from TREFUNDBELIB by note and RECNUM. It exits unless saving is
    ''' enabled, the view has more than one row and the focused row is not the new-item row.
    ''' </summary>
    Private Sub DeleteGrid()
        Dim sKelompok As String
        Dim sKode As String
        Dim sGD As String
        Dim dQty As Double
        Dim sTracking As String
        Dim dTotal As Double
        Dim sRecnum As String

        If Not cmdSimpan.Enabled Then Exit Sub
        If GridView1.RowCount <= 1 Then Exit Sub
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        If MsgBox("Apakah anda yakin ingin menghapus barang ini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Message") = MsgBoxResult.Yes Then
            ' A line with TRACKING "1" cannot go while TREFUNDBELIC still holds serials whose
            ' RECNUM_BARANG is this line's RECNUM.
            If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                Dim dt As New DataSet

                dt = GetDataSet("TREFUNDBELIC", "SELECT * FROM TREFUNDBELIC WHERE NO_NOTA='" & SqlEscape(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NO_NOTA").ToString) & "' AND RECNUM_BARANG='" & SqlEscape(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString) & "'")
                If dt.Tables("TREFUNDBELIC").Rows.Count > 0 Then
                    MsgBox("Hapus S/N terlebih dahulu.", MsgBoxStyle.Information, "Pesan")
                    Exit Sub
                End If
            End If
            ' Values are read before the delete because RefreshGrid reloads the rows, after which
            ' the focused row is no longer this line.
            sKelompok = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
            sKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
            sGD = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
            dQty = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY")
            sTracking = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
            dTotal = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TOTAL")
            sRecnum = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString

            sSQL = "DELETE FROM TREFUNDBELIB WHERE NO_NOTA='" & SqlEscape(txtNota.Text) & "' AND RECNUM='" & SqlEscape(sRecnum) & "'"
            ExecuteSQL(sSQL)

            RefreshGrid(txtNota.Text, "")
            ' Stock is recounted for the store only when TRACKING is "2".
            If sTracking = "2" Then
                ExecuteSQL("CALL sp_HitungStock('" & SqlEscape(sToko) & "','" & SqlEscape(sKelompok) & "','" & SqlEscape(sKode) & "')")
            End If

            ' The supplier's credit limit is updated after every line deletion, whatever the
            ' tracking value.
            UpdateBatasKreditSupplier(txtSupp.Text)
        End If
    End Sub

    ''' <summary>
    ''' TOTAL = (HARGA_LAMA - HARGA) * QTY on the focused row. For example, an old price of 12000, a
    ''' new price of 10000 and a quantity of 3 give 6000. A DBNull cell makes the late-bound
    ''' arithmetic throw; the message is shown and TOTAL is left as it was.
    ''' </summary>
    Private Sub HitTotalGrid()
        Try
            Dim dTotal As Double = (GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA_LAMA") - GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")) * GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY")
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, "TOTAL", dTotal)
        Catch eX As Exception
            MsgBox(eX.Message)
        End Try
    End Sub

    ''' <summary>
    ''' When focus leaves an empty NAMA cell, focus returns to NAMA, the item prompt opens and
    ''' bPromptGrid is set, so the next validation rejects the row once without a message. On Error
    ''' Resume Next lets errors here pass unreported.
    ''' </summary>
    Private Sub GridView1_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GridView1.FocusedColumnChanged
        On Error Resume Next
        Select Case e.PrevFocusedColumn.FieldName
            Case "NAMA"
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString = "" Then
                    GridView1.FocusedColumn = GridView1.Columns("NAMA")
                    PromptBRG()
                    bPromptGrid = True
                End If
            Case "GD"
            Case "HARGA"
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' NoAction stops the grid's own error display when validation fails; the handlers show their
    ''' own message boxes instead.
    ''' </summary>
    Private Sub GridView1_InvalidRowException(sender As System.Object, e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles GridView1.InvalidRowException
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub

    ''' <summary>
    ''' Keys act only while the view has rows. Delete calls DeleteGrid, F11 opens serial entry for a
    ''' saved line with TRACKING "1", and Escape sets bEscGrid so the next validation rejects the
    ''' row.
    ''' </summary>
    Private Sub GridView1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        Dim sRecnum As String

        If GridView1.RowCount > 0 Then
            Select Case e.KeyCode
                Case Keys.Delete
                    DeleteGrid()
                    Exit Sub
                Case Keys.F11

                    If Not GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                        ' The line's keys and prices go into the shared sn fields before the
                        ' serial form opens, and frmNewSN is cleared once the dialog closes.
                        snNota = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NO_NOTA").ToString
                        snKLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
                        snKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
                        snGD = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
                        snHarga = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")
                        snHargaLama = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA_LAMA")
                        sRecnum = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
                        If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                            With frmNewSN
                                .Refresh()
                                .sRecnuMBARANG = sRecnum
                                .Text = "Serial Number - Refund Beli"
                                .sn_Form = frmNewSN.sForm.TREFUNDBELIC
                                .txtNamaBarang.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
                                .txtNoFaktur.Text = txtNota.Text
                                .ShowDialog()
                            End With
                            frmNewSN = Nothing
                        End If
                    End If

                Case Keys.Escape
                    bEscGrid = True
                    GridView1.Focus()
                    If Not GridView1.IsEditing Then
                        txtKet.Focus()
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The order of checks matters: the header must exist in TREFUNDBELIA first, since lines belong
    ''' to a saved header. Then come the Escape and prompt flags, then the required name and minimum
    ''' quantity, and last the total.
    ''' </summary>
    Private Sub GridView1_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles GridView1.ValidateRow
        If Not bValidFieldValue("TREFUNDBELIA", "NO_NOTA='" & SqlEscape(txtNota.Text) & "'") Then
            MsgBox("Bila menggunakan mouse, klik simpan dahulu untuk menyimpan header sebelum input barang", MsgBoxStyle.Exclamation, "Perhatian")
            e.Valid = False
            GridView1.CancelUpdateCurrentRow()
            Exit Sub
        End If

        If Not GridView1.IsNewItemRow(e.RowHandle) Then

        End If

        Dim view As ColumnView = CType(sender, ColumnView)
        ' Each flag is reset as it is consumed, so only the single validation right after Escape
        ' or the item prompt is rejected.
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

        For Each column As GridColumn In GridView1.Columns
            If column.FieldName = "NAMA" Then
                If IsDBNull(view.GetRowCellValue(e.RowHandle, "NAMA")) Or view.GetRowCellValue(e.RowHandle, "NAMA").ToString = "" Then
                    e.Valid = False
                    MsgBox("Barang tidak boleh kosong.", MsgBoxStyle.Information, "Message")
                    GridView1.FocusedColumn = GridView1.Columns("NAMA")
                    Exit Sub
                End If
            End If
            If column.FieldName = "QTY" Then
                ' An empty quantity or one below 1 is set to 1 rather than rejected, so 0 or 0.5
                ' becomes 1. Non-numeric text makes CDbl throw.
                If IsDBNull(view.GetRowCellValue(e.RowHandle, "QTY")) OrElse CDbl(view.GetRowCellValue(e.RowHandle, "QTY").ToString) < 1 Then
                    view.SetRowCellValue(e.RowHandle, "QTY", 1)
                End If
            End If
        Next
        ' HitTotalGrid works on FocusedRowHandle, not e.RowHandle, so this depends on the row
        ' being validated also being the focused one.
        HitTotalGrid()
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then

        End If
    End Sub

    Private Sub GridView1_RowUpdated(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView1.RowUpdated
        Dim Baru As Boolean
        Dim dQty As Double
        Dim sKelompok As String
        Dim sKode As String
        Dim sGD As String
        Dim sRecnum As String
        Dim sTracking As String
        Dim dTotal As Double
        Dim sNamaBarang As String

        ' New-row status is taken before saving because SaveGridData refreshes the grid, after
        ' which the handle no longer marks the new row.
        Baru = GridView1.IsNewItemRow(e.RowHandle)
        sKelompok = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
        sKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
        sGD = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
        dQty = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY")
        sTracking = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
        dTotal = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TOTAL")
        sNamaBarang = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
        sRecnum = Convert.ToString(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM"))

        ' The sn fields are filled for both new and existing lines, for the serial form and the
        ' STATUS_SN price update below.
        snHarga = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")
        snHargaLama = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA_LAMA")
        snNota = txtNota.Text
        snKLP = sKelompok
        snKode = sKode
        snGD = sGD
        Dim dQtySebelumEdit As Double = 0
        If Not Baru Then
            dQtySebelumEdit = GetFieldValue("TREFUNDBELIB", "NO_NOTA='" & SqlEscape(txtNota.Text) & "' AND KLP='" & SqlEscape(sKelompok) & "' AND KODE='" & SqlEscape(sKode) & "'", "QTY", "")
        End If

        ' When SaveGridData returns False, because the row did not update or an exception
        ' occurred, none of the serial, stock or header steps run.
        If Not SaveGridData() Then Exit Sub

        ' For a new line, the row at RowCount - 2 after the refresh is taken as the line just saved.
        ' An existing line keeps the RECNUM read before saving. It keys the serial-number rows below.
        If Baru Then sRecnum = GridView1.GetRowCellValue(GridView1.RowCount - 2, "RECNUM").ToString
        With GridView1
            If sTracking = "1" Then
                If Baru Then
                    ' A new line's RECNUM must already exist in TREFUNDBELIB before serials can be
                    ' attached. Otherwise the grid is reloaded and the serial dialog is skipped.
                    If Not bValidFieldValue("TREFUNDBELIB", "RECNUM='" & SqlEscape(sRecnum) & "'") Then
                        RefreshGrid(txtNota.Text, "")
                        Exit Sub
                    End If
                    With frmNewSN
                        .Refresh()
                        .sRecnuMBARANG = sRecnum
                        .Text = "Serial Number - Refund Beli"
                        .sn_Form = frmNewSN.sForm.TREFUNDBELIC
                        .txtNamaBarang.Text = sNamaBarang
                        .txtNoFaktur.Text = txtNota.Text
                        .ShowDialog()
                    End With
                    frmNewSN = Nothing
                Else
                    ' For an existing tracked line, the new HARGA goes to the STATUS_SN rows
                    ' matched by SN and INPOS to this line's serials. Invariant formatting keeps a
                    ' dot decimal, so 12500.5 stays 12500.5 under a comma-decimal culture.
                    sSQL = "UPDATE STATUS_SN INNER JOIN (SELECT * FROM TREFUNDBELIC WHERE NO_NOTA='" & SqlEscape(txtNota.Text) & "' AND RECNUM_BARANG='" & SqlEscape(sRecnum) & "') T1 ON STATUS_SN.SN=T1.SN AND STATUS_SN.INPOS=T1.INPOS SET HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & " "

                    ExecuteSQL(sSQL)

                End If

            Else
                ' Any TRACKING other than "1" recounts stock for the store and item and updates
                ' the supplier credit limit. Lines with "1" skip both here.
                ExecuteSQL("CALL sp_HitungStock('" & SqlEscape(sToko) & "','" & SqlEscape(sKelompok) & "','" & SqlEscape(sKode) & "')")
                UpdateBatasKreditSupplier(txtSupp.Text)
            End If
        End With
        ' bEdit is set before SimpanData on every path that reaches this point.
        bEdit = True

        SimpanData()

    End Sub

    ''' <summary>
    ''' Commits the editor and the current row, then writes dtTrading through daTrading with a
    ''' builder-made UPDATE. OverwriteChanges makes its WHERE clause match on the key only. Returns
    ''' True only when UpdateCurrentRow succeeds and Update does not throw. The grid is reloaded
    ''' after a success or a failed row update, but not after an exception.
    ''' </summary>
    Private Function SaveGridData() As Boolean
        Try
            Dim view As ColumnView = CType(grdGrid.FocusedView, ColumnView)
            view.CloseEditor()
            If view.UpdateCurrentRow() Then
                Dim cb As New MySql.Data.MySqlClient.MySqlCommandBuilder(daTrading)
                cb.ConflictOption = ConflictOption.OverwriteChanges
                daTrading.UpdateCommand = cb.GetUpdateCommand()
                daTrading.Update(dtTrading)
                SaveGridData = True
            End If
            RefreshGrid(txtNota.Text, "")
        Catch eX As Exception
            MsgBox(eX.Message)
        End Try
    End Function


End Class
