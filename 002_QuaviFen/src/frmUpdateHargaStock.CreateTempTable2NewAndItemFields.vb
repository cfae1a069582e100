' Computes remaining stock quantities and average prices for items whose TRACKING is '2', and lets
' the user filter them by group, item code, PN range and warehouse. The run button checks the date
' and the user's warehouse access, then deletes the user's rows from LPersediaanAkhir and
' LPersediaanAkhirTemp. It then calls TglHariIni when the date is today and CreateTempTable for
' any other date, and refreshes the grid. CreateTempTable2New loads inbound movements into
' LPERSEDIAANAKHIRTEMP and takes each item-warehouse's outbound quantity from its oldest rows
' first. It then writes one quantity-weighted average row per key into LPERSEDIAANAKHIR. User text
' goes through EscapeSql before it is put into SQL strings.
Imports BELREVEX
Imports DevExpress.XtraEditors.Controls

Partial Public Class frmUpdateHargaStock
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns an empty string for Nothing. Otherwise it doubles each backslash first and then each
    ''' single quote, so the value can sit inside a quoted SQL literal; for example A'B\C becomes
    ''' A''B\\C.
    ''' </summary>
    Private Shared Function EscapeSql(ByVal value As Object) As String
        If value Is Nothing Then Return ""
        Return value.ToString.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Runs in two phases. First, a single INSERT...SELECT copies filtered inbound rows into
    ''' LPERSEDIAANAKHIRTEMP. Then each distinct KLP/KODE/NAMA/GD key in that table is reconciled
    ''' against its outbound quantity, and any remainder is averaged into LPERSEDIAANAKHIR.
    ''' </summary>
    Private Sub CreateTempTable2New()
        Try
            Dim i As Int32
            ' The primary sort expression is chosen from the first checked box of CheckEdit0 to
            ' CheckEdit3. When none is checked, a constant literal keeps the SORT1 column valid in
            ' the SELECT.
            Dim sSort1 As String = "''"
            If CheckEdit0.Checked = True Then
                sSort1 = "MBARANG.NAMA"
            ElseIf CheckEdit1.Checked = True Then
                sSort1 = "MBARANG.PN"
            ElseIf CheckEdit2.Checked = True Then
                ' This text is put directly into the query, so the subqueries refer to T1, the
                ' alias of the union of movements built below.
                sSort1 = "(SELECT NAMA FROM MKLPBARANG WHERE KODE=T1.KLP)"
            ElseIf CheckEdit3.Checked = True Then
                sSort1 = "CONCAT(T1.GD,' - ',IFNULL((SELECT NAMA FROM MGUDANG WHERE KODE=T1.GD),''))"
            End If

            ' The secondary sort comes from CheckEdit4 to CheckEdit7 and offers the same four
            ' choices as SORT1.
            Dim sSort2 As String = "''"
            If CheckEdit4.Checked = True Then
                sSort2 = "MBARANG.NAMA"
            ElseIf CheckEdit5.Checked = True Then
                sSort2 = "MBARANG.PN"
            ElseIf CheckEdit6.Checked = True Then
                sSort2 = "(SELECT NAMA FROM MKLPBARANG WHERE KODE=T1.KLP)"
            ElseIf CheckEdit7.Checked = True Then
                sSort2 = "CONCAT(T1.GD,' - ',IFNULL((SELECT NAMA FROM MGUDANG WHERE KODE=T1.GD),''))"
            End If

            Dim sCriteria As String = ""
            sCriteria = "INSERT INTO LPERSEDIAANAKHIRTEMP(MK,KLP,KODE,NAMA,STD_BELI,STD_JUAL,QTY,SATUAN,TRACKING,JUMLAH,GD,INPOS,SN,BUKTI,RELASI,HARGA_BELI,SORT1,SORT2,TGL) " & vbCrLf
            sCriteria &= "SELECT T2.* FROM(" & vbCrLf
            ' Every inbound row is tagged MK 'M'. STD_BELI, JUMLAH and HARGA_BELI all take the
            ' source unit price T1.JUMLAH, so the later weighted averages of these three columns
            ' start from the same price.
            sCriteria &= "SELECT 'M' AS MK,T1.KLP,T1.KODE,T1.NAMA,T1.JUMLAH AS STD_BELI,0 AS STD_JUAL,T1.QTY,MBARANG.SATUAN,'2' AS TRACKING,T1.JUMLAH,T1.GD,T1.INPOS,'' AS SN,'' AS BUKTI,'' AS RELASI,T1.JUMLAH AS HARGA_BELI," & sSort1 & " AS SORT1," & sSort2 & " AS SORT2,T1.TGL FROM(" & vbCrLf
            ' Opening stock is the first inbound source. Every branch of the union selects the
            ' same twelve columns in the same order, which UNION ALL requires.
            sCriteria &= "SELECT A.CABANG,A.TGL,'AWAL' AS MK,B.GD,B.QTY AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,B.QTY AS QTY_HPP,B.HARGA AS JUMLAH,B.INPOS FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING='2'" & vbCrLf
            sCriteria &= vbCrLf
            sCriteria &= "UNION ALL" & vbCrLf
            sCriteria &= "SELECT A.CABANG,A.TGL,'BELI' AS MK,B.GD,B.QTY AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,B.QTY AS QTY_HPP,B.HARGA AS JUMLAH,B.INPOS FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING='2'" & vbCrLf
            sCriteria &= vbCrLf
            sCriteria &= "UNION ALL" & vbCrLf
            ' Sales returns take their price from B.HPP, while the other inbound sources use
            ' B.HARGA.
            sCriteria &= "SELECT A.CABANG,A.TGL,'RJUAL' AS MK,B.GD,B.QTY AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,B.QTY AS QTY_HPP,B.HPP AS JUMLAH,B.INPOS FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING='2'" & vbCrLf
            sCriteria &= vbCrLf
            sCriteria &= "UNION ALL" & vbCrLf
            ' Transfers count as inbound at the destination warehouse KE_GD. Their lines are
            ' summed per date, branch, warehouse, item and price, so identical lines in one
            ' transfer become a single row.
            sCriteria &= "SELECT A.CABANG,A.TGL,'TRANSFER+' AS MK,A.KE_GD,SUM(B.QTY) AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,SUM(B.QTY) AS QTY_HPP,B.HARGA AS JUMLAH,B.INPOS FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE B.TRACKING='2'" & vbCrLf
            sCriteria &= "GROUP BY A.TGL,A.CABANG,A.KE_GD,B.KLP,B.KODE,B.NAMA,B.TRACKING,B.HARGA" & vbCrLf
            sCriteria &= vbCrLf
            sCriteria &= "UNION ALL" & vbCrLf
            ' Only adjustment lines with MK 'MASUK' add stock here; 'KELUAR' lines are counted
            ' among the outbound quantities later.
            sCriteria &= "SELECT A.CABANG,A.TGL,'ADJUST+' AS MK,B.GD,B.QTY AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,B.QTY AS QTY_HPP,B.HARGA AS JUMLAH,B.INPOS FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MK='MASUK' AND B.TRACKING='2'" & vbCrLf
            sCriteria &= vbCrLf
            sCriteria &= ") T1 " & vbCrLf
            ' The filters below start with AND and are added to this ON clause, since the query
            ' has no WHERE.
            sCriteria &= "INNER JOIN MBARANG ON T1.KLP=MBARANG.KLP AND T1.KODE=MBARANG.KODE" & vbCrLf
            If txtPN_d.Text <> "" Then
                ' With a % wildcard only txtPN_d is used, as a LIKE pattern. Without one, txtPN_d
                ' to txtPN_s is an inclusive range, or txtPN_d alone when txtPN_s is empty.
                If txtPN_d.Text.Contains("%") Then
                    sCriteria &= "AND MBARANG.PN LIKE '" & EscapeSql(txtPN_d.Text) & "' " & vbCrLf
                Else
                    sCriteria &= "AND MBARANG.PN BETWEEN '" & EscapeSql(txtPN_d.Text) & "' AND '" & EscapeSql(If(txtPN_s.Text = "", txtPN_d.Text, txtPN_s.Text)) & "' " & vbCrLf
                End If
            Else
                ' With no PN given, a full item code filters to one exact KLP and KODE pair.
                If txtKodeBarang.Text <> "" Then
                    sCriteria &= "AND T1.KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND T1.KODE='" & EscapeSql(txtKodeBarang.Text) & "' " & vbCrLf
                Else
                    ' With only a group given, the filter widens to every group whose INISIAL
                    ' begins with the chosen group's INISIAL. If that lookup returns no rows, no
                    ' group filter is added at all.
                    If txtKlpBarang.Text <> "" Then
                        Dim sInisial As String = GetFieldValue("MKLPBARANG", "KODE='" & EscapeSql(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                        Dim DS2 As New DataSet
                        DS2 = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & EscapeSql(sInisial) & "%'")
                        If DS2.Tables("MKLPBARANG").Rows.Count > 0 Then
                            ' Builds a comma-separated IN list; the comma is left out after the
                            ' last code. For example, codes 01 and 02 give IN ( '01','02').
                            sCriteria &= " AND T1.KLP IN ( "
                            For f As Int32 = 0 To DS2.Tables("MKLPBARANG").Rows.Count - 1
                                sCriteria &= "'" & EscapeSql(DS2.Tables("MKLPBARANG").Rows(f).Item("KODE")) & "'"
                                If f <> DS2.Tables("MKLPBARANG").Rows.Count - 1 Then
                                    sCriteria &= ","
                                End If
                            Next
                            sCriteria &= ")"
                        End If
                    End If
                End If
            End If
            ' A single warehouse matches exactly. A second box that is filled while the first is
            ' empty adds no warehouse filter.
            If txtGD_d.Text <> "" And txtGD_s.Text = "" Then
                sCriteria &= "AND T1.GD='" & EscapeSql(txtGD_d.Text) & "' " & vbCrLf
            End If
            If txtGD_d.Text <> "" And txtGD_s.Text <> "" Then
                ' BETWEEN compares strings and includes both ends.
                sCriteria &= "AND T1.GD BETWEEN '" & EscapeSql(txtGD_d.Text) & "' AND '" & EscapeSql(txtGD_s.Text) & "' " & vbCrLf
            End If
            ' The outer T2 wrapper lets SELECT T2.* feed the nineteen INSERT columns in order.
            sCriteria &= ") T2 " & vbCrLf
            ExecuteSQL(sCriteria)
            ' Each distinct item, name and warehouse combination in the temp table is processed
            ' once in the loop below.
            sSQL = "SELECT KLP,KODE,NAMA,GD FROM LPERSEDIAANAKHIRTEMP GROUP BY KLP,KODE,NAMA,GD"
            Dim DTK As New DataSet
            DTK = GetDataSet("TEMP", sSQL)
            If DTK.Tables("TEMP").Rows.Count > 0 Then
                ' The progress bar runs from 0 to the number of keys and advances by one per key.
                frmProgress.Show()
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Maximum = DTK.Tables("TEMP").Rows.Count
                frmProgress.PB.Properties.Step = 1
                frmProgress.PB.Position = 0
                Dim sKLP As String
                Dim sKODE As String
                Dim sGD As String
                For i = 0 To DTK.Tables("TEMP").Rows.Count - 1
                    sKLP = EscapeSql(DTK.Tables("TEMP").Rows(i).Item("KLP").ToString)
                    sKODE = EscapeSql(DTK.Tables("TEMP").Rows(i).Item("KODE").ToString)
                    sGD = EscapeSql(DTK.Tables("TEMP").Rows(i).Item("GD").ToString)
                    ' iAda is the total QTY of the temp rows with this KLP and KODE. Its filter
                    ' does not include GD.
                    Dim iAda As Double = GetFieldValue("LPERSEDIAANAKHIRTEMP", "KLP='" & sKLP & "' AND KODE='" & sKODE & "'", "SUM(QTY)", "")
                    Dim iKIRIM As Double = 0
                    ' Adds up outbound quantity for this key from sales, purchase returns,
                    ' transfers out of the warehouse, adjustments marked KELUAR and POS sales with
                    ' STATUS 'BAYAR'. IFNULL returns 0 when there are no rows.
                    sSQL = "SELECT IFNULL(SUM(T1.QTY),0) AS QTY FROM(" & vbCrLf
                    sSQL &= "SELECT A.CABANG,A.TGL,'JUAL' AS MK,B.GD,B.QTY AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & sKLP & "' AND B.KODE='" & sKODE & "' AND B.GD='" & sGD & "' " & vbCrLf
                    sSQL &= vbCrLf
                    sSQL &= "UNION ALL" & vbCrLf
                    sSQL &= "SELECT A.CABANG,A.TGL,'RBELI' AS MK,B.GD,B.QTY AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TRETURBELIA A INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & sKLP & "' AND B.KODE='" & sKODE & "' AND B.GD='" & sGD & "' " & vbCrLf
                    sSQL &= vbCrLf
                    sSQL &= "UNION ALL" & vbCrLf
                    ' For transfers the outbound warehouse is DR_GD, the source side, which is the
                    ' counterpart of KE_GD in the inbound query.
                    sSQL &= "SELECT A.CABANG,A.TGL,'TRANSFER-' AS MK,A.DR_GD,SUM(B.QTY) AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE B.KLP='" & sKLP & "' AND B.KODE='" & sKODE & "' AND A.DR_GD='" & sGD & "' " & vbCrLf
                    sSQL &= "GROUP BY A.TGL,A.CABANG,A.DR_GD,B.KLP,B.KODE,B.NAMA" & vbCrLf
                    sSQL &= vbCrLf
                    sSQL &= "UNION ALL" & vbCrLf
                    sSQL &= "SELECT A.CABANG,A.TGL,'ADJUST-' AS MK,B.GD,B.QTY AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MK='KELUAR' AND B.KLP='" & sKLP & "' AND B.KODE='" & sKODE & "' AND B.GD='" & sGD & "' " & vbCrLf
                    sSQL &= vbCrLf
                    sSQL &= "UNION ALL" & vbCrLf
                    ' POS rows have no branch or tracking columns here, so constants fill those
                    ' positions and keep the union aligned.
                    sSQL &= "SELECT '00' AS CABANG,A.TGL,'POS' AS MK,B.GD,B.QTY AS QTY,B.KLP,B.KODE,B.NAMA,'2' AS TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TPOSA A INNER JOIN TPOSB B ON A.INV=B.INV WHERE A.STATUS='BAYAR' AND B.KLP='" & sKLP & "' AND B.KODE='" & sKODE & "' AND B.GD='" & sGD & "' " & vbCrLf
                    sSQL &= ") T1"
                    Dim DTH As New DataSet
                    DTH = GetDataSet("KELUAR", sSQL)
                    If DTH.Tables("KELUAR").Rows.Count > 0 Then
                        iKIRIM = DTH.Tables("KELUAR").Rows(0).Item("QTY")
                    End If
                    ' When outbound quantity covers the inbound total, nothing remains, so the
                    ' key's temp rows are deleted and no result row is written.
                    If iKIRIM >= iAda Then
                        ExecuteSQL("DELETE FROM LPERSEDIAANAKHIRTEMP WHERE KLP='" & sKLP & "' AND KODE='" & sKODE & "' AND GD='" & sGD & "' ")
                    Else
                        ' With no outbound quantity, all inbound rows stay and are averaged as
                        ' they are.
                        If iKIRIM = 0 Then
                            sSQL = "INSERT INTO LPERSEDIAANAKHIR(MK,KLP,KODE,NAMA,STD_BELI,STD_JUAL,QTY,SATUAN,TRACKING,JUMLAH,GD,INPOS,SN,BUKTI,RELASI,HARGA_BELI,SORT1,SORT2,TGL) " & vbCrLf
                            ' The prices are averaged by quantity. For example, rows of 1 at 100
                            ' and 4 at 120 give (100+480)/5 = 116, with QTY 5. The query has no
                            ' GROUP BY, so the non-aggregated columns come from the rows the
                            ' database picks.
                            sSQL &= "SELECT MK,KLP,KODE,NAMA,SUM(QTY*STD_BELI)/SUM(QTY) AS STD_BELI,AVG(STD_JUAL) AS STD_JUAL,SUM(QTY) AS QTY,SATUAN,TRACKING,SUM(QTY*JUMLAH)/SUM(QTY) AS JUMLAH,GD,INPOS,SN,BUKTI,RELASI,SUM(QTY*HARGA_BELI)/SUM(QTY) AS HARGA_BELI,SORT1,SORT2,TGL FROM LPERSEDIAANAKHIRTEMP WHERE KLP='" & sKLP & "' AND KODE='" & sKODE & "' AND GD='" & sGD & "' " & vbCrLf
                            ExecuteSQL(sSQL)
                        Else
                            ' Rows come back oldest first by TGL, so outbound quantity is taken
                            ' from the earliest inbound rows. RECNUM identifies each row for the
                            ' later DELETE and UPDATE.
                            sSQL = "SELECT QTY,INPOS,RECNUM FROM LPERSEDIAANAKHIRTEMP WHERE KLP='" & sKLP & "' AND KODE='" & sKODE & "' AND GD='" & sGD & "' ORDER BY TGL"
                            Dim DT As New DataSet
                            DT = GetDataSet("INPOS", sSQL)
                            If DT.Tables("INPOS").Rows.Count > 0 Then
                                For ii = 0 To DT.Tables("INPOS").Rows.Count - 1
                                    Dim iAdaT As Double = DT.Tables("INPOS").Rows(ii).Item("QTY")
                                    Dim iRECNUM As Double = DT.Tables("INPOS").Rows(ii).Item("RECNUM")
                                    ' For example, rows of 5, 3 and 4 with iKIRIM 7: the 5-row is
                                    ' deleted and iKIRIM becomes 2; the 3-row is then reduced to 1
                                    ' and the loop ends, leaving 1 and 4.
                                    If iKIRIM = iAdaT Then
                                        iKIRIM -= iAdaT
                                        ' An exact match uses up the outbound quantity, so later
                                        ' rows stay untouched.
                                        ExecuteSQL("DELETE FROM LPERSEDIAANAKHIRTEMP WHERE RECNUM='" & iRECNUM & "'")
                                        Exit For
                                    Else
                                        If iKIRIM > iAdaT Then
                                            iKIRIM -= iAdaT
                                            ExecuteSQL("DELETE FROM LPERSEDIAANAKHIRTEMP WHERE RECNUM='" & iRECNUM & "'")
                                        Else
                                            ' A partial take leaves iAdaT - iKIRIM on this row and
                                            ' ends the loop, because nothing more is left to
                                            ' subtract.
                                            ExecuteSQL("UPDATE LPERSEDIAANAKHIRTEMP SET QTY='" & iAdaT - iKIRIM & "' WHERE RECNUM='" & iRECNUM & "'")
                                            Exit For
                                        End If
                                    End If
                                Next
                                ' Writes the averaged row only if some temp rows for the key
                                ' survived the subtraction.
                                If bValidFieldValue("LPERSEDIAANAKHIRTEMP", "KLP='" & sKLP & "' AND KODE='" & sKODE & "' AND GD='" & sGD & "'") = True Then
                                    sSQL = "INSERT INTO LPERSEDIAANAKHIR(MK,KLP,KODE,NAMA,STD_BELI,STD_JUAL,QTY,SATUAN,TRACKING,JUMLAH,GD,INPOS,SN,BUKTI,RELASI,HARGA_BELI,SORT1,SORT2,TGL) " & vbCrLf
                                    sSQL &= "SELECT MK,KLP,KODE,NAMA,SUM(QTY*STD_BELI)/SUM(QTY) AS STD_BELI,AVG(STD_JUAL) AS STD_JUAL,SUM(QTY) AS QTY,SATUAN,TRACKING,SUM(QTY*JUMLAH)/SUM(QTY) AS JUMLAH,GD,INPOS,SN,BUKTI,RELASI,SUM(QTY*HARGA_BELI)/SUM(QTY) AS HARGA_BELI,SORT1,SORT2,TGL FROM LPERSEDIAANAKHIRTEMP WHERE KLP='" & sKLP & "' AND KODE='" & sKODE & "' AND GD='" & sGD & "' " & vbCrLf
                                    ExecuteSQL(sSQL)
                                End If
                            End If

                        End If
                    End If
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    ' The label shows how many keys remain after this one, followed by the item
                    ' name. With 10 keys, the first pass shows 9.
                    frmProgress.lblInfo.Text = (DTK.Tables("TEMP").Rows.Count - 1) - i & ". " & DTK.Tables("TEMP").Rows(i).Item("NAMA").ToString
                    frmProgress.lblInfo.Update()
                Next
                frmProgress.Close()
            End If
        Catch ex As Exception
            ' Any failure during the build or the loop is shown as a message and ends the method.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' Dates are compared as MM/dd/yyyy strings, so the time of day does not matter. Any other
        ' day asks for confirmation, and answering No cancels the run.
        If dtTgl.DateTime.ToString("MM/dd/yyyy") <> Now.ToString("MM/dd/yyyy") Then
            Dim irep As Integer
            irep = MsgBox("Mundur Tanggal akan membutuhkan waktu proses perhitungan lebih lama dibandingkan Tanggal hari ini." & vbCrLf & _
                          "Apakah proses akan tetap dilanjutkan???", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian!!!")
            If irep = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        ' The warehouse access check applies only in single-branch mode when MSYSTEM.MLOGIN_GD is
        ' "0" and the user is not ADMINISTRATOR. It passes if MLOGIN_GD has a row for this user
        ' and warehouse, or a row for this user with GD 'SG'.
        If txtGD_d.Text <> "" Then
            If bMultiCabang = False Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If bValidFieldValue("MLOGIN_GD", "UID='" & EscapeSql(sUserName) & "' AND GD='" & EscapeSql(txtGD_d.Text) & "'") = False Then
                            If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & EscapeSql(sUserName) & "'") = False Then
                                MsgBox("Gudang tidak terdaftar untuk user '" & sUserName & "'", MsgBoxStyle.Information, "Perhatian")
                                txtGD_d.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' The same access check as above is repeated for the end of the warehouse range, and focus
        ' moves to that box on failure.
        If txtGD_s.Text <> "" Then
            If bMultiCabang = False Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If bValidFieldValue("MLOGIN_GD", "UID='" & EscapeSql(sUserName) & "' AND GD='" & EscapeSql(txtGD_s.Text) & "'") = False Then
                            If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & EscapeSql(sUserName) & "'") = False Then
                                MsgBox("Gudang tidak terdaftar untuk user '" & sUserName & "'", MsgBoxStyle.Information, "Perhatian")
                                txtGD_s.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        End If

        Dim sCriteria As String = ""
        Dim sCabangTemp As String = ""
        frmProgress2.Show()

        ' Clears this user's earlier results from both tables before they are rebuilt, so reruns
        ' do not pile up rows.
        ExecuteSQL("DELETE FROM LPersediaanAkhir WHERE UID='" & EscapeSql(sUserName) & "'")
        ExecuteSQL("DELETE FROM LPersediaanAkhirTemp WHERE UID='" & EscapeSql(sUserName) & "'")

        ' Today's date runs TglHariIni; any other date runs CreateTempTable.
        If dtTgl.DateTime.ToString("MM/dd/yyyy") = Now.ToString("MM/dd/yyyy") Then
            TglHariIni()
        Else
            CreateTempTable()
        End If


        frmProgress2.Close()
        ' The grid is reloaded after the progress window closes, so it shows the rebuilt rows.
        RefreshGrid()
    End Sub

    Private Sub frmUpdateHargaStock_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmUpdateHargaStock_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The three buttons share frmUtama's ToolbarImageList2, each using a fixed image index.
        SimpleButton3.ImageList = frmUtama.ToolbarImageList2
        SimpleButton3.ImageIndex = 2
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 4
        ' The store fields start hidden and are shown only when bAdaToko is True.
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        dtTgl.DateTime = Now
        If bAdaToko = True Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
        txtKlpBarang.Focus()
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

#Region "TEXT FIELD"
    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        ' The prompt lists groups from MKLPBARANG, and sValues(1) is taken, the position of KODE
        ' in the prompt's SELECT list.
        If ShowPrompt("Prompt Kelompok Barang", "SELECT NAMA,KODE,INISIAL FROM MKLPBARANG", "MKLPBARANG", _
                                     New String() {"Kelompok Barang", "Kode", "Inisial"}, _
                                     False, _
                                     New String() {"KODE"}, _
                                     New Integer() {300, 100, 100}, _
                                     New Boolean() {True, True, True}, _
                                     enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(1)
        End If
    End Sub

    Private Sub txtKlpBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlpBarang.KeyDown
        ' Enter moves focus on to the item code; F1 opens the same group prompt as the button.
        If e.KeyCode = Keys.Enter Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT NAMA,KODE,INISIAL FROM MKLPBARANG", "MKLPBARANG", _
                                         New String() {"Kelompok Barang", "Kode", "Inisial"}, _
                                         False, _
                                         New String() {"KODE"}, _
                                         New Integer() {300, 100, 100}, _
                                         New Boolean() {True, True, True}, _
                                         enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtKodeBarang_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        ' The prompt's SELECT order is NAMA, PN, KLP, KODE, so positions 2, 3 and 0 fill the
        ' group, code and name boxes.
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", _
                                             New String() {"Nama", "PN", "Kelompok", "Kode"}, _
                                             False, _
                                             New String() {"NAMA"}, _
                                             New Integer() {230, 150, 100, 120}, _
                                             New Boolean() {True, True, True, True}, _
                                             enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKodeBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeBarang.KeyDown
        ' Enter moves on to the first warehouse box; F1 opens the same item prompt as the button.
        If e.KeyCode = Keys.Enter Then
            txtGD_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", _
                                             New String() {"Nama", "PN", "Kelompok", "Kode"}, _
                                             False, _
                                             New String() {"NAMA"}, _
                                             New Integer() {230, 150, 100, 120}, _
                                             New Boolean() {True, True, True, True}, _
                                             enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtPN_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        ' Only the picked PN, position 0 of the prompt query, goes into txtPN_d; txtPN_s is left
        ' as it is.
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                                             New String() {"PN", "Kelompok", "Kode"}, _
                                             False, _
                                             New String() {"PN"}, _
                                             New Integer() {200, 100, 120}, _
                                             New Boolean() {True, True, True}, _
                                             enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPN_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_d.KeyDown
        ' Enter moves to the end of the PN range; F1 opens the same PN prompt as the button.
        If e.KeyCode = Keys.Enter Then
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                                             New String() {"PN", "Kelompok", "Kode"}, _
                                             False, _
                                             New String() {"PN"}, _
                                             New Integer() {200, 100, 120}, _
                                             New Boolean() {True, True, True}, _
                                             enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPN_d.Text = sValues(0)
            End If
        End If
    End Sub
#End Region

End Class
