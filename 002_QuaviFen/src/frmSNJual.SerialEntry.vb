' Validates a scanned serial against STATUS_SN and the current invoice, then records it as sold.
' Recording means adding a TJUALC detail row, adding an IMEITEMP row for the dialog list, and
' setting MK to 'K' in STATUS_SN with the invoice, customer, warehouse and price. The checks run
' in a fixed order, and each failure reselects txtSerial and stops. In bCtrl_F4 mode the item,
' warehouse and price come from the serial itself, and an invoice line is created on demand.
' DeleteSN reverses an entry, and the prompt lists serials whose MK is 'M'.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient
Partial Public Class frmSNJual
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub InputSNJual()
        Try
            ' A serial already scanned into this invoice's IMEITEMP list is refused, so a repeated
            ' scan cannot create a second sale row.
            If bValidFieldValue("IMEITEMP", "NO_FAKTUR='" & snNota & "' AND SN='" & SqlText(txtSerial.Text) & "'") Then
                fPlaySound(Application.StartupPath + "\Sound\Error.wav")
                StatusSN(txtSerial.Text, "", False)
                txtSerial.Focus()
                txtSerial.SelectionStart = 0
                txtSerial.SelectionLength = txtSerial.Text.Length
                Exit Sub
            End If
            ' The serial must exist in STATUS_SN with MK "M". A missing serial gets a message box,
            ' and any other MK, including the "K" this method writes on sale, is refused.
            If bValidFieldValue("STATUS_SN", "SN='" & SqlText(txtSerial.Text) & "'") Then
                If GetFieldValue("STATUS_SN", "SN='" & SqlText(txtSerial.Text) & "'", "MK", "").ToString = "M" Then
                    ' Outside bCtrl_F4 mode the serial must sit in the chosen line's warehouse
                    ' snGD. In bCtrl_F4 mode the warehouse is taken from the serial further down
                    ' instead.
                    If Not bCtrl_F4 Then
                        If GetFieldValue("STATUS_SN", "SN='" & SqlText(txtSerial.Text) & "'", "GD", "").ToString <> snGD Then
                            fPlaySound(Application.StartupPath + "\Sound\Error.wav")
                            StatusSN(txtSerial.Text, "", False)
                            txtSerial.Focus()
                            txtSerial.SelectionStart = 0
                            txtSerial.SelectionLength = txtSerial.Text.Length
                            Exit Sub
                        End If
                    End If
                Else
                    fPlaySound(Application.StartupPath + "\Sound\Error.wav")
                    StatusSN(txtSerial.Text, "", False)
                    txtSerial.Focus()
                    txtSerial.SelectionStart = 0
                    txtSerial.SelectionLength = txtSerial.Text.Length
                    Exit Sub
                End If
            Else
                fPlaySound(Application.StartupPath + "\Sound\Error.wav")
                MsgBox("Serial Number tidak ditemukan", MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation)
                txtSerial.Focus()
                txtSerial.SelectionStart = 0
                txtSerial.SelectionLength = txtSerial.Text.Length
                Exit Sub
            End If

            ' In single-line mode the serial's KLP and KODE, joined with a dot, must equal the
            ' line's key. With snKLP "A" and snKode "01" the key is "A.01", so a serial recorded
            ' as A.02 is refused.
            If Not bCtrl_F4 Then

                'Cek kesesuaian Klp.Kode dengan Faktur Pembelian
                If Not (snKLP & "." & snKode).ToString = (GetFieldValue("STATUS_SN", "SN='" & SqlText(txtSerial.Text) & "'", "KLP", "").ToString & "." & GetFieldValue("STATUS_SN", "SN='" & SqlText(txtSerial.Text) & "'", "KODE", "").ToString).ToString Then
                    fPlaySound(Application.StartupPath + "\Sound\Error.wav")
                    StatusSN(txtSerial.Text, "", False)
                    txtSerial.Focus()
                    txtSerial.SelectionStart = 0
                    txtSerial.SelectionLength = txtSerial.Text.Length
                    Exit Sub
                End If

                ' The credit check runs only for the first accepted serial. Once
                ' BatasKreditPelanggan passes, bOtorisasiF4 stays True until the form loads or
                ' closes again. A refusal ends the method without the error sound.
                If Not bOtorisasiF4 Then
                    If Not BatasKreditPelanggan(frmPenjualan2.txtPelanggan.Text, snHarga) Then
                        Exit Sub
                    End If
                    bOtorisasiF4 = True
                End If
            End If

            If bCtrl_F4 Then

                'Ctrl + F4 - Serial Number hanya ada di status sn

                'Lanjutkan proses penjualan dimana barang yang dicari dari Status_SN (barang selalu ada dan INPOSnya)
                Dim dsData As New DataSet
                ' Overwrites the shared snKLP, snKode and snGD with the serial's own values and
                ' prices it at MBARANG.HJUAL. The later inserts, the STATUS_SN update and
                ' FormClosing all use these values.
                dsData = GetDataSet("STATUS_SN", "SELECT * FROM STATUS_SN WHERE SN='" & SqlText(txtSerial.Text) & "'")
                If dsData.Tables("STATUS_SN").Rows.Count > 0 Then
                    snKLP = dsData.Tables("STATUS_SN").Rows(0)("KLP").ToString
                    snKode = dsData.Tables("STATUS_SN").Rows(0)("KODE").ToString
                    snGD = dsData.Tables("STATUS_SN").Rows(0)("GD").ToString
                    snHarga = CDbl(GetFieldValue("MBARANG", "KLP='" & snKLP & "' AND KODE='" & snKode & "'", "HJUAL", ""))
                End If

                If Not bOtorisasiF4 Then
                    If Not BatasKreditPelanggan(frmPenjualan2.txtPelanggan.Text, snHarga) Then
                        Exit Sub
                    End If
                    bOtorisasiF4 = True
                End If

                ' A line is created only if none exists for this invoice, item and warehouse. It
                ' starts at QTY 0 and TOTAL 0 with TRACKING=1 so FormClosing later recounts it.
                ' The price uses the invariant culture so its decimal separator is a point.
                If Not bValidFieldValue("TJUALB", "NO_FAKTUR='" & SqlText(frmPenjualan2.txtFaktur.Text) & "' AND KLP='" & snKLP & "' AND KODE='" & snKode & "' AND GD='" & snGD & "' ") Then
                    sSQL = "INSERT INTO TJUALB(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC,NILAI_DISC,HARGA,TOTAL,INPOS)"
                    sSQL = sSQL & "VALUES ('" & snNota & "','" & snKLP & "','" & snKode & "',1,'" & SqlText(GetFieldValue("MBARANG", "KLP='" & snKLP & "' AND KODE='" & snKode & "'", "NAMA", "").ToString) & "','" & snGD & "',"
                    sSQL = sSQL & "0,'" & SqlText(GetFieldValue("MBARANG", "KLP='" & snKLP & "' AND KODE='" & snKode & "'", "SATUAN", "").ToString) & "',0,0," & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",0,'" & GetINPOS(snKLP & "." & snKode) & "')"

                    ExecuteSQL(sSQL)
                    ' The parent grid is reloaded to show the new line. The line's RECNUM is then
                    ' read back into txtRecnumBarang, which InsertTableSN writes as RECNUM_BARANG.
                    frmPenjualan2.RefreshGrid(frmPenjualan2.txtFaktur.Text, "")
                End If
                'Didapatkan recnum barang disini
                'Disimpan di form ini (Detile Barang)
                txtRecnumBarang.Text = GetFieldValue("TJUALB", "NO_FAKTUR='" & SqlText(frmPenjualan2.txtFaktur.Text) & "' AND KLP='" & snKLP & "' AND KODE='" & snKode & "' AND GD='" & snGD & "' ", "RECNUM", "").ToString
            End If

            ' A new connection and transaction are opened for each serial. bValidTransaction is
            ' the flag that InsertTableSN and the update below clear on failure, and it decides
            ' commit or rollback.
            CON = New MySqlConnection(CONNECTION_STRING)
            CON.Open()
            Dim loTrans As MySqlTransaction
            loTrans = CON.BeginTransaction()

            bValidTransaction = True

            Dim sINPOS As String

            sINPOS = GetINPOS(txtSerial.Text)

            'Menambahkan data IMEI di TJualC dan IMEITemp
            If InsertTableSN(sINPOS) Then
                'Update serial number keluar
                Try
                    ' Runs only when InsertTableSN returned True. It marks the serial 'K', copies
                    ' the invoice number, reference, date, customer and warehouse name from
                    ' frmPenjualan2, and clears GD2/NGD2.
                    sSQL = "UPDATE STATUS_SN SET MK='K',INPOS='" & SqlText(sINPOS) & "',JFORM='C',NFORM='Penjualan',BUKTI='" & snNota & "',REF='" & SqlText(frmPenjualan2.txtRef.Text) & "',"
                    sSQL = sSQL & "TGL='" & frmPenjualan2.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & SqlText(frmPenjualan2.txtPelanggan.Text) & "',NRELASI='" & SqlText(frmPenjualan2.txtNamaPelanggan.Text) & "',GD='" & snGD & "',NGD='" & SqlText(GetFieldValue("MGUDANG", "KODE='" & snGD & "'", "NAMA", "").ToString) & "',"
                    sSQL = sSQL & "GD2='',NGD2='',HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",KET='" & SqlText(frmPenjualan2.txtKet.Text) & "' WHERE SN='" & SqlText(txtSerial.Text) & "'"

                    If Not bExecuteSQL(sSQL, True, False) Then
                        bValidTransaction = False
                    End If
                Catch ex As Exception
                    bValidTransaction = False
                End Try
            End If

            ' On success the grid reloads and the box is cleared for the next scan. On failure the
            ' serial stays in the box.
            If bValidTransaction Then
                loTrans.Commit()
                RefreshGrid(False)
                txtSerial.Text = ""
                txtSerial.Focus()
            Else
                loTrans.Rollback()
            End If

            CON.Close()
        Catch ex As Exception
            If CON IsNot Nothing Then CON.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Enter submits through cmdOK, so the SERVICE check runs before InputSNJual.
    ''' </summary>
    Private Sub txtSerial_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSerial.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmdOK.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Writes the TJUALC detail row and the matching IMEITEMP row that RefreshGrid lists. A failed
    ''' statement only clears bValidTransaction, and the function still returns True. False comes
    ''' only from an exception.
    ''' </summary>
    Private Function InsertTableSN(sINPOS As String) As Boolean

        Try
            Dim sNOFAKTUR As String = "NO_FAKTUR"

            'Masukkan detil barang
            sSQL = "INSERT INTO TJUALC(RECNUM_BARANG," & sNOFAKTUR & ",KLP,KODE,SN,DOE,INPOS,HPP_SN) " & vbCrLf

            ' IIf evaluates both CInt conversions in either mode, so txtRecnumBarang and
            ' frmPenjualan2.txtRecnum must both hold integers or the Catch path runs. The dialog's
            ' recnum is used in bCtrl_F4 mode and the parent's otherwise.
            sSQL = sSQL & "VALUES (" & IIf(bCtrl_F4, CInt(txtRecnumBarang.Text), CInt(frmPenjualan2.txtRecnum.Text)) & ",'" & SqlText(frmPenjualan2.txtFaktur.Text) & "','" & snKLP & "','" & snKode & "','" & SqlText(txtSerial.Text) & "','" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "','" & SqlText(sINPOS) & "',0) " & vbCrLf

            If Not bExecuteSQL(sSQL, True, False) Then
                bValidTransaction = False
            End If

            'Masukkan no imei di tabel IMEITemp sebagai IMEI yang akan divalidasi secara berkala
            sSQL = "INSERT INTO IMEITEMP(RECNUM_BARANG," & sNOFAKTUR & ",KLP,KODE,SN,DOE,INPOS,HPP_SN,GD) " & vbCrLf
            ' The IMEITEMP row mirrors the TJUALC row with an empty GD. FormClosing deletes all
            ' such rows for the invoice.
            sSQL = sSQL & "VALUES (" & IIf(bCtrl_F4, CInt(txtRecnumBarang.Text), CInt(frmPenjualan2.txtRecnum.Text)) & ",'" & SqlText(frmPenjualan2.txtFaktur.Text) & "','" & snKLP & "','" & snKode & "','" & SqlText(txtSerial.Text) & "','" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "','" & SqlText(sINPOS) & "',0,'') " & vbCrLf
            If Not bExecuteSQL(sSQL, True, False) Then
                bValidTransaction = False
            End If
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            bValidTransaction = False
            Return False
        End Try
    End Function

    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click
        DeleteSN()
    End Sub

    ''' <summary>
    ''' Rereads the serial's INPOS from TJUALC and asks the user to confirm. Deletion proceeds only
    ''' while STATUS_SN still holds that same INPOS, and a mismatch is refused through StatusSN.
    ''' </summary>
    Private Sub DeleteSN()
        Try
            Dim sNOFAKTUR As String = "NO_FAKTUR"

            txtInpos.Text = CStr(GetFieldValue("TJUALC", sNOFAKTUR & "='" & snNota & "' AND SN='" & SqlText(txtSerial.Text) & "'", "INPOS", ""))

            ' When the serial has no STATUS_SN row, UpdateStatusAkhirSN is called before the INPOS
            ' comparison.
            If Not bValidFieldValue("STATUS_SN", "SN='" & SqlText(txtSerial.Text) & "'") Then
                UpdateStatusAkhirSN(txtSerial.Text)
            End If

            If MsgBox("Apakah anda ingin menghapus Serial Number ini?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then
                Exit Sub
            End If

            Dim sINPOSSN As String
            sINPOSSN = GetFieldValue("STATUS_SN", "SN='" & SqlText(txtSerial.Text) & "'", "INPOS", "").ToString

            If Not txtInpos.Text = sINPOSSN Then
                StatusSN(txtSerial.Text, "", False)
                txtSerial.Focus()
                txtSerial.SelectionStart = 0
                txtSerial.SelectionLength = txtSerial.Text.Length
                Exit Sub
            End If

            CON = New MySqlConnection(CONNECTION_STRING)
            CON.Open()
            Dim loTrans As MySqlTransaction
            loTrans = CON.BeginTransaction()

            bValidTransaction = True

            'Hapus SN di TJualC dan IMEITemp
            sSQL = "DELETE FROM TJUALC WHERE " & sNOFAKTUR & "='" & snNota & "' AND SN='" & SqlText(txtSerial.Text) & "'"
            If Not bExecuteSQL(sSQL, True, False) Then
                bValidTransaction = False
            End If

            sSQL = "DELETE FROM IMEITEMP WHERE " & sNOFAKTUR & "='" & snNota & "' AND SN='" & SqlText(txtSerial.Text) & "'"
            If Not bExecuteSQL(sSQL, True, False) Then
                bValidTransaction = False
            End If

            Dim MK As String
            MK = "M"
            ' Runs after both deletions and before the commit decision.
            UpdateStatusAkhirSN(txtSerial.Text)

            If bValidTransaction Then
                loTrans.Commit()
                RefreshGrid(False)
                txtSerial.Text = ""
                txtSerial.Focus()
            Else
                loTrans.Rollback()
            End If

            CON.Close()

        Catch ex As Exception
            If CON IsNot Nothing Then CON.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Delete copies the focused row's SN and INPOS and runs the cmdDelete path, then returns focus
    ''' to the grid. An empty grid is ignored.
    ''' </summary>
    Private Sub GridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles GridView1.KeyDown
        If e.KeyCode = Keys.Delete Then
            If GridView1.RowCount > 0 Then
                txtSerial.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "SN").ToString
                txtInpos.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "INPOS").ToString

                cmdDelete.PerformClick()

                GridView1.Focus()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Lists STATUS_SN serials with MK 'M', limited in single-line mode to the line's warehouse,
    ''' KLP and KODE. The chosen SN lands selected in txtSerial, ready for Enter. Exceptions are
    ''' ignored.
    ''' </summary>
    Private Sub cmdPrompt_Click(sender As Object, e As EventArgs) Handles cmdPrompt.Click
        Try

            sSQL = "SELECT SN,BUKTI AS NO_FAKTUR,DATE_FORMAT(TGL,'%d/%m/%Y'),GD,HARGA,NRELASI FROM STATUS_SN WHERE MK='M' " & IIf(Not bCtrl_F4, "AND GD='" & snGD & "' AND KLP='" & snKLP & "' AND KODE='" & snKode & "'", "") & "" & vbCrLf

            If ShowPrompt("Prompt Serial Number", sSQL, "STATUS_SN", New String() {"Serial Numbers", "No. Faktur", "Tanggal", "Gudang", "Harga", "Pelanggan/Supplier"}, True, New String() {"SN"}, New Integer() {200, 150, 100, 80, 100, 200}, New Boolean() {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSerial.Text = sValues(0)
            End If

            txtSerial.Focus()
            txtSerial.SelectionStart = 0
            txtSerial.SelectionLength = txtSerial.Text.Length

        Catch ex As Exception
        End Try

    End Sub
End Class
