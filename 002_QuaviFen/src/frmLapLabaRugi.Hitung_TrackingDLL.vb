' Adds extra rows to the LTRLABARUGI work table for the profit-and-loss report. Up to three INSERT
' ... SELECT statements run in turn: TRACKING 3 sales, cash-in and logistics rows when CheckEdit1
' is ticked; TRACKING 4 sales and their returns on every call; and cash-out rows when CheckEdit2
' is ticked. Each statement is built in the shared sSQL field from the form's filter boxes and
' then overwritten by the next one. Nothing is deleted here, so rows pile up on whatever the
' caller left in the table.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraReports.UI
Imports MySql.Data.MySqlClient
Partial Public Class frmLapLabaRugi
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' sSort1 is a raw SQL expression, not a quoted value. It is pasted straight into the sales and
    ''' return SELECTs, so it must resolve against alias A and the MPELANGGAN join. The cash and
    ''' logistics branches use fixed labels instead.
    ''' </summary>
    Private Sub Hitung_TrackingDLL(ByVal sSort1 As String)
        ' Cash-in and logistics rows are only added when this box is ticked. Every branch of this
        ' statement stores TRACKING '3'.
        If CheckEdit1.Checked Then
            sSQL = "INSERT INTO LTRLABARUGI(SORT1,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,REFUND_KET,REFUND_BELI,REFUND_JUAL,RETUR_KET,RETUR)" & vbCrLf
            ' The WHERE keeps only TRACKING 3 lines, so the CASE always yields B.QTY. HARGA_SN is
            ' net unit price times QTY, but HPP is taken as it stands, not times QTY. Example:
            ' HARGA 100,000, discounts 10,000+0+0, QTY 2 and HPP 150,000 give HARGA_SN 180,000 and
            ' profit 30,000. DETIL is 'Y' only when cboDetil index 0 is chosen.
            sSQL += "SELECT " & sSort1 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY AS HARGA_SN,IFNULL(B.HPP,0) AS HPP_SN,IFNULL((IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY)-IFNULL(B.HPP,0),0) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'3' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TJUALA A" & vbCrLf
            sSQL += "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL += "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            sSQL += "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            ' This join exists for the PN filter below. The inner join drops sale lines that have
            ' no MBARANG row.
            sSQL += "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
            sSQL += "WHERE B.TRACKING='3'" & vbCrLf
            ' BETWEEN includes both ends, and DATE() strips the time, so the whole end day counts.
            sSQL += "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            ' A start customer alone filters one exact customer, and both boxes give a string
            ' range. An end customer alone falls to the Else branch and becomes BETWEEN '' AND the
            ' end value, i.e. every code up to it.
            If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                sSQL += "AND A.PELANGGAN='" & SqlStr(txtPelanggan_d.Text) & "' " & vbCrLf
            ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
            Else
                sSQL += "AND A.PELANGGAN BETWEEN '" & SqlStr(txtPelanggan_d.Text) & "' AND '" & SqlStr(txtPelanggan_s.Text) & "' " & vbCrLf
            End If
            ' When the AD13 system flag is "1", any user other than ADMINISTRATOR (compared
            ' case-insensitively) sees only customers linked to them in MLOGIN_CUST.
            If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                If sUserName.ToUpper() <> "ADMINISTRATOR" Then
                    sSQL += "AND A.PELANGGAN IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & sUserName & "') " & vbCrLf
                End If
            End If
            If txtSalesman.Text <> "" Then
                sSQL += "AND A.SALESMAN='" & SqlStr(txtSalesman.Text) & "' " & vbCrLf
            End If
            If txtGD.Text <> "" Then
                sSQL += "AND B.GD='" & SqlStr(txtGD.Text) & "' " & vbCrLf
            End If
            ' Unlike the customer filter, an end invoice with no start adds no invoice condition.
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL += "AND A.NO_FAKTUR='" & SqlStr(txtFaktur_d.Text) & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL += "AND A.NO_FAKTUR BETWEEN '" & SqlStr(txtFaktur_d.Text) & "' AND '" & SqlStr(txtFaktur_s.Text) & "' " & vbCrLf
            End If
            ' A % in the start PN switches to LIKE and ignores the end PN. These clauses start
            ' with a space instead of ending in vbCrLf, which keeps them apart from the next AND.
            If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                If txtPN_d.Text.Contains("%") Then
                    sSQL += " AND Z.PN LIKE '" & SqlStr(txtPN_d.Text) & "' "
                Else
                    sSQL += " AND Z.PN='" & SqlStr(txtPN_d.Text) & "' "
                End If
            ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then

            Else
                If txtPN_d.Text.Contains("%") Then
                    sSQL += " AND Z.PN LIKE '" & SqlStr(txtPN_d.Text) & "' "
                Else
                    sSQL += " AND Z.PN BETWEEN '" & SqlStr(txtPN_d.Text) & "' AND '" & SqlStr(txtPN_s.Text) & "' " & vbCrLf
                End If
            End If
            If txtKodeBarang.Text <> "" Then
                ' The item code is matched together with the group box, so both must be filled for
                ' a match.
                sSQL += "AND B.KLP='" & SqlStr(txtKlpBarang.Text) & "' AND B.KODE='" & SqlStr(txtKodeBarang.Text) & "' " & vbCrLf
            ElseIf txtKlpBarang.Text <> "" Then
                ' With a group alone, its INISIAL is looked up. An empty INISIAL falls back to an
                ' exact KLP match. Otherwise every group whose INISIAL begins with it is included.
                Dim sKlp As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                sSQL += IIf(sKlp = "", "AND B.KLP='" & SqlStr(txtKlpBarang.Text) & "' ", "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & sKlp & "%')") & vbCrLf
            End If
            ' Every UNION ALL branch must yield the 28 INSERT columns in the same order, or the
            ' whole statement fails.
            sSQL += "UNION ALL" & vbCrLf
            ' Cash-in entries are JFORM 1 with LINK_LR=0. Each detail counts in full as revenue
            ' and profit with zero cost. Customer, salesman, warehouse, item and PN filters do not
            ' reach these rows.
            sSQL += "SELECT 'KAS MASUK' AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,'KAS MASUK' AS RELASI,'KAS MASUK' AS NRELASI,'' AS SALESMAN,'' AS KLP,'' AS KODE,B.PERINCIAN AS NAMA,'' AS GD,1 AS QTY,'' AS SATUAN,B.NILAI AS HARGA,0 AS DISC,B.NILAI AS TOTAL,B.RECNUM,'' AS SN,B.NILAI AS HARGA_SN,0 AS HPP_SN,B.NILAI AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'3' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TKAS A INNER JOIN TKASDETIL B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL += "WHERE A.JFORM='1' AND A.LINK_LR=0" & vbCrLf
            sSQL += "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL += "AND A.NO_FAKTUR='" & SqlStr(txtFaktur_d.Text) & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL += "AND A.NO_FAKTUR BETWEEN '" & SqlStr(txtFaktur_d.Text) & "' AND '" & SqlStr(txtFaktur_s.Text) & "' " & vbCrLf
            End If
            ' The reference filter applies to the cash-in branch only, not the TRACKING 3 sales
            ' branch above. With chkKecuali ticked, the start reference becomes a substring
            ' exclusion and the end box is ignored. Otherwise it is an exact match or a range.
            If chkKecuali.Checked = True Then
                If txtRef.Text <> "" Then
                    sSQL += " AND A.REF NOT LIKE '%" & SqlStr(txtRef.Text) & "%' " & vbCrLf
                End If
            Else
                If txtRef.Text <> "" And txtRef_s.Text = "" Then
                    sSQL += " AND A.REF='" & SqlStr(txtRef.Text) & "' " & vbCrLf
                ElseIf txtRef.Text <> "" And txtRef_s.Text <> "" Then
                    sSQL += " AND A.REF BETWEEN '" & SqlStr(txtRef.Text) & "' AND '" & SqlStr(txtRef_s.Text) & "' " & vbCrLf
                End If
            End If
            sSQL += "UNION ALL" & vbCrLf
            ' QTY is VOL unless that is 0, then KG. Example: VOL 0, KG 12.5 gives QTY 12.5. JUMLAH
            ' is both revenue and profit, with zero cost, and the sender fills RELASI.
            sSQL += "SELECT 'LOGISTIK' AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PENGIRIM AS RELASI,NPENGIRIM AS NRELASI,'' AS SALESMAN,B.KLP,B.KODE,CONCAT(B.NAMA,' ',B.KET_NAMA) AS NAMA,'' AS GD,CASE WHEN B.VOL<>0 THEN B.VOL ELSE B.KG END AS QTY,'' AS SATUAN,B.TARIF AS HARGA,0 AS DISC,B.JUMLAH AS TOTAL,B.RECNUM,'' AS SN,B.JUMLAH AS HARGA_SN,0 AS HPP_SN,B.JUMLAH AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'3' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TLOGISTIKA A INNER JOIN TLOGISTIKB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            ' Only logistics lines marked TRACKING 3 are taken, and only the date, invoice and
            ' reference filters narrow them.
            sSQL += "WHERE B.TRACKING='3' " & vbCrLf
            sSQL += "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL += "AND A.NO_FAKTUR='" & SqlStr(txtFaktur_d.Text) & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL += "AND A.NO_FAKTUR BETWEEN '" & SqlStr(txtFaktur_d.Text) & "' AND '" & SqlStr(txtFaktur_s.Text) & "' " & vbCrLf
            End If
            If chkKecuali.Checked = True Then
                If txtRef.Text <> "" Then
                    sSQL += " AND A.REF NOT LIKE '%" & SqlStr(txtRef.Text) & "%' " & vbCrLf
                End If
            Else
                If txtRef.Text <> "" And txtRef_s.Text = "" Then
                    sSQL += " AND A.REF='" & SqlStr(txtRef.Text) & "' " & vbCrLf
                ElseIf txtRef.Text <> "" And txtRef_s.Text <> "" Then
                    sSQL += " AND A.REF BETWEEN '" & SqlStr(txtRef.Text) & "' AND '" & SqlStr(txtRef_s.Text) & "' " & vbCrLf
                End If
            End If
            ' All three branches go in as one statement, so a failure in any branch inserts none
            ' of them.
            ExecuteSQL(sSQL)
        End If
        ' This statement runs whether or not either checkbox is ticked. Lines stored with TRACKING
        ' 4 in the source are written here with TRACKING '2'.
        sSQL = "INSERT INTO LTRLABARUGI(SORT1,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,REFUND_KET,REFUND_BELI,REFUND_JUAL,RETUR_KET,RETUR)" & vbCrLf
        ' Here HPP is multiplied by QTY, unlike the TRACKING 3 branch. Example: HARGA 50,000,
        ' discounts 5,000, QTY 3 and HPP 30,000 give HARGA_SN 135,000, HPP_SN 90,000 and profit
        ' 45,000.
        sSQL += "SELECT " & sSort1 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,B.QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY AS HARGA_SN,IFNULL(B.HPP,0)*B.QTY AS HPP_SN,(IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY)-(IFNULL(B.HPP,0)*B.QTY) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TJUALA A" & vbCrLf
        sSQL += "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
        sSQL += "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
        sSQL += "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
        sSQL += "WHERE B.TRACKING='4'" & vbCrLf
        sSQL += "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
        If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
            sSQL += "AND A.PELANGGAN='" & SqlStr(txtPelanggan_d.Text) & "' " & vbCrLf
        ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
        Else
            sSQL += "AND A.PELANGGAN BETWEEN '" & SqlStr(txtPelanggan_d.Text) & "' AND '" & SqlStr(txtPelanggan_s.Text) & "' " & vbCrLf
        End If
        If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
            If sUserName.ToUpper() <> "ADMINISTRATOR" Then
                sSQL += "AND A.PELANGGAN IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & sUserName & "') " & vbCrLf
            End If
        End If
        If txtSalesman.Text <> "" Then
            sSQL += "AND A.SALESMAN='" & SqlStr(txtSalesman.Text) & "' " & vbCrLf
        End If
        If txtGD.Text <> "" Then
            sSQL += "AND B.GD='" & SqlStr(txtGD.Text) & "' " & vbCrLf
        End If
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sSQL += "AND A.NO_FAKTUR='" & SqlStr(txtFaktur_d.Text) & "' " & vbCrLf
        ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
            sSQL += "AND A.NO_FAKTUR BETWEEN '" & SqlStr(txtFaktur_d.Text) & "' AND '" & SqlStr(txtFaktur_s.Text) & "' " & vbCrLf
        End If
        If txtKodeBarang.Text <> "" Then
            sSQL += "AND B.KLP='" & SqlStr(txtKlpBarang.Text) & "' AND B.KODE='" & SqlStr(txtKodeBarang.Text) & "' " & vbCrLf
        ElseIf txtKlpBarang.Text <> "" Then
            Dim sKlp As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
            sSQL += IIf(sKlp = "", "AND B.KLP='" & SqlStr(txtKlpBarang.Text) & "' ", "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & sKlp & "%')") & vbCrLf
        End If
        ' Only the sales and return branches of this statement get the reference filter. It
        ' follows the same exclusion, exact or range rules as the cash-in branch.
        If chkKecuali.Checked = True Then
            If txtRef.Text <> "" Then
                sSQL += " AND A.REF NOT LIKE '%" & SqlStr(txtRef.Text) & "%' " & vbCrLf
            End If
        Else
            If txtRef.Text <> "" And txtRef_s.Text = "" Then
                sSQL += " AND A.REF='" & SqlStr(txtRef.Text) & "' " & vbCrLf
            ElseIf txtRef.Text <> "" And txtRef_s.Text <> "" Then
                sSQL += " AND A.REF BETWEEN '" & SqlStr(txtRef.Text) & "' AND '" & SqlStr(txtRef_s.Text) & "' " & vbCrLf
            End If
        End If
        sSQL += "UNION ALL" & vbCrLf
        ' The return branch negates QTY, HARGA_SN, HPP_SN and LABA_RUGI, so a return offsets the
        ' matching sale in totals. Example: 1 unit at net 45,000 with HPP 30,000 gives -45,000,
        ' -30,000 and -15,000. sSort1 must also resolve against TRETURJUALA as A.
        sSQL += "SELECT " & sSort1 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,(CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END)*-1 AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,(IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY)*-1 AS HARGA_SN,(IFNULL(B.HPP,0)*B.QTY)*-1 AS HPP_SN,((IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY)-(IFNULL(B.HPP,0)*B.QTY))*-1 AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TRETURJUALA A" & vbCrLf
        sSQL += "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
        sSQL += "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
        sSQL += "INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
        ' Only return lines marked TRACKING 4 are reversed. Returns of other tracking types do not
        ' enter this statement.
        sSQL += "WHERE B.TRACKING='4'" & vbCrLf
        sSQL += "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
        ' The return branch repeats the sales branch's filters one for one, so both sides of a
        ' sale and its return are narrowed alike.
        If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
            sSQL += "AND A.PELANGGAN='" & SqlStr(txtPelanggan_d.Text) & "' " & vbCrLf
        ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
        Else
            sSQL += "AND A.PELANGGAN BETWEEN '" & SqlStr(txtPelanggan_d.Text) & "' AND '" & SqlStr(txtPelanggan_s.Text) & "' " & vbCrLf
        End If
        If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
            If sUserName.ToUpper() <> "ADMINISTRATOR" Then
                sSQL += "AND A.PELANGGAN IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & sUserName & "') " & vbCrLf
            End If
        End If
        If txtSalesman.Text <> "" Then
            sSQL += "AND A.SALESMAN='" & SqlStr(txtSalesman.Text) & "' " & vbCrLf
        End If
        If txtGD.Text <> "" Then
            sSQL += "AND B.GD='" & SqlStr(txtGD.Text) & "' " & vbCrLf
        End If
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sSQL += "AND A.NO_FAKTUR='" & SqlStr(txtFaktur_d.Text) & "' " & vbCrLf
        ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
            sSQL += "AND A.NO_FAKTUR BETWEEN '" & SqlStr(txtFaktur_d.Text) & "' AND '" & SqlStr(txtFaktur_s.Text) & "' " & vbCrLf
        End If
        If txtKodeBarang.Text <> "" Then
            sSQL += "AND B.KLP='" & SqlStr(txtKlpBarang.Text) & "' AND B.KODE='" & SqlStr(txtKodeBarang.Text) & "' " & vbCrLf
        ElseIf txtKlpBarang.Text <> "" Then
            Dim sKlp As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
            sSQL += IIf(sKlp = "", "AND B.KLP='" & SqlStr(txtKlpBarang.Text) & "' ", "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & sKlp & "%')") & vbCrLf
        End If
        If chkKecuali.Checked = True Then
            If txtRef.Text <> "" Then
                sSQL += " AND A.REF NOT LIKE '%" & SqlStr(txtRef.Text) & "%' " & vbCrLf
            End If
        Else
            If txtRef.Text <> "" And txtRef_s.Text = "" Then
                sSQL += " AND A.REF='" & SqlStr(txtRef.Text) & "' " & vbCrLf
            ElseIf txtRef.Text <> "" And txtRef_s.Text <> "" Then
                sSQL += " AND A.REF BETWEEN '" & SqlStr(txtRef.Text) & "' AND '" & SqlStr(txtRef_s.Text) & "' " & vbCrLf
            End If
        End If
        ' The TRACKING 4 sales and their returns are inserted together as one statement.
        ExecuteSQL(sSQL)

        ' Cash-out rows are only added when this second box is ticked, and they are stored with
        ' TRACKING '4'.
        If CheckEdit2.Checked Then
            sSQL = "INSERT INTO LTRLABARUGI(SORT1,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,REFUND_KET,REFUND_BELI,REFUND_JUAL,RETUR_KET,RETUR)" & vbCrLf
            ' HARGA stays positive, but TOTAL, HARGA_SN and LABA_RUGI are negated, so each entry
            ' lowers reported profit by its full amount. Example: NILAI 75,000 gives LABA_RUGI
            ' -75,000.
            sSQL += "SELECT 'KAS KELUAR' AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,'KAS KELUAR' AS RELASI,'KAS KELUAR' AS NRELASI,'' AS SALESMAN,'' AS KLP,'' AS KODE,B.PERINCIAN AS NAMA,'' AS GD,1 AS QTY,'' AS SATUAN,B.NILAI AS HARGA,0 AS DISC,B.NILAI*-1 AS TOTAL,B.RECNUM,'' AS SN,B.NILAI*-1 AS HARGA_SN,0 AS HPP_SN,B.NILAI*-1 AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'4' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TKAS A INNER JOIN TKASDETIL B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            ' JFORM 2 selects cash-out entries, against JFORM 1 for cash-in. Both require
            ' LINK_LR=0.
            sSQL += "WHERE A.JFORM='2' AND A.LINK_LR=0" & vbCrLf
            sSQL += "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL += "AND A.NO_FAKTUR='" & SqlStr(txtFaktur_d.Text) & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL += "AND A.NO_FAKTUR BETWEEN '" & SqlStr(txtFaktur_d.Text) & "' AND '" & SqlStr(txtFaktur_s.Text) & "' " & vbCrLf
            End If
            ' As with cash-in, only the date, invoice and reference filters apply to cash-out
            ' rows.
            If chkKecuali.Checked = True Then
                If txtRef.Text <> "" Then
                    sSQL += " AND A.REF NOT LIKE '%" & SqlStr(txtRef.Text) & "%' " & vbCrLf
                End If
            Else
                If txtRef.Text <> "" And txtRef_s.Text = "" Then
                    sSQL += " AND A.REF='" & SqlStr(txtRef.Text) & "' " & vbCrLf
                ElseIf txtRef.Text <> "" And txtRef_s.Text <> "" Then
                    sSQL += " AND A.REF BETWEEN '" & SqlStr(txtRef.Text) & "' AND '" & SqlStr(txtRef_s.Text) & "' " & vbCrLf
                End If
            End If
            ' A failure here leaves the rows from the earlier statements in the table. This method
            ' has no error handling of its own.
            ExecuteSQL(sSQL)
        End If
    End Sub
End Class
