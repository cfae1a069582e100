' Adds serial numbers to, and removes them from, the current sales invoice (snNota) for one item
' (snKLP, snKode) and warehouse (snGD). The autoload path reads the serials of a chosen
' opening-stock, purchase or warehouse-transfer document, checks each one against STATUS_SN,
' writes it to TJUALC and marks it as sold. The F1 key and the text box button fill that document
' number through ShowPrompt. The delete-all path feeds each TJUALC serial through txtSerial into
' DeleteSN_All, and cmdStop sets a flag that the loop checks. The handlers share form-level state:
' sSQL, the sn* values, CON and bValidTransaction.
Imports BELREVEX.CELLULAR

Partial Public Class frmSNJual
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Processes each serial found on the source document one at a time. A serial that fails a
    ''' check is logged in MemoEdit3 with a reason and skipped, so one bad serial never stops the
    ''' rest.
    ''' </summary>
    Private Sub cmdAutoloadF9_Click(sender As Object, e As EventArgs) Handles cmdAutoloadF9.Click
        ' An empty document number stops the handler here, before any query is built.
        If txtFakturF9.Text = "" Then
            MsgBox("Cari No Faktur dahulu", MsgBoxStyle.Information)
            txtFakturF9.Focus()
            Exit Sub
        Else
            ' The source tables come from cboTransaksiAutoloadRefund: 0 is opening stock, 1 is
            ' purchase, and 2 is warehouse transfer. A transfer is matched on its destination
            ' warehouse KE_GD and on NO_NOTA instead of NO_FAKTUR. Any other index leaves sSQL
            ' holding whatever it last held.
            Select Case cboTransaksiAutoloadRefund.SelectedIndex
                Case 0
                    sSQL = "SELECT C.SN FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TPERSEDIAANAWALC C ON B.RECNUM=C.RECNUM_BARANG WHERE B.KLP='" & SqlText(snKLP) & "' AND B.KODE='" & SqlText(snKode) & "' AND B.GD='" & SqlText(snGD) & "' "
                    sSQL = sSQL + "AND A.NO_FAKTUR='" & SqlText(txtFakturF9.Text) & "'"
                Case 1
                    sSQL = "SELECT C.SN FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TBELIC C ON B.RECNUM=C.RECNUM_BARANG WHERE B.KLP='" & SqlText(snKLP) & "' AND B.KODE='" & SqlText(snKode) & "' AND B.GD='" & SqlText(snGD) & "' "
                    sSQL = sSQL + "AND A.NO_FAKTUR='" & SqlText(txtFakturF9.Text) & "'"
                Case 2
                    sSQL = "SELECT C.SN FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA INNER JOIN TTRANSFERGUDANGC C ON B.RECNUM=C.RECNUM_BARANG WHERE B.KLP='" & SqlText(snKLP) & "' AND B.KODE='" & SqlText(snKode) & "' AND A.KE_GD='" & SqlText(snGD) & "' "
                    sSQL = sSQL + "AND A.NO_NOTA='" & SqlText(txtFakturF9.Text) & "'"
            End Select
            Dim DS As New DataSet
            DS = GetDataSet("SN", sSQL)
            ' With no matching serials, nothing is written, the grid is not refreshed and no
            ' completion message appears.
            If DS.Tables("SN").Rows.Count > 0 Then
                PBAutoloadF9.Position = 0
                PBAutoloadF9.Properties.Maximum = DS.Tables("SN").Rows.Count
                For x As Integer = 0 To DS.Tables("SN").Rows.Count - 1
                    PBAutoloadF9.PerformStep()
                    PBAutoloadF9.Update()
                    ' The label counts down the serials still to process. With 3 rows it shows 3,
                    ' 2 and then 1 as x runs from 0 to 2. Update() repaints it while the loop
                    ' holds the UI thread.
                    LabelControl14.Text = DS.Tables("SN").Rows.Count - x
                    LabelControl14.Update()
                    Dim sSN As String = DS.Tables("SN").Rows(x).Item("SN").ToString
                    ' A serial passes only if it has a STATUS_SN row, its MK is "M" and its GD
                    ' equals snGD. Each failure writes a different message.
                    If bValidFieldValue("STATUS_SN", "SN='" & SqlText(sSN) & "'") Then
                        If GetFieldValue("STATUS_SN", "SN='" & SqlText(sSN) & "'", "MK", "").ToString = "M" Then
                            If GetFieldValue("STATUS_SN", "SN='" & SqlText(sSN) & "'", "GD", "").ToString <> snGD Then
                                MemoEdit3.Text = MemoEdit3.Text & sSN & " : " & "SN ada di gudang " & snGD & "." & Chr(13) & Chr(10)
                                MemoEdit3.Update()
                                Continue For
                            End If
                        Else
                            MemoEdit3.Text = MemoEdit3.Text & sSN & " : " & "SN sudah terjual/diretur beli." & Chr(13) & Chr(10)
                            MemoEdit3.Update()
                            Continue For
                        End If
                    Else
                        MemoEdit3.Text = MemoEdit3.Text & sSN & " : " & "SN tidak ditemukan." & Chr(13) & Chr(10)
                        MemoEdit3.Update()
                        Continue For
                    End If

                    ' The duplicate check covers only the current invoice, so the same serial on
                    ' another invoice is not caught here.
                    If bValidFieldValue("TJUALC", "SN='" & SqlText(sSN) & "' AND NO_FAKTUR='" & SqlText(snNota) & "'") Then
                        MemoEdit3.Text = MemoEdit3.Text & sSN & " : " & "Duplikat SN" & Chr(13) & Chr(10)
                        MemoEdit3.Update()
                        Continue For
                    Else
                        Try
                            ' sDoe holds the GetInpos result and is written to the INPOS column.
                            ' The DOE column gets today's date instead.
                            Dim sDoe As String = GetInpos(sSN)
                            sSQL = "INSERT INTO TJUALC(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS) VALUES (" & vbCrLf
                            ' Dates are formatted as yyyy/MM/dd, so a serial added today is stored
                            ' with the current date in that pattern whatever the machine culture
                            ' is.
                            sSQL = sSQL & "'" & SqlText(txtRecnumBarang.Text) & "','" & SqlText(snNota) & "','" & SqlText(snKLP) & "','" & SqlText(snKode) & "','" & SqlText(sSN) & "','" & Now.ToString("yyyy/MM/dd") & "','" & SqlText(sDoe) & "')" & vbCrLf
                            ExecuteSQL(sSQL)

                            ' The status row takes over this sale's header values from
                            ' frmPenjualan2 (reference, date, customer code and name, note). GD2
                            ' and NGD2 are cleared and the warehouse name is looked up in MGUDANG.
                            sSQL = "UPDATE STATUS_SN SET MK='K',INPOS='" & SqlText(sDoe) & "',JFORM='C',NFORM='Penjualan',BUKTI='" & SqlText(snNota) & "',REF='" & SqlText(frmPenjualan2.txtRef.Text) & "',"
                            sSQL = sSQL & "TGL='" & frmPenjualan2.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & SqlText(frmPenjualan2.txtPelanggan.Text) & "',NRELASI='" & SqlText(frmPenjualan2.txtNamaPelanggan.Text) & "',GD='" & SqlText(snGD) & "',NGD='" & SqlText(GetFieldValue("MGUDANG", "KODE='" & SqlText(snGD) & "'", "NAMA", "").ToString) & "',"
                            ' The invariant culture keeps the decimal point in the SQL literal. A
                            ' price of 12500.5 is written as 12500.5, not as 12500,5, which would
                            ' split the value.
                            sSQL = sSQL & "GD2='',NGD2='',HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",KET='" & SqlText(frmPenjualan2.txtKet.Text) & "' WHERE SN='" & SqlText(sSN) & "'"
                            ExecuteSQL(sSQL)
                        Catch ex As Exception
                            ' An exception from either statement is logged against that serial,
                            ' and the loop carries on with the next one.
                            MemoEdit3.Text = MemoEdit3.Text & sSN & " : " & ex.Message & Chr(13) & Chr(10)
                            MemoEdit3.Update()
                        End Try
                    End If
                Next
                ' The grid is refreshed once, after the whole batch, not after each insert.
                Call RefreshGrid(False)
                MsgBox("Proses Selesai", MsgBoxStyle.Information)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens a lookup of documents that contain the current item in warehouse snGD. cboTransaksiF9
    ''' chooses the document type, and on a pick the first column (BUKTI) goes into txtFakturF9.
    ''' </summary>
    Private Sub txtFakturF9_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFakturF9.ButtonClick
        Select Case cboTransaksiF9.SelectedIndex
            Case 0
                sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(C.NAMA,'') AS NAMA,A.ICETAK FROM TPERSEDIAANAWALA A " _
                        & "INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE " _
                        & "INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & SqlText(snKLP) & "' AND B.KODE='" & SqlText(snKode) & "' AND B.GD='" & SqlText(snGD) & "' "
                If ShowPrompt("Prompt Persediaan Awal", sSQL, "TPERSEDIAANAWALA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Cetak"}, IIf(bAdaToko = False, False, True), New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 60}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.PersediaanBarang, "", "") Then txtFakturF9.Text = sValues(0)
            Case 1
                sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(C.NAMA,'') AS NAMA,A.NETTO,A.ICETAK FROM TBELIA A " & _
                       "INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE " _
                       & "INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & SqlText(snKLP) & "' AND B.KODE='" & SqlText(snKode) & "' AND B.GD='" & SqlText(snGD) & "' "
                If ShowPrompt("Prompt Pembelian", sSQL, "TBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto", "Cetak"}, IIf(bAdaToko = True, False, True), New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 100, 60}, New Boolean() {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.FakturPembelian, "", "") Then txtFakturF9.Text = sValues(0)
            Case 2
                ' Transfers have no supplier or amount, so NAMA and NETTO are constants. They keep
                ' the six columns lined up with the six headers the purchase prompt uses.
                sSQL = "SELECT A.NO_NOTA AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,'' AS NAMA,0 AS NETTO,A.ICETAK FROM TTRANSFERGUDANGA A " & _
                       "INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE B.KLP='" & SqlText(snKLP) & "' AND B.KODE='" & SqlText(snKode) & "' AND A.KE_GD='" & SqlText(snGD) & "' "
                If ShowPrompt("Prompt Transfer Gudang", sSQL, "TTRANSFERGUDANGA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto", "Cetak"}, IIf(bAdaToko = True, False, True), New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 100, 60}, New Boolean() {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.TerimaRetur, "", "") Then txtFakturF9.Text = sValues(0)
        End Select
    End Sub

    ''' <summary>
    ''' Pressing F1 runs the same three lookups as the button click.
    ''' </summary>
    Private Sub txtFakturF9_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFakturF9.KeyDown
        If e.KeyCode = Keys.F1 Then
            Select Case cboTransaksiF9.SelectedIndex
                Case 0
                    sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(C.NAMA,'') AS NAMA,A.ICETAK FROM TPERSEDIAANAWALA A " _
                           & "INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE " _
                           & "INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & SqlText(snKLP) & "' AND B.KODE='" & SqlText(snKode) & "' AND B.GD='" & SqlText(snGD) & "' "
                    If ShowPrompt("Prompt Persediaan Awal", sSQL, "TPERSEDIAANAWALA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Cetak"}, IIf(bAdaToko = False, False, True), New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 60}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.PersediaanBarang, "", "") Then txtFakturF9.Text = sValues(0)
                Case 1
                    sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(C.NAMA,'') AS NAMA,A.NETTO,A.ICETAK FROM TBELIA A " & _
                        "INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE " _
                        & "INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & SqlText(snKLP) & "' AND B.KODE='" & SqlText(snKode) & "' AND B.GD='" & SqlText(snGD) & "' "
                    If ShowPrompt("Prompt Pembelian", sSQL, "TBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto", "Cetak"}, IIf(bAdaToko = True, False, True), New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 100, 60}, New Boolean() {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.FakturPembelian, "", "") Then txtFakturF9.Text = sValues(0)
                Case 2
                    sSQL = "SELECT A.NO_NOTA AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,'' AS NAMA,0 AS NETTO,A.ICETAK FROM TTRANSFERGUDANGA A " & _
                    "INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE B.KLP='" & SqlText(snKLP) & "' AND B.KODE='" & SqlText(snKode) & "' AND A.KE_GD='" & SqlText(snGD) & "' "
                    If ShowPrompt("Prompt Transfer Gudang", sSQL, "TTRANSFERGUDANGA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto", "Cetak"}, IIf(bAdaToko = True, False, True), New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 100, 60}, New Boolean() {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.TerimaRetur, "", "") Then txtFakturF9.Text = sValues(0)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then passes every TJUALC serial stored under this item row's
    ''' RECNUM_BARANG to DeleteSN_All one at a time. The buttons are toggled so that only Stop can
    ''' be pressed while the loop runs.
    ''' </summary>
    Private Sub cmdDeleteAll_Click(sender As Object, e As EventArgs) Handles cmdDeleteAll.Click
        If MsgBox("Apakah anda ingin menghapus semua Serial Number?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = vbNo Then
            Exit Sub
        Else
            cmdDeleteAll.Enabled = False
            cmdStop.Enabled = True
            ' The rows are selected by RECNUM_BARANG only, while DeleteSN_All itself deletes by
            ' NO_FAKTUR and SN.
            sSQL = "SELECT * FROM TJUALC WHERE RECNUM_BARANG='" & SqlText(txtRecnumBarang.Text) & "' "
            Dim DS As New DataSet
            DS = GetDataSet("SN", sSQL)
            If DS.Tables("SN").Rows.Count > 0 Then
                PBDeleteALL.Position = 0
                PBDeleteALL.Properties.Maximum = DS.Tables("SN").Rows.Count
                For x As Integer = 0 To DS.Tables("SN").Rows.Count - 1
                    PBDeleteALL.PerformStep()
                    PBDeleteALL.Update()
                    LabelControl15.Text = DS.Tables("SN").Rows.Count - x
                    LabelControl15.Update()
                    ' DeleteSN_All reads the serial from txtSerial, so each row's serial has to be
                    ' placed there before the call.
                    txtSerial.Text = DS.Tables("SN").Rows(x).Item("SN").ToString

                    ' bStopDeleteAll is examined only after a serial's deletion reports success.
                    ' On a stop, the buttons are restored and the grid is refreshed before the
                    ' handler leaves.
                    If DeleteSN_All() Then
                        If bStopDeleteAll = True Then
                            cmdDeleteAll.Enabled = True
                            cmdStop.Enabled = False
                            Call RefreshGrid(False)
                            Exit Sub
                        End If
                    End If

                Next
                Call RefreshGrid(False)
                cmdDeleteAll.Enabled = True
                cmdStop.Enabled = False
                MsgBox("Delete All Succes", MsgBoxStyle.Information)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the flag that cmdDeleteAll_Click checks between serials and restores the buttons at
    ''' once.
    ''' </summary>
    Private Sub cmdStop_Click(sender As Object, e As EventArgs) Handles cmdStop.Click
        cmdDeleteAll.Enabled = True
        cmdStop.Enabled = False
        bStopDeleteAll = True
    End Sub

    ''' <summary>
    ''' Removes the serial in txtSerial from this invoice. It deletes the serial's TJUALC and
    ''' IMEITEMP rows and runs UpdateStatusAkhirSN inside one transaction. Any exception closes
    ''' the connection, which rolls that transaction back, and is otherwise swallowed.
    ''' </summary>
    Private Function DeleteSN_All() As Boolean
        Try

            Dim sNoFaktur As String
            sNoFaktur = "NO_FAKTUR"
            ' txtInpos receives the INPOS stored on this invoice's own TJUALC row for the serial.
            txtInpos.Text = GetFieldValue("TJUALC", sNoFaktur & "='" & SqlText(snNota) & "' AND SN='" & SqlText(txtSerial.Text) & "'", "INPOS", "")
            ' When the serial has no STATUS_SN row, UpdateStatusAkhirSN is run for it before
            ' STATUS_SN.INPOS is read below.
            If bValidFieldValue("STATUS_SN", "SN='" & SqlText(txtSerial.Text) & "'") = False Then
                UpdateStatusAkhirSN(txtSerial.Text)
            End If
            Dim sINPOS As String = GetFieldValue("STATUS_SN", "SN='" & SqlText(txtSerial.Text) & "'", "INPOS", "").ToString
            ' The serial is removed only when both INPOS values match. If TJUALC holds "A" and
            ' STATUS_SN holds "B", the serial is logged as used in another transaction, and
            ' nothing is deleted.
            If txtInpos.Text <> sINPOS Then
                MemoEdit1.Text = MemoEdit1.Text & txtSerial.Text & " : " & "SN sudah digunakan ditransaksi lain" & Chr(13) & Chr(10)
                MemoEdit1.Update()
                Return False
            Else
                ' A new connection is assigned to the shared CON, and the transaction is begun on
                ' it. The transaction stays open until the commit or rollback below.
                CON = New MySql.Data.MySqlClient.MySqlConnection(CONNECTION_STRING)
                CON.Open()
                Dim trans As MySql.Data.MySqlClient.MySqlTransaction = CON.BeginTransaction
                ' bValidTransaction starts as True, and a failing bExecuteSQL sets it to False.
                bValidTransaction = True

                sSQL = "DELETE FROM TJUALC WHERE " & sNoFaktur & "='" & SqlText(snNota) & "' AND SN='" & SqlText(txtSerial.Text) & "'"
                If bExecuteSQL(sSQL, True, False) = False Then bValidTransaction = False
                sSQL = "DELETE FROM IMEITEMP WHERE " & sNoFaktur & "='" & SqlText(snNota) & "' AND SN='" & SqlText(txtSerial.Text) & "'"
                If bExecuteSQL(sSQL, True, False) = False Then bValidTransaction = False
                ' UpdateStatusAkhirSN runs after both deletes and before the commit decision.
                UpdateStatusAkhirSN(txtSerial.Text)
                ' A commit happens only if bValidTransaction is still True at this point. On a
                ' commit, txtSerial is cleared and focused for the next entry.
                If bValidTransaction Then
                    trans.Commit()
                    txtSerial.Text = ""
                    txtSerial.Focus()
                Else
                    trans.Rollback()
                End If

                CON.Close()
            End If
        Catch ex As Exception
            If CON IsNot Nothing Then CON.Close()
        End Try
    End Function
End Class
