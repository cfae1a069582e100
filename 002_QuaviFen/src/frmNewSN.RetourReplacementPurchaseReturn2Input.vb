' Handles one scanned serial from txtSerial for two kinds of document: replacement of returned
' sales goods, and the second purchase-return form. Each routine first checks the serial against
' STATUS_SN. On any failed check it exits early with an error sound, a message or status display,
' and the serial text selected so it can be rescanned. Once every check passes, it opens a new
' connection on CON, begins a transaction, calls InsertTableSN and, when that returns True,
' rewrites the serial's STATUS_SN row. bValidTransaction then decides between commit and rollback.
' Header values such as date, reference, partner and notes are read directly from the owning
' document form.
Imports System.Data
Imports MySql.Data.MySqlClient
Imports BELREVEX.CELLULAR

Partial Public Class frmNewSN
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Custom Function"

    ''' <summary>
    ''' Accepts txtSerial as a replacement unit on a Ganti Retur document, for the item in snKLP and
    ''' snKode and the customer shown on frmGantiRetur.
    ''' </summary>
    Private Sub InputSNGantiRetur()
        Dim oCon As MySqlConnection = Nothing
        Try
            ' Checks run in this order: the serial must exist in STATUS_SN, its MK must be 'M',
            ' and outside bCtrl_F4 mode its GD must equal snGD. Any failure exits before a
            ' connection is opened.
            If bValidFieldValue("STATUS_SN", "SN='" + MySqlHelper.EscapeString(txtSerial.Text) + "'") Then
                If GetFieldValue("STATUS_SN", "SN='" + MySqlHelper.EscapeString(txtSerial.Text) + "'", "MK", "").ToString = "M" Then
                    If Not bCtrl_F4 Then
                        If GetFieldValue("STATUS_SN", "SN='" + txtSerial.Text + "'", "GD", "").ToString <> snGD Then
                            fPlaySound(Application.StartupPath + "\Sound\Error.wav")
                            StatusSN(txtSerial.Text, "", False)
                            txtSerial.Focus()
                            txtSerial.SelectionStart = 0
                            ' Selecting the whole text lets the next scan or keystroke replace the
                            ' rejected serial. Every rejection path in these routines ends the
                            ' same way.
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
                MsgBox("Serial Number tidak ditemukan", vbExclamation)
                txtSerial.Focus()
                txtSerial.SelectionStart = 0
                txtSerial.SelectionLength = txtSerial.Text.Length
                Exit Sub
            End If

            ' The serial's own KLP.KODE must equal the item being edited. For example, a serial
            ' stored as HP.002 is refused while the form is working on HP.001.
            If (snKLP + "." + snKode).ToString <> (GetFieldValue("STATUS_SN", "SN='" + txtSerial.Text + "'", "KLP", "").ToString + "." + GetFieldValue("STATUS_SN", "SN='" + txtSerial.Text + "'", "KODE", "").ToString).ToString Then
                fPlaySound(Application.StartupPath + "\Sound\Error.wav")
                StatusSN(txtSerial.Text, "", False)
                txtSerial.Focus()
                txtSerial.SelectionStart = 0
                txtSerial.SelectionLength = txtSerial.Text.Length
                Exit Sub
            End If

            '----------POTONG STOCK SESUAI QTY RETUR
            sSQL = "SELECT A.PELANGGAN,B.KLP,B.KODE,C.SN FROM TReturJualA A " & vbCrLf
            ' Two lists are fetched for this customer and item: the serials taken back on sales
            ' returns, and the serials already handed out as replacements.
            sSQL = sSQL + "INNER JOIN TReturJualB B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
            sSQL = sSQL + "INNER JOIN TReturJualC C ON B.RECNUM=C.RECNUM_BARANG" & vbCrLf
            sSQL = sSQL + "WHERE A.PELANGGAN='" + frmGantiRetur.txtPelanggan.Text + "' " & vbCrLf
            sSQL = sSQL + "AND B.KLP='" + snKLP + "' AND B.KODE='" + snKode + "'" & vbCrLf
            Dim ds As New DataSet
            ds = GetDataSet("TReturJualA", sSQL)

            sSQL = "SELECT A.PELANGGAN,B.KLP,B.KODE,C.SN FROM TGantiReturA A " & vbCrLf
            sSQL = sSQL + "INNER JOIN TGantiReturB B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
            sSQL = sSQL + "INNER JOIN TGantiReturC C ON B.RECNUM=C.RECNUM_BARANG" & vbCrLf
            sSQL = sSQL + "WHERE A.PELANGGAN='" + frmGantiRetur.txtPelanggan.Text + "' " & vbCrLf
            sSQL = sSQL + "AND B.KLP='" + snKLP + "' AND B.KODE='" + snKode + "'" & vbCrLf

            Dim dt As New DataSet
            dt = GetDataSet("TGantiReturA", sSQL)

            ' Only the row counts are compared. With 4 returned and 3 replaced, 1 remains and the
            ' scan continues; with 3 and 3, 0 remains and the scan is refused with a message.
            ' Which particular serials were returned plays no part here.
            If ds.Tables("TReturJualA").Rows.Count - dt.Tables("TGantiReturA").Rows.Count <= 0 Then
                fPlaySound(Application.StartupPath + "\Sound\Error.wav")
                showMessage("Sisa stock untuk barang " + lblNamaBarang.Text + " sudah diganti semua", "Perhatian")
                txtSerial.Focus()
                txtSerial.SelectionStart = 0
                txtSerial.SelectionLength = txtSerial.Text.Length
                Exit Sub
            End If

            ' The new connection is stored in the shared CON and copied to oCon, so the Finally
            ' block can close it even when an exception escapes after Open.
            CON = New MySql.Data.MySqlClient.MySqlConnection(CONNECTION_STRING)
            CON.Open()
            oCon = CON
            Dim TRANS As MySqlTransaction

            TRANS = CON.BeginTransaction

            ' bValidTransaction starts True and is cleared by any statement below that fails or
            ' throws. If InsertTableSN returns False, the STATUS_SN update is skipped and the flag
            ' keeps its True value.
            bValidTransaction = True
            Dim sInpos As String = GetINPOS(txtSerial.Text)
            If InsertTableSN(sInpos, 0) Then
                Try
                    ' The serial is marked MK='K' with JFORM 'L' and NFORM 'Ganti Retur', along
                    ' with the document number, date, customer and warehouse snGD. NGD is looked
                    ' up from MGUDANG, and HARGA is snHarga written in invariant format.
                    sSQL = "UPDATE STATUS_SN SET MK='K',INPOS='" + sInpos + "',JFORM='L',NFORM='Ganti Retur',BUKTI='" + MySqlHelper.EscapeString(txtNoFaktur.Text) + "',REF='" + MySqlHelper.EscapeString(frmGantiRetur.txtRef.Text) + "',"
                    sSQL = sSQL + "TGL='" + frmGantiRetur.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") + "',RELASI='" + MySqlHelper.EscapeString(frmGantiRetur.txtPelanggan.Text) + "',NRELASI='" + MySqlHelper.EscapeString(frmGantiRetur.txtNamaPelanggan.Text) + "',GD='" + snGD + "',NGD='" + GetFieldValue("MGUDANG", "KODE='" + snGD + "'", "NAMA", "").ToString + "',"
                    sSQL = sSQL + "GD2='',NGD2='',HARGA=" + snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) + ",KET='" + MySqlHelper.EscapeString(frmGantiRetur.txtKet.Text) + "' WHERE SN='" + MySqlHelper.EscapeString(txtSerial.Text) + "'"
                    If Not bExecuteSQL(sSQL, True, False) Then
                        bValidTransaction = False
                    End If
                Catch ex As Exception
                    bValidTransaction = False
                End Try
            End If
            ' The checkbox is cleared whatever the outcome of the transaction.
            chkBedaBarang.Checked = False

            If bValidTransaction Then
                '------------------COMMIT TRANS
                TRANS.Commit()
                ' The grid reloads only after commit, so it shows the committed state. On
                ' rollback, both the grid and the typed serial are left as they were.
                RefreshGrid(False)
                txtSerial.Text = ""
                txtSerial.Focus()
            Else
                '------------------ROLLBACK TRANS
                TRANS.Rollback()
            End If

            ' This closes the connection on the normal path. The Finally block then closes it
            ' again, and closing an already closed ADO.NET connection has no effect.
            CON.Close()

        Catch ex As Exception
            ' Errors from the lookups, from Open or from Commit end up here as a message.
            MsgBox(ex.Message, vbExclamation)
        Finally
            If oCon IsNot Nothing Then oCon.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Accepts txtSerial onto a Retur Pembelian 2 document. In bCtrl_F4 mode the item, warehouse
    ''' and price are taken from the serial itself, and a document line is created when needed,
    ''' instead of using the preset snKLP, snKode and snGD.
    ''' </summary>
    Private Sub InputSNReturBeli2()
        Dim oCon As MySqlConnection = Nothing
        Try
            '--------------------------------------- VALIDASI INPUT SERIAL NUMBER
            If bValidFieldValue("STATUS_SN", "SN='" + txtSerial.Text + "'") Then
                If GetFieldValue("STATUS_SN", "SN='" + txtSerial.Text + "'", "MK", "").ToString = "M" Then
                    If Not bCtrl_F4 Then
                        If GetFieldValue("STATUS_SN", "SN='" + txtSerial.Text + "'", "GD", "").ToString <> snGD Then
                            fPlaySound(Application.StartupPath + "\Sound\Error.wav")
                            StatusSN(txtSerial.Text, "", False)
                            txtSerial.Focus()
                            txtSerial.SelectionStart = 0
                            txtSerial.SelectionLength = txtSerial.Text.Length
                            Exit Sub
                        End If
                    End If

                    ' When the MSYSTEM setting KIRIM_RETURSERVICESUPP is "0", a serial found in
                    ' TBELIC must have been bought from the supplier on frmReturPembelian2. A
                    ' serial that is not in TBELIC, or any other setting value, skips this check.
                    Dim bRetSrvc As String = GetFieldValue("MSYSTEM", "", "KIRIM_RETURSERVICESUPP", "").ToString
                    If bRetSrvc = "0" Then
                        Dim bAdaBeliSN = bValidFieldValue("TBELIC", "SN='" + txtSerial.Text + "'")
                        If bAdaBeliSN = True Then
                            sSQL = "select * from(" & vbCrLf
                            ' The inner query joins purchase header, line and serial rows for this
                            ' serial. The outer filter keeps only rows whose SUPP is the return's
                            ' supplier, so zero rows means the serial was bought from someone
                            ' else.
                            sSQL += "select c.SN,A.SUPP from TBELIA A INNER JOIN TBELIB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TBELIC c on B.NO_FAKTUR=c.NO_FAKTUR and B.KLP=c.KLP and B.KODE=c.KODE where c.SN='" + txtSerial.Text + "'"
                            sSQL += ") T1 where T1.SUPP='" + frmReturPembelian2.txtSupp.Text + "'" & vbCrLf

                            Dim ds As New DataSet
                            ds = GetDataSet("SUPPLIER", sSQL)
                            If ds.Tables("SUPPLIER").Rows.Count <= 0 Then
                                fPlaySound(Application.StartupPath + "\Sound\Error.wav")
                                MsgBox("Serial Number bukan dari Supplier " + frmReturPembelian2.txtNamaSupp.Text, vbExclamation)
                                txtSerial.Focus()
                                txtSerial.SelectionStart = 0
                                txtSerial.SelectionLength = txtSerial.Text.Length
                                Exit Sub
                            End If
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
                MsgBox("Serial Number tidak ditemukan", vbExclamation)
                txtSerial.Focus()
                txtSerial.SelectionStart = 0
                txtSerial.SelectionLength = txtSerial.Text.Length
                Exit Sub
            End If

            ' The item match applies only outside bCtrl_F4, because in that mode the item is taken
            ' from the serial just below.
            If Not bCtrl_F4 Then
                If (snKLP + "." + snKode).ToString <> (GetFieldValue("STATUS_SN", "SN='" + txtSerial.Text + "'", "KLP", "").ToString + "." + GetFieldValue("STATUS_SN", "SN='" + txtSerial.Text + "'", "KODE", "").ToString).ToString Then
                    fPlaySound(Application.StartupPath + "\Sound\Error.wav")
                    StatusSN(txtSerial.Text, "", False)
                    txtSerial.Focus()
                    txtSerial.SelectionStart = 0
                    txtSerial.SelectionLength = txtSerial.Text.Length
                    Exit Sub
                End If
            End If
            '--------------------------------------- VALIDASI INPUT SERIAL NUMBER
            If bCtrl_F4 Then
                Dim ds As New DataSet
                ' The form-level snKLP, snKode, snGD and snHarga are overwritten with this
                ' serial's item, warehouse and last purchase price. Any later code in the form
                ' that reads them sees these values.
                ds = GetDataSet("STATUS_SN", "SELECT * FROM STATUS_SN WHERE SN='" + txtSerial.Text + "'")
                If ds.Tables("STATUS_SN").Rows.Count > 0 Then
                    snKLP = ds.Tables("STATUS_SN").Rows(0).Item("KLP").ToString
                    snKode = ds.Tables("STATUS_SN").Rows(0).Item("KODE").ToString
                    snGD = ds.Tables("STATUS_SN").Rows(0).Item("GD").ToString
                    snHarga = GetHargaBeliImeiTerakhir(txtSerial.Text)
                End If

                ' There is one TRETURBELI2B line per document, item and warehouse. A missing line
                ' is inserted with zero quantity, discount, price and total, and the parent grid
                ' is refreshed to show it.
                If Not bValidFieldValue("TRETURBELI2B", "NO_FAKTUR='" + txtNoFaktur.Text + "' AND KLP='" + snKLP + "' AND KODE='" + snKode + "' AND GD='" + snGD + "' ") Then
                    sSQL = "INSERT INTO TRETURBELI2B(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC,NILAI_DISC,HARGA,TOTAL,INPOS)"
                    sSQL = sSQL + "VALUES ('" + txtNoFaktur.Text + "','" + snKLP + "','" + snKode + "',1,'" + GetFieldValue("MBARANG", "KLP='" + snKLP + "' AND KODE='" + snKode + "'", "NAMA", "").ToString + "','" + snGD + "',"
                    sSQL = sSQL + "0,'" + GetFieldValue("MBARANG", "KLP='" + snKLP + "' AND KODE='" + snKode + "'", "SATUAN", "").ToString + "',0,0,0,0,'" + GetINPOS(snKLP + "." + snKode) + "')"
                    ExecuteSQL(sSQL)
                    frmReturPembelian2.RefreshGrid(frmReturPembelian2.txtFaktur.Text, "")
                End If
                ' sRecnuMBARANG then points at that line, whether it is new or already existed,
                ' and the serial row is tied to it through InsertTableSN.
                sRecnuMBARANG = GetFieldValue("TRETURBELI2B", "NO_FAKTUR='" + txtNoFaktur.Text + "' AND KLP='" + snKLP + "' AND KODE='" + snKode + "' AND GD='" + snGD + "' ", "RECNUM", "").ToString
            End If

            CON = New MySql.Data.MySqlClient.MySqlConnection(CONNECTION_STRING)
            CON.Open()
            oCon = CON
            Dim TRANS As MySqlTransaction

            TRANS = CON.BeginTransaction

            bValidTransaction = True
            Dim sInpos As String = GetINPOS(txtSerial.Text)
            If InsertTableSN(sInpos, 0) Then
                Try
                    ' Unlike the replacement routine, this one writes HARGA as 0 and stores the
                    ' note from MemoEdit5 in KERUSAKAN.
                    sSQL = "UPDATE STATUS_SN SET MK='K',INPOS='" + sInpos + "',JFORM='A2',NFORM='Retur Pembelian 2',BUKTI='" + MySqlHelper.EscapeString(txtNoFaktur.Text) + "',REF='" + MySqlHelper.EscapeString(frmReturPembelian2.txtRef.Text) + "',"
                    sSQL = sSQL + "TGL='" + frmReturPembelian2.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") + "',RELASI='" + MySqlHelper.EscapeString(frmReturPembelian2.txtSupp.Text) + "',NRELASI='" + MySqlHelper.EscapeString(frmReturPembelian2.txtNamaSupp.Text) + "',GD='" + snGD + "',NGD='" + GetFieldValue("MGUDANG", "KODE='" + snGD + "'", "NAMA", "").ToString + "',"
                    sSQL = sSQL + "GD2='',NGD2='',HARGA=0,KET='" + MySqlHelper.EscapeString(frmReturPembelian2.txtKet.Text) + "',KERUSAKAN='" + MySqlHelper.EscapeString(MemoEdit5.Text) + "' WHERE SN='" + MySqlHelper.EscapeString(txtSerial.Text) + "'"
                    If Not bExecuteSQL(sSQL, True, False) Then
                        bValidTransaction = False
                    End If
                    ' JFORM and BUKTI are read back from STATUS_SN. When JFORM is '4A', the
                    ' TRETURJUAL2C row for that BUKTI and serial is flagged KIRIM_SUPPLIER='Y',
                    ' with this document's number in NO_KIRIM. A failure there also clears
                    ' bValidTransaction.
                    Dim sJForm As String = GetFieldValue("STATUS_SN", "SN='" + txtSerial.Text + "'", "JFORM", "").ToString
                    Dim sBukti As String = GetFieldValue("STATUS_SN", "SN='" + txtSerial.Text + "'", "BUKTI", "").ToString
                    If sJForm = "4A" Then
                        sSQL = "UPDATE TRETURJUAL2C SET KIRIM_SUPPLIER='Y',NO_KIRIM='" + txtNoFaktur.Text + "' WHERE NO_FAKTUR='" + sBukti + "' AND SN='" + txtSerial.Text + "'"
                        If Not bExecuteSQL(sSQL, True, False) Then
                            bValidTransaction = False
                        End If
                    End If
                Catch ex As Exception
                    bValidTransaction = False
                End Try
            End If

            If bValidTransaction Then
                '------------------COMMIT TRANS
                TRANS.Commit()
                ' On success the grid reloads and the serial box is emptied for the next scan. On
                ' rollback the serial stays in the box so it can be corrected.
                RefreshGrid(False)
                txtSerial.Text = ""
                txtSerial.Focus()
            Else
                '------------------ROLLBACK TRANS
                TRANS.Rollback()
            End If

            CON.Close()
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation)
        Finally
            If oCon IsNot Nothing Then oCon.Close()
        End Try
    End Sub

#End Region

End Class
