' Handles the command buttons and grid editing for a customer invoice cut, stored as a header row
' in TPOTONGNOTA2A with detail lines in TPOTONGNOTA2B. Editing and deleting pass the same gates in
' turn: a transaction lock, permission "RS7", a check that no receipt
' (TPENERIMAANB.FAKTUR_POT_NOTA) uses the invoice, and an invoice lock. Editing takes that lock,
' and saving releases it. For grid lines, ValidateRow checks the row and computes its total, then
' RowUpdated writes it through the data adapter, recomputes stock and customer credit, and saves
' the header again. The flags bEscGrid and bPromptGrid each cancel a single validation, and
' printing goes through PanelCetak to SimpleButton1_Click.
Imports MySql.Data.MySqlClient
Imports BELREVEX

Partial Public Class frmPotongNota2Pelanggan
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns an empty string for Nothing and otherwise escapes the text with
    ''' MySqlHelper.EscapeString, so it can sit inside single quotes in the SQL strings built
    ''' throughout this file.
    ''' </summary>
    Private Shared Function SqlEsc(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(value)
    End Function

    Private Sub cmdUbah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUbah.Click
        ' Checks the transaction lock for type 7 on this invoice and date first, then permission
        ' "RS7" for editing. If either fails, the handler stops before anything is locked or
        ' written.
        If LockTransaksi(7, txtFaktur.Text, dtTgl.DateTime, True, False) Then Exit Sub
        If cekPermission(iLevelUser, "RS7", eTipeProses.pUbah, "") = False Then Exit Sub

        Dim dsCek As New DataSet
        Dim MSG As String = ""
        ' Lists each distinct receipt voucher and date whose detail lines refer to this invoice.
        ' Any row means the cut is already used in a receipt, so editing is refused and those
        ' vouchers are listed.
        dsCek = GetDataSet("TPENERIMAANB", "SELECT A.VOUCHER,A.TGL FROM TPENERIMAANA A INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER " &
                                                   "WHERE B.FAKTUR_POT_NOTA='" & SqlEsc(txtFaktur.Text) & "' " &
                                                   "GROUP BY VOUCHER,TGL")
        If dsCek.Tables("TPENERIMAANB").Rows.Count > 0 Then
            For x As Integer = 0 To dsCek.Tables("TPENERIMAANB").Rows.Count - 1
                ' Builds one line per voucher, with its date reformatted to dd/MM/yyyy through
                ' CDate.
                MSG = MSG & "VOUCHER : " & dsCek.Tables("TPENERIMAANB").Rows(x)("VOUCHER").ToString() & " ,TGL : " & Format(CDate(dsCek.Tables("TPENERIMAANB").Rows(x)("TGL").ToString()), "dd/MM/yyyy").ToString() & " " & vbCrLf
            Next
            MsgBox("'" & txtFaktur.Text & "' tidak bisa di ubah karena sudah dipakai dipenerimaan." & vbCrLf & MSG, vbInformation, "Pesan")
            Exit Sub
        End If


        ' A True result from bFakturLocked stops the edit. Otherwise LOCKED marks the invoice for
        ' this edit, and cmdSimpan_Click releases it with UNLOCKED after saving.
        If bFakturLocked(eJTrans.PotongNota2, txtFaktur.Text) = True Then
            Exit Sub
        Else
            LOCKED(eJTrans.PotongNota2, txtFaktur.Text)
        End If

        ' Puts the form into edit mode. Print, delete, navigation and browse stay disabled until a
        ' save re-enables them, and the store field cannot be changed while editing.
        setTombol(False)
        bEdit = True
        cmdCetak.Enabled = False
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False
        cmdTabel.Enabled = False
        LockedControl(True)
        txtToko.Enabled = False
        dtTgl.Focus()
        ' Timer1 runs only while the form is in edit mode; cmdSimpan_Click switches it off again.
        Timer1.Enabled = True

        ' Stamps the header with the current user in LAST_USER_PRINT and the current time in LOE
        ' as soon as editing starts.
        ExecuteSQL("UPDATE TPOTONGNOTA2A SET LAST_USER_PRINT='" & SqlEsc(sUserName) & "',LOE='" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "' WHERE NO_FAKTUR='" & SqlEsc(txtFaktur.Text) & "'")
    End Sub

    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        ' Saves in this order: validate, write, release the invoice lock, reload from the
        ' database, then return the buttons to browse mode.
        If DataIsValid() = False Then Exit Sub
        SimpanData()
        UNLOCKED(eJTrans.PotongNota2, txtFaktur.Text)
        RefreshData(txtFaktur.Text)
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

    Private Sub cmdTabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTabel.Click
        ' Browse query with one row per header. Left joins keep headers whose customer or salesman
        ' has no master row, with the name shown empty, and USER_EDIT falls back to the creator
        ' when it is null.
        sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA," & _
               "IFNULL(C.NAMA,'') AS SALESMAN,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TPOTONGNOTA2A A " & _
               "LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & _
               "LEFT JOIN MSALESMAN C ON A.SALESMAN=C.KODE "

        ' Sorts by BUKTI descending. On a pick, sValues(0) holds the chosen BUKTI (the NO_FAKTUR),
        ' which reloads the form.
        If ShowPrompt("Prompt Potong Nota Pelanggan", sSQL, "TPOTONGNOTA2A", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Salesman", "Cetak", "User", "User Edit"}, _
            True, New String() {"BUKTI DESC"}, _
                  New Integer() {150, 100, 100, 200, 200, 60, 150, 150}, _
                  New Boolean() {True, True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.PotongNota2, "", "") = True Then
            RefreshData(sValues(0))
            cmdCetak.Enabled = True
            cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHapus.Click
        If LockTransaksi(7, txtFaktur.Text, dtTgl.DateTime, True, False) Then Exit Sub
        If cekPermission(iLevelUser, "RS7", eTipeProses.pHapus, "") = False Then Exit Sub

        Dim dsCek As New DataSet
        Dim MSG As String = ""
        ' Runs the same receipt-usage check as editing, but passes the invoice number as parameter
        ' @p0.
        dsCek = GetDataSetParam("TNOTAKREDITB", "SELECT A.VOUCHER,A.TGL FROM TPENERIMAANA A INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER WHERE B.FAKTUR_POT_NOTA=@p0 GROUP BY A.VOUCHER,A.TGL", txtFaktur.Text)
        If dsCek.Tables("TNOTAKREDITB").Rows.Count > 0 Then
            For x As Integer = 0 To dsCek.Tables("TNOTAKREDITB").Rows.Count - 1
                MSG = MSG & "VOUCHER : " & dsCek.Tables("TNOTAKREDITB").Rows(x)("VOUCHER").ToString() & " ,TGL : " & Format(CDate(dsCek.Tables("TNOTAKREDITB").Rows(x)("TGL").ToString()), "dd/MM/yyyy").ToString() & " " & vbCrLf
            Next
            MsgBox("Transaksi '" & txtFaktur.Text & "' tidak bisa di ubah karena sudah ada penerimaan." & vbCrLf & MSG, vbInformation, "Pesan")
            Exit Sub
        End If

        ' Deleting only checks the invoice lock and does not take one, because the header is
        ' removed in the same handler.
        If bFakturLocked(eJTrans.PotongNota2, txtFaktur.Text) = True Then Exit Sub
        If MsgBox("No Nota '" & txtFaktur.Text & "' akan di hapus?", vbQuestion + vbYesNo, "Perhatian") = vbYes Then

            ' The header can only be deleted once no TPOTONGNOTA2B line remains for the invoice.
            ' Otherwise the user is told to remove the goods first.
            If bValidFieldValue("TPOTONGNOTA2B", "NO_FAKTUR='" & SqlEsc(txtFaktur.Text) & "'") = True Then
                MsgBox("Hapus Barang dahulu.", vbInformation, "Pesan")
                Exit Sub
            End If
            sSQL = "DELETE FROM TPOTONGNOTA2A WHERE NO_FAKTUR='" & SqlEsc(txtFaktur.Text) & "'"
            ExecuteSQL(sSQL)
            LockedControl(False)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdCetak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCetak.Click
        ' Resets the paper type to index 0, which SimpleButton1_Click maps to the half continuous
        ' form.
        cboTipeKertas.SelectedIndex = 0
        If cekPermission(iLevelUser, "RS7", eTipeProses.pCetak, "") = False Then Exit Sub
        ' The user ADMINISTRATOR, compared case-insensitively, may print past the transaction
        ' lock; everyone else gets the same lock check as editing.
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            If LockTransaksi(7, txtFaktur.Text, dtTgl.DateTime, True, False) Then Exit Sub
        End If

        If GridView1.RowCount < 1 Then
            MsgBox("Tidak ada detil yang bisa di cetak.", MsgBoxStyle.Information, "Message")
        Else
            panelMedia.Visible = True
            ' Centres the print panel on the form. For example, a form width of 800 and a panel
            ' width of 300 give X = 400 - 150 = 250.
            PanelCetak.Location = New Point(Me.Width / 2 - PanelCetak.Width / 2, Me.Height / 2 - PanelCetak.Height / 2)
            PanelCetak.Visible = True
            SimpleButton2.Focus()

            ' Loads the store attributes for the report header from txtToko when bAdaToko is set,
            ' otherwise from sToko. SimpleButton1_Click reads them through AttributToko.
            If bAdaToko = True Then
                GetAttributToko(txtToko.Text)
            Else
                GetAttributToko(sToko)
            End If
        End If
    End Sub

    Private Sub txtSupp_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan.ButtonClick
        ' Offers active customers only. sValues(1) is the KODE column, and setting txtPelanggan
        ' fires EditValueChanged, which fills in the name.
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE AKTIF=1", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, _
True, New String() {"NAMA"}, _
      New Integer() {250, 100, 230}, _
      New Boolean() {True, True, True}, enumMaster.PELANGGAN, eJTrans.Master, "", "") = True Then
            txtPelanggan.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtPelanggan.EditValueChanged
        ' Looks the name up among active customers only, so an inactive code gets no name.
        txtNamaPelanggan.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlEsc(txtPelanggan.Text) & "' AND AKTIF=1", "NAMA", "").ToString
    End Sub

    Private Sub DeleteGrid()
        ' Removes a line only in edit or add mode. It never removes the last row the grid shows,
        ' and never touches the new-item row.
        If cmdSimpan.Enabled = False Then Exit Sub
        If GridView1.RowCount <= 1 Then Exit Sub
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub

        If MsgBox("Apakah anda yakin ingin menghapus barang ini?", vbQuestion + vbYesNo, "Message") = vbYes Then
            Dim KLP As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
            Dim KDB As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
            Dim SN As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "SN").ToString
            Dim INPOS As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "INPOS").ToString
            Dim RECNUM As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
            ' If the grid's INPOS for this serial no longer matches STATUS_SN, the line is not
            ' deleted; StatusSN is called for that serial instead.
            If INPOS <> GetFieldValue("STATUS_SN", "SN='" & SqlEsc(SN) & "'", "INPOS", "").ToString Then
                StatusSN(SN, "", False)
                Exit Sub
            End If

            ' Deletes the line by RECNUM. It then clears the replacement fields of any return line
            ' in TRETURJUAL2C that points to this invoice and serial, which undoes the link that
            ' line created.
            sSQL = "DELETE FROM TPOTONGNOTA2B WHERE NO_FAKTUR='" & SqlEsc(txtFaktur.Text) & "' AND RECNUM='" & SqlEsc(RECNUM) & "'"
            ExecuteSQL(sSQL)
            sSQL = "UPDATE TRETURJUAL2C SET BUKTI_GANTI='',IMEI_GANTI='',HARGA_GANTI=0,KLP_GANTI='',KODE_GANTI='',NAMA_GANTI='',TGL_GANTI=NULL,REF_GANTI=''" & _
                   " WHERE BUKTI_GANTI='" & SqlEsc(txtFaktur.Text) & "' AND IMEI_GANTI='" & SqlEsc(SN) & "'"
            ExecuteSQL(sSQL)

            ' After reloading the grid, recomputes the serial's last status, the stock for this
            ' group and code in store sToko, and the customer's credit limit, so that each
            ' reflects the removal.
            RefreshGrid(txtFaktur.Text, "")

            UpdateStatusAkhirSN(SN)
            ExecuteSQL("CALL sp_HitungStock('" & SqlEsc(sToko) & "','" & SqlEsc(KLP) & "','" & SqlEsc(KDB) & "')")

            UpdateBatasKreditPelanggan(txtPelanggan.Text)
        End If
    End Sub

    Private Sub HitTotalGrid()
        Try
            ' Computes TOTAL = (HARGA_LAMA - HARGA) * QTY. For example, 150000 old, 120000 new and
            ' qty 2 give 60000. An empty or non-numeric cell throws, the message is shown, and
            ' TOTAL stays as it was.
            Dim Hasil As Double = (CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA_LAMA")) - CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA"))) * CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"))
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, "TOTAL", Hasil)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub GridView1_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GridView1.FocusedColumnChanged
        ' Errors are ignored here, for example when there is no previously focused column.
        On Error Resume Next
        ' Leaving the SN column with an empty serial moves focus back to SN and opens the item
        ' prompt. bPromptGrid is then set so the next ValidateRow is skipped once.
        Select Case e.PrevFocusedColumn.FieldName
            Case "SN"
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "SN").ToString = "" Then
                    GridView1.FocusedColumn = GridView1.Columns("SN")
                    PromptBRG()
                    bPromptGrid = True
                End If
        End Select
    End Sub

    Private Sub GridView1_InvalidRowException(sender As Object, e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles GridView1.InvalidRowException
        ' Stops the grid's own invalid-row handling, since ValidateRow shows its own messages and
        ' moves focus itself.
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub

    Private Sub GridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles GridView1.KeyDown
        If GridView1.RowCount > 0 Then
            If e.KeyCode = Keys.Delete Then
                DeleteGrid()
            End If
        End If
    End Sub

    Private Sub GridView1_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles GridView1.ValidateRow

        ' Detail lines need a saved header row. Without one, the row edit is cancelled and the
        ' pending changes are discarded.
        If bValidFieldValue("TPOTONGNOTA2A", "NO_FAKTUR='" & SqlEsc(txtFaktur.Text) & "'") = False Then
            MsgBox("Bila menggunakan mouse, klik simpan dahulu untuk menyimpan header sebelum input barang", vbExclamation, "Perhatian")
            e.Valid = False
            GridView1.CancelUpdateCurrentRow()
            Exit Sub
        End If

        Dim View As DevExpress.XtraGrid.Views.Base.ColumnView = CType(sender, DevExpress.XtraGrid.Views.Base.ColumnView)
        ' bEscGrid and bPromptGrid each reject one validation and reset themselves, with bEscGrid
        ' checked first.
        If bEscGrid = True Then
            bEscGrid = False
            e.Valid = False
            Exit Sub
        Else
            If bPromptGrid = True Then
                bPromptGrid = False
                e.Valid = False
                Exit Sub
            Else
                ' Walks the columns so that NAMA and QTY are checked only if they exist. An empty
                ' NAMA rejects the row, and a missing QTY or one below 1 is set to 1.
                For Each col As DevExpress.XtraGrid.Columns.GridColumn In GridView1.Columns
                    If col.FieldName = "NAMA" Then
                        If IsDBNull(View.GetRowCellValue(e.RowHandle, "NAMA")) Or View.GetRowCellValue(e.RowHandle, "NAMA").ToString = "" Then
                            e.Valid = False
                            MsgBox("Barang tidak boleh kosong.", MsgBoxStyle.Information, "Message")
                            GridView1.FocusedColumn = GridView1.Columns("NAMA")
                            Exit Sub
                        End If
                    End If
                    If col.FieldName = "QTY" Then
                        If IsDBNull(View.GetRowCellValue(e.RowHandle, "QTY")) OrElse View.GetRowCellValue(e.RowHandle, "QTY").ToString < 1 Then
                            View.SetRowCellValue(e.RowHandle, "QTY", 1)
                        End If
                    End If
                Next

                HitTotalGrid()
            End If
        End If
    End Sub

    Private Sub GridView1_RowUpdated(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView1.RowUpdated
        ' Reads the row's values before SaveGridData, because SaveGridData reloads the grid
        ' through RefreshGrid. Group, code, warehouse and prices are copied into the shared sn*
        ' fields.
        Dim bBaru As Boolean = GridView1.IsNewItemRow(e.RowHandle)
        Dim KLP As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
        Dim KDB As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
        Dim GD As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
        Dim QTY As Double = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY")
        Dim TRACKING As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
        Dim HR As Double = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TOTAL")
        Dim NMB As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
        snHarga = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")
        snHargaLama = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA_LAMA")
        snNota = txtFaktur.Text
        snKLP = KLP
        snKode = KDB
        snGD = GD
        Dim Qty_Lama As Double = 0
        If bBaru = False Then Qty_Lama = GetFieldValue("TPOTONGNOTA2B", "NO_FAKTUR='" & SqlEsc(txtFaktur.Text) & "' AND KLP='" & SqlEsc(KLP) & "' AND KODE='" & SqlEsc(KDB) & "'", "QTY", "")

        ' Stops when SaveGridData returns False, which happens when the row was not accepted or an
        ' exception occurred, so stock and header are left untouched.
        If SaveGridData() = False Then Exit Sub

        ' Reads RECNUM from row handle RowCount - 2 of the reloaded grid.
        Dim sRECNUM As String = GridView1.GetRowCellValue(GridView1.RowCount - 2, "RECNUM").ToString
        With GridView1
            ' For tracked items (TRACKING "1"), a new line whose RECNUM is not found in
            ' TPOTONGNOTA2B only reloads the grid and returns. Other items recompute stock and
            ' customer credit before the header is saved again.
            If TRACKING = "1" Then
                If bBaru = True Then
                    If Not bValidFieldValue("TPOTONGNOTA2B", "RECNUM='" & SqlEsc(sRECNUM) & "'") Then
                        RefreshGrid(txtFaktur.Text, "")
                        Exit Sub
                    End If
                End If
            Else

                ExecuteSQL("CALL sp_HitungStock('" & SqlEsc(sToko) & "','" & SqlEsc(KLP) & "','" & SqlEsc(KDB) & "')")

                UpdateBatasKreditPelanggan(txtPelanggan.Text)
            End If
        End With
        bEdit = True
        SimpanData()
    End Sub

    Private Function SaveGridData() As Boolean
        Try

            ' Commits the open editor and the current row. If the row is accepted, the command
            ' builder creates an update with OverwriteChanges, so rows are matched by key only,
            ' and daTrading pushes dtTrading. The grid is reloaded either way, and on an exception
            ' the function returns the default False.
            Dim view As DevExpress.XtraGrid.Views.Base.ColumnView = CType(grdGrid.FocusedView, DevExpress.XtraGrid.Views.Base.ColumnView)
            view.CloseEditor()
            If view.UpdateCurrentRow Then
                Dim cmdbuilder As New MySqlCommandBuilder(daTrading)
                cmdbuilder.ConflictOption = ConflictOption.OverwriteChanges
                daTrading.UpdateCommand = cmdbuilder.GetUpdateCommand
                daTrading.Update(dtTrading)
                SaveGridData = True
            End If
            RefreshGrid(txtFaktur.Text, "")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns the price from the most recent sale (by header date) of this group and code in
    ''' TJUALB, or 0 when there is no sale or the query fails.
    ''' </summary>
    Private Function GetHargaJualAkhir(ByVal sKLP As String, ByVal sKODE As String) As Double
        Try
            sSQL = "SELECT A.TGL,B.HARGA FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR " & _
            "WHERE B.KLP='" & SqlEsc(sKLP) & "' AND B.KODE='" & SqlEsc(sKODE) & "' ORDER BY A.TGL DESC LIMIT 1"
            Dim ds As New DataSet
            ds = GetDataSet("HARGA", sSQL)
            If ds.Tables("HARGA").Rows.Count > 0 Then Return ds.Tables("HARGA").Rows(0)("HARGA")
            Return 0
        Catch ex As Exception
            Return 0
        End Try
    End Function


    Private Sub PromptBRG()
        ' Opens the item input dialog modally, but only in edit mode and only on the grid's
        ' new-item row.
        If cmdSimpan.Enabled = False Then Exit Sub
        If Not GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        frmPotongNota2PelangganInput.ShowDialog()
    End Sub

    Private Sub reLookNama_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles reLookNama.ButtonClick
        PromptBRG()
    End Sub

    Private Sub reLookNama_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles reLookNama.KeyDown
        ' F1 in the name lookup editor opens the same item prompt as its button does.
        If e.KeyCode = Keys.F1 Then PromptBRG()
    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        ' Prints the invoice. It first hides the paper panel, then builds report parameters
        ' matched to pString by position.
        Dim No_Faktur As String = txtFaktur.Text

        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()

        Dim pString() As String = {"lblJudul", "NamaPerusahaan", "AL1", "AL2", "Telp", "Fax", "sUser", "sKota"}
        ' Takes the title from MSYSTEM field JF7 and the store details from AttributToko. The user
        ' tag joins the first three letters of the creator and of the current user, both in upper
        ' case. The place line joins the city with day, month name and year.
        Dim pValue() As String = _
            {GetFieldValue("MSYSTEM", "", "JF7", "").ToString, AttributToko.sNama, AttributToko.sAlamat1, AttributToko.sAlamat2, AttributToko.sTelp, _
             AttributToko.sFax, Microsoft.VisualBasic.Left(GetFieldValue("TPOTONGNOTA2A", "NO_FAKTUR='" & SqlEsc(txtFaktur.Text) & "'", "USER_NAME", "").ToString, 3).ToUpper & "/" & _
             Microsoft.VisualBasic.Left(sUserName, 3).ToUpper, AttributToko.sKota & " , " & _
                  dtTgl.DateTime.Day & " " & GetNamaBulan(dtTgl.DateTime.Month) & " " & dtTgl.DateTime.Year}
        ' Filters the report on this NO_FAKTUR and picks the half continuous form for paper index
        ' 0, otherwise the full one. Afterwards the form is reloaded from the database.
        ShowReportRibbon(Application.StartupPath & "\Report\FPotongNota2.repx", "[NO_FAKTUR] = '" & No_Faktur & "'",
                  pString, pValue, "Print Faktur Potong Nota Service Pelanggan", False, True, "", "", Nothing, Nothing, eJTrans.PotongNota2, txtFaktur.Text, False, 1, _
                  IIf(cboTipeKertas.SelectedIndex = 0, eTipeKertas.HalfContinousForm, eTipeKertas.FullContinousForm), "", "", Nothing)
        RefreshData(txtFaktur.Text)

    End Sub

    Private Sub SimpleButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton5.Click

    End Sub

End Class
