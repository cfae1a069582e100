' Handles the buttons, grid events and timer of the refund-purchase submission form: printing the
' current note through a report, choosing a branch and showing its name, opening the serial-number
' and edit dialogs for the focused grid row, deleting rows, filtering the grid by item name, and
' moving to the next or previous note. The handlers share form-level state. bPrint is set by
' SimpleButton2 and used and cleared by SimpleButton3. iLastRow records the focused row before a
' dialog or delete. The bDariForm/bDariFormKey flags gate both dialogs. A timer keeps the quantity
' of tracked lines equal to their serial-number count.
Imports System.ComponentModel
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid

Partial Public Class frmPengajuanRefundBeli
    Inherits DevExpress.XtraEditors.XtraForm

    '============================================================================================================================================================================
    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        Dim sNota As String
        sNota = txtNota.Text
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()

        ' Each report parameter name in s is paired by position with the value at the same index
        ' in v, so both arrays must keep the same length and order.
        Dim s() = {"NamaPerusahaan", "AL1", "AL2", "Telp", "Fax", "sUser", "sKota"}
        ' The sUser value joins the first three letters of the user stored on the note with the
        ' first three of the current user, both uppercased; for example "andi" and "budi" give
        ' "AND/BUD". The sKota value is the city, a comma, then the day, the month name from
        ' GetNamaBulan and the year.
        Dim v() = {AttributToko.sNama, _
                   AttributToko.sAlamat1,
                   AttributToko.sAlamat2 _
          , AttributToko.sTelp, _
          AttributToko.sFax, _
                  Microsoft.VisualBasic.Left(GetFieldValue("TPENGAJUANREFUNDBELIA", "NO_NOTA='" & Replace(txtNota.Text, "'", "''") & "'", "USER_NAME", "").ToString, 3).ToUpper() & "/" & Microsoft.VisualBasic.Left(sUserName, 3).ToUpper, AttributToko.sKota & " , " & Now.Day & " " & GetNamaBulan(Now.Month) & " " & Now.Year}
        ' The report is limited to rows whose NO_NOTA matches the current note, and bPrint is
        ' handed to the report call.
        ShowReportRibbon(Application.StartupPath & "\Report\FPengajuanRefundBeli.repx", "[NO_NOTA] = '" & sNota & "'", s, v, "Print Faktur Refund Pembelian", bPrint, False, "", "", Nothing, Nothing, eJTrans.PengajuanRefundBeli, txtNota.Text, False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)
        ' Clearing bPrint here means a True value set by SimpleButton2 applies to one report only.
        bPrint = False
        RefreshData(txtNota.Text)
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        panelMedia.Visible = False
        ' bPrint must be set before SimpleButton3 runs, because that handler passes it on and then
        ' clears it.
        bPrint = True
        SimpleButton5.Focus()
    End Sub

    '============================================================================================================================================================================
    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' sValues comes back in the query's column order (NAMA, KODE, AL1), so index 1 is the
        ' branch code.
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        ' SetLookUpGD is called on every branch change, before the name lookup.
        SetLookUpGD()
        ' The head-office code takes its name from MSYSTEM with no filter; any other code looks up
        ' NAMA in MCABANG, with quotes doubled so a code containing an apostrophe still forms
        ' valid SQL.
        If txtToko.Text = sTokoPusat Then
            txtNamaToko.Text = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString
        Else
            txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & Replace(txtToko.Text, "'", "''") & "'", "NAMA", "").ToString
        End If
    End Sub


    Private Sub repSN_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repSN.ButtonClick
        frmSN()
    End Sub
    ''' <summary>
    ''' The guards run in order: a set bDariFormKey, a disabled save button or a focused new-item
    ''' row each stop the dialog before any row data is read.
    ''' </summary>
    Private Sub frmSN()
        Try
            If bDariFormKey = True Then
                Exit Sub
            End If

            If cmdSimpan.Enabled = False Then
                Exit Sub
            End If

            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
            ' The focused row is stored in iLastRow before the dialog opens.
            iLastRow = GridView1.FocusedRowHandle
            Dim sTracking As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
            snNota = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NO_NOTA").ToString
            snKLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
            snKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
            snGD = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
            ' CDbl throws if HARGA is empty or null; the Catch below shows the message and no
            ' dialog opens.
            snHarga = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA"))
            Dim RECNUM As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString

            ' Both flags are cleared together once the guards have passed.
            If bDariForm = True Then
                bDariForm = False
                bDariFormKey = False
            End If


            ' Only rows with TRACKING "1" open the serial-number dialog; other rows just get grid
            ' focus back.
            If sTracking = "1" Then
                frmNewSN.Refresh()
                frmNewSN.sRecnuMBARANG = RECNUM
                frmNewSN.Text = "Serial Number - Pengajuan Refund Beli"
                frmNewSN.sn_Form = frmNewSN.sForm.TPENGAJUANREFUNDBELIC
                frmNewSN.lblNamaBarang.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
                frmNewSN.ShowDialog()
                frmNewSN = Nothing
            End If
            GridView1.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub repEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repEdit.ButtonClick
        frmEdit()
    End Sub

    ''' <summary>
    ''' Uses the same guard sequence as frmSN, then fills the shared edit record from the focused
    ''' row and opens the edit dialog modally.
    ''' </summary>
    Private Sub frmEdit()
        Try
            If bDariFormKey = True Then
                Exit Sub
            End If

            If cmdSimpan.Enabled = False Then
                Exit Sub
            End If

            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
            iLastRow = GridView1.FocusedRowHandle

            With frmEditTransaksi.sEdit
                frmEditTransaksi.sEditForm = frmEditTransaksi.sForm.TPENGAJUANREFUNDBELIB
                .FAKTUR = txtNota.Text
                .KLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
                .KODE = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
                .PERINCIAN = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
                .GUDANG = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
                .QTY = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY").ToString
                ' The fields are mapped crosswise: the record's HARGA gets the row's HARGA_LAMA,
                ' DISC gets the row's HARGA, and NILAI_DISC is always "0". This matches the TOTAL
                ' formula QTY*(HARGA_LAMA-HARGA) used by the timer.
                .HARGA = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA_LAMA").ToString
                .DISC = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA").ToString
                .NILAI_DISC = CStr(0)
                .TOTAL = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TOTAL").ToString
                .RECNUM = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
            End With

            If bDariForm = True Then
                bDariForm = False
                bDariFormKey = False
            End If

            frmEditTransaksi.ShowDialog()
            GridView1.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub repDelete_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
        DeleteGrid()
    End Sub

    Private Sub GridView1_ShownEditor(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView1.ShownEditor
        Dim view As Views.Base.BaseView = CType(sender, Views.Base.BaseView)
        ' A lookup editor opens its drop-down as soon as it appears, so the user can pick a value
        ' without an extra click.
        If TypeOf view.ActiveEditor Is LookUpEdit Then
            CType(view.ActiveEditor, LookUpEdit).ShowPopup()
        End If
    End Sub

    Private Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearch.KeyDown
        ' Enter moves focus into the grid and keeps the filter; Escape clears the filter, reloads
        ' all rows and hides the search panel.
        If e.KeyCode = Keys.Enter Then
            grdGrid.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            txtSearch.Text = ""
            RefreshGrid(txtNota.Text, "")
            panelSearch.Visible = False
        End If
    End Sub

    Private Sub PictureEdit2_Click(sender As Object, e As EventArgs) Handles PictureEdit2.Click
        txtSearch.Text = ""
        RefreshGrid(txtNota.Text, "")
        txtSearch.Focus()
    End Sub

    Private Sub PictureEdit1_Click(sender As Object, e As EventArgs) Handles PictureEdit1.Click
        panelSearch.Visible = False
        txtSearch.Text = ""
        RefreshGrid(txtNota.Text, "")
    End Sub

    Private Sub txtSearch_EditValueChanged(sender As Object, e As EventArgs) Handles txtSearch.EditValueChanged
        ' The typed text becomes a LIKE fragment on NAMA, with quotes doubled; empty text gives
        ' '%%', which matches every row with a non-null name.
        RefreshGrid(txtNota.Text, "AND NAMA LIKE '%" & Replace(txtSearch.Text, "'", "''") & "%'")
    End Sub

    Private Sub GridView1_RowCellClick(sender As Object, e As Views.Grid.RowCellClickEventArgs) Handles GridView1.RowCellClick
        iLastRow = GridView1.FocusedRowHandle
    End Sub

    Private Sub repEdit_KeyDown(sender As Object, e As KeyEventArgs) Handles repEdit.KeyDown
        ' In VB, = binds tighter than And, so this reads as Control held And the key is Enter,
        ' meaning Ctrl+Enter.
        If e.Control And e.KeyCode = Keys.Enter Then
            frmEdit()
        End If
    End Sub

    Private Sub repSN_KeyDown(sender As Object, e As KeyEventArgs) Handles repSN.KeyDown
        If e.Control And e.KeyCode = Keys.Enter Then
            frmSN()
        End If
    End Sub

    Private Sub repDelete_KeyDown(sender As Object, e As KeyEventArgs) Handles repDelete.KeyDown
        If e.Control And e.KeyCode = Keys.Enter Then
            ' This key path records the focused row itself before deleting.
            iLastRow = GridView1.FocusedRowHandle
            DeleteGrid()
        End If
    End Sub

    Private Sub rbTipe_SelectedIndexChanged(sender As Object, e As EventArgs) Handles rbTipe.SelectedIndexChanged

    End Sub

    Private Sub dTBELI_d_EditValueChanged(sender As Object, e As EventArgs) Handles dTBELI_d.EditValueChanged

    End Sub

    Private Sub dtTgl_EditValueChanged(sender As Object, e As EventArgs) Handles dtTgl.EditValueChanged

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' With no note loaded the timer does nothing. Otherwise it toggles the AutoRefresh
        ' indicator on each tick, so the indicator blinks.
        If txtNota.Text = "" Then Exit Sub
        If AutoRefresh.Visible = True Then
            AutoRefresh.Visible = False
        Else
            AutoRefresh.Visible = True
        End If

        Dim sKLP As String = ""
        Dim sKode As String = ""
        Dim jmlSN As Double = 0
        Dim nHarga As Double = 0
        Dim nTotal As Double = 0
        Dim sRecnum As String = ""

        ' Only tracked lines of the current note are checked, since only their quantity is driven
        ' by serial numbers.
        sSQL = "SELECT * FROM TPENGAJUANREFUNDBELIB WHERE NO_NOTA='" & Replace(txtNota.Text, "'", "''") & "' AND TRACKING=" & 1
        Dim ds As New DataSet
        ds = GetDataSet("TPENGAJUANREFUNDBELIB", sSQL)
        If ds.Tables("TPENGAJUANREFUNDBELIB").Rows.Count > 0 Then
            For i As Integer = 0 To ds.Tables("TPENGAJUANREFUNDBELIB").Rows.Count - 1
                sRecnum = ds.Tables("TPENGAJUANREFUNDBELIB").Rows(i)("RECNUM").ToString
                sKLP = ds.Tables("TPENGAJUANREFUNDBELIB").Rows(i)("KLP").ToString
                sKode = ds.Tables("TPENGAJUANREFUNDBELIB").Rows(i)("KODE").ToString

                ' Counts the SN entries stored for this note and this line's RECNUM.
                jmlSN = GetFieldCount("TPENGAJUANREFUNDBELIC", "NO_NOTA='" & Replace(txtNota.Text, "'", "''") & "' AND RECNUM_BARANG='" & Replace(sRecnum, "'", "''") & "'", "SN")
                nHarga = CDbl(ds.Tables("TPENGAJUANREFUNDBELIB").Rows(i)("HARGA")) * jmlSN
                ' When the stored QTY differs from the serial count, QTY and TOTAL are rewritten.
                ' For example, 3 serials with HARGA_LAMA 100000 and HARGA 90000 give QTY 3 and
                ' TOTAL 30000.
                If CDbl(ds.Tables("TPENGAJUANREFUNDBELIB").Rows(i)("QTY")) <> jmlSN Then
                    sSQL = "UPDATE TPENGAJUANREFUNDBELIB SET QTY=" & jmlSN & ",TOTAL=" & jmlSN & "*(HARGA_LAMA-HARGA) WHERE NO_NOTA='" & Replace(txtNota.Text, "'", "''") & "' AND RECNUM='" & Replace(sRecnum, "'", "''") & "'"
                    ExecuteSQL(sSQL)
                    ' The grid is reloaded, without the search filter, after each corrected line.
                    RefreshGrid(txtNota.Text, "")
                End If
            Next
        End If
    End Sub

    Private Sub cmdNext_Click(sender As Object, e As EventArgs) Handles cmdNext.Click
        ' Passing True asks for the next note and False for the previous one; an empty result
        ' leaves the current note loaded.
        Dim sNota As String = GetFakturFromNavigation(Trans.TPENGAJUANREFUNDBELIA, txtNota.Text, True)
        If sNota <> "" Then
            ' bDariNavigasi is True only while RefreshData runs for a navigation step.
            bDariNavigasi = True
            RefreshData(sNota)
            bDariNavigasi = False
        End If
    End Sub

    Private Sub cmdPrev_Click(sender As Object, e As EventArgs) Handles cmdPrev.Click
        Dim sNota As String = GetFakturFromNavigation(Trans.TPENGAJUANREFUNDBELIA, txtNota.Text, False)
        If sNota <> "" Then
            bDariNavigasi = True
            RefreshData(sNota)
            bDariNavigasi = False
        End If
    End Sub

    Private Sub SimpleButton12_Click(sender As Object, e As EventArgs) Handles SimpleButton12.Click
        frmSN()
    End Sub

    Private Sub SimpleButton11_Click(sender As Object, e As EventArgs) Handles SimpleButton11.Click
        frmEdit()
    End Sub

    Private Sub SimpleButton10_Click(sender As Object, e As EventArgs) Handles SimpleButton10.Click
        DeleteGrid()
    End Sub

    Private Sub GridView1_ShowingEditor(sender As Object, e As CancelEventArgs) Handles GridView1.ShowingEditor
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        ' QTY cannot be typed on tracked rows because the timer derives it from the serial count.
        If GridView1.FocusedColumn.FieldName = "QTY" Then
            Dim sTracking As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
            If sTracking = "1" Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub GridView1_CustomColumnDisplayText(sender As Object, e As Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Dim column As Columns.GridColumn = e.Column
        ' The ROW_NO column shows a 1-based number with a dot, so index 0 shows "1.". A negative
        ' source index shows the grid's row count instead.
        If column.Name = "ROW_NO" Then
            If e.ListSourceRowIndex >= 0 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString() & "."
            Else
                e.DisplayText = GridView1.RowCount.ToString() & "."
            End If
        End If
    End Sub

    Private Sub reLookNama_KeyPress(sender As Object, e As KeyPressEventArgs) Handles reLookNama.KeyPress
        ' Every keypress is swallowed, so this lookup cannot be filled by typing; values come only
        ' from its popup.
        e.Handled = True
    End Sub

End Class
