' Runs the trade-in form's toolbar commands and its incoming-goods grid: loading, adding, editing,
' saving, browsing, deleting and printing a transaction, plus deleting detail rows, row totals and
' serial-number entry. The handlers switch the form between an idle state and an editing state
' through setTombol, LockedControl and the individual button Enabled flags. cmdSimpan.Enabled
' serves as the editing marker that cmdKeluar_Click and DeleteGrid test. Editing and deleting are
' refused once TPEMBAYARANB holds payment rows for the invoice number. Saving takes two passes:
' the first stores only the header and reloads the grid, and later passes check the details and
' then end the edit.
Imports BELREVEX
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports MySql.Data.MySqlClient

Partial Public Class frmTukarTambah
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Opens in the idle state with inputs locked and printing disabled until a transaction is
    ''' added or picked.
    ''' </summary>
    Private Sub frmTukarTambah_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetLookUpGD()
        LockedControl(False)
        cmdTambah.Focus()
        SetIconToolbar()
        setTombol(True)
        cmdCetak.Enabled = False
        lblCetak.Text = ""
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        ' The store code and name fields appear only when bAdaToko is True; otherwise they stay
        ' hidden as set just above.
        If bAdaToko = True Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
    End Sub

    Private Sub frmTukarTambah_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged

    End Sub

    Private Sub frmTukarTambah_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' The first panel keeps a 20-pixel margin and shares the height with PanelControl2. The
        ' grid takes the form height minus a fixed 360, so a form 800 pixels high gives a
        ' 440-pixel grid.
        PanelControl1.Width = Me.Width - 20
        PanelControl1.Height = Me.Height - PanelControl2.Height - 20
        grdGrid.Height = Me.Height - 360
    End Sub

    Private Sub cmdTambah_Click(sender As Object, e As EventArgs) Handles cmdTambah.Click
        If Not cekPermission(iLevelUser, "T17", eTipeProses.Tambah, "") Then Exit Sub


        ' Switches to the editing state. Navigation, edit, delete and print stay off until the
        ' save finishes.
        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdCetak.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False
        LockedControl(True)
        ClearForm()
        bEdit = False
        ' The date must be set before the invoice number is generated, because GetAutoNumber
        ' receives dtTgl.DateTime.
        dtTgl.DateTime = Now
        lblCetak.Text = "0"
        txtFaktur.Text = GetAutoNumber(eJTrans.TukarTambah, dtTgl.DateTime, "").ToString
        txtRef.Focus()
        Timer1.Enabled = True
    End Sub

    Private Sub cmdBatal_Click(sender As Object, e As EventArgs)
        setTombol(True)
        ClearForm()
        cmdTambah.Focus()
    End Sub

    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        ' An enabled save button means an edit is still open, so the user must confirm before
        ' unsaved data is lost.
        If cmdSimpan.Enabled Then
            If MsgBox("Data belum tersimpan." + vbCrLf + "Apakah anda tetap ingin menutup form ini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then Me.Close()
        Else
            Me.Close()
        End If
    End Sub

    Private Sub cmdUbah_Click(sender As Object, e As EventArgs) Handles cmdUbah.Click
        'TRANSAKSI SUDAH DI TUTUP MGK TIDAK BISA DI TAMBAH, DI UBAH MAUPUN DI HAPUS
        If LockTransaksi(1, txtFaktur.Text, dtTgl.DateTime, True, False) Then Exit Sub

        'pengecekan hak akses
        If Not cekPermission(iLevelUser, "T17", eTipeProses.Ubah, "") Then Exit Sub


        ' The administrator user name skips both the payment check and record locking.
        If Not sUserName.ToUpper = "ADMINISTRATOR" Then

            'cek lock
            Dim ds As New DataSet
            Dim pesan As String = ""
            ds = GetDataSet("TPEMBAYARANB", "SELECT * FROM TPEMBAYARANB WHERE NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'")
            If ds.Tables("TPEMBAYARANB").Rows.Count > 0 Then
                For n As Integer = 0 To ds.Tables("TPEMBAYARANB").Rows.Count - 1
                    ' Builds one line per existing payment, with its voucher and date in
                    ' dd/MM/yyyy, so the message shows why editing is refused.
                    pesan = pesan & "VOUCHER : " & ds.Tables("TPEMBAYARANB").Rows(n).Item("VOUCHER").ToString & " ,TGL : " & Format(CDate(ds.Tables("TPEMBAYARANB").Rows(n).Item("TGL").ToString), "dd/MM/yyyy").ToString & " " & vbCrLf
                Next
                MsgBox("Transaksi '" & txtFaktur.Text & "' tidak bisa di ubah karena sudah ada pembayaran." & vbCrLf & pesan, MsgBoxStyle.Information, "Pesan")
                Exit Sub
            Else

                ' Takes the record lock only when no one else holds it. If it is already locked,
                ' the handler leaves without entering edit mode.
                If Not bFakturLocked(eJTrans.TukarTambah, txtFaktur.Text) Then
                    LOCKED(eJTrans.TukarTambah, txtFaktur.Text)
                Else
                    Exit Sub
                End If

            End If
        End If

        setTombol(False)
        bEdit = True
        cmdCetak.Enabled = False
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False
        cmdTabel.Enabled = False
        LockedControl(True)
        txtToko.Enabled = False

        dtTgl.Focus()
        Timer1.Enabled = True
        ' The date stays editable only when iLevelUser is ADMINISTRATOR.
        If Not iLevelUser.ToUpper = "ADMINISTRATOR" Then
            dtTgl.Enabled = False
        End If

        ' The sign of the netto decides which side can be filled. A netto of zero or below opens
        ' the receive fields and closes the pay fields, and a positive netto does the reverse. For
        ' example, a netto of 0 takes the receive branch.
        If txtNetto.Value <= 0 Then 'RETUR kemudian TERIMA BARANG
            txtTerima.Properties.ReadOnly = False
            txtTerima.Properties.Buttons(0).Visible = True
            txtNilaiTerima.Properties.ReadOnly = False
            txtBayar.Properties.ReadOnly = True
            txtBayar.Properties.Buttons(0).Visible = False
            txtNilaiBayar.Properties.ReadOnly = True
        Else 'RETUR kemudian BAYAR
            txtTerima.Properties.ReadOnly = True
            txtTerima.Properties.Buttons(0).Visible = False
            txtNilaiTerima.Properties.ReadOnly = True
            txtBayar.Properties.ReadOnly = False
            txtBayar.Properties.Buttons(0).Visible = True
            txtNilaiBayar.Properties.ReadOnly = False
        End If
    End Sub

    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        If Not DataIsValid() Then Exit Sub

        ' Once the form data is valid, the result of bValidFieldValue on TTUKARTAMBAHA picks the
        ' save path: whether a header already exists for this invoice number.
        CekQtyT1()
        If bValidFieldValue("TTUKARTAMBAHA", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'") Then
            'CEK DATA DI DETIL
            sSQL = "SELECT * FROM TTUKARTAMBAHB WHERE NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "' AND QTY<=0"
            Dim ds As New DataSet
            ds = GetDataSet("TTUKARTAMBAHB", sSQL)
            ' Detail rows with a quantity of zero or less block the save. The message names the
            ' first such item, looked up in MBARANG by KLP and KODE.
            If ds.Tables("TTUKARTAMBAHB").Rows.Count > 0 Then
                MsgBox("Tidak bisa simpan data, karena barang '" & GetFieldValue("MBARANG", "KLP='" & SqlStr(ds.Tables("TTUKARTAMBAHB").Rows(0).Item("KLP").ToString) & "' AND KODE='" & SqlStr(ds.Tables("TTUKARTAMBAHB").Rows(0).Item("KODE").ToString) & "'", "NAMA", "").ToString & "' tidak ada Qty yg dibeli.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If
            SimpanData()
        Else
            ' First save of a new transaction: only the header is written and the grid reloaded.
            ' The early exit keeps the form in editing mode so detail rows can be entered next.
            SimpanData()
            RefreshGrid(txtFaktur.Text, "")
            MsgBox("Header berhasil disimpan.", MsgBoxStyle.Information, "Message")
            Exit Sub
        End If

        ' After a full save, releases the record lock and returns to the idle state, stopping
        ' Timer1 and hiding AutoRefresh.
        UNLOCKED(eJTrans.FakturPembelian, txtFaktur.Text)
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

    Private Sub cmdTabel_Click(sender As Object, e As EventArgs) Handles cmdTabel.Click
        ' With bMultiToko, the browse list covers every store when bAdaToko is True. Otherwise it
        ' is limited to the current store sToko.
        If bMultiToko Then
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.NETTO,A.ICETAK FROM TTUKARTAMBAHA A " & _
                    "LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = True, "", "WHERE A.CABANG='" & sToko & "' ")
        Else
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.NETTO,A.ICETAK FROM TTUKARTAMBAHA A " & _
                    "LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE "
        End If

        ' Header captions and widths follow the SELECT column order, and the list is sorted newest
        ' invoice first. sValues(0) is therefore the chosen BUKTI, which is passed to RefreshData.
        If ShowPrompt("Prompt Tukar Barang", sSQL, "TTUKARTAMBAHA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto", "Cetak"}, IIf(bAdaToko = True, False, True), New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 100, 60}, New Boolean() {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            RefreshData(sValues(0))
            cmdCetak.Enabled = True
            cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdHapus_Click(sender As Object, e As EventArgs) Handles cmdHapus.Click

        'TRANSAKSI SUDAH DI TUTUP MGK TIDAK BISA DI TAMBAH, DI UBAH MAUPUN DI HAPUS
        If LockTransaksi(1, txtFaktur.Text, dtTgl.DateTime, True, False) Then Exit Sub

        'pengecekan hak akses
        If Not cekPermission(iLevelUser, "T17", eTipeProses.Hapus, "") Then Exit Sub


        Dim ds As New DataSet
        Dim pesan As String = ""
        ' Unlike editing, the payment check for deletion applies to every user, administrator
        ' included.
        ds = GetDataSet("TPEMBAYARANB", "SELECT * FROM TPEMBAYARANB WHERE NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'")
        If ds.Tables("TPEMBAYARANB").Rows.Count > 0 Then
            For n As Integer = 0 To ds.Tables("TPEMBAYARANB").Rows.Count - 1
                pesan = pesan & "VOUCHER : " & ds.Tables("TPEMBAYARANB").Rows(n).Item("VOUCHER").ToString & " ,TGL : " & Format(CDate(ds.Tables("TPEMBAYARANB").Rows(n).Item("TGL").ToString), "dd/MM/yyyy").ToString & " " & vbCrLf
            Next
            MsgBox("Transaksi '" & txtFaktur.Text & "' tidak bisa di hapus karena sudah ada pembayaran." & vbCrLf & pesan, MsgBoxStyle.Information, "Pesan")
            Exit Sub
        End If

        If MsgBox("No Faktur '" & txtFaktur.Text & "' akan di hapus?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then

            ' Only the header is deleted here. Serial numbers in TTUKARTAMBAHC must be removed
            ' first, then detail rows in TTUKARTAMBAHB. The header delete runs only when neither
            ' table has rows for the invoice.
            If bValidFieldValue("TTUKARTAMBAHC", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'") = True Then
                MsgBox("Hapus Serial Number dahulu.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            ElseIf bValidFieldValue("TTUKARTAMBAHB", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'") = True Then
                MsgBox("Hapus Barang dahulu.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            Else
                sSQL = "DELETE FROM TTUKARTAMBAHA WHERE NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'"
                ExecuteSQL(sSQL)
                LockedControl(False)
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
            End If
        End If
    End Sub

    Private Sub cmdCetak_Click(sender As Object, e As EventArgs) Handles cmdCetak.Click
        'pengecekan hak akses
        If Not cekPermission(iLevelUser, "T17", eTipeProses.Cetak, "") Then Exit Sub


        ' Printing needs at least one detail row in the grid.
        If GridView1.RowCount < 1 Then
            MsgBox("Tidak ada detil yang bisa di cetak.", MsgBoxStyle.Information, "Message")
        Else
            panelMedia.Visible = True
            ' Centres the print panel on the form. A form 1000 wide with a panel 400 wide puts the
            ' panel at x = 300.
            PanelCetak.Location = New System.Drawing.Point((Me.Width / 2) - (PanelCetak.Width / 2), (Me.Height / 2) - (PanelCetak.Height / 2))
            PanelCetak.Visible = True
            SimpleButton2.Focus()

            ' Store attributes for the printout come from the store field when it is in use,
            ' otherwise from the session store sToko.
            If bAdaToko = True Then
                GetAttributToko(txtToko.Text)
            Else
                GetAttributToko(sToko)
            End If
        End If
    End Sub

    Private Sub txtSupp_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtSupp.ButtonClick
        ' Lists only active suppliers. sValues(1) is KODE because the columns are NAMA, KODE, AL1
        ' in that order.
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER WHERE AKTIF=1", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, True, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then txtSupp.Text = sValues(1)
    End Sub

    Private Sub txtSupp_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp.EditValueChanged
        ' Looks up the supplier name again on every change of the code, passing "" as
        ' GetFieldValue's final argument.
        txtNamaSupp.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlStr(txtSupp.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Function SqlStr(ByVal sValue As String) As String
        ' Escapes the value for use inside single-quoted MySQL literals. Callers add the
        ' surrounding quotes themselves.
        Return MySqlHelper.EscapeString(sValue)
    End Function

    Private Sub DeleteGrid()
        ' Rows can be deleted only while editing, only when the grid has more than one row, and
        ' never on the new-item row.
        If Not cmdSimpan.Enabled Then Exit Sub
        If GridView1.RowCount <= 1 Then Exit Sub
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then Exit Sub

        If MsgBox("Apakah anda yakin ingin menghapus barang ini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then

            ' Items with TRACKING "1" carry serial numbers in TTUKARTAMBAHC, linked through
            ' RECNUM_BARANG. Those must be deleted before the item row.
            If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                Dim dsSN As New DataSet
                dsSN = GetDataSet("TTUKARTAMBAHC", "SELECT C.* FROM TTUKARTAMBAHB B INNER JOIN TTUKARTAMBAHC C ON B.RECNUM=C.RECNUM_BARANG WHERE B.RECNUM='" & SqlStr(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString) & "'")
                If dsSN.Tables("TTUKARTAMBAHC").Rows.Count > 0 Then
                    MsgBox("Hapus S/N terlebih dahulu.", MsgBoxStyle.Information, "Pesan")
                    Exit Sub
                End If
            End If

            Dim sKLP, sKODE, sGD, sTRACKING As String
            Dim nQty, nHarga, nTotal As Double
            Dim sRECNUM As String
            ' Row values are captured before the delete because RefreshGrid reloads the grid and
            ' the focused row changes.
            sKLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
            sKODE = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
            sGD = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
            nQty = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY")
            sTRACKING = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
            nHarga = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")
            nTotal = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TOTAL")
            sRECNUM = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString

            '*******************************************************************
            '*************************CEK QTY MINUS *****************************
            '*******************************************************************
            If sTRACKING = "2" Then
                ' For TRACKING "2", removing an incoming line lowers stock by its quantity. With
                ' stock 3 and a row quantity of 5, the result is -2, so the delete is refused and
                ' focus moves to QTY.
                Dim nQty_Stock As Double = GetStock(sKLP, sKODE, sGD)
                If nQty_Stock - nQty < 0 Then
                    MsgBox("Tidak bisa hapus. Karena akan menyebabkan Qty minus.", MsgBoxStyle.Information, "Message")
                    GridView1.FocusedColumn = GridView1.Columns("QTY")
                    Exit Sub
                End If
            End If

            '*******************************************************************
            '***********************END CEK QTY MINUS ***************************
            '*******************************************************************

            sSQL = "DELETE FROM TTUKARTAMBAHB WHERE RECNUM='" & SqlStr(sRECNUM) & "'"
            ' After the delete, reloads the grid and recomputes totals. For TRACKING "2" items it
            ' recalculates stock through sp_HitungStock, and in every case it updates the
            ' supplier's credit limit.
            ExecuteSQL(sSQL)
            RefreshGrid(txtFaktur.Text, "")
            HitungTotal()

            If sTRACKING = "2" Then
                ExecuteSQL("CALL sp_HitungStock('" & SqlStr(sToko) & "','" & SqlStr(sKLP) & "','" & SqlStr(sKODE) & "')")
            End If
            UpdateBatasKreditSupplier(txtSupp.Text)
        End If
    End Sub

    Private Sub HitTotalGrid()
        Try
            Dim sSubTotal, sTotal As Double
            ' TOTAL = HARGA × QTY − NILAI_DISC. For example, 10,000 × 3 − 2,500 gives 27,500. Any
            ' error, such as an empty cell, is shown in a message box instead of propagating.
            sSubTotal = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")) * CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"))
            Dim nDisc As Double = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NILAI_DISC")
            sTotal = sSubTotal - nDisc
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, "TOTAL", sTotal)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub GridView1_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GridView1.FocusedColumnChanged
        ' When focus leaves the NAMA column and the name is still empty, focus returns to NAMA and
        ' the item prompt opens. bPromptGrid is set after the prompt.
        On Error Resume Next
        Select Case e.PrevFocusedColumn.FieldName
            Case "NAMA" 'TRIGGER PROMPT NAMA BARANG
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString = "" Then
                    GridView1.FocusedColumn = GridView1.Columns("NAMA")
                    PromptBRG()
                    bPromptGrid = True
                End If
            Case "GD"

            Case "HARGA"

        End Select

    End Sub

    Private Sub GridView1_InvalidRowException(ByVal sender As Object, ByVal e As InvalidRowExceptionEventArgs) Handles GridView1.InvalidRowException
        ' Suppresses the grid's own invalid-row message.
        e.ExceptionMode = ExceptionMode.NoAction
    End Sub

    Private Sub GridView1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles GridView1.KeyDown
        If GridView1.RowCount > 0 Then
            If e.KeyCode = Keys.Delete Then
                ' Delete removes the focused item through DeleteGrid, with all its checks.
                DeleteGrid()
            ElseIf e.KeyCode = Keys.F11 Then


                ' F11 opens serial-number entry for a saved row. The sn* fields are filled from
                ' the focused row before the dialog opens.
                If Not GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                    snNota = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NO_FAKTUR").ToString
                    snKLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
                    snKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
                    snGD = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
                    snHarga = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA"))
                    Dim sRecnuMBARANG As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString

                    ' Only TRACKING "1" items open the dialog. It is set up for the incoming
                    ' direction (Masuk) against TTUKARTAMBAHC and shown modally.
                    If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                        frmNewSN.Refresh()
                        frmNewSN.sRecnuMBARANG = sRecnuMBARANG
                        frmNewSN.Text = "Serial Number - Tukar Tambah [M]"
                        frmNewSN.sn_Form = frmNewSN.sForm.TTUKARTAMBAHC
                        frmNewSN.eTukarTambah = frmNewSN.enumTukarTambah.Masuk
                        frmNewSN.lblNamaBarang.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
                        frmNewSN.ShowDialog()
                        frmNewSN = Nothing
                    End If
                End If
            ElseIf e.KeyCode = Keys.Escape Then 'ESC DI TEKAN DALAM EDIT GRID
                ' Escape inside the grid sets bEscGrid and returns focus to the grid.
                bEscGrid = True
                GridView1.Focus()
                If GridView1.IsEditing = False Then
                End If
            End If
        End If
    End Sub

End Class
