' Builds, but does not run, one query text that collects every service-related transaction row for
' a single serial number into a derived table T1. Each source table adds one UNION ALL branch with
' the same 18 columns in the same order. Each row is tagged with a LOKASI code, an MK flag of 'M'
' or 'K', a form code JFORM and a form name NFORM. The flags decide whether the caller gets the
' full list, only the top row by INPOS, or unordered rows.
Imports BELREVEX.Library
Imports BELREVEX

Partial Module ModuleProject
    Public Function GetQueryStatusService(sSN As String, Optional bStatusAkhir As Boolean = False, Optional bWithOrder As Boolean = True) As String
        Dim sSQL = ""

        ' Backslashes are doubled before quotes are doubled, so a backslash typed just before a
        ' quote cannot escape the closing quote in a dialect that treats backslash as an escape.
        ' For example, A\'B becomes A\\''B. This escaped value is inserted into every branch
        ' below.
        sSN = Replace(Replace(sSN, "\", "\\"), "'", "''")

        ' The union is wrapped as derived table T1 so that the final ORDER BY and LIMIT apply to
        ' the combined rows rather than to the last branch only.
        sSQL = "SELECT T1.* FROM(" & vbCrLf

        'Service Masuk
        sSQL = sSQL & "SELECT '1' AS LOKASI,B.SN,'M' AS MK,B.INPOS,'S1' AS JFORM,'Service Masuk' AS NFORM,A.NO_ORDER AS BUKTI,A.NO_DPP AS REF,A.TGL AS TGL,B.PELANGGAN AS RELASI,NPELANGGAN AS NRELASI,A.GD AS GD,'' AS GD2,B.BIAYA AS HARGA,0 AS DISC,A.KET,'' AS KLP,'' AS KODE FROM TSERVICEA A INNER JOIN TSERVICEB B ON A.NO_ORDER=B.NO_ORDER WHERE B.SN='" & sSN & "'" & vbCrLf
        ' Every branch must keep this branch's column count and order, because the union takes its
        ' column names from the first SELECT.
        sSQL = sSQL & "UNION ALL" & vbCrLf

        'Pengerjaan Service - Cek Mesin
        sSQL = sSQL & "SELECT '1' AS LOKASI,A.SN,'M' AS MK,A.INPOS,'S2A' AS JFORM,'Pengerjaan Service - Cek Mesin' AS NFORM,A.NO_KERJA AS BUKTI,'' AS REF,A.TGL AS TGL,A.TEKNISI AS RELASI,(SELECT NAMA FROM MKARYAWAN WHERE KODE=A.TEKNISI) AS NRELASI,A.GD_SERVICE AS GD,'' AS GD2,0 AS HARGA,0 AS DISC,A.KET,'' AS KLP,'' AS KODE FROM TKERJASERVICEA A WHERE A.SN='" & sSN & "' AND A.STATUS_BARANG='0'" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf

        'Pengerjaan Service - Selesai
        sSQL = sSQL & "SELECT '3' AS LOKASI,A.SN,'M' AS MK,A.INPOS,'S2B' AS JFORM,'Pengerjaan Service - Selesai' AS NFORM,A.NO_KERJA AS BUKTI,'' AS REF,A.TGL AS TGL,A.TEKNISI AS RELASI,(SELECT NAMA FROM MKARYAWAN WHERE KODE=A.TEKNISI) AS NRELASI,A.GD_SERVICE AS GD,'' AS GD2,0 AS HARGA,0 AS DISC,A.KET,'' AS KLP,'' AS KODE FROM TKERJASERVICEA A WHERE A.SN='" & sSN & "' AND A.STATUS_BARANG='1'" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf

        'Pengerjaan Service - Gagal/Tolak/Void
        sSQL = sSQL & "SELECT '1' AS LOKASI,A.SN,'M' AS MK,A.INPOS,'S2C' AS JFORM,'Pengerjaan Service - Gagal/Tolak/Void' AS NFORM,A.NO_KERJA AS BUKTI,'' AS REF,A.TGL AS TGL,A.TEKNISI AS RELASI,(SELECT NAMA FROM MKARYAWAN WHERE KODE=A.TEKNISI) AS NRELASI,A.GD_SERVICE AS GD,'' AS GD2,0 AS HARGA,0 AS DISC,A.KET,'' AS KLP,'' AS KODE FROM TKERJASERVICEA A WHERE A.SN='" & sSN & "' AND A.STATUS_BARANG='2'" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf

        'Kirim Service
        sSQL = sSQL & "SELECT '2' AS LOKASI,B.SN,'M' AS MK,B.INPOS,'S3' AS JFORM,'Kirim Service' AS NFORM,A.NO_NOTA AS BUKTI,A.REF AS REF,A.TGL AS TGL,A.SUPP AS RELASI,(SELECT NAMA FROM MSUPPLIER WHERE KODE=A.SUPP) AS NRELASI,B.GD AS GD,'' AS GD2,0 AS HARGA,0 AS DISC,A.KET,'' AS KLP,'' AS KODE FROM TKIRIMSERVICEA A INNER JOIN TKIRIMSERVICEB B ON A.NO_NOTA=B.NO_NOTA WHERE B.SN='" & sSN & "'" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf

        'Potong Nota Service Pelanggan
        sSQL = sSQL & "SELECT '9' AS LOKASI,A.SN,'M' AS MK,A.INPOS,'S4' AS JFORM,'Potong Nota Service Pelanggan' AS NFORM,A.NO_FAKTUR AS BUKTI,'' AS REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,'' AS NRELASI,A.GD AS GD,'' AS GD2,A.NILAI_SR AS HARGA,0 AS DISC,A.KET1 AS KET,A.KLP AS KLP,A.KODE AS KODE FROM TPOTONGNOTASERVICE A WHERE A.SN='" & sSN & "'" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf

        'Potong Nota Service Supplier
        sSQL = sSQL & "SELECT '3' AS LOKASI,A.SN,'K' AS MK,A.INPOS,'S4B' AS JFORM,'Potong Nota Service Supplier' AS NFORM,A.NO_FAKTUR AS BUKTI,'' AS REF,A.TGL AS TGL,A.SUPP AS RELASI,'' AS NRELASI,A.GD AS GD,'' AS GD2,A.NILAI_PR AS HARGA,0 AS DISC,A.KET1 AS KET,A.KLP AS KLP,A.KODE AS KODE FROM TPOTONGNOTASERVICE2 A WHERE A.SN='" & sSN & "'" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf

        'Swap Stock Service
        sSQL = sSQL & "SELECT '9' AS LOKASI,A.SN,CASE WHEN KIRIM='Y' THEN 'M' ELSE 'K' END AS MK,A.INPOS,'S5' AS JFORM,'Swap Stock Service' AS NFORM,A.NO_FAKTUR AS BUKTI,'' AS REF,A.TGL AS TGL,'' AS RELASI,'' AS NRELASI,'' AS GD,'' AS GD2,0 AS HARGA,0 AS DISC,A.KET1 AS KET,'' AS KLP,'' AS KODE FROM TSWAPSTOCKSERVICE A WHERE A.SN='" & sSN & "'" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf

        'Swap Stock Service - Tukar
        sSQL = sSQL & "SELECT '9' AS LOKASI,A.SN2 AS SN,'M' AS MK,A.INPOS3,'S5B' AS JFORM,'Swap Stock Service - Tukar' AS NFORM,A.NO_FAKTUR AS BUKTI,'' AS REF,A.TGL AS TGL,'' AS RELASI,'' AS NRELASI,'' AS GD,'' AS GD2,0 AS HARGA,0 AS DISC,A.KET1 AS KET,'' AS KLP,'' AS KODE FROM TSWAPSTOCKSERVICE A WHERE A.SN2='" & sSN & "'" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf

        'Service Kembali
        sSQL = sSQL & "SELECT '3' AS LOKASI,B.SN,CASE WHEN IFNULL(B.SN2,'')='' THEN 'M' ELSE 'K' END AS MK,B.INPOS,'S6' AS JFORM,'Service Kembali' AS NFORM,A.NO_FAKTUR AS BUKTI,A.REF AS REF,A.TGL AS TGL,A.SUPP AS RELASI,(SELECT NAMA FROM MSUPPLIER WHERE KODE=A.SUPP) AS NRELASI,B.GD AS GD,'' AS GD2,B.BIAYA AS HARGA,0 AS DISC,A.KET,'' AS KLP,'' AS KODE FROM TKEMBALISERVICEA A INNER JOIN TKEMBALISERVICEB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.SN='" & sSN & "'" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf

        'Service Kembali - Swap
        sSQL = sSQL & "SELECT '3' AS LOKASI,B.SN2 AS SN,'M' AS MK,B.INPOS2 AS INPOS,'S6B' AS JFORM,'Service Kembali - Swap' AS NFORM,A.NO_FAKTUR AS BUKTI,A.REF AS REF,A.TGL AS TGL,A.SUPP AS RELASI,(SELECT NAMA FROM MSUPPLIER WHERE KODE=A.SUPP) AS NRELASI,B.KE_GD AS GD,'' AS GD2,B.NILAI_HPP AS HARGA,0 AS DISC,A.KET,B.KLP AS KLP,B.KODE AS KODE FROM TKEMBALISERVICEA A INNER JOIN TKEMBALISERVICEB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.SN2='" & sSN & "' AND IFNULL(B.SN2,'')<>''" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf

        'Pengembalian Service
        sSQL = sSQL & "SELECT '3' AS LOKASI,B.SN,'K' AS MK,B.INPOS,'S7' AS JFORM,'Pengembalian Service' AS NFORM,A.NO_FAKTUR AS BUKTI,A.REF AS REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,(SELECT NAMA FROM MPELANGGAN WHERE KODE=A.PELANGGAN) AS NRELASI,B.GD AS GD,'' AS GD2,B.HARGA AS HARGA,0 AS DISC,A.KET,'' AS KLP,'' AS KODE FROM TPENGEMBALIANSERVICEA A INNER JOIN TPENGEMBALIANSERVICEB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.SN='" & sSN & "'" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf

        'Reject Service
        sSQL = sSQL & "SELECT '3' AS LOKASI,A.SN,'K' AS MK,A.INPOS,'S8' AS JFORM,'Reject Service' AS NFORM,A.NO_ORDER AS BUKTI,'' AS REF,A.TGL AS TGL,'' AS RELASI,'' AS NRELASI,'' AS GD,'' AS GD2,0 AS HARGA,0 AS DISC,'' AS KET,'' AS KLP,'' AS KODE FROM TREJECTSERVICE A WHERE A.SN='" & sSN & "'" & vbCrLf

        sSQL = sSQL & ") T1" & vbCrLf

        ' When bWithOrder is False, no ORDER BY is added and bStatusAkhir has no effect. The text
        ' can then be nested or re-sorted by the caller.
        If bWithOrder Then
            If bStatusAkhir Then
                ' This returns the single row with the highest INPOS. Ties are broken by MK
                ' ascending, so 'K' wins over 'M' at the same INPOS. The result is empty if no
                ' branch matched.
                sSQL = sSQL & "ORDER BY T1.INPOS DESC,T1.MK LIMIT 1" & vbCrLf
            Else
                ' Rows are listed by INPOS ascending. At equal INPOS, 'K' rows come before 'M'
                ' rows.
                sSQL = sSQL & "ORDER BY T1.INPOS,T1.MK" & vbCrLf
            End If
        End If

        ' Only the text is returned; executing it is left to the caller.
        Return sSQL
    End Function

End Module
