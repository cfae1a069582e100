Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient

Partial Public Class frmReturPembelian2
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Each guard must pass before anything is written. Totals are recomputed first, so the checks
    ''' see current values, and a line with no quantity stops the save.
    ''' </summary>
    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        HitungTotal()
        If Not DataIsValid() Then Exit Sub
        If Not CekQtyNol() Then Exit Sub

        ' Only lines with TRACKING '1' have their quantity driven by stored serial numbers, so
        ' only those lines are recounted.
        sSQL = "SELECT * FROM TRETURBELI2B " _
            & "WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "' AND TRACKING='1'"
        Dim dsBarang As New DataSet
        dsBarang = GetDataSet("TRETURBELI2B", sSQL)
        If dsBarang.Tables("TRETURBELI2B").Rows.Count > 0 Then
            frmProgress.Show()
            frmProgress.Text = "Please wait..."
            frmProgress.lblInfo.Text = "Hitung Ulang QTY :"
            frmProgress.PB.Properties.Maximum = dsBarang.Tables("TRETURBELI2B").Rows.Count
            frmProgress.PB.Properties.Minimum = 0
            frmProgress.PB.Properties.Step = 1
            For a = 0 To dsBarang.Tables("TRETURBELI2B").Rows.Count - 1
                Dim iQTY As Double
                ' The new QTY is the number of serial rows in TRETURBELI2C whose RECNUM_BARANG is
                ' this line's RECNUM. A line with three stored serials gets QTY 3 whatever was
                ' typed.
                iQTY = GetFieldValue("TRETURBELI2C", "RECNUM_BARANG='" & dsBarang.Tables("TRETURBELI2B").Rows(a)("RECNUM").ToString & "'", "COUNT(SN)", "")
                ExecuteSQL("UPDATE TRETURBELI2B SET QTY=" & iQTY & " " _
                           & "WHERE RECNUM='" & dsBarang.Tables("TRETURBELI2B").Rows(a)("RECNUM").ToString & "'")
                frmProgress.PB.PerformStep()
                frmProgress.PB.Update()
            Next a
            ' The grid is reloaded once, after every recount, so it shows the recounted quantities
            ' before the progress window closes.
            RefreshGrid(txtFaktur.Text, "")
            frmProgress.Close()
        End If
        ' This runs for every line of the invoice, not only the tracked ones. MySQL applies these
        ' assignments left to right, so TOTAL uses the NILAI_DISC just set. For example, with
        ' discounts 5000, NULL and 1000, QTY 3 and HARGA 100000, NILAI_DISC becomes
        ' (5000+0+1000)*3 = 18000 and TOTAL becomes 300000-18000 = 282000.
        ExecuteSQL("UPDATE TRETURBELI2B SET " _
                   & "NILAI_DISC=(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0))*QTY," _
                   & "TOTAL=(HARGA*QTY)-NILAI_DISC " _
                   & "WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'")
        ' The totals are recomputed again because the line totals were just rewritten in the
        ' database.
        HitungTotal()
        RefreshGrid(txtFaktur.Text, "")
        ' When no header row is found for this number, the first save stores only the header. The
        ' buttons, the lock and the timer are left as they are, so entry of lines can go on.
        If Not bValidFieldValue("TRETURBELI2A", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'") Then
            'NEW RECORD
            SimpanData()
            RefreshGrid(txtFaktur.Text, "")
            MsgBox("Header berhasil disimpan.", MsgBoxStyle.Information, "Message")
            Exit Sub
        End If

        ' For an existing header, the header is written first and the serial quantities are
        ' checked again. Only then is the invoice lock released.
        SimpanData()
        CekQtyT1()
        UNLOCKED(eJTrans.ReturPembelian, txtFaktur.Text)
        ' The form returns to browse mode. Saving is off and print, add, list, delete and
        ' navigation are on again.
        cmdSimpan.Enabled = False
        cmdCetak.Enabled = True
        cmdTambah.Enabled = True
        cmdTabel.Enabled = True
        cmdHapus.Enabled = True
        cmdPrev.Enabled = True
        cmdNext.Enabled = True
        LockedControl(False)
        cmdCetak.Focus()
        Timer1.Enabled = False
        AutoRefresh.Visible = False
    End Sub

    ''' <summary>
    ''' Writes the return header to TRETURBELI2A: the first save inserts it with its creator and
    ''' input date, later saves update it with the editor. The lines are kept by the grid.
    ''' </summary>
    Private Sub SimpanData()
        ' The query relies on NO_FAKTUR being a unique key. A new number inserts a row, and an
        ' existing one takes the UPDATE branch. @p13, the current user, becomes USER_NAME on
        ' insert but USER_EDIT on update, and TGL_INPUT is set only on insert.
        Try
            ExecuteSQLParam("INSERT INTO TRETURBELI2A(NO_FAKTUR,REF,CABANG,TGL,TGL2,TERM,JTGL,SUPP,KET,PPN,NILAI_PPN,LAIN2,NETTO,USER_NAME,TGL_INPUT) VALUES (@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12,@p13,NOW()) " &
                "ON DUPLICATE KEY UPDATE REF=@p1,CABANG=@p2,TGL=@p3,TGL2=@p4,TERM=@p5,JTGL=@p6,SUPP=@p7,KET=@p8,PPN=@p9,NILAI_PPN=@p10,LAIN2=@p11,NETTO=@p12,USER_EDIT=@p13", txtFaktur.Text, txtRef.Text, IIf(bAdaToko, txtToko.Text, sToko), dtTgl.DateTime, dtTgl2.DateTime, txtTerm.Value, dtJTGL.DateTime, txtSupp.Text, txtKet.Text, txtPpnPersen.Value, txtPpn.Value, txtLain2.Value, txtNetto.Value, sUserName)
        Catch ex As Exception
            ' The error is shown but not passed on, so cmdSimpan_Click still goes on with its next
            ' steps after a failed write.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Sets the QTY of each serial-tracked line to the number of its serials and rebuilds its total;
    ''' the stock of an item whose quantity changed is counted again.
    ''' </summary>
    Private Sub CekQtyT1()
        ' Without an invoice number there are no lines to match, so nothing is recounted.
        If txtFaktur.Text = "" Then Exit Sub
        QtyFromSerials("TRETURBELI2B", "TRETURBELI2C", txtFaktur.Text)
        ' The grid is reloaded before totalling, so the totals reflect the quantities
        ' QtyFromSerials has just written.
        RefreshGrid(txtFaktur.Text, "")
        HitungTotal()
    End Sub

    ''' <summary>
    ''' Fills the new-item row with the item picked from MBARANG: its name, group, code, unit and
    ''' tracking, the purchase price HBELI, quantity 1, the default purchase-return warehouse GD2
    ''' and the item's INPOS. Saved lines are not changed here.
    ''' </summary>
    Private Sub PromptBRG()
        ' Only the new-item row can take a picked item. A saved line keeps its item.
        If Not GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        ' With branches enabled, the chosen branch is placed in sAdaToko before the item prompt
        ' opens.
        If bAdaToko Then sAdaToko = txtToko.Text
        ' The column order here fixes the sValues indexes used below: 0 NAMA, 2 TRACKING, 4 HBELI,
        ' 6 KODE, 7 KLP and 8 SATUAN. PERSEDIAAN is always 0 in this list.
        sSQL = "SELECT * FROM (SELECT A.NAMA,A.PN,A.TRACKING,0 AS PERSEDIAAN,A.HBELI,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN FROM MBARANG A WHERE A.AKTIF=1) TBA "
        If Not ShowPromptBarang("Prompt Barang", sSQL, "MBARANG",
                                New String() {"Nama Barang", "P/N", " ", "Persediaan", "Harga Beli", "Min. Jual", "Kode", " ", " "}, False,
                                New String() {"NAMA"}, New Integer() {380, 100, 20, 100, 100, 100, 0, 0, 0},
                                New Boolean() {True, False, True, False, True, True, False, False, False}, False) Then Exit Sub
        ' bPromptGrid stays True while the cells are filled and is cleared at the end.
        bPromptGrid = True
        ' If the row is still the new-item row, AddNewRow turns it into a real row, and the
        ' focused handle read next then points at that row.
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then GridView1.AddNewRow()
        Dim iRow As Integer = GridView1.FocusedRowHandle
        GridView1.SetRowCellValue(iRow, "NO_FAKTUR", txtFaktur.Text)
        GridView1.SetRowCellValue(iRow, "NAMA", sValues(0))
        GridView1.SetRowCellValue(iRow, "TRACKING", sValues(2))
        GridView1.SetRowCellValue(iRow, "HARGA", Val(sValues(4)))
        GridView1.SetRowCellValue(iRow, "KODE", sValues(6))
        GridView1.SetRowCellValue(iRow, "KLP", sValues(7))
        GridView1.SetRowCellValue(iRow, "SATUAN", sValues(8))
        GridView1.SetRowCellValue(iRow, "QTY", 1)
        GridView1.SetRowCellValue(iRow, "DISC", 0)
        GridView1.SetRowCellValue(iRow, "NILAI_DISC", 0)
        GridView1.SetRowCellValue(iRow, "TOTAL", 0)
        ' Every new line starts in the warehouse set in MSYSTEM's GD2 field.
        GridView1.SetRowCellValue(iRow, "GD", GetFieldValue("MSYSTEM", "", "GD2", "").ToString)
        ' The key passed to GetINPOS is KLP and KODE joined by a dot. Group ELK with code 001
        ' gives "ELK.001".
        GridView1.SetRowCellValue(iRow, "INPOS", GetINPOS(sValues(7) & "." & sValues(6)))
        bPromptGrid = False
    End Sub

    ''' <summary>
    ''' Ctrl+I: the serial numbers of the focused line, as F11 opens them, while the return can be
    ''' saved. The new-item row has no serials yet.
    ''' </summary>
    Private Sub frmSN()
        ' This is the same pair of guards as frmEdit: no call from a form key, and the return must
        ' still be saveable.
        If bDariFormKey Then Exit Sub
        If Not cmdSimpan.Enabled Then Exit Sub
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        bDariForm = False
        ' This reuses the F11 branch of GridView1_KeyDown, so the dialog opens only for lines
        ' whose TRACKING is '1'.
        GridView1_KeyDown(GridView1, New KeyEventArgs(Keys.F11))
        GridView1.Focus()
    End Sub

    ''' <summary>
    ''' Ctrl+E: copies the focused line into the shared edit dialog for TRETURBELI2B, under the same
    ''' guards as the serial-number dialog.
    ''' </summary>
    Private Sub frmEdit()
        Try
            If bDariFormKey Then Exit Sub
            If Not cmdSimpan.Enabled Then Exit Sub
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
            ' The row handle is kept in iLastRow, a field, so it outlives this call.
            iLastRow = GridView1.FocusedRowHandle
            frmEditTransaksi.sEditForm = frmEditTransaksi.sForm.TRETURBELI2B
            With frmEditTransaksi.sEdit
                .FAKTUR = txtFaktur.Text
                .KLP = GridView1.GetRowCellValue(iLastRow, "KLP").ToString
                .KODE = GridView1.GetRowCellValue(iLastRow, "KODE").ToString
                .PERINCIAN = GridView1.GetRowCellValue(iLastRow, "NAMA").ToString
                .GUDANG = GridView1.GetRowCellValue(iLastRow, "GD").ToString
                ' Every value is passed to the dialog as text, numbers included. The dialog gets
                ' the line's RECNUM to locate the row.
                .QTY = GridView1.GetRowCellValue(iLastRow, "QTY").ToString
                .HARGA = GridView1.GetRowCellValue(iLastRow, "HARGA").ToString
                .DISC = GridView1.GetRowCellValue(iLastRow, "DISC").ToString
                .NILAI_DISC = GridView1.GetRowCellValue(iLastRow, "NILAI_DISC").ToString
                .TOTAL = GridView1.GetRowCellValue(iLastRow, "TOTAL").ToString
                .RECNUM = GridView1.GetRowCellValue(iLastRow, "RECNUM").ToString
            End With
            bDariForm = False
            frmEditTransaksi.ShowDialog()
            GridView1.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cmdTabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTabel.Click
        ' In multi-branch mode, the list is limited to the user's branch sToko only when the
        ' branch field is not in use. With bAdaToko True, every branch is listed.
        If bMultiCabang Then
            ' The NETTO column holds A.NETTO only when bHideHPP is True. Otherwise it holds a
            ' zero.
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA," _
               & IIf(bHideHPP = True, "A.NETTO", "0 AS NETTO") & ",A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TRETURBELI2A A " _
               & "LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE " _
               & IIf(bAdaToko = True, "", "WHERE A.CABANG='" & sToko & "' ")

        Else
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA," _
                & IIf(bHideHPP = True, "A.NETTO", "0 AS NETTO") & ",A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TRETURBELI2A A " _
                & "LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE "
        End If

        ' The limit joins with AND only when a WHERE clause was already added, which happens in
        ' the multi-branch case without bAdaToko. For example, a single-branch setup gives "...ON
        ' A.SUPP=B.KODE WHERE A.TGL >= NOW()-INTERVAL 3 MONTH".
        If bONLINE Then sSQL = sSQL & IIf(bMultiCabang And Not bAdaToko, "AND ", "WHERE ") & "A.TGL >= NOW()-INTERVAL 3 MONTH "

        If ShowPrompt("Prompt Retur Service Supplier", sSQL, "TRETURBELI2A", _
                      New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", _
                                    "Netto", "Cetak", "User", "User Edit"}, IIf(bAdaToko = False, False, True), _
                      New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 100, 60, 150, 150}, _
                      New Boolean() {True, True, True, True, False, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.ReturPembelian2, _
                      "", "") = True Then
            ' sValues(0) is BUKTI, the invoice number, because it is the first column of the
            ' query.
            RefreshData(sValues(0))
            cmdCetak.Enabled = True
            cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHapus.Click
        ' The lock check runs before the permission check, and either one can end the delete.
        If LockTransaksi(eJTrans.ReturPembelian, txtFaktur.Text, dtTgl.DateTime, True, False) = True Then Exit Sub

        If cekPermission(iLevelUser, "RS1", eTipeProses.DELETED, "") = False Then Exit Sub
        Dim dsdebet As New DataSet
        Dim sVocDebet As String = ""
        ' Any debit-note row for this invoice blocks the delete. Each of its vouchers is listed
        ' with its date.
        dsdebet = GetDataSet("TNOTADEBETB", "SELECT * FROM TNOTADEBETB WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'")
        If dsdebet.Tables("TNOTADEBETB").Rows.Count > 0 Then
            For s = 0 To dsdebet.Tables("TNOTADEBETB").Rows.Count - 1
                sVocDebet = sVocDebet & "VOUCHER : " & dsdebet.Tables("TNOTADEBETB").Rows(s)("VOUCHER").ToString & " ,TGL : " & Format(CDate(dsdebet.Tables("TNOTADEBETB").Rows(s)("TGL").ToString), "dd/MM/yyyy").ToString & " " & vbNewLine
            Next s
            MsgBox("Transaksi '" & txtFaktur.Text & "' tidak bisa di ubah karena sudah ada pembayaran." & vbNewLine & sVocDebet, MsgBoxStyle.Information, "Pesan")
        Else
            If MsgBox("No Faktur '" & txtFaktur.Text & "' akan di hapus?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Perhatian") = vbYes Then
                'hapus 
                If bValidFieldValue("TRETURBELI2B", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'") = True Then
                    MsgBox("Hapus Barang dahulu.", MsgBoxStyle.Information, "Pesan")
                    Exit Sub
                ElseIf bValidFieldValue("TRETURBELI2C", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'") = True Then
                    MsgBox("Hapus Serial Number dahulu.", MsgBoxStyle.Information, "Pesan")
                    Exit Sub
                End If
                sSQL = "DELETE FROM TRETURBELI2A WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'"
                ExecuteSQL(sSQL)
                LockedControl(False)
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
            End If
        End If
    End Sub

    Private Sub cmdCetak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCetak.Click
        ' Each print starts with the first paper type.
        cboTipeKertas.SelectedIndex = 0
        If cekPermission(iLevelUser, "RS1", eTipeProses.Printed, "") = False Then Exit Sub
        ' ADMINISTRATOR, in any letter case, prints without the lock check.
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            If LockTransaksi(eJTrans.ReturPembelian, txtFaktur.Text, dtTgl.DateTime, True, False) = True Then Exit Sub
        End If

        ' An invoice with no lines in the grid cannot be printed.
        If GridView1.RowCount < 1 Then
            MsgBox("Tidak ada detil yang bisa di cetak.", MsgBoxStyle.Information, "Message")
            Exit Sub
        End If
        PanelCetak.Visible = False
        panelMedia.Visible = False
        panelTipeCetak.Visible = True
        ' The print panel is centred on the form. A form 1000 wide with a panel 400 wide gives x =
        ' 500 - 200 = 300.
        PanelCetak.Location = New System.Drawing.Point(Width / 2 - PanelCetak.Width / 2, Height / 2 - PanelCetak.Height / 2)
        PanelCetak.Visible = True
        SimpleButton2.Focus()

        ' The attributes are loaded for the branch on the invoice, or for the user's own branch
        ' when branches are off.
        If bAdaToko = True Then
            GetAttributToko(txtToko.Text)
        Else
            GetAttributToko(sToko)
        End If
    End Sub

    Private Sub txtSupp_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER WHERE AKTIF=1", "MSUPPLIER", _
                   New String() {"Nama", "Kode", "Alamat"}, True, _
                  New String() {"NAMA"}, New Integer() {250, 100, 350}, _
                  New Boolean() {True, True, True}, enumMaster.SUPPLIER, eJTrans.Master, "", "") = True Then
            ' Index 1 is KODE, the second column of the prompt's SELECT.
            txtSupp.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSupp.EditValueChanged
        ' Only an active supplier shows a name. An inactive or unknown code leaves the name empty.
        txtNamaSupp.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlText(txtSupp.Text) & "' AND AKTIF=1", "NAMA", "").ToString
        If bEdit = False Then
            ' For a new return only, an empty term of 0 is filled from the supplier's TERM. A term
            ' that is already set, or any term while editing, is kept.
            If txtTerm.Value = 0 Then
                txtTerm.Value = CInt(GetFieldValue("MSUPPLIER", "KODE='" & SqlText(txtSupp.Text) & "'", "TERM", ""))
            End If
        End If
    End Sub


    Private Sub DeleteGrid()
        ' A line can be removed only while the return is saveable, when the grid has more than one
        ' row, and not from the new-item row.
        If cmdSimpan.Enabled = False Then Exit Sub
        If GridView1.RowCount <= 1 Then Exit Sub
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        If MsgBox("Apakah anda yakin ingin menghapus barang ini?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Message") = vbYes Then

            ' A serial-tracked line keeps its row while any serial number still points to it.
            If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                Dim dsBarang As New DataSet
                dsBarang = GetDataSet("TRETURBELI2C", "SELECT * FROM TRETURBELI2C " _
                                      & "WHERE NO_FAKTUR='" & GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NO_FAKTUR").ToString & "' " _
                                      & "AND RECNUM_BARANG='" & GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString & "'")
                If dsBarang.Tables("TRETURBELI2C").Rows.Count > 0 Then
                    MsgBox("Hapus S/N terlebih dahulu.", MsgBoxStyle.Information, "Pesan")
                    Exit Sub
                End If
            End If

            Dim iKlp As String
            Dim iKode As String
            Dim iGd As String
            Dim iQty As Double
            Dim iTracking As String
            Dim iHarga As Double
            Dim iTotal As Double

            ' The line's values are read before the delete, because the row is gone once the grid
            ' is reloaded.
            iKlp = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
            iKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
            iGd = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
            iQty = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY")
            iTracking = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
            iHarga = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")
            iTotal = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TOTAL")
            Dim iRecnum As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
            sSQL = "DELETE FROM TRETURBELI2B WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "' AND RECNUM='" & iRecnum & "'"
            ExecuteSQL(sSQL)
            RefreshGrid(txtFaktur.Text, "")
            HitungTotal()
            ' For TRACKING '2' or '4', stock is recounted for the line's group and code in the
            ' user's branch sToko.
            If iTracking = "2" Or iTracking = "4" Then
                ExecuteSQL("CALL sp_HitungStock('" & sToko & "','" & iKlp & "','" & iKode & "')")
            End If
            ' Removing a line changes the return's value, so the supplier's credit figure is
            ' updated again.
            UpdateBatasKreditSupplier(txtSupp.Text)
        End If
    End Sub

    Private Sub HitTotalGrid()

    End Sub

    Private Sub GridView1_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GridView1.FocusedColumnChanged
        ' Errors in this handler are ignored, so a missing cell value does not interrupt column
        ' navigation.
        On Error Resume Next

        Select Case e.PrevFocusedColumn.FieldName
            Case "NAMA"
                ' Leaving the NAMA column with no name sends focus back to NAMA and opens the item
                ' prompt. A line therefore cannot be left without an item.
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString = "" Then
                    GridView1.FocusedColumn = GridView1.Columns("NAMA")
                    PromptBRG()
                    bPromptGrid = True

                End If
            Case "GD"
            Case "HARGA"
        End Select
    End Sub

    Private Sub GridView1_InvalidRowException(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles GridView1.InvalidRowException
        ' NoAction keeps the grid from showing its own message for an invalid row.
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub

    Private Sub GridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        ' No grid key does anything when the grid has no rows.
        If GridView1.RowCount > 0 Then
            If e.KeyCode = Keys.Delete Then
                DeleteGrid()
            ElseIf e.KeyCode = Keys.F11 Then
                If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
                Dim iRecnum As String
                ' The sn* fields are filled for every line before the tracking check below. They
                ' are shared state that frmNewSN reads.
                snNota = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NO_FAKTUR").ToString
                snKLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
                snKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
                snGD = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
                snHarga = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")
                iRecnum = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
                txtRecnum.Text = iRecnum

                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString <> "1" Then Exit Sub

                ' This session's temporary serial rows are cleared first, so the dialog sees only
                ' the rows copied next. HPP_SN is reset to 0 and GD to empty in the copy.
                ExecuteSQL("DELETE FROM IMEITEMP WHERE RANDOM_ID='" & RANDOM_ID & "'")

                sSQL = "INSERT INTO IMEITEMP(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,GD,RANDOM_ID,KERUSAKAN) " & vbNewLine
                sSQL = sSQL & "SELECT RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,0 AS HPP_SN,'' AS GD,'" & RANDOM_ID & "' AS RANDOM_ID,KERUSAKAN FROM TRETURBELI2C " _
                                    & "WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "' AND RECNUM_BARANG='" & iRecnum & "' " _
                                    & "ORDER BY RECNUM "
                ExecuteSQL(sSQL)
                ' False means single-line mode, where the dialog works on the line given by
                ' sRecnuMBARANG.
                bCtrl_F4 = False
                frmNewSN.Refresh()
                frmNewSN.sRecnuMBARANG = iRecnum
                frmNewSN.Text = "Serial Number - Retur Beli"
                frmNewSN.sn_Form = frmNewSN.sForm.TRETURBELI2C
                frmNewSN.txtNamaBarang.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString

                frmNewSN.txtNoFaktur.Text = txtFaktur.Text

                frmNewSN.ShowDialog()
                ' Setting the default instance to Nothing means the next use of frmNewSN builds a
                ' new one, without state left from this dialog.
                My.Forms.frmNewSN = Nothing

            ElseIf e.KeyCode = Keys.Escape Then
                bEscGrid = True
                GridView1.Focus()
                ' Escape leaves the grid for the PPN percent field when no cell is being edited.
                If GridView1.IsEditing = False Then txtPpnPersen.Focus()
            ElseIf e.Shift And e.KeyCode = Keys.F4 Then
                'NEW SHIFT + F4
                ExecuteSQL("DELETE FROM IMEITEMP WHERE RANDOM_ID='" & RANDOM_ID & "'")

                sSQL = "INSERT INTO IMEITEMP(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,GD,RANDOM_ID,KERUSAKAN) " & vbNewLine
                ' This copy has no RECNUM_BARANG filter, so every serial number of the invoice is
                ' loaded at once.
                sSQL = sSQL & "SELECT RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,0 AS HPP_SN,'' AS GD,'" & RANDOM_ID & "' AS RANDOM_ID,KERUSAKAN FROM TRETURBELI2C " _
                                    & "WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "' " _
                                    & "ORDER BY RECNUM "
                ExecuteSQL(sSQL)

                bCtrl_F4 = True ' <---------- PENTING
                snNota = txtFaktur.Text
                ' The item fields are blanked because Shift+F4 mode covers the whole invoice
                ' rather than one line.
                snKLP = ""
                snKode = ""
                snGD = ""
                frmNewSN.Refresh()
                frmNewSN.Text = "Serial Number - Retur Pembelian"
                frmNewSN.sn_Form = frmNewSN.sForm.TRETURBELI2C
                frmNewSN.txtNamaBarang.Text = "[Shift + F4]"
                frmNewSN.txtNoFaktur.Text = txtFaktur.Text

                frmNewSN.ShowDialog()
                My.Forms.frmNewSN = Nothing
            End If
        End If
    End Sub

End Class
