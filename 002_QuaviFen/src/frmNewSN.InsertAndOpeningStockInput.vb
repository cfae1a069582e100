' Saves one scanned serial number into the table that belongs to the active transaction form and,
' for opening stock, also records the serial's status row. InputSNPersediaanAwal rejects
' duplicates, then opens a connection and transaction held in the shared CON. It calls
' InsertTableSN, inserts or updates STATUS_SN, and commits or rolls back according to
' bValidTransaction. InsertTableSN picks the table and columns from sn_Form and reads form-level
' values (snKLP, snKode, snGD, snHarga, RANDOM_ID, sRecnuMBARANG) that are set elsewhere on the
' form. Text-box values go through SqlText before being joined into SQL text in the shared sSQL.
Imports DevExpress.XtraEditors
Imports BELREVEX.CELLULAR
Imports QuaviFen.ModuleProject
Imports MySql.Data.MySqlClient

Partial Public Class frmNewSN
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Turns Nothing into an empty string so the concatenation never fails on a null. Otherwise it
    ''' uses MySqlHelper.EscapeString so the value can sit inside a single-quoted literal; for
    ''' example O'Brien becomes O\'Brien.
    ''' </summary>
    Private Shared Function SqlText(value As String) As String
        If value Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(value)
    End Function

    ''' <summary>
    ''' The return value only reports whether an exception occurred. A failed bExecuteSQL leaves the
    ''' result True and clears bValidTransaction instead, so callers must check both. A non-numeric
    ''' record-number text makes CInt or CType throw, and the Catch then shows the message, clears
    ''' the flag and returns False.
    ''' </summary>
    Private Function InsertTableSN(sINPOS As String, Optional HARGA_HPP As Double = 0) As Boolean
        Try
            ' The warehouse transfer, receive and send tables and the refund tables store the
            ' document number as NO_NOTA. All other tables use NO_FAKTUR. The IMEITEMP inserts
            ' always name NO_FAKTUR directly.
            Dim sFieldNo As String = "NO_FAKTUR"
            Select Case sn_Form
                Case sForm.TTRANSFERGUDANGC, sForm.TTERIMAGUDANGC, sForm.TKIRIMGUDANGC, sForm.TREFUNDBELIC, sForm.TREFUNDJUALC
                    sFieldNo = "NO_NOTA"
            End Select

            ' sn_Form.ToString yields the enum member's name, which is used directly as the table
            ' name. For example, TBELIC produces "INSERT INTO TBELIC".
            Select Case sn_Form
                ' A sale writes only a staging row in IMEITEMP with FLAG '1'. It uses ExecuteSQL,
                ' whose result is not checked here, so it never changes bValidTransaction.
                Case sForm.TJUALC
                    sSQL = "INSERT INTO IMEITEMP(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,GD,RANDOM_ID,FLAG) " & vbCrLf
                    sSQL = sSQL & "VALUES (" & CInt(sRecnuMBARANG) & ",'" & SqlText(txtNoFaktur.Text) & "','" & snKLP & "','" & snKode & "','" & SqlText(txtSerial.Text) & "','" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "','" & sINPOS & "',0,'" & snGD & "','" & RANDOM_ID & "','1') " & vbCrLf
                    ExecuteSQL(sSQL)
                Case sForm.TTUKARTAMBAHC
                    ' Outgoing trade-in goods are staged in IMEITEMP the same way as a sale.
                    ' Incoming goods get a row in the TTUKARTAMBAHC table itself.
                    If eTukarTambah = enumTukarTambah.Keluar Then
                        sSQL = "INSERT INTO IMEITEMP(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,GD,RANDOM_ID,FLAG) " & vbCrLf
                        sSQL = sSQL & "VALUES (" & CInt(sRecnuMBARANG) & ",'" & SqlText(txtNoFaktur.Text) & "','" & snKLP & "','" & snKode & "','" & SqlText(txtSerial.Text) & "','" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "','" & sINPOS & "',0,'" & snGD & "','" & RANDOM_ID & "','1') " & vbCrLf
                        ExecuteSQL(sSQL)
                    Else
                        sSQL = "INSERT INTO " & sn_Form.ToString & "(RECNUM_BARANG," & sFieldNo & ",KLP,KODE,SN,DOE,INPOS) " & vbCrLf
                        sSQL = sSQL & "VALUES (" & CInt(sRecnuMBARANG) & ",'" & SqlText(txtNoFaktur.Text) & "','" & snKLP & "','" & snKode & "','" & SqlText(txtSerial.Text) & "','" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "','" & sINPOS & "') " & vbCrLf
                        If Not bExecuteSQL(sSQL, True, False) Then bValidTransaction = False
                    End If
                Case sForm.TRETURBELI2C
                    sSQL = "INSERT INTO TRETURBELI2C(RECNUM_BARANG," & sFieldNo & ",KLP,KODE,SN,DOE,INPOS,KERUSAKAN,BUKTI_TERIMA,IMEI_TERIMA,HARGA_TERIMA) " & vbCrLf
                    ' IIf evaluates both arguments, so frmReturPembelian2.txtRecnum.Text is
                    ' converted even when bCtrl_F4 is True. Text that cannot be converted throws
                    ' and ends in the Catch. The damage note from MemoEdit5 goes into KERUSAKAN,
                    ' and the receipt columns start as empty strings and zero.
                    sSQL = sSQL & "VALUES (" & IIf(bCtrl_F4, CInt(sRecnuMBARANG), CInt(frmReturPembelian2.txtRecnum.Text)) & ",'" & SqlText(txtNoFaktur.Text) & "','" & snKLP & "','" & snKode & "','" & SqlText(txtSerial.Text) & "','" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "','" & sINPOS & "','" & SqlText(MemoEdit5.Text) & "','','',0) " & vbCrLf
                    If Not bExecuteSQL(sSQL, True, False) Then bValidTransaction = False
                    ' The staging row always takes its record number from frmReturPembelian2,
                    ' whatever bCtrl_F4 is. It carries the same damage note.
                    sSQL = "INSERT INTO IMEITEMP(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,GD,RANDOM_ID,KERUSAKAN) " & vbCrLf
                    sSQL = sSQL & "VALUES (" & CInt(frmReturPembelian2.txtRecnum.Text) & ",'" & SqlText(txtNoFaktur.Text) & "','" & snKLP & "','" & snKode & "','" & SqlText(txtSerial.Text) & "','" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "','" & sINPOS & "',0,'','" & RANDOM_ID & "','" & SqlText(MemoEdit5.Text) & "') " & vbCrLf
                    If Not bExecuteSQL(sSQL, True, False) Then bValidTransaction = False

                Case sForm.TRETURJUAL2C
                    sSQL = "INSERT INTO TRETURJUAL2C(RECNUM_BARANG," & sFieldNo & ",KLP,KODE,SN,DOE,INPOS,HPP_SN,HARGA_SN,KERUSAKAN,BUKTI_GANTI,IMEI_GANTI,HARGA_GANTI,KIRIM_SUPPLIER,NO_KIRIM) " & vbCrLf
                    ' snHarga is formatted with the invariant culture, so the decimal separator is
                    ' always a dot, for example 1500.5 becomes '1500.5'. The replacement columns
                    ' start empty or zero, and KIRIM_SUPPLIER starts as 'N'.
                    sSQL = sSQL & "VALUES (" & CInt(frmReturPenjualan2.txtRecnum.Text) & ",'" & SqlText(txtNoFaktur.Text) & "','" & snKLP & "','" & snKode & "','" & SqlText(txtSerial.Text) & "','" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "','" & sINPOS & "','" & HARGA_HPP & "','" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & "','" & SqlText(MemoEdit5.Text) & "','','',0,'N','') " & vbCrLf
                    If Not bExecuteSQL(sSQL, True, False) Then bValidTransaction = False
                ' Only IMEITEMP is written here, so the NO_NOTA choice made above has no effect
                ' for this form.
                Case sForm.TTRANSFERGUDANGC
                    sSQL = "INSERT INTO IMEITEMP(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,GD,RANDOM_ID,FLAG) " & vbCrLf
                    sSQL = sSQL & "VALUES (" & CInt(sRecnuMBARANG) & ",'" & SqlText(txtNoFaktur.Text) & "','" & snKLP & "','" & snKode & "','" & SqlText(txtSerial.Text) & "','" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "','" & sINPOS & "',0,'" & snGD & "','" & RANDOM_ID & "','1') " & vbCrLf
                    ExecuteSQL(sSQL)
                Case sForm.TREFUNDBELIC, sForm.TREFUNDJUALC
                    sSQL = "INSERT INTO " & sn_Form.ToString & "(RECNUM_BARANG," & sFieldNo & ",KLP,KODE,SN,GD,DOE,INPOS) " & vbCrLf
                    ' The warehouse code is copied from the serial's current STATUS_SN row rather
                    ' than taken from snGD.
                    sSQL = sSQL & "VALUES (" & CType(sRecnuMBARANG, Integer) & ",'" & SqlText(txtNoFaktur.Text) & "','" & snKLP & "','" & snKode & "','" & SqlText(txtSerial.Text) & "','" & GetFieldValue("STATUS_SN", "SN='" & SqlText(txtSerial.Text) & "'", "GD", "").ToString & "','" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "','" & sINPOS & "') " & vbCrLf
                    If Not bExecuteSQL(sSQL, True, False) Then bValidTransaction = False
                Case sForm.TTERIMARETURC
                    sSQL = "INSERT INTO TTERIMARETURC(RECNUM_BARANG," & sFieldNo & ",KLP,KODE,SN,DOE,INPOS,GANTI_BARANG,GANTI_KLP,GANTI_KODE) " & vbCrLf
                    ' The replacement item's name, group and code come from the three Ganti text
                    ' boxes.
                    sSQL = sSQL & "VALUES (" & CInt(sRecnuMBARANG) & ",'" & SqlText(txtNoFaktur.Text) & "','" & snKLP & "','" & snKode & "','" & SqlText(txtSerial.Text) & "','" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "','" & sINPOS & "','" & SqlText(txtNamaGanti.Text) & "','" & SqlText(txtKlpGanti.Text) & "','" & SqlText(txtKodeGanti.Text) & "') " & vbCrLf
                    If Not bExecuteSQL(sSQL, True, False) Then bValidTransaction = False
                Case sForm.TGANTIRETURC
                    sSQL = "INSERT INTO TGANTIRETURC(RECNUM_BARANG," & sFieldNo & ",KLP,KODE,SN,DOE,INPOS,HPP_SN,GANTI_BARANG,GANTI_KLP,GANTI_KODE) " & vbCrLf
                    sSQL = sSQL & "VALUES (" & CInt(sRecnuMBARANG) & ",'" & SqlText(txtNoFaktur.Text) & "','" & snKLP & "','" & snKode & "','" & SqlText(txtSerial.Text) & "','" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "','" & sINPOS & "',0,'" & SqlText(txtNamaGanti.Text) & "','" & SqlText(txtKlpGanti.Text) & "','" & SqlText(txtKodeGanti.Text) & "') " & vbCrLf
                    If Not bExecuteSQL(sSQL, True, False) Then bValidTransaction = False
                Case sForm.TPERSEDIAANAWALC
                    sSQL = "INSERT INTO " & sn_Form.ToString & "(RECNUM_BARANG," & sFieldNo & ",KLP,KODE,SN,DOE,INPOS) " & vbCrLf
                    ' The record number comes from the opening-stock form rather than from
                    ' sRecnuMBARANG.
                    sSQL = sSQL & "VALUES (" & CType(frmPersediaanAwal.txtRecnum.Text, Integer) & ",'" & SqlText(txtNoFaktur.Text) & "','" & snKLP & "','" & snKode & "','" & SqlText(txtSerial.Text) & "','" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "','" & sINPOS & "') " & vbCrLf
                    If Not bExecuteSQL(sSQL, True, False) Then bValidTransaction = False
                Case sForm.TBELIC
                    sSQL = "INSERT INTO " & sn_Form.ToString & "(RECNUM_BARANG," & sFieldNo & ",KLP,KODE,SN,DOE,INPOS) " & vbCrLf
                    ' A purchase writes both the permanent TBELIC row and an IMEITEMP staging row
                    ' tagged with RANDOM_ID, using the same record number. Either insert failing
                    ' clears bValidTransaction.
                    sSQL = sSQL & "VALUES (" & CType(frmPembelian.txtRecnum.Text, Integer) & ",'" & SqlText(txtNoFaktur.Text) & "','" & snKLP & "','" & snKode & "','" & SqlText(txtSerial.Text) & "','" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "','" & sINPOS & "') " & vbCrLf
                    If Not bExecuteSQL(sSQL, True, False) Then bValidTransaction = False

                    sSQL = "INSERT INTO IMEITEMP(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,GD,RANDOM_ID) " & vbCrLf
                    sSQL = sSQL & "VALUES (" & CType(frmPembelian.txtRecnum.Text, Integer) & ",'" & SqlText(txtNoFaktur.Text) & "','" & snKLP & "','" & snKode & "','" & SqlText(txtSerial.Text) & "','" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "','" & sINPOS & "',0,'','" & RANDOM_ID & "') " & vbCrLf
                    If Not bExecuteSQL(sSQL, True, False) Then bValidTransaction = False
                Case sForm.TRETURBELIC
                    sSQL = "INSERT INTO " & sn_Form.ToString & "(RECNUM_BARANG," & sFieldNo & ",KLP,KODE,SN,DOE,INPOS,ID_FLAG) " & vbCrLf
                    ' ID_FLAG is set to '1'. The record number follows the same bCtrl_F4 choice as
                    ' the purchase-return-2 branch, while the staging row below always uses
                    ' frmReturPembelian.
                    sSQL = sSQL & "VALUES (" & IIf(bCtrl_F4, CInt(sRecnuMBARANG), CInt(frmReturPembelian.txtRecnum.Text)) & ",'" & SqlText(txtNoFaktur.Text) & "','" & snKLP & "','" & snKode & "','" & SqlText(txtSerial.Text) & "','" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "','" & sINPOS & "','1') " & vbCrLf
                    If Not bExecuteSQL(sSQL, True, False) Then bValidTransaction = False

                    sSQL = "INSERT INTO IMEITEMP(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,GD,RANDOM_ID) " & vbCrLf
                    sSQL = sSQL & "VALUES (" & CInt(frmReturPembelian.txtRecnum.Text) & ",'" & SqlText(txtNoFaktur.Text) & "','" & snKLP & "','" & snKode & "','" & SqlText(txtSerial.Text) & "','" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "','" & sINPOS & "',0,'','" & RANDOM_ID & "') " & vbCrLf
                    If Not bExecuteSQL(sSQL, True, False) Then bValidTransaction = False
                Case sForm.TRETURJUALC
                    sSQL = "INSERT INTO " & sn_Form.ToString & "(RECNUM_BARANG," & sFieldNo & ",KLP,KODE,SN,DOE,INPOS,HPP_SN,HARGA_SN,ID_FLAG) " & vbCrLf
                    ' HPP_SN takes the HARGA_HPP argument and HARGA_SN takes snHarga.
                    sSQL = sSQL & "VALUES (" & CType(frmReturPenjualan.txtRecnum.Text, Integer) & ",'" & SqlText(txtNoFaktur.Text) & "','" & snKLP & "','" & snKode & "','" & SqlText(txtSerial.Text) & "','" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "','" & sINPOS & "','" & HARGA_HPP & "','" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & "','1') " & vbCrLf
                    If Not bExecuteSQL(sSQL, True, False) Then bValidTransaction = False
                Case Else
                    ' This branch handles TKIRIMGUDANGC, TTERIMAGUDANGC and any other sForm value,
                    ' using the seven base columns in the table named after sn_Form.
                    sSQL = "INSERT INTO " & sn_Form.ToString & "(RECNUM_BARANG," & sFieldNo & ",KLP,KODE,SN,DOE,INPOS) " & vbCrLf
                    sSQL = sSQL & "VALUES (" & CType(sRecnuMBARANG, Integer) & ",'" & SqlText(txtNoFaktur.Text) & "','" & snKLP & "','" & snKode & "','" & SqlText(txtSerial.Text) & "','" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "','" & sINPOS & "') " & vbCrLf
                    If Not bExecuteSQL(sSQL, True, False) Then bValidTransaction = False
            End Select
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            bValidTransaction = False
            Return False
        End Try
    End Function

    Private Sub InputSNPersediaanAwal()
        Dim conSN As MySqlConnection = Nothing
        Dim dbTrans As MySqlTransaction = Nothing
        Try
            ' The first duplicate check looks for the same document number and serial already in
            ' TPERSEDIAANAWALC. The second looks for the serial anywhere in STATUS_SN. Both
            ' rejections run before any connection is opened, and they select the serial text so
            ' the next scan overwrites it.
            If bValidFieldValue("TPERSEDIAANAWALC", "NO_FAKTUR='" & SqlText(txtNoFaktur.Text) & "' AND SN='" & SqlText(txtSerial.Text) & "'") Then
                'ERROR SN DOBEL IMEI DITOLAK
                fPlaySound(Application.StartupPath & "\Sound\Error.wav")
                StatusSN(txtSerial.Text, "", False)
                txtSerial.Focus() : txtSerial.SelectionStart = 0 : txtSerial.SelectionLength = txtSerial.Text.Length

                Return
            End If

            If bValidFieldValue("STATUS_SN", "SN='" & SqlText(txtSerial.Text) & "'") Then
                'ERROR SN DOBEL IMEI DITOLAK
                fPlaySound(Application.StartupPath & "\Sound\Error.wav")
                StatusSN(txtSerial.Text, "", False)
                txtSerial.Focus() : txtSerial.SelectionStart = 0 : txtSerial.SelectionLength = txtSerial.Text.Length

                Return
            End If

            ' The new connection is stored in the shared CON. conSN keeps a local reference so the
            ' outer Catch can close it even if CON is changed.
            CON = New MySqlConnection(CONNECTION_STRING)
            conSN = CON
            CON.Open()
            dbTrans = CON.BeginTransaction
            ' The flag is reset to True before the inserts, and any failing step below clears it.
            bValidTransaction = True

            ' INPOS is computed once so that the serial-table row and the STATUS_SN row carry the
            ' same value.
            Dim sINPOS = GetINPOS(txtSerial.Text)

            ' When InsertTableSN returns False, the flag is already False, so the STATUS_SN step
            ' is skipped and the transaction rolls back.
            If InsertTableSN(sINPOS) Then
                Try
                    If Not bValidFieldValue("STATUS_SN", "SN='" & SqlText(txtSerial.Text) & "'") Then
                        ' TGL takes the opening-stock form's date, not Now. The warehouse name is
                        ' looked up from MGUDANG by snGD, GD2 and NGD2 stay blank, and SERVICE
                        ' starts as 'N'.
                        sSQL = "INSERT INTO STATUS_SN(SN,KLP,KODE,MK,INPOS,JFORM,NFORM,BUKTI,REF,TGL,RELASI,NRELASI,GD,NGD,GD2,NGD2,HARGA,KET,SERVICE)"
                        sSQL = sSQL & "VALUES ('" & SqlText(txtSerial.Text) & "','" & snKLP & "','" & snKode & "','M','" & sINPOS & "','1','Persediaan Barang','" & SqlText(txtNoFaktur.Text) & "',"
                        sSQL = sSQL & "'" & SqlText(frmPersediaanAwal.txtRef.Text) & "','" & frmPersediaanAwal.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',"
                        sSQL = sSQL & "'" & SqlText(frmPersediaanAwal.txtSupp.Text) & "','" & SqlText(frmPersediaanAwal.txtNamaSupp.Text) & "','" & snGD & "','" & GetFieldValue("MGUDANG", "KODE='" & snGD & "'", "NAMA", "").ToString & "',"
                        sSQL = sSQL & "'',''," & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" & SqlText(frmPersediaanAwal.txtKet.Text) & "','N')"
                        If Not bExecuteSQL(sSQL, True, False) Then bValidTransaction = False
                    Else
                        ' The update rewrites the same fields as the insert but leaves SERVICE as
                        ' it is.
                        sSQL = "UPDATE STATUS_SN SET MK='M',INPOS='" & sINPOS & "',JFORM='1',NFORM='Persediaan Barang',BUKTI='" & SqlText(txtNoFaktur.Text) & "',REF='" & SqlText(frmPersediaanAwal.txtRef.Text) & "',KLP='" & snKLP & "',KODE='" & snKode & "',"
                        sSQL = sSQL & "TGL='" & frmPersediaanAwal.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & SqlText(frmPersediaanAwal.txtSupp.Text) & "',NRELASI='" & SqlText(frmPersediaanAwal.txtNamaSupp.Text) & "',GD='" & snGD & "',NGD='" & GetFieldValue("MGUDANG", "KODE='" & snGD & "'", "NAMA", "").ToString & "',"
                        sSQL = sSQL & "GD2='',NGD2='',HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",KET='" & SqlText(frmPersediaanAwal.txtKet.Text) & "' WHERE SN='" & SqlText(txtSerial.Text) & "'"
                        If Not bExecuteSQL(sSQL, True, False) Then bValidTransaction = False
                    End If
                Catch ex As Exception
                    ' An exception in the status step only clears the flag. The transaction is
                    ' then rolled back without a message or error sound.
                    bValidTransaction = False
                End Try
            End If

            ' On commit the grid is refreshed and the serial box is cleared for the next scan. On
            ' rollback the scanned text stays in the box.
            If bValidTransaction Then
                dbTrans.Commit()

                RefreshGrid(False)

                txtSerial.Text = "" : txtSerial.Focus()
            Else
                dbTrans.Rollback()
            End If

            CON.Close()
        Catch ex As Exception
            ' dbTrans and conSN are still Nothing if the failure happened before the connection or
            ' transaction was created. BatalkanTransaksi receives them as they are, and the
            ' connection is closed only if it was created.
            BatalkanTransaksi(dbTrans, conSN)
            If conSN IsNot Nothing Then conSN.Close()
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
