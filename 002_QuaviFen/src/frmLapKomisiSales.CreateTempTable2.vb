' Copies cash-in and cash-out detail lines for a date range into the LLabaRugi table so they can
' appear next to the sales rows. CreateTempTable2 builds one SELECT, or two joined by UNION ALL,
' from CheckEdit1 and CheckEdit2, reads the rows through GetDataSet, then inserts each row with
' its own ExecuteSQL call while advancing frmProgress.PB. The radio group rgTotal picks the SORT1
' expression, and cash-out amounts are stored negated. It uses shared form state: sSQL, bAdaToko,
' txtToko and the date editors dtTgl_d and dtTgl_s.
Imports DevExpress
Imports DevExpress.XtraEditors
Imports System.Data
Imports BELREVEX.CELLULAR


Partial Public Class frmLapKomisiSales
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Both SELECT branches return the same column list in the same order, which UNION ALL needs
    ''' when both are combined.
    ''' </summary>
    Private Sub CreateTempTable2()
        Try
            Dim js1,js2 As String
            ' This default stays in place when rgTotal's index is outside 0 to 5, for example -1
            ' when nothing is selected.
            js1 = "'KAS MASUK'"
            ' Indexes 0-2 use a fixed section label as the sort key, 3-5 use the invoice,
            ' reference or yyyy/mm/dd date text.
            Select Case rgTotal.SelectedIndex
                Case 0 : js1 = "'KAS MASUK'"
                Case 1 : js1 = "'KAS MASUK'"
                Case 2 : js1 = "'KAS MASUK'"
                Case 3 : js1 = "A.NO_FAKTUR"
                Case 4 : js1 = "A.REF"
                Case 5 : js1 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
            End Select
            ' js2 follows the same index mapping as js1, with the cash-out label as its fixed sort
            ' key.
            js2 = "'KAS KELUAR'"
            Select Case rgTotal.SelectedIndex
                Case 0 : js2 = "'KAS KELUAR'"
                Case 1 : js2 = "'KAS KELUAR'"
                Case 2 : js2 = "'KAS KELUAR'"
                Case 3 : js2 = "A.NO_FAKTUR"
                Case 4 : js2 = "A.REF"
                Case 5 : js2 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
            End Select
            sSQL = ""
            If CheckEdit1.Checked = True Then
                ' Cash-in headers have JFORM=1 and are tagged TRACKING 3. The customer and
                ' salesman columns are filled with the fixed section label.
                sSQL = sSQL & "SELECT " & js1 & " AS SORT1,3 AS TRACKING,'KAS MASUK' AS NPELANGGAN,'KAS MASUK' AS NSALESMAN,A.NO_FAKTUR,A.REF,A.TGL,B.PERINCIAN AS BRG,1 AS QTY,B.NILAI AS HARGA,0 AS HPP,B.RECNUM FROM TKas A INNER JOIN TKasDetil B ON A.JFORM=B.JFORM AND A.NO_FAKTUR=B.NO_FAKTUR WHERE A.JFORM=1 AND LINK_LR=0 "
                sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd").ToString & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd").ToString & "'" & vbCrLf
                If bAdaToko = True Then
                    If txtToko.Text <> "" Then
                        ' Backslashes are doubled first and quotes second, so the doubled quotes
                        ' are not escaped again. This keeps the branch text inside the string
                        ' literal.
                        sSQL = sSQL & "AND CABANG='" & txtToko.Text.Replace("\", "\\").Replace("'", "''") & "' " & vbCrLf
                    End If
                End If
            End If
            ' UNION ALL goes between the two SELECTs only when both boxes are ticked; with a
            ' single box, only that SELECT runs.
            If CheckEdit1.Checked = True And CheckEdit2.Checked = True Then
                sSQL = sSQL & "UNION ALL " & vbCrLf
            End If
            If CheckEdit2.Checked = True Then
                sSQL = sSQL & "SELECT " & js2 & " AS SORT1,4 AS TRACKING,'KAS KELUAR' AS NPELANGGAN,'KAS KELUAR' AS NSALESMAN,A.NO_FAKTUR,A.REF,A.TGL,B.PERINCIAN AS BRG,1 AS QTY,B.NILAI AS HARGA,0 AS HPP,B.RECNUM FROM TKas A INNER JOIN TKasDetil B ON A.JFORM=B.JFORM AND A.NO_FAKTUR=B.NO_FAKTUR WHERE A.JFORM=2 AND LINK_LR=0 "
                sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd").ToString & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd").ToString & "'" & vbCrLf
                If bAdaToko = True Then
                    If txtToko.Text <> "" Then
                        sSQL = sSQL & "AND CABANG='" & txtToko.Text.Replace("\", "\\").Replace("'", "''") & "' " & vbCrLf
                    End If
                End If
            End If
            Dim DsTemp As DataSet = New DataSet
            DsTemp = GetDataSet("TKas", sSQL)

            If DsTemp.Tables("TKas").Rows.Count > 0 Then
                ' One progress step is taken per fetched row, so the maximum equals the row count.
                frmProgress.PB.Properties.Maximum = DsTemp.Tables("TKas").Rows.Count
                For ii As Integer = 0 To DsTemp.Tables("TKas").Rows.Count - 1
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    ' The VALUES list below must follow this 21-column order exactly.
                    sSQL = "INSERT INTO LLabaRugi(SORT1,TRACKING,PELANGGAN,SALESMAN,NO_FAKTUR,REF,TGL,BRG,SN,GD,QTY,HARGA,HPP,PN,HARGA_BELI,KLP,KODE,LAIN2,HARGA_BELI_SN,HARGA_JUAL_SN,QTY_SN) VALUES ("
                    sSQL = sSQL & "'" & DsTemp.Tables("TKas").Rows(ii).Item("SORT1").ToString.Replace("\", "\\").Replace("'", "''") & "',"
                    sSQL = sSQL & "'" & DsTemp.Tables("TKas").Rows(ii).Item("TRACKING").ToString & "',"
                    sSQL = sSQL & "'" & DsTemp.Tables("TKas").Rows(ii).Item("NPELANGGAN").ToString & "',"
                    sSQL = sSQL & "'" & DsTemp.Tables("TKas").Rows(ii).Item("NSALESMAN").ToString & "',"
                    sSQL = sSQL & "'" & DsTemp.Tables("TKas").Rows(ii).Item("NO_FAKTUR").ToString.Replace("\", "\\").Replace("'", "''") & "',"
                    sSQL = sSQL & "'" & DsTemp.Tables("TKas").Rows(ii).Item("REF").ToString.Replace("\", "\\").Replace("'", "''") & "',"
                    ' The date is written as yyyy/MM/dd text, the same form used in the range
                    ' filter above.
                    sSQL = sSQL & "'" & Format(CDate(DsTemp.Tables("TKas").Rows(ii).Item("TGL")), "yyyy/MM/dd") & "',"
                    sSQL = sSQL & "'" & DsTemp.Tables("TKas").Rows(ii).Item("BRG").ToString.Replace("\", "\\").Replace("'", "''") & "',"
                    ' SN and GD have no source in cash entries and are stored empty.
                    sSQL = sSQL & "'',"
                    sSQL = sSQL & "'',"
                    ' Invariant culture keeps '.' as the decimal separator whatever the machine's
                    ' locale is.
                    sSQL = sSQL & CDbl(DsTemp.Tables("TKas").Rows(ii).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    ' Cash-out rows (TRACKING 4) are stored negated, so a NILAI of 50000 becomes
                    ' -50000 and reduces any total built from HARGA.
                    If CDbl(DsTemp.Tables("TKas").Rows(ii).Item("TRACKING").ToString) = 4 Then
                        sSQL = sSQL & (CDbl(DsTemp.Tables("TKas").Rows(ii).Item("HARGA")) * -1).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    Else
                        sSQL = sSQL & CDbl(DsTemp.Tables("TKas").Rows(ii).Item("HARGA")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    End If
                    sSQL = sSQL & CDbl(DsTemp.Tables("TKas").Rows(ii).Item("HPP")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    sSQL = sSQL & "'',"
                    ' These are HARGA_BELI 0 and KLP empty. The next line puts RECNUM into KODE,
                    ' then 0 for LAIN2 and 0 for HARGA_BELI_SN.
                    sSQL = sSQL & "0,'',"
                    sSQL = sSQL & "'" & DsTemp.Tables("TKas").Rows(ii).Item("RECNUM").ToString & "',0,0,"
                    ' HARGA_JUAL_SN repeats the signed HARGA, and QTY_SN is fixed at 1.
                    If CDbl(DsTemp.Tables("TKas").Rows(ii).Item("TRACKING").ToString) = 4 Then
                        sSQL = sSQL & (CDbl(DsTemp.Tables("TKas").Rows(ii).Item("HARGA")) * -1).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",1)"
                    Else
                        sSQL = sSQL & CDbl(DsTemp.Tables("TKas").Rows(ii).Item("HARGA")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",1)"
                    End If
                    ExecuteSQL(sSQL)
                Next
            End If
        Catch ex As Exception
            ' Any failure stops the loop at the current row and is only reported in a message box.
            MsgBox(ex.Message)
        End Try
    End Sub


End Class
