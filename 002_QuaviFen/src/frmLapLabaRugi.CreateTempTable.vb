' Builds the rows of a profit-and-loss report into the LLabaRugi table and then hands them to the
' sp_labarugi procedure. CreateTempTable first empties LLabaRugi. It then gathers sale lines from
' three sources into a session temporary table TempA. Finally it copies them into LLabaRugi with a
' chosen sort key and a per-serial purchase cost. sWhere turns the form's filter controls into
' extra AND clauses for the first two sources, and SqlStr escapes each text box value sWhere puts
' inside a quoted literal. The steps must run in this order, since each batch reads what the one
' before it left.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraReports.UI

Partial Public Class frmLapLabaRugi
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub CreateTempTable()

        Try
            ' The chosen expression is spliced into the SELECT as SORT1. Any other index keeps the
            ' customer default. Case 5 stores the date as yyyy/mm/dd text.
            Dim sSort As String = "TempA.PELANGGAN"
            Select Case rgTotal.SelectedIndex
                Case 0
                    sSort = "TempA.PELANGGAN"
                Case 1
                    sSort = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=TempA.CUST LIMIT 1)"
                Case 2
                    sSort = "TempA.SALESMAN"
                Case 3
                    sSort = "TempA.NO_FAKTUR"
                Case 4
                    sSort = "TempA.REF"
                Case 5
                    sSort = "DATE_FORMAT(TempA.TGL,'%Y/%m/%d')"
            End Select


            ' Emptied first so the report holds only this run's rows. If a later step throws, the
            ' table stays empty or partly filled.
            ExecuteSQL("DELETE FROM LLabaRugi")

            ' A temporary table is visible only to its own MySQL session. This needs ExecuteSQL to
            ' run both batches on one connection. A TempA left by a run that failed is dropped
            ' first.
            sSQL = "DROP TEMPORARY TABLE IF EXISTS TempA;" & vbCrLf & "CREATE TEMPORARY TABLE TempA(TRACKING int NULL,CUST nvarchar(50) NULL,PELANGGAN nvarchar(50) NULL,SALESMAN nvarchar(50) NULL,NO_FAKTUR nvarchar(50) NULL," & vbCrLf
            sSQL = sSQL & "REF nvarchar(50) NULL,TGL datetime NULL,BRG nvarchar(50) NULL,SN nvarchar(50) NULL,GD nvarchar(50) NULL," & vbCrLf
            sSQL = sSQL & "QTY int NULL,HARGA float NULL,PENDAPATAN float NULL,HPP float NULL,LABARUGI float NULL,LAIN2 float NULL," & vbCrLf
            sSQL = sSQL & "PN nvarchar(50) NULL,SORT1 nvarchar(50) NULL,SORT2 nvarchar(50) NULL,SORT3 nvarchar(50) NULL,HARGA_BELI float NULL," & vbCrLf
            sSQL = sSQL & "KLP nvarchar(50) NULL,KODE nvarchar(50) NULL,SORT4 nvarchar(50) NULL,HARGA_BELI_SN float NULL,HARGA_JUAL_SN float NULL," & vbCrLf
            sSQL = sSQL & "QTY_SN int NULL,BUKTI nvarchar(20) NULL);" & vbCrLf
            sSQL = sSQL & "" & vbCrLf
            ' The INSERT maps columns by position, not by alias: NPELANGGAN lands in PELANGGAN,
            ' NSALESMAN in SALESMAN and TB3's NAMA2 in BRG. Every branch below must keep these 22
            ' columns in this order.
            sSQL = sSQL & "INSERT INTO TempA(TRACKING,CUST,PELANGGAN,SALESMAN,NO_FAKTUR,REF,TGL,BRG,SN,GD,QTY,HARGA,HPP,PN,HARGA_BELI,KLP,KODE,LAIN2,HARGA_JUAL_SN,QTY_SN,BUKTI,HARGA_BELI_SN)" & vbCrLf
            sSQL = sSQL & "" & vbCrLf
            sSQL = sSQL & "SELECT * FROM(" & vbCrLf
            sSQL = sSQL & "SELECT * FROM(" & vbCrLf
            ' The net unit price takes off a percentage discount: HARGA 100000 with DISC 10 gives
            ' 100000 - 10000 = 90000. The LEFT JOIN to TJualC gives one row per matching serial,
            ' and a line with no serial rows keeps a single row with SN null.
            sSQL = sSQL & "SELECT B.TRACKING,A.PELANGGAN AS CUST,MPelanggan.NAMA AS NPELANGGAN,MSalesman.NAMA AS NSALESMAN,A.NO_FAKTUR,A.REF,A.TGL,B.NAMA AS BRG,C.SN,B.GD,B.QTY,B.HARGA - (B.HARGA * (B.DISC/100)) AS HARGA,IFNULL(B.HPP,0) AS HPP,MBarang.PN,MBarang.BELI AS HARGA_BELI,B.KLP,B.KODE,0 AS LAIN2," & vbCrLf
            ' A serial-tracked line (TRACKING=1) gives one row per unit, so HARGA_JUAL_SN is the
            ' unit price and QTY_SN is 1. Otherwise the line stays one row, e.g. QTY 3 at 90000
            ' gives 270000 with QTY_SN 3. Tracked rows get purchase cost 0 here, and it is filled
            ' in later by serial.
            sSQL = sSQL & "CASE WHEN B.TRACKING=1 THEN B.HARGA - (B.HARGA * (B.DISC/100)) ELSE (B.HARGA - (B.HARGA * (B.DISC/100))) * B.QTY END AS HARGA_JUAL_SN,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY_SN,'' AS BUKTI, " & vbCrLf
            sSQL = sSQL & "CASE WHEN B.TRACKING=1 THEN 0 ELSE MBarang.BELI * B.QTY END AS HARGA_BELI_" & vbCrLf
            sSQL = sSQL & "FROM TJualA A " & vbCrLf
            sSQL = sSQL & "INNER JOIN MPelanggan ON A.PELANGGAN=MPelanggan.KODE " & vbCrLf
            sSQL = sSQL & "INNER JOIN MSalesman ON A.SALESMAN=MSalesman.KODE " & vbCrLf
            sSQL = sSQL & "INNER JOIN TJualB B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
            sSQL = sSQL & "INNER JOIN MBarang ON B.KLP=MBarang.KLP AND B.KODE=MBarang.KODE " & vbCrLf
            sSQL = sSQL & "LEFT JOIN TJualC C ON B.NO_FAKTUR=C.NO_FAKTUR AND B.KLP=C.KLP AND B.KODE=C.KODE " & vbCrLf
            ' DATE() drops the time part, so both ends of the range count as whole days.
            sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" + Format(dtTgl_d.DateTime, "yyyy/MM/dd") + "' AND '" + Format(dtTgl_s.DateTime, "yyyy/MM/dd") + "' " & vbCrLf
            sSQL = sSQL & sWhere()
            sSQL = sSQL & ") TB1" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Same column shape as TB1, read from the replacement-return tables TGantiReturA/B/C.
            sSQL = sSQL & "SELECT * FROM(" & vbCrLf
            sSQL = sSQL & "SELECT B.TRACKING,A.PELANGGAN AS CUST,MPelanggan.NAMA AS NPELANGGAN,MSalesman.NAMA AS NSALESMAN,A.NO_FAKTUR,A.REF,A.TGL,B.NAMA AS BRG,C.SN,B.GD,B.QTY,B.HARGA - (B.HARGA * (B.DISC/100)) AS HARGA,IFNULL(B.HPP,0) AS HPP,MBarang.PN,MBarang.BELI AS HARGA_BELI,B.KLP,B.KODE,0 AS LAIN2," & vbCrLf
            sSQL = sSQL & "CASE WHEN B.TRACKING=1 THEN B.HARGA - (B.HARGA * (B.DISC/100)) ELSE (B.HARGA - (B.HARGA * (B.DISC/100))) * B.QTY END AS HARGA_JUAL_SN,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY_SN,'' AS BUKTI, " & vbCrLf
            sSQL = sSQL & "CASE WHEN B.TRACKING=1 THEN 0 ELSE MBarang.BELI * B.QTY END AS HARGA_BELI_" & vbCrLf
            sSQL = sSQL & "FROM TGantiReturA A " & vbCrLf
            sSQL = sSQL & "INNER JOIN MPelanggan ON A.PELANGGAN=MPelanggan.KODE " & vbCrLf
            sSQL = sSQL & "INNER JOIN MSalesman ON A.SALESMAN=MSalesman.KODE " & vbCrLf
            sSQL = sSQL & "INNER JOIN TGantiReturB B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
            sSQL = sSQL & "INNER JOIN MBarang ON B.KLP=MBarang.KLP AND B.KODE=MBarang.KODE " & vbCrLf
            sSQL = sSQL & "LEFT JOIN TGantiReturC C ON B.NO_FAKTUR=C.NO_FAKTUR AND B.KLP=C.KLP AND B.KODE=C.KODE " & vbCrLf
            sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" + Format(dtTgl_d.DateTime, "yyyy/MM/dd") + "' AND '" + Format(dtTgl_s.DateTime, "yyyy/MM/dd") + "' " & vbCrLf
            sSQL = sSQL & sWhere()
            sSQL = sSQL & ") TB2" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT * FROM(" & vbCrLf
            ' Serial-swap sales are always one tracked unit, with HPP and sale price both set to
            ' A.HARGA and no salesman. The customer code is found by matching the stored name
            ' against MPelanggan.NAMA.
            sSQL = sSQL & "select 1 AS TRACKING,B.KODE AS CUST,A.PELANGGAN AS NPELANGGAN,'' AS NSALESMAN,A.NO_FAKTUR,A.REF,A.TGL,A.NAMA2,A.SN2 AS SN," & vbCrLf
            sSQL = sSQL & "A.GD2 AS GD,1 AS QTY,A.HARGA,A.HARGA AS HPP,C.PN,C.HBELI AS HARGA_BELI,A.KLP,A.KODE,0 AS LAIN2,A.HARGA AS HARGA_JUAL_SN," & vbCrLf
            sSQL = sSQL & "1 AS QTY_SN,'' AS BUKTI,0 AS HARGA_BELI_ from TTukarSNJual A " & vbCrLf
            sSQL = sSQL & "INNER JOIN MPelanggan B ON A.PELANGGAN=B.NAMA " & vbCrLf
            sSQL = sSQL & "INNER JOIN MBarang C ON A.KLP=C.KLP AND A.KODE=C.KODE" & vbCrLf
            sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" + Format(dtTgl_d.DateTime, "yyyy/MM/dd") + "' AND '" + Format(dtTgl_s.DateTime, "yyyy/MM/dd") + "' " & vbCrLf
            ' sWhere refers to MBarang.PN and B.GD, which this branch lacks because MBarang is
            ' aliased C and B is MPelanggan. Its filter therefore comes from sWhere2.
            sSQL = sSQL & sWhere2()
            sSQL = sSQL & ") TB3" & vbCrLf
            sSQL = sSQL & ") TBA" & vbCrLf
            sSQL = sSQL & "ORDER BY TBA.BRG;" & vbCrLf

            frmProgress2.Show()
            ExecuteSQL(sSQL)

            sSQL = "INSERT INTO LLabaRugi(SORT1,TRACKING,PELANGGAN,SALESMAN,NO_FAKTUR,REF,TGL,BRG,SN,GD,QTY,HARGA,HPP,PN,HARGA_BELI,KLP,KODE,LAIN2,HARGA_JUAL_SN,QTY_SN,BUKTI,HARGA_BELI_SN)" & vbCrLf
            ' SORT1 is the expression chosen from rgTotal. Tracked rows take their cost from TB2
            ' matched on SN, or 0 when the serial is not found, while other rows keep BELI*QTY
            ' from TempA. A serial listed in several source rows yields one output row per match.
            sSQL = sSQL & "SELECT " + sSort + " AS SORT1,TempA.TRACKING,TempA.PELANGGAN,TempA.SALESMAN,TempA.NO_FAKTUR,TempA.REF,TempA.TGL,TempA.BRG,TempA.SN,TempA.GD,TempA.QTY,TempA.HARGA,TempA.HPP,TempA.PN,TempA.HARGA_BELI,TempA.KLP,TempA.KODE,TempA.LAIN2,TempA.HARGA_JUAL_SN,TempA.QTY_SN,TempA.BUKTI,CASE WHEN TempA.TRACKING=1 THEN IFNULL(TB2.HPP,0) ELSE TempA.HARGA_BELI_SN END AS HARGA_BELI_SN FROM TempA" & vbCrLf
            sSQL = sSQL & "Left Join" & vbCrLf
            ' Candidate costs per serial come from purchases, opening stock and received returns.
            ' Each is net of its discount, the same way as the sale price.
            sSQL = sSQL & "(SELECT T1.HPP,T1.SN FROM(" & vbCrLf
            sSQL = sSQL & "SELECT A2.TGL,B2.HARGA - (B2.HARGA * (B2.DISC / 100)) AS HPP,C2.SN FROM TBeliA A2 INNER JOIN TBeliB B2 ON A2.NO_FAKTUR=B2.NO_FAKTUR INNER JOIN TBeliC C2 ON B2.NO_FAKTUR=C2.NO_FAKTUR AND B2.KLP=C2.KLP AND B2.KODE=C2.KODE " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A2.TGL,B2.HARGA - (B2.HARGA * (B2.DISC / 100)) AS HPP,C2.SN FROM TPersediaanAwalA A2 INNER JOIN TPersediaanAwalB B2 ON A2.NO_FAKTUR=B2.NO_FAKTUR INNER JOIN TPersediaanAwalC C2 ON B2.NO_FAKTUR=C2.NO_FAKTUR AND B2.KLP=C2.KLP AND B2.KODE=C2.KODE " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A2.TGL,B2.HARGA - (B2.HARGA * (B2.DISC / 100)) AS HPP,C2.SN FROM TTerimaReturA A2 INNER JOIN TTerimaReturB B2 ON A2.NO_FAKTUR=B2.NO_FAKTUR INNER JOIN TTerimaReturC C2 ON B2.NO_FAKTUR=C2.NO_FAKTUR AND B2.KLP=C2.KLP AND B2.KODE=C2.KODE " & vbCrLf
            sSQL = sSQL & ") T1 ) TB2 on TempA.SN=TB2.SN;" & vbCrLf
            sSQL = sSQL & "" + vbCrLf
            ' TempA is dropped in the same batch, after the INSERT above has read it.
            sSQL = sSQL & "DROP TABLE TempA;" & vbCrLf
            ExecuteSQL(sSQL)

            ' Runs only after both batches succeeded, since any exception skips straight to the
            ' Catch.
            sSQL = "CALL sp_labarugi()"
            ExecuteSQL(sSQL)

        Catch ex As Exception
            ' A failure is only shown to the user, and the remaining steps are skipped.
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Built fresh on each call from the current control values. It is called once per source, so
    ''' TB1 and TB2 get the same filter. Every clause starts with AND because it follows the date
    ''' condition.
    ''' </summary>
    Private Function sWhere() As String
        sWhere = ""
        ' An empty upper customer bound falls back to 'ZZZ': from C001 with nothing gives BETWEEN
        ' 'C001' AND 'ZZZ'.
        If txtPelanggan_s.Text = "" Then
            sWhere = sWhere & "AND (A.PELANGGAN BETWEEN '" + SqlStr(txtPelanggan_d.Text) + "' AND 'ZZZ')" & vbCrLf
        Else
            sWhere = sWhere & "AND (A.PELANGGAN BETWEEN '" + SqlStr(txtPelanggan_d.Text) + "' AND '" & SqlStr(txtPelanggan_s.Text) & "')" & vbCrLf
        End If
        If txtSalesman.Text <> "" Then
            sWhere = sWhere & "AND A.SALESMAN='" + SqlStr(txtSalesman.Text) + "' " & vbCrLf
        End If
        If txtGD.Text <> "" Then
            sWhere = sWhere & "AND B.GD='" + SqlStr(txtGD.Text) + "' " & vbCrLf
        End If
        ' An upper invoice bound given without a lower one adds no filter.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sWhere = sWhere & "AND A.NO_FAKTUR='" + SqlStr(txtFaktur_d.Text) + "' " & vbCrLf
        ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
            sWhere = sWhere & "AND A.NO_FAKTUR BETWEEN '" + SqlStr(txtFaktur_d.Text) + "' AND '" + SqlStr(txtFaktur_s.Text) + "' " & vbCrLf
        End If
        ' Part number takes precedence over item code, which takes precedence over item group, so
        ' only one of them filters. A value containing % is used as the pattern itself; otherwise
        ' it is wrapped, so AB12 becomes '%AB12%'.
        If txtPN.Text <> "" Then
            If txtPN.Text.Contains("%") Then
                sWhere = sWhere & "AND MBarang.PN LIKE '" & SqlStr(txtPN.Text) & "' " & vbCrLf
            Else
                sWhere = sWhere & "AND MBarang.PN LIKE '%" & SqlStr(txtPN.Text) & "%' " & vbCrLf
            End If
        Else
            If txtKodeBarang.Text <> "" Then
                ' The item code is paired with whatever group text is present.
                sWhere = sWhere & "AND B.KLP='" & SqlStr(txtKlpBarang.Text) & "' AND B.KODE='" & SqlStr(txtKodeBarang.Text) & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    ' The group filter widens to every group whose INISIAL starts with the chosen
                    ' group's INISIAL.
                    Dim sInisial As String = GetFieldValue("MKLPBARANG", "KODE='" + SqlStr(txtKlpBarang.Text) + "'", "INISIAL", "").ToString()
                    sWhere = sWhere & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlStr(sInisial) & "%')" & vbCrLf
                End If
            End If
        End If
        ' The store filter applies only when bAdaToko is set.
        If bAdaToko And txtToko.Text <> "" Then
            sWhere = sWhere & "AND A.TOKO='" + SqlStr(txtToko.Text) + "' " & vbCrLf
        End If
        If txtRef.Text <> "" Then
            ' chkKecuali turns the reference match into an exclusion.
            If chkKecuali.Checked Then
                sWhere = sWhere & "AND A.REF NOT LIKE '%" & SqlStr(txtRef.Text) & "%' " & vbCrLf
            Else
                sWhere = sWhere & "AND A.REF LIKE '%" & SqlStr(txtRef.Text) & "%' " & vbCrLf
            End If
        End If
    End Function

    ''' <summary>
    ''' Backslashes are doubled because MySQL treats them as escapes inside quoted strings by
    ''' default. Single quotes are doubled to stay inside the literal, so O'Neil becomes O''Neil.
    ''' Nothing gives an empty string.
    ''' </summary>
    Private Function SqlStr(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

End Class
