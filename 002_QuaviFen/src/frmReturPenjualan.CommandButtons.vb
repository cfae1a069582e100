' Runs the toolbar buttons and grid events of a sales-return form whose header is kept in
' TRETURJUALA, item lines in TRETURJUALB and serial numbers in TRETURJUALC. Edit and delete first
' pass a transaction-lock check and a permission check, and they refuse when TNOTAKREDITB already
' has rows for the invoice. Edit also takes an invoice lock and switches the form into edit mode;
' save leaves that mode and releases the lock. Save recounts serial-tracked quantities, recomputes
' line discounts and totals in the database, and stays in edit mode until a header row exists. In
' the grid, Delete removes a line and F11 opens the serial-number dialog.
Imports System.Data
Imports System.Data.Odbc
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraCharts
Imports BELREVEX.CELLULAR

Partial Public Class frmReturPenjualan
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub cmdUbah_Click(sender As Object, e As EventArgs) Handles cmdUbah.Click

        ' The lock check comes before the permission check, and a True from LockTransaksi ends the
        ' handler before anything changes.
        If LockTransaksi(4, Me.txtFaktur.Text, Me.dtTgl.DateTime, True, False) = True Then Exit Sub

        If cekPermission(iLevelUser, "T8", eTipeProses.eUBAH, "") = False Then Exit Sub

        ' The user name is compared in upper case. Only users other than ADMINISTRATOR are blocked
        ' by existing credit-note rows or by an invoice already locked, and only they take the
        ' lock through LOCKED.
        If Not sUserName.ToUpper = "ADMINISTRATOR" Then

            Dim dsII As New DataSet
            Dim dNota As String = ""
            dsII = GetDataSet("TNOTAKREDITB", "SELECT * FROM TNOTAKREDITB WHERE NO_FAKTUR='" & SqlAman(Me.txtFaktur.Text) & "'")
            If dsII.Tables("TNOTAKREDITB").rows.Count > 0 Then
                For i = 0 To dsII.Tables("TNOTAKREDITB").rows.Count - 1
                    ' Adds one line per TNOTAKREDITB row: the voucher, then TGL parsed by CDate
                    ' and shown as dd/MM/yyyy, then CR LF. The message therefore lists every
                    ' voucher that blocks the edit.
                    dNota = dNota & "VOUCHER : " & dsII.Tables("TNOTAKREDITB").rows(i)("VOUCHER").ToString & " ,TGL : " & Format(CDate(dsII.Tables("TNOTAKREDITB").rows(i)("TGL").ToString), "dd/MM/yyyy").ToString & " " & Chr(13) & Chr(10)
                Next

                MsgBox("Transaksi '" & Me.txtFaktur.Text & "' tidak bisa di ubah karena sudah ada penerimaan." & Chr(13) & Chr(10) & dNota, MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If

            ' The matching UNLOCKED call is in cmdSimpan_Click, in the branch where the header row
            ' already exists.
            If bFakturLocked(eJTrans.ReturPenjualan, Me.txtFaktur.Text) = False Then
                LOCKED(eJTrans.ReturPenjualan, Me.txtFaktur.Text)
            Else : Exit Sub
            End If

        End If


        setTombol(False)
        ' While bEdit is True, txtPelanggan_EditValueChanged does not overwrite the term with the
        ' customer default.
        bEdit = True
        ' Printing, delete, lookup and record navigation stay disabled until a completed save
        ' turns them back on.
        cmdCetak.Enabled = False
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdTabel.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False

        LockedControl(True)
        txtToko.Enabled = False

        Me.dtTgl.Focus()
        ' The timer runs only while editing; the completing save turns it off again.
        Me.Timer1.Enabled = True

        If iLevelUser.ToUpper = "ADMIN" Then
        End If

        ' Stamps the header with the current user in LAST_USER_PRINT and the local time in LOE,
        ' written as yyyy/MM/dd HH:mm:ss.
        ExecuteSQL("UPDATE TRETURJUALA SET LAST_USER_PRINT='" & SqlAman(sUserName) & "',LOE='" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "' WHERE NO_FAKTUR='" & SqlAman(Me.txtFaktur.Text) & "'")

    End Sub

    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click

        ' HitungTotal runs before validation and again after the database recomputation below, so
        ' the form totals match the rewritten lines.
        HitungTotal()

        If DataIsValid() = False Then Exit Sub
        If CekQtyNol() = False Then Exit Sub

        ' Only lines with TRACKING='1' have their quantity taken from their serial numbers.
        sSQL = "SELECT * FROM TRETURJUALB WHERE NO_FAKTUR='" & SqlAman(Me.txtFaktur.Text) & "' AND TRACKING='1'"

        Dim dsCHK As New DataSet
        dsCHK = GetDataSet("TRETURJUALB", sSQL)

        If dsCHK.Tables("TRETURJUALB").Rows.Count > 0 Then
            'if ada transaksi IMEI maka hitung qty ulang
            frmProgress.Show()
            frmProgress.Text = "Please wait..."
            frmProgress.lblInfo.Text = "Hitung Ulang QTY :"
            ' The progress bar goes from 0 to the number of tracked lines and moves one step per
            ' line.
            frmProgress.PB.Properties.Maximum = dsCHK.Tables("TRETURJUALB").Rows.Count
            frmProgress.PB.Properties.Minimum = 0
            frmProgress.PB.Properties.Step = 1

            Dim dQTY As Double
            For i = 0 To dsCHK.Tables("TRETURJUALB").Rows.Count - 1
                ' QTY becomes the number of TRETURJUALC serials whose RECNUM_BARANG equals the
                ' line's RECNUM. For example, three scanned serials give QTY=3, whatever quantity
                ' was typed.
                dQTY = GetFieldValue("TRETURJUALC", "RECNUM_BARANG='" & SqlAman(dsCHK.Tables("TRETURJUALB").Rows(i)("RECNUM").ToString) & "'", "COUNT(SN)", "")
                ExecuteSQL("UPDATE TRETURJUALB SET QTY=" & dQTY & " WHERE RECNUM='" & SqlAman(dsCHK.Tables("TRETURJUALB").Rows(i)("RECNUM").ToString) & "'")
                frmProgress.PB.PerformStep()
                frmProgress.PB.Update()
            Next

            RefreshGrid(Me.txtFaktur.Text, "")
            frmProgress.Close()
        End If

        ' Recomputes every line of the invoice in one statement. NILAI_DISC is the three per-unit
        ' discounts added, with nulls counted as 0, times QTY. TOTAL is HARGA*QTY minus that
        ' value, since MySQL applies SET assignments left to right. Example: HARGA 100, QTY 2,
        ' discounts 5, 3 and null give NILAI_DISC 16 and TOTAL 184.
        ExecuteSQL("UPDATE TRETURJUALB SET NILAI_DISC=(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0))*QTY,TOTAL=(HARGA*QTY)-NILAI_DISC WHERE NO_FAKTUR='" & SqlAman(Me.txtFaktur.Text) & "'")
        HitungTotal()

        RefreshGrid(Me.txtFaktur.Text, "")

        ' With no header row yet, this save stores the header and keeps the form in edit mode so
        ' lines can be added. A later save, once the header exists, saves again, runs CekQtyT1,
        ' releases the lock and restores the view-mode buttons.
        If bValidFieldValue("TRETURJUALA", "NO_FAKTUR='" & SqlAman(Me.txtFaktur.Text) & "'") = False Then

            SimpanData()
            RefreshGrid(Me.txtFaktur.Text, "")
            MsgBox("Header berhasil disimpan.", MsgBoxStyle.Information, "Message")
        Else

            SimpanData()
            CekQtyT1()
            ' UNLOCKED runs for every user here, including ADMINISTRATOR, who never took the lock
            ' in cmdUbah_Click.
            UNLOCKED(eJTrans.ReturPenjualan, Me.txtFaktur.Text)

            cmdSimpan.Enabled = False
            cmdCetak.Enabled = True
            cmdTambah.Enabled = True
            cmdTabel.Enabled = True
            cmdHapus.Enabled = True
            cmdPrev.Enabled = True
            cmdNext.Enabled = True

            LockedControl(False)
            cmdCetak.Focus()
            Me.Timer1.Enabled = False

            AutoRefresh.Visible = False

        End If

    End Sub

    Private Sub cmdTabel_Click(sender As Object, e As EventArgs) Handles cmdTabel.Click

        ' With several branches, the list is limited to the session branch sToko unless bAdaToko
        ' is set, in which case all branches appear. With a single branch in online mode, only
        ' headers dated in the last three months are listed.
        If bMultiCabang Then
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.NETTO,ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TRETURJUALA A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko, "", "WHERE A.CABANG='" & SqlAman(sToko) & "' ")
        Else
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.NETTO,ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TRETURJUALA A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE "
            If bONLINE Then sSQL = sSQL & "WHERE A.TGL >= NOW()-INTERVAL 3 MONTH "
        End If

        ' The eight captions, widths and visibility flags line up with the eight selected columns,
        ' sorted by BUKTI descending. After a confirmed choice, sValues(0) is read as the invoice
        ' number.
        If ShowPrompt("Prompt Retur Penjualan", _
                sSQL, "TRETURJUALA", _
                {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto", "Cetak", "User", "USer Edit"}, IIf(bAdaToko = False, False, True), _
                    {"BUKTI DESC"}, {150, 100, 100, 200, 100, 60, 150, 150}, {True, True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.ReturPenjualan, "", "") Then

            RefreshData(sValues(0))
            cmdCetak.Enabled = True
            cmdTambah.Focus()
        End If

    End Sub

    Private Sub cmdHapus_Click(sender As Object, e As EventArgs) Handles cmdHapus.Click

        ' Uses the same guards as edit, but here the credit-note check applies to every user,
        ' ADMINISTRATOR included.
        If LockTransaksi(4, Me.txtFaktur.Text, Me.dtTgl.DateTime, True, False) = True Then Exit Sub

        If cekPermission(iLevelUser, "T8", eTipeProses.eHAPUS, "") = False Then Exit Sub

        Dim dsII As New DataSet
        Dim dNota As String = ""
        dsII = GetDataSet("TNOTAKREDITB", "SELECT * FROM TNOTAKREDITB WHERE NO_FAKTUR='" & SqlAman(Me.txtFaktur.Text) & "'")
        If dsII.Tables("TNOTAKREDITB").rows.Count > 0 Then
            For i = 0 To dsII.Tables("TNOTAKREDITB").rows.Count - 1
                dNota = dNota & "VOUCHER : " & dsII.Tables("TNOTAKREDITB").rows(i)("VOUCHER").ToString & " ,TGL : " & Format(CDate(dsII.Tables("TNOTAKREDITB").rows(i)("TGL").ToString), "dd/MM/yyyy").ToString & " " & Chr(13) & Chr(10)
            Next

            MsgBox("Transaksi '" & Me.txtFaktur.Text & "' tidak bisa di hapus karena sudah ada penerimaan." & Chr(13) & Chr(10) & dNota, MsgBoxStyle.Information, "Pesan")
            Exit Sub
        End If

        If MsgBox("No Faktur '" & Me.txtFaktur.Text & "' akan di hapus?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then

            ' A header can be deleted only when no TRETURJUALB lines and no TRETURJUALC serials
            ' remain for it. Otherwise the user is told to remove those first.
            If bValidFieldValue("TRETURJUALB", "NO_FAKTUR='" & SqlAman(Me.txtFaktur.Text) & "'") = True Then
                MsgBox("Hapus Barang dahulu.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If

            If bValidFieldValue("TRETURJUALC", "NO_FAKTUR='" & SqlAman(Me.txtFaktur.Text) & "'") = True Then
                MsgBox("Hapus Serial Number dahulu.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If

            ' Removes only the header row; the checks above have already made sure it has no lines
            ' or serials left.
            sSQL = "DELETE FROM TRETURJUALA WHERE NO_FAKTUR='" & SqlAman(Me.txtFaktur.Text) & "'"

            ExecuteSQL(sSQL)
            LockedControl(False)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
        End If


    End Sub

    Private Sub cmdCetak_Click(sender As Object, e As EventArgs) Handles cmdCetak.Click
        ' The paper type is reset to the first entry on every click, even when the permission
        ' check then stops the handler.
        cboTipeKertas.SelectedIndex = 0
        If cekPermission(iLevelUser, "T8", eTipeProses.eCETAK, "") = False Then Exit Sub

        ' Unlike edit, printing checks permission first, and ADMINISTRATOR skips the
        ' transaction-lock check.
        If Not sUserName.ToUpper = "ADMINISTRATOR" Then
            If LockTransaksi(4, Me.txtFaktur.Text, Me.dtTgl.DateTime, True, False) = True Then Exit Sub
        End If

        If Me.GridView1.RowCount < 1 Then
            MsgBox("Tidak ada detil yang bisa di cetak.", MsgBoxStyle.Information, "Message")
        Else


            Me.PanelCetak.Visible = False
            Me.panelMedia.Visible = False
            Me.panelTipeCetak.Visible = True

            ' Centres PanelCetak on the form. For example, a form 800 wide and a panel 300 wide
            ' give X = 400 - 150 = 250.
            Me.PanelCetak.Location = New Point(Me.Width / 2 - PanelCetak.Width / 2, Me.Height / 2 - PanelCetak.Height / 2)
            Me.PanelCetak.Visible = True
            SimpleButton2.Focus()

            ' Loads the attributes of the store typed on the form when bAdaToko is set; otherwise
            ' those of the session store sToko.
            If bAdaToko Then
                GetAttributToko(Me.txtToko.Text)
            Else
                GetAttributToko(sToko)
            End If

        End If


    End Sub

    Private Sub txtPelanggan_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan.ButtonClick

        If ShowPrompt("Prompt Pelanggan", _
                "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE AKTIF=1", "MPELANGGAN", _
                    {"Nama", "Kode", "Alamat"}, True, _
                    {"NAMA"}, {250, 100, 350}, {True, True, True}, enumMaster.PELANGGAN, eJTrans.Master, "", "") Then

            ' sValues(1) is the KODE column, the second column of the prompt. Setting the code
            ' also fills the salesman stored on the customer record.
            Me.txtPelanggan.Text = sValues(1)
            Me.txtSalesman.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlAman(Me.txtPelanggan.Text) & "'", "SALESMAN", "").ToString

        End If

    End Sub

    Private Sub txtPelanggan_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan.EditValueChanged

        ' Because of the AKTIF=1 filter, the code of an inactive customer yields the fallback
        ' value instead of a name.
        txtNamaPelanggan.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlAman(Me.txtPelanggan.Text) & "' AND AKTIF=1", "NAMA", "").ToString

        ' The customer's TERM is copied only outside edit mode and only while the term is still 0,
        ' so a term already entered is kept.
        If bEdit = False Then
            If Me.txtTerm.Value = 0 Then
                Me.txtTerm.Value = CInt(GetFieldValue("MPELANGGAN", "KODE='" & SqlAman(Me.txtPelanggan.Text) & "'", "TERM", ""))
            End If
        End If
    End Sub

    Private Sub txtSalesman_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick

        If ShowPrompt("Prompt Salesman", _
                "SELECT NAMA,KODE FROM MSALESMAN WHERE AKTIF=1", "MSALESMAN", _
                    {"Nama", "Kode"}, False, {"NAMA"}, {250, 100}, {True, True}, enumMaster.SALESMAN, eJTrans.Master, "", "") Then

            ' sValues(1) is the KODE column of the salesman prompt.
            Me.txtSalesman.Text = sValues(1)

        End If

    End Sub

    Private Sub txtSalesman_EditValueChanged(sender As Object, e As EventArgs) Handles txtSalesman.EditValueChanged

        Me.txtNamaSalesman.Text = GetFieldValue("MSALESMAN", "KODE='" & SqlAman(Me.txtSalesman.Text) & "' AND AKTIF=1", "NAMA", "").ToString

    End Sub

    Private Sub DeleteGrid()

        ' Lines can be removed only while Save is enabled. The handler also stops when the grid
        ' has at most one row or when the focused row is the new-item row.
        If Me.cmdSimpan.Enabled = False Then Exit Sub
        If Me.GridView1.RowCount <= 1 Then Exit Sub
        If Me.GridView1.IsNewItemRow(Me.GridView1.FocusedRowHandle) = True Then Exit Sub

        If MsgBox("Apakah anda yakin ingin menghapus barang ini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Message") = MsgBoxResult.Yes Then
            ' A serial-tracked line whose serials still exist in TRETURJUALC must have them
            ' removed first, through the F11 dialog.
            If Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                Dim dsII As New DataSet
                dsII = GetDataSet("TRETURJUALC", "SELECT * FROM TRETURJUALC WHERE NO_FAKTUR='" & SqlAman(Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "NO_FAKTUR").ToString) & "' AND RECNUM_BARANG='" & SqlAman(Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "RECNUM").ToString) & "'")
                If dsII.Tables("TRETURJUALC").Rows.Count > 0 Then
                    MsgBox("Hapus S/N terlebih dahulu.", MsgBoxStyle.Information, "Pesan")
                    Exit Sub
                End If
            End If

            Dim sKlpHps As String
            Dim sKodeHps As String
            Dim sGDHps As String
            Dim dQTYHps As Double
            Dim sTrackingHps As String
            Dim dHargaHps As Double
            Dim dTotalHps As Double
            Dim sRecnumHps As String

            sKlpHps = Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "KLP").ToString
            sKodeHps = Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "KODE").ToString
            sGDHps = Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "GD").ToString
            dQTYHps = Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "QTY")
            sTrackingHps = Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "TRACKING").ToString
            dHargaHps = Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "HARGA")
            dTotalHps = Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "TOTAL")
            sRecnumHps = Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "RECNUM").ToString

            'Kembalikan STOCK
            If sTrackingHps = "2" Then
                Dim dOH As Double = GetStock(sKlpHps, sKodeHps, sGDHps)
                If dOH - dQTYHps < 0 Then
                    MsgBox("Tidak bisa hapus. Karena akan menyebabkan Qty minus.", MsgBoxStyle.Information, "Message")
                    Me.GridView1.FocusedColumn = Me.GridView1.Columns("QTY")
                    Exit Sub
                End If
            End If

            ' Deletes the line by its RECNUM within this invoice, then refreshes the grid and
            ' totals from the database.
            sSQL = "DELETE FROM TRETURJUALB WHERE NO_FAKTUR='" & SqlAman(Me.txtFaktur.Text) & "' AND RECNUM='" & SqlAman(sRecnumHps) & "'"
            ExecuteSQL(sSQL)
            RefreshGrid(Me.txtFaktur.Text, "")
            HitungTotal()

            ' Stock is recalculated through sp_HitungStock only for TRACKING '2' or '4' lines. The
            ' customer credit limit is then updated for every deletion.
            If sTrackingHps = "2" Or sTrackingHps = "4" Then ExecuteSQL("CALL sp_HitungStock('" & SqlAman(sToko) & "','" & SqlAman(sKlpHps) & "','" & SqlAman(sKodeHps) & "')")
            UpdateBatasKreditPelanggan(txtPelanggan.Text)
        End If

    End Sub

    ''' <summary>
    ''' Recomputes the focused row only. TOTAL is HARGA*QTY minus NILAI_DISC, and NILAI_DISC is used
    ''' as a line amount, as in the save formula. Example: 50*4 - 20 = 180. Any exception is shown
    ''' as a message; if it happens before the last write, TOTAL keeps its old value.
    ''' </summary>
    Private Sub HitTotalGrid()

        Try
            'Total Per Baris
            Dim TotalHarga As Double = CDbl(Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "HARGA")) * CDbl(Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "QTY"))
            Dim TotalDisc As Double = Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "NILAI_DISC")
            Dim Total As Double = TotalHarga - TotalDisc


            If bAdaPoin Then
                Dim sKlp As String = Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "KLP").ToString
                Dim sKode As String = Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "KODE").ToString
                ' POIN is the item's POIN from MBARANG times the row quantity, and it is computed
                ' only when bAdaPoin is set.
                Dim dPoin As Double = CDbl(GetFieldValue("MBARANG", "KLP='" & SqlAman(sKlp) & "' AND KODE='" & SqlAman(sKode) & "'", "POIN", "")) * CDbl(Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "QTY"))
                Me.GridView1.SetRowCellValue(Me.GridView1.FocusedRowHandle, "POIN", dPoin)
            End If

            Me.GridView1.SetRowCellValue(Me.GridView1.FocusedRowHandle, "TOTAL", Total)

            HitungHPP()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub GridView1_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GridView1.FocusedColumnChanged
        ' With On Error Resume Next, any failing step, such as a null cell, is skipped without a
        ' message.
        On Error Resume Next

        Select Case e.PrevFocusedColumn.FieldName
            Case "NAMA"
                ' Leaving the NAMA column with no name puts focus back on NAMA, opens the item
                ' prompt and sets bPromptGrid. The GD and HARGA cases do nothing.
                If Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "NAMA").ToString = "" Then
                    Me.GridView1.FocusedColumn = Me.GridView1.Columns("NAMA")
                    PromptBRG()
                    bPromptGrid = True
                End If
            Case "GD"
            Case "HARGA"
        End Select

    End Sub

    Private Sub GridView1_InvalidRowException(sender As Object, e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles GridView1.InvalidRowException

        ' NoAction suppresses the grid's own error message when a row fails validation.
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub

    Private Sub GridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles GridView1.KeyDown

        If Me.GridView1.RowCount > 0 Then
            If e.KeyCode = Keys.Delete Then
                DeleteGrid()
            ElseIf e.KeyCode = Keys.F11 Then
                If Me.GridView1.IsNewItemRow(Me.GridView1.FocusedRowHandle) = False Then
                    ' F11 on a saved row stores the invoice, group, code and warehouse in the sn
                    ' fields and the row's RECNUM in txtRecnum. Only TRACKING '1' rows open the
                    ' serial dialog.
                    snNota = Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "NO_FAKTUR").ToString
                    snKLP = Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "KLP").ToString
                    snKode = Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "KODE").ToString
                    snGD = Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "GD").ToString
                    Dim sRecnum As String = Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "RECNUM").ToString
                    txtRecnum.Text = sRecnum

                    If Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                        frmNewSN.Refresh()
                        frmNewSN.sRecnuMBARANG = sRecnum
                        frmNewSN.Text = "Serial Number - Retur Jual"
                        frmNewSN.sn_Form = frmNewSN.sForm.TRETURJUALC
                        frmNewSN.txtNamaBarang.Text = Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "NAMA").ToString
                        frmNewSN.txtNoFaktur.Text = Me.txtFaktur.Text
                        frmNewSN.ShowDialog()
                        ' Clearing the default instance makes the next F11 use a fresh frmNewSN.
                        frmNewSN = Nothing
                    End If
                End If
            ElseIf e.KeyCode = Keys.Escape Then

                ' Escape sets bEscGrid, and when no cell is being edited it moves focus out of the
                ' grid to txtPpnPersen.
                bEscGrid = True
                Me.GridView1.Focus()

                If Me.GridView1.IsEditing = False Then
                    Me.txtPpnPersen.Focus()
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns "" for Nothing. Otherwise it doubles each backslash, then each single quote: O'Brien
    ''' becomes O''Brien, and a\b becomes a\\b.
    ''' </summary>
    Private Function SqlAman(ByVal sNilai As String) As String
        If sNilai Is Nothing Then Return ""
        Return sNilai.Replace("\", "\\").Replace("'", "''")
    End Function

End Class
