' Handles header entry and lifecycle for a sales-return form: Enter moves focus through faktur,
' reference, both dates, term, customer, salesman and, when bAdaToko is set, branch, and the last
' Enter validates and saves the header. DataIsValid gates that save, and CekQtyNol blocks cancel
' and close while the return has detail lines with no quantity. Adding a return fetches a new
' number and starts Timer1; Batal unlocks the faktur, clears the form and restores the buttons.
' Form-level keys map shortcuts to toolbar buttons only while those buttons are enabled, and every
' SQL filter built here passes user text through SqlText.
Imports BELREVEX.CELLULAR

Partial Public Class frmReturPenjualan
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Returns True only after every check passes; each failure shows a message, focuses the
    ''' offending control and exits with False. An exception is shown and the function ends with the
    ''' Boolean default, False, because the True assignment is the last step.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            Dim iTmpValue As Integer
            Dim MAXTrans As DataSet
            ' In trial mode more than 1500 stored headers blocks saving: with 1500 rows the count
            ' passes, and with 1501 it stops here.
            If BELREVEX.CELLULAR.bTrial = True Then
                sSQL = "SELECT COUNT(NO_FAKTUR) AS JUMLAH FROM TRETURJUALA"
                MAXTrans = New DataSet
                MAXTrans = GetDataSet("TRETURJUALA", sSQL)
                If CDbl(MAXTrans.Tables("TRETURJUALA").Rows(0).Item("JUMLAH")) > 1500 Then
                    MsgBox("Ini adalah program trial. Semua transaksi hanya dibatasi sampai 1500 transaksi saja.")
                    DataIsValid = False
                    Exit Function
                End If
            End If

            If txtPelanggan.Text = "" Then
                MsgBox("Pelanggan tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtPelanggan.Focus()
                DataIsValid = False
                Exit Function
            ElseIf Not bValidFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan.Text) & "'") Then
                MsgBox("Salah pengisian di kolom Pelanggan.", MsgBoxStyle.Information, "Pesan")
                txtPelanggan.Focus()
                DataIsValid = False
                Exit Function
            ElseIf txtSalesman.Text = "" Then
                MsgBox("Salesman tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtSalesman.Focus()
                DataIsValid = False
                Exit Function
            ElseIf Not bValidFieldValue("MSALESMAN", "KODE='" & SqlText(txtSalesman.Text) & "'") Then
                MsgBox("Salah pengisian di kolom Salesman.", MsgBoxStyle.Information, "Pesan")
                txtSalesman.Focus()
                DataIsValid = False
                Exit Function
            ElseIf Not bValidFieldValue("MSALESMAN", "KODE='" & SqlText(txtSalesman.Text) & "' AND AKTIF=1") Then
                MsgBox("Salesman sudah tidak aktif.", MsgBoxStyle.Information, "Pesan")
                txtSalesman.Focus()
                DataIsValid = False
                Exit Function
            Else
                If bAdaToko = True Then
                    If txtToko.Text = "" Then
                        MsgBox("Cabang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                        txtToko.Focus()
                        DataIsValid = False
                        Exit Function
                    ElseIf txtToko.Text <> sTokoPusat Then
                        If Not bValidFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'") Then
                            MsgBox("Salah pengisian di kolom cabang.", MsgBoxStyle.Information, "Pesan")
                            txtToko.Focus()
                            DataIsValid = False
                            Exit Function
                        End If
                    End If
                End If

                If dtTgl.DateTime > Now Then
                    MsgBox("Invalid Periode. Tanggal tidak bisa lebih besar dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                    dtTgl.Focus()
                    DataIsValid = False
                    Exit Function
                End If

                ' MUNDUR_TGL sets how far back the date may go: the stored value minus one is the
                ' allowed number of days. A value of 0 or below skips both branches, so any past
                ' date is accepted.
                iTmpValue = GetFieldValue("MSYSTEM", "", "MUNDUR_TGL", "")
                ' A value of 1 becomes 0 days, so the date may not fall before today for a new
                ' return, or before the original input date when editing.
                If iTmpValue = 1 Then
                    iTmpValue = iTmpValue - 1
                    ' A new return is measured against today; in edit mode the limit counts from
                    ' the TGL_INPUT stored on the existing header.
                    If bEdit = False Then
                        If DateDiff(DateInterval.Day, dtTgl.DateTime, Date.Now) > iTmpValue Then
                            MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                            dtTgl.Focus()
                            DataIsValid = False
                            Exit Function
                        End If
                    Else
                        If DateDiff(DateInterval.Day, dtTgl.DateTime, GetFieldValue("TRETURJUALA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'", "TGL_INPUT", "")) > iTmpValue Then
                            MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                            dtTgl.Focus()
                            DataIsValid = False
                            Exit Function
                        End If
                    End If
                ElseIf iTmpValue > 1 Then
                    ' Example: MUNDUR_TGL = 3 gives 2 allowed days, so a date three days ago makes
                    ' DateDiff 3 > 2 and is rejected, while two days ago passes.
                    iTmpValue = iTmpValue - 1
                    If bEdit = False Then
                        If DateDiff(DateInterval.Day, dtTgl.DateTime, Date.Now) > iTmpValue Then
                            MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iTmpValue & "hari (H-" & iTmpValue & "), dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                            dtTgl.Focus()
                            DataIsValid = False
                            Exit Function
                        End If
                    Else
                        If DateDiff(DateInterval.Day, dtTgl.DateTime, GetFieldValue("TRETURJUALA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'", "TGL_INPUT", "")) > iTmpValue Then
                            MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iTmpValue & "hari (H-" & iTmpValue & "), dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                            dtTgl.Focus()
                            DataIsValid = False
                            Exit Function
                        End If
                    End If
                End If

                DataIsValid = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try

    End Function

    ''' <summary>
    ''' When unsaved changes exist, the reset only runs after the user confirms and CekQtyNol finds
    ''' no zero-quantity lines. A failed quantity check leaves the form as it is and exits before
    ''' the timer and AutoRefresh lines. With nothing to save, the reset runs at once.
    ''' </summary>
    Private Sub Batal()
        If cmdSimpan.Enabled Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah perubahan data ingin dibatalkan?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                If CekQtyNol() = True Then
                    ' The lock on the current faktur is released before ClearForm empties
                    ' txtFaktur, because its text is the key passed in.
                    UNLOCKED(eJTrans.ReturPenjualan, txtFaktur.Text)
                    LockedControl(False)
                    setTombol(True)
                    ClearForm()
                    cmdTambah.Focus()
                    cmdPrev.Enabled = True
                    cmdNext.Enabled = True
                Else
                    Exit Sub
                End If
            End If
        Else
            UNLOCKED(eJTrans.ReturPenjualan, txtFaktur.Text)
            LockedControl(False)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
            cmdPrev.Enabled = True
            cmdNext.Enabled = True
        End If
        ' This is also reached when the user answers No, so Timer1 is stopped even though editing
        ' goes on.
        Timer1.Enabled = False
        AutoRefresh.Visible = False
    End Sub
    ''' <summary>
    ''' First stop of the Enter chain; Escape is not handled on this field.
    ''' </summary>
    Private Sub txtFaktur_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtRef.Focus()
        End If
    End Sub

    Private Sub txtRef_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtRef.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub
    ''' <summary>
    ''' F1 always opens the branch picker. Enter opens it only when the field is empty; otherwise it
    ''' validates, saves the header and moves into the detail grid. sValues(1) is taken from the row
    ''' the prompt returns, whose second selected column is KODE.
    ''' </summary>
    Private Sub txtToko_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
                Exit Sub
            End If

            ' Saving is skipped on any validation failure; the message and focus change come from
            ' DataIsValid.
            If Not DataIsValid() Then Exit Sub

            SimpanData()
            RefreshGrid(txtFaktur.Text, "")
            GridView1.RefreshData()
            grdGrid.Focus()
            ' After the save the grid is reloaded for this faktur, and the cursor lands on the
            ' second visible column so line entry can start.
            GridView1.FocusedColumn = GridView1.VisibleColumns(1)
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub dtTgl_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl2.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        ElseIf e.KeyCode = Keys.Down Then
            ' Up and Down are marked handled so the date editor ignores them.
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtPelanggan_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter accepts the typed code only if it names an active customer; otherwise the
            ' picker opens, limited to active customers.
            If txtPelanggan.Text = "" Or Not bValidFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan.Text) & "' AND AKTIF=1") Then
                If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE AKTIF=1", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, True, New String() {"NAMA"}, New Integer() {250, 100, 350}, New Boolean() {True, True, True}, enumMaster.PELANGGAN, eJTrans.Master, "", "") Then
                    txtPelanggan.Text = sValues(1)
                    ' Choosing a customer also fills the salesman from that customer's SALESMAN
                    ' field. Focus stays here, so a second Enter is needed to move on.
                    txtSalesman.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan.Text) & "'", "SALESMAN", "").ToString
                End If
            Else
                txtSalesman.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE AKTIF=1", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, True, New String() {"NAMA"}, New Integer() {250, 100, 350}, New Boolean() {True, True, True}, enumMaster.PELANGGAN, eJTrans.Master, "", "") Then
                txtPelanggan.Text = sValues(1)
                txtSalesman.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan.Text) & "'", "SALESMAN", "").ToString
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtSalesman_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSalesman.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Only existence is tested here. An inactive salesman passes this step and is caught
            ' later by DataIsValid.
            If txtSalesman.Text = "" Or Not bValidFieldValue("MSALESMAN", "KODE='" & SqlText(txtSalesman.Text) & "'") Then
                If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE FROM MSALESMAN WHERE AKTIF=1", "MSALESMAN", New String() {"Nama", "Kode"}, False, New String() {"NAMA"}, New Integer() {250, 100}, New Boolean() {True, True}, enumMaster.SALESMAN, eJTrans.Master, "", "") Then
                    txtSalesman.Text = sValues(1)
                End If
            Else
                ' With branches enabled, Enter moves to the branch field and saving happens there;
                ' without branches this field is the last header stop and saves directly.
                If bAdaToko Then
                    txtToko.Focus()
                Else
                    If Not DataIsValid() Then Exit Sub
                    SimpanData()
                    RefreshGrid(txtFaktur.Text, "")
                    GridView1.RefreshData()
                    grdGrid.Focus()
                    GridView1.FocusedColumn = GridView1.VisibleColumns(1)
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE FROM MSALESMAN WHERE AKTIF=1", "MSALESMAN", New String() {"Nama", "Kode"}, False, New String() {"NAMA"}, New Integer() {250, 100}, New Boolean() {True, True}, enumMaster.SALESMAN, eJTrans.Master, "", "") Then
                txtSalesman.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub dtTgl2_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtTgl2.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtTerm.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    ''' <summary>
    ''' Enter jumps back up to the customer field, which continues the chain after the second date.
    ''' </summary>
    Private Sub txtTerm_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtTerm.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPelanggan.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtPpnPersen_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPpnPersen.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtLain2.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtPpn_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPpn.KeyDown
    End Sub

    Private Sub txtLain2_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtLain2.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKet.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtKet_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtKet.KeyDown
        ' Any Ctrl combination returns early, so Ctrl+Escape does not cancel from this field.
        If e.Control Then Exit Sub

        ' Enter is left without an action on this field.
        If e.KeyCode = Keys.Enter Then
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    ''' <summary>
    ''' Each time the form is activated, focus goes to the add button.
    ''' </summary>
    Private Sub frmReturPenjualan_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        cmdTambah.Focus()
    End Sub

    ''' <summary>
    ''' When a faktur is loaded, closing is cancelled while it has zero-quantity lines; otherwise
    ''' its lock is released before the form closes. An empty txtFaktur closes without either step.
    ''' </summary>
    Private Sub frmReturPenjualan_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If txtFaktur.Text <> "" Then
            If CekQtyNol() = False Then
                e.Cancel = True
                Exit Sub
            End If
            UNLOCKED(eJTrans.ReturPenjualan, txtFaktur.Text)
        End If
    End Sub
    ''' <summary>
    ''' Reads the detail rows of the current faktur whose QTY is zero or negative. If any exist, it
    ''' names the first one through MBARANG by KLP and KODE and returns False. A query or lookup
    ''' error is shown and also returns False, so callers treat failure the same as a bad line.
    ''' </summary>
    Private Function CekQtyNol() As Boolean
        Try
            Dim getData As DataSet
            sSQL = "SELECT * FROM TRETURJUALB WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "' AND QTY<=0"
            getData = New DataSet
            getData = GetDataSet("TRETURJUALB", sSQL)
            If getData.Tables("TRETURJUALB").Rows.Count > 0 Then
                MsgBox("Tidak bisa simpan, karena barang '" & GetFieldValue("MBARANG", "KLP='" & SqlText(getData.Tables("TRETURJUALB").Rows(0).Item("KLP").ToString) & "' AND KODE='" & SqlText(getData.Tables("TRETURJUALB").Rows(0).Item("KODE").ToString) & "'", "NAMA", "").ToString & "' tidak ada Qty.", MsgBoxStyle.Information, "Pesan")
                CekQtyNol = False
                Exit Function
            End If
            CekQtyNol = True
        Catch ex As Exception
            MsgBox(ex.Message)
            CekQtyNol = False
        End Try
    End Function

    ''' <summary>
    ''' Nothing becomes an empty string, and each single quote is doubled so the value can sit
    ''' inside a quoted SQL literal, for example a'b becomes a''b.
    ''' </summary>
    Private Shared Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("'", "''")
    End Function

    Private Sub frmReturPenjualan_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape first closes an open print panel. Otherwise it closes the form when idle, shown
        ' by cmdTambah being enabled, or cancels when cmdCetak is enabled and then disables
        ' printing.
        If e.KeyCode = Keys.Escape Then
            If PanelCetak.Visible = True Then
                PanelCetak.Visible = False
            Else
                If cmdTambah.Enabled Then
                    Me.Close()
                ElseIf cmdCetak.Enabled Then
                    Batal()
                    cmdCetak.Enabled = False
                End If
            End If
        ElseIf e.KeyCode = Keys.F3 Then
            ' The search panel toggles only when the grid has more than one row. Hiding it clears
            ' the search text and reloads the full grid for this faktur.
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
            If Me.cmdTambah.Enabled = True Then cmdTambah.PerformClick()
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
            If cmdNext.Enabled Then
                cmdNext.PerformClick()
            End If
        ElseIf e.Control And e.KeyCode = Keys.Left Then
            If cmdPrev.Enabled Then
                cmdPrev.PerformClick()
            End If
        ElseIf e.Alt And e.KeyCode = Keys.B Then
            ' The barcode scanner opens only while a return is being edited, since cmdSimpan must
            ' be enabled, and not when bDariFormKey is set. JFormBarcode is assigned first so the
            ' scanner is given this transaction type before it is shown.
            If bDariFormKey = True Then GoTo EndOfFormKey
            If Not cmdSimpan.Enabled Then GoTo EndOfFormKey
            JFormBarcode = eJTrans.ReturPenjualan
            frmScanBarcode.Show(Me)
            Exit Sub
        ElseIf e.Shift And e.KeyCode = Keys.F1 Then
            ' Edit-history info is shown only for a faktur that already exists in TRETURJUALA.
            If Not bValidFieldValue("TRETURJUALA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'") Then GoTo EndOfFormKey
            ShowInfoUserEdit(eJTrans.ReturPenjualan, txtFaktur.Text)
            Exit Sub
        Else
            GoTo EndOfFormKey
        End If

' Every branch that does not return earlier ends here with no further work.
EndOfFormKey:
        Exit Sub
    End Sub

    ''' <summary>
    ''' The form starts idle: toolbar in browse state, printing off, and branch controls hidden
    ''' unless bAdaToko turns them back on below.
    ''' </summary>
    Private Sub frmReturPenjualan_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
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
        If bAdaPoin = True Then
            GridView1.Columns("POIN").Visible = True
        Else
            GridView1.Columns("POIN").Visible = False
        End If

        ' The second grid is shown only when the system setting INFO_IMEI_TRANSAKSI reads exactly
        ' "0".
        If GetFieldValue("MSYSTEM", "", "INFO_IMEI_TRANSAKSI", "").ToString = "0" Then
            GridControl1.Visible = True
        Else
            GridControl1.Visible = False
        End If
        If bAdaToko = True Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Sizes follow the form; for example, an 800-pixel-tall form gives the grid a height of 800 -
    ''' 335 = 465.
    ''' </summary>
    Private Sub frmReturPenjualan_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        PanelControl1.Width = Me.Width - 20
        PanelControl1.Height = Me.Height - PanelControl2.Height - 20
        grdGrid.Height = Me.Height - 335
    End Sub

    Private Sub cmdTambah_Click(sender As System.Object, e As System.EventArgs) Handles cmdTambah.Click

        ' The permission check runs before the trial count, so a user without add rights sees no
        ' trial message.
        If Not cekPermission(iLevelUser, "T8", BELREVEX.CELLULAR.eTipeProses.TAMBAH, "") Then
            Exit Sub
        End If
        Dim MAXTrans As DataSet
        If BELREVEX.CELLULAR.bTrial = True Then
            sSQL = "SELECT COUNT(NO_FAKTUR) AS JUMLAH FROM TRETURJUALA"
            MAXTrans = New DataSet
            MAXTrans = GetDataSet("TRETURJUALA", sSQL)
            ' In trial mode, adding a return is refused once more than 50 headers exist.
            If CDbl(MAXTrans.Tables("TRETURJUALA").Rows(0).Item("JUMLAH")) > 50 Then
                MsgBox("Ini adalah program trial. Semua transaksi hanya dibatasi sampai 50 transaksi saja.")
                Exit Sub
            End If
        End If

        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdCetak.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False
        LockedControl(True)
        ClearForm()
        ' bEdit = False makes DataIsValid measure the back-dating limit from today rather than
        ' from a stored input date.
        bEdit = False
        ' The date is set before GetAutoNumber because the new faktur number is generated from
        ' dtTgl.DateTime.
        dtTgl.DateTime = Now
        dtTgl2.DateTime = Now
        dtJTGL.DateTime = Now
        lblCetak.Text = "0"
        txtFaktur.Text = GetAutoNumber(eJTrans.ReturPenjualan, dtTgl.DateTime, "").ToString
        txtRef.Focus()
        ' Timer1 runs for the whole entry session; Batal is where it is switched off again.
        Timer1.Enabled = True
    End Sub

    Private Sub cmdBatal_Click(sender As System.Object, e As System.EventArgs)
        setTombol(True)
        ClearForm()
        cmdTambah.Focus()
    End Sub

    Private Sub cmdKeluar_Click(sender As System.Object, e As System.EventArgs) Handles cmdKeluar.Click
        ' With unsaved work the user must confirm first. Me.Close still raises FormClosing, which
        ' can cancel the close if the faktur has zero-quantity lines.
        If cmdSimpan.Enabled = True Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah anda tetap ingin menutup form ini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                Me.Close()
            Else
                Exit Sub
            End If
        Else
            Me.Close()
        End If
    End Sub

End Class
