' Manages access levels stored in table MLEVEL. Each level owns one row per menu, master,
' transaction, report and utility code, with flag columns TAMBAH, EDIT, HAPUS, CETAK and TAMPIL.
' The level list leaves out ADMIN. Focusing a level first backfills its missing code rows through
' CekData, then RefreshGrid loads five grids, one per TIPE. Grid edits are written back through
' the matching adapter when a row is updated, while the buttons set one flag for a whole TIPE with
' a direct UPDATE. Adding a level seeds the full code set with the flags off, and deleting removes
' all its rows unless MLOGIN still uses the level.
Imports MySql.Data.MySqlClient
Imports BELREVEX
Imports BELREVEX.CELLULAR
Public Class frmLevel

    ''' <summary>
    ''' There are five table, adapter and builder sets, one per TIPE. RefreshGrid fills them and the
    ''' SaveGridData methods write through them. The suffix does not follow the grid order: set 3
    ''' serves Utility and set 4 serves MENU, so a change to one grid must touch the matching pair.
    ''' </summary>
    Dim dtRetail As DataTable
    Dim daRetail As MySqlDataAdapter
    Dim cbRetail As MySqlCommandBuilder

    Dim dtRetail1 As DataTable
    Dim daRetail1 As MySqlDataAdapter
    Dim cbRetail1 As MySqlCommandBuilder

    Dim dtRetail2 As DataTable
    Dim daRetail2 As MySqlDataAdapter
    Dim cbRetail2 As MySqlCommandBuilder

    Dim dtRetail3 As DataTable
    Dim daRetail3 As MySqlDataAdapter
    Dim cbRetail3 As MySqlCommandBuilder

    Dim dtRetail4 As DataTable
    Dim daRetail4 As MySqlDataAdapter
    Dim cbRetail4 As MySqlCommandBuilder

    ''' <summary>
    ''' Escapes a value for use inside a single-quoted MySQL literal using the connector's
    ''' EscapeString, so a level name containing a quote or backslash does not break the statement.
    ''' Nothing and DBNull become the empty string, so a missing grid value produces LVL='' instead
    ''' of an exception here.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Return MySqlHelper.EscapeString(value.ToString)
    End Function

    ''' <summary>
    ''' Reloads the five permission grids for level sKey. Each grid runs the same SELECT with its
    ''' own TIPE value, sorted by MODUL and then KET, plus the module clause chosen below. The
    ''' tables and adapters are rebuilt on every call, so anything still unsaved in the previous
    ''' tables is dropped; the SaveGridData methods write each edit when its row is updated, before
    ''' any refresh.
    ''' </summary>
    Private Sub RefreshGrid(ByVal sKey As String)
        Try
            ' Builds an extra module clause from the running edition. IFNULL makes a row with no
            ' MODUL count as CELLULAR. Example: the SERVICE master row Master Karyawan appears
            ' under MBO, is hidden under ELE, and under SVC only SERVICE rows show. An edition not
            ' listed leaves x empty, so every module is shown.
            Dim x As String = ""
            Select Case CELLULAR.sVersi
                Case CELLULAR.eVersi.ELE, CELLULAR.eVersi.FMB, CELLULAR.eVersi.SSB
                    x = "AND IFNULL(MODUL,'CELLULAR')='CELLULAR'"
                Case CELLULAR.eVersi.MBO
                    x = "AND IFNULL(MODUL,'CELLULAR') IN ('CELLULAR','SERVICE')"
                Case CELLULAR.eVersi.SVC
                    x = "AND IFNULL(MODUL,'CELLULAR')='SERVICE'"
            End Select

            '----------------------------------------------------------
            ' TAMPILKAN TOOLBAR UNTUK TRANSAKSI
            '----------------------------------------------------------
            daRetail = New MySqlDataAdapter("SELECT * FROM MLEVEL WHERE LVL='" & SqlText(sKey) & "' AND TIPE='Transaksi' " & x & " ORDER BY MODUL,KET", CN)
            ' The command builder lets the adapter derive UPDATE statements from this SELECT *
            ' when a SaveGridData method calls Update. It can only do so when the selected columns
            ' include a primary or unique key of MLEVEL.
            cbRetail = New MySqlCommandBuilder(daRetail)
            dtRetail = New DataTable
            daRetail.Fill(dtRetail)

            gridTransaksi.DataSource = dtRetail

            '----------------------------------------------------------
            ' TAMPILKAN TOOLBAR UNTUK LAPORAN
            '----------------------------------------------------------
            daRetail1 = New MySqlDataAdapter("SELECT * FROM MLEVEL WHERE LVL='" & SqlText(sKey) & "' AND TIPE='Laporan' " & x & " ORDER BY MODUL,KET", CN)
            cbRetail1 = New MySqlCommandBuilder(daRetail1)
            dtRetail1 = New DataTable
            daRetail1.Fill(dtRetail1)

            gridLaporan.DataSource = dtRetail1

            '----------------------------------------------------------
            ' TAMPILKAN TOOLBAR UNTUK MASTER
            '----------------------------------------------------------
            daRetail2 = New MySqlDataAdapter("SELECT * FROM MLEVEL WHERE LVL='" & SqlText(sKey) & "' AND TIPE='Master' " & x & " ORDER BY MODUL,KET", CN)
            cbRetail2 = New MySqlCommandBuilder(daRetail2)
            dtRetail2 = New DataTable
            daRetail2.Fill(dtRetail2)

            gridMaster.DataSource = dtRetail2

            '----------------------------------------------------------
            ' TAMPILKAN TOOLBAR UNTUK MENU
            '----------------------------------------------------------
            daRetail4 = New MySqlDataAdapter("SELECT * FROM MLEVEL WHERE LVL='" & SqlText(sKey) & "' AND TIPE='MENU' " & x & " ORDER BY MODUL,KET", CN)
            cbRetail4 = New MySqlCommandBuilder(daRetail4)
            dtRetail4 = New DataTable
            daRetail4.Fill(dtRetail4)

            gridMenu.DataSource = dtRetail4

            '----------------------------------------------------------
            ' TAMPILKAN TOOLBAR UNTUK UTILITY
            '----------------------------------------------------------
            daRetail3 = New MySqlDataAdapter("SELECT * FROM MLEVEL WHERE LVL='" & SqlText(sKey) & "' AND TIPE='Utility' " & x & " ORDER BY MODUL,KET", CN)
            cbRetail3 = New MySqlCommandBuilder(daRetail3)
            dtRetail3 = New DataTable
            daRetail3.Fill(dtRetail3)

            gridUtility.DataSource = dtRetail3

        Catch ex As Exception
            ' A failing query shows its message and skips the remaining sections. Grids after the
            ' failing one keep the rows of the previously shown level.
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The button and the F2 key both go through commandTambah.
    ''' </summary>
    Private Sub cmdTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        commandTambah()
    End Sub
    ''' <summary>
    ''' Asks for a new level name and creates it. Cancelling the input box or leaving it blank gives
    ''' an empty string, and nothing happens. ADMIN and ADMINISTRATOR are refused in any letter case
    ''' because the upper-cased text is compared, so "admin" is rejected too. A True from
    ''' bValidFieldValue is treated as "already exists". Only a new name reaches SimpanData.
    ''' </summary>
    Private Sub commandTambah()
        Dim sLvl As String = ""

        sLvl = InputBox("Masukkan Nama Level : ", "Input Level", "").ToString

        If sLvl <> "" Then
            If sLvl.ToUpper = "ADMIN" Or sLvl.ToUpper = "ADMINISTRATOR" Then
                MsgBox("Level 'ADMIN' atau 'ADMINISTRATOR' tidak diperbolehkan.", vbInformation, "Message")
                Exit Sub
            Else
                ' Existence is tested on LVL alone, so any existing row of that level, of any
                ' TIPE, blocks the name.
                If bValidFieldValue("MLEVEL", "LVL='" & SqlText(sLvl) & "'") Then
                    MsgBox("Level " & sLvl & " sudah ada.", vbInformation, "Message")
                    Exit Sub
                End If

                SimpanData(sLvl)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Seeds a new level with the full code set: 8 menu, 14 master, 59 transaction, 37 report and 4
    ''' utility codes, 122 rows in all. Each group is a set of parallel arrays read with the same
    ''' index i: the code goes to NAMA, the display text to KET and the module to MODUL. These
    ''' arrays must match the copies in CekData. A code listed only here is given to new levels but
    ''' never backfilled into existing ones.
    ''' </summary>
    Private Sub SimpanData(ByVal sLEVEL As String)
        Dim MENUS() As String = {"MENU1", "MENU2", "MENU3", "MENU4", "MENU5", "MENU6", "MENU7", "MENU_GL"}
        Dim NMMENUS() As String = {"PERSEDIAAN", "PEMBELIAN", "PENJUALAN", "RETUR", "KEUANGAN", "AKUNTING", "UTILITI", "GENERAL LEDGER"}
        Dim TIPEMENU As String = "MENU"
        ' All menu rows are CELLULAR, so under the SVC edition the menu grid shows none of them.
        Dim MODULMENU() As String = {"CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR"}

        ' The parallel arrays must keep equal length. If NMMaster or ModulMaster were shorter than
        ' KDMaster, the loop below would raise an index error partway through and leave the level
        ' with only some of its rows. Codes need not be consecutive; M12 is not listed.
        Dim KDMaster() As String = {"M1", "M2", "M3", "M4", "M5", "M6", "M7", "M8", "M9", "M10", "M11", "M13", "M14", "M15"}
        Dim NMMaster() As String = {"Gudang", "Satuan", "Kel. Barang", "Barang", "Kel. Harga", "Kel. Supplier", "Supplier", "Salesman", "Kel. Pelanggan", "Pelanggan", "Tipe Bayar", "Cetak Barcode", "Blacklist Pelanggan", "Master Karyawan"}
        Dim TipeMaster As String = "Master"
        ' Only the last master entry, M15, is SERVICE; the other thirteen are CELLULAR.
        Dim ModulMaster() As String = {"CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "SERVICE"}

        ' There are 59 transaction codes. The module is chosen by position: indices 27 to 35, TS1
        ' through TS8 including TS4B, are SERVICE and the rest are CELLULAR. For example, T1 at
        ' index 0 and RS1 at index 38 are both CELLULAR.
        Dim KDTransaksi() As String = {"T1", "T2", "T3", "T4", "T5", "T6", "T7", "T8", "T9", "T10", "T11", "T12", "T13", "T14", "T15", "T16", "T17", "T18", "T19", "T20", "T21", "T22", "T23", "T24", "T25", "T26", "TF6", "TS1", "TS2", "TS3", "TS4", "TS4B", "TS5", "TS6", "TS7", "TS8", "TF2", "TF3", "RS1", "RS2", "RS3", "RS4", "RS5", "RS6", "RS7", "RS8", "GL-M1", "GL-M2", "GL-M3", "GL-M4", "GL-M5", "GL-M6", "GL-T1", "GL-T2", "GL-T3", "GL-T4", "GL-T5", "GL-T6", "T27"}
        Dim NMTrans() As String = {"Persediaan Awal", "Transfer Gudang", "Pembelian", "Tukar Imei Beli", "Penjualan", "Tukar Imei Jual", "Retur Pembelian", "Retur Penjualan", "Refund Pembelian", "Refund Penjualan", "Hutang Dagang Awal", "Pembayaran", "Nota Debet", "Piutang Dagang Awal", "Penerimaan", "Nota Kredit", "Tukar Tambah", "Pengajuan Refund Beli", "Pengajuan Refund Jual", "Adjustment Stock", "Terima Retur", "Ganti Retur", "Kas/Bank Masuk", "Kas/Bank Keluar", "POS", "Auto Generate Keuangan", "Tagihan Collector", _
                                   "Service Masuk", "Pengerjaan Service", "Service External", "Potong Nota Pelanggan", "Potong Nota Supplier", "Swap Imei Service", "Kembali External", "Service Selesai", "Reject Service", "Uang Muka Pembelian", "Uang Muka Penjualan", "Retur Service Supplier", "Terima Service Supplier", "Potong Nota Supplier", "Terima Uang Service", "Retur Service Pelanggan", "Ganti Service Pelanggan", "Potong Nota Pelanggan", "Ganti Uang Service", _
                                   "[GL] Akun Perkiraan", "[GL] Sub Akun Perkiraan", "[GL] Form Neraca", "[GL] Form Laba Rugi", "[GL] Setting Perkiraan Master Trading", "[GL] Posting GL", "[GL] Neraca Saldo", "[GL] Aktiva Tetap", "[GL] Jurnal UMUM", "[GL] Jurnal Berulang", "[GL] Kas Masuk GL", "[GL] Kas Keluar GL", "Transfer Kas/Bank"}
        Dim TipeTrans As String = "Transaksi"
        ' Laid out in rows of nine: 27 CELLULAR, then 9 SERVICE, then 23 CELLULAR, 59 in total,
        ' matching KDTransaksi entry for entry.
        Dim ModulTrans() As String = {"CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", _
                                      "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", _
                                      "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", _
                                      "SERVICE", "SERVICE", "SERVICE", "SERVICE", "SERVICE", "SERVICE", "SERVICE", "SERVICE", "SERVICE", _
                                      "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", _
                                      "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", _
                                      "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR"}

        ' There are 37 report codes. Index 21, L24 with text Laba Rugi Service, is the only
        ' SERVICE entry in ModulLap.
        Dim KDLaporan() As String = {"L1", "L2", "L3", "L4", "L5A", "L5B", "L6", "L7", "L8", "L9", "L10", "L11", "L12", "L13", "L14", "L15", "L16", "L17", "L18", "L19", "L22", "L24", "GL-L1", "GL-L2", "GL-L3", "GL-L4", "GL-L5", "GL-L6", "GL-L7", "GL-L8", "GL-L9", "GL-L10", "LJ1", "LJ2", "LJ3", "LJ4", "LJ5"}
        Dim NMLaporan() As String = {"Status SN", "Historis SN", "Kartu Stock", "Historis Barang", "Persediaan Akhir", "Persediaan Akhir Tanpa Harga", "Mutasi Persediaan", "Proses Update Harga Master Barang", "Penjualan Barang Terlaris", "Lap. Barang Tidak Bergerak", "Grafik Penjualan Bulanan", "Grafik Penjualan Terlaris", "Laporan Jatuh Tempo", "Laporan Harian", "Laporan Hutang Dagang", "Laporan Piutang Dagang", "Laporan Kas", "Laporan Mutasi Kas/Bank", "Laporan Rugi/Laba", "Proses Update Master Pelanggan", "Laporan Komisi Sales", "Laba Rugi Service", "[GL] Neraca Percobaan", "[GL] Buku Besar", "[GL] Lap. Jurnal Trading", "[GL] Lap. Aktiva Tetap", "[GL] Lap. Jurnal UMUM", "[GL] Lap. Jurnal Berulang", "[GL] Lap. Kas GL", "[GL] SN - Laba/Rugi", "[GL] GL - Laba/Rugi", "[GL] GL - Neraca Saldo", "Lap. Penjualan", "Lap. Penjualan Detil", "Rekap Penjualan", "Daftar Imei Penjualan", "Daftar Imei Penjualan - Grid"}
        Dim TipeLap As String = "Laporan"
        Dim ModulLap() As String = {"CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", _
                                    "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", _
                                    "CELLULAR", "CELLULAR", "CELLULAR", "SERVICE", _
                                    "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", _
                                    "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR"}

        ' Four utility codes. The insert below turns TAMPIL on only for index 3, U4.
        Dim KDUtility() As String = {"U1", "U2", "U3", "U4"}
        Dim NMUtility() As String = {"Master User", "Master Level", "Design Report", "Tampilkan Harga HPP"}
        Dim TipeUtility As String = "Utility"
        Dim ModulUtility() As String = {"CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR"}

        ' Every seed row starts with TAMBAH, EDIT, HAPUS, CETAK and TAMPIL at 0, apart from U4
        ' below. Each INSERT is a separate ExecuteSQL call, one statement per code. Only the level
        ' name comes from the user and goes through SqlText; the other values are fixed literals
        ' from the arrays.
        For i As Integer = 0 To MENUS.Length - 1
            sSQL = "INSERT INTO MLEVEL (LVL,KET,NAMA,TIPE,TAMBAH,EDIT,HAPUS,CETAK,TAMPIL,MODUL) VALUES ('" & SqlText(sLEVEL) & "','" & NMMENUS(i) & "','" & MENUS(i) & "','" & TIPEMENU & "',0,0,0,0,0,'" & MODULMENU(i) & "')"
            ExecuteSQL(sSQL)
        Next

        '----------------------------------------------------------
        ' menangani pembuatan hak akses master
        '----------------------------------------------------------
        For i As Integer = 0 To KDMaster.Length - 1
            sSQL = "INSERT INTO MLEVEL (LVL,KET,NAMA,TIPE,TAMBAH,EDIT,HAPUS,CETAK,TAMPIL,MODUL) VALUES ('" & SqlText(sLEVEL) & "','" & NMMaster(i) & "','" & KDMaster(i) & "','" & TipeMaster & "',0,0,0,0,0,'" & ModulMaster(i) & "')"
            ExecuteSQL(sSQL)
        Next

        '----------------------------------------------------------
        ' menangani pembuatan hak akses transaksi
        '----------------------------------------------------------
        For i As Integer = 0 To KDTransaksi.Length - 1
            ' KET receives NMTrans(i) and NAMA receives KDTransaksi(i). Example: i = 2 inserts KET
            ' Pembelian, NAMA T3, TIPE Transaksi, MODUL CELLULAR.
            sSQL = "INSERT INTO MLEVEL (LVL,KET,NAMA,TIPE,TAMBAH,EDIT,HAPUS,CETAK,TAMPIL,MODUL) VALUES ('" & SqlText(sLEVEL) & "','" & NMTrans(i) & "','" & KDTransaksi(i) & "','" & TipeTrans & "',0,0,0,0,0,'" & ModulTrans(i) & "')"
            ExecuteSQL(sSQL)
        Next

        '----------------------------------------------------------
        ' menangani pembuatan hak akses laporan
        '----------------------------------------------------------
        For i As Integer = 0 To KDLaporan.Length - 1
            sSQL = "INSERT INTO MLEVEL (LVL,KET,NAMA,TIPE,TAMBAH,EDIT,HAPUS,CETAK,TAMPIL,MODUL) VALUES ('" & SqlText(sLEVEL) & "','" & NMLaporan(i) & "','" & KDLaporan(i) & "','" & TipeLap & "',0,0,0,0,0,'" & ModulLap(i) & "')"
            ExecuteSQL(sSQL)
        Next

        '----------------------------------------------------------
        ' menangani pembuatan hak akses utility
        '----------------------------------------------------------
        For i As Integer = 0 To KDUtility.Length - 1
            ' IIf gives 1 only at i = 3, so U4 Tampilkan Harga HPP starts with TAMPIL 1 while U1
            ' to U3 start at 0. The four zeros before it are TAMBAH, EDIT, HAPUS and CETAK.
            sSQL = "INSERT INTO MLEVEL (LVL,KET,NAMA,TIPE,TAMBAH,EDIT,HAPUS,CETAK,TAMPIL,MODUL) VALUES ('" & SqlText(sLEVEL) & "','" & NMUtility(i) & "','" & KDUtility(i) & "','" & TipeUtility & "',0,0,0,0," & IIf(i = 3, "1", "0") & ",'" & ModulUtility(i) & "')"
            ExecuteSQL(sSQL)
        Next

        ' Reloads the level list so the new name appears. DISTINCT reduces the 122 rows of a level
        ' to one line, and ADMIN is left out. The command and adapter are disposed after the fill,
        ' while the DataSet stays bound to the grid. The same query also runs in frmLevel_Load and
        ' commandHapus.
        rsCMD = New MySqlCommand("SELECT DISTINCT LVL FROM MLEVEL WHERE LVL NOT IN ('ADMIN')", CN)
        rsCMD.CommandType = CommandType.Text
        rsDA = New MySqlDataAdapter(rsCMD)
        Dim ds As New DataSet
        rsDA.Fill(ds)

        grdGrid.DataSource = ds.Tables(0)
        rsCMD.Dispose()
        rsDA.Dispose()
    End Sub
    ''' <summary>
    ''' Backfills a level using the same arrays as SimpanData: for each code, it inserts a row only
    ''' when the level has no row with that NAMA. The focus-change handler calls it before
    ''' RefreshGrid, so codes added to these arrays reach existing levels the next time they are
    ''' selected. The match is on NAMA only. Changing a KET or MODUL value here does not alter rows
    ''' that already exist, and renaming a code adds a new row beside the old one. Each call makes
    ''' one existence query per code, 122 in all, plus one insert per missing code.
    ''' </summary>
    Public Sub CekData(ByVal sLEVEL As String)
        '----------------------------------------------------------
        ' menangani pembuatan hak akses menu
        '----------------------------------------------------------
        Dim MENUS() As String = {"MENU1", "MENU2", "MENU3", "MENU4", "MENU5", "MENU6", "MENU7", "MENU_GL"}
        Dim NMMENUS() As String = {"PERSEDIAAN", "PEMBELIAN", "PENJUALAN", "RETUR", "KEUANGAN", "AKUNTING", "UTILITI", "GENERAL LEDGER"}
        Dim TIPEMENU As String = "MENU"
        Dim MODULMENU() As String = {"CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR"}

        '----------------------------------------------------------
        ' MASTER
        '----------------------------------------------------------
        Dim KDMaster() As String = {"M1", "M2", "M3", "M4", "M5", "M6", "M7", "M8", "M9", "M10", "M11", "M13", "M14", "M15"}
        Dim NMMaster() As String = {"Gudang", "Satuan", "Kel. Barang", "Barang", "Kel. Harga", "Kel. Supplier", "Supplier", "Salesman", "Kel. Pelanggan", "Pelanggan", "Tipe Bayar", "Cetak Barcode", "Blacklist Pelanggan", "Master Karyawan"}
        Dim TipeMaster As String = "Master"
        Dim ModulMaster() As String = {"CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "SERVICE"}

        Dim KDTransaksi() As String = {"T1", "T2", "T3", "T4", "T5", "T6", "T7", "T8", "T9", "T10", "T11", "T12", "T13", "T14", "T15", "T16", "T17", "T18", "T19", "T20", "T21", "T22", "T23", "T24", "T25", "T26", "TF6", "TS1", "TS2", "TS3", "TS4", "TS4B", "TS5", "TS6", "TS7", "TS8", "TF2", "TF3", "RS1", "RS2", "RS3", "RS4", "RS5", "RS6", "RS7", "RS8", "GL-M1", "GL-M2", "GL-M3", "GL-M4", "GL-M5", "GL-M6", "GL-T1", "GL-T2", "GL-T3", "GL-T4", "GL-T5", "GL-T6", "T27"}
        Dim NMTrans() As String = {"Persediaan Awal", "Transfer Gudang", "Pembelian", "Tukar Imei Beli", "Penjualan", "Tukar Imei Jual", "Retur Pembelian", "Retur Penjualan", "Refund Pembelian", "Refund Penjualan", "Hutang Dagang Awal", "Pembayaran", "Nota Debet", "Piutang Dagang Awal", "Penerimaan", "Nota Kredit", "Tukar Tambah", "Pengajuan Refund Beli", "Pengajuan Refund Jual", "Adjustment Stock", "Terima Retur", "Ganti Retur", "Kas/Bank Masuk", "Kas/Bank Keluar", "POS", "Auto Generate Keuangan", "Tagihan Collector", _
                                   "Service Masuk", "Pengerjaan Service", "Service External", "Potong Nota Pelanggan", "Potong Nota Supplier", "Swap Imei Service", "Kembali External", "Service Selesai", "Reject Service", "Uang Muka Pembelian", "Uang Muka Penjualan", "Retur Service Supplier", "Terima Service Supplier", "Potong Nota Supplier", "Terima Uang Service", "Retur Service Pelanggan", "Ganti Service Pelanggan", "Potong Nota Pelanggan", "Ganti Uang Service", _
                                   "[GL] Akun Perkiraan", "[GL] Sub Akun Perkiraan", "[GL] Form Neraca", "[GL] Form Laba Rugi", "[GL] Setting Perkiraan Master Trading", "[GL] Posting GL", "[GL] Neraca Saldo", "[GL] Aktiva Tetap", "[GL] Jurnal UMUM", "[GL] Jurnal Berulang", "[GL] Kas Masuk GL", "[GL] Kas Keluar GL", "Transfer Kas/Bank"}
        Dim TipeTrans As String = "Transaksi"
        ' This must stay identical to ModulTrans in SimpanData. A missing row gets its MODUL from
        ' here, while existing rows keep whatever module they were seeded with.
        Dim ModulTrans() As String = {"CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", _
                                      "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", _
                                      "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", _
                                      "SERVICE", "SERVICE", "SERVICE", "SERVICE", "SERVICE", "SERVICE", "SERVICE", "SERVICE", "SERVICE", _
                                      "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", _
                                      "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", _
                                      "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR"}

        Dim KDLaporan() As String = {"L1", "L2", "L3", "L4", "L5A", "L5B", "L6", "L7", "L8", "L9", "L10", "L11", "L12", "L13", "L14", "L15", "L16", "L17", "L18", "L19", "L22", "L24", "GL-L1", "GL-L2", "GL-L3", "GL-L4", "GL-L5", "GL-L6", "GL-L7", "GL-L8", "GL-L9", "GL-L10", "LJ1", "LJ2", "LJ3", "LJ4", "LJ5"}
        Dim NMLaporan() As String = {"Status SN", "Historis SN", "Kartu Stock", "Historis Barang", "Persediaan Akhir", "Persediaan Akhir Tanpa Harga", "Mutasi Persediaan", "Proses Update Harga Master Barang", "Penjualan Barang Terlaris", "Lap. Barang Tidak Bergerak", "Grafik Penjualan Bulanan", "Grafik Penjualan Terlaris", "Laporan Jatuh Tempo", "Laporan Harian", "Laporan Hutang Dagang", "Laporan Piutang Dagang", "Laporan Kas", "Laporan Mutasi Kas/Bank", "Laporan Rugi/Laba", "Proses Update Master Pelanggan", "Laporan Komisi Sales", "Laba Rugi Service", "[GL] Neraca Percobaan", "[GL] Buku Besar", "[GL] Lap. Jurnal Trading", "[GL] Lap. Aktiva Tetap", "[GL] Lap. Jurnal UMUM", "[GL] Lap. Jurnal Berulang", "[GL] Lap. Kas GL", "[GL] SN - Laba/Rugi", "[GL] GL - Laba/Rugi", "[GL] GL - Neraca Saldo", "Lap. Penjualan", "Lap. Penjualan Detil", "Rekap Penjualan", "Daftar Imei Penjualan", "Daftar Imei Penjualan - Grid"}
        Dim TipeLap As String = "Laporan"
        Dim ModulLap() As String = {"CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", _
                                    "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", _
                                    "CELLULAR", "CELLULAR", "CELLULAR", "SERVICE", _
                                    "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", _
                                    "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR"}
        Dim KDUtility() As String = {"U1", "U2", "U3", "U4"}
        Dim NMUtility() As String = {"Master User", "Master Level", "Design Report", "Tampilkan Harga HPP"}
        Dim TipeUtility As String = "Utility"
        Dim ModulUtility() As String = {"CELLULAR", "CELLULAR", "CELLULAR", "CELLULAR"}

        For i As Integer = 0 To MENUS.Length - 1
            ' The check is per level and code, so running CekData again on a complete level
            ' inserts nothing and leaves existing flags untouched.
            If Not bValidFieldValue("MLEVEL", "LVL='" & SqlText(sLEVEL) & "' AND NAMA='" & MENUS(i).ToString & "'") Then
                sSQL = "INSERT INTO MLEVEL (LVL,KET,NAMA,TIPE,TAMBAH,EDIT,HAPUS,CETAK,TAMPIL,MODUL) VALUES ('" & SqlText(sLEVEL) & "','" & NMMENUS(i) & "','" & MENUS(i) & "','" & TIPEMENU & "',0,0,0,0,0,'" & MODULMENU(i) & "')"
                ExecuteSQL(sSQL)
            End If
        Next

        '----------------------------------------------------------
        ' menangani pembuatan hak akses master
        '----------------------------------------------------------
        For i As Integer = 0 To KDMaster.Length - 1
            If Not bValidFieldValue("MLEVEL", "LVL='" & SqlText(sLEVEL) & "' AND NAMA='" & KDMaster(i).ToString & "'") Then
                sSQL = "INSERT INTO MLEVEL (LVL,KET,NAMA,TIPE,TAMBAH,EDIT,HAPUS,CETAK,TAMPIL,MODUL) VALUES ('" & SqlText(sLEVEL) & "','" & NMMaster(i) & "','" & KDMaster(i) & "','" & TipeMaster & "',0,0,0,0,0,'" & ModulMaster(i) & "')"
                ExecuteSQL(sSQL)
            End If
        Next

        '----------------------------------------------------------
        ' menangani pembuatan hak akses transaksi
        '----------------------------------------------------------
        For i As Integer = 0 To KDTransaksi.Length - 1
            If Not bValidFieldValue("MLEVEL", "LVL='" & SqlText(sLEVEL) & "' AND NAMA='" & KDTransaksi(i).ToString & "'") Then
                sSQL = "INSERT INTO MLEVEL (LVL,KET,NAMA,TIPE,TAMBAH,EDIT,HAPUS,CETAK,TAMPIL,MODUL) VALUES ('" & SqlText(sLEVEL) & "','" & NMTrans(i) & "','" & KDTransaksi(i) & "','" & TipeTrans & "',0,0,0,0,0,'" & ModulTrans(i) & "')"
                ExecuteSQL(sSQL)
            End If
        Next

        '----------------------------------------------------------
        ' menangani pembuatan hak akses laporan
        '----------------------------------------------------------
        For i As Integer = 0 To KDLaporan.Length - 1
            If Not bValidFieldValue("MLEVEL", "LVL='" & SqlText(sLEVEL) & "' AND NAMA='" & KDLaporan(i).ToString & "'") Then
                sSQL = "INSERT INTO MLEVEL (LVL,KET,NAMA,TIPE,TAMBAH,EDIT,HAPUS,CETAK,TAMPIL,MODUL) VALUES ('" & SqlText(sLEVEL) & "','" & NMLaporan(i) & "','" & KDLaporan(i) & "','" & TipeLap & "',0,0,0,0,0,'" & ModulLap(i) & "')"
                ExecuteSQL(sSQL)
            End If
        Next

        '----------------------------------------------------------
        ' menangani pembuatan hak akses utility
        '----------------------------------------------------------
        For i As Integer = 0 To KDUtility.Length - 1
            If Not bValidFieldValue("MLEVEL", "LVL='" & SqlText(sLEVEL) & "' AND NAMA='" & KDUtility(i).ToString & "'") Then
                ' Uses the same default as SimpanData: a missing U4 is backfilled with TAMPIL 1,
                ' and the other utility codes with 0.
                sSQL = "INSERT INTO MLEVEL (LVL,KET,NAMA,TIPE,TAMBAH,EDIT,HAPUS,CETAK,TAMPIL,MODUL) VALUES ('" & SqlText(sLEVEL) & "','" & NMUtility(i) & "','" & KDUtility(i) & "','" & TipeUtility & "',0,0,0,0," & IIf(i = 3, "1", "0") & ",'" & ModulUtility(i) & "')"
                ExecuteSQL(sSQL)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Each RowUpdated handler saves through one adapter: GridView2 through the Transaksi set,
    ''' GridView3 Laporan, GridView4 Master, GridView5 Utility and GridView6 MENU.
    ''' </summary>
    Private Sub GridView2_RowUpdated(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView2.RowUpdated
        SaveGridData()
    End Sub
    Private Sub GridView3_RowUpdated(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView3.RowUpdated
        SaveGridData1()
    End Sub
    Private Sub GridView4_RowUpdated(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView4.RowUpdated
        SaveGridData2()
    End Sub
    Private Sub GridView5_RowUpdated(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView5.RowUpdated
        SaveGridData3()
    End Sub
    Private Sub GridView6_RowUpdated(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView6.RowUpdated
        SaveGridData4()
    End Sub
    ''' <summary>
    ''' Writes edits in the transaction grid back to MLEVEL. CloseEditor commits a value still held
    ''' in an open cell editor. UpdateCurrentRow then posts the focused row into dtRetail; if it
    ''' returns False, nothing is sent. The update command is rebuilt from daRetail's SELECT before
    ''' Update, which sends every modified row of dtRetail, not only the focused one. On error the
    ''' message is shown, and the changes stay pending in the table until a later save succeeds or
    ''' RefreshGrid replaces the table.
    ''' </summary>
    Private Sub SaveGridData()
        Try
            Dim View As DevExpress.XtraGrid.Views.Base.ColumnView
            View = gridTransaksi.FocusedView
            View.CloseEditor()
            If View.UpdateCurrentRow = True Then
                daRetail.UpdateCommand = New MySqlCommandBuilder(daRetail).GetUpdateCommand
                daRetail.Update(dtRetail)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as SaveGridData, for the report grid through daRetail1 and dtRetail1.
    ''' </summary>
    Private Sub SaveGridData1()
        Try
            Dim View As DevExpress.XtraGrid.Views.Base.ColumnView
            View = gridLaporan.FocusedView
            View.CloseEditor()
            If View.UpdateCurrentRow = True Then
                daRetail1.UpdateCommand = New MySqlCommandBuilder(daRetail1).GetUpdateCommand
                daRetail1.Update(dtRetail1)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same steps, for the master grid through daRetail2 and dtRetail2.
    ''' </summary>
    Private Sub SaveGridData2()
        Try
            Dim View As DevExpress.XtraGrid.Views.Base.ColumnView
            View = gridMaster.FocusedView
            View.CloseEditor()
            If View.UpdateCurrentRow = True Then
                daRetail2.UpdateCommand = New MySqlCommandBuilder(daRetail2).GetUpdateCommand
                daRetail2.Update(dtRetail2)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same steps, for the utility grid through set 3.
    ''' </summary>
    Private Sub SaveGridData3()
        Try
            Dim View As DevExpress.XtraGrid.Views.Base.ColumnView
            View = gridUtility.FocusedView
            View.CloseEditor()
            If View.UpdateCurrentRow = True Then
                daRetail3.UpdateCommand = New MySqlCommandBuilder(daRetail3).GetUpdateCommand
                daRetail3.Update(dtRetail3)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same steps, for the menu grid through set 4.
    ''' </summary>
    Private Sub SaveGridData4()
        Try
            Dim View As DevExpress.XtraGrid.Views.Base.ColumnView
            View = gridMenu.FocusedView
            View.CloseEditor()
            If View.UpdateCurrentRow = True Then
                daRetail4.UpdateCommand = New MySqlCommandBuilder(daRetail4).GetUpdateCommand
                daRetail4.Update(dtRetail4)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Each time the form is activated, focus returns to the add button.
    ''' </summary>
    Private Sub frmLevel_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        cmdTambah.Focus()
    End Sub
    ''' <summary>
    ''' Keyboard shortcuts: F2 adds a level, F4 deletes the focused level after its own
    ''' confirmation, and Escape closes the form. Other keys are not handled here.
    ''' </summary>
    Private Sub frmLevel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Windows.Forms.Keys.F2
                commandTambah()
            Case Windows.Forms.Keys.F4
                commandHapus()
            Case Windows.Forms.Keys.Escape
                Close()
        End Select
    End Sub
    ''' <summary>
    ''' Assigns toolbar images to the buttons from the main form's image list by index, then loads
    ''' the level list. Nothing in Load fills the permission grids; they are filled from the
    ''' focus-change handler, after a delete and by the bulk buttons.
    ''' </summary>
    Private Sub frmLevel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With cmdTambah
            .ImageList = frmUtama.ToolbarImageList2
            .ImageIndex = 0
        End With

        With cmdHapus
            .ImageList = frmUtama.ToolbarImageList2
            .ImageIndex = 2
        End With

        With SimpleButton1
            .ImageList = frmUtama.ToolbarImageList2
            .ImageIndex = 7
        End With

        ' ADMIN is left out of the list. ADMINISTRATOR is not filtered here, but commandTambah
        ' refuses to create either name.
        rsCMD = New MySqlCommand("SELECT DISTINCT LVL FROM MLEVEL WHERE LVL NOT IN ('ADMIN')", CN)
        rsCMD.CommandType = CommandType.Text
        rsDA = New MySqlDataAdapter(rsCMD)
        Dim ds As New DataSet
        rsDA.Fill(ds)
        grdGrid.DataSource = ds.Tables(0)

        rsCMD.Dispose()
        rsDA.Dispose()
    End Sub
    ''' <summary>
    ''' Runs on each focus change in the level list. CekData runs first so any missing code rows
    ''' exist before RefreshGrid reads them. On Error Resume Next skips a failing statement: with no
    ''' focused row the value is Nothing, so ToString fails in both calls and the grids keep their
    ''' previous contents.
    ''' </summary>
    Private Sub GridView1_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridView1.FocusedRowChanged
        On Error Resume Next
        CekData(GridView1.GetFocusedRowCellValue("LVL").ToString)
        RefreshGrid(GridView1.GetFocusedRowCellValue("LVL").ToString)
    End Sub
    Private Sub cmdHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHapus.Click
        commandHapus()
    End Sub
    ''' <summary>
    ''' Deletes the focused level after a Yes answer. An empty LVL stops here. A level still found
    ''' in MLOGIN is refused, taking a True from bValidFieldValue as "in use". The DELETE removes
    ''' every MLEVEL row of that level across all TIPE values.
    ''' </summary>
    Private Sub commandHapus()
        If MsgBox("Anda yakin ingin menghapus Level di atas?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Message") = MsgBoxResult.Yes Then
            If GridView1.GetFocusedRowCellValue("LVL") = "" Then
                Exit Sub
            End If

            If bValidFieldValue("MLOGIN", "LVL='" & SqlText(GridView1.GetFocusedRowCellValue("LVL")) & "'") Then
                MsgBox("Level masih dipakai di master user")
                Exit Sub
            End If

            sSQL = "DELETE FROM MLEVEL WHERE LVL='" & SqlText(GridView1.GetFocusedRowCellValue("LVL")) & "'"
            ExecuteSQL(sSQL)

            ' The focused value still holds the deleted name because the list has not been
            ' reloaded yet. RefreshGrid therefore finds no rows, and the five grids empty out.
            RefreshGrid(GridView1.GetFocusedRowCellValue("LVL"))

            ' Reloads the list so the deleted level disappears, then returns focus to the add
            ' button.
            rsCMD = New MySqlCommand("SELECT DISTINCT LVL FROM MLEVEL WHERE LVL NOT IN ('ADMIN')", CN)
            rsCMD.CommandType = CommandType.Text
            rsDA = New MySqlDataAdapter(rsCMD)
            Dim ds As New DataSet
            rsDA.Fill(ds)
            grdGrid.DataSource = ds.Tables(0)

            rsCMD.Dispose()
            rsDA.Dispose()

            cmdTambah.Focus()
        End If
    End Sub
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Me.Close()
    End Sub
    Private Sub grdGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdGrid.Click

    End Sub
    ''' <summary>
    ''' The bulk buttons each set one flag for every row of one TIPE of the focused level from a
    ''' check box. They then reload the grids, because the direct UPDATE does not change the tables
    ''' the grids hold. This button sets TAMPIL on the menu rows from chkMenu. Convert.ToString
    ''' turns a missing focused value into an empty string.
    ''' </summary>
    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        sSQL = "UPDATE MLEVEL SET TAMPIL=" & IIf(chkMenu.Checked = True, "1", "0") & " WHERE LVL='" & SqlText(GridView1.GetFocusedRowCellValue("LVL")) & "' AND TIPE='MENU'"
        ExecuteSQL(sSQL)

        RefreshGrid(Convert.ToString(GridView1.GetFocusedRowCellValue("LVL")))
    End Sub
    ''' <summary>
    ''' chkTransaksi drives five buttons. This one sets TAMPIL, and SimpleButton4 to 7 set TAMBAH,
    ''' EDIT, HAPUS and CETAK, all on the Transaksi rows. Example: with chkTransaksi checked, this
    ''' sets TAMPIL 1 on all 59 Transaksi rows of a freshly seeded level.
    ''' </summary>
    Private Sub SimpleButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton3.Click
        sSQL = "UPDATE MLEVEL SET TAMPIL=" & IIf(chkTransaksi.Checked = True, "1", "0") & " WHERE LVL='" & SqlText(GridView1.GetFocusedRowCellValue("LVL")) & "' AND TIPE='Transaksi'"
        ExecuteSQL(sSQL)

        RefreshGrid(GridView1.GetFocusedRowCellValue("LVL").ToString)
    End Sub
    ''' <summary>
    ''' Sets TAMBAH on every Transaksi row of the focused level from chkTransaksi.
    ''' </summary>
    Private Sub SimpleButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton4.Click
        sSQL = "UPDATE MLEVEL SET TAMBAH=" & IIf(chkTransaksi.Checked = True, "1", "0") & " WHERE LVL='" & SqlText(GridView1.GetFocusedRowCellValue("LVL")) & "' AND TIPE='Transaksi'"
        ExecuteSQL(sSQL)

        RefreshGrid(GridView1.GetFocusedRowCellValue("LVL").ToString)
    End Sub
    ''' <summary>
    ''' Sets EDIT on every Transaksi row of the focused level from chkTransaksi.
    ''' </summary>
    Private Sub SimpleButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton5.Click
        sSQL = "UPDATE MLEVEL SET EDIT=" & IIf(chkTransaksi.Checked = True, "1", "0") & " WHERE LVL='" & SqlText(GridView1.GetFocusedRowCellValue("LVL")) & "' AND TIPE='Transaksi'"
        ExecuteSQL(sSQL)

        RefreshGrid(GridView1.GetFocusedRowCellValue("LVL").ToString)
    End Sub
    ''' <summary>
    ''' Sets HAPUS on every Transaksi row of the focused level from chkTransaksi.
    ''' </summary>
    Private Sub SimpleButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton6.Click
        sSQL = "UPDATE MLEVEL SET HAPUS=" & IIf(chkTransaksi.Checked = True, "1", "0") & " WHERE LVL='" & SqlText(GridView1.GetFocusedRowCellValue("LVL")) & "' AND TIPE='Transaksi'"
        ExecuteSQL(sSQL)

        RefreshGrid(GridView1.GetFocusedRowCellValue("LVL").ToString)
    End Sub
    ''' <summary>
    ''' Sets CETAK on every Transaksi row of the focused level from chkTransaksi.
    ''' </summary>
    Private Sub SimpleButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton7.Click
        sSQL = "UPDATE MLEVEL SET CETAK=" & IIf(chkTransaksi.Checked = True, "1", "0") & " WHERE LVL='" & SqlText(GridView1.GetFocusedRowCellValue("LVL")) & "' AND TIPE='Transaksi'"
        ExecuteSQL(sSQL)

        RefreshGrid(GridView1.GetFocusedRowCellValue("LVL").ToString)
    End Sub
    ''' <summary>
    ''' Reports have only this bulk button, which sets TAMPIL from chkLaporan on every Laporan row
    ''' of the level.
    ''' </summary>
    Private Sub SimpleButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton8.Click
        sSQL = "UPDATE MLEVEL SET TAMPIL=" & IIf(chkLaporan.Checked = True, "1", "0") & " WHERE LVL='" & SqlText(GridView1.GetFocusedRowCellValue("LVL")) & "' AND TIPE='Laporan'"
        ExecuteSQL(sSQL)

        RefreshGrid(GridView1.GetFocusedRowCellValue("LVL").ToString)
    End Sub
    ''' <summary>
    ''' The master buttons are numbered in reverse: SimpleButton13 sets TAMPIL, 12 TAMBAH, 11 EDIT,
    ''' 10 HAPUS and 9 CETAK, all from chkMaster.
    ''' </summary>
    Private Sub SimpleButton13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton13.Click
        sSQL = "UPDATE MLEVEL SET TAMPIL=" & IIf(chkMaster.Checked = True, "1", "0") & " WHERE LVL='" & SqlText(GridView1.GetFocusedRowCellValue("LVL")) & "' AND TIPE='Master'"
        ExecuteSQL(sSQL)

        RefreshGrid(GridView1.GetFocusedRowCellValue("LVL").ToString)
    End Sub
    ''' <summary>
    ''' Example: with chkMaster checked on a seeded level, this sets TAMBAH 1 on all 14 Master rows,
    ''' including the SERVICE row M15, even when the current edition's filter hides that row from
    ''' the grid.
    ''' </summary>
    Private Sub SimpleButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton12.Click
        sSQL = "UPDATE MLEVEL SET TAMBAH=" & IIf(chkMaster.Checked = True, "1", "0") & " WHERE LVL='" & SqlText(GridView1.GetFocusedRowCellValue("LVL")) & "' AND TIPE='Master'"
        ExecuteSQL(sSQL)

        RefreshGrid(GridView1.GetFocusedRowCellValue("LVL").ToString)
    End Sub
    ''' <summary>
    ''' Sets EDIT on every Master row of the focused level from chkMaster.
    ''' </summary>
    Private Sub SimpleButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton11.Click
        sSQL = "UPDATE MLEVEL SET EDIT=" & IIf(chkMaster.Checked = True, "1", "0") & " WHERE LVL='" & SqlText(GridView1.GetFocusedRowCellValue("LVL")) & "' AND TIPE='Master'"
        ExecuteSQL(sSQL)

        RefreshGrid(GridView1.GetFocusedRowCellValue("LVL").ToString)
    End Sub
    ''' <summary>
    ''' Sets HAPUS on every Master row of the focused level from chkMaster.
    ''' </summary>
    Private Sub SimpleButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton10.Click
        sSQL = "UPDATE MLEVEL SET HAPUS=" & IIf(chkMaster.Checked = True, "1", "0") & " WHERE LVL='" & SqlText(GridView1.GetFocusedRowCellValue("LVL")) & "' AND TIPE='Master'"
        ExecuteSQL(sSQL)

        RefreshGrid(GridView1.GetFocusedRowCellValue("LVL").ToString)
    End Sub
    ''' <summary>
    ''' Sets CETAK on every Master row of the focused level from chkMaster.
    ''' </summary>
    Private Sub SimpleButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton9.Click
        sSQL = "UPDATE MLEVEL SET CETAK=" & IIf(chkMaster.Checked = True, "1", "0") & " WHERE LVL='" & SqlText(GridView1.GetFocusedRowCellValue("LVL")) & "' AND TIPE='Master'"
        ExecuteSQL(sSQL)

        RefreshGrid(GridView1.GetFocusedRowCellValue("LVL").ToString)
    End Sub
    ''' <summary>
    ''' Sets TAMPIL on all four Utility rows from chkUtility. Unchecking it also clears U4, which
    ''' was seeded at 1.
    ''' </summary>
    Private Sub SimpleButton14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton14.Click
        sSQL = "UPDATE MLEVEL SET TAMPIL=" & IIf(chkUtility.Checked = True, "1", "0") & " WHERE LVL='" & SqlText(GridView1.GetFocusedRowCellValue("LVL")) & "' AND TIPE='Utility'"
        ExecuteSQL(sSQL)

        RefreshGrid(GridView1.GetFocusedRowCellValue("LVL").ToString)
    End Sub

End Class
