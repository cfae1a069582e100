' Copies unlinked cash receipts and cash payments within the selected date range into the
' LLabaRugi report table. The TKas and TKasDetil query is built in sSQL from the two check boxes,
' the dtTgl_d/dtTgl_s range and the optional branch filter (bAdaToko, txtToko). Each returned row
' becomes one INSERT, and the shared frmProgress bar advances once per row. Payments are stored as
' negative amounts, so they reduce the total.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors

Partial Public Class frmLapRekapLabaRugi
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub CreateTempTable2()
        Try
            sSQL = ""
            If CheckEdit37.Checked = True Then
                ' JFORM=1 selects cash-in headers and LINK_LR=0 keeps only entries not marked as
                ' linked. TRACKING 3 is the marker that the insert loop later tests against.
                sSQL = sSQL & "SELECT 'KAS MASUK' AS SORT1,3 AS TRACKING,'KAS MASUK' AS NPELANGGAN,'KAS MASUK' AS NSALESMAN,A.NO_FAKTUR,A.REF,A.TGL,B.PERINCIAN AS BRG,1 AS QTY,B.NILAI AS HARGA,0 AS HPP,B.RECNUM FROM TKas A INNER JOIN TKasDetil B ON A.JFORM=B.JFORM AND A.NO_FAKTUR=B.NO_FAKTUR WHERE A.JFORM=1 AND LINK_LR=0 "
                ' DATE() drops the time part, so every entry on the end date is included. Dates
                ' are written as yyyy/MM/dd text inside the SQL.
                sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd").ToString & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd").ToString & "'" & vbCrLf
                ' Backslashes are doubled before quotes, so a branch name containing a quote or
                ' backslash cannot end the literal early on a backend that treats backslash as an
                ' escape.
                If bAdaToko = True And txtToko.Text <> "" Then sSQL = sSQL & "AND CABANG='" & txtToko.Text.Replace("\", "\\").Replace("'", "''") & "' " & vbCrLf
            End If
            ' Both SELECTs list the same columns in the same order, which UNION ALL requires. If
            ' neither box is checked, sSQL stays empty.
            If CheckEdit37.Checked = True And CheckEdit36.Checked = True Then sSQL = sSQL & "UNION ALL " & vbCrLf
            If CheckEdit36.Checked = True Then
                sSQL = sSQL & "SELECT 'KAS KELUAR' AS SORT1,4 AS TRACKING,'KAS KELUAR' AS NPELANGGAN,'KAS KELUAR' AS NSALESMAN,A.NO_FAKTUR,A.REF,A.TGL,B.PERINCIAN AS BRG,1 AS QTY,B.NILAI AS HARGA,0 AS HPP,B.RECNUM FROM TKas A INNER JOIN TKasDetil B ON A.JFORM=B.JFORM AND A.NO_FAKTUR=B.NO_FAKTUR WHERE A.JFORM=2 AND LINK_LR=0 "
                sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd").ToString & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd").ToString & "'" & vbCrLf
                If bAdaToko = True And txtToko.Text <> "" Then sSQL = sSQL & "AND CABANG='" & txtToko.Text.Replace("\", "\\").Replace("'", "''") & "' " & vbCrLf
            End If
            Dim DSX As New DataSet
            DSX = GetDataSet("TKas", sSQL)
            ' The bar's maximum equals the row count, so one PerformStep per row fills it exactly.
            If DSX.Tables("TKas").Rows.Count > 0 Then
                frmProgress.PB.Properties.Maximum = DSX.Tables("TKas").Rows.Count
                For i As Integer = 0 To DSX.Tables("TKas").Rows.Count - 1
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    ' The VALUES list below fills these 21 columns in order. SN, GD, PN and KLP
                    ' are empty, and HARGA_BELI, LAIN2 and HARGA_BELI_SN are zero.
                    sSQL = "INSERT INTO LLabaRugi(SORT1,TRACKING,PELANGGAN,SALESMAN,NO_FAKTUR,REF,TGL,BRG,SN,GD,QTY,HARGA,HPP,PN,HARGA_BELI,KLP,KODE,LAIN2,HARGA_BELI_SN,HARGA_JUAL_SN,QTY_SN) VALUES ("
                    sSQL = sSQL & "'" & DSX.Tables("TKas").Rows(i).Item("SORT1").ToString & "',"
                    sSQL = sSQL & "'" & DSX.Tables("TKas").Rows(i).Item("TRACKING").ToString & "',"
                    sSQL = sSQL & "'" & DSX.Tables("TKas").Rows(i).Item("NPELANGGAN").ToString & "',"
                    sSQL = sSQL & "'" & DSX.Tables("TKas").Rows(i).Item("NSALESMAN").ToString & "',"
                    sSQL = sSQL & "'" & DSX.Tables("TKas").Rows(i).Item("NO_FAKTUR").ToString.Replace("\", "\\").Replace("'", "''") & "',"
                    sSQL = sSQL & "'" & DSX.Tables("TKas").Rows(i).Item("REF").ToString.Replace("\", "\\").Replace("'", "''") & "',"
                    sSQL = sSQL & "'" & Format(CDate(DSX.Tables("TKas").Rows(i).Item("TGL")), "yyyy/MM/dd") & "',"
                    sSQL = sSQL & "'" & DSX.Tables("TKas").Rows(i).Item("BRG").ToString.Replace("\", "\\").Replace("'", "''") & "',"
                    sSQL = sSQL & "'" & "" & "'" & ","
                    sSQL = sSQL & "'" & "" & "'" & ","
                    ' InvariantCulture keeps a dot as the decimal separator, whatever the user's
                    ' locale is.
                    sSQL = sSQL & CDbl(DSX.Tables("TKas").Rows(i).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    ' TRACKING 4 marks cash-out. For example, a payment detail of 50000 is stored
                    ' as -50000.
                    If CDbl(DSX.Tables("TKas").Rows(i).Item("TRACKING").ToString) = 4 Then
                        sSQL = sSQL & (CDbl(DSX.Tables("TKas").Rows(i).Item("HARGA")) * -1).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    Else
                        sSQL = sSQL & CDbl(DSX.Tables("TKas").Rows(i).Item("HARGA")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    End If
                    sSQL = sSQL & CDbl(DSX.Tables("TKas").Rows(i).Item("HPP")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    sSQL = sSQL & "'" & "" & "'" & ","
                    sSQL = sSQL & 0 & "," & "'" & "'" & ","
                    ' The detail's RECNUM is stored as quoted text in KODE.
                    sSQL = sSQL & "'" & DSX.Tables("TKas").Rows(i).Item("RECNUM").ToString & "',"
                    sSQL = sSQL & 0 & ","
                    sSQL = sSQL & 0 & ","
                    ' HARGA_JUAL_SN repeats the signed HARGA value, and QTY_SN is always 1.
                    If CDbl(DSX.Tables("TKas").Rows(i).Item("TRACKING").ToString) = 4 Then
                        sSQL = sSQL & (CDbl(DSX.Tables("TKas").Rows(i).Item("HARGA")) * -1).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",1)"
                    Else
                        sSQL = sSQL & CDbl(DSX.Tables("TKas").Rows(i).Item("HARGA")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",1)"
                    End If

                    ' Each row is executed as its own statement.
                    ExecuteSQL(sSQL)
                Next
            End If
        Catch ex As Exception
            ' An error shows its message and stops the loop. Rows inserted before the error remain
            ' in the table.
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
