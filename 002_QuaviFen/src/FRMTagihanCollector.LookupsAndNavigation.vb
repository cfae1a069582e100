' Provides the lookup, navigation and print handlers for the collector billing form. Each lookup
' calls ShowPrompt with a query, reads the picked row back from the shared sValues array by column
' position, and writes it into a header editor or a cell of GridView1. Writing a code into an
' editor raises its EditValueChanged handler, which looks up and shows the matching name.
' Grid-cell writes are wrapped in the shared bPromptGrid flag, and detail edits go through the
' modal frmTagihanInput after the header is saved and sRecordNumber is set. Previous and next
' navigation, and both print buttons, end by reloading the form through RefreshData.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors
Imports BELREVEX.CELLULAR

Imports BELREVEX.View
Imports DevExpress.Utils

Imports DevExpress.XtraTreeList
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting.Drawing
Imports DevExpress.XtraPrinting.Export
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports MySql.Data.MySqlClient

Partial Public Class frmTagihanCollector
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Lists the focused row's supplier invoices that still have a balance, then copies the chosen
    ''' invoice into the focused grid row. Payment rows from TTAGIHANB are left-joined to TBELIA,
    ''' grouped per invoice, and the remainder is worked out. For example, NETTO 1,000,000, summed
    ''' DISC 50,000, summed BAYAR 600,000 and summed BIAYA 10,000 give SISA 360,000. Invoices with
    ''' SISA of zero or less are filtered out.
    ''' </summary>
    Private Sub PromptFaktur()
        sSQL = "SELECT *,(TB1.NETTO - TB1.DISC) - TB1.BAYAR + TB1.BIAYA AS SISA FROM (" & vbCrLf
        sSQL += "SELECT TBA.NO_FAKTUR,TBA.NETTO,SUM(TBA.DISC) AS DISC,SUM(BAYAR) AS BAYAR,SUM(BIAYA) AS BIAYA FROM (" & vbCrLf
        ' IFNULL turns invoices with no payment rows into zeros, so they still appear with their
        ' full NETTO. The TOKO condition is only added when bAdaToko is set. Both values are
        ' escaped before being placed in the SQL.
        sSQL += "SELECT A.NO_FAKTUR,A.NETTO,IFNULL(B.DISC,0) AS DISC,IFNULL(B.BAYAR,0) AS BAYAR,IFNULL(B.BIAYA,0) AS BIAYA FROM TBELIA A LEFT JOIN TTAGIHANB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bAdaToko = False, "", "A.TOKO='" & MySqlHelper.EscapeString(sToko) & "' AND") & " A.SUPP='" & MySqlHelper.EscapeString(Convert.ToString(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns.Item("SUPP")))) & "'" & vbCrLf
        ' NETTO is a grouping column rather than a sum, so an invoice with several payment rows
        ' keeps its NETTO counted once.
        sSQL += ") TBA GROUP BY TBA.NO_FAKTUR,TBA.NETTO" & vbCrLf
        sSQL += ") TB1 WHERE ((TB1.NETTO - TB1.DISC) - TB1.BAYAR + TB1.BIAYA) > 0" & vbCrLf

        ' The sValues indexes follow the SELECT * column order: NO_FAKTUR, NETTO, DISC, BAYAR,
        ' BIAYA, SISA. Index 1 is therefore NETTO, not the remaining SISA.
        If ShowPrompt("Prompt Faktur", sSQL, "TBELIA", New String() {"No. Faktur", "Saldo Hutang", "Potongan", "Pembayaran", "Biaya", "Sisa"}, False, New String() {"NO_FAKTUR"}, New Integer() {150, 100, 100, 100, 100, 100}, New Boolean() {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            bPromptGrid = True
            ' On the new-item row, AddNewRow turns it into a real row before the cells are filled.
            ' UpdateCurrentRow then commits it. An existing row is edited in place, and no commit
            ' is made here.
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then
                bPromptGrid = True
                GridView1.AddNewRow()
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns.Item("NO_FAKTUR"), sValues(0))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns.Item("SALDO"), sValues(1))
                ' Discount, payment and cost start at zero for a freshly picked invoice, and the
                ' user fills them in afterwards.
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns.Item("DISC"), 0)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns.Item("BAYAR"), 0)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns.Item("BIAYA"), 0)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns.Item("TOTAL"), "0")
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns.Item("NO_FAKTUR"), txtVoucher.Text)
                bPromptGrid = True
                GridView1.UpdateCurrentRow()
            Else
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns.Item("NO_FAKTUR"), sValues(0))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns.Item("SALDO"), sValues(1))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns.Item("DISC"), 0)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns.Item("BAYAR"), 0)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns.Item("BIAYA"), 0)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns.Item("TOTAL"), "0")
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns.Item("NO_FAKTUR"), txtVoucher.Text)
            End If
            ' Focus is moved back to the invoice column before bPromptGrid is lowered, so the flag
            ' is still raised while focus changes.
            GridView1.FocusedColumn = GridView1.Columns.Item("NO_FAKTUR")
            bPromptGrid = False
        End If
    End Sub

    ''' <summary>
    ''' Picks a supplier from MSUPPLIER and writes it into the focused grid row. Index 1 (KODE) goes
    ''' to SUPP and index 0 (NAMA) goes to NAMA, matching the query's column order. New-item rows
    ''' are handled the same way as in PromptFaktur.
    ''' </summary>
    Private Sub PromptSupp()
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            bPromptGrid = True
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then
                bPromptGrid = True
                GridView1.AddNewRow()
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns.Item("SUPP"), sValues(1))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns.Item("NAMA"), sValues(0))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns.Item("NO_FAKTUR"), txtVoucher.Text)
                bPromptGrid = True
                GridView1.UpdateCurrentRow()
            Else
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns.Item("SUPP"), sValues(1))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns.Item("NAMA"), sValues(0))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns.Item("NO_FAKTUR"), txtVoucher.Text)
            End If
            GridView1.FocusedColumn = GridView1.Columns.Item("NAMA")
            bPromptGrid = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the detail entry dialog modally, then returns keyboard focus to the grid once it
    ''' closes.
    ''' </summary>
    Private Sub reLookFaktur_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
        frmTagihanInput.ShowDialog()
        grdGrid.Focus()
    End Sub

    ''' <summary>
    ''' Both F1 and Enter open the dialog. Focus goes back to the grid after any key, whether or not
    ''' the dialog was shown.
    ''' </summary>
    Private Sub reLookFaktur_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.F1 Then
            frmTagihanInput.ShowDialog()
        ElseIf e.KeyCode = Keys.Enter Then
            frmTagihanInput.ShowDialog()
        End If
        grdGrid.Focus()
    End Sub

    ''' <summary>
    ''' Before a detail can be edited, the header must exist. If no TTAGIHANA row has the current
    ''' voucher number, the form is validated and saved first, and the handler stops if validation
    ''' fails.
    ''' </summary>
    Private Sub repLookSupp_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
        If bValidFieldValue("TTAGIHANA", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtVoucher.Text) & "'") = False Then
            If Me.DataIsValid = False Then Exit Sub
            Call SimpanData()
        End If

        ' sRecordNumber tells the dialog which detail row to work on. It is empty for the new-item
        ' row, which has no RECNUM yet, and holds the focused row's RECNUM otherwise.
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then
            sRecordNumber = ""
        Else
            sRecordNumber = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
        End If
        frmTagihanInput.ShowDialog()
        grdGrid.Focus()
    End Sub

    ''' <summary>
    ''' Unlike the button version, the F1 path does not save the header before opening the dialog.
    ''' </summary>
    Private Sub repLookSupp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.F1 Then
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then
                sRecordNumber = ""
            Else
                sRecordNumber = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
            End If
            frmTagihanInput.ShowDialog()
            grdGrid.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Shows the billing receipt report for the current voucher, passing False as the sixth
    ''' ShowReportRibbon argument where SimpleButton2 passes True. bPrint is cleared before the
    ''' report here, but after it in SimpleButton2.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        bPrint = False
        Dim sNoBukti As String = txtVoucher.Text
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()
        Dim sNamaField() As String = New String() {"NamaPerusahaan"}
        ' This sValues is a local array that hides the shared one, so the prompt results stay
        ' untouched. It fills the report parameter NamaPerusahaan with the company name from
        ' MSYSTEM.
        Dim sValues() As String = New String() {GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN").ToString}
        ' Single quotes are doubled for the report filter syntax. For example, voucher A'1 becomes
        ' [NO_FAKTUR] = 'A''1'.
        ShowReportRibbon(Application.StartupPath & "\Report\FTagihan.repx", "[NO_FAKTUR] = '" & sNoBukti.Replace("'", "''") & "'", sNamaField, sValues, "Print Tanda Terima Tagihan", False, True, , , Nothing, Nothing, , , False, 1, ModulGlobal.eTipeKertas.HalfContinousForm)
        ' The voucher is reloaded after the report closes, so the form shows current data.
        RefreshData(txtVoucher.Text)
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Dim sNoBukti As String = txtVoucher.Text
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()
        Dim sNamaField() As String = New String() {"NamaPerusahaan"}
        Dim sValues() As String = New String() {GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN").ToString}
        ShowReportRibbon(Application.StartupPath & "\Report\FTagihan.repx", "[NO_FAKTUR] = '" & sNoBukti.Replace("'", "''") & "'", sNamaField, sValues, "Print Tanda Terima Tagihan", True, True, , , Nothing, Nothing, , , False, 1, ModulGlobal.eTipeKertas.HalfContinousForm)
        bPrint = False
        RefreshData(txtVoucher.Text)
    End Sub

    ''' <summary>
    ''' Index 1 of the MCABANG prompt is KODE. Setting txtToko.Text fires txtToko_EditValueChanged,
    ''' which fills in the branch name.
    ''' </summary>
    Private Sub txtToko_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master) = True Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    Private Sub txtToko_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtToko.EditValueChanged
        ' Runs on every change, including typing, so the name tracks the code as it is entered.
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & MySqlHelper.EscapeString(txtToko.Text) & "'", "NAMA").ToString
    End Sub

    Private Sub repDelete_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
        DeleteGrid()
    End Sub

    ''' <summary>
    ''' GetFakturFromNavigation is given True here and False in cmdPrev_Click to choose the
    ''' direction from the current voucher. An empty result means there is no further voucher, and
    ''' the form is then left as it is.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        Dim sFaktur As String = GetFakturFromNavigation(Trans.TTAGIHANA, txtVoucher.Text, True)
        If sFaktur <> "" Then
            ' bDariNavigasi is raised only while RefreshData runs, so code reached from that
            ' reload can tell a navigation load from other loads.
            bDariNavigasi = True
            RefreshData(sFaktur)
            bDariNavigasi = False
        End If
    End Sub

    Private Sub cmdPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrev.Click
        Dim sFaktur As String = GetFakturFromNavigation(Trans.TTAGIHANA, txtVoucher.Text, False)
        If sFaktur <> "" Then
            bDariNavigasi = True
            RefreshData(sFaktur)
            bDariNavigasi = False
        End If
    End Sub

    ''' <summary>
    ''' Fills the ROW_NO column with a running number taken from the row's position in the data
    ''' source. For example, list index 0 shows "1." and index 4 shows "5.".
    ''' </summary>
    Private Sub GridView1_CustomColumnDisplayText(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Dim column As GridColumn = e.Column
        If column.Name = "ROW_NO" Then
            If e.ListSourceRowIndex >= 0 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
            Else
                e.DisplayText = GridView1.RowCount.ToString & "."
            End If
        End If
    End Sub

    ''' <summary>
    ''' On Enter, an empty code or one not found in MSALESMAN opens the lookup. A valid code moves
    ''' on to the collector field. VB's Or evaluates both sides, so the database check runs even for
    ''' empty text. F1 always opens the lookup, and Escape cancels through Batal.
    ''' </summary>
    Private Sub txtUser_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtUser.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtUser.Text = "" Or bValidFieldValue("MSALESMAN", "KODE='" & MySqlHelper.EscapeString(txtUser.Text) & "'") = False Then
                ' Index 1 of this prompt is KODE. Writing it to txtUser.Text triggers
                ' txtUser_EditValueChanged to show the name.
                If ShowPrompt("Prompt Finance", "SELECT NAMA,KODE FROM MSALESMAN", "MSALESMAN", New String() {"Nama", "Kode"}, True, New String() {}, New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master) = True Then txtUser.Text = sValues(1)
            Else
                txtCollector.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Finance", "SELECT NAMA,KODE FROM MSALESMAN", "MSALESMAN", New String() {"Nama", "Kode"}, True, New String() {}, New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master) = True Then txtUser.Text = sValues(1)
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtUser_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtUser.ButtonClick
        If ShowPrompt("Prompt Finance", "SELECT NAMA,KODE FROM MSALESMAN", "MSALESMAN", New String() {"Nama", "Kode"}, True, New String() {}, New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master) = True Then txtUser.Text = sValues(1)
    End Sub

    Private Sub txtUser_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUser.EditValueChanged
        ' Shows the name for whatever code is in txtUser.
        txtNamaUser.Text = GetFieldValue("MSALESMAN", "KODE='" & MySqlHelper.EscapeString(txtUser.Text) & "'", "NAMA").ToString
    End Sub

    ''' <summary>
    ''' Follows the same pattern as txtUser_KeyDown, with the same MSALESMAN table, but a valid code
    ''' moves focus on to txtWilayah.
    ''' </summary>
    Private Sub txtCollector_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCollector.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtCollector.Text = "" Or bValidFieldValue("MSALESMAN", "KODE='" & MySqlHelper.EscapeString(txtCollector.Text) & "'") = False Then
                If ShowPrompt("Prompt Collector", "SELECT NAMA,KODE FROM MSALESMAN", "MSALESMAN", New String() {"Nama", "Kode"}, True, New String() {}, New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master) = True Then txtCollector.Text = sValues(1)
            Else
                txtWilayah.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Collector", "SELECT NAMA,KODE FROM MSALESMAN", "MSALESMAN", New String() {"Nama", "Kode"}, True, New String() {}, New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master) = True Then txtCollector.Text = sValues(1)
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtCollector_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtCollector.ButtonClick
        If ShowPrompt("Prompt Collector", "SELECT NAMA,KODE FROM MSALESMAN", "MSALESMAN", New String() {"Nama", "Kode"}, True, New String() {}, New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master) = True Then txtCollector.Text = sValues(1)
    End Sub

    Private Sub txtCollector_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCollector.EditValueChanged
        ' Shows the collector name for the current code.
        txtNamaCollector.Text = GetFieldValue("MSALESMAN", "KODE='" & MySqlHelper.EscapeString(txtCollector.Text) & "'", "NAMA").ToString
    End Sub

    ''' <summary>
    ''' This is the last header field. On Enter with a valid group code, the header is validated,
    ''' saved and the grid reloaded, and entry then moves into the detail grid. An empty or unknown
    ''' code opens the group lookup instead.
    ''' </summary>
    Private Sub txtWilayah_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtWilayah.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtWilayah.Text = "" Or bValidFieldValue("MKLPPELANGGAN", "KODE='" & MySqlHelper.EscapeString(txtWilayah.Text) & "'") = False Then
                ' The prompt indents each group name three spaces per level above SUB_INDEX 2, so
                ' the list reads as a tree. A SUB_INDEX outside 2 to 7 matches no CASE branch and
                ' gives a NULL name. The Index column has width 0 and is flagged False in the
                ' visibility array.
                If ShowPrompt("Prompt Kelompok Pelanggan", "SELECT CASE WHEN SUB_INDEX=2 THEN NAMA " &
                                 "WHEN SUB_INDEX=3 THEN CONCAT('   ',NAMA) " &
                                 "WHEN SUB_INDEX=4 THEN CONCAT('      ',NAMA) " &
                                 "WHEN SUB_INDEX=5 THEN CONCAT('         ',NAMA) " &
                                 "WHEN SUB_INDEX=6 THEN CONCAT('            ',NAMA) " &
                                 "WHEN SUB_INDEX=7 THEN CONCAT('               ',NAMA) END AS NAMA,INISIAL,KODE AS KODE2,SUB_INDEX " &
                                 "FROM MKLPPELANGGAN", "MKLPPELANGGAN", New String() {"Kelompok Pelanggan", "Inisial", "Kode", "Index"}, False, New String() {"INISIAL", "SUB_INDEX"}, New Integer() {200, 50, 100, 0}, New Boolean() {True, True, True, False}, enumMaster.BUKAN_MASTER, eJTrans.Master) = True Then txtWilayah.Text = sValues(2)
            Else
                ' If validation fails, nothing is saved and focus stays put.
                If Me.DataIsValid = False Then Exit Sub
                Me.SimpanData()
                RefreshGrid(txtVoucher.Text)
                GridView1.RefreshData()
                grdGrid.Focus()
                ' Focus lands on the second visible column, index 1, rather than the first.
                GridView1.FocusedColumn = GridView1.VisibleColumns(1)
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Pelanggan", "SELECT CASE WHEN SUB_INDEX=2 THEN NAMA " &
                             "WHEN SUB_INDEX=3 THEN CONCAT('   ',NAMA) " &
                             "WHEN SUB_INDEX=4 THEN CONCAT('      ',NAMA) " &
                             "WHEN SUB_INDEX=5 THEN CONCAT('         ',NAMA) " &
                             "WHEN SUB_INDEX=6 THEN CONCAT('            ',NAMA) " &
                             "WHEN SUB_INDEX=7 THEN CONCAT('               ',NAMA) END AS NAMA,INISIAL,KODE AS KODE2,SUB_INDEX " &
                             "FROM MKLPPELANGGAN", "MKLPPELANGGAN", New String() {"Kelompok Pelanggan", "Inisial", "Kode", "Index"}, False, New String() {"INISIAL", "SUB_INDEX"}, New Integer() {200, 50, 100, 0}, New Boolean() {True, True, True, False}, enumMaster.BUKAN_MASTER, eJTrans.Master) = True Then txtWilayah.Text = sValues(2)
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtWilayah_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtWilayah.ButtonClick
        ' Uses the same group lookup as the F1 path in txtWilayah_KeyDown.
        If ShowPrompt("Prompt Kelompok Pelanggan", "SELECT CASE WHEN SUB_INDEX=2 THEN NAMA " &
                         "WHEN SUB_INDEX=3 THEN CONCAT('   ',NAMA) " &
                         "WHEN SUB_INDEX=4 THEN CONCAT('      ',NAMA) " &
                         "WHEN SUB_INDEX=5 THEN CONCAT('         ',NAMA) " &
                         "WHEN SUB_INDEX=6 THEN CONCAT('            ',NAMA) " &
                         "WHEN SUB_INDEX=7 THEN CONCAT('               ',NAMA) END AS NAMA,INISIAL,KODE AS KODE2,SUB_INDEX " &
                         "FROM MKLPPELANGGAN", "MKLPPELANGGAN", New String() {"Kelompok Pelanggan", "Inisial", "Kode", "Index"}, False, New String() {"INISIAL", "SUB_INDEX"}, New Integer() {200, 50, 100, 0}, New Boolean() {True, True, True, False}, enumMaster.BUKAN_MASTER, eJTrans.Master) = True Then txtWilayah.Text = sValues(2)
    End Sub

    Private Sub txtWilayah_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWilayah.EditValueChanged
        ' Shows the group name from MKLPPELANGGAN for the current code.
        txtNamaWilayah.Text = GetFieldValue("MKLPPELANGGAN", "KODE='" & MySqlHelper.EscapeString(txtWilayah.Text) & "'", "NAMA").ToString
    End Sub

    ''' <summary>
    ''' Both delete handlers route to DeleteGrid, so the clicked and button-pressed paths share the
    ''' same removal logic.
    ''' </summary>
    Private Sub repDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles repDelete.Click
        DeleteGrid()
    End Sub

    ''' <summary>
    ''' This is the handler wired to repLookSupp.ButtonClick, and its body matches
    ''' repLookSupp_ButtonClick. It saves the header if it is not stored yet, sets sRecordNumber
    ''' from the focused row, and opens the detail dialog.
    ''' </summary>
    Private Sub repLookSupp_ButtonClick1(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repLookSupp.ButtonClick
        If bValidFieldValue("TTAGIHANA", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtVoucher.Text) & "'") = False Then
            If Me.DataIsValid = False Then Exit Sub
            Call SimpanData()
        End If

        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then
            sRecordNumber = ""
        Else
            sRecordNumber = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
        End If
        frmTagihanInput.ShowDialog()
        grdGrid.Focus()
    End Sub

    Private Sub GridView1_GotFocus(sender As Object, e As System.EventArgs) Handles GridView1.GotFocus
    End Sub

End Class
