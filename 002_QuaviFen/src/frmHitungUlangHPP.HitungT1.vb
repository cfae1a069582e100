' Recalculates and writes back the per-serial-number price and HPP values stored on seven kinds of
' transaction rows: sales, outgoing trade-ins, sales returns, return replacements, IMEI swaps on
' sales, customer service replacements and point-of-sale lines. Each pass builds a MySQL query
' filtered either by the form's date range or by one typed IMEI, depending on RadioGroup1. It
' loads the rows through GetDataSet, derives a value for each row from GetHPPSN or
' GetHargaBeli_SN_SetelahRefund, and writes it with one UPDATE per row through ExecuteSQL. All
' passes run in a fixed order and share sSQL, flagPB, the PB12 progress bar and three status
' labels. An exception stops every remaining pass, while the rows already updated keep their new
' values.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports System.Data.SqlClient
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports System.Windows.Forms
Imports System.Windows.Forms.Control
Imports MySql.Data.MySqlClient

Partial Public Class frmHitungUlangHPP
    Inherits DevExpress.XtraEditors.XtraForm

#Region "SN"
    ''' <summary>
    ''' Runs every pass in sequence on the UI thread. Between DoEvents calls, the labels and
    ''' progress bar repaint only through their explicit Update calls.
    ''' </summary>
    Private Sub HitungT1()
        Try

            ' Two MSYSTEM settings choose the HARGA formula for the sales pass. When
            ' JUAL_LR_ONGKOSLAIN2 is not "0", only the per-unit NILAI_DISC is subtracted. For
            ' example, HARGA 100, QTY 2 and NILAI_DISC 10 give 95.
            If GetFieldValue("MSYSTEM", "", "JUAL_LR_ONGKOSLAIN2", "").ToString() = "0" Then
                ' With both settings "0", every adjustment is a line amount divided by QTY. For
                ' example, HARGA 100, QTY 2, NILAI_DISC 10, HDISC 4, HONGKOS 2, HPPN 6 and HLAIN2
                ' 0 give 100-5-2+1+3+0 = 97.
                If GetFieldValue("MSYSTEM", "", "SKEMA_DISCPPN_LAIN2", "").ToString() = "0" Then
                    ' The inner IFNULLs turn missing adjustment amounts into 0. The outer IFNULL
                    ' turns a NULL result into 0, for example when HARGA is NULL, or when QTY is
                    ' 0, since MySQL division by zero yields NULL.
                    sSQL = "SELECT C.*,IFNULL(B.HARGA-(IFNULL(B.NILAI_DISC,0)/B.QTY)-(IFNULL(B.HDISC,0)/B.QTY)+(IFNULL(B.HONGKOS,0)/B.QTY)+(IFNULL(B.HPPN,0)/B.QTY)+(IFNULL(B.HLAIN2,0)/B.QTY),0) AS HARGA,B.NAMA " & vbCrLf
                Else
                    ' Here the discount and PPN come from header percentages applied to the unit
                    ' HARGA instead of line amounts. For example, HARGA 100, DISC_PERSEN 10, PPN
                    ' 11 and no other amounts give 100-10+11 = 101.
                    sSQL = "SELECT C.*,IFNULL(B.HARGA-(IFNULL(B.NILAI_DISC,0)/B.QTY)-((IFNULL(A.DISC_PERSEN,0)/100)*B.HARGA)+(IFNULL(B.HONGKOS,0)/B.QTY)+((IFNULL(A.PPN,0)/100)*B.HARGA)+(IFNULL(B.HLAIN2,0)/B.QTY),0) AS HARGA,B.NAMA " & vbCrLf
                End If
            Else
                sSQL = "SELECT C.*,IFNULL(B.HARGA-(IFNULL(B.NILAI_DISC,0)/B.QTY),0) AS HARGA,B.NAMA " & vbCrLf
            End If
            ' Each TJUALC row is one serial number under a TJUALB line. A line with QTY 3 and
            ' three serials yields three rows that all carry the same per-unit HARGA.
            sSQL = sSQL & "FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TJUALC C ON B.RECNUM=C.RECNUM_BARANG " & vbCrLf
            sSQL = sSQL & "WHERE "
            ' Index 0 filters by an inclusive date range; DATE() drops the time part, so both end
            ' days count in full. Any other index filters on the exact serial typed into txtIMEI.
            If RadioGroup1.SelectedIndex = 0 Then
                sSQL = sSQL & "DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            Else
                sSQL = sSQL & "C.SN='" & MySqlHelper.EscapeString(txtIMEI.Text) & "' " & vbCrLf
            End If
            ' CheckEdit2 limits only this sales pass to rows whose HPP_SN is NULL or 0. The later
            ' passes recompute every matching row.
            If CheckEdit2.Checked Then sSQL = sSQL & "AND IFNULL(C.HPP_SN,0)=0 " & vbCrLf
            sSQL = sSQL & "ORDER BY C.RECNUM_BARANG"
            ' Threshold for the next DoEvents call; it moves up by 10 each time it is reached, so
            ' the message pump runs at rows 0, 10, 20 and so on.
            Dim flagPB As Integer = 0
            Dim dsSN As New DataSet
            ' GetDataSet is given the table name "SN", and every pass reads its rows back through
            ' Tables("SN").
            dsSN = GetDataSet("SN", sSQL)
            ' An empty result skips the pass entirely, leaving the title, labels and progress bar
            ' as the previous pass left them.
            If dsSN.Tables("SN").Rows.Count > 0 Then
                lblJudulProses.Text = "PENJUALAN (DENGAN SN) :" : lblJudulProses.Update()
                'PB12
                PB12.Properties.Minimum = 0
                ' Maximum equals the row count and Step is 1, so the bar reaches Maximum exactly
                ' after the last row's PerformStep.
                PB12.Properties.Maximum = dsSN.Tables("SN").Rows.Count()
                PB12.Properties.Step = 1
                PB12.Position = 0
                For i As Integer = 0 To dsSN.Tables("SN").Rows.Count() - 1
                    PB12.PerformStep()
                    PB12.Update()

                    ' The row is shown before any work on it, so if it throws, lblInfo still names
                    ' the invoice, item and serial that failed.
                    lblInfo.Text = dsSN.Tables("SN").Rows(i).Item("NO_FAKTUR").ToString + " : " + dsSN.Tables("SN").Rows(i).Item("NAMA").ToString + " - " + dsSN.Tables("SN").Rows(i).Item("SN").ToString : lblInfo.Update()
                    ' HARGA cannot be NULL here because the query wraps it in IFNULL, so the
                    ' direct conversion to Double succeeds.
                    Dim _HARGA As Double = dsSN.Tables("SN").Rows(i).Item("HARGA")
                    Dim _SN As String = dsSN.Tables("SN").Rows(i).Item("SN").ToString
                    Dim _INPOS As String = dsSN.Tables("SN").Rows(i).Item("INPOS").ToString
                    ' Two GetHPPSN calls with the same serial and INPOS that differ only in the
                    ' flag "Y" or "N". Their results go to HPP_SN and HPP_SN2, and only this sales
                    ' pass writes both columns.
                    Dim _HPP_N As Double = GetHPPSN(_SN, _INPOS, "Y")
                    Dim _HPP_N2 As Double = GetHPPSN(_SN, _INPOS, "N")
                    ' The Double values become text through the invariant culture, so the SQL
                    ' always uses a period as the decimal separator.
                    sSQL = "UPDATE TJUALC SET HARGA_SN=" & _HARGA.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",HPP_SN=" & _HPP_N.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",HPP_SN2=" & _HPP_N2.ToString(System.Globalization.CultureInfo.InvariantCulture) & " " & _
                    "WHERE RECNUM='" & MySqlHelper.EscapeString(dsSN.Tables("SN").Rows(i).Item("RECNUM").ToString) & "'"
                    ' Each row is its own statement with no surrounding transaction in this code,
                    ' so a failure partway leaves earlier rows already changed.
                    ExecuteSQL(sSQL)
                    ' Shows the rows still left rather than a percentage. With 50 rows it reads 49
                    ' after the first row and 0 after the last.
                    lblPersen.Text = dsSN.Tables("SN").Rows.Count() - 1 - i : lblPersen.Update()
                    If i = flagPB Then
                        flagPB = flagPB + 10
                        ' Lets the form process pending messages every tenth row, keeping the
                        ' window responsive during long passes.
                        My.Application.DoEvents()
                    End If
                Next
            End If

            ' Outgoing trade-in price is the unit HARGA less the per-unit NILAI_DISC. With no
            ' inner IFNULL, a NULL NILAI_DISC makes the whole expression NULL, so HARGA becomes 0.
            sSQL = "SELECT C.*,IFNULL(B.HARGA-(B.NILAI_DISC/B.QTY),0) AS HARGA,B.NAMA " & vbCrLf
            sSQL = sSQL & "FROM TTUKARTAMBAHA A INNER JOIN TTUKARTAMBAHB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TTUKARTAMBAHC C ON B.RECNUM=C.RECNUM_BARANG " & vbCrLf
            ' This WHERE already starts with the TIPE_BARANG 'K' condition, so the date or IMEI
            ' filter below is joined with AND.
            sSQL = sSQL & "WHERE B.TIPE_BARANG='K' "
            If RadioGroup1.SelectedIndex = 0 Then
                sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            Else
                sSQL = sSQL & "AND C.SN='" & MySqlHelper.EscapeString(txtIMEI.Text) & "' " & vbCrLf
            End If

            sSQL = sSQL & "ORDER BY C.RECNUM_BARANG"
            Dim dsSN_tk As New DataSet
            dsSN_tk = GetDataSet("SN", sSQL)
            If dsSN_tk.Tables("SN").Rows.Count > 0 Then
                ' Reset so the DoEvents cadence restarts at this pass's first row.
                flagPB = 0
                lblJudulProses.Text = "TUKAR TAMBAH KELUAR (DENGAN SN) :" : lblJudulProses.Update()
                'PB12
                PB12.Properties.Minimum = 0
                PB12.Properties.Maximum = dsSN_tk.Tables("SN").Rows.Count()
                PB12.Properties.Step = 1
                PB12.Position = 0
                For i As Integer = 0 To dsSN_tk.Tables("SN").Rows.Count() - 1
                    PB12.PerformStep()
                    PB12.Update()

                    lblInfo.Text = dsSN_tk.Tables("SN").Rows(i).Item("NO_FAKTUR").ToString + " : " + dsSN_tk.Tables("SN").Rows(i).Item("NAMA").ToString + " - " + dsSN_tk.Tables("SN").Rows(i).Item("SN").ToString : lblInfo.Update()
                    Dim _HARGA As Double = dsSN_tk.Tables("SN").Rows(i).Item("HARGA")
                    ' Writes HARGA_SN and the "Y" variant of HPP_SN only; this pass has no HPP_SN2
                    ' update.
                    ExecuteSQL("UPDATE TTUKARTAMBAHC SET HARGA_SN=" & _HARGA.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",HPP_SN=" & GetHPPSN(dsSN_tk.Tables("SN").Rows(i).Item("SN").ToString, dsSN_tk.Tables("SN").Rows(i).Item("INPOS").ToString, "Y").ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE RECNUM='" & MySqlHelper.EscapeString(dsSN_tk.Tables("SN").Rows(i).Item("RECNUM").ToString) & "'")
                    lblPersen.Text = dsSN_tk.Tables("SN").Rows.Count() - 1 - i : lblPersen.Update()
                    If i = flagPB Then
                        flagPB = flagPB + 10
                        My.Application.DoEvents()
                    End If
                Next
            End If


            ' Sales return price adds per-unit HPPN and HLAIN2 but leaves out HDISC and HONGKOS. A
            ' NULL in any of these columns turns HARGA into 0.
            sSQL = "SELECT C.*,IFNULL(B.HARGA-(B.NILAI_DISC/B.QTY)+(B.HPPN/B.QTY)+(B.HLAIN2/B.QTY),0) AS HARGA,B.NAMA " & vbCrLf
            sSQL = sSQL & "FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TRETURJUALC C ON B.RECNUM=C.RECNUM_BARANG " & vbCrLf
            sSQL = sSQL & "WHERE "
            If RadioGroup1.SelectedIndex = 0 Then
                sSQL = sSQL & "DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            Else
                sSQL = sSQL & "C.SN='" & MySqlHelper.EscapeString(txtIMEI.Text) & "' " & vbCrLf
            End If
            ' Rows are ordered by invoice and then by serial-row RECNUM, not by RECNUM_BARANG as
            ' in the other joined passes.
            sSQL = sSQL & "ORDER BY C.NO_FAKTUR,C.RECNUM"

            Dim dsSN_rj As New DataSet
            dsSN_rj = GetDataSet("SN", sSQL)
            If dsSN_rj.Tables("SN").Rows.Count > 0 Then
                flagPB = 0
                lblJudulProses.Text = "RETUR PENJUALAN (DENGAN SN) :" : lblJudulProses.Update()
                'PB12
                PB12.Properties.Minimum = 0
                PB12.Properties.Maximum = dsSN_rj.Tables("SN").Rows.Count()
                PB12.Properties.Step = 1
                PB12.Position = 0
                For i As Integer = 0 To dsSN_rj.Tables("SN").Rows.Count() - 1
                    PB12.PerformStep()
                    PB12.Update()

                    lblInfo.Text = dsSN_rj.Tables("SN").Rows(i).Item("NO_FAKTUR").ToString + " : " + dsSN_rj.Tables("SN").Rows(i).Item("NAMA").ToString + " - " + dsSN_rj.Tables("SN").Rows(i).Item("SN").ToString : lblInfo.Update()
                    Dim _HARGA As Double = dsSN_rj.Tables("SN").Rows(i).Item("HARGA")
                    ExecuteSQL("UPDATE TRETURJUALC SET HARGA_SN=" & _HARGA.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",HPP_SN=" & GetHPPSN(dsSN_rj.Tables("SN").Rows(i).Item("SN").ToString, dsSN_rj.Tables("SN").Rows(i).Item("INPOS").ToString, "Y").ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE RECNUM='" & MySqlHelper.EscapeString(dsSN_rj.Tables("SN").Rows(i).Item("RECNUM").ToString) & "'")
                    lblPersen.Text = dsSN_rj.Tables("SN").Rows.Count() - 1 - i : lblPersen.Update()
                    If i = flagPB Then
                        flagPB = flagPB + 10
                        My.Application.DoEvents()
                    End If
                Next
            End If

            ' Return replacement price uses the same components as the default sales formula
            ' regardless of the MSYSTEM settings, without inner IFNULLs, so any NULL amount gives
            ' HARGA 0.
            sSQL = "SELECT C.*,IFNULL(B.HARGA-(B.NILAI_DISC/B.QTY)-(B.HDISC/B.QTY)+(B.HONGKOS/B.QTY)+(B.HPPN/B.QTY)+(B.HLAIN2/B.QTY),0) AS HARGA,B.NAMA " & vbCrLf
            sSQL = sSQL & "FROM TGANTIRETURA A INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TGANTIRETURC C ON B.RECNUM=C.RECNUM_BARANG " & vbCrLf
            sSQL = sSQL & "WHERE "
            If RadioGroup1.SelectedIndex = 0 Then
                sSQL = sSQL & "DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            Else
                sSQL = sSQL & "C.SN='" & MySqlHelper.EscapeString(txtIMEI.Text) & "' " & vbCrLf
            End If
            sSQL = sSQL & "ORDER BY C.RECNUM_BARANG"
            Dim dsSN_Gr As New DataSet
            dsSN_Gr = GetDataSet("SN", sSQL)
            If dsSN_Gr.Tables("SN").Rows.Count > 0 Then
                flagPB = 0
                lblJudulProses.Text = "GANTI RETUR (DENGAN SN) :" : lblJudulProses.Update()
                'PB12
                PB12.Properties.Minimum = 0
                PB12.Properties.Maximum = dsSN_Gr.Tables("SN").Rows.Count()
                PB12.Properties.Step = 1
                PB12.Position = 0
                For i As Integer = 0 To dsSN_Gr.Tables("SN").Rows.Count() - 1
                    PB12.PerformStep()
                    PB12.Update()

                    lblInfo.Text = dsSN_Gr.Tables("SN").Rows(i).Item("NO_FAKTUR").ToString + " : " + dsSN_Gr.Tables("SN").Rows(i).Item("NAMA").ToString + " - " + dsSN_Gr.Tables("SN").Rows(i).Item("SN").ToString : lblInfo.Update()
                    Dim _HARGA As Double = dsSN_Gr.Tables("SN").Rows(i).Item("HARGA")
                    ExecuteSQL("UPDATE TGANTIRETURC SET HARGA_SN=" & _HARGA.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",HPP_SN=" & GetHPPSN(dsSN_Gr.Tables("SN").Rows(i).Item("SN").ToString, dsSN_Gr.Tables("SN").Rows(i).Item("INPOS").ToString, "Y").ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE RECNUM='" & MySqlHelper.EscapeString(dsSN_Gr.Tables("SN").Rows(i).Item("RECNUM").ToString) & "'")
                    lblPersen.Text = dsSN_Gr.Tables("SN").Rows.Count() - 1 - i : lblPersen.Update()
                    If i = flagPB Then
                        flagPB = flagPB + 10
                        My.Application.DoEvents()
                    End If
                Next
            End If

            ' IMEI swaps on sales come from one table that holds their own date and both serials.
            ' In IMEI mode they match on SN2.
            sSQL = "SELECT B.* FROM TTUKARSNJUAL B WHERE "
            If RadioGroup1.SelectedIndex = 0 Then
                sSQL = sSQL & "DATE(B.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            Else
                sSQL = sSQL & "B.SN2='" & MySqlHelper.EscapeString(txtIMEI.Text) & "' " & vbCrLf
            End If
            sSQL = sSQL & "ORDER BY B.NO_FAKTUR"

            Dim dsImei2Jual As New DataSet
            dsImei2Jual = GetDataSet("SN", sSQL)
            ' Reset before the row check rather than inside it; the cadence is the same either
            ' way.
            flagPB = 0
            If dsImei2Jual.Tables("SN").Rows.Count > 0 Then
                lblJudulProses.Text = "TUKAR IMEI JUAL :" : lblJudulProses.Update()
                'PB12
                PB12.Properties.Minimum = 0
                PB12.Properties.Maximum = dsImei2Jual.Tables("SN").Rows.Count()
                PB12.Properties.Step = 1
                PB12.Position = 0
                For i As Integer = 0 To dsImei2Jual.Tables("SN").Rows.Count() - 1
                    PB12.PerformStep()
                    PB12.Update()

                    lblInfo.Text = dsImei2Jual.Tables("SN").Rows(i).Item("NO_FAKTUR").ToString + " : " + dsImei2Jual.Tables("SN").Rows(i).Item("NAMA").ToString + " - " + dsImei2Jual.Tables("SN").Rows(i).Item("SN2").ToString : lblInfo.Update()
                    ' HARGA2 is read as stored, not recomputed. A NULL there cannot convert to
                    ' Double, which throws and ends the whole run in the Catch.
                    Dim _HARGA As Double = dsImei2Jual.Tables("SN").Rows(i).Item("HARGA2")
                    ' The UPDATE is keyed by NO_FAKTUR, so it changes every TTUKARSNJUAL row with
                    ' that invoice number. When several rows share one, the last one processed
                    ' decides the stored values.
                    ExecuteSQL("UPDATE TTUKARSNJUAL SET HARGA_SN=" & _HARGA.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",HPP_SN2=" & GetHPPSN(dsImei2Jual.Tables("SN").Rows(i).Item("SN2").ToString, dsImei2Jual.Tables("SN").Rows(i).Item("INPOS3").ToString, "Y").ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(dsImei2Jual.Tables("SN").Rows(i).Item("NO_FAKTUR").ToString) & "'")
                    lblPersen.Text = dsImei2Jual.Tables("SN").Rows.Count() - 1 - i : lblPersen.Update()
                    If i = flagPB Then
                        flagPB = flagPB + 10
                        My.Application.DoEvents()
                    End If
                Next
            End If

            ' TGANTIRETUR2A supplies only TGL for the date filter; all other fields come from the
            ' B rows.
            sSQL = "SELECT A.TGL,B.* FROM TGANTIRETUR2A AS A INNER JOIN TGANTIRETUR2B AS B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
            sSQL = sSQL & "WHERE "
            If RadioGroup1.SelectedIndex = 0 Then
                sSQL = sSQL & "DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            Else
                ' In IMEI mode this pass matches B.SN_RETUR, the IMEI whose cost it computes
                ' and stores.
                sSQL = sSQL & "B.SN_RETUR='" & MySqlHelper.EscapeString(txtIMEI.Text) & "' " & vbCrLf
            End If
            sSQL = sSQL & "ORDER BY B.RECNUM"
            Dim dsGantiService As New DataSet
            dsGantiService = GetDataSet("SN", sSQL)
            If dsGantiService.Tables("SN").Rows.Count > 0 Then
                flagPB = 0
                lblJudulProses.Text = "GANTI SERVICE PELANGGAN :" : lblJudulProses.Update()
                'PB12
                PB12.Properties.Minimum = 0
                PB12.Properties.Maximum = dsGantiService.Tables("SN").Rows.Count()
                PB12.Properties.Step = 1
                PB12.Position = 0
                For i As Integer = 0 To dsGantiService.Tables("SN").Rows.Count() - 1
                    PB12.PerformStep()
                    PB12.Update()

                    lblInfo.Text = dsGantiService.Tables("SN").Rows(i).Item("NO_FAKTUR").ToString + " : " + dsGantiService.Tables("SN").Rows(i).Item("NAMA_RETUR").ToString + " - " + dsGantiService.Tables("SN").Rows(i).Item("SN_RETUR").ToString : lblInfo.Update()
                    ' This pass takes its value from GetHargaBeli_SN_SetelahRefund with the
                    ' returned serial and its INPOS_RETUR, not from GetHPPSN.
                    Dim _HPP_Retur As Double = GetHargaBeli_SN_SetelahRefund(dsGantiService.Tables("SN").Rows(i).Item("SN_RETUR").ToString, dsGantiService.Tables("SN").Rows(i).Item("INPOS_RETUR").ToString)
                    ' The same value is written to the replacement row and to the STATUS_SN rows
                    ' of that serial with JFORM 'L1', so the two tables hold matching figures.
                    ExecuteSQL("UPDATE TGANTIRETUR2B SET HPP_RETUR=" & _HPP_Retur.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE RECNUM='" & MySqlHelper.EscapeString(dsGantiService.Tables("SN").Rows(i).Item("RECNUM").ToString) & "'")
                    ExecuteSQL("UPDATE STATUS_SN SET HARGA=" & _HPP_Retur.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE SN='" & MySqlHelper.EscapeString(dsGantiService.Tables("SN").Rows(i).Item("SN_RETUR").ToString) & "' AND JFORM='L1'")
                    lblPersen.Text = dsGantiService.Tables("SN").Rows.Count() - 1 - i : lblPersen.Update()
                    If i = flagPB Then
                        flagPB = flagPB + 10
                        My.Application.DoEvents()
                    End If
                Next
            End If

            ' Aliases INV and INPOS_SN to NO_FAKTUR and INPOS so the loop reads the same column
            ' names as the other passes. Only lines with TRACKING '1' are included.
            sSQL = "SELECT IFNULL(B.HARGA-(IFNULL(B.NILAI_DISC,0)/B.QTY),0) AS HARGA,B.NAMA,B.SN,B.INV AS NO_FAKTUR,B.RECNUM,B.INPOS_SN AS INPOS " & vbCrLf
            sSQL = sSQL & "FROM TPOS2A A INNER JOIN TPOS2B B ON A.INV=B.INV " & vbCrLf
            sSQL = sSQL & "WHERE B.TRACKING='1' "
            If RadioGroup1.SelectedIndex = 0 Then
                sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            Else
                sSQL = sSQL & "AND B.SN='" & MySqlHelper.EscapeString(txtIMEI.Text) & "' " & vbCrLf
            End If
            sSQL = sSQL & "ORDER BY B.RECNUM"
            Dim dsPos_sn As New DataSet
            dsPos_sn = GetDataSet("SN", sSQL)
            If dsPos_sn.Tables("SN").Rows.Count > 0 Then
                flagPB = 0
                lblJudulProses.Text = "POINT OF SALES (DENGAN SN) :" : lblJudulProses.Update()
                'PB12
                PB12.Properties.Minimum = 0
                PB12.Properties.Maximum = dsPos_sn.Tables("SN").Rows.Count()
                PB12.Properties.Step = 1
                PB12.Position = 0
                For i As Integer = 0 To dsPos_sn.Tables("SN").Rows.Count() - 1
                    PB12.PerformStep()
                    PB12.Update()

                    lblInfo.Text = dsPos_sn.Tables("SN").Rows(i).Item("NO_FAKTUR").ToString + " : " + dsPos_sn.Tables("SN").Rows(i).Item("NAMA").ToString + " - " + dsPos_sn.Tables("SN").Rows(i).Item("SN").ToString : lblInfo.Update()
                    Dim _HARGA As Double = dsPos_sn.Tables("SN").Rows(i).Item("HARGA")
                    ' The POS pass updates HPP_SN alone, using the "Y" variant.
                    ExecuteSQL("UPDATE TPOS2B SET HPP_SN=" & GetHPPSN(dsPos_sn.Tables("SN").Rows(i).Item("SN").ToString, dsPos_sn.Tables("SN").Rows(i).Item("INPOS").ToString, "Y").ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE RECNUM='" & MySqlHelper.EscapeString(dsPos_sn.Tables("SN").Rows(i).Item("RECNUM").ToString) & "'")
                    lblPersen.Text = dsPos_sn.Tables("SN").Rows.Count() - 1 - i : lblPersen.Update()
                    If i = flagPB Then
                        flagPB = flagPB + 10
                        My.Application.DoEvents()
                    End If
                Next
            End If

            ' Reached only when every pass finished without an exception, whether or not any pass
            ' found rows.
            MsgBox("Proses Completed", MsgBoxStyle.Information)
            ' Resets the bar position and clears the labels; Maximum keeps the last pass's row
            ' count until the next pass sets it.
            PB12.Properties.Minimum = 0
            PB12.Position = 0 : PB12.Update()
            lblJudulProses.Text = "" : lblJudulProses.Update()
            lblInfo.Text = "" : lblInfo.Update()
            lblPersen.Text = "" : lblPersen.Update()
        Catch ex As Exception
            ' Only the message is shown. The progress bar and labels keep their values from the
            ' failing row, and no further passes run.
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region
End Class
