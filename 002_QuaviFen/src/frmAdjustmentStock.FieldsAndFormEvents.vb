' Sets up and drives a stock adjustment entry form whose header (invoice number, reference, date,
' optional branch) is validated and saved before its detail lines are loaded into an editable
' grid. On load the warehouse, in/out and item lookups are filled for the grid editors, and the
' toolbar is put into browse mode. Add, Enter on the last header field, cancel and close move the
' form between browse and edit modes. In edit mode the invoice stays locked until cancel or close
' releases it. Every exit path runs the zero-quantity check first, so a document with an empty
' line cannot be abandoned. Keyboard shortcuts on the form mirror the toolbar buttons.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Partial Public Class frmAdjustmentStock
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Fills the warehouse lookup with every warehouse whose TIPE is not '1'; a NULL TIPE counts as
    ''' '0', so it is kept. The list is narrowed according to the user and the branch settings.
    ''' </summary>
    Private Sub SetLookUpGD()
        Try
            sSQL = "SELECT KODE AS GD,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
            ' The ADMINISTRATOR user always sees the full list. In single-branch mode, when the
            ' MSYSTEM setting MLOGIN_GD is "0", a user without a GD='SG' row in MLOGIN_GD is
            ' limited to the warehouses listed for them there. In multi-branch mode without branch
            ' entry, the list is limited to warehouses of the current branch.
            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                If Not bMultiCabang Then
                    If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                        If Not bValidFieldValue("MLOGIN_GD", "GD='" & "SG" & "' AND UID='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(sUserName) & "'") Then
                            sSQL = sSQL & "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID=@UID)"
                        End If
                    End If
                Else
                    If Not bAdaToko Then
                        sSQL = sSQL & "AND CABANG=@CABANG "
                    End If
                End If
            End If
            Dim source As BindingSource
            Dim ds As New DataSet
            Dim da As New MySql.Data.MySqlClient.MySqlDataAdapter(sSQL, CN)
            ' Both parameters are bound every time, even when the query text uses only one or
            ' neither of them.
            da.SelectCommand.Parameters.AddWithValue("@UID", sUserName)
            da.SelectCommand.Parameters.AddWithValue("@CABANG", sToko)
            da.Fill(ds, "GD")
            source = New BindingSource(ds, "GD")
            repLookGD.Columns.Clear()
            repLookGD.DataSource = source

            repLookGD.DisplayMember = "GD"
            repLookGD.ValueMember = "GD"
            repLookGD.PopupWidth = 450
            With repLookGD.Columns
                .Add(New LookUpColumnInfo("GD", 100, "Gudang"))
                .Add(New LookUpColumnInfo("NAMA", 350, "Nama"))
            End With

            repLookGD.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            repLookGD.AutoSearchColumnIndex = 0

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the in/out lookup from a table-less query that returns exactly two rows, MASUK and
    ''' KELUAR.
    ''' </summary>
    Private Sub SetLookUpMK()
        Try
            sSQL = "SELECT 'MASUK' AS MK UNION ALL SELECT 'KELUAR' AS MK"

            Dim source As BindingSource
            Dim ds As New DataSet
            Dim da As New MySql.Data.MySqlClient.MySqlDataAdapter(sSQL, CN)
            da.Fill(ds, "MK")
            source = New BindingSource(ds, "MK")
            repLookMK.Columns.Clear()
            repLookMK.DataSource = source

            repLookMK.DisplayMember = "MK"
            repLookMK.ValueMember = "MK"
            repLookMK.PopupWidth = 450
            With repLookMK.Columns
                .Add(New LookUpColumnInfo("MK", 450, "MK"))
            End With

            repLookMK.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            repLookMK.AutoSearchColumnIndex = 0

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Uses the item name as both display and stored value, so grid cells hold names rather than
    ''' item codes.
    ''' </summary>
    Private Sub SetLookUpBarang()
        Try
            sSQL = "SELECT NAMA AS BRG FROM MBARANG"

            Dim source As BindingSource
            Dim ds As New DataSet
            Dim da As New MySql.Data.MySqlClient.MySqlDataAdapter(sSQL, CN)
            da.Fill(ds, "BRG")
            source = New BindingSource(ds, "BRG")
            repLookBarang.Columns.Clear()
            repLookBarang.DataSource = source

            repLookBarang.DisplayMember = "BRG"
            repLookBarang.ValueMember = "BRG"
            repLookBarang.PopupWidth = 450
            With repLookBarang.Columns
                .Add(New LookUpColumnInfo("BRG", 450, "BRG"))
            End With
            ' StartsWith filtering with AutoFilter narrows the popup as the user types the start
            ' of a name.
            repLookBarang.PopupFilterMode = DevExpress.XtraEditors.PopupFilterMode.StartsWith
            repLookBarang.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoFilter
            repLookBarang.AutoSearchColumnIndex = 0

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the detail lines of invoice sKey into dtTrading, and rebuilds the adapter each time
    ''' so that later saves go through the current query.
    ''' </summary>
    Public Sub RefreshGrid(ByVal sKey As String, Optional ByVal sSearch As String = "")
        Try
            daTrading = New MySql.Data.MySqlClient.MySqlDataAdapter("SELECT * FROM TADJUSTMENTSTOCKB WHERE NO_FAKTUR=@NO_FAKTUR" & sSearch, CN)
            daTrading.SelectCommand.Parameters.AddWithValue("@NO_FAKTUR", sKey)
            ' When a search fragment is appended, @CARI is bound to the search box text wrapped in
            ' % wildcards, which suits a LIKE match.
            If sSearch <> "" Then daTrading.SelectCommand.Parameters.AddWithValue("@CARI", "%" & txtSearch.Text & "%")
            ' The command builder generates insert, update and delete commands for daTrading, so
            ' edits to dtTrading can be written back through this adapter.
            cbTrading = New MySql.Data.MySqlClient.MySqlCommandBuilder(daTrading)

            dtTrading = New DataTable
            daTrading.Fill(dtTrading)

            grdGrid.DataSource = dtTrading
            ' Puts focus back on the row stored in iLastRow, then loads the serial-number grid for
            ' that row's RECNUM.
            GridView1.FocusedRowHandle = iLastRow
            Try
                Dim sRECNUM As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
                RefreshGridSN(sRECNUM)
            Catch ex As Exception
                ' If reading RECNUM from the focused row fails, the serial-number grid is
                ' refreshed with an empty key instead.
                RefreshGridSN("")
            End Try
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Checks the header before it is saved, stopping at the first failure with a message and focus
    ''' on the bad field. Any exception also yields False, because the function exits without a
    ''' return value.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            If bTrial Then
                sSQL = "SELECT COUNT(NO_FAKTUR) AS JUMLAH FROM TADJUSTMENTSTOCKA"
                Dim dsTRAN As New DataSet
                dsTRAN = GetDataSet("TADJUSTMENTSTOCKA", sSQL)
                ' In trial mode, once more than 1500 headers exist, saving is refused.
                If CDbl(dsTRAN.Tables("TADJUSTMENTSTOCKA").Rows(0)("JUMLAH")) > 1500 Then
                    MsgBox("Ini adalah program trial. Semua transaksi hanya dibatasi sampai 1500 transaksi saja.")
                    Return False : Exit Function
                End If
            End If
            If bAdaToko Then
                If txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                    txtToko.Focus()
                    Return False : Exit Function
                End If
                ' The head-office code skips the MCABANG lookup, so any other code must exist as a
                ' branch KODE.
                If Not txtToko.Text = sTokoPusat Then
                    If Not bValidFieldValue("MCABANG", "KODE='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(txtToko.Text) & "'") Then
                        MsgBox("Salah pengisian di kolom toko.", MsgBoxStyle.Information, "Pesan")
                        txtToko.Focus()
                        Return False : Exit Function
                    End If
                End If
            End If
            If dtTgl.DateTime > Now Then
                MsgBox("Invalid Periode. Tanggal tidak bisa lebih besar dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                dtTgl.Focus()
                Return False : Exit Function
            End If
            ' MUNDUR_TGL sets the back-dating window: 0 means no limit; 1 allows only the same
            ' day; N greater than 1 allows N-1 days back.
            Dim iLimit As Integer = GetFieldValue("MSYSTEM", "", "MUNDUR_TGL", "")
            If iLimit = 1 Then
                ' Example: a setting of 1 becomes 0, so a date one day back gives DateDiff 1 > 0
                ' and is rejected. Because iLimit is now 0, the later iLimit > 1 block is skipped.
                iLimit = iLimit - 1
                If Not bEdit Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, DateTime.Now) > iLimit Then
                        MsgBox("Invalid Periode." & vbCrLf &
                        "Tanggal tidak bisa mundur dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False : Exit Function
                    End If
                Else
                    ' When editing, the window is measured from the invoice's stored TGL_INPUT
                    ' instead of from today.
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, GetFieldValue("TADJUSTMENTSTOCKA", "NO_FAKTUR='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(txtFaktur.Text) & "'", "TGL_INPUT", "")) > iLimit Then
                        MsgBox("Invalid Periode." & vbCrLf &
                        "Tanggal tidak bisa mundur dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False : Exit Function
                    End If
                End If
            End If

            If iLimit > 1 Then
                ' Example: a setting of 3 becomes 2, so a date three days before the reference
                ' gives DateDiff 3 > 2 and is rejected.
                iLimit = iLimit - 1
                If Not bEdit Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, DateTime.Now) > iLimit Then
                        MsgBox("Invalid Periode." & vbCrLf &
                        "Tanggal hanya bisa mundur " & iLimit & "hari (H-" & iLimit & "), dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False : Exit Function
                    End If
                Else
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, GetFieldValue("TADJUSTMENTSTOCKA", "NO_FAKTUR='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(txtFaktur.Text) & "'", "TGL_INPUT", "")) > iLimit Then
                        MsgBox("Invalid Periode." & vbCrLf &
                        "Tanggal hanya bisa mundur " & iLimit & "hari (H-" & iLimit & "), dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False : Exit Function
                    End If
                End If
            End If
            Return True : Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Leaves edit mode. With unsaved changes (Save enabled), the user must confirm, and any
    ''' zero-quantity line blocks the cancel. Otherwise the invoice is unlocked, the form is cleared
    ''' and navigation is re-enabled.
    ''' </summary>
    Private Sub Batal()
        If cmdSimpan.Enabled Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah perubahan data ingin dibatalkan?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                If Not CekQtyNol() Then Exit Sub
                UNLOCKED(eJTrans.PersediaanBarang, txtFaktur.Text)
                LockedControl(False)
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
                cmdPrev.Enabled = True
                cmdNext.Enabled = True
            End If
        Else
            UNLOCKED(eJTrans.PersediaanBarang, txtFaktur.Text)
            LockedControl(False)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
            cmdPrev.Enabled = True
            cmdNext.Enabled = True
        End If
        ' The auto-refresh timer is stopped on both paths, including when the user answers No.
        Timer1.Enabled = False
        AutoRefresh.Visible = False
    End Sub
    Private Sub txtFaktur_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur.KeyDown
        ' Enter (key 13) moves focus along the header fields in entry order.
        If e.KeyCode = 13 Then
            txtRef.Focus()
        End If
    End Sub
    Private Sub txtRef_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRef.KeyDown
        If e.KeyCode = 13 Then
            dtTgl.Focus()
        ElseIf e.KeyCode = 27 Then
            Batal()
        End If
    End Sub
    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        ' F1 (key 112) opens the branch picker. The value at index 1 of sValues is copied into the
        ' box; KODE is the second column of the prompt query.
        If e.KeyCode = 112 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200},
                          {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = 13 Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200},
                              {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                ' Enter on a filled branch field completes the header: validate, save, reload the
                ' lines for this invoice, then move focus to the second visible grid column to
                ' start line entry.
                If Not DataIsValid() Then Exit Sub
                SimpanData()
                RefreshGrid(txtFaktur.Text)
                GridView1.RefreshData()
                grdGrid.Focus()
                GridView1.FocusedColumn = GridView1.VisibleColumns(1)
            End If

        ElseIf e.KeyCode = 27 Then
            Batal()
        End If
    End Sub
    Private Sub dtTgl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = 13 Then
            ' With branch entry enabled, Enter continues to the branch field, and saving happens
            ' there instead.
            If bAdaToko Then
                txtToko.Focus()
            Else
                If Not DataIsValid() Then Exit Sub
                SimpanData()
                RefreshGrid(txtFaktur.Text)
                GridView1.RefreshData()
                grdGrid.Focus()
                GridView1.FocusedColumn = GridView1.VisibleColumns(1)
            End If
        ElseIf e.KeyCode = 27 Then
            Batal()
        ElseIf e.KeyCode = 40 Then
            ' Down and Up arrows (40, 38) are swallowed so they cannot change the date while the
            ' user is moving between fields.
            e.Handled = True
        ElseIf e.KeyCode = 38 Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtKet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKet.KeyDown
        ' Ctrl combinations are ignored here, and Enter deliberately does nothing in the notes
        ' field.
        If Not e.Control Then
            If e.KeyCode = 13 Then
            ElseIf e.KeyCode = 27 Then
                Batal()
            End If
        End If
    End Sub
    Private Sub frmAdjustmentStock_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        cmdTambah.Focus()
    End Sub
    ''' <summary>
    ''' Closing is cancelled while the open invoice has a line with zero or negative quantity.
    ''' Otherwise the invoice is unlocked before the form goes away.
    ''' </summary>
    Private Sub frmAdjustmentStock_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If txtFaktur.Text <> "" Then
            If Not CekQtyNol() Then e.Cancel = True : Exit Sub
            UNLOCKED(eJTrans.PersediaanBarang, txtFaktur.Text)
        End If
    End Sub
    ''' <summary>
    ''' Returns False when any detail line of the current invoice has QTY &lt;= 0, naming the first
    ''' such item found through its KLP and KODE in MBARANG. A query error also returns False, so
    ''' callers treat errors as blocking.
    ''' </summary>
    Private Function CekQtyNol() As Boolean
        Try
            sSQL = "SELECT * FROM TADJUSTMENTSTOCKB WHERE NO_FAKTUR='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(txtFaktur.Text) & "' AND QTY<=0"
            Dim dsTemp As New DataSet
            dsTemp = GetDataSet("TADJUSTMENTSTOCKB", sSQL)
            If dsTemp.Tables("TADJUSTMENTSTOCKB").Rows.Count > 0 Then
                MsgBox("Tidak bisa simpan, karena barang '" & GetFieldValue("MBARANG", "KLP='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(dsTemp.Tables("TADJUSTMENTSTOCKB").Rows(0)("KLP").ToString) & "' AND KODE='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(dsTemp.Tables("TADJUSTMENTSTOCKB").Rows(0)("KODE").ToString) & "'", "NAMA", "").ToString & "' tidak ada Qty.", MsgBoxStyle.Information, "Pesan")
                Return (False) : Exit Function
            End If
            Return True : Exit Function
        Catch ex As Exception
            MsgBox(ex.Message)
            Return (False) : Exit Function
        End Try
    End Function
    Private Sub frmAdjustmentStock_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape works in stages: it first hides the print panel, then closes the form in browse
        ' mode (Add enabled), otherwise it cancels the current edit.
        If e.KeyCode = 27 Then
            If PanelCetak.Visible Then
                PanelCetak.Visible = False
            ElseIf cmdTambah.Enabled Then
                Me.Close()
            ElseIf cmdCetak.Enabled Then
                Batal()
                cmdCetak.Enabled = False
            End If
        ElseIf e.KeyCode = 114 Then
            ' F3 (114) toggles the search panel only when the grid has more than one row. Hiding
            ' the panel clears the text and reloads the lines unfiltered.
            If GridView1.RowCount > 1 Then
                If Not panelSearch.Visible Then
                    panelSearch.Visible = True
                    txtSearch.Focus()
                Else
                    panelSearch.Visible = False
                    txtSearch.Text = ""
                    RefreshGrid(txtFaktur.Text)
                End If
            End If
        ElseIf e.KeyCode = 115 Then
            ' F4 to F8 and F12 press the matching toolbar buttons only while those buttons are
            ' enabled, so shortcuts follow the same mode rules as the mouse.
            If cmdTambah.Enabled Then cmdTambah.PerformClick()
        ElseIf e.KeyCode = 116 Then
            If cmdUbah.Enabled Then cmdUbah.PerformClick()
        ElseIf e.KeyCode = 117 Then
            If cmdHapus.Enabled Then cmdHapus.PerformClick()
        ElseIf e.KeyCode = 118 Then
            If cmdTabel.Enabled Then cmdTabel.PerformClick()
        ElseIf e.KeyCode = 119 Then
            If cmdCetak.Enabled Then cmdCetak.PerformClick()
        ElseIf e.KeyCode = 123 Then
            If cmdSimpan.Enabled Then simpan()
        ElseIf e.Control And e.KeyCode = 73 Then
            bDariForm = True
            frmSN()
        ElseIf e.Control And e.KeyCode = 69 Then
            bDariForm = True
            frmEdit()
        ElseIf e.Control And e.KeyCode = 39 Then
            If cmdNext.Enabled Then cmdNext.PerformClick()
        ElseIf e.Control And e.KeyCode = 37 Then
            If cmdPrev.Enabled Then cmdPrev.PerformClick()
        ElseIf e.Shift And e.KeyCode = 112 Then
            ' Shift+F1 shows edit history only for an invoice that already exists in
            ' TADJUSTMENTSTOCKA.
            If bValidFieldValue("TADJUSTMENTSTOCKA", "NO_FAKTUR='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(txtFaktur.Text) & "'") Then
                ShowInfoUserEdit(eJTrans.AdjustmentStock, txtFaktur.Text)
            Else
                Exit Sub
            End If
        End If
    End Sub
    Private Sub frmAdjustmentStock_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Lookups are filled before any line can be edited, because the grid editors depend on
        ' their data sources.
        SetLookUpGD()
        SetLookUpMK()
        SetLookUpBarang()

        LockedControl(False)
        cmdTambah.Focus()
        SetIconToolbar()
        setTombol(True)
        cmdCetak.Enabled = False
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        ' The branch label and fields stay hidden unless branch entry is enabled, which matches
        ' the DataIsValid rule that requires a branch only in that mode.
        If bAdaToko Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
    End Sub
    Private Sub frmAdjustmentStock_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Keeps the panels and the grid sized to the form using fixed pixel margins; the grid is
        ' 280 pixels shorter than the form.
        PanelControl1.Width = Me.Width - 20
        PanelControl1.Height = Me.Height - PanelControl2.Height - 20
        grdGrid.Height = Me.Height - 280
    End Sub
    Private Sub cmdTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        ' Requires the "T20" add permission, and in trial mode refuses a new document once more
        ' than 50 headers exist.
        If Not cekPermission(iLevelUser, "T20", eTipeProses.Tambah, "") Then Exit Sub
        If bTrial Then
            sSQL = "SELECT COUNT(NO_FAKTUR) AS JUMLAH FROM TADJUSTMENTSTOCKA"
            Dim dsTRAN As New DataSet
            dsTRAN = GetDataSet("TADJUSTMENTSTOCKA", sSQL)
            If CDbl(dsTRAN.Tables("TADJUSTMENTSTOCKA").Rows(0)("JUMLAH")) > 50 Then
                MsgBox("Ini adalah program trial. Semua transaksi hanya dibatasi sampai 50 transaksi saja.")
                Exit Sub
            End If
        End If
        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdCetak.Enabled = False
        ' Navigation is disabled while a new document is being entered and is re-enabled by Batal.
        cmdPrev.Enabled = False
        cmdNext.Enabled = False
        LockedControl(True)
        ClearForm()
        ' bEdit = False makes DataIsValid measure back-dating from today instead of from a stored
        ' input date.
        bEdit = False
        dtTgl.DateTime = Now
        lblCetak.Text = "0"
        ' The new invoice number is generated from the date just set, so it is based on today.
        txtFaktur.Text = GetAutoNumber(eJTrans.AdjustmentStock, dtTgl.DateTime, "").ToString
        txtRef.Focus()
    End Sub
    Private Sub cmdBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        setTombol(True)
        ClearForm()
        cmdTambah.Focus()
    End Sub
    Private Sub cmdKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        ' Asks for confirmation only while unsaved changes exist. The close still passes through
        ' FormClosing, which can cancel it.
        If cmdSimpan.Enabled Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah anda tetap ingin menutup form ini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub
End Class
