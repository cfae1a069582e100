' Windows form for entering debit notes: a header row in TNOTADEBETA and lines in TNOTADEBETB,
' shown in a DevExpress grid. The toolbar switches the form between a browse state and an entry or
' edit state through setTombol and LockedControl. Editing an existing voucher is guarded by
' LockTransaksi, permission checks and a LOCKED claim, which cancel, save and form closing release
' with UNLOCKED. DataIsValid checks the header and SimpanData writes it; ValidateRow and the
' supplier lookup both save the header first when it is not yet stored. Grid lines are filled into
' a DataTable through a MySqlDataAdapter and written back through its command builder after each
' row update, and deleted lines are copied into DELETE_KEUANGAN first. Printing copies the joined
' header and lines into FKEUANGAN under RANDOM_ID and opens a report filtered on that id and
' voucher.
Imports BELREVEX.CELLULAR
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports MySql.Data.MySqlClient
Public Class frmNotaDebet
    ''' <summary>
    ''' True only while cmdNext_Click or cmdPrev_Click is loading the adjacent voucher through
    ''' RefreshData.
    ''' </summary>
    Private bDariNavigasi As Boolean = False
    ''' <summary>
    ''' False for a new voucher (cmdTambah_Click) and True once cmdUbah_Click opens an existing one;
    ''' DataIsValid uses it to decide whether the backdating limit is counted from today or from the
    ''' stored TGL_INPUT.
    ''' </summary>
    Private bEdit As Boolean = False
    ''' <summary>
    ''' Lines of the current voucher bound to grdGrid. RefreshGrid replaces this table, the adapter
    ''' and the command builder on every call, so SaveGridData works with the most recently created
    ''' set.
    ''' </summary>
    Private dtTrading As DataTable
    Private daTrading As MySqlDataAdapter
    Private cbTrading As MySqlCommandBuilder
    ''' <summary>
    ''' One-shot flag set by PromptFaktur and PromptSupp around their own UpdateCurrentRow call;
    ''' ValidateRow clears it and rejects that single validation pass.
    ''' </summary>
    Dim bPromptGrid As Boolean = False
    Dim bPrint As Boolean = False

    ''' <summary>
    ''' Points each toolbar button at the shared image list on frmUtama with its own image index;
    ''' called once from Load.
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
    ''' True gives the browse state (add and browse on; edit, delete and save off), False the
    ''' reverse for entry or editing. Print, navigation and caller-specific exceptions are set by
    ''' the callers after this call.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
    End Sub

    ''' <summary>
    ''' Despite the name, True unlocks: the header editors and every grid column become editable and
    ''' a new-item row appears at the bottom. False makes them read-only and removes that row. The
    ''' voucher number and store name stay read-only either way.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        '1.Set Kondisi textbox,lookupedit,memoedit ReadOnly/Tidak
        txtVoucher.Properties.ReadOnly = True
        txtRef.Properties.ReadOnly = Not bLocked
        txtToko.Properties.ReadOnly = Not bLocked
        txtNamaToko.Properties.ReadOnly = True
        dtTgl.Properties.ReadOnly = Not bLocked
        txtKet.Properties.ReadOnly = Not bLocked
        txtTipeBayar.Properties.ReadOnly = Not bLocked

        '2.Set Kondisi DevGrid
        For i As Integer = 0 To GridView1.Columns.Count - 1
            GridView1.Columns(i).OptionsColumn.AllowEdit = bLocked
        Next
        If bLocked Then
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Else
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None
        End If

        ' The locked label is hidden here in both cases; RefreshData sets it again from
        ' LockTransaksi when a voucher is loaded.
        lblLocked.Visible = False
    End Sub

    ''' <summary>
    ''' Blanks every header field and the print counter, then rebinds the grid through RefreshGrid
    ''' with an empty key.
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

        '*Empty Grid
        RefreshGrid("")
    End Sub

    ''' <summary>
    ''' Loads one header by voucher number into the editors and then its lines into the grid; with
    ''' no matching header the form is cleared. Any error, such as a TGL that CDate cannot convert,
    ''' is shown in a message and the fields already filled keep their values.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try
            sSQL = "SELECT * FROM TNOTADEBETA WHERE VOUCHER='" & MySqlHelper.EscapeString(sKey) & "'"
            Dim DS As New DataSet
            DS = GetDataSet("TNOTADEBETA", sSQL)

            If DS.Tables("TNOTADEBETA").Rows.Count > 0 Then
                txtVoucher.Text = DS.Tables("TNOTADEBETA").Rows(0).Item("VOUCHER").ToString
                txtRef.Text = DS.Tables("TNOTADEBETA").Rows(0).Item("REF").ToString
                txtToko.Text = DS.Tables("TNOTADEBETA").Rows(0).Item("CABANG").ToString
                dtTgl.DateTime = CDate(DS.Tables("TNOTADEBETA").Rows(0).Item("TGL"))
                txtKet.Text = DS.Tables("TNOTADEBETA").Rows(0).Item("KET").ToString
                lblCetak.Text = DS.Tables("TNOTADEBETA").Rows(0).Item("ICETAK").ToString
                txtTipeBayar.Text = DS.Tables("TNOTADEBETA").Rows(0).Item("TIPE_BAYAR").ToString

                ' Here the LockTransaksi result only drives the label; the same check with other
                ' flags is what blocks edit, delete and print.
                If LockTransaksi(10, txtVoucher.Text, dtTgl.DateTime, False, True) = True Then
                    lblLocked.Visible = True
                Else
                    lblLocked.Visible = False
                End If

                RefreshGrid(txtVoucher.Text)

                ' Edit and delete become available as soon as a stored voucher is on screen.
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
    ''' Builds a fresh adapter with a parameterised SELECT on VOUCHER and attaches a
    ''' MySqlCommandBuilder so the adapter can later produce the write statements SaveGridData
    ''' needs. It then fills a new DataTable and binds it. Uncommitted changes in the previous table
    ''' are dropped with it.
    ''' </summary>
    Sub RefreshGrid(ByVal sKey As String)
        Try
            daTrading = New MySqlDataAdapter("SELECT * FROM TNOTADEBETB WHERE VOUCHER=@VOUCHER", CN)
            daTrading.SelectCommand.Parameters.AddWithValue("@VOUCHER", sKey)
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)
            grdGrid.DataSource = dtTrading

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, Nothing)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when every header check passes: a date is entered, the store code is
    ''' filled and found in MCABANG when stores are enabled (the code sTokoPusat skips the lookup),
    ''' the date is not in the future, and the MSYSTEM.MUNDUR_TGL backdating rule holds. Each
    ''' failure shows a message and focuses the field at fault; an exception leaves the Boolean
    ''' result at its default False.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        '1 Cek Tanggal 
        Try
            If dtTgl.Text = "" Then
                MsgBox("Tanggal tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                dtTgl.Focus()
                DataIsValid = False
                Exit Function
            End If

            '2 Cek Toko
            If bAdaToko Then
                If txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                    txtToko.Focus()
                    DataIsValid = False
                    Exit Function
                End If
                If txtToko.Text <> sTokoPusat Then
                    '3 Cek Toko
                    If bValidFieldValue("MCABANG", "KODE='" & MySqlHelper.EscapeString(txtToko.Text) & "'") = False Then
                        MsgBox("Salah pengisian di kolom toko.", MsgBoxStyle.Information, "Pesan")
                        txtToko.Focus()
                        DataIsValid = False
                        Exit Function
                    End If
                End If
            End If

            '4 Jangan mundur tanggal dari tanggal sekarang
            If dtTgl.DateTime > Now Then
                MsgBox("Invalid Periode. Tanggal tidak bisa lebih besar dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                dtTgl.Focus()
                DataIsValid = False
                Exit Function
            End If

            ' MUNDUR_TGL gives the allowed days back and is reduced by one before comparing: 0 or
            ' less turns the rule off, 1 allows only a DateDiff of 0. The two blocks never both
            ' run, because a value of 1 is already 0 when the second test is reached.
            Dim iUndur As Integer = CType(GetFieldValue("MSYSTEM", "", "MUNDUR_TGL", ""), Integer)
            If iUndur = 1 Then
                iUndur = iUndur - 1
                If bEdit = False Then       'Jika Mode Baru
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Date.Now) > iUndur Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        DataIsValid = False
                        Exit Function
                    End If
                Else                    'Jika Mode Edit/Ubah
                    ' In edit mode the limit is counted back from the voucher's stored TGL_INPUT
                    ' instead of today, so a voucher being edited is measured against the day it
                    ' was entered.
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TNOTADEBETA", "VOUCHER='" & MySqlHelper.EscapeString(txtVoucher.Text) & "'", "TGL_INPUT", ""))) > iUndur Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        DataIsValid = False
                        Exit Function
                    End If
                End If
            End If

            ' Example: MUNDUR_TGL = 3 gives iUndur = 2, so a new voucher dated 3 days ago gives
            ' DateDiff 3 > 2 and is rejected, while one dated 2 days ago passes; the message shows
            ' H-2.
            If iUndur > 1 Then
                iUndur = iUndur - 1
                If bEdit = False Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Date.Now) > iUndur Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iUndur & "hari (H-" & iUndur & "), dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        DataIsValid = False
                        Exit Function
                    End If
                Else                    'Jika Mode Edit/Ubah
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TNOTADEBETA", "VOUCHER='" & MySqlHelper.EscapeString(txtVoucher.Text) & "'", "TGL_INPUT", ""))) > iUndur Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iUndur & "hari (H-" & iUndur & "), dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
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
    ''' Writes the voucher header to TNOTADEBETA: the first save inserts it with its creator and
    ''' input date, later saves update it with the editor and edit date. The lines are kept by the
    ''' grid.
    ''' </summary>
    Private Sub SimpanData()
        Try
            ' The store column gets the typed code only when stores are enabled, otherwise the
            ' session's sToko. The same @p6 user fills USER_NAME on insert and USER_EDIT on
            ' update. Errors are only shown in a message, so callers carry on after a failed
            ' write.
            ExecuteSQLParam("INSERT INTO TNOTADEBETA(VOUCHER,REF,CABANG,TGL,KET,TIPE_BAYAR,USER_NAME,TGL_INPUT) VALUES (@p0,@p1,@p2,@p3,@p4,@p5,@p6,NOW()) " &
                "ON DUPLICATE KEY UPDATE REF=@p1,CABANG=@p2,TGL=@p3,KET=@p4,TIPE_BAYAR=@p5,USER_EDIT=@p6,TGL_EDIT=NOW()", txtVoucher.Text, txtRef.Text, IIf(bAdaToko, txtToko.Text, sToko), dtTgl.DateTime, txtKet.Text, txtTipeBayar.Text, sUserName)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Leaves entry or edit mode; while save is still enabled the user must confirm first. Both
    ''' paths release the claim, lock the editors, return to browse and clear the form in that
    ''' order, so UNLOCKED still receives the voucher number before ClearForm blanks it.
    ''' </summary>
    Private Sub Batal()
        If cmdSimpan.Enabled Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah perubahan data ingin dibatalkan?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                UNLOCKED(ModuleProject.eJTrans.NotaDebet, txtVoucher.Text)
                LockedControl(False)
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
                cmdPrev.Enabled = True
                cmdNext.Enabled = True
            End If
        Else
            UNLOCKED(ModuleProject.eJTrans.NotaDebet, txtVoucher.Text)
            LockedControl(False)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
            cmdPrev.Enabled = True
            cmdNext.Enabled = True
        End If
    End Sub

    Private Sub txtVoucher_KeyDown(sender As Object, e As KeyEventArgs) Handles txtVoucher.KeyDown
        ' Enter moves on to the reference field.
        If e.KeyCode = Keys.Enter Then
            txtRef.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter skips the store field when stores are disabled, because Load hides it; Escape cancels
    ''' through Batal.
    ''' </summary>
    Private Sub txtRef_KeyDown(sender As Object, e As KeyEventArgs) Handles txtRef.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko Then
                txtToko.Focus()
            Else
                dtTgl.Focus()
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    ''' <summary>
    ''' F1 always opens the MCABANG prompt. Enter opens it only while the field is empty and
    ''' otherwise moves on to the date. sValues(1) is the second column of the prompt query, KODE.
    ''' </summary>
    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            Dim iTB() As Integer = {200, 100, 200}
            Dim sTB() As String = {"Nama", "Kode", "Alamat"}
            Dim bVTB() As Boolean = {True, True, True}
            Dim sHTB() As String = {"NAMA"}
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", sTB, False, sHTB, iTB, bVTB, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                Dim iTB() As Integer = {200, 100, 200}
                Dim sTB() As String = {"Nama", "Kode", "Alamat"}
                Dim bVTB() As Boolean = {True, True, True}
                Dim sHTB() As String = {"NAMA"}
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", sTB, False, sHTB, iTB, bVTB, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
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
    ''' Enter on the date validates and saves the header, reloads the lines and puts focus on the
    ''' second visible grid column so entry continues in the grid. Up and Down are marked handled so
    ''' the date editor does not act on them.
    ''' </summary>
    Private Sub dtTgl_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            If DataIsValid() Then
                SimpanData()
                RefreshGrid(txtVoucher.Text)
                GridView1.RefreshData()
                grdGrid.Focus()
                GridView1.FocusedColumn = GridView1.VisibleColumns(1)
            Else
                Exit Sub
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter with an empty or unknown payment type opens the MTIPEBAYAR prompt instead of saving.
    ''' With a valid code it runs the same validate, save and move-to-grid sequence as the date
    ''' field.
    ''' </summary>
    Private Sub txtTipeBayar_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTipeBayar.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtTipeBayar.Text = "" Or bValidFieldValue("MTIPEBAYAR", "KODE='" & MySqlHelper.EscapeString(txtTipeBayar.Text) & "'") = False Then
                If ShowPrompt("Prompt Tipe Bayar", "SELECT NAMA,KODE FROM MTIPEBAYAR", "MTIPEBAYAR", {"Nama", "Kode"}, False, {"KODE"}, {300, 100}, {True, True}, enumMaster.TIPEBAYAR, ModuleProject.eJTrans.Master, "", "") Then
                    txtTipeBayar.Text = sValues(1)
                End If
            Else
                If DataIsValid() Then
                    SimpanData()
                    RefreshGrid(txtVoucher.Text)
                    GridView1.RefreshData()
                    grdGrid.Focus()
                    GridView1.FocusedColumn = GridView1.VisibleColumns(1)
                Else
                    Exit Sub
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Tipe Bayar", "SELECT NAMA,KODE FROM MTIPEBAYAR", "MTIPEBAYAR", {"Nama", "Kode"}, False, {"KODE"}, {300, 100}, {True, True}, enumMaster.TIPEBAYAR, ModuleProject.eJTrans.Master, "", "") Then
                txtTipeBayar.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtTipeBayar_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTipeBayar.ButtonClick
        If ShowPrompt("Prompt Tipe Bayar", "SELECT NAMA,KODE FROM MTIPEBAYAR", "MTIPEBAYAR", {"Nama", "Kode"}, False, {"KODE"}, {300, 100}, {True, True}, enumMaster.TIPEBAYAR, ModuleProject.eJTrans.Master, "", "") Then
            txtTipeBayar.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' The payment type name is looked up in MTIPEBAYAR on every change of the code, so typing
    ''' sends one query per edit.
    ''' </summary>
    Private Sub txtTipeBayar_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtTipeBayar.EditValueChanged
        txtNamaTipeBayar.Text = GetFieldValue("MTIPEBAYAR", "KODE='" & MySqlHelper.EscapeString(txtTipeBayar.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Enter has no action here; Escape cancels only when Ctrl is not held.
    ''' </summary>
    Private Sub txtKet_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKet.KeyDown
        If e.Control = False Then
            If e.KeyCode = Keys.Enter Then
            ElseIf e.KeyCode = Keys.Escape Then
                Batal()
            End If
        End If
    End Sub

    Private Sub frmNotaDebet_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        cmdTambah.Focus()
    End Sub

    ''' <summary>
    ''' Releases the claim taken by cmdUbah_Click whenever the form closes, whatever state it is in.
    ''' </summary>
    Private Sub frmNotaDebet_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        UNLOCKED(ModuleProject.eJTrans.NotaDebet, txtVoucher.Text)
    End Sub

    ''' <summary>
    ''' Escape first closes the print panel. Otherwise it closes the form in the browse state or
    ''' cancels. F4 to F12 press the matching toolbar button only when it is enabled,
    ''' Ctrl+Right/Left navigate, and Shift+F1 shows edit info for a voucher that exists in
    ''' TNOTADEBETA.
    ''' </summary>
    Private Sub frmNotaDebet_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If PanelCetak.Visible Then
                PanelCetak.Visible = False
            Else
                If cmdTambah.Enabled Then
                    Me.Close()
                ElseIf cmdCetak.Enabled Then
                    Batal()
                    cmdCetak.Enabled = False
                End If
            End If
        ElseIf e.KeyCode = Keys.F4 Then
            If cmdTambah.Enabled Then
                cmdTambah.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F5 Then
            If cmdUbah.Enabled Then
                cmdUbah.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F6 Then
            If cmdHapus.Enabled Then
                cmdHapus.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F7 Then
            If cmdTabel.Enabled Then
                cmdTabel.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F8 Then
            If cmdCetak.Enabled Then
                cmdCetak.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F12 Then
            If cmdSimpan.Enabled Then
                cmdSimpan.PerformClick()
            End If
        ElseIf e.Control And e.KeyCode = Keys.Right Then
            If cmdNext.Enabled Then cmdNext.PerformClick()
        ElseIf e.Control And e.KeyCode = Keys.Left Then
            If cmdPrev.Enabled Then cmdPrev.PerformClick()
        ElseIf e.Shift And e.KeyCode = Keys.F1 Then
            If bValidFieldValue("TNOTADEBETA", "VOUCHER='" & MySqlHelper.EscapeString(txtVoucher.Text) & "'") = False Then Exit Sub
            ShowInfoUserEdit(ModuleProject.eJTrans.NotaDebet, txtVoucher.Text)
        End If
    End Sub

    ''' <summary>
    ''' Starts in the browse state with read-only editors and printing off. The store controls are
    ''' hidden and shown again only when bAdaToko is set.
    ''' </summary>
    Private Sub frmNotaDebet_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '1.Set Kondisi Edit Per Record
        LockedControl(False)

        '2.Focus Awal
        cmdTambah.Focus()

        '3.Set Tombol 
        SetIconToolbar()
        setTombol(True)
        cmdCetak.Enabled = False

        '4.Disable Toko
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        If bAdaToko = True Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Sizes are fixed offsets from the form size; a form 700 pixels high gives the grid 700 − 245
    ''' = 455 pixels.
    ''' </summary>
    Private Sub frmNotaDebet_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        PanelControl1.Width = Me.Width - 20
        PanelControl1.Height = Me.Height - PanelControl2.Height - 20
        grdGrid.Height = Me.Height - 245
    End Sub

    ''' <summary>
    ''' Needs permission T13 for adding. The form is switched to entry mode and cleared before the
    ''' date and voucher number are set, because ClearForm would blank them. The number comes from
    ''' GetAutoNumber for today's date, and nothing is written until the header is first saved.
    ''' </summary>
    Private Sub cmdTambah_Click(sender As System.Object, e As System.EventArgs) Handles cmdTambah.Click
        If cekPermission(iLevelUser, "T13", eTipeProses.Add, "") = False Then
            Exit Sub
        Else
            'locked utk set layout utk data baru
            setTombol(False)
            cmdUbah.Enabled = False
            cmdHapus.Enabled = False
            cmdCetak.Enabled = False

            '1.Clear All Controls
            cmdPrev.Enabled = False
            cmdNext.Enabled = False
            LockedControl(True)
            txtToko.Enabled = True
            ClearForm()

            bEdit = False
            dtTgl.DateTime = Now
            lblCetak.Text = "0"

            '4.Get Voucher no
            txtVoucher.Text = ModuleProject.GetAutoNumber(ModuleProject.eJTrans.NotaDebet, dtTgl.DateTime, "").ToString

            'Last form
            txtRef.Focus()
        End If
    End Sub

    Private Sub cmdBatal_Click(sender As System.Object, e As System.EventArgs)
        setTombol(True)
        ClearForm()
        cmdTambah.Focus()
    End Sub

    ''' <summary>
    ''' Confirmation is asked only while save is enabled, that is in entry or edit mode; FormClosing
    ''' then releases the claim.
    ''' </summary>
    Private Sub cmdKeluar_Click(sender As System.Object, e As System.EventArgs) Handles cmdKeluar.Click
        If cmdSimpan.Enabled Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah anda tetap ingin menutup form ini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Opening a stored voucher for editing passes three gates in order: LockTransaksi, permission
    ''' T13 for modifying, and bFakturLocked, which refuses a voucher that is already claimed.
    ''' LOCKED then claims it. The voucher number and store are disabled because they identify the
    ''' header being edited.
    ''' </summary>
    Private Sub cmdUbah_Click(sender As System.Object, e As System.EventArgs) Handles cmdUbah.Click
        If LockTransaksi(10, txtVoucher.Text, dtTgl.DateTime, True, False) = True Then Exit Sub

        If cekPermission(iLevelUser, "T13", eTipeProses.Modified, "") = False Then
            Exit Sub
        Else
            '0.Check Dokumen is locked by user?
            If bFakturLocked(ModuleProject.eJTrans.NotaDebet, txtVoucher.Text) = True Then
                Exit Sub
            Else
                ModuleProject.LOCKED(ModuleProject.eJTrans.NotaDebet, txtVoucher.Text)
            End If

            '1.Locked untuk Edit
            setTombol(False)
            bEdit = True

            '2.Locked required Command Button
            cmdCetak.Enabled = False
            cmdUbah.Enabled = False
            cmdHapus.Enabled = False

            '3.Locked required Control 
            txtVoucher.Enabled = False
            cmdTabel.Enabled = False
            cmdPrev.Enabled = False
            cmdNext.Enabled = False

            LockedControl(True)
            txtToko.Enabled = False

            'Last form
            dtTgl.Focus()

            ' Stamps LAST_USER_PRINT and LOE with the current user and a yyyy/MM/dd HH:mm:ss time
            ' each time editing starts.
            ExecuteSQL("UPDATE TNOTADEBETA SET LAST_USER_PRINT='" & MySqlHelper.EscapeString(sUserName) & "',LOE='" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "' WHERE VOUCHER='" & MySqlHelper.EscapeString(txtVoucher.Text) & "'")
        End If
    End Sub

    ''' <summary>
    ''' Validation comes first. If the header is not yet in TNOTADEBETA, this click only inserts it
    ''' and reloads the lines, and the form stays in entry mode. Once it exists, the click updates
    ''' it, releases the claim and returns to browse with printing enabled.
    ''' </summary>
    Private Sub cmdSimpan_Click(sender As System.Object, e As System.EventArgs) Handles cmdSimpan.Click
        If DataIsValid() = False Then Exit Sub

        If bValidFieldValue("TNOTADEBETA", "VOUCHER='" & MySqlHelper.EscapeString(txtVoucher.Text) & "'") = False Then
            SimpanData()
            RefreshGrid(txtVoucher.Text)
            Exit Sub
        Else
            '1 Simpan Data
            SimpanData()

            '2.Unlock Voucher
            ModuleProject.UNLOCKED(ModuleProject.eJTrans.NotaDebet, txtVoucher.Text)

            '3.UNSET Kondisi Tombol Perintah
            cmdSimpan.Enabled = False
            cmdCetak.Enabled = True
            cmdTambah.Enabled = True
            cmdTabel.Enabled = True
            cmdHapus.Enabled = True
            cmdPrev.Enabled = True
            cmdNext.Enabled = True

            '4.UNSET Kondisi Edit
            LockedControl(False)

            'Last Form
            cmdCetak.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Browse prompt over the headers, newest voucher first. When bONLINE is set only vouchers
    ''' dated within the last three months are listed. sValues(0) is the BUKTI column, the voucher
    ''' number.
    ''' </summary>
    Private Sub cmdTabel_Click(sender As System.Object, e As System.EventArgs) Handles cmdTabel.Click
        sSQL = "SELECT A.VOUCHER AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,A.KET,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TNOTADEBETA A "
        If bONLINE Then
            sSQL = sSQL & "WHERE A.TGL >= NOW()-INTERVAL 3 MONTH "
        End If

        If ShowPrompt("Prompt Nota Debet", sSQL, "TNOTADEBETA", {"Voucher", "Ref", "Tanggal", "Keterangan", "Cetak", "User", "User Edit"}, True, {"BUKTI DESC"}, {150, 200, 100, 200, 60, 150, 150}, {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.NotaDebet, "", "") = True Then
            RefreshData(sValues(0))
            cmdCetak.Enabled = True
            cmdTambah.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Deleting a header needs the LockTransaksi check, permission T13 for deleting and two
    ''' confirmations. It is refused while any line for the voucher remains in TNOTADEBETB, so the
    ''' lines must first be removed through DeleteGrid.
    ''' </summary>
    Private Sub cmdHapus_Click(sender As System.Object, e As System.EventArgs) Handles cmdHapus.Click
        If LockTransaksi(10, txtVoucher.Text, dtTgl.DateTime, True, False) = True Then Exit Sub

        If cekPermission(iLevelUser, "T13", eTipeProses.Delete, "") = False Then
            Exit Sub
        Else
            If MsgBox("Voucher '" & txtVoucher.Text & "' akan di hapus?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = vbNo Then
                Exit Sub
            Else
                If MsgBox("Anda yakin ingin menghapus data di atas?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                    If bValidFieldValue("TNOTADEBETB", "VOUCHER='" & MySqlHelper.EscapeString(txtVoucher.Text) & "'") Then
                        MsgBox("Hapus Detil Nota Debet dahulu.", MsgBoxStyle.Information, "Pesan")
                        Exit Sub
                    End If
                    sSQL = "DELETE FROM TNOTADEBETA WHERE VOUCHER='" & MySqlHelper.EscapeString(txtVoucher.Text) & "'"
                    ExecuteSQL(sSQL)

                    LockedControl(False)
                    setTombol(True)
                    ClearForm()

                    cmdTambah.Focus()
                Else
                    Exit Sub
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Needs permission T13 for printing, and users other than ADMINISTRATOR are also stopped by
    ''' LockTransaksi. With at least one line the print panel is centred: a form 800 wide and a
    ''' panel 300 wide give X = 400 − 150 = 250. The printing itself runs in SimpleButton1_Click or
    ''' SimpleButton2_Click.
    ''' </summary>
    Private Sub cmdCetak_Click(sender As System.Object, e As System.EventArgs) Handles cmdCetak.Click
        If cekPermission(iLevelUser, "T13", eTipeProses.Print, "") = False Then
            Exit Sub
        Else
            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                If LockTransaksi(10, txtVoucher.Text, dtTgl.DateTime, True, False) = True Then Exit Sub
            End If

            'Jika Data Kosong,Exit Print
            If GridView1.RowCount < 1 Then
                MsgBox("Tidak ada detil yang bisa di cetak.", MsgBoxStyle.Information, "Message")
                Exit Sub
            Else
                'Tampilkan pilihan media cetak
                panelMedia.Visible = True
                PanelCetak.Location = New Point(CInt(Me.Width / 2 - PanelCetak.Width / 2), CInt(Me.Height / 2 - PanelCetak.Height / 2))
                PanelCetak.Visible = True
                SimpleButton2.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Deletes the focused line after confirmation; an empty grid and the new-item row are ignored.
    ''' The supplier code is read before the grid is reloaded, because RefreshGrid replaces the
    ''' table and the row would be gone.
    ''' </summary>
    Private Sub DeleteGrid()
        'Cek Jumlah Data Dulu
        If GridView1.RowCount < 1 Then Exit Sub
        'Cek Jika Baris Kosong
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
            Exit Sub

        End If

        If MsgBox("Apakah anda yakin ingin menghapus nota debet ini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Message") = MsgBoxResult.Yes Then

            Dim sSupp As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "SUPP").ToString

            ' A separate connection and transaction are opened for the copy-and-delete pair. The
            ' transaction is committed only when both bExecuteSQL calls return True and rolled
            ' back otherwise.
            CON = New MySqlConnection(CONNECTION_STRING)
            CON.Open()

            Dim TRANS As MySqlTransaction = CON.BeginTransaction
            Dim bTrans As Boolean = True

            ' Copies the line into DELETE_KEUANGAN with the deleting user, the time and TIPE '2'.
            ' SUPP and NAMA map to RELASI and NRELASI, SALDO_HUTANG to SALDO and DK to BAYAR, and
            ' the discount and cost columns get zero.
            sSQL = "INSERT INTO DELETE_KEUANGAN(USER_NAME,TGL_DELETE,TIPE,RECNUM,VOUCHER,RELASI,NRELASI,NO_FAKTUR,TGL,TIPE_BAYAR,SALDO,DISC,BAYAR,BIAYA,KET,DISC1,DISC2,DISC3,DISC4,DISC5,INPOS) " + vbCrLf
            sSQL = sSQL + "SELECT '" + MySqlHelper.EscapeString(sUserName) + "' AS USER_NAME,'" + Date.Now.ToString("yyyy/MM/dd HH:mm:ss") + "' AS TGL_DELETE,'2' AS TIPE," + vbCrLf
            sSQL = sSQL + "RECNUM,VOUCHER,SUPP,NAMA,NO_FAKTUR,TGL,TIPE_BAYAR,SALDO_HUTANG,0 AS DISC,DK AS BAYAR,0 AS BIAYA,KET,0 AS DISC1,0 AS DISC2,0 AS DISC3,0 AS DISC4,0 AS DISC5,INPOS " + "FROM TNOTADEBETB WHERE RECNUM=" & CInt(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM")) & " "

            If bExecuteSQL(sSQL, True, False) = False Then
                bTrans = False

            End If

            sSQL = "DELETE FROM TNOTADEBETB WHERE RECNUM=" & CInt(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM")) & ""
            If bExecuteSQL(sSQL, True, False) = False Then
                bTrans = False

            End If

            If bTrans Then
                TRANS.Commit()
            Else
                TRANS.Rollback()
            End If
            CON.Close()

            RefreshGrid(txtVoucher.Text)

            'Update Batas Kredit Supplier
            UpdateBatasKreditSupplier(sSupp)
        End If
    End Sub
    ''' <summary>
    ''' Sets TOTAL on the focused row to HARGA × QTY, e.g. 2,500 × 4 = 10,000. An empty price or
    ''' quantity makes CDbl throw, and the error is only shown in a message.
    ''' </summary>
    Private Sub HitTotalGrid()
        Try
            Dim dTotal = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")) * CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"))
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, "TOTAL", dTotal)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Leaving the NAMA column with no name opens frmNotaDebetDetil modally. sRecordNumber is set
    ''' first: empty for the new-item row, otherwise the row's RECNUM. On Error Resume Next lets any
    ''' error in these lookups pass without notice.
    ''' </summary>
    Private Sub GridView1_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GridView1.FocusedColumnChanged
        On Error Resume Next
        Select Case e.PrevFocusedColumn.FieldName
            Case "NAMA"
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString = "" Then
                    If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                        sRecordNumber = ""
                    Else
                        sRecordNumber = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
                    End If

                    frmNotaDebetDetil.ShowDialog()
                    grdGrid.Focus()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Turns off the grid's own handling of rejected rows; ValidateRow shows its own messages.
    ''' </summary>
    Private Sub GridView1_InvalidRowException(sender As System.Object, e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles GridView1.InvalidRowException
        e.ExceptionMode = ExceptionMode.NoAction
    End Sub

    ''' <summary>
    ''' Escape leaves the grid for the remarks field only when no cell editor is open, and in both
    ''' cases discards the current row's uncommitted changes. An empty grid ignores these keys.
    ''' </summary>
    Private Sub GridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles GridView1.KeyDown
        If GridView1.RowCount > 0 Then
            If e.KeyCode = Keys.Delete Then
                DeleteGrid()
            ElseIf e.KeyCode = Keys.Escape Then
                If Not (GridView1.IsEditing) Then txtKet.Focus()
                GridView1.CancelUpdateCurrentRow()
            End If
        End If

    End Sub

    ''' <summary>
    ''' A row is accepted only once the header exists. A missing header is validated and saved here,
    ''' and a header that fails DataIsValid rejects the row. This check runs before the bPromptGrid
    ''' test, so updates started by a prompt also save the header.
    ''' </summary>
    Private Sub GridView1_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles GridView1.ValidateRow
        'Cek Header, Jika Belum Tersimpan Maka Simpan Dahulu
        If bValidFieldValue("TNOTADEBETA", "VOUCHER='" & MySqlHelper.EscapeString(txtVoucher.Text) & "'") = False Then
            If DataIsValid() Then
                SimpanData()
            Else
                e.Valid = False
                Exit Sub
            End If
        End If

        Dim view As ColumnView = CType(sender, ColumnView)

        ' A prompt routine set this flag before its own UpdateCurrentRow. Rejecting that one pass
        ' keeps the filled row pending, and clearing the flag lets the next validation run
        ' normally.
        If bPromptGrid Then
            bPromptGrid = False
            e.Valid = False
        Else
            'Valid Data
            For Each objColumn As DevExpress.XtraGrid.Columns.GridColumn In GridView1.Columns
                ' A NAMA that is DBNull or blank rejects the row and moves focus to that column.
                If objColumn.FieldName = "NAMA" Then
                    If IsDBNull(view.GetRowCellValue(e.RowHandle, "NAMA")) = True Or view.GetRowCellValue(e.RowHandle, "NAMA").ToString = "" Then
                        e.Valid = False
                        MsgBox("Barang tidak boleh kosong.", MsgBoxStyle.Information, "Message")
                        GridView1.FocusedColumn = GridView1.Columns("NAMA")
                        Exit Sub
                    End If
                End If
            Next
            ' The total is computed only after the row passes, on the focused row.
            HitTotalGrid()
        End If
    End Sub

    ''' <summary>
    ''' Every committed row edit is written to the database at once through SaveGridData.
    ''' </summary>
    Private Sub GridView1_RowUpdated(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView1.RowUpdated
        SaveGridData()
    End Sub

    ''' <summary>
    ''' Commits the open cell editor and the current row, then regenerates the update command from
    ''' daTrading and lets the adapter write every changed row of dtTrading. The grid is reloaded
    ''' afterwards so it shows the stored rows. If UpdateCurrentRow fails, nothing is written but
    ''' the reload still happens.
    ''' </summary>
    Private Sub SaveGridData()
        Try
            Dim view As ColumnView = CType(grdGrid.FocusedView, ColumnView)
            view.CloseEditor()

            If view.UpdateCurrentRow() Then
                Dim cb As MySqlCommandBuilder = New MySqlCommandBuilder(daTrading)
                daTrading.UpdateCommand = cb.GetUpdateCommand
                daTrading.Update(dtTrading)
            End If

            RefreshGrid(txtVoucher.Text)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, Nothing)
            Exit Sub
        End Try
    End Sub


    ''' <summary>
    ''' Lists the invoices in TRETURBELIA for the focused line's supplier, limited to sToko when
    ''' stores are enabled, with their open amount SISA = (NETTO − DISC) − BAYAR + BIAYA summed over
    ''' the TNOTADEBETB lines per invoice. Example: NETTO 1,000,000 with DISC 50,000, BAYAR 300,000
    ''' and BIAYA 10,000 leaves 660,000. Only invoices with SISA above zero are offered.
    ''' </summary>
    Private Sub PromptFaktur()
        sSQL = "SELECT *,(TB1.NETTO - TB1.DISC) - TB1.BAYAR + TB1.BIAYA AS SISA FROM (" & vbCrLf
        sSQL = sSQL & "SELECT TBA.NO_FAKTUR,TBA.NETTO,SUM(TBA.DISC) AS DISC,SUM(BAYAR) AS BAYAR,SUM(BIAYA) AS BIAYA FROM (" & vbCrLf
        ' The LEFT JOIN with IFNULL keeps invoices that have no lines yet, so their SISA equals
        ' NETTO.
        sSQL = sSQL & "SELECT A.NO_FAKTUR,A.NETTO,IFNULL(B.DISC,0) AS DISC,IFNULL(B.BAYAR,0) AS BAYAR,IFNULL(B.BIAYA,0) AS BIAYA FROM TRETURBELIA A LEFT JOIN TNOTADEBETB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bAdaToko = False, "", "A.TOKO='" & MySqlHelper.EscapeString(sToko) & "' AND") & " A.SUPP='" & MySqlHelper.EscapeString(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SUPP")).ToString) & "'" & vbCrLf
        sSQL = sSQL & ") TBA GROUP BY TBA.NO_FAKTUR,TBA.NETTO" & vbCrLf
        sSQL = sSQL & ") TB1 WHERE ((TB1.NETTO - TB1.DISC) - TB1.BAYAR + TB1.BIAYA) > 0" & vbCrLf
        ' sValues(0) and sValues(1) are NO_FAKTUR and NETTO, so the line's SALDO starts at the
        ' invoice NETTO with discount, payment and cost reset to zero.
        If ShowPrompt("Prompt Barang", sSQL, "TBELIA", {"No. Faktur", "Saldo Hutang", "Potongan", "Pembayaran", "Biaya", "Sisa"}, False, {"NO_FAKTUR"}, {150, 100, 100, 100, 100, 100}, {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            bPromptGrid = True
            ' On the new-item row a real row is added and filled, then UpdateCurrentRow runs with
            ' bPromptGrid set, so ValidateRow rejects it once and it stays in edit. An existing
            ' row is only overwritten in place.
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                bPromptGrid = True
                GridView1.AddNewRow()
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NO_FAKTUR"), sValues(0))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SALDO"), sValues(1))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("DISC"), 0)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("BAYAR"), 0)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("BIAYA"), 0)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TOTAL"), "0")
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("VOUCHER"), txtVoucher.Text)
                bPromptGrid = True

                GridView1.UpdateCurrentRow()

            Else
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NO_FAKTUR"), sValues(0))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SALDO"), sValues(1))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("DISC"), 0)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("BAYAR"), 0)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("BIAYA"), 0)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TOTAL"), "0")
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("VOUCHER"), txtVoucher.Text)
            End If
            GridView1.FocusedColumn = GridView1.Columns("NO_FAKTUR")
            bPromptGrid = False
        End If
    End Sub

    ''' <summary>
    ''' Same flow as PromptFaktur but for the supplier: sValues(1), KODE, goes into SUPP and
    ''' sValues(0), NAMA, into NAMA, and focus returns to NAMA.
    ''' </summary>
    Private Sub PromptSupp()
        Dim iTB() As Integer = {250, 100, 230}
        Dim sTB() As String = {"Nama", "Kode", "Alamat"}
        Dim bVTB() As Boolean = {True, True, True}
        Dim sHTB() As String = {"NAMA"}
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", sTB, False, sHTB, iTB, bVTB, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            bPromptGrid = True

            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                bPromptGrid = True
                GridView1.AddNewRow()
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SUPP"), sValues(1))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NAMA"), sValues(0))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("VOUCHER"), txtVoucher.Text)
                bPromptGrid = True

                GridView1.UpdateCurrentRow()

            Else
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SUPP"), sValues(1))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NAMA"), sValues(0))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("VOUCHER"), txtVoucher.Text)
            End If
            GridView1.FocusedColumn = GridView1.Columns("NAMA")
            bPromptGrid = False
        End If
    End Sub

    ''' <summary>
    ''' The detail dialog opens only after the header exists; a header that fails DataIsValid stops
    ''' here.
    ''' </summary>
    Private Sub repLookSupp_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repLookSupp.ButtonClick
        '1.Jika Voucher [Header] Belum Tersimpan,Simpan Data Dulu
        If bValidFieldValue("TNOTADEBETA", "VOUCHER='" & MySqlHelper.EscapeString(txtVoucher.Text) & "'") = False Then
            If DataIsValid() Then
                SimpanData()
            Else
                Exit Sub
            End If
        End If

        '2.Show Detil Faktur Hutang
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
            sRecordNumber = ""
        Else
            sRecordNumber = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
        End If

        frmNotaDebetDetil.ShowDialog()
        grdGrid.Focus()
    End Sub

    Private Sub repLookSupp_KeyDown(sender As Object, e As KeyEventArgs) Handles repLookSupp.KeyDown
        ' F1 opens the same detail dialog, but without first saving the header.
        If e.KeyCode = Keys.F1 Then
            'Tampilkan FormDetil

            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                sRecordNumber = ""
            Else
                sRecordNumber = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
            End If

            frmNotaDebetDetil.ShowDialog()
            grdGrid.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Fills FKEUANGAN for this session and opens the report. Rows for RANDOM_ID are deleted first
    ''' so an earlier print does not mix in. The INNER JOIN with MTIPEBAYAR leaves out lines whose
    ''' TIPE_BAYAR has no match. This handler and SimpleButton2_Click differ only in the sixth
    ''' ShowReportRibbon argument, False here and True there.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click
        Dim sVoucher As String = txtVoucher.Text
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()

        ExecuteSQL("DELETE FROM FKEUANGAN WHERE ID_COM='" & RANDOM_ID & "'")

        sSQL = "INSERT INTO FKEUANGAN(ID_COM,VOUCHER,REF,TGL,KET,TGL_INPUT,USER_NAME,ICETAK,RELASI,NRELASI,NO_FAKTUR,TGL_BAYAR,TIPE_BAYAR,SALDO,DISC,BAYAR,BIAYA,KET_BAYAR,NTIPE_BAYAR) " & vbCrLf
        sSQL = sSQL & "SELECT '" & RANDOM_ID & "' AS ID_COM,A.VOUCHER,A.REF,A.TGL,A.KET,A.TGL_INPUT,A.USER_NAME,A.ICETAK,B.SUPP AS RELASI,B.NAMA AS NRELASI," & vbCrLf
        sSQL = sSQL & "B.NO_FAKTUR,B.TGL AS TGL_BAYAR,B.TIPE_BAYAR,B.SALDO_HUTANG AS SALDO,0 AS DISC,B.DK AS BAYAR,0 AS BIAYA,B.KET AS KET_BAYAR,C.NAMA AS NTIPE_BAYAR" & vbCrLf
        sSQL = sSQL & "FROM TNOTADEBETA A INNER JOIN TNOTADEBETB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE " & vbCrLf
        sSQL = sSQL & "WHERE A.VOUCHER='" & MySqlHelper.EscapeString(txtVoucher.Text) & "'"
        ExecuteSQL(sSQL)

        ' The sum of DK over the voucher's lines, 0 when there are none because of IFNULL, goes
        ' through TERBILANG into the report's Terbilang field, next to the company name from
        ' MSYSTEM.
        Dim nSaldo As Double = 0.0
        Dim DSisa As New DataSet
        DSisa = GetDataSet("TNOTADEBETB", "SELECT IFNULL(SUM(DK),0) AS SALDO FROM TNOTADEBETB WHERE VOUCHER='" & MySqlHelper.EscapeString(txtVoucher.Text) & "'")
        nSaldo = CDbl(DSisa.Tables("TNOTADEBETB").Rows(0).Item("SALDO"))

        Dim sFName() As String = {"NamaPerusahaan", "Terbilang"}
        Dim sFValue() As String = {GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString, TERBILANG(nSaldo)}

        ' The report is filtered on the same RANDOM_ID and the voucher captured at the start.
        ' RefreshData then reloads the header so lblCetak and the other fields show the stored
        ' values.
        ShowReportRibbon(Application.StartupPath & "\Report\FNotaDebet.repx", "[ID_COM]='" & RANDOM_ID & "' AND [VOUCHER] = '" & sVoucher & "'", sFName, sFValue, "Print Nota Debet", False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.NotaDebet, txtVoucher.Text, False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)
        bPrint = False
        RefreshData(txtVoucher.Text)
    End Sub

    ''' <summary>
    ''' Same steps as SimpleButton1_Click; only the sixth ShowReportRibbon argument differs.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton2.Click
        Dim sVoucher As String = txtVoucher.Text
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()

        ExecuteSQL("DELETE FROM FKEUANGAN WHERE ID_COM='" & RANDOM_ID & "'")

        sSQL = "INSERT INTO FKEUANGAN(ID_COM,VOUCHER,REF,TGL,KET,TGL_INPUT,USER_NAME,ICETAK,RELASI,NRELASI,NO_FAKTUR,TGL_BAYAR,TIPE_BAYAR,SALDO,DISC,BAYAR,BIAYA,KET_BAYAR,NTIPE_BAYAR) " & vbCrLf
        sSQL = sSQL & "SELECT '" & RANDOM_ID & "' AS ID_COM,A.VOUCHER,A.REF,A.TGL,A.KET,A.TGL_INPUT,A.USER_NAME,A.ICETAK,B.SUPP AS RELASI,B.NAMA AS NRELASI," & vbCrLf
        sSQL = sSQL & "B.NO_FAKTUR,B.TGL AS TGL_BAYAR,B.TIPE_BAYAR,B.SALDO_HUTANG AS SALDO,0 AS DISC,B.DK AS BAYAR,0 AS BIAYA,B.KET AS KET_BAYAR,C.NAMA AS NTIPE_BAYAR" & vbCrLf
        sSQL = sSQL & "FROM TNOTADEBETA A INNER JOIN TNOTADEBETB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE " & vbCrLf
        sSQL = sSQL & "WHERE A.VOUCHER='" & MySqlHelper.EscapeString(txtVoucher.Text) & "'"
        ExecuteSQL(sSQL)

        Dim nSaldo As Double = 0.0
        Dim DSisa As New DataSet
        DSisa = GetDataSet("TNOTADEBETB", "SELECT IFNULL(SUM(DK),0) AS SALDO FROM TNOTADEBETB WHERE VOUCHER='" & MySqlHelper.EscapeString(txtVoucher.Text) & "'")
        nSaldo = CDbl(DSisa.Tables("TNOTADEBETB").Rows(0).Item("SALDO"))

        Dim sFName() As String = {"NamaPerusahaan", "Terbilang"}
        Dim sFValue() As String = {GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString, TERBILANG(nSaldo)}

        ShowReportRibbon(Application.StartupPath & "\Report\FNotaDebet.repx", "[ID_COM]='" & RANDOM_ID & "' AND [VOUCHER] = '" & sVoucher & "'", sFName, sFValue, "Print Nota Debet", True, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.NotaDebet, txtVoucher.Text, False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)
        bPrint = False
        RefreshData(txtVoucher.Text)
    End Sub

    ''' <summary>
    ''' Opens the MCABANG prompt from the field's button and takes the KODE column.
    ''' </summary>
    Private Sub txtToko_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        Dim iTB() As Integer = {200, 100, 200}
        Dim sTB() As String = {"Nama", "Kode", "Alamat"}
        Dim bVTB() As Boolean = {True, True, True}
        Dim sHTB() As String = {"NAMA"}
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", sTB, False, sHTB, iTB, bVTB, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    Private Sub txtToko_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtToko.EditValueChanged
        ' The store name is looked up in MCABANG on every change of the code.
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & MySqlHelper.EscapeString(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub repDelete_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
        DeleteGrid()
    End Sub

    Private Sub cmdNext_Click(sender As System.Object, e As System.EventArgs) Handles cmdNext.Click
        ' Only a non-empty result from GetFakturFromNavigation is loaded; otherwise the form is
        ' left as it is.
        Dim sNext As String = GetFakturFromNavigation(ModuleProject.Trans.TNOTADEBETA, txtVoucher.Text, True)
        If sNext <> "" Then
            bDariNavigasi = True
            RefreshData(sNext)
            bDariNavigasi = False
        End If
    End Sub

    Private Sub cmdPrev_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrev.Click
        ' Same as cmdNext_Click, with False asking GetFakturFromNavigation for the previous
        ' voucher.
        Dim sPrev As String = GetFakturFromNavigation(ModuleProject.Trans.TNOTADEBETA, txtVoucher.Text, False)
        If sPrev <> "" Then
            bDariNavigasi = True
            RefreshData(sPrev)
            bDariNavigasi = False
        End If
    End Sub

    Private Sub GridView1_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Dim Column As DevExpress.XtraGrid.Columns.GridColumn = e.Column

        ' ROW_NO shows a 1-based position, so list index 2 displays "3.". A row with a negative
        ' list index shows the current row count instead.
        If Column.Name = "ROW_NO" Then
            If e.ListSourceRowIndex >= 0 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString() + "."
            Else
                e.DisplayText = GridView1.RowCount.ToString() + "."
            End If
        End If
    End Sub

    Private Sub GridView1_GotFocus(sender As Object, e As EventArgs) Handles GridView1.GotFocus
    End Sub

End Class
