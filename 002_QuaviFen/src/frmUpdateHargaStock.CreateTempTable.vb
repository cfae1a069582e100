' Builds a closing-stock list of serial-numbered items as of the date in dtTgl for the current
' user, in two SQL passes. CreateTempTable first gathers the incoming ('M') and outgoing ('K')
' serial movements up to that date from the transaction tables into one UNION ALL. It prices each
' movement with the item's markup, narrows the rows by part number, item code or item group, and
' inserts them into LPERSEDIAANAKHIRTemp tagged with the user name. A second insert keeps, per
' serial number, only the row with the highest INPOS, and only if that row is incoming, then
' applies warehouse, login-warehouse and supplier filters before writing LPERSEDIAANAKHIR. The
' second pass reads the rows stored under the same UID and is skipped when the first pass fails.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraCharts
Imports DevExpress.XtraReports
Imports BELREVEX
Imports BELREVEX.CELLULAR
Imports MySql.Data
Imports MySql.Data.MySqlClient

Partial Public Class frmUpdateHargaStock
    Inherits XtraForm

    ''' <summary>
    ''' Takes no arguments and returns nothing. All input comes from the form's controls (dtTgl, the
    ''' CheckEdit boxes, and the part number, item, group, warehouse and supplier boxes) and from
    ''' ModulGlobal.sUserName. Errors in either pass are shown in a message box instead of being
    ''' thrown.
    ''' </summary>
    Private Sub CreateTempTable()
        Try
            ' The chosen expression is spliced into the outer SELECT as SORT1, so it may refer to
            ' MBARANG and T1. Because of the ElseIf chain, the first checked box among
            ' CheckEdit0..3 wins. With none checked, the SQL literal '' is used and every row gets
            ' an empty SORT1.
            Dim sGroup1 As String = "''"
            If CheckEdit0.Checked = True Then
                sGroup1 = "MBARANG.NAMA"
            ElseIf CheckEdit1.Checked = True Then
                sGroup1 = "MBARANG.PN"
            ElseIf CheckEdit2.Checked = True Then
                sGroup1 = "(SELECT NAMA FROM MKLPBARANG WHERE KODE=T1.KLP)"
            ElseIf CheckEdit3.Checked = True Then
                sGroup1 = "CONCAT(T1.GD,' - ',IFNULL((SELECT NAMA FROM MGUDANG WHERE KODE=T1.GD),''))"
            End If

            ' Same choice for SORT2 from CheckEdit4..7, with the same first-checked-wins order and
            ' '' fallback. The second pass writes '' as SORT2, so this value reaches only the temp
            ' table.
            Dim sGroup2 As String = "''"
            If CheckEdit4.Checked = True Then
                sGroup2 = "MBARANG.NAMA"
            ElseIf CheckEdit5.Checked = True Then
                sGroup2 = "MBARANG.PN"
            ElseIf CheckEdit6.Checked = True Then
                sGroup2 = "(SELECT NAMA FROM MKLPBARANG WHERE KODE=T1.KLP)"
            ElseIf CheckEdit7.Checked = True Then
                sGroup2 = "CONCAT(T1.GD,' - ',IFNULL((SELECT NAMA FROM MGUDANG WHERE KODE=T1.GD),''))"
            End If

            ' Cost price with the item's markup. When JMARKUP is 0, MARKUP is a percentage;
            ' otherwise it is an amount added as is. For HARGA 1000 and MARKUP 10, JMARKUP 0 gives
            ' 1000+1000*(10/100) = 1100, and any other JMARKUP gives 1010.
            Dim sHpp As String = "CASE WHEN MBARANG.JMARKUP=0 THEN T1.HARGA+(T1.HARGA*(MBARANG.MARKUP/100)) ELSE T1.HARGA+MBARANG.MARKUP END"
            Dim sSQL As String = ""

            ' Each row stands for one serial unit, so QTY and TRACKING are fixed at 1 and the
            ' other amounts at 0. RELASI is filled from T1.NRELASI, so the temp table stores the
            ' partner's name rather than its code, and the supplier filter in the second pass
            ' depends on that.
            sSQL = "INSERT INTO LPERSEDIAANAKHIRTemp(" & _
            "UID,MK,KLP,KODE,NAMA,STD_BELI,STD_JUAL,QTY,SATUAN,TRACKING,JUMLAH,GD,INPOS,SN,BUKTI,RELASI,HARGA_BELI,SORT1,SORT2,TGL) " & vbCrLf & _
            "SELECT '" & MySqlHelper.EscapeString(ModulGlobal.sUserName) & "',T1.MK,T1.KLP,T1.KODE,MBARANG.NAMA,0 AS STD_BELI,0 AS STD_JUAL,1 AS QTY,MBARANG.SATUAN," & _
            "1 AS TRACKING,0 AS JUMLAH,T1.GD,T1.INPOS AS INPOS,T1.SN,T1.BUKTI,T1.NRELASI AS RELASI," & sHpp & " AS HARGA_BELI," & sGroup1 & " AS SORT1," & sGroup2 & " AS SORT2,T1.TGL" & _
            " FROM(" & vbCrLf
            ' Every branch of the UNION ALL must return the same 16 columns in the same order: SN,
            ' MK, INPOS, JFORM, NFORM, BUKTI, REF, TGL, RELASI, NRELASI, GD, GD2, HARGA, KET, KLP,
            ' KODE. Column names come from this first branch, which is why later branches can
            ' return KLP2 or KODE2 unaliased and still be read as T1.KLP and T1.KODE. DATE() drops
            ' the time part, so every movement on the chosen day itself is included.
            sSQL = sSQL & "select c.SN,'M' AS MK,c.INPOS,'1' AS JFORM,'Persediaan Barang' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL" & _
            ",A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TPERSEDIAANAWALA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE " & _
            "inner join TPERSEDIAANAWALB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TPERSEDIAANAWALC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG " & _
            "where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select c.SN,'M' AS MK,c.INPOS,'2' AS JFORM,'Pembelian' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL" & _
            ",A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TBELIA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE " & _
            "inner join TBELIB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TBELIC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG " & _
            "where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            ' The incoming side of a warehouse transfer, where the unit appears at the destination
            ' KE_GD. The outgoing branch 'B' below reads the same TTRANSFERGUDANGC row, so both
            ' rows carry the same INPOS.
            sSQL = sSQL & "select c.SN,'M' AS MK,c.INPOS,'3' AS JFORM,'Transfer Gudang' AS NFORM,c.NO_NOTA AS BUKTI,A.REF,A.TGL AS TGL,'' AS RELASI" & _
            ",'' AS NRELASI,A.KE_GD,A.KE_GD AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TTRANSFERGUDANGA A inner join TTRANSFERGUDANGB B on A.NO_NOTA=B.NO_NOTA " & _
            "inner join TTRANSFERGUDANGC c on B.NO_NOTA=c.NO_NOTA and B.RECNUM=c.RECNUM_BARANG " & _
            "where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select c.SN,'M' AS MK,c.INPOS,'4' AS JFORM,'Retur Penjualan' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL" & _
            ",A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,c.HPP_SN AS HARGA,A.KET,C.KLP,C.KODE " & _
            " from TRETURJUALA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE " & _
            "inner join TRETURJUALB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TRETURJUALC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG " & _
            "where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            ' Serial swaps record two serials on one row. For a purchase swap, the replacement SN2
            ' (with INPOS3, GD2, HARGA2, KLP2, KODE2) enters here, and branch 'D' below sends
            ' SN_LAMA out. Sales swaps in TTUKARSNJUAL run the other way: branch '6' brings
            ' SN_LAMA back in and branch 'E' sends SN2 out.
            sSQL = sSQL & "select SN2 AS SN,'M' AS MK,INPOS3 AS INPOS,'5' as JFORM,'Tukar Imei Beli - Ganti' AS NFORM,NO_FAKTUR AS BUKTI" & _
            ",REF,TGL AS TGL,SUPP AS RELASI,SUPPLIER AS NRELASI,GD2 AS GD,'' AS GD2,HARGA2 AS HARGA,KET,KLP2,KODE2" & _
            " FROM TTUKARSNBELI " & _
            "WHERE DATE(TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select SN_LAMA AS SN,'M' AS MK,INPOS2 AS INPOS,'6' as JFORM,'Tukar Imei Jual' AS NFORM,NO_FAKTUR AS BUKTI" & _
            ",REF,TGL AS TGL,PELANGGAN AS RELASI,NPELANGGAN AS NRELASI,GD,'' AS GD2,HARGA,KET,KLP,KODE" & _
            " FROM TTUKARSNJUAL " & _
            "WHERE DATE(TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            ' Adjustments in and out share one set of tables. The B.MK value 'MASUK' selects
            ' incoming lines here, and 'KELUAR' selects outgoing ones in branch 'F'. Lines with
            ' any other B.MK value appear in neither branch.
            sSQL = sSQL & "select c.SN,'M' AS MK,c.INPOS,'7' AS JFORM,'Adjustment Stock Masuk' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL" & _
            ",'' AS RELASI,'' AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B on A.NO_FAKTUR=B.NO_FAKTUR " & _
            "inner join TADJUSTMENTSTOCKC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG " & _
            "where B.MK='MASUK' AND DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            ' Trade-ins keep both directions in one table. TIPE_BARANG 'M' marks units taken in,
            ' tied to the supplier. 'K' in branch 'G' marks units handed out, tied to the
            ' customer.
            sSQL = sSQL & "select c.SN,'M' AS MK,c.INPOS,'8' AS JFORM,'Tukar Tambah Masuk' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL" & _
            ",A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TTUKARTAMBAHA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE " & _
            "inner join TTUKARTAMBAHB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TTUKARTAMBAHC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG " & _
            "where B.TIPE_BARANG='M' AND DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select c.SN,'K' AS MK,c.INPOS,'A' AS JFORM,'Retur Pembelian' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL" & _
            ",A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TRETURBELIA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE " & _
            "inner join TRETURBELIB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TRETURBELIC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG " & _
            "where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            ' The quote that closes one string piece and the quote that opens the next join into
            ' the empty literal '' for NRELASI. GD here is the source warehouse DR_GD, so a
            ' transfer yields a 'K' row at the source and an 'M' row at the destination with equal
            ' INPOS.
            sSQL = sSQL & "select c.SN,'K' AS MK,c.INPOS,'B' AS JFORM,'Transfer Gudang' AS NFORM,c.NO_NOTA AS BUKTI,A.REF,A.TGL AS TGL,'' AS RELASI,'" & _
            "' AS NRELASI,A.DR_GD,A.KE_GD AS GD2,B.HARGA,A.KET" & _
            ",C.KLP,C.KODE from TTRANSFERGUDANGA A inner join TTRANSFERGUDANGB B on A.NO_NOTA=B.NO_NOTA " & _
            "inner join TTRANSFERGUDANGC c on B.NO_NOTA=c.NO_NOTA and B.RECNUM=c.RECNUM_BARANG " & _
            "where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select c.SN,'K' AS MK,c.INPOS,'C' AS JFORM,'Penjualan' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL" & _
            ",A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TJUALA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE " & _
            "inner join TJUALB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TJUALC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG " & _
            "where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select SN_LAMA AS SN,'K' AS MK,INPOS2 AS INPOS,'D' as JFORM,'Tukar Imei Beli' AS NFORM,NO_FAKTUR AS BUKTI" & _
            ",REF,TGL AS TGL,SUPP AS RELASI,SUPPLIER AS NRELASI,GD,'' AS GD2,HARGA,KET,KLP,KODE" & _
            " FROM TTUKARSNBELI " & _
            "WHERE DATE(TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select SN2 AS SN,'K' AS MK,INPOS3 AS INPOS,'E' as JFORM,'Tukar Imei Jual - Ganti' AS NFORM,NO_FAKTUR AS BUKTI" & _
            ",REF,TGL AS TGL,PELANGGAN AS RELASI,NPELANGGAN AS NRELASI,GD2 AS GD,'' AS GD2,HARGA2 AS HARGA,KET,KLP2,KODE2" & _
            " FROM TTUKARSNJUAL " & _
            "WHERE DATE(TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select c.SN,'K' AS MK,c.INPOS,'F' AS JFORM,'Adjustment Stock Keluar' AS NFORM,c.NO_FAKTUR AS BUKTI" & _
            ",A.REF,A.TGL AS TGL,'' AS RELASI,'' AS NRELASI" & _
            ",B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B on A.NO_FAKTUR=B.NO_FAKTUR " & _
            "inner join TADJUSTMENTSTOCKC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG " & _
            "where B.MK='KELUAR' AND DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select c.SN,'K' AS MK,c.INPOS,'G' AS JFORM,'Tukar Tambah Keluar' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL" & _
            ",A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TTUKARTAMBAHA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE " & _
            "inner join TTUKARTAMBAHB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TTUKARTAMBAHC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG " & _
            "where B.TIPE_BARANG='K' AND DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            ' Received returns are split on GANTI_BARANG. An empty value keeps the original item's
            ' KLP and KODE, while a non-empty one books the unit under GANTI_KLP and GANTI_KODE in
            ' the next branch. Both branches share JFORM 'I', and the 'J' pair below splits the
            ' same way.
            sSQL = sSQL & "select c.SN,'M' AS MK,c.INPOS,'I' AS JFORM,'Terima Retur' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL" & _
            ",A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TTERIMARETURA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE " & _
            "inner join TTERIMARETURB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TTERIMARETURC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG " & _
            "where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "' AND C.GANTI_BARANG='' " & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select c.SN,'M' AS MK,c.INPOS,'I' AS JFORM,'Terima Retur' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL" & _
            ",A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.GANTI_KLP AS KLP,C.GANTI_KODE AS KODE from TTERIMARETURA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE " & _
            "inner join TTERIMARETURB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TTERIMARETURC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG " & _
            "where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "' AND C.GANTI_BARANG<>'' " & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select c.SN,'K' AS MK,c.INPOS,'J' AS JFORM,'Ganti Retur' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL" & _
            ",A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TGANTIRETURA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE " & _
            "inner join TGANTIRETURB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TGANTIRETURC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG " & _
            "where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "' AND C.GANTI_BARANG='' " & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select c.SN,'K' AS MK,c.INPOS,'J' AS JFORM,'Ganti Retur' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL" & _
            ",A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.GANTI_KLP AS KLP,C.GANTI_KODE AS KODE from TGANTIRETURA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE " & _
            "inner join TGANTIRETURB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TGANTIRETURC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG " & _
            "where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "' AND C.GANTI_BARANG<>'' " & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select c.SN,'K' AS MK,c.INPOS,'A2' AS JFORM,'Retur Service Supplier' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL" & _
            ",A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TRETURBELI2A A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE " & _
            "inner join TRETURBELI2B B on A.NO_FAKTUR=B.NO_FAKTUR inner join TRETURBELI2C c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG " & _
            "where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            ' Like branch '4', customer service returns take the price from the serial line's
            ' HPP_SN rather than from B.HARGA.
            sSQL = sSQL & "select c.SN,'M' AS MK,c.INPOS,'4A' AS JFORM,'Retur Service Pelanggan' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL" & _
            ",A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,c.HPP_SN AS HARGA,A.KET,C.KLP,C.KODE " & _
            " from TRETURJUAL2A A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE " & _
            "inner join TRETURJUAL2B B on A.NO_FAKTUR=B.NO_FAKTUR inner join TRETURJUAL2C c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG " & _
            "where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            ' Supplier service receipts record a returned serial and its replacement on one line.
            ' The returned SN_RETUR is booked out only when it differs from SN. When the two are
            ' equal, only the 'K2' row below is produced, bringing that unit back in.
            sSQL = sSQL & "select b.SN_RETUR AS SN,'K' AS MK,b.INPOS_RETUR AS INPOS,'K1' AS JFORM,'Terima Service Supplier (Imei Retur)' AS NFORM,b.NO_FAKTUR AS BUKTI" & _
            ",A.REF,A.TGL AS TGL" & _
            ",A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,b.GD_RETUR AS GD,'' AS GD2,B.HARGA_RETUR AS HARGA,A.KET" & _
            ",b.KLP_RETUR AS KLP,b.KODE_RETUR AS KODE from TTERIMARETUR2A A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE " & _
            "inner join TTERIMARETUR2B B on A.NO_FAKTUR=B.NO_FAKTUR " & _
            "where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "' and b.SN_RETUR<>b.SN" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            ' The replacement serial from a supplier service receipt comes in with its own SN,
            ' INPOS, GD and price for every receipt line up to the date.
            sSQL = sSQL & "select b.SN,'M' AS MK,b.INPOS,'K2' AS JFORM,'Terima Service Supplier (Imei Ganti)' AS NFORM,b.NO_FAKTUR AS BUKTI" & _
            ",A.REF,A.TGL AS TGL" & _
            ",A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET" & _
            ",b.KLP,b.KODE from TTERIMARETUR2A A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE " & _
            "inner join TTERIMARETUR2B B on A.NO_FAKTUR=B.NO_FAKTUR " & _
            "where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            ' Money-based service settlements and note deductions ('M1', 'N1', 'M2', 'N2') take
            ' NILAI_RETUR as the price. The customer-side ones take their direction from MK_RETUR
            ' instead of a fixed 'M' or 'K'.
            sSQL = sSQL & "select b.SN,'K' AS MK,b.INPOS,'M1' AS JFORM,'Terima Uang Service' AS NFORM,b.NO_FAKTUR AS BUKTI" & _
            ",A.REF,A.TGL AS TGL" & _
            ",A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,b.GD,'' AS GD2,B.NILAI_RETUR AS HARGA,A.KET" & _
            ",b.KLP,b.KODE from TTERIMAUANGA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE " & _
            "inner join TTERIMAUANGB B on A.NO_FAKTUR=B.NO_FAKTUR " & _
            "where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select b.SN,'K' AS MK,b.INPOS,'N1' AS JFORM,'Potong Nota Supplier' AS NFORM,b.NO_FAKTUR AS BUKTI" & _
            ",A.REF,A.TGL AS TGL" & _
            ",A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,b.GD,'' AS GD2,B.NILAI_RETUR AS HARGA,A.KET" & _
            ",b.KLP,b.KODE from TPOTONGNOTA1A A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE " & _
            "inner join TPOTONGNOTA1B B on A.NO_FAKTUR=B.NO_FAKTUR " & _
            "where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            ' MK comes from MK_RETUR, so the direction follows the stored value, and rows whose
            ' value is neither 'M' nor 'K' are dropped by the outer WHERE. Only direct
            ' replacements (GANTI_LANGSUNG 'Y') with a different serial take part.
            sSQL = sSQL & "select b.SN_RETUR AS SN,b.MK_RETUR AS MK,b.INPOS_RETUR AS INPOS,'L1' AS JFORM,'Ganti Service Pelanggan (Imei Retur)' AS NFORM,b.NO_FAKTUR AS BUKTI" & _
            ",A.REF,A.TGL AS TGL" & _
            ",A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,b.GD_RETUR AS GD,'' AS GD2,B.HPP_RETUR AS HARGA,A.KET" & _
            ",b.KLP_RETUR AS KLP,b.KODE_RETUR AS KODE from TGANTIRETUR2A A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE " & _
            "inner join TGANTIRETUR2B B on A.NO_FAKTUR=B.NO_FAKTUR " & _
            "where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "' AND B.GANTI_LANGSUNG='Y' and b.SN_RETUR<>b.SN" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select b.SN,'K' AS MK,b.INPOS,'L2' AS JFORM,'Ganti Service Pelanggan (Imei Ganti)' AS NFORM,b.NO_FAKTUR AS BUKTI" & _
            ",A.REF,A.TGL AS TGL" & _
            ",A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET" & _
            ",b.KLP,b.KODE from TGANTIRETUR2A A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE " & _
            "inner join TGANTIRETUR2B B on A.NO_FAKTUR=B.NO_FAKTUR " & _
            "where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select b.SN,b.MK_RETUR AS MK,b.INPOS,'M2' AS JFORM,'Ganti Uang Service' AS NFORM,b.NO_FAKTUR AS BUKTI" & _
            ",A.REF,A.TGL AS TGL" & _
            ",A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,b.GD,'' AS GD2,B.NILAI_RETUR AS HARGA,A.KET" & _
            ",b.KLP,b.KODE from TGANTIUANGA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE " & _
            "inner join TGANTIUANGB B on A.NO_FAKTUR=B.NO_FAKTUR " & _
            "where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select b.SN,b.MK_RETUR AS MK,b.INPOS,'N2' AS JFORM,'Potong Nota Pelanggan' AS NFORM,b.NO_FAKTUR AS BUKTI" & _
            ",A.REF,A.TGL AS TGL" & _
            ",A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,b.GD,'' AS GD2,B.NILAI_RETUR AS HARGA,A.KET" & _
            ",b.KLP,b.KODE from TPOTONGNOTA2A A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE " & _
            "inner join TPOTONGNOTA2B B on A.NO_FAKTUR=B.NO_FAKTUR " & _
            "where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf

            ' The service-related sources below are added only when CELLULAR.sVersi is VERSI_TM or
            ' VERSI_SURABAYA. Other versions build the query without them.
            Select Case CELLULAR.sVersi
                Case CELLULAR.eVersi.VERSI_TM, CELLULAR.eVersi.VERSI_SURABAYA
                    sSQL = sSQL & "union all" & vbCrLf
                    sSQL = sSQL & "select A.SN,'M' AS MK,A.INPOS,'S4' AS JFORM,'Potong Nota Service Pelanggan' AS NFORM,A.NO_FAKTUR AS BUKTI" & _
                    ",'' AS REF,A.TGL AS TGL" & _
                    ",A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,A.GD,'' AS GD2,NILAI_SR AS HARGA,A.KET1 AS KET" & _
                    ",A.KLP,A.KODE from TPOTONGNOTASERVICE A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE " & _
                    "WHERE A.STOCK='Y' AND " & _
                    "DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'"
                    sSQL = sSQL & "union all" & vbCrLf
                    sSQL = sSQL & "select A.SN,'K' AS MK,A.INPOS,'S4B' AS JFORM,'Potong Nota Service Supplier' AS NFORM,A.NO_FAKTUR AS BUKTI" & _
                    ",'' AS REF,A.TGL AS TGL" & _
                    ",A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,A.GD,'' AS GD2,NILAI_PR AS HARGA,A.KET1 AS KET" & _
                    ",A.KLP,A.KODE from TPOTONGNOTASERVICE2 A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE " & _
                    "WHERE A.STOCK='Y' AND " & _
                    "DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'"
                    sSQL = sSQL & "union all" & vbCrLf
                    ' Service stock swaps. SN enters only while KIRIM is 'N' or null, priced at
                    ' HPP_PLUS. SN2 leaves in 'S5B', priced at HPP_MIN, with no KIRIM condition.
                    sSQL = sSQL & "select SN AS SN,'M' AS MK,INPOS AS INPOS,'S5' as JFORM,'Swap Stock Service' AS NFORM,NO_FAKTUR AS BUKTI" & _
                    ",'' AS REF,TGL AS TGL,TERIMA AS RELASI" & _
                    ",(SELECT NAMA FROM MPELANGGAN WHERE KODE=TERIMA) AS NRELASI,GD,'' AS GD2,HPP_PLUS AS HARGA,KET1 AS KET" & _
                    ",KLP,KODE FROM TSWAPSTOCKSERVICE " & _
                    "WHERE IFNULL(KIRIM,'N')='N' AND " & _
                    "DATE(TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                    sSQL = sSQL & "union all" & vbCrLf
                    sSQL = sSQL & "select SN2 AS SN,'K' AS MK,INPOS3 AS INPOS,'S5B' as JFORM,'Swap Stock Service - Tukar' AS NFORM,NO_FAKTUR AS BUKTI" & _
                    ",'' AS REF,TGL AS TGL,TERIMA AS RELASI" & _
                    ",(SELECT NAMA FROM MPELANGGAN WHERE KODE=TERIMA) AS NRELASI,GD2 AS GD,'' AS GD2,HPP_MIN AS HARGA,KET1 AS KET" & _
                    ",KLP2,KODE2 FROM TSWAPSTOCKSERVICE " & _
                    "WHERE DATE(TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                    sSQL = sSQL & "union all" & vbCrLf
                    ' Covers returned service units owned by the shop (MILIK_SENDIRI 'Y'). When no
                    ' SN2 is recorded, the unit comes back in at price 0. When SN2 is filled, the
                    ' 'S6' branch below books SN out and 'S6B' books SN2 in at NILAI_HPP. The two
                    ' 'S6' branches are mutually exclusive on SN2.
                    sSQL = sSQL & "select B.SN AS SN,'M' AS MK,B.INPOS,'S6' AS JFORM,'Service Kembali' AS NFORM,B.NO_FAKTUR AS BUKTI" & _
                    ",A.REF,A.TGL AS TGL" & _
                    ",A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,0 AS HARGA,A.KET" & _
                    ",B.KLP,B.KODE from TKEMBALISERVICEA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE " & _
                    "inner join TKEMBALISERVICEB B on A.NO_FAKTUR=B.NO_FAKTUR " & _
                    "WHERE B.MILIK_SENDIRI='Y' AND IFNULL(B.SN2,'')='' AND " & _
                    "DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                    sSQL = sSQL & "union all" & vbCrLf
                    sSQL = sSQL & "select B.SN AS SN,'K' AS MK,B.INPOS,'S6' AS JFORM,'Service Kembali' AS NFORM,B.NO_FAKTUR AS BUKTI" & _
                    ",A.REF,A.TGL AS TGL" & _
                    ",A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,0 AS HARGA,A.KET" & _
                    ",B.KLP,B.KODE from TKEMBALISERVICEA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE " & _
                    "inner join TKEMBALISERVICEB B on A.NO_FAKTUR=B.NO_FAKTUR " & _
                    "WHERE B.MILIK_SENDIRI='Y' AND IFNULL(B.SN2,'')<>'' AND " & _
                    "DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                    sSQL = sSQL & "union all" & vbCrLf
                    sSQL = sSQL & "select B.SN2 AS SN,'M' AS MK,B.INPOS2 AS INPOS,'S6B' AS JFORM,'Service Kembali - SWAP' AS NFORM,B.NO_FAKTUR AS BUKTI" & _
                    ",A.REF,A.TGL AS TGL" & _
                    ",A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,NILAI_HPP AS HARGA,A.KET" & _
                    ",B.KLP,B.KODE from TKEMBALISERVICEA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE " & _
                    "inner join TKEMBALISERVICEB B on A.NO_FAKTUR=B.NO_FAKTUR " & _
                    "WHERE B.MILIK_SENDIRI='Y' AND B.SN2<>'' AND " & _
                    "DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            End Select

            ' The inner join drops any movement whose KLP and KODE have no MBARANG row. The MK
            ' test drops rows whose MK came from MK_RETUR with another value. Every later
            ' condition starts with AND and attaches to this WHERE.
            sSQL = sSQL & ") T1 INNER JOIN MBARANG ON T1.KLP=MBARANG.KLP AND T1.KODE=MBARANG.KODE WHERE T1.MK IN ('M','K') " & vbCrLf

            ' Part number filtering takes precedence over item code and group. A % in the first
            ' box switches to a LIKE pattern and ignores the second box. Otherwise the two boxes
            ' form an inclusive range, or the first box alone when the second is empty.
            If txtPN_d.Text <> "" Then
                If txtPN_d.Text.Contains("%") Then
                    sSQL = sSQL & "AND MBARANG.PN LIKE '" & MySqlHelper.EscapeString(txtPN_d.Text) & "' " & vbCrLf
                Else
                    ' The comparison is by text, not by number. For example, with 'A100' and
                    ' 'A199' a part number 'A1500' falls inside the range.
                    sSQL = sSQL & "AND MBARANG.PN BETWEEN '" & MySqlHelper.EscapeString(txtPN_d.Text) & "' AND '" & MySqlHelper.EscapeString(If(txtPN_s.Text = "", txtPN_d.Text, txtPN_s.Text)) & "' " & vbCrLf
                End If
            Else
                If txtKodeBarang.Text <> "" Then
                    ' With an item code, both group and code must match, and an empty group box is
                    ' sent as an empty KLP.
                    sSQL = sSQL & "AND T1.KLP='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "' AND T1.KODE='" & MySqlHelper.EscapeString(txtKodeBarang.Text) & "' " & vbCrLf
                Else
                    If txtKlpBarang.Text <> "" Then
                        ' The group filter widens by prefix. The chosen group's INISIAL is read,
                        ' and every group whose INISIAL starts with it is included, so INISIAL
                        ' 'HP' also brings in a group with 'HPX'.
                        Dim sInisialBarang As String = GetFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                        Dim ds As New DataSet
                        ds = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & MySqlHelper.EscapeString(sInisialBarang) & "%'")
                        ' When no group matches, no condition is appended, so movements from every
                        ' group stay in.
                        If ds.Tables("MKLPBARANG").Rows.Count > 0 Then
                            sSQL = sSQL & " AND T1.KLP IN ( "
                            ' Builds a quoted, comma-separated list and skips the comma after the
                            ' last entry, so three codes give ('a','b','c').
                            For n As Integer = 0 To ds.Tables("MKLPBARANG").Rows.Count - 1
                                sSQL = sSQL & "'" & MySqlHelper.EscapeString(ds.Tables("MKLPBARANG").Rows(n).Item("KODE").ToString) & "'"
                                If n <> ds.Tables("MKLPBARANG").Rows.Count - 1 Then
                                    sSQL = sSQL & ","
                                End If
                            Next
                            sSQL = sSQL & ")"
                        End If
                    End If
                End If
            End If
            ' Any error, including one raised by a single UNION branch, goes to the Catch below.
            ExecuteSQL(sSQL)
        Catch ex As Exception
            ' Exit Sub skips the second pass, so LPERSEDIAANAKHIR gets no rows from this call.
            MsgBox(ex.Message)
            Exit Sub
        End Try

        ' This step runs only when the first step succeeded. It then works on the temp rows
        ' that exist for this user.
        Try
            'Filter Berdasarkan GUDANG
            CELLULAR.sSQL = "INSERT INTO LPERSEDIAANAKHIR(" & _
            "UID,MK,KLP,KODE,NAMA,STD_BELI,STD_JUAL,QTY,SATUAN,TRACKING,JUMLAH,GD,INPOS,SN,BUKTI,RELASI,HARGA_BELI,SORT1,SORT2,TGL) " & vbCrLf
            ' Derived table B groups this user's temp rows by SN with MAX(INPOS), and joining back
            ' on SN and INPOS keeps each serial's latest movement. A.MK='M' then keeps only
            ' serials whose latest movement is incoming. Example: a serial bought at INPOS 5 and
            ' sold at INPOS 9 has max 9, a 'K' row, so it is left out. For a transfer, the 'K' and
            ' 'M' rows share one INPOS and both survive the join, but only the destination row
            ' passes. Rows are matched by UID only, so every temp row under this user name takes
            ' part.
            CELLULAR.sSQL = CELLULAR.sSQL & "SELECT '" & MySqlHelper.EscapeString(ModulGlobal.sUserName) & "',A.MK,A.KLP,A.KODE,A.NAMA,A.STD_BELI,A.STD_JUAL,A.QTY,A.SATUAN," & _
            "A.TRACKING,A.JUMLAH,A.GD,A.INPOS,A.SN,A.BUKTI,A.RELASI,A.HARGA_BELI,A.SORT1,'' AS SORT2,A.TGL" & _
            " FROM LPERSEDIAANAKHIRTemp AS A INNER JOIN (SELECT SN,MAX(INPOS) AS INPOS FROM LPERSEDIAANAKHIRTemp WHERE UID='" & MySqlHelper.EscapeString(ModulGlobal.sUserName) & "' GROUP BY SN) AS B ON A.SN=B.SN AND A.INPOS=B.INPOS WHERE A.MK='M' AND A.UID='" & MySqlHelper.EscapeString(ModulGlobal.sUserName) & "' "

            ' A single warehouse code gives an exact match, and both codes give an inclusive
            ' range. With only the second box filled, neither condition applies and no warehouse
            ' filter is added. These tests check the GD of the latest movement, which is where the
            ' unit now sits.
            If txtGD_d.Text <> "" And txtGD_s.Text = "" Then
                CELLULAR.sSQL = CELLULAR.sSQL & "AND A.GD='" & MySqlHelper.EscapeString(txtGD_d.Text) & "' " & vbCrLf
            End If

            If txtGD_d.Text <> "" And txtGD_s.Text <> "" Then
                CELLULAR.sSQL = CELLULAR.sSQL & "AND (A.GD BETWEEN '" & MySqlHelper.EscapeString(txtGD_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtGD_s.Text) & "') " & vbCrLf
            End If

            ' The warehouse access limit applies only when all of these hold: the system is
            ' single-branch, MSYSTEM's MLOGIN_GD setting reads "0", the user is not ADMINISTRATOR
            ' (compared case-insensitively via ToUpper), and the user has no MLOGIN_GD entry with
            ' GD 'SG'. The result is then limited to the warehouses listed for the user in
            ' MLOGIN_GD, so a user with no entries gets no rows.
            If ModulGlobal.bMultiCabang = False Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If ModulGlobal.sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & MySqlHelper.EscapeString(ModulGlobal.sUserName) & "'") = False Then
                            CELLULAR.sSQL = CELLULAR.sSQL & "AND A.GD IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & MySqlHelper.EscapeString(ModulGlobal.sUserName) & "') " & vbCrLf
                        End If
                    End If
                End If
            End If

            ' The filter is triggered by the supplier code box but compares against the name box,
            ' because RELASI in the temp table holds the partner name taken from NRELASI. It
            ' matches the partner of the latest movement, which for some incoming rows is a
            ' customer name.
            If txtSupp_d.Text <> "" Then
                CELLULAR.sSQL = CELLULAR.sSQL & "AND A.RELASI='" & MySqlHelper.EscapeString(txtNamaSupp_d.Text) & "' " & vbCrLf
            End If

            ' The statement is held in the shared CELLULAR.sSQL field and run through
            ' CELLULAR.ExecuteSQL, unlike the first pass, which uses a local string.
            CELLULAR.ExecuteSQL(CELLULAR.sSQL)
        Catch ex As Exception
            ' Errors here are only shown. Nothing in this method removes the rows the first pass
            ' wrote to LPERSEDIAANAKHIRTemp.
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
