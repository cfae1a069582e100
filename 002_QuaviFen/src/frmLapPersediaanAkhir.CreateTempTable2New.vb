' Builds ending-stock report rows for items with tracking code '2'. It first stages every inbound
' movement into LPERSEDIAANAKHIRTEMP, then nets each item-warehouse pair's outbound movements
' against those staged rows, oldest first. The staged rows come from one INSERT ... SELECT that
' unions opening balances, purchases, sales returns, incoming transfers and incoming adjustments,
' filtered by the form's part-number, item, group and warehouse fields. A second pass reads the
' distinct item-warehouse keys from the temp table. For each key it sums outbound quantities, then
' drops, copies, or trims-then-copies the staged rows into LPERSEDIAANAKHIR. The temp table is the
' state shared by both passes, so the insert must finish before the loop starts.
Imports BELREVEX.CELLULAR

Partial Public Class frmLapPersediaanAkhir
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Any exception ends the whole run at the Catch, leaving whatever rows were already written to
    ''' both tables in place.
    ''' </summary>
    Private Sub CreateTempTable2New()
        Try
            ' SORT1 takes the expression of the first checked box among CheckEdit0-3, tested in
            ' that order. With none checked it stays the SQL literal '', so every row gets an
            ' empty sort key. The chosen text is pasted straight into the SELECT, so it must be a
            ' valid column expression over T1 and MBARANG.
            Dim SortL As String = "''"
            If CheckEdit0.Checked = True Then
                SortL = "MBARANG.NAMA"
            ElseIf CheckEdit1.Checked = True Then
                SortL = "MBARANG.PN"
            ElseIf CheckEdit2.Checked = True Then
                SortL = "(SELECT NAMA FROM MKLPBARANG WHERE KODE=T1.KLP)"
            ElseIf CheckEdit3.Checked = True Then
                SortL = "CONCAT(T1.GD,' - ',IFNULL((SELECT NAMA FROM MGUDANG WHERE KODE=T1.GD),''))"
            End If

            ' SORT2 is chosen the same way from CheckEdit4-7, with the same '' default.
            Dim SortH As String = "''"
            If CheckEdit4.Checked = True Then
                SortH = "MBARANG.NAMA"
            ElseIf CheckEdit5.Checked = True Then
                SortH = "MBARANG.PN"
            ElseIf CheckEdit6.Checked = True Then
                SortH = "(SELECT NAMA FROM MKLPBARANG WHERE KODE=T1.KLP)"
            ElseIf CheckEdit7.Checked = True Then
                SortH = "CONCAT(T1.GD,' - ',IFNULL((SELECT NAMA FROM MGUDANG WHERE KODE=T1.GD),''))"
            End If

            Dim SQLT As String = ""
            'saldo awal + beli + rjual + transfer in + adjust in ex : retur beli, retur modal --- GUDANG --- 
            SQLT = "INSERT INTO LPERSEDIAANAKHIRTEMP(MK,KLP,KODE,NAMA,STD_BELI,STD_JUAL,QTY,SATUAN,TRACKING,JUMLAH,GD,INPOS,SN,BUKTI,RELASI,HARGA_BELI,SORT1,SORT2,TGL) " & vbCrLf &
                        "SELECT T2.* FROM(" & vbCrLf
            ' The outer SELECT tags every staged row with MK 'M' and copies the source price
            ' column (JUMLAH) into STD_BELI, JUMLAH and HARGA_BELI alike. TRACKING is fixed to '2'
            ' to match the inner filters.
            SQLT = SQLT & "SELECT 'M' AS MK,T1.KLP,T1.KODE,T1.NAMA,T1.JUMLAH AS STD_BELI,0 AS STD_JUAL,T1.QTY,MBARANG.SATUAN,'2' AS TRACKING,T1.JUMLAH,T1.GD,T1.INPOS,'' AS SN,'' AS BUKTI,'' AS RELASI,T1.JUMLAH AS HARGA_BELI," & SortL & " AS SORT1," & SortH & " AS SORT2,T1.TGL FROM(" & vbCrLf
            SQLT = SQLT & "SELECT A.CABANG,A.TGL,'AWAL' AS MK,B.GD,B.QTY AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,B.QTY AS QTY_HPP,B.HARGA AS JUMLAH,B.INPOS FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING='2'" & vbCrLf
            SQLT = SQLT & vbCrLf
            SQLT = SQLT & "UNION ALL" & vbCrLf
            SQLT = SQLT & "SELECT A.CABANG,A.TGL,'BELI' AS MK,B.GD,B.QTY AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,B.QTY AS QTY_HPP,B.HARGA AS JUMLAH,B.INPOS FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING='2'" & vbCrLf
            SQLT = SQLT & vbCrLf
            SQLT = SQLT & "UNION ALL" & vbCrLf
            ' Sales returns are valued at B.HPP, whereas the other inbound sources use B.HARGA.
            SQLT = SQLT & "SELECT A.CABANG,A.TGL,'RJUAL' AS MK,B.GD,B.QTY AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,B.QTY AS QTY_HPP,B.HPP AS JUMLAH,B.INPOS FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING='2'" & vbCrLf
            SQLT = SQLT & vbCrLf
            SQLT = SQLT & "UNION ALL" & vbCrLf
            ' Transfer lines are summed per date, branch, destination warehouse, item and price,
            ' so several lines of one item on the same day collapse into one inbound row. KE_GD is
            ' the destination warehouse and fills the GD slot.
            SQLT = SQLT & "SELECT A.CABANG,A.TGL,'TRANSFER+' AS MK,A.KE_GD,SUM(B.QTY) AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,SUM(B.QTY) AS QTY_HPP,B.HARGA AS JUMLAH,B.INPOS FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE B.TRACKING='2'" & vbCrLf
            SQLT = SQLT & "GROUP BY A.TGL,A.CABANG,A.KE_GD,B.KLP,B.KODE,B.NAMA,B.TRACKING,B.HARGA" & vbCrLf
            SQLT = SQLT & vbCrLf
            SQLT = SQLT & "UNION ALL" & vbCrLf
            SQLT = SQLT & "SELECT A.CABANG,A.TGL,'ADJUST+' AS MK,B.GD,B.QTY AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,B.QTY AS QTY_HPP,B.HARGA AS JUMLAH,B.INPOS FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MK='MASUK' AND B.TRACKING='2'" & vbCrLf
            SQLT = SQLT & vbCrLf
            SQLT = SQLT & ") T1 " & vbCrLf
            ' The filters below start with AND and follow this join directly, so they extend the
            ' ON condition. Rows that fail them drop out exactly as they would under a WHERE
            ' clause.
            SQLT = SQLT & "INNER JOIN MBARANG ON T1.KLP=MBARANG.KLP AND T1.KODE=MBARANG.KODE" & vbCrLf

            ' The part-number filter wins over the item and group fields. A value containing % is
            ' used as a LIKE pattern. Otherwise it is a BETWEEN range, and an empty upper bound
            ' makes it an exact match; for example, "A100" with no upper bound becomes BETWEEN
            ' 'A100' AND 'A100'.
            If txtPN_d.Text <> "" Then
                If txtPN_d.Text.Contains("%") = True Then
                    SQLT = SQLT & "AND MBARANG.PN LIKE '" & SqlEscape(txtPN_d.Text) & "' " & vbCrLf
                Else
                    SQLT = SQLT & "AND MBARANG.PN BETWEEN '" & SqlEscape(txtPN_d.Text) & "' AND '" & SqlEscape(If(txtPN_s.Text = "", txtPN_d.Text, txtPN_s.Text)) & "' " & vbCrLf
                End If
            ElseIf txtKodeBarang.Text <> "" Then
                SQLT = SQLT & "AND T1.KLP='" & SqlEscape(txtKlpBarang.Text) & "' AND T1.KODE='" & SqlEscape(txtKodeBarang.Text) & "' " & vbCrLf
            ElseIf txtKlpBarang.Text <> "" Then
                ' The group filter reads the INISIAL of the chosen group, then accepts every group
                ' whose INISIAL starts with it. Picking a parent therefore also pulls in its
                ' subgroups. If no group matches, no group condition is added at all.
                Dim KLPinisial As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlEscape(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                Dim DT1 As New DataSet
                DT1 = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlEscape(KLPinisial) & "%'")
                If DT1.Tables("MKLPBARANG").Rows.Count > 0 Then
                    SQLT = SQLT & " AND T1.KLP IN ( "
                    ' Builds a quoted, comma-separated list; the comma is skipped after the last
                    ' element so the IN list stays valid.
                    For baris As Integer = 0 To DT1.Tables("MKLPBARANG").Rows.Count - 1
                        SQLT = SQLT & "'" & SqlEscape(DT1.Tables("MKLPBARANG").Rows(baris)("KODE").ToString) & "'"
                        If baris <> DT1.Tables("MKLPBARANG").Rows.Count - 1 Then
                            SQLT = SQLT & ","
                        End If
                    Next
                    SQLT = SQLT & ")"
                End If
            End If

            ' One warehouse code gives an equality filter, and two codes give an inclusive range.
            ' An upper bound with no lower bound adds no filter.
            If txtGD_d.Text <> "" And txtGD_s.Text = "" Then
                SQLT = SQLT & "AND T1.GD='" & SqlEscape(txtGD_d.Text) & "' " & vbCrLf
            End If
            If txtGD_d.Text <> "" And txtGD_s.Text <> "" Then
                SQLT = SQLT & "AND T1.GD BETWEEN '" & SqlEscape(txtGD_d.Text) & "' AND '" & SqlEscape(txtGD_s.Text) & "' " & vbCrLf
            End If

            SQLT = SQLT & ") T2 " & vbCrLf
            ExecuteSQL(SQLT)

            ' The distinct keys staged by the insert above drive the per-item loop. NAMA is
            ' included only for the progress label.
            sSQL = "SELECT KLP,KODE,NAMA,GD FROM LPERSEDIAANAKHIRTEMP GROUP BY KLP,KODE,NAMA,GD"
            Dim DTT As New DataSet
            DTT = GetDataSet("TEMP", sSQL)

            If DTT.Tables("TEMP").Rows.Count > 0 Then
                frmProgress.Show()
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Maximum = DTT.Tables("TEMP").Rows.Count
                frmProgress.PB.Properties.Step = 1
                frmProgress.PB.Position = 0
                For brs As Integer = 0 To DTT.Tables("TEMP").Rows.Count - 1
                    Dim skl As String = SqlEscape(DTT.Tables("TEMP").Rows(brs)("KLP").ToString)
                    Dim skd As String = SqlEscape(DTT.Tables("TEMP").Rows(brs)("KODE").ToString)
                    Dim sgd As String = SqlEscape(DTT.Tables("TEMP").Rows(brs)("GD").ToString)

                    ' This inbound total is summed over KLP and KODE only, so it counts the item's
                    ' staged rows in every warehouse, not just sgd.
                    Dim zSaldoAwal As Double = GetFieldValue("LPERSEDIAANAKHIRTEMP", "KLP='" & skl & "' AND KODE='" & skd & "'", "SUM(QTY)", "")

                    'penjualan & retur beli & transfer out & adjust out : retur jual, retur modal --- GUDANG --- 
                    Dim SaldoAwal As Double = 0

                    ' IFNULL ensures a single row with 0 when the item has no outbound movements
                    ' at all.
                    sSQL = "SELECT IFNULL(SUM(T1.QTY),0) AS QTY FROM(" & vbCrLf
                    sSQL = sSQL & "SELECT A.CABANG,A.TGL,'JUAL' AS MK,B.GD,B.QTY AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & skl & "' AND B.KODE='" & skd & "' AND B.GD='" & sgd & "' " & vbCrLf
                    sSQL = sSQL & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT A.CABANG,A.TGL,'RBELI' AS MK,B.GD,B.QTY AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TRETURBELIA A INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & skl & "' AND B.KODE='" & skd & "' AND B.GD='" & sgd & "' " & vbCrLf
                    sSQL = sSQL & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    ' Outgoing transfers are matched on the source warehouse DR_GD and grouped
                    ' like the inbound transfers.
                    sSQL = sSQL & "SELECT A.CABANG,A.TGL,'TRANSFER-' AS MK,A.DR_GD,SUM(B.QTY) AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE B.KLP='" & skl & "' AND B.KODE='" & skd & "' AND A.DR_GD='" & sgd & "' " & vbCrLf
                    sSQL = sSQL & "GROUP BY A.TGL,A.CABANG,A.DR_GD,B.KLP,B.KODE,B.NAMA" & vbCrLf
                    sSQL = sSQL & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT A.CABANG,A.TGL,'ADJUST-' AS MK,B.GD,B.QTY AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MK='KELUAR' AND B.KLP='" & skl & "' AND B.KODE='" & skd & "' AND B.GD='" & sgd & "' " & vbCrLf
                    sSQL = sSQL & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    ' Only POS sales with STATUS 'BAYAR' count. Their branch and tracking columns
                    ' are filled with fixed values because the POS tables supply neither.
                    sSQL = sSQL & "SELECT '00' AS CABANG,A.TGL,'POS' AS MK,B.GD,B.QTY AS QTY,B.KLP,B.KODE,B.NAMA,'2' AS TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TPOSA A INNER JOIN TPOSB B ON A.INV=B.INV WHERE A.STATUS='BAYAR' AND B.KLP='" & skl & "' AND B.KODE='" & skd & "' AND B.GD='" & sgd & "' " & vbCrLf
                    sSQL = sSQL & ") T1"
                    Dim DTK As New DataSet
                    DTK = GetDataSet("KELUAR", sSQL)
                    If DTK.Tables("KELUAR").Rows.Count > 0 Then
                        SaldoAwal = DTK.Tables("KELUAR").Rows(0)("QTY")
                    End If

                    ' If outbound covers or exceeds inbound, the item has no stock left in this
                    ' warehouse, and all its staged rows are deleted without writing report rows.
                    If SaldoAwal >= zSaldoAwal Then
                        ExecuteSQL("DELETE FROM LPERSEDIAANAKHIRTEMP WHERE KLP='" & skl & "' AND KODE='" & skd & "' AND GD='" & sgd & "' ")
                    Else
                        ' With no outbound quantity, the staged rows are copied as they are. The
                        ' SELECT uses aggregates without GROUP BY, so it writes a single summary
                        ' row with summed QTY and JUMLAH and averaged prices.
                        If SaldoAwal = 0 Then
                            sSQL = "INSERT INTO LPERSEDIAANAKHIR(MK,KLP,KODE,NAMA,STD_BELI,STD_JUAL,QTY,SATUAN,TRACKING,JUMLAH,GD,INPOS,SN,BUKTI,RELASI,HARGA_BELI,SORT1,SORT2,TGL) " & vbCrLf
                            sSQL = sSQL & "SELECT MK,KLP,KODE,NAMA,AVG(STD_BELI) AS STD_BELI,AVG(STD_JUAL) AS STD_JUAL,SUM(QTY) AS QTY,SATUAN,TRACKING,SUM(JUMLAH) AS JUMLAH,GD,INPOS,SN,BUKTI,RELASI,AVG(HARGA_BELI) AS HARGA_BELI,SORT1,SORT2,TGL FROM LPERSEDIAANAKHIRTEMP WHERE KLP='" & skl & "' AND KODE='" & skd & "' AND GD='" & sgd & "' " & vbCrLf
                            ExecuteSQL(sSQL)
                        Else
                            ' Rows are read oldest first by TGL, so outbound quantity consumes the
                            ' earliest inbound stock first. RECNUM identifies each row for the
                            ' delete and update below.
                            sSQL = "SELECT QTY,INPOS,RECNUM FROM LPERSEDIAANAKHIRTEMP WHERE KLP='" & skl & "' AND KODE='" & skd & "' AND GD='" & sgd & "' ORDER BY TGL"
                            Dim dtS As New DataSet
                            dtS = GetDataSet("INPOS", sSQL)
                            If dtS.Tables("INPOS").Rows.Count > 0 Then
                                For barisS As Integer = 0 To dtS.Tables("INPOS").Rows.Count - 1
                                    Dim inPosQty As Double = dtS.Tables("INPOS").Rows(barisS)("QTY")
                                    Dim inPosNum As Double = dtS.Tables("INPOS").Rows(barisS)("RECNUM")
                                    ' Worked example: staged rows of 5, 3 and 4 with outbound 7.
                                    ' The 5 is deleted, leaving 2 to remove. The next row of 3 is
                                    ' larger, so it is updated to 1 and the loop stops, leaving 1
                                    ' + 4 = 5 = 12 - 7.
                                    If SaldoAwal = inPosQty Then
                                        SaldoAwal = SaldoAwal - inPosQty
                                        ExecuteSQL("DELETE FROM LPERSEDIAANAKHIRTEMP WHERE RECNUM='" & inPosNum & "'")
                                        Exit For
                                    ElseIf SaldoAwal > inPosQty Then
                                        SaldoAwal = SaldoAwal - inPosQty
                                        ExecuteSQL("DELETE FROM LPERSEDIAANAKHIRTEMP WHERE RECNUM='" & inPosNum & "'")
                                    Else
                                        ' Only part of this row is consumed, so it keeps the
                                        ' difference as its new quantity.
                                        ExecuteSQL("UPDATE LPERSEDIAANAKHIRTEMP SET QTY='" & inPosQty - SaldoAwal & "' WHERE RECNUM='" & inPosNum & "'")
                                        Exit For
                                    End If
                                Next
                                ' The summary insert runs only when bValidFieldValue passes for
                                ' this item and warehouse after trimming. It uses the same
                                ' aggregate SELECT as the zero-outbound branch.
                                If bValidFieldValue("LPERSEDIAANAKHIRTEMP", "KLP='" & skl & "' AND KODE='" & skd & "' AND GD='" & sgd & "'") = True Then
                                    sSQL = "INSERT INTO LPERSEDIAANAKHIR(MK,KLP,KODE,NAMA,STD_BELI,STD_JUAL,QTY,SATUAN,TRACKING,JUMLAH,GD,INPOS,SN,BUKTI,RELASI,HARGA_BELI,SORT1,SORT2,TGL) " & vbCrLf
                                    sSQL = sSQL & "SELECT MK,KLP,KODE,NAMA,AVG(STD_BELI) AS STD_BELI,AVG(STD_JUAL) AS STD_JUAL,SUM(QTY) AS QTY,SATUAN,TRACKING,SUM(JUMLAH) AS JUMLAH,GD,INPOS,SN,BUKTI,RELASI,AVG(HARGA_BELI) AS HARGA_BELI,SORT1,SORT2,TGL FROM LPERSEDIAANAKHIRTEMP WHERE KLP='" & skl & "' AND KODE='" & skd & "' AND GD='" & sgd & "' " & vbCrLf
                                    ExecuteSQL(sSQL)
                                End If
                            End If
                        End If
                    End If

                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    ' The label counts down the keys still left after this one; with 10 keys, the
                    ' first item shows "9. " before its name.
                    frmProgress.lblInfo.Text = CStr(DTT.Tables("TEMP").Rows.Count - 1 - brs) & ". " & DTT.Tables("TEMP").Rows(brs)("NAMA").ToString
                    frmProgress.lblInfo.Update()
                Next
                frmProgress.Close()
            End If
        Catch ex As Exception
            ' Errors only surface as a message box; the procedure returns normally to its caller.
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
