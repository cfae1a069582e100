' Handles serial-number scans in the frmNewSN entry form for three flows: two variants of a sales
' refund and the incoming side of a trade-in. Each routine checks txtSerial against the database
' first and exits with a sound and a message when the check fails. It then opens a
' MySqlConnection, begins a transaction and runs its INSERT/UPDATE statements. It commits or rolls
' back according to bValidTransaction, which any failed bExecuteSQL call clears. The routines
' share form-level state (snKLP, snKode, snGD, snHarga, snNota, sRecnuMBARANG, bCtrl_F4, sSQL,
' CON) and read header values from the open frmRefundPenjualan or frmTukarTambah form.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors
Imports MySql.Data.MySqlClient

Partial Public Class frmNewSN
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Inisialisasi Varible"

#End Region

#Region "Subrutin InputSNRefundJual()"
    ''' <summary>
    ''' Records one scanned SN on the current refund nota (snNota). It first ensures a TREFUNDJUALB
    ''' detail row exists and that sRecnuMBARANG points at it. It then links the SN to that row in
    ''' TREFUNDJUALC and moves the SN's STATUS_SN record to the refund document.
    ''' </summary>
    Private Sub InputSNRefundJual()
        Try
            ' The SN must already be known in STATUS_SN; an unknown serial goes to the "tidak
            ' ditemukan" branch below.
            If bValidFieldValue("STATUS_SN", "SN='" & EscapeSql(txtSerial.Text) & "'") = True Then
                ' The SN counts as the customer's if it appears in any of three sources for the
                ' customer on frmRefundPenjualan: a sale (TJUAL), a return replacement
                ' (TGANTIRETUR) or an SN swap (TTUKARSNJUAL, column SN2). Only the row count is
                ' used.
                sSQL = "select * from(select c.SN,A.PELANGGAN from TJUALA A INNER JOIN TJUALB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TJUALC c on B.RECNUM=c.RECNUM_BARANG where c.SN='" & EscapeSql(txtSerial.Text) & "' and A.PELANGGAN='" & EscapeSql(frmRefundPenjualan.txtPelanggan.Text) & "' " & vbCrLf
                sSQL &= "union all" & vbCrLf
                sSQL &= "select c.SN,A.PELANGGAN from TGANTIRETURA A INNER JOIN TGANTIRETURB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TGANTIRETURC c on B.RECNUM=c.RECNUM_BARANG where c.SN='" & EscapeSql(txtSerial.Text) & "' AND A.PELANGGAN='" & EscapeSql(frmRefundPenjualan.txtPelanggan.Text) & "' " & vbCrLf
                sSQL &= "union all" & vbCrLf
                sSQL &= "select SN2 AS SN,PELANGGAN from TTUKARSNJUAL where SN2='" & EscapeSql(txtSerial.Text) & "' AND PELANGGAN='" & EscapeSql(frmRefundPenjualan.txtPelanggan.Text) & "'" & vbCrLf
                sSQL &= ") T1 " & vbCrLf

                Dim DSSN As DataSet = New DataSet
                DSSN = GetDataSet("PELANGGAN", sSQL)

                ' The empty Then means "found, continue"; only a zero count stops the scan.
                If DSSN.Tables("PELANGGAN").Rows.Count > 0 Then
                Else
                    fPlaySound(Application.StartupPath & "\Sound\Error.wav")
                    MsgBox("Serial Number bukan dari Pelanggan " & frmRefundPenjualan.txtNamaPelanggan.Text & "", MsgBoxStyle.Exclamation)
                    txtSerial.Focus()
                    ' Selecting the whole text lets the next scan overwrite the rejected serial
                    ' instead of appending to it.
                    txtSerial.SelectionStart = 0
                    txtSerial.SelectionLength = txtSerial.Text.Length
                    Exit Sub
                End If
            Else
                fPlaySound(Application.StartupPath & "\Sound\Error.wav")
                MsgBox("Serial Number tidak ditemukan", MsgBoxStyle.Exclamation)
                txtSerial.Focus()
                txtSerial.SelectionStart = 0
                txtSerial.SelectionLength = txtSerial.Text.Length
                Exit Sub
            End If

            ' When bCtrl_F4 is off, the SN must belong to the item already chosen. For example,
            ' snKLP "HP" and snKode "001" give "HP.001", and an SN stored as HP.002 is rejected
            ' with the StatusSN display.
            If Not bCtrl_F4 Then
                If snKLP & "." & snKode <> GetFieldValue("STATUS_SN", "SN='" & EscapeSql(txtSerial.Text) & "'", "KLP", "").ToString & "." & GetFieldValue("STATUS_SN", "SN='" & EscapeSql(txtSerial.Text) & "'", "KODE", "").ToString Then
                    ModuleProject.StatusSN(txtSerial.Text, "", False)
                    txtSerial.Focus()
                    txtSerial.SelectionStart = 0
                    txtSerial.SelectionLength = txtSerial.Text.Length
                    Exit Sub
                End If
            Else
            End If
            ' sNoSPK is never assigned in this routine, so every FAKTUR value written below is an
            ' empty string.
            Dim sNoSPK As String = ""
            ' With bCtrl_F4 on, the item is taken from the SN itself rather than from a prior
            ' selection, and snKLP, snKode, snGD and snHarga are overwritten for the rest of the
            ' routine.
            If bCtrl_F4 Then
                Dim DSREFUND As DataSet = New DataSet
                DSREFUND = GetDataSet("STATUS_SN", "SELECT * FROM STATUS_SN WHERE SN='" & EscapeSql(txtSerial.Text) & "'")

                If DSREFUND.Tables("STATUS_SN").Rows.Count > 0 Then
                    snKLP = DSREFUND.Tables("STATUS_SN").Rows(0)("KLP").ToString
                    snKode = DSREFUND.Tables("STATUS_SN").Rows(0)("KODE").ToString
                    snGD = DSREFUND.Tables("STATUS_SN").Rows(0)("GD").ToString
                    snHarga = GetHargaJual_SN_SetelahRefund(txtSerial.Text)
                End If
                ' A detail row is keyed by nota, item and HARGA_LAMA, so the same item refunded at
                ' two different old prices gets two rows. InvariantCulture keeps the decimal point
                ' as "." in the SQL, e.g. 1500000.5 rather than 1500000,5.
                If Not bValidFieldValue("TREFUNDJUALB", "NO_NOTA='" & EscapeSql(snNota) & "' AND KLP='" & EscapeSql(snKLP) & "' AND KODE='" & EscapeSql(snKode) & "' AND HARGA_LAMA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & " ") Then
                    'Save di Detail Refund 
                    sSQL = "INSERT INTO TREFUNDJUALB(NO_NOTA,FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,HARGA_LAMA,HARGA,TOTAL,INPOS)"
                    ' The new row starts with TRACKING 1 and QTY, HARGA and TOTAL of 0; NAMA and
                    ' SATUAN are copied from MBARANG for the item.
                    sSQL &= "VALUES ('" & EscapeSql(snNota) & "','" & EscapeSql(sNoSPK) & "','" & EscapeSql(snKLP) & "','" & EscapeSql(snKode) & "',1,'" & EscapeSql(GetFieldValue("MBARANG", "KLP='" & EscapeSql(snKLP) & "' AND KODE='" & EscapeSql(snKode) & "'", "NAMA", "").ToString) & "','" & EscapeSql(snGD) & "',"
                    sSQL &= "0,'" & EscapeSql(GetFieldValue("MBARANG", "KLP='" & EscapeSql(snKLP) & "' AND KODE='" & EscapeSql(snKode) & "'", "SATUAN", "").ToString) & "'," & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",0,0,'" & EscapeSql(GetINPOS(snKLP & "." & snKode)) & "')"
                    ExecuteSQL(sSQL)
                    ' MAX(RECNUM) picks the newest row for this nota and item, which is the row
                    ' just inserted when RECNUM grows with each insert. It filters without
                    ' HARGA_LAMA, unlike the lookup in the Else branch.
                    sRecnuMBARANG = GetFieldValue("TREFUNDJUALB", "NO_NOTA='" & EscapeSql(snNota) & "' AND KLP='" & EscapeSql(snKLP) & "' AND KODE='" & EscapeSql(snKode) & "' ", "MAX(RECNUM)", "").ToString
                Else
                    sRecnuMBARANG = GetFieldValue("TREFUNDJUALB", "NO_NOTA='" & EscapeSql(snNota) & "' AND KLP='" & EscapeSql(snKLP) & "' AND KODE='" & EscapeSql(snKode) & "' AND HARGA_LAMA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & " ", "RECNUM", "").ToString
                End If

                'Tampilkan Gridnya
                frmRefundPenjualan.RefreshGrid(frmRefundPenjualan.txtNota.Text, "")
            Else
                'UPDATE TRefundJUAL
                sSQL = "UPDATE TREFUNDJUALB SET FAKTUR='" & EscapeSql(sNoSPK) & "' WHERE FAKTUR='' AND NO_NOTA='" & EscapeSql(snNota) & "'"
                ' A failure here only clears bValidTransaction. That flag is reset to True further
                ' down before the transaction, so this result does not decide the commit.
                If bExecuteSQL(sSQL, True, False) = False Then bValidTransaction = False
                'Kita tambahkan Detail barangnya sesuai dengan detail barangnya , 
                'Sekalian ambil no detail SPK nya 
                If Not bValidFieldValue("TREFUNDJUALB", "NO_NOTA='" & EscapeSql(snNota) & "'") Then
                    sSQL = "INSERT INTO TREFUNDJUALB(NO_NOTA,FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,HARGA_LAMA,HARGA,TOTAL,INPOS)" & vbCrLf
                    sSQL &= "SELECT NO_NOTA,'" & EscapeSql(sNoSPK) & "' AS FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,HARGA_LAMA,HARGA,TOTAL,'" & EscapeSql(GetINPOS(snKLP & "." & snKode)) & "' AS INPOS FROM TREFUNDJUALB WHERE RECNUM='" & EscapeSql(sRecnuMBARANG) & "'"
                    ExecuteSQL(sSQL)
                    'Tampilkan Gridnya
                    frmRefundPenjualan.RefreshGrid(frmRefundPenjualan.txtNota.Text, "")
                    ' Switching bCtrl_F4 on makes later scans take the SN-driven branch above,
                    ' which finds or creates rows by item and price.
                    bCtrl_F4 = True
                    sRecnuMBARANG = GetFieldValue("TREFUNDJUALB", "NO_NOTA='" & EscapeSql(snNota) & "' AND KLP='" & EscapeSql(snKLP) & "' AND KODE='" & EscapeSql(snKode) & "' ", "RECNUM", "").ToString
                End If

            End If
            ' CON is the shared connection field; it is replaced on every call and closed at the
            ' end of the normal path.
            CON = New MySqlConnection(CONNECTION_STRING)
            CON.Open()
            Dim TR As MySqlTransaction
            TR = CON.BeginTransaction()
            ' Only failures from here on decide whether TR commits.
            bValidTransaction = True

            Dim snINPOS_SN As String = GetINPOS(txtSerial.Text)

            '2. Insert Tabel Refund Penjualan SN bahan Dustbuk untuk menampung  data SN yang masuk
            sSQL = "INSERT INTO TREFUNDJUALC(RECNUM_BARANG,NO_NOTA,KLP,KODE,SN,GD,DOE,INPOS) " & vbCrLf
            ' CType needs sRecnuMBARANG to hold an integer. An empty value throws, the exception
            ' goes to the outer Catch, and nothing below runs. DOE is stamped with the machine
            ' clock, whereas STATUS_SN.TGL below takes the form's date.
            sSQL &= "VALUES (" & CType(sRecnuMBARANG, Integer) & ",'" & EscapeSql(snNota) & "','" & EscapeSql(snKLP) & "','" & EscapeSql(snKode) & "','" & EscapeSql(txtSerial.Text) & "','" & EscapeSql(GetFieldValue("STATUS_SN", "SN='" & EscapeSql(txtSerial.Text) & "'", "GD", "").ToString) & "','" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "','" & EscapeSql(snINPOS_SN) & "') " & vbCrLf
            If bExecuteSQL(sSQL, True, False) = False Then bValidTransaction = False
            '3. Update sn refund penjualan Ke Status_SN
            sSQL = "UPDATE STATUS_SN SET INPOS='" & EscapeSql(snINPOS_SN) & "',JFORM='H',NFORM='Refund Penjualan',BUKTI='" & EscapeSql(txtNoFaktur.Text) & "',REF='" & EscapeSql(frmRefundPenjualan.txtRef.Text) & "',"
            sSQL &= "TGL='" & frmRefundPenjualan.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & EscapeSql(frmRefundPenjualan.txtPelanggan.Text) & "',NRELASI='" & EscapeSql(frmRefundPenjualan.txtNamaPelanggan.Text) & "',"
            sSQL &= "HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",KET='" & EscapeSql(frmRefundPenjualan.txtKet.Text) & "' WHERE SN='" & EscapeSql(txtSerial.Text) & "'"
            If bExecuteSQL(sSQL, True, False) = False Then bValidTransaction = False

            ' On success both grids are refreshed and the serial box is cleared for the next scan;
            ' on failure the text stays so it can be retried.
            If bValidTransaction Then
                TR.Commit()
                'Aktif lagi kalau mau cari SN 
                'Refresh Grid lagi 
                frmRefundPenjualan.RefreshGrid(snNota, "")
                RefreshGrid(False)
                txtSerial.Text = ""
                txtSerial.Focus()
            Else
                TR.Rollback()
            End If
            CON.Close()
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "Subrutin InputSNRefundJual2()"
    ''' <summary>
    ''' A variant of the refund scan that always requires the SN to match the selected item. It
    ''' refuses a re-refund at the same price and records the SN through InsertTableSN instead of
    ''' building the TREFUNDJUALC row itself.
    ''' </summary>
    Private Sub InputSNRefundJual2()
        Try
            If bValidFieldValue("STATUS_SN", "SN='" & EscapeSql(txtSerial.Text) & "'") = True Then
                sSQL = "select * from(select c.SN,A.PELANGGAN from TJUALA A INNER JOIN TJUALB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TJUALC c on B.RECNUM=c.RECNUM_BARANG where c.SN='" & EscapeSql(txtSerial.Text) & "' and A.PELANGGAN='" & EscapeSql(frmRefundPenjualan.txtPelanggan.Text) & "' " & vbCrLf
                sSQL &= "union all" & vbCrLf
                sSQL &= "select c.SN,A.PELANGGAN from TGANTIRETURA A INNER JOIN TGANTIRETURB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TGANTIRETURC c on B.RECNUM=c.RECNUM_BARANG where c.SN='" & EscapeSql(txtSerial.Text) & "' AND A.PELANGGAN='" & EscapeSql(frmRefundPenjualan.txtPelanggan.Text) & "' " & vbCrLf
                sSQL &= "union all" & vbCrLf
                sSQL &= "select SN2 AS SN,PELANGGAN from TTUKARSNJUAL where SN2='" & EscapeSql(txtSerial.Text) & "' AND PELANGGAN='" & EscapeSql(frmRefundPenjualan.txtPelanggan.Text) & "'" & vbCrLf
                sSQL &= ") T1 " & vbCrLf

                Dim DSSN As DataSet = New DataSet
                DSSN = GetDataSet("PELANGGAN", sSQL)

                If DSSN.Tables("PELANGGAN").Rows.Count > 0 Then
                Else
                    fPlaySound(Application.StartupPath & "\Sound\Error.wav")
                    MsgBox("Serial Number bukan dari Pelanggan " & frmRefundPenjualan.txtNamaPelanggan.Text & "", MsgBoxStyle.Exclamation)
                    txtSerial.Focus()
                    txtSerial.SelectionStart = 0
                    txtSerial.SelectionLength = txtSerial.Text.Length
                    Exit Sub
                End If
            Else
                fPlaySound(Application.StartupPath & "\Sound\Error.wav")
                MsgBox("Serial Number tidak ditemukan", MsgBoxStyle.Exclamation)
                txtSerial.Focus()
                txtSerial.SelectionStart = 0
                txtSerial.SelectionLength = txtSerial.Text.Length
                Exit Sub
            End If
            ' Unlike InputSNRefundJual, this match check is not gated by bCtrl_F4, and it also
            ' plays the error sound.
            If snKLP & "." & snKode <> GetFieldValue("STATUS_SN", "SN='" & EscapeSql(txtSerial.Text) & "'", "KLP", "").ToString & "." & GetFieldValue("STATUS_SN", "SN='" & EscapeSql(txtSerial.Text) & "'", "KODE", "").ToString Then
                fPlaySound(Application.StartupPath & "\Sound\Error.wav")
                ModuleProject.StatusSN(txtSerial.Text, "", False)
                txtSerial.Focus()
                txtSerial.SelectionStart = 0
                txtSerial.SelectionLength = txtSerial.Text.Length
                Exit Sub
            End If
            Dim DSTERIMA As DataSet = New DataSet
            ' Finds the most recent refund that contains this SN, with the price of its detail
            ' row, so a repeat refund can be compared against it.
            sSQL = "SELECT A.NO_NOTA,B.HARGA FROM TREFUNDJUALA A INNER JOIN TREFUNDJUALB B ON A.NO_NOTA=B.NO_NOTA INNER JOIN TREFUNDJUALC C ON B.NO_NOTA=C.NO_NOTA AND B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & EscapeSql(txtSerial.Text) & "' ORDER BY TGL DESC LIMIT 1"
            DSTERIMA = GetDataSet("REFUND", sSQL)
            If DSTERIMA.Tables("REFUND").Rows.Count > 0 Then
                ' The comparison is an exact Double equality. For example, snHarga 1500000 against
                ' a previous HARGA of 1500000 stops the scan and names the earlier nota. A NULL
                ' HARGA makes the conversion throw into the outer Catch.
                If snHarga = CType(DSTERIMA.Tables("REFUND").Rows(0)("HARGA"), Double) Then
                    MsgBox("Harga sama dengan harga refund sebelumnya di no faktur " & DSTERIMA.Tables("REFUND").Rows(0)("NO_NOTA") & " ")
                    Exit Sub
                Else
                    ' At a different price the scan continues; the count of earlier TREFUNDJUALC
                    ' rows for the SN is shown only as information.
                    Dim nSN As Integer = GetFieldCount("TREFUNDJUALC", "SN='" & EscapeSql(txtSerial.Text) & "'", "SN")
                    MsgBox("SN : " & txtSerial.Text & " sudah pernah di refund penjualan sebanyak " & nSN & "x")
                End If
            End If
            CON = New MySqlConnection(CONNECTION_STRING)
            CON.Open()
            Dim TR As MySqlTransaction
            TR = CON.BeginTransaction()
            bValidTransaction = True
            Dim INPOS_SN As String = GetINPOS(txtSerial.Text)
            ' The STATUS_SN update runs only when InsertTableSN returns True. On False,
            ' bValidTransaction stays True, so the transaction commits and the grid refreshes
            ' without the status change.
            If InsertTableSN(INPOS_SN, 0) Then
                Dim SelisihHarga As Double
                Try
                    sSQL = "UPDATE STATUS_SN SET INPOS='" & EscapeSql(INPOS_SN) & "',JFORM='H',NFORM='Refund Penjualan',BUKTI='" & EscapeSql(txtNoFaktur.Text) & "',REF='" & EscapeSql(frmRefundPenjualan.txtRef.Text) & "',"
                    sSQL &= "TGL='" & frmRefundPenjualan.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & EscapeSql(frmRefundPenjualan.txtPelanggan.Text) & "',NRELASI='" & EscapeSql(frmRefundPenjualan.txtNamaPelanggan.Text) & "',"
                    sSQL &= "HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",KET='" & EscapeSql(frmRefundPenjualan.txtKet.Text) & "' WHERE SN='" & EscapeSql(txtSerial.Text) & "'"
                    ' The inner Try turns an exception in this update into a rollback instead of
                    ' leaving the routine through the outer Catch.
                    If bExecuteSQL(sSQL, True, False) = False Then bValidTransaction = False
                Catch exIN As Exception
                    bValidTransaction = False
                End Try
                SelisihHarga = GetFieldValue("TREFUNDJUALB", "RECNUM='" & EscapeSql(sRecnuMBARANG) & "'", "HARGA-HARGA_LAMA", "")
            End If
            ' Only the local grid is refreshed here; frmRefundPenjualan's grid is not touched by
            ' this variant.
            If bValidTransaction Then
                TR.Commit()
                'Refresh Grid lagi 
                RefreshGrid(False)
                txtSerial.Text = ""
                txtSerial.Focus()
            Else
                TR.Rollback()
            End If
            CON.Close()
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "Subrutin InputSNTukarTambahMasuk()"
    ''' <summary>
    ''' Takes in an SN received from the customer on a trade-in. It registers or re-registers the SN
    ''' in STATUS_SN with MK 'M' under the item, warehouse and price already held in snKLP, snKode,
    ''' snGD and snHarga.
    ''' </summary>
    Private Sub InputSNTukarTambahMasuk()
        Try

            Dim PosISN As String
            ' The same SN may appear only once on the current trade-in faktur; a repeat shows its
            ' status and stops.
            If bValidFieldValue("TTUKARTAMBAHC", "NO_FAKTUR='" & EscapeSql(txtNoFaktur.Text) & "' AND SN='" & EscapeSql(txtSerial.Text) & "'") Then
                fPlaySound(Application.StartupPath & "\Sound\Error.wav")
                ModuleProject.StatusSN(txtSerial.Text, "", False)
                txtSerial.Focus()
                txtSerial.SelectionStart = 0
                txtSerial.SelectionLength = txtSerial.Text.Length
                Exit Sub
            End If

            If bValidFieldValue("STATUS_SN", "SN='" & EscapeSql(txtSerial.Text) & "'") = True Then
                ' An SN whose existing STATUS_SN row already has MK 'M' is refused. Any other MK
                ' value, or no row at all, continues.
                If GetFieldValue("STATUS_SN", "SN='" & EscapeSql(txtSerial.Text) & "'", "MK", "").ToString = "M" Then
                    fPlaySound(Application.StartupPath & "\Sound\Error.wav")
                    ModuleProject.StatusSN(txtSerial.Text, "", False)
                    txtSerial.Focus()
                    txtSerial.SelectionStart = 0
                    txtSerial.SelectionLength = txtSerial.Text.Length
                    Exit Sub
                End If
            End If

            CON = New MySqlConnection(CONNECTION_STRING)
            CON.Open()
            Dim TR As MySqlTransaction
            TR = CON.BeginTransaction()
            bValidTransaction = True
            PosISN = GetINPOS(txtSerial.Text)
            ' As in the refund variant, a False result from InsertTableSN skips the STATUS_SN
            ' write but still commits.
            If InsertTableSN(PosISN, 0) Then
                Try
                    ' A serial not seen before gets a fresh STATUS_SN row; a known one is updated
                    ' in place.
                    If Not bValidFieldValue("STATUS_SN", "SN='" & EscapeSql(txtSerial.Text) & "'") Then
                        sSQL = "INSERT INTO STATUS_SN(SN,KLP,KODE,MK,INPOS,JFORM,NFORM,BUKTI,REF,TGL,RELASI,NRELASI,GD,NGD,GD2,NGD2,HARGA,KET,SERVICE)"
                        sSQL &= "VALUES ('" & EscapeSql(txtSerial.Text) & "','" & EscapeSql(snKLP) & "','" & EscapeSql(snKode) & "','M','" & EscapeSql(PosISN) & "','8','Tukar Tambah Masuk','" & EscapeSql(txtNoFaktur.Text) & "',"
                        sSQL &= "'" & EscapeSql(frmTukarTambah.txtRef.Text) & "','" & frmTukarTambah.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',"
                        sSQL &= "'" & EscapeSql(frmTukarTambah.txtSupp.Text) & "','" & EscapeSql(frmTukarTambah.txtNamaSupp.Text) & "','" & EscapeSql(snGD) & "','" & EscapeSql(GetFieldValue("MGUDANG", "KODE='" & EscapeSql(snGD) & "'", "NAMA", "").ToString) & "',"
                        ' GD2 and NGD2 start empty and SERVICE starts as 'N'; RELASI and NRELASI
                        ' take the supplier fields of frmTukarTambah.
                        sSQL &= "'',''," & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" & EscapeSql(frmTukarTambah.txtKet.Text) & "','N')"
                        If bExecuteSQL(sSQL, True, False) = False Then bValidTransaction = False
                        '2. Update sn beli ditabel Status_SN
                    Else
                        ' The update overwrites KLP and KODE with the currently selected item, so
                        ' a known SN is re-filed under whatever item is being entered. NGD is
                        ' looked up from MGUDANG by snGD.
                        sSQL = "UPDATE STATUS_SN SET MK='M',INPOS='" & EscapeSql(PosISN) & "',JFORM='8',NFORM='Tukar Tambah Masuk',BUKTI='" & EscapeSql(txtNoFaktur.Text) & "',REF='" & EscapeSql(frmTukarTambah.txtRef.Text) & "',KLP='" & EscapeSql(snKLP) & "',KODE='" & EscapeSql(snKode) & "',"
                        sSQL &= "TGL='" & frmTukarTambah.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & EscapeSql(frmTukarTambah.txtSupp.Text) & "',NRELASI='" & EscapeSql(frmTukarTambah.txtNamaSupp.Text) & "',GD='" & EscapeSql(snGD) & "',NGD='" & EscapeSql(GetFieldValue("MGUDANG", "KODE='" & EscapeSql(snGD) & "'", "NAMA", "").ToString) & "',"
                        sSQL &= "GD2='',NGD2='',HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",KET='" & EscapeSql(frmTukarTambah.txtKet.Text) & "' WHERE SN='" & EscapeSql(txtSerial.Text) & "'"
                        If bExecuteSQL(sSQL, True, False) = False Then bValidTransaction = False
                    End If
                Catch ex As Exception
                    bValidTransaction = False
                End Try
            End If
            ' Clearing and refocusing happen only after a commit, so a rolled-back scan keeps its
            ' text.
            If bValidTransaction Then
                TR.Commit()
                txtSerial.Text = ""
                txtSerial.Focus()
                RefreshGrid(False)
            Else
                TR.Rollback()

            End If
            CON.Close()
        Catch ex As Exception

        End Try
    End Sub
#End Region
End Class
