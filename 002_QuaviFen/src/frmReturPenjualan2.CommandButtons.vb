' Handles the toolbar buttons, lookups and grid keys of a sales-return form whose header is stored
' in TRETURJUAL2A, its item rows in TRETURJUAL2B and its serial numbers in TRETURJUAL2C. The
' button handlers share form state: bEdit marks edit mode, and an enabled cmdSimpan means unsaved
' work. Buttons are toggled through setTombol and LockedControl, and Timer1 runs only while a
' return is being entered. A new return gets its number from cmdTambah. The first save writes the
' header and keeps the form editable for item entry. A later save recounts serial-tracked
' quantities, recomputes line totals, saves again, unlocks the number and returns the form to
' browse mode. ShowPrompt lookups hand back the chosen row in sValues, which the callers read by
' column position.
Imports BelreVex
Imports BelreVex.CELLULAR
Imports System.Data
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls
Partial Public Class frmReturPenjualan2
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub cmdTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        If Not CELLULAR.cekPermission(iLevelUser, "RS5", eTipeProses.Tambah, "") Then
            Exit Sub
        End If
        ' In trial mode the header table is counted first: with 50 saved returns the check still
        ' passes, and only from 51 onward is adding refused.
        If CELLULAR.bTrial Then
            Dim myds As New DataSet
            'Pengecekan banyaknya transaksi
            CELLULAR.sSQL = "SELECT COUNT(NO_FAKTUR) AS JUMLAH FROM TRETURJUAL2A"
            myds = GetDataSet("TRETURJUAL2A", CELLULAR.sSQL)
            If CDbl(myds.Tables("TRETURJUAL2A").Rows(0).Item("JUMLAH")) > 50 Then
                MsgBox("Ini adalah program trial. Semua transaksi hanya dibatasi sampai 50 transaksi saja.")
                Exit Sub
            End If
        End If
        ' Every navigation and record button is turned off so that the only way out of the new
        ' record is saving or closing.
        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdCetak.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False
        LockedControl(True)
        ClearForm()
        bEdit = False
        dtTgl.DateTime = Now
        dtTgl2.DateTime = Now
        dtJTGL.DateTime = Now
        lblCetak.Text = "0"
        ' The new number depends on the transaction type and the header date, so dtTgl must be set
        ' before this call.
        txtFaktur.Text = GetAutoNumber(eJTrans.ReturPenjualan2, dtTgl.DateTime, "").ToString
        txtRef.Focus()
        Timer1.Enabled = True
    End Sub

    Private Sub cmdBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Restores the buttons and clears the form without writing anything to the database.
        setTombol(True)
        ClearForm()
        cmdTambah.Focus()
    End Sub

    Private Sub cmdKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        ' An enabled save button is the only sign of unsaved work, so confirmation is asked only
        ' in that state.
        If cmdSimpan.Enabled Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah anda tetap ingin menutup form ini?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub

    Private Sub cmdUbah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUbah.Click
        ' The transaction lock check and the permission check run before anything else, so a
        ' refused edit changes no state.
        If LockTransaksi(4, txtFaktur.Text, dtTgl.DateTime, True, False) Then Exit Sub
        If Not CELLULAR.cekPermission(iLevelUser, "RS5", eTipeProses.Edit, "") Then
            Exit Sub
        End If
        ' The administrator skips both the credit-note check and the record lock below, so another
        ' session could edit the same number at the same time.
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            'Cek ada penerimaan atau tidak
            Dim myds As New DataSet
            Dim sPesan As String = ""
            Dim iLoop As Integer = 0
            myds = GetDataSet("TNOTAKREDITB", "SELECT * FROM TNOTAKREDITB WHERE NO_FAKTUR='" & EscSQL(txtFaktur.Text) & "'")
            ' Any TNOTAKREDITB row referencing this number blocks editing, and every linked
            ' voucher with its date is listed in the message.
            If myds.Tables("TNOTAKREDITB").Rows.Count > 0 Then
                For iLoop = 0 To myds.Tables("TNOTAKREDITB").Rows.Count - 1
                    sPesan = sPesan & "VOUCHER : " & myds.Tables("TNOTAKREDITB").Rows(iLoop).Item("VOUCHER").ToString & _
                      " ,TGL : " & Format(CDate(myds.Tables("TNOTAKREDITB").Rows(iLoop).Item("TGL").ToString), "dd/MM/yyyy").ToString & " " & vbCrLf
                Next
                MsgBox("Transaksi '" & txtFaktur.Text & "' tidak bisa di ubah karena sudah ada penerimaan." & vbCrLf & sPesan, MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If

            ' If another session already holds the number the edit stops here; otherwise LOCKED
            ' claims it, and the final branch of cmdSimpan releases it through UNLOCKED.
            If bFakturLocked(eJTrans.ReturPenjualan2, txtFaktur.Text) = True Then
                Exit Sub
            Else
                LOCKED(eJTrans.ReturPenjualan2, txtFaktur.Text)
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
        ' The store field stays disabled while editing an existing return, so its branch cannot
        ' change.
        txtToko.Enabled = False
        dtTgl.Focus()
        Timer1.Enabled = True

        ' Entering edit mode writes the current user and a yyyy/MM/dd HH:mm:ss timestamp into the
        ' header right away, before anything is saved.
        ExecuteSQL("UPDATE TRETURJUAL2A SET LAST_USER_PRINT='" & EscSQL(sUserName) & "',LOE='" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "' WHERE NO_FAKTUR='" & EscSQL(txtFaktur.Text) & "'")
    End Sub

    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        ' Totals are recomputed before validation so DataIsValid checks current figures.
        HitungTotal()
        If Not DataIsValid() Then
            Exit Sub
        End If
        If Not CekQtyNol() Then Exit Sub
        'Check detil brg
        Dim myds As New DataSet
        CELLULAR.sSQL = "SELECT * FROM TRETURJUAL2B WHERE NO_FAKTUR='" & EscSQL(txtFaktur.Text) & "' AND TRACKING='1'"

        myds = GetDataSet("TRETURJUAL2B", CELLULAR.sSQL)
        ' For each serial-tracked item row (TRACKING 1), QTY is replaced by the count of its
        ' serial numbers: a row typed as 5 with 4 serials saved becomes QTY 4.
        If myds.Tables("TRETURJUAL2B").Rows.Count > 0 Then
            frmProgress.Show()
            frmProgress.Text = "Please wait..."
            frmProgress.lblInfo.Text = "Hitung Ulang QTY :"
            ' The progress bar runs from 0 to the number of tracked rows and advances one step per
            ' row.
            frmProgress.PB.Properties.Maximum = myds.Tables("TRETURJUAL2B").Rows.Count
            frmProgress.PB.Properties.Minimum = 0
            frmProgress.PB.Properties.Step = 1
            For a As Integer = 0 To myds.Tables("TRETURJUAL2B").Rows.Count - 1
                Dim iQtySN As Double = GetFieldValue("TRETURJUAL2C", "RECNUM_BARANG='" & EscSQL(myds.Tables("TRETURJUAL2B").Rows(a).Item("RECNUM").ToString) & "'", "COUNT(SN)", "")
                ExecuteSQL("UPDATE TRETURJUAL2B SET QTY=" & iQtySN & " WHERE RECNUM='" & EscSQL(myds.Tables("TRETURJUAL2B").Rows(a).Item("RECNUM").ToString) & "'")
                frmProgress.PB.PerformStep()
                frmProgress.PB.Update()
            Next
            RefreshGrid(txtFaktur.Text, "")
            frmProgress.Close()
        End If

        ' MySQL evaluates single-table SET assignments left to right, so TOTAL uses the new
        ' NILAI_DISC. For example, HARGA 10000, QTY 3 and discounts 500, 200 and null give
        ' NILAI_DISC (500+200+0)*3 = 2100 and TOTAL 30000-2100 = 27900.
        ExecuteSQL("UPDATE TRETURJUAL2B SET NILAI_DISC=(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0))*QTY,TOTAL=(HARGA*QTY)-NILAI_DISC WHERE NO_FAKTUR='" & EscSQL(txtFaktur.Text) & "'")

        ' The database totals just changed, so the header totals are computed again before saving.
        HitungTotal()
        RefreshGrid(txtFaktur.Text, "")

        ' With no header row yet, this save only stores the header and leaves the form in edit
        ' mode for entering items. Once the header exists, the save is finalised and the form
        ' returns to browse mode.
        If Not CELLULAR.bValidFieldValue("TRETURJUAL2A", "NO_FAKTUR='" & EscSQL(txtFaktur.Text) & "'") Then
            SimpanData()
            RefreshGrid(txtFaktur.Text, "")
            MsgBox("Header berhasil disimpan.", MsgBoxStyle.Information, "Message")
        Else
            SimpanData()
            ' After saving, CekQtyT1 runs, then the record lock is released and the browse buttons
            ' come back.
            CekQtyT1()
            UNLOCKED(eJTrans.ReturPenjualan2, txtFaktur.Text)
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

    Private Sub cmdTabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTabel.Click
        ' In multi-branch mode without bAdaToko the list is filtered to the current branch sToko;
        ' with bAdaToko all branches are listed.
        If bMultiCabang Then
            CELLULAR.sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL," & _
                "IFNULL(B.NAMA,'') AS NAMA,A.NETTO,ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TRETURJUAL2A A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko, "", "WHERE A.CABANG='" & EscSQL(sToko) & "' ")
        Else
            CELLULAR.sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL," & _
            "IFNULL(B.NAMA,'') AS NAMA,A.NETTO,ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TRETURJUAL2A A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE "
        End If

        If bONLINE Then
            ' The Contains test picks AND or WHERE so the three-month window is joined onto any
            ' branch filter without producing invalid SQL.
            If CELLULAR.sSQL.Contains("WHERE A.CABANG=") Then
                CELLULAR.sSQL += "AND A.TGL >= NOW()-INTERVAL 3 MONTH "
            Else
                CELLULAR.sSQL += "WHERE A.TGL >= NOW()-INTERVAL 3 MONTH "
            End If
        End If


        ' The caption and width arrays follow the eight selected columns in order, and the list is
        ' sorted by number, newest first.
        If ShowPrompt("Prompt Retur Service Pelanggan", CELLULAR.sSQL, _
                      "TRETURJUAL2A", _
                      New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto", "Cetak", "User", "USer Edit"}, _
                      IIf(bAdaToko = False, False, True), _
                      New String() {"BUKTI DESC"}, _
                      New Integer() {150, 100, 100, 200, 100, 60, 150, 150}, _
                      New Boolean() {True, True, True, True, False, True, True, True}, _
                      enumMaster.BUKAN_MASTER, eJTrans.ReturPenjualan2, "", "") Then
            ' sValues(0) holds the BUKTI column, which is the return number loaded by RefreshData.
            RefreshData(sValues(0))
            cmdCetak.Enabled = True
            cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHapus.Click
        If LockTransaksi(4, txtFaktur.Text, dtTgl.DateTime, True, False) Then Exit Sub
        If Not CELLULAR.cekPermission(iLevelUser, "RS5", eTipeProses.Hapus, "") Then
            Exit Sub
        End If

        'Cek ada penerimaan atau tidak
        Dim myds As New DataSet
        Dim sPesan As String = ""
        Dim iLoop As Integer = 0
        ' Unlike editing, this credit-note check applies to every user, administrator included.
        myds = GetDataSet("TNOTAKREDITB", "SELECT * FROM TNOTAKREDITB WHERE NO_FAKTUR='" & EscSQL(txtFaktur.Text) & "'")
        If myds.Tables("TNOTAKREDITB").Rows.Count > 0 Then
            For iLoop = 0 To myds.Tables("TNOTAKREDITB").Rows.Count - 1
                sPesan = sPesan & "VOUCHER : " & myds.Tables("TNOTAKREDITB").Rows(iLoop).Item("VOUCHER").ToString & _
                  " ,TGL : " & Format(CDate(myds.Tables("TNOTAKREDITB").Rows(iLoop).Item("TGL").ToString), "dd/MM/yyyy").ToString & " " & vbCrLf
            Next
            MsgBox("Transaksi '" & txtFaktur.Text & "' tidak bisa di hapus karena sudah ada penerimaan." & vbCrLf & sPesan, MsgBoxStyle.Information, "Pesan")
            Exit Sub
        End If


        If MsgBox("No Faktur '" & txtFaktur.Text & "' akan di hapus?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
            ' Only the header is ever deleted here: item rows and serial numbers must be removed
            ' first, and either one present stops the deletion.
            If bValidFieldValue("TRETURJUAL2B", "NO_FAKTUR='" & EscSQL(txtFaktur.Text) & "'") Then
                MsgBox("Hapus Barang dahulu.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If

            If bValidFieldValue("TRETURJUAL2C", "NO_FAKTUR='" & EscSQL(txtFaktur.Text) & "'") Then
                MsgBox("Hapus Serial Number dahulu.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If

            sSQL = "DELETE FROM TRETURJUAL2A WHERE NO_FAKTUR='" & EscSQL(txtFaktur.Text) & "'"
            ExecuteSQL(sSQL)
            LockedControl(False)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdCetak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCetak.Click
        ' The paper type is reset to its first choice each time printing is started.
        cboTipeKertas.SelectedIndex = 0
        If Not CELLULAR.cekPermission(iLevelUser, "RS5", eTipeProses.Cetak, "") Then
            Exit Sub
        End If
        ' Non-administrators cannot print a return that falls under the transaction lock; the
        ' administrator skips that check.
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            If LockTransaksi(4, txtFaktur.Text, dtTgl.DateTime, True, False) Then Exit Sub
        End If
        If GridView1.RowCount < 1 Then
            MsgBox("Tidak ada detil yang bisa di cetak.", MsgBoxStyle.Information, "Message")
            Exit Sub
        Else
            PanelCetak.Visible = False
            panelMedia.Visible = False
            panelTipeCetak.Visible = True
            ' The print panel is centred on the form: with a form width of 800 and a panel width
            ' of 300, X becomes 400-150 = 250.
            PanelCetak.Location = New Point((Me.Width / 2) - (PanelCetak.Width / 2), (Me.Height / 2) - (PanelCetak.Height / 2))
            PanelCetak.Visible = True
            SimpleButton2.Focus()
            ' Store attributes for the printout come from the return's own store when bAdaToko is
            ' set, otherwise from the current branch.
            If bAdaToko Then
                GetAttributToko(txtToko.Text)
            Else
                GetAttributToko(sToko)
            End If
        End If
    End Sub

    Private Sub txtPelanggan_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE AKTIF=1", _
                         "MPELANGGAN", _
                         New String() {"Nama", "Kode", "Alamat"}, _
                         True, _
                         New String() {"NAMA"}, _
                         New Integer() {250, 100, 350}, _
                         New Boolean() {True, True, True}, enumMaster.PELANGGAN, eJTrans.Master, "", "") Then
            ' The prompt query selects NAMA, KODE, AL1, so sValues(1) is the customer code.
            ' Assigning it raises EditValueChanged, which fills in the name and term.
            txtPelanggan.Text = sValues(1)
            ' The customer's default salesman is copied in, and that change in turn fills the
            ' salesman name.
            txtSalesman.Text = GetFieldValue("MPELANGGAN", "KODE='" & EscSQL(txtPelanggan.Text) & "'", "SALESMAN", "").ToString
        End If
    End Sub

    Private Sub txtPelanggan_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPelanggan.EditValueChanged
        ' The name is shown only for an active customer; an inactive or unknown code leaves the
        ' name empty.
        txtNamaPelanggan.Text = GetFieldValue("MPELANGGAN", "KODE='" & EscSQL(txtPelanggan.Text) & "' AND AKTIF=1", "NAMA", "").ToString
        If bEdit Then Exit Sub
        ' The customer's term is copied only for a new return and only while the term is still
        ' zero, so a term already entered is kept.
        If txtTerm.Value = 0 Then txtTerm.Value = CInt(GetFieldValue("MPELANGGAN", "KODE='" & EscSQL(txtPelanggan.Text) & "'", "TERM", ""))
    End Sub

    Private Sub txtSalesman_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        ' sValues(1) is KODE because the prompt selects NAMA, KODE.
        If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE FROM MSALESMAN WHERE AKTIF=1", "MSALESMAN", New String() {"Nama", "Kode"}, False, _
                         New String() {"NAMA"}, _
                         New Integer() {250, 100}, _
                         New Boolean() {True, True}, enumMaster.SALESMAN, eJTrans.Master, "", "") Then txtSalesman.Text = sValues(1)
    End Sub

    Private Sub txtSalesman_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSalesman.EditValueChanged
        txtNamaSalesman.Text = GetFieldValue("MSALESMAN", "KODE='" & EscSQL(txtSalesman.Text) & "' AND AKTIF=1", "NAMA", "").ToString
    End Sub

    Private Sub DeleteGrid()
        ' Rows can only be deleted while the form is in entry mode.
        If Not cmdSimpan.Enabled Then Exit Sub

        ' With one row or fewer in the view, nothing is deleted, and the new-item row is never
        ' deleted.
        If GridView1.RowCount <= 1 Then Exit Sub
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub

        If MsgBox("Apakah anda yakin ingin menghapus barang ini?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Message") = MsgBoxResult.Yes Then

            Dim sTracking As String = ""
            Dim xHarga As Double = 0
            Dim xSubTotal As Double = 0

            ' A serial-tracked row cannot be removed while TRETURJUAL2C still holds serials for
            ' its RECNUM.
            If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                Dim myds As New DataSet
                myds = GetDataSet("TRETURJUAL2C", "SELECT * FROM TRETURJUAL2C WHERE NO_FAKTUR='" & EscSQL(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NO_FAKTUR").ToString) & "' AND RECNUM_BARANG='" & EscSQL(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString) & "'")
                If myds.Tables("TRETURJUAL2C").Rows.Count > 0 Then
                    MsgBox("Hapus S/N terlebih dahulu.", MsgBoxStyle.Information, "Pesan")
                    Exit Sub
                End If
            End If

            Dim sKLP As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
            Dim sKode As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
            Dim sGD As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
            Dim xQty As Double = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY")

            sTracking = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
            xHarga = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")
            xSubTotal = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TOTAL")
            Dim sRecnum As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString

            ' For TRACKING 2 the current stock minus this row's quantity must not go below zero:
            ' stock 3 with a row of 5 gives -2 and blocks the deletion.
            If sTracking = "2" Then
                Dim Qty As Double = GetStock(sKLP, sKode, sGD)
                If Qty - xQty < 0 Then
                    MsgBox("Tidak bisa hapus. Karena akan menyebabkan Qty minus.", MsgBoxStyle.Information, "Message")
                    GridView1.FocusedColumn = GridView1.Columns("QTY")
                    Exit Sub
                End If
            End If

            ' The row is matched by RECNUM within this return number, so only the focused line is
            ' removed.
            sSQL = "DELETE FROM TRETURJUAL2B WHERE NO_FAKTUR='" & EscSQL(txtFaktur.Text) & "' AND RECNUM='" & EscSQL(sRecnum) & "'"
            ExecuteSQL(sSQL)
            RefreshGrid(txtFaktur.Text, "")
            HitungTotal()

            ' After rows with TRACKING 2 or 4 are removed, stock for that item is recalculated by
            ' the stored procedure for the current branch.
            If sTracking = "2" Or sTracking = "4" Then
                ExecuteSQL("CALL sp_HitungStock('" & EscSQL(sToko) & "','" & EscSQL(sKLP) & "','" & EscSQL(sKode) & "')")
            End If

            ' The customer's credit balance is updated because the return total changed.
            UpdateBatasKreditPelanggan(txtPelanggan.Text)
        End If
    End Sub

    Private Sub HitTotalGrid()
        Try

            Dim dQty As Double = 0
            Dim dHarga As Double = 0
            Dim dDisc As Double = 0
            Dim blDiscVal As Boolean = False

            Dim sKode As String = ""
            Dim sKLP As String = ""

            Dim dTotal As Double = 0
        Catch ex As Exception

        End Try
    End Sub

    Private Sub GridView1_FocusedColumnChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GridView1.FocusedColumnChanged
        ' Any runtime error in this handler is skipped and execution continues with the next
        ' statement.
        On Error Resume Next

        Select Case e.PrevFocusedColumn.FieldName
            Case "NAMA"
                ' Leaving the NAMA column with an empty name pulls focus back to it and opens the
                ' item prompt; bPromptGrid is set afterwards.
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString = "" Then
                    GridView1.FocusedColumn = GridView1.Columns("NAMA")
                    PromptBRG()
                    bPromptGrid = True
                End If
            Case "GD"
            Case "HARGA"
            Case "DISC1", "DISC2", "DISC3"
                Exit Select
        End Select

    End Sub

    Private Sub GridView1_InvalidRowException(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles GridView1.InvalidRowException
        ' NoAction suppresses the grid's built-in error dialog for an invalid row.
        e.ExceptionMode = ExceptionMode.NoAction
    End Sub

    Private Sub GridView1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        If GridView1.RowCount > 0 Then
            If e.KeyCode = Keys.Delete Then
                DeleteGrid()
            ElseIf e.KeyCode = Keys.F11 Then
                If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
                snNota = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NO_FAKTUR").ToString
                snKLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
                snKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
                snGD = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString

                Dim sRecnum As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
                txtRecnum.Text = sRecnum
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                    frmNewSN.Refresh()
                    frmNewSN.sRecnuMBARANG = sRecnum
                    frmNewSN.Text = "Serial Number - Retur Jual"
                    frmNewSN.sn_Form = frmNewSN.sForm.TRETURJUAL2C
                    frmNewSN.txtNamaBarang.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
                    frmNewSN.txtNoFaktur.Text = txtFaktur.Text
                    frmNewSN.ShowDialog()
                    ' Setting the form to Nothing discards the used instance, so the next F11
                    ' starts from a fresh form.
                    frmNewSN = Nothing
                End If
            ElseIf e.KeyCode = Keys.Escape Then
                ' Escape sets bEscGrid and moves focus out of the grid to the tax percent field,
                ' but only when no cell is being edited.
                bEscGrid = True
                GridView1.Focus()
                If GridView1.IsEditing = False Then
                    txtPpnPersen.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every value placed inside a quoted SQL literal in this form goes through here. Nothing
    ''' becomes an empty string, and anything else is escaped by MySqlHelper.EscapeString.
    ''' </summary>
    Private Shared Function EscSQL(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(sValue)
    End Function

End Class
