' Attaches serial numbers in bulk to the purchase refund note in txtNoFaktur, using refund-header
' values read from frmRefundPembelian (supplier, name, reference, date, note) and the shared item
' fields snKLP, snKode, sRecnuMBARANG and snHarga. The transaction combo picks the source of SNs.
' Indices 0 to 2 read SNs from earlier opening-stock, purchase or goods-return transactions,
' optionally narrowed to one invoice chosen through ShowPrompt by button or F1. Index 3 reads SNs
' straight from STATUS_SN. For each SN, SimpleButton1 inserts a TREFUNDBELIC row and rewrites the
' SN's STATUS_SN row, showing progress on a bar, a countdown label and a log memo, then calls
' RefreshGrid(False).
Imports BELREVEX.CELLULAR

Partial Public Class frmNewSN
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns "" for Nothing or DBNull, so the caller's quotes produce an empty SQL literal. Other
    ''' values are passed through MySqlHelper.EscapeString, which escapes quotes and backslashes.
    ''' The result is only safe inside a single-quoted literal that the caller adds itself.
    ''' </summary>
    Private Function EscapeSqlValue(ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(value.ToString)
    End Function

    ''' <summary>
    ''' FileName is cleared so the dialog opens blank. The chosen path is copied into txtUpload only
    ''' on OK, so Cancel keeps whatever text was there.
    ''' </summary>
    Private Sub txtUpload_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtUpload.ButtonClick
        OpenFileDialog1.Filter = "Excel files (*.xls)|*.xls"
        OpenFileDialog1.FilterIndex = 2
        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.FileName = ""

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtUpload.Text = OpenFileDialog1.FileName
        End If
    End Sub

    ''' <summary>
    ''' Clearing the invoice text on every change stops a number picked from one source table from
    ''' being reused against another. Index 3 reads neither the invoice box nor the validation combo
    ''' in SimpleButton1, so both are disabled for it.
    ''' </summary>
    Private Sub cboTransaksiAutoloadRefund_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTransaksiAutoloadRefund.SelectedIndexChanged
        txtFakturAutoloadRefund.Text = ""
        If cboTransaksiAutoloadRefund.SelectedIndex = 3 Then
            txtFakturAutoloadRefund.Enabled = False
            txtFakturAutoloadRefund.Text = ""
            cboValidasiAutoloadRefund.Enabled = False
        Else
            txtFakturAutoloadRefund.Enabled = True
            cboValidasiAutoloadRefund.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Each case lists the supplier's invoices from that source's header table. When the prompt is
    ''' confirmed, sValues(0), the BUKTI column, becomes the invoice number. Index 3 has no case, so
    ''' the button does nothing for it.
    ''' </summary>
    Private Sub txtFakturAutoloadRefund_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFakturAutoloadRefund.ButtonClick
        Select Case cboTransaksiAutoloadRefund.SelectedIndex
            Case 0
                '---FAKTUR PERSEDIAAN AWAL---
                sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK FROM TPERSEDIAANAWALA A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE WHERE A.SUPP='" & EscapeSqlValue(frmRefundPembelian.txtSupp.Text) & "' "
                ' Captions, widths and visibility flags must match the SELECT column count: five
                ' here, without NETTO, and six in the other cases. This case passes bAdaToko as
                ' is, while cases 1 and 2 pass its negation.
                If ShowPrompt("Prompt Persediaan Awal", sSQL, "TPERSEDIAANAWALA", {"No. Faktur", "Ref", "Tanggal", "Supplier", "Cetak"}, IIf(bAdaToko = False, False, True), {"BUKTI DESC"}, {150, 100, 100, 200, 60}, {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.PersediaanBarang, "", "") Then
                    txtFakturAutoloadRefund.Text = sValues(0)
                End If
            Case 1
                '---FAKTUR PEMBELIAN---
                sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.NETTO,A.ICETAK FROM TBELIA A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE WHERE A.SUPP='" & EscapeSqlValue(frmRefundPembelian.txtSupp.Text) & "'"
                If ShowPrompt("Prompt Pembelian", sSQL, "TBELIA", {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto", "Cetak"}, IIf(bAdaToko = True, False, True), {"BUKTI DESC"}, {150, 100, 100, 200, 100, 60}, {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.FakturPembelian, "", "") Then
                    txtFakturAutoloadRefund.Text = sValues(0)
                End If
            Case 2
                '---TERIMA RETUR---
                sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.NETTO,A.ICETAK FROM TTERIMARETURA A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE WHERE A.SUPP='" & EscapeSqlValue(frmRefundPembelian.txtSupp.Text) & "'"
                If ShowPrompt("Prompt Pembelian", sSQL, "TTERIMARETURA", {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto", "Cetak"}, IIf(bAdaToko = True, False, True), {"BUKTI DESC"}, {150, 100, 100, 200, 100, 60}, {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.TerimaRetur, "", "") Then
                    txtFakturAutoloadRefund.Text = sValues(0)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' F1 runs the same three lookups as the button. Changes to a query or prompt argument need
    ''' making in both handlers.
    ''' </summary>
    Private Sub txtFakturAutoloadRefund_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFakturAutoloadRefund.KeyDown
        If e.KeyCode = Keys.F1 Then
            Select Case cboTransaksiAutoloadRefund.SelectedIndex
                Case 0
                    '---FAKTUR PERSEDIAAN AWAL---
                    sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK FROM TPERSEDIAANAWALA A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE WHERE A.SUPP='" & EscapeSqlValue(frmRefundPembelian.txtSupp.Text) & "' "
                    If ShowPrompt("Prompt Persediaan Awal", sSQL, "TPERSEDIAANAWALA", {"No. Faktur", "Ref", "Tanggal", "Supplier", "Cetak"}, IIf(bAdaToko = False, False, True), {"BUKTI DESC"}, {150, 100, 100, 200, 60}, {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.PersediaanBarang, "", "") Then
                        txtFakturAutoloadRefund.Text = sValues(0)
                    End If
                Case 1
                    '---FAKTUR PEMBELIAN---
                    sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.NETTO,A.ICETAK FROM TBELIA A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE WHERE A.SUPP='" & EscapeSqlValue(frmRefundPembelian.txtSupp.Text) & "'"
                    If ShowPrompt("Prompt Pembelian", sSQL, "TBELIA", {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto", "Cetak"}, IIf(bAdaToko = True, False, True), {"BUKTI DESC"}, {150, 100, 100, 200, 100, 60}, {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.FakturPembelian, "", "") Then
                        txtFakturAutoloadRefund.Text = sValues(0)
                    End If
                Case 2
                    '---TERIMA RETUR---
                    sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.NETTO,A.ICETAK FROM TTERIMARETURA A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE WHERE A.SUPP='" & EscapeSqlValue(frmRefundPembelian.txtSupp.Text) & "'"
                    If ShowPrompt("Prompt Pembelian", sSQL, "TTERIMARETURA", {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto", "Cetak"}, IIf(bAdaToko = True, False, True), {"BUKTI DESC"}, {150, 100, 100, 200, 100, 60}, {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.TerimaRetur, "", "") Then
                        txtFakturAutoloadRefund.Text = sValues(0)
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Progress bar, counter label and log are reset before the run. Update() forces an immediate
    ''' repaint because the whole loop runs on the UI thread without yielding.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        PBAutoloadRefund.Position = 0
        LabelControl8.Text = "1"
        LabelControl8.Update()
        MemoEdit1.Text = ""
        MemoEdit1.Update()

        Select Case cboTransaksiAutoloadRefund.SelectedIndex
            ' Takes every STATUS_SN row with MK='M' whose RELASI is the refund's supplier and
            ' whose KLP and KODE match the current item.
            Case 3 '---FORMAT EXCEL---
                '---CEK STATUS_SN AVAILABLE---
                sSQL = "SELECT SN FROM STATUS_SN WHERE MK='M' AND RELASI='" & EscapeSqlValue(frmRefundPembelian.txtSupp.Text) & "' AND KLP='" & EscapeSqlValue(snKLP) & "' AND KODE='" & EscapeSqlValue(snKode) & "' "
                Dim tb_avail As New DataSet
                tb_avail = GetDataSet("SN", sSQL)
                If tb_avail.Tables("SN").Rows.Count > 0 Then
                    PBAutoloadRefund.Position = 0
                    ' The maximum is the number of SNs found, and the loop calls PerformStep once
                    ' per SN.
                    PBAutoloadRefund.Properties.Maximum = tb_avail.Tables("SN").Rows.Count

                    For lnsn As Integer = 0 To tb_avail.Tables("SN").Rows.Count - 1
                        PBAutoloadRefund.PerformStep()
                        PBAutoloadRefund.Update()

                        ' Shows the SNs left, including the current one. For example, with 5 rows
                        ' the label reads 5, 4, 3, 2, 1. The Integer result is converted to text
                        ' implicitly.
                        LabelControl8.Text = tb_avail.Tables("SN").Rows.Count - lnsn
                        LabelControl8.Update()

                        Dim cSN As String = tb_avail.Tables("SN").Rows(lnsn).Item("SN").ToString
                        ' An SN already stored under this refund note (same SN and NO_NOTA in
                        ' TREFUNDBELIC) is logged as a duplicate and skipped, so running again
                        ' does not insert it twice. The GoTo jumps to the label just before Next
                        ' and acts as Continue.
                        If bValidFieldValue("TREFUNDBELIC", "SN='" & EscapeSqlValue(cSN) & "' AND NO_NOTA='" & EscapeSqlValue(txtNoFaktur.Text) & "'") Then
                            MemoEdit1.Text = MemoEdit1.Text & (cSN & " : " & "Duplikat SN" & vbNewLine)
                            MemoEdit1.Update()
                            GoTo SKIP_LANJUT
                        End If

                        ' Each SN has its own Try, so one failure is logged and the loop goes on.
                        ' The insert and the update are separate ExecuteSQL calls. If a later step
                        ' fails, the TREFUNDBELIC row already written stays, and a later run
                        ' reports that SN as a duplicate.
                        Try
                            ' INPOS is computed once and written both to the new detail row and to
                            ' STATUS_SN, so the two agree.
                            Dim sInPOS As String = GetINPOS(cSN)
                            '---INSERT KE SN DATA CONSIGMENT---
                            sSQL = "INSERT INTO TREFUNDBELIC(RECNUM_BARANG,NO_NOTA,KLP,KODE,SN,GD,DOE,INPOS) VALUES (" & vbNewLine
                            ' GD is looked up from the SN's STATUS_SN row while this insert is
                            ' being built, before the update below runs. DOE is today's date,
                            ' while STATUS_SN.TGL below takes the refund form's date and time.
                            sSQL += "'" & EscapeSqlValue(sRecnuMBARANG) & "','" & EscapeSqlValue(txtNoFaktur.Text) & "','" & EscapeSqlValue(snKLP) & "','" & EscapeSqlValue(snKode) & "','" & EscapeSqlValue(cSN) & "','" & EscapeSqlValue(GetFieldValue("STATUS_SN", "SN='" & EscapeSqlValue(cSN) & "'", "GD", "")) & "','" & Now.ToString("yyyy/MM/dd") & "','" & EscapeSqlValue(sInPOS) & "')" & vbNewLine
                            ' The detail row must be inserted first. The STATUS_SN update then
                            ' overwrites the SN's current state with the refund.
                            ExecuteSQL(sSQL)

                            '---UPDATE STATUS_SN---
                            sSQL = "UPDATE STATUS_SN SET INPOS='" & EscapeSqlValue(sInPOS) & "',JFORM='9',NFORM='Refund Pembelian',BUKTI='" & EscapeSqlValue(txtNoFaktur.Text) & "',REF='" & EscapeSqlValue(frmRefundPembelian.txtRef.Text) & "',"
                            ' Moves the SN to this refund: JFORM '9', NFORM 'Refund Pembelian',
                            ' BUKTI set to the refund note, and RELASI and NRELASI set to the
                            ' supplier.
                            sSQL += "TGL='" & frmRefundPembelian.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & EscapeSqlValue(frmRefundPembelian.txtSupp.Text) & "',NRELASI='" & EscapeSqlValue(frmRefundPembelian.txtNamaSupp.Text) & "',"
                            ' InvariantCulture keeps a dot as the decimal separator. For example,
                            ' 1500.5 is written as 1500.5 rather than 1500,5, which would break
                            ' the SQL on a comma-decimal locale.
                            sSQL += "HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",KET='" & EscapeSqlValue(frmRefundPembelian.txtKet.Text) & "' WHERE SN='" & EscapeSqlValue(cSN) & "'"

                            ExecuteSQL(sSQL)

                            '---Tambahan Jika Refund Belum ada History Refund Pembelian---
                            Dim dblHargaLama As Double = GetFieldValue("TREFUNDBELIB", "RECNUM='" & EscapeSqlValue(sRecnuMBARANG) & "'", "HARGA_LAMA-HARGA", "")
                            ' Only the STATUS_SN branch writes history. The amount is
                            ' HARGA_LAMA-HARGA of the TREFUNDBELIB line sRecnuMBARANG, for example
                            ' 1000000 - 900000 = 100000. A value that cannot convert to Double
                            ' lands in the Catch after the insert and update have already run.
                            Call InsertTHistoris_SN(cSN, frmRefundPembelian.dtTgl.DateTime, txtNoFaktur.Text, frmRefundPembelian.txtRef.Text, frmRefundPembelian.txtNamaSupp.Text, dblHargaLama, sInPOS, False)


                        Catch ex As Exception
                            MemoEdit1.Text = MemoEdit1.Text & (cSN & " : " & ex.Message & vbNewLine)
                            MemoEdit1.Update()
                        End Try

' The label sits right before Next, so jumping here skips only the rest of the current SN.
SKIP_LANJUT:
                    Next

                    '---REFRESH GRID---
                    RefreshGrid(False)

                    ' RefreshGrid and this message run only when at least one SN was found. With
                    ' zero rows the button ends without any message.
                    MsgBox("Proses Selesai", MsgBoxStyle.Information)
                End If
            ' Indices 0 to 2 rebuild the SN list from a source's C detail table, joined through
            ' its B item lines (RECNUM to RECNUM_BARANG) to the A header. The list is filtered by
            ' supplier and item.
            Case Else '---DARI TRANSAKSI YANG SUDAH TERJADI---
                Select Case cboTransaksiAutoloadRefund.SelectedIndex
                    Case 0 '---PERSEDIAAN AWAL---
                        sSQL = "SELECT C.SN FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TPERSEDIAANAWALC C ON B.RECNUM=C.RECNUM_BARANG WHERE A.SUPP='" & EscapeSqlValue(frmRefundPembelian.txtSupp.Text) & "' AND B.KLP='" & EscapeSqlValue(snKLP) & "' AND B.KODE='" & EscapeSqlValue(snKode) & "' "
                        ' A blank invoice box takes SNs from every invoice of the supplier. The
                        ' base query ends in a space so this AND clause stays separated.
                        If Not txtFakturAutoloadRefund.Text = "" Then
                            sSQL = sSQL & "AND A.NO_FAKTUR='" & EscapeSqlValue(txtFakturAutoloadRefund.Text) & "'"
                        End If
                    Case 1 '---PEMBELIAN---
                        sSQL = "SELECT C.SN FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TBELIC C ON B.RECNUM=C.RECNUM_BARANG WHERE A.SUPP='" & EscapeSqlValue(frmRefundPembelian.txtSupp.Text) & "' AND B.KLP='" & EscapeSqlValue(snKLP) & "' AND B.KODE='" & EscapeSqlValue(snKode) & "' "
                        If Not txtFakturAutoloadRefund.Text = "" Then
                            sSQL = sSQL & "AND A.NO_FAKTUR='" & EscapeSqlValue(txtFakturAutoloadRefund.Text) & "'"
                        End If
                    Case 2 '---TERIMA RETUR---
                        sSQL = "SELECT C.SN FROM TTERIMARETURA A INNER JOIN TTERIMARETURB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TTERIMARETURC C ON B.RECNUM=C.RECNUM_BARANG WHERE A.SUPP='" & EscapeSqlValue(frmRefundPembelian.txtSupp.Text) & "' AND B.KLP='" & EscapeSqlValue(snKLP) & "' AND B.KODE='" & EscapeSqlValue(snKode) & "' "
                        If Not txtFakturAutoloadRefund.Text = "" Then
                            sSQL = sSQL & "AND A.NO_FAKTUR='" & EscapeSqlValue(txtFakturAutoloadRefund.Text) & "'"
                        End If
                End Select

                ' Runs the same loop as the STATUS_SN branch, except that it may check sales and
                ' writes no history.
                Dim tb_avail As New DataSet
                tb_avail = GetDataSet("SN", sSQL)
                If tb_avail.Tables("SN").Rows.Count > 0 Then
                    PBAutoloadRefund.Position = 0
                    PBAutoloadRefund.Properties.Maximum = tb_avail.Tables("SN").Rows.Count

                    For lnsn As Integer = 0 To tb_avail.Tables("SN").Rows.Count - 1
                        PBAutoloadRefund.PerformStep()
                        PBAutoloadRefund.Update()

                        LabelControl8.Text = tb_avail.Tables("SN").Rows.Count - lnsn
                        LabelControl8.Update()

                        Dim cSN As String = tb_avail.Tables("SN").Rows(lnsn).Item("SN").ToString
                        If bValidFieldValue("TREFUNDBELIC", "SN='" & EscapeSqlValue(cSN) & "' AND NO_NOTA='" & EscapeSqlValue(txtNoFaktur.Text) & "'") Then
                            MemoEdit1.Text = MemoEdit1.Text & (cSN & " : " & "Duplikat SN" & vbNewLine)
                            MemoEdit1.Update()
                            GoTo SKIP_LANJUT_EKSEKUSI
                        End If

                        '---JIKA DIPILIH VALIDASI PENJUALAN---
                        If cboValidasiAutoloadRefund.SelectedIndex = 1 Then
                            ' With validation option 1 chosen, any SN found in TJUALC is skipped,
                            ' and its sales invoice number is written to the log.
                            If bValidFieldValue("TJUALC", "SN='" & EscapeSqlValue(cSN) & "'") Then
                                MemoEdit1.Text = MemoEdit1.Text & ((cSN & " : " & "Sudah terjual [" & GetFieldValue("TJUALC", "SN='" & EscapeSqlValue(cSN) & "'", "NO_FAKTUR", "") & "]") & vbNewLine)
                                MemoEdit1.Update()
                                GoTo SKIP_LANJUT_EKSEKUSI
                            End If
                        End If

                        Try
                            ' INPOS is shared by the insert and the update, as in the STATUS_SN
                            ' branch.
                            Dim sInPOS As String = GetINPOS(cSN)
                            '---INSERT KE SN DATA CONSIGMENT---
                            sSQL = "INSERT INTO TREFUNDBELIC(RECNUM_BARANG,NO_NOTA,KLP,KODE,SN,GD,DOE,INPOS) VALUES (" & vbNewLine
                            ' GD is copied from STATUS_SN before the update below, and DOE is
                            ' today's date.
                            sSQL += "'" & EscapeSqlValue(sRecnuMBARANG) & "','" & EscapeSqlValue(txtNoFaktur.Text) & "','" & EscapeSqlValue(snKLP) & "','" & EscapeSqlValue(snKode) & "','" & EscapeSqlValue(cSN) & "','" & EscapeSqlValue(GetFieldValue("STATUS_SN", "SN='" & EscapeSqlValue(cSN) & "'", "GD", "")) & "','" & Now.ToString("yyyy/MM/dd") & "','" & EscapeSqlValue(sInPOS) & "')" & vbNewLine
                            ExecuteSQL(sSQL)

                            '---UPDATE STATUS_SN---
                            sSQL = "UPDATE STATUS_SN SET INPOS='" & EscapeSqlValue(sInPOS) & "',JFORM='9',NFORM='Refund Pembelian',BUKTI='" & EscapeSqlValue(txtNoFaktur.Text) & "',REF='" & EscapeSqlValue(frmRefundPembelian.txtRef.Text) & "',"
                            sSQL += "TGL='" & frmRefundPembelian.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & EscapeSqlValue(frmRefundPembelian.txtSupp.Text) & "',NRELASI='" & EscapeSqlValue(frmRefundPembelian.txtNamaSupp.Text) & "',"
                            ' The price is formatted with InvariantCulture here too, so the
                            ' decimal separator is always a dot.
                            sSQL += "HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",KET='" & EscapeSqlValue(frmRefundPembelian.txtKet.Text) & "' WHERE SN='" & EscapeSqlValue(cSN) & "'"

                            ExecuteSQL(sSQL)
                        Catch ex As Exception
                            ' Rereads the SN from the row, which is the same value as cSN. The
                            ' loop then goes on to the next SN.
                            MemoEdit1.Text = MemoEdit1.Text & (tb_avail.Tables("SN").Rows(lnsn).Item("SN").ToString & " : " & ex.Message & vbNewLine)
                            MemoEdit1.Update()
                        End Try
SKIP_LANJUT_EKSEKUSI:
                    Next

                    '---REFRESH GRID---
                    RefreshGrid(False)
                    ' Reached only when the source query returned rows. An empty source ends the
                    ' click silently.
                    MsgBox("Proses Selesai", MsgBoxStyle.Information)
                End If
        End Select


    End Sub

End Class
