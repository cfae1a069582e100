' Builds an item-history report for one product over a date range and shows it through a report
' file. The class `createTempTable` does most of the work. It empties `LHistorisBarang` and runs
' one large UNION ALL query across the purchase, sale, return, transfer, adjustment, exchange, POS
' and (for some `sVersi` values) service tables. It then filters that query by product, warehouse,
' branch and transaction type, and inserts each result row back into `LHistorisBarang` in date
' order. `SimpleButton1_Click` validates the inputs, calls `createTempTable`, and opens the report
' only if it returns True, passing `sBarang` as a report parameter. The other handlers run lookup
' prompts and fill the name labels beside each code box.
Imports BELREVEX.CELLULAR
Public Class frmLapHistorisBarang
    ''' <summary>
    ''' Name of the item on the first history row. `createTempTable` sets it and
    ''' `SimpleButton1_Click` passes it to the report afterwards, so it is only current after a
    ''' successful `createTempTable` run.
    ''' </summary>
    Dim sBarang As String = ""

    ''' <summary>
    ''' Prepares a value for placement inside a single-quoted SQL literal. It doubles each backslash
    ''' and each single quote, so O'Neil becomes O''Neil and a\b becomes a\\b. Nothing becomes an
    ''' empty string. Every user- or data-supplied string in this form's SQL passes through here
    ''' before being concatenated.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Rebuilds the `LHistorisBarang` work table for the current filters and returns True on
    ''' success. It first clears the table, then builds one query over every stock-moving document
    ''' type, reads it into a DataSet, and inserts the rows one by one while a progress bar
    ''' advances. The report opened by `SimpleButton1_Click` relies on this table being filled
    ''' first.
    ''' </summary>
    Private Function createTempTable() As Boolean
        Try
            ' The work table is emptied before each run, so a report only ever shows rows from the
            ' latest call, and a run that returns no rows leaves it empty.
            ExecuteSQL("DELETE FROM LHistorisBarang")
            ' Every branch of the inner UNION ALL must yield the same column order: INPOS, URUT,
            ' CABANG, KLP, KODE, TGL, NO_FAKTUR, REF, RELASI, GD, QTY, SATUAN, HARGA, DISC, then
            ' NAMA. The union takes its column names from this first purchase branch, so later
            ' branches that select `DR_GD`, `KLP2` or `GD2` still surface as GD, KLP and so on.
            ' URUT is a literal code per source and is later used for sorting and for the type
            ' filter.
            sSQL = "SELECT MBARANG.PN,T2.* FROM(" & vbCrLf
            'BELI
            sSQL += "SELECT T1.*,IFNULL(MSUPPLIER.NAMA,'') AS NAMA FROM(SELECT B.INPOS,'A1' AS URUT,A.CABANG,B.KLP,B.KODE,DATE(A.TGL) AS TGL,A.NO_FAKTUR,A.REF,A.SUPP AS RELASI,B.GD,B.QTY,B.SATUAN,IFNULL(B.HARGA,0) AS HARGA,IFNULL(B.NILAI_DISC,0) AS DISC FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "')T1 LEFT JOIN MSUPPLIER ON T1.RELASI=MSUPPLIER.KODE " & vbCrLf
            'JUAL
            sSQL += "UNION ALL" & vbCrLf
            ' Sale lines are tagged 'B1' and get their partner name from `MPELANGGAN` rather than
            ' `MSUPPLIER`. The LEFT JOIN keeps a row even when the customer code has no master
            ' record, giving an empty NAMA.
            sSQL += "SELECT T1.*,IFNULL(MPELANGGAN.NAMA,'') AS NAMA FROM(SELECT B.INPOS,'B1' AS URUT,A.CABANG,B.KLP,B.KODE,DATE(A.TGL) AS TGL,A.NO_FAKTUR,A.REF,A.PELANGGAN AS RELASI,B.GD,B.QTY AS QTY,B.SATUAN,IFNULL(B.HARGA,0) AS HARGA,IFNULL(B.NILAI_DISC,0) AS DISC FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "')T1 LEFT JOIN MPELANGGAN ON T1.RELASI=MPELANGGAN.KODE" & vbCrLf
            'RETUR BELI (TANPA GANTI BARANG)
            sSQL += "UNION ALL" & vbCrLf
            ' Purchase-return lines are tagged 'C1' and resolve the partner through `MSUPPLIER`,
            ' matching the purchase branch's layout column for column.
            sSQL += "SELECT T1.*,IFNULL(MSUPPLIER.NAMA,'') AS NAMA FROM(SELECT B.INPOS,'C1' AS URUT,A.CABANG,B.KLP,B.KODE,DATE(A.TGL) AS TGL,A.NO_FAKTUR,A.REF,A.SUPP AS RELASI,B.GD,B.QTY AS QTY,B.SATUAN,IFNULL(B.HARGA,0) AS HARGA,IFNULL(B.NILAI_DISC,0) AS DISC FROM TRETURBELIA A INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "')T1 LEFT JOIN MSUPPLIER ON T1.RELASI=MSUPPLIER.KODE" & vbCrLf
            'RETUR JUAL (TANPA GANTI BARANG)
            sSQL += "UNION ALL" & vbCrLf
            ' Sales-return lines are tagged 'D1'. Partner names come from `MPELANGGAN`, and a
            ' missing customer leaves NAMA empty through IFNULL.
            sSQL += "SELECT T1.*,IFNULL(MPELANGGAN.NAMA,'') AS NAMA FROM(SELECT B.INPOS,'D1' AS URUT,A.CABANG,B.KLP,B.KODE,DATE(A.TGL) AS TGL,A.NO_FAKTUR,A.REF,A.PELANGGAN AS RELASI,B.GD,B.QTY,B.SATUAN,IFNULL(B.HARGA,0) AS HARGA,IFNULL(B.NILAI_DISC,0) AS DISC FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "')T1 LEFT JOIN MPELANGGAN ON T1.RELASI=MPELANGGAN.KODE" & vbCrLf
            'RETUR BELI 2 (TANPA GANTI BARANG)
            sSQL += "UNION ALL" & vbCrLf
            ' The second purchase-return table set is tagged 'C2' so that, on the same date, its
            ' rows sort directly after the 'C1' rows.
            sSQL += "SELECT T1.*,IFNULL(MSUPPLIER.NAMA,'') AS NAMA FROM(SELECT B.INPOS,'C2' AS URUT,A.CABANG,B.KLP,B.KODE,DATE(A.TGL) AS TGL,A.NO_FAKTUR,A.REF,A.SUPP AS RELASI,B.GD,B.QTY AS QTY,B.SATUAN,IFNULL(B.HARGA,0) AS HARGA,IFNULL(B.NILAI_DISC,0) AS DISC FROM TRETURBELI2A A INNER JOIN TRETURBELI2B B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "')T1 LEFT JOIN MSUPPLIER ON T1.RELASI=MSUPPLIER.KODE" & vbCrLf
            'RETUR JUAL 2 (TANPA GANTI BARANG)
            sSQL += "UNION ALL" & vbCrLf
            ' The second sales-return table set is tagged 'D2' and follows the 'D1' rows on the
            ' same date.
            sSQL += "SELECT T1.*,IFNULL(MPELANGGAN.NAMA,'') AS NAMA FROM(SELECT B.INPOS,'D2' AS URUT,A.CABANG,B.KLP,B.KODE,DATE(A.TGL) AS TGL,A.NO_FAKTUR,A.REF,A.PELANGGAN AS RELASI,B.GD,B.QTY,B.SATUAN,IFNULL(B.HARGA,0) AS HARGA,IFNULL(B.NILAI_DISC,0) AS DISC FROM TRETURJUAL2A A INNER JOIN TRETURJUAL2B B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "')T1 LEFT JOIN MPELANGGAN ON T1.RELASI=MPELANGGAN.KODE" & vbCrLf
            'PERSEDIAAN AWAL
            sSQL += "UNION ALL" & vbCrLf
            ' Opening-stock documents are tagged 'E1' and carry a supplier reference, so they
            ' share the supplier-name join.
            sSQL += "SELECT T1.*,IFNULL(MSUPPLIER.NAMA,'') AS NAMA FROM(SELECT B.INPOS,'E1' AS URUT,A.CABANG,B.KLP,B.KODE,DATE(A.TGL) AS TGL,A.NO_FAKTUR,A.REF,A.SUPP AS RELASI,B.GD,B.QTY,B.SATUAN,IFNULL(B.HARGA,0) AS HARGA,IFNULL(B.NILAI_DISC,0) AS DISC FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "')T1 LEFT JOIN MSUPPLIER ON T1.RELASI=MSUPPLIER.KODE" & vbCrLf
            'TRANSFER MATERIAL MASUK
            sSQL += "UNION ALL" & vbCrLf
            ' Transfer lines store a percentage discount, and HARGA is converted to a net unit
            ' price here. For example, 20000 with DISC 10 becomes 20000 - 2000 = 18000. RELASI is
            ' forced empty, so the customer join never matches and NAMA is always ''. This branch
            ' reports the source warehouse `DR_GD` in the GD position.
            sSQL += "SELECT T1.*,IFNULL(MPELANGGAN.NAMA,'') AS NAMA FROM(SELECT B.INPOS,'F1' AS URUT,A.CABANG,B.KLP,B.KODE,DATE(A.TGL) AS TGL,A.NO_NOTA AS NO_FAKTUR,A.REF,'' AS RELASI,A.DR_GD,B.QTY AS QTY,B.SATUAN,IFNULL(B.HARGA - (B.HARGA * (IFNULL(B.DISC,0)/100)),0) AS HARGA,IFNULL(B.DISC,0) AS DISC FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "')T1 LEFT JOIN MPELANGGAN ON T1.RELASI=MPELANGGAN.KODE" & vbCrLf
            'TRANSFER MATERIAL KELUAR
            sSQL += "UNION ALL" & vbCrLf
            ' This branch reads the same transfer rows as 'F1' but reports the destination
            ' warehouse `KE_GD`. Each transfer line therefore appears twice, once per warehouse,
            ' and a warehouse filter keeps only the side that matches.
            sSQL += "SELECT T1.*,IFNULL(MPELANGGAN.NAMA,'') AS NAMA FROM(SELECT B.INPOS,'F2' AS URUT,A.CABANG,B.KLP,B.KODE,DATE(A.TGL) AS TGL,A.NO_NOTA AS NO_FAKTUR,A.REF,'' AS RELASI,A.KE_GD,B.QTY,B.SATUAN,IFNULL(B.HARGA - (B.HARGA * (IFNULL(B.DISC,0)/100)),0) AS HARGA,IFNULL(B.DISC,0) AS DISC FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "')T1 LEFT JOIN MPELANGGAN ON T1.RELASI=MPELANGGAN.KODE" & vbCrLf
            'PERMINTAAN TAMBAHAN MATERIAL
            sSQL += "UNION ALL" & vbCrLf
            ' `TTUKARTAMBAH` holds two kinds of document. Rows with `TIPE_BARANG` 'M' are tagged
            ' 'G1' and named from `MSUPPLIER`, and this branch uses `DISC` rather than
            ' `NILAI_DISC`.
            sSQL += "SELECT T1.*,IFNULL(MSUPPLIER.NAMA,'') AS NAMA FROM(SELECT B.INPOS,'G1' AS URUT,A.CABANG,B.KLP,B.KODE,DATE(A.TGL) AS TGL,A.NO_FAKTUR,A.REF,A.SUPP AS RELASI,B.GD,B.QTY,B.SATUAN,IFNULL(B.HARGA,0) AS HARGA,IFNULL(B.DISC,0) AS DISC FROM TTUKARTAMBAHA A INNER JOIN TTUKARTAMBAHB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE TIPE_BARANG='M' AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "')T1 LEFT JOIN MSUPPLIER ON T1.RELASI=MSUPPLIER.KODE" & vbCrLf
            'PERMINTAAN TAMBAHAN KERUSAKAN
            sSQL += "UNION ALL" & vbCrLf
            ' Rows of the same table with `TIPE_BARANG` 'K' are tagged 'H1' and take the customer
            ' column and `MPELANGGAN` name instead.
            sSQL += "SELECT T1.*,IFNULL(MPELANGGAN.NAMA,'') AS NAMA FROM(SELECT B.INPOS,'H1' AS URUT,A.CABANG,B.KLP,B.KODE,DATE(A.TGL) AS TGL,A.NO_FAKTUR,A.REF,A.PELANGGAN AS RELASI,B.GD,B.QTY AS QTY,B.SATUAN,IFNULL(B.HARGA,0) AS HARGA,IFNULL(B.DISC,0) AS DISC FROM TTUKARTAMBAHA A INNER JOIN TTUKARTAMBAHB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE TIPE_BARANG='K' AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "')T1 LEFT JOIN MPELANGGAN ON T1.RELASI=MPELANGGAN.KODE" & vbCrLf
            'PENGGANTI BARANG BELI (DARI SN)
            sSQL += "UNION ALL" & vbCrLf
            ' Serial-number exchange rows count as one unit each, so QTY is fixed at 1. The unit
            ' comes from the item master through a subquery, branch is the literal '00', and NAMA
            ' simply repeats RELASI with no master lookup.
            sSQL += "SELECT T1.*,T1.RELASI AS NAMA FROM(SELECT A.INPOS2 AS INPOS,'I1' AS URUT,'00' AS CABANG,A.KLP,A.KODE,DATE(A.TGL) AS TGL,A.NO_FAKTUR AS NO_FAKTUR,A.REF,A.SUPPLIER AS RELASI,A.GD,1 AS QTY,(SELECT SATUAN FROM MBARANG WHERE KLP=A.KLP AND KODE=A.KODE) AS SATUAN,IFNULL(A.HARGA,0) AS HARGA,0 AS DISC FROM TTUKARSNBELI A WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' ) T1 " & vbCrLf
            'PENGGANTI BARANG JUAL (DARI SN)
            sSQL += "UNION ALL" & vbCrLf
            ' This is the sales-side counterpart of 'I1', using `TTUKARSNJUAL` and the stored
            ' customer name column `NPELANGGAN` as both RELASI and NAMA.
            sSQL += "SELECT T1.*,T1.RELASI AS NAMA FROM(SELECT A.INPOS2 AS INPOS,'J1' AS URUT,'00' AS CABANG,A.KLP,A.KODE,DATE(A.TGL) AS TGL,A.NO_FAKTUR AS NO_FAKTUR,A.REF,A.NPELANGGAN AS RELASI,A.GD,1 AS QTY,(SELECT SATUAN FROM MBARANG WHERE KLP=A.KLP AND KODE=A.KODE) AS SATUAN,IFNULL(A.HARGA,0) AS HARGA,0 AS DISC FROM TTUKARSNJUAL A WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' ) T1 " & vbCrLf
            'PENGGANTI BARANG BELI (DARI SN) ASAL
            sSQL += "UNION ALL" & vbCrLf
            ' From the same exchange rows as 'I1', this branch reports the second item columns
            ' (`KLP2`, `KODE2`, `GD2`, `INPOS3`). One exchange document can therefore place
            ' history on two different items.
            sSQL += "SELECT T1.*,T1.RELASI AS NAMA FROM(SELECT A.INPOS3 AS INPOS,'K1' AS URUT,'00' AS CABANG,A.KLP2,A.KODE2,DATE(A.TGL) AS TGL,A.NO_FAKTUR AS NO_FAKTUR,A.REF,A.SUPPLIER AS RELASI,A.GD2,1 AS QTY,(SELECT SATUAN FROM MBARANG WHERE KLP=A.KLP2 AND KODE=A.KODE2) AS SATUAN,IFNULL(A.HARGA,0) AS HARGA,0 AS DISC FROM TTUKARSNBELI A WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' ) T1 " & vbCrLf
            'PENGGANTI BARANG JUAL (DARI SN) ASAL
            sSQL += "UNION ALL" & vbCrLf
            ' This is the sales-side equivalent of 'K1', drawing the second item of each
            ' `TTUKARSNJUAL` row.
            sSQL += "SELECT T1.*,T1.RELASI AS NAMA FROM(SELECT A.INPOS3 AS INPOS,'L1' AS URUT,'00' AS CABANG,A.KLP2,A.KODE2,DATE(A.TGL) AS TGL,A.NO_FAKTUR AS NO_FAKTUR,A.REF,A.NPELANGGAN AS RELASI,A.GD2,1 AS QTY,(SELECT SATUAN FROM MBARANG WHERE KLP=A.KLP2 AND KODE=A.KODE2) AS SATUAN,IFNULL(A.HARGA,0) AS HARGA,0 AS DISC FROM TTUKARSNJUAL A WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' ) T1 " & vbCrLf
            'ADJUSTMENT STOCK (MASUK)
            sSQL += "UNION ALL" & vbCrLf
            ' Adjustment lines are split by the MK column: 'MASUK' rows become 'M1' here and
            ' 'KELUAR' rows become 'N1' below. Neither has a partner, so NAMA is ''.
            sSQL += "SELECT T1.*,'' AS NAMA FROM(SELECT B.INPOS,'M1' AS URUT,A.CABANG,B.KLP,B.KODE,DATE(A.TGL) AS TGL,A.NO_FAKTUR,A.REF,'' AS RELASI,B.GD,B.QTY,B.SATUAN,IFNULL(B.HARGA,0) AS HARGA,0 AS DISC FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MK='MASUK' AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "') T1 " & vbCrLf
            'ADJUSTMENT STOCK (KELUAR)
            sSQL += "UNION ALL" & vbCrLf
            ' Adjustment-out lines use the same shape as 'M1', with DISC fixed at 0 and no partner
            ' name.
            sSQL += "SELECT T1.*,'' AS NAMA FROM(SELECT B.INPOS,'N1' AS URUT,A.CABANG,B.KLP,B.KODE,DATE(A.TGL) AS TGL,A.NO_FAKTUR,A.REF,'' AS RELASI,B.GD,B.QTY AS QTY,B.SATUAN,IFNULL(B.HARGA,0) AS HARGA,0 AS DISC FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MK='KELUAR' AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "') T1 " & vbCrLf
            'PERTUKARAN SERVICE MASUK
            sSQL += "UNION ALL" & vbCrLf
            ' Received-exchange lines with `TRACKING` '2' or '4' are taken at line level. This
            ' branch uses an INNER JOIN on `MSUPPLIER`, so a row whose supplier code has no master
            ' record is dropped rather than shown with an empty name.
            sSQL += "SELECT T1.*,IFNULL(MSUPPLIER.NAMA,'') AS NAMA FROM(SELECT B.INPOS,'O1' AS URUT,A.CABANG,B.KLP,B.KODE,DATE(A.TGL) AS TGL,A.NO_FAKTUR,A.REF,A.SUPP AS RELASI,B.GD,B.QTY,B.SATUAN,IFNULL(B.HARGA,0) AS HARGA,IFNULL(B.NILAI_DISC,0) AS DISC FROM TTERIMARETURA A INNER JOIN TTERIMARETURB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' AND B.TRACKING IN ('2','4')) T1 INNER JOIN MSUPPLIER ON T1.RELASI=MSUPPLIER.KODE" & vbCrLf
            ' The next two branches cover `TRACKING` '1' lines, which are expanded per detail row
            ' in `TTERIMARETURC` instead of using B.QTY.
            sSQL += "UNION ALL" & vbCrLf
            ' Each C row counts as 1 and the rows are summed per document line. Here only C rows
            ' with an empty `GANTI_BARANG` are kept, so the original item is reported. For
            ' example, three C rows where two are unreplaced give QTY 2 for the original item.
            sSQL += "SELECT T2.*,IFNULL(MSUPPLIER.NAMA,'') AS NAMA FROM(SELECT T1.INPOS,T1.URUT,T1.CABANG,T1.KLP,T1.KODE,T1.TGL,T1.NO_FAKTUR,T1.REF,T1.RELASI,T1.GD,SUM(T1.QTY) AS QTY,T1.SATUAN,T1.HARGA,T1.DISC FROM(SELECT B.INPOS,'O1' AS URUT,A.CABANG,B.KLP,B.KODE,DATE(A.TGL) AS TGL,A.NO_FAKTUR,A.REF,A.SUPP AS RELASI,B.GD,1 AS QTY,B.SATUAN,IFNULL(B.HARGA,0) AS HARGA,IFNULL(B.NILAI_DISC,0) AS DISC FROM TTERIMARETURA A INNER JOIN TTERIMARETURB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TTERIMARETURC C ON B.RECNUM=C.RECNUM_BARANG WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' AND B.TRACKING='1' AND C.GANTI_BARANG='') T1 GROUP BY T1.INPOS,T1.URUT,T1.CABANG,T1.KLP,T1.KODE,T1.TGL,T1.NO_FAKTUR,T1.REF,T1.RELASI,T1.GD,T1.SATUAN,T1.HARGA,T1.DISC) T2 INNER JOIN MSUPPLIER ON T2.RELASI=MSUPPLIER.KODE" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' The C rows with a non-empty `GANTI_BARANG` are counted the same way but under the
            ' replacement `GANTI_KLP` and `GANTI_KODE`. In the example above, the remaining C row
            ' gives QTY 1 for the replacement item.
            sSQL += "SELECT T2.*,IFNULL(MSUPPLIER.NAMA,'') AS NAMA FROM(SELECT T1.INPOS,T1.URUT,T1.CABANG,T1.KLP,T1.KODE,T1.TGL,T1.NO_FAKTUR,T1.REF,T1.RELASI,T1.GD,SUM(T1.QTY) AS QTY,T1.SATUAN,T1.HARGA,T1.DISC FROM(SELECT B.INPOS,'O1' AS URUT,A.CABANG,C.GANTI_KLP AS KLP,C.GANTI_KODE AS KODE,DATE(A.TGL) AS TGL,A.NO_FAKTUR,A.REF,A.SUPP AS RELASI,B.GD,1 AS QTY,B.SATUAN,IFNULL(B.HARGA,0) AS HARGA,IFNULL(B.NILAI_DISC,0) AS DISC FROM TTERIMARETURA A INNER JOIN TTERIMARETURB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TTERIMARETURC C ON B.RECNUM=C.RECNUM_BARANG WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' AND B.TRACKING='1' AND C.GANTI_BARANG<>'') T1 GROUP BY T1.INPOS,T1.URUT,T1.CABANG,T1.KLP,T1.KODE,T1.TGL,T1.NO_FAKTUR,T1.REF,T1.RELASI,T1.GD,T1.SATUAN,T1.HARGA,T1.DISC) T2 INNER JOIN MSUPPLIER ON T2.RELASI=MSUPPLIER.KODE" & vbCrLf
            'PERTUKARAN SERVICE KELUAR
            sSQL += "UNION ALL" & vbCrLf
            ' Issued-exchange lines with `TRACKING` '2' or '4' are tagged 'P1' and inner-joined to
            ' `MPELANGGAN`, so only rows with a known customer appear.
            sSQL += "SELECT T1.*,IFNULL(MPELANGGAN.NAMA,'') AS NAMA FROM(SELECT B.INPOS,'P1' AS URUT,A.CABANG,B.KLP,B.KODE,DATE(A.TGL) AS TGL,A.NO_FAKTUR,A.REF,A.PELANGGAN AS RELASI,B.GD,B.QTY AS QTY,B.SATUAN,IFNULL(B.HARGA,0) AS HARGA,IFNULL(B.NILAI_DISC,0) AS DISC FROM TGANTIRETURA A INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' AND B.TRACKING IN ('2','4')) T1 INNER JOIN MPELANGGAN ON T1.RELASI=MPELANGGAN.KODE" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' This mirrors the `TRACKING` '1' unreplaced branch for `TGANTIRETUR`, again counting
            ' one unit per C row. This branch writes 'O1' as its URUT.
            sSQL += "SELECT T2.*,IFNULL(MPELANGGAN.NAMA,'') AS NAMA FROM(SELECT T1.INPOS,T1.URUT,T1.CABANG,T1.KLP,T1.KODE,T1.TGL,T1.NO_FAKTUR,T1.REF,T1.RELASI,T1.GD,SUM(T1.QTY) AS QTY,T1.SATUAN,T1.HARGA,T1.DISC FROM(SELECT B.INPOS,'O1' AS URUT,A.CABANG,B.KLP,B.KODE,DATE(A.TGL) AS TGL,A.NO_FAKTUR,A.REF,A.PELANGGAN AS RELASI,B.GD,1 AS QTY,B.SATUAN,IFNULL(B.HARGA,0) AS HARGA,IFNULL(B.NILAI_DISC,0) AS DISC FROM TGANTIRETURA A INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TGANTIRETURC C ON B.RECNUM=C.RECNUM_BARANG WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' AND B.TRACKING='1' AND C.GANTI_BARANG='') T1 GROUP BY T1.INPOS,T1.URUT,T1.CABANG,T1.KLP,T1.KODE,T1.TGL,T1.NO_FAKTUR,T1.REF,T1.RELASI,T1.GD,T1.SATUAN,T1.HARGA,T1.DISC) T2 INNER JOIN MPELANGGAN ON T2.RELASI=MPELANGGAN.KODE" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' This is the replacement-item branch for `TGANTIRETUR` `TRACKING` '1' lines, grouped
            ' and summed the same way as its `TTERIMARETUR` twin.
            sSQL += "SELECT T2.*,IFNULL(MPELANGGAN.NAMA,'') AS NAMA FROM(SELECT T1.INPOS,T1.URUT,T1.CABANG,T1.KLP,T1.KODE,T1.TGL,T1.NO_FAKTUR,T1.REF,T1.RELASI,T1.GD,SUM(T1.QTY) AS QTY,T1.SATUAN,T1.HARGA,T1.DISC FROM(SELECT B.INPOS,'O1' AS URUT,A.CABANG,C.GANTI_KLP AS KLP,C.GANTI_KODE AS KODE,DATE(A.TGL) AS TGL,A.NO_FAKTUR,A.REF,A.PELANGGAN AS RELASI,B.GD,1 AS QTY,B.SATUAN,IFNULL(B.HARGA,0) AS HARGA,IFNULL(B.NILAI_DISC,0) AS DISC FROM TGANTIRETURA A INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TGANTIRETURC C ON B.RECNUM=C.RECNUM_BARANG WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' AND B.TRACKING='1' AND C.GANTI_BARANG<>'') T1 GROUP BY T1.INPOS,T1.URUT,T1.CABANG,T1.KLP,T1.KODE,T1.TGL,T1.NO_FAKTUR,T1.REF,T1.RELASI,T1.GD,T1.SATUAN,T1.HARGA,T1.DISC) T2 INNER JOIN MPELANGGAN ON T2.RELASI=MPELANGGAN.KODE" & vbCrLf
            'BELI DARI BQTR
            sSQL += "UNION ALL" & vbCrLf
            ' Rows of `TTERIMARETUR2C` with `TRACKING` '2' or '4' are added with an empty branch
            ' and a zero discount. An inner supplier join drops rows without a supplier master.
            sSQL += "SELECT T1.*,IFNULL(MSUPPLIER.NAMA,'') AS NAMA FROM(SELECT B.INPOS,'O1' AS URUT,'' AS CABANG,B.KLP,B.KODE,DATE(A.TGL) AS TGL,A.NO_FAKTUR,A.REF,A.SUPP AS RELASI,B.GD,B.QTY,B.SATUAN,IFNULL(B.HARGA,0) AS HARGA,0 AS DISC FROM TTERIMARETUR2A A INNER JOIN TTERIMARETUR2C B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' AND B.TRACKING IN ('2','4')) T1 INNER JOIN MSUPPLIER ON T1.RELASI=MSUPPLIER.KODE" & vbCrLf
            'JUAL KEPADA BQTR
            sSQL += "UNION ALL" & vbCrLf
            ' This is the customer-side counterpart over `TGANTIRETUR2C`, tagged 'P1' with an
            ' empty branch and zero discount.
            sSQL += "SELECT T1.*,IFNULL(MPELANGGAN.NAMA,'') AS NAMA FROM(SELECT B.INPOS,'P1' AS URUT,'' AS CABANG,B.KLP,B.KODE,DATE(A.TGL) AS TGL,A.NO_FAKTUR,A.REF,A.PELANGGAN AS RELASI,B.GD,B.QTY AS QTY,B.SATUAN,IFNULL(B.HARGA,0) AS HARGA,0 AS DISC FROM TGANTIRETUR2A A INNER JOIN TGANTIRETUR2C B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' AND B.TRACKING IN ('2','4')) T1 INNER JOIN MPELANGGAN ON T1.RELASI=MPELANGGAN.KODE" & vbCrLf
            'JUAL KEPADA CONSUMEN (POS)
            sSQL += "UNION ALL" & vbCrLf
            ' Only POS invoices whose STATUS is 'BAYAR' are included. The invoice number stands in
            ' the NO_FAKTUR column, REF is empty, the unit comes from the UNIT column, and DISC
            ' takes `TOTAL_DISC`.
            sSQL += "SELECT T1.*,IFNULL(MPELANGGAN.NAMA,'') AS NAMA FROM(SELECT B.INPOS,'Q1' AS URUT,'00' AS CABANG,B.KLP,B.KODE,DATE(A.TGL) AS TGL,A.INV AS NO_FAKTUR,'' AS REF,IFNULL(A.PELANGGAN,'') AS RELASI,B.GD,B.QTY AS QTY,B.UNIT AS SATUAN,IFNULL(B.HARGA,0) AS HARGA,IFNULL(B.TOTAL_DISC,0) AS DISC FROM TPOSA A INNER JOIN TPOSB B ON A.INV=B.INV WHERE A.STATUS='BAYAR' AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "')T1 LEFT JOIN MPELANGGAN ON T1.RELASI=MPELANGGAN.KODE " & vbCrLf
            'KIRIM RETUR KE PENERIMA (asal)
            sSQL += "UNION ALL" & vbCrLf
            ' The `TPOS2` line table names its position column `INPOS_BARANG`, aliased to INPOS to
            ' keep the union layout. As with the POS branch, only paid invoices are read.
            sSQL += "SELECT T1.*,IFNULL(MPELANGGAN.NAMA,'') AS NAMA FROM(SELECT B.INPOS_BARANG AS INPOS,'R1' AS URUT,'00' AS CABANG,B.KLP,B.KODE,DATE(A.TGL) AS TGL,A.INV AS NO_FAKTUR,'' AS REF,IFNULL(A.PELANGGAN,'') AS RELASI,B.GD,B.QTY AS QTY,B.SATUAN,IFNULL(B.HARGA,0) AS HARGA,IFNULL(B.NILAI_DISC,0) AS DISC FROM TPOS2A A INNER JOIN TPOS2B B ON A.INV=B.INV WHERE A.STATUS='BAYAR' AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "')T1 LEFT JOIN MPELANGGAN ON T1.RELASI=MPELANGGAN.KODE " & vbCrLf
            ' The service branches below are appended only when `sVersi` is 4 or 5. For any other
            ' value, the union ends after the 'R1' `TPOS2` branch.
            Select Case sVersi
                Case 4, 5
                    'PEMAKAIAN SPARE PART SERVICE
                    sSQL += "UNION ALL" & vbCrLf
                    ' Service part usage rows with STOCK 'Y' count one unit each and are priced
                    ' from `NILAI_SR`. This branch reuses the URUT code 'R1'.
                    sSQL += "SELECT T1.*,IFNULL(MPELANGGAN.NAMA,'') AS NAMA FROM(SELECT A.INPOS,'R1' AS URUT,A.CABANG,A.KLP,A.KODE,DATE(A.TGL) AS TGL,A.NO_FAKTUR,'' AS REF,IFNULL(A.PELANGGAN,'') AS RELASI,A.GD,1 AS QTY,(SELECT SATUAN FROM MBARANG WHERE KLP=A.KLP AND KODE=A.KODE) AS SATUAN,IFNULL(A.NILAI_SR,0) AS HARGA,0 AS DISC FROM TPOTONGNOTASERVICE A WHERE A.STOCK='Y' AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "')T1 LEFT JOIN MPELANGGAN ON T1.RELASI=MPELANGGAN.KODE " & vbCrLf
                    'PENYETOKAN SPARE PART SERVICE
                    sSQL += "UNION ALL" & vbCrLf
                    ' Service part stocking rows with STOCK 'Y' are tagged 'S1', priced from
                    ' `NILAI_PR`, and named from the supplier master.
                    sSQL += "SELECT T1.*,IFNULL(MSUPPLIER.NAMA,'') AS NAMA FROM(SELECT A.INPOS,'S1' AS URUT,A.CABANG,A.KLP,A.KODE,DATE(A.TGL) AS TGL,A.NO_FAKTUR,'' AS REF,IFNULL(A.SUPP,'') AS RELASI,A.GD,1 AS QTY,(SELECT SATUAN FROM MBARANG WHERE KLP=A.KLP AND KODE=A.KODE) AS SATUAN,IFNULL(A.NILAI_PR,0) AS HARGA,0 AS DISC FROM TPOTONGNOTASERVICE2 A WHERE A.STOCK='Y' AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "')T1 LEFT JOIN MSUPPLIER ON T1.RELASI=MSUPPLIER.KODE " & vbCrLf

                    ' The two swap-stock branches read `TSWAPSTOCKSERVICE` twice, once for each
                    ' item of a swap.
                    sSQL += "UNION ALL" & vbCrLf
                    ' The first item of a swap is included only where KIRIM is 'N' or null, priced
                    ' at `HPP_PLUS`, and tagged 'T1'.
                    sSQL += "SELECT T1.*,IFNULL(MPELANGGAN.NAMA,'') AS NAMA FROM(SELECT A.INPOS,'T1' AS URUT,A.CABANG,A.KLP,A.KODE,DATE(A.TGL) AS TGL,A.NO_FAKTUR,'' AS REF,IFNULL(A.TERIMA,'') AS RELASI,A.GD,1 AS QTY,(SELECT SATUAN FROM MBARANG WHERE KLP=A.KLP AND KODE=A.KODE) AS SATUAN,IFNULL(A.HPP_PLUS,0) AS HARGA,0 AS DISC FROM TSWAPSTOCKSERVICE A WHERE IFNULL(KIRIM,'N')='N' AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "')T1 LEFT JOIN MPELANGGAN ON T1.RELASI=MPELANGGAN.KODE " & vbCrLf
                    sSQL += "UNION ALL" & vbCrLf
                    ' The second item of every swap in the range (`KLP2`, `KODE2`, `GD2`) is
                    ' included with no KIRIM condition, priced at `HPP_MIN`, and tagged 'U1'.
                    sSQL += "SELECT T1.*,IFNULL(MPELANGGAN.NAMA,'') AS NAMA FROM(SELECT A.INPOS3 AS INPOS,'U1' AS URUT,A.CABANG,A.KLP2 AS KLP,A.KODE2 AS KODE,DATE(A.TGL) AS TGL,A.NO_FAKTUR,'' AS REF,IFNULL(A.TERIMA,'') AS RELASI,A.GD2 AS GD,1 AS QTY,(SELECT SATUAN FROM MBARANG WHERE KLP=A.KLP2 AND KODE=A.KODE2) AS SATUAN,IFNULL(A.HPP_MIN,0) AS HARGA,0 AS DISC FROM TSWAPSTOCKSERVICE A WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "')T1 LEFT JOIN MPELANGGAN ON T1.RELASI=MPELANGGAN.KODE " & vbCrLf

                    sSQL += "UNION ALL" & vbCrLf
                    ' Returned service lines are included only when `MILIK_SENDIRI` is 'Y'. They
                    ' count one unit and carry a zero price.
                    sSQL += "SELECT T1.*,IFNULL(MSUPPLIER.NAMA,'') AS NAMA FROM(SELECT B.INPOS,'V1' AS URUT,A.CABANG,B.KLP,B.KODE,DATE(A.TGL) AS TGL,A.NO_FAKTUR,A.REF,IFNULL(A.SUPP,'') AS RELASI,B.GD,1 AS QTY,(SELECT SATUAN FROM MBARANG WHERE KLP=B.KLP AND KODE=B.KODE) AS SATUAN,0 AS HARGA,0 AS DISC FROM TKEMBALISERVICEA A INNER JOIN TKEMBALISERVICEB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MILIK_SENDIRI='Y' AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "')T1 LEFT JOIN MSUPPLIER ON T1.RELASI=MSUPPLIER.KODE " & vbCrLf

                    sSQL += "UNION ALL" & vbCrLf
                    ' Service return detail rows are tagged 'W1' and take QTY, unit and price
                    ' directly from the C table, with no IFNULL around HARGA.
                    sSQL += "SELECT T1.*,IFNULL(MPELANGGAN.NAMA,'') AS NAMA FROM(SELECT B.INPOS AS INPOS,'W1' AS URUT,A.CABANG,B.KLP,B.KODE,DATE(A.TGL) AS TGL,A.NO_FAKTUR,'' AS REF,IFNULL(A.PELANGGAN,'') AS RELASI,B.GD,B.QTY,B.SATUAN,B.HARGA,0 AS DISC FROM TPENGEMBALIANSERVICEA A INNER JOIN TPENGEMBALIANSERVICEC B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "')T1 LEFT JOIN MPELANGGAN ON T1.RELASI=MPELANGGAN.KODE " & vbCrLf

            End Select
            ' The inner join to `MBARANG` supplies PN and drops any union row whose item is not in
            ' the item master. The date range is applied again on the outer level, and every
            ' filter appended below starts with AND to extend this WHERE.
            sSQL += ")T2 INNER JOIN MBARANG ON T2.KLP=MBARANG.KLP AND T2.KODE=MBARANG.KODE WHERE DATE(T2.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            ' Product filter precedence is PN first, then the group-and-code pair, then the group
            ' alone. Only one of these conditions is ever appended.
            If txtPN.Text <> "" Then
                ' A PN containing % is treated as a LIKE pattern, so 'AB%' matches every PN
                ' starting with AB. Without %, an exact match is used.
                If txtPN.Text.Contains("%") Then
                    sSQL += "AND MBARANG.PN LIKE '" & SqlText(txtPN.Text) & "' " & vbCrLf
                Else
                    sSQL += "AND MBARANG.PN = '" & SqlText(txtPN.Text) & "' " & vbCrLf
                End If
            Else
                ' The item code filter uses both the group and the code, because an item is
                ' identified by the KLP and KODE pair.
                If txtKodeBarang.Text <> "" Then
                    sSQL += "AND T2.KLP='" & SqlText(txtKlpBarang.Text) & "' AND T2.KODE='" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
                Else
                    If txtKlpBarang.Text <> "" Then
                        ' With only a group given, its INISIAL is looked up and every group whose
                        ' INISIAL starts with it is included. For example, INISIAL 'HP' also
                        ' matches groups 'HPA' and 'HPX'. An unknown group gives an empty initial,
                        ' so the LIKE matches any group with a non-null INISIAL.
                        Dim sInis As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                        sSQL += "AND T2.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(sInis) & "%')" & vbCrLf
                    End If
                End If
            End If
            ' An explicit warehouse narrows the union to that GD. For transfers this keeps only
            ' the 'F1' or 'F2' side whose warehouse matches.
            If txtGD.Text <> "" Then
                sSQL += "AND T2.GD='" & SqlText(txtGD.Text) & "' " & vbCrLf
            Else
                'cek user validate gudang
                If Not bMultiCabang Then
                    ' Without a chosen warehouse, rows are limited to the user's own warehouses
                    ' only when all of these hold: a single-branch setup, the `MSYSTEM`
                    ' `MLOGIN_GD` flag is "0", the user is not ADMINISTRATOR, and the user has no
                    ' 'SG' row in `MLOGIN_GD`.
                    If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                        If sUserName.ToUpper <> "ADMINISTRATOR" Then
                            'Set All gudang by User
                            'ada user tapi tdk  validate Gudang
                            If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlText(sUserName) & "'") Then
                                ' The limit is a subquery over the user's `MLOGIN_GD` rows, so a
                                ' user with no rows there sees nothing.
                                sSQL += "AND T2.GD IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlText(sUserName) & "') " & vbCrLf
                            End If
                        End If
                    End If
                End If
            End If
            ' Index 1 keeps only purchase rows ('A1') and index 2 only sale rows ('B1'). Any other
            ' selection adds no type filter and shows every source.
            Select Case ImageComboBoxEdit1.SelectedIndex
                Case 1
                    sSQL += "AND T2.URUT='A1' " & vbCrLf
                Case 2
                    sSQL += "AND T2.URUT='B1' " & vbCrLf
            End Select
            ' The branch filter applies only when branches are enabled and a branch code was
            ' entered. Some sources write a literal '00' or '' as CABANG, so they match only those
            ' codes.
            If bAdaToko And txtToko.Text <> "" Then
                sSQL += "AND T2.CABANG='" & SqlText(txtToko.Text) & "' " & vbCrLf
            End If
            ' Rows are sorted by day, then by URUT code so that document types group in a fixed
            ' order within a day, then by the full date value.
            sSQL += "ORDER BY DATE(T2.TGL),T2.URUT,T2.TGL " & vbCrLf
            Dim D As New DataSet
            ' The result is read into a table named HISTORIS, which the loop below reads by that
            ' name.
            D = GetDataSet("HISTORIS", sSQL)
            ' The bar starts at 0 with step 1, and its Maximum is set to the row count only once
            ' rows exist, so each insert advances it by one.
            frmProgress.PB.Text = 0
            frmProgress.PB.Properties.Step = 1
            frmProgress.PB.Properties.PercentView = True
            frmProgress.PB.Properties.Minimum = 0

            frmProgress.Show()

            ' With no rows nothing is inserted, and sBarang is left empty.
            sBarang = ""
            ' The first row is the earliest by the ORDER BY, and its item name becomes the report
            ' caption value. When a single item is filtered, all rows share that item.
            If D.Tables("HISTORIS").Rows.Count > 0 Then
                sBarang = GetFieldValue("MBARANG", "KLP='" & SqlText(D.Tables("HISTORIS").Rows(0).Item("KLP").ToString) & "' AND KODE='" & SqlText(D.Tables("HISTORIS").Rows(0).Item("KODE").ToString) & "'", "NAMA", "")
                ' One INSERT is sent per row inside the loop, so the work table fills in the same
                ' order as the sorted query.
                frmProgress.PB.Properties.Maximum = D.Tables("HISTORIS").Rows.Count
                For I As Integer = 0 To D.Tables("HISTORIS").Rows.Count - 1
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    sSQL = "INSERT INTO LHistorisBarang(KLP,KODE,TGL,NO_FAKTUR,REF,RELASI,GD,QTY,SATUAN,HARGA,DISKON,PM,NETTO,URUT) VALUES ("
                    sSQL += "'" & SqlText(D.Tables("HISTORIS").Rows(I).Item("KLP").ToString) & "',"
                    sSQL += "'" & SqlText(D.Tables("HISTORIS").Rows(I).Item("KODE").ToString) & "',"
                    ' TGL is written as a yyyy/MM/dd literal, matching the date format used in the
                    ' query filters.
                    sSQL += "'" & CDate(D.Tables("HISTORIS").Rows(I).Item("TGL")).ToString("yyyy/MM/dd") & "',"
                    sSQL += "'" & SqlText(D.Tables("HISTORIS").Rows(I).Item("NO_FAKTUR").ToString) & "',"
                    sSQL += "'" & SqlText(D.Tables("HISTORIS").Rows(I).Item("REF").ToString) & "',"
                    sSQL += "'" & SqlText(D.Tables("HISTORIS").Rows(I).Item("NAMA").ToString) & "',"
                    sSQL += "'" & SqlText(D.Tables("HISTORIS").Rows(I).Item("GD").ToString) & "',"
                    ' Numbers are written with the invariant culture so the decimal separator in
                    ' the SQL is always a point, whatever the machine's regional settings are.
                    sSQL += "" & CDbl(D.Tables("HISTORIS").Rows(I).Item("QTY").ToString).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    sSQL += "'" & SqlText(D.Tables("HISTORIS").Rows(I).Item("SATUAN").ToString) & "',"
                    ' HARGA and DISC are written from the row only when `bHideHPP` is True.
                    ' Otherwise 0 is written, and the same condition also zeroes NETTO below.
                    sSQL += "" & CDbl(IIf(bHideHPP, CDbl(D.Tables("HISTORIS").Rows(I).Item("HARGA")), 0)).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    sSQL += "" & CDbl(IIf(bHideHPP, CDbl(D.Tables("HISTORIS").Rows(I).Item("DISC")), 0)).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",0,"
                    ' NETTO is QTY * HARGA - DISC; for example 3 * 10000 - 1500 = 28500. Transfer
                    ' rows (F1, F2) already carry a net HARGA, so their DISC is not subtracted.
                    sSQL += "" & CDbl(IIf(bHideHPP, CDbl(D.Tables("HISTORIS").Rows(I).Item("QTY")) * CDbl(D.Tables("HISTORIS").Rows(I).Item("HARGA")) - CDbl(IIf(D.Tables("HISTORIS").Rows(I).Item("URUT").ToString = "F1" OrElse D.Tables("HISTORIS").Rows(I).Item("URUT").ToString = "F2", 0, CDbl(D.Tables("HISTORIS").Rows(I).Item("DISC")))), 0)).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    ' The closing value is the row index I, which goes into the URUT column.
                    sSQL += "" & I & ")"
                    ExecuteSQL(sSQL)
                Next
            End If

            ' The progress form is closed on the success path here and on the failure path in the
            ' Catch, so it never stays open after a run.
            frmProgress.Close()
            Return True
        Catch ex As Exception
            ' A failure closes the progress form, shows the message and returns False, so the
            ' caller does not open the report.
            frmProgress.Close()
            MsgBox(ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Runs the report. It requires a group and an item code, checks warehouse access when a
    ''' warehouse was typed, builds the work table, then opens `LHistorisBarang.repx`. Each
    ''' validation failure focuses the offending box and stops before any database work.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click
        ' Both group and code must be present, so a PN-only search still needs the pair, which the
        ' PN prompt fills in.
        If txtKlpBarang.Text.Trim = "" Then
            MsgBox("Cari kelompok barang dahulu..", MsgBoxStyle.Information, "Pesan")
            txtKlpBarang.Focus()
            Exit Sub
        ElseIf txtKodeBarang.Text.Trim = "" Then
            MsgBox("Cari kode barang dahulu..", MsgBoxStyle.Information, "Pesan")
            txtKodeBarang.Focus()
            Exit Sub
        End If
        'cek user validate gudang
        If txtGD.Text <> "" Then
            ' The access check applies only under the same conditions as the query's warehouse
            ' limit: single-branch, `MLOGIN_GD` flag "0", and a non-ADMINISTRATOR user. A user
            ' passes if the typed warehouse is listed for them or if they hold the 'SG' entry.
            If Not bMultiCabang Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        'ada user dan validate gudang
                        If Not bValidFieldValue("MLOGIN_GD", "UID='" & SqlText(sUserName) & "' AND GD='" & SqlText(txtGD.Text) & "'") Then
                            'ada user tdk validate gudang
                            If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlText(sUserName) & "'") Then
                                ' A refusal shows the message and returns focus to the warehouse
                                ' box. The work table is not touched in this case.
                                MsgBox("Gudang tidak terdaftar untuk user '" & sUserName & "'", MsgBoxStyle.Information, "Perhatian")
                                txtGD.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        End If
        ' When `createTempTable` fails, it has already shown the error, so this simply stops
        ' without opening the report.
        If Not createTempTable() Then Exit Sub
        ' Parameter names and values pair by position. 'RangeTgl' receives `sBarang`,
        ' 'NamaPerusahaan' receives the company name from `MSYSTEM`, and 'Label3' receives the
        ' visible text of the type selector.
        Dim EParam() As String = {"RangeTgl", _
                              "NamaPerusahaan", _
                          "Label3"}
        ' `sBarang` is read here, after `createTempTable`, because only that call sets it for the
        ' current filters.
        Dim IsiParam() As String = {sBarang, _
                                    GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString, _
                                    ImageComboBoxEdit1.Text}
        ' The report file is loaded from a Report folder under the application's startup directory
        ' and reads the rows just written to `LHistorisBarang`.
        ShowReportRibbon(Application.StartupPath & "\Report\LHistorisBarang.repx", _
                                    "", _
                                    EParam, _
                                    IsiParam, _
                                    "Print Historis Barang", False, True, "", "", Nothing, Nothing, _
                                    eJTrans.Master, "", False, 1, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub frmLapHistorisBarang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' Sets the button images, default dates and branch-box visibility when the form opens.
    ''' </summary>
    Private Sub frmLapHistorisBarang_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7
        ' The default range runs from the first day of the current month to now. For example, a
        ' form opened on the 17th starts with the 1st through the 17th.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
        ' The branch label, code and name boxes are hidden first and shown again only when
        ' `bAdaToko` is set. Without branches, the branch filter in the query is never used.
        lblToko.Visible = False : txtToko.Visible = False : txtNamaToko.Visible = False
        If bAdaToko Then
            lblToko.Visible = True : txtToko.Visible = True : txtNamaToko.Visible = True
        End If
        cboRelasi.Focus()
    End Sub

    ''' <summary>
    ''' Keeps the main group panel 25 pixels narrower and shorter than the form as it is resized.
    ''' </summary>
    Private Sub frmLapHistorisBarang_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        GroupControl1.Height = Me.Height - 25
        GroupControl1.Width = Me.Width - 25
    End Sub
    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the PN lookup over `MBARANG`. The result array follows the SELECT order PN, KLP, KODE,
    ''' so indexes 0 to 2 fill the PN, group and code boxes.
    ''' </summary>
    Private Sub txtPN_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", {"PN", "Kelompok", "Kode"}, _
                      False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, _
                       eJTrans.Master, "", "") Then
            ' Setting the group and code boxes also fires their EditValueChanged handlers, which
            ' refresh the group and item name labels.
            txtPN.Text = sValues(0)
            txtKlpBarang.Text = sValues(1)
            txtKodeBarang.Text = sValues(2)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the group box. F1 opens the same PN lookup as the button.
    ''' </summary>
    Private Sub txtPN_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPN.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            txtKlpBarang.Focus()
            Exit Sub
        End If
        ' This repeats the button's lookup and the same three assignments so that F1 and the
        ' button behave alike.
        If e.KeyCode = Windows.Forms.Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", {"PN", "Kelompok", "Kode"}, _
                      False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, _
                       eJTrans.Master, "", "") Then
                txtPN.Text = sValues(0)
                txtKlpBarang.Text = sValues(1)
                txtKodeBarang.Text = sValues(2)
            End If
        End If
    End Sub

#Region "Kode Kelompok Barang"
    ''' <summary>
    ''' Opens the group lookup. Index 0 is KODE, the first selected column.
    ''' </summary>
    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", {"Kode", "Inisial", "Kelompok Barang"},
                    False, {"KODE"}, {100, 100, 300}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub
    ''' <summary>
    ''' Enter accepts the group only if it exists in `MKLPBARANG` and then moves to the item code.
    ''' An empty or unknown code opens the lookup instead. F1 always opens it.
    ''' </summary>
    Private Sub txtKlpBarang_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Because Or evaluates both sides, the existence check runs even when the box is
            ' empty. The result for an empty box is still the prompt.
            If txtKlpBarang.Text = "" Or Not bValidFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'") Then
                If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", {"Kode", "Inisial", "Kelompok Barang"},
                          False, {"KODE"}, {100, 100, 300}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtKlpBarang.Text = sValues(0)
                End If
            Else
                txtKodeBarang.Focus()
            End If
        End If
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", {"Kode", "Inisial", "Kelompok Barang"},
                      False, {"KODE"}, {100, 100, 300}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Opens the item lookup, filtered to the chosen group when one is set. The result order is
    ''' NAMA, PN, KLP, KODE, hence indexes 2, 3 and 0 below.
    ''' </summary>
    Private Sub txtBrg_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & SqlText(txtKlpBarang.Text) & "'", "") & " ",
                    "MBARANG", {"Nama", "PN", "Kelompok", "Kode"}, False, {"NAMA"}, {230, 150, 100, 120}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' The group is set before the code, so the code's EditValueChanged lookup sees the new
            ' group when it resolves the item name.
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter accepts an item only when the group and code pair exists in `MBARANG`, then moves to
    ''' the start date. Otherwise the filtered lookup opens. F1 always opens it.
    ''' </summary>
    Private Sub txtBrg_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The existence check uses both group and code, so a code that is valid only in
            ' another group is rejected here.
            If txtKodeBarang.Text = "" Or Not bValidFieldValue("MBARANG", "KLP='" & SqlText(txtKlpBarang.Text) & "' AND KODE='" & SqlText(txtKodeBarang.Text) & "'") Then
                If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & SqlText(txtKlpBarang.Text) & "'", "") & " ",
                          "MBARANG", {"Nama", "PN", "Kelompok", "Kode"}, False, {"NAMA"}, {230, 150, 100, 120}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtKlpBarang.Text = sValues(2)
                    txtKodeBarang.Text = sValues(3)
                    txtNamaBarang.Text = sValues(0)
                End If
            Else
                dtTgl_d.Focus()
            End If
        End If
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & SqlText(txtKlpBarang.Text) & "'", "") & " ",
                      "MBARANG", {"Nama", "PN", "Kelompok", "Kode"}, False, {"NAMA"}, {230, 150, 100, 120}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter on the start date moves focus to the end date, continuing the keyboard path through
    ''' the filter boxes.
    ''' </summary>
    Private Sub dtTgl_d_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Enter on the end date moves focus to the warehouse box.
    ''' </summary>
    Private Sub dtTgl_s_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            txtGD.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Opens the warehouse lookup. Warehouses with TIPE '1' are excluded, and a null TIPE counts as
    ''' '0'. The list is then narrowed by the same login rules used in `createTempTable`.
    ''' </summary>
    Private Sub txtGD_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        ' This writes the shared `sSQL` variable, which is safe here because `createTempTable`
        ' rebuilds it from scratch on each run.
        sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
        ' On a single-branch setup the list is limited to the user's warehouses, under the same
        ' flag, user and 'SG' conditions as the query.
        If Not bMultiCabang Then
            If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    'Set All gudang by User
                    'ada user tdk validate gudang
                    If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlText(sUserName) & "'") Then
                        sSQL += "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlText(sUserName) & "')"
                    End If
                End If
            End If
        Else
            'cek user login multi cabang
            If Not bAdaToko Then
                ' On a multi-branch setup without branch selection, the list is limited to
                ' warehouses of the current branch `sToko`.
                sSQL += "AND CABANG='" & SqlText(sToko) & "' "
            End If
        End If
        ' The lookup returns NAMA, AL1, KODE, so index 2 is the warehouse code.
        If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", {"Nama", "Alamat", "Kode"}, True, {"KODE"}, _
        {250, 230, 100}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtGD.Text = sValues(2)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the branch box when branches are enabled, or runs the report directly when
    ''' they are not. F1 opens the restricted warehouse lookup.
    ''' </summary>
    Private Sub txtGD_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            If bAdaToko Then
                txtToko.Focus()
            Else
                SimpleButton1.PerformClick()
            End If
        ElseIf e.KeyCode = Windows.Forms.Keys.F1 Then
            ' This rebuilds the same restricted warehouse query as the button handler, so F1 and
            ' the button offer identical lists.
            sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
            If Not bMultiCabang Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        'Set All gudang by User
                        'ada user tdk validate gudang
                        If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlText(sUserName) & "'") Then
                            sSQL += "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlText(sUserName) & "')"
                        End If
                    End If
                End If
            Else
                'cek user login multi cabang
                If Not bAdaToko Then
                    sSQL += "AND CABANG='" & SqlText(sToko) & "' "
                End If
            End If
            If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", {"Nama", "Alamat", "Kode"}, True, {"KODE"}, _
            {250, 230, 100}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtGD.Text = sValues(2)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows the warehouse name for the typed code. An unknown or empty code yields the default "",
    ''' which clears the label.
    ''' </summary>
    Private Sub txtGD_EditValueChanged(sender As Object, e As System.EventArgs) Handles txtGD.EditValueChanged
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & SqlText(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub


    ''' <summary>
    ''' Opens the branch lookup. The result order is NAMA, KODE, AL1, so index 1 is the branch code.
    ''' </summary>
    Private Sub txtToko_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, _
                      False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, _
                      eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub
    ''' <summary>
    ''' F1 always opens the branch lookup. Enter opens it only when the box is empty, and otherwise
    ''' runs the report, making Enter here the last step of the keyboard path.
    ''' </summary>
    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, _
                          False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, _
                          eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, _
                              False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, _
                              eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Resolves the item name from both the group and code boxes. Until the pair matches an item,
    ''' the label is cleared to "".
    ''' </summary>
    Private Sub txtKodeBarang_EditValueChanged(sender As Object, e As System.EventArgs) Handles txtKodeBarang.EditValueChanged
        txtNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" & SqlText(txtKlpBarang.Text) & "' AND KODE='" & SqlText(txtKodeBarang.Text) & "'", "NAMA", "").ToString
    End Sub
    ''' <summary>
    ''' Resolves the group name for the group box and clears it for an unknown code.
    ''' </summary>
    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As System.EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub
    ''' <summary>
    ''' Resolves the branch name, clearing it when the code is not in `MCABANG`.
    ''' </summary>
    Private Sub txtToko_EditValueChanged(sender As Object, e As System.EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub
    ''' <summary>
    ''' The partner range boxes look up suppliers when `cboRelasi` is at index 0 and customers at
    ''' any other index. Index 1 of the result is the KODE column.
    ''' </summary>
    Private Sub txtSupp_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_d.ButtonClick
        If cboRelasi.SelectedIndex = 0 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"}, _
                                      False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, _
                                      eJTrans.Master, "", "") Then
                txtSupp_d.Text = sValues(1)

            End If
        Else
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, _
                                     False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, _
                                     eJTrans.Master, "", "") Then
                txtSupp_d.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the end-of-range partner box. F1 opens the supplier or customer lookup
    ''' according to `cboRelasi`.
    ''' </summary>
    Private Sub txtSupp_d_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSupp_d.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            txtSupp_s.Focus()
        ElseIf e.KeyCode = Windows.Forms.Keys.F1 Then
            If cboRelasi.SelectedIndex = 0 Then
                If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"}, _
                                          False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, _
                                          eJTrans.Master, "", "") Then
                    txtSupp_d.Text = sValues(1)

                End If
            Else
                If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, _
                                          False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, _
                                          eJTrans.Master, "", "") Then
                    txtSupp_d.Text = sValues(1)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the same supplier-or-customer lookup as the start box, writing the chosen code into
    ''' the end-of-range box.
    ''' </summary>
    Private Sub txtSupp_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_s.ButtonClick
        If cboRelasi.SelectedIndex = 0 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"}, _
                                      False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, _
                                      eJTrans.Master, "", "") Then
                txtSupp_s.Text = sValues(1)
            End If
        Else
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, _
                                      False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, _
                                      eJTrans.Master, "", "") Then
                txtSupp_s.Text = sValues(1)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter moves on to the PN box. F1 opens the partner lookup chosen by `cboRelasi`.
    ''' </summary>
    Private Sub txtSupp_s_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSupp_s.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            txtPN.Focus()
        ElseIf e.KeyCode = Windows.Forms.Keys.F1 Then
            If cboRelasi.SelectedIndex = 0 Then
                If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"}, _
                                          False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, _
                                          eJTrans.Master, "", "") Then
                    txtSupp_s.Text = sValues(1)
                End If
            Else
                If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, _
                                          False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, _
                                          eJTrans.Master, "", "") Then
                    txtSupp_s.Text = sValues(1)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resolves the end partner's name from `MSUPPLIER` or `MPELANGGAN`, depending on the current
    ''' `cboRelasi` index.
    ''' </summary>
    Private Sub txtSupp_s_EditValueChanged(sender As Object, e As System.EventArgs) Handles txtSupp_s.EditValueChanged
        txtNamaSupp_s.Text = GetFieldValue(IIf(cboRelasi.SelectedIndex = 0, "MSUPPLIER", "MPELANGGAN"), "KODE='" & SqlText(txtSupp_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_d_EditValueChanged(sender As Object, e As System.EventArgs) Handles txtSupp_d.EditValueChanged
        txtNamaSupp_d.Text = GetFieldValue(IIf(cboRelasi.SelectedIndex = 0, "MSUPPLIER", "MPELANGGAN"), "KODE='" & SqlText(txtSupp_d.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Switching between supplier and customer relabels both range boxes and looks up the codes
    ''' already entered again in the newly selected table. A code that exists only in the other
    ''' table then shows an empty name.
    ''' </summary>
    Private Sub cboRelasi_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboRelasi.SelectedIndexChanged
        If cboRelasi.SelectedIndex = 1 Then
            LabelControl9.Text = "Pelanggan :" : LabelControl10.Text = "s/d Pelanggan :"
        Else
            LabelControl9.Text = "Supplier :" : LabelControl10.Text = "s/d Supplier :"
        End If
        ' Both name labels are refreshed here because the code boxes do not change when only
        ' `cboRelasi` does, so their own EditValueChanged handlers would not fire.
        txtNamaSupp_s.Text = GetFieldValue(IIf(cboRelasi.SelectedIndex = 0, "MSUPPLIER", "MPELANGGAN"), "KODE='" & SqlText(txtSupp_s.Text) & "'", "NAMA", "").ToString
        txtNamaSupp_d.Text = GetFieldValue(IIf(cboRelasi.SelectedIndex = 0, "MSUPPLIER", "MPELANGGAN"), "KODE='" & SqlText(txtSupp_d.Text) & "'", "NAMA", "").ToString
    End Sub
End Class
