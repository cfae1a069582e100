' Builds and runs one INSERT ... SELECT that fills LPERSEDIAANAKHIR with closing stock per item,
' warehouse and tracking type for the inventory report form. CreateTempTable2 unions the stock
' movement tables as signed rows, groups them into per-item totals, joins the item master for
' prices and markup, then appends filters taken from the form's part-number, item, group and
' warehouse fields. SqlEscape is applied to typed values before they are spliced into the SQL
' text. Sort choices from two sets of check boxes become the SORT1 and SORT2 columns, and any
' failure is shown in a message box instead of propagating.
Imports DevExpress.XtraEditors
Imports BELREVEX.CELLULAR

Partial Public Class frmLapFormatPersediaan
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Doubles backslashes and single quotes so a value can sit inside a quoted SQL literal, e.g.
    ''' O'Neil\x becomes O''Neil\\x; Nothing yields an empty string.
    ''' </summary>
    Private Shared Function SqlEscape(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Appends to LPERSEDIAANAKHIR without deleting anything first, so whatever the table already
    ''' holds stays alongside the new rows.
    ''' </summary>
    Private Sub CreateTempTable2()
        Try
            ' Both sort expressions default to a constant SQL literal, so when no check box in a
            ' group is ticked, SORT1 or SORT2 is identical for every row.
            Dim SortData1 As String = "''"
            Dim SortData2 As String = "''"
            ' The first ticked box wins; CheckEdit0 to 3 choose the primary sort by name, part
            ' number, group name or "warehouse - warehouse name".
            If CheckEdit0.Checked = True Then
                SortData1 = "MBARANG.NAMA"
            ElseIf CheckEdit1.Checked = True Then
                SortData1 = "MBARANG.PN"
            ElseIf CheckEdit2.Checked = True Then
                SortData1 = "(SELECT NAMA FROM MKLPBARANG WHERE KODE=T1.KLP)"
            ElseIf CheckEdit3.Checked = True Then
                SortData1 = "CONCAT(T1.GD,' - ',IFNULL((SELECT NAMA FROM MGUDANG WHERE KODE=T1.GD),''))"
            End If

            ' CheckEdit4 to 7 choose the secondary sort from the same four expressions.
            If CheckEdit4.Checked = True Then
                SortData2 = "MBARANG.NAMA"
            ElseIf CheckEdit5.Checked = True Then
                SortData2 = "MBARANG.PN"
            ElseIf CheckEdit6.Checked = True Then
                SortData2 = "(SELECT NAMA FROM MKLPBARANG WHERE KODE=T1.KLP)"
            ElseIf CheckEdit7.Checked = True Then
                SortData2 = "CONCAT(T1.GD,' - ',IFNULL((SELECT NAMA FROM MGUDANG WHERE KODE=T1.GD),''))"
            End If

            Dim TRK As String

            ' Average unit cost is JUMLAH/QTY_HPP plus markup, where JMARKUP=0 treats MARKUP as a
            ' percent and any other value as a flat amount; e.g. JUMLAH 2000, QTY_HPP 10, MARKUP
            ' 10 gives 220 as percent or 210 as amount. QTY_HPP=0 returns 0 rather than dividing
            ' by zero.
            Dim S_Hrg_Beli As String = "CASE WHEN T1.QTY_HPP=0 THEN 0 WHEN MBARANG.JMARKUP=0 THEN (T1.JUMLAH/T1.QTY_HPP)+((T1.JUMLAH/T1.QTY_HPP)*(MBARANG.MARKUP/100)) ELSE (T1.JUMLAH/T1.QTY_HPP)+MBARANG.MARKUP END"

            TRK = ""
            TRK = "INSERT INTO LPERSEDIAANAKHIR(MK,KLP,KODE,NAMA,STD_BELI,STD_JUAL,QTY,SATUAN,TRACKING,JUMLAH,GD,INPOS,SN,BUKTI,RELASI,HARGA_BELI,SORT1,SORT2) " & vbCrLf

            ' Tracking '4' rows carry a value in QTY rather than a count, so their HARGA_BELI is
            ' fixed at 1 and QTY times price equals that value.
            TRK = TRK & "SELECT 'M' AS MK,T1.KLP,T1.KODE,T1.NAMA,MBARANG.HBELI AS STD_BELI,MBARANG.HJUAL AS STD_JUAL,T1.QTY,MBARANG.SATUAN,T1.TRACKING,T1.JUMLAH,T1.GD,'-' AS INPOS,'-' AS SN,'-' AS BUKTI,'-' AS RELASI,CASE WHEN T1.TRACKING='4' THEN 1 ELSE " & S_Hrg_Beli & " END AS HARGA_BELI," & SortData1 & " AS SORT1," & SortData2 & " AS SORT2 FROM(" & vbCrLf

            ' T1 sums the movement rows per group, item, name, warehouse and tracking, so QTY is
            ' the net stock and JUMLAH/QTY_HPP the weighted cost of incoming rows.
            TRK = TRK & "SELECT T2.KLP,T2.KODE,NAMA,SUM(T2.QTY) AS QTY,T2.GD,T2.TRACKING,SUM(QTY_HPP) AS QTY_HPP,SUM(T2.JUMLAH) AS JUMLAH FROM(" & vbCrLf

            ' Incoming rows count only QTY minus SISA_T2 toward cost, with JUMLAH priced on that
            ' same reduced quantity; tracking '4' rows add nothing to QTY_HPP.
            TRK = TRK & "SELECT A.CABANG,A.TGL,'BELI' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE (B.QTY-IFNULL(B.SISA_T2,0)) END AS QTY_HPP,B.HARGA*(B.QTY-IFNULL(B.SISA_T2,0)) AS JUMLAH FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            TRK = TRK & vbCrLf

            TRK = TRK & "UNION ALL" & vbCrLf
            TRK = TRK & "SELECT A.CABANG,A.TGL,'BELI' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE (B.QTY-IFNULL(B.SISA_T2,0)) END AS QTY_HPP,B.HARGA*(B.QTY-IFNULL(B.SISA_T2,0)) AS JUMLAH FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            TRK = TRK & vbCrLf

            TRK = TRK & "UNION ALL" & vbCrLf
            ' Sales returns feed cost with their full quantity and TOTAL instead of the
            ' HARGA-based amount.
            TRK = TRK & "SELECT A.CABANG,A.TGL,'RJUAL' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE B.QTY END AS QTY_HPP,B.TOTAL AS JUMLAH FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            TRK = TRK & vbCrLf

            TRK = TRK & "UNION ALL" & vbCrLf
            ' Transfers are summed per date, branch, destination warehouse and item; the matching
            ' MINUS branch below removes the same quantity from the source warehouse, so a
            ' transfer nets to zero across warehouses.
            TRK = TRK & "SELECT A.CABANG,A.TGL,'PLUS' AS MK,A.KE_GD,CASE WHEN B.TRACKING='4' THEN SUM(B.TOTAL) ELSE SUM(B.QTY) END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE SUM(B.QTY) END AS QTY_HPP,SUM(B.TOTAL) AS JUMLAH FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE B.TRACKING IN ('2','4')" & vbCrLf
            TRK = TRK & "GROUP BY A.TGL,A.CABANG,A.KE_GD,B.KLP,B.KODE,B.NAMA,B.TRACKING" & vbCrLf
            TRK = TRK & vbCrLf

            TRK = TRK & "UNION ALL" & vbCrLf
            ' Only adjustment lines marked MASUK add stock here; KELUAR lines are subtracted
            ' further down.
            TRK = TRK & "SELECT A.CABANG,A.TGL,'PLUS' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE (B.QTY-IFNULL(B.SISA_T2,0)) END AS QTY_HPP,B.HARGA*(B.QTY-IFNULL(B.SISA_T2,0)) AS JUMLAH FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MK='MASUK' AND B.TRACKING IN ('2','4')" & vbCrLf
            TRK = TRK & vbCrLf

            TRK = TRK & "UNION ALL" & vbCrLf
            ' Outgoing rows are negated and carry zero QTY_HPP and JUMLAH, so they lower stock
            ' without changing the average cost; for tracking '4' the value removed is HPP*QTY
            ' less discount.
            TRK = TRK & "SELECT A.CABANG,A.TGL,'JUAL' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN ((B.HPP*B.QTY)-B.NILAI_DISC)*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            TRK = TRK & vbCrLf

            TRK = TRK & "UNION ALL" & vbCrLf
            TRK = TRK & "SELECT A.CABANG,A.TGL,'RBELI' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TRETURBELIA A INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            TRK = TRK & vbCrLf

            TRK = TRK & "UNION ALL" & vbCrLf
            TRK = TRK & "SELECT A.CABANG,A.TGL,'MINUS' AS MK,A.DR_GD,CASE WHEN B.TRACKING='4' THEN SUM(B.TOTAL)*-1 ELSE SUM(B.QTY)*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE B.TRACKING IN ('2','4')" & vbCrLf
            TRK = TRK & "GROUP BY A.TGL,A.CABANG,A.DR_GD,B.KLP,B.KODE,B.NAMA,B.TRACKING" & vbCrLf
            TRK = TRK & vbCrLf

            TRK = TRK & "UNION ALL" & vbCrLf
            TRK = TRK & "SELECT A.CABANG,A.TGL,'MINUS' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MK='KELUAR' AND B.TRACKING IN ('2','4')" & vbCrLf
            TRK = TRK & vbCrLf

            TRK = TRK & "UNION ALL" & vbCrLf
            TRK = TRK & "SELECT A.CABANG,A.TGL,'TERIMA' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE (B.QTY-IFNULL(B.SISA_T2,0)) END AS QTY_HPP,B.HARGA*(B.QTY-IFNULL(B.SISA_T2,0)) AS JUMLAH FROM TTERIMARETURA A INNER JOIN TTERIMARETURB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            TRK = TRK & vbCrLf

            TRK = TRK & "UNION ALL" & vbCrLf
            TRK = TRK & "SELECT A.CABANG,A.TGL,'GANTI' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TGANTIRETURA A INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            TRK = TRK & vbCrLf

            TRK = TRK & "UNION ALL" & vbCrLf
            ' POS sales are always booked to branch '00' with tracking '2', and only invoices
            ' whose status is BAYAR are counted.
            TRK = TRK & "SELECT '00' AS CABANG,A.TGL,'POS' AS MK,B.GD,B.QTY*-1 AS QTY,B.KLP,B.KODE,B.NAMA,'2' AS TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TPOSA A INNER JOIN TPOSB B ON A.INV=B.INV WHERE A.STATUS='BAYAR' " & vbCrLf

            ' Service builds add service return lines as another outgoing source; other builds
            ' leave the union as it is.
            Select Case sVersi
                Case eVersi.Service, eVersi.ServiceV2
                    TRK = TRK & "UNION ALL" & vbCrLf
                    TRK = TRK & "SELECT A.CABANG,A.TGL,'MINUS' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TPENGEMBALIANSERVICEA A INNER JOIN TPENGEMBALIANSERVICEC B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            End Select

            TRK = TRK & vbCrLf

            TRK = TRK & ") T2" & vbCrLf
            TRK = TRK & "GROUP BY T2.KLP,T2.KODE,T2.NAMA,T2.GD,T2.TRACKING" & vbCrLf
            TRK = TRK & ") T1" & vbCrLf
            ' Filters below are appended straight after this ON clause as AND conditions; on an
            ' inner join they drop rows just as a WHERE would.
            TRK = TRK & "INNER JOIN MBARANG ON T1.KLP=MBARANG.KLP AND T1.KODE=MBARANG.KODE" & vbCrLf

            If txtPN_d.Text <> "" Then
                ' A part number containing % is used as a LIKE pattern; otherwise it is a range
                ' whose upper bound falls back to the lower one, making it an exact match.
                If txtPN_d.Text.Contains("%") Then
                    TRK = TRK & "AND MBARANG.PN LIKE '" & SqlEscape(txtPN_d.Text) & "' " & vbCrLf
                Else
                    TRK = TRK & "AND MBARANG.PN BETWEEN '" & SqlEscape(txtPN_d.Text) & "' AND '" & SqlEscape(If(txtPN_s.Text = "", txtPN_d.Text, txtPN_s.Text)) & "' " & vbCrLf
                End If
            Else
                ' Item code is checked only when no part number was given, and pairs with the
                ' group field for an exact item match.
                If txtKodeBarang.Text <> "" Then
                    TRK = TRK & "AND T1.KLP='" & SqlEscape(txtKlpBarang.Text) & "' AND T1.KODE='" & SqlEscape(txtKodeBarang.Text) & "' " & vbCrLf
                Else
                    If txtKlpBarang.Text <> "" Then
                        ' A group alone widens to every group whose INISIAL starts with that
                        ' group's INISIAL; if the lookup finds none, no group filter is added.
                        Dim sInisial As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlEscape(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                        Dim DS_KlpBarang As New DataSet
                        DS_KlpBarang = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlEscape(sInisial) & "%'")
                        If DS_KlpBarang.Tables("MKLPBARANG").Rows.Count > 0 Then
                            TRK = TRK & " AND T1.KLP IN ( "
                            For i As Integer = 0 To DS_KlpBarang.Tables("MKLPBARANG").Rows.Count - 1
                                TRK = TRK & "'" & DS_KlpBarang.Tables("MKLPBARANG").Rows(i)("KODE") & "'"
                                If i <> DS_KlpBarang.Tables("MKLPBARANG").Rows.Count - 1 Then TRK = TRK & ","
                            Next
                            TRK = TRK & ")"
                        End If
                    End If
                End If
            End If

            ' Warehouse start alone means an exact warehouse, start plus end means a range; an end
            ' value without a start adds no warehouse filter.
            If txtGD_d.Text <> "" And txtGD_s.Text = "" Then
                TRK = TRK & "AND T1.GD='" & SqlEscape(txtGD_d.Text) & "' " & vbCrLf
            End If
            If txtGD_d.Text <> "" And txtGD_s.Text <> "" Then
                TRK = TRK & "AND T1.GD BETWEEN '" & SqlEscape(txtGD_d.Text) & "' AND '" & SqlEscape(txtGD_s.Text) & "' " & vbCrLf
            End If
            ' With no warehouse given, single-branch setups whose MLOGIN_GD setting is "0"
            ' restrict non-administrator users to their assigned warehouses, unless the user has
            ' an SG entry in MLOGIN_GD.
            If txtGD_d.Text = "" And txtGD_s.Text = "" Then
                If bMultiCabang = False Then
                    If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                        If sUserName.ToUpper <> "ADMINISTRATOR" Then
                            If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlEscape(sUserName) & "'") = False Then
                                TRK = TRK & "AND T1.GD IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlEscape(sUserName) & "') " & vbCrLf
                            End If
                        End If
                    End If
                End If
            End If

            ExecuteSQL(TRK)
        Catch ex As Exception
            ' Errors from building or running the statement are reported to the user only; the
            ' caller gets no signal that the table was not filled.
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
