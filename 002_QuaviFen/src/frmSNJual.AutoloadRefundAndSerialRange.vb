' Fills serial-number detail rows for this form in two batch ways, and lets the user search the
' grid. The autoload button reads a list of serials, either from STATUS_SN for the supplier or
' from the SN detail of opening-stock, purchase or return-receipt documents. For each serial it
' writes a TREFUNDBELIC row and restamps STATUS_SN with the refund header from frmRefundPembelian.
' The range button builds serials from a prefix and a numeric range, checks each against
' STATUS_SN, and books it onto the sale on frmPenjualan2 in a transaction per serial. Both buttons
' share form-level state (snNota, snKLP, snKode, snGD, snHarga, sSQL, txtRecnumBarang), log
' per-serial problems to a memo rather than stopping, and refresh the grid.
Imports MySql.Data.MySqlClient
Imports BELREVEX.CELLULAR

Partial Public Class frmSNJual
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Every value placed into the hand-built SQL below passes through here. Convert.ToString turns
    ''' Nothing into an empty string, and MySqlHelper.EscapeString escapes quotes and backslashes.
    ''' It adds no surrounding quotes, so callers must keep wrapping the result in single quotes
    ''' themselves.
    ''' </summary>
    Private Shared Function SqlStr(ByVal oValue As Object) As String
        Return MySqlHelper.EscapeString(Convert.ToString(oValue))
    End Function

    ''' <summary>
    ''' Autoloads serials into the current refund line. Index 3 of cboTransaksiAutoloadRefund takes
    ''' its own path and returns early. Indexes 0 to 2 only choose the source query, then share the
    ''' loop further down.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim dsSN As New DataSet
        Dim iRow As Integer
        Dim sKey As String
        Dim dHargaLama As Double

        ' The progress bar, remaining-count label and error memo are reset before each run, so the
        ' output shows only the current batch.
        PBAutoloadRefund.Position = 0
        LabelControl8.Text = "1"
        LabelControl8.Update()
        MemoEdit1.Text = ""
        MemoEdit1.Update()
        Select Case cboTransaksiAutoloadRefund.SelectedIndex
            Case 3
                ' Index 3 takes serials straight from STATUS_SN, matched on the supplier in RELASI
                ' and the current item group and code.
                sSQL = "SELECT SN FROM STATUS_SN WHERE RELASI='" & SqlStr(frmRefundPembelian.txtSupp.Text) & "' AND KLP='" & SqlStr(snKLP) & "' AND KODE='" & SqlStr(snKode) & "' "
                ' For index 3, validation index 1 is applied inside the query, keeping only
                ' serials whose status is still 'M'. The other indexes apply it per row against
                ' TJUALC instead.
                If cboValidasiAutoloadRefund.SelectedIndex = 1 Then
                    sSQL = sSQL & "AND MK='M' "
                End If
                dsSN = New DataSet
                dsSN = GetDataSet("SN", sSQL)
                If dsSN.Tables("SN").Rows.Count > 0 Then
                    PBAutoloadRefund.Position = 0
                    PBAutoloadRefund.Properties.Maximum = dsSN.Tables("SN").Rows.Count
                    For iRow = 0 To dsSN.Tables("SN").Rows.Count - 1
                        PBAutoloadRefund.PerformStep()
                        PBAutoloadRefund.Update()
                        ' Shows how many rows are left, counting from the total downwards. For
                        ' example, 5 rows display 5, 4, 3, 2, 1. The Integer is converted
                        ' implicitly into the Text property.
                        LabelControl8.Text = dsSN.Tables("SN").Rows.Count - iRow
                        LabelControl8.Update()

                        ' A serial already on this refund nota (same SN and NO_NOTA in
                        ' TREFUNDBELIC) is reported as a duplicate and not inserted again.
                        ' Rerunning the button is therefore harmless for rows that already exist.
                        If bValidFieldValue("TREFUNDBELIC", "SN='" & SqlStr(dsSN.Tables("SN").Rows(iRow)("SN").ToString) & "' AND NO_NOTA='" & SqlStr(snNota) & "'") Then
                            MemoEdit1.Text = MemoEdit1.Text & dsSN.Tables("SN").Rows(iRow)("SN").ToString & " : " & "Duplikat SN" & Chr(13) & Chr(10)
                            MemoEdit1.Update()
                        Else
                            ' Each serial has its own Try, so a failing statement is written to
                            ' the memo next to that serial and the loop moves on to the next one.
                            Try
                                sKey = GetINPOS(dsSN.Tables("SN").Rows(iRow)("SN").ToString)

                                sSQL = "INSERT INTO TREFUNDBELIC(RECNUM_BARANG,NO_NOTA,KLP,KODE,SN,GD,DOE,INPOS) VALUES (" & Chr(13) & Chr(10)
                                ' GD is copied from the serial's current STATUS_SN row, and DOE is
                                ' today's date formatted yyyy/MM/dd. Every row is attached to the
                                ' line whose RECNUM is in txtRecnumBarang.
                                sSQL = sSQL & "'" & SqlStr(txtRecnumBarang.Text) & "','" & SqlStr(snNota) & "','" & SqlStr(snKLP) & "','" & SqlStr(snKode) & "','" & SqlStr(dsSN.Tables("SN").Rows(iRow)("SN").ToString) & "','" & SqlStr(GetFieldValue("STATUS_SN", "SN='" & SqlStr(dsSN.Tables("SN").Rows(iRow)("SN").ToString) & "'", "GD", "")) & "','" & Now.ToString("yyyy/MM/dd") & "','" & SqlStr(sKey) & "')" & Chr(13) & Chr(10)
                                ExecuteSQL(sSQL)

                                ' JFORM '9' with NFORM 'Refund Pembelian' marks the serial as last
                                ' moved by this refund. The header fields are read live from
                                ' frmRefundPembelian, so that form must still be open and filled.
                                sSQL = "UPDATE STATUS_SN SET INPOS='" & SqlStr(sKey) & "',JFORM='9',NFORM='Refund Pembelian',BUKTI='" & SqlStr(snNota) & "',REF='" & SqlStr(frmRefundPembelian.txtRef.Text) & "',"
                                sSQL = sSQL & "TGL='" & frmRefundPembelian.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & SqlStr(frmRefundPembelian.txtSupp.Text) & "',NRELASI='" & SqlStr(frmRefundPembelian.txtNamaSupp.Text) & "',"
                                ' The price uses the invariant culture so the decimal separator is
                                ' always a dot. For example, 1500.5 is written as 1500.5 and never
                                ' as 1500,5 under a comma-decimal locale.
                                sSQL = sSQL & "HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",KET='" & SqlStr(frmRefundPembelian.txtKet.Text) & "' WHERE SN='" & SqlStr(dsSN.Tables("SN").Rows(iRow)("SN").ToString) & "'"
                                ExecuteSQL(sSQL)

                                ' Reads the difference HARGA_LAMA-HARGA of the refund line as an
                                ' expression column. Only this index-3 path passes that value on
                                ' to InsertTHistoris_SN.
                                dHargaLama = GetFieldValue("TREFUNDBELIB", "RECNUM='" & SqlStr(txtRecnumBarang.Text) & "'", "HARGA_LAMA-HARGA", "")

                                InsertTHistoris_SN(dsSN.Tables("SN").Rows(iRow)("SN").ToString, frmRefundPembelian.dtTgl.DateTime, snNota, frmRefundPembelian.txtRef.Text, frmRefundPembelian.txtNamaSupp.Text, dHargaLama, sKey, False)
                            Catch ex As Exception
                                MemoEdit1.Text = MemoEdit1.Text & dsSN.Tables("SN").Rows(iRow)("SN").ToString & " : " & ex.Message & Chr(13) & Chr(10)
                                MemoEdit1.Update()
                            End Try
                        End If
                    Next
                    ' The grid is refreshed and the completion box is shown only when the query
                    ' returned rows. An empty result ends silently, with the memo left blank.
                    RefreshGrid(False)
                    MsgBox("Proses Selesai", MsgBoxStyle.Information)
                End If

                Exit Sub
        End Select

        ' Indexes 0, 1 and 2 differ only in the table trio they join: opening stock, purchase, and
        ' return receipt. Each joins header to item on NO_FAKTUR and item to serial on RECNUM =
        ' RECNUM_BARANG, filtered by supplier, item group and code.
        Select Case cboTransaksiAutoloadRefund.SelectedIndex
            Case 0
                sSQL = "SELECT C.SN " & _
                       "FROM TPERSEDIAANAWALA A " & _
                       "INNER JOIN TPERSEDIAANAWALB B " & _
                       "ON A.NO_FAKTUR=B.NO_FAKTUR " & _
                       "INNER JOIN TPERSEDIAANAWALC C " & _
                       "ON B.RECNUM=C.RECNUM_BARANG " & _
                       "WHERE A.SUPP='" & SqlStr(frmRefundPembelian.txtSupp.Text) & "' AND B.KLP='" & SqlStr(snKLP) & "' AND B.KODE='" & SqlStr(snKode) & "' "
                ' An empty faktur box searches every document of the supplier. A filled box
                ' narrows the search to that one document number.
                If txtFakturAutoloadRefund.Text <> "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR='" & SqlStr(txtFakturAutoloadRefund.Text) & "'"
                End If
            Case 1
                sSQL = "SELECT C.SN " & _
                       "FROM TBELIA A " & _
                       "INNER JOIN TBELIB B " & _
                       "ON A.NO_FAKTUR=B.NO_FAKTUR " & _
                       "INNER JOIN TBELIC C " & _
                       "ON B.RECNUM=C.RECNUM_BARANG " & _
                       "WHERE A.SUPP='" & SqlStr(frmRefundPembelian.txtSupp.Text) & "' AND B.KLP='" & SqlStr(snKLP) & "' AND B.KODE='" & SqlStr(snKode) & "' "
                If txtFakturAutoloadRefund.Text <> "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR='" & SqlStr(txtFakturAutoloadRefund.Text) & "'"
                End If
            Case 2
                sSQL = "SELECT C.SN " & _
                       "FROM TTERIMARETURA A " & _
                       "INNER JOIN TTERIMARETURB B " & _
                       "ON A.NO_FAKTUR=B.NO_FAKTUR " & _
                       "INNER JOIN TTERIMARETURC C " & _
                       "ON B.RECNUM=C.RECNUM_BARANG " & _
                       "WHERE A.SUPP='" & SqlStr(frmRefundPembelian.txtSupp.Text) & "' AND B.KLP='" & SqlStr(snKLP) & "' AND B.KODE='" & SqlStr(snKode) & "' "
                If txtFakturAutoloadRefund.Text <> "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR='" & SqlStr(txtFakturAutoloadRefund.Text) & "'"
                End If
        End Select

        dsSN = New DataSet
        dsSN = GetDataSet("SN", sSQL)
        If dsSN.Tables("SN").Rows.Count > 0 Then
            PBAutoloadRefund.Position = 0
            PBAutoloadRefund.Properties.Maximum = dsSN.Tables("SN").Rows.Count
            For iRow = 0 To dsSN.Tables("SN").Rows.Count - 1
                PBAutoloadRefund.PerformStep()
                PBAutoloadRefund.Update()
                LabelControl8.Text = dsSN.Tables("SN").Rows.Count - iRow
                LabelControl8.Update()

                ' The duplicate check is the same as in the index-3 path, but here Continue For
                ' skips the insert directly.
                If bValidFieldValue("TREFUNDBELIC", "SN='" & SqlStr(dsSN.Tables("SN").Rows(iRow)("SN").ToString) & "' AND NO_NOTA='" & SqlStr(snNota) & "'") Then
                    MemoEdit1.Text = MemoEdit1.Text & dsSN.Tables("SN").Rows(iRow)("SN").ToString & " : " & "Duplikat SN" & Chr(13) & Chr(10)
                    MemoEdit1.Update()
                    Continue For
                End If

                ' With validation index 1, any serial found in TJUALC counts as already sold. The
                ' memo line quotes the NO_FAKTUR of that sale so the user can trace it.
                If cboValidasiAutoloadRefund.SelectedIndex = 1 Then
                    If bValidFieldValue("TJUALC", "SN='" & SqlStr(dsSN.Tables("SN").Rows(iRow)("SN").ToString) & "'") Then
                        MemoEdit1.Text = MemoEdit1.Text & dsSN.Tables("SN").Rows(iRow)("SN").ToString & " : " & "Sudah terjual [" & GetFieldValue("TJUALC", "SN='" & SqlStr(dsSN.Tables("SN").Rows(iRow)("SN").ToString) & "'", "NO_FAKTUR", "") & "]" & Chr(13) & Chr(10)
                        MemoEdit1.Update()
                        Continue For
                    End If
                End If

                ' This path does the same insert and STATUS_SN update as index 3, but writes no
                ' history row.
                Try
                    sKey = GetINPOS(dsSN.Tables("SN").Rows(iRow)("SN").ToString)

                    sSQL = "INSERT INTO TREFUNDBELIC(RECNUM_BARANG,NO_NOTA,KLP,KODE,SN,GD,DOE,INPOS) VALUES (" & Chr(13) & Chr(10)
                    sSQL = sSQL & "'" & SqlStr(txtRecnumBarang.Text) & "','" & SqlStr(snNota) & "','" & SqlStr(snKLP) & "','" & SqlStr(snKode) & "','" & SqlStr(dsSN.Tables("SN").Rows(iRow)("SN").ToString) & "','" & SqlStr(GetFieldValue("STATUS_SN", "SN='" & SqlStr(dsSN.Tables("SN").Rows(iRow)("SN").ToString) & "'", "GD", "")) & "','" & Now.ToString("yyyy/MM/dd") & "','" & SqlStr(sKey) & "')" & Chr(13) & Chr(10)
                    ExecuteSQL(sSQL)

                    sSQL = "UPDATE STATUS_SN SET INPOS='" & SqlStr(sKey) & "',JFORM='9',NFORM='Refund Pembelian',BUKTI='" & SqlStr(snNota) & "',REF='" & SqlStr(frmRefundPembelian.txtRef.Text) & "',"
                    sSQL = sSQL & "TGL='" & frmRefundPembelian.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & SqlStr(frmRefundPembelian.txtSupp.Text) & "',NRELASI='" & SqlStr(frmRefundPembelian.txtNamaSupp.Text) & "',"
                    sSQL = sSQL & "HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",KET='" & SqlStr(frmRefundPembelian.txtKet.Text) & "' WHERE SN='" & SqlStr(dsSN.Tables("SN").Rows(iRow)("SN").ToString) & "'"
                    ExecuteSQL(sSQL)
                Catch ex As Exception
                    MemoEdit1.Text = MemoEdit1.Text & dsSN.Tables("SN").Rows(iRow)("SN").ToString & " : " & ex.Message & Chr(13) & Chr(10)
                    MemoEdit1.Update()
                End Try
            Next
            RefreshGrid(False)
            MsgBox("Proses Selesai", MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>
    ''' Books a numeric range of serials onto the sale held in frmPenjualan2. Each serial is checked
    ''' first, then written in its own database transaction, so the serials that pass are committed
    ''' even if later ones are rejected.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Dim STransaction As MySqlTransaction = Nothing
        Try
            Dim dsResult As DataSet
            Dim iRange As Decimal
            Dim sSerial As String
            Dim iCounter As Integer

            PBRange.Position = 0
            LabelControl13.Text = "1"
            LabelControl13.Update()
            MemoEdit2.Text = ""
            MemoEdit2.Update()

            ' The range width, for example 102 - 100 = 2. It drives the countdown label, and the
            ' same width is used as the progress maximum, while the loop itself runs inclusively
            ' over 3 values.
            iCounter = CInt(txtSampaiRange.Value - txtDariRange.Value)

            sSerial = ""

            PBRange.Properties.Maximum = CInt(txtSampaiRange.Value - txtDariRange.Value)

            ' Builds each serial as prefix plus number. For example, prefix ABC with range 100 to
            ' 102 gives ABC100, ABC101 and ABC102.
            For iRange = txtDariRange.Value To txtSampaiRange.Value
                sSerial = txtPrefiksRange.Text & iRange.ToString

                ' The candidate is written into txtSerial because every later check and statement
                ' in this iteration reads txtSerial.Text.
                txtSerial.Text = sSerial

                'apakah sudah ada di STATUS_SN
                If bValidFieldValue("STATUS_SN", "SN='" & SqlStr(txtSerial.Text) & "'") Then
                    'tidak boleh beda gudang
                    If GetFieldValue("STATUS_SN", "SN='" & SqlStr(txtSerial.Text) & "'", "MK", "").ToString = "M" Then
                        '2016.03.06
                        If bCtrl_F4 = False Then
                            ' With status 'M' and no Ctrl+F4 mode, the serial's warehouse must
                            ' equal snGD. Rejected serials skip the progress step, so the bar only
                            ' advances for serials that reach the transaction.
                            If GetFieldValue("STATUS_SN", "SN='" & SqlStr(txtSerial.Text) & "'", "GD", "").ToString <> snGD Then
                                MemoEdit2.Text = MemoEdit2.Text & txtSerial.Text & " : " & "Gudang tidak sama dengan gudang status terakhir" & Chr(13) & Chr(10)
                                MemoEdit2.Update()
                                Continue For
                            End If
                        End If
                    Else
                        MemoEdit2.Text = MemoEdit2.Text & txtSerial.Text & " : " & "Serial Number sudah terjual/keluar" & Chr(13) & Chr(10)
                        MemoEdit2.Update()
                        Continue For
                    End If
                Else
                    MemoEdit2.Text = MemoEdit2.Text & txtSerial.Text & " : " & "Serial Number tidak ditemukan" & Chr(13) & Chr(10)
                    MemoEdit2.Update()
                    Continue For
                End If

                'kalau tidak pakai Ctrl+F4, barang harus sama dengan barang SN
                If bCtrl_F4 = False Then
                    ' Compares "group.code" strings. For example, snKLP A and snKode 01 give
                    ' "A.01", which must equal the STATUS_SN KLP and KODE joined the same way.
                    If (snKLP & "." & snKode).ToString <> (GetFieldValue("STATUS_SN", "SN='" & SqlStr(txtSerial.Text) & "'", "KLP", "").ToString & "." & GetFieldValue("STATUS_SN", "SN='" & SqlStr(txtSerial.Text) & "'", "KODE", "").ToString).ToString Then
                        MemoEdit2.Text = MemoEdit2.Text & txtSerial.Text & " : " & "Barang tidak sama dengan SN" & Chr(13) & Chr(10)
                        MemoEdit2.Update()
                        Continue For
                    End If
                End If

                ' Every accepted serial opens a fresh connection into the form-level CON and
                ' starts its own transaction. bValidTransaction collects failures from the
                ' statements that follow.
                CON = New MySqlConnection(CONNECTION_STRING)
                CON.Open()
                STransaction = CON.BeginTransaction

                bValidTransaction = True

                'apakah sudah ada di TJUALB
                If bCtrl_F4 Then
                    dsResult = New DataSet
                    dsResult = GetDataSet("STATUS_SN", "SELECT * FROM STATUS_SN WHERE SN='" & SqlStr(txtSerial.Text) & "'")
                    If dsResult.Tables("STATUS_SN").Rows.Count > 0 Then
                        ' In Ctrl+F4 mode the item, warehouse and price come from the serial
                        ' itself and overwrite the shared sn fields. Later serials and later code
                        ' on the form then see these values.
                        snKLP = dsResult.Tables("STATUS_SN").Rows(0).Item("KLP").ToString
                        snKode = dsResult.Tables("STATUS_SN").Rows(0).Item("KODE").ToString
                        snGD = dsResult.Tables("STATUS_SN").Rows(0).Item("GD").ToString

                        ' The base price is the item's HJUAL. When the customer on frmPenjualan2
                        ' has a KLP_HARGA price group, the STD_JUAL of that group for this item
                        ' replaces it.
                        snHarga = GetFieldValue("MBARANG", "KLP='" & SqlStr(snKLP) & "' AND KODE='" & SqlStr(snKode) & "'", "HJUAL", "")
                        If GetFieldValue("MPELANGGAN", "KODE='" & SqlStr(frmPenjualan2.txtPelanggan.Text) & "'", "KLP_HARGA", "").ToString <> "" Then
                            snHarga = GetFieldValue("MKLPHARGA", "KODE_HARGA='" & SqlStr(GetFieldValue("MPELANGGAN", "KODE='" & SqlStr(frmPenjualan2.txtPelanggan.Text) & "'", "KLP_HARGA", "").ToString) & "' AND KLP='" & SqlStr(snKLP) & "' AND KODE='" & SqlStr(snKode) & "'", "STD_JUAL", "")
                        End If
                    End If

                    ' A sale line for this nota, item and warehouse is created only if none exists
                    ' yet. Its QTY and TOTAL start at 0 and TRACKING is 1. A failed insert marks
                    ' the transaction for rollback.
                    If bValidFieldValue("TJUALB", "NO_FAKTUR='" & SqlStr(snNota) & "' AND KLP='" & SqlStr(snKLP) & "' AND KODE='" & SqlStr(snKode) & "' AND GD='" & SqlStr(snGD) & "' ") = False Then
                        sSQL = "INSERT INTO TJUALB(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC,NILAI_DISC,HARGA,TOTAL,INPOS)"
                        sSQL = sSQL & "VALUES ('" & SqlStr(snNota) & "','" & SqlStr(snKLP) & "','" & SqlStr(snKode) & "',1,'" & SqlStr(GetFieldValue("MBARANG", "KLP='" & SqlStr(snKLP) & "' AND KODE='" & SqlStr(snKode) & "'", "NAMA", "").ToString) & "','" & SqlStr(snGD) & "',"
                        sSQL = sSQL & "0,'" & SqlStr(GetFieldValue("MBARANG", "KLP='" & SqlStr(snKLP) & "' AND KODE='" & SqlStr(snKode) & "'", "SATUAN", "").ToString) & "',0,0," & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",0,'" & SqlStr(GetINPOS(snKLP & "." & snKode)) & "')"
                        If bExecuteSQL(sSQL, True, False) = False Then
                            bValidTransaction = False
                        End If
                    End If

                    ' The RECNUM of that sale line becomes the target line, so the serial is
                    ' attached to the line just found or created.
                    txtRecnumBarang.Text = GetFieldValue("TJUALB", "NO_FAKTUR='" & SqlStr(snNota) & "' AND KLP='" & SqlStr(snKLP) & "' AND KODE='" & SqlStr(snKode) & "' AND GD='" & SqlStr(snGD) & "' ", "RECNUM", "").ToString

                    frmPenjualan2.RefreshGrid(frmPenjualan2.txtFaktur.Text, "")
                End If

                Dim sKey2 As String
                sKey2 = GetINPOS(txtSerial.Text)
                ' STATUS_SN is switched to 'K' only when InsertTableSN reports success. JFORM 'C'
                ' with NFORM 'Penjualan' marks the sale, and GD2 and NGD2 are cleared.
                If InsertTableSN(sKey2) = True Then
                    'update status SN
                    sSQL = "UPDATE STATUS_SN SET MK='K',INPOS='" & SqlStr(sKey2) & "',JFORM='C',NFORM='Penjualan',BUKTI='" & SqlStr(snNota) & "',REF='" & SqlStr(frmPenjualan2.txtRef.Text) & "',"
                    sSQL = sSQL & "TGL='" & frmPenjualan2.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & SqlStr(frmPenjualan2.txtPelanggan.Text) & "',NRELASI='" & SqlStr(frmPenjualan2.txtNamaPelanggan.Text) & "',GD='" & SqlStr(snGD) & "',NGD='" & SqlStr(GetFieldValue("MGUDANG", "KODE='" & SqlStr(snGD) & "'", "NAMA", "").ToString) & "',"
                    sSQL = sSQL & "GD2='',NGD2='',HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",KET='" & SqlStr(frmPenjualan2.txtKet.Text) & "' WHERE SN='" & SqlStr(txtSerial.Text) & "'"
                    If bExecuteSQL(sSQL, True, False) = False Then
                        bValidTransaction = False
                    End If
                End If

                ' Commit or rollback is decided per serial, so one failing serial undoes only its
                ' own statements.
                If bValidTransaction Then
                    STransaction.Commit()
                    RefreshGrid(False)
                Else
                    STransaction.Rollback()
                End If

                CON.Close()
                ' Clearing the transaction after Close keeps the outer Catch from trying to roll
                ' back a transaction that has already finished.
                STransaction = Nothing

                PBRange.PerformStep()
                PBRange.Update()
                ' The label shows iCounter before it is decremented. For example, a width of 2
                ' displays 2, 1, 0 over three accepted serials.
                LabelControl13.Text = iCounter
                LabelControl13.Update()
                iCounter = iCounter - 1
            Next
            RefreshGrid(False)
            MsgBox("Proses Completed", MsgBoxStyle.Information)

        Catch ex As Exception
            ' Any exception ends the whole range. A pending transaction is rolled back, and errors
            ' from that rollback are swallowed so the connection is still closed and the original
            ' message is shown.
            If STransaction IsNot Nothing Then
                Try
                    STransaction.Rollback()
                Catch
                End Try
                CON.Close()
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub txtCariSN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCariSN.KeyDown
        ' Key code 13 is Enter. The grid is re-filtered, then the search text is reselected so the
        ' next value typed replaces it.
        If e.KeyCode = 13 Then
            RefreshGrid(True)
            txtCariSN.Focus()
            txtCariSN.SelectionStart = 0
            txtCariSN.SelectionLength = txtCariSN.Text.Length
        End If
    End Sub
End Class
