' Copies cash-book detail lines into the LLabaRugi report table for the selected date range. One
' SELECT is built for cash-in lines, another for cash-out lines, or both are joined, depending on
' two check boxes, with an optional branch filter. Each fetched row is then written back as its
' own INSERT while the shared progress form advances. Cash-out amounts are stored negated, so they
' subtract when the report sums the rows.
Imports BELREVEX.CELLULAR

Partial Public Class frmLapRekapKomisiSales
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Makes text fit inside a single-quoted SQL literal by doubling backslashes and single quotes.
    ''' Nothing becomes an empty string.
    ''' </summary>
    Private Shared Function QuoteSqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub CreateTempTable2()
        Try

            SSQL = ""
            If CheckEdit37.Checked = True Then
                ' Cash-in lines are header JFORM 1 and get TRACKING 3. Only lines with LINK_LR 0
                ' are taken.
                SSQL = SSQL + "SELECT 'KAS MASUK' AS SORT1,3 AS TRACKING,'KAS MASUK' AS NPELANGGAN,'KAS MASUK' AS NSALESMAN,A.NO_FAKTUR,A.REF,A.TGL,B.PERINCIAN AS BRG,1 AS QTY,B.NILAI AS HARGA,0 AS HPP,B.RECNUM FROM TKas A INNER JOIN TKasDetil B ON A.JFORM=B.JFORM AND A.NO_FAKTUR=B.NO_FAKTUR WHERE A.JFORM=1 AND LINK_LR=0 "
                SSQL = SSQL + "AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd").ToString & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd").ToString & "'" & vbCrLf
                If bAdaToko = True And txtToko.Text <> "" Then SSQL = SSQL + "AND CABANG='" & QuoteSqlText(txtToko.Text) & "' " & vbCrLf
            End If

            ' Both SELECTs list the same columns in the same order, which UNION ALL needs to stack
            ' them into one result.
            If CheckEdit37.Checked = True And CheckEdit36.Checked = True Then
                SSQL = SSQL + "UNION ALL " & vbCrLf
            End If

            If CheckEdit36.Checked = True Then
                ' Cash-out lines are header JFORM 2 and get TRACKING 4, the value tested below to
                ' flip the sign.
                SSQL = SSQL + "SELECT 'KAS KELUAR' AS SORT1,4 AS TRACKING,'KAS KELUAR' AS NPELANGGAN,'KAS KELUAR' AS NSALESMAN,A.NO_FAKTUR,A.REF,A.TGL,B.PERINCIAN AS BRG,1 AS QTY,B.NILAI AS HARGA,0 AS HPP,B.RECNUM FROM TKas A INNER JOIN TKasDetil B ON A.JFORM=B.JFORM AND A.NO_FAKTUR=B.NO_FAKTUR WHERE A.JFORM=2 AND LINK_LR=0 "
                SSQL = SSQL + "AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd").ToString & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd").ToString & "'" & vbCrLf
                If bAdaToko = True And txtToko.Text <> "" Then SSQL = SSQL + "AND CABANG='" & QuoteSqlText(txtToko.Text) & "' " & vbCrLf
            End If

            Dim DSTemp As New System.Data.DataSet
            DSTemp = GetDataSet("TKas", SSQL)
            If DSTemp.Tables("TKas").Rows.Count > 0 Then
                ' Each row advances the bar by one step, so the bar fills exactly when the last
                ' row is inserted.
                frmProgress.PB.Properties.Maximum = DSTemp.Tables("TKas").Rows.Count
                For i As Integer = 0 To DSTemp.Tables("TKas").Rows.Count - 1
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    SSQL = "INSERT INTO LLabaRugi(SORT1,TRACKING,PELANGGAN,SALESMAN,NO_FAKTUR,REF,TGL,BRG,SN,GD,QTY,HARGA,HPP,PN,HARGA_BELI,KLP,KODE,LAIN2,HARGA_BELI_SN,HARGA_JUAL_SN,QTY_SN) VALUES ("
                    SSQL = SSQL + "'" & DSTemp.Tables("TKas").Rows(i).Item("SORT1").ToString & "',"
                    SSQL = SSQL + "'" & DSTemp.Tables("TKas").Rows(i).Item("TRACKING").ToString & "',"
                    SSQL = SSQL + "'" & DSTemp.Tables("TKas").Rows(i).Item("NPELANGGAN").ToString & "',"
                    SSQL = SSQL + "'" & DSTemp.Tables("TKas").Rows(i).Item("NSALESMAN").ToString & "',"
                    SSQL = SSQL + "'" & QuoteSqlText(DSTemp.Tables("TKas").Rows(i).Item("NO_FAKTUR").ToString) & "',"
                    SSQL = SSQL + "'" & QuoteSqlText(DSTemp.Tables("TKas").Rows(i).Item("REF").ToString) & "',"
                    SSQL = SSQL + "'" & Format(CDate(DSTemp.Tables("TKas").Rows(i).Item("TGL")), "yyyy/MM/dd") & "',"
                    SSQL = SSQL + "'" & QuoteSqlText(DSTemp.Tables("TKas").Rows(i).Item("BRG").ToString) & "',"
                    ' These two empty literals fill SN and GD, which cash lines do not have.
                    SSQL = SSQL + "'',"
                    SSQL = SSQL + "'',"
                    ' Invariant culture keeps a dot as the decimal separator whatever the machine
                    ' locale, e.g. 1500.5 rather than 1500,5.
                    SSQL = SSQL & CDbl(DSTemp.Tables("TKas").Rows(i).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    ' For cash-out rows HARGA is negated, e.g. NILAI 250000 is stored as -250000.
                    If DSTemp.Tables("TKas").Rows(i).Item("TRACKING").ToString = 4 Then
                        SSQL = SSQL & (CDbl(DSTemp.Tables("TKas").Rows(i).Item("HARGA")) * -1).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    Else
                        SSQL = SSQL & CDbl(DSTemp.Tables("TKas").Rows(i).Item("HARGA")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    End If
                    SSQL = SSQL & CDbl(DSTemp.Tables("TKas").Rows(i).Item("HPP")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    SSQL = SSQL + "'',"
                    SSQL = SSQL + "0,'',"
                    ' RECNUM goes into KODE. The zeros fill LAIN2 and HARGA_BELI_SN.
                    SSQL = SSQL + "'" & DSTemp.Tables("TKas").Rows(i).Item("RECNUM").ToString & "',0,0,"
                    ' HARGA_JUAL_SN repeats the signed amount, and QTY_SN is fixed at 1.
                    If DSTemp.Tables("TKas").Rows(i).Item("TRACKING").ToString = 4 Then
                        SSQL = SSQL & (CDbl(DSTemp.Tables("TKas").Rows(i).Item("HARGA")) * -1).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",1)"
                    Else
                        SSQL = SSQL & CDbl(DSTemp.Tables("TKas").Rows(i).Item("HARGA")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",1)"
                    End If
                    ExecuteSQL(SSQL)
                Next
            End If
        Catch ex As Exception
            ' Any failure stops the loop here. Rows inserted before the error stay in LLabaRugi.
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
