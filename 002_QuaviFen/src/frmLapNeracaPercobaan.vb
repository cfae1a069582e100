' Builds a trial-balance report for a date range and an optional account range. It fills the
' shared table LNERACAPERCOBAAN with rows tagged by the current user name, then opens a report
' layout over them. The report button first deletes that user's rows. createTempTable1 then
' appends per-account totals from the trading documents, and createTempTable2 appends opening
' balances, cash, journal and recurring postings, plus optional sub-account lines. Both steps read
' the same date pickers and account boxes and build their SQL in the shared sSQL string before
' running it through ExecuteSQL. The account boxes are filled from a lookup prompt, opened by the
' edit button or F1.
Imports DevExpress.XtraPrinting
Imports BELREVEX
Public Class frmLapNeracaPercobaan
    ''' <summary>
    ''' Prepares a value for splicing between single quotes in SQL: each backslash is doubled first,
    ''' then each single quote, so a\b becomes a\\b and a'b becomes a''b. The user name and account
    ''' codes placed into this form's SQL go through it, except in CRIT in the report handler.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(Replace(value, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Appends one row per account for the trading documents dated inside the range. AWAL is 0
    ''' here, so AKHIR is simply debits minus credits. Errors show a message box and the method
    ''' returns without rethrowing.
    ''' </summary>
    Private Sub createTempTable1()
        Try
            ' The INSERT names twelve columns, and the SELECT below supplies twelve values in the
            ' same order, with UID first.
            sSQL = "INSERT INTO LNERACAPERCOBAAN(UID,CABANG,NCABANG,PERKIRAAN,KET,SUB_PERKIRAAN,KET2,DC,AWAL,DEBET,KREDIT,AKHIR)" & vbCrLf
            ' Account codes are shown as the first four characters, a dot, then the next four, so
            ' a code 11010001 is stored as 1101.0001; characters past the eighth are dropped.
            ' AKHIR is SUM(DEBET)-SUM(KREDIT): for example, 300 debit and 120 credit give 180.
            sSQL = sSQL & "SELECT '" & SqlText(sUserName) & "','' AS CABANG,'' AS NCABANG,CONCAT(SUBSTRING(T1.PERKIRAAN,1,4),'.',SUBSTRING(T1.PERKIRAAN,5,4)) AS PERKIRAAN,MPERKIRAAN.KET AS KET,T1.SUB_PERKIRAAN,T1.KET2,T1.DC,0 AS AWAL,SUM(T1.DEBET) AS DEBET,SUM(T1.KREDIT) AS KREDIT,SUM(T1.DEBET)-SUM(T1.KREDIT) AS AKHIR FROM(" & vbCrLf
            ' Every branch of the union returns the same ten columns in the same order (KET_BB,
            ' TGL, NO_FAKTUR, REF, DC, DEBET, KREDIT, PERKIRAAN, SUB_PERKIRAAN, KET2), because
            ' UNION ALL matches columns by position; a new branch must keep that order. Each
            ' branch carries the inclusive DATE(TGL) range, with the dates written as yyyy/MM/dd
            ' so the pickers' time part is ignored.
            sSQL = sSQL & "SELECT 'PERSEDIAAN AWAL' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.TOTAL AS DEBET,0 AS KREDIT,C.AC_PERSEDIAAN AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' TBELIA/TBELIB rows post B.TOTAL twice: as a debit to the item group's AC_PERSEDIAAN
            ' here, and as a credit to the supplier's AC_HUTANG in the next branch, so the two
            ' legs balance.
            sSQL = sSQL & "SELECT 'PEMBELIAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.TOTAL AS DEBET,0 AS KREDIT,C.AC_PERSEDIAAN AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT CONCAT('PEMBELIAN',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.TOTAL AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' TJUALA/TJUALB rows give two pairs. B.TOTAL debits the customer's AC_PIUTANG and
            ' credits the group's AC_PENJUALAN. B.HPP debits AC_HPPJUAL and credits AC_PERSEDIAAN.
            sSQL = sSQL & "SELECT CONCAT('TAGIHAN',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.TOTAL AS DEBET,0 AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT 'PENJUALAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.TOTAL AS KREDIT,C.AC_PENJUALAN AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT 'PENJUALAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.HPP AS DEBET,0 AS KREDIT,C.AC_HPPJUAL AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT 'PENJUALAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.HPP AS KREDIT,C.AC_PERSEDIAAN AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' TRETURBELI rows mirror the TBELI pair with the sides swapped: AC_PERSEDIAAN is
            ' credited and the supplier's AC_HUTANG is debited. The TRETURJUAL pair below credits
            ' the customer's AC_PIUTANG and debits the group's AC_RETURJUAL.
            sSQL = sSQL & "SELECT 'RETUR BELI' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.TOTAL AS KREDIT,C.AC_PERSEDIAAN AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TRETURBELIA A INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT CONCAT('RETUR BELI',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.TOTAL AS DEBET,0 AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TRETURBELIA A INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT CONCAT('RETUR JUAL',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.TOTAL AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT 'RETUR JUAL' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.TOTAL AS DEBET,0 AS KREDIT,C.AC_RETURJUAL AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Payment rows post the net amount BAYAR-DISC; for example, 1000 paid with a 50
            ' discount posts 950. IFNULL(B.UANG_MUKA,'')='' keeps only lines whose UANG_MUKA is
            ' null or empty, so lines that carry a value are left out of both legs.
            sSQL = sSQL & "SELECT CONCAT('PEMBAYARAN',' ',C.NAMA) AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'D' AS DC,(B.BAYAR-B.DISC) AS DEBET,0 AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPEMBAYARANA A INNER JOIN TPEMBAYARANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MSUPPLIER C ON B.SUPP=C.KODE WHERE IFNULL(B.UANG_MUKA,'')='' AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT 'PEMBAYARAN' AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,(B.BAYAR-B.DISC) AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPEMBAYARANA A INNER JOIN TPEMBAYARANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE WHERE IFNULL(B.UANG_MUKA,'')='' AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' TNOTADEBET rows debit the payment type's AC_KAS and credit the supplier's AC_HUTANG
            ' by B.DK. Below, TPENERIMAAN debits AC_KAS and credits the customer's AC_PIUTANG by
            ' BAYAR-DISC, and TNOTAKREDIT does the reverse by B.DK.
            sSQL = sSQL & "SELECT 'NOTA DEBET' AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'D' AS DC,B.DK AS DEBET,0 AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TNOTADEBETA A INNER JOIN TNOTADEBETB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT CONCAT('NOTA DEBET',' ',C.NAMA) AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.DK AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TNOTADEBETA A INNER JOIN TNOTADEBETB B ON A.VOUCHER=B.VOUCHER INNER JOIN MSUPPLIER C ON B.SUPP=C.KODE WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT 'PENERIMAAN' AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'D' AS DC,(B.BAYAR-B.DISC) AS DEBET,0 AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPENERIMAANA A INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE WHERE IFNULL(B.UANG_MUKA,'')='' AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT CONCAT('PENERIMAAN',' ',C.NAMA) AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,(B.BAYAR-B.DISC) AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPENERIMAANA A INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MPELANGGAN C ON B.PELANGGAN=C.KODE WHERE IFNULL(B.UANG_MUKA,'')='' AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT CONCAT('NOTA KREDIT',' ',C.NAMA) AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'D' AS DC,B.DK AS DEBET,0 AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TNOTAKREDITA A INNER JOIN TNOTAKREDITB B ON A.VOUCHER=B.VOUCHER INNER JOIN MPELANGGAN C ON B.PELANGGAN=C.KODE WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT 'NOTA KREDIT' AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.DK AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TNOTAKREDITA A INNER JOIN TNOTAKREDITB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' TUMBELI rows debit the supplier's AC_UANGMUKA and credit the payment type's AC_KAS
            ' by A.NILAI. TUMJUAL rows below credit the customer's AC_UANGMUKA and debit AC_KAS.
            ' Both read the header table alone, with no detail join.
            sSQL = sSQL & "SELECT CONCAT('UANG MUKA BELI',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,A.NILAI AS DEBET,0 AS KREDIT,C.AC_UANGMUKA AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TUMBELI A INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT 'UANG MUKA BELI' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,A.NILAI AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TUMBELI A INNER JOIN MTIPEBAYAR C ON A.TIPE_BAYAR=C.KODE WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT CONCAT('UANG MUKA JUAL',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,A.NILAI AS KREDIT,C.AC_UANGMUKA AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TUMJUAL A INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT 'UANG MUKA JUAL' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,A.NILAI AS DEBET,0 AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TUMJUAL A INNER JOIN MTIPEBAYAR C ON A.TIPE_BAYAR=C.KODE WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' TKAS rows are split by JFORM: '1' posts A.NILAI as a debit to AC_KAS and '2' posts
            ' it as a credit. Rows with any other JFORM are not included.
            sSQL = sSQL & "SELECT 'KAS MASUK TRADING' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,A.NILAI AS DEBET,0 AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TKAS A INNER JOIN MTIPEBAYAR C ON A.TIPE_BAYAR=C.KODE WHERE A.JFORM='1' AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT 'KAS KELUAR TRADING' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,A.NILAI AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TKAS A INNER JOIN MTIPEBAYAR C ON A.TIPE_BAYAR=C.KODE WHERE A.JFORM='2' AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf

            ' The inner join to MPERKIRAAN drops any leg whose account code has no row there, and
            ' it supplies the account description KET.
            sSQL = sSQL & ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE " & vbCrLf
            sSQL = sSQL & "WHERE DATE(T1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            ' The account filter is tested on the raw code, before formatting. With only the first
            ' box filled it is an exact match, and with both filled it is an inclusive range. An
            ' empty first box adds no filter, even if the second box is filled.
            If txtAccount1.Text <> "" And txtAccount2.Text = "" Then
                sSQL = sSQL & "AND T1.PERKIRAAN='" & SqlText(txtAccount1.Text) & "'" & vbCrLf
            ElseIf txtAccount1.Text <> "" And txtAccount2.Text <> "" Then
                sSQL = sSQL & "AND T1.PERKIRAAN BETWEEN '" & SqlText(txtAccount1.Text) & "' AND '" & SqlText(txtAccount2.Text) & "'" & vbCrLf
            End If
            ' Yields one row per raw account code, summing every leg of that code from the union
            ' above.
            sSQL = sSQL & "GROUP BY T1.PERKIRAAN" & vbCrLf
            ExecuteSQL(sSQL)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Appends a second set of per-account rows from TNERACASALDO, TKASA/TKASB, the general journal
    ''' and TFIXEDULANG postings, then, optionally, sub-account detail from TSUBPERKIRAAN. It only
    ''' inserts, so it depends on the delete in the report handler running first.
    ''' </summary>
    Private Sub createTempTable2()
        Try
            sSQL = "INSERT INTO LNERACAPERCOBAAN(UID,CABANG,NCABANG,PERKIRAAN,KET,SUB_PERKIRAAN,KET2,DC,AWAL,DEBET,KREDIT,AKHIR)" & vbCrLf
            ' Unlike createTempTable1, this keeps CABANG and NCABANG and sums AWAL, so AKHIR is
            ' AWAL plus debits minus credits. For example, AWAL 500, DEBET 200 and KREDIT 50 give
            ' 650.
            sSQL = sSQL & "SELECT '" & SqlText(sUserName) & "',T1.CABANG,T1.NCABANG,CONCAT(SUBSTRING(T1.PERKIRAAN,1,4),'.',SUBSTRING(T1.PERKIRAAN,5,4)) AS PERKIRAAN,MPERKIRAAN.KET AS KET,T1.SUB_PERKIRAAN,T1.KET2,T1.DC,SUM(T1.AWAL) AS AWAL,SUM(T1.DEBET) AS DEBET,SUM(T1.KREDIT) AS KREDIT,(SUM(T1.AWAL)+SUM(T1.DEBET))-SUM(T1.KREDIT) AS AKHIR FROM(" & vbCrLf

            ' Every branch returns twelve columns in the order CABANG, NCABANG, PERKIRAAN, KET,
            ' SUB_PERKIRAAN, KET2, TGL, DC, AWAL, DEBET, KREDIT, AKHIR. The T1.* branches rely on
            ' their inner SELECT listing the first eleven in that order. TNERACASALDO rows feed
            ' only AWAL, as DEBET-KREDIT, and they too must fall inside the date range below.
            sSQL = sSQL & "SELECT CABANG,NCABANG,PERKIRAAN,KET,'' AS SUB_PERKIRAAN,'' AS KET2,TGL,DC,DEBET-KREDIT AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS AKHIR FROM TNERACASALDO" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' This is the header leg of each TKASA voucher. The lines' JUMLAH is summed per
            ' voucher and posted to A.PERKIRAAN, as a debit when JKAS is 'M' and as a credit
            ' otherwise. With lines of 100 and 50 and JKAS 'M', the header account gets a 150
            ' debit.
            sSQL = sSQL & "SELECT T1.*,T1.DEBET-T1.KREDIT AS AKHIR FROM (SELECT A.CABANG,A.NCABANG,A.PERKIRAAN,MPERKIRAAN.KET,'' AS SUB_PERKIRAAN,'' AS KET2,A.TGL,CASE WHEN A.JKAS='M' THEN 'D' ELSE 'C' END AS DC,0 AS AWAL,CASE WHEN A.JKAS='M' THEN SUM(B.JUMLAH) ELSE 0 END AS DEBET,CASE WHEN A.JKAS='M' THEN 0 ELSE SUM(B.JUMLAH) END AS KREDIT FROM TKASA A INNER JOIN TKASB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPERKIRAAN ON A.PERKIRAAN=MPERKIRAAN.KODE GROUP BY A.CABANG,A.NCABANG,A.NO_FAKTUR,A.PERKIRAAN,A.REF,A.TGL) T1" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' This is the detail leg, the mirror of the header leg. Each line account B.PERKIRAAN
            ' is debited when JKAS is 'K' and credited otherwise, summed per voucher and account.
            ' In the 'M' example the line accounts are credited 100 and 50, balancing the 150
            ' debit.
            sSQL = sSQL & "SELECT T1.*,T1.DEBET-T1.KREDIT AS AKHIR FROM (SELECT A.CABANG,A.NCABANG,B.PERKIRAAN,MPERKIRAAN.KET,'' AS SUB_PERKIRAAN,'' AS KET2,A.TGL,CASE WHEN A.JKAS='K' THEN 'D' ELSE 'C' END AS DC,0 AS AWAL,CASE WHEN A.JKAS='K' THEN SUM(B.JUMLAH) ELSE 0 END AS DEBET,CASE WHEN A.JKAS='K' THEN 0 ELSE SUM(B.JUMLAH) END AS KREDIT FROM TKASA A INNER JOIN TKASB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPERKIRAAN ON B.PERKIRAAN=MPERKIRAAN.KODE GROUP BY A.CABANG,A.NCABANG,B.NO_FAKTUR,B.PERKIRAAN) T1" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' General-journal lines are taken one by one, each with its own stored DC, DEBET and
            ' KREDIT.
            sSQL = sSQL & "SELECT A.CABANG,A.NCABANG,B.PERKIRAAN,MPERKIRAAN.KET,'' AS SUB_PERKIRAAN,'' AS KET2,A.TGL,B.DC,0 AS AWAL,B.DEBET,B.KREDIT,B.DEBET-B.KREDIT AS AKHIR FROM TJURNALUMUMA A INNER JOIN TJURNALUMUMB B ON A.VOUCHER=B.VOUCHER INNER JOIN MPERKIRAAN ON B.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' The ACC_DB posting is always a debit and the ACC_CR posting is always a credit,
            ' whatever the account's SALDO_NORMAL. Each TFIXEDULANGB period row
            ' repeats the posting, dated by its PERIOD.
            sSQL = sSQL & "SELECT T1.*,T1.DEBET-T1.KREDIT AS AKHIR FROM (SELECT A.CABANG,A.NCABANG,ACC_DB AS PERKIRAAN,MPERKIRAAN.KET,'' AS SUB_PERKIRAAN,'' AS KET2,B.PERIOD AS TGL,'D' AS DC,0 AS AWAL,A.NILAI AS DEBET,0 AS KREDIT FROM TFIXEDULANGA A INNER JOIN TFIXEDULANGB B ON A.KODE=B.KODE INNER JOIN MPERKIRAAN ON A.ACC_DB=MPERKIRAAN.KODE) T1" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT T1.*,T1.DEBET-T1.KREDIT AS AKHIR FROM (SELECT A.CABANG,A.NCABANG,ACC_CR AS PERKIRAAN,MPERKIRAAN.KET,'' AS SUB_PERKIRAAN,'' AS KET2,B.PERIOD AS TGL,'C' AS DC,0 AS AWAL,0 AS DEBET,A.NILAI AS KREDIT FROM TFIXEDULANGA A INNER JOIN TFIXEDULANGB B ON A.KODE=B.KODE INNER JOIN MPERKIRAAN ON A.ACC_CR=MPERKIRAAN.KODE) T1" & vbCrLf
            sSQL = sSQL & ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE " & vbCrLf
            ' Because the TFIXEDULANG branches expose B.PERIOD as TGL, this range picks which
            ' periods are counted. The account filter that follows has the same three cases as in
            ' createTempTable1.
            sSQL = sSQL & "WHERE DATE(T1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If txtAccount1.Text <> "" And txtAccount2.Text = "" Then
                sSQL = sSQL & "AND T1.PERKIRAAN='" & SqlText(txtAccount1.Text) & "'" & vbCrLf
            ElseIf txtAccount1.Text <> "" And txtAccount2.Text <> "" Then
                sSQL = sSQL & "AND T1.PERKIRAAN BETWEEN '" & SqlText(txtAccount1.Text) & "' AND '" & SqlText(txtAccount2.Text) & "'" & vbCrLf
            End If
            sSQL = sSQL & "GROUP BY T1.PERKIRAAN" & vbCrLf
            ExecuteSQL(sSQL)

            ' Sub-account detail is added only when the first entry of cboSubPerkiraan is
            ' selected. These rows carry AWAL 0 and an empty DC, and AKHIR is SUM(DEBET-KREDIT)
            ' per group.
            If cboSubPerkiraan.SelectedIndex = 0 Then
                ' This insert stamps each row with the current user name.
                sSQL = "INSERT INTO LNERACAPERCOBAAN(UID,CABANG,NCABANG,PERKIRAAN,KET,SUB_PERKIRAAN,KET2,DC,AWAL,DEBET,KREDIT,AKHIR)" & vbCrLf
                ' The rows come from the chosen date range. KET2 is indented six spaces
                ' under its account, and PERKIRAAN is kept unformatted.
                sSQL = sSQL & "SELECT '" & SqlText(sUserName) & "',CABANG,NCABANG,PERKIRAAN,NPERKIRAAN AS KET,SUB_PERKIRAAN,CONCAT('      ',SUB_PERKIRAAN,'  /  ',KET2) AS KET2,'',0,SUM(DEBET) AS DEBET,SUM(KREDIT) AS KREDIT,SUM(DEBET-KREDIT) AS AKHIR FROM TSUBPERKIRAAN WHERE DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If txtAccount1.Text <> "" And txtAccount2.Text = "" Then
                    sSQL = sSQL & "AND PERKIRAAN='" & SqlText(txtAccount1.Text) & "'" & vbCrLf
                ElseIf txtAccount1.Text <> "" And txtAccount2.Text <> "" Then
                    sSQL = sSQL & "AND PERKIRAAN BETWEEN '" & SqlText(txtAccount1.Text) & "' AND '" & SqlText(txtAccount2.Text) & "'" & vbCrLf
                End If
                ' Each group is one branch, account, sub-account and KET2 combination, so one
                ' sub-account under two different KET2 values yields two rows.
                sSQL = sSQL & "GROUP BY CABANG,NCABANG,PERKIRAAN,NPERKIRAAN,SUB_PERKIRAAN,KET2" & vbCrLf
                ExecuteSQL(sSQL)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The current user's rows in LNERACAPERCOBAAN are deleted first and then filled by two appending steps. Running a step
    ''' twice, or skipping the delete, would double the totals.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' The progress form is shown before the SQL steps run.
        frmProgress2.Show()
        Dim CRIT As String
        ' CRIT tests UID against the current user name, written with [UID] brackets, and is passed
        ' to ShowReportRibbon. It doubles single quotes only, while the delete below goes through
        ' SqlText, which also doubles backslashes.
        CRIT = "[UID]='" & Replace(sUserName, "'", "''") & "' "
        ' This deletes only the rows of the current user.
        ExecuteSQL("DELETE FROM LNERACAPERCOBAAN WHERE UID='" & SqlText(sUserName) & "'")
        ' The order matters: both steps only append, so they must follow the delete. Each step
        ' catches its own errors, so a failure in one still lets the next step and the report run.
        createTempTable1()
        createTempTable2()

        ' sFormula and sValue are parallel arrays: the name at each index gets the value at the
        ' same index. Here that is the NAMA_PERUSAHAAN field from MSYSTEM and the range written as
        ' dd/MM/yyyy s.d dd/MM/yyyy.
        Dim sFormula As String() = {"NamaPerusahaan", "RangeTgl"}
        Dim sValue As String() = {GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString, dtTgl_d.DateTime.ToString("dd/MM/yyyy") & " s.d " & dtTgl_s.DateTime.ToString("dd/MM/yyyy")}
        ' Opens the LNeracaPercobaan.repx layout from the Report folder under
        ' Application.StartupPath, passing CRIT and the formula values.
        ShowReportRibbon(Application.StartupPath & "\Report\LNeracaPercobaan.repx", CRIT, sFormula, sValue, "Print Laporan Neraca Percobaan", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    ''' <summary>
    ''' Escape closes the form, the same as SimpleButton2.
    ''' </summary>
    Private Sub frmLapNeracaPercobaan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmLapNeracaPercobaan_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The default range runs from the first day of the current month to today. The time part
        ' of Now is dropped when the dates are formatted into SQL.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
        ' Both buttons take their icons by index from the main form's shared image list.
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        txtAccount1.Focus()
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' This is the lookup for the first account. The prompt lists every MPERKIRAAN row, indenting
    ''' KET by three spaces per level above one (level 3 gets six spaces) and showing the coded
    ''' flags as text. Levels outside 1 to 6 give a null KET.
    ''' </summary>
    Private Sub txtAccount1_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtAccount1.ButtonClick
        If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", New String() {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, New String() {"KODE"}, New Integer() {390, 100, 40, 70, 70, 80, 90}, New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' sValues(1) is read as the chosen code, matching KODE's place as the second selected
            ' column. The box changes only when CekAccountJurnal accepts that code; otherwise it
            ' keeps its old text.
            If CekAccountJurnal(sValues(1)) Then
                txtAccount1.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The same lookup fills the second account box, the upper end of the range.
    ''' </summary>
    Private Sub txtAccount2_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtAccount2.ButtonClick
        If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", New String() {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, New String() {"KODE"}, New Integer() {390, 100, 40, 70, 70, 80, 90}, New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            If CekAccountJurnal(sValues(1)) Then
                txtAccount2.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' F1 in the first account box opens the same prompt as its edit button, with the same
    ''' CekAccountJurnal check.
    ''' </summary>
    Private Sub txtAccount1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAccount1.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", New String() {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, New String() {"KODE"}, New Integer() {390, 100, 40, 70, 70, 80, 90}, New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                If CekAccountJurnal(sValues(1)) Then
                    txtAccount1.Text = sValues(1)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' F1 in the second account box does the same for the upper end of the range.
    ''' </summary>
    Private Sub txtAccount2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAccount2.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", New String() {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, New String() {"KODE"}, New Integer() {390, 100, 40, 70, 70, 80, 90}, New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                If CekAccountJurnal(sValues(1)) Then
                    txtAccount2.Text = sValues(1)
                End If
            End If
        End If
    End Sub
End Class
