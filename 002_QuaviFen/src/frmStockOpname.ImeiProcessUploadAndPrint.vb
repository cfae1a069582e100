' Runs a stock count by IMEI serial number on this form. Serials are picked into the grid from
' STATUS_SN, or read from an Excel sheet into the staging table TSTOCKOPNAMEC. ProsesIMEI then
' moves every staged serial into the result table TSTOCKOPNAMEB with an OK or Error status. After
' that it adds, as errors, the in-stock serials of STATUS_SN that were never staged. The steps
' share the form-level fields sSQL, sValues, bPromptGrid and iLastRow, and they expect the upload
' to come before processing, with the document number in txtFaktur.
Imports BELREVEX.CELLULAR
Imports BELREVEX.MASTER
Imports System.IO
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient

Partial Public Class frmStockOpname
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Every text value placed inside a quoted SQL literal in this file goes through here. Nothing
    ''' becomes an empty string, and any other value is passed to MySqlHelper.EscapeString, so a
    ''' quote in a serial or name does not end the literal early.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(sValue)
    End Function

    ''' <summary>
    ''' Opens the serial picker for the grid's new-item row only; on any existing row it returns
    ''' without doing anything.
    ''' </summary>
    Private Sub PromptBRG()
        If Not GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
            Exit Sub
        End If

        ' The picker lists only serials with MK='M'. When the warehouse type is the second option,
        ' it also limits them to the warehouse typed in txtGD.
        sSQL = "SELECT SN,GD,KLP,KODE FROM STATUS_SN WHERE MK='M' " & vbNewLine
        If cboTipeGudang.SelectedIndex = 1 Then
            sSQL = sSQL + "AND GD='" & SqlText(txtGD.Text) & "' " & vbNewLine
        End If

        ' When the user confirms a pick, the chosen values come back in sValues. Indexes 0, 6, 7
        ' and 1 are copied into the NAMA, KODE, KLP and GD cells.
        If ShowPromptBarang("Prompt IMEI", sSQL, "STATUS_SN", _
                           New String() {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " ", "Toko"}, _
                           False, _
                           New String() {"NAMA"}, _
                           New Integer() {380, 100, 20, 100, 100, 100, 0, 0, 0, 60}, _
                           New Boolean() {True, False, True, False, True, True, False, False, False, IIf(bAdaToko, True, False)}, _
                           False) = True Then
            ' bPromptGrid stays True for as long as the cells are being written and is set back to
            ' False after focus returns to NAMA.
            bPromptGrid = True
            ' The focused row is checked again because the prompt dialog may have moved focus. If
            ' it is still the new-item row, a real row is added first and committed with
            ' UpdateCurrentRow.
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                bPromptGrid = True
                GridView1.AddNewRow()

                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NAMA"), sValues(0))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("KODE"), sValues(6))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("KLP"), sValues(7))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("GD"), sValues(1))

                bPromptGrid = True
                GridView1.UpdateCurrentRow()
            Else
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NAMA"), sValues(0))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("KODE"), sValues(6))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("KLP"), sValues(7))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("GD"), sValues(1))
            End If

            GridView1.FocusedColumn = GridView1.Columns("NAMA")
            bPromptGrid = False

        End If
    End Sub

    Private Sub reLookNama_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles reLookNama.ButtonClick
        PromptBRG()
    End Sub

    Private Sub reLookNama_KeyDown(sender As Object, e As KeyEventArgs) Handles reLookNama.KeyDown
        If e.KeyCode = Keys.F2 Then
            PromptBRG()
        End If
    End Sub

    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", _
                      "MCABANG", New String() {"Nama", "Kode", "Alamat"}, _
                False, New String() {"NAMA"}, _
                New Integer() {200, 100, 200}, _
                New Boolean() {True, True, True}, _
                enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then

            txtToko.Text = (sValues(1))
        End If
    End Sub

    Private Sub repDelete_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
        DeleteGrid()
    End Sub

    Private Sub GridView1_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles GridView1.RowCellClick
        iLastRow = GridView1.FocusedRowHandle
    End Sub

    Private Sub repDelete_KeyDown(sender As Object, e As KeyEventArgs) Handles repDelete.KeyDown
        ' VB evaluates the comparison before And, so this means Ctrl held together with Enter. The
        ' row handle is saved before DeleteGrid runs.
        If e.Control And e.KeyCode = Keys.Enter Then
            iLastRow = GridView1.FocusedRowHandle
            DeleteGrid()
        End If
    End Sub

    Private Sub GridView1_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        ' Row numbers are one-based, so data row 0 shows "1.". A negative ListSourceRowIndex
        ' belongs to the new-item row, which shows the current RowCount instead.
        Select Case e.Column.Name
            Case "ROW_NO"
                If Not e.ListSourceRowIndex < 0 Then
                    e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
                Else
                    e.DisplayText = GridView1.RowCount.ToString & "."
                End If
        End Select
    End Sub

    Private Sub GridView2_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView2.CustomColumnDisplayText
        Select Case e.Column.Name
            Case "ROW_NO2"
                If Not e.ListSourceRowIndex < 0 Then
                    e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
                Else
                    e.DisplayText = GridView2.RowCount.ToString & "."
                End If
        End Select
    End Sub

    Private Sub reLookNama_KeyPress(sender As Object, e As KeyPressEventArgs) Handles reLookNama.KeyPress
        ' Typed characters are thrown away, so the name cell can be filled only through the picker
        ' (F2 or the button).
        e.Handled = True
    End Sub

    Private Sub cboTipeGudang_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTipeGudang.SelectedIndexChanged
        ' Changing the warehouse type has no effect while bEdit is set. Choosing index 0 (all
        ' warehouses) locks and clears txtGD and hides its lookup button.
        If Not bEdit Then
            If cboTipeGudang.SelectedIndex = 0 Then
                txtGD.Properties.ReadOnly = True
                txtGD.Properties.Buttons(0).Visible = False
                txtGD.Text = ""
            Else
                txtGD.Properties.ReadOnly = False
                txtGD.Properties.Buttons(0).Visible = True
            End If
        End If
    End Sub

    Private Sub txtGD_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD.EditValueChanged
        ' Looks up the warehouse name for the typed code. The "" default leaves the name empty
        ' when the code is not found.
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & SqlText(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub dtTgl_EditValueChanged(sender As Object, e As EventArgs) Handles dtTgl.EditValueChanged

    End Sub

    Private Sub cmdProses_Click(sender As Object, e As EventArgs) Handles cmdProses.Click
        ProsesIMEI()

    End Sub

    ''' <summary>
    ''' Processes each staged serial of this document once, then removes it from staging. The second
    ''' pass then records in-stock serials that nobody scanned.
    ''' </summary>
    Private Sub ProsesIMEI()
        'Proses yang sudah di scan uploaded data
        sSQL = "SELECT * FROM TSTOCKOPNAMEC WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'"

        Dim Ds As New DataSet
        Ds = GetDataSet("TSTOCKOPNAMEC", sSQL)
        ' When nothing is staged, the whole method, including the missing-serial pass, is skipped.
        If Ds.Tables("TSTOCKOPNAMEC").Rows.Count > 0 Then
            frmProgress.Show()
            frmProgress.Text = "Proses IMEI :"
            frmProgress.PB.Properties.Minimum = 0
            frmProgress.PB.Properties.Maximum = Ds.Tables("TSTOCKOPNAMEC").Rows.Count
            frmProgress.PB.Properties.Step = 1
            frmProgress.PB.Position = 0

            For i As Integer = 0 To Ds.Tables("TSTOCKOPNAMEC").Rows.Count - 1
                Dim SN As String = Ds.Tables("TSTOCKOPNAMEC").Rows(i).Item("SN").ToString
                ' These are four separate lookups per serial. When the serial is not in STATUS_SN,
                ' KLP, KODE and GD come back empty and NAMA is looked up with blank keys.
                Dim KLP As String = GetFieldValue("STATUS_SN", "SN='" & SqlText(SN) & "'", "KLP", "").ToString
                Dim KODE As String = GetFieldValue("STATUS_SN", "SN='" & SqlText(SN) & "'", "KODE", "").ToString
                Dim NAMA As String = GetFieldValue("MBARANG", "KLP='" & SqlText(KLP) & "' AND KODE='" & SqlText(KODE) & "'", "NAMA", "").ToString
                ' GD is read before UpdateStatusAkhirSN runs, while the MK check further down
                ' reads STATUS_SN after that call.
                Dim GD As String = GetFieldValue("STATUS_SN", "SN='" & SqlText(SN) & "'", "GD", "").ToString
                UpdateStatusAkhirSN(SN)

                Dim STS As String = "OK"
                Dim KET As String = ""
                ' The warehouse check applies only in single-warehouse mode. For example, txtGD
                ' "G01" against a last warehouse of "G02" gives Error.
                If cboTipeGudang.SelectedIndex = 1 Then
                    If txtGD.Text <> GD Then
                        STS = "Error"
                        KET = "IMEI Beda Gudang. Status terakhir IMEI berada di gudang `" & GD & "`."
                    End If
                End If

                ' The checks run in this order and each one overwrites KET. An unregistered serial
                ' therefore replaces the warehouse message (its GD is empty), and a serial with
                ' MK='K' ends with the sold-out message.
                If Not bValidFieldValue("STATUS_SN", "SN='" & SqlText(SN) & "'") Then
                    STS = "Error"
                    KET = "IMEI Fisik ada tapi tidak terdaftar di system."
                End If

                If GetFieldValue("STATUS_SN", "SN='" & SqlText(SN) & "'", "MK", "").ToString = "K" Then
                    STS = "Error"
                    KET = "IMEI sudah keluar(penjualan)."
                End If

                ' Deleting before inserting keeps at most one result row per document and serial,
                ' so running the process again replaces earlier results.
                ExecuteSQL("DELETE FROM TSTOCKOPNAMEB WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "' AND SN='" & SqlText(SN) & "'")

                sSQL = "INSERT INTO TSTOCKOPNAMEB(NO_FAKTUR,SN,KLP,KODE,NAMA,GD,STATUS,KET) VALUES (" & vbNewLine
                sSQL = sSQL & "'" & SqlText(txtFaktur.Text) & "','" & SqlText(SN) & "','" & SqlText(KLP) & "','" & SqlText(KODE) & "','" & SqlText(NAMA) & "','" & _
                            SqlText(GD) & "','" & STS & "','" & SqlText(KET) & "')"
                ExecuteSQL(sSQL)

                ' The serial is removed from staging once its result is written, so a second run
                ' does not process it again.
                ExecuteSQL("DELETE FROM TSTOCKOPNAMEC WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "' AND SN='" & SqlText(SN) & "'")

                ' The grid is reloaded after every serial, so it shows progress row by row, at the
                ' cost of one extra query per serial.
                RefreshGrid(txtFaktur.Text, "")
                ' --- Tampilkan ProgressBar Begin -----
                frmProgress.PB.PerformStep()
                frmProgress.PB.Update()
                ' The label shows how many rows remain. With 10 staged rows, the first pass (i=0)
                ' shows "9. " followed by the serial.
                frmProgress.lblInfo.Text = (Ds.Tables("TSTOCKOPNAMEC").Rows.Count - 1 - i).ToString & ". " & SN.ToString
                frmProgress.lblInfo.Update()
                ' --- Tampilkan ProgressBar End -----
            Next
            frmProgress.Close()

            ' Mencari IMEI yang ada bukan tidak SO.
            sSQL = "SELECT A.SN FROM STATUS_SN A LEFT JOIN (SELECT SN FROM TSTOCKOPNAMEB WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & _
                "') B ON A.SN=B.SN WHERE A.MK='M' AND IFNULL(B.SN,'')='' " & IIf(cboTipeGudang.Text <> "", "AND GD='" & SqlText(txtGD.Text) & "'", "")
            ' Every serial found here was never scanned, so it always gets an Error status with
            ' the "registered but not physically present" note.
            Dim Ds2 As New DataSet
            Ds2 = GetDataSet("STATUS_SN", sSQL)
            If Ds2.Tables("STATUS_SN").Rows.Count > 0 Then
                frmProgress.Show()
                frmProgress.Text = "Proses Cek IMEI disystem :"
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Maximum = Ds2.Tables("STATUS_SN").Rows.Count
                frmProgress.PB.Properties.Step = 1
                frmProgress.PB.Position = 0

                For i As Integer = 0 To Ds2.Tables("STATUS_SN").Rows.Count - 1
                    Dim SN As String = Ds2.Tables("STATUS_SN").Rows(i).Item("SN").ToString
                    Dim KLP As String = GetFieldValue("STATUS_SN", "SN='" & SqlText(SN) & "'", "KLP", "").ToString
                    Dim KODE As String = GetFieldValue("STATUS_SN", "SN='" & SqlText(SN) & "'", "KODE", "").ToString
                    Dim NAMA As String = GetFieldValue("MBARANG", "KLP='" & SqlText(KLP) & "' AND KODE='" & SqlText(KODE) & "'", "NAMA", "").ToString
                    Dim GD As String = GetFieldValue("STATUS_SN", "SN='" & SqlText(SN) & "'", "GD", "").ToString

                    Dim STS As String = "Error"
                    Dim KET As String = "IMEI terdaftar di system tapi di fisik tidak ada."

                    ' The same delete-then-insert pattern as in the first pass keeps one result
                    ' row per serial.
                    ExecuteSQL("DELETE FROM TSTOCKOPNAMEB WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "' AND SN='" & SqlText(SN) & "'")

                    sSQL = "INSERT INTO TSTOCKOPNAMEB(NO_FAKTUR,SN,KLP,KODE,NAMA,GD,STATUS,KET) VALUES (" & vbNewLine
                    sSQL = sSQL & "'" & SqlText(txtFaktur.Text) & "','" & SqlText(SN) & "','" & SqlText(KLP) & "','" & SqlText(KODE) & "','" & SqlText(NAMA) & "','" & _
                                SqlText(GD) & "','" & STS & "','" & SqlText(KET) & "')"
                    ExecuteSQL(sSQL)

                    ' --- Tampilkan ProgressBar Begin -----
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    frmProgress.lblInfo.Text = (Ds2.Tables("STATUS_SN").Rows.Count - 1 - i).ToString & ". " & SN.ToString
                    frmProgress.lblInfo.Update()
                    ' --- Tampilkan ProgressBar End -----
                Next
                frmProgress.Close()
            End If
        End If

    End Sub

    Private Sub txtUpload_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtUpload.ButtonClick
        ' Only the legacy .xls format is offered, which matches the Jet 4.0 provider used to read
        ' the file.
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

    ''' <summary>
    ''' Reads the chosen sheet and stages every IMEI under the current document number. Any
    ''' exception is shown in a message box, and the rows staged before it stay in the table.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Try
            ' An empty path stops the upload before any connection is opened and puts focus back
            ' on the path box.
            If txtUpload.Text = "" Then
                MsgBox("Cari path excel dahulu..", MsgBoxStyle.Exclamation)
                txtUpload.Focus()
                Exit Sub

            End If
            ''Baca Dokumen Excel
            Dim XLPath As String = txtUpload.Text
            ' The sheet name is fixed, so the workbook must contain a sheet called Sheet1.
            Dim XLSheet As String = "Sheet1"
            ' HDR=YES treats the first sheet row as column headers, so it is not read as an IMEI.
            ' IMEX=1 reads mixed-type columns as text, which keeps long numeric serials from being
            ' read as numbers.
            Dim Conn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & XLPath & ";Extended Properties=""Excel 8.0;IMEX=1;HDR=YES;""")
            Dim TableAdapter As New OleDbDataAdapter("select * from [" & XLSheet & "$]", Conn)
            Dim DataFromDoc As New DataSet
            TableAdapter.Fill(DataFromDoc)

            frmProgress.Show()
            frmProgress.Text = "Upload IMEI :"
            frmProgress.PB.Properties.Minimum = 0
            frmProgress.PB.Properties.Maximum = DataFromDoc.Tables(0).Rows.Count
            frmProgress.PB.Properties.Step = 1
            frmProgress.PB.Position = 0
            For i As Integer = 0 To DataFromDoc.Tables(0).Rows.Count - 1
                ' Only the first column is read; any other columns are ignored.
                Dim IMEI As String = DataFromDoc.Tables(0).Rows(i).Item(0).ToString
                ' Both checks only add a note to memoInfo. The row is inserted whether or not the
                ' IMEI is already staged or already processed.
                If bValidFieldValue("TSTOCKOPNAMEC", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "' AND SN='" & SqlText(IMEI) & "'") Then
                    memoInfo.Text = memoInfo.Text & IMEI & " : Duplikat IMEI." & vbNewLine
                End If
                If bValidFieldValue("TSTOCKOPNAMEB", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "' AND SN='" & SqlText(IMEI) & "'") Then
                    memoInfo.Text = memoInfo.Text & IMEI & " : IMEI pernah sudah di proses." & vbNewLine
                End If
                ' KLP, KODE and NAMA are staged empty. ProsesIMEI fills them from STATUS_SN and
                ' MBARANG later.
                sSQL = "INSERT INTO TSTOCKOPNAMEC(NO_FAKTUR,SN,KLP,KODE,NAMA) VALUES ('" & SqlText(txtFaktur.Text) & "','" & SqlText(IMEI) & "','','','')"
                ExecuteSQL(sSQL)
                ' --- Tampilkan ProgressBar Begin -----
                frmProgress.PB.PerformStep()
                frmProgress.PB.Update()
                frmProgress.lblInfo.Text = (DataFromDoc.Tables(0).Rows.Count - 1 - i).ToString & ". " & IMEI.ToString
                frmProgress.lblInfo.Update()
                ' --- Tampilkan ProgressBar End -----
            Next
            ' The grid is reloaded only once, after all rows are inserted. The upload panel is
            ' hidden only after a successful run.
            RefreshGrid(txtFaktur.Text, "")
            frmProgress.Close()
            MsgBox("Proses Completed.", MsgBoxStyle.Information, "Message")

            panelUploadExcel.Visible = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cmdUploadExcel_Click(sender As Object, e As EventArgs) Handles cmdUploadExcel.Click
        ' Centres the panel on the form. For a form 800 wide and a panel 400 wide, X = 400 - 200 =
        ' 200; the Double results are converted to Integer for the Point.
        panelUploadExcel.Location = New Point((Me.Width / 2) - (panelUploadExcel.Width / 2), (Me.Height / 2) - (panelUploadExcel.Height / 2))
        panelUploadExcel.Visible = True
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        panelUploadExcel.Visible = False

    End Sub

    Private Sub GridView1_GotFocus(sender As Object, e As EventArgs) Handles GridView1.GotFocus
        ' Does nothing until a document number exists.
        If txtFaktur.Text = "" Then Exit Sub
        ' If no header row exists in TSTOCKOPNAMEA for this number, the save button is clicked
        ' first, so detail rows always have a saved header.
        If Not bValidFieldValue("TSTOCKOPNAMEA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'") Then
            cmdSimpan.PerformClick()
        End If
    End Sub

    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        Dim ParamNames() As String = New String() {"NamaPerusahaan"}
        ' The company name is the only report parameter. It is read from MSYSTEM with no filter,
        ' and "" is used when nothing is found.
        Dim ParamValues() As String = New String() {GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString()}

        ' The report is filtered to the current document number, with txtFaktur.Text placed
        ' unescaped inside the quotes. The print panel is closed afterwards.
        ShowReportRibbon(Application.StartupPath & "\Report\FStockOpname.repx", "[NO_FAKTUR] = '" & txtFaktur.Text & "'", ParamNames, ParamValues, "Print Stock Opname", True, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
        PanelCetak.Visible = False

    End Sub

    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        Dim ParamNames() As String = New String() {"NamaPerusahaan"}
        Dim ParamValues() As String = New String() {GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString()}

        ' The same report call as the other print button; only the sixth argument differs, False
        ' here instead of True.
        ShowReportRibbon(Application.StartupPath & "\Report\FStockOpname.repx", "[NO_FAKTUR] = '" & txtFaktur.Text & "'", ParamNames, ParamValues, "Print Stock Opname", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
        PanelCetak.Visible = False

    End Sub
End Class
