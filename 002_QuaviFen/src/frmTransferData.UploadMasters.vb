' Imports master data and opening payable and receivable balances from Excel sheets into the
' database, one routine per target table. Each routine reads Sheet1 of the .xls path typed in its
' own text box, sizes its own progress bar to the row count, and builds one INSERT per row that it
' hands to ExecuteSQL. The master uploads insert a row only when bValidFieldValue returns False
' for its KODE. The two balance uploads insert only when it returns True for the supplier or
' customer code. Suppliers and customers therefore have to be uploaded before their opening
' balances, or those balance rows are skipped.
Imports System
Imports System.Data
Imports DevExpress
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports
Imports DevExpress.XtraCharts
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraReports.UI
Imports BELREVEX

Partial Public Class frmTransferData
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Each upload drives its own bar: PB6 suppliers, PB7 customer groups, PB8 customers, PB9
    ''' salesmen, PB10 payment types, PB11 opening payables and PB12 opening receivables.
    ''' </summary>
    Friend WithEvents PB12 As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents PB11 As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents PB10 As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents PB9 As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents PB8 As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents PB7 As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents PB6 As DevExpress.XtraEditors.ProgressBarControl

    ''' <summary>
    ''' Adds suppliers from the sheet. Existing codes are left untouched, so uploading the same file
    ''' twice adds nothing the second time.
    ''' </summary>
    Private Sub UploadSupplier()   'TABEL MSUPPLIER
        Dim sFile As String = txtSupplier.Text
        Dim Conn As System.Data.OleDb.OleDbConnection
        Try
            Dim strExcel As String = txtSupplier.Text
            Dim strSheet As String = "Sheet1"
            ' The first sheet row is taken as headers, so Item(0) is the first data column. IMEX=1
            ' returns mixed columns as text, and that is why numeric cells go through CDbl below.
            Conn = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & strExcel & ";" & _
                               "Extended Properties=""Excel 8.0;IMEX=1;HDR=YES;""")
            Dim da As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter("select * from [" & strSheet & "$]", Conn)
            Dim ds As DataSet = New DataSet()
            da.Fill(ds)

            'PROGRESS BAR CONTROL
            PB6.Text = 0 : PB6.Properties.Step = 1
            PB6.Properties.PercentView = True : PB6.Properties.Minimum = 0
            ' Step is 1 and the bar steps before each row is handled, so it reaches Maximum on the
            ' last row. An empty sheet leaves the loop unrun and the bar at zero.
            PB6.Properties.Maximum = ds.Tables(0).Rows.Count
            For tabel As Integer = 0 To ds.Tables(0).Rows.Count - 1
                PB6.PerformStep() : PB6.Update()
                ' The KODE is escaped the same way here as in the INSERT, so the check and the
                ' stored value match.
                If bValidFieldValue("MSUPPLIER", "KODE='" & EscapeSql(ds.Tables(0).Rows(tabel).Item(0).ToString) & "'") = False Then
                    ' Values are bound by position. Columns 0 to 11 fill KODE through KLP, HUTANG
                    ' is fixed at '1', column 12 fills TERM, and DISC, KREDIT_LIMIT and
                    ' BATAS_KREDIT are 0 with AKTIF 1.
                    sSQL = "INSERT INTO MSUPPLIER(CABANG,KODE,NAMA,KONTAK,AL1,AL2,TELP,FAX,HP,EMAIL,NPWP,NOSERI,KLP,HUTANG,TERM,DISC,KREDIT_LIMIT,BATAS_KREDIT,AKTIF) VALUES ("
                    sSQL = sSQL & "'" & sTokoPusat & "',"
                    sSQL = sSQL & "'" & EscapeSql(ds.Tables(0).Rows(tabel).Item(0).ToString) & "',"
                    ' Free-text columns have single quotes replaced by a backtick instead of going
                    ' through EscapeSql, so a name like O'Neil is stored as O`Neil.
                    sSQL = sSQL & "'" & ds.Tables(0).Rows(tabel).Item(1).ToString.Replace("'", "`") & "',"
                    sSQL = sSQL & "'" & ds.Tables(0).Rows(tabel).Item(2).ToString.Replace("'", "`") & "',"
                    ' Column 3 (AL1) keeps only its first 50 characters. A 60-character address
                    ' loses its last 10.
                    If ds.Tables(0).Rows(tabel).Item(3).ToString.Length > 50 Then
                        sSQL = sSQL & "'" & ds.Tables(0).Rows(tabel).Item(3).ToString.Substring(0, 50).Replace("'", "`") & "',"
                    Else
                        sSQL = sSQL & "'" & ds.Tables(0).Rows(tabel).Item(3).ToString.Replace("'", "`") & "',"
                    End If
                    sSQL = sSQL & "'" & ds.Tables(0).Rows(tabel).Item(4).ToString.Replace("'", "`") & "',"
                    sSQL = sSQL & "'" & EscapeSql(ds.Tables(0).Rows(tabel).Item(5).ToString) & "',"
                    sSQL = sSQL & "'" & EscapeSql(ds.Tables(0).Rows(tabel).Item(6).ToString) & "',"
                    sSQL = sSQL & "'" & EscapeSql(ds.Tables(0).Rows(tabel).Item(7).ToString) & "',"
                    sSQL = sSQL & "'" & EscapeSql(ds.Tables(0).Rows(tabel).Item(8).ToString) & "',"
                    sSQL = sSQL & "'" & EscapeSql(ds.Tables(0).Rows(tabel).Item(9).ToString) & "',"
                    sSQL = sSQL & "'" & EscapeSql(ds.Tables(0).Rows(tabel).Item(10).ToString) & "',"
                    sSQL = sSQL & "'" & EscapeSql(ds.Tables(0).Rows(tabel).Item(11).ToString) & "','1',"
                    ' CDbl reads the text using the current culture. InvariantCulture then writes
                    ' it with a dot decimal, so 1234,5 read under a comma locale is sent as
                    ' 1234.5. A blank cell makes CDbl throw.
                    sSQL = sSQL & CDbl(ds.Tables(0).Rows(tabel).Item(12)).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",0,0,0,1)"
                    ExecuteSQL(sSQL)
                End If
            Next
            Conn.Close()
        Catch ex As Exception
            ' Any failure, such as a blank column 12, ends the loop with one message. Rows
            ' inserted before it stay, and the remaining rows are not uploaded.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds customer groups keyed on column 0, with column 1 as INISIAL and column 2 as NAMA.
    ''' </summary>
    Private Sub UploadKelPelanggan()   'TABEL MKLPPELANGGAN
        Dim sFile As String = txtKelPelanggan.Text
        Dim Conn As System.Data.OleDb.OleDbConnection
        Try
            Dim strExcel As String = txtKelPelanggan.Text
            Dim strSheet As String = "Sheet1"
            Conn = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & strExcel & ";" & _
                               "Extended Properties=""Excel 8.0;IMEX=1;HDR=YES;""")
            Dim da As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter("select * from [" & strSheet & "$]", Conn)
            Dim ds As DataSet = New DataSet()
            da.Fill(ds)

            'PROGRESS BAR CONTROL
            PB7.Text = 0 : PB7.Properties.Step = 1
            PB7.Properties.PercentView = True : PB7.Properties.Minimum = 0
            PB7.Properties.Maximum = ds.Tables(0).Rows.Count
            For tabel As Integer = 0 To ds.Tables(0).Rows.Count - 1
                PB7.PerformStep() : PB7.Update()
                If bValidFieldValue("MKLPPELANGGAN", "KODE='" & EscapeSql(ds.Tables(0).Rows(tabel).Item(0).ToString) & "'") = False Then
                    sSQL = "INSERT INTO MKLPPELANGGAN(CABANG,KODE,INISIAL,NAMA,SUB_INDEX) VALUES ("
                    sSQL = sSQL & "'" & sTokoPusat & "',"
                    sSQL = sSQL & "'" & EscapeSql(ds.Tables(0).Rows(tabel).Item(0).ToString) & "',"       'KODE KLP
                    sSQL = sSQL & "'" & EscapeSql(ds.Tables(0).Rows(tabel).Item(1).ToString) & "',"       'INISIAL
                    sSQL = sSQL & "'" & ds.Tables(0).Rows(tabel).Item(2).ToString.Replace("'", "`") & "',"       'KETERANGAN
                    ' SUB_INDEX is the number of dot-separated parts in column 1, the INISIAL, not
                    ' the KODE. "A.B.C" gives 3, and a value with no dot, even an empty one, gives
                    ' 1.
                    sSQL = sSQL & ds.Tables(0).Rows(tabel).Item(1).ToString.Split(".").Length & ")"
                    ExecuteSQL(sSQL)
                End If
            Next
            Conn.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the other uploads, a bad row here does not end the run. Each row has its own Try, and
    ''' the errors are collected and shown together at the end.
    ''' </summary>
    Private Sub UploadPelanggan()   'TABEL MPELANGGAN
        Dim sFile As String = txtPelanggan.Text
        Dim Conn As System.Data.OleDb.OleDbConnection
        Dim elog As String = ""
        Dim strExcel As String = txtPelanggan.Text
        Dim strSheet As String = "Sheet1"
        Conn = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & strExcel & ";" & _
                           "Extended Properties=""Excel 8.0;IMEX=1;HDR=YES;""")
        Dim da As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter("select * from [" & strSheet & "$]", Conn)
        Dim ds As DataSet = New DataSet()
        ' Only the sheet read is guarded here. If it fails, the routine shows the message and
        ' leaves before touching the progress bar.
        Try
            da.Fill(ds)
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        'PROGRESS BAR CONTROL
        PB8.Text = 0 : PB8.Properties.Step = 1
        PB8.Properties.PercentView = True : PB8.Properties.Minimum = 0
        PB8.Properties.Maximum = ds.Tables(0).Rows.Count
        For tabel As Integer = 0 To ds.Tables(0).Rows.Count - 1
            Try
                PB8.PerformStep() : PB8.Update()
                If bValidFieldValue("MPELANGGAN", "KODE='" & EscapeSql(ds.Tables(0).Rows(tabel).Item(0).ToString) & "'") = False Then
                    ' Mapping by position: columns 0 to 11 fill KODE through SALESMAN, KLP_HARGA
                    ' is empty, PIUTANG is '1', column 12 is TERM, then DISC, KREDIT_LIMIT and
                    ' BATAS_KREDIT are 0 and AKTIF is 1.
                    sSQL = "INSERT INTO MPELANGGAN(CABANG,KODE,NAMA,KONTAK,AL1,AL2,TELP,FAX,HP,EMAIL,NPWP,KLP,SALESMAN,KLP_HARGA,PIUTANG,TERM,DISC,KREDIT_LIMIT,BATAS_KREDIT,AKTIF) VALUES ("
                    sSQL = sSQL & "'" & sTokoPusat & "',"
                    sSQL = sSQL & "'" & EscapeSql(ds.Tables(0).Rows(tabel).Item(0).ToString) & "',"
                    ' Column 1 (NAMA) is cut to its first 30 characters before quotes are
                    ' replaced.
                    If ds.Tables(0).Rows(tabel).Item(1).ToString.Length > 30 Then
                        sSQL = sSQL & "'" & ds.Tables(0).Rows(tabel).Item(1).ToString.Substring(0, 30).Replace("'", "`") & "',"
                    Else
                        sSQL = sSQL & "'" & ds.Tables(0).Rows(tabel).Item(1).ToString.Replace("'", "`") & "',"
                    End If
                    sSQL = sSQL & "'" & ds.Tables(0).Rows(tabel).Item(2).ToString.Replace("'", "`") & "',"
                    sSQL = sSQL & "'" & ds.Tables(0).Rows(tabel).Item(3).ToString.Replace("'", "`") & "',"
                    If ds.Tables(0).Rows(tabel).Item(4).ToString.Length > 50 Then
                        sSQL = sSQL & "'" & ds.Tables(0).Rows(tabel).Item(4).ToString.Substring(0, 49).Replace("'", "`") & "',"
                    Else
                        sSQL = sSQL & "'" & ds.Tables(0).Rows(tabel).Item(4).ToString.Replace("'", "`") & "',"
                    End If
                    sSQL = sSQL & "'" & EscapeSql(ds.Tables(0).Rows(tabel).Item(5).ToString) & "',"
                    sSQL = sSQL & "'" & EscapeSql(ds.Tables(0).Rows(tabel).Item(6).ToString) & "',"
                    sSQL = sSQL & "'" & EscapeSql(ds.Tables(0).Rows(tabel).Item(7).ToString) & "',"
                    sSQL = sSQL & "'" & EscapeSql(ds.Tables(0).Rows(tabel).Item(8).ToString) & "',"
                    sSQL = sSQL & "'" & EscapeSql(ds.Tables(0).Rows(tabel).Item(9).ToString) & "',"
                    sSQL = sSQL & "'" & EscapeSql(ds.Tables(0).Rows(tabel).Item(10).ToString) & "',"
                    sSQL = sSQL & "'" & EscapeSql(ds.Tables(0).Rows(tabel).Item(11).ToString) & "','','1',"
                    sSQL = sSQL & CDbl(ds.Tables(0).Rows(tabel).Item(12)).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",0,0,0,1)"
                    ExecuteSQL(sSQL)
                End If
            Catch ex As Exception
                ' The row number is the zero-based data index, so with the header row an error on
                ' sheet row 2 is reported as "Baris : 0". The loop then goes on to the next row.
                elog = elog & "Baris : " & tabel & ", error : " & ex.Message & vbCrLf
            End Try
        Next
        If elog <> "" Then
            MsgBox(elog)
        End If
        Conn.Close()
    End Sub

    ''' <summary>
    ''' Adds salesmen, with columns 0 to 4 going to KODE, NAMA, AL1, AL2 and TELP. No CABANG or KODE
    ''' column is read from the sheet beyond these.
    ''' </summary>
    Private Sub UploadSalesman()   'TABEL MSALESMAN
        Dim sFile As String = txtSalesman.Text
        Dim Conn As System.Data.OleDb.OleDbConnection
        Try
            Dim strExcel As String = txtSalesman.Text
            Dim strSheet As String = "Sheet1"
            Conn = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & strExcel & ";" & _
                               "Extended Properties=""Excel 8.0;IMEX=1;HDR=YES;""")
            Dim da As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter("select * from [" & strSheet & "$]", Conn)
            Dim ds As DataSet = New DataSet()
            da.Fill(ds)

            'PROGRESS BAR CONTROL
            PB9.Text = 0 : PB9.Properties.Step = 1
            PB9.Properties.PercentView = True : PB9.Properties.Minimum = 0
            PB9.Properties.Maximum = ds.Tables(0).Rows.Count
            For tabel As Integer = 0 To ds.Tables(0).Rows.Count - 1
                PB9.PerformStep() : PB9.Update()
                If bValidFieldValue("MSALESMAN", "KODE='" & EscapeSql(ds.Tables(0).Rows(tabel).Item(0).ToString) & "'") = False Then
                    sSQL = "INSERT INTO MSALESMAN(CABANG,KODE,NAMA,AL1,AL2,TELP) VALUES ("
                    sSQL = sSQL & "'" & sTokoPusat & "',"
                    sSQL = sSQL & "'" & EscapeSql(ds.Tables(0).Rows(tabel).Item(0).ToString) & "',"
                    sSQL = sSQL & "'" & ds.Tables(0).Rows(tabel).Item(1).ToString.Replace("'", "`") & "',"
                    sSQL = sSQL & "'" & ds.Tables(0).Rows(tabel).Item(2).ToString.Replace("'", "`") & "',"
                    sSQL = sSQL & "'" & ds.Tables(0).Rows(tabel).Item(3).ToString.Replace("'", "`") & "',"
                    sSQL = sSQL & "'" & EscapeSql(ds.Tables(0).Rows(tabel).Item(4).ToString) & "')"
                    ExecuteSQL(sSQL)
                End If
            Next
            Conn.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds payment types with only KODE and NAMA from the sheet. TIPE is always written as '1',
    ''' and no branch column is set.
    ''' </summary>
    Private Sub UploadTipeBayar()   'TABEL MTIPE BAYAR
        Dim sFile As String = txtTipeBayar.Text
        Dim Conn As System.Data.OleDb.OleDbConnection
        Try
            Dim strExcel As String = txtTipeBayar.Text
            Dim strSheet As String = "Sheet1"
            Conn = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & strExcel & ";" & _
                               "Extended Properties=""Excel 8.0;IMEX=1;HDR=YES;""")
            Dim da As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter("select * from [" & strSheet & "$]", Conn)
            Dim ds As DataSet = New DataSet()
            da.Fill(ds)

            'PROGRESS BAR CONTROL
            PB10.Text = 0 : PB10.Properties.Step = 1
            PB10.Properties.PercentView = True : PB10.Properties.Minimum = 0
            PB10.Properties.Maximum = ds.Tables(0).Rows.Count
            For tabel As Integer = 0 To ds.Tables(0).Rows.Count - 1
                PB10.PerformStep() : PB10.Update()
                If bValidFieldValue("MTIPEBAYAR", "KODE='" & EscapeSql(ds.Tables(0).Rows(tabel).Item(0).ToString) & "'") = False Then
                    sSQL = "INSERT INTO MTIPEBAYAR(KODE,NAMA,TIPE) VALUES ("
                    sSQL = sSQL & "'" & EscapeSql(ds.Tables(0).Rows(tabel).Item(0).ToString) & "',"
                    sSQL = sSQL & "'" & ds.Tables(0).Rows(tabel).Item(1).ToString.Replace("'", "`") & "','1')"
                    ExecuteSQL(sSQL)
                End If
            Next
            Conn.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads opening payables. Column 0 is REF, 1 is the invoice date, 2 the due date, 3 the
    ''' supplier code and 5 the balance. Column 4 is not read.
    ''' </summary>
    Private Sub UploadAwalHutang()   'TABEL THUTANGDAGANGAWAL
        Dim sFile As String = txtAwalHutang.Text
        Dim Conn As System.Data.OleDb.OleDbConnection
        Try
            Dim strExcel As String = txtAwalHutang.Text
            Dim strSheet As String = "Sheet1"
            Conn = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & strExcel & ";" & _
                               "Extended Properties=""Excel 8.0;IMEX=1;HDR=YES;""")
            Dim da As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter("select * from [" & strSheet & "$]", Conn)
            Dim ds As DataSet = New DataSet()
            da.Fill(ds)

            'PROGRESS BAR CONTROL
            PB11.Text = 0 : PB11.Properties.Step = 1
            PB11.Properties.PercentView = True : PB11.Properties.Minimum = 0
            PB11.Properties.Maximum = ds.Tables(0).Rows.Count
            For tabel As Integer = 0 To ds.Tables(0).Rows.Count - 1
                PB11.PerformStep() : PB11.Update()

                ' The date text is converted with the current culture. A blank or unparsable date
                ' cell throws and ends the whole upload.
                Dim _Tgl As Date = ds.Tables(0).Rows(tabel).Item(1).ToString
                ' Rows whose supplier code bValidFieldValue does not confirm in MSUPPLIER are
                ' skipped silently, with no message.
                If bValidFieldValue("MSUPPLIER", "KODE='" & EscapeSql(ds.Tables(0).Rows(tabel).Item(3).ToString) & "'") = True Then
                    sSQL = "INSERT INTO THutangDagangAwal(CABANG,NO_FAKTUR,REF,TGL,JTGL,SUPP,SALDO,ICETAK,LAST_USER_PRINT) VALUES ("
                    ' Opening balances use sToko as CABANG, while the master uploads above use
                    ' sTokoPusat.
                    sSQL = sSQL & "'" & sToko & "',"
                    ' AutoNumberAwalHutang is called once per inserted row with the invoice date's
                    ' month and year, so the number it returns can depend on rows this loop has
                    ' already written.
                    sSQL = sSQL & "'" & AutoNumberAwalHutang(_Tgl.Month, _Tgl.Year) & "',"     'NOMOR
                    sSQL = sSQL & "'" & EscapeSql(ds.Tables(0).Rows(tabel).Item(0).ToString) & "',"   'REF
                    sSQL = sSQL & "'" & CDate(ds.Tables(0).Rows(tabel).Item(1)).ToString("yyyy/MM/dd") & "',"    'TGL
                    sSQL = sSQL & "'" & CDate(ds.Tables(0).Rows(tabel).Item(2)).ToString("yyyy/MM/dd") & "',"    'JTGL
                    sSQL = sSQL & "'" & EscapeSql(ds.Tables(0).Rows(tabel).Item(3).ToString) & "',"   'SUPP
                    ' SALDO comes from column 5, written with a dot decimal. ICETAK is 0 and
                    ' LAST_USER_PRINT is empty.
                    sSQL = sSQL & CDbl(ds.Tables(0).Rows(tabel).Item(5)).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",0,'')"     'SALDO
                    ExecuteSQL(sSQL)
                End If
            Next
            Conn.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads opening receivables from the same layout as the payables sheet, except that column 3
    ''' is a customer code and the balance is in column 6. Columns 4 and 5 are not read.
    ''' </summary>
    Private Sub UploadAwalPiutang()   'TABEL TPIUTANGDAGANGAWAL
        Dim sFile As String = txtAwalPiutang.Text
        Dim Conn As System.Data.OleDb.OleDbConnection
        Try
            Dim strExcel As String = txtAwalPiutang.Text
            Dim strSheet As String = "Sheet1"
            Conn = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & strExcel & ";" & _
                               "Extended Properties=""Excel 8.0;IMEX=1;HDR=YES;""")
            Dim da As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter("select * from [" & strSheet & "$]", Conn)
            Dim ds As DataSet = New DataSet()
            da.Fill(ds)

            'PROGRESS BAR CONTROL
            PB12.Text = 0 : PB12.Properties.Step = 1
            PB12.Properties.PercentView = True : PB12.Properties.Minimum = 0
            PB12.Properties.Maximum = ds.Tables(0).Rows.Count
            For tabel As Integer = 0 To ds.Tables(0).Rows.Count - 1
                PB12.PerformStep() : PB12.Update()

                Dim _Tgl As Date = ds.Tables(0).Rows(tabel).Item(1).ToString
                ' A row is inserted only when its customer code in column 3 is confirmed in
                ' MPELANGGAN. Other rows are skipped without a message.
                If bValidFieldValue("MPELANGGAN", "KODE='" & EscapeSql(ds.Tables(0).Rows(tabel).Item(3).ToString) & "'") = True Then
                    sSQL = "INSERT INTO TPiutangDagangAwal(CABANG,NO_FAKTUR,REF,TGL,JTGL,PELANGGAN,SALDO,ICETAK,LAST_USER_PRINT) VALUES ("
                    sSQL = sSQL & "'" & sToko & "',"
                    sSQL = sSQL & "'" & AutoNumberAwalPiutang(_Tgl.Month, _Tgl.Year) & "',"     'NOMOR
                    sSQL = sSQL & "'" & EscapeSql(ds.Tables(0).Rows(tabel).Item(0).ToString) & "',"   'REF
                    sSQL = sSQL & "'" & CDate(ds.Tables(0).Rows(tabel).Item(1)).ToString("yyyy/MM/dd") & "',"    'TGL
                    sSQL = sSQL & "'" & CDate(ds.Tables(0).Rows(tabel).Item(2)).ToString("yyyy/MM/dd") & "',"    'JTGL
                    sSQL = sSQL & "'" & EscapeSql(ds.Tables(0).Rows(tabel).Item(3).ToString) & "',"   'PELANGGAN
                    ' The balance is read from column 6 here, one column further right than in the
                    ' payables upload.
                    sSQL = sSQL & CDbl(ds.Tables(0).Rows(tabel).Item(6)).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",0,'')"     'SALDO
                    ExecuteSQL(sSQL)
                End If
            Next
            Conn.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
