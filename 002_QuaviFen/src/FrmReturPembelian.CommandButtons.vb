' Handles the command buttons and grid events of a supplier document form whose header is stored
' in TRETURBELIA, its lines in TRETURBELIB and their serial numbers in TRETURBELIC. Editing moves
' through the form in a fixed order. cmdUbah_Click checks the date lock, the permission and any
' payments in TNOTADEBETB, claims the document lock and switches the buttons into edit mode.
' cmdSimpan_Click recounts the line quantities, recalculates the totals in SQL, writes the header
' and releases the lock. The enabled state of the buttons, bEdit, sSQL and sValues are shared with
' the rest of the class and act as the form's mode.
Imports BELREVEX.CELLULAR
Imports System
Imports System.Data
Imports MySql.Data.MySqlClient

Partial Public Class frmReturPembelian
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Escapes a value for use inside a single-quoted MySQL literal; Nothing becomes an empty
    ''' string, so every caller can pass a control's text directly.
    ''' </summary>
    Private Shared Function SqlStr(ByVal sValue As String) As String
        Return MySqlHelper.EscapeString(If(sValue, ""))
    End Function

    Private Sub cmdUbah_Click(sender As Object, e As EventArgs) Handles cmdUbah.Click
        ' Any True result from LockTransaksi stops the edit before the permission check or the
        ' database is touched.
        If LockTransaksi(3, txtFaktur.Text, dtTgl.DateTime, True, False) Then Exit Sub
        If Not cekPermission(iLevelUser, "T7", eTipeProses.UBAH, "") Then Exit Sub
        ' Only users other than ADMINISTRATOR are blocked by payments and take the document lock;
        ' an administrator goes straight into edit mode.
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            Dim DS As New DataSet
            Dim sMess As String = ""
            DS = GetDataSet("TNOTADEBETB", "SELECT * FROM TNOTADEBETB WHERE NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'")
            ' Each payment row adds one "VOUCHER : x ,TGL : dd/MM/yyyy" line, so the message lists
            ' every voucher that blocks the change.
            If DS.Tables("TNOTADEBETB").Rows.Count > 0 Then
                For i As Integer = 0 To DS.Tables("TNOTADEBETB").Rows.Count - 1
                    sMess = sMess & "VOUCHER : " & DS.Tables("TNOTADEBETB").Rows(i).Item("VOUCHER").ToString & " ,TGL : " & Format(CDate(DS.Tables("TNOTADEBETB").Rows(i).Item("TGL").ToString), "dd/MM/yyyy").ToString & " " & vbCrLf
                Next
                MsgBox("Transaksi '" & txtFaktur.Text & "' tidak bisa di ubah karena sudah ada pembayaran." & vbCrLf & sMess, MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If
            ' The lock is claimed only when no one else holds it; if it is already held, the edit
            ' is abandoned without any message here.
            If bFakturLocked(eJTrans.ReturPembelian, txtFaktur.Text) = False Then
                LOCKED(eJTrans.ReturPembelian, txtFaktur.Text)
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
        ' Unlocks the editors but keeps the branch field disabled, so an existing document cannot
        ' be moved to another branch while editing.
        LockedControl(True)
        txtToko.Enabled = False
        dtTgl.Focus()
        Timer1.Enabled = True
        ' Stamps the header with the current user and time as soon as editing starts, before
        ' anything is saved.
        ExecuteSQL("UPDATE TRETURBELIA SET LAST_USER_PRINT='" & SqlStr(sUserName) & "',LOE='" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "' WHERE NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'")

    End Sub

    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        HitungTotal()
        If Not DataIsValid() Then Exit Sub
        If Not CekQtyNol() Then Exit Sub
        ' Only serial-tracked lines (TRACKING '1') have their QTY rebuilt from the number of
        ' serials recorded against the line's RECNUM.
        sSQL = "SELECT * FROM TRETURBELIB WHERE NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "' AND TRACKING='1'"
        Dim DataB As New DataSet
        DataB = GetDataSet("TRETURBELIB", sSQL)
        If DataB.Tables("TRETURBELIB").Rows.Count > 0 Then
            frmProgress.Show()
            frmProgress.Text = "Please wait..."
            frmProgress.lblInfo.Text = "Hitung Ulang QTY :"
            ' The progress bar runs from 0 to the number of tracked lines and advances by one per
            ' line updated.
            frmProgress.PB.Properties.Maximum = DataB.Tables("TRETURBELIB").Rows.Count
            frmProgress.PB.Properties.Minimum = 0
            frmProgress.PB.Properties.Step = 1
            For i As Integer = 0 To DataB.Tables("TRETURBELIB").Rows.Count - 1
                Dim dQTY As Double = CDbl(GetFieldValue("TRETURBELIC", "RECNUM_BARANG='" & SqlStr(DataB.Tables("TRETURBELIB").Rows(i).Item("RECNUM").ToString) & "'", "COUNT(SN)", ""))
                ExecuteSQL("UPDATE TRETURBELIB SET QTY=" & dQTY & " WHERE RECNUM='" & SqlStr(DataB.Tables("TRETURBELIB").Rows(i).Item("RECNUM").ToString) & "'")
                frmProgress.PB.PerformStep()
                frmProgress.PB.Update()
            Next
            RefreshGrid(txtFaktur.Text, "")
            frmProgress.Close()
        End If
        ' MySQL applies single-table SET assignments from left to right, so TOTAL already uses the
        ' new NILAI_DISC. For example, HARGA 100, QTY 3 and discounts 5, NULL and 2 give
        ' NILAI_DISC (5+0+2)*3 = 21 and TOTAL 300-21 = 279.
        ExecuteSQL("UPDATE TRETURBELIB SET NILAI_DISC=(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0))*QTY,TOTAL=(HARGA*QTY)-NILAI_DISC WHERE NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'")
        HitungTotal()
        RefreshGrid(txtFaktur.Text, "")

        ' When no header exists yet, only the header is written and the form stays in edit mode
        ' with the lock still held. The user must save again to run the serial check and return
        ' the buttons to browse mode.
        If Not bValidFieldValue("TRETURBELIA", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'") Then
            SimpanData()
            RefreshGrid(txtFaktur.Text, "")
            MsgBox("Header berhasil disimpan.", MsgBoxStyle.Information, "Message")
            Exit Sub
        End If

        SimpanData()

        ' Runs after the header is written and before the unlock, so quantities and totals are
        ' settled before the lock is released.
        CekQtyT1()

        ' The lock is released whether or not SimpanData succeeded, because SimpanData reports its
        ' own errors and does not rethrow them.
        UNLOCKED(eJTrans.ReturPembelian, txtFaktur.Text)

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
    ''' Writes the return header to TRETURBELIA: the first save inserts it with its creator and
    ''' input date, later saves update it with the editor and edit date. The lines are kept by the
    ''' grid.
    ''' </summary>
    Private Sub SimpanData()
        Try
            ' Parameters map positionally to @p0 through @p13. @p13 (sUserName) is USER_NAME on
            ' insert but USER_EDIT on update, so the creator is never overwritten. CABANG takes
            ' txtToko when bAdaToko is set and the session's sToko otherwise.
            ExecuteSQLParam("INSERT INTO TRETURBELIA(NO_FAKTUR,REF,CABANG,TGL,TGL2,TERM,JTGL,SUPP,KET,PPN,NILAI_PPN,LAIN2,NETTO,USER_NAME,TGL_INPUT) VALUES (@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12,@p13,NOW()) " &
                "ON DUPLICATE KEY UPDATE REF=@p1,CABANG=@p2,TGL=@p3,TGL2=@p4,TERM=@p5,JTGL=@p6,SUPP=@p7,KET=@p8,PPN=@p9,NILAI_PPN=@p10,LAIN2=@p11,NETTO=@p12,USER_EDIT=@p13,TGL_EDIT=NOW()", txtFaktur.Text, txtRef.Text, IIf(bAdaToko, txtToko.Text, sToko), dtTgl.DateTime, dtTgl2.DateTime, txtTerm.Value, dtJTGL.DateTime, txtSupp.Text, txtKet.Text, txtPpnPersen.Value, txtPpn.Value, txtLain2.Value, txtNetto.Value, sUserName)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Sets the QTY of each serial-tracked line to the number of its serials and rebuilds its total;
    ''' the stock of an item whose quantity changed is counted again.
    ''' </summary>
    Private Sub CekQtyT1()
        ' Without a document number there are no lines to check.
        If txtFaktur.Text = "" Then Exit Sub
        QtyFromSerials("TRETURBELIB", "TRETURBELIC", txtFaktur.Text)
        ' The grid is reloaded before totalling so HitungTotal works from the quantities just
        ' written.
        RefreshGrid(txtFaktur.Text, "")
        HitungTotal()
    End Sub

    Private Sub cmdTabel_Click(sender As Object, e As EventArgs) Handles cmdTabel.Click
        ' In multi-branch mode the list is limited to the session branch unless bAdaToko allows
        ' choosing a branch. Otherwise bONLINE limits it to documents dated within the last three
        ' months.
        If bMultiCabang Then
            ' The NETTO column carries the real amount only when bHideHPP is True; otherwise every
            ' row shows 0.
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA," & IIf(bHideHPP, "A.NETTO", "0 AS NETTO") & ",A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TRETURBELIA A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko, "", "WHERE A.CABANG='" & SqlStr(sToko) & "' ")
        Else
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA," & IIf(bHideHPP, "A.NETTO", "0 AS NETTO") & ",A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TRETURBELIA A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE "
            If bONLINE Then
                sSQL = sSQL & "WHERE A.TGL >= NOW()-INTERVAL 3 MONTH "
            End If
        End If


        ' The caption, width and visibility arrays each have eight entries, matching the eight
        ' selected columns in order. The bAdaToko expression reduces to bAdaToko itself.
        If ShowPrompt("Prompt Retur Pembelian", sSQL, "TRETURBELIA", _
                  New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto", "Cetak", "User", "User Edit"}, CBool(IIf(bAdaToko = False, False, True)), New String() {"BUKTI DESC"}, _
                  New Integer() {150, 100, 100, 200, 100, 60, 150, 150}, New Boolean() {True, True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.ReturPembelian, "", "") Then
            ' sValues(0) is the BUKTI column, the first one selected, so the chosen document
            ' number is loaded.
            RefreshData(sValues(0))
            cmdCetak.Enabled = True
            cmdTambah.Focus()
        End If

    End Sub

    Private Sub cmdHapus_Click(sender As Object, e As EventArgs) Handles cmdHapus.Click
        ' The lock, permission and payment checks repeat those of cmdUbah_Click. Here the payment
        ' check also applies to ADMINISTRATOR.
        If LockTransaksi(3, txtFaktur.Text, dtTgl.DateTime, True, False) Then Exit Sub
        If Not cekPermission(iLevelUser, "T7", eTipeProses.HAPUS, "") Then Exit Sub
        Dim DS As New DataSet
        Dim sMess As String = ""
        DS = GetDataSet("TNOTADEBETB", "SELECT * FROM TNOTADEBETB WHERE NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'")
        If DS.Tables("TNOTADEBETB").Rows.Count > 0 Then
            For i As Integer = 0 To DS.Tables("TNOTADEBETB").Rows.Count - 1
                sMess = sMess & "VOUCHER : " & DS.Tables("TNOTADEBETB").Rows(i).Item("VOUCHER").ToString & " ,TGL : " & Format(CDate(DS.Tables("TNOTADEBETB").Rows(i).Item("TGL").ToString), "dd/MM/yyyy").ToString & " " & vbCrLf
            Next
            MsgBox("Transaksi '" & txtFaktur.Text & "' tidak bisa di ubah karena sudah ada pembayaran." & vbCrLf & sMess, MsgBoxStyle.Information, "Pesan")
            Exit Sub
        End If
        If MsgBox("No Faktur '" & txtFaktur.Text & "' akan di hapus?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") <> vbYes Then Exit Sub
        ' Deletion goes in a fixed order: the header is removed only after all its lines and all
        ' its serials are gone, and lines are checked first.
        If bValidFieldValue("TRETURBELIB", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'") Then
            MsgBox("Hapus Barang dahulu.", MsgBoxStyle.Information, "Pesan")
            Exit Sub
        End If
        If bValidFieldValue("TRETURBELIC", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'") Then
            MsgBox("Hapus Serial Number dahulu.", MsgBoxStyle.Information, "Pesan")
            Exit Sub
        End If
        sSQL = "DELETE FROM TRETURBELIA WHERE NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'"
        ExecuteSQL(sSQL)

        ' Returns the form to browse mode with an empty document ready for a new entry.
        LockedControl(False)
        setTombol(True)
        ClearForm()
        cmdTambah.Focus()

    End Sub

    Private Sub cmdCetak_Click(sender As Object, e As EventArgs) Handles cmdCetak.Click
        ' The paper type is reset to its first entry every time, before any check can cancel
        ' printing.
        cboTipeKertas.SelectedIndex = 0
        If Not cekPermission(iLevelUser, "T7", eTipeProses.CETAK, "") Then Exit Sub
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            ' Only users other than ADMINISTRATOR are held back by the date lock when printing.
            If LockTransaksi(3, txtFaktur.Text, dtTgl.DateTime, True, False) Then Exit Sub
        End If

        If GridView1.RowCount < 1 Then
            MsgBox("Tidak ada detil yang bisa di cetak.", MsgBoxStyle.Information, "Message")
            Exit Sub
        End If
        PanelCetak.Visible = False
        panelMedia.Visible = False
        panelTipeCetak.Visible = True
        ' Centres the panel on the form. For example, a form 800 wide with a panel 300 wide places
        ' the panel at x = 400 - 150 = 250.
        PanelCetak.Location = New Point(CInt(Me.Width / 2 - PanelCetak.Width / 2), CInt(Me.Height / 2 - PanelCetak.Height / 2))
        PanelCetak.Visible = True
        SimpleButton2.Focus()
        If bAdaToko Then
            ' The store attributes come from the same branch source that SimpanData writes to
            ' CABANG.
            GetAttributToko(txtToko.Text)
        Else
            GetAttributToko(sToko)
        End If

    End Sub

    Private Sub txtSupp_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp.ButtonClick
        ' Only active suppliers are offered. The selected columns are NAMA, KODE, AL1, so
        ' sValues(1) is the supplier code.
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER WHERE AKTIF=1", "MSUPPLIER", _
              New String() {"Nama", "Kode", "Alamat"}, True, New String() {"NAMA"}, _
              New Integer() {250, 100, 350}, New Boolean() {True, True, True}, enumMaster.SUPPLIER, eJTrans.Master, "", "") Then
            txtSupp.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp.EditValueChanged
        ' The name resolves only for an active supplier; for an inactive or unknown code the empty
        ' default is shown.
        txtNamaSupp.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlStr(txtSupp.Text) & "' AND AKTIF=1", "NAMA", "").ToString
        If Not bEdit Then
            ' The supplier's default term fills the field only when adding a document and the term
            ' is still zero, so a term typed by the user or one already saved is kept.
            If txtTerm.Value = 0 Then
                txtTerm.Value = CInt(GetFieldValue("MSUPPLIER", "KODE='" & SqlStr(txtSupp.Text) & "'", "TERM", ""))
            End If
        End If
    End Sub

    Private Sub DeleteGrid()
        Dim sKlp, sKode, sSN, sTracking As String
        Dim qty As Double
        ' Lines can be deleted only while the form is in edit mode, which is when the save button
        ' is enabled.
        If Not cmdSimpan.Enabled Then Exit Sub
        If GridView1.RowCount > 1 Then
            ' The grid's new-item row has no database record, so there is nothing to delete.
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
            'Delete Grid
            If MsgBox("Apakah anda yakin ingin menghapus barang ini?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Message") = vbYes Then
                ' A serial-tracked line must have its serials removed first, otherwise they would
                ' be left pointing at a RECNUM that no longer exists.
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                    Dim DT As New DataSet
                    DT = GetDataSet("TRETURBELIC", "SELECT * FROM TRETURBELIC WHERE NO_FAKTUR='" & SqlStr(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NO_FAKTUR").ToString) & "' AND RECNUM_BARANG='" & SqlStr(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString) & "'")
                    If DT.Tables("TRETURBELIC").Rows.Count > 0 Then
                        MsgBox("Hapus S/N terlebih dahulu.", MsgBoxStyle.Information, "Pesan")
                        Exit Sub
                    End If
                End If
                ' The focused row's values are read before the delete because RefreshGrid reloads
                ' the grid and moves the focus.
                sKlp = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
                sKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
                sSN = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
                qty = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"))
                sTracking = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
                Dim harga As Double = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA"))
                Dim total As Double = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TOTAL"))
                Dim sRecnum As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
                sSQL = "DELETE FROM TRETURBELIB WHERE NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "' AND RECNUM='" & SqlStr(sRecnum) & "'"
                ExecuteSQL(sSQL)
                RefreshGrid(txtFaktur.Text, "")
                HitungTotal()
                ' Stock is recounted with sp_HitungStock only for lines with TRACKING 2 or 4, and
                ' always for the session branch sToko.
                If sTracking = "2" Or sTracking = "4" Then
                    ExecuteSQL("CALL sp_HitungStock('" & SqlStr(sToko) & "','" & SqlStr(sKlp) & "','" & SqlStr(sKode) & "')")
                End If
                ' The supplier's credit limit is updated after every line deletion, because the
                ' document total has just changed.
                UpdateBatasKreditSupplier(txtSupp.Text)
            End If
        End If
    End Sub

    Private Sub HitTotalGrid()
        Dim sKlp, sKode As String
        Try
            ' The line total is HARGA*QTY minus NILAI_DISC. For example, 50*4 - 20 = 180.
            Dim dHarga As Double = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")) * CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"))
            Dim dDisc As Double = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NILAI_DISC"))
            Dim dTotal As Double = dHarga - dDisc
            If bAdaPoin Then
                sKlp = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
                sKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
                ' Points are the item's POIN from MBARANG multiplied by the line QTY, and they are
                ' written only when bAdaPoin is set.
                Dim iPoinLama As Double = CDbl(GetFieldValue("MBARANG", "KLP='" & SqlStr(sKlp) & "' AND KODE='" & SqlStr(sKode) & "'", "POIN", "")) * CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"))

                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, "POIN", iPoinLama)
            End If
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, "TOTAL", dTotal)
            HitungHPP()
        Catch ex As Exception
            ' An empty HARGA, QTY or NILAI_DISC cell makes CDbl throw. The message is shown and
            ' the row's TOTAL is left unchanged.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub GridView1_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GridView1.FocusedColumnChanged
        ' Errors from the grid calls are ignored so that focus can keep moving between columns.
        On Error Resume Next
        Select Case e.PrevFocusedColumn.FieldName
            Case "NAMA"
                ' Leaving the NAMA column with no item chosen sends focus back to it and opens the
                ' item prompt; bPromptGrid records that the prompt was shown from the grid.
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString = "" Then
                    GridView1.FocusedColumn = GridView1.Columns("NAMA")
                    PromptBRG()
                    bPromptGrid = True
                End If
            Case "GD"
            Case "HARGA"

        End Select
    End Sub

    Private Sub GridView1_InvalidRowException(sender As Object, e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles GridView1.InvalidRowException
        ' Suppresses the grid's own dialog for an invalid row, so only the form's own messages
        ' reach the user.
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub

End Class
