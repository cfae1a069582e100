' Handles the grid of item lines for the document whose number is in txtFaktur. It lets the user
' pick items into the new-item row, open the serial-number and edit dialogs for the focused line,
' delete lines, filter by name, move between documents, save the header and lines, and print.
' txtFaktur.Text is the key passed to every query and refresh. iLastRow records the row being
' worked on, and sValues carries the columns picked in a prompt. Printing takes two steps:
' SimpleButton1 or SimpleButton2 sets bPrint and shows the serial panel, then SimpleButton3/4/5
' build the report and reset bPrint.
Imports BELREVEX.CELLULAR
Imports BELREVEX
Imports QuaviFen.ModuleProject
Imports QuaviFen.ModulGlobal
Imports System.ComponentModel

Partial Public Class frmPersediaanAwal
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Escapes text before it is placed inside single quotes in SQL. Backslashes are doubled for
    ''' MySQL, and quotes are doubled. For example, O'Neil\A becomes O''Neil\\A. Nothing becomes an
    ''' empty string, so callers can pass unset text without a check.
    ''' </summary>
    Private Shared Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' The second step of printing, shared by the three serial-panel buttons, so each one produces
    ''' the same report. bPrint must already have been set by SimpleButton1 or SimpleButton2.
    ''' </summary>
    Private Sub SimpleButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton3.Click, SimpleButton4.Click, SimpleButton5.Click
        Dim strNoFakturPembelian As String

        strNoFakturPembelian = txtFaktur.Text
        PanelCetak.Visible = False
        panelSN.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()

        ' The stored procedure runs with the escaped document number and the fixed flag 'N' before
        ' the report opens.
        ExecuteSQL("call sp_createSNAWAL('" & SqlText(txtFaktur.Text) & "','N')")

        Dim sFieldP() As String = New String() {"NamaPerusahaan", "AL1", "AL2", "Telp", "Fax", "sKota"}
        ' The last value joins the shop's city with the document date as day, month name and year,
        ' for example "city , 5 <month name> <year>".
        Dim sValuesP() As String = New String() {AttributToko.sNama, AttributToko.sAlamat1, AttributToko.sAlamat2, AttributToko.sTelp, AttributToko.sFax, AttributToko.sKota & " , " & dtTgl.DateTime.Day & " " & GetNamaBulan(dtTgl.DateTime.Month) & " " & dtTgl.DateTime.Year}

        ' When bHideHPP is True the file is FPersediaanAwal.repx, otherwise
        ' FPersediaanAwalTH.repx. Paper index 0 selects half continuous form and any other index
        ' selects full continuous form. Rows are filtered to this document number.
        ShowReportRibbon(Application.StartupPath & "\Report\FPersediaanAwal" & IIf(bHideHPP, "", "TH") & ".repx", "[NO_FAKTUR] = '" & strNoFakturPembelian & "'", sFieldP, sValuesP, "Print Faktur Persediaan Awal", bPrint, False, "", "", Nothing, Nothing, eJTrans.PersediaanBarang, txtFaktur.Text, False, 1, IIf(cboTipeKertas.SelectedIndex = 0, eTipeKertas.HalfContinousForm, eTipeKertas.FullContinousForm), "", "", Nothing)
        ' Reset so that the next report defaults to preview unless the print button is pressed
        ' again.
        bPrint = False

        RefreshData(txtFaktur.Text)

    End Sub
    ''' <summary>
    ''' Print output: bPrint is raised, and the serial panel takes over from the media panel so that
    ''' SimpleButton3/4/5 can finish the job.
    ''' </summary>
    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        panelMedia.Visible = False
        panelSN.Visible = True
        bPrint = True
        SimpleButton5.Focus()

    End Sub

    ''' <summary>
    ''' Screen output: the report is previewed, not printed, after the serial choice.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        panelMedia.Visible = False
        panelSN.Visible = True
        bPrint = False
        SimpleButton5.Focus()
    End Sub

    ''' <summary>
    ''' The item prompt opens from the lookup's button. PromptBRG ignores the call unless the
    ''' new-item row is focused.
    ''' </summary>
    Private Sub reLookNama_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles reLookNama.ButtonClick
        PromptBRG()
    End Sub

    ''' <summary>
    ''' F1 is a keyboard route to the same item prompt.
    ''' </summary>
    Private Sub reLookNama_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles reLookNama.KeyDown
        If e.KeyCode = Keys.F1 Then PromptBRG()
    End Sub

    Private Sub txtToko_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick

        ' The prompt's columns are NAMA, KODE, AL1, so sValues(1) is the branch code. Setting the
        ' text fires txtToko_EditValueChanged, which fills the name.
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    Private Sub txtToko_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtToko.EditValueChanged
        ' The warehouse lookup is rebuilt first, then the branch name is read by code from
        ' MCABANG.
        SetLookUpGD()
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
    End Sub

    ''' <summary>
    ''' Recomputes each serial-tracked line from its serial count. QTY becomes the number of SN rows
    ''' in TPERSEDIAANAWALC for that line's RECNUM. TOTAL is HARGA times that count less the DISC
    ''' percent. Example: HARGA 1000, 3 serials, DISC 10 gives Total 3000, NILAI_DISC 300, TOTAL
    ''' 2700, QTY 3. Nothing happens without a document number.
    ''' </summary>
    Private Sub CekQtyT1()
        If txtFaktur.Text = "" Then Exit Sub

        Dim sKLP As String
        Dim sKode As String
        Dim TotSN As Double
        Dim Total As Double
        Dim nDisc As Double
        Dim sRecnum As String

        sSQL = "SELECT * FROM TPERSEDIAANAWALB WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "' AND TRACKING=1"
        Dim ds As New DataSet

        ds = GetDataSet("TPERSEDIAANAWALB", sSQL)

        If ds.Tables("TPERSEDIAANAWALB").Rows.Count > 0 Then
            For i As Integer = 0 To ds.Tables("TPERSEDIAANAWALB").Rows.Count - 1
                sRecnum = ds.Tables("TPERSEDIAANAWALB").Rows(i).Item("RECNUM").ToString
                sKLP = ds.Tables("TPERSEDIAANAWALB").Rows(i).Item("KLP").ToString
                sKode = ds.Tables("TPERSEDIAANAWALB").Rows(i).Item("KODE").ToString
                TotSN = GetFieldCount("TPERSEDIAANAWALC", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "' AND RECNUM_BARANG='" & SqlText(sRecnum) & "'", "SN")
                Total = CDbl(ds.Tables("TPERSEDIAANAWALB").Rows(i).Item("HARGA")) * TotSN
                nDisc = Total * (CDbl(ds.Tables("TPERSEDIAANAWALB").Rows(i).Item("DISC")) / 100)

                ' Only lines whose stored QTY differs from the serial count are rewritten, and the
                ' grid is reloaded after each rewrite.
                If Not CDbl(ds.Tables("TPERSEDIAANAWALB").Rows(i).Item("QTY")) = TotSN Then
                    sSQL = "UPDATE TPERSEDIAANAWALB SET QTY=" & TotSN & ",NILAI_DISC=" & nDisc & ",TOTAL=" & Total - nDisc & " WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "' AND RECNUM='" & SqlText(sRecnum) & "'"
                    ExecuteSQL(sSQL)
                    RefreshGrid(txtFaktur.Text, "")
                End If
            Next
        End If
    End Sub


    Private Sub repSN_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repSN.ButtonClick
        frmSN()
    End Sub
    ''' <summary>
    ''' Opens the serial-number dialog for the focused line. It does nothing while bDariFormKey is
    ''' set, when saving is disabled, or on the new-item row. The line's price, document, KLP, KODE
    ''' and GD are copied into the sn* fields before the dialog opens. Only TRACKING = "1" lines get
    ''' the dialog; other lines just return focus to the grid.
    ''' </summary>
    Private Sub frmSN()
        Try
            If bDariFormKey Then Exit Sub
            If cmdSimpan.Enabled = False Then Exit Sub
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
            iLastRow = GridView1.FocusedRowHandle
            Dim sKLP As String
            Dim sKode As String
            Dim sGD As String
            Dim sTracking As String
            Dim sRecnum As String

            sKLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
            sKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
            sGD = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
            sTracking = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
            sRecnum = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString


            txtRecnum.Text = sRecnum

            snHarga = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")
            snNota = txtFaktur.Text
            snKLP = sKLP
            snKode = sKode
            snGD = sGD

            ' A pending bDariForm hand-off is consumed here, clearing both flags before the dialog
            ' is shown.
            If bDariForm Then
                bDariForm = False
                bDariFormKey = False
            End If
            If sTracking = "1" Then
                frmNewSN.Refresh()
                ' The dialog is tied to this line by its RECNUM and told to write to the
                ' TPERSEDIAANAWALC serial table.
                frmNewSN.sRecnuMBARANG = sRecnum
                frmNewSN.Text = "Serial Number - Persediaan Awal"
                frmNewSN.sn_Form = frmNewSN.sForm.TPERSEDIAANAWALC

                frmNewSN.txtNamaBarang.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
                frmNewSN.txtNoFaktur.Text = txtFaktur.Text
                frmNewSN.ShowDialog()
                frmNewSN = Nothing
            End If
            GridView1.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    Private Sub repEdit_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repEdit.ButtonClick
        frmEdit()
    End Sub
    ''' <summary>
    ''' Copies the focused line's cells as text into frmEditTransaksi.sEdit. It marks
    ''' TPERSEDIAANAWALB as the target and shows the editor modally. It has the same guards as
    ''' frmSN: no key hand-off in progress, saving enabled, and not the new-item row.
    ''' </summary>
    Private Sub frmEdit()
        Try
            If bDariFormKey Then Exit Sub
            If cmdSimpan.Enabled = False Then Exit Sub
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
            iLastRow = GridView1.FocusedRowHandle
            With frmEditTransaksi.sEdit

                frmEditTransaksi.sEditForm = frmEditTransaksi.sForm.TPERSEDIAANAWALB
                .FAKTUR = txtFaktur.Text
                .KLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
                .KODE = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
                .PERINCIAN = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
                .GUDANG = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
                .QTY = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY").ToString
                .HARGA = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA").ToString
                .DISC = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "DISC").ToString
                .NILAI_DISC = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NILAI_DISC").ToString
                .TOTAL = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TOTAL").ToString
                .RECNUM = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString

            End With

            If bDariForm Then
                bDariForm = False
                bDariFormKey = False
            End If
            frmEditTransaksi.ShowDialog()
            GridView1.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub repDelete_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
        DeleteGrid()
    End Sub

    ''' <summary>
    ''' A lookup editor's list drops down as soon as the editor appears, so the user does not have
    ''' to open it by hand.
    ''' </summary>
    Private Sub GridView1_ShownEditor(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView1.ShownEditor
        Dim view As DevExpress.XtraGrid.Views.Base.BaseView = CType(sender, DevExpress.XtraGrid.Views.Base.BaseView)
        If TypeOf view.ActiveEditor Is DevExpress.XtraEditors.LookUpEdit Then Call CType(view.ActiveEditor, DevExpress.XtraEditors.LookUpEdit).ShowPopup()

    End Sub

    ''' <summary>
    ''' Enter keeps the current filter and moves to the grid. Escape clears the filter, reloads all
    ''' lines and hides the search panel.
    ''' </summary>
    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Enter Then
            grdGrid.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            txtSearch.Text = ""
            RefreshGrid(txtFaktur.Text, "")
            panelSearch.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Clears the filter but leaves the search panel open with focus in the box.
    ''' </summary>
    Private Sub PictureEdit2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureEdit2.Click
        txtSearch.Text = ""
        RefreshGrid(txtFaktur.Text, "")
        txtSearch.Focus()

    End Sub

    ''' <summary>
    ''' Closes the search panel and reloads every line.
    ''' </summary>
    Private Sub PictureEdit1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureEdit1.Click
        panelSearch.Visible = False
        txtSearch.Text = ""
        RefreshGrid(txtFaktur.Text, "")

    End Sub

    ''' <summary>
    ''' Each change reloads the lines with a name filter. RefreshGrid's second argument is appended
    ''' as an extra condition, so it either starts with AND or is empty.
    ''' </summary>
    Private Sub txtSearch_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.EditValueChanged
        RefreshGrid(txtFaktur.Text, "AND NAMA LIKE '%" & SqlText(txtSearch.Text) & "%'")
    End Sub

    ''' <summary>
    ''' Clicking a saved line records it, shows its RECNUM and loads that line's serial numbers.
    ''' </summary>
    Private Sub GridView1_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles GridView1.RowCellClick
        Dim sRecnum As String
        iLastRow = GridView1.FocusedRowHandle
        If Not GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
            sRecnum = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
            txtRecnum.Text = sRecnum
            RefreshGridSN(sRecnum)

        End If
    End Sub
    Private Sub repEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles repEdit.KeyDown
        ' Ctrl+Enter on the edit cell does what its button does.
        If e.Control And e.KeyCode = Keys.Enter Then
            frmEdit()
        End If
    End Sub

    Private Sub repSN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles repSN.KeyDown
        If e.Control And e.KeyCode = Keys.Enter Then
            frmSN()
        End If
    End Sub

    Private Sub repDelete_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles repDelete.KeyDown
        If e.Control And e.KeyCode = Keys.Enter Then
            ' The row is recorded before deleting, as the other row actions do.
            iLastRow = GridView1.FocusedRowHandle
            DeleteGrid()
        End If
    End Sub

    ''' <summary>
    ''' GetFakturFromNavigation returns an empty string when there is no next document, and then the
    ''' form stays as it is. bDariNavigasi is raised only while RefreshData loads the other
    ''' document.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        Dim sNoFaktur As String
        sNoFaktur = GetFakturFromNavigation(Trans.TPERSEDIAANAWALA, txtFaktur.Text, True)
        If Not sNoFaktur = "" Then
            bDariNavigasi = True
            RefreshData(sNoFaktur)
            bDariNavigasi = False
        End If
    End Sub

    Private Sub cmdPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrev.Click
        Dim sNoFaktur As String
        sNoFaktur = GetFakturFromNavigation(Trans.TPERSEDIAANAWALA, txtFaktur.Text, False)
        If Not sNoFaktur = "" Then
            bDariNavigasi = True
            RefreshData(sNoFaktur)
            bDariNavigasi = False
        End If
    End Sub

    Private Sub SimpleButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton12.Click
        frmSN()
    End Sub

    Private Sub SimpleButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton11.Click
    End Sub

    Private Sub SimpleButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton10.Click
        DeleteGrid()
    End Sub


    ''' <summary>
    ''' On tracked lines, QTY and GD cannot be typed, because CekQtyT1 derives QTY from the serial
    ''' count. The editor is cancelled and a TAB is sent to move on. Each bTAB flag alternates. The
    ''' first cancellation sends TAB and sets the flag. The next one on that column only clears it,
    ''' so every other cancellation sends a TAB.
    ''' </summary>
    Private Sub GridView1_ShowingEditor(ByVal sender As Object, ByVal e As CancelEventArgs) Handles GridView1.ShowingEditor
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = False Then
            If GridView1.FocusedColumn.FieldName = "QTY" Then
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                    e.Cancel = True
                    If bTAB(0) Then
                        bTAB(0) = False
                    Else
                        SendKeys.Send("{TAB}")
                        bTAB(0) = True
                    End If
                End If
            End If
            If GridView1.FocusedColumn.FieldName = "GD" Then
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                    e.Cancel = True
                    If bTAB(1) Then
                        bTAB(1) = False
                    Else
                        SendKeys.Send("{TAB}")
                        bTAB(1) = True
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' ROW_NO shows the data row index plus one with a dot, so index 0 reads "1.". A row with a
    ''' negative index, such as the new-item row, shows RowCount instead.
    ''' </summary>
    Private Sub GridView1_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Dim twColumn As DevExpress.XtraGrid.Columns.GridColumn = e.Column
        If twColumn.Name = "ROW_NO" Then
            If Not e.ListSourceRowIndex < 0 Then
                e.DisplayText = ((e.ListSourceRowIndex + 1).ToString + ".")
            Else
                e.DisplayText = (GridView1.RowCount.ToString + ".")
            End If
        End If
    End Sub



    ''' <summary>
    ''' Typed characters are discarded, so an item can only be chosen through the prompt.
    ''' </summary>
    Private Sub reLookNama_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles reLookNama.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' txtRecnum follows the focused row, but negative handles and the last row are skipped.
    ''' </summary>
    Private Sub GridView1_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridView1.FocusedRowChanged
        If GridView1.FocusedRowHandle < 0 Then Exit Sub
        If GridView1.RowCount - 1 = GridView1.FocusedRowHandle Then
            Exit Sub
        End If
        txtRecnum.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString

    End Sub

    Private Sub GridView1_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles GridView1.GotFocus
    End Sub

    Private Sub GridView1_ValidatingEditor(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles GridView1.ValidatingEditor

    End Sub

    ''' <summary>
    ''' The scanner only opens while the document can be saved. JFormBarcode tells it which
    ''' transaction to fill, and it is shown modeless, owned by this form.
    ''' </summary>
    Private Sub SimpleButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton8.Click
        If bDariFormKey Then Exit Sub
        If cmdSimpan.Enabled = False Then Exit Sub
        JFormBarcode = eJTrans.PersediaanBarang
        frmScanBarcode.Show(Me)
    End Sub

    ''' <summary>
    ''' Saves the header: the first save inserts it with the creating user and time, a later one
    ''' updates it with the editing user and time. TOKO is the shop of the session that made it.
    ''' </summary>
    Private Sub SimpanData()
        ' Whether a header row with this number exists decides between INSERT and UPDATE.
        ' Parameters bind by position. The UPDATE does not use @p8, so TOKO keeps its first value.
        ' ICETAK starts at 0. CABANG is txtToko when bAdaToko is set, otherwise the session shop.
        Dim sQuery As String = "INSERT INTO TPERSEDIAANAWALA(NO_FAKTUR,REF,TGL,CABANG,SUPP,KET,ICETAK,USER_NAME,TGL_INPUT,TOKO) VALUES (@p0,@p1,@p2,@p3,@p4,@p5,0,@p6,@p7,@p8)"
        If bValidFieldValue("TPERSEDIAANAWALA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'") Then
            sQuery = "UPDATE TPERSEDIAANAWALA SET REF=@p1,TGL=@p2,CABANG=@p3,SUPP=@p4,KET=@p5,USER_EDIT=@p6,TGL_EDIT=@p7 WHERE NO_FAKTUR=@p0"
        End If
        ExecuteSQLParam(sQuery, txtFaktur.Text, txtRef.Text, dtTgl.DateTime, IIf(bAdaToko, txtToko.Text, sToko), txtSupp.Text, txtKet.Text, sUserName, Now, sToko)
    End Sub

    ''' <summary>
    ''' Writes the focused grid row through the line adapter and reloads the lines, so a new line
    ''' shows the RECNUM it was given. False when the row was refused or the write failed.
    ''' </summary>
    Private Function SaveGridData() As Boolean
        Dim bSaved As Boolean = False
        Try
            Dim view As DevExpress.XtraGrid.Views.Base.ColumnView = CType(grdGrid.FocusedView, DevExpress.XtraGrid.Views.Base.ColumnView)
            ' Closing the editor first commits a cell still being typed, so UpdateCurrentRow sees
            ' it.
            view.CloseEditor()
            If view.UpdateCurrentRow() Then
                ' With OverwriteChanges, the generated UPDATE matches rows by key only, not by
                ' their original values.
                Dim cb As New MySql.Data.MySqlClient.MySqlCommandBuilder(daTrading)
                cb.ConflictOption = ConflictOption.OverwriteChanges
                daTrading.UpdateCommand = cb.GetUpdateCommand()
                daTrading.Update(dtTrading)
                bSaved = True
            End If
            ' The lines are reloaded whether or not the write happened.
            RefreshGrid(txtFaktur.Text, "")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return bSaved
    End Function

    ''' <summary>
    ''' Fills the new-item row with the item picked in the prompt: sValues follows the query's
    ''' columns, 0 NAMA, 2 TRACKING, 6 KODE, 7 KLP, 8 SATUAN. Price and warehouse are typed next.
    ''' </summary>
    Private Sub PromptBRG()
        ' Acts only on the new-item row. PERSEDIAAN is the constant 0 in the query, only AKTIF = 1
        ' items are listed, and zero widths hide KODE, KLP and SATUAN.
        If Not GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        sSQL = "SELECT * FROM (SELECT A.NAMA,A.PN,A.TRACKING,0 AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN FROM MBARANG A WHERE A.AKTIF=1) TBA "
        If ShowPromptBarang("Prompt Barang", sSQL, "MBARANG",
                            New String() {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " "}, False,
                            New String() {"NAMA"},
                            New Integer() {380, 100, 20, 100, 100, 100, 0, 0, 0},
                            New Boolean() {True, False, True, False, True, True, False, False, False}, False) Then
            ' bPromptGrid is raised only while the cells are filled in code and lowered
            ' afterwards.
            bPromptGrid = True
            GridView1.AddNewRow()
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NAMA"), sValues(0))
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TRACKING"), sValues(2))
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("KODE"), sValues(6))
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("KLP"), sValues(7))
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SATUAN"), sValues(8))
            ' A fresh line starts with QTY 1 and zero for price, discount and total.
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("HARGA"), "0")
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("DISC"), "0")
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NILAI_DISC"), "0")
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TOTAL"), "0")
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("QTY"), "1")
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NO_FAKTUR"), txtFaktur.Text)
            ' INPOS is looked up from KLP and KODE joined by a dot, for example KLP "A" and KODE
            ' "01" give "A.01".
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("INPOS"), GetINPOS(sValues(7) & "." & sValues(6)))
            GridView1.UpdateCurrentRow()
            GridView1.FocusedColumn = GridView1.Columns("NAMA")
            bPromptGrid = False
        End If
    End Sub

End Class
