' Computes the value of stock on hand as of a date for the current user by filling two report
' tables and summing them. All rows are scoped by the escaped user name in the UID column, and
' both tables are emptied for that UID first. A first pass gathers serial-number movements up to
' the date from many document tables into LPERSEDIAANAKHIRTemp, then copies into LPERSEDIAANAKHIR
' only serials whose latest movement is incoming. A second pass adds one summed row per item,
' warehouse and tracking type for non-serial goods, priced at average incoming cost. The SERVICE
' editions add extra service document branches to both passes.
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports BELREVEX
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmLapGLLabaRugi
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' sTGL is put inside quotes and compared with DATE(...) in every branch, so it has to be in a
    ''' form MySQL can compare with a date. It returns the stock value, or 0 when either pass
    ''' throws.
    ''' </summary>
    Private Function HitungPersediaanAwal(ByVal sTGL As String) As Double
        ' The user name is escaped because it is placed inside quoted SQL literals. Every insert,
        ' delete and the final sum filter on this UID, so users sharing the report tables do not
        ' see each other's rows.
        Dim sUID As String = MySqlHelper.EscapeString(ModulGlobal.sUserName)
        sTGL = MySqlHelper.EscapeString(sTGL)
        ' Both tables are cleared before anything is built. Without this, rows left by an earlier
        ' run for the same user would be added to the final sum.
        ExecuteSQL("DELETE FROM LPERSEDIAANAKHIR WHERE UID='" & sUID & "'")
        ExecuteSQL("DELETE FROM LPERSEDIAANAKHIRTemp WHERE UID='" & sUID & "'")

        Try
            Dim sSORT1 As String = "''"
            Dim sSORT2 As String = "''"
            ' Purchase price plus the item's markup from MBARANG. JMARKUP 0 means a percentage and
            ' any other value means a flat amount. With HARGA 1,000,000: MARKUP 5 as a percentage
            ' gives 1,000,000 + 50,000 = 1,050,000, and a flat MARKUP of 50,000 also gives
            ' 1,050,000.
            Dim sHarga As String = "CASE WHEN MBARANG.JMARKUP=0 THEN T1.HARGA+(T1.HARGA*(MBARANG.MARKUP/100)) ELSE T1.HARGA+MBARANG.MARKUP END"
            Dim sSQL As String = ""
            ' Each serial is one unit, so QTY is fixed at 1, TRACKING at 1 and JUMLAH at 0. RELASI
            ' receives the partner's name (NRELASI), not its code.
            sSQL = "INSERT INTO LPERSEDIAANAKHIRTemp(UID,MK,KLP,KODE,NAMA,STD_BELI,STD_JUAL,QTY,SATUAN,TRACKING,JUMLAH,GD,INPOS,SN,BUKTI,RELASI,HARGA_BELI,SORT1,SORT2,TGL) " & vbCrLf
            sSQL = sSQL & "SELECT '" & sUID & "',T1.MK,T1.KLP,T1.KODE,MBARANG.NAMA,0 AS STD_BELI,0 AS STD_JUAL,1 AS QTY,MBARANG.SATUAN,1 AS TRACKING,0 AS JUMLAH,T1.GD,T1.INPOS AS INPOS,T1.SN,T1.BUKTI,T1.NRELASI AS RELASI," & sHarga & " AS HARGA_BELI," & sSORT1 & " AS SORT1," & sSORT2 & " AS SORT2,T1.TGL FROM(" & vbCrLf

            ' Each branch of the union yields one row per serial and document line, with MK 'M'
            ' for a serial coming in and 'K' for one going out. INPOS is the position used later
            ' to find each serial's latest movement. JFORM and NFORM only label the source
            ' document, and each branch applies the date cut-off on its own.
            sSQL = sSQL & "select c.SN,'M' AS MK,c.INPOS,'1' AS JFORM,'Persediaan Barang' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TPERSEDIAANAWALA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TPERSEDIAANAWALB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TPERSEDIAANAWALC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select c.SN,'M' AS MK,c.INPOS,'2' AS JFORM,'Pembelian' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TBELIA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TBELIB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TBELIC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            ' A transfer yields this 'M' row at the destination and a matching 'K' row at the
            ' source, both with the same c.INPOS. Because they tie at that INPOS, the later
            ' latest-movement step keeps the 'M' row, so the serial ends up at KE_GD.
            sSQL = sSQL & "select c.SN,'M' AS MK,c.INPOS,'3' AS JFORM,'Transfer Gudang' AS NFORM,c.NO_NOTA AS BUKTI,A.REF,A.TGL AS TGL,'' AS RELASI,'' AS NRELASI,A.KE_GD,A.KE_GD AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TTRANSFERGUDANGA A inner join TTRANSFERGUDANGB B on A.NO_NOTA=B.NO_NOTA inner join TTRANSFERGUDANGC c on B.NO_NOTA=c.NO_NOTA and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select c.SN,'M' AS MK,c.INPOS,'4' AS JFORM,'Retur Penjualan' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,c.HPP_SN AS HARGA,A.KET,C.KLP,C.KODE  from TRETURJUALA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TRETURJUALB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TRETURJUALC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            ' In a purchase IMEI swap, the new serial SN2 comes in under GD2, KLP2 and KODE2 at
            ' INPOS3. The old serial SN_LAMA leaves in the 'D' branch further down.
            sSQL = sSQL & "select SN2 AS SN,'M' AS MK,INPOS3 AS INPOS,'5' as JFORM,'Tukar Imei Beli - Ganti' AS NFORM,NO_FAKTUR AS BUKTI,REF,TGL AS TGL,SUPP AS RELASI,SUPPLIER AS NRELASI,GD2 AS GD,'' AS GD2,HARGA2 AS HARGA,KET,KLP2,KODE2 FROM TTUKARSNBELI WHERE DATE(TGL) <= '" & sTGL & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            ' In a sales IMEI swap, the old serial SN_LAMA comes back in, and the replacement SN2
            ' goes out in the 'E' branch.
            sSQL = sSQL & "select SN_LAMA AS SN,'M' AS MK,INPOS2 AS INPOS,'6' as JFORM,'Tukar Imei Jual' AS NFORM,NO_FAKTUR AS BUKTI,REF,TGL AS TGL,PELANGGAN AS RELASI,NPELANGGAN AS NRELASI,GD,'' AS GD2,HARGA,KET,KLP,KODE FROM TTUKARSNJUAL WHERE DATE(TGL) <= '" & sTGL & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            ' A stock adjustment is split by the line's own MK value. 'MASUK' lines come in here,
            ' and 'KELUAR' lines go out in the 'F' branch.
            sSQL = sSQL & "select c.SN,'M' AS MK,c.INPOS,'7' AS JFORM,'Adjustment Stock Masuk' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,'' AS RELASI,'' AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TADJUSTMENTSTOCKC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where B.MK='MASUK' AND DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            ' Trade-in documents are split by TIPE_BARANG. 'M' lines come in with a supplier as
            ' partner, and 'K' lines go out with a customer as partner in the 'G' branch.
            sSQL = sSQL & "select c.SN,'M' AS MK,c.INPOS,'8' AS JFORM,'Tukar Tambah Masuk' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TTUKARTAMBAHA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TTUKARTAMBAHB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TTUKARTAMBAHC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where B.TIPE_BARANG='M' AND DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select c.SN,'K' AS MK,c.INPOS,'A' AS JFORM,'Retur Pembelian' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TRETURBELIA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TRETURBELIB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TRETURBELIC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select c.SN,'K' AS MK,c.INPOS,'B' AS JFORM,'Transfer Gudang' AS NFORM,c.NO_NOTA AS BUKTI,A.REF,A.TGL AS TGL,'' AS RELASI,'' AS NRELASI,A.DR_GD,A.KE_GD AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TTRANSFERGUDANGA A inner join TTRANSFERGUDANGB B on A.NO_NOTA=B.NO_NOTA inner join TTRANSFERGUDANGC c on B.NO_NOTA=c.NO_NOTA and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select c.SN,'K' AS MK,c.INPOS,'C' AS JFORM,'Penjualan' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TJUALA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TJUALB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TJUALC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select SN_LAMA AS SN,'K' AS MK,INPOS2 AS INPOS,'D' as JFORM,'Tukar Imei Beli' AS NFORM,NO_FAKTUR AS BUKTI,REF,TGL AS TGL,SUPP AS RELASI,SUPPLIER AS NRELASI,GD,'' AS GD2,HARGA,KET,KLP,KODE FROM TTUKARSNBELI WHERE DATE(TGL) <= '" & sTGL & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select SN2 AS SN,'K' AS MK,INPOS3 AS INPOS,'E' as JFORM,'Tukar Imei Jual - Ganti' AS NFORM,NO_FAKTUR AS BUKTI,REF,TGL AS TGL,PELANGGAN AS RELASI,NPELANGGAN AS NRELASI,GD2 AS GD,'' AS GD2,HARGA2 AS HARGA,KET,KLP2,KODE2 FROM TTUKARSNJUAL WHERE DATE(TGL) <= '" & sTGL & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select c.SN,'K' AS MK,c.INPOS,'F' AS JFORM,'Adjustment Stock Keluar' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,'' AS RELASI,'' AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TADJUSTMENTSTOCKC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where B.MK='KELUAR' AND DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select c.SN,'K' AS MK,c.INPOS,'G' AS JFORM,'Tukar Tambah Keluar' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TTUKARTAMBAHA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TTUKARTAMBAHB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TTUKARTAMBAHC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where B.TIPE_BARANG='K' AND DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            ' Received returns come in two branches split on GANTI_BARANG. When it is empty, the
            ' serial keeps its item code. When it is filled, the next branch records it under
            ' GANTI_KLP and GANTI_KODE instead.
            sSQL = sSQL & "select c.SN,'M' AS MK,c.INPOS,'I' AS JFORM,'Terima Retur' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TTERIMARETURA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TTERIMARETURB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TTERIMARETURC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & sTGL & "' AND C.GANTI_BARANG='' " & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select c.SN,'M' AS MK,c.INPOS,'I' AS JFORM,'Terima Retur' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.GANTI_KLP AS KLP,C.GANTI_KODE AS KODE from TTERIMARETURA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TTERIMARETURB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TTERIMARETURC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & sTGL & "' AND C.GANTI_BARANG<>'' " & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            ' Replaced returns follow the same split as received returns but go out. A filled
            ' GANTI_BARANG files the serial under the replacement item code.
            sSQL = sSQL & "select c.SN,'K' AS MK,c.INPOS,'J' AS JFORM,'Ganti Retur' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TGANTIRETURA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TGANTIRETURB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TGANTIRETURC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & sTGL & "' AND C.GANTI_BARANG='' " & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select c.SN,'K' AS MK,c.INPOS,'J' AS JFORM,'Ganti Retur' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.GANTI_KLP AS KLP,C.GANTI_KODE AS KODE from TGANTIRETURA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TGANTIRETURB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TGANTIRETURC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & sTGL & "' AND C.GANTI_BARANG<>'' " & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select c.SN,'K' AS MK,c.INPOS,'A2' AS JFORM,'Retur Service Supplier' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TRETURBELI2A A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TRETURBELI2B B on A.NO_FAKTUR=B.NO_FAKTUR inner join TRETURBELI2C c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select c.SN,'M' AS MK,c.INPOS,'4A' AS JFORM,'Retur Service Pelanggan' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,c.HPP_SN AS HARGA,A.KET,C.KLP,C.KODE  from TRETURJUAL2A A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TRETURJUAL2B B on A.NO_FAKTUR=B.NO_FAKTUR inner join TRETURJUAL2C c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf

            sSQL = sSQL & "union all" & vbCrLf
            ' The returned serial SN_RETUR goes out only when it differs from SN. If they are
            ' equal, only the incoming 'K2' row below exists for that document.
            sSQL = sSQL & "select b.SN_RETUR AS SN,'K' AS MK,b.INPOS_RETUR AS INPOS,'K1' AS JFORM,'Terima Service Supplier (Imei Retur)' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,b.GD_RETUR AS GD,'' AS GD2,B.HARGA_RETUR AS HARGA,A.KET,b.KLP_RETUR AS KLP,b.KODE_RETUR AS KODE from TTERIMARETUR2A A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TTERIMARETUR2B B on A.NO_FAKTUR=B.NO_FAKTUR where DATE(A.TGL) <= '" & sTGL & "' and b.SN_RETUR<>b.SN" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select b.SN,'M' AS MK,b.INPOS,'K2' AS JFORM,'Terima Service Supplier (Imei Ganti)' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,b.KLP,b.KODE from TTERIMARETUR2A A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TTERIMARETUR2B B on A.NO_FAKTUR=B.NO_FAKTUR where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf

            sSQL = sSQL & "union all" & vbCrLf
            ' Money settlements with a supplier mark the serial as gone, with NILAI_RETUR as its
            ' price.
            sSQL = sSQL & "select b.SN,'K' AS MK,b.INPOS,'M1' AS JFORM,'Terima Uang Service' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,b.GD,'' AS GD2,B.NILAI_RETUR AS HARGA,A.KET,b.KLP,b.KODE from TTERIMAUANGA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TTERIMAUANGB B on A.NO_FAKTUR=B.NO_FAKTUR where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select b.SN,'K' AS MK,b.INPOS,'N1' AS JFORM,'Potong Nota Supplier' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,b.GD,'' AS GD2,B.NILAI_RETUR AS HARGA,A.KET,b.KLP,b.KODE from TPOTONGNOTA1A A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TPOTONGNOTA1B B on A.NO_FAKTUR=B.NO_FAKTUR where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf


            sSQL = sSQL & "union all" & vbCrLf
            ' Here MK is taken from the stored MK_RETUR instead of a fixed value. Rows come only
            ' from direct replacements (GANTI_LANGSUNG 'Y') where the returned serial differs from
            ' the new one. Rows whose MK_RETUR is neither 'M' nor 'K' are dropped by the outer
            ' filter.
            sSQL = sSQL & "select b.SN_RETUR AS SN,b.MK_RETUR AS MK,b.INPOS_RETUR AS INPOS,'L1' AS JFORM,'Ganti Service Pelanggan (Imei Retur)' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,b.GD_RETUR AS GD,'' AS GD2,B.HPP_RETUR AS HARGA,A.KET,b.KLP_RETUR AS KLP,b.KODE_RETUR AS KODE from TGANTIRETUR2A A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TGANTIRETUR2B B on A.NO_FAKTUR=B.NO_FAKTUR where DATE(A.TGL) <= '" & sTGL & "' AND B.GANTI_LANGSUNG='Y' and b.SN_RETUR<>b.SN" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select b.SN,'K' AS MK,b.INPOS,'L2' AS JFORM,'Ganti Service Pelanggan (Imei Ganti)' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,b.KLP,b.KODE from TGANTIRETUR2A A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TGANTIRETUR2B B on A.NO_FAKTUR=B.NO_FAKTUR where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf

            sSQL = sSQL & "union all" & vbCrLf
            ' MK is read from MK_RETUR, as in the customer replacement branch above.
            sSQL = sSQL & "select b.SN,b.MK_RETUR AS MK,b.INPOS,'M2' AS JFORM,'Ganti Uang Service' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,b.GD,'' AS GD2,B.NILAI_RETUR AS HARGA,A.KET,b.KLP,b.KODE from TGANTIUANGA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TGANTIUANGB B on A.NO_FAKTUR=B.NO_FAKTUR where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select b.SN,b.MK_RETUR AS MK,b.INPOS,'N2' AS JFORM,'Potong Nota Pelanggan' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,b.GD,'' AS GD2,B.NILAI_RETUR AS HARGA,A.KET,b.KLP,b.KODE from TPOTONGNOTA2A A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TPOTONGNOTA2B B on A.NO_FAKTUR=B.NO_FAKTUR where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            ' Only the SERVICE and SERVICESQL editions add the service document branches. Other
            ' editions never read those tables.
            Select Case BELREVEX.CELLULAR.sVersi
                Case BELREVEX.CELLULAR.eVersi.SERVICE, BELREVEX.CELLULAR.eVersi.SERVICESQL
                    sSQL = sSQL & "union all" & vbCrLf
                    sSQL = sSQL & "select A.SN,'M' AS MK,A.INPOS,'S4' AS JFORM,'Potong Nota Service Pelanggan' AS NFORM,A.NO_FAKTUR AS BUKTI,'' AS REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,A.GD,'' AS GD2,NILAI_SR AS HARGA,A.KET1 AS KET,A.KLP,A.KODE from TPOTONGNOTASERVICE A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE WHERE A.STOCK='Y' AND DATE(A.TGL) <= '" & sTGL & "'"
                    sSQL = sSQL & "union all" & vbCrLf
                    sSQL = sSQL & "select A.SN,'K' AS MK,A.INPOS,'S4B' AS JFORM,'Potong Nota Service Supplier' AS NFORM,A.NO_FAKTUR AS BUKTI,'' AS REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,A.GD,'' AS GD2,NILAI_PR AS HARGA,A.KET1 AS KET,A.KLP,A.KODE from TPOTONGNOTASERVICE2 A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE WHERE A.STOCK='Y' AND DATE(A.TGL) <= '" & sTGL & "'"

                    sSQL = sSQL & "union all" & vbCrLf
                    ' A swapped-in service serial counts as incoming only while KIRIM is 'N' or
                    ' null. Its outgoing counterpart 'S5B' below has no such condition.
                    sSQL = sSQL & "select SN AS SN,'M' AS MK,INPOS AS INPOS,'S5' as JFORM,'Swap Stock Service' AS NFORM,NO_FAKTUR AS BUKTI,'' AS REF,TGL AS TGL,TERIMA AS RELASI,(SELECT NAMA FROM MPELANGGAN WHERE KODE=TERIMA) AS NRELASI,GD,'' AS GD2,HPP_PLUS AS HARGA,KET1 AS KET,KLP,KODE FROM TSWAPSTOCKSERVICE WHERE IFNULL(KIRIM,'N')='N' AND DATE(TGL) <= '" & sTGL & "'" & vbCrLf
                    sSQL = sSQL & "union all" & vbCrLf
                    sSQL = sSQL & "select SN2 AS SN,'K' AS MK,INPOS3 AS INPOS,'S5B' as JFORM,'Swap Stock Service - Tukar' AS NFORM,NO_FAKTUR AS BUKTI,'' AS REF,TGL AS TGL,TERIMA AS RELASI,(SELECT NAMA FROM MPELANGGAN WHERE KODE=TERIMA) AS NRELASI,GD2 AS GD,'' AS GD2,HPP_MIN AS HARGA,KET1 AS KET,KLP2,KODE2 FROM TSWAPSTOCKSERVICE WHERE DATE(TGL) <= '" & sTGL & "'" & vbCrLf

                    sSQL = sSQL & "union all" & vbCrLf
                    ' Returned service items count only when MILIK_SENDIRI is 'Y'. With no SN2,
                    ' the original serial comes back in. With an SN2, the next branch sends the
                    ' original out and 'S6B' brings SN2 in at NILAI_HPP. HARGA 0 here gives
                    ' HARGA_BELI 0 under a percentage markup, but equal to MARKUP under a flat
                    ' one.
                    sSQL = sSQL & "select B.SN AS SN,'M' AS MK,B.INPOS,'S6' AS JFORM,'Service Kembali' AS NFORM,B.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,0 AS HARGA,A.KET,B.KLP,B.KODE from TKEMBALISERVICEA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TKEMBALISERVICEB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MILIK_SENDIRI='Y' AND IFNULL(B.SN2,'')='' AND DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
                    sSQL = sSQL & "union all" & vbCrLf
                    sSQL = sSQL & "select B.SN AS SN,'K' AS MK,B.INPOS,'S6' AS JFORM,'Service Kembali' AS NFORM,B.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,0 AS HARGA,A.KET,B.KLP,B.KODE from TKEMBALISERVICEA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TKEMBALISERVICEB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MILIK_SENDIRI='Y' AND IFNULL(B.SN2,'')<>'' AND DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
                    sSQL = sSQL & "union all" & vbCrLf
                    sSQL = sSQL & "select B.SN2 AS SN,'M' AS MK,B.INPOS2 AS INPOS,'S6B' AS JFORM,'Service Kembali - SWAP' AS NFORM,B.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,NILAI_HPP AS HARGA,A.KET,B.KLP,B.KODE from TKEMBALISERVICEA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TKEMBALISERVICEB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MILIK_SENDIRI='Y' AND B.SN2<>'' AND DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            End Select

            ' The inner join to MBARANG drops movements whose KLP and KODE have no item record.
            ' The MK filter drops rows whose MK_RETUR holds anything other than 'M' or 'K'.
            sSQL = sSQL & ") T1 INNER JOIN MBARANG ON T1.KLP=MBARANG.KLP AND T1.KODE=MBARANG.KODE WHERE T1.MK IN ('M','K') " & vbCrLf

            ExecuteSQL(sSQL)

            ' The statement is built in the shared BELREVEX.CELLULAR.sSQL field, so whatever that
            ' field held before is replaced.
            BELREVEX.CELLULAR.sSQL = "INSERT INTO LPERSEDIAANAKHIR(UID,MK,KLP,KODE,NAMA,STD_BELI,STD_JUAL,QTY,SATUAN,TRACKING,JUMLAH,GD,INPOS,SN,BUKTI,RELASI,HARGA_BELI,SORT1,SORT2,TGL) " & vbCrLf
            ' For each serial, the subquery finds the highest INPOS among this user's rows, and
            ' only rows at that INPOS with MK 'M' are copied. A serial whose last movement was
            ' outgoing is left out. If two 'M' rows tie at the highest INPOS, both are copied.
            BELREVEX.CELLULAR.sSQL = BELREVEX.CELLULAR.sSQL & "SELECT '" & sUID & "',A.MK,A.KLP,A.KODE,A.NAMA,A.STD_BELI,A.STD_JUAL,A.QTY,A.SATUAN,A.TRACKING,A.JUMLAH,A.GD,A.INPOS,A.SN,A.BUKTI,A.RELASI,A.HARGA_BELI,A.SORT1,A.SORT2,A.TGL FROM LPERSEDIAANAKHIRTemp AS A INNER JOIN (SELECT SN,MAX(INPOS) AS INPOS FROM LPERSEDIAANAKHIRTemp WHERE UID='" & sUID & "' GROUP BY SN) AS B ON A.SN=B.SN AND A.INPOS=B.INPOS WHERE A.MK='M' AND A.UID='" & sUID & "'"
            ExecuteSQL(BELREVEX.CELLULAR.sSQL)

        Catch ex As Exception
            ' Any failure shows the message and returns 0, which looks the same as having no
            ' stock. Rows this step inserted are cleared again, but a failure in the second step
            ' leaves the serial rows from the first step behind.
            MsgBox(ex.Message)
            ExecuteSQL("DELETE FROM LPERSEDIAANAKHIR WHERE UID='" & sUID & "'")
            ExecuteSQL("DELETE FROM LPERSEDIAANAKHIRTemp WHERE UID='" & sUID & "'")
            Return 0
        End Try

        Try
            Dim sSORT1 As String = "''"
            Dim sSORT2 As String = "''"
            ' Average incoming unit cost is JUMLAH / QTY_HPP plus markup. Example: 10 units in at
            ' 5,000 and 5 at 6,000 give JUMLAH 80,000 and QTY_HPP 15, so 5,333.33, and 5,866.67
            ' after a 10 percent markup. Selling 4 leaves QTY 11, worth 64,533.33. Outgoing rows
            ' carry 0 for both fields, so sales never change the average. A zero QTY_HPP gives
            ' price 0 instead of dividing by zero.
            Dim sHarga As String = "CASE WHEN T1.QTY_HPP=0 THEN 0 WHEN MBARANG.JMARKUP=0 THEN (T1.JUMLAH/T1.QTY_HPP)+((T1.JUMLAH/T1.QTY_HPP)*(MBARANG.MARKUP/100)) ELSE (T1.JUMLAH/T1.QTY_HPP)+MBARANG.MARKUP END"
            Dim sSQL As String = ""
            sSQL = "INSERT INTO LPERSEDIAANAKHIR(UID,MK,KLP,KODE,NAMA,STD_BELI,STD_JUAL,QTY,SATUAN,TRACKING,JUMLAH,GD,INPOS,SN,BUKTI,RELASI,HARGA_BELI,SORT1,SORT2) " & vbCrLf
            ' Tracking '4' goods are counted by amount, not units, so their price is fixed at 1
            ' and QTY alone is the value. The '-' placeholders keep these rows apart from serial
            ' rows. TGL is not filled for them.
            sSQL = sSQL & "SELECT '" & sUID & "','M' AS MK,T1.KLP,T1.KODE,T1.NAMA,MBARANG.HBELI AS STD_BELI,MBARANG.HJUAL AS STD_JUAL,T1.QTY,MBARANG.SATUAN,T1.TRACKING,T1.JUMLAH,T1.GD,'-' AS INPOS,'-' AS SN,'-' AS BUKTI,'-' AS RELASI,CASE WHEN T1.TRACKING='4' THEN 1 ELSE " & sHarga & " END AS HARGA_BELI," & sSORT1 & " AS SORT1," & sSORT2 & " AS SORT2 FROM(" & vbCrLf

            ' Groups are keyed by item, name, warehouse and tracking. An item recorded under two
            ' different NAMA values therefore becomes two rows, each with its own average cost.
            sSQL = sSQL & "SELECT T2.KLP,T2.KODE,NAMA,SUM(T2.QTY) AS QTY,T2.GD,T2.TRACKING,SUM(QTY_HPP) AS QTY_HPP,SUM(T2.JUMLAH) AS JUMLAH FROM(" & vbCrLf

            ' Incoming lines add units, or TOTAL for tracking '4', along with their cost. For
            ' tracking '4', QTY_HPP is 0, so those lines never feed the average.
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'BELI' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE B.QTY END AS QTY_HPP,B.HARGA*B.QTY AS JUMLAH FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4') " & vbCrLf
            sSQL = sSQL & "" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'BELI' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE B.QTY END AS QTY_HPP,B.HARGA*B.QTY AS JUMLAH FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            sSQL = sSQL & "" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Sales returns add their cost as the line TOTAL, not HARGA*QTY.
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'RJUAL' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE B.QTY END AS QTY_HPP,B.TOTAL AS JUMLAH FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            sSQL = sSQL & "" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' A transfer counts only once it has a receiving user. It adds units and cost at
            ' KE_GD, while the matching 'MINUS' branch removes units from DR_GD without removing
            ' cost. Lines are summed per date inside the branch so the later date filter still
            ' applies.
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'PLUS' AS MK,A.KE_GD,CASE WHEN B.TRACKING='4' THEN SUM(B.TOTAL) ELSE SUM(B.QTY) END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE SUM(B.QTY) END AS QTY_HPP,SUM(B.TOTAL) AS JUMLAH FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE IFNULL(A.USER_TERIMA,'')<>'' AND B.TRACKING IN ('2','4')" & vbCrLf
            sSQL = sSQL & "GROUP BY A.TGL,A.CABANG,A.KE_GD,B.KLP,B.KODE,B.NAMA" & vbCrLf
            sSQL = sSQL & "" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'PLUS' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE B.QTY END AS QTY_HPP,B.HARGA*B.QTY AS JUMLAH FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MK='MASUK' AND B.TRACKING IN ('2','4')" & vbCrLf
            sSQL = sSQL & "" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Sales reduce stock. For tracking '4', the amount removed is (HPP*QTY) less the
            ' discount: HPP 10,000, QTY 3 and NILAI_DISC 1,000 give a QTY of -29,000.
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'JUAL' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN ((B.HPP*B.QTY)-B.NILAI_DISC)*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            sSQL = sSQL & "" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'RBELI' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TRETURBELIA A INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            sSQL = sSQL & "" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'MINUS' AS MK,A.DR_GD,CASE WHEN B.TRACKING='4' THEN SUM(B.TOTAL)*-1 ELSE SUM(B.QTY)*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE IFNULL(A.USER_TERIMA,'')<>'' AND B.TRACKING IN ('2','4')" & vbCrLf
            sSQL = sSQL & "GROUP BY A.TGL,A.CABANG,A.DR_GD,B.KLP,B.KODE,B.NAMA" & vbCrLf
            sSQL = sSQL & "" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'MINUS' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MK='KELUAR' AND B.TRACKING IN ('2','4')" & vbCrLf
            sSQL = sSQL & "" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'TERIMA' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE B.QTY END AS QTY_HPP,B.HARGA*B.QTY AS JUMLAH FROM TTERIMARETURA A INNER JOIN TTERIMARETURB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            sSQL = sSQL & "" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'GANTI' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TGANTIRETURA A INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            sSQL = sSQL & "" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Paid POS sales are always treated as tracking '2' with branch '00', whatever the
            ' item's own tracking type.
            sSQL = sSQL & "SELECT '00' AS CABANG,A.TGL,'POS' AS MK,B.GD,B.QTY*-1 AS QTY,B.KLP,B.KODE,B.NAMA,'2' AS TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TPOSA A INNER JOIN TPOSB B ON A.INV=B.INV WHERE A.STATUS='BAYAR' " & vbCrLf
            Select Case BELREVEX.CELLULAR.sVersi
                Case BELREVEX.CELLULAR.eVersi.SERVICE, BELREVEX.CELLULAR.eVersi.SERVICESQL
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    ' Returns of service items reduce stock in the service editions.
                    sSQL = sSQL & "SELECT A.CABANG,A.TGL,'MINUS' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TPENGEMBALIANSERVICEA A INNER JOIN TPENGEMBALIANSERVICEC B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            End Select
            sSQL = sSQL & "" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'RBELI' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TRETURBELI2A A INNER JOIN TRETURBELI2B B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            sSQL = sSQL & "" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'RJUAL' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE B.QTY END AS QTY_HPP,B.TOTAL AS JUMLAH FROM TRETURJUAL2A A INNER JOIN TRETURJUAL2B B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            sSQL = sSQL & "" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' This adds quantity with zero QTY_HPP and JUMLAH, so it raises the stock count
            ' without changing the average cost. The 'TERIMA' label on the next branch goes with a
            ' negative quantity. These MK labels are never read, because only the sign of QTY
            ' matters.
            sSQL = sSQL & "SELECT '' AS CABANG,A.TGL,'TERIMA' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TTERIMARETUR2A A INNER JOIN TTERIMARETUR2C B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            sSQL = sSQL & "" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT '' AS CABANG,A.TGL,'TERIMA' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TGANTIRETUR2A A INNER JOIN TGANTIRETUR2C B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            sSQL = sSQL & "" & vbCrLf

            ' The date cut-off is applied once to the whole union instead of in each branch.
            sSQL = sSQL & ") T2 WHERE DATE(T2.TGL)<='" & sTGL & "' " & vbCrLf
            sSQL = sSQL & "GROUP BY T2.KLP,T2.KODE,T2.NAMA,T2.GD,T2.TRACKING" & vbCrLf
            sSQL = sSQL & ") T1" & vbCrLf
            ' Items missing from MBARANG are dropped. STD_BELI and STD_JUAL come from that
            ' record's HBELI and HJUAL.
            sSQL = sSQL & "INNER JOIN MBARANG ON T1.KLP=MBARANG.KLP AND T1.KODE=MBARANG.KODE" & vbCrLf

            ExecuteSQL(sSQL)

        Catch ex As Exception
            ' No rows are deleted here. Leftovers from a failed run are removed by the clearing at
            ' the start of the next call.
            MsgBox(ex.Message)
            Return 0
        End Try

        ' The result sums QTY times HARGA_BELI over this user's rows. A serial adds its
        ' HARGA_BELI, since its QTY is 1. A tracking '4' row adds its QTY, since its price is 1.
        ' Rows with negative quantity are kept and lower the total, and IFNULL turns an empty
        ' table into 0.
        Return GetFieldValue("LPERSEDIAANAKHIR", "QTY<>0 AND UID='" & sUID & "'", "IFNULL(SUM(QTY*HARGA_BELI),0)", "")
    End Function
End Class
