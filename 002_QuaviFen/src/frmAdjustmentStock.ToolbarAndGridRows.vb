Imports System.Drawing.Printing
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraPrinting
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraReports.UI
Imports BELREVEX.CELLULAR

Partial Public Class frmAdjustmentStock
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Maps Nothing to an empty string and otherwise escapes the text with
    ''' MySqlHelper.EscapeString, so it can sit inside a single-quoted SQL literal; every value
    ''' built into SQL in this class passes through it.
    ''' </summary>
    Private Function SqlStr(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(sValue)
    End Function

    Private Sub cmdUbah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUbah.Click
        If cekPermission(iLevelUser, "T20", eTipeProses.UBAH, "") = False Then
            Exit Sub
        End If
        ' Only a user other than ADMINISTRATOR gets the payment check and the invoice lock. The
        ' payment check runs first, so a refused edit never leaves a lock behind.
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            Dim dsLocked As New DataSet
            Dim sPesan As String = ""
            dsLocked = GetDataSet("TPEMBAYARANB", "SELECT * FROM TPEMBAYARANB WHERE NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'")
            ' Any TPEMBAYARANB row for this invoice blocks editing. The message lists one "VOUCHER
            ' : …, TGL : dd/MM/yyyy" line per payment row, so two payments give two lines.
            If dsLocked.Tables("TPEMBAYARANB").Rows.Count > 0 Then
                For i As Integer = 0 To dsLocked.Tables("TPEMBAYARANB").Rows.Count - 1
                    sPesan = sPesan & "VOUCHER : " & dsLocked.Tables("TPEMBAYARANB").Rows(i).Item("VOUCHER").ToString & " ,TGL : " & Format(CDate(dsLocked.Tables("TPEMBAYARANB").Rows(i).Item("TGL").ToString), "dd/MM/yyyy").ToString & " " & vbCrLf
                Next
                MsgBox("Transaksi '" & txtFaktur.Text & "' tidak bisa di ubah karena sudah ada pembayaran." & vbCrLf & sPesan, MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If
            ' When bFakturLocked returns True the handler exits before touching any control, so
            ' the form stays in view mode. The lock taken here is released by UNLOCKED in simpan,
            ' and only on its full save path.
            If bFakturLocked(eJTrans.PersediaanBarang, txtFaktur.Text) = False Then
                '-- lock faktur, maksudnya user ATAU komputer lain cannot view this key
                LOCKED(eJTrans.PersediaanBarang, txtFaktur.Text)
            Else
                '-- berarti key telah di lock user lain
                '-- ga boleh edit
                Exit Sub
            End If
        End If

        ' Navigation, print, delete and record selection are disabled so the record cannot change
        ' while it is being edited; simpan re-enables them after a full save.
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
        txtToko.Enabled = False

        dtTgl.Focus()
        ' Timer1 runs only while editing, and simpan switches it off.
        Timer1.Enabled = True

        If iLevelUser.ToUpper = "ADMIN" Then
        Else
        End If
        ' Stamps the header row with the current user and a "yyyy/MM/dd HH:mm:ss" timestamp as
        ' soon as edit mode starts, before anything is saved.
        ExecuteSQL("UPDATE TADJUSTMENTSTOCKA SET LAST_USER_PRINT='" & SqlStr(sUserName) & "',LOE='" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "' WHERE NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'")
    End Sub

    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        simpan()
    End Sub

    ''' <summary>
    ''' Order matters: validation first, then the serial recount, then the discount and total
    ''' recompute, and only then the header save, so saved totals use the recounted quantities.
    ''' </summary>
    Private Sub simpan()
        If Not DataIsValid() Then Exit Sub
        If Not CekQtyNol() Then Exit Sub
        Dim ds As New DataSet
        ' Each detail row with TRACKING='1' gets QTY replaced by the count of its serial rows in
        ' TADJUSTMENTSTOCKC, matched on RECNUM_BARANG. A row with 3 serials is saved with QTY=3
        ' whatever was typed. The progress bar advances one step per row.
        sSQL = "SELECT * FROM TADJUSTMENTSTOCKB WHERE NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "' AND TRACKING='1'"
        ds = GetDataSet("TADJUSTMENTSTOCKB", sSQL)
        If ds.Tables("TADJUSTMENTSTOCKB").Rows.Count > 0 Then
            frmProgress.Show()
            frmProgress.Text = "Please wait..."
            frmProgress.lblInfo.Text = "Hitung Ulang QTY :"
            frmProgress.PB.Properties.Maximum = ds.Tables("TADJUSTMENTSTOCKB").Rows.Count
            frmProgress.PB.Properties.Minimum = 0
            frmProgress.PB.Properties.Step = 1
            For i As Integer = 0 To ds.Tables("TADJUSTMENTSTOCKB").Rows.Count - 1
                Dim dsQty As Double = GetFieldValue("TADJUSTMENTSTOCKC", "RECNUM_BARANG='" & SqlStr(ds.Tables("TADJUSTMENTSTOCKB").Rows(i).Item("RECNUM").ToString) & "'", "COUNT(SN)", "")
                ExecuteSQL("UPDATE TADJUSTMENTSTOCKB SET QTY=" & dsQty & " WHERE RECNUM='" & SqlStr(ds.Tables("TADJUSTMENTSTOCKB").Rows(i).Item("RECNUM").ToString) & "'")
                frmProgress.PB.PerformStep()
                frmProgress.PB.Update()
            Next
            RefreshGrid(txtFaktur.Text, "")
            frmProgress.Close()
        End If
        ' Recomputes every row of the invoice in one statement: NILAI_DISC = HARGA*QTY*DISC/100
        ' and TOTAL = HARGA*QTY minus that, with a null DISC taken as 0. For example, HARGA 10000,
        ' QTY 3, DISC 10 gives NILAI_DISC 3000 and TOTAL 27000.
        ExecuteSQL("UPDATE TADJUSTMENTSTOCKB SET NILAI_DISC=HARGA*QTY*IFNULL(DISC,0)/100,TOTAL=HARGA*QTY-HARGA*QTY*IFNULL(DISC,0)/100 WHERE NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'")
        RefreshGrid(txtFaktur.Text, "")

        ' When no header row exists yet, SimpanData creates it and the method returns early.
        ' Buttons, the lock and Timer1 are left as they are, so the form stays in edit mode until
        ' a second save takes the full path.
        If Not bValidFieldValue("TADJUSTMENTSTOCKA", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'") Then
            SimpanData()
            RefreshGrid(txtFaktur.Text, "")
            MsgBox("Header berhasil disimpan.", MsgBoxStyle.Information, "Message")
            Exit Sub
        End If

        SimpanData()

        ' The invoice lock is released only here, after the header existed and was saved again.
        UNLOCKED(eJTrans.PersediaanBarang, txtFaktur.Text)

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
    End Sub

    ''' <summary>
    ''' Builds the lookup query. With multiple branches it filters on branch sToko unless bAdaToko
    ''' is set; with a single branch and bONLINE it shows only invoices from the current month and
    ''' year.
    ''' </summary>
    Private Sub cmdTabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTabel.Click
        If bMultiCabang Then
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TADJUSTMENTSTOCKA A " &
                          IIf(bAdaToko = True, "", "WHERE A.CABANG='" & SqlStr(sToko) & "' ")
        Else
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TADJUSTMENTSTOCKA A "
            If bONLINE = True Then
                sSQL = sSQL & "WHERE MONTH(A.TGL)='" & Now.Month & "' AND YEAR(A.TGL)='" & Now.Year & "' "
            End If
        End If

        If ShowPrompt("Prompt Adjustment Stock",
                   sSQL,
                   "TADJUSTMENTSTOCKA",
                   New String() {"No. Faktur", "Ref", "Tanggal", "Cetak", "User", "User Edit"},
                   IIf(bAdaToko = False, False, True),
                   New String() {"BUKTI DESC"},
                   New Integer() {150, 300, 100, 60, 150, 150},
                   New Boolean() {True, True, True, True, True, True},
                   enumMaster.BUKAN_MASTER,
                   eJTrans.AdjustmentStock,
                   "",
                   "") = True Then
            ' The first returned value, sValues(0), is passed to RefreshData to load the chosen
            ' invoice.
            RefreshData(sValues(0))
            cmdCetak.Enabled = True
            cmdTambah.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Deletes only the header row. Unlike editing, the payment check here applies to every user,
    ''' including ADMINISTRATOR, and no lock is taken.
    ''' </summary>
    Private Sub cmdHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHapus.Click
        If cekPermission(iLevelUser, "T20", eTipeProses.HAPUS, "") = False Then
            Exit Sub
        End If
        Dim dsLocked As New DataSet
        Dim sPesan As String = ""
        dsLocked = GetDataSet("TPEMBAYARANB", "SELECT * FROM TPEMBAYARANB WHERE NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'")
        If dsLocked.Tables("TPEMBAYARANB").Rows.Count > 0 Then
            For i As Integer = 0 To dsLocked.Tables("TPEMBAYARANB").Rows.Count - 1
                sPesan = sPesan & "VOUCHER : " & dsLocked.Tables("TPEMBAYARANB").Rows(i).Item("VOUCHER").ToString & " ,TGL : " & Format(CDate(dsLocked.Tables("TPEMBAYARANB").Rows(i).Item("TGL").ToString), "dd/MM/yyyy").ToString & " " & vbCrLf
            Next
            MsgBox("Transaksi '" & txtFaktur.Text & "' tidak bisa di hapus karena sudah ada pembayaran." & vbCrLf & sPesan, MsgBoxStyle.Information, "Pesan")
            Exit Sub
        End If
        If MsgBox("No Faktur '" & txtFaktur.Text & "' akan di hapus?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
            ' The user must remove all detail rows, and then all serial rows, before the header
            ' can go; each check exits with its own message.
            If bValidFieldValue("TADJUSTMENTSTOCKB", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'") Then
                MsgBox("Hapus Barang dahulu.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If
            If bValidFieldValue("TADJUSTMENTSTOCKC", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'") Then
                MsgBox("Hapus Serial Number dahulu.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If
            sSQL = "DELETE FROM TADJUSTMENTSTOCKA WHERE NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'"
            ExecuteSQL(sSQL)
            ' Resets the form to its empty, non-editing state after the delete.
            LockedControl(False)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub cmdCetak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCetak.Click
        If cekPermission(iLevelUser, "T20", eTipeProses.CETAK, "") = False Then
            Exit Sub
        End If
        ' Printing needs at least one grid row.
        If GridView1.RowCount < 1 Then
            MsgBox("Tidak ada detil yang bisa di cetak.", MsgBoxStyle.Information, "Message")
            Exit Sub
        End If

        panelMedia.Visible = True
        ' Centres the print panel on the form. A 1000-wide form and a 400-wide panel give x = 500
        ' − 200 = 300.
        PanelCetak.Location = New Point((Me.Width / 2) - (PanelCetak.Width / 2), (Me.Height / 2) - (PanelCetak.Height / 2))
        PanelCetak.Visible = True
        SimpleButton2.Focus()

        ' Store attributes come from the store field when bAdaToko is set, otherwise from the
        ' session store sToko.
        If bAdaToko Then
            GetAttributToko(txtToko.Text)
        Else
            GetAttributToko(sToko)
        End If
    End Sub

    ''' <summary>
    ''' Removes the focused detail row, but only in edit mode (cmdSimpan enabled). It does nothing
    ''' when the view has one row or fewer, or when the new-item row has focus.
    ''' </summary>
    Private Sub DeleteGrid()
        If Not cmdSimpan.Enabled Then
            Exit Sub
        End If
        If GridView1.RowCount <= 1 Then
            Exit Sub
        End If

        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
            Exit Sub
        End If

        If MsgBox("Apakah anda yakin ingin menghapus barang ini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Message") = MsgBoxResult.Yes Then
            Dim klp As String
            Dim kode As String
            Dim gd As String
            Dim qty As Double
            Dim tracking As String
            Dim vRecnum As String

            ' A serial-tracked row (TRACKING '1') cannot be deleted while serial rows remain for
            ' its RECNUM on this invoice.
            If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                Dim dts As New DataSet
                dts = GetDataSet("TADJUSTMENTSTOCKC", "SELECT * FROM TADJUSTMENTSTOCKC WHERE NO_FAKTUR='" &
                                 SqlStr(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NO_FAKTUR").ToString) &
                                 "' AND RECNUM_BARANG='" & SqlStr(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString) & "'")
                If dts.Tables("TADJUSTMENTSTOCKC").Rows.Count > 0 Then
                    MsgBox("Hapus S/N terlebih dahulu.", MsgBoxStyle.Information, "Pesan")
                    Exit Sub
                End If
            End If

            ' The row values are read before the delete because RefreshGrid reloads the grid and
            ' the focused row changes afterwards.
            klp = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
            kode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
            gd = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
            qty = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY")
            tracking = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
            vRecnum = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString

            sSQL = "DELETE FROM TADJUSTMENTSTOCKB WHERE NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "' AND RECNUM='" & SqlStr(vRecnum) & "'"
            ExecuteSQL(sSQL)
            RefreshGrid(txtFaktur.Text, "")

            ' For TRACKING '2' rows, sp_HitungStock is called with sToko and the item's group and
            ' code after the row is deleted.
            If tracking = "2" Then
                '-- refresh stock --
                ExecuteSQL("CALL sp_HitungStock('" & SqlStr(sToko) & "','" & SqlStr(klp) & "','" & SqlStr(kode) & "')")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same formula as the SQL in simpan, applied to the focused grid row: HARGA 5000, QTY
    ''' 2, DISC 5 gives total 10000, NILAI_DISC 500 and TOTAL 9500. A null or non-numeric cell makes
    ''' CDbl throw; the message is shown and no cell is written.
    ''' </summary>
    Private Sub HitTotalGrid()
        Try
            Dim dTotal, dNilaiDisc, dBSBRP As Double

            dTotal = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")) * CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"))
            dNilaiDisc = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "DISC")) / 100 * dTotal
            dBSBRP = dTotal - dNilaiDisc

            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, "NILAI_DISC", dNilaiDisc)
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, "TOTAL", dBSBRP)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reacts to the column just left (PrevFocusedColumn), not the one gaining focus.
    ''' </summary>
    Private Sub GridView1_FocusedColumnChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GridView1.FocusedColumnChanged
        ' Any failure is skipped. If the price lookup fails, the error is shown and no price is
        ' written.
        On Error Resume Next
        Dim sSQL As String
        Dim dsHarga As DataSet

        Select Case e.PrevFocusedColumn.FieldName
            Case "NAMA"
                ' Leaving NAMA empty sends focus back to NAMA and opens the item prompt, with
                ' bPromptGrid set afterwards.
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString = "" Then
                    GridView1.FocusedColumn = GridView1.Columns.ColumnByFieldName("NAMA")
                    PromptBRG()
                    bPromptGrid = True
                End If
            Case "GD"

            Case "MK"
                ' MASUK, and any value other than KELUAR, sets HARGA to 0. KELUAR takes the price
                ' from the most recent purchase (TBELIA by TGL descending, LIMIT 1) for the row's
                ' KLP and KODE, or 0 when there is no purchase.
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "MK").ToString = "MASUK" Then
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns.ColumnByFieldName("HARGA"), "0")
                ElseIf GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "MK").ToString = "KELUAR" Then
                    '-- cek harga di persediaan awal
                    Dim dHARGA_PersediaanAwal As Double = 0

                    sSQL = "SELECT A.TGL,B.HARGA FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR " &
                           "WHERE B.KLP='" & SqlStr(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString) & "' AND B.KODE='" & SqlStr(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString) & "' " &
                           "ORDER BY A.TGL DESC LIMIT 1"
                    ' Clears Err so that the check below reflects only the lookup and the price
                    ' read, not earlier skipped failures.
                    Err.Clear()
                    dsHarga = New DataSet
                    dsHarga = GetDataSet("HARGA", sSQL)
                    If dsHarga.Tables("HARGA").Rows.Count > 0 Then dHARGA_PersediaanAwal = dsHarga.Tables("HARGA").Rows(0).Item("HARGA")
                    If Err.Number <> 0 Then
                        MsgBox(Err.Description, MsgBoxStyle.Information, "Pesan")
                        Err.Clear()
                        Exit Sub
                    End If
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns.ColumnByFieldName("HARGA"), dHARGA_PersediaanAwal)
                Else
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns.ColumnByFieldName("HARGA"), "0")
                End If
        End Select
    End Sub

    Private Sub GridView1_InvalidRowException(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles GridView1.InvalidRowException
        ' Suppresses the grid's own error prompt when a row fails validation.
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub

    Private Sub GridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles GridView1.KeyDown
        ' Keys are handled only when the grid has rows. Delete goes through DeleteGrid and its
        ' edit-mode checks.
        If GridView1.RowCount > 0 Then
            If e.KeyCode = Keys.Delete Then
                Call DeleteGrid()
            ElseIf e.KeyCode = Keys.F11 Then
                ' F11 on an existing row copies invoice, group, code, warehouse and price into the
                ' sn* fields. For a serial-tracked row it opens the serial form modally, keyed by
                ' the row's RECNUM and the invoice number.
                If Not GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                    snNota = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NO_FAKTUR").ToString
                    snKLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
                    snKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
                    snGD = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
                    snHarga = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")
                    Dim vRecNum As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
                    If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                        frmNewSN.Refresh()
                        frmNewSN.sRecnuMBARANG = vRecNum
                        frmNewSN.Text = "Serial Number - Persediaan Awal"
                        frmNewSN.sn_Form = frmNewSN.sForm.TADJUSTMENTSTOCKC
                        frmNewSN.txtNamaBarang.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
                        frmNewSN.txtNoFaktur.Text = txtFaktur.Text
                        frmNewSN.ShowDialog()
                        frmNewSN = Nothing
                    End If
                End If
            Else
                ' Escape sets bEscGrid and moves focus to txtKet unless a cell is still being
                ' edited.
                If e.KeyCode = Keys.Escape Then
                    bEscGrid = True
                    GridView1.Focus()
                    If Not GridView1.IsEditing Then
                        txtKet.Focus()
                    End If
                End If
            End If
        End If
    End Sub

End Class
