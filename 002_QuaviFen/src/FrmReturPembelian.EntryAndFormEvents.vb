' Handles header entry, keyboard navigation and form lifecycle for a purchase-return (retur
' pembelian) form whose header is stored in TRETURBELIA and whose item lines are stored in
' TRETURBELIB. Enter moves focus field by field from the invoice number through the supplier (and
' branch, when bAdaToko is set) to DataIsValid, then SimpanData, then a grid refresh. Escape in
' most fields routes to Batal. Cancelling or closing first requires CekQtyNol to pass, then calls
' UNLOCKED for the current invoice number. The shared flags bEdit, bTrial and bAdaToko, together
' with the enabled state of cmdSimpan, cmdTambah and cmdCetak, decide which branch each handler
' takes.
Imports BELREVEX.CELLULAR
Imports BELREVEX.DEKLARASI
Imports System.Drawing.Printing
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class frmReturPembelian
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Checks the header before it is saved, showing a message and focusing the offending control
    ''' on the first failure. An exception is shown and the function then ends without a Return, so
    ''' it yields the Boolean default False.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            ' When bTrial is set, saving is refused once TRETURBELIA holds more than 1500 invoice
            ' numbers. cmdTambah_Click uses a separate limit of 50.
            If bTrial = True Then
                sSQL = "SELECT COUNT(NO_FAKTUR) AS JUMLAH FROM TRETURBELIA"
                Dim DS1 As New DataSet

                DS1 = GetDataSet("TRETURBELIA", sSQL)
                If CDbl(DS1.Tables("TRETURBELIA").Rows(0).Item("JUMLAH")) > 1500 Then
                    MsgBox("Ini adalah program trial. Semua transaksi hanya dibatasi sampai 1500 transaksi saja.")
                    Return False
                End If
            End If

            If txtSupp.Text = "" Then
                MsgBox("Supplier tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtSupp.Focus()
                Return False
            End If
            ' The supplier only needs to exist in MSUPPLIER here; AKTIF is not checked. The Enter
            ' handler in txtSupp does filter on AKTIF=1.
            If bValidFieldValue("MSUPPLIER", "KODE='" & SqlText(txtSupp.Text) & "'") = False Then
                MsgBox("Salah pengisian di kolom Supplier.", MsgBoxStyle.Information, "Pesan")
                txtSupp.Focus()
                Return False
            End If

            If bAdaToko Then
                If txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                    txtToko.Focus()
                    Return False
                End If
                ' The code held in sTokoPusat is accepted without a lookup in MCABANG.
                If txtToko.Text <> sTokoPusat Then
                    If bValidFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'") = False Then
                        MsgBox("Salah pengisian di kolom cabang.", MsgBoxStyle.Information, "Pesan")
                        txtToko.Focus()
                        Return False
                    End If
                End If
            End If

            ' cek tanggal
            If dtTgl.DateTime > Now Then
                MsgBox("Invalid Periode. Tanggal tidak bisa lebih besar dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                dtTgl.Focus()
                Return False
            End If
            Dim iHari As Integer
            ' MUNDUR_TGL sets how far back the date may go. It is reduced by one before use. For
            ' example, 1 becomes 0, so any date before today is rejected. A value of 3 becomes 2,
            ' so dates up to two days back pass and the message reports H-2.
            iHari = GetFieldValue("MSYSTEM", "", "MUNDUR_TGL", "")
            ' Because the first block leaves iHari at 0, the second block never also runs for a
            ' setting of 1. A setting of 0 or less skips both back-date checks.
            If iHari = 1 Then
                iHari = iHari - 1
                ' A new return is measured against today. An edited one is measured against the
                ' TGL_INPUT stored for its invoice number, so it stays within the same allowance
                ' as when it was first entered.
                If bEdit = False Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Date.Now) > iHari Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    ' untuk periode sesuai tgl transaksinya
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TRETURBELIA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'", "TGL_INPUT", ""))) > iHari Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                End If
            End If
            If iHari > 1 Then
                iHari = iHari - 1
                If bEdit = False Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Date.Now) > iHari Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iHari & "hari " & "(H-" & iHari & "), dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    ' untuk periode sesuai tgl transaksinya
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TRETURBELIA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'", "TGL_INPUT", ""))) > iHari Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iHari & "hari " & "(H-" & iHari & "), dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                End If
            End If

            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Cancels the current entry. When cmdSimpan is enabled, the user must confirm first. After
    ''' confirmation, a line with zero or negative quantity aborts the cancel and leaves the timer
    ''' running. Otherwise the invoice is unlocked, controls are locked, the form is cleared and
    ''' navigation is re-enabled.
    ''' </summary>
    Private Sub Batal()
        Dim u As Int16
        If cmdSimpan.Enabled = True Then
            u = MsgBox("Data belum tersimpan." & vbCrLf & _
                                     "Apakah perubahan data ingin dibatalkan?", _
                                     MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian")
            If u = vbYes Then
                ' cek qty-nya
                If CekQtyNol() = False Then
                    Exit Sub
                End If
                UNLOCKED(eJTrans.ReturPembelian, txtFaktur.Text)
                LockedControl(False)

                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
                cmdPrev.Enabled = True
                cmdNext.Enabled = True
            End If
        Else
            UNLOCKED(eJTrans.ReturPembelian, txtFaktur.Text)
            LockedControl(False)

            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
            cmdPrev.Enabled = True
            cmdNext.Enabled = True
        End If
        ' These lines run whenever the cancel was not aborted, including when the user answers No
        ' to the prompt.
        Timer1.Enabled = False
        AutoRefresh.Visible = False
    End Sub

    ''' <summary>
    ''' Enter moves focus through txtRef, dtTgl, dtTgl2 and txtTerm, then on to txtSupp.
    ''' </summary>
    Private Sub txtFaktur_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtRef.Focus()
        End If
    End Sub

    Private Sub txtRef_KeyDown(sender As Object, e As KeyEventArgs) Handles txtRef.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        ' F1 always opens the branch picker. Enter opens it only when the field is empty.
        ' sValues(1) is the second query column, KODE.
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                   New String() {"Nama", "Kode", "Alamat"}, _
                   False, _
                   New String() {"NAMA"}, _
                   New Integer() {200, 100, 200}, _
                   New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then

                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                        New String() {"Nama", "Kode", "Alamat"}, _
                        False, _
                        New String() {"NAMA"}, _
                        New Integer() {200, 100, 200}, _
                        New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then

                    txtToko.Text = sValues(1)
                End If
            Else
                ' Enter with a branch filled in is the last header step. It validates, saves the
                ' header, reloads the grid for this invoice and puts the cursor in the second
                ' visible column, ready for item entry.
                If DataIsValid() = False Then
                    Exit Sub
                End If
                SimpanData()
                RefreshGrid(txtFaktur.Text, "")

                GridView1.RefreshData()
                grdGrid.Focus()
                GridView1.FocusedColumn = GridView1.VisibleColumns(1)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub dtTgl_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl2.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtSupp_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' An empty code or one that is not an active supplier opens the picker instead of
            ' advancing. The picker's second column, KODE, is written back, and a second Enter
            ' then continues.
            If txtSupp.Text = "" Or bValidFieldValue("MSUPPLIER", "KODE='" & SqlText(txtSupp.Text) & "' AND AKTIF=1") = False Then
                If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER WHERE AKTIF=1", "MSUPPLIER", _
                       New String() {"Nama", "Kode", "Alamat"}, _
                       True, _
                       New String() {"NAMA"}, _
                       New Integer() {250, 100, 350}, _
                       New Boolean() {True, True, True}, enumMaster.SUPPLIER, eJTrans.Master, "", "") Then

                    txtSupp.Text = sValues(1)
                End If
            Else
                ' With branches enabled, Enter hands over to txtToko, which performs the save.
                ' Without branches, the supplier field saves the header itself, following the same
                ' sequence as txtToko.
                If bAdaToko = True Then
                    txtToko.Focus()
                Else
                    If DataIsValid() = False Then
                        Exit Sub
                    End If
                    SimpanData()
                    RefreshGrid(txtFaktur.Text, "")

                    GridView1.RefreshData()
                    grdGrid.Focus()
                    GridView1.FocusedColumn = GridView1.VisibleColumns(1)
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER WHERE AKTIF=1", "MSUPPLIER", _
                  New String() {"Nama", "Kode", "Alamat"}, _
                  True, _
                  New String() {"NAMA"}, _
                  New Integer() {250, 100, 350}, _
                  New Boolean() {True, True, True}, enumMaster.SUPPLIER, eJTrans.Master, "", "") Then

                txtSupp.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub dtTgl2_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl2.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtTerm.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtTerm_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTerm.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSupp.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    ''' <summary>
    ''' txtPpnPersen leads to txtLain2, which leads to txtKet.
    ''' </summary>
    Private Sub txtPpnPersen_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPpnPersen.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtLain2.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtPpn_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPpn.KeyDown

    End Sub

    Private Sub txtLain2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLain2.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKet.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtKet_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKet.KeyDown
        ' Key handling here applies only while Ctrl is up. Enter is accepted without any action,
        ' and Escape cancels.
        If e.Control = False Then
            If e.KeyCode = Keys.Enter Then

            ElseIf e.KeyCode = Keys.Escape Then
                Batal()
            End If
        End If
    End Sub

    Private Sub frmReturPembelian_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        cmdTambah.Focus()
    End Sub

    ''' <summary>
    ''' When an invoice number is on screen, closing is blocked if any of its lines has no quantity.
    ''' Otherwise the invoice is unlocked before the form goes away. cmdKeluar and the Escape key
    ''' both reach this handler through Me.Close.
    ''' </summary>
    Private Sub frmReturPembelian_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If txtFaktur.Text <> "" Then
            ' cek qty-nya
            If CekQtyNol() = False Then
                e.Cancel = True
                Exit Sub
            End If
            UNLOCKED(eJTrans.ReturPembelian, txtFaktur.Text)
        End If
    End Sub

    ''' <summary>
    ''' Returns False when TRETURBELIB holds a line for the current invoice with QTY of 0 or less,
    ''' naming the first such item via its KLP and KODE in MBARANG. It also returns False when the
    ''' query fails. An invoice with no lines at all passes.
    ''' </summary>
    Private Function CekQtyNol() As Boolean
        Try
            Dim rs As DataSet
            sSQL = "SELECT * FROM TRETURBELIB " & _
                   "WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "' AND QTY<=0"
            rs = New DataSet
            rs = GetDataSet("TRETURBELIB", sSQL)
            If rs.Tables("TRETURBELIB").Rows.Count > 0 Then
                MsgBox("Tidak bisa simpan, karena barang '" & GetFieldValue("MBARANG", "KLP='" & rs.Tables("TRETURBELIB").Rows(0)("KLP").ToString & "' AND KODE='" & _
                       rs.Tables("TRETURBELIB").Rows(0)("KODE").ToString & "'", "NAMA", "").ToString & "' tidak ada Qty.", MsgBoxStyle.Information, "Pesan")
                CekQtyNol = False
                Exit Function
            End If
            CekQtyNol = True
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message)
            CekQtyNol = False
        End Try
    End Function

    Private Sub frmReturPembelian_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape is handled in priority order. An open print panel is closed first. Otherwise, in
        ' browse mode (cmdTambah enabled) the form closes. Otherwise, if printing is enabled, the
        ' entry is cancelled and printing is disabled.
        If e.KeyCode = Keys.Escape Then
            If PanelCetak.Visible = True Then
                PanelCetak.Visible = False
            ElseIf cmdTambah.Enabled = True Then
                Me.Close()
            ElseIf cmdCetak.Enabled = True Then
                Batal()
                cmdCetak.Enabled = False
                Exit Sub
            End If
        ElseIf e.KeyCode = Keys.F3 Then ' show Search Panel
            ' The search panel toggles only when the grid has more than one row. Hiding it clears
            ' the search text and reloads the unfiltered lines.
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
            ' Each function key clicks its button only when that button is enabled, so shortcuts
            ' follow the same mode rules as the toolbar.
            If cmdTambah.Enabled = True Then
                cmdTambah.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F5 Then
            If cmdUbah.Enabled = True Then
                cmdUbah.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F6 Then
            If cmdHapus.Enabled = True Then
                cmdHapus.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F7 Then
            If cmdTabel.Enabled = True Then
                cmdTabel.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F8 Then
            If cmdCetak.Enabled = True Then
                cmdCetak.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F12 Then
            If cmdSimpan.Enabled = True Then
                cmdSimpan.PerformClick()
            End If
        ElseIf e.Control = True And e.KeyCode = Keys.I Then
            ' bDariForm is set before opening the dialog so the opened routine can tell it was
            ' started from this form.
            bDariForm = True
            frmSN()
        ElseIf e.Control = True And e.KeyCode = Keys.E Then
            bDariForm = True
            frmEdit()
        ElseIf e.Control = True And e.KeyCode = Keys.Right Then
            If cmdNext.Enabled = True Then
                cmdNext.PerformClick()
            End If
        ElseIf e.Control = True And e.KeyCode = Keys.Left Then
            If cmdPrev.Enabled = True Then
                cmdPrev.PerformClick()
            End If
        ElseIf e.Alt = True And e.KeyCode = Keys.B Then
            ' The barcode scanner opens only while an entry is being edited (cmdSimpan enabled)
            ' and bDariFormKey is not set. JFormBarcode is assigned first so the scanner knows
            ' which transaction type it is filling.
            If bDariFormKey = True Then
                Exit Sub
            End If
            If cmdSimpan.Enabled = False Then
                Exit Sub
            End If
            JFormBarcode = eJTrans.ReturPembelian
            frmScanBarcode.Show(Me)
        ElseIf e.Shift = True And e.KeyCode = Keys.F1 Then
            ' Edit history is shown only for an invoice number that already exists in TRETURBELIA.
            If bValidFieldValue("TRETURBELIA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'") = False Then
                Exit Sub
            End If
            ShowInfoUserEdit(eJTrans.ReturPembelian, txtFaktur.Text)
        End If
    End Sub

    ''' <summary>
    ''' Sets the starting state in browse mode. The fields are locked, printing is off and the print
    ''' counter is blank.
    ''' </summary>
    Private Sub frmReturPembelian_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetLookUpGD()
        LockedControl(False)
        cmdTambah.Focus()
        SetIconToolbar()
        setTombol(True)
        cmdCetak.Enabled = False
        lblCetak.Text = ""

        ' The branch label and fields start hidden and are shown only when bAdaToko is set.
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False

        If bAdaToko = True Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If

        If bAdaPoin = True Then
            GridView1.Columns("POIN").Visible = True
        Else
            GridView1.Columns("POIN").Visible = False
        End If

        ' For users other than ADMINISTRATOR whose level is not ADMIN, the price, discount and
        ' total columns and PanelControl5 take their visibility directly from bHideHPP.
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            If iLevelUser.ToUpper <> "ADMIN" Then
                GridView1.Columns("HARGA").Visible = bHideHPP
                GridView1.Columns("NILAI_DISC").Visible = bHideHPP
                GridView1.Columns("TOTAL").Visible = bHideHPP
                PanelControl5.Visible = bHideHPP
            End If
        End If

        ' GridControl1 is shown only when the system setting INFO_IMEI_TRANSAKSI reads exactly
        ' "0".
        If GetFieldValue("MSYSTEM", "", "INFO_IMEI_TRANSAKSI", "").ToString() = "0" Then
            GridControl1.Visible = True
        Else
            GridControl1.Visible = False
        End If
    End Sub

    Private Sub frmReturPembelian_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Layout uses fixed offsets from the form size. For example, a form 800 pixels tall gives
        ' the grid a height of 492.
        PanelControl1.Width = Me.Width - 20
        PanelControl1.Height = Me.Height - PanelControl2.Height - 20
        grdGrid.Height = Me.Height - 308
    End Sub

    Private Sub cmdTambah_Click(sender As Object, e As EventArgs) Handles cmdTambah.Click
        ' The action needs Tambah permission on the menu code T7 for the current user level.
        If cekPermission(iLevelUser, "T7", eTipeProses.Tambah, "") = False Then
            Exit Sub
        End If

        ' This limit is 50 rows, lower than the 1500 that DataIsValid enforces.
        If bTrial = True Then
            sSQL = "SELECT COUNT(NO_FAKTUR) AS JUMLAH FROM TRETURBELIA"
            Dim DS1 As New DataSet

            DS1 = GetDataSet("TRETURBELIA", sSQL)
            If CDbl(DS1.Tables("TRETURBELIA").Rows(0).Item("JUMLAH")) > 50 Then
                MsgBox("Ini adalah program trial. Semua transaksi hanya dibatasi sampai 50 transaksi saja.")
                Exit Sub
            End If
        End If

        ' Switches to entry mode. The buttons that would act on another record are disabled, so
        ' only save and cancel paths remain.
        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdCetak.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False
        LockedControl(True)
        ClearForm()
        bEdit = False
        ' dtTgl must be set before GetAutoNumber runs, because the new invoice number is generated
        ' from that date.
        dtTgl.DateTime = Now
        dtTgl2.DateTime = Now
        dtJTGL.DateTime = Now
        lblCetak.Text = "0"
        txtFaktur.Text = GetAutoNumber(eJTrans.ReturPembelian, dtTgl.DateTime, "").ToString()
        txtRef.Focus()
        Timer1.Enabled = True
    End Sub

    Private Sub cmdBatal_Click(sender As Object, e As EventArgs)
        setTombol(True)
        ClearForm()
        cmdTambah.Focus()
    End Sub

    ''' <summary>
    ''' When there are unsaved changes, closing needs a Yes answer. Me.Close still raises
    ''' FormClosing, so the zero-quantity check and the unlock run there as well.
    ''' </summary>
    Private Sub cmdKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        Dim u As Int16
        If cmdSimpan.Enabled = True Then
            u = MsgBox("Data belum tersimpan." & _
                       vbCrLf & "Apakah anda tetap ingin menutup form ini?", _
                       MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian")
            If u = vbYes Then Me.Close()
        Else
            Me.Close()
        End If
    End Sub
End Class
