' Computes the value of stock on hand up to and including a given date for the current user, and
' returns it as one number. The method fills the per-user table LPERSEDIAANAKHIR in two passes.
' The first pass gathers every serial-number movement from the transaction tables into
' LPERSEDIAANAKHIRTemp, then copies across only the serials whose latest movement is tagged 'M'.
' The second pass sums items with TRACKING '2' or '4' into one row per item, warehouse and
' tracking value, priced at their average inbound cost. The result is the sum of QTY times
' HARGA_BELI over this user's non-zero rows; if either pass fails, the error message is shown and
' 0 is returned.
Imports DevExpress.XtraReports.UI
Imports BELREVEX.Report
Imports BELREVEX.CELLULAR
Partial Public Class frmLapGLNeracaSaldo
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' sTGL is spliced into every date filter as a quoted literal and compared with DATE(...), so
    ''' it must be in a form the database reads as a date. Every filter uses &lt;=, so movements
    ''' made on that day itself are counted.
    ''' </summary>
    Private Function HitungPersediaanAwal(sTGL As String) As Double
        ' Both tables are emptied for this user before anything is written, so a second run does
        ' not add its rows to those of the first. Other users' rows are left alone. These two
        ' calls sit outside the Try blocks, so anything they throw is not caught by the handlers
        ' below.
        ExecuteSQL("DELETE FROM LPERSEDIAANAKHIR WHERE UID='" & sUserName & "'")
        ExecuteSQL("DELETE FROM LPERSEDIAANAKHIRTemp WHERE UID='" & sUserName & "'")

        ' First pass: one row per serial movement goes into the temp table, and then only units
        ' whose last movement is tagged 'M' are kept.
        Try
            ' SORT1 and SORT2 are written as empty string literals in every row of this pass.
            Dim sSORT1 As String = "''"
            Dim sSORT2 As String = "''"
            ' Buying price of one serial unit. When JMARKUP is 0, MARKUP is a percentage;
            ' otherwise it is added as a flat amount. Example: HARGA 1,000,000 with MARKUP 10
            ' gives 1,100,000 when JMARKUP is 0, and 1,000,010 otherwise.
            Dim sHARGA_BELI As String = "CASE WHEN MBARANG.JMARKUP=0 THEN T1.HARGA+(T1.HARGA*(MBARANG.MARKUP/100)) ELSE T1.HARGA+MBARANG.MARKUP END"
            Dim sQuery As String = ""

            ' Each serial row gets QTY 1 and TRACKING 1, and STD_BELI, STD_JUAL and JUMLAH are set
            ' to 0. As a result, the final sum adds exactly one HARGA_BELI per kept unit. NAMA and
            ' SATUAN come from MBARANG, not from the movement tables.
            sQuery = "INSERT INTO LPERSEDIAANAKHIRTemp(UID,MK,KLP,KODE,NAMA,STD_BELI,STD_JUAL,QTY,SATUAN,TRACKING,JUMLAH,GD,INPOS,SN,BUKTI,RELASI,HARGA_BELI,SORT1,SORT2,TGL) " & vbCrLf
            sQuery = sQuery + "SELECT '" & sUserName & "',T1.MK,T1.KLP,T1.KODE,MBARANG.NAMA,0 AS STD_BELI,0 AS STD_JUAL,1 AS QTY,MBARANG.SATUAN,1 AS TRACKING,0 AS JUMLAH,T1.GD,T1.INPOS AS INPOS,T1.SN,T1.BUKTI,T1.NRELASI AS RELASI," & sHARGA_BELI & " AS HARGA_BELI," & sSORT1 & " AS SORT1," & sSORT2 & " AS SORT2,T1.TGL FROM(" & vbCrLf

            '1. Persediaan Awal - M
            sQuery = sQuery + "select c.SN,'M' AS MK,c.INPOS,'1' AS JFORM,'Persediaan Barang' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TPERSEDIAANAWALA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TPERSEDIAANAWALB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TPERSEDIAANAWALC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            ' Every segment must yield the same column order, because UNION ALL matches columns by
            ' position: SN, MK, INPOS, JFORM, NFORM, BUKTI, REF, TGL, RELASI, NRELASI, GD, GD2,
            ' HARGA, KET, KLP, KODE. The outer SELECT reads KLP and KODE by these names, so
            ' segments that select KLP2 and KODE2 rely on the first segment to set the column
            ' names.
            sQuery = sQuery & "union all" & vbCrLf

            '2. Pembelian Barang - M
            sQuery = sQuery + "select c.SN,'M' AS MK,c.INPOS,'2' AS JFORM,'Pembelian' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TBELIA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TBELIB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TBELIC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            ' A transfer produces two rows from the same c record: an 'M' row at KE_GD here and a
            ' 'K' row at DR_GD in segment 10. Both carry the same c.INPOS, so both match the
            ' highest INPOS for that serial. The copy step then keeps only the 'M' row, which
            ' places the unit in the destination warehouse.
            sQuery = sQuery & "union all" & vbCrLf

            '3. Transfer Gudang - M
            sQuery = sQuery + "select c.SN,'M' AS MK,c.INPOS,'3' AS JFORM,'Transfer Gudang' AS NFORM,c.NO_NOTA AS BUKTI,A.REF,A.TGL AS TGL,'' AS RELASI,'' AS NRELASI,A.KE_GD,A.KE_GD AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TTRANSFERGUDANGA A inner join TTRANSFERGUDANGB B on A.NO_NOTA=B.NO_NOTA inner join TTRANSFERGUDANGC c on B.NO_NOTA=c.NO_NOTA and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            sQuery = sQuery & "union all" & vbCrLf

            '4. Retur Penjualan - M
            sQuery = sQuery + "select c.SN,'M' AS MK,c.INPOS,'4' AS JFORM,'Retur Penjualan' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,c.HPP_SN AS HARGA,A.KET,C.KLP,C.KODE  from TRETURJUALA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TRETURJUALB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TRETURJUALC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            ' The exchange tables feed both sides. In TTUKARSNBELI, SN2 enters as 'M' here, and
            ' SN_LAMA leaves as 'K' in segment 12. In TTUKARSNJUAL, SN_LAMA enters as 'M' in
            ' segment 6, and SN2 leaves as 'K' in segment 13.
            sQuery = sQuery & "union all" & vbCrLf

            '5. Tukar Imei Beli - Ganti - M
            sQuery = sQuery + "select SN2 AS SN,'M' AS MK,INPOS3 AS INPOS,'5' as JFORM,'Tukar Imei Beli - Ganti' AS NFORM,NO_FAKTUR AS BUKTI,REF,TGL AS TGL,SUPP AS RELASI,SUPPLIER AS NRELASI,GD2 AS GD,'' AS GD2,HARGA2 AS HARGA,KET,KLP2,KODE2 FROM TTUKARSNBELI WHERE DATE(TGL) <= '" & sTGL & "'" & vbCrLf
            sQuery = sQuery & "union all" & vbCrLf

            '6. Tukar Imei Jual - Ganti - M
            sQuery = sQuery + "select SN_LAMA AS SN,'M' AS MK,INPOS2 AS INPOS,'6' as JFORM,'Tukar Imei Jual' AS NFORM,NO_FAKTUR AS BUKTI,REF,TGL AS TGL,PELANGGAN AS RELASI,NPELANGGAN AS NRELASI,GD,'' AS GD2,HARGA,KET,KLP,KODE FROM TTUKARSNJUAL WHERE DATE(TGL) <= '" & sTGL & "'" & vbCrLf
            ' The same adjustment tables are split by B.MK: rows marked 'MASUK' become 'M' here,
            ' and rows marked 'KELUAR' become 'K' in segment 14. Rows with any other B.MK value
            ' appear in neither segment.
            sQuery = sQuery & "union all" & vbCrLf

            '7. Adjustment Stock Masuk - M
            sQuery = sQuery + "select c.SN,'M' AS MK,c.INPOS,'7' AS JFORM,'Adjustment Stock Masuk' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,'' AS RELASI,'' AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TADJUSTMENTSTOCKC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where B.MK='MASUK' AND DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            ' TTUKARTAMBAH lines are split by B.TIPE_BARANG. 'M' lines take the supplier as
            ' relation, and 'K' lines in segment 15 take the customer.
            sQuery = sQuery & "union all" & vbCrLf

            '8. Tukar Tambah Masuk - M
            sQuery = sQuery + "select c.SN,'M' AS MK,c.INPOS,'8' AS JFORM,'Tukar Tambah Masuk' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TTUKARTAMBAHA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TTUKARTAMBAHB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TTUKARTAMBAHC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where B.TIPE_BARANG='M' AND DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            sQuery = sQuery & "union all" & vbCrLf

            '9. Retur Pembelian - K
            sQuery = sQuery + "select c.SN,'K' AS MK,c.INPOS,'A' AS JFORM,'Retur Pembelian' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TRETURBELIA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TRETURBELIB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TRETURBELIC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            sQuery = sQuery & "union all" & vbCrLf

            '10. Transfer Gudang - K
            sQuery = sQuery + "select c.SN,'K' AS MK,c.INPOS,'B' AS JFORM,'Transfer Gudang' AS NFORM,c.NO_NOTA AS BUKTI,A.REF,A.TGL AS TGL,'' AS RELASI,'' AS NRELASI,A.DR_GD,A.KE_GD AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TTRANSFERGUDANGA A inner join TTRANSFERGUDANGB B on A.NO_NOTA=B.NO_NOTA inner join TTRANSFERGUDANGC c on B.NO_NOTA=c.NO_NOTA and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            sQuery = sQuery & "union all" & vbCrLf

            '11. Penjualan Barang - K
            sQuery = sQuery + "select c.SN,'K' AS MK,c.INPOS,'C' AS JFORM,'Penjualan' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TJUALA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TJUALB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TJUALC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            sQuery = sQuery & "union all" & vbCrLf

            '12. Tukar Imei Beli - K
            sQuery = sQuery + "select SN_LAMA AS SN,'K' AS MK,INPOS2 AS INPOS,'D' as JFORM,'Tukar Imei Beli' AS NFORM,NO_FAKTUR AS BUKTI,REF,TGL AS TGL,SUPP AS RELASI,SUPPLIER AS NRELASI,GD,'' AS GD2,HARGA,KET,KLP,KODE FROM TTUKARSNBELI WHERE DATE(TGL) <= '" & sTGL & "'" & vbCrLf
            sQuery = sQuery & "union all" & vbCrLf

            '13. Tukar Imei Jual - Ganti - K
            sQuery = sQuery + "select SN2 AS SN,'K' AS MK,INPOS3 AS INPOS,'E' as JFORM,'Tukar Imei Jual - Ganti' AS NFORM,NO_FAKTUR AS BUKTI,REF,TGL AS TGL,PELANGGAN AS RELASI,NPELANGGAN AS NRELASI,GD2 AS GD,'' AS GD2,HARGA2 AS HARGA,KET,KLP2,KODE2 FROM TTUKARSNJUAL WHERE DATE(TGL) <= '" & sTGL & "'" & vbCrLf
            sQuery = sQuery & "union all" & vbCrLf

            '14. Adjustment Stock Keluar - K
            sQuery = sQuery + "select c.SN,'K' AS MK,c.INPOS,'F' AS JFORM,'Adjustment Stock Keluar' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,'' AS RELASI,'' AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TADJUSTMENTSTOCKC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where B.MK='KELUAR' AND DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            sQuery = sQuery & "union all" & vbCrLf

            '15. Tukar Tambah Keluar - K
            sQuery = sQuery + "select c.SN,'K' AS MK,c.INPOS,'G' AS JFORM,'Tukar Tambah Keluar' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TTUKARTAMBAHA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TTUKARTAMBAHB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TTUKARTAMBAHC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where B.TIPE_BARANG='K' AND DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            ' Received returns are split on C.GANTI_BARANG. When it is empty, the row keeps the
            ' returned item's KLP and KODE. When it is not empty, segment 17 substitutes GANTI_KLP
            ' and GANTI_KODE, so the MBARANG join names, prices and marks up the row as the
            ' replacement item.
            sQuery = sQuery & "union all" & vbCrLf

            '16. Terima Retur Supplier - Tidak Ganti Barang - M
            sQuery = sQuery + "select c.SN,'M' AS MK,c.INPOS,'I' AS JFORM,'Terima Retur' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TTERIMARETURA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TTERIMARETURB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TTERIMARETURC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & sTGL & "' AND C.GANTI_BARANG='' " & vbCrLf
            sQuery = sQuery & "union all" & vbCrLf

            '17. Terima Retur Supplier - Tukar Barang - M
            sQuery = sQuery + "select c.SN,'M' AS MK,c.INPOS,'I' AS JFORM,'Terima Retur' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.GANTI_KLP AS KLP,C.GANTI_KODE AS KODE from TTERIMARETURA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TTERIMARETURB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TTERIMARETURC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & sTGL & "' AND C.GANTI_BARANG<>'' " & vbCrLf
            ' This is the same GANTI_BARANG split as segments 16 and 17, applied to the 'K' rows
            ' from TGANTIRETUR.
            sQuery = sQuery & "union all" & vbCrLf

            '18. Pengembalian Retur Pelanggan - Tidak Ganti Barang - K
            sQuery = sQuery + "select c.SN,'K' AS MK,c.INPOS,'J' AS JFORM,'Ganti Retur' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TGANTIRETURA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TGANTIRETURB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TGANTIRETURC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & sTGL & "' AND C.GANTI_BARANG='' " & vbCrLf
            sQuery = sQuery & "union all" & vbCrLf

            '19. Pengembalian Retur Pelanggan - Tukar Barang - K
            sQuery = sQuery + "select c.SN,'K' AS MK,c.INPOS,'J' AS JFORM,'Ganti Retur' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.GANTI_KLP AS KLP,C.GANTI_KODE AS KODE from TGANTIRETURA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TGANTIRETURB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TGANTIRETURC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & sTGL & "' AND C.GANTI_BARANG<>'' " & vbCrLf
            sQuery = sQuery & "union all" & vbCrLf

            '20. Retur Pembelian Supplier - K
            sQuery = sQuery + "select c.SN,'K' AS MK,c.INPOS,'A2' AS JFORM,'Retur Service Supplier' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TRETURBELI2A A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TRETURBELI2B B on A.NO_FAKTUR=B.NO_FAKTUR inner join TRETURBELI2C c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            sQuery = sQuery & "union all" & vbCrLf

            '21. Retur Penjualan Langsung dari Pelanggan - M
            sQuery = sQuery + "select c.SN,'M' AS MK,c.INPOS,'4A' AS JFORM,'Retur Service Pelanggan' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,c.HPP_SN AS HARGA,A.KET,C.KLP,C.KODE  from TRETURJUAL2A A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TRETURJUAL2B B on A.NO_FAKTUR=B.NO_FAKTUR inner join TRETURJUAL2C c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            ' TTERIMARETUR2 yields a 'K' row for SN_RETUR only when it differs from SN, and
            ' segment 23 yields an 'M' row for SN. If the serial comes back unchanged, only the
            ' 'M' row exists.
            sQuery = sQuery & "union all" & vbCrLf

            '22. Terima Service Supplier - K
            sQuery = sQuery + "select b.SN_RETUR AS SN,'K' AS MK,b.INPOS_RETUR AS INPOS,'K1' AS JFORM,'Terima Service Supplier (Imei Retur)' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,b.GD_RETUR AS GD,'' AS GD2,B.HARGA_RETUR AS HARGA,A.KET,b.KLP_RETUR AS KLP,b.KODE_RETUR AS KODE from TTERIMARETUR2A A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TTERIMARETUR2B B on A.NO_FAKTUR=B.NO_FAKTUR where DATE(A.TGL) <= '" & sTGL & "' and b.SN_RETUR<>b.SN" & vbCrLf
            sQuery = sQuery & "union all" & vbCrLf

            '23. Terima Service Supplier - M
            sQuery = sQuery + "select b.SN,'M' AS MK,b.INPOS,'K2' AS JFORM,'Terima Service Supplier (Imei Ganti)' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,b.KLP,b.KODE from TTERIMARETUR2A A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TTERIMARETUR2B B on A.NO_FAKTUR=B.NO_FAKTUR where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            ' Segments 24 and 25 price their rows with NILAI_RETUR rather than a purchase price,
            ' so HARGA_BELI is that value after markup.
            sQuery = sQuery & "union all" & vbCrLf

            '24. Uang Service Supplier - K
            sQuery = sQuery + "select b.SN,'K' AS MK,b.INPOS,'M1' AS JFORM,'Terima Uang Service' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,b.GD,'' AS GD2,B.NILAI_RETUR AS HARGA,A.KET,b.KLP,b.KODE from TTERIMAUANGA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TTERIMAUANGB B on A.NO_FAKTUR=B.NO_FAKTUR where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            sQuery = sQuery & "union all" & vbCrLf

            '25. Potong Service Supplier - K
            sQuery = sQuery + "select b.SN,'K' AS MK,b.INPOS,'N1' AS JFORM,'Potong Nota Supplier' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,b.GD,'' AS GD2,B.NILAI_RETUR AS HARGA,A.KET,b.KLP,b.KODE from TPOTONGNOTA1A A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TPOTONGNOTA1B B on A.NO_FAKTUR=B.NO_FAKTUR where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            ' Segments 26, 28 and 29 take MK from MK_RETUR instead of a fixed letter. Any value
            ' other than 'M' or 'K' is discarded by the outer WHERE. Segment 26 also requires
            ' GANTI_LANGSUNG 'Y' and a changed serial.
            sQuery = sQuery & "union all" & vbCrLf

            '26. Ganti Service Pelanggan - M
            sQuery = sQuery + "select b.SN_RETUR AS SN,b.MK_RETUR AS MK,b.INPOS_RETUR AS INPOS,'L1' AS JFORM,'Ganti Service Pelanggan (Imei Retur)' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,b.GD_RETUR AS GD,'' AS GD2,B.HPP_RETUR AS HARGA,A.KET,b.KLP_RETUR AS KLP,b.KODE_RETUR AS KODE from TGANTIRETUR2A A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TGANTIRETUR2B B on A.NO_FAKTUR=B.NO_FAKTUR where DATE(A.TGL) <= '" & sTGL & "' AND B.GANTI_LANGSUNG='Y' and b.SN_RETUR<>b.SN" & vbCrLf
            sQuery = sQuery & "union all" & vbCrLf

            '27. Ganti Service Pelanggan - K
            sQuery = sQuery + "select b.SN,'K' AS MK,b.INPOS,'L2' AS JFORM,'Ganti Service Pelanggan (Imei Ganti)' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,b.KLP,b.KODE from TGANTIRETUR2A A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TGANTIRETUR2B B on A.NO_FAKTUR=B.NO_FAKTUR where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            sQuery = sQuery & "union all" & vbCrLf

            '28. Uang Service Pelanggan - M
            sQuery = sQuery + "select b.SN,b.MK_RETUR AS MK,b.INPOS,'M2' AS JFORM,'Ganti Uang Service' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,b.GD,'' AS GD2,B.NILAI_RETUR AS HARGA,A.KET,b.KLP,b.KODE from TGANTIUANGA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TGANTIUANGB B on A.NO_FAKTUR=B.NO_FAKTUR where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            sQuery = sQuery & "union all" & vbCrLf

            '29. Potong Service Pelanggan - M
            sQuery = sQuery + "select b.SN,b.MK_RETUR AS MK,b.INPOS,'N2' AS JFORM,'Potong Nota Pelanggan' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,b.GD,'' AS GD2,B.NILAI_RETUR AS HARGA,A.KET,b.KLP,b.KODE from TPOTONGNOTA2A A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TPOTONGNOTA2B B on A.NO_FAKTUR=B.NO_FAKTUR where DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
            ' Segments 30 to 34 are appended only when sVersi is Cellular or Grosir. For any other
            ' value, the union ends with segment 29.
            Select Case sVersi
                Case eVersi.Cellular, eVersi.Grosir
                    sQuery = sQuery & "union all" & vbCrLf

                    '30. Potong Nota Service Pelanggan- M
                    sQuery = sQuery + "select A.SN,'M' AS MK,A.INPOS,'S4' AS JFORM,'Potong Nota Service Pelanggan' AS NFORM,A.NO_FAKTUR AS BUKTI,'' AS REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,A.GD,'' AS GD2,NILAI_SR AS HARGA," & _
                    "A.KET1 AS KET,A.KLP,A.KODE from TPOTONGNOTASERVICE A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE WHERE A.STOCK='Y' AND DATE(A.TGL) <= '" & sTGL & "'"


                    ' NILAI_PR prices the 'K' row from TPOTONGNOTASERVICE2. As in segment 30, only
                    ' rows with STOCK 'Y' are included.
                    sQuery = sQuery & "union all" & vbCrLf
                    '31. Potong Nota Service Supplier- K
                    sQuery = sQuery + "select A.SN,'K' AS MK,A.INPOS,'S4B' AS JFORM,'Potong Nota Service Supplier' AS NFORM,A.NO_FAKTUR AS BUKTI,'' AS REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,A.GD,'' AS GD2,NILAI_PR AS HARGA," & _
                    "A.KET1 AS KET,A.KLP,A.KODE from TPOTONGNOTASERVICE2 A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE WHERE A.STOCK='Y' AND DATE(A.TGL) <= '" & sTGL & "'"

                    ' The swap 'M' row for SN requires KIRIM to be null or 'N'. The matching 'K'
                    ' row for SN2 in segment 33 has no KIRIM filter, so it is produced for every
                    ' swap up to the date.
                    sQuery = sQuery & "union all" & vbCrLf
                    '32. Swap Stock Service - M
                    sQuery = sQuery + "select SN AS SN,'M' AS MK,INPOS AS INPOS,'S5' as JFORM,'Swap Stock Service' AS NFORM,NO_FAKTUR AS BUKTI,'' AS REF,TGL AS TGL,TERIMA AS RELASI,(SELECT NAMA FROM MPELANGGAN WHERE KODE=TERIMA) AS NRELASI,GD,'' AS GD2,HPP_PLUS AS HARGA,KET1 AS KET,KLP,KODE FROM TSWAPSTOCKSERVICE WHERE IFNULL(KIRIM,'N')='N' AND DATE(TGL) <= '" & sTGL & "'" & vbCrLf
                    sQuery = sQuery & "union all" & vbCrLf
                    '33. Swap Stock Service - K
                    sQuery = sQuery + "select SN2 AS SN,'K' AS MK,INPOS3 AS INPOS,'S5B' as JFORM,'Swap Stock Service - Tukar' AS NFORM,NO_FAKTUR AS BUKTI,'' AS REF,TGL AS TGL,TERIMA AS RELASI,(SELECT NAMA FROM MPELANGGAN WHERE KODE=TERIMA) AS NRELASI,GD2 AS GD,'' AS GD2,HPP_MIN AS HARGA,KET1 AS KET,KLP2,KODE2 FROM TSWAPSTOCKSERVICE WHERE DATE(TGL) <= '" & sTGL & "'" & vbCrLf
                    ' For TKEMBALISERVICE lines with MILIK_SENDIRI 'Y', an empty SN2 gives an 'M'
                    ' row for SN. A non-empty SN2 gives a 'K' row for SN and an 'M' row for SN2
                    ' instead. The SN rows carry HARGA 0, so HARGA_BELI is 0 under percentage
                    ' markup, or equal to MARKUP under flat markup.
                    sQuery = sQuery & "union all" & vbCrLf
                    '34.Service Kembali - M
                    sQuery = sQuery + "select B.SN AS SN,'M' AS MK,B.INPOS,'S6' AS JFORM,'Service Kembali' AS NFORM,B.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,0 AS HARGA,A.KET,B.KLP,B.KODE from TKEMBALISERVICEA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TKEMBALISERVICEB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MILIK_SENDIRI='Y' AND IFNULL(B.SN2,'')='' AND DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
                    sQuery = sQuery & "union all" & vbCrLf
                    '34.Service Kembali - K
                    sQuery = sQuery + "select B.SN AS SN,'K' AS MK,B.INPOS,'S6' AS JFORM,'Service Kembali' AS NFORM,B.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,0 AS HARGA,A.KET,B.KLP,B.KODE from TKEMBALISERVICEA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TKEMBALISERVICEB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MILIK_SENDIRI='Y' AND IFNULL(B.SN2,'')<>'' AND DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf
                    ' The SN2 side is priced at NILAI_HPP and uses INPOS2. It keeps the line's KLP
                    ' and KODE.
                    sQuery = sQuery & "union all" & vbCrLf
                    '34.Service Kembali - SWAP - M
                    sQuery = sQuery + "select B.SN2 AS SN,'M' AS MK,B.INPOS2 AS INPOS,'S6B' AS JFORM,'Service Kembali - SWAP' AS NFORM,B.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,NILAI_HPP AS HARGA,A.KET,B.KLP,B.KODE from TKEMBALISERVICEA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TKEMBALISERVICEB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MILIK_SENDIRI='Y' AND B.SN2<>'' AND DATE(A.TGL) <= '" & sTGL & "'" & vbCrLf

            End Select
            ' The inner join drops movements whose KLP and KODE have no MBARANG row, because the
            ' name, unit and markup all come from there.
            sQuery = sQuery & ") T1 INNER JOIN MBARANG ON T1.KLP=MBARANG.KLP AND T1.KODE=MBARANG.KODE WHERE T1.MK IN ('M','K') " & vbCrLf
            ExecuteSQL(sQuery)

            sSQL = "INSERT INTO LPERSEDIAANAKHIR(UID,MK,KLP,KODE,NAMA,STD_BELI,STD_JUAL,QTY,SATUAN,TRACKING,JUMLAH,GD,INPOS,SN,BUKTI,RELASI,HARGA_BELI,SORT1,SORT2,TGL) " & vbCrLf
            ' For each SN, the subquery finds its highest INPOS across this user's temp rows. Only
            ' a row at that INPOS and tagged 'M' is copied. Example: a serial with INPOS 1 'M'
            ' (purchase) and INPOS 2 'K' (sale) is dropped. If a return then adds INPOS 3 'M', it
            ' is kept. If several rows share an SN and its highest INPOS, each of those tagged 'M'
            ' is copied.
            sSQL = sSQL & "SELECT '" & sUserName & "',A.MK,A.KLP,A.KODE,A.NAMA,A.STD_BELI,A.STD_JUAL,A.QTY,A.SATUAN,A.TRACKING,A.JUMLAH,A.GD,A.INPOS,A.SN,A.BUKTI,A.RELASI,A.HARGA_BELI,A.SORT1,A.SORT2,A.TGL FROM LPERSEDIAANAKHIRTemp AS A INNER JOIN " &
                        "(SELECT SN,MAX(INPOS) AS INPOS FROM LPERSEDIAANAKHIRTemp WHERE UID='" & sUserName & "' GROUP BY SN) AS B ON A.SN=B.SN AND A.INPOS=B.INPOS WHERE A.MK='M' AND A.UID='" & sUserName & "'"

            ExecuteSQL(sSQL)
        Catch ex As Exception
            ' On failure, the message is shown and 0 is returned before the second pass runs. A
            ' caller therefore gets the same 0 as for an empty stock.
            MsgBox(ex.Message)
            Return 0
        End Try

        ' Second pass: this runs only after the first succeeded. It adds one row per item,
        ' warehouse and tracking value to the same per-user table.
        Try

            Dim sSORT1 As String = "''"
            Dim sSORT2 As String = "''"
            ' Counted items are valued at the average inbound cost of their group, JUMLAH divided
            ' by QTY_HPP, then marked up the same way as serial items. Example: 10 bought at 100
            ' plus a sales return of 2 with TOTAL 220 give JUMLAH 1,220 over QTY_HPP 12, an
            ' average of about 101.67. After 5 are sold, QTY is 7. Outbound rows carry QTY_HPP 0
            ' and JUMLAH 0, so they change the quantity but not the average. A group with no
            ' inbound rows has QTY_HPP 0 and so no usable average: its buying price is 0.
            Dim sHARGA_BELI As String = "CASE WHEN T1.QTY_HPP=0 THEN 0 WHEN MBARANG.JMARKUP=0 THEN (T1.JUMLAH/T1.QTY_HPP)+((T1.JUMLAH/T1.QTY_HPP)*(MBARANG.MARKUP/100)) ELSE (T1.JUMLAH/T1.QTY_HPP)+MBARANG.MARKUP END"
            Dim sQuery As String = ""

            sQuery = "INSERT INTO LPERSEDIAANAKHIR(UID,MK,KLP,KODE,NAMA,STD_BELI,STD_JUAL,QTY,SATUAN,TRACKING,JUMLAH,GD,INPOS,SN,BUKTI,RELASI,HARGA_BELI,SORT1,SORT2) " & vbCrLf
            ' Every group is written with MK 'M' and '-' in INPOS, SN, BUKTI and RELASI, and TGL
            ' is left out of the column list. For TRACKING '4', QTY already holds a money amount,
            ' so HARGA_BELI is 1 and QTY*HARGA_BELI is that amount. Example: a TOTAL 500,000
            ' purchase and a sale of 3 at HPP 50,000 with NILAI_DISC 10,000 net to QTY 500,000 −
            ' 140,000 = 360,000.
            sQuery = sQuery + "SELECT '" & sUserName & "','M' AS MK,T1.KLP,T1.KODE,T1.NAMA,MBARANG.HBELI AS STD_BELI,MBARANG.HJUAL AS STD_JUAL,T1.QTY,MBARANG.SATUAN,T1.TRACKING,T1.JUMLAH,T1.GD,'-' AS INPOS,'-' AS SN,'-' AS BUKTI,'-' AS RELASI,CASE WHEN T1.TRACKING='4' THEN 1 ELSE " & sHARGA_BELI & " END AS HARGA_BELI," & sSORT1 & " AS SORT1," & sSORT2 & " AS SORT2 FROM(" & vbCrLf

            ' Quantities, QTY_HPP and JUMLAH are summed per KLP, KODE, NAMA, GD and TRACKING.
            ' Because NAMA is taken from each movement line, lines for the same item with
            ' different names fall into separate groups.
            sQuery = sQuery + "SELECT T2.KLP,T2.KODE,NAMA,SUM(T2.QTY) AS QTY,T2.GD,T2.TRACKING,SUM(QTY_HPP) AS QTY_HPP,SUM(T2.JUMLAH) AS JUMLAH FROM(" & vbCrLf

            ' In every segment, TRACKING '4' rows put TOTAL in QTY and 0 in QTY_HPP, and '2' rows
            ' put units in both. Only segments whose QTY_HPP or JUMLAH is non-zero move the
            ' average cost. The text in the MK column is not read later.
            sQuery = sQuery + "SELECT A.CABANG,A.TGL,'BELI' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE B.QTY END AS QTY_HPP,B.HARGA*B.QTY AS JUMLAH FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4') " & vbCrLf

            sQuery = sQuery + vbCrLf
            sQuery = sQuery + "UNION ALL" & vbCrLf
            ' Purchases count their units into QTY_HPP and add HARGA*QTY to JUMLAH, just as the
            ' opening balance does.
            sQuery = sQuery + "SELECT A.CABANG,A.TGL,'BELI' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE B.QTY END AS QTY_HPP,B.HARGA*B.QTY AS JUMLAH FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            sQuery = sQuery + vbCrLf
            sQuery = sQuery + "UNION ALL" & vbCrLf
            ' Sales returns add B.TOTAL to JUMLAH, unlike purchases, which use HARGA*QTY.
            sQuery = sQuery + "SELECT A.CABANG,A.TGL,'RJUAL' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE B.QTY END AS QTY_HPP,B.TOTAL AS JUMLAH FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            sQuery = sQuery + vbCrLf
            sQuery = sQuery + "UNION ALL" & vbCrLf
            ' Only transfers with a non-empty USER_TERIMA count. Each is added at KE_GD here and
            ' subtracted from DR_GD by the 'MINUS' segment below, so across all warehouses the
            ' quantity nets to zero. The destination side also adds SUM(B.TOTAL) to JUMLAH, which
            ' feeds its average cost.
            sQuery = sQuery + "SELECT A.CABANG,A.TGL,'PLUS' AS MK,A.KE_GD,CASE WHEN B.TRACKING='4' THEN SUM(B.TOTAL) ELSE SUM(B.QTY) END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE SUM(B.QTY) END AS QTY_HPP,SUM(B.TOTAL) AS JUMLAH FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE IFNULL(A.USER_TERIMA,'')<>'' AND B.TRACKING IN ('2','4')" & vbCrLf
            sQuery = sQuery + "GROUP BY A.TGL,A.CABANG,A.KE_GD,B.KLP,B.KODE,B.NAMA" & vbCrLf
            sQuery = sQuery + vbCrLf
            sQuery = sQuery + "UNION ALL" & vbCrLf
            sQuery = sQuery + "SELECT A.CABANG,A.TGL,'PLUS' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE B.QTY END AS QTY_HPP,B.HARGA*B.QTY AS JUMLAH FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MK='MASUK' AND B.TRACKING IN ('2','4')" & vbCrLf
            sQuery = sQuery + vbCrLf
            sQuery = sQuery + "UNION ALL" & vbCrLf
            ' For TRACKING '4', a sale subtracts (HPP*QTY)−NILAI_DISC, a money amount, rather than
            ' units. Outbound segments such as this one set QTY_HPP and JUMLAH to 0.
            sQuery = sQuery + "SELECT A.CABANG,A.TGL,'JUAL' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN ((B.HPP*B.QTY)-B.NILAI_DISC)*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            sQuery = sQuery + vbCrLf
            sQuery = sQuery + "UNION ALL" & vbCrLf
            sQuery = sQuery + "SELECT A.CABANG,A.TGL,'RBELI' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TRETURBELIA A INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            sQuery = sQuery + vbCrLf
            sQuery = sQuery + "UNION ALL" & vbCrLf
            sQuery = sQuery + "SELECT A.CABANG,A.TGL,'MINUS' AS MK,A.DR_GD,CASE WHEN B.TRACKING='4' THEN SUM(B.TOTAL)*-1 ELSE SUM(B.QTY)*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE IFNULL(A.USER_TERIMA,'')<>'' AND B.TRACKING IN ('2','4')" & vbCrLf
            sQuery = sQuery + "GROUP BY A.TGL,A.CABANG,A.DR_GD,B.KLP,B.KODE,B.NAMA" & vbCrLf
            sQuery = sQuery + vbCrLf
            sQuery = sQuery + "UNION ALL" & vbCrLf
            sQuery = sQuery + "SELECT A.CABANG,A.TGL,'MINUS' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MK='KELUAR' AND B.TRACKING IN ('2','4')" & vbCrLf
            sQuery = sQuery + vbCrLf
            sQuery = sQuery + "UNION ALL" & vbCrLf
            sQuery = sQuery + "SELECT A.CABANG,A.TGL,'TERIMA' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE B.QTY END AS QTY_HPP,B.HARGA*B.QTY AS JUMLAH FROM TTERIMARETURA A INNER JOIN TTERIMARETURB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            sQuery = sQuery + vbCrLf
            sQuery = sQuery + "UNION ALL" & vbCrLf
            sQuery = sQuery + "SELECT A.CABANG,A.TGL,'GANTI' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TGANTIRETURA A INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            sQuery = sQuery + vbCrLf
            sQuery = sQuery + "UNION ALL" & vbCrLf
            ' POS sales count only invoices with STATUS 'BAYAR'. These rows subtract units and are
            ' fixed to TRACKING '2', so they reduce only tracking-'2' groups for that item and
            ' warehouse.
            sQuery = sQuery + "SELECT '00' AS CABANG,A.TGL,'POS' AS MK,B.GD,B.QTY*-1 AS QTY,B.KLP,B.KODE,B.NAMA,'2' AS TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TPOSA A INNER JOIN TPOSB B ON A.INV=B.INV WHERE A.STATUS='BAYAR' " & vbCrLf

            ' This service-return deduction is included only when sVersi is Cellular or Grosir.
            Select Case sVersi
                Case eVersi.Cellular, eVersi.Grosir
                    sQuery = sQuery + "UNION ALL" & vbCrLf
                    sQuery = sQuery + "SELECT A.CABANG,A.TGL,'MINUS' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TPENGEMBALIANSERVICEA A INNER JOIN TPENGEMBALIANSERVICEC B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            End Select

            sQuery = sQuery + vbCrLf
            sQuery = sQuery + "UNION ALL" & vbCrLf
            sQuery = sQuery + "SELECT A.CABANG,A.TGL,'RBELI' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TRETURBELI2A A INNER JOIN TRETURBELI2B B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            sQuery = sQuery + vbCrLf
            sQuery = sQuery + "UNION ALL" & vbCrLf
            sQuery = sQuery + "SELECT A.CABANG,A.TGL,'RJUAL' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE B.QTY END AS QTY_HPP,B.TOTAL AS JUMLAH FROM TRETURJUAL2A A INNER JOIN TRETURJUAL2B B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            sQuery = sQuery + vbCrLf
            sQuery = sQuery + "UNION ALL" & vbCrLf
            ' Rows from TTERIMARETUR2C add quantity with QTY_HPP and JUMLAH at 0, so they raise
            ' the count without changing the average. The next segment uses the same 'TERIMA'
            ' label but negates the quantity.
            sQuery = sQuery + "SELECT '' AS CABANG,A.TGL,'TERIMA' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TTERIMARETUR2A A INNER JOIN TTERIMARETUR2C B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            sQuery = sQuery + vbCrLf
            sQuery = sQuery + "UNION ALL" & vbCrLf
            sQuery = sQuery + "SELECT '' AS CABANG,A.TGL,'TERIMA' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TGANTIRETUR2A A INNER JOIN TGANTIRETUR2C B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf

            sQuery = sQuery + vbCrLf
            ' The date filter is applied once to the whole union rather than in each segment, so
            ' every segment must supply a TGL column.
            sQuery = sQuery + ") T2 WHERE DATE(T2.TGL)<='" & sTGL & "' " & vbCrLf
            sQuery = sQuery + "GROUP BY T2.KLP,T2.KODE,T2.NAMA,T2.GD,T2.TRACKING" & vbCrLf
            sQuery = sQuery + ") T1" & vbCrLf
            ' Groups whose item is missing from MBARANG are dropped. STD_BELI and STD_JUAL are
            ' filled from MBARANG's HBELI and HJUAL.
            sQuery = sQuery + "INNER JOIN MBARANG ON T1.KLP=MBARANG.KLP AND T1.KODE=MBARANG.KODE" & vbCrLf

            ExecuteSQL(sQuery)

        Catch ex As Exception
            MsgBox(ex.Message)
            Return 0
        End Try

        ' This sums both passes for this user, skipping rows with QTY 0. Groups with negative QTY
        ' are included and reduce the total, and IFNULL yields 0 when no rows remain. Example: two
        ' serial units at 1,100,000 each plus a group with QTY 7 at about 101.67 give roughly
        ' 2,200,711.67.
        Return CDbl(GetFieldValue("LPERSEDIAANAKHIR", "QTY<>0 AND UID='" & sUserName & "'", "IFNULL(SUM(QTY*HARGA_BELI),0)", ""))


    End Function

End Class
