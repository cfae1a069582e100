' Imports Excel rows into an existing opening-stock document as item and stock records. The user
' picks a document number, an .xls file and a warehouse. The run button then sends the work to
' Tracking1 or Tracking2, depending on the tracking mode chosen in ImageComboBoxEdit1. Both
' importers match each row to an item in MBARANG by name, or create the item, and write detail
' rows to TPERSEDIAANAWALB. Tracking1 also writes one serial record per row to TPERSEDIAANAWALC
' and STATUS_SN, then recomputes each detail row's quantity from its serial count. Queries pass
' through the shared sSQL variable, and prompt results come back in sValues.
Imports BELREVEX
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports System.IO
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls

Public Class frmTransferDataSiscom
    Private Sub ButtonEdit1_EditValueChanged(sender As Object, e As EventArgs) Handles ButtonEdit1.EditValueChanged

    End Sub

    ''' <summary>
    ''' Lists the opening-stock headers with their supplier name. On a confirmed pick, the first
    ''' returned column, the document number, becomes the target for the whole import. The IIf
    ''' simply passes bAdaToko through as a Boolean.
    ''' </summary>
    Private Sub ButtonEdit1_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles ButtonEdit1.ButtonClick
        sSQL = "SELECT " & _
            "A.NO_FAKTUR AS BUKTI,A.REF," & _
            "DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT " & _
            "FROM TPERSEDIAANAWALA A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE "
        If ShowPrompt("Prompt Persediaan Awal", sSQL, "TPERSEDIAANAWALA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Cetak", "User", "User Edit"}, _
            IIf(bAdaToko = False, False, True), _
            New String() {"BUKTI DESC"}, _
            New Integer() {150, 100, 100, 200, 60, 150, 150}, _
            New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.PersediaanBarang, "", "") Then
            Me.ButtonEdit1.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Escapes a value so it can sit inside a single-quoted SQL literal. Every text value in this
    ''' form's SQL goes through here, except the fixed tracking codes and numeric values.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return MySqlHelper.EscapeString(value)
    End Function

    Private Sub txtGD_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD_d.EditValueChanged
        ' Re-reads the warehouse name on every edit and shows an empty name when no MGUDANG row
        ' has that code.
        Me.txtNamaGD_d.Text = (GetFieldValue("MGUDANG", "KODE='" & SqlText(Me.txtGD_d.Text) & "'", "NAMA", "")).ToString()
    End Sub

    Private Sub txtGD_d_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtGD_d.ButtonClick
        ' IFNULL makes warehouses with no TIPE count as '0', so they are listed; only TIPE '1' is
        ' left out. sValues(2) is the KODE column, the third in the SELECT.
        sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
        If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", New String() {"Nama", "Alamat", "Kode"}, True, New String() {"KODE"}, New Integer() {250, 230, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            Me.txtGD_d.Text = sValues(2)
        End If
    End Sub

    ''' <summary>
    ''' F1 opens the same warehouse prompt as the button, with the same filter and the same column
    ''' used for the code.
    ''' </summary>
    Private Sub txtGD_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD_d.KeyDown
        If e.KeyCode = Keys.F1 Then
            sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
            If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", New String() {"Nama", "Alamat", "Kode"}, True, New String() {"KODE"}, New Integer() {250, 230, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                Me.txtGD_d.Text = sValues(2)
            End If
        End If
    End Sub

    Private Sub ButtonEdit2_EditValueChanged(sender As Object, e As EventArgs) Handles ButtonEdit2.EditValueChanged

    End Sub

    Private Sub ButtonEdit2_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles ButtonEdit2.ButtonClick
        ' Only .xls files are offered, which matches the Jet provider and Excel 8.0 format the
        ' importers open.
        OpenFileDialog1.Filter = "Excel files (*.xls)|*.xls"
        OpenFileDialog1.FilterIndex = 2
        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.ButtonEdit2.Text = OpenFileDialog1.FileName
        End If
    End Sub

    ''' <summary>
    ''' Checks the document number, file path and warehouse in that order; the first empty one shows
    ''' a message and stops. Selection index 0 runs the serial-number import (Tracking1); any other
    ''' index runs the quantity import (Tracking2).
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        If Me.ButtonEdit1.Text = "" Then
            MsgBox("Cari No PB dahulu...", MsgBoxStyle.Information, "Error")
            Exit Sub
        End If
        If Me.ButtonEdit2.Text = "" Then
            MsgBox("Cari Excel Path dahulu...", MsgBoxStyle.Information, "Error")
            Exit Sub
        End If
        If Me.txtGD_d.Text = "" Then
            MsgBox("Cari Gudang dahulu...", MsgBoxStyle.Information, "Error")
            Exit Sub
        End If

        If Me.ImageComboBoxEdit1.SelectedIndex = 0 Then
            Tracking1()
        Else
            Tracking2()
        End If
    End Sub

    ''' <summary>
    ''' Reads the sheet named Sheet1, using its first row as headers. IMEX=1 makes the Jet driver
    ''' read mixed-type columns as text. The columns are taken by position: group, item name, serial
    ''' number, price.
    ''' </summary>
    Private Sub Tracking1()
        Dim fileToOpen As String = Me.ButtonEdit2.Text
        Dim sheetToOpen as String = "Sheet1"
        Dim connection As new System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & fileToOpen & ";Extended Properties=""Excel 8.0;IMEX=1;HDR=YES;""")
        Dim myCommand as System.Data.OleDb.OleDbDataAdapter
        myCommand = New System.Data.OleDb.OleDbDataAdapter("select * from [" & sheetToOpen & "$]", connection)
        Dim myDataSet as New DataSet()
        myCommand.Fill(myDataSet)

        ' The bar's maximum equals the data row count; it advances once for each row that finishes
        ' without an exception.
        Me.PB14.Text = 0
        Me.PB14.Properties.Step = 1
        Me.PB14.Properties.PercentView = True
        Me.PB14.Properties.Minimum = 0
        Me.PB14.Properties.Maximum = myDataSet.Tables(0).Rows.Count

        Dim sKLP As String = ""
        Dim sKODE As String = ""
        Dim sNAMA As String = ""
        ' Tracking1 only runs when index 0 is selected, so sTipe is "1" here. It is written into
        ' the TRACKING columns.
        Dim sTipe As String = IIf(Me.ImageComboBoxEdit1.SelectedIndex = 0, "1", "2")
        Dim sGD As String = txtGD_d.Text
        Dim iQty As Integer = 0
        Dim disc As String = ""
        Dim harga As Double = 0
        Dim sSN As String = ""
        Dim sRecnum_B as String = ""
        Dim bOK As Boolean = True
        For x As Integer = 0 To myDataSet.Tables(0).Rows.Count - 1
            Try
                sKLP = myDataSet.Tables(0).Rows(x).Item(0).ToString()
                sNAMA = myDataSet.Tables(0).Rows(x).Item(1).ToString()
                ' Removes every dot-plus-two-spaces sequence from the serial, so "AB.  123"
                ' becomes "AB123".
                sSN = myDataSet.Tables(0).Rows(x).Item(2).ToString().Replace(".  ", "")
                ' A price cell that CDbl cannot convert throws; the Catch below then skips the
                ' rest of this row, including the progress step.
                harga = CDbl(myDataSet.Tables(0).Rows(x).Item(3).ToString())

                ' Each row gets a new connection and its own transaction. Commit or rollback is
                ' decided by bOK at the end of the row.
                CON = New MySqlConnection(CONNECTION_STRING)
                If CON.State = ConnectionState.Broken Or CON.State = ConnectionState.Closed Then
                    CON.Open()
                End If
                Dim SQLTrans As MySqlTransaction = CON.BeginTransaction()
                bOK = True

                ' When an item with this exact name exists, its stored group and code replace the
                ' sheet's group. Otherwise the new code is the highest numeric KODE in the group
                ' plus one, padded to five digits: a maximum of 42 gives "00043", and an empty
                ' group gives IFNULL 0 + 1 = "00001". Codes that are not purely digits are ignored
                ' by the REGEXP.
                If bValidFieldValue("MBARANG", "NAMA='" & SqlText(sNAMA) & "'") Then
                    sKLP = GetFieldValue("MBARANG", "NAMA='" & SqlText(sNAMA) & "'", "KLP", "").ToString()
                    sKODE = GetFieldValue("MBARANG", "NAMA='" & SqlText(sNAMA) & "'", "KODE", "").ToString()
                Else
                    sKODE = CInt(GetFieldValue("MBARANG", "KLP='" & SqlText(sKLP) & "' AND KODE REGEXP '^-?[0-9]+$'", "IFNULL(MAX(CAST(KODE AS SIGNED)),0)+1", "")).ToString("00000")
                    sSQL = "INSERT INTO MBARANG(KLP,KODE,NAMA,PN,TRACKING,SATUAN,BELI,JUAL,MIN_JUAL,MIN_STOCK,MAX_STOCK,KET,BARCODE,HBELI,HJUAL,HJUAL2,HJUAL3,HJUAL4,AKTIF,JMARKUP,MARKUP,POIN,JDISC,DISC) VALUES("
                    sSQL = sSQL + "'" & SqlText(sKLP) & "',"
                    sSQL = sSQL + "'" & SqlText(sKODE) & "',"
                    sSQL = sSQL + "'" & SqlText(sNAMA) & "',"
                    sSQL = sSQL + "'" & SqlText(sNAMA) & "',"
                    sSQL = sSQL + "'" & sTipe & "',"
                    ' The barcode is group and code joined without a separator, e.g. "HP" and
                    ' "00043" give "HP00043". The name also fills PN.
                    sSQL = sSQL + "'UNT',0,0,0,0,0,'','" & SqlText(sKLP & sKODE) & "',0,0,0,0,0,1,0,0,0,0,0)"
                    If Not bExecuteSQL(sSQL, True, False) Then bOK = False
                End If

                'DATA HEADER
                'Kita cek dulu nama & harga sudah ada di database
                If Not bValidFieldValue("TPERSEDIAANAWALB", "NO_FAKTUR='" & SqlText(Me.ButtonEdit1.Text) & "' AND KLP='" & SqlText(sKLP) & "' AND KODE='" & SqlText(sKODE) & "' AND GD='" & SqlText(sGD) & "' AND HARGA='" & harga & "'") Then
                    ' Only one detail row is kept per document, item, warehouse and price; the
                    ' same item at a different price gets its own row. GET_SHIFTF4() supplies a
                    ' value stored in ID_F4, and that value is used to read back the RECNUM of the
                    ' row just inserted. QTY and TOTAL start at 0 and are filled in after the
                    ' loop.
                    Dim F4 As DataSet = New DataSet()
                    F4 = GetDataSet("F4", "SELECT GET_SHIFTF4()")
                    Dim sRecnum_F4 As Double = CDbl(F4.Tables("F4").Rows(0)(0))

                    sSQL = "INSERT INTO TPERSEDIAANAWALB(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC1,NILAI_DISC1,DISC2,NILAI_DISC2,DISC3,NILAI_DISC3,DISC,NILAI_DISC,HARGA,TOTAL,INPOS,SN,STOCK_KOSONG,SISA_T2,ID_F4) " & vbCrLf
                    sSQL = sSQL + "VALUES ('" & SqlText(Me.ButtonEdit1.Text) & "','" & SqlText(sKLP) & "','" & SqlText(sKODE) & "','" & sTipe & "','" & SqlText(sNAMA) & "','" & SqlText(sGD) & "','0','UNT',0,0,0,0,0,0,0,0,'" & harga & "',0,'" & SqlText(GetINPOS(sKLP & "." & sKODE).ToString()) & "'," & vbCrLf
                    sSQL = sSQL + "'','',0,'" & sRecnum_F4 & "')"
                    ExecuteSQL(sSQL)

                    sRecnum_B = GetFieldValue("TPERSEDIAANAWALB", "ID_F4='" & sRecnum_F4 & "'", "RECNUM", "").ToString()
                Else
                    ' For an existing matching detail row, its RECNUM is reused so the serial
                    ' attaches to it.
                    sRecnum_B = GetFieldValue("TPERSEDIAANAWALB", "NO_FAKTUR='" & SqlText(Me.ButtonEdit1.Text) & "' AND KLP='" & SqlText(sKLP) & "' AND KODE='" & SqlText(sKODE) & "' AND GD='" & SqlText(sGD) & "' AND HARGA='" & harga & "'", "RECNUM", "").ToString()
                End If

                ' Each serial becomes one TPERSEDIAANAWALC row linked by RECNUM_BARANG. DOE stores
                ' only the date.
                Dim sINPOS As String = GetINPOS(sSN).ToString()
                sSQL = "INSERT INTO TPERSEDIAANAWALC(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS) VALUES('" & SqlText(sRecnum_B) & "','" & SqlText(Me.ButtonEdit1.Text) & "','" & SqlText(sKLP) & "','" & SqlText(sKODE) & "','" & SqlText(sSN) & "','" & Now.ToString("yyyy/MM/dd") & "','" & SqlText(sINPOS) & "')"
                If Not bExecuteSQL(sSQL, True, False) Then bOK = False

                ' The header's REF and supplier code are read for the serial status. Supplier and
                ' warehouse names are also looked up, because STATUS_SN stores names alongside
                ' codes.
                Dim sRef As String = GetFieldValue("TPERSEDIAANAWALA", "NO_FAKTUR='" & SqlText(Me.ButtonEdit1.Text) & "'", "REF", "").ToString()
                Dim sSupp As String = GetFieldValue("TPERSEDIAANAWALA", "NO_FAKTUR='" & SqlText(Me.ButtonEdit1.Text) & "'", "SUPP", "").ToString()
                Dim sNamaSupp As String = GetFieldValue("MSUPPLIER", "KODE='" & SqlText(sSupp) & "'", "NAMA", "").ToString()
                Dim sNamaGD As String = GetFieldValue("MGUDANG", "KODE='" & SqlText(sGD) & "'", "NAMA", "").ToString()

                'STATUS SN
                'Kita cek dulu SN sudah ada di STATUS_SN
                If Not bValidFieldValue("STATUS_SN", "SN='" & SqlText(sSN) & "'") Then
                    ' A new serial is inserted with SERVICE 'N'. An existing serial is overwritten
                    ' with the same movement fields but keeps its SERVICE value. Both cases mark
                    ' it 'M' under form '1', 'Persediaan Barang', with the full timestamp.
                    sSQL = "INSERT INTO STATUS_SN(SN,KLP,KODE,MK,INPOS,JFORM,NFORM,BUKTI,REF,TGL,RELASI,NRELASI,GD,NGD,GD2,NGD2,HARGA,KET,SERVICE)"
                    sSQL = sSQL + "VALUES ('" & SqlText(sSN) & "','" & SqlText(sKLP) & "','" & SqlText(sKODE) & "','M','" & SqlText(sINPOS) & "','1','Persediaan Barang','" & SqlText(Me.ButtonEdit1.Text) & "',"
                    sSQL = sSQL + "'" & SqlText(sRef) & "','" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "',"
                    sSQL = sSQL + "'" & SqlText(sSupp) & "','" & SqlText(sNamaSupp) & "','" & SqlText(sGD) & "','" & SqlText(sNamaGD) & "',"
                    sSQL = sSQL + "'',''," & harga & ",'','N')"
                    If Not bExecuteSQL(sSQL, True, False) Then bOK = False
                Else
                    sSQL = "UPDATE STATUS_SN SET MK='M',INPOS='" & SqlText(sINPOS) & "',JFORM='1',NFORM='Persediaan Barang',BUKTI='" & SqlText(Me.ButtonEdit1.Text) & "',REF='" & SqlText(sRef) & "',KLP='" & SqlText(sKLP) & "',KODE='" & SqlText(sKODE) & "',"
                    sSQL = sSQL + "TGL='" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & SqlText(sSupp) & "',NRELASI='" & SqlText(sNamaSupp) & "',GD='" & SqlText(sGD) & "',NGD='" & SqlText(sNamaGD) & "',"
                    sSQL = sSQL + "GD2='',NGD2='',HARGA=" & harga & ",KET='' WHERE SN='" & SqlText(sSN) & "'"
                    If Not bExecuteSQL(sSQL, True, False) Then bOK = False
                End If

                ' Commits only if every statement checked through bExecuteSQL reported success;
                ' any failure rolls the row back.
                If bOK Then
                    SQLTrans.Commit()
                Else
                    SQLTrans.Rollback()
                End If

                CON.Close()

                Me.PB14.PerformStep()
                Me.PB14.Update()
            Catch ex As Exception
            End Try
        Next

        'Update Quantity + Total HARGA
        Dim dQty1 As Double = 0
        ' After the loop, every tracked detail row of this document is recomputed, including rows
        ' from earlier imports into the same document. QTY becomes the number of serials linked to
        ' the row, and TOTAL becomes HARGA × QTY; e.g. 3 serials at 1500000 give QTY 3 and TOTAL
        ' 4500000. Stock for the store in sToko is then recalculated per item.
        Dim dHarga1 As Double = 0
        Dim dTotal1 As Double = 0
        Dim dsq As DataSet = New DataSet()
        sSQL = "SELECT * FROM TPERSEDIAANAWALB WHERE NO_FAKTUR='" & SqlText(Me.ButtonEdit1.Text) & "' AND TRACKING=1"
        dsq = GetDataSet("TPERSEDIAANAWALB", sSQL)
        If dsq.Tables("TPERSEDIAANAWALB").Rows.Count > 0 Then
            For s As Integer = 0 To dsq.Tables("TPERSEDIAANAWALB").Rows.Count - 1
                Dim dQty2 As DataSet = New DataSet()
                dQty2 = GetDataSet("TPERSEDIAANAWALC", "SELECT IFNULL(COUNT(SN),0) AS QTY FROM TPERSEDIAANAWALC WHERE RECNUM_BARANG='" & SqlText(dsq.Tables("TPERSEDIAANAWALB").Rows(s).Item("RECNUM").ToString()) & "' ")
                dQty1 = dQty2.Tables("TPERSEDIAANAWALC").Rows(0)("QTY")
                dHarga1 = GetFieldValue("TPERSEDIAANAWALB", "NO_FAKTUR='" & SqlText(Me.ButtonEdit1.Text) & "' AND KLP='" & SqlText(dsq.Tables("TPERSEDIAANAWALB").Rows(s).Item("KLP").ToString()) & "' AND KODE='" & SqlText(dsq.Tables("TPERSEDIAANAWALB").Rows(s).Item("KODE").ToString()) & "'", "HARGA", "")
                dTotal1 = CDbl(dHarga1) * CDbl(dQty1)
                sSQL = "UPDATE TPERSEDIAANAWALB SET QTY=" & dQty1 & ",TOTAL=" & dTotal1 & " WHERE NO_FAKTUR='" & SqlText(Me.ButtonEdit1.Text) & "' AND RECNUM='" & SqlText(dsq.Tables("TPERSEDIAANAWALB").Rows(s).Item("RECNUM").ToString()) & "'"
                ExecuteSQL(sSQL)

                sSQL = "CALL sp_HitungStock('" & SqlText(sToko) & "','" & SqlText(dsq.Tables("TPERSEDIAANAWALB").Rows(s).Item("KLP").ToString()) & "','" & SqlText(dsq.Tables("TPERSEDIAANAWALB").Rows(s).Item("KODE").ToString()) & "')"
                ExecuteSQL(sSQL)
            Next
        End If

        MsgBox("Proses Selesai..", MsgBoxStyle.Information, "Proses")
    End Sub

    ''' <summary>
    ''' Same sheet and connection settings as Tracking1, but the columns are group, item name,
    ''' quantity, a fourth value written to SATUAN, and price. There are no serial numbers.
    ''' </summary>
    Private Sub Tracking2()
        Dim fileToOpen As String = Me.ButtonEdit2.Text
        Dim sheetToOpen as String = "Sheet1"
        Dim connection As new System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & fileToOpen & ";Extended Properties=""Excel 8.0;IMEX=1;HDR=YES;""")
        Dim myCommand as System.Data.OleDb.OleDbDataAdapter
        myCommand = New System.Data.OleDb.OleDbDataAdapter("select * from [" & sheetToOpen & "$]", connection)
        Dim myDataSet as New DataSet()
        myCommand.Fill(myDataSet)

        Me.PB14.Text = 0
        Me.PB14.Properties.Step = 1
        Me.PB14.Properties.PercentView = True
        Me.PB14.Properties.Minimum = 0
        Me.PB14.Properties.Maximum = myDataSet.Tables(0).Rows.Count

        Dim sKLP As String = ""
        Dim sKODE As String = ""
        Dim sNAMA As String = ""
        ' Tracking2 runs for any selection other than index 0, so sTipe is always "2" here.
        Dim sTipe As String = IIf(Me.ImageComboBoxEdit1.SelectedIndex = 0, "1", "2")
        Dim sGD As String = txtGD_d.Text
        Dim iQty As Integer = 0
        Dim disc As String = ""
        Dim harga As Double = 0
        Dim sSN As String = ""
        Dim sRecnum as String = ""
        Dim bOK As Boolean = True
        For x As Integer = 0 To myDataSet.Tables(0).Rows.Count - 1
            Try
                sKLP = myDataSet.Tables(0).Rows(x).Item(0).ToString()
                sNAMA = myDataSet.Tables(0).Rows(x).Item(1).ToString()
                ' A quantity that CInt cannot convert throws, so the row is skipped by the Catch
                ' and not counted on the progress bar.
                iQty = CInt(myDataSet.Tables(0).Rows(x).Item(2).ToString())
                disc = myDataSet.Tables(0).Rows(x).Item(3).ToString()
                harga = CDbl(myDataSet.Tables(0).Rows(x).Item(4).ToString())

                CON = New MySqlConnection(CONNECTION_STRING)
                If CON.State = ConnectionState.Broken Or CON.State = ConnectionState.Closed Then
                    CON.Open()
                End If
                Dim SQLTrans As MySqlTransaction = CON.BeginTransaction()
                bOK = True

                If bValidFieldValue("MBARANG", "NAMA='" & SqlText(sNAMA) & "'") Then
                    sKLP = GetFieldValue("MBARANG", "NAMA='" & SqlText(sNAMA) & "'", "KLP", "").ToString()
                    sKODE = GetFieldValue("MBARANG", "NAMA='" & SqlText(sNAMA) & "'", "KODE", "").ToString()
                Else
                    sKODE = CInt(GetFieldValue("MBARANG", "KLP='" & SqlText(sKLP) & "' AND KODE REGEXP '^-?[0-9]+$'", "IFNULL(MAX(CAST(KODE AS SIGNED)),0)+1", "")).ToString("00000")
                    sSQL = "INSERT INTO MBARANG(KLP,KODE,NAMA,PN,TRACKING,SATUAN,BELI,JUAL,MIN_JUAL,MIN_STOCK,MAX_STOCK,KET,BARCODE,HBELI,HJUAL,HJUAL2,HJUAL3,HJUAL4,AKTIF,JMARKUP,MARKUP,POIN,JDISC,DISC) VALUES("
                    sSQL = sSQL + "'" & SqlText(sKLP) & "',"
                    sSQL = sSQL + "'" & SqlText(sKODE) & "',"
                    sSQL = sSQL + "'" & SqlText(sNAMA) & "',"
                    sSQL = sSQL + "'" & SqlText(sNAMA) & "',"
                    sSQL = sSQL + "'" & sTipe & "',"
                    sSQL = sSQL + "'UNT',0,0,0,0,0,'','" & SqlText(sKLP & sKODE) & "',0,0,0,0,0,1,0,0,0,0,0)"
                    If Not bExecuteSQL(sSQL, True, False) Then bOK = False
                End If

                'DATA HEADER
                sSQL = "INSERT INTO TPERSEDIAANAWALB(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC1,NILAI_DISC1,DISC2,NILAI_DISC2,DISC3,NILAI_DISC3,DISC,NILAI_DISC,HARGA,TOTAL,INPOS,SN,STOCK_KOSONG,SISA_T2) " & vbCrLf
                sSQL = sSQL + "VALUES ('" & SqlText(Me.ButtonEdit1.Text) & "','" & SqlText(sKLP) & "','" & SqlText(sKODE) & "','" & sTipe & "','" & SqlText(sNAMA) & "','" & SqlText(sGD) & "','" & iQty & "','" & SqlText(disc) & "',0,0,0,0,0,0,0,0,'" & harga & "','" & harga * iQty & "','" & SqlText(GetINPOS(sKLP & "." & sKODE).ToString()) & "'," & vbCrLf
                sSQL = sSQL + "'','',0)"
                If Not bExecuteSQL(sSQL, True, False) Then bOK = False

                If bOK Then
                    SQLTrans.Commit()
                Else
                    SQLTrans.Rollback()
                End If

                CON.Close()

                ' Stock is recalculated for each row after its transaction closes, on a separate
                ' call, so this step is not part of the commit or rollback.
                sSQL = "CALL sp_HitungStock('" & SqlText(sToko) & "','" & SqlText(sKLP) & "','" & SqlText(sKODE) & "')"
                ExecuteSQL(sSQL)

                Me.PB14.PerformStep()
                Me.PB14.Update()
            Catch ex As Exception
            End Try
        Next

        ' Shown once after all rows are processed, whether or not any rows were skipped by the
        ' Catch.
        MsgBox("Proses Selesai..", MsgBoxStyle.Information, "Proses")
    End Sub
End Class
