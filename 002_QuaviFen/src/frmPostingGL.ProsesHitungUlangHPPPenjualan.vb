' Recalculates selling-side cost and price figures for the posting form in two stages that share
' the progress window and the sSQL string. The first stage reads each serial-numbered document
' line dated between dtTgl_d and dtTgl_s, across sales, outgoing trade-ins, sales returns,
' replacement returns, serial swaps and returned-item replacements, and writes a per-unit price
' and a cost from GetHPPSN or GetHargaBeli_SN_SetelahRefund. The second stage covers every item
' with TRACKING '2' regardless of date. For each item it restores SISA_T2 on the stock-in tables,
' then reprices its outgoing lines through ProsesHPP_T2 and its sales returns through
' GetHPPReturJual. EscapeSqlText quotes the text keys that are pasted into the UPDATE and SELECT
' statements.
Imports DevExpress.XtraEditors
Imports System.Data.Odbc
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports BELREVEX.CELLULAR
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient
Partial Public Class frmPostingGL
    Inherits XtraForm

    ''' <summary>
    ''' Escapes a value for use inside a single-quoted MySQL string literal, so a key containing a
    ''' quote cannot end the literal early. Every RECNUM, NO_FAKTUR, SN, KLP and KODE written into
    ''' SQL below passes through it.
    ''' </summary>
    Private Shared Function EscapeSqlText(ByVal value As String) As String
        Return MySqlHelper.EscapeString(value)
    End Function

    ''' <summary>
    ''' The two Try blocks run one after the other. A failure in the first block shows its message
    ''' and skips the remaining serial passes, but the second block still runs. Only the second
    ''' block's Finally closes the progress window.
    ''' </summary>
    Private Sub ProsesHitungUlangHPPPenjualan()
        Try
            frmProgress.Show()

            '--- HITUNG HPP SN JUAL 
            sSQL = "SELECT C.*,IFNULL(B.HARGA-(IFNULL(B.NILAI_DISC,0)/B.QTY)-(IFNULL(B.HDISC,0)/B.QTY)+(IFNULL(B.HONGKOS,0)/B.QTY)+(IFNULL(B.HPPN,0)/B.QTY)+(IFNULL(B.HLAIN2,0)/B.QTY),0) AS HARGA,B.NAMA " & vbCrLf
            ' The per-unit selling price is HARGA with each line-level amount spread over QTY:
            ' minus NILAI_DISC and HDISC, plus HONGKOS, HPPN and HLAIN2. For example, HARGA 1000,
            ' QTY 2, NILAI_DISC 100, HDISC 20, HONGKOS 10, HPPN 50 and HLAIN2 0 give
            ' 1000-50-10+5+25+0 = 970. A missing amount counts as 0 through its inner IFNULL,
            ' while a NULL HARGA turns the whole price into 0.
            sSQL = sSQL & "FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TJUALC C ON B.RECNUM=C.RECNUM_BARANG " & vbCrLf

            sSQL = sSQL & "WHERE "
            ' DATE() drops the time of A.TGL, so rows from anywhere on the end day fall inside the
            ' inclusive BETWEEN.
            sSQL = sSQL & "DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            sSQL = sSQL & "ORDER BY C.RECNUM_BARANG"

            Dim DS As New DataSet
            DS = GetDataSet("SN", sSQL)
            ' If the range has no rows, the whole pass is skipped and the progress bar keeps its
            ' previous settings.
            If DS.Tables("SN").Rows.Count > 0 Then
                frmProgress.Text = "HITUNG HPP : PENJUALAN "
                frmProgress.PB.EditValue = 0
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Maximum = DS.Tables("SN").Rows.Count
                frmProgress.PB.Properties.Step = 1
                frmProgress.PB.Position = 0
                For n As Integer = 0 To DS.Tables("SN").Rows.Count - 1
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    ' The leading number counts down to zero. With 5 rows the label shows 4, 3, 2,
                    ' 1 and then 0.
                    frmProgress.lblInfo.Text = (DS.Tables("SN").Rows.Count - 1 - n) & ". " & DS.Tables("SN").Rows(n).Item("NO_FAKTUR").ToString & " : " & DS.Tables("SN").Rows(n).Item("NAMA").ToString & " - " & DS.Tables("SN").Rows(n).Item("SN").ToString
                    frmProgress.lblInfo.Update()
                    ' The outer IFNULL in the query keeps HARGA from being DBNull, which this
                    ' Double assignment would not accept.
                    Dim Harga As Double = DS.Tables("SN").Rows(n).Item("HARGA")
                    ' InvariantCulture makes the numbers always use a dot as the decimal
                    ' separator, so 970.5 is never written as 970,5 into the SQL. HPP_SN is looked
                    ' up for each serial from its SN and INPOS, and the row is found by its own
                    ' RECNUM.
                    ExecuteSQL("UPDATE TJUALC SET HARGA_SN=" & Harga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",HPP_SN=" & GetHPPSN(DS.Tables("SN").Rows(n).Item("SN").ToString, DS.Tables("SN").Rows(n).Item("INPOS").ToString).ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE RECNUM='" & EscapeSqlText(DS.Tables("SN").Rows(n).Item("RECNUM").ToString) & "'")
                Next
            End If

            '--- HITUNG HPP SN TUKAR TAMBAH KELUAR 
            sSQL = "SELECT C.*,IFNULL(B.HARGA-(IFNULL(B.NILAI_DISC,0)/B.QTY),0) AS HARGA,B.NAMA " & vbCrLf
            ' For trade-ins, only lines with TIPE_BARANG 'K' are priced. Their price is HARGA less
            ' NILAI_DISC spread over QTY. For example, HARGA 800, NILAI_DISC 60 and QTY 3 give
            ' 780.
            sSQL = sSQL & "FROM TTUKARTAMBAHA A INNER JOIN TTUKARTAMBAHB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TTUKARTAMBAHC C ON B.RECNUM=C.RECNUM_BARANG " & vbCrLf

            sSQL = sSQL & "WHERE "
            sSQL = sSQL & "B.TIPE_BARANG='K' AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            sSQL = sSQL & "ORDER BY C.RECNUM_BARANG"

            Dim DS2 As New DataSet
            DS2 = GetDataSet("SN", sSQL)
            If DS2.Tables("SN").Rows.Count > 0 Then
                frmProgress.Text = "HITUNG HPP : TUKAR TAMBAH KELUAR "
                frmProgress.PB.EditValue = 0
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Maximum = DS2.Tables("SN").Rows.Count
                frmProgress.PB.Properties.Step = 1
                frmProgress.PB.Position = 0
                For n As Integer = 0 To DS2.Tables("SN").Rows.Count - 1
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    frmProgress.lblInfo.Text = (DS2.Tables("SN").Rows.Count - 1 - n) & ". " & DS2.Tables("SN").Rows(n).Item("NO_FAKTUR").ToString & " : " & DS2.Tables("SN").Rows(n).Item("NAMA").ToString & " - " & DS2.Tables("SN").Rows(n).Item("SN").ToString
                    frmProgress.lblInfo.Update()
                    Dim Harga As Double = DS2.Tables("SN").Rows(n).Item("HARGA")
                    ' This has the same shape as the sales update, applied to the trade-in serial
                    ' table.
                    ExecuteSQL("UPDATE TTUKARTAMBAHC SET HARGA_SN=" & Harga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",HPP_SN=" & GetHPPSN(DS2.Tables("SN").Rows(n).Item("SN").ToString, DS2.Tables("SN").Rows(n).Item("INPOS").ToString).ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE RECNUM='" & EscapeSqlText(DS2.Tables("SN").Rows(n).Item("RECNUM").ToString) & "'")
                Next
            End If


            '--- HITUNG HPP SN RETUR JUAL 
            sSQL = "SELECT C.*,IFNULL(B.HARGA-(IFNULL(B.NILAI_DISC,0)/B.QTY)+(IFNULL(B.HPPN,0)/B.QTY)+(IFNULL(B.HLAIN2,0)/B.QTY),0) AS HARGA,B.NAMA " & vbCrLf
            ' A sales return's price leaves out HDISC and HONGKOS. For example, HARGA 1000, QTY 2,
            ' NILAI_DISC 100, HPPN 50 and HLAIN2 10 give 1000-50+25+5 = 980.
            sSQL = sSQL & "FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TRETURJUALC C ON B.RECNUM=C.RECNUM_BARANG " & vbCrLf

            sSQL = sSQL & "WHERE "
            sSQL = sSQL & "DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            ' This pass is ordered by invoice and serial row instead of by RECNUM_BARANG. That
            ' changes only the order in which the rows are updated and shown.
            sSQL = sSQL & "ORDER BY C.NO_FAKTUR,C.RECNUM"
            Dim DS3 As New DataSet
            DS3 = GetDataSet("SN", sSQL)
            If DS3.Tables("SN").Rows.Count > 0 Then
                frmProgress.Text = "HITUNG HPP : RETUR PENJUALAN "
                frmProgress.PB.EditValue = 0
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Maximum = DS3.Tables("SN").Rows.Count
                frmProgress.PB.Properties.Step = 1
                frmProgress.PB.Position = 0
                For n As Integer = 0 To DS3.Tables("SN").Rows.Count - 1
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    frmProgress.lblInfo.Text = (DS3.Tables("SN").Rows.Count - 1 - n) & ". " & DS3.Tables("SN").Rows(n).Item("NO_FAKTUR").ToString & " : " & DS3.Tables("SN").Rows(n).Item("NAMA").ToString & " - " & DS3.Tables("SN").Rows(n).Item("SN").ToString
                    frmProgress.lblInfo.Update()
                    Dim Harga As Double = DS3.Tables("SN").Rows(n).Item("HARGA")
                    ExecuteSQL("UPDATE TRETURJUALC SET HARGA_SN=" & Harga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",HPP_SN=" & GetHPPSN(DS3.Tables("SN").Rows(n).Item("SN").ToString, DS3.Tables("SN").Rows(n).Item("INPOS").ToString).ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE RECNUM='" & EscapeSqlText(DS3.Tables("SN").Rows(n).Item("RECNUM").ToString) & "'")
                Next
            End If

            '--- HITUNG HPP SN GANTI RETUR
            sSQL = "SELECT C.*,IFNULL(B.HARGA-(IFNULL(B.NILAI_DISC,0)/B.QTY)-(IFNULL(B.HDISC,0)/B.QTY)+(IFNULL(B.HONGKOS,0)/B.QTY)+(IFNULL(B.HPPN,0)/B.QTY)+(IFNULL(B.HLAIN2,0)/B.QTY),0) AS HARGA,B.NAMA " & vbCrLf
            ' Replacement-return serials use the same six-part formula as sales.
            sSQL = sSQL & "FROM TGANTIRETURA A INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TGANTIRETURC C ON B.RECNUM=C.RECNUM_BARANG " & vbCrLf
            sSQL = sSQL & "WHERE "
            sSQL = sSQL & "DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            sSQL = sSQL & "ORDER BY C.RECNUM_BARANG"
            Dim DS4 As New DataSet
            DS4 = GetDataSet("SN", sSQL)
            If DS4.Tables("SN").Rows.Count > 0 Then
                frmProgress.Text = "HITUNG HPP : GANTI RETUR"
                frmProgress.PB.EditValue = 0
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Maximum = DS4.Tables("SN").Rows.Count
                frmProgress.PB.Properties.Step = 1
                frmProgress.PB.Position = 0
                For n As Integer = 0 To DS4.Tables("SN").Rows.Count - 1
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    frmProgress.lblInfo.Text = (DS4.Tables("SN").Rows.Count - 1 - n) & ". " & DS4.Tables("SN").Rows(n).Item("NO_FAKTUR").ToString & " : " & DS4.Tables("SN").Rows(n).Item("NAMA").ToString & " - " & DS4.Tables("SN").Rows(n).Item("SN").ToString
                    frmProgress.lblInfo.Update()
                    Dim Harga As Double = DS4.Tables("SN").Rows(n).Item("HARGA")
                    ExecuteSQL("UPDATE TGANTIRETURC SET HARGA_SN=" & Harga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",HPP_SN=" & GetHPPSN(DS4.Tables("SN").Rows(n).Item("SN").ToString, DS4.Tables("SN").Rows(n).Item("INPOS").ToString).ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE RECNUM='" & EscapeSqlText(DS4.Tables("SN").Rows(n).Item("RECNUM").ToString) & "'")
                Next
            End If

            '--- HITUNG HPP SN TUKAR IMEI JUAL HP
            sSQL = "SELECT B.* FROM TTUKARSNJUAL B WHERE "
            ' Serial swaps live in a single table with no line or serial join. The replacement
            ' serial is SN2, and its price is read directly from HARGA2.
            sSQL = sSQL & "DATE(B.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            sSQL = sSQL & "ORDER BY B.NO_FAKTUR"
            Dim DS5 As New DataSet
            DS5 = GetDataSet("SN", sSQL)
            If DS5.Tables("SN").Rows.Count > 0 Then
                frmProgress.Text = "HITUNG HPP : TUKAR IMEI JUAL "
                frmProgress.PB.EditValue = 0
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Maximum = DS5.Tables("SN").Rows.Count
                frmProgress.PB.Properties.Step = 1
                frmProgress.PB.Position = 0
                For n As Integer = 0 To DS5.Tables("SN").Rows.Count - 1
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    frmProgress.lblInfo.Text = (DS5.Tables("SN").Rows.Count - 1 - n) & ". " & DS5.Tables("SN").Rows(n).Item("NO_FAKTUR").ToString & " : " & DS5.Tables("SN").Rows(n).Item("NAMA").ToString & " - " & DS5.Tables("SN").Rows(n).Item("SN2").ToString
                    frmProgress.lblInfo.Update()
                    ' HARGA2 has no IFNULL. A DBNull value throws here, and the outer Catch then
                    ' ends all remaining serial passes.
                    Dim Harga As Double = DS5.Tables("SN").Rows(n).Item("HARGA2")
                    ' The UPDATE matches on NO_FAKTUR, not on a row id. Every TTUKARSNJUAL row
                    ' with that invoice number gets this row's HARGA_SN and HPP_SN2, and the cost
                    ' comes from SN2 with INPOS3.
                    ExecuteSQL("UPDATE TTUKARSNJUAL SET HARGA_SN=" & Harga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",HPP_SN2=" & GetHPPSN(DS5.Tables("SN").Rows(n).Item("SN2").ToString, DS5.Tables("SN").Rows(n).Item("INPOS3").ToString).ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE NO_FAKTUR='" & EscapeSqlText(DS5.Tables("SN").Rows(n).Item("NO_FAKTUR").ToString) & "'")
                Next
            End If

            '--- IMEI BEKAS BARANG DITUKARKAN KEMBALI 
            sSQL = "SELECT A.TGL,B.* FROM TGANTIRETUR2A AS A INNER JOIN TGANTIRETUR2B AS B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf

            ' These rows are items sent back and exchanged again. They are filtered on the header
            ' date, and the serial involved is SN_RETUR with INPOS_RETUR.
            sSQL = sSQL & "WHERE "
            sSQL = sSQL & "DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            sSQL = sSQL & "ORDER BY B.RECNUM"
            Dim DS6 As New DataSet
            DS6 = GetDataSet("SN", sSQL)
            If DS6.Tables("SN").Rows.Count > 0 Then
                frmProgress.Text = "HITUNG HPP : GANTI SERVICE PELANGGAN"
                frmProgress.PB.EditValue = 0
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Maximum = DS6.Tables("SN").Rows.Count
                frmProgress.PB.Properties.Step = 1
                frmProgress.PB.Position = 0
                For n As Integer = 0 To DS6.Tables("SN").Rows.Count - 1
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    frmProgress.lblInfo.Text = (DS6.Tables("SN").Rows.Count - 1 - n) & ". " & DS6.Tables("SN").Rows(n).Item("NO_FAKTUR").ToString & " : " & DS6.Tables("SN").Rows(n).Item("NAMA_RETUR").ToString & " - " & DS6.Tables("SN").Rows(n).Item("SN_RETUR").ToString
                    frmProgress.lblInfo.Update()
                    ' The cost here comes from GetHargaBeli_SN_SetelahRefund rather than GetHPPSN.
                    Dim Harga As Double = GetHargaBeli_SN_SetelahRefund(DS6.Tables("SN").Rows(n).Item("SN_RETUR").ToString, DS6.Tables("SN").Rows(n).Item("INPOS_RETUR").ToString)
                    ExecuteSQL("UPDATE TGANTIRETUR2B SET HPP_RETUR=" & Harga.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE RECNUM='" & EscapeSqlText(DS6.Tables("SN").Rows(n).Item("RECNUM").ToString) & "'")
                    ' The same cost is copied into STATUS_SN, but only for that serial's entry
                    ' whose JFORM is 'L1'.
                    ExecuteSQL("UPDATE STATUS_SN SET HARGA=" & Harga.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE SN='" & EscapeSqlText(DS6.Tables("SN").Rows(n).Item("SN_RETUR").ToString) & "' AND JFORM='L1'")
                Next
            End If
        Catch ex As Exception
            ' The first error ends this whole stage at once. Passes after the failing one are not
            ' run, and the progress window is left open for the next block.
            MsgBox(ex.Message)
        End Try

        ' This stage ignores dtTgl_d and dtTgl_s. It reprocesses every transaction of each tracked
        ' item on every run.
        Try
            '--- HITUNG GRID
            sSQL = "SELECT KLP,KODE,NAMA FROM MBARANG WHERE TRACKING='2' "
            Dim DS As New DataSet
            DS = GetDataSet("MBARANG", sSQL)
            If DS.Tables("MBARANG").Rows.Count > 0 Then
                ' If the first stage already showed the window, it is reused. Otherwise it is
                ' opened again with frmUtama as owner.
                If Not frmProgress.Visible Then frmProgress.Show(frmUtama)
                For n As Integer = 0 To DS.Tables("MBARANG").Rows.Count - 1
                    ' Each item has its own Try, so a failure shows a message for that item and
                    ' the loop moves on to the next one.
                    Try
                        ' SISA_T2 is set back to the full QTY on the opening stock, purchase,
                        ' stock adjustment and sales return lines for this item. This happens
                        ' before any ProsesHPP_T2 call below for the item, so each run starts from
                        ' the full quantities.
                        ExecuteSQL("UPDATE TPERSEDIAANAWALB SET SISA_T2=QTY WHERE KLP='" & EscapeSqlText(DS.Tables("MBARANG").Rows(n).Item("KLP").ToString) & "' AND KODE='" & EscapeSqlText(DS.Tables("MBARANG").Rows(n).Item("KODE").ToString) & "' ")
                        sSQL = "UPDATE TBELIB SET SISA_T2=QTY WHERE KLP='" & EscapeSqlText(DS.Tables("MBARANG").Rows(n).Item("KLP").ToString) & "' AND KODE='" & EscapeSqlText(DS.Tables("MBARANG").Rows(n).Item("KODE").ToString) & "'"
                        ExecuteSQL(sSQL)
                        ExecuteSQL("UPDATE TADJUSTMENTSTOCKB SET SISA_T2=QTY WHERE KLP='" & EscapeSqlText(DS.Tables("MBARANG").Rows(n).Item("KLP").ToString) & "' AND KODE='" & EscapeSqlText(DS.Tables("MBARANG").Rows(n).Item("KODE").ToString) & "' ")
                        ExecuteSQL("UPDATE TRETURJUALB SET SISA_T2=QTY WHERE KLP='" & EscapeSqlText(DS.Tables("MBARANG").Rows(n).Item("KLP").ToString) & "' AND KODE='" & EscapeSqlText(DS.Tables("MBARANG").Rows(n).Item("KODE").ToString) & "' ")
                        ' The query collects every outgoing line of the item into one list: sales
                        ' (JFORM 1), replacement returns (2), POS sales (3) and purchase returns
                        ' (4). POS lines map ID to RECNUM and INV to NO_FAKTUR, so all four
                        ' branches have the same columns.
                        sSQL = "SELECT * FROM (" & vbCrLf
                        sSQL = sSQL & "SELECT '1' AS JFORM,B.RECNUM,B.INPOS,B.QTY,A.NO_FAKTUR,A.TGL FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & EscapeSqlText(DS.Tables("MBARANG").Rows(n).Item("KLP").ToString) & "' AND B.KODE='" & EscapeSqlText(DS.Tables("MBARANG").Rows(n).Item("KODE").ToString) & "' " & vbCrLf
                        sSQL = sSQL & "UNION ALL " & vbCrLf
                        sSQL = sSQL & "SELECT '2' AS JFORM,B.RECNUM,B.INPOS,B.QTY,A.NO_FAKTUR,A.TGL FROM TGANTIRETURA A INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & EscapeSqlText(DS.Tables("MBARANG").Rows(n).Item("KLP").ToString) & "' AND B.KODE='" & EscapeSqlText(DS.Tables("MBARANG").Rows(n).Item("KODE").ToString) & "' " & vbCrLf
                        sSQL = sSQL & "UNION ALL " & vbCrLf
                        sSQL = sSQL & "SELECT '3' AS JFORM,B.ID AS RECNUM,B.INPOS,B.QTY,A.INV AS NO_FAKTUR,A.TGL FROM TPOSA A INNER JOIN TPOSB B ON A.INV=B.INV WHERE B.KLP='" & EscapeSqlText(DS.Tables("MBARANG").Rows(n).Item("KLP").ToString) & "' AND B.KODE='" & EscapeSqlText(DS.Tables("MBARANG").Rows(n).Item("KODE").ToString) & "' " & vbCrLf
                        sSQL = sSQL & "UNION ALL " & vbCrLf
                        sSQL = sSQL & "SELECT '4' AS JFORM,B.RECNUM,B.INPOS,B.QTY,A.NO_FAKTUR,A.TGL FROM TRETURBELIA A INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & EscapeSqlText(DS.Tables("MBARANG").Rows(n).Item("KLP").ToString) & "' AND B.KODE='" & EscapeSqlText(DS.Tables("MBARANG").Rows(n).Item("KODE").ToString) & "' " & vbCrLf
                        ' The list is sorted by NO_FAKTUR as text across all four sources, and the
                        ' ProsesHPP_T2 calls follow that order. TGL is selected but plays no part
                        ' in the ordering.
                        sSQL = sSQL & ") T1 ORDER BY T1.NO_FAKTUR " & vbCrLf
                        Dim DSX As New DataSet
                        DSX = GetDataSet("MTRANS", sSQL)
                        If DSX.Tables("MTRANS").Rows.Count > 0 Then
                            ' The caption counts items down from the total to 1. With 5 items it
                            ' reads 5, 4, 3, 2, 1.
                            frmProgress.Text = (DS.Tables("MBARANG").Rows.Count - n).ToString & ". " & DS.Tables("MBARANG").Rows(n).Item("NAMA").ToString
                            frmProgress.PB.EditValue = 0
                            frmProgress.PB.Properties.Minimum = 0
                            frmProgress.PB.Properties.Maximum = DSX.Tables("MTRANS").Rows.Count
                            frmProgress.PB.Properties.Step = 1
                            For i As Integer = 0 To DSX.Tables("MTRANS").Rows.Count - 1
                                frmProgress.lblInfo.Text = DSX.Tables("MTRANS").Rows(i).Item("NO_FAKTUR").ToString
                                frmProgress.lblInfo.Update()

                                Dim sform As String = ""
                                Dim Harga As Double
                                ' The JFORM tag picks the table to update. The union only produces
                                ' '1' to '4', so sform is never left empty for these rows.
                                Select Case DSX.Tables("MTRANS").Rows(i).Item("JFORM").ToString
                                    Case "1"
                                        sform = "TJUALB"
                                    Case "2"
                                        sform = "TGANTIRETURB"
                                    Case "3"
                                        sform = "TPOSB"
                                    Case "4"
                                        sform = "TRETURBELIB"
                                End Select

                                ' The cost is computed from the line's QTY and the item key. The
                                ' line's own RECNUM and INPOS are not passed to it.
                                Harga = ProsesHPP_T2(DSX.Tables("MTRANS").Rows(i).Item("QTY"), DS.Tables("MBARANG").Rows(n).Item("KLP").ToString, DS.Tables("MBARANG").Rows(n).Item("KODE").ToString)
                                ' POS lines store the cost in HPP_T2 and are matched by ID. All
                                ' other sources store it in HPP and are matched by RECNUM.
                                If DSX.Tables("MTRANS").Rows(i).Item("JFORM").ToString = "3" Then
                                    sSQL = "UPDATE " & sform & " SET HPP_T2=" & Harga.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE ID='" & EscapeSqlText(DSX.Tables("MTRANS").Rows(i).Item("RECNUM").ToString) & "' "
                                    ExecuteSQL(sSQL)
                                Else
                                    sSQL = "UPDATE " & sform & " SET HPP=" & Harga.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE RECNUM='" & EscapeSqlText(DSX.Tables("MTRANS").Rows(i).Item("RECNUM").ToString) & "' "
                                    ExecuteSQL(sSQL)
                                End If

                                frmProgress.PB.PerformStep()
                                frmProgress.PB.Update()
                            Next
                        End If
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try

                    ' Runs even when the block above failed for this item. Errors in this block are
                    ' dropped and processing moves on to the next item.
                    Try
                        sSQL = "SELECT * FROM (" & vbCrLf
                        ' This second query reads only the sales return lines of the same item. It
                        ' carries the customer, the return price and the line key needed for the
                        ' HPP update.
                        sSQL = sSQL & "SELECT '1' AS JFORM,B.KLP,B.KODE,B.HARGA,B.RECNUM,B.INPOS,B.QTY,A.NO_FAKTUR,A.PELANGGAN FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & EscapeSqlText(DS.Tables("MBARANG").Rows(n).Item("KLP").ToString) & "' AND B.KODE='" & EscapeSqlText(DS.Tables("MBARANG").Rows(n).Item("KODE").ToString) & "' " & vbCrLf

                        ' Rows are processed in INPOS order. This affects only the sequence of
                        ' GetHPPReturJual calls and updates.
                        sSQL = sSQL & ") T1 ORDER BY INPOS " & vbCrLf
                        Dim DSX As New DataSet
                        DSX = GetDataSet("MTRANS", sSQL)
                        If DSX.Tables("MTRANS").Rows.Count > 0 Then
                            frmProgress.PB.Properties.Minimum = 0
                            frmProgress.PB.Properties.Maximum = DSX.Tables("MTRANS").Rows.Count
                            frmProgress.PB.Properties.Step = 1
                            frmProgress.PB.Position = 0
                            For i As Integer = 0 To DSX.Tables("MTRANS").Rows.Count - 1
                                ' GetHPPReturJual gives a unit cost from the customer, the item
                                ' and the return price. The database multiplies it by the line's
                                ' own QTY, so QTY 3 with a unit cost of 500 stores HPP 1500.
                                sSQL = "UPDATE TRETURJUALB SET HPP=QTY*" & GetHPPReturJual(DSX.Tables("MTRANS").Rows(i).Item("PELANGGAN").ToString, DSX.Tables("MTRANS").Rows(i).Item("KLP").ToString, DSX.Tables("MTRANS").Rows(i).Item("KODE").ToString, DSX.Tables("MTRANS").Rows(i).Item("HARGA")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE RECNUM='" & EscapeSqlText(DSX.Tables("MTRANS").Rows(i).Item("RECNUM").ToString) & "' "
                                ExecuteSQL(sSQL)
                                frmProgress.lblInfo.Text = DSX.Tables("MTRANS").Rows(i).Item("NO_FAKTUR").ToString
                                frmProgress.lblInfo.Update()
                                frmProgress.PB.PerformStep()
                                frmProgress.PB.Update()
                            Next
                        End If
                    Catch ex As Exception

                    End Try


                Next
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The progress window is closed whether this stage finishes or fails.
            frmProgress.Close()
        End Try

    End Sub

    End Class
