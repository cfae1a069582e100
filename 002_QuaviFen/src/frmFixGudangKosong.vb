' Fills in empty GD values across three tables: STATUS_SN, TGANTIRETUR2B and TTERIMARETUR2B. Each
' pass selects the records with an empty GD and builds a history query for each SN with
' GetQueryStatusSN. It walks that history in the returned order and writes back the GD of the row
' just before a row with a given JFORM. The two return tables first get a bulk copy of GD into
' GD_RETUR where the return SN equals the SN. Only the records still empty after that copy go
' through the per-SN history walk. Progress shows in LabelControl2 (stage) and LabelControl1
' (current SN).
Imports BELREVEX.CELLULAR
Public Class frmFixGudangKosong
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim ds As New DataSet, sSN As String
        Dim sGD As String
        LabelControl2.Text = "GUDANG KOSONG - STATUS SN"
        LabelControl2.Update()
        sSQL = "SELECT SN FROM STATUS_SN WHERE GD='' ORDER BY SN"
        ds = GetDataSet("STATUS_SN", sSQL)
        If ds.Tables("STATUS_SN").Rows.Count > 0 Then
            For j As Integer = 0 To ds.Tables("STATUS_SN").Rows.Count - 1
                sSN = ds.Tables("STATUS_SN").Rows(j)("SN").ToString
                ' Reset for each SN so a GD from the previous SN's history cannot be written to
                ' this one.
                sGD = ""
                LabelControl1.Text = sSN
                LabelControl1.Update()
                sSQL = GetQueryStatusSN(sSN, False, True, True)
                Dim dRs As New DataSet
                dRs = GetDataSet("GD", sSQL)
                If dRs.Tables("GD").Rows.Count > 0 Then
                    For k As Integer = 0 To dRs.Tables("GD").Rows.Count - 1
                        ' sGD still holds the GD of the previous history row, because it is
                        ' assigned only after this check. For example, rows (GD=A, JFORM=X) then
                        ' (GD=B, JFORM=L1) write A. When the first row is L1, the empty string is
                        ' written. When several rows match, the last match wins.
                        If dRs.Tables("GD").Rows(k)("JFORM").ToString = "L1" Then
                            ExecuteSQL("UPDATE STATUS_SN SET GD='" & SqlText(sGD) & "' WHERE SN='" & SqlText(sSN) & "'")
                        End If
                        sGD = dRs.Tables("GD").Rows(k)("GD").ToString
                    Next
                End If
            Next
        End If
        LabelControl2.Text = "GUDANG KOSONG - GANTI RETUR SERVICE"
        LabelControl2.Update()
        ' This bulk copy fills every row whose return SN equals its own SN. The query below then
        ' picks up only the rows still empty, or NULL via IFNULL.
        sSQL = "UPDATE TGANTIRETUR2B SET GD_RETUR=GD WHERE SN_RETUR=SN"
        ExecuteSQL(sSQL)
        sSQL = "SELECT SN_RETUR AS SN,RECNUM FROM TGANTIRETUR2B WHERE IFNULL(GD_RETUR,'')='' ORDER BY SN_RETUR"
        Dim ds1 As New DataSet
        ds1 = GetDataSet("TGANTIRETUR2B", sSQL)
        If ds1.Tables("TGANTIRETUR2B").Rows.Count > 0 Then
            For j As Integer = 0 To ds1.Tables("TGANTIRETUR2B").Rows.Count - 1
                sSN = ds1.Tables("TGANTIRETUR2B").Rows(j)("SN").ToString
                Dim sRecNum As String = ds1.Tables("TGANTIRETUR2B").Rows(j)("RECNUM").ToString
                sGD = ""
                ' Shows how many rows are left. With 10 rows, the first shows 9 and the last shows
                ' 0.
                LabelControl1.Text = (ds1.Tables("TGANTIRETUR2B").Rows.Count - 1 - j) & " - " & sSN
                LabelControl1.Update()
                sSQL = GetQueryStatusSN(sSN, False, True, True)
                Dim dRs As New DataSet
                dRs = GetDataSet("GD", sSQL)
                If dRs.Tables("GD").Rows.Count > 0 Then
                    For k As Integer = 0 To dRs.Tables("GD").Rows.Count - 1
                        If dRs.Tables("GD").Rows(k)("JFORM").ToString = "L1" Then
                            ' The update targets RECNUM rather than SN, so only the selected row
                            ' changes even when other rows share the same SN_RETUR.
                            ExecuteSQL("UPDATE TGANTIRETUR2B SET GD_RETUR='" & SqlText(sGD) & "' WHERE RECNUM='" & SqlText(sRecNum) & "'")
                        End If
                        sGD = dRs.Tables("GD").Rows(k)("GD").ToString
                    Next
                End If
            Next
        End If
        LabelControl2.Text = "GUDANG KOSONG - TERIMA RETUR SERVICE"
        LabelControl2.Update()
        sSQL = "UPDATE TTERIMARETUR2B SET GD_RETUR=GD WHERE SN_RETUR=SN"
        ExecuteSQL(sSQL)
        sSQL = "SELECT SN_RETUR AS SN,RECNUM FROM TTERIMARETUR2B WHERE IFNULL(GD_RETUR,'')='' ORDER BY SN_RETUR"
        Dim ds2 As New DataSet
        ds2 = GetDataSet("TTERIMARETUR2B", sSQL)
        If ds2.Tables("TTERIMARETUR2B").Rows.Count > 0 Then
            For j As Integer = 0 To ds2.Tables("TTERIMARETUR2B").Rows.Count - 1
                sSN = ds2.Tables("TTERIMARETUR2B").Rows(j)("SN").ToString
                Dim sRecNum As String = ds2.Tables("TTERIMARETUR2B").Rows(j)("RECNUM").ToString
                sGD = ""
                LabelControl1.Text = (ds2.Tables("TTERIMARETUR2B").Rows.Count - 1 - j) & " - " & sSN
                LabelControl1.Update()
                sSQL = GetQueryStatusSN(sSN, False, True, True)
                Dim dRs As New DataSet
                dRs = GetDataSet("GD", sSQL)
                If dRs.Tables("GD").Rows.Count > 0 Then
                    For k As Integer = 0 To dRs.Tables("GD").Rows.Count - 1
                        ' Same walk as the previous pass, but the trigger row here is JFORM "K1"
                        ' instead of "L1".
                        If dRs.Tables("GD").Rows(k)("JFORM").ToString = "K1" Then
                            ExecuteSQL("UPDATE TTERIMARETUR2B SET GD_RETUR='" & SqlText(sGD) & "' WHERE RECNUM='" & SqlText(sRecNum) & "'")
                        End If
                        sGD = dRs.Tables("GD").Rows(k)("GD").ToString
                    Next
                End If
            Next
        End If
        MsgBox("Proses Selesai...", vbInformation, "Proses")
        Me.Close()
    End Sub

    Private Function SqlText(ByVal value As String) As String
        ' Nothing becomes an empty string, so the callers always get a string to concatenate.
        If value Is Nothing Then Return ""
        ' Backslashes are doubled first, then single quotes are doubled, so a value like O'B\
        ' becomes O''B\\ inside the quoted SQL literal.
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub
End Class
