' Fills the LLabaRugi table with line-level sales rows for the chosen date range, then runs the
' sp_labarugi stored procedure on it. CreateTempTable unions three MySQL sources into a temporary
' table TempA: TJual sales, TGantiRetur documents and TTukarSNJual rows. Each row gets a
' discounted price, a quantity and a cost. The next batch copies TempA into LLabaRugi and adds
' four sort keys picked with checkboxes. For serial-tracked rows it also looks up the purchase
' cost of each serial. sWhere and sWhere2 build the extra filter conditions from the form's text
' boxes, and SqlText escapes every value they embed in quotes.
Imports BELREVEX.CELLULAR

Partial Public Class frmLapRekapKomisiSales
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs in a fixed order: clear LLabaRugi, build and fill TempA, copy it into LLabaRugi with
    ''' sort keys and serial costs, drop TempA, then call the stored procedure. Any exception stops
    ''' the remaining steps and shows its message.
    ''' </summary>
    Private Sub CreateTempTable()
        Try
            ' Each sort key is a SQL expression inserted verbatim into the final SELECT. The first
            ' checked box in the group wins. If none is checked, the literal '' is used, so every
            ' row gets an empty SORT1.
            Dim sSort1 As String = "''"
            If CheckEdit0.Checked Then
                sSort1 = "TempA.PELANGGAN"
            ElseIf CheckEdit1.Checked Then
                ' The group and warehouse choices sort by the looked-up name, so a correlated
                ' subquery runs per TempA row instead of using the stored code.
                sSort1 = "(SELECT NAMA FROM MKLPPELANGGAN WHERE KODE=TempA.KLP_CUST)"
            ElseIf CheckEdit2.Checked Then
                sSort1 = "TempA.SALESMAN"
            ElseIf CheckEdit3.Checked Then
                sSort1 = "TempA.NO_FAKTUR"
            ElseIf CheckEdit4.Checked Then
                sSort1 = "TempA.REF"
            ElseIf CheckEdit5.Checked Then
                ' The date is sorted as text in year/month/day form, which keeps lexical order
                ' equal to chronological order.
                sSort1 = "DATE_FORMAT(TempA.TGL,'%Y/%m/%d')"
            ElseIf CheckEdit6.Checked Then
                sSort1 = "TempA.BRG"
            ElseIf CheckEdit7.Checked Then
                sSort1 = "CONCAT(TempA.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=TempA.KLP))"
            ElseIf CheckEdit8.Checked Then
                sSort1 = "(SELECT NAMA FROM MGUDANG WHERE KODE=TempA.GD)"
            End If

            ' SORT2, SORT3 and SORT4 offer the same nine expressions as SORT1, each driven by its
            ' own group of nine checkboxes.
            Dim sSort2 As String = "''"
            If CheckEdit9.Checked Then
                sSort2 = "TempA.PELANGGAN"
            ElseIf CheckEdit10.Checked Then
                sSort2 = "(SELECT NAMA FROM MKLPPELANGGAN WHERE KODE=TempA.KLP_CUST)"
            ElseIf CheckEdit11.Checked Then
                sSort2 = "TempA.SALESMAN"
            ElseIf CheckEdit12.Checked Then
                sSort2 = "TempA.NO_FAKTUR"
            ElseIf CheckEdit13.Checked Then
                sSort2 = "TempA.REF"
            ElseIf CheckEdit14.Checked Then
                sSort2 = "DATE_FORMAT(TempA.TGL,'%Y/%m/%d')"
            ElseIf CheckEdit15.Checked Then
                sSort2 = "TempA.BRG"
            ElseIf CheckEdit16.Checked Then
                sSort2 = "CONCAT(TempA.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=TempA.KLP))"
            ElseIf CheckEdit17.Checked Then
                sSort2 = "(SELECT NAMA FROM MGUDANG WHERE KODE=TempA.GD)"
            End If

            Dim sSort3 As String = "''"
            If CheckEdit18.Checked Then
                sSort3 = "TempA.PELANGGAN"
            ElseIf CheckEdit19.Checked Then
                sSort3 = "(SELECT NAMA FROM MKLPPELANGGAN WHERE KODE=TempA.KLP_CUST)"
            ElseIf CheckEdit20.Checked Then
                sSort3 = "TempA.SALESMAN"
            ElseIf CheckEdit21.Checked Then
                sSort3 = "TempA.NO_FAKTUR"
            ElseIf CheckEdit22.Checked Then
                sSort3 = "TempA.REF"
            ElseIf CheckEdit23.Checked Then
                sSort3 = "DATE_FORMAT(TempA.TGL,'%Y/%m/%d')"
            ElseIf CheckEdit24.Checked Then
                sSort3 = "TempA.BRG"
            ElseIf CheckEdit25.Checked Then
                sSort3 = "CONCAT(TempA.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=TempA.KLP))"
            ElseIf CheckEdit26.Checked Then
                sSort3 = "(SELECT NAMA FROM MGUDANG WHERE KODE=TempA.GD)"
            End If

            Dim sSort4 As String = "''"
            If CheckEdit27.Checked Then
                sSort4 = "TempA.PELANGGAN"
            ElseIf CheckEdit28.Checked Then
                sSort4 = "(SELECT NAMA FROM MKLPPELANGGAN WHERE KODE=TempA.KLP_CUST)"
            ElseIf CheckEdit29.Checked Then
                sSort4 = "TempA.SALESMAN"
            ElseIf CheckEdit30.Checked Then
                sSort4 = "TempA.NO_FAKTUR"
            ElseIf CheckEdit31.Checked Then
                sSort4 = "TempA.REF"
            ElseIf CheckEdit32.Checked Then
                sSort4 = "DATE_FORMAT(TempA.TGL,'%Y/%m/%d')"
            ElseIf CheckEdit33.Checked Then
                sSort4 = "TempA.BRG"
            ElseIf CheckEdit34.Checked Then
                sSort4 = "CONCAT(TempA.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=TempA.KLP))"
            ElseIf CheckEdit35.Checked Then
                sSort4 = "(SELECT NAMA FROM MGUDANG WHERE KODE=TempA.GD)"
            End If

            ' LLabaRugi only receives INSERTs below, so it must be emptied first or rows from the
            ' previous run would mix with this one.
            ExecuteSQL("DELETE FROM LLabaRugi")

            ' TempA is a TEMPORARY table, visible only to the session that created it. The later
            ' batch that reads and drops it must therefore run on the same connection.
            sSQL = "CREATE TEMPORARY TABLE TempA(TRACKING int NULL,CUST nvarchar(50) NULL,PELANGGAN nvarchar(50) NULL,SALESMAN nvarchar(50) NULL,NO_FAKTUR nvarchar(50) NULL," & vbCrLf
            sSQL += "REF nvarchar(50) NULL,TGL datetime NULL,BRG nvarchar(50) NULL,SN nvarchar(50) NULL,GD nvarchar(50) NULL," & vbCrLf
            sSQL += "QTY int NULL,HARGA float NULL,PENDAPATAN float NULL,HPP float NULL,LABARUGI float NULL,LAIN2 float NULL," & vbCrLf
            sSQL += "PN nvarchar(50) NULL,SORT1 nvarchar(50) NULL,SORT2 nvarchar(50) NULL,SORT3 nvarchar(50) NULL,HARGA_BELI float NULL," & vbCrLf
            sSQL += "KLP nvarchar(50) NULL,KODE nvarchar(50) NULL,SORT4 nvarchar(50) NULL,HARGA_BELI_SN float NULL,HARGA_JUAL_SN float NULL," & vbCrLf
            sSQL += "QTY_SN int NULL,BUKTI nvarchar(20) NULL,KLP_CUST nvarchar(20) NULL);" & vbCrLf
            sSQL += vbCrLf

            ' INSERT ... SELECT maps columns by position, not by alias. So NPELANGGAN fills
            ' PELANGGAN, NSALESMAN fills SALESMAN and HARGA_BELI_ fills HARGA_BELI_SN. All three
            ' branches must keep these 23 columns in this order.
            sSQL += "INSERT INTO TempA(TRACKING,CUST,PELANGGAN,SALESMAN,NO_FAKTUR,REF,TGL,BRG,SN,GD,QTY,HARGA,HPP,PN,HARGA_BELI,KLP,KODE,LAIN2,HARGA_JUAL_SN,QTY_SN,BUKTI,HARGA_BELI_SN,KLP_CUST)" & vbCrLf
            sSQL += vbCrLf

            sSQL += "SELECT * FROM(" & vbCrLf
            sSQL += "SELECT * FROM(" & vbCrLf
            ' DISC is a percentage. For example, HARGA 100000 with DISC 10 gives 100000 - 10000 =
            ' 90000 per unit. A NULL HPP becomes 0.
            sSQL += "SELECT B.TRACKING,A.PELANGGAN AS CUST,MPelanggan.NAMA AS NPELANGGAN,MSalesman.NAMA AS NSALESMAN,A.NO_FAKTUR,A.REF,A.TGL,B.NAMA AS BRG,C.SN,B.GD,B.QTY,B.HARGA - (B.HARGA * (B.DISC/100)) AS HARGA,IFNULL(B.HPP,0) AS HPP,MBarang.PN,MBarang.BELI AS HARGA_BELI,B.KLP,B.KODE,0 AS LAIN2," & vbCrLf
            ' A tracked line (TRACKING=1) counts as one unit per serial at the unit price. An
            ' untracked line carries its total: with 90000 and QTY 3 it yields HARGA_JUAL_SN
            ' 270000 and QTY_SN 3, and purchase cost BELI*3. For tracked lines the cost stays 0
            ' here and is filled per serial later.
            sSQL += "CASE WHEN B.TRACKING=1 THEN B.HARGA - (B.HARGA * (B.DISC/100)) ELSE (B.HARGA - (B.HARGA * (B.DISC/100))) * B.QTY END AS HARGA_JUAL_SN,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY_SN,'' AS BUKTI, " & vbCrLf
            sSQL += "CASE WHEN B.TRACKING=1 THEN 0 ELSE MBarang.BELI * B.QTY END AS HARGA_BELI_,MPelanggan.KLP AS KLP_CUST" & vbCrLf
            sSQL += "FROM TJualA A " & vbCrLf
            sSQL += "INNER JOIN MPelanggan ON A.PELANGGAN=MPelanggan.KODE " & vbCrLf
            sSQL += "INNER JOIN MSalesman ON A.SALESMAN=MSalesman.KODE " & vbCrLf
            sSQL += "INNER JOIN TJualB B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
            sSQL += "INNER JOIN MBarang ON B.KLP=MBarang.KLP AND B.KODE=MBarang.KODE " & vbCrLf
            ' The LEFT JOIN to the serial table repeats a tracked line once per serial. Untracked
            ' lines stay single, with SN NULL.
            sSQL += "LEFT JOIN TJualC C ON B.NO_FAKTUR=C.NO_FAKTUR AND B.KLP=C.KLP AND B.KODE=C.KODE " & vbCrLf
            ' DATE() drops the time part, and BETWEEN is inclusive, so rows on both the from and
            ' to days are included.
            sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & Format((dtTgl_d.DateTime), "yyyy/MM/dd") & "' AND '" & Format((dtTgl_s.DateTime), "yyyy/MM/dd") & "' " & vbCrLf
            ' sWhere returns conditions that each start with AND, so they extend this WHERE clause
            ' directly. An empty result leaves only the date filter.
            sSQL += sWhere()
            sSQL += ") TB1" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf

            ' The TGantiRetur branch mirrors the sales branch column for column, so its rows are
            ' added with the same pricing rules.
            sSQL += "SELECT * FROM(" & vbCrLf
            sSQL += "SELECT B.TRACKING,A.PELANGGAN AS CUST,MPelanggan.NAMA AS NPELANGGAN,MSalesman.NAMA AS NSALESMAN,A.NO_FAKTUR,A.REF,A.TGL,B.NAMA AS BRG,C.SN,B.GD,B.QTY,B.HARGA - (B.HARGA * (B.DISC/100)) AS HARGA,IFNULL(B.HPP,0) AS HPP,MBarang.PN,MBarang.BELI AS HARGA_BELI,B.KLP,B.KODE,0 AS LAIN2," & vbCrLf
            sSQL += "CASE WHEN B.TRACKING=1 THEN B.HARGA - (B.HARGA * (B.DISC/100)) ELSE (B.HARGA - (B.HARGA * (B.DISC/100))) * B.QTY END AS HARGA_JUAL_SN,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY_SN,'' AS BUKTI, " & vbCrLf
            sSQL += "CASE WHEN B.TRACKING=1 THEN 0 ELSE MBarang.BELI * B.QTY END AS HARGA_BELI_,MPelanggan.KLP AS KLP_CUST" & vbCrLf
            sSQL += "FROM TGantiReturA A " & vbCrLf
            sSQL += "INNER JOIN MPelanggan ON A.PELANGGAN=MPelanggan.KODE " & vbCrLf
            sSQL += "INNER JOIN MSalesman ON A.SALESMAN=MSalesman.KODE " & vbCrLf
            sSQL += "INNER JOIN TGantiReturB B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
            sSQL += "INNER JOIN MBarang ON B.KLP=MBarang.KLP AND B.KODE=MBarang.KODE " & vbCrLf
            sSQL += "LEFT JOIN TGantiReturC C ON B.NO_FAKTUR=C.NO_FAKTUR AND B.KLP=C.KLP AND B.KODE=C.KODE " & vbCrLf
            sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & Format((dtTgl_d.DateTime), "yyyy/MM/dd") & "' AND '" & Format((dtTgl_s.DateTime), "yyyy/MM/dd") & "' " & vbCrLf
            sSQL += sWhere()
            sSQL += ") TB2" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf

            sSQL += "SELECT * FROM(" & vbCrLf
            ' TTukarSNJual rows are always tracked, with quantity 1. The row's own HARGA serves as
            ' price, HPP and HARGA_JUAL_SN. The salesman and customer group are blank, and CUST
            ' comes from the customer master's KODE.
            sSQL += "select 1 AS TRACKING,B.KODE AS CUST,A.PELANGGAN AS NPELANGGAN,'' AS NSALESMAN,A.NO_FAKTUR,A.REF,A.TGL,A.NAMA2,A.SN2 AS SN," & vbCrLf
            sSQL += "A.GD2 AS GD,1 AS QTY,A.HARGA,A.HARGA AS HPP,C.PN,C.HBELI AS HARGA_BELI,A.KLP,A.KODE,0 AS LAIN2,A.HARGA AS HARGA_JUAL_SN," & vbCrLf
            sSQL += "1 AS QTY_SN,'' AS BUKTI,0 AS HARGA_BELI_,'' AS KLP_CUST from TTukarSNJual A " & vbCrLf
            ' This table stores the customer name, so the master is joined on NAMA to obtain the
            ' code that sWhere2 filters on.
            sSQL += "INNER JOIN MPelanggan B ON A.PELANGGAN=B.NAMA " & vbCrLf
            sSQL += "INNER JOIN MBarang C ON A.KLP=C.KLP AND A.KODE=C.KODE" & vbCrLf
            sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & Format((dtTgl_d.DateTime), "yyyy/MM/dd") & "' AND '" & Format((dtTgl_s.DateTime), "yyyy/MM/dd") & "' " & vbCrLf
            sSQL += sWhere2()
            sSQL += ") TB3" & vbCrLf
            sSQL += ") TBA" & vbCrLf
            ' The rows are inserted in item-name order across all three branches.
            sSQL += "ORDER BY TBA.BRG;" & vbCrLf

            ' The progress form is shown before the long INSERT runs.
            frmProgress2.Show()

            ExecuteSQL(sSQL)

            sSQL = "INSERT INTO LLabaRugi(SORT1,SORT2,SORT3,SORT4,TRACKING,PELANGGAN,SALESMAN,NO_FAKTUR,REF,TGL,BRG,SN,GD,QTY,HARGA,HPP,PN,HARGA_BELI,KLP,KODE,LAIN2,HARGA_JUAL_SN,QTY_SN,BUKTI,HARGA_BELI_SN)" & vbCrLf
            ' The sort expressions refer to TempA, which is why they are built as strings and run
            ' here. A tracked row takes the matched serial's purchase HPP, or 0 when none matches.
            ' An untracked row keeps the quantity-times-BELI cost from the first batch.
            sSQL = sSQL & "SELECT " & sSort1 & " AS SORT1," & sSort2 & " AS SORT2," & sSort3 & " AS SORT3," & sSort4 & " AS SORT4,TempA.TRACKING,TempA.PELANGGAN,TempA.SALESMAN,TempA.NO_FAKTUR,TempA.REF,TempA.TGL,TempA.BRG,TempA.SN,TempA.GD,TempA.QTY,TempA.HARGA,TempA.HPP,TempA.PN,TempA.HARGA_BELI,TempA.KLP,TempA.KODE,TempA.LAIN2,TempA.HARGA_JUAL_SN,TempA.QTY_SN,TempA.BUKTI,CASE WHEN TempA.TRACKING=1 THEN IFNULL(TB2.HPP,0) ELSE TempA.HARGA_BELI_SN END AS HARGA_BELI_SN FROM TempA" & vbCrLf
            sSQL += "Left Join" & vbCrLf
            ' The serial cost sources are purchases, opening stock and received returns. Each unit
            ' cost is net of its line discount, using the same formula as the sales side.
            sSQL += "(SELECT T1.HPP,T1.SN FROM(" & vbCrLf
            sSQL += "SELECT A2.TGL,B2.HARGA - (B2.HARGA * (B2.DISC / 100)) AS HPP,C2.SN FROM TBeliA A2 INNER JOIN TBeliB B2 ON A2.NO_FAKTUR=B2.NO_FAKTUR INNER JOIN TBeliC C2 ON B2.NO_FAKTUR=C2.NO_FAKTUR AND B2.KLP=C2.KLP AND B2.KODE=C2.KODE " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT A2.TGL,B2.HARGA - (B2.HARGA * (B2.DISC / 100)) AS HPP,C2.SN FROM TPersediaanAwalA A2 INNER JOIN TPersediaanAwalB B2 ON A2.NO_FAKTUR=B2.NO_FAKTUR INNER JOIN TPersediaanAwalC C2 ON B2.NO_FAKTUR=C2.NO_FAKTUR AND B2.KLP=C2.KLP AND B2.KODE=C2.KODE " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT A2.TGL,B2.HARGA - (B2.HARGA * (B2.DISC / 100)) AS HPP,C2.SN FROM TTerimaReturA A2 INNER JOIN TTerimaReturB B2 ON A2.NO_FAKTUR=B2.NO_FAKTUR INNER JOIN TTerimaReturC C2 ON B2.NO_FAKTUR=C2.NO_FAKTUR AND B2.KLP=C2.KLP AND B2.KODE=C2.KODE " & vbCrLf
            ' The join is on SN alone. A serial found in more than one source row produces one
            ' LLabaRugi row per match, and untracked rows with NULL SN match nothing.
            sSQL += ") T1 ) TB2 on TempA.SN=TB2.SN;" & vbCrLf
            sSQL += vbCrLf
            ' TempA is dropped in the same batch once its rows are copied.
            sSQL += "DROP TABLE TempA;" & vbCrLf

            ExecuteSQL(sSQL)
            ' The procedure is called only after LLabaRugi has been filled.
            sSQL = "CALL sp_labarugi()"
            ExecuteSQL(sSQL)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Doubles backslashes and single quotes so the value stays inside a single-quoted MySQL
    ''' literal. For example, O'Neil becomes O''Neil and a\b becomes a\\b. Nothing becomes "".
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Builds the filters for the two branches aliased A (header), B (lines) and MBarang. Each
    ''' condition starts with AND and ends with a line break.
    ''' </summary>
    Private Function sWhere() As String
        Dim sResult As String = ""

        If txtPelanggan_s.Text = "" Then
            ' With no upper customer code, the range runs from the lower code to 'ZZZ'. For
            ' example, C01 gives BETWEEN 'C01' AND 'ZZZ'. An empty lower bound starts the range
            ' from ''.
            sResult &= "AND (A.PELANGGAN BETWEEN '" & SqlText(txtPelanggan_d.Text) & "' AND 'ZZZ')" & vbCrLf
        Else
            sResult &= "AND (A.PELANGGAN BETWEEN '" & SqlText(txtPelanggan_d.Text) & "' AND '" & SqlText(txtPelanggan_s.Text) & "')" & vbCrLf
        End If

        If txtSalesman.Text <> "" Then
            sResult &= "AND A.SALESMAN='" & SqlText(txtSalesman.Text) & "' " & vbCrLf
        End If

        If txtGD.Text <> "" Then
            sResult &= "AND B.GD='" & SqlText(txtGD.Text) & "' " & vbCrLf
        End If

        ' With only the first invoice box filled, the match is exact. With both filled, it is a
        ' range. With only the second filled, no invoice filter is added.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sResult &= "AND A.NO_FAKTUR='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
        ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
            sResult &= "AND A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' " & vbCrLf
        End If

        ' A part number takes precedence: once it is given, the item code and group boxes are
        ' ignored. Text containing % is used as the user's own LIKE pattern; otherwise it is
        ' wrapped to match anywhere, so ABC becomes '%ABC%'.
        If txtPN.Text <> "" Then
            If txtPN.Text.Contains("%") Then
                sResult &= "AND MBarang.PN LIKE '" & SqlText(txtPN.Text) & "' " & vbCrLf
            Else
                sResult &= "AND MBarang.PN LIKE '%" & SqlText(txtPN.Text) & "%' " & vbCrLf
            End If
        Else
            If txtKodeBarang.Text <> "" Then
                ' The item code is matched together with the group box, so a code with an empty
                ' group filters on KLP=''.
                sResult &= "AND B.KLP='" & SqlText(txtKlpBarang.Text) & "' AND B.KODE='" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    ' With only a group given, its INISIAL is looked up. Every group whose INISIAL
                    ' starts with it is then included, and the lookup's default value is used when
                    ' no group matches.
                    Dim Inisial As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    sResult &= "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(Inisial) & "%')" & vbCrLf
                End If
            End If
        End If

        Return sResult
    End Function

    ''' <summary>
    ''' Applies the same filters to the TTukarSNJual branch, aliased A (swap row), B (customer
    ''' master) and C (MBarang). The customer range is checked on the master's KODE.
    ''' </summary>
    Private Function sWhere2() As String
        Dim sResult As String = ""

        If txtPelanggan_s.Text = "" Then
            sResult &= "AND (B.KODE BETWEEN '" & SqlText(txtPelanggan_d.Text) & "' AND 'ZZZ')" & vbCrLf
        Else
            sResult &= "AND (B.KODE BETWEEN '" & SqlText(txtPelanggan_d.Text) & "' AND '" & SqlText(txtPelanggan_s.Text) & "')" & vbCrLf
        End If

        If txtSalesman.Text <> "" Then
        End If

        If txtGD.Text <> "" Then
            ' Here the warehouse is checked against GD2, the column that this branch inserts as
            ' GD.
            sResult &= "AND A.GD2='" & SqlText(txtGD.Text) & "' " & vbCrLf
        End If

        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sResult &= "AND A.NO_FAKTUR='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
        ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
            sResult &= "AND A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' " & vbCrLf
        End If

        If txtPN.Text <> "" Then
            If txtPN.Text.Contains("%") Then
                sResult &= "AND C.PN LIKE '" & SqlText(txtPN.Text) & "' " & vbCrLf
            Else
                sResult &= "AND C.PN LIKE '%" & SqlText(txtPN.Text) & "%' " & vbCrLf
            End If
        Else
            If txtKodeBarang.Text <> "" Then
                ' The item code and group are matched on the swap row itself, because this branch
                ' has no line table.
                sResult &= "AND A.KLP='" & SqlText(txtKlpBarang.Text) & "' AND A.KODE='" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    Dim Inisial As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    sResult &= "AND A.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(Inisial) & "%')" & vbCrLf
                End If
            End If
        End If

        Return sResult
    End Function

End Class
