' Builds a serial-number movement history: the form collects filters for serial, item group and
' code, supplier or customer, warehouse and a date range, then rebuilds the LHISTORISSN_ALL work
' table and opens a report layout over it. CreateTempTable assembles one UNION ALL query with a
' leg per stock document type and appends a condition from sWhere to every leg. Each row is tagged
' incoming 'M' or outgoing 'K' with a form code. The print handler validates the filters before
' CreateTempTable runs, because sWhere needs a serial or an item group to start its condition. The
' other handlers fill codes through lookup prompts, refresh name labels and move focus along the
' entry chain.
Imports System.Data.OleDb
Imports DevExpress.XtraReports.UI
Imports System.Windows.Forms
Imports DevExpress.XtraEditors.Controls
Imports BELREVEX.CELLULAR
Public Class frmLapHistorisSNAll
    Dim sBarang As String = ""
    Dim dAkhir As Double = 0
    ''' <summary>
    ''' Prepares a value for embedding inside a quoted SQL literal. Nothing becomes an empty string,
    ''' each backslash is doubled and each single quote is doubled. For example O'Neil becomes
    ''' O''Neil and a\b becomes a\\b. Every filter and lookup condition in this form passes user
    ''' text through here.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function
    ''' <summary>
    ''' Builds the filter that is appended to one union leg, reading the form's fields directly.
    ''' bWhere is "WHERE" for legs that have no condition of their own and "AND" for legs that
    ''' already have a fixed WHERE. The other arguments are the column names that the leg uses for
    ''' serial, group, code, relation, warehouse and date. An empty RELASI skips the
    ''' supplier/customer filter for legs that have no relation column.
    ''' </summary>
    Private Function sWhere(bWhere As String, SN As String, KLP As String, KODE As String, RELASI As String, GD As String, TGL As String) As String
        sWhere = ""
        ' A filled serial number takes priority: only the serial and the date range are applied,
        ' and the group, code, relation and warehouse fields are ignored even if they are filled.
        If txtSN.Text <> "" Then
            sWhere = sWhere & "" & bWhere & " " & SN & "='" & SqlText(txtSN.Text) & "' "
        Else
            If txtKlpBarang.Text <> "" Then
                ' The keyword is chosen by whether this function has already written a WHERE into
                ' its own result. The first condition gets bWhere's keyword and each later one
                ' gets AND.
                If sWhere.ToUpper.Contains("WHERE") Then
                    sWhere = sWhere & "AND "
                Else
                    If bWhere = "AND" Then
                        sWhere = sWhere & "AND "
                    Else
                        sWhere = sWhere & "WHERE "
                    End If
                End If
                ' Example with bWhere "WHERE", group HP, code X1, warehouse G1 and an empty
                ' relation: the result is "WHERE B.KLP='HP' AND B.KODE='X1' AND B.GD='G1' AND
                ' DATE(A.TGL) BETWEEN ...". The code is only added when a group is present, so it
                ' is always joined with AND.
                sWhere = sWhere & "" & KLP & "='" & SqlText(txtKlpBarang.Text) & "' "
                If txtKodeBarang.Text <> "" Then
                    sWhere = sWhere & "AND " & KODE & "='" & SqlText(txtKodeBarang.Text) & "' "
                End If
            End If
            ' RELASI is empty for transfers and stock adjustments, which have no supplier or
            ' customer.
            If RELASI <> "" Then
                If txtSupp_d.Text <> "" Then
                    If sWhere.ToUpper.Contains("WHERE") Then
                        sWhere = sWhere & "AND "
                    Else
                        If bWhere = "AND" Then
                            sWhere = sWhere & "AND "
                        Else
                            sWhere = sWhere & "WHERE "
                        End If
                    End If
                    ' The same code in txtSupp_d is compared against the supplier column in
                    ' supplier legs and against the customer column in customer legs. cboRelasi
                    ' only changes the lookup table and the label, not which legs receive this
                    ' filter.
                    sWhere = sWhere & "" & RELASI & "='" & SqlText(txtSupp_d.Text) & "' "
                End If
            End If
            If txtGD.Text <> "" Then
                If sWhere.ToUpper.Contains("WHERE") Then
                    sWhere = sWhere & "AND "
                Else
                    If bWhere = "AND" Then
                        sWhere = sWhere & "AND "
                    Else
                        sWhere = sWhere & "WHERE "
                    End If
                End If
                sWhere = sWhere & "" & GD & "='" & SqlText(txtGD.Text) & "' "
            End If
        End If
        ' The date clause always starts with AND. It relies on an earlier serial or group
        ' condition, which the print handler guarantees by refusing to run without a serial or a
        ' group and code. DATE() drops the time part, so BETWEEN includes the whole end day. Both
        ' bounds are written as yyyy/MM/dd literals.
        sWhere = sWhere & "AND DATE(" & TGL & ") BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' "
    End Function
    ''' <summary>
    ''' Rebuilds LHISTORISSN_ALL from scratch on every run: it empties the table, inserts the
    ''' combined history of every movement document, and optionally removes serials whose current
    ''' status is outgoing. It must run before the report is shown, because the report reads that
    ''' table.
    ''' </summary>
    Private Sub CreateTempTable()
        'clean table
        ExecuteSQL("DELETE FROM LHISTORISSN_ALL")
        ' The work table is emptied first, so rows from a previous run with different filters
        ' never mix into this one.
        Dim sSQL As String = ""
        ' Only nine columns are stored. The extra inner columns MK, INPOS, JFORM, DISC, KET, KLP
        ' and KODE exist for the price rule and the ordering.
        sSQL = "INSERT INTO LHISTORISSN_ALL(SN,TGL,BUKTI,NFORM,REF,RELASI,NRELASI,GD,HARGA)" & vbCrLf
        ' When bHideHPP is set, the raw price is kept. Otherwise rows whose JFORM is one of the
        ' listed codes get price 0 and every other form keeps T1.HARGA. For example, a purchase
        ' row with JFORM '2' stores 0 and a sale row with JFORM 'C' stores its price.
        Dim sHPP As String = "T1.HARGA"
        If Not bHideHPP Then
            sHPP = "CASE WHEN T1.JFORM IN ('1','2','3','5','7','9','A','B','D','K') THEN 0 ELSE T1.HARGA END"
        End If

        ' Every leg must return the same 17 columns in the same order, because UNION ALL matches
        ' columns by position. Column names come from the first leg, so KLP2/KODE2 in the swap
        ' legs land under KLP/KODE. The first leg is opening stock, incoming with form code '1'.
        sSQL = sSQL & "SELECT T1.SN,T1.TGL,T1.BUKTI,T1.NFORM,T1.REF,T1.RELASI,T1.NRELASI,T1.GD," & sHPP & " AS HARGA FROM(" & vbCrLf

        'Persediaan Barang
        sSQL = sSQL & "select c.SN,'M' AS MK,c.INPOS,'1' AS JFORM,'Persediaan Barang' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,B.NILAI_DISC/B.QTY AS DISC,A.KET,C.KLP,C.KODE " &
            "from TPERSEDIAANAWALA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE " &
            "inner join TPERSEDIAANAWALB B on A.NO_FAKTUR=B.NO_FAKTUR " &
            "inner join TPERSEDIAANAWALC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG " & sWhere("WHERE", "C.SN", "B.KLP", "B.KODE", "A.SUPP", "B.GD", "A.TGL") & " " & vbCrLf
        ' UNION ALL keeps every row, so one document can appear in several legs. A warehouse
        ' transfer, for example, yields an incoming row and an outgoing row. The next leg is
        ' purchases, incoming with code '2'.
        sSQL = sSQL & "union all" & vbCrLf
        'Pembelian
        sSQL = sSQL & "select c.SN,'M' AS MK,c.INPOS,'2' AS JFORM,'Pembelian' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,B.NILAI_DISC/B.QTY AS DISC,A.KET,C.KLP,C.KODE " &
            "from TBELIA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE " &
            "inner join TBELIB B on A.NO_FAKTUR=B.NO_FAKTUR " &
            "inner join TBELIC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG " & sWhere("WHERE", "C.SN", "B.KLP", "B.KODE", "A.SUPP", "B.GD", "A.TGL") & " " & vbCrLf
        ' Next is the transfer-in leg, code '3'. The warehouse is the destination KE_GD, which is
        ' used both for the warehouse filter and for GD2. There is no relation, so RELASI is
        ' passed empty.
        sSQL = sSQL & "union all" & vbCrLf
        'Transfer Gudang - Masuk
        sSQL = sSQL & "select c.SN,'M' AS MK,c.INPOS,'3' AS JFORM,'Transfer Gudang - Masuk' AS NFORM,c.NO_NOTA AS BUKTI,A.REF,A.TGL AS TGL,'' AS RELASI,'' AS NRELASI," &
            "A.KE_GD,A.KE_GD AS GD2,B.HARGA,0 AS DISC,A.KET,C.KLP,C.KODE " &
            "from TTRANSFERGUDANGA A " &
            "inner join TTRANSFERGUDANGB B on A.NO_NOTA=B.NO_NOTA " &
            "inner join TTRANSFERGUDANGC c on B.NO_NOTA=c.NO_NOTA and B.RECNUM=c.RECNUM_BARANG " & sWhere("WHERE", "C.SN", "B.KLP", "B.KODE", "", "A.KE_GD", "A.TGL") & " " & vbCrLf
        ' Next is sales returns, incoming with code '4', joined to the customer master. DISC here
        ' is the line's NILAI_DISC taken whole, while the purchase and sale legs divide it by QTY.
        ' DISC is not stored.
        sSQL = sSQL & "union all" & vbCrLf
        'Retur Jual
        sSQL = sSQL & "select c.SN,'M' AS MK,c.INPOS,'4' AS JFORM,'Retur Penjualan' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,B.NILAI_DISC AS DISC,A.KET,C.KLP,C.KODE " &
            " from TRETURJUALA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE " &
            "inner join TRETURJUALB B on A.NO_FAKTUR=B.NO_FAKTUR " &
            "inner join TRETURJUALC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG " & sWhere("WHERE", "C.SN", "B.KLP", "B.KODE", "A.PELANGGAN", "B.GD", "A.TGL") & " " & vbCrLf
        ' Purchase serial swap: this leg records the replacement serial SN2 as incoming with code
        ' '5'. Its warehouse GD2, price HARGA2 and item KLP2/KODE2 are used for both output and
        ' filtering. The old serial leaves in the 'D' leg.
        sSQL = sSQL & "union all" & vbCrLf
        'Tukar Imei Beli
        sSQL = sSQL & "select SN2 AS SN,'M' AS MK,INPOS3 AS INPOS,'5' as JFORM,'Tukar Imei Beli - Ganti' AS NFORM,NO_FAKTUR AS BUKTI,REF,TGL AS TGL,SUPP AS RELASI,SUPPLIER AS NRELASI,GD2 AS GD,'' AS GD2,HARGA2 AS HARGA,0 AS DISC,KET,KLP2,KODE2 " &
            "FROM TTUKARSNBELI " & sWhere("WHERE", "SN2", "KLP2", "KODE2", "SUPP", "GD2", "TGL") & " " & vbCrLf
        ' Sales serial swap: the returned old serial SN_LAMA comes back in as 'M' with code '6'.
        ' The replacement serial SN2 goes out in the 'E' leg.
        sSQL = sSQL & "union all" & vbCrLf
        'Tukar Imei Jual
        sSQL = sSQL & "select SN_LAMA AS SN,'M' AS MK,INPOS2 AS INPOS,'6' as JFORM,'Tukar Imei Jual' AS NFORM,NO_FAKTUR AS BUKTI,REF,TGL AS TGL,PELANGGAN AS RELASI,NPELANGGAN AS NRELASI,GD,'' AS GD2,HARGA,0 AS DISC,KET,KLP,KODE " &
            "FROM TTUKARSNJUAL " & sWhere("WHERE", "SN_LAMA", "KLP", "KODE", "PELANGGAN", "GD", "TGL") & " " & vbCrLf
        ' Incoming stock adjustment, code '7'. The leg has its own WHERE on B.MK='MASUK', so
        ' sWhere is called with "AND".
        sSQL = sSQL & "union all" & vbCrLf
        'Adjusment Stock Masuk
        sSQL = sSQL & "select c.SN,'M' AS MK,c.INPOS,'7' AS JFORM,'Adjustment Stock Masuk' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,'' AS RELASI,'' AS NRELASI,B.GD,'' AS GD2,B.HARGA,0 AS DISC,A.KET,C.KLP,C.KODE " &
            "from TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B on A.NO_FAKTUR=B.NO_FAKTUR " &
            "inner join TADJUSTMENTSTOCKC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG " &
            "WHERE B.MK='MASUK' " & sWhere("AND", "C.SN", "B.KLP", "B.KODE", "", "B.GD", "A.TGL") & " " & vbCrLf
        ' Purchase refund, incoming with code '9'. The refund legs take the warehouse from the
        ' serial-level table C rather than the line table B.
        sSQL = sSQL & "union all" & vbCrLf
        'Refund Pembelian
        sSQL = sSQL & "select c.SN,'M' AS MK,c.INPOS,'9' AS JFORM,'Refund Pembelian' AS NFORM,c.NO_NOTA AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,c.GD,'' AS GD2,B.HARGA,0 AS DISC,A.KET,C.KLP,C.KODE " &
            "from TREFUNDBELIA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE " &
            "inner join TREFUNDBELIB B on A.NO_NOTA=B.NO_NOTA " &
            "inner join TREFUNDBELIC c on B.NO_NOTA=c.NO_NOTA and B.RECNUM=c.RECNUM_BARANG " & sWhere("WHERE", "C.SN", "B.KLP", "B.KODE", "A.SUPP", "C.GD", "A.TGL") & " " & vbCrLf
        ' Sales refund, outgoing with code 'H'. It uses the same serial-level warehouse as the
        ' purchase refund.
        sSQL = sSQL & "union all" & vbCrLf
        'Refund Penjualan
        sSQL = sSQL & "select c.SN,'K' AS MK,c.INPOS,'H' AS JFORM,'Refund Penjualan' AS NFORM,c.NO_NOTA AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,c.GD,'' AS GD2,B.HARGA,0 AS DISC,A.KET,C.KLP,C.KODE " &
            "from TREFUNDJUALA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE " &
            "inner join TREFUNDJUALB B on A.NO_NOTA=B.NO_NOTA " &
            "inner join TREFUNDJUALC c on B.NO_NOTA=c.NO_NOTA and B.RECNUM=c.RECNUM_BARANG " & sWhere("WHERE", "C.SN", "B.KLP", "B.KODE", "A.PELANGGAN", "B.GD", "A.TGL") & " " & vbCrLf
        ' Purchase returns, outgoing with code 'A'.
        sSQL = sSQL & "union all" & vbCrLf
        'Retur Pembelian
        sSQL = sSQL & "select c.SN,'K' AS MK,c.INPOS,'A' AS JFORM,'Retur Pembelian' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,B.NILAI_DISC/B.QTY AS DISC,A.KET,C.KLP,C.KODE " &
            "from TRETURBELIA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE " &
            "inner join TRETURBELIB B on A.NO_FAKTUR=B.NO_FAKTUR " &
            "inner join TRETURBELIC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG " & sWhere("WHERE", "C.SN", "B.KLP", "B.KODE", "A.SUPP", "B.GD", "A.TGL") & " " & vbCrLf
        ' Transfer out, code 'B'. This reads the same transfer tables as the '3' leg but filters
        ' on the source warehouse DR_GD and carries the destination in GD2, so a transfer between
        ' two warehouses shows one row for each side.
        sSQL = sSQL & "union all" & vbCrLf
        'Transfer Gudang - Keluar
        sSQL = sSQL & "select c.SN,'K' AS MK,c.INPOS,'B' AS JFORM,'Transfer Gudang - Keluar' AS NFORM,c.NO_NOTA AS BUKTI,A.REF,A.TGL AS TGL,'' AS RELASI,'' AS NRELASI,A.DR_GD AS GD," &
            "A.KE_GD AS GD2,B.HARGA,0 AS DISC,A.KET,C.KLP,C.KODE " &
            "from TTRANSFERGUDANGA A " &
            "inner join TTRANSFERGUDANGB B on A.NO_NOTA=B.NO_NOTA " &
            "inner join TTRANSFERGUDANGC c on B.NO_NOTA=c.NO_NOTA and B.RECNUM=c.RECNUM_BARANG " & sWhere("WHERE", "C.SN", "B.KLP", "B.KODE", "", "A.DR_GD", "A.TGL") & " " & vbCrLf
        ' Sales, outgoing with code 'C'.
        sSQL = sSQL & "union all" & vbCrLf
        'Penjualan
        sSQL = sSQL & "select c.SN,'K' AS MK,c.INPOS,'C' AS JFORM,'Penjualan' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA," &
            "B.NILAI_DISC/B.QTY AS DISC,A.KET,C.KLP,C.KODE " &
            "from TJUALA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE " &
            "inner join TJUALB B on A.NO_FAKTUR=B.NO_FAKTUR " &
            "inner join TJUALC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG " & sWhere("WHERE", "C.SN", "B.KLP", "B.KODE", "A.PELANGGAN", "B.GD", "A.TGL") & " " & vbCrLf
        ' Purchase serial swap, old side: SN_LAMA leaves as 'K' with code 'D' and keeps the
        ' original item, warehouse and price columns.
        sSQL = sSQL & "union all" & vbCrLf
        'Tukar Imei Beli
        sSQL = sSQL & "select SN_LAMA AS SN,'K' AS MK,INPOS2 AS INPOS,'D' as JFORM,'Tukar Imei Beli' AS NFORM,NO_FAKTUR AS BUKTI,REF,TGL AS TGL,SUPP AS RELASI,SUPPLIER AS NRELASI,GD,'' AS GD2,HARGA,0 AS DISC,KET,KLP,KODE " &
            "FROM TTUKARSNBELI " & sWhere("WHERE", "SN_LAMA", "KLP", "KODE", "SUPP", "GD", "TGL") & " " & vbCrLf
        ' Sales serial swap, replacement side: SN2 leaves as 'K' with code 'E', using the second
        ' set of item, warehouse and price columns.
        sSQL = sSQL & "union all" & vbCrLf
        'Tukar Imei Jual
        sSQL = sSQL & "select SN2 AS SN,'K' AS MK,INPOS3 AS INPOS,'E' as JFORM,'Tukar Imei Jual - Ganti' AS NFORM,NO_FAKTUR AS BUKTI,REF,TGL AS TGL,PELANGGAN AS RELASI,NPELANGGAN AS NRELASI,GD2 AS GD,'' AS GD2,HARGA2 AS HARGA,0 AS DISC,KET,KLP2,KODE2 " &
            "FROM TTUKARSNJUAL " & sWhere("WHERE", "SN2", "KLP2", "KODE2", "PELANGGAN", "GD2", "TGL") & " " & vbCrLf
        ' Outgoing stock adjustment, code 'F'. It uses the fixed condition B.MK='KELUAR', so the
        ' filter is appended with "AND".
        sSQL = sSQL & "union all" & vbCrLf
        'Adjusment Stock Keluar
        sSQL = sSQL & "select c.SN,'K' AS MK,c.INPOS,'F' AS JFORM,'Adjustment Stock Keluar' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,'' AS RELASI,'' AS NRELASI,B.GD,'' AS GD2,B.HARGA,0 AS DISC,A.KET,C.KLP,C.KODE " &
            "from TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B on A.NO_FAKTUR=B.NO_FAKTUR " &
            "inner join TADJUSTMENTSTOCKC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG " &
            "where B.MK='KELUAR' " & sWhere("AND", "C.SN", "B.KLP", "B.KODE", "", "B.GD", "A.TGL") & " " & vbCrLf
        ' Received returns from a supplier, incoming with code 'K'.
        sSQL = sSQL & "union all" & vbCrLf
        'Terima Retur
        sSQL = sSQL & "select c.SN,'M' AS MK,c.INPOS,'K' AS JFORM,'Terima Retur' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,B.NILAI_DISC/B.QTY AS DISC,A.KET,C.KLP,C.KODE " &
            "from TTERIMARETURA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE " &
            "inner join TTERIMARETURB B on A.NO_FAKTUR=B.NO_FAKTUR " &
            "inner join TTERIMARETURC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG " & sWhere("WHERE", "C.SN", "B.KLP", "B.KODE", "A.SUPP", "B.GD", "A.TGL") & " " & vbCrLf
        ' Replacement for a return, outgoing to a customer with code 'L'.
        sSQL = sSQL & "union all" & vbCrLf
        'Ganti Retur
        sSQL = sSQL & "select c.SN,'K' AS MK,c.INPOS,'L' AS JFORM,'Ganti Retur' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,B.GD,'' AS GD2,B.HARGA,B.NILAI_DISC/B.QTY AS DISC,A.KET,C.KLP,C.KODE " &
            "from TGANTIRETURA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE " &
            "inner join TGANTIRETURB B on A.NO_FAKTUR=B.NO_FAKTUR " &
            "inner join TGANTIRETURC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG " & sWhere("WHERE", "C.SN", "B.KLP", "B.KODE", "A.PELANGGAN", "B.GD", "A.TGL") & " " & vbCrLf

        ' The service legs are added only when sVersi is one of the two service editions. For
        ' other editions the union ends at the replacement-for-return leg.
        Select Case sVersi
            Case eVersi.eSERVICE, eVersi.eCELLULAR_SERVICE
                ' Service note legs count only rows with STOCK='Y'. The price comes from NILAI_SR
                ' for the customer side and from NILAI_PR for the supplier side. REF is blank
                ' because the tables supply none.
                sSQL = sSQL & "union all" & vbCrLf
                'Potong Nota Service Imei
                sSQL = sSQL & "select A.SN,'M' AS MK,A.INPOS,'S4' AS JFORM,'Potong Nota Service Pelanggan' AS NFORM,A.NO_FAKTUR AS BUKTI,'' AS REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,A.GD,'' AS GD2,NILAI_SR AS HARGA,0 AS DISC,A.KET1 AS KET,A.KLP,A.KODE " &
                    "from TPOTONGNOTASERVICE A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE " &
                    "WHERE A.STOCK='Y' " & sWhere("AND", "A.SN", "A.KLP", "A.KODE", "A.PELANGGAN", "A.GD", "A.TGL") & " " & vbCrLf
                sSQL = sSQL & "union all" & vbCrLf
                'Potong Nota Service Supp
                sSQL = sSQL & "select A.SN,'K' AS MK,A.INPOS,'S4B' AS JFORM,'Potong Nota Service Supplier' AS NFORM,A.NO_FAKTUR AS BUKTI,'' AS REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,A.GD,'' AS GD2,NILAI_PR AS HARGA,0 AS DISC,A.KET1 AS KET,A.KLP,A.KODE " &
                    "from TPOTONGNOTASERVICE2 A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE " &
                    "WHERE A.STOCK='Y' " & sWhere("AND", "A.SN", "A.KLP", "A.KODE", "A.SUPP", "A.GD", "A.TGL") & " " & vbCrLf
                ' The swap-stock-service legs have no join to the customer master. The name is
                ' fetched with a correlated subquery on TERIMA instead, and TERIMA is also the
                ' column the relation filter uses.
                sSQL = sSQL & "union all" & vbCrLf
                'Swap Stock Service
                sSQL = sSQL & "select SN AS SN,'M' AS MK,INPOS AS INPOS,'S5' AS JFORM,'Swap Stock Service' AS NFORM,NO_FAKTUR AS BUKTI,'' AS REF,TGL AS TGL,TERIMA AS RELASI,(SELECT NAMA FROM MPELANGGAN WHERE KODE=TERIMA) AS NRELASI,GD,'' AS GD2," &
                    "HPP_PLUS AS HARGA,0 AS DISC,KET1 AS KET,KLP,KODE " &
                    "FROM TSWAPSTOCKSERVICE " & sWhere("WHERE", "SN", "KLP", "KODE", "TERIMA", "GD", "TGL") & " " & vbCrLf
                ' The exchanged serial SN2 leaves with price HPP_MIN and warehouse GD2, while the
                ' 'S5' leg brought SN in at HPP_PLUS.
                sSQL = sSQL & "union all" & vbCrLf
                'Swap Stock Service - Tukar
                sSQL = sSQL & "select SN2 AS SN,'K' AS MK,INPOS3 AS INPOS,'S5B' as JFORM,'Swap Stock Service - Tukar' AS NFORM,NO_FAKTUR AS BUKTI,'' AS REF,TGL AS TGL,TERIMA AS RELASI,(SELECT NAMA FROM MPELANGGAN WHERE KODE=TERIMA) AS NRELASI,GD2 AS GD,'' AS GD2," &
                    "HPP_MIN AS HARGA,0 AS DISC,KET1 AS KET,KLP,KODE " &
                    "FROM TSWAPSTOCKSERVICE " & sWhere("WHERE", "SN2", "KLP", "KODE", "TERIMA", "GD2", "TGL") & " " & vbCrLf
                ' Service returns for the company's own units (MILIK_SENDIRI='Y') split on SN2.
                ' With no replacement serial, the unit simply comes back in as 'M'. IFNULL makes a
                ' NULL SN2 count as empty.
                sSQL = sSQL & "union all" & vbCrLf
                'Service Kembali - KIRIM
                sSQL = sSQL & "select B.SN AS SN,'M' AS MK,B.INPOS,'S6' AS JFORM,'Service Kembali' AS NFORM,B.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,0 AS HARGA,0 AS DISC,A.KET,B.KLP,B.KODE " &
                                "from TKEMBALISERVICEA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE " &
                                "inner join TKEMBALISERVICEB B on A.NO_FAKTUR=B.NO_FAKTUR " &
                                "WHERE B.MILIK_SENDIRI='Y' AND IFNULL(B.SN2,'')='' " & sWhere("AND", "B.SN", "B.KLP", "B.KODE", "A.SUPP", "B.GD", "A.TGL") & " " & vbCrLf
                ' With a replacement serial, the original SN is written as going out ('K'). Both
                ' this leg and the previous one use code 'S6' and differ only in MK.
                sSQL = sSQL & "union all" & vbCrLf
                'Service Kembali - TERIMA
                sSQL = sSQL & "select B.SN AS SN,'K' AS MK,B.INPOS,'S6' AS JFORM,'Service Kembali' AS NFORM,B.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,0 AS HARGA,0 AS DISC,A.KET,B.KLP,B.KODE " &
                                "from TKEMBALISERVICEA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE " &
                                "inner join TKEMBALISERVICEB B on A.NO_FAKTUR=B.NO_FAKTUR " &
                                "WHERE B.MILIK_SENDIRI='Y' AND IFNULL(B.SN2,'')<>'' " & sWhere("AND", "B.SN", "B.KLP", "B.KODE", "A.SUPP", "B.GD", "A.TGL") & " " & vbCrLf
                ' The replacement serial SN2 comes in as 'S6B' at NILAI_HPP. B.SN2<>'' excludes
                ' NULLs as well, because a comparison with NULL is never true, so this leg matches
                ' the previous one's IFNULL test.
                sSQL = sSQL & "union all" & vbCrLf
                'Service Kembali - TERIMA - SWAP
                sSQL = sSQL & "select B.SN2 AS SN,'M' AS MK,B.INPOS2 AS INPOS,'S6B' AS JFORM,'Service Kembali - SWAP' AS NFORM,B.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,MSUPPLIER.NAMA AS NRELASI,B.GD,'' AS GD2,NILAI_HPP AS HARGA,0 AS DISC,A.KET,B.KLP,B.KODE " &
                                "from TKEMBALISERVICEA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE " &
                                "inner join TKEMBALISERVICEB B on A.NO_FAKTUR=B.NO_FAKTUR " &
                                "WHERE B.MILIK_SENDIRI='Y' AND B.SN2<>'' " & sWhere("AND", "B.SN2", "B.KLP", "B.KODE", "A.SUPP", "B.GD", "A.TGL") & " " & vbCrLf
        End Select


        ' The legs form the derived table T1, which the outer SELECT reads to apply the price
        ' rule.
        sSQL = sSQL & ") T1" & vbCrLf
        ' Rows are ordered by INPOS and then MK. For two rows with the same INPOS, the 'K' row
        ' sorts before the 'M' row.
        sSQL = sSQL & "ORDER BY T1.INPOS,T1.MK" & vbCrLf
        ExecuteSQL(sSQL)
        ' When the second restriction option is chosen, serials whose STATUS_SN row has MK='K' are
        ' removed, so only serials whose current status is not outgoing remain.
        If cboBatasan.SelectedIndex = 1 Then
            ' This statement is stored in the shared BELREVEX.CELLULAR.sSQL variable rather than
            ' the local sSQL. The local query text is left untouched and the shared variable is
            ' overwritten.
            BELREVEX.CELLULAR.sSQL = "DELETE A FROM LHISTORISSN_ALL A INNER JOIN STATUS_SN B ON A.SN=B.SN WHERE B.MK='K'"
            ExecuteSQL(BELREVEX.CELLULAR.sSQL)
        End If
    End Sub

    ''' <summary>
    ''' Print handler. Without a serial, both group and code are required. This keeps the report to
    ''' one item and gives sWhere a first condition to attach the date clause to.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        If txtSN.Text = "" Then
            If txtKlpBarang.Text = "" Then
                MsgBox("Klp. Barang tidak boleh kosong...", MsgBoxStyle.Information, "Pesan")
                txtKlpBarang.Focus()
                Exit Sub
            End If
            If txtKodeBarang.Text = "" Then
                MsgBox("Kode Barang tidak boleh kosong...", MsgBoxStyle.Information, "Pesan")
                txtKodeBarang.Focus()
                Exit Sub
            End If
        End If

        Dim sket As String = ""
        ' The progress form is shown before the table is rebuilt, which can take a while because
        ' the union covers every stock document type.
        frmProgress2.Show()
        CreateTempTable()
        ' The report file is loaded from the Report folder under the startup path. The company
        ' name from MSYSTEM is passed as the NamaPerusahaan parameter, and the rest of the report
        ' options are fixed for this report.
        ShowReportRibbon(Application.StartupPath & "\Report\LHistorisSN_All.repx", "", New String() {"NamaPerusahaan"}, New String() {GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}, "Print Historis ALL SN", False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)

    End Sub

    ''' <summary>
    ''' Escape closes the form from any focused control that passes the key to the form.
    ''' </summary>
    Private Sub frmLapHistorisSNAll_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Loads the button icons from the main form's shared image list and sets the default date
    ''' range. The branch fields are shown only when bAdaToko is set.
    ''' </summary>
    Private Sub frmLapHistorisSNAll_Load(sender As Object, e As EventArgs) Handles Me.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7
        ' The default range runs from the first day of the current month to the current moment.
        ' sWhere compares dates only, so today is fully included.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
        ' The branch fields are hidden first and shown again only when the installation has
        ' branches. txtGD's Enter key follows the same flag.
        lblToko.Visible = False : txtToko.Visible = False : txtNamaToko.Visible = False
        If bAdaToko Then
            lblToko.Visible = True : txtToko.Visible = True : txtNamaToko.Visible = True
        End If
        txtPN.Focus()
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The PN prompt returns PN, KLP and KODE in that order, and sValues is read by those
    ''' positions. The group is set before the code so that the name lookup triggered by the code
    ''' change uses the new group.
    ''' </summary>
    Private Sub txtPN_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtPN.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPN.Text = sValues(0)
            txtKlpBarang.Text = sValues(1)
            txtKodeBarang.Text = sValues(2)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the group field. F1 opens the same PN prompt as the field's button.
    ''' </summary>
    Private Sub txtPN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKlpBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPN.Text = sValues(0)
                txtKlpBarang.Text = sValues(1)
                txtKodeBarang.Text = sValues(2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The group prompt returns KODE first, so sValues(0) is the group code. Setting it triggers
    ''' txtKlpBarang_EditValueChanged, which refreshes the group name.
    ''' </summary>
    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter on a valid group moves to the item code. An empty or unknown group opens the prompt
    ''' instead, and focus stays in the group field.
    ''' </summary>
    Private Sub txtKlpBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' VB's Or evaluates both sides, so bValidFieldValue is still called when the field is
            ' empty.
            If txtKlpBarang.Text = "" Or Not bValidFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'") Then
                If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    txtKlpBarang.Text = sValues(0)
                End If
            Else
                txtKodeBarang.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The item prompt lists only items of the chosen group when one is filled, and lists all items
    ''' otherwise. The result order is NAMA, PN, KLP, KODE, so the indexes 2, 3 and 0 map to group,
    ''' code and name.
    ''' </summary>
    Private Sub txtBrg_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & SqlText(txtKlpBarang.Text) & "'", "") & " ", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter checks that the group and code pair exists in MBARANG. A valid pair moves focus to the
    ''' relation selector, and anything else opens the filtered item prompt.
    ''' </summary>
    Private Sub txtBrg_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtKodeBarang.Text = "" Or Not bValidFieldValue("MBARANG", "KLP='" & SqlText(txtKlpBarang.Text) & "' AND KODE='" & SqlText(txtKodeBarang.Text) & "'") Then
                If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & SqlText(txtKlpBarang.Text) & "'", "") & " ", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    txtKlpBarang.Text = sValues(2)
                    txtKodeBarang.Text = sValues(3)
                    txtNamaBarang.Text = sValues(0)
                End If
            Else
                cboRelasi.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & SqlText(txtKlpBarang.Text) & "'", "") & " ", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter moves from the start date to the end date, then from the end date to the restriction
    ''' selector.
    ''' </summary>
    Private Sub dtTgl_d_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub

    Private Sub dtTgl_s_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboBatasan.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The warehouse prompt excludes warehouses with TIPE '1'. IFNULL makes a missing TIPE count as
    ''' '0', so such warehouses stay listed.
    ''' </summary>
    Private Sub txtGD_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtGD.ButtonClick
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtGD.Text = sValues(0)
        End If
    End Sub
    ''' <summary>
    ''' Enter on the warehouse goes to the branch field when branches are enabled. Otherwise it runs
    ''' the report directly.
    ''' </summary>
    Private Sub txtGD_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko Then
                txtToko.Focus()
            Else
                SimpleButton1.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtGD.Text = sValues(0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Each change of the warehouse code re-reads its name, so typed codes and prompt choices both
    ''' refresh the label.
    ''' </summary>
    Private Sub txtGD_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD.EditValueChanged
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & SqlText(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' The branch prompt lists NAMA first, so the code is read from sValues(1).
    ''' </summary>
    Private Sub txtToko_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter on an empty branch opens the prompt. Enter on a filled branch runs the report.
    ''' </summary>
    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The item name depends on both group and code. It is looked up again on every code change,
    ''' using whatever group is in the field at that moment.
    ''' </summary>
    Private Sub txtKodeBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKodeBarang.EditValueChanged
        txtNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" & SqlText(txtKlpBarang.Text) & "' AND KODE='" & SqlText(txtKodeBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Refreshes the group name on every change of the group code.
    ''' </summary>
    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Refreshes the branch name on every change of the branch code.
    ''' </summary>
    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub
    ''' <summary>
    ''' Index 1 selects customers and any other index selects suppliers for the label. The displayed
    ''' name is then looked up again in the matching master table, so switching the type updates the
    ''' name for the code already entered.
    ''' </summary>
    Private Sub cboRelasi_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboRelasi.SelectedIndexChanged
        If cboRelasi.SelectedIndex = 1 Then
            LabelControl9.Text = "Pelanggan :"
        Else
            LabelControl9.Text = "Supplier :"
        End If
        txtNamaSupp_d.Text = GetFieldValue(IIf(cboRelasi.SelectedIndex = 0, "MSUPPLIER", "MPELANGGAN"), "KODE='" & SqlText(txtSupp_d.Text) & "'", "NAMA", "").ToString
    End Sub
    ''' <summary>
    ''' Opens the supplier or customer prompt according to cboRelasi. Both prompts list NAMA first,
    ''' so the code is read from sValues(1).
    ''' </summary>
    Private Sub txtSupp_d_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtSupp_d.ButtonClick
        If cboRelasi.SelectedIndex = 0 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtSupp_d.Text = sValues(1)
            End If
        Else
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtSupp_d.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the start date. F1 opens the same supplier or customer prompt as the
    ''' button.
    ''' </summary>
    Private Sub txtSupp_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If cboRelasi.SelectedIndex = 0 Then
                If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    txtSupp_d.Text = sValues(1)
                End If
            Else
                If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    txtSupp_d.Text = sValues(1)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The name is looked up in MSUPPLIER when index 0 is selected and in MPELANGGAN otherwise.
    ''' </summary>
    Private Sub txtSupp_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_d.EditValueChanged
        txtNamaSupp_d.Text = GetFieldValue(IIf(cboRelasi.SelectedIndex = 0, "MSUPPLIER", "MPELANGGAN"), "KODE='" & SqlText(txtSupp_d.Text) & "'", "NAMA", "").ToString
    End Sub
    ''' <summary>
    ''' After a serial is picked, its group and code are read from STATUS_SN and its PN from
    ''' MBARANG. The group is assigned before the code, so the PN lookup and the name handlers see a
    ''' consistent group and code pair.
    ''' </summary>
    Private Sub txtSN_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtSN.ButtonClick
        If ShowPrompt("Prompt Serial Number", "SELECT A.SN,B.NAMA FROM STATUS_SN A INNER JOIN MBARANG B ON A.KLP=B.KLP AND A.KODE=B.KODE", "STATUS_SN", New String() {"Serial Number", "Nama"}, False, New String() {"SN"}, New Integer() {200, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtSN.Text = sValues(0)
            txtKlpBarang.Text = GetFieldValue("STATUS_SN", "SN='" & SqlText(sValues(0)) & "'", "KLP", "").ToString
            txtKodeBarang.Text = GetFieldValue("STATUS_SN", "SN='" & SqlText(sValues(0)) & "'", "KODE", "").ToString
            txtPN.Text = GetFieldValue("MBARANG", "KLP='" & SqlText(txtKlpBarang.Text) & "' AND KODE='" & SqlText(txtKodeBarang.Text) & "'", "PN", "").ToString
        End If
    End Sub

    ''' <summary>
    ''' Enter on an empty serial opens the prompt. Enter on a filled serial moves to PN without
    ''' checking that the serial exists.
    ''' </summary>
    Private Sub txtSN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSN.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtSN.Text = "" Then
                If ShowPrompt("Prompt Serial Number", "SELECT A.SN,B.NAMA FROM STATUS_SN A INNER JOIN MBARANG B ON A.KLP=B.KLP AND A.KODE=B.KODE", "STATUS_SN", New String() {"Serial Number", "Nama"}, False, New String() {"SN"}, New Integer() {200, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    txtSN.Text = sValues(0)
                    txtKlpBarang.Text = GetFieldValue("STATUS_SN", "SN='" & SqlText(sValues(0)) & "'", "KLP", "").ToString
                    txtKodeBarang.Text = GetFieldValue("STATUS_SN", "SN='" & SqlText(sValues(0)) & "'", "KODE", "").ToString
                    txtPN.Text = GetFieldValue("MBARANG", "KLP='" & SqlText(txtKlpBarang.Text) & "' AND KODE='" & SqlText(txtKodeBarang.Text) & "'", "PN", "").ToString
                End If
            Else
                txtPN.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Serial Number", "SELECT A.SN,B.NAMA FROM STATUS_SN A INNER JOIN MBARANG B ON A.KLP=B.KLP AND A.KODE=B.KODE", "STATUS_SN", New String() {"Serial Number", "Nama"}, False, New String() {"SN"}, New Integer() {200, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtSN.Text = sValues(0)
                txtKlpBarang.Text = GetFieldValue("STATUS_SN", "SN='" & SqlText(sValues(0)) & "'", "KLP", "").ToString
                txtKodeBarang.Text = GetFieldValue("STATUS_SN", "SN='" & SqlText(sValues(0)) & "'", "KODE", "").ToString
                txtPN.Text = GetFieldValue("MBARANG", "KLP='" & SqlText(txtKlpBarang.Text) & "' AND KODE='" & SqlText(txtKodeBarang.Text) & "'", "PN", "").ToString
            End If
        End If
    End Sub

    Private Sub dtTgl_d_EditValueChanged(sender As Object, e As EventArgs) Handles dtTgl_d.EditValueChanged

    End Sub
End Class
