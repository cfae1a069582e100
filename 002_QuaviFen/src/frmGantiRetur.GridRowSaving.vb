' Validates and saves the item rows of frmGantiRetur's grid. GridView1_ValidateRow runs first. It
' requires the header in TGANTIRETURA, then checks the warehouse rights, the minimum price, the
' customer's credit and the stock. GridView1_RowUpdated then reads the row's values and calls
' SaveGridData, which writes dtTrading through daTrading and reloads the grid. After that it
' updates the item's selling price, the serial-number or HPP records and the customer credit
' figures. Form-level state ties the calls together: bEscGrid, bPromptGrid and bAuthorized steer
' validation, and the sn* fields are filled during the update.
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns

Partial Public Class frmGantiRetur
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Checks run in a fixed order. Most failures set e.Valid to False, show a message, move focus
    ''' to the offending column and exit. Nearly every check is a database lookup, so each row
    ''' commit costs several queries.
    ''' </summary>
    Private Sub GridView1_ValidateRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles GridView1.ValidateRow

        ' The invoice header must already be saved in TGANTIRETURA. If it is not, the pending
        ' edits are thrown away by CancelUpdateCurrentRow instead of only being rejected.
        If BELREVEX.CELLULAR.bValidFieldValue("TGANTIRETURA", "NO_FAKTUR='" + SqlText(txtFaktur.Text) + "'") = False Then
            MsgBox("Bila menggunakan mouse, klik simpan dahulu untuk menyimpan header sebelum input barang", MsgBoxStyle.Exclamation, "Perhatian")
            e.Valid = False
            GridView1.CancelUpdateCurrentRow()
            Return
        End If

        Dim View As ColumnView
        Dim stock As Double
        Dim NewQty As Double

        View = sender

        ' bEscGrid and bPromptGrid are one-shot flags. Each is cleared here and rejects exactly
        ' one validation pass, with no message.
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
        'validating masukan baris kosong
        For Each Col As GridColumn In GridView1.Columns
            ' The loop over columns only decides whether a check runs, based on the column being
            ' present. The values themselves are always read by field name from e.RowHandle.
            If Col.FieldName = "NAMA" Then
                If IsDBNull(View.GetRowCellValue(e.RowHandle, "NAMA")) Or View.GetRowCellValue(e.RowHandle, "NAMA").ToString.Trim() = "" Then
                    e.Valid = False
                    MsgBox("Barang tidak boleh kosong.", MsgBoxStyle.Information, "Message")
                    GridView1.FocusedColumn = GridView1.Columns("NAMA")
                    Exit Sub
                End If
            End If
            If Col.FieldName = "GD" Then
                If IsDBNull(View.GetRowCellValue(e.RowHandle, "GD")) Or View.GetRowCellValue(e.RowHandle, "GD").ToString.Trim() = "" Then
                    e.Valid = False
                    MsgBox("Gudang tidak boleh kosong.", MsgBoxStyle.Information, "Message")
                    GridView1.FocusedColumn = GridView1.Columns("GD")
                    Exit Sub
                Else
                    ' The administrator skips all warehouse rules. In single-branch mode with
                    ' MSYSTEM.MLOGIN_GD equal to "0", the user needs an MLOGIN_GD row for this
                    ' warehouse or for 'SG'. Otherwise the warehouse code only has to exist in
                    ' MGUDANG.
                    If sUserName.ToUpper() <> "ADMINISTRATOR" Then
                        If bMultiCabang = False Then
                            If BELREVEX.CELLULAR.GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString() = "0" Then
                                If BELREVEX.CELLULAR.bValidFieldValue("MLOGIN_GD", "GD='" & SqlText(View.GetRowCellValue(e.RowHandle, "GD").ToString) & "' AND UID='" & SqlText(sUserName) & "'") = False Then
                                    If BELREVEX.CELLULAR.bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlText(sUserName) & "'") = False Then
                                        e.Valid = False
                                        MsgBox("Gudang tidak terdaftar di Master User untuk user '" & sUserName & "'.", MsgBoxStyle.Information, "Pesan")
                                        GridView1.FocusedColumn = GridView1.Columns("GD")
                                        Exit Sub
                                    End If
                                End If
                            Else
                                If BELREVEX.CELLULAR.bValidFieldValue("MGUDANG", "KODE='" & SqlText(View.GetRowCellValue(e.RowHandle, "GD").ToString) & "'") = False Then
                                    e.Valid = False
                                    MsgBox("Salah pengisian di kolom gudang.", MsgBoxStyle.Information, "Pesan")
                                    GridView1.FocusedColumn = GridView1.Columns("GD")
                                    Exit Sub
                                End If
                            End If
                        Else
                            ' In multi-branch mode the warehouse must exist in MGUDANG. Unless
                            ' bAdaToko is True, its CABANG must also equal sToko.
                            If BELREVEX.CELLULAR.bValidFieldValue("MGUDANG", "KODE='" & SqlText(View.GetRowCellValue(e.RowHandle, "GD").ToString) & "' " & IIf(bAdaToko = True, "", "AND CABANG='" & SqlText(sToko) & "'") & "") = False Then
                                e.Valid = False
                                MsgBox("Salah pengisian di kolom gudang.", MsgBoxStyle.Information, "Pesan")
                                GridView1.FocusedColumn = GridView1.Columns("GD")
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
            If Col.FieldName = "QTY" Then
                ' A null or below-1 quantity is replaced with 1 rather than rejected, so an
                ' entered 0 is saved as 1.
                If IsDBNull(View.GetRowCellValue(e.RowHandle, "QTY")) OrElse View.GetRowCellValue(e.RowHandle, "QTY").ToString.Trim() < 1 Then
                    View.SetRowCellValue(e.RowHandle, "QTY", 1)
                End If
            End If
            If Col.FieldName = "HARGA" Then
                ' A null or below-1 price is set to 0, so a price of 0.5 is zeroed too.
                If IsDBNull(View.GetRowCellValue(e.RowHandle, "HARGA")) OrElse View.GetRowCellValue(e.RowHandle, "HARGA").ToString.Trim() < 1 Then
                    View.SetRowCellValue(e.RowHandle, "HARGA", 0)
                End If
            End If
        Next

        Dim HargaBaru As Double = 0
        ' A new row passes its full price to the credit check. An existing row passes only the
        ' change against the stored TGANTIRETURB line. For example, stored 100 and now 120 sends
        ' 20, so the old amount is not counted twice.
        If GridView1.IsNewItemRow(e.RowHandle) Then
            HargaBaru = View.GetRowCellValue(e.RowHandle, "HARGA")
        Else
            HargaBaru = CDbl(View.GetRowCellValue(e.RowHandle, "HARGA")) - CDbl(BELREVEX.CELLULAR.GetFieldValue("TGANTIRETURB", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "' AND RECNUM='" & SqlText(View.GetRowCellValue(e.RowHandle, "RECNUM").ToString) & "'", "HARGA", ""))
        End If

        ' A False result from BatasKreditPelanggan rejects the row without a message from this
        ' method.
        If BatasKreditPelanggan(txtPelanggan.Text, HargaBaru) = False Then
            e.Valid = False
            Exit Sub
        End If

        HitTotalGrid()
        Dim SHarga As Double = 0
        ' The minimum price is STD_JUAL from MKLPHARGA when the customer has a KLP_HARGA price
        ' group, matched on that group, KLP and KODE. Without a group it is MBARANG.MIN_JUAL.
        If BELREVEX.CELLULAR.GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan.Text) & "'", "KLP_HARGA", "").ToString <> "" Then
            SHarga = BELREVEX.CELLULAR.GetFieldValue("MKLPHARGA", "KODE_HARGA='" & SqlText(BELREVEX.CELLULAR.GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan.Text) & "'", "KLP_HARGA", "").ToString) & "' AND KLP='" & SqlText(View.GetRowCellValue(e.RowHandle, "KLP").ToString) & "' AND KODE='" & SqlText(View.GetRowCellValue(e.RowHandle, "KODE").ToString) & "'", "STD_JUAL", "")
        Else
            SHarga = BELREVEX.CELLULAR.GetFieldValue("MBARANG", "KLP='" & SqlText(View.GetRowCellValue(e.RowHandle, "KLP").ToString) & "' AND KODE='" & SqlText(View.GetRowCellValue(e.RowHandle, "KODE").ToString) & "'", "MIN_JUAL", "")
        End If
        ' The price compared against the minimum is read from the focused row.
        If CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")) < SHarga Then
            ' Each of the three slots stays False when its MSYSTEM AUTHORIZED setting is empty.
            ' Otherwise it becomes True when iLevelUser matches the setting, ignoring case.
            Dim bAuth(2) As Boolean
            If BELREVEX.CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper <> "" Then
                bAuth(0) = (iLevelUser.ToUpper = BELREVEX.CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper)
            End If
            If BELREVEX.CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper <> "" Then
                bAuth(1) = (iLevelUser.ToUpper = BELREVEX.CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper)
            End If
            If BELREVEX.CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper <> "" Then
                bAuth(2) = (iLevelUser.ToUpper = BELREVEX.CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper)
            End If

            ' If no level matches, bAuthorized decides. When it is False, frmAuthorized opens and
            ' this pass is rejected. When it is True, it is reset and this one row is let through,
            ' so each approval covers a single save.
            If bAuth(0) = False And bAuth(1) = False And bAuth(2) = False Then
                If bAuthorized = False Then
                    frmAuthorized.lblInfo.Text = "Harga lebih kecil dari harga minimum. Masukkan password dengan level " + BELREVEX.CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper + " untuk melanjutkan."
                    frmAuthorized.ShowDialog()
                    e.Valid = False
                    Exit Sub
                Else
                    bAuthorized = False
                End If
            End If
        End If
        ' Stock is checked only for TRACKING "2". A new row tests its whole quantity against
        ' GetStock for KLP, KODE and GD. For example, stock 5 and quantity 7 gives -2, which is
        ' rejected with the remaining stock and unit shown.
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
            If View.GetRowCellValue(e.RowHandle, "TRACKING").ToString = "2" Then
                stock = GetStock(View.GetRowCellValue(e.RowHandle, "KLP").ToString, View.GetRowCellValue(e.RowHandle, "KODE").ToString, View.GetRowCellValue(e.RowHandle, "GD").ToString)
                NewQty = View.GetRowCellValue(e.RowHandle, "QTY")
                If (stock - NewQty) < 0 Then
                    e.Valid = False
                    MsgBox("Persedian tidak mencukupi." & vbCrLf & "Sisa persediaan " & stock & " " & BELREVEX.CELLULAR.GetFieldValue("MBARANG", "KLP='" & SqlText(View.GetRowCellValue(e.RowHandle, "KLP").ToString) & "' AND KODE='" & SqlText(View.GetRowCellValue(e.RowHandle, "KODE").ToString) & "'", "SATUAN", "") & " untuk Gudang " & View.GetRowCellValue(e.RowHandle, "GD").ToString & ".", MsgBoxStyle.Information, "Message")
                    GridView1.FocusedColumn = GridView1.Columns("QTY")
                Else
                    ' A row that passes can still warn. When MIN_STOCK is above 0 and the
                    ' remainder is at or below it, a warning is shown. For example, stock 10,
                    ' quantity 7 and minimum 3 leaves 3, which warns but is still accepted.
                    Dim minstok As Double = BELREVEX.CELLULAR.GetFieldValue("MBARANG", "KLP='" & SqlText(View.GetRowCellValue(e.RowHandle, "KLP").ToString) & "' AND KODE='" & SqlText(View.GetRowCellValue(e.RowHandle, "KODE").ToString) & "'", "MIN_STOCK", "")
                    If minstok > 0 Then
                        If (stock - NewQty) <= minstok Then
                            MsgBox("Persedian Stok barang sudah melewati batas minumum stok, silahkan order barang kembali.", MsgBoxStyle.Information, "Message")
                        End If
                    End If
                End If
            End If
        Else
            If View.GetRowCellValue(e.RowHandle, "TRACKING").ToString = "2" Then
                stock = GetStock(View.GetRowCellValue(e.RowHandle, "KLP").ToString, View.GetRowCellValue(e.RowHandle, "KODE").ToString, View.GetRowCellValue(e.RowHandle, "GD").ToString)
                ' An edited row needs stock only for the increase over its stored QTY. For
                ' example, stored 4 and new 6 needs 2. A lower quantity gives a negative need and
                ' always passes. This path gives no minimum-stock warning.
                Dim oldQty As Double = BELREVEX.CELLULAR.GetFieldValue("TGANTIRETURB", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "' AND RECNUM='" & SqlText(View.GetRowCellValue(e.RowHandle, "RECNUM").ToString) & "'", "QTY", "")
                NewQty = CDbl(View.GetRowCellValue(e.RowHandle, "QTY")) - oldQty
                If (stock - NewQty) < 0 Then
                    e.Valid = False
                    MsgBox("Persedian tidak mencukupi." & vbCrLf & "Sisa persediaan " & stock & " " & BELREVEX.CELLULAR.GetFieldValue("MBARANG", "KLP='" & SqlText(View.GetRowCellValue(e.RowHandle, "KLP").ToString) & "' AND KODE='" & SqlText(View.GetRowCellValue(e.RowHandle, "KODE").ToString) & "'", "SATUAN", "") & " untuk Gudang " & View.GetRowCellValue(e.RowHandle, "GD").ToString & ".", MsgBoxStyle.Information, "Message")
                    GridView1.FocusedColumn = GridView1.Columns("QTY")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs after the grid commits a row. Every value is read from the focused row before
    ''' SaveGridData, because that call reloads the grid through RefreshGrid.
    ''' </summary>
    Private Sub GridView1_RowUpdated(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView1.RowUpdated
        Dim bBaru As Boolean
        bBaru = GridView1.IsNewItemRow(e.RowHandle)
        Dim nKLP As String, nKode As String, nGD As String, nQTy As Double
        Dim nTrack As String
        nKLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString()
        nKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString()
        nGD = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString()
        nQTy = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY")
        nTrack = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString()
        Dim nTotal As Double, nBarang As String, nRecnum As String
        nTotal = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TOTAL")
        nBarang = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString()
        nRecnum = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString()

        ' The sn* fields are form-level and keep this row's price, invoice, group, code and
        ' warehouse after the method returns.
        snHarga = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")
        snNota = txtFaktur.Text
        snKLP = nKLP
        snKode = nKode
        snGD = nGD
        Dim HargaB4 As Double
        HargaB4 = snHarga - (snHarga * (CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "DISC")) / 100))
        Dim OldQty As Double = 0
        ' The old quantity must be read before SaveGridData. After the save, TGANTIRETURB already
        ' holds the new quantity.
        If bBaru = False Then
            OldQty = BELREVEX.CELLULAR.GetFieldValue("TGANTIRETURB", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "' AND RECNUM='" & SqlText(nRecnum) & "'", "QTY", "")
        End If
        If SaveGridData() = False Then
            Exit Sub
        End If

        ' Every save overwrites the item's JUAL in MBARANG with this line's price. Invariant
        ' culture keeps the decimal point as '.' in the SQL text.
        BELREVEX.CELLULAR.ExecuteSQL("UPDATE MBARANG SET JUAL=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE KLP='" & SqlText(snKLP) & "' AND KODE='" & SqlText(snKode) & "'")
        If bBaru = True Then
            ' A new row has no RECNUM before it is saved. The RECNUM is taken from row handle
            ' RowCount - 2 of the refreshed grid.
            nRecnum = GridView1.GetRowCellValue(GridView1.RowCount - 2, "RECNUM").ToString()
        End If

        lblInfo.Text = ""

        HitungTotal()

        With GridView1
            ' TRACKING "1" rows carry serial numbers. A new row whose RECNUM is not found in
            ' TGANTIRETURB causes a refresh and an exit, skipping the credit update and bEdit.
            ' Otherwise frmNewSN opens modally to enter serials in TGANTIRETURC for that RECNUM.
            If nTrack = "1" Then
                If bBaru = True Then
                    If BELREVEX.CELLULAR.bValidFieldValue("TGANTIRETURB", "RECNUM='" & SqlText(nRecnum) & "'") = False Then
                        RefreshGrid(txtFaktur.Text, "")
                        Exit Sub

                    Else
                        bCtrl_F4 = False
                        frmNewSN.Refresh()
                        frmNewSN.sRecnuMBARANG = nRecnum
                        frmNewSN.Text = "Serial Number - Ganti Retur"
                        frmNewSN.sn_Form = frmNewSN.sForm.TGANTIRETURC
                        frmNewSN.txtNamaBarang.Text = nBarang
                        frmNewSN.txtNoFaktur.Text = txtFaktur.Text
                        frmNewSN.ShowDialog()
                        ' Setting the default form instance to Nothing discards it, so the next
                        ' use of frmNewSN creates a fresh form.
                        frmNewSN = Nothing
                    End If

                Else
                    ' For an edited serial line, the new price is copied to every STATUS_SN row
                    ' that matches, by SN and INPOS, this line's serials in TGANTIRETURC.
                    BELREVEX.CELLULAR.sSQL = "UPDATE STATUS_SN INNER JOIN (SELECT * FROM TGANTIRETURC WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "' AND RECNUM_BARANG='" & SqlText(nRecnum) & "') T1 ON STATUS_SN.SN=T1.SN AND STATUS_SN.INPOS=T1.INPOS SET HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                    BELREVEX.CELLULAR.ExecuteSQL(BELREVEX.CELLULAR.sSQL)
                End If
                UpdateBatasKreditPelanggan(txtPelanggan.Text)
            ElseIf nTrack = "2" Then
                ' For TRACKING "2", a new line gets its HPP from ProsesHPP_T2 for the saved
                ' quantity.
                If bBaru = True Then
                    ''''''''''''''HPP'''''''''''''''''''''''
                    Dim dHPP As Double = ProsesHPP_T2(nQTy, nKLP, nKode)
                    BELREVEX.CELLULAR.sSQL = "UPDATE TGANTIRETURB SET HPP=" & dHPP.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE RECNUM='" & SqlText(nRecnum) & "' "
                    BELREVEX.CELLULAR.ExecuteSQL(BELREVEX.CELLULAR.sSQL)
                Else
                    ' An edited line is recosted only when its quantity changed. ProsesHPP_T2Edit
                    ' with the old quantity must return True before HPP is zeroed and recomputed
                    ' for the new quantity. A price-only edit keeps the stored HPP.
                    If OldQty <> nQTy Then
                        If ProsesHPP_T2Edit(OldQty, nKLP, nKode) = True Then
                            '''''''reset rehitung hpp new
                            BELREVEX.CELLULAR.sSQL = "UPDATE TGANTIRETURB SET HPP=0 WHERE RECNUM='" & SqlText(nRecnum) & "' "
                            BELREVEX.CELLULAR.ExecuteSQL(BELREVEX.CELLULAR.sSQL)
                            ''''''''''''''HPP'''''''''''''''''''''''
                            Dim dHPP As Double = ProsesHPP_T2(nQTy, nKLP, nKode)
                            BELREVEX.CELLULAR.sSQL = "UPDATE TGANTIRETURB SET HPP=" & dHPP.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE RECNUM='" & SqlText(nRecnum) & "' "
                            BELREVEX.CELLULAR.ExecuteSQL(BELREVEX.CELLULAR.sSQL)
                        End If
                    End If
                End If
                ' sp_HitungStock runs for sToko and the item after every TRACKING "2" save, new or
                ' edited.
                BELREVEX.CELLULAR.ExecuteSQL("CALL sp_HitungStock('" & SqlText(sToko) & "','" & SqlText(nKLP) & "','" & SqlText(nKode) & "')")
                UpdateBatasKreditPelanggan(txtPelanggan.Text)
            Else
                UpdateBatasKreditPelanggan(txtPelanggan.Text)
            End If
        End With
        ' bEdit becomes True only when the whole save path finishes. Early exits leave it as it
        ' was.
        bEdit = True
    End Sub

    ''' <summary>
    ''' Returns True only when the focused row is committed and daTrading.Update completes without
    ''' an exception.
    ''' </summary>
    Private Function SaveGridData() As Boolean
        Dim bResult As Boolean
        Try
            Dim View As ColumnView = grdGrid.FocusedView
            View.CloseEditor()
            If View.UpdateCurrentRow() Then
                Dim dbuild As New MySqlCommandBuilder(daTrading)
                ' With OverwriteChanges, the generated UPDATE matches rows by primary key only, so
                ' a concurrent change to the same row is overwritten rather than reported.
                dbuild.ConflictOption = ConflictOption.OverwriteChanges
                daTrading.UpdateCommand = dbuild.GetUpdateCommand
                daTrading.Update(dtTrading)
                bResult = True
            End If
            ' The reload also runs when UpdateCurrentRow returns False. An exception skips it,
            ' shows its message and returns False.
            RefreshGrid(txtFaktur.Text, "")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return bResult
    End Function

End Class
