' Runs the per-row actions of the canvasser sales invoice grid (edit, serials, delete), the item
' prompt for the new line, the header save, the in-grid search and a three-step print flow. Row
' actions run only while the save button is enabled, record the focused handle in iLastRow, open
' their dialog and then give focus back to GridView1. Search text filters the lines through
' RefreshGrid with a LIKE clause on NAMA, and clearing the search reloads all lines. Printing
' walks PanelTipeCetak, panelMedia and panelSN in turn, keeping the choices in eTipeCetak and
' bPrint until Cetak reads them, resets bPrint and reloads the invoice.
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports System.ComponentModel
Imports DevExpress.XtraEditors

Partial Public Class frmPenjualanKanvaser
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Copies the focused line's cells, each as ToString text, into frmEditTransaksi.sEdit and
    ''' opens the editor modally; any exception raised while reading the cells or showing the dialog
    ''' is shown in a message box and ends the call.
    ''' </summary>
    Private Sub frmEdit()
        Try
            ' The guards run in order: a set bDariFormKey, a disabled save button or the new-item
            ' row each end the call before iLastRow or sEdit change.
            If bDariFormKey Then Exit Sub

            If cmdSimpan.Enabled = False Then Exit Sub
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then Exit Sub

            ' iLastRow is taken while the focus still points at the line being edited, before the
            ' modal dialog opens.
            iLastRow = GridView1.FocusedRowHandle

            With frmEditTransaksi.sEdit
                ' sEditForm is set on frmEditTransaksi itself, not on sEdit, even though it sits
                ' inside the With block; only the dotted assignments go to sEdit.
                frmEditTransaksi.sEditForm = frmEditTransaksi.sForm.TJUALB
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

            ' Both flags are cleared only when bDariForm is set; a set bDariFormKey would already
            ' have ended the call at the first guard.
            If bDariForm Then bDariForm = False : bDariFormKey = False
            frmEditTransaksi.ShowDialog()

            GridView1.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Ctrl+I and the SN button: the focused serial-tracked line's serials are edited in frmNewSN.
    ''' Nothing opens while the invoice is not being edited or on the new-item row.
    ''' </summary>
    Private Sub frmSN()
        If bDariFormKey Then Exit Sub
        If cmdSimpan.Enabled = False Then Exit Sub
        ' Unlike frmEdit, this also rejects a negative handle, so a group row or an empty grid
        ' opens nothing.
        If GridView1.FocusedRowHandle < 0 OrElse GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        If bDariForm Then bDariForm = False : bDariFormKey = False
        iLastRow = GridView1.FocusedRowHandle
        snNota = txtFaktur.Text
        snKLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
        snKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
        snGD = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
        ' snHarga keeps the raw cell value, while the other sn fields are stored as text.
        snHarga = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")
        ' Lines whose TRACKING is not "1" still overwrite iLastRow and the sn fields but open no
        ' dialog.
        If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
            ShowSNJual(txtFaktur.Text, GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString, GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString)
        End If
        GridView1.Focus()
    End Sub

    ''' <summary>
    ''' Ctrl+F5: the serials of the whole invoice in one dialog, under the same guards as frmSN.
    ''' </summary>
    Private Sub frmSN_CtrlF5()
        ' No row checks here, since the dialog covers the whole invoice and not one line.
        If bDariFormKey Then Exit Sub
        If cmdSimpan.Enabled = False Then Exit Sub
        If bDariForm Then bDariForm = False : bDariFormKey = False
        snNota = txtFaktur.Text
        ' The line fields are emptied so that values left by an earlier frmSN call do not carry
        ' over; snHarga is left as it was.
        snKLP = ""
        snKode = ""
        snGD = ""
        ' An empty RECNUM and the text "[Ctrl + F5]" in place of an item name are passed for the
        ' whole-invoice case.
        ShowSNJual(txtFaktur.Text, "", "[Ctrl + F5]")
        GridView1.Focus()
    End Sub

    ''' <summary>
    ''' The item prompt of the new-item row (leaving an empty name). The picked item fills the row
    ''' with quantity 1, its first selling price (HJUAL) and the user's warehouse from MLOGIN, and
    ''' the row is committed, which saves it.
    ''' </summary>
    Private Sub PromptBRG()
        If Not GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        ' A customer listed in MBLACKLIST with JFORM '1' cannot add lines; focus goes back to the
        ' customer code and no prompt opens.
        If bValidFieldValue("MBLACKLIST", "JFORM='1' AND KODE='" & SqlStr(txtPelanggan.Text) & "'") Then
            MsgBox(txtNamaPelanggan.Text & " tidak dapat order penjualan karena terdaftar di blacklist Pelanggan", MsgBoxStyle.Information)
            txtPelanggan.Focus()
            Exit Sub
        End If
        If bAdaToko Then sAdaToko = txtToko.Text
        ' The prompt lists only active items whose TRACKING is not '4'; PERSEDIAAN is the constant
        ' 0. A TOKO column is added only with bMultiToko and a shop other than "00".
        sSQL = "SELECT * FROM (SELECT A.NAMA,A.PN,A.TRACKING,0 AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN " & IIf(bMultiToko, IIf(txtToko.Text = "00", "", ",'" & SqlStr(txtToko.Text) & "' AS TOKO"), "") & " FROM MBARANG A WHERE A.AKTIF=1 AND A.TRACKING<>'4') TBA "
        ' Headers, widths and visibility flags line up by position with the query columns; zero
        ' widths hide the key columns, and the tenth (Toko) is shown only when bAdaToko. A
        ' cancelled prompt returns False and leaves the grid untouched.
        If Not ShowPromptBarang("Prompt Barang", sSQL, "MBARANG", New String() {"Nama Barang", "P/N", " ", "Persediaan", "H. Jual", "Min. Jual", "Kode", " ", " ", "Toko"},
                                False, New String() {"NAMA"}, New Integer() {380, 100, 20, 100, 100, 100, 0, 0, 0, 60}, New Boolean() {True, False, True, False, True, True, False, False, False, bAdaToko}, True) Then Exit Sub
        ' bPromptGrid stays True through the add, the cell writes and the commit, and is cleared
        ' only after focus moves back to NAMA.
        bPromptGrid = True
        GridView1.AddNewRow()
        ' The two arrays pair by index, and sValues follows the query's column order (0 NAMA, 2
        ' TRACKING, 4 HJUAL, 6 KODE, 7 KLP, 8 SATUAN). For example oKolom(5) HARGA gets
        ' sValues(4), the item's HJUAL, and oKolom(2) KODE gets sValues(6). DISC, NILAI_DISC and
        ' TOTAL start at 0.
        Dim oKolom() As String = {"NAMA", "TRACKING", "KODE", "KLP", "SATUAN", "HARGA", "DISC", "NILAI_DISC", "TOTAL", "QTY", "NO_FAKTUR", "GD", "INPOS"}
        ' GD comes from the logged-in user's MLOGIN row, with "" as the fallback. INPOS is looked
        ' up by the key "KLP.KODE": KLP "A" and KODE "001" give "A.001".
        Dim oNilai() As Object = {sValues(0), sValues(2), sValues(6), sValues(7), sValues(8), sValues(4), 0, 0, 0, 1, txtFaktur.Text,
                                  GetFieldValue("MLOGIN", "UID='" & SqlStr(sUserName) & "'", "GD", "").ToString, GetINPOS(sValues(7) & "." & sValues(6))}
        For i As Integer = 0 To oKolom.Length - 1
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns(oKolom(i)), oNilai(i))
        Next
        bPromptGrid = True
        ' UpdateCurrentRow commits the new row; the grid then focuses the NAMA column of the
        ' committed line.
        GridView1.UpdateCurrentRow()
        GridView1.FocusedColumn = GridView1.Columns("NAMA")
        bPromptGrid = False
    End Sub

    ''' <summary>
    ''' Writes the header to TJUALA as a canvasser invoice (JFORM 2): the first save of a new
    ''' invoice inserts it (print count 0, the session shop and the creating user), every later
    ''' save, HitungTotal's included, updates it. The walk-in name is stored with the "- " prefix
    ''' that RefreshData strips.
    ''' </summary>
    Private Sub SimpanData()
        ' The array positions are the parameters @p0 to @p22. @p19 (sUserName) fills two columns
        ' in each statement. CABANG (@p1) is txtToko when bAdaToko and sToko otherwise, while TOKO
        ' (@p22) is always sToko and is written only by the INSERT.
        Dim oNilai() As Object = {txtRef.Text, IIf(bAdaToko, txtToko.Text, sToko), dtTgl.DateTime, dtTgl2.DateTime, txtTerm.Value, dtJTGL.DateTime,
                                  txtPelanggan.Text, txtSalesman.Text, txtKet.Text, txtDisc.Value, txtOngkos.Value, txtPpnPersen.Value, txtPpn.Value,
                                  txtLain2.Value, txtNetto.Value, IIf(txtNamaUmum.Text = "", "", "- " & txtNamaUmum.Text), txtAL1Umum.Text, txtAL2Umum.Text,
                                  txtTelpUmum.Text, sUserName, Now, txtFaktur.Text, sToko}
        ' The UPDATE is tried first, and a result of 0 is taken to mean that no header row exists
        ' yet for this NO_FAKTUR.
        If ExecuteSQLParam("UPDATE TJUALA SET REF=@p0,CABANG=@p1,TGL=@p2,TGL2=@p3,TERM=@p4,JTGL=@p5,PELANGGAN=@p6,SALESMAN=@p7,KET=@p8,DISC=@p9," &
                           "ONGKOS=@p10,PPN=@p11,NILAI_PPN=@p12,LAIN2=@p13,NETTO=@p14,NAMA_UMUM=@p15,AL1_UMUM=@p16,AL2_UMUM=@p17,TELP_UMUM=@p18," &
                           "USER_EDIT=@p19,LAST_USER=@p19,TGL_EDIT=@p20 WHERE NO_FAKTUR=@p21", oNilai) = 0 Then
            ' On the insert path @p19 fills USER_NAME and LAST_USER, and @p20 (Now) becomes
            ' TGL_INPUT instead of TGL_EDIT.
            ExecuteSQLParam("INSERT INTO TJUALA(REF,CABANG,TGL,TGL2,TERM,JTGL,PELANGGAN,SALESMAN,KET,DISC,ONGKOS,PPN,NILAI_PPN,LAIN2,NETTO,NAMA_UMUM,AL1_UMUM," &
                            "AL2_UMUM,TELP_UMUM,USER_NAME,LAST_USER,TGL_INPUT,NO_FAKTUR,TOKO,JFORM,ICETAK) VALUES(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9," &
                            "@p10,@p11,@p12,@p13,@p14,@p15,@p16,@p17,@p18,@p19,@p19,@p20,@p21,@p22,'2',0)", oNilai)
        End If
    End Sub

    Private Sub repDelete_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
        ' The focused handle is recorded before DeleteGrid runs, as the keyboard path does as
        ' well.
        iLastRow = GridView1.FocusedRowHandle
        DeleteGrid()
    End Sub

    ''' <summary>
    ''' The selected value is kept in eTipeCetak between the print panels; Struct selects the slip
    ''' layout and its printer shortcut.
    ''' </summary>
    Private Enum tipeCetak
        Faktur
        SuratJalan
        Struct
    End Enum

    ''' <summary>
    ''' Choosing Faktur moves the flow from the type panel to the media panel; SimpleButton8 does
    ''' the same for Surat Jalan.
    ''' </summary>
    Private Sub SimpleButton9_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton9.Click
        eTipeCetak = tipeCetak.Faktur
        PanelTipeCetak.Visible = False
        panelMedia.Visible = True
        SimpleButton2.Focus()
    End Sub

    Private Sub SimpleButton8_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton8.Click
        eTipeCetak = tipeCetak.SuratJalan
        PanelTipeCetak.Visible = False
        panelMedia.Visible = True
        SimpleButton2.Focus()
    End Sub

    Private Sub txtNamaPelanggan_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtNamaPelanggan.EditValueChanged

    End Sub

    Private Sub txtNamaPelanggan_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtNamaPelanggan.KeyDown
        ' Enter moves from the customer name to the salesman, following the keyboard order of the
        ' header.
        If e.KeyCode = Keys.Enter Then txtSalesman.Focus()
    End Sub

    Private Sub cmdOkUmum_Click(sender As System.Object, e As System.EventArgs) Handles cmdOkUmum.Click
        ' Closing the walk-in customer panel keeps the typed values; SimpanData stores them with
        ' the header.
        panelPelangganUmum.Visible = False
        txtSalesman.Focus()
    End Sub

    Private Sub txtNamaUmum_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtNamaUmum.KeyDown
        ' Enter walks through the walk-in fields: name, address 1, address 2, phone. From the
        ' phone field it presses OK.
        If e.KeyCode = Keys.Enter Then txtAL1Umum.Focus()
    End Sub

    Private Sub txtAL1Umum_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtAL1Umum.KeyDown
        If e.KeyCode = Keys.Enter Then txtAL2Umum.Focus()
    End Sub

    Private Sub txtAL2Umum_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtAL2Umum.KeyDown
        If e.KeyCode = Keys.Enter Then txtTelpUmum.Focus()
    End Sub

    Private Sub txtTelpUmum_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtTelpUmum.KeyDown
        If e.KeyCode = Keys.Enter Then cmdOkUmum.PerformClick()
    End Sub

    Private Sub dtTgl2_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles dtTgl2.EditValueChanged
        ' Recomputes the due date from dtTgl and the term, as the txtTerm handler does.
        dtJTGL.DateTime = dtTgl.DateTime.AddDays(txtTerm.Value)
    End Sub

    Private Sub GridView1_ShownEditor(sender As Object, e As System.EventArgs) Handles GridView1.ShownEditor
        Dim view As BaseView = CType(sender, BaseView)
        ' A look-up editor opens its drop-down as soon as it is shown, so the user can pick
        ' without an extra click.
        If TypeOf view.ActiveEditor Is LookUpEdit Then
            Dim edit As LookUpEdit = CType(view.ActiveEditor, LookUpEdit)
            edit.ShowPopup()
        End If
    End Sub

    Private Sub txtSearch_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter keeps the current filter and moves into the grid.
            grdGrid.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            ' Escape clears the text, reloads the unfiltered lines and hides the search panel;
            ' PictureEdit1 does the same, while PictureEdit2 clears the search but keeps the panel
            ' open.
            txtSearch.Text = ""
            RefreshGrid(txtFaktur.Text, "")
            panelSearch.Visible = False
        End If
    End Sub

    Private Sub PictureEdit2_Click(sender As System.Object, e As System.EventArgs) Handles PictureEdit2.Click
        txtSearch.Text = ""
        RefreshGrid(txtFaktur.Text, "")
        txtSearch.Focus()
    End Sub

    Private Sub PictureEdit1_Click(sender As System.Object, e As System.EventArgs) Handles PictureEdit1.Click
        panelSearch.Visible = False
        txtSearch.Text = ""
        RefreshGrid(txtFaktur.Text, "")
    End Sub

    Private Sub txtSearch_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtSearch.EditValueChanged
        ' Backslashes and quotes are doubled before the text goes into the LIKE pattern: typing
        ' O'Neil gives NAMA LIKE '%O''Neil%'.
        RefreshGrid(txtFaktur.Text, "AND NAMA LIKE '%" + txtSearch.Text.Replace("\", "\\").Replace("'", "''") + "%'")
    End Sub

    Private Sub GridView1_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles GridView1.RowCellClick
        iLastRow = GridView1.FocusedRowHandle
    End Sub

    Private Sub repEdit_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles repEdit.KeyDown
        ' Ctrl+Enter inside the row buttons' editors runs the same action as clicking them; And is
        ' applied after the comparison, so both conditions must hold.
        If e.Control And e.KeyCode = Keys.Enter Then frmEdit()
    End Sub

    Private Sub repSN_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles repSN.KeyDown
        If e.Control And e.KeyCode = Keys.Enter Then frmSN()
    End Sub

    Private Sub repDelete_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles repDelete.KeyDown
        If e.Control And e.KeyCode = Keys.Enter Then
            iLastRow = GridView1.FocusedRowHandle
            DeleteGrid()
        End If
    End Sub

    Private Sub SimpleButton7_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton7.Click
        GroupControl2.Visible = False
    End Sub

    Private Sub cmdNext_Click(sender As System.Object, e As System.EventArgs) Handles cmdNext.Click
        ' The third argument sets the direction (True next, False previous); an empty result means
        ' there is no invoice in that direction and nothing reloads.
        Dim fak As String = GetFakturFromNavigation(Trans.TJUALA, txtFaktur.Text, True)
        If fak <> "" Then
            ' bDariNavigasi is True only while RefreshData loads the invoice reached by
            ' navigation.
            bDariNavigasi = True
            RefreshData(fak)
            bDariNavigasi = False
        End If
    End Sub

    Private Sub cmdPrev_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrev.Click
        Dim fak As String = GetFakturFromNavigation(Trans.TJUALA, txtFaktur.Text, False)
        If fak <> "" Then
            bDariNavigasi = True
            RefreshData(fak)
            bDariNavigasi = False
        End If
    End Sub

    Private Sub SimpleButton12_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton12.Click
        frmSN()
    End Sub

    Private Sub SimpleButton11_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton11.Click

    End Sub

    Private Sub SimpleButton10_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton10.Click
        DeleteGrid()
    End Sub

    Private Sub GridView1_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles GridView1.ShowingEditor
        ' On saved serial-tracked lines (TRACKING "1"), QTY and GD cannot be edited; the new-item
        ' row is not affected.
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = False Then
            If GridView1.FocusedColumn.FieldName = "QTY" Then
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                    ' The editor is cancelled and a TAB moves the focus on. The bTAB flag of each
                    ' column (0 for QTY, 1 for GD) alternates, so TAB is sent on the first
                    ' cancelled attempt, not on the second, and again on the third.
                    e.Cancel = True
                    If bTAB(0) = True Then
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
                    If bTAB(1) = True Then
                        bTAB(1) = False
                    Else
                        SendKeys.Send("{TAB}")
                        bTAB(1) = True
                    End If
                End If
            End If


        End If
    End Sub

    Private Sub GridView1_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Dim column As DevExpress.XtraGrid.Columns.GridColumn = e.Column
        ' ROW_NO shows a 1-based number with a dot: list index 0 shows "1.". A negative index,
        ' such as the new-item row, shows GridView1.RowCount, for example "3." when RowCount is 3.
        If column.Name = "ROW_NO" Then
            If Not e.ListSourceRowIndex < 0 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString() + "."
            Else
                e.DisplayText = GridView1.RowCount.ToString() + "."
            End If
        End If
    End Sub

    Private Sub reLookNama_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles reLookNama.KeyPress
        ' Typed characters are swallowed, so the item name cannot be typed by hand; F1 and the
        ' button still reach PromptBRG through KeyDown and ButtonClick.
        e.Handled = True
    End Sub

    Private Sub dtTgl_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles dtTgl.EditValueChanged

    End Sub


    Private Sub repEdit_ButtonClick(sender As Object, e As EventArgs) Handles repEdit.ButtonClick
        frmEdit()
    End Sub

    Private Sub repSN_ButtonClick(sender As Object, e As EventArgs) Handles repSN.ButtonClick
        frmSN()
    End Sub

    ''' <summary>F1 or the button of the new line's item cell opens the item prompt.</summary>
    Private Sub reLookNama_ButtonClick(sender As Object, e As EventArgs) Handles reLookNama.ButtonClick
        PromptBRG()
    End Sub

    Private Sub reLookNama_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles reLookNama.KeyDown
        If e.KeyCode = Keys.F1 Then PromptBRG()
    End Sub

    ''' <summary>The due date is the invoice date plus the term in days.</summary>
    Private Sub txtTerm_EditValueChanged(sender As Object, e As EventArgs) Handles txtTerm.EditValueChanged
        dtJTGL.DateTime = dtTgl.DateTime.AddDays(txtTerm.Value)
    End Sub

    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' sValues(1) is the second prompt column, KODE, so the shop code and not its name goes
            ' into txtToko.
            txtToko.Text = sValues(1)
        End If
    End Sub

    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        ' A shop change reloads the warehouse look-up and the shop name; the name is "" when
        ' MCABANG has no such code.
        SetLookUpGD()
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlStr(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>The PPN is its percent of the lines' total less the discount plus the freight; leaving a charge saves the header with the new netto.</summary>
    Private Sub txtPpnPersen_LostFocus(sender As Object, e As EventArgs) Handles txtPpnPersen.LostFocus
        txtPpn.Value = CDec((CDbl(GetFieldValue("TJUALB", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'", "IFNULL(SUM(TOTAL),0)", "")) - txtDisc.Value + txtOngkos.Value) * txtPpnPersen.Value / 100)
        HitungTotal()
    End Sub

    Private Sub txtDisc_LostFocus(sender As Object, e As EventArgs) Handles txtDisc.LostFocus, txtOngkos.LostFocus, txtPpn.LostFocus, txtLain2.LostFocus
        ' One handler serves discount, freight, PPN amount and other charges, so leaving any of
        ' them recalculates the totals.
        HitungTotal()
    End Sub

    ''' <summary>
    ''' Printing: after the type (Faktur, Surat Jalan, Struct), Layar previews and Printer prints; the
    ''' forms are Standard (the serials of each line), Listing (numbered) and Blank (none). A slip
    ''' goes to the printer at once. The layouts are those of the sales invoice.
    ''' </summary>
    Private Sub SimpleButton6_Click(sender As Object, e As EventArgs) Handles SimpleButton6.Click
        eTipeCetak = tipeCetak.Struct
        PanelTipeCetak.Visible = False
        panelMedia.Visible = True
        SimpleButton2.Focus()
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click, SimpleButton2.Click
        ' SimpleButton2 is Printer, so bPrint becomes True; SimpleButton1 is Layar and clears it.
        bPrint = sender Is SimpleButton2
        ' A slip sent to the printer skips the serials panel and prints with serials and no
        ' numbering; a slip preview still goes through panelSN.
        If bPrint AndAlso eTipeCetak = tipeCetak.Struct Then
            Cetak(True, "N")
            Exit Sub
        End If
        panelMedia.Visible = False
        panelSN.Visible = True
        SimpleButton5.Focus()
    End Sub

    Private Sub SimpleButton5_Click(sender As Object, e As EventArgs) Handles SimpleButton5.Click, SimpleButton4.Click, SimpleButton3.Click
        ' SimpleButton3 (Blank) passes no serials; SimpleButton4 (Listing) passes serials with
        ' numbering "Y"; SimpleButton5 (Standard) passes serials with "N".
        Cetak(sender IsNot SimpleButton3, If(sender Is SimpleButton4, "Y", "N"))
    End Sub

    Private Sub Cetak(ByVal bAdaSN As Boolean, ByVal sNomor As String)
        ' Surat Jalan and Struct have their own layouts; any other type, Faktur included, uses
        ' FPenjualan.repx.
        Dim sReport As String = If(eTipeCetak = tipeCetak.SuratJalan, "FSuratJalan.repx", If(eTipeCetak = tipeCetak.Struct, "FPenjualanStruct.repx", "FPenjualan.repx"))
        ' All print panels are reset, with the type panel shown again, so the next print starts
        ' from the first step.
        PanelCetak.Visible = False
        PanelTipeCetak.Visible = True
        panelMedia.Visible = False
        panelSN.Visible = False
        cmdCetak.Focus()
        ' sp_createSNJUAL runs before the report opens, with the invoice number and the numbering
        ' flag.
        ExecuteSQLParam("CALL sp_createSNJUAL(@p0,@p1)", txtFaktur.Text, sNomor)
        Dim sUser As String = GetFieldValue("TJUALA", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'", "USER_NAME", "").ToString
        ' sUser joins the first three letters, in upper case, of the invoice's creator and of the
        ' current user: "kasir" and "admin" give "KAS/ADM". sKota is the shop's city followed by
        ' the day, the month's name and the year of dtTgl.
        ShowReportRibbon(Application.StartupPath & "\Report\" & sReport, "[NO_FAKTUR] = '" & txtFaktur.Text.Replace("'", "''") & "'",
                         {"sSN", "NamaPerusahaan", "AL1", "AL2", "Telp", "Fax", "sUser", "sKota"},
                         {"", AttributToko.sNama, AttributToko.sAlamat1, AttributToko.sAlamat2, AttributToko.sTelp, AttributToko.sFax,
                          Strings.Left(sUser, 3).ToUpper & "/" & Strings.Left(sUserName, 3).ToUpper, AttributToko.sKota & " , " & dtTgl.DateTime.Day & " " & GetNamaBulan(dtTgl.DateTime.Month) & " " & dtTgl.DateTime.Year},
                         "Print Faktur Penjualan Kanvaser", bPrint, bAdaSN, "", "", Nothing, Nothing, eJTrans.FakturPenjualan, txtFaktur.Text, eTipeCetak = tipeCetak.Struct, GridView1.RowCount,
                         eTipeKertas.HalfContinousForm, "", "", Nothing)
        ' bPrint is cleared so that a later run starts as a preview unless Printer is chosen
        ' again; the invoice is then reloaded from the database.
        bPrint = False
        RefreshData(txtFaktur.Text)
    End Sub
End Class
