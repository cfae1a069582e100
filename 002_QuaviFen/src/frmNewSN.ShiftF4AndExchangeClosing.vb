' Three routines on frmNewSN commit serial numbers staged in IMEITEMP for the current RANDOM_ID
' and txtNoFaktur.Text into a document's tables. Each loads the staged rows into a DataSet and
' shows frmProgress with one step per row. For each serial it makes sure a line row exists in the
' document's B table (TJUALB, TTUKARTAMBAHB or TTRANSFERGUDANGB), stores that row's RECNUM in the
' shared field sRecnuMBARANG, links the serial through a C table row carrying that RECNUM, and
' rewrites the serial's STATUS_SN record. Reference, date, relation and remarks come from the open
' frmPenjualan2, frmTukarTambah or frmTransferAntarGudang, so that form must already hold its
' values.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors

Partial Public Class frmNewSN
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Only IMEITEMP rows with FLAG='1' are handled. After the loop, and even when nothing is
    ''' staged, the routine still refreshes the grids, recalculates totals on frmPenjualan2 and
    ''' calls UpdateBatasKreditPelanggan for the customer.
    ''' </summary>
    Private Sub JualShiftF4_CodingBaru()
        sSQL = "SELECT * FROM IMEITEMP WHERE RANDOM_ID='" & RANDOM_ID & "' AND NO_FAKTUR='" & txtNoFaktur.Text & "' AND FLAG='1'"
        Dim ds As New DataSet
        ds = GetDataSet("IMEITEMP", sSQL)
        ' With no staged rows the progress form is never shown and the loop is skipped.
        If ds.Tables("IMEITEMP").Rows.Count > 0 Then
            frmProgress.Show(Me)
            frmProgress.Text = "Simpan IMEI"
            frmProgress.PB.Properties.Minimum = 0
            frmProgress.PB.Properties.Maximum = ds.Tables("IMEITEMP").Rows.Count
            frmProgress.PB.Properties.Step = 1
            frmProgress.PB.Position = 0
            For n As Integer = 0 To ds.Tables("IMEITEMP").Rows.Count - 1
                Dim snSN As String = ds.Tables("IMEITEMP").Rows(n).Item("SN").ToString
                Dim snKLP As String = ds.Tables("IMEITEMP").Rows(n).Item("KLP").ToString
                Dim snKode As String = ds.Tables("IMEITEMP").Rows(n).Item("KODE").ToString
                Dim snGD As String = ds.Tables("IMEITEMP").Rows(n).Item("GD").ToString
                Dim snHarga As Double = 0.0
                ' The price is chosen here. When MSYSTEM.DEFAULT_HJUAL is 0, MBARANG.HJUAL is
                ' used, replaced by MKLPHARGA.STD_JUAL if the customer has a KLP_HARGA group; any
                ' nonzero setting uses GetHargaJualTerakhir. Example: setting 0, HJUAL 150000, and
                ' a customer group with STD_JUAL 140000 gives 140000.
                If CDbl(GetFieldValue("MSYSTEM", "", "DEFAULT_HJUAL", "")) = 0 Then
                    snHarga = GetFieldValue("MBARANG", "KLP='" & snKLP & "' AND KODE='" & snKode & "'", "HJUAL", "")
                    If GetFieldValue("MPELANGGAN", "KODE='" & frmPenjualan2.txtPelanggan.Text & "'", "KLP_HARGA", "").ToString <> "" Then
                        snHarga = GetFieldValue("MKLPHARGA", "KODE_HARGA='" & GetFieldValue("MPELANGGAN", "KODE='" & frmPenjualan2.txtPelanggan.Text & "'", "KLP_HARGA", "").ToString & "' AND KLP='" & snKLP & "' AND KODE='" & snKode & "'", "STD_JUAL", "")
                    End If
                Else
                    snHarga = GetHargaJualTerakhir(snKLP, snKode)
                End If
                Dim snKeterangan As String = ""

                ' There is one TJUALB line per NO_FAKTUR, KLP, KODE and GD. A new line is written
                ' with QTY 0 and TOTAL 0, and the price is formatted with the invariant culture so
                ' the SQL text always uses a dot as the decimal separator.
                If bValidFieldValue("TJUALB", "NO_FAKTUR='" & txtNoFaktur.Text & "' AND KLP='" & snKLP & "' AND KODE='" & snKode & "' AND GD='" & snGD & "' ") = False Then
                    Dim snINPOS_MBARANG As String = GetINPOS(ModulGlobal.snKLP & "." & ModulGlobal.snKode)
                    Dim snINPOS_IMEITEMP As String = GetINPOS(snKLP & "." & snKode)
                    sSQL = "INSERT INTO TJUALB(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC,NILAI_DISC,HARGA,TOTAL,INPOS)"
                    sSQL &= "VALUES ('" & txtNoFaktur.Text & "','" & snKLP & "','" & snKode & "',1,'" & GetFieldValue("MBARANG", "KLP='" & snKLP & "' AND KODE='" & snKode & "'", "NAMA", "").ToString & "','" & snGD & "',"
                    sSQL &= "0,'" & GetFieldValue("MBARANG", "KLP='" & snKLP & "' AND KODE='" & snKode & "'", "SATUAN", "").ToString & "',0,0," & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",0,'" & snINPOS_IMEITEMP & "')"
                    ExecuteSQL(sSQL)
                    ' The RECNUM of the new line is looked up by NO_FAKTUR, KLP, KODE and INPOS,
                    ' not by GD.
                    sRecnuMBARANG = GetFieldValue("TJUALB", "NO_FAKTUR='" & txtNoFaktur.Text & "' AND KLP='" & snKLP & "' AND KODE='" & snKode & "' AND INPOS='" & snINPOS_IMEITEMP & "' ", "RECNUM", "").ToString
                    frmPenjualan2.RefreshGrid(txtNoFaktur.Text, "")
                Else
                    sRecnuMBARANG = GetFieldValue("TJUALB", "NO_FAKTUR='" & txtNoFaktur.Text & "' AND KLP='" & snKLP & "' AND KODE='" & snKode & "' AND GD='" & snGD & "' ", "RECNUM", "").ToString
                End If

                ' This UPDATE is set-based. It joins STATUS_SN to every staged serial of this KLP,
                ' KODE and GD that has no TJUALC row for the invoice yet, marking them MK='K' and
                ' JFORM='C'. It must run before the TJUALC insert below, because that insert uses
                ' the same anti-join; once the serials are linked they would drop out of this
                ' UPDATE.
                sSQL = "UPDATE STATUS_SN INNER JOIN (SELECT A.SN,A.KLP,A.KODE,A.GD,A.INPOS FROM(SELECT * FROM IMEITEMP WHERE RANDOM_ID='" & RANDOM_ID & "' AND NO_FAKTUR='" & txtNoFaktur.Text & "' AND FLAG='1') AS A LEFT JOIN (SELECT NO_FAKTUR,SN FROM TJUALC WHERE NO_FAKTUR='" & txtNoFaktur.Text & "') AS B ON A.SN=B.SN WHERE B.SN IS NULL AND A.KLP='" & snKLP & "' AND A.KODE='" & snKode & "' AND A.GD='" & snGD & "') A ON STATUS_SN.SN=A.SN SET MK='K',STATUS_SN.INPOS=A.INPOS,JFORM='C',NFORM='Penjualan',BUKTI='" & txtNoFaktur.Text & "',REF='" & frmPenjualan2.txtRef.Text & "',"
                sSQL &= "TGL='" & frmPenjualan2.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & frmPenjualan2.txtPelanggan.Text & "',NRELASI='" & frmPenjualan2.txtNamaPelanggan.Text & "',STATUS_SN.GD='" & snGD & "',NGD='" & GetFieldValue("MGUDANG", "KODE='" & snGD & "'", "NAMA", "").ToString & "',"
                sSQL &= "GD2='',NGD2='',HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",KET='" & frmPenjualan2.txtKet.Text & "' "
                ExecuteSQL(sSQL)

                ' TJUALC rows are inserted for all still-unlinked serials of the group at once,
                ' with RECNUM_BARANG from sRecnuMBARANG. Later iterations for the same group
                ' therefore find nothing left to update or insert. CInt needs the lookup above to
                ' have returned a number.
                sSQL = "INSERT INTO TJUALC(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN) " & vbCrLf
                sSQL &= "SELECT " & CInt(sRecnuMBARANG) & " AS RECNUM_BARANG,'" & txtNoFaktur.Text & "' AS NO_FAKTUR" & _
                        ",A.KLP,A.KODE,A.SN,'" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "'" & _
                        ",A.INPOS,0 FROM(SELECT * FROM IMEITEMP " & _
                        "WHERE RANDOM_ID='" & RANDOM_ID & "' AND NO_FAKTUR='" & txtNoFaktur.Text & "' AND FLAG='1') AS A " & _
                        "LEFT JOIN (SELECT NO_FAKTUR,SN FROM TJUALC WHERE NO_FAKTUR='" & txtNoFaktur.Text & "') AS B " & _
                        "ON A.SN=B.SN WHERE B.SN IS NULL AND A.KLP='" & snKLP & "' AND A.KODE='" & snKode & "' AND A.GD='" & snGD & "'"
                ExecuteSQL(sSQL)

                frmProgress.PB.PerformStep()
                frmProgress.PB.Update()
                ' The label shows how many rows remain after this one; with 5 rows, the first pass
                ' (n=0) shows 4.
                frmProgress.lblInfo.Text = (ds.Tables("IMEITEMP").Rows.Count - 1 - n).ToString & ". " & snKeterangan
                frmProgress.lblInfo.Update()
            Next
            frmProgress.Close()
        End If

        UpdateGridJual()
        frmPenjualan2.RefreshGrid(txtNoFaktur.Text, "")
        frmPenjualan2.HitungTotal()

        UpdateBatasKreditPelanggan(frmPenjualan2.txtPelanggan.Text)
    End Sub
    ''' <summary>
    ''' This uses the same staging read as above but processes serials one at a time. A serial that
    ''' already has a TTUKARTAMBAHC row for this invoice is skipped entirely, including its progress
    ''' step.
    ''' </summary>
    Private Sub TukarTambahClosing()
        sSQL = "SELECT * FROM IMEITEMP WHERE RANDOM_ID='" & RANDOM_ID & "' AND NO_FAKTUR='" & txtNoFaktur.Text & "' AND FLAG='1'"
        Dim ds As New DataSet
        ds = GetDataSet("IMEITEMP", sSQL)
        If ds.Tables("IMEITEMP").Rows.Count > 0 Then
            frmProgress.Show(Me)
            frmProgress.Text = "Simpan IMEI"
            frmProgress.PB.Properties.Minimum = 0
            frmProgress.PB.Properties.Maximum = ds.Tables("IMEITEMP").Rows.Count
            frmProgress.PB.Properties.Step = 1
            frmProgress.PB.Position = 0
            For n As Integer = 0 To ds.Tables("IMEITEMP").Rows.Count - 1
                Dim snSN As String = ds.Tables("IMEITEMP").Rows(n).Item("SN").ToString
                If bValidFieldValue("TTUKARTAMBAHC", "NO_FAKTUR='" & txtNoFaktur.Text & "' AND SN='" & snSN & "'") = False Then
                    Dim snKLP As String = ds.Tables("IMEITEMP").Rows(n).Item("KLP").ToString
                    Dim snKode As String = ds.Tables("IMEITEMP").Rows(n).Item("KODE").ToString
                    Dim snGD As String = ds.Tables("IMEITEMP").Rows(n).Item("GD").ToString
                    ' The price starts at MBARANG.HJUAL and is replaced by MKLPHARGA.STD_JUAL when
                    ' the customer on frmTukarTambah has a price group. No MSYSTEM setting is
                    ' consulted here.
                    Dim snHarga As Double = GetFieldValue("MBARANG", "KLP='" & snKLP & "' AND KODE='" & snKode & "'", "HJUAL", "")
                    ' INPOS is taken from the staged row itself rather than recomputed with
                    ' GetINPOS.
                    Dim snINPOS_IMEITEMP As String = ds.Tables("IMEITEMP").Rows(n).Item("INPOS").ToString
                    Dim snNama As String = GetFieldValue("MBARANG", "KLP='" & snKLP & "' AND KODE='" & snKode & "'", "NAMA", "").ToString
                    If GetFieldValue("MPELANGGAN", "KODE='" & frmTukarTambah.txtPelanggan.Text & "'", "KLP_HARGA", "").ToString <> "" Then
                        snHarga = GetFieldValue("MKLPHARGA", "KODE_HARGA='" & GetFieldValue("MPELANGGAN", "KODE='" & frmTukarTambah.txtPelanggan.Text & "'", "KLP_HARGA", "").ToString & "' AND KLP='" & snKLP & "' AND KODE='" & snKode & "'", "STD_JUAL", "")
                    End If

                    ' The TTUKARTAMBAHB line is only created or looked up when bCtrl_F4 is set.
                    ' Otherwise sRecnuMBARANG keeps whatever value the shared field already held.
                    If bCtrl_F4 Then
                        ' Lines are also matched on HARGA, so the same item and warehouse at two
                        ' different prices get separate lines.
                        If bValidFieldValue("TTUKARTAMBAHB", "NO_FAKTUR='" & txtNoFaktur.Text & "' AND KLP='" & snKLP & "' AND KODE='" & snKode & "' AND GD='" & snGD & "' AND HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & "") = False Then
                            sSQL = "INSERT INTO TTUKARTAMBAHB(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC1,NILAI_DISC1,DISC2,NILAI_DISC2,DISC3,NILAI_DISC3,DISC,NILAI_DISC,HARGA,TOTAL,INPOS)"
                            sSQL &= "VALUES ('" & txtNoFaktur.Text & "','" & snKLP & "','" & snKode & "',1,'" & GetFieldValue("MBARANG", "KLP='" & snKLP & "' AND KODE='" & snKode & "'", "NAMA", "").ToString & "','" & snGD & "',"
                            sSQL &= "0,'" & GetFieldValue("MBARANG", "KLP='" & snKLP & "' AND KODE='" & snKode & "'", "SATUAN", "").ToString & "',0,0,0,0,0,0,0,0," & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",0,'" & GetINPOS(snKLP & "." & snKode) & "')"
                            ExecuteSQL(sSQL)
                            ' The inserted line's RECNUM is read as the highest RECNUM for this
                            ' invoice and item, regardless of GD and price.
                            sRecnuMBARANG = GetFieldValue("TTUKARTAMBAHB", "NO_FAKTUR='" & txtNoFaktur.Text & "' AND KLP='" & snKLP & "' AND KODE='" & snKode & "' ", "MAX(RECNUM)", "").ToString
                        Else
                            sRecnuMBARANG = GetFieldValue("TTUKARTAMBAHB", "NO_FAKTUR='" & txtNoFaktur.Text & "' AND KLP='" & snKLP & "' AND KODE='" & snKode & "' AND GD='" & snGD & "' AND HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & "", "RECNUM", "").ToString
                        End If
                    End If

                    ' If the TTUKARTAMBAHC insert or the STATUS_SN update throws, the message is
                    ' shown and the loop moves on to the next serial. When the insert throws, the
                    ' update for that serial does not run.
                    Try
                        sSQL = "INSERT INTO TTUKARTAMBAHC(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN) VALUES (" & vbCrLf
                        sSQL &= "'" & CInt(sRecnuMBARANG) & "','" & txtNoFaktur.Text & "','" & snKLP & "','" & snKode & "','" & snSN & "','" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "','" & snINPOS_IMEITEMP & "',0)" & vbCrLf
                        ExecuteSQL(sSQL)


                        ' Each serial's STATUS_SN row is rewritten individually by SN, with MK='K'
                        ' and JFORM='G'.
                        sSQL = "UPDATE STATUS_SN SET MK='K',INPOS='" & snINPOS_IMEITEMP & "',JFORM='G',NFORM='Tukar Tambah Keluar',BUKTI='" & txtNoFaktur.Text & "',REF='" & frmTukarTambah.txtRef.Text & "',"
                        sSQL &= "TGL='" & frmTukarTambah.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & frmTukarTambah.txtPelanggan.Text & "',NRELASI='" & frmTukarTambah.txtNamaPelanggan.Text & "',GD='" & snGD & "',NGD='" & GetFieldValue("MGUDANG", "KODE='" & snGD & "'", "NAMA", "").ToString & "',"
                        sSQL &= "GD2='',NGD2='',HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",KET='" & frmTukarTambah.txtKet.Text & "' WHERE SN='" & snSN & "'"
                        ExecuteSQL(sSQL)

                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try

                    ' Only serials processed in this pass advance the bar, so skipped serials
                    ' leave it below Maximum.
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                End If

            Next
            frmProgress.Close()
        End If

    End Sub
    ''' <summary>
    ''' The selection ignores FLAG and keeps only staged serials not yet in TTRANSFERGUDANGC for
    ''' this NO_NOTA. They are written to TTRANSFERGUDANGB and TTRANSFERGUDANGC, and their STATUS_SN
    ''' rows are set to the destination warehouse.
    ''' </summary>
    Private Sub TransferGDShiftF4()
        sSQL = "SELECT A.KLP,A.KODE,A.SN FROM(SELECT * FROM IMEITEMP WHERE RANDOM_ID='" & RANDOM_ID & "' AND NO_FAKTUR='" & txtNoFaktur.Text & "') AS A " & _
               "LEFT JOIN (SELECT NO_NOTA AS NO_FAKTUR,SN FROM TTRANSFERGUDANGC WHERE NO_NOTA='" & txtNoFaktur.Text & "') AS B " & _
                "ON A.SN=B.SN WHERE B.SN IS NULL"
        Dim ds As New DataSet
        ds = GetDataSet("IMEITEMP", sSQL)
        If ds.Tables("IMEITEMP").Rows.Count > 0 Then
            frmProgress.Show(Me)
            frmProgress.Text = "Simpan IMEI"
            frmProgress.PB.Properties.Minimum = 0
            frmProgress.PB.Properties.Maximum = ds.Tables("IMEITEMP").Rows.Count
            frmProgress.PB.Properties.Step = 1
            frmProgress.PB.Position = 0
            For n As Integer = 0 To ds.Tables("IMEITEMP").Rows.Count - 1
                Dim snSN As String = ds.Tables("IMEITEMP").Rows(n).Item("SN").ToString
                Dim snKLP As String = ds.Tables("IMEITEMP").Rows(n).Item("KLP").ToString
                Dim snKode As String = ds.Tables("IMEITEMP").Rows(n).Item("KODE").ToString
                ' The warehouse comes from the shared snGDke rather than from the staged row.
                Dim snGD As String = snGDke
                ' Price and INPOS are derived per serial, not per item, so serials of one item can
                ' fall into different lines.
                Dim snHarga As Double = GetHargaTransferGudang(snSN)
                Dim snINPOS As String = GetINPOS(snSN)
                Dim snNama As String = ""

                ' Each serial is checked again against TTRANSFERGUDANGC when it is processed, so a
                ' serial linked after the initial query is skipped.
                If bValidFieldValue("TTRANSFERGUDANGC", "NO_NOTA='" & EscapeSql(txtNoFaktur.Text) & "' AND SN='" & EscapeSql(snSN) & "'") Then Continue For

                ' Lines are keyed by NO_NOTA, KLP, KODE and HARGA, with HARGA compared as a quoted
                ' invariant-culture string.
                If bValidFieldValue("TTRANSFERGUDANGB", "NO_NOTA='" & txtNoFaktur.Text & "' AND KLP='" & snKLP & "' AND KODE='" & snKode & "' AND HARGA='" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' ") = False Then
                    Dim snINPOS_MBARANG As String = GetINPOS(ModulGlobal.snKLP & "." & ModulGlobal.snKode)
                    sSQL = "INSERT INTO TTRANSFERGUDANGB(NO_NOTA,KLP,KODE,TRACKING,NAMA,QTY,SATUAN,DISC,NILAI_DISC,HARGA,TOTAL,INPOS)"
                    sSQL &= "VALUES ('" & txtNoFaktur.Text & "','" & snKLP & "','" & snKode & "',1,'" & GetFieldValue("MBARANG", "KLP='" & snKLP & "' AND KODE='" & snKode & "'", "NAMA", "").ToString & "',"
                    sSQL &= "0,'" & GetFieldValue("MBARANG", "KLP='" & snKLP & "' AND KODE='" & snKode & "'", "SATUAN", "").ToString & "',0,0," & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",0,'" & GetINPOS(snKLP & "." & snKode) & "')"
                    ExecuteSQL(sSQL)
                    frmTransferAntarGudang.RefreshGrid(txtNoFaktur.Text, "")
                    ' The new line's RECNUM is read as the highest RECNUM for the note and item,
                    ' ignoring price.
                    sRecnuMBARANG = GetFieldValue("TTRANSFERGUDANGB", "NO_NOTA='" & txtNoFaktur.Text & "' AND KLP='" & snKLP & "' AND KODE='" & snKode & "' ", "MAX(RECNUM)", "").ToString
                Else
                    sRecnuMBARANG = GetFieldValue("TTRANSFERGUDANGB", "NO_NOTA='" & txtNoFaktur.Text & "' AND KLP='" & snKLP & "' AND KODE='" & snKode & "' AND HARGA='" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' ", "RECNUM", "").ToString
                End If

                ' The serial is marked MK='M' and JFORM='3'. GD and NGD are taken from the
                ' destination fields on frmTransferAntarGudang, and GD2 and NGD2 are cleared.
                sSQL = "UPDATE STATUS_SN SET MK='M',INPOS='" & snINPOS & "',JFORM='3',NFORM='Transfer Gudang',BUKTI='" & txtNoFaktur.Text & "',REF='" & frmTransferAntarGudang.txtRef.Text & "',"
                sSQL &= "TGL='" & frmTransferAntarGudang.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',GD='" & frmTransferAntarGudang.txtKeGD.Text & "',NGD='" & frmTransferAntarGudang.txtNamaKeGD.Text & "',"
                sSQL &= "GD2='',NGD2='',KET='" & frmTransferAntarGudang.txtKet.Text & "' WHERE SN='" & snSN & "'"
                ExecuteSQL(sSQL)

                ' RECNUM_BARANG is written as the quoted sRecnuMBARANG text without conversion.
                sSQL = "INSERT INTO TTRANSFERGUDANGC(RECNUM_BARANG,NO_NOTA,KLP,KODE,SN,DOE,INPOS) VALUES (" & vbCrLf
                sSQL &= "'" & sRecnuMBARANG & "','" & txtNoFaktur.Text & "','" & snKLP & "','" & snKode & "','" & snSN & "','" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "','" & snINPOS & "')"
                ExecuteSQL(sSQL)

                frmProgress.PB.PerformStep()
                frmProgress.PB.Update()
                ' Because snNama stays empty, the label shows only the remaining count followed by
                ' ". ".
                frmProgress.lblInfo.Text = (ds.Tables("IMEITEMP").Rows.Count - 1 - n).ToString & ". " & snNama
                frmProgress.lblInfo.Update()
            Next
            frmProgress.Close()
        End If
        ' The grids are refreshed even when no serials were staged.
        UpdateGridTransferGudang()
        frmTransferAntarGudang.RefreshGrid(txtNoFaktur.Text, "")
    End Sub

End Class
