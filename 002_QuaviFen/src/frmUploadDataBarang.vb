' Imports item master rows from the first sheet of an .xls workbook into the MBARANG table.
' Through lookup prompts the user picks the workbook, one item group and unit for serial-tracked
' rows, and another group and unit for the rest. UploadBarang then reads Sheet1 through the Jet
' OLE DB provider and classifies each row by its third column. It gives each row the next free
' code from AutoKode and inserts it unless an item with the same name and tracking type already
' exists. A numbered result for each row is written to the memo through txtMemo while the loop
' runs on the UI thread.
Imports QuaviFen.ModulGlobal
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Public Class frmUploadDataBarang
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Prepares a value for a single-quoted SQL literal by doubling backslashes and apostrophes, so
    ''' O'Ne\x becomes O''Ne\\x. Nothing yields an empty string rather than an error. Row data and
    ''' picked codes pass through it before they are placed between quotes.
    ''' </summary>
    Private Shared Function EscapeSqlText(ByVal s As String) As String
        If s Is Nothing Then Return ""
        Return s.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Returns the lowest five-digit code from 00001 to 99999 not yet used in MBARANG for group
    ''' KLP. Gaps are reused: with 00001 and 00003 taken it returns 00002. Any error is passed to the caller.
    ''' </summary>
    Private Function AutoKode(ByVal KLP As String) As String
        Try
            Dim sKode As String = ""
            Dim j As Integer
            Dim ds As New DataSet

            ds = BELREVEX.CELLULAR.GetDataSet("MBARANG", "SELECT IFNULL(MAX(CAST(KODE AS SIGNED)),0)+1 AS KODE FROM MBARANG WHERE KLP='" & EscapeSqlText(KLP) & "'" & " AND KODE REGEXP '^-?[0-9]+$'")

            ' Probes candidate codes in ascending order, with one database lookup per candidate.
            ' As in the duplicate check in UploadBarang, a True result means a matching row
            ' exists, so the first False ends the search. The cost grows with how many codes from
            ' 00001 upward are already used. If all 99999 are taken, the loop ends with sKode left
            ' at 99999.
            For j = 1 To 99999
                sKode = j.ToString("00000")
                If Not BELREVEX.CELLULAR.bValidFieldValue("MBARANG", "KLP='" & EscapeSqlText(KLP) & "' AND KODE='" & sKode & "'") Then
                    Exit For
                End If
            Next

            Return sKode

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Appends text to the upload log in the memo and repaints it at once, since the upload runs on
    ''' the UI thread; the caret goes to the end, after the newest line.
    ''' </summary>
    Private Sub txtMemo(ByVal memo As MemoEdit, ByVal sText As String)
        memo.Text &= sText
        memo.SelectionStart = memo.Text.Length
        memo.Update()
    End Sub

    ''' <summary>
    ''' Checks the five pickers, then imports every row of Sheet1. Each row is handled in its own
    ''' Try, so one bad row is logged and the loop moves on. An error opening or reading the
    ''' workbook is shown in a message box instead. h numbers the memo lines, with one line per row
    ''' whatever its outcome.
    ''' </summary>
    Private Sub UploadBarang()
        Dim h As Long = 0

        ' All five inputs are required even if the sheet holds only one kind of row. The first
        ' empty one gets focus, and the upload stops before touching the database.
        If txtBarang.Text = "" Then
            MsgBox("Pilih Path Excel dahulu..", vbInformation, "Error")
            txtBarang.Focus()
            Exit Sub
        End If

        If txtKlp.Text = "" Then
            MsgBox("Pilih Kelompok Barang Dengan SN dahulu..", vbInformation, "Error")
            txtKlp.Focus()
            Exit Sub
        End If

        If txtKlp2.Text = "" Then
            MsgBox("Pilih Kelompok Barang Tanpa SN dahulu..", vbInformation, "Error")
            txtKlp2.Focus()
            Exit Sub
        End If

        If txtStn.Text = "" Then
            MsgBox("Pilih Satuan Dengan SN dahulu..", vbInformation, "Error")
            txtStn.Focus()
            Exit Sub
        End If

        If txtStn2.Text = "" Then
            MsgBox("Pilih Satuan Tanpa SN dahulu..", vbInformation, "Error")
            txtStn2.Focus()
            Exit Sub
        End If

        txtMemo(MemoEdit1, "UPLOAD EXCEL MASTER BARANG" & vbNewLine)
        txtMemo(MemoEdit1, "=======================================================" & vbNewLine)

        Dim cn As System.Data.OleDb.OleDbConnection
        Dim JENIS_BARANG, KODE_BARANG, PN, NAMA_BARANG, KLP, SATUAN As String
        Try
            Dim strFilePath As String
            Dim strSheetName As String
            JENIS_BARANG = ""
            KLP = ""
            KODE_BARANG = ""
            SATUAN = ""

            strFilePath = txtBarang.Text
            strSheetName = "Sheet1"
            ' HDR=YES treats the first sheet row as column headers, so data starts at the second
            ' row and columns are read by position 0, 1 and 2 below. IMEX=1 has the provider read
            ' mixed-type columns as text. The sheet must be named Sheet1.
            cn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & strFilePath & _
            ";Extended Properties=""" & "Excel 8.0;IMEX=1;HDR=YES;" & """")

            Dim da As New System.Data.OleDb.OleDbDataAdapter("select * from [" & strSheetName & "$]", cn)
            Dim ds As New DataSet
            ' Fill opens and closes the connection itself and loads the whole sheet into memory
            ' before any insert starts.
            da.Fill(ds)

            PB3.Text = 0
            PB3.Properties.Step = 1
            PB3.Properties.PercentView = True
            PB3.Properties.Minimum = 0
            ' With Maximum equal to the row count and a step of 1, the bar reaches 100% after the
            ' last row; for 4 rows, each step adds 25%.
            PB3.Properties.Maximum = ds.Tables(0).Rows.Count

            Dim i As Integer
            For i = 0 To ds.Tables(0).Rows.Count - 1
                Try
                    ' The step is taken before the row is processed, so skipped and failed rows
                    ' still advance the bar.
                    PB3.PerformStep()
                    PB3.Update()

                    ' A column 2 holding exactly SN marks a serial-tracked item: TRACKING 1 with
                    ' the first group and unit. Any other value, blank included, gives TRACKING 2
                    ' with the second group and unit.
                    If ds.Tables(0).Rows(i).Item(2).ToString = "SN" Then
                        JENIS_BARANG = "1"
                        KLP = txtKlp.Text
                        SATUAN = txtStn.Text
                    Else
                        JENIS_BARANG = "2"
                        KLP = txtKlp2.Text
                        SATUAN = txtStn2.Text
                    End If

                    ' The code is chosen within the row's group before the duplicate check, so it
                    ' is computed even for rows that end up skipped. Each insert lands before the
                    ' next row's lookup, so consecutive new rows in one group take the lowest free
                    ' codes in turn, e.g. 00004 then 00005.
                    KODE_BARANG = AutoKode(KLP)

                    ' Duplicates are matched on name plus tracking type, after apostrophes become
                    ' backticks exactly as the insert stores them. The same name can therefore
                    ' exist once as an SN item and once as a non-SN item. A match logs the row and
                    ' jumps to lanjut, skipping the insert.
                    If BELREVEX.CELLULAR.bValidFieldValue("MBARANG", "NAMA='" & EscapeSqlText(ds.Tables(0).Rows(i).Item(1).ToString.Replace("'", "`")) & "' AND TRACKING='" & JENIS_BARANG & "' ") Then
                        h = h + 1
                        txtMemo(MemoEdit1, h & ". " & ds.Tables(0).Rows(i).Item(1).ToString & " sudah ada :  error" & vbNewLine)
                        GoTo lanjut
                    End If

                    ' PN gets the name cut to its first 49 characters and NAMA the full name.
                    ' Prices and stock limits start at 0, KET is '-', AKTIF is '1', and BARCODE
                    ' comes from sheet column 0.
                    BELREVEX.CELLULAR.sSQL = "INSERT INTO " & "MBARANG(KLP,KODE,PN,NAMA,TRACKING,SATUAN,BELI,JUAL,HBELI,HJUAL,MIN_JUAL,MIN_STOCK,MAX_STOCK,KET,AKTIF,BARCODE) VALUES ("
                    BELREVEX.CELLULAR.sSQL = BELREVEX.CELLULAR.sSQL & "'" & EscapeSqlText(KLP) & "',"
                    BELREVEX.CELLULAR.sSQL = BELREVEX.CELLULAR.sSQL & "'" & EscapeSqlText(KODE_BARANG) & "',"
                    BELREVEX.CELLULAR.sSQL = BELREVEX.CELLULAR.sSQL & "'" & EscapeSqlText(Strings.Left(ds.Tables(0).Rows(i).Item(1).ToString.Replace("'", "`"), 49)) & "',"
                    BELREVEX.CELLULAR.sSQL = BELREVEX.CELLULAR.sSQL & "'" & EscapeSqlText(ds.Tables(0).Rows(i).Item(1).ToString.Replace("'", "`")) & "',"
                    BELREVEX.CELLULAR.sSQL = BELREVEX.CELLULAR.sSQL & "'" & JENIS_BARANG & "',"
                    BELREVEX.CELLULAR.sSQL = BELREVEX.CELLULAR.sSQL & "'" & EscapeSqlText(SATUAN) & "',0,0,0,0,0,0,0,'-','1',"
                    BELREVEX.CELLULAR.sSQL = BELREVEX.CELLULAR.sSQL & "'" & EscapeSqlText(ds.Tables(0).Rows(i).Item(0).ToString.Replace("'", "`")) & "')"
                    BELREVEX.CELLULAR.ExecuteSQL(BELREVEX.CELLULAR.sSQL)

                    ' Row numbers count every outcome. With three rows where the second is a
                    ' duplicate, the memo reads 1 success, 2 sudah ada error, 3 success.
                    h = h + 1
                    txtMemo(MemoEdit1, h & ". " & ds.Tables(0).Rows(i).Item(1).ToString.Replace("'", "`") & "  :  success" & vbNewLine)
' The label sits at the end of the Try, so a skipped duplicate goes straight on to the next row.
lanjut:
                Catch ex As Exception
                    h = h + 1
                    txtMemo(MemoEdit1, h & ". " & ex.Message & "  :  error" & vbNewLine)
                End Try
            Next

            h = h + 1
            txtMemo(MemoEdit1, "- FINISH - " & vbNewLine)
            cn.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub frmUploadDataBarang_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Escape closes the form, just as SimpleButton2 does.
    ''' </summary>
    Private Sub frmUploadDataBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' Runs the whole import synchronously, so the form stays busy until the last row is
        ' logged.
        UploadBarang()
    End Sub

    Private Sub txtBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtBarang.EditValueChanged

    End Sub

    Private Sub txtBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtBarang.ButtonClick
        ' Offers only .xls files, matching the Jet 4.0 provider and Excel 8.0 format that
        ' UploadBarang opens. Cancelling leaves the current path unchanged.
        With OpenFileDialog1
            .Filter = "Excel files (*.xls)|*.xls"
            .FilterIndex = 2
            .RestoreDirectory = True
            .FileName = ""
            If .ShowDialog() = DialogResult.OK Then
                txtBarang.Text = .FileName
                Exit Sub
            End If
        End With
    End Sub

    Private Sub txtKlp_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlp.ButtonClick
        With txtKlp
            Dim sSQL As String
            Dim sCapt(3) As String
            Dim iWid(3) As Integer
            Dim bVis(3) As Boolean
            ' Indents group names by three spaces per level above SUB_INDEX 2, so the list reads
            ' as a tree; a level-4 group shows six leading spaces. Levels outside 2 to 7 match no
            ' WHEN branch and give a null name.
            sSQL = "SELECT CASE WHEN SUB_INDEX=2 THEN NAMA" & _
                   " WHEN SUB_INDEX=3 THEN CONCAT('   ',NAMA)" & _
                   " WHEN SUB_INDEX=4 THEN CONCAT('      ',NAMA)" & _
                   " WHEN SUB_INDEX=5 THEN CONCAT('         ',NAMA)" & _
                   " WHEN SUB_INDEX=6 THEN CONCAT('            ',NAMA)" & _
                   " WHEN SUB_INDEX=7 THEN CONCAT('               ',NAMA) END AS NAMA,INISIAL,KODE AS KODE2,SUB_INDEX FROM MKLPBARANG"

            sCapt(0) = "Kelompok Barang"
            sCapt(1) = "Inisial"
            sCapt(2) = "Kode"
            sCapt(3) = "Index"

            iWid(0) = 300
            iWid(1) = 150
            iWid(2) = 100
            ' The Index column is given zero width here and is hidden through bVis(3) below.
            iWid(3) = 0

            bVis(0) = True
            bVis(1) = True
            bVis(2) = True
            bVis(3) = False

            If ShowPrompt("Prompt Group Barang", sSQL, "MKLPBARANG", sCapt, False, {"INISIAL", "SUB_INDEX"}, iWid, bVis, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                ' sValues(2) is stored in the box. UploadBarang uses this text as KLP for rows
                ' marked SN.
                .Text = sValues(2)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same group prompt as txtKlp, but it fills the group used for rows not marked SN.
    ''' </summary>
    Private Sub txtKlp2_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlp2.ButtonClick
        With txtKlp2
            Dim sSQL As String
            Dim sCapt(3) As String
            Dim iWid(3) As Integer
            Dim bVis(3) As Boolean
            sSQL = "SELECT CASE WHEN SUB_INDEX=2 THEN NAMA" & _
                   " WHEN SUB_INDEX=3 THEN CONCAT('   ',NAMA)" & _
                   " WHEN SUB_INDEX=4 THEN CONCAT('      ',NAMA)" & _
                   " WHEN SUB_INDEX=5 THEN CONCAT('         ',NAMA)" & _
                   " WHEN SUB_INDEX=6 THEN CONCAT('            ',NAMA)" & _
                   " WHEN SUB_INDEX=7 THEN CONCAT('               ',NAMA) END AS NAMA,INISIAL,KODE AS KODE2,SUB_INDEX FROM MKLPBARANG"

            sCapt(0) = "Kelompok Barang"
            sCapt(1) = "Inisial"
            sCapt(2) = "Kode"
            sCapt(3) = "Index"

            iWid(0) = 300
            iWid(1) = 150
            iWid(2) = 100
            iWid(3) = 0

            bVis(0) = True
            bVis(1) = True
            bVis(2) = True
            bVis(3) = False

            If ShowPrompt("Prompt Group Barang", sSQL, "MKLPBARANG", sCapt, False, {"INISIAL", "SUB_INDEX"}, iWid, bVis, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                .Text = sValues(2)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Picks the unit written to SATUAN for rows marked SN; sValues(1) is stored in the box.
    ''' </summary>
    Private Sub txtStn_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtStn.ButtonClick
        With txtStn
            Dim sSQL As String
            Dim sCapt(1) As String
            Dim iWid(1) As Integer
            Dim bVis(1) As Boolean
            sSQL = "SELECT NAMA,KODE FROM MSATUAN"
            sCapt(0) = "Nama"
            sCapt(1) = "Kode"
            iWid(0) = 150
            iWid(1) = 75
            bVis(0) = True
            bVis(1) = True
            If ShowPrompt("Prompt Satuan", sSQL, "MSATUAN", sCapt, False, New String() {}, iWid, bVis, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                .Text = sValues(1)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same unit prompt as txtStn, for rows not marked SN.
    ''' </summary>
    Private Sub txtStn2_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtStn2.ButtonClick
        With txtStn2
            Dim sSQL As String
            Dim sCapt(1) As String
            Dim iWid(1) As Integer
            Dim bVis(1) As Boolean
            sSQL = "SELECT NAMA,KODE FROM MSATUAN"
            sCapt(0) = "Nama"
            sCapt(1) = "Kode"
            iWid(0) = 150
            iWid(1) = 75
            bVis(0) = True
            bVis(1) = True
            If ShowPrompt("Prompt Satuan", sSQL, "MSATUAN", sCapt, False, New String() {}, iWid, bVis, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                .Text = sValues(1)
            End If
        End With
    End Sub
End Class
