' Edits vouchers stored as one header row in TAMBILPOINA and detail rows in TAMBILPOINB, both
' keyed by NO_FAKTUR. Tambah fills the header with a new number, and the header is written by
' SimpanData from Enter in the date or payment-type field, from Save, or just before the first
' detail row or detail dialog needs it. Detail rows are edited in a grid bound to a DataTable
' whose adapter is rebuilt by RefreshGrid and written back by SaveGridData after each row update.
' Ubah claims a record lock that Save, cancel and form closing release, and setTombol and
' LockedControl switch the form between browsing and editing.
Imports MySql.Data.MySqlClient
Imports BELREVEX.CELLULAR
Imports QuaviFen.ModuleProject
Public Class frmPengambilanPoin
    ''' <summary>
    ''' Set to True only while cmdNext or cmdPrev is inside its RefreshData call.
    ''' </summary>
    Dim bDariNavigasi As Boolean = False
    ''' <summary>
    ''' True after Ubah and False after Tambah; it decides whether DataIsValid measures the
    ''' backdating limit from today or from the stored TGL_INPUT.
    ''' </summary>
    Dim bEdit As Boolean = False
    ''' <summary>
    ''' The detail rows currently in the grid; RefreshGrid replaces it with a new table on every
    ''' call, and SaveGridData writes it back.
    ''' </summary>
    Dim dtTrading As DataTable
    ''' <summary>
    ''' The adapter that filled dtTrading; its SELECT fixes which voucher's rows an Update writes
    ''' to.
    ''' </summary>
    Dim daTrading As MySqlDataAdapter
    Dim cbTrading As MySqlCommandBuilder
    ''' <summary>
    ''' A one-shot flag: while True, the next ValidateRow rejects the row and clears the flag, so
    ''' rows filled in code are not checked or recomputed.
    ''' </summary>
    Dim bPromptGrid As Boolean = False
    ''' <summary>
    ''' Reset to False after each print from the print panel.
    ''' </summary>
    Dim bPrint As Boolean = False

    ''' <summary>
    ''' Escapes a value for use inside the single-quoted SQL literals built in this form, and turns
    ''' Nothing into an empty string before escaping.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        Return MySqlHelper.EscapeString(If(sValue, ""))
    End Function

    Private Sub SetIconToolbar()
        ' All seven toolbar buttons take their images from the same shared image list on frmUtama,
        ' at indexes 1 to 7.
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
    ''' True gives the browse state (Tambah and Tabel on, Ubah, Hapus and Simpan off); False gives
    ''' the reverse for editing, and callers then switch off Ubah and Hapus themselves.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
    End Sub

    ''' <summary>
    ''' True makes the header fields and every grid column editable and shows the new-item row at
    ''' the bottom; False makes them read-only and removes the new-item row. The number and the
    ''' branch name stay read-only either way.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtFaktur.Properties.ReadOnly = True
        txtRef.Properties.ReadOnly = Not bLocked
        txtToko.Properties.ReadOnly = Not bLocked
        txtNamaToko.Properties.ReadOnly = True
        dtTgl.Properties.ReadOnly = Not bLocked
        txtKet.Properties.ReadOnly = Not bLocked
        txtTipeBayar.Properties.ReadOnly = Not bLocked

        Dim i As Integer = 0
        For i = 0 To GridView1.Columns.Count - 1
            GridView1.Columns(i).OptionsColumn.AllowEdit = bLocked
        Next

        If bLocked = False Then
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None
        Else
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        End If
        ' Always hidden here, so RefreshData must run after this call to show the locked marker
        ' for a loaded voucher.
        lblLocked.Visible = False
    End Sub

    Private Sub ClearForm()
        txtFaktur.Text = ""
        txtRef.Text = ""
        txtNamaToko.Text = ""
        txtToko.Text = ""
        dtTgl.Text = ""
        txtKet.Text = ""
        lblCetak.Text = ""
        txtTipeBayar.Text = ""
        ' An empty key rebinds the grid to a fresh query, so the previous voucher's rows are no
        ' longer shown.
        RefreshGrid("")
    End Sub

    ''' <summary>
    ''' Loads the header for sKey into the fields and then its detail rows. When no header matches,
    ''' the form is cleared, and Ubah and Hapus are disabled so they cannot act on a missing
    ''' voucher.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try
            sSQL = "SELECT * FROM TAMBILPOINA WHERE NO_FAKTUR='" & SqlText(sKey) & "'"
            Dim MyDataSet As New DataSet
            MyDataSet = GetDataSet("TAMBILPOINA", sSQL)
            If MyDataSet.Tables("TAMBILPOINA").Rows.Count > 0 Then
                txtFaktur.Text = MyDataSet.Tables("TAMBILPOINA").Rows(0).Item("NO_FAKTUR").ToString
                txtRef.Text = MyDataSet.Tables("TAMBILPOINA").Rows(0).Item("REF").ToString
                txtToko.Text = MyDataSet.Tables("TAMBILPOINA").Rows(0).Item("CABANG").ToString
                ' CDate on the TGL column throws on a NULL value, and the Catch below then shows
                ' the message.
                dtTgl.DateTime = CDate(MyDataSet.Tables("TAMBILPOINA").Rows(0).Item("TGL"))
                txtKet.Text = MyDataSet.Tables("TAMBILPOINA").Rows(0).Item("KET").ToString
                lblCetak.Text = MyDataSet.Tables("TAMBILPOINA").Rows(0).Item("ICETAK").ToString

                ' The fourth argument is False and the fifth True here, whereas Ubah, Hapus and
                ' Cetak pass True and False and exit on a True result. Here the result only drives
                ' the locked marker.
                If LockTransaksi(8, txtFaktur.Text, dtTgl.DateTime, False, True) = True Then
                    lblLocked.Visible = True
                Else
                    lblLocked.Visible = False
                End If

                RefreshGrid(txtFaktur.Text)

                ' These are enabled directly instead of through setTombol, so Tambah, Tabel and
                ' Simpan keep their current state.
                cmdUbah.Enabled = True
                cmdHapus.Enabled = True
            Else
                ClearForm()
                cmdUbah.Enabled = False
                cmdHapus.Enabled = False
                lblLocked.Visible = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Builds a new adapter, command builder and table on every call and rebinds the grid.
    ''' SaveGridData depends on daTrading and dtTrading being the pair made by the latest call.
    ''' </summary>
    Public Sub RefreshGrid(ByVal sKey As String)
        Try
            daTrading = New MySqlDataAdapter("SELECT * FROM TAMBILPOINB WHERE NO_FAKTUR='" & SqlText(sKey) & "'", CN)
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)

            grdGrid.DataSource = dtTrading
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Checks the header before it is saved: the date must be set, the branch must be set and known
    ''' when branches are in use, the date must not be in the future, and it must respect the
    ''' MUNDUR_TGL backdating limit. An exception shows a message and returns False.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            If dtTgl.Text = "" Then
                MsgBox("Tanggal tidak boleh kosong.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                dtTgl.Focus()
                Return False
            End If

            If bAdaToko = True Then
                If txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                    txtToko.Focus()
                    Return False
                End If

                ' The head-office code sTokoPusat is accepted without a lookup in MCABANG.
                If txtToko.Text <> sTokoPusat Then
                    If Not bValidFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'") Then
                        MsgBox("Salah pengisian di kolom cabang.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                        txtToko.Focus()
                        Return False
                    End If
                End If
            End If

            If dtTgl.DateTime > Now() Then
                MsgBox("Invalid Periode. Tanggal tidak bisa lebih besar dari tanggal hari ini.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                dtTgl.Focus()
                Return False
            End If

            Dim iMundur As Integer
            ' MUNDUR_TGL controls backdating. 0 or less means no limit. A value of n from 1 up
            ' allows n-1 days back, so 1 means the same day only. With 3, a date three days back
            ' gives 3 > 2 and is rejected, while two days back gives 2 and passes.
            iMundur = CInt(GetFieldValue("MSYSTEM", "", "MUNDUR_TGL", ""))
            If iMundur = 1 Then
                iMundur = iMundur - 1
                If bEdit = False Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Date.Now) > iMundur Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal hari ini.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    ' When editing, the limit is counted back from the voucher's stored TGL_INPUT
                    ' instead of from today, so a voucher can keep its original date after the
                    ' limit from today has passed.
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TAMBILPOINA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'", "TGL_INPUT", ""))) > iMundur Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal input faktur.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                End If
            ElseIf iMundur > 1 Then
                ' This branch applies the same n-1 rule as the one above. Only the message
                ' differs, because it names the number of days allowed.
                iMundur = iMundur - 1
                If bEdit = False Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Date.Now) > iMundur Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iMundur & "hari" & " (H-" & iMundur & "), dari tanggal hari ini.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TAMBILPOINA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'", "TGL_INPUT", ""))) > iMundur Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iMundur & "hari" & " (H-" & iMundur & "), dari tanggal input faktur.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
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
    ''' Cancels the current edit. When Simpan is enabled it asks first, and a No keeps the edit.
    ''' Otherwise, or on Yes, it releases the record lock, makes the fields read-only, returns to
    ''' the browse state and clears the form.
    ''' </summary>
    Private Sub Batal()
        If cmdSimpan.Enabled = True Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah perubahan data ingin dibatalkan?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                ' The lock is released before ClearForm empties txtFaktur, because the voucher
                ' number is the lock key.
                UNLOCKED(eJTrans.Pembayaran, txtFaktur.Text)
                LockedControl(False)

                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
                cmdPrev.Enabled = True
                cmdNext.Enabled = True
            End If
        Else
            UNLOCKED(eJTrans.Pembayaran, txtFaktur.Text)
            LockedControl(False)

            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
            cmdPrev.Enabled = True
            cmdNext.Enabled = True
        End If
    End Sub
    
    Private Sub txtVoucher_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur.KeyDown

        If e.KeyCode = Keys.Enter Then
            txtRef.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Enter moves on to the branch field only when branches are in use, and otherwise jumps to the
    ''' date.
    ''' </summary>
    Private Sub txtRef_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRef.KeyDown

        If e.KeyCode = Keys.Enter Then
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
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                          New String() {"Nama", "Kode", "Alamat"}, False, _
                          New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                ' The prompt's columns are NAMA, KODE, AL1, so index 1 puts the branch code in the
                ' field; its EditValueChanged then looks up the name.
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter on an empty branch opens the lookup, and Enter on a filled one moves to the
            ' date, so the date is reached only after a code has been entered.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                              New String() {"Nama", "Kode", "Alamat"}, False, _
                              New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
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
    ''' Writes the header to TAMBILPOINA: the first save of a new voucher inserts it (print count 0
    ''' and the creating user), every later save updates it.
    ''' </summary>
    Private Sub SimpanData()
        ' The values map in order to @p0..@p6. @p4 (the current user) becomes USER_EDIT on update
        ' and USER_NAME on insert, and @p5 (now) is used only by the insert as TGL_INPUT. Without
        ' branches, the session branch sToko is stored.
        Dim oNilai() As Object = {txtRef.Text, IIf(bAdaToko, txtToko.Text, sToko), dtTgl.DateTime, txtKet.Text, sUserName, Now, txtFaktur.Text}
        If ExecuteSQLParam("UPDATE TAMBILPOINA SET REF=@p0,CABANG=@p1,TGL=@p2,KET=@p3,USER_EDIT=@p4 WHERE NO_FAKTUR=@p6", oNilai) = 0 Then
            ExecuteSQLParam("INSERT INTO TAMBILPOINA(REF,CABANG,TGL,KET,USER_NAME,TGL_INPUT,NO_FAKTUR,ICETAK) VALUES(@p0,@p1,@p2,@p3,@p4,@p5,@p6,0)", oNilai)
        End If
    End Sub

    ''' <summary>
    ''' Enter validates and saves the header, rebinds the grid and moves the focus into its second
    ''' visible column, so detail entry can start at once.
    ''' </summary>
    Private Sub dtTgl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl.KeyDown

        If e.KeyCode = Keys.Enter Then
            If DataIsValid() = False Then Exit Sub

            SimpanData()
            RefreshGrid(txtFaktur.Text)
            GridView1.RefreshData()

            grdGrid.Focus()
            GridView1.FocusedColumn = GridView1.VisibleColumns(1)
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        ElseIf e.KeyCode = Keys.Down Then
            ' Up and Down are marked handled so they are not passed on to the date editor.
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        End If

    End Sub

    Private Sub txtTipeBayar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTipeBayar.KeyDown

        If e.KeyCode = Keys.Enter Then
            ' Enter with an empty or unknown payment-type code opens the lookup instead of saving.
            ' With a valid code it runs the same validate, save and go-to-grid steps as Enter on
            ' the date.
            If txtTipeBayar.Text = "" Or bValidFieldValue("MTIPEBAYAR", "KODE='" & SqlText(txtTipeBayar.Text) & "'") = False Then
                If ShowPrompt("Prompt Tipe Bayar", "SELECT NAMA,KODE FROM MTIPEBAYAR", "MTIPEBAYAR", _
                              New String() {"Nama", "Kode"}, False, _
                              New String() {"KODE"}, New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.TIPEBAYAR, eJTrans.Master, "", "") Then
                    ' The prompt's columns are NAMA, KODE, so index 1 is the code.
                    txtTipeBayar.Text = sValues(1)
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
            If ShowPrompt("Prompt Tipe Bayar", "SELECT NAMA,KODE FROM MTIPEBAYAR", "MTIPEBAYAR", _
                          New String() {"Nama", "Kode"}, False, _
                          New String() {"KODE"}, New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.TIPEBAYAR, eJTrans.Master, "", "") Then
                txtTipeBayar.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub
    Private Sub txtTipeBayar_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTipeBayar.ButtonClick
        If ShowPrompt("Prompt Tipe Bayar", "SELECT NAMA,KODE FROM MTIPEBAYAR", "MTIPEBAYAR", _
                      New String() {"Nama", "Kode"}, False, _
                      New String() {"KODE"}, New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.TIPEBAYAR, eJTrans.Master, "", "") Then
            txtTipeBayar.Text = sValues(1)
        End If
    End Sub

    Private Sub txtTipeBayar_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTipeBayar.EditValueChanged
        ' A code with no match gets the default "", which clears the displayed name.
        txtNamaTipeBayar.Text = GetFieldValue("MTIPEBAYAR", "KODE='" & SqlText(txtTipeBayar.Text) & "'", "NAMA", "").ToString

    End Sub
    Private Sub txtKet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKet.KeyDown
        ' Plain Enter does nothing here; Escape without Ctrl cancels the edit.
        If e.Control = False Then
            If e.KeyCode = Keys.Enter Then
            ElseIf e.KeyCode = Keys.Escape Then
                Batal()
            End If
        End If

    End Sub
   
    Private Sub frmPengambilanPoin_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        cmdTambah.Focus()
    End Sub

    Private Sub frmPengambilanPoin_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Releases any lock held on the current voucher number whenever the form closes.
        UNLOCKED(eJTrans.Pembayaran, txtFaktur.Text)
    End Sub

    Private Sub frmPengambilanPoin_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' Escape first closes the print panel. Otherwise it closes the form in the browse state,
        ' or cancels when printing is enabled.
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
            If cmdNext.Enabled = True Then
                cmdNext.PerformClick()
            End If
        ElseIf e.Control And e.KeyCode = Keys.Left Then
            If cmdPrev.Enabled = True Then
                cmdPrev.PerformClick()
            End If
        ElseIf e.Shift And e.KeyCode = Keys.F1 Then
            ' The edit history is shown only for a voucher that already has a saved header.
            If Not bValidFieldValue("TAMBILPOINA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'") Then Exit Sub
            ShowInfoUserEdit(ModuleProject.eJTrans.Pembayaran, txtFaktur.Text)
        End If

    End Sub

    Private Sub frmPengambilanPoin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Starts in the browse state, with fields read-only and printing off until a voucher is
        ' loaded.
        LockedControl(False)
        cmdTambah.Focus()

        SetIconToolbar()
        setTombol(True)

        cmdCetak.Enabled = False

        ' The branch fields are shown only when branches are in use, which matches the branch
        ' checks in DataIsValid and txtRef's Enter handling.
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False

        If bAdaToko = True Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
    End Sub

    Private Sub frmPengambilanPoin_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize

        ' The panel and grid follow the form size with fixed margins; the grid keeps 245 pixels
        ' for the header area.
        PanelControl1.Width = Me.Width - 20
        PanelControl1.Height = Me.Height - PanelControl2.Height - 20
        grdGrid.Height = Me.Height - 245
    End Sub

    ''' <summary>
    ''' Starts a new voucher after the permission check for "T12": it switches to editing, clears
    ''' the fields, sets the date to now, and takes the number from GetAutoNumber for that date.
    ''' Nothing is written until the header is first saved.
    ''' </summary>
    Private Sub cmdTambah_Click(sender As Object, e As EventArgs) Handles cmdTambah.Click
        If cekPermission(iLevelUser, "T12", eTipeProses.Tambah, "") = False Then Exit Sub

        setTombol(False)

        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdCetak.Enabled = False

        cmdPrev.Enabled = False
        cmdNext.Enabled = False

        LockedControl(True)
        txtToko.Enabled = True
        ClearForm()

        bEdit = False

        ' The date is set before the number is generated, because GetAutoNumber receives it.
        dtTgl.DateTime = Now()

        lblCetak.Text = "0"

        txtFaktur.Text = GetAutoNumber(eJTrans.PengambilanPoin, dtTgl.DateTime, "").ToString
        txtRef.Focus()
    End Sub

    ''' <summary>
    ''' This handler is not attached by a Handles clause.
    ''' </summary>
    Private Sub cmdBatal_Click(sender As Object, e As EventArgs)
        setTombol(True)
        ClearForm()

        cmdTambah.Focus()
    End Sub

    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        ' Asks for confirmation only while Simpan is enabled, that is, while an edit may be
        ' unsaved.
        If cmdSimpan.Enabled = True Then
            If MsgBox("Data belum tersimpan." & vbCrLf & _
                      "Apakah anda tetap ingin menutup form ini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then

                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Edits require, in order: the transaction is not locked for its date, the user has "T12" edit
    ''' permission, and no one else holds the record lock. Only then is the lock claimed with
    ''' LOCKED, and Save, cancel or closing must release it.
    ''' </summary>
    Private Sub cmdUbah_Click(sender As Object, e As EventArgs) Handles cmdUbah.Click
        If LockTransaksi(8, txtFaktur.Text, dtTgl.DateTime, True, False) = True Then Exit Sub
        If cekPermission(iLevelUser, "T12", eTipeProses.Ubah, "") = False Then Exit Sub
        If bFakturLocked(eJTrans.Pembayaran, txtFaktur.Text) = False Then
            LOCKED(eJTrans.Pembayaran, txtFaktur.Text)
        Else
            Exit Sub
        End If

        setTombol(False)
        bEdit = True

        cmdCetak.Enabled = False

        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        txtFaktur.Enabled = False
        cmdTabel.Enabled = False

        cmdPrev.Enabled = False
        cmdNext.Enabled = False

        LockedControl(True)
        ' The branch cannot be changed on an existing voucher.
        txtToko.Enabled = False
        dtTgl.Focus()

        ' Writes the current user and the time, formatted yyyy/MM/dd HH:mm:ss, to the header's
        ' LAST_USER_PRINT and LOE columns.
        ExecuteSQL("UPDATE TAMBILPOINA SET LAST_USER_PRINT='" & SqlText(sUserName) & "',LOE='" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "'" & _
                   " WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'")
    End Sub

    ''' <summary>
    ''' If the header does not exist yet, Save inserts it and stays in editing mode so details can
    ''' be added. If it exists, Save updates it, releases the lock and returns to the browse state
    ''' with printing enabled.
    ''' </summary>
    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        If DataIsValid() = False Then Exit Sub

        If bValidFieldValue("TAMBILPOINA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'") = False Then
            SimpanData()
            RefreshGrid(txtFaktur.Text)
        Else
            SimpanData()
            UNLOCKED(eJTrans.Pembayaran, txtFaktur.Text)

            cmdSimpan.Enabled = False

            cmdCetak.Enabled = True
            cmdTambah.Enabled = True
            cmdTabel.Enabled = True
            cmdHapus.Enabled = True

            cmdPrev.Enabled = True
            cmdNext.Enabled = True
            LockedControl(False)
            cmdCetak.Focus()

        End If

    End Sub

    Private Sub cmdTabel_Click(sender As Object, e As EventArgs) Handles cmdTabel.Click
        ' Lists headers for the browse prompt; USER_EDIT falls back to USER_NAME for headers that
        ' were never edited.
        sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,A.KET,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TAMBILPOINA A "
        ' When bONLINE is set, only headers dated in the current month and year are listed.
        If bONLINE Then
            sSQL = sSQL & "WHERE MONTH(A.TGL)='" & Now.Month & "'" & _
                          " AND YEAR(A.TGL)='" & Now.Year & "' "
        End If

        If ShowPrompt("Prompt Pengambilan Poin", sSQL, "TAMBILPOINA", _
                      New String() {"No. Bukti", "Ref", "Tanggal", "Keterangan", "Cetak", "User", "User Edit"}, True, _
                      New String() {"BUKTI DESC"}, New Integer() {150, 200, 100, 200, 60, 150, 150}, New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then

            ' sValues(0) is the BUKTI column, which is the voucher number.
            RefreshData(sValues(0))
            cmdCetak.Enabled = True
            cmdTambah.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Deletes a header after the date-lock and permission checks and two confirmations. It refuses
    ''' while any TAMBILPOINB row still carries the number, so details must be deleted first.
    ''' </summary>
    Private Sub cmdHapus_Click(sender As Object, e As EventArgs) Handles cmdHapus.Click
        If LockTransaksi(8, txtFaktur.Text, dtTgl.DateTime, True, False) = True Then Exit Sub
        If cekPermission(iLevelUser, "T12", eTipeProses.Hapus, "") = False Then Exit Sub

        If MsgBox("No. Bukti '" & txtFaktur.Text & "' akan di hapus?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then

            If MsgBox("Anda yakin ingin menghapus data di atas?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                If bValidFieldValue("TAMBILPOINB", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'") = True Then
                    MsgBox("Hapus Detil poin dahulu.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                    Exit Sub
                End If
                sSQL = "DELETE FROM TAMBILPOINA" & _
                    " WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'"
                ExecuteSQL(sSQL)

                LockedControl(False)

                setTombol(True)
                ClearForm()

                cmdTambah.Focus()
            End If
        End If
    End Sub

    Private Sub cmdCetak_Click(sender As Object, e As EventArgs) Handles cmdCetak.Click
        If cekPermission(iLevelUser, "T12", eTipeProses.Cetak, "") = False Then Exit Sub
        ' Only the user named ADMINISTRATOR skips the date-lock check before printing.
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            If LockTransaksi(8, txtFaktur.Text, dtTgl.DateTime, True, False) = True Then Exit Sub
        End If

        ' Printing needs at least one row in the grid view.
        If GridView1.RowCount < 1 Then
            MsgBox("Tidak ada detil yang bisa di cetak.", MsgBoxStyle.Information, "Message")
            Exit Sub
        End If

        panelMedia.Visible = True
        ' Centres the print panel in the form. For example, a form 800 wide and a panel 300 wide
        ' give x = 400 - 150 = 250.
        Me.PanelCetak.Location = New Point(CInt((Me.Width / 2) - (Me.PanelCetak.Width / 2)), CInt((Me.Height / 2) - (Me.PanelCetak.Height / 2)))
        Me.PanelCetak.Visible = True
        SimpleButton2.Focus()
    End Sub

    ''' <summary>
    ''' Deletes the focused detail row by its RECNUM after confirmation, then rebinds the grid. It
    ''' does nothing with one row or fewer in the view, or when the new-item row has the focus.
    ''' </summary>
    Private Sub DeleteGrid()
        If GridView1.RowCount <= 1 Then Exit Sub
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then Exit Sub
        If MsgBox("Apakah anda yakin ingin menghapus data ini?",
               MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Message") = MsgBoxResult.Yes Then
            CON = New MySqlConnection(CONNECTION_STRING)
            CON.Open()
            Dim TRANS As MySqlTransaction = CON.BeginTransaction
            Dim bBerhasil As Boolean = True

            sSQL = "DELETE FROM TAMBILPOINB" & _
                   " WHERE RECNUM=" & CInt(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM"))
            If bExecuteSQL(sSQL, True, False) = False Then bBerhasil = False

            If bBerhasil = True Then
                TRANS.Commit()
            Else
                TRANS.Rollback()
            End If
            CON.Close()
            RefreshGrid(txtFaktur.Text)
        End If
    End Sub

    ''' <summary>
    ''' Sets TOTAL to HARGA × QTY for the focused row, for example 2500 × 4 = 10000. An empty or
    ''' non-numeric cell raises a conversion error, and the error is shown in a message.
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

    Private Sub GridView1_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GridView1.FocusedColumnChanged
        ' Any error in this handler is ignored and execution goes on with the next statement.
        On Error Resume Next
        Select Case e.PrevFocusedColumn.FieldName
            Case "NAMA"
                ' Leaving the NAMA column while it is empty opens the detail dialog. sRecordNumber
                ' passes the row's RECNUM, or "" for the new-item row.
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString = "" Then
                    If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then
                        sRecordNumber = ""

                    Else
                        sRecordNumber = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
                    End If
                    frmPembayaranDetil.ShowDialog()
                    grdGrid.Focus()
                End If
        End Select
    End Sub


    Private Sub GridView1_InvalidRowException(sender As Object, e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles GridView1.InvalidRowException
        ' Stops the grid from showing its own invalid-row dialog, since ValidateRow shows its own
        ' message or rejects the row on purpose.
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub

    Private Sub GridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles GridView1.KeyDown
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        If GridView1.RowCount > 0 Then
            If e.KeyCode = Keys.Delete Then
                DeleteGrid()
            ElseIf e.KeyCode = Keys.Escape Then

                ' Escape outside a cell editor sends the focus back to the notes field. In both
                ' cases the pending row changes are cancelled.
                If GridView1.IsEditing = False Then
                    txtKet.Focus()
                End If
                view.CancelUpdateCurrentRow()
            End If
        End If
    End Sub

    Private Sub GridView1_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles GridView1.ValidateRow

        ' A detail row cannot be saved without its header. If the header is missing, it is
        ' validated and inserted first. If that validation fails, the row is marked invalid.
        If bValidFieldValue("TAMBILPOINA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'") = False Then
            If DataIsValid() = False Then e.Valid = False : Exit Sub
            SimpanData()
        End If

        Dim view As DevExpress.XtraGrid.Views.Base.ColumnView = DirectCast(sender, DevExpress.XtraGrid.Views.Base.ColumnView)

        ' A row filled in by PromptFaktur or PromptSupp reaches this point with the flag set, so
        ' it is rejected once and the flag is cleared.
        If bPromptGrid = True Then
            bPromptGrid = False
            e.Valid = False
        Else
            ' Of all the columns, only NAMA is checked: an empty or NULL value rejects the row and
            ' moves the focus to it.
            For Each Column As DevExpress.XtraGrid.Columns.GridColumn In GridView1.Columns
                Select Case Column.FieldName
                    Case "NAMA"
                        If IsDBNull(view.GetRowCellValue(e.RowHandle, "NAMA")) = True Or view.GetRowCellValue(e.RowHandle, "NAMA").ToString = "" Then
                            e.Valid = False
                            MsgBox("Barang tidak boleh kosong.", MsgBoxStyle.Information, "Message")
                            GridView1.FocusedColumn = GridView1.Columns("NAMA")
                            Exit Sub
                        End If
                End Select
            Next
            ' A row that passes has its TOTAL recomputed before it is committed.
            HitTotalGrid()
        End If
    End Sub

    Private Sub GridView1_RowUpdated(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView1.RowUpdated
        ' Each committed row is written to the database at once, instead of being batched until
        ' Save.
        SaveGridData()
    End Sub

    Private Sub SaveGridData()
        Try
            Dim view As DevExpress.XtraGrid.Views.Base.ColumnView = DirectCast(grdGrid.FocusedView, DevExpress.XtraGrid.Views.Base.ColumnView)
            view.CloseEditor()

            ' The command builder generates the commands for daTrading, so Update sends every
            ' change in dtTrading to TAMBILPOINB. The rebind afterwards reloads database-assigned
            ' values such as RECNUM.
            If view.UpdateCurrentRow() Then
                Dim cbTrading As New MySqlCommandBuilder(daTrading)
                daTrading.UpdateCommand = cbTrading.GetUpdateCommand
                daTrading.Update(dtTrading)
            End If
            RefreshGrid(txtFaktur.Text)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Lists purchase invoices (TBELIA) of the focused row's supplier that still have a balance.
    ''' SISA = (NETTO - DISC) - BAYAR + BIAYA. For example, 1,000,000 - 50,000 - 900,000 + 0 =
    ''' 50,000 is listed, while a payment of 950,000 gives 0 and is hidden.
    ''' </summary>
    Private Sub PromptFaktur()
        sSQL = "SELECT *,(TB1.NETTO - TB1.DISC) - TB1.BAYAR + TB1.BIAYA AS SISA FROM ("
        sSQL = sSQL & vbCrLf
        sSQL = sSQL & "SELECT TBA.NO_FAKTUR,TBA.NETTO,SUM(TBA.DISC) AS DISC,SUM(BAYAR) AS BAYAR,SUM(BIAYA) AS BIAYA FROM ("

        sSQL = sSQL & vbCrLf
        ' The LEFT JOIN with IFNULL keeps invoices that have no TAMBILPOINB rows and counts their
        ' discount, payment and cost as 0. The branch filter is added only when branches are in
        ' use.
        sSQL = sSQL & "SELECT A.NO_FAKTUR,A.NETTO,IFNULL(B.DISC,0) AS DISC,IFNULL(B.BAYAR,0) AS BAYAR,IFNULL(B.BIAYA,0) AS BIAYA FROM TBELIA A LEFT JOIN TAMBILPOINB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bAdaToko = False, "", "A.TOKO='" & SqlText(sToko) & "' AND") & " A.SUPP='" & SqlText(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SUPP")).ToString) & "'" & vbCrLf

        sSQL = sSQL & ") TBA GROUP BY TBA.NO_FAKTUR,TBA.NETTO" & vbCrLf
        sSQL = sSQL & ") TB1 WHERE ((TB1.NETTO - TB1.DISC) - TB1.BAYAR + TB1.BIAYA) > 0" & vbCrLf

        If ShowPrompt("Prompt Faktur", sSQL, "TBELIA", _
                      New String() {"No. Faktur", "Saldo Hutang", "Potongan", "Pembayaran", "Biaya", "Sisa"}, False, _
                      New String() {"NO_FAKTUR"}, New Integer() {150, 100, 100, 100, 100, 100}, New Boolean() {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' The flag makes the grid's next validation reject the row once, so the values filled
            ' in below are not committed by this validation.
            bPromptGrid = True
            ' On the new-item row a real row is added first. The chosen invoice number and its
            ' SISA are then copied in, with zero discount, payment, cost and total, and the
            ' voucher number is set.
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then
                bPromptGrid = True
                GridView1.AddNewRow()
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NO_FAKTUR"), sValues(0))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SALDO"), sValues(1))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("DISC"), 0)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("BAYAR"), 0)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("BIAYA"), 0)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TOTAL"), "0")
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("VOUCHER"), txtFaktur.Text)

                bPromptGrid = True
                GridView1.UpdateCurrentRow()
            Else
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NO_FAKTUR"), sValues(0))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SALDO"), sValues(1))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("DISC"), 0)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("BAYAR"), 0)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("BIAYA"), 0)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TOTAL"), "0")
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("VOUCHER"), txtFaktur.Text)

            End If
            ' The flag is cleared once the cells are filled, so a later validation checks the row
            ' normally.
            GridView1.FocusedColumn = GridView1.Columns("NO_FAKTUR")
            bPromptGrid = False
        End If

    End Sub
    Private Sub PromptSupp()
        ' Copies the second and third selected values into SUPP and NAMA, using the same one-shot
        ' flag and new-row handling as PromptFaktur.
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", _
                      New String() {"Nama", "Kode", "Alamat"}, False, _
                      New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            bPromptGrid = True
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then
                bPromptGrid = True
                GridView1.AddNewRow()
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SUPP"), sValues(1))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NAMA"), sValues(2))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("VOUCHER"), txtFaktur.Text)

                bPromptGrid = True
                GridView1.UpdateCurrentRow()
            Else
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SUPP"), sValues(1))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NAMA"), sValues(2))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("VOUCHER"), txtFaktur.Text)

            End If
            GridView1.FocusedColumn = GridView1.Columns("NAMA")
            bPromptGrid = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the input dialog and then returns the focus to the grid.
    ''' </summary>
    Private Sub reLookFaktur_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles reLookFaktur.ButtonClick
        frmPengambilanPoinInput.ShowDialog()
        grdGrid.Focus()
    End Sub

    Private Sub reLookFaktur_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles reLookFaktur.KeyDown

        If e.KeyCode = Keys.F1 Then
            frmPengambilanPoinInput.ShowDialog()
        ElseIf e.KeyCode = Keys.Enter Then
            frmPengambilanPoinInput.ShowDialog()
        End If
        ' The focus goes back to the grid after any key, not only after F1 or Enter.
        grdGrid.Focus()
    End Sub

    Private Sub repLookSupp_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repLookSupp.ButtonClick
        ' The header is saved first when it does not exist yet, so the detail dialog always has a
        ' voucher to attach to. A failed validation stops here.
        If bValidFieldValue("TAMBILPOINA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'") = False Then
            If DataIsValid() = False Then Exit Sub
            SimpanData()
        End If

        ' sRecordNumber tells the detail dialog which row to edit, with "" for a new row.
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then
            sRecordNumber = ""
        Else
            sRecordNumber = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
        End If
        frmPembayaranDetil.ShowDialog()
        grdGrid.Focus()
    End Sub

    Private Sub repLookSupp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles repLookSupp.KeyDown
        If e.KeyCode = Keys.F1 Then
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then
                sRecordNumber = ""
            Else
                sRecordNumber = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
            End If
            frmPembayaranDetil.ShowDialog()
            grdGrid.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Prints the voucher report filtered on its number, with the company name as a parameter. It
    ''' differs from SimpleButton2 only in the sixth argument, False here and True there. Afterwards
    ''' the header is reloaded so lblCetak shows the stored ICETAK.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim sKey As String = txtFaktur.Text

        PanelCetak.Visible = False
        panelMedia.Visible = True

        cmdCetak.Focus()
        ' Lets the hidden print panel repaint before the report opens.
        Application.DoEvents()

        Dim sParam() As String = New String() {"NamaPerusahaan"}
        Dim sValue() As String = New String() {GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}

        ShowReportRibbon(Application.StartupPath & "\Report\FAmbilPoin.repx", "[NO_FAKTUR] = '" & sKey & "'",
                         sParam, sValue, "Print Bukti Ambil Poin",
                         False, True, "", "", Nothing, Nothing, eJTrans.PengambilanPoin, txtFaktur.Text,
                         False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)
        bPrint = False
        RefreshData(txtFaktur.Text)
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Dim sKey As String = txtFaktur.Text

        PanelCetak.Visible = False
        panelMedia.Visible = True

        cmdCetak.Focus()
        Application.DoEvents()

        Dim sParam() As String = New String() {"NamaPerusahaan"}
        Dim sValue() As String = New String() {GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}

        ShowReportRibbon(Application.StartupPath & "\Report\FAmbilPoin.repx", "[NO_FAKTUR] = '" & sKey & "'",
                         sParam, sValue, "Print Bukti Ambil Poin",
                         True, True, "", "", Nothing, Nothing, eJTrans.PengambilanPoin, txtFaktur.Text,
                         False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)
        bPrint = False

        RefreshData(txtFaktur.Text)
    End Sub
    Private Sub txtToko_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick

        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                      New String() {"Nama", "Kode", "Alamat"}, False, _
                      New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    Private Sub txtToko_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtToko.EditValueChanged
        ' An unknown branch code gets the default "", which clears the displayed name.
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'", "NAMA", "").ToString

    End Sub
    Private Sub repDelete_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
        DeleteGrid()
    End Sub

    Private Sub cmdNext_Click(sender As Object, e As EventArgs) Handles cmdNext.Click
        ' True asks for the next voucher after the current number; an empty result means there is
        ' none, and the form is left unchanged.
        Dim sFaktur As String = GetFakturFromNavigation(ModuleProject.Trans.TAMBILPOINA, txtFaktur.Text, True)

        If sFaktur <> "" Then
            bDariNavigasi = True
            RefreshData(sFaktur)
            bDariNavigasi = False
        End If
    End Sub

    Private Sub cmdPrev_Click(sender As Object, e As EventArgs) Handles cmdPrev.Click
        ' False asks for the previous voucher; an empty result leaves the form unchanged.
        Dim sFaktur As String = GetFakturFromNavigation(ModuleProject.Trans.TAMBILPOINA, txtFaktur.Text, False)

        If sFaktur <> "" Then
            bDariNavigasi = True
            RefreshData(sFaktur)
            bDariNavigasi = False
        End If
    End Sub

    Private Sub GridView1_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Dim column As DevExpress.XtraGrid.Columns.GridColumn = e.Column
        ' The ROW_NO column shows 1-based row numbers with a trailing dot, so the first row shows
        ' "1.". A negative source index, as on the new-item row, shows the current row count
        ' instead.
        Select Case column.Name
            Case "ROW_NO"
                If e.ListSourceRowIndex >= 0 Then
                    e.DisplayText = (e.ListSourceRowIndex + 1).ToString + "."
                Else
                    e.DisplayText = GridView1.RowCount.ToString + "."
                End If
            Case Else
        End Select
    End Sub

    Private Sub GridView1_GotFocus(sender As Object, e As EventArgs) Handles GridView1.GotFocus
    End Sub


End Class
