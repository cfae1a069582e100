' Runs the header fields and toolbar of the service-return entry form: Enter-key navigation from
' field to field, lookup prompts for branch, supplier and technician codes, header validation, the
' netto total, and the add, edit, save, cancel and browse buttons. Add and edit both call
' setTombol(False) and LockedControl(True), while save and cancel go back through
' LockedControl(False). The bEdit flag set by the add and edit buttons decides whether DataIsValid
' measures back-dating from today or from the stored TGL_INPUT. The number in txtFaktur is the key
' passed to LOCKED and UNLOCKED, to the detail-total query and to the header lookups.
Imports DevExpress.XtraEditors.Controls
Imports BELREVEX.CELLULAR
Partial Public Class frmKembaliService
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Prepares a value for use inside a single-quoted SQL literal by doubling backslashes and
    ''' single quotes, so O'Neil becomes O''Neil; Nothing becomes an empty string, so callers need
    ''' no null check.
    ''' </summary>
    Private Shared Function EscapeSql(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Checks the header fields in a fixed order and stops at the first failure, showing a message
    ''' and putting focus on the offending field. If an exception is caught, the function ends
    ''' without a Return, so it yields False and the caller does not save.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            If dtTgl.Text = "" Then
                MsgBox("Tanggal tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                dtTgl.Focus()
                Return False
            End If
            If txtSupp.Text = "" Then
                MsgBox("Diterima dari tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtSupp.Focus()
                Return False
            End If
            ' A non-empty supplier code must also exist in MSUPPLIER, so text typed without using
            ' the prompt is still checked.
            If Not bValidFieldValue("MSUPPLIER", "KODE='" & EscapeSql(txtSupp.Text) & "'") Then
                MsgBox("Salah pengisian di kolom Diterima dari.", MsgBoxStyle.Information, "Pesan")
                txtSupp.Focus()
                Return False
            End If
            If txtTeknisi.Text = "" Then
                MsgBox("Oleh tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtTeknisi.Focus()
                Return False
            End If
            If Not bValidFieldValue("MKARYAWAN", "KODE='" & EscapeSql(txtTeknisi.Text) & "'") Then
                MsgBox("Salah pengisian di kolom Oleh.", MsgBoxStyle.Information, "Pesan")
                txtTeknisi.Focus()
                Return False
            End If
            ' The branch field is only checked when branches are in use; the head-office code in
            ' sTokoPusat skips the MCABANG lookup.
            If bAdaToko Then
                If txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                    txtToko.Focus()
                    Return False
                End If
                'jika bukan toko utama
                If txtToko.Text <> sTokoPusat Then
                    If Not bValidFieldValue("MCABANG", "KODE='" & EscapeSql(txtToko.Text) & "'") Then
                        MsgBox("Salah pengisian di kolom cabang.", MsgBoxStyle.Information, "Pesan")
                        txtToko.Focus()
                        Return False
                    End If
                End If
            End If
            ' Future dates are rejected here, before any back-dating rule is applied.
            If dtTgl.DateTime > Now Then
                MsgBox("Invalid Periode. Tanggal tidak bisa lebih besar dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                dtTgl.Focus()
                Return False
            End If
            'cek jika ada permintaan modul ini boleh transaksi dgn tanggal mundur
            'diisikan oleh system, harus satu hari terlebih dahulu minta izin
            Dim jmlHariMundur As Integer = CInt(GetFieldValue("MSYSTEM", "", "MUNDUR_TGL", ""))
            ' A setting of 1 drops to 0, so any date before today's calendar date fails, because
            ' DateDiff by day counts date boundaries crossed and not full 24-hour spans.
            If jmlHariMundur = 1 Then
                jmlHariMundur = jmlHariMundur - 1
                If Not bEdit Then
                    'tambah
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Now) > jmlHariMundur Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    'edit
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, GetFieldValue("TKEMBALISERVICEA", "NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'", "TGL_INPUT", "")) > jmlHariMundur Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                End If
            End If

            'jika diberikan parameter hari sEkarang-param(hari) misal 5 hari
            ' maka tanggal bisa ditransaksi is Invalid period
            If jmlHariMundur > 1 Then
                jmlHariMundur = jmlHariMundur - 1
                If Not bEdit Then
                    'tambah
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Now) > jmlHariMundur Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & jmlHariMundur & "hari (H-" & jmlHariMundur & "), dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    'edit
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, GetFieldValue("TKEMBALISERVICEA", "NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'", "TGL_INPUT", "")) > jmlHariMundur Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & jmlHariMundur & "hari (H-" & jmlHariMundur & "), dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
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
    ''' Cancels the current entry. A confirmation is asked only while Save is enabled, meaning there
    ''' is unsaved input; otherwise the form resets straight away. Both branches do the same reset
    ''' steps.
    ''' </summary>
    Private Sub Batal()
        If cmdSimpan.Enabled Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah perubahan data ingin dibatalkan?", _
                      MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                'kalau tambah baru butuh unlock
                'jika edit data lama tdk perlu lock krn tdk save juga tidak apa2
                'cuma mungkin jk dicetak ada perbedaan harga dgn yg di database (lht nilai netto di db jk diubah, ada beda gk hrg ats layar dgn di db?)
                UNLOCKED(eJTrans.ServiceKembali, txtFaktur.Text)
                LockedControl(False)
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
                cmdPrev.Enabled = True
                cmdNext.Enabled = True
            End If
        Else
            ' UNLOCKED receives txtFaktur.Text before ClearForm runs, so it gets the number that
            ' was on screen when cancelling.
            UNLOCKED(eJTrans.ServiceKembali, txtFaktur.Text)
            LockedControl(False)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
            cmdPrev.Enabled = True
            cmdNext.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Recomputes netto from the detail rows already stored for this invoice, so the result is only
    ''' as current as the last detail save. IFNULL makes an invoice with no detail rows total 0
    ''' instead of NULL. Example: BIAYA sum 100000, discount 5000, ongkos 2000, PPN 10000, lain-lain
    ''' 0 gives 107000.
    ''' </summary>
    Sub HitungTotal()
        Dim ds As New DataSet()
        ds = GetDataSet("TKEMBALISERVICEB", "SELECT IFNULL(SUM(BIAYA),0) AS TOTAL FROM TKEMBALISERVICEB WHERE NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'")
        Dim totale As Double = CDbl(ds.Tables("TKEMBALISERVICEB").Rows(0)("TOTAL"))
        txtNetto.Value = totale - CDbl(txtDisc.Value) + CDbl(txtOngkos.Value + txtPpn.Value + txtLain2.Value)
    End Sub
    Private Sub txtNO_FAKTUR_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtRef.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Enter skips the branch field when branches are not in use and goes straight to the date.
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
    ''' F1 always opens the branch prompt; Enter opens it only when the field is empty, and
    ''' otherwise moves on without checking the code, which is left to DataIsValid.
    ''' </summary>
    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            'prompt bod 
            'cari di mana2 pakai ini: "Prompt Cabang", sQuery(UNTUK MASTER CABANG = NAMA,KODE,AL1)
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                      New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                          New Integer() {200, 100, 200}, _
                          New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                ' The prompt query lists NAMA, KODE, AL1, so index 1 of sValues is the KODE column
                ' position.
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                          New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                              New Integer() {200, 100, 200}, _
                              New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                dtTgl.Focus()
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub
    Private Sub dtTgl_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then

            txtTerm.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        ElseIf e.KeyCode = Keys.Down Then
            ' The Up and Down arrows are marked handled so the date editor does not act on them.
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtTerm_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTerm.KeyDown
        If e.KeyCode = Keys.Enter Then

            txtSupp.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub
    Private Sub txtSupp_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtSupp.ButtonClick

        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", _
                 New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                     New Integer() {250, 100, 230}, _
                     New Boolean() {True, True, True}, enumMaster.SUPPLIER, eJTrans.Master, "", "") Then
            'kode tampil, nama spt tampil di form (pencarian dng query)
            txtSupp.Text = sValues(1)
            ' Picking a supplier also loads that supplier's TERM into the term field.
            txtTerm.Value = CInt(GetFieldValue("MSUPPLIER", "KODE='" & EscapeSql(txtSupp.Text) & "'", "TERM", ""))

        End If
    End Sub
    ''' <summary>
    ''' Keeps the supplier name and term in step with whatever code is in the field; a code that
    ''' finds no name sets the term back to 0.
    ''' </summary>
    Private Sub txtSupp_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp.EditValueChanged

        txtNamaSupp.Text = GetFieldValue("MSUPPLIER", "KODE='" & EscapeSql(txtSupp.Text) & "'", "NAMA", "").ToString
        If txtNamaSupp.Text <> "" Then
            txtTerm.Value = CInt(GetFieldValue("MSUPPLIER", "KODE='" & EscapeSql(txtSupp.Text) & "'", "TERM", ""))

        Else
            txtTerm.Value = 0
        End If
    End Sub
    Private Sub txtSupp_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter opens the prompt when the code is blank or not found in MSUPPLIER, and only
            ' moves on to the technician field when the code is valid.
            If txtSupp.Text = "" Or Not bValidFieldValue("MSUPPLIER", "KODE='" & EscapeSql(txtSupp.Text) & "'") Then
                If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", _
                         New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                             New Integer() {250, 100, 230}, _
                             New Boolean() {True, True, True}, enumMaster.SUPPLIER, eJTrans.Master, "", "") Then
                    'kode tampil, nama spt tampil di form (pencarian dng query)
                    txtSupp.Text = sValues(1)
                    txtTerm.Value = CInt(GetFieldValue("MSUPPLIER", "KODE='" & EscapeSql(txtSupp.Text) & "'", "TERM", ""))
                End If
            Else
                txtTeknisi.Focus()
            End If

        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", _
                         New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                             New Integer() {250, 100, 230}, _
                             New Boolean() {True, True, True}, enumMaster.SUPPLIER, eJTrans.Master, "", "") Then
                'kode tampil, nama spt tampil di form (pencarian dng query)
                txtSupp.Text = sValues(1)
                txtTerm.Value = CInt(GetFieldValue("MSUPPLIER", "KODE='" & EscapeSql(txtSupp.Text) & "'", "TERM", ""))
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtTeknisi_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtTeknisi.ButtonClick


        ' The technician is picked from MKARYAWAN; index 1 of sValues lines up with KODE in the
        ' NAMA, KODE query.
        If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE FROM MKARYAWAN", "MKARYAWAN", _
             New String() {"Nama", "Kode"}, False, New String() {"NAMA"}, _
                 New Integer() {250, 100}, _
                 New Boolean() {True, True}, enumMaster.SALESMAN, eJTrans.Master, "", "") Then
            'kode tampil, nama spt tampil di form (pencarian dng query)
            txtTeknisi.Text = sValues(1)
        End If
    End Sub
    Private Sub txtTeknisi_EditValueChanged(sender As Object, e As EventArgs) Handles txtTeknisi.EditValueChanged

        txtNamaTeknisi.Text = GetFieldValue("MKARYAWAN", "KODE='" & EscapeSql(txtTeknisi.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub txtTeknisi_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTeknisi.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on a blank or unknown code opens the prompt instead of moving on.
            If txtTeknisi.Text = "" Or Not bValidFieldValue("MKARYAWAN", "KODE='" & EscapeSql(txtTeknisi.Text) & "'") Then
                If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE FROM MKARYAWAN", "MKARYAWAN", _
                   New String() {"Nama", "Kode"}, False, New String() {"NAMA"}, _
                       New Integer() {250, 100}, _
                       New Boolean() {True, True}, enumMaster.SALESMAN, eJTrans.Master, "", "") Then
                    'kode tampil, nama spt tampil di form (pencarian dng query)
                    txtTeknisi.Text = sValues(1)
                End If
            Else
                ' With a valid technician code, Enter saves the header first, so detail rows
                ' entered in the grid afterwards have a stored invoice to belong to. Focus then
                ' goes to the second visible grid column.
                If Not DataIsValid() Then Exit Sub
                SimpanData()
                RefreshGrid(txtFaktur.Text)
                GridView1.RefreshData()
                grdGrid.Focus()
                GridView1.FocusedColumn = GridView1.VisibleColumns(1)
            End If

        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE FROM MKARYAWAN", "MKARYAWAN", _
                       New String() {"Nama", "Kode"}, False, New String() {"NAMA"}, _
                           New Integer() {250, 100}, _
                           New Boolean() {True, True}, enumMaster.SALESMAN, eJTrans.Master, "", "") Then
                'kode tampil, nama spt tampil di form (pencarian dng query)
                txtTeknisi.Text = sValues(1)
            End If

        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub
    Private Sub txtKet_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKet.KeyDown
        ' Key combinations with Control are ignored here; plain Escape cancels the entry.
        If Not e.Control Then
            If e.KeyCode = Keys.Enter Then
            ElseIf e.KeyCode = Keys.Escape Then
                Batal()
            End If
        End If
    End Sub
    Private Sub frmKembaliService_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Every time the form is activated, focus returns to the Add button.
        cmdTambah.Focus()
    End Sub
    Private Sub frmKembaliService_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing the form always releases the lock on the invoice number on screen, including
        ' after an unsaved edit.
        UNLOCKED(eJTrans.ServiceKembali, txtFaktur.Text)
    End Sub
    Private Sub frmKembaliService_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape first closes the print panel if it is open. Otherwise, if Add is enabled (nothing
        ' being entered), it closes the form. Otherwise, if Print is enabled, it cancels and turns
        ' Print off.
        If e.KeyCode = Keys.Escape Then
            If PanelCetak.Visible Then
                PanelCetak.Visible = False
            ElseIf cmdTambah.Enabled Then
                Me.Close()
            ElseIf cmdCetak.Enabled Then
                Batal()
                cmdCetak.Enabled = False
            End If
        ElseIf e.KeyCode = Keys.F4 Then
            'add
            If cmdTambah.Enabled Then cmdTambah.PerformClick()
        ElseIf e.KeyCode = Keys.F5 Then
            If cmdUbah.Enabled Then cmdUbah.PerformClick()
        ElseIf e.KeyCode = Keys.F6 Then
            'hapus
            If cmdHapus.Enabled Then cmdHapus.PerformClick()
        ElseIf e.KeyCode = Keys.F7 Then
            'tabel
            If cmdTabel.Enabled Then cmdTabel.PerformClick()
        ElseIf e.KeyCode = Keys.F8 Then
            'cetak
            If cmdCetak.Enabled Then cmdCetak.PerformClick()
        ElseIf e.KeyCode = Keys.F12 Then
            'save
            If cmdSimpan.Enabled Then cmdSimpan.PerformClick()
        ElseIf e.Control And e.KeyCode = Keys.Right Then
            'next
            If cmdNext.Enabled Then cmdNext.PerformClick()
        ElseIf e.Control And e.KeyCode = Keys.Left Then
            'prev
            If cmdPrev.Enabled Then cmdPrev.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' The branch label and fields start hidden and are shown only when bAdaToko is set.
    ''' </summary>
    Private Sub frmKembaliService_Load(sender As Object, e As EventArgs) Handles MyBase.Load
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
    Private Sub cmdTambah_Click(sender As Object, e As EventArgs) Handles cmdTambah.Click
        ' Adding needs the Tambah permission on module TS6; without it the form stays unchanged.
        If Not cekPermission(iLevelUser, "TS6", eTipeProses.Tambah, "") Then Exit Sub

        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdCetak.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False
        LockedControl(True)
        txtToko.Enabled = True
        ' ClearForm runs before the date and invoice number are set, so those new values are not
        ' cleared.
        ClearForm()

        ' bEdit False makes DataIsValid apply the back-dating rule against today.
        bEdit = False

        dtTgl.DateTime = Now
        lblCetak.Text = "0"
        ' The new number is generated from the date just set, so the date must be assigned first.
        txtFaktur.Text = GetAutoNumber(eJTrans.ServiceKembali, dtTgl.DateTime, "").ToString
        txtRef.Focus()
    End Sub
    Private Sub cmdBatal_Click(sender As Object, e As EventArgs)
        setTombol(True)
        ClearForm()
        cmdTambah.Focus()

    End Sub
    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        ' A confirmation is needed only while Save is enabled; in either case Me.Close raises
        ' FormClosing, which releases the lock.
        If cmdSimpan.Enabled Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah anda tetap ingin menutup form ini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub
    Private Sub cmdUbah_Click(sender As Object, e As EventArgs) Handles cmdUbah.Click

        ' Editing is blocked when LockTransaksi returns True for this invoice and date. The
        ' permission check and the lock on the number follow, in that order.
        If LockTransaksi(8, txtFaktur.Text, dtTgl.DateTime, True, False) Then Exit Sub
        'perhatian
        If Not cekPermission(iLevelUser, "TS6", eTipeProses.Ubah, "") Then Exit Sub

        ' If the invoice is already locked, the edit stops here; otherwise this form takes the
        ' lock, which is released on save, cancel or close.
        If bFakturLocked(eJTrans.ServiceKembali, txtFaktur.Text) Then
            Exit Sub
        Else
            LOCKED(eJTrans.ServiceKembali, txtFaktur.Text)

        End If

        setTombol(False)
        bEdit = True
        cmdCetak.Enabled = False
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        ' The invoice number cannot be changed while editing, because it is the key of the lock
        ' just taken.
        txtFaktur.Enabled = False
        cmdTabel.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False
        LockedControl(True)
        txtToko.Enabled = False
        dtTgl.Focus()
    End Sub
    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        ' The total is recomputed before validation so netto is current when SimpanData runs. If
        ' validation fails, the form stays in edit mode and the lock is kept.
        HitungTotal()
        If Not DataIsValid() Then Exit Sub
        SimpanData()
        UNLOCKED(eJTrans.ServiceKembali, txtFaktur.Text)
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
        ' In multi-branch mode without branch selection, the list is limited to rows of the
        ' current branch sToko; in every other case all rows are listed.
        If bMultiToko Then
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI," _
           & "A.REF,A.TGL AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.NETTO,A.ICETAK" _
           & " FROM TKEMBALISERVICEA A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE " _
           & IIf(bAdaToko, "", "WHERE A.CABANG='" & EscapeSql(sToko) & "' ")
        Else
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI," _
           & "A.REF,A.TGL AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.NETTO,A.ICETAK" _
           & " FROM TKEMBALISERVICEA A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE "
        End If

        ' The list is sorted newest number first. The fifth argument is True only when branches
        ' are not in use.
        If ShowPrompt("Prompt Kembali Service", sSQL, _
                               "TKEMBALISERVICEA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto", "Cetak"}, _
                               IIf(bAdaToko, False, True), New String() {"BUKTI DESC"}, _
                               New Integer() {150, 200, 100, 200, 100, 60}, _
                               New Boolean() {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then

            'tabel cuma utk lihat saja, tdk ada edit dari tabel, lgsg tampilkan detail di tabel dan edit dari transaksi baru
            RefreshData(sValues(0))

            cmdCetak.Enabled = True
            cmdTambah.Focus()
        End If
    End Sub

End Class
