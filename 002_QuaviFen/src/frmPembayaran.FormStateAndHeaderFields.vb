' Runs the header side of a payment voucher form: it reads a voucher header from TPEMBAYARANA and
' its lines from TPEMBAYARANB into the grid, switches the form between browsing and editing,
' validates the date and branch, and writes the header back. Enter on the date or payment-type
' field runs DataIsValid, then SimpanData, then RefreshGrid, and then moves focus into the grid.
' These steps share the adapter and table held in daTrading, cbTrading and dtTrading, the flags
' bEdit and bAdaToko, and the picked values that ShowPrompt leaves in sValues. Cancelling or
' closing releases the voucher lock through UNLOCKED.
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports BELREVEX

Partial Public Class frmPembayaran
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Turns Nothing into an empty string before escaping, so callers can pass raw control text.
    ''' The result is meant to go inside single-quoted literals in the SQL strings built below.
    ''' </summary>
    Private Function EscapeSqlValue(ByVal sValue As String) As String
        Return MySqlHelper.EscapeString(If(sValue, ""))
    End Function

    ''' <summary>
    ''' Gives each toolbar button an icon from the image list held by frmUtama, using indexes 1
    ''' through 7 in button order.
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
    ''' True means browse mode: Add and Table are enabled while Edit, Delete and Save are disabled.
    ''' False means the reverse, which is editing mode.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck

        cmdUbah.Enabled = Not (bCheck)
        cmdHapus.Enabled = Not (bCheck)
        cmdSimpan.Enabled = Not (bCheck)
    End Sub

    ''' <summary>
    ''' Passing True makes the header fields and every grid column editable and shows a new-item row
    ''' at the bottom of the grid. Passing False makes them read-only and removes that row. Voucher
    ''' and branch name stay read-only either way, and the locked label is always hidden.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtVoucher.Properties.ReadOnly = True
        txtRef.Properties.ReadOnly = Not (bLocked)
        txtToko.Properties.ReadOnly = Not (bLocked)
        txtNamaToko.Properties.ReadOnly = True
        dtTgl.Properties.ReadOnly = Not (bLocked)
        txtKet.Properties.ReadOnly = Not (bLocked)
        txtTipeBayar.Properties.ReadOnly = Not (bLocked)

        For I As Integer = 0 To GridView1.Columns.Count - 1
            GridView1.Columns(I).OptionsColumn.AllowEdit = bLocked
        Next

        If bLocked = False Then
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None
        Else
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        End If

        lblLocked.Visible = False
    End Sub

    Private Sub ClearForm()
        txtVoucher.Text = ""
        txtRef.Text = ""
        txtNamaToko.Text = ""
        txtToko.Text = ""
        dtTgl.Text = ""
        txtKet.Text = ""
        lblCetak.Text = ""
        txtTipeBayar.Text = ""

        ' Rebinds the grid with an empty voucher key so that the lines of the previous voucher are
        ' no longer shown.
        RefreshGrid("")
    End Sub

    ''' <summary>
    ''' Loads one header by voucher number into the controls. If no row matches, it clears the form
    ''' instead. Any exception, for example while converting TGL, is only reported in a message box.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Dim dsTmp As DataSet

        Try
            sSQL = "SELECT * FROM TPEMBAYARANA " &
                "WHERE VOUCHER='" & EscapeSqlValue(sKey) & "'"

            dsTmp = New DataSet
            dsTmp = GetDataSet("TPEMBAYARANA", sSQL)

            If dsTmp.Tables("TPEMBAYARANA").Rows.Count > 0 Then
                txtVoucher.Text = dsTmp.Tables("TPEMBAYARANA").Rows(0).Item("VOUCHER").ToString
                txtRef.Text = dsTmp.Tables("TPEMBAYARANA").Rows(0).Item("REF").ToString
                txtToko.Text = dsTmp.Tables("TPEMBAYARANA").Rows(0).Item("CABANG").ToString
                dtTgl.DateTime = dsTmp.Tables("TPEMBAYARANA").Rows(0).Item("TGL")
                txtKet.Text = dsTmp.Tables("TPEMBAYARANA").Rows(0).Item("KET").ToString
                lblCetak.Text = dsTmp.Tables("TPEMBAYARANA").Rows(0).Item("ICETAK").ToString

                txtTipeBayar.Text = dsTmp.Tables("TPEMBAYARANA").Rows(0).Item("TIPE_BAYAR").ToString

                ' LockTransaksi is called with transaction code 8 and the loaded date. The label
                ' appears only when that call returns True.
                If LockTransaksi(8, txtVoucher.Text, dtTgl.DateTime, False, True) Then lblLocked.Visible = True Else lblLocked.Visible = False

                RefreshGrid(txtVoucher.Text)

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
    ''' Each call builds a new adapter, command builder and DataTable and binds the grid to the new
    ''' table. The command builder gives the adapter update commands generated from this SELECT, so
    ''' it only works while the query reads a single table.
    ''' </summary>
    Public Sub RefreshGrid(ByVal sKey As String)
        Try
            daTrading = New MySqlDataAdapter("SELECT * FROM TPEMBAYARANB WHERE VOUCHER='" & EscapeSqlValue(sKey) & "'", CN)
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable

            daTrading.Fill(dtTrading)
            grdGrid.DataSource = dtTrading
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Checks run in this order: date present, branch present and known (only when bAdaToko), date
    ''' not in the future, then the MUNDUR_TGL backdating limit. If an exception is caught, the
    ''' function ends without Return, so it yields False.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Dim iMundur As Integer

        Try
            If dtTgl.Text = "" Then
                MsgBox("Tanggal tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                dtTgl.Focus()
                Return False
            End If

            If bAdaToko Then
                If txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                    txtToko.Focus()
                    Return False
                End If

                ' The head-office code held in sTokoPusat is accepted without a lookup in MCABANG.
                If txtToko.Text <> sTokoPusat Then
                    If Not bValidFieldValue("MCABANG", "KODE='" & EscapeSqlValue(txtToko.Text) & "'") Then
                        MsgBox("Salah pengisian di kolom cabang.", MsgBoxStyle.Information, "Pesan")
                        txtToko.Focus()
                        Return False
                    End If
                End If
            End If

            'periksa tgl
            If dtTgl.DateTime > Now Then
                MsgBox("Invalid Periode. Tanggal tidak bisa lebih besar dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                dtTgl.Focus()
                Return False
            End If

            ' MUNDUR_TGL = 1 becomes 0 here, so the date must not be earlier than today (for a new
            ' voucher) or earlier than the stored TGL_INPUT (for an edit). After that reduction
            ' the second block cannot run. A value of 0 or less skips both limits.
            iMundur = GetFieldValue("MSYSTEM", "", "MUNDUR_TGL", "")
            If iMundur = 1 Then
                iMundur = iMundur - 1
                If Not bEdit Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Now) > iMundur Then
                        MsgBox("Invalid Periode." & vbCrLf & _
                               "Tanggal tidak bisa mundur dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    ' When editing, the limit is measured from the voucher's original input date,
                    ' not from today.
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, GetFieldValue("TPEMBAYARANA", "VOUCHER='" & EscapeSqlValue(txtVoucher.Text) & "'", "TGL_INPUT", "")) > iMundur Then
                        MsgBox("Invalid Periode." & vbCrLf & _
                               "Tanggal tidak bisa mundur dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                End If
            End If

            ' For larger values the allowance is one less than the setting. Example: MUNDUR_TGL =
            ' 3 gives iMundur = 2, so a date 3 days before today gives DateDiff 3 > 2 and is
            ' rejected, while a date 2 days back passes.
            If iMundur > 1 Then
                iMundur = iMundur - 1
                If Not bEdit Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Now) > iMundur Then
                        MsgBox("Invalid Periode." & vbCrLf & _
                               "Tanggal hanya bisa mundur " & iMundur & "hari (H-" & iMundur & "), dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, GetFieldValue("TPEMBAYARANA", "VOUCHER='" & EscapeSqlValue(txtVoucher.Text) & "'", "TGL_INPUT", "")) > iMundur Then
                        MsgBox("Invalid Periode." & vbCrLf & _
                               "Tanggal hanya bisa mundur " & iMundur & "hari (H-" & iMundur & "), dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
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
    ''' Writes the payment voucher header to TPEMBAYARANA: the first save inserts it with its
    ''' creator and input date, later saves update it with the editor and edit date. The lines are
    ''' kept by the grid.
    ''' </summary>
    Private Sub SimpanData()
        Try
            ' @p6 appears in both branches, so the same user value is stored as USER_NAME on
            ' insert and as USER_EDIT on update. IIf evaluates both arguments, and then sends
            ' either txtToko or the default sToko as CABANG.
            ExecuteSQLParam("INSERT INTO TPEMBAYARANA(VOUCHER,REF,CABANG,TGL,KET,TIPE_BAYAR,USER_NAME,TGL_INPUT) VALUES (@p0,@p1,@p2,@p3,@p4,@p5,@p6,NOW()) " &
                "ON DUPLICATE KEY UPDATE REF=@p1,CABANG=@p2,TGL=@p3,KET=@p4,TIPE_BAYAR=@p5,USER_EDIT=@p6,TGL_EDIT=NOW()", txtVoucher.Text, txtRef.Text, IIf(bAdaToko, txtToko.Text, sToko), dtTgl.DateTime, txtKet.Text, txtTipeBayar.Text, sUserName)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' An enabled Save button means unsaved edits are possible, so only then is confirmation asked.
    ''' Both branches release the lock before ClearForm, because ClearForm empties txtVoucher, which
    ''' is the key passed to UNLOCKED.
    ''' </summary>
    Private Sub Batal()
        Dim ansHapus As Integer

        If cmdSimpan.Enabled Then
            ansHapus = MsgBox("Data belum tersimpan." & vbCrLf & "Apakah perubahan data ingin dibatalkan?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian")
            If ansHapus = vbYes Then
                Call UNLOCKED(eJTrans.Pembayaran, txtVoucher.Text)

                LockedControl(False)
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
                cmdPrev.Enabled = True
                cmdNext.Enabled = True
            End If
        Else
                Call UNLOCKED(eJTrans.Pembayaran, txtVoucher.Text)

                LockedControl(False)
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
                cmdPrev.Enabled = True
                cmdNext.Enabled = True
        End If

    End Sub

    Private Sub txtVoucher_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtVoucher.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtRef.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter skips the branch field and goes straight to the date when the setup has no branches
    ''' (bAdaToko is False).
    ''' </summary>
    Private Sub txtRef_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRef.KeyDown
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
    ''' F1, or Enter on an empty field, opens the branch picker. sValues(1) is the second listed
    ''' column, KODE, so the field receives the code rather than the name.
    ''' </summary>
    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                          New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                          New Int32() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                              New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                              New Int32() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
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
    ''' Enter saves the header before any line can be typed, then reloads the lines for this
    ''' voucher. Focus goes to the second visible grid column.
    ''' </summary>
    Private Sub dtTgl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Not DataIsValid() Then Exit Sub

            SimpanData()

            RefreshGrid(txtVoucher.Text)

            GridView1.RefreshData()
            grdGrid.Focus()
            GridView1.FocusedColumn = GridView1.VisibleColumns(1)
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        ElseIf e.KeyCode = Keys.Down Then
            ' Marking Up and Down as handled keeps the date editor from acting on those keys.
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter on an empty or unknown code opens the picker instead of saving. A code already found
    ''' in MTIPEBAYAR triggers the same validate, save and reload path as Enter on the date.
    ''' </summary>
    Private Sub txtTipeBayar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTipeBayar.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtTipeBayar.Text = "" Or Not bValidFieldValue("MTIPEBAYAR", "KODE='" & EscapeSqlValue(txtTipeBayar.Text) & "'") Then
                If ShowPrompt("Prompt Tipe Bayar", "SELECT NAMA,KODE FROM MTIPEBAYAR", "MTIPEBAYAR", _
                            New String() {"Nama", "Kode"}, False, New String() {"KODE"}, New Int32() {300, 100}, _
                            New Boolean() {True, True}, enumMaster.TIPEBAYAR, eJTrans.Master, "", "") Then

                    txtTipeBayar.Text = sValues(1)
                End If
            Else
                If Not DataIsValid() Then Exit Sub

                SimpanData()

                RefreshGrid(txtVoucher.Text)

                GridView1.RefreshData()
                grdGrid.Focus()
                GridView1.FocusedColumn = GridView1.VisibleColumns(1)
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Tipe Bayar", "SELECT NAMA,KODE FROM MTIPEBAYAR", "MTIPEBAYAR", _
                            New String() {"Nama", "Kode"}, False, New String() {"KODE"}, New Int32() {300, 100}, _
                            New Boolean() {True, True}, enumMaster.TIPEBAYAR, eJTrans.Master, "", "") Then

                txtTipeBayar.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtTipeBayar_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTipeBayar.ButtonClick
        If ShowPrompt("Prompt Tipe Bayar", "SELECT NAMA,KODE FROM MTIPEBAYAR", "MTIPEBAYAR", _
                            New String() {"Nama", "Kode"}, False, New String() {"KODE"}, New Int32() {300, 100}, _
                            New Boolean() {True, True}, enumMaster.TIPEBAYAR, eJTrans.Master, "", "") Then

            txtTipeBayar.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Runs a database lookup on every change, including keystrokes and programmatic assignments,
    ''' and shows the matching NAMA beside the code.
    ''' </summary>
    Private Sub txtTipeBayar_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTipeBayar.EditValueChanged
        txtNamaTipeBayar.Text = GetFieldValue("MTIPEBAYAR", "KODE='" & EscapeSqlValue(txtTipeBayar.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Enter does nothing here. Escape cancels only when Ctrl is not held.
    ''' </summary>
    Private Sub txtKet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKet.KeyDown
        If Not e.Control Then
            If e.KeyCode = Keys.Enter Then
            ElseIf e.KeyCode = Keys.Escape Then
                Batal()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each time the form is activated, focus goes back to the Add button.
    ''' </summary>
    Private Sub frmPembayaran_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        cmdTambah.Focus()
    End Sub

    ''' <summary>
    ''' Releases the lock on whatever voucher number is in the field when the form closes.
    ''' </summary>
    Private Sub frmPembayaran_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Call UNLOCKED(eJTrans.Pembayaran, txtVoucher.Text)
    End Sub

End Class
