Imports BELREVEX.CELLULAR
''' <summary>
''' Posting screen: for the months picked in one year it deletes and rebuilds journal rows in
''' TNERACATRADING (per account) and TBAGIAN (per account and sub-account) from the trading tables.
''' </summary>
Public Class frmPosting
    ''' <summary>
    ''' The Catch blocks below set bValid and append to sError. SimpleButton1_Click resets them
    ''' before each run and shows sError when a step has failed.
    ''' </summary>
    Dim bValid As Boolean = True
    Dim sError As String = ""
    ''' <summary>
    ''' The settings key is sID joined with the first command-line argument, so each argument value
    ''' reads its own stored database name.
    ''' </summary>
    Dim DB_TRD As String = GetSetting(sID & CommandLineArgs(0), "Database", "Database", "")
    ''' <summary>
    ''' Same stored name with "_GL" appended. Only ProsesAwal uses it, to qualify TNERACASALDO.
    ''' </summary>
    Dim DB_GL As String = GetSetting(sID & CommandLineArgs(0), "Database", "Database", "") & "_GL"
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' Only month numbers are compared here; the year check comes next. For 11/2023 to 02/2024
        ' this month message is shown first, since 11 > 2.
        If dtTgl_d.DateTime.Month > dtTgl_s.DateTime.Month Then
            MsgBox("Invalid Range Month", vbInformation)
            dtTgl_d.Focus()
            Exit Sub
        End If
        ' Every query filters on MONTH(TGL) and on the from-date's YEAR(TGL), so both ends must
        ' fall in the same year for the month range to mean one span.
        If dtTgl_d.DateTime.Year <> dtTgl_s.DateTime.Year Then
            MsgBox("Hanya dapat di proses di tahun yang sama.", vbInformation)
            dtTgl_d.Focus()
            Exit Sub
        End If

        ' The progress form is shown without being modal, and the posting runs on the UI thread.
        ' Both procedures catch their own exceptions, so Close is reached even when a step fails.
        bValid = True
        sError = ""
        frmProgress2.Show()
        ' Runs before ProsesTradingBagian. Each procedure deletes and refills only its own table,
        ' so the two are independent of each other's result.
        ProsesTrading()
        ProsesTradingBagian()
        frmProgress2.Close()
        If Not bValid Then MsgBox(sError, vbCritical)
    End Sub
    Private Sub frmPosting_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
    Private Sub frmPosting_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7
        ' Defaults to the first day of the current month through today. Both ends share a year and
        ' the from-month is not after the to-month, so both checks pass at once.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
    End Sub
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Rebuilds opening balances in the GL database's TNERACASALDO. Nothing in this class calls it.
    ''' </summary>
    Private Sub ProsesAwal()
        Try
            ' Only rows marked POSTING='Y' are removed. The insert below marks its rows 'Y', so a
            ' rerun replaces them and leaves rows with any other POSTING value untouched.
            ExecuteSQL("DELETE FROM " & DB_GL & ".TNERACASALDO WHERE POSTING='Y' AND MONTH(TGL) BETWEEN '" & dtTgl_d.DateTime.Month & "' AND '" & dtTgl_s.DateTime.Month & "' AND YEAR(TGL)='" & dtTgl_d.DateTime.Year & "'")
            sSQL = "INSERT INTO " & DB_GL & ".TNERACASALDO(TGL,NOBUK,REF,PERKIRAAN,KET,KET_BB,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT,POSTING)" & vbCrLf
            ' DC is taken from the account's SALDO_NORMAL (0 gives 'D', anything else 'C'). The DC
            ' alias computed inside T1 is not selected out, so it never reaches the table.
            sSQL &= "SELECT T1.TGL,T1.NO_FAKTUR,T1.REF,T1.PERKIRAAN,MPERKIRAAN.KET,T1.KET_BB,T1.SUB_PERKIRAAN,T1.KET2,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,T1.DEBET,T1.KREDIT,'Y' AS POSTING FROM(" & vbCrLf
            ' Opening inventory: one debit row per detail line, of B.TOTAL, to the inventory
            ' account of the line's item group.
            sSQL &= "SELECT 'PERSEDIAAN BARANG' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.TOTAL AS DEBET,0 AS KREDIT,C.AC_PERSEDIAAN AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE MONTH(A.TGL) BETWEEN '" & dtTgl_d.DateTime.Month & "' AND '" & dtTgl_s.DateTime.Month & "' AND YEAR(A.TGL)='" & dtTgl_d.DateTime.Year & "'" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT 'HUTANG DAGANG AWAL' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,A.SALDO AS KREDIT,B.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM THUTANGDAGANGAWAL A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE WHERE MONTH(A.TGL) BETWEEN '" & dtTgl_d.DateTime.Month & "' AND '" & dtTgl_s.DateTime.Month & "' AND YEAR(A.TGL)='" & dtTgl_d.DateTime.Year & "'" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT 'PIUTANG DAGANG AWAL' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,A.SALDO AS DEBET,0 AS KREDIT,B.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPIUTANGDAGANGAWAL A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE WHERE MONTH(A.TGL) BETWEEN '" & dtTgl_d.DateTime.Month & "' AND '" & dtTgl_s.DateTime.Month & "' AND YEAR(A.TGL)='" & dtTgl_d.DateTime.Year & "'" & vbCrLf
            ' The inner join to MPERKIRAAN drops any row whose account code has no master record.
            ' Rows with no matching item group, supplier or customer are likewise dropped by the
            ' inner joins inside T1.
            sSQL &= ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            ExecuteSQL(sSQL)
        Catch ex As Exception
            bValid = False
            sError &= "Error at Procedure : ProsesAwal" & vbCrLf & "Error Description : " & ex.Message & vbCrLf
        End Try
    End Sub
    ''' <summary>
    ''' One Try covers every block. A failure stops the later inserts, while the delete and any
    ''' inserts that already ran stay in the table.
    ''' </summary>
    Private Sub ProsesTrading()
        Try
            ' Clears the year's month range before the inserts, so running the same range twice
            ' does not duplicate rows.
            sSQL = "DELETE FROM TNERACATRADING WHERE MONTH(TGL) BETWEEN '" & dtTgl_d.DateTime.Month & "' AND '" & dtTgl_s.DateTime.Month & "' AND YEAR(TGL)='" & dtTgl_d.DateTime.Year & "'"
            ExecuteSQL(sSQL)

            'BELI & HUTANG BELI
            sSQL = "INSERT INTO TNERACATRADING(TGL,NOBUK,REF,PERKIRAAN,KET,KET_BB,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT)" & vbCrLf
            ' Each block assigns sSQL with = before appending, so no earlier statement text
            ' carries into it.
            sSQL &= "SELECT T1.TGL,T1.NO_FAKTUR,T1.REF,T1.PERKIRAAN,MPERKIRAAN.KET,T1.KET_BB,T1.SUB_PERKIRAAN,T1.KET2,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,T1.DEBET,T1.KREDIT FROM(" & vbCrLf
            ' Purchase: debit the item group's inventory account and credit the supplier's payable
            ' account with the same B.TOTAL. For example, a line of 500 gives D 500 to
            ' AC_PERSEDIAAN and C 500 to AC_HUTANG.
            sSQL &= "SELECT 'PEMBELIAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.TOTAL AS DEBET,0 AS KREDIT,C.AC_PERSEDIAAN AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE MONTH(A.TGL) BETWEEN '" & dtTgl_d.DateTime.Month & "' AND '" & dtTgl_s.DateTime.Month & "' AND YEAR(A.TGL)='" & dtTgl_d.DateTime.Year & "'" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            ' The supplier name is appended to KET_BB on the payable leg only, so ledger lines for
            ' that account show who is owed.
            sSQL &= "SELECT CONCAT('PEMBELIAN',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.TOTAL AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE WHERE MONTH(A.TGL) BETWEEN '" & dtTgl_d.DateTime.Month & "' AND '" & dtTgl_s.DateTime.Month & "' AND YEAR(A.TGL)='" & dtTgl_d.DateTime.Year & "'" & vbCrLf
            sSQL &= ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            ExecuteSQL(sSQL)

            'RETUR BELI & RETUR BELI
            sSQL = "INSERT INTO TNERACATRADING(TGL,NOBUK,REF,PERKIRAAN,KET,KET_BB,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT)" & vbCrLf
            sSQL &= "SELECT T1.TGL,T1.NO_FAKTUR,T1.REF,T1.PERKIRAAN,MPERKIRAAN.KET,T1.KET_BB,T1.SUB_PERKIRAAN,T1.KET2,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,T1.DEBET,T1.KREDIT FROM(" & vbCrLf
            ' Purchase return mirrors the purchase: inventory is credited and the supplier's
            ' payable is debited with the line TOTAL.
            sSQL &= "SELECT 'RETUR BELI' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.TOTAL AS KREDIT,C.AC_PERSEDIAAN AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TRETURBELIA A INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE MONTH(A.TGL) BETWEEN '" & dtTgl_d.DateTime.Month & "' AND '" & dtTgl_s.DateTime.Month & "' AND YEAR(A.TGL)='" & dtTgl_d.DateTime.Year & "'" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT CONCAT('RETUR BELI',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.TOTAL AS DEBET,0 AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TRETURBELIA A INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE WHERE MONTH(A.TGL) BETWEEN '" & dtTgl_d.DateTime.Month & "' AND '" & dtTgl_s.DateTime.Month & "' AND YEAR(A.TGL)='" & dtTgl_d.DateTime.Year & "'" & vbCrLf
            sSQL &= ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            ExecuteSQL(sSQL)

            'JUAL & TAGIHAN
            sSQL = "INSERT INTO TNERACATRADING(TGL,NOBUK,REF,PERKIRAAN,KET,KET_BB,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT)" & vbCrLf
            sSQL &= "SELECT T1.TGL,T1.NO_FAKTUR,T1.REF,T1.PERKIRAAN,MPERKIRAAN.KET,T1.KET_BB,T1.SUB_PERKIRAAN,T1.KET2,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,T1.DEBET,T1.KREDIT FROM(" & vbCrLf
            ' A sale writes four rows per detail line. The receivable is debited and sales
            ' credited with TOTAL, and HPP is debited to AC_HPPJUAL and credited to inventory. For
            ' example, TOTAL 1000 and HPP 700 give D 1000 / C 1000 and D 700 / C 700.
            sSQL &= "SELECT CONCAT('TAGIHAN',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.TOTAL AS DEBET,0 AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE WHERE MONTH(A.TGL) BETWEEN '" & dtTgl_d.DateTime.Month & "' AND '" & dtTgl_s.DateTime.Month & "' AND YEAR(A.TGL)='" & dtTgl_d.DateTime.Year & "'" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT 'PENJUALAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.TOTAL AS KREDIT,C.AC_PENJUALAN AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE MONTH(A.TGL) BETWEEN '" & dtTgl_d.DateTime.Month & "' AND '" & dtTgl_s.DateTime.Month & "' AND YEAR(A.TGL)='" & dtTgl_d.DateTime.Year & "'" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            ' These two legs use B.HPP, not TOTAL. They move cost out of inventory into cost of
            ' sales, independent of the selling price.
            sSQL &= "SELECT 'PENJUALAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.HPP AS DEBET,0 AS KREDIT,C.AC_HPPJUAL AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE MONTH(A.TGL) BETWEEN '" & dtTgl_d.DateTime.Month & "' AND '" & dtTgl_s.DateTime.Month & "' AND YEAR(A.TGL)='" & dtTgl_d.DateTime.Year & "'" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT 'PENJUALAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.HPP AS KREDIT,C.AC_PERSEDIAAN AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE MONTH(A.TGL) BETWEEN '" & dtTgl_d.DateTime.Month & "' AND '" & dtTgl_s.DateTime.Month & "' AND YEAR(A.TGL)='" & dtTgl_d.DateTime.Year & "'" & vbCrLf
            sSQL &= ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            ExecuteSQL(sSQL)

            'RETUR JUAL & RETUR TAGIHAN
            sSQL = "INSERT INTO TNERACATRADING(TGL,NOBUK,REF,PERKIRAAN,KET,KET_BB,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT)" & vbCrLf
            sSQL &= "SELECT T1.TGL,T1.NO_FAKTUR,T1.REF,T1.PERKIRAAN,MPERKIRAAN.KET,T1.KET_BB,T1.SUB_PERKIRAAN,T1.KET2,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,T1.DEBET,T1.KREDIT FROM(" & vbCrLf
            ' Sales return reverses the sale: receivable is credited and AC_RETURJUAL debited with
            ' TOTAL, while HPP goes back from AC_HPPJUAL into inventory.
            sSQL &= "SELECT CONCAT('RETUR JUAL',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.TOTAL AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE WHERE MONTH(A.TGL) BETWEEN '" & dtTgl_d.DateTime.Month & "' AND '" & dtTgl_s.DateTime.Month & "' AND YEAR(A.TGL)='" & dtTgl_d.DateTime.Year & "'" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT 'RETUR JUAL' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.TOTAL AS DEBET,0 AS KREDIT,C.AC_RETURJUAL AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE MONTH(A.TGL) BETWEEN '" & dtTgl_d.DateTime.Month & "' AND '" & dtTgl_s.DateTime.Month & "' AND YEAR(A.TGL)='" & dtTgl_d.DateTime.Year & "'" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT 'RETUR JUAL' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.HPP AS KREDIT,C.AC_HPPJUAL AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE MONTH(A.TGL) BETWEEN '" & dtTgl_d.DateTime.Month & "' AND '" & dtTgl_s.DateTime.Month & "' AND YEAR(A.TGL)='" & dtTgl_d.DateTime.Year & "'" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT 'RETUR JUAL' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.HPP AS DEBET,0 AS KREDIT,C.AC_PERSEDIAAN AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE WHERE MONTH(A.TGL) BETWEEN '" & dtTgl_d.DateTime.Month & "' AND '" & dtTgl_s.DateTime.Month & "' AND YEAR(A.TGL)='" & dtTgl_d.DateTime.Year & "'" & vbCrLf
            sSQL &= ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            ExecuteSQL(sSQL)

            'PEMBAYARAN
            sSQL = "INSERT INTO TNERACATRADING(TGL,NOBUK,REF,PERKIRAAN,KET,KET_BB,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT)" & vbCrLf
            sSQL &= "SELECT T1.TGL,T1.NO_FAKTUR,T1.REF,T1.PERKIRAAN,MPERKIRAAN.KET,T1.KET_BB,T1.SUB_PERKIRAAN,T1.KET2,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,T1.DEBET,T1.KREDIT FROM(" & vbCrLf
            ' The amount posted is BAYAR minus DISC. For example, BAYAR 1000 and DISC 50 give 950
            ' on both legs. The voucher number becomes NOBUK.
            sSQL &= "SELECT CONCAT('PEMBAYARAN',' ',C.NAMA) AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'D' AS DC,(B.BAYAR-B.DISC) AS DEBET,0 AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPEMBAYARANA A INNER JOIN TPEMBAYARANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MSUPPLIER C ON B.SUPP=C.KODE WHERE MONTH(A.TGL) BETWEEN '" & dtTgl_d.DateTime.Month & "' AND '" & dtTgl_s.DateTime.Month & "' AND YEAR(A.TGL)='" & dtTgl_d.DateTime.Year & "' " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            ' The cash account comes from the header's TIPE_BAYAR, while the supplier on the other
            ' leg comes from each detail line's SUPP. So one voucher can debit several suppliers
            ' against a single cash account.
            sSQL &= "SELECT 'PEMBAYARAN' AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,(B.BAYAR-B.DISC) AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPEMBAYARANA A INNER JOIN TPEMBAYARANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON A.TIPE_BAYAR=C.KODE WHERE MONTH(A.TGL) BETWEEN '" & dtTgl_d.DateTime.Month & "' AND '" & dtTgl_s.DateTime.Month & "' AND YEAR(A.TGL)='" & dtTgl_d.DateTime.Year & "' " & vbCrLf
            sSQL &= ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            ExecuteSQL(sSQL)

            'PENERIMAAN
            sSQL = "INSERT INTO TNERACATRADING(TGL,NOBUK,REF,PERKIRAAN,KET,KET_BB,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT)" & vbCrLf
            sSQL &= "SELECT T1.TGL,T1.NO_FAKTUR,T1.REF,T1.PERKIRAAN,MPERKIRAAN.KET,T1.KET_BB,T1.SUB_PERKIRAAN,T1.KET2,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,T1.DEBET,T1.KREDIT FROM(" & vbCrLf
            ' Receipt mirrors payment: cash from the header's payment type is debited, and each
            ' detail line's customer receivable is credited with BAYAR minus DISC.
            sSQL &= "SELECT 'PENERIMAAN' AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'D' AS DC,(B.BAYAR-B.DISC) AS DEBET,0 AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPENERIMAANA A INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON A.TIPE_BAYAR=C.KODE WHERE MONTH(A.TGL) BETWEEN '" & dtTgl_d.DateTime.Month & "' AND '" & dtTgl_s.DateTime.Month & "' AND YEAR(A.TGL)='" & dtTgl_d.DateTime.Year & "'" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT CONCAT('PENERIMAAN',' ',C.NAMA) AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,(B.BAYAR-B.DISC) AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TPENERIMAANA A INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MPELANGGAN C ON B.PELANGGAN=C.KODE WHERE MONTH(A.TGL) BETWEEN '" & dtTgl_d.DateTime.Month & "' AND '" & dtTgl_s.DateTime.Month & "' AND YEAR(A.TGL)='" & dtTgl_d.DateTime.Year & "'" & vbCrLf
            sSQL &= ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            ExecuteSQL(sSQL)

            'NOTA DEBET
            sSQL = "INSERT INTO TNERACATRADING(TGL,NOBUK,REF,PERKIRAAN,KET,KET_BB,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT)" & vbCrLf
            sSQL &= "SELECT T1.TGL,T1.NO_FAKTUR,T1.REF,T1.PERKIRAAN,MPERKIRAAN.KET,T1.KET_BB,T1.SUB_PERKIRAAN,T1.KET2,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,T1.DEBET,T1.KREDIT FROM(" & vbCrLf
            ' Debit note: DK is debited to the payment type's cash account and credited to the
            ' supplier's payable account of each detail line.
            sSQL &= "SELECT 'NOTA DEBET' AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'D' AS DC,B.DK AS DEBET,0 AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TNOTADEBETA A INNER JOIN TNOTADEBETB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON A.TIPE_BAYAR=C.KODE WHERE MONTH(A.TGL) BETWEEN '" & dtTgl_d.DateTime.Month & "' AND '" & dtTgl_s.DateTime.Month & "' AND YEAR(A.TGL)='" & dtTgl_d.DateTime.Year & "'" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT CONCAT('NOTA DEBET',' ',C.NAMA) AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.DK AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TNOTADEBETA A INNER JOIN TNOTADEBETB B ON A.VOUCHER=B.VOUCHER INNER JOIN MSUPPLIER C ON B.SUPP=C.KODE WHERE MONTH(A.TGL) BETWEEN '" & dtTgl_d.DateTime.Month & "' AND '" & dtTgl_s.DateTime.Month & "' AND YEAR(A.TGL)='" & dtTgl_d.DateTime.Year & "'" & vbCrLf
            sSQL &= ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            ExecuteSQL(sSQL)

            'NOTA KREDIT
            sSQL = "INSERT INTO TNERACATRADING(TGL,NOBUK,REF,PERKIRAAN,KET,KET_BB,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT)" & vbCrLf
            sSQL &= "SELECT T1.TGL,T1.NO_FAKTUR,T1.REF,T1.PERKIRAAN,MPERKIRAAN.KET,T1.KET_BB,T1.SUB_PERKIRAAN,T1.KET2,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,T1.DEBET,T1.KREDIT FROM(" & vbCrLf
            ' Credit note: DK is debited to the customer's receivable and credited to the payment
            ' type's cash account.
            sSQL &= "SELECT CONCAT('NOTA KREDIT',' ',C.NAMA) AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'D' AS DC,B.DK AS DEBET,0 AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TNOTAKREDITA A INNER JOIN TNOTAKREDITB B ON A.VOUCHER=B.VOUCHER INNER JOIN MPELANGGAN C ON B.PELANGGAN=C.KODE WHERE MONTH(A.TGL) BETWEEN '" & dtTgl_d.DateTime.Month & "' AND '" & dtTgl_s.DateTime.Month & "' AND YEAR(A.TGL)='" & dtTgl_d.DateTime.Year & "'" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT 'NOTA KREDIT' AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.DK AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TNOTAKREDITA A INNER JOIN TNOTAKREDITB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON A.TIPE_BAYAR=C.KODE WHERE MONTH(A.TGL) BETWEEN '" & dtTgl_d.DateTime.Month & "' AND '" & dtTgl_s.DateTime.Month & "' AND YEAR(A.TGL)='" & dtTgl_d.DateTime.Year & "'" & vbCrLf
            sSQL &= ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            ExecuteSQL(sSQL)

        Catch ex As Exception
            ' The message names the procedure, so the caller can tell which step failed from
            ' sError.
            bValid = False
            sError &= "Error at Procedure : ProsesTrading" & vbCrLf & "Error Description : " & ex.Message & vbCrLf
        End Try
    End Sub
    ''' <summary>
    ''' Same postings as ProsesTrading, but each row carries SUB_PERKIRAAN and its name in KET2. It
    ''' runs under its own Try, so it still runs when ProsesTrading has failed.
    ''' </summary>
    Private Sub ProsesTradingBagian()
        Try
            ' Clears TBAGIAN for the same months of the year before refilling it.
            ExecuteSQL("DELETE FROM TBAGIAN WHERE MONTH(TGL) BETWEEN '" & dtTgl_d.DateTime.Month & "' AND '" & dtTgl_s.DateTime.Month & "' AND YEAR(TGL)='" & dtTgl_d.DateTime.Year & "'")

            sSQL = "INSERT INTO TBAGIAN(TGL,NOBUK,REF,PERKIRAAN,KET,KET_BB,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT)" & vbCrLf
            sSQL &= "SELECT T1.TGL,T1.NO_FAKTUR,T1.REF,T1.PERKIRAAN,MPERKIRAAN.KET,T1.KET_BB,T1.SUB_PERKIRAAN,T1.KET2,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,T1.DEBET,T1.KREDIT FROM(" & vbCrLf
            ' Inventory legs take the sub-account from the warehouse of the detail line (B.GD to
            ' MGUDANG). A line whose warehouse has no matching MSUBPERKIRAAN record is left out of
            ' TBAGIAN, though it is still in TNERACATRADING.
            sSQL &= "SELECT 'PEMBELIAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.TOTAL AS DEBET,0 AS KREDIT,C.AC_PERSEDIAAN AS PERKIRAAN,D.SUB_PERKIRAAN AS SUB_PERKIRAAN,E.NAMA AS KET2 FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE INNER JOIN MGUDANG D ON B.GD=D.KODE INNER JOIN MSUBPERKIRAAN E ON D.SUB_PERKIRAAN=E.KODE WHERE MONTH(A.TGL) BETWEEN '" & dtTgl_d.DateTime.Month & "' AND '" & dtTgl_s.DateTime.Month & "' AND YEAR(A.TGL)='" & dtTgl_d.DateTime.Year & "'" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            ' Supplier legs take the sub-account from MSUPPLIER and need a matching MSUBPERKIRAAN
            ' record to be written.
            sSQL &= "SELECT 'PEMBELIAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.TOTAL AS KREDIT,C.AC_HUTANG AS PERKIRAAN,C.SUB_PERKIRAAN,D.NAMA AS KET2 FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE INNER JOIN MSUBPERKIRAAN D ON C.SUB_PERKIRAAN=D.KODE WHERE MONTH(A.TGL) BETWEEN '" & dtTgl_d.DateTime.Month & "' AND '" & dtTgl_s.DateTime.Month & "' AND YEAR(A.TGL)='" & dtTgl_d.DateTime.Year & "'" & vbCrLf
            sSQL &= ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            ExecuteSQL(sSQL)

            sSQL = "INSERT INTO TBAGIAN(TGL,NOBUK,REF,PERKIRAAN,KET,KET_BB,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT)" & vbCrLf
            sSQL &= "SELECT T1.TGL,T1.NO_FAKTUR,T1.REF,T1.PERKIRAAN,MPERKIRAAN.KET,T1.KET_BB,T1.SUB_PERKIRAAN,T1.KET2,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,T1.DEBET,T1.KREDIT FROM(" & vbCrLf
            sSQL &= "SELECT 'RETUR PEMBELIAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.TOTAL AS KREDIT,C.AC_PERSEDIAAN AS PERKIRAAN,D.SUB_PERKIRAAN AS SUB_PERKIRAAN,E.NAMA AS KET2 FROM TRETURBELIA A INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE INNER JOIN MGUDANG D ON B.GD=D.KODE INNER JOIN MSUBPERKIRAAN E ON D.SUB_PERKIRAAN=E.KODE WHERE MONTH(A.TGL) BETWEEN '" & dtTgl_d.DateTime.Month & "' AND '" & dtTgl_s.DateTime.Month & "' AND YEAR(A.TGL)='" & dtTgl_d.DateTime.Year & "'" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT 'RETUR PEMBELIAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.TOTAL AS DEBET,0 AS KREDIT,C.AC_HUTANG AS PERKIRAAN,C.SUB_PERKIRAAN,D.NAMA AS KET2 FROM TRETURBELIA A INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE INNER JOIN MSUBPERKIRAAN D ON C.SUB_PERKIRAAN=D.KODE WHERE MONTH(A.TGL) BETWEEN '" & dtTgl_d.DateTime.Month & "' AND '" & dtTgl_s.DateTime.Month & "' AND YEAR(A.TGL)='" & dtTgl_d.DateTime.Year & "'" & vbCrLf
            sSQL &= ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            ExecuteSQL(sSQL)

            sSQL = "INSERT INTO TBAGIAN(TGL,NOBUK,REF,PERKIRAAN,KET,KET_BB,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT)" & vbCrLf
            sSQL &= "SELECT T1.TGL,T1.NO_FAKTUR,T1.REF,T1.PERKIRAAN,MPERKIRAAN.KET,T1.KET_BB,T1.SUB_PERKIRAAN,T1.KET2,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,T1.DEBET,T1.KREDIT FROM(" & vbCrLf
            ' In this table a sale writes two rows: TOTAL debited to the customer's receivable,
            ' and HPP credited to inventory under the warehouse sub-account.
            sSQL &= "SELECT 'PENJUALAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.TOTAL AS DEBET,0 AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,C.SUB_PERKIRAAN AS SUB_PERKIRAAN,D.NAMA AS KET2 FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE INNER JOIN MSUBPERKIRAAN D ON C.SUB_PERKIRAAN=D.KODE WHERE MONTH(A.TGL) BETWEEN '" & dtTgl_d.DateTime.Month & "' AND '" & dtTgl_s.DateTime.Month & "' AND YEAR(A.TGL)='" & dtTgl_d.DateTime.Year & "'" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT 'PENJUALAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.HPP AS KREDIT,C.AC_PERSEDIAAN AS PERKIRAAN,D.SUB_PERKIRAAN AS SUB_PERKIRAAN,E.NAMA AS KET2 FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE INNER JOIN MGUDANG D ON B.GD=D.KODE INNER JOIN MSUBPERKIRAAN E ON D.SUB_PERKIRAAN=E.KODE WHERE MONTH(A.TGL) BETWEEN '" & dtTgl_d.DateTime.Month & "' AND '" & dtTgl_s.DateTime.Month & "' AND YEAR(A.TGL)='" & dtTgl_d.DateTime.Year & "'" & vbCrLf
            sSQL &= ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            ExecuteSQL(sSQL)

            sSQL = "INSERT INTO TBAGIAN(TGL,NOBUK,REF,PERKIRAAN,KET,KET_BB,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT)" & vbCrLf
            sSQL &= "SELECT T1.TGL,T1.NO_FAKTUR,T1.REF,T1.PERKIRAAN,MPERKIRAAN.KET,T1.KET_BB,T1.SUB_PERKIRAAN,T1.KET2,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,T1.DEBET,T1.KREDIT FROM(" & vbCrLf
            sSQL &= "SELECT 'RETUR PENJUALAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.TOTAL AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,C.SUB_PERKIRAAN AS SUB_PERKIRAAN,D.NAMA AS KET2 FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE INNER JOIN MSUBPERKIRAAN D ON C.SUB_PERKIRAAN=D.KODE WHERE MONTH(A.TGL) BETWEEN '" & dtTgl_d.DateTime.Month & "' AND '" & dtTgl_s.DateTime.Month & "' AND YEAR(A.TGL)='" & dtTgl_d.DateTime.Year & "'" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            ' The return-sales leg takes the warehouse sub-account, while the receivable leg above
            ' uses the customer's own sub-account.
            sSQL &= "SELECT 'RETUR PENJUALAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.TOTAL AS DEBET,0 AS KREDIT,C.AC_RETURJUAL AS PERKIRAAN,D.SUB_PERKIRAAN AS SUB_PERKIRAAN,E.NAMA AS KET2 FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MKLPBARANG C ON B.KLP=C.KODE INNER JOIN MGUDANG D ON B.GD=D.KODE INNER JOIN MSUBPERKIRAAN E ON D.SUB_PERKIRAAN=E.KODE WHERE MONTH(A.TGL) BETWEEN '" & dtTgl_d.DateTime.Month & "' AND '" & dtTgl_s.DateTime.Month & "' AND YEAR(A.TGL)='" & dtTgl_d.DateTime.Year & "'" & vbCrLf
            sSQL &= ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            ExecuteSQL(sSQL)

            sSQL = "INSERT INTO TBAGIAN(TGL,NOBUK,REF,PERKIRAAN,KET,KET_BB,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT)" & vbCrLf
            sSQL &= "SELECT T1.TGL,T1.NO_FAKTUR,T1.REF,T1.PERKIRAAN,MPERKIRAAN.KET,T1.KET_BB,T1.SUB_PERKIRAAN,T1.KET2,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,T1.DEBET,T1.KREDIT FROM(" & vbCrLf
            ' KET_BB has no party name here; the sub-account name in KET2 identifies the supplier
            ' side instead.
            sSQL &= "SELECT 'PEMBAYARAN' AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'D' AS DC,(B.BAYAR-B.DISC) AS DEBET,0 AS KREDIT,C.AC_HUTANG AS PERKIRAAN,C.SUB_PERKIRAAN AS SUB_PERKIRAAN,D.NAMA AS KET2 FROM TPEMBAYARANA A INNER JOIN TPEMBAYARANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MSUPPLIER C ON B.SUPP=C.KODE INNER JOIN MSUBPERKIRAAN D ON C.SUB_PERKIRAAN=D.KODE WHERE MONTH(A.TGL) BETWEEN '" & dtTgl_d.DateTime.Month & "' AND '" & dtTgl_s.DateTime.Month & "' AND YEAR(A.TGL)='" & dtTgl_d.DateTime.Year & "'" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            ' The cash leg's sub-account comes from MTIPEBAYAR, through the header's payment type.
            sSQL &= "SELECT 'PEMBAYARAN' AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,(B.BAYAR-B.DISC) AS KREDIT,C.AC_KAS AS PERKIRAAN,C.SUB_PERKIRAAN AS SUB_PERKIRAAN,D.NAMA AS KET2 FROM TPEMBAYARANA A INNER JOIN TPEMBAYARANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON A.TIPE_BAYAR=C.KODE INNER JOIN MSUBPERKIRAAN D ON C.SUB_PERKIRAAN=D.KODE WHERE MONTH(A.TGL) BETWEEN '" & dtTgl_d.DateTime.Month & "' AND '" & dtTgl_s.DateTime.Month & "' AND YEAR(A.TGL)='" & dtTgl_d.DateTime.Year & "'" & vbCrLf
            sSQL &= ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            ExecuteSQL(sSQL)

            sSQL = "INSERT INTO TBAGIAN(TGL,NOBUK,REF,PERKIRAAN,KET,KET_BB,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT)" & vbCrLf
            sSQL &= "SELECT T1.TGL,T1.NO_FAKTUR,T1.REF,T1.PERKIRAAN,MPERKIRAAN.KET,T1.KET_BB,T1.SUB_PERKIRAAN,T1.KET2,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,T1.DEBET,T1.KREDIT FROM(" & vbCrLf
            ' Receipt: cash sub-account from the payment type, and receivable sub-account from
            ' each detail line's customer. Both legs use BAYAR minus DISC.
            sSQL &= "SELECT 'PENERIMAAN' AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'D' AS DC,(B.BAYAR-B.DISC) AS DEBET,0 AS KREDIT,C.AC_KAS AS PERKIRAAN,C.SUB_PERKIRAAN AS SUB_PERKIRAAN,D.NAMA AS KET2 FROM TPENERIMAANA A INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON A.TIPE_BAYAR=C.KODE INNER JOIN MSUBPERKIRAAN D ON C.SUB_PERKIRAAN=D.KODE WHERE MONTH(A.TGL) BETWEEN '" & dtTgl_d.DateTime.Month & "' AND '" & dtTgl_s.DateTime.Month & "' AND YEAR(A.TGL)='" & dtTgl_d.DateTime.Year & "'" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT 'PENERIMAAN' AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,(B.BAYAR-B.DISC) AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,C.SUB_PERKIRAAN AS SUB_PERKIRAAN,D.NAMA AS KET2 FROM TPENERIMAANA A INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MPELANGGAN C ON B.PELANGGAN=C.KODE INNER JOIN MSUBPERKIRAAN D ON C.SUB_PERKIRAAN=D.KODE WHERE MONTH(A.TGL) BETWEEN '" & dtTgl_d.DateTime.Month & "' AND '" & dtTgl_s.DateTime.Month & "' AND YEAR(A.TGL)='" & dtTgl_d.DateTime.Year & "'" & vbCrLf
            sSQL &= ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            ExecuteSQL(sSQL)

            sSQL = "INSERT INTO TBAGIAN(TGL,NOBUK,REF,PERKIRAAN,KET,KET_BB,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT)" & vbCrLf
            sSQL &= "SELECT T1.TGL,T1.NO_FAKTUR,T1.REF,T1.PERKIRAAN,MPERKIRAAN.KET,T1.KET_BB,T1.SUB_PERKIRAAN,T1.KET2,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,T1.DEBET,T1.KREDIT FROM(" & vbCrLf
            ' Debit note legs: payment-type sub-account on the cash debit, and supplier
            ' sub-account on the payable credit.
            sSQL &= "SELECT 'NOTA DEBET' AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'D' AS DC,B.DK AS DEBET,0 AS KREDIT,C.AC_KAS AS PERKIRAAN,C.SUB_PERKIRAAN AS SUB_PERKIRAAN,D.NAMA AS KET2 FROM TNOTADEBETA A INNER JOIN TNOTADEBETB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON A.TIPE_BAYAR=C.KODE INNER JOIN MSUBPERKIRAAN D ON C.SUB_PERKIRAAN=D.KODE WHERE MONTH(A.TGL) BETWEEN '" & dtTgl_d.DateTime.Month & "' AND '" & dtTgl_s.DateTime.Month & "' AND YEAR(A.TGL)='" & dtTgl_d.DateTime.Year & "'" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT 'NOTA DEBET' AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.DK AS KREDIT,C.AC_HUTANG AS PERKIRAAN,C.SUB_PERKIRAAN AS SUB_PERKIRAAN,D.NAMA AS KET2 FROM TNOTADEBETA A INNER JOIN TNOTADEBETB B ON A.VOUCHER=B.VOUCHER INNER JOIN MSUPPLIER C ON B.SUPP=C.KODE INNER JOIN MSUBPERKIRAAN D ON C.SUB_PERKIRAAN=D.KODE WHERE MONTH(A.TGL) BETWEEN '" & dtTgl_d.DateTime.Month & "' AND '" & dtTgl_s.DateTime.Month & "' AND YEAR(A.TGL)='" & dtTgl_d.DateTime.Year & "'" & vbCrLf
            sSQL &= ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            ExecuteSQL(sSQL)

            sSQL = "INSERT INTO TBAGIAN(TGL,NOBUK,REF,PERKIRAAN,KET,KET_BB,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT)" & vbCrLf
            sSQL &= "SELECT T1.TGL,T1.NO_FAKTUR,T1.REF,T1.PERKIRAAN,MPERKIRAAN.KET,T1.KET_BB,T1.SUB_PERKIRAAN,T1.KET2,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,T1.DEBET,T1.KREDIT FROM(" & vbCrLf
            ' Credit note legs: customer sub-account on the receivable debit, and payment-type
            ' sub-account on the cash credit.
            sSQL &= "SELECT 'NOTA KREDIT' AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'D' AS DC,B.DK AS DEBET,0 AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,C.SUB_PERKIRAAN AS SUB_PERKIRAAN,D.NAMA AS KET2 FROM TNOTAKREDITA A INNER JOIN TNOTAKREDITB B ON A.VOUCHER=B.VOUCHER INNER JOIN MPELANGGAN C ON B.PELANGGAN=C.KODE INNER JOIN MSUBPERKIRAAN D ON C.SUB_PERKIRAAN=D.KODE WHERE MONTH(A.TGL) BETWEEN '" & dtTgl_d.DateTime.Month & "' AND '" & dtTgl_s.DateTime.Month & "' AND YEAR(A.TGL)='" & dtTgl_d.DateTime.Year & "'" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT 'NOTA KREDIT' AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.DK AS KREDIT,C.AC_KAS AS PERKIRAAN,C.SUB_PERKIRAAN AS SUB_PERKIRAAN,D.NAMA AS KET2 FROM TNOTAKREDITA A INNER JOIN TNOTAKREDITB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON A.TIPE_BAYAR=C.KODE INNER JOIN MSUBPERKIRAAN D ON C.SUB_PERKIRAAN=D.KODE WHERE MONTH(A.TGL) BETWEEN '" & dtTgl_d.DateTime.Month & "' AND '" & dtTgl_s.DateTime.Month & "' AND YEAR(A.TGL)='" & dtTgl_d.DateTime.Year & "'" & vbCrLf
            sSQL &= ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            ExecuteSQL(sSQL)
        Catch ex As Exception
            bValid = False
            sError &= "Error at Procedure : ProsesTradingBagian" & vbCrLf & "Error Description : " & ex.Message & vbCrLf
        End Try
    End Sub

End Class
