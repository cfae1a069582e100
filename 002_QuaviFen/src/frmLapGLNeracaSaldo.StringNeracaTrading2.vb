' Builds the SQL text for the trading part of a trial-balance ledger: a single query that gathers
' every debit and credit line posted to one account from the purchase, sale, return, down-payment,
' cash, payment and note tables. The first part unions row-level postings and payment totals into
' a derived table and sums their amounts per description, date, invoice, reference, side and
' account. The second part appends voucher-level cash postings without grouping. The form's year
' and month combo boxes decide the payment cutoff, so they must hold valid values before the
' method is called.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting.Control
Imports System.Drawing.Printing
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraCharts
Partial Public Class frmLapGLNeracaSaldo
    Inherits DevExpress.XtraEditors.XtraForm
#Region "String Neraca Trading"
    ''' <summary>
    ''' Returns SQL only and executes nothing. sTGL is spliced verbatim into every WHERE clause as a
    ''' ready-made condition, so any column it names must exist in each branch's tables. PERKIRAAN
    ''' is the one account code every branch filters on. Each branch must select the same ten
    ''' columns in the same order, because UNION ALL matches them by position.
    ''' </summary>
    Private Function StringNeracaTrading2(ByVal sTGL As String, ByVal PERKIRAAN As String) As String
        ' Each block appends a complete SELECT or a UNION ALL separator followed by vbCrLf, so
        ' every branch sits on its own line of the finished text.
        Dim sSQL As String = ""
        ' Quotes are doubled so the account code stays inside the '...' literals, for example AB'C
        ' becomes AB''C. Backslashes are doubled for servers that treat a backslash as an escape
        ' inside string literals. sTGL gets no such treatment.
        PERKIRAAN = Replace(Replace(PERKIRAAN, "\", "\\"), "'", "''")
        ' The outer SELECT groups on everything except the amounts. Rows from several detail lines
        ' that share description, date, invoice, reference, side and account collapse into one.
        ' For example, three purchase detail rows of 100, 200 and 50 whose item groups all map to
        ' this inventory account become one row with DEBET 350. UNION ALL keeps identical rows, so
        ' they are summed here, not dropped.
        sSQL = sSQL + "SELECT X1.KET_BB,X1.TGL,X1.NO_FAKTUR,X1.REF,X1.DC,SUM(X1.DEBET) AS DEBET,SUM(X1.KREDIT) AS KREDIT,X1.PERKIRAAN,X1.SUB_PERKIRAAN,X1.KET2 FROM( " & vbCrLf
        ''PERSEDIAAN AWAL : DEBET = HARGA*QTY ---- PERKIRAAN = AC_PERSEDIAAN
        sSQL = sSQL + "SELECT 'PERSEDIAAN AWAL' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.TOTAL AS DEBET,0 AS KREDIT,C.AC_PERSEDIAAN AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
            "FROM TPERSEDIAANAWALA A " & _
            "INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR " & _
            "INNER JOIN MKLPBARANG C ON B.KLP=C.KODE " & _
            "WHERE " & sTGL & " AND C.AC_PERSEDIAAN='" & PERKIRAAN & "'" & vbCrLf
        ' Opening supplier debt: the supplier's name is added to the description through CONCAT,
        ' and the header SALDO is credited to the supplier's AC_HUTANG.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''HUTANG DAGANG AWAL : KREDIT = SALDO ---- PERKIRAAN = AC_HUTANG NAMA SUPPLIER
        sSQL = sSQL + "SELECT CONCAT('HUTANG DAGANG AWAL',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,A.SALDO AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
            "FROM THUTANGDAGANGAWAL A " & _
            "INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE " & _
            "WHERE " & sTGL & " AND C.AC_HUTANG='" & PERKIRAAN & "'" & vbCrLf
        ' Payments against opening supplier debt. The subquery totals TPEMBAYARANB.BAYAR per
        ' voucher, date and invoice. Only vouchers dated on or before the last day of the selected
        ' month count. The date string is year/month/last-day: SelectedIndex 1 becomes month 2,
        ' and DaysInMonth gives 28 or 29, so the string ends in /2/28 or /2/29. CInt fails on
        ' non-numeric year text, and DaysInMonth throws when SelectedIndex is -1 (month 0).
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''NILAI PEMBAYARAN APABILA ADA PEMBAYARAN HUTANG AWAL : DEBET BAYAR ---- PERKIRAAN = AC_HUTANG NAMA SUPPLIER
        sSQL = sSQL + "SELECT D.VOUCHER AS KET_BB,D.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,D.BAYAR AS DEBET,0 AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
                "FROM THUTANGDAGANGAWAL A " & _
                "INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE " & _
                "INNER JOIN (SELECT TA.VOUCHER,TA.TGL,SUM(TB.BAYAR) AS BAYAR,TB.NO_FAKTUR " & _
                            "FROM TPEMBAYARANA TA " & _
                            "INNER JOIN TPEMBAYARANB TB ON TA.VOUCHER=TB.VOUCHER " & _
                            "WHERE DATE(TA.TGL)<='" & CStr(CInt(cboTahun.Text)) & "/" & CStr(cboBulan.SelectedIndex + 1) & "/" & CStr(DateTime.DaysInMonth(CInt(cboTahun.Text), cboBulan.SelectedIndex + 1)) & "' " & _
                            "GROUP BY TA.VOUCHER,TA.TGL,TB.NO_FAKTUR" & _
                ") D ON A.NO_FAKTUR=D.NO_FAKTUR " & _
                "WHERE " & sTGL & " AND C.AC_HUTANG='" & PERKIRAAN & "'" & vbCrLf
        ' Opening customer receivable: the header SALDO is debited to the customer's AC_PIUTANG,
        ' with the customer name in the description.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''PIUTANG DAGANG AWAL : DEBET = SALDO ---- PERKIRAAN = AC_PIUTANG NAMA PELANGGAN
        sSQL = sSQL + "SELECT CONCAT('PIUTANG DAGANG AWAL',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,A.SALDO AS DEBET,0 AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
                "FROM TPIUTANGDAGANGAWAL A " & _
                "INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE " & _
                "WHERE " & sTGL & " AND C.AC_PIUTANG='" & PERKIRAAN & "'" & vbCrLf
        ' Receipts against opening receivables come from TPENERIMAAN with the same voucher
        ' grouping and month-end cutoff. The summed BAYAR goes to KREDIT on AC_PIUTANG.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''NILAI PEMBAYARAN APABILA ADA PEMBAYARAN PIUTANG AWAL ---- PERKIRAAN = AC_PIUTANG NAMA PELANGGAN
        sSQL = sSQL + "SELECT D.VOUCHER AS KET_BB,D.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,D.BAYAR AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
                "FROM TPIUTANGDAGANGAWAL A " & _
                "INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE " & _
                "INNER JOIN (SELECT TA.VOUCHER,TA.TGL,SUM(TB.BAYAR) AS BAYAR,TB.NO_FAKTUR " & _
                            "FROM TPENERIMAANA TA " & _
                            "INNER JOIN TPENERIMAANB TB ON TA.VOUCHER=TB.VOUCHER " & _
                            "WHERE DATE(TA.TGL)<='" & CStr(CInt(cboTahun.Text)) & "/" & CStr(cboBulan.SelectedIndex + 1) & "/" & CStr(DateTime.DaysInMonth(CInt(cboTahun.Text), cboBulan.SelectedIndex + 1)) & "' " & _
                            "GROUP BY TA.VOUCHER,TA.TGL,TB.NO_FAKTUR" & _
                ") D ON A.NO_FAKTUR=D.NO_FAKTUR " & _
                "WHERE " & sTGL & " AND C.AC_PIUTANG='" & PERKIRAAN & "'" & vbCrLf
        ' The opposite side of the opening receivable: the same SALDO is credited to the
        ' customer's AC_PIUTANGAWAL. A customer whose two account fields hold the same code
        ' produces both a debit row and a credit row under this one account.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''PIUTANG DAGANG AWAL : KREDIT = SALDO ---- PERKIRAAN = AC_PIUTANGAWAL
        sSQL = sSQL + "SELECT 'PIUTANG DAGANG AWAL' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,A.SALDO AS KREDIT,C.AC_PIUTANGAWAL AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
            "FROM TPIUTANGDAGANGAWAL A " & _
            "INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE " & _
            "WHERE " & sTGL & " AND C.AC_PIUTANGAWAL='" & PERKIRAAN & "'" & vbCrLf
        ' Purchases debit inventory per detail row. The account comes from the item group (B.KLP
        ' to MKLPBARANG), so one invoice can split across several inventory accounts.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''PEMBELIAN DEBET = NETTO--- PERKIRAAN = AC_PERSEDIAAN
        sSQL = sSQL + "SELECT 'PEMBELIAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.TOTAL AS DEBET,0 AS KREDIT,C.AC_PERSEDIAAN AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
            "FROM TBELIA A " & _
            "INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR " & _
            "INNER JOIN MKLPBARANG C ON B.KLP=C.KODE " & _
            "WHERE " & sTGL & " AND C.AC_PERSEDIAAN='" & PERKIRAAN & "'" & vbCrLf
        ' The same purchase detail totals are credited to the supplier's AC_HUTANG. Because the
        ' supplier sits on the header, every detail row of an invoice lands on that one account
        ' and is summed by the outer GROUP BY.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''PEMBELIAN KREDIT = NETTO--- PERKIRAAN = AC_HUTANG NAMA SUPPLIER
        sSQL = sSQL + "SELECT CONCAT('PEMBELIAN',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.TOTAL AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
            "FROM TBELIA A " & _
            "INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR " & _
            "INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE " & _
            "WHERE " & sTGL & " AND C.AC_HUTANG='" & PERKIRAAN & "'" & vbCrLf
        ' Payments of purchase invoices are taken up to the month-end cutoff, and their summed
        ' BAYAR is placed in the DEBET column of the supplier's account.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''NILAI PEMBAYARAN APABILA ADA PEMBAYARAN PEMBELIAN : DEBET BAYAR ---- PERKIRAAN = AC_HUTANG NAMA SUPPLIER
        sSQL = sSQL + "SELECT D.VOUCHER AS KET_BB,D.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,D.BAYAR AS DEBET,0 AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
                "FROM TBELIA A " & _
                "INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE " & _
                "INNER JOIN (SELECT TA.VOUCHER,TA.TGL,SUM(TB.BAYAR) AS BAYAR,TB.NO_FAKTUR " & _
                            "FROM TPEMBAYARANA TA " & _
                            "INNER JOIN TPEMBAYARANB TB ON TA.VOUCHER=TB.VOUCHER " & _
                            "WHERE DATE(TA.TGL)<='" & CStr(CInt(cboTahun.Text)) & "/" & CStr(cboBulan.SelectedIndex + 1) & "/" & CStr(DateTime.DaysInMonth(CInt(cboTahun.Text), cboBulan.SelectedIndex + 1)) & "' " & _
                            "GROUP BY TA.VOUCHER,TA.TGL,TB.NO_FAKTUR" & _
                ") D ON A.NO_FAKTUR=D.NO_FAKTUR " & _
                "WHERE " & sTGL & " AND C.AC_HUTANG='" & PERKIRAAN & "'" & vbCrLf
        ' Sales invoices debit the customer's AC_PIUTANG with each detail TOTAL. The customer name
        ' in the description keeps these rows apart from the later 'DISKON PENJUALAN' and 'ONGKOS
        ' PENJUALAN' rows on the same account.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''TAGIHAN DEBET = NETTO--- PERKIRAAN = AC_PIUTANG NAMA PELANGGAN
        sSQL = sSQL + "SELECT CONCAT('TAGIHAN',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.TOTAL AS DEBET,0 AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
            "FROM TJUALA A " & _
            "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR " & _
            "INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE " & _
            "WHERE " & sTGL & " AND C.AC_PIUTANG='" & PERKIRAAN & "'" & vbCrLf
        ' Receipts for sales invoices are summed per voucher up to the cutoff and placed in KREDIT
        ' on AC_PIUTANG.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''NILAI PEMBAYARAN APABILA ADA TAGIHAN : KREDIT BAYAR ---- PERKIRAAN = AC_PIUTANG NAMA PELANGGAN
        sSQL = sSQL + "SELECT D.VOUCHER AS KET_BB,D.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,0 AS DEBET,D.BAYAR AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
                "FROM TJUALA A " & _
                "INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE " & _
                "INNER JOIN (SELECT TA.VOUCHER,TA.TGL,SUM(TB.BAYAR) AS BAYAR,TB.NO_FAKTUR " & _
                            "FROM TPENERIMAANA TA " & _
                            "INNER JOIN TPENERIMAANB TB ON TA.VOUCHER=TB.VOUCHER " & _
                            "WHERE DATE(TA.TGL)<='" & CStr(CInt(cboTahun.Text)) & "/" & CStr(cboBulan.SelectedIndex + 1) & "/" & CStr(DateTime.DaysInMonth(CInt(cboTahun.Text), cboBulan.SelectedIndex + 1)) & "' " & _
                            "GROUP BY TA.VOUCHER,TA.TGL,TB.NO_FAKTUR" & _
                ") D ON A.NO_FAKTUR=D.NO_FAKTUR " & _
                "WHERE " & sTGL & " AND C.AC_PIUTANG='" & PERKIRAAN & "'" & vbCrLf
        ' Sales revenue is credited per detail row to the item group's AC_PENJUALAN.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''PENJUALAN KREDIT = NETTO--- PERKIRAAN = AC_PENJUALAN
        sSQL = sSQL + "SELECT 'PENJUALAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.TOTAL AS KREDIT,C.AC_PENJUALAN AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
            "FROM TJUALA A " & _
            "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR " & _
            "INNER JOIN MKLPBARANG C ON B.KLP=C.KODE " & _
            "WHERE " & sTGL & " AND C.AC_PENJUALAN='" & PERKIRAAN & "'" & vbCrLf
        ' The header discount A.DISC is debited to the customer's AC_DISCOUNT. It is a header
        ' value, so one row per invoice comes out, with no detail join.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''DISKON PENJUALAN DEBET-- PERKIRAAN kemungkinan ada 5
        ''AC_DISCOUNT MPELANGGAN yaitu akun diskon penjualan
        sSQL = sSQL + "SELECT 'DISKON PENJUALAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,A.DISC AS DEBET,0 AS KREDIT,C.AC_DISCOUNT AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
                "FROM TJUALA A " & _
                "INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE " & _
                "WHERE " & sTGL & " AND C.AC_DISCOUNT='" & PERKIRAAN & "'" & vbCrLf
        ' The header ONGKOS is credited to the customer's AC_ONGKOS.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''ONGKOS PENJUALAN KREDIT
        ''AC_ONGKOS MPELANGGAN yaitu akun ongkos penjualan
        sSQL = sSQL + "SELECT 'ONGKOS PENJUALAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,A.ONGKOS AS KREDIT,C.AC_ONGKOS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
                "FROM TJUALA A " & _
                "INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE " & _
                "WHERE " & sTGL & " AND C.AC_ONGKOS='" & PERKIRAAN & "'" & vbCrLf
        ' This shares the description 'DISKON PENJUALAN' with the discount debit. Its DC of 'C'
        ' keeps it from merging with that row in the outer GROUP BY, even when AC_DISCOUNT and
        ' AC_PIUTANG are the same code.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''DISKON PENJUALAN KREDIT-- PERKIRAAN kemungkinan ada 6
        ''AC_PIUTANG MPELANGGAN
        sSQL = sSQL + "SELECT 'DISKON PENJUALAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,A.DISC AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
                "FROM TJUALA A " & _
                "INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE " & _
                "WHERE " & sTGL & " AND C.AC_PIUTANG='" & PERKIRAAN & "'" & vbCrLf
        ' The charge is debited to AC_PIUTANG. It stays separate from the credit to AC_ONGKOS
        ' because DC differs.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''ONGKOS PENJUALAN DEBET
        ''AC_PIUTANG MPELANGGAN
        sSQL = sSQL + "SELECT 'ONGKOS PENJUALAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,A.ONGKOS AS DEBET,0 AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
                "FROM TJUALA A " & _
                "INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE " & _
                "WHERE " & sTGL & " AND C.AC_PIUTANG='" & PERKIRAAN & "'" & vbCrLf
        ' Purchase returns credit the item group's inventory account per detail row.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''RETUR BELI KREDIT = NETTO--- PERKIRAAN = AC_PERSEDIAAN
        sSQL = sSQL + "SELECT 'RETUR BELI' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.TOTAL AS KREDIT,C.AC_PERSEDIAAN AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
                "FROM TRETURBELIA A " & _
                "INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR " & _
                "INNER JOIN MKLPBARANG C ON B.KLP=C.KODE " & _
                "WHERE " & sTGL & " AND C.AC_PERSEDIAAN='" & PERKIRAAN & "'" & vbCrLf
        ' Purchase returns debit the supplier's AC_HUTANG with the detail totals.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''RETUR BELI DEBET = NETTO--- PERKIRAAN = AC_HUTANG
        sSQL = sSQL + "SELECT CONCAT('RETUR BELI',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.TOTAL AS DEBET,0 AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
                "FROM TRETURBELIA A " & _
                "INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR " & _
                "INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE " & _
                "WHERE " & sTGL & " AND C.AC_HUTANG='" & PERKIRAAN & "'" & vbCrLf
        ' Debit notes settling purchase returns come next.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ' TNOTADEBETB.DK is summed per voucher and invoice, with the same month-end cutoff as
        ' payments. The total is placed in KREDIT on the supplier's AC_HUTANG.
        sSQL = sSQL + "SELECT D.VOUCHER AS KET_BB,D.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,0 AS DEBET,D.BAYAR AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
                "FROM TRETURBELIA A " & _
                "INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE " & _
                "INNER JOIN (SELECT TA.VOUCHER,TA.TGL,SUM(TB.DK) AS BAYAR,TB.NO_FAKTUR " & _
                            "FROM TNOTADEBETA TA " & _
                            "INNER JOIN TNOTADEBETB TB ON TA.VOUCHER=TB.VOUCHER " & _
                            "WHERE DATE(TA.TGL)<='" & CStr(CInt(cboTahun.Text)) & "/" & CStr(cboBulan.SelectedIndex + 1) & "/" & CStr(DateTime.DaysInMonth(CInt(cboTahun.Text), cboBulan.SelectedIndex + 1)) & "' " & _
                            "GROUP BY TA.VOUCHER,TA.TGL,TB.NO_FAKTUR" & _
                ") D ON A.NO_FAKTUR=D.NO_FAKTUR " & _
                "WHERE " & sTGL & " AND C.AC_HUTANG='" & PERKIRAAN & "'" & vbCrLf
        ' Sales returns credit the customer's AC_PIUTANG with each detail TOTAL.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''RETUR JUAL KREDIT = NETTO--- PERKIRAAN = AC_PIUTANG
        sSQL = sSQL + "SELECT CONCAT('RETUR JUAL',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.TOTAL AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
                "FROM TRETURJUALA A " & _
                "INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR " & _
                "INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE " & _
                "WHERE " & sTGL & " AND C.AC_PIUTANG='" & PERKIRAAN & "'" & vbCrLf
        ' Credit notes settling sales returns come next.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ' TNOTAKREDITB.DK is summed per voucher and invoice up to the cutoff and placed in DEBET
        ' on the customer's AC_PIUTANG.
        sSQL = sSQL + "SELECT D.VOUCHER AS KET_BB,D.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,D.BAYAR AS DEBET,0 AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
                "FROM TRETURJUALA A " & _
                "INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE " & _
                "INNER JOIN (SELECT TA.VOUCHER,TA.TGL,SUM(TB.DK) AS BAYAR,TB.NO_FAKTUR " & _
                            "FROM TNOTAKREDITA TA " & _
                            "INNER JOIN TNOTAKREDITB TB ON TA.VOUCHER=TB.VOUCHER " & _
                            "WHERE DATE(TA.TGL)<='" & CStr(CInt(cboTahun.Text)) & "/" & CStr(cboBulan.SelectedIndex + 1) & "/" & CStr(DateTime.DaysInMonth(CInt(cboTahun.Text), cboBulan.SelectedIndex + 1)) & "' " & _
                            "GROUP BY TA.VOUCHER,TA.TGL,TB.NO_FAKTUR" & _
                ") D ON A.NO_FAKTUR=D.NO_FAKTUR " & _
                "WHERE " & sTGL & " AND C.AC_PIUTANG='" & PERKIRAAN & "'" & vbCrLf
        ' Sales returns debit the item group's AC_RETURJUAL per detail row.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''RETUR JUAL DEBET = NETTO--- PERKIRAAN = AC_RETURJUAL
        sSQL = sSQL + "SELECT 'RETUR JUAL' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.TOTAL AS DEBET,0 AS KREDIT,C.AC_RETURJUAL AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
            "FROM TRETURJUALA A " & _
            "INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR " & _
            "INNER JOIN MKLPBARANG C ON B.KLP=C.KODE " & _
            "WHERE " & sTGL & " AND C.AC_RETURJUAL='" & PERKIRAAN & "'" & vbCrLf
        ' A purchase down payment debits the supplier's AC_UANGMUKA with the header NILAI.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''UANG MUKA PEMBELIAN DEBET = NILAI
        ''PERKIRAAN UANG MUKA YG DIPILIH DI supplier
        sSQL = sSQL + "SELECT CONCAT('UANG MUKA BELI',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,A.NILAI AS DEBET,0 AS KREDIT,C.AC_UANGMUKA AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
            "FROM TUMBELI A " & _
            "INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE " & _
            "WHERE " & sTGL & " AND C.AC_UANGMUKA='" & PERKIRAAN & "'" & vbCrLf
        ' Payment lines are linked through TB.UANG_MUKA rather than NO_FAKTUR, and each line is
        ' BAYAR+DISC with no inner grouping. Several lines of one voucher against the same down
        ' payment are therefore added together only by the outer GROUP BY. For example, lines of
        ' 400+0 and 100+20 give 520.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''UANG MUKA PEMBELIAN (pot uang muka pada saat transaksi pembelian dan pembayaran) KREDIT = BAYAR + DISC
        sSQL = sSQL + "SELECT D.VOUCHER AS KET_BB,D.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,0 AS DEBET,D.BAYAR AS KREDIT,C.AC_UANGMUKA AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
                "FROM TUMBELI A " & _
                "INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE " & _
                "INNER JOIN (SELECT TA.VOUCHER,TA.TGL,TB.BAYAR+TB.DISC AS BAYAR,TB.UANG_MUKA FROM TPEMBAYARANA TA INNER JOIN TPEMBAYARANB TB ON TA.VOUCHER=TB.VOUCHER " & _
                "WHERE DATE(TA.TGL)<='" & CStr(CInt(cboTahun.Text)) & "/" & CStr(cboBulan.SelectedIndex + 1) & "/" & CStr(DateTime.DaysInMonth(CInt(cboTahun.Text), cboBulan.SelectedIndex + 1)) & "') D ON A.NO_FAKTUR=D.UANG_MUKA " & _
                "WHERE " & sTGL & " AND C.AC_UANGMUKA='" & PERKIRAAN & "'" & vbCrLf
        ' The cash side of the purchase down payment credits AC_KAS of the payment type chosen on
        ' the down payment (TIPE_BAYAR to MTIPEBAYAR), not a supplier account.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''UANG MUKA PEMBELIAN KREDIT = NILAI
        ''PERKIRAAN = AC_KAS TIPE BAYAR YANG DIPILIH
        sSQL = sSQL + "SELECT 'UANG MUKA BELI' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,A.NILAI AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
            "FROM TUMBELI A " & _
            "INNER JOIN MTIPEBAYAR C ON A.TIPE_BAYAR=C.KODE " & _
            "WHERE " & sTGL & " AND C.AC_KAS='" & PERKIRAAN & "'" & vbCrLf
        ' A sales down payment credits the customer's AC_UANGMUKA with NILAI.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''UANG MUKA JUAL KREDIT = NILAI
        ''PERKIRAAN UANG MUKA yg dipilih di PELANGGAN
        sSQL = sSQL + "SELECT CONCAT('UANG MUKA JUAL',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,A.NILAI AS KREDIT,C.AC_UANGMUKA AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
            "FROM TUMJUAL A " & _
            "INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE " & _
            "WHERE " & sTGL & " AND C.AC_UANGMUKA='" & PERKIRAAN & "'" & vbCrLf
        ' Receipt lines that reference the sales down payment through UANG_MUKA add BAYAR+DISC
        ' into DEBET on the customer's AC_UANGMUKA, up to the month-end cutoff.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''UANG MUKA JUAL DEBET = BAYAR+DISC
        ''PENJUALAN DITERIMA MASUK JUGA DEBET
        sSQL = sSQL + "SELECT D.VOUCHER AS KET_BB,D.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,D.BAYAR AS DEBET,0 AS KREDIT,C.AC_UANGMUKA AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
                "FROM TUMJUAL A " & _
                "INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE " & _
                "INNER JOIN (SELECT TA.VOUCHER,TA.TGL,TB.BAYAR+TB.DISC AS BAYAR,TB.UANG_MUKA FROM TPENERIMAANA TA INNER JOIN TPENERIMAANB TB ON TA.VOUCHER=TB.VOUCHER " & _
                "WHERE DATE(TA.TGL)<='" & CStr(CInt(cboTahun.Text)) & "/" & CStr(cboBulan.SelectedIndex + 1) & "/" & CStr(DateTime.DaysInMonth(CInt(cboTahun.Text), cboBulan.SelectedIndex + 1)) & "') D ON A.NO_FAKTUR=D.UANG_MUKA " & _
                "WHERE " & sTGL & " AND C.AC_UANGMUKA='" & PERKIRAAN & "'" & vbCrLf
        ' The sales down payment debits AC_KAS of the chosen payment type.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''UANG MUKA JUAL DEBET = NILAI
        ''PERKIRAAN = AC_KAS MTIPEBAYAR yg dipilih
        sSQL = sSQL + "SELECT 'UANG MUKA JUAL' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,A.NILAI AS DEBET,0 AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
            "FROM TUMJUAL A " & _
            "INNER JOIN MTIPEBAYAR C ON A.TIPE_BAYAR=C.KODE " & _
            "WHERE " & sTGL & " AND C.AC_KAS='" & PERKIRAAN & "'" & vbCrLf
        ' TKAS rows split on JFORM: '1' is cash in and is debited here, '2' is cash out and is
        ' credited in the next branch. Rows with any other JFORM value appear in neither branch.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''KAS DEBET
        ''FORM TRANSAKSI 1 ============== 1 KAS MASUK 2 KAS KELUAR 
        sSQL = sSQL + "SELECT 'KAS MASUK TRADING' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,A.NILAI AS DEBET,0 AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
            "FROM TKAS A " & _
            "INNER JOIN MTIPEBAYAR C ON A.TIPE_BAYAR=C.KODE " & _
            "WHERE A.JFORM='1' AND " & sTGL & " AND C.AC_KAS='" & PERKIRAAN & "' " & vbCrLf
        ' Cash-out rows credit the same payment-type AC_KAS with NILAI.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''KAS KREDIT
        sSQL = sSQL + "SELECT 'KAS KELUAR TRADING' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,A.NILAI AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
            "FROM TKAS A " & _
            "INNER JOIN MTIPEBAYAR C ON A.TIPE_BAYAR=C.KODE " & _
            "WHERE A.JFORM='2' AND " & sTGL & " AND C.AC_KAS='" & PERKIRAAN & "' " & vbCrLf
        ' A signed detail TOTAL is split into the two amount columns: 120 gives DEBET 120 and
        ' KREDIT 0, while -75 gives DEBET 0 and KREDIT 75. Rows with TOTAL 0 are filtered out, so
        ' no empty lines appear on the supplier's AC_HUTANG.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''TERIMA RETUR DEBET = TOTAL NETTO
        ''PERKIRAAN =AC_HUTANG KODE SUPPLIER
        sSQL = sSQL + "SELECT CONCAT('TERIMA RETUR SERVICE',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,CASE WHEN B.TOTAL>0 THEN B.TOTAL ELSE 0 END AS DEBET,CASE WHEN B.TOTAL<0 THEN B.TOTAL*-1 ELSE 0 END AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
        "FROM TTERIMARETUR2A A " & _
        "INNER JOIN TTERIMARETUR2B B ON A.NO_FAKTUR=B.NO_FAKTUR " & _
        "INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE " & _
        "WHERE B.TOTAL<>0 AND " & sTGL & " AND C.AC_HUTANG='" & PERKIRAAN & "' " & vbCrLf
        ' The header NETTO picks which settlement applies. When NETTO is above zero, payments
        ' (BAYAR+DISC summed per voucher) are credited to AC_HUTANG. When NETTO is below zero, the
        ' next branch uses debit notes instead. A NETTO of exactly zero matches neither branch.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''TERIMA RETUR KREDIT = BAYAR
        ''PERKIRAAN =AC_HUTANG 
        sSQL = sSQL + "SELECT D.VOUCHER AS KET_BB,D.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,0 AS DEBET,D.BAYAR AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
        "FROM TTERIMARETUR2A A  " & _
        "INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE " & _
        "INNER JOIN (SELECT TA.VOUCHER,TA.TGL,SUM(TB.BAYAR+TB.DISC) AS BAYAR,TB.NO_FAKTUR " & _
        "FROM TPEMBAYARANA TA " & _
        "INNER JOIN TPEMBAYARANB TB ON TA.VOUCHER=TB.VOUCHER " & _
        "WHERE DATE(TA.TGL)<='" & CStr(CInt(cboTahun.Text)) & "/" & CStr(cboBulan.SelectedIndex + 1) & "/" & CStr(DateTime.DaysInMonth(CInt(cboTahun.Text), cboBulan.SelectedIndex + 1)) & "' " & _
        "GROUP BY TA.VOUCHER,TA.TGL,TB.NO_FAKTUR" & _
        ") D ON A.NO_FAKTUR=D.NO_FAKTUR " & _
        "WHERE A.NETTO>0 AND " & sTGL & " AND C.AC_HUTANG='" & PERKIRAAN & "' " & vbCrLf
        ' Only for NETTO below zero: summed debit-note DK amounts up to the cutoff go to DEBET on
        ' the supplier's AC_HUTANG.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''NOTA DEBET APABILA NETTO < 0
        sSQL = sSQL + "SELECT D.VOUCHER AS KET_BB,D.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,D.BAYAR AS DEBET,0 AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
        "FROM TTERIMARETUR2A A  " & _
        "INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE " & _
        "INNER JOIN (SELECT TA.VOUCHER,TA.TGL,SUM(TB.DK) AS BAYAR,TB.NO_FAKTUR " & _
        "FROM TNOTADEBETA TA " & _
        "INNER JOIN TNOTADEBETB TB ON TA.VOUCHER=TB.VOUCHER " & _
        "WHERE DATE(TA.TGL)<='" & CStr(CInt(cboTahun.Text)) & "/" & CStr(cboBulan.SelectedIndex + 1) & "/" & CStr(DateTime.DaysInMonth(CInt(cboTahun.Text), cboBulan.SelectedIndex + 1)) & "' " & _
        "GROUP BY TA.VOUCHER,TA.TGL,TB.NO_FAKTUR" & _
        ") D ON A.NO_FAKTUR=D.NO_FAKTUR " & _
        "WHERE A.NETTO<0 AND " & sTGL & " AND C.AC_HUTANG='" & PERKIRAAN & "' " & vbCrLf
        ' The item-group side of the same return uses the same sign split on TOTAL, posted to
        ' AC_TERIMARETUR.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''TERIMA RETUR KREDIT = TOTAL NETTO
        ''KREDIT  =AC_TERIMARETUR KODE BARANG
        sSQL = sSQL + "SELECT 'TERIMA RETUR SERVICE' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,CASE WHEN B.TOTAL>0 THEN B.TOTAL ELSE 0 END AS DEBET,CASE WHEN B.TOTAL<0 THEN B.TOTAL*-1 ELSE 0 END AS KREDIT,C.AC_TERIMARETUR AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
        "FROM TTERIMARETUR2A A " & _
        "INNER JOIN TTERIMARETUR2B B ON A.NO_FAKTUR=B.NO_FAKTUR " & _
        "INNER JOIN MKLPBARANG C ON B.KLP=C.KODE " & _
        "WHERE B.TOTAL<>0 AND " & sTGL & " AND C.AC_TERIMARETUR='" & PERKIRAAN & "' " & vbCrLf
        ' Supplier note deductions credit the item group's AC_POTNOTASUPPLIER with each detail
        ' NILAI_RETUR.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''POT. NOTA SUPPLIER KREDIT = NET RETUR
        ''PERKIRAAN =AC_POTNOTASUPPLIER KODE BARANG KREDIT
        sSQL = sSQL + "SELECT 'POT. NOTA SUPPLIER' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.NILAI_RETUR AS KREDIT,C.AC_POTNOTASUPPLIER AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
        "FROM TPOTONGNOTA1A A " & _
        "INNER JOIN TPOTONGNOTA1B B ON A.NO_FAKTUR=B.NO_FAKTUR " & _
        "INNER JOIN MKLPBARANG C ON B.KLP=C.KODE " & _
        "WHERE " & sTGL & " AND C.AC_POTNOTASUPPLIER='" & PERKIRAAN & "' " & vbCrLf
        ' The same NILAI_RETUR amounts are debited to the supplier's AC_HUTANG, with the supplier
        ' name in the description.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''POT. NOTA KE SUPPLIER DEBET = NET RETUR
        ''PERKIRAAN kode supplier =AC_HUTANG
        sSQL = sSQL + "SELECT CONCAT('POT. NOTA SUPPLIER',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.NILAI_RETUR AS DEBET,0 AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
        "FROM TPOTONGNOTA1A A " & _
        "INNER JOIN TPOTONGNOTA1B B ON A.NO_FAKTUR=B.NO_FAKTUR " & _
        "INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE " & _
        "WHERE " & sTGL & " AND C.AC_HUTANG='" & PERKIRAAN & "' " & vbCrLf
        ' Payments settling supplier note deductions come next.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ' Payments of BAYAR+DISC are summed per voucher against TPOTONGNOTA1A invoices up to the
        ' cutoff and credited to AC_HUTANG. Unlike the return branches, there is no NETTO
        ' condition here.
        sSQL = sSQL + "SELECT D.VOUCHER AS KET_BB,D.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,0 AS DEBET,D.BAYAR AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
        "FROM TPOTONGNOTA1A A " & _
        "INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE " & _
        "INNER JOIN (SELECT TA.VOUCHER,TA.TGL,SUM(TB.BAYAR+TB.DISC) AS BAYAR,TB.NO_FAKTUR " & _
        "FROM TPEMBAYARANA TA " & _
        "INNER JOIN TPEMBAYARANB TB ON TA.VOUCHER=TB.VOUCHER " & _
        "WHERE DATE(TA.TGL)<='" & CStr(CInt(cboTahun.Text)) & "/" & CStr(cboBulan.SelectedIndex + 1) & "/" & CStr(DateTime.DaysInMonth(CInt(cboTahun.Text), cboBulan.SelectedIndex + 1)) & "' " & _
        "GROUP BY TA.VOUCHER,TA.TGL,TB.NO_FAKTUR" & _
        ") D ON A.NO_FAKTUR=D.NO_FAKTUR " & _
        "WHERE " & sTGL & " AND C.AC_HUTANG='" & PERKIRAAN & "'" & vbCrLf
        ' Money-received service documents credit the item group's AC_TERIMAUANG with NILAI_RETUR.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''TERIMA UANG KREDIT = NET RETUR
        ''KREDIT AC_TERIMAUANG KODE BARANG
        sSQL = sSQL + "SELECT 'TERIMA UANG SERVICE' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.NILAI_RETUR AS KREDIT,C.AC_TERIMAUANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
        "FROM TTERIMAUANGA A " & _
        "INNER JOIN TTERIMAUANGB B ON A.NO_FAKTUR=B.NO_FAKTUR " & _
        "INNER JOIN MKLPBARANG C ON B.KLP=C.KODE " & _
        "WHERE " & sTGL & " AND C.AC_TERIMAUANG='" & PERKIRAAN & "' " & vbCrLf
        ' The same amounts are debited to the supplier's AC_HUTANG.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''TERIMA UANG DEBET = NET RETUR
        ''PERKIRAAN AC_HUTANG KODE SUPPLIER
        sSQL = sSQL + "SELECT CONCAT('TERIMA UANG SERVICE',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.NILAI_RETUR AS DEBET,0 AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
        "FROM TTERIMAUANGA A " & _
        "INNER JOIN TTERIMAUANGB B ON A.NO_FAKTUR=B.NO_FAKTUR " & _
        "INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE " & _
        "WHERE " & sTGL & " AND C.AC_HUTANG='" & PERKIRAAN & "' " & vbCrLf
        ' Payments linked to these documents by invoice number are credited to AC_HUTANG, with
        ' BAYAR+DISC summed per voucher.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''TERIMA KREDIT = BAYAR kode supplier =AC_HUTANG
        sSQL = sSQL + "SELECT D.VOUCHER AS KET_BB,D.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,0 AS DEBET,D.BAYAR AS KREDIT,C.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
        "FROM TTERIMAUANGA A " & _
        "INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE " & _
        "INNER JOIN (SELECT TA.VOUCHER,TA.TGL,SUM(TB.BAYAR+TB.DISC) AS BAYAR,TB.NO_FAKTUR " & _
        "FROM TPEMBAYARANA TA " & _
        "INNER JOIN TPEMBAYARANB TB ON TA.VOUCHER=TB.VOUCHER " & _
        "WHERE DATE(TA.TGL)<='" & CStr(CInt(cboTahun.Text)) & "/" & CStr(cboBulan.SelectedIndex + 1) & "/" & CStr(DateTime.DaysInMonth(CInt(cboTahun.Text), cboBulan.SelectedIndex + 1)) & "' " & _
        "GROUP BY TA.VOUCHER,TA.TGL,TB.NO_FAKTUR" & _
        ") D ON A.NO_FAKTUR=D.NO_FAKTUR " & _
        "WHERE " & sTGL & " AND C.AC_HUTANG='" & PERKIRAAN & "'" & vbCrLf
        ' The customer-side replacement returns start here, mirroring the supplier-side 'TERIMA
        ' RETUR' branches.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ' The detail TOTAL is split by sign on the customer's AC_PIUTANG: positive values go to
        ' DEBET and negative values go to KREDIT as an absolute amount. Zero totals are skipped.
        sSQL = sSQL + "SELECT CONCAT('GANTI RETUR SERVICE',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,CASE WHEN B.TOTAL>0 THEN B.TOTAL ELSE 0 END AS DEBET,CASE WHEN B.TOTAL<0 THEN B.TOTAL*-1 ELSE 0 END AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
        "FROM TGANTIRETUR2A A " & _
        "INNER JOIN TGANTIRETUR2B B ON A.NO_FAKTUR=B.NO_FAKTUR " & _
        "INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE " & _
        "WHERE B.TOTAL<>0 AND " & sTGL & " AND C.AC_PIUTANG='" & PERKIRAAN & "' " & vbCrLf
        ' Receipts are used only when the header NETTO is above zero.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ' Receipts of BAYAR+DISC are summed per voucher up to the cutoff and placed in DEBET on
        ' AC_PIUTANG.
        sSQL = sSQL + "SELECT D.VOUCHER AS KET_BB,D.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,D.BAYAR AS DEBET,0 AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
        "FROM TGANTIRETUR2A A " & _
        "INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE " & _
        "INNER JOIN (SELECT TA.VOUCHER,TA.TGL,SUM(TB.BAYAR+TB.DISC) AS BAYAR,TB.NO_FAKTUR " & _
        "FROM TPENERIMAANA TA " & _
        "INNER JOIN TPENERIMAANB TB ON TA.VOUCHER=TB.VOUCHER " & _
        "WHERE DATE(TA.TGL)<='" & CStr(CInt(cboTahun.Text)) & "/" & CStr(cboBulan.SelectedIndex + 1) & "/" & CStr(DateTime.DaysInMonth(CInt(cboTahun.Text), cboBulan.SelectedIndex + 1)) & "' " & _
        "GROUP BY TA.VOUCHER,TA.TGL,TB.NO_FAKTUR" & _
        ") D ON A.NO_FAKTUR=D.NO_FAKTUR " & _
        "WHERE A.NETTO>0 AND " & sTGL & " AND C.AC_PIUTANG='" & PERKIRAAN & "' " & vbCrLf
        ' When NETTO is below zero, credit notes are used instead. Their summed DK goes to KREDIT
        ' on AC_PIUTANG. A NETTO of zero yields no settlement row from either branch.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''GANTI RETUR KREDIT = NET RETUR
        ''KREDIT AC_PIUTANG KODE PELANGGAN
        sSQL = sSQL + "SELECT D.VOUCHER AS KET_BB,D.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,D.BAYAR AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
        "FROM TGANTIRETUR2A A " & _
        "INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE " & _
        "INNER JOIN (SELECT TA.VOUCHER,TA.TGL,SUM(TB.DK) AS BAYAR,TB.NO_FAKTUR " & _
        "FROM TNOTAKREDITA TA " & _
        "INNER JOIN TNOTAKREDITB TB ON TA.VOUCHER=TB.VOUCHER " & _
        "WHERE DATE(TA.TGL)<='" & CStr(CInt(cboTahun.Text)) & "/" & CStr(cboBulan.SelectedIndex + 1) & "/" & CStr(DateTime.DaysInMonth(CInt(cboTahun.Text), cboBulan.SelectedIndex + 1)) & "' " & _
        "GROUP BY TA.VOUCHER,TA.TGL,TB.NO_FAKTUR" & _
        ") D ON A.NO_FAKTUR=D.NO_FAKTUR " & _
        "WHERE A.NETTO<0 AND " & sTGL & " AND C.AC_PIUTANG='" & PERKIRAAN & "' " & vbCrLf
        ' The item-group side of the replacement uses the same sign split, posted to
        ' AC_GANTIRETUR.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''GANTI RETUR DEBET = NET RETUR
        ''DEBET   AC_GANTIRETUR KODE BARANG
        sSQL = sSQL + "SELECT 'GANTI RETUR SERVICE' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,CASE WHEN B.TOTAL>0 THEN B.TOTAL ELSE 0 END AS DEBET,CASE WHEN B.TOTAL<0 THEN B.TOTAL*-1 ELSE 0 END AS KREDIT,C.AC_GANTIRETUR AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
        "FROM TGANTIRETUR2A A " & _
        "INNER JOIN TGANTIRETUR2B B ON A.NO_FAKTUR=B.NO_FAKTUR " & _
        "INNER JOIN MKLPBARANG C ON B.KLP=C.KODE " & _
        "WHERE B.TOTAL<>0 AND " & sTGL & " AND C.AC_GANTIRETUR='" & PERKIRAAN & "' " & vbCrLf
        ' Customer note deductions debit the item group's AC_POTNOTAPELANGGAN with NILAI_RETUR.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''POT. NOTA PELANGGAN DEBET = NET RETUR
        ''DEBET AC_POTNOTAPELANGGAN KODE BARANG KREDIT
        sSQL = sSQL + "SELECT 'POT. NOTA PELANGGAN' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.NILAI_RETUR AS DEBET,0 AS KREDIT,C.AC_POTNOTAPELANGGAN AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
        "FROM TPOTONGNOTA2A A " & _
        "INNER JOIN TPOTONGNOTA2B B ON A.NO_FAKTUR=B.NO_FAKTUR " & _
        "INNER JOIN MKLPBARANG C ON B.KLP=C.KODE " & _
        "WHERE " & sTGL & " AND C.AC_POTNOTAPELANGGAN='" & PERKIRAAN & "' " & vbCrLf
        ' The same amounts are credited to the customer's AC_PIUTANG, with the name in the
        ' description.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''POT. NOTA KE PELANGGAN KREDIT = NET RETUR
        ''KREDIT   AC_PIUTANG 
        sSQL = sSQL + "SELECT CONCAT('POT. NOTA PELANGGAN',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.NILAI_RETUR AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
        "FROM TPOTONGNOTA2A A " & _
        "INNER JOIN TPOTONGNOTA2B B ON A.NO_FAKTUR=B.NO_FAKTUR " & _
        "INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE " & _
        "WHERE " & sTGL & " AND C.AC_PIUTANG='" & PERKIRAAN & "' " & vbCrLf
        ' Receipts settling customer note deductions come next.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ' Receipts of BAYAR+DISC are summed per voucher and invoice up to the cutoff and placed in
        ' DEBET on AC_PIUTANG.
        sSQL = sSQL + "SELECT D.VOUCHER AS KET_BB,D.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,D.BAYAR AS DEBET,0 AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
        "FROM TPOTONGNOTA2A A " & _
        "INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE " & _
        "INNER JOIN (SELECT TA.VOUCHER,TA.TGL,SUM(TB.BAYAR+TB.DISC) AS BAYAR,TB.NO_FAKTUR " & _
        "FROM TPENERIMAANA TA " & _
        "INNER JOIN TPENERIMAANB TB ON TA.VOUCHER=TB.VOUCHER " & _
        "WHERE DATE(TA.TGL)<='" & CStr(CInt(cboTahun.Text)) & "/" & CStr(cboBulan.SelectedIndex + 1) & "/" & CStr(DateTime.DaysInMonth(CInt(cboTahun.Text), cboBulan.SelectedIndex + 1)) & "' " & _
        "GROUP BY TA.VOUCHER,TA.TGL,TB.NO_FAKTUR" & _
        ") D ON A.NO_FAKTUR=D.NO_FAKTUR " & _
        "WHERE " & sTGL & " AND C.AC_PIUTANG='" & PERKIRAAN & "'" & vbCrLf
        ' Money-refund service documents debit the item group's AC_GANTIUANG with NILAI_RETUR.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''GANTI UANG DEBET = NET RETUR
        ''DEBET AC_GANTIUANG KODE BARANG
        sSQL = sSQL + "SELECT 'GANTI UANG SERVICE' AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'D' AS DC,B.NILAI_RETUR AS DEBET,0 AS KREDIT,C.AC_GANTIUANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
        "FROM TGANTIUANGA A " & _
        "INNER JOIN TGANTIUANGB B ON A.NO_FAKTUR=B.NO_FAKTUR " & _
        "INNER JOIN MKLPBARANG C ON B.KLP=C.KODE " & _
        "WHERE " & sTGL & " AND C.AC_GANTIUANG='" & PERKIRAAN & "' " & vbCrLf
        ' The same refund amounts are credited to the customer's AC_PIUTANG.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''GANTI UANG KREDIT = NET RETUR
        ''KREDIT AC_PIUTANG NAMA PELANGGAN
        sSQL = sSQL + "SELECT CONCAT('GANTI UANG SERVICE',' ',C.NAMA) AS KET_BB,A.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.NILAI_RETUR AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
        "FROM TGANTIUANGA A " & _
        "INNER JOIN TGANTIUANGB B ON A.NO_FAKTUR=B.NO_FAKTUR " & _
        "INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE " & _
        "WHERE " & sTGL & " AND C.AC_PIUTANG='" & PERKIRAAN & "' " & vbCrLf
        ' The last grouped branch follows: receipts linked to refund documents.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ' Summed receipts against TGANTIUANGA invoices are placed in DEBET on AC_PIUTANG, using
        ' the same cutoff as every other settlement subquery.
        sSQL = sSQL + "SELECT D.VOUCHER AS KET_BB,D.TGL,A.NO_FAKTUR,A.REF,'C' AS DC,D.BAYAR AS DEBET,0 AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
        "FROM TGANTIUANGA A " & _
        "INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE " & _
        "INNER JOIN (SELECT TA.VOUCHER,TA.TGL,SUM(TB.BAYAR+TB.DISC) AS BAYAR,TB.NO_FAKTUR " & _
        "FROM TPENERIMAANA TA " & _
        "INNER JOIN TPENERIMAANB TB ON TA.VOUCHER=TB.VOUCHER " & _
        "WHERE DATE(TA.TGL)<='" & CStr(CInt(cboTahun.Text)) & "/" & CStr(cboBulan.SelectedIndex + 1) & "/" & CStr(DateTime.DaysInMonth(CInt(cboTahun.Text), cboBulan.SelectedIndex + 1)) & "' " & _
        "GROUP BY TA.VOUCHER,TA.TGL,TB.NO_FAKTUR" & _
        ") D ON A.NO_FAKTUR=D.NO_FAKTUR " & _
        "WHERE " & sTGL & " AND C.AC_PIUTANG='" & PERKIRAAN & "'" & vbCrLf
        ' This closes the derived table X1 and groups it. Anything appended after this point is
        ' not summed. Every detail row of the branches below appears as its own line next to the
        ' grouped rows.
        sSQL = sSQL + ") X1 GROUP BY X1.KET_BB,X1.TGL,X1.NO_FAKTUR,X1.REF,X1.DC,X1.PERKIRAAN,X1.SUB_PERKIRAAN,X1.KET2 " & vbCrLf
        ' Supplier payments reach cash with BAYAR minus DISC, so BAYAR 1000 with DISC 50 credits
        ' 950. Lines tied to a down payment are excluded: a NULL or empty UANG_MUKA passes the
        ' IFNULL test, while any value fails it. Those amounts appear instead under AC_UANGMUKA in
        ' the down-payment branches.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''PEMBAYARAN : KREDIT BAYAR ---- PERKIRAAN = AC_KAS TIPE BAYAR
        sSQL = sSQL + "SELECT 'PEMBAYARAN' AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,(B.BAYAR-B.DISC) AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
            "FROM TPEMBAYARANA A " & _
            "INNER JOIN TPEMBAYARANB B ON A.VOUCHER=B.VOUCHER " & _
            "INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE " & _
            "WHERE IFNULL(B.UANG_MUKA,'')='' AND " & sTGL & " AND C.AC_KAS='" & PERKIRAAN & "' " & vbCrLf
        ' Debit notes debit the payment type's AC_KAS with each detail DK. The voucher number
        ' fills the NO_FAKTUR column.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''NOTA DEBET : DEBET BAYAR ---- PERKIRAAN = AC_KAS TIPE BAYAR
        sSQL = sSQL + "SELECT 'NOTA DEBET' AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'D' AS DC,B.DK AS DEBET,0 AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
            "FROM TNOTADEBETA A " & _
            "INNER JOIN TNOTADEBETB B ON A.VOUCHER=B.VOUCHER " & _
            "INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE " & _
            "WHERE " & sTGL & " AND C.AC_KAS='" & PERKIRAAN & "'" & vbCrLf
        ' Customer receipts debit cash with BAYAR minus DISC. Lines linked to a down payment are
        ' filtered out in the same way as in the payment branch.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''PENERIMAAN : DEBET BAYAR ---- PERKIRAAN = AC_KAS TIPE BAYAR
        sSQL = sSQL + "SELECT 'PENERIMAAN' AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'D' AS DC,(B.BAYAR-B.DISC) AS DEBET,0 AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
            "FROM TPENERIMAANA A " & _
            "INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER " & _
            "INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE " & _
            "WHERE IFNULL(B.UANG_MUKA,'')='' AND " & sTGL & " AND C.AC_KAS='" & PERKIRAAN & "' " & vbCrLf
        ' Credit notes credit the payment type's AC_KAS with each detail DK.
        sSQL = sSQL + "UNION ALL" & vbCrLf
        ''NOTA KREDIT : KREDIT BAYAR ---- PERKIRAAN = AC_KAS TIPE BAYAR
        sSQL = sSQL + "SELECT 'NOTA KREDIT' AS KET_BB,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,B.DK AS KREDIT,C.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 " & _
            "FROM TNOTAKREDITA A " & _
            "INNER JOIN TNOTAKREDITB B ON A.VOUCHER=B.VOUCHER " & _
            "INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE " & _
            "WHERE " & sTGL & " AND C.AC_KAS='" & PERKIRAAN & "'" & vbCrLf
        ' The caller receives only the text. One call covers one account, so a report over several
        ' accounts needs one call per code.
        Return sSQL
    End Function
#End Region
End Class
