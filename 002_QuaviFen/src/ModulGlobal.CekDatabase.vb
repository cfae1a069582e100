' Brings a MySQL database up to the general-ledger layout the rest of the program reads and
' writes. It adds missing account columns to the master tables, creates the journal, ledger,
' report and work tables, and seeds and later extends a chart of accounts in MPERKIRAAN.
' CekDatabase opens frmProgress3, sets up its PB, then calls CekDatabaseGL and CekIndex in that
' order and closes the form, while CekDatabaseGL advances PB as it goes. Every statement
' CekDatabaseGL runs sits behind a check that its target column, table, row or flag is still
' absent. On an already upgraded database a rerun therefore skips each one, except the TLR_DITAHAN
' cleanup at the end, which acts whenever matching rows exist.
Imports System
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports MySql.Data.MySqlClient
Imports System.Net.Sockets
Imports System.Net.Mail
Imports System.Math
Imports DevExpress.XtraCharts
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraTab


Partial Module ModulGlobal
    ''' <summary>
    ''' The schema check that frmUtama runs while MSYSTEM.CEKDATABASE is not '1': the
    ''' general-ledger layout (CekDatabaseGL, its fourteen steps on frmProgress3's bar) and the
    ''' indexes (CekIndex).
    ''' </summary>
    Public Sub CekDatabase()
        ' Any exception escaping the PB setup, CekDatabaseGL or CekIndex lands in the Catch below,
        ' which shows its message and returns. frmProgress3.Close sits inside the Try, so it runs
        ' only when both checks finish without throwing. Statements after the one that threw are
        ' not attempted in that run; because of the guards, they are picked up on the next run.
        Try
            ' Show returns at once rather than waiting for the form, so the checks below run while
            ' it is on screen. Each PerformStep and Update call that CekDatabaseGL makes on this
            ' same form moves its PB forward.
            frmProgress3.Show()
            frmProgress3.Text = "Checking Database :"
            ' With Step 1, Minimum 0 and Maximum 14, each PerformStep in CekDatabaseGL moves PB by
            ' one of fourteen units. After the fifth step, the one that follows the MTIPEBAYAR
            ' columns, PercentView shows 5/14, about 36 percent. A new PerformStep added to
            ' CekDatabaseGL needs Maximum raised with it, or PB reaches its maximum before the
            ' work ends.
            frmProgress3.PB.Properties.Step = 1
            frmProgress3.PB.Properties.Minimum = 0
            frmProgress3.PB.Properties.Maximum = 14
            frmProgress3.PB.Properties.PercentView = True
            ' CekDatabaseGL runs to completion before CekIndex starts. A throw inside it skips
            ' CekIndex for this run as well.
            CekDatabaseGL()
            CekIndex()
            frmProgress3.Close()
        Catch ex As Exception
            ' The caption names the entry point, not the statement that failed; only ex.Message
            ' tells which call raised.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "CekDatabase")
        End Try
    End Sub

    ''' <summary>
    ''' The once-only step of CekDatabaseGL that MSYSTEM.SP_CREATEPERKIRAAN marks as done. No code
    ''' or report of the program calls the stored procedure that it is named for, so there is
    ''' nothing for it to create.
    ''' </summary>
    Private Sub SP_CREATEPERKIRAAN()
    End Sub

    ''' <summary>
    ''' Applies the upgrade as a fixed sequence of guarded steps, and the order matters. Each table
    ''' is created before the blocks that alter it: TTRADING before its HPP_T1 and VOUCHER columns,
    ''' LBUKUBESAR before ID_TRANSAKSI and UID, LLABARUGI_GL before TOTAL_GROUP and NLEVEL1. The
    ''' account rows near the end assume MPERKIRAAN exists. Most guards look in
    ''' information_schema.COLUMNS for one sentinel column, or for any column of a table. A few
    ''' instead look for rows in MPERKIRAAN or TLR_DITAHAN, or for a flag value in MSYSTEM.
    ''' </summary>
    Private Sub CekDatabaseGL()
        ' The TABLE_SCHEMA filter uses the database name that GetSetting reads under the sID + CL
        ' application name, section and key "Database". Tables of the same name in other schemas
        ' on the same server therefore do not satisfy the check. The ALTER below assumes MGUDANG
        ' already exists and gives it a VARCHAR(10) SUB_PERKIRAAN with a NULL default.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='MGUDANG' AND COLUMN_NAME='SUB_PERKIRAAN'") Then
            ' Columns added by ALTER in this method carry no CHARACTER SET clause, so MySQL gives
            ' them the table's default character set. That differs from the utf8 that the CREATE
            ' TABLE statements below name on each text column; for tables created here the default
            ' is latin1.
            ExecuteSQL("ALTER TABLE MGUDANG ADD (SUB_PERKIRAAN VARCHAR(10) DEFAULT NULL)")
        End If
        ' First of the fourteen steps. Update follows each PerformStep so PB repaints while this
        ' method still holds the calling thread. Without it the form would not redraw until the
        ' whole check returns.
        frmProgress3.PB.PerformStep() : frmProgress3.PB.Update()
        'KLP BARANG
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='MKLPBARANG' AND COLUMN_NAME='AC_PERSEDIAAN'") Then
            ExecuteSQL("ALTER TABLE MKLPBARANG ADD (AC_PERSEDIAAN VARCHAR(10) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MKLPBARANG ADD (AC_RETURBELI VARCHAR(10) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MKLPBARANG ADD (AC_PENJUALAN VARCHAR(10) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MKLPBARANG ADD (AC_HPPJUAL VARCHAR(10) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MKLPBARANG ADD (AC_RETURJUAL VARCHAR(10) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MKLPBARANG ADD (AC_ADJUSTMENT VARCHAR(10) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MKLPBARANG ADD (AC_SERVICE VARCHAR(10) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MKLPBARANG ADD (AC_HPPBAHAN VARCHAR(10) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MKLPBARANG ADD (AC_REFUNDBELI VARCHAR(10) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MKLPBARANG ADD (AC_REFUNDJUAL VARCHAR(10) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MKLPBARANG ADD (AC_TUKARBELI VARCHAR(10) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MKLPBARANG ADD (AC_TUKARJUAL VARCHAR(10) DEFAULT NULL)")
        End If
        ' Each step marks the end of one guarded group rather than an equal share of the work, so
        ' a group that only checks and finds everything in place counts the same as one that
        ' alters a table.
        frmProgress3.PB.PerformStep() : frmProgress3.PB.Update()
        'SUPPLIER
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='MSUPPLIER' AND COLUMN_NAME='AC_HUTANG'") Then
            ExecuteSQL("ALTER TABLE MSUPPLIER ADD (AC_HUTANG VARCHAR(10) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MSUPPLIER ADD (SUB_PERKIRAAN VARCHAR(10) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MSUPPLIER ADD (AC_UANGMUKA VARCHAR(10) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MSUPPLIER ADD (AC_DISCOUNT VARCHAR(10) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MSUPPLIER ADD (AC_SERVICE VARCHAR(10) DEFAULT NULL)")
        End If
        frmProgress3.PB.PerformStep() : frmProgress3.PB.Update()
        'PELANGGAN
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='MPELANGGAN' AND COLUMN_NAME='AC_PIUTANG'") Then
            ExecuteSQL("ALTER TABLE MPELANGGAN ADD (AC_PIUTANG VARCHAR(10) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MPELANGGAN ADD (SUB_PERKIRAAN VARCHAR(10) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MPELANGGAN ADD (AC_UANGMUKA VARCHAR(10) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MPELANGGAN ADD (AC_DISCOUNT VARCHAR(10) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MPELANGGAN ADD (AC_SERVICE VARCHAR(10) DEFAULT NULL)")
        End If
        frmProgress3.PB.PerformStep() : frmProgress3.PB.Update()
        'MTIPE BAYAR
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='MTIPEBAYAR' AND COLUMN_NAME='AC_KAS'") Then
            ExecuteSQL("ALTER TABLE MTIPEBAYAR ADD (AC_KAS VARCHAR(10) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MTIPEBAYAR ADD (SUB_PERKIRAAN VARCHAR(10) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MTIPEBAYAR ADD (AC_RELASI VARCHAR(10) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MTIPEBAYAR ADD (AC_BIAYA_PLUS VARCHAR(10) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MTIPEBAYAR ADD (AC_BIAYA_MIN VARCHAR(10) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MTIPEBAYAR ADD (SUB_PERKIRAAN2 VARCHAR(10) DEFAULT NULL)")
        End If
        ' Fifth step. The sixth is not reached until every table from MPERKIRAAN through the
        ' MSYSTEM LR_BERJALAN columns has been checked. On a new database PB therefore stays here
        ' through the longest stretch, including the chart-of-accounts insert.
        frmProgress3.PB.PerformStep() : frmProgress3.PB.Update()
        ' With no COLUMN_NAME in the filter, the test asks whether MPERKIRAAN has any column at
        ' all; in information_schema that means the table exists in this schema. Everything in the
        ' block depends on MPERKIRAAN being absent, DEFAULT_PERKIRAAN and both inserts included.
        ' The seed is thus written only on the run that creates the table.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='MPERKIRAAN'") Then
            ' sSQL is the module's shared buffer. The first assignment with = drops whatever an
            ' earlier block left in it, and each & line appends one fragment. The vbCrLf
            ' separators are only whitespace to MySQL and split the statement into lines.
            sSQL = "CREATE TABLE IF NOT EXISTS `MPERKIRAAN` (" & vbCrLf
            ' Every column is NOT NULL with no default, so any insert must supply all thirteen
            ' values. The seed below does so by position; the later single-row inserts name all
            ' thirteen columns.
            sSQL = sSQL & "  `KODE` varchar(10) CHARACTER SET utf8 NOT NULL," & vbCrLf
            sSQL = sSQL & "  `KET` varchar(50) CHARACTER SET utf8 NOT NULL," & vbCrLf
            sSQL = sSQL & "  `TIPE` varchar(1) CHARACTER SET utf8 NOT NULL," & vbCrLf
            sSQL = sSQL & "  `I_LEVEL` varchar(10) CHARACTER SET utf8 Not NULL," & vbCrLf
            ' LEVEL1 to LEVEL6 hold the codes on the path from the top account down to this row,
            ' one per depth. The row's own code sits at the depth given by I_LEVEL, with empty
            ' strings after it. For 18010100, I_LEVEL is 4 and the path is 10000000, 18000000,
            ' 18010000, 18010100, then two empty strings.
            sSQL = sSQL & "  `LEVEL1` varchar(10) CHARACTER SET utf8 NOT NULL," & vbCrLf
            sSQL = sSQL & "  `LEVEL2` varchar(10) CHARACTER SET utf8 Not NULL," & vbCrLf
            sSQL = sSQL & "  `LEVEL3` varchar(10) CHARACTER SET utf8 NOT NULL," & vbCrLf
            sSQL = sSQL & "  `LEVEL4` varchar(10) CHARACTER SET utf8 Not NULL," & vbCrLf
            sSQL = sSQL & "  `LEVEL5` varchar(10) CHARACTER SET utf8 NOT NULL," & vbCrLf
            sSQL = sSQL & "  `LEVEL6` varchar(10) CHARACTER SET utf8 Not NULL," & vbCrLf
            sSQL = sSQL & "  `KEUANGAN` varchar(1) CHARACTER SET utf8 NOT NULL," & vbCrLf
            sSQL = sSQL & "  `SALDO_NORMAL` varchar(1) CHARACTER SET utf8 Not NULL," & vbCrLf
            ' SUB_PERKIRAAN is one character wide here and holds '0' or '1' in the seed. The
            ' SUB_PERKIRAAN columns on MGUDANG, MSUPPLIER, MPELANGGAN, MTIPEBAYAR and the journal
            ' tables are VARCHAR(10).
            sSQL = sSQL & "  `SUB_PERKIRAAN` varchar(1) CHARACTER SET utf8 NOT NULL," & vbCrLf
            ' TABEL_INDEX is a plain, non-unique index on KODE, and the table has no primary key.
            ' The database itself therefore does not reject a second row with an account code that
            ' already exists.
            sSQL = sSQL & "  Index `TABEL_INDEX` (`KODE`)" & vbCrLf
            sSQL = sSQL & "  ) ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
            ExecuteSQL(sSQL)

            ' DEFAULT_PERKIRAAN is created with exactly MPERKIRAAN's columns in the same order.
            ' The INSERT ... SELECT * at the end of this block copies by position and relies on
            ' the two layouts staying identical.
            sSQL = "CREATE TABLE IF NOT EXISTS `DEFAULT_PERKIRAAN` (" & vbCrLf
            sSQL = sSQL & "  `KODE` varchar(10) CHARACTER SET utf8 NOT NULL," & vbCrLf
            sSQL = sSQL & "  `KET` varchar(50) CHARACTER SET utf8 NOT NULL," & vbCrLf
            sSQL = sSQL & "  `TIPE` varchar(1) CHARACTER SET utf8 NOT NULL," & vbCrLf
            sSQL = sSQL & "  `I_LEVEL` varchar(10) CHARACTER SET utf8 Not NULL," & vbCrLf
            sSQL = sSQL & "  `LEVEL1` varchar(10) CHARACTER SET utf8 NOT NULL," & vbCrLf
            sSQL = sSQL & "  `LEVEL2` varchar(10) CHARACTER SET utf8 Not NULL," & vbCrLf
            sSQL = sSQL & "  `LEVEL3` varchar(10) CHARACTER SET utf8 NOT NULL," & vbCrLf
            sSQL = sSQL & "  `LEVEL4` varchar(10) CHARACTER SET utf8 Not NULL," & vbCrLf
            sSQL = sSQL & "  `LEVEL5` varchar(10) CHARACTER SET utf8 NOT NULL," & vbCrLf
            sSQL = sSQL & "  `LEVEL6` varchar(10) CHARACTER SET utf8 Not NULL," & vbCrLf
            sSQL = sSQL & "  `KEUANGAN` varchar(1) CHARACTER SET utf8 NOT NULL," & vbCrLf
            sSQL = sSQL & "  `SALDO_NORMAL` varchar(1) CHARACTER SET utf8 Not NULL," & vbCrLf
            sSQL = sSQL & "  `SUB_PERKIRAAN` varchar(1) CHARACTER SET utf8 NOT NULL," & vbCrLf
            sSQL = sSQL & "  Index `TABEL_INDEX` (`KODE`)" & vbCrLf
            sSQL = sSQL & "  ) ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
            ExecuteSQL(sSQL)

            ' The VALUES list names no columns, so each tuple maps onto the columns in CREATE
            ' order: KODE, KET, TIPE, I_LEVEL, LEVEL1 to LEVEL6, KEUANGAN, SALDO_NORMAL,
            ' SUB_PERKIRAAN. A column placed ahead of this insert would shift every tuple. The
            ' whole seed is one statement, so a single malformed tuple makes MySQL reject all of
            ' it.
            sSQL = "INSERT INTO `MPERKIRAAN` VALUES " & vbCrLf
            ' Top-level rows are the ones with I_LEVEL '1' and only their own code in LEVEL1:
            ' 10000000, 20000000, 30000000, 40000000, 50000000, 60000000, 80000000, 90000000 and
            ' 99000000. Child codes share their parent's leading digits, so 11000000 sits under
            ' 10000000 and 11010000 under 11000000.
            sSQL = sSQL & "('10000000','AKTIVA LANCAR','0','1','10000000','','','','','','0','0','1')," & vbCrLf
            ' In the seed, TIPE is '0' on each row that some other row names in its LEVEL columns,
            ' and '1' on each row no other row names. 11000000 has children and carries '0';
            ' 11010000 has none and carries '1'. So does 22000000, a level-2 row with no children.
            sSQL = sSQL & "('11000000','KAS DAN SETARA KAS','0','2','10000000','11000000','','','','','0','0','1')," & vbCrLf
            sSQL = sSQL & "('11010000','KAS BESAR','1','3','10000000','11000000','11010000','','','','0','0','1')," & vbCrLf
            sSQL = sSQL & "('11020000','KAS KECIL-TOKO','1','3','10000000','11000000','11020000','','','','0','0','1')," & vbCrLf
            sSQL = sSQL & "('11090000','KAS LAINNYA','1','3','10000000','11000000','11090000','','','','0','0','1')," & vbCrLf
            sSQL = sSQL & "('11980000','SELISIH KAS','1','3','10000000','11000000','11980000','','','','0','0','1')," & vbCrLf
            sSQL = sSQL & "('12000000','BANK','0','2','10000000','12000000','','','','','0','0','1')," & vbCrLf
            sSQL = sSQL & "('12010000','BANK BCA 01','1','3','10000000','12000000','12010000','','','','0','0','1')," & vbCrLf
            sSQL = sSQL & "('12020000','BANK BCA XXX','1','3','10000000','12000000','12020000','','','','0','0','1')," & vbCrLf
            sSQL = sSQL & "('12030000','BANK MANDIRI','1','3','10000000','12000000','12030000','','','','0','0','1')," & vbCrLf
            sSQL = sSQL & "('12040000','BANK BNI','1','3','10000000','12000000','12040000','','','','0','0','1')," & vbCrLf
            sSQL = sSQL & "('12050000','BANK BII','1','3','10000000','12000000','12050000','','','','0','0','1')," & vbCrLf
            sSQL = sSQL & "('12060000','BANK BRI','1','3','10000000','12000000','12060000','','','','0','0','1')," & vbCrLf
            sSQL = sSQL & "('12070000','BANK PANIN','1','3','10000000','12000000','12070000','','','','0','0','1')," & vbCrLf
            ' 12990000 is a level-2 row whose children use the finer suffixes 12993000 to
            ' 12999900. Codes need not step in ten-thousands; the LEVEL columns, not a fixed digit
            ' width per depth, record which parent a row belongs to.
            sSQL = sSQL & "('12990000','SALDO YMH DIBUKUKAN','0','2','10000000','12990000','','','','','0','0','1')," & vbCrLf
            sSQL = sSQL & "('12993000','SALDO POTONG RETUR','1','3','10000000','12990000','12993000','','','','0','0','0')," & vbCrLf
            sSQL = sSQL & "('12994000','SALDO POTONG BELI/JUAL','1','3','10000000','12990000','12994000','','','','0','0','0')," & vbCrLf
            sSQL = sSQL & "('12995000','SALDO POT.LEBIH BAYAR','1','3','10000000','12990000','12995000','','','','0','0','0')," & vbCrLf
            sSQL = sSQL & "('12998000','SALDO GIRO GANTUNG INTERN','1','3','10000000','12990000','12998000','','','','0','0','1')," & vbCrLf
            sSQL = sSQL & "('12999000','SALDO GIRO GANTUNG EXTERN','1','3','10000000','12990000','12999000','','','','0','0','1')," & vbCrLf
            sSQL = sSQL & "('12999600','SALDO HUTANG YMH HRS DIBKKAN','1','3','10000000','12990000','12999600','','','','0','0','1')," & vbCrLf
            sSQL = sSQL & "('12999700','SALDO BANK YMH.DIBUKUKAN','1','3','10000000','12990000','12999700','','','','0','0','1')," & vbCrLf
            sSQL = sSQL & "('12999800','SALDO KAS YMH.DIBUKUAN','1','3','10000000','12990000','12999800','','','','0','0','1')," & vbCrLf
            sSQL = sSQL & "('12999900','SALDO YMH DIBUKUKAN LAINNYA','1','3','10000000','12990000','12999900','','','','0','0','0')," & vbCrLf
            sSQL = sSQL & "('13000000','PIUTANG USAHA','0','2','10000000','13000000','','','','','0','0','1')," & vbCrLf
            sSQL = sSQL & "('13010000','PIUTANG DAGANG','1','3','10000000','13000000','13010000','','','','0','0','0')," & vbCrLf
            sSQL = sSQL & "('14000000','PIUTANG LAIN-LAIN','0','2','10000000','14000000','','','','','0','0','1')," & vbCrLf
            sSQL = sSQL & "('14010000','PIUTANG KARYAWAN','1','3','10000000','14000000','14010000','','','','0','0','0')," & vbCrLf
            sSQL = sSQL & "('14020000','PIUTANG BLM HITUNGAN','1','3','10000000','14000000','14020000','','','','0','0','1')," & vbCrLf
            sSQL = sSQL & "('14030000','PIUTANG PIHAK III','1','3','10000000','14000000','14030000','','','','0','0','0')," & vbCrLf
            sSQL = sSQL & "('14040000','PIUTANG ONGKIR','1','3','10000000','14000000','14040000','','','','0','0','0')," & vbCrLf
            sSQL = sSQL & "('14990000','PIUTANG LAIN-LAIN','1','3','10000000','14000000','14990000','','','','0','0','0')," & vbCrLf
            sSQL = sSQL & "('15000000','PERSEDIAAN BARANG','0','2','10000000','15000000','','','','','0','0','1')," & vbCrLf
            sSQL = sSQL & "('15010000','PERSEDIAAN BARANG','1','3','10000000','15000000','15010000','','','','0','0','0')," & vbCrLf
            sSQL = sSQL & "('16000000','UANG MUKA PEMBELIAN','0','2','10000000','16000000','','','','','0','0','1')," & vbCrLf
            sSQL = sSQL & "('16010000','UM PEMBELIAN BARANG','1','3','10000000','16000000','16010000','','','','0','0','0')," & vbCrLf
            sSQL = sSQL & "('16020000','UM PEMBELIAN GEDUNG','1','3','10000000','16000000','16020000','','','','0','0','0')," & vbCrLf
            sSQL = sSQL & "('16030000','UM PEMBELIAN KENDARAAN','1','3','10000000','16000000','16030000','','','','0','0','0')," & vbCrLf
            sSQL = sSQL & "('17000000','DEPOSIT','0','2','10000000','17000000','','','','','0','0','1')," & vbCrLf
            sSQL = sSQL & "('17010000','DEPOSIT','1','3','10000000','17000000','17010000','','','','0','0','0')," & vbCrLf
            sSQL = sSQL & "('18000000','PAJAK DIBAYAR DIMUKA','0','2','10000000','18000000','','','','','0','0','1')," & vbCrLf
            sSQL = sSQL & "('18010000','PPH DIBAYAR DIMUKA','0','3','10000000','18000000','18010000','','','','0','0','1')," & vbCrLf
            sSQL = sSQL & "('18010100','PPH PS. 22 DIBAYAR DIMUKA','1','4','10000000','18000000','18010000','18010100','','','0','0','1')," & vbCrLf
            sSQL = sSQL & "('18010200','PPH PS. 23 DIBAYAR DIMUKA','1','4','10000000','18000000','18010000','18010200','','','0','0','1')," & vbCrLf
            sSQL = sSQL & "('18010300','PPH PS. 25 DIBAYAR DIMUKA','1','4','10000000','18000000','18010000','18010300','','','0','0','1')," & vbCrLf
            sSQL = sSQL & "('18020000','PPN DIBAYAR DIMUKA','1','3','10000000','18000000','18020000','','','','0','0','1')," & vbCrLf
            sSQL = sSQL & "('19000000','BIAYA DIBAYAR DIMUKA','0','2','10000000','19000000','','','','','0','0','1')," & vbCrLf
            sSQL = sSQL & "('19010000','ASURANSI DIBAYAR DIMUKA','0','3','10000000','19000000','19010000','','','','0','0','1')," & vbCrLf
            sSQL = sSQL & "('19010100','ASURANSI GEDUNG','1','4','10000000','19000000','19010000','19010100','','','0','0','0')," & vbCrLf
            sSQL = sSQL & "('19010200','ASURANSI KENDARAAN','1','4','10000000','19000000','19010000','19010200','','','0','0','1')," & vbCrLf
            sSQL = sSQL & "('19010300','ASURANSI KESEHATAN','1','4','10000000','19000000','19010000','19010300','','','0','0','1')," & vbCrLf
            sSQL = sSQL & "('19020000','SEWA DIBAYAR DIMUKA','0','3','10000000','19000000','19020000','','','','0','0','1')," & vbCrLf
            sSQL = sSQL & "('19020100','SEWA GEDUNG DIBAYAR DIMUKA','1','4','10000000','19000000','19020000','19020100','','','0','0','0')," & vbCrLf
            sSQL = sSQL & "('19020200','SEWA KENDARAAN DIBAYAR DIMUKA','1','4','10000000','19000000','19020000','19020200','','','0','0','0')," & vbCrLf
            sSQL = sSQL & "('20000000','AKTIVA TIDAK LANCAR','0','1','20000000','','','','','','0','0','1')," & vbCrLf
            sSQL = sSQL & "('21000000','AKTIVA TETAP','0','2','20000000','21000000','','','','','0','0','1')," & vbCrLf
            sSQL = sSQL & "('21010000','NILAI PEROLEHAN','0','3','20000000','21000000','21010000','','','','0','0','1')," & vbCrLf
            sSQL = sSQL & "('21010100','NP. TANAH','1','4','20000000','21000000','21010000','21010100','','','0','0','1')," & vbCrLf
            sSQL = sSQL & "('21010200','NP. BANGUNAN','1','4','20000000','21000000','21010000','21010200','','','0','0','0')," & vbCrLf
            sSQL = sSQL & "('21010300','NP. KENDARAAN','1','4','20000000','21000000','21010000','21010300','','','0','0','0')," & vbCrLf
            sSQL = sSQL & "('21010400','NP. INVENTARIS','1','4','20000000','21000000','21010000','21010400','','','0','0','0')," & vbCrLf
            ' SALDO_NORMAL is set per row, not inherited. The 21020000 rows carry '1' while the
            ' other rows under 21000000 carry '0'.
            sSQL = sSQL & "('21020000','AKUMULASI PENYUSUTAN','0','3','20000000','21000000','21020000','','','','0','1','1')," & vbCrLf
            sSQL = sSQL & "('21020200','AKUM.PENY. BANGUNAN','1','4','20000000','21000000','21020000','21020200','','','0','1','0')," & vbCrLf
            sSQL = sSQL & "('21020300','AKUM.PENY. KENDARAAN','1','4','20000000','21000000','21020000','21020300','','','0','1','0')," & vbCrLf
            sSQL = sSQL & "('21020400','AKUM.PENY. INVENTARIS','1','4','20000000','21000000','21020000','21020400','','','0','1','0')," & vbCrLf
            sSQL = sSQL & "('22000000','INVESTASI ASOSIASI','1','2','20000000','22000000','','','','','0','0','1')," & vbCrLf
            sSQL = sSQL & "('29000000','AKTIVA LAIN-LAIN','1','2','20000000','29000000','','','','','0','0','1')," & vbCrLf
            sSQL = sSQL & "('30000000','KEWAJIBAN','0','1','30000000','','','','','','0','1','1')," & vbCrLf
            sSQL = sSQL & "('31000000','HUTANG BANK','0','2','30000000','31000000','','','','','0','1','1')," & vbCrLf
            ' 31000001 differs from its parent 31000000 only in the last digit, another case where
            ' the parent is read from LEVEL2 rather than from a digit position.
            sSQL = sSQL & "('31000001','HUTANG BANK ...','1','3','30000000','31000000','31000001','','','','0','1','0')," & vbCrLf
            sSQL = sSQL & "('32000000','HUTANG USAHA','0','2','30000000','32000000','','','','','0','1','1')," & vbCrLf
            sSQL = sSQL & "('32010000','HUTANG DAGANG','1','3','30000000','32000000','32010000','','','','0','1','0')," & vbCrLf
            sSQL = sSQL & "('32020000','HUTANG BIAYA','1','3','30000000','32000000','32020000','','','','0','1','0')," & vbCrLf
            sSQL = sSQL & "('32030000','HUTANG KENDARAAN','1','3','30000000','32000000','32030000','','','','0','1','1')," & vbCrLf
            sSQL = sSQL & "('33000000','HUTANG LAIN-LAIN','0','2','30000000','33000000','','','','','0','1','1')," & vbCrLf
            sSQL = sSQL & "('33010000','HUTANG PEMEGANG SAHAM','1','3','30000000','33000000','33010000','','','','0','1','0')," & vbCrLf
            sSQL = sSQL & "('33020000','HUTANG PIHAK III','1','3','30000000','33000000','33020000','','','','0','1','0')," & vbCrLf
            sSQL = sSQL & "('33030000','HUTANG DEVIDEN','1','3','30000000','33000000','33030000','','','','0','1','0')," & vbCrLf
            sSQL = sSQL & "('33040000','HUTANG ONGKIR','1','3','30000000','33000000','33040000','','','','0','1','0')," & vbCrLf
            sSQL = sSQL & "('33990000','HUTANG LAIN-LAIN','1','3','30000000','33000000','33990000','','','','0','1','0')," & vbCrLf
            sSQL = sSQL & "('34000000','UANG MUKA PENJUALAN','1','2','30000000','34000000','','','','','0','1','0')," & vbCrLf
            sSQL = sSQL & "('35000000','HUTANG PAJAK','0','2','30000000','35000000','','','','','0','1','1')," & vbCrLf
            sSQL = sSQL & "('35010000','PAJAK PENGHASILAN','0','3','30000000','35000000','35010000','','','','0','1','1')," & vbCrLf
            sSQL = sSQL & "('35010100','PPH PS. 21','1','4','30000000','35000000','35010000','35010100','','','0','1','1')," & vbCrLf
            sSQL = sSQL & "('35010200','PPH PS. 23','1','4','30000000','35000000','35010000','35010200','','','0','1','1')," & vbCrLf
            sSQL = sSQL & "('35010300','PPH PS. 25','1','4','30000000','35000000','35010000','35010300','','','0','1','1')," & vbCrLf
            ' 35011100 and its child 35011110 form the only path in the seed that reaches depth 5.
            ' LEVEL6 is empty in every seed row, so the sixth depth exists in the layout but the
            ' seed leaves it unused.
            sSQL = sSQL & "('35011100','PPH FINAL','0','4','30000000','35000000','35010000','35011100','','','0','1','1')," & vbCrLf
            sSQL = sSQL & "('35011110','PPH FINAL PS. 4 (2)','1','5','30000000','35000000','35010000','35011100','35011110','','0','1','1')," & vbCrLf
            sSQL = sSQL & "('35020000','PAJAK PERTAMBAHAN NILAI (PPN)','1','3','30000000','35000000','35020000','','','','0','1','1')," & vbCrLf
            sSQL = sSQL & "('36000000','BIAYA YANG MASIH HARUS DIBAYAR','0','2','30000000','36000000','','','','','0','1','1')," & vbCrLf
            sSQL = sSQL & "('36010000','HUTANG SEWA','1','3','30000000','36000000','36010000','','','','0','1','1')," & vbCrLf
            sSQL = sSQL & "('36020000','HUTANG BUNGA','1','3','30000000','36000000','36020000','','','','0','1','1')," & vbCrLf
            sSQL = sSQL & "('36990000','HUTANG BIAYA-BIAYA','1','3','30000000','36000000','36990000','','','','0','1','1')," & vbCrLf
            sSQL = sSQL & "('37000000','PENDAPATAN DITERIMA DIMUKA','1','2','30000000','37000000','','','','','0','1','1')," & vbCrLf
            sSQL = sSQL & "('40000000','MODAL','0','1','40000000','','','','','','0','1','1')," & vbCrLf
            sSQL = sSQL & "('41000000','MODAL DISETOR','0','2','40000000','41000000','','','','','0','1','1')," & vbCrLf
            sSQL = sSQL & "('41010000','MODAL DISETOR','1','3','40000000','41000000','41010000','','','','0','1','1')," & vbCrLf
            sSQL = sSQL & "('42000000','LABA/RUGI','0','2','40000000','42000000','','','','','0','1','1')," & vbCrLf
            sSQL = sSQL & "('42010000','LABA/RUGI DITAHAN','1','3','40000000','42000000','42010000','','','','0','1','1')," & vbCrLf
            sSQL = sSQL & "('42020000','LABA/RUGI BERJALAN','1','3','40000000','42000000','42020000','','','','0','1','1')," & vbCrLf
            sSQL = sSQL & "('43000000','DEVIDEN/PRIVE','0','2','40000000','43000000','','','','','0','0','1')," & vbCrLf
            sSQL = sSQL & "('43010000','DEVIDEN/PRIVE ...','1','3','40000000','43000000','43010000','','','','0','0','1')," & vbCrLf
            sSQL = sSQL & "('43020000','DEVIDEN/PRIVE ....','1','3','40000000','43000000','43020000','','','','0','0','1')," & vbCrLf
            ' KEUANGAN switches at this row: every seed row from 10000000 to 43020000 carries '0',
            ' and every row from 50000000 on carries '1'. The accounts added later in this method,
            ' all under 50000000 and 60000000, also carry '1'.
            sSQL = sSQL & "('50000000','PENJUALAN','0','1','50000000','','','','','','1','1','1')," & vbCrLf
            sSQL = sSQL & "('51000000','PENJUALAN','1','2','50000000','51000000','','','','','1','1','1')," & vbCrLf
            sSQL = sSQL & "('52000000','PENDAPATAN SERVICE','1','2','50000000','52000000','','','','','1','1','0')," & vbCrLf
            sSQL = sSQL & "('53000000','POTG. PENERIMAAN PIUTANG','1','2','50000000','53000000','','','','','1','0','1')," & vbCrLf
            sSQL = sSQL & "('55000000','RETUR PENJUALAN','1','2','50000000','55000000','','','','','1','0','1')," & vbCrLf
            sSQL = sSQL & "('58000000','REFUND PENJUALAN','1','2','50000000','58000000','','','','','1','0','1')," & vbCrLf
            sSQL = sSQL & "('59000000','PENJUALAN LAIN-LAIN','1','2','50000000','59000000','','','','','1','1','0')," & vbCrLf
            ' The seed names 60000000 'BEBAN POKOK' and 61000000 'HARGA POKOK PENJUALAN'. The
            ' block guarded by KET 'PEMBELIAN' further down renames both in MPERKIRAAN.
            sSQL = sSQL & "('60000000','BEBAN POKOK','0','1','60000000','','','','','','1','0','1')," & vbCrLf
            sSQL = sSQL & "('61000000','HARGA POKOK PENJUALAN','1','2','60000000','61000000','','','','','1','0','1')," & vbCrLf
            sSQL = sSQL & "('62000000','BEBAN POKOK SERVICE','1','2','60000000','62000000','','','','','1','0','0')," & vbCrLf
            sSQL = sSQL & "('63000000','POTG. PEMBAYARAN HUTANG','1','2','60000000','63000000','','','','','1','1','1')," & vbCrLf
            sSQL = sSQL & "('64000000','PENYESUAIAN PERSEDIAAN','1','2','60000000','64000000','','','','','1','0','0')," & vbCrLf
            sSQL = sSQL & "('65000000','RETUR PEMBELIAN (LR)','1','2','60000000','65000000','','','','','1','1','0')," & vbCrLf
            sSQL = sSQL & "('66000000','TUKAR IMEI (LR)','1','2','60000000','66000000','','','','','1','1','0')," & vbCrLf
            sSQL = sSQL & "('68000000','REFUND PEMBELIAN','1','2','60000000','68000000','','','','','1','1','1')," & vbCrLf
            sSQL = sSQL & "('69000000','BIAYA LANGSUNG','0','2','60000000','69000000','','','','','1','0','1')," & vbCrLf
            sSQL = sSQL & "('69010000','ONGKOS KIRIM PEMBELIAN','1','3','60000000','69000000','69010000','','','','1','0','0')," & vbCrLf
            sSQL = sSQL & "('69990000','BIAYA LANGSUNG LAINNYA','1','3','60000000','69000000','69990000','','','','1','0','0')," & vbCrLf
            ' No 7xxxxxxx rows exist in the seed; the top-level rows go from 60000000 straight to
            ' 80000000.
            sSQL = sSQL & "('80000000','BIAYA OPERASIONAL','0','1','80000000','','','','','','1','0','1')," & vbCrLf
            sSQL = sSQL & "('81000000','BIAYA PENJUALAN','0','2','80000000','81000000','','','','','1','0','1')," & vbCrLf
            sSQL = sSQL & "('81010000','BIAYA PENGIRIMAN','1','3','80000000','81000000','81010000','','','','1','0','0')," & vbCrLf
            sSQL = sSQL & "('81020000','BIAYA BBM,TOL','1','3','80000000','81000000','81020000','','','','1','0','0')," & vbCrLf
            sSQL = sSQL & "('81030000','BIAYA PARKIR','1','3','80000000','81000000','81030000','','','','1','0','0')," & vbCrLf
            sSQL = sSQL & "('81040000','BIAYA CETAKAN & FOTOCOPY','1','3','80000000','81000000','81040000','','','','1','0','0')," & vbCrLf
            sSQL = sSQL & "('81050000','BIAYA KANTONG','1','3','80000000','81000000','81050000','','','','1','0','0')," & vbCrLf
            sSQL = sSQL & "('81060000','BIAYA PEMAKAIAN ACCECORIES','1','3','80000000','81000000','81060000','','','','1','0','0')," & vbCrLf
            sSQL = sSQL & "('81070000','BIAYA ENTERTAIMENT','1','3','80000000','81000000','81070000','','','','1','0','0')," & vbCrLf
            sSQL = sSQL & "('81080000','BIAYA PERJALANAN DINAS','1','3','80000000','81000000','81080000','','','','1','0','0')," & vbCrLf
            sSQL = sSQL & "('81990000','BIAYA PENJUALAN LAINNYA','1','3','80000000','81000000','81990000','','','','1','0','0')," & vbCrLf
            sSQL = sSQL & "('82000000','BIAYA KEPEGAWAIAN','0','2','80000000','82000000','','','','','1','0','1')," & vbCrLf
            sSQL = sSQL & "('82010000','BIAYA GAJI','1','3','80000000','82000000','82010000','','','','1','0','0')," & vbCrLf
            sSQL = sSQL & "('82020000','BIAYA KOMISI PENJUALAN','1','3','80000000','82000000','82020000','','','','1','0','0')," & vbCrLf
            sSQL = sSQL & "('82030000','BIAYA PENGOBATAN','1','3','80000000','82000000','82030000','','','','1','0','0')," & vbCrLf
            sSQL = sSQL & "('82040000','BIAYA THR,BONUS & PESANGON','1','3','80000000','82000000','82040000','','','','1','0','0')," & vbCrLf
            sSQL = sSQL & "('83000000','BIAYA UMUM DAN ADMINISTRASI','0','2','80000000','83000000','','','','','1','0','1')," & vbCrLf
            sSQL = sSQL & "('83010000','BIAYA TELP,VCHR,HP&INTERNET','1','3','80000000','83000000','83010000','','','','1','0','0')," & vbCrLf
            sSQL = sSQL & "('83020000','BIAYA LISTRIK & PAM','1','3','80000000','83000000','83020000','','','','1','0','0')," & vbCrLf
            sSQL = sSQL & "('83030000','BIAYA ALAT TULIS KANTOR','1','3','80000000','83000000','83030000','','','','1','0','0')," & vbCrLf
            sSQL = sSQL & "('83040000','BIAYA PEMELIHARAAN INV.KANTOR','1','3','80000000','83000000','83040000','','','','1','0','0')," & vbCrLf
            sSQL = sSQL & "('83050000','BIAYA PROGRAMER','1','3','80000000','83000000','83050000','','','','1','0','0')," & vbCrLf
            sSQL = sSQL & "('83060000','BIAYA SUMBANGAN','1','3','80000000','83000000','83060000','','','','1','0','0')," & vbCrLf
            sSQL = sSQL & "('83070000','BIAYA AKTA & PERIJINAN','1','3','80000000','83000000','83070000','','','','1','0','0')," & vbCrLf
            sSQL = sSQL & "('83080000','BIAYA KEPERLUAN DAPUR','1','3','80000000','83000000','83080000','','','','1','0','0')," & vbCrLf
            sSQL = sSQL & "('83090000','BIAYA TRANSPORTASI','1','3','80000000','83000000','83090000','','','','1','0','0')," & vbCrLf
            sSQL = sSQL & "('83100000','BIAYA IKLAN & PROMOSI','1','3','80000000','83000000','83100000','','','','1','0','0')," & vbCrLf
            sSQL = sSQL & "('83110000','BIAYA PAJAK','1','3','80000000','83000000','83110000','','','','1','0','0')," & vbCrLf
            sSQL = sSQL & "('83120000','BIAYA DENDA PAJAK','1','3','80000000','83000000','83120000','','','','1','0','0')," & vbCrLf
            sSQL = sSQL & "('83990000','BIAYA UMUM & ADMIN LAINNYA','1','3','80000000','83000000','83990000','','','','1','0','0')," & vbCrLf
            sSQL = sSQL & "('84000000','BIAYA GEDUNG','0','2','80000000','84000000','','','','','1','0','1')," & vbCrLf
            sSQL = sSQL & "('84010000','BIAYA SEWA GEDUNG','1','3','80000000','84000000','84010000','','','','1','0','0')," & vbCrLf
            sSQL = sSQL & "('84020000','BIAYA KEAMANAN & KEBERSIHAN','1','3','80000000','84000000','84020000','','','','1','0','0')," & vbCrLf
            sSQL = sSQL & "('84030000','BIAYA PEMELIHARAAN GEDUNG','1','3','80000000','84000000','84030000','','','','1','0','0')," & vbCrLf
            sSQL = sSQL & "('84040000','BIAYA RENOVASI GEDUNG','1','3','80000000','84000000','84040000','','','','1','0','0')," & vbCrLf
            sSQL = sSQL & "('85000000','BIAYA KENDARAAN','0','2','80000000','85000000','','','','','1','0','1')," & vbCrLf
            sSQL = sSQL & "('85010000','BIAYA SEWA KENDARAAN','1','3','80000000','85000000','85010000','','','','1','0','1')," & vbCrLf
            sSQL = sSQL & "('85020000','BIAYA SURAT KENDARAAN','1','3','80000000','85000000','85020000','','','','1','0','1')," & vbCrLf
            sSQL = sSQL & "('85030000','BIAYA PEMELIHARAAN KENDARAAN','1','3','80000000','85000000','85030000','','','','1','0','0')," & vbCrLf
            sSQL = sSQL & "('86000000','BIAYA ASURANSI','0','2','80000000','86000000','','','','','1','0','1')," & vbCrLf
            sSQL = sSQL & "('86010000','BIAYA ASURANSI GEDUNG','1','3','80000000','86000000','86010000','','','','1','0','0')," & vbCrLf
            sSQL = sSQL & "('86020000','BIAYA ASURANSI KENDARAAN','1','3','80000000','86000000','86020000','','','','1','0','1')," & vbCrLf
            sSQL = sSQL & "('86030000','BIAYA ASURANSI KESEHATAN','1','3','80000000','86000000','86030000','','','','1','0','1')," & vbCrLf
            sSQL = sSQL & "('87000000','BIAYA PENYUSUTAN','0','2','80000000','87000000','','','','','1','0','1')," & vbCrLf
            sSQL = sSQL & "('87020000','BIAYA PENYUSUTAN GEDUNG','1','3','80000000','87000000','87020000','','','','1','0','0')," & vbCrLf
            sSQL = sSQL & "('87030000','BIAYA PENYUSUTAN KENDARAAN','1','3','80000000','87000000','87030000','','','','1','0','0')," & vbCrLf
            sSQL = sSQL & "('87040000','BIAYA PENYUSUTAN INVENTARIS','1','3','80000000','87000000','87040000','','','','1','0','0')," & vbCrLf
            sSQL = sSQL & "('88000000','BIAYA PIUTANG TAK TERTAGIH','1','2','80000000','88000000','','','','','1','0','0')," & vbCrLf
            sSQL = sSQL & "('89000000','BIAYA OPERASIONAL LAIN-LAIN','0','2','80000000','89000000','','','','','1','0','1')," & vbCrLf
            sSQL = sSQL & "('89010000','BIAYA ADMINISTRASI BANK','1','3','80000000','89000000','89010000','','','','1','0','1')," & vbCrLf
            sSQL = sSQL & "('89020000','BIAYA BUNGA','1','3','80000000','89000000','89020000','','','','1','0','1')," & vbCrLf
            sSQL = sSQL & "('89990000','BIAYA OPERASIONAL LAINNYA','1','3','80000000','89000000','89990000','','','','1','0','0')," & vbCrLf
            sSQL = sSQL & "('90000000','PENDAPATAN/BIAYA DILUAR USAHA','0','1','90000000','','','','','','1','1','1')," & vbCrLf
            sSQL = sSQL & "('91000000','PENDAPATAN DILUAR USAHA','0','2','90000000','91000000','','','','','1','1','1')," & vbCrLf
            sSQL = sSQL & "('91010000','JASA GIRO','1','3','90000000','91000000','91010000','','','','1','1','0')," & vbCrLf
            sSQL = sSQL & "('91020000','BUNGA TABUNGAN','1','3','90000000','91000000','91020000','','','','1','1','0')," & vbCrLf
            sSQL = sSQL & "('91990000','PENDAPATAN LAIN-LAIN','1','3','90000000','91000000','91990000','','','','1','1','0')," & vbCrLf
            sSQL = sSQL & "('92000000','BIAYA DILUAR USAHA','0','2','90000000','92000000','','','','','1','0','1')," & vbCrLf
            sSQL = sSQL & "('92010000','PPH JASA GIRO','1','3','90000000','92000000','92010000','','','','1','0','1')," & vbCrLf
            sSQL = sSQL & "('92020000','PPH BUNGA TABUNGAN','1','3','90000000','92000000','92020000','','','','1','0','1')," & vbCrLf
            sSQL = sSQL & "('92990000','BIAYA LAIN-LAIN','1','3','90000000','92000000','92990000','','','','1','0','0')," & vbCrLf
            sSQL = sSQL & "('93000000','L/R SELISIH KURS','1','2','90000000','93000000','','','','','1','1','1')," & vbCrLf
            sSQL = sSQL & "('94000000','L/R PENJUALAN AKTIVA TETAP','1','2','90000000','94000000','','','','','1','1','0')," & vbCrLf
            ' 99000000 is a top-level row of its own even though it shares the leading 9 of
            ' 90000000. What sets it apart is I_LEVEL '1' with LEVEL1 holding its own code.
            sSQL = sSQL & "('99000000','PAJAK','0','1','99000000','','','','','','1','0','1')," & vbCrLf
            ' The last tuple ends with ';' rather than ',', which closes the statement. A row
            ' appended after it needs a comma on this line in place of the semicolon.
            sSQL = sSQL & "('99010000','PPH BADAN','1','2','99000000','99010000','','','','','1','0','1');" & vbCrLf
            ExecuteSQL(sSQL)

            ' The copy takes MPERKIRAAN as it stands at this point, before the later blocks touch
            ' it. DEFAULT_PERKIRAAN therefore keeps the seed names of 60000000 and 61000000. It
            ' also lacks 60010000, 69999999 and the 57xxxxxx and 67xxxxxx accounts inserted
            ' further down.
            sSQL = "INSERT INTO DEFAULT_PERKIRAAN " & vbCrLf
            sSQL = sSQL & "SELECT * FROM MPERKIRAAN " & vbCrLf
            ExecuteSQL(sSQL)
        End If

        ' Created empty; unlike MPERKIRAAN it gets no seed rows.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='MSUBPERKIRAAN'") Then
            sSQL = "CREATE TABLE IF Not EXISTS `MSUBPERKIRAAN` (" & vbCrLf
            ' KODE is the primary key and only five characters wide, while the SUB_PERKIRAAN
            ' columns on the master and journal tables are ten. A longer value is truncated with a
            ' warning or rejected, depending on the server's SQL mode.
            sSQL = sSQL & "  `KODE` varchar(5) CHARACTER SET utf8 Not NULL," & vbCrLf
            sSQL = sSQL & "  `NAMA` varchar(30) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "PRIMARY KEY(`KODE`)," & vbCrLf
            sSQL = sSQL & "Index `TABEL_INDEX` (`KODE`)" & vbCrLf
            sSQL = sSQL & ") ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
            ExecuteSQL(sSQL)
        End If

        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='MONITOR_SALDO'") Then
            ' Rows are keyed by the AUTO_INCREMENT RECNUM, so several rows may name the same
            ' PERKIRAAN. The index on PERKIRAAN is non-unique. PLAFON and SALDO start at 0 when an
            ' insert leaves them out.
            sSQL = "CREATE TABLE IF Not EXISTS `MONITOR_SALDO` (" & vbCrLf
            sSQL = sSQL & "  `PERKIRAAN` varchar(10) CHARACTER SET utf8 Not NULL," & vbCrLf
            sSQL = sSQL & "  `KET` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `PLAFON` double DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `SALDO` double DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `RECNUM` int(10) Not NULL AUTO_INCREMENT," & vbCrLf
            sSQL = sSQL & "PRIMARY KEY(`RECNUM`)," & vbCrLf
            sSQL = sSQL & "Index `TABLE_INDEX` (`PERKIRAAN`)" & vbCrLf
            sSQL = sSQL & ") ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
            ExecuteSQL(sSQL)
        End If

        ' MFORMNERACA is created inside MFORMLABARUGI's guard with the same columns, so the two
        ' form tables come into being together. The later KET1, BLN_LALU and TOTAL_GROUP blocks
        ' also alter both, but LEVEL0 and KET0 go to MFORMNERACA alone.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='MFORMLABARUGI'") Then
            sSQL = "CREATE TABLE IF Not EXISTS `MFORMLABARUGI` (" & vbCrLf
            sSQL = sSQL & "  `KODE` varchar(10) CHARACTER SET utf8 Not NULL," & vbCrLf
            sSQL = sSQL & "  `KET` varchar(50) CHARACTER SET utf8 Not NULL," & vbCrLf
            sSQL = sSQL & "  `TIPE` varchar(1) CHARACTER SET utf8 Not NULL," & vbCrLf
            sSQL = sSQL & "  `I_LEVEL` varchar(10) CHARACTER SET utf8 Not NULL," & vbCrLf
            sSQL = sSQL & "  `LEVEL1` varchar(10) CHARACTER SET utf8 Not NULL," & vbCrLf
            sSQL = sSQL & "  `LEVEL2` varchar(10) CHARACTER SET utf8 Not NULL," & vbCrLf
            sSQL = sSQL & "  `LEVEL3` varchar(10) CHARACTER SET utf8 Not NULL," & vbCrLf
            sSQL = sSQL & "  `LEVEL4` varchar(10) CHARACTER SET utf8 Not NULL," & vbCrLf
            sSQL = sSQL & "  `LEVEL5` varchar(10) CHARACTER SET utf8 Not NULL," & vbCrLf
            sSQL = sSQL & "  `LEVEL6` varchar(10) CHARACTER SET utf8 Not NULL," & vbCrLf
            sSQL = sSQL & "  `KEUANGAN` varchar(1) CHARACTER SET utf8 Not NULL," & vbCrLf
            sSQL = sSQL & "  `SALDO_NORMAL` varchar(1) CHARACTER SET utf8 Not NULL," & vbCrLf
            sSQL = sSQL & "  `SUB_PERKIRAAN` varchar(1) CHARACTER SET utf8 Not NULL," & vbCrLf
            ' Besides MPERKIRAAN's thirteen columns, each form row has DARI and SAMPAI, which are
            ' NOT NULL like those thirteen. It also has URUT1 and URUT2, which may be NULL, and
            ' twelve amounts BLN1 to BLN12 plus THN, all defaulting to 0.
            sSQL = sSQL & "  `DARI` varchar(10) CHARACTER SET utf8 Not NULL," & vbCrLf
            sSQL = sSQL & "  `SAMPAI` varchar(10) CHARACTER SET utf8 Not NULL," & vbCrLf
            sSQL = sSQL & "  `URUT1` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `URUT2` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `BLN1` double DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BLN2` double DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BLN3` double DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BLN4` double DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BLN5` double DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BLN6` double DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BLN7` double DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BLN8` double DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BLN9` double DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BLN10` double DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BLN11` double DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BLN12` double DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `THN` double DEFAULT 0," & vbCrLf
            sSQL = sSQL & "Index `TABEL_INDEX` (`KODE`)" & vbCrLf
            sSQL = sSQL & ") ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
            ExecuteSQL(sSQL)

            sSQL = "CREATE TABLE IF Not EXISTS `MFORMNERACA` (" & vbCrLf
            sSQL = sSQL & "  `KODE` varchar(10) CHARACTER SET utf8 Not NULL," & vbCrLf
            sSQL = sSQL & "  `KET` varchar(50) CHARACTER SET utf8 Not NULL," & vbCrLf
            sSQL = sSQL & "  `TIPE` varchar(1) CHARACTER SET utf8 Not NULL," & vbCrLf
            sSQL = sSQL & "  `I_LEVEL` varchar(10) CHARACTER SET utf8 Not NULL," & vbCrLf
            sSQL = sSQL & "  `LEVEL1` varchar(10) CHARACTER SET utf8 Not NULL," & vbCrLf
            sSQL = sSQL & "  `LEVEL2` varchar(10) CHARACTER SET utf8 Not NULL," & vbCrLf
            sSQL = sSQL & "  `LEVEL3` varchar(10) CHARACTER SET utf8 Not NULL," & vbCrLf
            sSQL = sSQL & "  `LEVEL4` varchar(10) CHARACTER SET utf8 Not NULL," & vbCrLf
            sSQL = sSQL & "  `LEVEL5` varchar(10) CHARACTER SET utf8 Not NULL," & vbCrLf
            sSQL = sSQL & "  `LEVEL6` varchar(10) CHARACTER SET utf8 Not NULL," & vbCrLf
            sSQL = sSQL & "  `KEUANGAN` varchar(1) CHARACTER SET utf8 Not NULL," & vbCrLf
            sSQL = sSQL & "  `SALDO_NORMAL` varchar(1) CHARACTER SET utf8 Not NULL," & vbCrLf
            sSQL = sSQL & "  `SUB_PERKIRAAN` varchar(1) CHARACTER SET utf8 Not NULL," & vbCrLf
            sSQL = sSQL & "  `DARI` varchar(10) CHARACTER SET utf8 Not NULL," & vbCrLf
            sSQL = sSQL & "  `SAMPAI` varchar(10) CHARACTER SET utf8 Not NULL," & vbCrLf
            sSQL = sSQL & "  `URUT1` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `URUT2` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `BLN1` double DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BLN2` double DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BLN3` double DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BLN4` double DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BLN5` double DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BLN6` double DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BLN7` double DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BLN8` double DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BLN9` double DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BLN10` double DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BLN11` double DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BLN12` double DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `THN` double DEFAULT 0," & vbCrLf
            sSQL = sSQL & "Index `TABEL_INDEX` (`KODE`)" & vbCrLf
            sSQL = sSQL & ") ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
            ExecuteSQL(sSQL)
        End If

        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='TKASA'") Then
            ' NO_FAKTUR is the primary key, so a second row with the same number is refused. TKASB
            ' carries a NO_FAKTUR of the same width, but neither table declares a foreign key. The
            ' database neither checks that a header exists for a line nor removes lines when a
            ' header is deleted.
            sSQL = "CREATE TABLE IF Not EXISTS `TKASA` (" & vbCrLf
            sSQL = sSQL & "  `CABANG` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `NCABANG` varchar(100) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `JKAS` varchar(1) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `NO_FAKTUR` varchar(20) CHARACTER SET utf8 Not NULL," & vbCrLf
            sSQL = sSQL & "  `REF` varchar(20) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `TGL` datetime DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `TIPE_BAYAR` varchar(2) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `PERKIRAAN` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `USER_TERIMA` varchar(5) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `TGL_INPUT` datetime DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `USER_NAME` varchar(30) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `ICETAK` int(10) DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `LAST_USER_PRINT` varchar(30) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `LOE` datetime DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `INPOS` varchar(20) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "PRIMARY KEY(`NO_FAKTUR`)," & vbCrLf
            sSQL = sSQL & "Index `TABEL_INDEX` (`NO_FAKTUR`)" & vbCrLf
            sSQL = sSQL & ") ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
            ExecuteSQL(sSQL)
        End If

        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='TKASB'") Then
            ' Lines are keyed by an AUTO_INCREMENT RECNUM, and NO_FAKTUR may be NULL on them. The
            ' only secondary index declared in this statement is on PERKIRAAN.
            sSQL = "CREATE TABLE IF Not EXISTS `TKASB` (" & vbCrLf
            sSQL = sSQL & "  `RECNUM` int(10) Not NULL AUTO_INCREMENT," & vbCrLf
            sSQL = sSQL & "  `NO_FAKTUR` varchar(20) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `PERKIRAAN` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KET` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `BAGIAN` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `NAMA_BAGIAN` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `JUMLAH` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `INPOS` varchar(20) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "PRIMARY KEY(`RECNUM`)," & vbCrLf
            sSQL = sSQL & "Index `TABEL_INDEX` (`PERKIRAAN`)" & vbCrLf
            sSQL = sSQL & ") ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
            ExecuteSQL(sSQL)
        End If

        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='TJURNALUMUMA'") Then
            ' Same header shape as TKASA, with VOUCHER as the primary key in place of NO_FAKTUR.
            ' It has no JKAS, TIPE_BAYAR, PERKIRAAN, USER_TERIMA or INPOS columns.
            sSQL = "CREATE TABLE IF Not EXISTS `TJURNALUMUMA` (" & vbCrLf
            sSQL = sSQL & "  `CABANG` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `NCABANG` varchar(100) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `VOUCHER` varchar(20) CHARACTER SET utf8 Not NULL," & vbCrLf
            sSQL = sSQL & "  `REF` varchar(20) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `TGL` datetime DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `TGL_INPUT` datetime DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `USER_NAME` varchar(30) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `ICETAK` int(10) DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `LAST_USER_PRINT` varchar(30) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `LOE` datetime DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "PRIMARY KEY(`VOUCHER`)," & vbCrLf
            sSQL = sSQL & "Index `TABEL_INDEX` (`VOUCHER`)" & vbCrLf
            sSQL = sSQL & ") ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
            ExecuteSQL(sSQL)
        End If

        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='TJURNALUMUMB'") Then
            ' Each line has both DEBET and KREDIT as nullable doubles plus a one-character DC. No
            ' constraint in the table limits a line to one of the two amounts or makes the lines
            ' of a voucher balance.
            sSQL = "CREATE TABLE IF Not EXISTS `TJURNALUMUMB` (" & vbCrLf
            sSQL = sSQL & "  `RECNUM` int(10) Not NULL AUTO_INCREMENT," & vbCrLf
            sSQL = sSQL & "  `VOUCHER` varchar(20) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `PERKIRAAN` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KET` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `SUB_PERKIRAAN` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KET2` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `DC` varchar(1) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            ' Amounts are DOUBLE in all of these tables, so sums are binary floating point.
            ' Storing and adding 0.1 and 0.2 gives 0.30000000000000004, so equality tests on
            ' totals need rounding first.
            sSQL = sSQL & "  `DEBET` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KREDIT` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `INPOS` varchar(20) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "PRIMARY KEY(`RECNUM`)," & vbCrLf
            sSQL = sSQL & "Index `TABEL_INDEX` (`PERKIRAAN`)" & vbCrLf
            sSQL = sSQL & ") ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
            ExecuteSQL(sSQL)
        End If

        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='TNERACASALDO'") Then
            ' NOBUK and REF are NOT NULL with no default, so every insert must supply them.
            ' POSTING becomes 'N' when an insert omits it, and RECNUM numbers the rows as the
            ' primary key. REF is 50 wide here against 20 in TKASA and TJURNALUMUMA.
            sSQL = "CREATE TABLE IF Not EXISTS `TNERACASALDO` (" & vbCrLf
            sSQL = sSQL & "  `CABANG` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `NCABANG` varchar(100) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `TGL` datetime DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `NOBUK` varchar(20) CHARACTER SET utf8 Not NULL," & vbCrLf
            sSQL = sSQL & "  `REF` varchar(50) CHARACTER SET utf8 NOT NULL," & vbCrLf
            sSQL = sSQL & "  `RECNUM` int(10) Not NULL AUTO_INCREMENT," & vbCrLf
            sSQL = sSQL & "  `PERKIRAAN` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KET` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KET_BB` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `SUB_PERKIRAAN` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KET2` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `DC` varchar(1) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `DEBET` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KREDIT` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `POSTING` varchar(1) CHARACTER SET utf8 DEFAULT 'N'," & vbCrLf
            sSQL = sSQL & "  `INPOS` varchar(20) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "PRIMARY KEY (`RECNUM`)," & vbCrLf
            sSQL = sSQL & "Index `TABEL_INDEX` (`PERKIRAAN`)" & vbCrLf
            sSQL = sSQL & ") ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
            ExecuteSQL(sSQL)

            ' TNERACATRADING and TNERACATRADINGTEMP share TNERACASALDO's guard, so they are
            ' created only on the run that creates TNERACASALDO. Unlike TNERACASALDO they have no
            ' key, no index and no POSTING column, every column may be NULL, and each adds a
            ' 100-character NPERKIRAAN.
            sSQL = "CREATE TABLE IF Not EXISTS `TNERACATRADING` (" & vbCrLf
            sSQL = sSQL & "  `CABANG` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `NCABANG` varchar(100) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `TGL` datetime DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `NOBUK` varchar(20) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `REF` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `PERKIRAAN` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `NPERKIRAAN` varchar(100) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KET` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KET_BB` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `SUB_PERKIRAAN` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KET2` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `DC` varchar(1) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `DEBET` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KREDIT` double DEFAULT NULL" & vbCrLf
            sSQL = sSQL & ") ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
            ExecuteSQL(sSQL)

            ' Column for column the same as TNERACATRADING as created just above. Only
            ' TNERACATRADING later gains ID_TRANSAKSI, NTRANSAKSI, RELASI and NRELASI, so after a
            ' full pass the two layouts differ and a positional INSERT ... SELECT * between them
            ' would not line up.
            sSQL = "CREATE TABLE IF NOT EXISTS `TNERACATRADINGTEMP` (" & vbCrLf
            sSQL = sSQL & "  `CABANG` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `NCABANG` varchar(100) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `TGL` datetime DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `NOBUK` varchar(20) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `REF` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `PERKIRAAN` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `NPERKIRAAN` varchar(100) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KET` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KET_BB` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `SUB_PERKIRAAN` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KET2` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `DC` varchar(1) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `DEBET` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KREDIT` double DEFAULT NULL" & vbCrLf
            sSQL = sSQL & ") ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
            ExecuteSQL(sSQL)
        End If

        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='TSUBPERKIRAAN'") Then
            ' Has the same columns as TNERACATRADING minus KET, with no key or index. Its guard is
            ' independent of TNERACASALDO's.
            sSQL = "CREATE TABLE IF Not EXISTS `TSUBPERKIRAAN` (" & vbCrLf
            sSQL = sSQL & "  `CABANG` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `NCABANG` varchar(100) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `TGL` datetime DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `NOBUK` varchar(20) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `REF` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `PERKIRAAN` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `NPERKIRAAN` varchar(100) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KET_BB` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `SUB_PERKIRAAN` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KET2` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `DC` varchar(1) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `DEBET` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KREDIT` double DEFAULT NULL" & vbCrLf
            sSQL = sSQL & ") ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
            ExecuteSQL(sSQL)
        End If

        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='TFIXEDULANGA'") Then
            ' The key is the pair (JFORM, KODE), so one KODE may appear once for each JFORM value.
            ' JFORM and CHK_TUTUP are NOT NULL without defaults, so inserts must supply both.
            ' ACC_DB with BAG_DB and ACC_CR with BAG_CR form two account-and-BAG pairs, each ten
            ' characters wide.
            sSQL = "CREATE TABLE IF NOT EXISTS `TFIXEDULANGA` (" & vbCrLf
            sSQL = sSQL & "  `CABANG` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `NCABANG` varchar(100) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `JFORM` varchar(1) CHARACTER SET utf8 NOT NULL," & vbCrLf
            sSQL = sSQL & "  `KODE` varchar(20) CHARACTER SET utf8 Not NULL," & vbCrLf
            sSQL = sSQL & "  `KET` varchar(100) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `ACC_DB` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `BAG_DB` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `ACC_CR` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `BAG_CR` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `TGL` datetime DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `SALDO` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `BULAN` INT(10) DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `TGL_D` datetime DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `TGL_S` datetime DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `NILAI` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `TGL_TUTUP` datetime DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `CHK_TUTUP` varchar(1) CHARACTER SET utf8 NOT NULL," & vbCrLf
            sSQL = sSQL & "  `TGL_INPUT` datetime DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `USER_NAME` varchar(30) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `ICETAK` int(10) DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `LAST_USER_PRINT` varchar(30) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `LOE` datetime DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "PRIMARY KEY (`JFORM`,`KODE`)," & vbCrLf
            sSQL = sSQL & "Index `TABEL_INDEX` (`KODE`)" & vbCrLf
            sSQL = sSQL & ") ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
            ExecuteSQL(sSQL)
        End If

        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='TFIXEDULANGB'") Then
            ' Detail rows point back to TFIXEDULANGA only through KODE, which is indexed here.
            ' Because the header key also includes JFORM, detail rows for one KODE under two JFORM
            ' values cannot be told apart from these rows alone.
            sSQL = "CREATE TABLE IF Not EXISTS `TFIXEDULANGB` (" & vbCrLf
            sSQL = sSQL & "  `RECNUM` int(10) NOT NULL AUTO_INCREMENT," & vbCrLf
            sSQL = sSQL & "  `KODE` varchar(20) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `PERIOD` datetime DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `BIAYA` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `AKUM` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `NILAI_BUKU` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `PERSEN` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `INPOS` varchar(20) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "PRIMARY KEY (`RECNUM`)," & vbCrLf
            sSQL = sSQL & "Index `TABEL_INDEX` (`KODE`)" & vbCrLf
            sSQL = sSQL & ") ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
            ExecuteSQL(sSQL)
        End If

        '-----------------SP-----------------

        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='LNERACAPERCOBAAN'") Then
            ' From this table through LSNLABARUGI, and TTRADING after them, no table declares a
            ' key or index. Reads without ORDER BY have no defined row order. The four amounts
            ' here default to NULL, and in MySQL an expression such as AWAL + DEBET is NULL when
            ' either operand is.
            sSQL = "CREATE TABLE IF NOT EXISTS `LNERACAPERCOBAAN` (" & vbCrLf
            sSQL = sSQL & "  `CABANG` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `NCABANG` varchar(100) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `PERKIRAAN` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KET` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `SUB_PERKIRAAN` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KET2` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `DC` varchar(1) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `AWAL` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `DEBET` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KREDIT` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `AKHIR` double DEFAULT NULL" & vbCrLf
            sSQL = sSQL & ") ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
            ExecuteSQL(sSQL)
        End If

        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='LBUKUBESAR'") Then
            ' Widened twice later, under separate sentinels: first ID_TRANSAKSI and NTRANSAKSI,
            ' then UID. A fully upgraded table ends with those three columns after AKHIR.
            sSQL = "CREATE TABLE IF NOT EXISTS `LBUKUBESAR` (" & vbCrLf
            sSQL = sSQL & "  `CABANG` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `NCABANG` varchar(100) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `VOUCHER` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `PERKIRAAN` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KET` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `SUB_PERKIRAAN` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KET2` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `BUKTI` varchar(20) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `REF` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `TGL` datetime DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KET3` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `AWAL` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `DEBET` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KREDIT` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `AKHIR` double DEFAULT NULL" & vbCrLf
            sSQL = sSQL & ") ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
            ExecuteSQL(sSQL)
        End If

        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='LMUTASIKASGL'") Then
            ' Unlike LNERACAPERCOBAAN and LBUKUBESAR, the amount columns here default to 0 and
            ' URUT1 and URUT2 default to 1. An insert that names only text columns therefore gets
            ' zeros and ones instead of NULLs.
            sSQL = "CREATE TABLE IF NOT EXISTS `LMUTASIKASGL` (" & vbCrLf
            sSQL = sSQL & "  `CABANG` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `NCABANG` varchar(100) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `VOUCHER` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KODE` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `PERKIRAAN` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KET` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `SUB_PERKIRAAN` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KET2` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `BUKTI` varchar(20) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `REF` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `TGL` datetime DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KET3` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `AWAL` double DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `DEBET` double DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `KREDIT` double DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `AKHIR` double DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `DEBET2` double DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `KREDIT2` double DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `AKHIR2` double DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `URUT1` double DEFAULT 1," & vbCrLf
            sSQL = sSQL & "  `URUT2` double DEFAULT 1" & vbCrLf
            sSQL = sSQL & "  ) ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
            ExecuteSQL(sSQL)
        End If

        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='LGLLABARUGI'") Then
            ' I_LEVEL is int here, while MPERKIRAAN stores it as VARCHAR(10), so values moved
            ' between them go through MySQL's implicit string-to-number conversion. DC is three
            ' characters wide instead of one, and TIPE defaults to '0'. Each LEVEL code has a
            ' KET_LEV text beside it.
            sSQL = "CREATE TABLE IF NOT EXISTS `LGLLABARUGI` (" & vbCrLf
            sSQL = sSQL & "  `CABANG` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `NCABANG` varchar(100) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `PERKIRAAN` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KET` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `I_LEVEL` int(10) DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `SUB_PERKIRAAN` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KET2` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `GRUP` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `DC` varchar(3) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `BLN1` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `BLN2` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `BLN3` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `BLN4` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `BLN5` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `BLN6` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `BLN7` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `BLN8` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `BLN9` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `BLN10` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `BLN11` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `BLN12` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `THN` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KET3` varchar(200) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `LEVEL1` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `LEVEL2` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `LEVEL3` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `LEVEL4` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `LEVEL5` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `LEVEL6` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KET_LEV1` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KET_LEV2` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KET_LEV3` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KET_LEV4` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KET_LEV5` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KET_LEV6` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `TIPE` varchar(1) CHARACTER SET utf8 DEFAULT '0'" & vbCrLf
            sSQL = sSQL & "  ) ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
            ExecuteSQL(sSQL)
        End If

        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='LTRLABARUGI_GL'") Then
            ' RECNUM here is VARCHAR(20), not the AUTO_INCREMENT key it is in the transaction
            ' tables. TRACKING is VARCHAR(1), while TTRADING later adds TRACKING as INT(10), so
            ' values copied between the two are converted implicitly by MySQL.
            sSQL = "CREATE TABLE IF Not EXISTS `LTRLABARUGI_GL` (" & vbCrLf
            sSQL = sSQL & "  `CABANG` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `NCABANG` varchar(100) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `SORT1` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `BUKTI` varchar(20) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `REF` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `TGL` datetime DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `RELASI` varchar(20) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `NRELASI` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `SALESMAN` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KLP` varchar(20) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KODE` varchar(20) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `NAMA` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `GD` varchar(2) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `QTY` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `SATUAN` varchar(3) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `HARGA` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `DISC` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `TOTAL` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `RECNUM` varchar(20) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `SN` varchar(20) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `HARGA_SN` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `HPP_SN` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `LABA_RUGI` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `DETIL` varchar(1) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `REFUND_KET` varchar(100) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `REFUND_BELI` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `REFUND_JUAL` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `RETUR_KET` varchar(100) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `RETUR` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `TRACKING` varchar(1) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `SORT2` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `SORT3` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `SORT4` varchar(50) CHARACTER SET utf8 DEFAULT NULL" & vbCrLf
            sSQL = sSQL & "  ) ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
            ExecuteSQL(sSQL)
        End If

        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='LSNLABARUGI'") Then
            ' Flat per-item figures with text KLP, KODE, NAMA, PN and SN beside the doubles MODAL,
            ' JUAL, LABA_RUGI and PERSEN. It has no key, and KET is 200 characters wide.
            sSQL = "CREATE TABLE IF Not EXISTS `LSNLABARUGI` (" & vbCrLf
            sSQL = sSQL & "  `CABANG` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `NCABANG` varchar(100) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KLP` varchar(20) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KODE` varchar(20) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `NAMA` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `PN` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `SN` varchar(20) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `MODAL` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `JUAL` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `LABA_RUGI` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `PERSEN` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KET` varchar(200) CHARACTER SET utf8 DEFAULT NULL" & vbCrLf
            sSQL = sSQL & "  ) ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
            ExecuteSQL(sSQL)
        End If

        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='TTRADING'") Then
            ' Created with only its base columns. The two blocks right after this one add
            ' TRACKING, HPP_T1 and HPP_T2, then VOUCHER, TGL_VOUCHER, TIPE_BAYAR, BAYAR and
            ' DISC_BAYAR, so a new database creates and widens the table in one pass. Those blocks
            ' must stay after this one, since ALTER on a missing table raises an error.
            sSQL = "CREATE TABLE IF Not EXISTS `TTRADING` (" & vbCrLf
            sSQL = sSQL & "  `CABANG` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `NCABANG` varchar(100) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `ID_TRANSAKSI` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `NTRANSAKSI` varchar(100) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `BUKTI` varchar(20) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `REF` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `TGL` datetime DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `RELASI` varchar(20) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `NRELASI` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KLP` varchar(20) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `KODE` varchar(20) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `NAMA` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `TOTAL` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `HDISC` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `HONGKOS` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `HPPN` double DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `HLAIN2` double DEFAULT NULL" & vbCrLf
            sSQL = sSQL & "  ) ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
            ExecuteSQL(sSQL)
        End If

        ' HPP_T1 is the sentinel for three columns, TRACKING among them. HPP_T1 and HPP_T2 default
        ' to 0, so existing rows read 0, while TRACKING starts as NULL on existing rows.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='TTRADING' AND COLUMN_NAME='HPP_T1'") Then
            ExecuteSQL("ALTER TABLE TTRADING ADD (TRACKING INT(10) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE TTRADING ADD (HPP_T1 DOUBLE DEFAULT 0)")
            ExecuteSQL("ALTER TABLE TTRADING ADD (HPP_T2 DOUBLE DEFAULT 0)")
        End If

        ' VOUCHER guards five columns. BAYAR and DISC_BAYAR read 0 on existing rows; VOUCHER,
        ' TGL_VOUCHER and TIPE_BAYAR start as NULL.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='TTRADING' AND COLUMN_NAME='VOUCHER'") Then
            ExecuteSQL("ALTER TABLE TTRADING ADD (VOUCHER varchar(20) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE TTRADING ADD (TGL_VOUCHER datetime DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE TTRADING ADD (TIPE_BAYAR varchar(20) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE TTRADING ADD (BAYAR DOUBLE DEFAULT 0)")
            ExecuteSQL("ALTER TABLE TTRADING ADD (DISC_BAYAR DOUBLE DEFAULT 0)")
        End If

        ' ID_TRANSAKSI is 20 wide here and on TNERACATRADING, but 10 in TTRADING. A value longer
        ' than ten characters fits in the first two tables and not in the third.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='LBUKUBESAR' AND COLUMN_NAME='ID_TRANSAKSI'") Then
            ExecuteSQL("ALTER TABLE LBUKUBESAR ADD (ID_TRANSAKSI varchar(20) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE LBUKUBESAR ADD (NTRANSAKSI varchar(100) DEFAULT NULL)")
        End If

        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='TNERACATRADING' AND COLUMN_NAME='ID_TRANSAKSI'") Then
            ExecuteSQL("ALTER TABLE TNERACATRADING ADD (ID_TRANSAKSI varchar(20) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE TNERACATRADING ADD (NTRANSAKSI varchar(100) DEFAULT NULL)")
        End If

        ' A second, separate sentinel on TNERACATRADING, so RELASI and NRELASI are added
        ' independently of ID_TRANSAKSI. NRELASI is 100 wide here against 50 in TTRADING and
        ' LTRLABARUGI_GL.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='TNERACATRADING' AND COLUMN_NAME='RELASI'") Then
            ExecuteSQL("ALTER TABLE TNERACATRADING ADD (RELASI varchar(20) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE TNERACATRADING ADD (NRELASI varchar(100) DEFAULT NULL)")
        End If

        ' KET1 on MFORMNERACA guards twelve ALTERs across two tables: KET1 to KET6 on MFORMNERACA
        ' and the same six on MFORMLABARUGI. Only MFORMNERACA is inspected, so MFORMLABARUGI's
        ' columns are taken to be in the same state.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='MFORMNERACA' AND COLUMN_NAME='KET1'") Then
            ExecuteSQL("ALTER TABLE MFORMNERACA ADD (KET1 varchar(50) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MFORMNERACA ADD (KET2 varchar(50) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MFORMNERACA ADD (KET3 varchar(50) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MFORMNERACA ADD (KET4 varchar(50) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MFORMNERACA ADD (KET5 varchar(50) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MFORMNERACA ADD (KET6 varchar(50) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MFORMLABARUGI ADD (KET1 varchar(50) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MFORMLABARUGI ADD (KET2 varchar(50) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MFORMLABARUGI ADD (KET3 varchar(50) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MFORMLABARUGI ADD (KET4 varchar(50) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MFORMLABARUGI ADD (KET5 varchar(50) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MFORMLABARUGI ADD (KET6 varchar(50) DEFAULT NULL)")
        End If

        ' Same two-table pattern, with the MFORMNERACA sentinel deciding for MFORMLABARUGI.
        ' BLN_LALU and BLN_SKRG default to 0, so existing form rows read 0.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='MFORMNERACA' AND COLUMN_NAME='BLN_LALU'") Then
            ExecuteSQL("ALTER TABLE MFORMNERACA ADD (BLN_LALU DOUBLE DEFAULT 0)")
            ExecuteSQL("ALTER TABLE MFORMNERACA ADD (BLN_SKRG DOUBLE DEFAULT 0)")
            ExecuteSQL("ALTER TABLE MFORMLABARUGI ADD (BLN_LALU DOUBLE DEFAULT 0)")
            ExecuteSQL("ALTER TABLE MFORMLABARUGI ADD (BLN_SKRG DOUBLE DEFAULT 0)")
        End If

        ' MFORMNERACA alone gains LEVEL0 and KET0 beside its LEVEL1 to LEVEL6 and KET1 to KET6.
        ' MFORMLABARUGI gets no counterpart here.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='MFORMNERACA' AND COLUMN_NAME='LEVEL0'") Then
            ExecuteSQL("ALTER TABLE MFORMNERACA ADD (LEVEL0 varchar(10) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MFORMNERACA ADD (KET0 varchar(50) DEFAULT NULL)")
        End If

        ' Both MSYSTEM columns are ten characters wide, the same as MPERKIRAAN.KODE, and stay NULL
        ' until something sets them; this method does not.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='MSYSTEM' AND COLUMN_NAME='LR_BERJALAN'") Then
            ExecuteSQL("ALTER TABLE MSYSTEM ADD (LR_BERJALAN VARCHAR(10) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MSYSTEM ADD (LR_DITAHAN VARCHAR(10) DEFAULT NULL)")
        End If
        ' Sixth step. On a database where every table above already exists, the fifth and sixth
        ' steps follow almost at once.
        frmProgress3.PB.PerformStep() : frmProgress3.PB.Update()
        '-------------------------------------
        '---------TEMP LR-----------------
        '-------------------------------------
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='LLABARUGI_GL'") Then
            ' UID and PERKIRAAN are NOT NULL without defaults, so every insert must name both.
            ' PERKIRAAN is 20 wide, twice MPERKIRAAN.KODE, and is the only indexed column.
            ' LNERACASALDO_GL below is created from the identical column list.
            sSQL = "CREATE TABLE IF NOT EXISTS `LLABARUGI_GL` (" & vbCrLf
            sSQL = sSQL & "  `CABANG` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `NCABANG` varchar(100) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `UID` varchar(50) CHARACTER SET utf8 NOT NULL," & vbCrLf
            sSQL = sSQL & "  `PERKIRAAN` varchar(20) CHARACTER SET utf8 NOT NULL," & vbCrLf
            sSQL = sSQL & "  `NPERKIRAAN` varchar(100) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `DC` varchar(1) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `BLN1` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BLN2` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BLN3` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BLN4` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BLN5` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BLN6` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BLN7` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BLN8` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BLN9` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BLN10` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BLN11` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BLN12` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `NILAI1` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `NILAI2` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `URUT1` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `URUT2` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  INDEX `TABEL_INDEX` (`PERKIRAAN`)" & vbCrLf
            sSQL = sSQL & ") ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
            ExecuteSQL(sSQL)
        End If
        ' PB takes this step whether or not the CREATE above ran, and the same holds for the steps
        ' around each guard that follows.
        frmProgress3.PB.PerformStep() : frmProgress3.PB.Update()
        ' TOTAL_GROUP guards fourteen ALTERs. They add TIPE, I_LEVEL and LEVEL1 to LEVEL6, the
        ' LEVEL columns at 20 characters against MPERKIRAAN's 10, plus DARI, SAMPAI, THN, NILAI3
        ' and TAMPIL. NLEVEL1 to NLEVEL6 come later under their own sentinel.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='LLABARUGI_GL' AND COLUMN_NAME='TOTAL_GROUP'") Then

            ExecuteSQL("ALTER TABLE LLABARUGI_GL ADD (TOTAL_GROUP VARCHAR(1) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE LLABARUGI_GL ADD (TIPE VARCHAR(1) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE LLABARUGI_GL ADD (I_LEVEL VARCHAR(10) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE LLABARUGI_GL ADD (LEVEL1 VARCHAR(20) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE LLABARUGI_GL ADD (LEVEL2 VARCHAR(20) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE LLABARUGI_GL ADD (LEVEL3 VARCHAR(20) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE LLABARUGI_GL ADD (LEVEL4 VARCHAR(20) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE LLABARUGI_GL ADD (LEVEL5 VARCHAR(20) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE LLABARUGI_GL ADD (LEVEL6 VARCHAR(20) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE LLABARUGI_GL ADD (DARI VARCHAR(20) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE LLABARUGI_GL ADD (SAMPAI VARCHAR(20) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE LLABARUGI_GL ADD (THN DOUBLE DEFAULT 0)")
            ExecuteSQL("ALTER TABLE LLABARUGI_GL ADD (NILAI3 DOUBLE DEFAULT 0)")
            ExecuteSQL("ALTER TABLE LLABARUGI_GL ADD (TAMPIL VARCHAR(1) DEFAULT NULL)")
        End If
        frmProgress3.PB.PerformStep() : frmProgress3.PB.Update()
        '-------------------------------------
        '---------TEMP NERACA SALDO-----------------
        '-------------------------------------
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='LNERACASALDO_GL'") Then
            ' Built from the same column list as LLABARUGI_GL and widened below by the same
            ' fourteen ALTERs. The two tables match column for column until LLABARUGI_GL later
            ' gains NLEVEL1 to NLEVEL6, which this table does not get.
            sSQL = "CREATE TABLE IF NOT EXISTS `LNERACASALDO_GL` (" & vbCrLf
            sSQL = sSQL & "  `CABANG` varchar(10) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `NCABANG` varchar(100) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `UID` varchar(50) CHARACTER SET utf8 NOT NULL," & vbCrLf
            sSQL = sSQL & "  `PERKIRAAN` varchar(20) CHARACTER SET utf8 NOT NULL," & vbCrLf
            sSQL = sSQL & "  `NPERKIRAAN` varchar(100) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `DC` varchar(1) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `BLN1` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BLN2` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BLN3` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BLN4` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BLN5` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BLN6` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BLN7` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BLN8` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BLN9` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BLN10` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BLN11` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `BLN12` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `NILAI1` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `NILAI2` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `URUT1` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `URUT2` DOUBLE DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  INDEX `TABEL_INDEX` (`PERKIRAAN`)" & vbCrLf
            sSQL = sSQL & ") ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
            ExecuteSQL(sSQL)
        End If
        frmProgress3.PB.PerformStep() : frmProgress3.PB.Update()
        ' TOTAL_GROUP is tested per table, so this table is widened even when LLABARUGI_GL already
        ' had the column.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='LNERACASALDO_GL' AND COLUMN_NAME='TOTAL_GROUP'") Then

            ExecuteSQL("ALTER TABLE LNERACASALDO_GL ADD (TOTAL_GROUP VARCHAR(1) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE LNERACASALDO_GL ADD (TIPE VARCHAR(1) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE LNERACASALDO_GL ADD (I_LEVEL VARCHAR(10) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE LNERACASALDO_GL ADD (LEVEL1 VARCHAR(20) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE LNERACASALDO_GL ADD (LEVEL2 VARCHAR(20) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE LNERACASALDO_GL ADD (LEVEL3 VARCHAR(20) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE LNERACASALDO_GL ADD (LEVEL4 VARCHAR(20) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE LNERACASALDO_GL ADD (LEVEL5 VARCHAR(20) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE LNERACASALDO_GL ADD (LEVEL6 VARCHAR(20) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE LNERACASALDO_GL ADD (DARI VARCHAR(20) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE LNERACASALDO_GL ADD (SAMPAI VARCHAR(20) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE LNERACASALDO_GL ADD (THN DOUBLE DEFAULT 0)")
            ExecuteSQL("ALTER TABLE LNERACASALDO_GL ADD (NILAI3 DOUBLE DEFAULT 0)")
            ExecuteSQL("ALTER TABLE LNERACASALDO_GL ADD (TAMPIL VARCHAR(1) DEFAULT NULL)")
        End If
        frmProgress3.PB.PerformStep() : frmProgress3.PB.Update()
        ' MFORMNERACA's TOTAL_GROUP decides for MFORMLABARUGI too. Both get a one-character
        ' TOTAL_GROUP like the one on LLABARUGI_GL and LNERACASALDO_GL.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='MFORMNERACA' AND COLUMN_NAME='TOTAL_GROUP'") Then
            ExecuteSQL("ALTER TABLE MFORMNERACA ADD (TOTAL_GROUP varchar(1) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MFORMLABARUGI ADD (TOTAL_GROUP varchar(1) DEFAULT NULL)")
        End If

        ' UID is added here and on LNERACAPERCOBAAN under separate guards, 100 wide and nullable.
        ' LLABARUGI_GL and LNERACASALDO_GL declare their UID as 50 wide and NOT NULL.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='LBUKUBESAR' AND COLUMN_NAME='UID'") Then
            ExecuteSQL("ALTER TABLE LBUKUBESAR ADD (UID varchar(100) DEFAULT NULL)")
        End If
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='LNERACAPERCOBAAN' AND COLUMN_NAME='UID'") Then
            ExecuteSQL("ALTER TABLE LNERACAPERCOBAAN ADD (UID varchar(100) DEFAULT NULL)")
        End If


        ' Two more account-code-width MSYSTEM columns, NULL until set; the inserts just below do
        ' not fill them.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='MSYSTEM' AND COLUMN_NAME='AC_PERSEDIAANAWAL'") Then
            ExecuteSQL("ALTER TABLE MSYSTEM ADD (AC_PERSEDIAANAWAL VARCHAR(10) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MSYSTEM ADD (AC_PERSEDIAANAKHIR VARCHAR(10) DEFAULT NULL)")
        End If

        frmProgress3.PB.PerformStep() : frmProgress3.PB.Update()
        ' The sentinel is the text PEMBELIAN in any KET, and the block itself writes it onto
        ' 61000000, so it runs once. On a new database, the seed gives 60000000 'BEBAN POKOK' and
        ' 61000000 'HARGA POKOK PENJUALAN'. No row has 'PEMBELIAN', so the block runs, renaming
        ' 60000000 to 'HARGA POKOK PENJUALAN' and 61000000 to 'PEMBELIAN'. A chart where any
        ' account is already named PEMBELIAN skips the whole block, new accounts included.
        If Not bValidFieldValue("MPERKIRAAN", "KET ='PEMBELIAN'") Then
            ExecuteSQL("UPDATE MPERKIRAAN SET KET='HARGA POKOK PENJUALAN' WHERE KODE='60000000'")
            ExecuteSQL("UPDATE MPERKIRAAN SET KET='PEMBELIAN' WHERE KODE='61000000'")
            ' Both new accounts sit at depth 2 directly under 60000000, with LEVEL2 equal to their
            ' own code. Sorted by KODE, 60010000 comes before 61000000 and 69999999 after every
            ' other 6xxxxxxx code. The named column list keeps these inserts valid if MPERKIRAAN
            ' later gains columns that are nullable or have defaults.
            ExecuteSQL("INSERT INTO MPERKIRAAN(KODE,KET,TIPE,I_LEVEL,LEVEL1,LEVEL2,LEVEL3,LEVEL4,LEVEL5,LEVEL6,KEUANGAN,SALDO_NORMAL,SUB_PERKIRAAN) VALUES ('60010000','PERSEDIAAN AWAL','1','2','60000000','60010000','','','','','1','0','1')")
            ExecuteSQL("INSERT INTO MPERKIRAAN(KODE,KET,TIPE,I_LEVEL,LEVEL1,LEVEL2,LEVEL3,LEVEL4,LEVEL5,LEVEL6,KEUANGAN,SALDO_NORMAL,SUB_PERKIRAAN) VALUES ('69999999','PERSEDIAAN AKHIR','1','2','60000000','69999999','','','','','1','0','1')")
        End If
        frmProgress3.PB.PerformStep() : frmProgress3.PB.Update()
        ' The sentinel is 57010000, the fourth of the six codes inserted, not the first. The block
        ' adds three 67xxxxxx accounts under 60000000 and three 57xxxxxx accounts under 50000000,
        ' all at depth 2. SALDO_NORMAL runs '0', '1', '1' for 67010000, 67020000 and 67030000, and
        ' '1', '0', '0' for 57010000, 57020000 and 57030000.
        If Not bValidFieldValue("MPERKIRAAN", "KODE ='57010000'") Then
            ExecuteSQL("INSERT INTO MPERKIRAAN(KODE,KET,TIPE,I_LEVEL,LEVEL1,LEVEL2,LEVEL3,LEVEL4,LEVEL5,LEVEL6,KEUANGAN,SALDO_NORMAL,SUB_PERKIRAAN) VALUES ('67010000','TERIMA RETUR SERVICE','1','2','60000000','67010000','','','','','1','0','1')")
            ExecuteSQL("INSERT INTO MPERKIRAAN(KODE,KET,TIPE,I_LEVEL,LEVEL1,LEVEL2,LEVEL3,LEVEL4,LEVEL5,LEVEL6,KEUANGAN,SALDO_NORMAL,SUB_PERKIRAAN) VALUES ('67020000','POT. NOTA SUPPLIER','1','2','60000000','67020000','','','','','1','1','1')")
            ExecuteSQL("INSERT INTO MPERKIRAAN(KODE,KET,TIPE,I_LEVEL,LEVEL1,LEVEL2,LEVEL3,LEVEL4,LEVEL5,LEVEL6,KEUANGAN,SALDO_NORMAL,SUB_PERKIRAAN) VALUES ('67030000','TERIMA UANG SERVICE','1','2','60000000','67030000','','','','','1','1','1')")
            ExecuteSQL("INSERT INTO MPERKIRAAN(KODE,KET,TIPE,I_LEVEL,LEVEL1,LEVEL2,LEVEL3,LEVEL4,LEVEL5,LEVEL6,KEUANGAN,SALDO_NORMAL,SUB_PERKIRAAN) VALUES ('57010000','GANTI RETUR SERVICE','1','2','50000000','57010000','','','','','1','1','1')")
            ExecuteSQL("INSERT INTO MPERKIRAAN(KODE,KET,TIPE,I_LEVEL,LEVEL1,LEVEL2,LEVEL3,LEVEL4,LEVEL5,LEVEL6,KEUANGAN,SALDO_NORMAL,SUB_PERKIRAAN) VALUES ('57020000','POT. NOTA PELANGGAN','1','2','50000000','57020000','','','','','1','0','1')")
            ExecuteSQL("INSERT INTO MPERKIRAAN(KODE,KET,TIPE,I_LEVEL,LEVEL1,LEVEL2,LEVEL3,LEVEL4,LEVEL5,LEVEL6,KEUANGAN,SALDO_NORMAL,SUB_PERKIRAAN) VALUES ('57030000','GANTI UANG SERVICE','1','2','50000000','57030000','','','','','1','0','1')")
        End If
        frmProgress3.PB.PerformStep() : frmProgress3.PB.Update()
        ' Adds six account columns to MKLPBARANG and fills them at once with the six codes
        ' inserted above, in insert order: AC_TERIMARETUR gets 67010000 and AC_GANTIUANG gets
        ' 57030000. The fill happens only in the pass that adds the columns. Rows added to
        ' MKLPBARANG afterwards start with NULL in them, the column default.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='MKLPBARANG' AND COLUMN_NAME='AC_TERIMARETUR'") Then
            ExecuteSQL("ALTER TABLE MKLPBARANG ADD (AC_TERIMARETUR VARCHAR(10) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MKLPBARANG ADD (AC_POTNOTASUPPLIER VARCHAR(10) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MKLPBARANG ADD (AC_TERIMAUANG VARCHAR(10) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MKLPBARANG ADD (AC_GANTIRETUR VARCHAR(10) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MKLPBARANG ADD (AC_POTNOTAPELANGGAN VARCHAR(10) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MKLPBARANG ADD (AC_GANTIUANG VARCHAR(10) DEFAULT NULL)")
            ' No WHERE clause, so every MKLPBARANG row gets the same six codes. Nothing is
            ' overwritten, since the columns were created NULL a moment before.
            sSQL = "UPDATE MKLPBARANG SET AC_TERIMARETUR='67010000',AC_POTNOTASUPPLIER='67020000',AC_TERIMAUANG='67030000',AC_GANTIRETUR='57010000',AC_POTNOTAPELANGGAN='57020000',AC_GANTIUANG='57030000'"
            ExecuteSQL(sSQL)
        End If

        ' The sentinel 57040000 is one of the two codes inserted, so the pair goes in once.
        ' 57040000 carries SALDO_NORMAL '0' and 57050000 carries '1'.
        If Not bValidFieldValue("MPERKIRAAN", "KODE ='57040000'") Then
            ExecuteSQL("INSERT INTO MPERKIRAAN(KODE,KET,TIPE,I_LEVEL,LEVEL1,LEVEL2,LEVEL3,LEVEL4,LEVEL5,LEVEL6,KEUANGAN,SALDO_NORMAL,SUB_PERKIRAAN) VALUES ('57040000','DISKON PENJUALAN','1','2','50000000','57040000','','','','','1','0','1')")
            ExecuteSQL("INSERT INTO MPERKIRAAN(KODE,KET,TIPE,I_LEVEL,LEVEL1,LEVEL2,LEVEL3,LEVEL4,LEVEL5,LEVEL6,KEUANGAN,SALDO_NORMAL,SUB_PERKIRAAN) VALUES ('57050000','ONGKOS PENJUALAN','1','2','50000000','57050000','','','','','1','1','1')")
        End If

        ' Each of the three customer columns here has a sentinel of its own, so any one that is
        ' missing is added by itself. All are account-code width and start as NULL.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='MPELANGGAN' AND COLUMN_NAME='AC_PIUTANGAWAL'") Then
            ExecuteSQL("ALTER TABLE MPELANGGAN ADD (AC_PIUTANGAWAL VARCHAR(10) DEFAULT NULL)")
        End If

        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='MPELANGGAN' AND COLUMN_NAME='AC_ONGKOS'") Then
            ExecuteSQL("ALTER TABLE MPELANGGAN ADD (AC_ONGKOS VARCHAR(10) DEFAULT NULL)")
        End If
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='MPELANGGAN' AND COLUMN_NAME='AC_LAIN2'") Then
            ExecuteSQL("ALTER TABLE MPELANGGAN ADD (AC_LAIN2 VARCHAR(10) DEFAULT NULL)")
        End If


        ' On MSUPPLIER the same three columns share the AC_HUTANGAWAL sentinel, so AC_ONGKOS and
        ' AC_LAIN2 are added only together with it.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='MSUPPLIER' AND COLUMN_NAME='AC_HUTANGAWAL'") Then
            ExecuteSQL("ALTER TABLE MSUPPLIER ADD (AC_HUTANGAWAL VARCHAR(10) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MSUPPLIER ADD (AC_ONGKOS VARCHAR(10) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE MSUPPLIER ADD (AC_LAIN2 VARCHAR(10) DEFAULT NULL)")
        End If

        If Not bValidFieldValue("MPERKIRAAN", "KODE ='57040000'") Then
            ExecuteSQL("INSERT INTO MPERKIRAAN(KODE,KET,TIPE,I_LEVEL,LEVEL1,LEVEL2,LEVEL3,LEVEL4,LEVEL5,LEVEL6,KEUANGAN,SALDO_NORMAL,SUB_PERKIRAAN) VALUES ('57040000','DISKON PENJUALAN','1','2','50000000','57040000','','','','','1','1','1')")
            ExecuteSQL("INSERT INTO MPERKIRAAN(KODE,KET,TIPE,I_LEVEL,LEVEL1,LEVEL2,LEVEL3,LEVEL4,LEVEL5,LEVEL6,KEUANGAN,SALDO_NORMAL,SUB_PERKIRAAN) VALUES ('57050000','ONGKOS PENJUALAN','1','2','50000000','57050000','','','','','1','0','1')")
        End If

        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='TLR_DITAHAN'") Then
            ' Created with BLN, DEBET and KREDIT only, indexed on BLN and without a key, so
            ' several rows may share a BLN value. DEBET and KREDIT default to 0. The KET column,
            ' which the cleanup at the end of this method relies on, is added later under its own
            ' sentinel.
            sSQL = "CREATE TABLE IF Not EXISTS `TLR_DITAHAN` (" & vbCrLf
            sSQL = sSQL & "  `BLN` DATETIME DEFAULT NULL," & vbCrLf
            sSQL = sSQL & "  `DEBET` double DEFAULT 0," & vbCrLf
            sSQL = sSQL & "  `KREDIT` double DEFAULT 0," & vbCrLf
            sSQL = sSQL & "Index `TABEL_INDEX` (`BLN`)" & vbCrLf
            sSQL = sSQL & ") ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
            ExecuteSQL(sSQL)

        End If
        ' NLEVEL1 to NLEVEL6 go to LLABARUGI_GL only, 100 characters each, beside its 20-character
        ' LEVEL columns.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='LLABARUGI_GL' AND COLUMN_NAME='NLEVEL1'") Then
            ExecuteSQL("ALTER TABLE LLABARUGI_GL ADD (NLEVEL1 VARCHAR(100) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE LLABARUGI_GL ADD (NLEVEL2 VARCHAR(100) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE LLABARUGI_GL ADD (NLEVEL3 VARCHAR(100) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE LLABARUGI_GL ADD (NLEVEL4 VARCHAR(100) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE LLABARUGI_GL ADD (NLEVEL5 VARCHAR(100) DEFAULT NULL)")
            ExecuteSQL("ALTER TABLE LLABARUGI_GL ADD (NLEVEL6 VARCHAR(100) DEFAULT NULL)")

        End If

        ' Adds the completion flag as DOUBLE defaulting to 0, then sets it to 0 on every MSYSTEM
        ' row. The check that follows then finds it unset and runs the step once.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='MSYSTEM' AND COLUMN_NAME='SP_CREATEPERKIRAAN'") Then
            ExecuteSQL("ALTER TABLE MSYSTEM ADD (SP_CREATEPERKIRAAN DOUBLE DEFAULT 0)")
            ExecuteSQL("UPDATE MSYSTEM SET SP_CREATEPERKIRAAN=0")
        End If

        ' The flag is read back as text and compared with "1", the value the UPDATE below writes.
        ' Any other reading leads to the call and then to setting the flag, after which later
        ' passes skip it.
        If GetFieldValue("MSYSTEM", "", "SP_CREATEPERKIRAAN", "").ToString() <> "1" Then
            SP_CREATEPERKIRAAN()
            ' The flag is written only after the call returns. A throw inside SP_CREATEPERKIRAAN
            ' would leave it unset, and the step would run again on the next pass.
            ExecuteSQL("UPDATE MSYSTEM SET SP_CREATEPERKIRAAN=1")
        End If

        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='MSYSTEM' AND COLUMN_NAME='LR_DEVIDEN'") Then
            ' LR_DEVIDEN joins LR_BERJALAN and LR_DITAHAN on MSYSTEM at the same width, NULL until
            ' set.
            ExecuteSQL("ALTER TABLE MSYSTEM ADD (LR_DEVIDEN VARCHAR(10) DEFAULT NULL)")

        End If
        ' Fourteenth and last step, which brings PB to its Maximum. The TLR_DITAHAN work after it
        ' gets no further step.
        frmProgress3.PB.PerformStep() : frmProgress3.PB.Update()

        '-------------------------------------
        '---------TEMP LR DITAHAN-----------------
        '-------------------------------------
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID + CL, "Database", "Database", "") + "' AND TABLE_NAME='TLR_DITAHAN' AND COLUMN_NAME='KET'") Then
            ' Existing TLR_DITAHAN rows get KET as NULL from this ALTER; the statements below then
            ' label or remove rows by KET.
            ExecuteSQL("ALTER TABLE TLR_DITAHAN ADD (KET VARCHAR(100) DEFAULT NULL)")
        End If
        ' Unlike the one-time blocks above, this runs on every CekDatabase pass whenever rows
        ' without a KET exist, labelling them 'LABA RUGI'. In SQL, NULL <> 'LABA RUGI' is not
        ' true, so such rows would escape the DELETE below anyway. The UPDATE makes them count as
        ' LABA RUGI rows from then on.
        If bValidFieldValue("TLR_DITAHAN", "KET IS NULL") Then
            ExecuteSQL("UPDATE TLR_DITAHAN SET KET='LABA RUGI' WHERE KET IS NULL")
        End If
        ' Also runs on every pass: any row whose KET is something other than 'LABA RUGI' is
        ' deleted, so rows stored with a different KET do not survive the next check. For example,
        ' rows with KET NULL, 'LABA RUGI' and 'X' end as two rows, both labelled 'LABA RUGI'.
        If bValidFieldValue("TLR_DITAHAN", "KET<>'LABA RUGI'") Then
            ExecuteSQL("DELETE FROM TLR_DITAHAN WHERE KET<>'LABA RUGI'")
        End If

    End Sub

End Module
