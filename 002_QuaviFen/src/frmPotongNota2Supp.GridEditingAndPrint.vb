' Handles the detail grid of the current document (keyed by txtFaktur), the supplier lookup and
' printing. A grid edit goes through ValidateRow, which uses the bEscGrid and bPromptGrid flags
' set by KeyDown and FocusedColumnChanged, then through RowUpdated. RowUpdated calls SaveGridData
' to write dtTrading back through daTrading, then updates serial prices or stock and calls
' SimpanData. Deleting a row removes it from TPOTONGNOTA1B, clears matching receipt fields in
' TRETURBELI2C, and recounts stock. Printing starts in cmdCetak_Click, which opens PanelCetak and
' loads AttributToko; the panel buttons then build header fields and call ShowReportRibbon.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient

Partial Public Class frmPotongNota2Supp
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub cmdCetak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCetak.Click
        ' Resets the paper choice to index 0, which every print button maps to HalfContinousForm,
        ' so each print starts on half-form paper unless the user changes it.
        Me.cboTipeKertas.SelectedIndex = 0

        If cekPermission(iLevelUser, "RS3", eTipeProses.PotongNota1, "") = False Then Exit Sub

        ' The user name is compared in upper case, so any casing of ADMINISTRATOR skips the lock
        ' check; other users stop here when LockTransaksi returns True for this document and date.
        If Not sUserName.ToUpper = "ADMINISTRATOR" Then
            If LockTransaksi(eJTrans.PotongNota1, Me.txtFaktur.Text, Me.dtTgl.DateTime, True, False) = True Then Exit Sub
        End If

        If Me.GridView1.RowCount < 1 Then
            MsgBox("Tidak ada detil yang bisa di cetak.", MsgBoxStyle.Information, "Message")
            Exit Sub
        End If

        Me.panelMedia.Visible = True

        ' Centres the print panel on the form; for example, a form 1000 wide and a panel 400 wide
        ' give x = 500 - 200 = 300.
        Me.PanelCetak.Location = New System.Drawing.Point((Me.Width / 2) - (Me.PanelCetak.Width / 2), (Me.Height / 2) - (Me.PanelCetak.Height / 2))
        Me.PanelCetak.Visible = True

        Me.SimpleButton2.Focus()

        ' Fills AttributToko from txtToko when bAdaToko is set, otherwise from the global sToko;
        ' the print buttons read AttributToko, so this must run before any of them is clicked.
        If bAdaToko Then
            GetAttributToko(Me.txtToko.Text)
        Else
            GetAttributToko(sToko)
        End If

    End Sub

    Private Sub txtSupp_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER WHERE AKTIF=1", "MSUPPLIER", _
                    {"Nama", "Kode", "Alamat"}, True, _
                    {"NAMA"}, _
                    {250, 100, 230}, _
                    {True, True, True}, enumMaster.SUPPLIER, eJTrans.Master, "", "") Then

            ' Index 1 lines up with KODE in the prompt's select list (NAMA, KODE, AL1). Setting
            ' Text also fires txtSupp_EditValueChanged, which fills in the name.
            Me.txtSupp.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSupp.EditValueChanged
        ' Only active suppliers match, and an unknown code returns the default "", so the name box
        ' clears instead of keeping a stale name.
        Me.txtNamaSupp.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlEsc(Me.txtSupp.Text) & "' AND AKTIF=1", "NAMA", "").ToString
    End Sub

    Private Sub DeleteGrid()
        ' A disabled save button means the document is read-only, so nothing is deleted; the
        ' method also does nothing when the view reports one row or fewer, or when focus is on the
        ' new-item row.
        If Me.cmdSimpan.Enabled = False Then Exit Sub
        If Me.GridView1.RowCount <= 1 Then Exit Sub
        If Me.GridView1.IsNewItemRow(Me.GridView1.FocusedRowHandle) Then Exit Sub

        If MsgBox("Apakah anda yakin ingin menghapus barang ini?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Message") = MsgBoxResult.Yes Then

            Dim sKLP As String = Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "KLP").ToString
            Dim sKODE As String = Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "KODE").ToString
            Dim sSN As String = Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "SN").ToString
            Dim sGD As String = Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "INPOS").ToString
            Dim sRECNUM As String = Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "RECNUM").ToString

            ' When the serial's current INPOS in STATUS_SN differs from the row's INPOS, StatusSN
            ' is called with the serial and the delete is abandoned before any table is touched.
            If Not sGD = GetFieldValue("STATUS_SN", "SN='" & SqlEsc(sSN) & "'", "INPOS", "").ToString Then
                StatusSN(sSN, "", False)
                Exit Sub
            End If

            ' The detail row is removed by its RECNUM, then return rows that recorded this
            ' document and serial as their receipt have every receipt field reset.
            sSQL = "DELETE FROM TPOTONGNOTA1B WHERE NO_FAKTUR='" & SqlEsc(Me.txtFaktur.Text) & "' AND RECNUM='" & SqlEsc(sRECNUM) & "'"
            ExecuteSQL(sSQL)

            sSQL = "UPDATE TRETURBELI2C SET BUKTI_TERIMA='',IMEI_TERIMA='',HARGA_TERIMA=0,KLP_TERIMA='',KODE_TERIMA='',NAMA_TERIMA='',TGL_TERIMA=NULL,REF_TERIMA='' " & _
                   "WHERE BUKTI_TERIMA='" & SqlEsc(Me.txtFaktur.Text) & "' AND IMEI_TERIMA='" & SqlEsc(sSN) & "'"
            ExecuteSQL(sSQL)

            ' The grid reloads before the serial status, stock and supplier credit are
            ' recalculated; the stock procedure then runs on the saved data after the delete.
            RefreshGrid(Me.txtFaktur.Text, "")

            UpdateStatusAkhirSN(sSN)

            ExecuteSQL("CALL sp_HitungStock('" & SqlEsc(sToko) & "','" & SqlEsc(sKLP) & "','" & SqlEsc(sKODE) & "')")
            UpdateBatasKreditSupplier(Me.txtSupp.Text)

        End If
    End Sub

    ''' <summary>
    ''' TOTAL = (HARGA_LAMA - HARGA) * QTY on the focused row; for example, 1,000,000 old, 850,000
    ''' new and quantity 2 give 300,000. A null cell makes CDbl throw, and the message is shown.
    ''' </summary>
    Private Sub HitTotalGrid()
        Try
            Dim dTotal As Double
            dTotal = ((CDbl(Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "HARGA_LAMA")) - _
                       CDbl(Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "HARGA"))) * _
                       CDbl(Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "QTY")))
            Me.GridView1.SetRowCellValue(GridView1.FocusedRowHandle, "TOTAL", dTotal)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub GridView1_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GridView1.FocusedColumnChanged
        ' Errors are ignored, including a PrevFocusedColumn of Nothing; leaving an empty SN cell
        ' sends focus back to SN and opens the item prompt.
        On Error Resume Next
        Select Case e.PrevFocusedColumn.FieldName
            Case "SN"
                If Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "SN").ToString = "" Then
                    Me.GridView1.FocusedColumn = Me.GridView1.Columns("SN")
                    PromptBRG()
                    ' Set after the prompt so that the next ValidateRow rejects the unfinished row
                    ' once and then clears the flag.
                    bPromptGrid = True
                End If
        End Select
    End Sub

    Private Sub GridView1_InvalidRowException(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles GridView1.InvalidRowException
        ' Stops the grid from showing its own error when e.Valid is False; the messages come only
        ' from ValidateRow.
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub

    Private Sub GridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        If Me.GridView1.RowCount > 0 Then
            Select Case e.KeyCode
                Case Keys.Delete
                    Me.DeleteGrid()
                Case Keys.F11
                ' Escape sets bEscGrid, so the pending row validation fails once; focus leaves the
                ' grid for txtKet only when no cell editor is open.
                Case Keys.Escape
                    bEscGrid = True
                    Me.GridView1.Focus()
                    If Me.GridView1.IsEditing = False Then
                        Me.txtKet.Focus()
                    End If
            End Select
        End If
    End Sub

    Private Sub GridView1_ValidateRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles GridView1.ValidateRow
        ' Detail rows can be committed only after the header row in TPOTONGNOTA1A exists for this
        ' document; otherwise the row's edits are cancelled.
        If bValidFieldValue("TPOTONGNOTA1A", "NO_NOTA='" & SqlEsc(Me.txtFaktur.Text) & "'") = False Then
            MsgBox("Bila menggunakan mouse, klik simpan dahulu untuk menyimpan header sebelum input barang", _
                   MsgBoxStyle.Exclamation, "Perhatian")
            e.Valid = False
            Me.GridView1.CancelUpdateCurrentRow()
            Exit Sub
        End If

        Dim View As DevExpress.XtraGrid.Views.Base.ColumnView = CType(sender, DevExpress.XtraGrid.Views.Base.ColumnView)

        ' treat columns validation here:
        If bEscGrid Then
            bEscGrid = False
            e.Valid = False
        Else
            If bPromptGrid Then
                bPromptGrid = False
                e.Valid = False
            Else

                ' An empty or null NAMA rejects the row and moves focus to NAMA; a null QTY or one
                ' below 1 is set to 1 instead of rejecting the row.
                For Each dc As DevExpress.XtraGrid.Columns.GridColumn In Me.GridView1.Columns
                    Select Case dc.FieldName
                        Case "NAMA"
                            If IsDBNull(View.GetRowCellValue(e.RowHandle, "NAMA")) Or View.GetRowCellValue(e.RowHandle, "NAMA").ToString = "" Then
                                e.Valid = False
                                MsgBox("Barang tidak boleh kosong.", MsgBoxStyle.Information, "Message")
                                Me.GridView1.FocusedColumn = Me.GridView1.Columns("NAMA")
                                Exit Sub
                            End If
                        Case "QTY"
                            If IsDBNull(View.GetRowCellValue(e.RowHandle, "QTY")) OrElse View.GetRowCellValue(e.RowHandle, "QTY").ToString < 1 Then
                                View.SetRowCellValue(e.RowHandle, "QTY", 1)
                            End If
                    End Select
                Next

                ' Runs after QTY is defaulted, so TOTAL uses the corrected quantity.
                HitTotalGrid()

                If Me.GridView1.IsNewItemRow(Me.GridView1.FocusedRowHandle) Then Exit Sub
            End If

        End If

    End Sub

    Private Sub GridView1_RowUpdated(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView1.RowUpdated
        With Me
            Dim NewRow As Boolean = .GridView1.IsNewItemRow(e.RowHandle)

            ' Values are read from the focused row rather than e.RowHandle, before SaveGridData
            ' refreshes the grid.
            Dim sKLP As String = Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "KLP").ToString
            Dim sKode As String = Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "KODE").ToString
            Dim sGD As String = Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "GD").ToString
            Dim dQty As Double = Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "QTY")
            Dim sTracking As String = Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "TRACKING").ToString
            Dim dTotal As Double = Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "TOTAL")
            Dim sNAMA As String = Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "NAMA").ToString

            ' These form-level sn fields keep the saved row's prices, document, group, code and GD
            ' for use outside this handler.
            snHarga = Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "HARGA")
            snHargaLama = Me.GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "HARGA_LAMA")

            snNota = .txtFaktur.Text
            snKLP = sKLP
            snKode = sKode
            snGD = sGD

            Dim dQtyLama As Double
            ' For an existing row, the stored quantity is read before SaveGridData writes the new
            ' one.
            If Not NewRow Then
                dQtyLama = GetFieldValue("TPOTONGNOTA1B", "NO_NOTA='" & SqlEsc(.txtFaktur.Text) & "' AND KLP='" & SqlEsc(sKLP) & "' AND KODE='" & SqlEsc(sKode) & "'", "QTY", "")
            End If

            ' Everything below runs only when the row commit and the adapter update both
            ' succeeded.
            If .SaveGridData Then
                ' Read from the row at handle RowCount - 2 of the refreshed grid.
                Dim sNoRec As String = Me.GridView1.GetRowCellValue(Me.GridView1.RowCount - 2, "RECNUM").ToString

                With Me.GridView1
                    ' For tracked items (TRACKING "1"), a new row whose RECNUM is not found in
                    ' TPOTONGNOTA1B reloads the grid and returns before SimpanData.
                    If sTracking = "1" Then
                        If NewRow Then
                            If Not bValidFieldValue("TPOTONGNOTA1B", "RECNUM='" & SqlEsc(sNoRec) & "'") Then
                                RefreshGrid(Me.txtFaktur.Text, "")
                                Exit Sub
                            End If

                        Else
                            ' For an edited tracked row, this sets HARGA on every STATUS_SN row
                            ' joined by SN and INPOS to that record's serials in TPOTONGNOTA1C.
                            sSQL = "UPDATE STATUS_SN INNER JOIN (SELECT * FROM TPOTONGNOTA1C WHERE NO_NOTA='" & SqlEsc(Me.txtFaktur.Text) & "' AND RECNUM_BARANG='" & SqlEsc(sNoRec) & "') T1 " & _
                                   "ON STATUS_SN.SN=T1.SN AND STATUS_SN.INPOS=T1.INPOS " & _
                                    "SET HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                            ExecuteSQL(sSQL)
                        End If

                    Else
                        ' Untracked items need the stock recount and the supplier credit update
                        ' instead of a serial price update.
                        ExecuteSQL("CALL sp_HitungStock('" & SqlEsc(sToko) & "','" & SqlEsc(sKLP) & "','" & SqlEsc(sKode) & "')")
                        UpdateBatasKreditSupplier(Me.txtSupp.Text)
                    End If
                End With

                ' bEdit is set just before SimpanData, which is reached only after a successful
                ' save.
                bEdit = True
                SimpanData()
            End If

        End With
    End Sub


    Private Function SaveGridData() As Boolean
        Try
            Dim gv As DevExpress.XtraGrid.Views.Base.ColumnView = Me.grdGrid.FocusedView
            ' Closing the editor pushes the value being typed into the row, so UpdateCurrentRow
            ' commits it.
            gv.CloseEditor()
            If gv.UpdateCurrentRow() Then

                Dim cb As New MySqlCommandBuilder(daTrading)
                ' OverwriteChanges makes the generated UPDATE match rows on key columns only, so a
                ' concurrent change is overwritten instead of raising a concurrency error.
                cb.ConflictOption = ConflictOption.OverwriteChanges

                daTrading.UpdateCommand = cb.GetUpdateCommand
                daTrading.Update(dtTrading)

                SaveGridData = True
            End If
            ' The grid reloads whether or not the row was committed; an exception before this line
            ' skips the reload and returns False.
            RefreshGrid(Me.txtFaktur.Text, "")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    Private Function GetHargaBeliAkhir(ByVal sKLP As String, ByVal sKODE As String) As Double
        Try
            ' Combines opening-stock prices and purchase prices for the group and code, then takes
            ' the one with the latest TGL; rows with the same date have no set order.
            sSQL = "SELECT * FROM(SELECT A.TGL,B.HARGA FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & SqlEsc(sKLP) & "' AND B.KODE='" & SqlEsc(sKODE) & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.TGL,B.HARGA FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & SqlEsc(sKLP) & "' AND B.KODE='" & SqlEsc(sKODE) & "') T1 ORDER BY T1.TGL DESC LIMIT 1"

            Dim ds As New DataSet
            ds = GetDataSet("HARGA", sSQL)
            ' Returns 0 when neither source has a row, and also on any query or conversion error.
            If ds.Tables("HARGA").Rows.Count > 0 Then
                Return ds.Tables("HARGA").Rows(0).Item("HARGA")
            Else
                Return 0
            End If
        Catch ex As Exception
            Return 0
        End Try

    End Function

    Private Sub PromptBRG()
        ' The input dialog opens only for an editable document and only from the new-item row; it
        ' receives the document number and is shown modally.
        If Me.cmdSimpan.Enabled = False Then
            Exit Sub
        End If

        If Me.GridView1.IsNewItemRow(Me.GridView1.FocusedRowHandle) = False Then Exit Sub
        frmPotongNota2SuppInput.txtFaktur.Text = Me.txtFaktur.Text
        frmPotongNota2SuppInput.ShowDialog()

    End Sub

    Private Sub reLookNama_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles reLookNama.ButtonClick
        PromptBRG()
    End Sub

    Private Sub reLookNama_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles reLookNama.KeyDown
        If e.KeyCode = Keys.F1 Then
            PromptBRG()
        End If
    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim nofaktur As String = Me.txtFaktur.Text
        ' Hides the choice panel and returns focus to cmdCetak before the report opens.
        Me.PanelCetak.Visible = False
        Me.panelMedia.Visible = True
        Me.cmdCetak.Focus()

        Dim sNamaField() As String = New String() {"lblJudul", "NamaPerusahaan", "AL1", "AL2", "Telp", "Fax", "sUser", "sKota"}
        ' sUser joins the first three letters of the stored creator and of the current user in
        ' upper case; for example, "operator" and "admin" give "OPE/ADM". sKota adds the day,
        ' month name from GetNamaBulan, and year.
        Dim sIsiField() As String = New String() {GetFieldValue("MSYSTEM", "", "JF3", "").ToString, AttributToko.sNama, AttributToko.sAlamat1, AttributToko.sAlamat2, AttributToko.sTelp, AttributToko.sFax, _
                                    Microsoft.VisualBasic.Strings.Left(GetFieldValue("TPOTONGNOTA1A", "NO_FAKTUR='" & SqlEsc(Me.txtFaktur.Text) & "'", "USER_NAME", "").ToString, 3).ToUpper & "/" & Microsoft.VisualBasic.Strings.Left(sUserName, 3).ToUpper, AttributToko.sKota + " , " + Me.dtTgl.DateTime.Day.ToString + " " + GetNamaBulan(Me.dtTgl.DateTime.Month) + " " + Me.dtTgl.DateTime.Year.ToString}

        ' Index 0 of cboTipeKertas selects half continuous-form paper; any other index selects
        ' full.
        ShowReportRibbon(Application.StartupPath & "\Report\FPotongNota1.repx", _
                         "[NO_FAKTUR] = '" & nofaktur & "'", sNamaField, sIsiField, "Print Faktur Potong Nota Service Supplier", False, True, "", "", Nothing, Nothing, eJTrans.PotongNota1, Me.txtFaktur.Text, False, 1, _
                     IIf(Me.cboTipeKertas.SelectedIndex = 0, eTipeKertas.HalfContinousForm, eTipeKertas.FullContinousForm), "", "", Nothing)

        ' Reloads the document after printing.
        RefreshData(Me.txtFaktur.Text)
    End Sub

    Private Sub SimpleButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton5.Click

    End Sub

    Private Sub SimpleButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton4.Click
        Dim nofaktur As String = Me.txtFaktur.Text

        Me.PanelCetak.Visible = False
        Me.panelMedia.Visible = True
        Me.cmdCetak.Focus()

        Dim sTitle As String = ""

        Dim sNamaField() As String = New String() {"NamaPerusahaan", "AL1", "AL2", "Telp", "Fax", "sUser", "sKota"}
        Dim sIsiField() As String = New String() {AttributToko.sNama, AttributToko.sAlamat1, AttributToko.sAlamat2, AttributToko.sTelp, AttributToko.sFax, _
                                                  Microsoft.VisualBasic.Strings.Left(GetFieldValue("TPOTONGNOTA1A", "NO_NOTA='" & SqlEsc(Me.txtFaktur.Text) & "'", "USER_NAME", "").ToString, 3).ToUpper & "/" & Microsoft.VisualBasic.Strings.Left(sUserName, 3).ToUpper, AttributToko.sKota + " , " + Me.dtTgl.DateTime.Day.ToString + " " + GetNamaBulan(Me.dtTgl.DateTime.Month) + " " + Me.dtTgl.DateTime.Year.ToString}

        Dim sNamaDetil As String() = New String() {}
        Dim sIsiDetil As String() = New String() {}
        ' Runs the procedure with 'N' before the report opens, so the refund report reads the data
        ' it prepares.
        ExecuteSQL("call sp_createSNREFUNDBELI('" & SqlEsc(Me.txtFaktur.Text) & "','N')")

        ' When bHideHPP is True the plain FRefundPembelian layout is used; otherwise the TH layout
        ' is used. A detail list report is also passed, filtered by NO_NOTA with no extra fields.
        ShowReportRibbon(Application.StartupPath & "\Report\FRefundPembelian" & IIf(bHideHPP, "", "TH") & ".repx", _
                             "[NO_NOTA] = '" & nofaktur & "'", sNamaField, sIsiField, "Print Faktur Refund Pembelian", bPrint, False, Application.StartupPath & "\Report\FRefundPembelianList.repx", _
                             "[NO_NOTA] = '" & nofaktur & "'", sNamaDetil, sIsiDetil, eJTrans.RefundPembelian, Me.txtFaktur.Text, False, 1, _
                              IIf(Me.cboTipeKertas.SelectedIndex = 0, eTipeKertas.HalfContinousForm, eTipeKertas.FullContinousForm), "", "", Nothing)
        ' bPrint is passed to the report call and then reset, so it applies to a single print
        ' only.
        bPrint = False

        RefreshData(Me.txtFaktur.Text)
    End Sub

    Private Sub SimpleButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton3.Click
        Dim nofaktur As String = Me.txtFaktur.Text

        Me.PanelCetak.Visible = False
        Me.panelMedia.Visible = True
        Me.cmdCetak.Focus()


        Dim sNamaField() As String = New String() {"NamaPerusahaan", "AL1", "AL2", "Telp", "Fax", "sUser", "sKota"}
        Dim sIsiField() As String = New String() {AttributToko.sNama, AttributToko.sAlamat1, AttributToko.sAlamat2, AttributToko.sTelp, AttributToko.sFax, _
                                                  Microsoft.VisualBasic.Strings.Left(GetFieldValue("TPOTONGNOTA1A", "NO_NOTA='" & SqlEsc(Me.txtFaktur.Text) & "'", "USER_NAME", "").ToString, 3).ToUpper & "/" & Microsoft.VisualBasic.Strings.Left(sUserName, 3).ToUpper, AttributToko.sKota + " , " + Me.dtTgl.DateTime.Day.ToString + " " + GetNamaBulan(Me.dtTgl.DateTime.Month) + " " + Me.dtTgl.DateTime.Year.ToString}

        ' This refund print filters by NO_FAKTUR, runs no procedure beforehand, and passes no
        ' detail report.
        ShowReportRibbon(Application.StartupPath & "\Report\FRefundPembelian.repx", _
                             "[NO_FAKTUR] = '" & nofaktur & "'", sNamaField, sIsiField, "Print Faktur Refund Pembelian", bPrint, False, "", "", Nothing, Nothing, eJTrans.RefundPembelian, Me.txtFaktur.Text, False, 1, _
                              IIf(Me.cboTipeKertas.SelectedIndex = 0, eTipeKertas.HalfContinousForm, eTipeKertas.FullContinousForm), "", "", Nothing)
        bPrint = False

        RefreshData(Me.txtFaktur.Text)

    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Dim nofaktur As String = Me.txtFaktur.Text
        Me.PanelCetak.Visible = False
        Me.panelMedia.Visible = True
        Me.cmdCetak.Focus()

        Dim sNamaField() As String = New String() {"lblJudul", "NamaPerusahaan", "AL1", "AL2", "Telp", "Fax", "sUser", "sKota"}
        ' The header fields match SimpleButton1: lblJudul comes from the JF3 field of MSYSTEM, and
        ' the creator's name is looked up by NO_FAKTUR.
        Dim sIsiField() As String = New String() {GetFieldValue("MSYSTEM", "", "JF3", "").ToString, AttributToko.sNama, AttributToko.sAlamat1, AttributToko.sAlamat2, AttributToko.sTelp, AttributToko.sFax, _
                                     Microsoft.VisualBasic.Strings.Left(GetFieldValue("TPOTONGNOTA1A", "NO_FAKTUR='" & SqlEsc(Me.txtFaktur.Text) & "'", "USER_NAME", "").ToString, 3).ToUpper & "/" & Microsoft.VisualBasic.Strings.Left(sUserName, 3).ToUpper, AttributToko.sKota + " , " + Me.dtTgl.DateTime.Day.ToString + " " + GetNamaBulan(Me.dtTgl.DateTime.Month) + " " + Me.dtTgl.DateTime.Year.ToString}

        ShowReportRibbon(Application.StartupPath + "\Report\FPotongNota1.repx", _
                         "[NO_FAKTUR] = '" & nofaktur & "'", sNamaField, sIsiField, "Print Faktur Potong Nota Service Supplier", False, True, "", "", Nothing, Nothing, eJTrans.PotongNota1, Me.txtFaktur.Text, False, 1, _
                     IIf(Me.cboTipeKertas.SelectedIndex = 0, eTipeKertas.HalfContinousForm, eTipeKertas.FullContinousForm), "", "", Nothing)

        RefreshData(Me.txtFaktur.Text)
    End Sub

    Private Function SqlEsc(ByVal sValue As String) As String
        ' A Nothing value becomes an empty string; other values have quotes and backslashes
        ' escaped by MySqlHelper so they can sit inside single-quoted SQL literals.
        If sValue Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(sValue)
    End Function
End Class
