' Handles the item lines of a sales invoice grid: picking an item or warehouse into a row, saving
' each committed row to the database, and opening the serial-number, edit and detail dialogs for
' the focused line. Once GridView1 commits a row, RowUpdated saves it through SaveGridData and
' then takes follow-up steps that depend on the line's TRACKING value: serial records, cost (HPP)
' or a stock recount. The handlers share form-level state: the sn* fields describe the current
' line, and bPromptGrid is raised while prompt code writes cells. sValues holds the row picked in
' the last prompt. Dialogs are shown modally, and the grid is reloaded with RefreshGrid
' afterwards.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports MySql.Data.MySqlClient

Partial Public Class frmPenjualan2
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Makes a value fit inside a single-quoted SQL literal by doubling backslashes first and then
    ''' doubling single quotes; for example O'Ne\il becomes O''Ne\\il.
    ''' </summary>
    Private Function SqlStr(ByVal sValue As String) As String
        Return Replace(Replace(sValue, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Every value is read from the focused row, not from e.RowHandle. The old stored quantity is
    ''' looked up before SaveGridData writes the row, so that a change in quantity can be detected
    ''' for tracking "2".
    ''' </summary>
    Private Sub GridView1_RowUpdated(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView1.RowUpdated
        Dim bNewRow As Boolean = GridView1.IsNewItemRow(e.RowHandle)
        Dim sKLP As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString()
        Dim sKode As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString()
        Dim sGD As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString()
        Dim dQty As Double = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY")
        Dim sTracking As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString()
        Dim dTotal As Double = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TOTAL")
        Dim sNam As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString()
        Dim sRecnum As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString()
        snHarga = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")
        snNota = txtFaktur.Text
        snKLP = sKLP
        snKode = sKode
        snGD = sGD
        ' The price after the row's DISC percent is taken off; for example HARGA 10000 with DISC
        ' 10 gives 9000.
        Dim dDisc As Double = snHarga - (snHarga * (CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "DISC")) / 100))
        Dim dJualLama As Double = 0
        ' Only an existing line has a stored TJUALB row to compare against, so for a new line
        ' dJualLama stays 0.
        If bNewRow = False Then
            dJualLama = GetFieldValue("TJUALB", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "' AND RECNUM='" & SqlStr(sRecnum) & "'", "QTY", "")
        End If

        ' SaveGridData returns False when the row could not be committed or the write threw, and
        ' then nothing below runs.
        If SaveGridData() = False Then
            Exit Sub
        End If
        ' The line's price is written back as the item's JUAL in MBARANG. InvariantCulture keeps
        ' the decimal point a dot in any locale, so 12500.5 becomes "12500.5".
        ExecuteSQL("UPDATE MBARANG SET JUAL=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE KLP='" & SqlStr(snKLP) & "' AND KODE='" & SqlStr(snKode) & "'")


        ' After SaveGridData has reloaded the grid, a new line's RECNUM is taken from the row at
        ' RowCount - 2, and every query below uses that value.
        If bNewRow = True Then
            sRecnum = GridView1.GetRowCellValue(GridView1.RowCount - 2, "RECNUM").ToString()
        End If
        txtRecnum.Text = sRecnum
        lblInfo.Text = ""

        HitungTotal()
        With GridView1
            ' Tracking "1" lines carry serial numbers, "2" lines carry a computed HPP, and "4"
            ' lines only need a stock recount. Every branch ends by updating the customer's credit
            ' limit.
            If sTracking = "1" Then
                'Update Record IMEI Untuk Tracking "1"
                If bNewRow = True Then
                    ' If no TJUALB row has this RECNUM, the grid is reloaded and the serial dialog
                    ' is not opened.
                    If bValidFieldValue("TJUALB", "RECNUM='" & SqlStr(sRecnum) & "'") = False Then
                        Call RefreshGrid(txtFaktur.Text, "")
                        Exit Sub
                    End If
                    ' IMEITEMP is cleared for this invoice and line and then refilled from TJUALC
                    ' in RECNUM order with a blank GD, so frmNewSN edits only this line's serials.
                    ExecuteSQL("DELETE FROM IMEITEMP WHERE NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "' AND RECNUM_BARANG='" & SqlStr(sRecnum) & "'")
                    sSQL = "INSERT INTO IMEITEMP(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,GD) " & vbCrLf
                    sSQL = sSQL & "SELECT RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,'' AS GD FROM TJUALC WHERE NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "' AND RECNUM_BARANG='" & SqlStr(sRecnum) & "' ORDER BY RECNUM "
                    Call ExecuteSQL(sSQL)

                    ' bCtrl_F4 False marks this as the single-line serial entry, as opposed to the
                    ' Shift+F4 entry for the whole invoice.
                    bCtrl_F4 = False
                    frmNewSN.Refresh()
                    frmNewSN.sRecnuMBARANG = sRecnum
                    frmNewSN.Text = "Serial Number - Penjualan"
                    frmNewSN.sn_Form = frmNewSN.sForm.TJUALC
                    frmNewSN.txtNamaBarang.Text = sNam
                    frmNewSN.txtNoFaktur.Text = txtFaktur.Text
                    frmNewSN.ShowDialog()
                    ' The form reference is cleared after the modal dialog closes, so the next use
                    ' starts from a fresh default instance.
                    frmNewSN = Nothing
                Else
                    ' For an edited line, the HARGA of every STATUS_SN record whose SN and INPOS
                    ' match one of this line's serials in TJUALC is set to the line's current
                    ' price.
                    sSQL = "UPDATE STATUS_SN INNER JOIN (SELECT * FROM TJUALC WHERE NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "' AND RECNUM_BARANG='" & SqlStr(sRecnum) & "') T1 ON STATUS_SN.SN=T1.SN AND STATUS_SN.INPOS=T1.INPOS SET HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                    ExecuteSQL(sSQL)
                End If
                ' sp_HitungStock is called with the store, group and code to recount this item's
                ' stock after the change.
                ExecuteSQL("CALL sp_HitungStock('" & SqlStr(sToko) & "','" & SqlStr(sKLP) & "','" & SqlStr(sKode) & "')")
                UpdateBatasKreditPelanggan(txtPelanggan.Text)
            ElseIf sTracking = "2" Then
                If bNewRow = True Then
                    Dim dHPPBarang As Double = ProsesHPP_T2(dQty, sKLP, sKode)
                    sSQL = "UPDATE TJUALB SET HPP=" & dHPPBarang.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE RECNUM='" & SqlStr(sRecnum) & "' "
                    ExecuteSQL(sSQL)
                Else
                    ' HPP is recomputed only when the quantity changed. For example, going from 5
                    ' to 3 first calls ProsesHPP_T2Edit with 5, and only if that returns True is
                    ' HPP set to 0 and then to ProsesHPP_T2 with 3.
                    If dJualLama <> dQty Then
                        If ProsesHPP_T2Edit(dJualLama, sKLP, sKode) = True Then
                            'UPDATE HPP PADA TABEL TJUALB
                            sSQL = "UPDATE TJUALB SET HPP=0 WHERE RECNUM='" & SqlStr(sRecnum) & "' "
                            ExecuteSQL(sSQL)
                            Dim dHPPBarang As Double = ProsesHPP_T2(dQty, sKLP, sKode)
                            sSQL = "UPDATE TJUALB SET HPP=" & dHPPBarang.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE RECNUM='" & SqlStr(sRecnum) & "' "
                            ExecuteSQL(sSQL)
                        End If
                    End If
                End If
                ExecuteSQL("CALL sp_HitungStock('" & SqlStr(sToko) & "','" & SqlStr(sKLP) & "','" & SqlStr(sKode) & "')")
                UpdateBatasKreditPelanggan(txtPelanggan.Text)

            ElseIf sTracking = "4" Then
                ExecuteSQL("CALL sp_HitungStock('" & SqlStr(sToko) & "','" & SqlStr(sKLP) & "','" & SqlStr(sKode) & "')")
                UpdateBatasKreditPelanggan(txtPelanggan.Text)
            Else
                ' Lines with any other tracking value only update the customer's credit limit.
                UpdateBatasKreditPelanggan(txtPelanggan.Text)
            End If
        End With
        ' Flags the invoice as edited.
        bEdit = True
    End Sub

    ''' <summary>
    ''' The function returns True only when the focused row was committed and the adapter update did
    ''' not throw. Otherwise it returns the default False, and on an exception the message is shown.
    ''' </summary>
    Private Function SaveGridData() As Boolean
        Try
            Dim view As DevExpress.XtraGrid.Views.Base.ColumnView = grdGrid.FocusedView
            ' Closes the open cell editor so that a pending edit reaches the row before it is
            ' committed.
            view.CloseEditor()

            If view.UpdateCurrentRow() Then
                Dim cb As New MySqlCommandBuilder(daTrading)
                ' With OverwriteChanges, the generated UPDATE finds the row by its primary key
                ' only rather than by all original column values.
                cb.ConflictOption = ConflictOption.OverwriteChanges
                daTrading.UpdateCommand = cb.GetUpdateCommand()
                daTrading.Update(dtTrading)
                SaveGridData = True
            End If
            ' The grid is reloaded after the write, or after a commit that did not happen. An
            ' exception skips this reload.
            RefreshGrid(txtFaktur.Text, "")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Opens the item prompt for the new-item row and fills that row from the chosen item.
    ''' </summary>
    Private Sub PromptBRG()
        ' Customers listed in MBLACKLIST under JFORM '1' cannot add lines; focus returns to the
        ' customer field.
        If bValidFieldValue("MBLACKLIST", "JFORM='1' AND KODE='" & SqlStr(txtPelanggan.Text) & "'") = True Then
            MsgBox(txtNamaPelanggan.Text & " tidak dapat order penjualan karena terdaftar di blacklist Pelanggan", MsgBoxStyle.Information)
            txtPelanggan.Focus()
            Exit Sub
        End If
        With GridView1
            ' Only the new-item row is filled from the prompt. Existing lines are left alone.
            If .IsNewItemRow(.FocusedRowHandle) = False Then Exit Sub
            ' With MSYSTEM's "Tipe Input Barang Penjualan" at "Tipe Form" (1) the line is entered
            ' in frmPenjualanInput, which saves it to this invoice.
            If GetFieldValue("MSYSTEM", "", "TIPE_INPUT_BARANG_JUAL", "").ToString = "1" Then
                frmPenjualanInput.ShowDialog()
                Exit Sub
            End If
            ' sAdaToko takes the current store code only when bAdaToko is set.
            If bAdaToko = True Then
                sAdaToko = txtToko.Text
            End If
            ' The list joins active MBARANG items that are not tracking '4' with every MPECAHAN
            ' row. The MPECAHAN rows are shown as tracking '4' with zero prices, and their unit is
            ' taken from MBARANG by the same group and code. A TOKO column is added only in
            ' multi-store mode when the store is not "00".
            sSQL = "SELECT * FROM (SELECT A.NAMA,A.PN,A.TRACKING,0 AS PERSEDIAAN,A.HJUAL,A.HJUAL2,A.HJUAL3,A.HJUAL4,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN " & IIf(bMultiToko = True, IIf(txtToko.Text = "00", "", ",'" & SqlStr(txtToko.Text) & "' AS TOKO"), "") & " FROM MBARANG A  WHERE A.AKTIF=1 AND A.TRACKING<>'4' UNION ALL SELECT B.NAMA,B.NAMA AS PN,'4' AS TRACKING,0 AS PERSEDIAAN,0 AS HJUAL,0 AS HJUAL2,0 AS HJUAL3,0 AS HJUAL4,0 AS MIN_JUAL,B.KODE,B.KLP,(SELECT SATUAN FROM MBARANG WHERE KLP=B.KLP AND KODE=B.KODE) AS SATUAN " & IIf(bMultiToko = True, IIf(txtToko.Text = "00", "", ",'" & SqlStr(txtToko.Text) & "' AS TOKO"), "") & " FROM MPECAHAN B) TBA "
            ' The 13 captions, widths and visibility flags follow the SELECT's column order. The
            ' last column, Toko, is visible only when bAdaToko is set.
            If ShowPromptBarang("Prompt Barang", sSQL, "MBARANG", New String() {"Nama Barang", "P/N", " ", "Persediaan", "H. JUAL 1", "H. JUAL 2", "H. JUAL 3", "H. JUAL 4", "Min. Jual", "Kode", " ", " ", "Toko"}, False, New String() {"NAMA"}, New Integer() {380, 100, 20, 100, 100, 100, 100, 100, 100, 0, 0, 0, 60}, New Boolean() {True, False, True, False, True, True, True, True, True, False, False, False, IIf(bAdaToko = True, True, False)}, True) = True Then
                bPromptGrid = True
                Dim dHargaJual As Double = 0
                ' Going by the SELECT's order, sValues(9) is the item code and sValues(10) its
                ' group. The starting price is re-read from MBARANG.HJUAL for that pair rather
                ' than taken from the prompt row.
                dHargaJual = GetFieldValue("MBARANG", "KLP='" & SqlStr(sValues(10)) & "' AND KODE='" & SqlStr(sValues(9)) & "'", "HJUAL", "")
                ' The minimum price is shown with two decimals; for example 15000 is shown as
                ' "15,000.00".
                lblInfo.Text = "Harga Minimum : " & Format(CDbl(GetFieldValue("MBARANG", "KLP='" & SqlStr(sValues(10)) & "' AND KODE='" & SqlStr(sValues(9)) & "'", "MIN_JUAL", "")), "#,##0.00")
                If .IsNewItemRow(.FocusedRowHandle) = True Then
                    'Row Baru
                    bPromptGrid = True
                    ' AddNewRow turns the new-item row into a real row before its cells are set.
                    ' While bPromptGrid is True, the handlers know the cells are being written by
                    ' code.
                    .AddNewRow()
                    .SetRowCellValue(.FocusedRowHandle, .Columns("NAMA"), sValues(0))
                    .SetRowCellValue(.FocusedRowHandle, .Columns("TRACKING"), sValues(2)) 'New Added
                    .SetRowCellValue(.FocusedRowHandle, .Columns("KODE"), sValues(9))
                    .SetRowCellValue(.FocusedRowHandle, .Columns("KLP"), sValues(10))
                    .SetRowCellValue(.FocusedRowHandle, .Columns("SATUAN"), sValues(11)) 'New Added
                    .SetRowCellValue(.FocusedRowHandle, .Columns("LEVEL_JUAL"), "Harga Jual 1") 'New Added
                    .SetRowCellValue(.FocusedRowHandle, .Columns("HARGA"), dHargaJual)
                    .SetRowCellValue(.FocusedRowHandle, .Columns("DISC"), "0")
                    .SetRowCellValue(.FocusedRowHandle, .Columns("NILAI_DISC"), "0")
                    .SetRowCellValue(.FocusedRowHandle, .Columns("TOTAL"), "0")
                    .SetRowCellValue(.FocusedRowHandle, .Columns("QTY"), "1")
                    .SetRowCellValue(.FocusedRowHandle, .Columns("NO_FAKTUR"), txtFaktur.Text)
                    ' The default warehouse is the login's GD in MLOGIN when that is not blank,
                    ' and otherwise MSYSTEM.GD3.
                    .SetRowCellValue(.FocusedRowHandle, .Columns("GD"), IIf(GetFieldValue("MLOGIN", "UID='" & SqlStr(sUserName) & "'", "GD", "").ToString <> "", GetFieldValue("MLOGIN", "UID='" & SqlStr(sUserName) & "'", "GD", "").ToString, GetFieldValue("MSYSTEM", "", "GD3", "").ToString))  'New Added GUDANG DEFAULT
                    ' INPOS is taken from GetINPOS of sValues(7) and sValues(6) joined with a dot.
                    .SetRowCellValue(.FocusedRowHandle, .Columns("INPOS"), GetINPOS(sValues(7) & "." & sValues(6)))
                    bPromptGrid = True
                    ' Committing the filled row raises GridView1.RowUpdated, which saves it to the
                    ' database.
                    .UpdateCurrentRow()
                Else
                    .SetRowCellValue(.FocusedRowHandle, .Columns("NAMA"), sValues(0))
                    .SetRowCellValue(.FocusedRowHandle, .Columns("TRACKING"), sValues(2))
                    .SetRowCellValue(.FocusedRowHandle, .Columns("KODE"), sValues(9))
                    .SetRowCellValue(.FocusedRowHandle, .Columns("KLP"), sValues(10))
                    .SetRowCellValue(.FocusedRowHandle, .Columns("SATUAN"), sValues(11)) 'New Added
                    .SetRowCellValue(.FocusedRowHandle, .Columns("LEVEL_JUAL"), "Harga Jual 1") 'New Added
                    .SetRowCellValue(.FocusedRowHandle, .Columns("HARGA"), dHargaJual)
                    .SetRowCellValue(.FocusedRowHandle, .Columns("DISC"), "0")
                    .SetRowCellValue(.FocusedRowHandle, .Columns("NILAI_DISC"), "0")
                    .SetRowCellValue(.FocusedRowHandle, .Columns("TOTAL"), "0")
                    .SetRowCellValue(.FocusedRowHandle, .Columns("QTY"), "1")
                    .SetRowCellValue(.FocusedRowHandle, .Columns("NO_FAKTUR"), txtFaktur.Text)
                    .SetRowCellValue(.FocusedRowHandle, .Columns("GD"), IIf(GetFieldValue("MLOGIN", "UID='" & SqlStr(sUserName) & "'", "GD", "").ToString <> "", GetFieldValue("MLOGIN", "UID='" & SqlStr(sUserName) & "'", "GD", "").ToString, GetFieldValue("MSYSTEM", "", "GD3", "").ToString))  'New Added GUDANG DEFAULT
                    .SetRowCellValue(.FocusedRowHandle, .Columns("INPOS"), GetINPOS(sValues(7) & "." & sValues(6)))
                End If
                GridView1.FocusedColumn = GridView1.Columns("NAMA")
                ' bPromptGrid is lowered once the cells are written and focus is back on NAMA.
                bPromptGrid = False
            End If
        End With
    End Sub

    Private Sub reLookNama_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles reLookNama.ButtonClick
        PromptBRG()
    End Sub

    Private Sub reLookNama_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles reLookNama.KeyDown
        ' F1 opens the item prompt. Shift+F4 opens serial entry for every line of the invoice at
        ' once.
        If e.KeyCode = Keys.F1 Then
            PromptBRG()
        ElseIf e.Shift And e.KeyCode = Keys.F4 Then
            If bValidFieldValue("MBLACKLIST", "JFORM='1' AND KODE='" & SqlStr(txtPelanggan.Text) & "'") = True Then
                MsgBox(txtNamaPelanggan.Text & " tidak dapat order penjualan karena terdaftar di blacklist Pelanggan", MsgBoxStyle.Information)
                txtPelanggan.Focus()
                Exit Sub
            End If
            ' All of the invoice's serials are copied from TJUALC into IMEITEMP in RECNUM order
            ' with a blank GD, replacing whatever IMEITEMP held for this invoice.
            ExecuteSQL("DELETE FROM IMEITEMP WHERE NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'")
            sSQL = "INSERT INTO IMEITEMP(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,GD) " & vbCrLf
            sSQL = sSQL & "SELECT RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,'' AS GD FROM TJUALC WHERE NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "' ORDER BY RECNUM "
            Call ExecuteSQL(sSQL)
            ' bCtrl_F4 True and blank snKLP, snKode and snGD set this entry apart from the
            ' single-line one in RowUpdated, where those fields describe one line.
            bCtrl_F4 = True
            snNota = txtFaktur.Text
            snKLP = ""
            snKode = ""
            snGD = ""
            frmNewSN.Refresh()
            frmNewSN.Text = "Serial Number - Penjualan"
            frmNewSN.sn_Form = frmNewSN.sForm.TJUALC
            frmNewSN.txtNamaBarang.Text = "[Shift + F4]"
            frmNewSN.txtNoFaktur.Text = txtFaktur.Text
            frmNewSN.ShowDialog()
            frmNewSN = Nothing
        End If
    End Sub

    Private Sub repLookGD_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
        PromptGD()
    End Sub

    Private Sub repLookGD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' F2 opens the warehouse prompt for the focused row.
        If e.KeyCode = Keys.F2 Then
            PromptGD()
        End If
    End Sub

    ''' <summary>
    ''' Only the chosen warehouse code (sValues(0), KODE) goes into the focused row's GD cell; on the
    ''' new-item row the row is first made real and then committed, as the item prompt does.
    ''' </summary>
    Private Sub PromptGD()
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA,AL1,AL2,TELP FROM MGUDANG", "MGUDANG", New String() {"Kode", "Nama", "Alamat", "Alamat2", "Telpon"}, False, New String() {}, New Integer() {50, 100, 100, 100, 75}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            bPromptGrid = True
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                GridView1.AddNewRow()
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("GD"), sValues(0))
                bPromptGrid = True
                GridView1.UpdateCurrentRow()
            Else
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("GD"), sValues(0))
            End If
            ' After the warehouse is set, focus stays on the GD column.
            GridView1.FocusedColumn = GridView1.Columns("GD")
            bPromptGrid = False
        End If
    End Sub

    ''' <summary>
    ''' Ctrl+I and the SN button: the focused line's serials, when it is serial-tracked (tracking
    ''' "1"), are copied from TJUALC into IMEITEMP and edited in frmNewSN, as F11 does. Nothing opens
    ''' while the invoice is not being edited or on the new-item row.
    ''' </summary>
    Private Sub frmSN()
        ' The call is ignored while bDariFormKey is set. A set bDariForm clears both flags, so the
        ' next call is not ignored.
        If bDariFormKey Then Exit Sub
        ' cmdSimpan being enabled is the test for the invoice being in edit mode.
        If Not cmdSimpan.Enabled Then Exit Sub
        If GridView1.FocusedRowHandle < 0 OrElse GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        If bDariForm Then bDariForm = False : bDariFormKey = False
        ' iLastRow keeps the focused row index for use after the dialog.
        iLastRow = GridView1.FocusedRowHandle
        Dim sRecnum As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
        txtRecnum.Text = sRecnum
        ' The shared sn* fields, which RowUpdated also fills, are set from the focused line before
        ' ShowSNJual runs.
        snNota = txtFaktur.Text
        snKLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
        snKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
        snGD = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
        snHarga = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")
        ' Lines whose tracking is not "1" get only the shared fields set, and no dialog opens.
        If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
            ShowSNJual(txtFaktur.Text, sRecnum, GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString)
        End If
        GridView1.Focus()
    End Sub

    ''' <summary>
    ''' Ctrl+E and the Disc button: the focused line goes to frmEditTransaksi, which saves it and,
    ''' on closing, reloads this invoice's grid and total.
    ''' </summary>
    Private Sub frmEdit()
        ' The same guards as frmSN: the call is ignored while bDariFormKey is set, outside edit
        ' mode, and on the new-item or an invalid row.
        If bDariFormKey Then Exit Sub
        If Not cmdSimpan.Enabled Then Exit Sub
        If GridView1.FocusedRowHandle < 0 OrElse GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        If bDariForm Then bDariForm = False : bDariFormKey = False
        iLastRow = GridView1.FocusedRowHandle
        ' ShowEditTransaksi receives the whole view together with the invoice number and the
        ' TJUALB form kind.
        ShowEditTransaksi(GridView1, frmEditTransaksi.sForm.TJUALB, txtFaktur.Text)
        GridView1.Focus()
    End Sub

    ''' <summary>
    ''' The Detil button: the focused line's free text (TJUALB.SN) is edited in frmInputDetail, which
    ''' writes it back for this invoice and the RECNUM given here.
    ''' </summary>
    Private Sub frmDetil3()
        ' Unlike frmSN and frmEdit, this handler has no bDariFormKey guard. It needs only edit
        ' mode and a real, existing row.
        If Not cmdSimpan.Enabled Then Exit Sub
        If GridView1.FocusedRowHandle < 0 OrElse GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        iLastRow = GridView1.FocusedRowHandle
        ' The dialog gets the line's RECNUM and its current SN text before it is shown modally.
        frmInputDetail.txtRecnum.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
        frmInputDetail.txtMemo.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "SN").ToString
        frmInputDetail.ShowDialog()
        ' The grid is reloaded after the dialog closes so that the edited text appears.
        RefreshGrid(txtFaktur.Text, "")
    End Sub

End Class
