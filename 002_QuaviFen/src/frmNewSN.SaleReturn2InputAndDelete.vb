' Handles adding and removing serial numbers for a sale-return-2 document on frmNewSN.
' InputSNReturJual2 checks a scanned serial against STATUS_SN using its last JFORM, its MK flag
' and its KLP.KODE item. Inside a MySQL transaction it then stores the item through InsertTableSN
' and inserts or updates the STATUS_SN row as an incoming 'M' entry with JFORM '4A'. DeleteSN maps
' sn_Form to a permission code and checks delete rights, archives the STATUS_SN row into
' DELETE_SN, deletes the detail rows, then calls UpdateStatusAkhirSN. Both methods share the
' form-level CON, sSQL and bValidTransaction fields, and the grid's Delete key and cmdDelete both
' lead into DeleteSN.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient

Partial Public Class frmNewSN
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Escapes a value for use inside single quotes in the concatenated MySQL statements, turning
    ''' Nothing into an empty string first; the text-box values spliced into SQL in this file all
    ''' pass through it.
    ''' </summary>
    Private Shared Function SqlStr(ByVal sValue As String) As String
        Return MySqlHelper.EscapeString(If(sValue, ""))
    End Function


    Private Sub InputSNReturJual2()
        Try
            ' bAddSn records that the user agreed to create a serial missing from STATUS_SN; it
            ' later skips the item-match check, because there is no stored KLP and KODE to compare
            ' against.
            Dim bAddSn As Boolean = False

            If Not bValidFieldValue("STATUS_SN", "SN='" & SqlStr(txtSerial.Text) & "'") Then
                fPlaySound(Application.StartupPath & "\Sound\Error.wav")
                ' The prompt says the serial was not found and asks whether to add it as incoming
                ' stock. Answering No selects the text so the next scan replaces it.
                If MsgBox("Serial Number tidak ditemukan." & vbCrLf _
                          & "Apakah Serial Number ingin ditambahkan dan menjadi stock masuk?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.No Then
                    txtSerial.Focus()
                    txtSerial.SelectionStart = 0
                    txtSerial.SelectionLength = txtSerial.Text.Length
                    Exit Sub

                Else
                    bAddSn = True
                End If

            Else
                ' For an existing serial, its last JFORM decides whether it may be returned. Codes
                ' in the first Case pass unchecked. Codes in the second pass only when MK is not
                ' 'M': JFORM '9' with MK 'M' is rejected, while JFORM 'C' with MK 'M' is accepted.
                ' Any other code is rejected.
                Select Case GetFieldValue("STATUS_SN", "SN='" & SqlStr(txtSerial.Text) & "'", "JFORM", "").ToString

                    Case "C", "E", "G", "H", "L", "S5B", "L2", "K1"
                    Case "9", "L1", "N2"

                        If GetFieldValue("STATUS_SN", "SN='" & SqlStr(txtSerial.Text) & "'", "MK", "").ToString = "M" Then
                            fPlaySound(Application.StartupPath & "\Sound\Error.wav")
                            StatusSN(txtSerial.Text, "", False)
                            txtSerial.Focus()
                            txtSerial.SelectionStart = 0
                            txtSerial.SelectionLength = txtSerial.Text.Length
                            Exit Sub
                        End If

                    Case Else
                        fPlaySound(Application.StartupPath & "\Sound\Error.wav")
                        StatusSN(txtSerial.Text, "", False)
                        txtSerial.Focus()
                        txtSerial.SelectionStart = 0
                        txtSerial.SelectionLength = txtSerial.Text.Length
                        Exit Sub
                End Select
            End If

            If Not bAddSn Then
                ' A known serial must belong to the item being returned. With snKLP 'A' and snKode
                ' 'X1', STATUS_SN must hold KLP 'A' and KODE 'X1', because both sides are joined
                ' into 'A.X1' and compared as one string.
                If (snKLP & "." & snKode).ToString <> (GetFieldValue("STATUS_SN", "SN='" & SqlStr(txtSerial.Text) & "'", "KLP", "").ToString _
                            & "." & GetFieldValue("STATUS_SN", "SN='" & SqlStr(txtSerial.Text) & "'", "KODE", "").ToString).ToString Then
                    fPlaySound(Application.StartupPath & "\Sound\Error.wav")
                    StatusSN(txtSerial.Text, "", False)
                    txtSerial.Focus()
                    txtSerial.SelectionStart = 0
                    txtSerial.SelectionLength = txtSerial.Text.Length
                    Exit Sub
                End If
            End If


            ' Opens a new connection into the shared CON and begins a transaction.
            ' bValidTransaction starts True, any failed statement sets it False, and its final
            ' value chooses between commit and rollback below.
            CON = New MySqlConnection(ModulGlobal.CONNECTION_STRING)
            CON.Open()

            Dim MySQLTrans As MySqlTransaction
            MySQLTrans = CON.BeginTransaction

            bValidTransaction = True

            ' The INPOS from GetINPOS is written to both the item row and STATUS_SN. DeleteSN
            ' later compares these two values to decide whether a delete is allowed.
            Dim sInpos As String = GetINPOS(txtSerial.Text)
            Dim iHarga As Double = 0

            ' STATUS_SN is written only after InsertTableSN returns True.
            If InsertTableSN(sInpos, iHarga) Then

                Try

                    ' Existence is checked again here instead of reading bAddSn. A new serial gets
                    ' a full INSERT with HARGA 0 and SERVICE 'N'. An existing row is overwritten
                    ' in place with this return's document, customer, warehouse and iHarga, and
                    ' GD2 and NGD2 are cleared.
                    If Not bValidFieldValue("STATUS_SN", "SN='" & SqlStr(txtSerial.Text) & "'") Then
                        sSQL = "INSERT INTO STATUS_SN(SN,KLP,KODE,MK,INPOS,JFORM,NFORM,BUKTI,REF,TGL,RELASI,NRELASI,GD,NGD,GD2,NGD2,HARGA,KET,SERVICE,KERUSAKAN)"
                        sSQL &= "VALUES ('" & SqlStr(txtSerial.Text) & "','" & SqlStr(snKLP) & "','" & SqlStr(snKode) & "','M','" & SqlStr(sInpos) & "','4A','Retur Penjualan 2','" & SqlStr(txtNoFaktur.Text) & "',"
                        ' Dates are formatted as yyyy/MM/dd HH:mm:ss, which MySQL accepts as a
                        ' DATETIME literal.
                        sSQL &= "'" & SqlStr(frmReturPenjualan2.txtRef.Text) & "','" & frmReturPenjualan2.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',"
                        ' NGD is read from MGUDANG using the warehouse code snGD, so the stored
                        ' name comes from the warehouse master.
                        sSQL &= "'" & SqlStr(frmReturPenjualan2.txtPelanggan.Text) & "','" & SqlStr(frmReturPenjualan2.txtNamaPelanggan.Text) & "','" & SqlStr(snGD) & "','" & SqlStr(GetFieldValue("MGUDANG", "KODE='" & SqlStr(snGD) & "'", "NAMA", "").ToString) & "',"
                        sSQL &= "'','',0,'" & SqlStr(frmReturPenjualan2.txtKet.Text) & "','N','" & SqlStr(MemoEdit5.Text) & "')"

                        If Not bExecuteSQL(sSQL, True, False) Then bValidTransaction = False

                    Else
                        sSQL = "UPDATE STATUS_SN SET MK='M',INPOS='" & SqlStr(sInpos) & "',JFORM='4A',NFORM='Retur Penjualan 2',BUKTI='" & SqlStr(txtNoFaktur.Text) & "',REF='" & SqlStr(frmReturPenjualan2.txtRef.Text) & "',"
                        sSQL &= "TGL='" & frmReturPenjualan2.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & SqlStr(frmReturPenjualan2.txtPelanggan.Text) & "',NRELASI='" & SqlStr(frmReturPenjualan2.txtNamaPelanggan.Text) & "',GD='" & SqlStr(snGD) & "',NGD='" & SqlStr(GetFieldValue("MGUDANG", "KODE='" & SqlStr(snGD) & "'", "NAMA", "").ToString) & "',"
                        sSQL &= "GD2='',NGD2='',HARGA=" & iHarga & ",KET='" & SqlStr(frmReturPenjualan2.txtKet.Text) & "',KERUSAKAN='" & SqlStr(MemoEdit5.Text) & "' WHERE SN='" & SqlStr(txtSerial.Text) & "'"
                        If Not bExecuteSQL(sSQL, True, False) Then bValidTransaction = False

                    End If
                Catch ex As Exception
                    bValidTransaction = False
                End Try

            End If

            ' After a commit the grid is reloaded and the serial box is cleared for the next scan.
            ' After a rollback the text stays so the user can try again.
            If bValidTransaction Then
                MySQLTrans.Commit()

                RefreshGrid(False)


                txtSerial.Text = ""
                txtSerial.Focus()


            Else
                MySQLTrans.Rollback()
            End If
            CON.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DeleteSN()
        Try

            Dim sFormCode As String = ""
            ' Maps the detail table in sn_Form to the code that cekPermission checks: TJUALC gives
            ' 'T5' and TRETURJUAL2C gives 'RS5'. Forms not listed here leave sFormCode empty.
            Select Case sn_Form
                Case sForm.TADJUSTMENTSTOCKC
                    sFormCode = "T20"

                Case sForm.TBELIC
                    sFormCode = "T3"

                Case sForm.TGANTIRETURC
                    sFormCode = "T22"

                Case sForm.TJUALC
                    sFormCode = "T5"

                Case sForm.TPERSEDIAANAWALC
                    sFormCode = "T1"

                Case sForm.TREFUNDBELIC
                    sFormCode = "T9"

                Case sForm.TREFUNDJUALC
                    sFormCode = "T10"

                Case sForm.TRETURBELIC
                    sFormCode = "T7"

                Case sForm.TRETURJUALC
                    sFormCode = "T8"

                Case sForm.TTERIMARETURC
                    sFormCode = "T21"

                Case sForm.TTRANSFERGUDANGC
                    sFormCode = "T2"

                Case sForm.TRETURBELI2C
                    sFormCode = "RS1"


                Case sForm.TRETURJUAL2C
                    sFormCode = "RS5"


            End Select

            If Not cekPermission(iLevelUser, sFormCode, eTipeProses.Delete, "") Then Exit Sub

            ' Transfer and refund tables hold their document number in NO_NOTA, while every other
            ' table uses NO_FAKTUR.
            Dim sFakturPenjualan As String = "NO_FAKTUR"
            Select Case sn_Form
                Case sForm.TTRANSFERGUDANGC, sForm.TREFUNDBELIC, sForm.TREFUNDJUALC
                    sFakturPenjualan = "NO_NOTA"
            End Select

            ' When this document has no saved detail row for the serial, the entry is treated as
            ' unsaved. Its IMEITEMP row is removed without asking for confirmation, and the method
            ' ends.
            If Not bValidFieldValue(sn_Form.ToString, sFakturPenjualan & "='" & SqlStr(txtNoFaktur.Text) & "' AND SN='" & SqlStr(txtSerial.Text) & "'") Then

                sSQL = "DELETE FROM IMEITEMP WHERE NO_FAKTUR='" & SqlStr(txtNoFaktur.Text) & "' AND SN='" & SqlStr(txtSerial.Text) & "' AND INPOS='" & SqlStr(txtInpos.Text) & "'"
                ExecuteSQL(sSQL)
                RefreshGrid(False)
                Exit Sub

            Else
                ' For a saved row, txtInpos takes the highest INPOS recorded for this document and
                ' serial. If the serial is missing from STATUS_SN, UpdateStatusAkhirSN runs first,
                ' so the INPOS comparison below has a row to read.
                txtInpos.Text = GetFieldValue(sn_Form.ToString, sFakturPenjualan & "='" & SqlStr(txtNoFaktur.Text) & "' AND SN='" & SqlStr(txtSerial.Text) & "'", "MAX(INPOS)", "")
                If Not bValidFieldValue("STATUS_SN", "SN='" & SqlStr(txtSerial.Text) & "'") Then
                    UpdateStatusAkhirSN(txtSerial.Text)
                End If
            End If

            If MsgBox("Apakah anda ingin menghapus Serial Number ini?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Nothing) = MsgBoxResult.No Then Exit Sub

            Dim sInpos As String = GetFieldValue("STATUS_SN", "SN='" & SqlStr(txtSerial.Text) & "'", "INPOS", "").ToString
            ' A delete is allowed only when STATUS_SN's INPOS equals this document's INPOS. If a
            ' later movement has changed it, the delete is refused and the serial is shown through
            ' StatusSN.
            If txtInpos.Text <> sInpos Then
                StatusSN(txtSerial.Text, "", False)
                txtSerial.Focus()
                txtSerial.SelectionStart = 0
                txtSerial.SelectionLength = txtSerial.Text.Length
                Exit Sub
            End If

            CON = New MySqlConnection(CONNECTION_STRING)
            CON.Open()

            Dim MySQLTrans As MySqlTransaction
            MySQLTrans = CON.BeginTransaction

            bValidTransaction = True

            ' Before anything is deleted, the current STATUS_SN row is copied into DELETE_SN
            ' together with the user name, the deletion time and sRecnuMBARANG, as part of the
            ' same transaction.
            sSQL = "INSERT INTO DELETE_SN(USER_NAME,TGL_DELETE,RECNUM_BARANG,SN,KLP,KODE,MK,INPOS,JFORM,NFORM,BUKTI,REF,TGL,RELASI,NRELASI,GD,NGD,GD2,NGD2,HARGA,KET,SERVICE) " & vbCrLf
            sSQL &= "SELECT '" & SqlStr(sUserName) & "' AS USER_NAME,'" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "' AS TGL_DELETE,'" & SqlStr(sRecnuMBARANG) & "',A.SN,A.KLP,A.KODE,A.MK,A.INPOS,A.JFORM,A.NFORM,A.BUKTI,A.REF,A.TGL,A.RELASI,A.NRELASI,A.GD,A.NGD,A.GD2,A.NGD2,A.HARGA,A.KET,A.SERVICE FROM STATUS_SN A WHERE A.SN='" & SqlStr(txtSerial.Text) & "'"
            If Not bExecuteSQL(sSQL, True, False) Then bValidTransaction = False

            ' The rows deleted from the sn_Form table and from IMEITEMP are matched on document,
            ' serial and INPOS. Other movements of the same serial therefore stay.
            sSQL = "DELETE FROM " & sn_Form.ToString & " WHERE " & sFakturPenjualan & "='" & SqlStr(txtNoFaktur.Text) & "' AND SN='" & SqlStr(txtSerial.Text) & "' AND INPOS='" & SqlStr(txtInpos.Text) & "'"
            If Not bExecuteSQL(sSQL, True, False) Then bValidTransaction = False

            sSQL = "DELETE FROM IMEITEMP WHERE NO_FAKTUR='" & SqlStr(txtNoFaktur.Text) & "' AND SN='" & SqlStr(txtSerial.Text) & "' AND INPOS='" & SqlStr(txtInpos.Text) & "'"
            If Not bExecuteSQL(sSQL, True, False) Then bValidTransaction = False

            ' Taking a serial off a purchase-return-2 document marks the matching sale-return-2
            ' row as not sent to the supplier and clears its NO_KIRIM.
            If sn_Form = sForm.TRETURBELI2C Then
                sSQL = "UPDATE TRETURJUAL2C SET KIRIM_SUPPLIER='N',NO_KIRIM='' WHERE NO_KIRIM='" & SqlStr(txtNoFaktur.Text) & "' AND SN='" & SqlStr(txtSerial.Text) & "'"
                If Not bExecuteSQL(sSQL, True, False) Then bValidTransaction = False
            End If


            Dim sStatus As String = "K"

            Select Case sn_Form
                Case sForm.TJUALC, sForm.TRETURBELIC, sForm.TTRANSFERGUDANGC
                    sStatus = "M"
                Case sForm.TADJUSTMENTSTOCKC
                    Dim sMK As String = GetFieldValue("TADJUSTMENTSTOCKB", "RECNUM='" & SqlStr(sRecnuMBARANG) & "'", "MK", "").ToString
                    If sMK.ToUpper = "KELUAR" Then
                        sStatus = "M"
                    End If
                Case sForm.TTUKARTAMBAHC
                    If eTukarTambah = enumTukarTambah.Keluar Then sStatus = "M"
                Case sForm.TRETURJUALC
                Case sForm.TPENGAJUANREFUNDBELIC
                Case sForm.TPENGAJUANREFUNDJUALC
            End Select

            If bValidTransaction Then

                MySQLTrans.Commit()

                RefreshGrid(False)

            Else
                MySQLTrans.Rollback()

            End If
            CON.Close()

            ' UpdateStatusAkhirSN runs after the connection is closed, on both the commit and the
            ' rollback path. The inputs are then cleared for the next serial.
            UpdateStatusAkhirSN(txtSerial.Text)

            txtSerial.Text = ""
            MemoEdit5.Text = ""
            txtSerial.Focus()


        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtCariSN_EditValueChanged(sender As Object, e As EventArgs) Handles txtCariSN.EditValueChanged

    End Sub

    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click
        DeleteSN()
    End Sub

    ''' <summary>
    ''' Pressing Delete on the grid loads the focused row's SN and INPOS into the inputs and takes
    ''' the same path as the delete button. Focus is then returned to the grid, because DeleteSN may
    ''' have moved it to txtSerial.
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

End Class
