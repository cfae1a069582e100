' Handles the detail grid of a supplier money-receipt form and its print choices. A row edit first
' passes GridView1_ValidateRow, where the header must exist, a name is required, quantity is at
' least 1 and TOTAL is recomputed. It then reaches GridView1_RowUpdated, which commits through
' SaveGridData, reloads the grid, updates serial prices or recalculates stock and supplier credit,
' and finally calls SimpanData. Deleting a row reverses the database links for its serial in a
' fixed order. The print buttons build matching name and value arrays of report parameters from
' AttributToko and pass them to ShowReportRibbon.
Imports DevExpress.XtraGrid.Views.Base
Imports System.Drawing.Printing
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports MySql.Data.MySqlClient
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns

Partial Public Class frmTerimaUangSupplier
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Opens the print-choice panel only after the permission check passes. For every user except
    ''' ADMINISTRATOR, it also needs LockTransaksi to return False for this receipt. Each time the
    ''' panel opens, the paper combo resets to index 0, which the print handlers map to
    ''' HalfContinousForm. AttributToko is loaded here from txtToko when bAdaToko is set and from
    ''' sToko otherwise, so the print buttons depend on this handler running first.
    ''' </summary>
    Private Sub cmdCetak_Click(sender As Object, e As EventArgs) Handles cmdCetak.Click
        cboTipeKertas.SelectedIndex = 0
        If Not cekPermission(ModulGlobal.iLevelUser, "RS4", eTipeProses.CETAK, "") Then Exit Sub
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            If LockTransaksi(ModuleProject.eJTrans.TerimaUang, txtFaktur.Text, dtTgl.DateTime, True) Then Exit Sub
        End If
        If GridView1.RowCount < 1 Then
            MsgBox("Tidak ada detil yang bisa di cetak.", MsgBoxStyle.Information, "Message")
        Else
            panelMedia.Visible = True
            ' Centres the panel on the form. For example, a form 800 wide and a panel 300 wide
            ' give x = 400 - 150 = 250.
            PanelCetak.Location = New System.Drawing.Point(Me.Width / 2 - PanelCetak.Width / 2, Me.Height / 2 - PanelCetak.Height / 2)
            PanelCetak.Visible = True
            ' SimpleButton2 takes focus, so pressing Enter right after the panel opens runs the
            ' FTerimaUang print with the True, True flags.
            SimpleButton2.Focus()
            If bAdaToko Then GetAttributToko(txtToko.Text) Else GetAttributToko(sToko)
        End If
    End Sub
    Private Sub txtSupp_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtSupp.ButtonClick
        ' Lists only active suppliers. When a choice is confirmed, sValues(1) is written to
        ' txtSupp, and the EditValueChanged handler below then fills in the name.
        If ModulGlobal.ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER WHERE AKTIF=1", "MSUPPLIER",
                                  New String() {"Nama", "Kode", "Alamat"}, True, New String() {"NAMA"}, New Integer() _
                                     {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.SUPPLIER, ModuleProject.eJTrans.Master) Then
            txtSupp.Text = ModulGlobal.sValues(1)
        End If
    End Sub
    Private Sub txtSupp_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp.EditValueChanged
        ' Runs on every change of the code, so typing a code by hand also refreshes the name; the
        ' lookup is limited to AKTIF=1 rows.
        txtNamaSupp.Text = GetFieldValue("MSUPPLIER", "KODE='" & MySqlHelper.EscapeString(txtSupp.Text) & "' AND AKTIF=1", "NAMA").ToString
    End Sub
    ''' <summary>
    ''' Deletes the focused detail row only while cmdSimpan is enabled, never when one row or fewer
    ''' is left, and never on the new-item row.
    ''' </summary>
    Private Sub DeleteGrid()
        If Not cmdSimpan.Enabled Then Exit Sub
        If GridView1.RowCount <= 1 Then Exit Sub
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        If MsgBox("Apakah anda yakin ingin menghapus barang ini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Message") = MsgBoxResult.Yes Then
            Dim sKLP As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
            Dim sKODE As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
            Dim sSN As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "SN").ToString
            Dim sINPOS As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "INPOS").ToString
            Dim sRECNUM As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
            ' If STATUS_SN now holds a different INPOS for this serial than the grid row does,
            ' StatusSN is called and nothing is deleted.
            If sINPOS <> GetFieldValue("STATUS_SN", "SN='" & MySqlHelper.EscapeString(sSN) & "'", "INPOS").ToString Then
                StatusSN(sSN)
                Exit Sub
            End If
            ' The detail row is matched by receipt number plus RECNUM, so only that one line is
            ' removed.
            sSQL = "DELETE FROM TTERIMAUANGB WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'" & " AND RECNUM='" & MySqlHelper.EscapeString(sRECNUM) & "'"
            ExecuteSQL(sSQL)
            ' Blanks the receive columns and nulls TGL_TERIMA on TRETURBELI2C rows tied to this
            ' receipt and serial, which unlinks them from it.
            sSQL = "UPDATE TRETURBELI2C SET BUKTI_TERIMA='',IMEI_TERIMA='',HARGA_TERIMA=0,KLP_TERIMA='',KODE_TERIMA='',NAMA_TERIMA='',TGL_TERIMA=NULL,REF_TERIMA='' " & _
                "WHERE BUKTI_TERIMA='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'" & " AND IMEI_TERIMA='" & MySqlHelper.EscapeString(sSN) & "'"
            ExecuteSQL(sSQL)
            'kembalikan ke status awal
            RefreshGrid(txtFaktur.Text)
            UpdateStatusAkhirSN(sSN)
            ExecuteSQL("CALL sp_HitungStock('" & MySqlHelper.EscapeString(sToko) & "','" & MySqlHelper.EscapeString(sKLP) & "','" & MySqlHelper.EscapeString(sKODE) & "')")
            UpdateBatasKreditSupplier(txtSupp.Text)
        End If
    End Sub

    ''' <summary>
    ''' Sets TOTAL on the focused row to (HARGA_LAMA - HARGA) * QTY. For example, HARGA_LAMA
    ''' 1,200,000, HARGA 1,000,000 and QTY 2 give 400,000. A conversion error, such as an empty
    ''' cell, shows the message and leaves TOTAL as it was.
    ''' </summary>
    Private Sub HitTotalGrid()
        Dim dHargaSetelahDiskon As Double
        Dim dTotal As Double

        Try
            dHargaSetelahDiskon = (GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA_LAMA") - GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")) * GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY")
            dTotal = dHargaSetelahDiskon

            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, "TOTAL", dTotal)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub GridView1_FocusedColumnChanged(sender As Object, e As FocusedColumnChangedEventArgs) Handles GridView1.FocusedColumnChanged
        ' Any runtime error in this handler is skipped without a message.
        On Error Resume Next
        ' Select Case
        Select Case e.PrevFocusedColumn.FieldName
            Case "SN"
                ' Leaving an empty SN cell sends focus back to SN and opens the item prompt.
                ' bPromptGrid then makes the next ValidateRow reject the row once.
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "SN").ToString = "" Then
                    GridView1.FocusedColumn = GridView1.Columns.ColumnByFieldName("SN")
                    PromptBRG()
                    bPromptGrid = True
                End If
            Case Else
        End Select
    End Sub
    Private Sub GridView1_InvalidRowException(sender As Object, e As InvalidRowExceptionEventArgs) Handles GridView1.InvalidRowException
        ' NoAction stops the grid from showing its own error dialog or forcing correction when
        ' e.Valid is False; ValidateRow shows its own messages.
        e.ExceptionMode = ExceptionMode.NoAction
    End Sub

    Private Sub GridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles GridView1.KeyDown
        If GridView1.RowCount <= 0 Then Exit Sub
        ' Delete runs DeleteGrid and F11 does nothing. Escape sets bEscGrid so the next validation
        ' fails once, then moves focus to txtKet if no cell editor is still open.
        If e.KeyCode = Keys.Delete Then
            DeleteGrid()
        ElseIf e.KeyCode = Keys.F11 Then

        ElseIf e.KeyCode = Keys.Escape Then
            bEscGrid = True
            GridView1.Focus()
            If Not GridView1.IsEditing Then
                txtKet.Focus()
            End If
        End If
    End Sub
    Private Sub GridView1_ValidateRow(sender As Object, e As ValidateRowEventArgs) Handles GridView1.ValidateRow

        ' Details are accepted only after the header row exists in TTERIMAUANGA; otherwise the
        ' pending row edit is cancelled.
        If Not bValidFieldValue("TTERIMAUANGA", "NO_NOTA='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'") Then
            MsgBox("Bila menggunakan mouse, klik simpan dahulu untuk menyimpan header sebelum input barang", vbExclamation, "Perhatian")
            e.Valid = False
            GridView1.CancelUpdateCurrentRow()
            Exit Sub
        End If
        If GridView1.IsNewItemRow(e.RowHandle) Then
        End If
        Dim view As ColumnView = CType(sender, ColumnView)
        ' bEscGrid and bPromptGrid are cleared here as they are used, so each one rejects exactly
        ' one validation.
        If bEscGrid Then
            bEscGrid = False
            e.Valid = False
            Exit Sub
        End If
        If bPromptGrid Then
            bPromptGrid = False
            e.Valid = False
            Exit Sub
        End If

        ' The NAMA and QTY checks run only if those columns exist in the view.
        For Each clmTemp As GridColumn In GridView1.Columns
            If clmTemp.FieldName = "NAMA" Then
                If IsDBNull(view.GetRowCellValue(e.RowHandle, "NAMA")) Or view.GetRowCellValue(e.RowHandle, "NAMA").ToString = "" Then
                    e.Valid = False
                    MsgBox("Barang tidak boleh kosong.", MsgBoxStyle.Information, "Message")
                    GridView1.FocusedColumn = GridView1.Columns.ColumnByFieldName("NAMA")
                    Exit Sub
                End If
            ElseIf clmTemp.FieldName = "QTY" Then
                ' An empty quantity, or one below 1, becomes 1; for example, "0" is compared as 0
                ' < 1 and replaced.
                If IsDBNull(view.GetRowCellValue(e.RowHandle, "QTY")) OrElse view.GetRowCellValue(e.RowHandle, "QTY").ToString < 1 Then
                    view.SetRowCellValue(e.RowHandle, "QTY", 1)
                End If
            End If
        Next clmTemp
        ' TOTAL is recomputed before the row is committed, so RowUpdated reads the new value.
        HitTotalGrid()

        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
    End Sub
    ''' <summary>
    ''' Values are read from the focused row and copied into the form-level sn* fields before the
    ''' save, because SaveGridData reloads the grid.
    ''' </summary>
    Private Sub GridView1_RowUpdated(sender As Object, e As RowObjectEventArgs) Handles GridView1.RowUpdated


        Dim bNewRow As Boolean = GridView1.IsNewItemRow(e.RowHandle)
        Dim sKLP As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
        Dim sKODE As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
        Dim sGD As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
        Dim dQty As Double = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY")
        Dim sTracking As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
        Dim dTOTAL As Double = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TOTAL")
        Dim sNAMA As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
        snHarga = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")
        snHargaLama = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA_LAMA")
        snNota = txtFaktur.Text
        snKLP = sKLP
        snKode = sKODE
        snGD = sGD


        Dim dQtyOld As Double = 0
        ' The stored quantity is read only for an existing row and stays 0 for a new one.
        If Not bNewRow Then
            dQtyOld = GetFieldValue("TTERIMAUANGB", "NO_NOTA='" & MySqlHelper.EscapeString(txtFaktur.Text) & "' AND KLP='" & MySqlHelper.EscapeString(sKLP) & "' AND KODE='" & MySqlHelper.EscapeString(sKODE) & "'", "QTY")
        End If
        ' If SaveGridData returns False, nothing after this runs, including SimpanData.
        If Not SaveGridData() Then Exit Sub
        ' RECNUM is taken from row handle RowCount - 2 of the reloaded grid.
        Dim sRECNUM As String = GridView1.GetRowCellValue(GridView1.RowCount - 2, "RECNUM").ToString

        With GridView1
            ' For tracked items (TRACKING "1"), a new row whose RECNUM is not yet in TTERIMAUANGB
            ' triggers a reload and stops here.
            If sTracking = "1" Then
                If bNewRow Then
                    If Not bValidFieldValue("TTERIMAUANGB", "RECNUM='" & MySqlHelper.EscapeString(sRECNUM) & "'") Then
                        RefreshGrid(txtFaktur.Text)
                        Exit Sub
                    End If

                Else
                    ' Applies the edited HARGA to STATUS_SN entries linked through TTERIMAUANGC by
                    ' SN and INPOS. The invariant culture keeps a point as the decimal mark in the
                    ' SQL, so 1500.5 is written as 1500.5 and not 1500,5.
                    sSQL = "UPDATE STATUS_SN INNER JOIN (SELECT * FROM TTERIMAUANGC WHERE NO_NOTA='" & MySqlHelper.EscapeString(txtFaktur.Text) & "' AND RECNUM_BARANG='" & MySqlHelper.EscapeString(sRECNUM) & "') T1 ON STATUS_SN.SN=T1.SN AND STATUS_SN.INPOS=T1.INPOS" & _
                       " SET HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                    ExecuteSQL(sSQL)
                End If
            Else
                ' For untracked items, stock for this store, KLP and KODE is recalculated and the
                ' supplier credit limit is refreshed.
                ExecuteSQL("CALL sp_HitungStock('" & MySqlHelper.EscapeString(sToko) & "','" & MySqlHelper.EscapeString(sKLP) & "','" & MySqlHelper.EscapeString(sKODE) & "')")
                UpdateBatasKreditSupplier(txtSupp.Text)
            End If
        End With
        ' bEdit is set before SimpanData so the header save follows each detail save.
        bEdit = True

        SimpanData()
    End Sub
    ''' <summary>
    ''' Closes the active editor, commits the focused row, and writes dtTrading back through
    ''' daTrading. Returns True only when UpdateCurrentRow succeeds and Update raises no error. The
    ''' grid is reloaded after a rejected row as well; an exception skips the reload and shows the
    ''' message.
    ''' </summary>
    Private Function SaveGridData() As Boolean

        Try
            ' Commit All pending changes
            Dim view As ColumnView = CType(grdGrid.FocusedView, ColumnView)
            view.CloseEditor()
            If view.UpdateCurrentRow() Then

                ' Write changes to the database
                Dim sCmd As New MySqlCommandBuilder(daTrading)
                ' OverwriteChanges makes the generated UPDATE match rows on the primary key alone
                ' rather than on all original column values.
                sCmd.ConflictOption = ConflictOption.OverwriteChanges
                daTrading.UpdateCommand = sCmd.GetUpdateCommand
                daTrading.Update(dtTrading)

                SaveGridData = True
            End If
            RefreshGrid(txtFaktur.Text)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Returns the HARGA of the newest-dated line for this KLP and KODE across opening-stock and
    ''' purchase details combined. Both no row and any error give 0.
    ''' </summary>
    Private Function GetHargaBeliAkhir(sKLP As String, sKODE As String) As Double
        Dim ds As DataSet

        Try
            ' Both SELECTs return TGL and HARGA so UNION ALL can merge them before the outer ORDER
            ' BY TGL DESC LIMIT 1.
            sSQL = "SELECT * FROM(SELECT A.TGL,B.HARGA FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & MySqlHelper.EscapeString(sKLP) & "' AND B.KODE='" & MySqlHelper.EscapeString(sKODE) & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.TGL,B.HARGA FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & MySqlHelper.EscapeString(sKLP) & "' AND B.KODE='" & MySqlHelper.EscapeString(sKODE) & "') T1 ORDER BY T1.TGL DESC LIMIT 1"
            ds = New DataSet
            ds = GetDataSet("HARGA", sSQL)
            If ds.Tables("HARGA").Rows.Count > 0 Then
                GetHargaBeliAkhir = ds.Tables("HARGA").Rows(0).Item("HARGA")
            Else
                GetHargaBeliAkhir = 0
            End If
        Catch ex As Exception
            GetHargaBeliAkhir = 0
        End Try

    End Function
    ''' <summary>
    ''' The input dialog opens only on the new-item row while saving is enabled.
    ''' </summary>
    Private Sub PromptBRG()
        If Not cmdSimpan.Enabled Then Exit Sub
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
            frmTerimaUangSupplierInput.ShowDialog()
        End If
    End Sub

    Private Sub reLookNama_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles reLookNama.ButtonClick
        PromptBRG()
    End Sub
    Private Sub reLookNama_KeyDown(sender As Object, e As KeyEventArgs) Handles reLookNama.KeyDown
        If e.KeyCode = Keys.F1 Then
            PromptBRG()
        End If
    End Sub
    ''' <summary>
    ''' Prints FTerimaUang filtered by NO_FAKTUR with the True flag before the title set to False,
    ''' unlike SimpleButton2. The title comes from MSYSTEM field JF4. sKota becomes the city, then "
    ''' , ", then day, month name and year of dtTgl.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim sFaktur As String = txtFaktur.Text
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()
        Dim nameArray() As String = New String() {"lblJudul", "NamaPerusahaan", _
                           "AL1", "AL2", "Telp", "Fax", "sUser", "sKota"}
        ' sUser is the first three letters of the creator and of the current user, e.g.
        ' "ADMINISTRATOR" and "KASIR" give "ADM/KAS". A shorter name is used whole.
        Dim valuearray() As String = New String() {GetFieldValue("MSYSTEM", "", "JF4").ToString, AttributToko.sNama, AttributToko.sAlamat1, AttributToko.sAlamat2, AttributToko.sTelp,
                               AttributToko.sFax, Microsoft.VisualBasic.Left(GetFieldValue("TTERIMAUANGA", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'", "USER_NAME").ToString, 3).ToUpper & "/" & Microsoft.VisualBasic.Left(sUserName, 3).ToUpper, _
                               AttributToko.sKota & " , " & dtTgl.DateTime.Day & " " & GetNamaBulan(dtTgl.DateTime.Month) & " " & dtTgl.DateTime.Year}

        ' A paper combo index of 0 selects HalfContinousForm; any other index selects
        ' FullContinousForm.
        ShowReportRibbon(Application.StartupPath & "\Report\FTerimaUang.repx", "[NO_FAKTUR] = '" & sFaktur & "'", nameArray, valuearray, "Print Faktur Terima Uang Service", False, True, , , , , eJTrans.TerimaUang, txtFaktur.Text, , , IIf(cboTipeKertas.SelectedIndex = 0, eTipeKertas.HalfContinousForm, eTipeKertas.FullContinousForm))
        ' The form is reloaded from the database after every print.
        RefreshData(txtFaktur.Text)
    End Sub


    Private Sub SimpleButton5_Click(sender As Object, e As EventArgs) Handles SimpleButton5.Click

    End Sub

    ''' <summary>
    ''' Runs sp_createSNREFUNDBELI with 'N' for this receipt before printing the refund report with
    ''' a second FRefundPembelianList report. The main file gets the suffix "TH" when bHideHPP is
    ''' False.
    ''' </summary>
    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        Dim sFaktur As String = txtFaktur.Text
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()
        Dim sJudul As String = ""
        Dim nameArray() As String = New String() {"NamaPerusahaan",
                           "AL1", "AL2", "Telp", "Fax", "sUser", "sKota"}
        Dim valuearray() As String = New String() {AttributToko.sNama, AttributToko.sAlamat1, AttributToko.sAlamat2, AttributToko.sTelp,
                           AttributToko.sFax,
                           Microsoft.VisualBasic.Left(GetFieldValue("TTERIMAUANGA", "NO_NOTA='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'", "USER_NAME").ToString, 3).ToUpper & "/" & Microsoft.VisualBasic.Left(sUserName, 3).ToUpper, _
                           AttributToko.sKota & " , " & dtTgl.DateTime.Day & " " & GetNamaBulan(dtTgl.DateTime.Month) & " " & dtTgl.DateTime.Year}
        ' The list report is given empty parameter arrays.
        Dim NameArray1() As String = {}
        Dim valueArray1() As String = {}

        ExecuteSQL("call sp_createSNREFUNDBELI('" & MySqlHelper.EscapeString(txtFaktur.Text) & "','N')")

        ShowReportRibbon(Application.StartupPath & "\Report\FRefundPembelian" & IIf(bHideHPP, "", "TH") & ".repx", "[NO_NOTA] = '" & sFaktur & "'", nameArray, valuearray, "Print Faktur Refund Pembelian", bPrint, False, Application.StartupPath & "\Report\FRefundPembelianList.repx", "[NO_NOTA] = '" & sFaktur & "'", NameArray1, valueArray1, eJTrans.RefundPembelian, txtFaktur.Text, , , IIf(cboTipeKertas.SelectedIndex = 0, eTipeKertas.HalfContinousForm, eTipeKertas.FullContinousForm))
        ' bPrint is reset after each print, so its value applies to one print only.
        bPrint = False

        RefreshData(txtFaktur.Text)
    End Sub

    ''' <summary>
    ''' Prints the same refund report as SimpleButton4, but without the stored procedure and without
    ''' the list report.
    ''' </summary>
    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        Dim sFaktur As String = txtFaktur.Text
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()
        Dim nameArray() As String = New String() {"NamaPerusahaan",
                           "AL1", "AL2", "Telp", "Fax", "sUser", "sKota"}
        Dim valuearray() As String = New String() {AttributToko.sNama, AttributToko.sAlamat1, AttributToko.sAlamat2, AttributToko.sTelp,
                           AttributToko.sFax,
                           Microsoft.VisualBasic.Left(GetFieldValue("TTERIMAUANGA", "NO_NOTA='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'", "USER_NAME").ToString, 3).ToUpper & "/" & Microsoft.VisualBasic.Left(sUserName, 3).ToUpper, _
                           AttributToko.sKota & " , " & dtTgl.DateTime.Day & " " & GetNamaBulan(dtTgl.DateTime.Month) & " " & dtTgl.DateTime.Year}

        ShowReportRibbon(Application.StartupPath & "\Report\FRefundPembelian" & IIf(bHideHPP, "", "TH") & ".repx", "[NO_NOTA] = '" & sFaktur & "'", nameArray, valuearray, "Print Faktur Refund Pembelian", bPrint, False, , , , , eJTrans.RefundPembelian, txtFaktur.Text, , , IIf(cboTipeKertas.SelectedIndex = 0, eTipeKertas.HalfContinousForm, eTipeKertas.FullContinousForm))
        bPrint = False

        RefreshData(txtFaktur.Text)
    End Sub

    ''' <summary>
    ''' Same as SimpleButton1 except that True is passed before the title.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Dim sFaktur As String = txtFaktur.Text
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()
        Dim nameArray() As String = New String() {"lblJudul", "NamaPerusahaan",
                           "AL1", "AL2", "Telp", "Fax", "sUser", "sKota"}
        Dim valuearray() As String = New String() {GetFieldValue("MSYSTEM", "", "JF4").ToString, AttributToko.sNama, AttributToko.sAlamat1, AttributToko.sAlamat2, AttributToko.sTelp,
                               AttributToko.sFax, Microsoft.VisualBasic.Left(GetFieldValue("TTERIMAUANGA", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'", "USER_NAME").ToString, 3).ToUpper & "/" & Microsoft.VisualBasic.Left(sUserName, 3).ToUpper, _
                               AttributToko.sKota & " , " & dtTgl.DateTime.Day & " " & GetNamaBulan(dtTgl.DateTime.Month) & " " & dtTgl.DateTime.Year}
        ShowReportRibbon(Application.StartupPath & "\Report\FTerimaUang.repx", "[NO_FAKTUR] = '" & sFaktur & "'", nameArray, valuearray, "Print Faktur Terima Uang Service", True, True, , , , , eJTrans.TerimaUang, txtFaktur.Text, , , IIf(cboTipeKertas.SelectedIndex = 0, eTipeKertas.HalfContinousForm, eTipeKertas.FullContinousForm))
        RefreshData(txtFaktur.Text)
    End Sub


End Class
