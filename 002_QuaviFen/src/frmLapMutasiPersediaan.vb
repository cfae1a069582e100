' Builds a stock movement report. The user picks an item group, a part number range, a warehouse,
' an optional branch, a date range and a quantity-or-value mode, and the form fills the
' LMutasiPersediaan table and opens a report layout over it. The run button checks warehouse
' permission, empties that table, calls CreateTempTable to insert one row per branch, item and
' warehouse, then passes the warehouse caption, date range and company name to the report.
' CreateTempTable reads the form's controls and the globals sVersi, bMultiCabang, bAdaToko and
' sUserName directly, and writes its statement into the shared sSQL string. The other handlers
' move focus on Enter, open lookup prompts on F1 or the edit button, and show the name for each
' typed code.
Imports BELREVEX.CELLULAR

Public Class frmLapMutasiPersediaan
    ''' <summary>
    ''' Doubles each backslash and each single quote so a value can sit inside a single-quoted SQL
    ''' literal, and turns Nothing into an empty string. For example O'Ne\il becomes O''Ne\\il.
    ''' Every value typed into the form or read back from lookups goes through this before it is
    ''' joined into a statement.
    ''' </summary>
    Private Shared Function SqlEscape(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function
    ''' <summary>
    ''' Fills the report table with one INSERT ... SELECT built as text in four nested levels. The
    ''' innermost UNION ALL of every movement source is T0. The query over T0 splits each amount by
    ''' date and is named T1. The query over T1 groups by movement kind MK and turns each kind into
    ''' its own pair of columns, and is named T2. The outer query sums T2 per item and warehouse. An
    ''' exception from the lookups or the statement is only shown in a message box, so the caller
    ''' still goes on to open the report.
    ''' </summary>
    Private Sub CreateTempTable()
        Try
            Dim sSort1,sSort2 As String

            ' First sort key. It is a quoted constant when no box is ticked, so every row ties on
            ' it. Otherwise it is the item name, the part number, the group name looked up by
            ' T2.KLP, or the warehouse as "code - name". The boxes are tested in order, so the
            ' first ticked one wins.
            sSort1 = "''"
            If CheckEdit0.Checked Then
                sSort1 = "MBARANG.NAMA"
            ElseIf CheckEdit1.Checked Then
                sSort1 = "MBARANG.PN"
            ElseIf CheckEdit2.Checked Then
                sSort1 = "(SELECT NAMA FROM MKLPBARANG WHERE KODE=T2.KLP)"
            ElseIf CheckEdit3.Checked Then
                sSort1 = "CONCAT(T2.GD, ' - ', (SELECT NAMA FROM MGUDANG WHERE KODE=T2.GD))"
            End If
            ' Second sort key, chosen the same way from CheckEdit4 to CheckEdit7.
            sSort2 = "''"
            If CheckEdit4.Checked Then
                sSort2 = "MBARANG.NAMA"
            ElseIf CheckEdit5.Checked Then
                sSort2 = "MBARANG.PN"
            ElseIf CheckEdit6.Checked Then
                sSort2 = "(SELECT NAMA FROM MKLPBARANG WHERE KODE=T2.KLP)"
            ElseIf CheckEdit7.Checked Then
                sSort2 = "CONCAT(T2.GD, ' - ', (SELECT NAMA FROM MGUDANG WHERE KODE=T2.GD))"
            End If

            ' The INSERT column list and the outer SELECT list both hold twenty entries matched by
            ' position, so SERV_PLUS and SERV_MIN land in SERVICE_PLUS and SERVICE_MIN. Adding or
            ' moving a column means changing both lists together.
            sSQL = "INSERT INTO LMutasiPersediaan(SORT1,SORT2,PN,KLP,KODE,GD,NAMA,AWAL,BELI,RJUAL,JUAL,RBELI,PLUS,MINUS,TERIMA,GANTI,POS,SERVICE_PLUS,SERVICE_MIN,AKHIR)" & vbCrLf
            sSQL = sSQL & "SELECT " & sSort1 & " AS SORT1," & sSort2 & " AS SORT2,MBARANG.PN,T2.KLP,T2.KODE,T2.GD,MBARANG.NAMA," & vbCrLf
            ' AWAL is the opening balance: the pre-range sums of BELI, RJUAL, PLUS, TERIMA and
            ' SERV_PLUS minus those of JUAL, RBELI, MINUS, GANTI, POS and SERV_MIN. For example,
            ' BELI2 10 and JUAL2 3 with all other kinds zero give AWAL 7.
            sSQL = sSQL & "(SUM(T2.BELI2)+SUM(T2.RJUAL2)+SUM(T2.PLUS2)+SUM(T2.TERIMA2)+SUM(T2.SERV_PLUS2))-(SUM(T2.JUAL2)+SUM(T2.RBELI2)+SUM(T2.MINUS2)+SUM(T2.GANTI2)+SUM(T2.POS2)+SUM(T2.SERV_MIN2)) AS AWAL," & vbCrLf
            sSQL = sSQL & "SUM(T2.BELI) AS BELI,SUM(T2.RJUAL) AS RJUAL," & vbCrLf
            ' The reported PLUS and MINUS columns fold in SERV_PLUS and SERV_MIN, which are also
            ' reported on their own. AKHIR below uses the raw T2 columns, so each service movement
            ' enters the balance once.
            sSQL = sSQL & "SUM(T2.JUAL) AS JUAL,SUM(T2.RBELI) AS RBELI,SUM(T2.PLUS)+SUM(T2.SERV_PLUS) AS PLUS,SUM(T2.MINUS)+SUM(T2.SERV_MIN) AS MINUS,SUM(T2.TERIMA) AS TERIMA,SUM(T2.GANTI) AS GANTI,SUM(T2.POS) AS POS," & vbCrLf
            sSQL = sSQL & "SUM(T2.SERV_PLUS) AS SERV_PLUS,SUM(T2.SERV_MIN) AS SERV_MIN," & vbCrLf
            ' AKHIR is AWAL plus the in-range additions minus the in-range subtractions. For
            ' example, AWAL 7 with BELI 5, PLUS 1 and JUAL 2 in range gives 7 + 5 + 1 - 2 = 11.
            sSQL = sSQL & "((SUM(T2.BELI2)+SUM(T2.RJUAL2)+SUM(T2.PLUS2)+SUM(T2.TERIMA2)+SUM(T2.SERV_PLUS2))-(SUM(T2.JUAL2)+SUM(T2.RBELI2)+SUM(T2.MINUS2)+SUM(T2.GANTI2)+SUM(T2.POS2)+SUM(T2.SERV_MIN2)) + (SUM(T2.BELI)+SUM(T2.RJUAL)+SUM(T2.PLUS)+SUM(T2.TERIMA)+SUM(T2.SERV_PLUS))-(SUM(T2.JUAL)+SUM(T2.RBELI)+SUM(T2.MINUS)+SUM(T2.GANTI)+SUM(T2.POS)+SUM(T2.SERV_MIN))) AS AKHIR" & vbCrLf
            sSQL = sSQL & "FROM(" & vbCrLf

            sSQL = sSQL & "SELECT T1.CABANG,T1.KLP,T1.KODE,T1.GD,T1.NAMA," & vbCrLf
            ' Each CASE wraps a SUM over one T1 group. Because MK is a GROUP BY column, a group
            ' fills exactly one of the eleven column pairs and leaves zero in the rest. The outer
            ' SUMs over T2 then merge the kinds back into one row.
            sSQL = sSQL & "CASE WHEN T1.MK='BELI' THEN SUM(T1.AWAL) ELSE 0 END AS BELI2," & vbCrLf
            sSQL = sSQL & "CASE WHEN T1.MK='RJUAL' THEN SUM(T1.AWAL) ELSE 0 END AS RJUAL2," & vbCrLf
            sSQL = sSQL & "CASE WHEN T1.MK='PLUS' THEN SUM(T1.AWAL) ELSE 0 END AS PLUS2," & vbCrLf
            sSQL = sSQL & "CASE WHEN T1.MK='JUAL' THEN SUM(T1.AWAL) ELSE 0 END AS JUAL2," & vbCrLf
            sSQL = sSQL & "CASE WHEN T1.MK='RBELI' THEN SUM(T1.AWAL) ELSE 0 END AS RBELI2," & vbCrLf
            sSQL = sSQL & "CASE WHEN T1.MK='MINUS' THEN SUM(T1.AWAL) ELSE 0 END AS MINUS2," & vbCrLf
            sSQL = sSQL & "CASE WHEN T1.MK='TERIMA' THEN SUM(T1.AWAL) ELSE 0 END AS TERIMA2," & vbCrLf
            sSQL = sSQL & "CASE WHEN T1.MK='GANTI' THEN SUM(T1.AWAL) ELSE 0 END AS GANTI2," & vbCrLf
            sSQL = sSQL & "CASE WHEN T1.MK='POS' THEN SUM(T1.AWAL) ELSE 0 END AS POS2," & vbCrLf
            sSQL = sSQL & "CASE WHEN T1.MK='SERV_PLUS' THEN SUM(T1.AWAL) ELSE 0 END AS SERV_PLUS2," & vbCrLf
            sSQL = sSQL & "CASE WHEN T1.MK='SERV_MIN' THEN SUM(T1.AWAL) ELSE 0 END AS SERV_MIN2," & vbCrLf
            sSQL = sSQL & "CASE WHEN T1.MK='BELI' THEN SUM(T1.QTY) ELSE 0 END AS BELI," & vbCrLf
            sSQL = sSQL & "CASE WHEN T1.MK='RJUAL' THEN SUM(T1.QTY) ELSE 0 END AS RJUAL," & vbCrLf
            sSQL = sSQL & "CASE WHEN T1.MK='PLUS' THEN SUM(T1.QTY) ELSE 0 END AS PLUS," & vbCrLf
            sSQL = sSQL & "CASE WHEN T1.MK='JUAL' THEN SUM(T1.QTY) ELSE 0 END AS JUAL," & vbCrLf
            sSQL = sSQL & "CASE WHEN T1.MK='RBELI' THEN SUM(T1.QTY) ELSE 0 END AS RBELI," & vbCrLf
            sSQL = sSQL & "CASE WHEN T1.MK='MINUS' THEN SUM(T1.QTY) ELSE 0 END AS MINUS," & vbCrLf
            sSQL = sSQL & "CASE WHEN T1.MK='TERIMA' THEN SUM(T1.QTY) ELSE 0 END AS TERIMA," & vbCrLf
            sSQL = sSQL & "CASE WHEN T1.MK='GANTI' THEN SUM(T1.QTY) ELSE 0 END AS GANTI," & vbCrLf
            sSQL = sSQL & "CASE WHEN T1.MK='POS' THEN SUM(T1.QTY) ELSE 0 END AS POS," & vbCrLf
            sSQL = sSQL & "CASE WHEN T1.MK='SERV_PLUS' THEN SUM(T1.QTY) ELSE 0 END AS SERV_PLUS," & vbCrLf
            sSQL = sSQL & "CASE WHEN T1.MK='SERV_MIN' THEN SUM(T1.QTY) ELSE 0 END AS SERV_MIN" & vbCrLf
            sSQL = sSQL & "FROM (" & vbCrLf
            sSQL = sSQL & "SELECT T0.CABANG,T0.KLP,T0.KODE,T0.GD,T0.NAMA,T0.MK," & vbCrLf
            ' DATE(T0.TGL) is compared with yyyy/MM/dd text, so the time of day is ignored. A
            ' movement on the start date counts in QTY, not AWAL, and both BETWEEN bounds are
            ' inclusive. Movements after the end date get zero in both columns, so they are left
            ' out of AKHIR as well.
            sSQL = sSQL & "CASE WHEN DATE(T0.TGL) < '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' THEN T0.QTY ELSE 0 END AS AWAL," & vbCrLf
            sSQL = sSQL & "CASE WHEN DATE(T0.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' THEN T0.QTY ELSE 0 END AS QTY" & vbCrLf
            sSQL = sSQL & "FROM(" & vbCrLf

            ' Starting-stock documents count as BELI. In quantity mode (cboTipeMutasi index 0),
            ' lines with TRACKING '4' take TOTAL instead of QTY. In the other mode each source
            ' yields a money column (TOTAL, HPP, HARGA and so on), so the same pivot sums values
            ' instead of units. Every branch below repeats this switch. Each branch must keep the
            ' column order CABANG, TGL, MK, GD, QTY, KLP, KODE, NAMA, because UNION ALL matches by
            ' position.
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'BELI' AS MK,B.GD,"
            If cboTipeMutasi.SelectedIndex = 0 Then
                sSQL = sSQL & "CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,"
            Else
                sSQL = sSQL & "B.TOTAL AS QTY,"
            End If
            sSQL = sSQL & "B.KLP,B.KODE,B.NAMA FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "" & vbCrLf
            sSQL = sSQL & "UNION ALL " & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'BELI' AS MK,B.GD,"
            If cboTipeMutasi.SelectedIndex = 0 Then
                sSQL = sSQL & "CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,"
            Else
                sSQL = sSQL & "B.TOTAL AS QTY,"
            End If
            ' Purchases count as BELI in the same shape.
            sSQL = sSQL & "B.KLP,B.KODE,B.NAMA FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Two return tables, this one and TRETURJUAL2 below, both count as RJUAL. In value
            ' mode they use HPP rather than TOTAL.
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'RJUAL' AS MK,B.GD,"
            If cboTipeMutasi.SelectedIndex = 0 Then
                sSQL = sSQL & "CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,"
            Else
                sSQL = sSQL & "B.HPP AS QTY,"
            End If
            sSQL = sSQL & "B.KLP,B.KODE,B.NAMA FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'RJUAL' AS MK,B.GD,"
            If cboTipeMutasi.SelectedIndex = 0 Then
                sSQL = sSQL & "CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,"
            Else
                sSQL = sSQL & "B.HPP AS QTY,"
            End If
            sSQL = sSQL & "B.KLP,B.KODE,B.NAMA FROM TRETURJUAL2A A INNER JOIN TRETURJUAL2B B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' A warehouse transfer appears twice: here as PLUS at its destination KE_GD, and
            ' further down as MINUS at its source DR_GD, so the total across all warehouses does
            ' not change. Its lines are summed per date, branch, warehouse and item before they
            ' join the union.
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'PLUS' AS MK,A.KE_GD,"
            If cboTipeMutasi.SelectedIndex = 0 Then
                sSQL = sSQL & "CASE WHEN B.TRACKING='4' THEN SUM(B.TOTAL) ELSE SUM(B.QTY) END AS QTY,"
            Else
                sSQL = sSQL & "SUM(B.TOTAL) AS QTY,"
            End If
            sSQL = sSQL & "B.KLP,B.KODE,B.NAMA FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA" & vbCrLf
            sSQL = sSQL & "GROUP BY A.TGL,A.CABANG,A.KE_GD,B.KLP,B.KODE,B.NAMA" & vbCrLf
            sSQL = sSQL & "" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Sales count as JUAL. In value mode the amount is HPP times QTY less NILAI_DISC; for
            ' example HPP 100, QTY 3 and NILAI_DISC 20 give 280. In quantity mode, TRACKING '4'
            ' lines take that same amount.
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'JUAL' AS MK,B.GD,"
            If cboTipeMutasi.SelectedIndex = 0 Then
                sSQL = sSQL & "CASE WHEN B.TRACKING='4' THEN ((B.HPP*B.QTY)-B.NILAI_DISC) ELSE B.QTY END AS QTY,"
            Else
                sSQL = sSQL & "((B.HPP*B.QTY)-B.NILAI_DISC) AS QTY,"
            End If
            sSQL = sSQL & "B.KLP,B.KODE,B.NAMA FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Purchase returns from two tables count as RBELI.
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'RBELI' AS MK,B.GD,"
            If cboTipeMutasi.SelectedIndex = 0 Then
                sSQL = sSQL & "CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,"
            Else
                sSQL = sSQL & "B.TOTAL AS QTY,"
            End If
            sSQL = sSQL & "B.KLP,B.KODE,B.NAMA FROM TRETURBELIA A INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'RBELI' AS MK,B.GD,"
            If cboTipeMutasi.SelectedIndex = 0 Then
                sSQL = sSQL & "CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,"
            Else
                sSQL = sSQL & "B.TOTAL AS QTY,"
            End If
            sSQL = sSQL & "B.KLP,B.KODE,B.NAMA FROM TRETURBELI2A A INNER JOIN TRETURBELI2B B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' The source side of each transfer, counted as MINUS at DR_GD with the same grouping
            ' as the destination side.
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'MINUS' AS MK,A.DR_GD,"
            If cboTipeMutasi.SelectedIndex = 0 Then
                sSQL = sSQL & "CASE WHEN B.TRACKING='4' THEN SUM(B.TOTAL) ELSE SUM(B.QTY) END AS QTY,"
            Else
                sSQL = sSQL & "SUM(B.TOTAL) AS QTY,"
            End If
            sSQL = sSQL & "B.KLP,B.KODE,B.NAMA FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA" & vbCrLf
            sSQL = sSQL & "GROUP BY A.TGL,A.CABANG,A.DR_GD,B.KLP,B.KODE,B.NAMA" & vbCrLf
            sSQL = sSQL & "" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Stock adjustment lines are split by B.MK: 'MASUK' counts as PLUS and 'KELUAR' as
            ' MINUS. Lines with any other MK value are left out.
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'PLUS' AS MK,B.GD,"
            If cboTipeMutasi.SelectedIndex = 0 Then
                sSQL = sSQL & "CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,"
            Else
                sSQL = sSQL & "B.TOTAL AS QTY,"
            End If
            sSQL = sSQL & "B.KLP,B.KODE,B.NAMA FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MK='MASUK'" & vbCrLf
            sSQL = sSQL & "" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'MINUS' AS MK,B.GD,"
            If cboTipeMutasi.SelectedIndex = 0 Then
                sSQL = sSQL & "CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,"
            Else
                sSQL = sSQL & "B.TOTAL AS QTY,"
            End If
            sSQL = sSQL & "B.KLP,B.KODE,B.NAMA FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MK='KELUAR'" & vbCrLf
            sSQL = sSQL & "" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Each TTUKARSNBELI row removes the item in KLP/KODE/NAMA from GD as MINUS. The next
            ' branch adds the item in the 2-suffixed columns at GD2 as PLUS. Each row is one unit
            ' in quantity mode.
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'MINUS' AS MK,A.GD,"
            If cboTipeMutasi.SelectedIndex = 0 Then
                sSQL = sSQL & "1 AS QTY,"
            Else
                sSQL = sSQL & "A.HARGA AS QTY,"
            End If
            sSQL = sSQL & "A.KLP,A.KODE,A.NAMA FROM TTUKARSNBELI A " & vbCrLf
            sSQL = sSQL & "" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'PLUS' AS MK,A.GD2,"
            If cboTipeMutasi.SelectedIndex = 0 Then
                sSQL = sSQL & "1 AS QTY,"
            Else
                sSQL = sSQL & "A.HARGA2 AS QTY,"
            End If
            sSQL = sSQL & "A.KLP2 AS KLP,A.KODE2 AS KODE,A.NAMA2 AS NAMA FROM TTUKARSNBELI A " & vbCrLf
            sSQL = sSQL & "" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' TTUKARSNJUAL does the reverse of TTUKARSNBELI: the first item is added at GD and the
            ' second item is removed from GD2.
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'PLUS' AS MK,A.GD,"
            If cboTipeMutasi.SelectedIndex = 0 Then
                sSQL = sSQL & "1 AS QTY,"
            Else
                sSQL = sSQL & "A.HARGA AS QTY,"
            End If
            sSQL = sSQL & "A.KLP,A.KODE,A.NAMA FROM TTUKARSNJUAL A " & vbCrLf
            sSQL = sSQL & "" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'MINUS' AS MK,A.GD2,"
            If cboTipeMutasi.SelectedIndex = 0 Then
                sSQL = sSQL & "1 AS QTY,"
            Else
                sSQL = sSQL & "A.HARGA2 AS QTY,"
            End If
            sSQL = sSQL & "A.KLP2 AS KLP,A.KODE2 AS KODE,A.NAMA2 AS NAMA FROM TTUKARSNJUAL A " & vbCrLf
            sSQL = sSQL & "" & vbCrLf
            sSQL = sSQL & "UNION ALL " & vbCrLf
            ' TTUKARTAMBAH lines with TIPE_BARANG 'M' count as PLUS and those with 'K' count as
            ' MINUS. Quantity mode uses plain QTY here, with no TRACKING check.
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'PLUS' AS MK,B.GD,"
            If cboTipeMutasi.SelectedIndex = 0 Then
                sSQL = sSQL & "B.QTY,"
            Else
                sSQL = sSQL & "B.TOTAL AS QTY,"
            End If
            sSQL = sSQL & "B.KLP,B.KODE,B.NAMA FROM TTUKARTAMBAHA A INNER JOIN TTUKARTAMBAHB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TIPE_BARANG='M'" & vbCrLf
            sSQL = sSQL & "" & vbCrLf
            sSQL = sSQL & "UNION ALL " & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'MINUS' AS MK,B.GD,"
            If cboTipeMutasi.SelectedIndex = 0 Then
                sSQL = sSQL & "B.QTY,"
            Else
                sSQL = sSQL & "B.TOTAL AS QTY,"
            End If
            sSQL = sSQL & "B.KLP,B.KODE,B.NAMA FROM TTUKARTAMBAHA A INNER JOIN TTUKARTAMBAHB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TIPE_BARANG='K'" & vbCrLf
            sSQL = sSQL & "" & vbCrLf
            sSQL = sSQL & "UNION ALL " & vbCrLf
            ' TTERIMARETUR lines with TRACKING '2' or '4' count by quantity. TRACKING '1' lines
            ' are joined to their C rows and count one per C row. They are booked under the
            ' original item when GANTI_BARANG is empty, or under the GANTI_ item columns
            ' otherwise.
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'TERIMA' AS MK,B.GD,"
            If cboTipeMutasi.SelectedIndex = 0 Then
                sSQL = sSQL & "CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,"
            Else
                sSQL = sSQL & "B.TOTAL AS QTY,"
            End If
            sSQL = sSQL & "B.KLP,B.KODE,B.NAMA FROM TTERIMARETURA A INNER JOIN TTERIMARETURB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            sSQL = sSQL & "" & vbCrLf
            sSQL = sSQL & "UNION ALL " & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'TERIMA' AS MK,B.GD,"
            If cboTipeMutasi.SelectedIndex = 0 Then
                sSQL = sSQL & "1 AS QTY,"
            Else
                sSQL = sSQL & "B.HARGA AS QTY,"
            End If
            sSQL = sSQL & "B.KLP,B.KODE,B.NAMA FROM TTERIMARETURA A INNER JOIN TTERIMARETURB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TTERIMARETURC C ON B.RECNUM=C.RECNUM_BARANG WHERE B.TRACKING='1' AND C.GANTI_BARANG=''" & vbCrLf
            sSQL = sSQL & "" & vbCrLf
            sSQL = sSQL & "UNION ALL " & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'TERIMA' AS MK,B.GD,"
            If cboTipeMutasi.SelectedIndex = 0 Then
                sSQL = sSQL & "1 AS QTY,"
            Else
                sSQL = sSQL & "B.HARGA AS QTY,"
            End If
            sSQL = sSQL & "C.GANTI_KLP AS KLP,C.GANTI_KODE AS KODE,C.GANTI_BARANG AS NAMA FROM TTERIMARETURA A INNER JOIN TTERIMARETURB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TTERIMARETURC C ON B.RECNUM=C.RECNUM_BARANG WHERE B.TRACKING='1' AND C.GANTI_BARANG<>''" & vbCrLf
            sSQL = sSQL & "" & vbCrLf
            sSQL = sSQL & "UNION ALL " & vbCrLf
            ' TGANTIRETUR uses the same three-way split as TTERIMARETUR, booked as GANTI.
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'GANTI' AS MK,B.GD,"
            If cboTipeMutasi.SelectedIndex = 0 Then
                sSQL = sSQL & "CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,"
            Else
                sSQL = sSQL & "B.TOTAL AS QTY,"
            End If
            sSQL = sSQL & "B.KLP,B.KODE,B.NAMA FROM TGANTIRETURA A INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            sSQL = sSQL & "" & vbCrLf
            sSQL = sSQL & "UNION ALL " & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'GANTI' AS MK,B.GD,"
            If cboTipeMutasi.SelectedIndex = 0 Then
                sSQL = sSQL & "1 AS QTY,"
            Else
                sSQL = sSQL & "B.HARGA AS QTY,"
            End If
            sSQL = sSQL & "B.KLP,B.KODE,B.NAMA FROM TGANTIRETURA A INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TGANTIRETURC C ON B.RECNUM=C.RECNUM_BARANG WHERE B.TRACKING='1' AND C.GANTI_BARANG=''" & vbCrLf
            sSQL = sSQL & "" & vbCrLf
            sSQL = sSQL & "UNION ALL " & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.TGL,'GANTI' AS MK,B.GD,"
            If cboTipeMutasi.SelectedIndex = 0 Then
                sSQL = sSQL & "1 AS QTY,"
            Else
                sSQL = sSQL & "B.HARGA AS QTY,"
            End If
            sSQL = sSQL & "C.GANTI_KLP AS KLP,C.GANTI_KODE AS KODE,C.GANTI_BARANG AS NAMA FROM TGANTIRETURA A INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TGANTIRETURC C ON B.RECNUM=C.RECNUM_BARANG WHERE B.TRACKING='1' AND C.GANTI_BARANG<>''" & vbCrLf
            sSQL = sSQL & "" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' POS sales count only when A.STATUS is 'BAYAR', and they carry the fixed branch code
            ' '00' instead of A.CABANG. A branch filter therefore keeps them only when that code
            ' is chosen. Value mode uses TOTAL_GRID.
            sSQL = sSQL & "SELECT '00' AS CABANG,A.TGL,'POS' AS MK,B.GD,"
            If cboTipeMutasi.SelectedIndex = 0 Then
                sSQL = sSQL & "B.QTY,"
            Else
                sSQL = sSQL & "B.TOTAL_GRID AS QTY,"
            End If
            sSQL = sSQL & "B.KLP,B.KODE,B.NAMA FROM TPOSA A INNER JOIN TPOSB B ON A.INV=B.INV WHERE A.STATUS='BAYAR' " & vbCrLf
            sSQL = sSQL & "" & vbCrLf
            sSQL = sSQL & "UNION ALL " & vbCrLf
            ' The second pair of return tables writes a constant branch code rather than A.CABANG.
            ' They count only TRACKING '2' or '4' lines, as TERIMA here and as GANTI below.
            sSQL = sSQL & "SELECT '' AS CABANG,A.TGL,'TERIMA' AS MK,B.GD,"
            If cboTipeMutasi.SelectedIndex = 0 Then
                sSQL = sSQL & "CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,"
            Else
                sSQL = sSQL & "B.TOTAL AS QTY,"
            End If
            sSQL = sSQL & "B.KLP,B.KODE,B.NAMA FROM TTERIMARETUR2A A INNER JOIN TTERIMARETUR2C B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            sSQL = sSQL & "" & vbCrLf
            sSQL = sSQL & "UNION ALL " & vbCrLf
            sSQL = sSQL & "SELECT '' AS CABANG,A.TGL,'GANTI' AS MK,B.GD,"
            If cboTipeMutasi.SelectedIndex = 0 Then
                sSQL = sSQL & "CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,"
            Else
                sSQL = sSQL & "B.TOTAL AS QTY,"
            End If
            sSQL = sSQL & "B.KLP,B.KODE,B.NAMA FROM TGANTIRETUR2A A INNER JOIN TGANTIRETUR2C B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            ' Service sources join the union only when sVersi is JS or JSBANDUNG. In other
            ' versions SERV_PLUS and SERV_MIN come out as zero.
            Select Case sVersi
                Case eVersi.JS, eVersi.JSBANDUNG
                    sSQL = sSQL & "" & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    ' TPOTONGNOTASERVICE rows with STOCK 'Y' add SERV_PLUS, and
                    ' TPOTONGNOTASERVICE2 rows with STOCK 'Y' add SERV_MIN, one unit per row in
                    ' quantity mode.
                    sSQL = sSQL & "SELECT A.CABANG,A.TGL,'SERV_PLUS' AS MK,A.GD,"
                    If cboTipeMutasi.SelectedIndex = 0 Then
                        sSQL = sSQL & "1 AS QTY,"
                    Else
                        sSQL = sSQL & "A.NILAI_SR AS QTY,"
                    End If
                    sSQL = sSQL & "A.KLP,A.KODE,A.NAMA FROM TPOTONGNOTASERVICE A WHERE A.STOCK='Y' " & vbCrLf
                    sSQL = sSQL & "" & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT A.CABANG,A.TGL,'SERV_MIN' AS MK,A.GD,"
                    If cboTipeMutasi.SelectedIndex = 0 Then
                        sSQL = sSQL & "1 AS QTY,"
                    Else
                        sSQL = sSQL & "A.NILAI_PR AS QTY,"
                    End If
                    sSQL = sSQL & "A.KLP,A.KODE,A.NAMA FROM TPOTONGNOTASERVICE2 A WHERE A.STOCK='Y' " & vbCrLf
                    sSQL = sSQL & "" & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    ' TSWAPSTOCKSERVICE adds the first item at GD only while KIRIM is null or 'N'.
                    ' The next branch removes the second item from GD2 for every row, with no
                    ' KIRIM condition.
                    sSQL = sSQL & "SELECT A.CABANG,A.TGL,'SERV_PLUS' AS MK,A.GD,"
                    If cboTipeMutasi.SelectedIndex = 0 Then
                        sSQL = sSQL & "1 AS QTY,"
                    Else
                        sSQL = sSQL & "A.HPP_PLUS AS QTY,"
                    End If
                    sSQL = sSQL & "A.KLP,A.KODE,A.NAMA FROM TSWAPSTOCKSERVICE A WHERE IFNULL(KIRIM,'N')='N' " & vbCrLf
                    sSQL = sSQL & "" & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT A.CABANG,A.TGL,'SERV_MIN' AS MK,A.GD2 AS GD,"
                    If cboTipeMutasi.SelectedIndex = 0 Then
                        sSQL = sSQL & "1 AS QTY,"
                    Else
                        sSQL = sSQL & "A.HPP_MIN AS QTY,"
                    End If
                    sSQL = sSQL & "A.KLP2 AS KLP,A.KODE2 AS KODE,A.NAMA2 AS NAMA FROM TSWAPSTOCKSERVICE A " & vbCrLf
                    sSQL = sSQL & "" & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    ' TKEMBALISERVICE lines with MILIK_SENDIRI 'Y' and no SN2 add the item at GD.
                    ' Lines with SN2 remove it from GD and add it at KE_GD, which moves it between
                    ' warehouses.
                    sSQL = sSQL & "SELECT A.CABANG,A.TGL,'SERV_PLUS' AS MK,B.GD,"
                    If cboTipeMutasi.SelectedIndex = 0 Then
                        sSQL = sSQL & "1 AS QTY,"
                    Else
                        sSQL = sSQL & "B.BIAYA AS QTY,"
                    End If
                    sSQL = sSQL & "B.KLP,B.KODE,B.NAMA FROM TKEMBALISERVICEA A INNER JOIN TKEMBALISERVICEB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MILIK_SENDIRI='Y' AND IFNULL(B.SN2,'')='' " & vbCrLf
                    sSQL = sSQL & "" & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT A.CABANG,A.TGL,'SERV_MIN' AS MK,B.GD,"
                    If cboTipeMutasi.SelectedIndex = 0 Then
                        sSQL = sSQL & "1 AS QTY,"
                    Else
                        sSQL = sSQL & "B.BIAYA AS QTY,"
                    End If
                    sSQL = sSQL & "B.KLP,B.KODE,B.NAMA FROM TKEMBALISERVICEA A INNER JOIN TKEMBALISERVICEB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MILIK_SENDIRI='Y' AND IFNULL(B.SN2,'')<>'' " & vbCrLf
                    sSQL = sSQL & "" & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT A.CABANG,A.TGL,'SERV_PLUS' AS MK,B.KE_GD AS GD,"
                    If cboTipeMutasi.SelectedIndex = 0 Then
                        sSQL = sSQL & "1 AS QTY,"
                    Else
                        sSQL = sSQL & "B.BIAYA AS QTY,"
                    End If
                    sSQL = sSQL & "B.KLP,B.KODE,B.NAMA FROM TKEMBALISERVICEA A INNER JOIN TKEMBALISERVICEB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MILIK_SENDIRI='Y' AND IFNULL(B.SN2,'')<>'' " & vbCrLf
                    sSQL = sSQL & "" & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    ' TPENGEMBALIANSERVICE lines with TRACKING '2' or '4' count as SERV_MIN.
                    sSQL = sSQL & "SELECT A.CABANG,A.TGL,'SERV_MIN' AS MK,B.GD,"
                    If cboTipeMutasi.SelectedIndex = 0 Then
                        sSQL = sSQL & "1 AS QTY,"
                    Else
                        sSQL = sSQL & "B.HARGA AS QTY,"
                    End If
                    sSQL = sSQL & "B.KLP,B.KODE,B.NAMA FROM TPENGEMBALIANSERVICEA A INNER JOIN TPENGEMBALIANSERVICEC B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4') " & vbCrLf
            End Select

            ' Closes the union as T0 and the date split as T1. It then groups T1 by branch, item,
            ' kind and warehouse to form T2.
            sSQL = sSQL & ") T0 " & vbCrLf
            sSQL = sSQL & "" & vbCrLf
            sSQL = sSQL & ") T1 " & vbCrLf
            sSQL = sSQL & "GROUP BY T1.CABANG,T1.KLP,T1.KODE,T1.MK,T1.GD,T1.NAMA " & vbCrLf
            sSQL = sSQL & ") T2" & vbCrLf
            ' The inner join drops movements whose KLP and KODE have no MBARANG record. WHERE 1=1
            ' lets every optional filter below begin with AND.
            sSQL = sSQL & "INNER JOIN MBARANG ON T2.KLP=MBARANG.KLP AND T2.KODE=MBARANG.KODE " & vbCrLf
            sSQL = sSQL & "WHERE 1=1 " & vbCrLf

            ' Group filter. The chosen group's INISIAL is looked up, and every group whose INISIAL
            ' starts with it is included, so a prefix takes in its sub-groups; for example,
            ' INISIAL AB matches groups AB and ABC. When no group matches, no group condition is
            ' added.
            If txtKlpBarang.Text <> "" Then
                Dim sInisial As String
                Dim dsKelompok As New DataSet
                sInisial = GetFieldValue("MKLPBARANG", "KODE='" & SqlEscape(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                dsKelompok = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlEscape(sInisial) & "%'")
                If dsKelompok.Tables("MKLPBARANG").Rows.Count > 0 Then
                    sSQL = sSQL & " AND T2.KLP IN ( "
                    ' Builds the quoted, comma-separated list and skips the separator after the
                    ' last entry, so two codes give ('K1','K2').
                    For i As Integer = 0 To dsKelompok.Tables("MKLPBARANG").Rows.Count - 1
                        sSQL = sSQL & "'" & SqlEscape(dsKelompok.Tables("MKLPBARANG").Rows(i)("KODE").ToString) & "'"
                        If i = dsKelompok.Tables("MKLPBARANG").Rows.Count - 1 Then
                        Else
                            sSQL = sSQL & ","
                        End If
                    Next
                    sSQL = sSQL & ")"
                End If
                ' Part number filter. Text that contains % is used as a LIKE pattern. Otherwise it
                ' is an inclusive range, and an empty upper bound means an exact match; for
                ' example, A100 with an empty upper box gives PN >= 'A100' AND PN <= 'A100'.
                If txtPN_d.Text <> "" Then
                    If txtPN_d.Text.Contains("%") Then
                        sSQL = sSQL & "AND MBARANG.PN LIKE '" & SqlEscape(txtPN_d.Text) & "' " & vbCrLf
                    Else
                        sSQL = sSQL & "AND MBARANG.PN >= '" & SqlEscape(txtPN_d.Text) & "' AND MBARANG.PN <= '" & SqlEscape(If(txtPN_s.Text = "", txtPN_d.Text, txtPN_s.Text)) & "' " & vbCrLf
                    End If
                End If
                ' An entered warehouse code restricts the report to that warehouse. Without one,
                ' the user may still be limited: on single-branch setups where MSYSTEM.MLOGIN_GD
                ' is "0", any user other than ADMINISTRATOR (in any letter case) who has no 'SG'
                ' row in MLOGIN_GD sees only the warehouses listed for them there.
                If txtGD.Text <> "" Then
                    sSQL = sSQL & " AND T2.GD='" & SqlEscape(txtGD.Text) & "' " & vbCrLf
                Else
                    If Not bMultiCabang Then
                        If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                                If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlEscape(sUserName) & "'") Then
                                    sSQL = sSQL & "AND T2.GD IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlEscape(sUserName) & "') " & vbCrLf
                                End If
                            End If
                        End If
                    End If
                End If
            Else
                ' With no group chosen, the same part number and warehouse rules apply. Both inner
                ' paths end with the identical warehouse check.
                If txtPN_d.Text <> "" Then
                    If txtPN_d.Text.Contains("%") Then
                        sSQL = sSQL & "AND MBARANG.PN LIKE '" & SqlEscape(txtPN_d.Text) & "' " & vbCrLf
                    Else
                        sSQL = sSQL & "AND MBARANG.PN >= '" & SqlEscape(txtPN_d.Text) & "' AND MBARANG.PN <= '" & SqlEscape(If(txtPN_s.Text = "", txtPN_d.Text, txtPN_s.Text)) & "' " & vbCrLf
                    End If

                    If txtGD.Text <> "" Then
                        sSQL = sSQL & " AND T2.GD='" & SqlEscape(txtGD.Text) & "' " & vbCrLf
                    Else
                        If Not bMultiCabang Then
                            If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                                    If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlEscape(sUserName) & "'") Then
                                        sSQL = sSQL & "AND T2.GD IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlEscape(sUserName) & "') " & vbCrLf
                                    End If
                                End If
                            End If
                        End If
                    End If
                Else
                    If txtGD.Text <> "" Then
                        sSQL = sSQL & " AND T2.GD='" & SqlEscape(txtGD.Text) & "' " & vbCrLf
                    Else
                        If Not bMultiCabang Then
                            If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                                    If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlEscape(sUserName) & "'") Then
                                        sSQL = sSQL & "AND T2.GD IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlEscape(sUserName) & "') " & vbCrLf
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            ' The branch filter is added only when branches are enabled and one has been picked.
            If bAdaToko AndAlso txtToko.Text <> "" Then
                sSQL = sSQL & "AND T2.CABANG='" & SqlEscape(txtToko.Text) & "' " & vbCrLf
            End If

            ' The final grouping merges the per-kind T2 rows into one row per branch, item and
            ' warehouse, and the sums above add their kind columns together.
            sSQL = sSQL & "GROUP BY MBARANG.PN,T2.CABANG,T2.KLP,T2.KODE,T2.GD,T2.NAMA " & vbCrLf
            ExecuteSQL(sSQL)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Runs the report. When a warehouse is entered, the login-warehouse rule is checked first: the
    ''' user must have that warehouse or 'SG' in MLOGIN_GD. Otherwise a message appears, focus
    ''' returns to the field and nothing is built.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        If txtGD.Text <> "" Then
            If Not bMultiCabang Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If Not bValidFieldValue("MLOGIN_GD", "UID='" & SqlEscape(sUserName) & "' AND GD='" & SqlEscape(txtGD.Text) & "'") Then
                            If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlEscape(sUserName) & "'") Then
                                MsgBox("Gudang tidak terdaftar untuk user '" & sUserName & "'", MsgBoxStyle.Information, "Perhatian")
                                txtGD.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        End If
        frmProgress2.Show()
        ' The table is emptied first because CreateTempTable only appends; without this step, rows
        ' from earlier runs would be reported again.
        ExecuteSQL("DELETE FROM LMutasiPersediaan")

        CreateTempTable()

        ' The parameter names and values are paired by index, so aNamaField(i) receives aIsi(i)
        ' for each of the three entries.
        Dim aNamaField(2) As String

        Dim sNamaGD As String = ""
        ' The caption is "code [name]", and it is replaced with "Semua Gudang" when no warehouse
        ' is entered.
        sNamaGD = txtGD.Text & " [" & GetFieldValue("MGUDANG", "KODE='" & SqlEscape(txtGD.Text) & "'", "NAMA", "").ToString & "]"
        If txtGD.Text = "" Then
            sNamaGD = "Semua Gudang"
        End If

        aNamaField(0) = "sGD"
        aNamaField(1) = "RangeTgl"
        aNamaField(2) = "NamaPerusahaan"

        Dim aIsi(2) As String
        aIsi(0) = sNamaGD
        ' The shown range uses dd/MM/yyyy, while the query uses yyyy/MM/dd text.
        aIsi(1) = Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy")
        aIsi(2) = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString

        ' Opens the layout from the Report folder beside the executable, and the layout reads the
        ' rows just inserted.
        ShowReportRibbon(Application.StartupPath & "\Report\LMutasiPersediaan.repx", "", aNamaField, aIsi, "Print Laporan Mutasi Persediaan", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub
    Private Sub frmLapMutasiPersediaan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes the form.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    Private Sub frmLapMutasiPersediaan_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5

        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        ' The date range defaults to the first day of the current month through now. The branch
        ' fields are shown only when bAdaToko is set.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        If bAdaToko Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
        txtKlpBarang.Focus()
    End Sub
    Private Sub frmLapMutasiPersediaan_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

    End Sub
    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub
    Private Sub txtKlpBarang_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        ' On confirm, the prompt leaves the chosen row in sValues in query column order, so KODE
        ' is sValues(0).
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG",
                      "MKLPBARANG", {"Kode", "Inisial", "Kelompok Barang"}, False, {"INISIAL"}, {100, 100, 300}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub
    Private Sub txtKlpBarang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKlpBarang.KeyDown
        ' Enter moves focus down the form: group, part number from, part number to, warehouse,
        ' start date, end date.
        If e.KeyCode = Keys.Enter Then
            txtPN_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG",
                          "MKLPBARANG", {"Kode", "Inisial", "Kelompok Barang"}, False, {"INISIAL"}, {100, 100, 300}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub
    Private Sub txtKlpBarang_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKlpBarang.EditValueChanged
        ' Refreshes the shown group name on every edit of the code.
        txtNamaKlpBarang.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlEscape(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub txtPN_d_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        ' PN is the first query column, so sValues(0) holds it. The other part number handlers
        ' follow the same pattern.
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG",
                      "MBARANG", {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPN_d.Text = sValues(0)
        End If
    End Sub
    Private Sub txtPN_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG",
                          "MBARANG", {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPN_d.Text = sValues(0)
            End If
        End If
    End Sub
    Private Sub txtPN_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG",
                      "MBARANG", {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPN_s.Text = sValues(0)
        End If
    End Sub
    Private Sub txtPN_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG",
                          "MBARANG", {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPN_s.Text = sValues(0)
            End If
        End If
    End Sub
    Private Sub txtGD_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        ' Lists warehouses whose TIPE is not '1' (null counts as '0'). On single-branch setups the
        ' list is narrowed by the same login-warehouse rule. On multi-branch setups without
        ' bAdaToko it is limited to the current branch sToko. KODE is the third column, hence
        ' sValues(2).
        sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "

        If Not bMultiCabang Then
            If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlEscape(sUserName) & "'") Then
                        sSQL = sSQL & "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlEscape(sUserName) & "')"
                    End If
                End If
            End If
        Else
            If Not bAdaToko Then
                sSQL = sSQL & "AND CABANG='" & SqlEscape(sToko) & "' "
            End If
        End If

        If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG",
                    {"Nama", "Alamat", "Kode"}, True, {"KODE"}, {250, 230, 100}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtGD.Text = sValues(2)
        End If
    End Sub
    Private Sub txtGD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Builds the same list as the edit button, for F1.
            sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "

            If Not bMultiCabang Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlEscape(sUserName) & "'") Then
                            sSQL = sSQL & "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlEscape(sUserName) & "')"
                        End If
                    End If
                End If
            Else
                If Not bAdaToko Then
                    sSQL = sSQL & "AND CABANG='" & SqlEscape(sToko) & "' "
                End If
            End If

            If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG",
                        {"Nama", "Alamat", "Kode"}, True, {"KODE"}, {250, 230, 100}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtGD.Text = sValues(2)
            End If
        End If
    End Sub
    Private Sub txtGD_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGD.EditValueChanged
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & SqlEscape(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub dtTgl_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub
    ''' <summary>
    ''' After the end date, Enter moves to the branch field when branches are used; otherwise it
    ''' runs the report at once.
    ''' </summary>
    Private Sub dtTgl_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko Then
                txtToko.Focus()
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub
    Private Sub txtToko_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' The branch prompt columns are NAMA, KODE, AL1, so the code is sValues(1).
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG",
                      "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub
    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG",
                        "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter on an empty branch field opens the prompt, and Enter with a code already
            ' entered runs the report.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG",
                        "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub
    Private Sub txtToko_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtToko.EditValueChanged
        ' Refreshes the shown branch name on every edit of the code.
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlEscape(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtPN_d_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPN_d.EditValueChanged

    End Sub
End Class
