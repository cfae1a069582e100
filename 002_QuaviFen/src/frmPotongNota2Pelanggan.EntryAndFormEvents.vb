' Drives the header-entry side of a customer note-deduction form: keyboard navigation between the
' header fields, validation, saving the header row, and reloading the detail grid. Pressing Enter
' in the last header field runs DataIsValid, then SimpanData writes TPOTONGNOTA2A, then
' RefreshGrid reloads the TPOTONGNOTA2B lines and writes their NILAI_RETUR sum back into the
' header TOTAL. Batal, the form's Escape handler and FormClosing all release the note through
' UNLOCKED, and Batal also resets buttons and fields. The state they share is the note number in
' txtFaktur, the bEdit flag and whether cmdSimpan, cmdTambah and cmdCetak are enabled, which
' decide what Escape and the prompts do.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars

Partial Public Class frmPotongNota2Pelanggan
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Fills the warehouse lookup used in the grid with code and name, leaving out warehouses whose
    ''' TIPE is '1'; a NULL TIPE counts as '0', so such rows stay in the list.
    ''' </summary>
    Private Sub SetLookUpGD()
        Try
            Dim rsLookup As DataSet = New DataSet
            Dim bsLookup As BindingSource

            sSQL = "SELECT KODE AS GD,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "

            ' In single-branch mode, the user's MLOGIN_GD rows limit the list only when the
            ' MLOGIN_GD system setting is "0" and the user has no 'SG' row. In multi-branch mode
            ' the list is filtered by branch.
            If Not bMultiCabang Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & MySqlHelper.EscapeString(sUserName) & "'") Then
                        sSQL += "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID=@UID)"
                    End If
                End If
            Else
                If bAdaToko Then
                    sSQL += "AND CABANG=@CABANG "
                Else
                    sSQL += "AND CABANG=@CABANG "
                End If
            End If

            Dim daLookup As MySqlDataAdapter = New MySqlDataAdapter(sSQL, CN)
            ' Both parameters are added whatever the final SQL contains. @CABANG comes from the
            ' visible branch field when branches are shown and from sToko otherwise.
            daLookup.SelectCommand.Parameters.AddWithValue("@UID", sUserName)
            daLookup.SelectCommand.Parameters.AddWithValue("@CABANG", If(bAdaToko, txtToko.Text, sToko))
            daLookup.Fill(rsLookup, "GD")
            bsLookup = New BindingSource(rsLookup, "GD")

            repLookGD.Columns.Clear()
            repLookGD.DataSource = bsLookup
            repLookGD.DisplayMember = "GD"
            repLookGD.ValueMember = "GD"
            ' 450 is the sum of the two column widths below (100 + 350), so the popup fits both
            ' columns.
            repLookGD.PopupWidth = 450
            With repLookGD.Columns
                .Add(New LookUpColumnInfo("GD", 100, "Gudang"))
                .Add(New LookUpColumnInfo("NAMA", 350, "Nama"))
            End With
            repLookGD.SearchMode = SearchMode.AutoComplete
            repLookGD.AutoSearchColumnIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the detail lines of note sKey in RECNUM order. Any sSearch text is inserted as extra
    ''' SQL right after the NO_FAKTUR condition, so it must begin with a connector such as AND.
    ''' </summary>
    Sub RefreshGrid(ByVal sKey As String, Optional ByVal sSearch As String = "")
        Try
            daTrading = New MySqlDataAdapter("SELECT * FROM " & _
                                            "TPOTONGNOTA2B WHERE NO_FAKTUR=@NO_FAKTUR " & sSearch & " ORDER BY RECNUM", CN)
            daTrading.SelectCommand.Parameters.AddWithValue("@NO_FAKTUR", sKey)
            ' The command builder gives daTrading generated insert, update and delete commands, so
            ' later Update calls on this adapter can write grid edits back to TPOTONGNOTA2B.
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)
            grdGrid.DataSource = dtTrading

            ' Recomputes the header total from the detail rows on every refresh. IFNULL turns an
            ' empty note into 0 rather than NULL.
            Dim dTotal As Double = CDbl(GetFieldValue("TPOTONGNOTA2B", "NO_FAKTUR='" & MySqlHelper.EscapeString(sKey) & "'", "IFNULL(SUM(NILAI_RETUR),0)", ""))
            ' Invariant culture keeps the decimal point as "." in the SQL text whatever the
            ' machine's regional settings are.
            ExecuteSQL("UPDATE TPOTONGNOTA2A SET TOTAL=" & dTotal.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(sKey) & "'")

            ' Puts the grid focus back on the row index remembered in iLastRow after the data
            ' source is replaced.
            GridView1.FocusedRowHandle = iLastRow
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Any exception leaves the function without a Return, so it yields False and the save is
    ''' blocked.
    ''' </summary>
    ''' <summary>
    ''' Writes the header to TPOTONGNOTA2A: the first save of a new note inserts it (print count 0
    ''' and the creating user), every later save updates it.
    ''' </summary>
    Private Sub SimpanData()
        ' Slot order matches the @p0..@p8 names. The update leaves out @p7 (the current time), so
        ' TGL_INPUT is set only on insert. @p6 is stored as USER_EDIT on update and as USER_NAME
        ' on insert.
        Dim oNilai() As Object = {txtRef.Text, IIf(bAdaToko, txtToko.Text, sToko), dtTgl.DateTime, txtPelanggan.Text, txtSalesman.Text, txtKet.Text, sUserName, Now, txtFaktur.Text}
        ' The result of the update is compared with 0: when it reports nothing changed, the note
        ' is new and the insert below runs with the same values.
        If ExecuteSQLParam("UPDATE TPOTONGNOTA2A SET REF=@p0,CABANG=@p1,TGL=@p2,PELANGGAN=@p3,SALESMAN=@p4,KET=@p5,USER_EDIT=@p6 WHERE NO_FAKTUR=@p8", oNilai) = 0 Then
            ExecuteSQLParam("INSERT INTO TPOTONGNOTA2A(REF,CABANG,TGL,PELANGGAN,SALESMAN,KET,USER_NAME,TGL_INPUT,NO_FAKTUR,ICETAK) VALUES(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,0)", oNilai)
        End If
    End Sub

    ''' <summary>
    ''' Checks run in order and stop at the first failure: trial limit, customer, salesman, branch,
    ''' then the date rules. Each failure shows a message, focuses the field at fault and returns
    ''' False.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            If bTrial Then
                sSQL = "SELECT COUNT(NO_FAKTUR) AS JUMLAH FROM TPOTONGNOTA2A"
                Dim rs As New DataSet
                rs = GetDataSet("TPOTONGNOTA2A", sSQL)
                ' In trial mode, once the header table holds more than 1500 notes, no further save
                ' is allowed.
                If CDbl(rs.Tables("TPOTONGNOTA2A").Rows(0).Item("JUMLAH")) > 1500 Then
                    MsgBox("Ini adalah program trial. Semua transaksi hanya dibatasi sampai 1500 " & _
                           "transaksi saja.")
                    Return False
                End If
            End If

            If txtPelanggan.Text = "" Then
                MsgBox("Pelanggan tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtPelanggan.Focus()
                Return False
            End If

            ' Only checks that the customer code exists; unlike the Enter handler of that field,
            ' it does not require AKTIF=1.
            If Not bValidFieldValue("MPELANGGAN", "KODE='" & MySqlHelper.EscapeString(txtPelanggan.Text) & "'") Then
                MsgBox("Salah pengisian di kolom Pelanggan.", MsgBoxStyle.Information, "Pesan")
                txtPelanggan.Focus()
                Return False
            End If

            ' The salesman is optional, and a code is checked only when one has been typed.
            If txtSalesman.Text <> "" Then
                If Not bValidFieldValue("MSALESMAN", "KODE='" & MySqlHelper.EscapeString(txtSalesman.Text) & "'") Then
                    MsgBox("Salah pengisian di kolom Salesman.", MsgBoxStyle.Information, "Pesan")
                    txtSalesman.Focus()
                    Return False
                End If
            End If

            If bAdaToko Then
                If txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                    txtToko.Focus()
                    Return False
                End If

                ' The head-office code sTokoPusat is accepted without an MCABANG lookup.
                If Not txtToko.Text = sTokoPusat Then
                    If Not bValidFieldValue("MCABANG", "KODE='" & MySqlHelper.EscapeString(txtToko.Text) & "'") Then
                        MsgBox("Salah pengisian di kolom cabang.", MsgBoxStyle.Information, "Pesan")
                        txtToko.Focus()
                        Return False
                    End If
                End If
            End If

            If dtTgl.DateTime > Now Then
                MsgBox("Invalid Periode. Tanggal tidak bisa lebih besar dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                dtTgl.Focus()
                Return False
            End If

            ' MUNDUR_TGL sets how far back the date may go: 0 (or less) skips both checks below, 1
            ' allows no past date, and a value n above 1 allows n-1 days back.
            Dim iPeriodeTahun As Integer = GetFieldValue("MSYSTEM", "", "MUNDUR_TGL", "")

            ' A setting of 1 drops to 0 here, so any positive day difference fails. Because the
            ' value is now 0, the block below is skipped.
            If iPeriodeTahun = 1 Then
                iPeriodeTahun -= 1
                If Not bEdit Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Now) > iPeriodeTahun Then
                        MsgBox("Invalid Periode." & vbCrLf & _
                               "Tanggal tidak bisa mundur dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    ' When editing, the limit is counted back from the note's stored TGL_INPUT
                    ' rather than from today. As a result, re-saving an older note does not fail
                    ' only because time has passed.
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TPOTONGNOTA2A", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'", "TGL_INPUT", ""))) > iPeriodeTahun Then
                        MsgBox("Invalid Periode." & vbCrLf & _
                               "Tanggal tidak bisa mundur dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                End If
            End If

            ' Example: a setting of 3 becomes 2, so a date 2 days back passes, 3 days back fails,
            ' and the message says "H-2".
            If iPeriodeTahun > 1 Then
                iPeriodeTahun -= 1
                If Not bEdit Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Now) > iPeriodeTahun Then
                        MsgBox("Invalid Periode." & vbCrLf & _
                               "Tanggal hanya bisa mundur " & CStr(iPeriodeTahun) & "hari (H-" & CStr(iPeriodeTahun) & "), dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TPOTONGNOTA2A", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'", "TGL_INPUT", ""))) > iPeriodeTahun Then
                        MsgBox("Invalid Periode." & vbCrLf & _
                               "Tanggal hanya bisa mundur " & CStr(iPeriodeTahun) & "hari (H-" & CStr(iPeriodeTahun) & "), dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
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
    ''' Cancels the current entry. While cmdSimpan is enabled, data is unsaved and the user must
    ''' confirm; a No leaves everything as it is. Both paths release the note lock before clearing,
    ''' because ClearForm empties txtFaktur, which UNLOCKED needs.
    ''' </summary>
    Private Sub Batal()
        If cmdSimpan.Enabled Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah perubahan data ingin dibatalkan?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                UNLOCKED(eJTrans.PotongNota2, txtFaktur.Text)
                LockedControl(False)
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
                cmdPrev.Enabled = True
                cmdNext.Enabled = True
            Else : Exit Sub
            End If
        Else
            UNLOCKED(eJTrans.PotongNota2, txtFaktur.Text)
            LockedControl(False)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
            cmdPrev.Enabled = True
            cmdNext.Enabled = True
        End If
        ' The timer is reset whenever the entry is cancelled; a No to the prompt keeps editing.
        Timer1.Enabled = False
        AutoRefresh.Visible = False
    End Sub

    ''' <summary>
    ''' Enter moves through the header fields in order: number, reference, date, customer, salesman.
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
    ''' F1, or Enter on an empty field, opens the branch picker. sValues(1) is the second selected
    ''' column, KODE.
    ''' </summary>
    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", _
         "MCABANG", New String() {"Nama", _
                                        "Kode", _
                                        "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtToko.Text = sValues(1)
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", _
             "MCABANG", New String() {"Nama", _
                                        "Kode", _
                                        "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtToko.Text = sValues(1)
            Else
                ' Enter on a filled branch field saves the header at once, in the same way as
                ' Enter on the salesman field.
                If Not DataIsValid() Then
                    Exit Sub
                Else
                    SimpanData()
                    RefreshGrid(txtFaktur.Text)
                    GridView1.RefreshData()
                    grdGrid.Focus()
                    ' VisibleColumns(1) places the cursor on the second visible grid column, ready
                    ' for the first line entry.
                    GridView1.FocusedColumn = Me.GridView1.VisibleColumns(1)
                End If
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    ''' <summary>
    ''' Swallowing Up and Down stops the date editor from stepping the date while the user moves
    ''' around the form.
    ''' </summary>
    Private Sub dtTgl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPelanggan.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtPelanggan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter opens the picker when the code is empty or does not match an active customer,
            ' and moves on to the salesman only for a valid active code. After a pick, focus stays
            ' here so that a second Enter confirms.
            If txtPelanggan.Text = "" Or Not bValidFieldValue("MPELANGGAN", "KODE='" & MySqlHelper.EscapeString(txtPelanggan.Text) & "' AND AKTIF=1") Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE AKTIF=1", _
             "MPELANGGAN", New String() {"Nama", _
                                        "Kode", _
                                        "Alamat"}, True, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.PELANGGAN, eJTrans.Master, "", "") Then txtPelanggan.Text = sValues(1)
            Else
                txtSalesman.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE AKTIF=1", _
         "MPELANGGAN", New String() {"Nama", _
                                        "Kode", _
                                        "Alamat"}, True, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.PELANGGAN, eJTrans.Master, "", "") Then txtPelanggan.Text = sValues(1)
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtSalesman_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSalesman.KeyDown
        ' Keys pressed with Ctrl are ignored, so Ctrl+arrow navigation handled by the form does
        ' not trigger a save.
        If Not e.Control Then
            If e.KeyCode = Keys.Enter Then
                ' The save path is validate, write the header, reload the lines (which also
                ' updates TOTAL), then move focus into the grid. Nothing is written when
                ' validation fails.
                If Not DataIsValid() Then
                    Exit Sub
                Else
                    SimpanData()
                    RefreshGrid(txtFaktur.Text)
                    GridView1.RefreshData()
                    grdGrid.Focus()
                    GridView1.FocusedColumn = Me.GridView1.VisibleColumns(1)
                End If
            ElseIf e.KeyCode = Keys.Escape Then
                Batal()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The button picker lists only active salesmen and copies the chosen KODE (column 1) into the
    ''' field.
    ''' </summary>
    Private Sub txtSalesman_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE FROM MSALESMAN " & _
            "WHERE AKTIF=1", _
        "MSALESMAN", New String() {"Nama", _
                                     "Kode"}, False, New String() {"NAMA"}, New Integer() {250, _
                                                                                           100}, New Boolean() {True, _
                                                                                                                True}, enumMaster.SALESMAN, eJTrans.Master, "", "") Then txtSalesman.Text = sValues(1)
    End Sub

    ''' <summary>
    ''' Looks up the name again on every change, including each keystroke, and matches only active
    ''' salesmen.
    ''' </summary>
    Private Sub txtSalesman_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSalesman.EditValueChanged
        txtNamaSalesman.Text = GetFieldValue("MSALESMAN", "KODE='" & MySqlHelper.EscapeString(txtSalesman.Text) & "' AND AKTIF=1", "NAMA", "").ToString
    End Sub

    Private Sub txtKet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKet.KeyDown
        If Not e.Control Then
            ' Enter does nothing here; only Escape acts, and it cancels the entry.
            If e.KeyCode = Keys.Enter Then
            ElseIf e.KeyCode = Keys.Escape Then
                Batal()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The focus returns to the Add button every time the form becomes active.
    ''' </summary>
    Private Sub frmPotongNota2Pelanggan_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        cmdTambah.Focus()
    End Sub

    Private Sub frmPotongNota2Pelanggan_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Releases the lock on any note still shown, so closing the form in the middle of an edit
        ' does not leave it locked.
        If Not txtFaktur.Text = "" Then UNLOCKED(eJTrans.PotongNota2, txtFaktur.Text)
    End Sub

    Private Sub frmPotongNota2Pelanggan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape works in priority order: it first closes the print panel, then closes the form
        ' when in browse mode (Add is enabled), otherwise it cancels the entry when Print is
        ' enabled and disables Print afterwards.
        If e.KeyCode = Keys.Escape Then
            If PanelCetak.Visible Then
                PanelCetak.Visible = False
            ElseIf cmdTambah.Enabled = True Then
                Me.Close()
            ElseIf cmdCetak.Enabled = True Then
                Batal()
                cmdCetak.Enabled = False
            End If
        ElseIf e.KeyCode = Keys.F3 Then
            ' Search is offered only when the grid holds more than one row; an open panel can
            ' always be closed.
            If GridView1.RowCount > 1 Or panelSearch.Visible Then
                If panelSearch.Visible = False Then
                    panelSearch.Visible = True
                    txtSearch.Focus()
                Else
                    panelSearch.Visible = False
                    txtSearch.Text = ""
                    RefreshGrid(txtFaktur.Text)
                End If
            End If
        ElseIf e.KeyCode = Keys.F4 Then
            ' Function-key shortcuts act only when their button is enabled, and they use
            ' PerformClick, so the button's own permission and state checks still apply.
            If cmdTambah.Enabled = True Then cmdTambah.PerformClick()
        ElseIf e.KeyCode = Keys.F5 Then
            If cmdUbah.Enabled = True Then cmdUbah.PerformClick()
        ElseIf e.KeyCode = Keys.F6 Then
            If cmdHapus.Enabled = True Then cmdHapus.PerformClick()
        ElseIf e.KeyCode = Keys.F7 Then
            If cmdTabel.Enabled = True Then cmdTabel.PerformClick()
        ElseIf e.KeyCode = Keys.F8 Then
            If cmdCetak.Enabled = True Then cmdCetak.PerformClick()
        ElseIf e.KeyCode = Keys.F12 Then
            If cmdSimpan.Enabled = True Then cmdSimpan.PerformClick()
        ElseIf e.Control And e.KeyCode = Keys.Right Then
            If cmdNext.Enabled = True Then cmdNext.PerformClick()
        ElseIf e.Control And e.KeyCode = Keys.Left Then
            If cmdPrev.Enabled = True Then cmdPrev.PerformClick()
        ElseIf e.Shift And e.KeyCode = Keys.F1 Then
            ' Edit history is shown only for a note that already exists in the header table.
            If Not bValidFieldValue("TPOTONGNOTA2A", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'") Then Exit Sub
            ShowInfoUserEdit(eJTrans.PotongNota2, txtFaktur.Text)
        End If
    End Sub

    ''' <summary>
    ''' Order matters here: the warehouse lookup is loaded first, then controls are unlocked, then
    ''' the toolbar state is set. Print starts disabled and the print counter label starts blank
    ''' until a note is shown.
    ''' </summary>
    Private Sub frmPotongNota2Pelanggan_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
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

        ' The branch fields appear only when the setup uses branches (bAdaToko); otherwise the
        ' branch comes from sToko.
        If bAdaToko Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
    End Sub

    Private Sub frmPotongNota2Pelanggan_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        PanelControl1.Width = Me.Width - 20
        PanelControl1.Height = Me.Height - PanelControl2.Height - 20
        ' The grid height is tied to the form height, leaving a fixed 305 pixels for the header
        ' area and toolbar.
        grdGrid.Height = Me.Height - 305
    End Sub

    ''' <summary>
    ''' Starts a new note once the permission check passes. Navigation, edit, delete and print
    ''' buttons are disabled for the duration of the entry.
    ''' </summary>
    Private Sub cmdTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        If Not cekPermission(iLevelUser, "RS7", eTipeProses.Tambah, "") Then Exit Sub
        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdCetak.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False
        LockedControl(True)
        ClearForm()
        ' bEdit False makes DataIsValid measure the back-date limit from today, not from a stored
        ' input date.
        bEdit = False
        dtTgl.DateTime = Now
        lblCetak.Text = "0"
        ' The date is set before the number is generated because GetAutoNumber receives that date.
        txtFaktur.Text = GetAutoNumber(eJTrans.PotongNota2, dtTgl.DateTime, "").ToString
        txtRef.Focus()
        ' Timer1 runs only during an entry; Batal turns it off again.
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Unlike Batal, this resets the buttons and the form without asking and without releasing the
    ''' note lock.
    ''' </summary>
    Private Sub cmdBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        setTombol(True)
        ClearForm()
        cmdTambah.Focus()
    End Sub

    Private Sub cmdKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        ' An enabled Save button means unsaved data, so closing the form needs confirmation; a No
        ' keeps the form open.
        If cmdSimpan.Enabled = True Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah anda tetap ingin menutup form ini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                Me.Close()
            Else : Exit Sub
            End If
        Else
            Me.Close()
        End If
    End Sub

End Class
