' Fills the LTRLABARUGI work table with one row per sold serial number, per untracked item line or
' per cash entry in the chosen date range, each with price, cost and margin, and then sets a
' commission on every row. The single method first turns four groups of check boxes into SQL
' expressions for the SORT1 to SORT4 columns. It then runs a DELETE, followed by up to five INSERT
' ... SELECT statements, each a UNION ALL of per-source SELECTs that repeat the same filter
' clauses. It ends with one UPDATE for KOMISI. The DELETE has to run before the inserts and the
' UPDATE after all of them. The shared sSQL string is rebuilt from scratch for each statement.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Partial Public Class frmLapRekapKomisiSales
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Builds every statement as text from the current control values and hands it to ExecuteSQL
    ''' one at a time. An exception in any step goes to the Catch, which shows its message.
    ''' Statements that already ran stay in effect, so the table can be left only partly filled.
    ''' </summary>
    Private Sub NewCreateTempTable()
        Try
            ' Each group of four variables holds the same sort choice written for different source
            ' shapes. The slot used with TJUAL, TRETURJUAL, TGANTIRETUR and TPOS reads columns
            ' through aliases A and B. The exchange-table slot reads A.NAMA2, A.KLP2 and A.GD2.
            ' The service-return slot reads alias C.
            Dim Urut1, Urut2, Urut3, Urut4 As String
            Dim NamaSort1, NamaSort2, NamaSort3, NamaSort4 As String

            ' The literal two-quote string is the SQL empty-string constant. If no box in the
            ' group is checked, every row gets the same blank key and this sort level has no
            ' effect.
            Urut1 = "''"
            Urut2 = "''"
            Urut3 = "''"
            Urut4 = "''"
            ' The ElseIf chain means the first checked box wins. If two boxes in a group are
            ' ticked, the lower-numbered CheckEdit decides the key for that level.
            If CheckEdit0.Checked = True Then
                Urut1 = "MPELANGGAN.NAMA"
                Urut4 = "MPELANGGAN.NAMA"
                Urut2 = "MSUPPLIER.NAMA"
                Urut3 = "MPELANGGAN.NAMA"
            ElseIf CheckEdit1.Checked = True Then
                ' Inside this subquery, A and B name MKLPPELANGGAN and MPELANGGAN, not the outer
                ' document and line aliases. LIMIT 1 keeps the result to one value so the subquery
                ' can stand as a column expression.
                Urut1 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
                Urut4 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
                Urut2 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
                Urut3 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
            ElseIf CheckEdit2.Checked = True Then
                ' MySQL CONCAT returns NULL if any argument is NULL, so IFNULL turns a salesman
                ' code with no MSALESMAN row into "S01 - " rather than a NULL key. Only the
                ' sales-style slots get an expression here; the others stay blank.
                Urut1 = "CONCAT(A.SALESMAN,' - ',IFNULL((SELECT NAMA FROM MSALESMAN WHERE KODE=A.SALESMAN),''))"
                Urut4 = "CONCAT(A.SALESMAN,' - ',IFNULL((SELECT NAMA FROM MSALESMAN WHERE KODE=A.SALESMAN),''))"
                Urut2 = "''"
                Urut3 = "''"
            ElseIf CheckEdit3.Checked = True Then
                ' Invoice and reference keys compare as text, so a document numbered "J2" sorts
                ' after "J10" unless the numbers are zero-padded.
                Urut1 = "A.NO_FAKTUR"
                Urut4 = "A.NO_FAKTUR"
                Urut2 = "A.NO_FAKTUR"
                Urut3 = "A.NO_FAKTUR"
            ElseIf CheckEdit4.Checked = True Then
                Urut1 = "A.REF"
                Urut4 = "A.REF"
                Urut2 = "A.REF"
                Urut3 = "A.REF"
            ElseIf CheckEdit5.Checked = True Then
                ' The key is year-first text, so as a string it sorts in date order.
                Urut1 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
                Urut4 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
                Urut2 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
                Urut3 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
            ElseIf CheckEdit6.Checked = True Then
                ' Item name per source: B.NAMA for sale, return and POS lines, A.NAMA2 for the
                ' exchange table, and C.NAMA for service-return detail lines.
                Urut1 = "B.NAMA"
                Urut4 = "A.NAMA2"
                Urut2 = "B.NAMA"
                Urut3 = "C.NAMA"
            ElseIf CheckEdit7.Checked = True Then
                ' The key starts with the group code, so rows group by code first. The subquery
                ' adds the group name after " - " for display. A missing MKLPBARANG row makes
                ' CONCAT return NULL.
                Urut1 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
                Urut4 = "CONCAT(A.KLP2, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=A.KLP2))"
                Urut2 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
                Urut3 = "CONCAT(C.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=C.KLP))"
            ElseIf CheckEdit8.Checked = True Then
                ' Warehouse name looked up per source: line warehouse B.GD, exchange warehouse
                ' A.GD2, or service-detail warehouse C.GD.
                Urut1 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
                Urut4 = "(SELECT NAMA FROM MGUDANG WHERE KODE=A.GD2)"
                Urut2 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
                Urut3 = "(SELECT NAMA FROM MGUDANG WHERE KODE=C.GD)"
            End If

            ' This second group, CheckEdit9 to CheckEdit17, offers the same menu as the first but
            ' fills SORT2. The same first-checked-wins rule and blank default apply.
            NamaSort1 = "''"
            NamaSort2 = "''"
            NamaSort3 = "''"
            NamaSort4 = "''"
            If CheckEdit9.Checked = True Then
                NamaSort1 = "MPELANGGAN.NAMA"
                NamaSort4 = "MPELANGGAN.NAMA"
                NamaSort2 = "MSUPPLIER.NAMA"
                NamaSort3 = "MPELANGGAN.NAMA"
            ElseIf CheckEdit10.Checked = True Then
                NamaSort1 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
                NamaSort4 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
                NamaSort2 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
                NamaSort3 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
            ElseIf CheckEdit11.Checked = True Then
                ' Unlike the SORT1 salesman choice, this one gives only the name, without the code
                ' prefix. A salesman with no MSALESMAN row yields an empty string instead of NULL.
                NamaSort1 = "IFNULL((SELECT NAMA FROM MSALESMAN WHERE KODE=A.SALESMAN),'')"
                NamaSort4 = "IFNULL((SELECT NAMA FROM MSALESMAN WHERE KODE=A.SALESMAN),'')"
                NamaSort2 = "''"
                NamaSort3 = "''"
            ElseIf CheckEdit12.Checked = True Then
                NamaSort1 = "A.NO_FAKTUR"
                NamaSort4 = "A.NO_FAKTUR"
                NamaSort2 = "A.NO_FAKTUR"
                ' Copying from NamaSort2 gives the same expression as writing the literal again;
                ' both slots end up with A.NO_FAKTUR.
                NamaSort3 = NamaSort2
            ElseIf CheckEdit13.Checked = True Then
                NamaSort1 = "A.REF"
                NamaSort4 = "A.REF"
                NamaSort2 = "A.REF"
                NamaSort3 = NamaSort2
            ElseIf CheckEdit14.Checked = True Then
                NamaSort1 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
                NamaSort4 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
                NamaSort2 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
                NamaSort3 = NamaSort2
            ElseIf CheckEdit15.Checked = True Then
                NamaSort1 = "B.NAMA"
                NamaSort4 = "A.NAMA2"
                NamaSort2 = "B.NAMA"
                NamaSort3 = "C.NAMA"
            ElseIf CheckEdit16.Checked = True Then
                NamaSort1 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
                NamaSort4 = "CONCAT(A.KLP2, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=A.KLP2))"
                NamaSort2 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
                NamaSort3 = "CONCAT(C.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=C.KLP))"
            ElseIf CheckEdit17.Checked = True Then
                NamaSort1 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
                NamaSort4 = "(SELECT NAMA FROM MGUDANG WHERE KODE=A.GD2)"
                NamaSort2 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
                NamaSort3 = "(SELECT NAMA FROM MGUDANG WHERE KODE=C.GD)"
            End If

            ' The third group, CheckEdit18 to CheckEdit26, fills SORT3. NamaSort5 feeds the
            ' sales-style SELECTs, NamaSort6 the exchange table and NamaSort8 the service returns.
            Dim NamaSort5 = "''"
            Dim NamaSort6 = "''"
            Dim NamaSort7 = "''"
            Dim NamaSort8 = "''"
            If CheckEdit18.Checked = True Then
                NamaSort5 = "MPELANGGAN.NAMA"
                NamaSort6 = "MPELANGGAN.NAMA"
                NamaSort7 = "MSUPPLIER.NAMA"
                NamaSort8 = "MPELANGGAN.NAMA"
            ElseIf CheckEdit19.Checked = True Then
                NamaSort5 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
                NamaSort6 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
                NamaSort7 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
                NamaSort8 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
            ElseIf CheckEdit20.Checked = True Then
                NamaSort5 = "IFNULL((SELECT NAMA FROM MSALESMAN WHERE KODE=A.SALESMAN),'')"
                NamaSort6 = "IFNULL((SELECT NAMA FROM MSALESMAN WHERE KODE=A.SALESMAN),'')"
                NamaSort7 = "''"
                NamaSort8 = "''"
            ElseIf CheckEdit21.Checked = True Then
                NamaSort5 = "A.NO_FAKTUR"
                NamaSort6 = "A.NO_FAKTUR"
                NamaSort7 = "A.NO_FAKTUR"
                NamaSort8 = "A.NO_FAKTUR"
            ElseIf CheckEdit22.Checked = True Then
                NamaSort5 = "A.REF"
                NamaSort6 = "A.REF"
                NamaSort7 = "A.REF"
                NamaSort8 = NamaSort7
            ElseIf CheckEdit23.Checked = True Then
                NamaSort5 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
                NamaSort6 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
                NamaSort7 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
                NamaSort8 = NamaSort7
            ElseIf CheckEdit24.Checked = True Then
                NamaSort5 = "B.NAMA"
                NamaSort6 = "A.NAMA2"
                NamaSort7 = "B.NAMA"
                NamaSort8 = "C.NAMA"
            ElseIf CheckEdit25.Checked = True Then
                NamaSort5 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
                NamaSort6 = "CONCAT(A.KLP2, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=A.KLP2))"
                NamaSort7 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
                NamaSort8 = "CONCAT(C.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=C.KLP))"
            ElseIf CheckEdit26.Checked = True Then
                NamaSort5 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
                NamaSort6 = "(SELECT NAMA FROM MGUDANG WHERE KODE=A.GD2)"
                NamaSort7 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
                NamaSort8 = "(SELECT NAMA FROM MGUDANG WHERE KODE=C.GD)"
            End If

            ' The fourth group, CheckEdit27 to CheckEdit35, fills SORT4. NamaSort9 feeds the
            ' sales-style SELECTs, NamaSort10 the exchange table and NamaSort12 the service
            ' returns.
            Dim NamaSort9 = "''"
            Dim NamaSort10 = "''"
            Dim NamaSort11 = "''"
            Dim NamaSort12 = "''"
            If CheckEdit27.Checked = True Then
                NamaSort9 = "MPELANGGAN.NAMA"
                NamaSort10 = "MPELANGGAN.NAMA"
                NamaSort11 = "MSUPPLIER.NAMA"
                ' Copying NamaSort9 here gives the service-return slot the customer name, the same
                ' as the other customer-based slots.
                NamaSort12 = NamaSort9
            ElseIf CheckEdit28.Checked = True Then
                NamaSort9 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
                NamaSort10 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
                NamaSort11 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
                NamaSort12 = NamaSort9
            ElseIf CheckEdit29.Checked = True Then
                NamaSort9 = "IFNULL((SELECT NAMA FROM MSALESMAN WHERE KODE=A.SALESMAN),'')"
                NamaSort10 = "IFNULL((SELECT NAMA FROM MSALESMAN WHERE KODE=A.SALESMAN),'')"
                NamaSort11 = "''"
                NamaSort12 = NamaSort11
            ElseIf CheckEdit30.Checked = True Then
                NamaSort9 = "A.NO_FAKTUR"
                NamaSort10 = "A.NO_FAKTUR"
                NamaSort11 = "A.NO_FAKTUR"
                NamaSort12 = NamaSort9
            ElseIf CheckEdit31.Checked = True Then
                NamaSort9 = "A.REF"
                NamaSort10 = "A.REF"
                NamaSort11 = "A.REF"
                NamaSort12 = NamaSort9
            ElseIf CheckEdit32.Checked = True Then
                NamaSort9 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
                NamaSort10 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
                NamaSort11 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
                NamaSort12 = NamaSort9
            ElseIf CheckEdit33.Checked = True Then
                NamaSort9 = "B.NAMA"
                NamaSort10 = "A.NAMA2"
                NamaSort11 = "B.NAMA"
                NamaSort12 = "C.NAMA"
            ElseIf CheckEdit34.Checked = True Then
                NamaSort9 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
                NamaSort10 = "CONCAT(A.KLP2, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=A.KLP2))"
                NamaSort11 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
                NamaSort12 = "CONCAT(C.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=C.KLP))"
            ElseIf CheckEdit35.Checked = True Then
                NamaSort9 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
                NamaSort10 = "(SELECT NAMA FROM MGUDANG WHERE KODE=A.GD2)"
                NamaSort11 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
                NamaSort12 = "(SELECT NAMA FROM MGUDANG WHERE KODE=C.GD)"
            End If

            ' Every later statement appends rows. The table has to be emptied first, or rows from
            ' an earlier run would be added into the totals.
            Call ExecuteSQL("DELETE FROM LTRLABARUGI")

            ' First statement: serial-tracked rows, marked TRACKING '1'. Its column list stops at
            ' TRACKING, so the refund and return columns get whatever defaults the table defines.
            ' Every UNION ALL branch below must give these 26 columns in this order.
            sSQL = "INSERT INTO LTRLABARUGI(SORT1,SORT2,SORT3,SORT4,BUKTI," _
                    & "REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY," _
                    & "SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING)" & vbCrLf
            'TJUAL / TRETURJUAL / TGANTIRETUR
            sSQL = sSQL & "SELECT " & Urut1 & " AS SORT1," & NamaSort1 & " AS SORT2," & NamaSort5 & " AS SORT3," & NamaSort9 _
                    & " AS SORT4,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI," _
                    & "MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE," _
                    & "B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL," _
                    & "C.RECNUM,C.SN,IFNULL(C.HARGA_SN,0) AS HARGA_SN,IFNULL(C.HPP_SN,0) AS HPP_SN," _
                    & "(IFNULL(C.HARGA_SN,0)-IFNULL(C.HPP_SN,0)) AS LABA_RUGI,'Y' AS DETIL,'1' AS TRACKING FROM TJUALA A" & vbCrLf
            ' All joins here are INNER. A document line whose customer, salesman, master item or
            ' serial records are missing is left out of the report entirely.
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
            ' TJUALC holds one record per serial number of a line, so a line with three serials
            ' yields three rows. The CASE sets QTY to 1 for each one, and margin is taken per
            ' serial.
            sSQL = sSQL & "INNER JOIN TJUALC C ON B.RECNUM=C.RECNUM_BARANG" & vbCrLf
            ' DATE() drops the time part, so BETWEEN includes both the whole start day and the
            ' whole end day. Both bounds are written in year/month/day text, which MySQL reads as
            ' dates.
            sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            ' Each optional filter is added only when its box is non-empty. An empty box means no
            ' restriction, not a match on blank values. Values go through SqlText before being
            ' placed inside quotes.
            If txtPelanggan_d.Text <> "" Then
                sSQL = sSQL & "AND A.PELANGGAN='" & SqlText(txtPelanggan_d.Text) & "' " & vbCrLf
            End If
            If txtSalesman.Text <> "" Then
                sSQL = sSQL & "AND A.SALESMAN='" & SqlText(txtSalesman.Text) & "' " & vbCrLf
            End If
            ' The warehouse filter tests the line warehouse B.GD, so one invoice can be partly
            ' included when its lines come from different warehouses.
            If txtGD.Text <> "" Then
                sSQL = sSQL & "AND B.GD='" & SqlText(txtGD.Text) & "' " & vbCrLf
            End If
            ' With only the "from" invoice filled, the match is exact. With both filled, it is an
            ' inclusive text range. With only the "to" box filled, no invoice filter is added.
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' " & vbCrLf
            End If

            ' Part-number filter cases. A "from" value containing % becomes a LIKE pattern and the
            ' "to" value is ignored. A "from" value without % matches exactly when "to" is empty,
            ' or becomes BETWEEN from and to otherwise. Both empty adds nothing. Only "to" filled
            ' gives BETWEEN an empty string and "to".
            If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                If txtPN_d.Text.Contains("%") = True Then
                    sSQL = sSQL & " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                Else
                    sSQL = sSQL & " AND Z.PN='" & SqlText(txtPN_d.Text) & "' "
                End If
            ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then

            Else
                If txtPN_d.Text.Contains("%") = True Then
                    sSQL = sSQL & " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                Else
                    sSQL = sSQL & " AND Z.PN BETWEEN '" & SqlText(txtPN_d.Text) & "' AND '" & SqlText(txtPN_s.Text) & "' " & vbCrLf
                End If
            End If


            ' A filled item code matches the pair of group and code, taking the group from
            ' txtKlpBarang. With no item code, a filled group widens the filter by group prefix
            ' instead.
            If txtKodeBarang.Text <> "" Then
                sSQL = sSQL & "AND B.KLP='" & SqlText(txtKlpBarang.Text) & "' AND B.KODE='" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    ' The INISIAL of the chosen group is looked up and used as a LIKE prefix.
                    ' Every group whose INISIAL starts with it is included, so INISIAL "A" also
                    ' takes in groups with "AB" or "A1".
                    Dim Inisial = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & Inisial & "%')" & vbCrLf
                End If
            End If


            ' SelectedIndex 0 adds returns, return replacements and serial exchanges to the sales.
            ' Any other index keeps only the TJUAL sales branch.
            If cboTransaksi.SelectedIndex = 0 Then
                ' Return branch, serial level: HARGA_SN and HPP_SN are fed swapped, so margin
                ' becomes cost minus price. A serial sold at 1,200,000 with cost 1,000,000 gives a
                ' return row with LABA_RUGI of -200,000, which cancels the sale when summed.
                sSQL = sSQL & "UNION ALL" & vbCrLf
                'TJUAL / TRETURJUAL / TGANTIRETUR
                sSQL = sSQL & "SELECT " & Urut1 & " AS SORT1," & NamaSort1 & " AS SORT2," & NamaSort5 & " AS SORT3," & NamaSort9 _
                & " AS SORT4,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI," _
                & "MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE," _
                & "B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL," _
                & "C.RECNUM,C.SN,IFNULL(C.HPP_SN,0) AS HARGA_SN,IFNULL(C.HARGA_SN,0) AS HPP_SN," _
                & "(IFNULL(C.HPP_SN,0)-IFNULL(C.HARGA_SN,0)) AS LABA_RUGI,'Y' AS DETIL,'1' AS TRACKING FROM TRETURJUALA A" & vbCrLf
                ' The return branch joins and filters the same way as the sales branch, so an
                ' invoice, customer, warehouse or item filter narrows sales and returns alike.
                sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL = sSQL & "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN TRETURJUALC C ON B.RECNUM=C.RECNUM_BARANG" & vbCrLf
                sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If txtPelanggan_d.Text <> "" Then
                    sSQL = sSQL & "AND A.PELANGGAN='" & SqlText(txtPelanggan_d.Text) & "' " & vbCrLf
                End If
                If txtSalesman.Text <> "" Then
                    sSQL = sSQL & "AND A.SALESMAN='" & SqlText(txtSalesman.Text) & "' " & vbCrLf
                End If
                If txtGD.Text <> "" Then
                    sSQL = sSQL & "AND B.GD='" & SqlText(txtGD.Text) & "' " & vbCrLf
                End If
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' " & vbCrLf
                End If

                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") = True Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN='" & SqlText(txtPN_d.Text) & "' "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then

                Else
                    If txtPN_d.Text.Contains("%") = True Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN BETWEEN '" & SqlText(txtPN_d.Text) & "' AND '" & SqlText(txtPN_s.Text) & "' " & vbCrLf
                    End If
                End If


                If txtKodeBarang.Text <> "" Then
                    sSQL = sSQL & "AND B.KLP='" & SqlText(txtKlpBarang.Text) & "' AND B.KODE='" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
                Else
                    If txtKlpBarang.Text <> "" Then
                        Dim Inisial = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                        sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & Inisial & "%')" & vbCrLf
                    End If
                End If

                ' Replacement branch, serial level: TGANTIRETUR serials are priced like sales,
                ' with margin equal to price minus cost, so each replacement adds to the totals.
                sSQL = sSQL & "UNION ALL" & vbCrLf
                'TJUAL / TRETURJUAL / TGANTIRETUR
                sSQL = sSQL & "SELECT " & Urut1 & " AS SORT1," & NamaSort1 & " AS SORT2," & NamaSort5 & " AS SORT3," & NamaSort9 _
                & " AS SORT4,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI," _
                & "MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE," _
                & "B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL," _
                & "C.RECNUM,C.SN,IFNULL(C.HARGA_SN,0) AS HARGA_SN,IFNULL(C.HPP_SN,0) AS HPP_SN," _
                & "(IFNULL(C.HARGA_SN,0)-IFNULL(C.HPP_SN,0)) AS LABA_RUGI,'Y' AS DETIL,'1' AS TRACKING FROM TGANTIRETURA A" & vbCrLf
                sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL = sSQL & "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN TGANTIRETURC C ON B.RECNUM=C.RECNUM_BARANG" & vbCrLf
                sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If txtPelanggan_d.Text <> "" Then
                    sSQL = sSQL & "AND A.PELANGGAN='" & SqlText(txtPelanggan_d.Text) & "' " & vbCrLf
                End If
                If txtSalesman.Text <> "" Then
                    sSQL = sSQL & "AND A.SALESMAN='" & SqlText(txtSalesman.Text) & "' " & vbCrLf
                End If
                If txtGD.Text <> "" Then
                    sSQL = sSQL & "AND B.GD='" & SqlText(txtGD.Text) & "' " & vbCrLf
                End If
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' " & vbCrLf
                End If

                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") = True Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN='" & SqlText(txtPN_d.Text) & "' "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then

                Else
                    If txtPN_d.Text.Contains("%") = True Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN BETWEEN '" & SqlText(txtPN_d.Text) & "' AND '" & SqlText(txtPN_s.Text) & "' " & vbCrLf
                    End If
                End If


                If txtKodeBarang.Text <> "" Then
                    sSQL = sSQL & "AND B.KLP='" & SqlText(txtKlpBarang.Text) & "' AND B.KODE='" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
                Else
                    If txtKlpBarang.Text <> "" Then
                        Dim Inisial = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                        sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & Inisial & "%')" & vbCrLf
                    End If
                End If

                ' Serial-exchange branch: each TTUKARSNJUAL record is one unit, with its old
                ' serial number in SN, no discount and TOTAL equal to HARGA. The derived table
                ' adds an empty SALESMAN column, so sort expressions that use A.SALESMAN still
                ' resolve.
                sSQL = sSQL & "UNION ALL" & vbCrLf
                'TSNJUAL / TSNJUAL / TSNJUAL
                sSQL = sSQL & "SELECT " & Urut4 & " AS SORT1," & NamaSort4 & " AS SORT2," & NamaSort6 & " AS SORT3," & NamaSort10 _
                    & " AS SORT4,A.NO_FAKTUR,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI," _
                    & "'' AS SALESMAN,A.KLP,A.KODE,A.NAMA,A.GD,1 AS QTY,MBARANG.SATUAN,A.HARGA,0 AS DISC,A.HARGA AS TOTAL," _
                    & "1 AS RECNUM,SN_LAMA AS SN,A.HARGA_SN AS HARGA_SN,IFNULL(A.HPP_SN,0) AS HPP_SN," _
                    & "A.HARGA_SN-IFNULL(A.HPP_SN,0) AS LABA_RUGI,'Y' AS DETIL,'1' AS TRACKING FROM(SELECT *,'' AS SALESMAN FROM TTUKARSNJUAL) A" & vbCrLf
                ' The exchange table holds the item directly, so MBARANG is joined on A instead of
                ' a separate line table, and PN filters below test MBARANG.PN.
                sSQL = sSQL & "INNER JOIN MBARANG ON A.KLP=MBARANG.KLP AND A.KODE=MBARANG.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                ' This branch has no salesman filter, since the rows carry an empty SALESMAN. The
                ' customer, warehouse, invoice, part-number and item filters still apply.
                If txtPelanggan_d.Text <> "" Then
                    sSQL = sSQL & "AND A.PELANGGAN='" & SqlText(txtPelanggan_d.Text) & "' " & vbCrLf
                End If
                If txtGD.Text <> "" Then
                    sSQL = sSQL & "AND A.GD='" & SqlText(txtGD.Text) & "' " & vbCrLf
                End If
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' " & vbCrLf
                End If
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") = True Then
                        sSQL = sSQL & " AND MBARANG.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND MBARANG.PN='" & SqlText(txtPN_d.Text) & "' "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then

                Else
                    If txtPN_d.Text.Contains("%") = True Then
                        sSQL = sSQL & " AND MBARANG.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND MBARANG.PN BETWEEN '" & SqlText(txtPN_d.Text) & "' AND '" & SqlText(txtPN_s.Text) & "' " & vbCrLf
                    End If
                End If
                If txtKodeBarang.Text <> "" Then
                    sSQL = sSQL & "AND A.KLP='" & SqlText(txtKlpBarang.Text) & "' AND A.KODE='" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
                Else
                    If txtKlpBarang.Text <> "" Then
                        Dim Inisial = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                        sSQL = sSQL & "AND A.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & Inisial & "%')" & vbCrLf
                    End If
                End If
            End If

            ' Runs the whole serial-level UNION as one INSERT. A syntax error in any branch stops
            ' all of it and skips every later statement.
            Call ExecuteSQL(sSQL)

            ' Second statement: untracked lines, marked TRACKING '2'. The refund and return
            ' columns are listed explicitly and filled with empty or zero constants.
            sSQL = "INSERT INTO LTRLABARUGI(SORT1,SORT2,SORT3,SORT4,BUKTI," _
                    & "REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY," _
                    & "SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,REFUND_KET,REFUND_BELI,REFUND_JUAL,RETUR_KET,RETUR)" & vbCrLf
            'TJUALTRAC
            sSQL = sSQL & "SELECT " & Urut1 & " AS SORT1," & NamaSort1 & " AS SORT2," & NamaSort5 & " AS SORT3," & NamaSort9 _
                        & " AS SORT4,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI," _
                        & "MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE," _
                        & "B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN," _
                        & "IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY AS HARGA_SN," _
                        & "IFNULL(B.HPP,0) AS HPP_SN," _
                        & "IFNULL((IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY)-IFNULL(B.HPP,0),0) AS LABA_RUGI," _
                        & "'Y' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TJUALA A" & vbCrLf
            ' Same INNER joins as the serial branch, but with no TJUALC join, so there is one row
            ' per document line instead of per serial.
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
            ' Only lines with TRACKING '2' are read here, keeping them apart from serial-tracked
            ' lines already inserted above. HARGA_SN is the net unit price (HARGA minus the three
            ' discount amounts, each NULL taken as 0) times QTY. For example, 100,000 less 10,000
            ' and 5,000, times 2, gives 170,000.
            sSQL = sSQL & "WHERE B.TRACKING='2'" & vbCrLf
            sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If txtPelanggan_d.Text <> "" Then
                sSQL = sSQL & "AND A.PELANGGAN='" & SqlText(txtPelanggan_d.Text) & "' " & vbCrLf
            End If
            If txtSalesman.Text <> "" Then
                sSQL = sSQL & "AND A.SALESMAN='" & SqlText(txtSalesman.Text) & "' " & vbCrLf
            End If
            If txtGD.Text <> "" Then
                sSQL = sSQL & "AND B.GD='" & SqlText(txtGD.Text) & "' " & vbCrLf
            End If
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' " & vbCrLf
            End If

            If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                If txtPN_d.Text.Contains("%") = True Then
                    sSQL = sSQL & " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                Else
                    sSQL = sSQL & " AND Z.PN='" & SqlText(txtPN_d.Text) & "' "
                End If
            ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then

            Else
                If txtPN_d.Text.Contains("%") = True Then
                    sSQL = sSQL & " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                Else
                    sSQL = sSQL & " AND Z.PN BETWEEN '" & SqlText(txtPN_d.Text) & "' AND '" & SqlText(txtPN_s.Text) & "' " & vbCrLf
                End If
            End If

            If txtKodeBarang.Text <> "" Then
                sSQL = sSQL & "AND B.KLP='" & SqlText(txtKlpBarang.Text) & "' AND B.KODE='" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    Dim Inisial = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & Inisial & "%')" & vbCrLf
                End If
            End If

            If cboTransaksi.SelectedIndex = 0 Then
                ' Returned untracked lines get a negated QTY, and both HARGA_SN and HPP_SN are set
                ' to the negated net value with LABA_RUGI fixed at 0. Returns lower sales value
                ' and cost equally but leave margin unchanged.
                sSQL = sSQL & "UNION ALL" & vbCrLf
                'TJUALTRAC
                sSQL = sSQL & "SELECT " & Urut1 & " AS SORT1," & NamaSort1 & " AS SORT2," & NamaSort5 & " AS SORT3," & NamaSort9 _
                            & " AS SORT4,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI," _
                            & "MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE," _
                            & "B.NAMA,B.GD,B.QTY*-1 AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN," _
                            & "(IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY)*-1 AS HARGA_SN," _
                            & "(IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY)*-1 AS HPP_SN," _
                            & "0 AS LABA_RUGI,'Y' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TRETURJUALA A" & vbCrLf
                sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL = sSQL & "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
                sSQL = sSQL & "WHERE B.TRACKING='2'" & vbCrLf
                sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If txtPelanggan_d.Text <> "" Then
                    sSQL = sSQL & "AND A.PELANGGAN='" & SqlText(txtPelanggan_d.Text) & "' " & vbCrLf
                End If
                If txtSalesman.Text <> "" Then
                    sSQL = sSQL & "AND A.SALESMAN='" & SqlText(txtSalesman.Text) & "' " & vbCrLf
                End If
                If txtGD.Text <> "" Then
                    sSQL = sSQL & "AND B.GD='" & SqlText(txtGD.Text) & "' " & vbCrLf
                End If
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' " & vbCrLf
                End If

                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") = True Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN='" & SqlText(txtPN_d.Text) & "' "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then

                Else
                    If txtPN_d.Text.Contains("%") = True Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN BETWEEN '" & SqlText(txtPN_d.Text) & "' AND '" & SqlText(txtPN_s.Text) & "' " & vbCrLf
                    End If
                End If

                If txtKodeBarang.Text <> "" Then
                    sSQL = sSQL & "AND B.KLP='" & SqlText(txtKlpBarang.Text) & "' AND B.KODE='" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
                Else
                    If txtKlpBarang.Text <> "" Then
                        Dim Inisial = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                        sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & Inisial & "%')" & vbCrLf
                    End If
                End If

                ' Replacement lines use HPP_T2 per unit times QTY for cost. Margin is the net unit
                ' price less HPP_T2, times QTY. For example, a net price of 50,000 and HPP_T2 of
                ' 30,000 over 3 units gives 60,000.
                sSQL = sSQL & "UNION ALL" & vbCrLf
                'TJUALTRAC
                sSQL = sSQL & "SELECT " & Urut1 & " AS SORT1," & NamaSort1 & " AS SORT2," & NamaSort5 & " AS SORT3," & NamaSort9 _
                            & " AS SORT4,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI," _
                            & "MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE," _
                            & "B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN," _
                            & "IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY AS HARGA_SN," _
                            & "IFNULL(B.HPP_T2,0)*B.QTY AS HPP_SN," _
                            & "IFNULL((B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)))-IFNULL(B.HPP_T2,0),0)*B.QTY AS LABA_RUGI," _
                            & "'Y' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TGANTIRETURA A" & vbCrLf
                sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL = sSQL & "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
                sSQL = sSQL & "WHERE B.TRACKING='2'" & vbCrLf
                sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If txtPelanggan_d.Text <> "" Then
                    sSQL = sSQL & "AND A.PELANGGAN='" & SqlText(txtPelanggan_d.Text) & "' " & vbCrLf
                End If
                If txtSalesman.Text <> "" Then
                    sSQL = sSQL & "AND A.SALESMAN='" & SqlText(txtSalesman.Text) & "' " & vbCrLf
                End If
                If txtGD.Text <> "" Then
                    sSQL = sSQL & "AND B.GD='" & SqlText(txtGD.Text) & "' " & vbCrLf
                End If
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' " & vbCrLf
                End If

                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") = True Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN='" & SqlText(txtPN_d.Text) & "' "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then

                Else
                    If txtPN_d.Text.Contains("%") = True Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN BETWEEN '" & SqlText(txtPN_d.Text) & "' AND '" & SqlText(txtPN_s.Text) & "' " & vbCrLf
                    End If
                End If

                If txtKodeBarang.Text <> "" Then
                    sSQL = sSQL & "AND B.KLP='" & SqlText(txtKlpBarang.Text) & "' AND B.KODE='" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
                Else
                    If txtKlpBarang.Text <> "" Then
                        Dim Inisial = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                        sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & Inisial & "%')" & vbCrLf
                    End If
                End If

                ' POS sales are added to this statement. The derived table renames INV as
                ' NO_FAKTUR and adds empty REF and SALESMAN, so the shared sort expressions that
                ' name A.NO_FAKTUR, A.REF or A.SALESMAN work against TPOSA too.
                sSQL = sSQL & "UNION ALL" & vbCrLf
                'TPOS
                sSQL = sSQL & "SELECT " & Urut1 & " AS SORT1," & NamaSort1 & " AS SORT2," & NamaSort5 & " AS SORT3," & NamaSort9 _
                            & " AS SORT4,A.INV AS BUKTI,'' AS REF,A.TGL,CASE WHEN IFNULL(A.PELANGGAN,'')='' THEN 'UMUM' ELSE A.PELANGGAN END AS RELASI," _
                            & "CASE WHEN IFNULL(A.PELANGGAN,'')='' THEN 'UMUM' ELSE MPELANGGAN.NAMA END AS NRELASI,A.KASIR AS SALESMAN,B.KLP,B.KODE," _
                            & "B.NAMA,B.GD,B.QTY,B.UNIT AS SATUAN,B.HARGA,B.TOTAL_DISC AS DISC,B.TOTAL_GRID,B.ID AS RECNUM,'' AS SN," _
                            & "IFNULL(B.HARGA,0)*B.QTY AS HARGA_SN," _
                            & "IFNULL(B.HPP_T2,0)*B.QTY AS HPP_SN," _
                            & "(IFNULL(B.HARGA,0)-IFNULL(B.HPP_T2,0))*B.QTY AS LABA_RUGI," _
                            & "'Y' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM(SELECT *,INV AS NO_FAKTUR,'' AS REF,'' AS SALESMAN FROM TPOSA) A" & vbCrLf
                ' A LEFT JOIN keeps POS receipts with no customer. The CASE expressions above
                ' label them 'UMUM' in both the RELASI and NRELASI columns.
                sSQL = sSQL & "LEFT JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN TPOSB B ON A.INV=B.INV" & vbCrLf
                sSQL = sSQL & "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
                sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                ' Setting a customer filter drops 'UMUM' receipts, because their stored PELANGGAN
                ' is blank or NULL and never equals the code. There is no salesman filter in this
                ' branch; SALESMAN comes from the cashier column.
                If txtPelanggan_d.Text <> "" Then
                    sSQL = sSQL & "AND A.PELANGGAN='" & SqlText(txtPelanggan_d.Text) & "' " & vbCrLf
                End If
                If txtGD.Text <> "" Then
                    sSQL = sSQL & "AND B.GD='" & SqlText(txtGD.Text) & "' " & vbCrLf
                End If
                ' POS receipts are matched on INV, which plays the invoice-number role for this
                ' source.
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL = sSQL & "AND A.INV='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL = sSQL & "AND A.INV BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' " & vbCrLf
                End If

                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") = True Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN='" & SqlText(txtPN_d.Text) & "' "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then

                Else
                    If txtPN_d.Text.Contains("%") = True Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN BETWEEN '" & SqlText(txtPN_d.Text) & "' AND '" & SqlText(txtPN_s.Text) & "' " & vbCrLf
                    End If
                End If

                If txtKodeBarang.Text <> "" Then
                    sSQL = sSQL & "AND B.KLP='" & SqlText(txtKlpBarang.Text) & "' AND B.KODE='" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
                Else
                    If txtKlpBarang.Text <> "" Then
                        Dim Inisial = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                        sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & Inisial & "%')" & vbCrLf
                    End If
                End If

                ' Service-return lines are added only in the Service and ServiceRetail editions.
                ' Other values of sVersi end the statement after the POS branch.
                Select Case sVersi
                    Case eVersi.Service, eVersi.ServiceRetail
                        ' Service-return detail lines: HARGA_SN is C.TOTAL, cost is HPP times QTY,
                        ' and margin is their difference. The C-based sort slots are used because
                        ' item data lives on the third table.
                        sSQL = sSQL & "UNION ALL" & vbCrLf
                        'TPENGEMBALIANSERVICEA
                        sSQL = sSQL & "SELECT " & Urut3 & " AS SORT1," & NamaSort3 & " AS SORT2," & NamaSort8 & " AS SORT3," & NamaSort12 _
                                    & " AS SORT4,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI," _
                                    & "MPELANGGAN.NAMA AS NRELASI,'' AS SALESMAN,C.KLP,C.KODE," _
                                    & "C.NAMA,C.GD,C.QTY,C.SATUAN,C.HARGA,0 AS DISC,C.TOTAL,C.RECNUM,'' AS SN," _
                                    & "C.TOTAL AS HARGA_SN,IFNULL(C.HPP,0)*C.QTY AS HPP_SN,C.TOTAL-(IFNULL(C.HPP,0)*C.QTY) AS LABA_RUGI," _
                                    & "'Y' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TPENGEMBALIANSERVICEA A" & vbCrLf
                        sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                        sSQL = sSQL & "INNER JOIN TPENGEMBALIANSERVICEB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                        sSQL = sSQL & "INNER JOIN TPENGEMBALIANSERVICEC C ON B.RECNUM=C.RECNUM_SN" & vbCrLf
                        sSQL = sSQL & "INNER JOIN MBARANG Z ON C.KLP=Z.KLP AND C.KODE=Z.KODE" & vbCrLf
                        ' The join chain runs from header to B to C through RECNUM_SN. Only C
                        ' lines marked '2' are taken here; lines marked '3' go to the cash-in
                        ' statement.
                        sSQL = sSQL & "WHERE C.TRACKING='2'" & vbCrLf
                        sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                        If txtPelanggan_d.Text <> "" Then
                            sSQL = sSQL & "AND A.PELANGGAN='" & SqlText(txtPelanggan_d.Text) & "' " & vbCrLf
                        End If
                        If txtSalesman.Text <> "" Then
                        End If
                        If txtGD.Text <> "" Then
                            sSQL = sSQL & "AND C.GD='" & SqlText(txtGD.Text) & "' " & vbCrLf
                        End If
                        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                            sSQL = sSQL & "AND A.NO_FAKTUR='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
                        ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                            sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' " & vbCrLf
                        End If
                        If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                            If txtPN_d.Text.Contains("%") = True Then
                                sSQL = sSQL & " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                            Else
                                sSQL = sSQL & " AND Z.PN='" & SqlText(txtPN_d.Text) & "' "
                            End If
                        ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then

                        Else
                            If txtPN_d.Text.Contains("%") = True Then
                                sSQL = sSQL & " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                            Else
                                sSQL = sSQL & " AND Z.PN BETWEEN '" & SqlText(txtPN_d.Text) & "' AND '" & SqlText(txtPN_s.Text) & "' " & vbCrLf
                            End If
                        End If
                        If txtKodeBarang.Text <> "" Then
                            sSQL = sSQL & "AND C.KLP='" & SqlText(txtKlpBarang.Text) & "' AND C.KODE='" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
                        Else
                            If txtKlpBarang.Text <> "" Then
                                Dim Inisial = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                                sSQL = sSQL & "AND C.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & Inisial & "%')" & vbCrLf
                            End If
                        End If
                End Select
            End If
            ' Runs the untracked-lines INSERT, with every optional branch added above, as one
            ' statement.
            Call ExecuteSQL(sSQL)
            ' Cash receipts not already linked to profit and loss are added only when CheckEdit37
            ' is ticked.
            If CheckEdit37.Checked = True Then
                sSQL = "INSERT INTO LTRLABARUGI(SORT1,SORT2,BUKTI," _
                        & "REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY," _
                        & "SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,REFUND_KET,REFUND_BELI,REFUND_JUAL,RETUR_KET,RETUR)" & vbCrLf
                ' Each cash-in detail row counts as one unit with no cost, so its whole NILAI is
                ' margin. The fixed 'KAS MASUK' text fills SORT1, SORT2 and the relation columns,
                ' so these rows group together. SORT3 and SORT4 are not listed.
                sSQL = sSQL & "SELECT 'KAS MASUK' AS SORT1,'KAS MASUK' AS SORT2,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,'KAS MASUK' AS RELASI,'KAS MASUK' AS NRELASI,'' AS SALESMAN,'' AS KLP,'' AS KODE,B.PERINCIAN AS NAMA,'' AS GD,1 AS QTY,'' AS SATUAN,B.NILAI AS HARGA,0 AS DISC,B.NILAI AS TOTAL,B.RECNUM,'' AS SN,B.NILAI AS HARGA_SN,0 AS HPP_SN,B.NILAI AS LABA_RUGI,'Y' AS DETIL,'3' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TKAS A INNER JOIN TKASDETIL B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                ' JFORM '1' chooses cash-in documents. LINK_LR = 0 leaves out entries flagged as
                ' linked elsewhere. Only the date and invoice filters apply, since cash rows have
                ' no customer, salesman or item.
                sSQL = sSQL & "WHERE A.JFORM='1' AND A.LINK_LR=0" & vbCrLf
                sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' " & vbCrLf
                End If
                ' In the Service editions, service-return lines marked '3' join the cash-in
                ' statement. They are grouped by item-group name and item name instead of by the
                ' user's sort choices.
                Select Case sVersi
                    Case eVersi.Service, eVersi.ServiceRetail
                        sSQL = sSQL & "UNION ALL" & vbCrLf
                        'KAS MASUK
                        'TPENGEMBALIANSERVICEA
                        sSQL = sSQL & "SELECT (SELECT NAMA FROM MKLPBARANG WHERE KODE=C.KLP) AS SORT1,C.NAMA AS SORT2,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL," _
                                    & "A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,'' AS SALESMAN,C.KLP,C.KODE,C.NAMA,C.GD,C.QTY," _
                                    & "C.SATUAN,C.HARGA,0 AS DISC,C.TOTAL,C.RECNUM,'' AS SN,C.TOTAL AS HARGA_SN,IFNULL(C.HPP,0) AS HPP_SN,C.TOTAL-IFNULL(C.HPP,0) AS LABA_RUGI,'Y' AS DETIL," _
                                    & "'3' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TPENGEMBALIANSERVICEA A" & vbCrLf
                        sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                        sSQL = sSQL & "INNER JOIN TPENGEMBALIANSERVICEB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                        sSQL = sSQL & "INNER JOIN TPENGEMBALIANSERVICEC C ON B.RECNUM=C.RECNUM_SN" & vbCrLf
                        sSQL = sSQL & "INNER JOIN MBARANG Z ON C.KLP=Z.KLP AND C.KODE=Z.KODE" & vbCrLf
                        ' Cost here is IFNULL(C.HPP,0) without multiplying by QTY, and margin is
                        ' C.TOTAL minus that value. These rows take TRACKING '3'.
                        sSQL = sSQL & "WHERE C.TRACKING='3'" & vbCrLf
                        sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                        If txtPelanggan_d.Text <> "" Then
                            sSQL = sSQL & "AND A.PELANGGAN='" & SqlText(txtPelanggan_d.Text) & "' " & vbCrLf
                        End If
                        If txtSalesman.Text <> "" Then
                        End If
                        If txtGD.Text <> "" Then
                            sSQL = sSQL & "AND C.GD='" & SqlText(txtGD.Text) & "' " & vbCrLf
                        End If
                        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                            sSQL = sSQL & "AND A.NO_FAKTUR='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
                        ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                            sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' " & vbCrLf
                        End If
                        If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                            If txtPN_d.Text.Contains("%") = True Then
                                sSQL = sSQL & " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                            Else
                                sSQL = sSQL & " AND Z.PN='" & SqlText(txtPN_d.Text) & "' "
                            End If
                        ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then

                        Else
                            If txtPN_d.Text.Contains("%") = True Then
                                sSQL = sSQL & " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                            Else
                                sSQL = sSQL & " AND Z.PN BETWEEN '" & SqlText(txtPN_d.Text) & "' AND '" & SqlText(txtPN_s.Text) & "' " & vbCrLf
                            End If
                        End If
                        If txtKodeBarang.Text <> "" Then
                            sSQL = sSQL & "AND C.KLP='" & SqlText(txtKlpBarang.Text) & "' AND C.KODE='" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
                        Else
                            If txtKlpBarang.Text <> "" Then
                                Dim Inisial = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                                sSQL = sSQL & "AND C.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & Inisial & "%')" & vbCrLf
                            End If
                        End If
                End Select
                ' Runs the cash-in statement only inside the CheckEdit37 branch, so an unticked
                ' box adds no rows and no query.
                Call ExecuteSQL(sSQL)
            End If

            ' Fourth statement: lines marked TRACKING '4', stored with TRACKING '2'. Only SORT1 is
            ' filled; SORT2 to SORT4 get table defaults. Cost and price are both multiplied by
            ' QTY, so a net price of 85,000 and cost of 60,000 over 2 units gives 50,000.
            sSQL = "INSERT INTO LTRLABARUGI(SORT1,BUKTI," _
                    & "REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY," _
                    & "SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,REFUND_KET,REFUND_BELI,REFUND_JUAL,RETUR_KET,RETUR)" & vbCrLf
            'POS
            sSQL = sSQL & "SELECT " & Urut1 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI," _
                        & "MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE," _
                        & "B.NAMA,B.GD,B.QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN," _
                        & "IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY AS HARGA_SN," _
                        & "IFNULL(B.HPP,0)*B.QTY AS HPP_SN," _
                        & "(IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY)-(IFNULL(B.HPP,0)*B.QTY) AS LABA_RUGI," _
                        & "'Y' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TJUALA A" & vbCrLf
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            ' A LEFT JOIN keeps lines with no master item. When a part-number filter is set, Z.PN
            ' is NULL for such lines and fails the test, so they drop out.
            sSQL = sSQL & "LEFT JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
            ' Unlike the earlier branches, the item filter comes before the part-number filter
            ' here. Both are ANDed, so the order does not change the result.
            sSQL = sSQL & "WHERE B.TRACKING='4'" & vbCrLf
            sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If txtPelanggan_d.Text <> "" Then
                sSQL = sSQL & "AND A.PELANGGAN='" & SqlText(txtPelanggan_d.Text) & "' " & vbCrLf
            End If
            If txtSalesman.Text <> "" Then
                sSQL = sSQL & "AND A.SALESMAN='" & SqlText(txtSalesman.Text) & "' " & vbCrLf
            End If
            If txtGD.Text <> "" Then
                sSQL = sSQL & "AND B.GD='" & SqlText(txtGD.Text) & "' " & vbCrLf
            End If
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' " & vbCrLf
            End If
            If txtKodeBarang.Text <> "" Then
                sSQL = sSQL & "AND B.KLP='" & SqlText(txtKlpBarang.Text) & "' AND B.KODE='" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    Dim Inisial = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & Inisial & "%')" & vbCrLf
                End If
            End If
            If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                If txtPN_d.Text.Contains("%") = True Then
                    sSQL = sSQL & " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                Else
                    sSQL = sSQL & " AND Z.PN='" & SqlText(txtPN_d.Text) & "' "
                End If
            ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
            Else
                If txtPN_d.Text.Contains("%") = True Then
                    sSQL = sSQL & " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                Else
                    sSQL = sSQL & " AND Z.PN BETWEEN '" & SqlText(txtPN_d.Text) & "' AND '" & SqlText(txtPN_s.Text) & "' " & vbCrLf
                End If
            End If
            ' Return lines with TRACKING='4' take the negated signs of sales here. They are
            ' taken only when cboTransaksi includes the other returns.
            If cboTransaksi.SelectedIndex = 0 Then
            ' With the figures from the sales example above, a returned line of 2 units gives QTY
            ' -2, HARGA_SN -170,000, HPP_SN -120,000 and LABA_RUGI -50,000.
            sSQL = sSQL & "UNION ALL" & vbCrLf
            'POS
            sSQL = sSQL & "SELECT " & Urut1 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI," _
                        & "MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE," _
                        & "B.NAMA,B.GD,B.QTY*-1 AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN," _
                        & "(IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY)*-1 AS HARGA_SN," _
                        & "(IFNULL(B.HPP,0)*B.QTY)*-1 AS HPP_SN," _
                        & "(IFNULL(B.HPP,0)*B.QTY)-(IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY) AS LABA_RUGI," _
                        & "'Y' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TRETURJUALA A" & vbCrLf
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            ' The return branch uses the same LEFT JOIN to MBARANG and the same filters as the
            ' sales branch above it, so both sides of the UNION cover the same items.
            sSQL = sSQL & "LEFT JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
            sSQL = sSQL & "WHERE B.TRACKING='4'" & vbCrLf
            sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If txtPelanggan_d.Text <> "" Then
                sSQL = sSQL & "AND A.PELANGGAN='" & SqlText(txtPelanggan_d.Text) & "' " & vbCrLf
            End If
            If txtSalesman.Text <> "" Then
                sSQL = sSQL & "AND A.SALESMAN='" & SqlText(txtSalesman.Text) & "' " & vbCrLf
            End If
            If txtGD.Text <> "" Then
                sSQL = sSQL & "AND B.GD='" & SqlText(txtGD.Text) & "' " & vbCrLf
            End If
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' " & vbCrLf
            End If
            If txtKodeBarang.Text <> "" Then
                sSQL = sSQL & "AND B.KLP='" & SqlText(txtKlpBarang.Text) & "' AND B.KODE='" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    Dim Inisial = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & Inisial & "%')" & vbCrLf
                End If
            End If
            If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                If txtPN_d.Text.Contains("%") = True Then
                    sSQL = sSQL & " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                Else
                    sSQL = sSQL & " AND Z.PN='" & SqlText(txtPN_d.Text) & "' "
                End If
            ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
            Else
                If txtPN_d.Text.Contains("%") = True Then
                    sSQL = sSQL & " AND Z.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                Else
                    sSQL = sSQL & " AND Z.PN BETWEEN '" & SqlText(txtPN_d.Text) & "' AND '" & SqlText(txtPN_s.Text) & "' " & vbCrLf
                End If
            End If
            End If
            ' Runs the TRACKING '4' statement, with its return branch when SelectedIndex is 0.
            Call ExecuteSQL(sSQL)
            ' Cash payments not linked to profit and loss are added only when CheckEdit36 is
            ' ticked.
            If CheckEdit36.Checked = True Then
                sSQL = "INSERT INTO LTRLABARUGI(SORT1,BUKTI," _
                        & "REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY," _
                        & "SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,REFUND_KET,REFUND_BELI,REFUND_JUAL,RETUR_KET,RETUR)" & vbCrLf
                ' TOTAL, HARGA_SN and LABA_RUGI are NILAI times -1, while HARGA stays positive. A
                ' payment of 75,000 lowers the summed margin by 75,000. These rows take TRACKING
                ' '4' and fill only SORT1.
                sSQL = sSQL & "SELECT 'KAS KELUAR' AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,'KAS KELUAR' AS RELASI,'KAS KELUAR' AS " _
                            & "NRELASI,'' AS SALESMAN,'' AS KLP,'' AS KODE,B.PERINCIAN AS " _
                            & "NAMA,'' AS GD,1 AS QTY,'' AS SATUAN,B.NILAI AS HARGA,0 AS " _
                            & "DISC,B.NILAI*-1 AS TOTAL,B.RECNUM,'' AS SN,B.NILAI*-1 AS HARGA_SN,0 AS HPP_SN,B.NILAI*-1 AS LABA_RUGI," _
                            & "'Y' AS DETIL,'4' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TKAS A INNER JOIN TKASDETIL B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                ' JFORM '2' chooses cash-out documents; LINK_LR = 0 works as in the cash-in
                ' statement. Only the date and invoice filters apply.
                sSQL = sSQL & "WHERE A.JFORM='2' AND A.LINK_LR=0" & vbCrLf
                sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' " & vbCrLf
                End If
                ' Runs only inside the CheckEdit36 branch.
                Call ExecuteSQL(sSQL)
            End If

            ' The commission UPDATE has no WHERE clause, so it reaches every row inserted above,
            ' cash rows included. Any index other than 0 or 1 leaves KOMISI untouched.
            Select Case ComboBoxEdit1.SelectedIndex
                Case 0
                    ' A percentage of margin. txtKomisi 2.5 becomes the literal 0.025; the
                    ' invariant culture writes a dot as the decimal mark whatever the Windows
                    ' locale is. A row with LABA_RUGI 400,000 then gets 10,000, and negative
                    ' margins give negative commission.
                    sSQL = "UPDATE LTRLABARUGI SET KOMISI=LABA_RUGI*" & CDec(txtKomisi.Value / 100).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                    Call ExecuteSQL(sSQL)
                Case 1
                    ' A flat amount per unit. With txtKomisi 1,500, a row of QTY 4 gets 6,000 and
                    ' a return row with QTY -1 gets -1,500. Cash rows carry QTY 1, so each one
                    ' gets the flat amount once.
                    sSQL = "UPDATE LTRLABARUGI SET KOMISI=QTY*" & CDec(txtKomisi.Value).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                    Call ExecuteSQL(sSQL)
            End Select

        Catch ex As Exception
            ' Any database or conversion error ends the method here after a message box.
            ' Statements that already ran are not rolled back.
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
