' Collects cash-in and cash-out detail lines for a profit and loss report and writes them into the
' LLabaRugi table. CreateTempTable2 reads the date range, branch and sort options from the form,
' builds a UNION ALL query over TKas and TKasDetil into the shared sSQL field, and then inserts
' one LLabaRugi row per result row while stepping frmProgress's bar. Cash-out amounts are stored
' negated, so summing the report values gives cash in minus cash out. sWhere2 separately turns the
' customer, warehouse, invoice, part, item and reference boxes into a chain of AND conditions,
' with every typed value passed through EscapeSqlTextLR first.
Imports BELREVEX.CELLULAR
Partial Public Class frmLapLabaRugi
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Doubles backslashes and single quotes so a value stays inside a single-quoted SQL literal,
    ''' for example O'Brien becomes O''Brien. Nothing gives an empty string.
    ''' </summary>
    Private Shared Function EscapeSqlTextLR(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Each clause begins with AND and ends with a line break, so the result is meant to follow an
    ''' existing WHERE condition. The customer clause is always added, so the result is never empty.
    ''' </summary>
    Private Function sWhere2() As String
        Dim sWhr As String = ""
        ' With no upper customer code the range runs up to 'ZZZ'; for example a lower code of A01
        ' gives BETWEEN 'A01' AND 'ZZZ'.
        If txtPelanggan_s.Text = "" Then
            sWhr = sWhr + "AND (B.KODE BETWEEN '" & EscapeSqlTextLR(txtPelanggan_d.Text) & "' AND 'ZZZ')" & vbCrLf
        Else
            sWhr = sWhr + "AND (B.KODE BETWEEN '" & EscapeSqlTextLR(txtPelanggan_d.Text) & "' AND '" & EscapeSqlTextLR(txtPelanggan_s.Text) & "')" & vbCrLf
        End If

        If txtGD.Text <> "" Then
            sWhr = sWhr + "AND A.GD2='" & EscapeSqlTextLR(txtGD.Text) & "' " & vbCrLf
        End If

        ' Only a lower invoice number gives an exact match, and both give a range. An upper number
        ' on its own adds no invoice filter.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sWhr = sWhr + "AND A.NO_FAKTUR='" & EscapeSqlTextLR(txtFaktur_d.Text) & "' " & vbCrLf
        ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
            sWhr = sWhr + "AND A.NO_FAKTUR BETWEEN '" & EscapeSqlTextLR(txtFaktur_d.Text) & "' AND '" & EscapeSqlTextLR(txtFaktur_s.Text) & "' " & vbCrLf
        End If

        ' A part number takes precedence, and the item code and group boxes are then ignored. Text
        ' that already holds % is used as typed; otherwise ABC becomes '%ABC%'.
        If txtPN.Text <> "" Then
            If txtPN.Text.Contains("%") Then
                sWhr = sWhr + "AND C.PN LIKE '" & EscapeSqlTextLR(txtPN.Text) & "' " & vbCrLf
            Else
                sWhr = sWhr + "AND C.PN LIKE '%" & EscapeSqlTextLR(txtPN.Text) & "%' " & vbCrLf
            End If
        Else
            If txtKodeBarang.Text <> "" Then
                ' An item code is always paired with the group box, even when that box is blank.
                sWhr = sWhr + "AND A.KLP='" & EscapeSqlTextLR(txtKlpBarang.Text) & "' AND A.KODE='" & EscapeSqlTextLR(txtKodeBarang.Text) & "' " & vbCrLf
            ElseIf txtKlpBarang.Text <> "" Then
                Dim KlpBarang As String
                ' Looks up the group's INISIAL and then matches every group whose INISIAL starts
                ' with it, so one entry can cover several groups.
                KlpBarang = GetFieldValue("MKLPBARANG", "KODE='" & EscapeSqlTextLR(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                sWhr = sWhr + "AND A.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & EscapeSqlTextLR(KlpBarang) & "%')" & vbCrLf
            End If
        End If

        If txtRef.Text <> "" Then
            ' The checkbox flips the reference match to exclude rows containing the text.
            If chkKecuali.Checked = True Then
                sWhr = sWhr + "AND A.`REF` NOT LIKE '%" & EscapeSqlTextLR(txtRef.Text) & "%' " & vbCrLf
            Else
                sWhr = sWhr + "AND A.`REF` LIKE '%" & EscapeSqlTextLR(txtRef.Text) & "%' " & vbCrLf
            End If
        End If

        Return sWhr
    End Function


    Private Sub CreateTempTable2()
        Try
            ' Options 0 to 2 all sort under the fixed label. Option 5 sorts as yyyy/mm/dd text, so
            ' rows order by year, then month, then day.
            Dim sSortBY1 As String = "'KAS MASUK'"
            Select Case rgTotal.SelectedIndex
                Case 0
                    sSortBY1 = "'KAS MASUK'"
                Case 1
                    sSortBY1 = "'KAS MASUK'"
                Case 2
                    sSortBY1 = "'KAS MASUK'"
                Case 3
                    sSortBY1 = "A.NO_FAKTUR"
                Case 4
                    sSortBY1 = "A.REF"
                Case 5
                    sSortBY1 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
            End Select

            ' Mirrors the first sort choice, but the fixed label here is the cash-out one, so the
            ' two halves of the union sort under their own labels.
            Dim sSortBY2 As String = "'KAS KELUAR'"
            Select Case rgTotal.SelectedIndex
                Case 0
                    sSortBY2 = "'KAS KELUAR'"
                Case 1
                    sSortBY2 = "'KAS KELUAR'"
                Case 2
                    sSortBY2 = "'KAS KELUAR'"
                Case 3
                    sSortBY2 = "A.NO_FAKTUR"
                Case 4
                    sSortBY2 = "A.REF"
                Case 5
                    sSortBY2 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
            End Select


            ' The shared sSQL field is reset here because it is built up by appending and is
            ' reused for each INSERT below.
            sSQL = ""
            'KAS MASUK
            If CheckEdit1.Checked = True Then
                ' JFORM=1 rows are labelled as cash in with TRACKING 3, and only lines with
                ' LINK_LR=0 are taken.
                sSQL = sSQL & "SELECT " & sSortBY1 & " AS SORT1,3 AS TRACKING,'KAS MASUK' AS NPELANGGAN,'KAS MASUK' AS NSALESMAN,A.NO_FAKTUR,A.REF,A.TGL,B.PERINCIAN AS BRG,1 AS QTY,B.NILAI AS HARGA,0 AS HPP,B.RECNUM FROM TKas A INNER JOIN TKasDetil B ON A.JFORM=B.JFORM AND A.NO_FAKTUR=B.NO_FAKTUR WHERE A.JFORM=1 AND LINK_LR=0 "
                ' Both ends of the date range are inclusive, and the dates are compared as
                ' yyyy/MM/dd text against DATE(A.TGL).
                sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd").ToString & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd").ToString & "'" & vbCrLf
                If bAdaToko = True And txtToko.Text <> "" Then
                    sSQL = sSQL & "AND CABANG='" & EscapeSqlTextLR(txtToko.Text) & "' " & vbCrLf
                End If
            End If

            ' UNION ALL is added only when both parts are selected, so that a single part stays a
            ' valid single SELECT.
            If CheckEdit1.Checked = True And CheckEdit2.Checked = True Then
                sSQL = sSQL & "UNION ALL " & vbCrLf
            End If
            'KAS KELUAR
            If CheckEdit2.Checked = True Then
                sSQL = sSQL & "SELECT " & sSortBY2 & " AS SORT1,4 AS TRACKING,'KAS KELUAR' AS NPELANGGAN,'KAS KELUAR' AS NSALESMAN,A.NO_FAKTUR,A.REF,A.TGL,B.PERINCIAN AS BRG,1 AS QTY,B.NILAI AS HARGA,0 AS HPP,B.RECNUM FROM TKas A INNER JOIN TKasDetil B ON A.JFORM=B.JFORM AND A.NO_FAKTUR=B.NO_FAKTUR WHERE A.JFORM=2 AND LINK_LR=0 "
                sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd").ToString & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd").ToString & "'" & vbCrLf
                If bAdaToko = True And txtToko.Text <> "" Then
                    sSQL = sSQL & "AND CABANG='" & EscapeSqlTextLR(txtToko.Text) & "' " & vbCrLf
                End If
            End If

            Dim ds3 As New DataSet
            ds3 = GetDataSet("TKas", sSQL)

            ' The progress bar maximum equals the row count, and the bar takes one step per
            ' inserted row.
            If ds3.Tables("TKas").Rows.Count > 0 Then
                frmProgress.PB.Properties.Maximum = ds3.Tables("TKas").Rows.Count
                For i As Integer = 0 To ds3.Tables("TKas").Rows.Count - 1
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    ' The values below must keep this column order. SN, GD, PN and KLP are empty,
                    ' HARGA_BELI and LAIN2 are 0, KODE receives RECNUM, HARGA_BELI_SN is 0,
                    ' HARGA_JUAL_SN repeats HARGA and QTY_SN is 1.
                    sSQL = "INSERT INTO LLabaRugi(SORT1,TRACKING,PELANGGAN,SALESMAN,NO_FAKTUR,REF,TGL,BRG,SN,GD,QTY,HARGA,HPP,PN,HARGA_BELI,KLP,KODE,LAIN2,HARGA_BELI_SN,HARGA_JUAL_SN,QTY_SN) VALUES ("
                    sSQL = sSQL & "'" & EscapeSqlTextLR(ds3.Tables("TKas").Rows(i).Item("SORT1").ToString) & "',"
                    sSQL = sSQL & "'" & ds3.Tables("TKas").Rows(i).Item("TRACKING").ToString & "',"
                    sSQL = sSQL & "'" & EscapeSqlTextLR(ds3.Tables("TKas").Rows(i).Item("NPELANGGAN").ToString) & "',"
                    sSQL = sSQL & "'" & EscapeSqlTextLR(ds3.Tables("TKas").Rows(i).Item("NSALESMAN").ToString) & "',"
                    sSQL = sSQL & "'" & EscapeSqlTextLR(ds3.Tables("TKas").Rows(i).Item("NO_FAKTUR").ToString) & "',"
                    sSQL = sSQL & "'" & EscapeSqlTextLR(ds3.Tables("TKas").Rows(i).Item("REF").ToString) & "',"
                    sSQL = sSQL & "'" & Format(CDate(ds3.Tables("TKas").Rows(i).Item("TGL")), "yyyy/MM/dd") & "',"
                    sSQL = sSQL & "'" & EscapeSqlTextLR(ds3.Tables("TKas").Rows(i).Item("BRG").ToString) & "',"
                    sSQL = sSQL & "'" & "" & "',"
                    sSQL = sSQL & "'" & "" & "',"
                    ' The invariant culture keeps the decimal separator a dot whatever the machine
                    ' locale is.
                    sSQL = sSQL & CDbl(ds3.Tables("TKas").Rows(i).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    'MINUS KAS KELUAR UNTUK ATURAN NILAI LABA RUGI 
                    If CDbl(ds3.Tables("TKas").Rows(i).Item("TRACKING").ToString) = 4 Then
                        ' A cash-out line of 150000 is stored as -150000, so report totals net
                        ' cash out against cash in.
                        sSQL = sSQL & (CDbl(ds3.Tables("TKas").Rows(i).Item("HARGA")) * -1).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    Else
                        sSQL = sSQL & CDbl(ds3.Tables("TKas").Rows(i).Item("HARGA")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    End If
                    sSQL = sSQL & CDbl(ds3.Tables("TKas").Rows(i).Item("HPP")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    sSQL = sSQL & "'" & "" & "',"
                    sSQL = sSQL & "0,'',"
                    ' RECNUM is written into the KODE column as quoted text.
                    sSQL = sSQL & "'" & ds3.Tables("TKas").Rows(i).Item("RECNUM").ToString & "',0,0,"
                    'MINUS KAS KELUAR UNTUK ATURAN NILAI LABA RUGI 
                    If CDbl(ds3.Tables("TKas").Rows(i).Item("TRACKING").ToString) = 4 Then
                        ' HARGA_JUAL_SN receives the same negated amount as HARGA, so both columns
                        ' agree in sign.
                        sSQL = sSQL & (CDbl(ds3.Tables("TKas").Rows(i).Item("HARGA")) * -1).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",1)"
                    Else
                        sSQL = sSQL & CDbl(ds3.Tables("TKas").Rows(i).Item("HARGA")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",1)"
                    End If
                    ' Each row runs as its own statement. An exception ends the loop and reaches
                    ' the message box below.
                    ExecuteSQL(sSQL)
                Next
            End If
        Catch ex As Exception
            ' The error is shown to the user and is not rethrown, so the caller carries on after a
            ' failure.
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
