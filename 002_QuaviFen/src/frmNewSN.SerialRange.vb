' Turns a numeric range of serial numbers into STATUS_SN records for whichever stock transaction
' form opened this dialog, then lets the user search the serial grid. Each serial is the prefix
' text followed by one number from the range, and sn_Form decides what happens to it: opening
' stock and purchases insert new rows with MK='M', sales mark an in-stock serial MK='K', and
' warehouse transfers move an in-stock serial to the destination warehouse. Each serial runs in
' its own MySQL transaction on the shared CON connection, guarded by the shared bValidTransaction
' flag. Rejected serials and errors are appended to MemoEdit2, while a progress bar and a
' countdown label track the run.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid.Views.Grid
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors

Partial Public Class frmNewSN

    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Walks the range from txtDariRange to txtSampaiRange inclusive. For example, prefix "AB" with
    ''' 9 to 11 gives AB9, AB10 and AB11, with no zero padding. If the end is below the start, the
    ''' loop body never runs, yet the completion message still appears. The outer Catch is empty, so
    ''' an exception that escapes a branch ends the whole run silently and skips the final refresh
    ''' and message.
    ''' </summary>
    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Try
            Dim No As Integer
            Dim SN As String

            ' Clears the progress bar, countdown label and log before the run; Update repaints
            ' them at once, since the loop runs on the UI thread.
            PBRange.Position = 0
            LabelControl13.Text = "1"
            LabelControl13.Update()
            MemoEdit2.Text = ""
            MemoEdit2.Update()

            ' No is the countdown shown in LabelControl13. For 10 to 12 it starts at 2 and shows
            ' 2, 1, then 0 as each serial completes, which is the number still left.
            No = Convert.ToInt32(txtSampaiRange.Value - txtDariRange.Value)
            SN = ""
            PBRange.Properties.Maximum = Convert.ToInt32(txtSampaiRange.Value - txtDariRange.Value)

            ' The loop variable is Decimal because the range editors expose Decimal values, so its
            ' ToString supplies the numeric part of the serial.
            For i As Decimal = txtDariRange.Value To txtSampaiRange.Value
                SN = txtPrefiksRange.Text + i.ToString
                ' The sale and transfer branches read the serial from txtSerial.Text rather than
                ' from SN, so this assignment must come before the Select.
                txtSerial.Text = SN

                ' Each branch uses Continue For to reject a serial, which also skips the progress
                ' step and the countdown update at the end of the loop body.
                Select Case sn_Form
                Case sForm.TPERSEDIAANAWALC
                    Try
                        ' An existing STATUS_SN row for this serial means it cannot be entered
                        ' again, so it is logged and skipped before any connection is opened.
                        If bValidFieldValue("STATUS_SN", "SN='" + SqlText(SN) + "'") Then
                            MemoEdit2.Text = MemoEdit2.Text + SN + " : SN Sudah Ada" + vbNewLine
                            MemoEdit2.Update()
                            Continue For
                        End If

                        ' CON is replaced on every serial and closed at the end of the branch.
                        ' bValidTransaction is reset so that a failure on one serial does not
                        ' carry over to the next.
                        CON = New MySqlConnection(CONNECTION_STRING)
                        CON.Open()
                        Dim Trans As MySqlTransaction = CON.BeginTransaction
                        bValidTransaction = True

                        ' The INPOS value is built from the serial and passed to InsertTableSN
                        ' before it is stored on the STATUS_SN row. If InsertTableSN returns
                        ' False, no row is written, but bValidTransaction stays True and the empty
                        ' transaction is still committed.
                        Dim NewINPOS As String = GetINPOS(SN)
                        If InsertTableSN(NewINPOS, 0) = True Then

                            'STATUS_SN
                            sSQL = "INSERT INTO STATUS_SN(SN,KLP,KODE,MK,INPOS,JFORM,NFORM,BUKTI,REF,TGL,RELASI,NRELASI,GD,NGD,GD2,NGD2,HARGA,KET,SERVICE)"
                            ' The new row records the serial as in stock (MK='M') with JFORM '1'.
                            ' The receipt number and the current item group, code and warehouse
                            ' come from this form's fields.
                            sSQL = sSQL + "VALUES ('" + SqlText(SN) + "','" + SqlText(snKLP) + "','" + SqlText(snKode) + "','M','" + SqlText(NewINPOS) + "','1','Persediaan Barang','" + SqlText(txtNoFaktur.Text) + "',"
                            ' The reference, date, supplier and remarks are read from the open
                            ' frmPersediaanAwal form. The '/' and ':' in the date format are
                            ' replaced by the current culture's separators.
                            sSQL = sSQL + "'" + SqlText(frmPersediaanAwal.txtRef.Text) + "','" + frmPersediaanAwal.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") + "',"
                            ' NGD stores the warehouse name, looked up in MGUDANG by the snGD
                            ' code, with an empty string when no row matches.
                            sSQL = sSQL + "'" + SqlText(frmPersediaanAwal.txtSupp.Text) + "','" + SqlText(frmPersediaanAwal.txtNamaSupp.Text) + "','" + SqlText(snGD) + "','" + SqlText(GetFieldValue("MGUDANG", "KODE='" + SqlText(snGD) + "'", "NAMA", "").ToString) + "',"
                            ' snHarga is written without quotes, as a numeric literal, after
                            ' conversion to text with the invariant culture.
                            sSQL = sSQL + "'',''," & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" + SqlText(frmPersediaanAwal.txtKet.Text) + "','N')"

                            ' A failed insert clears the flag so that the Commit/Rollback decision
                            ' below rolls back this serial only.
                            If bExecuteSQL(sSQL, True, False) = False Then bValidTransaction = False

                            ' The serial box is cleared only when InsertTableSN succeeded.
                            txtSerial.Text = ""
                            txtSerial.Focus()
                        End If

                        If bValidTransaction Then
                            Trans.Commit()
                        Else
                            Trans.Rollback()
                        End If
                        CON.Close()

                        ' The grid is refreshed after every serial, so inserted rows appear while
                        ' the range is still running.
                        RefreshGrid(False)

                    Catch ex As Exception
                        ' An exception is logged against this serial and the loop moves on to the
                        ' next number.
                        MemoEdit2.Text = MemoEdit2.Text + SN + " : " + ex.Message + vbNewLine
                        MemoEdit2.Update()
                    End Try

                ' Purchase path. It mirrors the opening-stock path but writes JFORM '2' and takes
                ' its header fields from frmPembelian.
                Case sForm.TBELIC
                    Try
                        If bValidFieldValue("STATUS_SN", "SN='" + SqlText(SN) + "'") Then
                            MemoEdit2.Text = MemoEdit2.Text + SN + " : SN Sudah Ada" + vbNewLine
                            MemoEdit2.Update()
                            Continue For
                        End If

                        CON = New MySqlConnection(CONNECTION_STRING)
                        CON.Open()
                        Dim Trans As MySqlTransaction = CON.BeginTransaction
                        bValidTransaction = True

                        Dim NewINPOS As String = GetINPOS(SN)
                        If InsertTableSN(NewINPOS, 0) = True Then

                            'STATUS_SN
                            sSQL = "INSERT INTO STATUS_SN(SN,KLP,KODE,MK,INPOS,JFORM,NFORM,BUKTI,REF,TGL,RELASI,NRELASI,GD,NGD,GD2,NGD2,HARGA,KET,SERVICE)"
                            sSQL = sSQL + "VALUES ('" + SqlText(SN) + "','" + SqlText(snKLP) + "','" + SqlText(snKode) + "','M','" + SqlText(NewINPOS) + "','2','Pembelian','" + SqlText(txtNoFaktur.Text) + "',"
                            sSQL = sSQL + "'" + SqlText(frmPembelian.txtRef.Text) + "','" + frmPembelian.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") + "',"
                            sSQL = sSQL + "'" + SqlText(frmPembelian.txtSupp.Text) + "','" + SqlText(frmPembelian.txtNamaSupp.Text) + "','" + SqlText(snGD) + "','" + SqlText(GetFieldValue("MGUDANG", "KODE='" + SqlText(snGD) + "'", "NAMA", "").ToString) + "',"
                            sSQL = sSQL + "'',''," & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" + SqlText(frmPembelian.txtKet.Text) + "','N')"

                            If bExecuteSQL(sSQL, True, False) = False Then bValidTransaction = False

                            txtSerial.Text = ""
                            txtSerial.Focus()
                        End If

                        If bValidTransaction Then
                            Trans.Commit()
                        Else
                            Trans.Rollback()
                        End If
                        CON.Close()

                        RefreshGrid(False)

                    Catch ex As Exception
                        MemoEdit2.Text = MemoEdit2.Text + SN + " : " + ex.Message + vbNewLine
                        MemoEdit2.Update()
                    End Try
                ' Sale path. Unlike the other branches it has no Try of its own, so any exception
                ' here leaves through the outer handler and stops the rest of the range.
                Case sForm.TJUALC
                    If sn_Form = sForm.TJUALC Then
                        'validasi
                        If bValidFieldValue("STATUS_SN", "SN='" + SqlText(txtSerial.Text) + "'") Then
                            If GetFieldValue("STATUS_SN", "SN='" + SqlText(txtSerial.Text) + "'", "MK", "").ToString = "M" Then
                                If bCtrl_F4 = False Then
                                    If GetFieldValue("STATUS_SN", "SN='" + SqlText(txtSerial.Text) + "'", "GD", "").ToString <> snGD Then
                                        MemoEdit2.Text = MemoEdit2.Text + txtSerial.Text + " : Gudang tidak sama dengan gudang status terakhir" + vbNewLine
                                        MemoEdit2.Update()
                                        Continue For
                                    End If
                                End If
                            Else
                                MemoEdit2.Text = MemoEdit2.Text + txtSerial.Text + " : Serial Number sudah terjual/keluar" + vbNewLine
                                MemoEdit2.Update()
                                Continue For
                            End If
                        Else
                            MemoEdit2.Text = MemoEdit2.Text + txtSerial.Text + " : Serial Number tidak ditemukan" + vbNewLine
                            MemoEdit2.Update()
                            Continue For
                        End If

                        If bCtrl_F4 = False Then
                            ' Without bCtrl_F4, the item group and code of the serial must match
                            ' the item being entered. For example, snKLP "A" with snKode "01" is
                            ' compared as "A.01" against the stored KLP.KODE.
                            If (snKLP + "." + snKode).ToString <> (GetFieldValue("STATUS_SN", "SN='" + SqlText(txtSerial.Text) + "'", "KLP", "").ToString + "." + GetFieldValue("STATUS_SN", "SN='" + SqlText(txtSerial.Text) + "'", "KODE", "").ToString).ToString Then
                                MemoEdit2.Text = MemoEdit2.Text + txtSerial.Text + " : Barang tidak sama dengan SN" + vbNewLine
                                MemoEdit2.Update()
                                Continue For
                            End If
                        End If


                        ' The connection and transaction are opened only after all validation
                        ' passes, so rejected serials never touch the database.
                        CON = New MySqlConnection(CONNECTION_STRING)
                        CON.Open()
                        Dim Trans As MySqlTransaction = CON.BeginTransaction
                        bValidTransaction = True

                        ' With bCtrl_F4 set, the item, warehouse and price come from the serial's
                        ' own row instead of the form. These shared sn fields keep their new
                        ' values for the following serials.
                        If bCtrl_F4 = True Then
                            'ambil data dari SN jika gunakan barcode
                            Dim ds As New DataSet
                            ds = GetDataSet("STATUS_SN", "SELECT * FROM STATUS_SN WHERE SN='" + SqlText(txtSerial.Text) + "'")
                            If ds.Tables("STATUS_SN").Rows.Count > 0 Then
                                snKLP = ds.Tables("STATUS_SN").Rows(0)("KLP").ToString
                                snKode = ds.Tables("STATUS_SN").Rows(0)("KODE").ToString
                                snGD = ds.Tables("STATUS_SN").Rows(0)("GD").ToString

                                ' The starting price is the item's HJUAL from MBARANG.
                                snHarga = CType(GetFieldValue("MBARANG", "KLP='" + SqlText(snKLP) + "' AND KODE='" + SqlText(snKode) + "'", "HJUAL", ""), Double)

                                ' If the customer has a KLP_HARGA price group, the price is
                                ' replaced with that group's STD_JUAL for this item from
                                ' MKLPHARGA.
                                If GetFieldValue("MPELANGGAN", "KODE='" + SqlText(frmPenjualan2.txtPelanggan.Text) + "'", "KLP_HARGA", "").ToString <> "" Then
                                    snHarga = CDbl(GetFieldValue("MKLPHARGA", "KODE_HARGA='" + SqlText(GetFieldValue("MPELANGGAN", "KODE='" + SqlText(frmPenjualan2.txtPelanggan.Text) + "'", "KLP_HARGA", "").ToString) + "' AND KLP='" + SqlText(snKLP) + "' AND KODE='" + SqlText(snKode) + "'", "STD_JUAL", ""))
                                End If
                            End If

                            'tambah ke detail penjualan jika belum ada
                            If bValidFieldValue("TJUALB", "NO_FAKTUR='" + SqlText(txtNoFaktur.Text) + "' AND KLP='" + SqlText(snKLP) + "' AND KODE='" + SqlText(snKode) + "' AND GD='" + SqlText(snGD) + "' ") = False Then
                                ' A sales detail line is added only when the invoice has none for
                                ' this item and warehouse. It is created with QTY 0 and TOTAL 0,
                                ' and its INPOS is built from "KLP.KODE" rather than from the
                                ' serial.
                                sSQL = "INSERT INTO TJUALB(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC,NILAI_DISC,HARGA,TOTAL,INPOS)"
                                sSQL = sSQL + "VALUES ('" + SqlText(txtNoFaktur.Text) + "','" + SqlText(snKLP) + "','" + SqlText(snKode) + "',1,'" + SqlText(GetFieldValue("MBARANG", "KLP='" + SqlText(snKLP) + "' AND KODE='" + SqlText(snKode) + "'", "NAMA", "").ToString) + "','" + SqlText(snGD) + "',"
                                sSQL = sSQL + "0,'" + SqlText(GetFieldValue("MBARANG", "KLP='" + SqlText(snKLP) + "' AND KODE='" + SqlText(snKode) + "'", "SATUAN", "").ToString) + "',0,0," & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",0,'" + SqlText(GetINPOS(snKLP + "." + snKode)) + "')"
                                If bExecuteSQL(sSQL, True, False) = False Then bValidTransaction = False
                            End If

                            ' sRecnuMBARANG receives the RECNUM of the detail line that this
                            ' serial belongs to, whether it was just inserted or already present.
                            sRecnuMBARANG = GetFieldValue("TJUALB", "NO_FAKTUR='" + SqlText(txtNoFaktur.Text) + "' AND KLP='" + SqlText(snKLP) + "' AND KODE='" + SqlText(snKode) + "' AND GD='" + SqlText(snGD) + "' ", "RECNUM", "").ToString

                            frmPenjualan2.RefreshGrid(txtNoFaktur.Text, "")
                        End If

                        'update status sn
                        Dim NewINPOS As String = GetINPOS(txtSerial.Text)
                        If InsertTableSN(NewINPOS, 0) = True Then
                            ' Marks the serial as gone out (MK='K', JFORM 'C') and records the
                            ' sale. The customer becomes RELASI and the price used above becomes
                            ' HARGA.
                            sSQL = "UPDATE STATUS_SN SET MK='K',INPOS='" + SqlText(NewINPOS) + "',JFORM='C',NFORM='Penjualan',BUKTI='" + SqlText(txtNoFaktur.Text) + "',REF='" + SqlText(frmPenjualan2.txtRef.Text) + "',"
                            sSQL = sSQL + "TGL='" + frmPenjualan2.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") + "',RELASI='" + SqlText(frmPenjualan2.txtPelanggan.Text) + "',NRELASI='" + SqlText(frmPenjualan2.txtNamaPelanggan.Text) + "',GD='" + SqlText(snGD) + "',NGD='" + SqlText(GetFieldValue("MGUDANG", "KODE='" + SqlText(snGD) + "'", "NAMA", "").ToString) + "',"
                            sSQL = sSQL + "GD2='',NGD2='',HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",KET='" + SqlText(frmPenjualan2.txtKet.Text) + "' WHERE SN='" + SqlText(txtSerial.Text) + "'"
                            If bExecuteSQL(sSQL, True, False) = False Then bValidTransaction = False
                        End If

                        If bValidTransaction Then
                            Trans.Commit()
                        Else
                            Trans.Rollback()
                        End If

                        CON.Close()

                        RefreshGrid(False)
                    End If

                ' Transfer path. The serial keeps MK='M' and only changes warehouse. Its empty
                ' Catch means failures here are not written to the log.
                Case sForm.TTRANSFERGUDANGC
                    Try
                        'validasi
                        If bValidFieldValue("STATUS_SN", "SN='" + SqlText(txtSerial.Text) + "'") Then
                            If GetFieldValue("STATUS_SN", "SN='" + SqlText(txtSerial.Text) + "'", "MK", "").ToString = "M" Then
                                ' Here the source-warehouse check applies whether or not bCtrl_F4
                                ' is set.
                                If GetFieldValue("STATUS_SN", "SN='" + SqlText(txtSerial.Text) + "'", "GD", "").ToString <> snGD Then
                                    MemoEdit2.Text = MemoEdit2.Text + txtSerial.Text + " : Gudang tidak sama dengan gudang status terakhir" + vbNewLine
                                    MemoEdit2.Update()
                                    Continue For
                                End If
                            Else
                                MemoEdit2.Text = MemoEdit2.Text + txtSerial.Text + " : Serial Number sudah terjual/keluar" + vbNewLine
                                MemoEdit2.Update()
                                Continue For
                            End If
                        Else
                            MemoEdit2.Text = MemoEdit2.Text + txtSerial.Text + " : Serial Number tidak ditemukan" + vbNewLine
                            MemoEdit2.Update()
                            Continue For
                        End If

                        If bCtrl_F4 = False Then
                            If (snKLP + "." + snKode).ToString <> (GetFieldValue("STATUS_SN", "SN='" + SqlText(txtSerial.Text) + "'", "KLP", "").ToString + "." + GetFieldValue("STATUS_SN", "SN='" + SqlText(txtSerial.Text) + "'", "KODE", "").ToString).ToString Then
                                MemoEdit2.Text = MemoEdit2.Text + txtSerial.Text + " : Barang tidak sama dengan SN" + vbNewLine
                                MemoEdit2.Update()
                                Continue For
                            End If
                        End If

                        If bCtrl_F4 = True Then
                            'ambil data dari SN jika gunakan barcode
                            Dim ds As New DataSet
                            ds = GetDataSet("STATUS_SN", "SELECT * FROM STATUS_SN WHERE SN='" + SqlText(txtSerial.Text) + "'")
                            If ds.Tables("STATUS_SN").Rows.Count > 0 Then
                                snKLP = ds.Tables("STATUS_SN").Rows(0)("KLP").ToString
                                snKode = ds.Tables("STATUS_SN").Rows(0)("KODE").ToString
                                ' In bCtrl_F4 mode, the transfer price is the HARGA already stored
                                ' on the serial.
                                snHarga = CType(ds.Tables("STATUS_SN").Rows(0)("HARGA"), Double)
                            End If

                            'tambah ke detail transfer jika belum ada
                            If bValidFieldValue("TTRANSFERGUDANGB", "NO_NOTA='" + SqlText(txtNoFaktur.Text) + "' AND HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & " AND KLP='" + SqlText(snKLP) + "' AND KODE='" + SqlText(snKode) + "' ") = False Then
                                ' Transfer detail lines are keyed by note, price and item. The
                                ' same item at two different prices therefore gets two lines.
                                sSQL = "INSERT INTO TTRANSFERGUDANGB(NO_NOTA,KLP,KODE,TRACKING,NAMA,QTY,SATUAN,DISC,NILAI_DISC,HARGA,TOTAL,INPOS)"
                                sSQL = sSQL + "VALUES ('" + SqlText(txtNoFaktur.Text) + "','" + SqlText(snKLP) + "','" + SqlText(snKode) + "',1,'" + SqlText(GetFieldValue("MBARANG", "KLP='" + SqlText(snKLP) + "' AND KODE='" + SqlText(snKode) + "'", "NAMA", "").ToString) + "',"
                                sSQL = sSQL + "0,'" + SqlText(GetFieldValue("MBARANG", "KLP='" + SqlText(snKLP) + "' AND KODE='" + SqlText(snKode) + "'", "SATUAN", "").ToString) + "',0,0," & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",0,'" + SqlText(GetINPOS(snKLP + "." + snKode)) + "')"
                                ' This insert runs before the per-serial transaction is opened,
                                ' and its result does not affect bValidTransaction.
                                ExecuteSQL(sSQL)
                            End If

                            sRecnuMBARANG = GetFieldValue("TTRANSFERGUDANGB", "NO_NOTA='" + SqlText(txtNoFaktur.Text) + "' AND HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & " AND KLP='" + SqlText(snKLP) + "' AND KODE='" + SqlText(snKode) + "' ", "RECNUM", "").ToString

                            ' The transfer form is refreshed by its own txtNota value, not by
                            ' txtNoFaktur.
                            frmTransferAntarGudang.RefreshGrid(frmTransferAntarGudang.txtNota.Text, "")
                        End If

                        ' Only the STATUS_SN update below falls inside this transaction.
                        CON = New MySqlConnection(CONNECTION_STRING)
                        CON.Open()
                        Dim Trans As MySqlTransaction = CON.BeginTransaction
                        bValidTransaction = True

                        'update status sn
                        Dim NewINPOS As String = GetINPOS(txtSerial.Text)
                        If InsertTableSN(NewINPOS, 0) = True Then
                            Try
                                sSQL = "UPDATE STATUS_SN SET MK='M',INPOS='" + SqlText(NewINPOS) + "',JFORM='3',NFORM='Transfer Gudang',BUKTI='" + SqlText(txtNoFaktur.Text) + "',REF='" + SqlText(frmTransferAntarGudang.txtRef.Text) + "',"
                                ' GD and NGD are set to the destination warehouse from
                                ' frmTransferAntarGudang. HARGA is left unchanged.
                                sSQL = sSQL + "TGL='" + frmTransferAntarGudang.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") + "',RELASI='',NRELASI='',GD='" + SqlText(frmTransferAntarGudang.txtKeGD.Text) + "',NGD='" + SqlText(frmTransferAntarGudang.txtNamaKeGD.Text) + "',"
                                sSQL = sSQL + "GD2='',NGD2='',KET='" + SqlText(frmTransferAntarGudang.txtKet.Text) + "' WHERE SN='" + SqlText(txtSerial.Text) + "'"
                                If bExecuteSQL(sSQL, True, False) = False Then bValidTransaction = False
                            Catch ex As Exception
                                ' An exception in the update is turned into a rollback instead of
                                ' escaping to the branch handler.
                                bValidTransaction = False
                            End Try
                        End If

                        If bValidTransaction Then
                            Trans.Commit()

                            ' In this branch the serial box is cleared only after a successful
                            ' commit.
                            txtSerial.Text = ""
                            txtSerial.Focus()
                        Else
                            Trans.Rollback()
                        End If

                        CON.Close()

                        RefreshGrid(False)

                    Catch ex As Exception

                    End Try

                End Select

                ' The progress bar and countdown advance only for serials that reach the end of
                ' the loop body; rejected serials are skipped by Continue For.
                PBRange.PerformStep()
                PBRange.Update()

                LabelControl13.Text = CStr(No)
                LabelControl13.Update()
                No = No - 1
            Next
            ' A final refresh shows the full result. It and the completion message are reached
            ' only if no exception ended the loop.
            RefreshGrid(False)
            MsgBox("Proses Completed", MsgBoxStyle.Information)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Enter runs RefreshGrid with True, then returns focus to the search box.
    ''' </summary>
    Private Sub txtCariSN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCariSN.KeyDown
        If e.KeyCode = Keys.Enter Then
            RefreshGrid(True)

            txtCariSN.Focus()
            ' The whole search text is selected so that the next typed value replaces it.
            txtCariSN.SelectionStart = 0
            txtCariSN.SelectionLength = txtCariSN.Text.Length
        End If
    End Sub

End Class
