' Builds, but does not run, one SQL query that lists every row mentioning a single serial number
' across the purchase, sale, transfer, return, adjustment, swap, refund and service tables, as one
' history. Each branch maps its own table's columns onto one shared layout of eighteen columns,
' and UNION ALL stacks the branches inside a derived table T1. MK labels a row 'M', 'K' or empty,
' and INPOS gives its sequence. The three optional flags decide whether refund branches are
' included and how T1 is ordered or cut to one row. The module-level sVersi decides whether the
' service branches are added.
Imports QuaviFen.ModuleReport
Imports QuaviFen.ModuleConn
Imports BELREVEX.CELLULAR.TNOT
Imports BELREVEX.CELLULAR.COSTUM
Imports BELREVEX.CELLULAR
Imports System.Runtime.Serialization.Formatters.Binary
Imports DevExpress.XtraPrinting
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors

Partial Module ModuleProject
    Public Function GetQueryStatusSN(sSN As String, Optional bStatusAkhir As Boolean = False, Optional bWithOrder As Boolean = True, Optional bAdaRefund As Boolean = True) As String
        ' Backslashes are doubled before quotes so that the backslashes of the quote escaping are
        ' not doubled again; for example ab\'c becomes ab\\''c. A Nothing serial skips this step,
        ' and VB's & operator then joins it as an empty string, so every branch compares against
        ' ''.
        If sSN IsNot Nothing Then sSN = sSN.Replace("\", "\\").Replace("'", "''")
        Dim sSQL As String = ""
        ' Wrapping the union in T1 makes the final ORDER BY and LIMIT apply to the combined rows
        ' rather than only to the last SELECT.
        sSQL = "SELECT T1.* FROM(" & vbCrLf

        ' DISC is turned into a per-unit figure by dividing the line discount by QTY; for example
        ' NILAI_DISC 10000 over QTY 4 gives 2500. The customer return branch and the service
        ' return branch ('4A') take NILAI_DISC as it is, and the retail branch ('C2') does the
        ' same.
        sSQL &= "select c.SN,'M' AS MK,c.INPOS,'1' AS JFORM,'Persediaan Barang' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,B.NILAI_DISC/B.QTY AS DISC,A.KET,C.KLP,C.KODE,'' AS KERUSAKAN from TPERSEDIAANAWALA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TPERSEDIAANAWALB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TPERSEDIAANAWALC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where c.SN='" & sSN & "'" & vbCrLf
        sSQL &= "union all" & vbCrLf
        sSQL &= "select c.SN,'M' AS MK,c.INPOS,'2' AS JFORM,'Pembelian' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,B.NILAI_DISC/B.QTY AS DISC,A.KET,C.KLP,C.KODE,'' AS KERUSAKAN from TBELIA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TBELIB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TBELIC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where c.SN='" & sSN & "'" & vbCrLf
        sSQL &= "union all" & vbCrLf
        ' One transfer document produces two rows for the same serial: this one as 'M' with the
        ' destination KE_GD in GD, and branch 'B' as 'K' with the source DR_GD in GD. Both rows
        ' carry KE_GD in GD2.
        sSQL &= "select c.SN,'M' AS MK,c.INPOS,'3' AS JFORM,'Transfer Gudang - Masuk' AS NFORM,c.NO_NOTA AS BUKTI,A.REF,A.TGL AS TGL,'' AS RELASI,'' AS NRELASI,A.KE_GD,A.KE_GD AS GD2,B.HARGA,0 AS DISC,A.KET,C.KLP,C.KODE,'' AS KERUSAKAN from TTRANSFERGUDANGA A inner join TTRANSFERGUDANGB B on A.NO_NOTA=B.NO_NOTA inner join TTRANSFERGUDANGC c on B.NO_NOTA=c.NO_NOTA and B.RECNUM=c.RECNUM_BARANG where c.SN='" & sSN & "'" & vbCrLf
        sSQL &= "union all" & vbCrLf
        sSQL &= "select c.SN,'M' AS MK,c.INPOS,'4' AS JFORM,'Retur Penjualan' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,B.NILAI_DISC AS DISC,A.KET,C.KLP,C.KODE,'' AS KERUSAKAN from TRETURJUALA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TRETURJUALB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TRETURJUALC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where c.SN='" & sSN & "'" & vbCrLf
        sSQL &= "union all" & vbCrLf
        ' The TTUKARSNBELI swap table is read twice. Here the replacement serial SN2 comes in as
        ' 'M', taking its warehouse, price, group and code from the columns ending in 2 and its
        ' INPOS from INPOS3. Branch 'D' sends the old serial SN_LAMA out as 'K'.
        sSQL &= "select SN2 AS SN,'M' AS MK,INPOS3 AS INPOS,'5' as JFORM,'Tukar Imei Beli - Ganti' AS NFORM,NO_FAKTUR AS BUKTI,REF,TGL AS TGL,SUPP AS RELASI,SUPPLIER AS NRELASI,GD2 AS GD,'' AS GD2,HARGA2 AS HARGA,0 AS DISC,KET,KLP2 AS KLP,KODE2 AS KODE,'' AS KERUSAKAN FROM TTUKARSNBELI WHERE SN2='" & sSN & "'" & vbCrLf
        sSQL &= "union all" & vbCrLf
        ' On the sales-side swap the direction is reversed: the old serial SN_LAMA comes back in
        ' as 'M' at HPP_SN, and branch 'E' sends SN2 out as 'K'.
        sSQL &= "select SN_LAMA AS SN,'M' AS MK,INPOS2 AS INPOS,'6' as JFORM,'Tukar Imei Jual' AS NFORM,NO_FAKTUR AS BUKTI,REF,TGL AS TGL,PELANGGAN AS RELASI,NPELANGGAN AS NRELASI,GD,'' AS GD2,HPP_SN AS HARGA,0 AS DISC,KET,KLP,KODE,'' AS KERUSAKAN FROM TTUKARSNJUAL WHERE SN_LAMA='" & sSN & "'" & vbCrLf
        sSQL &= "union all" & vbCrLf
        ' The same adjustment tables feed two branches, split by the detail's MK text: 'MASUK'
        ' becomes an 'M' row here, and 'KELUAR' becomes a 'K' row in branch 'F'. Any other MK text
        ' matches neither branch.
        sSQL &= "select c.SN,'M' AS MK,c.INPOS,'7' AS JFORM,'Adjustment Stock Masuk' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,'' AS RELASI,'' AS NRELASI,B.GD,'' AS GD2,B.HARGA,0 AS DISC,A.KET,C.KLP,C.KODE,'' AS KERUSAKAN from TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TADJUSTMENTSTOCKC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where B.MK='MASUK' AND C.SN='" & sSN & "'" & vbCrLf
        sSQL &= "union all" & vbCrLf
        ' Trade-in lines are split by TIPE_BARANG. 'M' lines join the supplier master here, and
        ' 'K' lines join the customer master in branch 'G'. A document whose partner code has no
        ' matching master record drops out because of the inner join.
        sSQL &= "select c.SN,'M' AS MK,c.INPOS,'8' AS JFORM,'Tukar Tambah Masuk' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,0 AS DISC,A.KET,C.KLP,C.KODE,'' AS KERUSAKAN from TTUKARTAMBAHA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TTUKARTAMBAHB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TTUKARTAMBAHC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where B.TIPE_BARANG='M' AND C.SN='" & sSN & "'" & vbCrLf
        ' When bAdaRefund is False, both refund branches are left out entirely. In these branches
        ' GD comes from the C-level row, not from the B line.
        If bAdaRefund Then
            sSQL &= "union all" & vbCrLf
            sSQL &= "select c.SN,'M' AS MK,c.INPOS,'9' AS JFORM,'Refund Pembelian' AS NFORM,c.NO_NOTA AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,c.GD,'' AS GD2,B.HARGA,0 AS DISC,A.KET,C.KLP,C.KODE,'' AS KERUSAKAN from TREFUNDBELIA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TREFUNDBELIB B on A.NO_NOTA=B.NO_NOTA inner join TREFUNDBELIC c on B.NO_NOTA=c.NO_NOTA and B.RECNUM=c.RECNUM_BARANG where C.SN='" & sSN & "'" & vbCrLf
            sSQL &= "union all" & vbCrLf
            sSQL &= "select c.SN,'K' AS MK,c.INPOS,'H' AS JFORM,'Refund Penjualan' AS NFORM,c.NO_NOTA AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,c.GD,'' AS GD2,B.HARGA,0 AS DISC,A.KET,C.KLP,C.KODE,'' AS KERUSAKAN from TREFUNDJUALA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TREFUNDJUALB B on A.NO_NOTA=B.NO_NOTA inner join TREFUNDJUALC c on B.NO_NOTA=c.NO_NOTA and B.RECNUM=c.RECNUM_BARANG where C.SN='" & sSN & "'" & vbCrLf
        End If
        sSQL &= "union all" & vbCrLf
        ' Warehouse, price and per-unit discount come from the B line, and group and code come
        ' from the serial row C, as in the other three-level branches.
        sSQL &= "select c.SN,'K' AS MK,c.INPOS,'A' AS JFORM,'Retur Pembelian' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,B.NILAI_DISC/B.QTY AS DISC,A.KET,C.KLP,C.KODE,'' AS KERUSAKAN from TRETURBELIA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TRETURBELIB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TRETURBELIC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where c.SN='" & sSN & "'" & vbCrLf
        sSQL &= "union all" & vbCrLf
        sSQL &= "select c.SN,'K' AS MK,c.INPOS,'B' AS JFORM,'Transfer Gudang - Keluar' AS NFORM,c.NO_NOTA AS BUKTI,A.REF,A.TGL AS TGL,'' AS RELASI,'' AS NRELASI,A.DR_GD AS GD,A.KE_GD AS GD2,B.HARGA,0 AS DISC,A.KET,C.KLP,C.KODE,'' AS KERUSAKAN from TTRANSFERGUDANGA A inner join TTRANSFERGUDANGB B on A.NO_NOTA=B.NO_NOTA inner join TTRANSFERGUDANGC c on B.NO_NOTA=c.NO_NOTA and B.RECNUM=c.RECNUM_BARANG where c.SN='" & sSN & "'" & vbCrLf
        sSQL &= "union all" & vbCrLf
        sSQL &= "select c.SN,'K' AS MK,c.INPOS,'C' AS JFORM,'Penjualan' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,B.NILAI_DISC/B.QTY AS DISC,A.KET,C.KLP,C.KODE,'' AS KERUSAKAN from TJUALA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TJUALB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TJUALC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where c.SN='" & sSN & "'" & vbCrLf
        sSQL &= "union all" & vbCrLf
        sSQL &= "select SN_LAMA AS SN,'K' AS MK,INPOS2 AS INPOS,'D' as JFORM,'Tukar Imei Beli' AS NFORM,NO_FAKTUR AS BUKTI,REF,TGL AS TGL,SUPP AS RELASI,SUPPLIER AS NRELASI,GD,'' AS GD2,HARGA,0 AS DISC,KET,KLP,KODE,'' AS KERUSAKAN FROM TTUKARSNBELI WHERE SN_LAMA='" & sSN & "'" & vbCrLf
        sSQL &= "union all" & vbCrLf
        sSQL &= "select SN2 AS SN,'K' AS MK,INPOS3 AS INPOS,'E' as JFORM,'Tukar Imei Jual - Ganti' AS NFORM,NO_FAKTUR AS BUKTI,REF,TGL AS TGL,PELANGGAN AS RELASI,NPELANGGAN AS NRELASI,GD2 AS GD,'' AS GD2,HARGA2 AS HARGA,0 AS DISC,KET,KLP2 AS KLP,KODE2 AS KODE,'' AS KERUSAKAN FROM TTUKARSNJUAL WHERE SN2='" & sSN & "'" & vbCrLf
        sSQL &= "union all" & vbCrLf
        ' This branch takes only the 'KELUAR' detail lines of the adjustment tables shared with
        ' branch '7'.
        sSQL &= "select c.SN,'K' AS MK,c.INPOS,'F' AS JFORM,'Adjustment Stock Keluar' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,'' AS RELASI,'' AS NRELASI,B.GD,'' AS GD2,B.HARGA,0 AS DISC,A.KET,C.KLP,C.KODE,'' AS KERUSAKAN from TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TADJUSTMENTSTOCKC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where B.MK='KELUAR' AND C.SN='" & sSN & "'" & vbCrLf
        sSQL &= "union all" & vbCrLf
        sSQL &= "select c.SN,'K' AS MK,c.INPOS,'G' AS JFORM,'Tukar Tambah Keluar' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,0 AS DISC,A.KET,C.KLP,C.KODE,'' AS KERUSAKAN from TTUKARTAMBAHA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TTUKARTAMBAHB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TTUKARTAMBAHC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where B.TIPE_BARANG='K' AND C.SN='" & sSN & "'" & vbCrLf
        sSQL &= "union all" & vbCrLf
        ' Received returns are split on GANTI_BARANG. An empty value keeps C.KLP and C.KODE, and a
        ' non-empty value (the next branch) reports GANTI_KLP and GANTI_KODE instead. Both use
        ' JFORM 'K'. Under SQL comparison rules, a NULL GANTI_BARANG satisfies neither condition,
        ' so that row appears in neither branch.
        sSQL &= "select c.SN,'M' AS MK,c.INPOS,'K' AS JFORM,'Terima Retur' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,B.NILAI_DISC/B.QTY AS DISC,A.KET,C.KLP,C.KODE,'' AS KERUSAKAN from TTERIMARETURA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TTERIMARETURB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TTERIMARETURC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where c.SN='" & sSN & "' and c.GANTI_BARANG=''" & vbCrLf
        sSQL &= "union all" & vbCrLf
        sSQL &= "select c.SN,'M' AS MK,c.INPOS,'K' AS JFORM,'Terima Retur' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,B.NILAI_DISC/B.QTY AS DISC,A.KET,C.GANTI_KLP AS KLP,C.GANTI_KODE AS KODE,'' AS KERUSAKAN from TTERIMARETURA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TTERIMARETURB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TTERIMARETURC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where c.SN='" & sSN & "' and c.GANTI_BARANG<>''" & vbCrLf
        sSQL &= "union all" & vbCrLf
        ' This is the same split as for received returns, but on the customer side and as 'K' rows
        ' with JFORM 'L'. A NULL GANTI_BARANG is again left out of both branches.
        sSQL &= "select c.SN,'K' AS MK,c.INPOS,'L' AS JFORM,'Ganti Retur' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,B.NILAI_DISC/B.QTY AS DISC,A.KET,C.KLP,C.KODE,'' AS KERUSAKAN from TGANTIRETURA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TGANTIRETURB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TGANTIRETURC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where c.SN='" & sSN & "' and c.GANTI_BARANG=''" & vbCrLf
        sSQL &= "union all" & vbCrLf
        sSQL &= "select c.SN,'K' AS MK,c.INPOS,'L' AS JFORM,'Ganti Retur' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,B.NILAI_DISC/B.QTY AS DISC,A.KET,C.GANTI_KLP AS KLP,C.GANTI_KODE AS KODE,'' AS KERUSAKAN from TGANTIRETURA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TGANTIRETURB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TGANTIRETURC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where c.SN='" & sSN & "' and c.GANTI_BARANG<>''" & vbCrLf
        sSQL &= "union all" & vbCrLf
        ' The service return branches are the only three-level branches that fill KERUSAKAN from
        ' the serial row; the others return an empty string.
        sSQL &= "select c.SN,'K' AS MK,c.INPOS,'A2' AS JFORM,'Retur Service Supplier' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,B.NILAI_DISC/B.QTY AS DISC,A.KET,C.KLP,C.KODE,C.KERUSAKAN from TRETURBELI2A A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TRETURBELI2B B on A.NO_FAKTUR=B.NO_FAKTUR inner join TRETURBELI2C c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where c.SN='" & sSN & "'" & vbCrLf
        sSQL &= "union all" & vbCrLf
        sSQL &= "select c.SN,'M' AS MK,c.INPOS,'4A' AS JFORM,'Retur Service Pelanggan' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,B.NILAI_DISC AS DISC,A.KET,C.KLP,C.KODE,C.KERUSAKAN from TRETURJUAL2A A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TRETURJUAL2B B on A.NO_FAKTUR=B.NO_FAKTUR inner join TRETURJUAL2C c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where c.SN='" & sSN & "'" & vbCrLf
        sSQL &= "union all" & vbCrLf
        ' Both 'K1' and 'K2' read one table. 'K1' matches the returned serial SN_RETUR and is
        ' added only when it differs from the replacement SN. When the two are equal, only the
        ' 'K2' incoming row is returned.
        sSQL &= "select b.SN_RETUR AS SN,'K' AS MK,b.INPOS_RETUR AS INPOS,'K1' AS JFORM,'Terima Service Supplier (Imei Retur)' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,b.GD_RETUR AS GD,'' AS GD2,B.HARGA_RETUR AS HARGA,0 AS DISC,A.KET,b.KLP_RETUR AS KLP,b.KODE_RETUR AS KODE,'' AS KERUSAKAN from TTERIMARETUR2A A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TTERIMARETUR2B B on A.NO_FAKTUR=B.NO_FAKTUR where b.SN_RETUR='" & sSN & "' and b.SN_RETUR<>b.SN" & vbCrLf
        sSQL &= "union all" & vbCrLf
        sSQL &= "select b.SN,'M' AS MK,b.INPOS,'K2' AS JFORM,'Terima Service Supplier (Imei Ganti)' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,0 AS DISC,A.KET,b.KLP,b.KODE,'' AS KERUSAKAN from TTERIMARETUR2A A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TTERIMARETUR2B B on A.NO_FAKTUR=B.NO_FAKTUR where b.SN='" & sSN & "'" & vbCrLf
        sSQL &= "union all" & vbCrLf
        ' The money and note-cut documents have no C level, so the serial, INPOS, warehouse and
        ' KERUSAKAN come straight from the B line. NILAI_RETUR is reported as HARGA.
        sSQL &= "select b.SN,'K' AS MK,b.INPOS,'M1' AS JFORM,'Terima Uang Service' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,b.GD,'' AS GD2,B.NILAI_RETUR AS HARGA,0 AS DISC,A.KET,b.KLP,b.KODE,b.KERUSAKAN from TTERIMAUANGA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TTERIMAUANGB B on A.NO_FAKTUR=B.NO_FAKTUR where b.SN='" & sSN & "'" & vbCrLf
        sSQL &= "union all" & vbCrLf
        sSQL &= "select b.SN,'K' AS MK,b.INPOS,'N1' AS JFORM,'Potong Nota Supplier' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,b.GD,'' AS GD2,B.NILAI_RETUR AS HARGA,0 AS DISC,A.KET,b.KLP,b.KODE,b.KERUSAKAN from TPOTONGNOTA1A A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TPOTONGNOTA1B B on A.NO_FAKTUR=B.NO_FAKTUR where b.SN='" & sSN & "'" & vbCrLf
        sSQL &= "union all" & vbCrLf
        ' The returned serial becomes an 'M' row only for lines marked GANTI_LANGSUNG='Y' whose
        ' SN_RETUR differs from SN. It is priced at HARGA_MODAL.
        sSQL &= "select b.SN_RETUR AS SN,'M' AS MK,b.INPOS_RETUR AS INPOS,'L1' AS JFORM,'Ganti Service Pelanggan (Imei Retur)' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,b.GD_RETUR AS GD,'' AS GD2,B.HARGA_MODAL AS HARGA,0 AS DISC,A.KET,b.KLP_RETUR AS KLP,b.KODE_RETUR AS KODE,'' AS KERUSAKAN from TGANTIRETUR2A A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TGANTIRETUR2B B on A.NO_FAKTUR=B.NO_FAKTUR where b.SN_RETUR='" & sSN & "' AND B.GANTI_LANGSUNG='Y' and b.SN_RETUR<>b.SN" & vbCrLf
        sSQL &= "union all" & vbCrLf
        ' Unlike 'L1', this branch has no GANTI_LANGSUNG condition, so the replacement serial SN
        ' always yields a 'K' row.
        sSQL &= "select b.SN,'K' AS MK,b.INPOS,'L2' AS JFORM,'Ganti Service Pelanggan (Imei Ganti)' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,0 AS DISC,A.KET,b.KLP,b.KODE,'' AS KERUSAKAN from TGANTIRETUR2A A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TGANTIRETUR2B B on A.NO_FAKTUR=B.NO_FAKTUR where b.SN='" & sSN & "'" & vbCrLf
        sSQL &= "union all" & vbCrLf
        ' MK is empty for 'M2' and 'N2'. In ascending order an empty MK sorts before 'K' and 'M'
        ' at the same INPOS, so these rows are never chosen as the final status when another row
        ' shares their INPOS.
        sSQL &= "select b.SN,'' AS MK,b.INPOS,'M2' AS JFORM,'Ganti Uang Service' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,b.GD,'' AS GD2,B.NILAI_RETUR AS HARGA,0 AS DISC,A.KET,b.KLP,b.KODE,b.KERUSAKAN from TGANTIUANGA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TGANTIUANGB B on A.NO_FAKTUR=B.NO_FAKTUR where b.SN='" & sSN & "'" & vbCrLf
        sSQL &= "union all" & vbCrLf
        sSQL &= "select b.SN,'' AS MK,b.INPOS,'N2' AS JFORM,'Potong Nota Pelanggan' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,b.GD,'' AS GD2,B.NILAI_RETUR AS HARGA,0 AS DISC,A.KET,b.KLP,b.KODE,b.KERUSAKAN from TPOTONGNOTA2A A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TPOTONGNOTA2B B on A.NO_FAKTUR=B.NO_FAKTUR where b.SN='" & sSN & "'" & vbCrLf
        sSQL &= "union all" & vbCrLf
        ' Retail sales count only lines with TRACKING=1. They use INV as the voucher and INPOS_SN
        ' as the sequence, and leave REF and KET blank.
        sSQL &= "select B.SN,'K' AS MK,B.INPOS_SN AS INPOS,'C2' AS JFORM,'Penjualan Retail' AS NFORM,B.INV AS BUKTI,'' AS REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,B.NILAI_DISC AS DISC,'' AS KET,B.KLP,B.KODE,'' AS KERUSAKAN from TPOS2A A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TPOS2B B on A.INV=B.INV WHERE B.TRACKING=1 AND B.SN='" & sSN & "'" & vbCrLf
        ' The service-related branches are appended only when sVersi equals one of the four listed
        ' eVersi values. For any other value, the query ends with the retail branch.
        Select Case sVersi
            Case eVersi.WelbenorFh, eVersi.DemoFh, eVersi.FH_Agen, eVersi.FH_Retail
                sSQL &= "union all" & vbCrLf
                ' Only service note cuts with STOCK='Y' move the serial. The customer version
                ' comes in as 'M' at NILAI_SR, and the supplier version in the next branch goes
                ' out as 'K' at NILAI_PR.
                sSQL &= "select A.SN,'M' AS MK,A.INPOS,'S4' AS JFORM,'Potong Nota Service Pelanggan' AS NFORM,A.NO_FAKTUR AS BUKTI,'' AS REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,A.GD,'' AS GD2,NILAI_SR AS HARGA,0 AS DISC,A.KET1 AS KET,A.KLP,A.KODE,'' AS KERUSAKAN from TPOTONGNOTASERVICE A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE WHERE A.STOCK='Y' AND A.SN='" & sSN & "'" & vbCrLf
                sSQL &= "union all" & vbCrLf
                sSQL &= "select A.SN,'K' AS MK,A.INPOS,'S4B' AS JFORM,'Potong Nota Service Supplier' AS NFORM,A.NO_FAKTUR AS BUKTI,'' AS REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,A.GD,'' AS GD2,NILAI_PR AS HARGA,0 AS DISC,A.KET1 AS KET,A.KLP,A.KODE,'' AS KERUSAKAN from TPOTONGNOTASERVICE2 A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE WHERE A.STOCK='Y' AND A.SN='" & sSN & "'" & vbCrLf
                sSQL &= "union all" & vbCrLf
                ' The customer name comes from a scalar subquery rather than a join, so a swap
                ' whose TERIMA has no matching customer still appears, with a null NRELASI. SN
                ' enters at HPP_PLUS, and branch 'S5B' sends SN2 out at HPP_MIN.
                sSQL &= "select SN AS SN,'M' AS MK,INPOS AS INPOS,'S5' AS JFORM,'Swap Stock Service' AS NFORM,NO_FAKTUR AS BUKTI,'' AS REF,TGL AS TGL,TERIMA AS RELASI,(SELECT NAMA FROM MPELANGGAN WHERE KODE=TERIMA) AS NRELASI,GD,'' AS GD2,HPP_PLUS AS HARGA,0 AS DISC,KET1 AS KET,KLP,KODE,'' AS KERUSAKAN FROM TSWAPSTOCKSERVICE WHERE SN='" & sSN & "'" & vbCrLf
                sSQL &= "union all" & vbCrLf
                sSQL &= "select SN2 AS SN,'K' AS MK,INPOS3 AS INPOS,'S5B' as JFORM,'Swap Stock Service - Tukar' AS NFORM,NO_FAKTUR AS BUKTI,'' AS REF,TGL AS TGL,TERIMA AS RELASI,(SELECT NAMA FROM MPELANGGAN WHERE KODE=TERIMA) AS NRELASI,GD2 AS GD,'' AS GD2,HPP_MIN AS HARGA,0 AS DISC,KET1 AS KET,KLP,KODE,'' AS KERUSAKAN FROM TSWAPSTOCKSERVICE WHERE SN2='" & sSN & "'" & vbCrLf
                sSQL &= "union all" & vbCrLf
                ' Own-stock service returns are split by whether a swap serial exists. IFNULL
                ' treats a NULL SN2 like an empty one, so such lines give an 'M' row here. A
                ' filled SN2 gives a 'K' row in the next branch, and 'S6B' brings SN2 in as 'M' at
                ' NILAI_HPP.
                sSQL &= "select B.SN AS SN,'M' AS MK,B.INPOS,'S6' AS JFORM,'Service Kembali' AS NFORM,B.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,0 AS HARGA,0 AS DISC,A.KET,B.KLP,B.KODE,'' AS KERUSAKAN from TKEMBALISERVICEA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TKEMBALISERVICEB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MILIK_SENDIRI='Y' AND IFNULL(B.SN2,'')='' AND B.SN='" & sSN & "'" & vbCrLf
                sSQL &= "union all" & vbCrLf
                sSQL &= "select B.SN AS SN,'K' AS MK,B.INPOS,'S6' AS JFORM,'Service Kembali' AS NFORM,B.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,0 AS HARGA,0 AS DISC,A.KET,B.KLP,B.KODE,'' AS KERUSAKAN from TKEMBALISERVICEA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TKEMBALISERVICEB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MILIK_SENDIRI='Y' AND IFNULL(B.SN2,'')<>'' AND B.SN='" & sSN & "'" & vbCrLf
                sSQL &= "union all" & vbCrLf
                ' Testing B.SN2<>'' in addition to matching sSN keeps an empty search serial from
                ' matching lines that have no swap serial.
                sSQL &= "select B.SN2 AS SN,'M' AS MK,B.INPOS2 AS INPOS,'S6B' AS JFORM,'Service Kembali - SWAP' AS NFORM,B.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,NILAI_HPP AS HARGA,0 AS DISC,A.KET,B.KLP,B.KODE,'' AS KERUSAKAN from TKEMBALISERVICEA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TKEMBALISERVICEB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MILIK_SENDIRI='Y' AND B.SN2<>'' AND B.SN2='" & sSN & "'" & vbCrLf
        End Select

        ' The derived table needs an alias before the outer ORDER BY can refer to its columns.
        ' When bWithOrder is False, the text ends here so the caller can add its own clause.
        sSQL &= ") T1" & vbCrLf
        If bWithOrder Then
            If bStatusAkhir Then
                ' Only the row with the highest INPOS is kept. On a tie, 'M' sorts before 'K'
                ' before empty, so with rows (5,'K') and (5,'M') the 'M' row is returned.
                sSQL &= "ORDER BY T1.INPOS DESC,T1.MK DESC LIMIT 1" & vbCrLf
            Else
                ' This gives the full history in sequence. At equal INPOS the rows run empty, then
                ' 'K', then 'M'.
                sSQL &= "ORDER BY T1.INPOS,T1.MK" & vbCrLf
            End If
        End If

        ' Only the text is returned; the caller executes it and reads the eighteen columns by
        ' their aliases.
        Return sSQL
    End Function

End Module
