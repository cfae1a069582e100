' Rebuilds the LTRLABARUGI report table for the date, customer, salesman, warehouse, invoice,
' part-number and item filters on the form. NewCreateTempTable first turns the four grouping
' checkbox groups into SQL expressions. It then empties the table and runs a fixed series of
' INSERT ... SELECT statements through ExecuteSQL: serial-level lines, non-serial lines, optional
' cash-in, TRACKING '4' source lines and optional cash-out. Every typed value passes through
' EscapeSqlText before it is placed between quotes. The SQL is built in the form-level sSQL
' string, which CreateTempTable2 and ProsesHitungUlangRefund also assign, so each method starts
' its own text from scratch. ProsesHitungUlangRefund adjusts only rows with TRACKING '1', so it
' has something to work on only after this method has filled the table.
Imports DevExpress.XtraEditors
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Partial Public Class frmLapRekapLabaRugi
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Refills LTRLABARUGI for the current filters with up to six INSERT statements, in this order:
    ''' serial-level lines (TRACKING '1'), non-serial lines (TRACKING '2'), optional cash-in rows
    ''' (TRACKING '3'), lines with source TRACKING '4', and optional cash-out rows (TRACKING '4').
    ''' The four grouping levels become SORT1 to SORT4.
    ''' </summary>
    Private Sub NewCreateTempTable()
        ' Everything from reading the checkboxes to the last INSERT sits inside this one Try. An
        ' exception in any pass therefore skips all later passes. For example, if the TRACKING '4'
        ' statement fails, no cash-out rows are added even with CheckEdit36 ticked, while the
        ' cash-in rows written before it remain.
        Try
            ' Level 1 grouping comes from CheckEdit0–CheckEdit8, and because of the ElseIf chain
            ' the first ticked box wins. Each value is a SQL expression pasted as-is into the
            ' SELECT lists, so it may only name aliases that every query using it defines. gr1 is
            ' used by the serial, non-serial and TRACKING '4' queries; the last two have no C
            ' alias, so gr1 must never read C. gr3 is the counterpart for the serial-swap query.
            ' The default '' is a SQL empty-string literal, giving a blank SORT1 when nothing is
            ' ticked.
            Dim gr1, gr2, gr3, gr4 As String
            ' The grouping strings are locals set again on every call, so a choice from an earlier
            ' run cannot carry into this one. If no box is ticked in a level, all four of that
            ' level's strings keep the literal ''.
            gr1 = "''"
            gr2 = "''"
            gr3 = "''"
            gr4 = "''"
            ' Each level reads its own boxes, so the same option can be picked at two levels. With
            ' CheckEdit3 and CheckEdit12 both ticked, SORT1 and SORT2 hold the same invoice number
            ' on every row.
            If CheckEdit0.Checked = True Then
                ' Customer name resolves in every member that uses gr1 because each of them joins
                ' MPELANGGAN. In the point-of-sale member that join is a LEFT JOIN, so a sale
                ' whose customer has no MPELANGGAN row gets a NULL SORT1 and is not dropped.
                gr1 = "MPELANGGAN.NAMA"
                ' The serial-swap member also inner-joins MPELANGGAN on A.PELANGGAN, so the same
                ' column name resolves there.
                gr3 = "MPELANGGAN.NAMA"
                gr2 = "MSUPPLIER.NAMA"
                gr4 = "MPELANGGAN.NAMA"
            ElseIf CheckEdit1.Checked = True Then
                ' The customer-group option is a scalar subquery with LIMIT 1. It returns at most
                ' one name per output row, and NULL when no row qualifies. It is evaluated for
                ' each row the SELECT produces.
                gr1 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
                gr3 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
                gr2 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
                gr4 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
            ElseIf CheckEdit2.Checked = True Then
                ' Level 1 shows the salesman as "code - name". IFNULL matters because MySQL's
                ' CONCAT returns NULL if any part is NULL; without it, a code with no MSALESMAN
                ' row would blank the whole value.
                gr1 = "CONCAT(A.SALESMAN,' - ',IFNULL((SELECT NAMA FROM MSALESMAN WHERE KODE=A.SALESMAN),''))"
                ' In the serial-swap member, A.SALESMAN is the '' column added by its derived
                ' table. Every swap row therefore gets the same salesman text and all of them land
                ' in one level-1 group.
                gr3 = "CONCAT(A.SALESMAN,' - ',IFNULL((SELECT NAMA FROM MSALESMAN WHERE KODE=A.SALESMAN),''))"
                gr2 = "''"
                gr4 = "''"
            ElseIf CheckEdit3.Checked = True Then
                ' A.NO_FAKTUR resolves in the point-of-sale member only because its derived table
                ' copies INV into a NO_FAKTUR column. In the serial-swap member it is
                ' TTUKARSNJUAL's own number.
                gr1 = "A.NO_FAKTUR"
                gr3 = "A.NO_FAKTUR"
                gr2 = "A.NO_FAKTUR"
                gr4 = "A.NO_FAKTUR"
            ElseIf CheckEdit4.Checked = True Then
                ' Point-of-sale rows get the '' REF supplied by their derived table, so under this
                ' option they all fall into one blank group.
                gr1 = "A.REF"
                gr3 = "A.REF"
                gr2 = "A.REF"
                gr4 = "A.REF"
            ElseIf CheckEdit5.Checked = True Then
                ' Dates become yyyy/mm/dd text, giving one group per calendar day; the time part
                ' of TGL is dropped.
                gr1 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
                ' The pattern puts the zero-padded year first, then month and day. Sorting the
                ' resulting text therefore gives the same order as sorting the dates.
                gr3 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
                gr2 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
                gr4 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
            ElseIf CheckEdit6.Checked = True Then
                ' Groups by item name. gr3 reads A.NAMA2 because the serial-swap query has only
                ' the A alias.
                gr1 = "B.NAMA"
                gr3 = "A.NAMA2"
                gr2 = "B.NAMA"
                gr4 = "C.NAMA"
            ElseIf CheckEdit7.Checked = True Then
                ' Groups by item group as "code - name". A code with no MKLPBARANG row makes the
                ' whole CONCAT NULL.
                gr1 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
                ' The serial-swap version builds the label from A.KLP2, that member's own group
                ' column. The MKLPBARANG subquery runs once per output row.
                gr3 = "CONCAT(A.KLP2, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=A.KLP2))"
                gr2 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
                gr4 = "CONCAT(C.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=C.KLP))"
            ElseIf CheckEdit8.Checked = True Then
                ' Groups by warehouse name. A warehouse code with no MGUDANG row gives NULL.
                gr1 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
                ' The serial-swap version looks up the warehouse through A.GD2, since that member
                ' has no B alias.
                gr3 = "(SELECT NAMA FROM MGUDANG WHERE KODE=A.GD2)"
                gr2 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
                gr4 = "(SELECT NAMA FROM MGUDANG WHERE KODE=C.GD)"
            End If

            ' Level 2 comes from CheckEdit9–CheckEdit17 and fills SORT2 through gr5 (gr7 for the
            ' serial-swap query), with the same alias rules as level 1. Its salesman option shows
            ' the name only, and an unknown code gives ''.
            Dim gr5, gr6, gr7, gr8 As String
            ' The level-2 strings are also reset here. With every box from CheckEdit9 to
            ' CheckEdit17 unticked, SORT2 receives the literal ''.
            gr5 = "''"
            gr6 = "''"
            gr7 = "''"
            gr8 = "''"
            If CheckEdit9.Checked = True Then
                ' This is the same customer-name expression as at level 1, resolved through the
                ' MPELANGGAN join in each member.
                gr5 = "MPELANGGAN.NAMA"
                gr7 = "MPELANGGAN.NAMA"
                gr6 = "MSUPPLIER.NAMA"
                gr8 = "MSUPPLIER.NAMA"
            ElseIf CheckEdit10.Checked = True Then
                ' As at level 1, this is a LIMIT 1 scalar subquery that yields at most one group
                ' name per row, or NULL.
                gr5 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
                gr7 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
                gr6 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
                gr8 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
            ElseIf CheckEdit11.Checked = True Then
                ' Level 2 shows the name only. The IFNULL turns a salesman code with no MSALESMAN
                ' row into '' instead of NULL. In serial-swap rows the code is the added empty
                ' column, so all swap rows share one value here.
                gr5 = "IFNULL((SELECT NAMA FROM MSALESMAN WHERE KODE=A.SALESMAN),'')"
                gr7 = "IFNULL((SELECT NAMA FROM MSALESMAN WHERE KODE=A.SALESMAN),'')"
                gr6 = "''"
                gr8 = "''"
            ElseIf CheckEdit12.Checked = True Then
                ' This is invoice grouping at level 2. For point-of-sale rows the value is the INV
                ' number copied by their derived table.
                gr5 = "A.NO_FAKTUR"
                gr7 = "A.NO_FAKTUR"
                gr6 = "A.NO_FAKTUR"
                gr8 = gr6
            ElseIf CheckEdit13.Checked = True Then
                ' Reference grouping at level 2. Point-of-sale rows all share the blank REF from
                ' their derived table.
                gr5 = "A.REF"
                gr7 = "A.REF"
                gr6 = "A.REF"
            ElseIf CheckEdit14.Checked = True Then
                ' This produces the same per-day text as at level 1. Combined with invoice at
                ' level 1, it lists each invoice's day under that invoice.
                gr5 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
                gr7 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
                gr6 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
                gr8 = gr6
            ElseIf CheckEdit15.Checked = True Then
                ' The item name comes from the line table B. The serial-swap member has only A, so
                ' it reads A.NAMA2 instead.
                gr5 = "B.NAMA"
                gr7 = "A.NAMA2"
                gr6 = "B.NAMA"
                gr8 = "C.NAMA"
            ElseIf CheckEdit16.Checked = True Then
                ' The group label is built as at level 1. An item group code missing from
                ' MKLPBARANG makes CONCAT return NULL for that row.
                gr5 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
                gr7 = "CONCAT(A.KLP2, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=A.KLP2))"
                gr6 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
                gr8 = "CONCAT(C.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=C.KLP))"
            ElseIf CheckEdit17.Checked = True Then
                ' The warehouse name is looked up from the line's B.GD, or from A.GD2 for serial
                ' swaps. An unknown code gives NULL.
                gr5 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
                gr7 = "(SELECT NAMA FROM MGUDANG WHERE KODE=A.GD2)"
                gr6 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
                gr8 = "(SELECT NAMA FROM MGUDANG WHERE KODE=C.GD)"
            End If

            ' Level 3 comes from CheckEdit18–CheckEdit26 and fills SORT3 through gr9 (gr11 for the
            ' serial-swap query).
            Dim gr9, gr10, gr11, gr12 As String
            ' The level-3 locals start from '' like the other levels, so leaving CheckEdit18 to
            ' CheckEdit26 unticked leaves SORT3 blank.
            gr9 = "''"
            gr10 = "''"
            gr11 = "''"
            gr12 = "''"
            ' Level-3 options keep the level-2 order shifted by nine boxes: CheckEdit18 customer,
            ' 19 customer group, 20 salesman name, 21 invoice, 22 reference, 23 date, 24 item
            ' name, 25 item group, 26 warehouse.
            If CheckEdit18.Checked = True Then
                ' Customer name at level 3 resolves through the MPELANGGAN join, with NULL for
                ' point-of-sale sales that have no customer row.
                gr9 = "MPELANGGAN.NAMA"
                gr11 = "MPELANGGAN.NAMA"
                gr10 = "MSUPPLIER.NAMA"
                gr12 = "MPELANGGAN.NAMA"
            ElseIf CheckEdit19.Checked = True Then
                gr9 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
                gr11 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
                gr10 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
                gr12 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
            ElseIf CheckEdit20.Checked = True Then
                ' As at level 2, unknown salesman codes give '' rather than NULL because of the
                ' IFNULL.
                gr9 = "IFNULL((SELECT NAMA FROM MSALESMAN WHERE KODE=A.SALESMAN),'')"
                gr11 = "IFNULL((SELECT NAMA FROM MSALESMAN WHERE KODE=A.SALESMAN),'')"
                gr10 = "''"
                gr12 = "''"
            ElseIf CheckEdit21.Checked = True Then
                ' Invoice number at level 3. For point-of-sale rows this is the INV copy from the
                ' derived table.
                gr9 = "A.NO_FAKTUR"
                gr11 = "A.NO_FAKTUR"
                gr10 = "A.NO_FAKTUR"
                gr12 = "A.NO_FAKTUR"
            ElseIf CheckEdit22.Checked = True Then
                ' Reference at level 3. Point-of-sale rows carry a blank REF.
                gr9 = "A.REF"
                gr11 = "A.REF"
                gr10 = "A.REF"
                gr12 = gr10
            ElseIf CheckEdit23.Checked = True Then
                ' Per-day grouping at level 3 uses the same zero-padded text as the other levels.
                gr9 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
                gr11 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
                gr10 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
                gr12 = gr10
            ElseIf CheckEdit24.Checked = True Then
                ' The item name at level 3 is read from B.NAMA. The serial-swap member reads
                ' A.NAMA2 through gr11.
                gr9 = "B.NAMA"
                gr11 = "A.NAMA2"
                gr10 = "B.NAMA"
                gr10 = "C.NAMA"
            ElseIf CheckEdit25.Checked = True Then
                ' The group label at level 3 is NULL for any row whose group code has no
                ' MKLPBARANG row.
                gr9 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
                gr11 = "CONCAT(A.KLP2, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=A.KLP2))"
                gr10 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
                gr12 = "CONCAT(C.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=C.KLP))"
            ElseIf CheckEdit26.Checked = True Then
                ' The warehouse name at level 3 comes from B.GD, or from A.GD2 for serial swaps.
                gr9 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
                gr11 = "(SELECT NAMA FROM MGUDANG WHERE KODE=A.GD2)"
                gr10 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
                gr12 = "(SELECT NAMA FROM MGUDANG WHERE KODE=C.GD)"
            End If

            ' Level 4 comes from CheckEdit27–CheckEdit35 and fills SORT4 through gr13 (gr15 for
            ' the serial-swap query).
            Dim gr13, gr14, gr15, gr16 As String
            ' The level-4 locals start from '' as well, so an unticked level leaves SORT4 blank.
            gr13 = "''"
            gr14 = "''"
            gr15 = "''"
            gr16 = "''"
            ' CheckEdit27 to CheckEdit35 follow the same option order as the other levels.
            ' Subtracting 27 from the box number gives the option's position from zero. For
            ' example, CheckEdit32 − 27 = 5 is the sixth option, date.
            If CheckEdit27.Checked = True Then
                ' Customer name at level 4 resolves through each member's MPELANGGAN join.
                gr13 = "MPELANGGAN.NAMA"
                gr15 = "MPELANGGAN.NAMA"
                gr14 = "MSUPPLIER.NAMA"
                gr16 = gr13
            ElseIf CheckEdit28.Checked = True Then
                ' A LIMIT 1 scalar subquery gives at most one customer-group name per row at level
                ' 4.
                gr13 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
                gr15 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
                gr14 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
                gr16 = gr13
            ElseIf CheckEdit29.Checked = True Then
                ' Salesman name at level 4. The IFNULL gives '' for codes with no MSALESMAN row.
                gr13 = "IFNULL((SELECT NAMA FROM MSALESMAN WHERE KODE=A.SALESMAN),'')"
                gr15 = "IFNULL((SELECT NAMA FROM MSALESMAN WHERE KODE=A.SALESMAN),'')"
                gr14 = "''"
                gr16 = gr14
            ElseIf CheckEdit30.Checked = True Then
                ' Invoice number at level 4. For point-of-sale rows this is the copied INV.
                gr13 = "A.NO_FAKTUR"
                gr15 = "A.NO_FAKTUR"
                gr14 = "A.NO_FAKTUR"
                gr16 = gr13
            ElseIf CheckEdit31.Checked = True Then
                ' Reference at level 4. It is blank for point-of-sale rows.
                gr13 = "A.REF"
                gr15 = "A.REF"
                gr14 = "A.REF"
                gr16 = gr13
            ElseIf CheckEdit32.Checked = True Then
                ' Per-day text at level 4 sorts in date order because the year comes first.
                gr13 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
                gr15 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
                gr14 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
                gr16 = gr13
            ElseIf CheckEdit33.Checked = True Then
                ' The item name at level 4 comes from B.NAMA, or from A.NAMA2 in the serial-swap
                ' member.
                gr13 = "B.NAMA"
                gr15 = "A.NAMA2"
                gr14 = "B.NAMA"
                gr16 = "C.NAMA"
            ElseIf CheckEdit34.Checked = True Then
                ' The group label at level 4 becomes NULL when the group code has no MKLPBARANG
                ' row.
                gr13 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
                gr15 = "CONCAT(A.KLP2, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=A.KLP2))"
                gr14 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
                gr16 = "CONCAT(C.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=C.KLP))"
            ElseIf CheckEdit35.Checked = True Then
                ' The warehouse name at level 4 comes from B.GD, or from A.GD2 for serial swaps.
                ' It is NULL for unknown codes.
                gr13 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
                gr15 = "(SELECT NAMA FROM MGUDANG WHERE KODE=A.GD2)"
                gr14 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
                gr16 = "(SELECT NAMA FROM MGUDANG WHERE KODE=C.GD)"
            End If

            ' Every run starts from an empty LTRLABARUGI, and the statements below only append to
            ' it. Nothing wraps them in a transaction. If a later statement fails, the message box
            ' shows the error, and rows already inserted by earlier statements stay in the table.
            ExecuteSQL("DELETE FROM LTRLABARUGI")
            ' INSERT ... SELECT fills columns by position, not by alias. So every SELECT below,
            ' and every member of a UNION ALL, must list exactly these 26 columns in this order.
            ' An alias only labels a value; it does not decide which column the value lands in.
            sSQL = "INSERT INTO LTRLABARUGI(SORT1,SORT2,SORT3,SORT4,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING)" & vbCrLf
            ' Index 1 of cboTransaksi takes sales only and index 2 returns only; any other index
            ' builds the combined set in the Else branch. The second pass repeats the same
            ' three-way split, so a new choice has to be added to both.
            If cboTransaksi.SelectedIndex = 1 Then
                ' One row per serial number. The inner join to TJUALC keeps only sale lines that
                ' have serial rows, and each serial row becomes its own output row. For a line
                ' with B.TRACKING=1, QTY is forced to 1 so the serial rows of one line add up to
                ' its quantity. When the second entry of cboGD_LR (index 1) is chosen, the cost
                ' column becomes C.HPP_SN2 ("HPP_SN" & "2"); any other choice reads C.HPP_SN.
                ' LABA_RUGI is price minus that cost, with a missing value read as 0. Example:
                ' 1,500,000 − 1,200,000 = 300,000.
                sSQL = sSQL & "SELECT " & gr1 & " AS SORT1," & gr5 & " AS SORT2," & gr9 & " AS SORT3," & gr13 & " AS SORT4,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,C.RECNUM,C.SN,IFNULL(C.HARGA_SN,0) AS HARGA_SN,IFNULL(C.HPP_SN" & IIf(cboGD_LR.SelectedIndex = "1", "2", "") & ",0) AS HPP_SN,(IFNULL(C.HARGA_SN,0)-IFNULL(C.HPP_SN" & IIf(cboGD_LR.SelectedIndex = "1", "2", "") & ",0)) AS LABA_RUGI,'Y' AS DETIL,'1' AS TRACKING FROM TJUALA A" & vbCrLf
                ' This INNER JOIN leaves out any invoice whose customer code has no MPELANGGAN
                ' row, so such sales never reach LTRLABARUGI.
                sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                ' An invoice whose salesman code is missing from MSALESMAN is also left out.
                ' MSALESMAN.NAMA fills the SALESMAN column.
                sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
                ' B holds the invoice lines. Joining on NO_FAKTUR gives one row per line before
                ' the serial join multiplies it.
                sSQL = sSQL & "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                ' Z links each line to its master item so the part-number filter can test Z.PN. A
                ' line whose KLP and KODE pair is not in MBARANG is dropped.
                sSQL = sSQL & "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
                ' C.RECNUM, not B.RECNUM, goes into the RECNUM column, so in this pass RECNUM
                ' identifies the serial row rather than the line.
                sSQL = sSQL & "INNER JOIN TJUALC C ON B.RECNUM=C.RECNUM_BARANG" & vbCrLf
                ' Both ends of the range are inclusive. DATE() drops the time part of A.TGL, so
                ' entries later in the day of dtTgl_s still count. MySQL reads the yyyy/MM/dd text
                ' as a date.
                sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                ' Customer filter. A From value alone picks one customer, and both boxes empty
                ' add no customer filter. Any other combination falls to BETWEEN. For example,
                ' From empty and To C050 gives BETWEEN '' AND 'C050'. Whatever is typed, when
                ' MSYSTEM.AD13 is "1", users other than ADMINISTRATOR see only their customers
                ' from MLOGIN_CUST. This block is repeated in every query below.
                If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                    ' This is an exact match on the From code. Nothing checks that the code
                    ' exists, so an unknown code yields no rows.
                    sSQL = sSQL & "AND A.PELANGGAN='" & EscapeSqlText(txtPelanggan_d.Text) & "' " & vbCrLf
                ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
                Else
                    ' BETWEEN compares customer codes as text, character by character. For
                    ' example, From C010 and To C050 also takes C0205: its third character 2 lies
                    ' between 1 and 5, so the rest is never compared.
                    sSQL = sSQL & "AND A.PELANGGAN BETWEEN '" & EscapeSqlText(txtPelanggan_d.Text) & "' AND '" & EscapeSqlText(txtPelanggan_s.Text) & "' " & vbCrLf
                End If
                ' GetFieldValue is called again for each member instead of once per run. Only the
                ' exact text 1 turns the restriction on; any other value, including an empty one,
                ' leaves all customers visible.
                If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                    ' The empty Then branch exempts ADMINISTRATOR. ToUpper makes that match
                    ' case-insensitive.
                    If sUserName.ToUpper = "ADMINISTRATOR" Then
                    Else
                        ' The IN subquery matches only customers mapped to this login, so a
                        ' login with no MLOGIN_CUST rows gets no lines from this query.
                        sSQL = sSQL & "AND A.PELANGGAN IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & EscapeSqlText(sUserName) & "') " & vbCrLf
                    End If
                End If
                ' This is an exact salesman code match. txtSalesman_EditValueChanged only shows
                ' the name, so an unknown code typed here still filters and returns no rows.
                If txtSalesman.Text <> "" Then sSQL = sSQL & "AND A.SALESMAN='" & EscapeSqlText(txtSalesman.Text) & "' " & vbCrLf
                ' The warehouse filter tests each line's B.GD, so one invoice can contribute some
                ' of its lines and not others.
                If txtGD.Text <> "" Then sSQL = sSQL & "AND B.GD='" & EscapeSqlText(txtGD.Text) & "' " & vbCrLf
                ' Invoice filter. From alone matches one invoice, and From with To gives a range.
                ' To without From adds no filter at all, unlike the customer filter above.
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    ' A single invoice is matched by its exact number.
                    sSQL = sSQL & "AND A.NO_FAKTUR='" & EscapeSqlText(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    ' Invoice numbers in a range compare as text, in the same way as customer
                    ' codes.
                    sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & EscapeSqlText(txtFaktur_d.Text) & "' AND '" & EscapeSqlText(txtFaktur_s.Text) & "' " & vbCrLf
                End If
                ' Part-number filter on MBARANG.PN. A % anywhere in From switches to LIKE on From
                ' alone. To without From falls to the Else branch and becomes BETWEEN '' AND To.
                ' These clauses end with a space but no line break; that trailing space keeps the
                ' next AND apart from the closing quote.
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    ' Only the From text is checked for %. What is typed in To plays no part in
                    ' choosing LIKE.
                    If txtPN_d.Text.Contains("%") Then
                        ' In LIKE mode, an underscore in the text also acts as a single-character
                        ' wildcard, because EscapeSqlText leaves it alone.
                        sSQL = sSQL & " AND Z.PN LIKE '" & EscapeSqlText(txtPN_d.Text) & "' "
                    Else
                        ' Without a %, From must equal the part number exactly. An underscore is
                        ' taken literally here, because = does not treat it as a wildcard.
                        sSQL = sSQL & " AND Z.PN='" & EscapeSqlText(txtPN_d.Text) & "' "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                Else
                    ' Once From holds a %, To is ignored and only the From pattern is used.
                    If txtPN_d.Text.Contains("%") Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & EscapeSqlText(txtPN_d.Text) & "' "
                    Else
                        ' This is the only part-number clause that ends with a line break. The
                        ' others rely on their trailing space to separate them from what follows.
                        sSQL = sSQL & " AND Z.PN BETWEEN '" & EscapeSqlText(txtPN_d.Text) & "' AND '" & EscapeSqlText(txtPN_s.Text) & "' " & vbCrLf
                    End If
                End If
                ' An item code filters on group and code together, so the code is matched only
                ' within whatever group is in txtKlpBarang. With only a group given, its INISIAL
                ' is looked up and every group whose INISIAL starts with it is taken. For example,
                ' a group with INISIAL HP also brings in groups whose INISIAL is HPA or HPB.
                If txtKodeBarang.Text <> "" Then
                    ' If a code is typed while the group box is empty, the clause becomes
                    ' B.KLP='', so only lines whose group is the empty text can match.
                    sSQL = sSQL & "AND B.KLP='" & EscapeSqlText(txtKlpBarang.Text) & "' AND B.KODE='" & EscapeSqlText(txtKodeBarang.Text) & "' " & vbCrLf
                Else
                    If txtKlpBarang.Text <> "" Then
                        ' The group's INISIAL is looked up again for each member that applies this
                        ' filter.
                        Dim Inisial As String = GetFieldValue("MKLPBARANG", "KODE='" & EscapeSqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                        ' An empty INISIAL leaves the pattern as a lone %, which matches every
                        ' group whose INISIAL is not NULL.
                        sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & EscapeSqlText(Inisial) & "%')" & vbCrLf
                    End If
                End If
            ElseIf cboTransaksi.SelectedIndex = 2 Then
                ' Return rows mirror sales with the sign turned. QTY is negative, and the price
                ' and cost are swapped into each other's columns, so LABA_RUGI = cost − price.
                ' Example: a serial sold at 1,500,000 with cost 1,200,000 and later returned gives
                ' HARGA_SN 1,200,000, HPP_SN 1,500,000 and LABA_RUGI −300,000. Summed with the
                ' sale row, this comes to 0. Returns always read C.HPP_SN; the cboGD_LR choice
                ' does not apply here.
                sSQL = sSQL & "SELECT " & gr1 & " AS SORT1," & gr5 & " AS SORT2," & gr9 & " AS SORT3," & gr13 & " AS SORT4,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN -1 ELSE B.QTY*-1 END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,C.RECNUM,C.SN,IFNULL(C.HPP_SN,0) AS HARGA_SN,IFNULL(C.HARGA_SN,0) AS HPP_SN,(IFNULL(C.HPP_SN,0)-IFNULL(C.HARGA_SN,0)) AS LABA_RUGI,'Y' AS DETIL,'1' AS TRACKING FROM TRETURJUALA A" & vbCrLf
                ' Return headers need a customer code found in MPELANGGAN, like sales headers, or
                ' the return is dropped.
                sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
                ' TRETURJUALB holds the return lines, joined on the return document number.
                sSQL = sSQL & "INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL = sSQL & "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
                ' Each returned serial becomes its own row with QTY −1. A line with two returned
                ' serials therefore gives two rows that total −2.
                sSQL = sSQL & "INNER JOIN TRETURJUALC C ON B.RECNUM=C.RECNUM_BARANG" & vbCrLf
                ' The range tests the return document's own date. A return inside the range is
                ' counted even when its sale falls outside it.
                sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                    sSQL = sSQL & "AND A.PELANGGAN='" & EscapeSqlText(txtPelanggan_d.Text) & "' " & vbCrLf
                ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
                Else
                    sSQL = sSQL & "AND A.PELANGGAN BETWEEN '" & EscapeSqlText(txtPelanggan_d.Text) & "' AND '" & EscapeSqlText(txtPelanggan_s.Text) & "' " & vbCrLf
                End If
                If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                    If sUserName.ToUpper = "ADMINISTRATOR" Then
                    Else
                        ' The same MLOGIN_CUST restriction applies to returns, keyed on the
                        ' customer of the return.
                        sSQL = sSQL & "AND A.PELANGGAN IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & EscapeSqlText(sUserName) & "') " & vbCrLf
                    End If
                End If
                If txtSalesman.Text <> "" Then sSQL = sSQL & "AND A.SALESMAN='" & EscapeSqlText(txtSalesman.Text) & "' " & vbCrLf
                ' For returns, the warehouse test reads the return line's B.GD.
                If txtGD.Text <> "" Then sSQL = sSQL & "AND B.GD='" & EscapeSqlText(txtGD.Text) & "' " & vbCrLf
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR='" & EscapeSqlText(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & EscapeSqlText(txtFaktur_d.Text) & "' AND '" & EscapeSqlText(txtFaktur_s.Text) & "' " & vbCrLf
                End If
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & EscapeSqlText(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN='" & EscapeSqlText(txtPN_d.Text) & "' "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                Else
                    If txtPN_d.Text.Contains("%") Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & EscapeSqlText(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN BETWEEN '" & EscapeSqlText(txtPN_d.Text) & "' AND '" & EscapeSqlText(txtPN_s.Text) & "' " & vbCrLf
                    End If
                End If
                If txtKodeBarang.Text <> "" Then
                    sSQL = sSQL & "AND B.KLP='" & EscapeSqlText(txtKlpBarang.Text) & "' AND B.KODE='" & EscapeSqlText(txtKodeBarang.Text) & "' " & vbCrLf
                Else
                    If txtKlpBarang.Text <> "" Then
                        Dim Inisial As String = GetFieldValue("MKLPBARANG", "KODE='" & EscapeSqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                        sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & EscapeSqlText(Inisial) & "%')" & vbCrLf
                    End If
                End If
            Else
                ' Combined set: sales, exchange additions, returns, replacements and serial swaps.
                ' UNION ALL keeps every row, including identical ones. Each member carries its own
                ' copy of the filter block because a WHERE applies only to its own SELECT.
                sSQL = sSQL & "SELECT " & gr1 & " AS SORT1," & gr5 & " AS SORT2," & gr9 & " AS SORT3," & gr13 & " AS SORT4,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,C.RECNUM,C.SN,IFNULL(C.HARGA_SN,0) AS HARGA_SN,IFNULL(C.HPP_SN" & IIf(cboGD_LR.SelectedIndex = "1", "2", "") & ",0) AS HPP_SN,(IFNULL(C.HARGA_SN,0)-IFNULL(C.HPP_SN" & IIf(cboGD_LR.SelectedIndex = "1", "2", "") & ",0)) AS LABA_RUGI,'Y' AS DETIL,'1' AS TRACKING FROM TJUALA A" & vbCrLf
                ' This first member of the combined set matches the sales-only query, including
                ' the cboGD_LR choice of cost column.
                sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL = sSQL & "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN TJUALC C ON B.RECNUM=C.RECNUM_BARANG" & vbCrLf
                ' Each member of the UNION repeats the date range because each SELECT has its own
                ' WHERE.
                sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                    sSQL = sSQL & "AND A.PELANGGAN='" & EscapeSqlText(txtPelanggan_d.Text) & "' " & vbCrLf
                ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
                Else
                    sSQL = sSQL & "AND A.PELANGGAN BETWEEN '" & EscapeSqlText(txtPelanggan_d.Text) & "' AND '" & EscapeSqlText(txtPelanggan_s.Text) & "' " & vbCrLf
                End If
                If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                    If sUserName.ToUpper = "ADMINISTRATOR" Then
                    Else
                        sSQL = sSQL & "AND A.PELANGGAN IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & EscapeSqlText(sUserName) & "') " & vbCrLf
                    End If
                End If
                If txtSalesman.Text <> "" Then sSQL = sSQL & "AND A.SALESMAN='" & EscapeSqlText(txtSalesman.Text) & "' " & vbCrLf
                If txtGD.Text <> "" Then sSQL = sSQL & "AND B.GD='" & EscapeSqlText(txtGD.Text) & "' " & vbCrLf
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR='" & EscapeSqlText(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & EscapeSqlText(txtFaktur_d.Text) & "' AND '" & EscapeSqlText(txtFaktur_s.Text) & "' " & vbCrLf
                End If
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & EscapeSqlText(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN='" & EscapeSqlText(txtPN_d.Text) & "' "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                Else
                    If txtPN_d.Text.Contains("%") Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & EscapeSqlText(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN BETWEEN '" & EscapeSqlText(txtPN_d.Text) & "' AND '" & EscapeSqlText(txtPN_s.Text) & "' " & vbCrLf
                    End If
                End If
                If txtKodeBarang.Text <> "" Then
                    sSQL = sSQL & "AND B.KLP='" & EscapeSqlText(txtKlpBarang.Text) & "' AND B.KODE='" & EscapeSqlText(txtKodeBarang.Text) & "' " & vbCrLf
                Else
                    If txtKlpBarang.Text <> "" Then
                        Dim Inisial As String = GetFieldValue("MKLPBARANG", "KODE='" & EscapeSqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                        sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & EscapeSqlText(Inisial) & "%')" & vbCrLf
                    End If
                End If
                ' The clause before this may end with a space and no line break. That space keeps
                ' UNION ALL apart from the closing quote.
                sSQL = sSQL & "UNION ALL" & vbCrLf
                ' Exchange additions take only lines with TIPE_BARANG 'K'; that test opens the
                ' WHERE. The cost here is always C.HPP_SN, whatever cboGD_LR says.
                sSQL = sSQL & "SELECT " & gr1 & " AS SORT1," & gr5 & " AS SORT2," & gr9 & " AS SORT3," & gr13 & " AS SORT4,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,C.RECNUM,C.SN,IFNULL(C.HARGA_SN,0) AS HARGA_SN,IFNULL(C.HPP_SN,0) AS HPP_SN,(IFNULL(C.HARGA_SN,0)-IFNULL(C.HPP_SN,0)) AS LABA_RUGI,'Y' AS DETIL,'1' AS TRACKING FROM TTUKARTAMBAHA A" & vbCrLf
                ' Exchange-addition headers need customer and salesman codes found in the master
                ' tables, as sales do.
                sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN TTUKARTAMBAHB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL = sSQL & "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
                ' TTUKARTAMBAHC supplies the serial rows, so each serial gives one output row, as
                ' in sales.
                sSQL = sSQL & "INNER JOIN TTUKARTAMBAHC C ON B.RECNUM=C.RECNUM_BARANG" & vbCrLf
                sSQL = sSQL & "WHERE B.TIPE_BARANG='K' AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                    sSQL = sSQL & "AND A.PELANGGAN='" & EscapeSqlText(txtPelanggan_d.Text) & "' " & vbCrLf
                ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
                Else
                    sSQL = sSQL & "AND A.PELANGGAN BETWEEN '" & EscapeSqlText(txtPelanggan_d.Text) & "' AND '" & EscapeSqlText(txtPelanggan_s.Text) & "' " & vbCrLf
                End If
                If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                    If sUserName.ToUpper = "ADMINISTRATOR" Then
                    Else
                        sSQL = sSQL & "AND A.PELANGGAN IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & EscapeSqlText(sUserName) & "') " & vbCrLf
                    End If
                End If
                If txtSalesman.Text <> "" Then sSQL = sSQL & "AND A.SALESMAN='" & EscapeSqlText(txtSalesman.Text) & "' " & vbCrLf
                If txtGD.Text <> "" Then sSQL = sSQL & "AND B.GD='" & EscapeSqlText(txtGD.Text) & "' " & vbCrLf
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR='" & EscapeSqlText(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & EscapeSqlText(txtFaktur_d.Text) & "' AND '" & EscapeSqlText(txtFaktur_s.Text) & "' " & vbCrLf
                End If
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & EscapeSqlText(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN='" & EscapeSqlText(txtPN_d.Text) & "' "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                Else
                    If txtPN_d.Text.Contains("%") Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & EscapeSqlText(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN BETWEEN '" & EscapeSqlText(txtPN_d.Text) & "' AND '" & EscapeSqlText(txtPN_s.Text) & "' " & vbCrLf
                    End If
                End If
                If txtKodeBarang.Text <> "" Then
                    sSQL = sSQL & "AND B.KLP='" & EscapeSqlText(txtKlpBarang.Text) & "' AND B.KODE='" & EscapeSqlText(txtKodeBarang.Text) & "' " & vbCrLf
                Else
                    If txtKlpBarang.Text <> "" Then
                        Dim Inisial As String = GetFieldValue("MKLPBARANG", "KODE='" & EscapeSqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                        sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & EscapeSqlText(Inisial) & "%')" & vbCrLf
                    End If
                End If
                ' UNION ALL keeps a return row even when it matches another member's row exactly,
                ' so sale and return amounts can offset when summed.
                sSQL = sSQL & "UNION ALL" & vbCrLf
                ' These are the same sign-turned return rows as under the returns-only choice.
                sSQL = sSQL & "SELECT " & gr1 & " AS SORT1," & gr5 & " AS SORT2," & gr9 & " AS SORT3," & gr13 & " AS SORT4,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN -1 ELSE B.QTY*-1 END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,C.RECNUM,C.SN,IFNULL(C.HPP_SN,0) AS HARGA_SN,IFNULL(C.HARGA_SN,0) AS HPP_SN,(IFNULL(C.HPP_SN,0)-IFNULL(C.HARGA_SN,0)) AS LABA_RUGI,'Y' AS DETIL,'1' AS TRACKING FROM TRETURJUALA A" & vbCrLf
                sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL = sSQL & "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
                ' The return member reads its serial rows from TRETURJUALC, with price and cost
                ' swapped.
                sSQL = sSQL & "INNER JOIN TRETURJUALC C ON B.RECNUM=C.RECNUM_BARANG" & vbCrLf
                ' As in the returns-only query, returns are filtered by the return document's
                ' date.
                sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                    sSQL = sSQL & "AND A.PELANGGAN='" & EscapeSqlText(txtPelanggan_d.Text) & "' " & vbCrLf
                ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
                Else
                    sSQL = sSQL & "AND A.PELANGGAN BETWEEN '" & EscapeSqlText(txtPelanggan_d.Text) & "' AND '" & EscapeSqlText(txtPelanggan_s.Text) & "' " & vbCrLf
                End If
                If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                    If sUserName.ToUpper = "ADMINISTRATOR" Then
                    Else
                        sSQL = sSQL & "AND A.PELANGGAN IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & EscapeSqlText(sUserName) & "') " & vbCrLf
                    End If
                End If
                If txtSalesman.Text <> "" Then sSQL = sSQL & "AND A.SALESMAN='" & EscapeSqlText(txtSalesman.Text) & "' " & vbCrLf
                If txtGD.Text <> "" Then sSQL = sSQL & "AND B.GD='" & EscapeSqlText(txtGD.Text) & "' " & vbCrLf
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR='" & EscapeSqlText(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & EscapeSqlText(txtFaktur_d.Text) & "' AND '" & EscapeSqlText(txtFaktur_s.Text) & "' " & vbCrLf
                End If
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & EscapeSqlText(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN='" & EscapeSqlText(txtPN_d.Text) & "' "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                Else
                    If txtPN_d.Text.Contains("%") Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & EscapeSqlText(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN BETWEEN '" & EscapeSqlText(txtPN_d.Text) & "' AND '" & EscapeSqlText(txtPN_s.Text) & "' " & vbCrLf
                    End If
                End If
                If txtKodeBarang.Text <> "" Then
                    sSQL = sSQL & "AND B.KLP='" & EscapeSqlText(txtKlpBarang.Text) & "' AND B.KODE='" & EscapeSqlText(txtKodeBarang.Text) & "' " & vbCrLf
                Else
                    If txtKlpBarang.Text <> "" Then
                        Dim Inisial As String = GetFieldValue("MKLPBARANG", "KODE='" & EscapeSqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                        sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & EscapeSqlText(Inisial) & "%')" & vbCrLf
                    End If
                End If
                sSQL = sSQL & "UNION ALL" & vbCrLf
                ' TGANTIRETUR rows count as positive, like sales, with C.HPP_SN as the cost.
                sSQL = sSQL & "SELECT " & gr1 & " AS SORT1," & gr5 & " AS SORT2," & gr9 & " AS SORT3," & gr13 & " AS SORT4,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,C.RECNUM,C.SN,IFNULL(C.HARGA_SN,0) AS HARGA_SN,IFNULL(C.HPP_SN,0) AS HPP_SN,(IFNULL(C.HARGA_SN,0)-IFNULL(C.HPP_SN,0)) AS LABA_RUGI,'Y' AS DETIL,'1' AS TRACKING FROM TGANTIRETURA A" & vbCrLf
                ' Replacement headers need customer and salesman codes found in the master tables.
                sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL = sSQL & "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
                ' TGANTIRETURC links serials to replacement lines through RECNUM_BARANG, as the
                ' other C tables do.
                sSQL = sSQL & "INNER JOIN TGANTIRETURC C ON B.RECNUM=C.RECNUM_BARANG" & vbCrLf
                ' Replacement documents are filtered by their own TGL.
                sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                    sSQL = sSQL & "AND A.PELANGGAN='" & EscapeSqlText(txtPelanggan_d.Text) & "' " & vbCrLf
                ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
                Else
                    sSQL = sSQL & "AND A.PELANGGAN BETWEEN '" & EscapeSqlText(txtPelanggan_d.Text) & "' AND '" & EscapeSqlText(txtPelanggan_s.Text) & "' " & vbCrLf
                End If
                If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                    If sUserName.ToUpper = "ADMINISTRATOR" Then
                    Else
                        sSQL = sSQL & "AND A.PELANGGAN IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & EscapeSqlText(sUserName) & "') " & vbCrLf
                    End If
                End If
                If txtSalesman.Text <> "" Then sSQL = sSQL & "AND A.SALESMAN='" & EscapeSqlText(txtSalesman.Text) & "' " & vbCrLf
                If txtGD.Text <> "" Then sSQL = sSQL & "AND B.GD='" & EscapeSqlText(txtGD.Text) & "' " & vbCrLf
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR='" & EscapeSqlText(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & EscapeSqlText(txtFaktur_d.Text) & "' AND '" & EscapeSqlText(txtFaktur_s.Text) & "' " & vbCrLf
                End If
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & EscapeSqlText(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN='" & EscapeSqlText(txtPN_d.Text) & "' "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                Else
                    If txtPN_d.Text.Contains("%") Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & EscapeSqlText(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN BETWEEN '" & EscapeSqlText(txtPN_d.Text) & "' AND '" & EscapeSqlText(txtPN_s.Text) & "' " & vbCrLf
                    End If
                End If
                If txtKodeBarang.Text <> "" Then
                    sSQL = sSQL & "AND B.KLP='" & EscapeSqlText(txtKlpBarang.Text) & "' AND B.KODE='" & EscapeSqlText(txtKodeBarang.Text) & "' " & vbCrLf
                Else
                    If txtKlpBarang.Text <> "" Then
                        Dim Inisial As String = GetFieldValue("MKLPBARANG", "KODE='" & EscapeSqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                        sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & EscapeSqlText(Inisial) & "%')" & vbCrLf
                    End If
                End If
                sSQL = sSQL & "UNION ALL" & vbCrLf
                ' Serial swaps have no detail tables; every column comes from TTUKARSNJUAL under
                ' the single alias A. The derived table adds '' AS SALESMAN so that grouping
                ' expressions reading A.SALESMAN still resolve. This member takes
                ' gr3/gr7/gr11/gr15 because those read A.NAMA2, A.KLP2 and A.GD2 where the other
                ' members read B columns. Each swap counts as one unit: QTY and RECNUM are 1, DISC
                ' is 0, TOTAL is the price and SN is SN_LAMA. There is no MSALESMAN join, and the
                ' salesman filter is not applied to these rows.
                sSQL = sSQL & "SELECT " & gr3 & " AS SORT1," & gr7 & " AS SORT2," & gr11 & " AS SORT3," & gr15 & " AS SORT4,A.NO_FAKTUR,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,'' AS SALESMAN,A.KLP,A.KODE,A.NAMA,A.GD,1 AS QTY,MBARANG.SATUAN,A.HARGA,0 AS DISC,A.HARGA AS TOTAL,1 AS RECNUM,SN_LAMA AS SN,A.HARGA_SN AS HARGA_SN,IFNULL(A.HPP_SN,0) AS HPP_SN,A.HARGA_SN-IFNULL(A.HPP_SN,0) AS LABA_RUGI,'Y' AS DETIL,'1' AS TRACKING FROM(SELECT *,'' AS SALESMAN FROM TTUKARSNJUAL) A" & vbCrLf
                ' MBARANG is joined here under its own name rather than as Z, so the part-number
                ' filters below read MBARANG.PN. It also supplies the SATUAN column for swap rows.
                sSQL = sSQL & "INNER JOIN MBARANG ON A.KLP=MBARANG.KLP AND A.KODE=MBARANG.KODE" & vbCrLf
                ' A swap whose customer code has no MPELANGGAN row is dropped. MPELANGGAN.NAMA
                ' fills NRELASI.
                sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                ' Swaps are filtered on TTUKARSNJUAL's own TGL.
                sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                    sSQL = sSQL & "AND A.PELANGGAN='" & EscapeSqlText(txtPelanggan_d.Text) & "' " & vbCrLf
                ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
                Else
                    sSQL = sSQL & "AND A.PELANGGAN BETWEEN '" & EscapeSqlText(txtPelanggan_d.Text) & "' AND '" & EscapeSqlText(txtPelanggan_s.Text) & "' " & vbCrLf
                End If
                If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                    If sUserName.ToUpper = "ADMINISTRATOR" Then
                    Else
                        ' The customer restriction tests the swap's own PELANGGAN column.
                        sSQL = sSQL & "AND A.PELANGGAN IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & EscapeSqlText(sUserName) & "') " & vbCrLf
                    End If
                End If
                ' The warehouse filter reads A.GD because this member has no B alias.
                If txtGD.Text <> "" Then sSQL = sSQL & "AND A.GD='" & EscapeSqlText(txtGD.Text) & "' " & vbCrLf
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    ' The invoice filter matches TTUKARSNJUAL's NO_FAKTUR.
                    sSQL = sSQL & "AND A.NO_FAKTUR='" & EscapeSqlText(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & EscapeSqlText(txtFaktur_d.Text) & "' AND '" & EscapeSqlText(txtFaktur_s.Text) & "' " & vbCrLf
                End If
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") Then
                        ' This uses the same LIKE rule as the other members, tested against
                        ' MBARANG.PN.
                        sSQL = sSQL & " AND MBARANG.PN LIKE '" & EscapeSqlText(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND MBARANG.PN='" & EscapeSqlText(txtPN_d.Text) & "' "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                Else
                    If txtPN_d.Text.Contains("%") Then
                        sSQL = sSQL & " AND MBARANG.PN LIKE '" & EscapeSqlText(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND MBARANG.PN BETWEEN '" & EscapeSqlText(txtPN_d.Text) & "' AND '" & EscapeSqlText(txtPN_s.Text) & "' " & vbCrLf
                    End If
                End If
                If txtKodeBarang.Text <> "" Then
                    ' The item filter tests A.KLP and A.KODE, while this member's grouping reads
                    ' A.KLP2, A.NAMA2 and A.GD2. The filter and the grouping can therefore look at
                    ' different columns of the same swap.
                    sSQL = sSQL & "AND A.KLP='" & EscapeSqlText(txtKlpBarang.Text) & "' AND A.KODE='" & EscapeSqlText(txtKodeBarang.Text) & "' " & vbCrLf
                Else
                    If txtKlpBarang.Text <> "" Then
                        Dim Inisial As String = GetFieldValue("MKLPBARANG", "KODE='" & EscapeSqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                        sSQL = sSQL & "AND A.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & EscapeSqlText(Inisial) & "%')" & vbCrLf
                    End If
                End If
            End If
            ' The whole serial-level query runs as one statement. A failure in any UNION member,
            ' for example a grouping expression naming an alias that member lacks, inserts none of
            ' its rows.
            ExecuteSQL(sSQL)

            ' Second pass: lines without serial detail. The five refund and retur columns are
            ' filled with blanks and zeros. Each SELECT reads only lines whose B.TRACKING is '2'
            ' and writes TRACKING '2'. The QTY CASE on TRACKING=1 therefore never takes its THEN
            ' branch here, and QTY is always the ELSE value.
            sSQL = "INSERT INTO LTRLABARUGI(SORT1,SORT2,SORT3,SORT4,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,REFUND_KET,REFUND_BELI,REFUND_JUAL,RETUR_KET,RETUR)" & vbCrLf
            ' The split for this pass is index 1 sales, index 2 returns, and any other index the
            ' combined set. The combined set here also brings in exchange, replacement and
            ' point-of-sale lines.
            If cboTransaksi.SelectedIndex = 1 Then
                ' HARGA_SN rebuilds the line's selling value from B.TOTAL. It subtracts the header
                ' DISC_PERSEN and adds HONGKOS, the header PPN percentage and HLAIN2, each part
                ' truncated to whole units. Both percentages are taken of B.HARGA. Example: TOTAL
                ' 1,000,000, HARGA 1,000,000, DISC_PERSEN 2, PPN 10, HONGKOS 5,000.75, HLAIN2 0
                ' gives 1,000,000 − 20,000 + 5,000 + 100,000 + 0 = 1,085,000. With HPP 900,000,
                ' LABA_RUGI is 185,000. A NULL B.TOTAL makes HARGA_SN NULL, while the outer IFNULL
                ' turns LABA_RUGI into 0.
                sSQL = sSQL & "SELECT " & gr1 & " AS SORT1," & gr5 & " AS SORT2," & gr9 & " AS SORT3," & gr13 & " AS SORT4,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,B.TOTAL-TRUNCATE((IFNULL(A.DISC_PERSEN,0)/100)*B.HARGA,0)+TRUNCATE(IFNULL(B.HONGKOS,0),0)+TRUNCATE((IFNULL(A.PPN,0)/100)*B.HARGA,0)+TRUNCATE(IFNULL(B.HLAIN2,0),0) AS HARGA_SN,IFNULL(B.HPP,0) AS HPP_SN,IFNULL((B.TOTAL-TRUNCATE((IFNULL(A.DISC_PERSEN,0)/100)*B.HARGA,0)+TRUNCATE(IFNULL(B.HONGKOS,0),0)+TRUNCATE((IFNULL(A.PPN,0)/100)*B.HARGA,0)+TRUNCATE(IFNULL(B.HLAIN2,0),0))-IFNULL(B.HPP,0),0) AS LABA_RUGI,'Y' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TJUALA A" & vbCrLf
                ' The customer and salesman joins are inner, as in the serial pass, so headers
                ' with unknown codes are left out.
                sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                ' No C table is joined, so each line gives exactly one row, and B.RECNUM, the
                ' line's own number, goes into RECNUM.
                sSQL = sSQL & "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
                ' Only lines with B.TRACKING '2' are read here. The first pass reached lines
                ' through their C rows instead.
                sSQL = sSQL & "WHERE B.TRACKING='2'" & vbCrLf
                ' The date test is joined to the TRACKING test with AND, so a line must meet both.
                sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                    sSQL = sSQL & "AND A.PELANGGAN='" & EscapeSqlText(txtPelanggan_d.Text) & "' " & vbCrLf
                ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
                Else
                    sSQL = sSQL & "AND A.PELANGGAN BETWEEN '" & EscapeSqlText(txtPelanggan_d.Text) & "' AND '" & EscapeSqlText(txtPelanggan_s.Text) & "' " & vbCrLf
                End If
                If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                    If sUserName.ToUpper = "ADMINISTRATOR" Then
                    Else
                        sSQL = sSQL & "AND A.PELANGGAN IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & EscapeSqlText(sUserName) & "') " & vbCrLf
                    End If
                End If
                If txtSalesman.Text <> "" Then sSQL = sSQL & "AND A.SALESMAN='" & EscapeSqlText(txtSalesman.Text) & "' " & vbCrLf
                If txtGD.Text <> "" Then sSQL = sSQL & "AND B.GD='" & EscapeSqlText(txtGD.Text) & "' " & vbCrLf
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR='" & EscapeSqlText(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & EscapeSqlText(txtFaktur_d.Text) & "' AND '" & EscapeSqlText(txtFaktur_s.Text) & "' " & vbCrLf
                End If
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & EscapeSqlText(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN='" & EscapeSqlText(txtPN_d.Text) & "' "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                Else
                    If txtPN_d.Text.Contains("%") Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & EscapeSqlText(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN BETWEEN '" & EscapeSqlText(txtPN_d.Text) & "' AND '" & EscapeSqlText(txtPN_s.Text) & "' " & vbCrLf
                    End If
                End If
                If txtKodeBarang.Text <> "" Then
                    sSQL = sSQL & "AND B.KLP='" & EscapeSqlText(txtKlpBarang.Text) & "' AND B.KODE='" & EscapeSqlText(txtKodeBarang.Text) & "' " & vbCrLf
                Else
                    If txtKlpBarang.Text <> "" Then
                        Dim Inisial As String = GetFieldValue("MKLPBARANG", "KODE='" & EscapeSqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                        sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & EscapeSqlText(Inisial) & "%')" & vbCrLf
                    End If
                End If
            ElseIf cboTransaksi.SelectedIndex = 2 Then
                ' Return lines are negated as a whole: QTY, HARGA_SN, HPP_SN and LABA_RUGI all
                ' carry a minus sign. HARGA_SN takes B.TOTAL, removes the truncated HPPN and adds
                ' the truncated HLAIN2; neither is wrapped in IFNULL. Example: TOTAL 550,000, HPPN
                ' 50,000.6, HLAIN2 0 and HPP 400,000 give HARGA_SN −(550,000 − 50,000) = −500,000,
                ' HPP_SN −400,000 and LABA_RUGI −100,000.
                sSQL = sSQL & "SELECT " & gr1 & " AS SORT1," & gr5 & " AS SORT2," & gr9 & " AS SORT3," & gr13 & " AS SORT4,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY*-1 END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,(B.TOTAL-TRUNCATE(B.HPPN,0)+TRUNCATE(B.HLAIN2,0))*-1 AS HARGA_SN,IFNULL(B.HPP,0)*-1 AS HPP_SN,(IFNULL((B.TOTAL-TRUNCATE(B.HPPN,0)+TRUNCATE(B.HLAIN2,0))-IFNULL(B.HPP,0),0))*-1 AS LABA_RUGI,'Y' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TRETURJUALA A" & vbCrLf
                ' Return headers in this pass also need customer and salesman codes found in the
                ' master tables.
                sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
                ' Return lines come from TRETURJUALB, joined on the return document number.
                sSQL = sSQL & "INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL = sSQL & "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
                sSQL = sSQL & "WHERE B.TRACKING='2'" & vbCrLf
                ' Returns are dated by the return document, not by the original sale.
                sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                    sSQL = sSQL & "AND A.PELANGGAN='" & EscapeSqlText(txtPelanggan_d.Text) & "' " & vbCrLf
                ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
                Else
                    sSQL = sSQL & "AND A.PELANGGAN BETWEEN '" & EscapeSqlText(txtPelanggan_d.Text) & "' AND '" & EscapeSqlText(txtPelanggan_s.Text) & "' " & vbCrLf
                End If
                If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                    If sUserName.ToUpper = "ADMINISTRATOR" Then
                    Else
                        sSQL = sSQL & "AND A.PELANGGAN IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & EscapeSqlText(sUserName) & "') " & vbCrLf
                    End If
                End If
                If txtSalesman.Text <> "" Then sSQL = sSQL & "AND A.SALESMAN='" & EscapeSqlText(txtSalesman.Text) & "' " & vbCrLf
                If txtGD.Text <> "" Then sSQL = sSQL & "AND B.GD='" & EscapeSqlText(txtGD.Text) & "' " & vbCrLf
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR='" & EscapeSqlText(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & EscapeSqlText(txtFaktur_d.Text) & "' AND '" & EscapeSqlText(txtFaktur_s.Text) & "' " & vbCrLf
                End If
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & EscapeSqlText(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN='" & EscapeSqlText(txtPN_d.Text) & "' "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                Else
                    If txtPN_d.Text.Contains("%") Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & EscapeSqlText(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN BETWEEN '" & EscapeSqlText(txtPN_d.Text) & "' AND '" & EscapeSqlText(txtPN_s.Text) & "' " & vbCrLf
                    End If
                End If
                If txtKodeBarang.Text <> "" Then
                    sSQL = sSQL & "AND B.KLP='" & EscapeSqlText(txtKlpBarang.Text) & "' AND B.KODE='" & EscapeSqlText(txtKodeBarang.Text) & "' " & vbCrLf
                Else
                    If txtKlpBarang.Text <> "" Then
                        Dim Inisial As String = GetFieldValue("MKLPBARANG", "KODE='" & EscapeSqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                        sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & EscapeSqlText(Inisial) & "%')" & vbCrLf
                    End If
                End If
            Else
                ' The formula and filters match the sales-only branch above.
                sSQL = sSQL & "SELECT " & gr1 & " AS SORT1," & gr5 & " AS SORT2," & gr9 & " AS SORT3," & gr13 & " AS SORT4,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,B.TOTAL-TRUNCATE((IFNULL(A.DISC_PERSEN,0)/100)*B.HARGA,0)+TRUNCATE(IFNULL(B.HONGKOS,0),0)+TRUNCATE((IFNULL(A.PPN,0)/100)*B.HARGA,0)+TRUNCATE(IFNULL(B.HLAIN2,0),0) AS HARGA_SN,IFNULL(B.HPP,0) AS HPP_SN,IFNULL((B.TOTAL-TRUNCATE((IFNULL(A.DISC_PERSEN,0)/100)*B.HARGA,0)+TRUNCATE(IFNULL(B.HONGKOS,0),0)+TRUNCATE((IFNULL(A.PPN,0)/100)*B.HARGA,0)+TRUNCATE(IFNULL(B.HLAIN2,0),0))-IFNULL(B.HPP,0),0) AS LABA_RUGI,'Y' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TJUALA A" & vbCrLf
                ' This sales member uses the same joins, formula and TRACKING '2' test as the
                ' sales-only branch.
                sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL = sSQL & "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
                sSQL = sSQL & "WHERE B.TRACKING='2'" & vbCrLf
                sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                    sSQL = sSQL & "AND A.PELANGGAN='" & EscapeSqlText(txtPelanggan_d.Text) & "' " & vbCrLf
                ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
                Else
                    sSQL = sSQL & "AND A.PELANGGAN BETWEEN '" & EscapeSqlText(txtPelanggan_d.Text) & "' AND '" & EscapeSqlText(txtPelanggan_s.Text) & "' " & vbCrLf
                End If
                If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                    If sUserName.ToUpper = "ADMINISTRATOR" Then
                    Else
                        sSQL = sSQL & "AND A.PELANGGAN IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & EscapeSqlText(sUserName) & "') " & vbCrLf
                    End If
                End If
                If txtSalesman.Text <> "" Then sSQL = sSQL & "AND A.SALESMAN='" & EscapeSqlText(txtSalesman.Text) & "' " & vbCrLf
                If txtGD.Text <> "" Then sSQL = sSQL & "AND B.GD='" & EscapeSqlText(txtGD.Text) & "' " & vbCrLf
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR='" & EscapeSqlText(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & EscapeSqlText(txtFaktur_d.Text) & "' AND '" & EscapeSqlText(txtFaktur_s.Text) & "' " & vbCrLf
                End If
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & EscapeSqlText(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN='" & EscapeSqlText(txtPN_d.Text) & "' "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                Else
                    If txtPN_d.Text.Contains("%") Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & EscapeSqlText(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN BETWEEN '" & EscapeSqlText(txtPN_d.Text) & "' AND '" & EscapeSqlText(txtPN_s.Text) & "' " & vbCrLf
                    End If
                End If
                If txtKodeBarang.Text <> "" Then
                    sSQL = sSQL & "AND B.KLP='" & EscapeSqlText(txtKlpBarang.Text) & "' AND B.KODE='" & EscapeSqlText(txtKodeBarang.Text) & "' " & vbCrLf
                Else
                    If txtKlpBarang.Text <> "" Then
                        Dim Inisial As String = GetFieldValue("MKLPBARANG", "KODE='" & EscapeSqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                        sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & EscapeSqlText(Inisial) & "%')" & vbCrLf
                    End If
                End If

                ' UNION ALL adds the exchange lines. Each member keeps its own WHERE, so the
                ' filters below are repeated.
                sSQL = sSQL & "UNION ALL" & vbCrLf
                ' Exchange lines price each unit after the three line discounts, then multiply by
                ' QTY. B.HPP is subtracted as stored, without QTY. Missing discounts count as 0,
                ' and a NULL HARGA makes the price 0. Example: HARGA 100,000, discounts 5,000,
                ' 2,000 and NULL, and QTY 3 give HARGA_SN (100,000 − 7,000) × 3 = 279,000. With
                ' HPP 240,000, LABA_RUGI is 39,000.
                sSQL = sSQL & "SELECT " & gr1 & " AS SORT1," & gr5 & " AS SORT2," & gr9 & " AS SORT3," & gr13 & " AS SORT4,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY AS HARGA_SN,IFNULL(B.HPP,0) AS HPP_SN,IFNULL((IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY)-IFNULL(B.HPP,0),0) AS LABA_RUGI,'Y' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TTUKARTAMBAHA A" & vbCrLf
                ' Exchange headers need customer and salesman codes found in the master tables.
                sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
                ' TTUKARTAMBAHB lines are read directly. No serial table is joined, so each line
                ' gives one row.
                sSQL = sSQL & "INNER JOIN TTUKARTAMBAHB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL = sSQL & "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
                ' Exchange lines are again limited to TIPE_BARANG 'K'.
                sSQL = sSQL & "WHERE B.TIPE_BARANG='K' AND B.TRACKING='2'" & vbCrLf
                ' Exchange documents are dated by their own TGL.
                sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                    sSQL = sSQL & "AND A.PELANGGAN='" & EscapeSqlText(txtPelanggan_d.Text) & "' " & vbCrLf
                ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
                Else
                    sSQL = sSQL & "AND A.PELANGGAN BETWEEN '" & EscapeSqlText(txtPelanggan_d.Text) & "' AND '" & EscapeSqlText(txtPelanggan_s.Text) & "' " & vbCrLf
                End If
                If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                    If sUserName.ToUpper = "ADMINISTRATOR" Then
                    Else
                        sSQL = sSQL & "AND A.PELANGGAN IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & EscapeSqlText(sUserName) & "') " & vbCrLf
                    End If
                End If
                If txtSalesman.Text <> "" Then sSQL = sSQL & "AND A.SALESMAN='" & EscapeSqlText(txtSalesman.Text) & "' " & vbCrLf
                If txtGD.Text <> "" Then sSQL = sSQL & "AND B.GD='" & EscapeSqlText(txtGD.Text) & "' " & vbCrLf
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR='" & EscapeSqlText(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & EscapeSqlText(txtFaktur_d.Text) & "' AND '" & EscapeSqlText(txtFaktur_s.Text) & "' " & vbCrLf
                End If
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & EscapeSqlText(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN='" & EscapeSqlText(txtPN_d.Text) & "' "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                Else
                    If txtPN_d.Text.Contains("%") Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & EscapeSqlText(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN BETWEEN '" & EscapeSqlText(txtPN_d.Text) & "' AND '" & EscapeSqlText(txtPN_s.Text) & "' " & vbCrLf
                    End If
                End If
                If txtKodeBarang.Text <> "" Then
                    sSQL = sSQL & "AND B.KLP='" & EscapeSqlText(txtKlpBarang.Text) & "' AND B.KODE='" & EscapeSqlText(txtKodeBarang.Text) & "' " & vbCrLf
                Else
                    If txtKlpBarang.Text <> "" Then
                        Dim Inisial As String = GetFieldValue("MKLPBARANG", "KODE='" & EscapeSqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                        sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & EscapeSqlText(Inisial) & "%')" & vbCrLf
                    End If
                End If

                sSQL = sSQL & "UNION ALL" & vbCrLf
                ' This uses the same negated return formula as the returns-only branch. Neither
                ' HPPN nor HLAIN2 is wrapped in IFNULL, so a NULL in either makes HARGA_SN NULL.
                ' LABA_RUGI then falls to 0 through the inner IFNULL and stays 0 after the sign
                ' change.
                sSQL = sSQL & "SELECT " & gr1 & " AS SORT1," & gr5 & " AS SORT2," & gr9 & " AS SORT3," & gr13 & " AS SORT4,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY*-1 END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,(B.TOTAL-TRUNCATE(B.HPPN,0)+TRUNCATE(B.HLAIN2,0))*-1 AS HARGA_SN,IFNULL(B.HPP,0)*-1 AS HPP_SN,(IFNULL((B.TOTAL-TRUNCATE(B.HPPN,0)+TRUNCATE(B.HLAIN2,0))-IFNULL(B.HPP,0),0))*-1 AS LABA_RUGI,'Y' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TRETURJUALA A" & vbCrLf
                sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL = sSQL & "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
                sSQL = sSQL & "WHERE B.TRACKING='2'" & vbCrLf
                ' Returns in the combined set are again matched on the return date.
                sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                    sSQL = sSQL & "AND A.PELANGGAN='" & EscapeSqlText(txtPelanggan_d.Text) & "' " & vbCrLf
                ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
                Else
                    sSQL = sSQL & "AND A.PELANGGAN BETWEEN '" & EscapeSqlText(txtPelanggan_d.Text) & "' AND '" & EscapeSqlText(txtPelanggan_s.Text) & "' " & vbCrLf
                End If
                If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                    If sUserName.ToUpper = "ADMINISTRATOR" Then
                    Else
                        sSQL = sSQL & "AND A.PELANGGAN IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & EscapeSqlText(sUserName) & "') " & vbCrLf
                    End If
                End If
                If txtSalesman.Text <> "" Then sSQL = sSQL & "AND A.SALESMAN='" & EscapeSqlText(txtSalesman.Text) & "' " & vbCrLf
                If txtGD.Text <> "" Then sSQL = sSQL & "AND B.GD='" & EscapeSqlText(txtGD.Text) & "' " & vbCrLf
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR='" & EscapeSqlText(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & EscapeSqlText(txtFaktur_d.Text) & "' AND '" & EscapeSqlText(txtFaktur_s.Text) & "' " & vbCrLf
                End If
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & EscapeSqlText(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN='" & EscapeSqlText(txtPN_d.Text) & "' "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                Else
                    If txtPN_d.Text.Contains("%") Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & EscapeSqlText(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN BETWEEN '" & EscapeSqlText(txtPN_d.Text) & "' AND '" & EscapeSqlText(txtPN_s.Text) & "' " & vbCrLf
                    End If
                End If
                If txtKodeBarang.Text <> "" Then
                    sSQL = sSQL & "AND B.KLP='" & EscapeSqlText(txtKlpBarang.Text) & "' AND B.KODE='" & EscapeSqlText(txtKodeBarang.Text) & "' " & vbCrLf
                Else
                    If txtKlpBarang.Text <> "" Then
                        Dim Inisial As String = GetFieldValue("MKLPBARANG", "KODE='" & EscapeSqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                        sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & EscapeSqlText(Inisial) & "%')" & vbCrLf
                    End If
                End If

                sSQL = sSQL & "UNION ALL" & vbCrLf
                ' Replacement lines take cost per unit from HPP_T2 and multiply both price and
                ' cost by QTY, so LABA_RUGI = (net unit price − HPP_T2) × QTY. Example: HARGA
                ' 100,000, discounts totalling 7,000, HPP_T2 80,000 and QTY 2 give 186,000 −
                ' 160,000 = 26,000.
                sSQL = sSQL & "SELECT " & gr1 & " AS SORT1," & gr5 & " AS SORT2," & gr9 & " AS SORT3," & gr13 & " AS SORT4,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY AS HARGA_SN,IFNULL(B.HPP_T2,0)*B.QTY AS HPP_SN,IFNULL((B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)))-IFNULL(B.HPP_T2,0),0)*B.QTY AS LABA_RUGI,'Y' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TGANTIRETURA A" & vbCrLf
                ' Replacement headers need customer and salesman codes found in the master tables.
                sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
                ' TGANTIRETURB supplies the replacement lines and their HPP_T2 unit cost.
                sSQL = sSQL & "INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL = sSQL & "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
                sSQL = sSQL & "WHERE B.TRACKING='2'" & vbCrLf
                ' Replacement documents are dated by their own TGL.
                sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                    sSQL = sSQL & "AND A.PELANGGAN='" & EscapeSqlText(txtPelanggan_d.Text) & "' " & vbCrLf
                ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
                Else
                    sSQL = sSQL & "AND A.PELANGGAN BETWEEN '" & EscapeSqlText(txtPelanggan_d.Text) & "' AND '" & EscapeSqlText(txtPelanggan_s.Text) & "' " & vbCrLf
                End If
                If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                    If sUserName.ToUpper = "ADMINISTRATOR" Then
                    Else
                        sSQL = sSQL & "AND A.PELANGGAN IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & EscapeSqlText(sUserName) & "') " & vbCrLf
                    End If
                End If
                If txtSalesman.Text <> "" Then sSQL = sSQL & "AND A.SALESMAN='" & EscapeSqlText(txtSalesman.Text) & "' " & vbCrLf
                If txtGD.Text <> "" Then sSQL = sSQL & "AND B.GD='" & EscapeSqlText(txtGD.Text) & "' " & vbCrLf
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR='" & EscapeSqlText(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & EscapeSqlText(txtFaktur_d.Text) & "' AND '" & EscapeSqlText(txtFaktur_s.Text) & "' " & vbCrLf
                End If
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & EscapeSqlText(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN='" & EscapeSqlText(txtPN_d.Text) & "' "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                Else
                    If txtPN_d.Text.Contains("%") Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & EscapeSqlText(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN BETWEEN '" & EscapeSqlText(txtPN_d.Text) & "' AND '" & EscapeSqlText(txtPN_s.Text) & "' " & vbCrLf
                    End If
                End If
                If txtKodeBarang.Text <> "" Then
                    sSQL = sSQL & "AND B.KLP='" & EscapeSqlText(txtKlpBarang.Text) & "' AND B.KODE='" & EscapeSqlText(txtKodeBarang.Text) & "' " & vbCrLf
                Else
                    If txtKlpBarang.Text <> "" Then
                        Dim Inisial As String = GetFieldValue("MKLPBARANG", "KODE='" & EscapeSqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                        sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & EscapeSqlText(Inisial) & "%')" & vbCrLf
                    End If
                End If

                sSQL = sSQL & "UNION ALL" & vbCrLf
                ' Point-of-sale lines from TPOS2A and TPOS2B. The derived table renames INV to
                ' NO_FAKTUR and adds an empty REF, so grouping expressions that read A.NO_FAKTUR
                ' or A.REF work here. A NULL or empty customer code shows as UMUM in both RELASI
                ' and NRELASI. The price is HARGA × QTY with no discount taken off, and the cost
                ' is B.HPP as stored. TOTAL_GRID is only a label; by position the value goes into
                ' TOTAL. There is no MSALESMAN join and no salesman filter, so A.SALESMAN goes in
                ' as stored.
                sSQL = sSQL & "SELECT " & gr1 & " AS SORT1," & gr5 & " AS SORT2," & gr9 & " AS SORT3," & gr13 & " AS SORT4,A.INV AS BUKTI,'' AS REF,A.TGL,CASE WHEN IFNULL(A.PELANGGAN,'')='' THEN 'UMUM' ELSE A.PELANGGAN END AS RELASI,CASE WHEN IFNULL(A.PELANGGAN,'')='' THEN 'UMUM' ELSE MPELANGGAN.NAMA END AS NRELASI,A.SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,B.QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL AS TOTAL_GRID,B.RECNUM,'' AS SN,IFNULL(B.HARGA,0)*B.QTY AS HARGA_SN,IFNULL(B.HPP,0) AS HPP_SN,(IFNULL(B.HARGA,0)*B.QTY)-IFNULL(B.HPP,0) AS LABA_RUGI,'Y' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM(SELECT *,INV AS NO_FAKTUR,'' AS REF FROM TPOS2A) A" & vbCrLf
                ' The LEFT JOIN keeps point-of-sale invoices whose customer is missing or unknown,
                ' leaving their MPELANGGAN columns NULL. The CASE expressions above swap in UMUM
                ' only when the code itself is NULL or empty, so an unknown non-empty code shows a
                ' NULL NRELASI.
                sSQL = sSQL & "LEFT JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                ' TPOS2B lines join on INV, the point-of-sale document number.
                sSQL = sSQL & "INNER JOIN TPOS2B B ON A.INV=B.INV" & vbCrLf
                ' Unlike the customer join, the item join is inner, so a point-of-sale line whose
                ' item is missing from MBARANG is dropped.
                sSQL = sSQL & "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
                ' Point-of-sale invoices are dated by TPOS2A.TGL.
                sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                    ' An equality test never matches a NULL customer, so any customer filter also
                    ' removes walk-in sales that have no code.
                    sSQL = sSQL & "AND A.PELANGGAN='" & EscapeSqlText(txtPelanggan_d.Text) & "' " & vbCrLf
                ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
                Else
                    sSQL = sSQL & "AND A.PELANGGAN BETWEEN '" & EscapeSqlText(txtPelanggan_d.Text) & "' AND '" & EscapeSqlText(txtPelanggan_s.Text) & "' " & vbCrLf
                End If
                If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                    If sUserName.ToUpper = "ADMINISTRATOR" Then
                    Else
                        ' A NULL customer code never satisfies IN, so walk-in sales without a code
                        ' are hidden from restricted users.
                        sSQL = sSQL & "AND A.PELANGGAN IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & EscapeSqlText(sUserName) & "') " & vbCrLf
                    End If
                End If
                ' The warehouse filter tests the point-of-sale line's B.GD.
                If txtGD.Text <> "" Then sSQL = sSQL & "AND B.GD='" & EscapeSqlText(txtGD.Text) & "' " & vbCrLf
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    ' The invoice filter reads A.INV directly. The NO_FAKTUR copy in the derived
                    ' table would match the same value.
                    sSQL = sSQL & "AND A.INV='" & EscapeSqlText(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL = sSQL & "AND A.INV BETWEEN '" & EscapeSqlText(txtFaktur_d.Text) & "' AND '" & EscapeSqlText(txtFaktur_s.Text) & "' " & vbCrLf
                End If
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & EscapeSqlText(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN='" & EscapeSqlText(txtPN_d.Text) & "' "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                Else
                    If txtPN_d.Text.Contains("%") Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & EscapeSqlText(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN BETWEEN '" & EscapeSqlText(txtPN_d.Text) & "' AND '" & EscapeSqlText(txtPN_s.Text) & "' " & vbCrLf
                    End If
                End If
                If txtKodeBarang.Text <> "" Then
                    sSQL = sSQL & "AND B.KLP='" & EscapeSqlText(txtKlpBarang.Text) & "' AND B.KODE='" & EscapeSqlText(txtKodeBarang.Text) & "' " & vbCrLf
                Else
                    If txtKlpBarang.Text <> "" Then
                        Dim Inisial As String = GetFieldValue("MKLPBARANG", "KODE='" & EscapeSqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                        sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & EscapeSqlText(Inisial) & "%')" & vbCrLf
                    End If
                End If
            End If
            ' The non-serial pass runs as its own statement, so it succeeds or fails independently
            ' of the serial pass.
            ExecuteSQL(sSQL)

            ' Cash-in entries (JFORM '1', LINK_LR=0) are added with HPP 0, so LABA_RUGI equals
            ' NILAI. Only the date and number filters apply; the customer, salesman, warehouse and
            ' item filters do not. SORT1 and SORT2 both read KAS MASUK, and SORT3 and SORT4 get
            ' the table default.
            If CheckEdit37.Checked = True Then
                sSQL = "INSERT INTO LTRLABARUGI(SORT1,SORT2,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,REFUND_KET,REFUND_BELI,REFUND_JUAL,RETUR_KET,RETUR)" & vbCrLf
                ' Each TKASDETIL row becomes one line with QTY 1 and no item. For example, a
                ' detail of 75,000 gives HARGA, TOTAL, HARGA_SN and LABA_RUGI of 75,000 and HPP_SN
                ' 0. The join matches detail rows on NO_FAKTUR alone.
                sSQL = sSQL & "SELECT 'KAS MASUK' AS SORT1,'KAS MASUK' AS SORT2,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,'KAS MASUK' AS RELASI,'KAS MASUK' AS NRELASI,'' AS SALESMAN,'' AS KLP,'' AS KODE,B.PERINCIAN AS NAMA,'' AS GD,1 AS QTY,'' AS SATUAN,B.NILAI AS HARGA,0 AS DISC,B.NILAI AS TOTAL,B.RECNUM,'' AS SN,B.NILAI AS HARGA_SN,0 AS HPP_SN,B.NILAI AS LABA_RUGI,'Y' AS DETIL,'3' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TKAS A INNER JOIN TKASDETIL B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                ' LINK_LR=0 leaves out cash entries whose LINK_LR holds any other value.
                sSQL = sSQL & "WHERE A.JFORM='1' AND A.LINK_LR=0" & vbCrLf
                ' Cash entries use the same inclusive day range as the sales passes.
                sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    ' The invoice filter is applied to cash numbers too, so a typed invoice number
                    ' or range also limits which cash-in entries appear.
                    sSQL = sSQL & "AND A.NO_FAKTUR='" & EscapeSqlText(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & EscapeSqlText(txtFaktur_d.Text) & "' AND '" & EscapeSqlText(txtFaktur_s.Text) & "' " & vbCrLf
                End If
                ' This runs only when CheckEdit37 is ticked. Otherwise no TRACKING '3' rows are
                ' written.
                ExecuteSQL(sSQL)
            End If

            ' Third pass: sale and return lines with B.TRACKING '4'. Sale lines are skipped when
            ' cboTransaksi picks returns only and return lines when it picks sales only, and its
            ' rows are written with TRACKING '2'. Only SORT1 takes a grouping value;
            ' SORT2 to SORT4 are left out of the column list and get the table default. The
            ' part-number filter reads MBARANG through the Z alias, as in the passes above.
            sSQL = "INSERT INTO LTRLABARUGI(SORT1,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,REFUND_KET,REFUND_BELI,REFUND_JUAL,RETUR_KET,RETUR)" & vbCrLf
            ' HARGA_SN is (HARGA − the three discounts) × QTY and HPP_SN is HPP × QTY, using B.QTY
            ' directly. Example: HARGA 50,000, discounts totalling 2,000, HPP 30,000 and QTY 4
            ' give 192,000 − 120,000 = 72,000.
            sSQL = sSQL & "SELECT " & gr1 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,B.QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY AS HARGA_SN,IFNULL(B.HPP,0)*B.QTY AS HPP_SN,(IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY)-(IFNULL(B.HPP,0)*B.QTY) AS LABA_RUGI,'Y' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TJUALA A" & vbCrLf
            ' Sale headers in this pass still need customer and salesman codes found in the master
            ' tables.
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            ' This LEFT JOIN keeps lines whose item is not in MBARANG while no part-number filter
            ' is set. Once a filter is set, Z.PN is NULL for those lines, the comparison fails and
            ' they drop out.
            sSQL = sSQL & "LEFT JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
            ' For returns only, AND 1=0 empties the sale half while keeping the statement shape,
            ' so the UNION ALL below stays valid.
            sSQL = sSQL & "WHERE B.TRACKING='4'" & IIf(cboTransaksi.SelectedIndex = 2, " AND 1=0", "") & vbCrLf
            sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                sSQL = sSQL & "AND A.PELANGGAN='" & EscapeSqlText(txtPelanggan_d.Text) & "' " & vbCrLf
            ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
            Else
                sSQL = sSQL & "AND A.PELANGGAN BETWEEN '" & EscapeSqlText(txtPelanggan_d.Text) & "' AND '" & EscapeSqlText(txtPelanggan_s.Text) & "' " & vbCrLf
            End If
            If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                If sUserName.ToUpper = "ADMINISTRATOR" Then
                Else
                    ' For restricted users, the customer restriction applies to these lines as in
                    ' the earlier passes.
                    sSQL = sSQL & "AND A.PELANGGAN IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & EscapeSqlText(sUserName) & "') " & vbCrLf
                End If
            End If
            If txtSalesman.Text <> "" Then sSQL = sSQL & "AND A.SALESMAN='" & EscapeSqlText(txtSalesman.Text) & "' " & vbCrLf
            ' The warehouse filter tests the line's B.GD.
            If txtGD.Text <> "" Then sSQL = sSQL & "AND B.GD='" & EscapeSqlText(txtGD.Text) & "' " & vbCrLf
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR='" & EscapeSqlText(txtFaktur_d.Text) & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & EscapeSqlText(txtFaktur_d.Text) & "' AND '" & EscapeSqlText(txtFaktur_s.Text) & "' " & vbCrLf
            End If
            ' In this pass the item filter comes before the part-number filter. The order does not
            ' change the result, because every clause is joined with AND.
            If txtKodeBarang.Text <> "" Then
                sSQL = sSQL & "AND B.KLP='" & EscapeSqlText(txtKlpBarang.Text) & "' AND B.KODE='" & EscapeSqlText(txtKodeBarang.Text) & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    Dim Inisial As String = GetFieldValue("MKLPBARANG", "KODE='" & EscapeSqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & EscapeSqlText(Inisial) & "%')" & vbCrLf
                End If
            End If

            ' A part-number clause here may end with only a space before UNION ALL. That space
            ' keeps the two apart.
            If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                If txtPN_d.Text.Contains("%") Then
                    sSQL = sSQL & " AND Z.PN LIKE '" & EscapeSqlText(txtPN_d.Text) & "' "
                Else
                    sSQL = sSQL & " AND Z.PN='" & EscapeSqlText(txtPN_d.Text) & "' "
                End If
            ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
            Else
                If txtPN_d.Text.Contains("%") Then
                    sSQL = sSQL & " AND Z.PN LIKE '" & EscapeSqlText(txtPN_d.Text) & "' "
                Else
                    sSQL = sSQL & " AND Z.PN BETWEEN '" & EscapeSqlText(txtPN_d.Text) & "' AND '" & EscapeSqlText(txtPN_s.Text) & "' " & vbCrLf
                End If
            End If

            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' The return half negates QTY and both amounts. For example, HARGA 50,000, discounts
            ' totalling 2,000, QTY 2 and HPP 30,000 give HARGA_SN −96,000, HPP_SN −60,000 and
            ' LABA_RUGI −36,000.
            sSQL = sSQL & "SELECT " & gr1 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY*-1 END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY*-1 AS HARGA_SN,IFNULL(B.HPP,0)*B.QTY*-1 AS HPP_SN,((IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY)-(IFNULL(B.HPP,0)*B.QTY))*-1 AS LABA_RUGI,'Y' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TRETURJUALA A" & vbCrLf
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            ' Return lines with B.TRACKING '4' come from TRETURJUALB.
            sSQL = sSQL & "INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            ' This LEFT JOIN behaves as in the sale half: rows with no MBARANG item are kept
            ' unless a part-number filter is set.
            sSQL = sSQL & "LEFT JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
            ' For sales only, AND 1=0 empties this return half instead.
            sSQL = sSQL & "WHERE B.TRACKING='4'" & IIf(cboTransaksi.SelectedIndex = 1, " AND 1=0", "") & vbCrLf
            ' Returns in this pass are dated by the return document.
            sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                sSQL = sSQL & "AND A.PELANGGAN='" & EscapeSqlText(txtPelanggan_d.Text) & "' " & vbCrLf
            ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
            Else
                sSQL = sSQL & "AND A.PELANGGAN BETWEEN '" & EscapeSqlText(txtPelanggan_d.Text) & "' AND '" & EscapeSqlText(txtPelanggan_s.Text) & "' " & vbCrLf
            End If
            If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                If sUserName.ToUpper = "ADMINISTRATOR" Then
                Else
                    sSQL = sSQL & "AND A.PELANGGAN IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & EscapeSqlText(sUserName) & "') " & vbCrLf
                End If
            End If
            If txtSalesman.Text <> "" Then sSQL = sSQL & "AND A.SALESMAN='" & EscapeSqlText(txtSalesman.Text) & "' " & vbCrLf
            If txtGD.Text <> "" Then sSQL = sSQL & "AND B.GD='" & EscapeSqlText(txtGD.Text) & "' " & vbCrLf
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR='" & EscapeSqlText(txtFaktur_d.Text) & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & EscapeSqlText(txtFaktur_d.Text) & "' AND '" & EscapeSqlText(txtFaktur_s.Text) & "' " & vbCrLf
            End If
            If txtKodeBarang.Text <> "" Then
                sSQL = sSQL & "AND B.KLP='" & EscapeSqlText(txtKlpBarang.Text) & "' AND B.KODE='" & EscapeSqlText(txtKodeBarang.Text) & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    Dim Inisial As String = GetFieldValue("MKLPBARANG", "KODE='" & EscapeSqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & EscapeSqlText(Inisial) & "%')" & vbCrLf
                End If
            End If
            If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                If txtPN_d.Text.Contains("%") Then
                    sSQL = sSQL & " AND Z.PN LIKE '" & EscapeSqlText(txtPN_d.Text) & "' "
                Else
                    sSQL = sSQL & " AND Z.PN='" & EscapeSqlText(txtPN_d.Text) & "' "
                End If
            ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
            Else
                If txtPN_d.Text.Contains("%") Then
                    sSQL = sSQL & " AND Z.PN LIKE '" & EscapeSqlText(txtPN_d.Text) & "' "
                Else
                    sSQL = sSQL & " AND Z.PN BETWEEN '" & EscapeSqlText(txtPN_d.Text) & "' AND '" & EscapeSqlText(txtPN_s.Text) & "' " & vbCrLf
                End If
            End If
            ' The TRACKING '4' sale and return selects run together as one statement.
            ExecuteSQL(sSQL)

            ' Cash-out entries (JFORM '2', LINK_LR=0) go in negated, so summing LABA_RUGI deducts
            ' them. Example: NILAI 250,000 gives TOTAL, HARGA_SN and LABA_RUGI of −250,000, while
            ' HARGA stays 250,000. Only SORT1 is filled, with KAS KELUAR, and only the date and
            ' number filters apply.
            If CheckEdit36.Checked = True Then
                ' The column list matches the TRACKING '4' pass, so SORT2 to SORT4 take the table
                ' default here as well.
                sSQL = "INSERT INTO LTRLABARUGI(SORT1,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,REFUND_KET,REFUND_BELI,REFUND_JUAL,RETUR_KET,RETUR)" & vbCrLf
                ' TRACKING '4' is written here, the same value the previous pass uses to pick
                ' source lines. Those lines were stored as '2', so in LTRLABARUGI the value '4'
                ' marks only cash-out rows.
                sSQL = sSQL & "SELECT 'KAS KELUAR' AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,'KAS KELUAR' AS RELASI,'KAS KELUAR' AS NRELASI,'' AS SALESMAN,'' AS KLP,'' AS KODE,B.PERINCIAN AS NAMA,'' AS GD,1 AS QTY,'' AS SATUAN,B.NILAI AS HARGA,0 AS DISC,B.NILAI*-1 AS TOTAL,B.RECNUM,'' AS SN,B.NILAI*-1 AS HARGA_SN,0 AS HPP_SN,B.NILAI*-1 AS LABA_RUGI,'Y' AS DETIL,'4' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TKAS A INNER JOIN TKASDETIL B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                ' JFORM '2' selects cash-out entries, and LINK_LR=0 applies as it does for
                ' cash-in.
                sSQL = sSQL & "WHERE A.JFORM='2' AND A.LINK_LR=0" & vbCrLf
                sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    ' As with cash-in, the invoice number or range also limits the cash-out
                    ' entries.
                    sSQL = sSQL & "AND A.NO_FAKTUR='" & EscapeSqlText(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & EscapeSqlText(txtFaktur_d.Text) & "' AND '" & EscapeSqlText(txtFaktur_s.Text) & "' " & vbCrLf
                End If
                ' This runs only when CheckEdit36 is ticked.
                ExecuteSQL(sSQL)
            End If
        Catch ex As Exception
            ' Any exception, including one raised while a statement is being built, is shown in a
            ' message box and not rethrown. The table keeps whatever earlier statements inserted.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Prepares a value for splicing between single quotes in MySQL text. Backslashes are doubled
    ''' because MySQL's default mode reads a backslash as an escape character, so a value ending in
    ''' one would otherwise swallow the closing quote. Single quotes are doubled so they stay inside
    ''' the literal. Example: O'NEIL\ becomes O''NEIL\\. Nothing is returned as Nothing. Percent and
    ''' underscore pass through unchanged, which is what lets a typed % act as a LIKE wildcard in
    ''' the part-number filter.
    ''' </summary>
    Private Shared Function EscapeSqlText(ByVal value As String) As String
        ' A Nothing value is returned as Nothing. The callers join the result with &, which treats
        ' Nothing as empty text, so it ends up as '' in the SQL.
        If value Is Nothing Then Return value
        ' Either order of the two Replace calls gives the same result, because neither step adds
        ' the character the other one doubles.
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function
End Class
