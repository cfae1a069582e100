' Builds the working rows of the commission report in LTRLABARUGI and then prices each row's
' commission. A SqlText helper quotes values for SQL literals. The grouping choice becomes a raw
' sort expression that every SELECT reuses. The table is then emptied and filled by up to five
' INSERT ... SELECT statements, each joining several UNION ALL branches that read the same filter
' boxes on the form. Every branch's free-text value goes through SqlText before it is placed
' inside quotes. All statements share CELLULAR.sSQL as a scratch buffer, so each batch starts with
' = and grows with +=, and the steps must run in this order: delete, inserts, points update, then
' commission update.
Imports DevExpress.XtraEditors
Imports BELREVEX
Imports BELREVEX.CELLULAR

Partial Public Class frmLapKomisiSales
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Rebuilds LTRLABARUGI for the current filters and then fills KOMISI. The steps are: serial
    ''' rows, non-serial rows, optional cash-in rows, tracking-4 rows, optional cash-out rows,
    ''' points, and commission. Each block shares the same filter rules, so a filter change must be
    ''' repeated in every branch.
    ''' </summary>
    Private Sub NewCreateTempTable()
        ' One Try covers every statement. The first exception skips everything after it, including
        ' the points and commission updates, and goes straight to the message box.
        Try
            ' With this default, a POS row whose customer has no MPELANGGAN match gets a NULL
            ' SORT1, because that branch left-joins the customer table. For a blank customer code,
            ' RELASI and NRELASI still show 'UMUM'.
            Dim sSort1 As String = "MPELANGGAN.NAMA", sSort2 As String = "MSUPPLIER.NAMA"

            ' sSort1 is spliced into each SELECT as raw SQL. It may only refer to columns that
            ' every source aliased A exposes, which is why some sources are wrapped in derived
            ' tables that add missing columns. Any index outside 0-5 keeps the customer name
            ' default.
            Select Case rgTotal.SelectedIndex
                Case 0
                    sSort1 = "MPELANGGAN.NAMA"
                    sSort2 = "MSUPPLIER.NAMA"
                Case 1
                    ' A subquery used as a column must return at most one value, and LIMIT 1 keeps
                    ' it to one row even when several group rows match.
                    sSort1 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
                    sSort2 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
                Case 2
                    ' Groups by salesman code and name, for example 'S01 - name', using a lookup
                    ' per row.
                    sSort1 = "CONCAT(A.SALESMAN,' - ',(SELECT NAMA FROM MSALESMAN WHERE KODE=A.SALESMAN))"
                    sSort2 = "''"
                Case 3
                    ' Each invoice number becomes its own SORT1 value, so the lines of one
                    ' document share a group. POS rows take NO_FAKTUR from INV in their derived
                    ' table, so they group by receipt number.
                    sSort1 = "A.NO_FAKTUR"
                    sSort2 = "A.NO_FAKTUR"
                Case 4
                    ' Grouping by REF puts every POS row under one empty-string SORT1, since the
                    ' POS derived table sets REF to ''.
                    sSort1 = "A.REF"
                    sSort2 = "A.REF"
                Case 5
                    ' Zero-padded year, month and day text sorts in calendar order even when
                    ' compared as text. The time of day is dropped, so all rows of one day share a
                    ' SORT1.
                    sSort1 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
                    sSort2 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
            End Select

            ' The whole temporary table is emptied, and each batch below only appends. Running the
            ' report twice therefore never mixes in old rows, but the commission updates must stay
            ' after all inserts.
            CELLULAR.ExecuteSQL("DELETE FROM LTRLABARUGI")
            '------------------------------POIN--------------------------------
            CELLULAR.sSQL = "INSERT INTO LTRLABARUGI(SORT1,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,RETUR_KET)" & vbCrLf
            ' INSERT ... SELECT fills columns by position, not by alias. Every branch joined by
            ' UNION ALL into this statement must list exactly these 24 columns in this order. The
            ' last item, C.INPOS, lands in RETUR_KET for that reason.
            CELLULAR.sSQL += "SELECT " & sSort1 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,C.RECNUM,C.SN,IFNULL(C.HARGA_SN,0) AS HARGA_SN,IFNULL(C.HPP_SN,0) AS HPP_SN,(IFNULL(C.HARGA_SN,0)-IFNULL(C.HPP_SN,0)) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'1' AS TRACKING,C.INPOS FROM TJUALA A" & vbCrLf
            ' Inner joins drop any sale whose customer or salesman code has no master row. Such
            ' invoices add nothing to this batch, and no error is raised.
            CELLULAR.sSQL += "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            CELLULAR.sSQL += "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            ' Joining lines by invoice number gives one row per sale line. The serial join below
            ' then expands a tracked line into one row per serial number.
            CELLULAR.sSQL += "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            ' Z is joined so the part number filter can test Z.PN. A line whose group and code
            ' pair is missing from MBARANG is dropped as well.
            CELLULAR.sSQL += "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
            ' The inner join to the serial table yields one row per serial number, and QTY is
            ' forced to 1 on tracked lines. Profit per row is HARGA_SN minus HPP_SN with nulls as
            ' 0, for example 1,500,000 - 1,200,000 = 300,000.
            CELLULAR.sSQL += "INNER JOIN TJUALC C ON B.RECNUM=C.RECNUM_BARANG" & vbCrLf
            ' DATE() drops the time part, so both ends of the range are inclusive whole days.
            CELLULAR.sSQL += "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            ' The WHERE clause is always present, and each optional filter starts with AND and is
            ' added only when its box is non-empty. Filters can therefore be added or removed
            ' independently without breaking the syntax.
            If txtPelanggan_d.Text <> "" Then
                CELLULAR.sSQL += "AND A.PELANGGAN='" & SqlText(txtPelanggan_d.Text) & "' " & vbCrLf
            End If
            ' The salesman filter compares the header's salesman code, not the name shown in the
            ' SALESMAN output column, so the box must hold a code.
            If txtSalesman.Text <> "" Then
                CELLULAR.sSQL += "AND A.SALESMAN='" & SqlText(txtSalesman.Text) & "' " & vbCrLf
            End If
            ' Location is tested on each line's GD rather than on the invoice header, so lines of
            ' one invoice from other locations are left out.
            If txtGD.Text <> "" Then
                CELLULAR.sSQL += "AND B.GD='" & SqlText(txtGD.Text) & "' " & vbCrLf
            End If
            ' Invoice filter. From alone is an exact match, and From plus To is an inclusive text
            ' range. To alone applies no invoice filter.
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                ' Example: From F001 alone adds NO_FAKTUR='F001'. From F001 with To F010 adds a
                ' BETWEEN, compared as strings, so F0015 also falls inside the range.
                CELLULAR.sSQL += "AND A.NO_FAKTUR='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                CELLULAR.sSQL += "AND A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' " & vbCrLf
            End If
            ' Part number filter. A '%' in the From box switches to LIKE on From alone, even if To
            ' is filled. Without '%', both boxes give a BETWEEN range. Only To filled gives a
            ' range from the empty string up to To. The leading and trailing spaces keep this
            ' clause apart from the next one, since no line break is added.
            If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                ' Only the From box is checked for '%'. A '%' typed into To is taken literally as
                ' the upper end of a BETWEEN.
                If txtPN_d.Text.Contains("%") Then
                    ' SqlText doubles quotes and backslashes but leaves '%' and '_' unchanged, so
                    ' both keep their wildcard meaning in LIKE. For example, AB% matches every
                    ' part number that starts with AB.
                    CELLULAR.sSQL += " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                Else
                    CELLULAR.sSQL += " AND Z.PN='" & SqlText(txtPN_d.Text) & "' "
                End If
            ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
            Else
                If txtPN_d.Text.Contains("%") Then
                    CELLULAR.sSQL += " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                Else
                    ' This clause ends with a line break while the other part number clauses do
                    ' not. The leading space on each clause keeps the text valid in both cases.
                    CELLULAR.sSQL += " AND Z.PN BETWEEN '" & SqlText(txtPN_d.Text) & "' AND '" & SqlText(txtPN_s.Text) & "' " & vbCrLf
                End If
            End If
            ' An item code filters one exact group and code pair. A group alone matches every
            ' group whose INISIAL starts with the chosen group's INISIAL, so nested groups are
            ' included.
            If txtKodeBarang.Text <> "" Then
                ' An item code compares both the group and the code, so the group box must also
                ' hold the item's group. A code alone will not match lines of that item.
                CELLULAR.sSQL += "AND B.KLP='" & SqlText(txtKlpBarang.Text) & "' AND B.KODE='" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    ' The looked-up INISIAL goes back into a SQL literal, so it is passed through
                    ' SqlText as well.
                    Dim sCariInisial As String = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    ' Example: an INISIAL of A1 matches groups whose INISIAL is A1, A10 or A1B,
                    ' because the pattern is the prefix followed by '%'.
                    CELLULAR.sSQL += "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(sCariInisial) & "%')" & vbCrLf
                End If
            End If
            ' Index 0 adds returns, exchange replacements and serial swaps to the same INSERT.
            ' UNION ALL keeps every row, so identical rows from different sources are not merged.
            If cboTransaksi.SelectedIndex = 0 Then '------------------------------RETUR--------------------------------
                ' The return SELECT below lists its values in the same 24 positions as the sale
                ' SELECT. Without that, UNION ALL would fail or put values into the wrong columns.
                CELLULAR.sSQL += "UNION ALL" & vbCrLf
                ' Return serial rows swap the two columns compared with a sale: HARGA_SN takes the
                ' cost and HPP_SN takes the price, so LABA_RUGI is cost minus price. This is the
                ' negative of the sale's profit. For example, a unit sold at 1,500,000 with a cost
                ' of 1,200,000 gives -300,000 here, which cancels the +300,000 from the sale row
                ' when totalled.
                CELLULAR.sSQL += "SELECT " & sSort1 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,C.RECNUM,C.SN,IFNULL(C.HPP_SN,0) AS HARGA_SN,IFNULL(C.HARGA_SN,0) AS HPP_SN,(IFNULL(C.HPP_SN,0)-IFNULL(C.HARGA_SN,0)) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'1' AS TRACKING,C.INPOS FROM TRETURJUALA A" & vbCrLf
                CELLULAR.sSQL += "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                CELLULAR.sSQL += "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
                ' Return lines and return serials use the same header, line and serial layout as
                ' sales, so the joins mirror the sale branch table by table.
                CELLULAR.sSQL += "INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                CELLULAR.sSQL += "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
                CELLULAR.sSQL += "INNER JOIN TRETURJUALC C ON B.RECNUM=C.RECNUM_BARANG" & vbCrLf
                ' Return rows are dated by the return document. A sale in one period and its
                ' return in another therefore appear in different runs of the report.
                CELLULAR.sSQL += "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If txtPelanggan_d.Text <> "" Then
                    CELLULAR.sSQL += "AND A.PELANGGAN='" & SqlText(txtPelanggan_d.Text) & "' " & vbCrLf
                End If
                ' The salesman filter reads the return header, so a return counts against the
                ' salesman named on the return, not on the original sale.
                If txtSalesman.Text <> "" Then
                    CELLULAR.sSQL += "AND A.SALESMAN='" & SqlText(txtSalesman.Text) & "' " & vbCrLf
                End If
                If txtGD.Text <> "" Then
                    CELLULAR.sSQL += "AND B.GD='" & SqlText(txtGD.Text) & "' " & vbCrLf
                End If
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    CELLULAR.sSQL += "AND A.NO_FAKTUR='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    CELLULAR.sSQL += "AND A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' " & vbCrLf
                End If
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") Then
                        CELLULAR.sSQL += " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                    Else
                        CELLULAR.sSQL += " AND Z.PN='" & SqlText(txtPN_d.Text) & "' "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                Else
                    If txtPN_d.Text.Contains("%") Then
                        CELLULAR.sSQL += " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                    Else
                        CELLULAR.sSQL += " AND Z.PN BETWEEN '" & SqlText(txtPN_d.Text) & "' AND '" & SqlText(txtPN_s.Text) & "' " & vbCrLf
                    End If
                End If
                If txtKodeBarang.Text <> "" Then
                    CELLULAR.sSQL += "AND B.KLP='" & SqlText(txtKlpBarang.Text) & "' AND B.KODE='" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
                Else
                    If txtKlpBarang.Text <> "" Then
                        ' The INISIAL lookup is repeated in every branch that has a group filter.
                        ' One run can query MKLPBARANG several times for the same group code, and
                        ' each query gets the same value.
                        Dim sCariInisial As String = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                        CELLULAR.sSQL += "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(sCariInisial) & "%')" & vbCrLf
                    End If
                End If
                '------------------------------GANTI RETUR--------------------------------
                CELLULAR.sSQL += "UNION ALL" & vbCrLf
                ' Exchange replacements keep the sale's sign, so they add profit like a sale.
                CELLULAR.sSQL += "SELECT " & sSort1 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,C.RECNUM,C.SN,IFNULL(C.HARGA_SN,0) AS HARGA_SN,IFNULL(C.HPP_SN,0) AS HPP_SN,(IFNULL(C.HARGA_SN,0)-IFNULL(C.HPP_SN,0)) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'1' AS TRACKING,C.INPOS FROM TGANTIRETURA A" & vbCrLf
                CELLULAR.sSQL += "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                CELLULAR.sSQL += "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
                CELLULAR.sSQL += "INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                CELLULAR.sSQL += "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
                ' Serial rows for exchange replacements come from the exchange serial table. On
                ' tracked lines each replaced unit becomes its own row with QTY 1.
                CELLULAR.sSQL += "INNER JOIN TGANTIRETURC C ON B.RECNUM=C.RECNUM_BARANG" & vbCrLf
                ' Exchange rows are dated by the exchange document itself, not by the sale that
                ' the exchanged goods came from.
                CELLULAR.sSQL += "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If txtPelanggan_d.Text <> "" Then
                    CELLULAR.sSQL += "AND A.PELANGGAN='" & SqlText(txtPelanggan_d.Text) & "' " & vbCrLf
                End If
                If txtSalesman.Text <> "" Then
                    CELLULAR.sSQL += "AND A.SALESMAN='" & SqlText(txtSalesman.Text) & "' " & vbCrLf
                End If
                If txtGD.Text <> "" Then
                    CELLULAR.sSQL += "AND B.GD='" & SqlText(txtGD.Text) & "' " & vbCrLf
                End If
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    CELLULAR.sSQL += "AND A.NO_FAKTUR='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    CELLULAR.sSQL += "AND A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' " & vbCrLf
                End If
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") Then
                        CELLULAR.sSQL += " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                    Else
                        CELLULAR.sSQL += " AND Z.PN='" & SqlText(txtPN_d.Text) & "' "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                Else
                    If txtPN_d.Text.Contains("%") Then
                        CELLULAR.sSQL += " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                    Else
                        CELLULAR.sSQL += " AND Z.PN BETWEEN '" & SqlText(txtPN_d.Text) & "' AND '" & SqlText(txtPN_s.Text) & "' " & vbCrLf
                    End If
                End If
                If txtKodeBarang.Text <> "" Then
                    CELLULAR.sSQL += "AND B.KLP='" & SqlText(txtKlpBarang.Text) & "' AND B.KODE='" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
                Else
                    If txtKlpBarang.Text <> "" Then
                        Dim sCariInisial As String = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                        CELLULAR.sSQL += "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(sCariInisial) & "%')" & vbCrLf
                    End If
                End If
                '------------------------------SN--------------------------------
                CELLULAR.sSQL += "UNION ALL" & vbCrLf
                ' The derived table adds an empty SALESMAN column so that sSort1 expressions
                ' referring to A.SALESMAN resolve. The output salesman is always empty and no
                ' salesman filter is applied to these rows. SN comes from SN_LAMA, RECNUM is fixed
                ' at 1, and INPOS3 goes into RETUR_KET by position. The item table is joined as
                ' MBARANG rather than Z, so the part number filter names MBARANG.PN.
                CELLULAR.sSQL += "SELECT " & sSort1 & " AS SORT1,A.NO_FAKTUR,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,'' AS SALESMAN,A.KLP,A.KODE,A.NAMA,A.GD,1 AS QTY,MBARANG.SATUAN,A.HARGA,0 AS DISC,A.HARGA AS TOTAL,1 AS RECNUM,SN_LAMA AS SN,A.HARGA_SN AS HARGA_SN,IFNULL(A.HPP_SN,0) AS HPP_SN,A.HARGA_SN-IFNULL(A.HPP_SN,0) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'1' AS TRACKING,A.INPOS3 AS INPOS FROM(SELECT *,'' AS SALESMAN FROM TTUKARSNJUAL) A" & vbCrLf
                ' This source has no line table, because each serial exchange record carries its
                ' own group, code, name, location and price. The item table is joined only for its
                ' unit and the part number filter.
                CELLULAR.sSQL += "INNER JOIN MBARANG ON A.KLP=MBARANG.KLP AND A.KODE=MBARANG.KODE" & vbCrLf
                CELLULAR.sSQL += "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                CELLULAR.sSQL += "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If txtPelanggan_d.Text <> "" Then
                    CELLULAR.sSQL += "AND A.PELANGGAN='" & SqlText(txtPelanggan_d.Text) & "' " & vbCrLf
                End If
                ' Location, and the item filters below, are tested on the exchange record's own
                ' columns under alias A, because no line table B exists in this branch.
                If txtGD.Text <> "" Then
                    CELLULAR.sSQL += "AND A.GD='" & SqlText(txtGD.Text) & "' " & vbCrLf
                End If
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    CELLULAR.sSQL += "AND A.NO_FAKTUR='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    CELLULAR.sSQL += "AND A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' " & vbCrLf
                End If
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") Then
                        CELLULAR.sSQL += " AND MBARANG.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                    Else
                        CELLULAR.sSQL += " AND MBARANG.PN='" & SqlText(txtPN_d.Text) & "' "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                Else
                    If txtPN_d.Text.Contains("%") Then
                        CELLULAR.sSQL += " AND MBARANG.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                    Else
                        CELLULAR.sSQL += " AND MBARANG.PN BETWEEN '" & SqlText(txtPN_d.Text) & "' AND '" & SqlText(txtPN_s.Text) & "' " & vbCrLf
                    End If
                End If
                If txtKodeBarang.Text <> "" Then
                    ' Both the exact item match and the group prefix match read A.KLP and A.KODE
                    ' here, for the same reason as the location filter.
                    CELLULAR.sSQL += "AND A.KLP='" & SqlText(txtKlpBarang.Text) & "' AND A.KODE='" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
                Else
                    If txtKlpBarang.Text <> "" Then
                        Dim sCariInisial As String = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                        CELLULAR.sSQL += "AND A.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(sCariInisial) & "%')" & vbCrLf
                    End If
                End If
            End If
            ' Runs the serial batch as one statement. The next batch reassigns sSQL with =, which
            ' discards this text; appending with += instead would run this batch a second time.
            CELLULAR.ExecuteSQL(CELLULAR.sSQL)

            '------------------------------TANPA ITEM--------------------------------
            CELLULAR.sSQL = "INSERT INTO LTRLABARUGI(SORT1,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,REFUND_KET,REFUND_BELI,REFUND_JUAL,RETUR_KET,RETUR)" & vbCrLf
            ' Non-serial lines only (TRACKING '2'), so serial lines counted in the first batch are
            ' not counted again. The net unit price is HARGA less the three discounts, times QTY,
            ' while B.HPP is used as it stands. Example: HARGA 100,000, discounts 5,000 and 2,000,
            ' QTY 3 gives HARGA_SN 279,000. With HPP 240,000, LABA_RUGI is 39,000. The outer
            ' IFNULL turns a null result into 0. This statement has 28 columns, and every UNION
            ' ALL branch below must match them by position.
            CELLULAR.sSQL += "SELECT " & sSort1 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY AS HARGA_SN,IFNULL(B.HPP,0) AS HPP_SN,IFNULL((IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY)-IFNULL(B.HPP,0),0) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TJUALA A" & vbCrLf
            CELLULAR.sSQL += "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            CELLULAR.sSQL += "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            CELLULAR.sSQL += "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            CELLULAR.sSQL += "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
            ' The WHERE here starts with the tracking test, so the date clause and every optional
            ' filter after it begin with AND.
            CELLULAR.sSQL += "WHERE B.TRACKING='2'" & vbCrLf
            CELLULAR.sSQL += "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If txtPelanggan_d.Text <> "" Then
                CELLULAR.sSQL += "AND A.PELANGGAN='" & SqlText(txtPelanggan_d.Text) & "' " & vbCrLf
            End If
            If txtSalesman.Text <> "" Then
                CELLULAR.sSQL += "AND A.SALESMAN='" & SqlText(txtSalesman.Text) & "' " & vbCrLf
            End If
            If txtGD.Text <> "" Then
                CELLULAR.sSQL += "AND B.GD='" & SqlText(txtGD.Text) & "' " & vbCrLf
            End If
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                CELLULAR.sSQL += "AND A.NO_FAKTUR='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                CELLULAR.sSQL += "AND A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' " & vbCrLf
            End If
            If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                If txtPN_d.Text.Contains("%") Then
                    CELLULAR.sSQL += " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                Else
                    CELLULAR.sSQL += " AND Z.PN='" & SqlText(txtPN_d.Text) & "' "
                End If
            ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
            Else
                If txtPN_d.Text.Contains("%") Then
                    CELLULAR.sSQL += " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                Else
                    CELLULAR.sSQL += " AND Z.PN BETWEEN '" & SqlText(txtPN_d.Text) & "' AND '" & SqlText(txtPN_s.Text) & "' " & vbCrLf
                End If
            End If
            If txtKodeBarang.Text <> "" Then
                CELLULAR.sSQL += "AND B.KLP='" & SqlText(txtKlpBarang.Text) & "' AND B.KODE='" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    Dim sCariInisial As String = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    CELLULAR.sSQL += "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(sCariInisial) & "%')" & vbCrLf
                End If
            End If
            If cboTransaksi.SelectedIndex = 0 Then '------------------------------RETUR--------------------------------
                CELLULAR.sSQL += "UNION ALL" & vbCrLf
                ' Non-serial return rows negate QTY and HARGA_SN but fix LABA_RUGI at 0. Under
                ' percent-of-profit commission such a return therefore adds nothing. Under
                ' per-unit commission the negative QTY subtracts units: a return of 2 at 5,000 per
                ' unit gives KOMISI -10,000. HPP_SN here is the negated net unit price, not
                ' multiplied by QTY.
                CELLULAR.sSQL += "SELECT " & sSort1 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,B.QTY*-1 AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,(IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY)*-1 AS HARGA_SN,IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*-1 AS HPP_SN,0 AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TRETURJUALA A" & vbCrLf
                CELLULAR.sSQL += "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                CELLULAR.sSQL += "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
                CELLULAR.sSQL += "INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                CELLULAR.sSQL += "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
                ' Return lines are limited to TRACKING '2' like the sale branch, so serial returns
                ' are counted only in the first batch and not again here.
                CELLULAR.sSQL += "WHERE B.TRACKING='2'" & vbCrLf
                CELLULAR.sSQL += "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If txtPelanggan_d.Text <> "" Then
                    CELLULAR.sSQL += "AND A.PELANGGAN='" & SqlText(txtPelanggan_d.Text) & "' " & vbCrLf
                End If
                If txtSalesman.Text <> "" Then
                    CELLULAR.sSQL += "AND A.SALESMAN='" & SqlText(txtSalesman.Text) & "' " & vbCrLf
                End If
                If txtGD.Text <> "" Then
                    CELLULAR.sSQL += "AND B.GD='" & SqlText(txtGD.Text) & "' " & vbCrLf
                End If
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    CELLULAR.sSQL += "AND A.NO_FAKTUR='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    CELLULAR.sSQL += "AND A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' " & vbCrLf
                End If
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") Then
                        CELLULAR.sSQL += " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                    Else
                        CELLULAR.sSQL += " AND Z.PN='" & SqlText(txtPN_d.Text) & "' "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                Else
                    If txtPN_d.Text.Contains("%") Then
                        CELLULAR.sSQL += " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                    Else
                        CELLULAR.sSQL += " AND Z.PN BETWEEN '" & SqlText(txtPN_d.Text) & "' AND '" & SqlText(txtPN_s.Text) & "' " & vbCrLf
                    End If
                End If
                If txtKodeBarang.Text <> "" Then
                    CELLULAR.sSQL += "AND B.KLP='" & SqlText(txtKlpBarang.Text) & "' AND B.KODE='" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
                Else
                    If txtKlpBarang.Text <> "" Then
                        Dim sCariInisial As String = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                        CELLULAR.sSQL += "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(sCariInisial) & "%')" & vbCrLf
                    End If
                End If
                '------------------------------GANTI RETUR--------------------------------
                CELLULAR.sSQL += "UNION ALL" & vbCrLf
                ' Exchange replacements use HPP_T2 as the cost total rather than HPP.
                CELLULAR.sSQL += "SELECT " & sSort1 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY AS HARGA_SN,IFNULL(B.HPP_T2,0) AS HPP_SN,(IFNULL((B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0))),0)*B.QTY)-IFNULL(B.HPP_T2,0) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TGANTIRETURA A" & vbCrLf
                CELLULAR.sSQL += "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                CELLULAR.sSQL += "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
                CELLULAR.sSQL += "INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                CELLULAR.sSQL += "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
                ' Only TRACKING '2' exchange lines enter this batch, which keeps them apart from
                ' the serial exchange rows taken earlier.
                CELLULAR.sSQL += "WHERE B.TRACKING='2'" & vbCrLf
                CELLULAR.sSQL += "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If txtPelanggan_d.Text <> "" Then
                    CELLULAR.sSQL += "AND A.PELANGGAN='" & SqlText(txtPelanggan_d.Text) & "' " & vbCrLf
                End If
                If txtSalesman.Text <> "" Then
                    CELLULAR.sSQL += "AND A.SALESMAN='" & SqlText(txtSalesman.Text) & "' " & vbCrLf
                End If
                If txtGD.Text <> "" Then
                    CELLULAR.sSQL += "AND B.GD='" & SqlText(txtGD.Text) & "' " & vbCrLf
                End If
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    CELLULAR.sSQL += "AND A.NO_FAKTUR='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    CELLULAR.sSQL += "AND A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' " & vbCrLf
                End If
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") Then
                        CELLULAR.sSQL += " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                    Else
                        CELLULAR.sSQL += " AND Z.PN='" & SqlText(txtPN_d.Text) & "' "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                Else
                    If txtPN_d.Text.Contains("%") Then
                        CELLULAR.sSQL += " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                    Else
                        CELLULAR.sSQL += " AND Z.PN BETWEEN '" & SqlText(txtPN_d.Text) & "' AND '" & SqlText(txtPN_s.Text) & "' " & vbCrLf
                    End If
                End If
                If txtKodeBarang.Text <> "" Then
                    CELLULAR.sSQL += "AND B.KLP='" & SqlText(txtKlpBarang.Text) & "' AND B.KODE='" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
                Else
                    If txtKlpBarang.Text <> "" Then
                        Dim sCariInisial As String = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                        CELLULAR.sSQL += "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(sCariInisial) & "%')" & vbCrLf
                    End If
                End If
                '------------------------------POS--------------------------------
                CELLULAR.sSQL += "UNION ALL" & vbCrLf
                ' The derived table adds NO_FAKTUR, REF and SALESMAN to TPOSA so that sSort1
                ' expressions naming A.NO_FAKTUR, A.REF or A.SALESMAN still resolve here. The
                ' cashier goes into the SALESMAN column, and B.TOTAL_GRID fills TOTAL by position.
                ' A null or empty customer code is shown as 'UMUM'. Profit uses HARGA times QTY
                ' with no discount deduction, less HPP_T2.
                CELLULAR.sSQL += "SELECT " & sSort1 & " AS SORT1,A.INV AS BUKTI,'' AS REF,A.TGL,CASE WHEN IFNULL(A.PELANGGAN,'')='' THEN 'UMUM' ELSE A.PELANGGAN END AS RELASI,CASE WHEN IFNULL(A.PELANGGAN,'')='' THEN 'UMUM' ELSE MPELANGGAN.NAMA END AS NRELASI,A.KASIR AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,B.QTY,B.UNIT AS SATUAN,B.HARGA,B.TOTAL_DISC AS DISC,B.TOTAL_GRID,B.ID AS RECNUM,'' AS SN,IFNULL(B.HARGA,0)*B.QTY AS HARGA_SN,IFNULL(B.HPP_T2,0) AS HPP_SN,(IFNULL(B.HARGA,0)*B.QTY)-IFNULL(B.HPP_T2,0) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM(SELECT *,INV AS NO_FAKTUR,'' AS REF,'' AS SALESMAN FROM TPOSA) A" & vbCrLf
                ' This is a LEFT JOIN, unlike the inner joins in the other branches, so POS
                ' receipts whose customer code is blank or has no master row are kept.
                CELLULAR.sSQL += "LEFT JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                ' POS lines are matched to their receipt by INV. The receipt number serves as the
                ' document key in this branch.
                CELLULAR.sSQL += "INNER JOIN TPOSB B ON A.INV=B.INV" & vbCrLf
                ' Z is joined only for the part number filter. A POS line whose item is missing
                ' from MBARANG is dropped.
                CELLULAR.sSQL += "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
                ' No TRACKING test is applied to POS lines, so every line type of a receipt is
                ' counted in this batch.
                CELLULAR.sSQL += "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                ' With a customer code entered, receipts with a blank customer drop out, since a
                ' blank cannot equal the code typed in the box.
                If txtPelanggan_d.Text <> "" Then
                    CELLULAR.sSQL += "AND A.PELANGGAN='" & SqlText(txtPelanggan_d.Text) & "' " & vbCrLf
                End If
                If txtGD.Text <> "" Then
                    CELLULAR.sSQL += "AND B.GD='" & SqlText(txtGD.Text) & "' " & vbCrLf
                End If
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    ' The invoice filter tests INV here, so the same From and To values are
                    ' compared with receipt numbers as well as with invoice numbers.
                    CELLULAR.sSQL += "AND A.INV='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    CELLULAR.sSQL += "AND A.INV BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' " & vbCrLf
                End If
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") Then
                        CELLULAR.sSQL += " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                    Else
                        CELLULAR.sSQL += " AND Z.PN='" & SqlText(txtPN_d.Text) & "' "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                Else
                    If txtPN_d.Text.Contains("%") Then
                        CELLULAR.sSQL += " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                    Else
                        CELLULAR.sSQL += " AND Z.PN BETWEEN '" & SqlText(txtPN_d.Text) & "' AND '" & SqlText(txtPN_s.Text) & "' " & vbCrLf
                    End If
                End If
                If txtKodeBarang.Text <> "" Then
                    CELLULAR.sSQL += "AND B.KLP='" & SqlText(txtKlpBarang.Text) & "' AND B.KODE='" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
                Else
                    If txtKlpBarang.Text <> "" Then
                        Dim sCariInisial As String = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                        CELLULAR.sSQL += "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(sCariInisial) & "%')" & vbCrLf
                    End If
                End If
                ' Service returns are added only when sVersi is 4 or 5. Their rows carry an empty
                ' salesman and are not narrowed by the salesman filter. Location and item filters
                ' apply to the service item table C, not B.
                Select Case CELLULAR.sVersi
                    Case 4, 5
                        '------------------------------SERVICE--------------------------------
                        CELLULAR.sSQL += "UNION ALL" & vbCrLf
                        ' If sSort1 mentions SALESMAN, SORT1 becomes an empty string here, because
                        ' the service header is not wrapped to supply that column. Any other
                        ' grouping is used as it stands. Profit is C.TOTAL less HPP: for example,
                        ' a total of 250,000 with HPP 200,000 gives 50,000.
                        CELLULAR.sSQL += "SELECT " & IIf(sSort1.Contains("SALESMAN"), "''", sSort1) & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,'' AS SALESMAN,C.KLP,C.KODE,C.NAMA,C.GD,C.QTY,C.SATUAN,C.HARGA,0 AS DISC,C.TOTAL,C.RECNUM,'' AS SN,C.TOTAL AS HARGA_SN,IFNULL(C.HPP,0) AS HPP_SN,C.TOTAL-IFNULL(C.HPP,0) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TPENGEMBALIANSERVICEA A" & vbCrLf
                        ' The customer join here is an inner join, so a service return needs a
                        ' matching MPELANGGAN row to appear.
                        CELLULAR.sSQL += "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                        CELLULAR.sSQL += "INNER JOIN TPENGEMBALIANSERVICEB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                        ' Item rows are reached from C through B.RECNUM, so a B record with no C
                        ' rows adds nothing to the report.
                        CELLULAR.sSQL += "INNER JOIN TPENGEMBALIANSERVICEC C ON B.RECNUM=C.RECNUM_SN" & vbCrLf
                        CELLULAR.sSQL += "INNER JOIN MBARANG Z ON C.KLP=Z.KLP AND C.KODE=Z.KODE" & vbCrLf
                        ' Only TRACKING '2' service items are taken in this batch. TRACKING '3'
                        ' service items are added only in the optional cash-in batch.
                        CELLULAR.sSQL += "WHERE C.TRACKING='2'" & vbCrLf
                        CELLULAR.sSQL += "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                        If txtPelanggan_d.Text <> "" Then
                            CELLULAR.sSQL += "AND A.PELANGGAN='" & SqlText(txtPelanggan_d.Text) & "' " & vbCrLf
                        End If
                        If txtSalesman.Text <> "" Then
                        End If
                        If txtGD.Text <> "" Then
                            ' Location is tested on C because the item columns in this branch come
                            ' from C.
                            CELLULAR.sSQL += "AND C.GD='" & SqlText(txtGD.Text) & "' " & vbCrLf
                        End If
                        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                            CELLULAR.sSQL += "AND A.NO_FAKTUR='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
                        ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                            CELLULAR.sSQL += "AND A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' " & vbCrLf
                        End If
                        If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                            If txtPN_d.Text.Contains("%") Then
                                CELLULAR.sSQL += " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                            Else
                                CELLULAR.sSQL += " AND Z.PN='" & SqlText(txtPN_d.Text) & "' "
                            End If
                        ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                        Else
                            If txtPN_d.Text.Contains("%") Then
                                CELLULAR.sSQL += " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                            Else
                                CELLULAR.sSQL += " AND Z.PN BETWEEN '" & SqlText(txtPN_d.Text) & "' AND '" & SqlText(txtPN_s.Text) & "' " & vbCrLf
                            End If
                        End If
                        If txtKodeBarang.Text <> "" Then
                            ' The exact item match and the group prefix match both read C's group
                            ' and code, the same table that supplies the output columns.
                            CELLULAR.sSQL += "AND C.KLP='" & SqlText(txtKlpBarang.Text) & "' AND C.KODE='" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
                        Else
                            If txtKlpBarang.Text <> "" Then
                                Dim sCariInisial As String = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                                CELLULAR.sSQL += "AND C.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(sCariInisial) & "%')" & vbCrLf
                            End If
                        End If
                End Select
            End If
            ' When cboTransaksi is not 0 this statement holds only the sales branch; POS and
            ' service rows are skipped as well.
            CELLULAR.ExecuteSQL(CELLULAR.sSQL)

            ' Adds tracking-3 sales lines and cash-in entries with LINK_LR 0, plus tracking-3
            ' service rows for sVersi 4 or 5. Cash rows count their full NILAI as profit. For
            ' example, NILAI 50,000 gives LABA_RUGI 50,000, and KOMISI 5,000 at 10%.
            If CheckEdit1.Checked = True Then
                'POIN
                CELLULAR.sSQL = "INSERT INTO LTRLABARUGI(SORT1,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,REFUND_KET,REFUND_BELI,REFUND_JUAL,RETUR_KET,RETUR)" & vbCrLf
                ' Pricing matches the non-serial sale branch, but the rows are stored as TRACKING
                ' '3'. The target list has the same 28 columns, so the cash and service branches
                ' below must also return 28 values in this order.
                CELLULAR.sSQL += "SELECT " & sSort1 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY AS HARGA_SN,IFNULL(B.HPP,0) AS HPP_SN,IFNULL((IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY)-IFNULL(B.HPP,0),0) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'3' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TJUALA A" & vbCrLf
                CELLULAR.sSQL += "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                CELLULAR.sSQL += "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
                CELLULAR.sSQL += "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                CELLULAR.sSQL += "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
                ' No other batch takes TRACKING '3' sale lines. Clearing CheckEdit1 removes them
                ' from the report together with the cash-in rows.
                CELLULAR.sSQL += "WHERE B.TRACKING='3'" & vbCrLf
                CELLULAR.sSQL += "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If txtPelanggan_d.Text <> "" Then
                    CELLULAR.sSQL += "AND A.PELANGGAN='" & SqlText(txtPelanggan_d.Text) & "' " & vbCrLf
                End If
                If txtSalesman.Text <> "" Then
                    CELLULAR.sSQL += "AND A.SALESMAN='" & SqlText(txtSalesman.Text) & "' " & vbCrLf
                End If
                If txtGD.Text <> "" Then
                    CELLULAR.sSQL += "AND B.GD='" & SqlText(txtGD.Text) & "' " & vbCrLf
                End If
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    CELLULAR.sSQL += "AND A.NO_FAKTUR='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    CELLULAR.sSQL += "AND A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' " & vbCrLf
                End If
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") Then
                        CELLULAR.sSQL += " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                    Else
                        CELLULAR.sSQL += " AND Z.PN='" & SqlText(txtPN_d.Text) & "' "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                Else
                    If txtPN_d.Text.Contains("%") Then
                        CELLULAR.sSQL += " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                    Else
                        CELLULAR.sSQL += " AND Z.PN BETWEEN '" & SqlText(txtPN_d.Text) & "' AND '" & SqlText(txtPN_s.Text) & "' " & vbCrLf
                    End If
                End If
                If txtKodeBarang.Text <> "" Then
                    CELLULAR.sSQL += "AND B.KLP='" & SqlText(txtKlpBarang.Text) & "' AND B.KODE='" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
                Else
                    If txtKlpBarang.Text <> "" Then
                        Dim sCariInisial As String = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                        CELLULAR.sSQL += "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(sCariInisial) & "%')" & vbCrLf
                    End If
                End If
                ' The cash branch that follows uses TKAS as A and has its own WHERE. The sale
                ' filters built above apply only to the sale SELECT before it.
                CELLULAR.sSQL += "UNION ALL" & vbCrLf
                ' Cash rows always group under 'KAS MASUK' whatever rgTotal says. Only the date,
                ' invoice and reference filters reach them.
                CELLULAR.sSQL += "SELECT 'KAS MASUK' AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,'KAS MASUK' AS RELASI,'KAS MASUK' AS NRELASI,'' AS SALESMAN,'' AS KLP,'' AS KODE,B.PERINCIAN AS NAMA,'' AS GD,1 AS QTY,'' AS SATUAN,B.NILAI AS HARGA,0 AS DISC,B.NILAI AS TOTAL,B.RECNUM,'' AS SN,B.NILAI AS HARGA_SN,0 AS HPP_SN,B.NILAI AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'3' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TKAS A INNER JOIN TKASDETIL B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                ' JFORM '1' separates these entries from the JFORM '2' entries used in the
                ' cash-out batch. Only entries with LINK_LR 0 are taken.
                CELLULAR.sSQL += "WHERE A.JFORM='1' AND A.LINK_LR=0" & vbCrLf
                CELLULAR.sSQL += "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                ' The invoice box is compared with cash document numbers here. One From and To
                ' pair can therefore match sale invoices and cash documents in the same run.
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    CELLULAR.sSQL += "AND A.NO_FAKTUR='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    CELLULAR.sSQL += "AND A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' " & vbCrLf
                End If
                ' The reference filter is a contains match, and chkKecuali turns it into an
                ' exclusion. It is applied only to the cash and tracking-4 branches.
                If txtRef.Text <> "" Then
                    ' chkKecuali only matters when txtRef holds text. With txtRef empty, no
                    ' reference clause is added either way.
                    If chkKecuali.Checked = True Then
                        ' Example: with txtRef PROMO and chkKecuali checked, rows whose REF
                        ' contains PROMO anywhere are left out. A row with a NULL REF fails both
                        ' LIKE and NOT LIKE, so it is dropped in either mode.
                        CELLULAR.sSQL += "AND A.REF NOT LIKE '%" & SqlText(txtRef.Text) & "%' " & vbCrLf
                    Else
                        CELLULAR.sSQL += "AND A.REF LIKE '%" & SqlText(txtRef.Text) & "%' " & vbCrLf
                    End If
                End If
                Select Case CELLULAR.sVersi
                    Case 4, 5
                        '------------------------------SERVICE--------------------------------
                        CELLULAR.sSQL += "UNION ALL" & vbCrLf
                        ' Service rows here group by item group name regardless of rgTotal.
                        CELLULAR.sSQL += "SELECT (SELECT NAMA FROM MKLPBARANG WHERE KODE=C.KLP) AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,'' AS SALESMAN,C.KLP,C.KODE,C.NAMA,C.GD,C.QTY,C.SATUAN,C.HARGA,0 AS DISC,C.TOTAL,C.RECNUM,'' AS SN,C.TOTAL AS HARGA_SN,IFNULL(C.HPP,0) AS HPP_SN,C.TOTAL-IFNULL(C.HPP,0) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'3' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TPENGEMBALIANSERVICEA A" & vbCrLf
                        CELLULAR.sSQL += "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                        CELLULAR.sSQL += "INNER JOIN TPENGEMBALIANSERVICEB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                        CELLULAR.sSQL += "INNER JOIN TPENGEMBALIANSERVICEC C ON B.RECNUM=C.RECNUM_SN" & vbCrLf
                        CELLULAR.sSQL += "INNER JOIN MBARANG Z ON C.KLP=Z.KLP AND C.KODE=Z.KODE" & vbCrLf
                        ' Only TRACKING '3' service items are taken here, which complements the
                        ' TRACKING '2' service rows of the non-serial batch.
                        CELLULAR.sSQL += "WHERE C.TRACKING='3'" & vbCrLf
                        CELLULAR.sSQL += "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                        If txtPelanggan_d.Text <> "" Then
                            CELLULAR.sSQL += "AND A.PELANGGAN='" & SqlText(txtPelanggan_d.Text) & "' " & vbCrLf
                        End If
                        If txtSalesman.Text <> "" Then
                        End If
                        If txtGD.Text <> "" Then
                            CELLULAR.sSQL += "AND C.GD='" & SqlText(txtGD.Text) & "' " & vbCrLf
                        End If
                        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                            CELLULAR.sSQL += "AND A.NO_FAKTUR='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
                        ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                            CELLULAR.sSQL += "AND A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' " & vbCrLf
                        End If
                        If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                            If txtPN_d.Text.Contains("%") Then
                                CELLULAR.sSQL += " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                            Else
                                CELLULAR.sSQL += " AND Z.PN='" & SqlText(txtPN_d.Text) & "' "
                            End If
                        ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                        Else
                            If txtPN_d.Text.Contains("%") Then
                                CELLULAR.sSQL += " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                            Else
                                CELLULAR.sSQL += " AND Z.PN BETWEEN '" & SqlText(txtPN_d.Text) & "' AND '" & SqlText(txtPN_s.Text) & "' " & vbCrLf
                            End If
                        End If
                        If txtKodeBarang.Text <> "" Then
                            CELLULAR.sSQL += "AND C.KLP='" & SqlText(txtKlpBarang.Text) & "' AND C.KODE='" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
                        Else
                            If txtKlpBarang.Text <> "" Then
                                Dim sCariInisial As String = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                                CELLULAR.sSQL += "AND C.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(sCariInisial) & "%')" & vbCrLf
                            End If
                        End If
                End Select
                ' Executes the cash-in batch as one statement. When sVersi is neither 4 nor 5, it
                ' holds only the tracking-3 sale branch and the cash-in branch.
                CELLULAR.ExecuteSQL(CELLULAR.sSQL)
            End If

            'REFUND
            CELLULAR.sSQL = "INSERT INTO LTRLABARUGI(SORT1,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,REFUND_KET,REFUND_BELI,REFUND_JUAL,RETUR_KET,RETUR)" & vbCrLf
            ' This block always runs, whatever cboTransaksi and the check boxes say. Here B.HPP is
            ' treated as a unit cost and multiplied by QTY: net price 100,000, QTY 2 and HPP
            ' 80,000 give HARGA_SN 200,000, HPP_SN 160,000 and LABA_RUGI 40,000. The rows are
            ' stored as TRACKING '2'. There is no item table join, so the part number filter is
            ' not applied here.
            CELLULAR.sSQL += "SELECT " & sSort1 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,B.QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY AS HARGA_SN,IFNULL(B.HPP,0)*B.QTY AS HPP_SN,(IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY)-(IFNULL(B.HPP,0)*B.QTY) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TJUALA A" & vbCrLf
            CELLULAR.sSQL += "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            CELLULAR.sSQL += "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            CELLULAR.sSQL += "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            ' Tracking-4 lines from sales and from returns are both taken without a cboTransaksi
            ' test. Returns of this kind therefore appear even when index 0 is not chosen.
            CELLULAR.sSQL += "WHERE B.TRACKING='4'" & vbCrLf
            CELLULAR.sSQL += "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If txtPelanggan_d.Text <> "" Then
                CELLULAR.sSQL += "AND A.PELANGGAN='" & SqlText(txtPelanggan_d.Text) & "' " & vbCrLf
            End If
            If txtSalesman.Text <> "" Then
                CELLULAR.sSQL += "AND A.SALESMAN='" & SqlText(txtSalesman.Text) & "' " & vbCrLf
            End If
            If txtGD.Text <> "" Then
                CELLULAR.sSQL += "AND B.GD='" & SqlText(txtGD.Text) & "' " & vbCrLf
            End If
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                CELLULAR.sSQL += "AND A.NO_FAKTUR='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                CELLULAR.sSQL += "AND A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' " & vbCrLf
            End If
            If txtKodeBarang.Text <> "" Then
                CELLULAR.sSQL += "AND B.KLP='" & SqlText(txtKlpBarang.Text) & "' AND B.KODE='" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    Dim sCariInisial As String = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    CELLULAR.sSQL += "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(sCariInisial) & "%')" & vbCrLf
                End If
            End If
            ' The reference filter reaches this batch, so tracking-4 sale lines can be narrowed or
            ' excluded by REF. Product lines in the earlier batches cannot.
            If txtRef.Text <> "" Then
                If chkKecuali.Checked = True Then
                    CELLULAR.sSQL += "AND A.REF NOT LIKE '%" & SqlText(txtRef.Text) & "%' " & vbCrLf
                Else
                    CELLULAR.sSQL += "AND A.REF LIKE '%" & SqlText(txtRef.Text) & "%' " & vbCrLf
                End If
            End If
            '------------------------------RETUR--------------------------------
            ' Quantity and amounts are negated, so a returned service reverses its sale.
            CELLULAR.sSQL += "UNION ALL" & vbCrLf
            ' Example: a return line with net price 100,000 and QTY 2 gives QTY -2 and HARGA_SN
            ' -200,000, so it offsets a matching sale line in the totals.
            CELLULAR.sSQL += "SELECT " & sSort1 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,(CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END)*-1 AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,(IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY)*-1 AS HARGA_SN,(IFNULL(B.HPP,0)*B.HARGA)*-1 AS HPP_SN,((IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY)-(IFNULL(B.HPP,0)*B.HARGA))*-1 AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TRETURJUALA A" & vbCrLf
            CELLULAR.sSQL += "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            CELLULAR.sSQL += "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            CELLULAR.sSQL += "INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            ' Return lines are also limited to TRACKING '4', which pairs them with the sale branch
            ' above.
            CELLULAR.sSQL += "WHERE B.TRACKING='4'" & vbCrLf
            CELLULAR.sSQL += "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If txtPelanggan_d.Text <> "" Then
                CELLULAR.sSQL += "AND A.PELANGGAN='" & SqlText(txtPelanggan_d.Text) & "' " & vbCrLf
            End If
            If txtSalesman.Text <> "" Then
                CELLULAR.sSQL += "AND A.SALESMAN='" & SqlText(txtSalesman.Text) & "' " & vbCrLf
            End If
            If txtGD.Text <> "" Then
                CELLULAR.sSQL += "AND B.GD='" & SqlText(txtGD.Text) & "' " & vbCrLf
            End If
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                CELLULAR.sSQL += "AND A.NO_FAKTUR='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                CELLULAR.sSQL += "AND A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' " & vbCrLf
            End If
            If txtKodeBarang.Text <> "" Then
                CELLULAR.sSQL += "AND B.KLP='" & SqlText(txtKlpBarang.Text) & "' AND B.KODE='" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    Dim sCariInisial As String = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    CELLULAR.sSQL += "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(sCariInisial) & "%')" & vbCrLf
                End If
            End If
            If txtRef.Text <> "" Then
                If chkKecuali.Checked = True Then
                    CELLULAR.sSQL += "AND A.REF NOT LIKE '%" & SqlText(txtRef.Text) & "%' " & vbCrLf
                Else
                    CELLULAR.sSQL += "AND A.REF LIKE '%" & SqlText(txtRef.Text) & "%' " & vbCrLf
                End If
            End If

            ' After this statement every product and service row is in place. Only the optional
            ' cash-out rows follow before the points and commission updates.
            CELLULAR.ExecuteSQL(CELLULAR.sSQL)

            ' CheckEdit2 controls only the cash-out rows. These rows share the TRACKING value '4'
            ' with the sale lines of the previous batch.
            If CheckEdit2.Checked = True Then
                'REFUND
                CELLULAR.sSQL = "INSERT INTO LTRLABARUGI(SORT1,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,REFUND_KET,REFUND_BELI,REFUND_JUAL,RETUR_KET,RETUR)" & vbCrLf
                ' Cash-out rows are negated in TOTAL, HARGA_SN and LABA_RUGI while HARGA stays
                ' positive. NILAI 20,000 gives LABA_RUGI -20,000, which is KOMISI -2,000 at 10%.
                CELLULAR.sSQL += "SELECT 'KAS KELUAR' AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,'KAS KELUAR' AS RELASI,'KAS KELUAR' AS NRELASI,'' AS SALESMAN,'' AS KLP,'' AS KODE,B.PERINCIAN AS NAMA,'' AS GD,1 AS QTY,'' AS SATUAN,B.NILAI AS HARGA,0 AS DISC,B.NILAI*-1 AS TOTAL,B.RECNUM,'' AS SN,B.NILAI*-1 AS HARGA_SN,0 AS HPP_SN,B.NILAI*-1 AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'4' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TKAS A INNER JOIN TKASDETIL B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                ' JFORM '2' selects the entries opposite to the cash-in block. As there, only
                ' entries with LINK_LR 0 are taken.
                CELLULAR.sSQL += "WHERE A.JFORM='2' AND A.LINK_LR=0" & vbCrLf
                CELLULAR.sSQL += "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                ' As in the cash-in block, only the date, invoice and reference filters apply.
                ' Customer, salesman, location and item boxes do not narrow cash-out rows.
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    CELLULAR.sSQL += "AND A.NO_FAKTUR='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    CELLULAR.sSQL += "AND A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' " & vbCrLf
                End If
                If txtRef.Text <> "" Then
                    If chkKecuali.Checked = True Then
                        CELLULAR.sSQL += "AND A.REF NOT LIKE '%" & SqlText(txtRef.Text) & "%' " & vbCrLf
                    Else
                        CELLULAR.sSQL += "AND A.REF LIKE '%" & SqlText(txtRef.Text) & "%' " & vbCrLf
                    End If
                End If
                ' The cash-out batch runs as its own statement, separate from cash-in, so each can
                ' be switched on or off independently.
                CELLULAR.ExecuteSQL(CELLULAR.sSQL)
            End If

            ' bAdaPoin decides both whether TOTAL_POIN is filled and which commission formula is
            ' used below, so points are deducted only when this flag is set.
            If bAdaPoin = True Then
                ' Only index 0 of ImageComboBoxEdit1 runs the points update. With any other index,
                ' the points-aware commission formula reads TOTAL_POIN without this update having
                ' run.
                If ImageComboBoxEdit1.SelectedIndex = 0 Then
                    ' This is MySQL multi-table UPDATE syntax. Only rows with a matching item get
                    ' TOTAL_POIN, so cash rows with empty KLP and KODE are not touched. For
                    ' example, POIN 2,000 and QTY 3 give 6,000. Negative return quantities give
                    ' negative points.
                    CELLULAR.sSQL = "UPDATE LTRLABARUGI INNER JOIN MBARANG B ON LTRLABARUGI.KLP=B.KLP AND LTRLABARUGI.KODE=B.KODE SET LTRLABARUGI.TOTAL_POIN=B.POIN*LTRLABARUGI.QTY"
                    ' Must run before the commission update, which reads TOTAL_POIN when bAdaPoin
                    ' is set.
                    CELLULAR.ExecuteSQL(CELLULAR.sSQL)
                End If
            End If

            ' Commission is computed last so that it covers every row inserted above. Any index
            ' other than 0 or 1 leaves KOMISI untouched.
            Select Case ComboBoxEdit1.SelectedIndex
                ' Index 0 treats txtKomisi as a percentage of each row's profit, and index 1 as a
                ' fixed amount per unit of QTY.
                Case 0
                    If bAdaPoin = True Then
                        ' Percent mode: txtKomisi is a percentage turned into a factor, so 10
                        ' becomes 0.1. With LABA_RUGI 300,000 and TOTAL_POIN 6,000, KOMISI is
                        ' (300,000 - 6,000) * 0.1 = 29,400. A negative LABA_RUGI gives a negative
                        ' KOMISI.
                        CELLULAR.sSQL = "UPDATE LTRLABARUGI SET KOMISI=(LABA_RUGI-TOTAL_POIN)*" & (CDec(txtKomisi.Value) / 100).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                    Else
                        ' InvariantCulture keeps a period as the decimal mark. A factor such as
                        ' 0.125 is never written as 0,125, which SQL would read as two separate
                        ' values. Without points, 10 percent of LABA_RUGI 300,000 gives 30,000.
                        CELLULAR.sSQL = "UPDATE LTRLABARUGI SET KOMISI=LABA_RUGI*" & (CDec(txtKomisi.Value) / 100).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                    End If
                    CELLULAR.ExecuteSQL(CELLULAR.sSQL)
                Case 1
                    If bAdaPoin = True Then
                        ' Per-unit mode: txtKomisi is an amount per unit, and points are
                        ' subtracted once per row. With QTY 3, an amount of 5,000 and TOTAL_POIN
                        ' 6,000, KOMISI is 15,000 - 6,000 = 9,000.
                        CELLULAR.sSQL = "UPDATE LTRLABARUGI SET KOMISI=(QTY*" & txtKomisi.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")-TOTAL_POIN "
                    Else
                        ' Example without points: QTY 4 at 5,000 gives KOMISI 20,000. A non-serial
                        ' return row with QTY -1 gives -5,000.
                        CELLULAR.sSQL = "UPDATE LTRLABARUGI SET KOMISI=QTY*" & txtKomisi.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                    End If
                    ' Each mode issues one UPDATE with no WHERE, so every row gets a commission.
                    ' Cash rows, which carry QTY 1, receive exactly the per-unit amount in this
                    ' mode.
                    CELLULAR.ExecuteSQL(CELLULAR.sSQL)
            End Select

        Catch ex As Exception
            ' Statements already executed before an error are not undone here. The table can hold
            ' a partial set of rows after the message is shown.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Prepares a value for a single-quoted MySQL literal by doubling backslashes and quotes: ab'c
    ''' becomes ab''c and a\b becomes a\\b. Nothing becomes an empty string.
    ''' </summary>
    Private Shared Function SqlText(ByVal sValue As String) As String
        ' Returning an empty string for Nothing lets callers build literals from text box values
        ' without checking for null first.
        If sValue Is Nothing Then Return ""
        ' The two replacements never create each other's characters, so their order does not
        ' change the result. Example: a backslash followed by a quote becomes two backslashes and
        ' two quotes, which MySQL reads back as one backslash and one quote.
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

End Class
