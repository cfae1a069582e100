' Edits one service order: a header row in TSERVICEA keyed by NO_ORDER, and its detail rows in
' TSERVICEB shown in GridView1. The toolbar drives a mode cycle. cmdTambah or cmdUbah opens the
' editors through LockedControl(True) and setTombol(False); cmdSimpan checks DataIsValid and
' writes through SimpanData; Batal, delete and a completed save return to browse mode. Loading
' goes RefreshData then RefreshGrid, which rebuilds the shared adapter, builder and DataTable that
' SaveGridData later writes back. Detail rows are accepted only after the header row exists, and
' printing opens a report chosen by the grid's row count.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Public Class frmService

    Private bDariNavigasi As Boolean = False
    ''' <summary>
    ''' Set True by cmdUbah and False by cmdTambah; DataIsValid uses it to measure the backdating
    ''' limit from the stored TGL_INPUT when editing, or from the current time for a new order.
    ''' </summary>
    Private bEdit As Boolean = False
    ''' <summary>
    ''' Bound to grdGrid and replaced on every RefreshGrid call; SaveGridData writes it back through
    ''' daTrading, so the table and adapter must come from the same RefreshGrid call.
    ''' </summary>
    Private dtTrading As DataTable
    ''' <summary>
    ''' Holds the SELECT for the current order's detail rows; the command builder derives the write
    ''' commands from that SELECT.
    ''' </summary>
    Private daTrading As MySqlDataAdapter
    Private cbTrading As MySqlCommandBuilder
    ''' <summary>
    ''' One-shot flag: PromptFaktur and PromptSupp raise it before AddNewRow/UpdateCurrentRow so
    ''' that GridView1_ValidateRow rejects the validation those calls trigger, then clears it again.
    ''' </summary>
    Private bPromptGrid As Boolean = False
    Private bPrint As Boolean = False

    ''' <summary>
    ''' Each button takes a fixed index, 1 through 7, in the shared frmUtama.ToolbarImageList2, so
    ''' reordering that list changes these icons.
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
    ''' True is browse mode: add and table lookup are on, and change, delete and save are off. False
    ''' is edit mode, the reverse. Callers then adjust single buttons after this call; for example,
    ''' cmdTambah switches change and delete off again.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck
        cmdUbah.Enabled = Not (bCheck)
        cmdHapus.Enabled = Not (bCheck)

        cmdSimpan.Enabled = Not (bCheck)
    End Sub
    ''' <summary>
    ''' The flag is True when editing is allowed, so ReadOnly takes its negation. The order number
    ''' and branch name stay read-only in both modes because they come from auto-numbering and
    ''' lookups. The method also always hides lblLocked, so RefreshData sets that label again after
    ''' loading.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        Me.txtNoOrder.Properties.ReadOnly = True
        Me.txtNoDPP.Properties.ReadOnly = Not (bLocked)
        Me.txtToko.Properties.ReadOnly = Not (bLocked)
        Me.txtNamaToko.Properties.ReadOnly = True
        Me.dtTgl.Properties.ReadOnly = Not (bLocked)
        Me.txtKet.Properties.ReadOnly = Not (bLocked)
        Me.txtUser.Properties.ReadOnly = Not (bLocked)
        Me.txtUser.Properties.Buttons(0).Visible = (bLocked)
        Me.txtKeGD.Properties.ReadOnly = Not (bLocked)
        Me.txtKeGD.Properties.Buttons(0).Visible = (bLocked)
        ' Every grid column follows the same edit flag; no column keeps its own setting.
        For z As Int32 = 0 To Me.GridView1.Columns.Count - 1
            Me.GridView1.Columns(z).OptionsColumn.AllowEdit = (bLocked)
        Next
        ' The blank new-item row at the bottom appears only in edit mode, so rows can be added
        ' only while editing.
        If Not bLocked Then
            GridView1.OptionsView.NewItemRowPosition = NewItemRowPosition.None
        Else
            GridView1.OptionsView.NewItemRowPosition = NewItemRowPosition.Bottom
        End If

        Me.lblLocked.Visible = False
    End Sub
    ''' <summary>
    ''' Blanks every header editor. It then reloads the grid with an empty key, which lists only
    ''' rows whose NO_ORDER is empty and also replaces daTrading and dtTrading.
    ''' </summary>
    Private Sub ClearForm()
        Me.txtNoOrder.Text = ""
        Me.txtNoDPP.Text = ""
        Me.txtNamaToko.Text = ""
        Me.txtToko.Text = ""
        Me.dtTgl.Text = ""
        Me.txtKet.Text = ""
        Me.lblCetak.Text = ""
        Me.txtUser.Text = ""
        Me.txtKeGD.Text = ""
        RefreshGrid("")
    End Sub
    ''' <summary>
    ''' An unknown order number clears the form.
    ''' </summary>
    ''' <summary>
    ''' Writes the header; a new document also gets its input time.
    ''' </summary>
    Private Sub SimpanData()
        ' CABANG takes the typed branch only when bAdaToko is set, and the global sToko otherwise.
        ' The extra fields are wrapped in a Function, so Now is read only if and when
        ' ServiceSQL.Simpan calls it. The TGL_INPUT stored this way is what DataIsValid measures
        ' from in edit mode.
        ServiceSQL.Simpan("TSERVICEA", "NO_ORDER", txtNoOrder.Text, New Dictionary(Of String, Object) From {
            {"NO_DPP", txtNoDPP.Text}, {"CABANG", If(bAdaToko, txtToko.Text, sToko)}, {"TGL", dtTgl.DateTime},
            {"KET", txtKet.Text}, {"USER_TERIMA", txtUser.Text}, {"GD", txtKeGD.Text}},
            Function() New Dictionary(Of String, Object) From {{"TGL_INPUT", Now}})
    End Sub
    Private Sub RefreshData(ByVal sKey As String)
        Try
            ' The key is escaped before it is placed inside the quoted literal; every lookup on
            ' this form builds its SQL the same way.
            sSQL = "SELECT * FROM TSERVICEA WHERE NO_ORDER='" & MySqlHelper.EscapeString(sKey) & "'"
            Dim ds As New DataSet
            ds = GetDataSet("TSERVICEA", sSQL)
            If ds.Tables("TSERVICEA").Rows.Count > 0 Then
                Me.txtNoOrder.Text = ds.Tables("TSERVICEA").Rows(0).Item("NO_ORDER").ToString
                Me.txtNoDPP.Text = ds.Tables("TSERVICEA").Rows(0).Item("NO_DPP").ToString
                Me.txtToko.Text = ds.Tables("TSERVICEA").Rows(0).Item("CABANG").ToString
                ' TGL is assigned without ToString, so a NULL date raises an exception here. The
                ' Catch shows it, and the fields after this one stay as they were.
                Me.dtTgl.DateTime = ds.Tables("TSERVICEA").Rows(0).Item("TGL")
                Me.txtKet.Text = ds.Tables("TSERVICEA").Rows(0).Item("KET").ToString
                Me.lblCetak.Text = ds.Tables("TSERVICEA").Rows(0).Item("ICETAK").ToString
                Me.txtUser.Text = ds.Tables("TSERVICEA").Rows(0).Item("USER_TERIMA").ToString
                Me.txtKeGD.Text = ds.Tables("TSERVICEA").Rows(0).Item("GD").ToString
                ' The label is shown when LockTransaksi returns True. cmdUbah and cmdHapus call it
                ' with the other flag pair and stop on True.
                If LockTransaksi(8, Me.txtNoOrder.Text, Me.dtTgl.DateTime, False, True) Then
                    Me.lblLocked.Visible = True
                Else
                    Me.lblLocked.Visible = False
                End If
                ' Loads the matching detail rows, then enables change and delete so that the
                ' displayed order can be acted on.
                RefreshGrid(Me.txtNoOrder.Text)
                Me.cmdUbah.Enabled = True
                Me.cmdHapus.Enabled = True
            Else
                ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try

    End Sub
    ''' <summary>
    ''' Each call creates a new adapter, command builder and DataTable. Creating the builder
    ''' attaches it to the adapter, so SaveGridData can get insert, update and delete commands
    ''' derived from this SELECT *. On an error, the message is shown and the grid keeps its
    ''' previous data source.
    ''' </summary>
    Public Sub RefreshGrid(ByVal sKey As String)
        Try
            daTrading = New MySqlDataAdapter("SELECT * FROM TSERVICEB WHERE NO_ORDER='" & MySqlHelper.EscapeString(sKey) & "'", CN)
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)

            grdGrid.DataSource = dtTrading

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
        End Try
    End Sub
    ''' <summary>
    ''' Checks run in a fixed order: date filled; user filled and in MKARYAWAN; warehouse filled and
    ''' in MGUDANG; branch when bAdaToko; date not in the future; then the backdating limit. The
    ''' first failure shows a message, focuses that field and returns False. An exception is shown
    ''' and the function ends without a Return, which yields False.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            If Me.dtTgl.Text = "" Then
                MsgBox("Tanggal tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                Me.dtTgl.Focus()
                Return False
            End If
            If Me.txtUser.Text = "" Then
                MsgBox("User tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                Me.txtUser.Focus()
                Return False
            Else
                If Not bValidFieldValue("MKARYAWAN", "KODE='" & MySqlHelper.EscapeString(Me.txtUser.Text) & "'") Then
                    MsgBox("Salah pengisian di kolom user.", MsgBoxStyle.Information, "Pesan")
                    Me.txtUser.Focus()
                    Return False
                End If
            End If
            If Me.txtKeGD.Text = "" Then
                MsgBox("Ke Gudang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                Me.txtKeGD.Focus()
                Return False
            Else
                If Not bValidFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(Me.txtKeGD.Text) & "'") Then
                    MsgBox("Salah pengisian di kolom Ke Gudang.", MsgBoxStyle.Information, "Pesan")
                    Me.txtKeGD.Focus()
                    Return False
                End If
            End If
            If bAdaToko Then
                If Me.txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                    Me.txtToko.Focus()
                    Return False
                Else
                    ' A branch code equal to sTokoPusat is accepted without an MCABANG lookup.
                    If Me.txtToko.Text <> sTokoPusat Then
                        If Not bValidFieldValue("MCABANG", "KODE='" & MySqlHelper.EscapeString(Me.txtToko.Text) & "'") Then
                            MsgBox("Salah pengisian di kolom cabang.", MsgBoxStyle.Information, "Pesan")
                            Me.txtToko.Focus()
                            Return False
                        End If
                    End If
                End If
            End If
            ' Compares full date and time, so any moment later than the current time is refused.
            If Me.dtTgl.DateTime > Now Then
                MsgBox("Invalid Periode. Tanggal tidak bisa lebih besar dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                Me.dtTgl.Focus()
                Return False
            End If

            ' MUNDUR_TGL sets how far back a date may go. A blank or non-numeric value makes CInt
            ' throw, so the Catch reports it and validation fails. A value of 0 or less skips both
            ' blocks below, which leaves no backdating limit.
            Dim iHari As Integer = CInt(GetFieldValue("MSYSTEM", "", "MUNDUR_TGL", ""))

            ' For a value of 1 the limit is lowered to 0, so only a day difference of 0 passes. A
            ' date one day back gives 1 > 0 and is refused. Because the value is now 0, the iHari
            ' > 1 block below cannot also run.
            If iHari = 1 Then
                iHari -= 1 'minus 1 dalam rangka kompensasi untuk logika sistem ini
                If Not Me.bEdit Then
                    If DateDiff(DateInterval.Day, Me.dtTgl.DateTime, Date.Now) > iHari Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        Me.dtTgl.Focus()
                        Return False
                    End If
                Else
                    ' When editing, the difference is taken against the order's stored TGL_INPUT
                    ' instead of the current time, so reopening an old order later does not
                    ' tighten its window.
                    If DateDiff(DateInterval.Day, Me.dtTgl.DateTime, GetFieldValue("TSERVICEA", "NO_ORDER='" & MySqlHelper.EscapeString(Me.txtNoOrder.Text) & "'", "TGL_INPUT", "")) > iHari Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                        Me.dtTgl.Focus()
                        Return False
                    End If
                End If
            End If
            ' For example, MUNDUR_TGL = 3 becomes 2. A date three days back gives 3 > 2 and is
            ' refused, while two days back passes. The message then reports the lowered value, 2.
            If iHari > 1 Then
                iHari -= 1 'minus 1 dalam rangka kompensasi untuk logika sistem ini
                If Not Me.bEdit Then
                    If DateDiff(DateInterval.Day, Me.dtTgl.DateTime, Date.Now) > iHari Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iHari & "hari (H-" & iHari & "), dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        Me.dtTgl.Focus()
                        Return False
                    End If
                Else
                    If DateDiff(DateInterval.Day, Me.dtTgl.DateTime, GetFieldValue("TSERVICEA", "NO_ORDER='" & MySqlHelper.EscapeString(Me.txtNoOrder.Text) & "'", "TGL_INPUT", "")) > iHari Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iHari & "hari (H-" & iHari & "), dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                        Me.dtTgl.Focus()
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
    ''' With a pending save the user must confirm first; either way, both branches do the same
    ''' reset. It releases the record lock taken by cmdUbah (same eJTrans.Pembayaran type), returns
    ''' to read-only browse mode, clears the form and re-enables record navigation.
    ''' </summary>
    Private Sub Batal()
        If Me.cmdSimpan.Enabled Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah perubahan data ingin dibatalkan?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                UNLOCKED(ModuleProject.eJTrans.Pembayaran, Me.txtNoOrder.Text)
                LockedControl(False)
                setTombol(True)
                ClearForm()
                Me.cmdTambah.Focus()
                Me.cmdPrev.Enabled = True
                Me.cmdNext.Enabled = True
            End If
        Else
            UNLOCKED(ModuleProject.eJTrans.Pembayaran, Me.txtNoOrder.Text)
            LockedControl(False)
            setTombol(True)
            ClearForm()
            Me.cmdTambah.Focus()
            Me.cmdPrev.Enabled = True
            Me.cmdNext.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Enter moves through the header in entry order: order number, reference, branch (only when
    ''' shown) or date, user, warehouse.
    ''' </summary>
    Private Sub txtNO_ORDER_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNoOrder.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.txtNoDPP.Focus()
        End If
    End Sub
    Private Sub txtRef_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNoDPP.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko Then
                Me.txtToko.Focus()
            Else
                Me.dtTgl.Focus()
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    ''' <summary>
    ''' F1 always opens the branch list. Enter opens it only while the field is empty and otherwise
    ''' moves on to the date. sValues(1) is read after ShowPrompt returns True; index 1 matches
    ''' KODE, the second column of the SELECT.
    ''' </summary>
    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG",
                             New String() {"Nama", "Kode", "Alamat"},
                             False,
                             New String() {"NAMA"},
                             New Integer() {200, 100, 200},
                             New Boolean() {True, True, True},
                             ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                Me.txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If Me.txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG",
                             New String() {"Nama", "Kode", "Alamat"},
                             False,
                             New String() {"NAMA"},
                             New Integer() {200, 100, 200},
                             New Boolean() {True, True, True},
                             ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    Me.txtToko.Text = sValues(1)
                End If
            Else
                Me.dtTgl.Focus()
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub
    ''' <summary>
    ''' Up and Down are marked handled, so the date editor does not act on the arrow keys.
    ''' </summary>
    Private Sub dtTgl_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.txtUser.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Enter opens the user list when the code is empty or not found in MKARYAWAN. It moves on to
    ''' the warehouse only when the code is valid, so after a prompt a second Enter is needed to
    ''' advance.
    ''' </summary>
    Private Sub txtUser_KeyDown(sender As Object, e As KeyEventArgs) Handles txtUser.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Me.txtUser.Text = "" Or Not bValidFieldValue("MKARYAWAN", "KODE='" & MySqlHelper.EscapeString(Me.txtUser.Text) & "'") Then
                If ShowPrompt("Prompt User", "SELECT NAMA,KODE FROM MKARYAWAN", "MKARYAWAN",
                            New String() {"Nama", "Kode"},
                            True,
                            New String() {},
                            New Integer() {300, 100},
                            New Boolean() {True, True},
                            ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    Me.txtUser.Text = sValues(1)
                End If
            Else
                Me.txtKeGD.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt User", "SELECT NAMA,KODE FROM MKARYAWAN", "MKARYAWAN",
                            New String() {"Nama", "Kode"},
                            True,
                            New String() {},
                            New Integer() {300, 100},
                            New Boolean() {True, True},
                            ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                Me.txtUser.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtUser_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtUser.ButtonClick
        If ShowPrompt("Prompt User", "SELECT NAMA,KODE FROM MKARYAWAN", "MKARYAWAN",
                            New String() {"Nama", "Kode"},
                            True,
                            New String() {},
                            New Integer() {300, 100},
                            New Boolean() {True, True},
                            ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            Me.txtUser.Text = sValues(1)
        End If
    End Sub
    ''' <summary>
    ''' Runs on every change to the code, including values set by prompts and RefreshData. The
    ''' looked-up name is also printed on the reports as the ADM field.
    ''' </summary>
    Private Sub txtUser_EditValueChanged(sender As Object, e As EventArgs) Handles txtUser.EditValueChanged
        Me.txtNamaUser.Text = GetFieldValue("MKARYAWAN", "KODE='" & MySqlHelper.EscapeString(Me.txtUser.Text) & "'", "NAMA", "").ToString
    End Sub
    ''' <summary>
    ''' Plain Enter is deliberately a no-op here, and Escape cancels. Keys pressed with Ctrl are
    ''' ignored by this handler.
    ''' </summary>
    Private Sub txtKet_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKet.KeyDown
        If Not e.Control Then
            If e.KeyCode = Keys.Enter Then

            ElseIf e.KeyCode = Keys.Escape Then
                Batal()
            End If
        End If
    End Sub

#Region "FORM"
    ''' <summary>
    ''' Each time the form is activated, focus returns to the add button.
    ''' </summary>
    Private Sub frmService_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Me.cmdTambah.Focus()
    End Sub
    ''' <summary>
    ''' Releases the record lock for whatever order number is shown, including when no lock was
    ''' taken.
    ''' </summary>
    Private Sub frmService_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        UNLOCKED(ModuleProject.eJTrans.Pembayaran, Me.txtNoOrder.Text)
    End Sub

    ''' <summary>
    ''' Escape first closes an open print panel. It then closes the form in browse mode, or cancels
    ''' when printing is enabled. Function keys F4 to F12 click the matching toolbar button only
    ''' while that button is enabled, and Ctrl+Right/Left page through orders.
    ''' </summary>
    Private Sub frmService_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If Me.PanelCetak.Visible Then
                Me.PanelCetak.Visible = False
            Else
                If Me.cmdTambah.Enabled Then
                    Me.Close()
                Else
                    If Me.cmdCetak.Enabled Then
                        Batal()
                        Me.cmdCetak.Enabled = False
                    End If
                End If
            End If

        ElseIf e.KeyCode = Keys.F4 Then
            If Me.cmdTambah.Enabled Then
                Me.cmdTambah.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F5 Then
            If Me.cmdUbah.Enabled = True Then
                Me.cmdUbah.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F6 Then
            If Me.cmdHapus.Enabled = True Then
                Me.cmdHapus.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F7 Then
            If Me.cmdTabel.Enabled = True Then
                Me.cmdTabel.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F8 Then
            If Me.cmdCetak.Enabled = True Then
                Me.cmdCetak.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F12 Then
            If Me.cmdSimpan.Enabled Then
                Me.cmdSimpan.PerformClick()
            End If
        ElseIf e.Control And e.KeyCode = Keys.Right Then
            If Me.cmdNext.Enabled Then Me.cmdNext.PerformClick()
        ElseIf e.Control And e.KeyCode = Keys.Left Then
            If Me.cmdPrev.Enabled Then Me.cmdPrev.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' Starts in read-only browse mode with printing off. The three branch controls are hidden
    ''' first and shown only when bAdaToko is set, matching the branch checks in DataIsValid and
    ''' SimpanData.
    ''' </summary>
    Private Sub frmService_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LockedControl(False)
        Me.cmdTambah.Focus()
        SetIconToolbar()
        setTombol(True)
        Me.cmdCetak.Enabled = False

        Me.lblToko.Visible = False
        Me.txtToko.Visible = False
        Me.txtNamaToko.Visible = False

        If bAdaToko Then
            Me.lblToko.Visible = True
            Me.txtToko.Visible = True
            Me.txtNamaToko.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' The main panel fills the form minus the bottom panel's height and a fixed margin; the grid
    ''' height follows the form height.
    ''' </summary>
    Private Sub frmService_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Me.PanelControl1.Width = Me.Width - 20
        Me.PanelControl1.Height = Me.Height - Me.PanelControl2.Height - 20
        Me.grdGrid.Height = Me.Height - 245
    End Sub
    ''' <summary>
    ''' Requires the Add permission for TS1. The editors are opened before ClearForm resets the
    ''' header and grid. The date is set to the current time before numbering, because both
    ''' auto-number calls take that date. The new number exists only on screen until the first save.
    ''' </summary>
    Private Sub cmdTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        If Not cekPermission(iLevelUser, "TS1", eTipeProses.Add, "") Then Exit Sub
        setTombol(False)
        Me.cmdUbah.Enabled = False
        Me.cmdHapus.Enabled = False
        Me.cmdCetak.Enabled = False

        Me.cmdPrev.Enabled = False
        Me.cmdNext.Enabled = False

        LockedControl(True)
        ' A new order may choose its branch; cmdUbah disables this field, so an existing order
        ' keeps its branch.
        Me.txtToko.Enabled = True

        ClearForm()
        Me.bEdit = False
        Me.dtTgl.DateTime = Now
        Me.lblCetak.Text = "0"

        ' GetAutoNumber gives a starting number for the date, and TambahAutoNumber is then applied
        ' to that result to produce the number shown.
        Me.txtNoOrder.Text = GetAutoNumber(ModuleProject.eJTrans.FormService, Me.dtTgl.DateTime, "").ToString
        Me.txtNoOrder.Text = TambahAutoNumber(ModuleProject.eJTrans.FormService, Me.txtNoOrder.Text, Me.dtTgl.DateTime)
        Me.txtNoDPP.Focus()
    End Sub

    Private Sub cmdBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        setTombol(True)
        ClearForm()
        Me.cmdTambah.Focus()
    End Sub

    ''' <summary>
    ''' Asks for confirmation only while an unsaved edit is pending, that is, while save is enabled.
    ''' </summary>
    Private Sub cmdKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        If Me.cmdSimpan.Enabled Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah anda tetap ingin menutup form ini?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Checks run in order: transaction lock, Edit permission, then whether another session holds
    ''' the order. Only after all three pass does LOCKED take the lock, which Batal or closing the
    ''' form releases. The branch stays disabled during edits.
    ''' </summary>
    Private Sub cmdUbah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUbah.Click
        If LockTransaksi(8, Me.txtNoOrder.Text, Me.dtTgl.DateTime, True, False) Then Exit Sub
        If Not cekPermission(iLevelUser, "TS1", eTipeProses.Edit, "") Then Exit Sub
        If bFakturLocked(ModuleProject.eJTrans.Pembayaran, Me.txtNoOrder.Text) Then Exit Sub Else LOCKED(ModuleProject.eJTrans.Pembayaran, Me.txtNoOrder.Text)
        setTombol(False)
        bEdit = True
        Me.cmdCetak.Enabled = False
        Me.cmdUbah.Enabled = False
        Me.cmdHapus.Enabled = False
        Me.cmdTabel.Enabled = False
        Me.cmdPrev.Enabled = False
        Me.cmdNext.Enabled = False
        LockedControl(True)
        Me.txtToko.Enabled = False
        Me.dtTgl.Focus()
    End Sub

    ''' <summary>
    ''' A new order needs two saves. While the header is not yet in TSERVICEA, the first save writes
    ''' it and stays in edit mode so detail rows can be entered, since the grid refuses rows until
    ''' the header exists. A later save writes the header again, releases the lock and returns to
    ''' browse mode with printing enabled.
    ''' </summary>
    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        If Not DataIsValid() Then Exit Sub
        If Not bValidFieldValue("TSERVICEA", "NO_ORDER='" & MySqlHelper.EscapeString(Me.txtNoOrder.Text) & "'") Then
            SimpanData()
            RefreshGrid(Me.txtNoOrder.Text)
            MsgBox("Header berhasil disimpan.", MsgBoxStyle.Information, "Message")
            Return
        End If
        SimpanData()
        UNLOCKED(ModuleProject.eJTrans.FormService, Me.txtNoOrder.Text)
        Me.cmdSimpan.Enabled = False
        Me.cmdCetak.Enabled = True
        Me.cmdTambah.Enabled = True
        Me.cmdTabel.Enabled = True
        Me.cmdUbah.Enabled = True
        Me.cmdHapus.Enabled = True

        Me.cmdPrev.Enabled = True
        Me.cmdNext.Enabled = True

        LockedControl(False)
        Me.cmdCetak.Focus()
    End Sub
    Private Sub cmdTabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTabel.Click
        ' TOTAL sums the detail BIAYA per order. The INNER JOIN leaves orders that have no
        ' TSERVICEB rows out of this list.
        sSQL = "SELECT A.NO_ORDER AS BUKTI,A.NO_DPP,A.TGL,IFNULL(SUM(B.BIAYA),0) AS TOTAL,A.KET,A.ICETAK "
        sSQL &= "FROM TSERVICEA A INNER JOIN TSERVICEB B ON A.NO_ORDER=B.NO_ORDER "
        sSQL &= "GROUP BY A.NO_ORDER,A.NO_DPP,A.TGL,A.KET,A.ICETAK "


        ' Newest order numbers come first (BUKTI DESC). sValues(0) is BUKTI, the order number
        ' passed to RefreshData.
        If ShowPrompt("Prompt Service", sSQL, "TSERVICEA",
                        New String() {"No Order", "Ref", "Tanggal", "Total", "Keterangan", "Cetak"},
                        True,
                        New String() {"BUKTI DESC"},
                        New Integer() {150, 200, 100, 100, 200, 60},
                        New Boolean() {True, True, True, True, True, True},
                        ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.FormService, "", "") Then

            RefreshData(sValues(0))
            Me.cmdCetak.Enabled = True
            Me.cmdTambah.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Order of checks: transaction lock, Delete permission, then the header may be deleted only
    ''' when it has no TSERVICEB rows left. The user removes those first through DeleteGrid. After
    ''' the DELETE the form returns to cleared browse mode.
    ''' </summary>
    Private Sub cmdHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHapus.Click
        If LockTransaksi(8, Me.txtNoOrder.Text, Me.dtTgl.DateTime, True, False) Then Exit Sub
        If Not cekPermission(iLevelUser, "TS1", eTipeProses.Delete, "") Then Exit Sub
        If bValidFieldValue("TSERVICEB", "NO_ORDER='" & MySqlHelper.EscapeString(Me.txtNoOrder.Text) & "'") Then
            MsgBox("Hapus Detil Sevice dahulu.", MsgBoxStyle.Information, "Pesan")
            Exit Sub
        End If
        sSQL = "DELETE FROM TSERVICEA WHERE NO_ORDER='" & MySqlHelper.EscapeString(Me.txtNoOrder.Text) & "'"
        ExecuteSQL(sSQL)
        LockedControl(False)
        setTombol(True)
        ClearForm()
        Me.cmdTambah.Focus()
    End Sub

    ''' <summary>
    ''' Needs the Print permission and at least one grid row. It then centres the print panel over
    ''' the form; for example, a form 800 wide and a panel 300 wide give x = 400 − 150 = 250.
    ''' </summary>
    Private Sub cmdCetak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCetak.Click
        If Not cekPermission(iLevelUser, "TS1", eTipeProses.Print, "") Then Exit Sub
        If Me.GridView1.RowCount < 1 Then
            MsgBox("Tidak ada detil yang bisa di cetak.", MsgBoxStyle.Information, "Message")
            Exit Sub
        End If
        Me.panelMedia.Visible = True
        Me.PanelCetak.Location = New Point(Me.Width / 2 - Me.PanelCetak.Width / 2, Me.Height / 2 - Me.PanelCetak.Height / 2)
        Me.PanelCetak.Visible = True
        Me.SimpleButton2.Focus()
    End Sub

    ''' <summary>
    ''' Returns without action when the view has one row or fewer, or when the new-item row is
    ''' focused. The focused row's INPOS must equal the INPOS stored in STATUS_SERVICE for its SN;
    ''' otherwise StatusService is shown for that SN and nothing is deleted. On a match, the SN's
    ''' SERVICE flag is reset, the row is deleted by RECNUM, the final status is recomputed and the
    ''' grid reloads.
    ''' </summary>
    Private Sub DeleteGrid()
        If Me.GridView1.RowCount <= 1 Then Exit Sub
        If Me.GridView1.IsNewItemRow(Me.GridView1.FocusedRowHandle) Then Exit Sub
        If MsgBox("Apakah anda yakin ingin menghapus IMEI '" & GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "SN").ToString & "' ini?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then
            Dim sTempSN As String = GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "SN").ToString
            Dim sAkhir As String = GetFieldValue("STATUS_SERVICE", "SN='" & MySqlHelper.EscapeString(sTempSN) & "'", "INPOS", "").ToString
            If GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "INPOS").ToString <> sAkhir Then
                StatusService(sTempSN)
                Exit Sub
            End If
            sSQL = "UPDATE STATUS_SN SET SERVICE='" & "N" & "' WHERE SN='" & MySqlHelper.EscapeString(sTempSN) & "'"
            ExecuteSQL(sSQL)

            ' RECNUM goes through CInt, so only a numeric record number can be deleted.
            sSQL = "DELETE FROM TSERVICEB WHERE RECNUM='" & CInt(GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "RECNUM")) & "'"
            ExecuteSQL(sSQL)

            UpdateStatusAkhirService(sTempSN)
            RefreshGrid(Me.txtNoOrder.Text)
        End If
    End Sub
    ''' <summary>
    ''' Sets TOTAL = HARGA × QTY on the focused row; for example, 25000 × 2 = 50000. A missing value
    ''' makes CDbl throw, and the message is shown without changing TOTAL.
    ''' </summary>
    Private Sub HitTotalGrid()
        Try
            Dim dblTotal As Double = CDbl(GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "HARGA")) * CDbl(GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "QTY"))
            GridView1.SetRowCellValue(Me.GridView1.FocusedRowHandle, "TOTAL", dblTotal)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
        End Try
    End Sub
#End Region

#Region "GRID"
    ''' <summary>
    ''' Leaving the NAMA column while it is empty opens frmServiceInput modally. sRecordNumber is
    ''' empty for the new-item row, or else holds the row's RECNUM. Any runtime error in this
    ''' handler is ignored because of On Error Resume Next.
    ''' </summary>
    Private Sub GridView1_FocusedColumnChanged(sender As Object, e As FocusedColumnChangedEventArgs) Handles GridView1.FocusedColumnChanged
        On Error Resume Next
        Select Case e.PrevFocusedColumn.FieldName
            Case "NAMA"
                If GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "NAMA").ToString = "" Then
                    If Me.GridView1.IsNewItemRow(Me.GridView1.FocusedRowHandle) Then
                        sRecordNumber = ""
                    Else
                        sRecordNumber = GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "RECNUM").ToString
                    End If
                    frmServiceInput.ShowDialog()
                    Me.grdGrid.Focus()
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Suppresses the grid's own error prompt for rejected rows; GridView1_ValidateRow shows its
    ''' own messages instead.
    ''' </summary>
    Private Sub GridView1_InvalidRowException(sender As Object, e As InvalidRowExceptionEventArgs) Handles GridView1.InvalidRowException
        e.ExceptionMode = ExceptionMode.NoAction
    End Sub
    ''' <summary>
    ''' Delete goes through DeleteGrid and its checks. Escape leaves the grid for the remarks field
    ''' only when no cell is being edited, and in both cases discards the pending row changes.
    ''' </summary>
    Private Sub GridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles GridView1.KeyDown
        If Me.GridView1.RowCount > 0 Then
            If e.KeyCode = Keys.Delete Then
                DeleteGrid()
            ElseIf e.KeyCode = Keys.Escape Then
                If Not Me.GridView1.IsEditing Then Me.txtKet.Focus()
                Me.GridView1.CancelUpdateCurrentRow()
            End If
        End If
    End Sub
    ''' <summary>
    ''' A row is accepted only if the header row already exists, it was not raised by a prompt
    ''' (bPromptGrid), and NAMA is filled. TOTAL is recalculated just before the row is committed.
    ''' </summary>
    Private Sub GridView1_ValidateRow(sender As Object, e As ValidateRowEventArgs) Handles GridView1.ValidateRow
        If Not bValidFieldValue("TSERVICEA", "NO_ORDER='" & MySqlHelper.EscapeString(Me.txtNoOrder.Text) & "'") Then
            MsgBox("Klik simpan dahulu untuk menyimpan header sebelum input barang", MsgBoxStyle.Exclamation, "Perhatian")
            e.Valid = False
            Me.GridView1.CancelUpdateCurrentRow()
            Exit Sub
        End If
        Dim view As ColumnView = CType(sender, ColumnView)

        If Me.bPromptGrid Then
            Me.bPromptGrid = False
            e.Valid = False
            Exit Sub
        End If
        ' The loop only confirms that a NAMA column is present before it checks that cell.
        For Each column As GridColumn In Me.GridView1.Columns
            If column.FieldName = "NAMA" Then
                If IsDBNull(view.GetRowCellValue(e.RowHandle, "NAMA")) Or view.GetRowCellValue(e.RowHandle, "NAMA").ToString = "" Then
                    e.Valid = False
                    MsgBox("Barang tidak boleh kosong.", MsgBoxStyle.Information, "Message")
                    Me.GridView1.FocusedColumn = Me.GridView1.Columns("NAMA")
                    Return
                End If
            End If
        Next
        HitTotalGrid()
    End Sub

    ''' <summary>
    ''' Fires after a row has passed validation, so only accepted rows reach the database.
    ''' </summary>
    Private Sub GridView1_RowUpdated(sender As Object, e As RowObjectEventArgs) Handles GridView1.RowUpdated
        SaveGridData()
    End Sub

    ''' <summary>
    ''' The open editor is closed and the row committed first, so the last typed value is part of
    ''' dtTrading. A fresh builder supplies the update command before daTrading.Update writes every
    ''' changed row. The grid then reloads from the database even if the commit did not succeed.
    ''' </summary>
    Private Sub SaveGridData()
        Try
            Dim View As ColumnView = CType(Me.grdGrid.FocusedView, ColumnView)
            View.CloseEditor()
            If View.UpdateCurrentRow() Then
                Dim cbTrading = New MySqlCommandBuilder(daTrading)
                daTrading.UpdateCommand = cbTrading.GetUpdateCommand
                daTrading.Update(dtTrading)
            End If
            RefreshGrid(Me.txtNoOrder.Text)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
        End Try
    End Sub
    ''' <summary>
    ''' For each purchase invoice in TBELIA from the focused row's supplier, limited to sToko when
    ''' bAdaToko is set, it sums the DISC, BAYAR and BIAYA of the linked TSERVICEB rows. It computes
    ''' SISA = (NETTO − DISC) − BAYAR + BIAYA and lists only invoices with SISA &gt; 0. For example,
    ''' 1,000,000 − 50,000 − 600,000 + 20,000 = 370,000 is listed. The LEFT JOIN with IFNULL lets an
    ''' invoice that has no detail rows show its full NETTO.
    ''' </summary>
    Private Sub PromptFaktur()
        sSQL = "SELECT *,(TB1.NETTO - TB1.DISC) - TB1.BAYAR + TB1.BIAYA AS SISA FROM (" & vbCrLf
        sSQL &= "SELECT TBA.NO_FAKTUR,TBA.NETTO,SUM(TBA.DISC) AS DISC,SUM(BAYAR) AS BAYAR,SUM(BIAYA) AS BIAYA FROM (" & vbCrLf
        sSQL &= "SELECT A.NO_FAKTUR,A.NETTO,IFNULL(B.DISC,0) AS DISC,IFNULL(B.BAYAR,0) AS BAYAR,IFNULL(B.BIAYA,0) AS BIAYA FROM TBELIA A LEFT JOIN TSERVICEB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(Not bAdaToko, "", "A.TOKO='" & MySqlHelper.EscapeString(sToko) & "' AND") & " A.SUPP='" & MySqlHelper.EscapeString(Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, Me.GridView1.Columns("SUPP")).ToString) & "'" & vbCrLf
        sSQL &= ") TBA GROUP BY TBA.NO_FAKTUR,TBA.NETTO" & vbCrLf
        sSQL &= ") TB1 WHERE ((TB1.NETTO - TB1.DISC) - TB1.BAYAR + TB1.BIAYA) > 0" & vbCrLf
        If ShowPrompt("Prompt Faktur", sSQL, "TBELIA",
                        New String() {"No. Faktur", "Saldo Hutang", "Potongan", "Pembayaran", "Biaya", "Sisa"},
                        False,
                        New String() {"NO_FAKTUR"},
                        New Integer() {150, 100, 100, 100, 100, 100},
                        New Boolean() {True, True, True, True, True, True},
                        ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then

            ' On the new-item row a real row is added first and then filled and committed;
            ' bPromptGrid makes the validation raised by that commit fail once. An existing row
            ' only has its cells overwritten, and its amounts are reset to zero.
            Me.bPromptGrid = True
            If Me.GridView1.IsNewItemRow(Me.GridView1.FocusedRowHandle) Then
                Me.bPromptGrid = True
                Me.GridView1.AddNewRow()
                Me.GridView1.SetRowCellValue(Me.GridView1.FocusedRowHandle, Me.GridView1.Columns("NO_FAKTUR"), sValues(0))
                Me.GridView1.SetRowCellValue(Me.GridView1.FocusedRowHandle, Me.GridView1.Columns("SALDO"), sValues(1))
                Me.GridView1.SetRowCellValue(Me.GridView1.FocusedRowHandle, Me.GridView1.Columns("DISC"), 0)
                Me.GridView1.SetRowCellValue(Me.GridView1.FocusedRowHandle, Me.GridView1.Columns("BAYAR"), 0)
                Me.GridView1.SetRowCellValue(Me.GridView1.FocusedRowHandle, Me.GridView1.Columns("BIAYA"), 0)
                Me.GridView1.SetRowCellValue(Me.GridView1.FocusedRowHandle, Me.GridView1.Columns("TOTAL"), "0")
                Me.GridView1.SetRowCellValue(Me.GridView1.FocusedRowHandle, Me.GridView1.Columns("NO_ORDER"), Me.txtNoOrder.Text)
                Me.bPromptGrid = True
                Me.GridView1.UpdateCurrentRow()
            Else
                Me.GridView1.SetRowCellValue(Me.GridView1.FocusedRowHandle, Me.GridView1.Columns("NO_FAKTUR"), sValues(0))
                Me.GridView1.SetRowCellValue(Me.GridView1.FocusedRowHandle, Me.GridView1.Columns("SALDO"), sValues(1))
                Me.GridView1.SetRowCellValue(Me.GridView1.FocusedRowHandle, Me.GridView1.Columns("DISC"), 0)
                Me.GridView1.SetRowCellValue(Me.GridView1.FocusedRowHandle, Me.GridView1.Columns("BAYAR"), 0)
                Me.GridView1.SetRowCellValue(Me.GridView1.FocusedRowHandle, Me.GridView1.Columns("BIAYA"), 0)
                Me.GridView1.SetRowCellValue(Me.GridView1.FocusedRowHandle, Me.GridView1.Columns("TOTAL"), "0")
                Me.GridView1.SetRowCellValue(Me.GridView1.FocusedRowHandle, Me.GridView1.Columns("NO_ORDER"), Me.txtNoOrder.Text)
            End If
            Me.GridView1.FocusedColumn = Me.GridView1.Columns("NO_FAKTUR")
            Me.bPromptGrid = False
        End If
    End Sub
    ''' <summary>
    ''' The supplier's values are put on the focused row; the sValues indices follow the column
    ''' order of the SELECT. The new-row handling and bPromptGrid use match PromptFaktur.
    ''' </summary>
    Private Sub PromptSupp()
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER",
                    New String() {"Nama", "Kode", "Alamat"},
                    False,
                    New String() {"NAMA"},
                    New Integer() {250, 100, 230},
                    New Boolean() {True, True, True},
                    ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then

            Me.bPromptGrid = True
            If Me.GridView1.IsNewItemRow(Me.GridView1.FocusedRowHandle) Then
                Me.bPromptGrid = True
                Me.GridView1.AddNewRow()
                Me.GridView1.SetRowCellValue(Me.GridView1.FocusedRowHandle, Me.GridView1.Columns("SUPP"), sValues(1))
                Me.GridView1.SetRowCellValue(Me.GridView1.FocusedRowHandle, Me.GridView1.Columns("NAMA"), sValues(2))
                Me.GridView1.SetRowCellValue(Me.GridView1.FocusedRowHandle, Me.GridView1.Columns("NO_ORDER"), Me.txtNoOrder.Text)
                Me.bPromptGrid = True
                Me.GridView1.UpdateCurrentRow()
            Else
                Me.GridView1.SetRowCellValue(Me.GridView1.FocusedRowHandle, Me.GridView1.Columns("SUPP"), sValues(1))
                Me.GridView1.SetRowCellValue(Me.GridView1.FocusedRowHandle, Me.GridView1.Columns("NAMA"), sValues(2))
                Me.GridView1.SetRowCellValue(Me.GridView1.FocusedRowHandle, Me.GridView1.Columns("NO_ORDER"), Me.txtNoOrder.Text)
            End If
            Me.GridView1.FocusedColumn = Me.GridView1.Columns("NAMA")
            Me.bPromptGrid = False
        End If
    End Sub
#End Region

    ''' <summary>
    ''' The order number is captured before the panels change. DoEvents lets the hidden panel
    ''' repaint before the report loads. FService2.repx is used when the grid has exactly one row,
    ''' and FService.repx otherwise. The names in arNamaField pair by index with the values in
    ''' arIsiField. After ShowReportRibbon returns, RefreshData re-reads the header, including
    ''' ICETAK shown in lblCetak.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim strBukti As String = Me.txtNoOrder.Text
        Me.PanelCetak.Visible = False
        Me.panelMedia.Visible = True
        Me.cmdCetak.Focus()
        Application.DoEvents()
        Dim arNamaField() As String = New String() {"NamaPerusahaan", "AL1", "AL2", "Telp", "Fax", "FOOTER", "ADM"}
        Dim arIsiField() As String = New String() {GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString, AttributToko.sAlamat1, AttributToko.sAlamat2, AttributToko.sTelp, AttributToko.sFax, GetFieldValue("MSYSTEM", "", "FOOTER_SERVICE", "").ToString, Me.txtNamaUser.Text}
        ShowReportRibbon(Application.StartupPath & "\Report\FService" & IIf(Me.GridView1.RowCount = 1, "2", "") & ".repx", "[NO_ORDER] = '" & strBukti & "'",
                    arNamaField, arIsiField, "Print Form Service", False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.FormService, Me.txtNoOrder.Text, False, 1.0, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
        bPrint = False
        RefreshData(Me.txtNoOrder.Text)
    End Sub

    ''' <summary>
    ''' Same as SimpleButton1_Click except for the sixth argument to ShowReportRibbon, which is True
    ''' here and False there.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Dim strBukti As String = Me.txtNoOrder.Text
        Me.PanelCetak.Visible = False
        Me.panelMedia.Visible = True
        Me.cmdCetak.Focus()
        Application.DoEvents()
        Dim arNamaField() As String = New String() {"NamaPerusahaan", "AL1", "AL2", "Telp", "Fax", "FOOTER", "ADM"}
        Dim arIsiField() As String = New String() {GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString, AttributToko.sAlamat1, AttributToko.sAlamat2, AttributToko.sTelp, AttributToko.sFax, GetFieldValue("MSYSTEM", "", "FOOTER_SERVICE", "").ToString, Me.txtNamaUser.Text}
        ShowReportRibbon(Application.StartupPath & "\Report\FService" & IIf(Me.GridView1.RowCount = 1, "2", "") & ".repx", "[NO_ORDER] = '" & strBukti & "'",
                arNamaField, arIsiField, "Print Form Service", True, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.FormService, Me.txtNoOrder.Text, False, 1.0, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
        bPrint = False
        RefreshData(Me.txtNoOrder.Text)
    End Sub
    ''' <summary>
    ''' Sets the branch code from KODE, the second prompt column; txtToko_EditValueChanged then
    ''' fills in the name.
    ''' </summary>
    Private Sub txtToko_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG",
                             New String() {"Nama", "Kode", "Alamat"},
                             False,
                             New String() {"NAMA"},
                             New Integer() {200, 100, 200},
                             New Boolean() {True, True, True},
                             ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            Me.txtToko.Text = sValues(1)
        End If
    End Sub
    ''' <summary>
    ''' Runs on every change, so the name stays in step with the code, whether typed, chosen in the
    ''' prompt or loaded.
    ''' </summary>
    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        Me.txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & MySqlHelper.EscapeString(Me.txtToko.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub repDelete_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles repDelete.ButtonClick
        DeleteGrid()
    End Sub

    ''' <summary>
    ''' The True argument asks for the next order and False, in cmdPrev, for the previous one. An
    ''' empty result leaves the form unchanged.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        Dim sFaktur As String = GetFakturFromNavigation(Trans.TSERVICEA, Me.txtNoOrder.Text, True)
        If sFaktur = "" Then Exit Sub
        bDariNavigasi = True
        RefreshData(sFaktur)
        bDariNavigasi = False
    End Sub

    Private Sub cmdPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrev.Click
        Dim sFaktur As String = GetFakturFromNavigation(Trans.TSERVICEA, Me.txtNoOrder.Text, False)
        If sFaktur = "" Then Exit Sub

        bDariNavigasi = True
        RefreshData(sFaktur)
        bDariNavigasi = False
    End Sub

    ''' <summary>
    ''' ROW_NO shows a 1-based number with a dot, so source rows 0, 1 and 2 display "1.", "2." and
    ''' "3.". A negative source index, such as the new-item row, shows the view's RowCount instead.
    ''' </summary>
    Private Sub GridView1_CustomColumnDisplayText(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Dim col As DevExpress.XtraGrid.Columns.GridColumn = e.Column
        If col.Name = "ROW_NO" Then
            If e.ListSourceRowIndex >= 0 Then e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
            If e.ListSourceRowIndex < 0 Then e.DisplayText = (Me.GridView1.RowCount).ToString & "."
        End If
    End Sub

    ''' <summary>
    ''' Refuses while the header is unsaved, like GridView1_ValidateRow. It passes an empty sRecnum
    ''' for the new-item row, or the row's RECNUM, opens frmServiceInput modally and returns focus
    ''' to the grid.
    ''' </summary>
    Private Sub repImei_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles repImei.ButtonClick
        If Not bValidFieldValue("TSERVICEA", "NO_ORDER='" & MySqlHelper.EscapeString(Me.txtNoOrder.Text) & "'") Then
            MsgBox("Klik simpan dahulu untuk menyimpan header sebelum input barang", MsgBoxStyle.Exclamation, "Perhatian")
            Exit Sub
        End If

        If Me.GridView1.IsNewItemRow(Me.GridView1.FocusedRowHandle) Then
            frmServiceInput.sRecnum = ""
        Else
            frmServiceInput.sRecnum = GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "RECNUM").ToString
        End If
        frmServiceInput.ShowDialog()
        Me.grdGrid.Focus()
    End Sub


    ''' <summary>
    ''' F1 and Enter behave the same as the editor button. The final grid focus runs for every key
    ''' that reaches this handler, except when the unsaved-header check exits early.
    ''' </summary>
    Private Sub repImei_KeyDown(sender As Object, e As KeyEventArgs) Handles repImei.KeyDown
        If e.KeyCode = Keys.F1 Then
            If Not bValidFieldValue("TSERVICEA", "NO_ORDER='" & MySqlHelper.EscapeString(Me.txtNoOrder.Text) & "'") Then
                MsgBox("Klik simpan dahulu untuk menyimpan header sebelum input barang", MsgBoxStyle.Exclamation, "Perhatian")
                Exit Sub
            End If
            If Me.GridView1.IsNewItemRow(Me.GridView1.FocusedRowHandle) Then
                frmServiceInput.sRecnum = ""
            Else
                frmServiceInput.sRecnum = GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "RECNUM").ToString
            End If
            frmServiceInput.ShowDialog()
        ElseIf e.KeyCode = Keys.Enter Then
            If Not bValidFieldValue("TSERVICEA", "NO_ORDER='" & MySqlHelper.EscapeString(Me.txtNoOrder.Text) & "'") Then
                MsgBox("Klik simpan dahulu untuk menyimpan header sebelum input barang", MsgBoxStyle.Exclamation, "Perhatian")
                Exit Sub
            End If
            If Me.GridView1.IsNewItemRow(Me.GridView1.FocusedRowHandle) Then
                frmServiceInput.sRecnum = ""
            Else
                frmServiceInput.sRecnum = GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "RECNUM").ToString
            End If
            frmServiceInput.ShowDialog()
        End If
        Me.grdGrid.Focus()
    End Sub
    ''' <summary>
    ''' Lists only warehouses whose TIPE, with NULL read as '0', equals '1'; DataIsValid accepts any
    ''' MGUDANG code.
    ''' </summary>
    Private Sub txtKeGD_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtKeGD.ButtonClick
        If ShowPrompt("Prompt Gudang", "SELECT NAMA,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')='1'", "MGUDANG",
                      New String() {"Nama", "Kode"},
                      True,
                      New String() {"KODE"},
                      New Integer() {200, 100},
                      New Boolean() {True, True},
                      ModulGlobal.enumMaster.GUDANG, ModuleProject.eJTrans.Master, "", "") Then
            Me.txtKeGD.Text = sValues(1)
        End If
    End Sub
    ''' <summary>
    ''' Keeps the warehouse name in step with every change of its code.
    ''' </summary>
    Private Sub txtKeGD_EditValueChanged(sender As Object, e As EventArgs) Handles txtKeGD.EditValueChanged
        Me.txtNamaKeGD.Text = GetFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(Me.txtKeGD.Text) & "'", "NAMA", "").ToString
    End Sub
    ''' <summary>
    ''' Enter with an empty or unknown code opens the list. With a valid code it runs DataIsValid
    ''' and writes the header through SimpanData, which covers the first save of a new order. It
    ''' then reloads the grid and puts focus on its second visible column, so entry continues
    ''' straight into the detail rows.
    ''' </summary>
    Private Sub txtKeGD_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKeGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Me.txtKeGD.Text = "" Or Not bValidFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(Me.txtKeGD.Text) & "'") Then
                If ShowPrompt("Prompt Gudang", "SELECT NAMA,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')='1'", "MGUDANG",
                                           New String() {"Nama", "Kode"},
                                           True,
                                           New String() {"KODE"},
                                           New Integer() {200, 100},
                                           New Boolean() {True, True},
                                           ModulGlobal.enumMaster.GUDANG, ModuleProject.eJTrans.Master, "", "") Then
                    Me.txtKeGD.Text = sValues(1)
                End If
            Else
                If Not DataIsValid() Then Exit Sub
                SimpanData()

                RefreshGrid(Me.txtNoOrder.Text)
                Me.GridView1.RefreshData()
                Me.grdGrid.Focus()
                Me.GridView1.FocusedColumn = Me.GridView1.VisibleColumns(1)
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT NAMA,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')='1'", "MGUDANG",
                                           New String() {"Nama", "Kode"},
                                           True,
                                           New String() {"KODE"},
                                           New Integer() {200, 100},
                                           New Boolean() {True, True},
                                           ModulGlobal.enumMaster.GUDANG, ModuleProject.eJTrans.Master, "", "") Then
                Me.txtKeGD.Text = sValues(1)
            End If
        End If
    End Sub

End Class
