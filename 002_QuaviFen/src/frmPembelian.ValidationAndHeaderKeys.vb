' Handles the header of a purchase invoice: moving between header fields with the keyboard,
' looking up suppliers and branches, validating, saving the header row, cancelling, and form-wide
' shortcut keys. Pressing Enter moves focus field by field: faktur, ref, date, term, supplier,
' then branch if bAdaToko is set. On the last required field DataIsValid runs, then SimpanData
' upserts the TBELIA row and RefreshGrid loads the invoice lines, so entry continues in the grid.
' Cancelling with Batal and closing the form both go through CekQtyNol, which refuses while any
' line of the invoice has zero or negative quantity, and then release the invoice lock with
' UNLOCKED. The handlers share state through form fields such as bEdit, bAdaToko and bClosePopup,
' and through the Enabled state of the toolbar buttons; for example, Batal treats cmdSimpan being
' enabled as unsaved changes.
Imports MySql.Data.MySqlClient
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors
Partial Public Class frmPembelian
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Shows the chosen supplier's debt history and remaining credit in panelHistorisHutang. It
    ''' runs after a supplier code has been put into txtSupp. The panel caption is read from
    ''' txtNamaSupp as it stands at call time.
    ''' </summary>
    Private Sub ShowPopUpHutang()
        Try
            ' Nothing is shown when the system setting SHOW_HUTANG_BELI is 1, or when the form is
            ' being moved by record navigation (bDariNavigasi).
            If CInt(BELREVEX.CELLULAR.GetFieldValue("MSYSTEM", "", "SHOW_HUTANG_BELI", "")) = 1 Then
                Exit Sub
            End If
            If bDariNavigasi = True Then
                Exit Sub
            End If
            ' The detail rows come from QueryPiutang(False) and are bound to GridControl2. A
            ' command builder is attached to the adapter, and the adapter and table are kept in
            ' form fields rather than locals.
            daTrading = New MySqlDataAdapter(QueryPiutang(False), BELREVEX.CELLULAR.CN)
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)
            GridControl2.DataSource = dtTrading

            panelHistorisHutang.Text = txtNamaSupp.Text + " :"
            panelHistorisHutang.Visible = True

            Dim piutang As Double = 0
            Dim dsSaldoHutang As New DataSet
            dsSaldoHutang = BELREVEX.CELLULAR.GetDataSet("HUTANG", QueryPiutang(True))
            ' With no summary row, the outstanding amount stays 0, so the remaining credit equals
            ' the full limit.
            If dsSaldoHutang.Tables("HUTANG").Rows.Count > 0 Then piutang = CDbl(dsSaldoHutang.Tables("HUTANG").Rows(0).Item("SISA"))

            txtLimit.Value = CDbl(BELREVEX.CELLULAR.GetFieldValue("MSUPPLIER", "KODE='" & MySqlHelper.EscapeString(txtSupp.Text) & "'", "KREDIT_LIMIT", ""))
            ' Remaining credit is the supplier's KREDIT_LIMIT minus the outstanding SISA. For
            ' example, a limit of 10,000,000 with 3,500,000 outstanding gives 6,500,000.
            txtSaldoPiutang.Value = CDbl(txtLimit.Value) - piutang

            ' The panel is hidden again when the history grid ends up empty, so it only appears
            ' for suppliers that have debt rows.
            If GridView3.RowCount < 1 Then panelHistorisHutang.Visible = False

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the header before it is saved and returns False at the first failing rule, after
    ''' showing a message and focusing the offending field. If any step throws, the Catch shows the
    ''' error and the function ends without a Return, which yields the Boolean default of False. A
    ''' failed lookup therefore blocks the save.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            Dim n As Integer

            '---BATAS 50 TRANSAKSI---
            If bTrial Then
                ' In trial mode, a new or edited invoice is refused once TBELIA already holds more
                ' than 50 invoices, that is, from 51 rows upward.
                sSQL = "SELECT COUNT(NO_FAKTUR) AS JUMLAH FROM TBELIA"
                Dim ds As New DataSet
                ds = BELREVEX.CELLULAR.GetDataSet("TBELIA", sSQL)
                If CDbl(ds.Tables("TBELIA").Rows(0).Item("JUMLAH")) > 50 Then
                    MsgBox("Ini adalah program trial. Semua transaksi hanya dibatasi sampai 50 transaksi saja.")
                    Return False
                End If
            End If
            '---BATAS 50 TRANSAKSI---

            If bEdit = False Then
                ' When DUPLIKAT_REFBELI is "1", a new invoice may not reuse a REF already present
                ' in TBELIA. An empty ref skips the check.
                If BELREVEX.CELLULAR.GetFieldValue("MSYSTEM", "", "DUPLIKAT_REFBELI", "").ToString = "1" Then
                    If txtRef.Text <> "" Then
                        If BELREVEX.CELLULAR.bValidFieldValue("TBELIA", "REF='" & MySqlHelper.EscapeString(txtRef.Text) & "'") Then
                            MsgBox("Ref. duplikat", vbInformation, "Pesan")
                            txtRef.Focus()
                            Return False
                        End If
                    End If
                End If
            Else
                If BELREVEX.CELLULAR.GetFieldValue("MSYSTEM", "", "DUPLIKAT_REFBELI", "").ToString = "1" Then
                    ' When editing, the duplicate check runs only if the ref differs from the one
                    ' stored for this invoice. Otherwise the invoice would match its own row and
                    ' always be rejected.
                    If txtRef.Text <> BELREVEX.CELLULAR.GetFieldValue("TBELIA", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'", "REF", "").ToString Then
                        If BELREVEX.CELLULAR.bValidFieldValue("TBELIA", "REF='" & MySqlHelper.EscapeString(txtRef.Text) & "'") Then
                            MsgBox("Ref. duplikat", vbInformation, "Pesan")
                            txtRef.Focus()
                            Return False
                        End If
                    End If
                End If
            End If

            ' The supplier must be filled in and must exist as a KODE in MSUPPLIER.
            If txtSupp.Text = "" Then
                MsgBox("Supplier tidak boleh kosong.", vbInformation, "Pesan")
                txtSupp.Focus()
                Return False
            Else
                If Not BELREVEX.CELLULAR.bValidFieldValue("MSUPPLIER", "KODE='" & MySqlHelper.EscapeString(txtSupp.Text) & "'") Then
                    MsgBox("Salah pengisian di kolom Supplier.", vbInformation, "Pesan")
                    txtSupp.Focus()
                    Return False
                End If
            End If

            If bAdaToko = True Then
                If txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", vbInformation, "Pesan")
                    txtToko.Focus()
                    Return False
                Else
                    ' The head-office code sTokoPusat is accepted as it is. Any other branch code
                    ' must exist in MCABANG.
                    If txtToko.Text <> sTokoPusat Then
                        If Not BELREVEX.CELLULAR.bValidFieldValue("MCABANG", "KODE='" & MySqlHelper.EscapeString(txtToko.Text) & "'") Then
                            MsgBox("Salah pengisian di kolom toko.", vbInformation, "Pesan")
                            txtToko.Focus()
                            Return False
                        End If
                    End If
                End If
            End If

            ' This compares full date and time against Now, so any later moment, even later today,
            ' is rejected.
            If dtTgl.DateTime > Now Then
                MsgBox("Invalid Periode. Tanggal tidak bisa lebih besar dari tanggal hari ini.", vbInformation, "Pesan")
                dtTgl.Focus()
                Return False
            End If

            ' MUNDUR_TGL limits how far back the date may go. 1 means no backdating at all, and a
            ' value of 2 or more means up to n-1 days back. Any other value, such as 0, adds no
            ' limit.
            n = BELREVEX.CELLULAR.GetFieldValue("MSYSTEM", "", "MUNDUR_TGL", "")
            If n = 1 Then
                ' n drops to 0, so any positive day difference fails. New invoices are measured
                ' from today and edits from the invoice's stored TGL_INPUT. Because n is now 0,
                ' the following n > 1 block is skipped.
                n = n - 1

                'TIDAK BISA MUNDUR DARI TANGGAL HARI INI
                If bEdit = False Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, DateTime.Now) > n Then
                        MsgBox("Invalid Periode." & vbNewLine & _
                               "Tanggal tidak bisa mundur dari tanggal hari ini.", vbInformation, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If

                Else        'EDIT


                    'TIDAK BISA MUNDUR DARI TANGGAL INPUT FAKTUR
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, BELREVEX.CELLULAR.GetFieldValue("TBELIA", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'", "TGL_INPUT", "")) > n Then
                        MsgBox("Invalid Periode." & vbNewLine & _
                               "Tanggal tidak bisa mundur dari tanggal input faktur.", vbInformation, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                End If
            End If


            ' For n of 2 or more, n becomes n-1 before comparing. A setting of 3 therefore allows
            ' a date up to 2 days earlier (H-2), and a setting of 2 allows only yesterday. Edits
            ' again measure from TGL_INPUT rather than from today.
            If n > 1 Then   '2 hari sesuai angka
                n = n - 1


                'TIDAK BISA MUNDUR HINGGA N HARI DARI TANGGAL HARI INI
                If bEdit = False Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, DateTime.Now) > n Then
                        MsgBox("Invalid Periode." & vbNewLine & _
                               "Tanggal hanya bisa mundur " & n & "hari (H-" & n & "), dari tanggal hari ini.", vbInformation, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else            'EDIT

                    'TIDAK BISA MUNDUR HINGGA N HARI DARI TANGGAL INPUT FAKTUR
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, BELREVEX.CELLULAR.GetFieldValue("TBELIA", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'", "TGL_INPUT", "")) > n Then
                        MsgBox("Invalid Periode." & vbNewLine & _
                               "Tanggal hanya bisa mundur " & n & "hari (H-" & n & "), dari tanggal input faktur.", vbInformation, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                End If
            End If


            ' Reached only when every rule above has passed.
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Writes the invoice header to TBELIA: the first save inserts it with its creator and input
    ''' date, later saves update it with the editor and edit date. The lines are kept by the grid.
    ''' </summary>
    Private Sub SimpanData()
        Try
            ' One statement covers both new and existing invoices. MySQL's ON DUPLICATE KEY UPDATE
            ' turns the insert into an update when NO_FAKTUR collides with an existing key. The
            ' arguments fill @p0 to @p16 by position. @p16, the current user, becomes USER_NAME on
            ' insert but USER_EDIT on update, and TGL_INPUT is written only on insert, so the
            ' original creator and input date survive edits. CABANG takes txtToko when branches
            ' are in use, otherwise sToko.
            ExecuteSQLParam("INSERT INTO TBELIA(NO_FAKTUR,REF,CABANG,TGL,TGL2,TERM,JTGL,SUPP,KET,DISC_PERSEN,DISC,ONGKOS,PPN,NILAI_PPN,LAIN2,NETTO,USER_NAME,TGL_INPUT) VALUES (@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12,@p13,@p14,@p15,@p16,NOW()) " &
                "ON DUPLICATE KEY UPDATE REF=@p1,CABANG=@p2,TGL=@p3,TGL2=@p4,TERM=@p5,JTGL=@p6,SUPP=@p7,KET=@p8,DISC_PERSEN=@p9,DISC=@p10,ONGKOS=@p11,PPN=@p12,NILAI_PPN=@p13,LAIN2=@p14,NETTO=@p15,USER_EDIT=@p16,TGL_EDIT=NOW()", txtFaktur.Text, txtRef.Text, IIf(bAdaToko, txtToko.Text, sToko), dtTgl.DateTime, dtTgl2.DateTime, txtTerm.Value, dtJTGL.DateTime, txtSupp.Text, txtKet.Text, txtDiscPersen.Value, txtDisc.Value, txtOngkos.Value, txtPpnPersen.Value, txtPpn.Value, txtLain2.Value, txtNetto.Value, sUserName)
        Catch ex As Exception
            ' Errors are only reported here and not passed back. Callers therefore go on to
            ' refresh the grid even when the save failed.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub Batal()
        ' cmdSimpan being enabled is read as unsaved changes, so the user is asked first.
        ' Otherwise the form is reset without asking.
        If cmdSimpan.Enabled = True Then
            If MsgBox("Data belum tersimpan." & vbNewLine & _
               "Apakah perubahan data ingin dibatalkan?", vbQuestion + vbYesNo, "Perhatian") = vbYes Then
                ' A cancel that is confirmed still aborts while any line has zero or negative
                ' quantity. In that case the form stays as it is and the timer lines below are
                ' skipped.
                If CekQtyNol() = False Then Exit Sub


                ' The lock on the invoice number is released before ClearForm runs, while
                ' txtFaktur still holds the number.
                UNLOCKED(eJTrans.FakturPembelian, txtFaktur.Text)
                LockedControl(False)
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
                cmdPrev.Enabled = True
                cmdNext.Enabled = True
            End If

        Else
            UNLOCKED(eJTrans.FakturPembelian, txtFaktur.Text)
            LockedControl(False)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
            cmdPrev.Enabled = True
            cmdNext.Enabled = True
        End If

        ' The auto-refresh timer is stopped on every path that reaches here, including when the
        ' user answers No.
        Timer1.Enabled = False
        AutoRefresh.Visible = False

    End Sub

    Private Sub txtRef_KeyDown(sender As Object, e As KeyEventArgs) Handles txtRef.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                dtTgl.Focus()
            Case Keys.Escape
                Batal()
        End Select
    End Sub

    Private Sub txtFaktur_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur.KeyDown
        If e.KeyCode = Keys.Enter Then txtRef.Focus()
    End Sub

    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' The prompt lists the columns as Nama, Kode, Alamat, so sValues(1) is the branch code
            ' (KODE).
            If ShowPrompt("Prompt Cabang", _
                          "SELECT NAMA,KODE,AL1 FROM MCABANG", _
                          "MCABANG", _
                          New String() {"Nama", "Kode", "Alamat"}, _
                          False, New String() {"NAMA"} _
                         , New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then

            ' Enter on an empty branch field opens the prompt instead of saving. A filled field
            ' goes on to validation, the save, and the switch to the item grid.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", _
                          "SELECT NAMA,KODE,AL1 FROM MCABANG", _
                          "MCABANG", _
                          New String() {"Nama", "Kode", "Alamat"}, _
                          False, New String() {"NAMA"} _
                         , New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                If DataIsValid() Then
                    SimpanData()

                    'tampilkan tabel
                    RefreshGrid(txtFaktur.Text, "")
                    GridView1.RefreshData()
                    grdGrid.Focus()
                    ' Focus lands in the grid on the second visible column, so line entry starts
                    ' past the first column.
                    GridView1.FocusedColumn = GridView1.VisibleColumns(1)
                End If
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
            ' Up and Down are marked as handled, so the date editor's own arrow-key handling does
            ' not change the date.
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtTerm_GotFocus(sender As Object, e As EventArgs) Handles txtTerm.GotFocus
        ' The due date is recomputed only when the term box gains focus, from the invoice date
        ' plus the term in days. For example, 10 March with term 30 gives 9 April. Changing the
        ' term afterwards does not update it until focus returns.
        dtJTGL.DateTime = dtTgl.DateTime.AddDays(txtTerm.Value)
    End Sub

    Private Sub txtTerm_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTerm.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSupp.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtSupp_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' An empty or unknown supplier code opens a prompt of active suppliers. Picking one
            ' sets the code from sValues(1), the KODE column, and shows the debt panel, but focus
            ' stays here, so a second Enter is needed to move on.
            If txtSupp.Text = "" Or Not BELREVEX.CELLULAR.bValidFieldValue("MSUPPLIER", "KODE='" & MySqlHelper.EscapeString(txtSupp.Text) & "'") Then
                If ShowPrompt("Prompt Supplier", _
                              "SELECT NAMA,KODE,AL1 FROM MSUPPLIER WHERE AKTIF=1", _
                              "MSUPPLIER", _
                              New String() {"Nama", "Kode", "Alamat"}, _
                              True, New String() {"NAMA"}, _
                              New Integer() {250, 100, 350}, New Boolean() {True, True, True}, enumMaster.SUPPLIER, eJTrans.Master, "", "") Then
                    txtSupp.Text = sValues(1)
                    ShowPopUpHutang()
                End If

            Else

                ' A valid code closes the debt panel before moving on.
                panelHistorisHutang.Visible = False

                ' With branches in use, the save waits until the branch field. Without them, Enter
                ' on the supplier field validates and saves directly.
                If bAdaToko = True Then
                    txtToko.Focus()
                Else
                    If DataIsValid() Then
                        SimpanData()

                        'tampilkan tabel
                        RefreshGrid(txtFaktur.Text, "")
                        GridView1.RefreshData()
                        grdGrid.Focus()
                        GridView1.FocusedColumn = GridView1.VisibleColumns(1)

                    End If
                End If
            End If

        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", _
                          "SELECT NAMA,KODE,AL1 FROM MSUPPLIER WHERE AKTIF=1", _
                          "MSUPPLIER", _
                          New String() {"Nama", "Kode", "Alamat"}, _
                          True, New String() {"NAMA"}, _
                          New Integer() {250, 100, 350}, New Boolean() {True, True, True}, enumMaster.SUPPLIER, eJTrans.Master, "", "") Then
                txtSupp.Text = sValues(1)
                ShowPopUpHutang()
            End If

        ElseIf e.KeyCode = Keys.Escape Then
            ' bClosePopup is set by frmPembelian_KeyDown when an Escape press only closed the debt
            ' panel. Consuming it here stops that same press from also cancelling the entry.
            If bClosePopup Then
                bClosePopup = False
            Else
                Batal()
            End If

        End If
    End Sub

    Private Sub dtTgl2_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl2.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtTerm.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtDisc_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDisc.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtOngkos.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtPpnPersen_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPpnPersen.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtLain2.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtPpn_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPpn.KeyDown
    End Sub

    Private Sub txtLain2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLain2.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKet.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtKet_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKet.KeyDown

        ' Key combinations with Ctrl are ignored, so Ctrl+Escape does not cancel. Plain Enter
        ' deliberately does nothing in the remarks box.
        If Not e.Control Then
            If e.KeyCode = Keys.Enter Then
            ElseIf e.KeyCode = Keys.Escape Then
                Batal()
            End If
        End If
    End Sub


    Private Sub frmPembelian_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Every time the form is activated, focus goes back to the Tambah button.
        cmdTambah.Focus()
    End Sub

    Private Sub frmPembelian_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If txtFaktur.Text <> "" Then
            ' Closing is cancelled while the open invoice has any line with zero or negative
            ' quantity. Otherwise its lock is released before the form closes.
            If CekQtyNol() = False Then e.Cancel = True : Exit Sub
            UNLOCKED(eJTrans.FakturPembelian, txtFaktur.Text)
        End If
    End Sub

    Private Function CekQtyNol() As Boolean
        Try
            ' Looks only at this invoice's lines in TBELIB whose QTY is zero or less.
            sSQL = "SELECT * FROM TBELIB WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "' AND QTY<=0"
            Dim dsA As New DataSet
            dsA = BELREVEX.CELLULAR.GetDataSet("TBELIB", sSQL)
            If dsA.Tables("TBELIB").Rows.Count > 0 Then
                ' Only the first offending line is named in the message, with its item name looked
                ' up in MBARANG by KLP and KODE.
                MsgBox("Tidak bisa simpan, karena barang '" & BELREVEX.CELLULAR.GetFieldValue("MBARANG", "KLP='" & MySqlHelper.EscapeString(dsA.Tables("TBELIB").Rows(0).Item("KLP").ToString) & "' AND KODE='" & MySqlHelper.EscapeString(dsA.Tables("TBELIB").Rows(0).Item("KODE").ToString) & "'", "NAMA", "").ToString & "' tidak ada Qty.", vbInformation, "Pesan")
                Return False
            End If

            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            ' A failed query also returns False, so both cancelling and closing stay blocked while
            ' the check cannot run.
            Return False
        End Try
    End Function

    Private Sub frmPembelian_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape undoes one layer per press. The debt panel is closed first, and the flag
            ' stops the focused control's Escape handling from also cancelling.
            If panelHistorisHutang.Visible = True Then
                panelHistorisHutang.Visible = False
                bClosePopup = True
                Exit Sub
            End If
            ' The print-related panels are checked in a fixed order, and only the first visible
            ' one is acted on. The form closes only when none is open and Tambah is enabled.
            ' Otherwise, if printing is available, the entry is cancelled and printing is
            ' disabled.
            If PanelTipeCetak.Visible = True Then
                PanelCetak.Visible = False
            ElseIf panelMedia.Visible = True Then
                PanelTipeCetak.Visible = True
            ElseIf panelSN.Visible = True Then
                panelMedia.Visible = True
            ElseIf PanelCetak.Visible = True Then
                PanelCetak.Visible = False
            ElseIf cmdTambah.Enabled Then
                Me.Close()
            ElseIf cmdCetak.Enabled Then
                Batal()
                cmdCetak.Enabled = False
            End If
        ElseIf e.KeyCode = Keys.F3 Then 'search
            ' The search panel toggles only when the grid has more than one row. Closing it clears
            ' the text and reloads the grid with an empty filter.
            If GridView1.RowCount > 1 Then
                If Not panelSearch.Visible Then
                    panelSearch.Visible = True
                    txtSearch.Focus()
                Else
                    panelSearch.Visible = False
                    txtSearch.Text = ""
                    RefreshGrid(txtFaktur.Text, "")
                End If
            End If
        ElseIf e.KeyCode = Keys.F4 Then 'Tambah
            ' The function keys are matched without checking modifiers, and each acts only while
            ' its button is enabled.
            If cmdTambah.Enabled = True Then cmdTambah.PerformClick()
        ElseIf e.KeyCode = Keys.F5 Then 'Edit
            If cmdUbah.Enabled = True Then cmdUbah.PerformClick()
        ElseIf e.KeyCode = Keys.F6 Then 'Hapus
            If cmdHapus.Enabled = True Then cmdHapus.PerformClick()
        ElseIf e.KeyCode = Keys.F7 Then
            If cmdTabel.Enabled Then cmdTabel.PerformClick()
        ElseIf e.KeyCode = Keys.F8 Then 'Cetak
            If cmdCetak.Enabled = True Then cmdCetak.PerformClick()
        ElseIf e.KeyCode = Keys.F12 Then 'Simpan
            If cmdSimpan.Enabled = True Then cmdSimpan.PerformClick()
        ElseIf e.Control And e.KeyCode = Keys.I Then
            ' bDariForm is set before opening the serial-number or edit dialogs, so those routines
            ' can tell they were started from this form.
            bDariForm = True
            frmSN()
        ElseIf e.Control And e.KeyCode = Keys.E Then
            bDariForm = True
            frmEdit()
        ElseIf e.Control And e.KeyCode = Keys.Right Then
            If cmdNext.Enabled Then cmdNext.PerformClick()
        ElseIf e.Control And e.KeyCode = Keys.Left Then
            If cmdPrev.Enabled Then cmdPrev.PerformClick()
        ElseIf e.Alt And e.KeyCode = Keys.B Then 'scanQR

            ' Barcode scanning is refused while bDariFormKey is set or while no entry is open for
            ' saving.
            If bDariFormKey Then Exit Sub
            If cmdSimpan.Enabled = False Then Exit Sub

            ' JFormBarcode tells the scanner form which transaction to feed. The scanner is shown
            ' owned by this form.
            JFormBarcode = eJTrans.FakturPembelian
            frmScanBarcode.Show(Me)

        ElseIf e.Shift And e.KeyCode = Keys.F1 Then
            ' The editing-user info is shown only for invoices that already exist in TBELIA.
            If bValidFieldValue("TBELIA", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'") = False Then Exit Sub
            ShowInfoUserEdit(eJTrans.FakturPembelian, txtFaktur.Text)

        End If
    End Sub

    Private Sub frmPembelian_Load(sender As Object, e As EventArgs) Handles MyBase.Load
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

        ' The branch controls are hidden first and shown again only when branches are in use.
        If bAdaToko = True Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If

        If bAdaPoin Then
            GridView1.Columns("POIN").Visible = True
        Else
            GridView1.Columns("POIN").Visible = False
        End If

        ' For users other than ADMINISTRATOR whose level is not ADMIN, the price, discount and
        ' total columns and PanelControl5 are visible exactly when bHideHPP is True.
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            If iLevelUser.ToUpper <> "ADMIN" Then
                GridView1.Columns("HARGA").Visible = bHideHPP
                GridView1.Columns("NILAI_DISC").Visible = bHideHPP
                GridView1.Columns("TOTAL").Visible = bHideHPP
                PanelControl5.Visible = bHideHPP
            End If
        End If


        ' GridControl1 is shown only when INFO_IMEI_TRANSAKSI is "0". Any other value hides it.
        If BELREVEX.CELLULAR.GetFieldValue("MSYSTEM", "", "INFO_IMEI_TRANSAKSI", "").ToString = "0" Then
            GridControl1.Visible = True
        Else
            GridControl1.Visible = False
        End If
    End Sub

    Private Sub frmPembelian_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
    End Sub

    Private Sub frmPembelian_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        PanelControl1.Width = Me.Width - 20
        PanelControl1.Height = Me.Height - PanelControl2.Height - 20

        ' The grid height follows the form with a fixed 360-pixel margin. For example, a form 800
        ' pixels high gives a grid 440 pixels high.
        grdGrid.Height = Me.Height - 360

    End Sub
End Class
