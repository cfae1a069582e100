' Imports .xls worksheets into database tables by generating one INSERT per spreadsheet row. Each
' Upload method takes the path typed in its own ButtonEdit and reads Sheet1 into a DataSet through
' the Jet OLE DB provider. It then advances a progress bar per row, skips rows for which
' bValidFieldValue returns True on the key condition, and builds the statement in the shared sSQL
' string for ExecuteSQL. SimpleButton1_Click drives the run in a fixed order and calls each upload
' only when its path box is filled. It then clears LPERSEDIAANAKHIR, runs the tracking uploads
' and, when either ran, PersediaanAkhir.
Imports BELREVEX.CELLULAR
Imports System.Data.OleDb

Partial Public Class frmTransferData
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The text of each ButtonEdit read in SimpleButton1_Click is a workbook path that the upload
    ''' methods put directly into the Jet Data Source. An empty text makes the click handler skip
    ''' that upload entirely.
    ''' </summary>
    Friend WithEvents txtAwalPiutang As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtAwalHutang As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtGudang As DevExpress.XtraEditors.ButtonEdit
    ''' <summary>
    ''' PB1 to PB5 are the row progress bars of UploadGudang, UploadKelBarang, UploadBarang,
    ''' UploadSatuan and UploadKelSupplier. Each one is re-ranged to its sheet's row count when its
    ''' upload starts.
    ''' </summary>
    Friend WithEvents PB1 As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents txtTipeBayar As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtKlpBarang As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents PB2 As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents txtSalesman As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtBarang As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents PB3 As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents txtPelanggan As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtSatuan As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents PB4 As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents txtKelPelanggan As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtKelSupplier As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents PB5 As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents txtSupplier As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents ButtonEdit1 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents ButtonEdit2 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents PB14 As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaSupp2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtSupp2 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GroupControl4 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl5 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl

    ''' <summary>
    ''' Uploads run strictly in this order, one after another on the UI thread. A later sheet is
    ''' read only after the earlier uploads have finished or given up.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click
        If txtGudang.Text <> "" Then
            UploadGudang()
        End If
        If txtKlpBarang.Text <> "" Then
            UploadKelBarang()
        End If
        If txtBarang.Text <> "" Then
            UploadBarang()
        End If
        If txtSatuan.Text <> "" Then
            UploadSatuan()
        End If
        If txtKelSupplier.Text <> "" Then
            UploadKelSupplier()
        End If
        If txtSupplier.Text <> "" Then
            UploadSupplier()
        End If
        If txtKelPelanggan.Text <> "" Then
            UploadKelPelanggan()
        End If
        If txtPelanggan.Text <> "" Then
            UploadPelanggan()
        End If
        If txtSalesman.Text <> "" Then
            UploadSalesman()
        End If
        If txtTipeBayar.Text <> "" Then
            UploadTipeBayar()
        End If
        If txtAwalHutang.Text <> "" Then
            UploadAwalHutang()
        End If
        If txtAwalPiutang.Text <> "" Then
            UploadAwalPiutang()
        End If
        ' This DELETE runs on every click, so LPERSEDIAANAKHIR is emptied whether or not a
        ' tracking workbook was chosen.
        ExecuteSQL("DELETE FROM LPERSEDIAANAKHIR")

        ' The flag makes PersediaanAkhir run once after the tracking uploads, even when both
        ' tracking boxes are filled, and not at all when neither is.
        Dim FLAG_PERSEDIAAN_AKHIR As Boolean = False
        If ButtonEdit1.Text <> "" Then
            ProsesUploadTracking1()
            FLAG_PERSEDIAAN_AKHIR = True
        End If
        If ButtonEdit2.Text <> "" Then
            ProsesUploadTracking2()
            FLAG_PERSEDIAAN_AKHIR = True
        End If
        If FLAG_PERSEDIAAN_AKHIR = True Then
            PersediaanAkhir()
        End If
        ' The Upload methods shown catch their own exceptions and show them in separate message
        ' boxes. This success message therefore still appears after rows or whole sheets have
        ' failed.
        MsgBox("Transfer Data Berhasil.", MsgBoxStyle.Information, "Pesan")
    End Sub

    Private Sub UploadGudang()
        Dim DBConnection As OleDbConnection
        Dim DBAdapter As OleDbDataAdapter
        Dim dsExcel As DataSet
        Dim xLoc As String
        xLoc = txtGudang.Text
        Try
            Dim ExcelPath, ExcelSheet, ExcelCon As String
            ExcelPath = txtGudang.Text
            ExcelSheet = "Sheet1"
            ' Excel 8.0 through Jet 4.0 reads .xls workbooks. HDR=YES takes the first sheet row as
            ' column headers, so Rows(0) is the first data row and cells are read by column
            ' position. IMEX=1 reads mixed-type columns as text.
            ExcelCon = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & ExcelPath & ";Extended Properties=""Excel 8.0;IMEX=1;HDR=YES;"""
            DBConnection = New OleDbConnection(ExcelCon)
            ' "Sheet1$" addresses the whole worksheet named Sheet1. A workbook without that sheet
            ' makes Fill throw, and the outer Catch shows the message.
            DBAdapter = New OleDbDataAdapter("select * from [" & ExcelSheet & "$]", DBConnection)
            dsExcel = New DataSet()
            DBAdapter.Fill(dsExcel)
            PB1.Text = 0
            PB1.Properties.Step = 1
            PB1.Properties.PercentView = True
            PB1.Properties.Minimum = 0
            ' With Minimum 0, Maximum equal to the row count and Step 1, the bar reaches 100% on
            ' the last row; for example, a 40-row sheet moves 2.5% per row. An empty sheet leaves
            ' the loop unrun.
            PB1.Properties.Maximum = dsExcel.Tables(0).Rows.Count
            ' This loop has no per-row Try, so a failing row ends the whole method through the
            ' outer Catch. Rows inserted before it remain.
            For i = 0 To dsExcel.Tables(0).Rows.Count - 1
                PB1.PerformStep()
                ' Update repaints the bar immediately, because the loop never yields to the
                ' message loop. The step comes before the skip check, so skipped rows still
                ' advance the bar.
                PB1.Update()
                ' The condition compares KODE with the escaped column-0 value. When
                ' bValidFieldValue returns True, the row is skipped before any INSERT is built.
                If bValidFieldValue("MGUDANG", "KODE='" & EscapeSql(dsExcel.Tables(0).Rows(i)(0).ToString) & "'") = True Then Continue For
                sSQL = "INSERT INTO MGUDANG(CABANG,KODE,NAMA,AL1,AL2,TELP) VALUES ("
                ' CABANG is the literal '00' here, while the other uploads use sTokoPusat.
                sSQL = sSQL & "'00',"
                sSQL = sSQL & "'" & EscapeSql(dsExcel.Tables(0).Rows(i)(0).ToString) & "',"
                ' Apostrophes in the name are turned into backticks before escaping, so the stored
                ' name contains a backtick where the sheet had a quote.
                sSQL = sSQL & "'" & EscapeSql(dsExcel.Tables(0).Rows(i)(1).ToString.Replace("'", "`")) & "',"
                sSQL = sSQL & "'" & EscapeSql(dsExcel.Tables(0).Rows(i)(2).ToString) & "',"
                sSQL = sSQL & "'" & EscapeSql(dsExcel.Tables(0).Rows(i)(3).ToString) & "',"
                sSQL = sSQL & "'" & EscapeSql(dsExcel.Tables(0).Rows(i)(4).ToString) & "')"
                ExecuteSQL(sSQL)
            Next
            DBConnection.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
        End Try
    End Sub

    ''' <summary>
    ''' Opening and reading the sheet are inside the outer Try here, so an error there shows a message
    ''' and this method returns.
    ''' </summary>
    Private Sub UploadKelBarang()
        Dim DBConnection As OleDbConnection
        Dim DBAdapter As OleDbDataAdapter
        Dim dsExcel As DataSet
        Dim xLoc As String
        xLoc = txtKlpBarang.Text
        Try
        Dim ExcelPath, ExcelSheet, ExcelCon As String
        ExcelPath = txtKlpBarang.Text
        ExcelSheet = "Sheet1"
        ExcelCon = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & ExcelPath & ";Extended Properties=""Excel 8.0;IMEX=1;HDR=YES;"""
        DBConnection = New OleDbConnection(ExcelCon)
        DBAdapter = New OleDbDataAdapter("select * from [" & ExcelSheet & "$]", DBConnection)
        dsExcel = New DataSet()
        DBAdapter.Fill(dsExcel)

        PB2.Text = 0
        PB2.Properties.Step = 1
        PB2.Properties.PercentView = True
        PB2.Properties.Minimum = 0
        PB2.Properties.Maximum = dsExcel.Tables(0).Rows.Count
        For i = 0 To dsExcel.Tables(0).Rows.Count - 1
            ' The per-row Try shows a failing row's message and then continues with the next row.
            ' The outer Try covers only the opening of the workbook and the reading of the sheet.
            Try
                PB2.PerformStep()
                PB2.Update()
                If bValidFieldValue("MKLPBARANG", "KODE='" & EscapeSql(dsExcel.Tables(0).Rows(i)(0).ToString) & "'") = True Then Continue For
                sSQL = "INSERT INTO MKLPBARANG(CABANG,KODE,INISIAL,NAMA,TRACKING,SATUAN,BELI,JUAL,MIN_JUAL,SUB_INDEX) VALUES ("
                ' CABANG comes from sTokoPusat rather than from the sheet.
                sSQL = sSQL & "'" & sTokoPusat & "',"
                sSQL = sSQL & "'" & EscapeSql(dsExcel.Tables(0).Rows(i)(0).ToString) & "',"
                sSQL = sSQL & "'" & EscapeSql(dsExcel.Tables(0).Rows(i)(1).ToString) & "',"
                sSQL = sSQL & "'" & EscapeSql(dsExcel.Tables(0).Rows(i)(2).ToString.Replace("'", "`")) & "',"
                sSQL = sSQL & "'" & EscapeSql(dsExcel.Tables(0).Rows(i)(3).ToString) & "',"        '<-- TRACKING
                sSQL = sSQL & "'" & EscapeSql(dsExcel.Tables(0).Rows(i)(4).ToString) & "',"        '<-- SATUAN
                ' CDbl throws on a blank or non-numeric cell, which sends that row to the Catch.
                ' The Double becomes text in the invariant culture, so the SQL always uses a
                ' period as the decimal separator.
                sSQL = sSQL & CDbl(dsExcel.Tables(0).Rows(i)(5)).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","                  '<-- BELI
                sSQL = sSQL & CDbl(dsExcel.Tables(0).Rows(i)(6)).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","                  '<-- JUAL
                sSQL = sSQL & CDbl(dsExcel.Tables(0).Rows(i)(7)).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","                  '<-- MIN JUAL
                ' SUB_INDEX counts the dot-separated parts of the column-1 INISIAL value. For
                ' example, "01.02.03" gives 3 and "05" gives 1, and an empty cell also gives 1.
                ' The count is a plain integer, so it needs no quoting.
                sSQL = sSQL & dsExcel.Tables(0).Rows(i)(1).ToString.Split(".").Length & ")"      '<-- SUB INDEX
                ExecuteSQL(sSQL)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly)
            End Try
        Next
        DBConnection.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
        End Try
    End Sub

    Private Sub UploadBarang()
        Dim DBConnection As OleDbConnection
        Dim DBAdapter As OleDbDataAdapter
        Dim dsExcel As DataSet
        Dim xLoc As String
        xLoc = txtBarang.Text
        ' Columns are read by position: 0 KLP, 1 KODE, 2 PN, 3 NAMA, 4 TRACKING, 5 SATUAN, 6 BELI,
        ' 7 JUAL, 8 MIN_JUAL, 9 MIN_STOCK, 10 MAX_STOCK, 11 KET, 12 BARCODE.
        Try
            Dim ExcelPath, ExcelSheet, ExcelCon As String
            ExcelPath = txtBarang.Text
            ExcelSheet = "Sheet1"
            ExcelCon = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & ExcelPath & ";Extended Properties=""Excel 8.0;IMEX=1;HDR=YES;"""
            DBConnection = New OleDbConnection(ExcelCon)
            DBAdapter = New OleDbDataAdapter("select * from [" & ExcelSheet & "$]", DBConnection)
            dsExcel = New DataSet()
            DBAdapter.Fill(dsExcel)

            PB3.Text = 0
            PB3.Properties.Step = 1
            PB3.Properties.PercentView = True
            PB3.Properties.Minimum = 0
            PB3.Properties.Maximum = dsExcel.Tables(0).Rows.Count
            For i = 0 To dsExcel.Tables(0).Rows.Count - 1
                Try
                    PB3.PerformStep()
                    PB3.Update()
                    ' The first skip test uses the group and code pair from columns 0 and 1.
                    If bValidFieldValue("MBARANG", "KLP='" & EscapeSql(dsExcel.Tables(0).Rows(i)(0).ToString) & "' AND KODE='" & EscapeSql(dsExcel.Tables(0).Rows(i)(1).ToString) & "' ") = True Then Continue For
                    ' The second skip test uses the name with the tracking value. CInt throws on a
                    ' blank or non-numeric cell, sending the row to the Catch, and it rounds
                    ' halves to even, so 2.5 becomes 2.
                    If bValidFieldValue("MBARANG", "NAMA='" & EscapeSql(dsExcel.Tables(0).Rows(i)(3).ToString) & "' AND TRACKING='" & CInt(dsExcel.Tables(0).Rows(i)(4)) & "' ") = True Then Continue For
                    sSQL = "INSERT INTO MBARANG(KLP,KODE,PN,NAMA,TRACKING,SATUAN,BELI,JUAL,HBELI,HJUAL,MIN_JUAL,MIN_STOCK,MAX_STOCK,KET,AKTIF,BARCODE) VALUES ("
                    sSQL = sSQL & "'" & EscapeSql(dsExcel.Tables(0).Rows(i)(0).ToString) & "',"
                    sSQL = sSQL & "'" & EscapeSql(dsExcel.Tables(0).Rows(i)(1).ToString) & "',"
                    sSQL = sSQL & "'" & EscapeSql(dsExcel.Tables(0).Rows(i)(2).ToString.Replace("'", "`")) & "',"
                    sSQL = sSQL & "'" & EscapeSql(dsExcel.Tables(0).Rows(i)(3).ToString.Replace("'", "`")) & "',"
                    ' TRACKING goes in unquoted as the same CInt value used in the skip test
                    ' above.
                    sSQL = sSQL & CInt(dsExcel.Tables(0).Rows(i)(4)) & "," ' Tracking
                    sSQL = sSQL & "'" & EscapeSql(dsExcel.Tables(0).Rows(i)(5).ToString) & "'," '(Satuan)
                    ' Columns 6 and 7 are written twice, first as BELI and JUAL and again as HBELI
                    ' and HJUAL, so both pairs start with equal values.
                    sSQL = sSQL & CDbl(dsExcel.Tables(0).Rows(i)(6)).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    sSQL = sSQL & CDbl(dsExcel.Tables(0).Rows(i)(7)).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    sSQL = sSQL & CDbl(dsExcel.Tables(0).Rows(i)(6)).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    sSQL = sSQL & CDbl(dsExcel.Tables(0).Rows(i)(7)).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    ' Columns 8 to 10 fill MIN_JUAL, MIN_STOCK and MAX_STOCK. Each passes through
                    ' CDbl, so a blank cell fails the row.
                    sSQL = sSQL & CDbl(dsExcel.Tables(0).Rows(i)(8)).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    sSQL = sSQL & CDbl(dsExcel.Tables(0).Rows(i)(9)).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    sSQL = sSQL & CDbl(dsExcel.Tables(0).Rows(i)(10)).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'"
                    ' KET comes from column 11, AKTIF is always '1' for imported items, and
                    ' BARCODE is taken from column 12.
                    sSQL = sSQL & EscapeSql(dsExcel.Tables(0).Rows(i)(11).ToString) & "','1','"
                    sSQL = sSQL & EscapeSql(dsExcel.Tables(0).Rows(i)(12).ToString) & "')"
                    ExecuteSQL(sSQL)
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.OkOnly)
                End Try
            Next
            DBConnection.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
        End Try
    End Sub

    Private Sub UploadSatuan()
        Dim DBConnection As OleDbConnection
        Dim DBAdapter As OleDbDataAdapter
        Dim dsExcel As DataSet
        Dim xLoc As String
        xLoc = txtSatuan.Text
        Try
            Dim ExcelPath, ExcelSheet, ExcelCon As String
            ExcelPath = txtSatuan.Text
            ExcelSheet = "Sheet1"
            ExcelCon = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & ExcelPath & ";Extended Properties=""Excel 8.0;IMEX=1;HDR=YES;"""
            DBConnection = New OleDbConnection(ExcelCon)
            DBAdapter = New OleDbDataAdapter("select * from [" & ExcelSheet & "$]", DBConnection)
            dsExcel = New DataSet()
            DBAdapter.Fill(dsExcel)
            PB4.Text = 0
            PB4.Properties.Step = 1
            PB4.Properties.PercentView = True
            PB4.Properties.Minimum = 0
            PB4.Properties.Maximum = dsExcel.Tables(0).Rows.Count
            ' As in UploadGudang, there is no per-row Try, so one bad row stops this sheet at that
            ' point.
            For i = 0 To dsExcel.Tables(0).Rows.Count - 1
                PB4.PerformStep()
                PB4.Update()
                If bValidFieldValue("MSATUAN", "KODE='" & EscapeSql(dsExcel.Tables(0).Rows(i)(0).ToString) & "'") = True Then Continue For
                ' MSATUAN takes only KODE from column 0 and NAMA from column 1, with sTokoPusat as
                ' CABANG.
                sSQL = "INSERT INTO MSATUAN(CABANG,KODE,NAMA) VALUES ("
                sSQL = sSQL & "'" & sTokoPusat & "',"
                sSQL = sSQL & "'" & EscapeSql(dsExcel.Tables(0).Rows(i)(0).ToString) & "',"
                sSQL = sSQL & "'" & EscapeSql(dsExcel.Tables(0).Rows(i)(1).ToString.Replace("'", "`")) & "')"
                ExecuteSQL(sSQL)
            Next
            DBConnection.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
        End Try
    End Sub


    Private Sub UploadKelSupplier()
        Dim DBConnection As OleDbConnection
        Dim DBAdapter As OleDbDataAdapter
        Dim dsExcel As DataSet
        Dim xLoc As String
        xLoc = txtKelSupplier.Text
        Try
            Dim ExcelPath, ExcelSheet, ExcelCon As String
            ExcelPath = txtKelSupplier.Text
            ExcelSheet = "Sheet1"
            ExcelCon = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & ExcelPath & ";Extended Properties=""Excel 8.0;IMEX=1;HDR=YES;"""
            DBConnection = New OleDbConnection(ExcelCon)
            DBAdapter = New OleDbDataAdapter("select * from [" & ExcelSheet & "$]", DBConnection)
            dsExcel = New DataSet()
            DBAdapter.Fill(dsExcel)
            PB5.Text = 0
            PB5.Properties.Step = 1
            PB5.Properties.PercentView = True
            PB5.Properties.Minimum = 0
            PB5.Properties.Maximum = dsExcel.Tables(0).Rows.Count
            ' This loop has no per-row Try either, so an error in any row ends the sheet through
            ' the outer Catch.
            For i = 0 To dsExcel.Tables(0).Rows.Count - 1
                PB5.PerformStep()
                PB5.Update()
                If bValidFieldValue("MKLPSUPPLIER", "KODE='" & EscapeSql(dsExcel.Tables(0).Rows(i)(0).ToString) & "'") = True Then Continue For
                sSQL = "INSERT INTO MKLPSUPPLIER(CABANG,KODE,INISIAL,NAMA,SUB_INDEX) VALUES ("
                sSQL = sSQL & "'" & sTokoPusat & "',"
                sSQL = sSQL & "'" & EscapeSql(dsExcel.Tables(0).Rows(i)(0).ToString) & "',"
                sSQL = sSQL & "'" & EscapeSql(dsExcel.Tables(0).Rows(i)(1).ToString) & "',"
                sSQL = sSQL & "'" & EscapeSql(dsExcel.Tables(0).Rows(i)(2).ToString.Replace("'", "`")) & "',"
                ' SUB_INDEX follows the same rule as in UploadKelBarang: the number of
                ' period-separated parts in the INISIAL cell, column 1.
                sSQL = sSQL & dsExcel.Tables(0).Rows(i)(1).ToString.Split(".").Length & ")"
                ExecuteSQL(sSQL)
            Next
            DBConnection.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
        End Try
    End Sub

    ''' <summary>
    ''' MySqlHelper.EscapeString backslash-escapes quotes, backslashes and similar special
    ''' characters, but adds no surrounding quotes. Callers place the result between single quotes
    ''' themselves. Numeric values never pass through here.
    ''' </summary>
    Private Shared Function EscapeSql(ByVal value As String) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(value)
    End Function

End Class
