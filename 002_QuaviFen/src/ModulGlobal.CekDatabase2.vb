' Brings an existing MySQL database schema up to the layout the rest of the program reads and
' writes, while a progress form shows how far it has got. Each block asks
' information_schema.COLUMNS whether a marker column or table already exists in the schema named
' by the stored Database setting. Only when the answer is no does the block send its ALTER TABLE,
' CREATE TABLE or one-off UPDATE statements through ExecuteSQL. The progress bar moves one step
' after each block, whether or not anything changed. After the schema checks, two MSYSTEM marker
' columns decide whether the stock and query stored procedures are rebuilt, and each marker is
' written once its rebuild has run.
Imports BELREVEX.CELLULAR

Partial Module ModulGlobal
    ''' <summary>
    ''' Takes no arguments and returns nothing. Its effects are the database changes, followed by
    ''' either a closed progress form or a message box. sSQL is not declared here, so it is shared
    ''' with the rest of ModulGlobal and is overwritten by each CREATE TABLE block. The schema name
    ''' is built from the module-level sID and CL.
    ''' </summary>
    Sub CekDatabase2()

        ' Any exception from a check jumps to the Catch, which closes the progress form and
        ' shows the error. The checks after the failing one and the stored procedure section are
        ' then skipped on this run.
        ' Every step here is guarded, so it can run again on the next start.
        Try
            ' Show is modeless, so execution continues at once. The checks then run on the same
            ' thread that owns the form, which is why every block ends with an explicit Update to
            ' repaint the bar.
            frmProgress3.Show()
            frmProgress3.Text = "Checking Database Table 2 :"

            ' The bar runs from 0 with a step of 1, so each PerformStep below adds exactly one
            ' unit. For example, after the fifth block the bar stands at 5 out of the Maximum of
            ' 32.
            frmProgress3.PB.Properties.Step = 1
            frmProgress3.PB.Properties.Minimum = 0
            frmProgress3.PB.Properties.Maximum = 32
            ' With PercentView on, the bar shows its position as a percentage of Maximum. A
            ' position of 16 out of 32 displays as 50%.
            frmProgress3.PB.Properties.PercentView = True


            ' The condition joins the stored schema name, a table name and a column name, and
            ' GetSetting re-reads the schema name for every check. A True result from
            ' bValidFieldValue is treated as "already present", so the ALTERs run only on a False
            ' result. Only HPOS1 is tested. HPOS2 and HPOS3 are added in the same pass, so the
            ' three columns are treated as one unit keyed on HPOS1.
            If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database", "") & "' AND TABLE_NAME='MBARANG' AND COLUMN_NAME='HPOS1'") Then
                ' DEFAULT 0 gives every existing MBARANG row a value of 0 in the new DOUBLE
                ' column, instead of NULL.
                ExecuteSQL("ALTER TABLE MBARANG ADD (HPOS1 DOUBLE DEFAULT 0)")
                ExecuteSQL("ALTER TABLE MBARANG ADD (HPOS2 DOUBLE DEFAULT 0)")
                ExecuteSQL("ALTER TABLE MBARANG ADD (HPOS3 DOUBLE DEFAULT 0)")
            End If
            ' PerformStep adds Step (1) to the bar. Update forces a repaint straight away, because
            ' the thread stays busy with SQL and would not otherwise redraw the form between
            ' blocks.
            frmProgress3.PB.PerformStep()
            frmProgress3.PB.Update()

            ' This is a single-line If joined to the next line by the continuation character, so
            ' only that ALTER belongs to Then. The PerformStep that follows runs on every pass.
            If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database", "") & "' AND TABLE_NAME='TPOS2A' AND COLUMN_NAME='TIPE'") Then _
                ExecuteSQL("ALTER TABLE TPOS2A ADD (TIPE VARCHAR(1) DEFAULT NULL)")
            frmProgress3.PB.PerformStep()
            frmProgress3.PB.Update()

            If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database", "") & "' AND TABLE_NAME='MPELANGGAN' AND COLUMN_NAME='TIPE'") Then _
               ExecuteSQL("ALTER TABLE MPELANGGAN ADD (TIPE VARCHAR(1) DEFAULT NULL)")
            frmProgress3.PB.PerformStep()
            frmProgress3.PB.Update()

            ' Same grouping as HPOS above: DISC_POS2 and DISC_POS3 are added only when DISC_POS1
            ' is missing, and are assumed present whenever DISC_POS1 is found.
            If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database", "") & "' AND TABLE_NAME='MBARANG' AND COLUMN_NAME='DISC_POS1'") Then
                ExecuteSQL("ALTER TABLE MBARANG ADD (DISC_POS1 DOUBLE DEFAULT 0)")
                ExecuteSQL("ALTER TABLE MBARANG ADD (DISC_POS2 DOUBLE DEFAULT 0)")
                ExecuteSQL("ALTER TABLE MBARANG ADD (DISC_POS3 DOUBLE DEFAULT 0)")
            End If
            frmProgress3.PB.PerformStep()
            frmProgress3.PB.Update()

            ' The marker is on TSTOCKOPNAMEA, but the same block also adds STN and SN to a
            ' different table, TSTOCKOPNAMEB2. Whether those two columns get added therefore
            ' depends on TSTOCKOPNAMEA alone.
            If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database", "") & "' AND TABLE_NAME='TSTOCKOPNAMEA' AND COLUMN_NAME='TIPE'") Then
                ExecuteSQL("ALTER TABLE TSTOCKOPNAMEA ADD (TIPE VARCHAR(1) DEFAULT NULL)")
                ExecuteSQL("ALTER TABLE TSTOCKOPNAMEB2 ADD (STN VARCHAR(5) DEFAULT NULL)")
                ExecuteSQL("ALTER TABLE TSTOCKOPNAMEB2 ADD (SN VARCHAR(30) DEFAULT NULL)")
            End If
            frmProgress3.PB.PerformStep()
            frmProgress3.PB.Update()

            ' No COLUMN_NAME appears in this condition, so it matches any column of TBONUS_POS. In
            ' effect it tests whether the table exists at all.
            If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database", "") & "' AND TABLE_NAME='TBONUS_POS'") Then
                ' The statement is assembled piece by piece into the shared sSQL. The vbCrLf
                ' breaks only format the text and make no difference to MySQL.
                sSQL = "CREATE TABLE IF NOT EXISTS `TBONUS_POS` (" & vbCrLf
                sSQL += "  `NO_FAKTUR` VARCHAR(20) NOT NULL,"
                sSQL += "  `TGL_D` DATETIME DEFAULT NULL," & vbCrLf
                sSQL += "  `TGL_S` DATETIME DEFAULT NULL," & vbCrLf
                sSQL += "  `TIPE_PELANGGAN` VARCHAR(1) DEFAULT NULL," & vbCrLf
                sSQL += "  `NTIPE_PELANGGAN` VARCHAR(50) DEFAULT NULL," & vbCrLf
                sSQL += "  `KLP` VARCHAR(3) DEFAULT NULL," & vbCrLf
                sSQL += "  `NKLP` VARCHAR(50) DEFAULT NULL," & vbCrLf
                sSQL += "  `KODE` VARCHAR(5) DEFAULT NULL," & vbCrLf
                sSQL += "  `NKODE` VARCHAR(50) DEFAULT NULL," & vbCrLf
                sSQL += "  `KRITERIA_BONUS1` VARCHAR(1) DEFAULT NULL," & vbCrLf
                sSQL += "  `NKRITERIA_BONUS1` VARCHAR(50) DEFAULT NULL," & vbCrLf
                sSQL += "  `KRITERIA_BONUS2` VARCHAR(1) DEFAULT NULL," & vbCrLf
                sSQL += "  `NKRITERIA_BONUS2` VARCHAR(50) DEFAULT NULL," & vbCrLf
                sSQL += "  `NILAI1` DOUBLE DEFAULT 0," & vbCrLf
                sSQL += "  `NILAI2` DOUBLE DEFAULT 0," & vbCrLf
                sSQL += "  `TIPE_BONUS` VARCHAR(1) DEFAULT NULL," & vbCrLf
                sSQL += "  `NTIPE_BONUS` VARCHAR(50) DEFAULT NULL," & vbCrLf
                sSQL += "  `KLP_BONUS` VARCHAR(3) DEFAULT NULL," & vbCrLf
                sSQL += "  `KODE_BONUS` VARCHAR(5) DEFAULT NULL," & vbCrLf
                sSQL += "  `BARANG_BONUS` VARCHAR(100) DEFAULT NULL," & vbCrLf
                sSQL += "  `NILAI_BONUS` DOUBLE DEFAULT 0," & vbCrLf
                sSQL += "  `KET` TEXT DEFAULT NULL," & vbCrLf
                ' With NO_FAKTUR as the primary key, the table holds at most one row per
                ' NO_FAKTUR. MySQL rejects a second insert that uses the same value.
                sSQL += "  PRIMARY KEY (`NO_FAKTUR`)," & vbCrLf
                sSQL += "  INDEX `TABEL_INDEX` (`NO_FAKTUR`)" & vbCrLf
                ' InnoDB with latin1 as the table's default character set. Columns declared
                ' without their own CHARACTER SET use latin1.
                sSQL += ") ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
                ExecuteSQL(sSQL)
            End If
            frmProgress3.PB.PerformStep()
            frmProgress3.PB.Update()

            If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database", "") & "' AND TABLE_NAME='TPOS2B' AND COLUMN_NAME='FAKTUR_BONUS'") Then _
               ExecuteSQL("ALTER TABLE TPOS2B ADD (FAKTUR_BONUS VARCHAR(30) DEFAULT NULL)")
            frmProgress3.PB.PerformStep()
            frmProgress3.PB.Update()

            If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database", "") & "' AND TABLE_NAME='TSTOCKOPNAMEB2' AND COLUMN_NAME='URUT'") Then _
             ExecuteSQL("ALTER TABLE TSTOCKOPNAMEB2 ADD (URUT DOUBLE DEFAULT 0)")
            frmProgress3.PB.PerformStep()
            frmProgress3.PB.Update()

            ' MSYSTEM gets a five-character TIPE_BAYAR_POS column. No UPDATE follows, so existing
            ' rows keep NULL.
            If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database", "") & "' AND TABLE_NAME='MSYSTEM' AND COLUMN_NAME='TIPE_BAYAR_POS'") Then _
                ExecuteSQL("ALTER TABLE MSYSTEM ADD (TIPE_BAYAR_POS VARCHAR(5) DEFAULT NULL)")
            frmProgress3.PB.PerformStep()
            frmProgress3.PB.Update()

            ' The TIPE_BAYAR2 marker is checked on TUMBELI only, yet the block changes TUMJUAL as
            ' well. If TUMBELI already has the column, TUMJUAL is left untouched.
            If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database", "") & "' AND TABLE_NAME='TUMBELI' AND COLUMN_NAME='TIPE_BAYAR2'") Then
                ExecuteSQL("ALTER TABLE TUMBELI ADD (TIPE_BAYAR2 VARCHAR(2) DEFAULT NULL)")
                ExecuteSQL("ALTER TABLE TUMJUAL ADD (TIPE_BAYAR2 VARCHAR(2) DEFAULT NULL)")
            End If
            frmProgress3.PB.PerformStep()
            frmProgress3.PB.Update()

            ' One marker, INPOS_TB on TPEMBAYARANB, gates eleven ALTER statements across eight
            ' tables. If TPEMBAYARANB already has the column, none of the other tables is checked
            ' or changed. The table named INPOS_TB created further down is a separate object that
            ' only shares the name.
            If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database", "") & "' AND TABLE_NAME='TPEMBAYARANB' AND COLUMN_NAME='INPOS_TB'") Then
                ExecuteSQL("ALTER TABLE TPEMBAYARANB ADD (INPOS_TB VARCHAR(50) DEFAULT NULL)")
                ExecuteSQL("ALTER TABLE TPENERIMAANB ADD (INPOS_TB VARCHAR(50) DEFAULT NULL)")
                ExecuteSQL("ALTER TABLE TNOTADEBETB ADD (INPOS_TB VARCHAR(50) DEFAULT NULL)")
                ExecuteSQL("ALTER TABLE TNOTAKREDITB ADD (INPOS_TB VARCHAR(50) DEFAULT NULL)")
                ExecuteSQL("ALTER TABLE TKASDETIL ADD (INPOS_TB VARCHAR(50) DEFAULT NULL)")
                ' TTRANSFER_TIPEBAYAR gets a pair of columns with _D and _S suffixes instead of a
                ' single INPOS_TB.
                ExecuteSQL("ALTER TABLE TTRANSFER_TIPEBAYAR ADD (INPOS_TB_D VARCHAR(50) DEFAULT NULL)")
                ExecuteSQL("ALTER TABLE TTRANSFER_TIPEBAYAR ADD (INPOS_TB_S VARCHAR(50) DEFAULT NULL)")
                ' TUMBELI and TUMJUAL each get both INPOS_TB and INPOS_TB2, next to the
                ' TIPE_BAYAR2 column added by the earlier block.
                ExecuteSQL("ALTER TABLE TUMBELI ADD (INPOS_TB VARCHAR(50) DEFAULT NULL)")
                ExecuteSQL("ALTER TABLE TUMBELI ADD (INPOS_TB2 VARCHAR(50) DEFAULT NULL)")
                ExecuteSQL("ALTER TABLE TUMJUAL ADD (INPOS_TB VARCHAR(50) DEFAULT NULL)")
                ExecuteSQL("ALTER TABLE TUMJUAL ADD (INPOS_TB2 VARCHAR(50) DEFAULT NULL)")
            End If
            frmProgress3.PB.PerformStep()
            frmProgress3.PB.Update()

            ' This is written as a block If, but it behaves the same as the single-line form used
            ' elsewhere. Only the ALTER is conditional.
            If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database", "") & "' AND TABLE_NAME='TPOS2A' AND COLUMN_NAME='TIPE_BAYAR'") Then
                ExecuteSQL("ALTER TABLE TPOS2A ADD (TIPE_BAYAR VARCHAR(5) DEFAULT NULL)")
            End If
            frmProgress3.PB.PerformStep()
            frmProgress3.PB.Update()

            ' This is a table-existence check, because the condition names no column.
            If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database", "") & "' AND TABLE_NAME='INPOS_TB'") Then
                sSQL = "CREATE TABLE IF NOT EXISTS `INPOS_TB` (" & vbCrLf
                ' BATAS is NOT NULL but is not a key, so duplicate BATAS values are allowed. The
                ' index only speeds up lookups by BATAS. URUT is stored as VARCHAR, so it compares
                ' and sorts as text: '10' sorts before '9'.
                sSQL += "  `BATAS` VARCHAR(50) NOT NULL,"
                sSQL += "  `URUT` VARCHAR(10) DEFAULT NULL," & vbCrLf
                sSQL += "  INDEX `TABEL_INDEX` (`BATAS`)" & vbCrLf
                sSQL += ") ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
                ExecuteSQL(sSQL)
            End If
            frmProgress3.PB.PerformStep()
            frmProgress3.PB.Update()

            ' The column is added with DEFAULT 0, and then the UPDATE, which has no WHERE, sets
            ' every existing MSYSTEM row to 1. An installation that already has its row gets 1. A
            ' row inserted later without a value gets 0. The UPDATE runs only in the same pass
            ' that adds the column, so later runs never reset the value.
            If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database", "") & "' AND TABLE_NAME='MSYSTEM' AND COLUMN_NAME='HPP_PENJUALAN'") Then
                ExecuteSQL("ALTER TABLE MSYSTEM ADD (HPP_PENJUALAN INT(1) DEFAULT 0)")
                ExecuteSQL("UPDATE MSYSTEM SET HPP_PENJUALAN=1")
            End If
            frmProgress3.PB.PerformStep()
            frmProgress3.PB.Update()

            ' Same pattern as HPP_PENJUALAN: existing MSYSTEM rows become 1, and later rows
            ' without a value default to 0.
            If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database", "") & "' AND TABLE_NAME='MSYSTEM' AND COLUMN_NAME='HIDE_SUPP_LEVEL_SALES'") Then
                ExecuteSQL("ALTER TABLE MSYSTEM ADD (HIDE_SUPP_LEVEL_SALES INT(1) DEFAULT 0)")
                ExecuteSQL("UPDATE MSYSTEM SET HIDE_SUPP_LEVEL_SALES=1")
            End If
            frmProgress3.PB.PerformStep()
            frmProgress3.PB.Update()

            ' The FJUAL discount columns are INT, so they hold whole numbers only. This differs
            ' from the DOUBLE discount columns added to MBARANG above.
            If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database", "") & "' AND TABLE_NAME='FJUAL' AND COLUMN_NAME='DISC1'") Then
                ExecuteSQL("ALTER TABLE FJUAL ADD (DISC1 INT(10) DEFAULT 0)")
                ExecuteSQL("ALTER TABLE FJUAL ADD (DISC2 INT(10) DEFAULT 0)")
                ExecuteSQL("ALTER TABLE FJUAL ADD (DISC3 INT(10) DEFAULT 0)")
            End If
            frmProgress3.PB.PerformStep()
            frmProgress3.PB.Update()

            ' Most columns set utf8 explicitly, overriding the latin1 table default. There is no
            ' primary key, only an index on NO_FAKTUR, so many rows may share one NO_FAKTUR.
            ' RECNUM has no AUTO_INCREMENT, so it stays NULL unless the insert supplies it.
            If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database", "") & "' AND TABLE_NAME='LTUKARTAMBAH'") Then
                sSQL = "CREATE TABLE IF NOT EXISTS `LTUKARTAMBAH` (" & vbCrLf
                sSQL += "  `SORT1` varchar(50) CHARACTER SET utf8 DEFAULT NULL,"
                sSQL += "  `CABANG` varchar(2) CHARACTER SET utf8 DEFAULT NULL,"
                sSQL += "  `NO_FAKTUR` varchar(20) CHARACTER SET utf8 DEFAULT NULL,"
                sSQL += "  `REF` varchar(50) CHARACTER SET utf8 DEFAULT NULL,"
                sSQL += "  `TGL` datetime DEFAULT NULL,"
                sSQL += "  `SUPP` varchar(20) CHARACTER SET utf8 DEFAULT NULL,"
                sSQL += "  `NSUPP` varchar(50) CHARACTER SET utf8 DEFAULT NULL,"
                sSQL += "  `PELANGGAN` varchar(20) CHARACTER SET utf8 DEFAULT NULL,"
                sSQL += "  `NPELANGGAN` varchar(50) CHARACTER SET utf8 DEFAULT NULL,"
                sSQL += "  `SALESMAN` varchar(20) CHARACTER SET utf8 DEFAULT NULL,"
                sSQL += "  `NSALESMAN` varchar(50) CHARACTER SET utf8 DEFAULT NULL,"
                sSQL += "  `KET` varchar(100) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
                sSQL += "  `TOTAL_MASUK` double DEFAULT NULL," & vbCrLf
                sSQL += "  `TOTAL_KELUAR` double DEFAULT NULL," & vbCrLf
                sSQL += "  `NETTO` double DEFAULT NULL," & vbCrLf
                sSQL += "  `TERIMA` varchar(5) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
                sSQL += "  `NILAI_TERIMA` double DEFAULT NULL," & vbCrLf
                sSQL += "  `BAYAR` varchar(5) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
                sSQL += "  `NILAI_BAYAR` double DEFAULT NULL," & vbCrLf
                sSQL += "  `TGL_INPUT` datetime DEFAULT NULL," & vbCrLf
                sSQL += "  `USER_NAME` varchar(30) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
                sSQL += "  `ICETAK` int(10) DEFAULT NULL," & vbCrLf
                sSQL += "  `LAST_USER_PRINT` varchar(30) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
                sSQL += "  `INPOS` varchar(20) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
                sSQL += "  `INPOS2` varchar(20) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
                sSQL += "  `INPOS3` varchar(20) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
                sSQL += "  `TIPE_BARANG` varchar(1) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
                sSQL += "  `KLP` VARCHAR(3) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
                sSQL += "  `KODE` VARCHAR(5) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
                sSQL += "  `TRACKING` VARCHAR(1) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
                sSQL += "  `NAMA` VARCHAR(100) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
                sSQL += "  `GD` VARCHAR(2) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
                sSQL += "  `QTY` DOUBLE DEFAULT 0," & vbCrLf
                sSQL += "  `SATUAN` VARCHAR(5) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
                sSQL += "  `DISC1` DOUBLE DEFAULT 0," & vbCrLf
                sSQL += "  `NILAI_DISC1` DOUBLE DEFAULT 0," & vbCrLf
                sSQL += "  `DISC2` DOUBLE DEFAULT 0," & vbCrLf
                sSQL += "  `NILAI_DISC2` DOUBLE DEFAULT 0," & vbCrLf
                sSQL += "  `DISC3` DOUBLE DEFAULT 0," & vbCrLf
                sSQL += "  `NILAI_DISC3` DOUBLE DEFAULT 0," & vbCrLf
                sSQL += "  `DISC` DOUBLE DEFAULT 0," & vbCrLf
                sSQL += "  `NILAI_DISC` DOUBLE DEFAULT 0," & vbCrLf
                sSQL += "  `HARGA` DOUBLE DEFAULT 0," & vbCrLf
                sSQL += "  `TOTAL` DOUBLE DEFAULT 0," & vbCrLf
                sSQL += "  `SN` TEXT CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
                sSQL += "  `INPOS_BRG` varchar(20) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
                sSQL += "  `RECNUM` int(11)," & vbCrLf
                sSQL += "  INDEX `TABEL_INDEX` (`NO_FAKTUR`)" & vbCrLf
                sSQL += ") ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
                ExecuteSQL(sSQL)
            End If
            frmProgress3.PB.PerformStep()
            frmProgress3.PB.Update()

            ' UID is declared utf8 even though FJUAL's other columns added here take the table's
            ' own default character set.
            If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database", "") & "' AND TABLE_NAME='FJUAL' AND COLUMN_NAME='UID'") Then _
         ExecuteSQL("ALTER TABLE FJUAL ADD (UID VARCHAR(50) CHARACTER SET utf8 DEFAULT NULL)")
            frmProgress3.PB.PerformStep()
            frmProgress3.PB.Update()

            ' The table has no key or index, so nothing stops duplicate rows. TGL_JUAL is VARCHAR
            ' rather than DATETIME, so any ordering or comparison on it is done as text.
            If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database", "") & "' AND TABLE_NAME='LDAFTARIMEI_BELI_JUAL'") Then
                sSQL = "CREATE TABLE IF NOT EXISTS `LDAFTARIMEI_BELI_JUAL` (" & vbCrLf
                sSQL += "  `UID` varchar(100) CHARACTER SET utf8 DEFAULT NULL,"
                sSQL += "  `SORT` varchar(300) CHARACTER SET utf8 DEFAULT NULL,"
                sSQL += "  `SN` VARCHAR(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
                sSQL += "  `NAMA` VARCHAR(100) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
                sSQL += "  `GD` VARCHAR(2) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
                sSQL += "  `HARGA` DOUBLE DEFAULT 0," & vbCrLf
                sSQL += "  `FAKTUR_JUAL` varchar(20) CHARACTER SET utf8 DEFAULT NULL,"
                sSQL += "  `TGL_JUAL` varchar(20) CHARACTER SET utf8 DEFAULT NULL,"
                sSQL += "  `PELANGGAN` varchar(20) CHARACTER SET utf8 DEFAULT NULL,"
                sSQL += "  `NPELANGGAN` varchar(50) CHARACTER SET utf8 DEFAULT NULL,"
                sSQL += "  `HARGA_JUAL` DOUBLE DEFAULT 0" & vbCrLf
                sSQL += ") ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
                ExecuteSQL(sSQL)
            End If
            frmProgress3.PB.PerformStep()
            frmProgress3.PB.Update()

            ' Same flag pattern as HPP_PENJUALAN: existing MSYSTEM rows are set to 1 in the pass
            ' that adds the column, and later rows default to 0.
            If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database", "") & "' AND TABLE_NAME='MSYSTEM' AND COLUMN_NAME='FILL_SUPP_PERSEDIAAN_AKHIR'") Then
                ExecuteSQL("ALTER TABLE MSYSTEM ADD (FILL_SUPP_PERSEDIAAN_AKHIR INT(1) DEFAULT 0)")
                ExecuteSQL("UPDATE MSYSTEM SET FILL_SUPP_PERSEDIAAN_AKHIR=1")
            End If
            frmProgress3.PB.PerformStep()
            frmProgress3.PB.Update()

            ' This is a plain CREATE TABLE with no IF NOT EXISTS, so only the information_schema
            ' guard above stops it from running against an existing table. Without the guard, a
            ' second start would raise an error and fall into the Catch. The quoted '0' defaults
            ' on the DOUBLE columns are converted to the number 0 by MySQL.
            If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database", "") & "' AND TABLE_NAME='LTRANS_GD_BELI'") Then
                sSQL = "CREATE TABLE `LTRANS_GD_BELI` (" & vbCrLf
                sSQL += "  `UID` varchar(100) CHARACTER Set utf8 Default NULL," & vbCrLf
                sSQL += "  `SORT` varchar(300) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
                sSQL += "  `NO_NOTA` varchar(20) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
                sSQL += "  `REF` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
                sSQL += "  `TGL` datetime DEFAULT NULL," & vbCrLf
                sSQL += "  `DR_GD` varchar(20) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
                sSQL += "  `NDR_GD` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
                sSQL += "  `KE_GD` varchar(20) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
                sSQL += "  `NKE_GD` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
                sSQL += "  `KET` varchar(100) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
                sSQL += "  `KLP` varchar(3) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
                sSQL += "  `KODE` varchar(5) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
                sSQL += "  `TRACKING` varchar(1) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
                sSQL += "  `NAMA` varchar(100) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
                sSQL += "  `QTY` double DEFAULT '0'," & vbCrLf
                sSQL += "  `SATUAN` varchar(5) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
                sSQL += "  `HARGA` double DEFAULT '0'," & vbCrLf
                sSQL += "  `TOTAL` double DEFAULT '0'," & vbCrLf
                sSQL += "  `INPOS_B` varchar(20) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
                sSQL += "  `SN` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
                sSQL += "  `INPOS_C` varchar(100) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
                sSQL += "  `FAKTUR_BELI` varchar(20) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
                sSQL += "  `TGL_BELI` datetime DEFAULT NULL," & vbCrLf
                sSQL += "  `SUPP` varchar(20) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
                sSQL += "  `NSUPP` varchar(50) CHARACTER SET utf8 DEFAULT NULL," & vbCrLf
                sSQL += "  `HARGA_BELI` double DEFAULT '0'," & vbCrLf
                sSQL += "  `MARK_UP` double DEFAULT '0'" & vbCrLf
                sSQL += ") ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
                ExecuteSQL(sSQL)
            End If
            frmProgress3.PB.PerformStep()
            frmProgress3.PB.Update()

            ' Existing MSYSTEM rows get an empty string in GD_PUSAT rather than NULL. Rows
            ' inserted later without a value get NULL.
            If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database", "") & "' AND TABLE_NAME='MSYSTEM' AND COLUMN_NAME='GD_PUSAT'") Then
                ExecuteSQL("ALTER TABLE MSYSTEM ADD (GD_PUSAT VARCHAR(5) DEFAULT NULL)")
                ExecuteSQL("UPDATE MSYSTEM SET GD_PUSAT=''")
            End If
            frmProgress3.PB.PerformStep()
            frmProgress3.PB.Update()

            ' This is also a plain CREATE TABLE, so it relies on the guard in the same way. The
            ' index on GD serves lookups by GD, and nothing prevents duplicate UID and GD pairs.
            If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database", "") & "' AND TABLE_NAME='MLOGIN_GD_LR'") Then
                sSQL = "CREATE TABLE `MLOGIN_GD_LR` (" & vbCrLf
                sSQL += "  `UID` varchar(50) CHARACTER Set utf8 Default NULL," & vbCrLf
                sSQL += "  `GD` varchar(50) CHARACTER Set utf8 Default NULL," & vbCrLf
                sSQL += "  `NAMA` varchar(50) CHARACTER Set utf8 Default NULL," & vbCrLf
                sSQL += "  INDEX `TABEL_INDEX` (`GD`)" & vbCrLf
                sSQL += ") ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
                ExecuteSQL(sSQL)
            End If
            frmProgress3.PB.PerformStep()
            frmProgress3.PB.Update()

            ' HARGA_HISTORIS_SN is the marker for HPP_LR as well. Both default to 0 and no UPDATE
            ' follows, so every existing MLOGIN row starts at 0, unlike the MSYSTEM flags that are
            ' set to 1.
            If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database", "") & "' AND TABLE_NAME='MLOGIN' AND COLUMN_NAME='HARGA_HISTORIS_SN'") Then
                ExecuteSQL("ALTER TABLE MLOGIN ADD (HARGA_HISTORIS_SN INT(1) DEFAULT 0)")
                ExecuteSQL("ALTER TABLE MLOGIN ADD (HPP_LR INT(1) DEFAULT 0)")
            End If
            frmProgress3.PB.PerformStep()
            frmProgress3.PB.Update()

            ' The ALTER on the continuation line is the whole Then part, so the progress step
            ' after it always runs.
            If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database", "") & "' AND TABLE_NAME='TJUALC' AND COLUMN_NAME='HPP_SN2'") Then _
           ExecuteSQL("ALTER TABLE TJUALC ADD (HPP_SN2 DOUBLE DEFAULT 0)")
            frmProgress3.PB.PerformStep()
            frmProgress3.PB.Update()

            If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database", "") & "' AND TABLE_NAME='LPERSEDIAANAKHIR' AND COLUMN_NAME='MERAH'") Then _
         ExecuteSQL("ALTER TABLE LPERSEDIAANAKHIR ADD (MERAH VARCHAR(1) DEFAULT NULL)")
            frmProgress3.PB.PerformStep()
            frmProgress3.PB.Update()

            ' RECNUM is an AUTO_INCREMENT primary key, so MySQL assigns 1, 2, 3 and so on when an
            ' insert omits it. The composite index on BULAN then TAHUN serves filters on BULAN
            ' alone or on both columns, but not on TAHUN alone. No constraint keeps FORM, BULAN
            ' and TAHUN unique.
            If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database", "") & "' AND TABLE_NAME='MAUTO_NUMBER'") Then
                sSQL = "CREATE TABLE IF NOT EXISTS `MAUTO_NUMBER` (" & vbCrLf
                sSQL += "  `RECNUM` int(10) NOT NULL AUTO_INCREMENT," & vbCrLf
                sSQL += "  `FORM` VARCHAR(10) CHARACTER SET utf8 DEFAULT NULL,"
                sSQL += "  `BULAN` INT(10) DEFAULT 0," & vbCrLf
                sSQL += "  `TAHUN` INT(10) DEFAULT 0," & vbCrLf
                sSQL += "  `AUTO_NUMBER` DOUBLE DEFAULT 0," & vbCrLf
                sSQL += "  PRIMARY KEY (`RECNUM`)," & vbCrLf
                sSQL += "  INDEX `TABEL_INDEX` (`BULAN`,`TAHUN`)" & vbCrLf
                sSQL += ") ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
                ExecuteSQL(sSQL)
            End If
            frmProgress3.PB.PerformStep()
            frmProgress3.PB.Update()

            ' FAKTUR_BELI is the marker, and TGL_BELI and REF_BELI are added with it as one unit.
            If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database", "") & "' AND TABLE_NAME='LTRLABARUGI' AND COLUMN_NAME='FAKTUR_BELI'") Then
                ExecuteSQL("ALTER TABLE LTRLABARUGI ADD (FAKTUR_BELI VARCHAR(20) DEFAULT NULL)")
                ExecuteSQL("ALTER TABLE LTRLABARUGI ADD (TGL_BELI DATETIME DEFAULT NULL)")
                ExecuteSQL("ALTER TABLE LTRLABARUGI ADD (REF_BELI VARCHAR(100) DEFAULT NULL)")
            End If
            frmProgress3.PB.PerformStep()
            frmProgress3.PB.Update()

            ' Six columns are added to LPENJUALAN under the single INPOS_SN marker. If INPOS_SN
            ' exists, all six are assumed present.
            If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database", "") & "' AND TABLE_NAME='LPENJUALAN' AND COLUMN_NAME='INPOS_SN'") Then
                ExecuteSQL("ALTER TABLE LPENJUALAN ADD (INPOS_SN VARCHAR(20) DEFAULT NULL)")
                ExecuteSQL("ALTER TABLE LPENJUALAN ADD (SUPPLIER VARCHAR(5) DEFAULT NULL)")
                ExecuteSQL("ALTER TABLE LPENJUALAN ADD (NSUPPLIER VARCHAR(100) DEFAULT NULL)")
                ExecuteSQL("ALTER TABLE LPENJUALAN ADD (FAKTUR_BELI VARCHAR(20) DEFAULT NULL)")
                ExecuteSQL("ALTER TABLE LPENJUALAN ADD (TGL_BELI DATETIME DEFAULT NULL)")
                ExecuteSQL("ALTER TABLE LPENJUALAN ADD (REF_BELI VARCHAR(100) DEFAULT NULL)")
            End If
            frmProgress3.PB.PerformStep()
            frmProgress3.PB.Update()

            ' The marker on TBELIC also decides whether TJUALC, IMEITEMP and STATUS_SN receive
            ' SERIAL_NUMBER, so those three tables are never checked on their own.
            If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database", "") & "' AND TABLE_NAME='TBELIC' AND COLUMN_NAME='SERIAL_NUMBER'") Then
                ExecuteSQL("ALTER TABLE TBELIC ADD (SERIAL_NUMBER VARCHAR(50) DEFAULT NULL)")
                ExecuteSQL("ALTER TABLE TJUALC ADD (SERIAL_NUMBER VARCHAR(50) DEFAULT NULL)")
                ExecuteSQL("ALTER TABLE IMEITEMP ADD (SERIAL_NUMBER VARCHAR(50) DEFAULT NULL)")
                ExecuteSQL("ALTER TABLE STATUS_SN ADD (SERIAL_NUMBER VARCHAR(50) DEFAULT NULL)")
            End If
            frmProgress3.PB.PerformStep()
            frmProgress3.PB.Update()

            ' Checked separately from the INPOS_SN group, so SN_DUMMY can be added even when that
            ' group already exists.
            If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database", "") & "' AND TABLE_NAME='LPENJUALAN' AND COLUMN_NAME='SN_DUMMY'") Then _
             ExecuteSQL("ALTER TABLE LPENJUALAN ADD (SN_DUMMY VARCHAR(20) DEFAULT NULL)")
            frmProgress3.PB.PerformStep()
            frmProgress3.PB.Update()

            ' Unlike the other MSYSTEM flags, AD14 defaults to NULL. Existing rows are set to 0,
            ' and a row inserted later without a value holds NULL, not 0.
            If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database", "") & "' AND TABLE_NAME='MSYSTEM' AND COLUMN_NAME='AD14'") Then
                ExecuteSQL("ALTER TABLE MSYSTEM ADD (AD14 INT(1) DEFAULT NULL)")
                ExecuteSQL("UPDATE MSYSTEM SET AD14=0")
            End If
            frmProgress3.PB.PerformStep()
            frmProgress3.PB.Update()

            '---------------------------------------------------------------
            '            MEMBUAT STORED PROCEDURE
            '---------------------------------------------------------------

            If GetFieldValue("MSYSTEM", "", "SP_HITUNGSTOCK", "").ToString <> "9" Then
                ' GetFieldValue reads SP_HITUNGSTOCK from MSYSTEM with an empty condition, and the
                ' result is compared as text against "9". The marker is written only when
                ' sp_hitungStock returns True. A False result leaves the marker unchanged, so the
                ' routine is attempted again on the next start.
                If sp_hitungStock() = True Then
                    ExecuteSQL("UPDATE MSYSTEM SET SP_HITUNGSTOCK=9")
                End If
            End If

            ' The same text comparison with "9" decides whether the query objects are rebuilt.
            ' Once the marker holds 9, this whole branch is skipped on later runs.
            If GetFieldValue("MSYSTEM", "", "SP_QUERY", "").ToString <> "9" Then

                ' IF EXISTS makes each drop a no-op when the object is absent. The two procedures
                ' and the view are therefore gone by the time sp_query runs, whatever state an
                ' earlier run left behind.
                ExecuteSQL("DROP PROCEDURE IF EXISTS `sp_createSNRETURBELI2`;")
                ExecuteSQL("DROP PROCEDURE IF EXISTS `sp_createSNRETURJUAL2`;")
                ExecuteSQL("DROP VIEW IF EXISTS `QRY_FTUKARTMBH`;")

                'CREATE ULANG
                sp_query()

                ' sp_query's result is not checked, so the marker is written whenever the call
                ' returns. If it throws instead, the Catch skips this line and the rebuild is
                ' repeated on the next start.
                ExecuteSQL("UPDATE MSYSTEM SET SP_QUERY=9")
            End If

            ' This single step covers the whole stored procedure section, whether or not either
            ' rebuild ran.
            frmProgress3.PB.PerformStep()
            frmProgress3.PB.Update()

            ' The form is closed here on success and in the Catch on failure, so it never stays
            ' open after the sub ends.
            frmProgress3.Close()
        Catch ex As Exception
            frmProgress3.Close()
            ' The exception is not rethrown, so the caller carries on exactly as after a
            ' successful run. This message box is the only sign that a check failed.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "CekDatabase2")
        End Try
    End Sub
End Module
