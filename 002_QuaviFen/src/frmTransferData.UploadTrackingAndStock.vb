' Turns Excel sheets into opening-stock records in two stages. First, the two upload routines read
' Sheet1 of a chosen .xls workbook and add one LPERSEDIAANAKHIR staging row per sheet row. The
' first routine writes tracking '1' rows, one unit each; the second writes tracking '2' rows with
' a quantity. PersediaanAkhir then empties the generated tables and rebuilds header, line and
' serial rows plus STATUS_SN from that staging table, so it must run after the uploads. All three
' build each statement in the shared sSQL string and repaint progress bars and labels with Update
' during their long loops.
Imports System.Text.RegularExpressions
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors.Repository
Imports BELREVEX.CELLULAR

Partial Public Class frmTransferData
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub ProsesUploadTracking1()
        ' Rows whose first column is blank take this supplier, so the upload stops here when it is
        ' empty.
        If txtSupp.Text = "" Then
            MsgBox("Pilih supplier retur jual dahulu", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim sFile As String = ButtonEdit1.Text
        Dim con As OleDbConnection
        Dim cmd As OleDbCommand
        Dim da As OleDbDataAdapter
        Dim ds As DataSet
        Try
            Dim xPath As String = ButtonEdit1.Text
            Dim xSheet As String = "Sheet1"
            ' Jet 4.0 with Excel 8.0 reads only .xls workbooks. HDR=YES treats the first sheet row
            ' as column names, so Rows(0) is the first data row. IMEX=1 reads mixed-type columns
            ' as text.
            con = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & xPath & ";Extended Properties=""Excel 8.0;IMEX=1;HDR=YES;""")
            da = New OleDbDataAdapter("select * from [" & xSheet & "$]", con)
            ds = New DataSet
            da.Fill(ds)
            PB13.EditValue = 0
            PB13.Properties.Step = 1
            PB13.Properties.PercentView = True
            PB13.Properties.Minimum = 0
            ' With Step 1 and Maximum equal to the row count, the bar reaches 100% on the last
            ' row. An empty sheet gives Maximum 0 and skips the loop.
            PB13.Properties.Maximum = ds.Tables(0).Rows.Count
            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                PB13.PerformStep()
                ' The loop blocks the message pump, so Update forces the bar to repaint after each
                ' step.
                PB13.Update()

                Dim xRelasi As String = ds.Tables(0).Rows(i)(0).ToString
                Dim xNoInput As String = ds.Tables(0).Rows(i)(2).ToString
                Dim xKeterangan As String = ds.Tables(0).Rows(i)(3).ToString
                ' The cell is converted implicitly, so an empty (DBNull) or non-numeric cell
                ' throws. The outer Catch then ends the whole upload at that row.
                Dim xQty As Double = ds.Tables(0).Rows(i)(4)
                Dim xHargaBeli As String = ds.Tables(0).Rows(i)(5).ToString

                ' A blank first column falls back to the supplier chosen on the form.
                Dim xSupp As String = xRelasi
                If xSupp = "" Then xSupp = txtSupp.Text
                ' The second column holds the group and item code joined together. For "ABC12345"
                ' this gives KLP "ABC" and KODE "12345". Characters past the eighth are dropped,
                ' and a value shorter than eight characters throws.
                Dim xKodeKlp As String = ds.Tables(0).Rows(i)(1).ToString.Substring(0, 3)
                Dim xKodeBrg As String = ds.Tables(0).Rows(i)(1).ToString.Substring(3, 5)

                ' Values go in column order. TRACKING is '1', GD gets the third sheet column and
                ' QTY is fixed at 1. HARGA_BELI gets the fifth column and SN the sixth, while
                ' BUKTI, SORT1 and SORT2 are left empty.
                sSQL = "INSERT INTO LPERSEDIAANAKHIR(RELASI,KLP,KODE,TRACKING,GD,QTY,HARGA_BELI,SN,BUKTI,SORT1,SORT2) VALUES ("
                sSQL += "'" & MySqlHelper.EscapeString(xSupp) & "',"
                sSQL += "'" & MySqlHelper.EscapeString(xKodeKlp) & "',"
                sSQL += "'" & MySqlHelper.EscapeString(xKodeBrg) & "','1',"
                sSQL += "'" & MySqlHelper.EscapeString(xNoInput) & "',"
                sSQL += "1,"
                ' The invariant culture always writes '.' as the decimal separator, so 1.5 stays
                ' "1.5" on machines set to a comma locale.
                sSQL += "" & xQty.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                sSQL += "'" & MySqlHelper.EscapeString(xHargaBeli) & "',"
                sSQL += "'','','')"
                ExecuteSQL(sSQL)
            Next
            con.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ProsesUploadTracking2()
        ' Same supplier fallback rule as the first upload, but this one reads the second supplier
        ' box.
        If txtSupp2.Text = "" Then
            MsgBox("Pilih supplier dahulu", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim sFile As String = ButtonEdit2.Text
        Dim con As OleDbConnection
        Dim cmd As OleDbCommand
        Dim da As OleDbDataAdapter
        Dim ds As DataSet
        Try
            Dim xPath As String = ButtonEdit2.Text
            Dim xSheet As String = "Sheet1"
            ' Same Jet connection as the first upload: .xls only, first row as header, mixed
            ' columns read as text.
            con = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & xPath & ";Extended Properties=""Excel 8.0;IMEX=1;HDR=YES;""")
            da = New OleDbDataAdapter("select * from [" & xSheet & "$]", con)
            ds = New DataSet
            da.Fill(ds)
            PB14.EditValue = 0
            PB14.Properties.Step = 1
            PB14.Properties.PercentView = True
            PB14.Properties.Minimum = 0
            PB14.Properties.Maximum = ds.Tables(0).Rows.Count
            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                PB14.PerformStep()
                PB14.Update()

                Dim xRelasi As String = ds.Tables(0).Rows(i)(0).ToString
                Dim xNoInput As String = ds.Tables(0).Rows(i)(2).ToString
                Dim xQty As Double = ds.Tables(0).Rows(i)(3)
                Dim xLokasi As String = ds.Tables(0).Rows(i)(4).ToString
                ' The sixth column is a line total, and dividing by the quantity gives the unit
                ' price. A total of 150000 over a quantity of 3 stores HARGA_BELI 50000.
                Dim xHarga As Double = CDbl(ds.Tables(0).Rows(i)(5)) / xQty

                Dim xSupp As String = xRelasi
                If xSupp = "" Then xSupp = txtSupp2.Text
                ' Same split as the first upload: the first three characters are KLP and the next
                ' five are KODE.
                Dim xKodeKlp As String = ds.Tables(0).Rows(i)(1).ToString.Substring(0, 3)
                Dim xKodeBrg As String = ds.Tables(0).Rows(i)(1).ToString.Substring(3, 5)

                ' Only building and running the insert is guarded here. A failed row is reported
                ' and the loop moves on, while conversion or code-split errors above still end the
                ' whole upload.
                Try
                    ' TRACKING is '2' and GD gets the third sheet column. QTY and HARGA_BELI get
                    ' the quantity and derived unit price, and the remaining text columns are
                    ' empty.
                    sSQL = "INSERT INTO LPERSEDIAANAKHIR(RELASI,KLP,KODE,TRACKING,GD,QTY,HARGA_BELI,SN,BUKTI,SORT1,SORT2) VALUES ("
                    sSQL += "'" & MySqlHelper.EscapeString(xSupp) & "',"
                    sSQL += "'" & MySqlHelper.EscapeString(xKodeKlp) & "',"
                    sSQL += "'" & MySqlHelper.EscapeString(xKodeBrg) & "','2',"
                    sSQL += "'" & MySqlHelper.EscapeString(xNoInput) & "',"
                    sSQL += "" & xQty & ","
                    sSQL += "" & xHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    sSQL += "'','','','')"
                    ExecuteSQL(sSQL)

                Catch ex As Exception
                    ' i is zero-based and counts data rows only, so a message starting "4" refers
                    ' to sheet row 6 (header row plus one).
                    MsgBox(i & " " & ex.Message)
                End Try

            Next
            con.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the opening-stock documents from LPersediaanAkhir. It makes one document per
    ''' RELASI, one line per item, warehouse and price group, and one serial row per tracked unit.
    ''' Every error ends the run with a message, and by then the deletes above have already run.
    ''' </summary>
    Private Sub PersediaanAkhir()
        ' The generated document, warehouse-detail, serial-status and INPOS tables are emptied
        ' wholesale. LPersediaanAkhir is not touched, since it is the source read below.
        ExecuteSQL("DELETE FROM TPERSEDIAANAWALA")
        ExecuteSQL("DELETE FROM TPERSEDIAANAWALB")
        ExecuteSQL("DELETE FROM TPERSEDIAANAWALC")
        ExecuteSQL("DELETE FROM MGUDANGDETIL")
        ExecuteSQL("DELETE FROM STATUS_SN")
        ExecuteSQL("DELETE FROM INPOS")

        Try
            sSQL = "SELECT RELASI FROM LPersediaanAkhir GROUP BY RELASI"
            Dim dsHead As New DataSet
            dsHead = GetDataSet("HEADER", sSQL)
            ' An empty staging table leaves the run with only the deletes done.
            If dsHead.Tables("HEADER").Rows.Count > 0 Then
                PB110.Position = 0
                ' The outer bar counts documents. PB11A and PB11B below are reset per document and
                ' per line for items and serials.
                PB110.Properties.Maximum = dsHead.Tables("HEADER").Rows.Count

                Dim xSupp As String = ""
                For h As Integer = 0 To dsHead.Tables("HEADER").Rows.Count - 1
                    Dim xNoFaktur As String = ""
                    Dim dsPA As New DataSet
                    ' Next document number for the current year and month. The year sits at
                    ' characters 4-7 and the month at 9-10. The last six characters are
                    ' compared, and only when they are all digits, so the comparison works as a
                    ' number. If the highest is "...-000007", RIGHT gives "000007", and 7+1 becomes
                    ' "000008". With no match, IFNULL gives 0+1, so after the deletes above
                    ' numbering restarts at 000001.
                    dsPA = GetDataSet("TPERSEDIAANAWALA", "SELECT IFNULL(MAX(RIGHT(NO_FAKTUR,6)),0)+1 AS KODE FROM TPERSEDIAANAWALA WHERE RIGHT(NO_FAKTUR,6) REGEXP '^-?[0-9]+$' AND SUBSTRING(NO_FAKTUR,4,4)='" & Now.Year & "' AND SUBSTRING(NO_FAKTUR,9,2)='" & Now.Month.ToString("00") & "'")
                    ' The result has the form "PB-yyyy/MM-nnnnnn", which keeps the year and month
                    ' at the character positions the query above reads.
                    xNoFaktur = "PB-" & Now.Year & "/" & Now.Month.ToString("00") & "-" & CInt(dsPA.Tables("TPERSEDIAANAWALA").Rows(0)("KODE")).ToString("000000")

                    PB110.PerformStep()
                    PB110.Update()
                    lblFaktur.Text = "[" & h + 1 & " of " & dsHead.Tables("HEADER").Rows.Count & "] " & xNoFaktur & " - " & dsHead.Tables("HEADER").Rows(h)("RELASI").ToString & "."
                    lblFaktur.Update()

                    ' Header, detail query and STATUS_SN's RELASI use this value, with the
                    ' fallback applied. The serial query and NRELASI use the header's RELASI
                    ' exactly as stored.
                    xSupp = dsHead.Tables("HEADER").Rows(h)("RELASI").ToString
                    If xSupp = "" Then xSupp = txtSupp.Text

                    ' CABANG is fixed at '00' and both dates are today, with no time part.
                    ' USER_NAME is 'ADMINISTRATOR' and ICETAK starts at 0.
                    sSQL = "INSERT INTO TPERSEDIAANAWALA(CABANG,NO_FAKTUR,REF,TGL,SUPP,KET,TGL_INPUT,USER_NAME,ICETAK,INPOS) VALUES("
                    sSQL += "'" & "00" & "','" & xNoFaktur & "',"
                    sSQL += "'','" & Now.ToString("yyyy/MM/dd") & "','" & MySqlHelper.EscapeString(xSupp) & "',"
                    sSQL += "'','" & Now.ToString("yyyy/MM/dd") & "','ADMINISTRATOR',0,'" & GetINPOS(xSupp) & "')"
                    ExecuteSQL(sSQL)

                    Dim xSQLD As String = ""
                    ' One detail line per item, warehouse and purchase price, with quantities
                    ' summed. Three tracked units of one item at 50000 in one warehouse become a
                    ' single line with QTY 3.
                    xSQLD = "SELECT KLP,KODE,TRACKING,GD,SUM(QTY) AS QTY,HARGA_BELI AS HARGA FROM LPersediaanAkhir WHERE RELASI='" & MySqlHelper.EscapeString(xSupp) & "' " & vbCrLf
                    xSQLD += "GROUP BY KLP,KODE,TRACKING,GD,HARGA_BELI "
                    Dim dsDetil As New DataSet
                    dsDetil = GetDataSet("DETIL", xSQLD)
                    If dsDetil.Tables("DETIL").Rows.Count > 0 Then
                        PB11A.Position = 0
                        PB11A.Properties.Maximum = dsDetil.Tables("DETIL").Rows.Count
                        For i As Integer = 0 To dsDetil.Tables("DETIL").Rows.Count - 1
                            Dim xRecnum_Barang As String = ""
                            Dim xKodeKlp As String = dsDetil.Tables("DETIL").Rows(i)("KLP").ToString
                            Dim xKodeBrg As String = dsDetil.Tables("DETIL").Rows(i)("KODE").ToString
                            Dim xTracking As String = dsDetil.Tables("DETIL").Rows(i)("TRACKING").ToString
                            Dim xNamaBrg As String = GetFieldValue("MBARANG", "KLP='" & MySqlHelper.EscapeString(xKodeKlp) & "' AND KODE='" & MySqlHelper.EscapeString(xKodeBrg) & "'", "NAMA", "").ToString
                            Dim xKodeGd As String = dsDetil.Tables("DETIL").Rows(i)("GD").ToString
                            ' SUM(QTY) is converted implicitly, so a NULL sum throws and the outer
                            ' Catch ends the run.
                            Dim xQty As Double = dsDetil.Tables("DETIL").Rows(i)("QTY")
                            Dim xSatuan As String = GetFieldValue("MBARANG", "KLP='" & MySqlHelper.EscapeString(xKodeKlp) & "' AND KODE='" & MySqlHelper.EscapeString(xKodeBrg) & "'", "SATUAN", "").ToString
                            Dim xHarga As Double = dsDetil.Tables("DETIL").Rows(i)("HARGA")

                            PB11A.PerformStep()
                            PB11A.Update()
                            lblBarang.Text = "[" & i + 1 & " of " & dsDetil.Tables("DETIL").Rows.Count & "] " & xNamaBrg
                            lblBarang.Update()

                            sSQL = "INSERT INTO TPERSEDIAANAWALB(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC1,NILAI_DISC1,DISC2,NILAI_DISC2,DISC3,NILAI_DISC3,DISC,NILAI_DISC,HARGA,TOTAL,INPOS) VALUES (" & vbCrLf
                            sSQL += "'" & xNoFaktur & "','" & MySqlHelper.EscapeString(xKodeKlp) & "','" & MySqlHelper.EscapeString(xKodeBrg) & "','" & MySqlHelper.EscapeString(xTracking) & "',"
                            sSQL += "'" & MySqlHelper.EscapeString(xNamaBrg) & "'," & ""
                            ' Every discount field is written as 0, so TOTAL is QTY times HARGA: 3
                            ' × 50000 gives 150000.
                            sSQL += "'" & MySqlHelper.EscapeString(xKodeGd) & "'," & xQty & ",'" & MySqlHelper.EscapeString(xSatuan) & "',0,0,0,0,0,0,0,0," & xHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & (xQty * xHarga).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" & GetINPOS(xKodeKlp & "." & xKodeBrg) & "')" & vbCrLf
                            ExecuteSQL(sSQL)

                            ' Only tracked lines get serial rows. Their key is taken as the
                            ' highest RECNUM in TPERSEDIAANAWALB, meaning the line just inserted
                            ' above, as long as no other insert into that table happens in
                            ' between.
                            If xTracking = "1" Then
                                Dim dsPAB As DataSet = GetDataSet("TPERSEDIAANAWALB", "SELECT RECNUM FROM TPERSEDIAANAWALB ORDER BY RECNUM DESC LIMIT 1")
                                If dsPAB.Tables("TPERSEDIAANAWALB").Rows.Count > 0 Then
                                    xRecnum_Barang = dsPAB.Tables("TPERSEDIAANAWALB").Rows(0)("RECNUM").ToString
                                End If

                                Dim xSN As String = ""
                                ' Only units grouped into this line are picked: tracking '1', same
                                ' item, warehouse and price. The price is compared as text written
                                ' in invariant form, for example '50000'.
                                xSN = "SELECT KLP,KODE,SN FROM LPersediaanAkhir WHERE RELASI='" & MySqlHelper.EscapeString(dsHead.Tables("HEADER").Rows(h)("RELASI").ToString) & "' AND TRACKING='1' AND KLP='" & MySqlHelper.EscapeString(xKodeKlp) & "' AND KODE='" & MySqlHelper.EscapeString(xKodeBrg) & "' AND GD='" & MySqlHelper.EscapeString(xKodeGd) & "' AND HARGA_BELI='" & xHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' ORDER BY KLP,KODE,SN "
                                Dim dsSN As New DataSet
                                dsSN = GetDataSet("SN", xSN)
                                If dsSN.Tables("SN").Rows.Count > 0 Then
                                    PB11B.Position = 0
                                    PB11B.Properties.Maximum = dsSN.Tables("SN").Rows.Count
                                    For j As Integer = 0 To dsSN.Tables("SN").Rows.Count - 1
                                        PB11B.PerformStep()
                                        PB11B.Update()
                                        lblSN.Text = "[" & j + 1 & " of " & dsSN.Tables("SN").Rows.Count & "] : " & dsSN.Tables("SN").Rows(j)("SN").ToString
                                        lblSN.Update()

                                        Dim xINPOSD As String = GetINPOS(dsSN.Tables("SN").Rows(j)("SN").ToString)

                                        sSQL = "INSERT INTO TPERSEDIAANAWALC(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS) VALUES (" & vbCrLf
                                        ' Each serial is tied to its document line through
                                        ' RECNUM_BARANG. DOE is today's date.
                                        sSQL += "'" & MySqlHelper.EscapeString(xRecnum_Barang) & "','" & xNoFaktur & "','" & MySqlHelper.EscapeString(xKodeKlp) & "','" & MySqlHelper.EscapeString(xKodeBrg) & "','" & MySqlHelper.EscapeString(dsSN.Tables("SN").Rows(j)("SN").ToString) & "','" & Now.ToString("yyyy/MM/dd") & "','" & xINPOSD & "')"
                                        ExecuteSQL(sSQL)

                                        sSQL = "INSERT INTO STATUS_SN(SN,KLP,KODE,MK,INPOS,JFORM,NFORM,BUKTI,REF,TGL,RELASI,NRELASI,GD,NGD,GD2,NGD2,HARGA,KET,SERVICE)"
                                        ' MK 'M', JFORM '1' and NFORM 'Persediaan Barang' mark the
                                        ' serial's entry through this document, and BUKTI carries
                                        ' its number. Unlike the document dates, TGL keeps the
                                        ' time of day.
                                        sSQL += "VALUES ('" & MySqlHelper.EscapeString(dsSN.Tables("SN").Rows(j)("SN").ToString) & "','" & MySqlHelper.EscapeString(xKodeKlp) & "','" & MySqlHelper.EscapeString(xKodeBrg) & "','M','" & xINPOSD & "','1','Persediaan Barang','" & xNoFaktur & "',"
                                        sSQL += "'','" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "',"
                                        ' The warehouse name is looked up from MGUDANG once per
                                        ' serial, with an empty fallback.
                                        sSQL += "'" & MySqlHelper.EscapeString(xSupp) & "','" & MySqlHelper.EscapeString(dsHead.Tables("HEADER").Rows(h)("RELASI").ToString) & "','" & MySqlHelper.EscapeString(xKodeGd) & "','" & MySqlHelper.EscapeString(GetFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(xKodeGd) & "'", "NAMA", "").ToString) & "',"
                                        sSQL += "'',''," & xHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'','N')"
                                        ExecuteSQL(sSQL)

                                        ' DoEvents lets the form process pending messages between
                                        ' serials. Event handlers, including the close button, can
                                        ' therefore run in the middle of the rebuild.
                                        Application.DoEvents()
                                    Next
                                End If
                            End If

                            Dim xKodeKlpD As String = ""
                            Dim xKodeBrgD As String = ""
                            Dim xQtyD As Double = 0
                            Dim xTotalD As Double = 0
                            Dim xRecnum As String = ""
                            ' After the serials are written, each tracked line of this item in
                            ' this document is re-read. Its QTY is then matched to the serials
                            ' actually stored for it.
                            sSQL = "SELECT * FROM TPERSEDIAANAWALB WHERE NO_FAKTUR='" & xNoFaktur & "' AND TRACKING=1 AND KLP='" & MySqlHelper.EscapeString(xKodeKlp) & "' AND KODE='" & MySqlHelper.EscapeString(xKodeBrg) & "'"
                            Dim dsPAB2 As New DataSet
                            dsPAB2 = GetDataSet("TPERSEDIAANAWALB", sSQL)
                            If dsPAB2.Tables("TPERSEDIAANAWALB").Rows.Count > 0 Then
                                For dsPAB As Integer = 0 To dsPAB2.Tables("TPERSEDIAANAWALB").Rows.Count - 1
                                    xRecnum = dsPAB2.Tables("TPERSEDIAANAWALB").Rows(dsPAB)("RECNUM").ToString
                                    xKodeKlpD = dsPAB2.Tables("TPERSEDIAANAWALB").Rows(dsPAB)("KLP").ToString
                                    xKodeBrgD = dsPAB2.Tables("TPERSEDIAANAWALB").Rows(dsPAB)("KODE").ToString
                                    ' QTY becomes the count of serial rows linked to this line. If
                                    ' a line was grouped with QTY 3 but only 2 serials were
                                    ' stored, it is set to QTY 2 and TOTAL to HARGA × 2. A line
                                    ' with no serials drops to 0.
                                    xQtyD = GetFieldCount("TPERSEDIAANAWALC", "NO_FAKTUR='" & xNoFaktur & "' AND RECNUM_BARANG='" & xRecnum & "'", "SN")
                                    xTotalD = CDbl(dsPAB2.Tables("TPERSEDIAANAWALB").Rows(dsPAB)("HARGA")) * xQtyD

                                    ' Rows that already match are left alone, so lines re-read for
                                    ' later warehouses or prices of the same item are not
                                    ' rewritten.
                                    If CDbl(dsPAB2.Tables("TPERSEDIAANAWALB").Rows(dsPAB)("QTY")) <> xQtyD Then
                                        sSQL = "UPDATE TPERSEDIAANAWALB SET QTY=" & xQtyD & ",NILAI_DISC=0,TOTAL=" & xTotalD.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE NO_FAKTUR='" & xNoFaktur & "' AND RECNUM='" & xRecnum & "'"
                                        ExecuteSQL(sSQL)
                                    End If
                                Next
                            End If

                            ' This runs once per detail line, after its quantity correction, with
                            ' an empty first argument and the line's group and code.
                            ExecuteSQL("CALL sp_HitungStock('','" & MySqlHelper.EscapeString(xKodeKlp) & "','" & MySqlHelper.EscapeString(xKodeBrg) & "')")
                        Next
                    End If
                Next
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each picker offers only .xls files, matching the Jet Excel 8.0 reader. It writes the chosen
    ''' path only on OK, so Cancel keeps the previous text.
    ''' </summary>
    Private Sub txtGudang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGudang.ButtonClick
        OpenFileDialog1.Filter = "Excel files (*.xls)|*.xls"
        OpenFileDialog1.FilterIndex = 2
        ' RestoreDirectory puts the process's current directory back after the dialog closes, so
        ' relative paths elsewhere are unaffected.
        OpenFileDialog1.RestoreDirectory = True
        ' Clearing FileName keeps the dialog from preselecting the file picked for another box,
        ' since every picker shares OpenFileDialog1.
        OpenFileDialog1.FileName = ""
        Dim dlgresult As DialogResult = OpenFileDialog1.ShowDialog()
        If dlgresult = Windows.Forms.DialogResult.OK Then
            txtGudang.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        OpenFileDialog1.Filter = "Excel files (*.xls)|*.xls"
        OpenFileDialog1.FilterIndex = 2
        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.FileName = ""
        Dim dlgresult As DialogResult = OpenFileDialog1.ShowDialog()
        If dlgresult = Windows.Forms.DialogResult.OK Then
            txtKlpBarang.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub txtBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtBarang.ButtonClick
        OpenFileDialog1.Filter = "Excel files (*.xls)|*.xls"
        OpenFileDialog1.FilterIndex = 2
        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.FileName = ""
        Dim dlgresult As DialogResult = OpenFileDialog1.ShowDialog()
        If dlgresult = Windows.Forms.DialogResult.OK Then
            txtBarang.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub txtSatuan_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSatuan.ButtonClick
        OpenFileDialog1.Filter = "Excel files (*.xls)|*.xls"
        OpenFileDialog1.FilterIndex = 2
        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.FileName = ""
        Dim dlgresult As DialogResult = OpenFileDialog1.ShowDialog()
        If dlgresult = Windows.Forms.DialogResult.OK Then
            txtSatuan.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub txtKelSupplier_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKelSupplier.ButtonClick
        OpenFileDialog1.Filter = "Excel files (*.xls)|*.xls"
        OpenFileDialog1.FilterIndex = 2
        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.FileName = ""
        Dim dlgresult As DialogResult = OpenFileDialog1.ShowDialog()
        If dlgresult = Windows.Forms.DialogResult.OK Then
            txtKelSupplier.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub txtSupplier_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupplier.ButtonClick
        OpenFileDialog1.Filter = "Excel files (*.xls)|*.xls"
        OpenFileDialog1.FilterIndex = 2
        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.FileName = ""
        Dim dlgresult As DialogResult = OpenFileDialog1.ShowDialog()
        If dlgresult = Windows.Forms.DialogResult.OK Then
            txtSupplier.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub txtKelPelanggan_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKelPelanggan.ButtonClick
        OpenFileDialog1.Filter = "Excel files (*.xls)|*.xls"
        OpenFileDialog1.FilterIndex = 2
        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.FileName = ""
        Dim dlgresult As DialogResult = OpenFileDialog1.ShowDialog()
        If dlgresult = Windows.Forms.DialogResult.OK Then
            txtKelPelanggan.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub txtPelanggan_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan.ButtonClick
        OpenFileDialog1.Filter = "Excel files (*.xls)|*.xls"
        OpenFileDialog1.FilterIndex = 2
        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.FileName = ""
        Dim dlgresult As DialogResult = OpenFileDialog1.ShowDialog()
        If dlgresult = Windows.Forms.DialogResult.OK Then
            txtPelanggan.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub txtSalesman_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        OpenFileDialog1.Filter = "Excel files (*.xls)|*.xls"
        OpenFileDialog1.FilterIndex = 2
        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.FileName = ""
        Dim dlgresult As DialogResult = OpenFileDialog1.ShowDialog()
        If dlgresult = Windows.Forms.DialogResult.OK Then
            txtSalesman.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub txtTipeBayar_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTipeBayar.ButtonClick
        OpenFileDialog1.Filter = "Excel files (*.xls)|*.xls"
        OpenFileDialog1.FilterIndex = 2
        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.FileName = ""
        Dim dlgresult As DialogResult = OpenFileDialog1.ShowDialog()
        If dlgresult = Windows.Forms.DialogResult.OK Then
            txtTipeBayar.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub txtAwalHutang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtAwalHutang.ButtonClick
        OpenFileDialog1.Filter = "Excel files (*.xls)|*.xls"
        OpenFileDialog1.FilterIndex = 2
        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.FileName = ""
        Dim dlgresult As DialogResult = OpenFileDialog1.ShowDialog()
        If dlgresult = Windows.Forms.DialogResult.OK Then
            txtAwalHutang.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub txtAwalPiutang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtAwalPiutang.ButtonClick
        OpenFileDialog1.Filter = "Excel files (*.xls)|*.xls"
        OpenFileDialog1.FilterIndex = 2
        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.FileName = ""
        Dim dlgresult As DialogResult = OpenFileDialog1.ShowDialog()
        If dlgresult = Windows.Forms.DialogResult.OK Then
            txtAwalPiutang.Text = OpenFileDialog1.FileName
        End If
    End Sub

    ''' <summary>
    ''' Closing the form here aborts nothing. Any rebuild that is pumping messages through DoEvents
    ''' is still on the call stack.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The form only sees this key when KeyPreview is on or no child control takes it first.
    ''' </summary>
    Private Sub frmTransferData_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmTransferData_Load(sender As Object, e As EventArgs)
    End Sub
End Class
