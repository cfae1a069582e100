' Fills the work table LTRLABARUGI with one profit row per serial-numbered unit, for the report's
' chosen date range and filters. Hitung_Tracking1 first empties the table. It then builds a single
' INSERT ... SELECT in the shared sSQL field and runs it as one statement. The transaction combo
' picks the sources: sales only, sales returns only, or a UNION ALL of sales, add-on exchanges,
' sales returns, return replacements and serial swaps. A POS part is appended in every case. Each
' SELECT in the union carries its own WHERE, so the same filter block is repeated for every
' source. The TRACKING='1' rows written here are the rows ProsesHitungUlangRefund later adjusts.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors
Imports System.Data.Odbc
Imports System.Windows.Forms
Imports DevExpress.XtraCharts

Partial Public Class frmLapLabaRugi
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' sSort1 is pasted into each SELECT as a raw SQL expression and stored as SORT1, so it must
    ''' name columns that exist on alias A or B of the sales-style tables. The POS part rewrites it
    ''' first so that it fits TPOS2A.
    ''' </summary>
    Private Sub Hitung_Tracking1(ByVal sSort1 As String)
        Try
            ' The table is emptied before the insert, so each run starts with only the current
            ' report's rows. If building or running the insert throws, the catch shows the message
            ' and the table stays empty.
            ExecuteSQL("DELETE FROM LTRLABARUGI")
            ' INSERT ... SELECT matches columns by position, not by alias. Every SELECT below must
            ' therefore return these 24 values in this order. The last value each SELECT returns
            ' is INPOS, and it lands in RETUR_KET.
            sSQL = "INSERT INTO LTRLABARUGI(SORT1,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,RETUR_KET)" & vbCrLf
            ' Index 1 reports sales only and index 2 sales returns only. Any other index takes the
            ' final Else, which combines all transaction kinds.
            If cboTransaksi.SelectedIndex = 1 Then
                ' For a tracked item each serial row counts as quantity 1, while untracked lines
                ' keep B.QTY. When cboGD_LR is at index 1, cost comes from HPP_SN2 instead of
                ' HPP_SN. Both the cost column and the profit expression switch together. IFNULL
                ' turns a missing price or cost into 0, so profit is still computed. DETIL is 'Y'
                ' only when cboDetil is at index 0.
                sSQL = sSQL & "SELECT " & sSort1 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,C.RECNUM,C.SN,IFNULL(C.HARGA_SN,0) AS HARGA_SN,IFNULL(C.HPP_SN" & IIf(cboGD_LR.SelectedIndex = "1", "2", "") & ",0) AS HPP_SN,(IFNULL(C.HARGA_SN,0)-IFNULL(C.HPP_SN" & IIf(cboGD_LR.SelectedIndex = "1", "2", "") & ",0)) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'1' AS TRACKING,C.INPOS FROM TJUALA A" & vbCrLf
                ' These are inner joins, so an invoice whose customer or salesman code has no
                ' master row is left out of the report.
                sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                ' MBARANG is joined as Z only so that the PN filters below can test the item's
                ' part number.
                sSQL = sSQL & "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
                ' Joining the serial table C gives one row per serial number on each invoice line.
                ' A line with no serial rows produces no output.
                sSQL = sSQL & "INNER JOIN TJUALC C ON B.RECNUM=C.RECNUM_BARANG" & vbCrLf
                ' BETWEEN includes both ends, and DATE() drops the time part, so invoices on the
                ' last selected day are included.
                sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                ' The customer filter has three cases. "From" only gives an exact match, and both
                ' empty gives no filter. Any other case uses a range, so "to" = C050 with an empty
                ' "from" becomes BETWEEN '' AND 'C050'.
                If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                    sSQL = sSQL & "AND A.PELANGGAN='" & SqlStr(txtPelanggan_d.Text) & "' " & vbCrLf
                ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
                Else
                    sSQL = sSQL & "AND A.PELANGGAN BETWEEN '" & SqlStr(txtPelanggan_d.Text) & "' AND '" & SqlStr(txtPelanggan_s.Text) & "' " & vbCrLf
                End If
                ' When the system setting AD13 is "1", any user other than ADMINISTRATOR (compared
                ' in upper case) sees only the customers linked to their login in MLOGIN_CUST.
                If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then sSQL = sSQL & "AND A.PELANGGAN IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & sUserName & "') " & vbCrLf
                End If
                ' Salesman and warehouse filters are exact matches and apply only when their field
                ' is filled.
                If txtSalesman.Text <> "" Then sSQL = sSQL & "AND A.SALESMAN='" & SqlStr(txtSalesman.Text) & "' " & vbCrLf
                If txtGD.Text <> "" Then sSQL = sSQL & "AND B.GD='" & SqlStr(txtGD.Text) & "' " & vbCrLf
                ' Unlike the customer filter, the invoice filter has no else case. A "to" value
                ' without a "from" value adds no condition at all.
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR='" & SqlStr(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & SqlStr(txtFaktur_d.Text) & "' AND '" & SqlStr(txtFaktur_s.Text) & "' " & vbCrLf
                End If
                ' A % in the "from" PN switches to LIKE and the "to" PN is ignored. Without %,
                ' "from" alone is an exact match and both fields give a range.
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & SqlStr(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN='" & SqlStr(txtPN_d.Text) & "' "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                Else
                    If txtPN_d.Text.Contains("%") Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & SqlStr(txtPN_d.Text) & "' "
                    Else
                        ' Here "from" is empty or has no %, so for example from = "" and to =
                        ' "A20" yields Z.PN BETWEEN '' AND 'A20'.
                        sSQL = sSQL & " AND Z.PN BETWEEN '" & SqlStr(txtPN_d.Text) & "' AND '" & SqlStr(txtPN_s.Text) & "' " & vbCrLf
                    End If
                End If
                ' An item code is always filtered together with its group, because items are keyed
                ' by KLP plus KODE. A group on its own is handled in the ElseIf.
                If txtKodeBarang.Text <> "" Then
                    sSQL = sSQL & "AND B.KLP='" & SqlStr(txtKlpBarang.Text) & "' AND B.KODE='" & SqlStr(txtKodeBarang.Text) & "' " & vbCrLf
                ElseIf txtKlpBarang.Text <> "" Then
                    ' The group's INISIAL decides whether a single group or a family of groups is
                    ' matched.
                    Dim sINISIAL As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    ' With no INISIAL only that exact group matches. With INISIAL "AB", every
                    ' group whose INISIAL starts with "AB" matches, including "ABC".
                    sSQL = sSQL & IIf(sINISIAL = "", "AND B.KLP='" & SqlStr(txtKlpBarang.Text) & "' ", "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & sINISIAL & "%')") & vbCrLf
                End If
                ' In exclusion mode any invoice whose REF contains the typed text is dropped, and
                ' the "to" field is not used. chkKecuali_CheckedChanged clears and disables that
                ' field in this mode.
                If chkKecuali.Checked = True Then
                    If txtRef.Text <> "" Then
                        sSQL = sSQL & " AND A.REF NOT LIKE '%" & SqlStr(txtRef.Text) & "%' " & vbCrLf
                    End If
                Else
                    ' Outside exclusion mode, the reference filter works like the invoice filter:
                    ' "from" alone is exact, both give a range, and "to" alone adds nothing.
                    If txtRef.Text <> "" And txtRef_s.Text = "" Then
                        sSQL = sSQL & " AND A.REF='" & SqlStr(txtRef.Text) & "' " & vbCrLf
                    ElseIf txtRef.Text <> "" And txtRef_s.Text <> "" Then
                        sSQL = sSQL & " AND A.REF BETWEEN '" & SqlStr(txtRef.Text) & "' AND '" & SqlStr(txtRef_s.Text) & "' " & vbCrLf
                    End If
                End If
            ElseIf cboTransaksi.SelectedIndex = 2 Then
                ' Return rows carry a negative quantity, and HARGA_SN and HPP_SN are swapped, so
                ' profit becomes cost minus price. A unit sold at 1,200 with cost 1,000 gives +200
                ' on the sale row and 1,000 − 1,200 = −200 on its return row, and the two cancel
                ' in totals. This part always reads HPP_SN and ignores cboGD_LR.
                sSQL = sSQL & "SELECT " & sSort1 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN -1 ELSE B.QTY*-1 END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,C.RECNUM,C.SN,IFNULL(C.HPP_SN,0) AS HARGA_SN,IFNULL(C.HARGA_SN,0) AS HPP_SN,(IFNULL(C.HPP_SN,0)-IFNULL(C.HARGA_SN,0)) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'1' AS TRACKING,C.INPOS FROM TRETURJUALA A" & vbCrLf
                sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
                ' Returns use their own header, line and serial tables, joined the same way as
                ' sales.
                sSQL = sSQL & "INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL = sSQL & "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN TRETURJUALC C ON B.RECNUM=C.RECNUM_BARANG" & vbCrLf
                ' The filter block below repeats the sales one because this SELECT needs its own
                ' WHERE clause.
                sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                    sSQL = sSQL & "AND A.PELANGGAN='" & SqlStr(txtPelanggan_d.Text) & "' " & vbCrLf
                ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
                Else
                    sSQL = sSQL & "AND A.PELANGGAN BETWEEN '" & SqlStr(txtPelanggan_d.Text) & "' AND '" & SqlStr(txtPelanggan_s.Text) & "' " & vbCrLf
                End If
                ' The customer restriction by login is checked again for the returns query.
                If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then sSQL = sSQL & "AND A.PELANGGAN IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & sUserName & "') " & vbCrLf
                End If
                If txtSalesman.Text <> "" Then sSQL = sSQL & "AND A.SALESMAN='" & SqlStr(txtSalesman.Text) & "' " & vbCrLf
                If txtGD.Text <> "" Then sSQL = sSQL & "AND B.GD='" & SqlStr(txtGD.Text) & "' " & vbCrLf
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR='" & SqlStr(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & SqlStr(txtFaktur_d.Text) & "' AND '" & SqlStr(txtFaktur_s.Text) & "' " & vbCrLf
                End If
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & SqlStr(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN='" & SqlStr(txtPN_d.Text) & "' "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                Else
                    If txtPN_d.Text.Contains("%") Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & SqlStr(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN BETWEEN '" & SqlStr(txtPN_d.Text) & "' AND '" & SqlStr(txtPN_s.Text) & "' " & vbCrLf
                    End If
                End If
                ' The group and code rules are the same as for sales but are applied to the return
                ' lines.
                If txtKodeBarang.Text <> "" Then
                    sSQL = sSQL & "AND B.KLP='" & SqlStr(txtKlpBarang.Text) & "' AND B.KODE='" & SqlStr(txtKodeBarang.Text) & "' " & vbCrLf
                ElseIf txtKlpBarang.Text <> "" Then
                    Dim sINISIAL As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    sSQL = sSQL & IIf(sINISIAL = "", "AND B.KLP='" & SqlStr(txtKlpBarang.Text) & "' ", "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & sINISIAL & "%')") & vbCrLf
                End If
                ' The reference handling is repeated for return invoices.
                If chkKecuali.Checked = True Then
                    If txtRef.Text <> "" Then
                        sSQL = sSQL & " AND A.REF NOT LIKE '%" & SqlStr(txtRef.Text) & "%' " & vbCrLf
                    End If
                Else
                    If txtRef.Text <> "" And txtRef_s.Text = "" Then
                        sSQL = sSQL & " AND A.REF='" & SqlStr(txtRef.Text) & "' " & vbCrLf
                    ElseIf txtRef.Text <> "" And txtRef_s.Text <> "" Then
                        sSQL = sSQL & " AND A.REF BETWEEN '" & SqlStr(txtRef.Text) & "' AND '" & SqlStr(txtRef_s.Text) & "' " & vbCrLf
                    End If
                End If
            Else
                ' This is the first part of the combined report. It is the same sales SELECT as
                ' index 1, including the cboGD_LR cost choice.
                sSQL = sSQL & "SELECT " & sSort1 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,C.RECNUM,C.SN,IFNULL(C.HARGA_SN,0) AS HARGA_SN,IFNULL(C.HPP_SN" & IIf(cboGD_LR.SelectedIndex = "1", "2", "") & ",0) AS HPP_SN,(IFNULL(C.HARGA_SN,0)-IFNULL(C.HPP_SN" & IIf(cboGD_LR.SelectedIndex = "1", "2", "") & ",0)) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'1' AS TRACKING,C.INPOS FROM TJUALA A" & vbCrLf
                sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL = sSQL & "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN TJUALC C ON B.RECNUM=C.RECNUM_BARANG" & vbCrLf
                sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                ' From here down, every source in the union gets an identical copy of the
                ' customer, salesman, warehouse, invoice, PN, group and reference filters.
                If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                    sSQL = sSQL & "AND A.PELANGGAN='" & SqlStr(txtPelanggan_d.Text) & "' " & vbCrLf
                ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
                Else
                    sSQL = sSQL & "AND A.PELANGGAN BETWEEN '" & SqlStr(txtPelanggan_d.Text) & "' AND '" & SqlStr(txtPelanggan_s.Text) & "' " & vbCrLf
                End If
                If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then sSQL = sSQL & "AND A.PELANGGAN IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & sUserName & "') " & vbCrLf
                End If
                If txtSalesman.Text <> "" Then sSQL = sSQL & "AND A.SALESMAN='" & SqlStr(txtSalesman.Text) & "' " & vbCrLf
                If txtGD.Text <> "" Then sSQL = sSQL & "AND B.GD='" & SqlStr(txtGD.Text) & "' " & vbCrLf
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR='" & SqlStr(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & SqlStr(txtFaktur_d.Text) & "' AND '" & SqlStr(txtFaktur_s.Text) & "' " & vbCrLf
                End If
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & SqlStr(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN='" & SqlStr(txtPN_d.Text) & "' "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                Else
                    If txtPN_d.Text.Contains("%") Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & SqlStr(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN BETWEEN '" & SqlStr(txtPN_d.Text) & "' AND '" & SqlStr(txtPN_s.Text) & "' " & vbCrLf
                    End If
                End If
                If txtKodeBarang.Text <> "" Then
                    sSQL = sSQL & "AND B.KLP='" & SqlStr(txtKlpBarang.Text) & "' AND B.KODE='" & SqlStr(txtKodeBarang.Text) & "' " & vbCrLf
                ElseIf txtKlpBarang.Text <> "" Then
                    Dim sINISIAL As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    sSQL = sSQL & IIf(sINISIAL = "", "AND B.KLP='" & SqlStr(txtKlpBarang.Text) & "' ", "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & sINISIAL & "%')") & vbCrLf
                End If
                If chkKecuali.Checked = True Then
                    If txtRef.Text <> "" Then
                        sSQL = sSQL & " AND A.REF NOT LIKE '%" & SqlStr(txtRef.Text) & "%' " & vbCrLf
                    End If
                Else
                    If txtRef.Text <> "" And txtRef_s.Text = "" Then
                        sSQL = sSQL & " AND A.REF='" & SqlStr(txtRef.Text) & "' " & vbCrLf
                    ElseIf txtRef.Text <> "" And txtRef_s.Text <> "" Then
                        sSQL = sSQL & " AND A.REF BETWEEN '" & SqlStr(txtRef.Text) & "' AND '" & SqlStr(txtRef_s.Text) & "' " & vbCrLf
                    End If
                End If
                ' UNION ALL keeps duplicate rows. A serial that appears in two sources is
                ' therefore counted once per source.
                sSQL = sSQL & "UNION ALL" & vbCrLf
                ' These are add-on exchange rows. They are counted like sales, with +1 per serial,
                ' and always use HPP_SN whatever the cboGD_LR setting.
                sSQL = sSQL & "SELECT " & sSort1 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,C.RECNUM,C.SN,IFNULL(C.HARGA_SN,0) AS HARGA_SN,IFNULL(C.HPP_SN,0) AS HPP_SN,(IFNULL(C.HARGA_SN,0)-IFNULL(C.HPP_SN,0)) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'1' AS TRACKING,C.INPOS FROM TTUKARTAMBAHA A" & vbCrLf
                sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN TTUKARTAMBAHB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL = sSQL & "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN TTUKARTAMBAHC C ON B.RECNUM=C.RECNUM_BARANG" & vbCrLf
                ' Only exchange lines with TIPE_BARANG 'K' are taken. Other line types on the same
                ' exchange do not appear in the report.
                sSQL = sSQL & "WHERE B.TIPE_BARANG='K' AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                    sSQL = sSQL & "AND A.PELANGGAN='" & SqlStr(txtPelanggan_d.Text) & "' " & vbCrLf
                ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
                Else
                    sSQL = sSQL & "AND A.PELANGGAN BETWEEN '" & SqlStr(txtPelanggan_d.Text) & "' AND '" & SqlStr(txtPelanggan_s.Text) & "' " & vbCrLf
                End If
                If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then sSQL = sSQL & "AND A.PELANGGAN IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & sUserName & "') " & vbCrLf
                End If
                If txtSalesman.Text <> "" Then sSQL = sSQL & "AND A.SALESMAN='" & SqlStr(txtSalesman.Text) & "' " & vbCrLf
                If txtGD.Text <> "" Then sSQL = sSQL & "AND B.GD='" & SqlStr(txtGD.Text) & "' " & vbCrLf
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR='" & SqlStr(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & SqlStr(txtFaktur_d.Text) & "' AND '" & SqlStr(txtFaktur_s.Text) & "' " & vbCrLf
                End If
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & SqlStr(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN='" & SqlStr(txtPN_d.Text) & "' "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                Else
                    If txtPN_d.Text.Contains("%") Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & SqlStr(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN BETWEEN '" & SqlStr(txtPN_d.Text) & "' AND '" & SqlStr(txtPN_s.Text) & "' " & vbCrLf
                    End If
                End If
                If txtKodeBarang.Text <> "" Then
                    sSQL = sSQL & "AND B.KLP='" & SqlStr(txtKlpBarang.Text) & "' AND B.KODE='" & SqlStr(txtKodeBarang.Text) & "' " & vbCrLf
                ElseIf txtKlpBarang.Text <> "" Then
                    Dim sINISIAL As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    sSQL = sSQL & IIf(sINISIAL = "", "AND B.KLP='" & SqlStr(txtKlpBarang.Text) & "' ", "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & sINISIAL & "%')") & vbCrLf
                End If
                If chkKecuali.Checked = True Then
                    If txtRef.Text <> "" Then
                        sSQL = sSQL & " AND A.REF NOT LIKE '%" & SqlStr(txtRef.Text) & "%' " & vbCrLf
                    End If
                Else
                    If txtRef.Text <> "" And txtRef_s.Text = "" Then
                        sSQL = sSQL & " AND A.REF='" & SqlStr(txtRef.Text) & "' " & vbCrLf
                    ElseIf txtRef.Text <> "" And txtRef_s.Text <> "" Then
                        sSQL = sSQL & " AND A.REF BETWEEN '" & SqlStr(txtRef.Text) & "' AND '" & SqlStr(txtRef_s.Text) & "' " & vbCrLf
                    End If
                End If
                sSQL = sSQL & "UNION ALL" & vbCrLf
                ' Returns are included again in the combined report, with the same sign flip and
                ' price/cost swap as index 2.
                sSQL = sSQL & "SELECT " & sSort1 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN -1 ELSE B.QTY*-1 END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,C.RECNUM,C.SN,IFNULL(C.HPP_SN,0) AS HARGA_SN,IFNULL(C.HARGA_SN,0) AS HPP_SN,(IFNULL(C.HPP_SN,0)-IFNULL(C.HARGA_SN,0)) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'1' AS TRACKING,C.INPOS FROM TRETURJUALA A" & vbCrLf
                sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL = sSQL & "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN TRETURJUALC C ON B.RECNUM=C.RECNUM_BARANG" & vbCrLf
                sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                    sSQL = sSQL & "AND A.PELANGGAN='" & SqlStr(txtPelanggan_d.Text) & "' " & vbCrLf
                ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
                Else
                    sSQL = sSQL & "AND A.PELANGGAN BETWEEN '" & SqlStr(txtPelanggan_d.Text) & "' AND '" & SqlStr(txtPelanggan_s.Text) & "' " & vbCrLf
                End If
                If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then sSQL = sSQL & "AND A.PELANGGAN IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & sUserName & "') " & vbCrLf
                End If
                If txtSalesman.Text <> "" Then sSQL = sSQL & "AND A.SALESMAN='" & SqlStr(txtSalesman.Text) & "' " & vbCrLf
                If txtGD.Text <> "" Then sSQL = sSQL & "AND B.GD='" & SqlStr(txtGD.Text) & "' " & vbCrLf
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR='" & SqlStr(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & SqlStr(txtFaktur_d.Text) & "' AND '" & SqlStr(txtFaktur_s.Text) & "' " & vbCrLf
                End If
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & SqlStr(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN='" & SqlStr(txtPN_d.Text) & "' "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                Else
                    If txtPN_d.Text.Contains("%") Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & SqlStr(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN BETWEEN '" & SqlStr(txtPN_d.Text) & "' AND '" & SqlStr(txtPN_s.Text) & "' " & vbCrLf
                    End If
                End If
                If txtKodeBarang.Text <> "" Then
                    sSQL = sSQL & "AND B.KLP='" & SqlStr(txtKlpBarang.Text) & "' AND B.KODE='" & SqlStr(txtKodeBarang.Text) & "' " & vbCrLf
                ElseIf txtKlpBarang.Text <> "" Then
                    Dim sINISIAL As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    sSQL = sSQL & IIf(sINISIAL = "", "AND B.KLP='" & SqlStr(txtKlpBarang.Text) & "' ", "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & sINISIAL & "%')") & vbCrLf
                End If
                If chkKecuali.Checked = True Then
                    If txtRef.Text <> "" Then
                        sSQL = sSQL & " AND A.REF NOT LIKE '%" & SqlStr(txtRef.Text) & "%' " & vbCrLf
                    End If
                Else
                    If txtRef.Text <> "" And txtRef_s.Text = "" Then
                        sSQL = sSQL & " AND A.REF='" & SqlStr(txtRef.Text) & "' " & vbCrLf
                    ElseIf txtRef.Text <> "" And txtRef_s.Text <> "" Then
                        sSQL = sSQL & " AND A.REF BETWEEN '" & SqlStr(txtRef.Text) & "' AND '" & SqlStr(txtRef_s.Text) & "' " & vbCrLf
                    End If
                End If
                sSQL = sSQL & "UNION ALL" & vbCrLf
                ' Return replacement rows count as sales, with +1 per serial and price minus
                ' HPP_SN as profit.
                sSQL = sSQL & "SELECT " & sSort1 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,C.RECNUM,C.SN,IFNULL(C.HARGA_SN,0) AS HARGA_SN,IFNULL(C.HPP_SN,0) AS HPP_SN,(IFNULL(C.HARGA_SN,0)-IFNULL(C.HPP_SN,0)) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'1' AS TRACKING,C.INPOS FROM TGANTIRETURA A" & vbCrLf
                sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL = sSQL & "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN TGANTIRETURC C ON B.RECNUM=C.RECNUM_BARANG" & vbCrLf
                sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                    sSQL = sSQL & "AND A.PELANGGAN='" & SqlStr(txtPelanggan_d.Text) & "' " & vbCrLf
                ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
                Else
                    sSQL = sSQL & "AND A.PELANGGAN BETWEEN '" & SqlStr(txtPelanggan_d.Text) & "' AND '" & SqlStr(txtPelanggan_s.Text) & "' " & vbCrLf
                End If
                If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then sSQL = sSQL & "AND A.PELANGGAN IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & sUserName & "') " & vbCrLf
                End If
                If txtSalesman.Text <> "" Then sSQL = sSQL & "AND A.SALESMAN='" & SqlStr(txtSalesman.Text) & "' " & vbCrLf
                If txtGD.Text <> "" Then sSQL = sSQL & "AND B.GD='" & SqlStr(txtGD.Text) & "' " & vbCrLf
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR='" & SqlStr(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & SqlStr(txtFaktur_d.Text) & "' AND '" & SqlStr(txtFaktur_s.Text) & "' " & vbCrLf
                End If
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & SqlStr(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN='" & SqlStr(txtPN_d.Text) & "' "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                Else
                    If txtPN_d.Text.Contains("%") Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & SqlStr(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN BETWEEN '" & SqlStr(txtPN_d.Text) & "' AND '" & SqlStr(txtPN_s.Text) & "' " & vbCrLf
                    End If
                End If
                If txtKodeBarang.Text <> "" Then
                    sSQL = sSQL & "AND B.KLP='" & SqlStr(txtKlpBarang.Text) & "' AND B.KODE='" & SqlStr(txtKodeBarang.Text) & "' " & vbCrLf
                ElseIf txtKlpBarang.Text <> "" Then
                    Dim sINISIAL As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    sSQL = sSQL & IIf(sINISIAL = "", "AND B.KLP='" & SqlStr(txtKlpBarang.Text) & "' ", "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & sINISIAL & "%')") & vbCrLf
                End If
                If chkKecuali.Checked = True Then
                    If txtRef.Text <> "" Then
                        sSQL = sSQL & " AND A.REF NOT LIKE '%" & SqlStr(txtRef.Text) & "%' " & vbCrLf
                    End If
                Else
                    If txtRef.Text <> "" And txtRef_s.Text = "" Then
                        sSQL = sSQL & " AND A.REF='" & SqlStr(txtRef.Text) & "' " & vbCrLf
                    ElseIf txtRef.Text <> "" And txtRef_s.Text <> "" Then
                        sSQL = sSQL & " AND A.REF BETWEEN '" & SqlStr(txtRef.Text) & "' AND '" & SqlStr(txtRef_s.Text) & "' " & vbCrLf
                    End If
                End If
                sSQL = sSQL & "UNION ALL" & vbCrLf
                ' Each serial swap row is a single unit: QTY 1, RECNUM 1, the new serial SN2,
                ' price HARGA2 and cost HPP_SN2. INPOS3 fills the INPOS position. The derived
                ' table adds an empty SALESMAN column, so A.SALESMAN exists for the filter below,
                ' and the output salesman is blank.
                sSQL = sSQL & "SELECT " & sSort1 & " AS SORT1,A.NO_FAKTUR,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,'' AS SALESMAN,A.KLP,A.KODE,A.NAMA,A.GD,1 AS QTY,MBARANG.SATUAN,A.HARGA,0 AS DISC,A.HARGA AS TOTAL,1 AS RECNUM,SN2 AS SN,A.HARGA2 AS HARGA_SN,IFNULL(A.HPP_SN2,0) AS HPP_SN,A.HARGA2-IFNULL(A.HPP_SN2,0) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'1' AS TRACKING,A.INPOS3 AS INPOS FROM(SELECT *,'' AS SALESMAN FROM TTUKARSNJUAL) A" & vbCrLf
                ' This part joins MBARANG under its own name rather than Z, so its PN filters
                ' below test MBARANG.PN.
                sSQL = sSQL & "INNER JOIN MBARANG ON A.KLP=MBARANG.KLP AND A.KODE=MBARANG.KODE" & vbCrLf
                ' No salesman join is made here, so missing salesman master rows cannot drop
                ' serial swap rows.
                sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                    sSQL = sSQL & "AND A.PELANGGAN='" & SqlStr(txtPelanggan_d.Text) & "' " & vbCrLf
                ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
                Else
                    sSQL = sSQL & "AND A.PELANGGAN BETWEEN '" & SqlStr(txtPelanggan_d.Text) & "' AND '" & SqlStr(txtPelanggan_s.Text) & "' " & vbCrLf
                End If
                If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then sSQL = sSQL & "AND A.PELANGGAN IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & sUserName & "') " & vbCrLf
                End If
                If txtSalesman.Text <> "" Then sSQL = sSQL & "AND A.SALESMAN='" & SqlStr(txtSalesman.Text) & "' " & vbCrLf
                ' The warehouse, group and code filters read the swap table itself (A) because
                ' there is no line table.
                If txtGD.Text <> "" Then sSQL = sSQL & "AND A.GD='" & SqlStr(txtGD.Text) & "' " & vbCrLf
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR='" & SqlStr(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & SqlStr(txtFaktur_d.Text) & "' AND '" & SqlStr(txtFaktur_s.Text) & "' " & vbCrLf
                End If
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") Then
                        ' This is the same PN rule as elsewhere, written against MBARANG.
                        sSQL = sSQL & " AND MBARANG.PN LIKE '" & SqlStr(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND MBARANG.PN='" & SqlStr(txtPN_d.Text) & "' "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                Else
                    If txtPN_d.Text.Contains("%") Then
                        sSQL = sSQL & " AND MBARANG.PN LIKE '" & SqlStr(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND MBARANG.PN BETWEEN '" & SqlStr(txtPN_d.Text) & "' AND '" & SqlStr(txtPN_s.Text) & "' " & vbCrLf
                    End If
                End If
                If txtKodeBarang.Text <> "" Then
                    ' The item filter uses the group and code stored on the swap row.
                    sSQL = sSQL & "AND A.KLP='" & SqlStr(txtKlpBarang.Text) & "' AND A.KODE='" & SqlStr(txtKodeBarang.Text) & "' " & vbCrLf
                ElseIf txtKlpBarang.Text <> "" Then
                    Dim sINISIAL As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    sSQL = sSQL & IIf(sINISIAL = "", "AND A.KLP='" & SqlStr(txtKlpBarang.Text) & "' ", "AND A.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & sINISIAL & "%')") & vbCrLf
                End If
                ' The reference rules are the same as for the other sources, applied to the swap
                ' row's REF.
                If chkKecuali.Checked = True Then
                    If txtRef.Text <> "" Then
                        sSQL = sSQL & " AND A.REF NOT LIKE '%" & SqlStr(txtRef.Text) & "%' " & vbCrLf
                    End If
                Else
                    If txtRef.Text <> "" And txtRef_s.Text = "" Then
                        sSQL = sSQL & " AND A.REF='" & SqlStr(txtRef.Text) & "' " & vbCrLf
                    ElseIf txtRef.Text <> "" And txtRef_s.Text <> "" Then
                        sSQL = sSQL & " AND A.REF BETWEEN '" & SqlStr(txtRef.Text) & "' AND '" & SqlStr(txtRef_s.Text) & "' " & vbCrLf
                    End If
                End If
            End If
            ' The POS part is appended after whichever branch ran, so POS serial sales appear in
            ' every report mode.
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' sSort1 is rewritten to fit TPOS2A, which has INV and no REF. For example,
            ' "A.NO_FAKTUR" becomes "A.INV" and "A.REF" becomes "''". QTY is taken as stored, the
            ' line price serves as HARGA_SN, and profit is HARGA minus HPP_SN. REF is always empty
            ' for these rows.
            sSQL = sSQL & "SELECT " & sSort1.Replace("NO_FAKTUR", "INV").Replace("A.REF", "''") & " AS SORT1,A.INV AS BUKTI,'' AS REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,B.QTY AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,B.SN,IFNULL(B.HARGA,0) AS HARGA_SN,IFNULL(B.HPP_SN,0) AS HPP_SN,(IFNULL(B.HARGA,0)-IFNULL(B.HPP_SN,0)) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'1' AS TRACKING,B.INPOS_SN AS INPOS FROM TPOS2A A" & vbCrLf
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            ' POS lines hold the serial number directly (B.SN, B.INPOS_SN), so there is no third
            ' table to join.
            sSQL = sSQL & "INNER JOIN TPOS2B B ON A.INV=B.INV" & vbCrLf
            sSQL = sSQL & "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
            ' Only tracked POS lines are read. In returns mode only lines with negative quantity
            ' are kept, which makes POS returns the counterpart of the return tables.
            sSQL = sSQL & "WHERE B.TRACKING='1' " & IIf(cboTransaksi.SelectedIndex = 2, "AND B.QTY<0 ", "") & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                sSQL = sSQL & "AND A.PELANGGAN='" & SqlStr(txtPelanggan_d.Text) & "' " & vbCrLf
            ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
            Else
                sSQL = sSQL & "AND A.PELANGGAN BETWEEN '" & SqlStr(txtPelanggan_d.Text) & "' AND '" & SqlStr(txtPelanggan_s.Text) & "' " & vbCrLf
            End If
            ' The customer restriction by login also applies to POS sales.
            If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then sSQL = sSQL & "AND A.PELANGGAN IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & sUserName & "') " & vbCrLf
            End If
            If txtSalesman.Text <> "" Then sSQL = sSQL & "AND A.SALESMAN='" & SqlStr(txtSalesman.Text) & "' " & vbCrLf
            If txtGD.Text <> "" Then sSQL = sSQL & "AND B.GD='" & SqlStr(txtGD.Text) & "' " & vbCrLf
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                ' POS invoices are matched on INV with the same "from" only / both rules as the
                ' other invoice filters.
                sSQL = sSQL & "AND A.INV='" & SqlStr(txtFaktur_d.Text) & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL = sSQL & "AND A.INV BETWEEN '" & SqlStr(txtFaktur_d.Text) & "' AND '" & SqlStr(txtFaktur_s.Text) & "' " & vbCrLf
            End If
            ' The PN rules are the same as for the other sources, applied through the Z join.
            If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                If txtPN_d.Text.Contains("%") Then
                    sSQL = sSQL & " AND Z.PN LIKE '" & SqlStr(txtPN_d.Text) & "' "
                Else
                    sSQL = sSQL & " AND Z.PN='" & SqlStr(txtPN_d.Text) & "' "
                End If
            ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
            Else
                If txtPN_d.Text.Contains("%") Then
                    sSQL = sSQL & " AND Z.PN LIKE '" & SqlStr(txtPN_d.Text) & "' "
                Else
                    sSQL = sSQL & " AND Z.PN BETWEEN '" & SqlStr(txtPN_d.Text) & "' AND '" & SqlStr(txtPN_s.Text) & "' " & vbCrLf
                End If
            End If
            ' The group and code rules are the same as for the other sources, applied to the POS
            ' lines. No reference filter follows for POS rows.
            If txtKodeBarang.Text <> "" Then
                sSQL = sSQL & "AND B.KLP='" & SqlStr(txtKlpBarang.Text) & "' AND B.KODE='" & SqlStr(txtKodeBarang.Text) & "' " & vbCrLf
            ElseIf txtKlpBarang.Text <> "" Then
                Dim sINISIAL As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                sSQL = sSQL & IIf(sINISIAL = "", "AND B.KLP='" & SqlStr(txtKlpBarang.Text) & "' ", "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & sINISIAL & "%')") & vbCrLf
            End If
            ' The whole union runs as one statement, so either every source's rows are inserted
            ' or, on an error, none are.
            ExecuteSQL(sSQL)
        Catch ex As Exception
            ' Any failure in the lookups or the insert ends up here. The user sees only the
            ' message, and the report is left with whatever LTRLABARUGI holds, which is empty
            ' after the DELETE.
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
