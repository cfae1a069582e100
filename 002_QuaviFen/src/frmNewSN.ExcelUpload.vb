' Imports a single column of serial numbers from an Excel sheet and posts each one against the
' kind of transaction selected by sn_Form. cmdUpload_Click reads Sheet1 through the Jet OLE DB
' provider into a DataSet, then walks the rows, copying each serial into txtSerial so that code
' reading that box sees the current row. Each serial is checked against STATUS_SN and the related
' documents, and every rejected row gets a reason line in memoInfo. Accepted rows are written
' after a MySQL transaction is begun on a fresh connection, then committed or rolled back
' according to the bValidTransaction flag. The form-level fields snKLP, snKode, snGD, snHarga,
' snHargaLama, snNota, sRecnuMBARANG and bCtrl_F4 carry the item, warehouse, price and document
' context in from the calling form and from one row to the next.
Imports DevExpress.XtraEditors
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraGrid.Views.Base
Imports System.IO
Imports DevExpress.XtraEditors.Controls
Imports MySql.Data.MySqlClient

Partial Public Class frmNewSN
    Inherits XtraForm

#Region "CONTROL EVENT"

    ''' <summary>
    ''' Runs the whole import on the UI thread: every row is checked, written and reported before
    ''' control returns. memoInfo collects one line per row, either a rejection reason or "ok".
    ''' </summary>
    Private Sub cmdUpload_Click(sender As Object, e As EventArgs) Handles cmdUpload.Click
        ' The outer Try catches anything raised outside the per-row handler, such as an unreadable
        ' workbook, and shows only its message.
        Try

            ' Only txtUpload is tested for emptiness here; the workbook that is actually opened is
            ' the one named by OpenFileDialog1.FileName.
            If txtUpload.Text = "" Then
                MsgBox("Cari path excel dahulu..", MsgBoxStyle.Exclamation)
                txtUpload.Focus()
                Exit Sub
            End If


            ' Clearing and then calling Update repaints the memo straight away, because the loop
            ' below blocks the message pump and the memo would otherwise not redraw until the end.
            memoInfo.Text = ""
            memoInfo.Update()

            Dim MyConnection As System.Data.OleDb.OleDbConnection
            Dim MyCommand As System.Data.OleDb.OleDbDataAdapter
            Dim DsSource As DataSet

            ' The path is read from the dialog, so the dialog must already have been used to pick
            ' a file before this button is pressed.
            Dim sfilename As String = OpenFileDialog1.FileName
            ' The sheet name is fixed; a workbook whose data is on a sheet with a different name
            ' fails in Fill and ends in the outer catch.
            Dim SheetName As String = "Sheet1"

            ' HDR=YES makes the first spreadsheet row the column header, so serials start on the
            ' second row. IMEX=1 makes mixed-type columns read as text, which keeps long numeric
            ' serials from being read as numbers.
            MyConnection = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source= " & sfilename & ";" & "Extended Properties=""Excel 8.0;IMEX=1;HDR=YES;""")

            ' The trailing "$" in [Sheet1$] is how the Jet Excel provider addresses a whole
            ' worksheet as a table.
            MyCommand = New System.Data.OleDb.OleDbDataAdapter("select * from [" & SheetName & "$]", MyConnection)

            DsSource = New DataSet
            ' A DataAdapter opens and closes a closed connection by itself, so Fill works without
            ' an explicit Open.
            MyCommand.Fill(DsSource)

            ' Both progress forms stay open for the whole loop and are closed only after it
            ' finishes.
            frmProgress2.Show()
            frmProgress.Show()

            frmProgress.Text = "Upload IMEI :"
            frmProgress.PB.Properties.Minimum = 0
            ' The bar's maximum is the number of data rows. With zero rows the loop never runs,
            ' and the "Proses Completed" message still appears.
            frmProgress.PB.Properties.Maximum = DsSource.Tables(0).Rows.Count
            frmProgress.PB.Properties.Step = 1
            frmProgress.PB.Position = 0

            ' The rows are independent: each iteration fetches, validates and writes one serial,
            ' and the only state that carries over is in the form-level fields.
            For p As Integer = 0 To DsSource.Tables(0).Rows.Count - 1

                Dim sSNExcel As String
                ' Only the first column is read. An empty cell arrives as DBNull, whose ToString
                ' gives an empty string.
                sSNExcel = DsSource.Tables(0).Rows(p).Item(0).ToString
                ' The refund branches, the IMEITEMP insert and the STATUS_SN lookups read
                ' txtSerial.Text instead of sSNExcel, so both must hold the same serial for the
                ' current row.
                txtSerial.Text = sSNExcel

                ' The inner Try keeps one bad row from stopping the import: any exception becomes
                ' a memo line for that serial, and the loop moves on to the next row.
                Try

                    '------------------------------POSTING JUAL COMPOSIT------------------------------------------------------
                    If sn_Form = sForm.TJUALC Then

                        ' Sale path: the serial must have a STATUS_SN row, its MK must be "M",
                        ' and, unless bCtrl_F4 is set, its GD must match snGD. Each failure writes
                        ' its own reason and skips the row.
                        If bValidFieldValueParam("STATUS_SN", "SN", sSNExcel) Then
                            'jika nota buatan pemborong sor
                            'jika sn ditemukan di gudang sistem
                            If GetFieldValueParam("STATUS_SN", "SN", sSNExcel, "MK").ToString = "M" Then
                                'KALO CTRL+F4 (BUKAN PEMBORONG), SN GUDANGNYA HARUS SAMA DENGAN SN TERAKHIR
                                If bCtrl_F4 = False Then
                                    ' snGD is the warehouse given by the calling form; comparing
                                    ' it with the serial's current GD confines the sale to stock
                                    ' held in that warehouse.
                                    If (GetFieldValueParam("STATUS_SN", "SN", sSNExcel, "GD").ToString <> snGD) Then
                                        memoInfo.Text = memoInfo.Text & sSNExcel & " : Gudang tidak sama dengan gudang status terakhir" & vbCrLf
                                        memoInfo.Update()
                                        ' Continue For skips the "ok" line and the progress step
                                        ' at xx, so the bar advances only for rows that get past
                                        ' every check.
                                        Continue For
                                    End If
                                End If
                            Else
                                ' Any MK other than "M" is reported as already sold or issued.
                                memoInfo.Text = memoInfo.Text & sSNExcel & " : Serial Number sudah terjual/keluar" & vbCrLf
                                memoInfo.Update()
                                Continue For
                            End If
                        Else
                            memoInfo.Text = memoInfo.Text & sSNExcel & " : Serial Number tidak ditemukan" & vbCrLf
                            memoInfo.Update()
                            Continue For
                        End If

                        'KALO CTRL+F4 (BUKAN PEMBORONG), BRG HARUS SAMA DENGAN SN
                        If bCtrl_F4 = False Then
                            ' Both sides are joined as KLP.KODE strings, so with snKLP "HP" and
                            ' snKode "001" the serial's item must read exactly "HP.001".
                            If (snKLP & "." & snKode).ToString = (GetFieldValueParam("STATUS_SN", "SN", txtSerial.Text, "KLP").ToString & "." & GetFieldValueParam("STATUS_SN", "SN", txtSerial.Text, "KODE").ToString).ToString Then
                            Else
                                memoInfo.Text = memoInfo.Text & sSNExcel & " : Barang tidak sama dengan SN" & vbCrLf
                                memoInfo.Update()
                                Continue For
                            End If
                        End If

                        'JIKA CTRL + F4
                        'ambil klp & kode di status_sn
                        If bCtrl_F4 = True Then
                            'cari klp kode dan gd berdasarkan serial number
                            snKLP = GetFieldValueParam("STATUS_SN", "SN", Me.txtSerial.Text, "KLP").ToString
                            ' With bCtrl_F4 set, the item and warehouse come from the serial
                            ' itself instead of from the calling form, and they overwrite the
                            ' form-level fields used by later rows.
                            snKode = GetFieldValueParam("STATUS_SN", "SN", Me.txtSerial.Text, "KODE").ToString
                            snGD = GetFieldValueParam("STATUS_SN", "SN", Me.txtSerial.Text, "GD").ToString
                            ' The row goes to IMEITEMP with RECNUM_BARANG 0 and HPP_SN 0, tagged
                            ' with the invoice number and RANDOM_ID.
                            sSQL = "INSERT INTO IMEITEMP(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,GD,RANDOM_ID) " & vbCrLf
                            ' DOE is stamped with the current clock in yyyy/MM/dd HH:mm:ss, and
                            ' @p0 carries the serial.
                            sSQL = sSQL + "VALUES (" & 0 & ",'" & Me.txtNoFaktur.Text & "','" & snKLP & "','" & snKode & "',@p0,'" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "','" & GetINPOS(Me.txtSerial.Text) & "',0,'" & snGD & "','" & RANDOM_ID & "') " & vbCrLf
                            ExecuteSQLParam(sSQL, Me.txtSerial.Text)
                            ' GoTo xx jumps straight to the progress step, so neither the
                            ' transaction below nor the "ok" memo line applies to this row.
                            GoTo xx
                        End If

                        'insert data
                        CON = New MySqlConnection(CONNECTION_STRING) : CON.Open() : Dim MysqlTrans As MySqlTransaction : MysqlTrans = CON.BeginTransaction : bValidTransaction = True

                        ' Looks up the item, warehouse and selling price from the serial, then
                        ' makes sure TJUALB has a line to attach the serial to.
                        If bCtrl_F4 = True Then


                            'cari klp kode dan gd berdasarkan serial number
                            Dim dsSN As New DataSet
                            ' The serial is passed as a parameter, and the result table is named
                            ' STATUS_SN so it can be read by name.
                            dsSN = GetDataSetParam("STATUS_SN", "SELECT * FROM STATUS_SN WHERE SN=@p0", Me.txtSerial.Text)
                            If dsSN.Tables("STATUS_SN").Rows.Count > 0 Then
                                snKLP = dsSN.Tables("STATUS_SN").Rows(0).Item("KLP").ToString
                                snKode = dsSN.Tables("STATUS_SN").Rows(0).Item("KODE").ToString
                                snGD = dsSN.Tables("STATUS_SN").Rows(0).Item("GD").ToString

                                ' The price starts as the item's HJUAL from MBARANG. When the
                                ' customer on frmPenjualan2 has a KLP_HARGA, STD_JUAL from
                                ' MKLPHARGA for that price group and item replaces it.
                                snHarga = GetFieldValue("MBARANG", "KLP='" & snKLP & "' AND KODE='" & snKode & "'", "HJUAL", "")

                                If GetFieldValue("MPELANGGAN", "KODE='" & frmPenjualan2.txtPelanggan.Text & "'", "KLP_HARGA", "").ToString <> "" Then
                                    snHarga = GetFieldValue("MKLPHARGA", "KODE_HARGA='" & GetFieldValue("MPELANGGAN", "KODE='" & frmPenjualan2.txtPelanggan.Text & "'", "KLP_HARGA", "").ToString & "' AND KLP='" & snKLP & "' AND KODE='" & snKode & "'", "STD_JUAL", "")
                                End If
                            End If

                            'INSERT MBARANG JIKA BELUM ADA DI TABEL FAKTUR PENJUALAN B
                            If bValidFieldValue("TJUALB", "NO_FAKTUR='" & txtNoFaktur.Text & "' AND KLP='" & snKLP & "' AND KODE='" & snKode & "' AND GD='" & snGD & "' ") = False Then
                                'INSERT INTO TABEL MBARANG JIKA VALID
                                sSQL = "INSERT INTO TJUALB(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC,NILAI_DISC,HARGA,TOTAL,INPOS)"
                                ' The new TJUALB line starts with QTY 0 and TOTAL 0, with TRACKING
                                ' 1 and its name and unit copied from MBARANG.
                                sSQL = sSQL + "VALUES ('" & Me.txtNoFaktur.Text & "','" & snKLP & "','" & snKode & "',1,'" & GetFieldValue("MBARANG", "KLP='" & snKLP & "' AND KODE='" & snKode & "'", "NAMA", "").ToString & "','" & snGD & "',"
                                ' InvariantCulture keeps the decimal point as "." in the SQL text,
                                ' so 1500.5 is written as 1500.5 even on a machine whose locale
                                ' would format it as "1500,5".
                                sSQL = sSQL + "0,'" & GetFieldValue("MBARANG", "KLP='" & snKLP & "' AND KODE='" & snKode & "'", "SATUAN", "").ToString & "',0,0," & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",0,'" & GetINPOS(snKLP & "." & snKode) & "')"
                                If bExecuteSQL(sSQL, True, False) = False Then
                                    bValidTransaction = False
                                End If
                            End If

                            ' sRecnuMBARANG takes the RECNUM of the TJUALB line for this invoice,
                            ' item and warehouse, whether it existed already or was just inserted.
                            sRecnuMBARANG = GetFieldValue("TJUALB", "NO_FAKTUR='" & txtNoFaktur.Text & "' AND KLP='" & snKLP & "' AND KODE='" & snKode & "' AND GD='" & snGD & "' ", "RECNUM", "").ToString
                            ' Redraws the sale form's item grid so the added or updated line shows
                            ' there.
                            frmPenjualan2.RefreshGrid(Me.txtNoFaktur.Text, "")
                        End If

                        'insert data 
                        Dim sINPOS As String = GetINPOS(sSNExcel)
                        ' The STATUS_SN update runs only when InsertTableSN returns True. If it
                        ' returns False, bValidTransaction stays True and the transaction is still
                        ' committed.
                        If InsertTableSN(sINPOS, 0) Then
                            ' Marks the serial as issued (MK='K'), with JFORM 'C' and the sale's
                            ' invoice, reference, date, customer and notes. GD2 and NGD2 are
                            ' blanked.
                            sSQL = "UPDATE STATUS_SN SET MK='K',INPOS='" & sINPOS & "',JFORM='C',NFORM='Penjualan',BUKTI='" & Me.txtNoFaktur.Text & "',REF='" & frmPenjualan2.txtRef.Text & "',"
                            sSQL = sSQL + "TGL='" & frmPenjualan2.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & frmPenjualan2.txtPelanggan.Text & "',NRELASI='" & frmPenjualan2.txtNamaPelanggan.Text & "',GD='" & snGD & "',NGD='" & GetFieldValue("MGUDANG", "KODE='" & snGD & "'", "NAMA", "").ToString & "',"
                            sSQL = sSQL + "GD2='',NGD2='',HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",KET='" & frmPenjualan2.txtKet.Text & "' WHERE SN=@p0"
                            ' The one-element array holds the serial used for @p0.
                            If ModuleProject.bExecuteSQL(sSQL, True, False, {sSNExcel}) = False Then
                                bValidTransaction = False
                            End If
                        End If

                        ' bValidTransaction is set to False by any failed write, and this single
                        ' test decides whether the row is committed or rolled back.
                        If bValidTransaction = True Then
                            MysqlTrans.Commit()
                        Else
                            MysqlTrans.Rollback()
                        End If
                        CON.Close()

                        ' Refreshes this form's grid after each posted serial so the list keeps
                        ' pace with the import.
                        RefreshGrid(False)

                    End If


                    '------------------------------------------PERSEDIAAN AWAL COMPOSIT----------------------------------------------------
                    If sn_Form = sForm.TPERSEDIAANAWALC Then

                        ' Opening stock accepts only serials that have no STATUS_SN row yet; an
                        ' existing serial is reported and skipped.
                        If bValidFieldValueParam("STATUS_SN", "SN", sSNExcel) Then
                            'jika nota buatan pemborong sor
                            'jika sn ditemukan di gudang sistem
                            memoInfo.Text = memoInfo.Text & sSNExcel & " : SN sudah ada" & vbCrLf
                            memoInfo.Update()
                            Continue For
                        End If

                        'insert data 
                        CON = New MySqlConnection(CONNECTION_STRING) : CON.Open() : Dim MysqlTrans As MySqlTransaction : MysqlTrans = CON.BeginTransaction : bValidTransaction = True

                        ' sINPOS is computed once and written into both the serial table and
                        ' STATUS_SN, so the two stay keyed alike.
                        Dim sINPOS As String = GetINPOS(sSNExcel)
                        If InsertTableSN(sINPOS, 0) Then
                            ' Creates the STATUS_SN row as in stock (MK 'M') with JFORM '1',
                            ' taking its item, warehouse and price from the form-level fields and
                            ' its reference, date, supplier and notes from frmPersediaanAwal.
                            sSQL = "INSERT INTO STATUS_SN(SN,KLP,KODE,MK,INPOS,JFORM,NFORM,BUKTI,REF,TGL,RELASI,NRELASI,GD,NGD,GD2,NGD2,HARGA,KET,SERVICE)"
                            sSQL = sSQL + "VALUES (@p0,'" & snKLP & "','" & snKode & "','M','" & sINPOS & "','1','Persediaan Barang','" & Me.txtNoFaktur.Text & "',"
                            sSQL = sSQL + "'" & frmPersediaanAwal.txtRef.Text & "','" & frmPersediaanAwal.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',"
                            sSQL = sSQL + "'" & frmPersediaanAwal.txtSupp.Text & "','" & frmPersediaanAwal.txtNamaSupp.Text & "','" & snGD & "','" & GetFieldValue("MGUDANG", "KODE='" & snGD & "'", "NAMA", "").ToString & "',"
                            sSQL = sSQL + "'',''," & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" & frmPersediaanAwal.txtKet.Text & "','N')"
                            If bExecuteSQL(sSQL, True, False, {sSNExcel}) = False Then
                                bValidTransaction = False
                            End If

                            'karna faktur persediaan awal tidak ada 
                            If bValidTransaction = False Then
                                InsertTHistoris_SN(sSNExcel, frmPersediaanAwal.dtTgl.DateTime, Me.txtNoFaktur.Text, frmPersediaanAwal.txtRef.Text, frmPersediaanAwal.txtNamaSupp.Text, snHarga, sINPOS, False)
                            End If

                        End If

                        If bValidTransaction = True Then
                            MysqlTrans.Commit()
                            RefreshGrid(False)
                            ' Clearing sSNExcel here also changes what the memo and progress label
                            ' show for this row further down.
                            sSNExcel = ""
                            txtSerial.Focus()
                        Else
                            MysqlTrans.Rollback()
                        End If
                        CON.Close()

                    End If

                    '-------------------------------------PEMBELIAN-----------------------------------
                    If sn_Form = sForm.TBELIC Then

                        ' Purchases, like opening stock, reject any serial already present in
                        ' STATUS_SN.
                        If bValidFieldValueParam("STATUS_SN", "SN", sSNExcel) Then
                            'jika nota buatan pemborong sor
                            'jika sn ditemukan di gudang sistem
                            memoInfo.Text = memoInfo.Text & sSNExcel & " : SN sudah ada" & vbCrLf
                            memoInfo.Update()
                            Continue For
                        End If

                        'insert data 
                        CON = New MySqlConnection(CONNECTION_STRING) : CON.Open() : Dim MysqlTrans As MySqlTransaction : MysqlTrans = CON.BeginTransaction : bValidTransaction = True

                        Dim sINPOS As String = GetINPOS(sSNExcel)
                        If InsertTableSN(sINPOS, 0) Then
                            ' Chooses between inserting a new STATUS_SN row and updating the
                            ' existing one. Both write MK 'M' and JFORM '2' with the purchase's
                            ' details.
                            If bValidFieldValueParam("STATUS_SN", "SN", sSNExcel) = False Then
                                sSQL = "INSERT INTO STATUS_SN(SN,KLP,KODE,MK,INPOS,JFORM,NFORM,BUKTI,REF,TGL,RELASI,NRELASI,GD,NGD,GD2,NGD2,HARGA,KET,SERVICE)"
                                sSQL = sSQL + "VALUES (@p0,'" & snKLP & "','" & snKode & "','M','" & sINPOS & "','2','Pembelian','" & Me.txtNoFaktur.Text & "',"
                                sSQL = sSQL + "'" & frmPembelian.txtRef.Text & "','" & frmPembelian.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',"
                                sSQL = sSQL + "'" & frmPembelian.txtSupp.Text & "','" & frmPembelian.txtNamaSupp.Text & "','" & snGD & "','" & GetFieldValue("MGUDANG", "KODE='" & snGD & "'", "NAMA", "").ToString & "',"
                                'jika barang masuk ke gudang biasa
                                sSQL = sSQL + "'','',"

                                ' The price is formatted with InvariantCulture, so the SQL always
                                ' gets "." as the decimal separator.
                                sSQL = sSQL + "" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" & frmPembelian.txtKet.Text & "','N')"
                                If bExecuteSQL(sSQL, True, False, {sSNExcel}) = False Then
                                    bValidTransaction = False
                                End If
                            Else
                                ' The update mirrors the insert field for field and clears GD2 and
                                ' NGD2 in the same way.
                                sSQL = "UPDATE STATUS_SN SET MK='M',INPOS='" & sINPOS & "',JFORM='2',NFORM='Pembelian',BUKTI='" & Me.txtNoFaktur.Text & "',REF='" & frmPembelian.txtRef.Text & "',"
                                sSQL = sSQL + "TGL='" & frmPembelian.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & frmPembelian.txtSupp.Text & "',NRELASI='" & frmPembelian.txtNamaSupp.Text & "',GD='" & snGD & "',NGD='" & GetFieldValue("MGUDANG", "KODE='" & snGD & "'", "NAMA", "").ToString & "',"
                                sSQL = sSQL + "GD2='',NGD2='',HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",KET='" & frmPembelian.txtKet.Text & "' WHERE SN=@p0"
                                If bExecuteSQL(sSQL, True, False, {sSNExcel}) = False Then
                                    bValidTransaction = False
                                End If
                            End If

                            'karna faktur persediaan awal tidak ada 
                            If bValidTransaction = False Then
                                InsertTHistoris_SN(sSNExcel, frmPembelian.dtTgl.DateTime, Me.txtNoFaktur.Text, frmPembelian.txtRef.Text, frmPembelian.txtNamaSupp.Text, snHarga, sINPOS, False)
                            End If

                        End If

                        ' On commit the grid is refreshed and focus returns to txtSerial, the same
                        ' as after a manual entry.
                        If bValidTransaction = True Then
                            MysqlTrans.Commit()
                            RefreshGrid(False)
                            sSNExcel = ""
                            txtSerial.Focus()
                        Else
                            MysqlTrans.Rollback()
                        End If
                        CON.Close()
                    End If

                    '--------------------------------------------------REFUND JUAL COMPOSIT-------------------------------------------------------------


                    If sn_Form = sForm.TREFUNDJUALC Then

                        ' Refund of a sale: the serial must exist. The empty Then branch means
                        ' success simply falls through to the next check.
                        If bValidFieldValueParam("STATUS_SN", "SN", txtSerial.Text) Then
                            'jika nota buatan pemborong sor
                            'jika sn ditemukan di gudang sistem

                        Else
                            memoInfo.Text = memoInfo.Text & sSNExcel & " : Serial Number tidak ditemukan" & vbCrLf
                            memoInfo.Update()
                            Continue For
                        End If

                        ' Gathers every customer the serial went out to, from sales,
                        ' replacement-returns and serial swaps (SN2), and keeps only rows whose
                        ' customer matches the one on frmRefundPenjualan.
                        sSQL = "select * from(select c.SN,A.PELANGGAN from TJUALA A INNER JOIN TJUALB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TJUALC c on B.NO_FAKTUR=c.NO_FAKTUR and B.KLP=c.KLP and B.KODE=c.KODE where c.SN=@p0" & vbCrLf
                        sSQL = sSQL & "union all" & vbCrLf
                        sSQL = sSQL & "select c.SN,A.PELANGGAN from TGANTIRETURA A INNER JOIN TGANTIRETURB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TGANTIRETURC c on B.NO_FAKTUR=c.NO_FAKTUR and B.KLP=c.KLP and B.KODE=c.KODE where c.SN=@p0"
                        sSQL = sSQL & "union all" & vbCrLf
                        sSQL = sSQL & "select SN2 AS SN,PELANGGAN from TTUKARSNJUAL where SN2=@p0" & vbCrLf
                        sSQL = sSQL & ") T1 where T1.PELANGGAN='" & frmRefundPenjualan.txtPelanggan.Text & "'" & vbCrLf

                        Dim iDS As New DataSet
                        ' The single parameter value fills every @p0 in the union, and the result
                        ' table is named PELANGGAN.
                        iDS = GetDataSetParam("PELANGGAN", sSQL, txtSerial.Text)
                        If iDS.Tables("PELANGGAN").Rows.Count > 0 Then

                        Else
                            ' A row count of zero means the serial never went to this customer, so
                            ' the row is rejected with the customer's name in the message.
                            memoInfo.Text = memoInfo.Text & sSNExcel & " : Serial Number bukan dari Pelanggan " & frmRefundPenjualan.txtNamaPelanggan.Text & vbCrLf
                            memoInfo.Update()
                            Continue For
                        End If

                        Dim snRefund As New DataSet
                        ' ORDER BY TGL DESC LIMIT 1 picks the most recent refund of this serial,
                        ' along with its price.
                        sSQL = "SELECT A.NO_NOTA,B.HARGA FROM TREFUNDJUALA A INNER JOIN TREFUNDJUALB B ON A.NO_NOTA=B.NO_NOTA INNER JOIN TREFUNDJUALC C ON B.NO_NOTA=C.NO_NOTA AND B.RECNUM=C.RECNUM_BARANG WHERE C.SN=@p0 ORDER BY TGL DESC LIMIT 1"
                        snRefund = GetDataSetParam("REFUND", sSQL, txtSerial.Text)
                        If snRefund.Tables("REFUND").Rows.Count > 0 Then
                            'jika harga sama dengan refund sebelumnya
                            If snHarga = CDbl(snRefund.Tables("REFUND").Rows(0).Item("HARGA")) Then
                                memoInfo.Text = memoInfo.Text & sSNExcel & " : Harga sama dengan harga refund sebelumnya di no faktur " & snRefund.Tables("REFUND").Rows(0).Item("NO_NOTA") & vbCrLf
                                memoInfo.Update()
                                Continue For
                            End If
                        End If

                        ' sNoFaktur is never assigned anything else in this method, so FAKTUR is
                        ' written as an empty string wherever it is used below.
                        Dim sNoFaktur As String = ""

                        ' With bCtrl_F4 set, the item, warehouse and price come from the serial,
                        ' and a TREFUNDJUALB line is found or created for that item at that old
                        ' price.
                        If bCtrl_F4 = True Then
                            'cari klp kode dan gd berdasarkan serial number
                            Dim dsSN As New DataSet
                            dsSN = GetDataSetParam("STATUS_SN", "SELECT * FROM STATUS_SN WHERE SN=@p0", Me.txtSerial.Text)
                            If dsSN.Tables("STATUS_SN").Rows.Count > 0 Then
                                snKLP = dsSN.Tables("STATUS_SN").Rows(0).Item("KLP").ToString
                                snKode = dsSN.Tables("STATUS_SN").Rows(0).Item("KODE").ToString
                                snGD = dsSN.Tables("STATUS_SN").Rows(0).Item("GD").ToString

                                ' The price used for the refund line and for STATUS_SN comes from
                                ' GetHargaJual_SN_SetelahRefund for this serial.
                                snHarga = GetHargaJual_SN_SetelahRefund(txtSerial.Text)
                            End If

                            'INSERT MBARANG JIKA BELUM ADA DI TABEL FAKTUR PENJUALAN B
                            If bValidFieldValue("TREFUNDJUALB", "NO_NOTA='" & snNota & "' AND KLP='" & snKLP & "' AND KODE='" & snKode & "' AND HARGA_LAMA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & " ") = False Then
                                'INSERT INTO TABEL MBARANG JIKA VALID
                                sSQL = "INSERT INTO TREFUNDJUALB(NO_NOTA,FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,HARGA_LAMA,HARGA,TOTAL,INPOS)"
                                ' The line is added under snNota with QTY 0, HARGA 0 and TOTAL 0,
                                ' and the looked-up price is stored as HARGA_LAMA.
                                sSQL = sSQL + "VALUES ('" & snNota & "','" & sNoFaktur & "','" & snKLP & "','" & snKode & "',1,'" & GetFieldValue("MBARANG", "KLP='" & snKLP & "' AND KODE='" & snKode & "'", "NAMA", "").ToString & "','" & snGD & "',"
                                sSQL = sSQL + "0,'" & GetFieldValue("MBARANG", "KLP='" & snKLP & "' AND KODE='" & snKode & "'", "SATUAN", "").ToString & "'," & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",0,0,'" & GetINPOS(snKLP & "." & snKode) & "')"
                                ' This insert goes through BELREVEX.CELLULAR.ExecuteSQL, and its
                                ' result is not checked.
                                BELREVEX.CELLULAR.ExecuteSQL(sSQL)

                                ' MAX(RECNUM) takes the newest line for this note and item, which
                                ' is the one just inserted.
                                sRecnuMBARANG = GetFieldValue("TREFUNDJUALB", "NO_NOTA='" & snNota & "' AND KLP='" & snKLP & "' AND KODE='" & snKode & "' ", "MAX(RECNUM)", "").ToString
                            Else
                                ' An existing line is found by note, item and HARGA_LAMA, so the
                                ' same item refunded at a different old price gets a separate
                                ' line.
                                sRecnuMBARANG = GetFieldValue("TREFUNDJUALB", "NO_NOTA='" & snNota & "' AND KLP='" & snKLP & "' AND KODE='" & snKode & "' AND HARGA_LAMA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & " ", "RECNUM", "").ToString
                            End If

                            frmRefundPenjualan.RefreshGrid(frmRefundPenjualan.txtNota.Text, "")
                        Else
                            ' Without bCtrl_F4, lines on this note that have an empty FAKTUR are
                            ' given sNoFaktur.
                            sSQL = "UPDATE TREFUNDJUALB SET FAKTUR='" & sNoFaktur & "' WHERE FAKTUR='' AND NO_NOTA='" & snNota & "'"
                            If bExecuteSQL(sSQL, True, False) = False Then
                                bValidTransaction = False
                            End If

                            'jika bukan nota autonik dari "PEMBORONG SOR"
                            If bValidFieldValue("TREFUNDJUALB", "NO_NOTA='" & snNota & "'") = False Then
                                'INSERT INTO TABEL MBARANG JIKA VALID
                                sSQL = "INSERT INTO TREFUNDJUALB(NO_NOTA,FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,HARGA_LAMA,HARGA,TOTAL,INPOS)" & vbCrLf
                                ' Copies the TREFUNDJUALB row whose RECNUM is sRecnuMBARANG into a
                                ' new row, replacing FAKTUR and INPOS.
                                sSQL = sSQL + "SELECT NO_NOTA,'" & sNoFaktur & "' AS FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,HARGA_LAMA,HARGA,TOTAL,'" & GetINPOS(snKLP & "." & snKode) & "' AS INPOS FROM TREFUNDJUALB WHERE RECNUM='" & sRecnuMBARANG & "'"
                                BELREVEX.CELLULAR.ExecuteSQL(sSQL)

                                frmRefundPenjualan.RefreshGrid(frmRefundPenjualan.txtNota.Text, "")

                                'update mbarang dan stok 
                                bCtrl_F4 = True
                                ' bCtrl_F4 is form-level, so setting it here makes every later row
                                ' in this import take the bCtrl_F4 path above.
                                sRecnuMBARANG = GetFieldValue("TREFUNDJUALB", "NO_NOTA='" & snNota & "' AND KLP='" & snKLP & "' AND KODE='" & snKode & "' ", "RECNUM", "").ToString
                            End If
                        End If

                        'insert data 
                        CON = New MySqlConnection(CONNECTION_STRING) : CON.Open() : Dim MysqlTrans As MySqlTransaction : MysqlTrans = CON.BeginTransaction : bValidTransaction = True
                        ' A transaction is begun on a new connection before the two writes for
                        ' this serial.
                        Dim sINPOS As String = GetINPOS(txtSerial.Text)
                        sSQL = "INSERT INTO TREFUNDJUALC(RECNUM_BARANG,NO_NOTA,KLP,KODE,SN,GD,DOE,INPOS) " & vbCrLf
                        ' CInt on an empty or non-numeric sRecnuMBARANG throws, which lands in the
                        ' per-row catch and reports the error for this serial.
                        sSQL = sSQL + "VALUES (" & CInt(sRecnuMBARANG) & ",'" & snNota & "','" & snKLP & "','" & snKode & "',@p0,'" & GetFieldValueParam("STATUS_SN", "SN", Me.txtSerial.Text, "GD").ToString & "','" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "','" & sINPOS & "') " & vbCrLf
                        If bExecuteSQL(sSQL, True, False, {Me.txtSerial.Text}) = False Then
                            bValidTransaction = False
                        End If

                        ' Leaves MK and the warehouse unchanged and records the refund with JFORM
                        ' 'H', along with its note, reference, date, customer, price and notes.
                        sSQL = "UPDATE STATUS_SN SET INPOS='" & sINPOS & "',JFORM='H',NFORM='Refund Penjualan',BUKTI='" & Me.txtNoFaktur.Text & "',REF='" & frmRefundPenjualan.txtRef.Text & "',"
                        sSQL = sSQL + "TGL='" & frmRefundPenjualan.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & frmRefundPenjualan.txtPelanggan.Text & "',NRELASI='" & frmRefundPenjualan.txtNamaPelanggan.Text & "',"
                        sSQL = sSQL + "HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",KET='" & frmRefundPenjualan.txtKet.Text & "' WHERE SN=@p0"
                        If bExecuteSQL(sSQL, True, False, {txtSerial.Text}) = False Then
                            bValidTransaction = False
                        End If

                        If bValidTransaction = True Then
                            MysqlTrans.Commit()
                            ' After a commit both the refund form's grid (for snNota) and this
                            ' form's grid are refreshed, and txtSerial is cleared for the next
                            ' row.
                            frmRefundPenjualan.RefreshGrid(snNota, "")
                            RefreshGrid(False)
                            txtSerial.Text = ""
                            txtSerial.Focus()
                        Else
                            MysqlTrans.Rollback()
                        End If
                        CON.Close()
                    End If

                    '--------------------------------------------REFUND PEMBELIAN------------------------------------------------------

                    If sn_Form = sForm.TREFUNDBELIC Then

                        ' Refund of a purchase: the serial must exist; a missing one also plays
                        ' the error sound from the Sound folder under the startup path.
                        If bValidFieldValueParam("STATUS_SN", "SN", txtSerial.Text) Then
                            'jika nota buatan pemborong sor
                            'jika sn ditemukan di gudang sistem

                        Else
                            BELREVEX.CELLULAR.fPlaySound(Application.StartupPath & "\Sound\Error.wav")
                            memoInfo.Text = memoInfo.Text & sSNExcel & " : Serial Number tidak ditemukan " & vbCrLf
                            memoInfo.Update()
                            Continue For
                        End If

                        ' Gathers every supplier the serial came in from, through opening stock,
                        ' purchases and received returns, and keeps only rows that match the
                        ' supplier on frmRefundPembelian.
                        sSQL = "select * from(select c.SN,A.SUPP from TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TPERSEDIAANAWALC c on B.NO_FAKTUR=c.NO_FAKTUR and B.KLP=c.KLP and B.KODE=c.KODE where c.SN=@p0" & vbCrLf
                        sSQL = sSQL & "union all" & vbCrLf
                        sSQL = sSQL & "select c.SN,A.SUPP from TBELIA A INNER JOIN TBELIB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TBELIC c on B.NO_FAKTUR=c.NO_FAKTUR and B.KLP=c.KLP and B.KODE=c.KODE where c.SN=@p0"
                        sSQL = sSQL & "union all" & vbCrLf
                        sSQL = sSQL & "select c.SN,A.SUPP from TTERIMARETURA A INNER JOIN TTERIMARETURB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TTERIMARETURC c on B.NO_FAKTUR=c.NO_FAKTUR and B.KLP=c.KLP and B.KODE=c.KODE where c.SN=@p0"
                        sSQL = sSQL & ") T1 where T1.SUPP='" & frmRefundPembelian.txtSupp.Text & "'" & vbCrLf

                        Dim iDS As New DataSet
                        ' The result table is named SUPPLIER, and an empty result rejects the row.
                        iDS = GetDataSetParam("SUPPLIER", sSQL, txtSerial.Text)
                        If iDS.Tables("SUPPLIER").Rows.Count > 0 Then

                        Else
                            memoInfo.Text = memoInfo.Text & sSNExcel & " : Serial Number bukan dari Supplier " & frmRefundPembelian.txtNamaSupp.Text & vbCrLf
                            memoInfo.Update()
                            Continue For
                        End If

                        'BRG HARUS SAMA DENGAN SN
                        If (snKLP & "." & snKode).ToString = (GetFieldValueParam("STATUS_SN", "SN", txtSerial.Text, "KLP").ToString & "." & GetFieldValueParam("STATUS_SN", "SN", txtSerial.Text, "KODE").ToString).ToString Then
                        Else
                            memoInfo.Text = memoInfo.Text & sSNExcel & " : Barang tidak sama dengan SN" & vbCrLf
                            memoInfo.Update()
                            Continue For
                        End If

                        'cek harga refund terakhir
                        Dim snRefund As New DataSet
                        ' Takes the latest purchase refund of this serial, with its note, date and
                        ' price, for the same-price check below.
                        sSQL = "SELECT A.NO_NOTA,A.TGL,B.HARGA FROM TREFUNDBELIA A INNER JOIN TREFUNDBELIB B ON A.NO_NOTA=B.NO_NOTA INNER JOIN TREFUNDBELIC C ON B.NO_NOTA=C.NO_NOTA AND B.RECNUM=C.RECNUM_BARANG WHERE C.SN=@p0 ORDER BY TGL DESC LIMIT 1"
                        snRefund = GetDataSetParam("REFUND", sSQL, txtSerial.Text)
                        If snRefund.Tables("REFUND").Rows.Count > 0 Then
                            'jika harga sama dengan refund sebelumnya
                            If snHarga = CDbl(snRefund.Tables("REFUND").Rows(0).Item("HARGA")) Then
                                ' The message spans several memo lines, giving the earlier note,
                                ' its date as dd/MM/yyyy, and the price.
                                memoInfo.Text = memoInfo.Text & sSNExcel & " : Harga sama dengan harga refund sebelumnya." & vbCrLf & "No Faktur : " & snRefund.Tables("REFUND").Rows(0).Item("NO_NOTA") & vbCrLf & "Tanggal : " & CDate(snRefund.Tables("REFUND").Rows(0).Item("TGL")).ToString("dd/MM/yyyy") & vbCrLf & "Harga : " & snHarga & vbCrLf
                                memoInfo.Update()
                                Continue For
                            End If
                        End If

                        ' The serial's last purchase price must equal snHargaLama. For example,
                        ' 1,500,000 against 1,450,000 is rejected.
                        Dim nHargaBeli As Double = GetHargaBeliImeiTerakhir(sSNExcel)
                        If nHargaBeli <> snHargaLama Then
                            ' This MsgBox opens for every mismatched row and halts the import
                            ' until it is dismissed.
                            MsgBox("Harga beli " & nHargaBeli.ToString("#,##0") & " tidak sama dengan harga lama refund " & snHargaLama.ToString("#,##0"), MsgBoxStyle.Information)
                            memoInfo.Text = memoInfo.Text & sSNExcel & " : Harga beli " & nHargaBeli.ToString("#,##0") & " tidak sama dengan harga lama refund " & snHargaLama.ToString("#,##0") & vbCrLf
                            memoInfo.Update()
                            Continue For
                        End If

                        'insert data 
                        CON = New MySqlConnection(CONNECTION_STRING) : CON.Open() : Dim MysqlTrans As MySqlTransaction : MysqlTrans = CON.BeginTransaction : bValidTransaction = True
                        Dim sINPOS As String = GetINPOS(txtSerial.Text)
                        'update status sn di tabel status_sn 
                        If InsertTableSN(sINPOS, 0) Then
                            ' The inner Try turns a failed STATUS_SN update into a rollback for
                            ' this row instead of an error message.
                            Try
                                ' Records the purchase refund with JFORM '9' and leaves MK and the
                                ' warehouse unchanged.
                                sSQL = "UPDATE STATUS_SN SET INPOS='" & sINPOS & "',JFORM='9',NFORM='Refund Pembelian',BUKTI='" & Me.txtNoFaktur.Text & "',REF='" & frmRefundPembelian.txtRef.Text & "',"
                                sSQL = sSQL + "TGL='" & frmRefundPembelian.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & frmRefundPembelian.txtSupp.Text & "',NRELASI='" & frmRefundPembelian.txtNamaSupp.Text & "',"
                                sSQL = sSQL + "HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",KET='" & frmRefundPembelian.txtKet.Text & "' WHERE SN=@p0"
                                If bExecuteSQL(sSQL, True, False, {txtSerial.Text}) = False Then
                                    bValidTransaction = False
                                End If
                            Catch ex As Exception
                                bValidTransaction = False
                            End Try

                            ' Reads HARGA_LAMA minus HARGA from the refund line sRecnuMBARANG. An
                            ' old price of 1,000,000 and a new one of 950,000 give 50,000, which
                            ' is passed to the history.
                            Dim nHargaLama As Double = GetFieldValue("TREFUNDBELIB", "RECNUM='" & sRecnuMBARANG & "'", "HARGA_LAMA-HARGA", "")
                            If bValidTransaction = True Then
                                ' The history entry is written only when the status update
                                ' succeeded.
                                InsertTHistoris_SN(Me.txtSerial.Text, frmRefundPembelian.dtTgl.DateTime, Me.txtNoFaktur.Text, frmRefundPembelian.txtRef.Text, frmRefundPembelian.txtNamaSupp.Text, nHargaLama, sINPOS, False)
                            End If
                        End If

                        If bValidTransaction = True Then
                            MysqlTrans.Commit()
                            RefreshGrid(False)
                            txtSerial.Text = ""
                            txtSerial.Focus()
                        Else
                            MysqlTrans.Rollback()
                        End If
                        CON.Close()

                    End If
                Catch ex As Exception
                    ' The memo line carries the exception text. Continue For skips the "ok" line
                    ' and the progress step for this row.
                    memoInfo.Text = memoInfo.Text & sSNExcel & " : " & ex.Message & vbCrLf
                    memoInfo.Update()
                    Continue For
                End Try

                ' Reached by every row that was not skipped or sent to xx, including rows whose
                ' sn_Form matched none of the branches above.
                memoInfo.Text = memoInfo.Text & sSNExcel & " : ok" & vbCrLf
                memoInfo.Update()
' Label targeted by the GoTo in the sale branch, so rows sent there still advance the bar.
xx:
                frmProgress.PB.PerformStep()
                frmProgress.PB.Update()
                ' Shows how many rows remain after this one. With 10 rows, the first row (p = 0)
                ' shows "9. " followed by the serial.
                frmProgress.lblInfo.Text = DsSource.Tables(0).Rows.Count - 1 - p & ". " & sSNExcel.ToString
                frmProgress.lblInfo.Update()
            Next

            ' Closes the OLE DB connection, refreshes the grid once more and closes both progress
            ' forms before the final message.
            MyConnection.Close()
            RefreshGrid(False)
            frmProgress.Close()
            frmProgress2.Close()

            MsgBox("Proses Completed.", MsgBoxStyle.Information, "Message")
        Catch dbEx As Exception
            ' Shows only the message; rows already committed stay committed.
            MsgBox(dbEx.Message)
        End Try
    End Sub

#End Region

End Class
