' Validates a scanned serial number and records it for one of two document types, each ending in a
' database transaction. InputSNTukarTambahKeluar handles an outgoing trade-in serial. It rejects
' the serial if it is already scanned on this invoice, or if STATUS_SN does not hold it with MK
' "M". It then checks warehouse and item, the customer credit limit and the price against HPP,
' then saves through GetINPOS and InsertTableSN. InputSNTerimaRetur handles a received supplier
' return, checks that returned quantity remains, then inserts or updates the STATUS_SN row. Both
' rely on form state set elsewhere: snKLP, snKode, snGD and snHarga, the shared CON connection and
' the bValidTransaction flag.
Imports BELREVEX
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient

Partial Public Class frmNewSN
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Each rejection plays Error.wav, reselects the whole txtSerial text so the next scan
    ''' overwrites it, and returns without touching the database. Any exception escaping the steps
    ''' is shown in a message box by the outer Catch.
    ''' </summary>
    Private Sub InputSNTukarTambahKeluar()
        Try
            Dim sSN As String = MySqlHelper.EscapeString(txtSerial.Text)
            ' A row in IMEITEMP with the same RANDOM_ID, invoice number and serial means this
            ' serial is already on the current document, so a repeat scan is refused.
            If CELLULAR.bValidFieldValue("IMEITEMP", "RANDOM_ID='" + RANDOM_ID + "' AND NO_FAKTUR='" + MySqlHelper.EscapeString(txtNoFaktur.Text) + "' AND SN='" + sSN + "'") Then
                CELLULAR.fPlaySound(Application.StartupPath + "\Sound\Error.wav")
                StatusSN(txtSerial.Text, "", False)
                txtSerial.Focus()
                txtSerial.SelectionStart = 0
                txtSerial.SelectionLength = txtSerial.Text.Length()
                Return
            End If
            ' A serial absent from STATUS_SN gets an explicit "not found" message. A serial
            ' present but with MK other than "M" is refused through StatusSN. Only MK "M"
            ' continues.
            If CELLULAR.bValidFieldValue("STATUS_SN", "SN='" + sSN + "'") Then
                If CELLULAR.GetFieldValue("STATUS_SN", "SN='" & sSN & "'", "MK", "").ToString = "M" Then
                    ' When bCtrl_F4 is True, the warehouse check here and the item, credit and
                    ' price checks below are all skipped.
                    If bCtrl_F4 = False Then
                        If CELLULAR.GetFieldValue("STATUS_SN", "SN='" & sSN & "'", "GD", "").ToString <> snGD Then
                            CELLULAR.fPlaySound(Application.StartupPath + "\Sound\Error.wav")
                            StatusSN(txtSerial.Text, "", False)
                            txtSerial.Focus()
                            txtSerial.SelectionStart = 0
                            txtSerial.SelectionLength = txtSerial.Text.Length()
                            Return
                        End If
                    End If
                Else
                    CELLULAR.fPlaySound(Application.StartupPath + "\Sound\Error.wav")
                    StatusSN(txtSerial.Text, "", False)
                    txtSerial.Focus()
                    txtSerial.SelectionStart = 0
                    txtSerial.SelectionLength = txtSerial.Text.Length()
                    Return
                End If
            Else
                CELLULAR.fPlaySound(Application.StartupPath + "\Sound\Error.wav")
                MsgBox("Serial Number tidak ditemukan", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                txtSerial.Focus()
                txtSerial.SelectionStart = 0
                txtSerial.SelectionLength = txtSerial.Text.Length()
                Return
            End If
            If bCtrl_F4 = False Then
                ' Item identity is compared as "KLP.KODE" strings. For example, snKLP "A" with
                ' snKode "01" gives "A.01", which must equal the stored KLP and KODE joined the
                ' same way.
                If (snKLP + "." + snKode).ToString <> (CELLULAR.GetFieldValue("STATUS_SN", "SN='" & sSN & "'", "KLP", "").ToString + "." + CELLULAR.GetFieldValue("STATUS_SN", "SN='" & sSN & "'", "KODE", "").ToString).ToString Then
                    CELLULAR.fPlaySound(Application.StartupPath + "\Sound\Error.wav")
                    StatusSN(txtSerial.Text, "", False)
                    txtSerial.Focus()
                    txtSerial.SelectionStart = 0
                    txtSerial.SelectionLength = txtSerial.Text.Length()
                    Return
                End If
                ' The credit limit is checked for snHarga only while bOtorisasiF4 is False. Once
                ' it passes, the flag is set, so later scans skip the check while it stays True.
                If bOtorisasiF4 = False Then
                    If BatasKreditPelanggan(frmTukarTambah.txtPelanggan.Text, snHarga) = False Then Return
                    bOtorisasiF4 = True
                End If
                ' The cost comparison runs only when the MSYSTEM setting CEK_HPP_SN_JUAL is "0".
                If CELLULAR.GetFieldValue("MSYSTEM", "", "CEK_HPP_SN_JUAL", "").ToString = "0" Then
                    Dim sInposBeli As String = ""
                    Dim dHPP As Double = GetHPP_SN(txtSerial.Text)
                    ' Takes the INPOS of the most recent purchase line for this serial (highest
                    ' INPOS, one row). It is the cutoff for which supplier refunds are subtracted
                    ' below. If no purchase row exists, sInposBeli stays "".
                    CELLULAR.sSQL = "SELECT C.INPOS,B.HARGA FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TBELIC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" + sSN + "' ORDER BY C.INPOS DESC LIMIT 1"
                    Dim dsTgl As New DataSet
                    dsTgl = CELLULAR.GetDataSet("TGL", CELLULAR.sSQL)
                    If dsTgl.Tables("TGL").Rows.Count > 0 Then
                        sInposBeli = dsTgl.Tables("TGL").Rows(0)("INPOS").ToString()
                    End If
                    Dim dBayar As Double = 0
                    Dim dsBayar As New DataSet
                    ' A supplier refund after the latest purchase lowers the cost. For example,
                    ' cost 1,000,000 with HARGA_LAMA 1,000,000 and HARGA 950,000 gives 50,000 off,
                    ' so the cost becomes 950,000. The drops of all such refunds are added up.
                    CELLULAR.sSQL = "SELECT IFNULL(SUM(B.HARGA_LAMA-B.HARGA),0) AS TOTAL FROM TREFUNDBELIB B INNER JOIN TREFUNDBELIC C ON B.RECNUM=C.RECNUM_BARANG "
                    CELLULAR.sSQL += "WHERE C.SN='" + sSN + "' AND C.INPOS>'" + MySqlHelper.EscapeString(sInposBeli) + "' "
                    dsBayar = CELLULAR.GetDataSet("BELI", CELLULAR.sSQL)
                    If dsBayar.Tables("BELI").Rows.Count > 0 Then
                        ' IFNULL makes the SUM return 0 instead of NULL when there are no refunds,
                        ' so the single row always holds a number.
                        dBayar = dsBayar.Tables("BELI").Rows(0)("TOTAL")
                    End If
                    dHPP = dHPP - dBayar

                    If snHarga < dHPP Then
                        ' Three flags, indices 0 to 2. Each is True only when the matching
                        ' AUTHORIZED, AUTHORIZED2 or AUTHORIZED3 setting is non-empty and equals
                        ' the user's level, ignoring case. Any True flag lets the sale continue
                        ' after an informational message.
                        Dim bLevelAuthorized(2) As Boolean
                        If CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper <> "" Then
                            bLevelAuthorized(0) = iLevelUser.ToUpper = CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper
                        End If
                        If CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper <> "" Then
                            bLevelAuthorized(1) = iLevelUser.ToUpper = CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper
                        End If
                        If CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper <> "" Then
                            bLevelAuthorized(2) = iLevelUser.ToUpper = CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper
                        End If
                        If bLevelAuthorized(0) = False And bLevelAuthorized(1) = False And bLevelAuthorized(2) = False Then
                            ' With no matching level, a bAuthorized value that is already True is
                            ' used up: it is reset to False and the save goes ahead. Otherwise,
                            ' ordinary users are sent to frmAuthorized and this scan returns
                            ' unsaved. The ADMINISTRATOR user or ADMIN level only see a message
                            ' and continue.
                            If Not bAuthorized Then
                                If sUserName.ToUpper <> "ADMINISTRATOR" And iLevelUser.ToUpper <> "ADMIN" Then
                                    ' PESAN_OTORISASI_JUAL "0" puts the HPP amount in the message.
                                    ' Any other value leaves it out and shows only the sale price.
                                    If CELLULAR.GetFieldValue("MSYSTEM", "", "PESAN_OTORISASI_JUAL", "").ToString = "0" Then
                                        frmAuthorized.lblInfo.Text = "Harga jual = " + snHarga.ToString("#,#0") + " lebih kecil dari Harga HPP = " + dHPP.ToString("#,#0") + vbCrLf + "Hal ini akan mengakibatkan minus pada Laba/Rugi." + vbCrLf + "Apakah data tetap ingin disimpan?" + vbCrLf + "Masukkan password dengan level " + CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper + " untuk melanjutkan."
                                    Else
                                        frmAuthorized.lblInfo.Text = "Harga jual = " + snHarga.ToString("#,#0") + " lebih kecil dari Harga HPP." + vbCrLf + "Hal ini akan mengakibatkan minus pada Laba/Rugi." + vbCrLf + "Apakah data tetap ingin disimpan?" + vbCrLf + "Masukkan password dengan level " + CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper + " untuk melanjutkan."
                                    End If
                                    frmAuthorized.ShowDialog()
                                    Return
                                Else
                                    If CELLULAR.GetFieldValue("MSYSTEM", "", "PESAN_OTORISASI_JUAL", "").ToString = "0" Then
                                        MsgBox("Harga jual = " + snHarga.ToString("#,#0") + " lebih kecil dari Harga HPP = " + dHPP.ToString("#,#0") + vbCrLf + "Hal ini akan mengakibatkan minus pada Laba/Rugi.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                                    Else
                                        MsgBox("Harga jual = " + snHarga.ToString("#,#0") + " lebih kecil dari Harga HPP." + vbCrLf + "Hal ini akan mengakibatkan minus pada Laba/Rugi.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                                    End If
                                End If
                            Else
                                bAuthorized = False
                            End If
                        Else
                            If CELLULAR.GetFieldValue("MSYSTEM", "", "PESAN_OTORISASI_JUAL", "").ToString = "0" Then
                                MsgBox("Harga jual = " + snHarga.ToString("#,#0") + " lebih kecil dari Harga HPP = " + dHPP.ToString("#,#0") + vbCrLf + "Hal ini akan mengakibatkan minus pada Laba/Rugi.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                            Else
                                MsgBox("Harga jual = " + snHarga.ToString("#,#0") + " lebih kecil dari Harga HPP." + vbCrLf + "Hal ini akan mengakibatkan minus pada Laba/Rugi.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                            End If
                        End If
                    End If
                End If
            End If

            ' A new connection replaces the shared CON and a transaction starts on it.
            ' bValidTransaction starts True, and any failure in the steps below sets it False so
            ' the whole scan is rolled back.
            CON = New MySqlConnection(CONNECTION_STRING)
            CON.Open()
            Dim myTrans As MySqlTransaction = CON.BeginTransaction
            bValidTransaction = True
            Dim iDate As String = ""
            Dim bInserted As Boolean = False
            Try
                ' GetINPOS supplies the INPOS value for the serial, and InsertTableSN stores the
                ' row using it. An exception here shows its message and forces a rollback.
                iDate = GetINPOS(txtSerial.Text)
                bInserted = InsertTableSN(iDate, 0)
            Catch ex As Exception
                MsgBox(ex.Message)
                bValidTransaction = False
            End Try
            If bInserted Then
                Try

                Catch ex As Exception
                    MsgBox(ex.Message)
                    bValidTransaction = False
                End Try
            End If

            ' On commit the grid is refreshed and txtSerial is cleared for the next scan. On
            ' rollback the serial text stays in place.
            If bValidTransaction Then
                myTrans.Commit()
                RefreshGrid(False)
                txtSerial.Text = ""
                txtSerial.Focus()
            Else
                myTrans.Rollback()
            End If
            CON.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Accepts a serial returned by the supplier in frmTerimaRetur.txtSupp. The stock check counts
    ''' rows for the whole item from that supplier, not rows for this serial.
    ''' </summary>
    Private Sub InputSNTerimaRetur()
        Try
            Dim sSN As String = MySqlHelper.EscapeString(txtSerial.Text)
            Dim sSupp As String = MySqlHelper.EscapeString(frmTerimaRetur.txtSupp.Text)
            ' A serial already in stock (MK "M") is refused. One that exists but has left stock
            ' may be taken back only if the user answers Yes. A serial absent from STATUS_SN
            ' passes straight on.
            If bValidFieldValue("STATUS_SN", "SN='" + sSN + "'") Then
                If CELLULAR.GetFieldValue("STATUS_SN", "SN='" & sSN & "'", "MK", "").ToString = "M" Then
                    CELLULAR.fPlaySound(Application.StartupPath + "\Sound\Error.wav")
                    StatusSN(txtSerial.Text, "", False)
                    txtSerial.Focus()
                    txtSerial.SelectionStart = 0
                    txtSerial.SelectionLength = txtSerial.Text.Length()
                    Return
                Else
                    If MsgBox("Serial Number sudah keluar. Apakah Serial Number ingin dibeli kembali?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.No Then
                        CELLULAR.fPlaySound(Application.StartupPath + "\Sound\Error.wav")
                        StatusSN(txtSerial.Text, "", False)
                        txtSerial.Focus()
                        txtSerial.SelectionStart = 0
                        txtSerial.SelectionLength = txtSerial.Text.Length()
                        Return
                    End If
                End If
            End If
            ' Collects every serial row sent back to this supplier for the item, excluding returns
            ' whose REF is 'POTONG NOTA'.
            CELLULAR.sSQL = "SELECT A.SUPP,B.KLP,B.KODE,C.SN FROM TReturBeliA A " + vbCrLf
            CELLULAR.sSQL += "INNER JOIN TReturBeliB B ON A.NO_FAKTUR=B.NO_FAKTUR " + vbCrLf
            CELLULAR.sSQL += "INNER JOIN TReturBeliC C ON B.RECNUM=C.RECNUM_BARANG" + vbCrLf
            CELLULAR.sSQL += "WHERE A.REF<>'POTONG NOTA' AND A.SUPP='" + sSupp + "' " + vbCrLf
            CELLULAR.sSQL += "AND B.KLP='" + MySqlHelper.EscapeString(snKLP) + "' AND B.KODE='" + MySqlHelper.EscapeString(snKode) + "'" + vbCrLf
            Dim dsTReturBeliA As New DataSet
            dsTReturBeliA = CELLULAR.GetDataSet("TReturBeliA", CELLULAR.sSQL)

            ' Collects every serial row already received back from this supplier for the same
            ' item.
            CELLULAR.sSQL = "SELECT A.SUPP,B.KLP,B.KODE,C.SN FROM TTerimaReturA A " + vbCrLf
            CELLULAR.sSQL += "INNER JOIN TTerimaReturB B ON A.NO_FAKTUR=B.NO_FAKTUR " + vbCrLf
            CELLULAR.sSQL += "INNER JOIN TTerimaReturC C ON B.RECNUM=C.RECNUM_BARANG" + vbCrLf
            CELLULAR.sSQL += "WHERE A.SUPP='" + sSupp + "' " + vbCrLf
            CELLULAR.sSQL += "AND B.KLP='" + MySqlHelper.EscapeString(snKLP) + "' AND B.KODE='" + MySqlHelper.EscapeString(snKode) + "'" + vbCrLf
            Dim dsTTerimaReturA As New DataSet
            dsTTerimaReturA = CELLULAR.GetDataSet("TTerimaReturA", CELLULAR.sSQL)

            ' Outstanding quantity is returned rows minus received rows. For example, 3 returned
            ' and 3 received gives 0, which is refused; 3 returned and 2 received gives 1, which
            ' proceeds.
            If dsTReturBeliA.Tables("TReturBeliA").Rows.Count - dsTTerimaReturA.Tables("TTerimaReturA").Rows.Count <= 0 Then
                CELLULAR.fPlaySound(Application.StartupPath + "\Sound\Error.wav")
                showMessage("Sisa stock untuk barang '" + txtNamaBarang.Text + "' sudah diterima semua", "Perhatian")
                txtSerial.Focus()
                txtSerial.SelectionStart = 0
                txtSerial.SelectionLength = txtSerial.Text.Length()
                Return
            End If
            CON = New MySqlConnection(CONNECTION_STRING)
            CON.Open()
            Dim myTrans As MySqlTransaction = CON.BeginTransaction
            bValidTransaction = True
            Dim iDate As String = ""
            Dim bInserted As Boolean = False
            Try
                iDate = GetINPOS(txtSerial.Text)
                bInserted = InsertTableSN(iDate, 0)
            Catch ex As Exception
                MsgBox(ex.Message)
                bValidTransaction = False
            End Try
            If bInserted Then
                Try
                    Dim sKLP As String = snKLP
                    Dim sKode As String = snKode
                    ' When chkBedaBarang is checked, the supplier sent a different item, so
                    ' STATUS_SN records the replacement KLP and KODE from txtKlpGanti and
                    ' txtKodeGanti instead of snKLP and snKode.
                    If chkBedaBarang.Checked = True Then
                        sKLP = txtKlpGanti.Text
                        sKode = txtKodeGanti.Text
                    End If
                    ' A new serial is inserted as in stock (MK 'M', JFORM '2', NFORM 'Pembelian').
                    ' An existing one is updated back to MK 'M' with JFORM 'K' and NFORM 'Terima
                    ' Retur'. Both clear GD2 and NGD2 and store the price and remark.
                    If bValidFieldValue("STATUS_SN", "SN='" + sSN + "'") = False Then
                        CELLULAR.sSQL = "INSERT INTO STATUS_SN(SN,KLP,KODE,MK,INPOS,JFORM,NFORM,BUKTI,REF,TGL,RELASI,NRELASI,GD,NGD,GD2,NGD2,HARGA,KET,SERVICE)"
                        CELLULAR.sSQL += "VALUES ('" & sSN & "','" & MySqlHelper.EscapeString(sKLP) & "','" & MySqlHelper.EscapeString(sKode) & "','M','" & iDate & "','2','Pembelian','" & MySqlHelper.EscapeString(txtNoFaktur.Text) & "',"
                        CELLULAR.sSQL += "'" & MySqlHelper.EscapeString(frmTerimaRetur.txtRef.Text) & "','" & frmTerimaRetur.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',"
                        ' The warehouse name NGD is looked up from MGUDANG by the code snGD at the
                        ' time the statement is built.
                        CELLULAR.sSQL += "'" & sSupp & "','" & MySqlHelper.EscapeString(frmTerimaRetur.txtNamaSupp.Text) & "','" & MySqlHelper.EscapeString(snGD) & "','" & MySqlHelper.EscapeString(CELLULAR.GetFieldValue("MGUDANG", "KODE='" + MySqlHelper.EscapeString(snGD) + "'", "NAMA", "").ToString) & "',"
                        ' The price is written with InvariantCulture so the decimal separator is
                        ' always a dot, whatever the machine's regional settings. Dates use the
                        ' yyyy/MM/dd HH:mm:ss pattern.
                        CELLULAR.sSQL += "'',''," & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" & MySqlHelper.EscapeString(frmTerimaRetur.txtKet.Text) & "','N')"
                        If bExecuteSQL(CELLULAR.sSQL, True, False) = False Then bValidTransaction = False
                    Else
                        CELLULAR.sSQL = "UPDATE STATUS_SN SET MK='M',INPOS='" + iDate + "',JFORM='K',NFORM='Terima Retur',BUKTI='" + MySqlHelper.EscapeString(txtNoFaktur.Text) + "',REF='" + MySqlHelper.EscapeString(frmTerimaRetur.txtRef.Text) + "',KLP='" & MySqlHelper.EscapeString(sKLP) & "',KODE='" & MySqlHelper.EscapeString(sKode) & "',"
                        CELLULAR.sSQL += "TGL='" & frmTerimaRetur.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & sSupp & "',NRELASI='" & MySqlHelper.EscapeString(frmTerimaRetur.txtNamaSupp.Text) & "',GD='" & MySqlHelper.EscapeString(snGD) & "',NGD='" & MySqlHelper.EscapeString(CELLULAR.GetFieldValue("MGUDANG", "KODE='" + MySqlHelper.EscapeString(snGD) + "'", "NAMA", "").ToString) & "',"
                        CELLULAR.sSQL += "GD2='',NGD2='',HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",KET='" & MySqlHelper.EscapeString(frmTerimaRetur.txtKet.Text) & "' WHERE SN='" + sSN + "'"
                        If bExecuteSQL(CELLULAR.sSQL, True, False) = False Then bValidTransaction = False
                    End If
                Catch ex As Exception
                    ' An exception while writing STATUS_SN only marks the transaction invalid. No
                    ' message is shown, and the rollback below undoes the inserted row.
                    bValidTransaction = False
                End Try
            End If

            ' Same ending as the trade-in path: commit, refresh the grid and clear the serial, or
            ' roll back and leave the text for a retry.
            If bValidTransaction Then
                myTrans.Commit()
                RefreshGrid(False)
                txtSerial.Text = ""
                txtSerial.Focus()
            Else
                myTrans.Rollback()
            End If
            CON.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
