' Maintains credit-note vouchers as a header row in TNOTAKREDITA keyed by VOUCHER, with detail
' rows in TNOTAKREDITB bound to GridView1 through a MySqlDataAdapter and command builder. Adding
' takes a new voucher number and opens the header fields. Pressing Enter on the date or payment
' type validates the header, writes it with SimpanData and reloads the grid. Detail rows are then
' edited through frmNotaKreditDetil, which receives the shared sRecordNumber, and through grid
' edits that RowUpdated saves back. Editing places a record lock with LOCKED that saving,
' cancelling or closing releases through UNLOCKED. Printing copies the voucher into FKEUANGAN
' under RANDOM_ID, and the report filters on that value.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports BELREVEX.CELLULAR

''' <summary>
''' One form holds a single voucher at a time. The text boxes carry the header, and dtTrading
''' carries the detail rows of the voucher in txtVoucher.
''' </summary>
Public Class frmNotaKredit
    ''' <summary>
    ''' Set to True only while cmdNext or cmdPrev calls RefreshData, then reset to False straight
    ''' after.
    ''' </summary>
    Private bDariNavigasi As Boolean = False
    ''' <summary>
    ''' False after cmdTambah and True after cmdUbah. DataIsValid uses it to pick the reference date
    ''' for the back-dating check: today for a new voucher, the stored TGL_INPUT when editing.
    ''' </summary>
    Dim bEdit As Boolean = False
    ''' <summary>
    ''' Detail table bound to grdGrid. RefreshGrid replaces it on every call, and SaveGridData
    ''' writes its pending changes back through daTrading.
    ''' </summary>
    Private dtTrading As DataTable
    ''' <summary>
    ''' Adapter for the TNOTAKREDITB select of the current voucher. It is rebuilt together with
    ''' dtTrading, so an Update always targets the table that the same RefreshGrid call filled.
    ''' </summary>
    Private daTrading As MySqlDataAdapter
    Private cbTrading As MySqlCommandBuilder
    ''' <summary>
    ''' A one-shot flag. PromptFaktur and PromptSupp raise it before they add a row or call
    ''' UpdateCurrentRow. The ValidateRow handler fired by those calls then rejects the row once and
    ''' clears the flag.
    ''' </summary>
    Private bPromptGrid As Boolean = False
    Private bPrint As Boolean = False
    ''' <summary>
    ''' Every toolbar button draws from the shared frmUtama.ToolbarImageList2. The fixed indexes 1
    ''' to 7 pick each button's image from that list.
    ''' </summary>
    Private Sub SetIconToolbar()
        cmdTambah.ImageList = frmUtama.ToolbarImageList2 : cmdTambah.ImageIndex = 1
        cmdUbah.ImageList = frmUtama.ToolbarImageList2 : cmdUbah.ImageIndex = 2
        cmdHapus.ImageList = frmUtama.ToolbarImageList2 : cmdHapus.ImageIndex = 3
        cmdTabel.ImageList = frmUtama.ToolbarImageList2 : cmdTabel.ImageIndex = 4
        cmdCetak.ImageList = frmUtama.ToolbarImageList2 : cmdCetak.ImageIndex = 5
        cmdSimpan.ImageList = frmUtama.ToolbarImageList2 : cmdSimpan.ImageIndex = 6
        cmdKeluar.ImageList = frmUtama.ToolbarImageList2 : cmdKeluar.ImageIndex = 7
    End Sub
    ''' <summary>
    ''' True gives the browse state: Tambah and Tabel are enabled, while Ubah, Hapus and Simpan are
    ''' disabled. False swaps all five. Callers often adjust single buttons afterwards, for example
    ''' cmdUbah_Click disables Ubah again right after setTombol(False).
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck

        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
    End Sub
    ''' <summary>
    ''' True makes the header fields and grid columns editable. False makes them read-only. The
    ''' voucher number and branch name stay read-only either way, because they are generated or
    ''' looked up.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtVoucher.Properties.ReadOnly = True
        txtRef.Properties.ReadOnly = Not bLocked
        txtToko.Properties.ReadOnly = Not bLocked
        txtNamaToko.Properties.ReadOnly = True
        dtTgl.Properties.ReadOnly = Not bLocked
        txtKet.Properties.ReadOnly = Not bLocked
        txtTipeBayar.Properties.ReadOnly = Not bLocked
        ' AllowEdit is set on every column, so no grid cell can be typed into while the form is in
        ' browse state.
        For i As Integer = 0 To GridView1.Columns.Count - 1
            GridView1.Columns(i).OptionsColumn.AllowEdit = bLocked
        Next i
        ' The new-item row at the bottom exists only in edit state. Without it the user cannot
        ' start a detail row in the grid.
        If bLocked = False Then
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None
        Else
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        End If
        ' The label is always hidden here. RefreshData sets lblLocked after loading a voucher, so
        ' it must run after any LockedControl call to show the lock state.
        lblLocked.Visible = False
    End Sub
    ''' <summary>
    ''' Escapes a value for use inside the single-quoted literals that this form builds by
    ''' concatenation. Nothing becomes an empty string, so unset text boxes can be passed without a
    ''' null check.
    ''' </summary>
    Private Function SqlStr(ByVal sValue As String) As String
        Return MySqlHelper.EscapeString(If(sValue, ""))
    End Function
    ''' <summary>
    ''' Empties the header fields. It then rebinds the grid with an empty key, so the grid keeps its
    ''' columns and shows only rows whose VOUCHER equals the empty string.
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
        ' RefreshGrid also replaces dtTrading and daTrading, so any unsaved grid edits are dropped
        ' here.
        RefreshGrid("")
    End Sub
    ''' <summary>
    ''' Loads one header by voucher into the fields and then loads its details. If no row matches,
    ''' the form is cleared instead. sSQL is shared outside this form, and each method overwrites it
    ''' before use.
    ''' </summary>
    Private Sub RefreshData(sKey As String)
        Try
            sSQL = "SELECT * FROM TNOTAKREDITA WHERE VOUCHER='" & SqlStr(sKey) & "'"
            Dim DS As New DataSet
            DS = GetDataSet("TNOTAKREDITA", sSQL)
            If DS.Tables("TNOTAKREDITA").Rows.Count > 0 Then
                txtVoucher.Text = DS.Tables("TNOTAKREDITA").Rows(0).Item("VOUCHER").ToString
                txtRef.Text = DS.Tables("TNOTAKREDITA").Rows(0).Item("REF").ToString
                txtToko.Text = DS.Tables("TNOTAKREDITA").Rows(0).Item("CABANG").ToString
                ' CDate throws on a DBNull TGL. The Catch below then shows the message, and the
                ' fields already filled keep their values.
                dtTgl.DateTime = CDate(DS.Tables("TNOTAKREDITA").Rows(0).Item("TGL"))
                txtKet.Text = DS.Tables("TNOTAKREDITA").Rows(0).Item("KET").ToString
                lblCetak.Text = DS.Tables("TNOTAKREDITA").Rows(0).Item("ICETAK").ToString
                txtTipeBayar.Text = DS.Tables("TNOTAKREDITA").Rows(0).Item("TIPE_BAYAR").ToString

                ' Here the result only toggles lblLocked. Editing, deleting and printing each make
                ' their own LockTransaksi call with different flags, and those calls are what
                ' block the action.
                If LockTransaksi(11, Me.txtVoucher.Text, dtTgl.DateTime, False, True) Then
                    lblLocked.Visible = True
                Else
                    lblLocked.Visible = False
                End If
                ' Edit and delete are enabled once a voucher is loaded. Print is enabled by the
                ' caller (cmdTabel_Click), not here.
                RefreshGrid(txtVoucher.Text)
                cmdUbah.Enabled = True
                cmdHapus.Enabled = True
            Else
                ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Public, so it can also be called from outside this form. The parameterized select needs no
    ''' escaping, unlike the concatenated queries elsewhere.
    ''' </summary>
    Public Sub RefreshGrid(ByVal sKey As String)
        Try
            daTrading = New MySqlDataAdapter("SELECT * FROM TNOTAKREDITB WHERE VOUCHER=@VOUCHER", CN)
            daTrading.SelectCommand.Parameters.AddWithValue("@VOUCHER", sKey)
            ' The command builder attaches to the adapter so that Update can derive INSERT, UPDATE
            ' and DELETE statements from the select. For that, the result set needs a key column.
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable

            daTrading.Fill(dtTrading)
            ' Replacing DataSource drops the old table and any row still being edited in it.
            grdGrid.DataSource = dtTrading
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the header to TNOTAKREDITA; see SimpanVoucher.
    ''' </summary>
    Private Sub SimpanData()
        ' When bAdaToko is False, the branch box is hidden (see frmNotaKredit_Load), so the global
        ' sToko is stored instead of the empty txtToko.
        SimpanVoucher("TNOTAKREDITA", txtVoucher.Text, txtRef.Text, IIf(bAdaToko, txtToko.Text, sToko), dtTgl.DateTime, txtKet.Text, txtTipeBayar.Text)
    End Sub
    ''' <summary>
    ''' Checks run in a fixed order, and the first failure shows a message, focuses the field and
    ''' returns False. If an exception occurs, the Catch shows it and the function returns its
    ''' default, False, so the caller treats the data as invalid.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            ' A blank date is checked on the text, because dtTgl.DateTime would not be empty.
            If dtTgl.Text = "" Then
                MsgBox("Tanggal tidak boleh kosong.", vbInformation + vbOKOnly, "Pesan")
                dtTgl.Focus()
                DataIsValid = False
                Exit Function
            End If

            If bAdaToko Then
                If txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", vbInformation + vbOKOnly, "Pesan")
                    txtToko.Focus()
                    DataIsValid = False
                    Exit Function
                Else
                    ' The head-office code in sTokoPusat is accepted without a lookup. Any other
                    ' code must exist as a KODE in MCABANG.
                    If txtToko.Text <> sTokoPusat Then
                        If bValidFieldValue("MCABANG", "KODE='" & SqlStr(txtToko.Text) & "'") = False Then
                            MsgBox("Salah pengisian di kolom toko.", vbInformation + vbOKOnly, "Pesan")
                            txtToko.Focus()
                            DataIsValid = False
                            Exit Function
                        End If
                    End If
                End If
            End If

            ' The comparison includes the time of day. A date later today, as well as any later
            ' day, fails.
            If dtTgl.DateTime > Now Then
                MsgBox("Invalid Periode. Tanggal tidak bisa lebih besar dari tanggal hari ini.", vbInformation + vbOKOnly, "Pesan")
                dtTgl.Focus()
                DataIsValid = False
                Exit Function
            End If

            ' MUNDUR_TGL sets how many days back a date may go. A value of 0 or less matches
            ' neither Case, so no back-dating limit applies. A non-numeric value makes CInt throw,
            ' and DataIsValid returns False.
            Dim iBack As Integer = CInt(GetFieldValue("MSYSTEM", "", "MUNDUR_TGL", ""))
            Select Case iBack
                ' A value of 1 becomes 0, so only the reference day itself passes. For example,
                ' with today as reference and yesterday's date, DateDiff gives 1, which is greater
                ' than 0, so the date is rejected.
                Case 1 'H-0
                    iBack = iBack - 1
                    If bEdit = False Then 'tambah
                        If DateDiff(DateInterval.Day, dtTgl.DateTime, Now) > iBack Then
                            MsgBox("Invalid Periode." & vbCrLf & _
                                   "Tanggal tidak bisa mundur dari tanggal hari ini.", vbInformation + vbOKOnly, "Pesan")
                            dtTgl.Focus()
                            DataIsValid = False
                            Exit Function
                        End If
                    Else 'ubah
                        ' When editing, the reference is the TGL_INPUT stored for this voucher,
                        ' not today. This allows the same window measured from when the voucher
                        ' was first entered.
                        If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TNOTAKREDITA", "VOUCHER='" & SqlStr(txtVoucher.Text) & "'", "TGL_INPUT", ""))) > iBack Then
                            MsgBox("Invalid Periode." & vbCrLf & _
                                   "Tanggal tidak bisa mundur dari tanggal input faktur.", vbInformation + vbOKOnly, "Pesan")
                            dtTgl.Focus()
                            DataIsValid = False
                            Exit Function
                        End If
                    End If
                ' Values above 1 allow iBack-1 days. With MUNDUR_TGL = 3, iBack becomes 2: a date
                ' two days before the reference gives DateDiff 2, which is not greater than 2, so
                ' it passes. A date three days before fails with the message "H-2". DateDiff
                ' counts calendar-day boundaries, so the time of day does not matter.
                Case Is > 1
                    iBack = iBack - 1
                    If bEdit = False Then 'tambah
                        If DateDiff(DateInterval.Day, dtTgl.DateTime, Now) > iBack Then
                            MsgBox("Invalid Periode." & vbCrLf & _
                                   "Tanggal hanya bisa mundur " & iBack & "hari (H-" & iBack & "), dari tanggal hari ini.", vbInformation + vbOKOnly, "Pesan")
                            dtTgl.Focus()
                            DataIsValid = False
                            Exit Function
                        End If
                    Else 'ubah
                        If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TNOTAKREDITA", "VOUCHER='" & SqlStr(txtVoucher.Text) & "'", "TGL_INPUT", ""))) > iBack Then
                            MsgBox("Invalid Periode." & vbCrLf & _
                                   "Tanggal hanya bisa mundur " & iBack & "hari (H-" & iBack & "), dari tanggal input faktur.", vbInformation + vbOKOnly, "Pesan")
                            dtTgl.Focus()
                            DataIsValid = False
                            Exit Function
                        End If
                    End If
            End Select
            DataIsValid = True
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Error")
        End Try
    End Function
    ''' <summary>
    ''' The voucher lock is released before the form is reset. If the user declines, nothing is
    ''' released or cleared.
    ''' </summary>
    Private Sub Batal()
        ' An enabled Simpan button means the form is in add or edit mode, so the user is asked
        ' before work is discarded. Both branches then run the same reset steps.
        If cmdSimpan.Enabled = True Then
            If MsgBox("Data belum tersimpan." & vbCrLf & _
                    "Apakah perubahan data ingin dibatalkan?", vbQuestion + vbYesNo, "Perhatian") = vbYes Then
                UNLOCKED(eJTrans.NotaKredit, txtVoucher.Text)
                LockedControl(False)
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
                ' Navigation is enabled again here, after cmdTambah_Click and cmdUbah_Click
                ' disabled it.
                cmdPrev.Enabled = True
                cmdNext.Enabled = True
            End If
        Else
            UNLOCKED(eJTrans.NotaKredit, txtVoucher.Text)
            LockedControl(False)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
            cmdPrev.Enabled = True
            cmdNext.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Enter moves through the header fields in order: voucher, then reference, then branch (only
    ''' when shown) or date.
    ''' </summary>
    Private Sub txtVoucher_KeyDown(sender As Object, e As KeyEventArgs) Handles txtVoucher.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtRef.Focus()
        End If
    End Sub
    Private Sub txtRef_KeyDown(sender As Object, e As KeyEventArgs) Handles txtRef.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The branch field is visible only when bAdaToko is set (see frmNotaKredit_Load), so
            ' Enter skips it otherwise.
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
    ''' F1 always opens the branch list. Enter opens it only while the box is empty, and otherwise
    ''' moves on to the date. sValues(1) is the second column of the prompt query, KODE.
    ''' </summary>
    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                          New String() {"Nama", "Kode", "Alamat"}, False, _
                          New String() {"NAMA"}, _
                          New Integer() {200, 100, 200},
                          New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", _
                              "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, _
                              New String() {"NAMA"}, _
                              New Integer() {200, 100, 200},
                              New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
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
    ''' Enter on the date is the usual point where the header is first written. It validates, saves,
    ''' reloads the grid and moves focus to the second visible grid column, ready for detail entry.
    ''' VisibleColumns(1) needs at least two visible columns.
    ''' </summary>
    Private Sub dtTgl_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            If DataIsValid() = False Then Exit Sub
            SimpanData()
            RefreshGrid(Me.txtVoucher.Text)
            GridView1.RefreshData()
            grdGrid.Focus()
            GridView1.FocusedColumn = GridView1.VisibleColumns(1)
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Enter with an empty or unknown payment-type code opens the list instead of saving. With a
    ''' valid code it saves the header exactly as Enter on the date does. Because Or evaluates both
    ''' operands, the MTIPEBAYAR lookup runs even when the text is empty.
    ''' </summary>
    Private Sub txtTipeBayar_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTipeBayar.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtTipeBayar.Text = "" Or bValidFieldValue("MTIPEBAYAR", "KODE='" & SqlStr(txtTipeBayar.Text) & "'") = False Then
                If ShowPrompt("Prompt Tipe Bayar", "SELECT NAMA,KODE FROM MTIPEBAYAR", "MTIPEBAYAR", _
                              New String() {"Nama", "Kode"}, False, _
                              New String() {"KODE"}, New Integer() {300, 100}, _
                              New Boolean() {True, True}, enumMaster.TIPEBAYAR, ModuleProject.eJTrans.Master, "", "") Then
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
    ''' <summary>
    ''' The editor button opens the same payment-type list as F1. The chosen KODE goes into the box,
    ''' and the name is then filled in by EditValueChanged.
    ''' </summary>
    Private Sub txtTipeBayar_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtTipeBayar.ButtonClick
        If ShowPrompt("Prompt Tipe Bayar", "SELECT NAMA,KODE FROM MTIPEBAYAR", "MTIPEBAYAR", _
                      New String() {"Nama", "Kode"}, False, _
                      New String() {"KODE"}, New Integer() {300, 100}, _
                      New Boolean() {True, True}, enumMaster.TIPEBAYAR, ModuleProject.eJTrans.Master, "", "") Then
            txtTipeBayar.Text = sValues(1)
        End If
    End Sub
    ''' <summary>
    ''' Runs on every change of the code, so each edit costs one lookup. An unknown code shows an
    ''' empty name.
    ''' </summary>
    Private Sub txtTipeBayar_EditValueChanged(sender As Object, e As EventArgs) Handles txtTipeBayar.EditValueChanged
        txtNamaTipeBayar.Text = GetFieldValue("MTIPEBAYAR", "KODE='" & SqlStr(txtTipeBayar.Text) & "'", "NAMA", "").ToString
    End Sub
    ''' <summary>
    ''' Enter is ignored so that it does not trigger a save from the remarks box. Escape cancels.
    ''' With Ctrl held down, neither key does anything here.
    ''' </summary>
    Private Sub txtKet_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKet.KeyDown
        If e.Control = False Then
            If e.KeyCode = Keys.Enter Then
            ElseIf e.KeyCode = Keys.Escape Then
                Batal()
            End If
        End If
    End Sub
    Private Sub frmNotaKredit_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        cmdTambah.Focus()
    End Sub

    ''' <summary>
    ''' Releases the record lock for whatever voucher is shown, on every close. This includes closes
    ''' in browse state, where no lock was placed, and closes with an empty voucher number.
    ''' </summary>
    Private Sub frmNotaKredit_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        UNLOCKED(eJTrans.NotaKredit, txtVoucher.Text)
    End Sub

    ''' <summary>
    ''' Escape first closes the print panel if it is open. Otherwise it closes the form in browse
    ''' state. In add or edit mode this branch needs cmdCetak enabled, and both of those handlers
    ''' disable it, so there the Batal calls in the field handlers do the cancelling.
    ''' </summary>
    Private Sub frmNotaKredit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then 'escape
            If PanelCetak.Visible Then
                PanelCetak.Visible = False
            Else
                If cmdTambah.Enabled = True Then
                    Me.Close()
                Else
                    If Me.cmdCetak.Enabled = True Then
                        Batal()
                        cmdCetak.Enabled = False
                    End If
                End If
            End If
        ElseIf e.KeyCode = Keys.F4 Then 'F4
            If Me.cmdTambah.Enabled = True Then
                cmdTambah.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F5 Then 'F5
            If Me.cmdUbah.Enabled = True Then
                cmdUbah.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F6 Then 'f6
            If Me.cmdHapus.Enabled = True Then
                cmdHapus.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F7 Then 'f7
            If Me.cmdTabel.Enabled = True Then
                cmdTabel.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F8 Then 'f8
            If Me.cmdCetak.Enabled = True Then
                cmdCetak.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F12 Then 'f12
            If Me.cmdSimpan.Enabled = True Then
                cmdSimpan.PerformClick()
            End If
        ElseIf e.Control And e.KeyCode = Keys.Right Then 'Ctrl + Right
            If Me.cmdNext.Enabled = True Then
                cmdNext.PerformClick()
            End If
        ElseIf e.Control And e.KeyCode = Keys.Left Then 'Ctrl + Left
            If Me.cmdPrev.Enabled = True Then
                cmdPrev.PerformClick()
            End If
        ElseIf e.Shift And e.KeyCode = Keys.F1 Then 'Shift + F1
            If bValidFieldValue("TNOTAKREDITA", "VOUCHER='" & SqlStr(txtVoucher.Text) & "'") = False Then Exit Sub
            ShowInfoUserEdit(eJTrans.NotaKredit, txtVoucher.Text)
        End If
    End Sub

    ''' <summary>
    ''' Starts in browse state with fields read-only and printing off. The three branch controls are
    ''' hidden unless the setup uses branches (bAdaToko).
    ''' </summary>
    Private Sub frmNotaKredit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LockedControl(False)
        cmdTambah.Focus()
        SetIconToolbar()
        setTombol(True)
        cmdCetak.Enabled = False

        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        If bAdaToko Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Fixed margins: 20 pixels around the panel and 245 pixels for everything above and below the
    ''' grid.
    ''' </summary>
    Private Sub frmNotaKredit_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        PanelControl1.Width = Me.Width - 20
        PanelControl1.Height = Me.Height - PanelControl2.Height - 20
        grdGrid.Height = Me.Height - 245
    End Sub

    ''' <summary>
    ''' The order matters. ClearForm empties the fields first, then the date is set to now and the
    ''' voucher number is generated for that date. Nothing is written to the database until
    ''' validation and saving later on.
    ''' </summary>
    Private Sub cmdTambah_Click(sender As Object, e As EventArgs) Handles cmdTambah.Click
        If cekPermission(iLevelUser, "T16", eTipeProses.eTambah, "") = False Then Exit Sub
        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdCetak.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False
        LockedControl(True)
        ' Re-enables the branch box that cmdUbah_Click disables, since a new voucher may choose
        ' any branch.
        txtToko.Enabled = True
        ClearForm()
        ' bEdit = False makes DataIsValid measure the back-dating window from today.
        bEdit = False
        dtTgl.DateTime = Now
        lblCetak.Text = "0"
        ' GetAutoNumber receives the date just set on the line above, so the two lines must stay
        ' in this order.
        txtVoucher.Text = GetAutoNumber(ModuleProject.eJTrans.NotaKredit, dtTgl.DateTime, "").ToString
        txtRef.Focus()
    End Sub
    ''' <summary>
    ''' No Handles clause is attached. Unlike Batal, this resets only the buttons and the fields: it
    ''' neither calls UNLOCKED nor makes the fields read-only.
    ''' </summary>
    Private Sub cmdBatal_Click(sender As Object, e As EventArgs)
        setTombol(True)
        ClearForm()
        cmdTambah.Focus()
    End Sub
    ''' <summary>
    ''' With unsaved data the user must confirm. Closing then runs frmNotaKredit_FormClosing, which
    ''' releases the record lock.
    ''' </summary>
    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        If cmdSimpan.Enabled = True Then
            If MsgBox("Data belum tersimpan." & vbCrLf & _
                    "Apakah anda tetap ingin menutup form ini?", vbQuestion + vbYesNo, "Perhatian") = vbYes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Three gates must pass in order: the transaction lock, the "T16" edit permission, and the
    ''' record lock. If bFakturLocked reports the voucher as locked, editing is refused. Otherwise
    ''' LOCKED marks it, and cmdSimpan_Click, Batal or FormClosing must later call UNLOCKED.
    ''' </summary>
    Private Sub cmdUbah_Click(sender As Object, e As EventArgs) Handles cmdUbah.Click
        If LockTransaksi(11, Me.txtVoucher.Text, dtTgl.DateTime, True, False) Then Exit Sub
        If cekPermission(iLevelUser, "T16", eTipeProses.eEdit, "") = False Then Exit Sub
        If bFakturLocked(ModuleProject.eJTrans.NotaKredit, txtVoucher.Text) = False Then
            LOCKED(ModuleProject.eJTrans.NotaKredit, txtVoucher.Text)
        Else
            Exit Sub
        End If

        setTombol(False)
        ' bEdit = True switches DataIsValid to measure back-dating from the stored TGL_INPUT.
        bEdit = True
        cmdCetak.Enabled = False
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        txtVoucher.Enabled = False
        cmdTabel.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False
        LockedControl(True)
        ' The branch cannot be changed while editing an existing voucher.
        txtToko.Enabled = False
        dtTgl.Focus()

        'catat user print
        ExecuteSQL("UPDATE TNOTAKREDITA SET LAST_USER_PRINT='" & SqlStr(sUserName) & "',LOE='" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "' WHERE VOUCHER='" & SqlStr(txtVoucher.Text) & "'")
    End Sub
    ''' <summary>
    ''' Whether the header already exists decides the branch. A new header is written and the form
    ''' stays in edit mode. An existing header is rewritten, unlocked, and the form returns to
    ''' browse state with printing enabled. Enter on the date or payment type normally saves the
    ''' header first, so Simpan usually takes the second branch.
    ''' </summary>
    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        If DataIsValid() = False Then Exit Sub
        If bValidFieldValue("TNOTAKREDITA", "VOUCHER='" & SqlStr(txtVoucher.Text) & "'") = False Then 'add data
            SimpanData()
            RefreshGrid(txtVoucher.Text)
        Else 'update data
            SimpanData()

            UNLOCKED(ModuleProject.eJTrans.NotaKredit, txtVoucher.Text)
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
    ''' <summary>
    ''' Lists headers, newest voucher first, for selection. With bONLINE set, only dates from the
    ''' last three months are listed. sValues(0) holds the BUKTI alias of VOUCHER.
    ''' </summary>
    Private Sub cmdTabel_Click(sender As Object, e As EventArgs) Handles cmdTabel.Click
        sSQL = "SELECT A.VOUCHER AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,A.KET,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TNOTAKREDITA A "
        If bONLINE Then
            sSQL = sSQL & "WHERE A.TGL >= NOW()-INTERVAL 3 MONTH "
        End If
        If ShowPrompt("Prompt Nota Kredit", sSQL, "TNOTAKREDITA", _
                      New String() {"Voucher", "Ref", "Tanggal", "Keterangan", "Cetak", "User", "User Edit"}, True, _
                      New String() {"BUKTI DESC"},
                      New Integer() {150, 200, 100, 200, 60, 150, 150},
                      New Boolean() {True, True, True, True, True, True, True},
                      enumMaster.BUKAN_MASTER, eJTrans.NotaKredit, "", "") Then
            RefreshData(sValues(0))
            cmdCetak.Enabled = True
            cmdTambah.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Requires no transaction lock, the delete permission and two confirmations. The header is
    ''' deleted only once no TNOTAKREDITB rows remain, so details must be removed through the grid
    ''' first.
    ''' </summary>
    Private Sub cmdHapus_Click(sender As Object, e As EventArgs) Handles cmdHapus.Click
        If LockTransaksi(11, Me.txtVoucher.Text, dtTgl.DateTime, True, False) Then Exit Sub
        If cekPermission(iLevelUser, "T16", eTipeProses.eHapus, "") = False Then Exit Sub
        If MsgBox("Voucher '" & txtVoucher.Text & "' akan di hapus?", vbQuestion + vbYesNo, "Perhatian") = vbYes Then
            If MsgBox("Anda yakin ingin menghapus data di atas?", vbQuestion + vbYesNo, "Perhatian") = vbYes Then
                If bValidFieldValue("TNOTAKREDITB", "VOUCHER='" & SqlStr(txtVoucher.Text) & "'") = True Then
                    MsgBox("Hapus Detil Nota Kredit dahulu.", vbInformation + vbOKOnly, "Pesan")
                    Exit Sub
                End If
                sSQL = "DELETE FROM TNOTAKREDITA WHERE VOUCHER='" & SqlStr(txtVoucher.Text) & "'"
                ExecuteSQL(sSQL)
                LockedControl(False)
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' The ADMINISTRATOR user skips the transaction-lock check, while every other user needs it to
    ''' pass. Printing also needs at least one grid row, and then the output choice panel is shown.
    ''' </summary>
    Private Sub cmdCetak_Click(sender As Object, e As EventArgs) Handles cmdCetak.Click
        If cekPermission(iLevelUser, "T16", eTipeProses.eCetak, "") = False Then Exit Sub
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            If LockTransaksi(11, Me.txtVoucher.Text, dtTgl.DateTime, True, False) Then Exit Sub
        End If

        If GridView1.RowCount < 1 Then
            MsgBox("Tidak ada detil yang bisa di cetak.", vbOKOnly + vbInformation, "Message")
            Exit Sub
        End If

        panelMedia.Visible = True
        ' The / results are Doubles, converted to Integer when passed to Point, which places the
        ' panel near the centre of the form.
        PanelCetak.Location = New Point((Me.Width / 2) - (PanelCetak.Width / 2), (Me.Height / 2) - (PanelCetak.Height / 2))
        PanelCetak.Visible = True
        SimpleButton2.Focus()
    End Sub

    ''' <summary>
    ''' Returns at once when the view reports one row or fewer, or when the new-item row has focus.
    ''' Otherwise, after confirmation, it archives the focused detail row into DELETE_KEUANGAN and
    ''' then deletes it.
    ''' </summary>
    Private Sub DeleteGrid()
        If GridView1.RowCount <= 1 Then
            Exit Sub
        End If
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        If MsgBox("Apakah anda yakin ingin menghapus nota kredit ini?", vbQuestion + vbYesNo, "Message") = vbYes Then
            ' The customer code is read before the delete, because RefreshGrid below replaces the
            ' table and the row is gone afterwards.
            Dim sPelanggan As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "PELANGGAN").ToString

            CON = New MySqlConnection(CONNECTION_STRING)
            CON.Open()

            ' bTrue collects the results of both statements. Commit runs only when both
            ' bExecuteSQL calls return True, and Rollback runs otherwise.
            Dim SQLTrans As MySqlTransaction = CON.BeginTransaction
            Dim bTrue As Boolean = True

            sSQL = "INSERT INTO DELETE_KEUANGAN(USER_NAME,TGL_DELETE,TIPE,RECNUM,VOUCHER,RELASI,NRELASI,NO_FAKTUR,TGL,TIPE_BAYAR,SALDO,DISC,BAYAR,BIAYA,KET,DISC1,DISC2,DISC3,DISC4,DISC5,INPOS) " & vbCrLf
            sSQL = sSQL & "SELECT '" & SqlStr(sUserName) & "' AS USER_NAME,'" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "' AS TGL_DELETE,'4' AS TIPE," & vbCrLf
            ' The archive row is tagged TIPE '4', with DK stored as BAYAR, SALDO_PIUTANG as SALDO
            ' and the discount and cost fields as zero. RECNUM is inserted as a number, without
            ' quotes.
            sSQL = sSQL & "RECNUM,VOUCHER,PELANGGAN,NAMA,NO_FAKTUR,TGL,TIPE_BAYAR,SALDO_PIUTANG,0 AS DISC,DK AS BAYAR,0 AS BIAYA,KET,0 AS DISC1,0 AS DISC2,0 AS DISC3,0 AS DISC4,0 AS DISC5,INPOS FROM TNOTAKREDITB WHERE RECNUM=" & CInt(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM")) & " "
            If ModuleProject.bExecuteSQL(sSQL, True, False) = False Then bTrue = False

            sSQL = "DELETE FROM TNOTAKREDITB WHERE RECNUM=" & CInt(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM")) & ""
            If ModuleProject.bExecuteSQL(sSQL, True, False) = False Then bTrue = False

            If bTrue = True Then
                SQLTrans.Commit()
            Else
                SQLTrans.Rollback()
            End If
            CON.Close()

            ' The grid is reloaded and then UpdateBatasKreditPelanggan is called with the customer
            ' captured above.
            RefreshGrid(txtVoucher.Text)

            'update credit on master pelanggan
            UpdateBatasKreditPelanggan(sPelanggan)
        End If
    End Sub
    ''' <summary>
    ''' Sets TOTAL = HARGA × QTY on the focused row. For example, HARGA 2500 and QTY 4 give 10000.
    ''' An empty or non-numeric cell makes CDbl throw, and the error is shown in a message box.
    ''' </summary>
    Private Sub HitTotalGrid()
        Try
            Dim iHargaJual As Double = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")) _
                        * CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"))
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, "TOTAL", iHargaJual)
        Catch err As Exception
            MsgBox(err.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Leaving the NAMA column while NAMA is still empty opens the detail dialog. sRecordNumber is
    ''' empty for the new-item row and otherwise holds that row's RECNUM. On Error Resume Next lets
    ''' any runtime error here continue with the next statement instead of surfacing.
    ''' </summary>
    Private Sub GridView1_FocusedColumnChanged(sender As Object, e As FocusedColumnChangedEventArgs) Handles GridView1.FocusedColumnChanged
        On Error Resume Next
        Select Case e.PrevFocusedColumn.FieldName
            Case "NAMA"
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString = "" Then 'ini supaya kalo udah diisi, dan pindah kolom ga prompt lagi
                    If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                        sRecordNumber = ""
                    Else
                        sRecordNumber = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
                    End If
                    frmNotaKreditDetil.ShowDialog()
                    grdGrid.Focus()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' When ValidateRow sets e.Valid to False, the grid shows no dialog of its own and keeps the
    ''' row in edit. ValidateRow already shows its own messages.
    ''' </summary>
    Private Sub GridView1_InvalidRowException(sender As Object, e As InvalidRowExceptionEventArgs) Handles GridView1.InvalidRowException
        e.ExceptionMode = ExceptionMode.NoAction
    End Sub
    ''' <summary>
    ''' Delete does nothing here, because rows are removed through the repDelete button. Escape
    ''' returns focus to the remarks box only when no cell editor is open, and cancels the row's
    ''' changes in both cases.
    ''' </summary>
    Private Sub GridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles GridView1.KeyDown
        If GridView1.RowCount > 0 Then
            If e.KeyCode = Keys.Delete Then
            ElseIf e.KeyCode = Keys.Escape Then
                If GridView1.IsEditing = False Then
                    txtKet.Focus()
                End If
                GridView1.CancelUpdateCurrentRow()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Detail rows refer to the voucher, so a missing header is validated and written first, and a
    ''' failed check rejects the row. The one-shot bPromptGrid rejection comes next, then the
    ''' required NAMA, and finally the TOTAL calculation.
    ''' </summary>
    Private Sub GridView1_ValidateRow(sender As Object, e As ValidateRowEventArgs) Handles GridView1.ValidateRow
        If bValidFieldValue("TNOTAKREDITA", "VOUCHER='" & SqlStr(txtVoucher.Text) & "'") = False Then
            If DataIsValid() = False Then e.Valid = False : Exit Sub
            SimpanData()
        End If

        Dim View As ColumnView = CType(sender, ColumnView)
        If bPromptGrid = True Then
            bPromptGrid = False
            e.Valid = False
            Exit Sub
        End If

        Dim column As GridColumn
        ' The loop only confirms that a NAMA column exists before checking its value.
        For Each column In GridView1.Columns
            If column.FieldName = "NAMA" Then
                ' DBNull.ToString returns an empty string, so evaluating both operands of Or does
                ' not throw on a null NAMA.
                If IsDBNull(View.GetRowCellValue(e.RowHandle, "NAMA")) = True Or View.GetRowCellValue(e.RowHandle, "NAMA").ToString = "" Then
                    e.Valid = False
                    MsgBox("Barang tidak boleh kosong.", vbInformation + vbOKOnly, "Message")
                    GridView1.FocusedColumn = GridView1.Columns("NAMA")
                    Exit Sub
                End If
            End If
        Next

        Call HitTotalGrid()
    End Sub

    ''' <summary>
    ''' Each committed grid row is written straight to the database.
    ''' </summary>
    Private Sub GridView1_RowUpdated(sender As Object, e As RowObjectEventArgs) Handles GridView1.RowUpdated
        SaveGridData()
    End Sub
    ''' <summary>
    ''' Closes the open editor and commits the focused row. Only if that commit succeeds are the
    ''' table's changes written through daTrading. The grid is reloaded in every case, which also
    ''' refreshes keys such as RECNUM. A local builder declared here, separate from the field of the
    ''' same name, supplies the UPDATE command.
    ''' </summary>
    Private Sub SaveGridData()
        Try
            Dim View As ColumnView = DirectCast(grdGrid.FocusedView, ColumnView)

            View.CloseEditor()
            If View.UpdateCurrentRow() Then
                Dim cbTrading As MySqlCommandBuilder
                cbTrading = New MySqlCommandBuilder(daTrading)
                daTrading.UpdateCommand = cbTrading.GetUpdateCommand
                daTrading.Update(dtTrading)
            End If
            RefreshGrid(txtVoucher.Text)
        Catch err As Exception
            MsgBox(err.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Lists return invoices from TRETURBELIA for the focused row's SUPP that still have a balance:
    ''' SISA = (NETTO − total DISC) − total BAYAR + total BIAYA, summed over matching TNOTAKREDITB
    ''' rows. For example, NETTO 1,000,000 with rows DISC 50,000 and 0, BAYAR 200,000 and 300,000,
    ''' and BIAYA 0 gives 450,000, which is listed. NETTO is grouped rather than summed. When
    ''' branches are in use, the list is further limited to sToko.
    ''' </summary>
    Private Sub PromptFaktur()
        sSQL = "SELECT *,(TB1.NETTO - TB1.DISC) - TB1.BAYAR + TB1.BIAYA AS SISA FROM (" & vbCrLf
        sSQL = sSQL & "SELECT TBA.NO_FAKTUR,TBA.NETTO,SUM(TBA.DISC) AS DISC,SUM(BAYAR) AS BAYAR,SUM(BIAYA) AS BIAYA FROM (" & vbCrLf
        sSQL = sSQL & "SELECT A.NO_FAKTUR,A.NETTO,IFNULL(B.DISC,0) AS DISC,IFNULL(B.BAYAR,0) AS BAYAR,IFNULL(B.BIAYA,0) AS BIAYA FROM TRETURBELIA A LEFT JOIN TNOTAKREDITB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & _
        IIf(bAdaToko = False, "", "A.TOKO='" & sToko & "' AND") & " A.SUPP='" & SqlStr(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SUPP")).ToString) & "'" & vbCrLf
        sSQL = sSQL & ") TBA GROUP BY TBA.NO_FAKTUR,TBA.NETTO" & vbCrLf
        sSQL = sSQL & ") TB1 WHERE ((TB1.NETTO - TB1.DISC) - TB1.BAYAR + TB1.BIAYA) > 0" & vbCrLf
        If ShowPrompt("Prompt Faktur", sSQL, "TBELIA", _
            New String() {"No. Faktur", "Saldo Hutang", "Potongan", "Pembayaran", "Biaya", "Sisa"}, False, _
            New String() {"NO_FAKTUR"}, _
            New Integer() {150, 100, 100, 100, 100, 100}, _
            New Boolean() {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            ' The flag is raised so that the ValidateRow fired by AddNewRow or UpdateCurrentRow
            ' rejects the row once, after writing a missing header. The filled values stay in the
            ' row without being posted.
            bPromptGrid = True
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                bPromptGrid = True
                GridView1.AddNewRow()
                ' sValues(0) is NO_FAKTUR and sValues(1) is NETTO, which fills SALDO. The payment
                ' fields start at zero for the user to enter.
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
            ' The flag is lowered once filling is done, so the next ValidateRow checks the row
            ' normally.
            bPromptGrid = False
        End If
    End Sub
    ''' <summary>
    ''' Uses the same add-or-fill pattern and the same bPromptGrid handling as PromptFaktur. It
    ''' copies the picked supplier's values into SUPP and NAMA and stamps the current voucher.
    ''' </summary>
    Private Sub PromptSupp()
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", _
                      New String() {"Nama", "Kode", "Alamat"}, False, _
                      New String() {"NAMA"}, _
                      New Integer() {250, 100, 230}, _
                      New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            bPromptGrid = True
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                bPromptGrid = True
                GridView1.AddNewRow()
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SUPP"), sValues(1))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NAMA"), sValues(2))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("VOUCHER"), txtVoucher.Text)
                bPromptGrid = True
                GridView1.UpdateCurrentRow()
            Else
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SUPP"), sValues(1))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NAMA"), sValues(2))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("VOUCHER"), txtVoucher.Text)
            End If
            GridView1.FocusedColumn = GridView1.Columns("NAMA")
            bPromptGrid = False
        End If
    End Sub
    ''' <summary>
    ''' Writes a missing header first, because the dialog adds detail rows for this voucher.
    ''' sRecordNumber then tells frmNotaKreditDetil whether to add a row (empty) or edit the row
    ''' with that RECNUM.
    ''' </summary>
    Private Sub repLookSupp_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles repLookSupp.ButtonClick

        If bValidFieldValue("TNOTAKREDITA", "VOUCHER='" & SqlStr(txtVoucher.Text) & "'") = False Then
            If DataIsValid() = False Then Exit Sub
            SimpanData()
        End If

        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
            sRecordNumber = ""
        Else
            sRecordNumber = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
        End If
        frmNotaKreditDetil.ShowDialog()
        grdGrid.Focus()
    End Sub
    ''' <summary>
    ''' F1 opens the same dialog. Unlike the button, it does not first write a missing header.
    ''' </summary>
    Private Sub repLookSupp_KeyDown(sender As Object, e As KeyEventArgs) Handles repLookSupp.KeyDown
        If e.KeyCode = Keys.F1 Then
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                sRecordNumber = ""
            Else
                sRecordNumber = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
            End If
            frmNotaKreditDetil.ShowDialog()

            grdGrid.Focus()
        End If
    End Sub
    ''' <summary>
    ''' SimpleButton1 and SimpleButton2 run the same print pipeline and differ only in the sixth
    ''' argument of ShowReportRibbon (False here, True there). Each one clears and refills FKEUANGAN
    ''' for RANDOM_ID, totals DK in words, shows the report filtered on RANDOM_ID and the voucher,
    ''' and reloads the header, which re-reads ICETAK into lblCetak.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim sVoucher As String = txtVoucher.Text

        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()

        ' Earlier print rows under this RANDOM_ID are removed, so the report sees only the voucher
        ' being printed.
        ExecuteSQL("DELETE FROM FKEUANGAN WHERE ID_COM='" & RANDOM_ID & "'")
        sSQL = "INSERT INTO FKEUANGAN(ID_COM,VOUCHER,REF,TGL,KET,TGL_INPUT,USER_NAME,ICETAK,RELASI,NRELASI,NO_FAKTUR,TGL_BAYAR,TIPE_BAYAR,SALDO,DISC,BAYAR,BIAYA,KET_BAYAR,NTIPE_BAYAR) " & vbCrLf
        sSQL = sSQL & "SELECT '" & RANDOM_ID & "' AS ID_COM,A.VOUCHER,A.REF,A.TGL,A.KET,A.TGL_INPUT,A.USER_NAME,A.ICETAK,B.PELANGGAN AS RELASI,B.NAMA AS NRELASI," & vbCrLf
        sSQL = sSQL & "B.NO_FAKTUR,B.TGL AS TGL_BAYAR,B.TIPE_BAYAR,B.SALDO_PIUTANG AS SALDO,0 AS DISC,B.DK AS BAYAR,0 AS BIAYA,B.KET AS KET_BAYAR,C.NAMA AS NTIPE_BAYAR" & vbCrLf
        ' INNER JOIN to MTIPEBAYAR leaves out detail rows whose TIPE_BAYAR has no match. The total
        ' below still counts those rows.
        sSQL = sSQL & "FROM TNOTAKREDITA A INNER JOIN TNOTAKREDITB B ON A.VOUCHER=B.VOUCHER" & " INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE " & vbCrLf
        sSQL = sSQL & "WHERE A.VOUCHER='" & SqlStr(txtVoucher.Text) & "'"
        ExecuteSQL(sSQL)
        Dim dSALDO As Double = 0
        Dim DS As New DataSet
        ' IFNULL turns an empty sum into 0, so CDbl never receives DBNull. For example, DK values
        ' 150,000 and 50,000 pass 200,000 to TERBILANG.
        DS = GetDataSet("TNOTAKREDITB", "SELECT IFNULL(SUM(DK),0) AS SALDO FROM TNOTAKREDITB WHERE VOUCHER='" & SqlStr(txtVoucher.Text) & "'")
        dSALDO = CDbl(DS.Tables("TNOTAKREDITB").Rows(0).Item("SALDO"))

        Dim sFormula() As String = New String() {"NamaPerusahaan", "Terbilang"}
        Dim sValue() As String = New String() {GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString, _
                                               TERBILANG(dSALDO)}
        ShowReportRibbon(Application.StartupPath & "\Report\FNotaKredit.repx", _
                      "[ID_COM]='" & RANDOM_ID & "' AND [VOUCHER] = '" & sVoucher & "'", _
                      sFormula, sValue, "Print Nota Kredit", False, True, "", "", _
                      Nothing, Nothing, ModuleProject.eJTrans.NotaKredit, txtVoucher.Text, _
                      False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)
        bPrint = False

        RefreshData(txtVoucher.Text)
    End Sub
    ''' <summary>
    ''' Identical to SimpleButton1_Click except for the True sixth argument to ShowReportRibbon.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Dim sVoucher As String = txtVoucher.Text

        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()

        ExecuteSQL("DELETE FROM FKEUANGAN WHERE ID_COM='" & RANDOM_ID & "'")
        sSQL = "INSERT INTO FKEUANGAN(ID_COM,VOUCHER,REF,TGL,KET,TGL_INPUT,USER_NAME,ICETAK,RELASI,NRELASI,NO_FAKTUR,TGL_BAYAR,TIPE_BAYAR,SALDO,DISC,BAYAR,BIAYA,KET_BAYAR,NTIPE_BAYAR) " & vbCrLf
        sSQL = sSQL & "SELECT '" & RANDOM_ID & "' AS ID_COM,A.VOUCHER,A.REF,A.TGL,A.KET,A.TGL_INPUT,A.USER_NAME,A.ICETAK,B.PELANGGAN AS RELASI,B.NAMA AS NRELASI," & vbCrLf
        sSQL = sSQL & "B.NO_FAKTUR,B.TGL AS TGL_BAYAR,B.TIPE_BAYAR,B.SALDO_PIUTANG AS SALDO,0 AS DISC,B.DK AS BAYAR,0 AS BIAYA,B.KET AS KET_BAYAR,C.NAMA AS NTIPE_BAYAR" & vbCrLf
        sSQL = sSQL & "FROM TNOTAKREDITA A INNER JOIN TNOTAKREDITB B ON A.VOUCHER=B.VOUCHER" & " INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE " & vbCrLf
        sSQL = sSQL & "WHERE A.VOUCHER='" & SqlStr(txtVoucher.Text) & "'"
        ExecuteSQL(sSQL)
        Dim dSALDO As Double = 0
        Dim DS As New DataSet
        DS = GetDataSet("TNOTAKREDITB", "SELECT IFNULL(SUM(DK),0) AS SALDO FROM TNOTAKREDITB WHERE VOUCHER='" & SqlStr(txtVoucher.Text) & "'")
        dSALDO = CDbl(DS.Tables("TNOTAKREDITB").Rows(0).Item("SALDO"))

        Dim sFormula() As String = New String() {"NamaPerusahaan", "Terbilang"}
        Dim sValue() As String = New String() {GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString, _
                                               TERBILANG(dSALDO)}
        ShowReportRibbon(Application.StartupPath & "\Report\FNotaKredit.repx", _
                      "[ID_COM]='" & RANDOM_ID & "' AND [VOUCHER] = '" & sVoucher & "'", _
                      sFormula, sValue, "Print Nota Kredit", True, True, "", "", _
                      Nothing, Nothing, ModuleProject.eJTrans.NotaKredit, txtVoucher.Text, _
                      False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)
        bPrint = False

        RefreshData(txtVoucher.Text)
    End Sub
    ''' <summary>
    ''' Opens the same branch list as F1 in txtToko. sValues(1) is KODE.
    ''' </summary>
    Private Sub txtToko_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                      New String() {"Nama", "Kode", "Alamat"}, False, _
                      New String() {"NAMA"}, _
                      New Integer() {200, 100, 200}, _
                      New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub
    ''' <summary>
    ''' Looks up the branch name on every change. An unknown code leaves the name empty.
    ''' </summary>
    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlStr(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub repDelete_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles repDelete.ButtonClick
        DeleteGrid()
    End Sub
    ''' <summary>
    ''' GetFakturFromNavigation is called with True here and False in cmdPrev_Click. An empty result
    ''' leaves the form unchanged.
    ''' </summary>
    Private Sub cmdNext_Click(sender As Object, e As EventArgs) Handles cmdNext.Click
        Dim sNext As String = GetFakturFromNavigation(Trans.TNOTAKREDITA, txtVoucher.Text, True)
        If sNext <> "" Then
            bDariNavigasi = True
            RefreshData(sNext)
            bDariNavigasi = False
        End If
    End Sub
    Private Sub cmdPrev_Click(sender As Object, e As EventArgs) Handles cmdPrev.Click
        Dim sPrev As String = GetFakturFromNavigation(Trans.TNOTAKREDITA, txtVoucher.Text, False)
        If sPrev <> "" Then
            bDariNavigasi = True
            RefreshData(sPrev)
            bDariNavigasi = False
        End If
    End Sub

    ''' <summary>
    ''' The ROW_NO column shows a 1-based position with a trailing dot, so list index 2 shows "3.".
    ''' A negative ListSourceRowIndex, as in the footer summary, shows the row count instead.
    ''' </summary>
    Private Sub GridView1_CustomColumnDisplayText(sender As Object, e As CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Dim column As GridColumn = e.Column
        If column.Name = "ROW_NO" Then
            If e.ListSourceRowIndex >= 0 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString + "."
            Else
                'Tampung berapa rowsIndex pada total footer summary.
                e.DisplayText = GridView1.RowCount.ToString + "."
            End If
        End If
    End Sub

    Private Sub GridView1_GotFocus(sender As Object, e As EventArgs) Handles GridView1.GotFocus

    End Sub
End Class
