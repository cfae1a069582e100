' Handles header entry and form-level events for a purchase-return form. Enter moves focus field
' by field through reference, date, supplier and, when bAdaToko is set, branch; confirming the
' last field runs DataIsValid, then SimpanData and RefreshGrid, so item lines can be entered in
' the grid. cmdTambah_Click and cmdUbah_Click switch the form into editing, set bEdit and start
' Timer1. Batal and FormClosing leave that mode by calling UNLOCKED for the current invoice
' number, but only after CekQtyNol finds no detail line with a zero or negative quantity. State is
' shared through form fields such as bEdit, sSQL, sValues and the da2Trading/dt2Trading pair.
Imports BELREVEX.Cellular

Partial Public Class frmReturPembelian2
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Loads the TRETURBELI2C rows for one item record number into GridControl1, ordered by RECNUM.
    ''' A command builder is attached to the same adapter, so da2Trading.Update can derive insert,
    ''' update and delete commands from this SELECT. Each call replaces the adapter, builder and
    ''' table, so any grid changes not yet written back are discarded.
    ''' </summary>
    Public Sub RefreshGridSN(ByVal sRecnumBarang As String)
        Try
            da2Trading = New MySql.Data.MySqlClient.MySqlDataAdapter("SELECT * FROM TRETURBELI2C " & _
                                                                     "WHERE RECNUM_BARANG=@RECNUM_BARANG " & _
                                                                     "ORDER BY RECNUM", CN)
            ' The record number is sent as a query parameter, so it needs no escaping through
            ' SqlText.
            da2Trading.SelectCommand.Parameters.AddWithValue("@RECNUM_BARANG", sRecnumBarang)

            cb2Trading = New MySql.Data.MySqlClient.MySqlCommandBuilder(da2Trading)
            dt2Trading = New DataTable()
            da2Trading.Fill(dt2Trading)

            GridControl1.DataSource = dt2Trading
        Catch ex As Exception
            ' If the query fails, only the message is shown and GridControl1 keeps whatever
            ' DataSource it had before.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Escapes a value for use inside a single-quoted MySQL literal; callers still add the
    ''' surrounding quotes. Nothing becomes an empty string, so raw control text can be passed in
    ''' directly.
    ''' </summary>
    Private Shared Function SqlText(ByVal sValue As String) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(sValue, ""))
    End Function

    ''' <summary>
    ''' Runs the checks in a fixed order: trial limit, supplier, branch, then date. It stops at the
    ''' first failure, shows a message, focuses the offending control and returns False. If an
    ''' exception occurs, the message is shown and the function ends without a Return, so it yields
    ''' Boolean's default of False.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            If bTrial Then
                sSQL = "SELECT COUNT(NO_FAKTUR) AS JUMLAH FROM TRETURBELI2A"
                Dim dsCount As New DataSet
                dsCount = GetDataSet("TRETURBELI2A", sSQL)
                ' The check trips once the header table holds more than 1500 invoices, whatever
                ' their date or supplier.
                If CDbl(dsCount.Tables("TRETURBELI2A").Rows(0).Item("JUMLAH")) > 1500 Then
                    MsgBox("Ini adalah program trial. Semua transaksi hanya dibatasi sampai 1500 transaksi saja.")
                    Return False : Exit Function
                End If
            End If

            If txtSupp.Text = "" Then
                MsgBox("Supplier tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtSupp.Focus()
                Return False : Exit Function

            ElseIf bValidFieldValue("MSUPPLIER", "KODE='" & SqlText(txtSupp.Text) & "'") = False Then
                MsgBox("Salah pengisian di kolom Supplier.", MsgBoxStyle.Information, "Pesan")
                txtSupp.Focus()
                Return False : Exit Function

            Else
                If bAdaToko Then
                    If txtToko.Text = "" Then
                        MsgBox("Cabang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                        txtToko.Focus()
                        Return False : Exit Function

                    ElseIf txtToko.Text <> sTokoPusat Then
                        If bValidFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'") = False Then
                            MsgBox("Salah pengisian di kolom cabang.", MsgBoxStyle.Information, "Pesan")
                            txtToko.Focus()
                            Return False : Exit Function
                        End If
                    End If
                End If
            End If

            ' The comparison uses Now including the time of day, so a date later than the current
            ' moment is rejected.
            If dtTgl.DateTime > Now Then
                MsgBox("Invalid Periode. Tanggal tidak bisa lebih besar dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                dtTgl.Focus()
                Return False : Exit Function
            Else
                Dim iJumlahHari As Integer = 0

                ' MUNDUR_TGL from MSYSTEM sets how far back the date may go. Both blocks below
                ' first subtract one to get the allowed day difference. If the setting is 0 or
                ' negative, neither block runs and any past date passes.
                iJumlahHari = GetFieldValue("MSYSTEM", "", "MUNDUR_TGL", "")
                ' JIKA MUNDUR TANGGAL = 1 HARI
                If iJumlahHari = 1 Then
                    ' A setting of 1 becomes 0, so DateDiff must be 0 and only today's date is
                    ' accepted (or, when editing, the invoice's input date).
                    iJumlahHari = iJumlahHari - 1
                    If bEdit = False Then
                        ' DateDiff with DateInterval.Day counts calendar-day boundaries between
                        ' the two dates, so the time of day does not affect the result.
                        If DateDiff(DateInterval.Day, dtTgl.DateTime, Now) > iJumlahHari Then
                            MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                            dtTgl.Focus()
                            Return False : Exit Function
                        End If
                    Else
                        ' When editing, the limit is measured from the stored invoice's TGL_INPUT
                        ' instead of from today.
                        If DateDiff(DateInterval.Day, dtTgl.DateTime, GetFieldValue("TRETURBELI2A", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'", "TGL_INPUT", "")) > iJumlahHari Then
                            MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                            dtTgl.Focus()
                            Return False : Exit Function
                        End If
                    End If
                End If

                If iJumlahHari > 1 Then
                    ' Example: a setting of 3 becomes 2. A date two calendar days back passes,
                    ' three days back fails, and the message reports H-2.
                    iJumlahHari = iJumlahHari - 1
                    If bEdit = False Then
                        If DateDiff(DateInterval.Day, dtTgl.DateTime, Now) > iJumlahHari Then
                            MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iJumlahHari & "hari (H-" & iJumlahHari & "), dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                            dtTgl.Focus()
                            Return False : Exit Function
                        End If
                    Else
                        If DateDiff(DateInterval.Day, dtTgl.DateTime, GetFieldValue("TRETURBELI2A", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'", "TGL_INPUT", "")) > iJumlahHari Then
                            MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iJumlahHari & "hari (H-" & iJumlahHari & "), dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                            dtTgl.Focus()
                            Return False : Exit Function
                        End If
                    End If
                End If
            End If

            Return True : Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Offers to abandon the current entry. When the save button is enabled the user must confirm,
    ''' and even after Yes the form stays as it is while CekQtyNol reports a zero-quantity line.
    ''' Both branches then reset in the same order.
    ''' </summary>
    Private Sub Batal()
        If cmdSimpan.Enabled Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah perubahan data ingin dibatalkan?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                If CekQtyNol() = False Then Exit Sub
                ' Takes the invoice number from txtFaktur.Text, so it must run while that field
                ' still holds the current invoice.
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

        ' These two lines run on every call to Batal, including when the user answered No or
        ' CekQtyNol failed.
        Timer1.Enabled = False
        AutoRefresh.Visible = False
    End Sub

    ''' <summary>
    ''' Together with the handlers below, Enter forms the header chain: faktur, ref, date, supplier,
    ''' then branch or save. Escape in most fields calls Batal.
    ''' </summary>
    Private Sub txtFaktur_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtRef.Focus()
        End If
    End Sub

    Private Sub txtRef_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRef.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    ''' <summary>
    ''' In the branch prompt, the columns come back in SELECT order, so sValues(1) is the KODE
    ''' column.
    ''' </summary>
    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                          New String() {"Nama", "Kode", "Alamat"}, False, _
                          New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, _
                          enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtToko.Text = sValues(1)
            End If

        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter on an empty branch opens the prompt rather than validating. The user presses
            ' Enter again to continue.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                              New String() {"Nama", "Kode", "Alamat"}, False, _
                              New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, _
                              enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                    txtToko.Text = sValues(1)
                End If
            Else
                ' The header is validated and saved first, then the grid is reloaded for this
                ' invoice. Focus moves to the second visible grid column, ready for item entry.
                If DataIsValid() = True Then
                    SimpanData()
                    RefreshGrid(txtFaktur.Text, "")
                    GridView1.RefreshData()

                    grdGrid.Focus()
                    GridView1.FocusedColumn = GridView1.VisibleColumns(1)

                End If
            End If

        ElseIf e.KeyCode = Keys.Escape Then
            Batal()

        End If
    End Sub

    Private Sub dtTgl_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSupp.Focus()

        ElseIf e.KeyCode = Keys.Escape Then
            Batal()

        ElseIf e.KeyCode = Keys.Down Then
            ' Marking the arrow keys as handled stops the date editor from processing them.
            e.Handled = True

        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True

        End If
    End Sub

    Private Sub txtSupp_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtSupp.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Or evaluates both operands, so the supplier lookup runs even when the field is
            ' empty. An empty, unknown or inactive code opens the prompt, and focus stays in the
            ' field until Enter is pressed again.
            If txtSupp.Text = "" Or bValidFieldValue("MSUPPLIER", "KODE='" & SqlText(txtSupp.Text) & "' AND AKTIF=1") = False Then
                If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER WHERE AKTIF=1", "MSUPPLIER", _
                              New String() {"Nama", "Kode", "Alamat"}, True, _
                              New String() {"NAMA"}, New Integer() {250, 100, 350}, New Boolean() {True, True, True}, _
                              enumMaster.SUPPLIER, eJTrans.Master, "", "") = True Then
                    txtSupp.Text = sValues(1)
                End If
            Else
                ' With branches enabled, saving happens from txtToko instead. Otherwise the
                ' supplier field is the last header field and Enter saves here.
                If bAdaToko Then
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
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER WHERE AKTIF=1", "MSUPPLIER", _
                          New String() {"Nama", "Kode", "Alamat"}, True, _
                          New String() {"NAMA"}, New Integer() {250, 100, 350}, New Boolean() {True, True, True}, _
                          enumMaster.SUPPLIER, eJTrans.Master, "", "") = True Then
                txtSupp.Text = sValues(1)
            End If

        ElseIf e.KeyCode = Keys.Escape Then
            Batal()

        End If
    End Sub

    ''' <summary>
    ''' This secondary date leads into txtTerm, and that chain returns to txtSupp.
    ''' </summary>
    Private Sub dtTgl2_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dtTgl2.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtTerm.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtTerm_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtTerm.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSupp.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    ''' <summary>
    ''' The tax percent field leads to txtLain2, then to txtKet.
    ''' </summary>
    Private Sub txtPpnPersen_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtPpnPersen.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtLain2.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtPpn_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtPpn.KeyDown

    End Sub

    Private Sub txtLain2_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtLain2.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKet.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtKet_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtKet.KeyDown
        ' Key combinations with Control are ignored here, and of the plain keys only Escape
        ' triggers an action.
        If e.Control = False Then
            If e.KeyCode = Keys.Enter Then
            ElseIf e.KeyCode = Keys.Escape Then
                Batal()
            End If
        End If
    End Sub



    Private Sub frmReturPembelian2_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Focus returns to the Add button every time the form is activated, not only on the first
        ' load.
        cmdTambah.Focus()
    End Sub

    Private Sub frmReturPembelian2_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' With an invoice loaded, closing is cancelled while zero-quantity lines exist; otherwise
        ' UNLOCKED runs for that invoice before the form closes.
        If txtFaktur.Text <> "" Then
            If CekQtyNol() = False Then e.Cancel = True : Exit Sub
            UNLOCKED(eJTrans.ReturPembelian, txtFaktur.Text)
        End If
    End Sub

    ''' <summary>
    ''' Returns False when any TRETURBELI2B line of the current invoice has QTY of zero or less. The
    ''' message names only the first such line, by looking up its KLP and KODE in MBARANG. A
    ''' database error also returns False, which blocks both Batal and closing the form.
    ''' </summary>
    Private Function CekQtyNol() As Boolean
        'CEK APABILA KETIKA SAVE TERNYATA MASIH ADA QTY NOL
        Try
            sSQL = "SELECT * FROM TRETURBELI2B WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "' AND QTY<=0"
            Dim dsCekQtyNol As New DataSet
            dsCekQtyNol = GetDataSet("TRETURBELI2B", sSQL)
            If dsCekQtyNol.Tables("TRETURBELI2B").Rows.Count > 0 Then
                MsgBox("Tidak bisa simpan, karena barang '" & GetFieldValue("MBARANG", "KLP='" & SqlText(dsCekQtyNol.Tables("TRETURBELI2B").Rows(0).Item("KLP").ToString) & "' AND KODE='" & SqlText(dsCekQtyNol.Tables("TRETURBELI2B").Rows(0).Item("KODE").ToString) & "'", "NAMA", "").ToString & "' tidak ada Qty.", MsgBoxStyle.Information, "Pesan")
                Return False
            End If
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    Private Sub frmReturPembelian2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape is checked in order: first hide the print panel, then close the form when Add is
        ' enabled, otherwise cancel the entry and disable printing.
        If e.KeyCode = Keys.Escape Then
            If PanelCetak.Visible Then
                PanelCetak.Visible = False
            ElseIf cmdTambah.Enabled Then
                Me.Close()
            ElseIf cmdCetak.Enabled Then
                Batal()
                cmdCetak.Enabled = False
            End If
        ElseIf e.KeyCode = Keys.F3 Then
            ' The search panel toggles only when the grid has more than one row. Hiding it clears
            ' the search text and reloads the whole invoice.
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
            ' Function keys click their buttons only when enabled, so they follow the same mode
            ' and permission state as the toolbar.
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
            ' bDariForm is set before frmSN and frmEdit are opened.
            bDariForm = True
            frmSN()
        ElseIf e.Control And e.KeyCode = Keys.E Then
            bDariForm = True
            frmEdit()
        ElseIf e.Control And e.KeyCode = Keys.Right Then
            'NEXT
            If cmdNext.Enabled Then cmdNext.PerformClick()
        ElseIf e.Control And e.KeyCode = Keys.Left Then
            If cmdPrev.Enabled Then cmdPrev.PerformClick()
        ElseIf e.Alt And e.KeyCode = Keys.B Then
            ' The barcode scanner opens only in entry mode, when Save is enabled, and not while
            ' bDariFormKey is set. JFormBarcode tells the scanner which transaction type it
            ' serves.
            If bDariFormKey Then Exit Sub
            If cmdSimpan.Enabled = False Then Exit Sub
            JFormBarcode = eJTrans.ReturPembelian
            frmScanBarcode.Show(Me)
        ElseIf e.Shift And e.KeyCode = Keys.F1 Then
            ' User edit info is shown only for invoices that already exist in TRETURBELI2A.
            If bValidFieldValue("TRETURBELI2A", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'") = False Then Exit Sub
            ShowInfoUserEdit(eJTrans.ReturPembelian, txtFaktur.Text)
        End If
    End Sub

    Private Sub frmReturPembelian2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetLookUpGD()
        LockedControl(False)
        cmdTambah.Focus()
        SetIconToolbar()

        setTombol(True)
        cmdCetak.Enabled = False
        lblCetak.Text = ""

        ' The branch controls start hidden and are shown only when bAdaToko is set, matching the
        ' branch step in the Enter chain.
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        If bAdaToko Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If

        ' The POIN grid column is visible only when bAdaPoin is set.
        If bAdaPoin Then
            GridView1.Columns("POIN").Visible = True
        Else
            GridView1.Columns("POIN").Visible = False
        End If
    End Sub

    Private Sub frmReturPembelian2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Panels keep a 20-pixel margin. The grid height is the form height minus 308, so an
        ' 800-pixel form gives a 492-pixel grid.
        PanelControl1.Width = Me.Width - 20
        PanelControl1.Height = Me.Height - PanelControl2.Height - 20
        grdGrid.Height = Me.Height - 308
    End Sub

    Private Sub cmdTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        ' Requires the add permission for RS1. In trial mode, new entries stop once the header
        ' table holds more than 50 invoices.
        If cekPermission(iLevelUser, "RS1", eTipeProses.TambahData, "") = False Then Exit Sub
        If bTrial Then
            sSQL = "SELECT COUNT(NO_FAKTUR) AS JUMLAH FROM TRETURBELI2A"
            Dim dsCount As New DataSet
            dsCount = GetDataSet("TRETURBELI2A", sSQL)
            If CDbl(dsCount.Tables("TRETURBELI2A").Rows(0).Item("JUMLAH")) > 50 Then
                MsgBox("Ini adalah program trial. Semua transaksi hanya dibatasi sampai 50 transaksi saja.")
                Exit Sub
            End If
        End If

        ' Navigation, edit, delete and print are disabled while a new invoice is being entered.
        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdCetak.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False

        LockedControl(True)
        ClearForm()
        bEdit = False
        ' dtTgl must be set before GetAutoNumber, which receives its date when building the
        ' invoice number.
        dtTgl.DateTime = Now
        dtTgl2.DateTime = Now
        dtJTGL.DateTime = Now
        lblCetak.Text = "0"
        txtFaktur.Text = GetAutoNumber(eJTrans.ReturPembelian2, dtTgl.DateTime, "").ToString
        txtRef.Focus()

        ' Timer1 runs only while the form is in entry or edit mode; Batal turns it off.
        Timer1.Enabled = True

    End Sub

    ''' <summary>
    ''' Unlike Batal, this resets the buttons and the form without asking for confirmation, checking
    ''' quantities or calling UNLOCKED.
    ''' </summary>
    Private Sub cmdBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        setTombol(True)
        ClearForm()
        cmdTambah.Focus()
    End Sub

    Private Sub cmdKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        ' Unsaved data needs confirmation. Me.Close still raises FormClosing, where CekQtyNol can
        ' cancel the close.
        If cmdSimpan.Enabled Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah anda tetap ingin menutup form ini?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub

    Private Sub cmdUbah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUbah.Click
        ' A True result from LockTransaksi for this invoice and date ends the edit before the
        ' permission check runs.
        If LockTransaksi(3, txtFaktur.Text, dtTgl.DateTime, True, False) = True Then Exit Sub

        If cekPermission(iLevelUser, "RS1", eTipeProses.UbahData, "") = False Then Exit Sub

        ' The comparison ignores case. The administrator account skips both the payment check and
        ' the LOCKED/bFakturLocked step.
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            Dim sMsg As String = ""
            ' -------------------------------------------------------------------------------
            ' START CEK SUP, FAKTUR JIKA ADA PELUNASAN MAKA TDK BISA DI UBAH
            Dim dsDebet As New DataSet
            dsDebet = GetDataSet("TNOTADEBETB", "SELECT * FROM TNOTADEBETB " & _
                                 "WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'")
            ' Each TNOTADEBETB row for the invoice adds its voucher and date to the message, and
            ' any such row blocks the edit.
            If dsDebet.Tables("TNOTADEBETB").Rows.Count > 0 Then
                For X As Integer = 0 To dsDebet.Tables("TNOTADEBETB").Rows.Count - 1
                    sMsg = sMsg & "VOUCHER : " & dsDebet.Tables("TNOTADEBETB").Rows(X).Item("VOUCHER").ToString & _
                                  " ,TGL : " & Format(CDate(dsDebet.Tables("TNOTADEBETB").Rows(X).Item("TGL").ToString), "dd/MM/yyyy").ToString & " " & vbCrLf
                Next
                MsgBox("Transaksi '" & txtFaktur.Text & "' tidak bisa di ubah karena sudah ada pembayaran." & vbCrLf & sMsg, MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If
            ' END CEK SUP, FAKTUR JIKA ADA PELUNASAN MAKA TDK BISA DI UBAH
            ' -------------------------------------------------------------------------------

            If bFakturLocked(eJTrans.ReturPembelian, txtFaktur.Text) = False Then
                LOCKED(eJTrans.ReturPembelian, txtFaktur.Text)
            Else
                Exit Sub
            End If
        End If

        setTombol(False)
        bEdit = True

        cmdCetak.Enabled = False
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdTabel.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False
        LockedControl(True)
        ' The branch cannot be changed while editing an existing invoice.
        txtToko.Enabled = False

        dtTgl.Focus()
        Timer1.Enabled = True
        If iLevelUser.ToUpper <> "ADMIN" Then
        End If

        ' When edit mode is entered, LAST_USER_PRINT and LOE are stamped with the current user and
        ' a yyyy/MM/dd HH:mm:ss timestamp.
        ExecuteSQL("UPDATE TRETURBELI2A SET LAST_USER_PRINT='" & SqlText(sUserName) & "',LOE='" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "' " & _
                  "WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'")

    End Sub

End Class
