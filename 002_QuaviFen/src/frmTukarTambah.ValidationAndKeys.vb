' Validation, cancel and keyboard handling for the trade-in transaction form. DataIsValid checks
' the header fields against master tables and the date-back rule read from MSYSTEM, and both save
' paths (Enter in Toko, or in Salesman when there is no Toko field) run it before SimpanData and a
' grid refresh. Enter moves focus along Faktur, Ref, Tgl, Supplier, Pelanggan, Salesman and Toko,
' and on a code field that is empty or not in its master table it opens a lookup prompt instead of
' moving on. Escape in most fields goes through Batal, which releases the faktur lock and resets
' the form. The form-level KeyDown maps function keys to toolbar buttons, and FormClosing keeps
' the form open while any item row has no quantity.
Imports DevExpress.XtraGrid.Views.Base
Imports BELREVEX.CELLULAR

Partial Public Class frmTukarTambah
    Inherits DevExpress.XtraEditors.XtraForm

#Region "PROCEDURE & FUNCTION"

    ''' <summary>
    ''' Doubles each backslash and each single quote so the text can sit inside a quoted SQL
    ''' literal; Nothing becomes an empty string, so the callers below never concatenate Nothing.
    ''' </summary>
    Private Shared Function SqlValue(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure, which shows a message, focuses
    ''' the offending control and returns False. Any exception is shown as a message, and Exit
    ''' Function then returns the Boolean default, False, so a failed lookup also blocks saving.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            If txtSupp.Text = "" Then
                MsgBox("Supplier tidak boleh kosong.", MsgBoxStyle.Information, "Pesan") : txtSupp.Focus() : Return False
            Else
                If Not bValidFieldValue("MSUPPLIER", "KODE='" & SqlValue(txtSupp.Text) & "'") Then MsgBox("Salah pengisian di kolom Supplier.", MsgBoxStyle.Information, "Pesan") : txtSupp.Focus() : Return False
            End If

            If txtPelanggan.Text = "" Then
                MsgBox("Pelanggan tidak boleh kosong.", MsgBoxStyle.Information, "Pesan") : txtPelanggan.Focus() : Return False
            Else
                If Not bValidFieldValue("MPELANGGAN", "KODE='" & SqlValue(txtPelanggan.Text) & "'") Then MsgBox("Salah pengisian di kolom Pelanggan.", MsgBoxStyle.Information, "Pesan") : txtPelanggan.Focus() : Return False
            End If

            If txtSalesman.Text = "" Then
                MsgBox("Salesman tidak boleh kosong.", MsgBoxStyle.Information, "Pesan") : txtSalesman.Focus() : Return False
            Else
                If Not bValidFieldValue("MSALESMAN", "KODE='" & SqlValue(txtSalesman.Text) & "'") Then MsgBox("Salah pengisian di kolom Salesman.", MsgBoxStyle.Information, "Pesan") : txtSalesman.Focus() : Return False
            End If

            ' Terima and Bayar are optional, but once a payment type code is given, its amount
            ' must be nonzero and within the Netto limit.
            If txtTerima.Text <> "" Then
                If Not bValidFieldValue("MTiPEBAYAR", "KODE='" & SqlValue(txtTerima.Text) & "'") Then MsgBox("Salah pengisian di kolom Terima.", MsgBoxStyle.Information, "Pesan") : txtTerima.Focus() : Return False
                If txtNilaiTerima.Value = 0 Then MsgBox("Nilai Terima tidak boleh kosong", MsgBoxStyle.Information, "Pesan") : txtTerima.Focus() : Return False
                ' Terima is compared against Netto with its sign flipped: with Netto -500 the
                ' largest Terima allowed is 500, while with Netto 200 the limit is -200, so any
                ' positive Terima is refused.
                If txtNilaiTerima.Value > (-1 * txtNetto.Value) Then MsgBox("Nilai Terima tidak boleh lebih besar dari Netto", MsgBoxStyle.Information, "Pesan") : txtNilaiTerima.Focus() : Return False
            End If

            If txtBayar.Text <> "" Then
                If Not bValidFieldValue("MTiPEBAYAR", "KODE='" & SqlValue(txtBayar.Text) & "'") Then MsgBox("Salah pengisian di kolom Bayar.", MsgBoxStyle.Information, "Pesan") : txtBayar.Focus() : Return False
                If txtNilaiBayar.Value = 0 Then MsgBox("Nilai Bayar tidak boleh kosong", MsgBoxStyle.Information, "Pesan") : txtNilaiBayar.Focus() : Return False
                If txtNilaiBayar.Value > txtNetto.Value Then MsgBox("Nilai Bayar tidak boleh lebih besar dari Netto", MsgBoxStyle.Information, "Pesan") : txtNilaiBayar.Focus() : Return False
            End If

            ' Toko is only required when bAdaToko is set. The code held in sTokoPusat is accepted
            ' without an MCABANG lookup, matching the Toko prompt, which adds the MSystem company
            ' row to the MCABANG list.
            If bAdaToko Then
                If txtToko.Text = "" Then
                    MsgBox("Toko tidak boleh kosong.", MsgBoxStyle.Information, "Pesan") : txtToko.Focus() : Return False
                Else
                    If Not txtToko.Text = sTokoPusat Then
                        If Not bValidFieldValue("MCABANG", "KODE='" & SqlValue(txtToko.Text) & "'") Then MsgBox("Salah pengisian di kolom toko.", MsgBoxStyle.Information, "Pesan") : txtToko.Focus() : Return False
                    End If
                End If
            End If

            ' Future dates are refused whatever the MUNDUR_TGL setting is.
            If dtTgl.DateTime > Now Then MsgBox("Invalid Periode. Tanggal tidak bisa lebih besar dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan") : dtTgl.Focus() : Return False

            ' MUNDUR_TGL is the number of calendar days a date may lie back, counting the
            ' reference day itself. Zero or less turns the back-date check off.
            Dim iMundur As Integer = GetFieldValue("MSYSTEM", "", "MUNDUR_TGL", "")

            ' A setting of 1 becomes 0, so only the reference day itself passes. Because iMundur
            ' is now 0, the block below is skipped.
            If iMundur = 1 Then
                iMundur = iMundur - 1
                ' A new faktur is measured from today. When editing, it is measured from the
                ' TGL_INPUT stored for this faktur in TTUKARTAMBAHA, so an older faktur can keep
                ' its original date range.
                If bEdit = False Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Date.Now) > iMundur Then MsgBox("Invalid Periode." & vbNewLine & "Tanggal tidak bisa mundur dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan") : dtTgl.Focus() : Return False
                Else
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TTUKARTAMBAHA", "NO_FAKTUR='" & SqlValue(txtFaktur.Text) & "'", "TGL_INPUT", ""))) > iMundur Then MsgBox("Invalid Periode." & vbNewLine & "Tanggal tidak bisa mundur dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan") : dtTgl.Focus() : Return False
                End If
            End If
            ' A setting of 3 becomes 2: with today as the reference, a date two days back gives
            ' DateDiff 2 and passes, while three days back gives 3 and is refused. The message
            ' shows the reduced number.
            If iMundur > 1 Then
                iMundur = iMundur - 1
                If bEdit = False Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Date.Now) > iMundur Then MsgBox("Invalid Periode." & vbNewLine & "Tanggal hanya bisa mundur " & iMundur & "hari (H-" & iMundur & "), dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan") : dtTgl.Focus() : Return False
                Else
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TTUKARTAMBAHA", "NO_FAKTUR='" & SqlValue(txtFaktur.Text) & "'", "TGL_INPUT", ""))) > iMundur Then MsgBox("Invalid Periode." & vbNewLine & "Tanggal hanya bisa mundur " & iMundur & "hari (H-" & iMundur & "), dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan") : dtTgl.Focus() : Return False
                End If
            End If

            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Unsaved changes are assumed while cmdSimpan is enabled, so only then is the user asked to
    ''' confirm. Confirming, or having nothing unsaved, releases the lock on the current faktur
    ''' number, unlocks the controls, restores the buttons, clears the form and re-enables record
    ''' navigation.
    ''' </summary>
    Private Sub Batal()
        If cmdSimpan.Enabled = True Then
            If MsgBox("Data belum tersimpan." & vbNewLine & "Apakah perubahan data ingin dibatalkan?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                Call UNLOCKED(ModuleProject.eJTrans.FakturPembelian, txtFaktur.Text)
                Call LockedControl(False)
                Call setTombol(True)
                Call ClearForm()
                cmdTambah.Focus()
                cmdPrev.Enabled = True
                cmdNext.Enabled = True
            End If
        Else
            Call UNLOCKED(ModuleProject.eJTrans.FakturPembelian, txtFaktur.Text)
            Call LockedControl(False)
            Call setTombol(True)
            Call ClearForm()
            cmdTambah.Focus()
            cmdPrev.Enabled = True
            cmdNext.Enabled = True
        End If
        ' These lines run whether or not the user confirmed the cancel, so auto-refresh stops
        ' even after answering No.
        Timer1.Enabled = False
        AutoRefresh.Visible = False
    End Sub

#End Region

    Private Sub txtFaktur_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtRef.Focus()
        End If
    End Sub

    Private Sub txtRef_KeyDown(sender As Object, e As KeyEventArgs) Handles txtRef.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Call Batal()
        End If
    End Sub

    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1 always opens the branch prompt. sValues(1) is the second column of the chosen
            ' row, the Kode, given the column order Nama, Kode, Alamat.
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter on an empty Toko opens the prompt rather than saving. With a value it
            ' validates the whole header, saves, reloads the detail grid for this faktur and puts
            ' focus on the second visible grid column so item entry can start.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                If DataIsValid() Then
                    Call SimpanData()
                    Call RefreshGrid(txtFaktur.Text, "")
                    GridView1.RefreshData()
                    grdGrid.Focus()
                    GridView1.FocusedColumn = GridView1.VisibleColumns(1)
                End If
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Call Batal()
        End If
    End Sub

    Private Sub dtTgl_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSupp.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Call Batal()
        ElseIf e.KeyCode = Keys.Down Then
            ' Marking Up and Down as handled stops the date editor from stepping its value with
            ' the arrow keys.
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtSupp_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves on only when the code exists in MSUPPLIER. That lookup has no AKTIF
            ' filter, while the prompt lists only rows with AKTIF=1. After a pick, focus stays
            ' here, so a second Enter is needed to move on.
            If txtSupp.Text = "" Or Not bValidFieldValue("MSUPPLIER", "KODE='" & SqlValue(txtSupp.Text) & "'") Then
                If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER WHERE AKTIF=1", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, True, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtSupp.Text = sValues(1)
                End If
            Else
                txtPelanggan.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER WHERE AKTIF=1", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, True, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSupp.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Call Batal()
        End If
    End Sub

    Private Sub txtPelanggan_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Picking a customer also fills Salesman with that customer's SALESMAN value. The
            ' salesman can still be changed afterwards, and a blank value sends the user to the
            ' salesman prompt on Enter.
            If txtPelanggan.Text = "" Or Not bValidFieldValue("MPELANGGAN", "KODE='" & SqlValue(txtPelanggan.Text) & "'") Then
                If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE AKTIF=1", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, True, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtPelanggan.Text = sValues(1) : txtSalesman.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlValue(txtPelanggan.Text) & "'", "SALESMAN", "").ToString()
                End If
            Else
                txtSalesman.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE AKTIF=1", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, True, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPelanggan.Text = sValues(1) : txtSalesman.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlValue(txtPelanggan.Text) & "'", "SALESMAN", "").ToString()
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Call Batal()
        End If
    End Sub

    Private Sub txtSalesman_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSalesman.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtSalesman.Text = "" Or Not bValidFieldValue("MSALESMAN", "KODE='" & SqlValue(txtSalesman.Text) & "'") Then
                If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE FROM MSALESMAN", "MSALESMAN", New String() {"Nama", "Kode"}, False, {"NAMA"}, {250, 100}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtSalesman.Text = sValues(1)
                End If
            Else
                ' Without a Toko field, Salesman is the last header field, so Enter here runs the
                ' same validate, save and grid-focus sequence as Enter in Toko.
                If bAdaToko Then
                    txtToko.Focus()
                Else
                    If DataIsValid() Then
                        Call SimpanData()
                        Call RefreshGrid(txtFaktur.Text, "")
                        GridView1.RefreshData()
                        grdGrid.Focus()
                        GridView1.FocusedColumn = GridView1.VisibleColumns(1)
                    End If
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE FROM MSALESMAN", "MSALESMAN", New String() {"Nama", "Kode"}, False, {"NAMA"}, {250, 100}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSalesman.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Call Batal()
        End If
    End Sub


    Private Sub txtKet_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKet.KeyDown
        ' With Ctrl held nothing is handled here. Plain Enter is left without any action, so it
        ' does not move focus away from Ket.
        If e.Control = False Then
            If e.KeyCode = Keys.Enter Then
            ElseIf e.KeyCode = Keys.Escape Then
                Call Batal()
            End If
        End If
    End Sub

    Private Sub frmTukarTambah_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Each time the form is activated, focus goes back to cmdTambah, whatever control had it
        ' before.
        cmdTambah.Focus()
    End Sub

    Private Sub frmTukarTambah_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' With no faktur loaded the close goes ahead with no check and no unlock.
        If txtFaktur.Text <> "" Then
            ' Any item row with QTY zero or below blocks closing.
            sSQL = "SELECT * FROM TTUKARTAMBAHB WHERE NO_FAKTUR='" & SqlValue(txtFaktur.Text) & "' AND QTY<=0"
            Dim ds As New DataSet
            ds = GetDataSet("TTUKARTAMBAHB", sSQL)
            If ds.Tables("TTUKARTAMBAHB").Rows.Count > 0 Then
                ' Only the first zero-quantity row is named, with its item name looked up in
                ' MBARANG by its KLP and KODE.
                MsgBox("Tidak bisa tutup form, karena barang '" & GetFieldValue("MBARANG", "KLP='" & SqlValue(ds.Tables("TTUKARTAMBAHB").Rows(0).Item("KLP").ToString) & "' AND KODE='" & SqlValue(ds.Tables("TTUKARTAMBAHB").Rows(0).Item("KODE").ToString) & "'", "NAMA", "").ToString & "' tidak ada Qty.", MsgBoxStyle.Information, "Pesan")
                ' bFormValid is True when closing was refused and False when the close went ahead
                ' and the faktur lock was released.
                bFormValid = True
                e.Cancel = True
                Exit Sub
            Else
                bFormValid = False
                Call UNLOCKED(ModuleProject.eJTrans.FakturPembelian, txtFaktur.Text)
            End If
        End If
    End Sub

    Private Sub frmTukarTambah_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+M and Ctrl+K switch to the first and second tab pages.
        If e.Control = True And e.KeyCode = Keys.M Then
            XtraTabControl1.SelectedTabPageIndex = 0
        ElseIf e.Control = True And e.KeyCode = Keys.K Then
            XtraTabControl1.SelectedTabPageIndex = 1
        ElseIf e.KeyCode = Keys.Escape Then
            If PanelCetak.Visible = True Then
                PanelCetak.Visible = False
            Else
                If cmdTambah.Enabled = True Then
                    Me.Close()
                ElseIf cmdCetak.Enabled = True Then
                    Call Batal() : cmdCetak.Enabled = False
                End If
            End If
        ElseIf e.KeyCode = Keys.F3 Then
            ' The search panel toggles only when the grid has more than one row. Hiding it also
            ' clears the search text and reloads the grid for the current faktur.
            If GridView1.RowCount > 1 Then
                If panelSearch.Visible = False Then
                    panelSearch.Visible = True : txtSearch.Focus()
                Else
                    panelSearch.Visible = False : txtSearch.Text = "" : Call RefreshGrid(txtFaktur.Text, "")
                End If
            End If
        ElseIf e.KeyCode = Keys.F4 Then
            ' F4 to F8 and F12 trigger toolbar buttons through PerformClick, and only when the
            ' button is enabled, so the shortcuts follow the same enable rules as the buttons.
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
        ElseIf e.Control = True And e.KeyCode = Keys.I Then
            ' bDariForm is set before opening the serial-number or edit dialogs.
            bDariForm = True : frmSN()
        ElseIf e.Control = True And e.KeyCode = Keys.E Then
            bDariForm = True : frmEdit()
        ElseIf e.Control = True And e.KeyCode = Keys.Right Then
            If cmdNext.Enabled = True Then cmdNext.PerformClick()
        ElseIf e.Control = True And e.KeyCode = Keys.Left Then
            If cmdPrev.Enabled = True Then cmdPrev.PerformClick()
        ElseIf e.Shift And e.KeyCode = Keys.F1 Then
            ' Shift+F1 shows who entered or edited the faktur, and only for a faktur that already
            ' exists in TTUKARTAMBAHA.
            If bValidFieldValue("TTUKARTAMBAHA", "NO_FAKTUR='" & SqlValue(txtFaktur.Text) & "'") Then Call ShowInfoUserEdit(ModuleProject.eJTrans.TukarTambah, txtFaktur.Text)
        ElseIf e.Shift And e.KeyCode = Keys.F10 Then
            ' Unposting with Shift+F10 needs all of these: the faktur is saved, it has entries in
            ' TNERACATRADING, the logged-in user's UNPOST flag in MLOGIN is "1", and the user
            ' answers Yes.
            If bValidFieldValue("TTUKARTAMBAHA", "NO_FAKTUR='" & SqlValue(txtFaktur.Text) & "'") Then
                If bValidFieldValue("TNERACATRADING", "NOBUK='" & SqlValue(txtFaktur.Text) & "'") Then
                    If GetFieldValue("MLOGIN", "UID='" & SqlValue(sUserName) & "'", "UNPOST", "").ToString = "1" Then
                        If MsgBox("Faktur " & txtFaktur.Text & " akan di Unpost dari GL?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            ' All TNERACATRADING rows with this NOBUK are deleted in a single
                            ' statement, and no other table is changed here.
                            sSQL = "DELETE FROM TNERACATRADING WHERE NOBUK='" & SqlValue(txtFaktur.Text) & "' "
                            ExecuteSQL(sSQL)
                            MsgBox("Unpost berhasil", MsgBoxStyle.Information)
                        End If
                    End If
                End If
            End If
        End If

    End Sub
End Class
