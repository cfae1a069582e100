' Rebuilds the LTRLABARUGI reporting table for one date range from the linked
' TPENGEMBALIANSERVICEA header, B line and C component tables, computing a cost (HPP_SN) and a
' profit (LABA_RUGI) for each component row. Four groups of check boxes each pick an SQL
' expression that fills one sort column, SORT1 to SORT4, so the rows can be grouped by customer,
' customer group, invoice, reference, date, item, item group or warehouse. The method first
' empties the table and then runs one INSERT ... SELECT for TRACKING '2' components. When
' CheckEdit37 is ticked, it runs a second insert for TRACKING '3' components. Both inserts apply
' the same optional filters from the form's text boxes, with each typed value passed through
' MySqlHelper.EscapeString.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports MySql.Data.MySqlClient
Imports BELREVEX.CELLULAR

Partial Public Class frmLapRekapLabaRugiService
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The method reads every option and filter control at the moment it is called, and it returns
    ''' nothing. Its only result is the content of LTRLABARUGI, which a caller reads after it
    ''' finishes.
    ''' </summary>
    Private Sub NewCreateTempTable()
        Try
            ' Each group of four variables starts as the SQL literal '', so when no box in the
            ' group is ticked, the sort column holds the same constant on every row. In this group
            ' the variable that is written into SORT1 is T.
            Dim X As String = "''"
            Dim Y As String = "''"
            Dim S As String = "''"
            Dim T As String = "''"

            ' Because this is an ElseIf chain, the first ticked box in the group decides the
            ' expression, and any later ticked box in the same group has no effect.
            If CheckEdit0.Checked = True Then
                X = "MPELANGGAN.NAMA"
                S = "MPELANGGAN.NAMA"
                Y = "MSUPPLIER.NAMA"
                T = "MPELANGGAN.NAMA"
            ElseIf CheckEdit1.Checked = True Then
                ' LIMIT 1 keeps this scalar subquery to a single value. MySQL raises an error when
                ' a subquery used as a column returns more than one row.
                X = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
                S = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
                Y = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
                T = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
            ElseIf CheckEdit2.Checked = True Then
                X = "CONCAT(A.SALESMAN,' - ',IFNULL((SELECT NAMA FROM MSALESMAN WHERE KODE=A.SALESMAN),''))"
                S = "CONCAT(A.SALESMAN,' - ',IFNULL((SELECT NAMA FROM MSALESMAN WHERE KODE=A.SALESMAN),''))"
                ' For salesman grouping, T stays '', so SORT1 does not split rows by salesman. The
                ' INSERT also writes SALESMAN as ''.
                Y = "''"
                T = "''"
            ElseIf CheckEdit3.Checked = True Then
                X = "A.NO_FAKTUR"
                S = "A.NO_FAKTUR"
                Y = "A.NO_FAKTUR"
                T = "A.NO_FAKTUR"
            ElseIf CheckEdit4.Checked = True Then
                X = "A.REF"
                S = "A.REF"
                Y = "A.REF"
                T = "A.REF"
            ElseIf CheckEdit5.Checked = True Then
                ' Zero-padded year/month/day text sorts in calendar order. For example, month 02
                ' sorts before 11, whereas an unpadded "2" would sort after "11".
                X = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
                S = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
                Y = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
                T = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
            ElseIf CheckEdit6.Checked = True Then
                X = "B.NAMA"
                S = "A.NAMA2"
                Y = "B.NAMA"
                ' For item grouping, SORT1 gets C.NAMA, the component's own name, because the
                ' inserted item columns all come from C.
                T = "C.NAMA"
            ElseIf CheckEdit7.Checked = True Then
                X = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
                S = "CONCAT(A.KLP2, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=A.KLP2))"

                Y = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
                ' This produces text such as "code - group name". If the group code is missing
                ' from MKLPBARANG, the subquery gives NULL, and MySQL's CONCAT then returns NULL
                ' for the whole value.
                T = "CONCAT(C.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=C.KLP))"

            ElseIf CheckEdit8.Checked = True Then
                X = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
                S = "(SELECT NAMA FROM MGUDANG WHERE KODE=A.GD2)"
                Y = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
                ' Warehouse grouping looks up the name of the component's warehouse C.GD, which is
                ' the same column the txtGD filter tests.
                T = "(SELECT NAMA FROM MGUDANG WHERE KODE=C.GD)"
            End If

            Dim X2 As String = "''"
            Dim Y2 As String = "''"
            Dim S2 As String = "''"
            Dim T2 As String = "''"

            ' The second group repeats the first group's option order with CheckEdit9 to
            ' CheckEdit17 and fills SORT2 through T2.
            If CheckEdit9.Checked = True Then
                X2 = "MPELANGGAN.NAMA"
                S2 = "MPELANGGAN.NAMA"
                Y2 = "MSUPPLIER.NAMA"
                T2 = "MPELANGGAN.NAMA"
            ElseIf CheckEdit10.Checked = True Then
                X2 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
                S2 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
                Y2 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
                T2 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
            ElseIf CheckEdit11.Checked = True Then
                ' Unlike the first group, the salesman expression here is the name alone, without
                ' the code prefix; T2 still stays ''.
                X2 = "IFNULL((SELECT NAMA FROM MSALESMAN WHERE KODE=A.SALESMAN),'')"
                S2 = "IFNULL((SELECT NAMA FROM MSALESMAN WHERE KODE=A.SALESMAN),'')"
                Y2 = "''"
                T2 = "''"
            ElseIf CheckEdit12.Checked = True Then
                X2 = "A.NO_FAKTUR"
                S2 = "A.NO_FAKTUR"
                Y2 = "A.NO_FAKTUR"
                T2 = Y2
            ElseIf CheckEdit13.Checked = True Then
                X2 = "A.REF"
                S2 = "A.REF"
                Y2 = "A.REF"
                T2 = Y2
            ElseIf CheckEdit14.Checked = True Then
                X2 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
                S2 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
                Y2 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
                T2 = Y2
            ElseIf CheckEdit15.Checked = True Then
                X2 = "B.NAMA"
                S2 = "A.NAMA2"
                Y2 = "B.NAMA"
                T2 = "C.NAMA"
            ElseIf CheckEdit16.Checked = True Then
                X2 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
                S2 = "CONCAT(A.KLP2, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=A.KLP2))"

                Y2 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
                T2 = "CONCAT(C.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=C.KLP))"

            ElseIf CheckEdit17.Checked = True Then
                X2 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
                S2 = "(SELECT NAMA FROM MGUDANG WHERE KODE=A.GD2)"
                Y2 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
                T2 = "(SELECT NAMA FROM MGUDANG WHERE KODE=C.GD)"
            End If

            Dim X3 As String = "''"
            Dim Y3 As String = "''"
            Dim S3 As String = "''"
            Dim T3 As String = "''"

            ' The third group, CheckEdit18 to CheckEdit26, fills SORT3 through T3.
            If CheckEdit18.Checked = True Then
                X3 = "MPELANGGAN.NAMA"
                Y3 = "MPELANGGAN.NAMA"
                S3 = "MSUPPLIER.NAMA"
                T3 = "MPELANGGAN.NAMA"
            ElseIf CheckEdit19.Checked = True Then
                X3 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
                Y3 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
                S3 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
                T3 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
            ElseIf CheckEdit20.Checked = True Then
                X3 = "IFNULL((SELECT NAMA FROM MSALESMAN WHERE KODE=A.SALESMAN),'')"
                Y3 = "IFNULL((SELECT NAMA FROM MSALESMAN WHERE KODE=A.SALESMAN),'')"
                S3 = "''"
                T3 = "''"
            ElseIf CheckEdit21.Checked = True Then
                X3 = "A.NO_FAKTUR"
                Y3 = "A.NO_FAKTUR"
                S3 = "A.NO_FAKTUR"
                T3 = "A.NO_FAKTUR"
            ElseIf CheckEdit22.Checked = True Then
                X3 = "A.REF"
                Y3 = "A.REF"
                S3 = "A.REF"
                T3 = S3
            ElseIf CheckEdit23.Checked = True Then
                X3 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
                Y3 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
                S3 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
                T3 = S3
            ElseIf CheckEdit24.Checked = True Then
                X3 = "B.NAMA"
                Y3 = "A.NAMA2"
                S3 = "B.NAMA"
                T3 = "C.NAMA"
            ElseIf CheckEdit25.Checked = True Then
                X3 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
                Y3 = "CONCAT(A.KLP2, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=A.KLP2))"

                S3 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
                T3 = "CONCAT(C.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=C.KLP))"

            ElseIf CheckEdit26.Checked = True Then
                X3 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
                Y3 = "(SELECT NAMA FROM MGUDANG WHERE KODE=A.GD2)"
                S3 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
                T3 = "(SELECT NAMA FROM MGUDANG WHERE KODE=C.GD)"
            End If

            Dim X4 As String = "''"
            Dim Y4 As String = "''"
            Dim S4 As String = "''"
            Dim T4 As String = "''"

            ' The fourth group, CheckEdit27 to CheckEdit35, fills SORT4 through T4. In several
            ' branches T4 is copied from X4 or S4, which hold the same text as the literal used
            ' elsewhere.
            If CheckEdit27.Checked = True Then
                X4 = "MPELANGGAN.NAMA"
                Y4 = "MPELANGGAN.NAMA"
                S4 = "MSUPPLIER.NAMA"
                T4 = X4
            ElseIf CheckEdit28.Checked = True Then
                X4 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
                Y4 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
                S4 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
                T4 = X4
            ElseIf CheckEdit29.Checked = True Then
                X4 = "IFNULL((SELECT NAMA FROM MSALESMAN WHERE KODE=A.SALESMAN),'')"
                Y4 = "IFNULL((SELECT NAMA FROM MSALESMAN WHERE KODE=A.SALESMAN),'')"
                S4 = "''"
                T4 = S4
            ElseIf CheckEdit30.Checked = True Then
                X4 = "A.NO_FAKTUR"
                Y4 = "A.NO_FAKTUR"
                S4 = "A.NO_FAKTUR"
                T4 = X4
            ElseIf CheckEdit31.Checked = True Then
                X4 = "A.REF"
                Y4 = "A.REF"
                S4 = "A.REF"
                T4 = X4
            ElseIf CheckEdit32.Checked = True Then
                X4 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
                Y4 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
                S4 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
                T4 = X4
            ElseIf CheckEdit33.Checked = True Then
                X4 = "B.NAMA"
                Y4 = "A.NAMA2"
                S4 = "B.NAMA"
                T4 = "C.NAMA"
            ElseIf CheckEdit34.Checked = True Then
                X4 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
                Y4 = "CONCAT(A.KLP2, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=A.KLP2))"

                S4 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
                T4 = "CONCAT(C.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=C.KLP))"

            ElseIf CheckEdit35.Checked = True Then
                X4 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
                Y4 = "(SELECT NAMA FROM MGUDANG WHERE KODE=A.GD2)"
                S4 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
                T4 = "(SELECT NAMA FROM MGUDANG WHERE KODE=C.GD)"
            End If

            ' Clearing the table first keeps rows from an earlier run from mixing with this one.
            ' If a later step throws, the table is left empty or only partly filled.
            ExecuteSQL("DELETE FROM LTRLABARUGI")
            sSQL = "INSERT INTO LTRLABARUGI(SORT1,SORT2,SORT3,SORT4,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,REFUND_KET,REFUND_BELI,REFUND_JUAL,RETUR_KET,RETUR)" & vbCrLf
            ' Cost is unit HPP times quantity, with a missing HPP counted as 0, and profit is
            ' TOTAL minus that cost. For example, TOTAL 150000, HPP 40000 and QTY 3 give HPP_SN
            ' 120000 and LABA_RUGI 30000. If HPP is NULL, the whole 150000 counts as profit.
            sSQL = sSQL & "SELECT " & T & " AS SORT1," & T2 & " AS SORT2," & T3 & " AS SORT3," & T4 & " AS SORT4,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,'' AS SALESMAN,C.KLP,C.KODE,C.NAMA,C.GD,C.QTY,C.SATUAN,C.HARGA,0 AS DISC,C.TOTAL,C.RECNUM,'' AS SN,C.TOTAL AS HARGA_SN,IFNULL(C.HPP,0)*C.QTY AS HPP_SN,C.TOTAL-(IFNULL(C.HPP,0)*C.QTY) AS LABA_RUGI,'Y' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TPENGEMBALIANSERVICEA A" & vbCrLf
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN TPENGEMBALIANSERVICEB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            ' C rows hang off B through B.RECNUM = C.RECNUM_SN. Because every join is INNER, a
            ' component without a matching line, header customer or MBARANG item is left out of
            ' the report.
            sSQL = sSQL & "INNER JOIN TPENGEMBALIANSERVICEC C ON B.RECNUM=C.RECNUM_SN" & vbCrLf
            sSQL = sSQL & "INNER JOIN MBARANG Z ON C.KLP=Z.KLP AND C.KODE=Z.KODE" & vbCrLf
            ' This first insert takes only TRACKING '2' components and stamps them with TRACKING
            ' '2'. The TRACKING '3' rows come only from the optional insert below.
            sSQL = sSQL & "WHERE C.TRACKING='2'" & vbCrLf
            ' DATE() drops the time part, so every entry on the last day is included, and BETWEEN
            ' includes both ends. The yyyy/MM/dd text is accepted by MySQL as a date literal.
            sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            ' The customer filter is an exact match on the code.
            If txtPelanggan_d.Text <> "" Then
                sSQL = sSQL & "AND A.PELANGGAN='" & MySqlHelper.EscapeString(txtPelanggan_d.Text) & "' " & vbCrLf
            End If

            If txtSalesman.Text <> "" Then
            End If
            If txtGD.Text <> "" Then
                ' The warehouse filter applies to the component's warehouse C.GD, not to anything
                ' on the header.
                sSQL = sSQL & "AND C.GD='" & MySqlHelper.EscapeString(txtGD.Text) & "' " & vbCrLf
            End If
            ' With only the first invoice box filled, the filter is an exact match. With both
            ' filled, it is an inclusive text range. With only the second box filled, no invoice
            ' filter is added.
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtFaktur_s.Text) & "' " & vbCrLf
            End If

            ' With only the first part-number box filled, a % in the text turns the test into a
            ' LIKE pattern; otherwise it is an exact match. With both boxes empty, there is no
            ' filter.
            If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                If txtPN_d.Text.Contains("%") Then
                    ' These part-number clauses begin with a space and some lack vbCrLf. The
                    ' leading space keeps them from running into the previous token, and the
                    ' trailing space does the same for the next one.
                    sSQL = sSQL & " AND Z.PN LIKE '" & MySqlHelper.EscapeString(txtPN_d.Text) & "' "
                Else
                    sSQL = sSQL & " AND Z.PN='" & MySqlHelper.EscapeString(txtPN_d.Text) & "' "
                End If
            ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then

            Else
                ' This branch runs whenever the second box is filled. A % in the first box uses
                ' LIKE on that box alone, ignoring the second. With the first box empty, it
                ' becomes BETWEEN '' AND the second value.
                If txtPN_d.Text.Contains("%") Then
                    sSQL = sSQL & " AND Z.PN LIKE '" & MySqlHelper.EscapeString(txtPN_d.Text) & "' "
                Else
                    sSQL = sSQL & " AND Z.PN BETWEEN '" & MySqlHelper.EscapeString(txtPN_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtPN_s.Text) & "' " & vbCrLf
                End If
            End If

            ' When an item code is given, the filter is the exact group-and-code pair, taking the
            ' group from txtKlpBarang. Otherwise a group alone selects that group and its
            ' subgroups.
            If txtKodeBarang.Text <> "" Then
                sSQL = sSQL & "AND C.KLP='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "' AND C.KODE='" & MySqlHelper.EscapeString(txtKodeBarang.Text) & "' " & vbCrLf
            ElseIf txtKlpBarang.Text <> "" Then
                ' The chosen group's INISIAL is looked up and used as a prefix. Every group whose
                ' INISIAL starts with it matches, so a prefix "AB" also matches groups "AB1" and
                ' "ABX".
                Dim inisialBarang As String = GetFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                sSQL = sSQL & "AND C.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & MySqlHelper.EscapeString(inisialBarang) & "%')" & vbCrLf
            End If
            ' This runs the TRACKING '2' insert; it must complete before the optional TRACKING '3'
            ' insert below.
            ExecuteSQL(sSQL)

            ' When CheckEdit37 is ticked, TRACKING '3' components are added to the same table with
            ' their own fixed sort columns.
            If CheckEdit37.Checked = True Then
                sSQL = "INSERT INTO LTRLABARUGI(SORT1,SORT2,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,REFUND_KET,REFUND_BELI,REFUND_JUAL,RETUR_KET,RETUR)" & vbCrLf
                ' Here SORT1 is always the item group name and SORT2 the item name, whatever the
                ' check-box groups say. SORT3 and SORT4 are not listed, so they take the table's
                ' column defaults. Cost uses HPP_T2 instead of HPP, with the same NULL-as-0 rule.
                sSQL = sSQL & "SELECT (SELECT NAMA FROM MKLPBARANG WHERE KODE=C.KLP) AS SORT1,C.NAMA AS SORT2,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,'' AS SALESMAN,C.KLP,C.KODE,C.NAMA,C.GD,C.QTY,C.SATUAN,C.HARGA,0 AS DISC,C.TOTAL,C.RECNUM,'' AS SN,C.TOTAL AS HARGA_SN,IFNULL(C.HPP_T2,0)*C.QTY AS HPP_SN,C.TOTAL-(IFNULL(C.HPP_T2,0)*C.QTY) AS LABA_RUGI,'Y' AS DETIL,'3' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TPENGEMBALIANSERVICEA A" & vbCrLf
                sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN TPENGEMBALIANSERVICEB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL = sSQL & "INNER JOIN TPENGEMBALIANSERVICEC C ON B.RECNUM=C.RECNUM_SN" & vbCrLf
                sSQL = sSQL & "INNER JOIN MBARANG Z ON C.KLP=Z.KLP AND C.KODE=Z.KODE" & vbCrLf
                sSQL = sSQL & "WHERE C.TRACKING='3'" & vbCrLf
                ' The filters below repeat the first insert's filters one for one. A change to
                ' either block must be copied to the other, or the two tracking types will be
                ' filtered differently.
                sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If txtPelanggan_d.Text <> "" Then
                    sSQL = sSQL & "AND A.PELANGGAN='" & MySqlHelper.EscapeString(txtPelanggan_d.Text) & "' " & vbCrLf
                End If

                If txtSalesman.Text <> "" Then
                End If
                If txtGD.Text <> "" Then
                    sSQL = sSQL & "AND C.GD='" & MySqlHelper.EscapeString(txtGD.Text) & "' " & vbCrLf
                End If
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtFaktur_s.Text) & "' " & vbCrLf
                End If

                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & MySqlHelper.EscapeString(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN='" & MySqlHelper.EscapeString(txtPN_d.Text) & "' "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then

                Else
                    If txtPN_d.Text.Contains("%") Then
                        sSQL = sSQL & " AND Z.PN LIKE '" & MySqlHelper.EscapeString(txtPN_d.Text) & "' "
                    Else
                        sSQL = sSQL & " AND Z.PN BETWEEN '" & MySqlHelper.EscapeString(txtPN_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtPN_s.Text) & "' " & vbCrLf
                    End If
                End If

                If txtKodeBarang.Text <> "" Then
                    sSQL = sSQL & "AND C.KLP='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "' AND C.KODE='" & MySqlHelper.EscapeString(txtKodeBarang.Text) & "' " & vbCrLf
                ElseIf txtKlpBarang.Text <> "" Then
                    Dim inisialBarang As String = GetFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    sSQL = sSQL & "AND C.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & MySqlHelper.EscapeString(inisialBarang) & "%')" & vbCrLf
                End If
                ExecuteSQL(sSQL)
            End If

        Catch ex As Exception
            ' Any error from the SQL or the controls is shown as a message box and is not raised
            ' further, so a caller cannot tell from the call whether LTRLABARUGI was filled.
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
