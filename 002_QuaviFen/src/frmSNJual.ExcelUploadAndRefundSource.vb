' Bulk-sells serial numbers read from an Excel sheet and lets the user pick a source document for
' a purchase refund. The upload handler takes each serial from the first column of Sheet1 and
' validates it against STATUS_SN. Each serial that passes is handled in its own MySQL transaction:
' in Ctrl+F4 mode it adds a sale line to TJUALB, and then it marks the serial as out. Results per
' serial are appended to memoInfo. The refund handlers read the transaction-type combo and the
' supplier on frmRefundPembelian to build a lookup prompt, then copy the chosen document number
' into the invoice field.
Imports MySql.Data.MySqlClient
Imports BELREVEX.CELLULAR
Imports System.IO
Imports System.Data.OleDb
Partial Public Class frmSNJual
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Every value spliced into the hand-built SQL in this file passes through here. Nothing
    ''' becomes an empty string, and MySqlHelper.EscapeString escapes quotes and backslashes so the
    ''' value stays inside its single-quoted literal.
    ''' </summary>
    Private Shared Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(sValue)
    End Function

    ''' <summary>
    ''' Each serial gets its own connection and transaction, so one failing serial never undoes the
    ''' ones already committed.
    ''' </summary>
    Private Sub cmdUpload_Click(sender As Object, e As EventArgs) Handles cmdUpload.Click
        Try
            ' txtUpload only gates the run; the workbook is opened from OpenFileDialog1.FileName.
            If txtUpload.Text = "" Then
                MsgBox("Cari path excel dahulu..", MsgBoxStyle.Exclamation)
                txtUpload.Focus()
                Exit Sub
            End If
            Dim cn As OleDbConnection
            Dim adp As OleDbDataAdapter
            Dim ds As DataSet
            Dim sheet1 As String
            Dim path As String
            path = OpenFileDialog1.FileName
            sheet1 = "Sheet1"
            ' Jet 4.0 with "Excel 8.0" reads only .xls workbooks. HDR=YES treats the first sheet
            ' row as column headers, so it is never processed as a serial. IMEX=1 makes mixed-type
            ' columns come back as text, which keeps numeric-looking serials from being dropped.
            cn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & path & ";Extended Properties=""Excel 8.0;IMEX=1;HDR=YES;"";")
            ' The worksheet must be named exactly Sheet1, or Fill throws and the outer Catch shows
            ' the error.
            adp = New OleDbDataAdapter("select * from [" & sheet1 & "$]", cn)
            ds = New DataSet
            adp.Fill(ds)
            frmProgress2.Show()
            memoInfo.Text = ""
            memoInfo.Update()
            Dim sSN As String
            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                ' Only column 0 is read. It is copied to txtSerial because later queries read the
                ' serial back from that textbox.
                sSN = ds.Tables(0).Rows(i)(0).ToString()
                txtSerial.Text = sSN

                Try
                    ' Checks run in a fixed order: the serial must exist, its MK must be "M", and
                    ' outside Ctrl+F4 mode its GD and item must match the preset snGD, snKLP and
                    ' snKode. Each failure logs a reason and jumps to LanjutB4246, skipping the
                    ' transaction and the "ok" line.
                    If bValidFieldValue("STATUS_SN", "SN='" & SqlText(sSN) & "'") Then
                        If GetFieldValue("STATUS_SN", "SN='" & SqlText(sSN) & "'", "MK").ToString = "M" Then
                            ' In Ctrl+F4 mode the warehouse and item are taken from the serial's
                            ' own status row further down, so they are not compared here.
                            If bCtrl_F4 = False Then
                                If GetFieldValue("STATUS_SN", "SN='" & SqlText(sSN) & "'", "GD").ToString <> snGD Then
                                    memoInfo.Text = memoInfo.Text & sSN & " : Gudang tidak sama dengan gudang status terakhir" & vbNewLine
                                    memoInfo.Update()
                                    GoTo LanjutB4246
                                End If
                            End If
                        Else
                            memoInfo.Text = memoInfo.Text & sSN & " : Serial Number sudah terjual/keluar" & vbNewLine
                            memoInfo.Update()
                            GoTo LanjutB4246
                        End If
                    Else
                        memoInfo.Text = memoInfo.Text & sSN & " : Serial Number tidak ditemukan" & vbNewLine
                        memoInfo.Update()
                        GoTo LanjutB4246
                    End If

                    If bCtrl_F4 = False Then
                        ' Items are compared as "KLP.KODE" strings. For example, snKLP "A" and
                        ' snKode "01" give "A.01", which must equal the row's KLP "A" joined to
                        ' KODE "01".
                        If (snKLP & "." & snKode).ToString <> ((GetFieldValue("STATUS_SN", "SN='" & SqlText(txtSerial.Text) & "'", "KLP").ToString) & "." & (GetFieldValue("STATUS_SN", "SN='" & SqlText(txtSerial.Text) & "'", "KODE").ToString)).ToString Then
                            memoInfo.Text = memoInfo.Text & sSN & " : Barang tidak sama dengan SN" & vbNewLine
                            memoInfo.Update()
                            GoTo LanjutB4246
                        End If
                    End If

                    CON = New MySqlConnection(CONNECTION_STRING)
                    CON.Open()
                    ' bValidTransaction starts True and any failed bExecuteSQL clears it, which
                    ' decides between Commit and Rollback below.
                    Dim MyTrans As MySqlTransaction = CON.BeginTransaction()
                    bValidTransaction = True

                    ' Ctrl+F4 mode takes item, warehouse and price from the serial itself instead
                    ' of the values preset on the form, and creates the sale line if needed.
                    If bCtrl_F4 Then
                        Dim dsStatus As New DataSet
                        dsStatus = GetDataSet("STATUS_SN", "SELECT * FROM STATUS_SN WHERE SN='" & SqlText(txtSerial.Text) & "'")
                        If dsStatus.Tables("STATUS_SN").Rows.Count > 0 Then
                            snKLP = dsStatus.Tables("STATUS_SN").Rows(0).Item("KLP").ToString
                            snKode = dsStatus.Tables("STATUS_SN").Rows(0).Item("KODE").ToString
                            snGD = dsStatus.Tables("STATUS_SN").Rows(0).Item("GD").ToString
                            ' The price starts as the item's HJUAL. If the customer on
                            ' frmPenjualan2 has a KLP_HARGA price group, it is replaced by that
                            ' group's STD_JUAL for the same KLP and KODE.
                            snHarga = GetFieldValue("MBARANG", "KLP='" & SqlText(snKLP) & "' AND KODE='" & SqlText(snKode) & "'", "HJUAL")
                            If (GetFieldValue("MPELANGGAN", "KODE='" & SqlText(frmPenjualan2.txtPelanggan.Text) & "'", "KLP_HARGA").ToString) <> "" Then
                                snHarga = GetFieldValue("MKLPHARGA", "KODE_HARGA='" & SqlText(GetFieldValue("MPELANGGAN", "KODE='" & SqlText(frmPenjualan2.txtPelanggan.Text) & "'", "KLP_HARGA").ToString) & "' AND KLP='" & SqlText(snKLP) & "' AND KODE='" & SqlText(snKode) & "'", "STD_JUAL")
                            End If
                        End If

                        ' At most one TJUALB line per invoice, item and warehouse is inserted;
                        ' later serials of the same item reuse the existing line.
                        If bValidFieldValue("TJUALB", "NO_FAKTUR='" & SqlText(snNota) & "' AND KLP='" & SqlText(snKLP) & "' AND KODE='" & SqlText(snKode) & "' AND GD='" & SqlText(snGD) & "' ") = False Then
                            sSQL = "INSERT INTO TJUALB(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC,NILAI_DISC,HARGA,TOTAL,INPOS)"
                            sSQL = sSQL & "VALUES ('" & SqlText(snNota) & "','" & SqlText(snKLP) & "','" & SqlText(snKode) & "',1,'" & SqlText(GetFieldValue("MBARANG", "KLP='" & SqlText(snKLP) & "' AND KODE='" & SqlText(snKode) & "'", "NAMA").ToString) & "','" & SqlText(snGD) & "',"
                            ' The line is created with QTY 0 and TRACKING 1. The price is
                            ' formatted with InvariantCulture so a decimal always uses "." in the
                            ' SQL, whatever the Windows locale.
                            sSQL = sSQL & "0,'" & SqlText(GetFieldValue("MBARANG", "KLP='" & SqlText(snKLP) & "' AND KODE='" & SqlText(snKode) & "'", "SATUAN").ToString) & "',0,0," & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",0,'" & SqlText(GetINPOS(snKLP & "." & snKode)) & "')"
                            If bExecuteSQL(sSQL, True) = False Then bValidTransaction = False
                        End If

                        ' RECNUM of the existing or newly inserted line is read back by the same
                        ' four keys.
                        txtRecnumBarang.Text = GetFieldValue("TJUALB", "NO_FAKTUR='" & SqlText(snNota) & "' AND KLP='" & SqlText(snKLP) & "' AND KODE='" & SqlText(snKode) & "' AND GD='" & SqlText(snGD) & "' ", "RECNUM").ToString

                        ' Refreshes the sale form so the new or reused line shows up there.
                        Call frmPenjualan2.RefreshGrid((frmPenjualan2.txtFaktur.Text), "")
                    End If

                    Dim sInPos As String
                    sInPos = GetINPOS(sSN)
                    ' STATUS_SN is updated only when InsertTableSN returns True, using the same
                    ' INPOS value passed to it.
                    If InsertTableSN(sInPos) Then
                        ' MK changes from "M" to "K", which is exactly what the "sudah
                        ' terjual/keluar" check rejects on a second upload of the same serial.
                        ' Sale number, customer, date and warehouse are copied from the sale form.
                        sSQL = "UPDATE STATUS_SN SET MK='K',INPOS='" & SqlText(sInPos) & "',JFORM='C',NFORM='Penjualan',BUKTI='" & SqlText(snNota) & "',REF='" & SqlText(frmPenjualan2.txtRef.Text) & "',"
                        ' The date is written as "yyyy/MM/dd HH:mm:ss" so MySQL can parse it no
                        ' matter what the local date format is.
                        sSQL = sSQL + "TGL='" & frmPenjualan2.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & SqlText(frmPenjualan2.txtPelanggan.Text) & "',NRELASI='" & SqlText(frmPenjualan2.txtNamaPelanggan.Text) & "',GD='" & SqlText(snGD) & "',NGD='" & SqlText(GetFieldValue("MGUDANG", "KODE='" & SqlText(snGD) & "'", "NAMA").ToString) & "',"
                        ' GD2 and NGD2 are blanked, and HARGA takes the price set either before
                        ' the upload or by the Ctrl+F4 branch above.
                        sSQL = sSQL & "GD2='',NGD2='',HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",KET='" & SqlText(frmPenjualan2.txtKet.Text) & "' WHERE SN='" & SqlText(sSN) & "'"
                        If bExecuteSQL(sSQL, True) = False Then bValidTransaction = False
                    End If
                    If bValidTransaction Then
                        MyTrans.Commit()
                        RefreshGrid(False)
                    Else
                        MyTrans.Rollback()
                    End If
                    CON.Close()
                Catch ex As Exception
                    ' An exception anywhere in a serial's processing only closes the connection;
                    ' the loop goes on with the next row.
                    If CON IsNot Nothing Then CON.Close()
                End Try
                ' Reached by every row that passed the validation checks, whether its transaction
                ' committed, rolled back or threw.
                memoInfo.Text = memoInfo.Text & sSN & " : ok" & vbNewLine
                memoInfo.Update()
' Target of every validation GoTo; it sits just before Next so a rejected serial moves straight on
' to the next row.
LanjutB4246:
            Next i

            cn.Close()
            RefreshGrid(False)
            frmProgress2.Close()
            MsgBox("Proses Completed.", MsgBoxStyle.Information, "Message")


        Catch Ex As Exception
            MsgBox(Ex.Message)
        End Try
    End Sub

    Private Sub txtUpload_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtUpload.ButtonClick
        ' Only .xls is offered, matching the Jet 4.0 / Excel 8.0 provider used by the upload.
        OpenFileDialog1.Filter = "Excel files (*.xls)|*.xls"
        OpenFileDialog1.FilterIndex = 2
        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.FileName = ""

        ' A cancelled dialog leaves txtUpload unchanged.
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then txtUpload.Text = OpenFileDialog1.FileName
    End Sub

    ''' <summary>
    ''' Clears any document number chosen for the previous transaction type.
    ''' </summary>
    Private Sub cboTransaksiAutoloadRefund_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTransaksiAutoloadRefund.SelectedIndexChanged
        txtFakturAutoloadRefund.Text = ""
        ' Index 3 is the only choice that needs no source document, so the number field and the
        ' validation combo are disabled. Indexes 0 to 2 re-enable them.
        If cboTransaksiAutoloadRefund.SelectedIndex = 3 Then
            txtFakturAutoloadRefund.Enabled = False
            txtFakturAutoloadRefund.Text = ""
            cboValidasiAutoloadRefund.Enabled = False
        Else
            txtFakturAutoloadRefund.Enabled = True
            cboValidasiAutoloadRefund.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Each index picks a source table: 0 for TPERSEDIAANAWALA, 1 for TBELIA, 2 for TTERIMARETURA.
    ''' Any other index, including 3, does nothing.
    ''' </summary>
    Private Sub txtFakturAutoloadRefund_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFakturAutoloadRefund.ButtonClick
        Select Case cboTransaksiAutoloadRefund.SelectedIndex
            Case 0
                ' Only documents of the supplier on frmRefundPembelian are listed, newest BUKTI
                ' first. The first column is aliased BUKTI, the same name used in the sort.
                sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK FROM TPERSEDIAANAWALA A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE " _
                                     & "WHERE A.SUPP='" & SqlText(frmRefundPembelian.txtSupp.Text) & "' "
                If ShowPrompt("Prompt Persediaan Awal", sSQL, "TPERSEDIAANAWALA", {"No. Faktur", "Ref", "Tanggal", "Supplier", "Cetak"}, IIf(bAdaToko = False, False, True), {"BUKTI DESC"}, {150, 100, 100, 200, 60}, {True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.PersediaanBarang) Then
                    ' ShowPrompt returns True when a row was picked, and sValues(0) is copied into
                    ' the field.
                    txtFakturAutoloadRefund.Text = sValues(0)
                End If
            Case 1
                ' Purchase invoices add NETTO as an extra column, so the caption, width and
                ' visibility arrays each grow to six entries to match the select list.
                sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.NETTO,A.ICETAK FROM TBELIA A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE " _
                                     & "WHERE A.SUPP='" & SqlText(frmRefundPembelian.txtSupp.Text) & "'"
                If ShowPrompt("Prompt Pembelian", sSQL, "TBELIA", {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto", "Cetak"}, IIf(bAdaToko, False, True), {"BUKTI DESC"}, {150, 100, 100, 200, 100, 60}, {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.FakturPembelian) Then
                    txtFakturAutoloadRefund.Text = sValues(0)
                End If
            Case 2
                ' Same layout as the purchase prompt, but it reads return receipts and passes
                ' eJTrans.TerimaRetur.
                sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.NETTO,A.ICETAK FROM TTERIMARETURA A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE " _
                                     & "WHERE A.SUPP='" & SqlText(frmRefundPembelian.txtSupp.Text) & "'"
                If ShowPrompt("Prompt Pembelian", sSQL, "TTERIMARETURA", {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto", "Cetak"}, IIf(bAdaToko, False, True), {"BUKTI DESC"}, {150, 100, 100, 200, 100, 60}, {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.TerimaRetur) Then
                    txtFakturAutoloadRefund.Text = sValues(0)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' F1 opens the same three prompts as the field's button, so any change to a query or column
    ''' list has to be made in both handlers.
    ''' </summary>
    Private Sub txtFakturAutoloadRefund_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFakturAutoloadRefund.KeyDown
        If e.KeyCode = Keys.F1 Then
            Select Case cboTransaksiAutoloadRefund.SelectedIndex
                Case 0
                    sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK FROM TPERSEDIAANAWALA A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE " _
                                         & "WHERE A.SUPP='" & SqlText(frmRefundPembelian.txtSupp.Text) & "' "
                    If ShowPrompt("Prompt Persediaan Awal", sSQL, "TPERSEDIAANAWALA", {"No. Faktur", "Ref", "Tanggal", "Supplier", "Cetak"}, IIf(bAdaToko = False, False, True), {"BUKTI DESC"}, {150, 100, 100, 200, 60}, {True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.PersediaanBarang) Then
                        txtFakturAutoloadRefund.Text = sValues(0)
                    End If
                Case 1
                    sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.NETTO,A.ICETAK FROM TBELIA A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE " _
                                         & "WHERE A.SUPP='" & SqlText(frmRefundPembelian.txtSupp.Text) & "'"
                    If ShowPrompt("Prompt Pembelian", sSQL, "TBELIA", {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto", "Cetak"}, IIf(bAdaToko, False, True), {"BUKTI DESC"}, {150, 100, 100, 200, 100, 60}, {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.FakturPembelian) Then
                        txtFakturAutoloadRefund.Text = sValues(0)
                    End If
                Case 2
                    sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.NETTO,A.ICETAK FROM TTERIMARETURA A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE " _
                                         & "WHERE A.SUPP='" & SqlText(frmRefundPembelian.txtSupp.Text) & "'"
                    If ShowPrompt("Prompt Pembelian", sSQL, "TTERIMARETURA", {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto", "Cetak"}, IIf(bAdaToko, False, True), {"BUKTI DESC"}, {150, 100, 100, 200, 100, 60}, {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.TerimaRetur) Then
                        txtFakturAutoloadRefund.Text = sValues(0)
                    End If
            End Select
        End If
    End Sub
End Class
