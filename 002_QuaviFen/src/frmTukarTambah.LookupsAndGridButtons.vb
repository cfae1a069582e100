' Event handlers for a form that edits one transaction, keyed by the number in txtFaktur: they
' print its report, fill code fields from lookup prompts and show the matching names, move between
' transactions, and drive two detail grids. Both grids share iLastRow, the bDariForm/bDariFormKey
' flags and one rule: a row can be edited only while cmdSimpan is enabled and the focused row is
' not the new-item row. Grid buttons, side buttons and Ctrl+Enter on the button editors all go to
' the same frmSN, frmEdit, frmEdit2, DeleteGrid and DeleteGrid2 routines. Before the serial dialog
' opens, serial rows from TTUKARTAMBAHC are copied into IMEITEMP under this form's RANDOM_ID.
' CekQtyT1 later rewrites TTUKARTAMBAHB quantities and totals so they match the serial counts.
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports BELREVEX.CELLULAR
Imports System.ComponentModel
Imports DevExpress.XtraGrid
Imports MySql.Data.MySqlClient
Partial Public Class frmTukarTambah
    Inherits XtraForm

    ''' <summary>
    ''' Prints the current transaction. It swaps PanelCetak for panelMedia, builds the report header
    ''' values, runs sp_createSNTukarTambah with flag 'N' before the report opens, then shows
    ''' FTukarTambah.repx filtered to this NO_FAKTUR. Afterwards it clears bPrint and reloads the
    ''' form data.
    ''' </summary>
    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        Dim NoFaktur As String = txtFaktur.Text

        PanelCetak.Visible = False
        panelMedia.Visible = True : cmdCetak.Focus()

        ' FldName and FldValue are parallel arrays paired by position: FldName(i) receives
        ' FldValue(i). A new header field must be added to both arrays at the same index.
        Dim FldName() As String = New String() {"NamaPerusahaan", "AL1", "AL2", "Telp", _
                                                "Fax", "sKota"}
        ' The last value joins the KOTA value from MSYSTEM with today's date. For day 5 of month 3
        ' it gives KOTA & " , 5 " & GetNamaBulan(3) & " " & the year.
        Dim FldValue() As String = New String() {AttributToko.sNama, AttributToko.sAlamat1, _
                                                 AttributToko.sAlamat2, AttributToko.sTelp, _
                                                 AttributToko.sFax, _
                                                 GetFieldValue("MSYSTEM", "", "KOTA", "") & " , " & _
                                                            Now.Day & " " & _
                                                            GetNamaBulan(Now.Month) & " " & _
                                                            Now.Year}

        ' The invoice text is escaped here because it is placed inside a quoted SQL literal.
        Call ExecuteSQL("call sp_createSNTukarTambah('" & MySqlHelper.EscapeString(txtFaktur.Text) & "','N')")

        ' bPrint is passed through as set by SimpleButton2. It is True only if that button was
        ' pressed after the last print.
        ShowReportRibbon(Application.StartupPath & "\Report\FTukarTambah.repx", _
             "[NO_FAKTUR] = '" & NoFaktur & "'", _
                    FldName, FldValue, _
                       "Print Faktur Pembelian", bPrint, True, "", "", Nothing, Nothing, eJTrans.Master, _
                       "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)


        ' Cleared after every print, so a later print passes False unless SimpleButton2 is pressed
        ' again.
        bPrint = False
        Call RefreshData(txtFaktur.Text)
    End Sub

    ''' <summary>
    ''' Hides panelMedia and sets bPrint, so the next SimpleButton3 print passes True to
    ''' ShowReportRibbon. SimpleButton3 then sets bPrint back to False.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        panelMedia.Visible = False
        bPrint = True
        SimpleButton5.Focus()
    End Sub

    ''' <summary>
    ''' The prompt lists branches from MCABANG plus the company row from MSystem, joined with UNION
    ''' ALL so both appear in one list. The columns keep the order name, code, address in both
    ''' halves.
    ''' </summary>
    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG " & _
                          "UNION ALL " & _
                          "SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", _
                      "MCABANG", _
                          New String() {"Nama", "Kode", "Alamat"}, _
                          False, New String() {"NAMA"}, _
                          New Integer() {200, 100, 200}, _
                          New Boolean() {True, True, True}, _
                          enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then

            ' sValues(1) lines up with KODE, the second column of the prompt query, so the field
            ' receives the code rather than the name.
            txtToko.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' SetLookUpGD runs first on every change. The name then comes from MSYSTEM when the code
    ''' equals sTokoPusat, and from MCABANG otherwise; an empty code is looked up in MCABANG with
    ''' KODE=''.
    ''' </summary>
    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        SetLookUpGD()
        If (txtToko.Text = sTokoPusat) Then
            txtNamaToko.Text = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString
        Else
            txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & MySqlHelper.EscapeString(txtToko.Text) & "'", "NAMA", "").ToString
        End If
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
    End Sub

    ''' <summary>
    ''' Re-syncs tracked lines with their serial numbers. Each call past the empty-invoice guard
    ''' flips AutoRefresh's visibility. Then, for every TTUKARTAMBAHB row with TRACKING=1, the
    ''' serial count becomes QTY, and TOTAL is rebuilt from HARGA and DISC.
    ''' </summary>
    Private Sub CekQtyT1()
        If txtFaktur.Text = "" Then Exit Sub
        If AutoRefresh.Visible Then
            AutoRefresh.Visible = False
        Else
            AutoRefresh.Visible = True
        End If

        Dim KLP As String = ""
        Dim KODE As String = ""
        Dim JMLSN As Double = 0
        Dim GTOTAL As Double = 0
        Dim NILAI_DISC As Double = 0
        Dim RECNUM As String = ""

        ' Only tracked rows are read; untracked lines keep whatever QTY was entered in the grid.
        sSQL = "SELECT * FROM TTUKARTAMBAHB " & _
                    "WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "' AND TRACKING=1"

        Dim myDataSet As New DataSet
        myDataSet = GetDataSet("TTUKARTAMBAHB", sSQL)
        If myDataSet.Tables("TTUKARTAMBAHB").Rows.Count > 0 Then
            For J As Integer = 0 To myDataSet.Tables("TTUKARTAMBAHB").Rows.Count - 1
                RECNUM = myDataSet.Tables("TTUKARTAMBAHB").Rows(J).Item("RECNUM").ToString

                KLP = myDataSet.Tables("TTUKARTAMBAHB").Rows(J).Item("KLP").ToString
                KODE = myDataSet.Tables("TTUKARTAMBAHB").Rows(J).Item("KODE").ToString

                ' JMLSN takes GetFieldCount's result for SN over the serial rows of this invoice
                ' whose RECNUM_BARANG equals this line's RECNUM.
                JMLSN = GetFieldCount("TTUKARTAMBAHC", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "' AND RECNUM_BARANG='" & MySqlHelper.EscapeString(RECNUM) & "'", "SN")

                ' Worked example: HARGA 100000 with 3 serials gives GTOTAL 300000.
                GTOTAL = CDbl(myDataSet.Tables("TTUKARTAMBAHB").Rows(J).Item("HARGA")) * JMLSN

                ' DISC is a percentage. With DISC 10 the discount is 300000 * 0.1 = 30000, so the
                ' update below writes TOTAL 270000.
                NILAI_DISC = GTOTAL * (CDbl(myDataSet.Tables("TTUKARTAMBAHB").Rows(J).Item("DISC")) / 100)

                ' Rows whose stored QTY already equals the serial count are skipped, so no UPDATE
                ' or grid reload happens for them.
                If Not (CDbl(myDataSet.Tables("TTUKARTAMBAHB").Rows(J).Item("QTY")) = JMLSN) Then
                    sSQL = "UPDATE TTUKARTAMBAHB SET QTY=" & JMLSN & _
                               ",NILAI_DISC=" & NILAI_DISC & _
                               ",TOTAL=" & GTOTAL - NILAI_DISC & _
                    " WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "' AND RECNUM='" & MySqlHelper.EscapeString(RECNUM) & "'"
                    Call ExecuteSQL(sSQL)

                    ' The grid reloads after each changed row, not once at the end.
                    Call RefreshGrid(txtFaktur.Text, "")
                End If
            Next
            ' HitungTotal runs once after the loop, and only when at least one tracked row was
            ' found.
            Call HitungTotal()
        End If
    End Sub

    Private Sub repSN_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repSN.ButtonClick
        Call frmSN()
    End Sub

    ''' <summary>
    ''' Opens the serial-number dialog for the focused GridView1 row. The row's number, price and
    ''' codes are copied into txtRecnum and the sn* fields before anything else happens. Only
    ''' TRACKING "1" rows open the dialog; any other row just gets focus back. Errors are shown in a
    ''' message box instead of being raised.
    ''' </summary>
    Private Sub frmSN()
        Try
            ' The three guards stop the dialog while bDariFormKey is set, while saving is
            ' disabled, or on the new-item row, which has no RECNUM yet.
            If bDariFormKey Then Exit Sub
            If Not cmdSimpan.Enabled Then Exit Sub
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then Exit Sub

            ' iLastRow is saved before the dialog opens; other routines read it to find the row
            ' again.
            iLastRow = GridView1.FocusedRowHandle

            Dim KLP As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
            Dim KODE As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
            Dim GUDANG As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
            Dim TRACKING As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
            Dim RECNUM As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString

            txtRecnum.Text = RECNUM

            snHarga = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")
            snNota = txtFaktur.Text
            snKLP = KLP
            snKode = KODE
            snGD = GUDANG

            ' Both flags are cleared only when bDariForm is set. bDariFormKey is already False
            ' here, because the first guard exits when it is True.
            If bDariForm Then bDariForm = False : bDariFormKey = False

            If TRACKING = "1" Then
                ' Removing this RANDOM_ID's temporary rows first leaves IMEITEMP holding only the
                ' serials of the line being opened.
                Call ExecuteSQL("DELETE FROM IMEITEMP WHERE RANDOM_ID='" & RANDOM_ID & "'")
                sSQL = "INSERT INTO IMEITEMP(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,GD,RANDOM_ID) " & vbCrLf
                ' The copy keeps each serial's own columns but sets HPP_SN to 0 and GD to an empty
                ' string, and tags every row with RANDOM_ID so the dialog's rows can be told apart
                ' from others in IMEITEMP.
                sSQL = sSQL & "SELECT RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,0 AS HPP_SN,'' AS GD,'" & RANDOM_ID & "' AS RANDOM_ID " & _
                                    "FROM TTUKARTAMBAHC WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "' AND RECNUM_BARANG='" & MySqlHelper.EscapeString(RECNUM) & "' ORDER BY RECNUM "

                Call ExecuteSQL(sSQL)
                frmNewSN.Refresh()
                ' The dialog's line number, target table and Masuk mode are all set before
                ' ShowDialog, because the modal call returns only after the dialog closes.
                frmNewSN.sRecnuMBARANG = RECNUM

                frmNewSN.Text = "Serial Number - Tukar Tambah [M]"
                frmNewSN.sn_Form = frmNewSN.sForm.TTUKARTAMBAHC
                frmNewSN.eTukarTambah = frmNewSN.enumTukarTambah.Masuk

                frmNewSN.txtNamaBarang.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
                frmNewSN.txtNoFaktur.Text = txtFaktur.Text
                frmNewSN.ShowDialog()

                frmNewSN = Nothing
                frmNewSN = Nothing
            End If

            GridView1.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub repEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repEdit.ButtonClick
        Call frmEdit()
    End Sub

    ''' <summary>
    ''' Opens frmEditTransaksi for the focused GridView1 row, using the same guards as frmSN. Every
    ''' cell is handed over as a string in frmEditTransaksi.sEdit. A cell that reads back as Nothing
    ''' makes ToString throw, and the Catch turns that into a message box.
    ''' </summary>
    Private Sub frmEdit()
        Try
            If bDariFormKey Then Exit Sub
            If Not cmdSimpan.Enabled Then Exit Sub
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then Exit Sub

            iLastRow = GridView1.FocusedRowHandle

            With frmEditTransaksi.sEdit
                ' sEditForm is set on the form itself, not on sEdit, even though it sits inside
                ' the With block.
                frmEditTransaksi.sEditForm = frmEditTransaksi.sForm.TTUKARTAMBAHB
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

            ' Same flag reset as in frmSN, so the edit dialog opens with bDariForm cleared.
            If bDariForm Then bDariForm = False : bDariFormKey = False

            frmEditTransaksi.ShowDialog()
            GridView1.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub repEdit2_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repEdit2.ButtonClick
        Call frmEdit2()
    End Sub

    ''' <summary>
    ''' Same as frmEdit but reads GridView2. It still sets sEditForm to TTUKARTAMBAHB and writes the
    ''' same shared iLastRow that GridView1 uses.
    ''' </summary>
    Private Sub frmEdit2()
        Try
            If bDariFormKey Then Exit Sub
            If Not cmdSimpan.Enabled Then Exit Sub
            If GridView2.IsNewItemRow(GridView2.FocusedRowHandle) = True Then Exit Sub

            iLastRow = GridView2.FocusedRowHandle

            With frmEditTransaksi.sEdit
                frmEditTransaksi.sEditForm = frmEditTransaksi.sForm.TTUKARTAMBAHB
                .FAKTUR = txtFaktur.Text
                .KLP = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "KLP").ToString
                .KODE = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "KODE").ToString
                .PERINCIAN = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "NAMA").ToString
                .GUDANG = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "GD").ToString
                .QTY = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "QTY").ToString
                .HARGA = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "HARGA").ToString
                .DISC = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "DISC").ToString
                .NILAI_DISC = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "NILAI_DISC").ToString
                .TOTAL = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "TOTAL").ToString
                .RECNUM = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "RECNUM").ToString
            End With

            If bDariForm Then bDariForm = False : bDariFormKey = False

            frmEditTransaksi.ShowDialog()
            GridView2.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' iLastRow is set before DeleteGrid runs, so the focused row at the moment of the click is the
    ''' one recorded.
    ''' </summary>
    Private Sub repDelete_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
        iLastRow = GridView1.FocusedRowHandle
        Call DeleteGrid()
    End Sub

    Private Sub repDelete2_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete2.ButtonClick
        iLastRow = GridView2.FocusedRowHandle
        Call DeleteGrid2()
    End Sub

    ''' <summary>
    ''' As soon as a lookup editor appears in a cell, its popup opens, so the user sees the list
    ''' without a second click.
    ''' </summary>
    Private Sub GridView1_ShownEditor(sender As Object, e As EventArgs) Handles GridView1.ShownEditor
        Dim view As DevExpress.XtraGrid.Views.Base.BaseView = CType(sender, DevExpress.XtraGrid.Views.Base.BaseView)
        If (TypeOf view.ActiveEditor Is DevExpress.XtraEditors.LookUpEdit) Then
            Dim editor As DevExpress.XtraEditors.LookUpEdit = CType(view.ActiveEditor, DevExpress.XtraEditors.LookUpEdit)
            editor.ShowPopup()
        End If
    End Sub

    Private Sub GridView2_ShownEditor(sender As Object, e As EventArgs) Handles GridView2.ShownEditor
        Dim view As DevExpress.XtraGrid.Views.Base.BaseView = CType(sender, DevExpress.XtraGrid.Views.Base.BaseView)
        If (TypeOf view.ActiveEditor Is DevExpress.XtraEditors.LookUpEdit) Then
            Dim editor As DevExpress.XtraEditors.LookUpEdit = CType(view.ActiveEditor, DevExpress.XtraEditors.LookUpEdit)
            editor.ShowPopup()
        End If
    End Sub

    ''' <summary>
    ''' Enter hands focus to the grid. Escape clears the filter, reloads the unfiltered grid and
    ''' hides the search panel. Clearing the text can also fire txtSearch_EditValueChanged, so the
    ''' grid may reload twice.
    ''' </summary>
    Private Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Enter Then grdGrid.Focus() : Exit Sub
        If e.KeyCode = Keys.Escape Then
            txtSearch.Text = ""
            Call RefreshGrid(txtFaktur.Text, "")
            panelSearch.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Clears the filter and reloads, but leaves the search panel open with focus in the box.
    ''' </summary>
    Private Sub PictureEdit2_Click(sender As Object, e As EventArgs) Handles PictureEdit2.Click
        txtSearch.Text = ""
        Call RefreshGrid(txtFaktur.Text, "")
        txtSearch.Focus()
    End Sub

    ''' <summary>
    ''' Same reset as Escape in txtSearch_KeyDown: the panel is hidden and the grid reloads
    ''' unfiltered.
    ''' </summary>
    Private Sub PictureEdit1_Click(sender As Object, e As EventArgs) Handles PictureEdit1.Click
        panelSearch.Visible = False
        txtSearch.Text = ""
        Call RefreshGrid(txtFaktur.Text, "")
    End Sub

    ''' <summary>
    ''' The filter is passed as an extra AND condition. An empty box gives NAMA LIKE '%%', which
    ''' matches every row with a non-null NAMA.
    ''' </summary>
    Private Sub txtSearch_EditValueChanged(sender As Object, e As EventArgs) Handles txtSearch.EditValueChanged
        Call RefreshGrid(txtFaktur.Text, "AND NAMA LIKE '%" & MySqlHelper.EscapeString(txtSearch.Text) & "%'")
    End Sub

    ''' <summary>
    ''' Keeps iLastRow in step with mouse clicks as well as button actions.
    ''' </summary>
    Private Sub GridView1_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles GridView1.RowCellClick
        iLastRow = GridView1.FocusedRowHandle
    End Sub

    Private Sub repEdit_KeyDown(sender As Object, e As KeyEventArgs) Handles repEdit.KeyDown
        ' Ctrl+Enter on the edit button does the same as clicking it; the handlers below follow
        ' the same pattern for the other buttons.
        If e.Control And e.KeyCode = Keys.Enter Then
            Call frmEdit()
        End If
    End Sub

    Private Sub repEdit2_KeyDown(sender As Object, e As KeyEventArgs) Handles repEdit2.KeyDown
        If e.Control And e.KeyCode = Keys.Enter Then
            Call frmEdit2()
        End If
    End Sub

    Private Sub repSN_KeyDown(sender As Object, e As KeyEventArgs) Handles repSN.KeyDown
        If e.Control And e.KeyCode = Keys.Enter Then
            Call frmSN()
        End If
    End Sub

    Private Sub repDelete_KeyDown(sender As Object, e As KeyEventArgs) Handles repDelete.KeyDown
        If e.Control And e.KeyCode = Keys.Enter Then
            iLastRow = GridView1.FocusedRowHandle
            Call DeleteGrid()
        End If
    End Sub

    Private Sub repDelete2_KeyDown(sender As Object, e As KeyEventArgs) Handles repDelete2.KeyDown
        If e.Control And e.KeyCode = Keys.Enter Then
            iLastRow = GridView2.FocusedRowHandle
            Call DeleteGrid2()
        End If
    End Sub

    Private Sub grdGrid_KeyDown(sender As Object, e As KeyEventArgs) Handles grdGrid.KeyDown
    End Sub

    ''' <summary>
    ''' Only customers with AKTIF=1 are offered. On a pick, the code goes in from sValues(1), and
    ''' the customer's SALESMAN fills txtSalesman, which in turn updates the salesman name through
    ''' txtSalesman_EditValueChanged.
    ''' </summary>
    Private Sub txtPelanggan_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE AKTIF=1", _
                      "MPELANGGAN", _
                          New String() {"Nama", "Kode", "Alamat"}, _
                          True, New String() {"NAMA"}, _
                          New Integer() {250, 100, 230}, _
                          New Boolean() {True, True, True}, _
                          enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPelanggan.Text = sValues(1)
            txtSalesman.Text = GetFieldValue("MPELANGGAN", "KODE='" & MySqlHelper.EscapeString(Me.txtPelanggan.Text) & "'", "SALESMAN", "").ToString
        End If
    End Sub

    ''' <summary>
    ''' The name is re-read on every change to the code, typed or picked; an unknown code gives
    ''' whatever GetFieldValue returns for no match.
    ''' </summary>
    Private Sub txtPelanggan_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan.EditValueChanged
        txtNamaPelanggan.Text = GetFieldValue("MPELANGGAN", "KODE='" & MySqlHelper.EscapeString(txtPelanggan.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' sValues(1) again matches KODE, the second column of the prompt query.
    ''' </summary>
    Private Sub txtSalesman_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE FROM MSALESMAN", _
                      "MSALESMAN", _
                          New String() {"Nama", "Kode"}, _
                          False, New String() {"NAMA"}, _
                          New Integer() {250, 100}, _
                          New Boolean() {True, True}, _
                          enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtSalesman.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSalesman_EditValueChanged(sender As Object, e As EventArgs) Handles txtSalesman.EditValueChanged
        txtNamaSalesman.Text = GetFieldValue("MSALESMAN", "KODE='" & MySqlHelper.EscapeString(Me.txtSalesman.Text) & "'", "NAMA", "").ToString
    End Sub
    ''' <summary>
    ''' An empty result means there is no next transaction, and nothing changes. bDariNavigasi is
    ''' True only while RefreshData loads the found transaction.
    ''' </summary>
    Private Sub cmdNext_Click(sender As Object, e As EventArgs) Handles cmdNext.Click
        Dim sFaktur As String = GetFakturFromNavigation(Trans.TTUKARTAMBAHA, txtFaktur.Text, True)
        If sFaktur = "" Then Exit Sub

        bDariNavigasi = True
        Call RefreshData(sFaktur)
        bDariNavigasi = False
    End Sub
    ''' <summary>
    ''' Mirror of cmdNext_Click, passing False to GetFakturFromNavigation.
    ''' </summary>
    Private Sub cmdPrev_Click(sender As Object, e As EventArgs) Handles cmdPrev.Click
        Dim sFaktur As String = GetFakturFromNavigation(Trans.TTUKARTAMBAHA, txtFaktur.Text, False)
        If sFaktur = "" Then Exit Sub

        bDariNavigasi = True
        Call RefreshData(sFaktur)
        bDariNavigasi = False
    End Sub
    ''' <summary>
    ''' Side buttons reuse the grid routines, so they are subject to the same guards.
    ''' </summary>
    Private Sub SimpleButton12_Click(sender As Object, e As EventArgs) Handles SimpleButton12.Click
        Call frmSN()
    End Sub

    Private Sub SimpleButton11_Click(sender As Object, e As EventArgs) Handles SimpleButton11.Click

    End Sub

    Private Sub SimpleButton10_Click(sender As Object, e As EventArgs) Handles SimpleButton10.Click
        Call DeleteGrid()
    End Sub

    ''' <summary>
    ''' QTY cannot be typed on tracked rows, because CekQtyT1 sets their QTY from the serial count.
    ''' </summary>
    Private Sub GridView1_ShowingEditor(sender As Object, e As CancelEventArgs) Handles GridView1.ShowingEditor
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then Exit Sub
        If GridView1.FocusedColumn.FieldName = "QTY" Then
            Dim TRACKING As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
            If TRACKING = "1" Then
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Row numbers come from the data-source index, so row index 0 shows "1.". A negative index,
    ''' such as the new-item row, shows GridView1.RowCount instead.
    ''' </summary>
    Private Sub GridView1_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Dim col As DevExpress.XtraGrid.Columns.GridColumn = e.Column
        If col.Name = "ROW_NO" Then
            If Not e.ListSourceRowIndex < 0 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString() + "."
            Else
                e.DisplayText = GridView1.RowCount.ToString() + "."
            End If
        End If
    End Sub

    ''' <summary>
    ''' txtRecnum is left unchanged when focus is on a negative handle or on the handle equal to
    ''' RowCount - 1.
    ''' </summary>
    Private Sub GridView1_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridView1.FocusedRowChanged
        If GridView1.FocusedRowHandle < 0 Then Exit Sub
        If GridView1.RowCount - 1 = GridView1.FocusedRowHandle Then Exit Sub

        txtRecnum.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
    End Sub

    ''' <summary>
    ''' Serial entry for GridView2 goes through frmSN2, and deletion through DeleteGrid2.
    ''' </summary>
    Private Sub SimpleButton6_Click(sender As Object, e As EventArgs) Handles SimpleButton6.Click
        Call frmSN2()
    End Sub

    Private Sub SimpleButton7_Click(sender As Object, e As EventArgs) Handles SimpleButton7.Click

    End Sub

    Private Sub SimpleButton8_Click(sender As Object, e As EventArgs) Handles SimpleButton8.Click
        Call DeleteGrid2()
    End Sub

    ''' <summary>
    ''' Same QTY lock as GridView1_ShowingEditor, applied to GridView2.
    ''' </summary>
    Private Sub GridView2_ShowingEditor(sender As Object, e As CancelEventArgs) Handles GridView2.ShowingEditor
        If GridView2.IsNewItemRow(GridView2.FocusedRowHandle) = True Then Exit Sub
        If GridView2.FocusedColumn.FieldName = "QTY" Then
            Dim TRACKING As String = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "TRACKING").ToString
            If TRACKING = "1" Then
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same numbering as GridView1, keyed on the ROW_NO2 column name.
    ''' </summary>
    Private Sub GridView2_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView2.CustomColumnDisplayText
        Dim col As DevExpress.XtraGrid.Columns.GridColumn = e.Column
        If col.Name = "ROW_NO2" Then
            If Not e.ListSourceRowIndex < 0 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString() + "."
            Else
                e.DisplayText = GridView2.RowCount.ToString() + "."
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rule as GridView1_FocusedRowChanged, but it fills txtRecnum2.
    ''' </summary>
    Private Sub GridView2_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridView2.FocusedRowChanged
        If GridView2.FocusedRowHandle < 0 Then Exit Sub
        If GridView2.RowCount - 1 = GridView2.FocusedRowHandle Then Exit Sub

        txtRecnum2.Text = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "RECNUM").ToString
    End Sub

    ''' <summary>
    ''' The button inside GridView2 opens the same frmSN2 routine as SimpleButton6.
    ''' </summary>
    Private Sub repSN2_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repSN2.ButtonClick
        Call frmSN2()
    End Sub
End Class
