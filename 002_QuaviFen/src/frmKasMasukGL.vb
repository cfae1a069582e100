' Maintains cash-receipt vouchers: one header row in TKASA with JKAS 'M' and detail lines in
' TKASB, which GridView1 shows. The toolbar switches the form between a browse state and an edit
' state through setTombol and LockedControl. cmdTambah builds the next KD-year/month-sequence
' number, and cmdTabel or the navigation buttons load a stored voucher through RefreshData.
' cmdUbah and cmdHapus first pass LockTransaksi, cekPermission and the per-voucher lock.
' SimpanData writes the header after DataIsValid, triggered by the save button, by Enter on the
' payment-type or employee field, or by CekHeader or ValidateRow just before a detail line is
' added; lines come from the frmKasInput dialog or the grid, and grid edits go back to TKASB
' through the adapter that RefreshGrid rebuilds on every reload. The voucher lock taken by cmdUbah
' is released by Batal, cmdSimpan and FormClosing, and the two buttons on PanelCetak run the same
' report with the voucher total written out by TERBILANG.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports BELREVEX.CELLULAR
Public Class frmKasMasukGL
    Dim bDariNavigasi As Boolean = False
    ''' <summary>
    ''' False after cmdTambah and True after cmdUbah. DataIsValid reads it to choose the reference
    ''' for the back-dating limit: today for a new voucher, or the stored TGL_INPUT for an edited
    ''' one.
    ''' </summary>
    Dim bEdit As Boolean = False

    ''' <summary>
    ''' The detail table, its adapter and its command builder are replaced together on each
    ''' RefreshGrid, so daTrading always selects the TKASB rows of the voucher now shown, and
    ''' SaveGridData writes dtTrading back through it.
    ''' </summary>
    Dim dtTrading As DataTable
    Dim daTrading As MySql.Data.MySqlClient.MySqlDataAdapter
    Dim cbTrading As MySql.Data.MySqlClient.MySqlCommandBuilder
    ''' <summary>
    ''' A one-shot flag: when True, the next ValidateRow rejects the row and sets the flag back to
    ''' False.
    ''' </summary>
    Dim bPromptGrid As Boolean = False
    Dim bPrint As Boolean = False

    ''' <summary>
    ''' Every toolbar button takes its image from the main form's shared image list, using indexes 1
    ''' to 7 in toolbar order.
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
    ''' True gives the browse state: add and list are on, and edit, delete and save are off. False
    ''' gives the reverse. Several callers then adjust single buttons (print, navigation) after this
    ''' call.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
    End Sub
    ''' <summary>
    ''' True opens the header editors and the grid for input and shows the lookup buttons; False
    ''' makes them read-only and hides the buttons. The voucher number and branch name stay
    ''' read-only in both cases, because they are generated or looked up.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtFaktur.Properties.ReadOnly = True
        txtRef.Properties.ReadOnly = Not bLocked
        txtToko.Properties.ReadOnly = Not bLocked
        txtToko.Properties.Buttons(0).Visible = bLocked
        txtNamaToko.Properties.ReadOnly = True
        dtTgl.Properties.ReadOnly = Not bLocked
        txtTipeBayar.Properties.ReadOnly = Not bLocked
        txtTipeBayar.Properties.Buttons(0).Visible = bLocked

        txtKaryawan.Properties.ReadOnly = Not bLocked
        txtKaryawan.Properties.Buttons(0).Visible = bLocked

        '' Grid
        Dim bAllowEdit As Boolean = bLocked
        ' All grid columns get the same AllowEdit value, so per-column differences are not kept
        ' across a lock change.
        For iCounter As Integer = 0 To GridView1.Columns.Count - 1
            GridView1.Columns(iCounter).OptionsColumn.AllowEdit = bAllowEdit
        Next
        ' The new-item row is shown at the bottom only while editing, so new detail lines can be
        ' added only in the edit state.
        If  bLocked=False Then
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None
        Else
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        End If
        ' Always hidden here. RefreshData sets it again after its own LockTransaksi check, so that
        ' check must run after any call to this method.
        lblLocked.Visible = False
    End Sub
    ''' <summary>
    ''' Empties the header fields and rebinds the grid through RefreshGrid with an empty key instead
    ''' of clearing the DataSource, so the grid stays bound to a table with the TKASB columns.
    ''' </summary>
    Private Sub ClearForm()
        txtFaktur.Text = ""
        txtRef.Text = ""
        txtNamaToko.Text = ""
        txtToko.Text = ""
        dtTgl.Text = ""
        lblCetak.Text = ""
        txtTipeBayar.Text = ""
        txtKaryawan.Text = ""
        RefreshGrid("")
    End Sub
    ''' <summary>
    ''' Escapes a value for use inside a quoted MySQL string literal; Nothing is treated as an empty
    ''' string. It is used wherever this form concatenates user text into SQL rather than passing a
    ''' parameter.
    ''' </summary>
    Private Function SqlStr(ByVal sValue As String) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(sValue, ""))
    End Function
    ''' <summary>
    ''' Loads the TKASA header for the given voucher number into the header fields, then reloads its
    ''' TKASB lines and enables edit and delete. When no header matches, the form is cleared
    ''' instead. Any exception, including a TGL that cannot be converted to a date, ends in an error
    ''' message box.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try
            sSQL = "SELECT * FROM TKASA WHERE " & _
                  "NO_FAKTUR='" & SqlStr(sKey) & "'"
            Dim objData As New DataSet
            objData = GetDataSet("TKASA", sSQL)
            If objData.Tables("TKASA").Rows.Count > 0 Then
                txtFaktur.Text = objData.Tables("TKASA").Rows(0).Item("NO_FAKTUR").ToString
                txtRef.Text = objData.Tables("TKASA").Rows(0).Item("REF").ToString
                txtToko.Text = objData.Tables("TKASA").Rows(0).Item("CABANG").ToString
                dtTgl.DateTime = objData.Tables("TKASA").Rows(0).Item("TGL")
                lblCetak.Text = objData.Tables("TKASA").Rows(0).Item("ICETAK").ToString
                txtTipeBayar.Text = objData.Tables("TKASA").Rows(0).Item("TIPE_BAYAR").ToString
                txtKaryawan.Text = objData.Tables("TKASA").Rows(0).Item("USER_TERIMA").ToString
                ' The flags (False, True) are used here only to set the lock label. cmdUbah and
                ' cmdHapus call the same check with (True, False) and stop when it returns True.
                If LockTransaksi(ModuleProject.Trans.TKASMASUK, txtFaktur.Text, dtTgl.DateTime, False, True) Then
                    lblLocked.Visible = True
                Else
                    lblLocked.Visible = False
                End If
                RefreshGrid(txtFaktur.Text)
                ' Edit and delete are enabled even when the lock label is shown. The lock is
                ' enforced when those buttons are clicked.
                cmdUbah.Enabled = True : cmdHapus.Enabled = True
            Else
                ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Builds a new parameterized adapter for the voucher's TKASB rows, fills a new table and binds
    ''' it to the grid. The previous table is dropped, so grid changes not yet written through
    ''' SaveGridData are lost on reload.
    ''' </summary>
    Public Sub RefreshGrid(ByVal sKey As String)
        Try
            daTrading = New MySql.Data.MySqlClient.MySqlDataAdapter("SELECT * FROM TKASB WHERE NO_FAKTUR=@NO_FAKTUR", CN)
            daTrading.SelectCommand.Parameters.AddWithValue("@NO_FAKTUR", sKey)
            ' The command builder derives insert, update and delete commands from this SELECT *.
            ' That requires the table's key column to be among the selected columns.
            cbTrading = New MySql.Data.MySqlClient.MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)
            grdGrid.DataSource = dtTrading
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Runs its checks in order and stops at the first failure, showing a message and focusing the
    ''' offending editor. The checks are: date present, payment type present and found in
    ''' MTIPEBAYAR, date not in the future, and date within the back-dating limit from
    ''' MSYSTEM.MUNDUR_TGL. The function returns True only when every check passes; an exception
    ''' shows an error and leaves the default result of False.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            If dtTgl.Text = "" Then
                MsgBox("Tanggal tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                dtTgl.Focus()
                DataIsValid = False
                Exit Function
            End If
            If txtTipeBayar.Text = "" Then
                MsgBox("Tipe bayar tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtTipeBayar.Focus()
                DataIsValid = False
                Exit Function
            Else
                If bValidFieldValue("MTIPEBAYAR", "KODE='" & SqlStr(txtTipeBayar.Text) & "'") = False Then
                    MsgBox("Salah pengisian di kolom tipe bayar.", MsgBoxStyle.Information, "Pesan")
                    txtTipeBayar.Focus()
                    DataIsValid = False
                    Exit Function
                End If
            End If
            ' Compares the full DateTime, including the time of day, against the current moment.
            If dtTgl.DateTime > Now() Then
                MsgBox("Invalid Periode. Tanggal tidak bisa lebih besar dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                dtTgl.Focus()
                DataIsValid = False
                Exit Function
            End If

            'TGL_INPUT
            Dim iHari As Integer = GetFieldValue("MSYSTEM", "", "MUNDUR_TGL", "")
            ' With MUNDUR_TGL=1 the limit becomes 0 days: a new voucher must be dated today, and
            ' an edited one must keep the day of its input date. The decrement to 0 also keeps the
            ' later iHari > 1 block from running for the same value.
            If iHari = 1 Then
                iHari = iHari - 1
                If bEdit = False Then
                    '' tambah kas masuk
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Now()) > iHari Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        DataIsValid = False
                        Exit Function
                    End If
                Else
                    '' ubah kas masuk
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TKASA", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'", "TGL_INPUT", ""))) > iHari Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        DataIsValid = False
                        Exit Function
                    End If
                End If
            End If
            ' For MUNDUR_TGL = n > 1, the limit is n-1 days, and the message shows that reduced
            ' number.
            If iHari > 1 Then
                iHari = iHari - 1
                If bEdit = False Then
                    '' tambah kas masuk
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Now()) > iHari Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iHari & "hari (H-" & iHari & "), dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        DataIsValid = False
                        Exit Function
                    End If
                Else
                    '' ubah kas masuk
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TKASA", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'", "TGL_INPUT", ""))) > iHari Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iHari & "hari (H-" & iHari & "), dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        DataIsValid = False
                        Exit Function
                    End If
                End If
            End If
            DataIsValid = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' Writes the voucher header to TKASA as a cash receipt (JKAS 'M'): the first save adds the row
    ''' with the input date, the user and a print count of 0; later saves rewrite the header fields.
    ''' </summary>
    Private Sub SimpanData()
        ' OpenConnection returns "code;message". Codes 0 and 1 show the message and abort the
        ' save, and any other code lets it continue.
        Dim ResultStr() As String = OpenConnection().Split(";"c)
        Select Case ResultStr(0)
            Case "0", "1"
                MsgBox(ResultStr(1))
                Return
        End Select
        Try
            ' A single command object is used twice: first for the existence count, then with its
            ' CommandText replaced by the INSERT or UPDATE. All parameters are added up front so
            ' they are available to whichever statement runs second.
            Using cmd As New MySql.Data.MySqlClient.MySqlCommand("SELECT COUNT(*) FROM TKASA WHERE NO_FAKTUR=@NO_FAKTUR", CN)
                cmd.Parameters.AddWithValue("@NO_FAKTUR", txtFaktur.Text)
                cmd.Parameters.AddWithValue("@CABANG", txtToko.Text)
                cmd.Parameters.AddWithValue("@NCABANG", txtNamaToko.Text)
                cmd.Parameters.AddWithValue("@REF", txtRef.Text)
                ' .Date drops the time part, so TGL is stored as a date only, even though the form
                ' sets it from Now.
                cmd.Parameters.AddWithValue("@TGL", dtTgl.DateTime.Date)
                cmd.Parameters.AddWithValue("@TIPE_BAYAR", txtTipeBayar.Text)
                cmd.Parameters.AddWithValue("@PERKIRAAN", txtPerkiraan.Text)
                cmd.Parameters.AddWithValue("@USER_TERIMA", txtKaryawan.Text)
                cmd.Parameters.AddWithValue("@USER_NAME", sUserName)
                ' Whether a header exists decides between insert and update. JKAS, TGL_INPUT,
                ' USER_NAME and ICETAK are set only on insert, so later saves keep the original
                ' input date that the edit check in DataIsValid relies on, and they stamp LOE
                ' instead.
                If CInt(cmd.ExecuteScalar()) = 0 Then
                    cmd.CommandText = "INSERT INTO TKASA(CABANG,NCABANG,JKAS,NO_FAKTUR,REF,TGL,TIPE_BAYAR,PERKIRAAN,USER_TERIMA,TGL_INPUT,USER_NAME,ICETAK) " &
                                      "VALUES (@CABANG,@NCABANG,'M',@NO_FAKTUR,@REF,@TGL,@TIPE_BAYAR,@PERKIRAAN,@USER_TERIMA,NOW(),@USER_NAME,0)"
                Else
                    cmd.CommandText = "UPDATE TKASA SET CABANG=@CABANG,NCABANG=@NCABANG,REF=@REF,TGL=@TGL,TIPE_BAYAR=@TIPE_BAYAR,PERKIRAAN=@PERKIRAAN,USER_TERIMA=@USER_TERIMA,LOE=NOW() WHERE NO_FAKTUR=@NO_FAKTUR"
                End If
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            ' The error is shown here and not passed back, so callers go on with their own next
            ' steps.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            CN.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Cancels the current work. When save is still enabled, the user must confirm first; otherwise
    ''' it proceeds directly. Both paths release the voucher lock, lock the editors, return to the
    ''' browse state, clear the form and re-enable navigation. UNLOCKED is called even for a new
    ''' voucher that cmdUbah never locked.
    ''' </summary>
    Private Sub Batal()
        If cmdSimpan.Enabled Then
            If MsgBox("Data belum tersimpan." & vbCrLf & _
                      "Apakah perubahan data ingin dibatalkan?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then
                UNLOCKED(ModuleProject.eJTrans.KasMasuk, txtFaktur.Text)
                LockedControl(False)
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
                cmdPrev.Enabled = True : cmdNext.Enabled = True
            End If
        Else
            UNLOCKED(ModuleProject.eJTrans.KasMasuk, txtFaktur.Text)
            LockedControl(False)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
            cmdPrev.Enabled = True : cmdNext.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter moves focus along the header in the order number, reference, date, payment type, and
    ''' Escape in those editors runs Batal.
    ''' </summary>
    Private Sub txtNO_FAKTUR_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur.KeyDown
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
    Private Sub dtTgl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtTipeBayar.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' On Enter, an empty or unknown code opens the lookup, while a valid one validates and saves
    ''' the header, reloads the lines and moves focus into the grid to start entering lines. F1
    ''' always opens the lookup.
    ''' </summary>
    Private Sub txtTipeBayar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTipeBayar.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtTipeBayar.Text = "" Or (bValidFieldValue("MTIPEBAYAR", "KODE='" & SqlStr(txtTipeBayar.Text) & "'") = False) Then
                If ShowPrompt("Prompt Tipe Bayar", "SELECT NAMA,KODE FROM MTIPEBAYAR", "MTIPEBAYAR", _
                               New String() {"Nama", "Kode"}, False, _
                               New String() {"KODE"}, New Integer() {300, 100}, _
                               New Boolean() {True, True}, enumMaster.TIPEBAYAR, ModuleProject.eJTrans.Master, "", "") Then
                    ' The lookup query selects NAMA then KODE, so sValues(1) holds the chosen
                    ' code.
                    txtTipeBayar.Text = sValues(1)
                End If
            Else
                If DataIsValid() = False Then Exit Sub
                SimpanData()
                RefreshGrid(txtFaktur.Text)
                GridView1.RefreshData()
                grdGrid.Focus()
                ' Starts detail entry in the second visible column, which assumes the grid shows
                ' at least two columns.
                GridView1.FocusedColumn = GridView1.VisibleColumns(1)
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Tipe Bayar", "SELECT NAMA,KODE FROM MTIPEBAYAR", "MTIPEBAYAR", _
                           New String() {"Nama", "Kode"}, False, _
                           New String() {"KODE"}, New Integer() {300, 100}, _
                           New Boolean() {True, True}, enumMaster.TIPEBAYAR, ModuleProject.eJTrans.Master, "", "") Then
                txtTipeBayar.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub
    Private Sub txtTipeBayar_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTipeBayar.ButtonClick
        If ShowPrompt("Prompt Tipe Bayar", "SELECT NAMA,KODE FROM MTIPEBAYAR", "MTIPEBAYAR", _
                           New String() {"Nama", "Kode"}, False, _
                           New String() {"KODE"}, New Integer() {300, 100}, _
                           New Boolean() {True, True}, enumMaster.TIPEBAYAR, ModuleProject.eJTrans.Master, "", "") Then
            txtTipeBayar.Text = sValues(1)
        End If
    End Sub
    ''' <summary>
    ''' A known code fills its name, the ledger account from MTIPEBAYAR.AC_KAS and that account's
    ''' description from MPERKIRAAN. txtPerkiraan is the value SimpanData stores as PERKIRAAN. When
    ''' no name is found, both account fields are cleared.
    ''' </summary>
    Private Sub txtTipeBayar_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTipeBayar.EditValueChanged
        txtNamaTipeBayar.Text = GetFieldValue("MTIPEBAYAR", "KODE='" & SqlStr(txtTipeBayar.Text) & "'", "NAMA", "").ToString
        If txtNamaTipeBayar.Text <> "" Then
            txtPerkiraan.Text = GetFieldValue("MTIPEBAYAR", "KODE='" & SqlStr(txtTipeBayar.Text) & "'", "AC_KAS", "").ToString
            txtNamaPerkiraan.Text = GetFieldValue("MPERKIRAAN", "KODE='" & SqlStr(txtPerkiraan.Text) & "'", "KET", "").ToString
        Else
            txtPerkiraan.Text = ""
            txtNamaPerkiraan.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as the payment-type field, but checked against MKARYAWAN. A valid code on Enter
    ''' takes the same save path and moves into the grid.
    ''' </summary>
    Private Sub txtKaryawan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKaryawan.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtKaryawan.Text = "" Or (bValidFieldValue("MKARYAWAN", "KODE='" & SqlStr(txtKaryawan.Text) & "'") = False) Then
                If ShowPrompt("Prompt Karyawan", "SELECT NAMA,KODE FROM MKARYAWAN", "MKARYAWAN", _
                               New String() {"Nama", "Kode"}, False, _
                               New String() {"KODE"}, New Integer() {300, 100}, _
                               New Boolean() {True, True}, enumMaster.TIPEBAYAR, ModuleProject.eJTrans.Master, "", "") Then
                    ' As in the payment-type lookup, index 1 is KODE because the query selects
                    ' NAMA, KODE.
                    txtKaryawan.Text = sValues(1)
                End If
            Else
                If DataIsValid() = False Then Exit Sub
                SimpanData()
                RefreshGrid(txtFaktur.Text)
                GridView1.RefreshData()
                grdGrid.Focus()
                GridView1.FocusedColumn = GridView1.VisibleColumns(1)
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Karyawan", "SELECT NAMA,KODE FROM MKARYAWAN", "MKARYAWAN", _
                           New String() {"Nama", "Kode"}, False, _
                           New String() {"KODE"}, New Integer() {300, 100}, _
                           New Boolean() {True, True}, enumMaster.TIPEBAYAR, ModuleProject.eJTrans.Master, "", "") Then
                txtKaryawan.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub
    Private Sub txtKaryawan_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKaryawan.ButtonClick
        If ShowPrompt("Prompt Karyawan", "SELECT NAMA,KODE FROM MKARYAWAN", "MKARYAWAN", _
                           New String() {"Nama", "Kode"}, False, _
                           New String() {"KODE"}, New Integer() {300, 100}, _
                           New Boolean() {True, True}, enumMaster.TIPEBAYAR, ModuleProject.eJTrans.Master, "", "") Then
            txtKaryawan.Text = sValues(1)
        End If
    End Sub
    Private Sub txtKaryawan_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKaryawan.EditValueChanged
    End Sub

    ''' <summary>
    ''' Runs on every way the form closes and releases the lock on whichever voucher number is
    ''' shown.
    ''' </summary>
    Private Sub frmKasMasukGL_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ModuleProject.UNLOCKED(ModuleProject.eJTrans.KasMasuk, txtFaktur.Text)
    End Sub
    ''' <summary>
    ''' Escape first closes the print panel. Otherwise it closes the form in the browse state, or
    ''' cancels when a voucher is shown with print enabled. The function keys click a toolbar button
    ''' only when that button is enabled, so the shortcuts follow the same state rules as the
    ''' buttons.
    ''' </summary>
    Private Sub frmKasMasukGL_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If PanelCetak.Visible Then
                PanelCetak.Visible = False
            ElseIf cmdTambah.Enabled = True Then
                Me.Close()
            ElseIf cmdCetak.Enabled = True Then
                Batal()
                cmdCetak.Enabled = False
            End If

        ElseIf e.KeyCode = Keys.F4 Then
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
        ElseIf e.Control And e.KeyCode = Keys.Right Then
            If cmdNext.Enabled Then cmdNext.PerformClick()
        ElseIf e.Control And e.KeyCode = Keys.Left Then
            If cmdPrev.Enabled Then cmdPrev.PerformClick()
        End If

    End Sub
    ''' <summary>
    ''' Starts in the browse state with read-only editors. Print stays disabled until a voucher is
    ''' saved or loaded through cmdTabel.
    ''' </summary>
    Private Sub frmKasMasukGL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LockedControl(False)
        cmdTambah.Focus()
        SetIconToolbar()
        setTombol(True)
        cmdCetak.Enabled = False
    End Sub
    ''' <summary>
    ''' The panel fills the form less fixed margins, and the grid height leaves a fixed 245 pixels
    ''' for the header area and toolbar.
    ''' </summary>
    Private Sub frmKasMasukGL_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        PanelControl1.Width = Me.Width - 20
        PanelControl1.Height = Me.Height - PanelControl2.Height - 20
        grdGrid.Height = Me.Height - 245
    End Sub

    ''' <summary>
    ''' Needs the add permission for "GL-T5". It opens an empty header in the edit state, dates it
    ''' now, sets the print count to 0 and proposes the next voucher number. Nothing is written
    ''' until the first save.
    ''' </summary>
    Private Sub cmdTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        If cekPermission(ModulGlobal.iLevelUser, "GL-T5", eTipeProses.Transaksi_TAMBAH, "") = False Then Exit Sub
        setTombol(False)
        cmdUbah.Enabled = False : cmdHapus.Enabled = False
        cmdCetak.Enabled = False : cmdPrev.Enabled = False : cmdNext.Enabled = False
        LockedControl(True)
        ClearForm()
        bEdit = False

        dtTgl.DateTime = Now()
        lblCetak.Text = "0"

        Dim data As New DataSet
        ' Takes the highest numeric last-6-character sequence among cash-in vouchers whose
        ' characters 4–7 match the year and 9–10 match the month, then adds 1; IFNULL makes the
        ' first voucher of a month 1. The substrings match the format built below. Example: the
        ' highest is KD-YYYY/07-000041, so the next is KD-YYYY/07-000042.
        data = GetDataSet("TKASA", "SELECT IFNULL(MAX(RIGHT(NO_FAKTUR,6)),0)+1 AS KODE FROM TKASA WHERE RIGHT(NO_FAKTUR,6) REGEXP '^-?[0-9]+$' AND SUBSTRING(NO_FAKTUR,4,4)='" & dtTgl.DateTime.Year & "' AND SUBSTRING(NO_FAKTUR,9,2)='" & dtTgl.DateTime.Month.ToString("00") & "' AND JKAS='M'")

        If data.Tables("TKASA").Rows.Count > 0 Then
            ' Format "KD-" + 4-digit year + "/" + 2-digit month + "-" + 6-digit sequence. The year
            ' and month come from the date set just above, not from any date the user picks later.
            txtFaktur.Text = "KD-" & dtTgl.DateTime.Year & _
                                                     "/" & _
                                                      dtTgl.DateTime.Month.ToString("00") & "-" & _
                                      CInt(data.Tables("TKASA").Rows(0).Item("KODE")).ToString("000000")
           
        End If
        txtRef.Focus()
    End Sub
    Private Sub cmdBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        setTombol(True)
        ClearForm()
        cmdTambah.Focus()
    End Sub
    ''' <summary>
    ''' Asks for confirmation only when save is enabled, meaning the form is in the edit state.
    ''' </summary>
    Private Sub cmdKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        If cmdSimpan.Enabled Then
            If MsgBox("Data belum tersimpan." & vbCrLf & _
                       "Apakah anda tetap ingin menutup form ini?", _
                       MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Checks run in order: the transaction lock check, the edit permission, then the per-voucher
    ''' lock. The lock is taken only when no one else holds it; otherwise the method exits.
    ''' </summary>
    Private Sub cmdUbah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUbah.Click
        If LockTransaksi(ModuleProject.Trans.TKASMASUK, txtFaktur.Text, dtTgl.DateTime, True, False) Then Exit Sub
        If cekPermission(ModulGlobal.iLevelUser, "GL-T5", eTipeProses.Transaksi_UBAH, "") = False Then Exit Sub
        If bFakturLocked(ModuleProject.eJTrans.KasMasuk, txtFaktur.Text) = False Then
            LOCKED(ModuleProject.eJTrans.KasMasuk, txtFaktur.Text)
        Else
            Exit Sub
        End If
        setTombol(False)
        bEdit = True
        cmdCetak.Enabled = False
        cmdUbah.Enabled = False : cmdHapus.Enabled = False : cmdTabel.Enabled = False
        cmdPrev.Enabled = False : cmdNext.Enabled = False
        LockedControl(True)

        ' While editing, the branch and payment type stay read-only, so the ledger account derived
        ' from the payment type cannot change. Date, reference and employee remain editable.
        txtToko.Properties.ReadOnly = True
        txtToko.Properties.Buttons(0).Visible = False
        txtTipeBayar.Properties.ReadOnly = True
        txtTipeBayar.Properties.Buttons(0).Visible = False      

        dtTgl.Focus()
    End Sub
    ''' <summary>
    ''' Validates and saves, releases the voucher lock and enables print, add, list, delete and
    ''' navigation. Edit stays disabled until a voucher is loaded again through RefreshData.
    ''' </summary>
    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        If DataIsValid() = False Then Exit Sub
        SimpanData()
        UNLOCKED(ModuleProject.eJTrans.KasMasuk, txtFaktur.Text)
        cmdSimpan.Enabled = False
        cmdCetak.Enabled = True
        cmdTambah.Enabled = True : cmdTabel.Enabled = True : cmdHapus.Enabled = True
        cmdPrev.Enabled = True : cmdNext.Enabled = True
        LockedControl(False)
        cmdCetak.Focus()
    End Sub
    ''' <summary>
    ''' Lists cash-in vouchers with the sum of their TKASB amounts; the LEFT JOIN and IFNULL show 0
    ''' for a header with no lines. When bAdaToko is set, the list is limited to branch sToko.
    ''' </summary>
    Private Sub cmdTabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTabel.Click
        sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,IFNULL(SUM(B.JUMLAH),0) AS JUMLAH,A.ICETAK "
        sSQL = sSQL & "FROM TKASA A LEFT JOIN TKASB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE JKAS='M' " & _
               IIf(bAdaToko = False, "", "AND CABANG='" & SqlStr(sToko) & "' ")
        sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.ICETAK "
        If ShowPrompt("Prompt Kas Masuk GL", sSQL, "TKASA", _
                        New String() {"No. Faktur", "Ref", "Tanggal", "Jumlah", "Cetak"}, True, _
                        New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 60}, _
                        New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            ' sValues(0) is the BUKTI column, which is the voucher number; the list is ordered
            ' newest number first.
            RefreshData(sValues(0))
            cmdCetak.Enabled = True
            cmdTambah.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Uses the same lock and permission checks as cmdUbah, but it only tests the voucher lock and
    ''' never takes it. Two confirmations are required.
    ''' </summary>
    Private Sub cmdHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHapus.Click
        If LockTransaksi(ModuleProject.Trans.TKASMASUK, txtFaktur.Text, dtTgl.DateTime, True, False) Then Exit Sub
        If cekPermission(ModulGlobal.iLevelUser, "GL-T5", eTipeProses.Transaksi_HAPUS, "") = False Then Exit Sub
        If bFakturLocked(ModuleProject.eJTrans.KasMasuk, txtFaktur.Text) = True Then Exit Sub
        If MsgBox("NO_FAKTUR '" & txtFaktur.Text & "' akan di hapus?", _
                    MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then
            If MsgBox("Anda yakin ingin menghapus data di atas?", _
                       MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then
                ' A header that still has TKASB lines is refused, so the lines must be deleted
                ' first through DeleteGrid.
                If bValidFieldValue("TKASB", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'") Then
                    MsgBox("Hapus Detil Pembayaran dahulu.", MsgBoxStyle.Information, "Pesan")
                    Exit Sub
                End If

                sSQL = "DELETE FROM TKASA WHERE NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'"
                ExecuteSQL(sSQL)

                LockedControl(False)
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Needs the print permission and at least one detail row. It then centres PanelCetak on the
    ''' form, where the user picks one of the two print buttons.
    ''' </summary>
    Private Sub cmdCetak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCetak.Click
        If cekPermission(ModulGlobal.iLevelUser, "GL-T5", eTipeProses.Transaksi_CETAK, "") = False Then Exit Sub
        If GridView1.RowCount < 1 Then
            MsgBox("Tidak ada detil yang bisa di cetak.", MsgBoxStyle.Information, "Message")
            Exit Sub
        End If
        panelMedia.Visible = True
        PanelCetak.Location = New Point((Me.Width / 2) - (PanelCetak.Width / 2), (Me.Height / 2) - (PanelCetak.Height / 2))
        PanelCetak.Visible = True : SimpleButton2.Focus()
    End Sub
    ''' <summary>
    ''' Deletes the focused detail line directly in the database, then reloads the grid so dtTrading
    ''' matches the database. Nothing is deleted when the grid has one row or fewer, or when the
    ''' focused row is the new-item row.
    ''' </summary>
    Private Sub DeleteGrid()
        '' Jika tidak lagi ada data detil jangan proses hapus
        If GridView1.RowCount <= 1 Then Exit Sub
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then Exit Sub

        If MsgBox("Apakah anda yakin ingin menghapus perkiraan ini?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Message") = MsgBoxResult.Yes Then
            ' Deletes the line's TSUBPERKIRAAN entry: this voucher, account and sub-account.
            sSQL = "DELETE FROM TSUBPERKIRAAN WHERE NOBUK='" & SqlStr(txtFaktur.Text) & "' AND PERKIRAAN='" & SqlStr(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "PERKIRAAN").ToString) & "' AND SUB_PERKIRAAN=@p0"
            ExecuteSQLParam(sSQL, GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "BAGIAN").ToString)

            ' The TKASB row is removed by its RECNUM key directly, not through the adapter.
            sSQL = "DELETE FROM TKASB WHERE RECNUM=" & CInt(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM")) & ""
            ExecuteSQL(sSQL)

            RefreshGrid(txtFaktur.Text)
        End If
    End Sub
    ''' <summary>
    ''' Sets TOTAL = HARGA × QTY on the focused row; for example, 2.5 × 4 gives 10. A DBNull in
    ''' either cell makes CDbl throw, and the message is shown.
    ''' </summary>
    Private Sub HitTotalGrid()
        Try
            Dim dTotal As Double

            Dim dHarga As Double = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA"))
            Dim dQty As Double = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"))
            dTotal = dHarga * dQty
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, "TOTAL", dTotal)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Leaving the NAMA column while it is empty makes sure the header exists, then opens
    ''' frmKasInput as a cash-in entry for this line. On Error Resume Next lets any error fall
    ''' through to the next statement instead of stopping the handler.
    ''' </summary>
    Private Sub GridView1_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GridView1.FocusedColumnChanged
        On Error Resume Next
        Select Case e.PrevFocusedColumn.FieldName
            Case "NAMA"
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString = "" Then
                    Dim bOK As Boolean = CekHeader()

                    If bOK = False Then
                        Exit Sub
                    End If
                    ' An empty sRecordNumber tells the dialog the line is new. Otherwise it gets
                    ' the focused line's RECNUM, and negative row handles are treated as new too.
                    If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then
                        sRecordNumber = ""
                    Else
                        If GridView1.FocusedRowHandle < 0 Then
                            sRecordNumber = ""
                        Else
                            sRecordNumber = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
                        End If
                    End If

                    frmKasInput.JenisKas = frmKasInput.eKas.KasMasuk
                    frmKasInput.ShowDialog()
                    grdGrid.Focus()
                End If
        End Select
    End Sub
    Private Sub GridView1_InvalidRowException(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles GridView1.InvalidRowException
        ' Rows rejected by ValidateRow keep the user in the row without the grid's own error
        ' dialog, because ValidateRow shows its own messages.
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub
    Private Sub GridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        ' Delete removes the focused line and Escape discards edits to the current row. Both keys
        ' act only when the grid has rows.
        If GridView1.RowCount > 0 Then
            If e.KeyCode = Keys.Delete Then
                DeleteGrid()
            ElseIf e.KeyCode = Keys.Escape Then
                GridView1.CancelUpdateCurrentRow()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Before a line is accepted, the header is saved if it is not yet in TKASA; an invalid header
    ''' rejects the row.
    ''' </summary>
    Private Sub GridView1_ValidateRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles GridView1.ValidateRow
        If bValidFieldValue("TKASA", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'") = False Then
            If DataIsValid() = False Then
                e.Valid = False
                Exit Sub
            End If
            SimpanData()
        End If

        Dim View As ColumnView = CType(sender, ColumnView)
        Dim col As GridColumn
        ' When bPromptGrid is set, the row is rejected once and the flag is reset. Otherwise NAMA
        ' must be filled and TOTAL is recalculated.
        If bPromptGrid Then
            bPromptGrid = False
            e.Valid = False
        Else
            For Each col In GridView1.Columns
                Select Case col.FieldName
                    Case "NAMA"
                        ' Or evaluates both sides, and DBNull.ToString gives an empty string, so a
                        ' DBNull cell fails the check without throwing.
                        If IsDBNull(View.GetRowCellValue(e.RowHandle, "NAMA")) = True Or View.GetRowCellValue(e.RowHandle, "NAMA").ToString = "" Then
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
    Private Sub GridView1_RowUpdated(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView1.RowUpdated
        ' Each committed row change is written straight to TKASB.
        SaveGridData()
    End Sub
    ''' <summary>
    ''' Commits the active editor and row. If the commit succeeds, the adapter pushes every added,
    ''' changed or deleted row in dtTrading to TKASB. The grid is then reloaded from the database
    ''' either way, so rows show the RECNUM values the database assigned.
    ''' </summary>
    Private Sub SaveGridData()
        Try
            Dim View As ColumnView = CType(grdGrid.FocusedView, ColumnView)
            View.CloseEditor()
            If View.UpdateCurrentRow() Then
                ' A fresh builder on the same adapter supplies the update command used by Update.
                Dim cbuilder As New MySql.Data.MySqlClient.MySqlCommandBuilder(daTrading)
                daTrading.UpdateCommand = cbuilder.GetUpdateCommand()
                daTrading.Update(dtTrading)
            End If
            RefreshGrid(txtFaktur.Text)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The lookup button in the grid's account column follows the same steps as leaving an empty
    ''' NAMA cell: ensure the header, set sRecordNumber, and open frmKasInput.
    ''' </summary>
    Private Sub reLookFaktur_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles reLookPerkiraan.ButtonClick
       
        Dim bOK As Boolean = CekHeader()
      
        If bOK = False Then
            Exit Sub
        End If
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then
            sRecordNumber = ""
        Else
            If GridView1.FocusedRowHandle < 0 Then
                sRecordNumber = ""
            Else
                sRecordNumber = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
            End If
        End If

        frmKasInput.JenisKas = frmKasInput.eKas.KasMasuk
        frmKasInput.ShowDialog()
        grdGrid.Focus()
    End Sub
    Private Sub reLookFaktur_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles reLookPerkiraan.KeyDown
        ' F1 and Enter run the same steps. Focus returns to the grid after any other key as well,
        ' but not when CekHeader fails.
        If e.KeyCode = Keys.F1 Then
         
            Dim bOK As Boolean = CekHeader()

            If bOK = False Then
                Exit Sub
            End If

            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then
                sRecordNumber = ""
            Else
                If GridView1.FocusedRowHandle < 0 Then
                    sRecordNumber = ""
                Else
                    sRecordNumber = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
                End If
            End If

            frmKasInput.JenisKas = frmKasInput.eKas.KasMasuk
            frmKasInput.ShowDialog()

        ElseIf e.KeyCode = Keys.Return Then
           
            Dim bOK As Boolean = CekHeader()

            If bOK = False Then
                Exit Sub
            End If
           
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then
                sRecordNumber = ""
            Else
                If GridView1.FocusedRowHandle < 0 Then
                    sRecordNumber = ""
                Else
                    sRecordNumber = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
                End If
            End If

            frmKasInput.JenisKas = frmKasInput.eKas.KasMasuk
            frmKasInput.ShowDialog()
        End If
        grdGrid.Focus()
    End Sub
    ''' <summary>
    ''' Both print buttons run the same steps and differ only in the sixth ShowReportRibbon argument
    ''' (False here, True in SimpleButton2).
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim xNo_Faktur As String = txtFaktur.Text
        PanelCetak.Visible = False : panelMedia.Visible = True
        cmdCetak.Focus()
        ' DoEvents lets the hidden panel repaint before the report work starts.
        Application.DoEvents()
      
        Dim dSaldo As Double = 0
        Dim data As New DataSet
        data = GetDataSet("TKASB", "SELECT IFNULL(SUM(JUMLAH),0) AS SALDO FROM TKASB WHERE NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'")
        ' A SUM without GROUP BY always returns one row, and IFNULL makes it 0 for a voucher with
        ' no lines, so Rows(0) exists.
        dSaldo = data.Tables("TKASB").Rows(0).Item("SALDO")

        Dim Val(1) As String, vFieldName(1) As String
        vFieldName(0) = "NamaPerusahaan" : vFieldName(1) = "Terbilang"
        ' The report parameters NamaPerusahaan and Terbilang get the company name and TERBILANG of
        ' the voucher total. The report is filtered on the voucher number captured at the start.
        Val(0) = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString : Val(1) = TERBILANG(dSaldo)
        ShowReportRibbon(Application.StartupPath & "\Report\FPembayaran.repx", "[NO_FAKTUR] = '" & xNo_Faktur & "'", vFieldName, Val, "Print Bukti Pengeluaran", False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
        bPrint = False

        ' Reloads the header so lblCetak shows the stored ICETAK value after printing.
        RefreshData(txtFaktur.Text)
    End Sub
    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Dim xNo_Faktur As String = txtFaktur.Text
        PanelCetak.Visible = False : panelMedia.Visible = True
        cmdCetak.Focus()
        Application.DoEvents()

        Dim dSaldo As Double = 0
        Dim data As New DataSet
        data = GetDataSet("TKASB", "SELECT IFNULL(SUM(JUMLAH),0) AS SALDO FROM TKASB WHERE NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'")
        dSaldo = data.Tables("TKASB").Rows(0).Item("SALDO")

        Dim Val(1) As String, vFieldName(1) As String
        vFieldName(0) = "NamaPerusahaan" : vFieldName(1) = "Terbilang"
        Val(0) = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString : Val(1) = TERBILANG(dSaldo)
        ShowReportRibbon(Application.StartupPath & "\Report\FPembayaran.repx", "[NO_FAKTUR] = '" & xNo_Faktur & "'", vFieldName, Val, "Print Bukti Pengeluaran", True, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
        bPrint = False

        RefreshData(txtFaktur.Text)
    End Sub

    Private Sub repDelete_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
        DeleteGrid()
    End Sub
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        ' GetFakturFromNavigation is called with True for next and False for previous. An empty
        ' result leaves the current voucher shown.
        Dim sFaktur As String = GetFakturFromNavigation(ModuleProject.Trans.TKASMASUK, txtFaktur.Text, True)
        If sFaktur <> "" Then
            bDariNavigasi = True
            RefreshData(sFaktur)
            bDariNavigasi = False
        End If
    End Sub
    Private Sub cmdPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrev.Click
        Dim sFaktur As String = GetFakturFromNavigation(ModuleProject.Trans.TKASMASUK, txtFaktur.Text, False)
        If sFaktur <> "" Then
            bDariNavigasi = True
            RefreshData(sFaktur)
            bDariNavigasi = False
        End If
    End Sub
    ''' <summary>
    ''' Numbers the ROW_NO column from 1: list index 0 shows "1.". The new-item row, which has a
    ''' negative list index, shows the current row count.
    ''' </summary>
    Private Sub GridView1_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Dim column As GridColumn = e.Column
        If column.Name = "ROW_NO" Then
            If e.ListSourceRowIndex >= 0 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString + "."
            Else
                e.DisplayText = GridView1.RowCount.ToString + "."
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows the focused line's account name below the grid. A failed lookup clears it.
    ''' </summary>
    Private Sub GridView1_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridView1.FocusedRowChanged
        Try
            ' The new-item row has no account yet, so the label is blank for it.
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = False Then
                lblNamaPerkiraan.Text = GetFieldValue("MPERKIRAAN", "KODE='" & SqlStr(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "PERKIRAAN").ToString) & "'", "KET", "").ToString
            Else
                lblNamaPerkiraan.Text = ""
            End If
        Catch ex As Exception
            lblNamaPerkiraan.Text = ""
        End Try

    End Sub
  
   
    Private Sub txtRef_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRef.EditValueChanged
      
    End Sub

    Private Sub dtTgl_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtTgl.EditValueChanged

    End Sub

    ''' <summary>
    ''' Code "001" shows the company name from MSYSTEM. "002" and "003" read NCABANG2 or NCABANG3
    ''' under the conditions CABANG2=1 or CABANG3=1, and any other code shows nothing.
    ''' </summary>
    Private Sub txtToko_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtToko.EditValueChanged
        Select Case txtToko.Text
            Case "001"
                txtNamaToko.Text = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString
            Case "002"
                txtNamaToko.Text = GetFieldValue("MSYSTEM", "CABANG2=1", "NCABANG2", "").ToString
            Case "003"
                txtNamaToko.Text = GetFieldValue("MSYSTEM", "CABANG3=1", "NCABANG3", "").ToString
            Case Else
                txtNamaToko.Text = ""
        End Select
    End Sub

    ''' <summary>
    ''' Builds the branch list as a UNION ALL. Branch 001 is always present, and 002 and 003 are
    ''' added only when their MSYSTEM flag reads "1". The chosen row's first column, the code, goes
    ''' into txtToko.
    ''' </summary>
    Private Sub txtToko_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        sSQL = "SELECT '001' AS CABANG,NAMA_PERUSAHAAN AS NCABANG FROM MSYSTEM " & vbCrLf
        If GetFieldValue("MSYSTEM", "", "CABANG2", "").ToString = "1" Then
            sSQL = sSQL & "UNION ALL " & vbCrLf
            sSQL = sSQL & "SELECT '002' AS CABANG,NCABANG2 AS NCABANG FROM MSYSTEM" & vbCrLf
        End If
        If GetFieldValue("MSYSTEM", "", "CABANG3", "").ToString = "1" Then
            sSQL = sSQL & "UNION ALL " & vbCrLf
            sSQL = sSQL & "SELECT '003' AS CABANG,NCABANG3 AS NCABANG FROM MSYSTEM" & vbCrLf
        End If

        If ShowPrompt("Prompt Cabang", sSQL, "MSYSTEM", _
                        New String() {"Kode", "Nama Cabang"}, False, _
                        New String() {"NCABANG"}, New Integer() {100, 400}, _
                        New Boolean() {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtToko.Text = sValues(0)
        End If

    End Sub

    ''' <summary>
    ''' Focus moves to the add button each time the form is activated.
    ''' </summary>
    Private Sub frmKasMasukGL_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        cmdTambah.Focus()

    End Sub

    ''' <summary>
    ''' Returns True when the header already exists in TKASA. Otherwise it validates, saves and
    ''' reloads the lines, returning False only when DataIsValid fails. Callers run it before
    ''' opening frmKasInput so a line is entered against a stored header.
    ''' </summary>
    Private Function CekHeader() As Boolean
        If bValidFieldValue("TKASA", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'") = False Then
            If DataIsValid() = False Then
                Return False
            End If
            SimpanData()
            RefreshGrid(txtFaktur.Text)
            GridView1.RefreshData()
        End If
        Return True
    End Function
End Class
