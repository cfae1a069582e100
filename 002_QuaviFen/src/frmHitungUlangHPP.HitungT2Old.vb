' Recalculates HPP values for every item whose TRACKING is '2', optionally narrowed to one group
' or one group and code, for transactions dated on or after the start date in dtTgl_d. For each
' item, the outgoing lines from four transaction tables are merged into one list. That list is fed
' once through ProsesHPP_T2Edit. It is then fed again, in a slightly different order, through
' ProsesHPP_T2, whose result is written back to each line. The item's sales-return lines are then
' repriced through GetHPPReturJual. The shared sSQL field is overwritten by each step, and
' frmProgress stays open for the whole run.
Imports BELREVEX.CELLULAR
Partial Public Class frmHitungUlangHPP
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Doubles backslashes and single quotes so text can sit inside a single-quoted SQL literal,
    ''' e.g. O'Neil becomes O''Neil.
    ''' </summary>
    Private Shared Function EscapeSql(ByVal value As String) As String
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub HitungT2Old()
        ' sSQL is a field shared with the rest of the form, and every later query in this method
        ' overwrites it.
        sSQL = "SELECT * FROM MBARANG WHERE TRACKING='2' " & vbCrLf
        ' Only option index 1 applies the group and code filters; any other selection processes
        ' every TRACKING '2' item.
        If ImageComboBoxEdit1.SelectedIndex = 1 Then
            If txtKlpBarang.Text <> "" Then
                sSQL = sSQL & "AND KLP='" & EscapeSql(txtKlpBarang.Text) & "' " & vbCrLf
            End If
            ' A code is always matched together with the group text, so entering a code without a
            ' group compares KLP against an empty literal.
            If txtKodeBarang.Text <> "" Then
                sSQL = sSQL & "AND KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "' " & vbCrLf
            End If
        End If
        Dim ds As New DataSet
        ds = GetDataSet("MBARANG", sSQL)
        ' With no matching items nothing else runs: no progress window and no completion message.
        If ds.Tables("MBARANG").Rows.Count > 0 Then
            frmProgress.Show(frmUtama)
            For i = 0 To ds.Tables("MBARANG").Rows.Count - 1
                ' Each item has its own Try, so a failing item shows a message and the loop moves
                ' on; the return block below still runs for that item.
                Try
                    ' JFORM tags each row with its source (1 sales, 2 return exchange, 3 POS, 4
                    ' trade-in with TIPE_BARANG 'K'). POS columns are aliased to RECNUM and
                    ' NO_FAKTUR so all four SELECTs line up for UNION ALL.
                    sSQL = "SELECT * FROM (" & vbCrLf
                    sSQL = sSQL & "SELECT '1' AS JFORM,B.RECNUM,B.INPOS,B.QTY,A.NO_FAKTUR,A.TGL FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & EscapeSql(ds.Tables("MBARANG").Rows(i).Item("KLP").ToString) & "' AND B.KODE='" & EscapeSql(ds.Tables("MBARANG").Rows(i).Item("KODE").ToString) & "' AND DATE(A.TGL)>='" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                    sSQL += "UNION ALL " & vbCrLf
                    sSQL = sSQL & "SELECT '2' AS JFORM,B.RECNUM,B.INPOS,B.QTY,A.NO_FAKTUR,A.TGL FROM TGANTIRETURA A INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & EscapeSql(ds.Tables("MBARANG").Rows(i).Item("KLP").ToString) & "' AND B.KODE='" & EscapeSql(ds.Tables("MBARANG").Rows(i).Item("KODE").ToString) & "' AND DATE(A.TGL)>='" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                    sSQL += "UNION ALL " & vbCrLf
                    sSQL = sSQL & "SELECT '3' AS JFORM,B.ID AS RECNUM,B.INPOS,B.QTY,A.INV AS NO_FAKTUR,A.TGL FROM TPOSA A INNER JOIN TPOSB B ON A.INV=B.INV WHERE B.KLP='" & EscapeSql(ds.Tables("MBARANG").Rows(i).Item("KLP").ToString) & "' AND B.KODE='" & EscapeSql(ds.Tables("MBARANG").Rows(i).Item("KODE").ToString) & "' AND DATE(A.TGL)>='" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                    sSQL += "UNION ALL " & vbCrLf
                    sSQL = sSQL & "SELECT '4' AS JFORM,B.RECNUM,B.INPOS,B.QTY,A.NO_FAKTUR,A.TGL FROM TTUKARTAMBAHA A INNER JOIN TTUKARTAMBAHB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TIPE_BARANG='K' AND B.KLP='" & EscapeSql(ds.Tables("MBARANG").Rows(i).Item("KLP").ToString) & "' AND B.KODE='" & EscapeSql(ds.Tables("MBARANG").Rows(i).Item("KODE").ToString) & "' AND DATE(A.TGL)>='" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                    ' DESC applies only to JFORM, so days stay ascending and, within one day, form
                    ' 4 rows come before form 1; order inside the same day and form is left to the
                    ' database.
                    sSQL += ") T1 ORDER BY DATE(T1.TGL),T1.JFORM DESC" & vbCrLf
                    Dim ds1 As New DataSet
                    ds1 = GetDataSet("MTRANS", sSQL)
                    If ds1.Tables("MTRANS").Rows.Count > 0 Then
                        ' The first pass hands each line's quantity to ProsesHPP_T2Edit and
                        ' ignores any result; it finishes for the whole item before the second
                        ' query runs.
                        For t1 = 0 To ds1.Tables("MTRANS").Rows.Count - 1
                            ProsesHPP_T2Edit(CDbl(ds1.Tables("MTRANS").Rows(t1).Item("QTY")), ds.Tables("MBARANG").Rows(i).Item("KLP").ToString, ds.Tables("MBARANG").Rows(i).Item("KODE").ToString)
                        Next
                    End If
                    ' Same union as above, but ordered with JFORM ascending within each day, so
                    ' this pass visits the lines in a different order from the first pass.
                    sSQL = "SELECT * FROM (" & vbCrLf
                    sSQL = sSQL & "SELECT '1' AS JFORM,B.RECNUM,B.INPOS,B.QTY,A.NO_FAKTUR,A.TGL FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & EscapeSql(ds.Tables("MBARANG").Rows(i).Item("KLP").ToString) & "' AND B.KODE='" & EscapeSql(ds.Tables("MBARANG").Rows(i).Item("KODE").ToString) & "' AND DATE(A.TGL)>='" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                    sSQL += "UNION ALL " & vbCrLf
                    sSQL = sSQL & "SELECT '2' AS JFORM,B.RECNUM,B.INPOS,B.QTY,A.NO_FAKTUR,A.TGL FROM TGANTIRETURA A INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & EscapeSql(ds.Tables("MBARANG").Rows(i).Item("KLP").ToString) & "' AND B.KODE='" & EscapeSql(ds.Tables("MBARANG").Rows(i).Item("KODE").ToString) & "' AND DATE(A.TGL)>='" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                    sSQL += "UNION ALL " & vbCrLf
                    sSQL = sSQL & "SELECT '3' AS JFORM,B.ID AS RECNUM,B.INPOS,B.QTY,A.INV AS NO_FAKTUR,A.TGL FROM TPOSA A INNER JOIN TPOSB B ON A.INV=B.INV WHERE B.KLP='" & EscapeSql(ds.Tables("MBARANG").Rows(i).Item("KLP").ToString) & "' AND B.KODE='" & EscapeSql(ds.Tables("MBARANG").Rows(i).Item("KODE").ToString) & "' AND DATE(A.TGL)>='" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                    sSQL += "UNION ALL " & vbCrLf
                    sSQL = sSQL & "SELECT '4' AS JFORM,B.RECNUM,B.INPOS,B.QTY,A.NO_FAKTUR,A.TGL FROM TTUKARTAMBAHA A INNER JOIN TTUKARTAMBAHB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TIPE_BARANG='K' AND B.KLP='" & EscapeSql(ds.Tables("MBARANG").Rows(i).Item("KLP").ToString) & "' AND B.KODE='" & EscapeSql(ds.Tables("MBARANG").Rows(i).Item("KODE").ToString) & "' AND DATE(A.TGL)>='" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                    sSQL += ") T1 ORDER BY DATE(T1.TGL),T1.JFORM " & vbCrLf
                    Dim ds2 As New DataSet
                    ds2 = GetDataSet("MTRANS", sSQL)
                    If ds2.Tables("MTRANS").Rows.Count > 0 Then
                        ' The caption counts down: with 10 items, the first shows "10. " plus the
                        ' item name and the last shows "1. ".
                        frmProgress.Text = (ds.Tables("MBARANG").Rows.Count - i).ToString & ". " & ds.Tables("MBARANG").Rows(i).Item("NAMA").ToString
                        frmProgress.PB.Properties.Minimum = 0
                        ' The bar is rescaled and reset for each item, with one step per
                        ' transaction line.
                        frmProgress.PB.Properties.Maximum = ds2.Tables("MTRANS").Rows.Count
                        frmProgress.PB.Properties.Step = 1
                        frmProgress.PB.Position = 0
                        For t1 = 0 To ds2.Tables("MTRANS").Rows.Count - 1
                            frmProgress.lblInfo.Text = ds2.Tables("MTRANS").Rows(t1).Item("NO_FAKTUR").ToString
                            frmProgress.lblInfo.Update()
                            Dim sTable As String = ""
                            Dim hpp As Double
                            ' Maps the source tag back to the detail table to update; the query
                            ' only produces tags 1 to 4, so sTable is always set.
                            Select Case ds2.Tables("MTRANS").Rows(t1).Item("JFORM").ToString
                                Case "1"
                                    sTable = "TJUALB"
                                Case "2"
                                    sTable = "TGANTIRETURB"
                                Case "3"
                                    sTable = "TPOSB"
                                Case "4"
                                    sTable = "TTUKARTAMBAHB"
                            End Select
                            ' ProsesHPP_T2 is called line by line in the order of the query,
                            ' receiving the line quantity and the item's group and code; the value
                            ' it returns is stored on that line.
                            hpp = ProsesHPP_T2(CDbl(ds2.Tables("MTRANS").Rows(t1).Item("QTY")), ds.Tables("MBARANG").Rows(i).Item("KLP").ToString, ds.Tables("MBARANG").Rows(i).Item("KODE").ToString)
                            ' POS lines are keyed by ID and store into HPP_T2, while the other
                            ' three tables use RECNUM and HPP. Invariant culture keeps a dot as
                            ' the decimal separator, so 1234.5 is written as 1234.5, not 1234,5.
                            If ds2.Tables("MTRANS").Rows(t1).Item("JFORM").ToString = "3" Then
                                sSQL = "UPDATE " & sTable & " SET HPP_T2=" & hpp.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE ID='" & ds2.Tables("MTRANS").Rows(t1).Item("RECNUM").ToString & "' "
                                ExecuteSQL(sSQL)
                            Else
                                sSQL = "UPDATE " & sTable & " SET HPP=" & hpp.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE RECNUM='" & ds2.Tables("MTRANS").Rows(t1).Item("RECNUM").ToString & "' "
                                ExecuteSQL(sSQL)
                            End If
                            frmProgress.PB.PerformStep()
                            frmProgress.PB.Update()
                        Next

                    End If
                Catch ex As Exception
                    ' The message waits for OK, after which processing continues with this item's
                    ' return lines.
                    MsgBox("Error Hitung HPP : " & vbCrLf & ex.Message + vbCrLf + "Klik OK untuk melanjutkan...")
                End Try
                ' Sales returns for the same item and start date are handled separately and
                ' ordered by INPOS.
                Try
                    sSQL = "SELECT * FROM (" & vbCrLf
                    sSQL = sSQL & "SELECT '1' AS JFORM,B.KLP,B.KODE,B.HARGA,B.RECNUM,B.INPOS,B.QTY,A.NO_FAKTUR FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & EscapeSql(ds.Tables("MBARANG").Rows(i).Item("KLP").ToString) & "' AND B.KODE='" & EscapeSql(ds.Tables("MBARANG").Rows(i).Item("KODE").ToString) & "' AND DATE(A.TGL)>='" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                    sSQL += ") T1 ORDER BY INPOS " & vbCrLf
                    Dim ds1 As New DataSet
                    ds1 = GetDataSet("MTRANS", sSQL)
                    If ds1.Tables("MTRANS").Rows.Count > 0 Then
                        frmProgress.Text = "Proses Hitung Ulang HPP Retur Jual :"
                        frmProgress.PB.Properties.Minimum = 0
                        frmProgress.PB.Properties.Maximum = ds1.Tables("MTRANS").Rows.Count
                        frmProgress.PB.Properties.Step = 1

                        For t1 = 0 To ds1.Tables("MTRANS").Rows.Count - 1
                            ' The per-unit value from GetHPPReturJual, based on the line's group,
                            ' code and price, is multiplied by QTY in the database. For example, a
                            ' value of 1500 gives SET HPP=QTY*1500, so a line with QTY 2 stores
                            ' 3000.
                            sSQL = "UPDATE TRETURJUALB SET HPP=QTY*" & Convert.ToString(GetHPPReturJual(ds1.Tables("MTRANS").Rows(t1).Item("KLP").ToString, ds1.Tables("MTRANS").Rows(t1).Item("KODE").ToString, CDbl(ds1.Tables("MTRANS").Rows(t1).Item("HARGA"))), System.Globalization.CultureInfo.InvariantCulture) & " WHERE RECNUM='" & ds1.Tables("MTRANS").Rows(t1).Item("RECNUM").ToString & "' "
                            ExecuteSQL(sSQL)
                            frmProgress.lblInfo.Text = ds1.Tables("MTRANS").Rows(t1).Item("NO_FAKTUR").ToString
                            frmProgress.lblInfo.Update()
                            frmProgress.PB.PerformStep()
                            frmProgress.PB.Update()
                        Next
                    End If

                Catch ex As Exception
                    MsgBox("Error Hitung HPP Retur Jual : " & vbCrLf & ex.Message + vbCrLf + "Klik OK untuk melanjutkan...")
                End Try
            Next

            ' The window closes only after every item has been processed; the completion message
            ' follows even if some items reported errors.
            frmProgress.Close()
            MsgBox("Proses Selesai...", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan :")
        End If
    End Sub
End Class
