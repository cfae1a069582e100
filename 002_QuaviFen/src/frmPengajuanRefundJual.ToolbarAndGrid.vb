' Runs the refund-request entry screen: keyboard shortcuts, start-up and resize layout, the
' toolbar commands and editing of the item grid. The toolbar state drives the workflow. Add and
' Edit put the form into entry mode with setTombol(False) and LockedControl(True). Save first
' writes the header, and on a later save it recomputes line totals and returns the form to browse
' mode. Edit and Delete refuse a note that already has matching TNOTAKREDITB rows, and an Edit by
' any user other than ADMINISTRATOR takes a record lock that the later save releases. Grid rows
' are deleted from TPENGAJUANREFUNDJUALB only once their serial-number rows are gone.
Imports BELREVEX
Imports BELREVEX.CELLULAR

Partial Public Class frmPengajuanRefundJual
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub frmPengajuanRefundJual_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape is checked in priority order, so an open print panel takes the key first and
            ' the form cannot close while print options are showing.
            If PanelCetak.Visible Then
                PanelCetak.Visible = False
            ElseIf cmdTambah.Enabled Then
                Me.Close()
            ElseIf cmdCetak.Enabled Then
                Call Batal()
                cmdCetak.Enabled = False
            End If
        ElseIf e.KeyCode = Keys.F3 Then
            ' F3 does nothing unless the grid has more than one row. Closing the search panel
            ' clears the search text and reloads the current note's grid with an empty filter.
            If GridView1.RowCount > 1 Then
                If Not panelSearch.Visible Then
                    panelSearch.Visible = True
                    txtSearch.Focus()
                Else
                    panelSearch.Visible = False
                    txtSearch.Text = ""
                    RefreshGrid(txtNota.Text, "")
                End If
            End If
        ElseIf e.KeyCode = Keys.F4 Then
            ' Function keys replay toolbar clicks only while the matching button is enabled, so
            ' shortcuts follow the same state rules as the mouse.
            If cmdTambah.Enabled Then cmdTambah.PerformClick()
        ElseIf e.KeyCode = Keys.F5 Then
            If cmdUbah.Enabled Then cmdUbah.PerformClick()
        ElseIf e.KeyCode = Keys.F6 Then
            If cmdHapus.Enabled Then cmdHapus.PerformClick()
        ElseIf e.KeyCode = Keys.F7 Then
            If cmdTabel.Enabled Then cmdTabel.PerformClick()
        ElseIf e.KeyCode = Keys.F8 Then
            If cmdCetak.Enabled Then cmdCetak.PerformClick()
        ElseIf e.KeyCode = Keys.F12 Then
            If cmdSimpan.Enabled Then cmdSimpan.PerformClick()
        ElseIf e.Control And e.KeyCode = Keys.I Then
            ' bDariForm is set before each helper opens, so the helper can tell it was started
            ' from this form's shortcut.
            bDariForm = True
            Call frmSN()
        ElseIf e.Control And e.KeyCode = Keys.E Then
            bDariForm = True
            Call frmEdit()
        ElseIf e.Control And e.KeyCode = Keys.Right Then
            If cmdNext.Enabled Then cmdNext.PerformClick()
        ElseIf e.Control And e.KeyCode = Keys.Left Then
            If cmdPrev.Enabled Then cmdPrev.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' The form starts in browse mode with controls locked and Print disabled until a record is
    ''' loaded. The store fields appear only when bAdaToko is set.
    ''' </summary>
    Private Sub frmPengajuanRefundJual_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetLookUpGD()
        Call LockedControl(False)
        cmdTambah.Focus()
        Call SetIconToolbar()
        Call setTombol(True)
        cmdCetak.Enabled = False
        lblCetak.Text = ""
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        If bAdaToko Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
    End Sub
    Private Sub frmPengajuanRefundJual_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Panels keep fixed margins and the grid fills whatever height is left. For example, an
        ' 800-pixel-high form gives a 495-pixel grid.
        PanelControl1.Width = Me.Width - 20
        PanelControl1.Height = Me.Height - PanelControl2.Height - 20
        grdGrid.Height = Me.Height - 305
    End Sub
    Private Sub cmdTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        ' Entry mode is entered only after the permission check for module T10 passes.
        If Not cekPermission(iLevelUser, "T10", CELLULAR.eTipeProses.TAMBAH, "") Then Exit Sub
        Call setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdCetak.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False
        Call LockedControl(True)
        ' The form is cleared before the dates and number are filled in; clearing afterwards would
        ' wipe them.
        Call ClearForm()

        bEdit = False
        dtTgl.DateTime = Now
        dTBELI_d.DateTime = Now
        dTBELI_s.DateTime = Now
        lblCetak.Text = "0"
        ' The auto number is built from dtTgl, so the date must be set before this line. lblCetak
        ' starts at "0" for a note that is not yet printed.
        txtNota.Text = GetAutoNumber(eJTrans.PengajuanRefundJual, dtTgl.DateTime, "").ToString
        txtRef.Focus()
        Timer1.Enabled = True
    End Sub
    ''' <summary>
    ''' Restores the browse toolbar and clears the form. It has no Handles clause, so it runs only
    ''' where it is wired up by other code.
    ''' </summary>
    Private Sub cmdBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call setTombol(True)
        Call ClearForm()
        cmdTambah.Focus()
    End Sub
    Private Sub cmdKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        ' An enabled Save button means there may be unsaved input, so closing asks for
        ' confirmation first, and answering No keeps the form open.
        If cmdSimpan.Enabled Then
            If MsgBox("Data belum tersimpan." + vbCrLf + "Apakah anda tetap ingin menutup form ini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                Me.Close()
            Else
                Exit Sub
            End If
        Else
            Me.Close()
        End If
    End Sub
    Private Sub cmdUbah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUbah.Click
        ' A True result from LockTransaksi blocks the edit before the permission check is even
        ' made.
        If LockTransaksi(7, txtNota.Text, dtTgl.DateTime, True, False) Then Exit Sub

        If Not cekPermission(iLevelUser, "T10", CELLULAR.eTipeProses.UBAH, "") Then Exit Sub

        ' The uppercase comparison makes the ADMINISTRATOR bypass case-insensitive. That user
        ' skips both the credit-note check and the record lock.
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            Dim ds As New System.Data.DataSet
            Dim sPesan As String = ""

            ds = GetDataSet("TNOTAKREDITB", "SELECT * FROM TNOTAKREDITB WHERE NO_FAKTUR='" & SqlText(txtNota.Text) & "'")
            If ds.Tables("TNOTAKREDITB").Rows.Count > 0 Then
                For i As Integer = 0 To ds.Tables("TNOTAKREDITB").Rows.Count - 1
                    ' Each matching row adds a line such as "VOUCHER : x ,TGL : dd/MM/yyyy". TGL
                    ' is turned into text and back with CDate, so it has to parse in the current
                    ' culture.
                    sPesan = sPesan & "VOUCHER : " & ds.Tables("TNOTAKREDITB").Rows(i)("VOUCHER").ToString & " ,TGL : " & Format(CDate(ds.Tables("TNOTAKREDITB").Rows(i)("TGL").ToString), "dd/MM/yyyy").ToString & " " & vbCrLf
                Next
                MsgBox("Transaksi '" & txtNota.Text & "' tidak bisa di ubah karena sudah ada penerimaan." & vbCrLf & sPesan, MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If
            ' If another session already holds the lock, the edit is abandoned. Otherwise LOCKED
            ' claims it, and UNLOCKED releases it in cmdSimpan_Click.
            If Not bFakturLocked(eJTrans.PengajuanRefundJual, txtNota.Text) Then
                LOCKED(eJTrans.PengajuanRefundJual, txtNota.Text)
            Else
                Exit Sub
            End If
        End If

        Call setTombol(False)
        cmdCetak.Enabled = False
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False
        cmdTabel.Enabled = False
        Call LockedControl(True)
        ' The store code stays fixed while an existing note is being edited.
        txtToko.Enabled = False
        dtTgl.Focus()
        Timer1.Enabled = True

        ' This check uses the user level, not the user name: only level ADMIN may change the date
        ' of an existing note.
        If iLevelUser.ToUpper <> "ADMIN" Then
            dtTgl.Enabled = False
        End If
    End Sub
    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        If Not DataIsValid() Then Exit Sub
        ' Save works in two stages. If no header row exists yet, the header is saved and the form
        ' stays in entry mode so that items can be added. If the header already exists, the save
        ' releases the lock, recomputes totals and returns the form to browse mode.
        If Not bValidFieldValue("TPENGAJUANREFUNDJUALA", "NO_NOTA='" & SqlText(txtNota.Text) & "'") Then
            Call SimpanData()
            RefreshGrid(txtNota.Text, "")
            MsgBox("Header berhasil disimpan.", MsgBoxStyle.Information, "Message")
            Exit Sub
        Else
            Call SimpanData()

            UNLOCKED(eJTrans.PengajuanRefundJual, txtNota.Text)

            ' Totals for every line are recomputed in the database, replacing any values typed
            ' into the grid. For example, QTY 2 with HARGA_LAMA 100000 and HARGA 90000 stores
            ' 20000.
            sSQL = "UPDATE TPENGAJUANREFUNDJUALB SET TOTAL=QTY*(HARGA_LAMA-HARGA) WHERE NO_NOTA='" & SqlText(txtNota.Text) & "'"
            ExecuteSQL(sSQL)

            RefreshData(txtNota.Text)
            cmdSimpan.Enabled = False
            cmdCetak.Enabled = True
            cmdTambah.Enabled = True
            cmdTabel.Enabled = True
            cmdHapus.Enabled = True
            cmdPrev.Enabled = True
            cmdNext.Enabled = True

            Call LockedControl(False)
            cmdCetak.Focus()
            Timer1.Enabled = False
            AutoRefresh.Visible = False
        End If
    End Sub
    Private Sub cmdTabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTabel.Click
        ' In multi-store mode the list is limited to the current store sToko, unless bAdaToko is
        ' set, in which case notes from every store are listed.
        If bMultiToko Then
            sSQL = "SELECT A.NO_NOTA AS BUKTI,A.REF,A.TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK " & _
            "FROM TPENGAJUANREFUNDJUALA A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & _
            IIf(bAdaToko, "", "WHERE A.CABANG='" & SqlText(sToko) & "' ")
        Else
            sSQL = "SELECT A.NO_NOTA AS BUKTI,A.REF,A.TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK " & _
            "FROM TPENGAJUANREFUNDJUALA A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE "
        End If

        If ShowPrompt("Prompt Refund Penjualan", CELLULAR.sSQL, "TPENGAJUANREFUNDJUALA", _
           New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Cetak"}, True, _
           New String() {"NO_NOTA DESC"}, New Integer() {150, 100, 100, 200, 100, 60}, _
           New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, _
           eJTrans.Master, "", "") Then
            ' sValues(0) is the first prompt column, the note number, and it is used to reload the
            ' full record.
            RefreshData(sValues(0))
            cmdCetak.Enabled = True
            cmdTambah.Focus()
        End If
    End Sub
    Private Sub cmdHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHapus.Click
        ' Delete passes through the same gates as Edit, but the credit-note check here applies to
        ' every user, ADMINISTRATOR included.
        If LockTransaksi(7, txtNota.Text, dtTgl.DateTime, True, False) Then Exit Sub

        If Not cekPermission(iLevelUser, "T10", CELLULAR.eTipeProses.HAPUS, "") Then Exit Sub

        Dim ds As New System.Data.DataSet
        Dim sPesan As String = ""

        ds = GetDataSet("TNOTAKREDITB", "SELECT * FROM TNOTAKREDITB WHERE NO_FAKTUR='" & SqlText(txtNota.Text) & "'")
        If ds.Tables("TNOTAKREDITB").Rows.Count > 0 Then
            For i As Integer = 0 To ds.Tables("TNOTAKREDITB").Rows.Count - 1
                sPesan = sPesan & "VOUCHER : " & ds.Tables("TNOTAKREDITB").Rows(i)("VOUCHER").ToString & " ,TGL : " & Format(CDate(ds.Tables("TNOTAKREDITB").Rows(i)("TGL").ToString), "dd/MM/yyyy").ToString & " " & vbCrLf
            Next
            MsgBox("Transaksi '" & txtNota.Text & "' tidak bisa di ubah karena sudah ada penerimaan." & vbCrLf & sPesan, MsgBoxStyle.Information, "Pesan")
            Exit Sub
        End If

        If MsgBox("No Nota '" & txtNota.Text & "' akan di hapus?", MsgBoxStyle.YesNo +
         MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then
            ' Only the header row is deleted, so items and serial numbers must be removed
            ' beforehand. Each check stops the delete if such rows remain.
            If bValidFieldValue("TPENGAJUANREFUNDJUALB", "NO_NOTA='" & SqlText(txtNota.Text) & "'") Then
                MsgBox("Hapus Barang dahulu.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If
            If bValidFieldValue("TPENGAJUANREFUNDJUALC", "NO_NOTA='" & SqlText(txtNota.Text) & "'") Then
                MsgBox("Hapus Serial Number dahulu.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If
            sSQL = "DELETE FROM TPENGAJUANREFUNDJUALA WHERE NO_NOTA='" & SqlText(txtNota.Text) & "'"
            ExecuteSQL(sSQL)

            Call LockedControl(False)
            Call setTombol(True)
            Call ClearForm()
            cmdTambah.Focus()
        End If
    End Sub
    Private Sub cmdCetak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCetak.Click
        If Not cekPermission(iLevelUser, "T10", CELLULAR.eTipeProses.CETAK, "") Then Exit Sub

        If GridView1.RowCount < 1 Then
            MsgBox("Tidak ada detil yang bisa di cetak.", MsgBoxStyle.Information, "Message")
            Exit Sub
        End If
        panelMedia.Visible = True
        ' Centres the print panel on the form. For a 1000×700 form and a 400×300 panel, it is
        ' placed at (300, 200).
        PanelCetak.Location = New Point((Me.Width / 2) - (PanelCetak.Width / 2), (Me.Height / 2) - (PanelCetak.Height / 2))
        PanelCetak.Visible = True
        SimpleButton2.Focus()

        ' Store attributes come from the store field when stores are selectable, and from the
        ' session store sToko otherwise.
        If bAdaToko Then
            GetAttributToko(txtToko.Text)
        Else
            GetAttributToko(sToko)
        End If
    End Sub
    Private Sub txtSupp_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan.ButtonClick
        If ShowPrompt("Prompt Supplier", _
            "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", _
            New String() {"Nama", "Kode", "Alamat"}, _
            False, _
            New String() {"NAMA"}, _
            New Integer() {250, 100, 230}, _
            New Boolean() {True, True, True}, enumMaster.PELANGGAN, eJTrans.Master, "", "") Then
            ' sValues(1) is the KODE column. Putting it into txtPelanggan raises EditValueChanged,
            ' which fills in the customer name.
            txtPelanggan.Text = sValues(1)
        End If
    End Sub
    Private Sub txtSupp_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPelanggan.EditValueChanged
        ' The name is looked up on every change, and an unknown code yields the empty default.
        txtNamaPelanggan.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub DeleteGrid()
        ' Deleting is allowed only in entry mode, with more than one grid row, and never on the
        ' new-item row.
        If Not cmdSimpan.Enabled Then Exit Sub
        If GridView1.RowCount <= 1 Then Exit Sub
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        If MsgBox("Apakah anda yakin ingin menghapus barang ini?", _
            MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Message") = MsgBoxResult.Yes Then
            Dim sKLP As String
            Dim sKode As String
            Dim sGD As String
            Dim dQTY As Double
            Dim sTracking As String
            Dim dTOTAL As Double
            Dim sRecnum As String

            ' Tracked items (TRACKING "1") cannot be deleted while serial rows exist for the same
            ' note and RECNUM_BARANG.
            If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                Dim ds As New System.Data.DataSet
                ds = GetDataSet("TPENGAJUANREFUNDJUALC", "SELECT * FROM TPENGAJUANREFUNDJUALC WHERE " & _
                                "NO_NOTA='" & SqlText(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NO_NOTA").ToString) & "' AND " & _
                                "RECNUM_BARANG='" & SqlText(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString) & "'")

                If ds.Tables("TPENGAJUANREFUNDJUALC").Rows.Count > 0 Then
                    MsgBox("Hapus S/N terlebih dahulu.", MsgBoxStyle.Information, "Pesan")
                    Exit Sub
                End If
            End If

            sKLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
            sKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
            sGD = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
            dQTY = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"))
            sTracking = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
            dTOTAL = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TOTAL"))
            sRecnum = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString

            ' RECNUM identifies the single item row within the note.
            sSQL = "DELETE FROM TPENGAJUANREFUNDJUALB WHERE NO_NOTA='" & SqlText(txtNota.Text) & "' AND RECNUM='" & SqlText(sRecnum) & "'"
            ExecuteSQL(sSQL)

            RefreshGrid(txtNota.Text, "")

            ' The customer's credit limit is recalculated after the row is removed.
            UpdateBatasKreditPelanggan(txtPelanggan.Text)
        End If
    End Sub
    Private Sub HitTotalGrid()
        Try
            Dim sHasil As Double
            Dim sCEK As Double
            ' TOTAL on the focused row is (HARGA_LAMA − HARGA) × QTY, for example (150 − 120) × 3
            ' = 90. A missing or non-numeric cell makes CDbl throw, and the catch shows that error
            ' as a message box.
            sHasil = (CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA_LAMA")) - CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA"))) * CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"))
            sCEK = sHasil
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, "TOTAL", sCEK)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub GridView1_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GridView1.FocusedColumnChanged
        On Error Resume Next
        ' Leaving the NAMA column while it is still empty sends focus back to NAMA and opens the
        ' item prompt, so a row cannot move on without an item.
        Select Case e.PrevFocusedColumn.FieldName
            Case "NAMA"
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString = "" Then
                    GridView1.FocusedColumn = GridView1.Columns.ColumnByFieldName("NAMA")
                    Call PromptBRG()
                    bPromptGrid = True
                End If
            Case "GD"
            Case "HARGA"
        End Select
    End Sub
    Private Sub GridView1_InvalidRowException(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles GridView1.InvalidRowException
        ' NoAction suppresses the grid's own invalid-row dialog.
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub
    Private Sub GridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        If GridView1.RowCount > 0 Then
            If e.KeyCode = Keys.Delete Then
                ' Delete goes through DeleteGrid, which applies all the mode and serial-number
                ' checks.
                Call DeleteGrid()
            ElseIf e.KeyCode = Keys.F11 Then
                If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub

                ' The sn fields carry the focused row's key values to the serial-number form
                ' before it opens.
                snNota = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NO_NOTA").ToString
                snKLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
                snKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
                snGD = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
                snHarga = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA"))
                Dim sRecnuMBARANG As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString

                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                    frmNewSN.Refresh()
                    frmNewSN.sRecnuMBARANG = sRecnuMBARANG
                    frmNewSN.Text = "Serial Number - Pengajuan Refund Jual"
                    frmNewSN.sn_Form = frmNewSN.sForm.TPENGAJUANREFUNDJUALC
                    frmNewSN.lblNamaBarang.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
                    frmNewSN.ShowDialog()
                    ' The serial form is released after the dialog closes, so the next F11 gets a
                    ' fresh instance.
                    frmNewSN = Nothing
                End If
            ElseIf e.KeyCode = Keys.Escape Then
                ' bEscGrid marks an Escape from the grid. Focus moves to txtKet only when no cell
                ' editor is active, so the first Escape inside a cell is left to that editor.
                bEscGrid = True
                GridView1.Focus()
                If Not GridView1.IsEditing Then txtKet.Focus()
                Exit Sub
            End If
        End If
    End Sub
End Class
