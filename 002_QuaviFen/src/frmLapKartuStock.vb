Imports BELREVEX.CELLULAR

''' <summary>
''' Stock card report form. Preview repairs missing INPOS values for the chosen item, rebuilds
''' LKartuStock with a running balance, and opens LKartuStock.repx with the opening and closing
''' balances as parameters.
''' </summary>
Public Class frmLapKartuStock
    ''' <summary>
    ''' Label for the item on the report. It is set to the P/N text when P/N is filled, else to the
    ''' chosen item's name, then replaced by the item NAMA from MBARANG when createTempTable finds
    ''' rows.
    ''' </summary>
    Dim sBarang As String = ""
    ''' <summary>
    ''' Closing balance after the last row in the range. When the range has no movements it is the
    ''' opening balance.
    ''' </summary>
    Dim dAkhir As Double = 0.0
    ''' <summary>
    ''' Escapes text for a quoted MySQL literal. Backslash is doubled because MySQL treats it as an
    ''' escape, and a trailing one would swallow the closing quote. Example: O'K\ becomes O''K\\.
    ''' Nothing becomes "". % and _ pass through, so they still act as LIKE wildcards.
    ''' </summary>
    Private Function SqlText(ByVal sText As String) As String
        Return If(sText, "").Replace("\", "\\").Replace("'", "''")
    End Function
    ''' <summary>
    ''' Opening balance: total DEBET minus total KREDIT of every movement dated strictly before the
    ''' start date, under the item, warehouse and user filters. An aggregate without GROUP BY always
    ''' returns one row. When nothing matches, AWAL is NULL, CDbl throws, and the empty Catch leaves
    ''' the result at its default of 0.
    ''' </summary>
    Private Function SaldoAwal() As Double
        Try
            ' Every branch of the UNION ALL must return the same columns in the same order: INPOS,
            ' URUT, CABANG, KLP, KODE, BUKTI, TGL, GD, DEBET, KREDIT, KET. UNION matches columns
            ' by position, not by name. DEBET is stock in and KREDIT is stock out. For
            ' TRACKING='4' rows the amount is TOTAL instead of QTY.
            sSQL = "SELECT (SUM(T1.DEBET)-SUM(T1.KREDIT)) AS AWAL FROM("
            sSQL = sSQL & vbCrLf & "SELECT B.INPOS,'A1' AS URUT,A.CABANG,B.KLP,B.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS DEBET,0 AS KREDIT,CONCAT('[PERSEDIAAN AWAL] ', A.NO_FAKTUR, '  ', MSUPPLIER.NAMA) AS KET FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE "
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT B.INPOS,'B1' AS URUT,A.CABANG,B.KLP,B.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS DEBET,0 AS KREDIT,CONCAT('[PEMBELIAN] ', A.NO_FAKTUR, '  ', MSUPPLIER.NAMA) AS KET FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE "
            sSQL = sSQL & vbCrLf & "UNION ALL"
            ' A transfer yields two rows from the same lines: a credit on the source warehouse
            ' DR_GD here and a debit on KE_GD next. With no warehouse filter they cancel; with
            ' one, only the side in that warehouse counts.
            sSQL = sSQL & vbCrLf & "SELECT B.INPOS,'D1' AS URUT,A.CABANG,B.KLP,B.KODE,A.NO_NOTA AS BUKTI,A.TGL,A.DR_GD,0 AS DEBET,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS KREDIT,CONCAT('[TRANSFER GUDANG] <-> ') AS KET FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA"
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT B.INPOS,'D2' AS URUT,A.CABANG,B.KLP,B.KODE,A.NO_NOTA AS BUKTI,A.TGL,A.KE_GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS DEBET,0 AS KREDIT,CONCAT('[TRANSFER GUDANG] <+> ') AS KET FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA"
            sSQL = sSQL & vbCrLf & "UNION ALL"
            ' For TRACKING='4' a sale credits HPP*QTY minus NILAI_DISC. Example: HPP 100, QTY 3,
            ' NILAI_DISC 20 gives 280.
            sSQL = sSQL & vbCrLf & "SELECT B.INPOS,'E1' AS URUT,A.CABANG,B.KLP,B.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,B.GD,0 AS DEBET,CASE WHEN B.TRACKING='4' THEN ((B.HPP*B.QTY)-B.NILAI_DISC) ELSE B.QTY END AS KREDIT,CONCAT('[PENJUALAN] ', A.NO_FAKTUR, '  ', MPELANGGAN.NAMA) AS KET FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE "
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT B.INPOS,'G1' AS URUT,A.CABANG,B.KLP,B.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS DEBET,0 AS KREDIT,CONCAT('[RETUR PENJUALAN] ', A.NO_FAKTUR, '  ', MPELANGGAN.NAMA) AS KET FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE"
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT B.INPOS,'H1' AS URUT,A.CABANG,B.KLP,B.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,B.GD,0 AS DEBET,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS KREDIT,CONCAT('[RETUR PEMBELIAN] ', A.NO_FAKTUR, '  ', MSUPPLIER.NAMA) AS KET FROM TRETURBELIA A INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE "
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT B.INPOS,'G2' AS URUT,A.CABANG,B.KLP,B.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS DEBET,0 AS KREDIT,CONCAT('[RETUR PENJUALAN 2] ', A.NO_FAKTUR, '  ', MPELANGGAN.NAMA) AS KET FROM TRETURJUAL2A A INNER JOIN TRETURJUAL2B B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE"
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT B.INPOS,'H2' AS URUT,A.CABANG,B.KLP,B.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,B.GD,0 AS DEBET,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS KREDIT,CONCAT('[RETUR PEMBELIAN 2] ', A.NO_FAKTUR, '  ', MSUPPLIER.NAMA) AS KET FROM TRETURBELI2A A INNER JOIN TRETURBELI2B B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE "
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT B.INPOS,'I1' AS URUT,A.CABANG,B.KLP,B.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS DEBET,0 AS KREDIT,CONCAT('[ADJUSTMENT STOCK] <+> ', A.NO_FAKTUR, '  ') AS KET FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B on A.NO_FAKTUR=B.NO_FAKTUR where B.MK='MASUK' "
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT B.INPOS,'J1' AS URUT,A.CABANG,B.KLP,B.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,B.GD,0 AS DEBET,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS KREDIT,CONCAT('[ADJUSTMENT STOCK] <-> ', A.NO_FAKTUR, '  ') AS KET FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B on A.NO_FAKTUR=B.NO_FAKTUR where B.MK='KELUAR' "
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT B.INPOS,'K1' AS URUT,A.CABANG,B.KLP,B.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS DEBET,0 AS KREDIT,CONCAT('[TERIMA RETUR] ', A.NO_FAKTUR, '  ', MSUPPLIER.NAMA) AS KET FROM TTERIMARETURA A INNER JOIN TTERIMARETURB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE WHERE B.TRACKING IN ('2','4') "
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT T1.INPOS,T1.URUT,T1.CABANG,T1.KLP,T1.KODE,T1.BUKTI,T1.TGL,T1.GD,SUM(T1.DEBET) AS DEBET,T1.KREDIT,T1.KET FROM(SELECT B.INPOS,'K1' AS URUT,A.CABANG,B.KLP,B.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,B.GD,1 AS DEBET,0 AS KREDIT,CONCAT('[TERIMA RETUR] ', A.NO_FAKTUR, '  ', MSUPPLIER.NAMA) AS KET FROM TTERIMARETURA A INNER JOIN TTERIMARETURB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE INNER JOIN TTERIMARETURC C ON B.RECNUM=C.RECNUM_BARANG WHERE B.TRACKING='1' AND C.GANTI_BARANG='') T1 GROUP BY T1.INPOS,T1.URUT,T1.CABANG,T1.KLP,T1.KODE,T1.BUKTI,T1.TGL,T1.GD,T1.KET"
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT T1.INPOS,T1.URUT,T1.CABANG,T1.KLP,T1.KODE,T1.BUKTI,T1.TGL,T1.GD,SUM(T1.DEBET) AS DEBET,T1.KREDIT,T1.KET FROM(SELECT B.INPOS,'K1' AS URUT,A.CABANG,C.GANTI_KLP AS KLP,C.GANTI_KODE AS KODE,A.NO_FAKTUR AS BUKTI,A.TGL,B.GD,1 AS DEBET,0 AS KREDIT,CONCAT('[TERIMA RETUR] ', A.NO_FAKTUR, '  ', MSUPPLIER.NAMA) AS KET FROM TTERIMARETURA A INNER JOIN TTERIMARETURB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE INNER JOIN TTERIMARETURC C ON B.RECNUM=C.RECNUM_BARANG WHERE B.TRACKING='1' AND C.GANTI_BARANG<>'') T1 GROUP BY T1.INPOS,T1.URUT,T1.CABANG,T1.KLP,T1.KODE,T1.BUKTI,T1.TGL,T1.GD,T1.KET"
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT B.INPOS,'L1' AS URUT,A.CABANG,B.KLP,B.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,B.GD,0 AS DEBET,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS KREDIT,CONCAT('[GANTI RETUR] ', A.NO_FAKTUR, '  ', MPELANGGAN.NAMA) AS KET FROM TGANTIRETURA A INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE "
            sSQL = sSQL & vbCrLf & "UNION ALL"
            ' Each exchange record moves exactly one unit. The old item is credited on
            ' KLP/KODE/GD, and the replacement is debited on KLP2/KODE2/GD2 in the W1 branch,
            ' ordered by INPOS2.
            sSQL = sSQL & vbCrLf & "SELECT A.INPOS,'M1' AS URUT,A.CABANG,A.KLP,A.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,A.GD,0 AS DEBET,1 AS KREDIT,CONCAT('[TUKAR IMEI BELI] <-> ', A.NO_FAKTUR, '  ') AS KET FROM TTUKARSNBELI A "
            sSQL = sSQL & vbCrLf & "UNION ALL"
            ' Mirror of the purchase exchange: the returned unit comes in on KLP/KODE/GD and the
            ' replacement goes out on KLP2/KODE2/GD2 (X1).
            sSQL = sSQL & vbCrLf & "SELECT A.INPOS,'N1' AS URUT,A.CABANG,A.KLP,A.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,A.GD,1 AS DEBET,0 AS KREDIT,CONCAT('[TUKAR IMEI JUAL] <+> ', A.NO_FAKTUR, '  ') AS KET FROM TTUKARSNJUAL A "
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT A.INPOS2,'W1' AS URUT,A.CABANG,A.KLP2 AS KLP,A.KODE2 AS KODE,A.NO_FAKTUR AS BUKTI,A.TGL,A.GD2,1 AS DEBET,0 AS KREDIT,CONCAT('[TUKAR IMEI BELI - GANTI] <+> ', A.NO_FAKTUR, '  ') AS KET FROM TTUKARSNBELI A "
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT A.INPOS2,'X1' AS URUT,A.CABANG,A.KLP2 AS KLP,A.KODE2 AS KODE,A.NO_FAKTUR AS BUKTI,A.TGL,A.GD2,0 AS DEBET,1 AS KREDIT,CONCAT('[TUKAR IMEI JUAL - GANTI] <-> ', A.NO_FAKTUR, '  ') AS KET FROM TTUKARSNJUAL A "
            sSQL = sSQL & vbCrLf & "UNION ALL"
            ' Only paid POS invoices count, always by QTY, with CABANG fixed to '00'. LEFT JOIN
            ' keeps invoices with no customer. IFNULL keeps KET from becoming NULL, since CONCAT
            ' with a NULL returns NULL.
            sSQL = sSQL & vbCrLf & "SELECT B.INPOS,'O1' AS URUT,'00' AS CABANG,B.KLP,B.KODE,A.INV AS BUKTI,A.TGL,B.GD,0 AS DEBET,B.QTY AS KREDIT,CONCAT('[POINT OF SALES] ', A.INV, '  ', IFNULL(MPELANGGAN.NAMA,'')) AS KET FROM TPOSA A INNER JOIN TPOSB B ON A.INV=B.INV LEFT JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE WHERE A.STATUS='BAYAR' "
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT B.INPOS_BARANG AS INPOS,'O2' AS URUT,'00' AS CABANG,B.KLP,B.KODE,A.INV AS BUKTI,A.TGL,B.GD,0 AS DEBET,B.QTY AS KREDIT,CONCAT('[POINT OF SALES] ', A.INV, '  ', IFNULL(MPELANGGAN.NAMA,'')) AS KET FROM TPOS2A A INNER JOIN TPOS2B B ON A.INV=B.INV LEFT JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE WHERE A.STATUS='BAYAR' "
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT B.INPOS,'K1' AS URUT,'' AS CABANG,B.KLP,B.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS DEBET,0 AS KREDIT,CONCAT('[TERIMA SERVICE SUPPLIER] ', A.NO_FAKTUR, '  ', MSUPPLIER.NAMA) AS KET FROM TTERIMARETUR2A A INNER JOIN TTERIMARETUR2C B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE "
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT B.INPOS,'L1' AS URUT,'' AS CABANG,B.KLP,B.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,B.GD,0 AS DEBET,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS KREDIT,CONCAT('[GANTI SERVICE PELANGGAN] ', A.NO_FAKTUR, '  ', MPELANGGAN.NAMA) AS KET FROM TGANTIRETUR2A A INNER JOIN TGANTIRETUR2C B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE "
            ' Service tables join the movement list only for the Service and Lengkap versions.
            ' Other versions ignore those records entirely.
            Select Case sVersi
                Case eVersi.Service, eVersi.Lengkap
                    sSQL = sSQL & vbCrLf & "UNION ALL"
                    sSQL = sSQL & vbCrLf & "SELECT A.INPOS,'P1' AS URUT,A.CABANG,A.KLP,A.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,A.GD,1 AS DEBET,0 AS KREDIT,CONCAT('[POTONG NOTA SERVICE PELANGGAN] ', A.NO_FAKTUR, '  ', IFNULL(MPELANGGAN.NAMA,'')) AS KET FROM TPOTONGNOTASERVICE A LEFT JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE WHERE A.STOCK='Y' "
                    sSQL = sSQL & vbCrLf & "UNION ALL"
                    sSQL = sSQL & vbCrLf & "SELECT A.INPOS,'Q1' AS URUT,A.CABANG,A.KLP,A.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,A.GD,0 AS DEBET,1 AS KREDIT,CONCAT('[POTONG NOTA SERVICE SUPPLIER] ', A.NO_FAKTUR, '  ', IFNULL(MSUPPLIER.NAMA,'')) AS KET FROM TPOTONGNOTASERVICE2 A LEFT JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE WHERE A.STOCK='Y' "
                    sSQL = sSQL & vbCrLf & "UNION ALL"
                    ' The swapped-in unit is debited only when KIRIM is 'N' or NULL. The outgoing
                    ' side S1 has no KIRIM condition.
                    sSQL = sSQL & vbCrLf & "SELECT A.INPOS,'R1' AS URUT,A.CABANG,A.KLP,A.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,A.GD,1 AS DEBET,0 AS KREDIT,CONCAT('[SWAP STOCK SERVICE] ', A.NO_FAKTUR, '  ', IFNULL(MPELANGGAN.NAMA,'')) AS KET FROM TSWAPSTOCKSERVICE A LEFT JOIN MPELANGGAN ON A.TERIMA=MPELANGGAN.KODE WHERE IFNULL(KIRIM,'N')='N' "
                    sSQL = sSQL & vbCrLf & "UNION ALL"
                    sSQL = sSQL & vbCrLf & "SELECT A.INPOS3 AS INPOS,'S1' AS URUT,A.CABANG,A.KLP2 AS KLP,A.KODE2 AS KODE,A.NO_FAKTUR AS BUKTI,A.TGL,A.GD2 AS GD,0 AS DEBET,1 AS KREDIT,CONCAT('[SWAP STOCK SERVICE - TUKAR] ', A.NO_FAKTUR, '  ', IFNULL(MPELANGGAN.NAMA,'')) AS KET FROM TSWAPSTOCKSERVICE A LEFT JOIN MPELANGGAN ON A.TERIMA=MPELANGGAN.KODE "
                    sSQL = sSQL & vbCrLf & "UNION ALL"
                    ' Returned service units owned by the store (MILIK_SENDIRI='Y'): with no SN2
                    ' the unit comes back (+1). With SN2 set, U1 takes the original out and V1
                    ' brings the swapped unit in, ordered by INPOS2.
                    sSQL = sSQL & vbCrLf & "SELECT A.INPOS,'T1' AS URUT,A.CABANG,B.KLP,B.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,B.GD,1 AS DEBET,0 AS KREDIT,CONCAT('[SERVICE KEMBALI] ', A.NO_FAKTUR, '  ', IFNULL(MSUPPLIER.NAMA,'')) AS KET FROM TKEMBALISERVICEA A LEFT JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE INNER JOIN TKEMBALISERVICEB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MILIK_SENDIRI='Y' AND IFNULL(B.SN2,'')='' "
                    sSQL = sSQL & vbCrLf & "UNION ALL"
                    sSQL = sSQL & vbCrLf & "SELECT A.INPOS,'U1' AS URUT,A.CABANG,B.KLP,B.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,B.GD,0 AS DEBET,1 AS KREDIT,CONCAT('[SERVICE KEMBALI] ', A.NO_FAKTUR, '  ', IFNULL(MSUPPLIER.NAMA,'')) AS KET FROM TKEMBALISERVICEA A LEFT JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE INNER JOIN TKEMBALISERVICEB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MILIK_SENDIRI='Y' AND IFNULL(B.SN2,'')<>'' "
                    sSQL = sSQL & vbCrLf & "UNION ALL"
                    sSQL = sSQL & vbCrLf & "SELECT A.INPOS2 AS INPOS,'V1' AS URUT,A.CABANG,B.KLP,B.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,B.GD,1 AS DEBET,0 AS KREDIT,CONCAT('[SERVICE KEMBALI - SWAP] ', A.NO_FAKTUR, '  ', IFNULL(MSUPPLIER.NAMA,'')) AS KET FROM TKEMBALISERVICEA A LEFT JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE INNER JOIN TKEMBALISERVICEB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MILIK_SENDIRI='Y' AND IFNULL(B.SN2,'')<>'' "
                    sSQL = sSQL & vbCrLf & "UNION ALL"
                    sSQL = sSQL & vbCrLf & "SELECT A.INPOS,'W1' AS URUT,A.CABANG,B.KLP,B.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,B.GD,0 AS DEBET,1 AS KREDIT,CONCAT('[SERVICE SELESAI] ', A.NO_FAKTUR, '  ', IFNULL(MPELANGGAN.NAMA,'')) AS KET FROM TPENGEMBALIANSERVICEA A LEFT JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE INNER JOIN TPENGEMBALIANSERVICEC B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4') "
            End Select
            sSQL = sSQL & vbCrLf & ") T1 "
            sSQL = sSQL & vbCrLf & "INNER JOIN MKLPBARANG ON T1.KLP=MKLPBARANG.KODE "
            sSQL = sSQL & vbCrLf & "INNER JOIN MBARANG ON T1.KLP=MBARANG.KLP AND T1.KODE=MBARANG.KODE "
            ' Strictly before the start date. createTempTable uses BETWEEN start AND end, so a
            ' movement on the start date is in the detail rows and not in the opening. DATE()
            ' drops the time part on both sides.
            sSQL = sSQL & vbCrLf & "WHERE DATE(T1.TGL)<'" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' "
            ' A P/N filter takes priority over group and item code. A P/N that contains % is used
            ' as the whole pattern; otherwise the P/N must match exactly.
            If txtPN.Text <> "" Then
                If txtPN.Text.Contains("%") Then
                    sSQL = sSQL & vbCrLf & "AND MBARANG.PN LIKE '" & SqlText(txtPN.Text) & "' "
                Else
                    sSQL = sSQL & vbCrLf & "AND MBARANG.PN = '" & SqlText(txtPN.Text) & "' "
                End If
            Else
                ' Group plus item code applies only when the item code is filled; group alone
                ' applies only the group.
                If txtKodeBarang.Text <> "" Then
                    sSQL = sSQL & vbCrLf & "AND T1.KLP='" & SqlText(txtKlpBarang.Text) & "' AND T1.KODE='" & SqlText(txtKodeBarang.Text) & "' "
                Else
                    If txtKlpBarang.Text <> "" Then
                        sSQL = sSQL & vbCrLf & "AND T1.KLP='" & SqlText(txtKlpBarang.Text) & "' "
                    End If
                End If
            End If
            If txtGD.Text <> "" Then
                sSQL = sSQL & vbCrLf & "AND T1.GD='" & SqlText(txtGD.Text) & "' "
            Else
                ' Warehouse restriction when no warehouse is chosen. It applies only on a
                ' single-branch setup with MSYSTEM.MLOGIN_GD = "0", for users other than
                ' ADMINISTRATOR (any case) who have no 'SG' row in MLOGIN_GD. It then limits rows
                ' to the warehouses listed for that user. The same chain is repeated in
                ' createTempTable, the Preview check and both warehouse prompts, and all of them
                ' must stay in step.
                If bMultiCabang = False Then
                    If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                        If sUserName.ToUpper <> "ADMINISTRATOR" Then
                            If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlText(sUserName) & "'") = False Then
                                sSQL = sSQL & vbCrLf & "AND T1.GD IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlText(sUserName) & "') "
                            End If
                        End If
                    End If
                End If
            End If
            If bAdaToko = True And txtToko.Text <> "" Then
                sSQL = sSQL & vbCrLf & "AND T1.TOKO='" & SqlText(txtToko.Text) & "' "
            End If
            Dim DS As New DataSet
            DS = GetDataSet("KartuStock", sSQL)
            If DS.Tables("KartuStock").Rows.Count > 0 Then
                SaldoAwal = CDbl(DS.Tables("KartuStock").Rows(0)("AWAL"))
            Else
                SaldoAwal = 0.0
            End If
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Rebuilds the report table. Every row of LKartuStock is deleted first, not only rows of this
    ''' run. The in-range movements are read in posting order, a running STOCK starting from
    ''' SaldoAwal is added to each, and each row is inserted. Errors are shown in a message box.
    ''' </summary>
    Private Sub createTempTable()
        Try
            ' Reset first so a run that fails before its balance is known does not report the
            ' previous run's value.
            dAkhir = 0.0
            sBarang = ""
            ExecuteSQL("DELETE FROM LKartuStock")
            ' INPOS NULL becomes 0 so rows without a position sort first within their date instead
            ' of failing the sort or the insert.
            sSQL = "SELECT MBARANG.PN,IFNULL(T1.INPOS,0) AS INPOS,T1.URUT,T1.CABANG,T1.KLP,T1.KODE,T1.BUKTI,DATE(T1.TGL) AS TGL,T1.GD,T1.DEBET,T1.KREDIT,T1.KET FROM("
            sSQL = sSQL & vbCrLf & "SELECT B.INPOS,'A1' AS URUT,A.CABANG,B.KLP,B.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS DEBET,0 AS KREDIT,CONCAT('[PERSEDIAAN AWAL] ', A.NO_FAKTUR, '  ', MSUPPLIER.NAMA) AS KET FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE "
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT B.INPOS,'B1' AS URUT,A.CABANG,B.KLP,B.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS DEBET,0 AS KREDIT,CONCAT('[PEMBELIAN] ', A.NO_FAKTUR, '  ', MSUPPLIER.NAMA) AS KET FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE "
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT B.INPOS,'D1' AS URUT,A.CABANG,B.KLP,B.KODE,A.NO_NOTA AS BUKTI,A.TGL,A.DR_GD,0 AS DEBET,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS KREDIT,CONCAT('[TRANSFER GUDANG] <-> ') AS KET FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA"
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT B.INPOS,'D2' AS URUT,A.CABANG,B.KLP,B.KODE,A.NO_NOTA AS BUKTI,A.TGL,A.KE_GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS DEBET,0 AS KREDIT,CONCAT('[TRANSFER GUDANG] <+> ') AS KET FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA"
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT B.INPOS,'E1' AS URUT,A.CABANG,B.KLP,B.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,B.GD,0 AS DEBET,CASE WHEN B.TRACKING='4' THEN ((B.HPP*B.QTY)-B.NILAI_DISC) ELSE B.QTY END AS KREDIT,CONCAT('[PENJUALAN] ', A.NO_FAKTUR, '  ', MPELANGGAN.NAMA) AS KET FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE "
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT B.INPOS,'G1' AS URUT,A.CABANG,B.KLP,B.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS DEBET,0 AS KREDIT,CONCAT('[RETUR PENJUALAN] ', A.NO_FAKTUR, '  ', MPELANGGAN.NAMA) AS KET FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE"
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT B.INPOS,'H1' AS URUT,A.CABANG,B.KLP,B.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,B.GD,0 AS DEBET,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS KREDIT,CONCAT('[RETUR PEMBELIAN] ', A.NO_FAKTUR, '  ', MSUPPLIER.NAMA) AS KET FROM TRETURBELIA A INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE "
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT B.INPOS,'G2' AS URUT,A.CABANG,B.KLP,B.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS DEBET,0 AS KREDIT,CONCAT('[RETUR PENJUALAN 2] ', A.NO_FAKTUR, '  ', MPELANGGAN.NAMA) AS KET FROM TRETURJUAL2A A INNER JOIN TRETURJUAL2B B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE"
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT B.INPOS,'H2' AS URUT,A.CABANG,B.KLP,B.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,B.GD,0 AS DEBET,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS KREDIT,CONCAT('[RETUR PEMBELIAN 2] ', A.NO_FAKTUR, '  ', MSUPPLIER.NAMA) AS KET FROM TRETURBELI2A A INNER JOIN TRETURBELI2B B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE "
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT B.INPOS,'I1' AS URUT,A.CABANG,B.KLP,B.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS DEBET,0 AS KREDIT,CONCAT('[ADJUSTMENT STOCK] <+> ', A.NO_FAKTUR, '  ') AS KET FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B on A.NO_FAKTUR=B.NO_FAKTUR where B.MK='MASUK' "
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT B.INPOS,'J1' AS URUT,A.CABANG,B.KLP,B.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,B.GD,0 AS DEBET,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS KREDIT,CONCAT('[ADJUSTMENT STOCK] <-> ', A.NO_FAKTUR, '  ') AS KET FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B on A.NO_FAKTUR=B.NO_FAKTUR where B.MK='KELUAR' "
            sSQL = sSQL & vbCrLf & "UNION ALL"
            ' Here supplier return receipts count only for TRACKING '2' and '4'. TRACKING '1'
            ' lines are handled by the next two branches.
            sSQL = sSQL & vbCrLf & "SELECT B.INPOS,'K1' AS URUT,A.CABANG,B.KLP,B.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS DEBET,0 AS KREDIT,CONCAT('[TERIMA RETUR] ', A.NO_FAKTUR, '  ', MSUPPLIER.NAMA) AS KET FROM TTERIMARETURA A INNER JOIN TTERIMARETURB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE WHERE B.TRACKING IN ('2','4') "
            sSQL = sSQL & vbCrLf & "UNION ALL"
            ' TRACKING '1': each TTERIMARETURC line counts as one unit, summed per receipt. Lines
            ' with no GANTI_BARANG are debited to the original item. The next branch debits lines
            ' with GANTI_BARANG to GANTI_KLP/GANTI_KODE. Example: three C lines, one replaced,
            ' give DEBET 2 on the original item and 1 on the replacement.
            sSQL = sSQL & vbCrLf & "SELECT T1.INPOS,T1.URUT,T1.CABANG,T1.KLP,T1.KODE,T1.BUKTI,T1.TGL,T1.GD,SUM(T1.DEBET) AS DEBET,T1.KREDIT,T1.KET FROM(SELECT B.INPOS,'K1' AS URUT,A.CABANG,B.KLP,B.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,B.GD,1 AS DEBET,0 AS KREDIT,CONCAT('[TERIMA RETUR] ', A.NO_FAKTUR, '  ', MSUPPLIER.NAMA) AS KET FROM TTERIMARETURA A INNER JOIN TTERIMARETURB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE INNER JOIN TTERIMARETURC C ON B.RECNUM=C.RECNUM_BARANG WHERE B.TRACKING='1' AND C.GANTI_BARANG='') T1 GROUP BY T1.INPOS,T1.URUT,T1.CABANG,T1.KLP,T1.KODE,T1.BUKTI,T1.TGL,T1.GD,T1.KET"
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT T1.INPOS,T1.URUT,T1.CABANG,T1.KLP,T1.KODE,T1.BUKTI,T1.TGL,T1.GD,SUM(T1.DEBET) AS DEBET,T1.KREDIT,T1.KET FROM(SELECT B.INPOS,'K1' AS URUT,A.CABANG,C.GANTI_KLP AS KLP,C.GANTI_KODE AS KODE,A.NO_FAKTUR AS BUKTI,A.TGL,B.GD,1 AS DEBET,0 AS KREDIT,CONCAT('[TERIMA RETUR] ', A.NO_FAKTUR, '  ', MSUPPLIER.NAMA) AS KET FROM TTERIMARETURA A INNER JOIN TTERIMARETURB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE INNER JOIN TTERIMARETURC C ON B.RECNUM=C.RECNUM_BARANG WHERE B.TRACKING='1' AND C.GANTI_BARANG<>'') T1 GROUP BY T1.INPOS,T1.URUT,T1.CABANG,T1.KLP,T1.KODE,T1.BUKTI,T1.TGL,T1.GD,T1.KET"
            sSQL = sSQL & vbCrLf & "UNION ALL"
            ' Customer replacements follow the same split: TRACKING '2'/'4' by amount here, and
            ' TRACKING '1' as one unit per TGANTIRETURC line on the original or the replacement
            ' item.
            sSQL = sSQL & vbCrLf & "SELECT B.INPOS,'L1' AS URUT,A.CABANG,B.KLP,B.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,B.GD,0 AS DEBET,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS KREDIT,CONCAT('[GANTI RETUR] ', A.NO_FAKTUR, '  ', MPELANGGAN.NAMA) AS KET FROM TGANTIRETURA A INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE WHERE B.TRACKING IN ('2','4') "
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT T1.INPOS,T1.URUT,T1.CABANG,T1.KLP,T1.KODE,T1.BUKTI,T1.TGL,T1.GD,T1.DEBET,SUM(T1.KREDIT) AS KREDIT,T1.KET FROM(SELECT B.INPOS,'L1' AS URUT,A.CABANG,B.KLP,B.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,B.GD,0 AS DEBET,1 AS KREDIT,CONCAT('[GANTI RETUR] ', A.NO_FAKTUR, '  ', MPELANGGAN.NAMA) AS KET FROM TGANTIRETURA A INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE INNER JOIN TGANTIRETURC C ON B.RECNUM=C.RECNUM_BARANG WHERE B.TRACKING='1' AND C.GANTI_BARANG='') T1 GROUP BY T1.INPOS,T1.URUT,T1.CABANG,T1.KLP,T1.KODE,T1.BUKTI,T1.TGL,T1.GD,T1.KET"
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT T1.INPOS,T1.URUT,T1.CABANG,T1.KLP,T1.KODE,T1.BUKTI,T1.TGL,T1.GD,T1.DEBET,SUM(T1.KREDIT) AS KREDIT,T1.KET FROM(SELECT B.INPOS,'L1' AS URUT,A.CABANG,C.GANTI_KLP AS KLP,C.GANTI_KODE AS KODE,A.NO_FAKTUR AS BUKTI,A.TGL,B.GD,0 AS DEBET,1 AS KREDIT,CONCAT('[GANTI RETUR] ', A.NO_FAKTUR, '  ', MPELANGGAN.NAMA) AS KET FROM TGANTIRETURA A INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE INNER JOIN TGANTIRETURC C ON B.RECNUM=C.RECNUM_BARANG WHERE B.TRACKING='1' AND C.GANTI_BARANG<>'') T1 GROUP BY T1.INPOS,T1.URUT,T1.CABANG,T1.KLP,T1.KODE,T1.BUKTI,T1.TGL,T1.GD,T1.KET"
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT A.INPOS,'M1' AS URUT,A.CABANG,A.KLP,A.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,A.GD,0 AS DEBET,1 AS KREDIT,CONCAT('[TUKAR IMEI BELI] <-> ', A.NO_FAKTUR, '  ') AS KET FROM TTUKARSNBELI A "
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT A.INPOS,'N1' AS URUT,A.CABANG,A.KLP,A.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,A.GD,1 AS DEBET,0 AS KREDIT,CONCAT('[TUKAR IMEI JUAL] <+> ', A.NO_FAKTUR, '  ') AS KET FROM TTUKARSNJUAL A "
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT A.INPOS2,'W1' AS URUT,A.CABANG,A.KLP2 AS KLP,A.KODE2 AS KODE,A.NO_FAKTUR AS BUKTI,A.TGL,A.GD2,1 AS DEBET,0 AS KREDIT,CONCAT('[TUKAR IMEI BELI - GANTI] <+> ', A.NO_FAKTUR, '  ') AS KET FROM TTUKARSNBELI A "
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT A.INPOS2,'X1' AS URUT,A.CABANG,A.KLP2 AS KLP,A.KODE2 AS KODE,A.NO_FAKTUR AS BUKTI,A.TGL,A.GD2,0 AS DEBET,1 AS KREDIT,CONCAT('[TUKAR IMEI JUAL - GANTI] <-> ', A.NO_FAKTUR, '  ') AS KET FROM TTUKARSNJUAL A "
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT B.INPOS,'O1' AS URUT,'00' AS CABANG,B.KLP,B.KODE,A.INV AS BUKTI,A.TGL,B.GD,0 AS DEBET,B.QTY AS KREDIT,CONCAT('[POINT OF SALES] ', A.INV, '  ', IFNULL(MPELANGGAN.NAMA,'')) AS KET FROM TPOSA A INNER JOIN TPOSB B ON A.INV=B.INV LEFT JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE WHERE A.STATUS='BAYAR' "
            sSQL = sSQL & vbCrLf & "UNION ALL"
            ' The second POS table orders its rows by INPOS_BARANG.
            sSQL = sSQL & vbCrLf & "SELECT B.INPOS_BARANG AS INPOS,'O2' AS URUT,'00' AS CABANG,B.KLP,B.KODE,A.INV AS BUKTI,A.TGL,B.GD,0 AS DEBET,B.QTY AS KREDIT,CONCAT('[POINT OF SALES] ', A.INV, '  ', IFNULL(MPELANGGAN.NAMA,'')) AS KET FROM TPOS2A A INNER JOIN TPOS2B B ON A.INV=B.INV LEFT JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE WHERE A.STATUS='BAYAR' "
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT B.INPOS,'K1' AS URUT,'' AS CABANG,B.KLP,B.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS DEBET,0 AS KREDIT,CONCAT('[TERIMA SERVICE SUPPLIER] ', A.NO_FAKTUR, '  ', MSUPPLIER.NAMA) AS KET FROM TTERIMARETUR2A A INNER JOIN TTERIMARETUR2C B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE WHERE B.TRACKING IN ('2','4') "
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT B.INPOS,'L1' AS URUT,'' AS CABANG,B.KLP,B.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,B.GD,0 AS DEBET,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS KREDIT,CONCAT('[GANTI SERVICE PELANGGAN] ', A.NO_FAKTUR, '  ', MPELANGGAN.NAMA) AS KET FROM TGANTIRETUR2A A INNER JOIN TGANTIRETUR2C B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE WHERE B.TRACKING IN ('2','4') "
            Select Case sVersi
                Case eVersi.Service, eVersi.Lengkap
                    sSQL = sSQL & vbCrLf & "UNION ALL"
                    sSQL = sSQL & vbCrLf & "SELECT A.INPOS,'P1' AS URUT,A.CABANG,A.KLP,A.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,A.GD,1 AS DEBET,0 AS KREDIT,CONCAT('[POTONG NOTA SERVICE PELANGGAN] ', A.NO_FAKTUR, '  ', IFNULL(MPELANGGAN.NAMA,'')) AS KET FROM TPOTONGNOTASERVICE A LEFT JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE WHERE A.STOCK='Y' "
                    sSQL = sSQL & vbCrLf & "UNION ALL"
                    sSQL = sSQL & vbCrLf & "SELECT A.INPOS,'Q1' AS URUT,A.CABANG,A.KLP,A.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,A.GD,0 AS DEBET,1 AS KREDIT,CONCAT('[POTONG NOTA SERVICE SUPPLIER] ', A.NO_FAKTUR, '  ', IFNULL(MSUPPLIER.NAMA,'')) AS KET FROM TPOTONGNOTASERVICE2 A LEFT JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE WHERE A.STOCK='Y' "
                    sSQL = sSQL & vbCrLf & "UNION ALL"
                    sSQL = sSQL & vbCrLf & "SELECT A.INPOS,'R1' AS URUT,A.CABANG,A.KLP,A.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,A.GD,1 AS DEBET,0 AS KREDIT,CONCAT('[SWAP STOCK SERVICE] ', A.NO_FAKTUR, '  ', IFNULL(MPELANGGAN.NAMA,'')) AS KET FROM TSWAPSTOCKSERVICE A LEFT JOIN MPELANGGAN ON A.TERIMA=MPELANGGAN.KODE WHERE IFNULL(KIRIM,'N')='N' "
                    sSQL = sSQL & vbCrLf & "UNION ALL"
                    sSQL = sSQL & vbCrLf & "SELECT A.INPOS3 AS INPOS,'S1' AS URUT,A.CABANG,A.KLP2 AS KLP,A.KODE2 AS KODE,A.NO_FAKTUR AS BUKTI,A.TGL,A.GD2 AS GD,0 AS DEBET,1 AS KREDIT,CONCAT('[SWAP STOCK SERVICE - TUKAR] ', A.NO_FAKTUR, '  ', IFNULL(MPELANGGAN.NAMA,'')) AS KET FROM TSWAPSTOCKSERVICE A LEFT JOIN MPELANGGAN ON A.TERIMA=MPELANGGAN.KODE "
                    sSQL = sSQL & vbCrLf & "UNION ALL"
                    sSQL = sSQL & vbCrLf & "SELECT A.INPOS,'T1' AS URUT,A.CABANG,B.KLP,B.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,B.GD,1 AS DEBET,0 AS KREDIT,CONCAT('[SERVICE KEMBALI] ', A.NO_FAKTUR, '  ', IFNULL(MSUPPLIER.NAMA,'')) AS KET FROM TKEMBALISERVICEA A LEFT JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE INNER JOIN TKEMBALISERVICEB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MILIK_SENDIRI='Y' AND IFNULL(B.SN2,'')='' "
                    sSQL = sSQL & vbCrLf & "UNION ALL"
                    sSQL = sSQL & vbCrLf & "SELECT A.INPOS,'U1' AS URUT,A.CABANG,B.KLP,B.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,B.GD,0 AS DEBET,1 AS KREDIT,CONCAT('[SERVICE KEMBALI] ', A.NO_FAKTUR, '  ', IFNULL(MSUPPLIER.NAMA,'')) AS KET FROM TKEMBALISERVICEA A LEFT JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE INNER JOIN TKEMBALISERVICEB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MILIK_SENDIRI='Y' AND IFNULL(B.SN2,'')<>'' "
                    sSQL = sSQL & vbCrLf & "UNION ALL"
                    sSQL = sSQL & vbCrLf & "SELECT A.INPOS2 AS INPOS,'V1' AS URUT,A.CABANG,B.KLP,B.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,B.GD,1 AS DEBET,0 AS KREDIT,CONCAT('[SERVICE KEMBALI - SWAP] ', A.NO_FAKTUR, '  ', IFNULL(MSUPPLIER.NAMA,'')) AS KET FROM TKEMBALISERVICEA A LEFT JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE INNER JOIN TKEMBALISERVICEB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MILIK_SENDIRI='Y' AND IFNULL(B.SN2,'')<>'' "
                    sSQL = sSQL & vbCrLf & "UNION ALL"
                    sSQL = sSQL & vbCrLf & "SELECT A.INPOS,'W1' AS URUT,A.CABANG,B.KLP,B.KODE,A.NO_FAKTUR AS BUKTI,A.TGL,B.GD,0 AS DEBET,1 AS KREDIT,CONCAT('[SERVICE SELESAI] ', A.NO_FAKTUR, '  ', IFNULL(MPELANGGAN.NAMA,'')) AS KET FROM TPENGEMBALIANSERVICEA A LEFT JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE INNER JOIN TPENGEMBALIANSERVICEC B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4') "
            End Select
            sSQL = sSQL & vbCrLf & ") T1 "
            sSQL = sSQL & vbCrLf & "INNER JOIN MKLPBARANG ON T1.KLP=MKLPBARANG.KODE "
            sSQL = sSQL & vbCrLf & "INNER JOIN MBARANG ON T1.KLP=MBARANG.KLP AND T1.KODE=MBARANG.KODE "
            ' Inclusive on both ends, compared on the date only. The time held in dtTgl_s
            ' therefore has no effect.
            sSQL = sSQL & vbCrLf & "WHERE DATE(T1.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' "
            If txtPN.Text <> "" Then
                If txtPN.Text.Contains("%") Then
                    sSQL = sSQL & vbCrLf & "AND MBARANG.PN LIKE '" & SqlText(txtPN.Text) & "' "
                Else
                    ' Without %, the P/N must match exactly.
                    sSQL = sSQL & vbCrLf & "AND MBARANG.PN = '" & SqlText(txtPN.Text) & "' "
                End If
                sBarang = txtPN.Text
            Else
                If txtKodeBarang.Text <> "" Then
                    sBarang = txtNamaBarang.Text
                    sSQL = sSQL & vbCrLf & "AND T1.KLP='" & SqlText(txtKlpBarang.Text) & "' AND T1.KODE='" & SqlText(txtKodeBarang.Text) & "' "
                Else
                    ' Group only: the match is on the group's INISIAL as a prefix. Every group
                    ' whose INISIAL starts with the same text is included. Example: INISIAL 'HP'
                    ' also takes in a group with INISIAL 'HPX'.
                    If txtKlpBarang.Text <> "" Then
                        Dim sInisial As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                        sSQL = sSQL & vbCrLf & "AND MKLPBARANG.INISIAL LIKE '" & SqlText(sInisial) & "%' "
                    End If
                End If
            End If
            If txtGD.Text <> "" Then
                sSQL = sSQL & vbCrLf & "AND T1.GD='" & SqlText(txtGD.Text) & "' "
            Else
                If bMultiCabang = False Then
                    If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                        If sUserName.ToUpper <> "ADMINISTRATOR" Then
                            If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlText(sUserName) & "'") = False Then
                                sSQL = sSQL & vbCrLf & "AND T1.GD IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlText(sUserName) & "') "
                            End If
                        End If
                    End If
                End If
            End If

            If bAdaToko = True And txtToko.Text <> "" Then
                sSQL = sSQL & vbCrLf & "AND T1.TOKO='" & SqlText(txtToko.Text) & "' "
            End If
            ' The running STOCK depends on this order: date, then INPOS, then the full timestamp.
            ' DataIsValid runs first so rows have an INPOS to sort by.
            sSQL = sSQL & vbCrLf & "ORDER BY DATE(TGL),T1.INPOS,T1.TGL"
            ' Progress bar is reset and stepped once per row; its Maximum is set only after the
            ' row count is known.
            frmProgress.PB.Text = 0
            frmProgress.PB.Properties.Step = 1
            frmProgress.PB.Properties.PercentView = True
            frmProgress.PB.Properties.Minimum = 0
            frmProgress.Show()
            Dim DS As New DataSet
            DS = GetDataSet("KartuStock", sSQL)
            ' With no rows the closing balance is the opening one.
            Dim nStock As Double = SaldoAwal()
            dAkhir = nStock
            If DS.Tables("KartuStock").Rows.Count > 0 Then
                ' The name and unit shown on the report come from the first row's KLP/KODE.
                sBarang = GetFieldValue("MBARANG", "KLP='" & SqlText(DS.Tables("KartuStock").Rows(0)("KLP").ToString) & "' AND KODE='" & SqlText(DS.Tables("KartuStock").Rows(0)("KODE").ToString) & "'", "NAMA", "")
                Dim sSatuan As String = GetFieldValue("MBARANG", "KLP='" & SqlText(DS.Tables("KartuStock").Rows(0)("KLP").ToString) & "' AND KODE='" & SqlText(DS.Tables("KartuStock").Rows(0)("KODE").ToString) & "'", "SATUAN", "")
                frmProgress.PB.Properties.Maximum = DS.Tables("KartuStock").Rows.Count
                For a As Integer = 0 To DS.Tables("KartuStock").Rows.Count - 1
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    ' Running balance. Example: opening 10, a row with DEBET 5 gives 15, then a
                    ' row with KREDIT 3 gives 12. Each inserted row carries the balance after
                    ' itself.
                    nStock = nStock + CDbl(DS.Tables("KartuStock").Rows(a)("DEBET").ToString) - CDbl(DS.Tables("KartuStock").Rows(a)("KREDIT").ToString)
                    ' INPOS is stored in the URUT column of LKartuStock. REF is always written as
                    ' ''.
                    sSQL = "INSERT INTO LKartuStock(TGL,DEBET,KREDIT,STOCK,SATUAN,BUKTI,REF,KET,URUT,GD) VALUES ("
                    sSQL = sSQL & "'" & Format(CDate(DS.Tables("KartuStock").Rows(a)("TGL").ToString), "yyyy/MM/dd") & "',"
                    sSQL = sSQL & CDbl(DS.Tables("KartuStock").Rows(a)("DEBET").ToString).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    sSQL = sSQL & CDbl(DS.Tables("KartuStock").Rows(a)("KREDIT").ToString).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    sSQL = sSQL & nStock.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    sSQL = sSQL & "'" & SqlText(sSatuan) & "',"
                    sSQL = sSQL & "'" & SqlText(DS.Tables("KartuStock").Rows(a)("BUKTI").ToString) & "',"
                    sSQL = sSQL & "'','" & SqlText(DS.Tables("KartuStock").Rows(a)("KET").ToString) & "','" & SqlText(DS.Tables("KartuStock").Rows(a)("INPOS").ToString) & "','" & SqlText(DS.Tables("KartuStock").Rows(a)("GD").ToString) & "')"
                    ExecuteSQL(sSQL)
                Next
                ' Kept for the report's Akhir parameter.
                dAkhir = nStock
            End If
            frmProgress.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Preview. Both group and item code are required because DataIsValid filters on them directly.
    ''' An unlisted warehouse is refused before anything is written.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click
        If txtKlpBarang.Text.Trim = "" Then
            MsgBox("Cari kelompok barang dahulu..", MsgBoxStyle.Information, "Pesan")
            txtKlpBarang.Focus()
            Exit Sub
        End If
        If txtKodeBarang.Text.Trim = "" Then
            MsgBox("Cari kode barang dahulu..", MsgBoxStyle.Information, "Pesan")
            txtKodeBarang.Focus()
            Exit Sub
        End If
        ' A chosen warehouse must be listed for the user in MLOGIN_GD, or the user must have the
        ' 'SG' row. The check runs under the same conditions as the query restriction: single
        ' branch, MLOGIN_GD = "0", not ADMINISTRATOR.
        If txtGD.Text <> "" Then
            If bMultiCabang = False Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If bValidFieldValue("MLOGIN_GD", "UID='" & SqlText(sUserName) & "' AND GD='" & SqlText(txtGD.Text) & "'") = False Then
                            If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlText(sUserName) & "'") = False Then
                                MsgBox("Gudang tidak terdaftar untuk user '" & sUserName & "'", MsgBoxStyle.Information, "Perhatian")
                                txtGD.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        End If
        ' DataIsValid must run before createTempTable. It writes INPOS values, and the row order
        ' and running balance depend on them.
        DataIsValid()
        createTempTable()
        Dim sParam() As String = {"Awal", "Akhir", "NamaBarang", "RangeTgl", "NamaPerusahaan", "GD"}
        ' sParam and sValue pair by index and must keep the same length and order. SaldoAwal runs
        ' again here for the Awal value. Both balances are formatted "#,##0", so fractions are
        ' rounded for display only.
        Dim sValue() As String = {Format(SaldoAwal(), "#,##0"), Format(dAkhir, "#,##0"), sBarang, Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString, IIf(txtGD.Text <> "", "Gudang : " & txtGD.Text & " - " & txtNamaGD.Text, "")}
        ' The report layout is loaded from the Report folder under the application's startup path.
        ShowReportRibbon(Application.StartupPath & "\Report\LKartuStock.repx", "", sParam, sValue, "Print Kartu Stock", False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1.0, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub
    ''' <summary>
    ''' Gives an INPOS to every row of the selected item that has none, across the source tables.
    ''' Rows are handled oldest TGL first. Each row is set to one above the value GetInpos2 returns
    ''' for the item and that row's date. Errors are ignored, and the report then runs with whatever
    ''' positions exist.
    ''' </summary>
    Private Sub DataIsValid()
        Try
            sSQL = "SELECT T1.* FROM("
            ' STABEL, SRECNUM and SKOLOM name the table, key column and position column that the
            ' UPDATE targets. They are spliced into the UPDATE unescaped, so they must stay fixed
            ' literals in this query.
            sSQL = sSQL & vbCrLf & "SELECT 'TPERSEDIAANAWALB' AS STABEL,'RECNUM' AS SRECNUM,'INPOS' AS SKOLOM,A.TGL,B.INPOS,B.RECNUM FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE WHERE B.KLP='" & SqlText(txtKlpBarang.Text) & "' AND B.KODE='" & SqlText(txtKodeBarang.Text) & "' "
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT 'TBELIB' AS STABEL,'RECNUM' AS SRECNUM,'INPOS' AS SKOLOM,A.TGL,B.INPOS,B.RECNUM FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE WHERE B.KLP='" & SqlText(txtKlpBarang.Text) & "' AND B.KODE='" & SqlText(txtKodeBarang.Text) & "' "
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT 'TTRANSFERGUDANGB' AS STABEL,'RECNUM' AS SRECNUM,'INPOS' AS SKOLOM,A.TGL,B.INPOS,B.RECNUM FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE B.KLP='" & SqlText(txtKlpBarang.Text) & "' AND B.KODE='" & SqlText(txtKodeBarang.Text) & "' "
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT 'TJUALB' AS STABEL,'RECNUM' AS SRECNUM,'INPOS' AS SKOLOM,A.TGL,B.INPOS,B.RECNUM FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE WHERE B.KLP='" & SqlText(txtKlpBarang.Text) & "' AND B.KODE='" & SqlText(txtKodeBarang.Text) & "' "
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT 'TRETURJUALB' AS STABEL,'RECNUM' AS SRECNUM,'INPOS' AS SKOLOM,A.TGL,B.INPOS,B.RECNUM FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE WHERE B.KLP='" & SqlText(txtKlpBarang.Text) & "' AND B.KODE='" & SqlText(txtKodeBarang.Text) & "' "
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT 'TRETURBELIB' AS STABEL,'RECNUM' AS SRECNUM,'INPOS' AS SKOLOM,A.TGL,B.INPOS,B.RECNUM FROM TRETURBELIA A INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE WHERE B.KLP='" & SqlText(txtKlpBarang.Text) & "' AND B.KODE='" & SqlText(txtKodeBarang.Text) & "' "
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT 'TADJUSTMENTSTOCKB' AS STABEL,'RECNUM' AS SRECNUM,'INPOS' AS SKOLOM,A.TGL,B.INPOS,B.RECNUM FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & SqlText(txtKlpBarang.Text) & "' AND B.KODE='" & SqlText(txtKodeBarang.Text) & "' "
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT 'TTERIMARETURB' AS STABEL,'RECNUM' AS SRECNUM,'INPOS' AS SKOLOM,A.TGL,B.INPOS,B.RECNUM FROM TTERIMARETURA A INNER JOIN TTERIMARETURB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE WHERE B.KLP='" & SqlText(txtKlpBarang.Text) & "' AND B.KODE='" & SqlText(txtKodeBarang.Text) & "' "
            sSQL = sSQL & vbCrLf & "UNION ALL"
            sSQL = sSQL & vbCrLf & "SELECT 'TGANTIRETURB' AS STABEL,'RECNUM' AS SRECNUM,'INPOS' AS SKOLOM,A.TGL,B.INPOS,B.RECNUM FROM TGANTIRETURA A INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE WHERE B.KLP='" & SqlText(txtKlpBarang.Text) & "' AND B.KODE='" & SqlText(txtKodeBarang.Text) & "' "
            sSQL = sSQL & vbCrLf & "UNION ALL"
            ' POS detail rows are keyed by ID rather than RECNUM.
            sSQL = sSQL & vbCrLf & "SELECT 'TPOSB' AS STABEL,'ID' AS SRECNUM,'INPOS' AS SKOLOM,A.TGL,B.INPOS,B.ID AS RECNUM FROM TPOSA A INNER JOIN TPOSB B ON A.INV=B.INV LEFT JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE WHERE A.STATUS='BAYAR' AND B.KLP='" & SqlText(txtKlpBarang.Text) & "' AND B.KODE='" & SqlText(txtKodeBarang.Text) & "' "
            Select Case sVersi
                Case eVersi.Service, eVersi.Lengkap
                    sSQL = sSQL & vbCrLf & "UNION ALL"
                    sSQL = sSQL & vbCrLf & "SELECT 'TPOTONGNOTASERVICE' AS STABEL,'RECNUM' AS SRECNUM,'INPOS' AS SKOLOM,A.TGL,A.INPOS,A.RECNUM FROM TPOTONGNOTASERVICE A LEFT JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE WHERE A.STOCK='Y' AND A.KLP='" & SqlText(txtKlpBarang.Text) & "' AND A.KODE='" & SqlText(txtKodeBarang.Text) & "' "
                    sSQL = sSQL & vbCrLf & "UNION ALL"
                    sSQL = sSQL & vbCrLf & "SELECT 'TPOTONGNOTASERVICE2' AS STABEL,'RECNUM' AS SRECNUM,'INPOS' AS SKOLOM,A.TGL,A.INPOS,A.RECNUM FROM TPOTONGNOTASERVICE2 A LEFT JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE WHERE A.STOCK='Y' AND A.KLP='" & SqlText(txtKlpBarang.Text) & "' AND A.KODE='" & SqlText(txtKodeBarang.Text) & "' "
                    sSQL = sSQL & vbCrLf & "UNION ALL"
                    sSQL = sSQL & vbCrLf & "SELECT 'TSWAPSTOCKSERVICE' AS STABEL,'RECNUM' AS SRECNUM,'INPOS' AS SKOLOM,A.TGL,A.INPOS,A.RECNUM FROM TSWAPSTOCKSERVICE A LEFT JOIN MPELANGGAN ON A.TERIMA=MPELANGGAN.KODE WHERE IFNULL(KIRIM,'N')='N' AND A.KLP='" & SqlText(txtKlpBarang.Text) & "' AND A.KODE='" & SqlText(txtKodeBarang.Text) & "' "
                    sSQL = sSQL & vbCrLf & "UNION ALL"
                    sSQL = sSQL & vbCrLf & "SELECT 'TSWAPSTOCKSERVICE' AS STABEL,'RECNUM' AS SRECNUM,'INPOS3' AS SKOLOM,A.TGL,A.INPOS3 AS INPOS,A.RECNUM FROM TSWAPSTOCKSERVICE A LEFT JOIN MPELANGGAN ON A.TERIMA=MPELANGGAN.KODE WHERE A.KLP='" & SqlText(txtKlpBarang.Text) & "' AND A.KODE='" & SqlText(txtKodeBarang.Text) & "' "
                    sSQL = sSQL & vbCrLf & "UNION ALL"
                    sSQL = sSQL & vbCrLf & "SELECT 'TKEMBALISERVICEA' AS STABEL,'NO_FAKTUR' AS SRECNUM,'INPOS' AS SKOLOM,A.TGL,A.INPOS,A.NO_FAKTUR AS RECNUM FROM TKEMBALISERVICEA A LEFT JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE INNER JOIN TKEMBALISERVICEB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MILIK_SENDIRI='Y' AND IFNULL(B.SN2,'')='' AND B.KLP='" & SqlText(txtKlpBarang.Text) & "' AND B.KODE='" & SqlText(txtKodeBarang.Text) & "' "
                    sSQL = sSQL & vbCrLf & "UNION ALL"
                    sSQL = sSQL & vbCrLf & "SELECT 'TKEMBALISERVICEA' AS STABEL,'NO_FAKTUR' AS SRECNUM,'INPOS' AS SKOLOM,A.TGL,A.INPOS,A.NO_FAKTUR AS RECNUM FROM TKEMBALISERVICEA A LEFT JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE INNER JOIN TKEMBALISERVICEB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MILIK_SENDIRI='Y' AND IFNULL(B.SN2,'')<>'' AND B.KLP='" & SqlText(txtKlpBarang.Text) & "' AND B.KODE='" & SqlText(txtKodeBarang.Text) & "' "
                    sSQL = sSQL & vbCrLf & "UNION ALL"
                    sSQL = sSQL & vbCrLf & "SELECT 'TKEMBALISERVICEA' AS STABEL,'NO_FAKTUR' AS SRECNUM,'INPOS2' AS SKOLOM,A.TGL,A.INPOS2 AS INPOS,A.NO_FAKTUR AS RECNUM FROM TKEMBALISERVICEA A LEFT JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE INNER JOIN TKEMBALISERVICEB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MILIK_SENDIRI='Y' AND IFNULL(B.SN2,'')<>'' AND B.KLP='" & SqlText(txtKlpBarang.Text) & "' AND B.KODE='" & SqlText(txtKodeBarang.Text) & "' "
                    sSQL = sSQL & vbCrLf & "UNION ALL"
                    sSQL = sSQL & vbCrLf & "SELECT 'TPENGEMBALIANSERVICEA' AS STABEL,'NO_FAKTUR' AS SRECNUM,'INPOS' AS SKOLOM,A.TGL,A.INPOS,A.NO_FAKTUR AS RECNUM FROM TPENGEMBALIANSERVICEA A LEFT JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE INNER JOIN TPENGEMBALIANSERVICEC B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & SqlText(txtKlpBarang.Text) & "' AND B.KODE='" & SqlText(txtKodeBarang.Text) & "' "
            End Select
            ' IFNULL(...,'')='' picks up both NULL and empty INPOS. The ORDER BY makes older rows
            ' get their positions first.
            sSQL = sSQL & vbCrLf & ") T1 WHERE IFNULL(T1.INPOS,'')='' ORDER BY T1.TGL"
            Dim DS As New DataSet
            DS = GetDataSet("VALID", sSQL)
            If DS.Tables("VALID").Rows.Count > 0 Then
                frmProgress.Show()
                frmProgress.Text = "Memperbaiki posisi urutan transaksi :"
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Maximum = DS.Tables("VALID").Rows.Count
                frmProgress.PB.Properties.Step = 1
                frmProgress.PB.Position = 0
                For a As Integer = 0 To DS.Tables("VALID").Rows.Count - 1
                    Dim dTgl As Date = CDate(DS.Tables("VALID").Rows(a)("TGL"))
                    Dim nInpos As Double = CDbl(GetInpos2(txtKlpBarang.Text, txtKodeBarang.Text, dTgl)) + 1
                    ' The new position is written as a quoted string into the position column
                    ' named by the row, matched on the key column named by the row.
                    sSQL = "UPDATE " & DS.Tables("VALID").Rows(a)("STABEL").ToString & " SET " & DS.Tables("VALID").Rows(a)("SKOLOM").ToString & "='" & nInpos.ToString & "' WHERE " & DS.Tables("VALID").Rows(a)("SRECNUM").ToString & "='" & SqlText(DS.Tables("VALID").Rows(a)("RECNUM").ToString) & "' "
                    ExecuteSQL(sSQL)
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    ' Shows how many rows are still left to update.
                    frmProgress.lblInfo.Text = DS.Tables("VALID").Rows.Count - 1 - a
                    frmProgress.lblInfo.Update()
                Next
                frmProgress.Close()
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Escape closes the form. KeyPreview is set to True in the designer so the form gets the key
    ''' before the focused editor.
    ''' </summary>
    Private Sub frmLapPembelian_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    Private Sub frmLapPembelian_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7
        ' Default range runs from the first day of the current month to now. The time part of the
        ' end date is ignored by the DATE() comparisons.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
        ' Branch controls are hidden unless bAdaToko is set. Their Enter handling depends on this.
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        If bAdaToko = True Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
        txtPN.Focus()
    End Sub
    Private Sub SimpleButton2_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtPN_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN.ButtonClick
        ' sValues follows the prompt's SELECT column order: 0 = PN, 1 = KLP, 2 = KODE.
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtPN.Text = sValues(0)
            txtKlpBarang.Text = sValues(1)
            txtKodeBarang.Text = sValues(2)
        End If
    End Sub
    Private Sub txtPN_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPN.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKlpBarang.Focus()
            Exit Sub
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtPN.Text = sValues(0)
                txtKlpBarang.Text = sValues(1)
                txtKodeBarang.Text = sValues(2)
            End If
        End If
    End Sub
    Private Sub txtKlpBarang_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub
    Private Sub txtKlpBarang_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on an empty or unknown group opens the prompt. A known group moves on to the
            ' item code.
            If txtKlpBarang.Text = "" Or Not bValidFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'") = True Then
                If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                    txtKlpBarang.Text = sValues(0)
                End If
            Else
                txtKodeBarang.Focus()
            End If
            Exit Sub
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub
    Private Sub txtBrg_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        ' The item list is limited to the chosen group when one is filled. sValues follows NAMA,
        ' PN, KLP, KODE. KLP is set before KODE because the item-name lookup on KODE change reads
        ' the group text at that moment.
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & SqlText(txtKlpBarang.Text) & "'", "") & " ", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub
    Private Sub txtBrg_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on an empty item code, or one not found under the current group, opens the
            ' prompt. Otherwise focus moves to the start date.
            If txtKodeBarang.Text = "" Or Not bValidFieldValue("MBARANG", "KLP='" & SqlText(txtKlpBarang.Text) & "' AND KODE='" & SqlText(txtKodeBarang.Text) & "'") = True Then
                If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & SqlText(txtKlpBarang.Text) & "'", "") & " ", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                    txtKlpBarang.Text = sValues(2)
                    txtKodeBarang.Text = sValues(3)
                    txtNamaBarang.Text = sValues(0)
                End If
            Else
                dtTgl_d.Focus()
            End If
            Exit Sub
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & SqlText(txtKlpBarang.Text) & "'", "") & " ", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub
    Private Sub dtTgl_d_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub
    Private Sub dtTgl_s_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD.Focus()
        End If
    End Sub
    Private Sub txtGD_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        ' Warehouses with TIPE '1' are left out; a NULL TIPE counts as '0'. On a single-branch
        ' setup the user restriction applies. On a multi-branch setup without branch selection,
        ' only warehouses of the current branch sToko are listed.
        sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
        If bMultiCabang = False Then
            If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlText(sUserName) & "'") = False Then
                        sSQL = sSQL & "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlText(sUserName) & "')"
                    End If
                End If
            End If
        Else
            If bAdaToko = False Then
                sSQL = sSQL & "AND CABANG='" & SqlText(sToko) & "' "
            End If
        End If
        ' sValues(2) is KODE, the third column of the prompt query.
        If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", New String() {"Nama", "Alamat", "Kode"}, True, New String() {"KODE"}, New Integer() {250, 230, 100}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtGD.Text = sValues(2)
        End If
    End Sub
    ''' <summary>
    ''' Enter goes to the branch field when it is shown; otherwise it runs Preview.
    ''' </summary>
    Private Sub txtGD_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko = True Then
                txtToko.Focus()
            Else
                SimpleButton1.PerformClick()
            End If
            Exit Sub
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
            If bMultiCabang = False Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlText(sUserName) & "'") = False Then
                            sSQL = sSQL & "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlText(sUserName) & "')"
                        End If
                    End If
                End If
            Else
                If bAdaToko = False Then
                    sSQL = sSQL & "AND CABANG='" & SqlText(sToko) & "' "
                End If
            End If
            If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", New String() {"Nama", "Alamat", "Kode"}, True, New String() {"KODE"}, New Integer() {250, 230, 100}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtGD.Text = sValues(2)
            End If
        End If
    End Sub
    Private Sub txtGD_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtGD.EditValueChanged
        ' Refreshed on every change. A code not found in MGUDANG shows "".
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & SqlText(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub txtToko_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtToko.Text = sValues(1)
        End If
    End Sub
    ''' <summary>
    ''' Enter on an empty branch opens the prompt. A filled branch runs Preview.
    ''' </summary>
    Private Sub txtToko_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub
    ''' <summary>
    ''' The name is looked up with the group text present at the time of the change. Setting the
    ''' group before the code keeps the name correct.
    ''' </summary>
    Private Sub txtKodeBarang_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtKodeBarang.EditValueChanged
        txtNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" & SqlText(txtKlpBarang.Text) & "' AND KODE='" & SqlText(txtKodeBarang.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub txtKlpBarang_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub txtToko_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub
End Class
