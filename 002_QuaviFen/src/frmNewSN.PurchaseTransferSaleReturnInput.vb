' Handles one scanned serial number in three flows of the same form: purchase entry, warehouse
' transfer and sales return. Each flow first checks the serial against STATUS_SN, and also TBELIC
' for purchase or IMEITEMP for transfer. A rejected serial plays an error sound, calls StatusSN or
' shows a message, and leaves the serial text selected for the next scan. An accepted serial opens
' a new connection in the shared CON field, begins a transaction, sets the shared
' bValidTransaction flag, gets an INPOS value from GetINPOS and calls InsertTableSN. Purchase and
' sales return then insert or update the serial's STATUS_SN row with JFORM '2' or '4', and the
' transaction commits only if bValidTransaction is still True.
Imports BELREVEX
Imports DevExpress.XtraEditors
Imports MySql.Data.MySqlClient

Partial Public Class frmNewSN
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Purchase entry for one serial. It reads txtSerial, txtNoFaktur, the header fields of
    ''' frmPembelian, and the fields snKLP, snKode, snGD and snHarga, which must already hold the
    ''' item, warehouse and price. On success the serial's STATUS_SN row ends with MK 'M', JFORM '2'
    ''' and GD equal to snGD, and txtSerial is cleared.
    ''' </summary>
    Private Sub InputSNBeli()

        Try
            ' A TBELIC match for this invoice number and serial means the serial is already on the
            ' invoice, so it is rejected before any status lookup.
            If CELLULAR.bValidFieldValue("TBELIC", "NO_FAKTUR='" & EscapeSql(txtNoFaktur.Text) & "' AND SN='" & EscapeSql(txtSerial.Text) & "'") Then
                CELLULAR.fPlaySound(Application.StartupPath + "\Sound\Error.wav")
                StatusSN(txtSerial.Text, "", False)
                txtSerial.Focus()
                ' Selecting the whole text lets the next scan replace the rejected serial instead
                ' of being appended to it.
                txtSerial.SelectionStart = 0
                txtSerial.SelectionLength = txtSerial.Text.Length
                Return
            End If


            '' '' Mengecek sudah ada SN tersebut dengan status MASUK (Sudah pernah ada)
            If CELLULAR.bValidFieldValue("STATUS_SN", "SN='" & EscapeSql(txtSerial.Text.Trim) & "'") Then
                ' An existing row with MK 'M' blocks a second purchase. Any other MK value goes to
                ' the Else branch, where the user may choose to buy the serial again.
                If CELLULAR.GetFieldValue("STATUS_SN", "SN='" & EscapeSql(txtSerial.Text.Trim) & "'", "MK", "").ToString = "M" Then
                    CELLULAR.fPlaySound(Application.StartupPath + "\Sound\Error.wav")
                    StatusSN(txtSerial.Text, "", False)
                    txtSerial.Focus()
                    txtSerial.SelectionStart = 0
                    txtSerial.SelectionLength = txtSerial.Text.Length
                    Return
                Else
                    CELLULAR.fPlaySound(Application.StartupPath + "\Sound\Error.wav")
                    StatusSN(txtSerial.Text, "", False)
                    ' Answering Yes continues to the transaction, where the existing row is
                    ' updated rather than inserted.
                    If MsgBox("Serial Number sudah keluar. Apakah Serial Number ingin dibeli kembali?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.No Then
                        txtSerial.Focus()
                        txtSerial.SelectionStart = 0
                        txtSerial.SelectionLength = txtSerial.Text.Length
                        Return
                    End If
                End If
            End If

            ' CON is a shared field that is replaced on each call. TRANS belongs to this
            ' connection and is committed or rolled back at the end.
            CON = New MySqlConnection(CONNECTION_STRING)
            CON.Open()
            Dim TRANS As MySqlTransaction = CON.BeginTransaction

            ' The steps below clear this shared flag on failure. Only its value at the end decides
            ' between Commit and Rollback.
            bValidTransaction = True

            '' Mengecek data INPOS
            Dim sINPOS As String = GetINPOS(txtSerial.Text)

            '' Memasukkan data ke dalam STATUS_SN
            If InsertTableSN(sINPOS, 0) Then

                ' This block runs only when InsertTableSN returns True. When it returns False, the
                ' outcome still depends only on bValidTransaction.
                Try
                    '' Mengecek apakah sudah ada data SN tersebut
                    If Not CELLULAR.bValidFieldValue("STATUS_SN", "SN='" & EscapeSql(txtSerial.Text) & "'") Then
                        ' A new serial gets a full row: MK 'M', JFORM '2' with NFORM 'Pembelian',
                        ' the supplier as RELASI, the warehouse code and its MGUDANG name, an
                        ' empty second warehouse, and SERVICE 'N'.
                        sSQL = "INSERT INTO STATUS_SN(SN,KLP,KODE,MK,INPOS,JFORM,NFORM,BUKTI,REF,TGL,RELASI,NRELASI,GD,NGD,GD2,NGD2,HARGA,KET,SERVICE)"
                        sSQL = sSQL & "VALUES ('" & EscapeSql(txtSerial.Text) & "','" & snKLP & "','" & snKode & "','M','" & sINPOS & "','2','Pembelian','" & EscapeSql(txtNoFaktur.Text) & "',"
                        ' The transaction date is written as text in yyyy/MM/dd HH:mm:ss form,
                        ' taken from the purchase form's date editor.
                        sSQL = sSQL & "'" & EscapeSql(frmPembelian.txtRef.Text) & "','" & frmPembelian.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',"
                        sSQL = sSQL & "'" & EscapeSql(frmPembelian.txtSupp.Text) & "','" & EscapeSql(frmPembelian.txtNamaSupp.Text) & "','" & snGD & "','" & EscapeSql(CELLULAR.GetFieldValue("MGUDANG", "KODE='" & snGD & "'", "NAMA", "").ToString) & "',"
                        sSQL = sSQL & "'','',"
                        ' Formatting with the invariant culture keeps a period as the decimal
                        ' separator. For example, 1500.5 is written as 1500.5, not 1500,5 under a
                        ' comma locale.
                        sSQL = sSQL & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" & EscapeSql(frmPembelian.txtKet.Text) & "','N')"
                        If Not bExecuteSQL(sSQL, True, False) Then
                            bValidTransaction = False
                        End If
                    Else
                        ' An existing row is overwritten in place with the same values as the
                        ' insert, except SN and SERVICE. A serial that had gone out therefore
                        ' returns to stock in warehouse snGD with this purchase as its latest
                        ' document.
                        sSQL = "UPDATE STATUS_SN SET MK='M',INPOS='" & sINPOS & "',JFORM='2',NFORM='Pembelian',BUKTI='" & EscapeSql(txtNoFaktur.Text) & "',REF='" & EscapeSql(frmPembelian.txtRef.Text) & "',KLP='" & snKLP & "',KODE='" & snKode & "',"
                        sSQL = sSQL & "TGL='" & frmPembelian.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & EscapeSql(frmPembelian.txtSupp.Text) & "',NRELASI='" & EscapeSql(frmPembelian.txtNamaSupp.Text) & "',GD='" & snGD & "',NGD='" & EscapeSql(CELLULAR.GetFieldValue("MGUDANG", "KODE='" & snGD & "'", "NAMA", "").ToString) & "',"
                        sSQL = sSQL & "GD2='',NGD2='',"
                        sSQL = sSQL & "HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",KET='" & EscapeSql(frmPembelian.txtKet.Text) & "' WHERE SN='" & EscapeSql(txtSerial.Text) & "'"
                        If Not bExecuteSQL(sSQL, True, False) Then bValidTransaction = False
                    End If
                Catch ex As Exception
                    ' Any exception while building or running the statement marks the transaction
                    ' invalid, so it is rolled back.
                    bValidTransaction = False
                End Try

            End If

            If bValidTransaction Then
                TRANS.Commit()
                ' The box is cleared only after a commit, so after a rollback the serial stays in
                ' place for correction.
                txtSerial.Text = ""
                txtSerial.Focus()
                RefreshGrid(False)
            Else
                TRANS.Rollback()
            End If
            ' Both paths close the connection, but only when no exception was raised earlier in
            ' the method.
            CON.Close()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Warehouse transfer for one serial. It accepts only a serial whose STATUS_SN row has MK 'M'
    ''' and GD equal to snGD, meaning the serial is currently in stock in the form's warehouse.
    ''' </summary>
    Private Sub InputSNTransferGudang()

        Try

            '' Mengecek bahwa SN sudah ada dengan Mutasi MASUK
            If CELLULAR.bValidFieldValue("STATUS_SN", "SN='" & EscapeSql(txtSerial.Text) & "'") Then
                '' Menegecek lagi bahwa status SN sudah masuk atau belum? 
                If CELLULAR.GetFieldValue("STATUS_SN", "SN='" & EscapeSql(txtSerial.Text) & "'", "MK", "").ToString = "M" Then

                    '' Mengecek bahwa GUDANG SN tersebut dengan gudang 
                    If CELLULAR.GetFieldValue("STATUS_SN", "SN='" & EscapeSql(txtSerial.Text) & "'", "GD", "").ToString <> snGD Then
                        ' The serial is in stock, but in a different warehouse from snGD.
                        CELLULAR.fPlaySound(Application.StartupPath + "\Sound\Error.wav")
                        StatusSN(txtSerial.Text, "", False)
                        txtSerial.Focus()
                        txtSerial.SelectionStart = 0
                        txtSerial.SelectionLength = txtSerial.Text.Length
                        Return
                    End If
                Else
                    ' A row exists, but MK is not 'M', so the serial is not in stock.
                    CELLULAR.fPlaySound(Application.StartupPath + "\Sound\Error.wav")
                    StatusSN(txtSerial.Text, "", False)
                    txtSerial.Focus()
                    txtSerial.SelectionStart = 0
                    txtSerial.SelectionLength = txtSerial.Text.Length
                    Return
                End If
            Else
                CELLULAR.fPlaySound(Application.StartupPath + "\Sound\Error.wav")
                ' An unknown serial gets a message box instead of a StatusSN call.
                MsgBox("Serial Number tidak ditemukan", MsgBoxStyle.Exclamation)
                txtSerial.Focus()
                txtSerial.SelectionStart = 0
                txtSerial.SelectionLength = txtSerial.Text.Length
                Return
            End If

            ' An IMEITEMP row with this RANDOM_ID, invoice number and serial means the serial was
            ' already scanned into this document.
            If CELLULAR.bValidFieldValue("IMEITEMP", "RANDOM_ID='" & RANDOM_ID & "' AND NO_FAKTUR='" & EscapeSql(txtNoFaktur.Text) & "' AND SN='" & EscapeSql(txtSerial.Text) & "'") Then
                MsgBox("Duplikat IMEI", MsgBoxStyle.Exclamation)
                txtSerial.Focus()
                txtSerial.SelectionStart = 0
                txtSerial.SelectionLength = txtSerial.Text.Length
                Return
            End If

            ' Without bCtrl_F4, the serial must be the form's item. snKLP and snKode joined by a
            ' period are compared with the stored KLP and KODE, so a form value of "A.01" against
            ' a stored "A.02" is rejected.
            If Not bCtrl_F4 Then
                '' Periksa apakah SN memiliki barang yang sama dengan form?
                If snKLP & "." & snKode <> CELLULAR.GetFieldValue("STATUS_SN", "SN='" & EscapeSql(txtSerial.Text) & "'", "KLP", "").ToString & "." & CELLULAR.GetFieldValue("STATUS_SN", "SN='" & EscapeSql(txtSerial.Text) & "'", "KODE", "").ToString Then
                    CELLULAR.fPlaySound(Application.StartupPath + "\Sound\Error.wav")
                    StatusSN(txtSerial.Text, "", False)
                    txtSerial.Focus()
                    txtSerial.SelectionStart = 0
                    txtSerial.SelectionLength = txtSerial.Text.Length
                    Return
                End If
            Else
                ' With bCtrl_F4, the item is taken from the serial's own row. snKLP, snKode and
                ' snHarga are overwritten from STATUS_SN and GetHargaTransferGudang, and
                ' sRecnuMBARANG is reset to 0. The row exists at this point because the checks
                ' above return otherwise.
                Dim dsSN As New DataSet
                dsSN = CELLULAR.GetDataSet("STATUS_SN", "SELECT * FROM STATUS_SN WHERE SN='" & EscapeSql(txtSerial.Text) & "'")
                If dsSN.Tables("STATUS_SN").Rows.Count > 0 Then
                    snKLP = dsSN.Tables("STATUS_SN").Rows(0)("KLP").ToString
                    snKode = dsSN.Tables("STATUS_SN").Rows(0)("KODE").ToString
                    snHarga = GetHargaTransferGudang(txtSerial.Text)

                    sRecnuMBARANG = 0
                End If
            End If

            ' Only GetINPOS and InsertTableSN run before the commit decision here. No STATUS_SN
            ' statement follows, and InsertTableSN's return value does not affect the outcome.
            CON = New MySqlConnection(CONNECTION_STRING)
            CON.Open()
            Dim TRANS As MySqlTransaction = CON.BeginTransaction

            bValidTransaction = True

            '' Mengecek data INPOS
            Dim sINPOS As String = GetINPOS(txtSerial.Text)

            '' Memasukkan data ke dalam STATUS_SN
            If InsertTableSN(sINPOS, 0) Then

            End If

            If bValidTransaction Then
                TRANS.Commit()
                RefreshGrid(False)
                txtSerial.Text = ""
                txtSerial.Focus()
            Else
                TRANS.Rollback()
            End If
            CON.Close()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sales return for one serial. An unknown serial can be added as incoming stock after
    ''' confirmation, while a known serial is accepted or rejected by its last JFORM.
    ''' </summary>
    Private Sub InputSNReturJual()
        Try

            ' bNSN marks a serial with no STATUS_SN row. It skips the item check below, and the
            ' row is later inserted instead of updated.
            Dim bNSN As Boolean = False
            If Not CELLULAR.bValidFieldValue("STATUS_SN", "SN='" & EscapeSql(txtSerial.Text) & "'") Then
                CELLULAR.fPlaySound(Application.StartupPath + "\Sound\Error.wav")
                If MsgBox("Serial Number tidak ditemukan." & vbNewLine _
                    & "Apakah Serial Number ingin ditambahkan dan menjadi stock masuk?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Perhatian") = MsgBoxResult.No Then
                    txtSerial.Focus()
                    txtSerial.SelectionStart = 0
                    txtSerial.SelectionLength = txtSerial.Text.Length
                    Return
                End If
                bNSN = True
            Else

                ' Results by JFORM: C, E, G, H, L and S5B pass with no further check; '9' passes
                ' unless MK is 'M'. Any other code is rejected, including '2' and '4', which the
                ' purchase flow and this return write.
                Select Case CELLULAR.GetFieldValue("STATUS_SN", "SN='" & EscapeSql(txtSerial.Text) & "'", "JFORM", "").ToString
                    Case "C", "E", "G", "H", "L", "S5B"

                    Case "9"

                        If CELLULAR.GetFieldValue("STATUS_SN", "SN='" & EscapeSql(txtSerial.Text) & "'", "MK", "").ToString = "M" Then     'Sudah Masuk
                            CELLULAR.fPlaySound(Application.StartupPath + "\Sound\Error.wav")
                            StatusSN(txtSerial.Text, "", False)
                            txtSerial.Focus()
                            txtSerial.SelectionStart = 0
                            txtSerial.SelectionLength = txtSerial.Text.Length
                            Return
                        End If

                    Case Else
                        CELLULAR.fPlaySound(Application.StartupPath + "\Sound\Error.wav")
                        StatusSN(txtSerial.Text, "", False)
                        txtSerial.Focus()
                        txtSerial.SelectionStart = 0
                        txtSerial.SelectionLength = txtSerial.Text.Length
                        Return
                End Select
            End If


            If Not bNSN Then
                ' The same KLP.KODE comparison as in the transfer flow applies here. A new serial
                ' has no stored item to compare.
                If snKLP & "." & snKode <> CELLULAR.GetFieldValue("STATUS_SN", "SN='" & EscapeSql(txtSerial.Text) & "'", "KLP", "").ToString & "." & CELLULAR.GetFieldValue("STATUS_SN", "SN='" & EscapeSql(txtSerial.Text) & "'", "KODE", "").ToString Then
                    CELLULAR.fPlaySound(Application.StartupPath + "\Sound\Error.wav")
                    StatusSN(txtSerial.Text, "", False)

                    txtSerial.Focus()
                    txtSerial.SelectionStart = 0
                    txtSerial.SelectionLength = txtSerial.Text.Length
                    Return
                End If
            End If

            CON = New MySqlConnection(CONNECTION_STRING)
            CON.Open()
            Dim TRANS As MySqlTransaction = CON.BeginTransaction

            bValidTransaction = True

            Dim sINPOS As String = GetINPOS(txtSerial.Text)
            ' The purchase price for the return is derived from the serial and its INPOS. It is
            ' passed to InsertTableSN, where the purchase flow passes 0.
            Dim nHargaBeli As Double = GetHargaBeli_SN_SetelahRefund(txtSerial.Text, sINPOS)


            '' Memasukkan data ke dalam STATUS_SN
            If InsertTableSN(sINPOS, nHargaBeli) Then

                Try
                    '' Mengecek apakah sudah ada data SN tersebut
                    If Not CELLULAR.bValidFieldValue("STATUS_SN", "SN='" & EscapeSql(txtSerial.Text) & "'") Then
                        ' A new serial's row gets JFORM '4' with NFORM 'Retur Penjualan', the
                        ' customer as RELASI, and HARGA from snHarga.
                        sSQL = "INSERT INTO STATUS_SN(SN,KLP,KODE,MK,INPOS,JFORM,NFORM,BUKTI,REF,TGL,RELASI,NRELASI,GD,NGD,GD2,NGD2,HARGA,KET,SERVICE)"
                        sSQL = sSQL & "VALUES ('" & EscapeSql(txtSerial.Text) & "','" & snKLP & "','" & snKode & "','M','" & sINPOS & "','4','Retur Penjualan','" & EscapeSql(txtNoFaktur.Text) & "',"
                        sSQL = sSQL & "'" & EscapeSql(frmReturPenjualan.txtRef.Text) & "','" & frmReturPenjualan.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',"
                        sSQL = sSQL & "'" & EscapeSql(frmReturPenjualan.txtPelanggan.Text) & "','" & EscapeSql(frmReturPenjualan.txtNamaPelanggan.Text) & "','" & snGD & "','" & EscapeSql(CELLULAR.GetFieldValue("MGUDANG", "KODE='" & snGD & "'", "NAMA", "").ToString) & "',"
                        sSQL = sSQL & "'','',"
                        sSQL = sSQL & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" & EscapeSql(frmReturPenjualan.txtKet.Text) & "','N')"
                        If Not bExecuteSQL(sSQL, True, False) Then
                            bValidTransaction = False
                        End If
                    Else
                        ' An existing row is moved back to MK 'M' in warehouse snGD. Unlike the
                        ' insert branch, HARGA is set from nHargaBeli, and KLP and KODE are left
                        ' unchanged.
                        sSQL = "UPDATE STATUS_SN SET MK='M',INPOS='" & sINPOS & "',JFORM='4',NFORM='Retur Penjualan',BUKTI='" & EscapeSql(txtNoFaktur.Text) & "',REF='" & EscapeSql(frmReturPenjualan.txtRef.Text) & "',"
                        sSQL = sSQL & "TGL='" & frmReturPenjualan.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & EscapeSql(frmReturPenjualan.txtPelanggan.Text) & "',NRELASI='" & EscapeSql(frmReturPenjualan.txtNamaPelanggan.Text) & "',GD='" & snGD & "',NGD='" & EscapeSql(CELLULAR.GetFieldValue("MGUDANG", "KODE='" & snGD & "'", "NAMA", "").ToString) & "',"
                        sSQL = sSQL & "GD2='',NGD2='',"
                        sSQL = sSQL & "HARGA=" & nHargaBeli & ",KET='" & EscapeSql(frmReturPenjualan.txtKet.Text) & "' WHERE SN='" & EscapeSql(txtSerial.Text) & "'"
                        If Not bExecuteSQL(sSQL, True, False) Then
                            bValidTransaction = False
                        End If
                    End If
                Catch ex As Exception
                    ' Any exception here marks the transaction invalid, so it is rolled back.
                    bValidTransaction = False
                End Try

            End If

            ' Only the shared flag decides between commit and rollback. After a commit, the grid
            ' is refreshed and the box is cleared for the next serial.
            If bValidTransaction Then
                TRANS.Commit()
                RefreshGrid(False)
                txtSerial.Text = ""
                txtSerial.Focus()
            Else
                TRANS.Rollback()
            End If
            CON.Close()
        Catch ex As Exception
        End Try
    End Sub
End Class
