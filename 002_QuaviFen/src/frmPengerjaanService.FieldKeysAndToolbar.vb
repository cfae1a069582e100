' Handles the header of a service work order kept in TKERJASERVICEA and its detail rows in
' TKERJASERVICEB: validation, Enter-key field order, toolbar buttons and their function-key
' shortcuts. The form switches between a browse state (cmdTambah enabled, inputs locked) and an
' entry state (cmdSimpan enabled, LockedControl(True)), and bEdit tells DataIsValid whether a new
' or an existing order is being checked. An edit takes a record lock keyed by eJTrans.Pembayaran
' and the order number in cmdUbah_Click. Batal, cmdSimpan_Click and FormClosing release it with
' the same key, so the key must stay identical in all four places. Saving goes through DataIsValid
' first, then SimpanData, from either the Save button or Enter in txtKet.
Imports DevExpress.XtraEditors
Imports BELREVEX
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient

Partial Public Class frmPengerjaanService
    Inherits XtraForm

    ''' <summary>
    ''' Returns True only when every check passes. Each early exit focuses the offending field, and
    ''' the Exit Function branches and the Catch path all return the Boolean default False. Checks
    ''' that query the database return False when no matching row is found.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            If dtTgl.Text = "" Then
                MsgBox("Tanggal tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                dtTgl.Focus()
                Return False
            End If
            If txtSN.Text = "" Then
                MsgBox("IMEI tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtSN.Focus()
                Return False
            End If
            ' The header is looked up by order number, so this block runs only while the new order
            ' has no stored header yet.
            If Not bEdit AndAlso Not CELLULAR.bValidFieldValue("TKERJASERVICEA", "NO_KERJA='" & MySqlHelper.EscapeString(txtNoKerja.Text) & "'") Then
                ' Only new orders, before their header is stored (Enter in Ket or the first part
                ' stores it), check that the IMEI is in service status S1. On edit, the IMEI
                ' field is read-only (set in cmdUbah_Click), so the check is skipped.
                If Not CELLULAR.bValidFieldValue("STATUS_SERVICE", "SN='" & MySqlHelper.EscapeString(txtSN.Text) & "' AND JFORM IN ('S1')") Then
                    StatusSN(txtSN.Text, "", True)
                    Return False
                End If
            End If
            If txtTeknisi.Text = "" Then
                MsgBox("Teknisi tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtTeknisi.Focus()
                Return False
            End If
            ' The technician code must exist in MKARYAWAN. The earlier check only rejected an
            ' empty field.
            If Not CELLULAR.bValidFieldValue("MKARYAWAN", "KODE='" & MySqlHelper.EscapeString(txtTeknisi.Text) & "'") Then
                MsgBox("Teknisi tidak ditemukan.", MsgBoxStyle.Information, "Pesan")
                txtTeknisi.Focus()
                Exit Function
            End If
            ' Reimbursement is optional: an empty field skips the MSUPPLIER lookup, but any typed
            ' code must exist.
            If txtReimbusment.Text <> "" Then
                If Not CELLULAR.bValidFieldValue("MSUPPLIER", "KODE='" & MySqlHelper.EscapeString(txtReimbusment.Text) & "'") Then
                    MsgBox("Reimbusment tidak ditemukan.", MsgBoxStyle.Information, "Pesan")
                    txtReimbusment.Focus()
                    Exit Function
                End If
            End If
            If bAdaToko Then
                If txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                    txtToko.Focus()
                    Return False
                End If
                ' The head-office code in sTokoPusat is accepted without a lookup. Any other
                ' branch code must exist in MCABANG.
                If txtToko.Text <> sTokoPusat Then
                    If Not CELLULAR.bValidFieldValue("MCABANG", "KODE='" & MySqlHelper.EscapeString(txtToko.Text) & "'") Then
                        MsgBox("Salah pengisian di kolom cabang.", MsgBoxStyle.Information, "Pesan")
                        txtToko.Focus()
                        Return False
                    End If
                End If
            End If
            ' Future dates are rejected before the back-date rules, so those rules only have to
            ' handle past dates.
            If dtTgl.DateTime > Now Then
                MsgBox("Invalid Periode. Tanggal tidak bisa lebih besar dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                dtTgl.Focus()
                Return False
            End If
            ' MUNDUR_TGL in MSYSTEM sets how far back the date may go. 0 (or any value below 1)
            ' skips both blocks. 1 allows no back-dating, and N greater than 1 allows N-1 days.
            ' For example, with 3 the limit becomes 2, so a date three days ago gives DateDiff 3 >
            ' 2 and is rejected.
            Dim iWrongBackDate As Integer
            iWrongBackDate = CInt(CELLULAR.GetFieldValue("MSYSTEM", "", "MUNDUR_TGL", ""))
            If iWrongBackDate = 1 Then
                ' Decrementing to 0 means any day difference above 0 fails. It also keeps the next
                ' block (iWrongBackDate > 1) from running again for the same setting.
                iWrongBackDate -= 1
                If Not bEdit Then
                    ' DateDiff by Day counts calendar-day boundaries, so yesterday at 23:59 still
                    ' counts as 1 day back.
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Date.Now) > iWrongBackDate Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    ' On edit the limit is measured from the header's stored TGL_INPUT rather than
                    ' from today. An order entered earlier can therefore keep a date near its
                    ' input day.
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(CELLULAR.GetFieldValue("TKERJASERVICEA", "NO_KERJA='" & MySqlHelper.EscapeString(txtNoKerja.Text) & "'", "TGL_INPUT", ""))) > iWrongBackDate Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                End If
            End If
            ' Only settings of 2 or more reach this block, because a setting of 1 was already
            ' reduced to 0 above.
            If iWrongBackDate > 1 Then
                iWrongBackDate -= 1
                If Not bEdit Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Date.Now) > iWrongBackDate Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iWrongBackDate & "hari (H-" & iWrongBackDate & "), dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(CELLULAR.GetFieldValue("TKERJASERVICEA", "NO_KERJA='" & MySqlHelper.EscapeString(txtNoKerja.Text) & "'", "TGL_INPUT", ""))) > iWrongBackDate Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iWrongBackDate & "hari (H-" & iWrongBackDate & "), dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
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
    ''' Returns the form to browse state. When cmdSimpan is enabled, the entry is unsaved and the
    ''' user must confirm first; declining leaves everything as it is. The unlock releases the lock
    ''' that cmdUbah_Click took for this order number.
    ''' </summary>
    Private Sub Batal()
        If cmdSimpan.Enabled Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah perubahan data ingin dibatalkan?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                UNLOCKED(eJTrans.Pembayaran, txtNoKerja.Text)
                LockedControl(False)
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
                cmdPrev.Enabled = True
                cmdNext.Enabled = True
            End If
        Else
            UNLOCKED(eJTrans.Pembayaran, txtNoKerja.Text)
            LockedControl(False)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
            cmdPrev.Enabled = True
            cmdNext.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' F1 always opens the branch picker. Enter opens it only when the field is empty, and
    ''' otherwise moves on to the date.
    ''' </summary>
    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                ' The prompt's columns are NAMA, KODE, AL1, so index 1 is the branch code.
                Me.txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    Me.txtToko.Text = sValues(1)
                End If
            Else
                dtTgl.Focus()
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the IMEI field. Up and Down are marked handled so the arrow keys never reach
    ''' the date editor.
    ''' </summary>
    Private Sub dtTgl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSN.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            ' Escape, like in most fields here, routes to Batal so unsaved changes still ask for
            ' confirmation.
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same picker rule as the branch field, but only IMEIs whose STATUS_SERVICE form is S1 are
    ''' listed. This matches the S1 check that DataIsValid applies to new orders.
    ''' </summary>
    Private Sub txtSN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSN.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtSN.Text = "" Then
                If ShowPrompt("Prompt Serial Number", "SELECT A.SN,A.NAMA FROM STATUS_SERVICE A WHERE JFORM IN ('S1') ", "STATUS_SERVICE", New String() {"Serial Number", "Nama"}, False, New String() {"SN"}, New Integer() {200, 430}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    ' Index 0 is the SN column of the prompt query.
                    Me.txtSN.Text = sValues(0)
                End If
            Else
                ' A filled IMEI is not checked here; the S1 check waits until DataIsValid.
                txtTeknisi.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Serial Number", "SELECT A.SN,A.NAMA FROM STATUS_SERVICE A WHERE JFORM IN ('S1') ", "STATUS_SERVICE", New String() {"Serial Number", "Nama"}, False, New String() {"SN"}, New Integer() {200, 430}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                Me.txtSN.Text = sValues(0)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    ''' <summary>
    ''' The three damage fields form an Enter chain (1 → 2 → 3) that ends at the technician field.
    ''' </summary>
    Private Sub txtKerusakan1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKerusakan1.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKerusakan2.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtKerusakan2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKerusakan2.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKerusakan3.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtKerusakan3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKerusakan3.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtTeknisi.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    ''' <summary>
    ''' Second Enter chain: status → bolt field → DPP number → remarks. Enter on remarks saves the
    ''' header.
    ''' </summary>
    Private Sub cboStatus_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboStatus.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtBaut.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtBaut_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBaut.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtNoDPP.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtNoDPP_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNoDPP.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKet.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtKet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKet.KeyDown
        ' Keys pressed with Ctrl held are ignored, so Ctrl+Enter neither saves nor cancels.
        If e.Control = False Then
            If e.KeyCode = Keys.Enter Then
                ' Enter in the last header field validates and stores the header, then hands focus
                ' to the detail grid for entering parts.
                If Not DataIsValid() Then
                    Exit Sub
                End If
                SimpanData()

                ' The grid is reloaded for this order number after saving so it reflects the
                ' stored detail rows.
                RefreshGrid(txtNoKerja.Text)
                GridView1.RefreshData()
                grdGrid.Focus()
                ' Focus lands on the second visible column (index 1), the first one the user fills
                ' in.
                GridView1.FocusedColumn = GridView1.VisibleColumns(1)
            ElseIf e.KeyCode = Keys.Escape Then
                Batal()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each time the form is activated, focus returns to the Add button.
    ''' </summary>
    Private Sub frmPengerjaanService_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        cmdTambah.Focus()
    End Sub

    Private Sub frmPengerjaanService_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close, including when no edit lock was taken, so a lock left by an open
        ' edit is always released.
        ModuleProject.UNLOCKED(eJTrans.Pembayaran, txtNoKerja.Text)
    End Sub

    ''' <summary>
    ''' Escape works in layers: first it hides the print panel, then it closes the form in browse
    ''' state, and otherwise it cancels a loaded record that has printing enabled. Function keys
    ''' fire toolbar buttons only when those buttons are enabled, so the shortcuts obey the same
    ''' state as mouse clicks.
    ''' </summary>
    Private Sub frmPengerjaanService_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If PanelCetak.Visible Then
                PanelCetak.Visible = False
            Else
                If cmdTambah.Enabled = True Then
                    Me.Close()
                ElseIf cmdCetak.Enabled = True Then
                    Batal()
                    cmdCetak.Enabled = False
                End If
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
        End If
    End Sub

    ''' <summary>
    ''' Starts in browse state with printing off. The branch label and fields stay hidden unless
    ''' bAdaToko is set, and DataIsValid checks the branch only in that same case.
    ''' </summary>
    Private Sub frmPengerjaanService_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LockedControl(False)
        cmdTambah.Focus()
        SetIconToolbar()
        setTombol(True)
        cmdCetak.Enabled = False
        lblToko.Visible = False : txtToko.Visible = False : txtNamaToko.Visible = False
        If bAdaToko Then
            lblToko.Visible = True : txtToko.Visible = True : txtNamaToko.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Sizes use fixed margins: both panels are kept 20 pixels inside the form, and the grid height
    ''' is the form height minus 245.
    ''' </summary>
    Private Sub frmPengerjaanService_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        PanelControl1.Width = Me.Width - 20
        PanelControl1.Height = Me.Height - PanelControl2.Height - 20
        grdGrid.Height = Me.Height - 245
    End Sub

    ''' <summary>
    ''' Starts a new order only if the user level has "TS2" create rights. All navigation and record
    ''' buttons are disabled until save or cancel.
    ''' </summary>
    Private Sub cmdTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        If Not cekPermission(iLevelUser, "TS2", eTipeProses.Baru, "") Then Exit Sub
        setTombol(False)
        cmdUbah.Enabled = False : cmdHapus.Enabled = False : cmdCetak.Enabled = False : cmdPrev.Enabled = False : cmdNext.Enabled = False
        LockedControl(True)
        txtToko.Enabled = True
        ClearForm()
        ' bEdit False makes DataIsValid apply the new-order rules (S1 status, back-dating measured
        ' from today).
        bEdit = False
        dtTgl.DateTime = Now
        lblCetak.Text = "0" : cboStatus.SelectedIndex = 0
        ' The order number is generated once from today's date. Changing dtTgl later does not
        ' regenerate it in this code.
        txtNoKerja.Text = GetAutoNumber(eJTrans.PengerjaanService, dtTgl.DateTime, "").ToString
        dtTgl.Focus()
    End Sub

    Private Sub cmdBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        setTombol(True)
        ClearForm()
        cmdTambah.Focus()
    End Sub

    ''' <summary>
    ''' Closing with unsaved input needs a Yes. Otherwise the form closes at once, and FormClosing
    ''' releases any lock.
    ''' </summary>
    Private Sub cmdKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        If cmdSimpan.Enabled Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah anda tetap ingin menutup form ini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Runs the checks in a fixed order: closed-transaction check, edit permission, then whether
    ''' another session holds the order lock. The lock is taken only after all of these pass, so a
    ''' refused edit never leaves a lock behind.
    ''' </summary>
    Private Sub cmdUbah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUbah.Click
        If ModuleProject.LockTransaksi(JenisTransaksiTertutup.TS2, txtNoKerja.Text, dtTgl.DateTime, True, False) Then Exit Sub
        If Not cekPermission(iLevelUser, "TS2", eTipeProses.Edit, "") Then Exit Sub
        If ModuleProject.bFakturLocked(eJTrans.Pembayaran, txtNoKerja.Text) Then Exit Sub Else ModuleProject.LOCKED(eJTrans.Pembayaran, txtNoKerja.Text)
        setTombol(False)
        bEdit = True
        cmdCetak.Enabled = False : cmdUbah.Enabled = False : cmdHapus.Enabled = False : txtNoKerja.Enabled = False
        cmdTabel.Enabled = False : cmdPrev.Enabled = False : cmdNext.Enabled = False
        LockedControl(True)
        ' The IMEI and branch of a stored order cannot change during an edit; its picker button is
        ' also hidden.
        txtSN.Properties.ReadOnly = True : txtSN.Properties.Buttons(0).Visible = False : txtToko.Enabled = False
        dtTgl.Focus()
    End Sub

    ''' <summary>
    ''' Nothing is saved or unlocked if validation fails, and the form stays in entry state so the
    ''' user can correct it.
    ''' </summary>
    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        If Not DataIsValid() Then Exit Sub
        SimpanData()
        ' Releases the edit lock taken in cmdUbah_Click once the data is stored.
        ModuleProject.UNLOCKED(eJTrans.Pembayaran, txtNoKerja.Text)
        cmdSimpan.Enabled = False : cmdCetak.Enabled = True : cmdTambah.Enabled = True : cmdTabel.Enabled = True : cmdHapus.Enabled = True
        cmdPrev.Enabled = True : cmdNext.Enabled = True
        LockedControl(False)
        cmdCetak.Focus()
    End Sub

    Private Sub cmdTabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTabel.Click
        ' The LEFT JOIN with IFNULL lists headers that have no detail rows yet, showing them with
        ' total 0. The SUM is grouped per header.
        sSQL = "SELECT A.NO_KERJA AS BUKTI,A.NO_DPP,A.TGL,IFNULL(SUM(B.TOTAL),0) AS TOTAL,A.KET,A.ICETAK "
        sSQL = sSQL + "FROM TKERJASERVICEA A LEFT JOIN TKERJASERVICEB B ON A.NO_KERJA=B.NO_KERJA "
        sSQL = sSQL + "GROUP BY A.NO_KERJA,A.NO_DPP,A.TGL,A.KET,A.ICETAK "
        ' The second column (NO_DPP) is loaded but hidden by the visibility array, and rows are
        ' sorted newest number first.
        If ShowPrompt("Prompt Service", sSQL, "TKERJASERVICEA", New String() {"No Kerja", " ", "Tanggal", "Total", "Keterangan", "Cetak"}, True, New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 100, 200, 60}, New Boolean() {True, False, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' sValues(0) is BUKTI, the order number selected in the prompt.
            RefreshData(sValues(0))
            cmdCetak.Enabled = True
            cmdTambah.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Deleting needs the closed-transaction check and delete permission. It also needs the IMEI's
    ''' current INPOS to still match the INPOS shown on the form, and every detail row to be removed
    ''' first.
    ''' </summary>
    Private Sub cmdHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHapus.Click
        If ModuleProject.LockTransaksi(JenisTransaksiTertutup.TS2, txtNoKerja.Text, dtTgl.DateTime, True, False) Then Exit Sub
        If Not cekPermission(iLevelUser, "TS2", eTipeProses.Hapus, "") Then Exit Sub

        Dim sSN As String = txtSN.Text
        Dim sInpos As String = GetFieldValue("STATUS_SERVICE", "SN='" & MySqlHelper.EscapeString(sSN) & "'", "INPOS", "").ToString()
        ' A mismatch means the IMEI's service status moved on after this order was loaded, so the
        ' current status is shown and nothing is deleted.
        If txtInpos.Text <> sInpos Then
            StatusService(sSN)
            Exit Sub
        ElseIf bValidFieldValue("TKERJASERVICEB", "NO_KERJA='" & MySqlHelper.EscapeString(txtNoKerja.Text) & "'") Then
            MsgBox("Hapus Detil Sevice dahulu.", MsgBoxStyle.Information, "Pesan")
            Exit Sub
        End If

        sSQL = "DELETE FROM TKERJASERVICEA WHERE NO_KERJA='" & MySqlHelper.EscapeString(txtNoKerja.Text) & "'"
        ExecuteSQL(sSQL)
        ' Called after the header is gone, so it runs against tables that no longer contain this
        ' order.
        UpdateStatusAkhirService(sSN)

        LockedControl(False)
        setTombol(True)
        ClearForm()
        cmdTambah.Focus()
    End Sub

    ''' <summary>
    ''' Printing needs print permission and at least one detail row.
    ''' </summary>
    Private Sub cmdCetak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCetak.Click
        If Not cekPermission(iLevelUser, "TS2", eTipeProses.Cetak, "") Then Exit Sub
        If GridView1.RowCount < 1 Then
            MsgBox("Tidak ada detil yang bisa di cetak.", MsgBoxStyle.Information, "Message")
            Exit Sub
        Else
            panelMedia.Visible = True
            ' Centers the print panel. For example, a form 800 wide with a panel 300 wide gives x
            ' = 400 - 150 = 250.
            PanelCetak.Location = New Point(CInt(Me.Width / 2 - (PanelCetak.Width / 2)), CInt(Me.Height / 2 - (PanelCetak.Height / 2)))
            PanelCetak.Visible = True
            SimpleButton2.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Deletes the focused detail row by its RECNUM. It does nothing when the view has one row or
    ''' fewer, or when the focused row is the new-item row.
    ''' </summary>
    Private Sub DeleteGrid()
        Dim iRec As Integer
        If GridView1.RowCount <= 1 Then Exit Sub
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        iRec = CInt(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM"))
        sSQL = "DELETE FROM TKERJASERVICEB WHERE RECNUM=" & iRec & ""
        ExecuteSQL(sSQL)
        ' QTY, KLP and KODE are read from the grid after the database delete but before
        ' RefreshGrid reloads it, while the focused row still holds the deleted part's values.
        ProsesHPP_T2Edit(CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY")), GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString(), GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString())
        RefreshGrid(txtNoKerja.Text)
    End Sub

    ''' <summary>
    ''' Recomputes the focused row's TOTAL as HARGA × QTY; for example, 25000 × 2 gives 50000. An
    ''' empty HARGA or QTY cell makes CDbl throw, and the message box reports it while TOTAL stays
    ''' unchanged.
    ''' </summary>
    Private Sub HitTotalGrid()
        Dim dTotal As Double
        Try
            dTotal = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")) * CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"))
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, "TOTAL", dTotal)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
