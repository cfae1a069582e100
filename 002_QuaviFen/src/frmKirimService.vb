' Maintains send-to-service notes: one header row in TKIRIMSERVICEA keyed by NO_NOTA, plus detail
' rows in TKIRIMSERVICEB shown in a DevExpress grid. The form switches between a browse mode and
' an edit mode, set together by setTombol and LockedControl. Tambah draws a new number; Ubah
' checks the period lock and permission and then takes a record lock; Simpan runs DataIsValid,
' writes the header through SimpanData and releases the lock through UNLOCKED. Detail rows pass
' through the data adapter built in RefreshGrid, and SaveGridData writes each accepted grid row
' straight away, saving the header first if it does not exist yet. Notes are loaded by RefreshData
' from the table list or from previous/next navigation, and are printed through the PanelCetak
' choices that call ShowReportRibbon.
Imports MySql.Data.MySqlClient
Imports BELREVEX.CELLULAR

Public Class frmKirimService
    Private bDariNavigasi As Boolean = False 'dari navigasi ato pake pencarian
    ''' <summary>
    ''' True while an existing note is being edited (set in cmdUbah_Click), False for a new note
    ''' (set in cmdTambah_Click). DataIsValid uses it to choose the reference date for the
    ''' backdating limit: today for new notes, the stored TGL_INPUT for edited ones.
    ''' </summary>
    Private bEdit As Boolean = False
    ''' <summary>
    ''' Detail rows of the current note, bound to the grid. Every RefreshGrid call replaces this
    ''' table with a new one, so any uncommitted grid edits are dropped.
    ''' </summary>
    Private dtTrading As DataTable
    Private daTrading As MySqlDataAdapter
    ''' <summary>
    ''' Command builder attached to daTrading so that Update can produce the write commands from the
    ''' SELECT.
    ''' </summary>
    Private cbTrading As MySqlCommandBuilder
    ''' <summary>
    ''' One-shot flag for GridView1_ValidateRow. When it is True, the next validation consumes it
    ''' (resets it to False and marks the row invalid) instead of running the NAMA check. The prompt
    ''' helpers set it around the row edits they make in code.
    ''' </summary>
    Private bPromptGrid As Boolean = False
    Private bPrint As Boolean = False

    ''' <summary>
    ''' Gives each toolbar button its image from the main form's shared image list. The indexes must
    ''' match the order of the images in that list.
    ''' </summary>
    Private Sub SetIconToolbar()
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
    ''' Two button layouts. True is browse mode: add and table list on, edit/delete/save off. False
    ''' is the reverse. Callers often change single buttons afterwards; cmdTambah_Click, for
    ''' example, turns Ubah and Hapus back off after calling this with False.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        'bCheck adalah = true bila dalam keadaan Refresh
        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
    End Sub
    ''' <summary>
    ''' The parameter is inverted relative to ReadOnly: True makes the header fields editable. The
    ''' note number and the looked-up name fields stay read-only in both modes, because they are
    ''' filled by code.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtNoNota.Properties.ReadOnly = True
        txtRef.Properties.ReadOnly = Not bLocked
        txtToko.Properties.ReadOnly = Not bLocked
        txtNamaToko.Properties.ReadOnly = True
        dtTgl.Properties.ReadOnly = Not bLocked
        txtKet.Properties.ReadOnly = Not bLocked
        txtUser.Properties.ReadOnly = Not bLocked
        ' Button 0 is the lookup button whose ButtonClick handler opens the prompt list. Hiding it
        ' in browse mode stops lookups from changing a saved note.
        txtUser.Properties.Buttons.Item(0).Visible = bLocked
        txtKepada.Properties.ReadOnly = Not bLocked
        txtKepada.Properties.Buttons.Item(0).Visible = bLocked

        'buat grid
        For i As Integer = 0 To GridView1.Columns.Count - 1
            GridView1.Columns(i).OptionsColumn.AllowEdit = bLocked
        Next
        ' Removing the append row in browse mode means no new detail row can be started. In edit
        ' mode it appears at the bottom.
        If bLocked = False Then
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None
        Else
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        End If
        ' Every mode switch hides the lock label. RefreshData shows it again, after loading a
        ' note, if the period is locked.
        lblLocked.Visible = False
    End Sub
    ''' <summary>
    ''' Empties every header field and rebinds the grid through RefreshGrid with an empty key, so
    ''' the previous note's detail rows are no longer shown.
    ''' </summary>
    Private Sub ClearForm()
        'isi textbox dengan string kosong
        txtNoNota.Text = ""
        txtRef.Text = ""
        txtNamaToko.Text = ""
        txtToko.Text = ""
        dtTgl.Text = ""
        txtKet.Text = ""
        lblCetak.Text = ""
        txtUser.Text = ""
        txtKepada.Text = ""

        'clear grid
        RefreshGrid("")
    End Sub
    ''' <summary>
    ''' Loads one note header by number. If no row matches, the form is cleared instead. A null key
    ''' is treated as an empty string.
    ''' </summary>
    ''' <summary>
    ''' Writes the header; a new document also gets its input time.
    ''' </summary>
    Private Sub SimpanData()
        ' Saves the header keyed by NO_NOTA. CABANG takes the typed branch when branches are in
        ' use, otherwise the session branch sToko. TGL_INPUT is supplied through a separate
        ' delegate rather than the main field set. DataIsValid later reads it back as the
        ' reference date when an existing note is edited.
        ServiceSQL.Simpan("TKIRIMSERVICEA", "NO_NOTA", txtNoNota.Text, New Dictionary(Of String, Object) From {
            {"CABANG", If(bAdaToko, txtToko.Text, sToko)}, {"REF", txtRef.Text}, {"TGL", dtTgl.DateTime},
            {"KET", txtKet.Text}, {"USER_SERAH", txtUser.Text}, {"SUPP", txtKepada.Text}},
            Function() New Dictionary(Of String, Object) From {{"TGL_INPUT", Now}})
    End Sub
    ''' <summary>
    ''' Reads only the first matching row into the header fields. It then shows the lock label,
    ''' loads the detail grid for the same number, and enables Ubah and Hapus. Any exception is
    ''' reported in a message box, and fields already filled keep their new values.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try
            sSQL = "SELECT * FROM TKIRIMSERVICEA WHERE NO_NOTA='" & MySqlHelper.EscapeString(If(sKey, "")) & "'"
            Dim dsTemp As New DataSet
            dsTemp = GetDataSet("TKIRIMSERVICEA", sSQL)
            If dsTemp.Tables("TKIRIMSERVICEA").Rows.Count > 0 Then
                txtNoNota.Text = dsTemp.Tables("TKIRIMSERVICEA").Rows(0)("NO_NOTA").ToString
                txtRef.Text = dsTemp.Tables("TKIRIMSERVICEA").Rows(0)("REF").ToString
                txtToko.Text = dsTemp.Tables("TKIRIMSERVICEA").Rows(0)("CABANG").ToString

                ' CDate throws when TGL is null. The Catch below reports it, and the fields after
                ' this point keep their previous values.
                dtTgl.DateTime = CDate(dsTemp.Tables("TKIRIMSERVICEA").Rows(0)("TGL"))

                txtKet.Text = dsTemp.Tables("TKIRIMSERVICEA").Rows(0)("KET").ToString
                lblCetak.Text = dsTemp.Tables("TKIRIMSERVICEA").Rows(0)("ICETAK").ToString
                txtUser.Text = dsTemp.Tables("TKIRIMSERVICEA").Rows(0)("USER_SERAH").ToString
                txtKepada.Text = dsTemp.Tables("TKIRIMSERVICEA").Rows(0)("SUPP").ToString

                'tampilkan kondisi data itu Locked/tidak
                If LockTransaksi(8, txtNoNota.Text, dtTgl.DateTime, False, True) = True Then
                    lblLocked.Visible = True
                Else
                    lblLocked.Visible = False
                End If

                ' The grid is reloaded after the header so that it uses the number just read, not
                ' the one that was typed.
                RefreshGrid(txtNoNota.Text)
                ' Only these two are enabled. setTombol is not called, so the other buttons keep
                ' their current state.
                cmdUbah.Enabled = True
                cmdHapus.Enabled = True
            Else
                ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Builds a new adapter, command builder and table on every call, and binds the grid to the new
    ''' table. The parameterised NO_NOTA filter keeps the key out of the SQL text. Errors are shown
    ''' and leave the grid on its previous table.
    ''' </summary>
    Public Sub RefreshGrid(ByVal sKey As String)
        Try
            daTrading = New MySqlDataAdapter("SELECT * FROM TKIRIMSERVICEB WHERE NO_NOTA=@NO_NOTA", CN)
            daTrading.SelectCommand.Parameters.AddWithValue("@NO_NOTA", sKey)
            ' The builder has to be attached before Update is called in SaveGridData, because that
            ' call needs generated insert/update/delete commands.
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)
            grdGrid.DataSource = dtTrading
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Checks run in a fixed order: date, user, recipient, branch, future date, backdating. The
    ''' first failure shows a message, focuses its control and returns False. An exception ends at
    ''' Exit Function, which also returns False.
    ''' </summary>
    Private Function DataIsValid() As Boolean

        Try
            If dtTgl.Text = "" Then
                MsgBox("Tanggal tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                dtTgl.Focus()
                Return False
            End If

            'mesti di isi juga
            If txtUser.Text = "" Then
                MsgBox("User tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtUser.Focus()
                Return False
            ElseIf bValidFieldValue("MKARYAWAN", "KODE='" & MySqlHelper.EscapeString(txtUser.Text) & "'") = False Then
                MsgBox("Salah pengisian di kolom user.", MsgBoxStyle.Information, "Pesan")
                txtUser.Focus()
                Return False
            End If

            If txtKepada.Text = "" Then
                MsgBox("Kepada tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtKepada.Focus()
                Return False
            ElseIf bValidFieldValue("MSUPPLIER", "KODE='" & MySqlHelper.EscapeString(txtKepada.Text) & "'") = False Then
                MsgBox("Salah pengisian di kolom Kepada.", MsgBoxStyle.Information, "Pesan")
                txtKepada.Focus()
                Return False
            End If


            ' The branch is required only when branches are in use. The head-office code
            ' sTokoPusat passes without a lookup in MCABANG.
            If bAdaToko = True Then
                If txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                    txtToko.Focus()
                    Return False
                ElseIf txtToko.Text <> sTokoPusat Then
                    If bValidFieldValue("MCABANG", "KODE='" & MySqlHelper.EscapeString(txtToko.Text) & "'") = False Then
                        MsgBox("Salah pengisian di kolom cabang.", MsgBoxStyle.Information, "Pesan")
                        txtToko.Focus()
                        Return False
                    End If
                End If
            End If

            ' Compares the full date and time against Now, so any moment in the future is refused.
            If dtTgl.DateTime > Now Then
                MsgBox("Invalid Periode. Tanggal tidak bisa lebih besar dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                dtTgl.Focus()
                Return False
            End If

            ' Reads the allowed backdating days from MSYSTEM. An empty or non-numeric value makes
            ' CInt throw, which ends in the Catch and returns False. Each block lowers the setting
            ' by one before comparing. With MUNDUR_TGL = 1 the limit is 0, so any DateDiff above 0
            ' fails. With MUNDUR_TGL = 3 the limit is 2, so a DateDiff of 2 passes and 3 fails.
            Dim iHari As Integer = CInt(GetFieldValue("MSYSTEM", "", "MUNDUR_TGL", ""))
            If iHari = 1 Then
                iHari = iHari - 1
                If bEdit = False Then 'kalo baru musti periksa pake Tgl sekarang
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Date.Now) > iHari Then
                        MsgBox("Invalid Periode." & Chr(13) & Chr(10) & "Tanggal tidak bisa mundur dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    ' When editing, the allowance is counted back from the note's stored
                    ' TGL_INPUT, not from today. Reopening an old note therefore does not shift
                    ' its window.
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TKIRIMSERVICEA", "NO_NOTA='" & MySqlHelper.EscapeString(txtNoNota.Text) & "'", "TGL_INPUT", ""))) > iHari Then
                        MsgBox("Invalid Periode." & Chr(13) & Chr(10) & "Tanggal tidak bisa mundur dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                End If
            End If

            ' A setting of 1 never reaches this block, because the block above has already lowered
            ' it to 0. Settings of 0 or less skip both blocks and leave backdating unlimited.
            If iHari > 1 Then
                iHari = iHari - 1
                If bEdit = False Then 'kalo baru musti periksa pake Tgl sekarang
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Date.Now) > iHari Then
                        ' The message shows the already-lowered number. With MUNDUR_TGL = 3 it
                        ' reads H-2.
                        MsgBox("Invalid Periode." & Chr(13) & Chr(10) & "Tanggal hanya bisa mundur " & iHari & "hari (H-" & iHari & "), dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TKIRIMSERVICEA", "NO_NOTA='" & MySqlHelper.EscapeString(txtNoNota.Text) & "'", "TGL_INPUT", ""))) > iHari Then
                        MsgBox("Invalid Periode." & Chr(13) & Chr(10) & "Tanggal hanya bisa mundur " & iHari & "hari (H-" & iHari & "), dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                End If
            End If

            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' Cancels the current entry. When Simpan is enabled there are unsaved changes, so the user is
    ''' asked first. Both branches then release the record lock, return to browse mode, clear the
    ''' form and re-enable navigation.
    ''' </summary>
    Private Sub Batal()
        If cmdSimpan.Enabled = True Then
            If MsgBox("Data belum tersimpan." & Chr(13) & Chr(10) & "Apakah perubahan data ingin dibatalkan?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                ' UNLOCKED has to run before ClearForm, because it reads the note number that
                ' ClearForm erases.
                UNLOCKED(ModuleProject.eJTrans.KirimService, txtNoNota.Text)
                LockedControl(False)
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
                cmdPrev.Enabled = True
                cmdNext.Enabled = True
            End If
        Else
            UNLOCKED(ModuleProject.eJTrans.KirimService, txtNoNota.Text)
            LockedControl(False)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
            cmdPrev.Enabled = True
            cmdNext.Enabled = True
        End If
    End Sub

    'EVENT KEY DOWN
    Private Sub txtNO_NOTA_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNoNota.KeyDown
        ' Enter (key code 13) moves to the next field, so the header can be filled from the
        ' keyboard.
        If e.KeyCode = 13 Then
            txtRef.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Enter skips the branch field when branches are not in use, since Load hides it. Escape (27)
    ''' cancels the entry.
    ''' </summary>
    Private Sub txtRef_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRef.KeyDown
        If e.KeyCode = 13 Then
            If bAdaToko = True Then
                txtToko.Focus()
            Else
                dtTgl.Focus()
            End If

        ElseIf e.KeyCode = 27 Then
            Batal()
        End If
    End Sub
    ''' <summary>
    ''' F1 always opens the branch list. Enter opens it only while the field is empty, and otherwise
    ''' moves on to the date. Index 1 of sValues matches KODE, the second column of the prompt
    ''' query.
    ''' </summary>
    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            'prompt
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", _
            "MCABANG", {"Nama", "Kode", "Alamat"}, _
            False, _
            {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = 13 Then
            If txtToko.Text = "" Then
                'prompt
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", _
                "MCABANG", {"Nama", "Kode", "Alamat"}, _
                False, _
                {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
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
    ''' Enter goes on to the user field. The arrow keys are swallowed so they cannot step the date
    ''' value.
    ''' </summary>
    Private Sub dtTgl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = 13 Then
            txtUser.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True 'supaya tdk bisa merubah juga
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True 'supaya tdk bisa merubah juga
        End If
    End Sub
    ''' <summary>
    ''' Enter opens the employee list when the code is empty or not found in MKARYAWAN, and
    ''' otherwise moves on to the recipient. Picking from the list does not move focus, so a second
    ''' Enter is needed to continue.
    ''' </summary>
    Private Sub txtTipeBayar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtUser.KeyDown
        If e.KeyCode = 13 Then
            If txtUser.Text = "" Or bValidFieldValue("MKARYAWAN", "KODE='" & MySqlHelper.EscapeString(txtUser.Text) & "'") = False Then
                'prompt
                If ShowPrompt("Prompt User", "SELECT NAMA,KODE,AL1 FROM MKARYAWAN", _
                "MKARYAWAN", {"Nama", "Kode", "Alamat"}, _
                False, _
                {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                    txtUser.Text = sValues(1)
                End If
            Else
                txtKepada.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            'prompt
            If ShowPrompt("Prompt User", "SELECT NAMA,KODE,AL1 FROM MKARYAWAN", _
            "MKARYAWAN", {"Nama", "Kode", "Alamat"}, _
            False, _
            {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtUser.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub
    ''' <summary>
    ''' The lookup button opens the same employee list as F1 and puts the chosen KODE into the
    ''' field.
    ''' </summary>
    Private Sub txtTipeBayar_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtUser.ButtonClick
        If ShowPrompt("Prompt User", "SELECT NAMA,KODE,AL1 FROM MKARYAWAN", _
            "MKARYAWAN", {"Nama", "Kode", "Alamat"}, _
            False, _
            {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtUser.Text = sValues(1)
        End If
    End Sub
    ''' <summary>
    ''' Runs on every change to the code, including loads from RefreshData, so the name beside it
    ''' always follows the code shown.
    ''' </summary>
    Private Sub txtTipeBayar_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtUser.EditValueChanged
        txtNamaUser.Text = GetFieldValue("MKARYAWAN", "KODE='" & MySqlHelper.EscapeString(txtUser.Text) & "'", "NAMA", "").ToString
    End Sub
    ''' <summary>
    ''' Ctrl combinations and Enter do nothing here, so the remark field can be typed freely. Only
    ''' Escape cancels.
    ''' </summary>
    Private Sub txtKet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKet.KeyDown
        If e.Control Then
        Else
            If e.KeyCode = 13 Then
            ElseIf e.KeyCode = Keys.Escape Then
                Batal()
            End If
        End If
    End Sub

    'LOAD, CLOSE, RESIZE FORM
    Private Sub frmKirimService_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Each time the form is activated, focus returns to the add button.
        cmdTambah.Focus()
    End Sub
    Private Sub frmKirimService_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Releases the record lock taken by cmdUbah_Click, whichever way the form is closed.
        UNLOCKED(ModuleProject.eJTrans.KirimService, txtNoNota.Text)
    End Sub
    Private Sub frmKirimService_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'F4 untuk tambah data baru
        'F5 untuk ubah data
        'F6 untuk hapus data
        'F7 untuk tampilkan tabel
        'F8 untuk cetak data
        'esc untuk keluar form dan membatalkan perubahan

        If e.KeyCode = Keys.Escape Then
            If PanelCetak.Visible = True Then
                PanelCetak.Visible = False
            ElseIf cmdTambah.Enabled = True Then
                Me.Close()
            ElseIf cmdCetak.Enabled = True Then
                Batal()
                cmdCetak.Enabled = False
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
        ElseIf e.Control And e.KeyCode = Keys.Right Then
            If cmdNext.Enabled Then cmdNext.PerformClick()
        ElseIf e.Control And e.KeyCode = Keys.Left Then
            If cmdPrev.Enabled Then cmdPrev.PerformClick()
        End If
    End Sub
    Private Sub frmKirimService_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The form opens in browse mode. Printing stays off until a note is loaded from the table
        ' list or saved.
        LockedControl(False)
        cmdTambah.Focus()
        'standar toolbar
        SetIconToolbar()
        setTombol(True)
        cmdCetak.Enabled = False

        ' The branch controls are hidden first and shown only when branches are in use. The Enter
        ' chain in txtRef_KeyDown skips them on the same condition.
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        If bAdaToko = True Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
    End Sub
    Private Sub frmKirimService_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Panels and grid are sized from the form's current size with fixed margins, so they
        ' follow the window when it is resized.
        PanelControl1.Width = Me.Width - 20
        PanelControl1.Height = Me.Height - PanelControl2.Height - 20
        grdGrid.Height = Me.Height - 245
    End Sub

    'EVENT BUTTON TOOLBAR
    Private Sub cmdTambah_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        ' Requires input permission for TS3. It then disables every other action, including
        ' navigation, until the new note is saved or cancelled.
        If cekPermission(iLevelUser, "TS3", BELREVEX.CELLULAR.eTipeProses.Input, "") = False Then Exit Sub

        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdCetak.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False

        LockedControl(True)
        ' The branch can be chosen only on a new note. cmdUbah_Click disables it, so a saved note
        ' keeps its branch.
        txtToko.Enabled = True
        ClearForm()
        bEdit = False

        'Langsung muncul no faktur dari sini
        dtTgl.DateTime = Now
        ' A new note starts with a print count of 0.
        lblCetak.Text = "0"
        txtNoNota.Text = GetAutoNumber(ModuleProject.eJTrans.KirimService, dtTgl.DateTime, "").ToString

        txtRef.Focus()
    End Sub
    Private Sub cmdBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        setTombol(True)
        ClearForm()
        cmdTambah.Focus()
    End Sub
    Private Sub cmdKeluar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        ' Simpan being enabled means there are unsaved changes, so closing asks for confirmation
        ' first.
        If cmdSimpan.Enabled = True Then
            If MsgBox("Data belum tersimpan." & Chr(13) & Chr(10) & "Apakah anda tetap ingin menutup form ini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub
    Private Sub cmdUbah_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUbah.Click
        ' The checks run in order: period lock, edit permission, then the record lock. If another
        ' session already holds the note (bFakturLocked True), the click ends without a message.
        ' The lock taken here is released by Simpan, Batal or closing the form.
        If LockTransaksi(8, txtNoNota.Text, dtTgl.DateTime, True, False) = True Then Exit Sub
        If cekPermission(iLevelUser, "TS3", BELREVEX.CELLULAR.eTipeProses.Edit, "") = False Then Exit Sub
        If bFakturLocked(ModuleProject.eJTrans.KirimService, txtNoNota.Text) = False Then
            LOCKED(ModuleProject.eJTrans.KirimService, txtNoNota.Text)
        Else
            Exit Sub
        End If

        setTombol(False)
        bEdit = True
        cmdCetak.Enabled = False
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        txtNoNota.Enabled = False
        cmdTabel.Enabled = False

        cmdPrev.Enabled = False
        cmdNext.Enabled = False

        LockedControl(True)
        ' The branch cannot be changed while editing. Only new notes can set it.
        txtToko.Enabled = False
        dtTgl.Focus()
    End Sub
    ''' <summary>
    ''' Validates and saves the header only; detail rows have already been written row by row
    ''' through SaveGridData. The lock is then released and the buttons are set back one by one
    ''' rather than through setTombol.
    ''' </summary>
    Private Sub cmdSimpan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click

        If DataIsValid() = False Then Exit Sub
        Call SimpanData()

        UNLOCKED(ModuleProject.eJTrans.KirimService, txtNoNota.Text)
        cmdSimpan.Enabled = False
        cmdCetak.Enabled = True
        cmdTambah.Enabled = True
        cmdTabel.Enabled = True
        cmdHapus.Enabled = True

        cmdPrev.Enabled = True
        cmdNext.Enabled = True

        LockedControl(False)
        cmdCetak.Focus()

    End Sub
    ''' <summary>
    ''' Lists notes with the number of detail serials in each. Because of the INNER JOIN, a note
    ''' with no detail rows does not appear. BUKTI is the note number, so sValues(0) is passed to
    ''' RefreshData.
    ''' </summary>
    Private Sub cmdTabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTabel.Click
        sSQL = "SELECT A.NO_NOTA AS BUKTI,A.REF,A.TGL,COUNT(B.SN) AS TOTAL,A.KET,A.ICETAK "
        sSQL = sSQL & "FROM TKIRIMSERVICEA A INNER JOIN TKIRIMSERVICEB B ON A.NO_NOTA=B.NO_NOTA "
        sSQL = sSQL & "GROUP BY A.NO_NOTA,A.REF,A.TGL,A.KET,A.ICETAK "
        If ShowPrompt("Prompt Service", sSQL, _
        "TKIRIMSERVICEA", {"No Kirim", "Ref", "Tanggal", "Total", "Keterangan", "Cetak"}, _
        True, _
        {"BUKTI DESC"}, {150, 200, 100, 100, 200, 60}, {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            RefreshData(sValues(0))
            cmdCetak.Enabled = True
            cmdTambah.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Checks the period lock and delete permission. A header is refused while any TKIRIMSERVICEB
    ''' row still uses its number, so the details must be removed first. The delete runs directly
    ''' and the form returns to browse mode.
    ''' </summary>
    Private Sub cmdHapus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHapus.Click

        If LockTransaksi(8, txtNoNota.Text, dtTgl.DateTime, True, False) = True Then Exit Sub
        If cekPermission(iLevelUser, "TS3", BELREVEX.CELLULAR.eTipeProses.Hapus, "") = False Then Exit Sub

        If bValidFieldValue("TKIRIMSERVICEB", "NO_NOTA='" & MySqlHelper.EscapeString(txtNoNota.Text) & "'") = True Then
            MsgBox("Hapus Detil Sevice dahulu.", MsgBoxStyle.Information, "Pesan")
            Exit Sub
        End If

        sSQL = "DELETE FROM TKIRIMSERVICEA WHERE NO_NOTA='" & MySqlHelper.EscapeString(txtNoNota.Text) & "'"
        ExecuteSQL(sSQL)
        LockedControl(False)
        setTombol(True)
        ClearForm()
        cmdTambah.Focus()
    End Sub
    Private Sub cmdCetak_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCetak.Click

        If cekPermission(iLevelUser, "TS3", BELREVEX.CELLULAR.eTipeProses.Cetak, "") = False Then Exit Sub
        ' Printing needs at least one detail row. Otherwise the print panel is shown in the middle
        ' of the form, with the second print button focused.
        If GridView1.RowCount < 1 Then
            MsgBox("Tidak ada detil yang bisa di cetak.", MsgBoxStyle.Information, "Message")
            Exit Sub
        Else
            panelMedia.Visible = True
            ' Centres the panel. With a form 800 wide and a panel 300 wide, X = 400 - 150 = 250.
            PanelCetak.Location = New System.Drawing.Point(CInt((Me.Width / 2) - (PanelCetak.Width / 2)), CInt((Me.Height / 2) - (PanelCetak.Height / 2)))
            PanelCetak.Visible = True
            SimpleButton2.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Deletes the focused detail row after the user confirms by serial number. Nothing happens
    ''' when the view counts one row or fewer, or when the new-item row is focused.
    ''' </summary>
    Private Sub DeleteGrid()
        If GridView1.RowCount <= 1 Then Exit Sub
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        If MsgBox("Apakah anda yakin ingin menghapus IMEI '" & GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "SN").ToString & "' ini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") <> MsgBoxResult.Yes Then Exit Sub

        Dim sSN As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "SN").ToString
        ' Reads the serial's current INPOS from STATUS_SERVICE to compare it with the value stored
        ' in this detail row.
        Dim sInposLast As String = GetFieldValue("STATUS_SERVICE", "SN='" & MySqlHelper.EscapeString(sSN) & "'", "INPOS", "").ToString

        ' If the values differ, the serial's status has moved on since this row was written. The
        ' row is then not deleted; StatusService is called for the serial instead.
        If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "INPOS").ToString <> sInposLast Then
            'status imei sdh dirubah lebih dari 1 kali, maka hanya admin yg bisa mengaturnya.
            Call StatusService(sSN)
            Exit Sub
        End If

        ' Deletes by RECNUM, so only this one detail row goes. The serial's status is then
        ' recalculated and the grid reloaded.
        sSQL = "DELETE FROM TKIRIMSERVICEB WHERE RECNUM=" & CInt(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM")) & ""
        ExecuteSQL(sSQL)
        UpdateStatusAkhirService(sSN)

        RefreshGrid(txtNoNota.Text)
    End Sub
    ''' <summary>
    ''' Sets TOTAL on the focused row to HARGA × QTY; for example, 2500 × 4 gives 10000. A null or
    ''' non-numeric cell makes CDbl throw, and the message box is shown.
    ''' </summary>
    Private Sub HitTotalGrid()
        Try
            Dim dTotal As Double
            dTotal = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")) * CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"))
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, "TOTAL", dTotal)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub GridView1_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GridView1.FocusedColumnChanged
        ' Errors are swallowed here. On leaving the NAMA column with it empty, frmServiceInput
        ' opens modally. The record number is empty for the new-item row and the row's RECNUM
        ' otherwise.
        On Error Resume Next

        Select Case e.PrevFocusedColumn.FieldName
            Case "NAMA"
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString = "" Then
                    If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then
                        sRecordNumber = ""
                    Else
                        sRecordNumber = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
                    End If
                    frmServiceInput.ShowDialog()
                    grdGrid.Focus()
                End If
        End Select
    End Sub
    Private Sub GridView1_InvalidRowException(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles GridView1.InvalidRowException
        ' Suppresses the grid's own error dialog when ValidateRow marks a row invalid, because
        ' ValidateRow has already shown its own message.
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub
    Private Sub GridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown

        ' Delete removes the focused row through DeleteGrid. Escape leaves the grid for the remark
        ' field when no cell is being edited, and always drops the uncommitted changes of the
        ' current row.
        If GridView1.RowCount <= 0 Then Exit Sub

        If e.KeyCode = Keys.Delete Then
            Call DeleteGrid()
        ElseIf e.KeyCode = Keys.Escape Then
            If GridView1.IsEditing = False Then
                txtKet.Focus()
            End If
            GridView1.CancelUpdateCurrentRow()
        End If
    End Sub
    ''' <summary>
    ''' Validation order: the header must exist before any detail row can reference its number, so
    ''' it is checked and saved first. Then the bPromptGrid flag is consumed, or NAMA is required
    ''' and TOTAL is recalculated.
    ''' </summary>
    Private Sub GridView1_ValidateRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles GridView1.ValidateRow
        'Periksa Apakah Faktur sudah ada
        If bValidFieldValue("TKIRIMSERVICEA", "NO_NOTA='" & MySqlHelper.EscapeString(txtNoNota.Text) & "'") = False Then
            'Periksa Terlebih dahulu Datanya 
            If DataIsValid() = False Then e.Valid = False : Exit Sub
            Call SimpanData()
        End If

        Dim view As DevExpress.XtraGrid.Views.Base.ColumnView = CType(sender, DevExpress.XtraGrid.Views.Base.ColumnView)
        If bPromptGrid = True Then
            bPromptGrid = False
            e.Valid = False
        Else
            ' The loop acts only when it reaches the NAMA column, so it runs the empty-name check
            ' once per validation. A DBNull or blank NAMA rejects the row and moves focus to that
            ' column.
            For Each col As DevExpress.XtraGrid.Columns.GridColumn In GridView1.Columns
                Select Case col.FieldName
                    Case "NAMA"
                        If IsDBNull(view.GetRowCellValue(e.RowHandle, "NAMA")) = True Or _
                        view.GetRowCellValue(e.RowHandle, "NAMA").ToString = "" Then
                            e.Valid = False
                            MsgBox("Barang tidak boleh kosong.", MsgBoxStyle.Information, "Message")
                            GridView1.FocusedColumn = GridView1.Columns("NAMA")
                            Exit Sub
                        End If
                End Select
            Next
            HitTotalGrid()
        End If
    End Sub
    Private Sub GridView1_RowUpdated(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView1.RowUpdated
        ' Runs after the grid accepts a row, so each row is saved to the database at once instead
        ' of waiting for Simpan.
        SaveGridData()
    End Sub
    ''' <summary>
    ''' Closes the active editor and commits the focused row, then writes every changed row of
    ''' dtTrading through the adapter. The grid is reloaded afterwards so values set by the database
    ''' appear. An exception skips the reload and is shown in a message box.
    ''' </summary>
    Private Sub SaveGridData()
        Try
            Dim View As DevExpress.XtraGrid.Views.Base.ColumnView = CType(grdGrid.FocusedView, DevExpress.XtraGrid.Views.Base.ColumnView)
            View.CloseEditor()
            If View.UpdateCurrentRow() = True Then
                Dim cmdB As New MySqlCommandBuilder(daTrading)
                daTrading.UpdateCommand = cmdB.GetUpdateCommand
                daTrading.Update(dtTrading)
            End If
            RefreshGrid(txtNoNota.Text)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Lists purchase invoices of the focused row's supplier that still have a balance: SISA =
    ''' (NETTO - DISC) - BAYAR + BIAYA. For example, NETTO 1,000,000 with DISC 50,000 and BAYAR
    ''' 900,000 leaves 50,000 and is listed; with BAYAR 950,000 the SISA is 0 and it is left out.
    ''' </summary>
    Private Sub PromptFaktur()
        'ambil no faktur, nominal, sisa pemb,sisa bayar
        sSQL = "SELECT *,(TB1.NETTO - TB1.DISC) - TB1.BAYAR + TB1.BIAYA AS SISA FROM (" & Chr(13) & Chr(10)
        sSQL = sSQL & "SELECT TBA.NO_FAKTUR,TBA.NETTO,SUM(TBA.DISC) AS DISC,SUM(BAYAR) AS BAYAR,SUM(BIAYA) AS BIAYA FROM (" & Chr(13) & Chr(10)
        ' The LEFT JOIN with IFNULL counts invoices that have no matching detail rows as zero
        ' discount, payment and cost, so they still appear. The branch filter is added only when
        ' branches are in use.
        sSQL = sSQL & "SELECT A.NO_FAKTUR,A.NETTO,IFNULL(B.DISC,0) AS DISC,IFNULL(B.BAYAR,0) AS BAYAR,IFNULL(B.BIAYA,0) AS BIAYA FROM TBELIA A LEFT JOIN TKIRIMSERVICEB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bAdaToko = False, "", "A.TOKO='" & MySqlHelper.EscapeString(If(sToko, "")) & "' AND") & " A.SUPP='" & MySqlHelper.EscapeString(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SUPP")).ToString) & "'" & Chr(13) & Chr(10)
        sSQL = sSQL & ") TBA GROUP BY TBA.NO_FAKTUR,TBA.NETTO" & Chr(13) & Chr(10)
        sSQL = sSQL & ") TB1 WHERE ((TB1.NETTO - TB1.DISC) - TB1.BAYAR + TB1.BIAYA) > 0" & Chr(13) & Chr(10)

        If ShowPrompt("Prompt Faktur", sSQL, _
        "TBELIA", {"No. Faktur", "Saldo Hutang", "Potongan", "Pembayaran", "Biaya", "Sisa"}, _
        False, _
        {"NO_FAKTUR"}, {150, 100, 100, 100, 100, 100}, {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            ' bPromptGrid is set before the cells change, so the ValidateRow raised by these edits
            ' consumes the flag instead of running the NAMA check.
            bPromptGrid = True
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                bPromptGrid = True
                ' A new-item row is first turned into a real row, so the values are set on a row
                ' that UpdateCurrentRow can commit.
                GridView1.AddNewRow()
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NO_FAKTUR"), sValues(0))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SALDO"), sValues(1))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("DISC"), 0)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("BAYAR"), 0)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("BIAYA"), 0)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TOTAL"), "0")
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NO_NOTA"), txtNoNota.Text)
                bPromptGrid = True
                GridView1.UpdateCurrentRow()
            Else
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NO_FAKTUR"), sValues(0))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SALDO"), sValues(1))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("DISC"), 0)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("BAYAR"), 0)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("BIAYA"), 0)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TOTAL"), "0")
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NO_NOTA"), txtNoNota.Text)
            End If
            GridView1.FocusedColumn = GridView1.Columns("NO_FAKTUR")
            bPromptGrid = False
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as PromptFaktur, filled from the supplier list. The chosen values go into SUPP
    ''' and NAMA, and the note number goes into NO_NOTA.
    ''' </summary>
    Private Sub PromptSupp()
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", _
        "MSUPPLIER", {"Nama", "Kode", "Alamat"}, _
        False, _
        {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            bPromptGrid = True
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                bPromptGrid = True
                GridView1.AddNewRow()
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SUPP"), sValues(1))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NAMA"), sValues(2))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NO_NOTA"), txtNoNota.Text)
                bPromptGrid = True
                GridView1.UpdateCurrentRow()
            Else
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SUPP"), sValues(1))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NAMA"), sValues(2))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NO_NOTA"), txtNoNota.Text)
            End If
            GridView1.FocusedColumn = GridView1.Columns("NAMA")
            bPromptGrid = False
        End If
    End Sub
    Private Sub reLookFaktur_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
        frmPembayaranDetil.ShowDialog()
        grdGrid.Focus()
    End Sub
    ''' <summary>
    ''' F1 and Enter open the payment detail dialog. Focus returns to the grid after any key.
    ''' </summary>
    Private Sub reLookFaktur_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.F1 Then
            frmPembayaranDetil.ShowDialog()
        ElseIf e.KeyCode = 13 Then
            frmPembayaranDetil.ShowDialog()
        End If
        grdGrid.Focus()
    End Sub
    ''' <summary>
    ''' Prints the note to the screen. Both print buttons build the same nine name/value pairs.
    ''' Indexes 0-4 carry the company name from MSYSTEM and the store attributes; indexes 5-8 carry
    ''' the recipient supplier's name, address and phone. The report is filtered on NO_NOTA.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        'layar 
        Dim sNo_Nota As String = txtNoNota.Text
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()
        ' Lets the hidden panel repaint before the report work blocks the interface.
        Application.DoEvents()

        ' Arrays declared with upper bound 8 hold nine entries, 0 to 8. Each sSavePath name is
        ' paired with the sSaveValue at the same index.
        Dim sSavePath(8) As String
        Dim sSaveValue(8) As String

        'Data Toko
        sSavePath(0) = "NamaPerusahaan"
        sSavePath(1) = "AL1"
        sSavePath(2) = "AL2"
        sSavePath(3) = "Telp"
        sSavePath(4) = "Fax"
        sSavePath(5) = "nKepada"
        sSavePath(6) = "nAL1"
        sSavePath(7) = "nAL2"
        sSavePath(8) = "nTelp"

        sSaveValue(0) = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString
        sSaveValue(1) = AttributToko.sAlamat1
        sSaveValue(2) = AttributToko.sAlamat2
        sSaveValue(3) = AttributToko.sTelp
        sSaveValue(4) = AttributToko.sFax

        ' The recipient name comes from the label that txtKepada_EditValueChanged fills, not from
        ' a new lookup.
        sSaveValue(5) = txtNamaKepada.Text
        sSaveValue(6) = GetFieldValue("MSUPPLIER", "KODE='" & MySqlHelper.EscapeString(txtKepada.Text) & "'", "AL1", "").ToString
        sSaveValue(7) = GetFieldValue("MSUPPLIER", "KODE='" & MySqlHelper.EscapeString(txtKepada.Text) & "'", "AL2", "").ToString
        sSaveValue(8) = GetFieldValue("MSUPPLIER", "KODE='" & MySqlHelper.EscapeString(txtKepada.Text) & "'", "TELP", "").ToString

        ShowReportRibbon(Application.StartupPath & "\Report\FKirimService.repx", "[NO_NOTA] = '" & sNo_Nota & "'", sSavePath, sSaveValue, "Print Bukti Pengeluaran", False, True, "", "", _
                        Nothing, Nothing, ModuleProject.eJTrans.KirimService, txtNoNota.Text, False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)

        ' After the report call the note is reloaded, so lblCetak shows the stored ICETAK again.
        bPrint = False
        RefreshData(txtNoNota.Text)
    End Sub
    ''' <summary>
    ''' Same as SimpleButton1_Click, except for the report title and the sixth argument to
    ''' ShowReportRibbon, which is True here. The print panel focuses this button by default.
    ''' </summary>
    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Dim sNo_Nota As String = txtNoNota.Text
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()
        Application.DoEvents()

        Dim sSavePath(8) As String
        Dim sSaveValue(8) As String

        'Data Toko
        sSavePath(0) = "NamaPerusahaan"
        sSavePath(1) = "AL1"
        sSavePath(2) = "AL2"
        sSavePath(3) = "Telp"
        sSavePath(4) = "Fax"
        sSavePath(5) = "nKepada"
        sSavePath(6) = "nAL1"
        sSavePath(7) = "nAL2"
        sSavePath(8) = "nTelp"

        sSaveValue(0) = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString
        sSaveValue(1) = AttributToko.sAlamat1
        sSaveValue(2) = AttributToko.sAlamat2
        sSaveValue(3) = AttributToko.sTelp
        sSaveValue(4) = AttributToko.sFax

        sSaveValue(5) = txtNamaKepada.Text
        sSaveValue(6) = GetFieldValue("MSUPPLIER", "KODE='" & MySqlHelper.EscapeString(txtKepada.Text) & "'", "AL1", "").ToString
        sSaveValue(7) = GetFieldValue("MSUPPLIER", "KODE='" & MySqlHelper.EscapeString(txtKepada.Text) & "'", "AL2", "").ToString
        sSaveValue(8) = GetFieldValue("MSUPPLIER", "KODE='" & MySqlHelper.EscapeString(txtKepada.Text) & "'", "TELP", "").ToString

        ShowReportRibbon(Application.StartupPath & "\Report\FKirimService.repx", "[NO_NOTA] = '" & sNo_Nota & "'", sSavePath, sSaveValue, "Print Form Service", True, True, "", "", _
                        Nothing, Nothing, ModuleProject.eJTrans.KirimService, txtNoNota.Text, False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)

        bPrint = False
        RefreshData(txtNoNota.Text)
    End Sub

    ''' <summary>
    ''' The lookup button opens the same branch list as F1 and Enter.
    ''' </summary>
    Private Sub txtToko_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        'prompt
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", _
        "MCABANG", {"Nama", "Kode", "Alamat"}, _
        False, _
        {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtToko.Text = sValues(1)
        End If
    End Sub
    Private Sub txtToko_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtToko.EditValueChanged
        ' The branch name is looked up on every change to the branch code.
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & MySqlHelper.EscapeString(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub repDelete_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
        ' The grid's delete button goes through the same confirmation and status check as the
        ' Delete key.
        Call DeleteGrid()
    End Sub
    Private Sub cmdNext_Click(sender As System.Object, e As System.EventArgs) Handles cmdNext.Click
        ' True asks for the next note and False for the previous one. An empty result means there
        ' is no neighbour, and the form is left unchanged.
        Dim sKode As String = GetFakturFromNavigation(ModuleProject.Trans.TKIRIMSERVICEA, txtNoNota.Text, True)
        If sKode <> "" Then
            bDariNavigasi = True
            Call RefreshData(sKode)
            bDariNavigasi = False
        End If
    End Sub
    Private Sub cmdPrev_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrev.Click
        Dim sKode As String = GetFakturFromNavigation(ModuleProject.Trans.TKIRIMSERVICEA, txtNoNota.Text, False)
        If sKode <> "" Then
            bDariNavigasi = True
            Call RefreshData(sKode)
            bDariNavigasi = False
        End If
    End Sub

    ''' <summary>
    ''' Numbers the ROW_NO column from the list position: index 0 shows "1.", index 4 shows "5.". A
    ''' negative index (a row not in the list) shows the current row count instead.
    ''' </summary>
    Private Sub GridView1_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Dim column As DevExpress.XtraGrid.Columns.GridColumn = e.Column
        If column.Name = "ROW_NO" Then
            If e.ListSourceRowIndex >= 0 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
            Else
                e.DisplayText = GridView1.RowCount.ToString() & "."
            End If
        End If
    End Sub

    Private Sub repImei_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repImei.ButtonClick
        ' Tells the input dialog which detail row to open: an empty record number for the new-item
        ' row, otherwise the row's RECNUM. The dialog is modal, and focus returns to the grid.
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then
            frmKirimServiceInput.sRecnum = ""
        Else
            frmKirimServiceInput.sRecnum = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
        End If
        frmKirimServiceInput.ShowDialog()
        grdGrid.Focus()
    End Sub

    ''' <summary>
    ''' F1 and Enter both open the serial input dialog the same way the cell button does. Focus
    ''' returns to the grid after any key.
    ''' </summary>
    Private Sub repImei_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles repImei.KeyDown
        If e.KeyCode = Keys.F1 Then
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then
                frmKirimServiceInput.sRecnum = ""
            Else
                frmKirimServiceInput.sRecnum = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
            End If
            frmKirimServiceInput.ShowDialog()
        ElseIf e.KeyCode = 13 Then
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then
                frmKirimServiceInput.sRecnum = ""
            Else
                frmKirimServiceInput.sRecnum = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
            End If
            frmKirimServiceInput.ShowDialog()
        End If
        grdGrid.Focus()
    End Sub

    Private Sub txtKepada_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKepada.ButtonClick
        ' The lookup button picks the recipient from the supplier master and stores its KODE.
        If ShowPrompt("Prompt Reimbusment", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", _
    "MSUPPLIER", {"Nama", "Kode", "Alamat"}, _
    False, _
    {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtKepada.Text = sValues(1)
        End If
    End Sub

    Private Sub txtKepada_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtKepada.EditValueChanged
        ' The recipient name follows every change to the code. The print handlers read this label.
        txtNamaKepada.Text = GetFieldValue("MSUPPLIER", "KODE='" & MySqlHelper.EscapeString(txtKepada.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKepada_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtKepada.KeyDown
        ' When the code is blank or unknown, Enter opens the supplier list. Otherwise it validates
        ' the whole header, saves it, and moves into the grid at index 1, the second visible
        ' column. Detail entry therefore always starts with a saved header.
        If e.KeyCode = 13 Then
            If txtKepada.Text = "" Or bValidFieldValue("MSUPPLIER", "KODE='" & MySqlHelper.EscapeString(txtKepada.Text) & "'") = False Then
                'prompt
                If ShowPrompt("Prompt Reimbusment", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", _
                "MSUPPLIER", {"Nama", "Kode", "Alamat"}, _
                False, _
                {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                    txtKepada.Text = sValues(1)
                End If
            Else
                If DataIsValid() = False Then Exit Sub
                Call SimpanData()
                RefreshGrid(txtNoNota.Text)
                GridView1.RefreshData()
                grdGrid.Focus()
                GridView1.FocusedColumn = GridView1.VisibleColumns(1)
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            'prompt
            If ShowPrompt("Prompt Reimbusment", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", _
            "MSUPPLIER", {"Nama", "Kode", "Alamat"}, _
            False, _
            {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtKepada.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            ' Escape cancels the entry through Batal, the same as in the other header fields.
            Batal()
        End If
    End Sub
End Class
