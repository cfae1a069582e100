' Collects sales, replacement-return and serial-swap sale lines for the chosen date range and
' filters. It turns them into rows of selling price, cost and purchase price in LLabaRugi, and
' then runs sp_labarugi on them. CreateTempTable fills a MySQL temporary table TempA from three
' UNION ALL branches, then copies TempA into LLabaRugi with a sort key and a per-serial purchase
' cost. sWhere supplies the extra AND clauses for the sales and replacement-return branches, and
' sWhere2 supplies them for the swap branch. Every typed value passes through SqlStr.
Imports BELREVEX.CELLULAR

Partial Public Class frmLapKomisiSales
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs three statements in a fixed order: fill TempA, copy it into LLabaRugi and drop it, then
    ''' call sp_labarugi. TempA is a temporary table, which MySQL shows only to the session that
    ''' created it, so both ExecuteSQL batches must reach the same connection.
    ''' </summary>
    Private Sub CreateTempTable()
        Try
            ' If rgTotal's index is outside 0 to 5, for example -1 with nothing selected, the sort
            ' key stays the customer name.
            Dim sSortir As String = "TempA.PELANGGAN"

            Select Case rgTotal.SelectedIndex
                Case 0 : sSortir = "TempA.PELANGGAN"
                ' Looks up the customer's group name through MPELANGGAN.KLP for each row. LIMIT 1
                ' keeps the subquery to a single value.
                Case 1 : sSortir = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=TempA.CUST LIMIT 1)"
                Case 2 : sSortir = "TempA.SALESMAN"
                Case 3 : sSortir = "TempA.NO_FAKTUR"
                Case 4 : sSortir = "TempA.REF"
                ' Formats the date as text with year first, so sorting SORT1 as a string keeps the
                ' dates in calendar order.
                Case 5 : sSortir = "DATE_FORMAT(TempA.TGL,'%Y/%m/%d')"
            End Select

            ' Empties the report table before it is refilled. If a later step fails, the table
            ' stays empty.
            ExecuteSQL("DELETE FROM LLabaRugi")

            sSQL = "DROP TEMPORARY TABLE IF EXISTS TempA;" & vbCrLf & "CREATE TEMPORARY TABLE TempA(TRACKING int NULL,CUST nvarchar(50) NULL,PELANGGAN nvarchar(50) NULL,SALESMAN nvarchar(50) NULL,NO_FAKTUR nvarchar(50) NULL," & vbCrLf
            sSQL = sSQL & "REF nvarchar(50) NULL,TGL datetime NULL,BRG nvarchar(50) NULL,SN nvarchar(50) NULL,GD nvarchar(50) NULL," & vbCrLf
            sSQL = sSQL & "QTY int NULL,HARGA float NULL,PENDAPATAN float NULL,HPP float NULL,LABARUGI float NULL,LAIN2 float NULL," & vbCrLf
            sSQL = sSQL & "PN nvarchar(50) NULL,SORT1 nvarchar(50) NULL,SORT2 nvarchar(50) NULL,SORT3 nvarchar(50) NULL,HARGA_BELI float NULL," & vbCrLf
            sSQL = sSQL & "KLP nvarchar(50) NULL,KODE nvarchar(50) NULL,SORT4 nvarchar(50) NULL,HARGA_BELI_SN float NULL,HARGA_JUAL_SN float NULL," & vbCrLf
            sSQL = sSQL & "QTY_SN int NULL,BUKTI nvarchar(20) NULL);" & vbCrLf

            sSQL = sSQL & vbCrLf
            ' INSERT ... SELECT matches columns by position, not by alias. Each branch below must
            ' therefore list its 22 values in this order, which is why NPELANGGAN lands in
            ' PELANGGAN and NAMA2 lands in BRG.
            sSQL = sSQL & "INSERT INTO TempA(TRACKING,CUST,PELANGGAN,SALESMAN,NO_FAKTUR,REF,TGL,BRG,SN,GD,QTY,HARGA,HPP,PN,HARGA_BELI,KLP,KODE,LAIN2,HARGA_JUAL_SN,QTY_SN,BUKTI,HARGA_BELI_SN)" & vbCrLf
            sSQL = sSQL & vbCrLf
            sSQL = sSQL & "SELECT * FROM(" & vbCrLf
            sSQL = sSQL & "SELECT * FROM(" & vbCrLf
            ' HARGA is the price after the percent discount. For example, HARGA 100000 with DISC
            ' 10 gives 100000 - 10000 = 90000.
            sSQL = sSQL & "SELECT B.TRACKING,A.PELANGGAN AS CUST,MPelanggan.NAMA AS NPELANGGAN,MSalesman.NAMA AS NSALESMAN,A.NO_FAKTUR,A.REF,A.TGL,B.NAMA AS BRG,C.SN,B.GD,B.QTY,B.HARGA - (B.HARGA * (B.DISC/100)) AS HARGA,IFNULL(B.HPP,0) AS HPP,MBarang.PN,MBarang.BELI AS HARGA_BELI,B.KLP,B.KODE,0 AS LAIN2," & vbCrLf
            ' Tracked lines (TRACKING=1) carry the unit price and QTY_SN 1. Other lines carry the
            ' line total, for example 90000 × 3 = 270000 with QTY_SN 3, and a purchase value of
            ' BELI × QTY.
            sSQL = sSQL & "CASE WHEN B.TRACKING=1 THEN B.HARGA - (B.HARGA * (B.DISC/100)) ELSE (B.HARGA - (B.HARGA * (B.DISC/100))) * B.QTY END AS HARGA_JUAL_SN,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY_SN,'' AS BUKTI, " & vbCrLf
            sSQL = sSQL & "CASE WHEN B.TRACKING=1 THEN 0 ELSE MBarang.BELI * B.QTY END AS HARGA_BELI_" & vbCrLf
            sSQL = sSQL & "FROM TJualA A " & vbCrLf
            sSQL = sSQL & "INNER JOIN MPelanggan ON A.PELANGGAN=MPelanggan.KODE " & vbCrLf
            sSQL = sSQL & "INNER JOIN MSalesman ON A.SALESMAN=MSalesman.KODE " & vbCrLf
            sSQL = sSQL & "INNER JOIN TJualB B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
            sSQL = sSQL & "INNER JOIN MBarang ON B.KLP=MBarang.KLP AND B.KODE=MBarang.KODE " & vbCrLf
            ' The LEFT JOIN gives one row for each matching serial in TJualC, or a single row with
            ' SN NULL when none match.
            sSQL = sSQL & "LEFT JOIN TJualC C ON B.NO_FAKTUR=C.NO_FAKTUR AND B.KLP=C.KLP AND B.KODE=C.KODE " & vbCrLf
            sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            ' sWhere's clauses each begin with AND, so they must follow the date condition.
            sSQL = sSQL & sWhere()
            sSQL = sSQL & ") TB1" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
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
            sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            sSQL = sSQL & sWhere()
            sSQL = sSQL & ") TB2" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT * FROM(" & vbCrLf
            ' Swap sales are always treated as tracked single units. Their cost HPP equals their
            ' selling price, and the salesman name is left empty.
            sSQL = sSQL & "select 1 AS TRACKING,B.KODE AS CUST,A.PELANGGAN AS NPELANGGAN,'' AS NSALESMAN,A.NO_FAKTUR,A.REF,A.TGL,A.NAMA2,A.SN2 AS SN," & vbCrLf
            sSQL = sSQL & "A.GD2 AS GD,1 AS QTY,A.HARGA,A.HARGA AS HPP,C.PN,C.HBELI AS HARGA_BELI,A.KLP,A.KODE,0 AS LAIN2,A.HARGA AS HARGA_JUAL_SN," & vbCrLf
            sSQL = sSQL & "1 AS QTY_SN,'' AS BUKTI,0 AS HARGA_BELI_ from TTukarSNJual A " & vbCrLf
            ' TTukarSNJual stores the customer name, so it joins MPelanggan by NAMA to get the
            ' customer code for CUST.
            sSQL = sSQL & "INNER JOIN MPelanggan B ON A.PELANGGAN=B.NAMA " & vbCrLf
            sSQL = sSQL & "INNER JOIN MBarang C ON A.KLP=C.KLP AND A.KODE=C.KODE" & vbCrLf
            sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            sSQL = sSQL & sWhere2()
            sSQL = sSQL & ") TB3" & vbCrLf
            sSQL = sSQL & ") TBA" & vbCrLf
            sSQL = sSQL & "ORDER BY TBA.BRG;" & vbCrLf


            frmProgress2.Show()

            ' Creates and fills TempA. The progress form is shown first because this batch can be
            ' long.
            ExecuteSQL(sSQL)


            sSQL = "INSERT INTO LLabaRugi(SORT1,TRACKING,PELANGGAN,SALESMAN,NO_FAKTUR,REF,TGL,BRG,SN,GD,QTY,HARGA,HPP,PN,HARGA_BELI,KLP,KODE,LAIN2,HARGA_JUAL_SN,QTY_SN,BUKTI,HARGA_BELI_SN)" & vbCrLf
            ' SORT1 gets the expression chosen above. For tracked rows, HARGA_BELI_SN is replaced
            ' by the purchase cost found for the same serial, or 0 when no match exists. Other
            ' rows keep the BELI × QTY computed earlier.
            sSQL = sSQL & "SELECT " & sSortir & " AS SORT1,TempA.TRACKING,TempA.PELANGGAN,TempA.SALESMAN,TempA.NO_FAKTUR,TempA.REF,TempA.TGL,TempA.BRG,TempA.SN,TempA.GD,TempA.QTY,TempA.HARGA,TempA.HPP,TempA.PN,TempA.HARGA_BELI,TempA.KLP,TempA.KODE,TempA.LAIN2,TempA.HARGA_JUAL_SN,TempA.QTY_SN,TempA.BUKTI,CASE WHEN TempA.TRACKING=1 THEN IFNULL(TB2.HPP,0) ELSE TempA.HARGA_BELI_SN END AS HARGA_BELI_SN FROM TempA" & vbCrLf
            sSQL = sSQL & "Left Join" & vbCrLf
            ' Gathers discounted unit costs per serial from purchases, opening stock and received
            ' returns, using the same HARGA - HARGA × DISC/100 rule.
            sSQL = sSQL & "(SELECT T1.HPP,T1.SN FROM(" & vbCrLf
            sSQL = sSQL & "SELECT A2.TGL,B2.HARGA - (B2.HARGA * (B2.DISC / 100)) AS HPP,C2.SN FROM TBeliA A2 INNER JOIN TBeliB B2 ON A2.NO_FAKTUR=B2.NO_FAKTUR INNER JOIN TBeliC C2 ON B2.NO_FAKTUR=C2.NO_FAKTUR AND B2.KLP=C2.KLP AND B2.KODE=C2.KODE " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A2.TGL,B2.HARGA - (B2.HARGA * (B2.DISC / 100)) AS HPP,C2.SN FROM TPersediaanAwalA A2 INNER JOIN TPersediaanAwalB B2 ON A2.NO_FAKTUR=B2.NO_FAKTUR INNER JOIN TPersediaanAwalC C2 ON B2.NO_FAKTUR=C2.NO_FAKTUR AND B2.KLP=C2.KLP AND B2.KODE=C2.KODE " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A2.TGL,B2.HARGA - (B2.HARGA * (B2.DISC / 100)) AS HPP,C2.SN FROM TTerimaReturA A2 INNER JOIN TTerimaReturB B2 ON A2.NO_FAKTUR=B2.NO_FAKTUR INNER JOIN TTerimaReturC C2 ON B2.NO_FAKTUR=C2.NO_FAKTUR AND B2.KLP=C2.KLP AND B2.KODE=C2.KODE " & vbCrLf
            sSQL = sSQL & ") T1 ) TB2 on TempA.SN=TB2.SN;" & vbCrLf

            sSQL = sSQL & vbCrLf
            ' TempA is dropped in the same batch that reads it, so the next run starts with no
            ' table.
            sSQL = sSQL & "DROP TABLE TempA;" & vbCrLf


            ExecuteSQL(sSQL)

            ' Called only after LLabaRugi has been fully refilled.
            sSQL = "CALL sp_labarugi()"
            ExecuteSQL(sSQL)

        Catch ex As Exception
            ' Any failure shows the message and skips every remaining step of the sequence.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Escapes text for a single-quoted MySQL literal by doubling backslashes and quotes. For
    ''' example, O'Neil becomes O''Neil and a\b becomes a\\b. Nothing returns an empty string.
    ''' </summary>
    Private Function SqlStr(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Builds filters for the sales and replacement-return branches, using their aliases A
    ''' (header), B (line) and MBarang.
    ''' </summary>
    Private Function sWhere() As String
        Dim sReturn As String = ""

        ' With no upper customer code, the range runs from the lower code up to 'ZZZ'. For
        ' example, 'C001' gives BETWEEN 'C001' AND 'ZZZ'.
        If txtPelanggan_s.Text = "" Then
            sReturn = sReturn & "AND (A.PELANGGAN BETWEEN '" + SqlStr(txtPelanggan_d.Text) + "' AND 'ZZZ')" & vbCrLf
        Else
            sReturn = sReturn & "AND (A.PELANGGAN BETWEEN '" + SqlStr(txtPelanggan_d.Text) + "' AND '" + SqlStr(txtPelanggan_s.Text) + "')" & vbCrLf
        End If

        If txtSalesman.Text <> "" Then
            sReturn = sReturn & "AND A.SALESMAN='" + SqlStr(txtSalesman.Text) + "' " & vbCrLf
        End If

        If txtGD.Text <> "" Then
            sReturn = sReturn & "AND B.GD='" + SqlStr(txtGD.Text) + "' " & vbCrLf
        End If


        ' A lower invoice number alone means an exact match, and both numbers mean a range. An
        ' upper number alone adds no filter.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sReturn = sReturn & "AND A.NO_FAKTUR='" + SqlStr(txtFaktur_d.Text) + "' " & vbCrLf
        ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
            sReturn = sReturn & "AND A.NO_FAKTUR BETWEEN '" + SqlStr(txtFaktur_d.Text) + "' AND '" + SqlStr(txtFaktur_s.Text) + "' " & vbCrLf
        End If

        ' A part number overrides the item code and group boxes. Text containing % is used as the
        ' user's own pattern. Other text becomes a substring match, so ABC becomes '%ABC%'.
        If txtPN.Text <> "" Then
            If txtPN.Text.Contains("%") Then
                sReturn = sReturn & "AND MBarang.PN LIKE '" + SqlStr(txtPN.Text) + "' " & vbCrLf
            Else
                sReturn = sReturn & "AND MBarang.PN LIKE '%" + SqlStr(txtPN.Text) + "%' " & vbCrLf
            End If
        Else
            If txtKodeBarang.Text <> "" Then
                ' An item code is matched together with the group box, since items are keyed by
                ' KLP and KODE.
                sReturn = sReturn & "AND B.KLP='" + SqlStr(txtKlpBarang.Text) + "' AND B.KODE='" + SqlStr(txtKodeBarang.Text) + "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    ' With only a group given, its INISIAL is looked up. Every group whose INISIAL
                    ' starts with that value is then included.
                    Dim sKlpBrg As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    sReturn = sReturn & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlStr(sKlpBrg) & "%')" & vbCrLf
                End If
            End If
        End If

        ' The shop filter applies only when bAdaToko is set.
        If bAdaToko And txtToko.Text <> "" Then
            sReturn = sReturn & "AND A.TOKO='" + SqlStr(txtToko.Text) + "' " & vbCrLf
        End If

        If txtRef.Text <> "" Then
            ' chkKecuali turns the reference filter into an exclusion.
            If chkKecuali.Checked Then
                sReturn = sReturn & "AND A.REF NOT LIKE '%" + SqlStr(txtRef.Text) + "%' " & vbCrLf
            Else
                sReturn = sReturn & "AND A.REF LIKE '%" + SqlStr(txtRef.Text) + "%' " & vbCrLf
            End If
        End If

        Return sReturn

    End Function

    ''' <summary>
    ''' Builds the same kind of filters for the swap branch, whose aliases differ: A is
    ''' TTukarSNJual, B is MPelanggan and C is MBarang. No salesman or shop filter is added here.
    ''' </summary>
    Private Function sWhere2() As String
        Dim sReturn As String = ""

        ' The customer range is tested on the joined master code B.KODE, because A holds only the
        ' name.
        If txtPelanggan_s.Text = "" Then
            sReturn = sReturn & "AND (B.KODE BETWEEN '" + SqlStr(txtPelanggan_d.Text) + "' AND 'ZZZ')" & vbCrLf
        Else
            sReturn = sReturn & "AND (B.KODE BETWEEN '" + SqlStr(txtPelanggan_d.Text) + "' AND '" + SqlStr(txtPelanggan_s.Text) + "')" & vbCrLf
        End If

        ' Swap rows keep their warehouse in GD2, the column placed into GD.
        If txtGD.Text <> "" Then
            sReturn = sReturn & "AND A.GD2='" + SqlStr(txtGD.Text) + "' " & vbCrLf
        End If


        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sReturn = sReturn & "AND A.NO_FAKTUR='" + SqlStr(txtFaktur_d.Text) + "' " & vbCrLf
        ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
            sReturn = sReturn & "AND A.NO_FAKTUR BETWEEN '" + SqlStr(txtFaktur_d.Text) + "' AND '" + SqlStr(txtFaktur_s.Text) + "' " & vbCrLf
        End If

        If txtPN.Text <> "" Then
            If txtPN.Text.Contains("%") Then
                sReturn = sReturn & "AND C.PN LIKE '" + SqlStr(txtPN.Text) + "' " & vbCrLf
            Else
                sReturn = sReturn & "AND C.PN LIKE '%" + SqlStr(txtPN.Text) + "%' " & vbCrLf
            End If
        Else
            If txtKodeBarang.Text <> "" Then
                sReturn = sReturn & "AND A.KLP='" + SqlStr(txtKlpBarang.Text) + "' AND A.KODE='" + SqlStr(txtKodeBarang.Text) + "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    Dim sKlpBrg As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    sReturn = sReturn & "AND A.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlStr(sKlpBrg) & "%')" & vbCrLf
                End If
            End If
        End If

        If txtRef.Text <> "" Then
            If chkKecuali.Checked Then
                sReturn = sReturn & "AND A.REF NOT LIKE '%" + SqlStr(txtRef.Text) + "%' " & vbCrLf
            Else
                sReturn = sReturn & "AND A.REF LIKE '%" + SqlStr(txtRef.Text) + "%' " & vbCrLf
            End If
        End If

        Return sReturn

    End Function

End Class
