' Handles the line grid of a sales return and the steps around it: checking and saving each line,
' the item prompt, the serial dialogs, the search box, a few header fields and printing.
' ValidateRow refuses a line until its header row exists and its item and warehouse pass.
' RowUpdated then writes the line through SaveGridData and the data adapter, recounts stock or
' serial prices by tracking code, and rewrites the header with SimpanData. The bEscGrid and
' bPromptGrid flags, the sn* globals read by the serial dialog and iLastRow are shared state.
' Printing is a three-panel sequence whose choices carry over between clicks in TipeCetak and
' bPrint.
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

        ' Lines belong to a header, so no line is accepted until TRETURJUALA has a row for this
        ' number; the pending edit is cancelled rather than kept.
        If Not bValidFieldValue("TRETURJUALA", "NO_FAKTUR='" & EscapeSqlText(txtFaktur.Text) & "'") Then
            MsgBox("Bila menggunakan mouse, klik simpan dahulu untuk menyimpan header sebelum input barang", MsgBoxStyle.Exclamation, "Perhatian")
            e.Valid = False
            GridView1.CancelUpdateCurrentRow()
            Exit Sub
        End If

        Dim View As ColumnView = CType(sender, ColumnView)
        ' When either flag is set, the flag is cleared and only this one validation pass is
        ' refused, with no message.
        If bEscGrid Then
            bEscGrid = False
            e.Valid = False
        ElseIf bPromptGrid Then
            bPromptGrid = False
            e.Valid = False
        Else
            ' The loop visits every column but acts only on NAMA, GD and QTY, so the order of the
            ' columns in the view decides which message appears first.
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
                        ' The user name is compared in upper case, so any spelling of
                        ' ADMINISTRATOR skips every warehouse check.
                        If sUserName.ToUpper() <> "ADMINISTRATOR" Then
                            If Not bMultiCabang Then
                                ' When the MSYSTEM setting MLOGIN_GD is "0", the warehouse must be
                                ' in the user's MLOGIN_GD list, or the user must have a 'SG' row
                                ' there. Otherwise the code only has to exist in MGUDANG.
                                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString() = "0" Then
                                    If Not bValidFieldValue("MLOGIN_GD", "GD='" & EscapeSqlText(View.GetRowCellValue(e.RowHandle, "GD").ToString) & "' AND " & "UID='" & EscapeSqlText(sUserName) & "'") Then

                                        If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND " & "UID='" & EscapeSqlText(sUserName) & "'") Then
                                            e.Valid = False
                                            MsgBox("Gudang tidak terdaftar di Master User untuk user '" & sUserName & "'.", MsgBoxStyle.Information, "Pesan")
                                            GridView1.FocusedColumn = GridView1.Columns("GD")
                                            Exit Sub
                                        End If
                                    End If
                                Else
                                    If Not bValidFieldValue("MGUDANG", "KODE='" & EscapeSqlText(View.GetRowCellValue(e.RowHandle, "GD").ToString) & "'") Then
                                        e.Valid = False
                                        MsgBox("Salah pengisian di kolom gudang.", MsgBoxStyle.Information, "Pesan")
                                        GridView1.FocusedColumn = GridView1.Columns("GD")
                                        Exit Sub
                                    End If
                                End If
                            Else
                                ' With several branches the code must exist in MGUDANG, and unless
                                ' bAdaToko is set it must also belong to the session branch sToko.
                                If Not bValidFieldValue("MGUDANG", "KODE='" & EscapeSqlText(View.GetRowCellValue(e.RowHandle, "GD").ToString) & "' " &
                                                        IIf(bAdaToko, "", "AND CABANG='" & EscapeSqlText(sToko) & "'") & "") Then
                                    e.Valid = False
                                    MsgBox("Salah pengisian di kolom gudang.", MsgBoxStyle.Information, "Pesan")
                                    GridView1.FocusedColumn = GridView1.Columns("GD")
                                    Exit Sub
                                End If
                            End If
                        End If

                    End If
                End If
                If column.FieldName = "QTY" Then
                    ' An empty quantity or one below 1 is raised to 1 rather than refused, so 0.5
                    ' or -3 both become 1.
                    If IsDBNull(View.GetRowCellValue(e.RowHandle, "QTY")) OrElse CDbl(View.GetRowCellValue(e.RowHandle, "QTY").ToString()) < 1 Then
                        View.SetRowCellValue(e.RowHandle, "QTY", 1)
                    End If
                End If
            Next
            ' Totals are recomputed only after every column check has passed.
            HitTotalGrid()

            ' A new line has no stored quantity to compare against, so the stock check below only
            ' covers saved lines.
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                Exit Sub
            Else
                If sUserName.ToUpper() <> "ADMINISTRATOR" Then
                    If iLevelUser.ToUpper() <> "ADMIN" Then

                        ' For tracking code "2", non-admin users may not change a saved line so
                        ' that stock goes below zero.
                        If View.GetRowCellValue(e.RowHandle, "TRACKING").ToString() = "2" Then
                            Dim SS As Double = GetStock(View.GetRowCellValue(e.RowHandle, "KLP").ToString(), View.GetRowCellValue(e.RowHandle, "KODE").ToString(), View.GetRowCellValue(e.RowHandle, "GD").ToString())
                            Dim QTYasal As Double = CDbl(GetFieldValue("TRETURJUALB", "RECNUM='" & EscapeSqlText(View.GetRowCellValue(e.RowHandle, "RECNUM").ToString) & "'", "QTY", ""))
                            ' The new quantity is added to the stock with the stored quantity
                            ' taken out: stock 2, stored 5, new 1 gives 1 + (2 - 5) = -2, so the
                            ' edit is refused, while stock 5 gives 3 and passes.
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

        ' Taken before saving, because the save reloads the grid and the handle no longer marks
        ' the new row afterwards.
        Dim bNewRow As Boolean = GridView1.IsNewItemRow(e.RowHandle)

        Dim sKLP, sKode, sGD, sTracking, sRecnum, sNama As String
        Dim nQty, nTotal As Double
        ' Every cell is read before SaveGridData, because that call reloads the table behind the
        ' grid.
        sKLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString()
        sKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString()
        sGD = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString()
        nQty = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"))
        sTracking = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString()
        nTotal = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TOTAL"))
        sNama = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString()
        sRecnum = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString()
        ' These sn* globals are what the serial-number dialog reads for the line it is opened on.
        snHarga = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")) 'Global Harga untuk serial number
        snNota = txtFaktur.Text
        snKLP = sKLP
        snKode = sKode
        snGD = sGD

        Dim snHrgDisc As Double = snHarga - (snHarga * (CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "DISC")) / 100))


        Dim QTYasal As Double = 0
        If Not bNewRow Then
            QTYasal = CDbl(GetFieldValue("TRETURJUALB", "NO_FAKTUR='" & EscapeSqlText(txtFaktur.Text) & "' AND RECNUM='" & EscapeSqlText(sRecnum) & "'", "QTY", ""))
        End If

        ' When the row is not committed, nothing below runs: no stock recount, serial dialog or
        ' header save.
        If Not SaveGridData() Then Exit Sub
        If bNewRow Then
            ' A new line only gets its RECNUM from the database, so it is read from the reloaded
            ' grid at position RowCount - 2.
            sRecnum = GridView1.GetRowCellValue(GridView1.RowCount - 2, "RECNUM").ToString()
        End If

        txtRecnum.Text = sRecnum
        HitungTotal()

        With GridView1
            ' Tracking code "1" marks serial-tracked lines. A new one opens the serial dialog at
            ' once; a saved one pushes its price onto its serials.
            If sTracking = "1" Then
                If bNewRow Then
                    ' When the inserted line cannot be found by its RECNUM, the grid is reloaded
                    ' and the header save is skipped.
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
                    frmNewSN = Nothing
                Else
                    ' Serials of this line are matched to STATUS_SN on both SN and INPOS. The
                    ' undiscounted price is written with the invariant culture so the decimal
                    ' separator is always a dot.
                    sSQL = "UPDATE STATUS_SN INNER JOIN (SELECT * FROM TRETURJUALC WHERE NO_FAKTUR='" & EscapeSqlText(txtFaktur.Text) & "' AND " & "RECNUM_BARANG='" & EscapeSqlText(sRecnum) & "') T1 ON STATUS_SN.SN=T1.SN AND STATUS_SN.INPOS=T1.INPOS SET " _
                    & "HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                    ExecuteSQL(sSQL)
                End If
            ElseIf sTracking = "2" Then
                ' Codes "2" and "4" recount the item's stock for the session branch through the
                ' stored procedure before the customer's credit limit is updated.
                ExecuteSQL("CALL sp_HitungStock('" & EscapeSqlText(sToko) & "','" & EscapeSqlText(sKLP) & "','" & EscapeSqlText(sKode) & "')")
                UpdateBatasKreditPelanggan(txtPelanggan.Text)
            ElseIf sTracking = "4" Then
                ExecuteSQL("CALL sp_HitungStock('" & EscapeSqlText(sToko) & "','" & EscapeSqlText(sKLP) & "','" & EscapeSqlText(sKode) & "')")
                UpdateBatasKreditPelanggan(txtPelanggan.Text)

            Else
                UpdateBatasKreditPelanggan(txtPelanggan.Text)

            End If
        End With
        ' The header is rewritten last, so it carries the netto that HitungTotal just set.
        bEdit = True
        SimpanData()
    End Sub

    Private Function SaveGridData() As Boolean
        Dim bSaved As Boolean
        Try
            Dim View As ColumnView = CType(grdGrid.FocusedView, ColumnView)
            ' Closing the editor first posts a value still being typed into the row.
            View.CloseEditor()

            ' UpdateCurrentRow returns False when validation refuses the row. Nothing is written
            ' then, but the grid is still reloaded and False returned.
            If View.UpdateCurrentRow() Then
                Dim commandBuilder As New MySqlCommandBuilder(daTrading)
                ' OverwriteChanges makes the generated UPDATE match on the key alone, so the last
                ' write wins instead of raising a concurrency error.
                commandBuilder.ConflictOption = ConflictOption.OverwriteChanges
                daTrading.UpdateCommand = commandBuilder.GetUpdateCommand()
                ' Update sends every pending change in dtTrading, not only the focused row.
                daTrading.Update(dtTrading)
                bSaved = True
            End If
            RefreshGrid(txtFaktur.Text, "")
        Catch ex As Exception
            ' On an exception the reload is skipped and the function returns False.
            MsgBox(ex.Message)
        End Try
        Return bSaved
    End Function

    Private Shared Function EscapeSqlText(ByVal sValue As String) As String
        ' Nothing becomes an empty string. Other text gets its quotes and backslashes escaped by
        ' MySqlHelper; the caller still supplies the surrounding quotes.
        If sValue Is Nothing Then Return ""
        Return Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(sValue)
    End Function

    ''' <summary>
    ''' Writes the header to TRETURJUALA: the first save of a new return inserts it (print count 0,
    ''' the session shop and the creating user), every later save updates it.
    ''' </summary>
    Private Sub SimpanData()
        ' One parameter array serves both statements, so order matters: @p13 is USER_EDIT in the
        ' update but USER_NAME in the insert, and @p16 (sToko as TOKO) is used only by the insert.
        Dim oNilai() As Object = {txtRef.Text, IIf(bAdaToko, txtToko.Text, sToko), dtTgl.DateTime, dtTgl2.DateTime, txtTerm.Value, dtJTGL.DateTime,
                                  txtPelanggan.Text, txtSalesman.Text, txtKet.Text, txtPpnPersen.Value, txtPpn.Value, txtLain2.Value, txtNetto.Value,
                                  sUserName, Now, txtFaktur.Text, sToko}
        ' Zero affected rows from the update is taken to mean the header does not exist yet.
        If ExecuteSQLParam("UPDATE TRETURJUALA SET REF=@p0,CABANG=@p1,TGL=@p2,TGL2=@p3,TERM=@p4,JTGL=@p5,PELANGGAN=@p6,SALESMAN=@p7,KET=@p8," &
                           "PPN=@p9,NILAI_PPN=@p10,LAIN2=@p11,NETTO=@p12,USER_EDIT=@p13,TGL_EDIT=@p14 WHERE NO_FAKTUR=@p15", oNilai) = 0 Then
            ExecuteSQLParam("INSERT INTO TRETURJUALA(REF,CABANG,TGL,TGL2,TERM,JTGL,PELANGGAN,SALESMAN,KET,PPN,NILAI_PPN,LAIN2,NETTO,USER_NAME,TGL_INPUT," &
                            "NO_FAKTUR,TOKO,ICETAK) VALUES(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12,@p13,@p14,@p15,@p16,0)", oNilai)
        End If
    End Sub

    Public Sub RefreshGridSN(ByVal sRecnumBarang As String)
        Try
            ' A new adapter and command builder are made on each call. The builder stays in
            ' cb2Trading so the adapter can write edits of dt2Trading back.
            da2Trading = New MySqlDataAdapter("SELECT * FROM TRETURJUALC WHERE RECNUM_BARANG=@recnum ORDER BY RECNUM", CN)
            da2Trading.SelectCommand.Parameters.AddWithValue("@recnum", sRecnumBarang)
            cb2Trading = New MySqlCommandBuilder(da2Trading)
            dt2Trading = New DataTable
            da2Trading.Fill(dt2Trading)
            ' The serial grid is bound to a fresh table each time, so a line with no serials shows
            ' an empty grid.
            GridControl1.DataSource = dt2Trading
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Serial-tracked lines take as quantity the number of serials stored for them in TRETURJUALC.
    ''' </summary>
    Private Sub CekQtyT1()
        ' Without a return number there are no lines to count.
        If txtFaktur.Text = "" Then Exit Sub
        QtyFromSerials("TRETURJUALB", "TRETURJUALC", txtFaktur.Text)
        ' Quantities were changed in the database, so the grid is reloaded before totals are
        ' recomputed from it.
        RefreshGrid(txtFaktur.Text, "")
        HitungTotal()
    End Sub

    ''' <summary>
    ''' The item prompt of the new-item row (F1 on the name, or leaving an empty name). The picked
    ''' item fills the row with quantity 1, the user's warehouse (MSYSTEM.GD4 when the user has
    ''' none) and the price this customer last paid for it on a sale or a refund, and the row is
    ''' committed, which saves it.
    ''' </summary>
    Private Sub PromptBRG()
        ' Only the new-item row takes a prompted item; saved lines keep theirs.
        If Not GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        If bAdaToko Then sAdaToko = txtToko.Text
        ' Only active items with a tracking code other than '4' are offered. PERSEDIAAN is a
        ' constant 0 column, and a TOKO column is added for multi-shop setups unless the shop is
        ' "00".
        sSQL = "SELECT * FROM (SELECT A.NAMA,A.PN,A.TRACKING,0 AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN " & IIf(bMultiToko, IIf(txtToko.Text = "00", "", ",'" & SqlAman(txtToko.Text) & "' AS TOKO"), "") & " FROM MBARANG A WHERE A.AKTIF=1 AND A.TRACKING<>'4') TBA "
        ' Width 0 hides the Kode, group and unit columns. Their values still reach sValues by
        ' select order: 0 name, 2 tracking, 6 Kode, 7 group, 8 unit.
        If Not ShowPromptBarang("Prompt Barang", sSQL, "MBARANG", New String() {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " ", "Toko"},
                                False, New String() {"NAMA"}, New Integer() {380, 100, 20, 100, 100, 100, 0, 0, 0, 60}, New Boolean() {True, False, True, False, True, True, False, False, False, bAdaToko}, True) Then Exit Sub
        bPromptGrid = True
        ' Sales and refunds for this customer and item are merged and sorted newest first, and one
        ' price is taken; with no history the price falls back to 0.
        Dim rs As DataSet = GetDataSetParam("HARGA", "SELECT T1.HARGA FROM (SELECT A.TGL,B.HARGA FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.PELANGGAN=@p0 AND B.KLP=@p1 AND B.KODE=@p2 " &
                                        "UNION ALL SELECT A.TGL,B.HARGA FROM TREFUNDJUALA A INNER JOIN TREFUNDJUALB B ON A.NO_NOTA=B.NO_NOTA WHERE A.PELANGGAN=@p0 AND B.KLP=@p1 AND B.KODE=@p2) T1 ORDER BY T1.TGL DESC LIMIT 1",
                                        txtPelanggan.Text, sValues(7), sValues(6))
        Dim sGD As String = GetFieldValue("MLOGIN", "UID='" & SqlAman(sUserName) & "'", "GD", "").ToString
        If sGD = "" Then sGD = GetFieldValue("MSYSTEM", "", "GD4", "").ToString
        ' SetRowCellValue below writes to the focused row, which AddNewRow has just made the new
        ' one.
        GridView1.AddNewRow()
        Dim oKolom() As String = {"NAMA", "TRACKING", "KODE", "KLP", "SATUAN", "HARGA", "DISC", "NILAI_DISC", "TOTAL", "QTY", "NO_FAKTUR", "GD", "INPOS", "POIN"}
        Dim oNilai() As Object = {sValues(0), sValues(2), sValues(6), sValues(7), sValues(8), If(rs.Tables("HARGA").Rows.Count > 0, rs.Tables("HARGA").Rows(0)("HARGA"), 0),
                                  0, 0, 0, 1, txtFaktur.Text, sGD, GetINPOS(sValues(7) & "." & sValues(6)), 0}
        For i As Integer = 0 To oKolom.Length - 1
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns(oKolom(i)), oNilai(i))
        Next
        bPromptGrid = True
        ' Committing here runs ValidateRow and, when accepted, RowUpdated, which saves the line.
        GridView1.UpdateCurrentRow()
        GridView1.FocusedColumn = GridView1.Columns("NAMA")
        ' Cleared so later validations of typed rows are not refused.
        bPromptGrid = False
    End Sub

    ''' <summary>
    ''' Ctrl+I and the SN button: the focused serial-tracked line's serials are edited in frmNewSN.
    ''' Nothing opens while the return is not being edited or on the new-item row.
    ''' </summary>
    Private Sub frmSN()
        ' Both guards keep the dialog closed while the form is entered from another form by key,
        ' or while the return is not open for editing.
        If bDariFormKey Then Exit Sub
        If Not cmdSimpan.Enabled Then Exit Sub
        If GridView1.FocusedRowHandle < 0 OrElse GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        If bDariForm Then bDariForm = False : bDariFormKey = False
        iLastRow = GridView1.FocusedRowHandle
        Dim sRecnum As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
        txtRecnum.Text = sRecnum
        ' The same sn* globals as in RowUpdated are set so the dialog sees this line's price,
        ' number, group, code and warehouse.
        snHarga = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")
        snNota = txtFaktur.Text
        snKLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
        snKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
        snGD = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
        ' Only serial-tracked lines open the dialog; for other lines the guards' side effects
        ' still run and focus returns to the grid.
        If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
            frmNewSN.Refresh()
            frmNewSN.sRecnuMBARANG = sRecnum
            frmNewSN.Text = "Serial Number - Retur Jual"
            frmNewSN.sn_Form = frmNewSN.sForm.TRETURJUALC
            frmNewSN.txtNamaBarang.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
            frmNewSN.txtNoFaktur.Text = txtFaktur.Text
            frmNewSN.ShowDialog()
            frmNewSN = Nothing
        End If
        GridView1.Focus()
    End Sub

    ''' <summary>
    ''' Ctrl+E and the Disc button: the focused line goes to frmEditTransaksi, which saves it and,
    ''' on closing, reloads this return's grid and total.
    ''' </summary>
    Private Sub frmEdit()
        If bDariFormKey Then Exit Sub
        If Not cmdSimpan.Enabled Then Exit Sub
        If GridView1.FocusedRowHandle < 0 OrElse GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        If bDariForm Then bDariForm = False : bDariFormKey = False
        iLastRow = GridView1.FocusedRowHandle
        ' ShowEditTransaksi receives the grid itself and the line-table kind, so the dialog edits
        ' whichever line is focused.
        ShowEditTransaksi(GridView1, frmEditTransaksi.sForm.TRETURJUALB, txtFaktur.Text)
        GridView1.Focus()
    End Sub
    ''' <summary>The line buttons of the grid and beside it: Del, Disc (the line's edit dialog) and SN.</summary>
    Private Sub repDelete_ButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles repDelete.ButtonClick, SimpleButton10.Click
        iLastRow = GridView1.FocusedRowHandle
        DeleteGrid()
    End Sub

    Private Sub repEdit_ButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles repEdit.ButtonClick, SimpleButton11.Click
        frmEdit()
    End Sub

    Private Sub repSN_ButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles repSN.ButtonClick, SimpleButton12.Click
        frmSN()
    End Sub

    ''' <summary>Ctrl+Enter on a line's button does what its click does; a plain Enter moves on.</summary>
    Private Sub repEdit_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles repEdit.KeyDown, repSN.KeyDown, repDelete.KeyDown
        ' Both Control and Enter must be down; anything else falls through to the editor's own
        ' handling.
        If Not (e.Control And e.KeyCode = Keys.Enter) Then Exit Sub
        If sender Is repEdit Then
            frmEdit()
        ElseIf sender Is repSN Then
            frmSN()
        Else
            ' Any other sender is the delete button, which reuses the click handler so iLastRow is
            ' set before deleting.
            repDelete_ButtonClick(sender, e)
        End If
    End Sub

    ''' <summary>F1 or the button of the new line's item cell opens the item prompt; typing is dropped.</summary>
    Private Sub reLookNama_ButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles reLookNama.ButtonClick
        PromptBRG()
    End Sub

    Private Sub reLookNama_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles reLookNama.KeyDown
        If e.KeyCode = Keys.F1 Then PromptBRG()
    End Sub

    Private Sub reLookNama_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles reLookNama.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>The serials of the line clicked or focused show beside the lines (GridControl1).</summary>
    Private Sub GridView1_FocusedRowChanged(ByVal sender As Object, ByVal e As EventArgs) Handles GridView1.FocusedRowChanged, GridView1.RowCellClick
        iLastRow = GridView1.FocusedRowHandle
        ' Negative handles and the new-item row have no RECNUM, so the serial grid keeps showing
        ' the previous line.
        If GridView1.FocusedRowHandle < 0 OrElse GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        txtRecnum.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
        RefreshGridSN(txtRecnum.Text)
    End Sub

    ''' <summary>A serial-tracked line's quantity and warehouse come from its serials: neither cell opens on a saved line.</summary>
    Private Sub GridView1_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles GridView1.ShowingEditor
        ' Every cell of the new-item row can be edited, serial-tracked or not.
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        If GridView1.FocusedColumn.FieldName = "QTY" OrElse GridView1.FocusedColumn.FieldName = "GD" Then
            If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then e.Cancel = True
        End If
    End Sub

    Private Sub GridView1_ShownEditor(ByVal sender As Object, ByVal e As EventArgs) Handles GridView1.ShownEditor
        ' Lookup cells open their drop-down as soon as the editor appears, saving a click.
        If TypeOf GridView1.ActiveEditor Is DevExpress.XtraEditors.LookUpEdit Then CType(GridView1.ActiveEditor, DevExpress.XtraEditors.LookUpEdit).ShowPopup()
    End Sub

    Private Sub GridView1_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText, GridView2.CustomColumnDisplayText
        ' The row-number columns show the list index plus one with a dot, so index 0 reads "1."; a
        ' row without a list index shows the view's RowCount.
        If e.Column.Name = "ROW_NO" OrElse e.Column.Name = "ROW_NO2" Then e.DisplayText = If(e.ListSourceRowIndex >= 0, e.ListSourceRowIndex + 1, CType(sender, DevExpress.XtraGrid.Views.Grid.GridView).RowCount).ToString & "."
    End Sub

    ''' <summary>F3's search box: its text filters the lines by name; Escape or the close picture ends it.</summary>
    Private Sub txtSearch_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtSearch.EditValueChanged
        ' Each change of text reloads the lines from the database with an extra LIKE condition on
        ' NAMA.
        RefreshGrid(txtFaktur.Text, "AND NAMA LIKE '%" & SqlText(txtSearch.Text) & "%'")
    End Sub

    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtSearch.KeyDown
        ' Enter leaves the filter in place and moves to the grid; Escape closes the search as the
        ' picture does.
        If e.KeyCode = Keys.Enter Then
            grdGrid.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            PictureEdit1_Click(sender, e)
        End If
    End Sub

    Private Sub PictureEdit1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureEdit1.Click
        ' Closing the panel also clears the filter; otherwise the lines would stay filtered with
        ' the box hidden.
        panelSearch.Visible = False
        txtSearch.Text = ""
        RefreshGrid(txtFaktur.Text, "")
    End Sub

    Private Sub PictureEdit2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureEdit2.Click
        ' Clears the filter but keeps the panel open for a new search.
        txtSearch.Text = ""
        RefreshGrid(txtFaktur.Text, "")
        txtSearch.Focus()
    End Sub

    Private Sub SimpleButton14_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SimpleButton14.Click
        ' The scanner opens only while the return is being edited. JFormBarcode tells it which
        ' transaction to fill, and it opens non-modal, owned by this form.
        If bDariFormKey OrElse Not cmdSimpan.Enabled Then Exit Sub
        JFormBarcode = eJTrans.ReturPenjualan
        frmScanBarcode.Show(Me)
    End Sub

    ''' <summary>The due date is the return's date plus the term in days.</summary>
    Private Sub txtTerm_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtTerm.EditValueChanged
        ' A term of 30 puts the due date 30 days after TGL. Changing TGL alone does not move it.
        dtJTGL.DateTime = dtTgl.DateTime.AddDays(txtTerm.Value)
    End Sub

    Private Sub txtToko_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' sValues(1) is the Kode column, the second in the prompt's query.
            txtToko.Text = sValues(1)
        End If
    End Sub

    Private Sub txtToko_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtToko.EditValueChanged
        ' The warehouse lookup depends on the branch, so it is rebuilt before the branch name is
        ' fetched.
        SetLookUpGD()
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>The PPN is its percent of the lines' total; leaving a charge shows the new netto.</summary>
    Private Sub txtPpnPersen_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtPpnPersen.LostFocus
        ' The base is the sum of TOTAL stored in TRETURJUALB, so unsaved grid edits are not
        ' included: a total of 1,000,000 at 11 percent gives 110,000.
        txtPpn.Value = CDec(CDbl(GetFieldValue("TRETURJUALB", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'", "IFNULL(SUM(TOTAL),0)", "")) * txtPpnPersen.Value / 100)
        HitungTotal()
    End Sub

    Private Sub txtPpn_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtPpn.LostFocus, txtLain2.LostFocus
        HitungTotal()
    End Sub

    Private Sub cmdNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdNext.Click, cmdPrev.Click
        ' An empty result means no neighbouring return in that direction, and the current one
        ' stays shown.
        Dim sFaktur As String = GetFakturFromNavigation(Trans.TRETURJUALA, txtFaktur.Text, sender Is cmdNext)
        If sFaktur = "" Then Exit Sub
        ' The flag is set only for the reload, so handlers fired by it can tell navigation from
        ' user edits.
        bDariNavigasi = True
        RefreshData(sFaktur)
        bDariNavigasi = False
    End Sub

    ''' <summary>
    ''' Printing: the types (Faktur, Struct, Tanda Terima), then the media (Layar previews, Printer
    ''' prints), then the forms (Standard with the serials of each line, Listing with them
    ''' numbered, Blank without). A slip goes to the printer at once.
    ''' </summary>
    Private Sub SimpleButton8_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SimpleButton8.Click, SimpleButton7.Click, SimpleButton6.Click
        ' SimpleButton8 is Faktur, SimpleButton7 is Tanda Terima and SimpleButton6 is Struct.
        TipeCetak = If(sender Is SimpleButton8, etipeCetak.Faktur, If(sender Is SimpleButton7, etipeCetak.TandaTerima, etipeCetak.Struct))
        panelTipeCetak.Visible = False
        panelMedia.Visible = True
        SimpleButton2.Focus()
    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SimpleButton1.Click, SimpleButton2.Click
        ' SimpleButton2 is the printer; SimpleButton1 previews on screen.
        bPrint = sender Is SimpleButton2
        ' A slip sent to the printer skips the serial-form panel and prints with serials,
        ' unnumbered.
        If bPrint AndAlso TipeCetak = etipeCetak.Struct Then
            Cetak(True, "N")
            Exit Sub
        End If
        panelMedia.Visible = False
        panelSN.Visible = True
        SimpleButton5.Focus()
    End Sub

    Private Sub SimpleButton5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SimpleButton5.Click, SimpleButton4.Click, SimpleButton3.Click
        ' SimpleButton3 prints without serials and SimpleButton4 numbers them; SimpleButton5 lists
        ' them unnumbered.
        Cetak(sender IsNot SimpleButton3, If(sender Is SimpleButton4, "Y", "N"))
    End Sub

    Private Sub Cetak(ByVal bAdaSN As Boolean, ByVal sNomor As String)
        ' Tanda Terima and Struct have their own layouts; Faktur uses the default report.
        Dim sReport As String = If(TipeCetak = etipeCetak.TandaTerima, "FReturPenjualanTT.repx", If(TipeCetak = etipeCetak.Struct, "FReturPenjualanStruct.repx", "FReturPenjualan.repx"))
        ' The panels go back to the first step, so the next print starts again from the type
        ' choice.
        PanelCetak.Visible = False
        panelTipeCetak.Visible = True
        panelMedia.Visible = False
        panelSN.Visible = False
        cmdCetak.Focus()
        ' The stored procedure runs with the return number and the numbering flag before the
        ' report is opened.
        ExecuteSQLParam("CALL sp_createSNRETURJUAL(@p0,@p1)", txtFaktur.Text, sNomor)
        Dim sUser As String = GetFieldValue("TRETURJUALA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'", "USER_NAME", "").ToString
        ' In the report filter, quotes in the number are doubled. sUser combines the first three
        ' letters of the creator and the current user in upper case, so "abcd" and "xy" give
        ' "ABC/XY".
        ShowReportRibbon(Application.StartupPath & "\Report\" & sReport, "[NO_FAKTUR] = '" & txtFaktur.Text.Replace("'", "''") & "'",
                         {"sSN", "NamaPerusahaan", "AL1", "AL2", "Telp", "Fax", "sUser", "sKota"},
                         {"", AttributToko.sNama, AttributToko.sAlamat1, AttributToko.sAlamat2, AttributToko.sTelp, AttributToko.sFax,
                          Strings.Left(sUser, 3).ToUpper & "/" & Strings.Left(sUserName, 3).ToUpper, AttributToko.sKota & " , " & dtTgl.DateTime.Day & " " & GetNamaBulan(dtTgl.DateTime.Month) & " " & dtTgl.DateTime.Year},
                         "Print Faktur Retur Penjualan", bPrint, bAdaSN, "", "", Nothing, Nothing, eJTrans.ReturPenjualan, txtFaktur.Text, TipeCetak = etipeCetak.Struct, GridView1.RowCount,
                         IIf(cboTipeKertas.SelectedIndex = 0, eTipeKertas.HalfContinousForm, eTipeKertas.FullContinousForm), "", "", Nothing)
        ' bPrint is reset so a later print starts as a preview unless Printer is chosen again; the
        ' return is then reloaded from the database.
        bPrint = False
        RefreshData(txtFaktur.Text)
    End Sub
End Class
