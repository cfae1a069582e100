' Builds and prints a stock-format report. The print button first checks that the user may see the
' warehouses entered, then empties the report tables and fills them through the date-dependent
' temp-table routines. It copies the result into LFORMAT and opens the report with rows whose QTY
' is zero hidden. CreateTempTable2New is a first-in-first-out builder: it loads incoming movements
' with TRACKING='2' into LPERSEDIAANAKHIRTEMP, then for each item and warehouse takes outgoing
' quantities off the oldest rows and writes what is left, summarized, into LPERSEDIAANAKHIR. The
' group and item prompts fill the filter boxes that the SQL builders read.
Imports BELREVEX.CELLULAR
Imports BELREVEX
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors.Repository

Partial Public Class frmLapFormatPersediaan
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Backslashes are doubled and single quotes are doubled so the text can be embedded between
    ''' quotes in the SQL strings below; for example O'Ne\l becomes O''Ne\\l. Nothing becomes an
    ''' empty string, so callers never fail on a missing value.
    ''' </summary>
    Private Function EscapeSqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Fills LPERSEDIAANAKHIRTEMP with incoming stock rows in one INSERT ... SELECT. It then walks
    ''' every item and warehouse pair and nets outgoing quantity against those rows, oldest TGL
    ''' first. Only the remainder, summarized, is inserted into LPERSEDIAANAKHIR.
    ''' </summary>
    Private Sub CreateTempTable2New()
        Try
            Dim s As String
            ' Each sort key is a SQL expression pasted into the SELECT. When no box in a group is
            ' checked, the literal '' is used, so every row gets the same sort value at that
            ' level.
            Dim SortOn1 As String = "''"
            If CheckEdit0.Checked = True Then
                SortOn1 = "MBARANG.NAMA"
            ElseIf CheckEdit1.Checked = True Then
                SortOn1 = "MBARANG.PN"
            ElseIf CheckEdit2.Checked = True Then
                ' A correlated subquery turns the group code into its name, so sorting follows the
                ' group name rather than the code.
                SortOn1 = "(SELECT NAMA FROM MKLPBARANG WHERE KODE=T1.KLP)"
            ElseIf CheckEdit3.Checked = True Then
                ' IFNULL keeps CONCAT from returning NULL when the warehouse has no MGUDANG row,
                ' so the key still carries the code, e.g. "G1 - ".
                SortOn1 = "CONCAT(T1.GD,' - ',IFNULL((SELECT NAMA FROM MGUDANG WHERE KODE=T1.GD),''))"
            End If

            Dim SortOn2 As String = "''"
            If CheckEdit4.Checked = True Then
                SortOn2 = "MBARANG.NAMA"
            ElseIf CheckEdit5.Checked = True Then
                SortOn2 = "MBARANG.PN"
            ElseIf CheckEdit6.Checked = True Then
                SortOn2 = "(SELECT NAMA FROM MKLPBARANG WHERE KODE=T1.KLP)"
            ElseIf CheckEdit7.Checked = True Then
                SortOn2 = "CONCAT(T1.GD,' - ',IFNULL((SELECT NAMA FROM MGUDANG WHERE KODE=T1.GD),''))"
            End If

            s = ""
            ' The column list must match the order of T1's outer SELECT, because T2.* is inserted
            ' positionally.
            s = "INSERT INTO LPERSEDIAANAKHIRTEMP(MK,KLP,KODE,NAMA,STD_BELI,STD_JUAL,QTY,SATUAN,TRACKING,JUMLAH,GD,INPOS,SN,BUKTI,RELASI,HARGA_BELI,SORT1,SORT2,TGL) " & vbCrLf
            s = s & "SELECT T2.* FROM(" & vbCrLf
            ' Each incoming line becomes one temp row with MK fixed to 'M' and SN, BUKTI and
            ' RELASI blank. Its unit price fills STD_BELI, JUMLAH and HARGA_BELI alike.
            s = s & "SELECT 'M' AS MK,T1.KLP,T1.KODE,T1.NAMA,T1.JUMLAH AS STD_BELI,0 AS STD_JUAL,T1.QTY,MBARANG.SATUAN,'2' AS TRACKING,T1.JUMLAH,T1.GD,T1.INPOS,'' AS SN,'' AS BUKTI,'' AS RELASI,T1.JUMLAH AS HARGA_BELI," & SortOn1 & " AS SORT1," & SortOn2 & " AS SORT2,T1.TGL FROM(" & vbCrLf
            ' Five incoming sources are combined: opening stock, purchases, sales returns,
            ' transfers in and stock-in adjustments. Each is limited to TRACKING='2'. Sales
            ' returns take HPP as the price instead of HARGA.
            s = s & "SELECT A.CABANG,A.TGL,'AWAL' AS MK,B.GD,B.QTY AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,B.QTY AS QTY_HPP,B.HARGA AS JUMLAH,B.INPOS FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING='2'" & vbCrLf
            s = s & vbCrLf
            s = s & "UNION ALL" & vbCrLf
            s = s & "SELECT A.CABANG,A.TGL,'BELI' AS MK,B.GD,B.QTY AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,B.QTY AS QTY_HPP,B.HARGA AS JUMLAH,B.INPOS FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING='2'" & vbCrLf
            s = s & vbCrLf
            s = s & "UNION ALL" & vbCrLf
            s = s & "SELECT A.CABANG,A.TGL,'RJUAL' AS MK,B.GD,B.QTY AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,B.QTY AS QTY_HPP,B.HPP AS JUMLAH,B.INPOS FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING='2'" & vbCrLf
            s = s & vbCrLf
            s = s & "UNION ALL" & vbCrLf
            ' Transfer lines are summed per date, branch, destination warehouse, item and price.
            ' The destination KE_GD fills the GD column, so the stock counts at the receiving
            ' warehouse.
            s = s & "SELECT A.CABANG,A.TGL,'TRANSFER+' AS MK,A.KE_GD,SUM(B.QTY) AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,SUM(B.QTY) AS QTY_HPP,B.HARGA AS JUMLAH,B.INPOS FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE B.TRACKING='2'" & vbCrLf
            s = s & "GROUP BY A.TGL,A.CABANG,A.KE_GD,B.KLP,B.KODE,B.NAMA,B.TRACKING,B.HARGA" & vbCrLf
            s = s & vbCrLf
            s = s & "UNION ALL" & vbCrLf
            ' Only adjustments marked MASUK count as incoming; KELUAR adjustments are subtracted
            ' later.
            s = s & "SELECT A.CABANG,A.TGL,'ADJUST+' AS MK,B.GD,B.QTY AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,B.QTY AS QTY_HPP,B.HARGA AS JUMLAH,B.INPOS FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MK='MASUK' AND B.TRACKING='2'" & vbCrLf
            s = s & vbCrLf
            s = s & ") T1 " & vbCrLf
            ' No WHERE follows, so every filter appended below starts with AND and extends this ON
            ' condition. With an inner join that drops non-matching rows just as a WHERE would.
            s = s & "INNER JOIN MBARANG ON T1.KLP=MBARANG.KLP AND T1.KODE=MBARANG.KODE" & vbCrLf

            'PN
            If txtPN_d.Text <> "" Then
                ' A % in the PN box makes it a LIKE pattern. Otherwise it is a range whose upper
                ' end falls back to the lower one; e.g. "A100" with an empty second box gives
                ' BETWEEN 'A100' AND 'A100'.
                If txtPN_d.Text.Contains("%") = True Then
                    s = s & "AND MBARANG.PN LIKE '" & EscapeSqlText(txtPN_d.Text) & "' " & vbCrLf
                Else
                    s = s & "AND MBARANG.PN BETWEEN '" & EscapeSqlText(txtPN_d.Text) & "' AND '" & EscapeSqlText(If(txtPN_s.Text = "", txtPN_d.Text, txtPN_s.Text)) & "' " & vbCrLf
                End If
                ' A PN filter takes priority: the item and group filters are skipped entirely.
                GoTo FilterGudang
            End If

            'Barang
            If txtKodeBarang.Text <> "" Then
                ' An item code makes an exact KLP plus KODE match, and the group filter below is
                ' skipped.
                s = s & "AND T1.KLP='" & EscapeSqlText(txtKlpBarang.Text) & "' AND T1.KODE='" & EscapeSqlText(txtKodeBarang.Text) & "' " & vbCrLf
                GoTo FilterGudang
            End If
            If txtKlpBarang.Text <> "" Then
                'edit inisial
                Dim sInisial As String = EscapeSqlText(GetFieldValue("MKLPBARANG", "KODE='" & EscapeSqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString)
                Dim myDs As New DataSet
                myDs = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & sInisial & "%'")
                ' When no group matches, no condition is added and every group stays in.
                If myDs.Tables("MKLPBARANG").Rows.Count > 0 Then
                    s = s & " AND T1.KLP IN ( "
                    For i As Integer = 0 To myDs.Tables("MKLPBARANG").Rows.Count - 1
                        s = s & "'" & EscapeSqlText(myDs.Tables("MKLPBARANG").Rows(i).Item("KODE").ToString) & "'"
                        ' A comma is written after every code except the last, so the IN list
                        ' stays well formed.
                        If i <> myDs.Tables("MKLPBARANG").Rows.Count - 1 Then s = s & ","
                    Next
                    s = s & ")"
                End If
            End If

' Reached both by the GoTo jumps and by falling through. Only the lower box gives an exact
' warehouse, and both boxes give a range.
FilterGudang:
            'Gudang
            If txtGD_d.Text <> "" And txtGD_s.Text = "" Then s = s & "AND T1.GD='" & EscapeSqlText(txtGD_d.Text) & "' " & vbCrLf
            If txtGD_d.Text <> "" And txtGD_s.Text <> "" Then
                s = s & "AND T1.GD BETWEEN '" & EscapeSqlText(txtGD_d.Text) & "' AND '" & EscapeSqlText(txtGD_s.Text) & "' " & vbCrLf
            End If

            ' The access restriction applies only when both warehouse boxes are empty. When only
            ' the upper box is filled, none of the branches match and no warehouse condition is
            ' added.
            If txtGD_d.Text = "" And txtGD_s.Text = "" Then
                If Not bMultiCabang Then
                    If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                        If sUserName.ToUpper <> "ADMINISTRATOR" Then
                            ' A user with a 'SG' row in MLOGIN_GD is not restricted. Others see
                            ' only the warehouses listed for their UID.
                            If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & EscapeSqlText(sUserName) & "'") Then
                                s = s & "AND T1.GD IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & EscapeSqlText(sUserName) & "') " & vbCrLf
                            End If
                        End If
                    End If
                End If
            End If

            ' Closes the T2 wrapper opened after the INSERT column list; the whole statement runs
            ' as one command.
            s = s & ") T2 " & vbCrLf
            ExecuteSQL(s)

            ' Each distinct item and warehouse in the temp table is processed once.
            sSQL = "SELECT KLP,KODE,NAMA,GD FROM LPERSEDIAANAKHIRTEMP GROUP BY KLP,KODE,NAMA,GD"
            Dim myDs2 As New DataSet
            myDs2 = GetDataSet("TEMP", sSQL)

            ' When the INSERT produced no rows, the progress form is never shown and nothing
            ' reaches LPERSEDIAANAKHIR.
            If myDs2.Tables("TEMP").Rows.Count > 0 Then
                frmProgress.Show()
                With frmProgress.PB.Properties
                    .Minimum = 0
                    .Maximum = myDs2.Tables("TEMP").Rows.Count
                    .Step = 1
                End With
                frmProgress.PB.Position = 0

                For n As Integer = 0 To myDs2.Tables("TEMP").Rows.Count - 1
                    Dim sKelompok As String = EscapeSqlText(myDs2.Tables("TEMP").Rows(n).Item("KLP").ToString)
                    Dim sKode As String = EscapeSqlText(myDs2.Tables("TEMP").Rows(n).Item("KODE").ToString)
                    Dim sGD As String = EscapeSqlText(myDs2.Tables("TEMP").Rows(n).Item("GD").ToString)
                    ' The incoming total is taken from the temp table for this KLP and KODE. It is
                    ' the quantity the outgoing sum is compared with.
                    Dim dTotal As Double = GetFieldValue("LPERSEDIAANAKHIRTEMP", "KLP='" & sKelompok & "' AND KODE='" & sKode & "'", "SUM(QTY)", "")
                    Dim dQtyKeluar As Double = 0

                    ' The outgoing sources are sales, purchase returns, transfers out of this
                    ' warehouse (DR_GD), KELUAR adjustments and POS invoices with STATUS 'BAYAR'.
                    ' IFNULL returns 0 when none exist, so there is always one row.
                    sSQL = "SELECT IFNULL(SUM(T1.QTY),0) AS QTY FROM(" & vbCrLf
                    sSQL = sSQL & "SELECT A.CABANG,A.TGL,'JUAL' AS MK,B.GD,B.QTY AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & sKelompok & "' AND B.KODE='" & sKode & "' AND B.GD='" & sGD & "' " & vbCrLf
                    sSQL = sSQL & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT A.CABANG,A.TGL,'RBELI' AS MK,B.GD,B.QTY AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TRETURBELIA A INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & sKelompok & "' AND B.KODE='" & sKode & "' AND B.GD='" & sGD & "' " & vbCrLf
                    sSQL = sSQL & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT A.CABANG,A.TGL,'TRANSFER-' AS MK,A.DR_GD,SUM(B.QTY) AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE B.KLP='" & sKelompok & "' AND B.KODE='" & sKode & "' AND A.DR_GD='" & sGD & "' " & vbCrLf
                    sSQL = sSQL & "GROUP BY A.TGL,A.CABANG,A.DR_GD,B.KLP,B.KODE,B.NAMA" & vbCrLf
                    sSQL = sSQL & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT A.CABANG,A.TGL,'ADJUST-' AS MK,B.GD,B.QTY AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MK='KELUAR' AND B.KLP='" & sKelompok & "' AND B.KODE='" & sKode & "' AND B.GD='" & sGD & "' " & vbCrLf
                    sSQL = sSQL & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT '00' AS CABANG,A.TGL,'POS' AS MK,B.GD,B.QTY AS QTY,B.KLP,B.KODE,B.NAMA,'2' AS TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TPOSA A INNER JOIN TPOSB B ON A.INV=B.INV WHERE A.STATUS='BAYAR' AND B.KLP='" & sKelompok & "' AND B.KODE='" & sKode & "' AND B.GD='" & sGD & "' " & vbCrLf

                    sSQL = sSQL & ") T1"

                    Dim myDs3 As New DataSet
                    myDs3 = GetDataSet("KELUAR", sSQL)
                    If myDs3.Tables("KELUAR").Rows.Count > 0 Then dQtyKeluar = myDs3.Tables("KELUAR").Rows(0).Item("QTY")

                    ' When everything that came in has gone out, the temp rows for this pair are
                    ' deleted and nothing is reported for it.
                    If dQtyKeluar >= dTotal Then
                        ExecuteSQL("DELETE FROM LPERSEDIAANAKHIRTEMP WHERE KLP='" & sKelompok & "' AND KODE='" & sKode & "' AND GD='" & sGD & "' ")
                    Else
                        ' With no outgoing quantity the temp rows are summarized as they stand,
                        ' skipping the row-by-row netting.
                        If dQtyKeluar = 0 Then
                            sSQL = "INSERT INTO LPERSEDIAANAKHIR(MK,KLP,KODE,NAMA,STD_BELI,STD_JUAL,QTY,SATUAN,TRACKING,JUMLAH,GD,INPOS,SN,BUKTI,RELASI,HARGA_BELI,SORT1,SORT2,TGL) " & vbCrLf
                            ' The aggregates have no GROUP BY, so one summary row per item and
                            ' warehouse is inserted, with summed QTY and JUMLAH and averaged
                            ' prices.
                            sSQL = sSQL & "SELECT MK,KLP,KODE,NAMA,AVG(STD_BELI) AS STD_BELI,AVG(STD_JUAL) AS STD_JUAL,SUM(QTY) AS QTY,SATUAN,TRACKING,SUM(JUMLAH) AS JUMLAH,GD,INPOS,SN,BUKTI,RELASI,AVG(HARGA_BELI) AS HARGA_BELI,SORT1,SORT2,TGL FROM LPERSEDIAANAKHIRTEMP WHERE KLP='" & sKelompok & "' AND KODE='" & sKode & "' AND GD='" & sGD & "' " & vbCrLf
                            ExecuteSQL(sSQL)
                        Else
                            ' Rows are read oldest first, so outgoing quantity consumes the
                            ' earliest incoming stock.
                            sSQL = "SELECT QTY,INPOS,RECNUM FROM LPERSEDIAANAKHIRTEMP WHERE KLP='" & sKelompok & "' AND KODE='" & sKode & "' AND GD='" & sGD & "' ORDER BY TGL"
                            Dim myDs4 As New DataSet
                            myDs4 = GetDataSet("INPOS", sSQL)
                            If myDs4.Tables("INPOS").Rows.Count > 0 Then
                                For myRow5 As Integer = 0 To myDs4.Tables("INPOS").Rows.Count - 1
                                    Dim dQty As Double = myDs4.Tables("INPOS").Rows(myRow5).Item("QTY")
                                    Dim lRecNum As Double = myDs4.Tables("INPOS").Rows(myRow5).Item("RECNUM")
                                    ' For example, rows of 5, 3 and 4 with 6 out: 6 > 5 deletes
                                    ' the first row and leaves 1. Then 1 < 3 updates the second
                                    ' row to 2 and stops, leaving 2 and 4. An exact match deletes
                                    ' the row and stops.
                                    If dQtyKeluar = dQty Then
                                        dQtyKeluar = dQtyKeluar - dQty
                                        ExecuteSQL("DELETE FROM LPERSEDIAANAKHIRTEMP WHERE RECNUM='" & lRecNum & "'")
                                        Exit For
                                    ElseIf dQtyKeluar > dQty Then
                                        dQtyKeluar = dQtyKeluar - dQty
                                        ExecuteSQL("DELETE FROM LPERSEDIAANAKHIRTEMP WHERE RECNUM='" & lRecNum & "'")
                                    Else
                                        ExecuteSQL("UPDATE LPERSEDIAANAKHIRTEMP SET QTY='" & dQty - dQtyKeluar & "' WHERE RECNUM='" & lRecNum & "'")
                                        Exit For
                                    End If
                                Next

                                ' Summarizes only if some row survived the netting.
                                If bValidFieldValue("LPERSEDIAANAKHIRTEMP", "KLP='" & sKelompok & "' AND KODE='" & sKode & "' AND GD='" & sGD & "'") Then
                                    'Summarize pembelian
                                    sSQL = "INSERT INTO LPERSEDIAANAKHIR(MK,KLP,KODE,NAMA,STD_BELI,STD_JUAL,QTY,SATUAN,TRACKING,JUMLAH,GD,INPOS,SN,BUKTI,RELASI,HARGA_BELI,SORT1,SORT2,TGL) " & vbCrLf
                                    sSQL = sSQL & "SELECT MK,KLP,KODE,NAMA,AVG(STD_BELI) AS STD_BELI,AVG(STD_JUAL) AS STD_JUAL,SUM(QTY) AS QTY,SATUAN,TRACKING,SUM(JUMLAH) AS JUMLAH,GD,INPOS,SN,BUKTI,RELASI,AVG(HARGA_BELI) AS HARGA_BELI,SORT1,SORT2,TGL FROM LPERSEDIAANAKHIRTEMP WHERE KLP='" & sKelompok & "' AND KODE='" & sKode & "' AND GD='" & sGD & "' " & vbCrLf
                                    ExecuteSQL(sSQL)
                                End If
                            End If

                            ' The progress bar steps once for each pair that reaches the netting
                            ' branch; its maximum is the number of pairs.
                            frmProgress.PB.PerformStep()
                            frmProgress.PB.Update()
                            ' The label counts down: with 10 pairs, the first one shows "9. "
                            ' followed by the item name.
                            frmProgress.lblInfo.Text = myDs2.Tables("TEMP").Rows.Count - 1 - n & ". " & myDs2.Tables("TEMP").Rows(n).Item("NAMA").ToString
                            frmProgress.lblInfo.Update()
                        End If
                    End If
                Next
                frmProgress.Close()
            End If

        Catch ex As Exception
            ' Any failure stops processing of the remaining pairs and is shown as a message box.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the whole report. Validates warehouse access, clears LPersediaanAkhir and
    ''' LPersediaanAkhirTemp, and builds stock through the date-specific routines. It then fills
    ''' LFORMAT and shows the report. The order matters, because each step reads the tables the
    ''' previous one filled.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        ' Index 1 means a back date; the user must confirm because that path recalculates more
        ' history.
        If cboTgl.SelectedIndex = 1 Then
            If MsgBox("Mundur Tanggal akan membutuhkan waktu proses perhitungan lebih lama dibandingkan Tanggal hari ini." & vbCrLf & _
                      "Apakah proses akan tetap dilanjutkan???", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian!!!") = MsgBoxResult.No Then Exit Sub
        End If
        ' The lower warehouse passes if the system is multi-branch or MLOGIN_GD is not "0". It
        ' also passes if the user is ADMINISTRATOR, has an MLOGIN_GD row for that warehouse, or
        ' has the 'SG' row. Otherwise the report stops with focus on the box.
        If txtGD_d.Text <> "" Then
            If Not bMultiCabang Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If Not bValidFieldValue("MLOGIN_GD", "UID='" & EscapeSqlText(sUserName) & "' AND GD='" & EscapeSqlText(txtGD_d.Text) & "'") Then
                            If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & EscapeSqlText(sUserName) & "'") Then
                                MsgBox("Gudang tidak terdaftar untuk user '" & sUserName & "'", MsgBoxStyle.Information, "Perhatian")
                                txtGD_d.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        End If
        ' The same access check is applied to the upper end of the warehouse range.
        If txtGD_s.Text <> "" Then
            If Not bMultiCabang Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If Not bValidFieldValue("MLOGIN_GD", "UID='" & EscapeSqlText(sUserName) & "' AND GD='" & EscapeSqlText(txtGD_s.Text) & "'") Then
                            If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & EscapeSqlText(sUserName) & "'") Then
                                MsgBox("Gudang tidak terdaftar untuk user '" & sUserName & "'", MsgBoxStyle.Information, "Perhatian")
                                txtGD_s.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        End If

        Dim sREp As String = Application.StartupPath & "\Report\LFormatPersediaanAkhir.repx"
        Dim sTitle As String = "Print Format Persediaan Barang"
        ' The report criteria drop rows whose quantity netted to zero.
        Dim sKriteria As String = "[QTY]<>0 "
        Dim sParam(-1) As String
        Dim sValueParam(-1) As String
        Dim sORDER As String = ""
        Dim sCriteriaFTR As String = ""

        ' Both tables are emptied first so rows from an earlier run cannot mix into this one.
        ExecuteSQL("DELETE FROM LPersediaanAkhir")
        ExecuteSQL("DELETE FROM LPersediaanAkhirTemp")
        frmProgress2.Show()

        'mundur tanggal
        Dim dtTGLAdjust As Date = Now
        ' Index 0 is today. A back date that equals today's date, compared as MM/dd/yyyy text so
        ' the time is ignored, also takes the today path. Any other date uses CreateTempTable.
        If cboTgl.SelectedIndex = 0 Then
            TglHariIni()
        Else
            If dtTgl.DateTime.ToString("MM/dd/yyyy") = Now.ToString("MM/dd/yyyy") Then
                TglHariIni()
            Else
                CreateTempTable()
            End If
            dtTGLAdjust = dtTgl.DateTime
        End If

        ' Runs after either date path, so it always sees the tables that path prepared.
        CreateTempTable2()

        ExecuteSQL("DELETE FROM LFORMAT")
        sSQL = "INSERT INTO LFORMAT(BRAND,TIPE,NO_FAKTUR,TGL,IMEI,GD,HARGA,QTY,SATUAN) " & vbCrLf
        ' The report columns are mapped from the summary table: SORT1 feeds GD, STD_BELI feeds
        ' HARGA and SN feeds IMEI. TGL is formatted as dd/mm/yy, and rows are ordered by group
        ' name then item name.
        sSQL = sSQL & "SELECT B.NAMA AS BRAND,A.NAMA AS TIPE,A.BUKTI AS NO_FAKTUR,DATE_FORMAT(A.TGL,'%d/%m/%y') AS TGL,A.SN AS IMEI,A.SORT1 AS GD,A.STD_BELI AS HARGA,A.QTY,A.SATUAN FROM LPERSEDIAANAKHIR A" & vbCrLf
        sSQL = sSQL & "INNER JOIN MKLPBARANG B ON A.KLP=B.KODE" & vbCrLf
        sSQL = sSQL & "ORDER BY B.NAMA,A.NAMA" & vbCrLf
        ExecuteSQL(sSQL)

        ' The cboSN selection becomes a Boolean argument: index 0 passes False and any other index
        ' passes True.
        ShowReportRibbon(sREp, sKriteria, sParam, sValueParam, sTitle, False, IIf(cboSN.SelectedIndex = 0, False, True), "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)

        Exit Sub
    End Sub

    Private Sub frmLapFormatPersediaan_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' The two buttons take images 5 and 7 from the main form's shared image list.
    ''' </summary>
    Private Sub frmLapFormatPersediaan_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        ' The store fields are hidden by default and shown only when bAdaToko is set.
        If bAdaToko Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If

        txtKlpBarang.Focus()
    End Sub

    Private Sub frmLapFormatPersediaan_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtKlpBarang_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        ' The prompt lists NAMA, KODE and INISIAL. The second returned value, matching KODE in
        ' that column order, fills the group box.
        If ShowPrompt("Prompt Kelompok Barang", _
                      "SELECT " & _
                      "NAMA,KODE,INISIAL FROM MKLPBARANG", "MKLPBARANG", _
                      New String() {"Kelompok Barang", "Kode", "Inisial"}, False, _
                      New String() {"KODE"}, _
                      New Integer() {300, 100, 100}, New Boolean() {True, True, True}, _
                      enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtKlpBarang.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the item box, and F1 opens the same group prompt as the button.
    ''' </summary>
    Private Sub txtKlpBarang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKodeBarang.Focus()
        Else
            If e.KeyCode = Keys.F1 Then
                If ShowPrompt("Prompt Kelompok Barang", _
                              "SELECT " & _
                              "NAMA,KODE,INISIAL FROM MKLPBARANG", "MKLPBARANG", _
                              New String() {"Kelompok Barang", "Kode", "Inisial"}, False, _
                              New String() {"KODE"}, _
                              New Integer() {300, 100, 100}, New Boolean() {True, True, True}, _
                              enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                    txtKlpBarang.Text = sValues(1)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The prompt columns are NAMA, PN, KLP and KODE. Indexes 2, 3 and 0 therefore fill the group,
    ''' code and name boxes from one selection.
    ''' </summary>
    Private Sub txtBrg_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Barang", _
                      "SELECT " & _
                      "NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", _
                      New String() {"Nama", "PN", "Kelompok", "Kode"}, False, _
                      New String() {"NAMA"}, _
                      New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, _
                      enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

End Class
