' Fills and empties the serial-number list of the current document line, writing each change to
' the detail table and to STATUS_SN, which holds each serial's latest movement. Autoload reads
' every serial of a chosen opening-stock, purchase or transfer document and books each one as sold
' on the frmPenjualan2 invoice, checking it first and logging rejects to MemoEdit3. Delete All
' collects the document's serials and passes each to DeleteSN_All through txtSerial, which
' archives and removes it and then rebuilds the serial's status. Both loops share sSQL, CON and
' sRecnuMBARANG with the rest of the form, so these must not be relied on across calls.
Imports BELREVEX.CELLULAR
Imports BELREVEX.EXCEL
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraTab


Partial Public Class frmNewSN
	Inherits DevExpress.XtraEditors.XtraForm

	''' <summary>
	''' Loads every serial of the chosen source document for the current item into the sale invoice
	''' txtNoFaktur. A serial is booked only if it exists, is marked M and sits in warehouse snGD,
	''' and is not already on this invoice in TJUALC.
	''' </summary>
	Private Sub cmdAutoloadF9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAutoloadF9.Click
		If txtFakturF9.Text = "" Then
			MsgBox("Cari No Faktur dahulu", MsgBoxStyle.Information)
			txtFakturF9.Focus()
			Exit Sub
		End If

		' The index picks the source: 0 opening stock, 1 purchase (both matched on the line's
		' warehouse B.GD and NO_FAKTUR), 2 warehouse transfer, matched on the destination A.KE_GD
		' and NO_NOTA.
		Select Case cboTransaksiF9.SelectedIndex
			Case 0
				sSQL = "SELECT C.SN FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TPERSEDIAANAWALC C ON B.RECNUM=C.RECNUM_BARANG " & _
					   "WHERE B.KLP='" & snKLP & "' AND B.KODE='" & snKode & "' AND B.GD='" & snGD & "' "
				sSQL += "AND A.NO_FAKTUR='" & MySqlHelper.EscapeString(txtFakturF9.Text) & "'"
			Case 1
				sSQL = "SELECT C.SN FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TBELIC C ON B.RECNUM=C.RECNUM_BARANG " & _
					   "WHERE B.KLP='" & snKLP & "' AND B.KODE='" & snKode & "' AND B.GD='" & snGD & "' "
				sSQL += "AND A.NO_FAKTUR='" & MySqlHelper.EscapeString(txtFakturF9.Text) & "'"
			Case 2
				sSQL = "SELECT C.SN FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA INNER JOIN TTRANSFERGUDANGC C ON B.RECNUM=C.RECNUM_BARANG " & _
					   "WHERE B.KLP='" & snKLP & "' AND B.KODE='" & snKode & "' AND A.KE_GD='" & snGD & "' "
				sSQL += "AND A.NO_NOTA='" & MySqlHelper.EscapeString(txtFakturF9.Text) & "'"
		End Select

		Dim dsBarang As New DataSet
		dsBarang = GetDataSet("SN", sSQL)
		' An empty result does nothing and shows no message; only a non-empty run ends with
		' "Proses Selesai".
		If dsBarang.Tables("SN").Rows.Count > 0 Then
			PBAutoloadF9.Position = 0
			PBAutoloadF9.Properties.Maximum = dsBarang.Tables("SN").Rows.Count
			For i As Integer = 0 To dsBarang.Tables("SN").Rows.Count - 1
				PBAutoloadF9.PerformStep()
				PBAutoloadF9.Update()
				' Shows how many serials remain, counting down; with 5 rows it shows 5, 4, 3, 2,
				' 1.
				LabelControl14.Text = dsBarang.Tables("SN").Rows.Count - i
				LabelControl14.Update()

				Dim sSerial As String = dsBarang.Tables("SN").Rows(i)("SN").ToString
				Dim sSerialSQL As String = MySqlHelper.EscapeString(sSerial)
				Dim sNoFakturSQL As String = MySqlHelper.EscapeString(txtNoFaktur.Text)
				' Each failed check appends one line to MemoEdit3 and moves to the next serial, so
				' one bad serial never stops the batch.
				If bValidFieldValue("STATUS_SN", "SN='" & sSerialSQL & "'") Then
					If GetFieldValue("STATUS_SN", "SN='" & sSerialSQL & "'", "MK", "").ToString = "M" Then
						If GetFieldValue("STATUS_SN", "SN='" & sSerialSQL & "'", "GD", "").ToString <> snGD Then
							MemoEdit3.Text += sSerial & " : SN ada di gudang " & snGD & "." & vbCrLf
							MemoEdit3.Update()
							Continue For
						End If
					Else
						MemoEdit3.Text += sSerial & " : SN sudah terjual/diretur beli." & vbCrLf
						MemoEdit3.Update()
						Continue For
					End If
				Else
					MemoEdit3.Text += sSerial & " : SN tidak ditemukan." & vbCrLf
					MemoEdit3.Update()
					Continue For
				End If

				'validasi jika ada barang sama
				If bValidFieldValue("TJUALC", "SN='" & sSerialSQL & "' AND NO_FAKTUR='" & sNoFakturSQL & "'") Then
					MemoEdit3.Text += sSerial & " : Duplikat SN" & vbCrLf
					MemoEdit3.Update()
					Continue For
				End If

				' The insert and the status update run as separate statements with no transaction.
				' An exception is logged under the serial and the loop goes on, so a serial can
				' end up in TJUALC without its STATUS_SN change.
				Try
					Dim sINPOS As String = GetINPOS(sSerial)

					sSQL = "INSERT INTO TJUALC(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS) VALUES (" & vbCrLf
					sSQL += "'" & sRecnuMBARANG & "','" & sNoFakturSQL & "','" & snKLP & "','" & snKode & "','" & sSerialSQL & "','" & Now.ToString("yyyy/MM/dd") & "','" & sINPOS & "')" & vbCrLf
					ExecuteSQL(sSQL)

					' A sold serial gets MK 'K' and JFORM 'C', takes the INPOS just written to
					' TJUALC, and copies the customer, date, ref and note from frmPenjualan2.
					sSQL = "UPDATE STATUS_SN SET MK='K',INPOS='" & sINPOS & "',JFORM='C',NFORM='Penjualan',BUKTI='" & sNoFakturSQL & "',REF='" & MySqlHelper.EscapeString(frmPenjualan2.txtRef.Text) & "',"
					sSQL += "TGL='" & frmPenjualan2.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & MySqlHelper.EscapeString(frmPenjualan2.txtPelanggan.Text) & "',NRELASI='" & MySqlHelper.EscapeString(frmPenjualan2.txtNamaPelanggan.Text) & "',GD='" & snGD & "',NGD='" & MySqlHelper.EscapeString(GetFieldValue("MGUDANG", "KODE='" & snGD & "'", "NAMA", "").ToString) & "',"
					sSQL += "GD2='',NGD2='',HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",KET='" & MySqlHelper.EscapeString(frmPenjualan2.txtKet.Text) & "' WHERE SN='" & sSerialSQL & "'"
					ExecuteSQL(sSQL)
				Catch ex As Exception
					MemoEdit3.Text += sSerial & " : " & ex.Message & vbCrLf
					MemoEdit3.Update()
				End Try
			Next
			' The grid is refreshed once after the whole batch, not per serial.
			RefreshGrid(False)
			MsgBox("Proses Selesai", MsgBoxStyle.Information)
		End If
	End Sub

	''' <summary>
	''' Opens a lookup of documents that hold the current item in snGD, of the kind chosen in
	''' cboTransaksiF9, and puts the chosen BUKTI (the first column, sValues(0)) into txtFakturF9.
	''' </summary>
	Private Sub txtFakturF9_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFakturF9.ButtonClick
		Select Case cboTransaksiF9.SelectedIndex
			Case 0
				sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(C.NAMA,'') AS NAMA,A.ICETAK FROM TPERSEDIAANAWALA A INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & snKLP & "' AND B.KODE='" & snKode & "' AND B.GD='" & snGD & "' "
				' Case 0 passes bAdaToko as it is, while cases 1 and 2 pass its negation.
				If ShowPrompt("Prompt Persediaan Awal", sSQL, "TPERSEDIAANAWALA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Cetak"}, IIf(bAdaToko = False, False, True), New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 60}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.PersediaanBarang, "", "") = True Then
					txtFakturF9.Text = sValues(0)
				End If
			Case 1
				sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(C.NAMA,'') AS NAMA,A.NETTO,A.ICETAK FROM TBELIA A INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & snKLP & "' AND B.KODE='" & snKode & "' AND B.GD='" & snGD & "' "
				If ShowPrompt("Prompt Pembelian", sSQL, "TBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto", "Cetak"}, IIf(bAdaToko = True, False, True), New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 100, 60}, New Boolean() {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.FakturPembelian, "", "") = True Then
					txtFakturF9.Text = sValues(0)
				End If
			Case 2
				sSQL = "SELECT A.NO_NOTA AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,'' AS NAMA,0 AS NETTO,A.ICETAK FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE B.KLP='" & snKLP & "' AND B.KODE='" & snKode & "' AND A.KE_GD='" & snGD & "' "
				If ShowPrompt("Prompt Transfer Gudang", sSQL, "TTRANSFERGUDANGA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto", "Cetak"}, IIf(bAdaToko = True, False, True), New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 100, 60}, New Boolean() {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.TerimaRetur, "", "") = True Then
					txtFakturF9.Text = sValues(0)
				End If
		End Select
	End Sub

	''' <summary>
	''' F1 opens the same three lookups as the field's button, so a change to one must be copied to
	''' the other.
	''' </summary>
	Private Sub txtFakturF9_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFakturF9.KeyDown
		If e.KeyCode = Keys.F1 Then
			Select Case cboTransaksiF9.SelectedIndex
				Case 0
					sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(C.NAMA,'') AS NAMA,A.ICETAK FROM TPERSEDIAANAWALA A INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & snKLP & "' AND B.KODE='" & snKode & "' AND B.GD='" & snGD & "' "
					If ShowPrompt("Prompt Persediaan Awal", sSQL, "TPERSEDIAANAWALA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Cetak"}, IIf(bAdaToko = False, False, True), New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 60}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.PersediaanBarang, "", "") = True Then
						txtFakturF9.Text = sValues(0)
					End If
				Case 1
					sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(C.NAMA,'') AS NAMA,A.NETTO,A.ICETAK FROM TBELIA A INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & snKLP & "' AND B.KODE='" & snKode & "' AND B.GD='" & snGD & "' "
					If ShowPrompt("Prompt Pembelian", sSQL, "TBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto", "Cetak"}, IIf(bAdaToko = True, False, True), New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 100, 60}, New Boolean() {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.FakturPembelian, "", "") = True Then
						txtFakturF9.Text = sValues(0)
					End If
				Case 2
					sSQL = "SELECT A.NO_NOTA AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,'' AS NAMA,0 AS NETTO,A.ICETAK FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE B.KLP='" & snKLP & "' AND B.KODE='" & snKode & "' AND A.KE_GD='" & snGD & "' "
					If ShowPrompt("Prompt Transfer Gudang", sSQL, "TTRANSFERGUDANGA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto", "Cetak"}, IIf(bAdaToko = True, False, True), New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 100, 60}, New Boolean() {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.TerimaRetur, "", "") = True Then
						txtFakturF9.Text = sValues(0)
					End If
			End Select
		End If
	End Sub

	Private Sub cmdDeleteAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteAll.Click
		' Deletes every serial of the current line, or of the whole document when bCtrl_F4 is set,
		' after a Yes answer and a delete permission check.
		If MsgBox("Apakah anda ingin menghapus semua Serial Number?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

		'validasi permission delete disini
		Dim sTrans As String = ""
		' Maps the detail table to the transaction code that cekPermission checks; a table not
		' listed leaves sTrans empty.
		Select Case sn_Form
			Case sForm.TADJUSTMENTSTOCKC
				sTrans = "T20"
			Case sForm.TBELIC
				sTrans = "T3"
			Case sForm.TGANTIRETURC
				sTrans = "T22"
			Case sForm.TJUALC
				sTrans = "T5"
			Case sForm.TPERSEDIAANAWALC
				sTrans = "T1"
			Case sForm.TREFUNDBELIC
				sTrans = "T9"
			Case sForm.TREFUNDJUALC
				sTrans = "T10"
			Case sForm.TRETURBELIC
				sTrans = "T7"
			Case sForm.TRETURJUALC
				sTrans = "T8"
			Case sForm.TTERIMARETURC
				sTrans = "T21"
			Case sForm.TTRANSFERGUDANGC
				sTrans = "T2"
			Case sForm.TRETURBELI2C
				sTrans = "RS1"
			Case sForm.TRETURJUAL2C
				sTrans = "RS5"
		End Select
		If Not cekPermission(iLevelUser, sTrans, eTipeProses.DELETE, "") Then Exit Sub

		cmdDeleteAll.Enabled = False
		cmdStop.Enabled = True
		' These five detail tables key the document by NO_NOTA; all others use NO_FAKTUR.
		' DeleteSN_All repeats the same choice.
		Dim sCriteriaNoFaktur As String = "NO_FAKTUR"
		Select Case sn_Form
			Case sForm.TADJUSTMENTSTOCKC, sForm.TTERIMARETURC, sForm.TTRANSFERGUDANGC, sForm.TRETURBELI2C, sForm.TRETURJUAL2C
				sCriteriaNoFaktur = "NO_NOTA"
		End Select
		sSQL = "SELECT * FROM " & sn_Form.ToString & " WHERE " & sCriteriaNoFaktur & "='" & MySqlHelper.EscapeString(txtNoFaktur.Text) & "' "
		' bCtrl_F4 drops the line filter, so every serial of the document is selected, not only
		' those of sRecnuMBARANG.
		If Not bCtrl_F4 Then sSQL += "AND RECNUM_BARANG='" & sRecnuMBARANG & "' "
		Dim dsSN As New DataSet
		dsSN = GetDataSet("SN", sSQL)
		If dsSN.Tables("SN").Rows.Count > 0 Then
			PBDeleteALL.Position = 0
			PBDeleteALL.Properties.Maximum = dsSN.Tables("SN").Rows.Count
			Dim bSemuaTerhapus As Boolean = True
			For i As Integer = 0 To dsSN.Tables("SN").Rows.Count - 1
				PBDeleteALL.PerformStep()
				PBDeleteALL.Update()
				LabelControl15.Text = dsSN.Tables("SN").Rows.Count - i
				LabelControl15.Update()

				' DeleteSN_All reads the serial from txtSerial, so it is set here before each
				' call.
				txtSerial.Text = dsSN.Tables("SN").Rows(i)("SN").ToString
				' A failed serial is already logged by DeleteSN_All. It marks the batch as
				' incomplete and skips the stop check for that row.
				If Not DeleteSN_All() Then bSemuaTerhapus = False : Continue For
				' cmdStop sets this flag. The loop stops after the current serial, refreshes the
				' grid and returns without the success message or the TJUALB update.
				If bStopDeleteAll = True Then
					cmdDeleteAll.Enabled = True
					cmdStop.Enabled = False
					RefreshGrid(False)
					Exit Sub
				End If
			Next
			RefreshGrid(False)
			cmdDeleteAll.Enabled = True
			cmdStop.Enabled = False
			MsgBox("Delete All Succes", MsgBoxStyle.Information)

			' Only when every serial of a sale was deleted are its tracked TJUALB lines set to QTY
			' 0: the whole invoice under bCtrl_F4, otherwise only the current KLP and KODE.
			If sn_Form = sForm.TJUALC AndAlso bSemuaTerhapus Then
				ExecuteSQL("UPDATE TJUALB SET QTY=0 WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtNoFaktur.Text) & "' AND TRACKING='1' " & IIf(bCtrl_F4, "", "AND KLP='" & snKLP & "' AND KODE='" & snKode & "'"))
			End If
		Else
			' With no serial rows left, only the invoice's IMEITEMP rows are cleared, and the run
			' is still reported as a success.
			sSQL = "DELETE FROM IMEITEMP WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtNoFaktur.Text) & "'"
			ExecuteSQL(sSQL)
			RefreshGrid(False)
			cmdDeleteAll.Enabled = True
			cmdStop.Enabled = False
			MsgBox("Delete All Succes", MsgBoxStyle.Information)
		End If
	End Sub

	Private Sub cmdStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStop.Click
		cmdDeleteAll.Enabled = True
		cmdStop.Enabled = False
		bStopDeleteAll = True
	End Sub

	''' <summary>
	''' Deletes the serial in txtSerial from the current document and returns True only when its
	''' three writes commit. Failures are logged to MemoEdit1 and return False.
	''' </summary>
	Private Function DeleteSN_All() As Boolean
		Try
			Dim bValid As Boolean = True

			Dim sCriteriaNoFaktur As String = "NO_FAKTUR"
			Select Case sn_Form
				Case sForm.TADJUSTMENTSTOCKC, sForm.TTERIMARETURC, sForm.TTRANSFERGUDANGC, sForm.TRETURBELI2C, sForm.TRETURJUAL2C
					sCriteriaNoFaktur = "NO_NOTA"
			End Select

			Dim sNoFakturSQL As String = MySqlHelper.EscapeString(txtNoFaktur.Text)
			Dim sSerialSQL As String = MySqlHelper.EscapeString(txtSerial.Text)

			' MAX(INPOS) picks this document's latest movement of the serial; the deletes below
			' match only rows with that INPOS.
			txtInpos.Text = GetFieldValue(sn_Form.ToString, sCriteriaNoFaktur & "='" & sNoFakturSQL & "' AND SN='" & sSerialSQL & "'", "MAX(INPOS)", "").ToString
			' This overwrites the form-level sRecnuMBARANG with the line that holds the serial,
			' and the archive row and later code use that value.
			sRecnuMBARANG = GetFieldValue(sn_Form.ToString, sCriteriaNoFaktur & "='" & sNoFakturSQL & "' AND SN='" & sSerialSQL & "'", "RECNUM_BARANG", "").ToString

			'jika belum ada, recovery SN
			If Not bValidFieldValue("STATUS_SN", "SN='" & sSerialSQL & "'") Then UpdateStatusAkhirSN(txtSerial.Text)

			'validasi inpos disini, berhubung SN dihandle lebih dari 1 kali (beli-jual-beli), sehingga INPOS harus terakhir
			Dim sINPOS_STATUS_SN As String = GetFieldValue("STATUS_SN", "SN='" & sSerialSQL & "'", "INPOS", "").ToString
			' The serial's latest movement in STATUS_SN must be this document's. If a serial was
			' bought with INPOS a and then sold with INPOS b, deleting it from the purchase finds
			' a and b differ and refuses.
			If txtInpos.Text <> sINPOS_STATUS_SN Then
				MemoEdit1.Text += txtSerial.Text & " : SN sudah digunakan ditransaksi lain" & vbCrLf
				MemoEdit1.Update()
				Return False
			End If

			' The archive copy and both deletes share one transaction, so either all three are
			' kept or none.
			CON = New MySqlConnection(CONNECTION_STRING)
			CON.Open()
			Dim sqlTrans As MySqlTransaction
			sqlTrans = CON.BeginTransaction

			bValidTransaction = True

			' The current STATUS_SN row is copied to DELETE_SN with the user, the deletion time
			' and the line, before the detail row goes.
			sSQL = "INSERT INTO DELETE_SN(USER_NAME,TGL_DELETE,RECNUM_BARANG,SN,KLP,KODE,MK,INPOS,JFORM,NFORM,BUKTI,REF,TGL,RELASI,NRELASI,GD,NGD,GD2,NGD2,HARGA,KET,SERVICE) " & vbCrLf
			sSQL += "SELECT '" & sUserName & "' AS USER_NAME,'" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "' AS TGL_DELETE,'" & sRecnuMBARANG & "',A.SN,A.KLP,A.KODE,A.MK,A.INPOS,A.JFORM,A.NFORM,A.BUKTI,A.REF,A.TGL,A.RELASI,A.NRELASI,A.GD,A.NGD,A.GD2,A.NGD2,A.HARGA,A.KET,A.SERVICE FROM STATUS_SN A WHERE A.SN='" & sSerialSQL & "'"
			If Not bExecuteSQL(sSQL, True, False) Then bValidTransaction = False

			' The IMEITEMP row below is always matched on NO_FAKTUR, even for tables that key by
			' NO_NOTA.
			sSQL = "DELETE FROM " & sn_Form.ToString & " WHERE " & sCriteriaNoFaktur & "='" & sNoFakturSQL & "' AND SN='" & sSerialSQL & "' AND INPOS='" & MySqlHelper.EscapeString(txtInpos.Text) & "'"
			If Not bExecuteSQL(sSQL, True, False) Then bValidTransaction = False

			sSQL = "DELETE FROM IMEITEMP WHERE NO_FAKTUR='" & sNoFakturSQL & "' AND SN='" & sSerialSQL & "' AND INPOS='" & MySqlHelper.EscapeString(txtInpos.Text) & "'"
			If Not bExecuteSQL(sSQL, True, False) Then bValidTransaction = False

			Dim sMK As String = "K"
			Select Case sn_Form
				Case sForm.TJUALC, sForm.TRETURBELIC, sForm.TTRANSFERGUDANGC
					sMK = "M"
				Case sForm.TADJUSTMENTSTOCKC
					Dim sSifat As String = GetFieldValue("TADJUSTMENTSTOCKB", "RECNUM='" & sRecnuMBARANG & "'", "MK", "").ToString
					If sSifat.ToUpper = "KELUAR" Then
						sMK = "M"
					End If
				Case sForm.TTUKARTAMBAHC
					If eTukarTambah = enumTukarTambah.Keluar Then
						sMK = "M"
					End If
				Case sForm.TRETURJUALC

				Case sForm.TPENGAJUANREFUNDBELIC

				Case sForm.TPENGAJUANREFUNDJUALC

			End Select

			' A False result from any of the three writes rolls all of them back.
			If bValidTransaction Then
				sqlTrans.Commit()
			Else
				sqlTrans.Rollback()
				bValid = False
			End If
			CON.Close()

			' The serial's status is rebuilt after both commit and rollback, so STATUS_SN reflects
			' whatever movements remain.
			UpdateStatusAkhirSN(txtSerial.Text)

			' The field is cleared after each serial, so the caller must set it again before the
			' next call.
			txtSerial.Text = ""
			txtSerial.Focus()

			Return bValid
		Catch ex As Exception
			MemoEdit1.Text += txtSerial.Text & " : " & ex.Message & vbCrLf
			MemoEdit1.Update()
			Return False
		End Try
	End Function

	''' <summary>
	''' Exports the grid to an .xls file named after the document and the item. For example,
	''' "INV/01" and an item name with quotes give "[INV-01] name.xls", because slashes become
	''' dashes and quotes are removed.
	''' </summary>
	Private Sub SimpleButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton3.Click
		SaveFileDialog1.Filter = "Microsoft Excel(*.xls)|*.xls"
		SaveFileDialog1.RestoreDirectory = True
		SaveFileDialog1.FileName = "[" & txtNoFaktur.Text.Replace("/", "-") & "] " & txtNamaBarang.Text.Replace("""", "") & ".xls"
		If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
			' The footer and the first column are hidden only for the export and shown again
			' afterwards. An exception from ExportToXls would leave them hidden.
			GridView1.OptionsView.ShowFooter = False
			GridView1.Columns(0).Visible = False
			grdGrid.ExportToXls(SaveFileDialog1.FileName)
			GridView1.OptionsView.ShowFooter = True
			GridView1.Columns(0).Visible = True
		End If
	End Sub

	Private Sub txtUpload_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUpload.EditValueChanged

	End Sub

	Private Sub txtSerial_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSerial.EditValueChanged

	End Sub

	Private Sub MemoEdit5_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MemoEdit5.EditValueChanged

	End Sub

End Class
