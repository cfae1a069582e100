' Handles the keyboard, the form's lifecycle, the toolbar commands and the lookup prompts of a
' sales-entry form. The invoice header is stored in TJUALA, its lines in TJUALB and its serial
' numbers in TJUALC. The toolbar handlers switch the form between browsing and editing through
' setTombol, LockedControl and individual Enabled flags. Form-level shortcut keys go through the
' same buttons with PerformClick, so a key is blocked whenever its button is disabled. Editing and
' deleting are refused once TPENERIMAANB holds rows for the invoice number. For
' non-administrators, editing takes a FakturPenjualan lock that saving or a permitted close
' releases.
Imports BELREVEX.CELLULAR

Partial Public Class frmPenjualanKanvaser
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Event Textbox"
    ''' <summary>
    ''' Enter moves focus along the footer fields in a fixed chain, from txtOngkos to txtPpnPersen
    ''' to txtLain2 to txtKet, and Escape in any of them calls Batal.
    ''' </summary>
    Private Sub txtOngkos_KeyDown(sender As Object, e As KeyEventArgs) Handles txtOngkos.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPpnPersen.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtPpnPersen_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPpnPersen.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtLain2.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtPpn_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPpn.KeyDown

    End Sub

    Private Sub txtLain2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLain2.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKet.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtKet_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKet.KeyDown
        ' Any key pressed with Ctrl held returns here first, so Ctrl+Escape in txtKet never
        ' reaches Batal.
        If e.Control Then Exit Sub
        If e.KeyCode = Keys.Enter Then
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub frmPenjualanKanvaser_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        cmdTambah.Focus()
    End Sub
#End Region

    ''' <summary>
    ''' Closing refuses to close while any saved line has a quantity of zero or less, naming the
    ''' item of the first such line, and releases the edit lock only when the form may close.
    ''' </summary>
    Private Sub frmPenjualanKanvaser_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' With an empty invoice number the quantity check is skipped, and the form closes without
        ' calling UNLOCKED.
        If txtFaktur.Text <> "" Then
            sSQL = "SELECT * FROM TJUALB WHERE NO_FAKTUR='" & SqlLiteralText(txtFaktur.Text) & "' AND QTY<=0"
            Dim dsRec As New DataSet
            dsRec = GetDataSet("TJUALB", sSQL)
            If dsRec.Tables("TJUALB").Rows.Count > 0 Then
                ' The item name is looked up in MBARANG by both KLP and KODE of the first returned
                ' line, because a code alone is not used as the key here.
                MsgBox("Tidak bisa simpan, karena barang '" & GetFieldValue("MBARANG", "KLP='" & SqlLiteralText(dsRec.Tables("TJUALB").Rows(0)("KLP").ToString) & "' AND KODE='" & SqlLiteralText(dsRec.Tables("TJUALB").Rows(0)("KODE").ToString) & "'", "NAMA", "").ToString & "' tidak ada Qty.", MsgBoxStyle.Information, "Pesan")
                bFormValid = True
                e.Cancel = True
            Else
                bFormValid = False
                ModuleProject.UNLOCKED(ModuleProject.eJTrans.FakturPenjualan, txtFaktur.Text)
            End If
        End If
    End Sub

    Private Sub frmPenjualanKanvaser_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+F5 is tested before the plain F-keys, so it opens frmSN_CtrlF5 instead of falling
        ' through to the F5 branch that clicks cmdUbah.
        If e.Control And e.KeyCode = Keys.F5 Then
            frmSN_CtrlF5()
        Else
            If e.KeyCode = Keys.Escape Then
                ' Each Escape closes only one layer. The customer panel is closed first, then the
                ' print panels, and only when nothing is open does Escape act on the form itself.
                If panelPelangganUmum.Visible = True Then
                    panelPelangganUmum.Visible = False
                    txtSalesman.Focus()
                Else

                    ' The order of these checks makes Escape step the print panels back one at a
                    ' time. panelSN returns to panelMedia, panelMedia returns to PanelTipeCetak,
                    ' and with PanelTipeCetak showing the whole PanelCetak is hidden.
                    If PanelTipeCetak.Visible Then
                        PanelCetak.Visible = False
                    ElseIf panelMedia.Visible Then
                        PanelTipeCetak.Visible = True
                    ElseIf panelSN.Visible Then
                        panelMedia.Visible = True
                    ElseIf PanelCetak.Visible = True Then
                        PanelCetak.Visible = False
                    Else
                        ' With no panel open, Escape closes the form only while cmdTambah is
                        ' enabled. Otherwise it cancels through Batal only while cmdCetak is
                        ' enabled, and then disables printing.
                        If cmdTambah.Enabled = True Then
                            Me.Close()
                        Else
                            If cmdCetak.Enabled Then
                                Batal()
                                cmdCetak.Enabled = False
                            End If
                        End If
                    End If
                End If
            ElseIf e.KeyCode = Keys.F3 Then
                ' The search panel toggles only when the grid has more than one row. Closing it
                ' clears the search text and reloads the grid with an empty filter.
                If GridView1.RowCount > 1 Then
                    If panelSearch.Visible = False Then
                        panelSearch.Visible = True
                        txtSearch.Focus()
                    Else
                        panelSearch.Visible = False
                        txtSearch.Text = ""
                        RefreshGrid(txtFaktur.Text, "")
                    End If
                End If
            ElseIf e.KeyCode = Keys.F4 Then
                ' Every F-key shortcut checks its button's Enabled flag before calling
                ' PerformClick, so the keyboard follows the same state rules as the toolbar.
                If cmdTambah.Enabled = True Then
                    cmdTambah.PerformClick()
                End If
            ElseIf e.KeyCode = Keys.F5 Then
                If cmdUbah.Enabled Then cmdUbah.PerformClick()
            ElseIf e.KeyCode = Keys.F6 Then
                If cmdHapus.Enabled Then cmdHapus.PerformClick()
            ElseIf e.KeyCode = Keys.F7 Then
                If cmdTabel.Enabled Then cmdTabel.PerformClick()
            ElseIf e.KeyCode = Keys.F8 Then
                If cmdCetak.Enabled Then cmdCetak.PerformClick()
            ElseIf e.KeyCode = Keys.F12 Then
                If cmdSimpan.Enabled Then cmdSimpan.PerformClick()

            ElseIf e.Control And e.KeyCode = Keys.I Then
                ' bDariForm is set before frmSN and frmEdit run, so they can tell they were opened
                ' from this form's shortcut.
                bDariForm = True
                frmSN()

            ElseIf e.Control And e.KeyCode = Keys.E Then
                bDariForm = True
                frmEdit()

            ElseIf e.Control And e.KeyCode = Keys.Right Then
                If cmdNext.Enabled Then cmdNext.PerformClick()
            ElseIf e.Control And e.KeyCode = Keys.Left Then
                If cmdPrev.Enabled Then cmdPrev.PerformClick()
            End If
        End If
    End Sub

    Private Sub frmPenjualanKanvaser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Lookups are prepared first, the fields start locked for browsing, and printing starts
        ' disabled because no invoice has been loaded yet.
        Call SetLookUpGD()
        Call LockedControl(False)
        cmdTambah.Focus()

        Call SetIconToolbar()
        Call setTombol(True)
        cmdCetak.Enabled = False
        lblCetak.Text = ""
        PanelCetak.Visible = False
        ' The store label and fields start hidden and are shown only when bAdaToko is set.
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False

        If bAdaToko Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If

        Timer2.Enabled = True
    End Sub
#Region "Event Resize"
    Private Sub frmPenjualanKanvaser_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Panel sizes follow the form, and the grid height is the form height minus a fixed
        ' offset. At a form height of 800 the grid is 414 high.
        PanelControl1.Width = MyBase.Width - 20
        PanelControl1.Height = MyBase.Height - PanelControl2.Height - 20
        grdGrid.Height = MyBase.Height - 386
    End Sub
#End Region

#Region "Event ToolBar"
    Private Sub cmdTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        ' Adding is checked against permission code T5 with TAMBAH before any button or field
        ' changes.
        If cekPermission(iLevelUser, "T5", eTipeProses.TAMBAH, "") = False Then Exit Sub
        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdCetak.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False
        LockedControl(True)
        ' The dates, lblCetak and the invoice number are filled after ClearForm, so the new record
        ' starts from a cleared form.
        ClearForm()
        bEdit = False
        dtTgl.DateTime = Now
        dtTgl2.DateTime = Now
        dtJTGL.DateTime = Now
        lblCetak.Text = "0"
        ' The new number comes from GetAutoNumber, keyed by the Kanvaser transaction type and the
        ' header date just set to now.
        txtFaktur.Text = GetAutoNumber(eJTrans.Kanvaser, dtTgl.DateTime, "").ToString
        txtRef.Focus()
        ' Timer1 runs only while a record is being edited. cmdSimpan_Click stops it once the
        ' record is finished.
        Timer1.Enabled = True
        bJatuhTempo = False
        bJatuhTempo2 = False

    End Sub

    Private Sub cmdBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        setTombol(True)
        ClearForm()
        cmdTambah.Focus()
    End Sub

    Private Sub cmdKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        ' An enabled cmdSimpan is taken as unsaved work, so the user must confirm. Any close still
        ' passes through the FormClosing quantity check.
        If cmdSimpan.Enabled = True Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah anda tetap ingin menutup form ini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = vbYes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub

    Private Sub cmdUbah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUbah.Click
        ' LockTransaksi is checked before permission, and both come before the receipt and lock
        ' checks.
        If LockTransaksi(2, txtFaktur.Text, dtTgl.DateTime, True, False) = True Then Exit Sub

        If cekPermission(iLevelUser, "T5", eTipeProses.UBAH, "") = False Then Exit Sub

        ' Only non-administrator users get the receipt check and the edit lock. An administrator
        ' goes straight into edit mode.
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            Dim dsPD As New DataSet
            Dim ssrec As String = ""
            ' Every receipt found for this invoice is listed in the refusal message, each with its
            ' voucher and its date in dd/MM/yyyy form.
            dsPD = GetDataSet("TPENERIMAANB", "SELECT * FROM TPENERIMAANB WHERE NO_FAKTUR='" & SqlLiteralText(txtFaktur.Text) & "'")
            If dsPD.Tables("TPENERIMAANB").Rows.Count > 0 Then
                For r As Integer = 0 To dsPD.Tables("TPENERIMAANB").Rows.Count - 1
                    ssrec += "VOUCHER : " & dsPD.Tables("TPENERIMAANB").Rows(r)("VOUCHER").ToString + " ,TGL : " + Format(CDate(dsPD.Tables("TPENERIMAANB").Rows(r)("TGL").ToString), "dd/MM/yyyy").ToString & " " & vbCrLf
                Next
                MsgBox("Transaksi '" & txtFaktur.Text & "' tidak bisa di ubah karena sudah ada penerimaan." & vbCrLf & ssrec, MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If

            ' If another session already holds the lock, the method returns before any button or
            ' field is changed.
            If bFakturLocked(eJTrans.FakturPenjualan, txtFaktur.Text) = False Then
                ModuleProject.LOCKED(eJTrans.FakturPenjualan, txtFaktur.Text)
            Else
                Exit Sub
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
        ' LockedControl(True) enables the fields, so txtToko is disabled again afterwards to keep
        ' the store fixed on an existing invoice.
        txtToko.Enabled = False
        dtTgl.Focus()
        Timer1.Enabled = True

        ' The header records the current user and a yyyy/MM/dd HH:mm:ss timestamp as soon as
        ' editing starts, before anything is saved.
        ExecuteSQL("UPDATE TJUALA SET LAST_USER_PRINT='" + SqlLiteralText(sUserName) + "',LOE='" + Now.ToString("yyyy/MM/dd HH:mm:ss") + "' WHERE NO_FAKTUR='" + SqlLiteralText(txtFaktur.Text) + "'")

    End Sub

    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        If DataIsValid() = False Then Exit Sub

        ' Saving takes two passes. If no TJUALA row has this number, SimpanData creates the header
        ' and the form stays in edit mode so lines can be added. A later save, once the header
        ' exists, unlocks the invoice and returns the buttons to browsing.
        If bValidFieldValue("TJUALA", "NO_FAKTUR='" + SqlLiteralText(txtFaktur.Text) + "'") = False Then
            SimpanData()
            RefreshGrid(txtFaktur.Text, "")
            MsgBox("Header berhasil disimpan.", MsgBoxStyle.Information, "Message")
            Exit Sub
        End If

        SimpanData()
        ModuleProject.UNLOCKED(eJTrans.FakturPenjualan, txtFaktur.Text)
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

    Private Sub cmdTabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTabel.Click
        ' In multi-store mode without bAdaToko, the list is limited to invoices whose CABANG
        ' equals sToko. Otherwise every JFORM=2 invoice is listed.
        If bMultiToko Then
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.NETTO,A.ICETAK FROM TJUALA A " &
            "LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " &
            "WHERE A.JFORM=2 " & IIf(bAdaToko, "", "AND A.CABANG='" & SqlLiteralText(sToko) & "' ")
        Else
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.NETTO,A.ICETAK FROM TJUALA A " &
            "LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " &
            "WHERE A.JFORM=2 "
        End If

        ' Headers, widths and visibility flags line up one-to-one with the six selected columns,
        ' and rows are sorted by BUKTI descending. The fifth argument evaluates to bAdaToko
        ' itself.
        If ShowPrompt("Prompt Penjualan", sSQL, "TJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto", "Cetak"}, IIf(bAdaToko = False, False, True), New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 100, 60}, New Boolean() {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            ' sValues(0) holds BUKTI because it is the first selected column, and RefreshData
            ' loads that invoice.
            RefreshData(sValues(0).ToString)
            cmdCetak.Enabled = True
            cmdTambah.Focus()
            GroupControl2.Visible = False
        End If
    End Sub

    Private Sub cmdHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHapus.Click
        If LockTransaksi(2, txtFaktur.Text, dtTgl.DateTime, True, False) = True Then Exit Sub
        If cekPermission(iLevelUser, "T5", eTipeProses.HAPUS, "") = False Then Exit Sub

        Dim dsPD As New DataSet
        Dim ssrec As String = ""

        ' Unlike editing, the receipt check here applies to every user, administrators included.
        dsPD = GetDataSet("TPENERIMAANB", "SELECT * FROM TPENERIMAANB WHERE NO_FAKTUR='" & SqlLiteralText(txtFaktur.Text) & "'")
        If dsPD.Tables("TPENERIMAANB").Rows.Count > 0 Then
            For r As Integer = 0 To dsPD.Tables("TPENERIMAANB").Rows.Count - 1
                ssrec += "VOUCHER : " & dsPD.Tables("TPENERIMAANB").Rows(r)("VOUCHER").ToString + " ,TGL : " + Format(CDate(dsPD.Tables("TPENERIMAANB").Rows(r)("TGL").ToString), "dd/MM/yyyy").ToString & " " & vbCrLf
            Next
            MsgBox("Transaksi '" & txtFaktur.Text & "' tidak bisa di hapus karena sudah ada penerimaan." & vbCrLf & ssrec, MsgBoxStyle.Information, "Pesan")
            Exit Sub
        End If

        If MsgBox("No Faktur '" & txtFaktur.Text & "' akan di hapus?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = vbYes Then
            ' Only the header row is deleted here. Its TJUALB lines and then its TJUALC serial
            ' numbers must already be gone, so items are removed first through DeleteGrid.
            If bValidFieldValue("TJUALB", "NO_FAKTUR='" + SqlLiteralText(txtFaktur.Text) + "'") Then
                MsgBox("Hapus Barang dahulu.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If

            If bValidFieldValue("TJUALC", "NO_FAKTUR='" + SqlLiteralText(txtFaktur.Text) + "'") Then
                MsgBox("Hapus Serial Number dahulu.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If

            sSQL = "DELETE FROM TJUALA WHERE NO_FAKTUR='" & SqlLiteralText(txtFaktur.Text) & "'"
            ExecuteSQL(sSQL)
            LockedControl(False)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()

        End If
    End Sub

    Private Sub cmdCetak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCetak.Click
        If cekPermission(iLevelUser, "T5", eTipeProses.CETAK, "") = False Then Exit Sub
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            ' This checks the lock under the FakturPenjualan type, the same type editing locks
            ' under.
            If bFakturLocked(eJTrans.FakturPenjualan, txtFaktur.Text) = True Then
                Exit Sub
            End If
        End If


        ' Printing needs at least one row in the detail grid.
        If GridView1.RowCount < 1 Then
            MsgBox("Tidak ada detil yang bisa di cetak.", MsgBoxStyle.Information, "Message")
            Exit Sub
        End If

        ' The print dialog opens at PanelTipeCetak with the serial and media panels hidden, which
        ' is where the Escape chain in the form's KeyDown steps back from.
        CheckEdit1.Checked = False
        panelSN.Visible = False
        panelMedia.Visible = False
        PanelTipeCetak.Visible = True
        ' The panel is centred on the form. For a 1000 by 700 form and a 400 by 300 panel it is
        ' placed at (300, 200).
        PanelCetak.Location = New System.Drawing.Point((Me.Width / 2) - (PanelCetak.Width / 2), (Me.Height / 2) - (PanelCetak.Height / 2))
        PanelCetak.Visible = True
        SimpleButton9.Focus()

        ' Store attributes come from txtToko when stores are chosen per invoice, and from sToko
        ' otherwise.
        If bAdaToko Then
            GetAttributToko(txtToko.Text)
        Else
            GetAttributToko(sToko)
        End If

    End Sub
#End Region

#Region "Event TextBox"
    Private Sub txtPelanggan_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.PELANGGAN, eJTrans.Master, "", "") = True Then
            ' sValues(1) is KODE because it is the second selected column. The customer's salesman
            ' and term are then copied from MPELANGGAN.
            txtPelanggan.Text = sValues(1)
            txtSalesman.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlLiteralText(txtPelanggan.Text) & "'", "SALESMAN", "").ToString
            txtTerm.Value = CInt(GetFieldValue("MPELANGGAN", "KODE='" & SqlLiteralText(txtPelanggan.Text) & "'", "TERM", ""))
        End If
    End Sub

    Private Sub txtPelanggan_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan.EditValueChanged
        ' This runs on every change of the code. An empty name, meaning no matching customer,
        ' hides GroupControl2 and resets the term to 0.
        txtNamaPelanggan.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlLiteralText(txtPelanggan.Text) & "'", "NAMA", "").ToString
        If txtNamaPelanggan.Text <> "" Then
            txtTerm.Value = CInt(GetFieldValue("MPELANGGAN", "KODE='" & SqlLiteralText(txtPelanggan.Text) & "'", "TERM", ""))
        Else
            GroupControl2.Visible = False
            txtTerm.Value = 0
        End If
    End Sub

    Private Sub txtSalesman_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE FROM MSALESMAN", "MSALESMAN", New String() {"Nama", "Kode"}, False, New String() {"NAMA"}, New Integer() {250, 100}, New Boolean() {True, True}, enumMaster.SALESMAN, eJTrans.Master, "", "") = True Then
            ' sValues(1) is the salesman KODE, the second column of the prompt's query.
            txtSalesman.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSalesman_EditValueChanged(sender As Object, e As EventArgs) Handles txtSalesman.EditValueChanged
        txtNamaSalesman.Text = GetFieldValue("MSALESMAN", "KODE='" & SqlLiteralText(txtSalesman.Text) & "'", "NAMA", "").ToString
    End Sub
#End Region

#Region "Method Procedure"
    Private Sub DeleteGrid()
        ' Lines can be deleted only while cmdSimpan is enabled, only when the grid has more than
        ' one row, and never from the new-item row.
        If cmdSimpan.Enabled = False Then Exit Sub
        If GridView1.RowCount <= 1 Then Exit Sub
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub

        If MsgBox("Apakah anda yakin ingin menghapus barang ini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = vbYes Then
            Dim ssKLP, ssKode As String
            Dim dbQty, dbHarga, dbTotal As Double
            Dim ssrec As String
            Dim dbGD As String
            Dim ssTracking As String

            ' A line with TRACKING "1" cannot be deleted while TJUALC still holds serial numbers
            ' tied to it through RECNUM_BARANG.
            If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                Dim dsSN As New DataSet
                dsSN = GetDataSet("TJUALC", "SELECT * FROM TJUALC WHERE NO_FAKTUR='" & SqlLiteralText(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NO_FAKTUR").ToString) & "' AND RECNUM_BARANG='" & SqlLiteralText(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString) & "'")
                If dsSN.Tables("TJUALC").Rows.Count > 0 Then
                    MsgBox("Hapus S/N terlebih dahulu.", MsgBoxStyle.Information, "Pesan")
                    Exit Sub
                End If
            End If

            ' The row's values are read before the DELETE and RefreshGrid, because the refresh
            ' replaces the grid rows and the focused row would no longer be this line.
            ssKLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
            ssKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
            dbGD = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
            dbQty = CType(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"), Double)
            ssTracking = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
            dbHarga = CType(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA"), Double)
            dbTotal = CType(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TOTAL"), Double)

            ssrec = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
            sSQL = "DELETE FROM TJUALB WHERE NO_FAKTUR='" & SqlLiteralText(txtFaktur.Text) & "' AND RECNUM='" & SqlLiteralText(ssrec) & "'"
            ExecuteSQL(sSQL)
            RefreshGrid(txtFaktur.Text, "")

            HitungTotal()
            ' Stock is returned as MASUK to the line's GD only for TRACKING "2" lines, after the
            ' totals are recalculated. The customer's credit limit is then updated.
            If ssTracking = "2" Then
                SetItemQty(ssKLP, ssKode, dbQty, eType.MASUK, dbGD)
            End If
            ModuleProject.UpdateBatasKreditPelanggan(txtPelanggan.Text)
        End If
    End Sub

    Private Sub HitTotalGrid()
        Dim dS, dT As Double
        Try
            ' DISC is a percentage of HARGA times QTY. For example, HARGA 10000, QTY 3 and DISC 10
            ' give a gross of 30000, a NILAI_DISC of 3000 and a TOTAL of 27000.
            dS = CType(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA"), Double) * CType(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"), Double)
            dT = CType(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "DISC"), Double) / 100 * dS
            dS -= dT
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, "NILAI_DISC", dT)
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, "TOTAL", dS)
        Catch exc As Exception
            MsgBox(exc.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Escapes text for use inside a single-quoted MySQL literal, so it's becomes it\'s. Nothing
    ''' becomes an empty string, and callers still add the surrounding quotes themselves.
    ''' </summary>
    Private Shared Function SqlLiteralText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(value)
    End Function
#End Region

End Class
