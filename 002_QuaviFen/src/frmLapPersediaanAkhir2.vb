' Builds, for the current user, a list of serial-numbered units still in stock on the chosen date.
' The first statement unions every inbound ('M') and outbound ('K') movement dated up to that day
' into LPERSEDIAANAKHIRTemp, one row per unit, tagged with the user name. The second statement
' keeps, for each serial, only the row with the highest INPOS, and copies it to LPERSEDIAANAKHIR
' when that latest movement is inbound. Sort choices and item filters shape the first statement,
' while warehouse and supplier filters apply only to the second, so the temp insert has to run
' first.
Imports BELREVEX.CELLULAR
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraReports.UI
Partial Public Class frmLapPersediaanAkhir2
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs two INSERT ... SELECT statements in order, each in its own Try block. If the first
    ''' fails, its message is shown and the second still runs against whatever rows the temp table
    ''' already holds for this user.
    ''' </summary>
    Private Sub CreateTempTable()
        ' Escapes a value before it is embedded in a quoted SQL literal, and turns Nothing into an
        ' empty string. Quotes are doubled, and so are backslashes, so a trailing backslash cannot
        ' escape the closing quote on servers that treat backslash as an escape character. For
        ' example, O'Neil\ becomes O''Neil\\.
        Dim sqlText As Func(Of String, String) = Function(v) If(v, "").Replace("\", "\\").Replace("'", "''")
        Try
            ' Starts as the SQL literal '' so SORT1 is an empty string when no sort box is ticked.
            ' The first ticked box in the chain wins. Options 2 and 3 are correlated subqueries,
            ' so the group name or the warehouse "code - name" label is resolved for each row.
            Dim sSort1 As String = "''"
            If CheckEdit0.Checked = True Then sSort1 = "MBARANG.NAMA" Else If CheckEdit1.Checked = True Then sSort1 = "MBARANG.PN" Else If CheckEdit2.Checked = True Then sSort1 = "(SELECT NAMA FROM MKLPBARANG WHERE KODE=T1.KLP)" Else If CheckEdit3.Checked = True Then sSort1 = "CONCAT(T1.GD,' - ',IFNULL((SELECT NAMA FROM MGUDANG WHERE KODE=T1.GD),''))"
            ' Same choice as sSort1, read from the second set of boxes to give the secondary sort
            ' key SORT2.
            Dim sSort2 As String = "''"
            If CheckEdit4.Checked = True Then sSort2 = "MBARANG.NAMA" Else If CheckEdit5.Checked = True Then sSort2 = "MBARANG.PN" Else If CheckEdit6.Checked = True Then sSort2 = "(SELECT NAMA FROM MKLPBARANG WHERE KODE=T1.KLP)" Else If CheckEdit7.Checked = True Then sSort2 = "CONCAT(T1.GD,' - ',IFNULL((SELECT NAMA FROM MGUDANG WHERE KODE=T1.GD),''))"
            ' Purchase price with the item's markup applied. When JMARKUP is 0, MARKUP is a
            ' percentage: a price of 1,000,000 with MARKUP 10 gives 1,100,000. Otherwise it is a
            ' flat amount: 1,000,000 with MARKUP 10 gives 1,000,010.
            Dim sHarga As String = "CASE WHEN MBARANG.JMARKUP=0 THEN T1.HARGA+(T1.HARGA*(MBARANG.MARKUP/100)) ELSE T1.HARGA+MBARANG.MARKUP END"
            Dim oSQLx As String = ""
            oSQLx = "INSERT INTO LPERSEDIAANAKHIRTemp(UID,MK,KLP,KODE,NAMA,STD_BELI,STD_JUAL,QTY,SATUAN,TRACKING,JUMLAH,GD,INPOS,SN,BUKTI,RELASI,HARGA_BELI,SORT1,SORT2,TGL) " & vbCrLf
            ' Every movement row stands for exactly one serial unit, so QTY and TRACKING are fixed
            ' at 1 and STD_BELI, STD_JUAL and JUMLAH at 0. RELASI is filled from NRELASI, the
            ' partner's name, not its code. The derived table T1 below is the union of all
            ' movement sources.
            oSQLx = oSQLx & "SELECT '" & sqlText(sUserName) & "',T1.MK,T1.KLP,T1.KODE,MBARANG.NAMA,0 AS STD_BELI,0 AS STD_JUAL,1 AS QTY,MBARANG.SATUAN,1 AS TRACKING,0 AS JUMLAH,T1.GD,T1.INPOS AS INPOS,T1.SN,T1.BUKTI,T1.NRELASI AS RELASI," & sHarga & " AS HARGA_BELI," & sSort1 & " AS SORT1," & sSort2 & " AS SORT2,T1.TGL FROM(" & vbCrLf
            ' Each branch yields the same column list in the same order (SN, MK, INPOS, JFORM,
            ' NFORM, BUKTI, REF, TGL, RELASI, NRELASI, GD, GD2, HARGA, KET, KLP, KODE), because
            ' UNION ALL matches columns by position. MK 'M' marks a unit coming in and 'K' a unit
            ' going out. JFORM and NFORM label the source document.
            oSQLx = oSQLx & "select c.SN,'M' AS MK,c.INPOS,'1' AS JFORM,'Persediaan Barang' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TPERSEDIAANAWALA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TPERSEDIAANAWALB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TPERSEDIAANAWALC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            oSQLx = oSQLx & "union all" & vbCrLf
            oSQLx = oSQLx & "select c.SN,'M' AS MK,c.INPOS,'2' AS JFORM,'Pembelian' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TBELIA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TBELIB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TBELIC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            oSQLx = oSQLx & "union all" & vbCrLf
            ' Transfers appear twice: here as an inbound row at the destination warehouse KE_GD,
            ' and in branch 'B' as an outbound row at the source DR_GD. Both rows carry the same
            ' c.INPOS.
            oSQLx = oSQLx & "select c.SN,'M' AS MK,c.INPOS,'3' AS JFORM,'Transfer Gudang' AS NFORM,c.NO_NOTA AS BUKTI,A.REF,A.TGL AS TGL,'' AS RELASI,'' AS NRELASI,A.KE_GD,A.KE_GD AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TTRANSFERGUDANGA A inner join TTRANSFERGUDANGB B on A.NO_NOTA=B.NO_NOTA inner join TTRANSFERGUDANGC c on B.NO_NOTA=c.NO_NOTA and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            oSQLx = oSQLx & "union all" & vbCrLf
            ' Sales returns value the unit at its recorded cost HPP_SN rather than the line price.
            oSQLx = oSQLx & "select c.SN,'M' AS MK,c.INPOS,'4' AS JFORM,'Retur Penjualan' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,c.HPP_SN AS HARGA,A.KET,C.KLP,C.KODE  from TRETURJUALA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TRETURJUALB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TRETURJUALC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            oSQLx = oSQLx & "union all" & vbCrLf
            ' A purchase serial swap produces two rows from the same record: SN2 comes in here
            ' with the second item's group, code, warehouse and price, and SN_LAMA goes out in
            ' branch 'D'.
            oSQLx = oSQLx & "select SN2 AS SN,'M' AS MK,INPOS3 AS INPOS,'5' as JFORM,'Tukar Imei Beli - Ganti' AS NFORM,NO_FAKTUR AS BUKTI,REF,TGL AS TGL,SUPP AS RELASI,SUPPLIER AS NRELASI,GD2 AS GD,'' AS GD2,HARGA2 AS HARGA,KET,KLP2,KODE2 FROM TTUKARSNBELI WHERE DATE(TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            oSQLx = oSQLx & "union all" & vbCrLf
            ' The sales serial swap mirrors the purchase one: the old serial returns to stock
            ' here, and the replacement SN2 leaves in branch 'E'.
            oSQLx = oSQLx & "select SN_LAMA AS SN,'M' AS MK,INPOS2 AS INPOS,'6' as JFORM,'Tukar Imei Jual' AS NFORM,NO_FAKTUR AS BUKTI,REF,TGL AS TGL,PELANGGAN AS RELASI,NPELANGGAN AS NRELASI,GD,'' AS GD2,HARGA,KET,KLP,KODE FROM TTUKARSNJUAL WHERE DATE(TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            oSQLx = oSQLx & "union all" & vbCrLf
            ' One adjustment table feeds both directions, split by B.MK: 'MASUK' rows here and
            ' 'KELUAR' rows in branch 'F'.
            oSQLx = oSQLx & "select c.SN,'M' AS MK,c.INPOS,'7' AS JFORM,'Adjustment Stock Masuk' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,'' AS RELASI,'' AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TADJUSTMENTSTOCKC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where B.MK='MASUK' AND DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            oSQLx = oSQLx & "union all" & vbCrLf
            ' Trade-in lines are split by TIPE_BARANG. 'M' lines are joined to suppliers here,
            ' while 'K' lines in branch 'G' are joined to customers.
            oSQLx = oSQLx & "select c.SN,'M' AS MK,c.INPOS,'8' AS JFORM,'Tukar Tambah Masuk' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TTUKARTAMBAHA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TTUKARTAMBAHB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TTUKARTAMBAHC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where B.TIPE_BARANG='M' AND DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            oSQLx = oSQLx & "union all" & vbCrLf
            oSQLx = oSQLx & "select c.SN,'K' AS MK,c.INPOS,'A' AS JFORM,'Retur Pembelian' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TRETURBELIA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TRETURBELIB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TRETURBELIC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            oSQLx = oSQLx & "union all" & vbCrLf
            ' Outbound side of a transfer at the source warehouse. When a transfer is a unit's
            ' latest movement, both of its rows tie on INPOS, and the final 'M' filter keeps the
            ' destination row.
            oSQLx = oSQLx & "select c.SN,'K' AS MK,c.INPOS,'B' AS JFORM,'Transfer Gudang' AS NFORM,c.NO_NOTA AS BUKTI,A.REF,A.TGL AS TGL,'' AS RELASI,'' AS NRELASI,A.DR_GD,A.KE_GD AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TTRANSFERGUDANGA A inner join TTRANSFERGUDANGB B on A.NO_NOTA=B.NO_NOTA inner join TTRANSFERGUDANGC c on B.NO_NOTA=c.NO_NOTA and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            oSQLx = oSQLx & "union all" & vbCrLf
            oSQLx = oSQLx & "select c.SN,'K' AS MK,c.INPOS,'C' AS JFORM,'Penjualan' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TJUALA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TJUALB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TJUALC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            oSQLx = oSQLx & "union all" & vbCrLf
            oSQLx = oSQLx & "select SN_LAMA AS SN,'K' AS MK,INPOS2 AS INPOS,'D' as JFORM,'Tukar Imei Beli' AS NFORM,NO_FAKTUR AS BUKTI,REF,TGL AS TGL,SUPP AS RELASI,SUPPLIER AS NRELASI,GD,'' AS GD2,HARGA,KET,KLP,KODE FROM TTUKARSNBELI WHERE DATE(TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            oSQLx = oSQLx & "union all" & vbCrLf
            oSQLx = oSQLx & "select SN2 AS SN,'K' AS MK,INPOS3 AS INPOS,'E' as JFORM,'Tukar Imei Jual - Ganti' AS NFORM,NO_FAKTUR AS BUKTI,REF,TGL AS TGL,PELANGGAN AS RELASI,NPELANGGAN AS NRELASI,GD2 AS GD,'' AS GD2,HARGA2 AS HARGA,KET,KLP2,KODE2 FROM TTUKARSNJUAL WHERE DATE(TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            oSQLx = oSQLx & "union all" & vbCrLf
            oSQLx = oSQLx & "select c.SN,'K' AS MK,c.INPOS,'F' AS JFORM,'Adjustment Stock Keluar' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,'' AS RELASI,'' AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TADJUSTMENTSTOCKC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where B.MK='KELUAR' AND DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            oSQLx = oSQLx & "union all" & vbCrLf
            oSQLx = oSQLx & "select c.SN,'K' AS MK,c.INPOS,'G' AS JFORM,'Tukar Tambah Keluar' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TTUKARTAMBAHA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TTUKARTAMBAHB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TTUKARTAMBAHC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where B.TIPE_BARANG='K' AND DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            oSQLx = oSQLx & "union all" & vbCrLf
            ' A received return with no replacement item keeps the unit under its own group and
            ' code. The branch below covers the case where GANTI_BARANG is filled, and there the
            ' unit is booked under GANTI_KLP/GANTI_KODE, so the stock row follows the replacement
            ' item.
            oSQLx = oSQLx & "select c.SN,'M' AS MK,c.INPOS,'I' AS JFORM,'Terima Retur' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TTERIMARETURA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TTERIMARETURB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TTERIMARETURC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "' AND C.GANTI_BARANG='' " & vbCrLf
            oSQLx = oSQLx & "union all" & vbCrLf
            oSQLx = oSQLx & "select c.SN,'M' AS MK,c.INPOS,'I' AS JFORM,'Terima Retur' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.GANTI_KLP AS KLP,C.GANTI_KODE AS KODE from TTERIMARETURA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TTERIMARETURB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TTERIMARETURC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "' AND C.GANTI_BARANG<>'' " & vbCrLf
            oSQLx = oSQLx & "union all" & vbCrLf
            ' Same split as Terima Retur: outgoing replacements are booked under the original item
            ' when GANTI_BARANG is empty and under GANTI_KLP/GANTI_KODE otherwise.
            oSQLx = oSQLx & "select c.SN,'K' AS MK,c.INPOS,'J' AS JFORM,'Ganti Retur' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TGANTIRETURA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TGANTIRETURB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TGANTIRETURC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "' AND C.GANTI_BARANG='' " & vbCrLf
            oSQLx = oSQLx & "union all" & vbCrLf
            oSQLx = oSQLx & "select c.SN,'K' AS MK,c.INPOS,'J' AS JFORM,'Ganti Retur' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.GANTI_KLP AS KLP,C.GANTI_KODE AS KODE from TGANTIRETURA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TGANTIRETURB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TGANTIRETURC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "' AND C.GANTI_BARANG<>'' " & vbCrLf
            oSQLx = oSQLx & "union all" & vbCrLf
            oSQLx = oSQLx & "select c.SN,'K' AS MK,c.INPOS,'A2' AS JFORM,'Retur Service Supplier' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TRETURBELI2A A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TRETURBELI2B B on A.NO_FAKTUR=B.NO_FAKTUR inner join TRETURBELI2C c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            oSQLx = oSQLx & "union all" & vbCrLf
            ' Customer service returns, like sales returns, take their value from HPP_SN.
            oSQLx = oSQLx & "select c.SN,'M' AS MK,c.INPOS,'4A' AS JFORM,'Retur Service Pelanggan' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,c.HPP_SN AS HARGA,A.KET,C.KLP,C.KODE  from TRETURJUAL2A A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TRETURJUAL2B B on A.NO_FAKTUR=B.NO_FAKTUR inner join TRETURJUAL2C c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            oSQLx = oSQLx & "union all" & vbCrLf
            ' The returned serial is removed only when the supplier sent back a different serial.
            ' When SN_RETUR equals SN, only the inbound K2 row below is produced for that line.
            oSQLx = oSQLx & "select b.SN_RETUR AS SN,'K' AS MK,b.INPOS_RETUR AS INPOS,'K1' AS JFORM,'Terima Service Supplier (Imei Retur)' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,b.GD_RETUR AS GD,'' AS GD2,B.HARGA_RETUR AS HARGA,A.KET,b.KLP_RETUR AS KLP,b.KODE_RETUR AS KODE from TTERIMARETUR2A A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TTERIMARETUR2B B on A.NO_FAKTUR=B.NO_FAKTUR where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "' and b.SN_RETUR<>b.SN" & vbCrLf
            oSQLx = oSQLx & "union all" & vbCrLf
            oSQLx = oSQLx & "select b.SN,'M' AS MK,b.INPOS,'K2' AS JFORM,'Terima Service Supplier (Imei Ganti)' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,b.KLP,b.KODE from TTERIMARETUR2A A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TTERIMARETUR2B B on A.NO_FAKTUR=B.NO_FAKTUR where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            oSQLx = oSQLx & "union all" & vbCrLf
            ' The supplier paid for the unit instead of replacing it, so the serial leaves stock
            ' at NILAI_RETUR. The same pattern applies to the supplier credit note in N1.
            oSQLx = oSQLx & "select b.SN,'K' AS MK,b.INPOS,'M1' AS JFORM,'Terima Uang Service' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,b.GD,'' AS GD2,B.NILAI_RETUR AS HARGA,A.KET,b.KLP,b.KODE from TTERIMAUANGA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TTERIMAUANGB B on A.NO_FAKTUR=B.NO_FAKTUR where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            oSQLx = oSQLx & "union all" & vbCrLf
            oSQLx = oSQLx & "select b.SN,'K' AS MK,b.INPOS,'N1' AS JFORM,'Potong Nota Supplier' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,b.GD,'' AS GD2,B.NILAI_RETUR AS HARGA,A.KET,b.KLP,b.KODE from TPOTONGNOTA1A A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TPOTONGNOTA1B B on A.NO_FAKTUR=B.NO_FAKTUR where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            oSQLx = oSQLx & "union all" & vbCrLf
            ' The direction comes from the stored MK_RETUR column rather than a constant. Only
            ' direct replacements (GANTI_LANGSUNG 'Y') with a different serial produce this row.
            oSQLx = oSQLx & "select b.SN_RETUR AS SN,b.MK_RETUR AS MK,b.INPOS_RETUR AS INPOS,'L1' AS JFORM,'Ganti Service Pelanggan (Imei Retur)' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,b.GD_RETUR AS GD,'' AS GD2,B.HPP_RETUR AS HARGA,A.KET,b.KLP_RETUR AS KLP,b.KODE_RETUR AS KODE from TGANTIRETUR2A A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TGANTIRETUR2B B on A.NO_FAKTUR=B.NO_FAKTUR where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "' AND B.GANTI_LANGSUNG='Y' and b.SN_RETUR<>b.SN" & vbCrLf
            oSQLx = oSQLx & "union all" & vbCrLf
            oSQLx = oSQLx & "select b.SN,'K' AS MK,b.INPOS,'L2' AS JFORM,'Ganti Service Pelanggan (Imei Ganti)' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,A.KET,b.KLP,b.KODE from TGANTIRETUR2A A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TGANTIRETUR2B B on A.NO_FAKTUR=B.NO_FAKTUR where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            oSQLx = oSQLx & "union all" & vbCrLf
            ' M2 and N2 also take their direction from MK_RETUR. Any value other than 'M' or 'K'
            ' is dropped by the outer WHERE.
            oSQLx = oSQLx & "select b.SN,b.MK_RETUR AS MK,b.INPOS,'M2' AS JFORM,'Ganti Uang Service' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,b.GD,'' AS GD2,B.NILAI_RETUR AS HARGA,A.KET,b.KLP,b.KODE from TGANTIUANGA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TGANTIUANGB B on A.NO_FAKTUR=B.NO_FAKTUR where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            oSQLx = oSQLx & "union all" & vbCrLf
            oSQLx = oSQLx & "select b.SN,b.MK_RETUR AS MK,b.INPOS,'N2' AS JFORM,'Potong Nota Pelanggan' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,b.GD,'' AS GD2,B.NILAI_RETUR AS HARGA,A.KET,b.KLP,b.KODE from TPOTONGNOTA2A A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TPOTONGNOTA2B B on A.NO_FAKTUR=B.NO_FAKTUR where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            ' These service branches are appended only for the Service and ServiceTrading
            ' editions. Other editions omit these movement sources.
            Select Case sVersi
                Case eVersi.Service, eVersi.ServiceTrading
                    oSQLx = oSQLx & "union all" & vbCrLf
                    oSQLx = oSQLx & "select A.SN,'M' AS MK,A.INPOS,'S4' AS JFORM,'Potong Nota Service Pelanggan' AS NFORM,A.NO_FAKTUR AS BUKTI,'' AS REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,A.GD,'' AS GD2,NILAI_SR AS HARGA,A.KET1 AS KET,A.KLP,A.KODE from TPOTONGNOTASERVICE A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE WHERE A.STOCK='Y' AND DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'"
                    oSQLx = oSQLx & "union all" & vbCrLf
                    oSQLx = oSQLx & "select A.SN,'K' AS MK,A.INPOS,'S4B' AS JFORM,'Potong Nota Service Supplier' AS NFORM,A.NO_FAKTUR AS BUKTI,'' AS REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,A.GD,'' AS GD2,NILAI_PR AS HARGA,A.KET1 AS KET,A.KLP,A.KODE from TPOTONGNOTASERVICE2 A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE WHERE A.STOCK='Y' AND DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'"

                    oSQLx = oSQLx & "union all" & vbCrLf
                    ' Swapped-in service units count as inbound only while KIRIM is 'N' or null.
                    ' The outbound SN2 row below has no such condition.
                    oSQLx = oSQLx & "select SN AS SN,'M' AS MK,INPOS AS INPOS,'S5' as JFORM,'Swap Stock Service' AS NFORM,NO_FAKTUR AS BUKTI,'' AS REF,TGL AS TGL,TERIMA AS RELASI,(SELECT NAMA FROM MPELANGGAN WHERE KODE=TERIMA) AS NRELASI,GD,'' AS GD2,HPP_PLUS AS HARGA,KET1 AS KET,KLP,KODE FROM TSWAPSTOCKSERVICE WHERE IFNULL(KIRIM,'N')='N' AND DATE(TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                    oSQLx = oSQLx & "union all" & vbCrLf
                    oSQLx = oSQLx & "select SN2 AS SN,'K' AS MK,INPOS3 AS INPOS,'S5B' as JFORM,'Swap Stock Service - Tukar' AS NFORM,NO_FAKTUR AS BUKTI,'' AS REF,TGL AS TGL,TERIMA AS RELASI,(SELECT NAMA FROM MPELANGGAN WHERE KODE=TERIMA) AS NRELASI,GD2 AS GD,'' AS GD2,HPP_MIN AS HARGA,KET1 AS KET,KLP2,KODE2 FROM TSWAPSTOCKSERVICE WHERE DATE(TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf

                    oSQLx = oSQLx & "union all" & vbCrLf
                    ' Among units returned from service and marked MILIK_SENDIRI 'Y', those
                    ' without an SN2 come back into stock at zero value. Those with an SN2 send
                    ' the original serial out below and bring SN2 in at NILAI_HPP.
                    oSQLx = oSQLx & "select B.SN AS SN,'M' AS MK,B.INPOS,'S6' AS JFORM,'Service Kembali' AS NFORM,B.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,0 AS HARGA,A.KET,B.KLP,B.KODE from TKEMBALISERVICEA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TKEMBALISERVICEB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MILIK_SENDIRI='Y' AND IFNULL(B.SN2,'')='' AND DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                    oSQLx = oSQLx & "union all" & vbCrLf
                    oSQLx = oSQLx & "select B.SN AS SN,'K' AS MK,B.INPOS,'S6' AS JFORM,'Service Kembali' AS NFORM,B.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,0 AS HARGA,A.KET,B.KLP,B.KODE from TKEMBALISERVICEA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TKEMBALISERVICEB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MILIK_SENDIRI='Y' AND IFNULL(B.SN2,'')<>'' AND DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                    oSQLx = oSQLx & "union all" & vbCrLf
                    oSQLx = oSQLx & "select B.SN2 AS SN,'M' AS MK,B.INPOS2 AS INPOS,'S6B' AS JFORM,'Service Kembali - SWAP' AS NFORM,B.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,NILAI_HPP AS HARGA,A.KET,B.KLP,B.KODE from TKEMBALISERVICEA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TKEMBALISERVICEB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MILIK_SENDIRI='Y' AND B.SN2<>'' AND DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf

            End Select
            ' The inner join drops any movement whose group and code have no MBARANG record. Those
            ' rows are therefore never counted.
            oSQLx = oSQLx & ") T1 INNER JOIN MBARANG ON T1.KLP=MBARANG.KLP AND T1.KODE=MBARANG.KODE WHERE T1.MK IN ('M','K') " & vbCrLf
            ' Item filters are exclusive and checked in order: the PN range first, then the exact
            ' item code, then the item group. Only the first one that is filled is applied.
            If txtPN_d.Text <> "" Then
                ' A PN containing % is used as a LIKE pattern, and the upper-bound box is ignored.
                If txtPN_d.Text.Contains("%") Then
                    oSQLx = oSQLx & "AND MBARANG.PN LIKE '" & sqlText(txtPN_d.Text) & "' " & vbCrLf
                Else
                    ' An empty upper bound falls back to the lower one, so a single value acts as
                    ' an exact match. For example, A100 alone gives BETWEEN 'A100' AND 'A100'.
                    oSQLx = oSQLx & "AND MBARANG.PN BETWEEN '" & sqlText(txtPN_d.Text) & "' AND '" & sqlText(If(txtPN_s.Text = "", txtPN_d.Text, txtPN_s.Text)) & "' " & vbCrLf
                End If

            ElseIf txtKodeBarang.Text <> "" Then
                ' The item code is matched together with the group box, so a code entered without
                ' its group matches only rows whose KLP is empty.
                oSQLx = oSQLx & "AND T1.KLP='" & sqlText(txtKlpBarang.Text) & "' AND T1.KODE='" & sqlText(txtKodeBarang.Text) & "' " & vbCrLf
            ElseIf txtKlpBarang.Text <> "" Then
                ' Group filtering is by prefix: it reads the chosen group's INISIAL, then takes
                ' every group whose INISIAL starts with it. If the lookup returns an empty value,
                ' the pattern is just %, which matches all groups.
                Dim oS As String = GetFieldValue("MKLPBARANG", "KODE='" & sqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                Dim oDs As New DataSet
                oDs = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & sqlText(oS) & "%'")
                ' When no group matches, no KLP condition is added, and all groups pass.
                If oDs.Tables("MKLPBARANG").Rows.Count > 0 Then
                    oSQLx = oSQLx & " AND T1.KLP IN ( "
                    For c As Integer = 0 To oDs.Tables("MKLPBARANG").Rows.Count - 1
                        ' Codes are written as a comma-separated quoted list, with the comma left
                        ' off after the last one.
                        oSQLx = oSQLx & "'" & sqlText(oDs.Tables("MKLPBARANG").Rows(c)("KODE").ToString) & "'"
                        If Not c = oDs.Tables("MKLPBARANG").Rows.Count - 1 Then oSQLx = oSQLx & ","
                    Next
                    oSQLx = oSQLx & ")"

                End If

            End If
            ExecuteSQL(oSQLx)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Try
            ' Reduces the temp rows to current stock. A unit counts as on hand only if the
            ' movement with the highest INPOS up to the date is inbound.
            sSQL = "INSERT INTO LPERSEDIAANAKHIR(UID,MK,KLP,KODE,NAMA,STD_BELI,STD_JUAL,QTY,SATUAN,TRACKING,JUMLAH,GD,INPOS,SN,BUKTI,RELASI,HARGA_BELI,SORT1,SORT2,TGL) " & vbCrLf
            ' The subquery finds the highest INPOS per serial among this user's temp rows, across
            ' all items and warehouses. The join keeps every row at that INPOS, and the WHERE
            ' keeps only 'M' rows. For example, a serial bought at INPOS 5 and sold at INPOS 9 has
            ' its latest row 'K', so it is excluded.
            sSQL = sSQL & "SELECT '" & sqlText(sUserName) & "',A.MK,A.KLP,A.KODE,A.NAMA,A.STD_BELI,A.STD_JUAL,A.QTY,A.SATUAN,A.TRACKING,A.JUMLAH,A.GD,A.INPOS,A.SN,A.BUKTI,A.RELASI,A.HARGA_BELI,A.SORT1,A.SORT2,A.TGL FROM LPERSEDIAANAKHIRTemp AS A " &
                "INNER JOIN (SELECT SN,MAX(INPOS) AS INPOS FROM LPERSEDIAANAKHIRTemp WHERE UID='" & sqlText(sUserName) & "' GROUP BY SN) AS B ON A.SN=B.SN AND A.INPOS=B.INPOS " &
                "WHERE A.MK='M' AND A.UID='" & sqlText(sUserName) & "' "
            ' Warehouse and supplier filters run only here, after the latest movement is picked
            ' across all warehouses. Filtering earlier would let an older 'M' row in the chosen
            ' warehouse survive after the unit had moved or been sold. With only the upper bound
            ' filled, the range runs from the lowest code up to it.
            If txtGD_d.Text <> "" And txtGD_s.Text = "" Then
                ' A lower warehouse bound alone is an exact match.
                sSQL = sSQL & "AND A.GD='" & sqlText(txtGD_d.Text) & "' " & vbCrLf
            End If
            If txtGD_s.Text <> "" Then
                ' Once the upper bound is filled, the range is inclusive at both ends.
                sSQL = sSQL & "AND (A.GD BETWEEN '" & sqlText(txtGD_d.Text) & "' AND '" & sqlText(txtGD_s.Text) & "') " & vbCrLf
            End If
            ' With no warehouse typed, the user's warehouse restriction applies unless the
            ' installation is multi-branch, the MSYSTEM setting MLOGIN_GD is not "0", the user is
            ' ADMINISTRATOR, or the user has an MLOGIN_GD row with GD 'SG'. In that case, results
            ' are limited to the warehouses listed for the user in MLOGIN_GD.
            If txtGD_d.Text = "" And txtGD_s.Text = "" Then
                If Not bMultiCabang Then
                    If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                        If sUserName.ToUpper <> "ADMINISTRATOR" Then
                            If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & sqlText(sUserName) & "'") Then
                                sSQL = sSQL & "AND A.GD IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & sqlText(sUserName) & "') " & vbCrLf
                            End If
                        End If
                    End If
                End If
            End If
            ' The supplier code box decides whether to filter, but the comparison uses the name
            ' box. RELASI holds the partner name copied from NRELASI, so a code would never match.
            If txtSupp_d.Text <> "" Then
                sSQL = sSQL & "AND A.RELASI='" & sqlText(txtNamaSupp_d.Text) & "' " & vbCrLf
            End If
            ' The final statement is sent as built, with no ORDER BY. Sorting is left to whatever
            ' reads SORT1 and SORT2.
            ExecuteSQL(sSQL)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
