' Builds, in LPERSEDIAANAKHIR, the list of serial numbers still in stock on the date in dtTgl,
' each with its item, warehouse, document, relation, marked-up purchase price and two sort keys.
' CreateTempTable runs three SQL statements in a fixed order. First it copies every dated incoming
' ('M') and outgoing ('K') serial movement into LPERSEDIAANAKHIRTemp, filtered by the item and
' warehouse inputs. Next it keeps, per serial, only a highest-INPOS row that is incoming. Last it
' replaces document and price where a refund row with a later INPOS exists. SqlText escapes the
' typed text that is placed inside those SQL strings.
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars
Imports BELREVEX
Imports BELREVEX.CELLULAR
Partial Public Class frmLapFormatPersediaan
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Each statement reads the table the one before it wrote, so the three ExecuteSQL calls must
    ''' stay in this order. An exception at any point shows its message and skips the remaining
    ''' statements, leaving whatever earlier statements already inserted.
    ''' </summary>
    Private Sub CreateTempTable()
        Try
            ' When no CheckEdit0–3 option is checked, the SQL text stays the literal '' and every
            ' row gets an empty SORT1. CheckEdit4–7 set SORT2 the same way. Groups and warehouses
            ' sort by name through correlated subqueries, and the warehouse key reads "code -
            ' name".
            Dim SortBy1 As String = "''"
            If CheckEdit0.Checked = True Then
                SortBy1 = "MBARANG.NAMA"
            ElseIf CheckEdit1.Checked = True Then
                SortBy1 = "MBARANG.PN"
            ElseIf CheckEdit2.Checked = True Then
                SortBy1 = "(SELECT NAMA FROM MKLPBARANG WHERE KODE=T1.KLP)"
            ElseIf CheckEdit3.Checked = True Then
                SortBy1 = "CONCAT(T1.GD,' - ',IFNULL((SELECT NAMA FROM MGUDANG WHERE KODE=T1.GD),''))"
            End If
            Dim SortBy2 As String = "''"
            If CheckEdit4.Checked = True Then
                SortBy2 = "MBARANG.NAMA"
            ElseIf CheckEdit5.Checked = True Then
                SortBy2 = "MBARANG.PN"
            ElseIf CheckEdit6.Checked = True Then
                SortBy2 = "(SELECT NAMA FROM MKLPBARANG WHERE KODE=T1.KLP)"
            ElseIf CheckEdit7.Checked = True Then
                SortBy2 = "CONCAT(T1.GD,' - ',IFNULL((SELECT NAMA FROM MGUDANG WHERE KODE=T1.GD),''))"
            End If
            ' JMARKUP=0 treats MARKUP as a percent, otherwise as an amount. Example: HARGA 1000
            ' with MARKUP 10 gives 1000+1000*0.10 = 1100 when JMARKUP=0, and 1000+10 = 1010
            ' otherwise.
            Dim sHrg As String = "CASE WHEN MBARANG.JMARKUP=0 THEN T1.HARGA+(T1.HARGA*(MBARANG.MARKUP/100)) ELSE T1.HARGA+MBARANG.MARKUP END"
            Dim sSQL As String = ""
            ' Each serial number is one unit, so QTY and TRACKING are fixed at 1 and STD_BELI,
            ' STD_JUAL and JUMLAH at 0. HARGA_BELI is the source row's price after markup.
            sSQL = "INSERT INTO LPERSEDIAANAKHIRTemp(MK,KLP,KODE,NAMA,STD_BELI,STD_JUAL,QTY,SATUAN,TRACKING,JUMLAH,GD,INPOS,SN,BUKTI,RELASI,HARGA_BELI,SORT1,SORT2,TGL) " & vbCrLf
            ' Every source query below must return the same column order: SN, MK, INPOS, JFORM,
            ' NFORM, BUKTI, REF, TGL, RELASI, NRELASI, GD, GD2, HARGA, KET, KLP, KODE. The outer
            ' SELECT uses NRELASI, the relation's name, as RELASI. Each branch compares DATE(TGL)
            ' with dtTgl as yyyy/MM/dd, so movements from the whole of the chosen day are
            ' included.
            sSQL = sSQL & "SELECT T1.MK,T1.KLP,T1.KODE,MBARANG.NAMA,0 AS STD_BELI,0 AS STD_JUAL,1 AS QTY,MBARANG.SATUAN,1 AS TRACKING,0 AS JUMLAH,T1.GD,T1.INPOS AS INPOS,T1.SN,T1.BUKTI,T1.NRELASI AS RELASI," & sHrg & " AS HARGA_BELI," & SortBy1 & " AS SORT1," & SortBy2 & " AS SORT2,T1.TGL FROM(" & vbCrLf
            'Persediaan Awal
            sSQL = sSQL & "select c.SN,'M' AS MK,c.INPOS,'1' AS JFORM,'Persediaan Barang' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TPERSEDIAANAWALA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TPERSEDIAANAWALB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TPERSEDIAANAWALC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            ' UNION ALL keeps duplicate rows. That matters because identical movements from
            ' different branches must not be merged before the per-serial INPOS comparison.
            sSQL = sSQL & "union all" & vbCrLf

            'Pembelian 
            sSQL = sSQL & "select c.SN,'M' AS MK,c.INPOS,'2' AS JFORM,'Pembelian' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TBELIA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TBELIB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TBELIC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf

            'Transfer Gudang
            sSQL = sSQL & "select c.SN,'M' AS MK,c.INPOS,'3' AS JFORM,'Transfer Gudang' AS NFORM,c.NO_NOTA AS BUKTI,A.REF,A.TGL AS TGL,'' AS RELASI,'' AS NRELASI,A.KE_GD,A.KE_GD AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TTRANSFERGUDANGA A inner join TTRANSFERGUDANGB B on A.NO_NOTA=B.NO_NOTA inner join TTRANSFERGUDANGC c on B.NO_NOTA=c.NO_NOTA and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf

            'Retur Penjualan
            sSQL = sSQL & "select c.SN,'M' AS MK,c.INPOS,'4' AS JFORM,'Retur Penjualan' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,c.HARGA_SN,A.KET,C.KLP,C.KODE  from TRETURJUALA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TRETURJUALB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TRETURJUALC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            ' Serial swap documents give two rows each. On purchase swaps the new SN2 (INPOS3)
            ' comes in and SN_LAMA (INPOS2) goes out. On sale swaps SN_LAMA (INPOS2) comes back in
            ' and SN2 (INPOS3) goes out.
            sSQL = sSQL & "union all" & vbCrLf

            'TukarImei - Ganti Beli
            sSQL = sSQL & "select SN2 AS SN,'M' AS MK,INPOS3 AS INPOS,'5' as JFORM,'Tukar Imei Beli - Ganti' AS NFORM,NO_FAKTUR AS BUKTI,REF,TGL AS TGL,SUPP AS RELASI,SUPPLIER AS NRELASI,GD2 AS GD,'' AS GD2,HARGA2 AS HARGA,KET,KLP2,KODE2 FROM TTUKARSNBELI WHERE DATE(TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf

            'TukarImei - Jual
            sSQL = sSQL & "select SN_LAMA AS SN,'M' AS MK,INPOS2 AS INPOS,'6' as JFORM,'Tukar Imei Jual' AS NFORM,NO_FAKTUR AS BUKTI,REF,TGL AS TGL,PELANGGAN AS RELASI,NPELANGGAN AS NRELASI,GD,'' AS GD2,HARGA,KET,KLP,KODE FROM TTUKARSNJUAL WHERE DATE(TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            ' Adjustments are split by B.MK: 'MASUK' rows are incoming here, and 'KELUAR' rows
            ' come back as outgoing further down.
            sSQL = sSQL & "union all" & vbCrLf

            'Adjustment Stock Masuk
            sSQL = sSQL & "select c.SN,'M' AS MK,c.INPOS,'7' AS JFORM,'Adjustment Stock Masuk' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,'' AS RELASI,'' AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TADJUSTMENTSTOCKC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where B.MK='MASUK' AND DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            ' Trade-in rows are split by B.TIPE_BARANG: 'M' rows are incoming from a supplier, and
            ' 'K' rows are outgoing to a customer further down.
            sSQL = sSQL & "union all" & vbCrLf

            'Tukar Tambah Masuk
            sSQL = sSQL & "select c.SN,'M' AS MK,c.INPOS,'8' AS JFORM,'Tukar Tambah Masuk' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TTUKARTAMBAHA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TTUKARTAMBAHB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TTUKARTAMBAHC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where B.TIPE_BARANG='M' AND DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf

            'Retur Pembelian
            sSQL = sSQL & "select c.SN,'K' AS MK,c.INPOS,'A' AS JFORM,'Retur Pembelian' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TRETURBELIA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TRETURBELIB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TRETURBELIC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            ' A warehouse transfer yields an incoming row at KE_GD and an outgoing row at DR_GD,
            ' both with the same c.INPOS. The later per-serial MAX(INPOS) join therefore keeps
            ' both, and the MK='M' filter leaves the serial at the destination warehouse.
            sSQL = sSQL & "union all" & vbCrLf

            'Transfer Gudang
            sSQL = sSQL & "select c.SN,'K' AS MK,c.INPOS,'B' AS JFORM,'Transfer Gudang' AS NFORM,c.NO_NOTA AS BUKTI,A.REF,A.TGL AS TGL,'' AS RELASI,'' AS NRELASI,A.DR_GD,A.KE_GD AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TTRANSFERGUDANGA A inner join TTRANSFERGUDANGB B on A.NO_NOTA=B.NO_NOTA inner join TTRANSFERGUDANGC c on B.NO_NOTA=c.NO_NOTA and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf

            'Barang Keluar Jual
            sSQL = sSQL & "select c.SN,'K' AS MK,c.INPOS,'C' AS JFORM,'Penjualan' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TJUALA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TJUALB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TJUALC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf

            'TukarImei Beli
            sSQL = sSQL & "select SN_LAMA AS SN,'K' AS MK,INPOS2 AS INPOS,'D' as JFORM,'Tukar Imei Beli' AS NFORM,NO_FAKTUR AS BUKTI,REF,TGL AS TGL,SUPP AS RELASI,SUPPLIER AS NRELASI,GD,'' AS GD2,HARGA,KET,KLP,KODE FROM TTUKARSNBELI WHERE DATE(TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf

            'TukarImei - Ganti Jual
            sSQL = sSQL & "select SN2 AS SN,'K' AS MK,INPOS3 AS INPOS,'E' as JFORM,'Tukar Imei Jual - Ganti' AS NFORM,NO_FAKTUR AS BUKTI,REF,TGL AS TGL,PELANGGAN AS RELASI,NPELANGGAN AS NRELASI,GD2 AS GD,'' AS GD2,HARGA2 AS HARGA,KET,KLP2,KODE2 FROM TTUKARSNJUAL WHERE DATE(TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf

            'Adjustment Stock Keluar
            sSQL = sSQL & "select c.SN,'K' AS MK,c.INPOS,'F' AS JFORM,'Adjustment Stock Keluar' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,'' AS RELASI,'' AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TADJUSTMENTSTOCKC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where B.MK='KELUAR' AND DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf

            'Tukar Tambah Keluar
            sSQL = sSQL & "select c.SN,'K' AS MK,c.INPOS,'G' AS JFORM,'Tukar Tambah Keluar' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TTUKARTAMBAHA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TTUKARTAMBAHB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TTUKARTAMBAHC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where B.TIPE_BARANG='K' AND DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            ' Received returns are split on C.GANTI_BARANG. An empty value keeps the original
            ' KLP/KODE, while a non-empty value books the serial under GANTI_KLP/GANTI_KODE, so
            ' every return row lands in exactly one branch. The replacement-return ('J') pair
            ' below uses the same split.
            sSQL = sSQL & "union all" & vbCrLf

            'Terima Retur 
            sSQL = sSQL & "select c.SN,'M' AS MK,c.INPOS,'I' AS JFORM,'Terima Retur' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TTERIMARETURA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TTERIMARETURB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TTERIMARETURC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "' AND C.GANTI_BARANG='' " & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select c.SN,'M' AS MK,c.INPOS,'I' AS JFORM,'Terima Retur' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.GANTI_KLP AS KLP,C.GANTI_KODE AS KODE from TTERIMARETURA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TTERIMARETURB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TTERIMARETURC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "' AND C.GANTI_BARANG<>'' " & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf

            'Ganti Retur 
            sSQL = sSQL & "select c.SN,'K' AS MK,c.INPOS,'J' AS JFORM,'Ganti Retur' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TGANTIRETURA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TGANTIRETURB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TGANTIRETURC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "' AND C.GANTI_BARANG='' " & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select c.SN,'K' AS MK,c.INPOS,'J' AS JFORM,'Ganti Retur' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.GANTI_KLP AS KLP,C.GANTI_KODE AS KODE from TGANTIRETURA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TGANTIRETURB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TGANTIRETURC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "' AND C.GANTI_BARANG<>'' " & vbCrLf

            ' Service-related movements are added only when sVersi is CELLULAR_SERVICE or
            ' MOBILE_PHONE_SHOP. For other versions the union ends with the replacement-return
            ' rows.
            Select Case sVersi
                Case BELREVEX.CELLULAR.eVersi.CELLULAR_SERVICE, BELREVEX.CELLULAR.eVersi.MOBILE_PHONE_SHOP
                    'Potong Nota Barang Service dari pelanggan
                    sSQL = sSQL & "union all" & vbCrLf
                    ' Only service deductions with STOCK='Y' count. Customer ones (NILAI_SR) are
                    ' incoming, and supplier ones (NILAI_PR) are outgoing.
                    sSQL = sSQL & "select A.SN,'M' AS MK,A.INPOS,'S4' AS JFORM,'Potong Nota Service Pelanggan' AS NFORM,A.NO_FAKTUR AS BUKTI,'' AS REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,A.GD,'' AS GD2,NILAI_SR AS HARGA,A.KET1 AS KET,A.KLP,A.KODE from TPOTONGNOTASERVICE A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE WHERE A.STOCK='Y' AND DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'"

                    'Potong Nota Barang Service dari supplier
                    sSQL = sSQL & "union all" & vbCrLf
                    sSQL = sSQL & "select A.SN,'K' AS MK,A.INPOS,'S4B' AS JFORM,'Potong Nota Service Supplier' AS NFORM,A.NO_FAKTUR AS BUKTI,'' AS REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,A.GD,'' AS GD2,NILAI_PR AS HARGA,A.KET1 AS KET,A.KLP,A.KODE from TPOTONGNOTASERVICE2 A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE WHERE A.STOCK='Y' AND DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'"

                    'SWAP Stock Service
                    sSQL = sSQL & "union all" & vbCrLf
                    ' A swap's received serial counts as incoming only while KIRIM is 'N' or NULL.
                    ' Its exchanged SN2 counts as outgoing regardless of KIRIM.
                    sSQL = sSQL & "select SN AS SN,'M' AS MK,INPOS AS INPOS,'S5' as JFORM,'Swap Stock Service' AS NFORM,NO_FAKTUR AS BUKTI,'' AS REF,TGL AS TGL,TERIMA AS RELASI,(SELECT NAMA FROM MPELANGGAN WHERE KODE=TERIMA) AS NRELASI,GD,'' AS GD2,HPP_PLUS AS HARGA,KET1 AS KET,KLP,KODE FROM TSWAPSTOCKSERVICE WHERE IFNULL(KIRIM,'N')='N' AND DATE(TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf

                    'SWAP Stock Service - Tukar
                    sSQL = sSQL & "union all" & vbCrLf
                    sSQL = sSQL & "select SN2 AS SN,'K' AS MK,INPOS3 AS INPOS,'S5B' as JFORM,'Swap Stock Service - Tukar' AS NFORM,NO_FAKTUR AS BUKTI,'' AS REF,TGL AS TGL,TERIMA AS RELASI,(SELECT NAMA FROM MPELANGGAN WHERE KODE=TERIMA) AS NRELASI,GD2 AS GD,'' AS GD2,HPP_MIN AS HARGA,KET1 AS KET,KLP2,KODE2 FROM TSWAPSTOCKSERVICE WHERE DATE(TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf

                    'SERVICE KEMBALI
                    sSQL = sSQL & "union all" & vbCrLf
                    ' Only MILIK_SENDIRI='Y' returns count. A return without SN2 brings SN back in
                    ' at price 0. With SN2 set, SN goes out and SN2 comes in at NILAI_HPP using
                    ' INPOS2.
                    sSQL = sSQL & "select B.SN AS SN,'M' AS MK,B.INPOS,'S6' AS JFORM,'Service Kembali' AS NFORM,B.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,0 AS HARGA,A.KET,B.KLP,B.KODE from TKEMBALISERVICEA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TKEMBALISERVICEB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MILIK_SENDIRI='Y' AND IFNULL(B.SN2,'')='' AND DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                    sSQL = sSQL & "union all" & vbCrLf
                    sSQL = sSQL & "select B.SN AS SN,'K' AS MK,B.INPOS,'S6' AS JFORM,'Service Kembali' AS NFORM,B.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,0 AS HARGA,A.KET,B.KLP,B.KODE from TKEMBALISERVICEA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TKEMBALISERVICEB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MILIK_SENDIRI='Y' AND IFNULL(B.SN2,'')<>'' AND DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf

                    sSQL = sSQL & "union all" & vbCrLf
                    sSQL = sSQL & "select B.SN2 AS SN,'M' AS MK,B.INPOS2 AS INPOS,'S6B' AS JFORM,'Service Kembali - SWAP' AS NFORM,B.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,NILAI_HPP AS HARGA,A.KET,B.KLP,B.KODE from TKEMBALISERVICEA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TKEMBALISERVICEB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MILIK_SENDIRI='Y' AND B.SN2<>'' AND DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf

            End Select
            ' The inner join to MBARANG drops movements whose KLP/KODE has no item master row. It
            ' also supplies the name, unit and markup fields used in the SELECT list above.
            sSQL = sSQL & ") T1 INNER JOIN MBARANG ON T1.KLP=MBARANG.KLP AND T1.KODE=MBARANG.KODE WHERE T1.MK IN ('M','K') " & vbCrLf

            'NamaBarang / PartNumber
            If txtPN_d.Text <> "" Then
                ' The part-number filter takes precedence over the item and group inputs. A '%' in
                ' the first box switches to LIKE and ignores the second box.
                If txtPN_d.Text.Contains("%") = True Then
                    sSQL = sSQL & "AND MBARANG.PN LIKE '" & SqlText(txtPN_d.Text) & "' " & vbCrLf
                Else
                    ' If the second box is empty, the range collapses to the first value. Example:
                    ' from "A100" with an empty "to" gives BETWEEN 'A100' AND 'A100', an exact
                    ' match.
                    sSQL = sSQL & "AND MBARANG.PN BETWEEN '" & SqlText(txtPN_d.Text) & "' AND '" & SqlText(If(txtPN_s.Text = "", txtPN_d.Text, txtPN_s.Text)) & "' " & vbCrLf
                End If
            Else
                If txtKodeBarang.Text <> "" Then
                    ' An item code filters on the group and code pair together, so txtKlpBarang
                    ' must hold the item's group for any row to match.
                    sSQL = sSQL & "AND T1.KLP='" & SqlText(txtKlpBarang.Text) & "' AND T1.KODE='" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
                Else
                    If txtKlpBarang.Text <> "" Then
                        ' With only a group given, its INISIAL is read and every group whose
                        ' INISIAL starts with it is included. If that lookup returns no rows, no
                        ' group condition is added at all.
                        Dim inisial As String = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                        Dim rs As New DataSet
                        rs = CELLULAR.GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(inisial) & "%'")
                        If rs.Tables("MKLPBARANG").Rows.Count > 0 Then
                            sSQL = sSQL & " AND T1.KLP IN ( "
                            For i As Integer = 0 To rs.Tables("MKLPBARANG").Rows.Count - 1
                                ' KODE values come from the database and are quoted here without
                                ' going through SqlText.
                                sSQL = sSQL & "'" & rs.Tables("MKLPBARANG").Rows(i).Item("KODE") & "'"
                                If i <> rs.Tables("MKLPBARANG").Rows.Count - 1 Then
                                    sSQL = sSQL & ","
                                End If
                            Next
                            sSQL = sSQL & ")"
                        End If
                    End If
                End If
            End If

            'G U D A N G 
            If txtGD_d.Text <> "" And txtGD_s.Text = "" Then
                ' A single warehouse is matched exactly, and two warehouses form an inclusive
                ' BETWEEN range. An empty "from" with a filled "to" adds no warehouse condition.
                sSQL = sSQL & "AND T1.GD='" & SqlText(txtGD_d.Text) & "' " & vbCrLf
            End If
            If txtGD_d.Text <> "" And txtGD_s.Text <> "" Then
                sSQL = sSQL & "AND T1.GD BETWEEN '" & SqlText(txtGD_d.Text) & "' AND '" & SqlText(txtGD_s.Text) & "' " & vbCrLf
            End If
            ' With no warehouse typed, the list may be limited to the user's MLOGIN_GD warehouses.
            ' This applies only when bMultiCabang is False, MSYSTEM.MLOGIN_GD is "0", the user is
            ' not ADMINISTRATOR, and the user has no GD='SG' row.
            If txtGD_d.Text = "" And txtGD_s.Text = "" Then
                If bMultiCabang = False Then
                    If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                        If sUserName.ToUpper <> "ADMINISTRATOR" Then
                            If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlText(sUserName) & "'") = False Then
                                sSQL = sSQL & "AND T1.GD IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlText(sUserName) & "') " & vbCrLf
                            End If
                        End If
                    End If
                End If
            End If

            ' This fills LPERSEDIAANAKHIRTemp with every matching movement. Nothing is yet removed
            ' for serials that already went out.
            ExecuteSQL(sSQL)

            CELLULAR.sSQL = "INSERT INTO LPERSEDIAANAKHIR(MK,KLP,KODE,NAMA,STD_BELI,STD_JUAL,QTY,SATUAN,TRACKING,JUMLAH,GD,INPOS,SN,BUKTI,RELASI,HARGA_BELI,SORT1,SORT2,TGL) " & vbCrLf
            ' The derived table B takes each serial's highest INPOS, and the join keeps its row or
            ' rows. A.MK='M' then keeps serials whose last movement was incoming. Example: IN at
            ' INPOS 3 and OUT at INPOS 5 gives max 5, which is 'K', so the serial is dropped.
            CELLULAR.sSQL = CELLULAR.sSQL & "SELECT A.MK,A.KLP,A.KODE,A.NAMA,A.STD_BELI,A.STD_JUAL,A.QTY,A.SATUAN,A.TRACKING,A.JUMLAH,A.GD,A.INPOS,A.SN,A.BUKTI,A.RELASI,A.HARGA_BELI,A.SORT1,A.SORT2,A.TGL FROM LPERSEDIAANAKHIRTemp AS A INNER JOIN (SELECT SN,MAX(INPOS) AS INPOS FROM LPERSEDIAANAKHIRTemp GROUP BY SN) AS B ON A.SN=B.SN AND A.INPOS=B.INPOS WHERE A.MK='M'"
            'Supplier
            If txtSupp_d.Text <> "" Then
                ' RELASI was filled from NRELASI, so the supplier filter compares against the
                ' supplier name box, not the code box it is guarded by.
                CELLULAR.sSQL = CELLULAR.sSQL & "AND A.RELASI='" & SqlText(txtNamaSupp_d.Text) & "' " & vbCrLf
            End If
            ExecuteSQL(CELLULAR.sSQL)

            ' Any refund line for the same serial with an INPOS above the kept row's sets BUKTI to
            ' the refund's NO_NOTA. It also sets HARGA_BELI to HARGA_LAMA minus HARGA, with no
            ' markup applied.
            CELLULAR.sSQL = "UPDATE LPERSEDIAANAKHIR A INNER JOIN (SELECT BA.NO_NOTA,(BA.HARGA_LAMA-BA.HARGA) AS HARGA,BB.SN,BB.INPOS FROM TREFUNDBELIB BA INNER JOIN TREFUNDBELIC BB ON BA.RECNUM=BB.RECNUM_BARANG) B ON A.SN=B.SN AND B.INPOS>A.INPOS SET A.BUKTI=B.NO_NOTA,A.HARGA_BELI=B.HARGA"
            ExecuteSQL(CELLULAR.sSQL)

        Catch ex As Exception
            ' Errors from building or running any statement surface only as a message box. The
            ' method returns normally afterwards.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Makes text fit inside a single-quoted SQL literal. Nothing becomes "", backslashes are
    ''' doubled first and then single quotes are doubled. Example: O'Ne\il becomes O''Ne\\il.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

End Class
