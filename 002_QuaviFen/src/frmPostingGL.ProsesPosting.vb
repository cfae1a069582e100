' Rebuilds the TNERACATRADING posting entries for one branch over the date range picked in dtTgl_d
' and dtTgl_s. ProsesPosting opens the connection, deletes the branch's existing entries in that
' range, and reads every relevant document line with a single UNION ALL query. It then walks the
' rows and, depending on each row's SORT code, looks up the accounts in the master tables and
' inserts one, two or four debit/credit entries. The delete must come before the inserts so that
' re-running a range replaces its entries instead of adding to them. Progress is shown in
' txtCabang, txtTransaksi and PB, and errors are appended to MemoEdit1.
Imports BELREVEX
Imports System.Globalization

Partial Public Class frmPostingGL
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' sConString selects the database used by OpenDB_MULTI and GetDataSet_MULTI. sCABANG and
    ''' sNCABANG are stamped onto every generated row. The date range is not passed in; it is read
    ''' from the two date editors at each place it is used, so they must hold the intended range for
    ''' the whole run.
    ''' </summary>
    Private Sub ProsesPosting(sConString As String, sCABANG As String, sNCABANG As String)
        MemoEdit1.Text += "                                         .:: PROSES POSTING GL ::.        " + vbCrLf
        MemoEdit1.Text += "==========================================" + vbCrLf + vbCrLf
        ' Moving the caret to the end and scrolling keeps the newest log line visible. Update
        ' repaints the memo immediately, so the header appears before the long-running work below
        ' starts.
        MemoEdit1.Select(MemoEdit1.Text.Length, MemoEdit1.Text.Length)
        MemoEdit1.ScrollToCaret()
        MemoEdit1.Update()

        ' Single quotes are doubled because both values are pasted inside quoted SQL literals, in
        ' the DELETE and in the SELECT. For example, a branch name A'B becomes A''B.
        sCABANG = Replace(sCABANG, "'", "''")
        sNCABANG = Replace(sNCABANG, "'", "''")

        ' If the connection cannot be opened, the method ends here, after the log header but
        ' before anything is deleted.
        If Database.OpenDB_MULTI(sConString) = False Then Exit Sub

        ' Clears the branch's entries whose date falls in the range, inclusive at both ends
        ' because of BETWEEN on DATE(TGL). This lets the loop below insert fresh rows without
        ' duplicating an earlier run. The slash in the format string is the current culture's date
        ' separator.
        sSQL = "DELETE FROM TNERACATRADING WHERE CABANG='" & sCABANG & "' AND DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'"
        ExecuteSQL(sSQL)

        ' Each UNION ALL branch must list the same columns in the same order, because the loop
        ' reads them by the alias names of the first branch. A column added to one SELECT has to
        ' be added to every SELECT at the same position. Branches that have no value for a column
        ' fill it with a constant such as 0 or ''.
        sSQL = "SELECT T1.* FROM("
        ' The opening rows, coded A0, A1 and A2, copy the branch code and name in as literals, so
        ' every result row carries the branch that was passed in. Opening inventory takes one row
        ' per detail line, with its item group KLP and TOTAL.
        sSQL += "SELECT 'A0' AS SORT,'PERSEDIAAN AWAL' AS NSORT,'" & sCABANG & "' AS CABANG,'" & sNCABANG & "' AS NCABANG,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI," & vbCrLf
        sSQL += "B.TRACKING,B.KLP,B.KODE,B.NAMA,B.TOTAL,0 AS HDISC,0 AS HONGKOS,0 AS HPPN,0 AS HLAIN2,B.RECNUM,'' AS VOUCHER,A.TGL AS TGL_VOUCHER,'' AS TIPE_BAYAR,0 AS BAYAR,0 AS DISC_BAYAR,0 AS HPP FROM TPERSEDIAANAWALA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
        sSQL += "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
        sSQL += "UNION ALL " & vbCrLf
        sSQL += "SELECT 'A1' AS SORT,'HUTANG DAGANG AWAL' AS NSORT,'" & sCABANG & "' AS CABANG,'" & sNCABANG & "' AS NCABANG,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI," & vbCrLf
        ' Opening payables and receivables have no item detail. TOTAL is the header SALDO, and
        ' KLP, KODE and NAMA are blank, so the later account lookups rely on RELASI only.
        sSQL += "'0' AS TRACKING,'' AS KLP,'' AS KODE,'' AS NAMA,A.SALDO AS TOTAL,0 AS HDISC,0 AS HONGKOS,0 AS HPPN,0 AS HLAIN2,'' AS RECNUM,'' AS VOUCHER,A.TGL AS TGL_VOUCHER,'' AS TIPE_BAYAR,0 AS BAYAR,0 AS DISC_BAYAR,0 AS HPP FROM THUTANGDAGANGAWAL A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE " & vbCrLf
        sSQL += "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
        sSQL += "UNION ALL " & vbCrLf
        sSQL += "SELECT 'A2' AS SORT,'PIUTANG DAGANG AWAL' AS NSORT,'" & sCABANG & "' AS CABANG,'" & sNCABANG & "' AS NCABANG,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI," & vbCrLf
        sSQL += "'0' AS TRACKING,'' AS KLP,'' AS KODE,'' AS NAMA,A.SALDO AS TOTAL,0 AS HDISC,0 AS HONGKOS,0 AS HPPN,0 AS HLAIN2,'' AS RECNUM,'' AS VOUCHER,A.TGL AS TGL_VOUCHER,'' AS TIPE_BAYAR,0 AS BAYAR,0 AS DISC_BAYAR,0 AS HPP FROM TPIUTANGDAGANGAWAL A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE " & vbCrLf
        sSQL += "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
        sSQL += "UNION ALL " & vbCrLf
        sSQL += "SELECT '1' AS SORT,'PEMBELIAN' AS NSORT,'" & sCABANG & "' AS CABANG,'" & sNCABANG & "' AS NCABANG,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI," & vbCrLf
        ' Purchase lines keep their per-line discount, shipping, tax and other charges. IFNULL
        ' turns missing values into 0 so the later sum does not meet a DBNull.
        sSQL += "B.TRACKING,B.KLP,B.KODE,B.NAMA,B.TOTAL,IFNULL(B.HDISC,0) AS HDISC,IFNULL(B.HONGKOS,0) AS HONGKOS,IFNULL(B.HPPN,0) AS HPPN,IFNULL(B.HLAIN2,0) AS HLAIN2,B.RECNUM,'' AS VOUCHER,A.TGL AS TGL_VOUCHER,'' AS TIPE_BAYAR,0 AS BAYAR,0 AS DISC_BAYAR,0 AS HPP FROM TBELIA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
        sSQL += "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
        sSQL += "UNION ALL " & vbCrLf
        sSQL += "SELECT '2' AS SORT,'RETUR PEMBELIAN' AS NSORT,'" & sCABANG & "' AS CABANG,'" & sNCABANG & "' AS NCABANG,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI," & vbCrLf
        ' Purchase-return lines force HDISC and HONGKOS to 0, so only TOTAL, HPPN and HLAIN2
        ' contribute to the posted amount.
        sSQL += "B.TRACKING,B.KLP,B.KODE,B.NAMA,B.TOTAL,0 AS HDISC,0 AS HONGKOS,IFNULL(B.HPPN,0) AS HPPN,IFNULL(B.HLAIN2,0) AS HLAIN2,B.RECNUM,'' AS VOUCHER,A.TGL AS TGL_VOUCHER,'' AS TIPE_BAYAR,0 AS BAYAR,0 AS DISC_BAYAR,0 AS HPP FROM TRETURBELIA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
        sSQL += "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
        sSQL += "UNION ALL " & vbCrLf
        sSQL += "SELECT '3' AS SORT,'PENJUALAN' AS NSORT,'" & sCABANG & "' AS CABANG,'" & sNCABANG & "' AS NCABANG,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI," & vbCrLf
        ' HPP is chosen from the line's TRACKING value. For '1' it is the sum of HPP_SN over the
        ' matching TJUALC rows. For '2' it is the line's own HPP, and for '3' it is HARGA. Any
        ' other value gives 0. For example, a tracking-'1' line with three TJUALC rows at 100, 120
        ' and 130 gets an HPP of 350.
        sSQL += "B.TRACKING,B.KLP,B.KODE,B.NAMA,B.TOTAL,IFNULL(B.HDISC,0) AS HDISC,IFNULL(B.HONGKOS,0) AS HONGKOS,IFNULL(B.HPPN,0) AS HPPN,IFNULL(B.HLAIN2,0) AS HLAIN2,B.RECNUM,'' AS VOUCHER,A.TGL AS TGL_VOUCHER,'' AS TIPE_BAYAR,0 AS BAYAR,0 AS DISC_BAYAR,CASE WHEN B.TRACKING='1' THEN IFNULL(SUM(C.HPP_SN),0) WHEN B.TRACKING='2' THEN IFNULL(B.HPP,0) WHEN B.TRACKING='3' THEN B.HARGA ELSE 0 END AS HPP " & vbCrLf
        ' The LEFT JOIN keeps sales lines that have no TJUALC rows. For those lines SUM yields
        ' NULL, which IFNULL above turns into 0.
        sSQL += "FROM TJUALA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR LEFT JOIN TJUALC C ON B.RECNUM=C.RECNUM_BARANG " & vbCrLf
        sSQL += "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
        ' The grouping is needed because of the SUM over TJUALC. It includes B.RECNUM, so each
        ' sales detail line still comes out as exactly one row, however many TJUALC rows join to
        ' it.
        sSQL += "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.PELANGGAN,B.TRACKING,B.KLP,B.KODE,B.NAMA,B.TOTAL,B.HDISC,B.HONGKOS,B.HPPN,B.HLAIN2,B.RECNUM " & vbCrLf
        sSQL += "UNION ALL " & vbCrLf
        sSQL += "SELECT '4' AS SORT,'RETUR PENJUALAN' AS NSORT,'" & sCABANG & "' AS CABANG,'" & sNCABANG & "' AS NCABANG,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI," & vbCrLf
        sSQL += "B.TRACKING,B.KLP,B.KODE,B.NAMA,B.TOTAL,0 AS HDISC,0 AS HONGKOS,IFNULL(B.HPPN,0) AS HPPN,IFNULL(B.HLAIN2,0) AS HLAIN2,B.RECNUM,'' AS VOUCHER,A.TGL AS TGL_VOUCHER,'' AS TIPE_BAYAR,0 AS BAYAR,0 AS DISC_BAYAR,0 AS HPP FROM TRETURJUALA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
        sSQL += "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
        sSQL += "UNION ALL " & vbCrLf
        sSQL += "SELECT '5' AS SORT,'PEMBAYARAN' AS NSORT,'" & sCABANG & "' AS CABANG,'" & sNCABANG & "' AS NCABANG,B.NO_FAKTUR AS BUKTI,'' AS REF,A.TGL,B.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI," & vbCrLf
        ' Payment rows come one per TPEMBAYARANB detail line. BUKTI is the settled invoice
        ' (B.NO_FAKTUR), and the amount lives in BAYAR and DISC_BAYAR while TOTAL is 0. TIPE_BAYAR
        ' drives the cash-account lookup later.
        sSQL += "0 AS TRACKING,'' AS KLP,'' AS KODE,'' AS NAMA,0 AS TOTAL,0 AS HDISC,0 AS HONGKOS,0 AS HPPN,0 AS HLAIN2,B.RECNUM,A.VOUCHER,A.TGL AS TGL_VOUCHER,B.TIPE_BAYAR,IFNULL(B.BAYAR,0) AS BAYAR,IFNULL(B.DISC,0) AS DISC_BAYAR,0 AS HPP FROM TPEMBAYARANA A INNER JOIN TPEMBAYARANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MSUPPLIER ON B.SUPP=MSUPPLIER.KODE " & vbCrLf
        sSQL += "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
        sSQL += "UNION ALL " & vbCrLf
        sSQL += "SELECT '6' AS SORT,'PENERIMAAN' AS NSORT,'" & sCABANG & "' AS CABANG,'" & sNCABANG & "' AS NCABANG,B.NO_FAKTUR AS BUKTI,'' AS REF,A.TGL,B.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI," & vbCrLf
        ' Receipts mirror payments but join customers instead of suppliers. They carry the voucher
        ' number and payment type in the same columns.
        sSQL += "0 AS TRACKING,'' AS KLP,'' AS KODE,'' AS NAMA,0 AS TOTAL,0 AS HDISC,0 AS HONGKOS,0 AS HPPN,0 AS HLAIN2,B.RECNUM,A.VOUCHER,A.TGL AS TGL_VOUCHER,B.TIPE_BAYAR,IFNULL(B.BAYAR,0) AS BAYAR,IFNULL(B.DISC,0) AS DISC_BAYAR,0 AS HPP FROM TPENERIMAANA A INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MPELANGGAN ON B.PELANGGAN=MPELANGGAN.KODE " & vbCrLf
        sSQL += "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
        ' SORT is compared as text, so in the usual character order the numeric codes '1' to '6'
        ' sort before 'A0' to 'A2'. Within a code, rows are ordered by document and item name.
        ' This ordering only affects the insertion order and the progress display.
        sSQL += ") T1 ORDER BY T1.SORT,T1.BUKTI,T1.NAMA"

        Dim DS As New DataSet
        ' All result rows land in the table named POST of the returned DataSet. Every later read
        ' goes through DS.Tables("POST").
        DS = Database.GetDataSet_MULTI(sConString, "POST", sSQL)
        ' With no rows in the range, nothing more happens. The DELETE above has already run, so
        ' the range ends up with no entries for the branch.
        If DS.Tables("POST").Rows.Count > 0 Then
            txtCabang.Text = ""
            txtCabang.Update()

            txtTransaksi.Text = ""
            txtTransaksi.Update()

            PB.Properties.Minimum = 0
            ' The bar's range 0 to Count−1 matches the row index X. For 10 rows, the range is 0 to
            ' 9.
            PB.Properties.Maximum = DS.Tables("POST").Rows.Count - 1
            PB.Properties.Step = 1
            PB.Position = 0

            'DI BAWAH INI UNTUK POSTING
            Dim pCABANG As String = ""
            ' These working variables are declared once, outside the loop, so each keeps the
            ' previous row's value until it is reassigned. For example, if reading a row fails
            ' before pBUKTI is set, the Catch message shows the previous row's document number.
            Dim pNCABANG As String = ""
            Dim pID_TRANSAKSI As String = ""
            Dim pNTRANSAKSI As String = ""
            Dim pBUKTI As String = ""
            Dim pREF As String = ""
            Dim pTGL As Date = Now
            Dim pRELASI As String = ""
            Dim pNRELASI As String = ""
            Dim pTRACKING As String = ""
            Dim pKLP As String = ""
            Dim pKODE As String = ""
            Dim pNAMA As String = ""
            Dim pTOTAL As Double = 0
            Dim pHDISC As Double = 0
            Dim pHONGKOS As Double = 0
            Dim pHPPN As Double = 0
            Dim pHLAIN2 As Double = 0
            Dim pRECNUM As String = ""
            Dim pVOUCHER As String = ""
            Dim pTGL_VOUCHER As Date = Now
            Dim pBAYAR As Double = 0
            Dim pDISC_BAYAR As Double = 0
            Dim pPERKIRAAN As String = ""
            Dim pNPERKIRAAN As String = ""
            Dim pKET As String = ""
            Dim pKET_DC As String = ""
            Dim pTIPE_BAYAR As String = ""
            Dim pDEBET As Double = 0
            Dim pKREDIT As Double = 0
            Dim pHPP As Double = 0

            ' Each row is processed inside its own Try, so a failure on one row is logged and the
            ' loop continues with the next row.
            For X As Integer = 0 To DS.Tables("POST").Rows.Count - 1
                Try
                    txtCabang.Text = sNCABANG & " - " & DS.Tables("POST").Rows(X).Item("NSORT").ToString
                    txtCabang.Update()
                    txtCabang.Refresh()

                    ' The branch code and name come back from the query as plain text, with the
                    ' quote-doubling of the literal already resolved. They are escaped again here
                    ' because they are pasted into new SQL below.
                    pCABANG = Replace(DS.Tables("POST").Rows(X).Item("CABANG").ToString, "'", "''")
                    pNCABANG = Replace(DS.Tables("POST").Rows(X).Item("NCABANG").ToString, "'", "''")
                    ' The SORT code is kept unescaped. It is always one of the fixed literals from
                    ' the query and picks the branch of the Select Case.
                    pID_TRANSAKSI = DS.Tables("POST").Rows(X).Item("SORT").ToString
                    pNTRANSAKSI = DS.Tables("POST").Rows(X).Item("NSORT").ToString
                    pBUKTI = Replace(DS.Tables("POST").Rows(X).Item("BUKTI").ToString, "'", "''")
                    pREF = Replace(DS.Tables("POST").Rows(X).Item("REF").ToString, "'", "''")
                    ' Formatting to a date-only string and converting it back into the Date
                    ' variable leaves pTGL without a time of day, and this date is what every
                    ' inserted entry carries.
                    pTGL = CDate(DS.Tables("POST").Rows(X).Item("TGL")).ToString("yyyy/MM/dd")
                    pRELASI = Replace(DS.Tables("POST").Rows(X).Item("RELASI").ToString, "'", "''")
                    pNRELASI = Replace(DS.Tables("POST").Rows(X).Item("NRELASI").ToString, "'", "''")
                    pTRACKING = DS.Tables("POST").Rows(X).Item("TRACKING").ToString
                    pKLP = Replace(DS.Tables("POST").Rows(X).Item("KLP").ToString, "'", "''")
                    pKODE = DS.Tables("POST").Rows(X).Item("KODE").ToString
                    pNAMA = DS.Tables("POST").Rows(X).Item("NAMA").ToString
                    ' These assignments convert the column's object value to Double. A DBNull here
                    ' raises an exception, which sends the whole row to the Catch with no entries
                    ' written for it.
                    pTOTAL = DS.Tables("POST").Rows(X).Item("TOTAL")
                    pHDISC = DS.Tables("POST").Rows(X).Item("HDISC")
                    pHONGKOS = DS.Tables("POST").Rows(X).Item("HONGKOS")
                    pHPPN = DS.Tables("POST").Rows(X).Item("HPPN")
                    pHLAIN2 = DS.Tables("POST").Rows(X).Item("HLAIN2")
                    pRECNUM = DS.Tables("POST").Rows(X).Item("RECNUM").ToString
                    pVOUCHER = Replace(DS.Tables("POST").Rows(X).Item("VOUCHER").ToString, "'", "''")
                    ' TGL_VOUCHER is read for every row, but only payment and receipt rows have a
                    ' real voucher. For the other rows the query copies A.TGL into it.
                    pTGL_VOUCHER = CDate(DS.Tables("POST").Rows(X).Item("TGL_VOUCHER")).ToString("yyyy/MM/dd")
                    pBAYAR = DS.Tables("POST").Rows(X).Item("BAYAR")
                    pDISC_BAYAR = DS.Tables("POST").Rows(X).Item("DISC_BAYAR")
                    pTIPE_BAYAR = Replace(DS.Tables("POST").Rows(X).Item("TIPE_BAYAR").ToString, "'", "''")
                    pHPP = DS.Tables("POST").Rows(X).Item("HPP")

                    ' Every case follows the same pattern. It resolves an account code from a
                    ' master table, fetches that account's KET text and SALDO_NORMAL from
                    ' MPERKIRAAN, and inserts one entry. Cases 1, 2, 4, 5 and 6 insert a pair with
                    ' equal amounts on opposite sides. Case 3 inserts two such pairs, and the
                    ' opening cases insert a single entry.
                    Select Case pID_TRANSAKSI
                        Case "A0" 'PERSEDIAAN AWAL
                            ' For opening inventory, the account is the item group's AC_PERSEDIAAN
                            ' for this branch and the row's KLP. The group's row TOTAL goes to the
                            ' debit side.
                            pPERKIRAAN = Replace(GetFieldValue("MKLPBARANG", "CABANG='" & pCABANG & "' AND KODE='" & pKLP & "'", "AC_PERSEDIAAN", "").ToString, "'", "''")
                            pNPERKIRAAN = Replace(GetFieldValue("MPERKIRAAN", "KODE='" & pPERKIRAAN & "'", "KET", "").ToString, "'", "''")
                            pKET = pNRELASI
                            ' DC records the account's normal balance, not the side the amount is
                            ' posted on: "D" when SALDO_NORMAL is "0", otherwise "C". An account
                            ' credited here can therefore still be stored with DC "D".
                            pKET_DC = IIf(GetFieldValue("MPERKIRAAN", "KODE='" & pPERKIRAAN & "'", "SALDO_NORMAL", "").ToString = "0", "D", "C")
                            pDEBET = pTOTAL
                            pKREDIT = 0

                            ' The inserted row takes the branch, transaction code and label, the
                            ' relation, the date, the document and ref, the account and its
                            ' description, KET, and then the DC flag and amounts. SUB_PERKIRAAN
                            ' and KET2 are always written as empty strings.
                            sSQL = "INSERT INTO TNERACATRADING(CABANG,NCABANG,ID_TRANSAKSI,NTRANSAKSI,RELASI,NRELASI,TGL,NOBUK,REF,PERKIRAAN,NPERKIRAAN,KET,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT) VALUES (" & vbCrLf
                            sSQL += "'" & pCABANG & "','" & pNCABANG & "','" & pID_TRANSAKSI & "','" & pNTRANSAKSI & "','" & pRELASI & "','" & pNRELASI & "'," & vbCrLf
                            sSQL += "'" & pTGL.ToString("yyyy/MM/dd") & "','" & pBUKTI & "','" & pREF & "','" & pPERKIRAAN & "','" & pNPERKIRAAN & "','" & pKET & "'," & vbCrLf
                            ' The amounts are formatted with the invariant culture, so 1234.5 is
                            ' written as 1234.5. Under a culture that uses a decimal comma it
                            ' would otherwise become 1234,5.
                            sSQL += "'','','" & pKET_DC & "','" & pDEBET.ToString(CultureInfo.InvariantCulture) & "','" & pKREDIT.ToString(CultureInfo.InvariantCulture) & "')" & vbCrLf
                            ExecuteSQL(sSQL)
                        Case "A1" 'HUTANG DAGANG AWAL
                            ' Opening payables credit the supplier's AC_HUTANG account for this
                            ' branch with the opening balance.
                            pPERKIRAAN = Replace(GetFieldValue("MSUPPLIER", "CABANG='" & pCABANG & "' AND KODE='" & pRELASI & "'", "AC_HUTANG", "").ToString, "'", "''")
                            pNPERKIRAAN = Replace(GetFieldValue("MPERKIRAAN", "KODE='" & pPERKIRAAN & "'", "KET", "").ToString, "'", "''")
                            pKET = pNRELASI
                            pKET_DC = IIf(GetFieldValue("MPERKIRAAN", "KODE='" & pPERKIRAAN & "'", "SALDO_NORMAL", "").ToString = "0", "D", "C")
                            pDEBET = 0
                            pKREDIT = pTOTAL

                            sSQL = "INSERT INTO TNERACATRADING(CABANG,NCABANG,ID_TRANSAKSI,NTRANSAKSI,RELASI,NRELASI,TGL,NOBUK,REF,PERKIRAAN,NPERKIRAAN,KET,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT) VALUES (" & vbCrLf
                            sSQL += "'" & pCABANG & "','" & pNCABANG & "','" & pID_TRANSAKSI & "','" & pNTRANSAKSI & "','" & pRELASI & "','" & pNRELASI & "'," & vbCrLf
                            sSQL += "'" & pTGL.ToString("yyyy/MM/dd") & "','" & pBUKTI & "','" & pREF & "','" & pPERKIRAAN & "','" & pNPERKIRAAN & "','" & pKET & "'," & vbCrLf
                            sSQL += "'','','" & pKET_DC & "','" & pDEBET.ToString(CultureInfo.InvariantCulture) & "','" & pKREDIT.ToString(CultureInfo.InvariantCulture) & "')" & vbCrLf
                            ExecuteSQL(sSQL)
                        Case "A2" 'PIUTANG DAGANG AWAL
                            ' Opening receivables debit the customer's AC_PIUTANG account for this
                            ' branch with the opening balance.
                            pPERKIRAAN = Replace(GetFieldValue("MPELANGGAN", "CABANG='" & pCABANG & "' AND KODE='" & pRELASI & "'", "AC_PIUTANG", "").ToString, "'", "''")
                            pNPERKIRAAN = Replace(GetFieldValue("MPERKIRAAN", "KODE='" & pPERKIRAAN & "'", "KET", "").ToString, "'", "''")
                            pKET = pNRELASI
                            pKET_DC = IIf(GetFieldValue("MPERKIRAAN", "KODE='" & pPERKIRAAN & "'", "SALDO_NORMAL", "").ToString = "0", "D", "C")
                            pDEBET = pTOTAL
                            pKREDIT = 0

                            sSQL = "INSERT INTO TNERACATRADING(CABANG,NCABANG,ID_TRANSAKSI,NTRANSAKSI,RELASI,NRELASI,TGL,NOBUK,REF,PERKIRAAN,NPERKIRAAN,KET,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT) VALUES (" & vbCrLf
                            sSQL += "'" & pCABANG & "','" & pNCABANG & "','" & pID_TRANSAKSI & "','" & pNTRANSAKSI & "','" & pRELASI & "','" & pNRELASI & "'," & vbCrLf
                            sSQL += "'" & pTGL.ToString("yyyy/MM/dd") & "','" & pBUKTI & "','" & pREF & "','" & pPERKIRAAN & "','" & pNPERKIRAAN & "','" & pKET & "'," & vbCrLf
                            sSQL += "'','','" & pKET_DC & "','" & pDEBET.ToString(CultureInfo.InvariantCulture) & "','" & pKREDIT.ToString(CultureInfo.InvariantCulture) & "')" & vbCrLf
                            ExecuteSQL(sSQL)
                        Case "1" 'PEMBELIAN
                            ' A purchase line first debits the item group's AC_PERSEDIAAN account.
                            pPERKIRAAN = Replace(GetFieldValue("MKLPBARANG", "CABANG='" & pCABANG & "' AND KODE='" & pKLP & "'", "AC_PERSEDIAAN", "").ToString, "'", "''")
                            pNPERKIRAAN = Replace(GetFieldValue("MPERKIRAAN", "KODE='" & pPERKIRAAN & "'", "KET", "").ToString, "'", "''")
                            pKET = pNRELASI
                            pKET_DC = IIf(GetFieldValue("MPERKIRAAN", "KODE='" & pPERKIRAAN & "'", "SALDO_NORMAL", "").ToString = "0", "D", "C")
                            ' The gross line amount is TOTAL plus shipping, tax and other charges,
                            ' less the discount. For example, 1000 + 50 + 110 + 0 − 20 = 1140. The
                            ' same sum is reused for the credit side, so the pair balances.
                            pDEBET = pTOTAL + pHONGKOS + pHPPN + pHLAIN2 - pHDISC
                            pKREDIT = 0

                            sSQL = "INSERT INTO TNERACATRADING(CABANG,NCABANG,ID_TRANSAKSI,NTRANSAKSI,RELASI,NRELASI,TGL,NOBUK,REF,PERKIRAAN,NPERKIRAAN,KET,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT) VALUES (" & vbCrLf
                            sSQL += "'" & pCABANG & "','" & pNCABANG & "','" & pID_TRANSAKSI & "','" & pNTRANSAKSI & "','" & pRELASI & "','" & pNRELASI & "'," & vbCrLf
                            sSQL += "'" & pTGL.ToString("yyyy/MM/dd") & "','" & pBUKTI & "','" & pREF & "','" & pPERKIRAAN & "','" & pNPERKIRAAN & "','" & pKET & "'," & vbCrLf
                            sSQL += "'','','" & pKET_DC & "','" & pDEBET.ToString(CultureInfo.InvariantCulture) & "','" & pKREDIT.ToString(CultureInfo.InvariantCulture) & "')" & vbCrLf
                            ExecuteSQL(sSQL)

                            ' The purchase then credits the supplier's AC_HUTANG account with the
                            ' same 1140.
                            pPERKIRAAN = Replace(GetFieldValue("MSUPPLIER", "CABANG='" & pCABANG & "' AND KODE='" & pRELASI & "'", "AC_HUTANG", "").ToString, "'", "''")
                            pNPERKIRAAN = Replace(GetFieldValue("MPERKIRAAN", "KODE='" & pPERKIRAAN & "'", "KET", "").ToString, "'", "''")
                            pKET = pNRELASI
                            pKET_DC = IIf(GetFieldValue("MPERKIRAAN", "KODE='" & pPERKIRAAN & "'", "SALDO_NORMAL", "").ToString = "0", "D", "C")
                            pDEBET = 0
                            pKREDIT = pTOTAL + pHONGKOS + pHPPN + pHLAIN2 - pHDISC

                            sSQL = "INSERT INTO TNERACATRADING(CABANG,NCABANG,ID_TRANSAKSI,NTRANSAKSI,RELASI,NRELASI,TGL,NOBUK,REF,PERKIRAAN,NPERKIRAAN,KET,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT) VALUES (" & vbCrLf
                            sSQL += "'" & pCABANG & "','" & pNCABANG & "','" & pID_TRANSAKSI & "','" & pNTRANSAKSI & "','" & pRELASI & "','" & pNRELASI & "'," & vbCrLf
                            sSQL += "'" & pTGL.ToString("yyyy/MM/dd") & "','" & pBUKTI & "','" & pREF & "','" & pPERKIRAAN & "','" & pNPERKIRAAN & "','" & pKET & "'," & vbCrLf
                            sSQL += "'','','" & pKET_DC & "','" & pDEBET.ToString(CultureInfo.InvariantCulture) & "','" & pKREDIT.ToString(CultureInfo.InvariantCulture) & "')" & vbCrLf
                            ExecuteSQL(sSQL)
                        Case "2" 'RETUR PEMBELIAN
                            ' A purchase return reverses a purchase. It debits the supplier's
                            ' AC_HUTANG account. Because the query zeroes HDISC and HONGKOS for
                            ' returns, the amount here reduces to TOTAL + HPPN + HLAIN2.
                            pPERKIRAAN = Replace(GetFieldValue("MSUPPLIER", "CABANG='" & pCABANG & "' AND KODE='" & pRELASI & "'", "AC_HUTANG", "").ToString, "'", "''")
                            pNPERKIRAAN = Replace(GetFieldValue("MPERKIRAAN", "KODE='" & pPERKIRAAN & "'", "KET", "").ToString, "'", "''")
                            pKET = pNRELASI
                            pKET_DC = IIf(GetFieldValue("MPERKIRAAN", "KODE='" & pPERKIRAAN & "'", "SALDO_NORMAL", "").ToString = "0", "D", "C")
                            pDEBET = pTOTAL + pHONGKOS + pHPPN + pHLAIN2 - pHDISC
                            pKREDIT = 0

                            sSQL = "INSERT INTO TNERACATRADING(CABANG,NCABANG,ID_TRANSAKSI,NTRANSAKSI,RELASI,NRELASI,TGL,NOBUK,REF,PERKIRAAN,NPERKIRAAN,KET,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT) VALUES (" & vbCrLf
                            sSQL += "'" & pCABANG & "','" & pNCABANG & "','" & pID_TRANSAKSI & "','" & pNTRANSAKSI & "','" & pRELASI & "','" & pNRELASI & "'," & vbCrLf
                            sSQL += "'" & pTGL.ToString("yyyy/MM/dd") & "','" & pBUKTI & "','" & pREF & "','" & pPERKIRAAN & "','" & pNPERKIRAAN & "','" & pKET & "'," & vbCrLf
                            sSQL += "'','','" & pKET_DC & "','" & pDEBET.ToString(CultureInfo.InvariantCulture) & "','" & pKREDIT.ToString(CultureInfo.InvariantCulture) & "')" & vbCrLf
                            ExecuteSQL(sSQL)

                            ' The return then credits the item group's AC_PERSEDIAAN account with
                            ' the same amount.
                            pPERKIRAAN = Replace(GetFieldValue("MKLPBARANG", "CABANG='" & pCABANG & "' AND KODE='" & pKLP & "'", "AC_PERSEDIAAN", "").ToString, "'", "''")
                            pNPERKIRAAN = Replace(GetFieldValue("MPERKIRAAN", "KODE='" & pPERKIRAAN & "'", "KET", "").ToString, "'", "''")
                            pKET = pNRELASI
                            pKET_DC = IIf(GetFieldValue("MPERKIRAAN", "KODE='" & pPERKIRAAN & "'", "SALDO_NORMAL", "").ToString = "0", "D", "C")
                            pDEBET = 0
                            pKREDIT = pTOTAL + pHONGKOS + pHPPN + pHLAIN2 - pHDISC

                            sSQL = "INSERT INTO TNERACATRADING(CABANG,NCABANG,ID_TRANSAKSI,NTRANSAKSI,RELASI,NRELASI,TGL,NOBUK,REF,PERKIRAAN,NPERKIRAAN,KET,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT) VALUES (" & vbCrLf
                            sSQL += "'" & pCABANG & "','" & pNCABANG & "','" & pID_TRANSAKSI & "','" & pNTRANSAKSI & "','" & pRELASI & "','" & pNRELASI & "'," & vbCrLf
                            sSQL += "'" & pTGL.ToString("yyyy/MM/dd") & "','" & pBUKTI & "','" & pREF & "','" & pPERKIRAAN & "','" & pNPERKIRAAN & "','" & pKET & "'," & vbCrLf
                            sSQL += "'','','" & pKET_DC & "','" & pDEBET.ToString(CultureInfo.InvariantCulture) & "','" & pKREDIT.ToString(CultureInfo.InvariantCulture) & "')" & vbCrLf
                            ExecuteSQL(sSQL)
                        Case "3" 'PENJUALAN
                            ' A sale line posts two pairs. The first pair debits the customer's
                            ' AC_PIUTANG account with the gross line amount, using the same sum as
                            ' purchases.
                            pPERKIRAAN = Replace(GetFieldValue("MPELANGGAN", "CABANG='" & pCABANG & "' AND KODE='" & pRELASI & "'", "AC_PIUTANG", "").ToString, "'", "''")
                            pNPERKIRAAN = Replace(GetFieldValue("MPERKIRAAN", "KODE='" & pPERKIRAAN & "'", "KET", "").ToString, "'", "''")
                            pKET = pNRELASI
                            pKET_DC = IIf(GetFieldValue("MPERKIRAAN", "KODE='" & pPERKIRAAN & "'", "SALDO_NORMAL", "").ToString = "0", "D", "C")
                            pDEBET = pTOTAL + pHONGKOS + pHPPN + pHLAIN2 - pHDISC
                            pKREDIT = 0

                            sSQL = "INSERT INTO TNERACATRADING(CABANG,NCABANG,ID_TRANSAKSI,NTRANSAKSI,RELASI,NRELASI,TGL,NOBUK,REF,PERKIRAAN,NPERKIRAAN,KET,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT) VALUES (" & vbCrLf
                            sSQL += "'" & pCABANG & "','" & pNCABANG & "','" & pID_TRANSAKSI & "','" & pNTRANSAKSI & "','" & pRELASI & "','" & pNRELASI & "'," & vbCrLf
                            sSQL += "'" & pTGL.ToString("yyyy/MM/dd") & "','" & pBUKTI & "','" & pREF & "','" & pPERKIRAAN & "','" & pNPERKIRAAN & "','" & pKET & "'," & vbCrLf
                            sSQL += "'','','" & pKET_DC & "','" & pDEBET.ToString(CultureInfo.InvariantCulture) & "','" & pKREDIT.ToString(CultureInfo.InvariantCulture) & "')" & vbCrLf
                            ExecuteSQL(sSQL)

                            ' That gross amount is credited to the item group's AC_PENJUALAN
                            ' account, which balances the first pair.
                            pPERKIRAAN = Replace(GetFieldValue("MKLPBARANG", "CABANG='" & pCABANG & "' AND KODE='" & pKLP & "'", "AC_PENJUALAN", "").ToString, "'", "''")
                            pNPERKIRAAN = Replace(GetFieldValue("MPERKIRAAN", "KODE='" & pPERKIRAAN & "'", "KET", "").ToString, "'", "''")
                            pKET = pNRELASI
                            pKET_DC = IIf(GetFieldValue("MPERKIRAAN", "KODE='" & pPERKIRAAN & "'", "SALDO_NORMAL", "").ToString = "0", "D", "C")
                            pDEBET = 0
                            pKREDIT = pTOTAL + pHONGKOS + pHPPN + pHLAIN2 - pHDISC

                            sSQL = "INSERT INTO TNERACATRADING(CABANG,NCABANG,ID_TRANSAKSI,NTRANSAKSI,RELASI,NRELASI,TGL,NOBUK,REF,PERKIRAAN,NPERKIRAAN,KET,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT) VALUES (" & vbCrLf
                            sSQL += "'" & pCABANG & "','" & pNCABANG & "','" & pID_TRANSAKSI & "','" & pNTRANSAKSI & "','" & pRELASI & "','" & pNRELASI & "'," & vbCrLf
                            sSQL += "'" & pTGL.ToString("yyyy/MM/dd") & "','" & pBUKTI & "','" & pREF & "','" & pPERKIRAAN & "','" & pNPERKIRAAN & "','" & pKET & "'," & vbCrLf
                            sSQL += "'','','" & pKET_DC & "','" & pDEBET.ToString(CultureInfo.InvariantCulture) & "','" & pKREDIT.ToString(CultureInfo.InvariantCulture) & "')" & vbCrLf
                            ExecuteSQL(sSQL)

                            ' The second pair moves cost. It debits the item group's AC_HPPJUAL
                            ' account with the HPP that the query chose from the line's TRACKING
                            ' value.
                            pPERKIRAAN = Replace(GetFieldValue("MKLPBARANG", "CABANG='" & pCABANG & "' AND KODE='" & pKLP & "'", "AC_HPPJUAL", "").ToString, "'", "''")
                            pNPERKIRAAN = Replace(GetFieldValue("MPERKIRAAN", "KODE='" & pPERKIRAAN & "'", "KET", "").ToString, "'", "''")
                            pKET = pNRELASI
                            pKET_DC = IIf(GetFieldValue("MPERKIRAAN", "KODE='" & pPERKIRAAN & "'", "SALDO_NORMAL", "").ToString = "0", "D", "C")
                            ' When HPP is 0, for example a tracking value outside '1' to '3', both
                            ' cost entries are still inserted, with zero amounts.
                            pDEBET = pHPP
                            pKREDIT = 0

                            sSQL = "INSERT INTO TNERACATRADING(CABANG,NCABANG,ID_TRANSAKSI,NTRANSAKSI,RELASI,NRELASI,TGL,NOBUK,REF,PERKIRAAN,NPERKIRAAN,KET,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT) VALUES (" & vbCrLf
                            sSQL += "'" & pCABANG & "','" & pNCABANG & "','" & pID_TRANSAKSI & "','" & pNTRANSAKSI & "','" & pRELASI & "','" & pNRELASI & "'," & vbCrLf
                            sSQL += "'" & pTGL.ToString("yyyy/MM/dd") & "','" & pBUKTI & "','" & pREF & "','" & pPERKIRAAN & "','" & pNPERKIRAAN & "','" & pKET & "'," & vbCrLf
                            sSQL += "'','','" & pKET_DC & "','" & pDEBET.ToString(CultureInfo.InvariantCulture) & "','" & pKREDIT.ToString(CultureInfo.InvariantCulture) & "')" & vbCrLf
                            ExecuteSQL(sSQL)

                            ' The cost pair is completed by crediting the item group's
                            ' AC_PERSEDIAAN account with the same HPP.
                            pPERKIRAAN = Replace(GetFieldValue("MKLPBARANG", "CABANG='" & pCABANG & "' AND KODE='" & pKLP & "'", "AC_PERSEDIAAN", "").ToString, "'", "''")
                            pNPERKIRAAN = Replace(GetFieldValue("MPERKIRAAN", "KODE='" & pPERKIRAAN & "'", "KET", "").ToString, "'", "''")
                            pKET = pNRELASI
                            pKET_DC = IIf(GetFieldValue("MPERKIRAAN", "KODE='" & pPERKIRAAN & "'", "SALDO_NORMAL", "").ToString = "0", "D", "C")
                            pDEBET = 0
                            pKREDIT = pHPP

                            sSQL = "INSERT INTO TNERACATRADING(CABANG,NCABANG,ID_TRANSAKSI,NTRANSAKSI,RELASI,NRELASI,TGL,NOBUK,REF,PERKIRAAN,NPERKIRAAN,KET,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT) VALUES (" & vbCrLf
                            sSQL += "'" & pCABANG & "','" & pNCABANG & "','" & pID_TRANSAKSI & "','" & pNTRANSAKSI & "','" & pRELASI & "','" & pNRELASI & "'," & vbCrLf
                            sSQL += "'" & pTGL.ToString("yyyy/MM/dd") & "','" & pBUKTI & "','" & pREF & "','" & pPERKIRAAN & "','" & pNPERKIRAAN & "','" & pKET & "'," & vbCrLf
                            sSQL += "'','','" & pKET_DC & "','" & pDEBET.ToString(CultureInfo.InvariantCulture) & "','" & pKREDIT.ToString(CultureInfo.InvariantCulture) & "')" & vbCrLf
                            ExecuteSQL(sSQL)
                        Case "4" 'RETUR PENJUALAN
                            ' A sales return debits the item group's AC_RETURJUAL account. No cost
                            ' entries are written for returns, and the query sets their HPP to 0.
                            pPERKIRAAN = Replace(GetFieldValue("MKLPBARANG", "CABANG='" & pCABANG & "' AND KODE='" & pKLP & "'", "AC_RETURJUAL", "").ToString, "'", "''")
                            pNPERKIRAAN = Replace(GetFieldValue("MPERKIRAAN", "KODE='" & pPERKIRAAN & "'", "KET", "").ToString, "'", "''")
                            pKET = pNRELASI
                            pKET_DC = IIf(GetFieldValue("MPERKIRAAN", "KODE='" & pPERKIRAAN & "'", "SALDO_NORMAL", "").ToString = "0", "D", "C")
                            pDEBET = pTOTAL + pHONGKOS + pHPPN + pHLAIN2 - pHDISC
                            pKREDIT = 0

                            sSQL = "INSERT INTO TNERACATRADING(CABANG,NCABANG,ID_TRANSAKSI,NTRANSAKSI,RELASI,NRELASI,TGL,NOBUK,REF,PERKIRAAN,NPERKIRAAN,KET,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT) VALUES (" & vbCrLf
                            sSQL += "'" & pCABANG & "','" & pNCABANG & "','" & pID_TRANSAKSI & "','" & pNTRANSAKSI & "','" & pRELASI & "','" & pNRELASI & "'," & vbCrLf
                            sSQL += "'" & pTGL.ToString("yyyy/MM/dd") & "','" & pBUKTI & "','" & pREF & "','" & pPERKIRAAN & "','" & pNPERKIRAAN & "','" & pKET & "'," & vbCrLf
                            sSQL += "'','','" & pKET_DC & "','" & pDEBET.ToString(CultureInfo.InvariantCulture) & "','" & pKREDIT.ToString(CultureInfo.InvariantCulture) & "')" & vbCrLf
                            ExecuteSQL(sSQL)

                            ' The return then credits the customer's AC_PIUTANG account. The query
                            ' zeroes HDISC and HONGKOS for returns, so the amount is TOTAL + HPPN
                            ' + HLAIN2.
                            pPERKIRAAN = Replace(GetFieldValue("MPELANGGAN", "CABANG='" & pCABANG & "' AND KODE='" & pRELASI & "'", "AC_PIUTANG", "").ToString, "'", "''")
                            pNPERKIRAAN = Replace(GetFieldValue("MPERKIRAAN", "KODE='" & pPERKIRAAN & "'", "KET", "").ToString, "'", "''")
                            pKET = pNRELASI
                            pKET_DC = IIf(GetFieldValue("MPERKIRAAN", "KODE='" & pPERKIRAAN & "'", "SALDO_NORMAL", "").ToString = "0", "D", "C")
                            pDEBET = 0
                            pKREDIT = pTOTAL + pHONGKOS + pHPPN + pHLAIN2 - pHDISC

                            sSQL = "INSERT INTO TNERACATRADING(CABANG,NCABANG,ID_TRANSAKSI,NTRANSAKSI,RELASI,NRELASI,TGL,NOBUK,REF,PERKIRAAN,NPERKIRAAN,KET,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT) VALUES (" & vbCrLf
                            sSQL += "'" & pCABANG & "','" & pNCABANG & "','" & pID_TRANSAKSI & "','" & pNTRANSAKSI & "','" & pRELASI & "','" & pNRELASI & "'," & vbCrLf
                            sSQL += "'" & pTGL.ToString("yyyy/MM/dd") & "','" & pBUKTI & "','" & pREF & "','" & pPERKIRAAN & "','" & pNPERKIRAAN & "','" & pKET & "'," & vbCrLf
                            sSQL += "'','','" & pKET_DC & "','" & pDEBET.ToString(CultureInfo.InvariantCulture) & "','" & pKREDIT.ToString(CultureInfo.InvariantCulture) & "')" & vbCrLf
                            ExecuteSQL(sSQL)
                        Case "5" 'PEMBAYARAN
                            ' A payment debits the supplier's AC_HUTANG account, and KET carries
                            ' the voucher number instead of the supplier name.
                            pPERKIRAAN = Replace(GetFieldValue("MSUPPLIER", "CABANG='" & pCABANG & "' AND KODE='" & pRELASI & "'", "AC_HUTANG", "").ToString, "'", "''")
                            pNPERKIRAAN = Replace(GetFieldValue("MPERKIRAAN", "KODE='" & pPERKIRAAN & "'", "KET", "").ToString, "'", "''")
                            pKET = pVOUCHER
                            pKET_DC = IIf(GetFieldValue("MPERKIRAAN", "KODE='" & pPERKIRAAN & "'", "SALDO_NORMAL", "").ToString = "0", "D", "C")
                            ' The posted amount is the payment net of its discount. For example,
                            ' BAYAR 500 with DISC 25 posts 475 on both sides.
                            pDEBET = pBAYAR - pDISC_BAYAR
                            pKREDIT = 0

                            sSQL = "INSERT INTO TNERACATRADING(CABANG,NCABANG,ID_TRANSAKSI,NTRANSAKSI,RELASI,NRELASI,TGL,NOBUK,REF,PERKIRAAN,NPERKIRAAN,KET,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT) VALUES (" & vbCrLf
                            sSQL += "'" & pCABANG & "','" & pNCABANG & "','" & pID_TRANSAKSI & "','" & pNTRANSAKSI & "','" & pRELASI & "','" & pNRELASI & "'," & vbCrLf
                            sSQL += "'" & pTGL.ToString("yyyy/MM/dd") & "','" & pBUKTI & "','" & pREF & "','" & pPERKIRAAN & "','" & pNPERKIRAAN & "','" & pKET & "'," & vbCrLf
                            sSQL += "'','','" & pKET_DC & "','" & pDEBET.ToString(CultureInfo.InvariantCulture) & "','" & pKREDIT.ToString(CultureInfo.InvariantCulture) & "')" & vbCrLf
                            ExecuteSQL(sSQL)

                            ' A missing payment type is only logged. Processing continues, and the
                            ' cash entry below is still inserted. In this case the check runs
                            ' after the payable entry has already been written.
                            If pTIPE_BAYAR = "" Then
                                MemoEdit1.Text += "Error : Tipe Bayar tidak ditemukan di Voucher '" & pVOUCHER & "'" & vbCrLf
                                MemoEdit1.Select(MemoEdit1.Text.Length, MemoEdit1.Text.Length)
                                MemoEdit1.ScrollToCaret()
                                MemoEdit1.Update()
                            End If

                            ' The cash side is the payment type's AC_KAS account for this branch.
                            ' It is credited with the same net amount.
                            pPERKIRAAN = Replace(GetFieldValue("MTIPEBAYAR", "CABANG='" & pCABANG & "' AND KODE='" & pTIPE_BAYAR & "'", "AC_KAS", "").ToString, "'", "''")
                            pNPERKIRAAN = Replace(GetFieldValue("MPERKIRAAN", "KODE='" & pPERKIRAAN & "'", "KET", "").ToString, "'", "''")
                            pKET = pVOUCHER
                            pKET_DC = IIf(GetFieldValue("MPERKIRAAN", "KODE='" & pPERKIRAAN & "'", "SALDO_NORMAL", "").ToString = "0", "D", "C")
                            pDEBET = 0
                            pKREDIT = pBAYAR - pDISC_BAYAR

                            sSQL = "INSERT INTO TNERACATRADING(CABANG,NCABANG,ID_TRANSAKSI,NTRANSAKSI,RELASI,NRELASI,TGL,NOBUK,REF,PERKIRAAN,NPERKIRAAN,KET,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT) VALUES (" & vbCrLf
                            sSQL += "'" & pCABANG & "','" & pNCABANG & "','" & pID_TRANSAKSI & "','" & pNTRANSAKSI & "','" & pRELASI & "','" & pNRELASI & "'," & vbCrLf
                            sSQL += "'" & pTGL.ToString("yyyy/MM/dd") & "','" & pBUKTI & "','" & pREF & "','" & pPERKIRAAN & "','" & pNPERKIRAAN & "','" & pKET & "'," & vbCrLf
                            sSQL += "'','','" & pKET_DC & "','" & pDEBET.ToString(CultureInfo.InvariantCulture) & "','" & pKREDIT.ToString(CultureInfo.InvariantCulture) & "')" & vbCrLf
                            ExecuteSQL(sSQL)
                        Case "6" 'PENERIMAAN
                            ' Receipts run the same payment-type check, but before any entry of
                            ' the row is written. The message also adds a blank line.
                            If pTIPE_BAYAR = "" Then
                                MemoEdit1.Text += "Error : Tipe Bayar tidak ditemukan di Voucher '" & pVOUCHER & "'" & vbCrLf & vbCrLf
                                MemoEdit1.Select(MemoEdit1.Text.Length, MemoEdit1.Text.Length)
                                MemoEdit1.ScrollToCaret()
                                MemoEdit1.Update()
                            End If

                            ' A receipt debits the payment type's AC_KAS account with BAYAR less
                            ' the discount.
                            pPERKIRAAN = Replace(GetFieldValue("MTIPEBAYAR", "CABANG='" & pCABANG & "' AND KODE='" & pTIPE_BAYAR & "'", "AC_KAS", "").ToString, "'", "''")
                            pNPERKIRAAN = Replace(GetFieldValue("MPERKIRAAN", "KODE='" & pPERKIRAAN & "'", "KET", "").ToString, "'", "''")
                            pKET = pVOUCHER
                            pKET_DC = IIf(GetFieldValue("MPERKIRAAN", "KODE='" & pPERKIRAAN & "'", "SALDO_NORMAL", "").ToString = "0", "D", "C")
                            pDEBET = pBAYAR - pDISC_BAYAR
                            pKREDIT = 0

                            sSQL = "INSERT INTO TNERACATRADING(CABANG,NCABANG,ID_TRANSAKSI,NTRANSAKSI,RELASI,NRELASI,TGL,NOBUK,REF,PERKIRAAN,NPERKIRAAN,KET,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT) VALUES (" & vbCrLf
                            sSQL += "'" & pCABANG & "','" & pNCABANG & "','" & pID_TRANSAKSI & "','" & pNTRANSAKSI & "','" & pRELASI & "','" & pNRELASI & "'," & vbCrLf
                            sSQL += "'" & pTGL.ToString("yyyy/MM/dd") & "','" & pBUKTI & "','" & pREF & "','" & pPERKIRAAN & "','" & pNPERKIRAAN & "','" & pKET & "'," & vbCrLf
                            sSQL += "'','','" & pKET_DC & "','" & pDEBET.ToString(CultureInfo.InvariantCulture) & "','" & pKREDIT.ToString(CultureInfo.InvariantCulture) & "')" & vbCrLf
                            ExecuteSQL(sSQL)

                            ' The receipt is balanced by crediting the customer's AC_PIUTANG
                            ' account with that same net amount.
                            pPERKIRAAN = Replace(GetFieldValue("MPELANGGAN", "CABANG='" & pCABANG & "' AND KODE='" & pRELASI & "'", "AC_PIUTANG", "").ToString, "'", "''")
                            pNPERKIRAAN = Replace(GetFieldValue("MPERKIRAAN", "KODE='" & pPERKIRAAN & "'", "KET", "").ToString, "'", "''")
                            pKET = pVOUCHER
                            pKET_DC = IIf(GetFieldValue("MPERKIRAAN", "KODE='" & pPERKIRAAN & "'", "SALDO_NORMAL", "").ToString = "0", "D", "C")
                            pDEBET = 0
                            pKREDIT = pBAYAR - pDISC_BAYAR

                            sSQL = "INSERT INTO TNERACATRADING(CABANG,NCABANG,ID_TRANSAKSI,NTRANSAKSI,RELASI,NRELASI,TGL,NOBUK,REF,PERKIRAAN,NPERKIRAAN,KET,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT) VALUES (" & vbCrLf
                            sSQL += "'" & pCABANG & "','" & pNCABANG & "','" & pID_TRANSAKSI & "','" & pNTRANSAKSI & "','" & pRELASI & "','" & pNRELASI & "'," & vbCrLf
                            sSQL += "'" & pTGL.ToString("yyyy/MM/dd") & "','" & pBUKTI & "','" & pREF & "','" & pPERKIRAAN & "','" & pNPERKIRAAN & "','" & pKET & "'," & vbCrLf
                            sSQL += "'','','" & pKET_DC & "','" & pDEBET.ToString(CultureInfo.InvariantCulture) & "','" & pKREDIT.ToString(CultureInfo.InvariantCulture) & "')" & vbCrLf
                            ExecuteSQL(sSQL)
                    End Select

                    ' X starts at 0 and the shown total is Count−1. With 10 rows the display runs
                    ' from "[0 dari 9]" to "[9 dari 9]".
                    txtTransaksi.Text = "[" & X & " dari " & DS.Tables("POST").Rows.Count - 1 & "]. " & pBUKTI & " - " & pNAMA
                    txtTransaksi.Update()
                    txtTransaksi.Refresh()

                    ' The bar advances one step only after a row finishes without an exception. A
                    ' failing row skips both this step and the text update above.
                    PB.PerformStep()
                    PB.Update()
                Catch ex As Exception
                    ' The row's error is logged with the last known document number. Entries
                    ' already inserted for that row by earlier ExecuteSQL calls in the same case
                    ' are not removed here.
                    MemoEdit1.Text += "Error : [" & pBUKTI & "] " & ex.Message & vbCrLf & vbCrLf
                    MemoEdit1.Select(MemoEdit1.Text.Length, MemoEdit1.Text.Length)
                    MemoEdit1.ScrollToCaret()
                    MemoEdit1.Update()
                End Try
            Next
        End If
    End Sub
End Class
