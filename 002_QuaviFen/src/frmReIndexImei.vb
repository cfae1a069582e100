' Keeps the LREINDEX_IMEI table as a list of serial numbers, each passed through
' UpdateStatusAkhirSN and stored with KET 'OK'. Serials come from one of three paths: a single one
' typed or picked in txtSN, the first column of an Excel sheet, or every STATUS_SN row for an item
' chosen on the refresh panel. Each path empties the table first, then for each serial calls
' UpdateStatusAkhirSN before inserting its row. Each path ends with RefreshGrid, which reloads the
' table into the grid. Lookups share the ShowPrompt, GetFieldValue and sValues helpers.
Imports System.Data.OleDb
Imports System.Data
Imports System.IO
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraCharts
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository
Imports BELREVEX
Imports BELREVEX.CELLULAR
Public Class frmReIndexImei
    ''' <summary>
    ''' Replaced by every RefreshGrid call; the grid stays bound to whichever table this held at the
    ''' last call.
    ''' </summary>
    Dim dtRetail As DataTable
    Dim daRetail As MySqlDataAdapter
    Dim cbRetail As MySqlCommandBuilder
    ''' <summary>
    ''' Builds a new adapter, command builder and table on each call rather than refilling the old
    ''' ones. It then puts focus back in txtSN with its whole text selected, so typing replaces it.
    ''' Any error appears only as a message box.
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
    Private Sub frmReIndexImei_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.Shift And e.KeyCode = Keys.B Then
            ' Centres the panel on the form, e.g. a form 800 wide and a panel 300 wide give x =
            ' 400 - 150 = 250.
            PanelRefreshStock.Location = New Point(Me.Width / 2 - PanelRefreshStock.Width / 2, Me.Height / 2 - PanelRefreshStock.Height / 2)
            PanelRefreshStock.Visible = True
        End If
    End Sub

    Private Sub frmReIndexImei_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Does the same work as Enter in a non-empty txtSN, leaving the table holding just this one
    ''' serial.
    ''' </summary>
    Private Sub SimpleButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton3.Click
        UpdateStatusAkhirSN(txtSN.Text)

        ' The status update runs first, and the table is cleared and refilled afterwards, so the
        ' grid lists the serial only once its update call has returned.
        ExecuteSQL("DELETE FROM LREINDEX_IMEI")
        ExecuteSQL("INSERT INTO LREINDEX_IMEI(SN,KET) VALUES ('" & MySqlHelper.EscapeString(txtSN.Text) & "','OK')")
        RefreshGrid()
    End Sub

    Private Sub SimpleButton4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SimpleButton4.Click
        panelUploadExcel.Location = New Point(Me.Width / 2 - panelUploadExcel.Width / 2, Me.Height / 2 - panelUploadExcel.Height / 2)
        panelUploadExcel.Visible = True
    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        panelUploadExcel.Visible = False
    End Sub

    Private Sub SimpleButton5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SimpleButton5.Click
        Try
            ' Without a path the OLE DB connection cannot open, so the method stops before the
            ' table is touched.
            If txtUpload.Text = "" Then
                MsgBox("Cari path excel dahulu..", MsgBoxStyle.Exclamation)
                txtUpload.Focus()
                Exit Sub
            End If
            ' The table is emptied before the workbook is opened, so an upload replaces earlier
            ' rows rather than adding to them.
            ExecuteSQL("DELETE FROM LREINDEX_IMEI")

            ' The file read is the path in txtUpload, whether picked in the dialog or typed.
            Dim excelFilename As String = txtUpload.Text
            Dim sheet As String = "Sheet1"

            ' Jet 4.0 with Excel 8.0 reads .xls workbooks, matching the dialog filter. HDR=YES
            ' takes the first row as column headers, so it is never processed as a serial. IMEX=1
            ' reads mixed columns as text.
            Dim conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & excelFilename & ";Extended Properties=""Excel 8.0;IMEX=1;HDR=YES;""")
            ' The sheet name is fixed, so a workbook without a sheet named Sheet1 raises an
            ' exception that the Catch below reports.
            Dim da As New OleDbDataAdapter("select * from [" & sheet & "$]", conn)
            Dim ds As New DataSet
            da.Fill(ds)

            frmProgress.Show()
            frmProgress.Text = "Upload IMEI :"
            frmProgress.PB.Properties.Minimum = 0
            ' The bar's maximum equals the data row count; with zero rows the loop body never runs
            ' and the grid is reloaded empty.
            frmProgress.PB.Properties.Maximum = ds.Tables(0).Rows.Count
            frmProgress.PB.Properties.Step = 1
            frmProgress.PB.Position = 0

            For I As Integer = 0 To ds.Tables(0).Rows.Count - 1
                ' Only the first column is read. An empty cell is DBNull, and its ToString gives
                ' an empty string, which is still processed and inserted.
                Dim sn As String = ds.Tables(0).Rows(I).Item(0).ToString

                UpdateStatusAkhirSN(sn)
                ExecuteSQL("INSERT INTO LREINDEX_IMEI(SN,KET) VALUES ('" & MySqlHelper.EscapeString(sn) & "','OK')")

                frmProgress.PB.PerformStep()
                frmProgress.PB.Update()
                ' Shows a countdown of rows left; with 5 rows the first pass shows "4. " plus the
                ' serial and the last shows "0. ".
                frmProgress.lblInfo.Text = (ds.Tables(0).Rows.Count - 1) - I & ". " & sn.ToString
                frmProgress.lblInfo.Update()
            Next
            RefreshGrid()
            frmProgress.Close()
            MsgBox("Proses Completed.", MsgBoxStyle.Information, "Message")
            panelUploadExcel.Visible = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' In every ShowPrompt call on this form, the sValues index matches the column order of the
    ''' prompt's query: here index 0 is A.SN.
    ''' </summary>
    Private Sub txtSN_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSN.ButtonClick
        If ShowPrompt("Prompt Serial Number", "SELECT A.SN,B.NAMA FROM STATUS_SN A INNER JOIN MBARANG B ON A.KLP=B.KLP AND A.KODE=B.KODE", "STATUS_SN", {"Serial Number", "Nama"}, False, {"SN"}, {200, 230}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "LIMIT 1000", "") Then
            txtSN.Text = sValues(0)
        End If
    End Sub

    Private Sub txtSN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSN.KeyDown
        ' Enter on an empty box opens the serial lookup instead of processing; with text present
        ' it re-indexes that single serial.
        If e.KeyCode = Keys.Enter Then
            If txtSN.Text = "" Then
                If ShowPrompt("Prompt Serial Number", "SELECT A.SN,B.NAMA FROM STATUS_SN A INNER JOIN MBARANG B ON A.KLP=B.KLP AND A.KODE=B.KODE", "STATUS_SN", {"Serial Number", "Nama"}, False, {"SN"}, {200, 230}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "LIMIT 1000", "") Then
                    txtSN.Text = sValues(0)
                End If
            Else
                UpdateStatusAkhirSN(txtSN.Text)

                ExecuteSQL("DELETE FROM LREINDEX_IMEI")
                ExecuteSQL("INSERT INTO LREINDEX_IMEI(SN,KET) VALUES ('" & MySqlHelper.EscapeString(txtSN.Text) & "','OK')")
                RefreshGrid()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Serial Number", "SELECT A.SN,B.NAMA FROM STATUS_SN A INNER JOIN MBARANG B ON A.KLP=B.KLP AND A.KODE=B.KODE", "STATUS_SN", {"Serial Number", "Nama"}, False, {"SN"}, {200, 230}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "LIMIT 1000", "") Then
                txtSN.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtSN_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSN.EditValueChanged
        ' Takes two lookups: KLP and KODE are read from STATUS_SN for the serial, then NAMA is
        ' read from MBARANG for that pair. This runs on every edit, so each keystroke queries
        ' three times.
        lblNamaBarang.Text = CELLULAR.GetFieldValue("MBARANG", "KLP='" & GetFieldValue("STATUS_SN", "SN='" & MySqlHelper.EscapeString(txtSN.Text) & "'", "KLP", "").ToString & "' AND KODE='" & GetFieldValue("STATUS_SN", "SN='" & MySqlHelper.EscapeString(txtSN.Text) & "'", "KODE", "").ToString & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' FileName is cleared so no earlier choice is prefilled, and RestoreDirectory puts the
    ''' process's current directory back after the dialog closes.
    ''' </summary>
    Private Sub txtUpload_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtUpload.ButtonClick
        OpenFileDialog1.Filter = "Excel files (*.xls)|*.xls"
        OpenFileDialog1.FilterIndex = 2
        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.FileName = ""

        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            txtUpload.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub txtUpload_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUpload.EditValueChanged

    End Sub

    Private Sub GridView6_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView6.CustomColumnDisplayText
        With e.Column
            ' Numbers rows from one, e.g. source row 0 shows "1."; a negative index is not a data
            ' row, so it shows the grid's row count instead.
            If .Name = "ROW_NO" Then
                If e.ListSourceRowIndex >= 0 Then
                    e.DisplayText = (e.ListSourceRowIndex + 1).ToString + "."
                Else
                    e.DisplayText = (GridView6.RowCount).ToString + "."
                End If
            End If
        End With
    End Sub

    Private Sub SimpleButton7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SimpleButton7.Click
        ' Only the item code is required; txtKelBrg goes into the query as it stands.
        If txtKodeBrg.Text = "" Then
            MsgBox("Pilih barang dahulu..", MsgBoxStyle.Information)
            txtKodeBrg.Focus()
            Exit Sub
        End If

        PanelRefreshStock.Visible = False

        sSQL = "SELECT SN FROM STATUS_SN WHERE KLP='" & MySqlHelper.EscapeString(txtKelBrg.Text) & "' AND KODE='" & MySqlHelper.EscapeString(txtKodeBrg.Text) & "'"

        Dim sdsKartu As New DataSet
        sdsKartu = CELLULAR.GetDataSet("SN", sSQL)

        ' When the item has no serials the table is left as it was and no message is shown.
        If sdsKartu.Tables("SN").Rows.Count > 0 Then
            ExecuteSQL("DELETE FROM LREINDEX_IMEI")
            For I = 0 To sdsKartu.Tables("SN").Rows.Count - 1
                Dim sSN As String = sdsKartu.Tables("SN").Rows(I)!SN.ToString

                UpdateStatusAkhirSN(sSN)
                ExecuteSQL("INSERT INTO LREINDEX_IMEI(SN,KET) VALUES ('" & MySqlHelper.EscapeString(sSN) & "','OK')")
                ' The grid is reloaded after every insert, so it fills row by row while the loop
                ' runs.
                RefreshGrid()
            Next
            MsgBox("Proses selesai...", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub SimpleButton6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SimpleButton6.Click
        PanelRefreshStock.Visible = False
    End Sub

    Private Sub txtKelBrg_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKelBrg.EditValueChanged
        ' The group name follows the group code on each edit, using the lookup's default when no
        ' row matches.
        txtNamaKelBrg.Text = GetFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(txtKelBrg.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKodeBrg_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKodeBrg.EditValueChanged
        ' Reads both boxes, but only a change to txtKodeBrg refreshes this name; editing txtKelBrg
        ' alone leaves it as it was.
        txtNamaKodeBrg.Text = GetFieldValue("MBARANG", "KLP='" & MySqlHelper.EscapeString(txtKelBrg.Text) & "' AND KODE='" & MySqlHelper.EscapeString(txtKodeBrg.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKelBrg_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKelBrg.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT NAMA,KODE,INISIAL FROM MKLPBARANG", "MKLPBARANG", {"Kelompok Barang", "Kode", "Inisial"}, False, {"KODE"}, {300, 100, 100}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' Index 1 is KODE in this query's column order (NAMA, KODE, INISIAL).
            txtKelBrg.Text = sValues(1)
        End If
    End Sub

    Private Sub txtKelBrg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKelBrg.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves to the item code box, which comes next in the entry order.
            txtKodeBrg.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT NAMA,KODE,INISIAL FROM MKLPBARANG", "MKLPBARANG", {"Kelompok Barang", "Kode", "Inisial"}, False, {"KODE"}, {300, 100, 100}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKelBrg.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtKodeBrg_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBrg.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", {"Nama", "PN", "Kelompok", "Kode"}, False, {"NAMA"}, {230, 150, 100, 120}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' The group is set before the code because setting txtKodeBrg fires its name lookup,
            ' which reads txtKelBrg and must see the new group.
            txtKelBrg.Text = sValues(2)
            txtKodeBrg.Text = sValues(3)
        End If
    End Sub

    Private Sub txtKodeBrg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKodeBrg.KeyDown
        If e.KeyCode = Keys.Enter Then

        ElseIf e.KeyCode = Keys.F1 Then
            ' Same lookup as the button, with the same group-then-code order.
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", {"Nama", "PN", "Kelompok", "Kode"}, False, {"NAMA"}, {230, 150, 100, 120}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKelBrg.Text = sValues(2)
                txtKodeBrg.Text = sValues(3)
            End If
        End If
    End Sub
End Class
