' Builds one MySQL INSERT ... SELECT statement from the report form's filter controls and runs it.
' For each matching item line it writes a sale value (HARGA_SN), a cost (HPP_SN) and their
' difference (LABA_RUGI). Hitung_Tracking2 starts the shared sSQL field with the column list,
' appends one SELECT per source table with its joins and WHERE clauses, and passes the finished
' text to ExecuteSQL. Every source repeats the same filter logic over date, customer,
' user-customer mapping, salesman, warehouse, invoice, part number, item or group, and reference,
' while the value formulas differ per source. Typed filter values pass through EscapeSqlValue
' before being quoted, while the sSort1 expression and the formatted dates are spliced in
' unchanged; MSYSTEM flags and group prefixes are read through GetFieldValue while the text is
' assembled, not inside the finished query.
Imports System.Data.Odbc
Imports BELREVEX
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports System.Data.Common
Imports System.Data.SqlClient
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrintingLinks
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Designer
Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraBars

Partial Public Class frmLapLabaRugi
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' Appends one row per TRACKING='2' line item to LTRLABARUGI in a single INSERT ... SELECT. The
    ''' cboTransaksi index picks the sources: 1 is sales only, 2 is sales returns only, any other
    ''' index is the UNION ALL of sales, trade-ins, returns, return replacements and POS receipts.
    ''' Nothing here clears LTRLABARUGI, so each call adds to whatever rows are already there.
    ''' </summary>
    Private Sub Hitung_Tracking2(ByVal sSort1 As String)
        ' The INSERT column list is matched by position, not by alias. Every SELECT below,
        ' including each UNION ALL branch, must keep these 28 columns in this exact order. That is
        ' why the POS branch's "TOTAL_GRID" alias still lands in TOTAL.
        sSQL = "INSERT INTO LTRLABARUGI(SORT1,BUKTI,REF,TGL,RELASI,NRELASI," +
                  "SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM," +
                  "SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,REFUND_KET,REFUND_BELI,REFUND_JUAL,RETUR_KET,RETUR)" + vbCrLf
        ' sSQL was assigned with = just above, so any text left in this shared field by an earlier
        ' build is discarded before the chosen branch appends its SELECT directly after the column
        ' list.
        If cboTransaksi.SelectedIndex = 1 Then
            ' The MSYSTEM flag SKEMA_DISCPPN_LAIN2 picks the discount source. "0" reads B.HDISC;
            ' any other value, including a missing row that returns "", recomputes the discount
            ' from A.DISC_PERSEN.
            If GetFieldValue("MSYSTEM", "", "SKEMA_DISCPPN_LAIN2", "").ToString = "0" Then
                ' In this scheme the discount comes from the stored line value HDISC. Every part
                ' is TRUNCATEd toward zero, and PPN is a percentage of the unit price B.HARGA, not
                ' of TOTAL. Example: TOTAL 1,000,000, HARGA 500,000, QTY 2, HDISC 50,000.75, PPN
                ' 11, HONGKOS and HLAIN2 NULL. That gives 1,000,000 − 50,000 + 0 + 55,000 + 0 =
                ' 1,005,000. With HPP 900,000, LABA_RUGI is 105,000. If TOTAL is NULL, HARGA_SN is
                ' NULL and the outer IFNULL makes LABA_RUGI 0.
                sSQL = sSQL + "SELECT " + sSort1 + " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI," +
                                "MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD," +
                                "CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM," +
                                "'' AS SN," +
                                "B.TOTAL-TRUNCATE(IFNULL(B.HDISC,0),0)+TRUNCATE(IFNULL(B.HONGKOS,0),0)+" +
                                "TRUNCATE((IFNULL(A.PPN,0)/100)*B.HARGA,0)+TRUNCATE(IFNULL(B.HLAIN2,0),0) AS HARGA_SN," +
                                "IFNULL(B.HPP,0) AS HPP_SN," +
                                "IFNULL((B.TOTAL-TRUNCATE(IFNULL(B.HDISC,0),0)+TRUNCATE(IFNULL(B.HONGKOS,0),0)+" +
                                "TRUNCATE((IFNULL(A.PPN,0)/100)*B.HARGA,0)+TRUNCATE(IFNULL(B.HLAIN2,0),0))-IFNULL(B.HPP,0),0) AS LABA_RUGI," +
                                "'" + IIf(cboDetil.SelectedIndex = 0, "Y", "N") + "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR " +
                                "FROM TJUALA A" + vbCrLf
            Else
                ' In this scheme the discount is recomputed as DISC_PERSEN% of the unit price
                ' B.HARGA instead of being read from HDISC. Example: DISC_PERSEN 2.5 on HARGA
                ' 123,457 gives 3,086.425, truncated to 3,086.
                sSQL = sSQL + "SELECT " + sSort1 + " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI," +
                                "MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD," +
                                "CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM," +
                                "'' AS SN," +
                                "B.TOTAL-TRUNCATE((IFNULL(A.DISC_PERSEN,0)/100)*B.HARGA,0)+TRUNCATE(IFNULL(B.HONGKOS,0),0)+" +
                                "TRUNCATE((IFNULL(A.PPN,0)/100)*B.HARGA,0)+TRUNCATE(IFNULL(B.HLAIN2,0),0) AS HARGA_SN," +
                                "IFNULL(B.HPP,0) AS HPP_SN," +
                                "IFNULL((B.TOTAL-TRUNCATE((IFNULL(A.DISC_PERSEN,0)/100)*B.HARGA,0)+TRUNCATE(IFNULL(B.HONGKOS,0),0)+" +
                                "TRUNCATE((IFNULL(A.PPN,0)/100)*B.HARGA,0)+TRUNCATE(IFNULL(B.HLAIN2,0),0))-IFNULL(B.HPP,0),0) AS LABA_RUGI," +
                                "'" + IIf(cboDetil.SelectedIndex = 0, "Y", "N") + "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR " +
                                "FROM TJUALA A" + vbCrLf
            End If
            ' NRELASI and SALESMAN in the output are the master-table names found through these
            ' two joins. The customer code itself is kept in RELASI, while in this branch the
            ' salesman code is not written to any column.
            sSQL = sSQL + "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" + vbCrLf
            sSQL = sSQL + "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" + vbCrLf
            ' Every line of an invoice is paired with its header by NO_FAKTUR. Header values such
            ' as TGL, REF, PPN and DISC_PERSEN therefore repeat on each line row, and the header
            ' filters below keep or drop all lines of one invoice together.
            sSQL = sSQL + "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" + vbCrLf
            ' The MBARANG join exists for the Z.PN part-number filter. A line whose KLP/KODE has
            ' no master row is dropped.
            sSQL = sSQL + "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" + vbCrLf
            ' Only TRACKING='2' lines are read in every branch, so the CASE on TRACKING=1 in QTY
            ' always yields B.QTY.
            sSQL = sSQL + "WHERE B.TRACKING='2'" + vbCrLf

            ' DATE() drops the time of day, so both ends of the range are inclusive whole days.
            ' The '/' in the format becomes the current culture's date separator, and MySQL
            ' accepts any punctuation between year, month and day.
            sSQL = sSQL + "AND DATE(A.TGL) BETWEEN '" + dtTgl_d.DateTime.ToString("yyyy/MM/dd") + "' AND '" + dtTgl_s.DateTime.ToString("yyyy/MM/dd") + "' " + vbCrLf
            ' Filled "from" with empty "to" means an exact match. A filled "to" always means
            ' BETWEEN, even with an empty "from", which becomes BETWEEN '' AND the "to" value.
            If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                ' EscapeSqlValue doubles any quote or backslash in the typed code before it is
                ' placed between the quotes. Every typed value in this method gets the same
                ' treatment, while sSort1 does not.
                sSQL = sSQL + "AND A.PELANGGAN='" + EscapeSqlValue(txtPelanggan_d.Text) + "' " + vbCrLf
            ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
            Else
                ' BETWEEN is inclusive at both ends and, when the codes are text, compares them as
                ' strings. With "from" C1 and "to" C9, a code C10 also qualifies because it sorts
                ' between them.
                sSQL = sSQL + "AND A.PELANGGAN BETWEEN '" + EscapeSqlValue(txtPelanggan_d.Text) + "' AND '" + EscapeSqlValue(txtPelanggan_s.Text) + "' " + vbCrLf
            End If
            ' MSYSTEM AD13 = "1" limits the rows to the customers linked to the logged-in user in
            ' MLOGIN_CUST, whatever customers are typed. The user ADMINISTRATOR is exempt,
            ' compared case-insensitively.
            If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    ' The subquery lists every customer mapped to this user, so a user with no
                    ' MLOGIN_CUST rows gets no rows at all. A typed customer outside the mapping
                    ' also yields nothing, because both conditions must hold.
                    sSQL = sSQL + "AND A.PELANGGAN IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" + EscapeSqlValue(sUserName) + "') " + vbCrLf
                End If
            End If
            ' The salesman filter is an exact match on the header's code. Unlike customer, invoice
            ' and part number, it has no range form and no second box.
            If txtSalesman.Text <> "" Then
                sSQL = sSQL + "AND A.SALESMAN='" + EscapeSqlValue(txtSalesman.Text) + "' " + vbCrLf
            End If
            ' GD is taken from the line, not the header. When one invoice draws stock from several
            ' warehouses, only the lines from the typed warehouse are kept and the rest of that
            ' invoice is left out.
            If txtGD.Text <> "" Then
                sSQL = sSQL + "AND B.GD='" + EscapeSqlValue(txtGD.Text) + "' " + vbCrLf
            End If
            ' Only a filled "from" adds an invoice condition. A "to" value on its own is ignored,
            ' and the same holds for REF below.
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                ' A single invoice number keeps only that invoice's lines. If the date range above
                ' excludes that invoice's date, the two conditions together return nothing.
                sSQL = sSQL + "AND A.NO_FAKTUR='" + EscapeSqlValue(txtFaktur_d.Text) + "' " + vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                ' Both bounds are inclusive, so invoices numbered exactly as either box are kept
                ' along with everything that sorts between them.
                sSQL = sSQL + "AND A.NO_FAKTUR BETWEEN '" + EscapeSqlValue(txtFaktur_d.Text) + "' AND '" + EscapeSqlValue(txtFaktur_s.Text) + "' " + vbCrLf
            End If

            ' A '%' in the "from" part number switches to LIKE on that value alone, and the "to"
            ' box is ignored. Without '%', the rules match the customer filter: exact match, or
            ' BETWEEN when "to" is filled. Some of these clauses do not end in vbCrLf, so the
            ' leading and trailing spaces are what keep the next AND separate.
            If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                If txtPN_d.Text.Contains("%") Then
                    ' The text goes to LIKE as typed, so the user places the wildcards. 'AB%'
                    ' keeps PN values AB-100 and AB7 but not XAB, while '%AB%' keeps all three.
                    sSQL = sSQL + " AND Z.PN LIKE '" + EscapeSqlValue(txtPN_d.Text) + "' "
                Else
                    ' Without a '%', the "from" value must equal PN exactly, and in this arm the
                    ' "to" box is empty.
                    sSQL = sSQL + " AND Z.PN='" + EscapeSqlValue(txtPN_d.Text) + "' "
                End If
            ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then

            Else
                If txtPN_d.Text.Contains("%") Then
                    sSQL = sSQL + " AND Z.PN LIKE '" + EscapeSqlValue(txtPN_d.Text) + "' "
                Else
                    ' Here both boxes are filled and the "from" value holds no '%', so part
                    ' numbers from the first value to the second, inclusive, are kept.
                    sSQL = sSQL + " AND Z.PN BETWEEN '" + EscapeSqlValue(txtPN_d.Text) + "' AND '" + EscapeSqlValue(txtPN_s.Text) + "' " + vbCrLf
                End If
            End If

            ' An item code filters on both KLP and KODE, taking KLP from txtKlpBarang as typed.
            ' Only without an item code does the group box widen to every group sharing the
            ' group's INISIAL prefix.
            If txtKodeBarang.Text <> "" Then
                ' The group box is applied even when it is empty. An item code typed with no group
                ' gives B.KLP='' and keeps only lines whose group is empty.
                sSQL = sSQL + "AND B.KLP='" + EscapeSqlValue(txtKlpBarang.Text) + "' AND B.KODE='" + EscapeSqlValue(txtKodeBarang.Text) + "' " + vbCrLf
            Else
                ' With neither an item code nor a group typed, no item condition is added and
                ' lines of every item pass.
                If txtKlpBarang.Text <> "" Then
                    ' The group's INISIAL is looked up first. The filter then matches every
                    ' MKLPBARANG code whose INISIAL starts with it, so sibling groups are
                    ' included. An empty INISIAL matches the typed group alone.
                    Dim sTmp As String = GetFieldValue("MKLPBARANG", "KODE='" + EscapeSqlValue(txtKlpBarang.Text) + "'", "INISIAL", "").ToString
                    If sTmp = "" Then
                        sSQL = sSQL + "AND B.KLP='" + EscapeSqlValue(txtKlpBarang.Text) + "' " + vbCrLf
                    Else
                        ' Example: an INISIAL of EL becomes LIKE 'EL%', which keeps lines in any
                        ' group whose INISIAL is EL, ELK or ELX, not only lines in the group that
                        ' was typed.
                        sSQL = sSQL + "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" + EscapeSqlValue(sTmp) + "%')" + vbCrLf
                    End If
                End If
            End If
            ' In exclude mode, any REF containing the text is removed and txtRef_s is ignored.
            ' EscapeSqlValue leaves '%' and '_' alone, so those still act as LIKE wildcards here.
            If chkKecuali.Checked = True Then
                ' In exclude mode an empty txtRef adds nothing, so ticking chkKecuali on its own
                ' changes no rows.
                If txtRef.Text <> "" Then
                    ' Example: txtRef PO removes REF values PO-12 and XPOY. A row whose REF is
                    ' NULL is removed as well, because NOT LIKE on NULL is not true in SQL.
                    sSQL = sSQL + " AND A.REF NOT LIKE '%" + EscapeSqlValue(txtRef.Text) + "%' " + vbCrLf
                End If
            Else
                If txtRef.Text <> "" And txtRef_s.Text = "" Then
                    ' Outside exclude mode, a single REF value must match exactly, so partial text
                    ' such as PO does not match a REF of PO-12.
                    sSQL = sSQL + " AND A.REF='" + EscapeSqlValue(txtRef.Text) + "' " + vbCrLf
                ElseIf txtRef.Text <> "" And txtRef_s.Text <> "" Then
                    sSQL = sSQL + " AND A.REF BETWEEN '" + EscapeSqlValue(txtRef.Text) + "' AND '" + EscapeSqlValue(txtRef_s.Text) + "' " + vbCrLf
                End If
            End If

        ElseIf cboTransaksi.SelectedIndex = 2 Then
            ' Returns are written with QTY, HARGA_SN, HPP_SN and LABA_RUGI negated so that they
            ' offset sales when summed. HPPN is subtracted here, not added. Example: TOTAL
            ' 500,000, HPPN 50,000, HLAIN2 0, HPP 400,000 gives HARGA_SN −450,000, HPP_SN −400,000
            ' and LABA_RUGI −50,000. HPPN and HLAIN2 have no IFNULL: a NULL in either makes
            ' HARGA_SN NULL and LABA_RUGI 0.
            sSQL = sSQL + "SELECT " + sSort1 + " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI," +
                            "MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD," +
                            "CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY*-1 END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM," +
                            "'' AS SN," +
                            "(B.TOTAL-TRUNCATE(B.HPPN,0)+TRUNCATE(B.HLAIN2,0))*-1 AS HARGA_SN," +
                            "IFNULL(B.HPP,0)*-1 AS HPP_SN," +
                            "(IFNULL((B.TOTAL-TRUNCATE(B.HPPN,0)+TRUNCATE(B.HLAIN2,0))-IFNULL(B.HPP,0),0))*-1 AS LABA_RUGI," +
                            "'" + IIf(cboDetil.SelectedIndex = 0, "Y", "N") + "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR " +
                            "FROM TRETURJUALA A" + vbCrLf
            ' Returns read TRETURJUALA with the same customer and salesman joins as sales. A
            ' return whose customer or salesman code lacks a master row is therefore also left
            ' out.
            sSQL = sSQL + "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" + vbCrLf
            sSQL = sSQL + "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" + vbCrLf
            ' TRETURJUALB holds the return lines, which are paired with their header by NO_FAKTUR
            ' in the same way as sales lines.
            sSQL = sSQL + "INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" + vbCrLf
            sSQL = sSQL + "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" + vbCrLf
            ' The TRACKING='2' test matches the sales branch. QTY's CASE therefore always takes
            ' its ELSE arm, and every return row carries B.QTY*-1.
            sSQL = sSQL + "WHERE B.TRACKING='2'" + vbCrLf

            ' The date range is tested against the return header's own TGL, with the same
            ' inclusive whole-day rule as sales.
            sSQL = sSQL + "AND DATE(A.TGL) BETWEEN '" + dtTgl_d.DateTime.ToString("yyyy/MM/dd") + "' AND '" + dtTgl_s.DateTime.ToString("yyyy/MM/dd") + "' " + vbCrLf
            If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                sSQL = sSQL + "AND A.PELANGGAN='" + EscapeSqlValue(txtPelanggan_d.Text) + "' " + vbCrLf
            ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
            Else
                sSQL = sSQL + "AND A.PELANGGAN BETWEEN '" + EscapeSqlValue(txtPelanggan_d.Text) + "' AND '" + EscapeSqlValue(txtPelanggan_s.Text) + "' " + vbCrLf
            End If
            ' The customer-mapping restriction is rebuilt here with its own MSYSTEM lookup, so
            ' returns are limited to the same customers as sales when AD13 is "1".
            If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    sSQL = sSQL + "AND A.PELANGGAN IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" + EscapeSqlValue(sUserName) + "') " + vbCrLf
                End If
            End If
            If txtSalesman.Text <> "" Then
                ' Return rows are filtered by the salesman code stored on the return header.
                sSQL = sSQL + "AND A.SALESMAN='" + EscapeSqlValue(txtSalesman.Text) + "' " + vbCrLf
            End If
            If txtGD.Text <> "" Then
                sSQL = sSQL + "AND B.GD='" + EscapeSqlValue(txtGD.Text) + "' " + vbCrLf
            End If
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                ' Here NO_FAKTUR is the return header's number, so the txtFaktur boxes select
                ' return documents by their own numbers.
                sSQL = sSQL + "AND A.NO_FAKTUR='" + EscapeSqlValue(txtFaktur_d.Text) + "' " + vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL = sSQL + "AND A.NO_FAKTUR BETWEEN '" + EscapeSqlValue(txtFaktur_d.Text) + "' AND '" + EscapeSqlValue(txtFaktur_s.Text) + "' " + vbCrLf
            End If

            If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                If txtPN_d.Text.Contains("%") Then
                    ' The part-number rules repeat unchanged. Z is again the MBARANG row that
                    ' matches the line's KLP and KODE.
                    sSQL = sSQL + " AND Z.PN LIKE '" + EscapeSqlValue(txtPN_d.Text) + "' "
                Else
                    sSQL = sSQL + " AND Z.PN='" + EscapeSqlValue(txtPN_d.Text) + "' "
                End If
            ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then

            Else
                If txtPN_d.Text.Contains("%") Then
                    sSQL = sSQL + " AND Z.PN LIKE '" + EscapeSqlValue(txtPN_d.Text) + "' "
                Else
                    sSQL = sSQL + " AND Z.PN BETWEEN '" + EscapeSqlValue(txtPN_d.Text) + "' AND '" + EscapeSqlValue(txtPN_s.Text) + "' " + vbCrLf
                End If
            End If

            If txtKodeBarang.Text <> "" Then
                ' As in the sales branch, the item code is paired with the typed group, and an
                ' empty group box gives B.KLP=''.
                sSQL = sSQL + "AND B.KLP='" + EscapeSqlValue(txtKlpBarang.Text) + "' AND B.KODE='" + EscapeSqlValue(txtKodeBarang.Text) + "' " + vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    Dim sTmp As String = GetFieldValue("MKLPBARANG", "KODE='" + EscapeSqlValue(txtKlpBarang.Text) + "'", "INISIAL", "").ToString
                    If sTmp = "" Then
                        sSQL = sSQL + "AND B.KLP='" + EscapeSqlValue(txtKlpBarang.Text) + "' " + vbCrLf
                    Else
                        sSQL = sSQL + "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" + EscapeSqlValue(sTmp) + "%')" + vbCrLf
                    End If
                End If
            End If
            If chkKecuali.Checked = True Then
                If txtRef.Text <> "" Then
                    ' Exclude mode removes returns whose REF contains the text, using the same
                    ' substring rule as sales.
                    sSQL = sSQL + " AND A.REF NOT LIKE '%" + EscapeSqlValue(txtRef.Text) + "%' " + vbCrLf
                End If
            Else
                If txtRef.Text <> "" And txtRef_s.Text = "" Then
                    sSQL = sSQL + " AND A.REF='" + EscapeSqlValue(txtRef.Text) + "' " + vbCrLf
                ElseIf txtRef.Text <> "" And txtRef_s.Text <> "" Then
                    sSQL = sSQL + " AND A.REF BETWEEN '" + EscapeSqlValue(txtRef.Text) + "' AND '" + EscapeSqlValue(txtRef_s.Text) + "' " + vbCrLf
                End If
            End If
        Else
            ' Any index other than 1 or 2 combines all five sources. Every branch repeats the same
            ' filter block, so a filter change must be made in each branch, or the sources will
            ' disagree.
            If GetFieldValue("MSYSTEM", "", "SKEMA_DISCPPN_LAIN2", "").ToString = "0" Then
                ' The first part of the union is the same sales SELECT as index 1 and is chosen by
                ' the same SKEMA_DISCPPN_LAIN2 flag. A change to either sales formula has to be
                ' made here as well as in the index-1 branch.
                sSQL = sSQL + "SELECT " + sSort1 + " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI," +
                                "MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD," +
                                "CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM," +
                                "'' AS SN," +
                                "B.TOTAL-TRUNCATE(IFNULL(B.HDISC,0),0)+TRUNCATE(IFNULL(B.HONGKOS,0),0)+" +
                                "TRUNCATE((IFNULL(A.PPN,0)/100)*B.HARGA,0)+TRUNCATE(IFNULL(B.HLAIN2,0),0) AS HARGA_SN," +
                                "IFNULL(B.HPP,0) AS HPP_SN," +
                                "IFNULL((B.TOTAL-TRUNCATE(IFNULL(B.HDISC,0),0)+TRUNCATE(IFNULL(B.HONGKOS,0),0)+" +
                                "TRUNCATE((IFNULL(A.PPN,0)/100)*B.HARGA,0)+TRUNCATE(IFNULL(B.HLAIN2,0),0))-IFNULL(B.HPP,0),0) AS LABA_RUGI," +
                                "'" + IIf(cboDetil.SelectedIndex = 0, "Y", "N") + "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR " +
                                "FROM TJUALA A" + vbCrLf
            Else
                ' This alternative recomputes the discount from DISC_PERSEN exactly as the index-1
                ' branch does. It has to stay column-for-column identical to the other parts of
                ' the union.
                sSQL = sSQL + "SELECT " + sSort1 + " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI," +
                                "MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD," +
                                "CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM," +
                                "'' AS SN," +
                                "B.TOTAL-TRUNCATE((IFNULL(A.DISC_PERSEN,0)/100)*B.HARGA,0)+TRUNCATE(IFNULL(B.HONGKOS,0),0)+" +
                                "TRUNCATE((IFNULL(A.PPN,0)/100)*B.HARGA,0)+TRUNCATE(IFNULL(B.HLAIN2,0),0) AS HARGA_SN," +
                                "IFNULL(B.HPP,0) AS HPP_SN," +
                                "IFNULL((B.TOTAL-TRUNCATE((IFNULL(A.DISC_PERSEN,0)/100)*B.HARGA,0)+TRUNCATE(IFNULL(B.HONGKOS,0),0)+" +
                                "TRUNCATE((IFNULL(A.PPN,0)/100)*B.HARGA,0)+TRUNCATE(IFNULL(B.HLAIN2,0),0))-IFNULL(B.HPP,0),0) AS LABA_RUGI," +
                                "'" + IIf(cboDetil.SelectedIndex = 0, "Y", "N") + "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR " +
                                "FROM TJUALA A" + vbCrLf
            End If
            sSQL = sSQL + "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" + vbCrLf
            sSQL = sSQL + "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" + vbCrLf
            sSQL = sSQL + "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" + vbCrLf
            sSQL = sSQL + "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" + vbCrLf
            ' This WHERE opens the sales part. Each later UNION ALL part starts its own WHERE, so
            ' a filter added only here narrows sales and no other source.
            sSQL = sSQL + "WHERE B.TRACKING='2'" + vbCrLf

            ' Every part of the union repeats this date test on its own header's TGL, so all five
            ' sources share one period.
            sSQL = sSQL + "AND DATE(A.TGL) BETWEEN '" + dtTgl_d.DateTime.ToString("yyyy/MM/dd") + "' AND '" + dtTgl_s.DateTime.ToString("yyyy/MM/dd") + "' " + vbCrLf
            If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                sSQL = sSQL + "AND A.PELANGGAN='" + EscapeSqlValue(txtPelanggan_d.Text) + "' " + vbCrLf
            ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
            Else
                sSQL = sSQL + "AND A.PELANGGAN BETWEEN '" + EscapeSqlValue(txtPelanggan_d.Text) + "' AND '" + EscapeSqlValue(txtPelanggan_s.Text) + "' " + vbCrLf
            End If
            ' Each of the five parts repeats this MSYSTEM AD13 lookup, so building the combined
            ' statement reads the flag five times.
            If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    sSQL = sSQL + "AND A.PELANGGAN IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" + EscapeSqlValue(sUserName) + "') " + vbCrLf
                End If
            End If
            If txtSalesman.Text <> "" Then
                ' The salesman code is compared on each source's own header column, here
                ' TJUALA.SALESMAN.
                sSQL = sSQL + "AND A.SALESMAN='" + EscapeSqlValue(txtSalesman.Text) + "' " + vbCrLf
            End If
            If txtGD.Text <> "" Then
                sSQL = sSQL + "AND B.GD='" + EscapeSqlValue(txtGD.Text) + "' " + vbCrLf
            End If
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                ' In the combined report the same invoice boxes are applied to sales, trade-in,
                ' return and return-replacement numbers, and to POS receipt numbers.
                sSQL = sSQL + "AND A.NO_FAKTUR='" + EscapeSqlValue(txtFaktur_d.Text) + "' " + vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL = sSQL + "AND A.NO_FAKTUR BETWEEN '" + EscapeSqlValue(txtFaktur_d.Text) + "' AND '" + EscapeSqlValue(txtFaktur_s.Text) + "' " + vbCrLf
            End If

            If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                If txtPN_d.Text.Contains("%") Then
                    sSQL = sSQL + " AND Z.PN LIKE '" + EscapeSqlValue(txtPN_d.Text) + "' "
                Else
                    sSQL = sSQL + " AND Z.PN='" + EscapeSqlValue(txtPN_d.Text) + "' "
                End If
            ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then

            Else
                If txtPN_d.Text.Contains("%") Then
                    sSQL = sSQL + " AND Z.PN LIKE '" + EscapeSqlValue(txtPN_d.Text) + "' "
                Else
                    sSQL = sSQL + " AND Z.PN BETWEEN '" + EscapeSqlValue(txtPN_d.Text) + "' AND '" + EscapeSqlValue(txtPN_s.Text) + "' " + vbCrLf
                End If
            End If

            If txtKodeBarang.Text <> "" Then
                sSQL = sSQL + "AND B.KLP='" + EscapeSqlValue(txtKlpBarang.Text) + "' AND B.KODE='" + EscapeSqlValue(txtKodeBarang.Text) + "' " + vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    ' Like AD13, the INISIAL lookup for the typed group is repeated in each part
                    ' with the same key.
                    Dim sTmp As String = GetFieldValue("MKLPBARANG", "KODE='" + EscapeSqlValue(txtKlpBarang.Text) + "'", "INISIAL", "").ToString
                    If sTmp = "" Then
                        sSQL = sSQL + "AND B.KLP='" + EscapeSqlValue(txtKlpBarang.Text) + "' " + vbCrLf
                    Else
                        sSQL = sSQL + "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" + EscapeSqlValue(sTmp) + "%')" + vbCrLf
                    End If
                End If
            End If
            If chkKecuali.Checked = True Then
                If txtRef.Text <> "" Then
                    sSQL = sSQL + " AND A.REF NOT LIKE '%" + EscapeSqlValue(txtRef.Text) + "%' " + vbCrLf
                End If
            Else
                If txtRef.Text <> "" And txtRef_s.Text = "" Then
                    sSQL = sSQL + " AND A.REF='" + EscapeSqlValue(txtRef.Text) + "' " + vbCrLf
                ElseIf txtRef.Text <> "" And txtRef_s.Text <> "" Then
                    sSQL = sSQL + " AND A.REF BETWEEN '" + EscapeSqlValue(txtRef.Text) + "' AND '" + EscapeSqlValue(txtRef_s.Text) + "' " + vbCrLf
                End If
            End If

            ' The trade-in branch prices a line as (HARGA − DISC1 − DISC2 − DISC3) × QTY, and each
            ' NULL discount counts as 0. HPP is compared as a line total, not per unit. The same
            ' worked numbers as the return-replacement branch apply.
            sSQL = sSQL + "UNION ALL" + vbCrLf
            ''''''''''''''''' TUKAR TAMBAH '''''''''
            sSQL = sSQL + "SELECT " + sSort1 + " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI," +
                                "MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD," +
                                "CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM," +
                                "'' AS SN," +
                                "IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY AS HARGA_SN," +
                                "IFNULL(B.HPP,0) AS HPP_SN," +
                                "IFNULL((IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY)-IFNULL(B.HPP,0),0) AS LABA_RUGI," +
                                "'" + IIf(cboDetil.SelectedIndex = 0, "Y", "N") + "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR " +
                                "FROM TTUKARTAMBAHA A" + vbCrLf
            ' The trade-in part uses TTUKARTAMBAHA headers and TTUKARTAMBAHB lines with the same
            ' four joins as sales. A missing master row for customer, salesman or item drops the
            ' line here as well.
            sSQL = sSQL + "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" + vbCrLf
            sSQL = sSQL + "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" + vbCrLf
            ' Trade-in lines are paired with their header by NO_FAKTUR, the same key that the
            ' sales and return tables use.
            sSQL = sSQL + "INNER JOIN TTUKARTAMBAHB B ON A.NO_FAKTUR=B.NO_FAKTUR" + vbCrLf
            sSQL = sSQL + "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" + vbCrLf
            ' Only trade-in lines with TIPE_BARANG='K' are counted. Other line types in
            ' TTUKARTAMBAHB never reach the report.
            sSQL = sSQL + "WHERE B.TIPE_BARANG='K' AND B.TRACKING='2'" + vbCrLf

            ' The date, customer and mapping filters below repeat the sales part's rules against
            ' the trade-in header.
            sSQL = sSQL + "AND DATE(A.TGL) BETWEEN '" + dtTgl_d.DateTime.ToString("yyyy/MM/dd") + "' AND '" + dtTgl_s.DateTime.ToString("yyyy/MM/dd") + "' " + vbCrLf
            If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                sSQL = sSQL + "AND A.PELANGGAN='" + EscapeSqlValue(txtPelanggan_d.Text) + "' " + vbCrLf
            ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
            Else
                sSQL = sSQL + "AND A.PELANGGAN BETWEEN '" + EscapeSqlValue(txtPelanggan_d.Text) + "' AND '" + EscapeSqlValue(txtPelanggan_s.Text) + "' " + vbCrLf
            End If
            If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    sSQL = sSQL + "AND A.PELANGGAN IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" + EscapeSqlValue(sUserName) + "') " + vbCrLf
                End If
            End If
            If txtSalesman.Text <> "" Then
                sSQL = sSQL + "AND A.SALESMAN='" + EscapeSqlValue(txtSalesman.Text) + "' " + vbCrLf
            End If
            If txtGD.Text <> "" Then
                ' The warehouse filter again reads the line's GD, so a trade-in document can be
                ' split across warehouses.
                sSQL = sSQL + "AND B.GD='" + EscapeSqlValue(txtGD.Text) + "' " + vbCrLf
            End If
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL + "AND A.NO_FAKTUR='" + EscapeSqlValue(txtFaktur_d.Text) + "' " + vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL = sSQL + "AND A.NO_FAKTUR BETWEEN '" + EscapeSqlValue(txtFaktur_d.Text) + "' AND '" + EscapeSqlValue(txtFaktur_s.Text) + "' " + vbCrLf
            End If

            If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                If txtPN_d.Text.Contains("%") Then
                    ' A '%' in the part number turns the condition into LIKE here too, so this
                    ' part keeps the same items as the others.
                    sSQL = sSQL + " AND Z.PN LIKE '" + EscapeSqlValue(txtPN_d.Text) + "' "
                Else
                    sSQL = sSQL + " AND Z.PN='" + EscapeSqlValue(txtPN_d.Text) + "' "
                End If
            ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then

            Else
                If txtPN_d.Text.Contains("%") Then
                    sSQL = sSQL + " AND Z.PN LIKE '" + EscapeSqlValue(txtPN_d.Text) + "' "
                Else
                    sSQL = sSQL + " AND Z.PN BETWEEN '" + EscapeSqlValue(txtPN_d.Text) + "' AND '" + EscapeSqlValue(txtPN_s.Text) + "' " + vbCrLf
                End If
            End If

            If txtKodeBarang.Text <> "" Then
                ' The item and group rules match the other parts, so one typed item narrows all
                ' five sources alike.
                sSQL = sSQL + "AND B.KLP='" + EscapeSqlValue(txtKlpBarang.Text) + "' AND B.KODE='" + EscapeSqlValue(txtKodeBarang.Text) + "' " + vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    Dim sTmp As String = GetFieldValue("MKLPBARANG", "KODE='" + EscapeSqlValue(txtKlpBarang.Text) + "'", "INISIAL", "").ToString
                    If sTmp = "" Then
                        sSQL = sSQL + "AND B.KLP='" + EscapeSqlValue(txtKlpBarang.Text) + "' " + vbCrLf
                    Else
                        sSQL = sSQL + "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" + EscapeSqlValue(sTmp) + "%')" + vbCrLf
                    End If
                End If
            End If
            If chkKecuali.Checked = True Then
                If txtRef.Text <> "" Then
                    ' Exclude mode removes trade-ins whose REF contains the text, using the same
                    ' rule as the other parts.
                    sSQL = sSQL + " AND A.REF NOT LIKE '%" + EscapeSqlValue(txtRef.Text) + "%' " + vbCrLf
                End If
            Else
                If txtRef.Text <> "" And txtRef_s.Text = "" Then
                    sSQL = sSQL + " AND A.REF='" + EscapeSqlValue(txtRef.Text) + "' " + vbCrLf
                ElseIf txtRef.Text <> "" And txtRef_s.Text <> "" Then
                    sSQL = sSQL + " AND A.REF BETWEEN '" + EscapeSqlValue(txtRef.Text) + "' AND '" + EscapeSqlValue(txtRef_s.Text) + "' " + vbCrLf
                End If
            End If

            ' This part reads returns again with the same negated formulas as the index-2 branch.
            ' Inside the combined report, return rows therefore reduce the summed sales values
            ' instead of adding to them.
            sSQL = sSQL + "UNION ALL" + vbCrLf
            '''''''''''' RETUR '''''''''''''''''''''''''
            sSQL = sSQL + "SELECT " + sSort1 + " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI," +
                            "MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD," +
                            "CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY*-1 END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM," +
                            "'' AS SN," +
                            "(B.TOTAL-TRUNCATE(B.HPPN,0)+TRUNCATE(B.HLAIN2,0))*-1 AS HARGA_SN," +
                            "IFNULL(B.HPP,0)*-1 AS HPP_SN," +
                            "(IFNULL((B.TOTAL-TRUNCATE(B.HPPN,0)+TRUNCATE(B.HLAIN2,0))-IFNULL(B.HPP,0),0))*-1 AS LABA_RUGI," +
                            "'" + IIf(cboDetil.SelectedIndex = 0, "Y", "N") + "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR " +
                            "FROM TRETURJUALA A" + vbCrLf
            sSQL = sSQL + "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" + vbCrLf
            sSQL = sSQL + "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" + vbCrLf
            ' Return lines join their header by NO_FAKTUR here, exactly as in the index-2 branch.
            sSQL = sSQL + "INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" + vbCrLf
            sSQL = sSQL + "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" + vbCrLf
            ' As in the standalone return branch, QTY is always B.QTY*-1 because only TRACKING='2'
            ' lines pass.
            sSQL = sSQL + "WHERE B.TRACKING='2'" + vbCrLf

            ' Returns in the combined report are dated by their own header TGL, like every other
            ' part.
            sSQL = sSQL + "AND DATE(A.TGL) BETWEEN '" + dtTgl_d.DateTime.ToString("yyyy/MM/dd") + "' AND '" + dtTgl_s.DateTime.ToString("yyyy/MM/dd") + "' " + vbCrLf
            If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                sSQL = sSQL + "AND A.PELANGGAN='" + EscapeSqlValue(txtPelanggan_d.Text) + "' " + vbCrLf
            ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
            Else
                sSQL = sSQL + "AND A.PELANGGAN BETWEEN '" + EscapeSqlValue(txtPelanggan_d.Text) + "' AND '" + EscapeSqlValue(txtPelanggan_s.Text) + "' " + vbCrLf
            End If
            If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    sSQL = sSQL + "AND A.PELANGGAN IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" + EscapeSqlValue(sUserName) + "') " + vbCrLf
                End If
            End If
            If txtSalesman.Text <> "" Then
                sSQL = sSQL + "AND A.SALESMAN='" + EscapeSqlValue(txtSalesman.Text) + "' " + vbCrLf
            End If
            If txtGD.Text <> "" Then
                sSQL = sSQL + "AND B.GD='" + EscapeSqlValue(txtGD.Text) + "' " + vbCrLf
            End If
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL + "AND A.NO_FAKTUR='" + EscapeSqlValue(txtFaktur_d.Text) + "' " + vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL = sSQL + "AND A.NO_FAKTUR BETWEEN '" + EscapeSqlValue(txtFaktur_d.Text) + "' AND '" + EscapeSqlValue(txtFaktur_s.Text) + "' " + vbCrLf
            End If

            If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                If txtPN_d.Text.Contains("%") Then
                    sSQL = sSQL + " AND Z.PN LIKE '" + EscapeSqlValue(txtPN_d.Text) + "' "
                Else
                    sSQL = sSQL + " AND Z.PN='" + EscapeSqlValue(txtPN_d.Text) + "' "
                End If
            ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then

            Else
                If txtPN_d.Text.Contains("%") Then
                    sSQL = sSQL + " AND Z.PN LIKE '" + EscapeSqlValue(txtPN_d.Text) + "' "
                Else
                    sSQL = sSQL + " AND Z.PN BETWEEN '" + EscapeSqlValue(txtPN_d.Text) + "' AND '" + EscapeSqlValue(txtPN_s.Text) + "' " + vbCrLf
                End If
            End If

            If txtKodeBarang.Text <> "" Then
                ' The item filter repeats the sales rule, including the pairing with the typed
                ' group.
                sSQL = sSQL + "AND B.KLP='" + EscapeSqlValue(txtKlpBarang.Text) + "' AND B.KODE='" + EscapeSqlValue(txtKodeBarang.Text) + "' " + vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    Dim sTmp As String = GetFieldValue("MKLPBARANG", "KODE='" + EscapeSqlValue(txtKlpBarang.Text) + "'", "INISIAL", "").ToString
                    If sTmp = "" Then
                        sSQL = sSQL + "AND B.KLP='" + EscapeSqlValue(txtKlpBarang.Text) + "' " + vbCrLf
                    Else
                        sSQL = sSQL + "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" + EscapeSqlValue(sTmp) + "%')" + vbCrLf
                    End If
                End If
            End If
            If chkKecuali.Checked = True Then
                If txtRef.Text <> "" Then
                    sSQL = sSQL + " AND A.REF NOT LIKE '%" + EscapeSqlValue(txtRef.Text) + "%' " + vbCrLf
                End If
            Else
                If txtRef.Text <> "" And txtRef_s.Text = "" Then
                    sSQL = sSQL + " AND A.REF='" + EscapeSqlValue(txtRef.Text) + "' " + vbCrLf
                ElseIf txtRef.Text <> "" And txtRef_s.Text <> "" Then
                    sSQL = sSQL + " AND A.REF BETWEEN '" + EscapeSqlValue(txtRef.Text) + "' AND '" + EscapeSqlValue(txtRef_s.Text) + "' " + vbCrLf
                End If
            End If

            ' Return replacements take cost from HPP_T2, not HPP. The sale value is the net unit
            ' price times QTY. Example: HARGA 300,000, DISC1 10,000, DISC2 5,000, DISC3 NULL, QTY
            ' 2 gives 570,000. With HPP_T2 500,000, LABA_RUGI is 70,000.
            sSQL = sSQL + "UNION ALL" + vbCrLf
            ''''''''''''' GANTI RETUR ''''''''''''''''''''''''''
            sSQL = sSQL + "SELECT " + sSort1 + " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI," +
                            "MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD," +
                            "CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM," +
                            "'' AS SN," +
                            "IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY AS HARGA_SN," +
                            "IFNULL(B.HPP_T2,0) AS HPP_SN," +
                            "(IFNULL((B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0))),0)*B.QTY)-IFNULL(B.HPP_T2,0) AS LABA_RUGI," +
                            "'" + IIf(cboDetil.SelectedIndex = 0, "Y", "N") + "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR " +
                            "FROM TGANTIRETURA A" + vbCrLf
            ' Return replacements come from TGANTIRETURA headers and TGANTIRETURB lines, joined to
            ' customer, salesman and item masters like the other parts.
            sSQL = sSQL + "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" + vbCrLf
            sSQL = sSQL + "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" + vbCrLf
            ' Replacement lines are paired with their header by NO_FAKTUR.
            sSQL = sSQL + "INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR" + vbCrLf
            sSQL = sSQL + "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" + vbCrLf
            ' Replacement lines have no TIPE_BARANG condition. Every TRACKING='2' line of a
            ' replacement document is counted.
            sSQL = sSQL + "WHERE B.TRACKING='2'" + vbCrLf

            ' The replacement header's TGL decides whether the document falls in the period.
            sSQL = sSQL + "AND DATE(A.TGL) BETWEEN '" + dtTgl_d.DateTime.ToString("yyyy/MM/dd") + "' AND '" + dtTgl_s.DateTime.ToString("yyyy/MM/dd") + "' " + vbCrLf
            If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                sSQL = sSQL + "AND A.PELANGGAN='" + EscapeSqlValue(txtPelanggan_d.Text) + "' " + vbCrLf
            ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
            Else
                sSQL = sSQL + "AND A.PELANGGAN BETWEEN '" + EscapeSqlValue(txtPelanggan_d.Text) + "' AND '" + EscapeSqlValue(txtPelanggan_s.Text) + "' " + vbCrLf
            End If
            If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    sSQL = sSQL + "AND A.PELANGGAN IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" + EscapeSqlValue(sUserName) + "') " + vbCrLf
                End If
            End If
            If txtSalesman.Text <> "" Then
                sSQL = sSQL + "AND A.SALESMAN='" + EscapeSqlValue(txtSalesman.Text) + "' " + vbCrLf
            End If
            If txtGD.Text <> "" Then
                sSQL = sSQL + "AND B.GD='" + EscapeSqlValue(txtGD.Text) + "' " + vbCrLf
            End If
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL + "AND A.NO_FAKTUR='" + EscapeSqlValue(txtFaktur_d.Text) + "' " + vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL = sSQL + "AND A.NO_FAKTUR BETWEEN '" + EscapeSqlValue(txtFaktur_d.Text) + "' AND '" + EscapeSqlValue(txtFaktur_s.Text) + "' " + vbCrLf
            End If

            If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                If txtPN_d.Text.Contains("%") Then
                    sSQL = sSQL + " AND Z.PN LIKE '" + EscapeSqlValue(txtPN_d.Text) + "' "
                Else
                    sSQL = sSQL + " AND Z.PN='" + EscapeSqlValue(txtPN_d.Text) + "' "
                End If
            ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then

            Else
                If txtPN_d.Text.Contains("%") Then
                    sSQL = sSQL + " AND Z.PN LIKE '" + EscapeSqlValue(txtPN_d.Text) + "' "
                Else
                    sSQL = sSQL + " AND Z.PN BETWEEN '" + EscapeSqlValue(txtPN_d.Text) + "' AND '" + EscapeSqlValue(txtPN_s.Text) + "' " + vbCrLf
                End If
            End If

            If txtKodeBarang.Text <> "" Then
                ' The item and group conditions match those of the other parts, so the replacement
                ' part is narrowed in the same way.
                sSQL = sSQL + "AND B.KLP='" + EscapeSqlValue(txtKlpBarang.Text) + "' AND B.KODE='" + EscapeSqlValue(txtKodeBarang.Text) + "' " + vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    Dim sTmp As String = GetFieldValue("MKLPBARANG", "KODE='" + EscapeSqlValue(txtKlpBarang.Text) + "'", "INISIAL", "").ToString
                    If sTmp = "" Then
                        sSQL = sSQL + "AND B.KLP='" + EscapeSqlValue(txtKlpBarang.Text) + "' " + vbCrLf
                    Else
                        sSQL = sSQL + "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" + EscapeSqlValue(sTmp) + "%')" + vbCrLf
                    End If
                End If
            End If
            If chkKecuali.Checked = True Then
                If txtRef.Text <> "" Then
                    sSQL = sSQL + " AND A.REF NOT LIKE '%" + EscapeSqlValue(txtRef.Text) + "%' " + vbCrLf
                End If
            Else
                If txtRef.Text <> "" And txtRef_s.Text = "" Then
                    ' The REF rules repeat for replacements, so an exact REF or a REF range
                    ' applies here as in sales.
                    sSQL = sSQL + " AND A.REF='" + EscapeSqlValue(txtRef.Text) + "' " + vbCrLf
                ElseIf txtRef.Text <> "" And txtRef_s.Text <> "" Then
                    sSQL = sSQL + " AND A.REF BETWEEN '" + EscapeSqlValue(txtRef.Text) + "' AND '" + EscapeSqlValue(txtRef_s.Text) + "' " + vbCrLf
                End If
            End If

            ' POS receipts price a line as HARGA × QTY with no discount term. Example: HARGA
            ' 25,000, QTY 3, HPP 60,000 gives HARGA_SN 75,000 and LABA_RUGI 15,000. QTY is written
            ' as stored, without the CASE or the negation used in other parts.
            sSQL = sSQL + "UNION ALL" + vbCrLf
            ' The derived table adds NO_FAKTUR and REF aliases to TPOS2A, so a sSort1 that refers
            ' to A.NO_FAKTUR or A.REF still resolves here. Where sSort1 evaluates to NULL for a
            ' receipt, IFNULL files the row under 'POS'.
            sSQL = sSQL + "SELECT IFNULL(" + sSort1 + ",'POS') AS SORT1,A.INV AS BUKTI,'' AS REF,A.TGL,CASE WHEN IFNULL(A.PELANGGAN,'')='' THEN 'UMUM' ELSE A.PELANGGAN END AS RELASI," +
                            "CASE WHEN IFNULL(A.PELANGGAN,'')='' THEN 'UMUM' ELSE MPELANGGAN.NAMA END AS NRELASI,A.SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD," +
                            "B.QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL AS TOTAL_GRID,B.RECNUM," +
                            "'' AS SN," +
                            "IFNULL(B.HARGA,0)*B.QTY AS HARGA_SN," +
                            "IFNULL(B.HPP,0) AS HPP_SN," +
                            "(IFNULL(B.HARGA,0)*B.QTY)-IFNULL(B.HPP,0) AS LABA_RUGI," +
                            "'" + IIf(cboDetil.SelectedIndex = 0, "Y", "N") + "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR " +
                            "FROM(SELECT *,INV AS NO_FAKTUR,'' AS REF FROM TPOS2A) A" + vbCrLf
            ' LEFT JOIN keeps walk-in receipts that have no customer master row. Every other
            ' branch uses INNER JOINs on customer and salesman, so lines whose codes are missing
            ' from MPELANGGAN or MSALESMAN drop out of the report.
            sSQL = sSQL + "LEFT JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" + vbCrLf
            ' POS lines are paired with their receipt by INV, the receipt number, rather than by
            ' NO_FAKTUR.
            sSQL = sSQL + "INNER JOIN TPOS2B B ON A.INV=B.INV" + vbCrLf
            ' As in every other part, a POS line needs an MBARANG row, because the part-number
            ' filter reads Z.PN.
            sSQL = sSQL + "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" + vbCrLf
            ' There is no REF filter in this branch, so txtRef never narrows the POS rows.
            sSQL = sSQL + "WHERE B.TRACKING='2' AND DATE(A.TGL) BETWEEN '" + dtTgl_d.DateTime.ToString("yyyy/MM/dd") + "' AND '" + dtTgl_s.DateTime.ToString("yyyy/MM/dd") + "' " + vbCrLf
            ' Any customer condition, including the AD13 restriction, compares A.PELANGGAN
            ' directly. Walk-in receipts with a NULL or empty customer are therefore excluded
            ' whenever such a condition is added.
            If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                ' An exact customer keeps only receipts with that PELANGGAN; receipts shown as
                ' UMUM never match a typed customer.
                sSQL = sSQL + "AND A.PELANGGAN='" + EscapeSqlValue(txtPelanggan_d.Text) + "' " + vbCrLf
            ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
            Else
                sSQL = sSQL + "AND A.PELANGGAN BETWEEN '" + EscapeSqlValue(txtPelanggan_d.Text) + "' AND '" + EscapeSqlValue(txtPelanggan_s.Text) + "' " + vbCrLf
            End If
            If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    sSQL = sSQL + "AND A.PELANGGAN IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" + EscapeSqlValue(sUserName) + "') " + vbCrLf
                End If
            End If
            If txtSalesman.Text <> "" Then
                ' There is no MSALESMAN join here. The SALESMAN column holds the receipt's raw
                ' code, while the other parts hold a name, and this filter compares that code
                ' directly.
                sSQL = sSQL + "AND A.SALESMAN='" + EscapeSqlValue(txtSalesman.Text) + "' " + vbCrLf
            End If
            If txtGD.Text <> "" Then
                sSQL = sSQL + "AND B.GD='" + EscapeSqlValue(txtGD.Text) + "' " + vbCrLf
            End If
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                ' The invoice boxes are matched against INV, so one typed range is applied to both
                ' invoice numbers and receipt numbers.
                sSQL = sSQL + "AND A.INV='" + EscapeSqlValue(txtFaktur_d.Text) + "' " + vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL = sSQL + "AND A.INV BETWEEN '" + EscapeSqlValue(txtFaktur_d.Text) + "' AND '" + EscapeSqlValue(txtFaktur_s.Text) + "' " + vbCrLf
            End If

            If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                If txtPN_d.Text.Contains("%") Then
                    sSQL = sSQL + " AND Z.PN LIKE '" + EscapeSqlValue(txtPN_d.Text) + "' "
                Else
                    ' The part-number rules are the same as in the other parts, with Z as the
                    ' MBARANG row of the receipt line.
                    sSQL = sSQL + " AND Z.PN='" + EscapeSqlValue(txtPN_d.Text) + "' "
                End If
            ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then

            Else
                If txtPN_d.Text.Contains("%") Then
                    sSQL = sSQL + " AND Z.PN LIKE '" + EscapeSqlValue(txtPN_d.Text) + "' "
                Else
                    sSQL = sSQL + " AND Z.PN BETWEEN '" + EscapeSqlValue(txtPN_d.Text) + "' AND '" + EscapeSqlValue(txtPN_s.Text) + "' " + vbCrLf
                End If
            End If

            If txtKodeBarang.Text <> "" Then
                ' The item rule repeats here, so a typed item narrows POS lines the same way as
                ' invoice lines.
                sSQL = sSQL + "AND B.KLP='" + EscapeSqlValue(txtKlpBarang.Text) + "' AND B.KODE='" + EscapeSqlValue(txtKodeBarang.Text) + "' " + vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    Dim sTmp As String = GetFieldValue("MKLPBARANG", "KODE='" + EscapeSqlValue(txtKlpBarang.Text) + "'", "INISIAL", "").ToString
                    If sTmp = "" Then
                        sSQL = sSQL + "AND B.KLP='" + EscapeSqlValue(txtKlpBarang.Text) + "' " + vbCrLf
                    Else
                        ' The group prefix rule is the last condition in the POS part, since this
                        ' part has no REF block.
                        sSQL = sSQL + "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" + EscapeSqlValue(sTmp) + "%')" + vbCrLf
                    End If
                End If
            End If

        End If

        ' The whole INSERT with all its UNION ALL branches runs as a single statement.
        ExecuteSQL(sSQL)
    End Sub

    ''' <summary>
    ''' Prepares text for use inside a single-quoted MySQL literal. Nothing becomes "". Backslashes
    ''' are doubled because MySQL treats them as escapes in string literals by default, and single
    ''' quotes are doubled.
    ''' </summary>
    Private Function EscapeSqlValue(ByVal sValue As String) As String
        ' Example: a\b'c becomes a\\b''c. A null input yields an empty string, so a caller can
        ' pass unset text without checking it first.
        If sValue Is Nothing Then Return ""
        ' The two replacements are independent, since neither one inserts the character the other
        ' replaces. Their order does not change the result.
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

End Class
