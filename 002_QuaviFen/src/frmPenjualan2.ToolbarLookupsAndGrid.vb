' Handles the sales-invoice form's toolbar buttons, the customer and salesman lookups, and editing
' of the item grid. cmdTabel picks a stored TJUALA header through ShowPrompt and reloads it with
' RefreshData. cmdHapus deletes a header only once it passes the lock and permission checks, has
' no receipts in TPENERIMAANB, and has no rows left in TJUALB and TJUALC. DeleteGrid removes one
' TJUALB row and then reloads the grid, totals, cost, stock and credit limit in that order. The
' grid keys F11 and Shift+F4 copy TJUALC serials into IMEITEMP, set the sn* variables, and then
' open frmNewSN modally.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports System.Drawing.Printing
Imports System.Math

Partial Public Class frmPenjualan2
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The multi-store query adds a LAST_USER column, and it is limited to the current store
    ''' (CABANG = sToko) only when bAdaToko is False.
    ''' </summary>
    Private Sub cmdTabel_Click(sender As Object, e As EventArgs) Handles cmdTabel.Click
        If bMultiToko = True Then
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.NETTO,A.ICETAK,A.USER_NAME,A.LAST_USER FROM TJUALA A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE WHERE A.JFORM=1 " & IIf(bAdaToko = True, "", "AND A.CABANG='" & EscapeSql(sToko) & "' ")
        Else
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.NETTO,A.ICETAK,A.USER_NAME FROM TJUALA A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE WHERE A.JFORM=1 "
        End If
        ' The month and year come from the local clock, so in online mode the prompt lists only
        ' the current calendar month's invoices.
        If bONLINE = True Then
            sSQL = sSQL & "AND MONTH(A.TGL)='" & Microsoft.VisualBasic.Now.Month & "' AND YEAR(A.TGL)='" & Microsoft.VisualBasic.Now.Year & "' "
        End If
        ' bEdit is set before RefreshData runs, so any customer change raised while the header
        ' loads keeps the stored term (see txtPelanggan_EditValueChanged). The first value in
        ' sValues is passed as the invoice number, which is the BUKTI column that the query
        ' selects first.
        If ShowPrompt("Prompt Penjualan", sSQL, "TJUALA", {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto", "Cetak", "User"}, IIf(bAdaToko = False, False, True), {"BUKTI DESC"}, {150, 100, 100, 200, 100, 60, 150}, {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.FakturPenjualan, "", "") = True Then
            bEdit = True
            Me.RefreshData(sValues(0))
            cmdCetak.Enabled = True
            cmdTambah.Focus()
            GroupControl2.Visible = False
        End If
    End Sub

    Private Sub cmdHapus_Click(sender As Object, e As EventArgs) Handles cmdHapus.Click
        ' A True result from LockTransaksi means the invoice may not be changed, so the delete
        ' stops before any other check.
        If LockTransaksi(2, txtFaktur.Text, dtTgl.DateTime, True, False) = True Then Exit Sub
        If cekPermission(iLevelUser, "T5", eTipeProses.Hapus, "") = False Then Exit Sub
        Dim DS As New DataSet
        Dim pesan As String = ""
        ' Any receipt against this invoice blocks the delete. Each receipt's voucher and date go
        ' into the message so the user can find it.
        DS = GetDataSet("TPENERIMAANB", "SELECT * FROM TPENERIMAANB WHERE NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'")
        If DS.Tables("TPENERIMAANB").Rows.Count > 0 Then
            For i As Integer = 0 To DS.Tables("TPENERIMAANB").Rows.Count - 1
                pesan = pesan & "VOUCHER : " & DS.Tables("TPENERIMAANB").Rows(i).Item("VOUCHER").ToString & " ,TGL : " & Format(CDate(DS.Tables("TPENERIMAANB").Rows(i).Item("TGL").ToString), "dd/MM/yyyy").ToString & " " & vbCrLf
            Next
            MsgBox("Transaksi '" & txtFaktur.Text & "' tidak bisa di hapus karena sudah ada penerimaan." & vbCrLf & pesan, MsgBoxStyle.Information, "Pesan")
            Exit Sub
        End If
        If MsgBox("No Faktur '" & txtFaktur.Text & "' akan di hapus?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = vbYes Then

            'CEK DETAIL BARANG
            If bValidFieldValue("TJUALB", "NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'") = True Then
                MsgBox("Hapus Barang dahulu.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If

            'CEK DETAIL SERIAL NUMBER
            If bValidFieldValue("TJUALC", "NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'") = True Then
                MsgBox("Hapus Serial Number dahulu.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If

            'HAPUS MASTER
            sSQL = "DELETE FROM TJUALA WHERE NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'"
            ExecuteSQL(sSQL)

            ' After the header is deleted, the controls are unlocked, the buttons are reset to the
            ' idle state, and the form is cleared for a new entry.
            LockedControl(False)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()

        End If
    End Sub

    Private Sub cmdCetak_Click(sender As Object, e As EventArgs) Handles cmdCetak.Click

        ' Each print starts on the first paper type, and it requires print permission.
        cboTipeKertas.SelectedIndex = 0
        If cekPermission(iLevelUser, "T5", eTipeProses.Cetak, "") = False Then Exit Sub

        ' The lock check is skipped only for the user ADMINISTRATOR, compared in upper case, so
        ' that user can reprint locked invoices.
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            If LockTransaksi(2, txtFaktur.Text, dtTgl.DateTime, True, False) = True Then Exit Sub
        End If

        'CEK APAKAH ADA DETIL BARANG 
        If GridView1.RowCount < 1 Then
            MsgBox("Tidak ada detil yang bisa di cetak.", MsgBoxStyle.Information, "Message")
            Exit Sub
        End If

        CheckEdit1.Checked = False

        panelSN.Visible = False
        panelMedia.Visible = False
        PanelTipeCetak.Visible = True
        ' The print panel is centred on the form. For example, a form 1000 wide and a panel 400
        ' wide give x = 500 - 200 = 300.
        PanelCetak.Location = New Point(((Me.Width / 2) - PanelCetak.Width / 2), ((Me.Height / 2) - PanelCetak.Height / 2))
        PanelCetak.Visible = True
        SimpleButton9.Focus()

        ' Store attributes are read from the invoice's own store when bAdaToko is True, and
        ' otherwise from the session store sToko. DeleteGrid chooses the store for stock in the
        ' same way.
        If bAdaToko = True Then
            GetAttributToko(txtToko.Text)
        Else
            GetAttributToko(sToko)
        End If

    End Sub

    Private Sub txtPelanggan_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE AKTIF=1", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, True, {"NAMA"}, {250, 100, 350}, {True, True, True}, enumMaster.PELANGGAN, eJTrans.Master, "", "") = True Then
            ' sValues(1) is KODE, the second selected column. The customer's default salesman is
            ' then filled in, and that edit fires txtSalesman_EditValueChanged, which shows the
            ' salesman's name.
            txtPelanggan.Text = sValues(1)
            txtSalesman.Text = GetFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPelanggan.Text) & "'", "SALESMAN", "").ToString
        End If
    End Sub

    Private Sub txtPelanggan_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan.EditValueChanged
        ' The name is found only for active customers. An unknown or inactive code gives an empty
        ' name, which hides the receivables popup instead of showing it.
        txtNamaPelanggan.Text = GetFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPelanggan.Text) & "' AND AKTIF=1", "NAMA", "").ToString
        If bEdit = False Then
            ' The customer's default term is used only on a new invoice whose term is still 0, so
            ' a term the user has already typed is kept.
            If txtTerm.Value = 0 Then txtTerm.Value = CInt(GetFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPelanggan.Text) & "'", "TERM", ""))
        End If
        If txtNamaPelanggan.Text <> "" Then
            ShowPopUpPiutang()
        Else
            GroupControl2.Visible = False
        End If
    End Sub

    Private Sub txtSalesman_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE FROM MSALESMAN", "MSALESMAN", {"Nama", "Kode"}, False, {"NAMA"}, {250, 100}, {True, True}, enumMaster.SALESMAN, eJTrans.Master, "", "") = True Then
            txtSalesman.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSalesman_EditValueChanged(sender As Object, e As EventArgs) Handles txtSalesman.EditValueChanged
        ' The name is looked up again on every edit, so an unknown code clears it.
        txtNamaSalesman.Text = GetFieldValue("MSALESMAN", "KODE='" & EscapeSql(txtSalesman.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub DeleteGrid()
        ' Rows can be deleted only while saving is allowed. The new-item row and a grid with at
        ' most one row are left alone.
        If cmdSimpan.Enabled = False Then Exit Sub

        If GridView1.RowCount <= 1 Then

        Else
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then Exit Sub
            If MsgBox("Apakah anda yakin ingin menghapus barang ini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                ' A serial-tracked row (TRACKING "1") cannot be deleted while TJUALC still holds
                ' serials linked to its RECNUM.
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                    Dim dsRS As New DataSet
                    dsRS = GetDataSet("TJUALC", "SELECT * FROM TJUALC WHERE NO_FAKTUR='" & EscapeSql(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NO_FAKTUR").ToString) & "' AND RECNUM_BARANG='" & EscapeSql(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString) & "'")
                    If dsRS.Tables("TJUALC").Rows.Count > 0 Then
                        MsgBox("Hapus S/N terlebih dahulu.", MsgBoxStyle.Information, "Pesan")
                        Exit Sub
                    End If
                End If
                Dim dKLP, dKDBRG, dGD As String
                Dim dQTY As Double
                Dim dTRACK As String
                Dim dHARGA, dTOTAL As Double
                Dim dnRECNUM As String
                ' The row's values are read before the delete, because RefreshGrid reloads the
                ' rows and the focused row then changes.
                dKLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
                dKDBRG = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
                dGD = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
                dQTY = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY")
                dTRACK = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
                dHARGA = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")
                dTOTAL = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TOTAL")
                dnRECNUM = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString

                ' The row is matched by invoice and RECNUM, so only this one line is removed, even
                ' when the same item appears twice.
                sSQL = "DELETE FROM TJUALB WHERE NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "' AND RECNUM='" & EscapeSql(dnRECNUM) & "'"
                ExecuteSQL(sSQL)

                RefreshGrid(txtFaktur.Text, "")

                HitungTotal()

                ' TRACKING "2" reverses the cost first and then recalculates stock. "4"
                ' recalculates stock only, and other tracking values change neither.
                If dTRACK = "2" Or dTRACK = "4" Then
                    If dTRACK = "2" Then
                        ProsesHPP_T2Edit(dQTY, dKLP, dKDBRG)
                    End If
                    ExecuteSQL("CALL sp_HitungStock('" & EscapeSql(CStr(IIf(bAdaToko = True, txtToko.Text, sToko))) & "','" & EscapeSql(dKLP) & "','" & EscapeSql(dKDBRG) & "')")
                End If
                ' The customer's credit limit usage is recalculated after the net total has
                ' changed.
                UpdateBatasKreditPelanggan(txtPelanggan.Text)
            End If
        End If
    End Sub

    Private Sub HitTotalGrid()
        Try
            Dim dHarga, dDisc, dTotal As Double
            ' The line total is price times quantity minus the discount amount. For example, 15000
            ' * 3 - 5000 = 40000. Cost is then recalculated for the row.
            dHarga = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")) * CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"))
            dDisc = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NILAI_DISC")
            dTotal = dHarga - dDisc
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, "TOTAL", dTotal)
            Call HitungHPP()
        Catch ex As Exception
            ' Any failure, such as an empty price or quantity cell that CDbl cannot convert, is
            ' only shown, and the row keeps its old total.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub GridView1_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GridView1.FocusedColumnChanged
        ' Errors are ignored line by line, so a failed lookup leaves the price unchanged instead
        ' of stopping the edit.
        On Error Resume Next
        ' The action depends on the column being left. Leaving NAMA empty sends focus back there
        ' and opens the item prompt. Leaving LEVEL_JUAL goes on to reprice the row, and every
        ' other column exits.
        Select Case e.PrevFocusedColumn.FieldName
            Case "NAMA"
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString = "" Then
                    GridView1.FocusedColumn = GridView1.Columns("NAMA")
                    PromptBRG()
                    bPromptGrid = True
                End If
                Exit Sub

            Case "LEVEL_JUAL"
            Case "HARGA"
                Exit Sub
            Case Else
                Exit Sub
        End Select

        ' Each price level maps to one MBARANG price column (HJUAL, then HJUAL2 to HJUAL4) for the
        ' row's KLP and KODE. Any other level text leaves HARGA as it is.
        Select Case GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "LEVEL_JUAL").ToString.ToUpper
            Case "HARGA JUAL 1"
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, "HARGA", GetFieldValue("MBARANG", "KLP='" & EscapeSql(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString) & "' AND KODE='" & EscapeSql(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString) & "'", "HJUAL", ""))
            Case "HARGA JUAL 2"
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, "HARGA", GetFieldValue("MBARANG", "KLP='" & EscapeSql(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString) & "' AND KODE='" & EscapeSql(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString) & "'", "HJUAL2", ""))
            Case "HARGA JUAL 3"
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, "HARGA", GetFieldValue("MBARANG", "KLP='" & EscapeSql(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString) & "' AND KODE='" & EscapeSql(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString) & "'", "HJUAL3", ""))
            Case "HARGA JUAL 4"
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, "HARGA", GetFieldValue("MBARANG", "KLP='" & EscapeSql(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString) & "' AND KODE='" & EscapeSql(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString) & "'", "HJUAL4", ""))
        End Select
        ' The new-item row is committed so the looked-up price is stored with it.
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then GridView1.UpdateCurrentRow()

    End Sub

    Private Sub GridView1_InvalidRowException(sender As Object, e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles GridView1.InvalidRowException
        ' The grid's own invalid-row message is suppressed, so the grid shows no error dialog of
        ' its own.
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub

    Private Sub GridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles GridView1.KeyDown
        ' No key is handled while the grid is empty. Delete is checked first, so Shift+Delete also
        ' deletes a row.
        If GridView1.RowCount > 0 Then

            If e.KeyCode = Keys.Delete Then
                DeleteGrid()
            ElseIf e.KeyCode = Keys.F11 Then
                If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then Exit Sub

                ' Customers listed in MBLACKLIST for JFORM 1 cannot have serials entered, and
                ' focus is sent back to the customer field.
                If bValidFieldValue("MBLACKLIST", "JFORM='1' AND KODE='" & EscapeSql(txtPelanggan.Text) & "'") = True Then
                    MsgBox(txtNamaPelanggan.Text & " tidak dapat order penjualan karena terdaftar di blacklist Pelanggan", MsgBoxStyle.Information)
                    txtPelanggan.Focus()
                    Exit Sub
                End If

                ' The row's keys are placed in the sn* variables, and its RECNUM in txtRecnum,
                ' before the serial form opens.
                snNota = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NO_FAKTUR").ToString
                snKLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
                snKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
                snGD = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
                snHarga = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")
                Dim sRecnum As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
                txtRecnum.Text = sRecnum

                ' Only serial-tracked rows open the form. That row's serials are copied fresh from
                ' TJUALC into IMEITEMP, with GD left blank. bCtrl_F4 False marks the single-row
                ' mode.
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                    ExecuteSQL("DELETE FROM IMEITEMP WHERE NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "' AND RECNUM_BARANG='" & EscapeSql(sRecnum) & "'")
                    sSQL = "INSERT INTO IMEITEMP(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,GD) " & vbCrLf
                    sSQL = sSQL & "SELECT RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,'' AS GD FROM TJUALC WHERE NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "' AND RECNUM_BARANG='" & EscapeSql(sRecnum) & "' ORDER BY RECNUM "
                    ExecuteSQL(sSQL)
                    bCtrl_F4 = False
                    frmNewSN.Refresh()
                    frmNewSN.sRecnuMBARANG = sRecnum
                    frmNewSN.Text = "Serial Number - Penjualan"
                    frmNewSN.sn_Form = frmNewSN.sForm.TJUALC
                    frmNewSN.txtNamaBarang.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
                    frmNewSN.txtNoFaktur.Text = txtFaktur.Text
                    frmNewSN.ShowDialog()
                    ' The form variable is reset to Nothing after the modal dialog closes, so the
                    ' next use does not reuse the closed form.
                    frmNewSN = Nothing
                End If
            ElseIf e.KeyCode = Keys.Escape Then
                ' Escape sets bEscGrid and moves focus to the discount field, but only when no
                ' cell is being edited.
                bEscGrid = True
                GridView1.Focus()
                If GridView1.IsEditing = False Then
                    txtDisc.Focus()
                Else

                End If
            ElseIf e.Shift = True And e.KeyCode = Keys.F4 Then
                If bValidFieldValue("MBLACKLIST", "JFORM='1' AND KODE='" & EscapeSql(txtPelanggan.Text) & "'") = True Then
                    MsgBox(txtNamaPelanggan.Text & " tidak dapat order penjualan karena terdaftar di blacklist Pelanggan", MsgBoxStyle.Information)
                    txtPelanggan.Focus()
                    Exit Sub
                End If
                ExecuteSQL("DELETE FROM IMEITEMP WHERE NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'")
                sSQL = "INSERT INTO IMEITEMP(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,GD) " & vbCrLf
                sSQL = sSQL & "SELECT RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,'' AS GD FROM TJUALC WHERE NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "' ORDER BY RECNUM "
                ExecuteSQL(sSQL)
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
        End If
    End Sub

End Class
