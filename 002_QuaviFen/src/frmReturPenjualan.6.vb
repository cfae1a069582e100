Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils
Imports QuaviFen.ModuleProject

Partial Public Class frmReturPenjualan
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub GridView1_ValidateRow(sender As Object, e As ValidateRowEventArgs) Handles GridView1.ValidateRow

        ' Rows can only be saved against a return header already stored in TRETURJUALA, so the row
        ' edit is cancelled until the header exists.
        If Not bValidFieldValue("TRETURJUALA", "NO_FAKTUR='" & EscapeSqlText(txtFaktur.Text) & "'") Then
            MsgBox("Bila menggunakan mouse, klik simpan dahulu untuk menyimpan header sebelum input barang", MsgBoxStyle.Exclamation, "Perhatian")
            e.Valid = False
            GridView1.CancelUpdateCurrentRow()
            Exit Sub
        End If

        Dim View As ColumnView = CType(sender, ColumnView)
        ' Each flag rejects exactly one validation and then resets itself, so the next attempt is
        ' checked normally.
        If bEscGrid Then
            bEscGrid = False
            e.Valid = False
        ElseIf bPromptGrid Then
            bPromptGrid = False
            e.Valid = False
        Else
            For Each column As GridColumn In GridView1.Columns
                If column.FieldName = "NAMA" Then
                    If IsDBNull(View.GetRowCellValue(e.RowHandle, "NAMA")) Or View.GetRowCellValue(e.RowHandle, "NAMA").ToString() = "" Then
                        e.Valid = False
                        MsgBox("Barang tidak boleh kosong.", MsgBoxStyle.Information, "Message")
                        GridView1.FocusedColumn = GridView1.Columns("NAMA")
                        Exit Sub
                    End If
                End If
                If column.FieldName = "GD" Then
                    If IsDBNull(View.GetRowCellValue(e.RowHandle, "GD")) Or View.GetRowCellValue(e.RowHandle, "GD").ToString() = "" Then
                        e.Valid = False
                        MsgBox("Gudang tidak boleh kosong.", MsgBoxStyle.Information, "Message")
                        GridView1.FocusedColumn = GridView1.Columns("GD")
                        Exit Sub
                    Else
                        ' Warehouse rights apply only to users other than ADMINISTRATOR. With
                        ' MLOGIN_GD set to "0", the user needs a MLOGIN_GD entry for this
                        ' warehouse or one for 'SG'.
                        If sUserName.ToUpper() <> "ADMINISTRATOR" Then
                            If Not bMultiCabang Then
                                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString() = "0" Then
                                    If Not bValidFieldValue("MLOGIN_GD", "GD='" & EscapeSqlText(View.GetRowCellValue(e.RowHandle, "GD").ToString) & "' AND " & "UID='" & EscapeSqlText(sUserName) & "'") Then

                                        If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND " & "UID='" & EscapeSqlText(sUserName) & "'") Then
                                            MsgBox("Gudang tidak terdaftar di Master User untuk user '" & sUserName & "'.", MsgBoxStyle.Information, "Pesan")
                                            GridView1.FocusedColumn = GridView1.Columns("GD")
                                            Exit Sub
                                        End If
                                    End If
                                Else
                                    ' Otherwise any warehouse present in MGUDANG is accepted.
                                    If Not bValidFieldValue("MGUDANG", "KODE='" & EscapeSqlText(View.GetRowCellValue(e.RowHandle, "GD").ToString) & "'") Then
                                        MsgBox("Salah pengisian di kolom gudang.", MsgBoxStyle.Information, "Pesan")
                                        GridView1.FocusedColumn = GridView1.Columns("GD")
                                        Exit Sub
                                    End If
                                End If
                            Else
                                ' In multi-branch mode the warehouse must belong to the current
                                ' branch sToko, unless bAdaToko lifts that limit.
                                If Not bValidFieldValue("MGUDANG", "KODE='" & EscapeSqlText(View.GetRowCellValue(e.RowHandle, "GD").ToString) & "' " &
                                                        IIf(bAdaToko, "", "AND CABANG='" & EscapeSqlText(sToko) & "'") & "") Then
                                    MsgBox("Salah pengisian di kolom gudang.", MsgBoxStyle.Information, "Pesan")
                                    GridView1.FocusedColumn = GridView1.Columns("GD")
                                    Exit Sub
                                End If
                            End If
                        End If

                    End If
                End If
                If column.FieldName = "QTY" Then
                    ' An empty quantity or one below 1 is forced to 1 rather than rejected.
                    If IsDBNull(View.GetRowCellValue(e.RowHandle, "QTY")) Or CDbl(View.GetRowCellValue(e.RowHandle, "QTY").ToString()) < 1 Then
                        View.SetRowCellValue(e.RowHandle, "QTY", 1)
                    End If
                End If
            Next
            HitTotalGrid()

            ' A new row has no stored quantity yet, so the stock check applies only to existing
            ' rows.
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                Exit Sub
            Else
                If sUserName.ToUpper() <> "ADMINISTRATOR" Then
                    If iLevelUser.ToUpper() <> "ADMIN" Then

                        ' For TRACKING "2", stock after the edit is new qty + (current stock -
                        ' stored qty). For example, 5 + (2 - 10) = -3 is rejected, while 8 + (2 -
                        ' 10) = 0 passes.
                        If View.GetRowCellValue(e.RowHandle, "TRACKING").ToString() = "2" Then
                            Dim SS As Double = GetStock(View.GetRowCellValue(e.RowHandle, "KLP").ToString(), View.GetRowCellValue(e.RowHandle, "KODE").ToString(), View.GetRowCellValue(e.RowHandle, "GD").ToString())
                            Dim QTYasal As Double = CDbl(GetFieldValue("TRETURJUALB", "RECNUM='" & EscapeSqlText(View.GetRowCellValue(e.RowHandle, "RECNUM").ToString) & "'", "QTY", ""))
                            Dim TOTSTOCK As Double = CDbl(View.GetRowCellValue(e.RowHandle, "QTY")) + (SS - QTYasal)
                            If TOTSTOCK < 0 Then
                                e.Valid = False
                                MsgBox("Tidak bisa rubah. Karena akan menyebabkan Qty minus.", MsgBoxStyle.Information, "Message")
                                GridView1.FocusedColumn = GridView1.Columns("QTY")
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub GridView1_RowUpdated(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView1.RowUpdated

        ' The new-row state and all cell values are read before SaveGridData, because it reloads
        ' the grid and the focused handle may point elsewhere afterwards.
        Dim bNewRow As Boolean = GridView1.IsNewItemRow(e.RowHandle)

        Dim sKLP, sKode, sGD, sTracking, sRecnum, sNama As String
        Dim nQty, nTotal As Double
        sKLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString()
        sKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString()
        sGD = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString()
        nQty = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"))
        sTracking = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString()
        nTotal = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TOTAL"))
        sNama = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString()
        sRecnum = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString()
        ' These shared sn* values are what the serial-number entry reads.
        snHarga = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")) 'Global Harga untuk serial number
        snNota = txtFaktur.Text
        snKLP = sKLP
        snKode = sKode
        snGD = sGD

        Dim snHrgDisc As Double = snHarga - (snHarga * (CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "DISC")) / 100))


        Dim QTYasal As Double = 0
        If Not bNewRow Then
            ' The stored quantity must be read before SaveGridData writes the edited value.
            QTYasal = CDbl(GetFieldValue("TRETURJUALB", "NO_FAKTUR='" & EscapeSqlText(txtFaktur.Text) & "' AND RECNUM='" & EscapeSqlText(sRecnum) & "'", "QTY", ""))
        End If

        If Not SaveGridData() Then Exit Sub
        If bNewRow Then
            ' After the reload, the saved new row is taken from just above the new-item row, which
            ' assumes it is listed last.
            sRecnum = GridView1.GetRowCellValue(GridView1.RowCount - 2, "RECNUM").ToString()
        End If

        txtRecnum.Text = sRecnum
        HitungTotal()

        With GridView1
            If sTracking = "1" Then
                If bNewRow Then
                    ' If the row did not reach TRETURJUALB, serial entry is skipped, because it
                    ' needs the row's RECNUM.
                    If Not bValidFieldValue("TRETURJUALB", "RECNUM='" & EscapeSqlText(sRecnum) & "'") Then
                        RefreshGrid(txtFaktur.Text, "")
                        Exit Sub
                    End If

                    frmNewSN.Refresh()
                    frmNewSN.sRecnuMBARANG = sRecnum
                    frmNewSN.Text = "Serial Number - Retur Jual"
                    frmNewSN.sn_Form = frmNewSN.sForm.TRETURJUALC
                    frmNewSN.txtNamaBarang.Text = sNama
                    frmNewSN.txtNoFaktur.Text = txtFaktur.Text
                    frmNewSN.ShowDialog()
                    ' The serial form is shown modally, and the reference is cleared afterwards so
                    ' the next row gets a fresh one.
                    frmNewSN = Nothing
                Else
                    ' Edits to an existing serial-tracked row only push the new price to its
                    ' serials in STATUS_SN, matched on SN and INPOS.
                    sSQL = "UPDATE STATUS_SN INNER JOIN (SELECT * FROM TRETURJUALC WHERE NO_FAKTUR='" & EscapeSqlText(txtFaktur.Text) & "' AND " & "RECNUM_BARANG='" & EscapeSqlText(sRecnum) & "') T1 ON STATUS_SN.SN=T1.SN AND STATUS_SN.INPOS=T1.INPOS SET " _
                    & "HARGA=" & snHarga & " "
                    ExecuteSQL(sSQL)
                End If
            ElseIf sTracking = "2" Then
                ' Tracking "2" and "4" rows change warehouse stock, so stock for this item in the
                ' current branch is recalculated before credit.
                ExecuteSQL("CALL sp_HitungStock('" & EscapeSqlText(sToko) & "','" & EscapeSqlText(sKLP) & "','" & EscapeSqlText(sKode) & "')")
                UpdateBatasKreditPelanggan(txtPelanggan.Text)
            ElseIf sTracking = "4" Then
                ExecuteSQL("CALL sp_HitungStock('" & EscapeSqlText(sToko) & "','" & EscapeSqlText(sKLP) & "','" & EscapeSqlText(sKode) & "')")
                UpdateBatasKreditPelanggan(txtPelanggan.Text)

            Else
                UpdateBatasKreditPelanggan(txtPelanggan.Text)

            End If
        End With
        ' bEdit is set before SimpanData so the header is saved as an edit, not an insert.
        bEdit = True
        SimpanData()
    End Sub

    Private Function SaveGridData() As Boolean
        Dim bSaved As Boolean
        Try
            Dim View As ColumnView = CType(grdGrid.FocusedView, ColumnView)
            ' CloseEditor commits the value still in the cell editor; otherwise UpdateCurrentRow
            ' would miss it.
            View.CloseEditor()

            If View.UpdateCurrentRow() Then
                Dim commandBuilder As New MySqlCommandBuilder(daTrading)
                ' OverwriteChanges makes the UPDATE match on key only, so the last writer wins and
                ' no concurrency error is raised.
                commandBuilder.ConflictOption = ConflictOption.OverwriteChanges
                daTrading.UpdateCommand = commandBuilder.GetUpdateCommand()
                daTrading.Update(dtTrading)
                bSaved = True
            End If
            ' The grid is reloaded even when nothing was saved or an error occurred.
            RefreshGrid(txtFaktur.Text, "")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' False is returned when UpdateCurrentRow refuses the row or any step throws.
        Return bSaved
    End Function

    Private Shared Function EscapeSqlText(ByVal sValue As String) As String
        ' Nothing becomes an empty string, so the quoted SQL literal stays well-formed.
        If sValue Is Nothing Then Return ""
        Return Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(sValue)
    End Function
End Class
