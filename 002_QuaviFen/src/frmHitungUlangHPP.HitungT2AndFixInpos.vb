' Recalculates stored HPP values for items and fills in missing INPOS positions, working on the
' database through SQL text built here and run by GetDataSet, ExecuteSQL and GetFieldValue.
' HitungT2 picks items with TRACKING='2' sales in the chosen date range. For each item it resets
' SISA_T2 in the inbound tables, then walks the item's outgoing rows in date and INPOS order to
' write an HPP per row, then prices the item's sales returns from earlier sales. FixInpos gives
' rows with an empty INPOS a value derived from an earlier-dated row. Every query reuses the
' shared sSQL field, so each build overwrites the last.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors

Partial Public Class frmHitungUlangHPP
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Escapes text for use inside a single-quoted SQL literal by doubling backslashes and single
    ''' quotes, so O'Neil\A becomes O''Neil\\A. A Nothing argument yields an empty string instead of
    ''' raising an error.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Runs in two passes per item: HPP for outgoing rows, then HPP for sales-return rows. An error
    ''' in either pass is shown in a message box and the loop moves on, so one bad item does not
    ''' stop the others.
    ''' </summary>
    Private Sub HitungT2()
        ' The inner select yields one row per matching sale line. The outer GROUP BY collapses
        ' these to one row per KLP/KODE pair, so an item sold many times in the range is processed
        ' once.
        sSQL = "SELECT T1.KLP,T1.KODE,T1.NAMA FROM(" & vbCrLf
        sSQL += "SELECT B.KLP,B.KODE,B.NAMA FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING='2' " & vbCrLf
        sSQL += "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
        If txtKlpBarang.Text <> "" Then
            sSQL += "AND B.KLP='" & SqlText(txtKlpBarang.Text) & "' " & vbCrLf
        End If
        If txtKodeBarang.Text <> "" Then
            ' The item code is applied together with any group condition above.
            sSQL += "AND B.KODE='" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
        End If
        ' When CheckEdit2 is ticked, only items with at least one in-range sale line whose HPP is
        ' null or zero are selected.
        If CheckEdit2.Checked = True Then
            sSQL += "AND IFNULL(B.HPP,0)=0 " & vbCrLf
        End If
        sSQL += ") T1 " & vbCrLf
        sSQL += "GROUP BY T1.KLP,T1.KODE" & vbCrLf

        Dim CountTemp As Integer = 0
        Dim DS As New DataSet
        DS = GetDataSet("MBARANG", sSQL)
        ' With no matching item, nothing is changed and neither the progress form nor the
        ' completion message appears.
        If DS.Tables("MBARANG").Rows.Count > 0 Then
            frmProgress.Show(frmUtama)
            For B = 0 To DS.Tables("MBARANG").Rows.Count - 1
                ' The escaped copies are used only inside SQL text; ProsesHPP_T2 and
                ' GetHargaBeliTerakhir below receive the raw KLP and KODE values.
                Dim sKlpB As String = SqlText(DS.Tables("MBARANG").Rows(B)("KLP").ToString)
                Dim sKodeB As String = SqlText(DS.Tables("MBARANG").Rows(B)("KODE").ToString)
                Try
                    ' SISA_T2 is set back to QTY in these six tables for the whole item, not just
                    ' the date range. This happens before any ProsesHPP_T2 call for the item.
                    ExecuteSQL("UPDATE TPERSEDIAANAWALB SET SISA_T2=QTY WHERE KLP='" & sKlpB & "' AND KODE='" & sKodeB & "' ")
                    ExecuteSQL("UPDATE TBELIB SET SISA_T2=QTY WHERE KLP='" & sKlpB & "' AND KODE='" & sKodeB & "' ")
                    ExecuteSQL("UPDATE TADJUSTMENTSTOCKB SET SISA_T2=QTY WHERE KLP='" & sKlpB & "' AND KODE='" & sKodeB & "' ")
                    ExecuteSQL("UPDATE TRETURJUALB SET SISA_T2=QTY WHERE KLP='" & sKlpB & "' AND KODE='" & sKodeB & "' ")
                    ExecuteSQL("UPDATE TTUKARTAMBAHB SET SISA_T2=QTY WHERE KLP='" & sKlpB & "' AND KODE='" & sKodeB & "' ")
                    ExecuteSQL("UPDATE TTERIMARETURB SET SISA_T2=QTY WHERE KLP='" & sKlpB & "' AND KODE='" & sKodeB & "' ")

                    ' Gathers the item's outgoing rows from five sources, tagged 1 to 5 in JFORM.
                    ' No date filter applies here, so the whole history is recalculated. Only
                    ' TPOS2B rows are limited to TRACKING='2', and only adjustment rows marked
                    ' KELUAR are included.
                    sSQL = "SELECT * FROM (" & vbCrLf
                    sSQL += "SELECT '1' AS JFORM,B.RECNUM,B.INPOS,B.QTY,A.NO_FAKTUR,A.TGL FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & sKlpB & "' AND B.KODE='" & sKodeB & "' " & vbCrLf
                    sSQL += "UNION ALL " & vbCrLf
                    sSQL += "SELECT '2' AS JFORM,B.RECNUM,B.INPOS,B.QTY,A.NO_FAKTUR,A.TGL FROM TGANTIRETURA A INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & sKlpB & "' AND B.KODE='" & sKodeB & "' " & vbCrLf
                    sSQL += "UNION ALL " & vbCrLf
                    sSQL += "SELECT '3' AS JFORM,B.RECNUM,B.INPOS_BARANG AS INPOS,B.QTY,A.INV AS NO_FAKTUR,A.TGL FROM TPOS2A A INNER JOIN TPOS2B B ON A.INV=B.INV WHERE B.TRACKING='2' AND B.KLP='" & sKlpB & "' AND B.KODE='" & sKodeB & "' " & vbCrLf
                    sSQL += "UNION ALL " & vbCrLf
                    sSQL += "SELECT '4' AS JFORM,B.RECNUM,B.INPOS,B.QTY,A.NO_FAKTUR,A.TGL FROM TRETURBELIA A INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & sKlpB & "' AND B.KODE='" & sKodeB & "' " & vbCrLf
                    sSQL += "UNION ALL " & vbCrLf
                    sSQL += "SELECT '5' AS JFORM,B.RECNUM,B.INPOS,B.QTY,A.NO_FAKTUR,A.TGL FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MK='KELUAR' AND B.KLP='" & sKlpB & "' AND B.KODE='" & sKodeB & "' " & vbCrLf

                    ' ProsesHPP_T2 is called once per row in this order: by date, then by INPOS
                    ' within a date.
                    sSQL += ") T1 ORDER BY T1.TGL,T1.INPOS " & vbCrLf
                    Dim DT As New DataSet
                    DT = GetDataSet("MTRANS", sSQL)
                    If DT.Tables("MTRANS").Rows.Count > 0 Then
                        ' The caption counts down. With 50 items, the first shows "50. name" and
                        ' the last shows "1. name".
                        frmProgress.Text = DS.Tables("MBARANG").Rows.Count - B & ". " & DS.Tables("MBARANG").Rows(B)("NAMA").ToString
                        With frmProgress.PB
                            .Properties.Minimum = 0
                            .Properties.Maximum = DT.Tables("MTRANS").Rows.Count
                            .Properties.Step = 1
                        End With
                        For M = 0 To DT.Tables("MTRANS").Rows.Count - 1
                            frmProgress.lblInfo.Text = DT.Tables("MTRANS").Rows(M)("NO_FAKTUR").ToString
                            frmProgress.lblInfo.Update()

                            Dim STB As String = "", HPP As Double
                            ' Maps the JFORM tag from the union back to the table that owns the
                            ' row, so the UPDATE below targets the right table.
                            Select Case DT.Tables("MTRANS").Rows(M)("JFORM").ToString
                                Case "1"
                                    STB = "TJUALB"
                                Case "2"
                                    STB = "TGANTIRETURB"
                                Case "3"
                                    STB = "TPOS2B"
                                Case "4"
                                    STB = "TRETURBELIB"
                                Case "5"
                                    STB = "TADJUSTMENTSTOCKB"
                            End Select
                            ' If ProsesHPP_T2 returns 0, the HPP becomes GetHargaBeliTerakhir's
                            ' result (looked up with the row's INPOS) times QTY. For example, 2500
                            ' with QTY 4 gives 10000.
                            HPP = ProsesHPP_T2(DT.Tables("MTRANS").Rows(M)("QTY"), DS.Tables("MBARANG").Rows(B)("KLP").ToString, DS.Tables("MBARANG").Rows(B)("KODE").ToString)
                            If HPP = 0 Then
                                HPP = GetHargaBeliTerakhir(DS.Tables("MBARANG").Rows(B)("KLP").ToString, DS.Tables("MBARANG").Rows(B)("KODE").ToString, DT.Tables("MTRANS").Rows(M)("INPOS").ToString) * DT.Tables("MTRANS").Rows(M)("QTY")
                            End If
                            ' Adjustment rows still go through ProsesHPP_T2 in sequence, but no
                            ' HPP is written back for them.
                            If STB <> "TADJUSTMENTSTOCKB" Then
                                ' Invariant culture keeps a dot as the decimal separator, so
                                ' 1234.5 is written as 1234.5 even where the current culture uses
                                ' a comma.
                                sSQL = "UPDATE " & STB & " SET HPP=" & HPP.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE RECNUM='" & SqlText(DT.Tables("MTRANS").Rows(M)("RECNUM").ToString) & "' "
                                ExecuteSQL(sSQL)
                            End If
                            frmProgress.PB.PerformStep()
                            frmProgress.PB.Update()
                            ' Pumps window messages on rows 0, 10, 20 and so on, so the progress
                            ' form repaints without yielding on every row.
                            If M = CountTemp Then
                                CountTemp += 10
                                Application.DoEvents()
                            End If
                        Next
                    End If
                Catch ex As Exception
                    ' After this message the return pass below still runs for the same item.
                    MsgBox("Error Hitung HPP : " & vbCrLf & ex.Message & vbCrLf & "Klik OK untuk melanjutkan...")
                End Try

                Try
                    sSQL = "SELECT * FROM (" & vbCrLf
                    ' Selects every sales-return line of the item, with no date filter, ordered by
                    ' INPOS so the progress follows position order.
                    sSQL += "SELECT '1' AS JFORM,B.KLP,B.KODE,B.HARGA,B.RECNUM,B.INPOS,B.QTY,A.NO_FAKTUR,A.PELANGGAN FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & sKlpB & "' AND B.KODE='" & sKodeB & "' " & vbCrLf
                    sSQL += ") T1 ORDER BY INPOS " & vbCrLf

                    Dim CountTemp2 As Integer = 0
                    Dim DT As New DataSet
                    DT = GetDataSet("MTRANS", sSQL)
                    If DT.Tables("MTRANS").Rows.Count > 0 Then
                        With frmProgress.PB
                            .Properties.Minimum = 0
                            .Properties.Maximum = DT.Tables("MTRANS").Rows.Count
                            .Properties.Step = 1
                            .Position = 0
                        End With
                        For M = 0 To DT.Tables("MTRANS").Rows.Count - 1
                            ' Per-unit value taken from TJUALB lines of the same item whose INPOS
                            ' is below the return's INPOS. The comparison is on the quoted INPOS
                            ' values, and "" is the default passed to GetFieldValue.
                            Dim COGS As Double = GetFieldValue("TJUALB", "KLP='" & SqlText(DT.Tables("MTRANS").Rows(M)("KLP").ToString) & "' AND KODE='" & SqlText(DT.Tables("MTRANS").Rows(M)("KODE").ToString) & "' AND INPOS<'" & SqlText(DT.Tables("MTRANS").Rows(M)("INPOS").ToString) & "'", "IFNULL(HPP,0)/QTY", "")

                            ' Stores QTY times that unit value. For example, a unit value of 2500
                            ' with a return QTY of 3 gives HPP 7500.
                            sSQL = "UPDATE TRETURJUALB SET HPP=QTY*" & COGS.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE RECNUM='" & SqlText(DT.Tables("MTRANS").Rows(M)("RECNUM").ToString) & "' "
                            ExecuteSQL(sSQL)

                            frmProgress.lblInfo.Text = DT.Tables("MTRANS").Rows(M)("NO_FAKTUR").ToString
                            frmProgress.lblInfo.Update()

                            frmProgress.PB.PerformStep()
                            frmProgress.PB.Update()
                            If M = CountTemp2 Then
                                CountTemp2 += 10
                                Application.DoEvents()
                            End If
                        Next
                    End If
                Catch ex As Exception
                    MsgBox("Error Hitung HPP Retur Jual : " & vbCrLf & ex.Message & vbCrLf & "Klik OK untuk melanjutkan...")
                End Try
            Next
            ' The progress form opened before the item loop is closed only after every item has
            ' been through both passes.
            frmProgress.Close()
            MsgBox("Proses Selesai...", vbInformation, "Pesan :")

        End If
    End Sub

    ''' <summary>
    ''' Looks at the item's rows in seven tables dated on or after dtTgl_d and acts only on those
    ''' whose INPOS is null or empty. Rows with no earlier-dated row for the item keep their empty
    ''' INPOS.
    ''' </summary>
    Private Sub FixInpos(sKLP As String, sKODE As String)
        Try
            sKLP = SqlText(sKLP)
            sKODE = SqlText(sKODE)
            sSQL = "SELECT * FROM (" & vbCrLf
            ' JFORM numbers 1 to 7 here are local to FixInpos and differ from the tags used in
            ' HitungT2.
            sSQL += "SELECT '1' AS JFORM,A.TGL,B.INPOS,B.RECNUM FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & sKLP & "' AND B.KODE='" & sKODE & "' AND DATE(A.TGL)>='" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            sSQL += "UNION ALL " & vbCrLf
            sSQL += "SELECT '2' AS JFORM,A.TGL,B.INPOS,B.RECNUM FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & sKLP & "' AND B.KODE='" & sKODE & "' AND DATE(A.TGL)>='" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            sSQL += "UNION ALL " & vbCrLf
            sSQL += "SELECT '3' AS JFORM,A.TGL,B.INPOS,B.RECNUM FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & sKLP & "' AND B.KODE='" & sKODE & "' AND DATE(A.TGL)>='" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            sSQL += "UNION ALL " & vbCrLf
            sSQL += "SELECT '4' AS JFORM,A.TGL,B.INPOS,B.RECNUM FROM TTERIMARETURA A INNER JOIN TTERIMARETURB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & sKLP & "' AND B.KODE='" & sKODE & "' AND DATE(A.TGL)>='" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            sSQL += "UNION ALL " & vbCrLf
            sSQL += "SELECT '5' AS JFORM,A.TGL,B.INPOS,B.RECNUM FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & sKLP & "' AND B.KODE='" & sKODE & "' AND DATE(A.TGL)>='" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            sSQL += "UNION ALL " & vbCrLf
            sSQL += "SELECT '6' AS JFORM,A.TGL,B.INPOS,B.RECNUM FROM TGANTIRETURA A INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & sKLP & "' AND B.KODE='" & sKODE & "' AND DATE(A.TGL)>='" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            sSQL += "UNION ALL " & vbCrLf
            ' TPOSB rows are keyed by ID, aliased as RECNUM so all seven branches share one column
            ' list.
            sSQL += "SELECT '7' AS JFORM,A.TGL,B.INPOS,B.ID AS RECNUM FROM TPOSA A INNER JOIN TPOSB B ON A.INV=B.INV WHERE B.KLP='" & sKLP & "' AND B.KODE='" & sKODE & "' AND DATE(A.TGL)>='" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            sSQL += ") T1 WHERE IFNULL(T1.INPOS,'')=''" & vbCrLf
            Dim DS As New DataSet
            DS = GetDataSet("INPOS", sSQL)
            If DS.Tables("INPOS").Rows.Count > 0 Then
                For I = 0 To DS.Tables("INPOS").Rows.Count - 1
                    ' TGL is assigned straight to a Date, so a null TGL in a matched row raises an
                    ' error and ends the whole method through the Catch.
                    Dim STGL As Date = DS.Tables("INPOS").Rows(I)("TGL")
                    Dim SRECNUM As String = SqlText(DS.Tables("INPOS").Rows(I)("RECNUM").ToString)
                    Dim SJFORM As String = DS.Tables("INPOS").Rows(I)("JFORM").ToString

                    ' INPOS2 is the chosen row's INPOS plus one. An earlier row with INPOS 41
                    ' makes this row's INPOS 42.
                    sSQL = "SELECT *,INPOS+1 AS INPOS2 FROM (" & vbCrLf
                    sSQL += "SELECT '1' AS JFORM,A.TGL,B.INPOS FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & sKLP & "' AND B.KODE='" & sKODE & "' AND DATE(A.TGL)<'" & STGL.ToString("yyyy/MM/dd") & "' " & vbCrLf
                    sSQL += "UNION ALL " & vbCrLf
                    sSQL += "SELECT '2' AS JFORM,A.TGL,B.INPOS FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & sKLP & "' AND B.KODE='" & sKODE & "' AND DATE(A.TGL)<'" & STGL.ToString("yyyy/MM/dd") & "' " & vbCrLf
                    sSQL += "UNION ALL " & vbCrLf
                    sSQL += "SELECT '3' AS JFORM,A.TGL,B.INPOS FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & sKLP & "' AND B.KODE='" & sKODE & "' AND DATE(A.TGL)<'" & STGL.ToString("yyyy/MM/dd") & "' " & vbCrLf
                    sSQL += "UNION ALL " & vbCrLf
                    sSQL += "SELECT '4' AS JFORM,A.TGL,B.INPOS FROM TTERIMARETURA A INNER JOIN TTERIMARETURB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & sKLP & "' AND B.KODE='" & sKODE & "' AND DATE(A.TGL)<'" & STGL.ToString("yyyy/MM/dd") & "' " & vbCrLf
                    sSQL += "UNION ALL " & vbCrLf
                    sSQL += "SELECT '5' AS JFORM,A.TGL,B.INPOS FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & sKLP & "' AND B.KODE='" & sKODE & "' AND DATE(A.TGL)<'" & STGL.ToString("yyyy/MM/dd") & "' " & vbCrLf
                    sSQL += "UNION ALL " & vbCrLf
                    sSQL += "SELECT '6' AS JFORM,A.TGL,B.INPOS FROM TGANTIRETURA A INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & sKLP & "' AND B.KODE='" & sKODE & "' AND DATE(A.TGL)<'" & STGL.ToString("yyyy/MM/dd") & "' " & vbCrLf
                    sSQL += "UNION ALL " & vbCrLf
                    sSQL += "SELECT '7' AS JFORM,A.TGL,B.INPOS FROM TPOSA A INNER JOIN TPOSB B ON A.INV=B.INV WHERE B.KLP='" & sKLP & "' AND B.KODE='" & sKODE & "' AND DATE(A.TGL)<'" & STGL.ToString("yyyy/MM/dd") & "' " & vbCrLf
                    ' Only rows dated strictly before STGL are considered. They are sorted by
                    ' ascending date with higher JFORM first on the same date, and the first row
                    ' is taken.
                    sSQL += ") T1 ORDER BY DATE(T1.TGL),T1.JFORM DESC LIMIT 1 " & vbCrLf
                    Dim DD As New DataSet
                    DD = GetDataSet("INPOS", sSQL)
                    If DD.Tables("INPOS").Rows.Count > 0 Then
                        Dim INPOS = SqlText(DD.Tables("INPOS").Rows(0)("INPOS2").ToString)
                        ' Writes INPOS2 into the table matching the row's JFORM tag, always
                        ' matching on the RECNUM value taken from the first query.
                        Select Case SJFORM
                            Case "1"
                                ExecuteSQL("UPDATE TPERSEDIAANAWALB SET INPOS='" & INPOS & "' WHERE RECNUM='" & SRECNUM & "'")
                            Case "2"
                                ExecuteSQL("UPDATE TBELIB SET INPOS='" & INPOS & "' WHERE RECNUM='" & SRECNUM & "'")
                            Case "3"
                                ExecuteSQL("UPDATE TADJUSTMENTSTOCKB SET INPOS='" & INPOS & "' WHERE RECNUM='" & SRECNUM & "'")
                            Case "4"
                                ExecuteSQL("UPDATE TTERIMARETURB SET INPOS='" & INPOS & "' WHERE RECNUM='" & SRECNUM & "'")
                            Case "5"
                                ExecuteSQL("UPDATE TJUALB SET INPOS='" & INPOS & "' WHERE RECNUM='" & SRECNUM & "'")
                            Case "6"
                                ExecuteSQL("UPDATE TGANTIRETURB SET INPOS='" & INPOS & "' WHERE RECNUM='" & SRECNUM & "'")
                            Case "7"
                                ' For TPOSB the key column is ID, which the first query returned
                                ' under the RECNUM alias.
                                ExecuteSQL("UPDATE TPOSB SET INPOS='" & INPOS & "' WHERE ID='" & SRECNUM & "'")
                        End Select
                    End If
                Next
            End If
        Catch ex As Exception
            ' Any failure stops processing of the remaining rows for this item and is reported
            ' only as the exception text.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Choosing index 1 lets the user type a group and code. Any other index clears and locks both
    ''' fields, so HitungT2 then adds no group or code condition.
    ''' </summary>
    Private Sub ImageComboBoxEdit1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ImageComboBoxEdit1.SelectedIndexChanged
        If ImageComboBoxEdit1.SelectedIndex = 1 Then
            txtKlpBarang.Text = ""
            txtKodeBarang.Text = ""
            txtKlpBarang.Enabled = True
            txtKodeBarang.Enabled = True
        Else
            txtKlpBarang.Text = ""
            txtKodeBarang.Text = ""
            txtKlpBarang.Enabled = False
            txtKodeBarang.Enabled = False
        End If
    End Sub

    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        ' Shows the name from MKLPBARANG whose KODE matches the typed group, or an empty string
        ' when none matches.
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub
End Class
