' Handles printing, branch lookup, serial-number and edit dialogs, row deletion, name search and
' record navigation for a sales refund request form whose detail rows sit in GridView1. Grid row
' buttons, their Ctrl+Enter shortcuts and the toolbar buttons all funnel into frmSN, frmEdit or
' DeleteGrid, which share the guard flags bDariFormKey, bDariForm and the focused-row memory
' iLastRow. Search text narrows RefreshGrid with an extra SQL clause on the item name. A timer
' recounts serial numbers for tracked rows and writes the count back as quantity and total
' whenever they disagree, which is why tracked quantities are locked in the grid.
Imports BELREVEX.CELLULAR
Imports System.Data
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports System.ComponentModel
Partial Public Class frmPengajuanRefundJual
    Inherits DevExpress.XtraEditors.XtraForm

    'Untuk Cetak

    Private Function EscapeSql(ByVal sText As String) As String
        ' A Nothing input returns an empty string, so callers can splice the result straight into
        ' SQL text.
        If sText Is Nothing Then Return ""
        ' Each single quote is doubled and each backslash doubled, so "it's" becomes "it''s"
        ' inside a quoted SQL literal.
        Return sText.Replace("\", "\\").Replace("'", "''")
    End Function

    '=========================================================
    'CETAK DATA
    '=========================================================
    Private Sub SimpleButton3_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton3.Click
        ' The note number is read before the panels switch and is used as the report's record
        ' filter.
        Dim sNota As String
        sNota = txtNota.Text
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()

        ' sParam and sValue pair up by position. The last entry is the city, " , ", the day, the
        ' month name from GetNamaBulan and the year, so day 5 of month 3 yields the city, " , 5 ",
        ' that month's name and the year.
        Dim sParam() As String = {"NamaPerusahaan", "AL1", "AL2", "Telp", "Fax", "sUser", "sKota"}
        ' The first three characters of the stored USER_NAME and of the current user name are used,
        ' or the whole name when it is shorter. For example, "kasir" and "admin" give "KAS/ADM".
        Dim sValue() As String = {AttributToko.sNama, AttributToko.sAlamat1, AttributToko.sAlamat2, AttributToko.sTelp, AttributToko.sFax, Microsoft.VisualBasic.Left(GetFieldValue("TPENGAJUANREFUNDJUALA", "NO_NOTA='" & EscapeSql(txtNota.Text) & "'", "USER_NAME", "").ToString, 3).ToUpper & "/" & Microsoft.VisualBasic.Left(ModulGlobal.sUserName, 3).ToUpper, AttributToko.sKota & " , " & Now.Day & " " & GetNamaBulan(Now.Month) & " " & Now.Year}
        ' bPrint is handed to the report viewer together with the refund transaction type and the
        ' note number, and the half continuous-form paper type.
        ShowReportRibbon(Application.StartupPath & "\Report\" & "FPengajuanRefundJual.repx", "[NO_NOTA] = '" & sNota & "'", sParam, sValue, "Print Faktur Refund Penjualan", bPrint, False, "", "", Nothing, Nothing, eJTrans.PengajuanRefundJual, txtNota.Text, False, 1, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
        ' The flag is cleared after each report call; SimpleButton2 is what sets it to True again.
        bPrint = False

        ' The record is reloaded after printing so the form shows the stored state of this note.
        RefreshData(txtNota.Text)
    End Sub
    Private Sub SimpleButton2_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton2.Click
        ' Hides the media panel, arms bPrint for the next report call and moves focus to
        ' SimpleButton5.
        panelMedia.Visible = False
        bPrint = True
        SimpleButton5.Focus()
    End Sub

    '=========================================================
    'CABANG
    '=========================================================
    Private Sub txtToko_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' The prompt lists the three MCABANG columns with their widths and visibility; on success
        ' the second returned value (KODE) becomes the branch code.
        Dim sSql As String = "SELECT NAMA,KODE,AL1 FROM MCABANG"
        Dim sField() As String = {"Nama", "Kode", "Alamat"}
        Dim iWidth() As Integer = {200, 100, 200}
        Dim bVisible() As Boolean = {1, 1, 1}
        Dim bReturn As Boolean = ShowPrompt("Prompt Cabang", sSql, "MCABANG", sField, False, {"NAMA"}, iWidth, bVisible, ModulGlobal.enumMaster.BUKAN_MASTER, eJTrans.Master, "", "")
        If bReturn = True Then
            txtToko.Text = sValues(1)
        End If
    End Sub
    ''' <summary>
    ''' Every change of the branch code first reloads the warehouse lookup, then fills the branch
    ''' name. The head-office code takes the company name from MSYSTEM with no filter, and any other
    ''' code takes NAMA from MCABANG by KODE.
    ''' </summary>
    Private Sub txtToko_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtToko.EditValueChanged
        SetLookUpGD()
        If txtToko.Text = ModulGlobal.sTokoPusat Then
            txtNamaToko.Text = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString
        Else
            txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & EscapeSql(txtToko.Text) & "'", "NAMA", "").ToString
        End If
    End Sub

    '=========================================================
    'SN
    '=========================================================
    Private Sub repSN_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repSN.ButtonClick
        frmSN()
    End Sub
    ''' <summary>
    ''' Does nothing while bDariFormKey is set, while saving is disabled, or on the grid's new-item
    ''' row. Otherwise it copies the focused row's note, group, code, warehouse and price into the
    ''' shared ModulGlobal sn fields before any dialog opens.
    ''' </summary>
    Private Sub frmSN()
        Try
            If bDariFormKey Then Exit Sub
            'cek 
            If cmdSimpan.Enabled = False Then Exit Sub
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
            Dim sTracking As String
            Dim sRecNumBarang As String

            iLastRow = GridView1.FocusedRowHandle

            sTracking = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
            sRecNumBarang = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
            ModulGlobal.snNota = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NO_NOTA").ToString
            ModulGlobal.snKLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
            ModulGlobal.snKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
            ModulGlobal.snGD = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
            ' CDbl fails on a null price. Any failure in this method ends it and its message is
            ' shown.
            ModulGlobal.snHarga = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA"))
            ' Both flags are cleared together once a row action actually starts.
            If bDariForm = True Then
                bDariForm = False : bDariFormKey = False
            End If
            ' Only rows whose TRACKING is "1" open the serial-number dialog; for other rows the
            ' method just returns focus to the grid.
            If sTracking = "1" Then
                With frmNewSN
                    .Refresh()
                    .sRecnuMBARANG = sRecNumBarang
                    .Text = "Serial Number - Pengajuan Refund Jual"
                    .sn_Form = frmNewSN.sForm.TPENGAJUANREFUNDJUALC
                    .lblNamaBarang.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
                    .ShowDialog()
                End With
                ' Setting the My.Forms default instance to Nothing makes the next access create a
                ' fresh dialog instead of reusing the closed one.
                My.Forms.frmNewSN = Nothing
            End If

            GridView1.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '================================================================================================================================================================
    'Rubah DATA
    '================================================================================================================================================================
    Private Sub repEdit_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repEdit.ButtonClick
        frmEdit()
    End Sub
    ''' <summary>
    ''' Uses the same guards as frmSN, then fills frmEditTransaksi.sEdit from the focused row and
    ''' opens it modally for the detail table.
    ''' </summary>
    Private Sub frmEdit()
        Try
            If bDariFormKey Then Exit Sub
            'cek 
            If cmdSimpan.Enabled = False Then Exit Sub
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
            iLastRow = GridView1.FocusedRowHandle

            With frmEditTransaksi.sEdit
                frmEditTransaksi.sEditForm = frmEditTransaksi.sForm.TPENGAJUANREFUNDJUALB
                .FAKTUR = txtNota.Text
                .KLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
                .KODE = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
                .PERINCIAN = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
                .GUDANG = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
                .QTY = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY").ToString
                ' The dialog's HARGA carries the row's HARGA_LAMA and its DISC carries the row's
                ' HARGA. This matches the timer's rule TOTAL = QTY*(HARGA_LAMA-HARGA), so QTY 2,
                ' HARGA_LAMA 100, HARGA 30 gives TOTAL 140.
                .HARGA = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA_LAMA").ToString
                .DISC = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA").ToString
                .NILAI_DISC = 0
                .TOTAL = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TOTAL").ToString
                .RECNUM = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString

                If bDariForm = True Then
                    bDariForm = False : bDariFormKey = False
                End If

                frmEditTransaksi.ShowDialog()
                GridView1.Focus()
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '================================================================================================================================================================
    'Hapus DATA
    '================================================================================================================================================================
    Private Sub repDelete_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
        DeleteGrid()
    End Sub

    ''' <summary>
    ''' Opens the popup as soon as a lookup editor is shown, so a single click lists its values;
    ''' other editor types are left alone.
    ''' </summary>
    Private Sub GridView1_ShownEditor(ByVal sender As Object, ByVal e As EventArgs) Handles GridView1.ShownEditor
        Dim view As DevExpress.XtraGrid.Views.Base.BaseView = CType(sender, DevExpress.XtraGrid.Views.Base.BaseView)
        Dim eInactive As DevExpress.XtraEditors.LookUpEdit = TryCast(view.ActiveEditor, DevExpress.XtraEditors.LookUpEdit)
        If eInactive Is Nothing Then Return
        eInactive.ShowPopup()
    End Sub

    ''' <summary>
    ''' Enter moves focus to the grid and keeps the current filter. Escape clears the text, reloads
    ''' the unfiltered rows and hides the search panel.
    ''' </summary>
    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            grdGrid.Focus()
        ElseIf e.KeyCode = System.Windows.Forms.Keys.Escape Then
            txtSearch.Text = ""
            RefreshGrid(txtNota.Text, "")
            panelSearch.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Clears the filter but leaves the search panel open with focus in the box, unlike
    ''' PictureEdit1, which also closes the panel.
    ''' </summary>
    Private Sub PictureEdit2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureEdit2.Click
        txtSearch.Text = ""
        RefreshGrid(txtNota.Text, "")
        txtSearch.Focus()
    End Sub
    Private Sub PictureEdit1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureEdit1.Click
        panelSearch.Visible = False
        txtSearch.Text = ""
        RefreshGrid(txtNota.Text, "")
    End Sub
    ''' <summary>
    ''' Each edit requeries the grid with an extra AND clause. Empty text gives LIKE '%%', which
    ''' matches every non-null name.
    ''' </summary>
    Private Sub txtSearch_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.EditValueChanged
        RefreshGrid(txtNota.Text, "AND NAMA LIKE '%" & EscapeSql(txtSearch.Text) & "%'")
    End Sub

    Private Sub GridView1_RowCellClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles GridView1.RowCellClick
        ' Remembers the clicked row so the row actions can return to it.
        iLastRow = GridView1.FocusedRowHandle
    End Sub


    Private Sub repEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles repEdit.KeyDown
        ' Ctrl+Enter inside the button editor triggers the same action as clicking it.
        If e.Control = True And e.KeyCode = System.Windows.Forms.Keys.Enter Then
            frmEdit()
        End If
    End Sub
    Private Sub repSN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles repSN.KeyDown
        If e.Control = True And e.KeyCode = System.Windows.Forms.Keys.Enter Then
            frmSN()
        End If
    End Sub
    Private Sub repDelete_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles repDelete.KeyDown
        If e.Control = True And e.KeyCode = System.Windows.Forms.Keys.Enter Then
            ' This keyboard path records the focused row before DeleteGrid, whereas
            ' repDelete_ButtonClick calls DeleteGrid directly.
            iLastRow = GridView1.FocusedRowHandle
            DeleteGrid()
        End If
    End Sub

    Private Sub dtTgl_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles dtTgl.EditValueChanged

    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        ' Nothing happens until a note number is loaded.
        If txtNota.Text = "" Then Exit Sub
        ' Toggling visibility on each tick makes the AutoRefresh indicator blink.
        If AutoRefresh.Visible = True Then AutoRefresh.Visible = False Else AutoRefresh.Visible = True
        'Jika Benar maka auto Refresh
        Dim sKLP As String = ""
        Dim sKode As String = ""
        Dim iHARGA_SN As Double = 0
        Dim iNewQty As Double = 0
        Dim iPOTONGANRETUR As Double = 0
        Dim sRecnumBarang As String = ""

        ' Only rows with serial tracking are rechecked; untracked rows keep whatever quantity was
        ' entered.
        sSQL = "SELECT * FROM TPENGAJUANREFUNDJUALB WHERE NO_NOTA='" & EscapeSql(txtNota.Text) & "' AND TRACKING=1"
        Dim ads As New DataSet
        ads = GetDataSet("TPENGAJUANREFUNDJUALB", sSQL)
        ' With no tracked rows the loop is skipped and nothing is written.
        If ads.Tables("TPENGAJUANREFUNDJUALB").Rows.Count > 0 Then
            For i As Integer = 0 To ads.Tables("TPENGAJUANREFUNDJUALB").Rows.Count - 1
                sRecnumBarang = ads.Tables("TPENGAJUANREFUNDJUALB").Rows(i).Item("RECNUM").ToString
                sKLP = ads.Tables("TPENGAJUANREFUNDJUALB").Rows(i).Item("KLP").ToString
                sKode = ads.Tables("TPENGAJUANREFUNDJUALB").Rows(i).Item("KODE").ToString

                'Periksa detail Barang
                'hitung jumlah SN saat ini
                iNewQty = GetFieldCount("TPENGAJUANREFUNDJUALC", "NO_NOTA='" & EscapeSql(txtNota.Text) & "' AND RECNUM_BARANG='" & EscapeSql(sRecnumBarang) & "'", "SN")
                'Kalikan dengan Qty Baru
                iHARGA_SN = CDbl(ads.Tables("TPENGAJUANREFUNDJUALB").Rows(i).Item("HARGA")) * iNewQty
                ' The quantity is replaced by the number of serials recorded in
                ' TPENGAJUANREFUNDJUALC for this note and RECNUM_BARANG. If QTY is 3 but two
                ' serials exist, QTY becomes 2 and the database computes TOTAL as
                ' 2*(HARGA_LAMA-HARGA).
                If CDbl(ads.Tables("TPENGAJUANREFUNDJUALB").Rows(i).Item("QTY")) <> iNewQty Then
                    sSQL = "UPDATE TPENGAJUANREFUNDJUALB SET QTY=" & iNewQty & ",TOTAL=" & iNewQty & "*(HARGA_LAMA-HARGA) WHERE NO_NOTA='" & EscapeSql(txtNota.Text) & "' AND RECNUM='" & EscapeSql(sRecnumBarang) & "'"
                    ExecuteSQL(sSQL)
                    ' The grid is reloaded after each corrected row, so the display follows the
                    ' database on every tick that changes something.
                    RefreshGrid(txtNota.Text, "")
                End If
            Next
        End If
    End Sub

    Private Sub cmdNext_Click(sender As System.Object, e As System.EventArgs) Handles cmdNext.Click
        ' True asks for the next note number and False (in cmdPrev) for the previous one; an empty
        ' result means there is no neighbour and nothing loads.
        Dim sNota As String = GetFakturFromNavigation(Trans.TPENGAJUANREFUNDJUALA, txtNota.Text, True)
        If sNota <> "" Then
            ' bDariNavigasi is True only for the duration of RefreshData, so the load can tell it
            ' was started by navigation.
            bDariNavigasi = True
            RefreshData(sNota)
            bDariNavigasi = False
        End If
    End Sub

    Private Sub cmdPrev_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrev.Click
        Dim sNota As String = GetFakturFromNavigation(Trans.TPENGAJUANREFUNDJUALA, txtNota.Text, False)
        If sNota <> "" Then
            bDariNavigasi = True
            RefreshData(sNota)
            bDariNavigasi = False
        End If
    End Sub

    Private Sub SimpleButton12_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton12.Click
        ' The toolbar buttons 12, 11 and 10 reach the same serial, edit and delete paths as the
        ' grid row buttons.
        frmSN()
    End Sub

    Private Sub SimpleButton11_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton11.Click
        frmEdit()
    End Sub

    Private Sub SimpleButton10_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton10.Click
        DeleteGrid()
    End Sub

    Private Sub GridView1_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles GridView1.ShowingEditor
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        ' QTY cannot be edited on tracked rows because the timer derives their quantity from the
        ' serial-number count.
        If GridView1.FocusedColumn.FieldName = "QTY" Then
            Dim sTracking As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
            If sTracking = "1" Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub GridView1_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Dim column As DevExpress.XtraGrid.Columns.GridColumn = e.Column
        ' Rows with a data-source index show that index plus one, so index 0 shows "1."; rows
        ' without one (negative index) show the view's current row count.
        If column.Name = "ROW_NO" Then
            If e.ListSourceRowIndex >= 0 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString() & "."
            Else
                e.DisplayText = GridView1.RowCount.ToString & "."
            End If
        End If
    End Sub

    Private Sub reLookNama_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles reLookNama.KeyPress
        ' Every key press is swallowed, so the name lookup can only be changed by choosing from
        ' its popup, not by typing.
        e.Handled = True
    End Sub

    Private Sub txtPelanggan_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles txtPelanggan.Layout

    End Sub
End Class
