' Builds the MySQL-style query text for the detailed trade-receivables report from the form's
' filter controls, keeps it in sSQL and returns it. An inner UNION ALL gathers one row shape from
' opening balances, sales, sales returns, price refunds, return replacements, POS invoices and,
' for the STOCK and RESTO versions, service-note deductions, each left-joined to its payment or
' credit-note totals. An outer IN filter then keeps only document numbers whose payment status
' matches cboBatasan. The date criteria strings are built first because every branch splices one
' of them in, and cboPerincian decides whether item-level columns are added, so every branch must
' add the same number of columns or the UNION fails.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors

Partial Public Class frmLapPiutangDagangDetil
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Has no parameters and reads the filter controls directly, so the controls must be filled in
    ''' before it is called; the text is assigned to the sSQL field as well as returned.
    ''' </summary>
    Private Function sQuery() As String

        ' Four date filters, each a complete WHERE clause: sKriteria for the main document
        ' branches, sKriteriaA for refund and POS rows, and sKriteriaB and sKriteriaC for the Z
        ' alias inside the status subqueries. If cboKriteria is neither 0 nor 1, all four stay
        ' empty and no date filter is added.
        Dim sKriteria As String = ""
        Dim sKriteriaA As String = ""
        Dim sKriteriaB As String = ""
        Dim sKriteriaC As String = ""

        ' Index 0 filters on the document date TGL and index 1 on the due date JTGL. Dates are
        ' written as year/month/day strings, and DATE() drops the time part, so rows on the end
        ' date are still included.
        If cboKriteria.SelectedIndex = 0 Then
            sKriteria = " WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
        End If

        If cboKriteria.SelectedIndex = 1 Then
            sKriteria = " WHERE DATE(A.JTGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
        End If

        ' Uses A.TGL for both choices because the refund and POS branches set their JTGL column to
        ' A.TGL, so their transaction date and due date are the same value.
        If cboKriteria.SelectedIndex = 0 Then
            sKriteriaA = " WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
        End If

        If cboKriteria.SelectedIndex = 1 Then
            sKriteriaA = " WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
        End If

        ' The same choice as sKriteria, but on the Z alias used inside the status subqueries of
        ' the IN filter.
        If cboKriteria.SelectedIndex = 0 Then
            sKriteriaB = " WHERE DATE(Z.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
        End If

        If cboKriteria.SelectedIndex = 1 Then
            sKriteriaB = " WHERE DATE(Z.JTGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
        End If

        ' Used only for the POS status subquery, where the invoice date is the only date, so both
        ' choices filter on Z.TGL.
        If cboKriteria.SelectedIndex = 0 Then
            sKriteriaC = " WHERE DATE(Z.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
        End If

        If cboKriteria.SelectedIndex = 1 Then
            sKriteriaC = " WHERE DATE(Z.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
        End If

        ' The whole union is wrapped as derived table TBL1 so the status filter at the end can
        ' apply once to every kind of row through TBL1.NO_FAKTUR.
        sSQL = "SELECT * FROM(" & vbCrLf
        ' Sales branch. With cboPerincian at index 1 only the header columns are returned;
        ' otherwise seven item columns follow. Unpaid invoices get the current time as TGL_BAYAR
        ' and zero for BAYAR and POT_HARGA.
        sSQL = sSQL & "Select DISTINCT 'JUAL' AS JTRANS,A.PELANGGAN,A.CABANG,A.TGL,A.REF,A.NO_FAKTUR,IFNULL(SUM(B.QTY),0) AS QTY,0 AS AWAL,A.NETTO AS SALDO,A.JTGL,IFNULL(E.TGL,NOW()) AS TGL_BAYAR,IFNULL(E.TIPE_BAYAR,'') AS TIPE_BAYAR,0 AS RETUR,0 AS REFUND,IFNULL(E.DISC,0) AS POT_HARGA,IFNULL(E.BAYAR,0) AS BAYAR,E.DISC1,E.DISC2,E.DISC3,E.DISC4,E.DISC5,E.VOUCHER" & IIf(cboPerincian.SelectedIndex = 1, "", ",B.NAMA,B.GD,B.QTY AS QTY2,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL AS JUMLAH") & " FROM TJualA A " & vbCrLf & ""
        sSQL = sSQL & "INNER JOIN TJualB B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf & ""
        sSQL = sSQL & "LEFT JOIN " & vbCrLf & ""
        ' Payment totals are grouped per voucher, date, type and discount set. An invoice paid by
        ' two vouchers therefore gives two E rows, and the invoice appears once for each payment,
        ' repeating its SALDO.
        sSQL = sSQL & "(SELECT C.TGL,D.NO_FAKTUR,IFNULL(SUM(D.BAYAR),0) AS BAYAR,D.TIPE_BAYAR,D.DISC,D.DISC1,D.DISC2,D.DISC3,D.DISC4,D.DISC5,C.VOUCHER FROM TPenerimaanA C " & vbCrLf & ""
        sSQL = sSQL & "INNER JOIN TPenerimaanB D ON C.VOUCHER=D.VOUCHER " & vbCrLf & ""
        sSQL = sSQL & "GROUP BY C.TGL,D.NO_FAKTUR,D.TIPE_BAYAR,D.DISC,D.DISC1,D.DISC2,D.DISC3,D.DISC4,D.DISC5,C.VOUCHER) E ON A.NO_FAKTUR=E.NO_FAKTUR " & vbCrLf & ""
        ' The date filter goes after the joins and before GROUP BY, so a REF condition added next
        ' must start with AND.
        sSQL = sSQL & sKriteria & vbCrLf & ""
        If txtRef.Text <> "" Then
            If chkKecuali.Checked = False Then
                ' Backslashes are doubled before quotes are doubled, so a trailing backslash typed
                ' by the user cannot escape the closing quote. A % or _ in the text still acts as
                ' a LIKE wildcard.
                sSQL = sSQL & "AND A.REF LIKE '%" & Replace(Replace(txtRef.Text, "\", "\\"), "'", "''") & "%' " & vbCrLf
            Else
                ' With chkKecuali checked, the same text excludes matching references instead.
                sSQL = sSQL & "AND A.REF NOT LIKE '%" & Replace(Replace(txtRef.Text, "\", "\\"), "'", "''") & "%' " & vbCrLf
            End If
        End If
        ' In detail mode the item columns join the grouping, so each item line becomes its own
        ' row. In summary mode the item lines of one invoice collapse into one row and SUM(B.QTY)
        ' totals them.
        sSQL = sSQL & "GROUP BY A.PELANGGAN,A.CABANG,A.TGL,A.REF,A.NO_FAKTUR,A.NETTO,A.JTGL,E.TGL,E.TIPE_BAYAR,E.DISC,E.BAYAR,E.DISC1,E.DISC2,E.DISC3,E.DISC4,E.DISC5,E.VOUCHER" & IIf(cboPerincian.SelectedIndex = 1, "", ",B.NAMA,B.GD,B.QTY,B.SATUAN,B.HARGA,B.NILAI_DISC,B.TOTAL ") & vbCrLf
        sSQL = sSQL & "UNION ALL " & vbCrLf & ""
        ' Opening-balance rows have no item table, so detail mode fills the seven item columns
        ' with empty strings and zeros to keep the column count equal to the sales branch.
        sSQL = sSQL & "Select DISTINCT 'AWAL' AS JTRANS,A.PELANGGAN,A.CABANG,A.TGL,A.REF,A.NO_FAKTUR,0 AS QTY,0 AS AWAL,A.SALDO AS SALDO,A.JTGL,IFNULL(E.TGL,NOW()) AS TGL_BAYAR,IFNULL(E.TIPE_BAYAR,'') AS TIPE_BAYAR,0 AS RETUR,0 AS REFUND,IFNULL(E.DISC,0) AS POT_HARGA,IFNULL(E.BAYAR,0) AS BAYAR,E.DISC1,E.DISC2,E.DISC3,E.DISC4,E.DISC5,E.VOUCHER" & IIf(cboPerincian.SelectedIndex = 1, "", ",'' AS NAMA,'' AS GD,0 AS QTY2,'' AS SATUAN,0 AS HARGA,0 AS DISC,0 AS JUMLAH") & " FROM TPiutangDagangAwal A " & vbCrLf & ""
        sSQL = sSQL & "Left Join" & vbCrLf & ""
        sSQL = sSQL & "(SELECT C.TGL,D.NO_FAKTUR,IFNULL(SUM(D.BAYAR),0) AS BAYAR,D.TIPE_BAYAR,D.DISC,D.DISC1,D.DISC2,D.DISC3,D.DISC4,D.DISC5,C.VOUCHER FROM TPenerimaanA C " & vbCrLf & ""
        sSQL = sSQL & "INNER JOIN TPenerimaanB D ON C.VOUCHER=D.VOUCHER " & vbCrLf & ""
        sSQL = sSQL & "GROUP BY C.TGL,D.NO_FAKTUR,D.TIPE_BAYAR,D.DISC,D.DISC1,D.DISC2,D.DISC3,D.DISC4,D.DISC5,C.VOUCHER) E ON A.NO_FAKTUR=E.NO_FAKTUR " & vbCrLf & ""
        sSQL = sSQL & sKriteria & vbCrLf & ""
        If txtRef.Text <> "" Then
            If chkKecuali.Checked = False Then
                sSQL = sSQL & "AND A.REF LIKE '%" & Replace(Replace(txtRef.Text, "\", "\\"), "'", "''") & "%' " & vbCrLf
            Else
                sSQL = sSQL & "AND A.REF NOT LIKE '%" & Replace(Replace(txtRef.Text, "\", "\\"), "'", "''") & "%' " & vbCrLf
            End If
        End If
        sSQL = sSQL & "GROUP BY A.PELANGGAN,A.CABANG,A.TGL,A.REF,A.NO_FAKTUR,A.SALDO,A.JTGL,E.TGL,E.TIPE_BAYAR,E.DISC,E.BAYAR,E.DISC1,E.DISC2,E.DISC3,E.DISC4,E.DISC5,E.VOUCHER " & vbCrLf & ""
        ' Checking chkKecualiRetur drops the whole returns branch from the row list. Its status
        ' subquery further down is still added.
        If chkKecualiRetur.Checked = False Then
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Returns are negated so they reduce the balance. For example, a return with NETTO
            ' 150000 and credit notes of 150000 gives SALDO -150000 and BAYAR -150000.
            sSQL = sSQL & "SELECT DISTINCT 'RETUR' AS JTRANS,A.PELANGGAN,A.CABANG,A.TGL,A.REF,A.NO_FAKTUR,IFNULL(SUM(B.QTY),0) AS QTY,0 AS AWAL,(-1 * A.NETTO) AS SALDO,A.JTGL,IFNULL(E.TGL,NOW()) AS TGL_BAYAR,IFNULL(E.TIPE_BAYAR,'') AS TIPE_BAYAR,0 AS RETUR,0 AS REFUND,IFNULL(E.DISC,0) AS POT_HARGA,-1 * IFNULL(E.BAYAR,0) AS BAYAR,E.DISC1,E.DISC2,E.DISC3,E.DISC4,E.DISC5,E.VOUCHER" & IIf(cboPerincian.SelectedIndex = 1, "", ",B.NAMA,B.GD,B.QTY AS QTY2,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL AS JUMLAH") & " FROM TReturJualA A " & vbCrLf & ""
            sSQL = sSQL & "INNER JOIN TReturJuaLB B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf & ""
            sSQL = sSQL & "LEFT JOIN " & vbCrLf & ""
            ' Returns are settled by credit notes, whose DK amount takes the place of BAYAR.
            ' Literal zero discounts keep the column list the same as the payment subquery.
            sSQL = sSQL & "(SELECT C.TGL,D.NO_FAKTUR,IFNULL(SUM(D.DK),0) AS BAYAR,D.TIPE_BAYAR,0 AS DISC,0 AS DISC1,0 AS DISC2,0 AS DISC3,0 AS DISC4,0 AS DISC5,C.VOUCHER FROM TNOTAKREDITA C " & vbCrLf & ""
            sSQL = sSQL & "INNER JOIN TNOTAKREDITB D ON C.VOUCHER=D.VOUCHER " & vbCrLf & ""
            sSQL = sSQL & "GROUP BY C.TGL,D.NO_FAKTUR,D.TIPE_BAYAR,C.VOUCHER) E ON A.NO_FAKTUR=E.NO_FAKTUR " & vbCrLf & ""
            sSQL = sSQL & sKriteria & vbCrLf & ""
            If txtRef.Text <> "" Then
                If chkKecuali.Checked = False Then
                    sSQL = sSQL & "AND A.REF LIKE '%" & Replace(Replace(txtRef.Text, "\", "\\"), "'", "''") & "%' " & vbCrLf
                Else
                    sSQL = sSQL & "AND A.REF NOT LIKE '%" & Replace(Replace(txtRef.Text, "\", "\\"), "'", "''") & "%' " & vbCrLf
                End If
            End If
            sSQL = sSQL & "GROUP BY A.PELANGGAN,A.CABANG,A.TGL,A.REF,A.NO_FAKTUR,A.NETTO,A.JTGL,E.TGL,E.TIPE_BAYAR,E.DISC,E.BAYAR,E.DISC1,E.DISC2,E.DISC3,E.DISC4,E.DISC5,E.VOUCHER" & IIf(cboPerincian.SelectedIndex = 1, "", ",B.NAMA,B.GD,B.QTY,B.SATUAN,B.HARGA,B.NILAI_DISC,B.TOTAL ") & vbCrLf
        End If
        'RETUR CUMA DI GRID AJA TROKD....
        sSQL = sSQL & "UNION ALL" & vbCrLf
        ' Price-refund notes are keyed by NO_NOTA. In a UNION the column names come from the first
        ' branch, so NO_NOTA lands under NO_FAKTUR. SALDO is the price cut: an old price of 10000,
        ' a new price of 8000 and a QTY of 3 give 6000. JTGL is the note date.
        sSQL = sSQL & "SELECT DISTINCT 'REFUND' AS JTRANS,A.PELANGGAN,A.CABANG,A.TGL,A.REF,A.NO_NOTA,IFNULL(SUM(B.QTY),0) AS QTY,0 AS AWAL,IFNULL(SUM((B.HARGA_LAMA-B.HARGA)*B.QTY),0) AS SALDO,A.TGL AS JTGL,IFNULL(E.TGL,NOW()) AS TGL_BAYAR,IFNULL(E.TIPE_BAYAR,'') AS TIPE_BAYAR,0 AS RETUR,0 AS REFUND,IFNULL(E.DISC,0) AS POT_HARGA,IFNULL(E.BAYAR,0) AS BAYAR,E.DISC1,E.DISC2,E.DISC3,E.DISC4,E.DISC5,E.VOUCHER" & IIf(cboPerincian.SelectedIndex = 1, "", ",B.NAMA,B.GD,B.QTY AS QTY2,B.SATUAN,B.HARGA,0 AS DISC,B.TOTAL AS JUMLAH") & " FROM TRefundJualA A " & vbCrLf & ""
        sSQL = sSQL & "INNER JOIN TRefundJualB B ON A.NO_NOTA=B.NO_NOTA " & vbCrLf & ""
        sSQL = sSQL & "LEFT JOIN " & vbCrLf & ""
        sSQL = sSQL & "(SELECT C.TGL,D.NO_FAKTUR,IFNULL(SUM(D.DK),0) AS BAYAR,D.TIPE_BAYAR,0 AS DISC,0 AS DISC1,0 AS DISC2,0 AS DISC3,0 AS DISC4,0 AS DISC5,C.VOUCHER FROM TNOTAKREDITA C " & vbCrLf & ""
        sSQL = sSQL & "INNER JOIN TNOTAKREDITB D ON C.VOUCHER=D.VOUCHER " & vbCrLf & ""
        sSQL = sSQL & "GROUP BY C.TGL,D.NO_FAKTUR,D.TIPE_BAYAR,C.VOUCHER) E ON A.NO_NOTA=E.NO_FAKTUR " & vbCrLf & ""
        ' Uses sKriteriaA, which filters on A.TGL for either choice, matching JTGL being A.TGL
        ' here.
        sSQL = sSQL & sKriteriaA & vbCrLf & ""
        If txtRef.Text <> "" Then
            If chkKecuali.Checked = False Then
                sSQL = sSQL & "AND A.REF LIKE '%" & Replace(Replace(txtRef.Text, "\", "\\"), "'", "''") & "%' " & vbCrLf
            Else
                sSQL = sSQL & "AND A.REF NOT LIKE '%" & Replace(Replace(txtRef.Text, "\", "\\"), "'", "''") & "%' " & vbCrLf
            End If
        End If
        ' NILAI_DISC is not grouped because this branch returns a literal 0 as DISC.
        sSQL = sSQL & "GROUP BY A.PELANGGAN,A.CABANG,A.TGL,A.REF,A.NO_NOTA,E.TGL,E.TIPE_BAYAR,E.DISC,E.BAYAR,E.DISC1,E.DISC2,E.DISC3,E.DISC4,E.DISC5,E.VOUCHER" & IIf(cboPerincian.SelectedIndex = 1, "", ",B.NAMA,B.GD,B.QTY,B.SATUAN,B.HARGA,B.TOTAL ") & vbCrLf
        sSQL = sSQL & "UNION ALL " & vbCrLf & ""
        ' Return replacements are charged like sales: positive NETTO, settled by payment receipts.
        sSQL = sSQL & "Select DISTINCT 'GANTI RETUR' AS JTRANS,A.PELANGGAN,A.CABANG,A.TGL,A.REF,A.NO_FAKTUR,IFNULL(SUM(B.QTY),0) AS QTY,0 AS AWAL,A.NETTO AS SALDO,A.JTGL,IFNULL(E.TGL,NOW()) AS TGL_BAYAR,IFNULL(E.TIPE_BAYAR,'') AS TIPE_BAYAR,0 AS RETUR,0 AS REFUND,IFNULL(E.DISC,0) AS POT_HARGA,IFNULL(E.BAYAR,0) AS BAYAR,E.DISC1,E.DISC2,E.DISC3,E.DISC4,E.DISC5,E.VOUCHER" & IIf(cboPerincian.SelectedIndex = 1, "", ",B.NAMA,B.GD,B.QTY AS QTY2,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL AS JUMLAH") & " FROM TGantiReturA A " & vbCrLf & ""
        sSQL = sSQL & "INNER JOIN TGantiReturB B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf & ""
        sSQL = sSQL & "LEFT JOIN " & vbCrLf & ""
        sSQL = sSQL & "(SELECT C.TGL,D.NO_FAKTUR,IFNULL(SUM(D.BAYAR),0) AS BAYAR,D.TIPE_BAYAR,D.DISC,D.DISC1,D.DISC2,D.DISC3,D.DISC4,D.DISC5,C.VOUCHER FROM TPenerimaanA C " & vbCrLf & ""
        sSQL = sSQL & "INNER JOIN TPenerimaanB D ON C.VOUCHER=D.VOUCHER " & vbCrLf & ""
        sSQL = sSQL & "GROUP BY C.TGL,D.NO_FAKTUR,D.TIPE_BAYAR,D.DISC,D.DISC1,D.DISC2,D.DISC3,D.DISC4,D.DISC5,C.VOUCHER) E ON A.NO_FAKTUR=E.NO_FAKTUR " & vbCrLf & ""
        sSQL = sSQL & sKriteria & vbCrLf & ""
        If txtRef.Text <> "" Then
            If chkKecuali.Checked = False Then
                sSQL = sSQL & "AND A.REF LIKE '%" & Replace(Replace(txtRef.Text, "\", "\\"), "'", "''") & "%' " & vbCrLf
            Else
                sSQL = sSQL & "AND A.REF NOT LIKE '%" & Replace(Replace(txtRef.Text, "\", "\\"), "'", "''") & "%' " & vbCrLf
            End If
        End If
        sSQL = sSQL & "GROUP BY A.PELANGGAN,A.CABANG,A.TGL,A.REF,A.NO_FAKTUR,A.NETTO,A.JTGL,E.TGL,E.TIPE_BAYAR,E.DISC,E.BAYAR,E.DISC1,E.DISC2,E.DISC3,E.DISC4,E.DISC5,E.VOUCHER" & IIf(cboPerincian.SelectedIndex = 1, "", ",B.NAMA,B.GD,B.QTY,B.SATUAN,B.HARGA,B.NILAI_DISC,B.TOTAL") & vbCrLf
        sSQL = sSQL & "UNION ALL " & vbCrLf & ""
        ' POS invoices have no branch or reference, so CABANG is '00' and REF is empty, and no REF
        ' filter is applied to them. B.UNIT lands under SATUAN by position. SALDO is what is still
        ' owed: a TOTAL_HARGA of 500000 with TOTAL_BAYAR 300000 gives 200000.
        sSQL = sSQL & "Select DISTINCT 'POS' AS JTRANS,A.PELANGGAN,'00' AS CABANG,A.TGL,'' AS REF,A.INV AS NO_FAKTUR,IFNULL(SUM(B.QTY),0) AS QTY,0 AS AWAL,(A.TOTAL_HARGA-A.TOTAL_BAYAR) AS SALDO,A.TGL AS JTGL,IFNULL(E.TGL,NOW()) AS TGL_BAYAR,IFNULL(E.TIPE_BAYAR,'') AS TIPE_BAYAR,0 AS RETUR,0 AS REFUND,IFNULL(E.DISC,0) AS POT_HARGA,IFNULL(E.BAYAR,0) AS BAYAR,E.DISC1,E.DISC2,E.DISC3,E.DISC4,E.DISC5,E.VOUCHER" & IIf(cboPerincian.SelectedIndex = 1, "", ",B.NAMA,B.GD,B.QTY AS QTY2,B.UNIT,B.HARGA,B.TOTAL_DISC AS DISC,B.TOTAL_GRID AS JUMLAH") & " FROM TPOSA A " & vbCrLf & ""
        sSQL = sSQL & "INNER JOIN TPOSB B ON A.INV=B.INV " & vbCrLf & ""
        sSQL = sSQL & "LEFT JOIN " & vbCrLf & ""
        sSQL = sSQL & "(SELECT C.TGL,D.NO_FAKTUR,IFNULL(SUM(D.BAYAR),0) AS BAYAR,D.TIPE_BAYAR,D.DISC,D.DISC1,D.DISC2,D.DISC3,D.DISC4,D.DISC5,C.VOUCHER FROM TPenerimaanA C " & vbCrLf & ""
        sSQL = sSQL & "INNER JOIN TPenerimaanB D ON C.VOUCHER=D.VOUCHER " & vbCrLf & ""
        sSQL = sSQL & "GROUP BY C.TGL,D.NO_FAKTUR,D.TIPE_BAYAR,D.DISC,D.DISC1,D.DISC2,D.DISC3,D.DISC4,D.DISC5,C.VOUCHER) E ON A.INV=E.NO_FAKTUR " & vbCrLf & ""
        sSQL = sSQL & sKriteriaA & vbCrLf & ""
        sSQL = sSQL & "GROUP BY A.PELANGGAN,A.TGL,A.INV,A.TOTAL_HARGA,A.TOTAL_BAYAR,E.TGL,E.TIPE_BAYAR,E.DISC,E.BAYAR,E.DISC1,E.DISC2,E.DISC3,E.DISC4,E.DISC5,E.VOUCHER" & IIf(cboPerincian.SelectedIndex = 1, "", ",B.NAMA,B.GD,B.QTY,B.UNIT,B.HARGA,B.TOTAL_DISC,B.TOTAL_GRID") & vbCrLf
        ' This branch is added only for the STOCK and RESTO versions. The matching status subquery
        ' below tests the same versions, so the two stay paired.
        Select Case sVersi
            Case BELREVEX.CELLULAR.eVersi.STOCK, BELREVEX.CELLULAR.eVersi.RESTO
                sSQL = sSQL & "UNION ALL " & vbCrLf & ""
                ' Each service deduction counts as a QTY of 1 with NILAI_SR as its balance. Detail
                ' mode gets empty item columns, as in the opening-balance branch.
                sSQL = sSQL & "Select DISTINCT 'POTONG NOTA SERVICE PELANGGAN' AS JTRANS,A.PELANGGAN,A.CABANG,A.TGL,'' AS REF,A.NO_FAKTUR,1 AS QTY,0 AS AWAL,A.NILAI_SR AS SALDO,A.TGL AS JTGL,IFNULL(E.TGL,NOW()) AS TGL_BAYAR,IFNULL(E.TIPE_BAYAR,'') AS TIPE_BAYAR,0 AS RETUR,0 AS REFUND,IFNULL(E.DISC,0) AS POT_HARGA,IFNULL(E.BAYAR,0) AS BAYAR,E.DISC1,E.DISC2,E.DISC3,E.DISC4,E.DISC5,E.VOUCHER" & IIf(cboPerincian.SelectedIndex = 1, "", ",'' AS NAMA,'' AS GD,0 AS QTY2,'' AS SATUAN,0 AS HARGA,0 AS DISC,0 AS JUMLAH") & " FROM TPOTONGNOTASERVICE A " & vbCrLf & ""
                sSQL = sSQL & "Left Join" & vbCrLf & ""
                sSQL = sSQL & "(SELECT C.TGL,D.NO_FAKTUR,IFNULL(SUM(D.DK),0) AS BAYAR,D.TIPE_BAYAR,0 AS DISC,0 AS DISC1,0 AS DISC2,0 AS DISC3,0 AS DISC4,0 AS DISC5,C.VOUCHER FROM TNOTAKREDITA C " & vbCrLf & ""
                sSQL = sSQL & "INNER JOIN TNOTAKREDITB D ON C.VOUCHER=D.VOUCHER " & vbCrLf & ""
                sSQL = sSQL & "GROUP BY C.TGL,D.NO_FAKTUR,D.TIPE_BAYAR,C.VOUCHER) E ON A.NO_FAKTUR=E.NO_FAKTUR " & vbCrLf & ""
                sSQL = sSQL & sKriteria & vbCrLf & ""
                sSQL = sSQL & "GROUP BY A.PELANGGAN,A.CABANG,A.TGL,A.NO_FAKTUR,A.NILAI_SR,E.TGL,E.TIPE_BAYAR,E.DISC,E.BAYAR,E.DISC1,E.DISC2,E.DISC3,E.DISC4,E.DISC5,E.VOUCHER " & vbCrLf
        End Select

        ' Closes TBL1 and starts the status filter. Each subquery below returns document numbers
        ' from one source table, matched against the rows above by number only.
        sSQL = sSQL & ") TBL1" & vbCrLf
        sSQL = sSQL & "WHERE TBL1.NO_FAKTUR IN (" & vbCrLf
        sSQL = sSQL & "SELECT TT1.NO_FAKTUR FROM(" & vbCrLf
        ' Payments plus discounts are summed per document. For example, SALDO 1000000 with
        ' payments of 600000 and a discount of 50000 gives BAYAR 650000. IFNULL turns documents
        ' with no receipts into 0.
        sSQL = sSQL & "SELECT Z.NO_FAKTUR,Z.SALDO,IFNULL(SUM(Y.BAYAR),0)+IFNULL(SUM(Y.DISC),0) AS BAYAR FROM TPiutangDagangAwal Z LEFT JOIN TPenerimaanB Y ON Z.NO_FAKTUR=Y.NO_FAKTUR " & sKriteriaB & "" & vbCrLf
        sSQL = sSQL & "GROUP BY Z.NO_FAKTUR,Z.SALDO" & vbCrLf
        sSQL = sSQL & ") TT1 " & vbCrLf
        ' Index 1 keeps documents whose payments differ from their amount, and index 2 keeps those
        ' that match exactly. Any other index adds no WHERE, so every document number is kept.
        If cboBatasan.SelectedIndex = 1 Then
            sSQL = sSQL & "WHERE TT1.BAYAR <> TT1.SALDO " & vbCrLf
        ElseIf cboBatasan.SelectedIndex = 2 Then
            sSQL = sSQL & "WHERE TT1.BAYAR = TT1.SALDO " & vbCrLf
        End If
        sSQL = sSQL & "UNION ALL" & vbCrLf
        sSQL = sSQL & "SELECT TT1.NO_FAKTUR FROM(" & vbCrLf
        sSQL = sSQL & "SELECT Z.NO_FAKTUR,Z.NETTO,IFNULL(SUM(Y.BAYAR),0)+IFNULL(SUM(Y.DISC),0) AS BAYAR FROM TJualA Z LEFT JOIN TPenerimaanB Y ON Z.NO_FAKTUR=Y.NO_FAKTUR " & sKriteriaB & "" & vbCrLf
        sSQL = sSQL & "GROUP BY Z.NO_FAKTUR,Z.NETTO" & vbCrLf
        sSQL = sSQL & ") TT1 " & vbCrLf
        If cboBatasan.SelectedIndex = 1 Then
            sSQL = sSQL & "WHERE TT1.BAYAR <> TT1.NETTO " & vbCrLf
        ElseIf cboBatasan.SelectedIndex = 2 Then
            sSQL = sSQL & "WHERE TT1.BAYAR = TT1.NETTO " & vbCrLf
        End If
        sSQL = sSQL & "UNION ALL" & vbCrLf
        sSQL = sSQL & "SELECT TT1.NO_FAKTUR FROM(" & vbCrLf
        ' Returns are checked against credit-note DK totals, not payment receipts, matching the
        ' returns branch above.
        sSQL = sSQL & "SELECT Z.NO_FAKTUR,Z.NETTO,IFNULL(SUM(Y.DK),0) AS BAYAR FROM TReturJualA Z LEFT JOIN TNOTAKREDITB Y ON Z.NO_FAKTUR=Y.NO_FAKTUR " & sKriteriaB & "" & vbCrLf
        sSQL = sSQL & "GROUP BY Z.NO_FAKTUR,Z.NETTO" & vbCrLf
        sSQL = sSQL & ") TT1 " & vbCrLf
        If cboBatasan.SelectedIndex = 1 Then
            sSQL = sSQL & "WHERE TT1.BAYAR <> TT1.NETTO " & vbCrLf
        ElseIf cboBatasan.SelectedIndex = 2 Then
            sSQL = sSQL & "WHERE TT1.BAYAR = TT1.NETTO " & vbCrLf
        End If
        sSQL = sSQL & "UNION ALL" & vbCrLf
        sSQL = sSQL & "SELECT TT1.NO_NOTA FROM(" & vbCrLf
        ' The credit total comes from a correlated subquery, so it is not repeated once per refund
        ' item line as it would be if joined before SUM. This subquery has no date filter.
        sSQL = sSQL & "SELECT Z.NO_NOTA,IFNULL(SUM((Z.HARGA_LAMA-Z.HARGA)*Z.QTY),0) AS SALDO,IFNULL((SELECT SUM(Y.DK) FROM TNOTAKREDITB Y WHERE Y.NO_FAKTUR=Z.NO_NOTA),0) AS BAYAR FROM TRefundJualB Z " & vbCrLf
        sSQL = sSQL & "GROUP BY Z.NO_NOTA" & vbCrLf
        sSQL = sSQL & ") TT1 " & vbCrLf
        If cboBatasan.SelectedIndex = 1 Then
            sSQL = sSQL & "WHERE TT1.BAYAR <> TT1.SALDO " & vbCrLf
        ElseIf cboBatasan.SelectedIndex = 2 Then
            sSQL = sSQL & "WHERE TT1.BAYAR = TT1.SALDO " & vbCrLf
        End If
        sSQL = sSQL & "UNION ALL" & vbCrLf
        sSQL = sSQL & "SELECT TT1.NO_FAKTUR FROM(" & vbCrLf
        sSQL = sSQL & "SELECT Z.NO_FAKTUR,Z.NETTO,IFNULL(SUM(Y.BAYAR),0)+IFNULL(SUM(Y.DISC),0) AS BAYAR FROM TGantiReturA Z LEFT JOIN TPenerimaanB Y ON Z.NO_FAKTUR=Y.NO_FAKTUR " & sKriteriaB & "" & vbCrLf
        sSQL = sSQL & "GROUP BY Z.NO_FAKTUR,Z.NETTO" & vbCrLf
        sSQL = sSQL & ") TT1 " & vbCrLf
        If cboBatasan.SelectedIndex = 1 Then
            sSQL = sSQL & "WHERE TT1.BAYAR <> TT1.NETTO " & vbCrLf
        ElseIf cboBatasan.SelectedIndex = 2 Then
            sSQL = sSQL & "WHERE TT1.BAYAR = TT1.NETTO " & vbCrLf
        End If
        sSQL = sSQL & "UNION ALL" & vbCrLf
        sSQL = sSQL & "SELECT TT1.INV AS NO_FAKTUR FROM(" & vbCrLf
        ' POS invoices use sKriteriaC, and their amount is the unpaid remainder, TOTAL_HARGA minus
        ' TOTAL_BAYAR.
        sSQL = sSQL & "SELECT Z.INV,(Z.TOTAL_HARGA-Z.TOTAL_BAYAR) AS NETTO,IFNULL(SUM(Y.BAYAR),0)+IFNULL(SUM(Y.DISC),0) AS BAYAR FROM TPOSA Z LEFT JOIN TPenerimaanB Y ON Z.INV=Y.NO_FAKTUR " & sKriteriaC & "" & vbCrLf
        sSQL = sSQL & "GROUP BY Z.INV,Z.TOTAL_HARGA,Z.TOTAL_BAYAR" & vbCrLf
        sSQL = sSQL & ") TT1 " & vbCrLf
        If cboBatasan.SelectedIndex = 1 Then
            sSQL = sSQL & "WHERE TT1.BAYAR <> TT1.NETTO " & vbCrLf
        ElseIf cboBatasan.SelectedIndex = 2 Then
            sSQL = sSQL & "WHERE TT1.BAYAR = TT1.NETTO " & vbCrLf
        End If
        ' Must test the same versions as the branch list above, so that service-deduction rows
        ' also have matching status numbers.
        Select Case sVersi
            Case BELREVEX.CELLULAR.eVersi.STOCK, BELREVEX.CELLULAR.eVersi.RESTO
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT TT1.NO_FAKTUR FROM(" & vbCrLf
                sSQL = sSQL & "SELECT Z.NO_FAKTUR,Z.NILAI_SR,IFNULL(SUM(Y.DK),0) AS BAYAR FROM TPOTONGNOTASERVICE Z LEFT JOIN TNOTAKREDITB Y ON Z.NO_FAKTUR=Y.NO_FAKTUR " & sKriteriaB & "" & vbCrLf
                sSQL = sSQL & "GROUP BY Z.NO_FAKTUR,Z.NILAI_SR" & vbCrLf
                sSQL = sSQL & ") TT1 " & vbCrLf
                If cboBatasan.SelectedIndex = 1 Then
                    sSQL = sSQL & "WHERE TT1.BAYAR <> TT1.NILAI_SR " & vbCrLf
                ElseIf cboBatasan.SelectedIndex = 2 Then
                    sSQL = sSQL & "WHERE TT1.BAYAR = TT1.NILAI_SR " & vbCrLf
                End If
        End Select
        ' Closes the IN list. The finished text is both left in sSQL and returned, so callers can
        ' use either.
        sSQL = sSQL & ")" & vbCrLf
        Return sSQL
    End Function


End Class
