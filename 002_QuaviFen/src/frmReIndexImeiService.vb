' Re-runs a service status update for serial numbers and logs each one processed in LREINDEX_IMEI
' with KET 'OK'. A single serial, typed or picked from a STATUS_SN prompt, goes through
' SimpleButton3. A batch comes from the first column of Sheet1 of an .xls workbook read with Jet
' OLE DB in SimpleButton5. Both paths empty LREINDEX_IMEI first, so the grid shows only the latest
' run. They then call UpdateStatusAkhirService for each serial and reload the grid through
' RefreshGrid, which replaces dtRetail, daRetail and cbRetail on every call.
Imports BELREVEX
Imports BELREVEX.CELLULAR
Imports BELREVEX.DAO
Imports BELREVEX.Operators
Imports BELREVEX.Utility
Imports MySql.Data.MySqlClient
Public Class frmReIndexImeiService
    Dim dtRetail As DataTable
    Dim daRetail As MySqlDataAdapter
    Dim cbRetail As MySqlCommandBuilder
    ''' <summary>
    ''' Builds a new adapter and DataTable on each call, binds the full contents of LREINDEX_IMEI to
    ''' the grid, then returns focus to txtSN with its text selected so the next serial overwrites
    ''' it. Errors are only shown in a message box.
    ''' </summary>
    Private Sub RefreshGrid()
        Try
            sSQL = "SELECT * FROM LREINDEX_IMEI"
            daRetail = New MySqlDataAdapter(sSQL, cn)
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

    Private Sub frmReIndexImeiService_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Close()
        End If
    End Sub

    Private Sub frmReIndexImeiService_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Takes the close button's icon from the main form's toolbar image list, at index 7.
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Close()
    End Sub

    ''' <summary>
    ''' The status update runs first, then the log table is cleared and this one serial inserted, so
    ''' afterwards LREINDEX_IMEI holds exactly one row. An empty txtSN is not checked and is
    ''' processed as is.
    ''' </summary>
    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        UpdateStatusAkhirService(txtSN.Text)
        ExecuteSQL("DELETE FROM LREINDEX_IMEI")
        ExecuteSQL("INSERT INTO LREINDEX_IMEI(SN,KET) VALUES ('" & MySqlHelper.EscapeString(txtSN.Text) & "','OK')")
        RefreshGrid()
    End Sub

    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        ' Centres the panel on the form. For example, a form 800 wide and a panel 400 wide give X
        ' = 800/2 - 400/2 = 200; CInt rounds the Double produced by "/".
        panelUploadExcel.Location = New Point(CInt(Me.Width / 2 - panelUploadExcel.Width / 2), CInt(Me.Height / 2 - panelUploadExcel.Height / 2))
        panelUploadExcel.Visible = True
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        panelUploadExcel.Visible = False
    End Sub

    Private Sub SimpleButton5_Click(sender As Object, e As EventArgs) Handles SimpleButton5.Click
        Try
            ' Only an empty path is rejected here; a missing or invalid file fails later in Fill
            ' and reaches the Catch message.
            If txtUpload.Text = "" Then
                MsgBox("Cari path excel dahulu..", vbExclamation + vbOKOnly)
                txtUpload.Focus()
            Else
                ' The table is cleared before the workbook is opened, so a failed read leaves
                ' LREINDEX_IMEI empty.
                ExecuteSQL("DELETE FROM LREINDEX_IMEI")
                ' The file read is the path in txtUpload, whether picked in the dialog or typed.
                Dim myPath As String = txtUpload.Text
                Dim sheetName As String = "Sheet1"
                Dim myConnection As System.Data.OleDb.OleDbConnection
                Dim DtSet As System.Data.DataSet
                Dim MyCommand As System.Data.OleDb.OleDbDataAdapter
                ' HDR=YES treats the first sheet row as headers, so it is never processed as a
                ' serial. IMEX=1 reads mixed-type columns as text. The sheet must be named Sheet1
                ' for the query below to find it.
                myConnection = New System.Data.OleDb.OleDbConnection(("Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & myPath & ";Extended Properties=""Excel 8.0;IMEX=1;HDR=YES;"""))
                MyCommand = New System.Data.OleDb.OleDbDataAdapter(("select * from [" & sheetName & "$]"), myConnection)
                DtSet = New System.Data.DataSet
                MyCommand.Fill(DtSet)
                frmProgress.Show()
                frmProgress.Text = "Upload IMEI :"
                With frmProgress.PB.Properties
                    .Minimum = 0
                    ' Maximum equals the row count, so one PerformStep per row fills the bar
                    ' exactly.
                    .Maximum = DtSet.Tables(0).Rows.Count()
                    .Step = 1
                End With
                frmProgress.PB.Position = 0
                For ii As Integer = 0 To DtSet.Tables(0).Rows.Count() - 1
                    ' Only the first column is used. An empty cell comes back as DBNull, whose
                    ' ToString is an empty string, and that empty serial is still processed.
                    Dim sn As String = DtSet.Tables(0).Rows(ii).Item(0).ToString
                    UpdateStatusAkhirService(sn)
                    ExecuteSQL("INSERT INTO LREINDEX_IMEI(SN,KET) VALUES ('" & MySqlHelper.EscapeString(sn) & "','OK')")
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    ' Shows how many rows remain. With 10 rows, the first pass (ii = 0) shows "9.
                    ' sn" and the last shows "0. sn".
                    frmProgress.lblInfo.Text = DtSet.Tables(0).Rows.Count() - 1 - ii & ". " & sn.ToString()
                    frmProgress.lblInfo.Update()
                Next
                RefreshGrid()
                frmProgress.Close()
                MsgBox("Proses Completed.", vbInformation + vbOKOnly, "Message")
                panelUploadExcel.Visible = False
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub txtSN_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSN.ButtonClick
        Dim sCriteria() As String = {"Serial Number", "Nama"}
        ' The prompt lists serials from STATUS_SN with item names from MBARANG. When it returns
        ' True, sValues(0) holds the chosen SN.
        If ShowPrompt("Prompt Serial Number", "SELECT A.SN,B.NAMA FROM STATUS_SN A INNER JOIN MBARANG B ON A.KLP=B.KLP AND A.KODE=B.KODE", "STATUS_SN", sCriteria, False, New String() {"SN"}, New Integer() {200, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtSN.Text = sValues(0)
        End If
    End Sub

    Private Sub txtSN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSN.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim sCriteria() As String = {"Serial Number", "Nama"}
            ' Enter on an empty box opens the prompt. Enter with text only reloads the grid and
            ' does not process the serial; that is left to SimpleButton3.
            If txtSN.Text = "" Then
                If ShowPrompt("Prompt Serial Number", "SELECT A.SN,B.NAMA FROM STATUS_SN A INNER JOIN MBARANG B ON A.KLP=B.KLP AND A.KODE=B.KODE", "STATUS_SN", sCriteria, False, New String() {"SN"}, New Integer() {200, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtSN.Text = sValues(0)
                End If
            Else
                RefreshGrid()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            Dim sCriteria() As String = {"Serial Number", "Nama"}
            If ShowPrompt("Prompt Serial Number", "SELECT A.SN,B.NAMA FROM STATUS_SN A INNER JOIN MBARANG B ON A.KLP=B.KLP AND A.KODE=B.KODE", "STATUS_SN", sCriteria, False, New String() {"SN"}, New Integer() {200, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSN.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtSN_EditValueChanged(sender As Object, e As EventArgs) Handles txtSN.EditValueChanged
        ' Runs on every edit. It looks up the serial's KLP and KODE in STATUS_SN with two separate
        ' queries, then reads NAMA from MBARANG for that pair. Each value is escaped before it is
        ' placed in the criteria.
        lblNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" & MySqlHelper.EscapeString(GetFieldValue("STATUS_SN", "SN='" & MySqlHelper.EscapeString(txtSN.Text) & "'", "KLP", "").ToString) & "' AND KODE='" & MySqlHelper.EscapeString(GetFieldValue("STATUS_SN", "SN='" & MySqlHelper.EscapeString(txtSN.Text) & "'", "KODE", "").ToString()) & "'", "NAMA", "").ToString()
    End Sub

    Private Sub txtUpload_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtUpload.ButtonClick
        ' Only .xls is offered, matching the Excel 8.0 Jet provider used on upload. The file name
        ' is cleared so the dialog opens without a previous selection.
        OpenFileDialog1.Filter = "Excel files (*.xls)|*.xls"
        OpenFileDialog1.FilterIndex = 2
        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            txtUpload.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub txtUpload_EditValueChanged(sender As Object, e As EventArgs) Handles txtUpload.EditValueChanged

    End Sub
End Class
