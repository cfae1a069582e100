' Runs the purchase refund entry form: users create or edit a refund, fill in the header, save it
' to TREFUNDBELIA, and work on its lines in TREFUNDBELIB through the grid. Enter moves focus from
' field to field, and the last header field validates the data, saves the header and moves into
' the grid, so a header row exists before lines are added. Edit mode is marked by cmdSimpan being
' enabled: cmdTambah or cmdUbah turns it on, and Batal or a full save turns it off and releases
' the record lock that cmdUbah takes. CekQtyNol stops cancelling, closing or saving while any line
' has zero quantity. The shared sSQL field is overwritten by most handlers, so it only holds the
' query that was built last.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Data
Imports BELREVEX
Imports MySql.Data.MySqlClient

Partial Public Class frmRefundPembelian
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Writes the refund header to TREFUNDBELIA: the first save inserts it with its creator and
    ''' input date, later saves update it with the editor and edit date. The lines are kept by the
    ''' grid.
    ''' </summary>
    Private Sub SimpanData()
        ' A failure is shown in a message box and not rethrown, so callers still go on to refresh
        ' the grid. CABANG takes txtToko when branch entry is on, otherwise the session branch
        ' sToko. TIPE is stored as the radio index as text, for example "1" for the second option.
        ' The update branch runs only when the insert collides with an existing row's unique key.
        Try
            ExecuteSQLParam("INSERT INTO TREFUNDBELIA(NO_NOTA,REF,CABANG,TGL,TIPE,TGL_BELI_D,TGL_BELI_S,NO_PENGAJUAN,SUPP,KET,USER_NAME,TGL_INPUT) VALUES (@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,NOW()) " &
                "ON DUPLICATE KEY UPDATE REF=@p1,CABANG=@p2,TGL=@p3,TIPE=@p4,TGL_BELI_D=@p5,TGL_BELI_S=@p6,NO_PENGAJUAN=@p7,SUPP=@p8,KET=@p9,USER_EDIT=@p10,TGL_EDIT=NOW()", txtNota.Text, txtRef.Text, IIf(bAdaToko, txtToko.Text, sToko), dtTgl.DateTime, rbTipe.SelectedIndex.ToString, dTBELI_d.DateTime, dTBELI_s.DateTime, txtNoPengajuan.Text, txtSupp.Text, txtKet.Text, sUserName)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub Batal()
        ' An enabled cmdSimpan means unsaved changes, so the user is asked first; otherwise the
        ' form resets straight away.
        If cmdSimpan.Enabled = True Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah perubahan data ingin dibatalkan?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = vbYes Then
                'cek Qty = 0
                If CekQtyNol() = False Then
                    ' Leaves before the lock is released and before the timer is stopped, so the
                    ' form stays in edit mode until the zero-quantity lines are fixed.
                    Exit Sub
                End If
                ' Releases the edit lock on this nota number before the form is cleared, while
                ' txtNota still holds the number.
                UNLOCKED(eJTrans.RefundPembelian, txtNota.Text)
                LockedControl(False)
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
                cmdPrev.Enabled = True
                cmdNext.Enabled = True
            End If
        Else
            UNLOCKED(eJTrans.RefundPembelian, txtNota.Text)
            LockedControl(False)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
            cmdPrev.Enabled = True
            cmdNext.Enabled = True
        End If
        ' Reached whether the user answered Yes or No; it is skipped only when CekQtyNol stops the
        ' cancel.
        Timer1.Enabled = False
        AutoRefresh.Visible = False
    End Sub

    Private Sub txtFaktur_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNota.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtRef.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter continues the focus chain from the reference field to the date; Escape cancels, as in
    ''' most header fields.
    ''' </summary>
    Private Sub txtRef_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRef.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' sValues(1) matches KODE in the prompt query's column order, so the branch code is
            ' stored, not its name.
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then txtToko.Text = sValues(1)

        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then txtToko.Text = sValues(1)

            Else
                ' Enter on a filled branch field is the last header step: it validates the data,
                ' saves the header, reloads the lines and puts the cursor in the grid's second
                ' visible column.
                If (DataIsValid()) = True Then
                    SimpanData()
                    RefreshGrid(txtNota.Text, "")
                    GridView1.RefreshData()
                    grdGrid.Focus()
                    GridView1.FocusedColumn = GridView1.VisibleColumns(1)
                End If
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
            ' Up and Down are consumed here so the date editor does not act on them.
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub

    Private Sub rbTipe_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbTipe.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSupp.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtNoPengajuan_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtNoPengajuan.ButtonClick
        ' Lists purchase invoices from TBELIA with the supplier name; sValues(0) is the BUKTI
        ' column, that is, the invoice number.
        sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK FROM TBELIA A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE "
        If ShowPrompt("Prompt Faktur", sSQL, "TBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Cetak"}, IIf(bAdaToko = False, False, True), New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 60}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then txtNoPengajuan.Text = sValues(0)
    End Sub

    Private Sub txtNoPengajuan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNoPengajuan.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSupp.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK FROM TBELIA A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE "
            If ShowPrompt("Prompt Faktur", sSQL, "TBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Cetak"}, IIf(bAdaToko = False, False, True), New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 60}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then txtNoPengajuan.Text = sValues(0)

        End If
    End Sub

    Private Sub txtSupp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupp.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Or does not short-circuit, so the supplier lookup runs even when the field is empty.
            ' An empty field or a code that is not an active supplier opens the prompt instead of
            ' moving on.
            If txtSupp.Text = "" Or bValidFieldValue("MSUPPLIER", "KODE='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(txtSupp.Text) & "' AND AKTIF=1") = False Then
                If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER WHERE AKTIF=1", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, True, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.SUPPLIER, eJTrans.Master, "", "") = True Then txtSupp.Text = sValues(1)
            Else
                ' With branch entry on, the branch field is the last header step; otherwise the
                ' supplier field saves the header itself.
                If bAdaToko = True Then
                    txtToko.Focus()
                Else
                    If (DataIsValid()) = True Then
                        SimpanData()
                        RefreshGrid(txtNota.Text, "")
                        GridView1.RefreshData()
                        grdGrid.Focus()
                        GridView1.FocusedColumn = GridView1.VisibleColumns(1)
                    End If
                End If

            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER WHERE AKTIF=1", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, True, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.SUPPLIER, eJTrans.Master, "", "") = True Then txtSupp.Text = sValues(1)
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    ''' <summary>
    ''' Enter here either hands over to the branch field or saves the header, following the same
    ''' rule as the supplier field.
    ''' </summary>
    Private Sub dTBELI_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dTBELI_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko = True Then
                txtToko.Focus()
            Else
                If (DataIsValid()) = True Then
                    SimpanData()
                    RefreshGrid(txtNota.Text, "")
                    GridView1.RefreshData()
                    grdGrid.Focus()
                    GridView1.FocusedColumn = GridView1.VisibleColumns(1)
                End If
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtKet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKet.KeyDown
        ' Escape cancels only when Ctrl is not held.
        If e.Control = False Then
            If e.KeyCode = Keys.Enter Then

            ElseIf e.KeyCode = Keys.Escape Then
                Batal()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every time the form is activated, focus goes back to the add button.
    ''' </summary>
    Private Sub frmRefundPembelian_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        cmdTambah.Focus()
    End Sub

    Private Sub frmRefundPembelian_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is refused while the current nota has zero-quantity lines; otherwise its edit
        ' lock is released first.
        If Me.txtNota.Text <> "" Then
            If CekQtyNol() = False Then e.Cancel = True : Exit Sub
            UNLOCKED(eJTrans.RefundPembelian, Me.txtNota.Text)
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when no line of the current nota has QTY of zero or below, which includes
    ''' a nota with no lines at all. For lines with QTY 2 and 0, the message names the item of the 0
    ''' line, looked up in MBARANG by its KLP and KODE. Any exception also returns False, so callers
    ''' stop.
    ''' </summary>
    Private Function CekQtyNol() As Boolean
        Try
            Dim rsX As DataSet = New DataSet
            sSQL = "SELECT * FROM TREFUNDBELIB WHERE NO_NOTA='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(txtNota.Text) & "' AND QTY<=0"
            rsX = GetDataSet("TREFUNDBELIB", sSQL)
            If rsX.Tables("TREFUNDBELIB").Rows.Count > 0 Then
                ' Only the first offending row is named, even when several have no quantity.
                MsgBox("Tidak bisa simpan, karena barang '" & GetFieldValue("MBARANG", "KLP='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(rsX.Tables("TREFUNDBELIB").Rows(0)("KLP").ToString) & "' AND KODE='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(rsX.Tables("TREFUNDBELIB").Rows(0)("KODE").ToString) & "'", "NAMA", "").ToString & "' tidak ada Qty.", MsgBoxStyle.Information, "Pesan")
                Return False
            End If
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Shortcut keys mirror the toolbar, and each key works only when its button is enabled, so the
    ''' same mode rules apply.
    ''' </summary>
    Private Sub frmRefundPembelian_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape first closes the print panel, then closes the form when idle (add enabled),
            ' then leaves a record being browsed (print enabled).
            If PanelCetak.Visible = True Then
                PanelCetak.Visible = False
            Else
                If cmdTambah.Enabled = True Then
                    Me.Close()
                ElseIf cmdCetak.Enabled = True Then
                    Batal()
                    cmdCetak.Enabled = False
                End If
            End If
        ElseIf e.KeyCode = Keys.F3 Then 'search
            ' Search opens only when the grid has more than one row; pressing F3 again hides it,
            ' clears the text and reloads the unfiltered lines.
            If GridView1.RowCount > 1 Then
                If panelSearch.Visible = False Then
                    panelSearch.Visible = True
                    txtSearch.Focus()
                Else
                    panelSearch.Visible = False
                    txtSearch.Text = ""
                    RefreshGrid(txtNota.Text, "")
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
        ElseIf e.KeyCode = Keys.F8 Then
            If cmdCetak.Enabled = True Then
                cmdCetak.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F12 Then
            If cmdSimpan.Enabled = True Then
                cmdSimpan.PerformClick()
            End If
        ElseIf e.Control And e.KeyCode = Keys.I Then
            bDariForm = True
            frmSN() 'gambar info / SN
        ElseIf e.Control And e.KeyCode = Keys.E Then
            bDariForm = True
            frmEdit() 'Gambar Status Edit Item
        ElseIf e.Control And e.KeyCode = Keys.Right Then
            If cmdNext.Enabled = True Then cmdNext.PerformClick()
        ElseIf e.Control And e.KeyCode = Keys.Left Then
            If cmdPrev.Enabled = True Then cmdPrev.PerformClick()
        ElseIf e.Shift And e.KeyCode = Keys.F1 Then
            ' Edit information is shown only for a nota that already has a saved header row.
            If bValidFieldValue("TREFUNDBELIA", "NO_NOTA='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(txtNota.Text) & "'") = False Then
                Exit Sub
            End If
            ShowInfoUserEdit(eJTrans.RefundPembelian, txtNota.Text)
        End If
    End Sub

    Private Sub frmRefundPembelian_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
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
        ' Branch fields appear only when branch entry is on, and SimpanData then reads the branch
        ' from txtToko.
        If bAdaToko Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If

        'Hanya admin yg bisa lihat HPP
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            ' For users other than the administrator account and the ADMIN level, the visibility
            ' of the cost columns follows bHideHPP directly. For those two, the columns keep their
            ' designer state.
            If iLevelUser.ToUpper <> "ADMIN" Then
                GridView1.Columns("HARGA").Visible = bHideHPP
                GridView1.Columns("HARGA_LAMA").Visible = bHideHPP
                GridView1.Columns("TOTAL").Visible = bHideHPP
            End If
        End If

    End Sub

    Private Sub frmRefundPembelian_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        ' Sizes are kept relative to the form: a form 800 pixels tall gives a grid 495 pixels
        ' tall.
        PanelControl1.Width = Me.Width - 20
        PanelControl1.Height = Me.Height - PanelControl2.Height - 20
        grdGrid.Height = Me.Height - 305
    End Sub

    Private Sub cmdTambah_Click(sender As System.Object, e As System.EventArgs) Handles cmdTambah.Click
        ' "T9" with TAMBAH is the permission check for adding; without it the form stays as it is.
        If cekPermission(iLevelUser, "T9", eTipeProses.TAMBAH, "") = False Then
            Exit Sub
        End If
        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdCetak.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False
        LockedControl(True)
        ' The form is cleared before the dates and number are set, so they are not wiped.
        ClearForm()
        bEdit = False
        dtTgl.DateTime = Now
        dTBELI_d.DateTime = Now
        dTBELI_s.DateTime = Now
        lblCetak.Text = "0"
        ' The number is generated from dtTgl, so the date has to be set before this call.
        txtNota.Text = GetAutoNumber(eJTrans.RefundPembelian, dtTgl.DateTime, "").ToString
        txtRef.Focus()
        ' Timer1 runs only while a record is being added or edited; Batal and a full save turn it
        ' off.
        Timer1.Enabled = True
    End Sub

    Private Sub cmdBatal_Click(sender As System.Object, e As System.EventArgs)
        setTombol(True)
        ClearForm()
        cmdTambah.Focus()
    End Sub

    Private Sub cmdKeluar_Click(sender As System.Object, e As System.EventArgs) Handles cmdKeluar.Click
        If cmdSimpan.Enabled = True Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah anda tetap ingin menutup form ini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = vbYes Then
                Close()
            End If
        Else
            Close()
        End If
    End Sub

    Private Sub cmdUbah_Click(sender As System.Object, e As System.EventArgs) Handles cmdUbah.Click
        ' A True result blocks editing for this nota number and date.
        If LockTransaksi(6, txtNota.Text, dtTgl.DateTime, True, False) = True Then
            Exit Sub
        End If
        If cekPermission(iLevelUser, "T9", eTipeProses.UBAH, "") = False Then
            Exit Sub
        End If
        ' The administrator account skips both the payment check and the record lock below.
        If sUserName.ToUpper <> "ADMINISTRATOR" Then

            Dim rsTMP As New System.Data.DataSet
            Dim sTempPMB As String = ""
            ' Any TNOTADEBETB row whose NO_FAKTUR equals this nota blocks editing, and each
            ' voucher is listed with its date as dd/MM/yyyy.
            rsTMP = GetDataSet("TNOTADEBETB", "SELECT * FROM TNOTADEBETB WHERE NO_FAKTUR='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(txtNota.Text) & "'")
            If rsTMP.Tables("TNOTADEBETB").Rows.Count > 0 Then
                For i As Integer = 0 To rsTMP.Tables("TNOTADEBETB").Rows.Count - 1
                    sTempPMB &= "VOUCHER : " & rsTMP.Tables("TNOTADEBETB").Rows(i)("VOUCHER").ToString & " ,TGL : " & Format(CDate(rsTMP.Tables("TNOTADEBETB").Rows(i)("TGL").ToString), "dd/MM/yyyy").ToString & " " & vbCrLf
                Next
                MsgBox("Transaksi '" & txtNota.Text & "' tidak bisa di ubah karena sudah ada pembayaran." & vbCrLf & sTempPMB, MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If

            ' The lock is taken only when no one else holds it; if someone does, editing is
            ' refused without changing the form.
            If bFakturLocked(eJTrans.RefundPembelian, txtNota.Text) = False Then
                LOCKED(eJTrans.RefundPembelian, txtNota.Text)
            Else
                Exit Sub
            End If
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
        ' The branch cannot be changed during an edit.
        txtToko.Enabled = False
        dtTgl.Focus()
        Timer1.Enabled = True
        ' Stamps the editing user and the time as yyyy/MM/dd HH:mm:ss on the header row.
        ExecuteSQL("UPDATE TREFUNDBELIA SET LAST_USER_PRINT='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(sUserName) & "',LOE='" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "' WHERE NO_NOTA='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(txtNota.Text) & "'")
    End Sub

    Private Sub cmdSimpan_Click(sender As System.Object, e As System.EventArgs) Handles cmdSimpan.Click
        ' Save runs in a fixed order: validation, a zero-quantity check, recount of serial-tracked
        ' lines, recomputed totals, then the header save.
        If (DataIsValid()) = False Then Exit Sub
        'cek Qty = 0
        If CekQtyNol() = False Then
            Exit Sub
        End If

        '*************************************
        'Cek QTY dengan serial number
        sSQL = "SELECT * FROM TREFUNDBELIB WHERE NO_NOTA='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(txtNota.Text) & "' AND TRACKING='1'"
        Dim rsCek As DataSet = New DataSet
        rsCek = GetDataSet("TREFUNDBELIB", sSQL)

        ' For lines with TRACKING '1', QTY is recounted from their serial rows, with a progress
        ' bar of one step per line.
        If rsCek.Tables("TREFUNDBELIB").Rows.Count > 0 Then
            frmProgress.Show()
            frmProgress.Text = "Please wait..."
            frmProgress.lblInfo.Text = "Hitung Ulang QTY :"
            frmProgress.PB.Properties.Maximum = rsCek.Tables("TREFUNDBELIB").Rows.Count
            frmProgress.PB.Properties.Minimum = 0
            frmProgress.PB.Properties.Step = 1

            Dim iMax As Integer = rsCek.Tables("TREFUNDBELIB").Rows.Count - 1
            For i As Integer = 0 To iMax
                ' QTY becomes the count of SN rows in TREFUNDBELIC for this line, so a tracked
                ' line with no serial rows gets QTY 0, which the check after the recount refuses.
                Dim QTY As Double = CDbl(GetFieldValue("TREFUNDBELIC", "RECNUM_BARANG='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(rsCek.Tables("TREFUNDBELIB").Rows(i)("RECNUM").ToString) & "'", "COUNT(SN)", ""))
                ExecuteSQL("UPDATE TREFUNDBELIB SET QTY=" & QTY & " WHERE RECNUM='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(rsCek.Tables("TREFUNDBELIB").Rows(i)("RECNUM").ToString) & "'")
                frmProgress.PB.PerformStep()
                frmProgress.PB.Update()
            Next
            RefreshGrid(txtNota.Text, "")
            frmProgress.Close()
            ' The check runs again after the recount, because a tracked line with no serials now
            ' has QTY 0; the progress form is already closed at this point.
            If CekQtyNol() = False Then Exit Sub
        End If
        '*************************************
        ExecuteSQL("UPDATE TREFUNDBELIB SET TOTAL=(HARGA_LAMA-HARGA)*QTY WHERE NO_NOTA='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(txtNota.Text) & "'")
        RefreshGrid(txtNota.Text, "")

        ' With no header row yet, only the header is saved and the form stays in edit mode, so
        ' lines can still be entered. With a header row, the save completes and the form returns
        ' to view mode.
        If bValidFieldValue("TREFUNDBELIA", "NO_NOTA='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(txtNota.Text) & "'") = False Then

            SimpanData()
            RefreshGrid(txtNota.Text, "")

            MsgBox("Header berhasil disimpan.", MsgBoxStyle.Information, "Message")
        Else
            SimpanData()
            ' TOTAL is recomputed after CekQtyT1 runs, so the totals match whatever QTY the lines
            ' hold at that point.
            CekQtyT1()

            ' The lock is released before the form leaves edit mode.
            UNLOCKED(eJTrans.RefundPembelian, txtNota.Text)
            sSQL = "UPDATE TREFUNDBELIB SET TOTAL=QTY*(HARGA_LAMA-HARGA) WHERE NO_NOTA='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(txtNota.Text) & "'"
            ExecuteSQL(sSQL)

            RefreshData(txtNota.Text)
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
        End If
    End Sub

    Private Sub cmdTabel_Click(sender As Object, e As System.EventArgs) Handles cmdTabel.Click
        ' With several branches, branch-entry users see every branch and others only their own
        ' sToko. With a single branch, online mode limits the list to the last three months.
        If bMultiCabang = True Then
            sSQL = "SELECT A.NO_NOTA AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TREFUNDBELIA A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = True, "", "WHERE A.CABANG='" & sToko & "' ")
        Else
            sSQL = "SELECT A.NO_NOTA AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TREFUNDBELIA A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE "
            If bONLINE Then sSQL += "WHERE A.TGL >= NOW()-INTERVAL 3 MONTH "
        End If
        If ShowPrompt("Prompt Refund Pembelian", sSQL, "TREFUNDBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Cetak", "User", "User Edit"}, True, New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 60, 150, 150}, New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.RefundPembelian, "", "") = True Then
            ' sValues(0) is the BUKTI column, that is, NO_NOTA, which loads the chosen refund and
            ' allows printing it.
            RefreshData(sValues(0))
            cmdCetak.Enabled = True
            cmdTambah.Focus()
        End If
    End Sub


End Class
