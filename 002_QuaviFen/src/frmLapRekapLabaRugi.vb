' Builds a profit-and-loss recap for the chosen period and filters. Sales, replacement-return and
' serial-exchange rows are gathered into the temporary table TempA, then copied into LLabaRugi
' with four grouping keys and a per-serial purchase cost, and finally sp_labarugi is called.
' CreateTempTable drives the run. sWhere and sWhere2 turn the same filter boxes into AND-prefixed
' SQL fragments for the two differently shaped source queries. Order matters: LLabaRugi is emptied
' first, TempA must be filled before the copy reads it, and the procedure runs last.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient
Partial Public Class frmLapRekapLabaRugi
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub CreateTempTable()
        Try
            ' Each grouping key is an SQL expression pasted verbatim into the later copy
            ' statement. Within each set of nine check boxes the first checked one wins. With none
            ' checked the key stays the literal '', so every row falls into one group.
            Dim Sort1, Sort2, Sort3, Sort4 As String
            Sort1 = "''"
            If CheckEdit0.Checked = True Then
                Sort1 = "TempA.PELANGGAN"
            ElseIf CheckEdit1.Checked = True Then
                ' Resolves the row's customer-group code to its name through a per-row subquery
                ' against TempA.
                Sort1 = "(SELECT NAMA FROM MKLPPELANGGAN WHERE KODE=TempA.KLP_CUST)"
            ElseIf CheckEdit2.Checked = True Then
                Sort1 = "TempA.SALESMAN"
            ElseIf CheckEdit3.Checked = True Then
                Sort1 = "TempA.NO_FAKTUR"
            ElseIf CheckEdit4.Checked = True Then
                Sort1 = "TempA.REF"
            ElseIf CheckEdit5.Checked = True Then
                ' The date is turned into year/month/day text so that sorting the text columns
                ' follows calendar order.
                Sort1 = "DATE_FORMAT(TempA.TGL,'%Y/%m/%d')"
            ElseIf CheckEdit6.Checked = True Then
                Sort1 = "TempA.BRG"
            ElseIf CheckEdit7.Checked = True Then
                ' Group code and group name are joined with " - " so the key both sorts by code
                ' and shows the name.
                Sort1 = "CONCAT(TempA.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=TempA.KLP))"
            ElseIf CheckEdit8.Checked = True Then
                Sort1 = "(SELECT NAMA FROM MGUDANG WHERE KODE=TempA.GD)"
            End If

            Sort2 = "''"
            If CheckEdit9.Checked = True Then
                Sort2 = "TempA.PELANGGAN"
            ElseIf CheckEdit10.Checked = True Then
                Sort2 = "(SELECT NAMA FROM MKLPPELANGGAN WHERE KODE=TempA.KLP_CUST)"
            ElseIf CheckEdit11.Checked = True Then
                Sort2 = "TempA.SALESMAN"
            ElseIf CheckEdit12.Checked = True Then
                Sort2 = "TempA.NO_FAKTUR"
            ElseIf CheckEdit13.Checked = True Then
                Sort2 = "TempA.REF"
            ElseIf CheckEdit14.Checked = True Then
                Sort2 = "DATE_FORMAT(TempA.TGL,'%Y/%m/%d')"
            ElseIf CheckEdit15.Checked = True Then
                Sort2 = "TempA.BRG"
            ElseIf CheckEdit16.Checked = True Then
                Sort2 = "CONCAT(TempA.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=TempA.KLP))"
            ElseIf CheckEdit17.Checked = True Then
                Sort2 = "(SELECT NAMA FROM MGUDANG WHERE KODE=TempA.GD)"
            End If

            Sort3 = "''"
            If CheckEdit18.Checked = True Then
                Sort3 = "TempA.PELANGGAN"
            ElseIf CheckEdit19.Checked = True Then
                Sort3 = "(SELECT NAMA FROM MKLPPELANGGAN WHERE KODE=TempA.KLP_CUST)"
            ElseIf CheckEdit20.Checked = True Then
                Sort3 = "TempA.SALESMAN"
            ElseIf CheckEdit21.Checked = True Then
                Sort3 = "TempA.NO_FAKTUR"
            ElseIf CheckEdit22.Checked = True Then
                Sort3 = "TempA.REF"
            ElseIf CheckEdit23.Checked = True Then
                Sort3 = "DATE_FORMAT(TempA.TGL,'%Y/%m/%d')"
            ElseIf CheckEdit24.Checked = True Then
                Sort3 = "TempA.BRG"
            ElseIf CheckEdit25.Checked = True Then
                Sort3 = "CONCAT(TempA.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=TempA.KLP))"
            ElseIf CheckEdit26.Checked = True Then
                Sort3 = "(SELECT NAMA FROM MGUDANG WHERE KODE=TempA.GD)"
            End If

            Sort4 = "''"
            If CheckEdit27.Checked = True Then
                Sort4 = "TempA.PELANGGAN"
            ElseIf CheckEdit28.Checked = True Then
                Sort4 = "(SELECT NAMA FROM MKLPPELANGGAN WHERE KODE=TempA.KLP_CUST)"
            ElseIf CheckEdit29.Checked = True Then
                Sort4 = "TempA.SALESMAN"
            ElseIf CheckEdit30.Checked = True Then
                Sort4 = "TempA.NO_FAKTUR"
            ElseIf CheckEdit31.Checked = True Then
                Sort4 = "TempA.REF"
            ElseIf CheckEdit32.Checked = True Then
                Sort4 = "DATE_FORMAT(TempA.TGL,'%Y/%m/%d')"
            ElseIf CheckEdit33.Checked = True Then
                Sort4 = "TempA.BRG"
            ElseIf CheckEdit34.Checked = True Then
                Sort4 = "CONCAT(TempA.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=TempA.KLP))"
            ElseIf CheckEdit35.Checked = True Then
                Sort4 = "(SELECT NAMA FROM MGUDANG WHERE KODE=TempA.GD)"
            End If

            ' Results from any earlier run are removed, so each run rebuilds the report table from
            ' scratch.
            ExecuteSQL("DELETE FROM LLabaRugi")

            ' Dropping first lets CREATE succeed even if a TempA from an earlier run is still
            ' present in the session.
            sSQL = "DROP TEMPORARY TABLE IF EXISTS TempA;" & vbCrLf
            sSQL += "CREATE TEMPORARY TABLE TempA(TRACKING int NULL,CUST nvarchar(50) NULL,PELANGGAN nvarchar(50) NULL,SALESMAN nvarchar(50) NULL,NO_FAKTUR nvarchar(50) NULL," & vbCrLf
            sSQL += "REF nvarchar(50) NULL,TGL datetime NULL,BRG nvarchar(50) NULL,SN nvarchar(50) NULL,GD nvarchar(50) NULL," & vbCrLf
            sSQL += "QTY int NULL,HARGA float NULL,PENDAPATAN float NULL,HPP float NULL,LABARUGI float NULL,LAIN2 float NULL," & vbCrLf
            sSQL += "PN nvarchar(50) NULL,SORT1 nvarchar(50) NULL,SORT2 nvarchar(50) NULL,SORT3 nvarchar(50) NULL,HARGA_BELI float NULL," & vbCrLf
            sSQL += "KLP nvarchar(50) NULL,KODE nvarchar(50) NULL,SORT4 nvarchar(50) NULL,HARGA_BELI_SN float NULL,HARGA_JUAL_SN float NULL," & vbCrLf
            ' PENDAPATAN and LABARUGI are not in the insert column list below, so they stay NULL
            ' in TempA.
            sSQL += "QTY_SN int NULL,BUKTI nvarchar(20) NULL,KLP_CUST nvarchar(20) NULL);" & vbCrLf
            sSQL += vbCrLf
            ' INSERT ... SELECT maps columns by position, not by alias. Aliases such as NPELANGGAN
            ' or HARGA_BELI_ land in PELANGGAN and HARGA_BELI_SN, so all three UNION branches must
            ' keep this exact column order.
            sSQL += "INSERT INTO TempA(TRACKING,CUST,PELANGGAN,SALESMAN,NO_FAKTUR,REF,TGL,BRG,SN,GD,QTY,HARGA,HPP,PN,HARGA_BELI,KLP,KODE,LAIN2,HARGA_JUAL_SN,QTY_SN,BUKTI,HARGA_BELI_SN,KLP_CUST)" & vbCrLf
            sSQL += vbCrLf
            sSQL += "SELECT * FROM(" & vbCrLf
            sSQL += "SELECT * FROM(" & vbCrLf
            ' HARGA is the unit price net of its percentage discount. For example, HARGA 100000
            ' with DISC 10 gives 100000 - 10000 = 90000.
            sSQL += "SELECT B.TRACKING,A.PELANGGAN AS CUST,MPelanggan.NAMA AS NPELANGGAN,MSalesman.NAMA AS NSALESMAN,A.NO_FAKTUR,A.REF,A.TGL,B.NAMA AS BRG,C.SN,B.GD,B.QTY,B.HARGA - (B.HARGA * (B.DISC/100)) AS HARGA,IFNULL(B.HPP,0) AS HPP,MBarang.PN,MBarang.BELI AS HARGA_BELI,B.KLP,B.KODE,0 AS LAIN2," & vbCrLf
            ' Serial-tracked lines (TRACKING=1) count one unit per row: 90000 with QTY_SN 1. Other
            ' lines carry the whole line: QTY 3 gives 270000 with QTY_SN 3.
            sSQL += "CASE WHEN B.TRACKING=1 THEN B.HARGA - (B.HARGA * (B.DISC/100)) ELSE (B.HARGA - (B.HARGA * (B.DISC/100))) * B.QTY END AS HARGA_JUAL_SN,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY_SN,'' AS BUKTI, " & vbCrLf
            ' Tracked lines get 0 here as a placeholder; the copy step later replaces it with the
            ' cost found for each serial.
            sSQL += "CASE WHEN B.TRACKING=1 THEN 0 ELSE MBarang.BELI * B.QTY END AS HARGA_BELI_,MPelanggan.KLP AS KLP_CUST" & vbCrLf
            sSQL += "FROM TJualA A " & vbCrLf
            sSQL += "INNER JOIN MPelanggan ON A.PELANGGAN=MPelanggan.KODE " & vbCrLf
            sSQL += "INNER JOIN MSalesman ON A.SALESMAN=MSalesman.KODE " & vbCrLf
            sSQL += "INNER JOIN TJualB B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
            sSQL += "INNER JOIN MBarang ON B.KLP=MBarang.KLP AND B.KODE=MBarang.KODE " & vbCrLf
            ' The LEFT JOIN yields one row per serial for tracked items, so a line of 3 serials
            ' becomes 3 rows, each with QTY 3 but QTY_SN 1. Lines without serial rows still appear
            ' once, with SN NULL.
            sSQL += "LEFT JOIN TJualC C ON B.NO_FAKTUR=C.NO_FAKTUR AND B.KLP=C.KLP AND B.KODE=C.KODE " & vbCrLf
            ' DATE() drops the time part, so both ends of the range include whole days.
            sSQL += "WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            ' The fragment starts with AND, so it can only follow an existing WHERE condition.
            sSQL += sWhere()
            sSQL += ") TB1" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT * FROM(" & vbCrLf
            ' Replacement-return documents use the same column shape and filters as sales, so the
            ' UNION ALL lines up column by column.
            sSQL += "SELECT B.TRACKING,A.PELANGGAN AS CUST,MPelanggan.NAMA AS NPELANGGAN,MSalesman.NAMA AS NSALESMAN,A.NO_FAKTUR,A.REF,A.TGL,B.NAMA AS BRG,C.SN,B.GD,B.QTY,B.HARGA - (B.HARGA * (B.DISC/100)) AS HARGA,IFNULL(B.HPP,0) AS HPP,MBarang.PN,MBarang.BELI AS HARGA_BELI,B.KLP,B.KODE,0 AS LAIN2," & vbCrLf
            sSQL += "CASE WHEN B.TRACKING=1 THEN B.HARGA - (B.HARGA * (B.DISC/100)) ELSE (B.HARGA - (B.HARGA * (B.DISC/100))) * B.QTY END AS HARGA_JUAL_SN,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY_SN,'' AS BUKTI, " & vbCrLf
            sSQL += "CASE WHEN B.TRACKING=1 THEN 0 ELSE MBarang.BELI * B.QTY END AS HARGA_BELI_,MPelanggan.KLP AS KLP_CUST" & vbCrLf
            sSQL += "FROM TGantiReturA A " & vbCrLf
            sSQL += "INNER JOIN MPelanggan ON A.PELANGGAN=MPelanggan.KODE " & vbCrLf
            sSQL += "INNER JOIN MSalesman ON A.SALESMAN=MSalesman.KODE " & vbCrLf
            sSQL += "INNER JOIN TGantiReturB B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
            sSQL += "INNER JOIN MBarang ON B.KLP=MBarang.KLP AND B.KODE=MBarang.KODE " & vbCrLf
            sSQL += "LEFT JOIN TGantiReturC C ON B.NO_FAKTUR=C.NO_FAKTUR AND B.KLP=C.KLP AND B.KODE=C.KODE " & vbCrLf
            sSQL += "WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            sSQL += sWhere()
            sSQL += ") TB2" & vbCrLf

            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT * FROM(" & vbCrLf
            ' Serial-exchange rows always describe one serial: QTY and QTY_SN are 1, and HPP
            ' equals the price. The customer is stored by name, so the join on MPelanggan.NAMA
            ' recovers the code used as CUST. KLP_CUST is left blank.
            sSQL += "select 1 AS TRACKING,B.KODE AS CUST,A.PELANGGAN AS NPELANGGAN,'' AS NSALESMAN,A.NO_FAKTUR,A.REF,A.TGL,A.NAMA2,A.SN2 AS SN," & vbCrLf
            sSQL += "A.GD2 AS GD,1 AS QTY,A.HARGA,A.HARGA AS HPP,C.PN,C.HBELI AS HARGA_BELI,A.KLP,A.KODE,0 AS LAIN2,A.HARGA AS HARGA_JUAL_SN," & vbCrLf
            sSQL += "1 AS QTY_SN,'' AS BUKTI,0 AS HARGA_BELI_,'' AS KLP_CUST from TTukarSNJual A " & vbCrLf
            sSQL += "INNER JOIN MPelanggan B ON A.PELANGGAN=B.NAMA " & vbCrLf
            sSQL += "INNER JOIN MBarang C ON A.KLP=C.KLP AND A.KODE=C.KODE" & vbCrLf
            sSQL += "WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            ' This branch has its own fragment because its columns live on different aliases
            ' (A.GD2, B.KODE, C.PN).
            sSQL += sWhere2()
            sSQL += ") TB3" & vbCrLf
            sSQL += ") TBA" & vbCrLf
            sSQL += "ORDER BY TBA.BRG;" & vbCrLf

            ' The progress form is opened before the long insert runs; it is not closed in this
            ' method.
            My.Forms.frmProgress2.Show()
            ExecuteSQL(sSQL)

            ' This second batch reads TempA, so it must run after the first batch has filled it.
            sSQL = "INSERT INTO LLabaRugi(SORT1,SORT2,SORT3,SORT4,TRACKING,PELANGGAN,SALESMAN,NO_FAKTUR,REF,TGL,BRG,SN,GD,QTY,HARGA,HPP,PN,HARGA_BELI,KLP,KODE,LAIN2,HARGA_JUAL_SN,QTY_SN,BUKTI,HARGA_BELI_SN)" & vbCrLf
            ' The sort expressions are evaluated against TempA here, which is why KLP_CUST, KLP
            ' and GD are kept in TempA even though KLP_CUST is not copied. For tracked rows the
            ' serial's looked-up cost is used, or 0 when no source record has that serial; other
            ' rows keep BELI * QTY.
            sSQL += "SELECT " & Sort1 & " AS SORT1," & Sort2 & " AS SORT2," & Sort3 & " AS SORT3," & Sort4 & " AS SORT4,TempA.TRACKING,TempA.PELANGGAN,TempA.SALESMAN,TempA.NO_FAKTUR,TempA.REF,TempA.TGL,TempA.BRG,TempA.SN,TempA.GD,TempA.QTY,TempA.HARGA,TempA.HPP,TempA.PN,TempA.HARGA_BELI,TempA.KLP,TempA.KODE,TempA.LAIN2,TempA.HARGA_JUAL_SN,TempA.QTY_SN,TempA.BUKTI,CASE WHEN TempA.TRACKING=1 THEN IFNULL(TB2.HPP,0) ELSE TempA.HARGA_BELI_SN END AS HARGA_BELI_SN FROM TempA" & vbCrLf
            sSQL += "Left Join" & vbCrLf
            ' The serial cost comes from purchases, opening stock and received returns, each net
            ' of discount. A serial found more than once across these sources takes the cost of
            ' its latest record.
            sSQL += "(SELECT SUBSTRING_INDEX(GROUP_CONCAT(T1.HPP ORDER BY T1.TGL DESC),',',1)+0 AS HPP,T1.SN FROM(" & vbCrLf
            sSQL += "SELECT A2.TGL,B2.HARGA - (B2.HARGA * (B2.DISC / 100)) AS HPP,C2.SN FROM TBeliA A2 INNER JOIN TBeliB B2 ON A2.NO_FAKTUR=B2.NO_FAKTUR INNER JOIN TBeliC C2 ON B2.NO_FAKTUR=C2.NO_FAKTUR AND B2.KLP=C2.KLP AND B2.KODE=C2.KODE " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT A2.TGL,B2.HARGA - (B2.HARGA * (B2.DISC / 100)) AS HPP,C2.SN FROM TPersediaanAwalA A2 INNER JOIN TPersediaanAwalB B2 ON A2.NO_FAKTUR=B2.NO_FAKTUR INNER JOIN TPersediaanAwalC C2 ON B2.NO_FAKTUR=C2.NO_FAKTUR AND B2.KLP=C2.KLP AND B2.KODE=C2.KODE " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT A2.TGL,B2.HARGA - (B2.HARGA * (B2.DISC / 100)) AS HPP,C2.SN FROM TTerimaReturA A2 INNER JOIN TTerimaReturB B2 ON A2.NO_FAKTUR=B2.NO_FAKTUR INNER JOIN TTerimaReturC C2 ON B2.NO_FAKTUR=C2.NO_FAKTUR AND B2.KLP=C2.KLP AND B2.KODE=C2.KODE " & vbCrLf
            ' The lookup is joined on SN alone, so rows whose SN is NULL find no match and fall
            ' back to 0 through IFNULL.
            sSQL += ") T1 GROUP BY T1.SN) TB2 on TempA.SN=TB2.SN;" & vbCrLf

            sSQL += vbCrLf
            ' TempA is dropped in the same batch as the copy, after it has been read.
            sSQL += "DROP TABLE TempA;" & vbCrLf
            ExecuteSQL(sSQL)

            ' The stored procedure is called only after LLabaRugi holds the new rows.
            sSQL = "CALL sp_labarugi()"
            ExecuteSQL(sSQL)

        Catch ex As Exception
            ' Any failure shows its message and skips the remaining steps, so LLabaRugi may be
            ' left emptied or only partly filled.
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the filter for the sales and replacement-return branches from the form's text boxes.
    ''' Every fragment begins with AND and ends with a line break.
    ''' </summary>
    Private Function sWhere() As String
        sWhere = ""
        If txtPelanggan_s.Text = "" Then
            ' With no upper customer bound, 'ZZZ' is used as the top of the text range, so codes
            ' from the lower bound upward are included.
            sWhere = sWhere & "AND (A.PELANGGAN BETWEEN '" & MySqlHelper.EscapeString(txtPelanggan_d.Text) & "' AND 'ZZZ')" & vbCrLf
        Else
            sWhere = sWhere & "AND (A.PELANGGAN BETWEEN '" & MySqlHelper.EscapeString(txtPelanggan_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtPelanggan_s.Text) & "')" & vbCrLf
        End If
        ' Salesman and warehouse are exact matches, applied only when filled in.
        If txtSalesman.Text <> "" Then sWhere = sWhere & "AND A.SALESMAN='" & MySqlHelper.EscapeString(txtSalesman.Text) & "' " & vbCrLf
        If txtGD.Text <> "" Then sWhere = sWhere & "AND B.GD='" & MySqlHelper.EscapeString(txtGD.Text) & "' " & vbCrLf

        ' A lower invoice number alone means an exact invoice; both numbers mean an inclusive
        ' range. An upper number alone adds no invoice condition.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sWhere = sWhere & "AND A.NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' " & vbCrLf
        ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
            sWhere = sWhere & "AND A.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtFaktur_s.Text) & "' " & vbCrLf
        End If

        ' A part number takes priority over item code and item group. If the user typed % it is
        ' used as the pattern as given; otherwise it is wrapped as %text% to match anywhere.
        If txtPN.Text <> "" Then
            If txtPN.Text.Contains("%") = True Then
                sWhere = sWhere & "AND MBarang.PN LIKE '" & MySqlHelper.EscapeString(txtPN.Text) & "' " & vbCrLf
            Else
                sWhere = sWhere & "AND MBarang.PN LIKE '%" & MySqlHelper.EscapeString(txtPN.Text) & "%' " & vbCrLf
            End If
        Else
            ' An item code is matched together with its group, since items are keyed by the pair
            ' KLP and KODE.
            If txtKodeBarang.Text <> "" Then
                sWhere = sWhere & "AND B.KLP='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "' AND B.KODE='" & MySqlHelper.EscapeString(txtKodeBarang.Text) & "' " & vbCrLf
            ElseIf txtKlpBarang.Text <> "" Then
                ' With only a group given, its INISIAL is looked up, and every group whose INISIAL
                ' starts with that text is included. For example, INISIAL "HP" also takes in a
                ' group whose INISIAL is "HPX".
                Dim sNama As String = GetFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "INISIAL", "").ToString()
                sWhere = sWhere & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & MySqlHelper.EscapeString(sNama) & "%')" & vbCrLf
            End If
        End If
    End Function
    ''' <summary>
    ''' Builds the same filters for the serial-exchange branch, mapped to that query's aliases. It
    ''' has no salesman condition, because that branch carries an empty salesman.
    ''' </summary>
    Private Function sWhere2() As String
        sWhere2 = ""
        If txtPelanggan_s.Text = "" Then
            ' B here is MPelanggan, so the customer range is tested on the customer code recovered
            ' through the name join.
            sWhere2 = sWhere2 & "AND (B.KODE BETWEEN '" & MySqlHelper.EscapeString(txtPelanggan_d.Text) & "' AND 'ZZZ')" & vbCrLf
        Else
            sWhere2 = sWhere2 & "AND (B.KODE BETWEEN '" & MySqlHelper.EscapeString(txtPelanggan_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtPelanggan_s.Text) & "')" & vbCrLf
        End If
        ' The warehouse filter uses GD2, the column this branch reports as GD.
        If txtGD.Text <> "" Then sWhere2 = sWhere2 & "AND A.GD2='" & MySqlHelper.EscapeString(txtGD.Text) & "' " & vbCrLf

        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sWhere2 = sWhere2 & "AND A.NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' " & vbCrLf
        ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
            sWhere2 = sWhere2 & "AND A.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtFaktur_s.Text) & "' " & vbCrLf
        End If

        If txtPN.Text <> "" Then
            If txtPN.Text.Contains("%") = True Then
                sWhere2 = sWhere2 & "AND C.PN LIKE '" & MySqlHelper.EscapeString(txtPN.Text) & "' " & vbCrLf
            Else
                sWhere2 = sWhere2 & "AND C.PN LIKE '%" & MySqlHelper.EscapeString(txtPN.Text) & "%' " & vbCrLf
            End If
        Else
            ' Item group and code come from the exchange row itself (A), matching the pair used in
            ' its join to MBarang.
            If txtKodeBarang.Text <> "" Then
                sWhere2 = sWhere2 & "AND A.KLP='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "' AND A.KODE='" & MySqlHelper.EscapeString(txtKodeBarang.Text) & "' " & vbCrLf
            ElseIf txtKlpBarang.Text <> "" Then
                Dim sNama As String = GetFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "INISIAL", "").ToString()
                sWhere2 = sWhere2 & "AND A.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & MySqlHelper.EscapeString(sNama) & "%')" & vbCrLf
            End If
        End If
    End Function
End Class
