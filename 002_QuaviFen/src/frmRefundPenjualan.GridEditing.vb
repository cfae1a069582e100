' Deletes, prints and edits the lines of the sales refund note whose number is in txtNota, working
' through the CELLULAR helpers against TREFUNDJUALA, TREFUNDJUALB and TREFUNDJUALC. An edited grid
' row goes through ValidateRow, which checks fields and calls HitTotalGrid. RowUpdated then calls
' SaveGridData to write dtTrading through daTrading and refresh the grid, opens frmNewSN for
' serial-tracked lines or recounts stock for the others, and ends in SimpanData. Deletion runs
' bottom-up: serial numbers before their line, and all lines and serials before the note, which is
' refused once TNOTAKREDITB rows reference it. The sn* fields, bEscGrid and bPromptGrid are form
' state shared with the serial-number dialog and with the next ValidateRow.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports BELREVEX
Imports DevExpress.XtraGrid.Columns

Partial Public Class frmRefundPenjualan
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Escapes a value with MySqlHelper.EscapeString so it can be placed inside the single-quoted
    ''' literals of the SQL built in this class. Nothing becomes an empty string, so a cleared text
    ''' box still yields a valid literal.
    ''' </summary>
    Private Function EscSql(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(sValue)
    End Function

    Private Sub cmdHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHapus.Click
        ' The lock check runs before the permission check, and either one ends the handler
        ' silently. Any message comes from those helpers.
        If LockTransaksi(7, txtNota.Text, dtTgl.DateTime, True, False) = True Then Return
        If CELLULAR.cekPermission(iLevelUser, "T10", CELLULAR.eTipeProses.Delete, "") = False Then Return


        Dim dsNotaKredit As New DataSet, sPesan As String = ""
        ' Looks for credit-note rows whose NO_FAKTUR equals this note number. Any match blocks the
        ' delete and lists each voucher with its date.
        dsNotaKredit = CELLULAR.GetDataSet("TNOTAKREDITB", "SELECT * FROM TNOTAKREDITB WHERE NO_FAKTUR='" & EscSql(txtNota.Text) & "'")
        If dsNotaKredit.Tables("TNOTAKREDITB").Rows.Count > 0 Then
            For i As Integer = 0 To dsNotaKredit.Tables("TNOTAKREDITB").Rows.Count - 1
                ' TGL is converted through its string form, so the stored date must parse under
                ' the current culture before it is shown as dd/MM/yyyy.
                sPesan = sPesan & "VOUCHER : " & dsNotaKredit.Tables("TNOTAKREDITB").Rows(i).Item("VOUCHER").ToString() & " ,TGL : " & Format(CDate(dsNotaKredit.Tables("TNOTAKREDITB").Rows(i).Item("TGL").ToString()), "dd/MM/yyyy").ToString & " " & vbCrLf
            Next
            MsgBox("Transaksi '" & txtNota.Text & "' tidak bisa di ubah karena sudah ada penerimaan." & vbCrLf & sPesan, MsgBoxStyle.Information, "Pesan")
            Return
        End If

        If MsgBox("No Nota '" & txtNota.Text & "' akan di hapus?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
            ' The header is deleted only after the user confirms and no TREFUNDJUALB or
            ' TREFUNDJUALC rows remain for the note. Otherwise the user is told which child rows
            ' to remove first.
            If CELLULAR.bValidFieldValue("TREFUNDJUALB", "NO_NOTA='" & EscSql(txtNota.Text) & "'") = True Then
                MsgBox("Hapus Barang dahulu.", MsgBoxStyle.Information, "Pesan")
                Return
            End If
            If CELLULAR.bValidFieldValue("TREFUNDJUALC", "NO_NOTA='" & EscSql(txtNota.Text) & "'") = True Then
                MsgBox("Hapus Serial Number dahulu.", MsgBoxStyle.Information, "Pesan")
                Return
            End If

            CELLULAR.sSQL = "DELETE FROM TREFUNDJUALA WHERE NO_NOTA='" & EscSql(txtNota.Text) & "'"
            CELLULAR.ExecuteSQL(CELLULAR.sSQL)

            ' After the header row is gone, the form is unlocked, the buttons are reset and the
            ' fields are cleared, leaving focus on the add button for a new note.
            LockedControl(False)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdCetak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCetak.Click
        ' Resets the paper type to its first entry on every print request, before the permission
        ' check can end the handler.
        cboTipeKertas.SelectedIndex = 0
        If CELLULAR.cekPermission(iLevelUser, "T10", CELLULAR.eTipeProses.Print, "") = False Then Return

        ' Only a user named ADMINISTRATOR (case-insensitive) skips the transaction lock check when
        ' printing.
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            If LockTransaksi(7, txtNota.Text, dtTgl.DateTime, True, False) = True Then Return
        End If

        If (GridView1.RowCount < 1) Then
            MsgBox("Tidak ada detil yang bisa di cetak.", MsgBoxStyle.Information, "Message")
            Return
        End If
        panelMedia.Visible = True

        ' Centres the print panel on the form. For example, a form 800 wide and a panel 300 wide
        ' give X = 400 - 150 = 250.
        PanelCetak.Location = New Point(CInt(Me.Width / 2 - PanelCetak.Width / 2), CInt(Me.Height / 2 - PanelCetak.Height / 2))
        PanelCetak.Visible = True
        SimpleButton2.Focus()

        ' Store attributes come from the store typed on the form when bAdaToko is set, and from
        ' sToko otherwise.
        If bAdaToko Then
            GetAttributToko(Me.txtToko.Text)
        Else
            GetAttributToko(sToko)
        End If
    End Sub

    Private Sub txtSupp_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE AKTIF=1", "MPELANGGAN", _
                      New String() {"Nama", "Kode", "Alamat"}, True, New String() {"NAMA"}, _
                      New Integer() {250, 100, 230}, New Boolean() {True, True, True}, _
                      enumMaster.PELANGGAN, eJTrans.Master, "", "") Then
            ' txtPelanggan receives sValues(1), and its EditValueChanged handler then treats that
            ' value as a customer KODE.
            Me.txtPelanggan.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPelanggan.EditValueChanged
        ' Shows the name of the active customer with this code, or an empty string when no active
        ' customer matches.
        Me.txtNamaPelanggan.Text = CELLULAR.GetFieldValue("MPELANGGAN", "KODE='" & EscSql(Me.txtPelanggan.Text) & "' AND AKTIF=1", "NAMA", "").ToString()
    End Sub

    Private Sub DeleteGrid()
        ' Deleting a line is allowed only while the save button is enabled, when the grid has more
        ' than one row, and never for the new-item row.
        If cmdSimpan.Enabled = False Then Return
        If GridView1.RowCount <= 1 Then Return
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then Exit Sub

        If MsgBox("Apakah anda yakin ingin menghapus barang ini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Message") = MsgBoxResult.Yes Then
            ' A line with TRACKING "1" can be deleted only after all its TREFUNDJUALC serial rows
            ' (matched by note and line RECNUM) are removed.
            If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                Dim dsCekSN As New DataSet
                dsCekSN = CELLULAR.GetDataSet("TREFUNDJUALC", "SELECT * FROM TREFUNDJUALC WHERE NO_NOTA='" & EscSql(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NO_NOTA").ToString()) & "' AND RECNUM_BARANG='" & EscSql(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString()) & "'")
                If dsCekSN.Tables("TREFUNDJUALC").Rows.Count > 0 Then
                    MsgBox("Hapus S/N terlebih dahulu.", MsgBoxStyle.Information, "Pesan")
                    Return
                End If
            End If

            Dim sKLP As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
            Dim sKode As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
            Dim sGD As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
            Dim sQty As Double = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"))
            Dim sTracking As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
            Dim Total As Double = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TOTAL"))
            Dim sRecnuM_Barang As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString


            ' Deletes the single line identified by note number and RECNUM, then reloads the grid
            ' from the database.
            CELLULAR.sSQL = "DELETE FROM TREFUNDJUALB WHERE NO_NOTA='" & EscSql(txtNota.Text) & "' AND RECNUM='" & EscSql(sRecnuM_Barang) & "'"
            CELLULAR.ExecuteSQL(CELLULAR.sSQL)

            RefreshGrid(txtNota.Text, "")

            ' For TRACKING "2" lines, the stock recount is called after the delete so that
            ' sp_HitungStock sees the line already gone. The customer's credit limit is then
            ' updated the same way.
            If sTracking = "2" Then CELLULAR.ExecuteSQL("CALL sp_HitungStock('" & EscSql(sToko) & "','" & EscSql(sKLP) & "','" & EscSql(sKode) & "')")

            UpdateBatasKreditPelanggan(txtPelanggan.Text)
        End If
    End Sub

    Private Sub HitTotalGrid()
        Try
            Dim nHrgSup1 As Double, Total As Double

            ' TOTAL is the price difference times quantity. For example, HARGA_LAMA 100000, HARGA
            ' 90000 and QTY 2 give (100000 - 90000) * 2 = 20000.
            nHrgSup1 = (CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA_LAMA")) - CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA"))) * CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"))

            Total = nHrgSup1
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, "TOTAL", Total)
        Catch ex As Exception
            ' If a cell is null or not numeric, CDbl throws, the message is shown and TOTAL keeps
            ' its previous value.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub GridView1_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GridView1.FocusedColumnChanged
        On Error Resume Next

        Select Case e.PrevFocusedColumn.FieldName

            Case "NAMA"
            Case "GD"

            Case "HARGA"

        End Select
    End Sub

    Private Sub GridView1_InvalidRowException(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles GridView1.InvalidRowException
        ' NoAction suppresses the grid's own error dialog when ValidateRow sets e.Valid to False,
        ' so only this class's messages appear and the row stays in edit mode.
        e.ExceptionMode = ExceptionMode.NoAction
    End Sub

    Private Sub GridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        If GridView1.RowCount > 0 Then
            ' Delete removes the focused line, F11 opens serial entry for the focused line,
            ' Shift+F4 opens serial entry for the whole note, and Escape leaves the grid.
            If e.KeyCode = Keys.Delete Then
                DeleteGrid()

            ElseIf e.KeyCode = Keys.F11 Then
                If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then Exit Sub

                ' These form-level sn* fields carry the focused line's note, group, code,
                ' warehouse and prices for the serial-number form.
                snNota = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NO_NOTA").ToString
                snKLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
                snKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
                snGD = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
                snHarga = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA"))
                snHargaLama = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA_LAMA"))
                Dim snRecnuMBARANG As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString

                ' Only lines with TRACKING "1" open the serial dialog on F11. Other lines ignore
                ' the key.
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                    frmNewSN.Refresh()
                    frmNewSN.sRecnuMBARANG = snRecnuMBARANG
                    frmNewSN.Text = "Serial Number - Refund Jual"
                    frmNewSN.sn_Form = frmNewSN.sForm.TREFUNDJUALC
                    frmNewSN.txtNamaBarang.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
                    frmNewSN.txtNoFaktur.Text = txtNota.Text
                    frmNewSN.ShowDialog()
                    frmNewSN = Nothing
                End If
            ElseIf e.Shift And e.KeyCode = Keys.F4 Then
                ' Rebuilds IMEITEMP for this note by deleting its rows and copying every serial of
                ' the note in RECNUM order, with HPP_SN 0 and an empty GD.
                CELLULAR.ExecuteSQL("DELETE FROM IMEITEMP WHERE NO_FAKTUR='" & EscSql(txtNota.Text) & "'")

                CELLULAR.sSQL = "INSERT INTO IMEITEMP(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,GD) " & vbCrLf
                CELLULAR.sSQL = CELLULAR.sSQL & "SELECT RECNUM_BARANG,NO_NOTA,KLP,KODE,SN,DOE,INPOS,0 AS HPP_SN,'' AS GD FROM TREFUNDJUALC WHERE NO_NOTA='" & EscSql(txtNota.Text) & "' ORDER BY RECNUM "
                CELLULAR.ExecuteSQL(CELLULAR.sSQL)

                ' bCtrl_F4, together with empty KLP, KODE and GD, marks this dialog session as
                ' covering the whole note rather than a single line.
                bCtrl_F4 = True

                snNota = Me.txtNota.Text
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
            ElseIf e.KeyCode = Keys.Escape Then
                ' bEscGrid makes the next ValidateRow reject the row once, which discards the
                ' pending edit. Focus moves to txtKet when no cell editor is still open.
                bEscGrid = True
                GridView1.Focus()
                If GridView1.IsEditing = False Then
                    txtKet.Focus()
                End If
            End If
        End If

    End Sub

    Private Sub GridView1_ValidateRow(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles GridView1.ValidateRow
        Dim view As ColumnView
        ' Rejects and cancels any row edit until a TREFUNDJUALA header with this note number
        ' exists.
        If CELLULAR.bValidFieldValue("TREFUNDJUALA", "NO_NOTA='" & EscSql(txtNota.Text) & "'") = False Then
            MsgBox("Bila menggunakan mouse, klik simpan dahulu untuk menyimpan header sebelum input barang", MsgBoxStyle.Exclamation, "Perhatian")
            e.Valid = False
            GridView1.CancelUpdateCurrentRow()
            Return
        End If

        view = CType(sender, ColumnView)
        ' bEscGrid and bPromptGrid are one-shot flags: each one rejects exactly one validation and
        ' is then cleared.
        If bEscGrid = True Then
            bEscGrid = False
            e.Valid = False
            Exit Sub
        End If

        If bPromptGrid = True Then
            bPromptGrid = False
            e.Valid = False
            Exit Sub
        End If

        Dim clm As GridColumn
        ' NAMA must be neither null nor empty. A null QTY or one below 1 is silently set to 1; for
        ' example, 0.5 becomes 1.
        For Each clm In GridView1.Columns
            Select Case clm.FieldName
                Case "NAMA"
                    If IsDBNull(view.GetRowCellValue(e.RowHandle, "NAMA")) = True Or view.GetRowCellValue(e.RowHandle, "NAMA").ToString = "" Then
                        e.Valid = False
                        MsgBox("Barang tidak boleh kosong.", MsgBoxStyle.Information, "Message")
                        GridView1.FocusedColumn = GridView1.Columns("NAMA")
                        Exit Sub
                    End If

                Case "QTY"
                    If IsDBNull(view.GetRowCellValue(e.RowHandle, "QTY")) = True OrElse CDbl(view.GetRowCellValue(e.RowHandle, "QTY").ToString) < 1 Then
                        view.SetRowCellValue(e.RowHandle, "QTY", 1)
                    End If
            End Select
        Next

        ' Recalculates TOTAL just before the row is committed, so the saved value matches the
        ' final HARGA_LAMA, HARGA and QTY.
        HitTotalGrid()
    End Sub

    Private Sub GridView1_RowUpdated(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView1.RowUpdated
        ' The focused row's values are copied before SaveGridData, because that call reloads the
        ' grid and the focused row can change.
        Dim bAddnew As Boolean = GridView1.IsNewItemRow(e.RowHandle)
        Dim sKLP As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
        Dim sKode As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
        Dim sGD As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
        Dim sQty As Double = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"))
        Dim sTracking As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
        Dim Total As Double = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TOTAL"))
        Dim sNamaBarang As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
        Dim sRecnumLama As String = Convert.ToString(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM"))

        snHarga = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA"))
        snHargaLama = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA_LAMA"))

        snNota = txtNota.Text
        snKLP = sKLP
        snKode = sKode
        snGD = sGD

        Dim nQty_Lama As Double = 0

        If bAddnew = False Then
            ' For an existing line, reads the stored QTY of the row matching note, KLP and KODE
            ' before the save overwrites it.
            nQty_Lama = CDbl(CELLULAR.GetFieldValue("TREFUNDJUALB", "NO_NOTA='" & EscSql(txtNota.Text) & "' AND KLP='" & EscSql(sKLP) & "' AND KODE='" & EscSql(sKode) & "'", "QTY", ""))
        End If

        ' When saving fails, nothing else runs: no serial dialog, no stock recount and no
        ' SimpanData.
        If SaveGridData() = False Then Return

        ' For a new line, reads RECNUM from the second-to-last row of the refreshed grid and treats
        ' it as the line just saved. The new-item row is taken to be last. An existing line keeps
        ' the RECNUM read before saving.
        Dim sRecnum As String = If(bAddnew, GridView1.GetRowCellValue(GridView1.RowCount - 2, "RECNUM").ToString(), sRecnumLama)

        With GridView1
            If sTracking = "1" Then
                If bAddnew = True Then
                    ' If the RECNUM read back is not found in TREFUNDJUALB, the grid is reloaded
                    ' and serial entry is skipped.
                    If CELLULAR.bValidFieldValue("TREFUNDJUALB", "RECNUM='" & EscSql(sRecnum) & "'") = False Then
                        RefreshGrid(txtNota.Text, "")
                        Exit Sub
                    End If

                    frmNewSN.Refresh()
                    frmNewSN.sRecnuMBARANG = sRecnum
                    frmNewSN.Text = "Serial Number - Refund Jual"
                    frmNewSN.sn_Form = frmNewSN.sForm.TREFUNDJUALC
                    frmNewSN.txtNamaBarang.Text = sNamaBarang
                    frmNewSN.txtNoFaktur.Text = txtNota.Text
                    frmNewSN.ShowDialog()
                    frmNewSN = Nothing
                Else
                    ' For an existing tracked line, writes the current HARGA into STATUS_SN for
                    ' every serial of this line, matched on SN and INPOS. The invariant culture
                    ' keeps a point as the decimal separator, so 12500.5 stays 12500.5 rather than
                    ' 12500,5.
                    CELLULAR.sSQL = "UPDATE STATUS_SN INNER JOIN (SELECT * FROM TREFUNDJUALC WHERE NO_NOTA='" & EscSql(txtNota.Text) & "' AND RECNUM_BARANG='" & EscSql(sRecnum) & "') T1 ON STATUS_SN.SN=T1.SN AND STATUS_SN.INPOS=T1.INPOS SET HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                    CELLULAR.ExecuteSQL(CELLULAR.sSQL)
                End If
            Else
                ' Lines that are not serial-tracked refresh stock for KLP and KODE in sToko, and
                ' then the customer's credit limit, after every saved edit.
                CELLULAR.ExecuteSQL("CALL sp_HitungStock('" & EscSql(sToko) & "','" & EscSql(sKLP) & "','" & EscSql(sKode) & "')")
                UpdateBatasKreditPelanggan(txtPelanggan.Text)
            End If
        End With

        ' bEdit is set before SimpanData, so the save runs as an edit of the existing note.
        bEdit = True
        SimpanData()
    End Sub

    ''' <summary>
    ''' Returns True only when the focused row commits and daTrading.Update succeeds. The result
    ''' stays False when UpdateCurrentRow fails or anything throws.
    ''' </summary>
    Private Function SaveGridData() As Boolean
        Dim view As ColumnView

        Try
            view = CType(grdGrid.FocusedView, ColumnView)
            ' CloseEditor pushes the value in an open cell editor into the row. UpdateCurrentRow
            ' then raises ValidateRow, which can reject the row.
            view.CloseEditor()

            If view.UpdateCurrentRow() = True Then
                Dim command As New MySql.Data.MySqlClient.MySqlCommandBuilder(daTrading)

                ' MySqlCommandBuilder derives the update command from daTrading's select. With
                ' OverwriteChanges, rows are matched on key columns only, so other users'
                ' intervening changes are overwritten.
                command.ConflictOption = ConflictOption.OverwriteChanges
                daTrading.UpdateCommand = command.GetUpdateCommand
                daTrading.Update(dtTrading)
                SaveGridData = True
            End If
            ' The grid is reloaded even when the row failed validation, but not when an exception
            ' was raised.
            RefreshGrid(txtNota.Text, "")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
End Class
