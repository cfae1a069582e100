' Drives the keyboard flow and toolbar commands of a sales invoice entry form. Enter moves focus
' through the header fields (reference, date, term, customer, salesman and an optional branch).
' The last header field validates and saves the header, then puts the cursor in the item grid.
' Escape in the fields goes to Batal, which resets the form and releases the invoice lock. Add and
' edit switch the form into edit state through setTombol and LockedControl and start Timer1;
' cancel and the final save stop it. CekQtyNol blocks cancel, close and save while any item line
' has no quantity.
Imports BELREVEX.CELLULAR

Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports dxPSEngine = DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Base
Imports QuaviFen.ModuleProject
Imports DevExpress.XtraCharts
Partial Public Class frmPenjualan2
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' With unsaved changes (cmdSimpan enabled) the user must confirm, and the reset still happens
    ''' only if CekQtyNol passes. Otherwise the form is reset without asking. Every Exit Sub path
    ''' leaves the form in edit state with the lock and Timer1 untouched.
    ''' </summary>
    Private Sub Batal()
        If cmdSimpan.Enabled Then
            If MsgBox("Data belum tersimpan." + Chr(13) + Chr(10) + _
            "Apakah perubahan data ingin dibatalkan?", vbQuestion + vbYesNo, "Perhatian") = vbYes Then
                ' If this check fails, the invoice stays open and locked, so the user must fix or
                ' remove zero-quantity lines before cancelling.
                If CekQtyNol() Then
                    UNLOCKED(eJTrans.FakturPenjualan, txtFaktur.Text)
                    LockedControl(False)
                    setTombol(True)
                    ClearForm()
                    cmdTambah.Focus()
                    cmdPrev.Enabled = True
                    cmdNext.Enabled = True
                Else
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        Else
            UNLOCKED(eJTrans.FakturPenjualan, txtFaktur.Text)
            LockedControl(False)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
            cmdPrev.Enabled = True
            cmdNext.Enabled = True
        End If
        ' Reached only after a reset, so the timer and the auto-refresh indicator stop only when
        ' the invoice was actually abandoned.
        Timer1.Enabled = False
        AutoRefresh.Visible = False
    End Sub
    Private Sub txtFaktur_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur.KeyDown
        ' Enter on each header field moves to the next one: invoice, reference, date, term,
        ' customer, salesman and then branch when it is shown.
        If e.KeyCode = Keys.Enter Then txtRef.Focus()
    End Sub
    Private Sub txtRef_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRef.KeyDown
        If e.KeyCode = Keys.Enter Then dtTgl.Focus()
        If e.KeyCode = Keys.Escape Then Batal()
    End Sub
    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' sValues(1) is the second selected column, KODE, because the query selects NAMA,
            ' KODE, AL1 in that order; reordering the SELECT would change which value lands in the
            ' field.
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' An empty branch on Enter opens the picker instead of saving. A filled branch is the
            ' last header step, so it validates, saves and jumps to the grid.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                If DataIsValid() = True Then
                    SimpanData()
                    RefreshGrid(txtFaktur.Text, "")
                    GridView1.RefreshData()
                    grdGrid.Focus()
                    ' VisibleColumns(1) places the cursor on the second visible grid column, ready
                    ' for item entry.
                    GridView1.FocusedColumn = GridView1.VisibleColumns(1)
                End If
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub
    Private Sub dtTgl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then txtTerm.Focus()
        If e.KeyCode = Keys.Escape Then Batal()
        ' Up and Down are marked handled so the date editor does not act on them while moving
        ' through the header.
        If (e.KeyCode = Keys.Down) Then e.Handled = True
        If (e.KeyCode = Keys.Up) Then e.Handled = True
    End Sub
    Private Sub txtTerm_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTerm.GotFocus
        ' The due date is recomputed each time the term field gains focus, e.g. date 10 March with
        ' term 30 gives 9 April. A term typed afterwards only takes effect on the next focus.
        dtJTGL.DateTime = dtTgl.DateTime.AddDays(txtTerm.Value)
    End Sub
    Private Sub txtTerm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTerm.KeyDown
        If e.KeyCode = Keys.Enter Then txtPelanggan.Focus()
        If e.KeyCode = Keys.Escape Then Batal()
    End Sub
    Private Sub txtPelanggan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' VB's Or evaluates both sides, so the active-customer lookup runs even for an empty
            ' code. The picker opens when the code is empty or does not match an active customer.
            If txtPelanggan.Text = "" Or Not bValidFieldValue("MPELANGGAN", "KODE='" + KodeSQL(txtPelanggan.Text) + "' AND AKTIF=1") Then
                If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE AKTIF=1", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, True, New String() {"NAMA"}, New Integer() {250, 100, 350}, New Boolean() {True, True, True}, enumMaster.PELANGGAN, eJTrans.Master, "", "") Then
                    txtPelanggan.Text = sValues(1)
                    ' Choosing a customer also fills the salesman from that customer's record.
                    txtSalesman.Text = GetFieldValue("MPELANGGAN", "KODE='" + KodeSQL(txtPelanggan.Text) + "'", "SALESMAN", "").ToString
                End If
            Else
                GroupControl2.Visible = False
                ' The comparison with the general customer code from MSYSTEM ignores case. When it
                ' matches, a panel opens for typing the buyer's name instead of moving to the
                ' salesman.
                If txtPelanggan.Text.ToUpper = GetFieldValue("MSYSTEM", "", "KODE_UMUM", "").ToString.ToUpper Then
                    panelPelangganUmum.Visible = True
                    panelPelangganUmum.Text = txtNamaPelanggan.Text
                    txtNamaUmum.Focus()
                Else
                    txtSalesman.Focus()
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE AKTIF=1", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, True, New String() {"NAMA"}, New Integer() {250, 100, 350}, New Boolean() {True, True, True}, enumMaster.PELANGGAN, eJTrans.Master, "", "") Then
                txtPelanggan.Text = sValues(1)
                txtSalesman.Text = GetFieldValue("MPELANGGAN", "KODE='" + KodeSQL(txtPelanggan.Text) + "'", "SALESMAN", "").ToString
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            ' bClosePopup is set when the form-level Escape hides GroupControl2. The next Escape
            ' here only clears the flag, so closing the popup does not also cancel the invoice.
            If bClosePopup = True Then
                bClosePopup = False
            Else
                Batal()
            End If
        End If
    End Sub
    Private Sub txtSalesman_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSalesman.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Unlike the customer check, any salesman code is accepted with no active filter.
            If txtSalesman.Text = "" Or Not bValidFieldValue("MSALESMAN", "KODE='" + KodeSQL(txtSalesman.Text) + "'") Then
                If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE FROM MSALESMAN", "MSALESMAN", New String() {"Nama", "Kode"}, False, New String() {"NAMA"}, New Integer() {250, 100}, New Boolean() {True, True}, enumMaster.SALESMAN, eJTrans.Master, "", "") Then
                    txtSalesman.Text = sValues(1)

                End If
            Else
                ' With the branch field shown, saving is deferred to the branch's Enter. Without
                ' it, this Enter saves the header and enters the grid.
                If bAdaToko = True Then
                    txtToko.Focus()
                Else
                    If DataIsValid() = True Then
                        SimpanData()
                        RefreshGrid(txtFaktur.Text, "")
                        GridView1.RefreshData()
                        grdGrid.Focus()
                        GridView1.FocusedColumn = GridView1.VisibleColumns(1)
                    End If
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE FROM MSALESMAN", "MSALESMAN", New String() {"Nama", "Kode"}, False, New String() {"NAMA"}, New Integer() {250, 100}, New Boolean() {True, True}, enumMaster.SALESMAN, eJTrans.Master, "", "") Then
                txtSalesman.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub
    Private Function KodeSQL(ByVal sKode As String) As String
        ' Escapes the code for use inside a quoted MySQL literal; only the customer and salesman
        ' lookups here pass through it.
        Return Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(sKode)
    End Function
    Private Sub dtTgl2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl2.KeyDown
        ' The second date also leads to the term field, which recomputes the due date on focus.
        If e.KeyCode = Keys.Enter Then txtTerm.Focus()
        If e.KeyCode = Keys.Escape Then Batal()
    End Sub
    Private Sub txtDisc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDisc.KeyDown
        ' Footer chain: discount, freight, VAT percent, other charges, notes. txtPpn has no stop
        ' in it.
        If e.KeyCode = Keys.Enter Then txtOngkos.Focus()
        If e.KeyCode = Keys.Escape Then Batal()
    End Sub
    Private Sub txtOngkos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtOngkos.KeyDown
        If e.KeyCode = Keys.Enter Then txtPpnPersen.Focus()
        If e.KeyCode = Keys.Escape Then Batal()
    End Sub
    Private Sub txtPpnPersen_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPpnPersen.KeyDown
        If e.KeyCode = Keys.Enter Then txtLain2.Focus()
        If e.KeyCode = Keys.Escape Then Batal()
    End Sub
    Private Sub txtPpn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPpn.KeyDown

    End Sub
    Private Sub txtLain2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLain2.KeyDown
        If e.KeyCode = Keys.Enter Then txtKet.Focus()
        If e.KeyCode = Keys.Escape Then Batal()
    End Sub
    Private Sub txtKet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKet.KeyDown
        ' With Ctrl held nothing is acted on, and Enter has an empty branch, so only Escape does
        ' anything in the notes field.
        If e.Control = False Then
            If e.KeyCode = Keys.Enter Then
            ElseIf e.KeyCode = Keys.Escape Then
                Batal()
            End If
        End If
    End Sub
    Private Sub frmPenjualan2_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activated fires every time the form regains focus, so focus always returns to the Add
        ' button.
        cmdTambah.Focus()
    End Sub
    Private Sub frmPenjualan2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' An open invoice cannot be closed while it has zero-quantity lines. Otherwise its lock is
        ' released on the way out.
        If txtFaktur.Text <> "" Then
            If Not CekQtyNol() Then e.Cancel = True : Exit Sub
            UNLOCKED(eJTrans.FakturPenjualan, txtFaktur.Text)
        End If
    End Sub

    Private Function CekQtyNol() As Boolean
        Try
            ' Any line with QTY zero or below fails; an invoice with no lines passes. The message
            ' names the first failing item, looked up by KLP and KODE in MBARANG. A query error
            ' also returns False, which blocks cancel, close and save.
            sSQL = "SELECT * FROM TJUALB WHERE NO_FAKTUR='" & txtFaktur.Text & "' AND QTY<=0"
            Dim ds1 As New System.Data.DataSet
            ds1 = GetDataSet("TJUALB", sSQL)
            If ds1.Tables("TJUALB").Rows.Count > 0 Then
                MsgBox("Tidak bisa simpan, karena barang '" & GetFieldValue("MBARANG", "KLP='" & ds1.Tables("TJUALB").Rows(0).Item("KLP").ToString & "' AND " & _
                        "KODE='" & ds1.Tables("TJUALB").Rows(0).Item("KODE").ToString & "'", "NAMA", "").ToString & "' tidak ada Qty.", MsgBoxStyle.Information, "Pesan")
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function
    Private Sub frmPenjualan2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the innermost open layer first: general-customer panel, popup, then the
        ' print panels. Only one branch acts per key press, so their order decides what a single
        ' Escape does.
        If e.KeyCode = Keys.Escape Then
            If panelPelangganUmum.Visible Then
                panelPelangganUmum.Visible = False
                txtSalesman.Focus()
                Exit Sub
            End If
            If GroupControl2.Visible Then
                GroupControl2.Visible = False
                bClosePopup = True
            ElseIf PanelTipeCetak.Visible Then
                PanelCetak.Visible = False
            ElseIf panelMedia.Visible Then
                PanelTipeCetak.Visible = True
            ElseIf panelSN.Visible Then
                panelMedia.Visible = True
            ElseIf PanelCetak.Visible Then
                PanelCetak.Visible = False
            ElseIf cmdTambah.Enabled Then
                ' An enabled Add button means the form is browsing, so Escape closes it;
                ' FormClosing still runs CekQtyNol.
                Close()
            ElseIf cmdCetak.Enabled Then
                Batal()
                cmdCetak.Enabled = False
            End If
        ElseIf e.KeyCode = Keys.F3 Then
            ' F3 toggles the search panel only when the grid has more than one row. Hiding it
            ' clears the search text and reloads the grid unfiltered.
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
            ' Shortcuts act through PerformClick, so the permission checks in the click handlers
            ' still apply and disabled buttons ignore the key.
            If cmdTambah.Enabled Then cmdTambah.PerformClick()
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
            bDariForm = True
            frmSN()
        ElseIf e.Control And e.KeyCode = Keys.E Then
            bDariForm = True
            frmEdit()
        ElseIf e.Control And e.KeyCode = Keys.Right Then
            If cmdNext.Enabled Then cmdNext.PerformClick()
        ElseIf e.Control And e.KeyCode = Keys.Left Then
            If cmdPrev.Enabled Then cmdPrev.PerformClick()
        ElseIf e.Alt And e.KeyCode = Keys.B Then
            ' Barcode scanning is available only while saving is possible. JFormBarcode is
            ' assigned before the scanner form is shown with this form as owner.
            If bDariFormKey = True Then Exit Sub
            If Not cmdSimpan.Enabled Then Exit Sub
            JFormBarcode = eJTrans.FakturPenjualan
            frmScanBarcode.Show(Me)
        ElseIf e.Shift And e.KeyCode = Keys.F1 Then
            ' Edit history is shown only for an invoice whose header already exists in TJUALA.
            If Not bValidFieldValue("TJUALA", "NO_FAKTUR='" & txtFaktur.Text & "'") Then Exit Sub
            ShowInfoUserEdit(eJTrans.FakturPenjualan, txtFaktur.Text)
        End If
    End Sub

    Private Sub frmPenjualan2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form starts in browse state with printing disabled. The branch controls are hidden
        ' unless bAdaToko is set.
        SetLookUpGD()
        LockedControl(False)
        cmdTambah.Focus()
        SetIconToolbar()
        setTombol(True)
        cmdCetak.Enabled = False

        lblCetak.Text = ""
        PanelCetak.Visible = False

        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        If bAdaToko = True Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
        Timer2.Enabled = True

    End Sub
    Private Sub frmPenjualan2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        PanelControl1.Width = Width - 20
        PanelControl1.Height = Height - PanelControl2.Height - 20
        ' Fixed offsets keep the grid in step with the form, e.g. a 900-pixel-high form gives a
        ' grid 514 pixels high.
        grdGrid.Height = Height - 386
    End Sub

    Private Sub cmdTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        ' Adding requires the add permission under T5; without it nothing changes.
        If Not cekPermission(iLevelUser, "T5", eTipeProses.Tambah, "") Then Exit Sub

        setTombol(False)

        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdCetak.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False
        LockedControl(True)
        ClearForm()
        bEdit = False
        dtTgl.DateTime = Now
        dtTgl2.DateTime = Now
        dtJTGL.DateTime = Now
        lblCetak.Text = "0"
        ' The number is generated from dtTgl, so the date must be set first. It is taken when
        ' adding starts, not at save.
        txtFaktur.Text = GetAutoNumber(eJTrans.FakturPenjualan, dtTgl.DateTime, "").ToString
        txtRef.Focus()
        ' Timer1 runs for the whole edit session and is stopped by Batal or by the final save.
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
        ' Closing with unsaved changes asks first. FormClosing can still cancel the close over
        ' zero-quantity lines.
        If cmdSimpan.Enabled Then
            If MsgBox("Data belum tersimpan." + Chr(13) + Chr(10) + _
            "Apakah anda tetap ingin menutup form ini?", vbQuestion + vbYesNo, "Perhatian") = vbYes Then
                Close()
            End If
        Else
            Close()
        End If
    End Sub
    Private Sub cmdUbah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUbah.Click
        ' LockTransaksi returning True ends the edit before the permission check runs.
        If LockTransaksi(2, txtFaktur.Text, dtTgl.DateTime, True, False) Then Exit Sub
        If Not cekPermission(iLevelUser, "T5", eTipeProses.Ubah, "") Then Exit Sub

        ' Administrators skip both the receipt check and the record lock. Other users are refused
        ' when receipts exist, with every voucher and its date listed. They then take the lock, or
        ' stop if it is already held.
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            Dim ds1 As New System.Data.DataSet
            Dim sVoucher As String = ""
            ds1 = GetDataSet("TPENERIMAANB", "SELECT * FROM TPENERIMAANB WHERE NO_FAKTUR='" & txtFaktur.Text & "'")
            If ds1.Tables("TPENERIMAANB").Rows.Count > 0 Then
                For x = 0 To ds1.Tables("TPENERIMAANB").Rows.Count - 1
                    sVoucher = sVoucher & "VOUCHER : " & ds1.Tables("TPENERIMAANB").Rows(x).Item("VOUCHER").ToString & _
                               " ,TGL : " & Format(CDate(ds1.Tables("TPENERIMAANB").Rows(x).Item("TGL").ToString), "dd/MM/yyyy").ToString & " " + Chr(13) + Chr(10)
                Next
                MsgBox("Transaksi '" & txtFaktur.Text & "' tidak bisa di ubah karena sudah ada penerimaan." + Chr(13) + Chr(10) + sVoucher, MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If

            If bFakturLocked(eJTrans.FakturPenjualan, txtFaktur.Text) = False Then
                LOCKED(eJTrans.FakturPenjualan, txtFaktur.Text)
            Else
                Exit Sub
            End If

        End If

        setTombol(False)
        ' bEdit separates editing an existing invoice from adding a new one, which sets it False.
        bEdit = True
        cmdCetak.Enabled = False
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False
        cmdTabel.Enabled = False
        LockedControl(True)
        ' The branch cannot be changed when editing.
        txtToko.Enabled = False
        txtRef.Focus()
        Timer1.Enabled = True
        If iLevelUser.ToUpper <> "ADMINISTRATOR" Then
        End If
        ' The user and timestamp are written to the header as soon as editing starts, even if the
        ' edit is later cancelled.
        ExecuteSQL("UPDATE TJUALA SET LAST_USER_PRINT='" & sUserName & "',LOE='" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "' " & _
                   "WHERE NO_FAKTUR='" & txtFaktur.Text & "'")


    End Sub
    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        ' Totals are recomputed before validation so DataIsValid sees current figures.
        HitungTotal()
        If DataIsValid() = False Then Exit Sub
        If CekQtyNol() = False Then Exit Sub
        ' For tracked lines, quantity is reset to the count of serial numbers in TJUALC linked by
        ' RECNUM_BARANG. For example, three scanned serials give QTY 3 whatever was typed. The
        ' zero-quantity check is repeated afterwards because a tracked line with no serials
        ' becomes 0.
        sSQL = "SELECT * FROM TJUALB WHERE NO_FAKTUR='" & txtFaktur.Text & "' AND TRACKING='1'"
        Dim ds1 As New DataSet
        ds1 = GetDataSet("TJUALB", sSQL)
        If ds1.Tables("TJUALB").Rows.Count > 0 Then
            'update stock sisa dulu
            frmProgress.Show()
            frmProgress.Text = "Please wait..."
            frmProgress.lblInfo.Text = "Hitung Ulang QTY :"
            ' The progress bar's maximum equals the tracked line count, and it advances one step
            ' per line.
            frmProgress.PB.Properties.Maximum = ds1.Tables("TJUALB").Rows.Count
            frmProgress.PB.Properties.Minimum = 0
            frmProgress.PB.Properties.Step = 1
            For n As Integer = 0 To ds1.Tables("TJUALB").Rows.Count - 1
                Dim dQty As Double
                dQty = GetFieldValue("TJUALC", "RECNUM_BARANG='" & ds1.Tables("TJUALB").Rows(n).Item("RECNUM").ToString & "'", "COUNT(SN)", "")
                ExecuteSQL("UPDATE TJUALB SET QTY=" & dQty & " WHERE RECNUM='" & ds1.Tables("TJUALB").Rows(n).Item("RECNUM").ToString & "'")
                frmProgress.PB.PerformStep()
                frmProgress.PB.Update()
            Next n
            RefreshGrid(txtFaktur.Text, "")
            frmProgress.Close()
            If CekQtyNol() = False Then Exit Sub
        End If

        ' NILAI_DISC is the sum of the three per-unit discounts, with nulls counted as 0, times
        ' QTY. MySQL applies assignments left to right, so TOTAL uses the new NILAI_DISC. Example:
        ' price 100, qty 3, discounts 5, 2 and null give NILAI_DISC 21 and TOTAL 279.
        ExecuteSQL("UPDATE TJUALB SET NILAI_DISC=(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0))*QTY,TOTAL=(HARGA*QTY)-NILAI_DISC WHERE NO_FAKTUR='" & txtFaktur.Text & "'")
        HitungTotal()

        'Jika akan simpan pertama kali
        RefreshGrid(txtFaktur.Text, "")

        ' Saving takes two passes. While the header is not yet in TJUALA, the save writes it and
        ' keeps the form in edit state for item entry. Once it exists, the save completes the
        ' invoice, releases the lock and returns to browse state with printing enabled.
        If Not bValidFieldValue("TJUALA", "NO_FAKTUR='" & txtFaktur.Text & "'") Then
            SimpanData()
            RefreshGrid(txtFaktur.Text, "")
            MsgBox("Header berhasil disimpan.", MsgBoxStyle.Information, "Message")
        Else
            SimpanData()
            ' This releases the lock taken when editing started, so other users can open the
            ' invoice again.
            UNLOCKED(eJTrans.FakturPenjualan, txtFaktur.Text)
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
        End If
    End Sub

End Class
