' Holds the form logic of a service-return entry screen. Field-level key handlers move focus
' through the header fields (ref, branch, date, customer, user) and open lookup prompts, and the
' last header field saves the header and hands focus to the detail grid. Toolbar buttons and their
' function-key shortcuts switch the form between idle and editing states through setTombol and
' LockedControl. A record lock on the invoice number is taken when editing starts and released on
' save, cancel or close. DataIsValid is the single gate in front of every SimpanData call, and
' HitungTotal recomputes the net amount from the saved detail rows.
Imports BELREVEX

Partial Public Class frmPengembalianService
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Checks the header fields in a fixed order and stops at the first failure, after showing a
    ''' message and focusing the offending control. Any exception is shown and falls through without
    ''' a Return, so the function yields the Boolean default False.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            If dtTgl.Text = "" Then
                MsgBox("Tanggal tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                dtTgl.Focus()
                Return False
            End If

            If txtPelanggan.Text = "" Then
                MsgBox("Ke Pelanggan tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtPelanggan.Focus()
                Return False
            End If

            ' The customer code must exist in MPELANGGAN. An empty code is already rejected above,
            ' so this lookup only runs on non-empty input.
            If Not bValidFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPelanggan.Text) & "'") Then
                MsgBox("Salah pengisian di kolom Ke Pelanggan.", MsgBoxStyle.Information, "Pesan")
                txtPelanggan.Focus()
                Return False
            End If

            If txtUser.Text = "" Then
                MsgBox("USer tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtUser.Focus()
                Return False
            End If

            If Not bValidFieldValue("MKARYAWAN", "KODE='" & EscapeSql(txtUser.Text) & "'") Then
                MsgBox("Salah pengisian di kolom User.", MsgBoxStyle.Information, "Pesan")
                txtUser.Focus()
                Return False
            End If

            ' The branch is checked only when bAdaToko is on. The sTokoPusat code skips the
            ' MCABANG lookup, so that value passes without a matching row.
            If bAdaToko = True Then
                If txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                    txtToko.Focus()
                    Return False
                ElseIf txtToko.Text <> sTokoPusat Then
                    If Not bValidFieldValue("MCABANG", "KODE='" & EscapeSql(txtToko.Text) & "'") Then
                        MsgBox("Salah pengisian di kolom cabang.", MsgBoxStyle.Information, "Pesan")
                        txtToko.Focus()
                        Return False
                    End If
                End If
            End If

            ' Future dates are rejected before the backdating rules below are applied.
            If dtTgl.DateTime > Now Then
                MsgBox("Invalid Periode. Tanggal tidak bisa lebih besar dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                dtTgl.Focus()
                Return False
            End If

            ' MUNDUR_TGL sets how far back the date may go. Below it is reduced by one to give the
            ' allowed day difference. For example, a setting of 3 becomes 2, so a date two days
            ' back passes and three days back fails. A setting of 1 becomes 0, so only today
            ' passes. Values of 0 or less skip both blocks, and the date is not limited backwards.
            Dim iMundur As Integer = CType(GetFieldValue("MSYSTEM", "", "MUNDUR_TGL", ""), Integer)

            If iMundur = 1 Then
                ' After this decrement iMundur is 0, so the "> 1" block below cannot also run for
                ' the same setting.
                iMundur = iMundur - 1
                ' New records are measured against today. Edited records are measured against the
                ' TGL_INPUT stored for this invoice, so an old invoice can keep its original date.
                If bEdit = False Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Date.Now) > iMundur Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CType(GetFieldValue("TPENGEMBALIANSERVICEA", "NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'", "TGL_INPUT", ""), Date)) > iMundur Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                End If

            End If

            ' Reached only for settings of 2 or more. A setting of 2 becomes 1 and allows one day
            ' back.
            If iMundur > 1 Then
                iMundur = iMundur - 1
                If bEdit = False Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Date.Now) > iMundur Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iMundur & "hari (H-" & iMundur & "), dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CType(GetFieldValue("TPENGEMBALIANSERVICEA", "NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'", "TGL_INPUT", ""), Date)) > iMundur Then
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
    ''' Cancels the current entry. When Simpan is still enabled (unsaved work), the user must
    ''' confirm with Yes, otherwise nothing changes. Both paths release the invoice lock, return the
    ''' form to idle and re-enable record navigation.
    ''' </summary>
    Private Sub Batal()
        If cmdSimpan.Enabled = True Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah perubahan data ingin dibatalkan?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                UNLOCKED(eJTrans.PengembalianService, txtFaktur.Text)
                LockedControl(False)
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
                cmdPrev.Enabled = True
                cmdNext.Enabled = True
            End If
        Else
            UNLOCKED(eJTrans.PengembalianService, txtFaktur.Text)
            LockedControl(False)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
            cmdPrev.Enabled = True
            cmdNext.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Sums HARGA over the saved detail rows of this invoice. The result is net = subtotal -
    ''' discount + (freight + VAT + other). Example: details 500000, disc 20000, ongkos 10000, ppn
    ''' 5000, lain2 0 give 495000. The aggregate always returns one row, and IFNULL turns "no
    ''' details" into 0, so Rows(0) is safe to read.
    ''' </summary>
    Public Sub HitungTotal()
        Dim dTS As New DataSet
        dTS = GetDataSet("TPENGEMBALIANSERVICEB", "SELECT IFNULL(SUM(HARGA),0) AS TOTAL FROM TPENGEMBALIANSERVICEB WHERE NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'")
        Dim sSubTotal As Double = CType(dTS.Tables("TPENGEMBALIANSERVICEB").Rows(0).Item("TOTAL"), Double)

        txtNetto.Value = CType(sSubTotal - txtDisc.Value +
                                                (txtOngkos.Value +
                                                txtPpn.Value +
                                                txtLain2.Value), Decimal)
    End Sub
    ''' <summary>
    ''' Enter skips the branch field when bAdaToko is off, because that field is hidden then (see
    ''' the Load handler).
    ''' </summary>
    Private Sub txtRef_KeyDown(sender As Object, e As KeyEventArgs) Handles txtRef.KeyDown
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

    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1 always opens the branch lookup. The query lists KODE second, and sValues(1) is
            ' copied into the field.
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtToko.Text = sValues(1)
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter opens the lookup only for an empty field. Any typed value moves on, and it is
            ' checked later by DataIsValid.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtToko.Text = sValues(1)
            Else
                dtTgl.Focus()
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub dtTgl_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl.KeyDown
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

    Private Sub txtPelanggan_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.SUPPLIER, eJTrans.Master, "", "") Then txtPelanggan.Text = sValues(1)
    End Sub

    ''' <summary>
    ''' Keeps the read-only name label in sync with each change to the code, including changes made
    ''' by the lookup prompt. An unknown code yields the empty default.
    ''' </summary>
    Private Sub txtPelanggan_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan.EditValueChanged
        txtNamaPelanggan.Text = GetFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPelanggan.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtPelanggan_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter reopens the lookup when the code is empty or not found, so focus advances to
            ' User only with a known customer.
            If txtPelanggan.Text = "" Or Not bValidFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPelanggan.Text) & "'") Then
                If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.SUPPLIER, eJTrans.Master, "", "") Then txtPelanggan.Text = sValues(1)
            Else
                txtUser.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.SUPPLIER, eJTrans.Master, "", "") Then txtPelanggan.Text = sValues(1)
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtUser_KeyDown(sender As Object, e As KeyEventArgs) Handles txtUser.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Same rule as the customer field: an invalid or empty user reopens the lookup instead
            ' of saving.
            If txtUser.Text = "" Or Not bValidFieldValue("MKARYAWAN", "KODE='" & EscapeSql(txtUser.Text) & "'") Then
                If ShowPrompt("Prompt User", "SELECT NAMA,KODE FROM MKARYAWAN", "MKARYAWAN", New String() {"Nama", "Kode"}, True, New String() {}, New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtUser.Text = sValues(1)
            Else
                ' Enter on a valid user saves the header. This lets details be entered in the
                ' grid, which is refreshed for this invoice, and focus moves to the second visible
                ' column. The grid therefore needs at least two visible columns.
                If Not DataIsValid() Then Exit Sub
                SimpanData()
                RefreshGrid(txtFaktur.Text)
                GridView1.RefreshData()
                grdGrid.Focus()
                GridView1.FocusedColumn = GridView1.VisibleColumns(1)
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt User", "SELECT NAMA,KODE FROM MKARYAWAN", "MKARYAWAN", New String() {"Nama", "Kode"}, True, New String() {}, New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtUser.Text = sValues(1)
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtUser_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtUser.ButtonClick
        If ShowPrompt("Prompt User", "SELECT NAMA,KODE FROM MKARYAWAN", "MKARYAWAN", New String() {"Nama", "Kode"}, True, New String() {}, New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtUser.Text = sValues(1)
    End Sub

    Private Sub txtUser_EditValueChanged(sender As Object, e As EventArgs) Handles txtUser.EditValueChanged
        txtNamaUser.Text = GetFieldValue("MKARYAWAN", "KODE='" & EscapeSql(txtUser.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Only plain keys are handled. With Ctrl held, Enter and Escape are ignored here.
    ''' </summary>
    Private Sub txtKet_KeyDown(sender As Object, e As KeyEventArgs)
        If e.Control = False Then
            If e.KeyCode = Keys.Enter Then

            ElseIf e.KeyCode = Keys.Escape Then
                Batal()
            End If
        End If
    End Sub

    Private Sub frmPengembalianService_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        cmdTambah.Focus()
    End Sub

    ''' <summary>
    ''' Releases the invoice lock on every close path, including closing while an edit is still
    ''' open.
    ''' </summary>
    Private Sub frmPengembalianService_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        UNLOCKED(eJTrans.PengembalianService, txtFaktur.Text)
    End Sub

    ''' <summary>
    ''' Escape has a priority order: first close the print panel, then close the form if it is idle
    ''' (Tambah enabled), then cancel after a save while Cetak is enabled. Function keys click a
    ''' toolbar button only if it is enabled, so shortcuts follow the same state as the mouse.
    ''' </summary>
    Private Sub frmPengembalianService_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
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
        End If
    End Sub

    ''' <summary>
    ''' Starts in idle state with printing off. The branch controls are hidden unless bAdaToko is
    ''' on, which matches the skip in txtRef_KeyDown and the check in DataIsValid.
    ''' </summary>
    Private Sub frmPengembalianService_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LockedControl(False)
        cmdTambah.Focus()
        SetIconToolbar()
        setTombol(True)
        cmdCetak.Enabled = False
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
    ''' Starts a new record. bEdit = False makes DataIsValid measure backdating from today. The
    ''' invoice number comes from GetAutoNumber using today's date, so dtTgl must be set before that
    ''' call.
    ''' </summary>
    Private Sub cmdTambah_Click(sender As Object, e As EventArgs) Handles cmdTambah.Click
        If cekPermission(iLevelUser, "TS7", eTipeProses.Tambah, "") = False Then Exit Sub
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
        dtTgl.DateTime = Date.Now
        ' Resets the print counter label for the new record.
        lblCetak.Text = "0"
        txtFaktur.Text = GetAutoNumber(eJTrans.PengembalianService, dtTgl.DateTime, "").ToString
        txtRef.Focus()
    End Sub

    ''' <summary>
    ''' Resets buttons and fields, and leaves the invoice lock untouched.
    ''' </summary>
    Private Sub cmdBatal_Click(sender As Object, e As EventArgs)
        setTombol(True)
        ClearForm()
        cmdTambah.Focus()
    End Sub

    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        If cmdSimpan.Enabled = True Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah anda tetap ingin menutup form ini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Editing is refused when LockTransaksi returns True, when permission is missing, or when
    ''' another session already holds the invoice lock. Otherwise this session takes the lock, which
    ''' is later released by Simpan, Batal or FormClosing.
    ''' </summary>
    Private Sub cmdUbah_Click(sender As Object, e As EventArgs) Handles cmdUbah.Click
        If LockTransaksi(8, txtFaktur.Text, dtTgl.DateTime, True, False) = True Then Exit Sub
        If cekPermission(iLevelUser, "TS7", eTipeProses.Ubah, "") = False Then Exit Sub
        If bFakturLocked(eJTrans.PengembalianService, txtFaktur.Text) = False Then
            LOCKED(eJTrans.PengembalianService, txtFaktur.Text)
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
        ' The branch cannot be changed on an existing record. Only new records enable it.
        txtToko.Enabled = False
        dtTgl.Focus()
    End Sub

    ''' <summary>
    ''' The total is recomputed before validation and saving, so the stored netto reflects the
    ''' current detail rows and charges.
    ''' </summary>
    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        HitungTotal()
        If Not DataIsValid() Then Exit Sub
        SimpanData()
        UNLOCKED(eJTrans.PengembalianService, txtFaktur.Text)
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

    Private Sub cmdTabel_Click(sender As Object, e As EventArgs) Handles cmdTabel.Click
        ' With bMultiToko on and bAdaToko off, the list is limited to the current branch sToko. In
        ' every other case all invoices are listed.
        If bMultiToko Then
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.NETTO,A.ICETAK FROM TPENGEMBALIANSERVICEA A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko, "", "WHERE A.CABANG='" & sToko & "' ")
        Else
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.NETTO,A.ICETAK FROM TPENGEMBALIANSERVICEA A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE "
        End If
        If ShowPrompt("Prompt Pengembalian Service", sSQL, "TPENGEMBALIANSERVICEA",
                         New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto", "Cetak"},
                         IIf(bAdaToko = True, False, True),
                         New String() {"BUKTI DESC"},
                         New Integer() {150, 200, 100, 200, 100, 60},
                         New Boolean() {True, True, True, True, True, True},
                         enumMaster.BUKAN_MASTER, eJTrans.PengembalianService, "", "") Then
            ' sValues(0) is taken from the BUKTI column, the first in the query, and is used to
            ' load that invoice.
            RefreshData(sValues(0))
            cmdCetak.Enabled = True
            cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdHapus_Click(sender As Object, e As EventArgs) Handles cmdHapus.Click
        If LockTransaksi(8, txtFaktur.Text, dtTgl.DateTime, True, False) = True Then Exit Sub
        If cekPermission(iLevelUser, "TS7", eTipeProses.Hapus, "") = False Then Exit Sub
        ' Deletion is refused while any detail row still exists for the invoice. Only the header
        ' row is deleted here.
        If bValidFieldValue("TPENGEMBALIANSERVICEB", "NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'") Then
            MsgBox("Hapus Detil Sevice dahulu.", MsgBoxStyle.Information, "Pesan")
            Exit Sub
        End If

        sSQL = "DELETE FROM TPENGEMBALIANSERVICEA WHERE NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'"
        ExecuteSQL(sSQL)
        LockedControl(False)
        setTombol(True)
        ClearForm()
        cmdTambah.Focus()
    End Sub

    Private Sub cmdCetak_Click(sender As Object, e As EventArgs) Handles cmdCetak.Click
        If cekPermission(iLevelUser, "TS7", eTipeProses.Cetak, "") = False Then Exit Sub
        ' Printing needs at least one detail row in the grid.
        If GridView1.RowCount < 1 Then
            MsgBox("Tidak ada detil yang bisa di cetak.", MsgBoxStyle.Information, "Message")
            Exit Sub
        End If
        panelMedia.Visible = True
        ' Centres the print panel on the form. For example, with a form width of 800 and a panel
        ' width of 300, the panel's X position is 400 - 150 = 250.
        PanelCetak.Location = New Point((Me.Width / 2) - (PanelCetak.Width / 2), (Me.Height / 2) - (PanelCetak.Height / 2))
        PanelCetak.Visible = True
        SimpleButton2.Focus()
    End Sub

    ''' <summary>
    ''' Prepares a value for a single-quoted SQL literal. Backslashes are doubled, and then quotes
    ''' are doubled. For example, O'Ney\ becomes O''Ney\\, so in dialects that treat backslash as an
    ''' escape, a trailing backslash cannot consume the closing quote.
    ''' </summary>
    Private Shared Function EscapeSql(ByVal sValue As String) As String
        Return Replace(Replace(sValue, "\", "\\"), "'", "''")
    End Function

End Class
