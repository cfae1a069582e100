' Edits one receipt made of a header row in TPENERIMAANA and detail rows in TPENERIMAANB, linked
' by the same VOUCHER value. Loading runs RefreshData, which fills the header editors and then
' calls RefreshGrid. RefreshGrid keeps a MySqlDataAdapter, command builder and DataTable in the
' form-level daTrading, cbTrading and dtTrading, and binds the table to the grid. setTombol and
' LockedControl are called together to switch between browsing and editing. Header keystrokes
' check input with DataIsValid, save through SimpanData, then reload the grid and move focus into
' it. Batal and form closing both call UNLOCKED for the current voucher.
Imports BELREVEX
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraReports.UI

Partial Public Class frmPenerimaan
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Every toolbar button takes its image from the shared frmUtama.ToolbarImageList2, at
    ''' positions 1 to 7 in button order from add to exit.
    ''' </summary>
    Private Sub SetIconToolbar()
        'ToolBar
        cmdTambah.ImageList = frmUtama.ToolbarImageList2
        cmdTambah.ImageIndex = 1
        cmdUbah.ImageList = frmUtama.ToolbarImageList2
        cmdUbah.ImageIndex = 2
        cmdHapus.ImageList = frmUtama.ToolbarImageList2
        cmdHapus.ImageIndex = 3
        cmdTabel.ImageList = frmUtama.ToolbarImageList2
        cmdTabel.ImageIndex = 4
        cmdCetak.ImageList = frmUtama.ToolbarImageList2
        cmdCetak.ImageIndex = 5
        cmdSimpan.ImageList = frmUtama.ToolbarImageList2
        cmdSimpan.ImageIndex = 6
        cmdKeluar.ImageList = frmUtama.ToolbarImageList2
        cmdKeluar.ImageIndex = 7
    End Sub

    ''' <summary>
    ''' True gives the browsing state: add and table are on, and edit, delete and save are off.
    ''' False flips each of these. Prev and next are not touched here.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
    End Sub

    ''' <summary>
    ''' True makes the form editable, and False makes it read-only. Voucher and branch name stay
    ''' read-only either way. lblLocked is always hidden here, and only RefreshData shows it again.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtVoucher.Properties.ReadOnly = True
        txtRef.Properties.ReadOnly = Not bLocked
        txtToko.Properties.ReadOnly = Not bLocked
        txtNamaToko.Properties.ReadOnly = True
        dtTgl.Properties.ReadOnly = Not bLocked
        txtKet.Properties.ReadOnly = Not bLocked
        txtTipeBayar.Properties.ReadOnly = Not bLocked
        ' Grid columns accept edits only in edit mode, and the blank new-item row at the bottom
        ' appears only then.
        For ii = 0 To GridView1.Columns.Count - 1
            GridView1.Columns(ii).OptionsColumn.AllowEdit = bLocked
        Next
        If bLocked = False Then
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None
        Else
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        End If
        lblLocked.Visible = False
    End Sub

    ''' <summary>
    ''' txtNamaTipeBayar is not cleared directly: emptying txtTipeBayar fires its EditValueChanged
    ''' lookup. The grid is emptied by querying with an empty key rather than by unbinding, so it
    ''' keeps the column layout returned by the query.
    ''' </summary>
    Private Sub ClearForm()
        txtVoucher.Text = ""
        txtRef.Text = ""
        txtNamaToko.Text = ""
        txtToko.Text = ""
        dtTgl.Text = ""
        txtTipeBayar.Text = ""
        txtKet.Text = ""
        lblCetak.Text = ""
        RefreshGrid("")
    End Sub

    ''' <summary>
    ''' Escapes text before it goes inside single quotes in SQL: backslashes are doubled, then
    ''' single quotes. For example, O'Neil\A becomes O''Neil\\A.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        Return Replace(Replace(sValue, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Only the first matching header row is used. Any exception, such as a TGL value that cannot
    ''' be turned into a date, is shown as a critical message box, and the form keeps whatever it
    ''' had filled so far.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try
            BELREVEX.CELLULAR.sSQL = "SELECT * FROM TPENERIMAANA WHERE VOUCHER='" & SqlText(sKey) & "'"
            Dim ds As New DataSet
            ds = BELREVEX.CELLULAR.GetDataSet("TPENERIMAANA", BELREVEX.CELLULAR.sSQL)
            If ds.Tables("TPENERIMAANA").Rows.Count > 0 Then
                txtVoucher.Text = ds.Tables("TPENERIMAANA").Rows(0).Item("VOUCHER").ToString
                txtRef.Text = ds.Tables("TPENERIMAANA").Rows(0).Item("REF").ToString
                txtToko.Text = ds.Tables("TPENERIMAANA").Rows(0).Item("CABANG").ToString
                dtTgl.DateTime = ds.Tables("TPENERIMAANA").Rows(0).Item("TGL")
                txtKet.Text = ds.Tables("TPENERIMAANA").Rows(0).Item("KET").ToString
                lblCetak.Text = ds.Tables("TPENERIMAANA").Rows(0).Item("ICETAK").ToString
                txtTipeBayar.Text = ds.Tables("TPENERIMAANA").Rows(0).Item("TIPE_BAYAR").ToString
                ' The lock label only reports the LockTransaksi result. Edit and delete are still
                ' enabled below either way.
                If LockTransaksi(9, txtVoucher.Text, dtTgl.DateTime, False, True) Then
                    lblLocked.Visible = True
                Else
                    lblLocked.Visible = False
                End If

                RefreshGrid(txtVoucher.Text)
                cmdUbah.Enabled = True
                cmdHapus.Enabled = True
            Else
                ' When no header matches, ClearForm also empties the grid.
                ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Each call builds a new adapter, command builder and table and replaces the previous ones.
    ''' The command builder gives daTrading insert, update and delete commands for dtTrading, and
    ''' the adapter uses the shared CELLULAR.CN connection.
    ''' </summary>
    Public Sub RefreshGrid(ByVal sKey As String)
        Try
            daTrading = New MySqlDataAdapter("SELECT * FROM TPENERIMAANB WHERE VOUCHER='" & SqlText(sKey) & "'", CELLULAR.CN)
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)
            grdGrid.DataSource = dtTrading
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the header to TPENERIMAANA; see SimpanVoucher.
    ''' </summary>
    Private Sub SimpanData()
        ' IIf evaluates both branches. When bAdaToko is False, the form's sToko is saved as the
        ' branch instead of the textbox.
        SimpanVoucher("TPENERIMAANA", txtVoucher.Text, txtRef.Text, IIf(bAdaToko, txtToko.Text, sToko), dtTgl.DateTime, txtKet.Text, txtTipeBayar.Text)
    End Sub

    ''' <summary>
    ''' Checks run in order and stop at the first failure, putting focus on the control at fault. If
    ''' an exception is caught, the function result is never set, so it returns False.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try

            If dtTgl.Text = "" Then
                MsgBox("Tanggal tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                dtTgl.Focus()
                DataIsValid = False
                Exit Function
            End If

            If bAdaToko = True Then
                If txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                    txtToko.Focus()
                    DataIsValid = False
                    Exit Function
                ElseIf txtToko.Text <> sTokoPusat Then
                    If CELLULAR.bValidFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'") = False Then
                        MsgBox("Salah pengisian di kolom toko.", MsgBoxStyle.Information, "Pesan")
                        txtToko.Focus()
                        DataIsValid = False
                        Exit Function
                    End If
                End If
            End If

            ' The date is compared with Now, including the time of day.
            If dtTgl.DateTime > Now Then
                MsgBox("Invalid Periode. Tanggal tidak bisa lebih besar dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                dtTgl.Focus()
                DataIsValid = False
                Exit Function
            End If

            Dim MundurTgl As Integer
            ' The MUNDUR_TGL setting is converted to Integer on assignment.
            MundurTgl = belrevex.CELLULAR.GetFieldValue("MSYSTEM", "", "MUNDUR_TGL", "") 'TOLAHAN SETELAH GET JADI LEBIH CEPAT

            ' A setting of 1 becomes 0, so the chosen date must fall on the reference day.
            ' DateDiff counts calendar-day boundaries, so a date of yesterday gives 1 > 0 and is
            ' rejected. New receipts are checked against today, and edited receipts against the
            ' voucher's stored TGL_INPUT.
            If MundurTgl = 1 Then
                MundurTgl = MundurTgl - 1
                If bEdit = False Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Now) > MundurTgl Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        DataIsValid = False
                        Exit Function
                    End If
                Else
                    ' This difference is positive when the chosen date is earlier than the date
                    ' the receipt was first entered.
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CELLULAR.GetFieldValue("TPENERIMAANA", "VOUCHER='" & SqlText(txtVoucher.Text) & "'", "TGL_INPUT", "")) > MundurTgl Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        DataIsValid = False
                        Exit Function
                    End If
                End If
            End If

            ' After the first block, 1 has become 0, so this block does not run as well. A setting
            ' of 3 becomes 2: a date three days back gives 3 > 2 and fails, while two days back
            ' passes. The message shows the reduced number. A setting of 0 or less skips both
            ' blocks, so back-dating has no limit.
            If MundurTgl > 1 Then
                MundurTgl = MundurTgl - 1
                If bEdit = False Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Now) > MundurTgl Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & MundurTgl & "hari (H-" & MundurTgl & "), dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        DataIsValid = False
                        Exit Function
                    End If
                Else
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CELLULAR.GetFieldValue("TPENERIMAANA", "VOUCHER='" & SqlText(txtVoucher.Text) & "'", "TGL_INPUT", "")) > MundurTgl Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & MundurTgl & "hari (H-" & MundurTgl & "), dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        DataIsValid = False
                        Exit Function
                    End If
                End If
            End If

            DataIsValid = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")

        End Try
    End Function

    ''' <summary>
    ''' When save is enabled, the form is in edit mode and the user must confirm first. Otherwise
    ''' the same reset runs directly. Prev and next are turned back on even if the user answers No.
    ''' </summary>
    Private Sub Batal()
        If cmdSimpan.Enabled = True Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah perubahan data ingin dibatalkan?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                ' The lock is released before ClearForm because it empties txtVoucher, which this
                ' call needs.
                UNLOCKED(ModuleProject.eJTrans.Penerimaan, txtVoucher.Text)
                LockedControl(False)
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
            End If
        Else
            UNLOCKED(ModuleProject.eJTrans.Penerimaan, txtVoucher.Text)
            LockedControl(False)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
        End If
        cmdPrev.Enabled = True
        cmdNext.Enabled = True
    End Sub

#Region "Event"

    Private Sub txtVoucher_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtVoucher.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtRef.Focus()
        End If
    End Sub

    Private Sub txtRef_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRef.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' When the form has no branch field in use, Enter skips straight to the date.
            If bAdaToko = True Then
                txtToko.Focus()
            Else
                dtTgl.Focus()
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG",
                              New String() {"Nama", "Kode", "Alamat"}, False,
                              New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                ' sValues(1) is the second column of the picker query, which is KODE.
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter on an empty branch opens the picker. A typed code moves on without a check
            ' here, and DataIsValid checks it at save time.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG",
                    New String() {"Nama", "Kode", "Alamat"}, False,
                    New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                dtTgl.Focus()
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    ''' <summary>
    ''' Enter on the date saves the header, then reloads the grid and starts editing in the second
    ''' visible column. That step needs at least two visible columns.
    ''' </summary>
    Private Sub dtTgl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            If DataIsValid() = False Then Exit Sub

            SimpanData()

            RefreshGrid(txtVoucher.Text)
            GridView1.RefreshData()
            grdGrid.Focus()
            GridView1.FocusedColumn = GridView1.VisibleColumns(1)

        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        ElseIf e.KeyCode = Keys.Down Then
            ' Up and Down are marked handled so the date editor does not act on them.
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtTipeBayar_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTipeBayar.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' An empty or unknown payment-type code opens the picker instead of saving. Only a
            ' code found in MTIPEBAYAR goes on to validate and save. Or evaluates both sides, so
            ' the lookup also runs on empty text.
            If txtTipeBayar.Text = "" Or CELLULAR.bValidFieldValue("MTIPEBAYAR", "KODE='" & SqlText(txtTipeBayar.Text) & "'") = False Then
                If ShowPrompt("Prompt Tipe Bayar", "SELECT NAMA,KODE FROM MTIPEBAYAR", "MTIPEBAYAR", New String() {"Nama", "Kode"}, False, New String() {"KODE"}, New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.TIPEBAYAR, ModuleProject.eJTrans.Master, "", "") Then
                    txtTipeBayar.Text = sValues(1)
                End If
            Else
                If DataIsValid() = False Then Exit Sub

                SimpanData()

                RefreshGrid(txtVoucher.Text)
                GridView1.RefreshData()
                grdGrid.Focus()
                GridView1.FocusedColumn = GridView1.VisibleColumns(1)
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Tipe Bayar", "SELECT NAMA,KODE FROM MTIPEBAYAR", "MTIPEBAYAR", New String() {"Nama", "Kode"}, False, New String() {"KODE"}, New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.TIPEBAYAR, ModuleProject.eJTrans.Master, "", "") Then
                txtTipeBayar.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtTipeBayar_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTipeBayar.ButtonClick
        If ShowPrompt("Prompt Tipe Bayar", "SELECT NAMA,KODE FROM MTIPEBAYAR", "MTIPEBAYAR", New String() {"Nama", "Kode"}, False, New String() {"KODE"}, New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.TIPEBAYAR, ModuleProject.eJTrans.Master, "", "") Then
            txtTipeBayar.Text = sValues(1)
        End If
    End Sub

    Private Sub txtTipeBayar_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTipeBayar.EditValueChanged
        ' The name is looked up again on every change, including when ClearForm empties the code.
        txtNamaTipeBayar.Text = CELLULAR.GetFieldValue("MTIPEBAYAR", "KODE='" & SqlText(txtTipeBayar.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKet.KeyDown
        ' Return deliberately does nothing, so Enter in the notes neither moves focus nor saves.
        ' Escape cancels, and any Ctrl combination is ignored.
        If e.Control = False Then
            If e.KeyCode = Keys.Return Then
            ElseIf e.KeyCode = Keys.Escape Then
                Batal()
            End If
        End If
    End Sub

    Private Sub frmPenerimaan_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Focus returns to the add button every time the form is activated, not only on first
        ' showing.
        cmdTambah.Focus()
    End Sub

    Private Sub frmPenerimaan_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The current voucher's lock is released on close. When no voucher is loaded, the empty
        ' text is passed.
        UNLOCKED(ModuleProject.eJTrans.Penerimaan, txtVoucher.Text)
    End Sub

#End Region

End Class
