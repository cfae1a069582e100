' Printing, branch lookup, grid search and editing, and record navigation for the potong nota
' form, all keyed on the note number in txtFaktur. Each print handler hides PanelCetak, shows
' panelMedia and builds matching field-name and value arrays: store header data, a user tag and a
' city-and-date line. It passes these to ShowReportRibbon with a filter on the current note, then
' reloads the note through RefreshData. The search handlers reload through RefreshGrid with an
' optional extra WHERE fragment. Grid handlers record the focused row in iLastRow before deleting
' or opening the spare-part dialog.
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports BELREVEX
Imports BELREVEX.CELLULAR

Partial Public Class frmPotongNota2Pelanggan
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Prints the refund report together with its list report. Before the report opens, it runs
    ''' sp_createSNREFUNDJUAL for the current note with the flag 'N'.
    ''' </summary>
    Private Sub SimpleButton4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SimpleButton4.Click
        Dim sFaktur As String

        sFaktur = txtFaktur.Text
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()

        Dim aKriteria As String = ""
        Dim aField() As String
        Dim aValue() As String

        ' ReDim with upper bound 6 gives seven slots, 0 to 6. Each aField name must stay at the
        ' same index as its aValue.
        ReDim aField(6)
        ReDim aValue(6)
        aField(0) = "NamaPerusahaan" : aValue(0) = AttributToko.sNama
        aField(1) = "AL1" : aValue(1) = AttributToko.sAlamat1
        aField(2) = "AL2" : aValue(2) = AttributToko.sAlamat2
        aField(3) = "Telp" : aValue(3) = AttributToko.sTelp
        aField(4) = "Fax" : aValue(4) = AttributToko.sFax
        ' The first three characters of the stored USER_NAME and of sUserName, or fewer when a
        ' name is shorter. For example "admin" and "budi" give "ADM/BUD".
        aField(5) = "sUser" : aValue(5) = Microsoft.VisualBasic.Left(GetFieldValue("TPOTONGNOTA2A", "NO_NOTA='" & Replace(Replace(txtFaktur.Text, "\", "\\"), "'", "''") & "'", "USER_NAME", "").ToString, 3).ToUpper & "/" & Microsoft.VisualBasic.Left(sUserName, 3).ToUpper
        ' Builds the city, then " , ", the day, the month name from GetNamaBulan and the year. For
        ' day 5 of month 3 the line is the city, " , 5 ", the name for month 3, then the year.
        aField(6) = "sKota" : aValue(6) = AttributToko.sKota & " , " & dtTgl.DateTime.Day & " " & GetNamaBulan(dtTgl.DateTime.Month) & " " & dtTgl.DateTime.Year
        Dim aFieldList() As String
        Dim aValueList() As String

        ' An upper bound of -1 gives zero-element arrays, so the list report gets empty parameter
        ' arrays rather than Nothing.
        ReDim aFieldList(-1)
        ReDim aValueList(-1)

        ' The note number is escaped by doubling backslashes first and then single quotes, so the
        ' stored procedure receives it as one string literal.
        ExecuteSQL("call sp_createSNREFUNDJUAL('" & Replace(Replace(txtFaktur.Text, "\", "\\"), "'", "''") & "','N')")
        ' Paper type is HalfContinousForm only when cboTipeKertas has index 0; any other
        ' selection, including none (-1), gives FullContinousForm.
        ShowReportRibbon(System.Windows.Forms.Application.StartupPath & "\Report\FRefundPenjualan.repx", "[NO_NOTA] = '" & sFaktur & "'", _
                         aField, aValue, "Print Faktur Refund Penjualan", bPrint, False, _
                         System.Windows.Forms.Application.StartupPath & "\Report\FRefundPenjualanList.repx", "[NO_NOTA] = '" & sFaktur & "'", aFieldList, aValueList, _
                         eJTrans.RefundPenjualan, txtFaktur.Text,
                         False, 1, If(cboTipeKertas.SelectedIndex = 0, eTipeKertas.HalfContinousForm, eTipeKertas.FullContinousForm))
        ' bPrint is cleared after the report call, so a later print starts from False unless
        ' something sets it again.
        bPrint = False

        RefreshData(txtFaktur.Text)
    End Sub

    ''' <summary>
    ''' Prints the same refund report as SimpleButton4 but runs no stored procedure. It passes empty
    ''' paths and Nothing instead of a second report.
    ''' </summary>
    Private Sub SimpleButton3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SimpleButton3.Click
        Dim sFaktur As String

        sFaktur = txtFaktur.Text
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()

        Dim aField() As String
        Dim aValue() As String

        ReDim aField(6)
        ReDim aValue(6)
        aField(0) = "NamaPerusahaan" : aValue(0) = AttributToko.sNama
        aField(1) = "AL1" : aValue(1) = AttributToko.sAlamat1
        aField(2) = "AL2" : aValue(2) = AttributToko.sAlamat2
        aField(3) = "Telp" : aValue(3) = AttributToko.sTelp
        aField(4) = "Fax" : aValue(4) = AttributToko.sFax
        aField(5) = "sUser" : aValue(5) = Microsoft.VisualBasic.Left(GetFieldValue("TPOTONGNOTA2A", "NO_NOTA='" & Replace(Replace(txtFaktur.Text, "\", "\\"), "'", "''") & "'", "USER_NAME", "").ToString, 3).ToUpper & "/" & Microsoft.VisualBasic.Left(sUserName, 3).ToUpper
        aField(6) = "sKota" : aValue(6) = AttributToko.sKota & " , " & dtTgl.DateTime.Day & " " & GetNamaBulan(dtTgl.DateTime.Month) & " " & dtTgl.DateTime.Year

        ShowReportRibbon(System.Windows.Forms.Application.StartupPath & "\Report\FRefundPenjualan.repx", "[NO_NOTA] = '" & sFaktur & "'", _
                         aField, aValue, "Print Faktur Refund Penjualan", bPrint, False, _
                         "", "", Nothing, Nothing, eJTrans.RefundPenjualan, txtFaktur.Text,
                         False, 1, If(cboTipeKertas.SelectedIndex = 0, eTipeKertas.HalfContinousForm, eTipeKertas.FullContinousForm))
        bPrint = False

        RefreshData(txtFaktur.Text)
    End Sub

    ''' <summary>
    ''' Prints the potong nota report filtered on NO_FAKTUR rather than NO_NOTA. It passes True,
    ''' True in place of bPrint and False, and leaves bPrint unchanged.
    ''' </summary>
    Private Sub SimpleButton2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SimpleButton2.Click
        Dim sFaktur As String

        sFaktur = txtFaktur.Text
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()

        Dim aField() As String
        Dim aValue() As String

        ' Eight slots here, because a title from MSYSTEM field JF7 takes index 0 and every other
        ' field moves up by one.
        ReDim aField(7)
        ReDim aValue(7)
        aField(0) = "lblJudul" : aValue(0) = GetFieldValue("MSYSTEM", "", "JF7", "").ToString
        aField(1) = "NamaPerusahaan" : aValue(1) = AttributToko.sNama
        aField(2) = "AL1" : aValue(2) = AttributToko.sAlamat1
        aField(3) = "AL2" : aValue(3) = AttributToko.sAlamat2
        aField(4) = "Telp" : aValue(4) = AttributToko.sTelp
        aField(5) = "Fax" : aValue(5) = AttributToko.sFax
        ' Takes the user prefix as in the refund reports, but looks the note up by NO_FAKTUR.
        aField(6) = "sUser" : aValue(6) = Microsoft.VisualBasic.Left(GetFieldValue("TPOTONGNOTA2A", "NO_FAKTUR='" & Replace(Replace(txtFaktur.Text, "\", "\\"), "'", "''") & "'", "USER_NAME", "").ToString, 3).ToUpper & "/" & Microsoft.VisualBasic.Left(sUserName, 3).ToUpper
        aField(7) = "sKota" : aValue(7) = AttributToko.sKota & " , " & dtTgl.DateTime.Day & " " & GetNamaBulan(dtTgl.DateTime.Month) & " " & dtTgl.DateTime.Year
        ShowReportRibbon(System.Windows.Forms.Application.StartupPath & "\Report\FPotongNota2.repx", "[NO_FAKTUR] = '" & sFaktur & "'", _
                         aField, aValue, "Print Faktur Potong Nota Service Pelanggan", True, True, _
                         "", "", Nothing, Nothing, eJTrans.PotongNota2, txtFaktur.Text,
                         False, 1, If(cboTipeKertas.SelectedIndex = 0, eTipeKertas.HalfContinousForm, eTipeKertas.FullContinousForm))

        RefreshData(txtFaktur.Text)
    End Sub

    ''' <summary>
    ''' Lets the user pick a branch from MCABANG. On confirmation, sValues(1) is the second selected
    ''' column, KODE, given the order NAMA, KODE, AL1.
    ''' </summary>
    Private Sub txtToko_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        Dim aHead() As String = {"Nama", "Kode", "Alamat"}
        Dim aWidth() As Integer = {200, 100, 200}
        Dim aVisible() As Boolean = {True, True, True}
        Dim aField() As String = {"NAMA"}
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", aHead, False, aField, aWidth, aVisible, enumMaster.BUKAN_MASTER, eJTrans.Master) Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Runs SetLookUpGD on every change of the branch code, then fills the branch name. An unknown
    ''' code gives the "" default.
    ''' </summary>
    Private Sub txtToko_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtToko.EditValueChanged
        SetLookUpGD()

        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & Replace(Replace(txtToko.Text, "\", "\\"), "'", "''") & "'", "NAMA", "").ToString
    End Sub

    Private Sub repDelete_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
        DeleteGrid()
    End Sub

    ''' <summary>
    ''' Opens a lookup editor's dropdown as soon as the editor is shown, so the user sees the list
    ''' without a second click.
    ''' </summary>
    Private Sub GridView1_ShownEditor(ByVal sender As Object, ByVal e As EventArgs) Handles GridView1.ShownEditor
        Dim view As DevExpress.XtraGrid.Views.Base.BaseView = CType(sender, DevExpress.XtraGrid.Views.Base.BaseView)
        If (TypeOf view.ActiveEditor Is LookUpEdit) Then
            CType(view.ActiveEditor, LookUpEdit).ShowPopup()
        End If
    End Sub

    ''' <summary>
    ''' Enter leaves the search box for the grid and keeps the filter. Escape clears the box,
    ''' reloads the grid unfiltered and hides the search panel.
    ''' </summary>
    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Enter Then
            grdGrid.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            ' When the box held text, clearing it also raises txtSearch_EditValueChanged, which
            ' reloads with an empty LIKE pattern before the unfiltered reload below runs.
            txtSearch.Text = ""
            RefreshGrid(txtFaktur.Text, "")

            panelSearch.Visible = False
        End If
    End Sub

    Private Sub PictureEdit2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureEdit2.Click
        txtSearch.Text = ""
        RefreshGrid(txtFaktur.Text, "")
        txtSearch.Focus()
    End Sub

    Private Sub PictureEdit1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureEdit1.Click
        panelSearch.Visible = False
        txtSearch.Text = ""
        RefreshGrid(txtFaktur.Text, "")
    End Sub

    Private Sub txtSearch_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.EditValueChanged
        ' Filters the grid to a substring of NAMA. Typing O'Neil yields "AND NAMA LIKE
        ' '%O''Neil%'", and any backslash is doubled before the quotes are.
        RefreshGrid(txtFaktur.Text, "AND NAMA LIKE '%" & Replace(Replace(txtSearch.Text, "\", "\\"), "'", "''") & "%'")
    End Sub

    Private Sub GridView1_RowCellClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles GridView1.RowCellClick
        ' Records the clicked row so later handlers know which row the user last selected.
        iLastRow = GridView1.FocusedRowHandle
    End Sub

    Private Sub repDelete_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles repDelete.KeyDown
        ' In VB, = binds tighter than And, so this matches Ctrl together with Enter. The row is
        ' recorded first, as in the click handler.
        If e.Control And e.KeyCode = Keys.Enter Then
            iLastRow = GridView1.FocusedRowHandle
            DeleteGrid()
        End If
    End Sub

    Private Sub dtTgl_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtTgl.EditValueChanged
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
    End Sub

    ''' <summary>
    ''' GetFakturFromNavigation returns "" when there is no next note, and then nothing is reloaded.
    ''' bDariNavigasi is True only for the duration of RefreshData.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        Dim sNext As String
        sNext = GetFakturFromNavigation(Trans.TPOTONGNOTA2A, txtFaktur.Text, True)
        If sNext <> "" Then
            bDariNavigasi = True
            RefreshData(sNext)
            bDariNavigasi = False
        End If
    End Sub

    ''' <summary>
    ''' Mirrors cmdNext_Click with False, moving to the previous note.
    ''' </summary>
    Private Sub cmdPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrev.Click
        Dim sPrev As String
        sPrev = GetFakturFromNavigation(Trans.TPOTONGNOTA2A, txtFaktur.Text, False)
        If sPrev <> "" Then
            bDariNavigasi = True
            RefreshData(sPrev)
            bDariNavigasi = False
        End If
    End Sub

    Private Sub SimpleButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton10.Click
        DeleteGrid()
    End Sub

    Private Sub GridView1_ShowingEditor(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles GridView1.ShowingEditor
        ' The new-item row is skipped before any cell is read, because it has no stored values
        ' yet.
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub

        ' QTY cannot be edited on rows whose TRACKING value is "1". All other columns, and rows
        ' with other TRACKING values, stay editable.
        If GridView1.FocusedColumn.FieldName = "QTY" Then
            If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub GridView1_CustomColumnDisplayText(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Dim column As DevExpress.XtraGrid.Columns.GridColumn = e.Column
        ' Numbers rows from the data-source index, so index 0 shows "1.". A negative index shows
        ' the current row count instead.
        If column.Name = "ROW_NO" Then
            If e.ListSourceRowIndex >= 0 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
            Else
                e.DisplayText = GridView1.RowCount.ToString & "."
            End If
        End If
    End Sub

    Private Sub reLookNama_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles reLookNama.KeyPress
        ' Swallows every typed character, so the lookup can only be changed by picking from its
        ' list.
        e.Handled = True
    End Sub


    ''' <summary>
    ''' Opens the price editor only while saving is enabled and not on the new-item row. It passes
    ''' ID "4", the row's SN, NAMA and RECNUM, and NILAI_RETUR as the single price, and hides the
    ''' second price field.
    ''' </summary>
    Private Sub repEditHarga_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repEditHarga.ButtonClick
        If Not cmdSimpan.Enabled Then Exit Sub
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        With frmEditHargaReturService
            .txtID.Text = "4"
            .txtTransaksi.Text = "Potong Nota Pelanggan"
            .txtFaktur.Text = txtFaktur.Text
            .txtIMEIRetur.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "SN").ToString
            .txtNamaBarang.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
            .txtRecnum.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
            .txtHarga1.Value = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NILAI_RETUR"))
            .lblHarga1.Text = "Nilai"
            .lblHarga2.Visible = False
            .lblTitik2.Visible = False
            .txtHarga2.Visible = False
            .ShowDialog()
        End With
    End Sub

    Private Sub repSP_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repSP.ButtonClick
        frmSP()
    End Sub

    ''' <summary>
    ''' Opens the spare-part dialog for the focused row, passing TPOTONGNOTA2 and the row's RECNUM
    ''' so the dialog can identify the detail record.
    ''' </summary>
    Private Sub frmSP()
        ' Any exception, including one from the dialog, is shown to the user, and focus then does
        ' not return to the grid.
        Try
            ' The guards run in order: the bDariFormKey flag, then save enabled, then not the
            ' new-item row. The first one that fails ends the call silently.
            If bDariFormKey = True Then Exit Sub

            If Not cmdSimpan.Enabled Then Exit Sub
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
            ' iLastRow is set only after every guard passes, so a skipped call leaves the previous
            ' value.
            iLastRow = GridView1.FocusedRowHandle

            Dim sKlp As String
            Dim sKode As String
            Dim sGd As String
            Dim sRecnum As String

            sKlp = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
            sKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
            sGd = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
            sRecnum = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString

            With frmInputSparePart
                .txtFaktur.Text = txtFaktur.Text
                .txtImeiGanti.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "SN").ToString
                .txtNamaBarangGanti.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
                .txtTable.Text = "TPOTONGNOTA2"
                .txtRecnum.Text = sRecnum
                .ShowDialog()
            End With
            ' Returns focus to the grid after the modal dialog closes.
            GridView1.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)

        End Try
    End Sub

End Class
