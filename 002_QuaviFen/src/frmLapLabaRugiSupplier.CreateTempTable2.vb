' Builds SQL filter fragments from the form's filter controls and loads cash-in and cash-out
' detail lines into the LLabaRugi report table. sWhere and sWhere2 return strings of "AND ..."
' clauses, each ending in a line break, for appending after an existing WHERE condition; they
' apply the same filters to different table aliases and columns. CreateTempTable2 selects
' TKas/TKasDetil rows according to CheckEdit1 and CheckEdit2, then inserts one LLabaRugi row per
' fetched row while stepping frmProgress.PB. Typed text goes through SqlStr before it is spliced
' into SQL, and sSQL is overwritten by each step.
Imports System.Data.OleDb

Imports DevExpress.Utils
Imports DevExpress.Data
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports BELREVEX.CELLULAR

Partial Public Class frmLapLabaRugiSupplier
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The customer range clause is added on every call, so the result is never empty. If the upper
    ''' bound is blank, 'ZZZ' is used instead: txtPelanggan_d "A01" with an empty txtPelanggan_s
    ''' gives "AND (A.PELANGGAN BETWEEN 'A01' AND 'ZZZ')".
    ''' </summary>
    Private Function sWhere() As String
        sWhere = ""

        If txtPelanggan_s.Text = "" Then
            sWhere = sWhere & "AND (A.PELANGGAN BETWEEN '" & SqlStr(txtPelanggan_d.Text) & "' AND 'ZZZ')" & vbCrLf
        Else
            sWhere = sWhere & "AND (A.PELANGGAN BETWEEN '" & SqlStr(txtPelanggan_d.Text) & "' AND '" & SqlStr(txtPelanggan_s.Text) & "')" & vbCrLf
        End If

        If txtSalesman.Text <> "" Then sWhere = sWhere & "AND A.SALESMAN='" & SqlStr(txtSalesman.Text) & "' " & vbCrLf

        If txtGD.Text <> "" Then sWhere = sWhere & "AND B.GD='" & SqlStr(txtGD.Text) & "' " & vbCrLf

        ' A start invoice alone means an exact match, and both give an inclusive range. An end
        ' invoice with no start adds no invoice filter.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sWhere = sWhere & "AND A.NO_FAKTUR='" & SqlStr(txtFaktur_d.Text) & "' " & vbCrLf
        ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
            sWhere = sWhere & "AND A.NO_FAKTUR BETWEEN '" & SqlStr(txtFaktur_d.Text) & "' AND '" & SqlStr(txtFaktur_s.Text) & "' " & vbCrLf
        End If

        ' The PN filter takes priority, so item code and group are ignored when it is set. Text
        ' containing % is used as typed; otherwise it is wrapped for a substring match, so "AB"
        ' becomes LIKE '%AB%'.
        If txtPN.Text <> "" Then
            If txtPN.Text.Contains("%") Then
                sWhere = sWhere & "AND MBarang.PN LIKE '" & SqlStr(txtPN.Text) & "' " & vbCrLf
            Else
                sWhere = sWhere & "AND MBarang.PN LIKE '%" & SqlStr(txtPN.Text) & "%' " & vbCrLf
            End If
        Else
            If txtKodeBarang.Text <> "" Then
                ' The group box is used together with the item code, so a code typed without its
                ' group matches on an empty KLP.
                sWhere = sWhere & "AND B.KLP='" & SqlStr(txtKlpBarang.Text) & "' AND B.KODE='" & SqlStr(txtKodeBarang.Text) & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    ' With only a group given, the group's INISIAL is looked up and every group
                    ' whose INISIAL starts with it is matched. This widens the filter to all
                    ' groups sharing that prefix.
                    Dim p As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    sWhere = sWhere & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlStr(p) & "%')" & vbCrLf
                End If
            End If
        End If

        ' The store filter applies only when bAdaToko is set.
        If bAdaToko And txtToko.Text <> "" Then sWhere = sWhere & "AND A.TOKO='" & SqlStr(txtToko.Text) & "' " & vbCrLf

        If txtRef.Text <> "" Then
            ' chkKecuali turns the reference filter into an exclusion.
            If chkKecuali.Checked Then
                sWhere = sWhere & "AND A.[REF] NOT LIKE '%" & SqlStr(txtRef.Text) & "%' " & vbCrLf
            Else
                sWhere = sWhere & "AND A.[REF] LIKE '%" & SqlStr(txtRef.Text) & "%' " & vbCrLf
            End If

        End If
    End Function

    ''' <summary>
    ''' Applies the same customer, warehouse, invoice, part-number, item and reference rules as
    ''' sWhere, for a query where the customer is B.KODE, the warehouse is A.GD2, the part number is
    ''' C.PN and the item is A.KLP/A.KODE. The salesman and store branches add nothing here.
    ''' </summary>
    Private Function sWhere2() As String
        sWhere2 = ""

        If txtPelanggan_s.Text = "" Then
            sWhere2 = sWhere2 & "AND (B.KODE BETWEEN '" & SqlStr(txtPelanggan_d.Text) & "' AND 'ZZZ')" & vbCrLf
        Else
            sWhere2 = sWhere2 & "AND (B.KODE BETWEEN '" & SqlStr(txtPelanggan_d.Text) & "' AND '" & SqlStr(txtPelanggan_s.Text) & "')" & vbCrLf
        End If

        If txtSalesman.Text <> "" Then

        End If

        If txtGD.Text <> "" Then sWhere2 = sWhere2 & "AND A.GD2='" & SqlStr(txtGD.Text) & "' " & vbCrLf

        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sWhere2 = sWhere2 & "AND A.NO_FAKTUR='" & SqlStr(txtFaktur_d.Text) & "' " & vbCrLf
        ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
            sWhere2 = sWhere2 & "AND A.NO_FAKTUR BETWEEN '" & SqlStr(txtFaktur_d.Text) & "' AND '" & SqlStr(txtFaktur_s.Text) & "' " & vbCrLf
        End If

        If txtPN.Text <> "" Then
            If txtPN.Text.Contains("%") Then
                sWhere2 = sWhere2 & "AND C.PN LIKE '" & SqlStr(txtPN.Text) & "' " & vbCrLf
            Else
                sWhere2 = sWhere2 & "AND C.PN LIKE '%" & SqlStr(txtPN.Text) & "%' " & vbCrLf
            End If
        Else
            If txtKodeBarang.Text <> "" Then
                sWhere2 = sWhere2 & "AND A.KLP='" & SqlStr(txtKlpBarang.Text) & "' AND A.KODE='" & SqlStr(txtKodeBarang.Text) & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    Dim p As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    sWhere2 = sWhere2 & "AND A.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlStr(p) & "%')" & vbCrLf
                End If
            End If
        End If

        If bAdaToko And txtToko.Text <> "" Then

        End If

        If txtRef.Text <> "" Then
            If chkKecuali.Checked Then
                sWhere2 = sWhere2 & "AND A.[REF] NOT LIKE '%" & SqlStr(txtRef.Text) & "%' " & vbCrLf
            Else
                sWhere2 = sWhere2 & "AND A.[REF] LIKE '%" & SqlStr(txtRef.Text) & "%' " & vbCrLf
            End If

        End If
    End Function

    ''' <summary>
    ''' Fetches the selected cash rows, then writes each one to LLabaRugi with a separate INSERT.
    ''' Any failure ends the whole run at the catch block.
    ''' </summary>
    Private Sub CreateTempTable2()
        Try
            Dim k1 As String = "'KAS MASUK'"
            ' SORT1 is the grouping key chosen by rgTotal. Options 0 to 2 use a fixed label, 3
            ' groups by invoice, 4 by reference, and 5 by date as yyyy/mm/dd text.
            Select Case rgTotal.SelectedIndex
                Case 0
                    k1 = "'KAS MASUK'"
                Case 1
                    k1 = "'KAS MASUK'"
                Case 2
                    k1 = "'KAS MASUK'"
                Case 3
                    k1 = "A.NO_FAKTUR"
                Case 4
                    k1 = "A.REF"
                Case 5
                    k1 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
            End Select
            Dim k2 As String = "'KAS KELUAR'"
            ' k2 follows the same rgTotal choice as k1, with 'KAS KELUAR' as the fixed label.
            Select Case rgTotal.SelectedIndex
                Case 0
                    k2 = "'KAS KELUAR'"
                Case 1
                    k2 = "'KAS KELUAR'"
                Case 2
                    k2 = "'KAS KELUAR'"
                Case 3
                    k2 = "A.NO_FAKTUR"
                Case 4
                    k2 = "A.REF"
                Case 5
                    k2 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
            End Select
            'DFTunai / DFKredit
            sSQL = ""
            ' Cash-in rows (JFORM=1) get TRACKING 3. Each detail line becomes a quantity of 1,
            ' priced at its NILAI, with an HPP of 0.
            If CheckEdit1.Checked = True Then
                sSQL = sSQL & "SELECT " & k1 & " AS SORT1,3 AS TRACKING,'KAS MASUK' AS NPELANGGAN,'KAS MASUK' AS NSALESMAN,A.NO_FAKTUR,A.REF,A.TGL,B.PERINCIAN AS BRG,1 AS QTY,B.NILAI AS HARGA,0 AS HPP," &
                    "B.RECNUM " &
                    "FROM TKas A INNER JOIN TKasDetil B ON A.JFORM=B.JFORM AND A.NO_FAKTUR=B.NO_FAKTUR " &
                    "WHERE A.JFORM=1 AND LINK_LR=0 "
                ' DATE() drops the time part, so both date bounds include whole days.
                sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd").ToString & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd").ToString & "'" & vbCrLf
                If bAdaToko And txtToko.Text <> "" Then sSQL = sSQL & "AND CABANG='" & SqlStr(txtToko.Text) & "' " & vbCrLf
            End If

            ' UNION ALL is added only when both parts are present, which keeps the SQL valid when
            ' just one box is checked.
            If CheckEdit1.Checked = True And CheckEdit2.Checked = True Then sSQL = sSQL & "UNION ALL " & vbCrLf

            ' Cash-out rows (JFORM=2) use TRACKING 4, which marks them for negation below.
            If CheckEdit2.Checked = True Then
                sSQL = sSQL & "SELECT " & k2 & " AS SORT1,4 AS TRACKING,'KAS KELUAR' AS NPELANGGAN,'KAS KELUAR' AS NSALESMAN,A.NO_FAKTUR,A.REF,A.TGL,B.PERINCIAN AS BRG,1 AS QTY,B.NILAI AS HARGA,0 AS HPP," &
                    "B.RECNUM " &
                    "FROM TKas A INNER JOIN TKasDetil B ON A.JFORM=B.JFORM AND A.NO_FAKTUR=B.NO_FAKTUR " &
                    "WHERE A.JFORM=2 AND LINK_LR=0 "
                sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd").ToString & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd").ToString & "'" & vbCrLf
                If bAdaToko And txtToko.Text <> "" Then sSQL = sSQL & "AND CABANG='" & SqlStr(txtToko.Text) & "' " & vbCrLf
            End If

            Dim dsTKas As DataSet = New DataSet
            dsTKas = GetDataSet("TKas", sSQL)

            ' The progress bar maximum equals the row count, and the bar steps once per row.
            If dsTKas.Tables("TKas").Rows.Count > 0 Then
                frmProgress.PB.Properties.Maximum = dsTKas.Tables("TKas").Rows.Count
                For i As Integer = 0 To dsTKas.Tables("TKas").Rows.Count - 1
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()

                    ' The 21 listed columns must line up with the 21 values appended below. SN,
                    ' GD, PN and KLP are blank, HARGA_BELI and LAIN2 are 0, and QTY_SN is 1.
                    sSQL = "INSERT INTO LLabaRugi(SORT1,TRACKING,PELANGGAN,SALESMAN,NO_FAKTUR,REF,TGL,BRG,SN,GD,QTY,HARGA,HPP,PN,HARGA_BELI,KLP,KODE,LAIN2,HARGA_BELI_SN,HARGA_JUAL_SN,QTY_SN) " &
                        "VALUES ("
                    sSQL = sSQL & "'" & SqlStr(dsTKas.Tables("TKas").Rows(i).Item("SORT1").ToString) & "',"
                    sSQL = sSQL & "'" & dsTKas.Tables("TKas").Rows(i).Item("TRACKING").ToString & "',"
                    sSQL = sSQL & "'" & dsTKas.Tables("TKas").Rows(i).Item("NPELANGGAN").ToString & "',"
                    sSQL = sSQL & "'" & dsTKas.Tables("TKas").Rows(i).Item("NSALESMAN").ToString & "',"
                    sSQL = sSQL & "'" & SqlStr(dsTKas.Tables("TKas").Rows(i).Item("NO_FAKTUR").ToString) & "',"
                    sSQL = sSQL & "'" & SqlStr(dsTKas.Tables("TKas").Rows(i).Item("REF").ToString) & "',"
                    ' CDate requires a non-null date. A failure here raises an error that ends the
                    ' loop.
                    sSQL = sSQL & "'" & Format(CDate(dsTKas.Tables("TKas").Rows(i).Item("TGL")), "yyyy/MM/dd") & "',"
                    sSQL = sSQL & "'" & SqlStr(dsTKas.Tables("TKas").Rows(i).Item("BRG").ToString) & "',"
                    sSQL = sSQL & "'',"
                    sSQL = sSQL & "'',"
                    sSQL = sSQL & CDbl(dsTKas.Tables("TKas").Rows(i).Item("QTY")) & ","
                    ' Cash-out amounts are stored as negatives, so a NILAI of 150000 becomes HARGA
                    ' -150000, and summing HARGA nets cash in against cash out.
                    If CDbl(dsTKas.Tables("TKas").Rows(i).Item("TRACKING").ToString) = 4 Then
                        sSQL = sSQL & CDbl(dsTKas.Tables("TKas").Rows(i).Item("HARGA")) * -1 & ","
                    Else
                        sSQL = sSQL & CDbl(dsTKas.Tables("TKas").Rows(i).Item("HARGA")) & ","
                    End If
                    sSQL = sSQL & CDbl(dsTKas.Tables("TKas").Rows(i).Item("HPP")) & ","
                    sSQL = sSQL & "'',"
                    sSQL = sSQL & "0,'',"
                    ' The detail line's RECNUM is stored in the KODE column.
                    sSQL = sSQL & "'" & SqlStr(dsTKas.Tables("TKas").Rows(i).Item("RECNUM").ToString) & "',0,0,"
                    ' HARGA_JUAL_SN gets the same signed amount as HARGA.
                    If CDbl(dsTKas.Tables("TKas").Rows(i).Item("TRACKING").ToString) = 4 Then
                        sSQL = sSQL & CDbl(dsTKas.Tables("TKas").Rows(i).Item("HARGA")) * -1 & ",1)"
                    Else
                        sSQL = sSQL & CDbl(dsTKas.Tables("TKas").Rows(i).Item("HARGA")) & ",1)"
                    End If
                    ' Each row is executed on its own. Rows inserted before a failure are not
                    ' rolled back by this method.
                    ExecuteSQL(sSQL)
                Next
            End If

        Catch ex As Exception
            ' Errors from the query, the conversions or the inserts are shown as a message and not
            ' rethrown.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns "" for Nothing, doubles backslashes and doubles single quotes. For example, a'b\c
    ''' becomes a''b\\c, which can be placed between single quotes in SQL.
    ''' </summary>
    Private Function SqlStr(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

End Class
