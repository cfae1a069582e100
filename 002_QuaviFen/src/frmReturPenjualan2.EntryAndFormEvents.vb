' Provides the header entry, keyboard handling and form lifecycle for a sales return form that
' works on one invoice number at a time. The Enter key walks the header fields from txtFaktur
' through txtPelanggan and txtSalesman, and on to txtToko when bAdaToko is set. On the last field
' it runs DataIsValid, saves, and reloads the item grid. Item rows come from TRETURJUAL2B by
' NO_FAKTUR, and the lower grid shows TRETURJUAL2C rows tied to the focused item's RECNUM.
' Cancelling and closing both run CekQtyNol before UNLOCKED releases the invoice. Lookups share
' state through sValues, which ShowPrompt fills with the chosen row's columns.
Imports BELREVEX
Imports BELREVEX.CELLULAR
Imports System.Data
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports MySql.Data.MySqlClient
Partial Public Class frmReturPenjualan2
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Reloads the item rows for invoice sKey and rebuilds the serial grid for the row at iLastRow.
    ''' sSearch is appended as an extra SQL condition after the NO_FAKTUR filter, which is how the
    ''' F3 search panel narrows the list.
    ''' </summary>
    Sub RefreshGrid(ByVal sKey As String, Optional ByVal sSearch As String = "")
        Try
            daTrading = New MySqlDataAdapter("SELECT * FROM TRETURJUAL2B WHERE NO_FAKTUR=@faktur " & sSearch & " ORDER BY RECNUM", CN)
            daTrading.SelectCommand.Parameters.AddWithValue("@faktur", sKey)
            ' The command builder creates insert, update and delete commands from the SELECT. This
            ' lets the adapter write edits made in dtTrading back to TRETURJUAL2B.
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)
            grdGrid.DataSource = dtTrading
            ' Restores the previously focused row so the serial grid below follows the same item
            ' after a reload.
            GridView1.FocusedRowHandle = iLastRow
            Try
                ' If the focused row has no RECNUM value, calling ToString on Nothing throws. The
                ' inner catch then loads the serial grid with an empty key instead of showing an
                ' error.
                RefreshGridSN(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString)
            Catch ex As Exception
                RefreshGridSN("")
            End Try
        Catch myError As Exception
            MsgBox(myError.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the serial-number rows for one item. sRecnumBarang is the RECNUM of a TRETURJUAL2B
    ''' row, matched against RECNUM_BARANG.
    ''' </summary>
    Sub RefreshGridSN(ByVal sRecnumBarang As String)
        Try
            da2Trading = New MySqlDataAdapter("SELECT * FROM TRETURJUAL2C WHERE RECNUM_BARANG=@recnum ORDER BY RECNUM", CN)
            da2Trading.SelectCommand.Parameters.AddWithValue("@recnum", sRecnumBarang)
            ' As with the item grid, the builder lets edits in dt2Trading be written back to
            ' TRETURJUAL2C.
            cb2Trading = New MySqlCommandBuilder(da2Trading)
            dt2Trading = New DataTable
            da2Trading.Fill(dt2Trading)
            GridControl1.DataSource = dt2Trading
        Catch myError As Exception
            MsgBox(myError.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the header in a fixed order and stops at the first failure, showing a message and
    ''' focusing the offending control. Any exception shows the error and leaves the return value
    ''' unset, so the function yields False.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            Dim iLamaHari As Integer
            'JIKA MERUPAKAN FACE TRIAL
            If bTrial Then
                sSQL = "SELECT COUNT(NO_FAKTUR) AS JUMLAH FROM TRETURJUAL2A"
                Dim rs As New DataSet
                rs = GetDataSet("TRETURJUAL2A", sSQL)

                ' In trial mode, more than 1500 existing return headers blocks every further save.
                If rs.Tables("TRETURJUAL2A").Rows(0).Item("JUMLAH") > 1500 Then
                    MsgBox("Ini adalah program trial. Semua transaksi hanya dibatasi sampai 1500 transaksi saja.")
                    DataIsValid = False
                    Exit Function
                End If
            End If

            ' The customer only has to exist here. Active status is enforced in
            ' txtPelanggan_KeyDown, whose prompt lists only AKTIF=1 customers.
            If txtPelanggan.Text = "" Then
                MsgBox("Pelanggan tidak boleh kosong.", vbOKOnly + vbInformation, "Pesan")
                txtPelanggan.Focus()
                DataIsValid = False
                Exit Function
            ElseIf Not CELLULAR.bValidFieldValue("MPELANGGAN", "KODE='" & MySqlHelper.EscapeString(txtPelanggan.Text) & "'") Then
                MsgBox("Salah pengisian di kolom Pelanggan.", vbOKOnly + vbInformation, "Pesan")
                txtPelanggan.Focus()
                DataIsValid = False
                Exit Function
            ElseIf txtSalesman.Text = "" Then
                MsgBox("Salesman tidak boleh kosong.", vbOKOnly + vbInformation, "Pesan")
                txtSalesman.Focus()
                DataIsValid = False
                Exit Function
            ElseIf Not CELLULAR.bValidFieldValue("MSALESMAN", "KODE='" & MySqlHelper.EscapeString(txtSalesman.Text) & "'") Then
                MsgBox("Salah pengisian di kolom Salesman.", vbOKOnly + vbInformation, "Pesan")
                txtSalesman.Focus()
                DataIsValid = False
                Exit Function
            ElseIf Not CELLULAR.bValidFieldValue("MSALESMAN", "KODE='" & MySqlHelper.EscapeString(txtSalesman.Text) & "' AND AKTIF=1") Then
                MsgBox("Salesman sudah tidak aktif.", vbOKOnly + vbInformation, "Pesan")
                txtSalesman.Focus()
                DataIsValid = False
                Exit Function
            ElseIf bAdaToko Then
                If txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", vbOKOnly + vbInformation, "Pesan")
                    txtToko.Focus()
                    DataIsValid = False
                    Exit Function
                ElseIf txtToko.Text <> sTokoPusat Then
                    If Not CELLULAR.bValidFieldValue("MCABANG", "KODE='" & MySqlHelper.EscapeString(txtToko.Text) & "'") Then
                        MsgBox("Salah pengisian di kolom cabang.", vbOKOnly + vbInformation, "Pesan")
                        txtToko.Focus()
                        DataIsValid = False
                        Exit Function
                    End If
                End If
            End If

            ' Rejects any date and time later than the current moment.
            If DateTime.Compare(dtTgl.DateTime, Now) > 0 Then
                MsgBox("Invalid Periode. Tanggal tidak bisa lebih besar dari tanggal hari ini.", vbOKOnly + vbInformation, "Pesan")
                dtTgl.Focus()
                DataIsValid = False
                Exit Function
            End If

            ' MUNDUR_TGL sets how far back the date may go. Values of zero or below skip both
            ' blocks, so no backdating limit applies.
            iLamaHari = CELLULAR.GetFieldValue("MSYSTEM", "", "MUNDUR_TGL", "")
            ' A setting of 1 becomes 0 here, so only a date with a zero day difference passes. The
            ' second block is then skipped because iLamaHari is no longer above 1.
            If iLamaHari = 1 Then
                iLamaHari = iLamaHari - 1

                If Not bEdit Then
                    'TAMBAH TRANSAKSI
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Now) > iLamaHari Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal hari ini.", vbOKOnly + vbInformation, "Pesan")
                        dtTgl.Focus()
                        DataIsValid = False
                        Exit Function
                    End If
                Else
                    'UBAH TRANSAKSI
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, GetFieldValue("TRETURJUAL2A", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'", "TGL_INPUT", "")) > iLamaHari Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal input faktur.", vbOKOnly + vbInformation, "Pesan")
                        dtTgl.Focus()
                        DataIsValid = False
                        Exit Function
                    End If
                End If
            End If
            ' A setting of N above 1 allows N-1 days back. For example, 3 becomes 2, so a date 3
            ' days before today is rejected and the message reads H-2.
            If iLamaHari > 1 Then
                iLamaHari = iLamaHari - 1

                If Not bEdit Then
                    'TAMBAH TRANSAKSI
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Now) > iLamaHari Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iLamaHari & "hari (H-" & iLamaHari & "), dari tanggal hari ini.", vbOKOnly + vbInformation, "Pesan")
                        dtTgl.Focus()
                        DataIsValid = False
                        Exit Function
                    End If
                Else
                    'UBAH TRANSAKSI
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, GetFieldValue("TRETURJUAL2A", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'", "TGL_INPUT", "")) > iLamaHari Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iLamaHari & "hari (H-" & iLamaHari & "), dari tanggal input faktur.", vbOKOnly + vbInformation, "Pesan")
                        dtTgl.Focus()
                        DataIsValid = False
                        Exit Function
                    End If
                End If
            End If

            DataIsValid = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Cancels the current entry. With unsaved changes (cmdSimpan enabled) it first asks for
    ''' confirmation. It then needs CekQtyNol to pass before it releases the lock, unlocks the
    ''' controls, restores the buttons and clears the form.
    ''' </summary>
    Private Sub Batal()
        If cmdSimpan.Enabled = True Then
            If MsgBox("Data belum tersimpan." + vbCrLf + "Apakah perubahan data ingin dibatalkan?", vbYesNo + vbQuestion, "Perhatian") = vbYes Then
                ' A row with zero or negative quantity aborts the cancel. The invoice stays locked
                ' and the timer keeps running.
                If Not CekQtyNol() Then
                    Exit Sub
                End If

                UNLOCKED(eJTrans.ReturPenjualan2, txtFaktur.Text)

                Call LockedControl(False)
                Call setTombol(True)
                Call ClearForm()

                cmdTambah.Focus()
                cmdPrev.Enabled = True
                cmdNext.Enabled = True

            End If
        Else
            ' No pending changes, so the form is reset without asking.
            UNLOCKED(eJTrans.ReturPenjualan2, txtFaktur.Text)

            Call LockedControl(False)
            Call setTombol(True)
            Call ClearForm()

            cmdTambah.Focus()
            cmdPrev.Enabled = True
            cmdNext.Enabled = True
        End If


        ' Reached after either branch unless CekQtyNol aborted. It stops the timer and hides its
        ' indicator.
        Timer1.Enabled = False
        AutoRefresh.Visible = False
    End Sub

    Private Sub txtFaktur_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtRef.Focus()
        End If
    End Sub

    Private Sub txtRef_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtRef.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            batal()
        End If
    End Sub

    ''' <summary>
    ''' F1 always opens the branch prompt. Enter opens it only when the field is empty; otherwise
    ''' Enter treats the branch as the last header field and validates and saves.
    ''' </summary>
    Private Sub txtToko_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG",
                          "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False,
                          New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True},
                          enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                ' The prompt query selects NAMA, KODE, AL1, so sValues(1) is the KODE column.
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG",
                              "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False,
                              New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True},
                              enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                ' Saving only follows a successful DataIsValid. The grid is then reloaded so the
                ' saved invoice's items appear.
                If DataIsValid() Then
                    'SIMPAN DATA
                    Call SimpanData()

                    'REFRESH GRID
                    RefreshGrid(txtFaktur.Text, "")
                    GridView1.RefreshData()

                    grdGrid.Focus()
                    ' VisibleColumns is zero-based, so this focuses the second visible column for
                    ' item entry.
                    GridView1.FocusedColumn = GridView1.VisibleColumns(1)
                End If
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Call Batal()
        End If
    End Sub

    Private Sub dtTgl_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPelanggan.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Call Batal()
        ElseIf e.KeyCode = Keys.Down Then
            ' Marking the arrow keys handled keeps the date editor from acting on them.
            e.Handled = True
            Exit Sub
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Enter accepts the code only if it is a non-empty active customer. Otherwise it opens the
    ''' prompt, which lists active customers only.
    ''' </summary>
    Private Sub txtPelanggan_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtPelanggan.Text = "" Or Not bValidFieldValue("MPELANGGAN", "KODE='" & MySqlHelper.EscapeString(txtPelanggan.Text) & "' AND AKTIF=1") Then
                If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE AKTIF=1",
                              "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, True,
                              New String() {"NAMA"}, New Integer() {250, 100, 350}, New Boolean() {True, True, True},
                              enumMaster.PELANGGAN, eJTrans.Master, "", "") Then
                    txtPelanggan.Text = sValues(1)
                    ' Choosing a customer also fills the salesman with that customer's SALESMAN
                    ' value from MPELANGGAN.
                    txtSalesman.Text = GetFieldValue("MPELANGGAN", "KODE='" & MySqlHelper.EscapeString(txtPelanggan.Text) & "'", "SALESMAN", "").ToString
                End If
            Else
                txtSalesman.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE AKTIF=1",
                          "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, True,
                          New String() {"NAMA"}, New Integer() {250, 100, 350}, New Boolean() {True, True, True},
                          enumMaster.PELANGGAN, eJTrans.Master, "", "") Then
                txtPelanggan.Text = sValues(1)
                txtSalesman.Text = GetFieldValue("MPELANGGAN", "KODE='" & MySqlHelper.EscapeString(txtPelanggan.Text) & "'", "SALESMAN", "").ToString
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Call Batal()
        End If
    End Sub

    Private Sub txtSalesman_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSalesman.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' This check does not test AKTIF, but the prompt offers only active salesmen, and
            ' DataIsValid rejects inactive ones on save.
            If txtSalesman.Text = "" Or Not bValidFieldValue("MSALESMAN", "KODE='" & MySqlHelper.EscapeString(txtSalesman.Text) & "'") Then
                If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE FROM MSALESMAN WHERE AKTIF=1",
                              "MSALESMAN", New String() {"Nama", "Kode"}, False,
                              New String() {"NAMA"}, New Integer() {250, 100}, New Boolean() {True, True},
                              enumMaster.SALESMAN, eJTrans.Master, "", "") Then
                    txtSalesman.Text = sValues(1)
                End If
            Else
                ' With branches enabled, focus moves on to txtToko, which runs the save. Otherwise
                ' the salesman is the last header field and Enter saves here.
                If bAdaToko Then
                    txtToko.Focus()
                Else
                    If DataIsValid() Then
                        'SIMPAN DATA
                        Call SimpanData()

                        ' REFRESH GRID
                        RefreshGrid(txtFaktur.Text, "")
                        ' Same save-and-reload sequence as txtToko_KeyDown, for forms without a
                        ' branch field.
                        GridView1.RefreshData()

                        grdGrid.Focus()
                        GridView1.FocusedColumn = GridView1.VisibleColumns(1)
                    End If
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE FROM MSALESMAN WHERE AKTIF=1",
                          "MSALESMAN", New String() {"Nama", "Kode"}, False,
                          New String() {"NAMA"}, New Integer() {250, 100}, New Boolean() {True, True},
                          enumMaster.SALESMAN, eJTrans.Master, "", "") Then
                txtSalesman.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Call Batal()
        End If
    End Sub

    Private Sub dtTgl2_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtTgl2.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtTerm.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Call Batal()
        End If
    End Sub

    ''' <summary>
    ''' Enter sends focus back to the customer field, so dtTgl2 and txtTerm are not on the main
    ''' Enter chain.
    ''' </summary>
    Private Sub txtTerm_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtTerm.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPelanggan.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Call Batal()
        End If
    End Sub

    Private Sub txtPpnPersen_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPpnPersen.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtLain2.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Call Batal()
        End If
    End Sub

    Private Sub txtPpn_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPpn.KeyDown

    End Sub

    Private Sub txtLain2_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtLain2.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKet.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Call Batal()
        End If
    End Sub

    Private Sub txtKet_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtKet.KeyDown
        ' Keys pressed with Ctrl skip both branches. Enter does nothing here, so a plain Enter
        ' does not move focus or save.
        If e.Control = False Then
            If e.KeyCode = Keys.Enter Then
            ElseIf e.KeyCode = Keys.Escape Then
                Call Batal()
            End If
        End If
    End Sub

    Private Sub frmReturPenjualan2_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        cmdTambah.Focus()
    End Sub

    ''' <summary>
    ''' Closing a loaded invoice blocks when CekQtyNol fails, keeping the form and its lock open.
    ''' Otherwise it releases the lock on the invoice.
    ''' </summary>
    Private Sub frmReturPenjualan2_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If txtFaktur.Text <> "" Then
            If Not CekQtyNol() Then
                e.Cancel = True
                Exit Sub
            End If

            UNLOCKED(eJTrans.ReturPenjualan2, txtFaktur.Text)
        End If
    End Sub

    ''' <summary>
    ''' Returns False when any item row for the current invoice has QTY of zero or less. Only the
    ''' first such row's item name is shown. A query error also returns False, which blocks both
    ''' cancel and close.
    ''' </summary>
    Private Function CekQtyNol() As Boolean
        Try
            sSQL = "SELECT * FROM TRETURJUAL2B WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "' AND QTY<=0"
            Dim rs As New DataSet
            rs = GetDataSet("TRETURJUAL2B", sSQL)
            If rs.Tables("TRETURJUAL2B").Rows.Count > 0 Then
                ' The item name is looked up in MBARANG by the offending row's KLP and KODE pair.
                MsgBox("Tidak bisa simpan, karena barang '" & GetFieldValue("MBARANG", "KLP='" & rs.Tables("TRETURJUAL2B").Rows(0).Item("KLP").ToString & "' AND KODE='" & rs.Tables("TRETURJUAL2B").Rows(0).Item("KODE").ToString & "'", "NAMA", "").ToString & "' tidak ada Qty.", vbInformation + vbOKOnly, "Pesan")
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Form-level shortcuts. Most function keys only fire their toolbar button through PerformClick
    ''' when that button is enabled, so each action keeps the same availability as a mouse click.
    ''' </summary>
    Private Sub frmReturPenjualan2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape closes the print panel first. Otherwise it closes the form only in browse
            ' mode, when cmdTambah is enabled. In any other mode it cancels the entry only when
            ' cmdCetak is enabled, then disables printing.
            If PanelCetak.Visible = True Then
                PanelCetak.Visible = False
            Else
                If cmdTambah.Enabled = True Then
                    Me.Close()
                Else
                    If cmdCetak.Enabled = True Then
                        Call batal()
                        cmdCetak.Enabled = False
                    End If
                End If
            End If
        ElseIf e.KeyCode = Keys.F3 Then
            ' The search panel toggles only when the grid has more than one row. Hiding it clears
            ' the search text and reloads the invoice without a filter.
            If GridView1.RowCount > 1 Then
                If panelSearch.Visible = False Then
                    panelSearch.Visible = True
                    txtSearch.Focus()
                Else
                    panelSearch.Visible = False
                    txtSearch.Text = ""
                    Call RefreshGrid(txtFaktur.Text)
                End If
            End If
        ElseIf e.KeyCode = Keys.F4 Then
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
        ElseIf e.Control And e.KeyCode = Keys.I Then
            ' bDariForm is set before opening the serial or edit window so that code can tell it
            ' was opened from this form.
            bDariForm = True
            frmSN()
        ElseIf e.Control And e.KeyCode = Keys.E Then
            bDariForm = True
            frmEdit()
        ElseIf e.Control And e.KeyCode = Keys.Right Then
            If cmdNext.Enabled = True Then
                cmdNext.PerformClick()
            End If
        ElseIf e.Control And e.KeyCode = Keys.Left Then
            If cmdPrev.Enabled = True Then
                cmdPrev.PerformClick()
            End If
        ElseIf e.Alt And e.KeyCode = Keys.B Then
            If bDariFormKey Then
                Exit Sub
            End If

            If Not cmdSimpan.Enabled Then
                Exit Sub
            End If

            JFormBarcode = eJTrans.ReturPenjualan2
            frmScanBarcode.Show(Me)
        ElseIf e.Shift And e.KeyCode = Keys.F1 Then
            ' Editor info is shown only for an invoice that already exists in TRETURJUAL2A.
            If Not bValidFieldValue("TRETURJUAL2A", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'") Then
                Exit Sub
            End If

            Call ShowInfoUserEdit(eJTrans.ReturPenjualan2, txtFaktur.Text)
        End If
    End Sub

    ''' <summary>
    ''' Sets the form to browse mode with printing disabled. The branch controls are hidden and
    ''' reshown only when bAdaToko is set, and the POIN column follows bAdaPoin.
    ''' </summary>
    Private Sub frmReturPenjualan2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetLookUpGD()
        Call LockedControl(False)
        cmdTambah.Focus()
        Call SetIconToolbar()
        Call setTombol(True)
        cmdCetak.Enabled = False
        lblCetak.Text = ""

        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False

        If bAdaPoin Then
            GridView1.Columns("POIN").Visible = True
        Else
            GridView1.Columns("POIN").Visible = False
        End If


        If bAdaToko Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Panels keep a 20-pixel margin. The grid height changes one-for-one with the form height,
    ''' less a fixed 335 pixels.
    ''' </summary>
    Private Sub frmReturPenjualan2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        PanelControl1.Width = Me.Width - 20
        PanelControl1.Height = Me.Height - PanelControl2.Height - 20
        grdGrid.Height = Me.Height - 335
    End Sub

End Class
