' Manages cash-in vouchers: a header row in TKAS and its detail lines in TKASDETIL, both keyed by
' JFORM 1 and the voucher number. The form moves between a browse mode and an edit mode. In browse
' mode a voucher is picked from a list or stepped through with next and previous. Edit mode is
' entered through new or change, and setTombol and LockedControl keep the buttons and the
' read-only state of the fields in step. The header's NILAI follows the detail lines, which are
' added in a separate dialog and removed here, and saving is refused while their sum is zero.
' Changing a voucher takes a record lock on its number, which is released on save, on Escape and
' when the form closes.
Imports MySql.Data.MySqlClient
Imports MySql.Data

Public Class frmKasMasuk
    ''' <summary>
    ''' Set to True only while cmdNext or cmdPrev is loading a voucher through RefreshData.
    ''' </summary>
    Dim bDariNavigasi As Boolean = False
    ''' <summary>
    ''' Detail lines of the voucher on screen; this table, the adapter and the command builder are
    ''' replaced together on each RefreshGrid call.
    ''' </summary>
    Dim dtRetail As DataTable
    Dim daRetail As MySqlDataAdapter
    Dim cbRetail As MySqlCommandBuilder
    ''' <summary>
    ''' True once cmdUbah starts changing a stored voucher, False after cmdTambah; DataIsValid uses
    ''' it to measure back-dating from the stored date instead of from today.
    ''' </summary>
    Dim bEdit As Boolean = False

    ''' <summary>
    ''' Loads the TKASDETIL lines of one voucher, in RECNUM order, into the grid. The command
    ''' builder is bound to the adapter so the adapter can derive insert, update and delete commands
    ''' from the SELECT. If the query fails, only a message appears, and the grid keeps its previous
    ''' data source because the assignment is never reached.
    ''' </summary>
    Sub RefreshGrid(ByVal sKey As String)
        Try
            BELREVEX.CELLULAR.sSQL = "SELECT * FROM TKASDETIL WHERE JFORM=1 AND NO_FAKTUR='" & MySqlHelper.EscapeString(sKey) & "' ORDER BY RECNUM"
            daRetail = New MySqlDataAdapter(BELREVEX.CELLULAR.sSQL, BELREVEX.CELLULAR.CN)
            cbRetail = New MySqlCommandBuilder(daRetail)
            dtRetail = New DataTable
            daRetail.Fill(dtRetail)
            grdGrid.DataSource = dtRetail
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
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
    ''' True is browse mode: new and list are enabled, change, delete and save are disabled, and the
    ''' fields turn read-only. False is the edit mode. Callers then adjust single buttons, e.g.
    ''' cmdTambah also turns off change and delete.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
        ' Passes the opposite flag, so browse mode locks the fields and edit mode unlocks them.
        LockedControl(Not bCheck)
    End Sub
    ''' <summary>
    ''' Blanks the header fields and reloads the grid against an empty key; txtLinkLR goes back to
    ''' its first entry rather than to no selection.
    ''' </summary>
    Private Sub ClearForm()
        txtFaktur.Text = ""
        txtRef.Text = ""
        txtNamaToko.Text = ""
        txtToko.Text = ""
        dtTgl.Text = ""
        txtTipeBayar.Text = ""
        txtSaldo.Value = 0
        txtLinkLR.SelectedIndex = 0
        txtKet.Text = ""
        RefreshGrid("")
    End Sub
    ''' <summary>
    ''' True makes the editable fields writable and enables the grid and both detail buttons; False
    ''' does the reverse. The voucher number and the two name fields are read-only in both cases
    ''' because code fills them.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtFaktur.Properties.ReadOnly = True
        txtRef.Properties.ReadOnly = Not bLocked
        txtToko.Properties.ReadOnly = Not bLocked
        txtNamaToko.Properties.ReadOnly = True
        txtTipeBayar.Properties.ReadOnly = Not bLocked
        ' The lookup button of the payment type is visible only while fields are editable.
        txtTipeBayar.Properties.Buttons(0).Visible = bLocked
        txtNamaTipeBayar.Properties.ReadOnly = True
        dtTgl.Properties.ReadOnly = Not bLocked
        txtSaldo.Properties.ReadOnly = Not bLocked
        txtLinkLR.Properties.ReadOnly = Not bLocked
        txtKet.Properties.ReadOnly = Not bLocked
        grdGrid.Enabled = bLocked
        SimpleButton1.Enabled = bLocked
        SimpleButton2.Enabled = bLocked
    End Sub
    ''' <summary>
    ''' Loads one voucher header into the fields and its lines into the grid; a number with no
    ''' header clears the form instead. Change and delete are enabled here, so a voucher picked from
    ''' the list or reached by navigation can be changed right away.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Dim ds As DataSet
        Try
            BELREVEX.CELLULAR.sSQL = "SELECT * FROM TKAS WHERE JFORM=1 AND NO_FAKTUR='" & MySqlHelper.EscapeString(sKey) & "'"
            ds = New DataSet
            ds = BELREVEX.CELLULAR.GetDataSet("TKAS", BELREVEX.CELLULAR.sSQL)
            If ds.Tables("TKAS").Rows.Count > 0 Then
                txtFaktur.Text = ds.Tables("TKAS").Rows(0).Item("NO_FAKTUR").ToString
                txtRef.Text = ds.Tables("TKAS").Rows(0).Item("REF").ToString
                txtToko.Text = ds.Tables("TKAS").Rows(0).Item("CABANG").ToString
                dtTgl.DateTime = ds.Tables("TKAS").Rows(0).Item("TGL")
                txtTipeBayar.Text = ds.Tables("TKAS").Rows(0).Item("TIPE_BAYAR").ToString
                txtSaldo.Value = CDbl(ds.Tables("TKAS").Rows(0).Item("NILAI"))
                ' LINK_LR holds the list index that SimpanData writes back from SelectedIndex, so
                ' the stored value round-trips to the same entry.
                txtLinkLR.SelectedIndex = ds.Tables("TKAS").Rows(0).Item("LINK_LR")
                txtKet.Text = ds.Tables("TKAS").Rows(0).Item("KET").ToString
                RefreshGrid(sKey)

                cmdUbah.Enabled = True
                cmdHapus.Enabled = True
            Else
                ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Checks the header before it is written and stops at the first failure, showing a message and
    ''' focusing the field at fault. The order is: payment type present, known in MTIPEBAYAR and not
    ''' barred for the user; branch present and known when branches are in use; date not in the
    ''' future; date inside the back-dating window. An exception shows its message, and the function
    ''' then returns the Boolean default, False, so nothing is saved.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            If txtTipeBayar.Text = "" Then
                MsgBox("Tipe bayar tidak boleh kosong.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                txtTipeBayar.Focus()
                Return False
            End If
            If bValidFieldValue("MTIPEBAYAR", "KODE='" & MySqlHelper.EscapeString(txtTipeBayar.Text) & "'") = False Then
                MsgBox("Salah pengisian di kolom Tipe Bayar.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                txtTipeBayar.Focus()
                Return False
            End If
            ' A row in MLOGIN_TIPEBAYAR for this user and code marks the type as barred, so
            ' finding one rejects it; the payment-type prompts list only codes with no such row.
            If bValidFieldValue("MLOGIN_TIPEBAYAR", "UID='" & MySqlHelper.EscapeString(sUserName) & "' AND KODE='" & MySqlHelper.EscapeString(txtTipeBayar.Text) & "'") = True Then
                MsgBox("Tipe bayar tidak terdaftar untuk user anda.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                txtTipeBayar.Focus()
                Return False
            End If
            If bAdaToko Then
                If txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                    txtToko.Focus()
                    Return False
                End If
                ' The head-office code sTokoPusat is accepted without a MCABANG lookup.
                If txtToko.Text <> sTokoPusat Then
                    If bValidFieldValue("MCABANG", "KODE='" & MySqlHelper.EscapeString(txtToko.Text) & "'") = False Then
                        MsgBox("Salah pengisian di kolom toko.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                        txtToko.Focus()
                        Return False
                    End If
                End If
            End If
            ' Formatting and parsing the date drops its time part, so today's date passes against
            ' Now at any hour, while tomorrow fails.
            If CDate(dtTgl.DateTime.ToString("yyyy/M/dd")) > Now Then
                MsgBox("Invalid Periode. Tanggal tidak bisa lebih besar dari tanggal hari ini.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                dtTgl.Focus()
                Return False
            End If
            ' MUNDUR_TGL sets how far back a date may go. A value of 1 becomes 0 days, so only
            ' today is accepted, or only the stored date when editing. Larger values allow the
            ' value minus 1 days: 3 allows two days back and rejects three days back, since
            ' DateDiff gives 3 > 2. A value of 0 or below runs neither branch, so no limit
            ' applies.
            Dim iMundurTgl As Integer = CInt(GetFieldValue("MSYSTEM", "", "MUNDUR_TGL", ""))
            If iMundurTgl = 1 Then
                iMundurTgl = iMundurTgl - 1
                'Check pada tanggal hari ini
                If Not bEdit Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Date.Now) > iMundurTgl Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal hari ini.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    ' When a stored voucher is changed, the window is measured from the TGL
                    ' already saved in TKAS, so an old voucher can keep its own date.
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TKAS", "JFORM=1 AND NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'", "TGL", ""))) > iMundurTgl Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal input faktur.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                End If
            ElseIf iMundurTgl > 1 Then
                ' Same rule as above with a wider window; the message reports the allowed number
                ' of days.
                iMundurTgl = iMundurTgl - 1
                'Check pada tanggal hari ini

                If Not bEdit Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Date.Now) > iMundurTgl Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & CStr(iMundurTgl) & "hari (H-" & CStr(iMundurTgl) & "), dari tanggal hari ini.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TKAS", "JFORM=1 AND NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'", "TGL", ""))) > iMundurTgl Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & CStr(iMundurTgl) & "hari (H-" & CStr(iMundurTgl) & "), dari tanggal input faktur.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                End If
            End If
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End Try
    End Function
    ''' <summary>
    ''' Validates the header, then writes it to TKAS under JFORM 1: a new row the first time (its
    ''' NILAI starts at 0 and follows the detail lines), the header fields on later saves. TOKO is
    ''' the session's branch, which the voucher list filters on.
    ''' </summary>
    Private Sub SimpanData()
        ' Nothing is written when validation fails.
        If Not DataIsValid() Then Exit Sub
        ' Positional values for @p0 to @p7: number, reference, branch, store, date, payment type,
        ' LINK_LR index as text and note. CABANG falls back to the session store sToko when
        ' branches are not in use.
        Dim p() As Object = {txtFaktur.Text, txtRef.Text, IIf(bAdaToko, txtToko.Text, sToko), sToko, dtTgl.DateTime, txtTipeBayar.Text, txtLinkLR.SelectedIndex.ToString, txtKet.Text}
        ' Looks up the header by @p0 only to choose between insert and update.
        Dim ds As DataSet = GetDataSetParam("TKAS", "SELECT NO_FAKTUR FROM TKAS WHERE JFORM='1' AND NO_FAKTUR=@p0", p)
        ' No result means the lookup failed, so nothing is written.
        If ds Is Nothing Then Exit Sub
        If ds.Tables("TKAS").Rows.Count = 0 Then
            ExecuteSQLParam("INSERT INTO TKAS(JFORM,NO_FAKTUR,REF,CABANG,TOKO,TGL,TIPE_BAYAR,NILAI,LINK_LR,KET) VALUES ('1',@p0,@p1,@p2,@p3,@p4,@p5,0,@p6,@p7)", p)
        Else
            ' TOKO keeps the store recorded at insert.
            ExecuteSQLParam("UPDATE TKAS SET REF=@p1,CABANG=@p2,TGL=@p4,TIPE_BAYAR=@p5,LINK_LR=@p6,KET=@p7 WHERE JFORM='1' AND NO_FAKTUR=@p0", p)
        End If
    End Sub
    ''' <summary>
    ''' Enter moves from the reference to the branch field, or straight to the date when branches
    ''' are not in use.
    ''' </summary>
    Private Sub txtRef_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRef.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko Then
                txtToko.Focus()
            Else
                dtTgl.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' F1 always opens the branch list; Enter opens it only while the field is empty and otherwise
    ''' moves on to the date. sValues(1) is KODE, the second column of the prompt's SELECT.
    ''' </summary>
    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", _
                          "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, _
                           New String() {"NAMA"}, New Integer() {200, 100, 200}, _
                           New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", _
                              "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, _
                               New String() {"NAMA"}, New Integer() {200, 100, 200}, _
                               New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                dtTgl.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Up and Down are marked handled so the date editor does not act on them; Enter moves on to
    ''' the payment type.
    ''' </summary>
    Private Sub dtTgl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtTipeBayar.Focus()
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' The list joins MLOGIN_TIPEBAYAR and keeps only codes with no row for the current user, the
    ''' same rule that DataIsValid enforces.
    ''' </summary>
    Private Sub cboTipeBayar_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTipeBayar.ButtonClick
        If ShowPrompt("Prompt Tipe Bayar", "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & MySqlHelper.EscapeString(sUserName) & "' WHERE B.KODE IS NULL", _
                      "MTIPEBAYAR", New String() {"Nama", "Kode"}, False, _
                       New String() {"KODE"}, New Integer() {300, 100}, _
                       New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtTipeBayar.Text = sValues(1)
        End If
    End Sub
    ''' <summary>
    ''' Enter with an empty or unknown code opens the list; a known code jumps to txtLinkLR, past
    ''' the amount field. F1 opens the list at any time.
    ''' </summary>
    Private Sub txtTipeBayar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTipeBayar.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtTipeBayar.Text = "" Or bValidFieldValue("MTIPEBAYAR", "KODE='" & MySqlHelper.EscapeString(txtTipeBayar.Text) & "'") = False Then
                If ShowPrompt("Prompt Tipe Bayar", "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & MySqlHelper.EscapeString(sUserName) & "' WHERE B.KODE IS NULL", _
                              "MTIPEBAYAR", New String() {"Nama", "Kode"}, False, _
                               New String() {"KODE"}, New Integer() {300, 100}, _
                               New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtTipeBayar.Text = sValues(1)
                End If
            Else
                txtLinkLR.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Tipe Bayar", "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & MySqlHelper.EscapeString(sUserName) & "' WHERE B.KODE IS NULL", _
                      "MTIPEBAYAR", New String() {"Nama", "Kode"}, False, _
                       New String() {"KODE"}, New Integer() {300, 100}, _
                       New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtTipeBayar.Text = sValues(1)
            End If
        End If
    End Sub
    Private Sub txtSaldo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSaldo.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtLinkLR.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Enter on the last header field opens detail input through the same path as the detail
    ''' button.
    ''' </summary>
    Private Sub txtLinkLR_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLinkLR.KeyDown
        If e.KeyCode = Keys.Enter Then
            SimpleButton1.PerformClick()
        End If
    End Sub
    Private Sub txtKet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKet.KeyDown
        If e.KeyCode = Keys.Enter Then

        End If
    End Sub
    Private Sub frmKasMasuk_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        cmdTambah.Focus()
    End Sub
    ''' <summary>
    ''' Releases the voucher lock on close, whatever mode the form is in.
    ''' </summary>
    Private Sub frmKasMasuk_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        UNLOCKED(eJTrans.KasMasuk, txtFaktur.Text)
    End Sub
    ''' <summary>
    ''' Escape releases the lock, then closes the form when in browse mode (cmdTambah enabled) or
    ''' otherwise abandons the edit and returns to a blank browse form. F4 to F8 and F12 click the
    ''' toolbar buttons, and Ctrl+Right or Ctrl+Left steps through vouchers, each only while that
    ''' button is enabled.
    ''' </summary>
    Private Sub frmKasMasuk_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            UNLOCKED(eJTrans.KasMasuk, txtFaktur.Text)
            If cmdTambah.Enabled = True Then
                Me.Close()
            Else
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
            End If
        ElseIf e.KeyCode = Keys.F4 Then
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
        ElseIf e.Control = True And e.KeyCode = Keys.Right Then
            If cmdNext.Enabled = True Then cmdNext.PerformClick()
        ElseIf e.Control = True And e.KeyCode = Keys.Left Then
            If cmdPrev.Enabled = True Then cmdPrev.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' Starts in browse mode with printing off until a voucher is loaded or saved; the branch label
    ''' and fields appear only when bAdaToko is set.
    ''' </summary>
    Private Sub frmKasMasuk_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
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
    Private Sub frmKasMasuk_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub
    ''' <summary>
    ''' After the permission check, enters edit mode on a blank form and draws a new number. The
    ''' branch field is enabled here and disabled in cmdUbah, so the branch can be chosen only for a
    ''' new voucher.
    ''' </summary>
    Private Sub cmdTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        If Not cekPermission(iLevelUser, "T23", eTipeProses.BARU, "") Then Exit Sub
        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdCetak.Enabled = False
        ClearForm()
        bEdit = False
        txtToko.Enabled = True
        dtTgl.DateTime = Now
        ' The date is set first because GetAutoNumber receives it.
        txtFaktur.Text = GetAutoNumber(eJTrans.KasMasuk, dtTgl.DateTime, "")
        txtRef.Focus()
    End Sub
    Private Sub cmdBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        setTombol(True)
        ClearForm()
        cmdTambah.Focus()
    End Sub
    Private Sub cmdKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The lock is taken before editing starts; if bFakturLocked reports the number as locked, the
    ''' form stays in browse mode.
    ''' </summary>
    Private Sub cmdUbah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUbah.Click
        If Not cekPermission(iLevelUser, "T23", eTipeProses.EDIT, "") Then Exit Sub
        If Not bFakturLocked(eJTrans.KasMasuk, txtFaktur.Text) Then
            LOCKED(eJTrans.KasMasuk, txtFaktur.Text)
        Else
            Exit Sub
        End If
        setTombol(False)
        bEdit = True
        cmdUbah.Enabled = False
        cmdTabel.Enabled = False
        cmdCetak.Enabled = False
        cmdHapus.Enabled = False
        txtRef.Focus()

        ' The branch stays fixed on a stored voucher.
        txtToko.Enabled = False
    End Sub
    ''' <summary>
    ''' Refuses to save while the detail lines of this number total zero, including when there are
    ''' none; lines of 100 and -100 also stop the save. The aggregate query returns one row even
    ''' with no lines, and IFNULL turns its empty sum into 0.
    ''' </summary>
    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        BELREVEX.CELLULAR.sSQL = "SELECT IFNULL(SUM(NILAI),0) AS NILAI FROM TKASDETIL WHERE JFORM=1 AND NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'"
        Dim ds As New DataSet
        ds = BELREVEX.CELLULAR.GetDataSet("TKASDETIL", BELREVEX.CELLULAR.sSQL)
        If ds.Tables("TKASDETIL").Rows.Count > 0 Then
            If CDbl(ds.Tables("TKASDETIL").Rows(0).Item("NILAI")) = 0 Then
                MsgBox("Isi data perincian dahulu", MsgBoxStyle.Information, "Message")
                SimpleButton1.Focus()
                Return
            End If
        End If
        ' Then returns to browse mode, releases the lock and enables the list and print buttons.
        SimpanData()
        setTombol(True)
        UNLOCKED(eJTrans.KasMasuk, txtFaktur.Text)
        cmdTabel.Enabled = True
        cmdCetak.Enabled = True
    End Sub
    ''' <summary>
    ''' Builds the voucher list. With bMultiToko set and branches not in use, only vouchers of the
    ''' session store are listed; otherwise every JFORM 1 voucher is. bONLINE limits the list to the
    ''' current month and year. RefreshData then loads the chosen row's first column, NO_FAKTUR.
    ''' </summary>
    Private Sub cmdTabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTabel.Click

        If bMultiToko = True Then
            BELREVEX.CELLULAR.sSQL = "SELECT A.NO_FAKTUR,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,A.NILAI FROM TKAS A WHERE JFORM=1 " & IIf(bAdaToko, "", "AND TOKO='" & MySqlHelper.EscapeString(sToko) & "' ")
        Else
            BELREVEX.CELLULAR.sSQL = "SELECT A.NO_FAKTUR,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,A.NILAI FROM TKAS A WHERE JFORM=1 "
        End If
        If bONLINE = True Then BELREVEX.CELLULAR.sSQL = BELREVEX.CELLULAR.sSQL & "AND MONTH(A.TGL)='" & Now.Month & "' AND YEAR(A.TGL)='" & Now.Year & "' "
        ' The fifth argument evaluates to bAdaToko itself.
        If ShowPrompt("Prompt Kas Masuk", BELREVEX.CELLULAR.sSQL, "TKAS", New String() {"No. Faktur", "Ref", "Tanggal", "Nilai"}, IIf(bAdaToko = False, False, True), New String() {"NO_FAKTUR DESC"}, New Integer() {150, 200, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            RefreshData(sValues(0))
            cmdTambah.Focus()
            cmdCetak.Enabled = True

        End If
    End Sub
    ''' <summary>
    ''' Deletion needs the delete permission, an unlocked number and two confirmations. The user's
    ''' level, upper-cased, must then equal at least one non-empty MSYSTEM setting among AUTHORIZED,
    ''' AUTHORIZED2 and AUTHORIZED3; for example, level admin matches a setting of ADMIN. The header
    ''' row is deleted first, then all its detail lines.
    ''' </summary>
    Private Sub cmdHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHapus.Click
        If Not cekPermission(iLevelUser, "T23", eTipeProses.DELETE, "") Then Exit Sub
        If bFakturLocked(eJTrans.KasMasuk, txtFaktur.Text) Then Exit Sub
        If MsgBox("No Faktur '" & txtFaktur.Text & "' akan di hapus?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then
            If MsgBox("Anda yakin ingin menghapus data di atas?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then

                ' One flag per setting; a blank setting leaves its flag False, so that setting
                ' cannot grant the right.
                Dim bLevel(2) As Boolean
                Dim sLevel(2) As String
                sLevel(0) = ""
                sLevel(1) = ""
                sLevel(2) = ""
                If CType(GetFieldValue("MSYSTEM", "", "AUTHORIZED", ""), Object).ToString.ToUpper <> "" Then
                    bLevel(0) = iLevelUser.ToUpper = CType(GetFieldValue("MSYSTEM", "", "AUTHORIZED", ""), Object).ToString.ToUpper
                    sLevel(0) = CType(GetFieldValue("MSYSTEM", "", "AUTHORIZED", ""), Object).ToString.ToUpper
                End If
                If CType(GetFieldValue("MSYSTEM", "", "AUTHORIZED2", ""), Object).ToString.ToUpper <> "" Then
                    bLevel(1) = iLevelUser.ToUpper = CType(GetFieldValue("MSYSTEM", "", "AUTHORIZED2", ""), Object).ToString.ToUpper
                    sLevel(1) = CType(GetFieldValue("MSYSTEM", "", "AUTHORIZED", ""), Object).ToString.ToUpper
                End If
                If CType(GetFieldValue("MSYSTEM", "", "AUTHORIZED3", ""), Object).ToString.ToUpper <> "" Then
                    bLevel(2) = iLevelUser.ToUpper = CType(GetFieldValue("MSYSTEM", "", "AUTHORIZED3", ""), Object).ToString.ToUpper
                    sLevel(2) = CType(GetFieldValue("MSYSTEM", "", "AUTHORIZED", ""), Object).ToString.ToUpper
                End If
                Dim sAuthorized As String = ""
                If sLevel(0) <> "" Then
                    sAuthorized = sAuthorized & sLevel(0) & ","
                End If
                If sLevel(1) <> "" Then
                    sAuthorized = sAuthorized & sLevel(1) & ","
                End If
                If sLevel(2) <> "" Then
                    sAuthorized = sAuthorized & sLevel(2) & ","
                End If
                ' When no setting matches, including when all three are blank, the delete is
                ' blocked.
                If bLevel(0) = False And bLevel(1) = False And bLevel(2) = False Then
                    MsgBox("Hanya level yang di daftarkan di parameter system yang bisa hapus data.", MsgBoxStyle.Information, "Pesan")
                    Exit Sub
                End If
                BELREVEX.CELLULAR.sSQL = "DELETE FROM TKAS WHERE JFORM=1 AND NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "';"
                BELREVEX.CELLULAR.ExecuteSQL(BELREVEX.CELLULAR.sSQL)
                BELREVEX.CELLULAR.sSQL = "DELETE FROM TKASDETIL WHERE JFORM=1 AND NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "';"
                BELREVEX.CELLULAR.ExecuteSQL(BELREVEX.CELLULAR.sSQL)
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
            End If
        End If
    End Sub
    Private Sub txtToko_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", _
                      "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, _
                       New String() {"NAMA"}, New Integer() {200, 100, 200}, _
                       New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub
    ''' <summary>
    ''' Shows the branch name for the typed code and is refreshed on every edit.
    ''' </summary>
    Private Sub txtToko_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & MySqlHelper.EscapeString(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub
    ''' <summary>
    ''' Shows the payment-type name for the typed code and is refreshed on every edit.
    ''' </summary>
    Private Sub txtTipeBayar_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTipeBayar.EditValueChanged
        txtNamaTipeBayar.Text = GetFieldValue("MTIPEBAYAR", "KODE='" & MySqlHelper.EscapeString(txtTipeBayar.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Deletes the focused grid line by its PERINCIAN text, so every line of this voucher with the
    ''' same text is deleted with it. Returns at once when the voucher has no lines. Afterwards the
    ''' header NILAI is recomputed from the remaining lines, and the grid is reloaded even after an
    ''' error.
    ''' </summary>
    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        If bValidFieldValue("TKASDETIL", "JFORM=1 AND NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'") = False Then Return
        Try
            BELREVEX.CELLULAR.sSQL = "DELETE FROM TKASDETIL WHERE JFORM=1 AND NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "' AND PERINCIAN='" & MySqlHelper.EscapeString(CType(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "PERINCIAN"), Object).ToString) & "'"

            BELREVEX.CELLULAR.ExecuteSQL(BELREVEX.CELLULAR.sSQL)
            BELREVEX.CELLULAR.sSQL = "SELECT IFNULL(SUM(NILAI),0) AS NILAI FROM TKASDETIL WHERE JFORM=1 AND NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'"
            Dim ds As New DataSet
            ds = BELREVEX.CELLULAR.GetDataSet("TKAS", BELREVEX.CELLULAR.sSQL)
            If ds.Tables("TKAS").Rows.Count > 0 Then
                ' InvariantCulture keeps a dot as the decimal separator in the SQL, e.g. 1250.5
                ' rather than 1250,5 under a comma culture.
                BELREVEX.CELLULAR.sSQL = "UPDATE TKAS SET NILAI=" & CDbl(ds.Tables("TKAS").Rows(0).Item("NILAI")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE JFORM=1 AND NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'"
                BELREVEX.CELLULAR.ExecuteSQL(BELREVEX.CELLULAR.sSQL)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End Try
        RefreshGrid(txtFaktur.Text)
    End Sub

    ''' <summary>
    ''' A voucher with no lines yet is saved first, so a header row exists in TKAS for the new lines
    ''' to belong to. The transaction kind and number are set on the dialog before it opens modally.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        If bValidFieldValue("TKASDETIL", "JFORM=1 AND NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'") = False Then
            SimpanData()
        End If
        frmKasInputGrid.Trans = frmKasInputGrid.eTrans.KasMasuk
        frmKasInputGrid.NoFaktur = txtFaktur.Text
        frmKasInputGrid.ShowDialog()
    End Sub
    Private Sub cmdCetak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCetak.Click
        panelMedia.Visible = True
        ' Centres the print panel on the form; for example, an 800-wide form and a 300-wide panel
        ' give x = 400 - 150 = 250.
        PanelCetak.Location = New Point(Me.Width / 2 - PanelCetak.Width / 2, Me.Height / 2 - PanelCetak.Height / 2)
        PanelCetak.Visible = True
        SimpleButton2.Focus()
    End Sub

    ''' <summary>
    ''' ROW_NO shows a 1-based running number, e.g. list row 0 shows "1."; rows with a negative
    ''' source index show the grid's row count instead.
    ''' </summary>
    Private Sub GridView1_CustomColumnDisplayText(ByVal sender As Object, _
     ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Dim CmpCol As DevExpress.XtraGrid.Columns.GridColumn
        CmpCol = e.Column

        Select Case CmpCol.Name
            Case "ROW_NO"
                If e.ListSourceRowIndex >= 0 Then
                    e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
                Else
                    e.DisplayText = GridView1.RowCount.ToString & "."
                End If
        End Select
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        ' Asks for the next number (True) relative to the one on screen; an empty result leaves
        ' the form unchanged.
        Dim sFaktur As String = GetFakturFromNavigation(Trans.TKASMASUK, txtFaktur.Text, True)
        If sFaktur <> "" Then
            bDariNavigasi = True
            RefreshData(sFaktur)
            bDariNavigasi = False
        End If
    End Sub
    Private Sub cmdPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrev.Click
        ' Asks for the previous number (False) relative to the one on screen; an empty result
        ' leaves the form unchanged.
        Dim sFaktur As String = GetFakturFromNavigation(Trans.TKASMASUK, txtFaktur.Text, False)
        If sFaktur <> "" Then
            bDariNavigasi = True
            RefreshData(sFaktur)
            bDariNavigasi = False
        End If
    End Sub

    ''' <summary>
    ''' Prints the voucher with the FKas report filtered to this number. sKey and sIsi pair by
    ''' position: each report parameter name gets the MSYSTEM company value at the same index.
    ''' </summary>
    Private Sub SimpleButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton6.Click
        PanelCetak.Visible = False
        Dim sKey() As String = {"Judul", "NamaPerusahaan", "Alamat2", "Alamat2_2", "Telp2", "Fax2"}
        Dim sIsi() As String = {"BUKTI PEMASUKAN KAS", CType(GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", ""), Object).ToString, CType(GetFieldValue("MSYSTEM", "", "ALAMAT_PERUSAHAAN", ""), Object).ToString, CType(GetFieldValue("MSYSTEM", "", "ALAMAT_PERUSAHAAN2", ""), Object).ToString, CType(GetFieldValue("MSYSTEM", "", "TELP_PERUSAHAAN", ""), Object).ToString, CType(GetFieldValue("MSYSTEM", "", "FAX_PERUSAHAAN", ""), Object).ToString}
        ShowReportRibbon(Application.StartupPath & "\Report\FKas.repx", "[JFORM]=1 AND [NO_FAKTUR]='" & txtFaktur.Text & "'", sKey, sIsi, "Print Bukti Pemasukan Kas", True, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    ''' <summary>
    ''' Same report, filter and parameters as SimpleButton6; the two calls differ only in the sixth
    ''' argument, True there and False here.
    ''' </summary>
    Private Sub SimpleButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton5.Click
        PanelCetak.Visible = False
        Dim sKey() As String = {"Judul", "NamaPerusahaan", "Alamat2", "Alamat2_2", "Telp2", "Fax2"}
        Dim sIsi() As String = {"BUKTI PEMASUKAN KAS", CType(GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", ""), Object).ToString, CType(GetFieldValue("MSYSTEM", "", "ALAMAT_PERUSAHAAN", ""), Object).ToString, CType(GetFieldValue("MSYSTEM", "", "ALAMAT_PERUSAHAAN2", ""), Object).ToString, CType(GetFieldValue("MSYSTEM", "", "TELP_PERUSAHAAN", ""), Object).ToString, CType(GetFieldValue("MSYSTEM", "", "FAX_PERUSAHAAN", ""), Object).ToString}
        ShowReportRibbon(Application.StartupPath & "\Report\FKas.repx", "[JFORM]=1 AND [NO_FAKTUR]='" & txtFaktur.Text & "'", sKey, sIsi, "Print Bukti Pemasukan Kas", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub
End Class
