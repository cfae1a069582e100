' Provides the field validation, keyboard flow and form events for a replacement-return entry form
' whose header is stored in TGANTIRETUR2A. Adding a record starts in cmdTambah_Click. The user
' then moves with Enter from reference to date, customer and salesman, and on to branch when
' bAdaToko is set. The last Enter runs DataIsValid and, only if it passes, SimpanData and a grid
' refresh. Batal and FormClosing release the per-invoice lock through UNLOCKED, and the shared
' flags bEdit and bAdaToko decide which validation and navigation branches run.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors

Partial Public Class frmGantiRetur2
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Escapes text for use inside a single-quoted SQL literal by doubling each backslash first and
    ''' then each single quote, so O'Neil becomes O''Neil and a\b becomes a\\b; every WHERE clause
    ''' built in this form wraps user text with it.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        Return Replace(Replace(value, "\", "\\"), "'", "''")
    End Function

    Private Sub ShowPopUpPiutang()
        Try


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fungsi akan mengembalikan hasil validasi terhadap data yang masuk
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function DataIsValid() As Boolean
        ' Checks run in a fixed order and the first failure shows a message, focuses the offending
        ' control and returns False. If any lookup throws, the Catch shows the error and Exit
        ' Function returns the Boolean default, False, so saving is blocked.
        Try
            Dim iMundurTgl As Integer
            'validasi pertama utk program trial
            If bTrial = True Then
                ' In trial mode the count covers all stored rows, so adding is refused once more
                ' than 1500 rows already exist.
                sSQL = "SELECT COUNT(NO_FAKTUR) AS JUMLAH FROM TGANTIRETUR2A"
                Dim MyData As New DataSet
                MyData = GetDataSet("TGANTIRETUR2A", sSQL)
                If CDbl(MyData.Tables("TGANTIRETUR2A").Rows(0)("JUMLAH")) > 1500 Then
                    MsgBox("Ini adalah program trial. Semua transaksi hanya dibatasi sampai 1500 transaksi saja.")
                    Return False
                    Exit Function
                End If
            End If
            'method validasi input data apabila tambah data baru
            If Not bEdit Then
                ' The duplicate-reference check only runs when the system setting
                ' DUPLIKAT_REFGANTISERVICE is "1". An empty reference is never checked in add
                ' mode.
                If GetFieldValue("MSYSTEM", "", "DUPLIKAT_REFGANTISERVICE", "").ToString = "1" Then
                    If txtRef.Text <> "" Then
                        If bValidFieldValue("TGANTIRETUR2A", "REF='" & SqlText(txtRef.Text) & "'") = True Then
                            MsgBox("Ref. duplikat", MsgBoxStyle.Information, "Pesan")
                            txtRef.Focus()
                            Return False
                            Exit Function
                        End If
                    End If
                End If
            Else 'method validasi input data apabila edit data
                If GetFieldValue("MSYSTEM", "", "DUPLIKAT_REFGANTISERVICE", "").ToString = "1" Then
                    ' In edit mode the check only fires when the reference differs from the one
                    ' stored for this invoice, so a record keeping its own reference does not
                    ' match itself as a duplicate.
                    If txtRef.Text <> GetFieldValue("TGANTIRETUR2A", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'", "REF", "").ToString Then
                        If bValidFieldValue("TGANTIRETUR2A", "REF='" & SqlText(txtRef.Text) & "'") = True Then
                            MsgBox("Ref. duplikat", MsgBoxStyle.Information, "Pesan")
                            txtRef.Focus()
                            Return False
                            Exit Function
                        End If
                    End If
                End If
            End If
            If txtPelanggan.Text = "" Then
                MsgBox("Pelanggan tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtPelanggan.Focus()
                Return False
                Exit Function
            ElseIf bValidFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan.Text) & "'") <> True Then
                MsgBox("Salah pengisian di kolom Pelanggan.", MsgBoxStyle.Information, "Pesan")
                txtPelanggan.Focus()
                Return False
                Exit Function
            End If
            If txtSalesman.Text = "" Then
                MsgBox("Salesman tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtSalesman.Focus()
                Return False
                Exit Function
            ElseIf bValidFieldValue("MSALESMAN", "KODE='" & SqlText(txtSalesman.Text) & "'") <> True Then
                MsgBox("Salah pengisian di kolom Salesman.", MsgBoxStyle.Information, "Pesan")
                txtSalesman.Focus()
                Return False
                Exit Function
            ElseIf bValidFieldValue("MSALESMAN", "KODE='" & SqlText(txtSalesman.Text) & "' AND AKTIF=1") <> True Then
                MsgBox("Salah pengisian di kolom Salesman.", MsgBoxStyle.Information, "Pesan")
                txtSalesman.Focus()
                Return False
                Exit Function
            End If
            'validasi toko
            If bAdaToko = True Then
                If txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                    txtToko.Focus()
                    Return False
                    Exit Function
                ElseIf txtToko.Text <> sTokoPusat AndAlso bValidFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'") = False Then
                    MsgBox("Salah pengisian di kolom toko.", MsgBoxStyle.Information, "Pesan")
                    txtToko.Focus()
                    Return False
                    Exit Function
                End If
            End If
            'cek invalid tanggal
            If dtTgl.DateTime > Now Then
                MsgBox("Invalid Periode. Tanggal tidak bisa lebih besar dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                dtTgl.Focus()
                Return False
                Exit Function
            End If
            ' MUNDUR_TGL limits how far the date may go back. Values of 0 or below apply no limit,
            ' 1 forbids any backdating, and N above 1 allows N-1 days back. Add mode counts from
            ' today; edit mode counts from the stored TGL_INPUT.
            iMundurTgl = GetFieldValue("MSYSTEM", "", "MUNDUR_TGL", "")
            ' With the setting at 1 the allowance becomes 0, so any date one or more days before
            ' the reference day fails. Because the variable is then 0, the following block for
            ' values above 1 does not run.
            If iMundurTgl = 1 Then
                iMundurTgl = iMundurTgl - 1
                If bEdit = False Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Date.Now) > iMundurTgl Then
                        MsgBox("Invalid Periode." & vbNewLine & _
                               "Tanggal tidak bisa mundur dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                        Exit Function
                    End If
                Else
                    ' In edit mode the reference day is the record's stored TGL_INPUT, so
                    ' reopening an old record days later does not by itself fail the backdating
                    ' rule.
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TGANTIRETUR2A", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'", "TGL_INPUT", ""))) > iMundurTgl Then
                        MsgBox("Invalid Periode." & vbNewLine & _
                               "Tanggal tidak bisa mundur dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                        Exit Function
                    End If
                End If
            End If
            ' Example: a setting of 3 becomes an allowance of 2, so a date 2 days back passes and
            ' one 3 days back fails with the message "H-2".
            If iMundurTgl > 1 Then
                iMundurTgl = iMundurTgl - 1
                If bEdit = False Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Date.Now) > iMundurTgl Then
                        MsgBox("Invalid Periode." & vbNewLine & _
                               "Tanggal hanya bisa mundur " & iMundurTgl & "hari (H-" & iMundurTgl & "), dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                        Exit Function
                    End If
                Else
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TGANTIRETUR2A", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'", "TGL_INPUT", ""))) > iMundurTgl Then
                        MsgBox("Invalid Periode." & vbNewLine & _
                               "Tanggal hanya bisa mundur " & iMundurTgl & "hari (H-" & iMundurTgl & "), dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                        Exit Function
                    End If
                End If
            End If
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Error")
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Cancels the current entry. It releases the lock on the current invoice number, restores the
    ''' control and button state that Load sets, clears the form and re-enables record navigation. A
    ''' Yes/No confirmation is only asked when cmdSimpan is enabled, which this form treats as
    ''' having unsaved input.
    ''' </summary>
    Private Sub Batal()
        If cmdSimpan.Enabled = True Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah perubahan data ingin dibatalkan?", _
                vbQuestion + vbYesNo, "Perhatian") = vbYes Then
                UNLOCKED(eJTrans.GantiRetur, txtFaktur.Text)
                LockedControl(False)
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
                cmdPrev.Enabled = True
                cmdNext.Enabled = True
            End If
        Else
            UNLOCKED(eJTrans.GantiRetur, txtFaktur.Text)
            LockedControl(False)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
            cmdPrev.Enabled = True
            cmdNext.Enabled = True
        End If
        ' These lines run even when the user answers No, so the auto-refresh timer stops either
        ' way.
        Timer1.Enabled = False
        AutoRefresh.Visible = False
    End Sub

    ''' <summary>
    ''' Prosedur KeyDown untuk txtFaktur
    ''' Prosedur KeyDown pada kontrol ini akan menangani proses dimana user menekan tombol Enter pada saat txtFaktur masih
    ''' memiliki fokus
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtFaktur_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur.KeyDown
        ' Enter moves focus along the header fields in the same order used by the following
        ' handlers, ending in a save from txtSalesman or txtToko.
        If e.KeyCode = Keys.Enter Then
            txtRef.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Prosedur KeyDown untuk txtRef
    ''' Prosedur KeyDown pada kontrol ini akan menangani proses dimana user menekan tombol Enter pada saat txtRef masih
    ''' memiliki fokus
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtRef_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles txtRef.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
   Handles txtToko.KeyDown
        ' ShowPrompt fills sValues with the selected row's columns in SELECT order. For
        ' "NAMA,KODE,AL1", index 1 is KODE, which is why the code, not the name, is written to the
        ' text box.
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                 {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                 {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                'save data
                If DataIsValid() = False Then Exit Sub
                ' Save path: validation must pass before SimpanData. The grid is then reloaded for
                ' this invoice and focused. txtSalesman_KeyDown repeats the same sequence when
                ' there is no branch field.
                SimpanData()
                RefreshGrid(txtFaktur.Text, "")
                GridView1.RefreshData()
                grdGrid.Focus()
                ' VisibleColumns(1) is the second visible column, so at least two visible grid
                ' columns are expected here.
                GridView1.FocusedColumn = GridView1.VisibleColumns(1)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    ''' <summary>
    ''' Prosedur KeyDown untuk dtTGL
    ''' Prosedur KeyDown pada kontrol ini akan menangani proses dimana user menekan tombol Enter pada saat dtTGL masih
    ''' memiliki fokus
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dtTgl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPelanggan.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        ElseIf e.KeyCode = Keys.Down Then
            ' Marking Up and Down as handled keeps these keys from reaching the date editor, so
            ' they do not change the entered date.
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Prosedur GotFocus untuk txtTerm.
    ''' Prosedur ini dipanggil pada saat txtTerm mendapat fokus. Prosedur ini akan menghitung tanggal jatuh tempo
    ''' berdasarkan hari termin ditambahkan dengan tanggal faktur
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtTerm_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTerm.GotFocus
        ' Due date equals the invoice date plus the term in days; a term of 14 puts dtJTGL 14 days
        ' after dtTgl. It is recalculated each time txtTerm gets focus, so it follows later date
        ' edits only after a refocus.
        dtJTGL.DateTime = dtTgl.DateTime.AddDays(Convert.ToDouble(txtTerm.Value))
    End Sub

    Private Sub txtTerm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTerm.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPelanggan.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    ''' <summary>
    ''' Prosedur KeyDown untuk txtPelanggan
    ''' Prosedur KeyDown pada kontrol ini akan menangani proses dimana user menekan tombol Enter pada saat txtPelanggan masih
    ''' memiliki fokus
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtPelanggan_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' An empty or unknown code opens a prompt over active customers only. After a pick,
            ' focus stays here and a second Enter is needed to move on. A valid code moves
            ' straight to txtSalesman without reloading salesman or term.
            If txtPelanggan.Text = "" Or bValidFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan.Text) & "'") = False Then
                If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE AKTIF=1", "MPELANGGAN", _
                              {"Nama", "Kode", "Alamat"}, True, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.PELANGGAN, _
                              eJTrans.Master, "", "") Then
                    txtPelanggan.Text = sValues(1)
                    ' Choosing a customer overwrites the salesman and term with that customer's
                    ' defaults from MPELANGGAN. CInt requires TERM to be numeric, and a failure is
                    ' not caught in this handler.
                    txtSalesman.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan.Text) & "'", "SALESMAN", "").ToString
                    txtTerm.Value = CInt(GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan.Text) & "'", "TERM", ""))
                End If
            Else
                txtSalesman.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE AKTIF=1", "MPELANGGAN", _
                          {"Nama", "Kode", "Alamat"}, True, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.PELANGGAN, _
                          eJTrans.Master, "", "") Then
                txtPelanggan.Text = sValues(1)
                txtSalesman.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan.Text) & "'", "SALESMAN", "").ToString
                txtTerm.Value = CInt(GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan.Text) & "'", "TERM", ""))
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    ''' <summary>
    ''' Prosedur KeyDown untuk txtSalesman
    ''' Prosedur KeyDown pada kontrol ini akan menangani proses dimana user menekan tombol Enter pada saat txtSalesman masih
    ''' memiliki fokus
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtSalesman_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSalesman.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Same pattern as the customer field: an empty or unknown code opens the
            ' active-salesman prompt, and only a recognised code lets Enter go on to the branch
            ' field or straight to saving.
            If txtSalesman.Text = "" Or bValidFieldValue("MSALESMAN", "KODE='" & SqlText(txtSalesman.Text) & "'") = False Then
                If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE FROM MSALESMAN WHERE AKTIF=1", "MSALESMAN", _
                              {"Nama", "Kode"}, True, {"NAMA"}, {250, 100}, {True, True}, enumMaster.SALESMAN, _
                              eJTrans.Master, "", "") Then txtSalesman.Text = sValues(1)
            Else
                If bAdaToko = True Then
                    txtToko.Focus()
                Else
                    'save data
                    If DataIsValid() = False Then Exit Sub
                    SimpanData()
                    RefreshGrid(txtFaktur.Text, "")
                    GridView1.RefreshData()
                    grdGrid.Focus()
                    GridView1.FocusedColumn = GridView1.VisibleColumns(1)
                End If

            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE FROM MSALESMAN WHERE AKTIF=1", "MSALESMAN", _
                          {"Nama", "Kode"}, True, {"NAMA"}, {250, 100}, {True, True}, enumMaster.SALESMAN, _
                          eJTrans.Master, "", "") Then txtSalesman.Text = sValues(1)
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub dtTgl2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
   Handles dtTgl2.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtTerm.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtKet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
   Handles txtKet.KeyDown
        ' Keys pressed with Ctrl are ignored here. Plain Enter does nothing, so it does not leave
        ' the remarks field, and only plain Escape cancels.
        If e.Control = False Then
            If e.KeyCode = Keys.Enter Then
            ElseIf e.KeyCode = Keys.Escape Then
                Batal()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Prosedur Activated pada form
    ''' Prosedur ini akan dipanggil pada saat form tampil di layar. Prosedur memberikan nilai fokus pada cmdTambah.
    ''' Karena cmdTambah default yang tampil pada saat load
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmGantiRetur2_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Every time the form is activated, focus returns to the add button, including when
        ' switching back from another window.
        cmdTambah.Focus()
    End Sub

    ''' <summary>
    ''' Prosedur FormClosing
    ''' Prosedur ini akan dipanggil pada saat event FormClosing dipanggil
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmGantiRetur2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Releases the lock for the shown invoice on any close path, including cmdKeluar and
        ' Escape, as long as an invoice number is present.
        If txtFaktur.Text <> "" Then UNLOCKED(eJTrans.GantiRetur, txtFaktur.Text)
    End Sub

    ''' <summary>
    ''' Prosedur KeyDown pada kontrol ini akan menangani proses jika ada kombinasi tombol yang ditekan oleh user
    ''' Apabila ada kombinasi tombol yang ditekan pada saat kontrol ini memiliki fokus, maka prosedur akan menangani rutin
    ''' yang dipanggil oleh kombinasi tombol tersebut
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmGantiRetur2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'Tombol ESC
        If e.KeyCode = Keys.Escape Then
            ' Escape closes the innermost open layer first: the general-customer panel, then the
            ' print-related panels in the order tested. Only when none of these is visible does it
            ' close the form (idle state, add button enabled) or cancel an entry whose print
            ' button is enabled.
            If panelPelangganUmum.Visible = True Then
                panelPelangganUmum.Visible = False
                txtSalesman.Focus()
            Else
                If PanelTipeCetak.Visible = True Then
                    PanelCetak.Visible = False
                ElseIf panelMedia.Visible = True Then
                    PanelTipeCetak.Visible = True
                ElseIf panelSN.Visible = True Then
                    panelMedia.Visible = True
                ElseIf PanelCetak.Visible = True Then
                    PanelCetak.Visible = False
                ElseIf cmdTambah.Enabled = True Then
                    Close()
                ElseIf cmdCetak.Enabled = True Then
                    Batal()
                    cmdCetak.Enabled = False
                End If
            End If
        Else
            'Tombol F3
            If e.KeyCode = Keys.F3 Then
                ' F3 toggles the search panel only when the grid has more than one row. Hiding it
                ' clears the search text and reloads the grid for the current invoice without a
                ' filter.
                If GridView1.RowCount > 1 Then
                    If panelSearch.Visible = False Then
                        panelSearch.Visible = True
                        txtSearch.Focus()
                    Else
                        panelSearch.Visible = False
                        txtSearch.Text = ""
                        RefreshGrid(txtFaktur.Text, "")
                    End If
                End If
                'Tombol F4
            ElseIf e.KeyCode = Keys.F4 Then
                ' Function keys act only through enabled buttons via PerformClick, so they follow
                ' the same permission and state rules as mouse clicks.
                If cmdTambah.Enabled = True Then
                    cmdTambah.PerformClick()
                End If
                'Tombol F5
            ElseIf e.KeyCode = Keys.F5 Then
                If cmdUbah.Enabled = True Then
                    cmdUbah.PerformClick()
                End If
                'Tombol F6
            ElseIf e.KeyCode = Keys.F6 Then
                If cmdHapus.Enabled = True Then
                    cmdHapus.PerformClick()
                End If
                'Tombol F7
            ElseIf e.KeyCode = Keys.F7 Then
                If cmdTabel.Enabled = True Then
                    cmdTabel.PerformClick()
                End If
                'Tombol F8
            ElseIf e.KeyCode = Keys.F8 Then
                If cmdCetak.Enabled = True Then
                    cmdCetak.PerformClick()
                End If
                'Tombol F12
            ElseIf e.KeyCode = Keys.F12 Then
                If cmdSimpan.Enabled = True Then
                    cmdSimpan.PerformClick()
                End If
            ElseIf e.Control And e.KeyCode = Keys.I Then
                bDariForm = True
                frmSN()
            ElseIf e.Control And e.KeyCode = Keys.E Then
                bDariForm = True
                frmEdit()
            ElseIf e.Control And e.KeyCode = Keys.Right Then
                If cmdNext.Enabled = True Then
                    cmdNext.PerformClick()
                End If
            ElseIf e.Control And e.KeyCode = Keys.Left Then
                If cmdPrev.Enabled = True Then
                    cmdPrev.PerformClick()
                End If
            ElseIf e.Shift And e.KeyCode = Keys.F1 Then
                ' Edit history is only shown for an invoice already stored in TGANTIRETUR2A, so a
                ' new unsaved number does nothing.
                If bValidFieldValue("TGANTIRETUR2A", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'") = False Then Exit Sub
                ShowInfoUserEdit(eJTrans.GantiRetur, txtFaktur.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Prosedur Load pada form
    ''' Prosedur ini akan dipanggil pada saat form akan ditampilkan. Prosedur ini akan menginisialisasi control lookupedit
    ''' yang ada di form ini, mengunci kontrol input dan mengatur tombol serta tampilan kolom cabang.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmGantiRetur2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Startup leaves the form idle: controls in the LockedControl(False) state, buttons in the
        ' setTombol(True) state, printing disabled and the print panel hidden.
        SetLookUpGD()
        LockedControl(False)
        cmdTambah.Focus()
        SetIconToolbar()
        setTombol(True)
        cmdCetak.Enabled = False
        lblCetak.Text = ""
        PanelCetak.Visible = False
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        ' The branch label and fields are hidden first and shown again only when the shared flag
        ' bAdaToko is set, matching the branch checks in DataIsValid and the Enter flow.
        If bAdaToko = True Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
        Timer2.Enabled = True

    End Sub

    Private Sub frmGantiRetur2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        PanelControl1.Width = Width - 20
        PanelControl1.Height = Height - PanelControl2.Height - 20
        ' The grid keeps a fixed 386-pixel offset from the form height; a form 786 pixels tall
        ' gives a 400-pixel grid.
        grdGrid.Height = Height - 386
    End Sub

    Private Sub cmdTambah_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        ' Adding requires permission "RS6" for the current user level; without it nothing changes
        ' on the form.
        If cekPermission(iLevelUser, "RS6", eTipeProses.Data, "") = False Then Exit Sub
        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdCetak.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False
        ' Navigation and the edit, delete and print buttons stay disabled until Batal re-enables
        ' them, so the user cannot move to another record mid-entry.
        LockedControl(True)
        ClearForm()
        bEdit = False
        dtTgl.DateTime = Now
        dtTgl2.DateTime = Now
        dtJTGL.DateTime = Now
        lblCetak.Text = "0"
        ' The new invoice number is generated from the entry date set just above, so the dates
        ' must be assigned before this call.
        txtFaktur.Text = GetAutoNumber(eJTrans.GantiRetur2, dtTgl.DateTime, "").ToString
        txtRef.Focus()
        ' Timer1 runs only while an entry is open; Batal switches it off again together with the
        ' AutoRefresh indicator.
        Timer1.Enabled = True
        bJatuhTempo = False
        bJatuhTempo2 = False
    End Sub

    Private Sub cmdBatal_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        setTombol(True)
        ClearForm()
        cmdTambah.Focus()
    End Sub

    Private Sub cmdKeluar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        ' Leaving with cmdSimpan enabled asks for confirmation first. Closing still goes through
        ' FormClosing, which releases the invoice lock.
        If cmdSimpan.Enabled = True Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah anda tetap ingin menutup form ini?", vbQuestion + vbYesNo, "Perhatian") = vbYes Then
                Close()
            End If
        Else
            Close()
        End If
    End Sub
End Class
