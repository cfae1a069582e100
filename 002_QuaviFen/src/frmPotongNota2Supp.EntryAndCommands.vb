' Keeps the header rows of TPOTONGNOTA1A, keyed by NO_FAKTUR and holding supplier, optional
' branch, date, reference and remark. The detail lines live in TPOTONGNOTA1B and are reached
' through the grid. Add takes a new number, and the Enter key then walks the fields from reference
' to date to supplier to branch. At the last of those fields the header is validated, written with
' an upsert, and focus moves into the grid. Button enabled states act as the form's mode flags: an
' enabled cmdSimpan means unsaved work, and an enabled cmdTambah means idle browsing. bEdit tells
' validation whether to measure back-dating from today or from the stored input date. Edit takes a
' record lock, and every exit path (save, cancel, close) calls UNLOCKED.
Imports DevExpress.XtraBars
Imports BELREVEX.CELLULAR
Imports BELREVEX
Imports BELREVEX.ModuleMain
Imports BELREVEX.CELLULAR.CETAK
Imports MySql.Data.MySqlClient

Partial Public Class frmPotongNota2Supp
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Doubles backslashes and single quotes so the value can sit inside a single-quoted MySQL
    ''' literal built by string concatenation. Nothing becomes an empty string, so callers never
    ''' concatenate a null.
    ''' </summary>
    Private Function EscapeSqlValue(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function
    ''' <summary>
    ''' Runs the checks in a fixed order and stops at the first failure, showing a message and
    ''' focusing the offending control. Any exception is shown and falls through to the function's
    ''' default of False, so the caller will not save.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            ' In trial mode the count of all headers is read first. Once it passes 1500, every
            ' save is refused, including edits of existing notes.
            If bTrial Then
                sSQL = "SELECT COUNT(NO_FAKTUR) AS JUMLAH FROM TPOTONGNOTA1A"
                Dim DS As New DataSet
                DS = GetDataSet("TPOTONGNOTA1A", sSQL)
                If CDbl(DS.Tables("TPOTONGNOTA1A").Rows(0).Item("JUMLAH")) > 1500 Then
                    MsgBox("Ini adalah program trial. Semua transaksi hanya dibatasi sampai 1500 transaksi saja.")
                    Return False
                End If
            End If

            If txtSupp.Text = "" Then
                MsgBox("Supplier tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtSupp.Focus()
                Return False
            End If

            ' This checks only that the supplier code exists in MSUPPLIER. Unlike the Enter
            ' handler on txtSupp, it does not require AKTIF=1.
            If bValidFieldValue("MSUPPLIER", "KODE='" & EscapeSqlValue(txtSupp.Text) & "'") = False Then
                MsgBox("Salah pengisian di kolom Supplier.", MsgBoxStyle.Information, "Pesan")
                txtSupp.Focus()
                Return False
            End If

            If bAdaToko = True Then
                If txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                    txtToko.Focus()
                    Return False
                End If

                ' The head-office code in sTokoPusat is accepted without a lookup, so it need not
                ' exist in MCABANG.
                If txtToko.Text <> sTokoPusat Then
                    If bValidFieldValue("MCABANG", "KODE='" & EscapeSqlValue(txtToko.Text) & "'") = False Then
                        MsgBox("Salah pengisian di kolom toko.", MsgBoxStyle.Information, "Pesan")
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

            ' MUNDUR_TGL sets how far back the date may go. Values 0 or below skip both checks
            ' below, so any past date is allowed.
            Dim iMundur As Integer
            iMundur = GetFieldValue("MSYSTEM", "", "MUNDUR_TGL", "")

            ' A setting of 1 becomes 0, meaning no back-dating. A new note dated today gives
            ' DateDiff 0 and passes, while yesterday gives 1 and fails. Because iMundur is now 0,
            ' the next block is skipped.
            If iMundur = 1 Then
                iMundur = iMundur - 1
                If bEdit = False Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Date.Now) > iMundur Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    ' When editing, the limit is measured from the stored TGL_INPUT of this note
                    ' rather than from today, so an old note can keep its original date range.
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TPOTONGNOTA1A", "NO_FAKTUR='" & EscapeSqlValue(txtFaktur.Text) & "'", "TGL_INPUT", ""))) > iMundur Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                End If
            End If

            ' A setting of N above 1 allows N-1 days back. For example, 3 becomes 2: a date two
            ' days ago gives DateDiff 2 and passes, while three days ago gives 3 and fails.
            If iMundur > 1 Then
                iMundur = iMundur - 1
                If bEdit = False Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Date.Now) > iMundur Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iMundur & "hari (H-" & iMundur & "), dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TPOTONGNOTA1A", "NO_FAKTUR='" & EscapeSqlValue(txtFaktur.Text) & "'", "TGL_INPUT", ""))) > iMundur Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iMundur & "hari (H-" & iMundur & "), dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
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
    ''' Writes the note header to TPOTONGNOTA1A: the first save inserts it with its creator and
    ''' input date, later saves update it with the editor. The lines are kept by the grid.
    ''' </summary>
    Private Sub SimpanData()
        Try
            ' The branch written is the typed code when branches are enabled, otherwise the
            ' session branch in sToko. On a duplicate key, USER_NAME and TGL_INPUT keep their
            ' first-insert values.
            ExecuteSQLParam("INSERT INTO TPOTONGNOTA1A(NO_FAKTUR,REF,CABANG,TGL,SUPP,KET,USER_NAME,TGL_INPUT) VALUES (@p0,@p1,@p2,@p3,@p4,@p5,@p6,NOW()) " &
                "ON DUPLICATE KEY UPDATE REF=@p1,CABANG=@p2,TGL=@p3,SUPP=@p4,KET=@p5,USER_EDIT=@p6", txtFaktur.Text, txtRef.Text, IIf(bAdaToko, txtToko.Text, sToko), dtTgl.DateTime, txtSupp.Text, txtKet.Text, sUserName)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Abandons the current entry or edit and returns the form to browse mode, releasing the record
    ''' lock. Confirmation is asked only while cmdSimpan is enabled, meaning unsaved changes.
    ''' </summary>
    Private Sub Batal()
        If cmdSimpan.Enabled = True Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah perubahan data ingin dibatalkan?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = vbYes Then
                UNLOCKED(eJTrans.PotongNota1, txtFaktur.Text)
                LockedControl(False)
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
                cmdPrev.Enabled = True
                cmdNext.Enabled = True
            Else
                ' Answering No leaves everything untouched, including Timer1, which keeps running.
                Exit Sub
            End If
        Else
            UNLOCKED(eJTrans.PotongNota1, txtFaktur.Text)
            LockedControl(False)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
            cmdPrev.Enabled = True
            cmdNext.Enabled = True
        End If

        Timer1.Enabled = False
        AutoRefresh.Visible = False
    End Sub
    ''' <summary>
    ''' Enter moves focus along the header fields in entry order.
    ''' </summary>
    Private Sub txtFaktur_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtRef.Focus()
        End If
    End Sub
    Private Sub txtRef_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRef.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Escape cancels from any header field except txtFaktur.
            dtTgl.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub
    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        ' F1 always opens the branch picker. The prompt's query lists NAMA, KODE, AL1, and the
        ' value copied back is sValues(1).
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.bukan_master, eJTrans.Master, "", "") = True Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.bukan_master, eJTrans.Master, "", "") = True Then
                    txtToko.Text = sValues(1)
                End If
            Else
                ' A filled branch on Enter is the final header step: the header is validated and
                ' saved, the grid is reloaded for this note, and focus lands on the grid's second
                ' visible column for line entry.
                If DataIsValid() = False Then
                    Exit Sub
                End If
                SimpanData()
                RefreshGrid(txtFaktur.Text, "")
                GridView1.RefreshData()
                grdGrid.Focus()
                GridView1.FocusedColumn = GridView1.VisibleColumns(1)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub
    Private Sub dtTgl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSupp.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        ElseIf e.KeyCode = Keys.Down Then
            ' Up and Down are marked handled so the date editor does not act on them while the
            ' user moves between fields.
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtSupp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupp.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter with an empty, unknown or inactive supplier code opens the picker, which shows
            ' active suppliers only, instead of moving on.
            If txtSupp.Text = "" Or bValidFieldValue("MSUPPLIER", "KODE='" & EscapeSqlValue(txtSupp.Text) & "' AND AKTIF=1") = False Then
                If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER WHERE AKTIF=1", "MSUPPLIER", {"Nama", "Kode", "Alamat"}, True, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.SUPPLIER, eJTrans.Master, "", "") = True Then
                    txtSupp.Text = sValues(1)
                End If
            Else
                ' With branches enabled the branch field is the next step. Otherwise the supplier
                ' is the last header field and the header is saved here, in the same sequence as
                ' the branch field.
                If bAdaToko = True Then
                    txtToko.Focus()
                Else
                    If DataIsValid() = False Then
                        Exit Sub
                    End If
                    SimpanData()
                    RefreshGrid(txtFaktur.Text, "")
                    GridView1.RefreshData()
                    grdGrid.Focus()
                    GridView1.FocusedColumn = GridView1.VisibleColumns(1)
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER WHERE AKTIF=1", "MSUPPLIER", {"Nama", "Kode", "Alamat"}, True, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.SUPPLIER, eJTrans.Master, "", "") = True Then
                txtSupp.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub
    Private Sub txtKet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKet.KeyDown
        ' Enter does nothing here so the remark can be typed freely. Keys pressed with Control are
        ' ignored by this handler.
        If e.Control = False Then
            If e.KeyCode = Keys.Enter Then
            ElseIf e.KeyCode = Keys.Escape Then
                Batal()
            End If
        End If
    End Sub
    Private Sub frmPotongNota2Supp_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        cmdTambah.Focus()
    End Sub
    ''' <summary>
    ''' Closing the form releases the lock on whatever note number is shown, even if this form did
    ''' not take one.
    ''' </summary>
    Private Sub frmPotongNota2Supp_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If txtFaktur.Text <> "" Then
            UNLOCKED(eJTrans.PotongNota1, txtFaktur.Text)
        End If
    End Sub
    ''' <summary>
    ''' The plain-key branches are tested first, so F3 to F12 act the same with or without Control
    ''' or Shift held.
    ''' </summary>
    Private Sub frmPotongNota2Supp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape first closes the print panel. If the form is idle it closes the form; otherwise,
        ' when printing is available, it cancels and disables printing.
        If e.KeyCode = Keys.Escape Then
            If PanelCetak.Visible = True Then
                PanelCetak.Visible = False
            ElseIf cmdTambah.Enabled = True Then
                Me.Close()
            ElseIf cmdCetak.Enabled = True Then
                Batal()
                cmdCetak.Enabled = False
            End If
        ElseIf e.KeyCode = Keys.F3 Then
            ' Search is offered only when the grid has more than one row, and an open panel can
            ' always be hidden. Hiding it clears the search text and reloads the full grid.
            If GridView1.RowCount > 1 Or panelSearch.Visible Then
                If panelSearch.Visible = False Then
                    panelSearch.Visible = True
                    txtSearch.Focus()
                Else
                    panelSearch.Visible = False
                    txtSearch.Text = ""
                    RefreshGrid(txtFaktur.Text, "")
                End If
            End If
        ElseIf e.KeyCode = Keys.F4 Then
            ' Each function key only clicks its button when the button is enabled, so shortcuts
            ' follow the same mode rules as the toolbar.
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
        ElseIf e.Control = True And e.KeyCode = Keys.I Then
            ' bDariForm is set before frmSN is called so the called code can tell it was opened
            ' from this form.
            bDariForm = True
            frmSN()
        ElseIf e.Control = True And e.KeyCode = Keys.E Then
            bDariForm = True
        ElseIf e.Control = True And e.KeyCode = Keys.Right Then
            If cmdNext.Enabled = True Then
                cmdNext.PerformClick()
            End If
        ElseIf e.Control = True And e.KeyCode = Keys.Left Then
            If cmdPrev.Enabled = True Then
                cmdPrev.PerformClick()
            End If
        ElseIf e.Shift = True And e.KeyCode = Keys.F1 Then
            ' Shift+F1 shows edit history only for a note that already exists in TPOTONGNOTA1A.
            If bValidFieldValue("TPOTONGNOTA1A", "NO_FAKTUR='" & EscapeSqlValue(txtFaktur.Text) & "'") = False Then Exit Sub
            ShowInfoUserEdit(eJTrans.PotongNota1, txtFaktur.Text)
        End If
    End Sub
    ''' <summary>
    ''' Starts in browse mode with printing disabled. The branch label and fields are shown only
    ''' when bAdaToko is set, which matches the branch checks in validation and saving.
    ''' </summary>
    Private Sub frmPotongNota2Supp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LockedControl(False)
        cmdTambah.Focus()
        SetIconToolbar()
        setTombol(True)
        cmdCetak.Enabled = False
        lblCetak.Text = ""
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        If bAdaToko = True Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
    End Sub
    Private Sub frmPotongNota2Supp_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Sizes follow the form. For example, a form 800 high gives a grid 495 high.
        PanelControl1.Width = Me.Width - 20
        PanelControl1.Height = Me.Height - PanelControl2.Height - 20
        grdGrid.Height = Me.Height - 305
    End Sub
    Private Sub cmdTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        ' Permission key "RS3" with the add action is checked before any state changes.
        If cekPermission(iLevelUser, "RS3", eTipeProses.Tambah, "") = False Then Exit Sub

        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdCetak.Enabled = False

        cmdPrev.Enabled = False
        cmdNext.Enabled = False
        LockedControl(True)
        ClearForm()
        bEdit = False
        ' The date is set before GetAutoNumber because the new number is generated from it.
        dtTgl.DateTime = Now
        ' lblCetak holds the print count, which starts at "0" for a new note.
        lblCetak.Text = "0"

        txtFaktur.Text = GetAutoNumber(eJTrans.PotongNota1, dtTgl.DateTime, "").ToString

        txtRef.Focus()
        ' Timer1 runs only while entering or editing. Save and Batal switch it off.
        Timer1.Enabled = True
    End Sub
    Private Sub cmdBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        setTombol(True)
        ClearForm()
        cmdTambah.Focus()
    End Sub
    Private Sub cmdKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        ' Asks before closing only while unsaved changes exist. The lock itself is released in
        ' FormClosing.
        If cmdSimpan.Enabled = True Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah anda tetap ingin menutup form ini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = vbYes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub
    Private Sub cmdUbah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUbah.Click
        ' LockTransaksi returning True means the note's date falls in a closed period, so editing
        ' stops before the permission check.
        If LockTransaksi(6, txtFaktur.Text, dtTgl.DateTime, True, False) = True Then Exit Sub
        If cekPermission(iLevelUser, "RS3", eTipeProses.Ubah, "") = False Then Exit Sub

        Dim DS As New DataSet
        Dim sPembayaran As String = ""
        ' Editing is refused when any payment line in TPEMBAYARANB refers to this note through
        ' FAKTUR_POT_NOTA. Each voucher and its date, as dd/MM/yyyy, are listed in the message.
        DS = GetDataSet("TPEMBAYARANB", "SELECT A.VOUCHER,A.TGL FROM TPEMBAYARANA A INNER JOIN TPEMBAYARANB B ON A.VOUCHER=B.VOUCHER WHERE B.FAKTUR_POT_NOTA='" & EscapeSqlValue(txtFaktur.Text) & "' GROUP BY VOUCHER,TGL")
        If DS.Tables("TPEMBAYARANB").Rows.Count > 0 Then
            For i = 0 To DS.Tables("TPEMBAYARANB").Rows.Count - 1
                sPembayaran = sPembayaran & "VOUCHER : " & DS.Tables("TPEMBAYARANB").Rows(i).Item("VOUCHER").ToString & " ,TGL : " & Format(CDate(DS.Tables("TPEMBAYARANB").Rows(i).Item("TGL").ToString), "dd/MM/yyyy").ToString & " " & vbCrLf
            Next
            MsgBox("'" & txtFaktur.Text & "' tidak bisa di ubah karena sudah dipakai dipembayaran." & vbCrLf & sPembayaran, MsgBoxStyle.Information, "Pesan")
            Exit Sub
        Else
            ' If another session holds the lock, the edit is abandoned. Otherwise this session
            ' takes the lock, which Save, Batal or closing the form must release.
            If bFakturLocked(eJTrans.PotongNota1, txtFaktur.Text) = False Then
                LOCKED(eJTrans.PotongNota1, txtFaktur.Text)
            Else
                Exit Sub
            End If

            setTombol(False)
            bEdit = True
            cmdCetak.Enabled = False
            cmdUbah.Enabled = False
            cmdHapus.Enabled = False
            cmdTabel.Enabled = False
            cmdPrev.Enabled = False
            cmdNext.Enabled = False

            LockedControl(True)
            ' The branch stays fixed while editing, so only the date and later fields can change.
            txtToko.Enabled = False
            dtTgl.Focus()
            Timer1.Enabled = True

            If iLevelUser.ToUpper <> "ADMIN" Then
            End If
            ' Stamps the current user into LAST_USER_PRINT and the current time into LOE as soon
            ' as editing starts, before anything is saved.
            ExecuteSQL("UPDATE TPOTONGNOTA1A SET LAST_USER_PRINT='" & EscapeSqlValue(sUserName) & "',LOE='" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "' WHERE NO_FAKTUR='" & EscapeSqlValue(txtFaktur.Text) & "'") 'Update last
        End If
    End Sub
    ''' <summary>
    ''' Saves in the order validate, write, unlock, reload. The reload through RefreshData shows the
    ''' stored values, and the buttons return to browse mode with printing enabled.
    ''' </summary>
    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        If DataIsValid() = False Then
            Exit Sub
        End If
        SimpanData()
        UNLOCKED(eJTrans.PotongNota1, txtFaktur.Text)
        RefreshData(txtFaktur.Text)

        cmdSimpan.Enabled = False
        cmdCetak.Enabled = True
        cmdTambah.Enabled = True
        cmdTabel.Enabled = True
        cmdHapus.Enabled = True

        cmdPrev.Enabled = True
        cmdNext.Enabled = True
        LockedControl(False)
        cmdCetak.Focus()

        Timer1.Enabled = False
        AutoRefresh.Visible = False
    End Sub
    Private Sub cmdTabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTabel.Click
        ' The LEFT JOIN keeps notes whose supplier is missing, with an empty name. USER_EDIT falls
        ' back to USER_NAME for notes never edited.
        sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TPOTONGNOTA1A A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE "
        ' The list is sorted newest number first. On a pick, the note number in sValues(0) is
        ' loaded and printing becomes available.
        If ShowPrompt("Prompt Potong Nota Supplier", sSQL, "TPOTONGNOTA1A", {"No. Faktur", "Ref", "Tanggal", "Supplier", "Cetak", "User", "User Edit"}, True, {"BUKTI DESC"}, {150, 100, 100, 200, 60, 150, 150}, {True, True, True, True, True, True, True}, enumMaster.bukan_master, eJTrans.PotongNota1, "", "") = True Then
            RefreshData(sValues(0))
            cmdCetak.Enabled = True
            cmdTambah.Focus()
        End If
    End Sub
    Private Sub cmdHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHapus.Click
        ' Uses the same closed-period, permission and payment checks as editing, in the same
        ' order.
        If LockTransaksi(6, txtFaktur.Text, dtTgl.DateTime, True, False) = True Then Exit Sub

        If cekPermission(iLevelUser, "RS3", eTipeProses.Hapus, "") = False Then Exit Sub

        Dim DS As New DataSet
        Dim sPembayaran As String = ""
        ' Deletion is refused when TPEMBAYARANB lines use this note through FAKTUR_POT_NOTA. Each
        ' voucher is listed with its date.
        DS = GetDataSetParam("TPEMBAYARANB", "SELECT A.VOUCHER,A.TGL FROM TPEMBAYARANA A INNER JOIN TPEMBAYARANB B ON A.VOUCHER=B.VOUCHER WHERE B.FAKTUR_POT_NOTA=@p0 GROUP BY A.VOUCHER,A.TGL", txtFaktur.Text)
        If DS.Tables("TPEMBAYARANB").Rows.Count > 0 Then
            For i = 0 To DS.Tables("TPEMBAYARANB").Rows.Count - 1
                sPembayaran = sPembayaran & "VOUCHER : " & DS.Tables("TPEMBAYARANB").Rows(i).Item("VOUCHER").ToString & " ,TGL : " & Format(CDate(DS.Tables("TPEMBAYARANB").Rows(i).Item("TGL").ToString), "dd/MM/yyyy").ToString & " " & vbCrLf
            Next
            MsgBox("Transaksi '" & txtFaktur.Text & "' tidak bisa di hapus karena sudah ada pembayaran." & vbCrLf & sPembayaran, MsgBoxStyle.Information, "Pesan")
            Exit Sub
        Else
            ' A note locked by another session cannot be deleted. No lock is taken here, because
            ' the delete runs immediately after confirmation.
            If bFakturLocked(eJTrans.PotongNota1, txtFaktur.Text) = True Then Exit Sub
            If MsgBox("No Nota '" & txtFaktur.Text & "' akan di hapus?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = vbYes Then
                ' Only the header is deleted, so the delete is refused while any TPOTONGNOTA1B
                ' line for this number remains. Those lines must be removed first.
                If bValidFieldValue("TPOTONGNOTA1B", "NO_FAKTUR='" & EscapeSqlValue(txtFaktur.Text) & "'") Then
                    MsgBox("Hapus Barang dahulu.", MsgBoxStyle.Information, "Pesan")
                    Exit Sub
                End If

                sSQL = "DELETE FROM TPOTONGNOTA1A WHERE NO_FAKTUR='" & EscapeSqlValue(txtFaktur.Text) & "'"
                ExecuteSQL(sSQL)   'Hapus

                LockedControl(False)
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
            End If
        End If
    End Sub
End Class
