' Brings the MySQL reporting views and stored routines that the program reads up to a required
' shape, one block at a time. Each block calls bValidFieldValue against information_schema.COLUMNS
' or information_schema.ROUTINES, filtered to the schema named by GetSetting(sID & CL, "Database",
' "Database"). Only when that call returns False does the block build DDL in sSQL and send it
' through ExecuteSQL. Order matters in two ways. Some views select from views made earlier. Some
' objects are created once and later dropped and rebuilt by a block that checks for a newer
' column. So on a fresh schema one run can create a view and then replace it.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraReports.UI
Imports BELREVEX.RES
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraBars
Imports System.Net.Mail

Partial Module ModulGlobal

    ''' <summary>
    ''' Each block keys its check on a column that the view it builds will contain, such as RECNUM,
    ''' TOTAL_SP or SALESMAN, or on the object name alone. After one successful rebuild the same
    ''' check matches, and later calls leave that object alone. sSQL is reassigned at the start of
    ''' every block, so no text carries over between blocks.
    ''' </summary>
    Private Sub sp_query()
        ' The filter requires the RECNUM column on QRY_FBELIDETIL. A schema that has an older form
        ' of the view without RECNUM fails this check, and the view is dropped and recreated with
        ' RECNUM included.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database") & "' AND TABLE_NAME='QRY_FBELIDETIL' AND COLUMN_NAME='RECNUM'") Then
            ' The DROP and the CREATE go out in one ExecuteSQL call, so the old definition is
            ' removed before the new one is created. "If exists" keeps the DROP from failing on a
            ' schema that never had the view.
            sSQL = "drop view if exists QRY_FBELIDETIL;" & vbCrLf
            sSQL &= "create view QRY_FBELIDETIL as" & vbCrLf
            sSQL &= "SELECT A.NO_FAKTUR, A.TGL, A.REF, A.TGL2, A.TERM, A.JTGL, A.SUPP, A.KET, A.DISC_BAPAK, A.ONGKOS, A.PPN, A.NILAI_PPN, A.LAIN2, A.NETTO, A.USER_NAME, A.ICETAK," & vbCrLf
            sSQL &= "A.KLP, A.KODE, A.TRACKING, A.NAMA, A.GD, A.QTY, A.SATUAN, A.DISC, A.NILAI_DISC, A.HARGA, A.TOTAL, A.SN, A.SUPPLIER, A.KONTAK, A.AL1, A.AL2, A.TELP, A.FAX," & vbCrLf
            ' BAYAR falls back to 0 when the left join finds no payment row. Status is 'LUNAS'
            ' only when NETTO minus BAYAR is exactly zero. For example, NETTO 100000 with BAYAR
            ' 100000 gives 'LUNAS'. BAYAR 60000 gives 'BELUM LUNAS', and so does BAYAR 120000,
            ' because any nonzero difference counts.
            sSQL &= "A.PN, IFNULL(B.BAYAR, 0) AS BAYAR, CASE WHEN (A.NETTO - IFNULL(B.BAYAR, 0)) = 0 THEN 'LUNAS' ELSE 'BELUM LUNAS' END AS LUNAS, A.RECNUM" & vbCrLf
            sSQL &= "FROM QRY_FPEMBELIAN AS A LEFT OUTER JOIN" & vbCrLf
            sSQL &= "QRY_TPEMBAYARANB AS B ON A.NO_FAKTUR = B.NO_FAKTUR;" & vbCrLf
            ExecuteSQL(sSQL)
        End If

        ' Same rebuild rule as the block above, applied to QRY_FJUALDETIL, which is built on
        ' QRY_FPENJUALAN and QRY_TPENERIMAANB instead of the purchase sources.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database") & "' AND TABLE_NAME='QRY_FJUALDETIL' AND COLUMN_NAME='RECNUM'") Then
            sSQL = "drop view if exists QRY_FJUALDETIL;" & vbCrLf
            sSQL &= "create view QRY_FJUALDETIL as" & vbCrLf
            sSQL &= "SELECT A.NO_FAKTUR, A.REF, A.TGL, A.TGL2, A.TERM, A.JTGL, A.KET, A.DISC_BAPAK, A.ONGKOS, A.PPN, A.NILAI_PPN, A.LAIN2, A.NETTO, A.USER_NAME, A.ICETAK, A.KLP," & vbCrLf
            sSQL &= "A.KODE, A.TRACKING, A.NAMA, A.GD, A.QTY, A.SATUAN, A.DISC, A.NILAI_DISC, A.HARGA, A.TOTAL, A.HPP, A.SN, A.PELANGGAN, A.SALESMAN, A.KONTAK, A.AL1," & vbCrLf
            sSQL &= "A.TELP, A.FAX, A.AL2, A.NAMA_UMUM, A.AL1_UMUM, A.AL2_UMUM, A.TELP_UMUM, A.PN, A.CUST, IFNULL(B.BAYAR, 0) AS BAYAR," & vbCrLf
            ' The status uses the same exact-zero test of NETTO against the summed BAYAR. This
            ' view also passes JFORM through, which the other detail views here do not.
            sSQL &= "CASE WHEN (A.NETTO - IFNULL(B.BAYAR, 0)) = 0 THEN 'LUNAS' ELSE 'BELUM LUNAS' END AS LUNAS,A.JFORM,A.RECNUM" & vbCrLf
            sSQL &= "FROM QRY_FPENJUALAN AS A LEFT OUTER JOIN" & vbCrLf
            sSQL &= "QRY_TPENERIMAANB AS B ON A.NO_FAKTUR = B.NO_FAKTUR;" & vbCrLf
            ExecuteSQL(sSQL)
        End If

        ' QRY_FGANTIDETIL has the same column list as QRY_FJUALDETIL, apart from JFORM. It reads
        ' QRY_FGANTIRETUR but joins the same QRY_TPENERIMAANB payment view.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database") & "' AND TABLE_NAME='QRY_FGANTIDETIL' AND COLUMN_NAME='RECNUM'") Then
            sSQL = "drop view if exists QRY_FGANTIDETIL;" & vbCrLf
            sSQL &= "create view QRY_FGANTIDETIL as" & vbCrLf
            sSQL &= "SELECT A.NO_FAKTUR, A.REF, A.TGL, A.TGL2, A.TERM, A.JTGL, A.KET, A.DISC_BAPAK, A.ONGKOS, A.PPN, A.NILAI_PPN, A.LAIN2, A.NETTO, A.USER_NAME, A.ICETAK, A.KLP," & vbCrLf
            sSQL &= "A.KODE, A.TRACKING, A.NAMA, A.GD, A.QTY, A.SATUAN, A.DISC, A.NILAI_DISC, A.HARGA, A.TOTAL, A.HPP, A.SN, A.PELANGGAN, A.SALESMAN, A.KONTAK, A.AL1," & vbCrLf
            sSQL &= "A.TELP, A.FAX, A.AL2, A.NAMA_UMUM, A.AL1_UMUM, A.AL2_UMUM, A.TELP_UMUM, A.PN, A.CUST, IFNULL(B.BAYAR, 0) AS BAYAR," & vbCrLf
            sSQL &= "CASE WHEN (A.NETTO - IFNULL(B.BAYAR, 0)) = 0 THEN 'LUNAS' ELSE 'BELUM LUNAS' END AS LUNAS, A.RECNUM" & vbCrLf
            sSQL &= "FROM QRY_FGANTIRETUR AS A LEFT OUTER JOIN" & vbCrLf
            sSQL &= "QRY_TPENERIMAANB AS B ON A.NO_FAKTUR = B.NO_FAKTUR;" & vbCrLf
            ExecuteSQL(sSQL)
        End If

        ' This block must run before the QRY_FTERIMADETIL block, because that view selects from
        ' QRY_FTERIMARETUR. MySQL checks that the referenced objects exist when a view is created.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database") & "' AND TABLE_NAME='QRY_FTERIMARETUR' AND COLUMN_NAME='RECNUM'") Then
            sSQL = "drop view if exists QRY_FTERIMARETUR;" & vbCrLf
            sSQL &= "create view QRY_FTERIMARETUR as" & vbCrLf
            ' The header discount A.DISC is exposed as DISC_BAPAK, while the line discount B.DISC
            ' keeps the name DISC. That way QRY_FTERIMADETIL can read both columns under the same
            ' names the purchase detail view uses.
            sSQL &= "SELECT A.NO_FAKTUR, A.TGL, A.REF, A.TGL2, A.TERM, A.JTGL, A.SUPP, A.KET, A.DISC AS DISC_BAPAK, A.ONGKOS, A.PPN, A.NILAI_PPN, A.LAIN2, A.NETTO, A.USER_NAME," & vbCrLf
            sSQL &= "A.ICETAK, B.KLP, B.KODE, B.TRACKING, B.NAMA, B.GD, B.QTY, B.SATUAN, B.DISC, B.NILAI_DISC, B.HARGA, B.TOTAL, B.SN, MSupplier.NAMA AS SUPPLIER, MSupplier.KONTAK," & vbCrLf
            ' The PN subquery yields NULL when no MBarang row matches KLP and KODE. It raises an
            ' error if more than one row matches. The join to MSupplier is inner, so returns whose
            ' SUPP has no supplier row are left out.
            sSQL &= "MSupplier.AL1, MSupplier.AL2, MSupplier.TELP, MSupplier.FAX, A.NO_RETUR,(SELECT PN FROM MBarang WHERE (KLP = B.KLP) AND (KODE = B.KODE)) AS PN,B.RECNUM FROM TTerimaReturA A INNER JOIN" & vbCrLf
            sSQL &= "TTerimaReturB B ON A.NO_FAKTUR = B.NO_FAKTUR INNER JOIN" & vbCrLf
            sSQL &= "MSupplier ON A.SUPP = MSupplier.KODE;" & vbCrLf
            ExecuteSQL(sSQL)
        End If

        ' Built on QRY_FTERIMARETUR from the block above, which must already exist with RECNUM at
        ' this point. Payment status is worked out the same way as for purchases, against
        ' QRY_TPEMBAYARANB.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database") & "' AND TABLE_NAME='QRY_FTERIMADETIL' AND COLUMN_NAME='RECNUM'") Then
            sSQL = "drop view if exists QRY_FTERIMADETIL;" & vbCrLf
            sSQL &= "create view QRY_FTERIMADETIL as" & vbCrLf
            sSQL &= "SELECT A.NO_FAKTUR, A.TGL, A.REF, A.TGL2, A.TERM, A.JTGL, A.SUPP, A.KET, A.DISC_BAPAK, A.ONGKOS, A.PPN, A.NILAI_PPN, A.LAIN2, A.NETTO, A.USER_NAME, A.ICETAK," & vbCrLf
            sSQL &= "A.KLP, A.KODE, A.TRACKING, A.NAMA, A.GD, A.QTY, A.SATUAN, A.DISC, A.NILAI_DISC, A.HARGA, A.TOTAL, A.SN, A.SUPPLIER, A.KONTAK, A.AL1, A.AL2, A.TELP, A.FAX," & vbCrLf
            sSQL &= "A.PN, IFNULL(B.BAYAR, 0) AS BAYAR, CASE WHEN (A.NETTO - IFNULL(B.BAYAR, 0)) = 0 THEN 'LUNAS' ELSE 'BELUM LUNAS' END AS LUNAS, A.RECNUM" & vbCrLf
            ' The left outer join keeps every return line, even one with no matching payment row;
            ' for such a line BAYAR shows as 0 and the status as 'BELUM LUNAS' unless NETTO itself
            ' is 0.
            sSQL &= "FROM QRY_FTERIMARETUR AS A LEFT OUTER JOIN" & vbCrLf
            sSQL &= "QRY_TPEMBAYARANB AS B ON A.NO_FAKTUR = B.NO_FAKTUR;" & vbCrLf
            ExecuteSQL(sSQL)
        End If

        ' KELENGKAPAN10 reaches this view only through B.*, so this check can match only when
        ' TSERVICEB itself has that column. Until it does, the view is dropped and rebuilt on
        ' every call.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database") & "' AND TABLE_NAME='QRY_FSERVICE' AND COLUMN_NAME='KELENGKAPAN10'") Then
            sSQL = "drop view if exists QRY_FSERVICE;" & vbCrLf
            sSQL &= "create view QRY_FSERVICE as" & vbCrLf
            ' MySQL expands * when a view is created, so the view keeps the TSERVICEB column list
            ' it had at that moment. Columns added to the table later appear only after a rebuild.
            sSQL &= "SELECT A.NO_DPP,A.TGL,A.USER_TERIMA,B.* FROM TSERVICEA A" & vbCrLf
            sSQL &= "INNER JOIN TSERVICEB B ON A.NO_ORDER=B.NO_ORDER;" & vbCrLf
            ExecuteSQL(sSQL)
        End If

        ' This check is on the view name alone. Once QRY_FPOTNOTSER1 exists it is never rebuilt
        ' here, and because * was expanded at creation, later columns of TPOTONGNOTASERVICE do not
        ' reach it.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database") & "' AND TABLE_NAME='QRY_FPOTNOTSER1'") Then
            sSQL = "drop view if exists QRY_FPOTNOTSER1;" & vbCrLf
            sSQL &= "create view QRY_FPOTNOTSER1 as" & vbCrLf
            sSQL &= "SELECT * FROM TPOTONGNOTASERVICE;" & vbCrLf
            ExecuteSQL(sSQL)
        End If

        ' Same existence-only rule as QRY_FPOTNOTSER1, over TPOTONGNOTASERVICE2.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database") & "' AND TABLE_NAME='QRY_FPOTNOTSER2'") Then
            sSQL = "drop view if exists QRY_FPOTNOTSER2;" & vbCrLf
            sSQL &= "create view QRY_FPOTNOTSER2 as" & vbCrLf
            sSQL &= "SELECT * FROM TPOTONGNOTASERVICE2;" & vbCrLf
            ExecuteSQL(sSQL)
        End If

        ' The view's PERINCIAN column takes its type from TKasDetil.PERINCIAN. The check therefore
        ' matches only while that column has a maximum length of 50. Any other length leads to a
        ' drop and rebuild on every call.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database") & "' AND TABLE_NAME='QRY_FKAS' AND COLUMN_NAME='PERINCIAN' AND CHARACTER_MAXIMUM_LENGTH=50") Then
            sSQL = "drop view if exists QRY_FKAS;" & vbCrLf
            sSQL &= "create view QRY_FKAS as" & vbCrLf
            sSQL &= "SELECT A.CABANG, A.JFORM, A.NO_FAKTUR, A.REF, A.TGL, A.TIPE_BAYAR, A.NILAI, A.LINK_LR, A.KET," & vbCrLf
            sSQL &= "TKasDetil.PERINCIAN, TKasDetil.NILAI AS NILAI_GRID, MTipeBayar.NAMA AS NAMA_TIPEBAYAR" & vbCrLf
            sSQL &= "FROM TKas A INNER JOIN" & vbCrLf
            ' Each TKas header row is repeated once per TKasDetil row that matches on both JFORM
            ' and NO_FAKTUR. Headers with no detail rows, or with a TIPE_BAYAR missing from
            ' MTipeBayar, are left out by the inner joins.
            sSQL &= "TKasDetil ON A.JFORM = TKasDetil.JFORM AND A.NO_FAKTUR = TKasDetil.NO_FAKTUR INNER JOIN" & vbCrLf
            sSQL &= "MTipeBayar ON A.TIPE_BAYAR = MTipeBayar.KODE;" & vbCrLf
            ExecuteSQL(sSQL)
        End If

        ' Checked by name only. Stock adjustment headers are repeated once per TADJUSTMENTSTOCKB
        ' line matched on NO_FAKTUR.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database") & "' AND TABLE_NAME='QRY_FADJUSTMENT'") Then
            sSQL = "DROP VIEW IF EXISTS QRY_FADJUSTMENT;" & vbCrLf
            sSQL &= "CREATE VIEW QRY_FADJUSTMENT AS" & vbCrLf
            sSQL &= "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.KET,A.TGL_INPUT,A.USER_NAME,A.ICETAK," & vbCrLf
            sSQL &= "B.KLP, B.KODE, B.TRACKING, B.NAMA, B.GD, B.MK, B.QTY, B.SATUAN," & vbCrLf
            sSQL &= "B.HARGA, B.TOTAL, B.SN, B.RECNUM" & vbCrLf
            sSQL &= "FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B ON A.NO_FAKTUR=B.NO_FAKTUR;" & vbCrLf
            ExecuteSQL(sSQL)
        End If
        ' Checked by name only. B.* puts every TTUKARTAMBAHB column after the header fields, fixed
        ' at the moment the view is created.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database") & "' AND TABLE_NAME='QRY_FTUKARTMBH'") Then
            sSQL = "DROP VIEW IF EXISTS QRY_FTUKARTMBH;" & vbCrLf
            sSQL &= "CREATE VIEW QRY_FTUKARTMBH AS" & vbCrLf
            ' The supplier and customer joins are left joins, with names wrapped in IFNULL. A
            ' document whose SUPP or PELANGGAN has no master row still appears, with an empty
            ' NSUPP or NPELANGGAN.
            sSQL &= "SELECT A.REF,A.TGL,A.SUPP,IFNULL(MSUPPLIER.NAMA,'') AS NSUPP,A.PELANGGAN,IFNULL(MPELANGGAN.NAMA,'') AS NPELANGGAN,A.SALESMAN,A.KET,A.TOTAL_MASUK,A.TOTAL_KELUAR,A.NETTO,A.NILAI_TERIMA,A.NILAI_BAYAR,B.* FROM TTUKARTAMBAHA A" & vbCrLf
            sSQL &= "INNER JOIN TTUKARTAMBAHB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL &= "LEFT JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE" & vbCrLf
            sSQL &= "LEFT JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE;" & vbCrLf
            ExecuteSQL(sSQL)
        End If
        ' Checked by name only. Headers and lines of TPOS2A and TPOS2B are joined on INV rather
        ' than NO_FAKTUR.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database") & "' AND TABLE_NAME='QRY_FJUAL2'") Then
            sSQL = "DROP VIEW IF EXISTS QRY_FJUAL2;" & vbCrLf
            sSQL &= "CREATE VIEW QRY_FJUAL2 AS" & vbCrLf
            ' DISC_PERSEN_FAKTUR is the constant 0 on every row. Because MPELANGGAN and MSALESMAN
            ' are inner joins, invoices whose customer or salesman code has no master row are
            ' dropped from the view.
            sSQL &= "SELECT A.TGL,A.USER_NAME,A.STATUS,A.PELANGGAN,MPELANGGAN.NAMA AS NPELANGGAN,A.SALESMAN,MSALESMAN.NAMA AS NSALESMAN,A.KET,0 AS DISC_PERSEN_FAKTUR,A.DISC_NILAI_FAKTUR,A.PPN,A.NILAI_PPN,A.TOTAL AS TOTAL_INV,A.ICETAK,B.*" & vbCrLf
            sSQL &= "FROM TPOS2A A INNER JOIN TPOS2B B ON A.INV=B.INV" & vbCrLf
            sSQL &= "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL &= "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE;" & vbCrLf
            ExecuteSQL(sSQL)
        End If
        ' On a schema without this view, this block creates it without TOTAL_SP. The TOTAL_SP
        ' block further down then finds that column missing and replaces the view in the same run.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database") & "' AND TABLE_NAME='QRY_FTERIMARETUR2'") Then
            sSQL = "drop view if exists QRY_FTERIMARETUR2;" & vbCrLf
            sSQL &= "create view QRY_FTERIMARETUR2 as" & vbCrLf
            sSQL &= "SELECT A.NO_FAKTUR, A.TGL, A.REF, A.TGL2, A.TERM, A.JTGL, A.SUPP, A.KET, A.USER_NAME," & vbCrLf
            sSQL &= "A.ICETAK, B.SN_RETUR, B.NAMA_RETUR, B.KLP_RETUR, B.KODE_RETUR, B.HARGA_RETUR, B.INPOS_RETUR, B.GD_RETUR, B.KLP, B.KODE, B.NAMA, B.GD, B.HARGA, B.SN, MSupplier.NAMA AS SUPPLIER, MSupplier.KONTAK," & vbCrLf
            sSQL &= "MSupplier.AL1, MSupplier.AL2, MSupplier.TELP, MSupplier.FAX, A.NO_RETUR,(SELECT PN FROM MBarang WHERE (KLP = B.KLP) AND (KODE = B.KODE)) AS PN,B.RECNUM FROM TTerimaRetur2A A INNER JOIN" & vbCrLf
            sSQL &= "TTerimaRetur2B B ON A.NO_FAKTUR = B.NO_FAKTUR INNER JOIN" & vbCrLf
            sSQL &= "MSupplier ON A.SUPP = MSupplier.KODE;" & vbCrLf
            ExecuteSQL(sSQL)
        End If
        ' Same two-stage pattern as QRY_FTERIMARETUR2. This first form is replaced later in the
        ' run by the block that checks for TOTAL_SP.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database") & "' AND TABLE_NAME='QRY_FGANTIRETUR2'") Then
            sSQL = "drop view if exists QRY_FGANTIRETUR2;" & vbCrLf
            sSQL &= "create view QRY_FGANTIRETUR2 as" & vbCrLf
            sSQL &= "SELECT A.NO_FAKTUR, A.TGL, A.REF, A.TGL2, A.TERM, A.JTGL, A.PELANGGAN, A.SALESMAN, A.KET, A.USER_NAME," & vbCrLf
            sSQL &= "A.ICETAK, B.SN_RETUR, B.NAMA_RETUR, B.KLP_RETUR, B.KODE_RETUR, B.HARGA_RETUR, B.INPOS_RETUR, B.GD_RETUR, B.KLP, B.KODE, B.NAMA, B.GD, B.HARGA, B.SN, MPELANGGAN.NAMA AS NPELANGGAN, MPELANGGAN.KONTAK," & vbCrLf
            sSQL &= "MPELANGGAN.AL1, MPELANGGAN.AL2, MPELANGGAN.TELP, MPELANGGAN.FAX, A.NO_RETUR,(SELECT PN FROM MBarang WHERE (KLP = B.KLP) AND (KODE = B.KODE)) AS PN,B.RECNUM FROM TGANTIRETUR2A A INNER JOIN" & vbCrLf
            sSQL &= "TGANTIRETUR2B B ON A.NO_FAKTUR = B.NO_FAKTUR INNER JOIN" & vbCrLf
            ' No MSALESMAN column is selected. The inner join still removes rows whose SALESMAN
            ' has no matching master row.
            sSQL &= "MPELANGGAN ON A.PELANGGAN = MPELANGGAN.KODE INNER JOIN" & vbCrLf
            sSQL &= "MSALESMAN ON A.SALESMAN = MSALESMAN.KODE;" & vbCrLf
            ExecuteSQL(sSQL)
        End If
        ' Checked by name only. Unlike QRY_FJUAL2, this view also carries the NAMA_UMUM, AL1_UMUM,
        ' AL2_UMUM and TELP_UMUM header fields, and it labels the header total TOTAL_FAKTUR.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database") & "' AND TABLE_NAME='QRY_FPOS2'") Then
            sSQL = "drop view if exists QRY_FPOS2;" & vbCrLf
            sSQL &= "create view QRY_FPOS2 as" & vbCrLf
            sSQL &= "SELECT A.TGL,A.STATUS,A.PELANGGAN,B.NAMA AS NPELANGGAN,A.SALESMAN,C.NAMA AS NSALESMAN,A.ICETAK,A.USER_NAME,A.KET,0 AS DISC_PERSEN_FAKTUR,A.DISC_NILAI_FAKTUR,A.PPN,A.NILAI_PPN,A.TOTAL AS TOTAL_FAKTUR,A.NAMA_UMUM,A.AL1_UMUM,A.AL2_UMUM,A.TELP_UMUM,D.* FROM TPOS2A A" & vbCrLf
            sSQL &= "INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE" & vbCrLf
            sSQL &= "INNER JOIN MSALESMAN C ON A.SALESMAN=C.KODE" & vbCrLf
            sSQL &= "INNER JOIN TPOS2B D ON A.INV=D.INV;" & vbCrLf
            ExecuteSQL(sSQL)
        End If
        ' A plain CREATE is used with no DROP. The block runs only when the name-only check
        ' matches nothing, so the view is not expected to exist at that point.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database") & "' AND TABLE_NAME='QRY_FRETURBELI2'") Then
            sSQL = "create view QRY_FRETURBELI2 as" & vbCrLf
            sSQL &= "SELECT A.REF, A.TGL, A.TGL2, A.TERM, A.JTGL, A.SUPP, A.KET, A.PPN, A.NILAI_PPN, A.LAIN2, A.NETTO, A.USER_NAME, A.ICETAK," & vbCrLf
            ' PN comes from an inner join to MBARANG rather than a subquery. Return lines whose
            ' KLP and KODE have no MBARANG row are therefore absent from the view, instead of
            ' showing a NULL PN.
            sSQL &= "MSUPPLIER.NAMA AS SUPPLIER, MSUPPLIER.KONTAK, MSUPPLIER.AL1, MSUPPLIER.AL2, MSUPPLIER.TELP, MSUPPLIER.FAX, MBARANG.PN, B.*" & vbCrLf
            sSQL &= "FROM TRETURBELI2A A INNER JOIN" & vbCrLf
            sSQL &= "TRETURBELI2B B ON A.NO_FAKTUR = B.NO_FAKTUR INNER JOIN" & vbCrLf
            sSQL &= "MBARANG ON B.KLP = MBARANG.KLP AND B.KODE = MBARANG.KODE INNER JOIN" & vbCrLf
            sSQL &= "MSUPPLIER ON A.SUPP = MSUPPLIER.KODE;" & vbCrLf
            ExecuteSQL(sSQL)
        End If
        ' The check runs against information_schema.ROUTINES by routine name. The procedure is
        ' created only once, and its body is never replaced by later runs.
        If Not bValidFieldValue("information_schema.ROUTINES", "ROUTINE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database") & "' AND ROUTINE_NAME='sp_createSNRETURBELI2'") Then
            ' The whole body goes to the server as a single statement through the client library,
            ' so no DELIMITER change is involved. BUKTI selects the document, and ADA_NOMOR set to
            ' 'Y' turns on numbered output.
            sSQL = "CREATE PROCEDURE `sp_createSNRETURBELI2` (BUKTI varchar(20), ADA_NOMOR varchar(1))"
            sSQL &= "BEGIN" & vbCrLf
            sSQL &= "     _barang: BEGIN" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "    DECLARE row_terakhir INT;" & vbCrLf
            sSQL &= "    DECLARE fBUKTI VARCHAR(20);" & vbCrLf
            sSQL &= "    DECLARE fRECNUM DOUBLE;" & vbCrLf
            sSQL &= "    DECLARE sSN TEXT;" & vbCrLf
            sSQL &= "" & vbCrLf
            ' The outer cursor visits only the lines of document BUKTI that have TRACKING = '1'.
            ' Lines with any other TRACKING value keep whatever SN they already hold.
            sSQL &= "    DECLARE csr_barang CURSOR FOR" & vbCrLf
            sSQL &= "    SELECT NO_FAKTUR,RECNUM FROM TRETURBELI2B WHERE NO_FAKTUR=BUKTI AND TRACKING='1';" & vbCrLf
            sSQL &= "" & vbCrLf
            ' This handler sets the flag when the outer FETCH runs past the last row. The inner
            ' block declares its own handler and flag, so exhausting the serial cursor does not
            ' end the outer loop.
            sSQL &= "    DECLARE CONTINUE HANDLER FOR NOT FOUND SET row_terakhir=1;" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "    SET row_terakhir = 0;" & vbCrLf
            sSQL &= "    OPEN csr_barang;" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "    -- Looping barang" & vbCrLf
            ' WHILE tests its flag before the FETCH. The check right after the FETCH is what stops
            ' the final, already-processed row from being handled a second time once the cursor is
            ' exhausted.
            sSQL &= "    loop_row: WHILE(row_terakhir = 0) DO" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "      FETCH csr_barang INTO fBUKTI,fRECNUM;" & vbCrLf
            sSQL &= "            If row_terakhir = 1 Then" & vbCrLf
            sSQL &= "        LEAVE loop_row;" & vbCrLf
            sSQL &= "      END IF;" & vbCrLf
            sSQL &= "" & vbCrLf
            ' This nested block exists so that a second cursor and its own NOT FOUND handler can
            ' be declared per line. MySQL allows DECLARE only at the start of a BEGIN block.
            sSQL &= "     _sn: BEGIN" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "      DECLARE row_terakhir2 INT;" & vbCrLf
            sSQL &= "      DECLARE fSN VARCHAR(20);" & vbCrLf
            sSQL &= "      DECLARE fKERUSAKAN TEXT;" & vbCrLf
            sSQL &= "      DECLARE fNO INT(10);" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "      DECLARE csr_sn CURSOR FOR" & vbCrLf
            ' Serial rows are linked to the current line through RECNUM_BARANG equal to the line's
            ' RECNUM. Only this join ties TRETURBELI2C to TRETURBELI2B.
            sSQL &= "      SELECT SN,KERUSAKAN FROM TRETURBELI2C WHERE RECNUM_BARANG=fRECNUM;" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "      DECLARE CONTINUE HANDLER FOR NOT FOUND SET row_terakhir2=1;" & vbCrLf
            sSQL &= "" & vbCrLf
            ' sSN belongs to the outer block, so it has to be reset for every line. Without the
            ' reset, each line would also receive the serials of the lines before it.
            sSQL &= "      SET sSN = '';" & vbCrLf
            sSQL &= "      SET fNO = 1;" & vbCrLf
            sSQL &= "      SET row_terakhir2 = 0;" & vbCrLf
            sSQL &= "      OPEN csr_sn;" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "      -- Looping SN" & vbCrLf
            sSQL &= "      loop_row2: WHILE(row_terakhir2 = 0) DO" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "        FETCH csr_sn INTO fSN,fKERUSAKAN;" & vbCrLf
            sSQL &= "            If row_terakhir2 = 1 Then" & vbCrLf
            sSQL &= "          LEAVE loop_row2;" & vbCrLf
            sSQL &= "        END IF;" & vbCrLf
            sSQL &= "" & vbCrLf
            ' The result for each serial is the serial, its KERUSAKAN in parentheses, and a
            ' CHAR(13) at the end. For example, serials A1 (x) and B2 (y) with ADA_NOMOR 'Y' give
            ' "1. A1 (x)", CR, "2. B2 (y)", CR. With any other ADA_NOMOR value the numbers are
            ' left out.
            sSQL &= "        IF ADA_NOMOR = 'Y' THEN" & vbCrLf
            ' CONCAT returns NULL if any argument is NULL. A single serial with a NULL KERUSAKAN
            ' makes sSN NULL, and it stays NULL for the rest of that line.
            sSQL &= "          SET sSN = CONCAT(sSN,fNO,'. ',fSN,' (',fKERUSAKAN,')',CHAR(13));" & vbCrLf
            sSQL &= "        ELSE" & vbCrLf
            sSQL &= "          SET sSN = CONCAT(sSN,fSN,' (',fKERUSAKAN,')',CHAR(13));" & vbCrLf
            sSQL &= "        END IF;" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "        SET fNO = fNO + 1;" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "      END WHILE loop_row2;" & vbCrLf
            sSQL &= "      CLOSE csr_sn;" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "      END _sn;"
            sSQL &= "" & vbCrLf
            ' The update is limited by both NO_FAKTUR and RECNUM, so only the current line
            ' changes. A line with no serial rows gets an empty string in SN.
            sSQL &= "      UPDATE TRETURBELI2B SET SN=sSN WHERE NO_FAKTUR=BUKTI AND RECNUM=fRECNUM;" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "    END WHILE loop_row;" & vbCrLf
            sSQL &= "    CLOSE csr_barang;" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "    END _barang;" & vbCrLf
            sSQL &= "END" & vbCrLf
            ExecuteSQL(sSQL)
        End If
        ' A plain CREATE, guarded by the name-only check, as with QRY_FRETURBELI2. Here the
        ' customer and salesman names are exposed as PELANGGAN and SALESMAN.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database") & "' AND TABLE_NAME='QRY_FRETURJUAL2'") Then
            sSQL = "create view QRY_FRETURJUAL2 as" & vbCrLf
            sSQL &= "SELECT A.REF, A.TGL, A.TGL2, A.TERM, A.JTGL, A.KET, A.PPN, A.NILAI_PPN, A.LAIN2, A.NETTO, A.USER_NAME, A.ICETAK," & vbCrLf
            sSQL &= "MPELANGGAN.NAMA AS PELANGGAN, MPELANGGAN.KONTAK, MPELANGGAN.AL1, MPELANGGAN.AL2," & vbCrLf
            sSQL &= "MPELANGGAN.TELP, MPELANGGAN.FAX, MSALESMAN.NAMA AS SALESMAN, MBARANG.PN,B.*" & vbCrLf
            sSQL &= "FROM TRETURJUAL2A A INNER JOIN" & vbCrLf
            sSQL &= "TRETURJUAL2B B ON A.NO_FAKTUR = B.NO_FAKTUR INNER JOIN" & vbCrLf
            ' Inner joins to MBARANG, MPELANGGAN and MSALESMAN all have to match, or the return
            ' line is left out of the view.
            sSQL &= "MBARANG ON B.KLP=MBARANG.KLP AND B.KODE=MBARANG.KODE INNER JOIN" & vbCrLf
            sSQL &= "MPELANGGAN ON A.PELANGGAN = MPELANGGAN.KODE INNER JOIN" & vbCrLf
            sSQL &= "MSALESMAN ON A.SALESMAN = MSALESMAN.KODE;" & vbCrLf
            ExecuteSQL(sSQL)
        End If
        ' Same procedure logic as sp_createSNRETURBELI2, but it reads TRETURJUAL2B and
        ' TRETURJUAL2C and writes the built serial text back to TRETURJUAL2B.SN.
        If Not bValidFieldValue("information_schema.ROUTINES", "ROUTINE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database") & "' AND ROUTINE_NAME='sp_createSNRETURJUAL2'") Then
            ' Parameters and output format match the purchase-return procedure. ADA_NOMOR 'Y'
            ' numbers each serial, and every entry ends with CHAR(13).
            sSQL = "CREATE PROCEDURE `sp_createSNRETURJUAL2` (BUKTI varchar(20), ADA_NOMOR varchar(1))"
            sSQL &= "BEGIN" & vbCrLf
            sSQL &= "     _barang: BEGIN" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "    DECLARE row_terakhir INT;" & vbCrLf
            sSQL &= "    DECLARE fBUKTI VARCHAR(20);" & vbCrLf
            sSQL &= "    DECLARE fRECNUM DOUBLE;" & vbCrLf
            sSQL &= "    DECLARE sSN TEXT;" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "    DECLARE csr_barang CURSOR FOR" & vbCrLf
            sSQL &= "    SELECT NO_FAKTUR,RECNUM FROM TRETURJUAL2B WHERE NO_FAKTUR=BUKTI AND TRACKING='1';" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "    DECLARE CONTINUE HANDLER FOR NOT FOUND SET row_terakhir=1;" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "    SET row_terakhir = 0;" & vbCrLf
            sSQL &= "    OPEN csr_barang;" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "    -- Looping barang" & vbCrLf
            sSQL &= "    loop_row: WHILE(row_terakhir = 0) DO" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "      FETCH csr_barang INTO fBUKTI,fRECNUM;" & vbCrLf
            sSQL &= "            If row_terakhir = 1 Then" & vbCrLf
            sSQL &= "        LEAVE loop_row;" & vbCrLf
            sSQL &= "      END IF;" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "     _sn: BEGIN" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "      DECLARE row_terakhir2 INT;" & vbCrLf
            sSQL &= "      DECLARE fSN VARCHAR(20);" & vbCrLf
            sSQL &= "      DECLARE fKERUSAKAN TEXT;" & vbCrLf
            sSQL &= "      DECLARE fNO INT(10);" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "      DECLARE csr_sn CURSOR FOR" & vbCrLf
            sSQL &= "      SELECT SN,KERUSAKAN FROM TRETURJUAL2C WHERE RECNUM_BARANG=fRECNUM;" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "      DECLARE CONTINUE HANDLER FOR NOT FOUND SET row_terakhir2=1;" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "      SET sSN = '';" & vbCrLf
            sSQL &= "      SET fNO = 1;" & vbCrLf
            sSQL &= "      SET row_terakhir2 = 0;" & vbCrLf
            sSQL &= "      OPEN csr_sn;" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "      -- Looping SN" & vbCrLf
            sSQL &= "      loop_row2: WHILE(row_terakhir2 = 0) DO" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "        FETCH csr_sn INTO fSN,fKERUSAKAN;" & vbCrLf
            sSQL &= "            If row_terakhir2 = 1 Then" & vbCrLf
            sSQL &= "          LEAVE loop_row2;" & vbCrLf
            sSQL &= "        END IF;" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "        IF ADA_NOMOR = 'Y' THEN" & vbCrLf
            sSQL &= "          SET sSN = CONCAT(sSN,fNO,'. ',fSN,' (',fKERUSAKAN,')',CHAR(13));" & vbCrLf
            sSQL &= "        ELSE" & vbCrLf
            sSQL &= "          SET sSN = CONCAT(sSN,fSN,' (',fKERUSAKAN,')',CHAR(13));" & vbCrLf
            sSQL &= "        END IF;" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "        SET fNO = fNO + 1;" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "      END WHILE loop_row2;" & vbCrLf
            sSQL &= "      CLOSE csr_sn;" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "      END _sn;"
            sSQL &= "" & vbCrLf
            sSQL &= "      UPDATE TRETURJUAL2B SET SN=sSN WHERE NO_FAKTUR=BUKTI AND RECNUM=fRECNUM;" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "    END WHILE loop_row;" & vbCrLf
            sSQL &= "    CLOSE csr_barang;" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "    END _barang;" & vbCrLf
            sSQL &= "END" & vbCrLf
            ExecuteSQL(sSQL)
        End If
        ' This check needs the TOTAL_SP column, which the first form of QRY_FTERIMARETUR2 does not
        ' have. So on a new schema this block always replaces that first form.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database") & "' AND TABLE_NAME='QRY_FTERIMARETUR2' AND COLUMN_NAME='TOTAL_SP'") Then
            sSQL = "drop view if exists QRY_FTERIMARETUR2;" & vbCrLf
            sSQL &= "create view QRY_FTERIMARETUR2 as" & vbCrLf
            sSQL &= "SELECT A.NO_FAKTUR, A.TGL, A.REF, A.TGL2, A.TERM, A.JTGL, A.SUPP, A.KET, A.USER_NAME," & vbCrLf
            ' The supplier name is now exposed as NSUPPLIER instead of SUPPLIER. Code that reads
            ' the first form of this view by column name would need the new name.
            sSQL &= "A.ICETAK, B.SN_RETUR, B.NAMA_RETUR, B.KLP_RETUR, B.KODE_RETUR, B.HARGA_RETUR, B.INPOS_RETUR, B.GD_RETUR, B.KLP, B.KODE, B.NAMA, B.GD, B.HARGA, B.SN, MSUPPLIER.NAMA AS NSUPPLIER, MSUPPLIER.KONTAK," & vbCrLf
            sSQL &= "MSUPPLIER.AL1, MSUPPLIER.AL2, MSUPPLIER.TELP, MSUPPLIER.FAX, A.NO_RETUR,(SELECT PN FROM MBarang WHERE (KLP = B.KLP) AND (KODE = B.KODE)) AS PN,B.RECNUM,B.KERUSAKAN,B.TOTAL_SP,B.SELISIH,B.TOTAL " & vbCrLf
            sSQL &= "FROM TTERIMARETUR2A A " & vbCrLf
            sSQL &= "INNER JOIN TTERIMARETUR2B B ON A.NO_FAKTUR = B.NO_FAKTUR " & vbCrLf
            sSQL &= "INNER JOIN MSUPPLIER ON A.SUPP = MSUPPLIER.KODE; " & vbCrLf
            ExecuteSQL(sSQL)
        End If

        ' Checked by name only. This view adds the TTERIMARETUR2C rows for each return line on top
        ' of the QRY_FTERIMARETUR2 column set.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database") & "' AND TABLE_NAME='QRY_FTERIMARETUR2C'") Then
            sSQL = "drop view if exists QRY_FTERIMARETUR2C;" & vbCrLf
            sSQL &= "create view QRY_FTERIMARETUR2C as" & vbCrLf
            sSQL &= "SELECT A.NO_FAKTUR, A.TGL, A.REF, A.TGL2, A.TERM, A.JTGL, A.SUPP, A.KET, A.USER_NAME," & vbCrLf
            sSQL &= "A.ICETAK, B.SN_RETUR, B.NAMA_RETUR, B.KLP_RETUR, B.KODE_RETUR, B.HARGA_RETUR, B.INPOS_RETUR, B.GD_RETUR, B.KLP, B.KODE, B.NAMA, B.GD, B.HARGA, B.SN, MSUPPLIER.NAMA AS NSUPPLIER, MSUPPLIER.KONTAK," & vbCrLf
            ' The line's own TOTAL_SP is renamed TOTAL_SP_B. This frees the name TOTAL_SP for the
            ' total taken from the joined C row.
            sSQL &= "MSUPPLIER.AL1, MSUPPLIER.AL2, MSUPPLIER.TELP, MSUPPLIER.FAX, A.NO_RETUR,(SELECT PN FROM MBarang WHERE (KLP = B.KLP) AND (KODE = B.KODE)) AS PN,B.RECNUM,B.KERUSAKAN,B.TOTAL_SP AS TOTAL_SP_B,B.SELISIH,B.TOTAL, " & vbCrLf
            ' Each C-side column is wrapped in IFNULL, with '' for text and key columns and 0 for
            ' quantity, price and total. A line with no C rows therefore shows empty strings and
            ' zeros instead of NULLs.
            sSQL &= "IFNULL(C.RECNUM_SN,'') AS RECNUM_SN,IFNULL(C.KLP,'') AS KLP_SP,IFNULL(C.KODE,'') AS KODE_SP,IFNULL(C.NAMA,'') AS NAMA_SP,IFNULL(C.TRACKING,'') AS TRACKING_SP,IFNULL(C.GD,'') AS GD_SP,IFNULL(C.QTY,0) AS QTY_SP,IFNULL(C.SATUAN,'') AS SATUAN_SP,IFNULL(C.HARGA,0) AS HARGA_SP,IFNULL(C.TOTAL,0) AS TOTAL_SP,IFNULL(C.RECNUM,'') AS RECNUM_SP " & vbCrLf
            sSQL &= "FROM TTERIMARETUR2A A " & vbCrLf
            sSQL &= "INNER JOIN TTERIMARETUR2B B ON A.NO_FAKTUR = B.NO_FAKTUR " & vbCrLf
            sSQL &= "INNER JOIN MSUPPLIER ON A.SUPP = MSUPPLIER.KODE " & vbCrLf
            ' The left join returns one row per matching TTERIMARETUR2C record, and a line with
            ' none still appears once. A line with three C records appears three times, with the B
            ' columns repeated.
            sSQL &= "LEFT JOIN TTERIMARETUR2C C ON B.RECNUM = C.RECNUM_SN;" & vbCrLf
            ExecuteSQL(sSQL)
        End If
        ' Same upgrade step as for QRY_FTERIMARETUR2. It replaces the first form of
        ' QRY_FGANTIRETUR2 with one that adds KERUSAKAN, TOTAL_SP, SELISIH and TOTAL.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database") & "' AND TABLE_NAME='QRY_FGANTIRETUR2' AND COLUMN_NAME='TOTAL_SP'") Then
            sSQL = "drop view if exists QRY_FGANTIRETUR2;" & vbCrLf
            sSQL &= "create view QRY_FGANTIRETUR2 as" & vbCrLf
            sSQL &= "SELECT A.NO_FAKTUR, A.TGL, A.REF, A.TGL2, A.TERM, A.JTGL, A.PELANGGAN, A.SALESMAN, A.KET, A.USER_NAME," & vbCrLf
            sSQL &= "A.ICETAK, B.SN_RETUR, B.NAMA_RETUR, B.KLP_RETUR, B.KODE_RETUR, B.HARGA_RETUR, B.INPOS_RETUR, B.GD_RETUR, B.KLP, B.KODE, B.NAMA, B.GD, B.HARGA, B.SN, MPELANGGAN.NAMA AS NPELANGGAN, MPELANGGAN.KONTAK," & vbCrLf
            sSQL &= "MPELANGGAN.AL1, MPELANGGAN.AL2, MPELANGGAN.TELP, MPELANGGAN.FAX, A.NO_RETUR,(SELECT PN FROM MBarang WHERE (KLP = B.KLP) AND (KODE = B.KODE)) AS PN,B.RECNUM,B.KERUSAKAN,B.TOTAL_SP,B.SELISIH,B.TOTAL " & vbCrLf
            sSQL &= "FROM TGANTIRETUR2A A " & vbCrLf
            sSQL &= "INNER JOIN TGANTIRETUR2B B ON A.NO_FAKTUR = B.NO_FAKTUR " & vbCrLf
            sSQL &= "INNER JOIN MPELANGGAN ON A.PELANGGAN = MPELANGGAN.KODE " & vbCrLf
            sSQL &= "INNER JOIN MSALESMAN ON A.SALESMAN = MSALESMAN.KODE;" & vbCrLf
            ExecuteSQL(sSQL)
        End If

        ' Customer-side counterpart of QRY_FTERIMARETUR2C. It uses the same TOTAL_SP_B renaming
        ' and IFNULL fillers, left-joining TGANTIRETUR2C on RECNUM_SN.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database") & "' AND TABLE_NAME='QRY_FGANTIRETUR2C'") Then
            sSQL = "drop view if exists QRY_FGANTIRETUR2C;" & vbCrLf
            sSQL &= "create view QRY_FGANTIRETUR2C as" & vbCrLf
            sSQL &= "SELECT A.NO_FAKTUR, A.TGL, A.REF, A.TGL2, A.TERM, A.JTGL, A.PELANGGAN, A.SALESMAN, A.KET, A.USER_NAME," & vbCrLf
            sSQL &= "A.ICETAK, B.SN_RETUR, B.NAMA_RETUR, B.KLP_RETUR, B.KODE_RETUR, B.HARGA_RETUR, B.INPOS_RETUR, B.GD_RETUR, B.KLP, B.KODE, B.NAMA, B.GD, B.HARGA, B.SN, MPELANGGAN.NAMA AS NPELANGGAN, MPELANGGAN.KONTAK," & vbCrLf
            sSQL &= "MPELANGGAN.AL1, MPELANGGAN.AL2, MPELANGGAN.TELP, MPELANGGAN.FAX, A.NO_RETUR,(SELECT PN FROM MBarang WHERE (KLP = B.KLP) AND (KODE = B.KODE)) AS PN,B.RECNUM,B.KERUSAKAN,B.TOTAL_SP AS TOTAL_SP_B,B.SELISIH,B.TOTAL, " & vbCrLf
            sSQL &= "IFNULL(C.RECNUM_SN,'') AS RECNUM_SN,IFNULL(C.KLP,'') AS KLP_SP,IFNULL(C.KODE,'') AS KODE_SP,IFNULL(C.NAMA,'') AS NAMA_SP,IFNULL(C.TRACKING,'') AS TRACKING_SP,IFNULL(C.GD,'') AS GD_SP,IFNULL(C.QTY,0) AS QTY_SP,IFNULL(C.SATUAN,'') AS SATUAN_SP,IFNULL(C.HARGA,0) AS HARGA_SP,IFNULL(C.TOTAL,0) AS TOTAL_SP,IFNULL(C.RECNUM,'') AS RECNUM_SP " & vbCrLf
            sSQL &= "FROM TGANTIRETUR2A A " & vbCrLf
            sSQL &= "INNER JOIN TGANTIRETUR2B B ON A.NO_FAKTUR = B.NO_FAKTUR " & vbCrLf
            sSQL &= "INNER JOIN MPELANGGAN ON A.PELANGGAN = MPELANGGAN.KODE " & vbCrLf
            sSQL &= "INNER JOIN MSALESMAN ON A.SALESMAN = MSALESMAN.KODE" & vbCrLf
            sSQL &= "LEFT JOIN TGANTIRETUR2C C ON B.RECNUM = C.RECNUM_SN;" & vbCrLf
            ExecuteSQL(sSQL)
        End If

        ' A plain CREATE, guarded by the name-only check. Documents whose SUPP has no MSUPPLIER
        ' row are left out by the inner join.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database") & "' AND TABLE_NAME='QRY_FPOTONGNOTA1'") Then
            sSQL = "CREATE VIEW QRY_FPOTONGNOTA1 AS" & vbCrLf
            sSQL &= "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.SUPP,C.NAMA AS NSUPP,C.AL1,C.AL2,C.TELP,A.KET,A.TGL_INPUT,A.USER_NAME,A.ICETAK," & vbCrLf
            sSQL &= "B.SN, B.KLP, B.KODE, B.INPOS, B.NAMA, B.KERUSAKAN, B.NO_RETUR, B.REF_RETUR, B.TGL_RETUR, B.NILAI_RETUR, B.GD, B.RECNUM" & vbCrLf
            sSQL &= "FROM TPOTONGNOTA1A A" & vbCrLf
            sSQL &= "INNER JOIN TPOTONGNOTA1B B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL &= "INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE;" & vbCrLf
            ExecuteSQL(sSQL)
        End If

        ' On a new schema this creates the view without SALESMAN. The next block then finds
        ' SALESMAN missing and replaces it during the same run.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database") & "' AND TABLE_NAME='QRY_FPOTONGNOTA2'") Then
            sSQL = "CREATE VIEW QRY_FPOTONGNOTA2 AS" & vbCrLf
            sSQL &= "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.PELANGGAN,C.NAMA AS NPELANGGAN,C.AL1,C.AL2,C.TELP,A.KET,A.TGL_INPUT,A.USER_NAME,A.ICETAK," & vbCrLf
            sSQL &= "B.SN, B.KLP, B.KODE, B.INPOS, B.NAMA, B.KERUSAKAN, B.NO_RETUR, B.REF_RETUR, B.TGL_RETUR, B.NILAI_RETUR, B.GD, B.RECNUM" & vbCrLf
            sSQL &= "FROM TPOTONGNOTA2A A" & vbCrLf
            sSQL &= "INNER JOIN TPOTONGNOTA2B B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL &= "INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE;" & vbCrLf
            ExecuteSQL(sSQL)
        End If

        ' This check matches only once the view exposes SALESMAN. Until then, the view is dropped
        ' and built again with the salesman fields.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database") & "' AND TABLE_NAME='QRY_FPOTONGNOTA2' AND COLUMN_NAME='SALESMAN'") Then
            sSQL = "drop view if exists QRY_FPOTONGNOTA2;" & vbCrLf
            sSQL &= "CREATE VIEW QRY_FPOTONGNOTA2 AS" & vbCrLf
            ' MSALESMAN is left-joined, so a document with an unknown or empty SALESMAN code still
            ' appears, with NSALESMAN shown as '-'.
            sSQL &= "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.PELANGGAN,C.NAMA AS NPELANGGAN,A.SALESMAN,IFNULL(D.NAMA,'-') AS NSALESMAN,C.AL1,C.AL2,C.TELP,A.KET,A.TGL_INPUT,A.USER_NAME,A.ICETAK," & vbCrLf
            sSQL &= "B.SN, B.KLP, B.KODE, B.INPOS, B.NAMA, B.KERUSAKAN, B.NO_RETUR, B.REF_RETUR, B.TGL_RETUR, B.NILAI_RETUR, B.GD, B.RECNUM" & vbCrLf
            sSQL &= "FROM TPOTONGNOTA2A A" & vbCrLf
            sSQL &= "INNER JOIN TPOTONGNOTA2B B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL &= "INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE" & vbCrLf
            sSQL &= "LEFT JOIN MSALESMAN D ON A.SALESMAN=D.KODE;" & vbCrLf
            ExecuteSQL(sSQL)
        End If

        ' A plain CREATE, guarded by the name-only check. It has the same column layout as
        ' QRY_FPOTONGNOTA1 but reads TTERIMAUANGA and TTERIMAUANGB.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database") & "' AND TABLE_NAME='QRY_FTERIMAUANG'") Then
            sSQL = "CREATE VIEW QRY_FTERIMAUANG AS" & vbCrLf
            sSQL &= "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.SUPP,C.NAMA AS NSUPP,C.AL1,C.AL2,C.TELP,A.KET,A.TGL_INPUT,A.USER_NAME,A.ICETAK," & vbCrLf
            sSQL &= "B.SN, B.KLP, B.KODE, B.INPOS, B.NAMA, B.KERUSAKAN, B.NO_RETUR, B.REF_RETUR, B.TGL_RETUR, B.NILAI_RETUR, B.GD, B.RECNUM" & vbCrLf
            sSQL &= "FROM TTERIMAUANGA A" & vbCrLf
            sSQL &= "INNER JOIN TTERIMAUANGB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL &= "INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE;" & vbCrLf
            ExecuteSQL(sSQL)
        End If

        ' A plain CREATE, guarded by the name-only check. It has the customer-side layout of
        ' QRY_FPOTONGNOTA2 in its first form, without the salesman fields.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database") & "' AND TABLE_NAME='QRY_FGANTIUANG'") Then
            sSQL = "CREATE VIEW QRY_FGANTIUANG AS" & vbCrLf
            sSQL &= "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.PELANGGAN,C.NAMA AS NPELANGGAN,C.AL1,C.AL2,C.TELP,A.KET,A.TGL_INPUT,A.USER_NAME,A.ICETAK," & vbCrLf
            sSQL &= "B.SN, B.KLP, B.KODE, B.INPOS, B.NAMA, B.KERUSAKAN, B.NO_RETUR, B.REF_RETUR, B.TGL_RETUR, B.NILAI_RETUR, B.GD, B.RECNUM" & vbCrLf
            sSQL &= "FROM TGANTIUANGA A" & vbCrLf
            sSQL &= "INNER JOIN TGANTIUANGB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL &= "INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE;" & vbCrLf
            ExecuteSQL(sSQL)
        End If
        ' The check matches on SPECIFIC_NAME, which for a stored function in
        ' information_schema.ROUTINES holds the routine name. So the function is created only
        ' once.
        If Not bValidFieldValue("information_schema.ROUTINES", "ROUTINE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database") & "' AND SPECIFIC_NAME='GET_SHIFTF4'") Then
            ' The function returns the current ISHIFT_F4 and then raises the stored value by one.
            ' For example, a stored 7 returns 7 and leaves 8. The SELECT errors if MSYSTEM has
            ' more than one row and yields NULL if it has none, and the UPDATE raises every row. It
            ' is declared DETERMINISTIC so that a server with binary logging on accepts it without
            ' log_bin_trust_function_creators.
            sSQL = "CREATE FUNCTION `GET_SHIFTF4`() RETURNS DOUBLE" & vbCrLf
            sSQL &= "DETERMINISTIC MODIFIES SQL DATA" & vbCrLf
            sSQL &= "BEGIN" & vbCrLf
            sSQL &= "  Declare dNumber DOUBLE;" & vbCrLf
            sSQL &= "  " & vbCrLf
            sSQL &= "  SET dNumber=(SELECT ISHIFT_F4 FROM MSYSTEM);" & vbCrLf
            sSQL &= "  UPDATE MSYSTEM SET ISHIFT_F4=ISHIFT_F4+1;" & vbCrLf
            sSQL &= "  " & vbCrLf
            sSQL &= "  RETURN dNumber;" & vbCrLf
            sSQL &= "END" & vbCrLf
            ExecuteSQL(sSQL)
        End If
        ' A plain CREATE, guarded by the name-only check. Opening balance rows whose SUPP has no
        ' MSUPPLIER row are left out.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database") & "' AND TABLE_NAME='QRY_HUTANGAWAL'") Then
            sSQL = "CREATE VIEW QRY_HUTANGAWAL AS" & vbCrLf
            sSQL &= "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.SUPP,B.NAMA AS NSUPP,A.SALDO FROM THUTANGDAGANGAWAL A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE;" & vbCrLf
            ExecuteSQL(sSQL)
        End If
        ' Both joins are inner. An opening receivable appears only when its PELANGGAN and its
        ' SALESMAN each match a master row.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database") & "' AND TABLE_NAME='QRY_PIUTANGAWAL'") Then
            sSQL = "CREATE VIEW QRY_PIUTANGAWAL AS" & vbCrLf
            sSQL &= "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.PELANGGAN,B.NAMA AS NPELANGGAN,A.SALESMAN,C.NAMA AS NSALESMAN,A.SALDO FROM TPIUTANGDAGANGAWAL A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE INNER JOIN MSALESMAN C ON A.SALESMAN=C.KODE;" & vbCrLf
            ExecuteSQL(sSQL)
        End If
        ' Same outer and inner cursor pattern as the return procedures. The serials come from
        ' TTUKARTAMBAHC and are written back to TTUKARTAMBAHB.SN for lines of BUKTI that have
        ' TRACKING = '1'.
        If Not bValidFieldValue("information_schema.ROUTINES", "ROUTINE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database") & "' AND ROUTINE_NAME='sp_createSNTukarTambah'") Then
            sSQL = "CREATE PROCEDURE `sp_createSNTukarTambah` (BUKTI varchar(20), ADA_NOMOR varchar(1))"
            sSQL &= "BEGIN" & vbCrLf
            sSQL &= "     _barang: BEGIN" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "    DECLARE row_terakhir INT;" & vbCrLf
            sSQL &= "    DECLARE fBUKTI VARCHAR(20);" & vbCrLf
            sSQL &= "    DECLARE fRECNUM DOUBLE;" & vbCrLf
            sSQL &= "    DECLARE sSN TEXT;" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "    DECLARE csr_barang CURSOR FOR" & vbCrLf
            sSQL &= "    SELECT NO_FAKTUR,RECNUM FROM TTUKARTAMBAHB WHERE NO_FAKTUR=BUKTI AND TRACKING='1';" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "    DECLARE CONTINUE HANDLER FOR NOT FOUND SET row_terakhir=1;" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "    SET row_terakhir = 0;" & vbCrLf
            sSQL &= "    OPEN csr_barang;" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "    -- Looping barang" & vbCrLf
            sSQL &= "    loop_row: WHILE(row_terakhir = 0) DO" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "      FETCH csr_barang INTO fBUKTI,fRECNUM;" & vbCrLf
            sSQL &= "            If row_terakhir = 1 Then" & vbCrLf
            sSQL &= "        LEAVE loop_row;" & vbCrLf
            sSQL &= "      END IF;" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "     _sn: BEGIN" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "      DECLARE row_terakhir2 INT;" & vbCrLf
            sSQL &= "      DECLARE fSN VARCHAR(20);" & vbCrLf
            sSQL &= "      DECLARE fNO INT(10);" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "      DECLARE csr_sn CURSOR FOR" & vbCrLf
            ' Only SN is read here; this procedure has no KERUSAKAN part. The output is therefore
            ' just the serial with an optional number in front.
            sSQL &= "      SELECT SN FROM TTUKARTAMBAHC WHERE RECNUM_BARANG=fRECNUM;" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "      DECLARE CONTINUE HANDLER FOR NOT FOUND SET row_terakhir2=1;" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "      SET sSN = '';" & vbCrLf
            sSQL &= "      SET fNO = 1;" & vbCrLf
            sSQL &= "      SET row_terakhir2 = 0;" & vbCrLf
            sSQL &= "      OPEN csr_sn;" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "      -- Looping SN" & vbCrLf
            sSQL &= "      loop_row2: WHILE(row_terakhir2 = 0) DO" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "        FETCH csr_sn INTO fSN;" & vbCrLf
            sSQL &= "            If row_terakhir2 = 1 Then" & vbCrLf
            sSQL &= "          LEAVE loop_row2;" & vbCrLf
            sSQL &= "        END IF;" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "        IF ADA_NOMOR = 'Y' THEN" & vbCrLf
            ' For example, serials A1 and B2 with ADA_NOMOR 'Y' give "1. A1", CR, "2. B2", CR. A
            ' NULL SN makes the whole built text NULL.
            sSQL &= "          SET sSN = CONCAT(sSN,fNO,'. ',fSN,CHAR(13));" & vbCrLf
            sSQL &= "        ELSE" & vbCrLf
            sSQL &= "          SET sSN = CONCAT(sSN,fSN,CHAR(13));" & vbCrLf
            sSQL &= "        END IF;" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "        SET fNO = fNO + 1;" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "      END WHILE loop_row2;" & vbCrLf
            sSQL &= "      CLOSE csr_sn;" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "      END _sn;"
            sSQL &= "" & vbCrLf
            sSQL &= "      UPDATE TTUKARTAMBAHB SET SN=sSN WHERE NO_FAKTUR=BUKTI AND RECNUM=fRECNUM;" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "    END WHILE loop_row;" & vbCrLf
            sSQL &= "    CLOSE csr_barang;" & vbCrLf
            sSQL &= "" & vbCrLf
            sSQL &= "    END _barang;" & vbCrLf
            sSQL &= "END" & vbCrLf
            ExecuteSQL(sSQL)
        End If
        ' Checked by name only. The "if exists" drop does nothing on the first creation.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database") & "' AND TABLE_NAME='QRY_FTRANSFER_KB'") Then
            sSQL = "drop view if exists QRY_FTRANSFER_KB;" & vbCrLf
            sSQL &= "create view QRY_FTRANSFER_KB as" & vbCrLf
            ' MTipeBayar is joined twice under aliases B and C, once for each payment-type code
            ' column. A transfer appears only when both codes match MTipeBayar rows.
            sSQL &= "SELECT A.CABANG, A.NO_FAKTUR, A.REF, A.TGL, A.TIPE_BAYAR_D, B.NAMA AS NTIPE_BAYAR_D, A.TIPE_BAYAR_S, C.NAMA AS NTIPE_BAYAR_S, A.NILAI, A.LINK_LR, A.KET " & vbCrLf
            sSQL &= "FROM TTRANSFER_TIPEBAYAR A INNER JOIN" & vbCrLf
            sSQL &= "MTipeBayar B ON A.TIPE_BAYAR_D = B.KODE INNER JOIN" & vbCrLf
            sSQL &= "MTipeBayar C ON A.TIPE_BAYAR_S = C.KODE;" & vbCrLf
            ExecuteSQL(sSQL)
        End If
        ' Checked by name only. Header columns are followed by the TSTOCKOPNAMEB line fields, with
        ' the line GD renamed GD_B so that it does not clash with A.GD.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database") & "' AND TABLE_NAME='QRY_FSTOCKOPNAME'") Then
            sSQL = "DROP VIEW IF EXISTS QRY_FSTOCKOPNAME;" & vbCrLf
            sSQL &= "CREATE VIEW QRY_FSTOCKOPNAME AS" & vbCrLf
            sSQL &= "SELECT A.CABANG,A.NO_FAKTUR,A.REF,A.TGL,A.TIPE_GD,A.GD,A.TGL_INPUT,A.USER_NAME,A.ICETAK,A.LAST_USER_PRINT,A.TGL_EDIT,A.USER_EDIT,A.LOE,A.INPOS,A.TIPE," & vbCrLf
            sSQL &= "B.SN,B.KLP,B.KODE,B.NAMA,B.GD AS GD_B,B.STATUS,B.KET FROM TSTOCKOPNAMEA A INNER JOIN TSTOCKOPNAMEB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            ExecuteSQL(sSQL)
        End If
        ' Same header layout as QRY_FSTOCKOPNAME, but the lines come from TSTOCKOPNAMEB2.
        If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database") & "' AND TABLE_NAME='QRY_FSTOCKOPNAME2'") Then
            sSQL = "DROP VIEW IF EXISTS QRY_FSTOCKOPNAME2;" & vbCrLf
            sSQL &= "CREATE VIEW QRY_FSTOCKOPNAME2 AS" & vbCrLf
            sSQL &= "SELECT A.CABANG,A.NO_FAKTUR,A.REF,A.TGL,A.TIPE_GD,A.GD,A.TGL_INPUT,A.USER_NAME,A.ICETAK,A.LAST_USER_PRINT,A.TGL_EDIT,A.USER_EDIT,A.LOE,A.INPOS,A.TIPE," & vbCrLf
            ' QTY_FISIK, QTY_SYSTEM, SELISIH and STN have no table prefix. The CREATE succeeds
            ' only while just one of the two joined tables has each of these names.
            sSQL &= "B.SN,B.KLP,B.KODE,B.NAMA,B.GD AS GD_B,QTY_FISIK,QTY_SYSTEM,SELISIH,STN FROM TSTOCKOPNAMEA A INNER JOIN TSTOCKOPNAMEB2 B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            ExecuteSQL(sSQL)
        End If
    End Sub
End Module
