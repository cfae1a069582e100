' Two handlers check a scanned serial number in txtSerial against STATUS_SN and related tables,
' then record it for either a sale or a purchase return. Each runs a chain of checks that stops at
' the first failure: it plays an error sound, reports through StatusSN or a message box, and
' selects the serial text so the user can rescan. When bCtrl_F4 is False, the item group, code and
' warehouse must match the form-level snKLP, snKode and snGD. When it is True, those values are
' loaded from the serial's own STATUS_SN row instead. Both handlers then open a connection held in
' the shared CON field, begin a transaction and call InsertTableSN, committing and refreshing the
' grid only if bValidTransaction stays True.
Imports MySql.Data.MySqlClient
Imports BELREVEX.CELLULAR

Partial Public Class frmNewSN
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The sale path requires that the serial is not yet in IMEITEMP for this document, exists in
    ''' STATUS_SN with MK equal to "M", matches the expected item, fits the customer's credit limit
    ''' and, when configured, is priced at or above its adjusted HPP.
    ''' </summary>
    Private Sub InputSNJual()
        Dim conSN As MySqlConnection = Nothing
        Try
            ' Rejects a serial already held in IMEITEMP under the same RANDOM_ID and invoice
            ' number, so one unit cannot be scanned twice into the same document.
            If bValidFieldValue("IMEITEMP", "RANDOM_ID='" & RANDOM_ID & "' AND NO_FAKTUR='" & SqlText(txtNoFaktur.Text) & "' AND SN='" & SqlText(txtSerial.Text) & "'") = True Then
                fPlaySound(Application.StartupPath & "\Sound\Error.wav")
                StatusSN(txtSerial.Text, "", False)
                txtSerial.Focus()
                txtSerial.SelectionStart = 0
                txtSerial.SelectionLength = txtSerial.Text.Length
                Exit Sub
            End If
            ' There are three outcomes. With no STATUS_SN row, a "not found" box appears. A row
            ' whose MK is not "M" is rejected through StatusSN. A row with MK "M" continues, and
            ' outside bCtrl_F4 mode its GD must also equal snGD.
            If bValidFieldValue("STATUS_SN", "SN='" & SqlText(txtSerial.Text) & "'") = True Then
                If GetFieldValue("STATUS_SN", "SN='" & SqlText(txtSerial.Text) & "'", "MK", "").ToString = "M" Then
                    If bCtrl_F4 = False Then
                        If Not GetFieldValue("STATUS_SN", "SN='" & SqlText(txtSerial.Text) & "'", "GD", "").ToString = snGD Then
                            fPlaySound(Application.StartupPath & "\Sound\Error.wav")
                            StatusSN(txtSerial.Text, "", False)
                            txtSerial.Focus()
                            txtSerial.SelectionStart = 0
                            txtSerial.SelectionLength = txtSerial.Text.Length
                            Exit Sub
                        End If
                    End If
                Else
                    fPlaySound(Application.StartupPath & "\Sound\Error.wav")
                    StatusSN(txtSerial.Text, "", False)
                    txtSerial.Focus()
                    txtSerial.SelectionStart = 0
                    txtSerial.SelectionLength = txtSerial.Text.Length
                    Exit Sub
                End If
            Else
                fPlaySound(Application.StartupPath & "\Sound\Error.wav")
                MsgBox("Serial Number tidak ditemukan", MsgBoxStyle.Exclamation)
                txtSerial.Focus()
                txtSerial.SelectionStart = 0
                txtSerial.SelectionLength = txtSerial.Text.Length
                Exit Sub
            End If

            If bCtrl_F4 = False Then
                ' Compares group and code joined by a dot. For example, snKLP "A" and snKode "01"
                ' give "A.01", which must equal the KLP and KODE of the serial's STATUS_SN row.
                ' Each GetFieldValue call performs its own lookup.
                If (snKLP & "." & snKode).ToString <> (GetFieldValue("STATUS_SN", "SN='" & SqlText(txtSerial.Text) & "'", "KLP", "").ToString & "." & GetFieldValue("STATUS_SN", "SN='" & SqlText(txtSerial.Text) & "'", "KODE", "").ToString).ToString Then
                    fPlaySound(Application.StartupPath & "\Sound\Error.wav")
                    StatusSN(txtSerial.Text, "", False)
                    txtSerial.Focus()
                    txtSerial.SelectionStart = 0
                    txtSerial.SelectionLength = txtSerial.Text.Length
                    Exit Sub
                End If
                ' bOtorisasiF4 records that the credit-limit check has passed once; while it stays
                ' True, later scans skip BatasKreditPelanggan. A failed check ends the scan and
                ' leaves the flag False.
                If bOtorisasiF4 = False Then
                    If Not BatasKreditPelanggan(frmPenjualan2.txtPelanggan.Text, snHarga) Then Exit Sub
                    bOtorisasiF4 = True
                End If
                ' The HPP check runs only when MSYSTEM.CEK_HPP_SN_JUAL is "0"; any other value
                ' goes straight on to saving.
                If GetFieldValue("MSYSTEM", "", "CEK_HPP_SN_JUAL", "").ToString = "0" Then
                    Dim hpp As Double = GetHPP_SN(txtSerial.Text)
                    Dim tgl_beli As String = ""
                    ' Reads the INPOS of the latest purchase line for this serial. If no purchase
                    ' exists, tgl_beli stays empty and the refund query compares INPOS against an
                    ' empty string.
                    sSQL = "SELECT C.INPOS,B.HARGA FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TBELIC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & SqlText(txtSerial.Text) & "' ORDER BY C.INPOS DESC LIMIT 1"
                    Dim DS_ As New DataSet
                    DS_ = GetDataSet("TGL", sSQL)
                    If DS_.Tables("TGL").Rows.Count > 0 Then tgl_beli = DS_.Tables("TGL").Rows(0).Item("INPOS").ToString
                    Dim kurang_retur As Double = 0
                    Dim DS_refundbeli As New DataSet
                    ' Only purchase refunds with an INPOS later than that latest purchase are
                    ' counted. IFNULL makes TOTAL 0 when none match, so hpp is then unchanged.
                    sSQL = "SELECT IFNULL(SUM(B.HARGA_LAMA-B.HARGA),0) AS TOTAL FROM TREFUNDBELIB B INNER JOIN TREFUNDBELIC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & SqlText(txtSerial.Text) & "' AND C.INPOS>'" & SqlText(tgl_beli) & "' "
                    DS_refundbeli = GetDataSet("BELI", sSQL)
                    ' The drops of all those refunds are added up. Example: HPP 2,000,000 with a
                    ' refund of HARGA_LAMA 2,000,000 and HARGA 1,900,000 gives kurang_retur 100,000
                    ' and hpp 1,900,000, so a price of 1,950,000 passes without authorization.
                    If DS_refundbeli.Tables("BELI").Rows.Count > 0 Then kurang_retur = CDbl(DS_refundbeli.Tables("BELI").Rows(0).Item("TOTAL"))
                    hpp = hpp - kurang_retur
                    ' Authorization logic runs only when the price is strictly below the adjusted
                    ' HPP; an equal price passes silently.
                    If snHarga < hpp Then
                        Dim cekAUTHORIZED(2) As Boolean
                        ' Each cekAUTHORIZED slot becomes True when iLevelUser matches the
                        ' corresponding MSYSTEM level, ignoring case. An empty setting leaves its
                        ' slot False, so it can never match.
                        If GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper <> "" Then cekAUTHORIZED(0) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper
                        If GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper <> "" Then cekAUTHORIZED(1) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper
                        If GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper <> "" Then cekAUTHORIZED(2) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper
                        ' A user whose level matches any of the three configured levels sees only
                        ' an informational message, and the serial is saved.
                        If cekAUTHORIZED(0) = False And cekAUTHORIZED(1) = False And cekAUTHORIZED(2) = False Then
                            ' A True bAuthorized lets this one scan through and is reset here, so
                            ' the next below-HPP scan needs authorization again.
                            If bAuthorized = False Then
                                ' Users named ADMINISTRATOR or with level ADMIN get a message and
                                ' continue. Everyone else is shown frmAuthorized, and this call
                                ' ends without saving.
                                If sUserName.ToUpper <> "ADMINISTRATOR" And iLevelUser.ToUpper <> "ADMIN" Then
                                    ' When PESAN_OTORISASI_JUAL is "0", the text includes the HPP
                                    ' figure; any other value leaves the figure out. The prompt
                                    ' always names the AUTHORIZED level, not AUTHORIZED2 or
                                    ' AUTHORIZED3.
                                    If GetFieldValue("MSYSTEM", "", "PESAN_OTORISASI_JUAL", "").ToString = "0" Then
                                        frmAuthorized.lblInfo.Text = "Harga jual = " & snHarga.ToString("#,#0") & " lebih kecil dari Harga HPP = " & hpp.ToString("#,#0") & vbCrLf & "Hal ini akan mengakibatkan minus pada Laba/Rugi." & vbCrLf & _
                                            "Apakah data tetap ingin disimpan?" & vbCrLf & "Masukkan password dengan level " & GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper & " untuk melanjutkan."
                                    Else
                                        frmAuthorized.lblInfo.Text = "Harga jual = " & snHarga.ToString("#,#0") & " lebih kecil dari Harga HPP." & vbCrLf & "Hal ini akan mengakibatkan minus pada Laba/Rugi." & vbCrLf & _
                                            "Apakah data tetap ingin disimpan?" & vbCrLf & "Masukkan password dengan level " & GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper & " untuk melanjutkan."
                                    End If
                                    frmAuthorized.ShowDialog()
                                    ' Returns without saving whatever the dialog's result, so the
                                    ' serial is stored only by a later call of this method.
                                    Exit Sub
                                Else
                                    If GetFieldValue("MSYSTEM", "", "PESAN_OTORISASI_JUAL", "").ToString = "0" Then
                                        MsgBox("Harga jual = " & snHarga.ToString("#,#0") & " lebih kecil dari Harga HPP = " & hpp.ToString("#,#0") & vbCrLf & "Hal ini akan mengakibatkan minus pada Laba/Rugi.", MsgBoxStyle.Information)
                                    Else
                                        MsgBox("Harga jual = " & snHarga.ToString("#,#0") & " lebih kecil dari Harga HPP." & vbCrLf & "Hal ini akan mengakibatkan minus pada Laba/Rugi.", MsgBoxStyle.Information)
                                    End If
                                End If
                            Else
                                bAuthorized = False
                            End If
                        Else
                            If GetFieldValue("MSYSTEM", "", "PESAN_OTORISASI_JUAL", "").ToString = "0" Then
                                MsgBox("Harga jual = " & snHarga.ToString("#,#0") & " lebih kecil dari Harga HPP = " & hpp.ToString("#,#0") & vbCrLf & "Hal ini akan mengakibatkan minus pada Laba/Rugi.", MsgBoxStyle.Information)
                            Else
                                MsgBox("Harga jual = " & snHarga.ToString("#,#0") & " lebih kecil dari Harga HPP." & vbCrLf & "Hal ini akan mengakibatkan minus pada Laba/Rugi.", MsgBoxStyle.Information)
                            End If
                        End If
                    End If
                End If
            End If

            ' In bCtrl_F4 mode, the shared snKLP, snKode, snGD and snHarga are overwritten from
            ' the scanned serial, and later scans see these new values.
            If bCtrl_F4 = True Then
                Dim ds As New DataSet
                ds = GetDataSet("STATUS_SN", "SELECT * FROM STATUS_SN WHERE SN='" & SqlText(txtSerial.Text) & "'")
                If ds.Tables("STATUS_SN").Rows.Count > 0 Then
                    snKLP = ds.Tables("STATUS_SN").Rows(0).Item("KLP").ToString
                    snKode = ds.Tables("STATUS_SN").Rows(0).Item("KODE").ToString
                    snGD = ds.Tables("STATUS_SN").Rows(0).Item("GD").ToString
                    ' The price defaults to MBARANG.HJUAL. If the customer has a KLP_HARGA price
                    ' group, MKLPHARGA.STD_JUAL for that group, group code and item code replaces
                    ' it.
                    snHarga = GetFieldValue("MBARANG", "KLP='" & SqlText(snKLP) & "' AND KODE='" & SqlText(snKode) & "'", "HJUAL", "")
                    sRecnuMBARANG = 0
                    If GetFieldValue("MPELANGGAN", "KODE='" & SqlText(frmPenjualan2.txtPelanggan.Text) & "'", "KLP_HARGA", "").ToString <> "" Then
                        snHarga = GetFieldValue("MKLPHARGA", "KODE_HARGA='" & SqlText(GetFieldValue("MPELANGGAN", "KODE='" & SqlText(frmPenjualan2.txtPelanggan.Text) & "'", "KLP_HARGA", "").ToString) & "' AND KLP='" & SqlText(snKLP) & "' AND KODE='" & SqlText(snKode) & "'", "STD_JUAL", "")
                    End If
                End If

                ' Same one-time credit-limit check as above, using the price just loaded. No HPP
                ' comparison happens in this mode.
                If bOtorisasiF4 = False Then
                    If Not BatasKreditPelanggan(frmPenjualan2.txtPelanggan.Text, snHarga) Then Exit Sub
                    bOtorisasiF4 = True
                End If
            End If

            ' The new connection is also stored in the shared CON field. conSN keeps a local
            ' reference so the outer Catch can close it.
            CON = New MySqlConnection(CONNECTION_STRING)
            conSN = CON
            CON.Open()
            Dim sqlTrans As MySqlTransaction = CON.BeginTransaction
            ' bValidTransaction starts True and is cleared by any failure; only a True value leads
            ' to a commit.
            bValidTransaction = True
            ' GetINPOS is called with the serial text, and its result is passed as the first
            ' argument of InsertTableSN.
            Dim Inpo As String = GetINPOS(txtSerial.Text)

            If InsertTableSN(Inpo, 0) = True Then
                Try

                Catch ex As Exception
                    MsgBox(ex.Message)
                    bValidTransaction = False
                End Try
            End If

            ' On commit, the grid is refreshed and the serial box is cleared for the next scan. On
            ' rollback, the scanned text stays in place.
            If bValidTransaction = True Then
                sqlTrans.Commit()
                Call RefreshGrid(False)
                txtSerial.Text = ""
                txtSerial.Focus()
            Else
                sqlTrans.Rollback()
            End If
            CON.Close()
        Catch ex As Exception
            ' An exception thrown after the connection opens skips both commit and rollback here;
            ' the connection is closed and the message shown.
            If conSN IsNot Nothing Then conSN.Close()
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The purchase-return path repeats the STATUS_SN, MK and warehouse checks of a sale and adds a
    ''' supplier match. In bCtrl_F4 mode it also makes sure a TRETURBELIB line exists, then updates
    ''' the serial's STATUS_SN row within the transaction.
    ''' </summary>
    Private Sub InputSNReturBeli()
        Dim conSN As MySqlConnection = Nothing
        Try
            If bValidFieldValue("STATUS_SN", "SN='" & SqlText(txtSerial.Text) & "'") = True Then
                If GetFieldValue("STATUS_SN", "SN='" & SqlText(txtSerial.Text) & "'", "MK", "").ToString = "M" Then
                    If bCtrl_F4 = False Then
                        If Not GetFieldValue("STATUS_SN", "SN='" & SqlText(txtSerial.Text) & "'", "GD", "").ToString = snGD Then
                            fPlaySound(Application.StartupPath & "\Sound\Error.wav")
                            StatusSN(txtSerial.Text, "", False)
                            txtSerial.Focus()
                            txtSerial.SelectionStart = 0
                            txtSerial.SelectionLength = txtSerial.Text.Length
                            Exit Sub
                        End If
                    End If

                    'cek imei belian ada/tidak
                    If bValidFieldValue("TBELIC", "SN='" & SqlText(txtSerial.Text) & "'") = True Then
                        ' Runs only when the serial has a TBELIC row. At least one of its
                        ' purchases must come from the supplier in frmReturPembelian.txtSupp,
                        ' while a serial never bought through TBELIC skips this check.
                        sSQL = "select * from(" & vbCrLf
                        ' Here TBELIC joins TBELIB on invoice, KLP and KODE, whereas the sale cost
                        ' query joins on RECNUM.
                        sSQL += "select c.SN,A.SUPP from TBELIA A INNER JOIN TBELIB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TBELIC c on B.NO_FAKTUR=c.NO_FAKTUR and B.KLP=c.KLP and B.KODE=c.KODE where c.SN='" & SqlText(txtSerial.Text) & "'"
                        sSQL += ") T1 where T1.SUPP='" & SqlText(frmReturPembelian.txtSupp.Text) & "'" & vbCrLf
                        Dim DSSUPPLIER As New DataSet
                        DSSUPPLIER = GetDataSet("SUPPLIER", sSQL)
                        If DSSUPPLIER.Tables("SUPPLIER").Rows.Count <= 0 Then
                            fPlaySound(Application.StartupPath & "\Sound\Error.wav")
                            MsgBox("Serial Number bukan dari Supplier " & frmReturPembelian.txtNamaSupp.Text, MsgBoxStyle.Exclamation)
                            txtSerial.Focus()
                            txtSerial.SelectionStart = 0
                            txtSerial.SelectionLength = txtSerial.Text.Length
                            Exit Sub
                        End If
                    End If


                Else
                    fPlaySound(Application.StartupPath & "\Sound\Error.wav")
                    StatusSN(txtSerial.Text, "", False)
                    txtSerial.Focus()
                    txtSerial.SelectionStart = 0
                    txtSerial.SelectionLength = txtSerial.Text.Length
                    Exit Sub
                End If
            Else
                fPlaySound(Application.StartupPath & "\Sound\Error.wav")
                MsgBox("Serial Number tidak ditemukan", MsgBoxStyle.Exclamation)
                txtSerial.Focus()
                txtSerial.SelectionStart = 0
                txtSerial.SelectionLength = txtSerial.Text.Length
                Exit Sub
            End If

            If bCtrl_F4 = False Then
                ' The Then branch is empty, so only a KLP.KODE mismatch reaches the error
                ' handling.
                If (snKLP & "." & snKode).ToString = (GetFieldValue("STATUS_SN", "SN='" & SqlText(txtSerial.Text) & "'", "KLP", "").ToString & "." & GetFieldValue("STATUS_SN", "SN='" & SqlText(txtSerial.Text) & "'", "KODE", "").ToString).ToString Then
                Else
                    fPlaySound(Application.StartupPath & "\Sound\Error.wav")
                    StatusSN(txtSerial.Text, "", False)
                    txtSerial.Focus()
                    txtSerial.SelectionStart = 0
                    txtSerial.SelectionLength = txtSerial.Text.Length
                    Exit Sub
                End If
            End If

            If bCtrl_F4 = True Then
                Dim ds As New DataSet
                ds = GetDataSet("STATUS_SN", "SELECT * FROM STATUS_SN WHERE SN='" & SqlText(txtSerial.Text) & "'")
                If ds.Tables("STATUS_SN").Rows.Count > 0 Then
                    snKLP = ds.Tables("STATUS_SN").Rows(0).Item("KLP").ToString
                    snKode = ds.Tables("STATUS_SN").Rows(0).Item("KODE").ToString
                    snGD = ds.Tables("STATUS_SN").Rows(0).Item("GD").ToString
                    ' The return price is the serial's latest purchase price from
                    ' GetHargaBeliImeiTerakhir rather than a selling price.
                    snHarga = GetHargaBeliImeiTerakhir(txtSerial.Text)
                End If

                ' Keeps one TRETURBELIB line per invoice, KLP, KODE and GD. The line is inserted
                ' with QTY 0 and TOTAL 0 only when missing, so repeated scans of the same item
                ' reuse it.
                If bValidFieldValue("TRETURBELIB", "NO_FAKTUR='" & SqlText(txtNoFaktur.Text) & "' AND KLP='" & SqlText(snKLP) & "' AND KODE='" & SqlText(snKode) & "' AND GD='" & SqlText(snGD) & "' ") = False Then
                    sSQL = "INSERT INTO TRETURBELIB(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC,NILAI_DISC,HARGA,TOTAL,INPOS)"
                    sSQL += "VALUES ('" & SqlText(txtNoFaktur.Text) & "','" & SqlText(snKLP) & "','" & SqlText(snKode) & "',1,'" & SqlText(GetFieldValue("MBARANG", "KLP='" & SqlText(snKLP) & "' AND KODE='" & SqlText(snKode) & "'", "NAMA", "").ToString) & "','" & SqlText(snGD) & "',"
                    ' Formatting snHarga with InvariantCulture keeps a dot as the decimal
                    ' separator in the SQL, whatever the regional settings.
                    sSQL += "0,'" & SqlText(GetFieldValue("MBARANG", "KLP='" & SqlText(snKLP) & "' AND KODE='" & SqlText(snKode) & "'", "SATUAN", "").ToString) & "',0,0," & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",0,'" & SqlText(GetINPOS(snKLP & "." & snKode)) & "')"
                    ExecuteSQL(sSQL)
                    ' Refreshes the return form's grid only after a new line is inserted.
                    frmReturPembelian.RefreshGrid(frmReturPembelian.txtFaktur.Text, "")
                End If
                ' sRecnuMBARANG takes that line's RECNUM, whereas the sale path sets it to 0.
                sRecnuMBARANG = GetFieldValue("TRETURBELIB", "NO_FAKTUR='" & SqlText(txtNoFaktur.Text) & "' AND KLP='" & SqlText(snKLP) & "' AND KODE='" & SqlText(snKode) & "' AND GD='" & SqlText(snGD) & "' ", "RECNUM", "").ToString
            End If

            CON = New MySqlConnection(CONNECTION_STRING)
            conSN = CON
            CON.Open()
            Dim sqlTrans As MySqlTransaction = CON.BeginTransaction
            bValidTransaction = True
            Dim Inpo As String = GetINPOS(txtSerial.Text)

            If InsertTableSN(Inpo, 0) = True Then
                Try
                    ' Sets MK to "K" and writes the return's posting key, invoice, reference,
                    ' date, supplier, warehouse and name, price and note. It also clears GD2 and
                    ' NGD2 on the serial's row.
                    sSQL = "UPDATE STATUS_SN SET MK='K',INPOS='" & SqlText(Inpo) & "',JFORM='A',NFORM='Retur Pembelian',BUKTI='" & SqlText(txtNoFaktur.Text) & "',REF='" & SqlText(frmReturPembelian.txtRef.Text) & "',"
                    ' The date is written as yyyy/MM/dd HH:mm:ss from the return form's date
                    ' picker.
                    sSQL += "TGL='" & frmReturPembelian.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & SqlText(frmReturPembelian.txtSupp.Text) & "',NRELASI='" & SqlText(frmReturPembelian.txtNamaSupp.Text) & "',GD='" & SqlText(snGD) & "',NGD='" & SqlText(GetFieldValue("MGUDANG", "KODE='" & SqlText(snGD) & "'", "NAMA", "").ToString) & "',"
                    sSQL += "GD2='',NGD2='',HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",KET='" & SqlText(frmReturPembelian.txtKet.Text) & "' WHERE SN='" & SqlText(txtSerial.Text) & "'"

                    ' A False result from bExecuteSQL, or any exception, clears bValidTransaction
                    ' so the rollback below runs.
                    If bExecuteSQL(sSQL, True, False) = False Then
                        bValidTransaction = False
                    End If
                Catch ex As Exception
                    bValidTransaction = False
                End Try
            End If

            ' Same commit-or-rollback ending as the sale path. The serial box is cleared only
            ' after a successful commit.
            If bValidTransaction = True Then
                sqlTrans.Commit()
                Call RefreshGrid(False)
                txtSerial.Text = ""
                txtSerial.Focus()
            Else
                sqlTrans.Rollback()
            End If
            CON.Close()
        Catch ex As Exception
            ' Closes the connection if it was opened and shows the error. Nothing is committed in
            ' this case.
            If conSN IsNot Nothing Then conSN.Close()
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
