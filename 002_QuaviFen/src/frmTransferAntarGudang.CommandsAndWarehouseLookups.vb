' Drives the command buttons and the detail grid of a transfer document whose source and
' destination codes come from MGUDANG. The header lives in TTRANSFERGUDANGA, item lines in
' TTRANSFERGUDANGB and serial numbers in TTRANSFERGUDANGC, each keyed by NO_NOTA, with serials
' tied to an item line through RECNUM_BARANG. Editing takes a record lock through LOCKED, and a
' successful save releases it with UNLOCKED. Saving first rebuilds QTY and TOTAL of the lines from
' the serial rows. The grid keys hand serial editing to frmNewSN through the shared sn* fields and
' the IMEITEMP staging rows for this form's RANDOM_ID.
Imports BELREVEX.CELLULAR
Imports BELREVEX.FRAMEWORK
Imports BELREVEX.IO
Imports DevExpress.BarCodes
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.UI
Imports MySql.Data.MySqlClient
Partial Public Class frmTransferAntarGudang
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Tombol"

    Private Sub cmdUbah_Click(sender As Object, e As EventArgs) Handles cmdUbah.Click
        If LockTransaksi(5, txtNota.Text, dtTgl.DateTime, True, False) Then Exit Sub
        If Not cekPermission(iLevelUser, "T2", eTipeProses.Edit, "") Then Exit Sub
        ' Takes the record lock only when no one else holds it, so every early exit after this
        ' point has to call UNLOCKED, as the received-goods check below does.
        If bFakturLocked(ModuleProject.eJTrans.TransferGudang, txtNota.Text) Then Exit Sub Else LOCKED(ModuleProject.eJTrans.TransferGudang, txtNota.Text)


        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            ' Non-administrators may not edit a note that the receiving user has already
            ' confirmed, unless the TRANSFER_GUDANG_SERAH_TERIMA setting is not 0 or the user
            ' matches USER_HAPUS_TG.
            If GetFieldValue("MSYSTEM", "", "TRANSFER_GUDANG_SERAH_TERIMA", "").ToString = 0 Then
                If GetFieldValue("MSYSTEM", "", "IFNULL(USER_HAPUS_TG,'')", "") <> sUserName Then
                    If txtUserTerima.Text <> "" Then
                        MsgBox("Tidak bisa diubah.." & vbCrLf & "Karena barang sudah diterima oleh User yang dituju.", vbExclamation)
                        UNLOCKED(ModuleProject.eJTrans.TransferGudang, txtNota.Text)
                        Exit Sub
                    End If
                End If
            End If
        End If


        ' Switches the form into edit mode: navigation and record commands are disabled until
        ' cmdSimpan_Click restores them.
        setTombol(False)
        bEdit = True
        cmdCetak.Enabled = False
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdTabel.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False


        LockedControl(True)
        txtToko.Enabled = False

        dtTgl.Focus()
        ' Source and destination codes stay fixed while editing an existing note.
        txtDrGD.Enabled = False
        txtKeGD.Enabled = False

        ' Timer1 runs only in edit mode; the full save path turns it off again.
        Timer1.Enabled = True

        If iLevelUser.ToUpper <> "ADMIN" Then

        End If

        ' Stamps the header with the current user in LAST_USER_PRINT and the current time in LOE
        ' as soon as editing starts.
        ExecuteSQL("UPDATE TTRANSFERGUDANGA SET LAST_USER_PRINT='" & EscSql(sUserName) & "',LOE='" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "' WHERE NO_NOTA='" & EscSql(txtNota.Text) & "'")
    End Sub

    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        If Not DataIsValid() Then Exit Sub

        ' Selects only lines with TRACKING='1' because their quantity must equal the number of
        ' serial rows recorded for them.
        sSQL = "SELECT * FROM TTRANSFERGUDANGB WHERE NO_NOTA='" & EscSql(txtNota.Text) & "' AND TRACKING='1'"
        Dim ds_QTY As New DataSet
        ds_QTY = GetDataSet("TTRANSFERGUDANGB", sSQL)
        If ds_QTY.Tables("TTRANSFERGUDANGB").Rows.Count > 0 Then
            frmProgress.Show()
            frmProgress.Text = "Please wait..."
            frmProgress.lblInfo.Text = "Hitung Ulang QTY :"
            frmProgress.PB.Properties.Maximum = ds_QTY.Tables("TTRANSFERGUDANGB").Rows.Count
            frmProgress.PB.Properties.Minimum = 0
            frmProgress.PB.Properties.Step = 1
            For i As Integer = 0 To ds_QTY.Tables("TTRANSFERGUDANGB").Rows.Count - 1
                ' Counts the serials attached to this line. For example, a line with three rows in
                ' TTRANSFERGUDANGC gets QTY 3, whatever was typed in the grid.
                Dim dblTotalSN As Double = GetFieldValue("TTRANSFERGUDANGC", "RECNUM_BARANG='" & EscSql(ds_QTY.Tables("TTRANSFERGUDANGB").Rows(i).Item("RECNUM").ToString) & "'", "COUNT(SN)", "")
                ExecuteSQL("UPDATE TTRANSFERGUDANGB SET QTY=" & dblTotalSN & " WHERE RECNUM='" & EscSql(ds_QTY.Tables("TTRANSFERGUDANGB").Rows(i).Item("RECNUM").ToString) & "'")
                ' Update progress bar
                frmProgress.PB.PerformStep()
                ' Update the progress bar
                frmProgress.PB.Update()
            Next
            RefreshGrid(txtNota.Text, "")
            frmProgress.Close()
        End If

        ' Recomputes every line total after the quantity rebuild. For example, HARGA 1500 with QTY
        ' 3 gives TOTAL 4500.
        ExecuteSQL("UPDATE TTRANSFERGUDANGB SET TOTAL=HARGA*QTY WHERE NO_NOTA='" & EscSql(txtNota.Text) & "'")
        RefreshGrid(txtNota.Text, "")

        ' When no header row exists yet, only the header is saved and the form stays in edit mode
        ' so lines can be added. Otherwise the save is final and the form returns to browse mode.
        If Not bValidFieldValue("TTRANSFERGUDANGA", "NO_NOTA='" & EscSql(txtNota.Text) & "'") Then

            SimpanData()
            RefreshGrid(txtNota.Text, "")

            MsgBox("Header berhasil disimpan.", MsgBoxStyle.Information, "Message")

        Else
            SimpanData()

            ' Runs after SimpanData so that the quantity and serial-status checks see the saved
            ' rows.
            Call CekQtyT1()
            Call RefreshStatusSN("", "")

            ' Releases the lock taken in cmdUbah_Click now that the edit is committed.
            UNLOCKED(ModuleProject.eJTrans.TransferGudang, txtNota.Text)

            Me.cmdSimpan.Enabled = False
            Me.cmdCetak.Enabled = True
            Me.cmdTambah.Enabled = True
            Me.cmdTabel.Enabled = True
            Me.cmdHapus.Enabled = True
            Me.cmdPrev.Enabled = True
            Me.cmdNext.Enabled = True
            LockedControl(False)
            cmdCetak.Focus()
            Timer1.Enabled = False
            AutoRefresh.Visible = False
        End If

    End Sub

    Private Sub cmdTabel_Click(sender As Object, e As EventArgs) Handles cmdTabel.Click

        ' In multi-branch mode the list shows raw codes and is limited to the current branch
        ' unless bAdaToko is set. In single-branch mode MGUDANG is joined twice to add the source
        ' and destination names, and online mode keeps only the last three months.
        If bMultiCabang Then
            sSQL = "SELECT NO_NOTA AS BUKTI,REF,DATE_FORMAT(TGL,'%d/%m/%Y') AS TGL,DR_GD,KE_GD,KET,ICETAK,USER_NAME,IFNULL(USER_EDIT,USER_NAME) AS USER_EDIT " &
                            "FROM TTRANSFERGUDANGA " & IIf(bAdaToko, "", "WHERE CABANG='" & sToko & "' ")
        Else
            sSQL = "SELECT NO_NOTA AS BUKTI,REF,DATE_FORMAT(TGL,'%d/%m/%Y') AS TGL,CONCAT(DR_GD,' - ',B.NAMA) AS DR_GD,CONCAT(KE_GD,' - ',C.NAMA) AS KE_GD,KET,ICETAK,USER_NAME,IFNULL(USER_EDIT,USER_NAME) AS USER_EDIT " &
                            "FROM TTRANSFERGUDANGA A INNER JOIN MGUDANG B ON A.DR_GD=B.KODE INNER JOIN MGUDANG C ON A.KE_GD=C.KODE "
            If bONLINE Then
                sSQL += "WHERE TGL >= NOW()-INTERVAL 3 MONTH "
            End If
        End If

        If ShowPrompt("Prompt Transafer Gudang", sSQL, "TTRANSFERGUDANGA",
                      New String() {"No. Nota", "Ref", "Tanggal", "Dari GD", "Ke GD", "Keterangan", "Cetak", "User", "User Edit"},
                      IIf(Not bAdaToko, False, True), New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 200, 200, 40, 150, 150},
                      New Boolean() {True, True, True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.TransferGudang, "", "") Then

            ' sValues(0) is the first column of the chosen row, the BUKTI alias of NO_NOTA.
            RefreshData(sValues(0))
            cmdCetak.Enabled = True
            cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdHapus_Click(sender As Object, e As EventArgs) Handles cmdHapus.Click
        If LockTransaksi(5, txtNota.Text, dtTgl.DateTime, True, False) Then Exit Sub
        If Not cekPermission(iLevelUser, "T2", eTipeProses.Delete, "") Then Exit Sub

        ' A header can only be deleted once it is empty: item lines must be removed first, then
        ' serial rows, and only then the TTRANSFERGUDANGA row.
        If MsgBox("No Nota '" & txtNota.Text & "' akan di hapus?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then

            'Cek data sudah ada transaksi atau belum...
            If bValidFieldValue("TTRANSFERGUDANGB", "NO_NOTA='" & EscSql(txtNota.Text) & "'") Then
                MsgBox("Hapus Barang dahulu.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If

            If bValidFieldValue("TTRANSFERGUDANGC", "NO_NOTA='" & EscSql(txtNota.Text) & "'") Then
                MsgBox("Hapus Serial Number dahulu.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If

            sSQL = "DELETE FROM TTRANSFERGUDANGA WHERE NO_NOTA='" & EscSql(txtNota.Text) & "'"
            ExecuteSQL(sSQL)

            LockedControl(False)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
        End If

    End Sub

    Private Sub cmdCetak_Click(sender As Object, e As EventArgs) Handles cmdCetak.Click
        ' Resets the paper type to the first entry each time the print panel is opened.
        cboTipeKertas.SelectedIndex = 0
        If Not cekPermission(iLevelUser, "T2", eTipeProses.Cetak, "") Then Exit Sub
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            ' Administrators may print notes that LockTransaksi would otherwise block.
            If LockTransaksi(5, txtNota.Text, dtTgl.DateTime, True, False) Then Exit Sub
        End If
        If GridView1.RowCount < 1 Then
            MsgBox("Tidak ada detil yang bisa di cetak.", MsgBoxStyle.Information, "Message")
            Exit Sub
        Else
            panelMedia.Visible = True
            ' Centers the print panel on the form. For example, a form 1000 wide with a 400-wide
            ' panel gives x = 500 - 200 = 300.
            PanelCetak.Location = New Point((Me.Width / 2) - (PanelCetak.Width / 2), (Me.Height / 2) - (PanelCetak.Height / 2))
            PanelCetak.Visible = True
            SimpleButton2.Focus()

            ' Store attributes for the printout come from the note's own store code when bAdaToko
            ' is set, and from the session's sToko otherwise.
            If bAdaToko Then
                Call GetAttributToko(txtToko.Text)
            Else
                Call GetAttributToko(sToko)
            End If

        End If
    End Sub

    Private Sub txtDrGD_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtDrGD.ButtonClick
        ' Rows with TIPE '1' are never offered, and a NULL TIPE counts as '0' and is shown.
        sSQL = "SELECT NAMA,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
        If sUserName.ToUpper <> "ADMINISTRATOR" Then

            If bMultiCabang = False Then
                'JIKA GUDANG DIPISAHKAN MAKA
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then 'Jika flagging login gudang dihidupkan, maka...
                    If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & sUserName & "'") = False Then 'User bukan punya hak akses sepenuhnya...
                        sSQL += "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & sUserName & "')"
                    End If
                End If
            Else
                If Not bAdaToko Then
                    sSQL += "AND CABANG='" & sToko & "' "
                End If
            End If
        End If

        If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", New String() {"Nama", "Kode"},
                      True, New String() {"KODE"}, New Integer() {200, 100},
                      New Boolean() {True, True}, enumMaster.GUDANG, ModuleProject.eJTrans.Master, "", "") Then
            ' sValues(1) is the KODE column, the second column of the prompt query.
            txtDrGD.Text = sValues(1)
        End If
    End Sub

    Private Sub txtDrGD_EditValueChanged(sender As Object, e As EventArgs) Handles txtDrGD.EditValueChanged
        ' Fires for every change, including codes set from the prompt or by loading a note, so the
        ' name label always follows the code.
        txtNamaDrGD.Text = GetFieldValue("MGUDANG", "KODE='" & EscSql(txtDrGD.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKeGD_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtKeGD.ButtonClick

        sSQL = "SELECT NAMA,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "

        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            If bMultiCabang = False Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    '----increase control to 'KE_GD'
                    If GetFieldValue("MSYSTEM", "", "TAMPIL_KE_GD", "").ToString = "1" Then
                        If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & sUserName & "'") = False Then
                            sSQL += "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & sUserName & "')"
                        End If
                    End If
                End If
            Else
                If Not bAdaToko Then
                    sSQL += "AND CABANG='" & sToko & "' "
                End If
            End If
        End If
        If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", New String() {"Nama", "Kode"},
                      True, New String() {"KODE"}, New Integer() {200, 100},
                      New Boolean() {True, True}, enumMaster.GUDANG, ModuleProject.eJTrans.Master, "", "") Then
            txtKeGD.Text = sValues(1)
        End If
    End Sub

    Private Sub txtKeGD_EditValueChanged(sender As Object, e As EventArgs) Handles txtKeGD.EditValueChanged
        txtNamaKeGD.Text = GetFieldValue("MGUDANG", "KODE='" & EscSql(txtKeGD.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Nothing becomes an empty string, so callers can pass unset text. Other values go through
    ''' MySqlHelper.EscapeString so they can sit inside the single-quoted literals built throughout
    ''' this class.
    ''' </summary>
    Private Shared Function EscSql(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(sValue)
    End Function

#End Region

#Region "Grid"
    Private Sub DeleteGrid()
        ' Deleting lines is allowed only in edit mode, which is when cmdSimpan is enabled. The
        ' new-item row is never deleted.
        If Not cmdSimpan.Enabled Then Exit Sub
        If GridView1.RowCount <= 1 Then Exit Sub
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub

        Dim KLP As String
        Dim Kode As String
        Dim QTY As Double
        Dim Tracking As String
        Dim GD As String
        Dim GDke As String
        Dim Recnum As String

        If MsgBox("Apakah anda yakin ingin menghapus barang ini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Message") = MsgBoxResult.Yes Then

            ' A tracked line that still has serial rows cannot be deleted, so serials are always
            ' removed before their line.
            If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                Dim DS As New DataSet
                DS = GetDataSet("TTRANSFERGUDANGC", "SELECT * FROM TTRANSFERGUDANGC WHERE NO_NOTA='" & EscSql(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NO_NOTA").ToString) & "' AND RECNUM_BARANG='" & EscSql(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString) & "'")
                If DS.Tables("TTRANSFERGUDANGC").Rows.Count > 0 Then
                    MsgBox("Hapus S/N terlebih dahulu.", MsgBoxStyle.Information, "Pesan")
                    Exit Sub
                End If
            End If

            ' Values are read before the DELETE because RefreshGrid reloads the grid and the
            ' focused row changes.
            KLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
            Kode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
            QTY = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY")
            Tracking = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
            GD = txtDrGD.Text
            GDke = txtKeGD.Text
            Recnum = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString

            ' Hapus data Barang Berdasarkan Recnum
            sSQL = "DELETE FROM TTRANSFERGUDANGB WHERE NO_NOTA='" & EscSql(txtNota.Text) & "' AND RECNUM='" & EscSql(Recnum) & "'"
            ExecuteSQL(sSQL)


            RefreshGrid(txtNota.Text, "")

            ' For lines with TRACKING 2 or 4, sp_HitungStock recalculates stock for the current
            ' store and the removed item's KLP and KODE.
            If Tracking = "2" Or Tracking = "4" Then
                ExecuteSQL("CALL sp_HitungStock('" & EscSql(sToko) & "','" & EscSql(KLP) & "','" & EscSql(Kode) & "')")
            End If
        End If

    End Sub

    Private Sub HitTotalGrid()
        Try
            Dim dblTotal As Double
            ' TOTAL is HARGA times QTY of the focused row. For example, 2500 × 4 gives 10000. A
            ' value that cannot convert to Double is reported in a message box instead of being
            ' written.
            dblTotal = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")) * CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"))
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, "TOTAL", CDbl(dblTotal))
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly)
        End Try
    End Sub

    Private Sub GridView1_FocusedColumnChanged(sender As Object, e As FocusedColumnChangedEventArgs) Handles GridView1.FocusedColumnChanged
        ' Any error in this handler is skipped silently rather than interrupting the grid's
        ' navigation.
        On Error Resume Next
        Select Case e.PrevFocusedColumn.FieldName
            Case "NAMA"
                ' Leaving the NAMA column while it is still empty returns focus to it and opens
                ' the item prompt, so a line cannot be left without an item.
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString = "" Then
                    GridView1.FocusedColumn = GridView1.Columns("NAMA")
                    PromptBRG()
                    bPromptGrid = True
                End If
            Case "HARGA"
        End Select
    End Sub
    Private Sub GridView1_InvalidRowException(sender As Object, e As InvalidRowExceptionEventArgs) Handles GridView1.InvalidRowException
        ' Suppresses the grid's own handling of invalid rows, so no built-in error message appears
        ' and the row is not reverted.
        e.ExceptionMode = ExceptionMode.NoAction
    End Sub

    Private Sub GridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles GridView1.KeyDown
        If GridView1.RowCount <= 0 Then Exit Sub
        If e.KeyCode = Keys.Delete Then
            DeleteGrid()
        ElseIf e.KeyCode = Keys.F11 Then
            If Not GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                ' The sn* fields carry the line's context to frmNewSN, which is opened below.
                snNota = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NO_NOTA").ToString
                snKLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
                snKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
                snGD = txtDrGD.Text
                snGDke = txtKeGD.Text

                Dim sRecnum As String
                sRecnum = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString

                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then

                    ' Clears this form's previous IMEITEMP rows first, so staged serials from an
                    ' earlier dialog do not mix with this line's serials.
                    ExecuteSQL("DELETE FROM IMEITEMP WHERE RANDOM_ID='" & RANDOM_ID & "'")

                    ' Copies only the focused line's serials into the staging table, in their
                    ' original RECNUM order, with HPP_SN 0 and an empty GD.
                    sSQL = "INSERT INTO IMEITEMP(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,GD,RANDOM_ID) " & vbCrLf &
                           "SELECT RECNUM_BARANG,NO_NOTA AS NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,0 AS HPP_SN,'' AS GD,'" & RANDOM_ID & "' AS RANDOM_ID FROM TTRANSFERGUDANGC WHERE NO_NOTA='" & EscSql(txtNota.Text) & "' AND RECNUM_BARANG='" & EscSql(sRecnum) & "' ORDER BY RECNUM "
                    ExecuteSQL(sSQL)

                    ' bCtrl_F4 False tells the shared dialog it is working on a single line rather
                    ' than the whole note.
                    bCtrl_F4 = False
                    frmNewSN.Refresh()
                    frmNewSN.sRecnuMBARANG = sRecnum
                    frmNewSN.Text = "Serial Number - Transfer Gudang"
                    frmNewSN.sn_Form = frmNewSN.sForm.TTRANSFERGUDANGC
                    frmNewSN.txtNamaBarang.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
                    frmNewSN.txtNoFaktur.Text = txtNota.Text
                    frmNewSN.ShowDialog()
                    ' Resetting the default instance makes the next F11 or Shift+F4 open a freshly
                    ' created frmNewSN.
                    frmNewSN = Nothing
                End If
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            ' Escape moves focus out of the grid only when no cell is being edited. In both cases
            ' pending changes to the current row are discarded.
            If Not GridView1.IsEditing Then
                txtKet.Focus()
            End If

            GridView1.CancelUpdateCurrentRow()
        ElseIf e.Shift And e.KeyCode = Keys.F4 Then
            ExecuteSQL("DELETE FROM IMEITEMP WHERE RANDOM_ID='" & RANDOM_ID & "'")

            sSQL = "INSERT INTO IMEITEMP(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,GD,RANDOM_ID) " & vbCrLf &
                   "SELECT RECNUM_BARANG,NO_NOTA AS NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,0 AS HPP_SN,'' AS GD,'" & RANDOM_ID & "' AS RANDOM_ID FROM TTRANSFERGUDANGC WHERE NO_NOTA='" & EscSql(txtNota.Text) & "' ORDER BY RECNUM "
            ExecuteSQL(sSQL)

            bCtrl_F4 = True

            snNota = txtNota.Text
            ' snKLP and snKode are left empty because this mode is not tied to a single item.
            snKLP = ""
            snKode = ""
            snGD = txtDrGD.Text
            snGDke = txtKeGD.Text

            frmNewSN.Refresh()
            frmNewSN.Text = "Serial Number - Transfer Gudang"
            frmNewSN.sn_Form = frmNewSN.sForm.TTRANSFERGUDANGC
            frmNewSN.txtNamaBarang.Text = "[Shift + F4]"
            frmNewSN.txtNoFaktur.Text = txtNota.Text
            frmNewSN.ShowDialog()
            frmNewSN = Nothing
        End If
    End Sub

#End Region

End Class
