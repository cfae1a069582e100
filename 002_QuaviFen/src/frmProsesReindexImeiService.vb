' A form that reindexes the status of serial numbers and records each processed number in
' LREINDEX_IMEI, which its grid displays. Serials come from three sources: one typed or picked
' serial, the first column of an Excel sheet, or every serial of a chosen item group and code.
' Each serial goes to UpdateStatusAkhirSN and is then logged with KET 'OK'. The single-serial
' button also links cut-note rows and purchase-return rows for that serial before logging. Each
' run first empties LREINDEX_IMEI and ends with RefreshGrid, so the grid shows only the latest
' run.
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient

Public Class frmProsesReindexImeiService
    ''' <summary>
    ''' These hold the LREINDEX_IMEI snapshot bound to grdGrid; RefreshGrid replaces all three on
    ''' every call rather than refilling the old table.
    ''' </summary>
    Dim dtRetail As DataTable
    Dim daRetail As MySqlDataAdapter
    Dim cbRetail As MySqlCommandBuilder

    ''' <summary>
    ''' Reloads the whole log table into a new DataTable and rebinds it. It then selects all text in
    ''' txtSN so the next typed serial replaces the old one. On error the message is shown and the
    ''' grid keeps its previous source.
    ''' </summary>
    Private Sub RefreshGrid()
        Try
            sSQL = "SELECT * FROM LREINDEX_IMEI"
            daRetail = New MySqlDataAdapter(sSQL, CN)
            cbRetail = New MySqlCommandBuilder(daRetail)
            dtRetail = New DataTable
            daRetail.Fill(dtRetail)
            grdGrid.DataSource = dtRetail
            txtSN.Focus()
            txtSN.SelectionStart = 0
            txtSN.SelectionLength = txtSN.Text.Length
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Escape closes the form; Shift+B opens the hidden stock panel used by SimpleButton7.
    ''' </summary>
    Private Sub frmProsesReindexImeiService_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.Shift And e.KeyCode = Keys.B Then
            ' Centres the panel on the form; for example, a form 800 wide and a panel 300 wide
            ' give x = 400 - 150 = 250.
            PanelRefreshStock.Location = New Point(Me.Width / 2 - PanelRefreshStock.Width / 2, Me.Height / 2 - PanelRefreshStock.Height / 2)
            PanelRefreshStock.Visible = True
        End If
    End Sub

    Private Sub frmProsesReindexImeiService_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Processes the serial in txtSN. It updates its status, then for each cut-note row of that
    ''' serial pairs it with the latest earlier purchase-return row. Each row is written with the
    ''' other's data, and finally the serial is logged.
    ''' </summary>
    Private Sub SimpleButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton3.Click
        frmProgress2.Show()
        UpdateStatusAkhirSN(txtSN.Text)

        ' Cut-note rows are taken in RECNUM order and each is paired independently, so one return
        ' row can be matched by several cut-note rows.
        sSQL = "SELECT * FROM TPOTONGNOTA1B WHERE SN='" & MySqlHelper.EscapeString(txtSN.Text) & "' ORDER BY RECNUM"
        Dim dsPOT As DataSet = GetDataSet("POT", sSQL)
        ' With no cut-note rows the linking is skipped and the serial is still logged below.
        If dsPOT.Tables("POT").Rows.Count > 0 Then
            ' The invoice number, value and REF are taken from each row in the loop.
            Dim sNoFaktur_POT As String
            Dim sIMEI_POT As String = txtSN.Text
            Dim iHarga_POT As Double

            Dim sRefPOT As String
            For i As Integer = 0 To dsPOT.Tables("POT").Rows.Count - 1
                sNoFaktur_POT = dsPOT.Tables("POT").Rows(i)("NO_FAKTUR").ToString
                iHarga_POT = dsPOT.Tables("POT").Rows(i)("NILAI_RETUR")
                ' REF comes from the TPOTONGNOTA1A header that shares this row's invoice number.
                sRefPOT = GetFieldValue("TPOTONGNOTA1A", "NO_FAKTUR='" & MySqlHelper.EscapeString(sNoFaktur_POT) & "'", "REF", "").ToString
                ' Picks the newest return row, by RECNUM, whose INPOS is below this cut-note row's
                ' INPOS. For example, with return rows RECNUM 5 at INPOS 10 and RECNUM 8 at INPOS
                ' 20, a cut-note INPOS of 25 pairs with 8 and one of 15 pairs with 5.
                Dim sSQLCek As String = "SELECT * FROM TRETURBELI2C WHERE SN='" & MySqlHelper.EscapeString(txtSN.Text) & "' AND INPOS<'" & MySqlHelper.EscapeString(dsPOT.Tables("POT").Rows(i)("INPOS").ToString) & "' ORDER BY RECNUM DESC LIMIT 1"
                Dim dsRET As DataSet = GetDataSet("RET", sSQLCek)
                ' With no earlier return row this cut-note row is left unchanged.
                If dsRET.Tables("RET").Rows.Count > 0 Then
                    ' The item name is read from the return's item line, found through
                    ' RECNUM_BARANG.
                    Dim sNamaBrg As String = GetFieldValue("TRETURBELI2B", "RECNUM='" & MySqlHelper.EscapeString(dsRET.Tables("RET").Rows(0)("RECNUM_BARANG").ToString) & "'", "NAMA", "").ToString
                    ' Fills the return row's *_TERIMA fields from the cut note: invoice, serial,
                    ' value, the return's own KLP and KODE, item name, header date as yyyy/MM/dd,
                    ' and REF. It matches on both SN and RECNUM, so only the chosen row changes.
                    ExecuteSQL("UPDATE TRETURBELI2C SET BUKTI_TERIMA='" & MySqlHelper.EscapeString(sNoFaktur_POT) & "',IMEI_TERIMA='" & MySqlHelper.EscapeString(sIMEI_POT) & "',HARGA_TERIMA='" & iHarga_POT & "',KLP_TERIMA='" & MySqlHelper.EscapeString(dsRET.Tables("RET").Rows(0)("KLP").ToString) & "',KODE_TERIMA='" & MySqlHelper.EscapeString(dsRET.Tables("RET").Rows(0)("KODE").ToString) & "',NAMA_TERIMA='" & MySqlHelper.EscapeString(sNamaBrg) & "',TGL_TERIMA='" & CDate(GetFieldValue("TPOTONGNOTA1A", "NO_FAKTUR='" & MySqlHelper.EscapeString(sNoFaktur_POT) & "'", "TGL", "")).ToString("yyyy/MM/dd") & "',REF_TERIMA='" & MySqlHelper.EscapeString(sRefPOT) & "' WHERE SN='" & MySqlHelper.EscapeString(txtSN.Text) & "' AND RECNUM='" & MySqlHelper.EscapeString(dsRET.Tables("RET").Rows(0)("RECNUM").ToString) & "'")

                    ' Fills the cut-note row in the other direction: item, damage text with double
                    ' quotes turned into backticks, return number, and the REF and date from the
                    ' TRETURBELI2A header. It is matched by the cut-note row's own RECNUM.
                    sSQL = "UPDATE TPOTONGNOTA1B SET KLP='" & MySqlHelper.EscapeString(dsRET.Tables("RET").Rows(0)("KLP").ToString) & "',KODE='" & MySqlHelper.EscapeString(dsRET.Tables("RET").Rows(0)("KODE").ToString) & "',NAMA='" & MySqlHelper.EscapeString(sNamaBrg) & "',KERUSAKAN='" & MySqlHelper.EscapeString(dsRET.Tables("RET").Rows(0)("KERUSAKAN").ToString.Replace(Chr(34), "`")) & "',NO_RETUR='" & MySqlHelper.EscapeString(dsRET.Tables("RET").Rows(0)("NO_FAKTUR").ToString) & "',REF_RETUR='" & MySqlHelper.EscapeString(GetFieldValue("TRETURBELI2A", "NO_FAKTUR='" & MySqlHelper.EscapeString(dsRET.Tables("RET").Rows(0)("NO_FAKTUR").ToString) & "'", "REF", "").ToString) & "',TGL_RETUR='" & CDate(GetFieldValue("TRETURBELI2A", "NO_FAKTUR='" & MySqlHelper.EscapeString(dsRET.Tables("RET").Rows(0)("NO_FAKTUR").ToString) & "'", "TGL", "")).ToString("yyyy/MM/dd") & "' WHERE SN='" & MySqlHelper.EscapeString(txtSN.Text) & "' AND RECNUM='" & MySqlHelper.EscapeString(dsPOT.Tables("POT").Rows(i)("RECNUM").ToString) & "'"
                    ExecuteSQL(sSQL)
                End If
            Next
        End If

        ' The log is emptied and holds only this serial.
        ExecuteSQL("DELETE FROM LREINDEX_IMEI")
        ExecuteSQL("INSERT INTO LREINDEX_IMEI(SN,KET) VALUES ('" & MySqlHelper.EscapeString(txtSN.Text) & "','OK')")
        ' The progress form is closed before the grid reloads.
        frmProgress2.Close()
        RefreshGrid()
    End Sub

    Private Sub SimpleButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton4.Click
        ' Centres the upload panel with the same arithmetic as the stock panel.
        panelUploadExcel.Location = New Point(Me.Width / 2 - panelUploadExcel.Width / 2, Me.Height / 2 - panelUploadExcel.Height / 2)
        panelUploadExcel.Visible = True
    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        panelUploadExcel.Visible = False
    End Sub

    ''' <summary>
    ''' Reads serials from the chosen .xls file and processes each one like a single serial, without
    ''' the cut-note linking.
    ''' </summary>
    Private Sub SimpleButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton5.Click
        Try
            ' An empty path stops here, before the log is cleared.
            If txtUpload.Text = "" Then
                MsgBox("Cari path excel dahulu..", MsgBoxStyle.Exclamation)
                txtUpload.Focus()
                Exit Sub
            End If

            ' The log is cleared before the workbook is opened, so a failed read still leaves
            ' LREINDEX_IMEI empty.
            ExecuteSQL("DELETE FROM LREINDEX_IMEI")

            'UPLOAD IMEI
            Dim icnString As String
            Dim sData As String = txtUpload.Text
            Dim sSheetName As String = "Sheet1"
            Dim cn As OleDb.OleDbConnection
            Dim da As OleDb.OleDbDataAdapter
            Dim ds As DataSet
            ' Jet 4.0 with Excel 8.0 reads .xls workbooks. HDR=YES treats the first row as column
            ' names, not data. IMEX=1 reads mixed columns as text, so long numeric serials are not
            ' turned into numbers.
            icnString = "Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source= " & sData _
                        & ";Extended Properties=""Excel 8.0;IMEX=1;HDR=YES;"""
            cn = New OleDb.OleDbConnection(icnString)
            ' Only the sheet named Sheet1 is read. Fill opens and closes the connection itself.
            da = New OleDb.OleDbDataAdapter("select * from [" & sSheetName & "$]", cn)
            ds = New DataSet()
            da.Fill(ds)

            frmProgress.Show()
            frmProgress.Text = "Upload IMEI :"
            frmProgress.PB.Properties.Minimum = 0
            ' The bar goes from 0 to the row count and advances one step per row.
            frmProgress.PB.Properties.Maximum = ds.Tables(0).Rows.Count
            frmProgress.PB.Properties.Step = 1
            frmProgress.PB.Position = 0

            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                ' Only the first column is used as the serial. An empty cell yields an empty
                ' string, which is still processed and logged.
                Dim sIMEI As String = ds.Tables(0).Rows(i).Item(0).ToString
                UpdateStatusAkhirSN(sIMEI)
                ExecuteSQL("INSERT INTO LREINDEX_IMEI(SN,KET) VALUES ('" & MySqlHelper.EscapeString(sIMEI) & "','OK')")

                frmProgress.PB.PerformStep()
                frmProgress.PB.Update()
                ' Shows how many rows remain; with 10 rows the first pass shows "9. " and the last
                ' shows "0. ".
                frmProgress.lblInfo.Text = ds.Tables(0).Rows.Count - 1 - i & ". " & sIMEI.ToString
                frmProgress.lblInfo.Update()
            Next

            ' The grid is reloaded once, after all rows are logged.
            RefreshGrid()
            frmProgress.Close()
            MsgBox("Proses Completed.", MsgBoxStyle.Information, "Message")
            panelUploadExcel.Visible = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub txtSN_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSN.ButtonClick
        ' The picker lists at most 1000 serials with item names. On confirmation sValues(0), the
        ' SN column, goes into txtSN, which triggers the item-name lookup.
        If ShowPrompt("Prompt Serial Number", "SELECT A.SN,B.NAMA FROM STATUS_SN A INNER JOIN MBARANG B ON A.KLP=B.KLP AND A.KODE=B.KODE", "STATUS_SN", New String() {"Serial Number", "Nama"}, False, New String() {"SN"}, New Integer() {200, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "LIMIT 1000", "") = True Then txtSN.Text = sValues(0)
    End Sub

    Private Sub txtSN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSN.KeyDown
        ' Enter on an empty box opens the picker. Enter with a serial updates its status and logs
        ' it, without the cut-note linking done by SimpleButton3.
        If e.KeyCode = Keys.Enter Then
            If txtSN.Text = "" Then
                If ShowPrompt("Prompt Serial Number", "SELECT A.SN,B.NAMA FROM STATUS_SN A INNER JOIN MBARANG B ON A.KLP=B.KLP AND A.KODE=B.KODE", "STATUS_SN", New String() {"Serial Number", "Nama"}, False, New String() {"SN"}, New Integer() {200, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "LIMIT 1000", "") = True Then txtSN.Text = sValues(0)
            Else
                UpdateStatusAkhirSN(txtSN.Text)
                ExecuteSQL("DELETE FROM LREINDEX_IMEI")
                ExecuteSQL("INSERT INTO LREINDEX_IMEI(SN,KET) VALUES ('" & MySqlHelper.EscapeString(txtSN.Text) & "','OK')")
                RefreshGrid()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Serial Number", "SELECT A.SN,B.NAMA FROM STATUS_SN A INNER JOIN MBARANG B ON A.KLP=B.KLP AND A.KODE=B.KODE", "STATUS_SN", New String() {"Serial Number", "Nama"}, False, New String() {"SN"}, New Integer() {200, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "LIMIT 1000", "") = True Then txtSN.Text = sValues(0)
        End If
    End Sub

    Private Sub txtSN_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSN.EditValueChanged
        ' Resolves the item name in two steps. KLP and KODE come from STATUS_SN for the serial,
        ' then NAMA comes from MBARANG for that pair. This runs on every edit.
        lblNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" & MySqlHelper.EscapeString(GetFieldValue("STATUS_SN", "SN='" & MySqlHelper.EscapeString(txtSN.Text) & "'", "KLP", "").ToString) & "' AND KODE='" & MySqlHelper.EscapeString(GetFieldValue("STATUS_SN", "SN='" & MySqlHelper.EscapeString(txtSN.Text) & "'", "KODE", "").ToString) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtUpload_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtUpload.ButtonClick
        ' Only .xls files are offered, matching the Excel 8.0 provider used by the upload.
        OpenFileDialog1.Filter = "Excel files (*.xls)|*.xls"
        OpenFileDialog1.FilterIndex = 2
        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then txtUpload.Text = OpenFileDialog1.FileName
    End Sub

    Private Sub txtUpload_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUpload.EditValueChanged
    End Sub

    Private Sub GridView6_CustomColumnDisplayText(ByVal sender As Object, ByVal e As CustomColumnDisplayTextEventArgs) Handles GridView6.CustomColumnDisplayText
        ' ROW_NO has no data of its own. Data rows show their 1-based position, while rows with a
        ' negative source index show the row count; with 3 rows that is "1.", "2.", "3." and "3.".
        Select Case e.Column.Name
            Case "ROW_NO"
                If e.ListSourceRowIndex >= 0 Then
                    e.DisplayText = (e.ListSourceRowIndex + 1).ToString + "."
                Else
                    e.DisplayText = GridView6.RowCount.ToString + "."
                End If
        End Select
    End Sub

    Private Sub SimpleButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton7.Click
        ' An item code is required; the group is used as given, even if empty.
        If txtKodeBrg.Text = "" Then
            MsgBox("Pilih barang dahulu..", MsgBoxStyle.Information)
            txtKodeBrg.Focus()
        Else
            PanelRefreshStock.Visible = False
            ' Every serial currently recorded for this group and code is processed.
            sSQL = "SELECT SN FROM STATUS_SN WHERE KLP='" & MySqlHelper.EscapeString(txtKelBrg.Text) & "' AND KODE='" & MySqlHelper.EscapeString(txtKodeBrg.Text) & "'"
            Dim dsBrg As New DataSet
            dsBrg = GetDataSet("SN", sSQL)
            ' If the item has no serials, nothing is cleared or logged and no message is shown.
            If dsBrg.Tables("SN").Rows.Count > 0 Then
                ExecuteSQL("DELETE FROM LREINDEX_IMEI")
                For i As Integer = 0 To dsBrg.Tables("SN").Rows.Count - 1
                    Dim sIMEI As String = dsBrg.Tables("SN").Rows(i)("SN").ToString
                    UpdateStatusAkhirSN(sIMEI)
                    ExecuteSQL("INSERT INTO LREINDEX_IMEI(SN,KET) VALUES ('" & MySqlHelper.EscapeString(sIMEI) & "','OK')")
                    ' The grid reloads after every insert, so it fills as the loop runs.
                    RefreshGrid()
                Next
                MsgBox("Proses selesai...", MsgBoxStyle.Information)
            End If
        End If
    End Sub

    Private Sub SimpleButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton6.Click
        PanelRefreshStock.Visible = False
    End Sub

    Private Sub txtKelBrg_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKelBrg.EditValueChanged
        ' Shows the group name from MKLPBARANG for the typed code.
        txtNamaKelBrg.Text = GetFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(txtKelBrg.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKodeBrg_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKodeBrg.EditValueChanged
        ' Needs both group and code, but runs only when the code changes. Editing the group
        ' afterwards leaves this name as it was.
        txtNamaKodeBrg.Text = GetFieldValue("MBARANG", "KLP='" & MySqlHelper.EscapeString(txtKelBrg.Text) & "' AND KODE='" & MySqlHelper.EscapeString(txtKodeBrg.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKelBrg_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKelBrg.ButtonClick
        ' sValues(1) is KODE, the second column of the picker query.
        If ShowPrompt("Prompt Kelompok Barang", "SELECT NAMA,KODE,INISIAL FROM MKLPBARANG", "MKLPBARANG", New String() {"Kelompok Barang", "Kode", "Inisial"}, False, New String() {"KODE"}, New Integer() {300, 100, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then txtKelBrg.Text = sValues(1)
    End Sub

    Private Sub txtKelBrg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKelBrg.KeyDown
        ' Enter moves to the item code field.
        If e.KeyCode = 13 Then
            txtKodeBrg.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT NAMA,KODE,INISIAL FROM MKLPBARANG", "MKLPBARANG", New String() {"Kelompok Barang", "Kode", "Inisial"}, False, New String() {"KODE"}, New Integer() {300, 100, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then txtKelBrg.Text = sValues(1)
        End If
    End Sub

    Private Sub txtKodeBrg_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBrg.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            ' The group is set before the code so that the code's change handler looks up the name
            ' with the new group.
            txtKelBrg.Text = sValues(2)
            txtKodeBrg.Text = sValues(3)
        End If
    End Sub

    Private Sub txtKodeBrg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKodeBrg.KeyDown
        ' Enter does nothing here; only F1 opens the item picker.
        If e.KeyCode = 13 Then
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtKelBrg.Text = sValues(2)
                txtKodeBrg.Text = sValues(3)
            End If
        End If
    End Sub
End Class
